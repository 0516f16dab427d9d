' Builds the placeholder dictionary for one report of a calculation, taking the connector at
' SchraubenIndex in the calculation's connector list. A caller creates the class with a DB manager
' and then calls OutputVariablesM01 with a finished StatikM01_BerechnungIso. The DB manager
' supplies the company code, the output language, resolved texts and the timber and loads codes.
' The calculation supplies the geometry, the load values and the connector parameters. Values come
' out as preformatted strings keyed by placeholder name, and the call also clears a shared output
' collection and can write the chosen variant back into the calculation.
Option Strict Off
Option Explicit On
Imports System.Math
Imports MyDBCom.DBManagement
Imports MyMsgBox

Public Class StatikM01_AusgabeIso

    ''' <summary>
    ''' Set only by the constructor. It is read for the company code that selects the screw texts,
    ''' the output language of resolved texts, and the two codes at the end.
    ''' </summary>
    Private MyDBControl As MyDBCom.DBManagement

    ''' <summary>
    ''' Only stores the reference. A Nothing argument is accepted here and fails later, at the first
    ''' member access in OutputVariablesM01.
    ''' </summary>
    Public Sub New(CurDBControl As MyDBCom.DBManagement)
        Me.MyDBControl = CurDBControl
    End Sub

    ''' <summary>
    ''' Returns a new StringDictionary. StringDictionary keys are case-insensitive, and Add throws
    ''' on a duplicate key, so each branch below adds every key at most once. Some keys exist only
    ''' on certain paths (for example KlimaRegion, or the screw keys per company code).
    ''' SchraubenIndex must be a valid position in ConnectorList.
    ''' </summary>
    Public Function OutputVariablesM01(ByVal CurVar As StatikM01_BerechnungIso, ByVal SchraubenIndex As Integer) As Collections.Specialized.StringDictionary
        Dim MyValueCollection As New Collections.Specialized.StringDictionary, CurVerb As String, nSr60, nSr90, nSr As Integer, e1Sr, e2Sr, e3Sr As String, eSr As Integer
        Dim CurFirma As String = MyDBControl.KennungFirma
        ' Empties the shared output collection before the new values are built. The values here go
        ' only into the returned dictionary, so whatever that collection held is gone after this
        ' call.
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()

        With MyValueCollection
            ' The headline is resolved now, in the output language. Values wrapped in [TXTID]
            ' markers further down are instead left as markers in the string.
            If CurVar.DaeDruckfest Then
                .Add("HeadLine1", MyDBControl.TextByTextID("01lab47h", MyDBControl.KennungSpracheOutput))
            Else
                .Add("HeadLine1", MyDBControl.TextByTextID("01lab46h", MyDBControl.KennungSpracheOutput))
            End If
            ' The first access to ConnectorList by index, so an out-of-range SchraubenIndex fails
            ' here, before any screw data is read.
            .Add("HeadLine2", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Name)
            .Add("Auftr", CurVar.txt2)
            .Add("Str", CurVar.txt3)
            .Add("PLZ", CurVar.txt4)
            .Add("Tel", CurVar.txt5)
            .Add("Fax", CurVar.txt6)
            .Add("Mail", CurVar.txt7)

            .Add("Auftr2", CurVar.txt22)
            .Add("Str2", CurVar.txt23)
            .Add("PLZ2", CurVar.txt24)
            .Add("Tel2", CurVar.txt25)
            .Add("Fax2", CurVar.txt26)
            .Add("Mail2", CurVar.txt27)
            .Add("Proj", CurVar.txt1)
            .Add("H", CurVar.hFirst.ToString("0.0"))
            ' Wind block with four outcomes, each adding the same five keys so the template always
            ' finds them. Under DIN1055, a WLZ of 0 means a direct wind value: qWindDef is shown
            ' with its kN/m² unit instead of a zone number.
            If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "DIN1055" Then
                If CurVar.WLZ = 0 Then
                    .Add("TEXT_WLZ", "[TXTID]M01-P-0040a[/TXTID]")
                    .Add("WLZ", "")
                    .Add("TEXT_Standortsituation", "[TXTID]M01-P-0041a[/TXTID]")
                    .Add("Standortsituation", CurVar.qWindDef.ToString("0.00"))
                    .Add("UNIT_WIND", " kN/m²")
                Else
                    .Add("TEXT_WLZ", "[TXTID]M01-P-0040[/TXTID]")
                    .Add("WLZ", CurVar.WLZ.ToString("0"))
                    .Add("TEXT_Standortsituation", "[TXTID]M01-P-0041[/TXTID]")
                    .Add("Standortsituation", CurVar.StandortText)
                    .Add("UNIT_WIND", "")
                End If
            Else
                ' Outside DIN1055, an exposed site takes precedence over the zone. The zone label
                ' is set and the four other wind keys are left as empty strings.
                If CurVar.ExponierteLage Then
                    .Add("TEXT_WLZ", "[TXTID]01expoLage[/TXTID]")
                    .Add("WLZ", "")
                    .Add("TEXT_Standortsituation", "")
                    .Add("Standortsituation", "")
                    .Add("UNIT_WIND", "")
                Else
                    ' A zone of 0 again shows qWindDef in kN/m². A nonzero zone shows v_b0 with
                    ' two decimals in m/s, for example 25 gives "25.00". The decimal separator
                    ' follows the current culture.
                    If CurVar.WLZ = 0 Then
                        .Add("TEXT_WLZ", "[TXTID]M01-P-0040a[/TXTID]")
                        .Add("WLZ", "")
                        .Add("TEXT_Standortsituation", "[TXTID]M01-P-0041b[/TXTID]")
                        .Add("Standortsituation", CurVar.qWindDef.ToString("0.00"))
                        .Add("UNIT_WIND", " kN/m²")
                    Else
                        .Add("TEXT_WLZ", "[TXTID]01lab021h[/TXTID]")
                        .Add("WLZ", CurVar.WLZ.ToString("0"))
                        .Add("TEXT_Standortsituation", "[TXTID]01lab022h[/TXTID]")
                        .Add("Standortsituation", CurVar.v_b0.ToString("0.00"))
                        .Add("UNIT_WIND", "m/s")
                    End If
                End If
            End If

            .Add("HuNN", CurVar.SchneeLastParameter.A.ToString("0"))

            ' Snow block. Under DIN1055 only DefSchnee and ZusatzSchnee are added. Other norms
            ' also add KlimaRegion.
            If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "DIN1055" Then
                .Add("DefSchnee", CurVar.SchneeLastParameter.Zone)
                .Add("ZusatzSchnee", IIf(CurVar.NorddtTiefebene, ", [TXTID]01txt31F1[/TXTID]", ""))
            Else
                .Add("KlimaRegion", CurVar.SchneeLastParameter.RegionText)
                If CurVar.SchneeLastParameter.SLZ_ID = 0 Then
                    ' Option Strict Off lets the Integer 0 be converted implicitly to the string
                    ' "0".
                    .Add("DefSchnee", 0)
                Else
                    .Add("DefSchnee", CurVar.SchneeLastParameter.SLZ_Text)
                End If
                If CurVar.SchneeLastParameter.WindgeschuetzteLage Then
                    .Add("ZusatzSchnee", "[TXTID]01chk31Sno[/TXTID]")
                Else
                    .Add("ZusatzSchnee", "")
                End If

            End If

            .Add("A", (CurVar.A_Dach / 10000).ToString("0"))
            .Add("DachForm", CurVar.DachformText)
            .Add("DN", CurVar.DN_Grad.ToString("0.0"))
            .Add("eSp", CurVar.e_Sp.ToString("0.0"))
            .Add("tUK", (CurVar.tUK1 * 10).ToString("0"))
            .Add("bGL", CurVar.TimberElementGl.Querschnittswerte.b.ToString("0.0"))
            .Add("hGL", CurVar.TimberElementGl.Querschnittswerte.h.ToString("0.0"))
            ' A material index of 0 prints height by width, each times 10. For example, h 20.0 and
            ' b 6.0 give "200 x 60". Any other index prints only the height, labelled by whether
            ' the index is 11.
            If CurVar.TimberElementGl.MaterialProperties.MaterialIndex = 0 Then
                .Add("GL_Text", (CurVar.TimberElementGl.Querschnittswerte.h * 10).ToString("0") & " x " & (CurVar.TimberElementGl.Querschnittswerte.b * 10).ToString("0"))
                .Add("Mat_GL", " (C24)")
            Else
                .Add("GL_Text", (CurVar.TimberElementGl.Querschnittswerte.h * 10).ToString("0"))
                If CurVar.TimberElementGl.MaterialProperties.MaterialIndex = 11 Then
                    .Add("Mat_GL", " (OSB/3)")
                Else
                    .Add("Mat_GL", " (P7)")
                End If
            End If
            .Add("lSp", (CurVar.L_Sp / 100).ToString("0.00"))
            .Add("NameDae", CurVar.NameDae)
            .Add("dDae", (CurVar.d_Dae * 10).ToString("0"))
            .Add("EDae", (CurVar.E_Dae * 10).ToString("0.0"))
            .Add("Sig10Dae", (CurVar.Sima10 * 10).ToString("0.00"))
            ' g and s_0 are multiplied by 1000 and rounded, so 0.55 becomes "550".
            .Add("g", (CurVar.g * 1000).ToString("0"))
            .Add("gText", CurVar.EindeckungText)
            .Add("s0", (CurVar.s_0 * 1000).ToString("0"))
            ' Radians to whole degrees. For example, 0.7854 gives "45".
            .Add("SrWinkel", (CurVar.Winkel_ZugSchraube_RAD * 180 / PI).ToString("0"))
            .Add("lfdmGL", (CurVar.L_GLn / 100).ToString("0"))

            ' Each company code adds its own set of screw keys. An unmatched code adds none of
            ' them. The dimension text is d_1 and l_s times 10, so d_1 0.8 and l_s 24 give
            ' "8.0x240". The 60 and 90 entries carry the same connector data, except the last
            ' branch, which writes the actual angle into the 60 text and a fixed 90 into the 90
            ' text.
            Select Case MyDBControl.KennungFirma
                Case "SOLLAVO"
                    CurVerb = "SOLLAVO "
                    .Add("Schraube60", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                    .Add("Schraube90", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                Case "TORDETRO"
                    CurVerb = "Priviro "
                    .Add("Schraube60", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                    .Add("Schraube90", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                Case "MELLENIA"
                    CurVerb = "MELLENIA "
                    .Add("Schraube60", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                    .Add("Schraube90", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                Case "VELRETIX"
                    CurVerb = "VELRETIX "
                    .Add("Schraube60", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform & " " & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                    .Add("Schraube60_Line1", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform)
                    .Add("Schraube60_Line2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                    .Add("Schraube90_Line1", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " " & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).Kopfform)
                    .Add("Schraube90_Line2", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                Case "GALDETRA"
                    CurVerb = ""
                    .Add("Schraube60", MyDBControl.TextByTextID("M01-P-0114a", MyDBControl.KennungSpracheOutput) & " " & (CurVar.Winkel_ZugSchraube_RAD * 180 / PI).ToString("0") & MyDBControl.TextByTextID("M01-P-0114b", MyDBControl.KennungSpracheOutput))
                    .Add("Schraube90", MyDBControl.TextByTextID("M01-P-0114a", MyDBControl.KennungSpracheOutput) & " " & 90 & MyDBControl.TextByTextID("M01-P-0114b", MyDBControl.KennungSpracheOutput))
                    .Add("SrType60", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " ")
                    .Add("SrDim60", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
                    .Add("SrType90", CurVerb & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).VM_Typ & " ")
                    .Add("SrDim90", (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).l_s * 10).ToString("0"))
            End Select

            .Add("ZulNr", CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ZulNr)

            ' Pressure-resistant case. All seven parameters are read directly. The spacing is the
            ' smaller of eSchr_GL(0) and parameter 0, for example min(62.5, 60) gives 60. Counts
            ' pass through "0" formatting and back through CInt.
            If CurVar.DaeDruckfest Then
                eSr = CInt(Min(CurVar.eSchr_GL(0), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(0)))
                e1Sr = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(1).ToString("0")
                e2Sr = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(2).ToString("0")
                e3Sr = CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(3).ToString("0")
                nSr60 = CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(4).ToString("0"))
                nSr90 = CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(5).ToString("0"))
                nSr = CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(6).ToString("0"))
            Else
                ' Variant 1 halves the spacing: min(80, 71) = 71, and CInt(35.5) rounds to the
                ' even 36. Variant 2 subtracts MassB from min(eSchr_GL(1), parameter 0). In both
                ' cases, nSr is not assigned and is output as 0.
                If CurVar.SelectedVarId = 1 Then
                    eSr = CInt(CInt(Min(CurVar.eSchr_GL(0), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(0))) / 2)
                    nSr60 = CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(3).ToString("0"))
                ElseIf CurVar.SelectedVarId = 2 Then
                    eSr = CInt(CInt(Min(CurVar.eSchr_GL(1), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(0))) - CurVar.MassB)
                    nSr60 = CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(6).ToString("0"))
                Else
                    nSr60 = CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(3).ToString("0"))
                    nSr90 = CInt(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(6).ToString("0"))
                    If nSr90 < nSr60 Then
                        nSr60 = nSr90
                        nSr = nSr90
                        eSr = CInt(CInt(Min(CurVar.eSchr_GL(1), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(0))) - CurVar.MassB)
                        CurVar.SelectedVarId = 2
                    Else
                        nSr = nSr60
                        eSr = CInt(CInt(Min(CurVar.eSchr_GL(0), CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(0))) / 2)
                        CurVar.SelectedVarId = 1
                    End If
                End If

                ' Outside the pressure-resistant case, the 90 count and the three distances are
                ' zeroed, so their keys still exist with "0".
                nSr90 = 0
                e1Sr = "0"
                e2Sr = "0"
                e3Sr = "0"
            End If

            .Add("eSr", eSr.ToString("0"))
            .Add("nSr60", nSr60.ToString("0"))
            .Add("e1Sr", e1Sr)
            .Add("e2Sr", e2Sr)
            .Add("e3Sr", e3Sr)
            .Add("nSr90", nSr90.ToString("0"))
            .Add("nPakete", CurVar.nPakete.ToString("0"))
            ' VarID is written after the branch above, so it reflects a variant chosen there.
            .Add("VarID", CurVar.SelectedVarId.ToString("0"))
            .Add("nSr", nSr.ToString("0"))


            ' VB And/Or evaluate every operand, so parameters 1 to 3 are read even when
            ' DaeDruckfest is False, and the list needs at least four entries. The result is TRUE
            ' only when pressure-resistant and at least one of those parameters is positive.
            If CurVar.DaeDruckfest And (CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(1) > 0 Or CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(2) > 0 Or CurVar.MyConnectorList.ConnectorList(SchraubenIndex).SingleParamterList1(3) > 0) Then 'cSogsicherung = wahr, falls Aufnahme von Sog vorh. ist 
                CurVerb = "TRUE"

            Else
                CurVerb = "FALSE"

            End If
            .Add("Sogsicherung", CurVerb)

            ' Einteilung is FALSE when either the roof area or L_Sp is zero.
            If CurVar.A_Dach = 0 Or CurVar.L_Sp = 0 Then
                .Add("Einteilung", "FALSE")
            Else
                .Add("Einteilung", "TRUE")
            End If

            .Add("Druckfest", IIf(CurVar.DaeDruckfest, "TRUE", "FALSE"))
            ' The article number is parenthesised only when present. VB string comparison treats
            ' Nothing as equal to "", so a missing number also yields an empty value.
            .Add("ArtNr", IIf(CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr = "", "", "(" & CurVar.MyConnectorList.ConnectorList(SchraubenIndex).ArtNr & ")"))
            ' Datum uses a fixed day.month.year pattern, in which the dots are literal. CurDate
            ' uses the current culture's short date pattern, so the two can differ in format.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("NameSB", CurVar.SachbearbeiterName)
            ' Phone and fax get their leading separator and label only when non-empty. This keeps
            ' the output free of a dangling ", Tel " when no number is stored.
            .Add("TelSB", IIf(CurVar.SachbearbeiterTel = "", "", ", Tel " & CurVar.SachbearbeiterTel))
            .Add("FaxSB", IIf(CurVar.SachbearbeiterFax = "", "", ", Fax " & CurVar.SachbearbeiterFax))
            .Add("CurDate", Now.ToString("d"))
            ' Both codes come from the DB manager rather than the calculation, so they reflect the
            ' manager's state at call time.
            .Add("CodeTimber", MyDBControl.TimberCode)
            .Add("CodeLoads", MyDBControl.LoadsCode)
        End With

        Return MyValueCollection
    End Function


End Class
