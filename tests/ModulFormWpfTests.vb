' Modules 06 and 0303 (MELLENIA) without WPF: the forms load under Mono/Xvfb and use the 2D view.
Imports System.Windows.Forms
Imports MainForms

Public Class ModulFormWpfTests

    ''' <summary>
    ''' Both forms are created as ModulInitialisierenClass creates them (New, then the objects it
    ''' hands over; its factory itself also creates the WPF-based StatikM06_Grafik/StatikM0303_Grafik).
    ''' Without 3D the 3D host stays a plain control; 0303 then loads its six panels and, on its
    ''' result panel, dimensions the frame corner from the inputs.
    ''' </summary>
    <Fact>
    Public Sub Modul06Und0303_LadenOhneWpf_0303Rechnet()
        Initialisieren("")
        Dim F06 As New frm_Modul06
        Assert.Equal(GetType(Control), F06.Controls.Find("PicSystemImage3D", False).Single().GetType())

        Dim Mat As New MaterialVerwalten.MaterialVerwaltenClass With {.DBCom = DBCom, .Sprache = Sprache}
        Mat.GlobaleMateriallisteEinlesen()
        Dim B As New StatikM0303.StatikM0303_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF,
            .VM_IntitialisierenObj = New StatikVerbindungsmittelAllgemein.VerbindungsmittelInitialisieren(DBCom, Sprache)}
        Dim F As New frm_Modul0303 With {.StatikM_Berechnung_Obj = B, .MaterialVerwObj = Mat, .frmMainMDI = New frm_MainMDI,
            .StatikM_Ausgabe_Obj = New StatikM0303.StatikM0303_Ausgabe With {.StatikM_Berechnung_Obj = B}}
        F.Show()
        Dim Feld = Function(Name As String) F.Controls.Find(Name, True).Single()
        Assert.Equal(GetType(Control), Feld("PicSystemImage3D").GetType())
        Assert.Equal(12, Feld("MainPanelM0303").Controls.Count)
        ' First material of the lists (softwood C24); beam 16/40, column 16/30 (the form divides by 100), angles 0, NKL 1.
        For Each Wert In {"txt_bBinder=1600", "txt_hBinder=4000", "txt_bStuetze=1600", "txt_hStuetze=3000", "txt_AlfaFaserBinder=0", "txt_AlfaInnenBinder=0",
                          "txt_AlfaAussenBinder=0", "txt_AlfaFaserStuetze=0", "txt_AlfaInnenStuetze=0", "txt_AlfaAussenStuetze=0"}
            Feld(Wert.Split("="c)(0)).Text = Wert.Split("="c)(1)
        Next
        CType(Feld("opt_NKL1"), RadioButton).Checked = True
        CType(Feld("opt11A"), RadioButton).Checked = True
        ' Load case 1: moment 30 kNm on the left, LED of the first list entry; all other cells 0.
        For Each Zelle In Feld("grp51").Controls.OfType(Of TabCell.TabCell)()
            Zelle.MyText = If(Zelle.Name = "CELL_BEAM31", "30", "0")
        Next
        ' The result message: lever arm and screws on the inner and outer plate.
        Assert.StartsWith("Hebelarm=77cm; Innen n=2Stk.; Aussen n=2", MitMeldung(Sub() CType(Feld("btn_P06"), RadioButton).PerformClick()))
        F.Close()
    End Sub

End Class
