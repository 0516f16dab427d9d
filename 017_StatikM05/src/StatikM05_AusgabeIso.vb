' Turns one screw connector's calculation results into named text values for a report.
' OutputVariablesM05 reads the connector at a given index from both the N and the V connector
' lists of a StatikM05_BerechnungIso object. It formats cross sections, materials, loads, screw
' counts, axial capacities and setting depths into a StringDictionary. It then embeds a table
' markup string that get_PrintCodeFastener builds from the V connector's per-position data. The
' input is only read, so the calculation must already have filled both connector lists, including
' their parameter and data lists, for that index.
Imports Ausgabe.GrafikObjekte
Imports Ausgabe.StatikAusgabe
Imports StatikStrukturenDefinieren
Imports StatikElemente
Imports StatikVerbindungsmittelAllgemein
Imports MyColorEinstellungen

'Namensänderung
Imports StructureRegionSet = StatikM05.StatikM05_REGIONEN
Imports RegionSet = StatikM05.StatikM05_REGIONEN
Imports StructureVariables = StatikM05.StatikM05_VARIABLEN
Imports StructureError = StatikM05.StatikM05_Fehler
Imports StructureReferences = StatikM05.StatikM05_Quellangaben


Imports Statik_Profile
Imports Statik_DIN

Public Class StatikM05_AusgabeIso
    ''' <summary>
    ''' Set only by the constructor and dereferenced in OutputVariablesM05 without a check, so it
    ''' must not be Nothing when output is built.
    ''' </summary>
    Dim MyDBControl As MyDBCom.DBManagement

    Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        MyBase.New()
        Me.MyDBControl = CurDBControl
    End Sub

    ''' <summary>
    ''' Erstellen der Ausgabevariablen als String-Dictionary
    ''' </summary>
    ''' <returns>Stringdictionary mit den Ausgabevariablen 
    ''' </returns>
    Public Function OutputVariablesM05(ByVal CurVar As StatikM05_BerechnungIso, ByVal SchraubenIndex As Integer) As System.Collections.Specialized.StringDictionary
        'Deklaration Dim
        Dim CurOutput As System.Collections.Specialized.StringDictionary
        'Festlegen lokaler Variablen
        Dim KennungFirma As String
        ' Screw counts per group come from items 0 and 1 of SingleParamterList1 of the N and V
        ' connectors; their product is the group's screw count, e.g. 2 and 3 give n_N = 6.
        Dim SpezNr_N As Integer
        Dim SpezNr_N90 As Integer
        Dim SpezNr_V As Integer
        Dim SpezNr_V90 As Integer

        'Neue Dictionary erzeugen
        CurOutput = New System.Collections.Specialized.StringDictionary

        'Zuweisen Spezifikation der VM und Name des Firma (String)
        KennungFirma = MyDBControl.KennungFirma

        'Aslesen der angeordneten Mengen aus der Global-Liste

        SpezNr_N = CType(CurVar.ConnectorListN.ConnectorList(SchraubenIndex).SingleParamterList1(0), Integer)
        SpezNr_N90 = CType(CurVar.ConnectorListN.ConnectorList(SchraubenIndex).SingleParamterList1(1), Integer)
        SpezNr_V = CType(CurVar.ConnectorListV.ConnectorList(SchraubenIndex).SingleParamterList1(0), Integer)
        SpezNr_V90 = CType(CurVar.ConnectorListV.ConnectorList(SchraubenIndex).SingleParamterList1(1), Integer)

        CurOutput.Clear()
        ' StringDictionary.Add throws on a key that already exists, and keys compare
        ' case-insensitively, so each key below must be added exactly once; this is why SetztiefeN
        ' and SetztiefeV sit in exclusive branches.
        With CurOutput
            'Querschnittswerte
            .Add("b_Sp", CurVar.TimberElementSp.Querschnittswerte.b.ToString("0.0"))
            .Add("h_Sp", CurVar.TimberElementSp.Querschnittswerte.h.ToString("0.0"))

            .Add("Mat_Sp", CurVar.TimberElementSp.MaterialProperties.MaterialName)
            .Add("FKL_Sp", CurVar.TimberElementSp.MaterialProperties.FKLName)
            .Add("ROH_Sp", CurVar.TimberElementSp.MaterialProperties.ROH.ToString("0"))
            ' k_mod is indexed by load duration and service class; NKL_ID is counted from 1 while
            ' the array index starts at 0, so NKL_ID = 1 reads column 0. The same indexing is used
            ' in every capacity formula below.
            .Add("k_mod_Sp", CurVar.TimberElementSp.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1).ToString("0.0"))

            .Add("b_Kb", CurVar.TimberElementKb.Querschnittswerte.b.ToString("0.0"))
            .Add("h_Kb", CurVar.TimberElementKb.Querschnittswerte.h.ToString("0.0"))

            .Add("Mat_Kb", CurVar.TimberElementKb.MaterialProperties.MaterialName)
            .Add("FKL_Kb", CurVar.TimberElementKb.MaterialProperties.FKLName)
            .Add("ROH_Kb", CurVar.TimberElementKb.MaterialProperties.ROH.ToString("0"))
            .Add("k_mod_Kb", CurVar.TimberElementKb.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1).ToString("0.0"))

            .Add("DN", CurVar.DN_GRAD.ToString("0.0"))
            .Add("Cal_ROH_Sp", CurVar.TimberElementSp.MaterialProperties.ROH.ToString("0"))
            .Add("Cal_ROH_Kb", CurVar.TimberElementKb.MaterialProperties.ROH.ToString("0"))

            'Allgemeine Ausgaben
            .Add("NKL", CurVar.NKL_Text)
            .Add("LED", CurVar.LED_Text)
            .Add("N_d", CurVar.N_d.ToString("0.00"))
            .Add("V_d", CurVar.V_d.ToString("0.00"))
            .Add("F_V_axt_d", CurVar.F_axEd_V.ToString("0.00"))
            .Add("F_V_axc_d", CurVar.F_res_N.ToString("0.00"))
            .Add("F_N_ax_d", CurVar.F_axEd_N.ToString("0.00"))

            'VM-Mengen + Designations
            .Add("n_N0", SpezNr_N.ToString("0"))
            .Add("n_N90", SpezNr_N90.ToString("0"))
            .Add("n_N", (SpezNr_N * SpezNr_N90).ToString("0"))
            .Add("n_V0", SpezNr_V.ToString("0"))
            .Add("n_V90", SpezNr_V90.ToString("0"))
            .Add("n_V", (SpezNr_V * SpezNr_V90).ToString("0"))

            'Tragfaehigkeit: Richtung NULL grad normal zur Faser
            Dim TraglastN As Single
            Dim TraglastN_Sp As Single
            Dim TraglastN_Kb As Single
            TraglastN_Sp = CurVar.TimberElementSp.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurVar.TimberElementSp.MaterialProperties.GAMMA_M _
                * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.f_axk_ROH * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.k_ax _
                * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).d_1 * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).bKopf
            TraglastN_Kb = CurVar.TimberElementKb.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurVar.TimberElementKb.MaterialProperties.GAMMA_M _
                * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.f_axk_ROH * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.k_ax _
                * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).d_1 * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).b
            TraglastN = Math.Min(TraglastN_Sp, TraglastN_Kb)
            ' The characteristic value is divided by the square of the reference density and
            ' multiplied by 10, then shown with five decimals.
            .Add("f_axk", (10 * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).f_axk / (CurVar.ConnectorListN.ConnectorList(SchraubenIndex).ref_ROH_ax ^ 2)).ToString("0.00000"))
            .Add("f_1SpdN", (10 * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.f_axk_ROH).ToString("0.00"))
            .Add("f_1KbdN", (10 * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.f_axk_ROH).ToString("0.00"))

            ' Effective lengths are multiplied by 10 and rounded to whole numbers, the same
            ' scaling the table in get_PrintCodeFastener labels as mm.
            .Add("l_efSpN", (10 * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.l_ef_Fastener).ToString("0"))
            .Add("l_efKbN", (10 * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.l_ef_Fastener).ToString("0"))

            .Add("Beta_SpN", CurVar.ConnectorListN.ConnectorList(SchraubenIndex).HeadElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("Beta_KbN", CurVar.ConnectorListN.ConnectorList(SchraubenIndex).PointElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("k_axSpN", CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.k_ax.ToString("0.00"))
            .Add("k_axKbN", CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.k_ax.ToString("0.00"))
            .Add("d_Sr", (CurVar.ConnectorListN.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0"))

            'Tragfaehigkeit Richtung 90 grad normal zur Faser
            Dim TraglastV As Single
            Dim TraglastV_Sp As Single
            Dim TraglastV_Kb As Single
            ' Design capacity per side is k_mod / GAMMA_M × f_axk_ROH × k_ax × d_1 × length,
            ' evaluated left to right. Here the Sp side uses the point data and b, and the Kb side
            ' the head data and bKopf, the reverse of the N group. Example: 0.8 / 1.3 × 1.0 × 1.0
            ' × 0.8 × 10 = 4.92.
            TraglastV_Sp = CurVar.TimberElementSp.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurVar.TimberElementSp.MaterialProperties.GAMMA_M _
    * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.f_axk_ROH * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.k_ax _
    * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).d_1 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).b
            TraglastV_Kb = CurVar.TimberElementKb.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurVar.TimberElementKb.MaterialProperties.GAMMA_M _
                 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.f_axk_ROH * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.k_ax _
                 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).d_1 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).bKopf
            ' The weaker side governs the V capacity, e.g. Sp 4.92 and Kb 6.10 give R_V_ax_d =
            ' 4.92.
            TraglastV = Math.Min(TraglastV_Sp, TraglastV_Kb)

            .Add("R_N_ax_d_Kb", CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_td.ToString("0.00"))
            .Add("R_N_ax_d_Sp", CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_ax_td.ToString("0.00"))
            .Add("R_N_ax_d", CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td.ToString("0.00"))
            ' Group capacity is the screw count times the single-screw design capacity, e.g. 2 × 3
            ' screws at 4.50 give 27.00.
            .Add("nR_N_ax_d", ((SpezNr_N * SpezNr_N90) * CurVar.ConnectorListN.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td).ToString("0.00"))

            .Add("R_V_ax_d_Kb", TraglastV_Kb.ToString("0.00"))
            .Add("R_V_ax_d_Sp", TraglastV_Sp.ToString("0.00"))
            .Add("R_V_ax_d", TraglastV.ToString("0.00"))
            ' Items 5 and 6 of the V connector's parameter list are printed as they stand; no
            ' product with the screw count is formed here, unlike nR_N_ax_d.
            .Add("nR_V_axt_d", (CurVar.ConnectorListV.ConnectorList(SchraubenIndex).SingleParamterList1(5)).ToString("0.00"))
            .Add("nR_V_axc_d", (CurVar.ConnectorListV.ConnectorList(SchraubenIndex).SingleParamterList1(6)).ToString("0.00"))

            ' These V entries keep the same swap as the capacity formulas: Sp values come from the
            ' point side, and Kb values from the head side with bKopf as its length.
            .Add("f_1SpdV", (10 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.f_axk_ROH).ToString("0.00"))
            .Add("f_1KbdV", (10 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.f_axk_ROH).ToString("0.00"))

            .Add("l_efSpV", (10 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).b).ToString("0"))
            .Add("l_efKbV", (10 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).bKopf).ToString("0"))

            .Add("Beta_SpV", CurVar.ConnectorListV.ConnectorList(SchraubenIndex).PointElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("Beta_KbV", CurVar.ConnectorListV.ConnectorList(SchraubenIndex).HeadElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("k_axSpV", CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.k_ax.ToString("0.00"))
            .Add("k_axKbV", CurVar.ConnectorListV.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.k_ax.ToString("0.00"))

            'Schraube (allg.)
            .Add("Schraube", SpezNr_N & " x " & SpezNr_N90 & " + " & SpezNr_V & " x " & SpezNr_V90 & " " _
                 & CurVar.ConnectorListV.ConnectorList(SchraubenIndex).VM_Typ & " " & (CurVar.ConnectorListV.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" _
                 & (CurVar.ConnectorListV.ConnectorList(SchraubenIndex).l_s * 10).ToString("0") & " (" & CurVar.ConnectorListV.ConnectorList(SchraubenIndex).ZulNr & ")")

            ' Total screws of both groups, e.g. 2 × 3 + 1 × 2 = 8. The designation added just
            ' above lists the same counts, followed by the V connector's type, diameter and length
            ' each scaled by 10, and its approval number.
            .Add("n_Sr", (SpezNr_N * SpezNr_N90 + SpezNr_V * SpezNr_V90).ToString("0"))
            'Setztiefe
            Dim a As Integer
            ' Setting depths are reported only when the screw length exceeds the sum of both
            ' penetration lengths b and bKopf; otherwise both keys receive "0.0".
            If CurVar.ConnectorListV.ConnectorList(SchraubenIndex).l_s - (CurVar.ConnectorListV.ConnectorList(SchraubenIndex).b + CurVar.ConnectorListV.ConnectorList(SchraubenIndex).bKopf) > 0.0 Then

                Dim Zwischenraum As Single
                Dim Ausgabe_Setztiefe As String
                Zwischenraum = CurVar.ConnectorListV.ConnectorList(SchraubenIndex).SingleParamterList1(2)
                Ausgabe_Setztiefe = ""

                For a = 1 To SpezNr_V
                    ' Each V screw row is set one spacing deeper than the previous, joined with "
                    ' / ". Example: h_red 30, l_s 24 and spacing 5 with three rows give "18.0 /
                    ' 13.0 / 8.0". A count of zero leaves the loop unrun and the value empty.
                    Ausgabe_Setztiefe = Ausgabe_Setztiefe & IIf(Ausgabe_Setztiefe = "", "", " / ") & (CurVar.h_red - 0.5 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).l_s - (a - 1) * Zwischenraum).ToString("0.0")
                Next
                ' The N depth uses the Sp member's height with the V connector's length, e.g. h 30
                ' and l_s 24 give 18.0.
                .Add("SetztiefeN", (CurVar.TimberElementSp.Querschnittswerte.h - 0.5 * CurVar.ConnectorListV.ConnectorList(SchraubenIndex).l_s).ToString("0.0"))
                .Add("SetztiefeV", Ausgabe_Setztiefe)

            Else
                ' Both keys are still added, so a consumer of the dictionary finds them in either
                ' case.
                .Add("SetztiefeN", "0.0")
                .Add("SetztiefeV", "0.0")
            End If

            ' Only the V connector's data is tabulated, and the markup is stored as the value of a
            ' single key.
            .Add("VFastener", Me.get_PrintCodeFastener(CurVar.ConnectorListV.ConnectorList(SchraubenIndex)))
        End With
        Return CurOutput
    End Function


    ''' <summary>
    ''' Builds a table in the output's tag markup: a header, a unit row, then one numbered row for
    ''' each complete group of eight values in SingleDataList1.
    ''' </summary>
    Private Function get_PrintCodeFastener(ByVal CurFastener As TypeConnector) As String

        Dim Position As Integer
        Dim ReturnString As String
        ' Nine columns of width 10 and centred, with a frame on every cell; the first column holds
        ' the running row number.
        ReturnString = "[TAB][COL]10/C,10/C,10/C,10/C,10/C,10/C,10/C,10/C,10/C"
        ReturnString = ReturnString & "[/COL]SPACE=2,FRAME=1111/1111/1111/1111/1111/1111/1111/1111/1111[/TAB]" & vbNewLine
        ReturnString = ReturnString & "[LINE][FONT]NAME=Microsoft Sans Serif,SIZE=10[/FONT]"
        ' The leading "|" leaves the first cell of the header and unit rows empty, above the row
        ' numbers.
        ReturnString = ReturnString & "|l[TIEF]ef,Sp[/TIEF]|R[TIEF]ax,t,Sp,d[/TIEF]|R[TIEF]ax,c,Sp,d[/TIEF]|l[TIEF]ef,Kb[/TIEF]|R[TIEF]ax,t,Kb,d[/TIEF]|R[TIEF]ax,c,Kb,d[/TIEF]|R[TIEF]ax,t,d[/TIEF]|R[TIEF]ax,c,d[/TIEF][/LINE]" & vbNewLine
        ReturnString = ReturnString & "[LINE]|mm|kN|kN|mm|kN|kN|kN|kN[/LINE]" & vbNewLine

        Dim CalPos As Integer = 0
        ' Stepping by 8 up to Count - 8 visits only complete groups: Count 16 gives two rows,
        ' Count 15 gives one, and any Count below 8 gives none, since the loop limit falls below
        ' the start.
        For Position = 0 To CurFastener.SingleDataList1.Count - 8 Step 8
            CalPos = CalPos + 1
            ReturnString = ReturnString & "[LINE]" & CalPos & "|"
            ' Offsets 0 and 3 are effective lengths, multiplied by 10 and shown as whole mm. The
            ' other six offsets are shown with two decimals under the kN columns.
            ReturnString = ReturnString & (10 * CurFastener.SingleDataList1(Position)).ToString("0") & "|"
            ReturnString = ReturnString & CurFastener.SingleDataList1(Position + 1).ToString("0.00") & "|"
            ReturnString = ReturnString & CurFastener.SingleDataList1(Position + 2).ToString("0.00") & "|"
            ReturnString = ReturnString & (10 * CurFastener.SingleDataList1(Position + 3)).ToString("0") & "|"
            ReturnString = ReturnString & CurFastener.SingleDataList1(Position + 4).ToString("0.00") & "|"
            ReturnString = ReturnString & CurFastener.SingleDataList1(Position + 5).ToString("0.00") & "|"
            ReturnString = ReturnString & CurFastener.SingleDataList1(Position + 6).ToString("0.00") & "|"
            ReturnString = ReturnString & CurFastener.SingleDataList1(Position + 7).ToString("0.00")
            ReturnString = ReturnString & "[/LINE]"
        Next

        ' Switches back to a single left-aligned column of width 100 so that text following this
        ' table is not laid out in the nine-column grid.
        ReturnString = ReturnString & "[TAB][COL]100/L[/COL][/TAB]"

        ReturnString = ReturnString & "[LINE] [/LINE]" & vbNewLine


        Return ReturnString

    End Function

End Class
