Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

' Module eks001 (frm_Modul_St01): a rafter as continuous beam over up to four spans with a
' cantilever at either end, under the loads of its load table (snow and wind). Units as in the
' rest of the program: kN and cm.
Namespace Global.StatikSt01

    Public Class StatikSt01_Berechnung

        ''' <summary>
        ''' Inputs of the beam and the system built from them. LxStab holds the six span slots of
        ''' the form (0 = left cantilever, 1 to 4 = spans, 5 = right cantilever), measured along
        ''' the slope; a slot of length 0 is not part of the system.
        ''' </summary>
        Public Structure BeamPropertiesSt01
            Public MyStatSys As String
            Public MyLastStabNr As String
            Public Querschnitt As StatikParameterQuerschnitttswerte
            Public MatProp As PrivateMaterialeigenschaftenBauteil
            Public eSp As Double
            Public tV As Double
            Public DN1_Grad As Double
            Public DN1_Rad As Double
            Public LxStab() As Double
            Public SystemDlt As StatikVVSystemParameter
        End Structure

        ''' <summary>
        ''' A uniform line load q [kN/cm] on member StabNr, from one row of the load table.
        ''' </summary>
        Public Structure BeamLoadSt01
            Public StabNr As Integer
            Public q As Double
            Public LoadTyp As Integer
            Public KLED_ID As Integer
            Public GrpID As Integer
        End Structure

        Public Structure StatikParaSt01
            Public BeamProperties As BeamPropertiesSt01
            Public BeamLoads() As BeamLoadSt01
            Public SchneePara As StatikParameterDIN1055T5_2005
        End Structure
    End Class

    Public Class StatikStDlt
        ''' <summary>
        ''' Builds the members (1 to nStaebe) and nodes (0 to nKnoten) of the continuous beam from
        ''' the slots in use, inclined at DN1_Rad. Every node between two members and the outer
        ''' end of an outer span is a vertical support; the first support also holds horizontally.
        ''' The free end of a cantilever has no support.
        ''' </summary>
        Public Shared Sub SystemDltGenerieren(ByRef Beam As StatikSt01_Berechnung.BeamPropertiesSt01)
            Dim Slots As New List(Of Integer)
            For i As Integer = 0 To UBound(Beam.LxStab)
                If Beam.LxStab(i) > 0 Then Slots.Add(i)
            Next
            With Beam.SystemDlt
                .nStaebe = Slots.Count
                .nKnoten = Slots.Count
                ReDim .vvStaebe(.nStaebe)
                ReDim .Knoten(.nKnoten)
                For k As Integer = 0 To .nKnoten
                    .Knoten(k).KnotenNr = k
                    .Knoten(k).ID = k
                    If k > 0 Then
                        Dim L As Double = Beam.LxStab(Slots(k - 1))
                        .Knoten(k).x = CSng(.Knoten(k - 1).x + L * Math.Cos(Beam.DN1_Rad))
                        .Knoten(k).y = CSng(.Knoten(k - 1).y + L * Math.Sin(Beam.DN1_Rad))
                    End If
                    Dim FreiesEnde As Boolean = (k = 0 AndAlso Slots.Count > 0 AndAlso Slots(0) = 0) OrElse (k = .nKnoten AndAlso Slots.Count > 0 AndAlso Slots(Slots.Count - 1) = 5)
                    If Not FreiesEnde Then .Knoten(k).FG.V_ID = 1
                Next
                For k As Integer = 0 To .nKnoten
                    If .Knoten(k).FG.V_ID = 1 Then .Knoten(k).FG.H_ID = 1 : Exit For
                Next
                For s As Integer = 1 To .nStaebe
                    .vvStaebe(s).MaterialParameter = Beam.MatProp
                    .vvStaebe(s).Querschnitt = Beam.Querschnitt
                    .vvStaebe(s).Neigung = Beam.DN1_Rad
                    .vvStaebe(s).Laenge = Beam.LxStab(Slots(s - 1))
                    .vvStaebe(s).KnotenI = .Knoten(s - 1)
                    .vvStaebe(s).KnotenK = .Knoten(s)
                Next
            End With
        End Sub

        ''' <summary>
        ''' One line load per row of the load table and member in use: cell T(i + 1) of a row
        ''' belongs to slot i. Values are entered in kN/m and stored in kN/cm; empty cells add
        ''' nothing. The loads start at index 1.
        ''' </summary>
        Public Shared Sub StablastenGenerieren(ByVal Beam As StatikSt01_Berechnung.BeamPropertiesSt01, ByVal LoadConfigControl As LoadConfig.LoadConfigControl, ByRef BeamLoads() As StatikSt01_Berechnung.BeamLoadSt01)
            Dim n As Integer = 0
            For r As Integer = 1 To LoadConfigControl.MyRowsCounter
                Dim Zeile As LoadCombi.LoadControl = LoadConfigControl.getMyTabLoadRows(r)
                Dim StabNr As Integer = 0
                For i As Integer = 0 To UBound(Beam.LxStab)
                    If Beam.LxStab(i) > 0 Then
                        StabNr += 1
                        If Val(Zeile.T(i + 1)) <> 0 Then
                            n += 1
                            ReDim Preserve BeamLoads(n)
                            BeamLoads(n).StabNr = StabNr
                            BeamLoads(n).q = Val(Zeile.T(i + 1)) / 100
                            BeamLoads(n).LoadTyp = Zeile.LoadTyp
                            BeamLoads(n).KLED_ID = Zeile.KLED_ID
                            BeamLoads(n).GrpID = Zeile.GrpID
                        End If
                    End If
                Next
            Next
        End Sub
    End Class

    Public Class StatikSt01_Grafik
        ''' <summary>
        ''' Draws the beam system to fit the display: members as thick lines, supports as
        ''' triangles under their nodes, each loaded member with a hatched band above it.
        ''' </summary>
        Public Shared Sub PaintGraphikSt01(ByVal g As Graphics, ByVal NachweisSt01 As StatikSt01_Berechnung.StatikParaSt01, ByVal NameOfCurTBox As String)
            With NachweisSt01.BeamProperties.SystemDlt
                If .nStaebe = 0 Then Exit Sub
                Dim Bereich As RectangleF = g.VisibleClipBounds
                Dim Breite As Double = Math.Max(Math.Abs(.Knoten(.nKnoten).x), 1)
                Dim Hoehe As Double = Math.Abs(.Knoten(.nKnoten).y)
                Dim Massstab As Double = Math.Min((Bereich.Width - 80) / Breite, (Bereich.Height - 80) / Math.Max(Hoehe, 1))
                Dim Punkt = Function(k As StatikVVKnotenKoordinaten) New PointF(CSng(40 + k.x * Massstab), CSng(Bereich.Height - 40 - k.y * Massstab))
                Using Stift As New Pen(Color.SaddleBrown, 5), Lager As New Pen(Color.Black, 1), Last As New Drawing2D.HatchBrush(Drawing2D.HatchStyle.BackwardDiagonal, Color.Blue, Color.Transparent)
                    For s As Integer = 1 To .nStaebe
                        Dim A As PointF = Punkt(.vvStaebe(s).KnotenI), E As PointF = Punkt(.vvStaebe(s).KnotenK)
                        If NachweisSt01.BeamLoads IsNot Nothing AndAlso NachweisSt01.BeamLoads.Any(Function(b) b.StabNr = s) Then
                            g.FillPolygon(Last, {A, E, New PointF(E.X, E.Y - 20), New PointF(A.X, A.Y - 20)})
                        End If
                        g.DrawLine(Stift, A, E)
                    Next
                    For k As Integer = 0 To .nKnoten
                        If .Knoten(k).FG.V_ID = 1 Then
                            Dim P As PointF = Punkt(.Knoten(k))
                            g.DrawPolygon(Lager, {New PointF(P.X, P.Y + 3), New PointF(P.X - 8, P.Y + 15), New PointF(P.X + 8, P.Y + 15)})
                        End If
                    Next
                End Using
            End With
        End Sub
    End Class
End Namespace

Namespace Global.StatikDurchlauftraeger
    Public Class StatikDurchlauftraegerClass
        ''' <summary>
        ''' The system code of the six span slots ("010000" = one span) for the number the
        ''' selection form hands back as its code; leading zeros restored.
        ''' </summary>
        Public Shared Function get_StringStatischesSystem(ByVal Index As Integer) As String
            Return Index.ToString("000000")
        End Function
    End Class
End Namespace
