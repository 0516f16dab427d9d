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
End Class
