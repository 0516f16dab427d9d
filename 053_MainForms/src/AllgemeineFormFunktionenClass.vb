''' <summary>
''' Places a module form inside the main window, beside the structure form, as
''' frm_MainMDI.RefreshMainForm does on every resize.
''' </summary>
Public Class AllgemeineFormFunktionenClass
    Public Shared Sub BildschirmGroesseBerechnungsModulEinstellen(ByVal ModulForm As Form, ByVal frmMainMDI As frm_MainMDI, ByVal frmSTRUCTURE As frm_Structure)
        With ModulForm
            .MdiParent = frmMainMDI
            ' Keeps the place set here when shown; by default an MDI child is moved to the next
            ' cascade position.
            .StartPosition = FormStartPosition.Manual
            .Top = 0
            If frmMainMDI.FIRM = "GALDETRA" Then
                .Width = frmMainMDI.MainMDI_Panel1.Width
            Else
                .Left = frmSTRUCTURE.Width
                .Width = frmMainMDI.MainMDI_Panel1.Width - frmSTRUCTURE.Width
            End If
            .Height = frmMainMDI.MainMDI_Panel1.Height - .Top
            frmMainMDI.MainMDI_Panel1.Controls.Add(ModulForm)
        End With
    End Sub
End Class
