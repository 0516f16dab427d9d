' Draws a scaled side view and cross-section of a reinforced timber joint with screws onto a
' Graphics surface, and fills the BemKetten dimension-chain entries before calling draw_Bemassung.
' StatikM_BerechnungObj must be set before drawing, because its setter copies FIRM, and
' PaintGraphikM14 uses FIRM to choose colours, fibre-direction marks, load arrows and the product
' id passed to the screw drawing. PaintGraphikM14 reads input, parameters and results from the
' passed M14 record and derives spacings and a uniform scale from the page size. It then draws the
' members, the screw heads through VM_Bild_zeichnen and the screws in section through
' draw_SchraubenAnsicht, appending dimension entries in drawing order. BemKetten is resized inside
' PaintGraphikM14, so its entries belong to the call that filled them.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Math
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil4
Imports Ausgabe
Imports MyDBCom
Imports VMTreeVerwalten
Imports MyColorEinstellungen.ColorEinstellungen


''' <summary>
''' Holds no drawing state between calls apart from the calculation object and the two values copied
''' from it.
''' </summary>
Public Class StatikM14_Grafik

#Region "Deklarationen"

    ''' <summary>
    ''' Source of FIRM and DBCom. PaintGraphikM14 itself takes its geometry from the M14 argument,
    ''' not from this object.
    ''' </summary>
    Private _StatikM_BerechnungObj As StatikM14_Berechnung
    Private _FIRM As String
    Private _DBCom As MyDBCom.DBCommands

#End Region

    ''' <summary>
    ''' The setter reads FIRM and DBCom from the new value at once, so the value must not be
    ''' Nothing. Later changes to the calculation object's FIRM do not reach the copy here until the
    ''' property is set again.
    ''' </summary>
    Property StatikM_BerechnungObj() As StatikM14_Berechnung
        Get
            Return _StatikM_BerechnungObj
        End Get
        Set(value As StatikM14_Berechnung)
            _StatikM_BerechnungObj = value
            _FIRM = _StatikM_BerechnungObj.FIRM
            _DBCom = _StatikM_BerechnungObj.DBCom
        End Set
    End Property

    ''' <summary>
    ''' Stays Nothing until StatikM_BerechnungObj is set. In that state, every firm-code comparison
    ''' in PaintGraphikM14 is false and the default colours and loads are drawn.
    ''' </summary>
    ReadOnly Property FIRM As String
        Get
            Return _FIRM
        End Get
    End Property

    ''' <summary>
    ''' Copied in the StatikM_BerechnungObj setter and not used by the drawing code in this class.
    ''' </summary>
    ReadOnly Property DBCom As DBCommands
        Get
            Return _DBCom
        End Get
    End Property

    ''' <summary>
    ''' SelSr True draws with the screw entry SrListe(SrIndex) and the calculated spacings, and
    ''' builds the full set of dimension chains. SelSr False uses a placeholder diameter and
    ''' rule-of-thumb spacings and fills only the member dimensions. SrIndex is used in both cases,
    ''' so it must index SrListe. GeoFromInput False lets missing cross-section sizes be filled with
    ''' derived or default values. NameOfCurTBox selects highlighted elements.
    ''' </summary>
    Sub PaintGraphikM14(ByVal Display As Graphics, ByVal M14 As StatikM14_Berechnung.StatikM14, ByVal NameOfCurTBox As String, ByVal SelSr As Boolean, ByVal PrintSrBem As Boolean, ByVal SrIndex As Integer, ByVal GeoFromInput As Boolean)

        Dim Rand As Single
        Dim Abst_v As Single
        Dim Abst_Rand As Single
        Dim Abst_h As Single
        Dim aSA As Single
        Dim Abst_vert As Single
        Dim alpha_Sr_GRAD As Single
        Dim alpha_Sr As Single
        Dim aVerst As Single

        'Hauptholz
        Dim h2 As Single
        Dim b2 As Single

        Dim k As Single
        Dim NewBasePnt As PointF

        'Nebenholz
        Dim h1 As Single
        Dim b1 As Single

        Dim i As Integer
        ' Next free slot in BemKetten. Slots 0 to 4 are the member and system-length dimensions,
        ' and slot 5 is used only with two side members. Every appended chain is written at
        ' Anz_Abb, which is then incremented.
        Dim Anz_Abb As Integer = 5
        Dim j As Integer
        Dim iFaktor1 As Integer, iFaktor2 As Integer
        Dim TempPen As Pen
        Dim d1_Gurt As Single
        Dim r As Single
        Dim etemp As Single
        Dim e2 As Single
        Dim DistancePoints As Single
        ' Stays -1 unless FIRM is one of the two firm codes tested below. In that case it takes
        ' SrIndex, but it is reset to -1 when no screw is selected.
        Dim ProductID As Integer = -1

        Dim lSr_LH As Single
        Dim AllowedLength As Single
        Dim AllowedHeight As Single
        Dim nIndexBegin As Integer
        Dim nIndexEnd As Integer
        Dim PointTemp As PointF
        Dim BasePnt_UAS As PointF
        Dim lsys As Single
        Dim nVM_LH As Integer
        Dim Center As PointF
        Dim nSr_h As Integer
        Dim nVerst As Integer
        Dim BasePnt_BU1 As PointF
        Dim Points() As PointF
        Dim BemMas1 As PointF, BemMas2 As PointF
        Dim Scale As Single
        Dim Setztiefe As Single

        '---- Fuer Alternativquerschnitt ----
        Dim t_Stahl As Single

        Dim sstmp As String, sstemp0 As String, sstemp1 As String, sstemp2 As String, sstemp3 As String, sstemp4 As String
        Dim Points_UAS(7) As PointF

        Dim Iteration As Integer
        Dim xBasis As Single
        Dim xKette_Verst1 As Single
        Dim xKette_BU2 As Single
        Dim xKette_Verst0 As Single
        Dim xKette As Single
        Dim ScaleX As Single
        Dim ScaleY As Single
        Dim yMitte As Single
        Dim yKette_Verst1 As Single
        Dim yKette As Single
        Dim ybemKette As Single
        Dim xAbstand As Single
        Dim nIndex As Integer

        If FIRM = "TORDETRO" Or FIRM = "ELBETIA" Then
            ProductID = SrIndex
        End If

        ' Row and column counts from the results are clamped to at least 1. Terms such as (nSr_h -
        ' 1) * Rand therefore never turn negative, and the row loops run at least once.
        nVerst = M14.Ergebnisse.nVM_vertikal
        If nVerst = 0 Then nVerst = 1
        nSr_h = M14.Ergebnisse.nVM_horizontal
        If nSr_h = 0 Then nSr_h = 1

        ' Drawing area is the gross page size minus fixed margins of 159 horizontal and 152
        ' vertical units, both multiplied by PicScale.
        AllowedLength = AusgabeTabulator.PageProperties.BruttoWidth - GrafikGrundeinstellungenClass.PicScale * 159
        AllowedHeight = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 152

        ' alpha_Sr_GRAD is the complement of the screw angle in degrees, and alpha_Sr is
        ' alpha_Sr_GRAD in radians. For example, 60 deg gives alpha_Sr_GRAD = 30 and alpha_Sr =
        ' 0.524. 90 deg, a shear connector, gives 0 for both, which makes r zero and the screws
        ' horizontal.
        alpha_Sr_GRAD = 90 - M14.Eingabe.ALFA_Sr_GRAD
        alpha_Sr = alpha_Sr_GRAD / 180 * PI
        ' The label strings are formatted from M14 directly, before any default substitution
        ' further down. Dimension labels therefore show the entered values even when the drawn
        ' sizes were replaced.
        h2 = M14.Para.Holz2.h
        sstmp = M14.Para.Holz2.h.ToString("0.0")
        b2 = M14.Para.Holz2.t
        sstemp2 = M14.Para.Holz2.t.ToString("0.0")

        ' The side member is either timber (Holz1) or a steel section. With steel, h1 and b1 come
        ' from the section values and t_Stahl holds the plate thickness. t_Stahl stays 0 for
        ' timber.
        If M14.Eingabe.VerstaerkungHolz = True Then
            h1 = M14.Para.Holz1.h
            sstemp0 = M14.Para.Holz1.h.ToString("0.0")
            b1 = M14.Para.Holz1.t
            sstemp1 = M14.Para.Holz1.t.ToString("0.0")
        Else
            h1 = M14.Para.Stahl.Querschnittswerte.h
            sstemp0 = M14.Para.Stahl.Querschnittswerte.h.ToString("0.0")
            b1 = M14.Para.Stahl.Querschnittswerte.b
            sstemp1 = M14.Para.Stahl.Querschnittswerte.b.ToString("0.0")
            t_Stahl = M14.Para.Stahl.t
        End If

        ' Fills missing sizes only when GeoFromInput is False. If the side member is valid, a
        ' missing main width becomes 2*b1 and a missing main height becomes h1. If only the main
        ' member is valid, b1 becomes b2/2 and h1 becomes h2. If neither is valid, fixed sizes 24
        ' x 12 and 24 x 6 are used. Example: b1=8, h1=20, b2=0, h2=30 gives b2=16 and keeps h2=30.
        If GeoFromInput = False Then
            If h1 > 0 And b1 > 0 Then
                If h2 > 0 And b2 > 0 Then

                Else
                    If b2 <= 0 Then b2 = 2 * b1
                    If h2 <= 0 Then h2 = h1
                End If
            Else
                If h2 > 0 And b2 > 0 Then
                    If h1 > 0 And b1 > 0 Then

                    Else
                        If b1 <= 0 Then b1 = b2 / 2
                        If h1 <= 0 Then h1 = h2
                    End If
                Else
                    h2 = 24
                    b2 = 12
                    h1 = h2
                    b1 = 6
                End If
            End If
        End If

        ' A zero system length is drawn as 400 for layout only. The LSys dimension text still
        ' formats the entered value, so it reads 0.
        If M14.Eingabe.LSys = 0 Then
            lsys = 400
        Else
            lsys = M14.Eingabe.LSys
        End If

        ' hmax sets the vertical scale and the vertical centring of every member. hmin limits the
        ' through-screw length and sizes the second fibre mark.
        Dim hmax As Single = Max(h1, h2)
        Dim hmin As Single = Min(h1, h2)
        Dim bmin As Single = Min(b1, b2)

        ' Total thickness across all members in the section view. Example: b2=12, b1=6 with two
        ' side members gives k=24.
        k = b2 + (M14.Eingabe.nBauteile * b1)

        If SelSr = True Then
            d1_Gurt = VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
            lSr_LH = VM_TreeVerwaltenClass.SrListe(SrIndex).l_s
            Setztiefe = M14.Para.VM.Setztiefe

            ' Room for the fixed slots plus every appended chain. Example: one side member,
            ' nVerst=2, nVM=1, nSr_h=1 gives 7+1+3+0+1+2 = 14, so indices 0 to 14.
            ReDim BemKetten(7 + M14.Eingabe.nBauteile + (nVerst + 1) + (M14.Eingabe.nVM * nSr_h - 1) + 1 + 2)
            ' Abst_v starts as the a1c distance of the first member. Rand, the larger a1 of both
            ' members, becomes the horizontal pitch between screw heads.
            Abst_v = M14.Ergebnisse.aVM_1.a1c
            Rand = Max(M14.Ergebnisse.aVM_1.a1, M14.Ergebnisse.aVM_2.a1)
            ' At 90 degrees the heads stand in vertical rows, so there is no half-pitch shift, and
            ' aSA becomes the vertical pitch from the larger a2. Otherwise the shift is half a
            ' pitch and aSA is set later from r.
            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                Abst_h = 0
                aSA = Max(M14.Ergebnisse.aVM_1.a2, M14.Ergebnisse.aVM_2.a2)
            Else
                Abst_h = Rand / 2
            End If
        Else

            ' Placeholder diameter 0.6 gives an end distance of 6 at 90 degrees and 3 otherwise.
            ' Rand still uses the diameter of SrListe(SrIndex): for example, d_1 = 0.8 gives Rand
            ' = 4.
            d1_Gurt = 0.6
            ProductID = -1

            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                Abst_v = 10 * d1_Gurt
                Rand = 5 * VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
                Abst_h = 0
            Else
                Abst_v = 5 * d1_Gurt
                Rand = 5 * VM_TreeVerwaltenClass.SrListe(SrIndex).d_1
                Abst_h = Rand / 2
            End If

            ' A through screw is drawn at 90 % of the shorter slanted path, across the whole
            ' thickness k or across the smaller height. Example: k=24, hmin=20, alpha_Sr=30 deg
            ' gives 24/0.866=27.7 against 20/0.5=40, so 24.9. At alpha_Sr=0, Sin is 0, the height
            ' term becomes infinite in floating point, and the result is 0.9*k.
            If M14.Ergebnisse.SchraubeDurchgehend = True Then
                lSr_LH = 0.9 * Min(k / Cos(alpha_Sr), hmin / Sin(alpha_Sr))
            Else
                ' A screw that does not pass through is drawn with its full path in one member and
                ' 80 % of the path in the other. RichtungVH decides which member gets the full
                ' path. Each path is the shorter of width/cos and half-height/sin.
                If M14.Eingabe.VerstaerkungHolz = True Then
                    If M14.Eingabe.RichtungVH = True Then
                        lSr_LH = Min(b1 / Cos(alpha_Sr), h1 / 2 / Sin(alpha_Sr)) + 0.8 * Min(b2 / Cos(alpha_Sr), h2 / 2 / Sin(alpha_Sr))
                    Else
                        lSr_LH = 0.8 * Min(b1 / Cos(alpha_Sr), h1 / 2 / Sin(alpha_Sr)) + Min(b2 / Cos(alpha_Sr), h2 / 2 / Sin(alpha_Sr))
                    End If
                Else
                    ' Flat steel adds its full width to 80 % of the main width. Other steel
                    ' sections use only 80 % of the main width, since the screw starts at the web.
                    If M14.Para.Stahl.Flachstahl Then
                        lSr_LH = b1 + 0.8 * b2
                    Else
                        lSr_LH = 0.8 * b2
                    End If
                End If
            End If

            ' With no screw selected, any positive insertion depth in the parameters is drawn as 5
            ' % of b1.
            If M14.Para.VM.Setztiefe > 0 Then
                Setztiefe = 0.05 * b1
            Else
                Setztiefe = 0
            End If

            ' The small array holds only the member slots: 0 to 4 for one side member, and 0 to 5
            ' when nBauteile is 2 and slot 5 is used.
            ReDim BemKetten(3 + M14.Eingabe.nBauteile)
        End If

        ' While txt_aGrp1 is being edited and the offset is still zero, an offset of 15 diameters
        ' is drawn so that the field has something to point to. With the placeholder diameter this
        ' gives 9.
        aVerst = M14.Eingabe.aVerstaerkung
        If NameOfCurTBox = "txt_aGrp1" And aVerst = 0 Then
            aVerst = 15 * d1_Gurt
        End If

        ' For the screw entry with this VM_ID, the insertion depth is recomputed as the member
        ' path length (as in the length formulas) minus half the screw length. Example:
        ' alpha_Sr=0, b1=6, lSr_LH=10 gives 6 - 5 = 1.
        If VM_TreeVerwaltenClass.SrListe(SrIndex).VM_ID = 472 Then
            If M14.Eingabe.RichtungVH = True Then
                If alpha_Sr = 0 Then
                    Setztiefe = b1 - lSr_LH / 2
                Else
                    Setztiefe = Min(b1 / Cos(alpha_Sr), 0.5 * h1 / Sin(alpha_Sr)) - lSr_LH / 2
                End If
            Else
                If alpha_Sr = 0 Then
                    Setztiefe = b2 - lSr_LH / 2
                Else
                    Setztiefe = Min(b2 / Cos(alpha_Sr), 0.5 * h2 / Sin(alpha_Sr)) - lSr_LH / 2
                End If
            End If
        End If

        ' Without a calculated spacing, the drawing falls back to Rand as the spacing, Abst_v as
        ' the end distance, a blank spacing (0) and four screws per member side.
        If M14.Ergebnisse.eVM = 0 Then
            e2 = Rand
            Abst_Rand = Abst_v
            etemp = 0
            nVM_LH = 4
        Else
            e2 = M14.Ergebnisse.eVM

            ' Tests the entered offset, not the local aVerst, so the txt_aGrp1 placeholder does
            ' not switch to the group layout.
            If M14.Eingabe.aVerstaerkung = 0 Then
                nVM_LH = Max(4, Ceiling(lsys / e2))
                Abst_Rand = (lsys) / nVM_LH / 2
                If Abst_Rand < Abst_v Then
                    Abst_Rand = Abst_v
                End If
                ' Spreads nVM_LH screws evenly over lsys. Example: lsys=400, e2=60 gives
                ' Ceiling(6.67)=7 screws and an end distance of 400/7/2=28.6, if that is not below
                ' Abst_v. The spacing is then (400-57.1)/6 = 57.1.
                etemp = (lsys - 2 * Abst_Rand) / (nVM_LH - 1)
            Else
                ' With an offset, the count comes from the group input, and the end distance grows
                ' by half the width of the head group. Example: nVM=1, nSr_h=3, Rand=4 adds 1*4 =
                ' 4.
                nVM_LH = M14.Eingabe.n_VM_Grp
                Abst_Rand = Abst_v + (((M14.Eingabe.nVM * nSr_h) - 1) / 2) * Rand / M14.Eingabe.nVM
                etemp = e2
            End If
        End If
        Abst_v = Abst_Rand

        ' The end-distance label is captured before the drawn distance is capped at 0.625*hmax
        ' (for example 15 for hmax=24), so the text keeps the real value while the picture stays
        ' compact.
        sstemp3 = Abst_v.ToString("0.0")

        '---- Einschraenkung der GrafikGroesse auf das Maximum, i.e. Hoehe des Hauptholzes ----
        If Abst_v / hmax > 0.625 Then Abst_v = 0.625 * hmax

        ' The drawn gap between the two head groups at each end is shortened when e2 exceeds both
        ' 3*(nSr_h-1)*Rand and 2*hmax. It becomes the larger of the two. Example: nSr_h=1,
        ' hmax=24, e2=100 gives 48. The label still shows etemp.
        If e2 > (3 * (nSr_h - 1)) * Rand And e2 > 2 * hmax Then
            DistancePoints = Max((3 * (nSr_h - 1)) * Rand, 2 * hmax)
        Else
            DistancePoints = e2
        End If

        sstemp4 = etemp.ToString("0.0")

        '-------------------------------------------------------
        '--- Skalierung des Bildes an den zur Verfuegung stehenden Platz
        '-------------------------------------------------------
        ScaleX = AllowedLength / (2.05 * (aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) + k)
        ScaleY = AllowedHeight / (1.15 * hmax)
        ' Each side-view half is L = aVerst + 1.5*Abst_v + DistancePoints + (nSr_h-1)*Rand +
        ' Abst_h wide. Two halves plus a 5 % gap give 2.05*L, and the section adds k; the height
        ' needs 1.15*hmax. Taking the minimum keeps both directions to scale. Example: width 500,
        ' L=100, k=24 gives 2.18; height 300, hmax=24 gives 10.9; so 2.18 is used.
        Scale = Min(ScaleX, ScaleY)
        ScaleX = Scale
        ScaleY = Scale

        ' Zero origin, because every point passed to draw_Balkenabschnitt is already in page
        ' coordinates.
        BasePnt_BU1.X = 0
        BasePnt_BU1.Y = 0

        ' Boundary between the two views: the side view lies left of xBasis and the section lies
        ' right of it, after a left margin of 73*PicScale.
        xBasis = GrafikGrundeinstellungenClass.PicScale * 73 + 2.05 * (aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) * ScaleX

        ReDim Points(3)

        ' Right piece of the main beam in side view, with its corners in the order top-right,
        ' bottom-right, bottom-left, top-left.
        Points(0).X = xBasis - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 16

        ' The base line is 48*PicScale above the page bottom. Subtracting 1.15*hmax -
        ' 0.5*(hmax-h2) centres the beam on the mid-height of the tallest member. Example:
        ' hmax=24, h2=20 lowers the top by 2.
        Points(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * (1.15 * hmax - 0.5 * (hmax - h2))
        Points(1).X = Points(0).X
        Points(1).Y = Points(0).Y + ScaleY * h2
        Points(2).X = Points(1).X - ((aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) * ScaleX)
        Points(2).Y = Points(1).Y
        Points(3).X = Points(2).X
        Points(3).Y = Points(0).Y

        ' The right end x and the top and bottom y of the main beam are kept for the system-length
        ' dimension, the supports, the dashed lines and the vertical screw dimensions.
        xKette = Points(0).X
        yKette = Points(0).Y
        ybemKette = Points(1).Y

        draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "22S2", MyColorTimberSH, MyColorBlack)

        '----Untergurt SH ----------------------------------------------------
        Points(0).X = Points(3).X - 0.05 * (aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) * ScaleX
        ' Only X changes for the left piece, which sits a gap of 0.05*L further left. The Y values
        ' of the previous rectangle are reused.
        Points(1).X = Points(0).X
        Points(2).X = Points(1).X - ((aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) * ScaleX)
        Points(3).X = Points(2).X

        draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "S222", MyColorTimberSH, MyColorBlack)
        '-------------------------------------------------------

        If FIRM = "TORDETRO" Then draw_FibreDirection(Display, Points(3), 11, ScaleY * hmax / 4, 0, Color.Black)

        ' Left end of the main beam. The LSys dimension, the left support and the load start here.
        xKette_BU2 = Points(3).X

        ' The side member's right piece is set back by aVerst from the main beam's right end, so
        ' it is aVerst shorter than L. It is centred vertically by h1.
        Points(0).X = xBasis - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 16 - aVerst * ScaleX
        Points(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * (1.15 * hmax - 0.5 * (hmax - h1))
        Points(1).X = Points(0).X
        Points(1).Y = Points(0).Y + ScaleY * h1
        Points(2).X = Points(1).X - ((1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) * ScaleX
        Points(2).Y = Points(1).Y
        Points(3).X = Points(2).X
        Points(3).Y = Points(0).Y

        xKette_Verst0 = Points(0).X
        ' One pen serves the flange lines and the dashed lines until it is replaced for the
        ' screws.
        TempPen = New Pen(MyColorBlack, 1)

        '---- Verstaerkungsholz SH ----------------------------------------------------
        If M14.Eingabe.VerstaerkungHolz = True Then
            ' Timber side members are drawn in timber colour, except for one firm code, which uses
            ' the steel colour.
            If FIRM = "ELBETIA" Then
                draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "22S2", MyColorSteel, MyColorBlack)
            Else
                draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "22S2", MyColorTimberSH, MyColorBlack)
            End If
        Else
            draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "22S2", MyColorSteel, MyColorBlack)
            ' For steel sections other than flat steel, two lines at the flange thickness from the
            ' top and bottom edges show the flanges.
            If Not M14.Para.Stahl.Flachstahl Then
                TempPen.DashStyle = Drawing2D.DashStyle.Solid
                Display.DrawLine(TempPen, Points(0).X, Points(0).Y + ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt, Points(2).X, Points(0).Y + ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt)
                Display.DrawLine(TempPen, Points(0).X, Points(1).Y - (ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt), Points(2).X, Points(1).Y - (ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt))
            End If
        End If
        '-----------

        'Draw dashed line for enabling an idea for the point on the steel profile, where punching shear on the main timber beam (loads perpendicular to the grain) has to be carried out
        If h2 < hmax Then
            TempPen.DashStyle = Drawing2D.DashStyle.Dash
            Display.DrawLine(TempPen, Points(0).X, yKette, Points(2).X, yKette)
            Display.DrawLine(TempPen, Points(0).X, ybemKette, Points(2).X, ybemKette)
        End If

        'Obergurt SH bzw. Stahl
        Points(0).X = Points(3).X - 0.05 * (aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) * ScaleX
        ' The left piece of the side member keeps the same 5 % gap. Its width has no aVerst term,
        ' so the set-back appears only at the outer ends.
        Points(1).X = Points(0).X
        Points(2).X = Points(1).X - ((1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h) * ScaleX
        Points(3).X = Points(2).X

        If M14.Eingabe.VerstaerkungHolz = True Then
            If FIRM = "ELBETIA" Then
                draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "S222", MyColorSteel, MyColorBlack)
            Else
                draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "S222", MyColorTimberSH, MyColorBlack)
            End If
            ' The fibre mark for the side member is sized from hmin; the main beam mark uses hmax.
            If FIRM = "TORDETRO" Then draw_FibreDirection(Display, Points(2), 13, ScaleY * hmin / 4, 0, Color.Black)
        Else
            draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "S222", MyColorSteel, MyColorBlack)
            If Not M14.Para.Stahl.Flachstahl Then
                TempPen.DashStyle = Drawing2D.DashStyle.Solid
                Display.DrawLine(TempPen, Points(0).X, Points(0).Y + ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt, Points(2).X, Points(0).Y + ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt)
                Display.DrawLine(TempPen, Points(0).X, Points(1).Y - (ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt), Points(2).X, Points(1).Y - (ScaleY * M14.Para.Stahl.Querschnittswerte.t_Gurt))
            End If
        End If

        'Draw dashed line for enabling an idea for the point on the steel profile, where punching shear on the main timber beam (loads perpendicular to the grain) has to be carried out
        If h2 < hmax Then
            TempPen.DashStyle = Drawing2D.DashStyle.Dash
            Display.DrawLine(TempPen, Points(0).X, yKette, Points(2).X, yKette)
            Display.DrawLine(TempPen, Points(0).X, ybemKette, Points(2).X, ybemKette)
        End If
        '-------------------------------------------------------

        xKette_Verst1 = Points(3).X
        ' xKette_Verst1 is the outer left edge of the side member, where the left head groups are
        ' measured from. yKette_Verst1 is the top of the drawing frame, on which all horizontal
        ' chains lie.
        yKette_Verst1 = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 1.15 * hmax

        '-------------------------------------------------------
        '---- Bemassung
        '-------------------------------------------------------

        nIndex = 4
        ' Slot 4 spans the whole main beam from its left to its right end.
        BemKetten(nIndex).NameOfTextBox = "txt_LSys"
        BemKetten(nIndex).BasePnt1.Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 1.15 * hmax
        BemKetten(nIndex).BasePnt1.X = xKette_BU2
        BemKetten(nIndex).BasePnt2.X = xKette
        BemKetten(nIndex).BasePnt2.Y = BemKetten(nIndex).BasePnt1.Y
        BemKetten(nIndex).BemText = M14.Eingabe.LSys.ToString("0")
        BemKetten(nIndex).Angle = 0
        BemKetten(nIndex).Distance = -PicScale * 1.5 * 24
        BemKetten(nIndex).AltPos = "T"c

        '-------------------------------------------------------
        '---- Zeichnen Hauptholz + Beschriften
        '-------------------------------------------------------
        Points(0).X = xBasis + PicScale * 1.5 * 32 + ScaleX * b1
        ' Section view: the main beam starts 48*PicScale right of xBasis, plus b1, leaving room
        ' for one side member on its left. Corners run top-left, top-right, bottom-right,
        ' bottom-left.
        Points(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * (1.15 * hmax - 0.5 * (hmax - h2))
        Points(1).X = Points(0).X + ScaleX * (b2)
        Points(1).Y = Points(0).Y
        Points(2).X = Points(1).X
        Points(2).Y = Points(1).Y + ScaleY * h2
        Points(3).X = Points(0).X
        Points(3).Y = Points(2).Y

        draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "2222", MyColorTimberHH, MyColorBlack)

        ' Slots 0 and 1 are the height and width of the main beam. The vertical dimension is
        ' pushed left past the side member by the scaled b1.
        nIndex = 0
        BemKetten(nIndex).NameOfTextBox = "txt_h1"
        BemKetten(nIndex).BasePnt1 = Points(3)
        BemKetten(nIndex).BasePnt2 = Points(0)
        BemKetten(nIndex).BemText = sstmp
        BemKetten(nIndex).Angle = 90
        BemKetten(nIndex).Distance = -PicScale * 0.75 * 24 - ScaleX * b1
        BemKetten(nIndex).AltPos = "T"c

        nIndex = 1
        BemKetten(nIndex).NameOfTextBox = "txt_b1"
        BemKetten(nIndex).BasePnt1 = Points(3)
        BemKetten(nIndex).BasePnt2 = Points(2)
        BemKetten(nIndex).BemText = sstemp2
        BemKetten(nIndex).Angle = 0
        BemKetten(nIndex).Distance = PicScale * 24
        BemKetten(nIndex).AltPos = "T"c

        '-------------------------------------------------------
        '---- Zeichnen Nebenholz + Beschriften
        '-------------------------------------------------------
        If M14.Eingabe.VerstaerkungHolz = True Or M14.Para.Stahl.Flachstahl Then
            ' Points(0).X is still the main beam's left edge, so the side member extends b1 to the
            ' left from it.
            Points(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * (1.15 * hmax - 0.5 * (hmax - h1))
            Points(1).X = Points(0).X - ScaleX * b1
            Points(1).Y = Points(0).Y
            Points(2).X = Points(1).X
            Points(2).Y = Points(1).Y + ScaleY * h1
            Points(3).X = Points(0).X
            Points(3).Y = Points(2).Y
            If M14.Eingabe.VerstaerkungHolz = True Then
                If FIRM = "ELBETIA" Then
                    draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "2222", MyColorSteel, MyColorBlack)
                Else
                    draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "2222", MyColorTimberHH, MyColorBlack)
                End If
            Else
                draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "2222", MyColorSteel, MyColorBlack)
            End If
        Else
            ' A steel section that is not flat steel is drawn as an eight-point channel outline.
            ' The flanges of thickness t run left from the main beam, and the web of thickness t
            ' lies against the main beam, between P3.X and P0.X.
            Points_UAS(0).X = Points(0).X
            Points_UAS(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * (1.15 * hmax - 0.5 * (hmax - M14.Para.Stahl.Querschnittswerte.h))
            Points_UAS(1).X = Points_UAS(0).X - ScaleX * M14.Para.Stahl.Querschnittswerte.b
            Points_UAS(1).Y = Points_UAS(0).Y
            Points_UAS(2).X = Points_UAS(1).X
            Points_UAS(2).Y = Points_UAS(1).Y + ScaleY * M14.Para.Stahl.t
            Points_UAS(3).X = Points_UAS(2).X + ScaleX * (M14.Para.Stahl.Querschnittswerte.b - M14.Para.Stahl.t)
            Points_UAS(3).Y = Points_UAS(2).Y
            Points_UAS(4).X = Points_UAS(3).X
            Points_UAS(4).Y = Points_UAS(3).Y + ScaleY * (M14.Para.Stahl.Querschnittswerte.h - 2 * M14.Para.Stahl.t)
            Points_UAS(5).X = Points_UAS(1).X
            Points_UAS(5).Y = Points_UAS(4).Y
            Points_UAS(6).X = Points_UAS(5).X
            Points_UAS(6).Y = Points_UAS(5).Y + ScaleY * M14.Para.Stahl.t
            Points_UAS(7).X = Points_UAS(0).X
            Points_UAS(7).Y = Points_UAS(6).Y
            draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points_UAS, "22222222", MyColorSteel, MyColorBlack)

            ' The outer corners of the channel are copied back into Points so that slots 2 and 3
            ' measure the full section height and width.
            Points(1) = Points_UAS(1)
            Points(2) = Points_UAS(6)
            Points(3) = Points_UAS(7)
        End If

        ' Slots 2 and 3 are the height and width of the side member on the left.
        nIndex = 2
        BemKetten(nIndex).NameOfTextBox = "txt_h2"
        BemKetten(nIndex).BasePnt1 = Points(2)
        BemKetten(nIndex).BasePnt2 = Points(1)
        BemKetten(nIndex).BemText = sstemp0
        BemKetten(nIndex).Angle = 90
        BemKetten(nIndex).Distance = -PicScale * 1.5 * 24
        BemKetten(nIndex).AltPos = "T"c

        nIndex = 3
        BemKetten(nIndex).NameOfTextBox = "txt_b2"
        BemKetten(nIndex).BasePnt1 = Points(2)
        BemKetten(nIndex).BasePnt2 = Points(3)
        BemKetten(nIndex).BemText = sstemp1
        BemKetten(nIndex).Angle = 0
        BemKetten(nIndex).Distance = PicScale * 24
        BemKetten(nIndex).AltPos = "T"c

        '-------------------------------------------------------
        '---- Zeichnen Zweites Nebenholz + Beschriften
        '-------------------------------------------------------
        If M14.Eingabe.nBauteile = 2 Then

            ' The second side member mirrors the first on the right of the main beam. Its Y values
            ' are reused from the first.
            If M14.Eingabe.VerstaerkungHolz = True Or M14.Para.Stahl.Flachstahl Then

                ' Points(0).X moves from the main beam's left edge to its right edge, and the
                ' member extends b1 to the right.
                Points(0).X = Points(0).X + ScaleX * b2
                Points(1).X = Points(0).X + ScaleX * b1
                Points(2).X = Points(1).X
                Points(3).X = Points(0).X

                If M14.Eingabe.VerstaerkungHolz = True Then
                    If FIRM = "ELBETIA" Then
                        draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "2222", MyColorSteel, MyColorBlack)
                    Else
                        draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "2222", MyColorTimberHH, MyColorBlack)
                    End If
                Else
                    draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "2222", MyColorSteel, MyColorBlack)
                End If

            Else
                ' The mirrored channel starts at the main beam's right edge. P3.X lands one
                ' thickness to the right, so the web again lies against the main beam.
                Points_UAS(0).X = xBasis + PicScale * 1.5 * 32 + ScaleX * (b1 + b2)
                Points_UAS(1).X = Points_UAS(0).X + ScaleX * M14.Para.Stahl.Querschnittswerte.b
                Points_UAS(2).X = Points_UAS(1).X
                Points_UAS(3).X = Points_UAS(2).X - ScaleX * (M14.Para.Stahl.Querschnittswerte.b - M14.Para.Stahl.t)
                Points_UAS(4).X = Points_UAS(3).X
                Points_UAS(5).X = Points_UAS(1).X
                Points_UAS(6).X = Points_UAS(5).X
                Points_UAS(7).X = Points_UAS(0).X
                ' Points 2 and 3 take the channel's outer lower corners for the width dimension in
                ' slot 5.
                Points(3) = Points_UAS(7)
                Points(2) = Points_UAS(6)
                draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points_UAS, "22222222", MyColorSteel, MyColorBlack)

            End If

            nIndex = 5
            BemKetten(nIndex).NameOfTextBox = "txt_bv"
            BemKetten(nIndex).BasePnt1 = Points(3)
            BemKetten(nIndex).BasePnt2 = Points(2)
            BemKetten(nIndex).BemText = sstemp1
            BemKetten(nIndex).Angle = 0
            BemKetten(nIndex).Distance = PicScale * 24
            BemKetten(nIndex).AltPos = "T"c
            ' Slot 5 is now in use, so the appended chains start at 6.
            Anz_Abb = 6

        End If

        '-------------------------------------------------------
        '--- Schrauben zwischen dem Holz zeichnen
        '-------------------------------------------------------
        If M14.Eingabe.RichtungVH = True Then '-----------------------
            ' r is the vertical offset of the screw where it crosses the joint, limited to half
            ' the member height. For example, b1 = 6 at 30 deg gives 6*tan(30 deg) = 3.46, below
            ' 0.5*h1 = 12. At 90 deg alpha_Sr_GRAD is 0 and r is 0.
            r = Min(b1 * IIf(alpha_Sr_GRAD = 0, 0, Tan(alpha_Sr)), 0.5 * h1)
        Else
            ' Same limit as in the RichtungVH case, using the main member's width and height.
            r = Min(b2 * IIf(alpha_Sr_GRAD = 0, 0, Tan(alpha_Sr)), 0.5 * h2)
        End If

        ' At 90 degrees the rows are centred in h2. Example: h2=24, nVerst=3, aSA=5 gives
        ' (24-10)/2 = 7 from the bottom. For inclined screws the two crossing points lie r above
        ' and r below mid-height, so the pitch is 2r and the bottom distance is h2/2 - r.
        If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
            Abst_vert = (h2 - ((nVerst - 1) * aSA)) / 2
        Else
            Abst_vert = h2 / 2 - r
            aSA = 2 * r
        End If

        ' Base line minus 0.65*hmax is the mid-height shared by every member, since each is
        ' centred on 1.15*hmax - 0.5*hmax.
        yMitte = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungen.GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 0.65 * hmax

        TempPen.Dispose()
        ' A 2-pixel solid pen is used for the screw heads. It is disposed at the end of the
        ' method.
        TempPen = New Pen(MyColorBlack, 2)
        TempPen.DashStyle = Drawing2D.DashStyle.Solid
        ' The inclined-screw loop runs i from iFaktor1 to iFaktor2 in steps of 2. With nVM=2, i is
        ' -1 and 1, so a mirrored crossing pair is drawn. Otherwise only i=-1 runs, giving a
        ' single screw.
        If M14.Eingabe.nVM = 2 Then
            iFaktor1 = -1
            iFaktor2 = 1
            Iteration = 0
        Else
            If M14.Eingabe.ALFA_Sr_GRAD = 90 Then
                iFaktor1 = 1
                iFaktor2 = nVerst
                Iteration = 0
            Else
                If M14.Eingabe.nBauteile = 1 Then
                    iFaktor1 = -1
                    iFaktor2 = -1
                    Iteration = 1
                Else
                    iFaktor1 = -1
                    iFaktor2 = -1
                    Iteration = 1
                End If
            End If
        End If

        ' Slot 0, one slot per screw (filled through j) and one closing slot.
        ReDim Points(1 + M14.Eingabe.nVM + 1)

        ' First head group of the left end, Abst_v in from the side member's outer edge and
        ' shifted back by half of Abst_h.
        NewBasePnt.Y = yMitte
        NewBasePnt.X = xKette_Verst1 + ScaleX * (Abst_v - Abst_h / 2)

        '==== Zeichnen 1.Reihe SH ========
        BasePnt_UAS = NewBasePnt
        ' Shifts left by half the column span, so that the nSr_h columns VM_Bild_zeichnen draws to
        ' the right are centred on NewBasePnt.
        Center.X = NewBasePnt.X - ScaleX * (M14.Ergebnisse.nVM_horizontal - 1) / 2 * Rand
        ' A single inclined screw shows its head half a pitch above or below mid-height, depending
        ' on RichtungVH. Otherwise the nVerst rows are centred, for example at -5, 0 and +5 for
        ' three rows at pitch 5.
        If M14.Eingabe.nVM = 1 And M14.Eingabe.ALFA_Sr_GRAD < 90 Then
            If M14.Eingabe.RichtungVH Then
                Center.Y = NewBasePnt.Y - ScaleY * aSA / 2
            Else
                Center.Y = NewBasePnt.Y + ScaleY * aSA / 2
            End If
        Else
            Center.Y = NewBasePnt.Y - ScaleY * (M14.Ergebnisse.nVM_vertikal - 1) / 2 * aSA
        End If

        VM_Bild_zeichnen(M14, Center, Display, SrIndex, TempPen, Scale, d1_Gurt, Rand, aSA)

        '---- Bemassung SH oberen Reihe SH ----
        If SelSr Then
            ' Top chain from the left: the offset from the beam end to the side member, written
            ' only when an offset exists, then the end distance to the first group.
            If aVerst > 0 Then
                nIndex = Anz_Abb
                BemKetten(nIndex).NameOfTextBox = ""
                BemKetten(nIndex).BasePnt1.X = xKette_BU2
                BemKetten(nIndex).BasePnt1.Y = yKette_Verst1
                BemKetten(nIndex).BasePnt2.X = xKette_Verst1
                BemKetten(nIndex).BasePnt2.Y = yKette_Verst1

                BemKetten(nIndex).BemText = M14.Eingabe.aVerstaerkung.ToString("0.0")
                BemKetten(nIndex).Angle = 0
                BemKetten(nIndex).Distance = -PicScale * 0.75 * 24
                BemKetten(nIndex).AltPos = "L"c

                Anz_Abb = Anz_Abb + 1
            End If

            nIndex = Anz_Abb
            BemKetten(nIndex).NameOfTextBox = ""
            BemKetten(nIndex).BasePnt1.X = xKette_Verst1
            BemKetten(nIndex).BasePnt1.Y = yKette_Verst1
            BemKetten(nIndex).BasePnt2.X = NewBasePnt.X
            BemKetten(nIndex).BasePnt2.Y = yKette_Verst1

            BemKetten(nIndex).BemText = sstemp3
            BemKetten(nIndex).Angle = 0
            BemKetten(nIndex).Distance = -PicScale * 0.75 * 24
            BemKetten(nIndex).AltPos = "L"c

            Anz_Abb = Anz_Abb + 1
        End If

        '-----------------
        '2.Reihe SH oben
        '-----------------
        NewBasePnt.X = xKette_Verst1 + ScaleX * (DistancePoints + Abst_v - Abst_h / 2)
        ' Second group, one drawn spacing DistancePoints further right.
        Center.X = NewBasePnt.X - ScaleX * (M14.Ergebnisse.nVM_horizontal - 1) / 2 * Rand

        VM_Bild_zeichnen(M14, Center, Display, SrIndex, TempPen, Scale, d1_Gurt, Rand, aSA)


        '---- Bemassung SH zweite Reihe SH ----
        If SelSr = True Then
            ' Starts where the previous segment ended and carries the spacing label. Its index is
            ' kept as the left end of the middle chain.
            nIndexBegin = Anz_Abb

            nIndex = Anz_Abb
            BemKetten(nIndex).NameOfTextBox = ""
            BemKetten(nIndex).BasePnt1 = BemKetten(Anz_Abb - 1).BasePnt2
            BemKetten(nIndex).BasePnt2.X = NewBasePnt.X
            BemKetten(nIndex).BasePnt2.Y = yKette_Verst1
            BemKetten(nIndex).BemText = sstemp4
            BemKetten(nIndex).Angle = 0
            BemKetten(nIndex).Distance = -PicScale * 0.75 * 24
            BemKetten(nIndex).AltPos = "R"c

            Anz_Abb = Anz_Abb + 1
        End If
        '-------------------------

        '-------------------------
        '---- Zeichnen 1.Reihe UNTEN
        '-------------------------
        NewBasePnt.X = xKette_Verst0 - ScaleX * (Abst_v + Abst_h / 2)
        ' The right end mirrors the left, measured inward from the side member's outer right edge.
        ' Passing -1 reverses the quarter-pitch shift inside VM_Bild_zeichnen.
        Center.X = NewBasePnt.X - ScaleX * (M14.Ergebnisse.nVM_horizontal - 1) / 2 * Rand

        VM_Bild_zeichnen(M14, Center, Display, SrIndex, TempPen, Scale, d1_Gurt, Rand, aSA, -1)

        '---- Bemassung UNTEN
        If SelSr = True Then
            ' Right-end chain: the offset segment from the side member's edge to the beam end, and
            ' the end-distance segment to the outer group.
            If aVerst > 0 Then
                nIndex = Anz_Abb
                BemKetten(nIndex).NameOfTextBox = ""
                BemKetten(nIndex).BasePnt1.X = xKette_Verst0
                BemKetten(nIndex).BasePnt1.Y = yKette_Verst1
                BemKetten(nIndex).BasePnt2.X = xKette
                BemKetten(nIndex).BasePnt2.Y = yKette_Verst1

                BemKetten(nIndex).BemText = M14.Eingabe.aVerstaerkung.ToString("0.0")
                BemKetten(nIndex).Angle = 0
                BemKetten(nIndex).Distance = -PicScale * 0.75 * 24
                BemKetten(nIndex).AltPos = "R"c

                Anz_Abb = Anz_Abb + 1
            End If

            nIndex = Anz_Abb
            BemKetten(nIndex).NameOfTextBox = ""
            BemKetten(nIndex).BasePnt1.X = NewBasePnt.X
            BemKetten(nIndex).BasePnt1.Y = yKette_Verst1
            BemKetten(nIndex).BasePnt2.X = xKette_Verst0
            BemKetten(nIndex).BasePnt2.Y = yKette_Verst1

            BemKetten(nIndex).BemText = sstemp3
            BemKetten(nIndex).Angle = 0
            BemKetten(nIndex).Distance = -PicScale * 0.75 * 24
            BemKetten(nIndex).AltPos = "R"c

            Anz_Abb = Anz_Abb + 1
        End If

        '-------------------------

        '------------
        '2.Reihe UNTEN
        '------------
        NewBasePnt.X = xKette_Verst0 - ScaleX * (DistancePoints + Abst_v + Abst_h / 2)
        ' The inner group at the right end sits one DistancePoints further in.
        Center.X = NewBasePnt.X - ScaleX * (M14.Ergebnisse.nVM_horizontal - 1) / 2 * Rand

        VM_Bild_zeichnen(M14, Center, Display, SrIndex, TempPen, Scale, d1_Gurt, Rand, aSA, -1)


        '----- Bemassung
        If SelSr = True Then
            ' Ends at the start point of the previous segment. Its index is kept as the right end
            ' of the middle chain.
            nIndexEnd = Anz_Abb

            nIndex = Anz_Abb
            BemKetten(nIndex).NameOfTextBox = ""
            BemKetten(nIndex).BasePnt1.X = NewBasePnt.X
            BemKetten(nIndex).BasePnt1.Y = yKette_Verst1
            BemKetten(nIndex).BasePnt2 = BemKetten(Anz_Abb - 1).BasePnt1
            BemKetten(nIndex).BemText = sstemp4
            BemKetten(nIndex).Angle = 0
            BemKetten(nIndex).Distance = -PicScale * 0.75 * 24
            BemKetten(nIndex).AltPos = "L"c

            Anz_Abb = Anz_Abb + 1
        End If

        '----------------------------------------------------
        '----------- Bemassung der Schrauben im Holz ---------
        '----------------------------------------------------
        If SelSr Then
            ' Horizontal pitch chain below the first left group, at yMitte + hmax/2. Only the last
            ' segment carries text, so one label such as "3x2.0" describes the whole run.
            If M14.Eingabe.nVM = 2 Then '<------ Fuer Schraubenanzahl speziell 2 !!!
                ' Crossing pairs need 2*nSr_h - 1 half-pitch segments, because the rows are
                ' shifted a quarter pitch each way. Example: nSr_h=2 gives three segments of
                ' Abst_h.
                For i = 1 To 2 * M14.Ergebnisse.nVM_horizontal - 1 ' Fuer mehrere Schrauben horizontal
                    nIndex = Anz_Abb

                    BemKetten(nIndex).NameOfTextBox = ""
                    If i = 2 * M14.Ergebnisse.nVM_horizontal - 1 Then
                        ' The last segment starts at the first head (a quarter pitch beyond the
                        ' column centre), so it spans the full run under the label.
                        BemKetten(nIndex).BasePnt1.X = BasePnt_UAS.X - ScaleX * (((M14.Ergebnisse.nVM_horizontal - 1) / 2 + 0.25) * Rand)

                        If 2 * M14.Ergebnisse.nVM_horizontal - 1 = 1 Then
                            BemKetten(nIndex).BemText = Abst_h.ToString("0.0")
                        Else
                            BemKetten(nIndex).BemText = i.ToString("0") + "x" + Abst_h.ToString("0.0")
                        End If
                    Else
                        BemKetten(nIndex).BasePnt1.X = BasePnt_UAS.X - ScaleX * (((M14.Ergebnisse.nVM_horizontal - 1) / 2 + 0.25) * Rand - (i - 1) * Abst_h)
                        BemKetten(nIndex).BemText = ""
                    End If
                    BemKetten(nIndex).BasePnt1.Y = yMitte + ScaleY * hmax / 2

                    BemKetten(nIndex).BasePnt2.X = BasePnt_UAS.X - ScaleX * (((M14.Ergebnisse.nVM_horizontal - 1) / 2 + 0.25) * Rand - i * Abst_h)
                    BemKetten(nIndex).BasePnt2.Y = BemKetten(nIndex).BasePnt1.Y

                    BemKetten(nIndex).Angle = 0
                    BemKetten(nIndex).Distance = PicScale * 0.75 * 24
                    BemKetten(nIndex).AltPos = "R"c
                    Anz_Abb = Anz_Abb + 1
                Next
            ElseIf M14.Ergebnisse.nVM_horizontal > 1 Then
                ' Single screws per position need nSr_h - 1 segments of the full pitch Rand.
                For i = 1 To M14.Ergebnisse.nVM_horizontal - 1 ' Fuer mehrere Schrauben horizontal
                    nIndex = Anz_Abb

                    BemKetten(nIndex).NameOfTextBox = ""
                    If i = M14.Ergebnisse.nVM_horizontal - 1 Then
                        ' As with crossing pairs, the labelled last segment starts at the first
                        ' column and covers all pitches.
                        BemKetten(nIndex).BasePnt1.X = BasePnt_UAS.X - ScaleX * ((M14.Ergebnisse.nVM_horizontal - 1) / 2 * Rand)
                        If M14.Ergebnisse.nVM_horizontal - 1 = 1 Then
                            BemKetten(nIndex).BemText = Rand.ToString("0.0")
                        Else
                            BemKetten(nIndex).BemText = i.ToString("0") + "x" + Rand.ToString("0.0")
                        End If
                    Else
                        BemKetten(nIndex).BasePnt1.X = BasePnt_UAS.X - ScaleX * ((M14.Ergebnisse.nVM_horizontal - 1) / 2 * Rand - (i - 1) * Rand)
                        BemKetten(nIndex).BemText = ""
                    End If
                    BemKetten(nIndex).BasePnt1.Y = yMitte + ScaleY * hmax / 2
                    BemKetten(nIndex).BasePnt2.X = BasePnt_UAS.X - ScaleX * ((M14.Ergebnisse.nVM_horizontal - 1) / 2 * Rand - i * Rand)

                    BemKetten(nIndex).BasePnt2.Y = BemKetten(nIndex).BasePnt1.Y
                    BemKetten(nIndex).Angle = 0
                    BemKetten(nIndex).Distance = PicScale * 0.75 * 24
                    BemKetten(nIndex).AltPos = "R"c
                    Anz_Abb = Anz_Abb + 1
                Next
            End If
        End If

        ' Inclined screws in section. Each i gives one screw of a crossing pair. j numbers the
        ' screws, and each screw's crossing y at the joint is stored in Points(j).
        If M14.Eingabe.ALFA_Sr_GRAD < 90 Then
            For i = iFaktor1 To iFaktor2 Step 2
                j = j + 1

                '------------------------------------------
                '----- Unten
                '------------------------------------------
                If M14.Eingabe.RichtungVH = True Or M14.Eingabe.nBauteile = 2 Then
                    ' The head is moved back along the screw axis by the insertion depth: the
                    ' vertical part is Setztiefe*sin(alpha_Sr), and the horizontal part
                    ' Setztiefe*cos(alpha_Sr) is added to X.
                    NewBasePnt.Y = yMitte + ScaleY * i * (r - Setztiefe * Sin(Abs(alpha_Sr)))
                    Points(j).Y = yMitte + ScaleY * i * r

                    If M14.Eingabe.VerstaerkungHolz = True Or M14.Para.Stahl.Flachstahl Then
                        ' xBasis + 48*PicScale is the outer face of the left side member, and b1
                        ' is the joint. Going back from the joint by the shorter of b1 and
                        ' 0.5*h1*cot places the start on the outer face or on the half-height
                        ' line. Example: alpha_Sr=30 deg, h1=24, b1=6 gives min(6, 20.8) = 6, so
                        ' the screw starts at the outer face.
                        NewBasePnt.X = xBasis + PicScale * 1.5 * 32 + ScaleX * (b1 - Min(b1, 0.5 * h1 * IIf(alpha_Sr = CSng(PI / 2), 0, (1 / Tan(alpha_Sr)))) + Setztiefe * Cos(alpha_Sr))
                    Else
                        ' For a channel, the screw starts at the web, so at most the plate
                        ' thickness is stepped back from the joint.
                        NewBasePnt.X = xBasis + PicScale * 1.5 * 32 + ScaleX * (b1 - Min(t_Stahl, 0.5 * h1 * IIf(alpha_Sr = CSng(PI / 2), 0, (1 / Tan(alpha_Sr)))) + Setztiefe * Cos(alpha_Sr))
                    End If

                    '------- Schraubenabbildung ---------
                    draw_SchraubenAnsicht(Display, NewBasePnt, -i * alpha_Sr_GRAD, CDbl(lSr_LH * Scale), CDbl(d1_Gurt * Scale), FIRM, 1, ProductID, Scale)
                End If

                '------------------------------------------
                '----- Oben
                '------------------------------------------
                If M14.Eingabe.RichtungVH = False Or M14.Eingabe.nBauteile = 2 Then
                    ' With one side member, the upper screw enters from the main beam. It starts
                    ' the shorter of b2 and 0.5*h2*cot beyond the joint and points back at 180 -
                    ' alpha_Sr_GRAD.
                    If M14.Eingabe.nBauteile = 1 Then
                        NewBasePnt.Y = yMitte - ScaleY * i * (r - Setztiefe * Sin(Abs(alpha_Sr)))
                        Points(j).Y = yMitte - ScaleY * i * r

                        NewBasePnt.X = xBasis + PicScale * 1.5 * 32 + ScaleX * (b1 + Min(b2, 0.5 * h2 * IIf(alpha_Sr = CSng(PI / 2), 0, (1 / Tan(alpha_Sr)))) - Setztiefe * Cos(alpha_Sr))
                        draw_SchraubenAnsicht(Display, NewBasePnt, i * (180 - alpha_Sr_GRAD), CDbl(lSr_LH * Scale), CDbl(d1_Gurt * Scale), FIRM, 1, ProductID, Scale)

                    Else
                        ' With two side members, the mirrored screw starts at the outer face of
                        ' the right side member, 2*b1 + b2 from the left face.
                        NewBasePnt.X = xBasis + PicScale * 1.5 * 32 + ScaleX * (2 * b1 + b2 - Setztiefe * Cos(alpha_Sr))
                        '------- Schraubenabbildung ---------
                        draw_SchraubenAnsicht(Display, NewBasePnt, -i * (180 - alpha_Sr_GRAD), CDbl(lSr_LH * Scale), CDbl(d1_Gurt * Scale), FIRM, 1, ProductID, Scale)
                    End If
                End If

                Points(j).X = xBasis - PicScale * 16 - 2.05 * (1.5 * Abst_v + DistancePoints) * ScaleX
            Next

        Else 'Scherverbinder
            ' At 90 degrees the screws are horizontal. They start at the left outer face for
            ' timber and flat steel, and at the channel web for other steel. xAbstand is the
            ' distance to the mirrored screw that starts from the opposite outer face.
            If M14.Eingabe.VerstaerkungHolz = True Or M14.Para.Stahl.Flachstahl Then
                If M14.Eingabe.RichtungVH = True Or M14.Eingabe.nBauteile = 2 Then
                    NewBasePnt.X = xBasis + PicScale * 1.5 * 32
                    If M14.Eingabe.nBauteile = 1 Then
                        xAbstand = 0
                    Else
                        xAbstand = 2 * b1 + b2
                    End If

                ElseIf M14.Eingabe.nBauteile = 1 Then
                    NewBasePnt.X = xBasis + PicScale * 1.5 * 32 + ScaleX * (M14.Eingabe.nBauteile * b1 + b2)
                    xAbstand = 0
                Else
                    NewBasePnt.X = xBasis + PicScale * 1.5 * 32
                    xAbstand = 2 * b1 + b2
                End If
            Else
                ' The channel web starts b1 - t_Stahl right of the left face, and the mirrored web
                ' lies 2*t_Stahl + b2 further right.
                NewBasePnt.X = xBasis + PicScale * 1.5 * 32 + ScaleX * (b1 - t_Stahl)
                If M14.Eingabe.nBauteile = 1 Then
                    xAbstand = 0
                Else
                    xAbstand = 2 * t_Stahl + b2
                End If

            End If
            ' BasePnt_UAS is reused as the lowest screw row. This is safe only because the pitch
            ' chain that read its earlier value has already been built.
            BasePnt_UAS.X = NewBasePnt.X
            BasePnt_UAS.Y = ybemKette - ScaleY * Abst_vert

            For i = 1 To nVerst
                'Von Oben nach Unten
                NewBasePnt.X = BasePnt_UAS.X
                ' Y decreases with i, so the first row is Abst_vert above the beam bottom and each
                ' further row is aSA higher on the page.
                NewBasePnt.Y = BasePnt_UAS.Y - ScaleY * (i - 1) * aSA

                ' One side member gives one screw per row, pointing right (0) or left (180) by
                ' RichtungVH. Two side members give a facing pair xAbstand apart.
                If M14.Eingabe.nBauteile = 1 Then  '< ---- Fuer 2 Holz
                    If M14.Eingabe.RichtungVH = True Then
                        draw_SchraubenAnsicht(Display, NewBasePnt, 0, CDbl(lSr_LH * Scale), CDbl(d1_Gurt * Scale), FIRM, 1, ProductID, Scale)
                    Else
                        draw_SchraubenAnsicht(Display, NewBasePnt, 180, CDbl(lSr_LH * Scale), CDbl(d1_Gurt * Scale), FIRM, 1, ProductID, Scale)
                    End If

                Else ' fuer 3 Holz
                    draw_SchraubenAnsicht(Display, NewBasePnt, 0, CDbl(lSr_LH * Scale), CDbl(d1_Gurt * Scale), FIRM, 1, ProductID, Scale)

                    NewBasePnt.X = NewBasePnt.X + ScaleX * xAbstand

                    draw_SchraubenAnsicht(Display, NewBasePnt, 180, CDbl(lSr_LH * Scale), CDbl(d1_Gurt * Scale), FIRM, 1, ProductID, Scale)

                End If
            Next
        End If

        '-------------------------------------------------------
        '--- Bemassung zwischen den Schraubenreihen
        '-------------------------------------------------------
        If SelSr Then
            ' Middle chain, from the end of the left inner segment to the start of the right inner
            ' segment.
            nIndex = Anz_Abb

            BemKetten(nIndex).NameOfTextBox = ""
            BemKetten(nIndex).BasePnt1 = BemKetten(nIndexBegin).BasePnt2
            BemKetten(nIndex).BasePnt2 = BemKetten(nIndexEnd).BasePnt1

            ' Spacings not yet shown. With nVM_LH screws there are nVM_LH - 1 spacings, and two
            ' are drawn at each end. Example: 7 screws gives "4x57.1".
            BemKetten(nIndex).BemText = (nVM_LH - 3).ToString("0") + "x" + sstemp4
            BemKetten(nIndex).Angle = 0
            BemKetten(nIndex).Distance = -PicScale * 0.75 * 24

            BemKetten(nIndex).AltPos = "C"c
            Anz_Abb = Anz_Abb + 1
        End If

        Points(0).X = xBasis - PicScale * 16 - 2.05 * (1.5 * Abst_v + DistancePoints) * ScaleX
        Points(0).Y = yKette
        Points(j + 1).X = xBasis - PicScale * 16 - 2.05 * (1.5 * Abst_v + DistancePoints) * ScaleX
        Points(j + 1).Y = ybemKette

        If M14.Eingabe.RichtungVH = False Then
            PointTemp = Points(1)
            Points(1) = Points(M14.Eingabe.nVM)
            Points(M14.Eingabe.nVM) = PointTemp
        End If

        If SelSr Then
            nIndex = Anz_Abb
            BemKetten(nIndex).NameOfTextBox = ""
            ' Vertical chain at the main beam's left end, from the bottom edge to the first row.
            BemKetten(nIndex).BasePnt1.X = xKette_BU2
            BemKetten(nIndex).BasePnt1.Y = ybemKette

            BemKetten(nIndex).BasePnt2.X = xKette_BU2
            ' A single inclined screw with RichtungVH True has its crossing point in the upper
            ' half, so the first segment ends Abst_vert below the top and measures h2 - Abst_vert.
            If M14.Eingabe.ALFA_Sr_GRAD < 90 And M14.Eingabe.nVM = 1 And M14.Eingabe.RichtungVH = True Then
                BemKetten(nIndex).BasePnt2.Y = yKette + Scale * Abst_vert
                BemKetten(nIndex).BemText = (h2 - Abst_vert).ToString("0.0")
            Else
                BemKetten(nIndex).BasePnt2.Y = ybemKette - Scale * Abst_vert
                BemKetten(nIndex).BemText = Abst_vert.ToString("0.0")
            End If
            BemKetten(nIndex).Angle = 90
            BemKetten(nIndex).Distance = -PicScale * 0.75 * 24

            BemKetten(nIndex).AltPos = "L"c
            Anz_Abb = Anz_Abb + 1

            ' One segment per row pitch. Each starts at the previous end and rises by aSA.
            For j = 1 To nVerst - 1
                nIndex = Anz_Abb
                BemKetten(nIndex).NameOfTextBox = ""
                BemKetten(nIndex).BasePnt1 = BemKetten(Anz_Abb - 1).BasePnt2
                BemKetten(nIndex).BasePnt2.X = BemKetten(nIndex).BasePnt1.X
                BemKetten(nIndex).BasePnt2.Y = BemKetten(nIndex).BasePnt1.Y - Scale * aSA
                ' The last segment is stretched down to the first row, so it spans all pitches and
                ' alone carries the text. Example: nVerst=3, aSA=5 gives "2x5.0".
                If (j = nVerst - 1) Then
                    BemKetten(nIndex).BasePnt1.Y = ybemKette - Scale * Abst_vert
                    If nVerst = 2 Then
                        BemKetten(nIndex).BemText = aSA.ToString("0.0")
                    Else
                        BemKetten(nIndex).BemText = (nVerst - 1).ToString("0") + "x" + aSA.ToString("0.0")
                    End If
                Else
                    BemKetten(nIndex).BemText = ""
                End If
                BemKetten(nIndex).Angle = 90
                BemKetten(nIndex).Distance = -PicScale * 0.75 * 24

                BemKetten(nIndex).AltPos = "T"c
                Anz_Abb = Anz_Abb + 1
            Next

            ' Closing segment from the last row to the top edge. Example: h2=24, Abst_vert=7, two
            ' pitches of 5 give 7+10+7 = 24.
            nIndex = Anz_Abb
            BemKetten(nIndex).NameOfTextBox = ""
            BemKetten(nIndex).BasePnt1 = BemKetten(Anz_Abb - 1).BasePnt2
            BemKetten(nIndex).BasePnt2.X = xKette_BU2
            BemKetten(nIndex).BasePnt2.Y = yKette
            If M14.Eingabe.ALFA_Sr_GRAD < 90 And M14.Eingabe.nVM = 1 And M14.Eingabe.RichtungVH = False Then
                BemKetten(nIndex).BemText = (h2 - Abst_vert).ToString("0.0")
            Else
                BemKetten(nIndex).BemText = Abst_vert.ToString("0.0")
            End If
            BemKetten(nIndex).Angle = 90
            BemKetten(nIndex).Distance = -PicScale * 0.75 * 24

            BemKetten(nIndex).AltPos = "R"c
            Anz_Abb = Anz_Abb + 1
        End If

        ' Support triangles under both ends of the main beam. With an offset, the apex sits at the
        ' main beam's bottom edge. Otherwise it sits 0.15*hmax above the base line, the bottom of
        ' the tallest member.
        ReDim Points(2)
        Points(0).X = xKette_BU2

        If aVerst > 0 Then
            Points(0).Y = ybemKette
        Else
            Points(0).Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 0.15 * hmax
        End If
        ' Triangle half-width 0.09*hmax and height 0.15*hmax. ScaleX is used for Y as well, since
        ' both scales are equal.
        Points(1).X = Points(0).X + ScaleX * 0.15 * 0.6 * hmax
        Points(1).Y = Points(0).Y + ScaleX * 0.15 * hmax
        Points(2).X = Points(0).X - ScaleX * 0.15 * 0.6 * hmax
        Points(2).Y = Points(0).Y + ScaleX * 0.15 * hmax
        draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "222", MyColorBlack, MyColorBlack)

        ' The same triangle, moved to the main beam's right end.
        Points(0).X = xKette
        Points(1).X = Points(0).X + ScaleX * 0.15 * 0.6 * hmax
        Points(2).X = Points(0).X - ScaleX * 0.15 * 0.6 * hmax
        draw_Balkenabschnitt(Display, BasePnt_BU1, 0, Points, "222", MyColorBlack, MyColorBlack)

        '--Design horizontal Bemassung Lage1-------------------------------
        BemMas1.X = xKette_BU2
        BemMas1.Y = AusgabeTabulator.PageProperties.BruttoHeight - GrafikGrundeinstellungenClass.PicScale * 48 - ScaleY * 1.15 * hmax - 2.25 * PicScale * 24
        BemMas2.X = xKette_BU2 + ScaleX * (aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h)
        BemMas2.Y = BemMas1.Y

        ' Except for one firm code, the load is drawn in two parts over the two halves, leaving
        ' the 5 % gap. For that firm code, one load spans the whole beam from the left end to the
        ' right end.
        If FIRM <> "ELBETIA" Then
            If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
                draw_Streckenlast(Display, BemMas1, BemMas2, "Q"c, 0.5 * PicScale * 24, System.Drawing.Color.Gray, MyColorHighlight)
            Else
                draw_Streckenlast(Display, BemMas1, BemMas2, "Q"c, 0.5 * PicScale * 24, System.Drawing.Color.Gray, MyColorBlack)
            End If

            BemMas1.X = xKette_BU2 + ScaleX * 1.05 * (aVerst + (1.5 * Abst_v) + DistancePoints + ((nSr_h - 1) * Rand) + Abst_h)
            BemMas2.X = xKette
        Else
            BemMas2.X = xKette
        End If

        ' The load is highlighted while txt_g or txt_q is being edited.
        If NameOfCurTBox = "txt_g" Or NameOfCurTBox = "txt_q" Then
            draw_Streckenlast(Display, BemMas1, BemMas2, "Q"c, 0.5 * PicScale * 24, System.Drawing.Color.Gray, MyColorHighlight)
        Else
            draw_Streckenlast(Display, BemMas1, BemMas2, "Q"c, 0.5 * PicScale * 24, System.Drawing.Color.Gray, MyColorBlack)
        End If
        '----- Ende des Grundbildes----------------------------------------------
        draw_Bemassung(Display, NameOfCurTBox)
        ' The pen was replaced once for the screws; the earlier one was disposed at that point.
        TempPen.Dispose()
    End Sub

    ''' <summary>
    ''' Draws the heads of an nVerst by nSr_h grid. NewBasePnt is the top-left head, columns go
    ''' right at pitch a1 and rows go down at pitch a2, all multiplied by Scale. NewBasePnt is
    ''' passed ByVal, so the shifts below do not reach the caller.
    ''' </summary>
    Private Sub VM_Bild_zeichnen(ByVal M14 As StatikM14_Berechnung.StatikM14, ByVal NewBasePnt As PointF, ByVal Display As Graphics, ByVal SrIndex As Integer, ByVal CurPen As Pen, ByVal Scale As Single, ByVal d_Sr As Single, ByVal a1 As Single, ByVal a2 As Single, Optional ByVal RichtungsFaktor As Single = 1)
        Dim BasePnt As PointF
        Dim i As Integer, j As Integer, Points() As PointF
        Dim nVerst As Integer, nSr_h As Integer

        ' Clamped to 1 like in PaintGraphikM14, so that an empty result still draws one head.
        nVerst = M14.Ergebnisse.nVM_vertikal
        If nVerst = 0 Then nVerst = 1
        nSr_h = M14.Ergebnisse.nVM_horizontal
        If nSr_h = 0 Then nSr_h = 1

        ' For crossing pairs the grid is shifted back a quarter pitch, and the last row forward
        ' half a pitch. Example: a1=10, Scale=2 moves the rows 5 pixels one way and the last row 5
        ' pixels the other, reversed by RichtungsFaktor -1.
        If M14.Eingabe.ALFA_Sr_GRAD < 90 And M14.Eingabe.nVM = 2 Then
            NewBasePnt.X = NewBasePnt.X - RichtungsFaktor * 0.25 * Scale * a1
        End If
        For i = 1 To nVerst

            If i = nVerst And M14.Eingabe.ALFA_Sr_GRAD < 90 And M14.Eingabe.nVM = 2 Then
                NewBasePnt.X = NewBasePnt.X + RichtungsFaktor * 0.5 * Scale * a1
            End If

            ' BasePnt is rebuilt from NewBasePnt for every head, so the half-pitch shift of the
            ' last row applies to all its columns.
            For j = 1 To nSr_h
                BasePnt.X = NewBasePnt.X + (Scale * (j - 1) * a1)
                BasePnt.Y = NewBasePnt.Y + (Scale * (i - 1) * a2)

                ' Hexagon heads take their size from the list diameter of SrListe(SrIndex).
                If VM_TreeVerwaltenClass.SrListe(SrIndex).Kopfform = "Sechskantkopf" Then
                    ReDim Points(5)
                    get_PointsSechskant(BasePnt, VM_TreeVerwaltenClass.SrListe(SrIndex).d_1, Scale, Points)

                    Display.DrawPolygon(CurPen, Points)
                Else
                    ' Round heads are circles of radius d_Sr*Scale, using the passed diameter,
                    ' which is the placeholder value when no screw is selected.
                    Display.DrawEllipse(CurPen, (BasePnt.X - (d_Sr * Scale)), (BasePnt.Y - (d_Sr * Scale)), (2 * d_Sr * Scale), (2 * d_Sr * Scale))
                End If
            Next
        Next
    End Sub
End Class
