''' <summary>
''' Holds two-element arrays of Statik_EC5_Abs6 objects plus public Single and Integer values, and
''' the constructor fills every array slot with a new instance.
''' </summary>
Public Class StatikM01_LasFallKombination
	Public SchnittkraefteFeld(1) As StatikEC5.Statik_EC5_Abs6
	Public SchnittkraefteStützeZug(1)  As StatikEC5.Statik_EC5_Abs6
	Public SchnittkraefteStützeDruck(1)  As StatikEC5.Statik_EC5_Abs6
	Public p, s As Single 'p = Ständig; s = Schnee
	Public LED As Integer
	Public FS1, FS2 As Single
	Public R_axtd_GL, R_axtd_SP, R_axcd_GL, R_kid, R_axcd, R_axtd As Single
	Public R_axt90d_GL, R_axt90d_SP, R_axt90d As Single

	Public Sub New()
		' The loop runs for n = 0 and 1, matching each array's upper bound of 1.
		Dim n As Integer = 0
		Do
			SchnittkraefteFeld(n) = New StatikEC5.Statik_EC5_Abs6
			SchnittkraefteStützeZug(n) = New StatikEC5.Statik_EC5_Abs6
			SchnittkraefteStützeDruck(n) = New StatikEC5.Statik_EC5_Abs6
			n += 1
		Loop Until n > 1
	End Sub

End Class
