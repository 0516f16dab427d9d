Partial Class frm_EditVM_DB
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_EditVM_DB))
        Me.Tree_VM = New System.Windows.Forms.TreeView()
        Me.txt_b = New MyControls.MyTextBox()
        Me.lab14u = New System.Windows.Forms.Label()
        Me.lab14s = New System.Windows.Forms.Label()
        Me.lab14h = New System.Windows.Forms.Label()
        Me.txt_ls = New MyControls.MyTextBox()
        Me.lab13i = New System.Windows.Forms.Label()
        Me.lab13u = New System.Windows.Forms.Label()
        Me.lab13s = New System.Windows.Forms.Label()
        Me.lab13h = New System.Windows.Forms.Label()
        Me.txt_dk = New MyControls.MyTextBox()
        Me.lab12i = New System.Windows.Forms.Label()
        Me.lab12u = New System.Windows.Forms.Label()
        Me.lab12s = New System.Windows.Forms.Label()
        Me.lab12h = New System.Windows.Forms.Label()
        Me.txt_d1 = New MyControls.MyTextBox()
        Me.lab11i = New System.Windows.Forms.Label()
        Me.lab11u = New System.Windows.Forms.Label()
        Me.lab11s = New System.Windows.Forms.Label()
        Me.lab11h = New System.Windows.Forms.Label()
        Me.lab14i = New System.Windows.Forms.Label()
        Me.lab15i = New System.Windows.Forms.Label()
        Me.txt_k = New MyControls.MyTextBox()
        Me.lab15u = New System.Windows.Forms.Label()
        Me.lab15s = New System.Windows.Forms.Label()
        Me.lab15h = New System.Windows.Forms.Label()
        Me.lab16i = New System.Windows.Forms.Label()
        Me.txt_KopfForm = New MyControls.MyTextBox()
        Me.lab16u = New System.Windows.Forms.Label()
        Me.lab16s = New System.Windows.Forms.Label()
        Me.lab16h = New System.Windows.Forms.Label()
        Me.lab17i = New System.Windows.Forms.Label()
        Me.txt_ArtNr = New MyControls.MyTextBox()
        Me.lab17u = New System.Windows.Forms.Label()
        Me.lab17s = New System.Windows.Forms.Label()
        Me.lab17h = New System.Windows.Forms.Label()
        Me.lab18i = New System.Windows.Forms.Label()
        Me.txt_Type = New MyControls.MyTextBox()
        Me.lab18u = New System.Windows.Forms.Label()
        Me.lab18s = New System.Windows.Forms.Label()
        Me.lab18h = New System.Windows.Forms.Label()
        Me.lab19i = New System.Windows.Forms.Label()
        Me.txt_bKopf = New MyControls.MyTextBox()
        Me.lab19u = New System.Windows.Forms.Label()
        Me.lab19s = New System.Windows.Forms.Label()
        Me.lab19h = New System.Windows.Forms.Label()
        Me.lab20i = New System.Windows.Forms.Label()
        Me.txt_NKL = New MyControls.MyTextBox()
        Me.lab20u = New System.Windows.Forms.Label()
        Me.lab20s = New System.Windows.Forms.Label()
        Me.lab20h = New System.Windows.Forms.Label()
        Me.txt_CurNr = New System.Windows.Forms.TextBox()
        Me.btn_11 = New System.Windows.Forms.Button()
        Me.btn_12 = New System.Windows.Forms.Button()
        Me.btn_13 = New System.Windows.Forms.Button()
        Me.btn_14 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Tree_VM
        '
        Me.Tree_VM.HideSelection = False
        Me.Tree_VM.Location = New System.Drawing.Point(5, 5)
        Me.Tree_VM.Name = "Tree_VM"
        Me.Tree_VM.Size = New System.Drawing.Size(310, 440)
        Me.Tree_VM.Sorted = True
        Me.Tree_VM.TabIndex = 2
        '
        'txt_b
        '
        Me.txt_b.DefaultValue = Nothing
        Me.txt_b.DiplayText = Nothing
        Me.txt_b.ErrorNr = CType(0, Long)
        Me.txt_b.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_b.Format = "0"
        Me.txt_b.GrpIndex = 7
        Me.txt_b.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numbers
        Me.txt_b.Linked = Nothing
        Me.txt_b.Location = New System.Drawing.Point(575, 200)
        Me.txt_b.MaxDef = 9999.9R
        Me.txt_b.MaxDefInclude = True
        Me.txt_b.MinDef = 0R
        Me.txt_b.MinDefInclude = False
        Me.txt_b.MustInput = False
        Me.txt_b.Name = "txt_b"
        Me.txt_b.Size = New System.Drawing.Size(145, 20)
        Me.txt_b.TabIndex = 124
        Me.txt_b.Text = "txt_b"
        Me.txt_b.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab14u
        '
        Me.lab14u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab14u.Location = New System.Drawing.Point(740, 115)
        Me.lab14u.Name = "lab14u"
        Me.lab14u.Size = New System.Drawing.Size(40, 16)
        Me.lab14u.TabIndex = 127
        Me.lab14u.Text = "14"
        Me.lab14u.Visible = False
        '
        'lab14s
        '
        Me.lab14s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab14s.Location = New System.Drawing.Point(525, 115)
        Me.lab14s.Name = "lab14s"
        Me.lab14s.Size = New System.Drawing.Size(20, 16)
        Me.lab14s.TabIndex = 126
        Me.lab14s.Text = "14"
        Me.lab14s.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lab14s.Visible = False
        '
        'lab14h
        '
        Me.lab14h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab14h.Location = New System.Drawing.Point(330, 115)
        Me.lab14h.Name = "lab14h"
        Me.lab14h.Size = New System.Drawing.Size(175, 16)
        Me.lab14h.TabIndex = 125
        Me.lab14h.Text = "Kopfform"
        '
        'txt_ls
        '
        Me.txt_ls.DefaultValue = "40"
        Me.txt_ls.DiplayText = Nothing
        Me.txt_ls.ErrorNr = CType(0, Long)
        Me.txt_ls.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ls.Format = "0"
        Me.txt_ls.GrpIndex = 7
        Me.txt_ls.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numbers
        Me.txt_ls.Linked = Nothing
        Me.txt_ls.Location = New System.Drawing.Point(575, 140)
        Me.txt_ls.MaxDef = 9999.9R
        Me.txt_ls.MaxDefInclude = False
        Me.txt_ls.MinDef = 10R
        Me.txt_ls.MinDefInclude = False
        Me.txt_ls.MustInput = True
        Me.txt_ls.Name = "txt_ls"
        Me.txt_ls.Size = New System.Drawing.Size(145, 20)
        Me.txt_ls.TabIndex = 119
        Me.txt_ls.Text = "txt_ls"
        Me.txt_ls.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab13i
        '
        Me.lab13i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab13i.Location = New System.Drawing.Point(545, 95)
        Me.lab13i.Name = "lab13i"
        Me.lab13i.Size = New System.Drawing.Size(28, 16)
        Me.lab13i.TabIndex = 123
        Me.lab13i.Text = "1"
        '
        'lab13u
        '
        Me.lab13u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab13u.Location = New System.Drawing.Point(740, 85)
        Me.lab13u.Name = "lab13u"
        Me.lab13u.Size = New System.Drawing.Size(40, 16)
        Me.lab13u.TabIndex = 122
        Me.lab13u.Text = "mm"
        '
        'lab13s
        '
        Me.lab13s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab13s.Location = New System.Drawing.Point(525, 85)
        Me.lab13s.Name = "lab13s"
        Me.lab13s.Size = New System.Drawing.Size(20, 16)
        Me.lab13s.TabIndex = 121
        Me.lab13s.Text = "d"
        Me.lab13s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab13h
        '
        Me.lab13h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab13h.Location = New System.Drawing.Point(330, 85)
        Me.lab13h.Name = "lab13h"
        Me.lab13h.Size = New System.Drawing.Size(175, 16)
        Me.lab13h.TabIndex = 120
        Me.lab13h.Text = "Nenndurchmesser"
        '
        'txt_dk
        '
        Me.txt_dk.DefaultValue = "8.0"
        Me.txt_dk.DiplayText = Nothing
        Me.txt_dk.ErrorNr = CType(0, Long)
        Me.txt_dk.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_dk.Format = "0.00"
        Me.txt_dk.GrpIndex = 7
        Me.txt_dk.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numbers
        Me.txt_dk.Linked = Nothing
        Me.txt_dk.Location = New System.Drawing.Point(575, 170)
        Me.txt_dk.MaxDef = 999.9R
        Me.txt_dk.MaxDefInclude = True
        Me.txt_dk.MinDef = 6R
        Me.txt_dk.MinDefInclude = True
        Me.txt_dk.MustInput = True
        Me.txt_dk.Name = "txt_dk"
        Me.txt_dk.Size = New System.Drawing.Size(145, 20)
        Me.txt_dk.TabIndex = 114
        Me.txt_dk.Text = "txt_dk"
        Me.txt_dk.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab12i
        '
        Me.lab12i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab12i.Location = New System.Drawing.Point(545, 65)
        Me.lab12i.Name = "lab12i"
        Me.lab12i.Size = New System.Drawing.Size(28, 16)
        Me.lab12i.TabIndex = 118
        Me.lab12i.Text = "12"
        Me.lab12i.Visible = False
        '
        'lab12u
        '
        Me.lab12u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab12u.Location = New System.Drawing.Point(740, 55)
        Me.lab12u.Name = "lab12u"
        Me.lab12u.Size = New System.Drawing.Size(40, 16)
        Me.lab12u.TabIndex = 117
        Me.lab12u.Text = "12"
        Me.lab12u.Visible = False
        '
        'lab12s
        '
        Me.lab12s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab12s.Location = New System.Drawing.Point(525, 55)
        Me.lab12s.Name = "lab12s"
        Me.lab12s.Size = New System.Drawing.Size(20, 16)
        Me.lab12s.TabIndex = 116
        Me.lab12s.Text = "12"
        Me.lab12s.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lab12s.Visible = False
        '
        'lab12h
        '
        Me.lab12h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab12h.Location = New System.Drawing.Point(330, 55)
        Me.lab12h.Name = "lab12h"
        Me.lab12h.Size = New System.Drawing.Size(175, 16)
        Me.lab12h.TabIndex = 115
        Me.lab12h.Text = "Schrauben-Typ"
        '
        'txt_d1
        '
        Me.txt_d1.DefaultValue = "4.0"
        Me.txt_d1.DiplayText = Nothing
        Me.txt_d1.Enabled = False
        Me.txt_d1.ErrorNr = CType(0, Long)
        Me.txt_d1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_d1.Format = "0.0"
        Me.txt_d1.GrpIndex = 7
        Me.txt_d1.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numbers
        Me.txt_d1.Linked = Nothing
        Me.txt_d1.Location = New System.Drawing.Point(575, 80)
        Me.txt_d1.MaxDef = 12R
        Me.txt_d1.MaxDefInclude = True
        Me.txt_d1.MinDef = 6R
        Me.txt_d1.MinDefInclude = True
        Me.txt_d1.MustInput = True
        Me.txt_d1.Name = "txt_d1"
        Me.txt_d1.Size = New System.Drawing.Size(145, 20)
        Me.txt_d1.TabIndex = 109
        Me.txt_d1.Text = "txt_d1"
        Me.txt_d1.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab11i
        '
        Me.lab11i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab11i.Location = New System.Drawing.Point(545, 35)
        Me.lab11i.Name = "lab11i"
        Me.lab11i.Size = New System.Drawing.Size(28, 16)
        Me.lab11i.TabIndex = 113
        Me.lab11i.Text = "11"
        Me.lab11i.Visible = False
        '
        'lab11u
        '
        Me.lab11u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab11u.Location = New System.Drawing.Point(740, 25)
        Me.lab11u.Name = "lab11u"
        Me.lab11u.Size = New System.Drawing.Size(40, 16)
        Me.lab11u.TabIndex = 112
        Me.lab11u.Text = "11"
        Me.lab11u.Visible = False
        '
        'lab11s
        '
        Me.lab11s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab11s.Location = New System.Drawing.Point(525, 25)
        Me.lab11s.Name = "lab11s"
        Me.lab11s.Size = New System.Drawing.Size(20, 16)
        Me.lab11s.TabIndex = 111
        Me.lab11s.Text = "11"
        Me.lab11s.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lab11s.Visible = False
        '
        'lab11h
        '
        Me.lab11h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab11h.Location = New System.Drawing.Point(330, 25)
        Me.lab11h.Name = "lab11h"
        Me.lab11h.Size = New System.Drawing.Size(175, 16)
        Me.lab11h.TabIndex = 110
        Me.lab11h.Text = "Artikel-Nummer"
        '
        'lab14i
        '
        Me.lab14i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab14i.Location = New System.Drawing.Point(545, 125)
        Me.lab14i.Name = "lab14i"
        Me.lab14i.Size = New System.Drawing.Size(28, 16)
        Me.lab14i.TabIndex = 128
        Me.lab14i.Text = "14"
        Me.lab14i.Visible = False
        '
        'lab15i
        '
        Me.lab15i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab15i.Location = New System.Drawing.Point(545, 155)
        Me.lab15i.Name = "lab15i"
        Me.lab15i.Size = New System.Drawing.Size(28, 16)
        Me.lab15i.TabIndex = 133
        Me.lab15i.Text = "s"
        '
        'txt_k
        '
        Me.txt_k.DefaultValue = Nothing
        Me.txt_k.DiplayText = Nothing
        Me.txt_k.ErrorNr = CType(0, Long)
        Me.txt_k.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_k.Format = "0.00"
        Me.txt_k.GrpIndex = 7
        Me.txt_k.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numbers
        Me.txt_k.Linked = Nothing
        Me.txt_k.Location = New System.Drawing.Point(575, 260)
        Me.txt_k.MaxDef = 9999.9R
        Me.txt_k.MaxDefInclude = False
        Me.txt_k.MinDef = 0R
        Me.txt_k.MinDefInclude = True
        Me.txt_k.MustInput = False
        Me.txt_k.Name = "txt_k"
        Me.txt_k.Size = New System.Drawing.Size(145, 20)
        Me.txt_k.TabIndex = 129
        Me.txt_k.Text = "txt_k"
        Me.txt_k.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab15u
        '
        Me.lab15u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab15u.Location = New System.Drawing.Point(740, 145)
        Me.lab15u.Name = "lab15u"
        Me.lab15u.Size = New System.Drawing.Size(40, 16)
        Me.lab15u.TabIndex = 132
        Me.lab15u.Text = "mm"
        '
        'lab15s
        '
        Me.lab15s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab15s.Location = New System.Drawing.Point(525, 145)
        Me.lab15s.Name = "lab15s"
        Me.lab15s.Size = New System.Drawing.Size(20, 16)
        Me.lab15s.TabIndex = 131
        Me.lab15s.Text = "l"
        Me.lab15s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab15h
        '
        Me.lab15h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab15h.Location = New System.Drawing.Point(330, 145)
        Me.lab15h.Name = "lab15h"
        Me.lab15h.Size = New System.Drawing.Size(175, 16)
        Me.lab15h.TabIndex = 130
        Me.lab15h.Text = "Schraubenlänge"
        '
        'lab16i
        '
        Me.lab16i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab16i.Location = New System.Drawing.Point(545, 185)
        Me.lab16i.Name = "lab16i"
        Me.lab16i.Size = New System.Drawing.Size(28, 16)
        Me.lab16i.TabIndex = 138
        Me.lab16i.Text = "k"
        '
        'txt_KopfForm
        '
        Me.txt_KopfForm.DefaultValue = Nothing
        Me.txt_KopfForm.DiplayText = Nothing
        Me.txt_KopfForm.Enabled = False
        Me.txt_KopfForm.ErrorNr = CType(0, Long)
        Me.txt_KopfForm.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_KopfForm.Format = Nothing
        Me.txt_KopfForm.GrpIndex = 7
        Me.txt_KopfForm.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numberspoint
        Me.txt_KopfForm.Linked = Nothing
        Me.txt_KopfForm.Location = New System.Drawing.Point(575, 110)
        Me.txt_KopfForm.MaxDef = 0R
        Me.txt_KopfForm.MaxDefInclude = True
        Me.txt_KopfForm.MinDef = 0R
        Me.txt_KopfForm.MinDefInclude = True
        Me.txt_KopfForm.MustInput = False
        Me.txt_KopfForm.Name = "txt_KopfForm"
        Me.txt_KopfForm.Size = New System.Drawing.Size(145, 20)
        Me.txt_KopfForm.TabIndex = 134
        Me.txt_KopfForm.Text = "txt_KopfForm"
        Me.txt_KopfForm.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab16u
        '
        Me.lab16u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab16u.Location = New System.Drawing.Point(740, 175)
        Me.lab16u.Name = "lab16u"
        Me.lab16u.Size = New System.Drawing.Size(40, 16)
        Me.lab16u.TabIndex = 137
        Me.lab16u.Text = "mm"
        '
        'lab16s
        '
        Me.lab16s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab16s.Location = New System.Drawing.Point(525, 175)
        Me.lab16s.Name = "lab16s"
        Me.lab16s.Size = New System.Drawing.Size(20, 16)
        Me.lab16s.TabIndex = 136
        Me.lab16s.Text = "d"
        Me.lab16s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab16h
        '
        Me.lab16h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab16h.Location = New System.Drawing.Point(330, 175)
        Me.lab16h.Name = "lab16h"
        Me.lab16h.Size = New System.Drawing.Size(175, 16)
        Me.lab16h.TabIndex = 135
        Me.lab16h.Text = "Kopfdurchmesser"
        '
        'lab17i
        '
        Me.lab17i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab17i.Location = New System.Drawing.Point(545, 215)
        Me.lab17i.Name = "lab17i"
        Me.lab17i.Size = New System.Drawing.Size(28, 16)
        Me.lab17i.TabIndex = 143
        Me.lab17i.Text = "17"
        Me.lab17i.Visible = False
        '
        'txt_ArtNr
        '
        Me.txt_ArtNr.DefaultValue = Nothing
        Me.txt_ArtNr.DiplayText = Nothing
        Me.txt_ArtNr.ErrorNr = CType(0, Long)
        Me.txt_ArtNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_ArtNr.Format = Nothing
        Me.txt_ArtNr.GrpIndex = 7
        Me.txt_ArtNr.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numberspoint
        Me.txt_ArtNr.Linked = Nothing
        Me.txt_ArtNr.Location = New System.Drawing.Point(575, 20)
        Me.txt_ArtNr.MaxDef = 0R
        Me.txt_ArtNr.MaxDefInclude = True
        Me.txt_ArtNr.MinDef = 0R
        Me.txt_ArtNr.MinDefInclude = True
        Me.txt_ArtNr.MustInput = False
        Me.txt_ArtNr.Name = "txt_ArtNr"
        Me.txt_ArtNr.Size = New System.Drawing.Size(145, 20)
        Me.txt_ArtNr.TabIndex = 139
        Me.txt_ArtNr.Text = "txt_ArtNr"
        Me.txt_ArtNr.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab17u
        '
        Me.lab17u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab17u.Location = New System.Drawing.Point(740, 205)
        Me.lab17u.Name = "lab17u"
        Me.lab17u.Size = New System.Drawing.Size(40, 16)
        Me.lab17u.TabIndex = 142
        Me.lab17u.Text = "mm"
        '
        'lab17s
        '
        Me.lab17s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab17s.Location = New System.Drawing.Point(525, 205)
        Me.lab17s.Name = "lab17s"
        Me.lab17s.Size = New System.Drawing.Size(20, 16)
        Me.lab17s.TabIndex = 141
        Me.lab17s.Text = "b"
        Me.lab17s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab17h
        '
        Me.lab17h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab17h.Location = New System.Drawing.Point(330, 205)
        Me.lab17h.Name = "lab17h"
        Me.lab17h.Size = New System.Drawing.Size(175, 16)
        Me.lab17h.TabIndex = 140
        Me.lab17h.Text = "Untere Gewindelänge"
        '
        'lab18i
        '
        Me.lab18i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab18i.Location = New System.Drawing.Point(545, 245)
        Me.lab18i.Name = "lab18i"
        Me.lab18i.Size = New System.Drawing.Size(28, 16)
        Me.lab18i.TabIndex = 148
        Me.lab18i.Text = "Kopf"
        '
        'txt_Type
        '
        Me.txt_Type.DefaultValue = Nothing
        Me.txt_Type.DiplayText = Nothing
        Me.txt_Type.Enabled = False
        Me.txt_Type.ErrorNr = CType(0, Long)
        Me.txt_Type.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Type.Format = Nothing
        Me.txt_Type.GrpIndex = 7
        Me.txt_Type.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numberspoint
        Me.txt_Type.Linked = Nothing
        Me.txt_Type.Location = New System.Drawing.Point(575, 50)
        Me.txt_Type.MaxDef = 0R
        Me.txt_Type.MaxDefInclude = True
        Me.txt_Type.MinDef = 0R
        Me.txt_Type.MinDefInclude = True
        Me.txt_Type.MustInput = False
        Me.txt_Type.Name = "txt_Type"
        Me.txt_Type.Size = New System.Drawing.Size(145, 20)
        Me.txt_Type.TabIndex = 144
        Me.txt_Type.Text = "txt_Type"
        Me.txt_Type.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab18u
        '
        Me.lab18u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab18u.Location = New System.Drawing.Point(740, 235)
        Me.lab18u.Name = "lab18u"
        Me.lab18u.Size = New System.Drawing.Size(40, 16)
        Me.lab18u.TabIndex = 147
        Me.lab18u.Text = "mm"
        '
        'lab18s
        '
        Me.lab18s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab18s.Location = New System.Drawing.Point(525, 235)
        Me.lab18s.Name = "lab18s"
        Me.lab18s.Size = New System.Drawing.Size(20, 16)
        Me.lab18s.TabIndex = 146
        Me.lab18s.Text = "b"
        Me.lab18s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab18h
        '
        Me.lab18h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab18h.Location = New System.Drawing.Point(330, 235)
        Me.lab18h.Name = "lab18h"
        Me.lab18h.Size = New System.Drawing.Size(175, 16)
        Me.lab18h.TabIndex = 145
        Me.lab18h.Text = "Obere Gewindelänge"
        '
        'lab19i
        '
        Me.lab19i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab19i.Location = New System.Drawing.Point(545, 275)
        Me.lab19i.Name = "lab19i"
        Me.lab19i.Size = New System.Drawing.Size(28, 16)
        Me.lab19i.TabIndex = 153
        Me.lab19i.Text = "19"
        Me.lab19i.Visible = False
        '
        'txt_bKopf
        '
        Me.txt_bKopf.DefaultValue = Nothing
        Me.txt_bKopf.DiplayText = Nothing
        Me.txt_bKopf.ErrorNr = CType(0, Long)
        Me.txt_bKopf.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_bKopf.Format = "0"
        Me.txt_bKopf.GrpIndex = 7
        Me.txt_bKopf.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numbers
        Me.txt_bKopf.Linked = Nothing
        Me.txt_bKopf.Location = New System.Drawing.Point(575, 230)
        Me.txt_bKopf.MaxDef = 9999.9R
        Me.txt_bKopf.MaxDefInclude = True
        Me.txt_bKopf.MinDef = 0R
        Me.txt_bKopf.MinDefInclude = True
        Me.txt_bKopf.MustInput = False
        Me.txt_bKopf.Name = "txt_bKopf"
        Me.txt_bKopf.Size = New System.Drawing.Size(145, 20)
        Me.txt_bKopf.TabIndex = 149
        Me.txt_bKopf.Text = "txt_bKopf"
        Me.txt_bKopf.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab19u
        '
        Me.lab19u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab19u.Location = New System.Drawing.Point(740, 265)
        Me.lab19u.Name = "lab19u"
        Me.lab19u.Size = New System.Drawing.Size(40, 16)
        Me.lab19u.TabIndex = 152
        Me.lab19u.Text = "mm"
        '
        'lab19s
        '
        Me.lab19s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab19s.Location = New System.Drawing.Point(525, 265)
        Me.lab19s.Name = "lab19s"
        Me.lab19s.Size = New System.Drawing.Size(20, 16)
        Me.lab19s.TabIndex = 151
        Me.lab19s.Text = "k"
        Me.lab19s.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lab19h
        '
        Me.lab19h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab19h.Location = New System.Drawing.Point(330, 265)
        Me.lab19h.Name = "lab19h"
        Me.lab19h.Size = New System.Drawing.Size(175, 16)
        Me.lab19h.TabIndex = 150
        Me.lab19h.Text = "Kopfhöhe"
        '
        'lab20i
        '
        Me.lab20i.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab20i.Location = New System.Drawing.Point(545, 305)
        Me.lab20i.Name = "lab20i"
        Me.lab20i.Size = New System.Drawing.Size(28, 16)
        Me.lab20i.TabIndex = 158
        Me.lab20i.Text = "20"
        Me.lab20i.Visible = False
        '
        'txt_NKL
        '
        Me.txt_NKL.DefaultValue = Nothing
        Me.txt_NKL.DiplayText = Nothing
        Me.txt_NKL.Enabled = False
        Me.txt_NKL.ErrorNr = CType(0, Long)
        Me.txt_NKL.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_NKL.Format = Nothing
        Me.txt_NKL.GrpIndex = 7
        Me.txt_NKL.InputTyp = MyControls.MyTextBox.clsMyInputTyp.numberspoint
        Me.txt_NKL.Linked = Nothing
        Me.txt_NKL.Location = New System.Drawing.Point(575, 290)
        Me.txt_NKL.MaxDef = 0R
        Me.txt_NKL.MaxDefInclude = True
        Me.txt_NKL.MinDef = 0R
        Me.txt_NKL.MinDefInclude = True
        Me.txt_NKL.MustInput = False
        Me.txt_NKL.Name = "txt_NKL"
        Me.txt_NKL.Size = New System.Drawing.Size(145, 20)
        Me.txt_NKL.TabIndex = 154
        Me.txt_NKL.Text = "txt_NKL"
        Me.txt_NKL.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lab20u
        '
        Me.lab20u.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab20u.Location = New System.Drawing.Point(740, 295)
        Me.lab20u.Name = "lab20u"
        Me.lab20u.Size = New System.Drawing.Size(40, 16)
        Me.lab20u.TabIndex = 157
        Me.lab20u.Text = "20"
        Me.lab20u.Visible = False
        '
        'lab20s
        '
        Me.lab20s.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab20s.Location = New System.Drawing.Point(525, 295)
        Me.lab20s.Name = "lab20s"
        Me.lab20s.Size = New System.Drawing.Size(20, 16)
        Me.lab20s.TabIndex = 156
        Me.lab20s.Text = "20"
        Me.lab20s.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lab20s.Visible = False
        '
        'lab20h
        '
        Me.lab20h.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lab20h.Location = New System.Drawing.Point(330, 295)
        Me.lab20h.Name = "lab20h"
        Me.lab20h.Size = New System.Drawing.Size(175, 16)
        Me.lab20h.TabIndex = 155
        Me.lab20h.Text = "Nutzungsklasssen"
        '
        'txt_CurNr
        '
        Me.txt_CurNr.Location = New System.Drawing.Point(330, 335)
        Me.txt_CurNr.Name = "txt_CurNr"
        Me.txt_CurNr.Size = New System.Drawing.Size(75, 20)
        Me.txt_CurNr.TabIndex = 159
        Me.txt_CurNr.Text = "txt_CurNr"
        Me.txt_CurNr.Visible = False
        '
        'btn_11
        '
        Me.btn_11.Location = New System.Drawing.Point(575, 325)
        Me.btn_11.Name = "btn_11"
        Me.btn_11.Size = New System.Drawing.Size(145, 25)
        Me.btn_11.TabIndex = 160
        Me.btn_11.Text = "Speichern"
        '
        'btn_12
        '
        Me.btn_12.Location = New System.Drawing.Point(575, 355)
        Me.btn_12.Name = "btn_12"
        Me.btn_12.Size = New System.Drawing.Size(145, 25)
        Me.btn_12.TabIndex = 161
        Me.btn_12.Text = "Löschen"
        '
        'btn_13
        '
        Me.btn_13.Location = New System.Drawing.Point(575, 385)
        Me.btn_13.Name = "btn_13"
        Me.btn_13.Size = New System.Drawing.Size(145, 25)
        Me.btn_13.TabIndex = 162
        Me.btn_13.Text = "btn_13"
        Me.btn_13.Visible = False
        '
        'btn_14
        '
        Me.btn_14.Location = New System.Drawing.Point(575, 425)
        Me.btn_14.Name = "btn_14"
        Me.btn_14.Size = New System.Drawing.Size(145, 25)
        Me.btn_14.TabIndex = 163
        Me.btn_14.Text = "Beenden"
        '
        'frm_EditVM_DB
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 461)
        Me.Controls.Add(Me.btn_14)
        Me.Controls.Add(Me.btn_13)
        Me.Controls.Add(Me.btn_12)
        Me.Controls.Add(Me.btn_11)
        Me.Controls.Add(Me.txt_CurNr)
        Me.Controls.Add(Me.txt_NKL)
        Me.Controls.Add(Me.txt_bKopf)
        Me.Controls.Add(Me.txt_Type)
        Me.Controls.Add(Me.txt_ArtNr)
        Me.Controls.Add(Me.txt_KopfForm)
        Me.Controls.Add(Me.txt_k)
        Me.Controls.Add(Me.txt_b)
        Me.Controls.Add(Me.txt_ls)
        Me.Controls.Add(Me.txt_dk)
        Me.Controls.Add(Me.txt_d1)
        Me.Controls.Add(Me.lab20i)
        Me.Controls.Add(Me.lab20u)
        Me.Controls.Add(Me.lab20s)
        Me.Controls.Add(Me.lab20h)
        Me.Controls.Add(Me.lab19i)
        Me.Controls.Add(Me.lab19u)
        Me.Controls.Add(Me.lab19s)
        Me.Controls.Add(Me.lab19h)
        Me.Controls.Add(Me.lab18i)
        Me.Controls.Add(Me.lab18u)
        Me.Controls.Add(Me.lab18s)
        Me.Controls.Add(Me.lab18h)
        Me.Controls.Add(Me.lab17i)
        Me.Controls.Add(Me.lab17u)
        Me.Controls.Add(Me.lab17s)
        Me.Controls.Add(Me.lab17h)
        Me.Controls.Add(Me.lab16i)
        Me.Controls.Add(Me.lab16u)
        Me.Controls.Add(Me.lab16s)
        Me.Controls.Add(Me.lab16h)
        Me.Controls.Add(Me.lab15i)
        Me.Controls.Add(Me.lab15u)
        Me.Controls.Add(Me.lab15s)
        Me.Controls.Add(Me.lab15h)
        Me.Controls.Add(Me.lab14i)
        Me.Controls.Add(Me.lab14u)
        Me.Controls.Add(Me.lab14s)
        Me.Controls.Add(Me.lab14h)
        Me.Controls.Add(Me.lab13i)
        Me.Controls.Add(Me.lab13u)
        Me.Controls.Add(Me.lab13s)
        Me.Controls.Add(Me.lab13h)
        Me.Controls.Add(Me.lab12i)
        Me.Controls.Add(Me.lab12u)
        Me.Controls.Add(Me.lab12s)
        Me.Controls.Add(Me.lab12h)
        Me.Controls.Add(Me.lab11i)
        Me.Controls.Add(Me.lab11u)
        Me.Controls.Add(Me.lab11s)
        Me.Controls.Add(Me.lab11h)
        Me.Controls.Add(Me.Tree_VM)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_EditVM_DB"
        Me.ShowInTaskbar = False
        Me.Text = "Schrauben-Datenbank"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Tree_VM As System.Windows.Forms.TreeView
    Friend WithEvents txt_b As MyControls.MyTextBox
    Friend WithEvents lab14u As System.Windows.Forms.Label
    Friend WithEvents lab14s As System.Windows.Forms.Label
    Friend WithEvents lab14h As System.Windows.Forms.Label
    Friend WithEvents txt_ls As MyControls.MyTextBox
    Friend WithEvents lab13i As System.Windows.Forms.Label
    Friend WithEvents lab13u As System.Windows.Forms.Label
    Friend WithEvents lab13s As System.Windows.Forms.Label
    Friend WithEvents lab13h As System.Windows.Forms.Label
    Friend WithEvents txt_dk As MyControls.MyTextBox
    Friend WithEvents lab12i As System.Windows.Forms.Label
    Friend WithEvents lab12u As System.Windows.Forms.Label
    Friend WithEvents lab12s As System.Windows.Forms.Label
    Friend WithEvents lab12h As System.Windows.Forms.Label
    Friend WithEvents txt_d1 As MyControls.MyTextBox
    Friend WithEvents lab11i As System.Windows.Forms.Label
    Friend WithEvents lab11u As System.Windows.Forms.Label
    Friend WithEvents lab11s As System.Windows.Forms.Label
    Friend WithEvents lab11h As System.Windows.Forms.Label
    Friend WithEvents lab14i As System.Windows.Forms.Label
    Friend WithEvents lab15i As System.Windows.Forms.Label
    Friend WithEvents txt_k As MyControls.MyTextBox
    Friend WithEvents lab15u As System.Windows.Forms.Label
    Friend WithEvents lab15s As System.Windows.Forms.Label
    Friend WithEvents lab15h As System.Windows.Forms.Label
    Friend WithEvents lab16i As System.Windows.Forms.Label
    Friend WithEvents txt_KopfForm As MyControls.MyTextBox
    Friend WithEvents lab16u As System.Windows.Forms.Label
    Friend WithEvents lab16s As System.Windows.Forms.Label
    Friend WithEvents lab16h As System.Windows.Forms.Label
    Friend WithEvents lab17i As System.Windows.Forms.Label
    Friend WithEvents txt_ArtNr As MyControls.MyTextBox
    Friend WithEvents lab17u As System.Windows.Forms.Label
    Friend WithEvents lab17s As System.Windows.Forms.Label
    Friend WithEvents lab17h As System.Windows.Forms.Label
    Friend WithEvents lab18i As System.Windows.Forms.Label
    Friend WithEvents txt_Type As MyControls.MyTextBox
    Friend WithEvents lab18u As System.Windows.Forms.Label
    Friend WithEvents lab18s As System.Windows.Forms.Label
    Friend WithEvents lab18h As System.Windows.Forms.Label
    Friend WithEvents lab19i As System.Windows.Forms.Label
    Friend WithEvents txt_bKopf As MyControls.MyTextBox
    Friend WithEvents lab19u As System.Windows.Forms.Label
    Friend WithEvents lab19s As System.Windows.Forms.Label
    Friend WithEvents lab19h As System.Windows.Forms.Label
    Friend WithEvents lab20i As System.Windows.Forms.Label
    Friend WithEvents txt_NKL As MyControls.MyTextBox
    Friend WithEvents lab20u As System.Windows.Forms.Label
    Friend WithEvents lab20s As System.Windows.Forms.Label
    Friend WithEvents lab20h As System.Windows.Forms.Label
    Friend WithEvents txt_CurNr As System.Windows.Forms.TextBox
    Friend WithEvents btn_11 As System.Windows.Forms.Button
    Friend WithEvents btn_12 As System.Windows.Forms.Button
    Friend WithEvents btn_13 As System.Windows.Forms.Button
    Friend WithEvents btn_14 As System.Windows.Forms.Button

End Class
