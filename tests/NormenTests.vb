' Codes: DIN 1055-5 snow, DIN 1052 stress check with the timber values of the
' code database, DIN 1052 screw lengths and spacings, and the axial capacity of one screw
' under the approvals GTA 614 and GTA 514.
' Units as in the program: cm, kN, kN/cm².
Imports System.IO
Imports StatikStrukturenDefinieren.StatikStructurenDefInterface

Public Class NormenTests

    Private Shared ReadOnly Ausgabe As String = Path.GetDirectoryName(New Uri(GetType(NormenTests).Assembly.CodeBase).LocalPath)

    <Fact>
    Public Sub Schneelast_Zone2_300m()
        Dim Schnee As StatikParameterDIN1055T5_2005
        Schnee.Zone = "2"
        Schnee.A = 300
        Schnee.DF_1.ALFA_Grad = 30
        Schnee.DF_2.ALFA_Grad = 45
        StatikDIN1055.Statik_DIN1055_T5.get_Schneelast_DIN1055T5_2005(Schnee)
        ' sk = 0.25 + 1.91·((300 + 140)/760)² = 0.8902 kN/m², stored / 10000
        Assert.Equal(0.8902, Schnee.sk * 10000, 3)
        Assert.Equal(0.8 * 0.8902, Schnee.DF_1.si * 10000, 3)
        Assert.Equal(0.4 * 0.8902, Schnee.DF_2.si * 10000, 3)
    End Sub

    <Fact>
    Public Sub EC1_Windzone1_und_Schneefanggitter()
        Dim EC1 As New Lastannahmen.EC1
        For Each p In {("wlz", 1.0F), ("z", 10.0F), ("v_b0", 25.0F), ("alpha1", 30.0F), ("R", 1.0F), ("slz", 2.0F), ("A", 250.0F), ("d", 1.0F), ("bsg", 1.0F)}
            EC1.set_para(p.Item1, p.Item2)
        Next
        EC1.update("alpha1")
        ' Zone 1 is the first row (z_0 = 0.003, z_min = 1): k_r = 0.156, v_m = 31.64, l_v = 0.1233,
        ' qp = (1 + 7·l_v)·0.5·1.25·v_m² = 1.1658 kN/m², stored / 10000.
        Assert.Equal(1.1658, EC1.get_qp * 10000, 3)
        ' sk = (0.642·2 + 0.009)·(1 + (250/728)²) = 1.44548 kN/m²; Fs = sk·b·sin 30°.
        Assert.Equal(1.44548, EC1.get_sk * 10000, 4)
        Assert.Equal(0.5 * 1.44548, EC1.get_Fs * 10000, 4)
    End Sub

    ' Pitches below 5° or above 75°, the ends of the stored table, take the end values.
    <Theory>
    <InlineData(3.0F, 5.0F)>
    <InlineData(80.0F, 75.0F)>
    Public Sub EC1_Dachneigung_ausserhalb_der_Tabelle(DN As Single, DN_Tabelle As Single)
        Dim EC1 As New Lastannahmen.EC1
        Dim cp = Function(a As Single) As String()
                     EC1.set_para("alpha1", a)
                     EC1.update("alpha1")
                     Return EC1.get_cp.Select(Function(k) String.Join(";", k.Key, k.Value(0, 1), k.Value(0, 2), k.Value(1, 1), k.Value(1, 2))).ToArray()
                 End Function
        Assert.Equal(cp(DN_Tabelle), cp(DN))
    End Sub

    ''' <summary>C24 from the code database as the modules read it, as 004 and 035 set it up.</summary>
    Private Shared Function AnhangF() As Statik_DIN.Statik_DIN_AnhangF
        Dim DBCom = NeueDBCom(Ausgabe & "\", VM_DB:=Nothing)
        Dim MBox = NormenLesen(DBCom, "DIN")
        Return New Statik_DIN.Statik_DIN_AnhangF With {.DBCom = DBCom, .MBox = MBox, .Sprache = New MyDBCom.Spracheinstellungen(DBCom, "D", "D", "D")}
    End Function

    <Fact>
    Public Sub DIN1052_Biegung_C24_Erfuellt_UndNichtErfuellt()
        Dim F = AnhangF()
        Dim C24 = F.get_charFestigkeiten(1, 0)
        Assert.Equal("C24", C24.Name)
        Dim SG As StatikParameterSchnittgroessen
        SG.k_mod_M = CSng(F.get_kMod(C24.MatGrpIndex, 1, 3))    ' NKL 1, mittel: 0.8
        SG.k_mod_Q = SG.k_mod_M
        SG.Qz = 10
        Dim QSW As StatikParameterQuerschnitttswerte
        QSW.b = 10 : QSW.h = 20
        Dim SIG As StatikParameterStabSpannungen
        Dim NW As StatikDIN1052Abs10_3_3
        ' f_md = 0.8·2.4/1.3 = 1.4769; W = 666.7 cm³
        SG.My = 800     ' sigma 1.2
        Assert.Equal(0.8125, StatikDIN1052.Statik_DIN1052_Abs10_3_3.StatikNachweis_DIN1052_BiegeKnicken(SG, QSW, C24, C24.GAMMA_M, SIG, NW, F.DBCom), 3)
        Assert.Equal(0.075, SIG.TauZ, 4)
        SG.My = 1200    ' sigma 1.8
        Assert.True(StatikDIN1052.Statik_DIN1052_Abs10_3_3.StatikNachweis_DIN1052_BiegeKnicken(SG, QSW, C24, C24.GAMMA_M, SIG, NW, F.DBCom) > 1)
    End Sub

    <Fact>
    Public Sub DIN1052_Knickbeiwert_C24()
        Dim C24 = AnhangF().get_charFestigkeiten(1, 0)
        Dim cNW As StatikDIN1052Abs10_3_1
        cNW.lamda = 100
        StatikDIN1052.Statik_DIN1052_Abs10_3_1.get_ParaDIN1052Abs10_3_1(C24, cNW, Nothing)
        ' lamda_rel = 100/pi·sqrt(2.1/740) = 1.696; k = 2.077; k_c = 0.305
        Assert.Equal(1.696, cNW.lamda_relc, 3)
        Assert.Equal(0.305, cNW.k_c, 3)
    End Sub

    ''' <summary>One screw d_1 0.8 with f_axk 1.1 at ROH 350, tip l_ef 8 and head l_ef 6, k_mod 0.8.</summary>
    Private Shared Function Schraube() As StatikParameterVerbindungsmittelDimensionierung
        Dim VM As StatikParameterVerbindungsmittelDimensionierung
        With VM.MainParas
            .d_1 = 0.8 : .d_k = 1.4 : .f_axk = 1.1 : .ref_ROH_ax = 350 : .f_headk = 1.0 : .ref_ROH_head = 350 : .f_tensk = 20
        End With
        VM.VMSpitze.ROH_Mat = 350 : VM.VMSpitze.L_ef = 8 : VM.VMSpitze.ParaWT.BETA_Grad = 90 : VM.VMSpitze.k_mod = 0.8 : VM.VMSpitze.GAMMA_M_Mat = 1.3
        VM.VMKopf.ROH_Mat = 350 : VM.VMKopf.L_ef = 6 : VM.VMKopf.ParaWT.BETA_Grad = 90 : VM.VMKopf.k_mod = 0.8 : VM.VMKopf.GAMMA_M_Mat = 1.3
        Return VM
    End Function

    <Fact>
    Public Sub GTA614_Vollgewinde_KopfseiteMassgebend()
        Dim VM = Schraube()
        StatikTechnicalApprovals.GTA614.GTA614_get_Rax(VM)
        ' tip 1.1·0.8·8 = 7.04, head thread 1.1·0.8·6 = 5.28
        Assert.Equal(7.04, VM.VMSpitze.R_axk, 3)
        Assert.Equal(5.28, VM.MainParas.R_axk, 3)
        Assert.Equal(0.8 / 1.3 * 5.28, VM.MainParas.R_axd, 3)
    End Sub

    <Fact>
    Public Sub GTA614_SchaftKopfseitigGedrueckt_Knickgrenze()
        Dim VM = Schraube()
        VM.VMKopf.Druck = True
        VM.VMSchaft.ROH_Mat = 450 : VM.VMSchaft.L_ef = 28 : VM.VMSchaft.ParaWT.BETA_Grad = 90 : VM.VMSchaft.k_mod = 0.8 : VM.VMSchaft.GAMMA_M_Mat = 1.3
        StatikTechnicalApprovals.GTA614.GTA614_get_Rax(VM)
        ' head share of the shank 6/14·28 = 12: 0.8/1.3·1.1·(450/350)²·0.8·12 = 10.74 is over the
        ' buckling value 10.7 at ROH 450, so compression stops at 0.8·10.7 = 8.56
        Assert.Equal(8.56, VM.VMSchaft.R_cd, 3)
    End Sub

    <Fact>
    Public Sub GTA514_Kopfdurchziehen()
        Dim VM = Schraube()
        StatikTechnicalApprovals.GTA514.GTA514_get_Rax(VM)
        ' head pull-through 1.0·1.4² = 1.96 governs over the tip 7.04
        Assert.Equal(7.04, VM.VMSpitze.R_axk, 3)
        Assert.Equal(1.96, VM.MainParas.R_axk, 3)
        Assert.Equal(0.8 / 1.3 * 1.96, VM.MainParas.R_axd, 3)
    End Sub

    <Fact>
    Public Sub Aldenia_KopfseiteKopfdurchziehen_UndFlacherWinkel()
        Dim VM = Schraube()
        ' head side: head pull-through 1.0·1.4² = 1.96 governs over the head thread 1.1·0.8·6 = 5.28
        StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(VM.MainParas, 6, 90, 350, True, 0.8, 1.3)
        Assert.Equal(1.96, VM.MainParas.R_axk, 3)
        Assert.Equal(0.8 / 1.3 * 1.96, VM.MainParas.R_axd, 3)
        ' below 45° to the grain no axial capacity is left, the design value included
        StatikSchrauben.Statik_VM_Aldenia.get_R_ax_ALDENIA(VM.MainParas, 6, 30, 350, True, 0.8, 1.3)
        Assert.Equal(0.0F, VM.MainParas.R_axk)
        Assert.Equal(0.0F, VM.MainParas.R_axd)
    End Sub

    <Fact>
    Public Sub DIN1052_StahlHolz_ZweiScherfugen_Vorgebohrt_MaxLaenge()
        NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER = "DIN1052:2008-12"
        Dim C As StatikParameterScherVerbindung
        C.V_Typ = "SH" : C.ScherflaechenMultiplikator = 2 : C.VM.Vorgebohrt = True
        C.Holz1.t = 8 : C.Stahl.t = 0.5 : C.Holz2.t = 12   ' Holz2: the other member the form swaps out
        StatikDIN1052.Statik_DIN1052_Abs12.get_EffektiveVMLaengenInScherverbindung(C)
        ' screws from both plates meet in the middle of the timber: 8 + 0.5 - 8/2 = 4.5 cm
        Assert.Equal(4.5, C.max_l, 3)
    End Sub

    <Fact>
    Public Sub DIN1052_Spaltgefahr_RandabstandWirdNurVergroessert()
        Dim Spalten As StatikParameterHolzSpalten
        Spalten.SpaltGefahr = True
        Dim a2c As Single = 2, a2t As Single = 4.8
        ' nail d 0.4 cm, ROH 380, t 2 cm below t1 = max(14·4, (13·4 - 30)·380/200)/10 = 5.6 cm:
        ' the loaded edge 12·d = 4.8 cm stays, as it is over 10·d
        StatikDIN1052.Statik_DIN1052_Abs12_5.check_SpaltgefahrNachDIN1052Abs12_5(4, 0, 0.4, 2, 380, Spalten, a2c, a2t, True)
        Assert.True(Spalten.VMAbstaendeVergroessern)
        Assert.Equal(4.8, a2t, 3)
    End Sub

    <Fact>
    Public Sub DIN1052_Verbundquerschnitt_SchraubenlaengeBleibtErhalten()
        Dim T1, T2 As PrivateParameterVerbundTeilquerschnitt2
        T1.VM.VM_ParaM03.MainParas.VM_ID = 681 : T1.VM.VM_ParaM03.ALFA_VM_GRAD = 90 : T1.QGeo.h = 10
        T2.VM.VM_ParaM03.ALFA_VM_GRAD = 90 : T2.QGeo.h = 30
        Dim Sr As PrivateVM_Parameter
        Sr.l_s = 30 : Sr.d_1 = 0.8
        StatikDIN1052.Statik_DIN1052_Abs8_6_2.get_SchraubenEinteilungQuerschnitt103(0, 0, T1, T2, Sr)
        ' halves of 15 cm: the head is cut to the 10 cm part and its 5 cm go to the tip
        Assert.Equal(10, T1.VM.VM_ParaM03.VMKopf.L_ef, 3)
        Assert.Equal(20, T1.VM.VM_ParaM03.VMSpitze.L_ef, 3)
    End Sub

    <Fact>
    Public Sub EC5_Nagelabstaende_FurnierschichtholzQuerZurFaser()
        ' group 5, load at 90° to the grain, d 0.4 cm: loaded edge a2t = (3 + 4·sin90°)·d = 2.8 cm
        Dim a = StatikEC5.Statik_EC5_Abs8_3_1.get_NagelAbstaendeEC5(CSng(Math.PI / 2), 500, 5, 0, 0.4, 0, True, False)
        Assert.Equal(2.8, a.a2t, 3)
        Assert.Equal(1.2, a.a1t, 3)
    End Sub

End Class
