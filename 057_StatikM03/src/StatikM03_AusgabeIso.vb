' Turns the results of one fastener check in a timber connection into a flat set of named text
' values for a report template. It reads a StatikM03_BerechnungIso result and the database manager
' passed to the constructor. OutputVariablesM03 picks one connector from the result's connector
' list by index. The company code and the timber design code read from the manager then decide the
' number scaling, the formats, and which keys and text-ID strings are added. Each value is stored
' as a formatted string under a fixed key, and placeholders such as [TXTID], [TIEF], [SYM] and
' [VAR] are left in the text for the template layer. The Datum and Norm methods add further keys
' to a dictionary the caller already holds, so they must not add keys it already contains.
Option Explicit On
Imports System.Math
Imports System.Collections.Specialized

Imports StatikElemente

''' <summary>
''' Keeps only the database manager as state. Every OutputVariablesM03 call builds a new dictionary,
''' so one instance can serve several connectors in turn.
''' </summary>
Public Class StatikM03_AusgabeIso
    ''' <summary>
    ''' Supplies the company code, the timber code, the national annex code, the loads code and the
    ''' steel bending factor. It is set once by the constructor and read by OutputVariablesM03 and
    ''' the Norm method.
    ''' </summary>
    Private MyDBControl As MyDBCom.DBManagement

    ''' <summary>
    ''' The manager must be usable before any output call, because OutputVariablesM03 and the Norm
    ''' method read it without a Nothing check.
    ''' </summary>
    Public Sub New(ByVal CurDBControl As MyDBCom.DBManagement)
        MyDBControl = CurDBControl
    End Sub

    ''' <summary>
    ''' Builds the report dictionary for the connector at SchraubenIndex in
    ''' CurVar.MyConnectorList.ConnectorList. Work runs top-down: scaling by company, code texts by
    ''' timber code, materials by connection type, then elements, plate, interlayer, fastener
    ''' geometry, axial and shear capacities, spacings, loads and utilisation. Every key goes in
    ''' through Add, so each key may be written on at most one path. A second Add of the same key
    ''' throws ArgumentException, and StringDictionary compares keys without regard to case.
    ''' </summary>
    Public Function OutputVariablesM03(ByVal CurVar As StatikM03_BerechnungIso, ByVal SchraubenIndex As Integer) As StringDictionary
        Dim OutputVar As New StringDictionary
        ' Divisor for the reported shear values. It stays 1 for the single-shear connection types
        ' and is set to 2 for the double-shear ones. For example, an R_l of 3.0 in a double-shear
        ' case is shown as 1.5.
        Dim Kellerung_U_Holz As Integer = 1
        Dim Text_vorgebohrt, HeaderZusatzSchicht, Code As String
        Dim f_h1k, f_h2k, f_hVk, f_Klammer As Single
        Dim Faktor As Integer
        Dim i, i_vorg As Integer

        Dim Rand_VR As String
        Dim Faktor_R As Integer
        Dim R_im_Kern As Integer
        Dim Ave_im_Kern As String
        Dim Faktor_M As Integer
        Dim Ave_M As String

        Dim Platte As TimberElement
        Dim Schwelle As TimberElement

        'Pläne'
        '-----'
        Code = MyDBControl.KennungFirma
        ' The head element is always element 1 of the report. Element 2 stays Nothing unless a
        ' timber-timber branch below sets it, and that decides whether the element-2 block is
        ' written at all.
        Platte = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElement
        Schwelle = Nothing
        ' These embedding strengths are read before the connection-type branch, so the head and
        ' interlayer values exist for every type. The element-2 value is read only inside the
        ' timber-timber cases.
        f_Klammer = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementEmbeddingStrength.f_hALFAk
        f_hVk = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).LayerElementEmbeddingStrength.f_hALFAk
        ' One company code switches all scaling. For it, forces are multiplied by 1000 and printed
        ' without decimals, and thicknesses by 10. Embedding strengths are multiplied by 10 with
        ' one decimal, and moments by 10000 with none. Every other company keeps raw values with
        ' two decimals. Example: a plate capacity of 1.234 prints as 1234 for that company and as
        ' 1.23 otherwise.
        If Code = "PRIROTO" Then
            Faktor = 1000
            Rand_VR = "0"
            Faktor_R = 10
            R_im_Kern = 10
            Ave_im_Kern = "0.0"
            Faktor_M = 10000
            Ave_M = "0"
        Else
            Faktor = 1
            Rand_VR = "0.00"
            Faktor_R = 1
            R_im_Kern = 1
            Ave_im_Kern = "0.00"
            Faktor_M = 1
            Ave_M = "0.00"
        End If

        'Pläne'
        '------'
        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            ' Under the DIN 1052 code all code texts share one text ID, and the axial variant
            ' depends on whether the connector is group 6. SIA 265 gets only a plain VAR_CODEDEF,
            ' so the AX, L and NADDEF keys are absent for it.
            OutputVar.Add("VAR_CODEDEF", "[TXTID]M03-P-0127h[/TXTID]")
            If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then
                OutputVar.Add("VAR_CODEDEF_AX", "[TXTID]M03-P-0127h[/TXTID], [TXTID]M03-P-0204h[/TXTID]")
            Else
                OutputVar.Add("VAR_CODEDEF_AX", "[TXTID]M03-P-0127h[/TXTID], [TXTID]M03-P-0201h[/TXTID]")
            End If
            OutputVar.Add("VAR_CODEDEF_L", "[TXTID]M03-P-0127h[/TXTID], [TXTID]M03-P-0203h[/TXTID]")
            OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0127h[/TXTID]")
        ElseIf MyDBControl.TimberCode = "SIA265" Then
            OutputVar.Add("VAR_CODEDEF", "SIA 265")
        Else
            ' Every timber code other than the two tested above lands here. The VAR_NADDEF text
            ' then follows the national annex code.
            OutputVar.Add("VAR_CODEDEF", "[TXTID]M03-P-0126h[/TXTID]")
            OutputVar.Add("VAR_CODEDEF_AX", "[TXTID]M03-P-0126h[/TXTID], [TXTID]M03-P-0200h[/TXTID]")
            OutputVar.Add("VAR_CODEDEF_L", "[TXTID]M03-P-0126h[/TXTID], [TXTID]M03-P-0202h[/TXTID]")
            ' The XX code reuses the text ID of VAR_CODEDEF. An annex code not listed in this
            ' Select adds no VAR_NADDEF key at all.
            Select Case MyDBControl.KennungNAD_TIMBER
                Case "XX"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0126h[/TXTID]")
                Case "D"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0180h[/TXTID]")
                Case "GB"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0181h[/TXTID]")
                Case "F"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0182h[/TXTID]")
                Case "NL"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0183h[/TXTID]")
                Case "A"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0184h[/TXTID]")
                Case "DK"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0185h[/TXTID]")
                Case "SWE"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0186h[/TXTID]")
                Case "CZ"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0187h[/TXTID]")
                Case "I"
                    OutputVar.Add("VAR_NADDEF", "[TXTID]M03-P-0188h[/TXTID]")
            End Select
        End If

        'Kellerung Klammern
        '------------------
        Select Case CurVar.ShearConnection.ConnectionTyp
            ' In the types HH and SH, Schnittigkeit becomes 1; in HHH, SHS and HSH it becomes 2
            ' and Kellerung_U_Holz becomes 2. When Mat_BT2 is H, the timber caption is used for
            ' element 2 below; when it is S, the steel caption is used. An unlisted type adds none
            ' of these keys, so the Mat_BT2 test below falls through to the steel caption.
            Case "HH"
                OutputVar.Add("Mat_BT2", "H")
                OutputVar.Add("Schnittigkeit", "1")
                OutputVar.Add("FormelRd", "(R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF])")
                OutputVar.Add("VAR1_HEADER", CurVar.TimberElement1.MaterialProperties.MaterialName)
                OutputVar.Add("TabVAR", "12")

                'Kellerung Dübel
                '---------------
                Schwelle = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElement
                ' In the single-shear timber case, element 2 and its embedding strength both come
                ' from the point element.
                f_h2k = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementEmbeddingStrength.f_hALFAk

            Case "HHH"
                OutputVar.Add("Mat_BT2", "H")
                OutputVar.Add("Schnittigkeit", "2")
                OutputVar.Add("FormelRd", "R[TIEF]min,d[/TIEF]")
                OutputVar.Add("VAR1_HEADER", CurVar.TimberElement1.MaterialProperties.MaterialName)
                OutputVar.Add("TabVAR", "12")
                Kellerung_U_Holz = 2

                'Kellerung Dübel
                '---------------
                Schwelle = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElement
                ' The double-shear timber case shows the point element's properties but takes
                ' f_h2k from the body element's embedding strength.
                f_h2k = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).BodyElementEmbeddingStrength.f_hALFAk

            Case "SH"
                OutputVar.Add("Mat_BT2", "S")
                OutputVar.Add("Schnittigkeit", "1")
                OutputVar.Add("FormelRd", "Min[R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")
                ' The steel cases use a fixed text-ID header and leave element 2 unset, so no t2,
                ' Mat2 or f_h2k keys are written for them.
                OutputVar.Add("VAR1_HEADER", "[TXTID]03grp23[/TXTID]")
                OutputVar.Add("TabVAR", "1")

            Case "SHS"
                OutputVar.Add("Mat_BT2", "S")
                OutputVar.Add("Schnittigkeit", "2")
                ' For the double-shear steel type, the steel plate term in the formula text
                ' carries a factor of 2.
                OutputVar.Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; 2 · V[TIEF]l,R,d[/TIEF]]")
                OutputVar.Add("VAR1_HEADER", "[TXTID]03grp23[/TXTID]")
                OutputVar.Add("TabVAR", "1")
                Kellerung_U_Holz = 2

            Case "HSH"
                OutputVar.Add("Mat_BT2", "S")
                OutputVar.Add("Schnittigkeit", "2")
                OutputVar.Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")
                OutputVar.Add("VAR1_HEADER", CurVar.TimberElement1.MaterialProperties.MaterialName)
                OutputVar.Add("TabVAR", "1")
                Kellerung_U_Holz = 2

        End Select

        If Not IsNothing(CurVar.MyConnectorList.ConnectorList(SchraubenIndex)) Then
            ' Wraps the header chosen by connection type together with the connector name. For
            ' example, a timber name and a connector name give "(timber + connector)".
            OutputVar.Item("VAR1_HEADER") = "(" & OutputVar.Item("VAR1_HEADER") & " + " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Name & ")"
        End If

        'bedingt durch den Platz wird der Headertext zum BT2 (Stahl/Holzplatte angepasst)
        'bsp. statt "Stahlbleichtverbindung" nur "Stahlverbindung"

        'Holzauflagerung 1
        '-----------------
        OutputVar.Add("BT1_HL", CurVar.CaptionHolz1)

        'Holzauflagerung 2
        '-----------------
        If OutputVar.Item("Mat_BT2") = "H" Then
            ' Element 2 takes the second timber caption only when Mat_BT2 is H. Otherwise it takes
            ' the steel caption.
            OutputVar.Add("BT2_HL", CurVar.CaptionHolz2)

        Else
            OutputVar.Add("BT2_HL", CurVar.CaptionStahl)

        End If

        'Kopfplatte
        '----------
        'Element 1
        OutputVar.Add("t1", (Platte.Querschnittswerte.b * Faktor_R).ToString("0.0"))
        OutputVar.Add("Mat1", Platte.MaterialProperties.MaterialName)
        OutputVar.Add("FKL1", Platte.MaterialProperties.FKLName)
        ' Load-to-grain angles are held in radians and converted to degrees for display. For
        ' example, 0.5236 rad becomes 30.0.
        OutputVar.Add("KFW1", (Platte.ALFA_RAD_LoadGrain * 180 / PI).ToString("0.0"))
        OutputVar.Add("roh1", Platte.MaterialProperties.ROH.ToString("0"))
        ' The characteristic embedding strength is multiplied by R_im_Kern. That is 10 with one
        ' decimal for the one company, and 1 with two decimals otherwise.
        OutputVar.Add("f_h1k", (f_Klammer * R_im_Kern).ToString(Ave_im_Kern))
        ' The design value is k_mod · f_hk / GAMMA_M. k_mod is looked up by My_KLED_ID and by
        ' My_NKL_ID minus one. Example with scale 1: k_mod 0.8, f_hk 20 and GAMMA_M 1.3 give
        ' 12.3077, printed as 12.31.
        OutputVar.Add("f_h1d", (Platte.MaterialProperties.k_mod(CurVar.My_KLED_ID, CurVar.My_NKL_ID - 1) * f_Klammer * R_im_Kern / Platte.MaterialProperties.GAMMA_M).ToString(Ave_im_Kern))
        OutputVar.Add("k_mod1", (Platte.MaterialProperties.k_mod(CurVar.My_KLED_ID, CurVar.My_NKL_ID - 1)).ToString("0.00"))
        OutputVar.Add("GAMMA_M_MAT1", (Platte.MaterialProperties.GAMMA_M).ToString("0.00"))

        'Element 2
        If Not IsNothing(Schwelle) Then
            ' Element-2 keys exist only for the two timber-timber types, so the template has to
            ' cope with t2, Mat2, KFW2, f_h2k, f_h2d and k_mod2 being absent. The design strength
            ' follows the same formula as element 1.
            OutputVar.Add("t2", (Schwelle.Querschnittswerte.b * Faktor_R).ToString("0.0"))
            OutputVar.Add("Mat2", Schwelle.MaterialProperties.MaterialName)
            OutputVar.Add("FKL2", Schwelle.MaterialProperties.FKLName)
            'intern immer in rad, aufwändig mit einem Flag zu entscheiden lohnt hier nicht.
            OutputVar.Add("KFW2", (Schwelle.ALFA_RAD_LoadGrain * 180 / PI).ToString("0.0"))
            OutputVar.Add("roh2", Schwelle.MaterialProperties.ROH.ToString("0"))
            OutputVar.Add("f_h2k", (f_h2k * R_im_Kern).ToString(Ave_im_Kern))
            OutputVar.Add("f_h2d", (Schwelle.MaterialProperties.k_mod(CurVar.My_KLED_ID, CurVar.My_NKL_ID - 1) * f_h2k * R_im_Kern / Schwelle.MaterialProperties.GAMMA_M).ToString(Ave_im_Kern))
            OutputVar.Add("k_mod2", Schwelle.MaterialProperties.k_mod(CurVar.My_KLED_ID, CurVar.My_NKL_ID - 1).ToString("0.00"))
            OutputVar.Add("GAMMA_M_MAT2", Schwelle.MaterialProperties.GAMMA_M.ToString("0.00"))
        End If

        'Stahlplatte
        '-----------
        OutputVar.Add("tSt", (CurVar.SteelPlate.Querschnittswerte.b * 10).ToString("0.0"))
        ' The steel plate thickness is multiplied by a fixed 10 whatever the company, unlike the
        ' timber thicknesses, which use Faktor_R.
        OutputVar.Add("StGuete", CurVar.SteelPlate.Bezeichnung)
        OutputVar.Add("f_yk", CurVar.SteelPlate.f_yk.ToString("0.00"))
        ' The plate capacity R_ld follows the force scaling. For the one company it is multiplied
        ' by 1000 and printed as a whole number.
        OutputVar.Add("V_lRd", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SteelPlate.R_ld * Faktor).ToString(Rand_VR))

        'Zwischenschicht / Verstärkung
        '-----------------------------
        If CurVar.ShearConnection.ZwischenSchichtVorh Or CurVar.ShearConnection.VerstaerkungVorh Then
            ' An interlayer or a reinforcement appends V to the table variant, so "12" becomes
            ' "12V" and "1" becomes "1V". When both flags are set, reinforcement wins.
            OutputVar.Item("TabVAR") = OutputVar.Item("TabVAR") & "V"
            OutputVar.Add("ZusatzSchicht", "True")
            If CurVar.ShearConnection.VerstaerkungVorh Then
                OutputVar.Add("BemZusatz1", "VERSTAERKUNG")
                OutputVar.Add("ZwischenSchicht", "False")
                HeaderZusatzSchicht = "[TXTID]M03-P-0050[/TXTID]"
                OutputVar.Add("INDEX_V", "v")

            Else
                OutputVar.Add("BemZusatz1", "ZWISCHENSCHICHT")
                OutputVar.Add("ZwischenSchicht", "True")
                OutputVar.Add("INDEX_V", "zw")
                ' A rigid interlayer and a non-rigid one get different header text IDs. INDEX_V is
                ' zw for both.
                If CurVar.ShearConnection.StarreZwischenSchicht Then
                    HeaderZusatzSchicht = "[TXTID]M03-P-0051[/TXTID]"
                Else
                    HeaderZusatzSchicht = "[TXTID]M03-P-0052[/TXTID]"
                End If
            End If

        Else
            OutputVar.Add("BemZusatz1", "-")
            OutputVar.Add("ZusatzSchicht", "False")
            OutputVar.Add("ZwischenSchicht", "False")
        End If

        ' HEADER_V and all interlayer values are written in every case, including when neither
        ' interlayer nor reinforcement exists. CurVar.InterlayerElement is therefore dereferenced
        ' unconditionally here.
        OutputVar.Add("HEADER_V", HeaderZusatzSchicht)
        OutputVar.Add("t_V", (CurVar.InterlayerElement.Querschnittswerte.b * Faktor_R).ToString("0.0"))
        OutputVar.Add("MAT_V", CurVar.InterlayerElement.MaterialProperties.MaterialName)
        OutputVar.Add("FKL_V", CurVar.InterlayerElement.MaterialProperties.FKLName)
        OutputVar.Add("KFW_V", (CurVar.InterlayerElement.ALFA_RAD_LoadGrain * 180 / PI).ToString("0.0"))
        OutputVar.Add("ROH_V", CurVar.InterlayerElement.MaterialProperties.ROH.ToString("0"))
        ' The interlayer embedding strength uses the same scaling and the same k_mod / GAMMA_M
        ' formula as elements 1 and 2.
        OutputVar.Add("f_hVk", (f_hVk * R_im_Kern).ToString(Ave_im_Kern))
        OutputVar.Add("f_hVd", (CurVar.InterlayerElement.MaterialProperties.k_mod(CurVar.My_KLED_ID, CurVar.My_NKL_ID - 1) * f_hVk * R_im_Kern / CurVar.InterlayerElement.MaterialProperties.GAMMA_M).ToString(Ave_im_Kern))
        OutputVar.Add("k_mod_V", (CurVar.InterlayerElement.MaterialProperties.k_mod(CurVar.My_KLED_ID, CurVar.My_NKL_ID - 1)).ToString("0.00"))
        OutputVar.Add("GAMMA_M_MAT_V", CurVar.InterlayerElement.MaterialProperties.GAMMA_M.ToString("0.00"))

        'Schraube
        '--------
        If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then
            Select Case MyDBControl.TimberCode
                Case "DIN1052:2008-12"
                    ' Under the DIN 1052 code, group 6 is split by comparing d_k with ten times
                    ' d_1. For example, d_1 0.6 and d_k 5.0 give 5.0 ≤ 6.0, so the result is 6a.
                    If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_k <= 10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 Then
                        OutputVar.Add("VM_GRP", "6a")
                    Else
                        OutputVar.Add("VM_GRP", "6b")
                    End If
                ' SIA 265 adds no VM_GRP key for either connector group.
                Case "SIA265"
                Case Else
                    OutputVar.Add("VM_GRP", "6EC")
            End Select
        Else
            Select Case MyDBControl.TimberCode
                Case "DIN1052:2008-12"
                    OutputVar.Add("VM_GRP", "4")
                Case "SIA265"
                Case Else
                    OutputVar.Add("VM_GRP", "4EC")
            End Select
        End If

        ' Flags go to the template as the literal strings TRUE and FALSE, not as Boolean values.
        If CurVar.ShearConnection.Klammer30 Then
            OutputVar.Add("Klammer30", "TRUE")
        Else
            OutputVar.Add("Klammer30", "FALSE")
        End If

        If CurVar.CorrosionResistanceNecessary Then
            OutputVar.Add("Korrosion", "TRUE")
        Else
            OutputVar.Add("Korrosion", "FALSE")
        End If

        ' The fastener description depends on the company. Five codes get "1 x type head d x l
        ' (Art.-Nr. …)", and two further codes also cite ZulNr. d_1 and l_s are multiplied by 10,
        ' so 0.6 and 8 give "6.0x80". The last tested code writes ArtNr_VM, and for group 5 only
        ' also the name parts. Any other company gets no Schraube key.
        Select Case Code
            Case "SOLLAVO", "TORDETRO", "GALDETRA", "BELVARIA", "ALDENIA"
                OutputVar.Add("Schraube", "1 x " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0") & " (Art.-Nr. " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr & ")")

            Case "MELLENIA", "VELRETIX"
                OutputVar.Add("Schraube", "1 x " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0") & " gem. " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ZulNr & " (Art.-Nr. " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr & ")")

            Case "PRIROTO"
                OutputVar.Add("ArtNr_VM", "(" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr & ")")
                If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 5 Then
                    OutputVar.Add("Schraube", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Name)
                    OutputVar.Add("SchraubePart1", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).NamePart1)
                    OutputVar.Add("SchraubePart2", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).NamePart2 & " (" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr & ")")
                End If

        End Select

        'Fotos
        '-----
        If Code = "PRIROTO" Then
            ' Maps the image index to a picture type; every index from 0 to 33 hits exactly one
            ' case. An index outside that range adds no TypConnector key.
            Select Case CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ImgIndex
                Case 0 To 18
                    OutputVar.Add("TypConnector", "NAGEL-KLAMMER")
                Case 20, 21, 22, 26, 27, 28, 29, 30, 32
                    OutputVar.Add("TypConnector", "SCHRAUBE_PARA1")
                Case 23, 24, 25, 33
                    OutputVar.Add("TypConnector", "SCHRAUBE_PARA2")
                Case 19, 31
                    OutputVar.Add("TypConnector", "SCHRAUBE_PARA3")
            End Select
        End If

        ' Effective lengths for head, body and point use the thickness scale Faktor_R with one
        ' decimal. s_VM below is printed unscaled.
        OutputVar.Add("l_effKopf", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.l_ef_Fastener * Faktor_R).ToString("0.0"))
        OutputVar.Add("l_effSchaft", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityBody.l_ef_Fastener * Faktor_R).ToString("0.0"))
        OutputVar.Add("l_effSpitze", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.l_ef_Fastener * Faktor_R).ToString("0.0"))
        OutputVar.Add("s_VM", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.s_Fastener.ToString("0.0"))
        ' The f_axk_ROH and f_headk_ROH values use R_im_Kern but always two decimals. The
        ' embedding strengths above, by contrast, change their decimals with the company.
        OutputVar.Add("f_1k_Kopf", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.f_axk_ROH * R_im_Kern).ToString("0.00"))
        OutputVar.Add("f_1k_Schaft", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityBody.f_axk_ROH * R_im_Kern).ToString("0.00"))
        OutputVar.Add("f_1k_Spitze", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.f_axk_ROH * R_im_Kern).ToString("0.00"))
        OutputVar.Add("f_2k_Kopf", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.f_headk_ROH * R_im_Kern).ToString("0.00"))
        OutputVar.Add("f_2k_Schaft", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityBody.f_headk_ROH * R_im_Kern).ToString("0.00"))
        OutputVar.Add("f_2k_Spitze", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.f_headk_ROH * R_im_Kern).ToString("0.00"))
        ' Moments use the separate factor Faktor_M. For example, an M_yk of 0.5 prints as 5000 for
        ' the one company and as 0.50 otherwise.
        OutputVar.Add("M_yk", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).M_yk * Faktor_M).ToString(Ave_M))
        OutputVar.Add("M_yd", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).M_yd * Faktor_M).ToString(Ave_M))
        ' The same steel bending factor is also written later as GAMMA_M_VM, so the template can
        ' use either key.
        OutputVar.Add("g_M_VM", MyDBControl.GAMMA_STEEL_BEND.ToString("0.00"))
        If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then
            ' For group 6 the per-part characteristic and design axial values are halved. R_axd_0
            ' and F_axRd instead show the doubled connector value. For example, R_ax_td 1.5 with
            ' Faktor 1 gives F_axRd as "2 · 1.50 = 3.00".
            OutputVar.Add("R_axk_Kopf", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_ax_tk * Faktor / 2).ToString(Rand_VR))
            OutputVar.Add("R_axk_Schaft", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityBody.R_ax_tk * Faktor / 2).ToString(Rand_VR))
            OutputVar.Add("R_axk_Spitze", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_tk * Faktor / 2).ToString(Rand_VR))
            OutputVar.Add("R_axd_Kopf", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_ax_td * Faktor / 2).ToString(Rand_VR))
            OutputVar.Add("R_axd_Schaft", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityBody.R_ax_td * Faktor / 2).ToString(Rand_VR))
            OutputVar.Add("R_axd_Spitze", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_td * Faktor / 2).ToString(Rand_VR))
            OutputVar.Add("R_axd_0", (2 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td * Faktor).ToString(Rand_VR))
            OutputVar.Add("F_axRd", "2 · " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td * Faktor).ToString(Rand_VR) & " = " & (2 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td * Faktor).ToString(Rand_VR))
        Else
            OutputVar.Add("R_axk_Kopf", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_ax_tk * Faktor).ToString(Rand_VR))
            OutputVar.Add("R_axk_Schaft", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityBody.R_ax_tk * Faktor).ToString(Rand_VR))
            OutputVar.Add("R_axk_Spitze", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_tk * Faktor).ToString(Rand_VR))
            OutputVar.Add("R_axd_Kopf", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityHead.R_ax_td * Faktor).ToString(Rand_VR))
            OutputVar.Add("R_axd_Schaft", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityBody.R_ax_td * Faktor).ToString(Rand_VR))
            OutputVar.Add("R_axd_Spitze", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacityPoint.R_ax_td * Faktor).ToString(Rand_VR))
            OutputVar.Add("R_axd_0", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td * Faktor).ToString(Rand_VR))
            OutputVar.Add("F_axRd", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td * Faktor).ToString(Rand_VR))
        End If

        ' R_axk_0 is the same for all groups. R_axd is multiplied by ShearPlaneMultiplicator, so
        ' it doubles when that multiplier is 2.
        OutputVar.Add("R_axk_0", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_tk * Faktor).ToString(Rand_VR))
        OutputVar.Add("R_axd", (CurVar.ShearConnection.ShearPlaneMultiplicator * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td * Faktor).ToString(Rand_VR))

        ' The extra plate limit is computed only when all of these hold: connector VM_ID is 472,
        ' the type is HH, element 1 has HWS set, and its thickness b lies between 1.5·d_1 and
        ' 2.5·d_1 inclusive.
        If (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_ID = 472) And (CurVar.ShearConnection.ConnectionTyp = "HH") And CurVar.TimberElement1.MaterialProperties.HWS And (1.5 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 <= CurVar.TimberElement1.Querschnittswerte.b) And (CurVar.TimberElement1.Querschnittswerte.b <= 2.5 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1) Then
            Dim R_axk_Platte As Single
            ' For example, d_1 0.6 and b 1.2 lie inside 0.9 to 1.5, and give 7 · 0.6 · 0.6 · 100 /
            ' 1000 = 0.252.
            R_axk_Platte = 7 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * (CurVar.TimberElement1.Querschnittswerte.b - CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1) * 100 / 1000
            OutputVar.Add("MinR_axk_Platte", "True")
            OutputVar.Add("R_axk_Platte", (R_axk_Platte * Faktor).ToString(Rand_VR))
            ' The design value divides k_mod · R_axk_Platte by a fixed 1.3 instead of a material
            ' factor. With k_mod 0.8 and Faktor 1 this gives 0.155, printed as 0.16.
            OutputVar.Add("R_axd_Platte", (CurVar.TimberElement1.MaterialProperties.k_mod(CurVar.My_KLED_ID, CurVar.My_NKL_ID - 1) * R_axk_Platte / 1.3 * Faktor).ToString(Rand_VR))

        Else
            OutputVar.Add("MinR_axk_Platte", "False")

        End If

        ' The predrilled state is taken from element 1 only, whatever the connection type.
        OutputVar.Add("vorgebohrt", CType(IIf(CurVar.TimberElement1.Predrilled, "TRUE", "FALSE"), String))
        ' For the 4Klammer type, the predrilled text is extended by the angle condition from
        ' Klammer30: a "greater or equal 30°" symbol or "< 30°".
        If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ = "4Klammer" Then
            If CurVar.TimberElement1.Predrilled Then
                OutputVar.Add("Text_vorgebohrt", "[TXTID]M03-P-0028[/TXTID] / [TXTID]03grp16[/TXTID] " & CType(IIf(CurVar.ShearConnection.Klammer30, "[SYM]grossergleich[/SYM] 30°", "< 30°"), String))

            Else
                OutputVar.Add("Text_vorgebohrt", "[TXTID]M03-P-0029[/TXTID] / [TXTID]03grp16[/TXTID] " & CType(IIf(CurVar.ShearConnection.Klammer30, "[SYM]grossergleich[/SYM] 30°", "< 30°"), String))
            End If

        Else
            If CurVar.TimberElement1.Predrilled Then
                OutputVar.Add("Text_vorgebohrt", "[TXTID]M03-P-0028[/TXTID]")

            Else
                OutputVar.Add("Text_vorgebohrt", "[TXTID]M03-P-0029[/TXTID]")
            End If
        End If

        ' These values are multiplied by a fixed 10 with two decimals, independent of the company.
        ' They use the connector's own f_axk and f_headk, not the ROH values above.
        OutputVar.Add("f_axk_350", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).f_axk).ToString("0.00"))
        OutputVar.Add("f_headk_350", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).f_headk).ToString("0.00"))
        OutputVar.Add("d1_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1).ToString("0.00"))
        If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ = "4Klammer" Then
            ' For the 4Klammer type, the head dimension uses the b_h symbol, and the length and
            ' lg_VM come from l_s and b.
            OutputVar.Add("Text_dk", "[TXTID]M03-P-0161h[/TXTID]")
            OutputVar.Add("SYM_dk", "b[TIEF]h[/TIEF]")
            OutputVar.Add("dk_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_k).ToString("0.00"))
            OutputVar.Add("Text_l", "[TXTID]M03-P-0163h[/TXTID]")
            OutputVar.Add("l_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s).ToString("0"))
            OutputVar.Add("Text_lg", "[TXTID]M03-P-0165h[/TXTID]")
            OutputVar.Add("lg_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).b).ToString("0"))

        Else
            OutputVar.Add("Text_dk", "[TXTID]M03-P-0162h[/TXTID]")
            OutputVar.Add("d_KERN", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_2).ToString("0.00"))
            OutputVar.Add("k_KOPF", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).k).ToString("0.00"))
            ' lgKOPF_VM is bKopf minus k, multiplied by 10 without decimals. For example, bKopf
            ' 5.0 and k 1.0 give 40.
            OutputVar.Add("lgKOPF_VM", (10 * (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).bKopf - CurVar.MyConnectorList.ConnectorList(SchraubenIndex).k)).ToString("0"))
            ' A single head diameter is shown for group 5, or when k rounds to zero at two
            ' decimals (0.004 gives 0.00). Otherwise d_k and k are shown as a pair, so 1.2 and 0.8
            ' give "12.00 / 8.00".
            If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 5 Or Math.Round(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).k, 2) = 0 Then
                Select Case MyDBControl.TimberCode
                    Case "DIN1052:2008-12"
                        OutputVar.Add("SYM_dk", "d[TIEF]k[/TIEF]")
                    Case "SIA265"
                        OutputVar.Add("SYM_dk", "d[TIEF]k[/TIEF]")
                    Case Else
                        OutputVar.Add("SYM_dk", "d[TIEF]h[/TIEF]")
                End Select
                OutputVar.Add("dk_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_k).ToString("0.00"))
            Else
                Select Case MyDBControl.TimberCode
                    Case "DIN1052:2008-12"
                        OutputVar.Add("SYM_dk", "d[TIEF]k,1[/TIEF] / d[TIEF]k,2[/TIEF]")
                    Case "SIA265"
                        OutputVar.Add("SYM_dk", "d[TIEF]k,1[/TIEF] / d[TIEF]k,2[/TIEF]")
                    Case Else
                        OutputVar.Add("SYM_dk", "d[TIEF]h,1[/TIEF] / d[TIEF]h,2[/TIEF]")
                End Select
                OutputVar.Add("dk_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_k).ToString("0.00") & " / " & (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).k).ToString("0.00"))
            End If
            ' The 8Schrauben type gets its own length text IDs; every other non-4Klammer type
            ' shares the default pair.
            If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ = "8Schrauben" Then
                OutputVar.Add("Text_l", "[TXTID]M03-P-0261[/TXTID]")
            Else
                OutputVar.Add("Text_l", "[TXTID]M03-P-0164h[/TXTID]")
            End If
            OutputVar.Add("l_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s).ToString("0"))
            If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ = "8Schrauben" Then
                OutputVar.Add("Text_lg", "[TXTID]M03-P-0262[/TXTID]")
            Else
                OutputVar.Add("Text_lg", "[TXTID]M03-P-0166h[/TXTID]")
            End If
            OutputVar.Add("lg_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).b).ToString("0"))
        End If

        ' The tensile strength is multiplied by 10 with no decimals. The coating value
        ' Beschichtung is printed unscaled with one decimal.
        OutputVar.Add("fu_VM", (10 * CurVar.MyConnectorList.ConnectorList(SchraubenIndex).f_uk).ToString("0"))
        OutputVar.Add("t_Schicht", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Beschichtung).ToString("0.0"))
        OutputVar.Add("GAMMA_M_VM", MyDBControl.GAMMA_STEEL_BEND.ToString("0.00"))
        ' The picture number is the image index shifted by 6, so index 3 gives picture 9.
        OutputVar.Add("PicNrVM", (6 + CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ImgIndex)).ToString)
        If Code = "PRIROTO" Then
            ' Only the listed connector types get TEXT_LEFFEKTIV and VAR2_HEADER; any other VM_Typ
            ' leaves both keys out.
            Select Case CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ
                Case "1glattNagel"
                    OutputVar.Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0060[/TXTID]")
                    OutputVar.Add("VAR2_HEADER", "[TXTID]M03-P-0063[/TXTID]")
                Case "2Nagelschrauben", "3Rillennagel"
                    OutputVar.Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0061[/TXTID]")
                    OutputVar.Add("VAR2_HEADER", "[TXTID]M03-P-0063[/TXTID]")
                Case "4Klammer"
                    OutputVar.Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0062[/TXTID]")
                    OutputVar.Add("VAR2_HEADER", "[TXTID]M03-P-0064[/TXTID]")
                Case "8Schrauben"
                    OutputVar.Add("TEXT_LEFFEKTIV", "[TXTID]M03-P-0060a[/TXTID]")
                    OutputVar.Add("VAR2_HEADER", "[TXTID]M03-P-0063[/TXTID]")
            End Select
            OutputVar.Add("BOX_TEXT_a", "[TXTID]M03-P-0130h[/TXTID] [TXTID]M03-P-0130hA[/TXTID]")
            OutputVar.Add("BOX_TEXT_b", "[TXTID]M03-P-0131hA[/TXTID] [TXTID]M03-P-0131hB[/TXTID]")
            OutputVar.Add("BOX_TEXT_c", "[TXTID]M03-P-0132hA[/TXTID]")
            ' BOX_TEXT_1 refers to the VAR_CODEDEF key by name for later substitution. Every
            ' timber-code branch at the top adds that key.
            OutputVar.Add("BOX_TEXT_1", "[TXTID]M03-P-0212hA[/TXTID] [VAR]VAR_CODEDEF[/VAR] [TXTID]M03-P-0212hB[/TXTID][TXTID]M03-P-0212hC[/TXTID]")
        End If
        'Abstände Holzauflage 1 (Kopfplatte)
        '-----------------------------------
        If Not IsNothing(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing) Then
            ' Spacings are multiplied by 10 with one decimal. Each block is written only when its
            ' spacing object exists, with key suffixes H1, H2 and V for head, point and
            ' interlayer.
            OutputVar.Add("a1H1", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_1 * 10).ToString("0.0"))
            OutputVar.Add("a2H1", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_2 * 10).ToString("0.0"))
            OutputVar.Add("a1tH1", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_1t * 10).ToString("0.0"))
            OutputVar.Add("a1cH1", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_1c * 10).ToString("0.0"))
            OutputVar.Add("a2tH1", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_2t * 10).ToString("0.0"))
            OutputVar.Add("a2cH1", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).HeadElementSpacing.a_2c * 10).ToString("0.0"))
        End If

        'Abstände Holzauflage 2 (Pfette o. Stütze)
        '-----------------------------------------
        If Not IsNothing(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementSpacing) Then
            OutputVar.Add("a1H2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementSpacing.a_1 * 10).ToString("0.0"))
            OutputVar.Add("a2H2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementSpacing.a_2 * 10).ToString("0.0"))
            OutputVar.Add("a1tH2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementSpacing.a_1t * 10).ToString("0.0"))
            OutputVar.Add("a1cH2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementSpacing.a_1c * 10).ToString("0.0"))
            OutputVar.Add("a2tH2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementSpacing.a_2t * 10).ToString("0.0"))
            OutputVar.Add("a2cH2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).PointElementSpacing.a_2c * 10).ToString("0.0"))
        End If

        'Abstände Zwischenschicht (o. Verstärkung)
        '----------------------------------------
        If Not IsNothing(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).InterLayerElementSpacing) Then
            OutputVar.Add("a1V", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).InterLayerElementSpacing.a_1 * 10).ToString("0.0"))
            OutputVar.Add("a2V", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).InterLayerElementSpacing.a_2 * 10).ToString("0.0"))
            OutputVar.Add("a1tV", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).InterLayerElementSpacing.a_1t * 10).ToString("0.0"))
            OutputVar.Add("a1cV", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).InterLayerElementSpacing.a_1c * 10).ToString("0.0"))
            OutputVar.Add("a2tV", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).InterLayerElementSpacing.a_2t * 10).ToString("0.0"))
            OutputVar.Add("a2cV", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).InterLayerElementSpacing.a_2c * 10).ToString("0.0"))
        End If

        'Gemeinsame Ergebnisse
        '---------------------
        OutputVar.Add("NKL", Right(CurVar.NKL_Text, 1))
        ' LED is passed as the whole text, while NKL just before it keeps only the last character
        ' of NKL_Text.
        OutputVar.Add("LED", CurVar.LED_Text)
        ' Element and force angles are converted from radians, so 1.5708 becomes 90.0.
        OutputVar.Add("ALFA1", (CurVar.ALFA_Elements_RAD / PI * 180).ToString("0.0"))
        OutputVar.Add("ALFA2", (CurVar.ALFA_Force_RAD / PI * 180).ToString("0.0"))
        ' The acting loads are scaled by Faktor only and are not divided by Kellerung_U_Holz.
        OutputVar.Add("V_d", (CurVar.V_Ed * Faktor).ToString(Rand_VR))
        OutputVar.Add("N_d", (CurVar.N_Ed * Faktor).ToString(Rand_VR))

        ' The DIN 1052 code reports R_l_0 and the other codes report R_l. Both are divided by
        ' Kellerung_U_Holz, and the key R_0d pairs with R_1d to R_10d from the extension loop.
        If MyDBControl.TimberCode = "DIN1052:2008-12" Then
            OutputVar.Add("R_0d", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.R_l_0 * Faktor / Kellerung_U_Holz).ToString(Rand_VR))
        Else
            OutputVar.Add("R_0d", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.R_l * Faktor / Kellerung_U_Holz).ToString(Rand_VR))
        End If

        'Design load capacity related to the shear plane
        '-----------------------------------------------
        OutputVar.Add("Gleichung" & CType(i, String), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.Equation)
        ' The equation key above ends in 0 because i keeps its default of 0. It pairs with Zusatz0
        ' and R_0d for the base case. A Supplement of "(3)" selects an extra text ID.
        If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.Supplement = "(3)" Then
            OutputVar.Add("Zusatz0", "[TXTID]M03-P-0046[/TXTID]")
        Else
            OutputVar.Add("Zusatz0", "")
        End If

        'Design load capacity related to the shear plane
        '-----------------------------------------------
        If Not CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityPerExtension Is Nothing Then

            ' Extensions are read from index 1 up to the upper bound, so element 0 of the array is
            ' not reported. A per-extension Zusatz is copied only when the base capacity's
            ' Supplement is "(3)"; otherwise it stays empty.
            For i_vorg = 1 To UBound(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityPerExtension, 1)
                OutputVar.Add("FormelDruck" & CType(i_vorg, String), "TRUE")
                If MyDBControl.TimberCode = "DIN1052:2008-12" Then
                    OutputVar.Add("R_" & CType(i_vorg, String) & "d", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityPerExtension(i_vorg).R_l_0 * Faktor / Kellerung_U_Holz).ToString(Rand_VR))
                Else
                    OutputVar.Add("R_" & CType(i_vorg, String) & "d", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityPerExtension(i_vorg).R_l * Faktor / Kellerung_U_Holz).ToString(Rand_VR))
                End If
                OutputVar.Add("Gleichung" & CType(i_vorg, String), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityPerExtension(i_vorg).Equation)
                If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.Supplement = "(3)" Then
                    OutputVar.Add("Zusatz" & CType(i_vorg, String), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityPerExtension(i_vorg).Supplement)
                Else
                    OutputVar.Add("Zusatz" & CType(i_vorg, String), "")
                End If

            Next
            ' Pads the slots up to 10 with FALSE and empty strings so the template finds every
            ' key. An upper bound of 3 fills slots 4 to 10, and with 10 or more this loop does
            ' nothing. When the extension array is Nothing, neither loop runs and no FormelDruck
            ' keys exist.
            For i_vorg = UBound(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityPerExtension, 1) + 1 To 10
                OutputVar.Add("FormelDruck" & CType(i_vorg, String), "FALSE")            'Flag für nicht interpoliert'
                OutputVar.Add("R_" & CType(i_vorg, String) & "d", "")                       'Ergebnis R
                OutputVar.Add("Gleichung" & CType(i_vorg, String), "")   'Gleichung
                OutputVar.Add("Zusatz" & CType(i_vorg, String), "")      'Zusatz (3)
            Next i_vorg
        End If

        If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.Supplement = "(3)" Then
            ' The INTERPOLIERT flag uses the same "(3)" test as Zusatz0, so the two always agree.
            OutputVar.Add("INTERPOLIERT", "True")
        Else
            OutputVar.Add("INTERPOLIERT", "False")
        End If
        OutputVar.Add("dR_d", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.dR_R * Faktor).ToString(Rand_VR))
        OutputVar.Add("R_d", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacity.R_l * Faktor).ToString(Rand_VR))
        ' These are the shear and axial utilisation ratios. They divide the unscaled loads by the
        ' connector's results, so they do not depend on Faktor.
        OutputVar.Add("Flad_ZU_Rlad", (CurVar.V_Ed / CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityResult).ToString("0.00"))
        OutputVar.Add("Faxd_ZU_Raxd", (CurVar.N_Ed / CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td).ToString("0.00"))
        ' Interaction sum (V/R_v)^p + (N/R_ax)^p. For example, V 1, R_v 2, N 0.5, R_ax 2 and Power
        ' 2 give 0.25 + 0.0625, printed as 0.31.
        OutputVar.Add("F_ZU_R", ((CurVar.V_Ed / CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityResult) ^ CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.Power + (CurVar.N_Ed / CurVar.MyConnectorList.ConnectorList(SchraubenIndex).AxialLoadCapacity.R_ax_td) ^ CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.Power).ToString("0.00"))
        ' The prefix "2 · " appears only when the shear-plane multiplier is something other than
        ' 1.
        OutputVar.Add("FugenFaktor", CType(IIf(CurVar.ShearConnection.ShearPlaneMultiplicator = 1, "", "2 · "), String))
        OutputVar.Add("POTENZ", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearConnection.Power.ToString("0"))

        Select Case MyDBControl.TimberCode
            Case "DIN1052:2008-12"
                ' The R_0d text carries one factor of 2 for group 6 and another for double shear.
                ' So group 6 in a double-shear type shows "2 · 2 · …".
                If Kellerung_U_Holz = 1 Then
                    If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then 'galdetra
                        OutputVar.Add("R_0d_TEXT", "2 · R[TIEF]min,i,d[/TIEF]")
                    Else
                        OutputVar.Add("R_0d_TEXT", "R[TIEF]min,i,d[/TIEF]")
                    End If
                Else
                    If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then 'galdetra
                        OutputVar.Add("R_0d_TEXT", "2 · 2 · R[TIEF]min,i,d[/TIEF]")
                    Else
                        OutputVar.Add("R_0d_TEXT", "2 · R[TIEF]min,i,d[/TIEF]")
                    End If
                End If

                'Übergabe als Variable
                If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then
                    ' Group 6 halves the shear result before dividing by Kellerung_U_Holz. A
                    ' result of 4.0 in double shear with Faktor 1 prints as 1.00.
                    OutputVar.Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] R[TIEF]min,i,d[/TIEF] = " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityResult / 2 * Faktor / Kellerung_U_Holz).ToString(Rand_VR) & " N [TXTID]M03-P-0142hA[/TXTID]")
                    OutputVar.Add("Pic_text", "[TXTID]M03-P-0250h[/TXTID]")

                Else
                    OutputVar.Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] R[TIEF]min,i,d[/TIEF] = " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityResult * Faktor / Kellerung_U_Holz).ToString(Rand_VR) & " N [TXTID]M03-P-0142hB[/TXTID]")
                    OutputVar.Add("Pic_text", "")
                End If

                ' And binds tighter than Or here, so the inner test reads SH Or (HH And HWS). For
                ' example, group 4 in HH without HWS gives Not (False Or False) = True, so DELTA_R
                ' becomes FALSE.
                If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Or
                (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 4 And
                Not (CurVar.ShearConnection.ConnectionTyp = "SH" Or
                      CurVar.ShearConnection.ConnectionTyp = "HH" And CurVar.TimberElement1.MaterialProperties.HWS)) Then
                    OutputVar.Add("DELTA_R", "FALSE")
                    ' FormelRd_M03 is written only when DELTA_R is FALSE. The two timber-timber
                    ' types then get the plain R_min formula.
                    If CurVar.ShearConnection.ConnectionTyp = "HH" Or CurVar.ShearConnection.ConnectionTyp = "HHH" Then
                        OutputVar.Add("FormelRd_M03", "R[TIEF]min,d[/TIEF]")
                    Else
                        OutputVar.Add("FormelRd_M03", "Min[R[TIEF]min,d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")
                    End If
                Else
                    OutputVar.Add("DELTA_R", "TRUE")
                End If


            ' SIA 265 adds none of R_0d_TEXT, F_vRd_Text, Pic_text or DELTA_R.
            Case "SIA265"
            Case Else
                ' This branch uses the F_min,i,v,Rd symbol but the same rule for counting factors
                ' of 2 as the DIN 1052 branch.
                If Kellerung_U_Holz = 1 Then
                    If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then 'galdetra
                        OutputVar.Add("R_0d_TEXT", "2 · F[TIEF]min,i,v,Rd[/TIEF]")
                    Else
                        OutputVar.Add("R_0d_TEXT", "F[TIEF]min,i,v,Rd[/TIEF]")
                    End If
                Else
                    If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp = 6 Then 'galdetra
                        OutputVar.Add("R_0d_TEXT", "2 · 2 · F[TIEF]min,i,v,Rd[/TIEF]")
                    Else
                        OutputVar.Add("R_0d_TEXT", "2 · F[TIEF]min,i,v,Rd[/TIEF]")
                    End If
                End If
                'Übergabe als Variable
                Select Case CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp
                    ' Groups other than 4, 5 and 6 get no F_vRd_Text. Group 6 again halves the
                    ' result.
                    Case 4
                        OutputVar.Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] F[TIEF]v,Rd[/TIEF] = " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityResult * Faktor / Kellerung_U_Holz).ToString(Rand_VR) & " N [TXTID]M03-P-0142hB[/TXTID]")
                    Case 5
                        OutputVar.Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] F[TIEF]v,Rd[/TIEF] = " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityResult * Faktor / Kellerung_U_Holz).ToString(Rand_VR) & " N [TXTID]M03-P-0263[/TXTID]")
                    Case 6
                        OutputVar.Add("F_vRd_Text", "[TXTID]M03-P-0141h[/TXTID] F[TIEF]v,Rd[/TIEF] = " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ShearLoadCapacityResult / 2 * Faktor / Kellerung_U_Holz).ToString(Rand_VR) & " N [TXTID]M03-P-0142hA[/TXTID]")
                End Select
                ' In this branch DELTA_R is TRUE for every group, unlike the DIN 1052 branch.
                OutputVar.Add("DELTA_R", "TRUE")

                Select Case CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Grp
                    Case 4, 6
                        ' For groups 4 and 6, a positive b selects the 0.5 factor. Otherwise
                        ' VM_Rund selects 0.15, and anything else 0.25. Group 5 uses the full
                        ' lateral value and is the only group here that writes Pic_text.
                        If CurVar.MyConnectorList.ConnectorList(SchraubenIndex).b > 0 Then
                            OutputVar.Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; 0,5 · F[TIEF]v,lat,Rd[/TIEF]}")
                        ElseIf CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Rund Then
                            OutputVar.Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; 0,15 · F[TIEF]v,lat,Rd[/TIEF]}")
                        Else
                            OutputVar.Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; 0,25 · F[TIEF]v,lat,Rd[/TIEF]}")
                        End If
                    Case 5
                        OutputVar.Add("Formel_Delta_F_EC5", "Min{0,25 · F[TIEF]ax,Rd[/TIEF]; F[TIEF]v,lat,Rd[/TIEF]}")
                        OutputVar.Add("Pic_text", "")
                End Select
        End Select

        ' The returned dictionary does not yet contain the date or norm keys; those come from the
        ' separate methods below.
        Return OutputVar
    End Function
    '----------------------------------------------------------------------------------iso_timbermanager
    Private Sub set_OutputVariablesM03_Sachbearbeiter(ByRef OutputVar As StringDictionary)
        With OutputVar

        End With

    End Sub
    '----------------------------------------------------------------------------------iso_timbermanager
    Public Overloads Sub set_OutputVariablesM03_Datum(ByRef OutputVar As StringDictionary)
        ' Writes today's date with two-digit day and month and a four-digit year, separated by
        ' literal dots.
        OutputVar.Add("Datum", Today.ToString("dd.MM.yyyy"))
    End Sub

    '----------------------------------------------------------------------------------iso_timbermanager
    Public Overloads Sub set_OutputVariablesM03_Norm(ByRef OutputVar As StringDictionary)
        With OutputVar

            ' Copies the timber code and the loads code from the manager unchanged. CodeTimber
            ' therefore holds the same string that drives the branches in OutputVariablesM03.
            .Add("CodeTimber", MyDBControl.TimberCode)
            .Add("CodeLoads", MyDBControl.LoadsCode)
        End With
    End Sub

End Class
