<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_MainViewer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_MainViewer))
        Me.btn_Delete = New System.Windows.Forms.Button
        Me.btn_Named = New System.Windows.Forms.Button
        Me.btn_SaveAs = New System.Windows.Forms.Button
        Me.btn_Save = New System.Windows.Forms.Button
        Me.btn_New = New System.Windows.Forms.Button
        Me.Tree_LagerStruktur = New System.Windows.Forms.TreeView
        Me.btn_Cancel = New System.Windows.Forms.Button
        Me.btn_Select = New System.Windows.Forms.Button
        Me.P00 = New System.Windows.Forms.Panel
        Me.P01 = New System.Windows.Forms.Panel
        Me.P02 = New System.Windows.Forms.Panel
        Me.lab_111u = New System.Windows.Forms.Label
        Me.lab_111s = New System.Windows.Forms.Label
        Me.lab_111h = New System.Windows.Forms.Label
        Me.VScrollTab1 = New System.Windows.Forms.VScrollBar
        Me.lab_100u = New System.Windows.Forms.Label
        Me.lab_100h = New System.Windows.Forms.Label
        Me.lab_100s = New System.Windows.Forms.Label
        Me.P10 = New System.Windows.Forms.Panel
        Me.lab_2E = New System.Windows.Forms.Label
        Me.lab_2D = New System.Windows.Forms.Label
        Me.lab_2C = New System.Windows.Forms.Label
        Me.lab_2B = New System.Windows.Forms.Label
        Me.P11 = New System.Windows.Forms.Panel
        Me.P12 = New System.Windows.Forms.Panel
        Me.lab_2A = New System.Windows.Forms.Label
        Me.VScrollTab2 = New System.Windows.Forms.VScrollBar
        Me.lab_2Unit = New System.Windows.Forms.Label
        Me.lab_2Text = New System.Windows.Forms.Label
        Me.lab_2Nr = New System.Windows.Forms.Label
        Me.panel_direction = New System.Windows.Forms.Panel
        Me.opt_2 = New System.Windows.Forms.RadioButton
        Me.ImageList = New System.Windows.Forms.ImageList(Me.components)
        Me.opt_1 = New System.Windows.Forms.RadioButton
        Me.opt_0 = New System.Windows.Forms.RadioButton
        Me.P00.SuspendLayout()
        Me.P01.SuspendLayout()
        Me.P10.SuspendLayout()
        Me.P11.SuspendLayout()
        Me.panel_direction.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_Delete
        '
        Me.btn_Delete.Location = New System.Drawing.Point(290, 145)
        Me.btn_Delete.Name = "btn_Delete"
        Me.btn_Delete.Size = New System.Drawing.Size(180, 35)
        Me.btn_Delete.TabIndex = 111
        Me.btn_Delete.Text = "Löschen"
        '
        'btn_Named
        '
        Me.btn_Named.Location = New System.Drawing.Point(290, 110)
        Me.btn_Named.Name = "btn_Named"
        Me.btn_Named.Size = New System.Drawing.Size(180, 35)
        Me.btn_Named.TabIndex = 110
        Me.btn_Named.Text = "Umbenennen"
        '
        'btn_SaveAs
        '
        Me.btn_SaveAs.Location = New System.Drawing.Point(290, 75)
        Me.btn_SaveAs.Name = "btn_SaveAs"
        Me.btn_SaveAs.Size = New System.Drawing.Size(180, 35)
        Me.btn_SaveAs.TabIndex = 109
        Me.btn_SaveAs.Text = "Speichern unter"
        '
        'btn_Save
        '
        Me.btn_Save.Location = New System.Drawing.Point(290, 40)
        Me.btn_Save.Name = "btn_Save"
        Me.btn_Save.Size = New System.Drawing.Size(180, 35)
        Me.btn_Save.TabIndex = 108
        Me.btn_Save.Text = "Speichern"
        '
        'btn_New
        '
        Me.btn_New.Location = New System.Drawing.Point(290, 5)
        Me.btn_New.Name = "btn_New"
        Me.btn_New.Size = New System.Drawing.Size(180, 35)
        Me.btn_New.TabIndex = 107
        Me.btn_New.Text = "Neu"
        '
        'Tree_LagerStruktur
        '
        Me.Tree_LagerStruktur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tree_LagerStruktur.HideSelection = False
        Me.Tree_LagerStruktur.ImageIndex = -1
        Me.Tree_LagerStruktur.Location = New System.Drawing.Point(5, 5)
        Me.Tree_LagerStruktur.Name = "Tree_LagerStruktur"
        Me.Tree_LagerStruktur.SelectedImageIndex = -1
        Me.Tree_LagerStruktur.Size = New System.Drawing.Size(280, 300)
        Me.Tree_LagerStruktur.TabIndex = 106
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Location = New System.Drawing.Point(290, 230)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(180, 35)
        Me.btn_Cancel.TabIndex = 105
        Me.btn_Cancel.Text = "Abbrechen"
        '
        'btn_Select
        '
        Me.btn_Select.Location = New System.Drawing.Point(290, 195)
        Me.btn_Select.Name = "btn_Select"
        Me.btn_Select.Size = New System.Drawing.Size(180, 35)
        Me.btn_Select.TabIndex = 104
        Me.btn_Select.Text = "Übernehmen und schließen"
        '
        'P00
        '
        Me.P00.Controls.Add(Me.P01)
        Me.P00.Controls.Add(Me.lab_111u)
        Me.P00.Controls.Add(Me.lab_111s)
        Me.P00.Controls.Add(Me.lab_111h)
        Me.P00.Controls.Add(Me.VScrollTab1)
        Me.P00.Controls.Add(Me.lab_100u)
        Me.P00.Controls.Add(Me.lab_100h)
        Me.P00.Controls.Add(Me.lab_100s)
        Me.P00.Location = New System.Drawing.Point(5, 325)
        Me.P00.Name = "P00"
        Me.P00.Size = New System.Drawing.Size(465, 250)
        Me.P00.TabIndex = 103
        '
        'P01
        '
        Me.P01.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.P01.Controls.Add(Me.P02)
        Me.P01.Location = New System.Drawing.Point(0, 25)
        Me.P01.Name = "P01"
        Me.P01.Size = New System.Drawing.Size(450, 200)
        Me.P01.TabIndex = 177
        '
        'P02
        '
        Me.P02.BackColor = System.Drawing.SystemColors.Control
        Me.P02.Location = New System.Drawing.Point(0, 0)
        Me.P02.Name = "P02"
        Me.P02.Size = New System.Drawing.Size(450, 185)
        Me.P02.TabIndex = 100
        '
        'lab_111u
        '
        Me.lab_111u.BackColor = System.Drawing.Color.Silver
        Me.lab_111u.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_111u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_111u.Location = New System.Drawing.Point(385, 225)
        Me.lab_111u.Name = "lab_111u"
        Me.lab_111u.Size = New System.Drawing.Size(60, 25)
        Me.lab_111u.TabIndex = 143
        Me.lab_111u.Text = "0.00"
        Me.lab_111u.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'lab_111s
        '
        Me.lab_111s.BackColor = System.Drawing.Color.Silver
        Me.lab_111s.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_111s.Location = New System.Drawing.Point(0, 225)
        Me.lab_111s.Name = "lab_111s"
        Me.lab_111s.Size = New System.Drawing.Size(25, 25)
        Me.lab_111s.TabIndex = 142
        Me.lab_111s.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_111h
        '
        Me.lab_111h.BackColor = System.Drawing.Color.Silver
        Me.lab_111h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_111h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_111h.Location = New System.Drawing.Point(25, 225)
        Me.lab_111h.Name = "lab_111h"
        Me.lab_111h.Size = New System.Drawing.Size(360, 25)
        Me.lab_111h.TabIndex = 141
        Me.lab_111h.Text = "Summe"
        Me.lab_111h.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'VScrollTab1
        '
        Me.VScrollTab1.LargeChange = 2
        Me.VScrollTab1.Location = New System.Drawing.Point(450, 0)
        Me.VScrollTab1.Maximum = 4
        Me.VScrollTab1.Name = "VScrollTab1"
        Me.VScrollTab1.Size = New System.Drawing.Size(15, 250)
        Me.VScrollTab1.TabIndex = 97
        '
        'lab_100u
        '
        Me.lab_100u.BackColor = System.Drawing.Color.Silver
        Me.lab_100u.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_100u.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_100u.Location = New System.Drawing.Point(390, 0)
        Me.lab_100u.Name = "lab_100u"
        Me.lab_100u.Size = New System.Drawing.Size(60, 25)
        Me.lab_100u.TabIndex = 60
        Me.lab_100u.Text = "kN/m²"
        Me.lab_100u.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_100h
        '
        Me.lab_100h.BackColor = System.Drawing.Color.Silver
        Me.lab_100h.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_100h.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_100h.Location = New System.Drawing.Point(25, 0)
        Me.lab_100h.Name = "lab_100h"
        Me.lab_100h.Size = New System.Drawing.Size(365, 25)
        Me.lab_100h.TabIndex = 59
        Me.lab_100h.Text = "Bezeichnung"
        Me.lab_100h.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_100s
        '
        Me.lab_100s.BackColor = System.Drawing.Color.Silver
        Me.lab_100s.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_100s.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_100s.Location = New System.Drawing.Point(0, 0)
        Me.lab_100s.Name = "lab_100s"
        Me.lab_100s.Size = New System.Drawing.Size(25, 25)
        Me.lab_100s.TabIndex = 58
        Me.lab_100s.Text = "Nr."
        Me.lab_100s.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P10
        '
        Me.P10.Controls.Add(Me.lab_2E)
        Me.P10.Controls.Add(Me.lab_2D)
        Me.P10.Controls.Add(Me.lab_2C)
        Me.P10.Controls.Add(Me.lab_2B)
        Me.P10.Controls.Add(Me.P11)
        Me.P10.Controls.Add(Me.lab_2A)
        Me.P10.Controls.Add(Me.VScrollTab2)
        Me.P10.Controls.Add(Me.lab_2Unit)
        Me.P10.Controls.Add(Me.lab_2Text)
        Me.P10.Controls.Add(Me.lab_2Nr)
        Me.P10.Location = New System.Drawing.Point(60, 365)
        Me.P10.Name = "P10"
        Me.P10.Size = New System.Drawing.Size(465, 250)
        Me.P10.TabIndex = 112
        '
        'lab_2E
        '
        Me.lab_2E.BackColor = System.Drawing.Color.Silver
        Me.lab_2E.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2E.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2E.Location = New System.Drawing.Point(390, 0)
        Me.lab_2E.Name = "lab_2E"
        Me.lab_2E.Size = New System.Drawing.Size(60, 25)
        Me.lab_2E.TabIndex = 181
        Me.lab_2E.Text = "E"
        Me.lab_2E.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_2D
        '
        Me.lab_2D.BackColor = System.Drawing.Color.Silver
        Me.lab_2D.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2D.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2D.Location = New System.Drawing.Point(330, 0)
        Me.lab_2D.Name = "lab_2D"
        Me.lab_2D.Size = New System.Drawing.Size(60, 25)
        Me.lab_2D.TabIndex = 180
        Me.lab_2D.Text = "D"
        Me.lab_2D.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_2C
        '
        Me.lab_2C.BackColor = System.Drawing.Color.Silver
        Me.lab_2C.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2C.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2C.Location = New System.Drawing.Point(270, 0)
        Me.lab_2C.Name = "lab_2C"
        Me.lab_2C.Size = New System.Drawing.Size(60, 25)
        Me.lab_2C.TabIndex = 179
        Me.lab_2C.Text = "C"
        Me.lab_2C.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_2B
        '
        Me.lab_2B.BackColor = System.Drawing.Color.Silver
        Me.lab_2B.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2B.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2B.Location = New System.Drawing.Point(210, 0)
        Me.lab_2B.Name = "lab_2B"
        Me.lab_2B.Size = New System.Drawing.Size(60, 25)
        Me.lab_2B.TabIndex = 178
        Me.lab_2B.Text = "B"
        Me.lab_2B.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'P11
        '
        Me.P11.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.P11.Controls.Add(Me.P12)
        Me.P11.Location = New System.Drawing.Point(0, 50)
        Me.P11.Name = "P11"
        Me.P11.Size = New System.Drawing.Size(450, 200)
        Me.P11.TabIndex = 177
        '
        'P12
        '
        Me.P12.BackColor = System.Drawing.SystemColors.Control
        Me.P12.Location = New System.Drawing.Point(0, 0)
        Me.P12.Name = "P12"
        Me.P12.Size = New System.Drawing.Size(450, 175)
        Me.P12.TabIndex = 100
        '
        'lab_2A
        '
        Me.lab_2A.BackColor = System.Drawing.Color.Silver
        Me.lab_2A.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2A.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2A.Location = New System.Drawing.Point(150, 0)
        Me.lab_2A.Name = "lab_2A"
        Me.lab_2A.Size = New System.Drawing.Size(60, 25)
        Me.lab_2A.TabIndex = 142
        Me.lab_2A.Text = "A"
        Me.lab_2A.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'VScrollTab2
        '
        Me.VScrollTab2.LargeChange = 2
        Me.VScrollTab2.Location = New System.Drawing.Point(450, 0)
        Me.VScrollTab2.Maximum = 4
        Me.VScrollTab2.Name = "VScrollTab2"
        Me.VScrollTab2.Size = New System.Drawing.Size(15, 250)
        Me.VScrollTab2.TabIndex = 97
        '
        'lab_2Unit
        '
        Me.lab_2Unit.BackColor = System.Drawing.Color.Silver
        Me.lab_2Unit.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2Unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2Unit.Location = New System.Drawing.Point(150, 25)
        Me.lab_2Unit.Name = "lab_2Unit"
        Me.lab_2Unit.Size = New System.Drawing.Size(300, 25)
        Me.lab_2Unit.TabIndex = 60
        Me.lab_2Unit.Text = "kN/m²"
        Me.lab_2Unit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_2Text
        '
        Me.lab_2Text.BackColor = System.Drawing.Color.Silver
        Me.lab_2Text.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2Text.Location = New System.Drawing.Point(25, 0)
        Me.lab_2Text.Name = "lab_2Text"
        Me.lab_2Text.Size = New System.Drawing.Size(125, 50)
        Me.lab_2Text.TabIndex = 59
        Me.lab_2Text.Text = "Bezeichnung"
        Me.lab_2Text.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lab_2Nr
        '
        Me.lab_2Nr.BackColor = System.Drawing.Color.Silver
        Me.lab_2Nr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lab_2Nr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab_2Nr.Location = New System.Drawing.Point(0, 0)
        Me.lab_2Nr.Name = "lab_2Nr"
        Me.lab_2Nr.Size = New System.Drawing.Size(25, 50)
        Me.lab_2Nr.TabIndex = 58
        Me.lab_2Nr.Text = "Nr."
        Me.lab_2Nr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'panel_direction
        '
        Me.panel_direction.Controls.Add(Me.opt_2)
        Me.panel_direction.Controls.Add(Me.opt_1)
        Me.panel_direction.Controls.Add(Me.opt_0)
        Me.panel_direction.Enabled = False
        Me.panel_direction.Location = New System.Drawing.Point(290, 270)
        Me.panel_direction.Name = "panel_direction"
        Me.panel_direction.Size = New System.Drawing.Size(180, 35)
        Me.panel_direction.TabIndex = 113
        '
        'opt_2
        '
        Me.opt_2.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_2.ImageIndex = 3
        Me.opt_2.ImageList = Me.ImageList
        Me.opt_2.Location = New System.Drawing.Point(120, 0)
        Me.opt_2.Name = "opt_2"
        Me.opt_2.Size = New System.Drawing.Size(60, 35)
        Me.opt_2.TabIndex = 2
        Me.opt_2.Tag = "2"
        '
        'ImageList
        '
        Me.ImageList.ImageSize = New System.Drawing.Size(16, 16)
        Me.ImageList.ImageStream = CType(resources.GetObject("ImageList.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList.TransparentColor = System.Drawing.Color.Transparent
        '
        'opt_1
        '
        Me.opt_1.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_1.ImageIndex = 1
        Me.opt_1.ImageList = Me.ImageList
        Me.opt_1.Location = New System.Drawing.Point(60, 0)
        Me.opt_1.Name = "opt_1"
        Me.opt_1.Size = New System.Drawing.Size(60, 35)
        Me.opt_1.TabIndex = 1
        Me.opt_1.Tag = "1"
        '
        'opt_0
        '
        Me.opt_0.Appearance = System.Windows.Forms.Appearance.Button
        Me.opt_0.ImageIndex = 0
        Me.opt_0.ImageList = Me.ImageList
        Me.opt_0.Location = New System.Drawing.Point(0, 0)
        Me.opt_0.Name = "opt_0"
        Me.opt_0.Size = New System.Drawing.Size(60, 35)
        Me.opt_0.TabIndex = 0
        Me.opt_0.Tag = "0"
        '
        'frm_MainViewer
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(475, 579)
        Me.Controls.Add(Me.panel_direction)
        Me.Controls.Add(Me.P00)
        Me.Controls.Add(Me.P10)
        Me.Controls.Add(Me.btn_Delete)
        Me.Controls.Add(Me.btn_Named)
        Me.Controls.Add(Me.btn_SaveAs)
        Me.Controls.Add(Me.btn_Save)
        Me.Controls.Add(Me.btn_New)
        Me.Controls.Add(Me.Tree_LagerStruktur)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_Select)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_MainViewer"
        Me.ShowInTaskbar = False
        Me.Text = "frm_MainViewer"
        Me.P00.ResumeLayout(False)
        Me.P01.ResumeLayout(False)
        Me.P10.ResumeLayout(False)
        Me.P11.ResumeLayout(False)
        Me.panel_direction.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_SaveAs As System.Windows.Forms.Button
    Friend WithEvents btn_Save As System.Windows.Forms.Button
    Friend WithEvents btn_New As System.Windows.Forms.Button
    Friend WithEvents Tree_LagerStruktur As System.Windows.Forms.TreeView
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents btn_Select As System.Windows.Forms.Button
    Friend WithEvents P00 As System.Windows.Forms.Panel
    Friend WithEvents P01 As System.Windows.Forms.Panel
    Friend WithEvents P02 As System.Windows.Forms.Panel
    Friend WithEvents lab_111u As System.Windows.Forms.Label
    Friend WithEvents lab_111s As System.Windows.Forms.Label
    Friend WithEvents lab_111h As System.Windows.Forms.Label
    Friend WithEvents lab_100u As System.Windows.Forms.Label
    Friend WithEvents lab_100h As System.Windows.Forms.Label
    Friend WithEvents lab_100s As System.Windows.Forms.Label
    Friend WithEvents P10 As System.Windows.Forms.Panel
    Friend WithEvents P11 As System.Windows.Forms.Panel
    Friend WithEvents P12 As System.Windows.Forms.Panel
    Friend WithEvents VScrollTab1 As System.Windows.Forms.VScrollBar
    Friend WithEvents VScrollTab2 As System.Windows.Forms.VScrollBar
    Friend WithEvents lab_2E As System.Windows.Forms.Label
    Friend WithEvents lab_2D As System.Windows.Forms.Label
    Friend WithEvents lab_2C As System.Windows.Forms.Label
    Friend WithEvents lab_2B As System.Windows.Forms.Label
    Friend WithEvents lab_2A As System.Windows.Forms.Label
    Friend WithEvents lab_2Unit As System.Windows.Forms.Label
    Friend WithEvents lab_2Text As System.Windows.Forms.Label
    Friend WithEvents lab_2Nr As System.Windows.Forms.Label
    Friend WithEvents panel_direction As System.Windows.Forms.Panel
    Friend WithEvents opt_0 As System.Windows.Forms.RadioButton
    Friend WithEvents ImageList As System.Windows.Forms.ImageList
    Friend WithEvents opt_1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt_2 As System.Windows.Forms.RadioButton
    Friend WithEvents btn_Delete As System.Windows.Forms.Button
    Friend WithEvents btn_Named As System.Windows.Forms.Button
End Class
