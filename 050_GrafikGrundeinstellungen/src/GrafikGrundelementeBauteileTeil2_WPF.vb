' Builds a 3D screw for a WPF Viewport3D instead of drawing lines. The head shape, head
' proportions and thread rules come from the FIRM presets or from SrListe(VM_Index), much as in
' the 2D screw view. They are then turned into a thread length and a thread start offset. These
' values, together with the insertion point and the direction, go into a new SchraubeBeliebig. Its
' KonfiguriereForm is called with the two segment counts before it is returned.
Imports StatikStrukturenDefinieren
Imports Wpf3DGrafik
Imports VMTreeVerwalten.VM_TreeVerwaltenClass
Imports System.Windows.Controls
Imports System.Windows.Media
Imports System.Windows.Media.Media3D


Public Class GrafikGrundelementeBauteileTeil2_WPF

    'mit der Angabe von VM_Index wird signalisiert, dass die Detailzeichnung auf der Basis der Schraubendefinition aus der VM_Tabelle zu zeichnen ist.
    Public Shared Function draw_SchraubenAnsicht_WPF(ByVal mainViewport As Viewport3D, _
                                                     ByVal InsPnt As System.Windows.Media.Media3D.Point3D, _
                                                     ByVal richtungsVector As System.Windows.Media.Media3D.Vector3D, _
                                                     ByVal L As Double, ByVal d As Double, ByVal FIRM As String, _
                                                     ByVal segments1 As Integer, ByVal segments2 As Integer, _
                                                     Optional ByVal AnteilSichtbar As Single = 1, _
                                                     Optional ByVal VM_Index As Integer = -1, _
                                                     Optional ByVal CurScale As Single = 1) As SchraubeBeliebig

        Dim bFreigeschnitten As Boolean
        Dim ShankFactor1 As Single, ShankFactor2 As Single
        Dim Side As Integer
        Dim isZeichneKopf As Boolean
        Dim isZeichneGewinde As Boolean
        Dim L_Gewinde As Double, L_Gewindestart As Double
        ' SchraubenArt stays "0" when VM_Index is -1 and FIRM matches no preset. Both factors then
        ' stay 0 as well.
        Dim SchraubenArt As String = "0"

        'Set ScrewHead dimensions for SchraubeBeliebig
        If VM_Index = -1 Then
            'VM_Index = -1

            If FIRM = "TORDETRO" Or FIRM = "MELLENIA" Or FIRM = "BERNER" Or FIRM = "FINNFOREST" Or FIRM = "FINNFORESTMERK" Then
                isZeichneKopf = True
                isZeichneGewinde = False
                bFreigeschnitten = False
                Side = 0
                SchraubenArt = "Zylinderkopf"
                ShankFactor1 = 2.5
                ShankFactor2 = 0.75
            ElseIf FIRM = "SOLLAVO" Then
                isZeichneKopf = True
                isZeichneGewinde = False
                bFreigeschnitten = True
                Side = 1
                SchraubenArt = "Senkkopf"
                ShankFactor1 = 1.5
                ShankFactor2 = 0.75
            ElseIf FIRM = "PRIROTO" Then
                isZeichneKopf = False
                isZeichneGewinde = False
                bFreigeschnitten = False
                Side = 1
                SchraubenArt = "Senkkopf"
                ShankFactor1 = 0.75
                ShankFactor2 = 1
            End If
        Else
            'VM_Index > -1

            'Kopfform
            Select Case SrListe(VM_Index).Kopfform
                ' Unlike the 2D view, "Pan Head" is not listed here, so it falls to the Senkkopf
                ' default. Sechskantkopf maps to the text "Sechskantenkopf".
                Case "Zylinderkopf"
                    Side = 0
                    SchraubenArt = "Zylinderkopf"
                Case "Senkfräskopf", "Senkkopf"
                    Side = 1
                    SchraubenArt = "Senkkopf"
                Case "Scheibenkopf"
                    Side = 2
                    SchraubenArt = "Scheibenkopf"
                Case "Sechskantkopf"
                    Side = 3
                    SchraubenArt = "Sechskantenkopf"
                Case Else
                    Side = 1
                    SchraubenArt = "Senkkopf"
            End Select


            'spezielle Anpassung nach Priroto
            If FIRM = "PRIROTO" Then
                ' Here PRIROTO replaces the definition's head proportions for every entry, without
                ' checking VM_Grp or k.
                Side = 1
                SchraubenArt = "Senkkopf"
                ShankFactor1 = 0.75
                ShankFactor2 = 1
            Else
                ShankFactor1 = SrListe(VM_Index).k / SrListe(VM_Index).d_1
                ShankFactor2 = 0.5 * SrListe(VM_Index).d_k / SrListe(VM_Index).d_1
            End If


            If SrListe(VM_Index).bKopf = 0 Then
                isZeichneGewinde = True
                bFreigeschnitten = False
            ElseIf SrListe(VM_Index).bKopf = SrListe(VM_Index).l_s Then
                bFreigeschnitten = False
                isZeichneGewinde = False
            Else
                bFreigeschnitten = True
                isZeichneGewinde = False
            End If

            'Gewinde
            isZeichneKopf = True
            If SrListe(VM_Index).b = 0 Then
                isZeichneKopf = False
                isZeichneGewinde = False
                bFreigeschnitten = False
            End If

        End If

        ' ScrewHead steht seitlich herum:
        If Not isZeichneKopf Then
            ' When no ticks would be drawn, the thread length and the thread start are both 0.
            L_Gewinde = 0
            L_Gewindestart = 0
        Else
            If bFreigeschnitten Then
                ' Gewinde beginnt kurz nach dem Kopf und geht dann noch 60% weiter
                L_Gewindestart = 0.4 * L - ShankFactor1 * d
                L_Gewinde = 0.4 * L - d

            ElseIf isZeichneGewinde Then
                L_Gewindestart = 0
                ' With a definition, the thread length is L minus the tip length d minus the
                ' unthreaded share mapped onto L. Example: L = 200, d = 8, l_s = 100 and b = 60
                ' give 200 − 8 − 80 = 112.
                If VM_Index <> -1 Then
                    'Gewinde beginnt beim Sechskantkopf (SPAX) und geht nach die Restlänge weiter
                    L_Gewinde = L - d - (SrListe(VM_Index).l_s - SrListe(VM_Index).b) / SrListe(VM_Index).l_s * L
                Else
                    ' Gewinde geht bis ca. 40% der Länge weiter
                    L_Gewinde = 0.4 * L - d
                End If


            Else

                L_Gewindestart = 0
                ' The thread runs from the head to the tip. Example: L = 100, d = 8 and
                ' ShankFactor1 = 2.5 give 100 − 8 − 20 = 72.
                L_Gewinde = L - d - ShankFactor1 * d

            End If

        End If



        ' 8*d/7 equals d/0.875, the full height of the slanted ticks in the 2D view.
        ' ShankFactor1*d is the head length and 2*ShankFactor2*d is the full head height, as in
        ' the 2D head outlines.
        draw_SchraubenAnsicht_WPF = New SchraubeBeliebig(SchraubenArt, True, 8 * d / 7, L, ShankFactor1 * d, 2 * ShankFactor2 * d, L_Gewinde, L_Gewindestart, InsPnt, richtungsVector, Colors.Silver, 1.0, mainViewport)

        draw_SchraubenAnsicht_WPF.KonfiguriereForm(segments1, segments2)

    End Function

End Class
