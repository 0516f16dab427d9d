Imports Ausgabe.AusgabeKonstruktor
Imports NormEinstellungen.NormEinstellungenClass

''' <summary>
''' Output side of the corner calculation. It holds the calculation object and the settings
''' taken from it.
''' </summary>
Public Class StatikM0303_Ausgabe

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
            _StatikM_Berechnung_Obj = Value
            ' FIRM, DBCom and Sprache are read once, on assignment; later changes on the
            ' calculation object are not seen here. Assigning Nothing throws a
            ' NullReferenceException.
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

    ''' <summary>
    ''' There is no setter; the value comes only from StatikM_Berechnung_Obj.
    ''' </summary>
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
    ''' RahmenEckeDimensionieren run: lever arm and screw counts of the inner and outer plate.
    ''' </summary>
    Public Sub set_OutputVariablesM0303(ByVal CurVar As StatikM0303_Berechnung.StatikM0303)
        OutputVariables.Clear()

        With OutputVariables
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

            'Sachbearbeiter, Datum, Norm
            .Add("NameSB", CurSachbearbeiter.Name)
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", CurrentNorm.NormKennung_LOADS)
        End With
    End Sub
End Class
