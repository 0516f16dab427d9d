' Gathers one screw connection's calculation results into a string dictionary of named, formatted
' values for the printed proof. The constructor keeps a database-management object, which later
' supplies the identifier, localized label texts, the output language and the code names.
' OutputVariablesM06 then reads a finished calculation object for one connector index, derives
' effective thread lengths and design axial capacities, and adds each value as text under its own
' key. Nothing here computes fastener, connector or perpendicular-tension data, so the calculation
' object must already hold them for both screw directions. Each call builds and returns a new
' dictionary.
Option Explicit On

Imports MyDBCom.DBManagement
Public Class StatikM06_AusgabeIso
    ' ****************************************************************************************************************
    '
    '   Klasse zur Generierung der Prüfnachweise für Schraubenverbindungen
    '
    '   Parameter: 
    '   CurVar:             Berechnungsklasse

    ' ****************************************************************************************************************
    Dim MyDBControl As MyDBCom.DBManagement
    ''' <summary>
    ''' Stores the passed database object for later calls to OutputVariablesM06, which reads the
    ''' identifier, label texts, output language and code names from it; passing Nothing makes those
    ''' later reads fail.
    ''' </summary>
    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        Me.MyDBControl = CurDBControl
    End Sub
    ''' <summary>
    ''' Returns a new StringDictionary holding every output value as text, with number formats fixed
    ''' per key. StringDictionary.Add throws on a key that is already present, so each key below
    ''' must be added exactly once per call. SchraubenIndex must be valid in both connector lists,
    ''' MyConnectorListHTNT and MyConnectorListNTHT, because the HTNT list is always read and the
    ''' NTHT list is read even when screws are not paired.
    ''' </summary>
    Function OutputVariablesM06(ByVal CurVar As StatikM06_BerechnungIso, ByVal SchraubenIndex As Integer) As System.Collections.Specialized.StringDictionary
        Dim CurOutputVariables As New System.Collections.Specialized.StringDictionary


        ' ***********************************************************************************************************
        ' Variablen für Ausgabe vorbereiten:

        Dim KennungFirma As String = MyDBControl.KennungFirma
        ' Parameters are found by the connector's ID, not by SchraubenIndex directly;
        ' CurFastenerParameters is the shared source for the HT and NT fastener data used below.
        Dim CurFastenerParameters As StatikM06_FastenerCalculationParameters = CurVar.FastenerParameterList(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ID)
        Dim bGeWi As Boolean
        Dim AxialCapacityR_HtNtResult As Single
        Dim AxialCapacityR_HtNtCal As Single
        Dim AxialCapacityR_HtNt2Result As Single
        Dim AxialCapacityR_HtNt2Cal As Single
        Dim AxialCapacityR_HtNtCalHead As Single
        Dim AxialCapacityR_HtNtCalPoint As Single
        Dim AxialCapacityR_HtNtResultHead As Single
        Dim AxialCapacityR_NtHtResult As Single
        Dim AxialCapacityR_NtHt2Result As Single
        Dim AxialCapacityR_HtNt2CalHead As Single
        Dim AxialCapacityR_HtNt2CalPoint As Single
        Dim h_eff_LS_HT_Cal As Single
        Dim h_eff_LS_NT_Cal As Single
        Dim h_eff_NL_HT_Cal As Single
        Dim h_eff_NL_NT_Cal As Single
        ' Paired screws double the group count: nGrp 3 gives n_eff 6 when SrPaare is set and 3
        ' otherwise.
        Dim n_eff As Integer = IIf(CurVar.SrPaare, 2 * CurFastenerParameters.nGrp, CurFastenerParameters.nGrp)
        ' The Max with 0 changes nothing about the test, because it is only true when l_s - (b +
        ' bKopf) is positive. Example: l_s 20, b 12, bKopf 5 leaves 3, so bGeWi is True; l_s 17
        ' leaves 0, so bGeWi is False.
        If (Math.Max(0, CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).l_s - (CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).b + CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).bKopf)) > 0) Then
            bGeWi = True
        Else
            bGeWi = False
        End If

        ' When bGeWi is set, the whole thread length L_GeWi counts on all four sides. Otherwise
        ' each side is capped by its shaft length minus its free length.
        If bGeWi Then
            h_eff_LS_HT_Cal = CurFastenerParameters.FastenerHTNT_HT.L_GeWi
            h_eff_LS_NT_Cal = CurFastenerParameters.FastenerHTNT_NT.L_GeWi
            h_eff_NL_NT_Cal = CurFastenerParameters.FastenerNTHT_NT.L_GeWi
            h_eff_NL_HT_Cal = CurFastenerParameters.FastenerNTHT_HT.L_GeWi
        Else
            ' Example for the capped case: L_GeWi 8, L_Schacht 10, L_Frei 4 gives Min(8, 6) = 6.
            h_eff_LS_HT_Cal = Math.Min(CurFastenerParameters.FastenerHTNT_HT.L_GeWi, CurFastenerParameters.FastenerHTNT_HT.L_Schacht - CurFastenerParameters.FastenerHTNT_HT.L_Frei)
            h_eff_LS_NT_Cal = Math.Min(CurFastenerParameters.FastenerHTNT_NT.L_GeWi, CurFastenerParameters.FastenerHTNT_NT.L_Schacht - CurFastenerParameters.FastenerHTNT_NT.L_Frei)
            h_eff_NL_NT_Cal = Math.Min(CurFastenerParameters.FastenerNTHT_NT.L_GeWi, CurFastenerParameters.FastenerNTHT_NT.L_Schacht - CurFastenerParameters.FastenerNTHT_NT.L_Frei)
            h_eff_NL_HT_Cal = Math.Min(CurFastenerParameters.FastenerNTHT_HT.L_GeWi, CurFastenerParameters.FastenerNTHT_HT.L_Schacht - CurFastenerParameters.FastenerNTHT_HT.L_Frei)
        End If


        ' Tragfähigkeiten Holzschraube in HOLZ DOWEL  HT:
        AxialCapacityR_HtNtResultHead = CurFastenerParameters.FastenerHTNT_HT.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurFastenerParameters.FastenerHTNT_HT.TimberElement.MaterialProperties.GAMMA_M * CurFastenerParameters.FastenerHTNT_HT.f_axk
        ' Tragfähigkeiten Holzschraube in HOLZ DOWEL NT:
        AxialCapacityR_HtNt2Result = CurFastenerParameters.FastenerHTNT_NT.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurFastenerParameters.FastenerHTNT_NT.TimberElement.MaterialProperties.GAMMA_M * CurFastenerParameters.FastenerHTNT_NT.f_axk

        ' Tragfähigkeiten Holzschraube in HOLZ SCREW HT:
        AxialCapacityR_HtNtCalHead = CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_ax_td
        ' Head, point and overall design tension capacities come straight from the already
        ' calculated HTNT connector; this method only reads and prints them.
        AxialCapacityR_HtNtCalPoint = CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_td
        AxialCapacityR_HtNtCal = CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td

        ' The second direction, NTHT, is only read for paired screws. Without pairs, its design
        ' capacity is set equal to the first one, and the NTHT strength and head/point fields stay
        ' 0, which is how they are printed under the ...2 keys.
        If CurVar.SrPaare Then
            ' Design strength follows k_mod / GAMMA_M · f_axk, the same pattern used on the lines
            ' above. Example: 0.8 / 1.3 · 11.7 = 7.2.
            AxialCapacityR_NtHtResult = CurFastenerParameters.FastenerNTHT_HT.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurFastenerParameters.FastenerNTHT_HT.TimberElement.MaterialProperties.GAMMA_M * CurFastenerParameters.FastenerNTHT_HT.f_axk

            ' Tragfähigkeiten Holzschraube in HOLZ SCREW NT:
            AxialCapacityR_NtHt2Result = CurFastenerParameters.FastenerNTHT_NT.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurFastenerParameters.FastenerNTHT_NT.TimberElement.MaterialProperties.GAMMA_M * CurFastenerParameters.FastenerNTHT_NT.f_axk
            ' Tragfähigkeiten Holzschraube in HOLZ SCREW NT:
            AxialCapacityR_HtNt2CalHead = CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_cd
            AxialCapacityR_HtNt2CalPoint = CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_ax_cd

            ' This side uses the compression design value R_ax_cd, while the HTNT side above uses
            ' the tension value R_ax_td.
            AxialCapacityR_HtNt2Cal = CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_cd
        Else
            ' Unpaired case: copying the HTNT value makes the Min below return it unchanged.
            AxialCapacityR_HtNt2Cal = AxialCapacityR_HtNtCal
        End If
        ' The governing axial capacity is the smaller of the two directions. Example: 5.2 and 4.8
        ' give 4.8.
        AxialCapacityR_HtNtResult = Math.Min(AxialCapacityR_HtNtCal, AxialCapacityR_HtNt2Cal)

        ' ***********************************************************************************************************
        ' STANDARD-PROOFS

        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()


        ' Paare
        With CurOutputVariables
            ' IIf always evaluates both branches and returns Object. Here both branches are plain
            ' strings, so the only thing that matters is which one is chosen.
            .Add("Paare", IIf(CurVar.SrPaare, "True", "False"))

            ' Querzugnachweis
            If KennungFirma = "SOLLAVO" Then
                ' Bei SOLLAVO gibt es nur die Klausel für nicht-erkennen des Querzugs
                .Add("QuerZug", "False")
            Else
                ' Under one company identifier, "QuerZug" is fixed to "False"; for every other
                ' identifier it follows CurVar.QuerZugNW.
                .Add("QuerZug", IIf(CurVar.QuerZugNW, "True", "False"))
            End If


            ' materials and cross section
            .Add("b_HT", CurVar.TimberElementHT.Querschnittswerte.b.ToString("0.0"))
            ' Cross-section values get one decimal place. Density is rounded to a whole number,
            ' k_mod gets one decimal and GAMMA_M gets two.
            .Add("h_HT", CurVar.TimberElementHT.Querschnittswerte.h.ToString("0.0"))
            .Add("Mat_HT", CurVar.TimberElementHT.MaterialProperties.MaterialName)
            .Add("FKL_HT", CurVar.TimberElementHT.MaterialProperties.FKLName)
            .Add("ROH_HT", CurVar.TimberElementHT.MaterialProperties.ROH.ToString("0"))
            ' k_mod is indexed by load-duration ID and by NKL_ID - 1, so an NKL_ID of 1 reads
            ' column 0. The same offset is used at every k_mod call in this method.
            .Add("k_mod_HT", CurVar.TimberElementHT.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1).ToString("0.0"))
            .Add("GAMMA_M_HT", CurVar.TimberElementHT.MaterialProperties.GAMMA_M.ToString("0.00"))


            ' These are the same keys as the HT block, with the suffix _NT, filled from the NT
            ' timber element.
            .Add("b_NT", CurVar.TimberElementNT.Querschnittswerte.b.ToString("0.0"))
            .Add("h_NT", CurVar.TimberElementNT.Querschnittswerte.h.ToString("0.0"))
            .Add("Mat_NT", CurVar.TimberElementNT.MaterialProperties.MaterialName)
            .Add("FKL_NT", CurVar.TimberElementNT.MaterialProperties.FKLName)
            .Add("ROH_NT", CurVar.TimberElementNT.MaterialProperties.ROH.ToString("0"))
            .Add("k_mod_NT", CurVar.TimberElementNT.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1).ToString("0.0"))
            .Add("GAMMA_M_NT", CurVar.TimberElementNT.MaterialProperties.GAMMA_M.ToString("0.00"))


            ' The density is added a second time under the Cal_ prefix, in the same format as
            ' ROH_HT and ROH_NT.
            .Add("Cal_ROH_HT", CurVar.TimberElementHT.MaterialProperties.ROH.ToString("0"))
            .Add("Cal_ROH_NT", CurVar.TimberElementNT.MaterialProperties.ROH.ToString("0"))

            ' Lastausbreitung
            .Add("ALFA_H", CurVar.ALFA_Horizontal_GRAD.ToString("0.0"))
            ' These angles are printed as stored, in degrees, with one decimal place.
            .Add("ALFA_V", CurVar.ALFA_Vertical_GRAD.ToString("0.0"))
            .Add("NKL", CurVar.NKL_Text)
            .Add("LED", CurVar.LED_Text)
            ' V_d is printed as stored, with two decimal places.
            .Add("V_d", CurVar.V_d.ToString("0.00"))


            ' Schraube, Winkel ...
            Select Case KennungFirma
                ' The two Case groups differ only in how the approval and article numbers are
                ' wrapped, "(ZulNr / Art.-Nr. …)" against "gem. ZulNr (Art.-Nr. …)". There is no
                ' Case Else, so any other identifier gets no "Schraube" key at all. Diameter and
                ' length are multiplied by 10: d_1 0.8 and l_s 30 print as "8.0x300". Paired
                ' screws insert "2 ", giving for example "3 x 2 " followed by the type.
                Case "SOLLAVO", "TORDETRO"
                    .Add("Schraube", (CStr(CurVar.FastenerParameterList(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ID).nGrp) & " x " & IIf(CurVar.SrPaare, "2 ", "")) & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).l_s * 10).ToString("0") & " (" & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ZulNr & " / Art.-Nr. " & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ArtNr & ")")
                Case "MELLENIA", "VELRETIX"
                    .Add("Schraube", (CStr(CurVar.FastenerParameterList(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ID).nGrp) & " x " & IIf(CurVar.SrPaare, "2 ", "")) & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).l_s * 10).ToString("0") & " gem. " & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ZulNr & " (Art.-Nr. " & CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ArtNr & ")")
            End Select

            ' The radians are converted to degrees and joined with a slash. Example: 0.7854 and
            ' 0.5236 give "45.0/30.0".
            .Add("SrWinkel", (CurFastenerParameters.FastenerHTNT_HT.ALFA_RAD_Vertikal * 180 / Math.PI).ToString("0.0") & "/" & (CurFastenerParameters.FastenerNTHT_NT.ALFA_RAD_Vertikal * 180 / Math.PI).ToString("0.0"))
            ' Because IIf returns Object, the product is evaluated late-bound before CInt. nGrp 3
            ' prints as "6" when paired.
            .Add("n_Sr", CInt(CurFastenerParameters.nGrp * IIf(CurVar.SrPaare, 2, 1)).ToString("0"))
            ' The effective count is doubled for pairs, like n_Sr, but kept as Single with two
            ' decimals. Example: 2.45 paired prints as "4.90".
            .Add("n_ef", CSng(CurVar.n_ef * IIf(CurVar.SrPaare, 2, 1)).ToString("0.00"))


            ' The lower of the HTNT tension value and the NTHT compression value is shown. maxR_td
            ' does the same with design values, and maxR_cd takes the lower buckling value of the
            ' NTHT head and point.
            .Add("maxR_tk", Math.Min(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_tk, CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_ck).ToString("0.00"))
            .Add("maxR_td", Math.Min(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td, CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_cd).ToString("0.00"))
            .Add("maxR_cd", Math.Min(CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_bucklingd, CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_bucklingd).ToString("0.00"))

            ' A vertical HT edge measure of exactly 0 falls back to the horizontal one. Any other
            ' value, including a negative one, is printed as it is.
            If CurVar.FastenerParameterList(SchraubenIndex).mMassHtV = 0 Then
                .Add("m_HT", CurVar.FastenerParameterList(SchraubenIndex).mMassHtH.ToString("0.0"))
            Else
                .Add("m_HT", CurVar.FastenerParameterList(SchraubenIndex).mMassHtV.ToString("0.0"))
            End If
            ' The printed HT distance is the free length plus the common minimum
            ' CurVar.Min_sSchrOK. s_NT below uses the NT free length in the same way.
            .Add("s_HT", (CurFastenerParameters.FastenerHTNT_HT.L_Frei + CurVar.Min_sSchrOK).ToString("0.0"))
            .Add("ALFA_Sr_HT", (CurFastenerParameters.FastenerHTNT_HT.ALFA_RAD_Vertikal * 180 / Math.PI).ToString("0.0"))


            .Add("m_NT", CurVar.FastenerParameterList(SchraubenIndex).mMassNt.ToString("0.0"))
            .Add("s_NT", (CurFastenerParameters.FastenerNTHT_NT.L_Frei + CurVar.Min_sSchrOK).ToString("0.0"))
            .Add("ALFA_Sr_NT", (CurFastenerParameters.FastenerNTHT_NT.ALFA_RAD_Vertikal * 180 / Math.PI).ToString("0.0"))
            .Add("a2", CurVar.FastenerParameterList(SchraubenIndex).a90x.ToString("0.0"))
            Dim a2cVar As String
            ' a2c is only derived here for SrVar 1; any other variant prints the stored
            ' FastenerNTHT_NT.a2c. The derived value is half of what remains of the NT width,
            ' projected by 1 / Sin(horizontal angle), after the occupied spacings are taken away.
            ' The horizontal angle must not be zero, or Sin is 0 and the width becomes infinite.
            If CurVar.SrVar = 1 Then
                If CurVar.SrPaare Then
                    If CurVar.FastenerParameterList(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ID).nGrp > 1 Then
                        ' Paired screws with nGrp > 1 use a90x plus 2·(nGrp - 1)·a90xx. Example: b
                        ' 16, angle 90°, a90x 4, nGrp 2, a90xx 5 gives (16 - 14) / 2 = 1.0.
                        a2cVar = ((CurVar.TimberElementNT.Querschnittswerte.b / Math.Sin(CurVar.ALFA_Horizontal_RAD) - (CurVar.FastenerParameterList(SchraubenIndex).a90x + 2 * (CurVar.FastenerParameterList(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ID).nGrp - 1) * CurVar.FastenerParameterList(SchraubenIndex).a90xx)) / 2.0).ToString("0.0")
                    Else
                        ' A single paired group only takes away a90x. Example: (16 - 4) / 2 = 6.0.
                        a2cVar = ((CurVar.TimberElementNT.Querschnittswerte.b / Math.Sin(CurVar.ALFA_Horizontal_RAD) - CurVar.FastenerParameterList(SchraubenIndex).a90x) / 2.0).ToString("0.0")
                    End If
                Else
                    ' Unpaired screws take away (nGrp - 1)·a90xx. Example: nGrp 2, a90xx 5 gives
                    ' (16 - 5) / 2 = 5.5.
                    a2cVar = ((CurVar.TimberElementNT.Querschnittswerte.b / Math.Sin(CurVar.ALFA_Horizontal_RAD) - (CurVar.FastenerParameterList(CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ID).nGrp - 1) * CurVar.FastenerParameterList(SchraubenIndex).a90xx) / 2.0).ToString("0.0")
                End If
            Else
                a2cVar = CurFastenerParameters.FastenerNTHT_NT.a2c.ToString("0.0")
            End If
            .Add("a2c", a2cVar)

            ' The ...d1 keys describe the HTNT direction and the ...d2 keys describe the NTHT
            ' direction. The head/point pairs printed here are read in reverse order for the
            ' second direction.
            .Add("R_axd1", AxialCapacityR_HtNtCal.ToString("0.00"))
            .Add("R_axHTd1", AxialCapacityR_HtNtCalHead.ToString("0.00"))
            .Add("R_axNTd1", AxialCapacityR_HtNtCalPoint.ToString("0.00"))
            ' xf1k is scaled by 10 and printed with five decimals, a finer format than any other
            ' key here.
            .Add("xf1k", (CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).xf1k * 10).ToString("0.00000"))
            .Add("f_axk", CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).f_axk.ToString("0.00"))
            .Add("ref_ROH_ax", CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ref_ROH_ax.ToString("0"))
            .Add("f_headk", CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).f_headk.ToString("0.00"))
            .Add("ref_ROH_head", CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).ref_ROH_head.ToString("0"))
            ' Strengths and effective lengths are scaled by 10 before printing. Example: 7.2
            ' prints as "72.00" and h_eff 6 prints as "60".
            .Add("f_1HTd1", (10 * AxialCapacityR_HtNtResultHead).ToString("0.00"))
            .Add("f_1NTd1", (10 * AxialCapacityR_HtNt2Result).ToString("0.00"))
            .Add("l_efHT1", (10 * h_eff_LS_HT_Cal).ToString("0"))
            .Add("l_efNT1", (10 * h_eff_LS_NT_Cal).ToString("0"))
            ' The fastener-to-grain angle is printed as stored, in radians, without the degree
            ' conversion used for SrWinkel.
            .Add("Alfa_HT1", CurFastenerParameters.FastenerHTNT_HT.TimberElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("Alfa_NT1", CurFastenerParameters.FastenerHTNT_NT.TimberElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("k_axHT1", CurFastenerParameters.FastenerHTNT_HT.k_ax.ToString("0.00"))
            .Add("k_axNT1", CurFastenerParameters.FastenerHTNT_NT.k_ax.ToString("0.00"))
            .Add("d_Sr", (CurVar.MyConnectorListHTNT.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0"))

            .Add("R_axd2", AxialCapacityR_HtNt2Cal.ToString("0.00"))
            .Add("R_axHTd2", AxialCapacityR_HtNt2CalHead.ToString("0.00"))
            .Add("R_axNTd2", AxialCapacityR_HtNt2CalPoint.ToString("0.00"))
            .Add("f_1HTd2", (10 * AxialCapacityR_NtHtResult).ToString("0.00"))
            .Add("f_1NTd2", (10 * AxialCapacityR_NtHt2Result).ToString("0.00"))
            .Add("l_efHT2", (10 * h_eff_NL_HT_Cal).ToString("0"))
            ' The NT effective length of the second direction is reduced by the NTHT connector's k
            ' before scaling. Example: (6 - 1) · 10 = "50".
            .Add("l_efNT2", (10 * (h_eff_NL_NT_Cal - CurVar.MyConnectorListNTHT.ConnectorList(SchraubenIndex).k)).ToString("0"))
            .Add("Alfa_HT2", CurFastenerParameters.FastenerNTHT_HT.TimberElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("Alfa_NT2", CurFastenerParameters.FastenerNTHT_NT.TimberElement.ALFA_RAD_FastenerGrain.ToString("0.0"))
            .Add("k_axHT2", CurFastenerParameters.FastenerNTHT_HT.k_ax.ToString("0.00"))
            .Add("k_axNT2", CurFastenerParameters.FastenerNTHT_NT.k_ax.ToString("0.00"))
            .Add("R_axd", AxialCapacityR_HtNtResult.ToString("0.00"))
            If CurVar.SrPaare Then
                ' Paired screws take only the sine component. Example: n_eff 4, R_axd 5, 30° gives
                ' 4 · 5 · 0.5 = 10.00.
                .Add("V_Ed", (n_eff * AxialCapacityR_HtNtResult * Math.Sin(CurVar.ALFA_RAD_Schr)).ToString("0.00"))
            Else
                ' Unpaired screws add a quarter of the cosine term, giving sin + 0.25·cos. VB's
                ' 1 / 4 is floating division (0.25), not integer division. Example: n_eff 4,
                ' R_axd 5, 30° gives 14.33, against 10.00 when paired.
                .Add("V_Ed", (n_eff * AxialCapacityR_HtNtResult * (Math.Sin(CurVar.ALFA_RAD_Schr) + 1 / 4 * Math.Cos(CurVar.ALFA_RAD_Schr))).ToString("0.00"))
            End If

            ' Querzugtabelle NT

            .Add("QUERZUG_NT", IIf(CurFastenerParameters.QuerZugNT.a_zu_h < 0.7, "True", "False"))
            ' The flag above is "True" only for a ratio strictly below 0.7. Example: 0.65 gives
            ' "True", while 0.70 gives "False".
            .Add("a_ZU_h_NT", CurFastenerParameters.QuerZugNT.a_zu_h.ToString("0.00"))
            .Add("h_1_NT", CurFastenerParameters.QuerZugNT.h_1.ToString("0.0"))
            .Add("a_0_NT", CurFastenerParameters.QuerZugNT.a.ToString("0.0"))
            .Add("a_1_NT", CurFastenerParameters.QuerZugNT.a_1.ToString("0.0"))
            .Add("a_r_NT", CurFastenerParameters.QuerZugNT.a_r.ToString("0.0"))
            .Add("f__t90k_NT", CurFastenerParameters.QuerZugNT.TimberElement.MaterialProperties.f_t90k.ToString("0.00"))
            ' The design value of the perpendicular tensile strength is f_t90k · k_mod / GAMMA_M.
            ' Example: 0.5 · 0.8 / 1.3 prints as "0.31".
            .Add("f__t90d_NT", (CurFastenerParameters.QuerZugNT.TimberElement.MaterialProperties.f_t90k * CurFastenerParameters.QuerZugNT.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurFastenerParameters.QuerZugNT.TimberElement.MaterialProperties.GAMMA_M).ToString("0.00"))
            ' Formula texts use [TIEF]…[/TIEF] markers around subscripts; they are stored
            ' literally for later rendering. The HT variant below lists three terms and the NT
            ' variant two.
            .Add("Formel_tef_NT", "b; 6 · d[TIEF]VM[/TIEF]")
            .Add("k_s_NT", CurFastenerParameters.QuerZugNT.k_s.ToString("0.00"))
            .Add("k_r_NT", CurFastenerParameters.QuerZugNT.k_r.ToString("0.00"))
            .Add("k_g_NT", CurFastenerParameters.QuerZugNT.k_g.ToString("0.00"))
            .Add("t_ef_NT", CurFastenerParameters.QuerZugNT.t_ef.ToString("0.00"))
            .Add("R_90d_NT", CurFastenerParameters.QuerZugNT.F_90Rd.ToString("0.00"))


            ' Querzugtabelle HT
            .Add("QUERZUG_HT", IIf(CurFastenerParameters.QuerZugHt.a_zu_h < 0.7, "True", "False"))
            ' The HT block mirrors the NT block key by key, with the suffix _HT and the QuerZugHt
            ' results.
            .Add("a_ZU_h_HT", CurFastenerParameters.QuerZugHt.a_zu_h.ToString("0.00"))
            .Add("h_1_HT", CurFastenerParameters.QuerZugHt.h_1.ToString("0.0"))
            .Add("a_0_HT", CurFastenerParameters.QuerZugHt.a.ToString("0.0"))
            .Add("a_1_HT", CurFastenerParameters.QuerZugHt.a_1.ToString("0.0"))
            .Add("a_r_HT", CurFastenerParameters.QuerZugHt.a_r.ToString("0.0"))
            .Add("f__t90k_HT", CurFastenerParameters.QuerZugHt.TimberElement.MaterialProperties.f_t90k.ToString("0.00"))
            .Add("f__t90d_HT", (CurFastenerParameters.QuerZugHt.TimberElement.MaterialProperties.f_t90k * CurFastenerParameters.QuerZugHt.TimberElement.MaterialProperties.k_mod(CurVar.KLED_ID, CurVar.NKL_ID - 1) / CurFastenerParameters.QuerZugHt.TimberElement.MaterialProperties.GAMMA_M).ToString("0.00"))
            .Add("Formel_tef_HT", "b; t[TIEF]VM[/TIEF]; 12 · d[TIEF]VM[/TIEF]")
            .Add("k_s_HT", CurFastenerParameters.QuerZugHt.k_s.ToString("0.00"))
            .Add("k_r_HT", CurFastenerParameters.QuerZugHt.k_r.ToString("0.00"))
            .Add("k_g_HT", CurFastenerParameters.QuerZugHt.k_g.ToString("0.00"))
            .Add("t_ef_HT", CurFastenerParameters.QuerZugHt.t_ef.ToString("0.00"))
            .Add("R_90d_HT", CurFastenerParameters.QuerZugHt.F_90Rd.ToString("0.00"))


            ' Label texts are looked up by text ID in the output language currently set on the
            ' database object.
            .Add("HT_Text", MyDBControl.TextByTextID("06lab11i", MyDBControl.KennungSpracheOutput))
            .Add("NT_Text", MyDBControl.TextByTextID("06lab13i", MyDBControl.KennungSpracheOutput))

            .Add("NameSB", CurVar.SachbearbeiterName)
            ' Empty phone or fax numbers produce an empty string. Otherwise a prefix is added:
            ' "123" becomes ", Tel 123".
            .Add("TelSB", IIf(CurVar.SachbearbeiterTel = "", "", ", Tel " & CurVar.SachbearbeiterTel))
            .Add("FaxSB", IIf(CurVar.SachbearbeiterFax = "", "", ", Fax " & CurVar.SachbearbeiterFax))
            ' The current system date is used, formatted day.month.year, rather than any date
            ' stored in the calculation.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("CodeTimber", MyDBControl.TimberCode)
            .Add("CodeLoads", MyDBControl.LoadsCode)
        End With

        ' The filled local dictionary is returned to the caller; the shared
        ' Ausgabe.AusgabeKonstruktor.OutputVariables, cleared earlier, gets none of these keys.
        Return CurOutputVariables
    End Function

End Class
