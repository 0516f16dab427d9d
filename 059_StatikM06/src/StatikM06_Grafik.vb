' Draws a screwed timber connection between a main beam (HT) and a secondary beam (NT) in two
' ways: as a two-view 2D sketch drawn onto a Graphics surface, and as a WPF 3D scene that is
' patched in place when inputs change. PaintGraphikM06 picks one scale that fits both views on the
' page, draws the sections, the force arrow and the screws, and fills the shared
' GrafikGrundeinstellungenClass.BemKetten array, which draw_Bemassung then renders. It also leaves
' xScale and yScale in fields, and the 3D rebuild methods multiply by them and by Einheit, so a 2D
' paint must run before the 3D patches. Setting NachweisM06 copies the geometry into fields and
' calls Aktualisiere, which rebuilds only the beams whose sizes changed; setting SrIndex reloads
' the screw and rebuilds the screws and their dimension chains. Every 3D rebuild follows the same
' order: LoescheKind, change points, ErzeugeModelNeu, KonfiguriereForm, AktualisiereKind.
Imports System.Windows.Media.Media3D
Imports WpfAllgemeineRoutinen.WpfAllgemeineRoutinenClass
Imports GrafikGrundeinstellungen
Imports System.Math
Imports Ausgabe.AusgabeTabulator
Imports VMTreeVerwalten

Partial Public Class StatikM06_Grafik
    Inherits Wpf3DGrafik.ContainerForWpf3DGrafik
    'Gibt den Maßstab 1:xx an.
    Private Const Einheit As Double = 1 / 75

    'Name des Firmenstandards
    Private _FIRM As String

    ''' <summary>
    ''' Assigned only through StatikM_BerechnungObj, whose setter also caches the firm standard in
    ''' _FIRM.
    ''' </summary>
    Private _StatikM_BerechnungObj As StatikM06_Berechnung

    'Teilmodelle der 3D-Darstellung
    Private parallelepipedHT As Wpf3DGrafik.Parallelepiped
    Private parallelepipedNT As Wpf3DGrafik.Parallelepiped
    ''' <summary>
    ''' Its tip is moved by AktualisierePfeil() and its colour by AktualisierePfeil(name); both
    ''' dereference it, so it must already be built before NameOfCurTBox is set or an NT width
    ''' change arrives.
    ''' </summary>
    Private singleForceObj As Wpf3DGrafik.Pfeil
    ''' <summary>
    ''' Holds one 3D screw per drawn screw, zero-based. While it is Nothing, both
    ''' AktualisiereSchrauben and AktualisiereSchraubenBemassung do nothing, so the first scene
    ''' build must fill it before SrIndex changes have any effect.
    ''' </summary>
    Private schrauben() As Wpf3DGrafik.SchraubeBeliebig

    'Bemassungs-Darstellung von WPF
    Private BemKetten2() As Wpf3DGrafik.Masskette
    ''' <summary>
    ''' Holds the 3D dimension chains; indexes 0 to 3 are the section sizes and are carried over
    ''' when AktualisiereSchraubenBemassung rebuilds the screw chains.
    ''' </summary>
    Private bemassungObj As Wpf3DGrafik.Bemassung

    ''' <summary>
    ''' Set by PaintGraphikM06 and read by the 3D rebuilds, which therefore use the scale of the
    ''' last 2D paint. Held as Object (Point3D), like the other WPF fields here, so the class loads
    ''' without WPF.
    ''' </summary>
    Private Origin As Object
    ''' <summary>
    ''' Set by PaintGraphikM06 to one common value for both axes; in the 3D rebuilds yScale also
    ''' scales Z depths, because in the 2D top view the depth runs along the page's y axis.
    ''' </summary>
    Private xScale As Single
    Private yScale As Single

    ''' <summary>
    ''' Reading value.FIRM in the setter means Nothing cannot be assigned here.
    ''' </summary>
    Public Property StatikM_BerechnungObj() As StatikM06_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(ByVal value As StatikM06_Berechnung)
            _StatikM_BerechnungObj = value
            _FIRM = _StatikM_BerechnungObj.FIRM
        End Set
    End Property

    ''' <summary>
    ''' Compared in several places against fixed firm-standard strings to choose screw placement and
    ''' rounding rules.
    ''' </summary>
    Public ReadOnly Property FIRM() As String
        Get
            Return _FIRM
        End Get
    End Property

    'Kopie von Nachweis zur Zwischenspeicherung bestimmter Eingabewerte
    Private _NachweisM06 As StatikM06_Berechnung.Statik_M06

    'Name der Textbox, welche den aktuellen Eingabewert anspricht.
    Private _NameOfCurTBox As String

    'Definiert die Maße der Hölzer
    Private bHT As Single
    Private hHT As Single
    Private bNT As Single
    Private hNT As Single

    'Winkel, sowohl für die orthogonale als auch für die axonometrische Ansicht
    Private ALFA_V As Single
    ''' <summary>
    ''' Always equal to ALFA_V, because the NachweisM06 setter copies it; it is the angle used to
    ''' draw the NT slope.
    ''' </summary>
    Private ALFA_V_ANSICHT As Single
    Private ALFA_H As Single
    ''' <summary>
    ''' The NT rebuilds test this for exactly 90 to skip the skew shift, so a value such as 89.99
    ''' still takes the sheared branch.
    ''' </summary>
    Private ALFA_H_GRAD As Single

    'Maße vom Stabanschluss
    Private mHT As Single
    ''' <summary>
    ''' mHT is where the screws are placed and includes the vertical offset; mHT_Text and mNT_Text
    ''' keep the plain input values that are printed in the dimension labels.
    ''' </summary>
    Private mNT As Single
    Private mHT_Text As Single
    Private mNT_Text As Single

    'sHT und sNT sind Abschnitte der Schrauben in den Hölzern
    Private sHT As Single
    ''' <summary>
    ''' Set as free length plus minimum distance; the screw start points are pulled back by these
    ''' lengths along the screw direction.
    ''' </summary>
    Private sNT As Single

    Private lSrAnsicht As Single
    Private a90 As Single
    Private a2c As Single
    ''' <summary>
    ''' In the 3D sample screw branch this is read without being assigned first, so it keeps
    ''' whatever value the last real-screw rebuild left in it.
    ''' </summary>
    Private ALFA_Sr_ANSICHT As Single

    'Geometrische Eigenschaften der Schraube
    Private d_Sr As Single
    Private l_Sr As Single

    'Anzahl der Schraubengruppen
    Private n_Sr As Integer

    'Maßstabsänderung für die Schraubendarstellung
    Private Scale As Single

    'Koordinaten der Schrauben und der Bemassung
    Private xSrCoord() As Single

    'Index der Schraube in der Schraubenliste
    Private _SrIndex As Integer

    'Kenner für den Status, ob die Grafik einen Einzelanschluss zeigt.
    Private _SelSr As Boolean

    ''' <summary>
    ''' The setter keeps the previous object so Aktualisiere can compare each section size. On the
    ''' first assignment the previous value is Nothing and Aktualisiere does nothing. Because the
    ''' setter reads from the new value, Nothing cannot be assigned.
    ''' </summary>
    Public Property NachweisM06() As StatikM06_Berechnung.Statik_M06
        Get
            Return _NachweisM06
        End Get
        Set(ByVal value As StatikM06_Berechnung.Statik_M06)
            Dim alterNachweis As StatikM06_Berechnung.Statik_M06 = NachweisM06
            _NachweisM06 = value
            With NachweisM06
                bHT = .Eingabe.MatHt.t
                hHT = .Eingabe.MatHt.h
                bNT = .Eingabe.MatNt.t
                hNT = .Eingabe.MatNt.h
                ALFA_V = .Geo.Alfa_V
                ALFA_H = .Geo.Alfa_H
                ALFA_H_GRAD = .Geo.Alfa_H_GRAD
                mHT_Text = .Geo.mMassHtH
                mNT_Text = .Geo.mMassNt
                ' Adds the horizontal reach of the vertical offset to the horizontal distance.
                ' Example: mMassHtH = 5, mMassHtV = 3, AlfaV1Ht = 45° gives tan = 1, so mHT = 5 +
                ' 3 = 8.
                mHT = .Geo.mMassHtH + .Geo.mMassHtV / Tan(.Geo.AlfaV1Ht)
                mNT = .Geo.mMassNt
                sHT = .SrHtNt.L_FreiO + .Geo.Min_d_LSrO
                sNT = .SrNtHt.L_FreiO + .Geo.Min_d_LSrO
                n_Sr = .nGrp
                a2c = .Geo.aNt.a2c
                a90 = .Geo.a90
                ALFA_V_ANSICHT = ALFA_V
            End With
            ' Runs after every field is refreshed, because the rebuilds read bHT, hNT, ALFA_H and
            ' the other fields just set.
            Aktualisiere(alterNachweis)
        End Set
    End Property

    ''' <summary>
    ''' Setting this re-styles only the highlight, of the dimension chains and of the force arrow;
    ''' geometry is not recomputed. Both calls dereference bemassungObj and singleForceObj.
    ''' </summary>
    Public Property NameOfCurTBox() As String
        Get
            Return _NameOfCurTBox
        End Get
        Set(ByVal value As String)
            _NameOfCurTBox = value
            AktualisiereBemassung(NameOfCurTBox)
            AktualisierePfeil(NameOfCurTBox)
        End Set
    End Property

    'Neue Eigenschaften für automatisierte Strecken- und Winkelanpassung
    Private _GroessteDimensionen As Object
    ''' <summary>
    ''' Extent of the scene: X is the HT length plus one margin, Y is the taller of the two beam
    ''' heights, and Z runs from the HT front to the NT end plus two margins. The margin is
    ''' PicScale·24·Einheit, for example 24 / 75 = 0.32 when PicScale is 1. The values are
    ''' recomputed on every read from the current box corners.
    ''' </summary>
    Public ReadOnly Property GroessteDimensionen() As Point3D
        Get
            If _GroessteDimensionen Is Nothing Then _GroessteDimensionen = New Point3D
            _GroessteDimensionen.X = Abs(parallelepipedHT.Point0.X - parallelepipedHT.Point1.X) + GrafikGrundeinstellungenClass.PicScale * 24 * Einheit
            _GroessteDimensionen.Y = Max(Abs(parallelepipedHT.Point0.Y - parallelepipedHT.Point4.Y), Abs(parallelepipedNT.Point0.Y - parallelepipedNT.Point4.Y))
            _GroessteDimensionen.Z = Abs(parallelepipedHT.Point0.Z - parallelepipedNT.Point3.Z) + 2 * GrafikGrundeinstellungenClass.PicScale * 24 * Einheit
            Return _GroessteDimensionen
        End Get
    End Property

    Private _MaxVonDimensionen As Double
    ''' <summary>
    ''' Recomputes GroessteDimensionen on each of its three reads and returns the largest component;
    ''' CInt rounds half to even, so 2.5 becomes 2.
    ''' </summary>
    Public ReadOnly Property MaxVonDimensionen() As Integer
        Get
            _MaxVonDimensionen = Max(Max(GroessteDimensionen.X, GroessteDimensionen.Y), GroessteDimensionen.Z)
            Return CInt(_MaxVonDimensionen)
        End Get
    End Property

    Private _MittelPunkt As Object
    ''' <summary>
    ''' Centre of the scene: X is the midpoint of the HT length, Y is the average of the two beams'
    ''' mid-heights, and Z is the midpoint between the HT front and the NT end, shifted by one
    ''' margin to match the extra depth in GroessteDimensionen.
    ''' </summary>
    Public ReadOnly Property MittelPunkt() As Point3D
        Get
            If _MittelPunkt Is Nothing Then _MittelPunkt = New Point3D
            _MittelPunkt.X = (parallelepipedHT.Point0.X + parallelepipedHT.Point1.X) * 0.5
            _MittelPunkt.Y = ((parallelepipedHT.Point0.Y + parallelepipedHT.Point4.Y) * 0.5 + (parallelepipedNT.Point0.Y + parallelepipedNT.Point4.Y) * 0.5) * 0.5
            _MittelPunkt.Z = (parallelepipedHT.Point0.Z + parallelepipedNT.Point3.Z) * 0.5 + GrafikGrundeinstellungenClass.PicScale * 24 * Einheit
            Return _MittelPunkt
        End Get
    End Property

    ''' <summary>
    ''' Index into VM_TreeVerwaltenClass.SrListe; the screw data is read before the rebuilds because
    ''' AktualisiereSchrauben uses d_Sr and l_Sr.
    ''' </summary>
    Public Property SrIndex() As Integer
        Get
            Return _SrIndex
        End Get
        Set(ByVal value As Integer)
            _SrIndex = value

            'Die geometrischen Eigenschaften der Schraube werden abgeholt
            d_Sr = VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            l_Sr = VM_TreeVerwaltenClass.SrListe(SrIndex).l_s

            'Hier werden die Schrauben-Koordinaten berechnet und die Bemaßung aktualisiert.
            AktualisiereSchrauben()
            ' Rebuilt after the screws; it reads a2c, a90 and the beam corners, and returns at
            ' once if no screws have been built yet.
            AktualisiereSchraubenBemassung()
        End Set
    End Property

    ''' <summary>
    ''' Only stores the flag and triggers no rebuild, so it must be set before SrIndex for the next
    ''' screw rebuild to use it.
    ''' </summary>
    Public Property SelSr() As Boolean
        Get
            Return _SelSr
        End Get
        Set(ByVal value As Boolean)
            _SelSr = value
        End Set
    End Property

    '------------------------------------------------------------------------
    Public Sub PaintGraphikM06(ByVal Display As Graphics, ByVal M06 As StatikM06_Berechnung.Statik_M06, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

        'Winkel
        Dim GeoSr_a2C, GeoSr_a90, alfaH, alfaHGrad, alfaSrAnsicht, alfaV, alfaVAnsicht As Single
        ' PaintGraphikM06 draws the side view on the left (HT section with the sloped NT) and the
        ' top view on the right (HT with the skewed NT), places the screws in both views, and
        ' queues dimension chains in BemKetten before rendering them. With GeoFromInput False it
        ' uses a fixed sample section; with SelSr False it draws one sample screw instead of the
        ' computed screw group.
        Dim SchraubenBasisPnt, SchraubePlacing3DNull As PointF

        'Breite und Höhe definieren
        Dim bHolzHt, bHolzNt As Single
        Dim i As Integer

        'Variable Geometriedaten der Schraubenverbindungen definieren
        Dim GeoSr_d_Sr, GeoSr_X, hHolzHt, hHolzNt, GeoSr_l_Sr, GeoSr_lSr_Ansicht As Single

        ' The usable sheet is the page's gross size minus fixed margins, which scale with
        ' PicScale.
        Dim displaysheetWidth As Single = PageProperties.BruttoWidth - GrafikGrundeinstellungenClass.PicScale * 124
        Dim displaysheetHeigth As Single = PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 89.8

        ' Without input geometry a sample is drawn: two 10 × 20 sections meeting at 90°
        ' horizontally and level vertically, with the screw at 0.7853982 rad, about π/4.
        If GeoFromInput Then
            bHolzHt = M06.Eingabe.MatHt.t
            hHolzHt = M06.Eingabe.MatHt.h
            bHolzNt = M06.Eingabe.MatNt.t
            hHolzNt = M06.Eingabe.MatNt.h
            alfaV = M06.Geo.Alfa_V
            alfaH = M06.Geo.Alfa_H
            alfaHGrad = M06.Geo.Alfa_H_GRAD
            ' The screw's angle in the side view comes from the ratio of the second and third
            ' components of vSr2, taken as an absolute value so it lies between 0 and π/2.
            alfaSrAnsicht = Abs(Atan(M06.Geo.vSr2(2) / M06.Geo.vSr2(1)))
        Else
            bHolzHt = 10
            hHolzHt = 20
            bHolzNt = 10
            hHolzNt = 20
            alfaV = 0
            alfaH = PI / 2
            alfaHGrad = 90
            alfaSrAnsicht = 0.7853982
        End If

        'Stab-Anschlussabstände definieren
        Dim x_Achse_FollowPnt_Temp As PointF
        Dim mHtSr, mHtText, mNtSr, mNtText As Single
        Dim n_Sr As Integer
        Dim x_Achse_Pt As PointF
        Dim MinScale, sHtSr, sNtSr, ALFA_H_Ansicht, ALFA_H_GRAD_Ansicht As Single

        Dim FaserSymbol As Char
        ' The marker is blank when the horizontal angle, rounded to 0.1°, is exactly 90, or when
        ' SrVar is 2. Example: 89.96° rounds to 90.0, giving blank; 89.9° gives "*". A "*" marker
        ' is appended to the labels, and AddText is printed at the end.
        If Round(alfaHGrad * 10) / 10 = 90 Or M06.Eingabe.SrVar = 2 Then
            FaserSymbol = " "c
        Else
            FaserSymbol = "*"c
        End If
        alfaVAnsicht = alfaV

        Dim xVersatz As Single
        Dim x_Sr() As Single

        'Wenn ein Anschluss als Einzelanschluss durchgerechnet wird, so sind die Werte immer geliefert.
        If SelSr = True Then
            GeoSr_d_Sr = VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            GeoSr_l_Sr = VM_TreeVerwaltenClass.SrListe(SrIndex).l_s
            mHtText = M06.Geo.mMassHtH
            mNtText = M06.Geo.mMassNt
            mHtSr = M06.Geo.mMassHtH + M06.Geo.mMassHtV / Tan(M06.Geo.AlfaV1Ht)
            mNtSr = M06.Geo.mMassNt

            sHtSr = M06.SrHtNt.L_FreiO + M06.Geo.Min_d_LSrO
            sNtSr = M06.SrNtHt.L_FreiO + M06.Geo.Min_d_LSrO

            n_Sr = M06.nGrp

            GeoSr_a2C = M06.Geo.aNt.a2c
            GeoSr_a90 = M06.Geo.a90
        Else 'Beispielschraubendarstellung
            ' Sample screw sized from the sections. Example: 10 × 20 sections give l = 0.8·min(20,
            ' 20)·√2 ≈ 22.63 and mNtSr = 11.31·0.707 ≈ 8.0. When dAlfaSr is 0, mHtSr also becomes
            ' 8.0 and sHtSr becomes 0. dAlfaSr is still read from M06 in this branch.
            sNtSr = 0
            GeoSr_d_Sr = 0.7
            Dim MinWertenHt_Nt As Double = 0.8
            GeoSr_l_Sr = MinWertenHt_Nt * AllgemeineRoutinen.AllgemeineRoutinenClass.Min(2 * bHolzHt, AllgemeineRoutinen.AllgemeineRoutinenClass.Min(hHolzHt, hHolzNt)) * Sqrt(2)
            mNtSr = (GeoSr_l_Sr / 2 + sNtSr) * 0.707
            mHtSr = mNtSr * (1 + Tan(M06.Geo.dAlfaSr))
            sHtSr = (mHtSr - mNtSr) / Cos(M06.Geo.dAlfaSr)
            mNtSr = mNtSr / Cos(M06.Geo.dAlfaSr)
            n_Sr = 1
            GeoSr_a90 = 2
            GeoSr_a2C = 2.4
        End If

        ' One firm standard rounds the edge distance up to the next 0.1, so 2.41 becomes 2.5.
        If FIRM = "SOLLAVO" Then
            'Für SOLLAVO anpassen
            GeoSr_a2C = Ceiling(GeoSr_a2C * 10) / 10
            If M06.Eingabe.SrVar = 1 Then
                ' For SrVar 1 the spacing spreads the width left after two rounded edge distances
                ' over k·n_Sr − 1 gaps, with k = 2 for pairs. Example: bNt = 10, a2c = 2.4, one
                ' pair gives (10 − 4.8) / 1 = 5.2. With only one unpaired screw there is no gap,
                ' so the spacing is only rounded.
                If IIf(M06.Eingabe.SrPaare = True, 2, 1) * n_Sr > 1 Then
                    GeoSr_a90 = (bHolzNt - 2 * Ceiling(GeoSr_a2C * 10) / 10) / (IIf(M06.Eingabe.SrPaare = True, 2, 1) * n_Sr - 1)
                Else
                    ' Rounded up to 0.1, so a single screw keeps its own spacing value.
                    GeoSr_a90 = Ceiling(GeoSr_a90 * 10) / 10
                End If
            Else
                GeoSr_a90 = Ceiling(GeoSr_a90 * 10) / 10
            End If
        Else
            ' For every other firm standard, the spacing is rounded to 0.01 and the edge distance
            ' is recomputed so the row sits centred in the NT width. Example: bNt = 10, a90 = 2,
            ' one pair (k·n − 1 = 1) gives a2C = (10 − 2) / 2 = 4.
            GeoSr_a90 = CSng(Round(GeoSr_a90 * 100)) / 100
            GeoSr_a2C = (bHolzNt - (IIf(M06.Eingabe.SrPaare = True, 2, 1) * n_Sr - 1) * GeoSr_a90) / 2
        End If

        If SelSr = True Then
            ' Layout of the chain array: 0 to 3 are the section sizes, 4 and 5 the m distances,
            ' and 6 up to 5 + k·n the screw-spacing chain, with k = 2 for pairs. Without SelSr
            ' only the four section chains exist, and the code below writes no higher index in
            ' that case.
            ReDim GrafikGrundeinstellungenClass.BemKetten(5 + IIf(M06.Eingabe.SrPaare = True, 2, 1) * n_Sr)
        Else
            ReDim GrafikGrundeinstellungenClass.BemKetten(3)
        End If

        If M06.Eingabe.SrPaare = True Then
            ' One slot per screw from index 1; index 0 later receives the x position of the NT
            ' corner in the top view.
            ReDim x_Sr(2 * n_Sr)
        Else
            ReDim x_Sr(n_Sr)
        End If

        'Maßstab so wählen, dass beide Ansichten auf das Blatt passen
        xScale = displaysheetWidth / (2 * hHolzNt + bHolzHt + AllgemeineRoutinen.AllgemeineRoutinenClass.Max(0.5 * bHolzNt, 2 * hHolzNt * Cos(alfaH)) + bHolzNt / Sin(alfaH) + 0.5 * bHolzNt)
        yScale = displaysheetHeigth / AllgemeineRoutinen.AllgemeineRoutinenClass.Max(hHolzHt, 2 * hHolzNt * Tan(alfaVAnsicht) + hHolzNt * Cos(alfaVAnsicht), bHolzHt + Max(1.5 * bHolzNt * Cos(alfaH), hHolzNt))
        MinScale = AllgemeineRoutinen.AllgemeineRoutinenClass.Min(xScale, yScale)
        xScale = MinScale
        yScale = MinScale

        x_Achse_Pt.X = 0
        x_Achse_Pt.Y = 0

        'Trennung zwischen der linken und der rechten Ansicht
        xVersatz = GrafikGrundeinstellungenClass.PicScale * 54 + (2 * hHolzNt + bHolzHt) / (2 * hHolzNt + bHolzHt + AllgemeineRoutinen.AllgemeineRoutinenClass.Max(0.5 * bHolzNt, 2 * hHolzNt * Cos(alfaH)) + bHolzNt / Sin(alfaH) + 0.5 * bHolzNt) * displaysheetWidth

        'Eckpunkte des Holzquerschnitts
        'P3   P2
        '
        'P0---P1
        Dim pt(3) As PointF
        ' The HT section is drawn leftward from just left of the split: pt(2).X = pt(1).X − width.
        pt(0).X = xVersatz - GrafikGrundeinstellungenClass.PicScale * 16
        pt(0).Y = GrafikGrundeinstellungenClass.PicScale * 38
        pt(1).X = pt(0).X
        ' Without HtRiegel the HT section is drawn tall enough to contain the sloped NT or the
        ' stacked NT below the HT depth.
        If M06.Eingabe.HtRiegel Then
            pt(1).Y = pt(0).Y + yScale * hHolzHt
        Else
            pt(1).Y = pt(0).Y + yScale * AllgemeineRoutinen.AllgemeineRoutinenClass.Max(hHolzHt, 2 * hHolzNt * Tan(alfaVAnsicht) + hHolzNt * Cos(alfaVAnsicht), bHolzHt + hHolzNt)
        End If
        pt(2).X = pt(1).X - xScale * bHolzHt
        pt(2).Y = pt(1).Y
        pt(3).X = pt(2).X
        pt(3).Y = pt(0).Y

        ' Chain 0 is filled here only when HtRiegel is set; otherwise it is filled in the top
        ' view, so index 0 is written exactly once in either case.
        If M06.Eingabe.HtRiegel Then
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, x_Achse_Pt, 0, pt, "2222", MyColorEinstellungen.ColorEinstellungen.MyColorTimberHH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)
            GrafikGrundeinstellungenClass.BemKetten(0).NameOfTextBox = "txt_hHT"
            GrafikGrundeinstellungenClass.BemKetten(0).BasePnt1 = pt(1)
            GrafikGrundeinstellungenClass.BemKetten(0).BasePnt2 = pt(0)
            GrafikGrundeinstellungenClass.BemKetten(0).BemText = M06.Eingabe.MatHt.h.ToString("0.0")
            GrafikGrundeinstellungenClass.BemKetten(0).Angle = 90
            ' When a vertical offset exists, the offset is moved out to 1.5 margins so this chain
            ' clears chain 4, which sits at 0.6 margins on the same face.
            GrafikGrundeinstellungenClass.BemKetten(0).Distance = GrafikGrundeinstellungenClass.PicScale * IIf(M06.Geo.mMassHtV = 0, 1, 1.5) * 24
            GrafikGrundeinstellungenClass.BemKetten(0).AltPos = "L"c
        Else
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, x_Achse_Pt, 0, pt, "2S22", MyColorEinstellungen.ColorEinstellungen.MyColorTimberSH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)
        End If
        'Bemassung der Holzdicke
        GrafikGrundeinstellungenClass.BemKetten(1).NameOfTextBox = "txt_bHT"
        GrafikGrundeinstellungenClass.BemKetten(1).BasePnt1 = pt(2)
        GrafikGrundeinstellungenClass.BemKetten(1).BasePnt2 = pt(1)
        GrafikGrundeinstellungenClass.BemKetten(1).BemText = M06.Eingabe.MatHt.t.ToString("0.0")
        GrafikGrundeinstellungenClass.BemKetten(1).Angle = 0
        GrafikGrundeinstellungenClass.BemKetten(1).Distance = GrafikGrundeinstellungenClass.PicScale * 24
        GrafikGrundeinstellungenClass.BemKetten(1).AltPos = "L"c

        ' The NT section reuses pt. Its right edge starts at the HT's top-left corner, its
        ' vertical cut is hNt / cos(alfaV) tall, and it runs 2·hNt to the left while dropping
        ' 2·hNt·tan(alfaV).
        pt(0).X = pt(3).X
        pt(0).Y = pt(3).Y

        pt(1).X = pt(0).X
        pt(1).Y = pt(0).Y + yScale * hHolzNt / Cos(alfaVAnsicht)

        pt(3).X = pt(0).X - xScale * 2 * hHolzNt
        pt(3).Y = pt(0).Y + yScale * 2 * hHolzNt * Tan(alfaVAnsicht)
        pt(2).X = pt(3).X + xScale * hHolzNt * Sin(alfaVAnsicht)
        pt(2).Y = pt(3).Y + yScale * hHolzNt * Cos(alfaVAnsicht)

        ' This junction corner anchors the vertical angle arc and the m-distance chains 4 and 5.
        x_Achse_FollowPnt_Temp = pt(0)
        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, x_Achse_Pt, 0, pt, "22S2", MyColorEinstellungen.ColorEinstellungen.MyColorTimberSH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)
        If FIRM = "TORDETRO" Then
            GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, pt(2), 13, xScale * hHolzNt / 4, alfaVAnsicht, Color.Black)
        End If
        GrafikGrundeinstellungenClass.BemKetten(2).NameOfTextBox = "txt_hNT"
        GrafikGrundeinstellungenClass.BemKetten(2).BasePnt1 = pt(3)
        GrafikGrundeinstellungenClass.BemKetten(2).BasePnt2 = pt(2)
        GrafikGrundeinstellungenClass.BemKetten(2).BemText = M06.Eingabe.MatNt.h.ToString("0.0")
        ' The chain is rotated with the NT slope: alfaV = 0 gives −90°, so the chain is vertical.
        GrafikGrundeinstellungenClass.BemKetten(2).Angle = -(90 - alfaVAnsicht * 180 / PI)
        GrafikGrundeinstellungenClass.BemKetten(2).Distance = GrafikGrundeinstellungenClass.PicScale * 24
        GrafikGrundeinstellungenClass.BemKetten(2).AltPos = "C"c

        ' The force arrow starts one margin above the junction and points down (−90°); it is
        ' highlighted while txt_V_d has focus.
        SchraubePlacing3DNull = pt(0)
        SchraubePlacing3DNull.Y = SchraubePlacing3DNull.Y - GrafikGrundeinstellungenClass.PicScale * 24

        'Wirkungslinie der Kraft
        GrafikGrundelementeBauteileTeil4.draw_SingleForce(Display, SchraubePlacing3DNull, GrafikGrundeinstellungenClass.PicScale * 24, -90, IIf(NameOfCurTBox = "txt_V_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack), "")

        ' The screw start is the verification's point (SP_O without vertical offset, SP_S with
        ' it), moved back by sHtSr along vSr2. X is negated because the side view is drawn
        ' mirrored toward the left. The angle 180 − a points the screw back into the HT.
        If SelSr Then
            If M06.Geo.mMassHtV = 0 Then
                SchraubePlacing3DNull.X = pt(0).X + xScale * -(M06.SrHtNt.SrO.SP_O(1) + M06.Geo.vSr2(1) * sHtSr)
                SchraubePlacing3DNull.Y = pt(0).Y + yScale * M06.Geo.vSr2(2) * sHtSr
            Else
                SchraubePlacing3DNull.X = pt(0).X + xScale * (-M06.SrHtNt.SrO.SP_S(1) - M06.Geo.vSr2(1) * sHtSr)
                SchraubePlacing3DNull.Y = pt(0).Y + yScale * (M06.SrHtNt.SrO.SP_S(2) + M06.Geo.vSr2(2) * sHtSr)
            End If
            alfaSrAnsicht = Abs(Atan(M06.Geo.vSr2(2) / M06.Geo.vSr2(1)))
            ' Drawn length is the screw length times the in-plane size of the direction vector, so
            ' a direction tilted out of this view appears shorter.
            GeoSr_lSr_Ansicht = Sqrt((M06.Geo.vSr2(2) ^ 2) + (M06.Geo.vSr2(1) ^ 2)) * GeoSr_l_Sr * MinScale
            GrafikGrundelementeBauteileTeil2.draw_SchraubenAnsicht(Display, SchraubePlacing3DNull, 180 - alfaSrAnsicht * 180 / PI, GeoSr_lSr_Ansicht, GeoSr_d_Sr * MinScale, FIRM, 1, -1, 1)

            'Falls der Benutzer einen Paar-Anschluss auswählt.
            If M06.Eingabe.SrPaare = True Then
                ' The paired screw starts at the NT-side point, is moved along vSr1 and is drawn
                ' at +a, mirrored against the first screw.
                SchraubePlacing3DNull.X = pt(0).X + xScale * (-M06.SrNtHt.SrO.SP_O(1) + M06.Geo.vSr1(1) * sNtSr)
                SchraubePlacing3DNull.Y = pt(0).Y + yScale * (M06.SrNtHt.SrO.SP_O(2) - M06.Geo.vSr1(2) * sNtSr)
                alfaSrAnsicht = Abs(Atan(M06.Geo.vSr1(2) / M06.Geo.vSr1(1)))
                GeoSr_lSr_Ansicht = Sqrt((M06.Geo.vSr1(2) ^ 2) + (M06.Geo.vSr1(1) ^ 2)) * GeoSr_l_Sr * MinScale
                GrafikGrundelementeBauteileTeil2.draw_SchraubenAnsicht(Display, SchraubePlacing3DNull, alfaSrAnsicht * 180 / PI, GeoSr_lSr_Ansicht, GeoSr_d_Sr * MinScale, FIRM, 1, -1, 1)
            End If
        Else 'Beispielschraubendarstellung
            ' The sample screws sit half a length to each side of the junction, lifted along the
            ' NT slope by tan(alfaV).
            SchraubePlacing3DNull.X = pt(0).X + xScale * GeoSr_l_Sr / 2 * Cos(alfaSrAnsicht)
            SchraubePlacing3DNull.Y = pt(0).Y + yScale * GeoSr_l_Sr / 2 * Cos(alfaSrAnsicht) * Tan(alfaV)
            GrafikGrundelementeBauteileTeil2.draw_SchraubenAnsicht(Display, SchraubePlacing3DNull, 180 - alfaSrAnsicht * 180 / PI, GeoSr_l_Sr * MinScale, GeoSr_d_Sr * MinScale, FIRM, 1, -1, 1)

            'Falls der Benutzer einen Paar-Anschluss auswählt.
            If M06.Eingabe.SrPaare = True Then
                SchraubePlacing3DNull.X = pt(0).X - xScale * GeoSr_l_Sr / 2 * Cos(alfaSrAnsicht)
                SchraubePlacing3DNull.Y = pt(0).Y + yScale * GeoSr_l_Sr / 2 * Cos(alfaSrAnsicht) * Tan(alfaV)
                GrafikGrundelementeBauteileTeil2.draw_SchraubenAnsicht(Display, SchraubePlacing3DNull, alfaSrAnsicht * 180 / PI, GeoSr_l_Sr * MinScale, GeoSr_d_Sr * MinScale, FIRM, 1, -1, 1)
            End If
        End If

        'Winkelbemassung des vertikalen Winkels
        If alfaV > 0 Or NameOfCurTBox = "txt_AlfaV" Then
            GrafikGrundelementeBauteileTeil3.WinkelBemassung(Display, x_Achse_FollowPnt_Temp, 180, alfaVAnsicht / PI * 180, MinScale * 1.5 * hHolzNt, (alfaV / PI * 180).ToString("0.0") & "°", IIf(NameOfCurTBox = "txt_AlfaV", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack))
        End If

        ' Chain 4 dimensions the HT-side m distance. Without a vertical offset it runs
        ' horizontally by mHtSr, scaled by sin(alfaH) for SrVar 1, and carries the input text
        ' value. With an offset it runs vertically down the HT face by mMassHtV.
        If SelSr Then
            If M06.Geo.mMassHtV = 0 Then
                GrafikGrundeinstellungenClass.BemKetten(4).NameOfTextBox = ""
                GrafikGrundeinstellungenClass.BemKetten(4).BasePnt1 = x_Achse_FollowPnt_Temp
                GrafikGrundeinstellungenClass.BemKetten(4).BasePnt2.X = x_Achse_FollowPnt_Temp.X + xScale * mHtSr * IIf(M06.Eingabe.SrVar = 1, Sin(alfaH), 1)
                GrafikGrundeinstellungenClass.BemKetten(4).BasePnt2.Y = x_Achse_FollowPnt_Temp.Y
                GrafikGrundeinstellungenClass.BemKetten(4).BemText = mHtText.ToString("0.0") & FaserSymbol
                GrafikGrundeinstellungenClass.BemKetten(4).Angle = 0
                GrafikGrundeinstellungenClass.BemKetten(4).Distance = -GrafikGrundeinstellungenClass.PicScale * 24
                GrafikGrundeinstellungenClass.BemKetten(4).AltPos = "R"c
            Else
                GrafikGrundeinstellungenClass.BemKetten(4).NameOfTextBox = ""
                GrafikGrundeinstellungenClass.BemKetten(4).BasePnt2.X = x_Achse_FollowPnt_Temp.X + xScale * bHolzHt
                GrafikGrundeinstellungenClass.BemKetten(4).BasePnt2.Y = x_Achse_FollowPnt_Temp.Y
                GrafikGrundeinstellungenClass.BemKetten(4).BasePnt1.X = GrafikGrundeinstellungenClass.BemKetten(4).BasePnt2.X
                GrafikGrundeinstellungenClass.BemKetten(4).BasePnt1.Y = GrafikGrundeinstellungenClass.BemKetten(4).BasePnt2.Y + yScale * M06.Geo.mMassHtV
                GrafikGrundeinstellungenClass.BemKetten(4).BemText = M06.Geo.mMassHtV.ToString("0.0") & FaserSymbol
                GrafikGrundeinstellungenClass.BemKetten(4).Angle = 90
                GrafikGrundeinstellungenClass.BemKetten(4).Distance = GrafikGrundeinstellungenClass.PicScale * 0.6 * 24
                GrafikGrundeinstellungenClass.BemKetten(4).AltPos = "L"c
            End If

            ' Chain 5 exists only for pairs. It runs from the junction down the NT slope by mNtSr,
            ' and its X reach is scaled by cos(alfaV) and, for SrVar 1, by sin(alfaH).
            If M06.Eingabe.SrPaare = True Then
                GrafikGrundeinstellungenClass.BemKetten(5).NameOfTextBox = ""
                GrafikGrundeinstellungenClass.BemKetten(5).BasePnt2 = x_Achse_FollowPnt_Temp
                GrafikGrundeinstellungenClass.BemKetten(5).BasePnt1.X = x_Achse_FollowPnt_Temp.X - xScale * mNtSr * Cos(alfaV) * IIf(M06.Eingabe.SrVar = 1, Sin(alfaH), 1)
                GrafikGrundeinstellungenClass.BemKetten(5).BasePnt1.Y = x_Achse_FollowPnt_Temp.Y + yScale * mNtSr * Sin(alfaV)
                GrafikGrundeinstellungenClass.BemKetten(5).BemText = mNtText.ToString("0.0") & FaserSymbol
                GrafikGrundeinstellungenClass.BemKetten(5).Angle = alfaVAnsicht * 180 / PI
                GrafikGrundeinstellungenClass.BemKetten(5).Distance = -GrafikGrundeinstellungenClass.PicScale * 24
                GrafikGrundeinstellungenClass.BemKetten(5).AltPos = "L"c
            End If
        End If

        '---Obere Ansicht---
        ReDim pt(3)
        ' Top view: with HtRiegel the HT spans the full top-view width; otherwise only an
        ' hHolzHt-wide cut is drawn, centred in that width.
        If M06.Eingabe.HtRiegel Then
            pt(0).X = xVersatz + GrafikGrundeinstellungenClass.PicScale * 32
            pt(1).X = pt(0).X + xScale * (AllgemeineRoutinen.AllgemeineRoutinenClass.Max(0.5 * bHolzNt, 2 * hHolzNt * Cos(alfaH)) + bHolzNt / Sin(alfaH) + 0.5 * bHolzNt)
        Else
            pt(0).X = xVersatz + GrafikGrundeinstellungenClass.PicScale * 32 + 0.5 * xScale * (AllgemeineRoutinen.AllgemeineRoutinenClass.Max(0.5 * bHolzNt, 2 * hHolzNt * Cos(alfaH)) + bHolzNt / Sin(alfaH) + 0.5 * bHolzNt) - xScale * 0.5 * hHolzHt
            pt(1).X = pt(0).X + xScale * hHolzHt
        End If
        pt(0).Y = GrafikGrundeinstellungenClass.PicScale * 38
        pt(1).Y = pt(0).Y
        pt(2).X = pt(1).X
        pt(2).Y = pt(1).Y + yScale * bHolzHt
        pt(3).X = pt(0).X
        pt(3).Y = pt(2).Y

        If M06.Eingabe.HtRiegel Then
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, x_Achse_Pt, 0, pt, "2S2S", MyColorEinstellungen.ColorEinstellungen.MyColorTimberSH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)
            If FIRM = "TORDETRO" Then
                GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, pt(1), 31, xScale * hHolzNt / 4, 0, Color.Black)
            End If
        Else
            GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, x_Achse_Pt, 0, pt, "2222", MyColorEinstellungen.ColorEinstellungen.MyColorTimberHH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)
            GrafikGrundeinstellungenClass.BemKetten(0).NameOfTextBox = "txt_hHT"
            GrafikGrundeinstellungenClass.BemKetten(0).BasePnt1 = pt(0)
            GrafikGrundeinstellungenClass.BemKetten(0).BasePnt2 = pt(1)
            GrafikGrundeinstellungenClass.BemKetten(0).BemText = M06.Eingabe.MatHt.h.ToString("0.0")
            GrafikGrundeinstellungenClass.BemKetten(0).Angle = 0
            GrafikGrundeinstellungenClass.BemKetten(0).Distance = -GrafikGrundeinstellungenClass.PicScale * 24
            GrafikGrundeinstellungenClass.BemKetten(0).AltPos = "L"c
        End If

        If M06.Eingabe.HtRiegel Then
            ' With HtRiegel the NT starts after the larger of half its width and its skew run;
            ' otherwise it is centred on the HT cut.
            pt(0).X = pt(3).X + xScale * AllgemeineRoutinen.AllgemeineRoutinenClass.Max(0.5 * bHolzNt, 2 * hHolzNt * Cos(alfaH))
        Else
            pt(0).X = 0.5 * (pt(0).X + pt(1).X) - xScale * 0.5 * bHolzNt
        End If
        pt(0).Y = pt(3).Y
        ' A beam skewed by alfaH cuts a wider face: bNt / sin(alfaH), for example 10 / sin 60° ≈
        ' 11.55.
        pt(1).X = pt(0).X + xScale * bHolzNt / Sin(alfaH)
        pt(1).Y = pt(0).Y
        ' The far end is shifted by length / tan(alfaH) to show the skew; at exactly 90° the shift
        ' is skipped. The drawn length is max(1.5·bNt·cos(alfaH), hNt).
        pt(2).X = pt(1).X - IIf(alfaHGrad = 90, 0, xScale * Max(1.5 * bHolzNt * Cos(alfaH), hHolzNt) / Tan(alfaH))
        pt(2).Y = pt(1).Y + yScale * Max(1.5 * bHolzNt * Cos(alfaH), hHolzNt)
        pt(3).X = pt(2).X - xScale * bHolzNt * Sin(alfaH)
        pt(3).Y = pt(2).Y - yScale * bHolzNt * Cos(alfaH)
        x_Sr(0) = pt(0).X
        x_Achse_FollowPnt_Temp = pt(0)
        GrafikGrundelementeBauteileTeil1.draw_Balkenabschnitt(Display, x_Achse_Pt, 0, pt, "22S2", MyColorEinstellungen.ColorEinstellungen.MyColorTimberSH, MyColorEinstellungen.ColorEinstellungen.MyColorBlack, False, 0)
        If FIRM = "TORDETRO" Then
            GrafikGrundelementeBauteileTeil1.draw_FibreDirection(Display, pt(2), 13, xScale * hHolzNt / 4, alfaHGrad, Color.Black)
        End If
        GrafikGrundeinstellungenClass.BemKetten(3).NameOfTextBox = "txt_bNT"
        GrafikGrundeinstellungenClass.BemKetten(3).BasePnt1 = pt(3)
        GrafikGrundeinstellungenClass.BemKetten(3).BasePnt2 = pt(2)
        GrafikGrundeinstellungenClass.BemKetten(3).BemText = M06.Eingabe.MatNt.t.ToString("0.0")
        ' Rotates the width chain with the skew: 90° gives 0, a level chain.
        GrafikGrundeinstellungenClass.BemKetten(3).Angle = -(90 - alfaHGrad)
        GrafikGrundeinstellungenClass.BemKetten(3).Distance = 1.5 * GrafikGrundeinstellungenClass.PicScale * 24
        GrafikGrundeinstellungenClass.BemKetten(3).AltPos = "R"c

        'Winkelbemassung des horizontalen Winkels
        GrafikGrundelementeBauteileTeil3.WinkelBemassung(Display, x_Achse_FollowPnt_Temp, 180, alfaHGrad, GrafikGrundeinstellungenClass.PicScale * 24, alfaHGrad.ToString("0.0") & "°" & FaserSymbol, IIf(NameOfCurTBox = "txt_AlfaH", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight, MyColorEinstellungen.ColorEinstellungen.MyColorBlack))

        ' SrVar 1 screws follow the NT skew and start from the centre of the cut face (the left
        ' corner for one firm standard); SrVar 2 screws are laid out as if the angle were 90°,
        ' from the left corner.
        If M06.Eingabe.SrVar = 1 Then
            ALFA_H_Ansicht = alfaH
            ALFA_H_GRAD_Ansicht = alfaHGrad
            If FIRM = "SOLLAVO" Then
                SchraubenBasisPnt.X = pt(0).X
            Else
                'Die Schraube muss sich mittig auf dem Holz befinden.
                SchraubenBasisPnt.X = (pt(0).X + pt(1).X) / 2
            End If
            SchraubenBasisPnt.Y = pt(0).Y
        Else
            ALFA_H_Ansicht = PI / 2
            ALFA_H_GRAD_Ansicht = 90
            SchraubenBasisPnt.X = pt(0).X
            SchraubenBasisPnt.Y = pt(0).Y
        End If

        '---------------------------------------------------------------------------------------------------------------------------
        'Schraubenabstände
        '---------------------------------------------------------------------------------------------------------------------------
        If SelSr = True Then
            ' The real group takes its top-view length from components 0 and 1 of vSr2, not the 1
            ' and 2 used in the side view; the sample uses cos of its view angle.
            GeoSr_lSr_Ansicht = Sqrt(M06.Geo.vSr2(0) ^ 2 + M06.Geo.vSr2(1) ^ 2) * GeoSr_l_Sr * MinScale
        Else
            GeoSr_lSr_Ansicht = GeoSr_l_Sr * MinScale * Cos(alfaSrAnsicht)
        End If
        If M06.Eingabe.SrPaare = True Then
            ' Odd i gives (−1)^i < 0, an HT-side screw; even i gives an NT-side screw, so pairs
            ' alternate. Centred layout: one pair gives offsets −0.5·a90 and +0.5·a90. Edge
            ' layout: a2C, a2C + a90, and so on.
            For i = 1 To 2 * n_Sr
                'Schraubenabstand berechnen
                If M06.Eingabe.SrVar = 1 Then
                    If FIRM = "SOLLAVO" Then
                        GeoSr_X = GeoSr_a2C + (i - 1) * GeoSr_a90
                    Else
                        GeoSr_X = (-(n_Sr - 0.5) + i - 1) * GeoSr_a90
                    End If
                Else
                    GeoSr_X = GeoSr_a2C + (i - 1) * GeoSr_a90
                End If

                ' Stores the offset along the row before the skew correction.
                x_Sr(i) = GeoSr_X

                ' Turns the perpendicular spacing into spacing along the skewed cut: a90 = 2 at
                ' 60° becomes about 2.31.
                GeoSr_X = GeoSr_X / Sin(ALFA_H_Ansicht)

                If (-1) ^ i < 0 Then
                    ' The HT-side screw starts short of the NT edge by the m distance (or the HT
                    ' thickness if an offset exists) minus the horizontal part of sHtSr. The
                    ' result is projected along the skew direction and drawn at 180 − angle.
                    SchraubePlacing3DNull.X = SchraubenBasisPnt.X + xScale * (GeoSr_X + (IIf(M06.Geo.mMassHtV = 0, mHtSr, M06.Eingabe.MatHt.t) - sHtSr * Cos(M06.Geo.AlfaV1Ht)) * Cos(ALFA_H_Ansicht))
                    SchraubePlacing3DNull.Y = SchraubenBasisPnt.Y - yScale * (IIf(M06.Geo.mMassHtV = 0, mHtSr, M06.Eingabe.MatHt.t) - sHtSr * Cos(M06.Geo.AlfaV1Ht)) * Sin(ALFA_H_Ansicht)
                    GrafikGrundelementeBauteileTeil2.draw_SchraubenAnsicht(Display, SchraubePlacing3DNull, 180 - ALFA_H_GRAD_Ansicht, GeoSr_lSr_Ansicht, GeoSr_d_Sr * MinScale, FIRM, 1, -1, 1)
                Else
                    ' The NT-side screw is mirrored: it starts the other way by mNtSr·cos(dAlfaSr)
                    ' minus the horizontal part of sNtSr, and is drawn at −angle.
                    SchraubePlacing3DNull.X = SchraubenBasisPnt.X + xScale * (GeoSr_X - (mNtSr * Cos(M06.Geo.dAlfaSr) - sNtSr * Cos(M06.Geo.AlfaV2Nt)) * Cos(ALFA_H_Ansicht))
                    SchraubePlacing3DNull.Y = SchraubenBasisPnt.Y + yScale * (mNtSr * Cos(M06.Geo.dAlfaSr) - sNtSr * Cos(M06.Geo.AlfaV2Nt)) * Sin(ALFA_H_Ansicht)
                    GrafikGrundelementeBauteileTeil2.draw_SchraubenAnsicht(Display, SchraubePlacing3DNull, -ALFA_H_GRAD_Ansicht, GeoSr_lSr_Ansicht, GeoSr_d_Sr * MinScale, FIRM, 1, -1, 1)
                End If
            Next i
        Else
            ' Single screws are centred on the base point: n = 3 gives offsets −1, 0 and +1 times
            ' a90 / sin(a). They are drawn at length l / √2.
            For i = 1 To n_Sr
                If M06.Eingabe.SrVar = 1 Then
                    GeoSr_X = (-(0.5 * n_Sr - 0.5) + i - 1) * GeoSr_a90 / Sin(ALFA_H_Ansicht)
                Else
                    GeoSr_X = GeoSr_a2C + (i - 1) * GeoSr_a90
                End If
                x_Sr(i) = SchraubenBasisPnt.X + xScale * GeoSr_X

                SchraubePlacing3DNull.X = SchraubenBasisPnt.X + xScale * (GeoSr_X + (mHtSr - sHtSr * Cos(M06.Geo.AlfaV1Ht)) * Cos(ALFA_H_Ansicht))
                SchraubePlacing3DNull.Y = SchraubenBasisPnt.Y - yScale * (mHtSr - sHtSr * Cos(M06.Geo.AlfaV1Ht)) * Sin(ALFA_H_Ansicht)
                GrafikGrundelementeBauteileTeil2.draw_SchraubenAnsicht(Display, SchraubePlacing3DNull, 180 - ALFA_H_GRAD_Ansicht, GeoSr_l_Sr / Sqrt(2) * MinScale, GeoSr_d_Sr * MinScale, FIRM, 1, -1, 1)
            Next i
        End If

        'Bemassungskette der Schraubenabstände
        If SelSr = True Then
            GrafikGrundeinstellungenClass.BemKetten(6).NameOfTextBox = ""
            If M06.Eingabe.SrVar = 1 Then
                GrafikGrundeinstellungenClass.BemKetten(6).BasePnt1 = GrafikGrundeinstellungenClass.BemKetten(3).BasePnt1
                GrafikGrundeinstellungenClass.BemKetten(6).BasePnt2.X = GrafikGrundeinstellungenClass.BemKetten(6).BasePnt1.X + GeoSr_a2C * Sin(ALFA_H_Ansicht) * xScale
                GrafikGrundeinstellungenClass.BemKetten(6).BasePnt2.Y = GrafikGrundeinstellungenClass.BemKetten(6).BasePnt1.Y + GeoSr_a2C * Cos(ALFA_H_Ansicht) * yScale

                If M06.Eingabe.SrPaare = True Then
                    If FIRM = "SOLLAVO" Then
                        GrafikGrundeinstellungenClass.BemKetten(6).BemText = GeoSr_a2C.ToString("0.0")
                    Else
                        ' Shows the real edge distance on the skewed face: (bNt / sin(a) − (2n −
                        ' 1)·a90) / 2. Example: 10 / 1, one pair, a90 = 2 gives 4.0.
                        GrafikGrundeinstellungenClass.BemKetten(6).BemText = ((bHolzNt / Sin(alfaH) - (2 * n_Sr - 1) * GeoSr_a90) / 2).ToString("0.0")
                    End If
                Else
                    GrafikGrundeinstellungenClass.BemKetten(6).BemText = ((bHolzNt / Sin(alfaH) - (n_Sr - 1) * GeoSr_a90) / 2).ToString("0.0")
                End If
                GrafikGrundeinstellungenClass.BemKetten(6).Angle = -(90 - alfaHGrad)
            Else
                GrafikGrundeinstellungenClass.BemKetten(6).BasePnt1.X = pt(0).X
                GrafikGrundeinstellungenClass.BemKetten(6).BasePnt1.Y = pt(2).Y
                GrafikGrundeinstellungenClass.BemKetten(6).BasePnt2.X = GrafikGrundeinstellungenClass.BemKetten(6).BasePnt1.X + GeoSr_a2C * Sin(ALFA_H_Ansicht) * xScale
                GrafikGrundeinstellungenClass.BemKetten(6).BasePnt2.Y = GrafikGrundeinstellungenClass.BemKetten(6).BasePnt1.Y + GeoSr_a2C * Cos(ALFA_H_Ansicht) * yScale
                GrafikGrundeinstellungenClass.BemKetten(6).BemText = GeoSr_a2C.ToString("0.0")
                GrafikGrundeinstellungenClass.BemKetten(6).Angle = 0
            End If

            GrafikGrundeinstellungenClass.BemKetten(6).Distance = 0.75 * GrafikGrundeinstellungenClass.PicScale * 24
            GrafikGrundeinstellungenClass.BemKetten(6).AltPos = "L"c

            'Teil der restlichen Strecken der Ketten
            For i = 2 To UBound(x_Sr)
                GrafikGrundeinstellungenClass.BemKetten(5 + i).NameOfTextBox = ""
                GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt1 = GrafikGrundeinstellungenClass.BemKetten(5 + i - 1).BasePnt2

                If M06.Eingabe.SrVar = 1 Then
                    GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt2.X = GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt1.X + GeoSr_a90 * Sin(ALFA_H_Ansicht) * xScale
                    GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt2.Y = GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt1.Y + GeoSr_a90 * Cos(ALFA_H_Ansicht) * yScale
                    GrafikGrundeinstellungenClass.BemKetten(5 + i).Angle = -(90 - alfaHGrad)
                Else
                    GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt2.X = GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt1.X + GeoSr_a90 * xScale
                    GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt2.Y = GrafikGrundeinstellungenClass.BemKetten(5 + i).BasePnt1.Y
                    GrafikGrundeinstellungenClass.BemKetten(5 + i).Angle = 0
                End If

                ' Only the middle link gets a label (i − 1 = ⌊U/2⌋), or the single link when U =
                ' 2. Example: U = 5 gives the label at i = 3, reading "4x" followed by a90.
                If (i - 1) = Floor(UBound(x_Sr) / 2) Or UBound(x_Sr) = 2 Then
                    If UBound(x_Sr) - 1 = 1 Then
                        GrafikGrundeinstellungenClass.BemKetten(5 + i).BemText = GeoSr_a90.ToString("0.0")
                    Else
                        GrafikGrundeinstellungenClass.BemKetten(5 + i).BemText = (UBound(x_Sr) - 1).ToString("0") & "x" & GeoSr_a90.ToString("0.0")
                    End If
                End If

                GrafikGrundeinstellungenClass.BemKetten(5 + i).Distance = 0.75 * GrafikGrundeinstellungenClass.PicScale * 24
                GrafikGrundeinstellungenClass.BemKetten(5 + i).AltPos = "C"c
            Next i
        End If

        ' Renders every queued chain and highlights the one whose NameOfTextBox matches the
        ' focused box.
        GrafikGrundelementeBauteileTeil3.draw_Bemassung(Display, NameOfCurTBox)

        ' The extra text is printed in the top-left corner only when at least one label carries
        ' the "*" marker; the font and brush are disposed right after.
        If FaserSymbol = "*" Then
            Dim font As New Font("MS Sans Serif", 9)
            Dim pen As New Pen(Color.Black)
            Dim brush As New SolidBrush(Color.Black)
            Dim strFormat As StringFormat = StringFormat.GenericTypographic
            strFormat.FormatFlags = StringFormatFlags.MeasureTrailingSpaces
            Display.DrawString(M06.Eingabe.AddText, font, brush, 0, 0)
            font.Dispose()
            brush.Dispose()
            pen.Dispose()
        End If
    End Sub

#Region "WPF"

    ''' <summary>
    ''' The base override is empty; the overload below does the work.
    ''' </summary>
    Public Overrides Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer)
    End Sub

    ''' <summary>
    ''' Writes the backing fields directly, bypassing the NachweisM06 and NameOfCurTBox setters, so
    ''' no partial rebuild runs before PaintGraphikM06WidthWpf3D builds the full scene with these
    ''' arguments.
    ''' </summary>
    Public Overloads Sub KonfiguriereForm(ByVal segments1 As Integer, ByVal segments2 As Integer, ByVal NachweisM06 As StatikM06_Berechnung.Statik_M06, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)
        Me.SetzeInterpolationsanzahl(segments1, segments2)
        _NachweisM06 = NachweisM06
        _NameOfCurTBox = NameOfCurTBox

        PaintGraphikM06WidthWpf3D(segments1, segments2, SelSr, PrintSrBem, SrIndex, GeoFromInput)
    End Sub

    ''' <summary>
    ''' Builds a complete new scene: optionally empties the viewport, configures with the given
    ''' data, then calls the base Draw.
    ''' </summary>
    Public Overloads Sub Draw(ByVal clearViewportVar As Boolean, ByVal segments1 As Integer, ByVal segments2 As Integer, ByVal NachweisM06 As StatikM06_Berechnung.Statik_M06, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)
        If clearViewportVar Then
            ClearViewport(MainViewport)
        End If

        Me.KonfiguriereForm(segments1, segments2, NachweisM06, NameOfCurTBox, SelSr, PrintSrBem, SrIndex, GeoFromInput)
        Me.Draw()
    End Sub

    ''' <summary>
    ''' Rebuilds the whole dimension model so only the chain of the newly focused box is
    ''' highlighted.
    ''' </summary>
    Private Sub AktualisiereBemassung(ByVal NameOfCurTBox As String)
        LoescheKind(bemassungObj.Model)
        bemassungObj.NameOfCurrentTextBox = NameOfCurTBox
        bemassungObj.ErzeugeModelNeu()
        bemassungObj.KonfiguriereForm(Me.Segments1, Me.Segments2)
        AktualisiereKind(bemassungObj.Model)
    End Sub

    'Bei neuen Werten aus den Textboxen wird hier die zugehörige Bemassung aktualisiert.
    Private Sub AktualisiereBemassung(ByVal NameOfTBox As String, ByVal value As Double)
        ' Finds the first chain bound to the given box, re-anchors it to the current box corners,
        ' updates its text, and replaces only that chain's submodel. For any other box name only
        ' the text changes; if nothing matches, nothing happens.
        For i As Integer = 0 To bemassungObj.BemKetten.Length - 1
            If bemassungObj.BemKetten(i).NameOfTextBox.Equals(NameOfTBox) = True Then
                If NameOfTBox.Equals("txt_bHT") = True Then
                    bemassungObj.BemKetten(i).Punkt1 = parallelepipedHT.Point2
                    bemassungObj.BemKetten(i).Punkt2 = parallelepipedHT.Point1
                ElseIf NameOfTBox.Equals("txt_hHT") = True Then
                    bemassungObj.BemKetten(i).Punkt1 = parallelepipedHT.Point1
                    bemassungObj.BemKetten(i).Punkt2 = parallelepipedHT.Point5
                ElseIf NameOfTBox.Equals("txt_bNT") = True Then
                    bemassungObj.BemKetten(i).Punkt1 = parallelepipedNT.Point7
                    bemassungObj.BemKetten(i).Punkt2 = parallelepipedNT.Point6
                    ' The NT width chain sits two margins away so it clears the depth chain.
                    bemassungObj.BemKetten(i).d_BaseLine = 2 * GrafikGrundeinstellungenClass.PicScale * 24 * Einheit
                ElseIf NameOfTBox.Equals("txt_hNT") = True Then
                    bemassungObj.BemKetten(i).Punkt1 = parallelepipedNT.Point2
                    bemassungObj.BemKetten(i).Punkt2 = parallelepipedNT.Point6
                End If
                bemassungObj.BemKetten(i).MassText = value.ToString("0.0")

                bemassungObj.LoescheKind(bemassungObj.BemKetten(i).Model)

                bemassungObj.BemKetten(i).ErzeugeModelNeu()
                bemassungObj.BemKetten(i).KonfiguriereForm(Segments1, Segments2)
                bemassungObj.AktualisiereKind(bemassungObj.BemKetten(i).Model)

                Exit For
            End If
        Next
    End Sub

#Region "Holzbauteil"
    ''' <summary>
    ''' Changes the HT width: the face through corners 2, 3, 6 and 7 stays fixed and corners 0, 1, 4
    ''' and 5 move back in Z by bHT. The height is recomputed with the same rule as the 2D side
    ''' view, so a width change can also change the height when HtRiegel is off.
    ''' </summary>
    Private Sub AktualisiereHTBreite()
        'Die Punkte werden bei jeder Änderung neu berechnet.
        Dim ptHT(7) As Point3D
        ptHT(2) = parallelepipedHT.Point2
        ptHT(3) = parallelepipedHT.Point3
        ptHT(6) = parallelepipedHT.Point6
        ptHT(7) = parallelepipedHT.Point7

        ' The bottom edge stays at point 6's height; the top is measured up from it.
        ptHT(5).Y = ptHT(6).Y
        With NachweisM06
            If .Eingabe.HtRiegel Then
                ptHT(1).Y = ptHT(5).Y - yScale * hHT * Einheit
            Else
                ptHT(1).Y = ptHT(5).Y - yScale * AllgemeineRoutinen.AllgemeineRoutinenClass.Max(hHT, 2 * hNT * Tan(ALFA_V_ANSICHT) + hNT * Cos(ALFA_V_ANSICHT), bHT + hNT) * Einheit
            End If
        End With

        ptHT(0).Y = ptHT(1).Y
        ptHT(4).Y = ptHT(5).Y

        ptHT(0).X = ptHT(3).X
        ptHT(1).X = ptHT(2).X

        ptHT(5).X = ptHT(6).X
        ptHT(4).X = ptHT(7).X

        'Z-Koordinate wird angepasst abhängig von der Breite bHT
        ptHT(1).Z = ptHT(2).Z - yScale * bHT * Einheit
        ptHT(0).Z = ptHT(1).Z
        ptHT(4).Z = ptHT(0).Z
        ptHT(5).Z = ptHT(1).Z

        'Das alte Teilmodel wird zuerst gelöscht, damit die neuen Daten übernommen werden.
        LoescheKind(parallelepipedHT.Model)
        parallelepipedHT.Point0 = ptHT(0)
        parallelepipedHT.Point1 = ptHT(1)
        parallelepipedHT.Point2 = ptHT(2)
        parallelepipedHT.Point3 = ptHT(3)
        parallelepipedHT.Point4 = ptHT(4)
        parallelepipedHT.Point5 = ptHT(5)
        parallelepipedHT.Point6 = ptHT(6)
        parallelepipedHT.Point7 = ptHT(7)

        parallelepipedHT.ErzeugeModelNeu()

        parallelepipedHT.KonfiguriereForm(True, True)

        AktualisiereKind(parallelepipedHT.Model)
    End Sub

    ''' <summary>
    ''' Changes the HT height: the bottom face (corners 4 to 7) is kept and corners 0 to 3 are
    ''' placed above it at the new top height, copying X and Z from the corners below.
    ''' </summary>
    Private Sub AktualisiereHTHoehe()
        Dim ptHT(7) As Point3D
        ptHT(4) = parallelepipedHT.Point4
        ptHT(5) = parallelepipedHT.Point5
        ptHT(6) = parallelepipedHT.Point6
        ptHT(7) = parallelepipedHT.Point7

        With NachweisM06
            If .Eingabe.HtRiegel Then
                ptHT(1).Y = ptHT(5).Y - yScale * hHT * Einheit
            Else
                ptHT(1).Y = ptHT(5).Y - yScale * AllgemeineRoutinen.AllgemeineRoutinenClass.Max(hHT, 2 * hNT * Tan(ALFA_V_ANSICHT) + hNT * Cos(ALFA_V_ANSICHT), bHT + hNT) * Einheit
            End If
        End With
        ptHT(0).Y = ptHT(1).Y
        ptHT(2).Y = ptHT(1).Y
        ptHT(3).Y = ptHT(0).Y

        ptHT(0).X = ptHT(4).X
        ptHT(1).X = ptHT(5).X
        ptHT(2).X = ptHT(6).X
        ptHT(3).X = ptHT(7).X

        ptHT(0).Z = ptHT(4).Z
        ptHT(1).Z = ptHT(5).Z
        ptHT(2).Z = ptHT(6).Z
        ptHT(3).Z = ptHT(7).Z

        LoescheKind(parallelepipedHT.Model)
        parallelepipedHT.Point0 = ptHT(0)
        parallelepipedHT.Point1 = ptHT(1)
        parallelepipedHT.Point2 = ptHT(2)
        parallelepipedHT.Point3 = ptHT(3)
        parallelepipedHT.Point4 = ptHT(4)
        parallelepipedHT.Point5 = ptHT(5)
        parallelepipedHT.Point6 = ptHT(6)
        parallelepipedHT.Point7 = ptHT(7)

        parallelepipedHT.ErzeugeModelNeu()

        parallelepipedHT.KonfiguriereForm(True, True)

        AktualisiereKind(parallelepipedHT.Model)
    End Sub
#End Region

#Region "Nebenträger"
    ''' <summary>
    ''' Changes the NT width around the old centre of edge 4–5 and recomputes all eight corners with
    ''' the same skew and slope rules as the 2D top and side views.
    ''' </summary>
    Private Sub AktualisiereNTBreite()
        Dim ptNT(7) As Point3D
        ' Centring: new left = old centre − bNT/2, so the force arrow tip, which sits at that
        ' centre, stays valid.
        ptNT(4).X = 0.5 * (parallelepipedNT.Point4.X + parallelepipedNT.Point5.X) - xScale * 0.5 * bNT * Einheit
        ptNT(4).Z = parallelepipedNT.Point4.Z
        ptNT(4).Y = parallelepipedNT.Point4.Y

        ptNT(0).X = ptNT(4).X
        ptNT(0).Y = ptNT(4).Y - yScale * hNT / Cos(ALFA_V_ANSICHT) * Einheit
        ptNT(0).Z = ptNT(4).Z

        ptNT(1).X = ptNT(0).X + xScale * bNT / Sin(ALFA_H) * Einheit
        ptNT(1).Y = ptNT(0).Y
        ptNT(1).Z = ptNT(0).Z

        ptNT(5).X = ptNT(4).X + xScale * bNT / Sin(ALFA_H) * Einheit
        ptNT(5).Y = ptNT(4).Y
        ptNT(5).Z = ptNT(4).Z

        ptNT(2).X = ptNT(1).X - IIf(ALFA_H_GRAD = 90, 0, xScale * Max(1.5 * bNT * Cos(ALFA_H), hNT) / Tan(ALFA_H)) * Einheit
        ' The far end drops by 2·hNT·tan(ALFA_V) as in the side view and reaches back
        ' max(1.5·bNT·cos, hNT) in depth as in the top view.
        ptNT(2).Y = ptNT(1).Y + yScale * 2 * hNT * Tan(ALFA_V_ANSICHT) * Einheit
        ptNT(2).Z = ptNT(1).Z + yScale * Max(1.5 * bNT * Cos(ALFA_H), hNT) * Einheit

        ptNT(3).X = ptNT(2).X - xScale * bNT * Sin(ALFA_H) * Einheit
        ptNT(3).Y = ptNT(2).Y
        ptNT(3).Z = ptNT(2).Z - yScale * bNT * Cos(ALFA_H) * Einheit

        ptNT(6).X = ptNT(2).X
        ptNT(6).Y = ptNT(2).Y + yScale * hNT * Cos(ALFA_V_ANSICHT) * Einheit
        ptNT(6).Z = ptNT(2).Z
        ptNT(7).X = ptNT(3).X
        ptNT(7).Y = ptNT(6).Y
        ptNT(7).Z = ptNT(3).Z

        LoescheKind(parallelepipedNT.Model)
        parallelepipedNT.Point0 = ptNT(0)
        parallelepipedNT.Point1 = ptNT(1)
        parallelepipedNT.Point2 = ptNT(2)
        parallelepipedNT.Point3 = ptNT(3)
        parallelepipedNT.Point4 = ptNT(4)
        parallelepipedNT.Point5 = ptNT(5)
        parallelepipedNT.Point6 = ptNT(6)
        parallelepipedNT.Point7 = ptNT(7)

        parallelepipedNT.ErzeugeModelNeu()

        parallelepipedNT.KonfiguriereForm(True, True)

        AktualisiereKind(parallelepipedNT.Model)
    End Sub

    ''' <summary>
    ''' Same construction as the width rebuild, but corner 4 takes Y and Z from HT corner 7, so the
    ''' NT stays attached to the HT when its height changes.
    ''' </summary>
    Private Sub AktualisiereNTHoehe()
        Dim ptNT(7) As Point3D
        ptNT(4).X = 0.5 * (parallelepipedNT.Point4.X + parallelepipedNT.Point5.X) - xScale * 0.5 * bNT * Einheit
        ptNT(4).Z = parallelepipedHT.Point7.Z
        ptNT(4).Y = parallelepipedHT.Point7.Y

        ptNT(0).X = ptNT(4).X
        ptNT(0).Y = ptNT(4).Y - yScale * hNT / Cos(ALFA_V_ANSICHT) * Einheit
        ptNT(0).Z = ptNT(4).Z

        ptNT(1).X = ptNT(0).X + xScale * bNT / Sin(ALFA_H) * Einheit
        ptNT(1).Y = ptNT(0).Y
        ptNT(1).Z = ptNT(0).Z

        ptNT(5).X = ptNT(4).X + xScale * bNT / Sin(ALFA_H) * Einheit
        ptNT(5).Y = ptNT(4).Y
        ptNT(5).Z = ptNT(4).Z

        ptNT(2).X = ptNT(1).X - IIf(ALFA_H_GRAD = 90, 0, xScale * Max(1.5 * bNT * Cos(ALFA_H), hNT) / Tan(ALFA_H)) * Einheit
        ptNT(2).Y = ptNT(1).Y + yScale * 2 * hNT * Tan(ALFA_V_ANSICHT) * Einheit
        ptNT(2).Z = ptNT(1).Z + yScale * Max(1.5 * bNT * Cos(ALFA_H), hNT) * Einheit

        ptNT(3).X = ptNT(2).X - xScale * bNT * Sin(ALFA_H) * Einheit
        ptNT(3).Y = ptNT(2).Y
        ptNT(3).Z = ptNT(2).Z - yScale * bNT * Cos(ALFA_H) * Einheit

        ptNT(6).X = ptNT(2).X
        ptNT(6).Y = ptNT(2).Y + yScale * hNT * Cos(ALFA_V_ANSICHT) * Einheit
        ptNT(6).Z = ptNT(2).Z
        ptNT(7).X = ptNT(3).X
        ptNT(7).Y = ptNT(6).Y
        ptNT(7).Z = ptNT(3).Z

        LoescheKind(parallelepipedNT.Model)
        parallelepipedNT.Point0 = ptNT(0)
        parallelepipedNT.Point1 = ptNT(1)
        parallelepipedNT.Point2 = ptNT(2)
        parallelepipedNT.Point3 = ptNT(3)
        parallelepipedNT.Point4 = ptNT(4)
        parallelepipedNT.Point5 = ptNT(5)
        parallelepipedNT.Point6 = ptNT(6)
        parallelepipedNT.Point7 = ptNT(7)

        parallelepipedNT.ErzeugeModelNeu()

        parallelepipedNT.KonfiguriereForm(True, True)

        AktualisiereKind(parallelepipedNT.Model)
    End Sub
#End Region

#Region "Kraftpfeil"
    ''' <summary>
    ''' Puts the arrow tip at the centre of the NT edge 4–5; it is called after an NT width change
    ''' because that edge moves.
    ''' </summary>
    Private Sub AktualisierePfeil()
        LoescheKind(singleForceObj.Model)

        singleForceObj.PunktSpitze = New Point3D((parallelepipedNT.Point4.X + parallelepipedNT.Point5.X) * 0.5, parallelepipedNT.Point4.Y, parallelepipedNT.Point4.Z)
        singleForceObj.ErzeugeModelNeu()
        singleForceObj.KonfiguriereForm(Segments1, Segments2)

        AktualisiereKind(singleForceObj.Model)
    End Sub

    ''' <summary>
    ''' Re-colours the arrow: the highlight colour while txt_V_d has focus, black otherwise; the
    ''' position is kept.
    ''' </summary>
    Private Sub AktualisierePfeil(ByVal NameOfCurTBox As String)
        LoescheKind(singleForceObj.Model)
        singleForceObj.BrushAussen = GetMySolidBrush(IIf(NameOfCurTBox = "txt_V_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight_3D, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D))
        singleForceObj.BrushInnen = GetMySolidBrush(IIf(NameOfCurTBox = "txt_V_d", MyColorEinstellungen.ColorEinstellungen.MyColorHighlight_3D, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D))

        singleForceObj.ErzeugeModelNeu()
        singleForceObj.KonfiguriereForm(Segments1, Segments2)

        AktualisiereKind(singleForceObj.Model)
    End Sub
#End Region

#Region "Schraubenwinkel"
    Private Sub AktualisiereWinkel_HT_NT()
    End Sub
#End Region

#Region "Schrauben"
    ''' <summary>
    ''' Removes the old screws and both beams, rebuilds one 3D screw per position from the current
    ''' verification data, and then adds the beams back after the screws.
    ''' </summary>
    Private Sub AktualisiereSchrauben()
        Dim GeoSr_PktBasis, GeoSr_PktSP1 As Point3D
        Dim i As Integer
        Dim GeoSr_AlfaV2, GeoSr_AlfaV2_Paar, GeoSr_X As Single
        Dim SchraubeRichtung3D As Vector3D
        Dim GeoSr_AlfaV1, GeoSr_AlfaV1_Paar As Single
        If Not schrauben Is Nothing Then
            LoescheKind(parallelepipedHT.Model)
            LoescheKind(parallelepipedNT.Model)
            Dim ALFA_H_Ansicht As Single
            For i = 0 To schrauben.Length - 1
                LoescheKind(schrauben(i).Model)
            Next

            ' A real group uses nGrp screws; the sample uses 1. Both arrays are resized without
            ' Preserve, so every slot is rebuilt below.
            If SelSr = True Then
                n_Sr = NachweisM06.nGrp
            Else
                n_Sr = 1
            End If
            If NachweisM06.Eingabe.SrPaare = True Then
                ReDim xSrCoord(2 * n_Sr)
                ReDim schrauben(2 * n_Sr - 1)
            Else
                ReDim xSrCoord(n_Sr)
                ReDim schrauben(n_Sr - 1)
            End If

            ' The screw start mirrors the 2D side view: the side-view horizontal becomes Z and the
            ' vertical becomes −Y, measured from NT corner 5.
            If SelSr = True Then
                If NachweisM06.Geo.mMassHtV = 0 Then
                    GeoSr_PktSP1.Z = parallelepipedNT.Point5.Z - xScale * -(NachweisM06.SrHtNt.SrO.SP_O(1) + NachweisM06.Geo.vSr2(1) * sHT) * Einheit
                    GeoSr_PktSP1.Y = parallelepipedNT.Point5.Y - yScale * NachweisM06.Geo.vSr2(2) * sHT * Einheit
                Else
                    GeoSr_PktSP1.Z = parallelepipedNT.Point5.Z - xScale * (-NachweisM06.SrHtNt.SrO.SP_S(1) - NachweisM06.Geo.vSr2(1) * sHT) * Einheit
                    GeoSr_PktSP1.Y = parallelepipedNT.Point5.Y - yScale * (NachweisM06.SrHtNt.SrO.SP_S(2) + NachweisM06.Geo.vSr2(2) * sHT) * Einheit
                End If
                ALFA_Sr_ANSICHT = Abs(Atan(NachweisM06.Geo.vSr2(2) / NachweisM06.Geo.vSr2(1)))
                lSrAnsicht = Sqrt((NachweisM06.Geo.vSr2(2) ^ 2) + (NachweisM06.Geo.vSr2(1) ^ 2)) * l_Sr * Scale
                ' The direction parts are sin(π − a) = sin a and cos(π − a) = −cos a. Example: a =
                ' 45° gives a vertical part of 0.707 and a horizontal part of −0.707.
                GeoSr_AlfaV1 = Sin(PI - ALFA_Sr_ANSICHT)
                GeoSr_AlfaV2 = Cos(PI - ALFA_Sr_ANSICHT)

                'Falls der Benutzer einen Paar-Anschluss auswählt.
                If NachweisM06.Eingabe.SrPaare = True Then
                    GeoSr_PktSP1.Z = parallelepipedNT.Point5.Z - xScale * (-NachweisM06.SrNtHt.SrO.SP_O(1) + NachweisM06.Geo.vSr1(1) * sNT) * Einheit
                    GeoSr_PktSP1.Y = parallelepipedNT.Point5.Y - yScale * (NachweisM06.SrNtHt.SrO.SP_O(2) - NachweisM06.Geo.vSr1(2) * sNT) * Einheit
                    ALFA_Sr_ANSICHT = Abs(Atan(NachweisM06.Geo.vSr1(2) / NachweisM06.Geo.vSr1(1)))
                    lSrAnsicht = Sqrt((NachweisM06.Geo.vSr1(2) ^ 2) + (NachweisM06.Geo.vSr1(1) ^ 2)) * l_Sr * Scale

                    GeoSr_AlfaV1_Paar = Sin(PI - ALFA_Sr_ANSICHT)
                    GeoSr_AlfaV2_Paar = Cos(PI - ALFA_Sr_ANSICHT)
                End If
            Else 'Beispielschraubendarstellung
                GeoSr_PktSP1.Z = parallelepipedNT.Point5.Z + xScale * l_Sr / 2 * Cos(ALFA_Sr_ANSICHT) * Einheit
                GeoSr_PktSP1.Y = parallelepipedNT.Point5.Y + yScale * l_Sr / 2 * Cos(ALFA_Sr_ANSICHT) * Tan(ALFA_V) * Einheit

                GeoSr_AlfaV1 = Sin(PI - ALFA_Sr_ANSICHT)
                GeoSr_AlfaV2 = Cos(PI - ALFA_Sr_ANSICHT)

                'Falls der Benutzer einen Paar-Anschluss auswählt.
                If NachweisM06.Eingabe.SrPaare = True Then
                    GeoSr_PktSP1.Z = parallelepipedNT.Point5.Z + xScale * l_Sr / 2 * Cos(ALFA_Sr_ANSICHT) * Einheit
                    GeoSr_PktSP1.Y = parallelepipedNT.Point5.Y - yScale * l_Sr / 2 * Cos(ALFA_Sr_ANSICHT) * Tan(ALFA_V) * Einheit
                    GeoSr_AlfaV1_Paar = Sin(PI - ALFA_Sr_ANSICHT)
                    GeoSr_AlfaV2_Paar = Cos(PI - ALFA_Sr_ANSICHT)
                End If
            End If

            ' Same choice of base point and skew angle as in the 2D top view.
            If NachweisM06.Eingabe.SrVar = 1 Then
                ALFA_H_Ansicht = ALFA_H
                If FIRM = "SOLLAVO" Then
                    GeoSr_PktBasis.X = parallelepipedNT.Point4.X
                Else
                    'Die Schraube muss sich mittig auf dem Holz befinden.
                    GeoSr_PktBasis.X = (parallelepipedNT.Point4.X + parallelepipedNT.Point5.X) / 2
                End If
                GeoSr_PktBasis.Z = parallelepipedNT.Point4.Z
            Else
                ALFA_H_Ansicht = PI / 2
                GeoSr_PktBasis.X = parallelepipedNT.Point4.X
                GeoSr_PktBasis.Z = parallelepipedNT.Point4.Z
            End If

            '---------------------------------------------------------------------------------------------------------------------------
            'Schraubenabstände
            '---------------------------------------------------------------------------------------------------------------------------
            If SelSr = True Then
                lSrAnsicht = Sqrt(NachweisM06.Geo.vSr2(0) ^ 2 + NachweisM06.Geo.vSr2(1) ^ 2) * l_Sr * Scale
            Else
                lSrAnsicht = l_Sr * Scale * Cos(ALFA_Sr_ANSICHT)
            End If
            If NachweisM06.Eingabe.SrPaare = True Then
                For i = 1 To 2 * n_Sr
                    If NachweisM06.Eingabe.SrVar = 1 Then
                        If FIRM = "SOLLAVO" Then
                            GeoSr_X = a2c + (i - 1) * a90
                        Else
                            GeoSr_X = (-(n_Sr - 0.5) + i - 1) * a90
                        End If
                    Else
                        GeoSr_X = a2c + (i - 1) * a90
                    End If

                    xSrCoord(i) = GeoSr_X

                    GeoSr_X = GeoSr_X / Sin(ALFA_H_Ansicht)

                    ' Odd i gives an HT-side screw, even i an NT-side screw. The horizontal
                    ' direction part is split with π − a for HT-side screws and −a for NT-side
                    ' screws, so each pair points toward each other.
                    If (-1) ^ i < 0 Then
                        GeoSr_PktSP1.X = GeoSr_PktBasis.X + xScale * (GeoSr_X + (IIf(NachweisM06.Geo.mMassHtV = 0, mHT, NachweisM06.Eingabe.MatHt.t) - sHT * Cos(NachweisM06.Geo.AlfaV1Ht)) * Cos(ALFA_H_Ansicht)) * Einheit
                        GeoSr_PktSP1.Z = GeoSr_PktBasis.Z - yScale * (IIf(NachweisM06.Geo.mMassHtV = 0, mHT, NachweisM06.Eingabe.MatHt.t) - sHT * Cos(NachweisM06.Geo.AlfaV1Ht)) * Sin(ALFA_H_Ansicht) * Einheit
                        SchraubeRichtung3D.X = GeoSr_AlfaV2 * Cos(PI - ALFA_H_Ansicht)
                        SchraubeRichtung3D.Y = GeoSr_AlfaV1
                        SchraubeRichtung3D.Z = GeoSr_AlfaV2 * Sin(PI - ALFA_H_Ansicht)
                        schrauben(i - 1) = GrafikGrundelementeBauteileTeil2_WPF.draw_SchraubenAnsicht_WPF(MainViewport, GeoSr_PktSP1, SchraubeRichtung3D, lSrAnsicht * Einheit, d_Sr * Scale * Einheit, FIRM, Segments1, Segments2, 1, -1, 1)
                        Add(schrauben(i - 1).Model)
                    Else
                        GeoSr_PktSP1.X = GeoSr_PktBasis.X + xScale * (GeoSr_X - (mNT * Cos(NachweisM06.Geo.dAlfaSr) - sNT * Cos(NachweisM06.Geo.AlfaV2Nt)) * Cos(ALFA_H_Ansicht)) * Einheit
                        GeoSr_PktSP1.Z = GeoSr_PktBasis.Z + yScale * (mNT * Cos(NachweisM06.Geo.dAlfaSr) - sNT * Cos(NachweisM06.Geo.AlfaV2Nt)) * Sin(ALFA_H_Ansicht) * Einheit
                        SchraubeRichtung3D.X = GeoSr_AlfaV2_Paar * Cos(-ALFA_H_Ansicht)
                        SchraubeRichtung3D.Y = GeoSr_AlfaV1_Paar
                        SchraubeRichtung3D.Z = GeoSr_AlfaV2_Paar * Sin(-ALFA_H_Ansicht)
                        schrauben(i - 1) = GrafikGrundelementeBauteileTeil2_WPF.draw_SchraubenAnsicht_WPF(MainViewport, GeoSr_PktSP1, SchraubeRichtung3D, lSrAnsicht * Einheit, d_Sr * Scale * Einheit, FIRM, Segments1, Segments2, 1, -1, 1)
                        Add(schrauben(i - 1).Model)
                    End If
                Next
            Else
                For i = 1 To n_Sr
                    If NachweisM06.Eingabe.SrVar = 1 Then
                        GeoSr_X = (-(0.5 * n_Sr - 0.5) + i - 1) * a90 / Sin(ALFA_H_Ansicht)
                    Else
                        GeoSr_X = a2c + (i - 1) * a90
                    End If
                    ' Unlike the pair loop, this stores a position (base plus scaled offset)
                    ' rather than a plain offset.
                    xSrCoord(i) = GeoSr_PktBasis.X + xScale * GeoSr_X

                    GeoSr_PktSP1.X = GeoSr_PktBasis.X + xScale * (GeoSr_X + (mHT - sHT * Cos(NachweisM06.Geo.AlfaV1Ht)) * Cos(ALFA_H_Ansicht)) * Einheit
                    GeoSr_PktSP1.Z = GeoSr_PktBasis.Z - yScale * (mHT - sHT * Cos(NachweisM06.Geo.AlfaV1Ht)) * Sin(ALFA_H_Ansicht) * Einheit
                    SchraubeRichtung3D.X = GeoSr_AlfaV2 * Cos(PI - ALFA_H_Ansicht)
                    SchraubeRichtung3D.Y = GeoSr_AlfaV1
                    SchraubeRichtung3D.Z = GeoSr_AlfaV2 * Sin(PI - ALFA_H_Ansicht)

                    ' Single screws are drawn at length l_Sr / √2, as in the 2D top view.
                    schrauben(i - 1) = GrafikGrundelementeBauteileTeil2_WPF.draw_SchraubenAnsicht_WPF(MainViewport, GeoSr_PktSP1, SchraubeRichtung3D, l_Sr / Sqrt(2) * Scale * Einheit, d_Sr * Scale * Einheit, FIRM, Segments1, Segments2, 1, -1, 1)

                    Add(schrauben(i - 1).Model)
                Next
            End If

            ' The beams are added back last, after every screw model.
            AktualisiereKind(parallelepipedHT.Model)
            AktualisiereKind(parallelepipedNT.Model)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the screw-related 3D chains (indexes 4 up to 5 + k·n) with the same layout as
    ''' BemKetten in the 2D paint, keeping the four section chains.
    ''' </summary>
    Private Sub AktualisiereSchraubenBemassung()
        Dim GeoSr_PktSP1 As Point3D
        If Not schrauben Is Nothing Then
            LoescheKind(bemassungObj.Model)

            'index: 0 und 1 Strecken vom Hauptträger
            'index: 2 und 3 Strecken vom Nebenträger
            Dim BemKetten() As Wpf3DGrafik.Masskette = BemKetten2
            Dim GeoSr_X As Single
            Dim Punkt1, Punkt2, PunktHT7, PunktHT6 As Point3D
            Dim ALFA_H_Ansicht As Single
            Dim ObjectText As Char
            Dim k, l, m As Integer
            Dim BemText As String
            Dim Rundung As Single
            Dim p As Integer

            If SelSr = True Then
                n_Sr = NachweisM06.nGrp
                ReDim xSrCoord(IIf(NachweisM06.Eingabe.SrPaare = True, 2, 1) * n_Sr)
                ReDim BemKetten2(5 + IIf(NachweisM06.Eingabe.SrPaare = True, 2, 1) * n_Sr)
            Else
                n_Sr = 1
                ReDim xSrCoord(IIf(NachweisM06.Eingabe.SrPaare = True, 2, 1) * n_Sr)
                ReDim BemKetten2(3)
            End If

            'Die ersten vier Bemassungen der Querschnitte werden übernommen.
            For k = 0 To 3
                BemKetten2(k) = BemKetten(k)
            Next

            If NachweisM06.Eingabe.SrVar = 1 Then
                ALFA_H_Ansicht = ALFA_H
                If FIRM = "SOLLAVO" Then
                    GeoSr_PktSP1.X = parallelepipedNT.Point4.X
                Else
                    GeoSr_PktSP1.X = (parallelepipedNT.Point4.X + parallelepipedNT.Point5.X) / 2
                End If
            Else
                ALFA_H_Ansicht = PI / 2
                GeoSr_PktSP1.X = parallelepipedNT.Point4.X
            End If

            ' Same marker rule as FaserSymbol in the 2D paint: blank at 90.0° after rounding or
            ' for SrVar 2.
            If Round(ALFA_H_GRAD * 10) / 10 = 90 Or NachweisM06.Eingabe.SrVar = 2 Then
                ObjectText = " "c
            Else
                ObjectText = "*"c
            End If

            ' Chains 4 and 5 are offset along the unit vector from HT corner 7 to corner 6, the
            ' vector divided by its length.
            PunktHT7 = parallelepipedHT.Point7
            PunktHT6 = parallelepipedHT.Point6

            If NachweisM06.Eingabe.SrPaare = True Then
                For l = 1 To 2 * n_Sr
                    If NachweisM06.Eingabe.SrVar = 1 Then
                        If FIRM = "SOLLAVO" Then
                            GeoSr_X = a2c + (l - 1) * a90
                        Else
                            GeoSr_X = (-(n_Sr - 0.5) + l - 1) * a90
                        End If
                    Else
                        GeoSr_X = a2c + (l - 1) * a90
                    End If
                    xSrCoord(l) = GeoSr_X
                Next
            Else
                For m = 1 To n_Sr
                    If NachweisM06.Eingabe.SrVar = 1 Then
                        GeoSr_X = (-(0.5 * n_Sr - 0.5) + m - 1) * a90 / Sin(ALFA_H_Ansicht)
                    Else
                        GeoSr_X = a2c + (m - 1) * a90
                    End If
                    xSrCoord(m) = GeoSr_PktSP1.X + xScale * GeoSr_X
                Next
            End If

            If SelSr = True Then
                If NachweisM06.Geo.mMassHtV = 0 Then
                    Punkt1 = PunktHT7
                    ' Without a vertical offset the m distance runs back in −Z from HT corner 7,
                    ' scaled by sin(ALFA_H) for SrVar 1; with an offset it runs up the HT face by
                    ' mMassHtV.
                    Punkt2 = New Point3D(PunktHT7.X, PunktHT7.Y, PunktHT7.Z - Einheit * xScale * mHT * IIf(NachweisM06.Eingabe.SrVar = 1, Sin(ALFA_H), 1))
                    BemKetten2(4) = New Wpf3DGrafik.Masskette(Punkt1, Punkt2, (PunktHT6 - PunktHT7) / berechneAbstand(PunktHT7, PunktHT6), "", mHT_Text.ToString("0.0") & ObjectText, "R"c, GrafikGrundeinstellungenClass.PicScale * 24 * Einheit, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D, 1, MainViewport)
                Else
                    Punkt2 = New Point3D(PunktHT7.X, PunktHT7.Y, PunktHT7.Z - xScale * bHT * Einheit)
                    Punkt1 = New Point3D(Punkt2.X, Punkt2.Y - yScale * NachweisM06.Geo.mMassHtV * Einheit, Punkt2.Z)
                    BemKetten2(4) = New Wpf3DGrafik.Masskette(Punkt1, Punkt2, (PunktHT6 - PunktHT7) / berechneAbstand(PunktHT7, PunktHT6), "", NachweisM06.Geo.mMassHtV.ToString("0.0") & ObjectText, "L"c, GrafikGrundeinstellungenClass.PicScale * 0.6 * 24 * Einheit, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D, 1, MainViewport)
                End If

                If NachweisM06.Eingabe.SrPaare = True Then
                    Punkt2 = PunktHT7
                    ' The NT-side m distance follows the NT slope: up by mNT·sin(ALFA_V) and
                    ' forward in Z by mNT·cos(ALFA_V).
                    Punkt1 = New Point3D(Punkt2.X, PunktHT7.Y + yScale * mNT * Sin(ALFA_V) * Einheit, PunktHT7.Z + Einheit * xScale * mNT * Cos(ALFA_V) * IIf(NachweisM06.Eingabe.SrVar = 1, Sin(ALFA_H), 1))
                    BemKetten2(5) = New Wpf3DGrafik.Masskette(Punkt1, Punkt2, (PunktHT6 - PunktHT7) / berechneAbstand(PunktHT7, PunktHT6), "", mNT_Text.ToString("0.0") & ObjectText, "L"c, GrafikGrundeinstellungenClass.PicScale * 24 * Einheit, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D, 1, MainViewport)
                End If

                If NachweisM06.Eingabe.SrVar = 1 Then
                    Punkt1 = BemKetten2(3).Punkt1
                    Punkt2.X = Punkt1.X + a2c * Sin(ALFA_H_Ansicht) * xScale * Einheit
                    Punkt2.Y = Punkt1.Y
                    Punkt2.Z = Punkt1.Z + a2c * Cos(ALFA_H_Ansicht) * yScale * Einheit

                    If NachweisM06.Eingabe.SrPaare = True Then
                        If FIRM = "SOLLAVO" Then
                            BemText = a2c.ToString("0.0")
                        Else
                            BemText = ((bNT / Sin(ALFA_H) - (2 * n_Sr - 1) * a90) / 2).ToString("0.0")
                        End If
                    Else
                        BemText = ((bNT / Sin(ALFA_H) - (n_Sr - 1) * a90) / 2).ToString("0.0")
                    End If

                    Rundung = 0.25 * GrafikGrundeinstellungenClass.PicScale * 24 * Einheit
                Else
                    Punkt1.X = parallelepipedNT.Point4.X
                    Punkt1.Y = parallelepipedNT.Point4.Y
                    Punkt1.Z = parallelepipedNT.Point4.Z
                    Punkt2.X = Punkt1.X + a2c * Sin(ALFA_H_Ansicht) * xScale * Einheit
                    Punkt2.Y = Punkt1.Y
                    Punkt2.Z = Punkt1.Z + a2c * Cos(ALFA_H_Ansicht) * yScale * Einheit
                    BemText = a2c.ToString("0.0")

                    Rundung = 0.25 * GrafikGrundeinstellungenClass.PicScale * 24 * Einheit
                End If
                ' The spacing chains are offset along the unit vector from NT corner 7 to corner
                ' 4.
                BemKetten2(6) = New Wpf3DGrafik.Masskette(Punkt1, Punkt2, (parallelepipedNT.Point4 - parallelepipedNT.Point7) / berechneAbstand(parallelepipedNT.Point4, parallelepipedNT.Point7), "", BemText, "L"c, Rundung, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D, 1, MainViewport)

                ' Each link starts at the previous link's end point, so chain 6 must be built
                ' first. Only the middle link, or the single link when there are two slots, gets
                ' the "count x spacing" text; the others get an empty label.
                For p = 2 To UBound(xSrCoord)
                    'Anfangspunkt ist der Endpunkt der vorherigen Kette
                    Punkt1 = BemKetten2(5 + p - 1).Punkt2
                    Punkt2.Y = Punkt1.Y

                    If NachweisM06.Eingabe.SrVar = 1 Then
                        Punkt2.X = Punkt1.X + a90 * Sin(ALFA_H_Ansicht) * xScale * Einheit
                        Punkt2.Z = Punkt1.Z + a90 * Cos(ALFA_H_Ansicht) * yScale * Einheit
                    Else
                        Punkt2.X = Punkt1.X + a90 * xScale * Einheit
                        Punkt2.Z = Punkt1.Z
                    End If

                    Rundung = 0.25 * GrafikGrundeinstellungenClass.PicScale * 24 * Einheit
                    If (p - 1) = Floor(UBound(xSrCoord) / 2) Or UBound(xSrCoord) = 2 Then
                        If UBound(xSrCoord) - 1 = 1 Then
                            BemText = a90.ToString("0.0")
                        Else
                            BemText = (UBound(xSrCoord) - 1).ToString("0") & "x" & a90.ToString("0.0")
                        End If
                    End If
                    If (p - 1) = Floor(UBound(xSrCoord) / 2) Or UBound(xSrCoord) = 2 Then
                        BemKetten2(5 + p) = New Wpf3DGrafik.Masskette(Punkt1, Punkt2, (parallelepipedNT.Point4 - parallelepipedNT.Point7) / berechneAbstand(parallelepipedNT.Point4, parallelepipedNT.Point7), "", BemText, "C"c, Rundung, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D, 1, MainViewport)
                    Else
                        BemKetten2(5 + p) = New Wpf3DGrafik.Masskette(Punkt1, Punkt2, (parallelepipedNT.Point4 - parallelepipedNT.Point7) / berechneAbstand(parallelepipedNT.Point4, parallelepipedNT.Point7), "", "", "C"c, Rundung, MyColorEinstellungen.ColorEinstellungen.MyColorBlack_3D, 1, MainViewport)
                    End If
                Next
            End If

            ' The new array replaces the chain list as a whole, and the dimension model is
            ' generated again from it.
            bemassungObj.BemKetten = BemKetten2
            bemassungObj.ErzeugeModelNeu()
            bemassungObj.KonfiguriereForm(Segments1, Segments2)
            AktualisiereKind(bemassungObj.Model)
        End If
    End Sub
#End Region

#End Region

    ''' <summary>
    ''' Compares each of the four section sizes with the previous verification and rebuilds only
    ''' what changed. A previous value of 0 counts as not yet set and triggers nothing. Example: HT
    ''' width changing from 10 to 12 rebuilds the HT box and both HT chains, because the moved
    ''' corners shift both chains.
    ''' </summary>
    Private Overloads Sub Aktualisiere(ByVal varNachweisM06 As StatikM06_Berechnung.Statik_M06)
        If Not IsNothing(varNachweisM06) Then

            If NachweisM06.Eingabe.MatHt.t <> varNachweisM06.Eingabe.MatHt.t And varNachweisM06.Eingabe.MatHt.t <> 0 Then
                AktualisiereHTBreite()
                AktualisiereBemassung("txt_bHT", NachweisM06.Eingabe.MatHt.t)
                AktualisiereBemassung("txt_hHT", NachweisM06.Eingabe.MatHt.h)
            End If
            If NachweisM06.Eingabe.MatHt.h <> varNachweisM06.Eingabe.MatHt.h And varNachweisM06.Eingabe.MatHt.h <> 0 Then
                AktualisiereHTHoehe()
                AktualisiereBemassung("txt_hHT", NachweisM06.Eingabe.MatHt.h)
                AktualisiereBemassung("txt_bHT", NachweisM06.Eingabe.MatHt.t)
            End If

            If NachweisM06.Eingabe.MatNt.t <> varNachweisM06.Eingabe.MatNt.t And varNachweisM06.Eingabe.MatNt.t <> 0 Then
                AktualisiereNTBreite()
                AktualisiereBemassung("txt_bNT", NachweisM06.Eingabe.MatNt.t)
                AktualisiereBemassung("txt_hNT", NachweisM06.Eingabe.MatNt.h)
                ' The arrow tip sits at the centre of the NT edge, which moves with an NT width
                ' change; a height change keeps that edge's centre, so it does not move the arrow.
                AktualisierePfeil()
            End If
            If NachweisM06.Eingabe.MatNt.h <> varNachweisM06.Eingabe.MatNt.h And varNachweisM06.Eingabe.MatNt.h <> 0 Then
                AktualisiereNTHoehe()
                AktualisiereBemassung("txt_hNT", NachweisM06.Eingabe.MatNt.h)
                AktualisiereBemassung("txt_bNT", NachweisM06.Eingabe.MatNt.t)
            End If
        End If
    End Sub

End Class
