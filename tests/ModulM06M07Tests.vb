Imports System.Windows.Forms
Imports MyDBCom
Imports NormEinstellungen
Imports VMTreeVerwalten
Imports StatikM06
Imports StatikM07

Public Class ModulM06M07Tests

    Private Shared DBCom As DBCommands
    Private Shared Sprache As Spracheinstellungen
    Private Shared AnhangF As Statik_DIN.Statik_DIN_AnhangF

    ''' <summary>MELLENIA databases and DIN 1052 as 004 reads them, and the screw tree of the module.</summary>
    Private Shared Sub Initialisieren(ByVal Modul As String)
        DBCom = New DBCommands With {.FIRM = "MELLENIA", .MyPath = AppDomain.CurrentDomain.BaseDirectory & "/", .VM_DB = "VM_B1_0_0", .Struc_DB = "struc_dbb"}
        DBCom.ProgrammDatenbankenInitialisieren()
        Dim MBox As New MyMsgBox.ClassMyMsgBox With {.DBCon = DBCom.ConProgrDB, .LandesKennungInput = "D"}
        NormEinstellungenClass.NormEinstellungenTimberLesen(DBCom, MBox)
        NormEinstellungenClass.NormEinstellungenLoadsLesen(DBCom, MBox)
        Sprache = New Spracheinstellungen(DBCom, "D", "D", "D")
        AnhangF = New Statik_DIN.Statik_DIN_AnhangF With {.DBCom = DBCom, .Sprache = Sprache, .MBox = MBox}
        Call New VM_TreeVerwaltenClass(DBCom, Sprache).VM_TreeInitialisierenNEW(New TreeView, Modul)
    End Sub

    Private Shared Function Index(ByVal d As Single, ByVal l As Single) As Integer
        Return Array.FindIndex(VM_TreeVerwaltenClass.SrListe, Function(s) Math.Abs(s.d_1 - d) < 0.001 And Math.Abs(s.l_s - l) < 0.001)
    End Function

    Private Shared Function Sachbearbeiter() As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Return New StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter With {.Name = "Muster", .Tel = "123", .Fax = ""}
    End Function

    ''' <summary>GL24h main beam 16/32 (cm) and secondary beam 12/24 at right angles, as frm_Modul06 fills it.</summary>
    Private Shared Function EingabeM06(ByVal V_d As Single) As StatikM06_Berechnung.Statik_M06
        Dim M06 As StatikM06_Berechnung.Statik_M06
        M06.Geo.Alfa_H_GRAD = 90
        M06.Geo.Alfa_V_GRAD = 0
        M06.Eingabe.nSrGrp = 2
        M06.Eingabe.SrVar = 1
        M06.Eingabe.SrPaare = False
        M06.Eingabe.HtRiegel = True
        M06.Eingabe.V_d = V_d
        M06.Eingabe.NKL = 1
        M06.Eingabe.LED = 3
        M06.Eingabe.NKL_Text = "1"
        M06.Eingabe.LED_Text = "mittel"
        For Each Holz In {"Ht", "Nt"}
            Dim H As StatikStrukturenDefinieren.StatikStructurenDefInterface.StatikParameterHolz
            H.MatProp.Material.Index = 3
            H.MatProp.Material.Name = "Brettschichtholz GL 24h"
            H.MatProp.FKL.Index = 4
            H.MatProp.FKL.Name = "GL24h"
            H.t = IIf(Holz = "Ht", 16, 12)
            H.h = IIf(Holz = "Ht", 32, 24)
            If Holz = "Ht" Then M06.Eingabe.MatHt = H Else M06.Eingabe.MatNt = H
        Next
        Return M06
    End Function

    <Fact>
    Public Sub M06_Erkunden()
        Initialisieren("Modul06")
        Dim Ber As New StatikM06_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF,
            .StatikM10_BerechnungObj = New StatikM10.StatikM10_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF}}
        Dim M06 = EingabeM06(10)
        Ber.Nachweis_M06_ForAllScrews(M06)
        Dim s As String = ""
        For i = 0 To UBound(VM_TreeVerwaltenClass.SrListe)
            With VM_TreeVerwaltenClass.SrListe(i)
                s &= String.Format("{0} {1} {2} {3} ok={4}", i, .VM_Typ, .d_1, .l_s, .VM_Okay) & vbLf
            End With
            M06 = EingabeM06(10)
            Dim ok = Ber.Nachweis_M06_SelectedScrew(VM_TreeVerwaltenClass.SrListe(i), M06)
            s &= String.Format(" ok={0} nGrp={1} Rd={2} maxtd={3} maxcd={4} LSO={5} LFO={6} LSU={7} LFU={8} GeWiO={9} MinaO={10} kax={11} f1k={12} kmod={13} gM={14} mH={15} mV={16} mNt={17} a90={18} a2c={19} QZNT a/h={20} R90={21} QZHT a/h={22} R90={23} AlfaV1={24}",
              ok, M06.nGrp, VM_TreeVerwaltenClass.SrListe(i).R_axd, M06.maxR_td, M06.maxR_cd, M06.SrHtNt.L_SchachtO, M06.SrHtNt.L_FreiO, M06.SrHtNt.L_SchachtU, M06.SrHtNt.L_FreiU, M06.SrHtNt.SrO.L_GeWi, M06.SrHtNt.SrO.Min_aGeWiSchwerpunkt,
              M06.SrHtNt.SrO.ParaWT.kaxSH, M06.SrHtNt.SrO.f_1k, M06.SrHtNt.SrO.k_mod, M06.SrHtNt.SrO.g_M, M06.Geo.mMassHtH, M06.Geo.mMassHtV, M06.Geo.mMassNt, M06.Geo.a90, M06.Geo.aNt.a2c,
              M06.QuerZugNT.Eingabe.a_zu_h, M06.QuerZugNT.Einwirkung.R_90d, M06.QuerZugHt.Eingabe.a_zu_h, M06.QuerZugHt.Einwirkung.R_90d, M06.Geo.AlfaV1Ht) & vbLf
        Next
        Throw New Exception(s)
    End Sub

    Private Shared Function EingabeM07(ByVal N_d As Single) As StatikM07_Berechnung.StatikM07
        Dim M07 As StatikM07_Berechnung.StatikM07
        M07.V_Typ = "SH"
        M07.ScherflaechenMultiplikator = 1
        M07.SrParallel = False
        M07.nFaktor = 2
        M07.Sr.ALFA_VM_GRAD = 45
        M07.Sr.ALFA_VM_RAD = CSng(Math.PI / 4)
        M07.N_d = N_d
        M07.Nutzung.NKL = 1
        M07.Nutzung.LED = 3
        M07.Holz1.MatProp.Material.Index = 3
        M07.Holz1.MatProp.FKL.Index = 4
        M07.Holz1.t = 24
        M07.Holz2 = M07.Holz1
        M07.Stahl.t = 1
        Return M07
    End Function

    <Fact>
    Public Sub M07_Erkunden()
        Initialisieren("Modul07")
        Dim Ber As New StatikM07_Berechnung With {.DBCom = DBCom, .Sprache = Sprache, .Statik_DIN_AnhangF_Obj = AnhangF}
        Dim s As String = ""
        Dim x As Single = 8 / 10
        Select Case x
            Case 0.8
                s &= "case08match" & vbLf
        End Select
        For i = 0 To UBound(VM_TreeVerwaltenClass.SrListe)
            Dim M07 = EingabeM07(20)
            M07.Sr.MainParas = VM_TreeVerwaltenClass.SrListe(i)
            Ber.Nachweis_M07_SelectedScrew(M07)
            s &= String.Format("{0} {1} {2} {3} Rd={4} Raxd={5} Leff={6} beta={7} MinL={8} MaxL={9}", i, M07.Sr.MainParas.VM_Typ, M07.Sr.MainParas.d_1, M07.Sr.MainParas.l_s, M07.R_d, M07.Sr.MainParas.R_axd, M07.Sr.VMSpitze.L_ef, M07.Sr.VMSpitze.ParaWT.BETA_Grad, M07.Sr.Min_L, M07.Sr.Max_L) & vbLf
        Next
        Throw New Exception(s)
    End Sub

End Class
