' Draws a rigid frame corner, with a column and a beam resting on it, in two ways: as a
' dimensioned 2D sketch and as a 3D WPF model. The calculation object and the proof record come in
' through properties, and PaintGraphikM0303 reads the beam and column heights and the beam angle
' from that proof. KonfiguriereForm builds the 3D corner with fixed sample sizes.
' GroessteDimensionen, MaxVonDimensionen and MittelPunkt derive their values from that corner, so
' they need KonfiguriereForm to have run first.
Imports System.Windows.Media.Media3D
Imports Wpf3DGrafik
Imports System.Math
Imports MyColorEinstellungen.ColorEinstellungen
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass

''' <summary>
''' M0303: Grafik
''' </summary>
Public Class StatikM0303_Grafik
    Inherits ContainerForWpf3DGrafik

#Region "Einheiten"
    Const Einheit As Double = 0.013333333333333334
#End Region

#Region "Fields"
    Dim _FIRM As String
    Dim _StatikM_BerechnungObj As StatikM0303_Berechnung

    Dim BiegesteiferahmeneckeObj As BiegesteifeRahmenecke

    Dim singleForceObj As Pfeil
    Dim schrauben() As SchraubeBeliebig

    Dim BemKetten2() As Masskette
    Dim bemassungObj As Bemassung

    ' Point3D fields are held as Object, so the class loads without WPF.
    Dim Origin As Object
    Dim xScale As Single
    Dim yScale As Single

    Dim _NachweisM0303 As StatikM0303_Berechnung.StatikM0303
    Dim _NameOfCurTBox As String

    Dim bHT, hHT, bNT, hNT As Single
    Dim ALFA_V As Single
    Dim ALFA_V_ANSICHT As Single
    Dim ALFA_H As Single
    Dim ALFA_H_GRAD As Single
    Dim mHT, mNT As Single
    Dim mHT_Text, mNT_Text As Single

    Dim sHT, sNT As Single
    Dim lSrAnsicht As Single
    Dim a90 As Single
    Dim a2c As Single
    Dim ALFA_Sr_ANSICHT As Single
    Dim d_Sr As Single
    Dim l_Sr As Single
    Dim n_Sr As Integer
    Dim Scale As Single
    Dim xSrCoord() As Single

#End Region


#Region "Properties"
    Public Property StatikM_BerechnungObj As StatikM0303_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(ByVal Value As StatikM0303_Berechnung)
            ' Value must not be Nothing, because its FIRM is read at once and cached for the
            ' read-only FIRM property.
            _StatikM_BerechnungObj = Value
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
    End Property
    Public ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property


    Public Property NachweisM0303 As StatikM0303_Berechnung.StatikM0303
        Get
            Return _NachweisM0303
        End Get
        Set(ByVal Value As StatikM0303_Berechnung.StatikM0303)
            _NachweisM0303 = Value
            ' Copies the current ALFA_V into the view angle each time a new proof record is
            ' assigned.
            ALFA_V_ANSICHT = ALFA_V
        End Set
    End Property

    Public Property NameOfCurTBox As String
        Get
            Return _NameOfCurTBox
        End Get
        Set(ByVal Value As String)
            _NameOfCurTBox = Value
        End Set
    End Property

    Dim _SrIndex As Integer
    Public Property SrIndex As Integer
        Get
            Return _SrIndex

        End Get
        Set(ByVal Value As Integer)
            ' The index is stored before the getter is used below, so both lookups read the new
            ' entry; it must be a valid index into SrListe.
            _SrIndex = Value
            d_Sr = SrListe(SrIndex).d_1
            l_Sr = SrListe(SrIndex).l_s

        End Set
    End Property

    Dim _SelSr As Boolean
    Public Property SelSr As Boolean
        Get
            Return _SelSr
        End Get
        Set(ByVal Value As Boolean)
            _SelSr = Value

        End Set
    End Property

    Dim _GroessteDimensionen As Object
    Public ReadOnly Property GroessteDimensionen As Point3D
        Get
            ' The box is created on the first read only; X, Y and Z are then recomputed from the
            ' corner on every read.
            If _GroessteDimensionen Is Nothing Then _GroessteDimensionen = New Point3D
            ' Extents add margins of 0.5 in X and 1 in Y on top of the summed corner lengths; Z is
            ' the corner depth without a margin.
            _GroessteDimensionen.X = BiegesteiferahmeneckeObj.L2_1 + BiegesteiferahmeneckeObj.L2_2 + BiegesteiferahmeneckeObj.L2_3 + 0.5
            _GroessteDimensionen.Y = BiegesteiferahmeneckeObj.B2_2 + BiegesteiferahmeneckeObj.L1_1 + BiegesteiferahmeneckeObj.L1_2 + 1
            _GroessteDimensionen.Z = BiegesteiferahmeneckeObj.Tiefe
            Return _GroessteDimensionen
        End Get
    End Property

    Dim _MaxVonDimensionen As Double
    Public ReadOnly Property MaxVonDimensionen As Integer
        Get
            ' CInt rounds to the nearest integer, with halves going to the even one. For example,
            ' extents of 10.3, 8 and 0.8 give 10.
            _MaxVonDimensionen = Math.Max(Math.Max(GroessteDimensionen.X, GroessteDimensionen.Y), GroessteDimensionen.Z)
            Return CInt(_MaxVonDimensionen)
        End Get
    End Property


    Dim _MittelPunkt As Object
    Public ReadOnly Property MittelPunkt As Point3D
        Get
            If _MittelPunkt Is Nothing Then _MittelPunkt = New Point3D
            ' Each coordinate is half of the matching GroessteDimensionen extent, with the same
            ' margins, so this is the centre of the bounding box measured from the origin.
            _MittelPunkt.X = (BiegesteiferahmeneckeObj.L2_1 + BiegesteiferahmeneckeObj.L2_2 + BiegesteiferahmeneckeObj.L2_3 + 0.5) / 2
            _MittelPunkt.Y = (BiegesteiferahmeneckeObj.B2_2 + BiegesteiferahmeneckeObj.L1_1 + BiegesteiferahmeneckeObj.L1_2 + 1) / 2
            _MittelPunkt.Z = (BiegesteiferahmeneckeObj.Tiefe) / 2
            Return _MittelPunkt
        End Get
    End Property


#End Region

#Region "2D-Grafik"
    ''' <summary>
    ''' 2D sketch of the corner from NachweisM0303 (sizes in cm) on a surface set up by
    ''' AusgabeTabulator: the column, the beam lying on it at its axis angle, the chains of both
    ''' heights and the beam angle; the chain of NameOfCurTBox is highlighted.
    ''' </summary>
    Public Sub PaintGraphikM0303(ByVal Display As Graphics)
        Dim hB As Single = _NachweisM0303.Binder.GeoProp.h_Rand
        Dim hS As Single = _NachweisM0303.Stuetze.GeoProp.h_Rand
        Dim ALFA_GRAD As Single = _NachweisM0303.Binder.GeoProp.ALFA_GRAD_ACHSE
        ' Positive heights keep every extent and Scale finite. Angles of ±90° or more are rejected
        ' because Cos and Tan break down there.
        If hB <= 0 Or hS <= 0 Or Abs(ALFA_GRAD) >= 90 Then Exit Sub
        Dim ALFA As Double = ALFA_GRAD / 180 * PI

        'Modell in cm, y nach oben, Ursprung: Stützenachse an der Binderunterkante
        Dim lB As Single = 4 * Max(hB, hS)
        ' Beam and column lengths grow with the larger cross-section height, so the sketch keeps
        ' its proportions whatever the units.
        Dim lS As Single = 3 * Max(hB, hS)
        Dim u As New PointF(CSng(Cos(ALFA)), CSng(Sin(ALFA)))
        ' u is the unit vector along the beam axis, and n is u turned 90° counter-clockwise,
        ' pointing toward the beam's upper edge.
        Dim n As New PointF(-u.Y, u.X)
        ' The beam's lower edge runs through the origin, from hS back along u to lB forward; the
        ' upper edge is the same line shifted by hB along n.
        Dim Binder() As PointF = {New PointF(-hS * u.X, -hS * u.Y), New PointF(lB * u.X, lB * u.Y), _
                                  New PointF(lB * u.X + hB * n.X, lB * u.Y + hB * n.Y), New PointF(-hS * u.X + hB * n.X, -hS * u.Y + hB * n.Y)}
        ' The column's top corners lie on the beam's lower edge, at y = x·tan(ALFA). For example,
        ' hS = 30 and 10° put them at y = ∓2.645.
        Dim Stuetze() As PointF = {New PointF(-hS / 2, CSng(-hS / 2 * Tan(ALFA))), New PointF(hS / 2, CSng(hS / 2 * Tan(ALFA))), _
                                   New PointF(hS / 2, -lS), New PointF(-hS / 2, -lS)}

        'Maßstab und Lage in der Zeichenfläche
        Dim Alle = Binder.Concat(Stuetze)
        Dim xMin As Single = Alle.Min(Function(p) p.X)
        Dim yMax As Single = Alle.Max(Function(p) p.Y)
        Dim LP_W As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoWidth - PicScale * 124
        Dim LP_H As Single = Ausgabe.AusgabeTabulator.PageProperties.BruttoHeight - PicScale * 86
        ' Taking the smaller ratio makes the sketch fit both the width and the height left after
        ' the margins of 62 and 43 PicScale units on each side.
        Scale = Min(LP_W / (Alle.Max(Function(p) p.X) - xMin), LP_H / (yMax - Alle.Min(Function(p) p.Y)))
        ' Flips y because screen y grows downward. The model point (xMin, yMax) lands at
        ' (62·PicScale, 43·PicScale).
        Dim Bild As Func(Of PointF, PointF) = Function(p) New PointF(PicScale * 62 + (p.X - xMin) * Scale, PicScale * 43 + (yMax - p.Y) * Scale)
        Binder = Binder.Select(Bild).ToArray()
        Stuetze = Stuetze.Select(Bild).ToArray()

        ' The column is drawn before the beam, so the beam's outline is painted over the column's
        ' top at the joint.
        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, New PointF(0, 0), 0, Stuetze, "22S2", MyColorTimberSH, MyColorBlack)
        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, New PointF(0, 0), 0, Binder, "2S2S", MyColorTimberHH, MyColorBlack)

        'Maßketten: Binderhöhe rechts am Binderende, Stützenhöhe unter dem Stützenfuß
        ReDim BemKetten(1)
        ' Measures across the beam's end face, from its upper to its lower end corner. The angle
        ' ALFA_GRAD - 90 runs along that face, perpendicular to the beam axis.
        With BemKetten(0)
            .NameOfTextBox = "txt_hBinder"
            .BasePnt1 = Binder(2)
            .BasePnt2 = Binder(1)
            .Angle = ALFA_GRAD - 90
            .Distance = -PicScale * 24
            .BemText = hB.ToString("0.0")
            .AltPos = "L"c
        End With
        ' Measures the column foot between its two bottom corners, as a horizontal chain below it.
        With BemKetten(1)
            .NameOfTextBox = "txt_hStuetze"
            .BasePnt1 = Stuetze(3)
            .BasePnt2 = Stuetze(2)
            .Angle = 0
            .Distance = PicScale * 24
            .BemText = hS.ToString("0.0")
            .AltPos = "L"c
        End With
        ' Both chains are filled in before this call, which receives the name of the active text
        ' box.
        GrafikGrundelementeBauteileTeil3.draw_Bemassung(Display, NameOfCurTBox)

        'Binderneigung an der Außenecke der Stütze, gegen die Waagerechte
        Display.DrawLine(New System.Drawing.Pen(MyColorBlack), Stuetze(1), New PointF(Stuetze(1).X + 1.3F * hS * Scale, Stuetze(1).Y))
        ' Stuetze(1) lies on the beam's lower edge, so the arc from the horizontal reference line
        ' to ALFA_GRAD uses that edge as its second leg. It is highlighted when the angle text box
        ' is active.
        GrafikGrundelementeBauteileTeil3.WinkelBemassung(Display, Stuetze(1), 0, ALFA_GRAD, hS * Scale, ALFA_GRAD.ToString("0.0") & "°", _
            IIf(NameOfCurTBox = "txt_AlfaFaserBinder", MyColorHighlight, MyColorBlack))
    End Sub
#End Region

#Region "ContainerForWpf3DGrafik"
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)

        'Geometrie des Window festlegen
        BiegesteiferahmeneckeObj = New BiegesteifeRahmenecke(Nothing, Nothing, Nothing, Nothing, 0.8, 3, 2.7, 3, 3.8, 4, 3, 4, 6, 0.8, PI / 180 * 18, PI / 180 * 10, PI / 180 * 9, PI / 180 * 20, MyColorTimberHH_3D, 1, MainViewport)
        ' Two connector shapes are used, "3" and "1", and each is created twice with identical
        ' parameters for the two positions.
        Dim Gelenk1_1 As New VerbindungselementBiegesteifeRahmenecke("3", BiegesteiferahmeneckeObj.Tiefe, 0.5, 0, 0.1, 0.1, 0.6, 0, 0.3, 0, 0.1, 1, Colors.Silver, 1, MainViewport)
        Dim Gelenk1_2 As VerbindungselementBiegesteifeRahmenecke
        Dim Gelenk2_1 As New VerbindungselementBiegesteifeRahmenecke("3", BiegesteiferahmeneckeObj.Tiefe, 0.5, 0, 0.1, 0.1, 0.6, 0, 0.3, 0, 0.1, 1, Colors.Silver, 1, MainViewport)
        Gelenk1_2 = New VerbindungselementBiegesteifeRahmenecke("1", BiegesteiferahmeneckeObj.Tiefe, 0.65, 0.1, 0.1, 0.08, 3, 1.3, 0.3, 0.8, 0.1, 2, Colors.Silver, 1, MainViewport)
        Dim Gelenk2_2 As New VerbindungselementBiegesteifeRahmenecke("1", BiegesteiferahmeneckeObj.Tiefe, 0.65, 0.1, 0.1, 0.08, 3, 1.3, 0.3, 0.8, 0.1, 2, Colors.Silver, 1, MainViewport)
        BiegesteiferahmeneckeObj.Gelenk1_1 = Gelenk1_1
        BiegesteiferahmeneckeObj.Gelenk2_1 = Gelenk2_1
        BiegesteiferahmeneckeObj.Gelenk1_2 = Gelenk1_2
        BiegesteiferahmeneckeObj.Gelenk2_2 = Gelenk2_2

        ' All four connectors are attached before the corner's own KonfiguriereForm is called, and
        ' only after that call is its Model added to the container.
        BiegesteiferahmeneckeObj.KonfiguriereForm(segments1, segments2)

        Add(BiegesteiferahmeneckeObj.Model)

    End Sub

#End Region


End Class
