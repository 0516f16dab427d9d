' Fills the shared output-variable list from which the M01 statics template is filled, for one
' calculated variant and one screw from the global screw list. The calculation object supplies the
' verification checks, message box, FIRM setting, text database and output language. So it and the
' clerk property must be set before the public method is called. The method first verifies the
' variant, and may switch between variants 1 and 2. It then clears the list and, only on success,
' adds one key/value pair per template field, formatted as text with fixed decimal patterns.
Imports Microsoft.VisualBasic
Imports System.Math
Imports System
Imports System.Drawing
Imports System.Windows.Forms

Public Class StatikM01_Ausgabe

#Region "Properties"

    ''' <summary>
    ''' Calculation object used for both verification checks, the message box, the FIRM selector,
    ''' the text lookup and the output language. Nothing here assigns it, so it must be set before
    ''' set_OutputVariablesM01 runs.
    ''' </summary>
    Private _StatikM_Berechnung_Obj As StatikM01.StatikM01_Berechnung
    Public Property StatikM_Berechnung_Obj() As StatikM01.StatikM01_Berechnung
        Get
            Return _StatikM_Berechnung_Obj
        End Get
        Set(ByVal value As StatikM01.StatikM01_Berechnung)
            _StatikM_Berechnung_Obj = value
        End Set
    End Property

    ''' <summary>
    ''' Clerk whose Name, Tel and Fax go into the footer keys. It is read without a null check at
    ''' the end of the output method.
    ''' </summary>
    Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
    Public Property CurSachbearbeiter() As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
        Get
            Return _CurSachbearbeiter
        End Get
        Set(ByVal Value As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter)
            _CurSachbearbeiter = Value
        End Set
    End Property

    Private _AusgabeFormelObj As Ausgabe.AusgabeFormel
    Public Property AusgabeFormelObj() As Ausgabe.AusgabeFormel
        Get

            Return _AusgabeFormelObj
        End Get
        Set(ByVal Value As Ausgabe.AusgabeFormel)
            _AusgabeFormelObj = Value
        End Set
    End Property

    ''' <summary>
    ''' Selects where the project name comes from. Empty uses the project text stored in the input
    ''' data, and any other value uses the project name passed to the output method.
    ''' </summary>
    Private _SingleModulKey As String
    Public Property SingleModulKey() As String
        Get
            Return _SingleModulKey
        End Get
        Set(ByVal value As String)
            _SingleModulKey = value
        End Set
    End Property


#End Region

#Region "OutputVariableLists"


    ''' <summary>
    ''' Erzeugt die Ausgabeliste M01, die in das PrüfPrüfstatikTemplate geschrieben wird.
    ''' </summary>
    Public Sub set_OutputVariablesM01(ByVal CurVar As StatikM01.StatikM01_Berechnung.StatikM01, ByVal SchraubenIndex As Integer, _
                                     ByVal CurProject_ProjectName As String)

        ' Copy of the calculation object's FIRM value. It selects which screw description keys are
        ' written.
        Dim FIRM As String
        Dim aSr4 As Single
        Dim tmp As String
        ' Outcome of the last verification run. Only True lets the list be filled.
        Dim CheckNachweis As Boolean

        'Teil Steuern
        If CurVar.VarId = 3 Then
            CheckNachweis = StatikM_Berechnung_Obj.NachweisM01Steuern(CurVar, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex))
        Else
            CheckNachweis = StatikM_Berechnung_Obj.NachweisBefestigungAufsparrenDaemmungOK(CurVar, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex), CurVar.VarId)
            ' The selected variant failed. A notice is shown and the other variant is tried once
            ' with the same screw.
            If CheckNachweis = False Then
                'Variante passt nicht, folglich auf die andere Variante wechseln
                Call StatikM_Berechnung_Obj.MBox.ShowMyMessage(10102)
                ' Any VarId other than 1 becomes 1, so the toggle is 1 to 2 and everything else to
                ' 1. The changed value is what later appears under the "VarID" key.
                If CurVar.VarId = 1 Then
                    CurVar.VarId = 2
                Else
                    CurVar.VarId = 1
                End If
                ' The second result is final. If it also fails, the message below appears and no
                ' values are written.
                CheckNachweis = StatikM_Berechnung_Obj.NachweisBefestigungAufsparrenDaemmungOK(CurVar, VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex), CurVar.VarId)
            End If
        End If

        'OutputVariabeln Liste löschen
        Ausgabe.AusgabeKonstruktor.OutputVariables.Clear()
        ' If no variant passes for this screw, the list stays empty after the "no solution"
        ' message.
        If CheckNachweis = False Then
            Call StatikM_Berechnung_Obj.MBox.ShowMyMessage(10101)
            Exit Sub
        End If
        With Ausgabe.AusgabeKonstruktor.OutputVariables
            ' Heading lines carry the screw arrangement and the display name of the selected
            ' screw. All later screw fields read the same index.
            .Add("HeadLine1", CurVar.Eingabe.SrAnordnung)
            .Add("HeadLine2", VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Name)

            .Add("Auftr", CurVar.Eingabe.txt2)
            .Add("Str", CurVar.Eingabe.txt3)
            .Add("PLZ", CurVar.Eingabe.txt4)
            .Add("Tel", CurVar.Eingabe.txt5)
            .Add("Fax", CurVar.Eingabe.txt6)
            .Add("Mail", CurVar.Eingabe.txt7)

            .Add("Auftr2", CurVar.Eingabe.txt22)
            .Add("Str2", CurVar.Eingabe.txt23)
            .Add("PLZ2", CurVar.Eingabe.txt24)
            .Add("Tel2", CurVar.Eingabe.txt25)
            .Add("Fax2", CurVar.Eingabe.txt26)
            .Add("Mail2", CurVar.Eingabe.txt27)

            ' Project name source follows SingleModulKey. For example, a non-empty key prints
            ' CurProject_ProjectName even if the input text differs.
            If SingleModulKey = "" Then
                .Add("Proj", CurVar.Eingabe.txt1)
            Else
                .Add("Proj", CurProject_ProjectName)
            End If

            ' Formatted with one decimal. For example, 12.34 becomes "12.3".
            .Add("H", CurVar.Eingabe.hFirst.ToString("0.0"))
            ' Wind fields depend on the load code. Each of the four branches adds all five keys
            ' (TEXT_WLZ, WLZ, TEXT_Standortsituation, Standortsituation, UNIT_WIND), so the
            ' template always finds them and unused ones are empty strings. A WLZ of 0 means a
            ' directly given wind pressure printed with two decimals and a kN/m² unit instead of a
            ' zone number.
            If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "DIN1055" Then
                If CurVar.Eingabe.WLZ = 0 Then
                    .Add("TEXT_WLZ", "[TXTID]M01-P-0040a[/TXTID]")
                    .Add("WLZ", "")
                    .Add("TEXT_Standortsituation", "[TXTID]M01-P-0041a[/TXTID]")
                    .Add("Standortsituation", CurVar.Eingabe.qWindDef.ToString("0.00"))
                    .Add("UNIT_WIND", " kN/m²")
                Else
                    .Add("TEXT_WLZ", "[TXTID]M01-P-0040[/TXTID]")
                    .Add("WLZ", CurVar.Eingabe.WLZ.ToString("0"))
                    .Add("TEXT_Standortsituation", "[TXTID]M01-P-0041[/TXTID]")
                    .Add("Standortsituation", CurVar.Eingabe.StandortText)
                    .Add("UNIT_WIND", "")
                End If
            Else
                ' Under the other load code, an exposed location overrides the zone logic. Only
                ' the label text is set, and the value, situation and unit are left empty.
                If CurVar.Eingabe.ExponierteLage Then
                    .Add("TEXT_WLZ", "[TXTID]01expoLage[/TXTID]")
                    .Add("WLZ", "")
                    .Add("TEXT_Standortsituation", "")
                    .Add("Standortsituation", "")
                    .Add("UNIT_WIND", "")
                Else
                    If CurVar.Eingabe.WLZ = 0 Then
                        .Add("TEXT_WLZ", "[TXTID]M01-P-0040a[/TXTID]")
                        .Add("WLZ", "")
                        .Add("TEXT_Standortsituation", "[TXTID]M01-P-0041b[/TXTID]")
                        .Add("Standortsituation", CurVar.Eingabe.qWindDef.ToString("0.00"))
                        .Add("UNIT_WIND", " kN/m²")
                    Else
                        .Add("TEXT_WLZ", "[TXTID]01lab021h[/TXTID]")
                        .Add("WLZ", CurVar.Eingabe.WLZ.ToString("0"))
                        .Add("TEXT_Standortsituation", "[TXTID]01lab022h[/TXTID]")
                        .Add("Standortsituation", CurVar.Eingabe.v_b0.ToString("0.00"))
                        .Add("UNIT_WIND", "m/s")
                    End If
                End If
            End If


            ' Altitude is rounded to whole units. Only the non-DIN branch below adds
            ' "KlimaRegion".
            .Add("HuNN", CurVar.Berechnung.Schnee.A.ToString("0"))
            If NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS = "DIN1055" Then
                .Add("DefSchnee", CurVar.Berechnung.Schnee.Zone)
                ' IIf returns Object, so the chosen string is stored as Object. Both branches are
                ' plain literals.
                .Add("ZusatzSchnee", IIf(CurVar.Eingabe.NorddtTiefebene, ", [TXTID]01txt31F1[/TXTID]", ""))
            Else
                .Add("KlimaRegion", CurVar.Berechnung.Schnee.RegionText)
                ' A snow zone ID of 0 stores the number 0 rather than zone text.
                If CurVar.Berechnung.Schnee.SLZ_ID = 0 Then
                    .Add("DefSchnee", 0)
                Else
                    .Add("DefSchnee", CurVar.Berechnung.Schnee.SLZ_Text)
                End If
                If CurVar.Berechnung.Schnee.WindgeschuetzteLage Then
                    .Add("ZusatzSchnee", "[TXTID]01chk31Sno[/TXTID]")
                Else
                    .Add("ZusatzSchnee", "")
                End If
            End If

            ' Roof area is divided by 10000 and rounded. For example, 1,254,000 becomes "125".
            .Add("A", (CurVar.Eingabe.A_Dach / 10000).ToString("0"))
            .Add("DachForm", CurVar.Eingabe.Dachform)
            .Add("DN", CurVar.Eingabe.DN_Grad.ToString("0.0"))
            .Add("eSp", CurVar.Eingabe.e_Sp.ToString("0.0"))
            ' The batten thickness is multiplied by 10 and rounded. For example, 2.4 becomes "24".
            .Add("tUK", (CurVar.Eingabe.tUK1 * 10).ToString("0"))

            .Add("bGL", CurVar.Eingabe.bGL.ToString("0.0"))
            .Add("hGL", CurVar.Eingabe.hGL.ToString("0.0"))
            ' Solid-timber battens print height x width, both times 10. For example, hGL 2.4 and
            ' bGL 10 give "24 x 100". Panel battens print only the height. Material index 136 gets
            ' the OSB/3 label and every other index gets P7.
            If CurVar.Eingabe.MatGLisNH Then
                .Add("GL_Text", (CurVar.Eingabe.hGL * 10).ToString("0") & " x " & (CurVar.Eingabe.bGL * 10).ToString("0"))
                .Add("Mat_GL", " (C24)")
            Else
                .Add("GL_Text", (CurVar.Eingabe.hGL * 10).ToString("0"))
                If CurVar.Eingabe.MatIndexGL = 136 Then 'OSB-Stranger
                    .Add("Mat_GL", " (OSB/3)")
                Else
                    .Add("Mat_GL", " (P7)")
                End If
            End If

            ' Rafter length is divided by 100 with two decimals. For example, 475 becomes "4.75".
            ' The following insulation and load values are scaled by 10 or 1000 before rounding.
            .Add("lSp", (CurVar.Eingabe.L_Sp / 100).ToString("0.00"))
            .Add("NameDae", CurVar.Eingabe.NameDae)
            .Add("dDae", (CurVar.Eingabe.d_Dae * 10).ToString("0"))
            .Add("EDae", (CurVar.Eingabe.E_Dae * 10).ToString("0.0"))
            .Add("Sig10Dae", (CurVar.Eingabe.Sima10 * 10).ToString("0.00"))
            .Add("g", (CurVar.Eingabe.g * 1000).ToString("0"))
            .Add("gText", CurVar.Eingabe.EindeckungText)
            .Add("s0", (CurVar.Eingabe.s_0 * 1000).ToString("0"))

            ' The screw angle is rounded to whole degrees. The rounded length of the battens is
            ' divided by 100.
            .Add("SrWinkel", CurVar.Berechnung.SchraubWnkelGRAD.ToString("0"))
            .Add("lfdmGL", (CurVar.Berechnung.L_GLn / 100).ToString("0"))

            FIRM = StatikM_Berechnung_Obj.FIRM



            ' There is no Case Else. A FIRM value outside these five cases adds no Schraube,
            ' SrType or SrDim keys at all.
            Select Case FIRM
                Case "SOLLAVO"
                    tmp = "SOLLAVO "

                    ' Description is prefix, type, diameter times 10 with one decimal, "x", length
                    ' times 10 rounded. For example, d_1 0.8 and l_s 24 give "<type> 8.0x240". The
                    ' 60 and 90 keys receive identical strings in this case and the next.
                    .Add("Schraube60", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))

                    .Add("Schraube90", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))
                Case "TORDETRO"
                    tmp = "Würth "

                    .Add("Schraube60", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))

                    .Add("Schraube90", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))
                Case "MELLENIA"
                    tmp = "MELLENIA "
                    ' MELLENIA and BERNER also insert the head form between type and dimension.
                    .Add("Schraube60", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & _
                        VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).Kopfform & " " & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))

                    .Add("Schraube90", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & _
                         VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).Kopfform & " " & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))
                Case "BERNER"
                    tmp = "BERNER "

                    .Add("Schraube60", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & _
                    VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).Kopfform & " " & _
                            (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                            (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))


                    ' Besides the one-line strings, this case also splits each description into a
                    ' first line (prefix, type, head form) and a second line (dimension). This
                    ' gives the template separate lines for them.
                    .Add("Schraube60_Line1", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & _
                         VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).Kopfform)
                    .Add("Schraube60_Line2", (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))


                    .Add("Schraube90_Line1", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " " & _
                         VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).Kopfform)
                    .Add("Schraube90_Line2", (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                    (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))
                Case "GALDETRA"
                    tmp = ""
                    ' GALDETRA prints only an angle text here. Type and dimension go into the
                    ' separate SrType/SrDim keys.
                    .Add("Schraube60", StatikM_Berechnung_Obj.DBCom.get_TextByTextID_Output("M01-P-0114a", StatikM_Berechnung_Obj.Sprache.LandesKennungOutput) & " " & _
                    CurVar.Berechnung.SchraubWnkelGRAD.ToString("0") & _
                    StatikM_Berechnung_Obj.DBCom.get_TextByTextID_Output("M01-P-0114b", StatikM_Berechnung_Obj.Sprache.LandesKennungOutput))

                    ' Unlike the 60 key, the 90 key always uses the literal 90 and not a
                    ' calculated angle.
                    .Add("Schraube90", StatikM_Berechnung_Obj.DBCom.get_TextByTextID_Output("M01-P-0114a", StatikM_Berechnung_Obj.Sprache.LandesKennungOutput) & " " & 90 & _
                    StatikM_Berechnung_Obj.DBCom.get_TextByTextID_Output("M01-P-0114b", StatikM_Berechnung_Obj.Sprache.LandesKennungOutput))

                    .Add("SrType60", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " ")
                    .Add("SrDim60", (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                            (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))

                    .Add("SrType90", tmp & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).VM_Typ & " ")
                    .Add("SrDim90", (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & _
                            (VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).l_s * 10).ToString("0"))

            End Select

            If StatikM_Berechnung_Obj.FIRM = "MELLENIA" Then
                ' For MELLENIA only, approval Z-9.1-600 is printed as Z-9.1-661. All other approvals
                ' are printed as stored.
                If VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).ZulNr = "Z-9.1-600" Then
                    .Add("ZulNr", "Z-9.1-661")
                Else
                    .Add("ZulNr", VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).ZulNr)
                End If
            Else
                .Add("ZulNr", VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).ZulNr)
            End If

            aSr4 = IIf(CurVar.Eingabe.DaeDruckfest, 0, IIf(CurVar.Berechnung.V_Div = 2, 5, 0))

            ' Spacing, edge distances and screw counts are all rounded to whole numbers with the
            ' "0" pattern.
            .Add("eSr", CurVar.Berechnung.Min_eSr.ToString("0"))
            .Add("nSr60", CurVar.Berechnung.AnzSrSchub.ToString("0"))
            .Add("e1Sr", CurVar.Berechnung.e1Sr.ToString("0"))
            .Add("e2Sr", CurVar.Berechnung.e2Sr.ToString("0"))
            .Add("e3Sr", CurVar.Berechnung.e3Sr.ToString("0"))
            .Add("nSr90", CurVar.Berechnung.AnzSrSog.ToString("0"))
            .Add("nPakete", CurVar.nPakete.ToString("0"))
            ' Written after the possible switch above, so it reports the variant that actually
            ' passed.
            .Add("VarID", CurVar.VarId.ToString("0"))
            .Add("nSr", CurVar.Berechnung.AnzSr.ToString("0"))
            ' "TRUE" only when the insulation is pressure-resistant and at least one of e1Sr,
            ' e2Sr, e3Sr is positive. VB And/Or evaluate all operands here.
            If CurVar.Eingabe.DaeDruckfest And (CurVar.Berechnung.e1Sr > 0 Or CurVar.Berechnung.e2Sr > 0 Or CurVar.Berechnung.e3Sr > 0) Then
                tmp = "TRUE"
            Else
                tmp = "FALSE"
            End If
            .Add("Sogsicherung", tmp)
            ' The layout section is "FALSE" for pressure-resistant insulation or when roof area or
            ' rafter length is zero. Otherwise it is "TRUE".
            If CurVar.Eingabe.DaeDruckfest Or CurVar.Eingabe.A_Dach = 0 Or CurVar.Eingabe.L_Sp = 0 Then
                .Add("Einteilung", "FALSE")
            Else
                .Add("Einteilung", "TRUE")
            End If
            .Add("Druckfest", IIf(CurVar.Eingabe.DaeDruckfest, "TRUE", "FALSE"))


            ' Article number is wrapped in parentheses, and an empty number stays empty. For
            ' example, "123" becomes "(123)".
            .Add("ArtNr", IIf(VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).ArtNr = "", "", "(" & VMTreeVerwalten.VM_TreeVerwaltenClass.SrListe(SchraubenIndex).ArtNr & ")"))

            ' "Datum" uses a fixed day.month.year pattern. "CurDate" below uses the current
            ' culture's short date pattern, so the two can differ in layout.
            .Add("Datum", Today.ToString("dd.MM.yyyy"))
            .Add("NameSB", CurSachbearbeiter.Name)
            ' Telephone and fax are prefixed with a comma and label only when present, so an empty
            ' value leaves no dangling separator.
            .Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
            .Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))

            .Add("CurDate", Now.ToString("d"))
            ' Both norm identifiers come from the globally selected norm, the same one whose load
            ' identifier chose the wind and snow branches above.
            .Add("CodeTimber", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_TIMBER)
            .Add("CodeLoads", NormEinstellungen.NormEinstellungenClass.CurrentNorm.NormKennung_LOADS)

        End With

    End Sub

  
#End Region


  
End Class
