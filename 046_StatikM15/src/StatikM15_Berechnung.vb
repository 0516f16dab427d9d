' Holds the database command object and language settings used by the M15 check, and defines the
' input structure and the combined result structure that the check methods take by reference.
' Assigning DBCom also copies its FIRM value into a private field, so FIRM follows the most
' recently assigned DBCom and is Nothing before any assignment.
Imports StructurenDefinieren
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface
Imports StatikStrukturenDefinieren.FehlerTexteDefinition

Public Class StatikM15_Berechnung
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _FIRM As String

    Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get
        Set(Value As MyDBCom.DBCommands)
            _DBCom = Value
            ' Reads FIRM back through the property just set; assigning Nothing to DBCom makes this
            ' line throw a NullReferenceException.
            _FIRM = DBCom.FIRM
        End Set
    End Property

    Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get
        Set(Value As MyDBCom.Spracheinstellungen)
            _Sprache = Value
        End Set
    End Property

    ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property


    Structure ParaEingabeM15
        Dim g As Single   'kN/m²
        Dim q1 As Single  'kN/m²
        Dim q2 As Single  'kN/m²
        Dim L_Sys As Single
        Dim sVM As Single 'm  über Hauptträger
        Dim e0_VM As Single 'Vorverformung m
        Dim IndexNKL As Integer 'Index des NKLs der untersucht werden sollte
        Dim IndexLED As Integer
        Dim NKL_Text As String
        Dim LED_Text As String
        Dim Var_sVM As Integer
        Dim Var_eVM As Integer
        Dim Var_Bem As Integer
        Dim Var_AlfaVM As Integer
        Dim Min_b As Single
    End Structure

    Structure StatikM15
        Dim Eingabe As ParaEingabeM15
        Dim QuerschnittsWerte As StatikParameterVerbundQuerschnitt
        ''' <summary>
        ''' Array field, so it is Nothing in a new StatikM15 until something sizes it.
        ''' </summary>
        Dim Spannungen() As StatikSpannungenVerbundQuerschnitt
        Dim Verformungen As StatikPropertiesVerformungen
        Dim n90 As Integer
        Dim aVM As PrivateVM_Abstaende
    End Structure


    ''' <summary>
    ''' M15 is ByRef, so changes made to it here reach the caller's structure.
    ''' </summary>
    Public Sub Nachweis_M15_SelectedScrew(ByVal CurSr As StatikStrukturenDefinieren.StatikStructurenDefInterface.PrivateVM_Parameter, ByRef M15 As StatikM15_Berechnung.StatikM15)

    End Sub


    Public Sub Nachweis_M15_ForAllScrews(ByRef M15 As StatikM15)

    End Sub
End Class
