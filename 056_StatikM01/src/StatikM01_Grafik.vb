' Draws two dimensioned roof drawings with GDI+. PaintGraphikM01 draws an inclined section through
' rafter, boarding, insulation strip and batten, then a horizontal cut through two rafters.
' ProjektionZeichnen draws a plan of the roof surface split into strips and corner fields. Both
' routines convert input sizes to pixels with one scale factor, draw filled shapes through helpers
' from the imported graphics modules, then fill the shared GrafikGrundeinstellungenClass.BemKetten
' array and pass it to draw_Bemassung in one final call. Each routine re-dimensions BemKetten
' first, so the indices it writes must fit that size and no entry from an earlier drawing
' survives.
Imports GrafikGrundeinstellungen
Imports GrafikGrundeinstellungen.GrafikGrundeinstellungenClass
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil1
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil2
Imports GrafikGrundeinstellungen.GrafikGrundelementeBauteileTeil3
Imports MyColorEinstellungen
Imports Ausgabe.AusgabeTabulator

Public Class StatikM01_Grafik

  ''' <summary>
  ''' Shared by every instance and written only by InitialisizeCurPicBox. PaintGraphikM01 takes its
  ''' page size from PageProperties instead, so this field does not affect that drawing.
  ''' </summary>
  Private Shared PicBoxProperties As PrivatePropertiesOfPage

  Private _FIRM As String
  Private _StatikM_BerechnungObj As StatikM01_Berechnung

  Public Property StatikM_BerechnungObj() As StatikM01_Berechnung
    Get
      Return _StatikM_BerechnungObj
    End Get
    Set(ByVal value As StatikM01_Berechnung)
      ' The value must not be Nothing, because the next line reads its FIRM member at once.
      _StatikM_BerechnungObj = value
      ' FIRM is copied here, at assignment time. If the calculation object's FIRM changes later,
      ' this property does not follow until the object is assigned again.
      _FIRM = _StatikM_BerechnungObj.FIRM
    End Set
  End Property

  Public ReadOnly Property FIRM() As String
    Get
      Return _FIRM
    End Get
  End Property

  ''' <summary>
  ''' Draws the inclined layer section at the top left and the horizontal two-rafter cut near the
  ''' bottom, then fills five dimension entries. NameOfCurTBox is the name of the input box being
  ''' edited. It is used both to switch on placeholder sizes and to mark the matching dimension.
  ''' </summary>
  Public Shared Sub PaintGraphikM01(ByVal Display As Graphics, ByVal CurPara As StatikM01_Berechnung.StatikM01, ByVal NameOfCurTBox As String)

    Dim ShowLoads As Boolean = True

    Dim Width As Single
    Dim Height As Single

    Dim HTK As Single
    Dim BTK As Single
    Dim DN_WinkelGrad As Single
    Dim DN_Winkel As Single
    Dim Ueberstand As Single

    Dim dDae As Single
    Dim eSp As Single
    Dim tUK As Single

    Dim WidthProz As Single = 200
    Dim hGL As Single
    Dim bAuflager As Single = 16
    Dim bGL As Single
    Dim hAuflager As Single = 30
    Dim tKon As Single
    Dim Abstand As Single

    Dim bmasstab As String = "010000" 'Maßstab Rasterung

    Dim AnzahlMasstaebe As Integer
    Dim CurMasstabCount As Integer
    Dim Stelle As Integer
    Dim Zaehler As Integer

    Dim Rasterpoint As PointF
    Dim Schalung() As PointF
    Dim Daemmung() As PointF
    Dim Sparren() As PointF
    Dim Grundlatte() As PointF
    Dim Auflager() As PointF
    Dim CurPosPnt As PointF

    Dim Faktor As Single

    ' A zero thickness or spacing would collapse its layer, so the drawing uses fixed sizes
    ' instead. The dimension texts later still show the entered values, so a zero spacing is drawn
    ' 60 wide but labelled "0.0".
    If CurPara.Eingabe.d_Dae = 0 Then
      dDae = 12
    Else
      dDae = CurPara.Eingabe.d_Dae
    End If
    If CurPara.Eingabe.e_Sp = 0 Then
      eSp = 60
    Else
      eSp = CurPara.Eingabe.e_Sp
    End If
    ' The placeholder board thickness applies only while its own box is being edited. Otherwise a
    ' zero entry draws a zero-height layer.
    If NameOfCurTBox = "txt_t1UK" And CurPara.Eingabe.tUK1 = 0 Then
      tUK = 2
    Else
      tUK = CurPara.Eingabe.tUK1
    End If
    ' The batten placeholders apply only while one of the two batten boxes has focus. If only one
    ' value is zero, only that one is replaced.
    If (NameOfCurTBox = "txt_hGL" Or NameOfCurTBox = "txt_bGL") And (CurPara.Eingabe.bGL = 0 Or CurPara.Eingabe.hGL = 0) Then
      If CurPara.Eingabe.bGL = 0 Then
        bGL = 6
      Else
        bGL = CurPara.Eingabe.bGL
      End If
      If CurPara.Eingabe.hGL = 0 Then
        hGL = 4
      Else
        hGL = CurPara.Eingabe.hGL
      End If
    Else
      bGL = CurPara.Eingabe.bGL
      hGL = CurPara.Eingabe.hGL
    End If


    AnzahlMasstaebe = 1
    CurMasstabCount = 1
    Ueberstand = 250
    BTK = Ueberstand

    CurMasstabCount += 1
    ' A zero pitch is drawn at 35 degrees so the section still shows a slope. The angle label at
    ' the WinkelBemassung call prints the entered value, so it reads "0".
    If CurPara.Eingabe.DN_Grad = 0 Then
      DN_WinkelGrad = 35
      ShowLoads = False
    Else
      DN_WinkelGrad = CurPara.Eingabe.DN_Grad
    End If
    DN_Winkel = DN_WinkelGrad * Math.PI / 180
    tKon = 10
    ' The rafter is drawn twice as deep as it is wide in both views. tKon and HTK are fixed
    ' drawing sizes, not input values.
    HTK = 2 * tKon
    Dim Mindestmass As Single = 2

    ' ReDim without Preserve creates five fresh entries (0 to 4), clearing anything left by a
    ' previous drawing.
    ReDim GrafikGrundeinstellungenClass.BemKetten(4)

    Width = PageProperties.BruttoWidth   'Bruttoedingungen
    Height = PageProperties.BruttoHeight
    ' Faktor is the smallest of three fits. The first fits the inclined section's width with 10 %
    ' spare. The second fits its height. The third fits the height of both views stacked. Example
    ' at 35 degrees with layer stack 20 + 2 + 12 + 4 = 38: the denominators are about 266.9, 266.4
    ' and 191.0. On an 800 × 600 page that gives 3.00, 2.25 and 3.14, so Faktor is 2.25.
    Faktor = Math.Min(Width / (1.1 * ((HTK + tUK + dDae + hGL) * Math.Sin(DN_Winkel) + bAuflager + BTK * Math.Cos(DN_Winkel))), Math.Min(Height / (1.0 * (3 / 2 * hAuflager + (HTK + tUK + dDae + hGL) / Math.Cos(DN_Winkel) + BTK * Math.Tan(DN_Winkel))), Height / (1.0 * (3 / 2 * hAuflager + (HTK + tUK + dDae + hGL) * (1 + 1 / Math.Cos(DN_Winkel)) + 1.1 * (2 * tKon + eSp) * Math.Tan(DN_Winkel)))))


    Rasterpoint.X = 0
    Rasterpoint.Y = 0
    ReDim Sparren(3)
    ' Sparren(0) is the rafter's lower left corner. Its X leaves a 5 % margin plus room for half a
    ' post and for the layers leaning left over it. Its Y is chosen so that the top right corner
    ' of the batten layer lands exactly Faktor × 0.25 × hAuflager below the top edge.
    Sparren(0).X = 0.05 * Faktor * (bAuflager / 2 + BTK * Math.Cos(DN_Winkel) + (HTK + tUK + dDae + hGL) * Math.Sin(DN_Winkel)) + Faktor * (bAuflager / 2 + (HTK + tUK + dDae + hGL) * Math.Sin(DN_Winkel))
    Sparren(0).Y = Faktor * (0.25 * hAuflager + BTK * Math.Tan(DN_Winkel) + (HTK + tUK + dDae + hGL) / Math.Cos(DN_Winkel))
    ' Points 1 and 0 differ by the upward normal to a slope rising to the right, (−sin, −cos),
    ' because screen Y grows downward. Every layer below repeats this offset with its own
    ' thickness.
    Sparren(1).X = Sparren(0).X - Faktor * HTK * Math.Sin(DN_Winkel)
    Sparren(1).Y = Sparren(0).Y - Faktor * HTK * Math.Cos(DN_Winkel)
    Sparren(3).X = Sparren(0).X + Faktor * BTK
    Sparren(3).Y = Sparren(0).Y - Faktor * (BTK * Math.Tan(DN_Winkel))
    Sparren(2).X = Sparren(3).X
    ' The right end is cut vertically. The vertical rise is HTK / cos, which keeps the
    ' perpendicular thickness at HTK. The other layers use the same rule.
    Sparren(2).Y = Sparren(3).Y - Faktor * HTK / Math.Cos(DN_Winkel)
    draw_Balkenabschnitt(Display, Rasterpoint, 0, Sparren, "2222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)


    ' Schalung
    ReDim Schalung(3)
    ' PointF is a structure, so these assignments copy the corners. Each layer's bottom edge is
    ' the previous layer's top edge, and later changes to Sparren do not move the boarding.
    Schalung(0) = Sparren(1)
    Schalung(3) = Sparren(2)
    Schalung(1).X = Schalung(0).X - Faktor * tUK * Math.Sin(DN_Winkel)
    Schalung(1).Y = Schalung(0).Y - Faktor * tUK * Math.Cos(DN_Winkel)
    Schalung(2).X = Schalung(3).X
    Schalung(2).Y = Schalung(3).Y - Faktor * tUK / Math.Cos(DN_Winkel)
    draw_Balkenabschnitt(Display, Rasterpoint, 0, Schalung, "2222", ColorEinstellungen.MyColorTimberSchalung, ColorEinstellungen.MyColorBlack, False, 0)

    ' Daemmstreifen
    ReDim Daemmung(3)
    Daemmung(0) = Schalung(1)
    Daemmung(3) = Schalung(2)
    Daemmung(1).X = Daemmung(0).X - Faktor * dDae * Math.Sin(DN_Winkel)
    Daemmung(1).Y = Daemmung(0).Y - Faktor * dDae * Math.Cos(DN_Winkel)
    Daemmung(2).X = Daemmung(3).X
    Daemmung(2).Y = Daemmung(3).Y - Faktor * dDae / Math.Cos(DN_Winkel)
    draw_Daemmstreifen(Display, Rasterpoint, 0, Daemmung, "2222", ColorEinstellungen.MyColorInsulation, ColorEinstellungen.MyColorBlack)


    ' Grundlatte
    ReDim Grundlatte(3)
    Grundlatte(0) = Daemmung(1)
    Grundlatte(3) = Daemmung(2)
    Grundlatte(1).X = Grundlatte(0).X - Faktor * hGL * Math.Sin(DN_Winkel)
    Grundlatte(1).Y = Grundlatte(0).Y - Faktor * hGL * Math.Cos(DN_Winkel)
    Grundlatte(2).X = Grundlatte(3).X
    Grundlatte(2).Y = Grundlatte(3).Y - Faktor * hGL / Math.Cos(DN_Winkel)
    draw_Balkenabschnitt(Display, Rasterpoint, 0, Grundlatte, "2222", ColorEinstellungen.MyColorTimberSH, ColorEinstellungen.MyColorBlack, False, 0)

    ReDim Auflager(3)
    ' The loop draws a post at each end of the rafter piece. Abstand is added to CurPosPnt, which
    ' keeps accumulating: pass 1 adds 0, and pass 2 adds BTK along the slope, which reaches the
    ' right end.
    CurPosPnt = Sparren(0)
    Zaehler = 0
    For Stelle = 1 To 2
      ' And binds tighter than Or, so pass 1 always draws. Pass 2 draws only if the second
      ' character of bmasstab is "1". With Stelle limited to 2, no other character is ever read.
      If Stelle = 1 Or Stelle < Len(bmasstab) And CDbl(Mid(bmasstab, Stelle, 1)) = 1 Then
        Abstand = (Stelle - 1) * BTK
        CurPosPnt.X = CurPosPnt.X + Faktor * Abstand
        CurPosPnt.Y = CurPosPnt.Y - Faktor * Abstand * Math.Tan(DN_Winkel)
        ' The post's right edge sits bAuflager minus min(bAuflager / 2, Mindestmass / sin) to the
        ' right of the slope point. At 35 degrees that is 16 − 3.49 = 12.51, so 3.49 of the post
        ' lies left of the point. On flat slopes Mindestmass / sin grows large and the
        ' half-width cap applies.
        Auflager(0).X = CurPosPnt.X + Faktor * (bAuflager - Math.Min(bAuflager / 2, Mindestmass / Math.Sin(DN_Winkel)))
        Auflager(0).Y = CurPosPnt.Y
        ' Corners run top right, bottom right, bottom left, top left. The post is hAuflager high,
        ' hangs below the slope point and is bAuflager wide.
        Auflager(1).X = Auflager(0).X
        Auflager(1).Y = Auflager(0).Y + Faktor * hAuflager
        Auflager(2).X = Auflager(1).X - Faktor * bAuflager
        Auflager(2).Y = Auflager(1).Y
        Auflager(3).X = Auflager(2).X
        Auflager(3).Y = Auflager(2).Y - Faktor * hAuflager
        draw_Balkenabschnitt(Display, Rasterpoint, 0, Auflager, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)
      End If
    Next


    ' The angle arc is drawn at the rafter's lower left corner with radius half the rafter length.
    ' It is highlighted when the pitch box is being edited.
    If DN_Winkel <> 0 Or NameOfCurTBox = "txt_DN" Then
      WinkelBemassung(Display, Sparren(0), 0, DN_WinkelGrad, 0.5 * BTK * Faktor, CurPara.Eingabe.DN_Grad.ToString("0"), IIf(NameOfCurTBox = "txt_DN", ColorEinstellungen.MyColorHighlight, ColorEinstellungen.MyColorBlack))
    End If


    ' The horizontal cut goes right of the inclined section, with a 5 % gap, when there is room
    ' for 110 % of its width. Otherwise it is pushed left from the right page edge by that same
    ' width.
    If Width - Sparren(2).X > Faktor * 1.1 * (2 * tKon + eSp) Then
      CurPosPnt.X = Sparren(2).X + 0.05 * Faktor * (2 * tKon + eSp)
    Else
      CurPosPnt.X = Width - 1.1 * Faktor * (eSp + 2 * tKon)
    End If
    ' This is the baseline at 95 % of the page height. The bottoms of both rafters sit on it.
    CurPosPnt.Y = 0.95 * Height

    ' The two rafters are tKon wide and eSp apart centre to centre. The first centre is at
    ' CurPosPnt.X + tKon, which is where dimension 0 starts.
    Sparren(0).X = CurPosPnt.X + Faktor * tKon / 2
    Sparren(0).Y = CurPosPnt.Y
    Sparren(1).X = Sparren(0).X
    Sparren(1).Y = Sparren(0).Y - Faktor * HTK
    Sparren(2).X = Sparren(1).X + Faktor * tKon
    Sparren(2).Y = Sparren(1).Y
    Sparren(3).X = Sparren(2).X
    Sparren(3).Y = Sparren(1).Y + Faktor * HTK
    draw_Balkenabschnitt(Display, Rasterpoint, 0, Sparren, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

    ' From here CurPosPnt.Y marks the top of the rafters, which is the underside of the boarding.
    CurPosPnt.Y = Sparren(1).Y
    ' Only X changes, so the second rafter is the first one shifted by eSp.
    Sparren(0).X = Sparren(0).X + Faktor * eSp
    Sparren(1).X = Sparren(0).X
    Sparren(2).X = Sparren(1).X + Faktor * tKon
    Sparren(3).X = Sparren(2).X
    draw_Balkenabschnitt(Display, Rasterpoint, 0, Sparren, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

    ' The boarding is eSp + 2 × tKon wide, so it overhangs each rafter by tKon / 2.
    Schalung(0).X = CurPosPnt.X
    Schalung(0).Y = CurPosPnt.Y
    Schalung(1).X = Schalung(0).X
    Schalung(1).Y = Schalung(0).Y - Faktor * tUK
    Schalung(2).X = Schalung(1).X + Faktor * (eSp + 2 * tKon)
    Schalung(2).Y = Schalung(1).Y
    Schalung(3).X = Schalung(2).X
    Schalung(3).Y = Schalung(0).Y
    draw_Balkenabschnitt(Display, Rasterpoint, 0, Schalung, "2222", ColorEinstellungen.MyColorTimberSchalung, ColorEinstellungen.MyColorBlack, False, 0)

    ' Daemmstreifen
    Daemmung(0).X = CurPosPnt.X
    Daemmung(0).Y = Schalung(1).Y
    Daemmung(1).X = Daemmung(0).X
    Daemmung(1).Y = Daemmung(0).Y - Faktor * dDae
    Daemmung(2).X = Daemmung(1).X + Faktor * (eSp + 2 * tKon)
    Daemmung(2).Y = Daemmung(1).Y
    Daemmung(3).X = Daemmung(2).X
    Daemmung(3).Y = Daemmung(0).Y
    draw_Daemmstreifen(Display, Rasterpoint, 0, Daemmung, "2222", ColorEinstellungen.MyColorInsulation, ColorEinstellungen.MyColorBlack)

    ' Grundlatte
    Grundlatte(0).X = CurPosPnt.X + Faktor * (tKon - bGL / 2)
    ' The battens are bGL wide, centred over the rafter centres and eSp apart like the
    ' rafters.
    Grundlatte(0).Y = Daemmung(1).Y
    Grundlatte(1).X = Grundlatte(0).X
    Grundlatte(1).Y = Grundlatte(0).Y - Faktor * hGL
    Grundlatte(2).X = Grundlatte(1).X + Faktor * bGL
    Grundlatte(2).Y = Grundlatte(1).Y
    Grundlatte(3).X = Grundlatte(2).X
    Grundlatte(3).Y = Grundlatte(1).Y + Faktor * hGL

    draw_Balkenabschnitt(Display, Rasterpoint, 0, Grundlatte, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

    CurPosPnt.Y = Grundlatte(1).Y
    Grundlatte(0).X = Grundlatte(0).X + Faktor * eSp
    Grundlatte(1).X = Grundlatte(0).X
    Grundlatte(2).X = Grundlatte(1).X + Faktor * bGL
    Grundlatte(3).X = Grundlatte(2).X

    draw_Balkenabschnitt(Display, Rasterpoint, 0, Grundlatte, "2222", ColorEinstellungen.MyColorTimberHH, ColorEinstellungen.MyColorBlack, False, 0)

    ' Each entry pairs two base points with a label, an angle, an offset and the name of the input
    ' box it belongs to. Angle 0 entries run left to right from BasePnt1 to BasePnt2. Angle 90
    ' entries run from the lower point in BasePnt1 to the upper one in BasePnt2, as every vertical
    ' entry in this file does.
    CurMasstabCount = 0
    'Create new Massstab
    BemKetten(CurMasstabCount).NameOfTextBox = "txt_eSp"
    ' The spacing is measured between the rafter centres at batten-top height, so both ends line
    ' up with the batten centres.
    BemKetten(CurMasstabCount).BasePnt1.X = CurPosPnt.X + Faktor * tKon
    BemKetten(CurMasstabCount).BasePnt1.Y = Grundlatte(1).Y
    BemKetten(CurMasstabCount).BasePnt2.X = BemKetten(CurMasstabCount).BasePnt1.X + Faktor * eSp
    BemKetten(CurMasstabCount).BasePnt2.Y = Grundlatte(1).Y
    ' Labels use the entered values, not the placeholder sizes, so a placeholder-drawn layer is
    ' labelled 0.0.
    BemKetten(CurMasstabCount).BemText = CurPara.Eingabe.e_Sp.ToString("0.0")
    BemKetten(CurMasstabCount).Angle = 0
    BemKetten(CurMasstabCount).Distance = -36
    BemKetten(CurMasstabCount).AltPos = "L"c

    CurMasstabCount = 1
    'Create new Massstab
    BemKetten(CurMasstabCount).NameOfTextBox = "txt_t1UK"
    ' This is the left edge of the horizontal boarding, bottom to top.
    BemKetten(CurMasstabCount).BasePnt1 = Schalung(0)
    BemKetten(CurMasstabCount).BasePnt2 = Schalung(1)
    BemKetten(CurMasstabCount).BemText = CurPara.Eingabe.tUK1.ToString("0.0")
    BemKetten(CurMasstabCount).Angle = 90
    BemKetten(CurMasstabCount).Distance = -24
    BemKetten(CurMasstabCount).AltPos = "L"c

    CurMasstabCount = 2
    'Create new Massstab
    BemKetten(CurMasstabCount).NameOfTextBox = "txt_d_Dae"
    BemKetten(CurMasstabCount).BasePnt1 = Daemmung(0)
    BemKetten(CurMasstabCount).BasePnt2 = Daemmung(1)
    BemKetten(CurMasstabCount).BemText = CurPara.Eingabe.d_Dae.ToString("0.0")
    BemKetten(CurMasstabCount).Angle = 90
    BemKetten(CurMasstabCount).Distance = -24
    BemKetten(CurMasstabCount).AltPos = "C"c


    CurMasstabCount = 3
    'Create new Massstab
    BemKetten(CurMasstabCount).NameOfTextBox = "txt_bGL"
    ' Measures the batten height on the left boarding edge and prints hGL. It is keyed to the box
    ' name txt_bGL.
    BemKetten(CurMasstabCount).BasePnt1.X = CurPosPnt.X
    BemKetten(CurMasstabCount).BasePnt1.Y = Grundlatte(0).Y
    BemKetten(CurMasstabCount).BasePnt2.X = CurPosPnt.X
    BemKetten(CurMasstabCount).BasePnt2.Y = Grundlatte(1).Y
    BemKetten(CurMasstabCount).BemText = CurPara.Eingabe.hGL.ToString("0.0")
    BemKetten(CurMasstabCount).Angle = 90
    BemKetten(CurMasstabCount).Distance = -24
    BemKetten(CurMasstabCount).AltPos = "R"c


    CurMasstabCount = 4
    'Create new Massstab
    BemKetten(CurMasstabCount).NameOfTextBox = "txt_hGL"
    ' Measures the width across the top of the left batten and prints bGL. It is keyed to txt_hGL.
    BemKetten(CurMasstabCount).BasePnt1 = Grundlatte(1)
    BemKetten(CurMasstabCount).BasePnt2 = Grundlatte(2)
    BemKetten(CurMasstabCount).BemText = CurPara.Eingabe.bGL.ToString("0.0")
    BemKetten(CurMasstabCount).Angle = 0
    BemKetten(CurMasstabCount).Distance = -18
    BemKetten(CurMasstabCount).AltPos = "L"c

    ' Must come after all five entries are filled, because the dimensions are drawn from BemKetten
    ' in this single call.
    draw_Bemassung(Display, NameOfCurTBox)

  End Sub

  ''' <summary>
  ''' Copies the control's client size into the shared properties, with the borders covering the
  ''' whole client area.
  ''' </summary>
  Private Shared Sub InitialisizeCurPicBox(ByVal PicBox As PictureBox)

    PicBoxProperties.BruttoWidth = PicBox.ClientSize.Width
    PicBoxProperties.BruttoHeight = PicBox.ClientSize.Height
    PicBoxProperties.BorderLeft = 0
    PicBoxProperties.BorderRight = PicBox.ClientSize.Width
    PicBoxProperties.BorderTop = 0
    PicBoxProperties.BorderBottom = PicBox.ClientSize.Height
  End Sub

  ''' <summary>
  ''' Draws the plan of the roof surface, starting at pixel (DGRand, 48). The eave length is drawn
  ''' across and DachLaenge down. The roof is split into light grey edge strips and dark grey corner
  ''' fields, then ten or twelve dimension entries are filled and drawn.
  ''' </summary>
  Public Shared Sub ProjektionZeichnen(ByVal CurDisplay As Graphics, _
                                       ByVal CurPicBox As PictureBox, _
                                       ByVal M01 As StatikM01_Berechnung.StatikM01, _
                                       ByVal FIRM As String)
    Dim Stroke As Pen
    Dim myBrushFrontSdp As Brush
    Dim myBrushBackSp As Brush
    Dim DachLaenge As Single

    Stroke = New Pen(Color.Black, 2)
    myBrushFrontSdp = New SolidBrush(Color.FromArgb(150, 150, 150))
    myBrushBackSp = New SolidBrush(Color.FromArgb(220, 220, 220))

    ' A saddle roof needs twelve entries, because indices 10 and 11 dimension the ridge strips.
    ' Other roofs need ten. For two specific FIRM values, the plan length covers twice L_Sp.
    If M01.Eingabe.SattelDach Then
      ReDim GrafikGrundeinstellungenClass.BemKetten(11)
      If FIRM = "MELLENIA" Or FIRM = "VELRETIX" Then
        DachLaenge = 2 * M01.Eingabe.L_Sp
      Else
        DachLaenge = M01.Eingabe.L_Sp
      End If
    Else
      ReDim GrafikGrundeinstellungenClass.BemKetten(9)
      DachLaenge = M01.Eingabe.L_Sp
    End If


    Dim MaxWidth As Single = 522
    Dim MaxHeight As Single = 476
    Dim GraphScale As Single

    Dim DGRand As Single = 57

    ' Calculate base data for picture
    If M01.Berechnung.LTraufe = 0 Or M01.Eingabe.L_Sp = 0 Then Exit Sub

    ' The scale is the smaller of the two fits into a 522 × 476 area. Example: LTraufe 1000 and
    ' DachLaenge 800 give 0.522 and 0.595, so 0.522 is used and the plan is 522 × 417.6.
    Dim WidthScale As Single = MaxWidth / M01.Berechnung.LTraufe
    Dim HeightScale As Single = MaxHeight / DachLaenge
    GraphScale = Math.Min(WidthScale, HeightScale)

    WidthScale = GraphScale
    HeightScale = GraphScale

    ' This is a shared setting. It is reset to 1 here, before draw_Bemassung runs.
    GrafikGrundeinstellungenClass.PicScale = 1

    CurDisplay.DrawRectangle(Stroke, DGRand, 48, M01.Berechnung.LTraufe * GraphScale, DachLaenge * GraphScale)

    Dim ZS As Integer
    'Create new Massstab

    ZS = 0

    ' Labels are the lengths divided by 100 with two decimals. For example, 1000 becomes "10.00".
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt1.X = DGRand
    BemKetten(ZS).BasePnt1.Y = 48
    BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X + M01.Berechnung.LTraufe * GraphScale
    BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y
    BemKetten(ZS).BemText = (M01.Berechnung.LTraufe / 100).ToString("0.00")
    BemKetten(ZS).Angle = 0
    BemKetten(ZS).Distance = -24
    BemKetten(ZS).AltPos = "C"c

    ZS = 1
    'Create new Massstab
    BemKetten(ZS).NameOfTextBox = ""
    ' The length dimension runs up the left edge, from the bottom left corner to the top left
    ' corner.
    BemKetten(ZS).BasePnt2 = BemKetten(0).BasePnt1
    BemKetten(ZS).BasePnt1.X = BemKetten(ZS).BasePnt2.X
    BemKetten(ZS).BasePnt1.Y = BemKetten(ZS).BasePnt2.Y + DachLaenge * GraphScale
    BemKetten(ZS).BemText = (DachLaenge / 100).ToString("0.00")
    BemKetten(ZS).Angle = 90
    BemKetten(ZS).Distance = -24
    BemKetten(ZS).AltPos = "C"c

    ' These are the a1-deep strips along the top and bottom edges. Each is inset by a4 from both
    ' ends, which leaves room for the corner fields.
    CurDisplay.DrawRectangle(Stroke, DGRand + M01.Berechnung.a4 * GraphScale, 48, (M01.Berechnung.LTraufe - 2 * M01.Berechnung.a4) * GraphScale, M01.Berechnung.a1 * GraphScale)
    CurDisplay.FillRectangle(myBrushBackSp, DGRand + M01.Berechnung.a4 * GraphScale, 48, (M01.Berechnung.LTraufe - 2 * M01.Berechnung.a4) * GraphScale, M01.Berechnung.a1 * GraphScale)
    CurDisplay.DrawRectangle(Stroke, DGRand + M01.Berechnung.a4 * GraphScale, 48 + (DachLaenge - M01.Berechnung.a1) * GraphScale, (M01.Berechnung.LTraufe - 2 * M01.Berechnung.a4) * GraphScale, M01.Berechnung.a1 * GraphScale)
    CurDisplay.FillRectangle(myBrushBackSp, DGRand + M01.Berechnung.a4 * GraphScale, 48 + (DachLaenge - M01.Berechnung.a1) * GraphScale, (M01.Berechnung.LTraufe - 2 * M01.Berechnung.a4) * GraphScale, M01.Berechnung.a1 * GraphScale)

    ' Entries 2 and 3 both start at the bottom left corner. Their offsets differ (24 and 48), so
    ' a3 and a4 sit on separate rows. Entries 4 and 5 mirror them at the right end.
    ZS = 2
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt1.X = DGRand
    BemKetten(ZS).BasePnt1.Y = 48 + DachLaenge * GraphScale
    BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X + M01.Berechnung.a3 * GraphScale
    BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y
    BemKetten(ZS).BemText = (M01.Berechnung.a3 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 0
    BemKetten(ZS).Distance = 24
    BemKetten(ZS).AltPos = "C"c

    ZS = 3
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt1.X = DGRand
    BemKetten(ZS).BasePnt1.Y = 48 + DachLaenge * GraphScale
    BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X + M01.Berechnung.a4 * GraphScale
    BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y
    BemKetten(ZS).BemText = (M01.Berechnung.a4 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 0
    BemKetten(ZS).Distance = 48
    BemKetten(ZS).AltPos = "C"c

    ZS = 4
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt1.X = DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a3) * GraphScale
    BemKetten(ZS).BasePnt1.Y = 48 + DachLaenge * GraphScale
    BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X + M01.Berechnung.a3 * GraphScale
    BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y
    BemKetten(ZS).BemText = (M01.Berechnung.a3 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 0
    BemKetten(ZS).Distance = 24
    BemKetten(ZS).AltPos = "C"c

    ZS = 5
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt1.X = DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a4) * GraphScale
    BemKetten(ZS).BasePnt1.Y = 48 + DachLaenge * GraphScale
    BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X + M01.Berechnung.a4 * GraphScale
    BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y
    BemKetten(ZS).BemText = (M01.Berechnung.a4 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 0
    BemKetten(ZS).Distance = 48
    BemKetten(ZS).AltPos = "C"c

    If M01.Eingabe.SattelDach Then

      ' Two a1-deep strips, one on each side of the ridge line at DachLaenge / 2, across the full
      ' width.
      CurDisplay.DrawRectangle(Stroke, DGRand, 48 + (DachLaenge / 2 - M01.Berechnung.a1) * GraphScale, M01.Berechnung.LTraufe * GraphScale, M01.Berechnung.a1 * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand, 48 + (DachLaenge / 2 - M01.Berechnung.a1) * GraphScale, M01.Berechnung.LTraufe * GraphScale, M01.Berechnung.a1 * GraphScale)
      CurDisplay.DrawRectangle(Stroke, DGRand, 48 + DachLaenge / 2 * GraphScale, M01.Berechnung.LTraufe * GraphScale, M01.Berechnung.a1 * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand, 48 + DachLaenge / 2 * GraphScale, M01.Berechnung.LTraufe * GraphScale, M01.Berechnung.a1 * GraphScale)
      ' The a3-wide side strips are split at the ridge. Each half starts a2 in from its eave and
      ' stops a1 short of the ridge. The upper half spans from a2 to a2 + (DachLaenge / 2 − a1 −
      ' a2) = DachLaenge / 2 − a1.
      CurDisplay.DrawRectangle(Stroke, DGRand, 48 + (M01.Berechnung.a2) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand, 48 + (M01.Berechnung.a2) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)
      CurDisplay.DrawRectangle(Stroke, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a3) * GraphScale, 48 + M01.Berechnung.a2 * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a3) * GraphScale, 48 + M01.Berechnung.a2 * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)

      ' The lower halves start at DachLaenge / 2 + a1 and end at DachLaenge − a2, leaving the
      ' corner height a2 free.
      CurDisplay.DrawRectangle(Stroke, DGRand, 48 + (DachLaenge / 2 + M01.Berechnung.a1) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand, 48 + (DachLaenge / 2 + M01.Berechnung.a1) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)
      CurDisplay.DrawRectangle(Stroke, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a3) * GraphScale, 48 + (DachLaenge / 2 + M01.Berechnung.a1) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a3) * GraphScale, 48 + (DachLaenge / 2 + M01.Berechnung.a1) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge / 2 - M01.Berechnung.a1 - M01.Berechnung.a2) * GraphScale)

      ' Neue Masz- Kette beginnen anStelle 7

      ZS = 6
      ' This is written again with the same values after the If block.
      BemKetten(ZS).NameOfTextBox = ""
      BemKetten(ZS).BasePnt1.X = DGRand + M01.Berechnung.LTraufe * GraphScale
      BemKetten(ZS).BasePnt1.Y = 48 + DachLaenge * GraphScale
      BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X
      BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y - M01.Berechnung.a1 * GraphScale
      BemKetten(ZS).BemText = (M01.Berechnung.a1 / 100).ToString("0.00")
      BemKetten(ZS).Angle = 90
      BemKetten(ZS).Distance = 24
      BemKetten(ZS).AltPos = "C"c

      ' Indices 10 and 11 are written only in this branch, where the array was sized with 12
      ' entries. They measure the ridge strips: 10 goes from DachLaenge / 2 + a1 up to the ridge,
      ' and 11 goes from the ridge up by a1.
      ZS = 10
      BemKetten(ZS).NameOfTextBox = ""
      BemKetten(ZS).BasePnt1.X = DGRand + M01.Berechnung.LTraufe * GraphScale
      BemKetten(ZS).BasePnt1.Y = 48 + (DachLaenge / 2 + M01.Berechnung.a1) * GraphScale
      BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X
      BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y - M01.Berechnung.a1 * GraphScale
      BemKetten(ZS).BemText = (M01.Berechnung.a1 / 100).ToString("0.00")
      BemKetten(ZS).Angle = 90
      BemKetten(ZS).Distance = 24
      BemKetten(ZS).AltPos = "C"c

      ZS = 11
      BemKetten(ZS).NameOfTextBox = ""
      BemKetten(ZS).BasePnt1.X = DGRand + M01.Berechnung.LTraufe * GraphScale
      BemKetten(ZS).BasePnt1.Y = 48 + (DachLaenge / 2) * GraphScale
      BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X
      BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y - M01.Berechnung.a1 * GraphScale
      BemKetten(ZS).BemText = (M01.Berechnung.a1 / 100).ToString("0.00")
      BemKetten(ZS).Angle = 90
      BemKetten(ZS).Distance = 24
      BemKetten(ZS).AltPos = "C"c

    Else

      ' Without a ridge, each side strip runs from a2 to DachLaenge − a2, a height of DachLaenge −
      ' 2 × a2.
      CurDisplay.DrawRectangle(Stroke, DGRand, 48 + (M01.Berechnung.a2) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge - 2 * M01.Berechnung.a2) * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand, 48 + (M01.Berechnung.a2) * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge - 2 * M01.Berechnung.a2) * GraphScale)
      CurDisplay.DrawRectangle(Stroke, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a3) * GraphScale, 48 + M01.Berechnung.a2 * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge - 2 * M01.Berechnung.a2) * GraphScale)
      CurDisplay.FillRectangle(myBrushBackSp, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a3) * GraphScale, 48 + M01.Berechnung.a2 * GraphScale, M01.Berechnung.a3 * GraphScale, (DachLaenge - 2 * M01.Berechnung.a2) * GraphScale)

    End If
    ' The a4 × a2 corner fields are drawn and filled last, so the dark fill covers any strip drawn
    ' across those areas.
    CurDisplay.DrawRectangle(Stroke, DGRand, 48, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)
    CurDisplay.DrawRectangle(Stroke, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a4) * GraphScale, 48, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)
    CurDisplay.DrawRectangle(Stroke, DGRand, 48 + (DachLaenge - M01.Berechnung.a2) * GraphScale, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)
    CurDisplay.DrawRectangle(Stroke, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a4) * GraphScale, 48 + (DachLaenge - M01.Berechnung.a2) * GraphScale, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)


    CurDisplay.FillRectangle(myBrushFrontSdp, DGRand, 48, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)
    CurDisplay.FillRectangle(myBrushFrontSdp, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a4) * GraphScale, 48, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)
    CurDisplay.FillRectangle(myBrushFrontSdp, DGRand, 48 + (DachLaenge - M01.Berechnung.a2) * GraphScale, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)
    CurDisplay.FillRectangle(myBrushFrontSdp, DGRand + (M01.Berechnung.LTraufe - M01.Berechnung.a4) * GraphScale, 48 + (DachLaenge - M01.Berechnung.a2) * GraphScale, M01.Berechnung.a4 * GraphScale, M01.Berechnung.a2 * GraphScale)

    ' Right-edge dimensions from the bottom corner: 6 measures a1 and 7 measures a2. Their offsets
    ' are 24 and 48.
    ZS = 6
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt1.X = DGRand + M01.Berechnung.LTraufe * GraphScale
    BemKetten(ZS).BasePnt1.Y = 48 + DachLaenge * GraphScale
    BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X
    BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y - M01.Berechnung.a1 * GraphScale
    BemKetten(ZS).BemText = (M01.Berechnung.a1 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 90
    BemKetten(ZS).Distance = 24
    BemKetten(ZS).AltPos = "C"c

    ZS = 7
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt1.X = DGRand + M01.Berechnung.LTraufe * GraphScale
    BemKetten(ZS).BasePnt1.Y = 48 + DachLaenge * GraphScale
    BemKetten(ZS).BasePnt2.X = BemKetten(ZS).BasePnt1.X
    BemKetten(ZS).BasePnt2.Y = BemKetten(ZS).BasePnt1.Y - M01.Berechnung.a2 * GraphScale
    BemKetten(ZS).BemText = (M01.Berechnung.a2 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 90
    BemKetten(ZS).Distance = 48
    BemKetten(ZS).AltPos = "C"c

    ' Entries 8 and 9 repeat a1 and a2 from the top corner. BasePnt2 is set first at the top and
    ' BasePnt1 is derived below it.
    ZS = 8
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt2.X = DGRand + M01.Berechnung.LTraufe * GraphScale
    BemKetten(ZS).BasePnt2.Y = 48
    BemKetten(ZS).BasePnt1.X = BemKetten(ZS).BasePnt2.X
    BemKetten(ZS).BasePnt1.Y = BemKetten(ZS).BasePnt2.Y + M01.Berechnung.a1 * GraphScale
    BemKetten(ZS).BemText = (M01.Berechnung.a1 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 90
    BemKetten(ZS).Distance = 24
    BemKetten(ZS).AltPos = "C"c

    ZS = 9
    BemKetten(ZS).NameOfTextBox = ""
    BemKetten(ZS).BasePnt2.X = DGRand + M01.Berechnung.LTraufe * GraphScale
    BemKetten(ZS).BasePnt2.Y = 48
    BemKetten(ZS).BasePnt1.X = BemKetten(ZS).BasePnt2.X
    BemKetten(ZS).BasePnt1.Y = BemKetten(ZS).BasePnt2.Y + M01.Berechnung.a2 * GraphScale
    BemKetten(ZS).BemText = (M01.Berechnung.a2 / 100).ToString("0.00")
    BemKetten(ZS).Angle = 90
    BemKetten(ZS).Distance = 48
    BemKetten(ZS).AltPos = "C"c

    ' An empty name matches none of the entries, which all use "", except that every entry also
    ' has "" as its name.
    draw_Bemassung(CurDisplay, "")


  End Sub

End Class
