' Turns the inputs and results of a sized frame corner into named strings for output. A
' calculation object is assigned first, and its setter copies that object's company code, database
' commands and language settings, which the read-only properties then expose. CurSachbearbeiter
' must be set before set_OutputVariablesM0303 runs, because that method reads its name, phone and
' fax. The method empties OutputVariables and refills it with fixed keys plus numbered keys per
' load case, so only the values of the latest call remain.
Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass

Public Class StatikM0303_Ausgabe

    ''' <summary>
    ''' Assigning through the property also fills the company code, database commands and language
    ''' settings below from this same object.
    ''' </summary>
    Private _StatikM_Berechnung_Obj As StatikM0303_Berechnung
    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Private _FIRM As String
    Private _DBCom As MyDBCom.DBCommands
    Private _Sprache As MyDBCom.Spracheinstellungen
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter

    Public Property StatikM_Berechnung_Obj() As StatikM0303_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal Value As StatikM0303_Berechnung)
            ' FIRM, DBCom and Sprache take the object's references at the moment of assignment. If
            ' the calculation later receives new ones, this class keeps the old ones until the
            ' property is set again.
            _StatikM_Berechnung_Obj = Value
            _FIRM = _StatikM_Berechnung_Obj.FIRM
            _DBCom = _StatikM_Berechnung_Obj.DBCom
            _Sprache = _StatikM_Berechnung_Obj.Sprache
        End Set
    End Property

    Public Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get
            Return _AusgabeFormelObj
        End Get
        Set(ByVal Value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = Value
        End Set
    End Property

    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get

    End Property

    Public ReadOnly Property DBCom() As MyDBCom.DBCommands
        Get
            Return _DBCom
        End Get

    End Property
    Public ReadOnly Property Sprache() As MyDBCom.Spracheinstellungen
        Get
            Return _Sprache
        End Get

    End Property

    Public Property CurSachbearbeiter() As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Get
            Return _CurSachbearbeiter
        End Get
        Set(ByVal Value As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter)
            _CurSachbearbeiter = Value
        End Set
    End Property

    ''' <summary>
    ''' Fills OutputVariables with the inputs of the corner and the results of the last
    ''' RahmenEckeDimensionieren run: lever arm, screw and screw counts of the inner and outer plate,
    ''' and the load cases.
    ''' </summary>
    Public Sub set_OutputVariablesM0303(ByVal CurVar As StatikM0303_Berechnung.StatikM0303)
        ' Clearing first drops keys left by an earlier call, such as LF3 entries from a run with
        ' three load cases when the current one has only two.
        OutputVariables.Clear()

        With OutputVariables
            ' The variant number becomes a letter: 0 gives "A" and 2 gives "C".
            .Add("Variante", Chr(Asc("A") + CurVar.bRe_VarianteEcke))
            'Binder
            .Add("Mat1", CurVar.Binder.MatProp.Material.Name)
            .Add("FKL1", CurVar.Binder.MatProp.FKL.Name)
            .Add("b1", CurVar.Binder.GeoProp.b.ToString("0.0"))
            .Add("h1", CurVar.Binder.GeoProp.h_Rand.ToString("0.0"))
            .Add("Alfa1", CurVar.Binder.GeoProp.ALFA_GRAD_ACHSE.ToString("0.0"))
            'Stütze
            .Add("Mat2", CurVar.Stuetze.MatProp.Material.Name)
            .Add("FKL2", CurVar.Stuetze.MatProp.FKL.Name)
            .Add("b2", CurVar.Stuetze.GeoProp.b.ToString("0.0"))
            .Add("h2", CurVar.Stuetze.GeoProp.h_Rand.ToString("0.0"))
            .Add("NKL", CurVar.NKL_Text)
            'Ergebnis
            .Add("xM_eff", CurVar.ParaM0303.erf_xM_eff.ToString("0"))
            .Add("nZD_Innen", CurVar.nZD_Innen.ToString("0"))
            .Add("nZD_Aussen", CurVar.nZD_Aussen.ToString("0"))
            With CurVar.SrZDPlatte
                ' Diameter and length are multiplied by 10 before formatting, so d_1 = 0.8 and l_s
                ' = 30 print as "8.0x300". SrZDPlatte is the screw chosen in the last load case
                ' the sizing handled.
                OutputVariables.Add("Schraube", .VM_Typ & " " & .Kopfform & " " & (.d_1 * 10).ToString("0.0") & "x" & (.l_s * 10).ToString("0") & " (" & .ArtNr & ")")
            End With
            ' Load cases with an entry, as the table holds them (moments in kNm), and the plate forces,
            ' capacity per screw and screw counts of each.
            For i As Integer = 0 To UBound(CurVar.LF)
                ' Keys are numbered from 1. In VB, & binds weaker than +, so i + 1 is added before
                ' concatenation and load case 0 yields LF1, N_l1 and so on.
                With CurVar.LF(i)
                    OutputVariables.Add("LF" & i + 1, IIf(.M_Links <> 0 Or .V_Links <> 0 Or .N_Links <> 0 Or .M_Rechts <> 0 Or .V_Rechts <> 0 Or .N_Rechts <> 0, "TRUE", "FALSE"))
                    OutputVariables.Add("N_l" & i + 1, .N_Links.ToString("0.00"))
                    OutputVariables.Add("V_l" & i + 1, .V_Links.ToString("0.00"))
                    ' Dividing by 100 turns a stored 2500 into "25.00".
                    OutputVariables.Add("M_l" & i + 1, (.M_Links / 100).ToString("0.00"))
                    OutputVariables.Add("N_r" & i + 1, .N_Rechts.ToString("0.00"))
                    OutputVariables.Add("V_r" & i + 1, .V_Rechts.ToString("0.00"))
                    OutputVariables.Add("M_r" & i + 1, (.M_Rechts / 100).ToString("0.00"))
                    OutputVariables.Add("KLED" & i + 1, Statik_DIN.Statik_DIN_AnhangF.ListeKLED(.KLED))
                    OutputVariables.Add("F_lEd_i" & i + 1, .ZD_PlatteInnen.F_lEd.ToString("0.00"))
                    OutputVariables.Add("F_lEd_a" & i + 1, .ZD_PlatteAussen.F_lEd.ToString("0.00"))
                    ' Only the inner plate's value is written, because the sizing gives both
                    ' plates the same resistance in each load case.
                    OutputVariables.Add("F_axRd" & i + 1, .ZD_PlatteInnen.F_axRd.ToString("0.00"))
                    OutputVariables.Add("n_i" & i + 1, .ZD_PlatteInnen.erf_n.ToString("0"))
                    OutputVariables.Add("n_a" & i + 1, .ZD_PlatteAussen.erf_n.ToString("0"))
                End With
            Next

            'Sachbearbeiter, Datum, Norm
            .Add("NameSB", CurSachbearbeiter.Name)
            ' An empty phone or fax gives an empty string, so no separator follows the name.
            ' Otherwise the value reads ", Tel " followed by the number.
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
