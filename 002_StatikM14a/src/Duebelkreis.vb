Namespace Global.Statik_Anschluesse
    ''' <summary>
    ''' Dübelkreis: verteilt die Schnittgrößen N, V und M eines Anschlusses auf die
    ''' Verbindungsmittel einer Gruppe. N und V gleichmäßig auf alle Verbindungsmittel, M über das
    ''' polare Trägheitsmoment Ip = Summe(dx² + dy²) um den Schwerpunkt der Gruppe
    ''' (F_M = M * r / Ip, rechtwinklig zum Radius). M in Kraft mal Längeneinheit der Koordinaten.
    ''' </summary>
    Public Class Duebelkreis

        ''' <summary>
        ''' Schnittgrößen einer Lastfallkombination in der Anschlussfuge (N in x-, V in y-Richtung)
        ''' und die größte resultierende Kraft eines Verbindungsmittels daraus.
        ''' </summary>
        Structure LastenDuebelkreis
            Dim N As Single
            Dim V As Single
            Dim M As Single
            Dim F_VM_MaxLateral As Single
        End Structure
        ''' <summary>
        ''' Kraft auf ein Verbindungsmittel je Lastfallkombination: Komponenten und Resultierende.
        ''' </summary>
        Structure KraftVM
            Dim F_x As Single
            Dim F_y As Single
            Dim F_res As Single
        End Structure
        Structure VerbindungsmittelDuebelkreis
            Dim Koord_VM As PointF
            Dim Einwirkungen() As KraftVM
        End Structure
        Structure DuebelkreisEigenschaften
            Dim Lasten() As LastenDuebelkreis
            Dim Verbindunsmittel(,) As VerbindungsmittelDuebelkreis
            ''' <summary>
            ''' Schwerpunkt der Verbindungsmittelgruppe
            ''' </summary>
            Dim Schwerpunkt As PointF
            ''' <summary>
            ''' Polares Trägheitsmoment der Gruppe um den Schwerpunkt
            ''' </summary>
            Dim Ip As Single
        End Structure

        ''' <summary>
        ''' Berechnet für jede Lastfallkombination in VM.Lasten die Kraft auf jedes
        ''' Verbindungsmittel in VM.Verbindunsmittel und die größte davon (F_VM_MaxLateral).
        ''' </summary>
        Public Sub DuebelkreisBerechnen(ByRef VM As DuebelkreisEigenschaften)
            Dim n As Integer = VM.Verbindunsmittel.Length
            Dim xs, ys, dx, dy As Single

            For Each CurVM As VerbindungsmittelDuebelkreis In VM.Verbindunsmittel
                xs += CurVM.Koord_VM.X / n
                ys += CurVM.Koord_VM.Y / n
            Next
            VM.Schwerpunkt = New PointF(xs, ys)
            VM.Ip = 0
            For Each CurVM As VerbindungsmittelDuebelkreis In VM.Verbindunsmittel
                VM.Ip += (CurVM.Koord_VM.X - xs) ^ 2 + (CurVM.Koord_VM.Y - ys) ^ 2
            Next

            For i As Integer = 0 To UBound(VM.Lasten)
                VM.Lasten(i).F_VM_MaxLateral = 0
                For j As Integer = 0 To VM.Verbindunsmittel.GetUpperBound(0)
                    For k As Integer = 0 To VM.Verbindunsmittel.GetUpperBound(1)
                        dx = VM.Verbindunsmittel(j, k).Koord_VM.X - xs
                        dy = VM.Verbindunsmittel(j, k).Koord_VM.Y - ys
                        With VM.Verbindunsmittel(j, k).Einwirkungen(i)
                            .F_x = VM.Lasten(i).N / n - VM.Lasten(i).M * dy / VM.Ip
                            .F_y = VM.Lasten(i).V / n + VM.Lasten(i).M * dx / VM.Ip
                            .F_res = CSng(Math.Sqrt(.F_x ^ 2 + .F_y ^ 2))
                            If .F_res > VM.Lasten(i).F_VM_MaxLateral Then VM.Lasten(i).F_VM_MaxLateral = .F_res
                        End With
                    Next
                Next
            Next
        End Sub
    End Class
End Namespace
