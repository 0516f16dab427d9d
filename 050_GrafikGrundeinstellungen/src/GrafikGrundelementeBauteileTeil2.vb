' Draws 2D side views of fasteners onto a GDI+ Graphics: a screw with a head, a shank and slanted
' thread ticks, a connector with two shanks, and the corner points of a hexagon. The public screw
' entry turns VM_Index into an SrListe entry or Nothing and hands it to draw_Schraube.
' draw_Schraube first derives the head shape, the head proportions and the tick rules, either from
' the FIRM string or from that definition. It then draws in a local frame translated to the
' insertion point and rotated by GradAngle. Both drawing routines save the caller's
' Graphics.Transform on entry, restore it before returning, and dispose the pen they create.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports StatikStrukturenDefinieren
Imports VMTreeVerwalten.VM_TreeVerwaltenClass

Public Class GrafikGrundelementeBauteileTeil2

    'mit der Angabe von VM_Index wird signalisiert, dass die Detailzeichnung auf der Basis 
    'der Schraubendefinition aus der VM_Tabelle zu zeichnen ist.

    Public Shared Sub draw_SchraubenAnsicht(ByRef Graph As Graphics, ByVal InsPnt As System.Drawing.PointF, _
                                            ByVal GradAngle As Double, ByVal L As Double, ByVal d As Double, ByVal FIRM As String, _
                                            Optional ByVal AnteilSichtbar As Single = 1, _
                                            Optional ByVal VM_Index As Integer = -1, _
                                            Optional ByVal CurScale As Single = 1)
        ' A VM_Index of -1 passes Nothing, so draw_Schraube uses only the FIRM presets. Any other
        ' value must be a valid SrListe index. CurScale is passed through unchanged.
        draw_Schraube(Graph, InsPnt, GradAngle, L, d, FIRM, AnteilSichtbar, If(VM_Index = -1, Nothing, CObj(SrListe(VM_Index))), CurScale)
    End Sub

    ''' <summary>
    ''' VM is the fastener's definition (an SrListe entry or a TypeConnector), or Nothing.
    ''' </summary>
    Friend Shared Sub draw_Schraube(ByRef Graph As Graphics, ByVal InsPnt As System.Drawing.PointF, _
                                    ByVal GradAngle As Double, ByVal L As Double, ByVal d As Double, ByVal FIRM As String, _
                                    ByVal AnteilSichtbar As Single, ByVal VM As Object, ByVal CurScale As Single)

        Dim bFreigeschnitten As Boolean
        Dim ShankFactor1 As Single, ShankFactor2 As Single
        Dim Side As Integer
        Dim isZeichneKopf As Boolean
        Dim isZeichneGewinde As Boolean
        Dim PenForThread As Pen
        ' HeadPnts is reused. It holds the head outline first and is then redimensioned for the
        ' shank outline, whose first point also bounds the tick loop.
        Dim HeadPnts(0) As PointF, xForth As Single, xBack As Single, gInitMatrix As Drawing2D.Matrix

        PenForThread = New Pen(Color.Black)

        ' The drawing below resets and replaces the transform, so the caller's transform is saved
        ' here and reinstated at the end.
        gInitMatrix = Graph.Transform

        If VM Is Nothing Then
            ' These are the presets used when no definition is given. A FIRM that matches none of
            ' these branches leaves every flag False, Side at 0 and both factors at 0. The result
            ' is a zero-sized Zylinderkopf, a shank starting at x = 0 and no ticks.
            If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "BERNER" Or FIRM = "FINNFOREST" Or FIRM = "FINNFORESTMERK" Or FIRM = "UNIFIX" Then
                isZeichneKopf = True
                isZeichneGewinde = False
                bFreigeschnitten = False
                Side = 0
                ShankFactor1 = 2.5
                ShankFactor2 = 0.75
            ElseIf FIRM = "SOLLAVO" Then
                isZeichneKopf = True
                isZeichneGewinde = False
                bFreigeschnitten = True
                Side = 1
                ShankFactor1 = 1.5
                ShankFactor2 = 0.75
            ElseIf FIRM = "PRIROTO" Then
                isZeichneKopf = False
                isZeichneGewinde = False
                bFreigeschnitten = False
                Side = 1
                ShankFactor1 = 0.75
                ShankFactor2 = 1
            End If
        Else
            'VM IsNot Nothing

            'Kopfform
            Select Case VM.KopfformID
                ' VM is late-bound, so KopfformID, VM_Grp, k, d_1, d_k, bKopf, l_s and b are
                ' looked up on the object at run time. Side is 0 for Zylinderkopf, 1 for
                ' Senkfräskopf, Senkkopf and any unlisted text, 2 for Scheibenkopf, 3 for
                ' Sechskantkopf and 4 for Pan Head.
                Case "Zylinderkopf"
                    Side = 0
                Case "Senkfräskopf", "Senkkopf"
                    Side = 1
                Case "Scheibenkopf"
                    Side = 2
                Case "Sechskantkopf"
                    Side = 3
                Case "Pan Head"
                    Side = 4
                Case Else
                    Side = 1
            End Select

            'spezielle Anpassung nach Priroto
            If FIRM = "PRIROTO" And ((VM.VM_Grp <> 5) Or VM.k = 0) Then
                ' For PRIROTO the fixed proportions replace the definition's head sizes only when
                ' VM_Grp is not 5 or k is 0. Otherwise the head is scaled from the definition like
                ' any other FIRM.
                Side = 1
                ShankFactor1 = 0.75
                ShankFactor2 = 1
            Else
                ' Head length and head half-height are expressed as multiples of the drawing
                ' diameter d. Example: k = 6, d_1 = 8 and d_k = 16 give factors 0.75 and 1, so
                ' with d = 8 the head is 6 long and 16 high.
                ShankFactor1 = VM.k / VM.d_1
                ShankFactor2 = 0.5 * VM.d_k / VM.d_1
            End If


            ' bKopf chooses where ticks go. A value of 0 sets isZeichneGewinde, which puts ticks
            ' only beyond the unthreaded part. A value equal to l_s leaves both flags False, which
            ' puts ticks along the whole visible shank. Any other value skips the band from 40 to
            ' 60 percent of L.
            If VM.bKopf = 0 Then
                isZeichneGewinde = True
                bFreigeschnitten = False
            ElseIf VM.bKopf = VM.l_s Then
                bFreigeschnitten = False
                isZeichneGewinde = False
            Else
                bFreigeschnitten = True
                isZeichneGewinde = False
            End If

            'Gewinde
            isZeichneKopf = True
            ' A b of 0 switches off all ticks. isZeichneKopf only gates the tick loop below; the
            ' head outline is drawn for every Side.
            If VM.b = 0 Then
                isZeichneKopf = False
                isZeichneGewinde = False
                bFreigeschnitten = False
            End If
        End If

        With Graph
            ' Resetting first means the caller's transform is ignored while drawing. The local
            ' frame has its origin at InsPnt and its x-axis turned by GradAngle degrees, and the
            ' screw runs toward +x.
            .ResetTransform()
            .TranslateTransform(InsPnt.X, InsPnt.Y)
            .RotateTransform(GradAngle)

            'Kopf
            Select Case Side
                Case 0 'Zylinderkopf 

                    ' The Zylinderkopf is a rectangle from x = 0 to ShankFactor1*d with y =
                    ' ±ShankFactor2*d, so the head starts at InsPnt.
                    ReDim HeadPnts(3)
                    HeadPnts(0).X = 0
                    HeadPnts(0).Y = ShankFactor2 * d
                    HeadPnts(1).X = ShankFactor1 * d
                    HeadPnts(1).Y = HeadPnts(0).Y
                    HeadPnts(2).X = HeadPnts(1).X
                    HeadPnts(2).Y = -ShankFactor2 * d
                    HeadPnts(3).X = HeadPnts(0).X
                    HeadPnts(3).Y = HeadPnts(2).Y


                Case 1 'Senkkopf 

                    ' The countersunk outline is flat at half-height ShankFactor2*d for the first
                    ' half of the head length. It then tapers to the shank half-width 0.5*d at x =
                    ' ShankFactor1*d. Example SOLLAVO (1.5, 0.75) with d = 8: (0,6), (6,6),
                    ' (12,4), (12,-4), (6,-6), (0,-6).
                    ReDim HeadPnts(5)
                    HeadPnts(0).X = 0
                    HeadPnts(0).Y = ShankFactor2 * d
                    HeadPnts(1).X = 0.5 * ShankFactor1 * d
                    HeadPnts(1).Y = HeadPnts(0).Y
                    HeadPnts(2).X = ShankFactor1 * d
                    HeadPnts(2).Y = 0.5 * d
                    HeadPnts(3).X = HeadPnts(2).X
                    HeadPnts(3).Y = -HeadPnts(2).Y
                    HeadPnts(4).X = HeadPnts(1).X
                    HeadPnts(4).Y = -HeadPnts(1).Y
                    HeadPnts(5).X = HeadPnts(0).X
                    HeadPnts(5).Y = HeadPnts(4).Y


                Case 2 'Scheibenkopf

                    ReDim HeadPnts(3)
                    HeadPnts(0).X = 0
                    HeadPnts(0).Y = ShankFactor2 * d
                    HeadPnts(1).X = ShankFactor1 * d
                    HeadPnts(1).Y = HeadPnts(0).Y
                    HeadPnts(2).X = HeadPnts(1).X
                    HeadPnts(2).Y = -ShankFactor2 * d
                    HeadPnts(3).X = HeadPnts(0).X
                    HeadPnts(3).Y = HeadPnts(2).Y
                    ' This is the same rectangle as the Zylinderkopf, but the frame is shifted
                    ' back by the head length before drawing. The head therefore ends, and the
                    ' shank starts, at InsPnt. Every later shape moves with it, so the tip ends at
                    ' L − ShankFactor1*d from InsPnt.
                    .TranslateTransform(-ShankFactor1 * d, 0)


                ' Sechskant and Pan Head use the same shifted rectangle as Scheibenkopf.
                Case 3, 4 'Sechskant-, Pan Head

                    ReDim HeadPnts(3)
                    HeadPnts(0).X = 0
                    HeadPnts(0).Y = ShankFactor2 * d
                    HeadPnts(1).X = ShankFactor1 * d
                    HeadPnts(1).Y = HeadPnts(0).Y
                    HeadPnts(2).X = HeadPnts(1).X
                    HeadPnts(2).Y = -ShankFactor2 * d
                    HeadPnts(3).X = HeadPnts(0).X
                    HeadPnts(3).Y = HeadPnts(2).Y
                    .TranslateTransform(-ShankFactor1 * d, 0)


            End Select
            .DrawPolygon(PenForThread, HeadPnts)

            'Schaft vor dem Gewinde 

            ReDim HeadPnts(4)
            ' The shank starts where the head ends, at x = ShankFactor1*d. If the visible length
            ' reaches into the last d, the whole shank is drawn with a pointed tip at x = L.
            ' Otherwise it is cut flat at AnteilSichtbar*L. Example L = 100, d = 8: a share of 1
            ' gives 100 > 92, the full screw; a share of 0.5 gives a flat end at x = 50.
            If AnteilSichtbar * L > L - d Then
                'die rauseichnung des Kopfschafts ist größer als die Länge ohne den Kopfschaft

                HeadPnts(0).X = ShankFactor1 * d
                HeadPnts(0).Y = 0.5 * d

                HeadPnts(1).X = L - d
                HeadPnts(1).Y = HeadPnts(0).Y

                HeadPnts(2).X = L
                HeadPnts(2).Y = 0

                HeadPnts(3).X = HeadPnts(1).X
                HeadPnts(3).Y = -HeadPnts(1).Y

                HeadPnts(4).X = HeadPnts(0).X
                HeadPnts(4).Y = -HeadPnts(0).Y
            Else
                'wieder Version

                HeadPnts(0).X = ShankFactor1 * d
                HeadPnts(0).Y = 0.5 * d

                HeadPnts(1).X = AnteilSichtbar * L
                HeadPnts(1).Y = HeadPnts(0).Y

                HeadPnts(2).X = AnteilSichtbar * L
                HeadPnts(2).Y = 0

                HeadPnts(3).X = HeadPnts(1).X
                HeadPnts(3).Y = -HeadPnts(1).Y

                HeadPnts(4).X = HeadPnts(0).X
                HeadPnts(4).Y = -HeadPnts(0).Y
            End If

            .DrawPolygon(PenForThread, HeadPnts)

            ' senkrechte Linien zeichnen, um die Gewindegänge zu symbolisieren
            If isZeichneKopf Then

                ' The first tick spans 1.75*d to 1.25*d before the tip, and each pass steps both
                ' ends back by d. Each tick slants from y = -d/1.75 to +d/1.75, a little wider
                ' than the shank half-width 0.5*d. Example L = 100, d = 8: the first tick runs
                ' from 86 to 90, the next from 78 to 82.
                xForth = L - 1.75 * d
                xBack = L - 1.25 * d

                ' Do … Loop While runs the body once before testing. One tick position is
                ' therefore always checked, even when it already lies before the shank start kept
                ' in HeadPnts(0).X.
                Do
                    ' In every branch, a tick with either end beyond the visible length
                    ' AnteilSichtbar*L is not drawn. This branch also skips ticks whose midpoint
                    ' lies between 40 and 60 percent of L.
                    If bFreigeschnitten Then
                        'Schraube ist an der Schaftseite freigeschnitten
                        If 0.5 * (xForth + xBack) >= 0.4 * L And 0.5 * (xForth + xBack) <= 0.6 * L Then
                            'kein Ritz bei 40 bis 60% der Länge, auch wenn der Start dort liegen sollte
                        Else
                            If xForth > AnteilSichtbar * L Or xBack > AnteilSichtbar * L Then
                                'kein Ritz, weil er außerhalb des sichtbaren Bereichs liegt
                            Else
                                .DrawLine(PenForThread, xForth, CSng(-0.5 / 0.875 * d), xBack, CSng(0.5 / 0.875 * d))
                            End If

                        End If

                    ElseIf isZeichneGewinde Then
                        'Schraube hat wohl einen Sechskantkopf

                        'Mitte zwischen xForth und xBack
                        If VM IsNot Nothing Then
                            ' The unthreaded part is the share (l_s − b)/l_s mapped onto L.
                            ' Example: l_s = 100, b = 60 and L = 200 leave out ticks whose
                            ' midpoint is at most 80.
                            If 0.5 * (xForth + xBack) <= (VM.l_s - VM.b) / VM.l_s * L Then
                                'kein Linie; hier ist der Sechskantkopf
                            Else
                                If xForth > AnteilSichtbar * L Or xBack > AnteilSichtbar * L Then
                                    'kein Ritz, weil er außerhalb des sichtbaren Bereichhs liegt
                                Else
                                    .DrawLine(PenForThread, xForth, CSng(-0.5 / 0.875 * d), xBack, CSng(0.5 / 0.875 * d))
                                End If

                            End If
                        Else
                            'keine Linie in den Innensechskantbereich zeichnen

                            If 0.5 * (xForth + xBack) <= 0.6 * L Then
                                'kein Linie; hier ist Innensechskant
                            Else
                                If xForth > AnteilSichtbar * L Or xBack > AnteilSichtbar * L Then
                                    'kein Ritz, weil er außerhalb des sichtbaren Bereichhs liegt
                                Else
                                    .DrawLine(PenForThread, xForth, CSng(-0.5 / 0.875 * d), xBack, CSng(0.5 / 0.875 * d))
                                End If
                            End If

                        End If

                    Else
                        If xForth > AnteilSichtbar * L Or xBack > AnteilSichtbar * L Then
                            'kein Ritz, weil er außerhalb des sichtbaren Bereichs liegt
                        Else
                            .DrawLine(PenForThread, xForth, CSng(-0.5 / 0.875 * d), xBack, CSng(0.5 / 0.875 * d))
                        End If

                    End If

                    xForth = xForth - d
                    xBack = xBack - d
                Loop While xForth >= HeadPnts(0).X

            End If

            ' The transform saved at the start is reinstated, and the local Matrix is then
            ' disposed because nothing here uses it again.
            .ResetTransform()
            .Transform = gInitMatrix
            gInitMatrix.Dispose()

        End With

        PenForThread.Dispose()
    End Sub

    ''' <summary>
    ''' Draws a connector made of a centre block at the midpoint of InsPnt1 and InsPnt2 plus one
    ''' shank from each point. Only PRIROTO sets dk; for other FIRM values dk is 0 and the block is
    ''' d by d. Example: InsPnt1.Y=10, InsPnt2.Y=40, d=8 gives dk=30 and a block 8 wide and 38 high.
    ''' </summary>
    Public Shared Sub draw_KlammerAnsicht(ByRef Graph As Graphics, ByVal InsPnt1 As System.Drawing.PointF, ByVal InsPnt2 As System.Drawing.PointF, _
                                          ByVal GradAngle As Double, ByVal L As Double, ByVal d As Double, ByVal FIRM As String, Optional ByVal AnteilSichtbar As Single = 1)

        Dim bKopf As Boolean
        Dim bFreigeschnitten As Boolean
        Dim xForth As Single, xBack As Single
        Dim PenForThread As Pen
        Dim HeadPnts(0) As PointF, dk As Single, gInitMatrix As Drawing2D.Matrix

        PenForThread = New Pen(Color.Black)

        gInitMatrix = Graph.Transform

        ' Only PRIROTO assigns anything here. For TORDETRO, SOLLAVO and every other FIRM, bKopf
        ' and bFreigeschnitten keep their False defaults.
        If FIRM = "TORDETRO" Then
        ElseIf FIRM = "SOLLAVO" Then
        ElseIf FIRM = "PRIROTO" Then
            bKopf = False
            bFreigeschnitten = False
            dk = Math.Abs(InsPnt1.Y - InsPnt2.Y)
        End If

        With Graph
            .ResetTransform()
            ' The block is drawn in a frame at the midpoint of the two points, rotated by
            ' GradAngle. It spans x = 0 to d and is centred on the local x-axis.
            .TranslateTransform((InsPnt1.X + InsPnt2.X) / 2, (InsPnt1.Y + InsPnt2.Y) / 2)
            .RotateTransform(GradAngle)

            'erste Linie ist die Berührungslinie zwischen Kopf und Schaft der Schraube
            'zweite Linie ist die der verzahnten Schäfte

            ReDim HeadPnts(3)
            HeadPnts(0).X = 0
            HeadPnts(0).Y = -0.5 * (d + dk)
            HeadPnts(1).X = d
            HeadPnts(1).Y = HeadPnts(0).Y
            HeadPnts(2).X = HeadPnts(1).X
            HeadPnts(2).Y = 0.5 * (d + dk)
            HeadPnts(3).X = HeadPnts(0).X
            HeadPnts(3).Y = HeadPnts(2).Y

            .DrawPolygon(PenForThread, HeadPnts)

            ' Each shank gets its own frame at its own insertion point with the same rotation, so
            ' both shanks point the same way. The transform is reset on each pass so that the
            ' block's frame does not carry over.
            For i = 1 To 2
                If i = 1 Then
                    .ResetTransform()
                    .TranslateTransform(InsPnt1.X, InsPnt1.Y)
                    .RotateTransform(GradAngle)
                Else
                    .ResetTransform()
                    .TranslateTransform(InsPnt2.X, InsPnt2.Y)
                    .RotateTransform(GradAngle)
                End If

                'Schaft vor dem Gewinde
                ReDim HeadPnts(4)
                ' The full-or-cut rule is the same as for the screw shank, but the shank starts at
                ' x = d instead of at the head end.
                If AnteilSichtbar * L > L - d Then
                    'die Ansiedelungslienie geht weiter als die Länge des Körpers

                    HeadPnts(0).X = d
                    HeadPnts(0).Y = 0.5 * d

                    HeadPnts(1).X = L - d
                    HeadPnts(1).Y = HeadPnts(0).Y

                    HeadPnts(2).X = L
                    HeadPnts(2).Y = 0

                    HeadPnts(3).X = HeadPnts(1).X
                    HeadPnts(3).Y = -HeadPnts(1).Y

                    HeadPnts(4).X = HeadPnts(0).X
                    HeadPnts(4).Y = -HeadPnts(0).Y
                Else
                    'umgekehrt

                    HeadPnts(0).X = d
                    HeadPnts(0).Y = 0.5 * d

                    HeadPnts(1).X = AnteilSichtbar * L
                    HeadPnts(1).Y = HeadPnts(0).Y

                    HeadPnts(2).X = AnteilSichtbar * L
                    HeadPnts(2).Y = 0

                    HeadPnts(3).X = HeadPnts(1).X
                    HeadPnts(3).Y = -HeadPnts(1).Y

                    HeadPnts(4).X = HeadPnts(0).X
                    HeadPnts(4).Y = -HeadPnts(0).Y
                End If

                .DrawPolygon(PenForThread, HeadPnts)

                ' senkrechte Linien zeichnen, um die Gewindegänge zu symbolisieren
                If bKopf Then

                    xForth = L - 1.75 * d
                    xBack = L - 1.25 * d

                    Do
                        If bFreigeschnitten Then
                            'Schraube ist an der Schaftseite freigeschnitten
                            If 0.5 * (xForth + xBack) >= 0.4 * L And 0.5 * (xForth + xBack) <= 0.6 * L Then
                                'kein Ritz bei 40 bis 60% der Länge, auch wenn der Start dort liegen sollte
                            Else
                                If xForth > AnteilSichtbar * L Or xBack > AnteilSichtbar * L Then
                                    'kein Ritz, weil er außerhalb des sichtbaren Bereichs liegt
                                Else
                                    .DrawLine(PenForThread, xForth, CSng(-0.5 / 0.875 * d), xBack, CSng(0.5 / 0.875 * d))
                                End If

                            End If
                        Else
                            If xForth > AnteilSichtbar * L Or xBack > AnteilSichtbar * L Then
                                'kein Ritz, weil er außerhalb des sichtbaren Bereichhs liegt
                            Else
                                .DrawLine(PenForThread, xForth, CSng(-0.5 / 0.875 * d), xBack, CSng(0.5 / 0.875 * d))
                            End If

                        End If

                        xForth = xForth - d
                        xBack = xBack - d
                    Loop While xForth >= HeadPnts(0).X

                End If

                ' The caller's transform is put back after each shank, and the next pass resets it
                ' again.
                .Transform = gInitMatrix

            Next i
        End With

        gInitMatrix.Dispose()

        PenForThread.Dispose()
    End Sub

    ''' <summary>
    ''' Fills six corners of a regular hexagon around BasePnt whose width across flats is d_1 times
    ''' CurScale; the circumradius is 0.5*d_1/cos 30°. The corners run top, upper right, lower
    ''' right, bottom, lower left, upper left, so the left and right sides are vertical. HeadPnts
    ''' must already hold at least six points. Example d_1 = 13, CurScale = 1: the radius is about
    ''' 7.51, with corners at y = ±7.51 and x = ±6.5.
    ''' </summary>
    Public Shared Sub get_PointsSechskant(ByVal BasePnt As PointF, ByVal d_1 As Single, ByVal CurScale As Single, ByRef HeadPnts() As PointF)

        Dim rAussen As Single

        rAussen = 0.5 * d_1 / Math.Cos(Math.PI / 6)

        HeadPnts(0).X = BasePnt.X
        HeadPnts(0).Y = BasePnt.Y - CurScale * rAussen
        HeadPnts(1).X = BasePnt.X + CurScale * rAussen * Math.Cos(Math.PI / 6)
        HeadPnts(1).Y = BasePnt.Y - CurScale * rAussen * Math.Sin(Math.PI / 6)
        HeadPnts(2).X = BasePnt.X + CurScale * rAussen * Math.Cos(Math.PI / 6)
        HeadPnts(2).Y = BasePnt.Y + CurScale * rAussen * Math.Sin(Math.PI / 6)
        HeadPnts(3).X = BasePnt.X
        HeadPnts(3).Y = BasePnt.Y + CurScale * rAussen
        HeadPnts(4).X = BasePnt.X - CurScale * rAussen * Math.Cos(Math.PI / 6)
        HeadPnts(4).Y = BasePnt.Y + CurScale * rAussen * Math.Sin(Math.PI / 6)
        HeadPnts(5).X = BasePnt.X - CurScale * rAussen * Math.Cos(Math.PI / 6)
        HeadPnts(5).Y = BasePnt.Y - CurScale * rAussen * Math.Sin(Math.PI / 6)

    End Sub

End Class
