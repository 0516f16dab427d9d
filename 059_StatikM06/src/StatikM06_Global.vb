''' <summary>
''' Groups the parameters for one calculation under an integer ID that is fixed when the object is
''' constructed, and holds four fastener segments covering the HTNT and NTHT cases, each with an HT
''' side and an NT side.
''' </summary>
Public Class StatikM06_FastenerCalculationParameters
    Private MyID As Integer
    ''' <summary>
    ''' ID is read-only, so the constructor argument is the only way to set it.
    ''' </summary>
    Public ReadOnly Property ID() As Integer
        Get
            ID = MyID
        End Get
    End Property
    ' Geometry
    Public a2c, a90x, a90xx As Single
    Public mMassHtV, mMassHtH, mMassNt As Single
    Public nGrp As Integer

    ''' <summary>
    ''' Each segment is created as its own new instance, so no two fields share a segment and none
    ''' starts as Nothing.
    ''' </summary>
    Public FastenerHTNT_HT As New StatikM06_FastenerSegment
    Public FastenerHTNT_NT As New StatikM06_FastenerSegment
    Public FastenerNTHT_HT As New StatikM06_FastenerSegment
    Public FastenerNTHT_NT As New StatikM06_FastenerSegment

    ''' <summary>
    ''' Unlike the segments, these two start as Nothing until they are assigned.
    ''' </summary>
    Public QuerZugHt, QuerZugNT As StatikM10.StatikM10_BerechnungIso

    Public Sub New(ByVal CurID As Integer)
        MyID = CurID
    End Sub

End Class

Public Class StatikM06_FastenerSegment
    Public aTop, aBottom, aSide, aEnd As Single
    Public a1c, a2c As Single
    Public TimberElement As New StatikElemente.TimberElement
    Public ALFA_RAD_Vertikal As Single
    ' Geometry Properties
    Public aShearPlane As Single
    Public L1, L2 As Single
    Public L_Schacht, LRest_Schacht, vorhL_Schacht, erfL_Schacht As Single
    Public L_Frei, erf_L_Ef, L_GeWi, erf_L_SrSchacht, erf_L_Sr As Single
    Public L_ef, k_ax, f_axk As Single
    Public ROH_k, k_mod, GAMMA_M As Single
    ''' <summary>
    ''' New Single(2) gives upper bound 2, so each point array holds three zero-initialized values
    ''' at indices 0 to 2.
    ''' </summary>
    Public BasePnt As Single() = New Single(2) {}
    Public IntersectionPnt_Top As Single() = New Single(2) {}
    Public IntersectionPnt_Bottom As Single() = New Single(2) {}
    Public IntersectionPnt_Side As Single() = New Single(2) {}
    Public IntersectionPnt_ShearPlate As Single() = New Single(2) {}
End Class
