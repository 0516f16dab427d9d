' Fills the shared output-variable map of AusgabeKonstruktor with display strings for one
' calculation result and one selected screw. The caller first assigns StatikM13_Berechnung_Obj,
' which also fixes FIRM, then LastfallKombinationObj and CurSachbearbeiter. After that it calls
' set_OutputVariablesM15. That routine runs the selected-screw verification, clears the map, and
' then adds the connection, per-layer, sheathing, screw-spacing, governing-check, plate,
' deflection and load-combination entries in one pass. Numbers go in already formatted, so the map
' carries text for output rather than values for further arithmetic.
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Drawing.Text
Imports Ausgabe
Imports Ausgabe.AusgabeFormel
Imports Bauteil.Bauteil
Imports MinFu.MinFuncClass
Imports NormEinstellungen.NormEinstellungenClass
Imports Statik_DIN
Imports Statik_DIN.Statik_DIN_AnhangF
Imports StatikSchrauben
Imports StatikSchrauben.Statik_SchraubenTordetro
Imports StatikStrukturenDefinieren.PrivateProperties
Imports StatikStrukturenDefinieren.StatikGlobalVars
Imports StatikStrukturenDefinieren.StatikQuerschnittsClass
Imports StatikStrukturenDefinieren.StatikScrewdefClass
Imports StatikStrukturenDefinieren.StatikVollgewindeschraubenClass
Imports StructurenDefinieren.Bauteile.Material
Imports Tools.ToolsMath
Imports VMTreeVerwalten.VM_TreeVerwaltenClass


''' <summary>
''' None of these references is created here, so the ones the output routine dereferences must be
''' set beforehand. Those are the calculation object, the load-combination object and the current
''' Sachbearbeiter.
''' </summary>
Public Class StatikM15_Ausgabe

#Region "Properties"

#Region "StatikM13_Berechnung_Obj"
	''' <summary>
	''' Written only through the property setter, so FIRM always matches the object last assigned.
	''' </summary>
	Private _StatikM13_Berechnung_Obj As StatikM13.StatikM13_Berechnung
	Public Property StatikM13_Berechnung_Obj As StatikM13.StatikM13_Berechnung
		Get
			Return _StatikM13_Berechnung_Obj
		End Get
		Set(ByVal value As StatikM13.StatikM13_Berechnung)
			_StatikM13_Berechnung_Obj = value

			' The value must not be Nothing, because its FIRM is read at once. The firm code is
			' copied at this moment, so a later change on the calculation object is not seen until
			' the property is assigned again.
			_FIRM = _StatikM13_Berechnung_Obj.FIRM

		End Set
	End Property
#End Region

#Region "AusgabeFormelObj"
	Private _AusgabeFormelObj As AusgabeFormel
	Public Property AusgabeFormelObj As AusgabeFormel
		Get
			Return _AusgabeFormelObj
		End Get
		Set(ByVal value As AusgabeFormel)
			_AusgabeFormelObj = value
		End Set
	End Property
#End Region


	''' <summary>
	''' Only the StatikM13_Berechnung_Obj setter writes this field. Its value picks which K_ser
	''' formula text, if any, is added.
	''' </summary>
	Private _FIRM As String
	Public ReadOnly Property FIRM As String
		Get
			Return _FIRM
		End Get
	End Property

	Private _CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
	Public Property CurSachbearbeiter As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter
		Get
			Return _CurSachbearbeiter
		End Get
		Set(ByVal value As StructurenDefinieren.SructurenDefInterface.PrivatePropertiesSachbearbeiter)
			_CurSachbearbeiter = value
		End Set
	End Property


#Region "LastfallKombinationObj"
	''' <summary>
	''' Must hold at least three single load cases, since index 2 is always read. It also supplies
	''' the printed combination tables.
	''' </summary>
	Private _LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
	Public Property LastfallKombinationObj As LastfallKombination.LastfallKombinationClass
		Get
			Return _LastfallKombinationObj
		End Get
		Set(ByVal value As LastfallKombination.LastfallKombinationClass)
			_LastfallKombinationObj = value
		End Set
	End Property
#End Region

#End Region
	''' <summary>
	''' Builds the whole output map from CurVar and the screw at SchraubenIndex in SrListe. Several
	''' steps read back keys added earlier in the same call, so the order of the Add calls matters.
	''' CurVar needs a non-empty TQS array for both time states and stress arrays at least as long.
	''' It also needs entries at index 1, because the governing checks read index 1 directly.
	''' </summary>
	Sub set_OutputVariablesM15(CurVar As StatikM13.StatikM13_Berechnung.StatikM13, ByVal SchraubenIndex As Integer, ByVal CurCalModul_Key As String)

		' Runs before anything is read from CurVar, so any state this call sets on CurVar is what
		' the keys below report.
		StatikM13_Berechnung_Obj.Nachweis_M13_SelectedScrew(SrListe(SchraubenIndex), CurVar, CurCalModul_Key)

		' The map is rebuilt on every call rather than updated, so each key below is added to an
		' empty map.
		AusgabeKonstruktor.OutputVariables.Clear()

		With AusgabeKonstruktor.OutputVariables


			' Typ Verbindung
			' --------------

			Select Case CurVar.ScherVerbindung.Connection.V_Typ
				' Two-letter codes give single shear ("1") and three-letter codes give double
				' shear ("2"). Mat_BT2 is "H" only for HH and HHH. For example, "HSH" yields
				' Mat_BT2 "S" and Schnittigkeit "2". A code outside these five adds none of the
				' three keys.
				Case "HH"

					.Add("Mat_BT2", "H")
					.Add("Schnittigkeit", "1")
					.Add("FormelRd", "(R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF])")

				Case "HHH"

					.Add("Mat_BT2", "H")
					.Add("Schnittigkeit", "2")
					.Add("FormelRd", "R[TIEF]min,d[/TIEF]")

				Case "SH"

					.Add("Mat_BT2", "S")
					.Add("Schnittigkeit", "1")
					.Add("FormelRd", "Min[R[TIEF]min,d[/TIEF] + [SYM]D[/SYM]R[TIEF]d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")

				Case "SHS"

					.Add("Mat_BT2", "S")
					.Add("Schnittigkeit", "2")
					.Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; 2 · V[TIEF]l,R,d[/TIEF]]")

				Case "HSH"

					.Add("Mat_BT2", "S")
					.Add("Schnittigkeit", "2")
					.Add("FormelRd", "Min[R[TIEF]min,d[/TIEF]; V[TIEF]l,R,d[/TIEF]]")

			End Select


			' Holzlage
			' --------
			.Add("BT1_HL", CurVar.ScherVerbindung.CaptionHolz1)

			' Reads back the Mat_BT2 just added, so the second layer's caption comes from Holz2
			' for the "H" cases and from CaptionStahl otherwise.
			If AusgabeKonstruktor.OutputVariables("Mat_BT2") = "H" Then
				.Add("BT2_HL", CurVar.ScherVerbindung.CaptionHolz2)
			Else
				.Add("BT2_HL", CurVar.ScherVerbindung.CaptionStahl)
			End If


			' Formel Kser
			' ----------

			Select Case FIRM
				' For these two FIRM values the formula is added only when the angle is not 90.
				' Any FIRM not listed here adds no FORMEL_K_ser key at all.
				Case "TORDETRO", "FINNFORESTMERK"
					If Not CurVar.Eingabe.Var_AlfaVM = 90 Then
						AusgabeKonstruktor.OutputVariables.Add("FORMEL_K_ser", "[BRUCH]16 · d[TIEF]1[/TIEF][NENNER]1 / l[TIEF]1[/TIEF] + 1 / l[TIEF]2[/TIEF][/BRUCH]")
					End If
				Case "SOLLAVO"
					' For this FIRM the angle chooses between two formula texts, so a key is
					' always added.
					If CurVar.Eingabe.Var_AlfaVM = 90 Then
						AusgabeKonstruktor.OutputVariables.Add("FORMEL_K_ser", "k[TIEF]la([SYM]a,b[/SYM]SH[/TIEF] · 1 / 10 · [SYM[]r[/SYM][HOCH]1,5[/HOCH]")
					Else
						AusgabeKonstruktor.OutputVariables.Add("FORMEL_K_ser", "k[TIEF]ax([SYM]a,b[/SYM]SH[/TIEF] · 30 · s[TIEF]g[/TIEF] · d[TIEF]1[/TIEF]")
					End If
			End Select


			' Each TQS entry i writes keys with suffix i+1, so index 0 produces "…1" names. The
			' stress arrays are indexed with the same i.
			For i = 0 To UBound(CurVar.QuerschnittsWerte_t0.TQS)

				' KKi, KK1 and KK2 all equal i. They only name the index used for each source
				' array.
				Dim KKi = i

				' besondere Parameter
				' -------------------


				.Add("b" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).QGeo.b.ToString("0.0"))
				.Add("h" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).QGeo.h.ToString("0.0"))
				.Add("A" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).QGeo.A.ToString("0.0"))
				.Add("An" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).A_n.ToString("0.0"))

				.Add("Wy" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).QGeo.Wy_o.ToString("0.0"))
				.Add("Iy" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).QGeo.Iy.ToString("0.0"))
				.Add("Iyn" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).I_n.ToString("0.0"))


				.Add("TFK_zAi" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).TFK.zAi.ToString("0.00"))
				.Add("TFK_gamma" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).TFK.gamma.ToString("0.00"))

				.Add("GTK_zAi" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).GTK.zAi.ToString("0.00"))
				.Add("GTK_gamma" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).GTK.gamma.ToString("0.00"))

				' The first entry gets no material or strength keys, so Mat1, FKL1, f_mk1 and the
				' related keys are never written by this loop.
				If i <> 0 Then
					.Add("Mat" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).SelMat.Mat.Name)
					.Add("FKL" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).SelMat.NameFKL)

					.Add("f_mk" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).CharWerte.f_mk.ToString("0.00"))
					.Add("f_ck" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).CharWerte.f_c0k.ToString("0.00"))
					.Add("f_tk" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).CharWerte.f_t0k.ToString("0.00"))
					.Add("f_vk" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).CharWerte.f_vk.ToString("0.00"))

					.Add("ROH" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).CharWerte.ROH.ToString("0"))

				End If

				.Add("Emean" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).CharWerte.E_0mean.ToString("0.00"))


				.Add("l_ef1_" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).VM.VM_ParaM03.VMKopf.L_ef.ToString("0.0"))
				.Add("l_ef2_" & i + 1, CurVar.QuerschnittsWerte_t0.TQS(KKi).VM.VM_ParaM03.VMSpitze.L_ef.ToString("0.0"))

				.Add("R_hord" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).VM.R_horVMd.ToString("0.00"))
				.Add("K_ser" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).VM.K_ser.ToString("0.00"))
				.Add("K" & i + 1 & "_t0", CurVar.QuerschnittsWerte_t0.TQS(KKi).VM.K.ToString("0.00"))

				' The spacing shown is multiplied by n90. For example, eVM 12 with n90 2 gives
				' "24.0".
				.Add("eVM" & i + 1, (CurVar.n90 * CurVar.QuerschnittsWerte_t0.TQS(KKi).VM.eVM).ToString("0.0"))

				' The long-term section keys end in "_tx", while the stress keys below end in
				' "_tX". Readers of the map must use the exact spelling.
				.Add("TFK_zAi" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).TFK.zAi.ToString("0.00"))
				.Add("TFK_gamma" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).TFK.gamma.ToString("0.00"))

				.Add("GTK_zAi" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).GTK.zAi.ToString("0.00"))
				.Add("GTK_gamma" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).GTK.gamma.ToString("0.00"))

				.Add("Emean" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).CharWerte.E_0mean.ToString("0.00"))


				.Add("R_hord" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).VM.R_horVMd.ToString("0.00"))
				.Add("K_ser" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).VM.K_ser.ToString("0.00"))

				.Add("K" & i + 1 & "_tx", CurVar.QuerschnittsWerte_tX.TQS(KKi).VM.K.ToString("0.00"))

				Dim KK1 = i
				.Add("M_d" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).M_id.ToString("0.00"))
				.Add("Kombi_M" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).LF_Kombi_M.ToString("0"))
				.Add("V_d" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).Vd.ToString("0.00"))
				.Add("Kombi_V" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).LF_Kombi_V.ToString("0"))

				.Add("k_mod_M" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).k_mod_M.ToString("0.00"))
				' Stresses and forces are stored as magnitudes, while the mue utilisation values
				' keep their sign.
				.Add("Sigma_Mo" & i + 1 & "_t0", Math.Abs(CurVar.Spannungen_t0(KK1).SigmaMo).ToString("0.00"))
				.Add("Sigma_Mu" & i + 1 & "_t0", Math.Abs(CurVar.Spannungen_t0(KK1).SigmaMu).ToString("0.00"))
				.Add("mue_M" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).NUE_M.ToString("0.00"))

				.Add("Sigma_N" & i + 1 & "_t0", Math.Abs(CurVar.Spannungen_t0(KK1).SigmaN).ToString("0.00"))
				.Add("mue_N" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).NUE_N.ToString("0.00"))

				.Add("k_mod_V" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).k_mod_V.ToString("0.00"))
				.Add("Tau_z" & i + 1 & "_t0", Math.Abs(CurVar.Spannungen_t0(KK1).Tau).ToString("0.00"))
				.Add("mue_V" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).NUE_V.ToString("0.00"))

				.Add("F_VM" & i + 1 & "_t0", Math.Abs(CurVar.Spannungen_t0(KK1).F_VM).ToString("0.00"))
				.Add("mue_VM" & i + 1 & "_t0", CurVar.Spannungen_t0(KK1).NUE_VM.ToString("0.00"))

				Dim KK2 = i
				.Add("M_d" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).M_id.ToString("0.00"))
				.Add("Kombi_M" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).LF_Kombi_M.ToString("0"))
				.Add("V_d" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).Vd.ToString("0.00"))
				.Add("Kombi_V" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).LF_Kombi_V.ToString("0"))

				.Add("k_mod_M" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).k_mod_M.ToString("0.00"))
				.Add("Sigma_Mo" & i + 1 & "_tX", Math.Abs(CurVar.Spannungen_tX(KK2).SigmaMo).ToString("0.00"))
				.Add("Sigma_Mu" & i + 1 & "_tX", Math.Abs(CurVar.Spannungen_tX(KK2).SigmaMu).ToString("0.00"))
				.Add("mue_M" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).NUE_M.ToString("0.00"))

				.Add("Sigma_N" & i + 1 & "_tX", Math.Abs(CurVar.Spannungen_tX(KK2).SigmaN).ToString("0.00"))
				.Add("mue_N" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).NUE_N.ToString("0.00"))

				.Add("k_mod_V" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).k_mod_V.ToString("0.00"))
				.Add("Tau_z" & i + 1 & "_tX", Math.Abs(CurVar.Spannungen_tX(KK2).Tau).ToString("0.00"))
				.Add("mue_V" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).NUE_V.ToString("0.00"))

				.Add("F_VM" & i + 1 & "_tX", Math.Abs(CurVar.Spannungen_tX(KK2).F_VM).ToString("0.00"))
				.Add("mue_VM" & i + 1 & "_tX", CurVar.Spannungen_tX(KK2).NUE_VM.ToString("0.00"))

			Next


			.Add("f_h1k2", CurVar.ScherVerbindung.Connection.Holz2.MatProp.Lockleibung.f_hALFAk.ToString("0.00"))
			' The design value is k_mod times the characteristic value divided by GAMMA_M. For
			' example, 0.8 · 20 / 1.3 gives "12.31".
			.Add("f_h1d2", (CurVar.ScherVerbindung.Connection.Holz2.MatProp.k_mod * CurVar.ScherVerbindung.Connection.Holz2.MatProp.Lockleibung.f_hALFAk / CurVar.ScherVerbindung.Connection.Holz2.MatProp.charWerte.GAMMA_M).ToString("0.00"))


			' A thickness of 0 means there is no sheathing. Every sheathing key is still added
			' with "---", so readers find the same key set in both branches.
			If CurVar.Eingabe.t_Schalung = 0 Then

				.Add("Schalung", "FALSE")

				.Add("b3", ("---"))

				.Add("h3", ("---"))

				.Add("Mat3", ("---"))

				.Add("FKL3", ("---"))

				.Add("f_mk3", ("---"))
				.Add("f_ck3", ("---"))
				.Add("f_tk3", ("---"))
				.Add("f_vk3", ("---"))

				.Add("ROH3", ("---"))


				.Add("Emean3", ("---"))


				.Add("k_mod_3", ("---"))

				.Add("f_h1k3", ("---"))
				.Add("f_h1d3", ("---"))

			Else

				.Add("Schalung", "TRUE")

				' The sheathing's b3 is taken from the first cross-section entry, while h3 is its
				' own thickness.
				.Add("b3", (CurVar.QuerschnittsWerte_t0.TQS(0).QGeo.b.ToString("0.0")))

				.Add("h3", CurVar.Eingabe.t_Schalung.ToString("0.0"))

				.Add("Mat3", CurVar.MatSchalung.Material.Name)

				.Add("FKL3", CurVar.MatSchalung.FKL.Name)

				.Add("f_mk3", CurVar.MatSchalung.charWerte.f_mk.ToString("0.00"))
				.Add("f_ck3", CurVar.MatSchalung.charWerte.f_c0k.ToString("0.00"))
				.Add("f_tk3", CurVar.MatSchalung.charWerte.f_t0k.ToString("0.00"))
				.Add("f_vk3", CurVar.MatSchalung.charWerte.f_vk.ToString("0.00"))

				.Add("ROH3", CurVar.MatSchalung.charWerte.ROH.ToString("0"))


				.Add("Emean3", CurVar.MatSchalung.charWerte.E_0mean.ToString("0.00"))


				.Add("k_mod_3", CurVar.MatSchalung.k_mod.ToString("0.00"))


				' The third-layer embedment values come from Holz1, while the "2" keys above come
				' from Holz2.
				.Add("f_h1k3", CurVar.ScherVerbindung.Connection.Holz1.MatProp.Lockleibung.f_hALFAk.ToString("0.00"))
				.Add("f_h1d3", (CurVar.ScherVerbindung.Connection.Holz1.MatProp.k_mod * CurVar.ScherVerbindung.Connection.Holz1.MatProp.Lockleibung.f_hALFAk / CurVar.ScherVerbindung.Connection.Holz1.MatProp.charWerte.GAMMA_M).ToString("0.00"))


			End If


			' Stays True only if every one of the four spacing zones passes the row-width check.
			' The first failing zone ends the loop, and its keys and those of later zones are not
			' added.
			Dim StaffelungIsOk As Boolean = True

			' CInt rounds to the nearest integer. For example, eVM 10 gives 10/1.75 = 5.71, so
			' eVM_min is 6 and eVM_MAX is 24. eVM below 0.875 gives an eVM_min of 0, the division
			' below becomes infinite, and CInt throws an OverflowException.
			Dim eVM_min = CInt(CurVar.QuerschnittsWerte_t0.TQS(0).VM.eVM / 1.75)

			Dim L_VM As Single
			' The starting offset is a1t for a 90° angle and a1c for any other angle. Here the
			' angle comes from the first section entry, while the cosine terms use
			' Eingabe.Var_AlfaVM.
			If CurVar.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.ALFA_VM_GRAD = 90.0 Then
				L_VM = CurVar.aVM.a1t
			Else
				L_VM = CurVar.aVM.a1c
			End If

			Dim L_VM_i As Single = L_VM
			Dim eVM_i As Single
			Dim nRow As Integer
			Dim nStk As Integer
			Dim nStk_temp As Integer

			.Add("eVM_MIN", eVM_min.ToString("0.0"))
			.Add("eVM_MAX", (4 * eVM_min).ToString("0.0"))

			' Zone i reaches to i/8 of L_Sys, so the four zones together cover half the span. Zone
			' i uses a spacing that is i times eVM_min, spread over nRow rows.
			For i = 1 To 4

				' Rows are sized so that one spacing step spans at least 8. With eVM_min 6 this
				' gives i=1: ceil(8/6) = 2 rows and eVM_1 = 12; i=2: 1 row and 12; i=3: 1 row and
				' 18; i=4: 1 row and 24.
				nRow = CInt(Math.Ceiling(8 / (i * eVM_min)))
				' Checks against the b of the second entry. For example, 2 rows need (2+1) · 2.5 =
				' 7.5, so any b below 7.5 ends the staggered layout.
				If (nRow + 1) * 2.5 > CurVar.QuerschnittsWerte_t0.TQS(1).QGeo.b Then
					StaffelungIsOk = False
					Exit For
				End If
				eVM_i = nRow * (i * eVM_min)

				.Add("eVM_" & i, eVM_i.ToString("0.0"))
				.Add("nVM_Reihen" & i, nRow.ToString("0"))

				If i = 4 Then
					' The degree angle is converted to radians. At 90° the cosine is about 0, so
					' the projected length adds almost nothing.
					L_VM_i += CurVar.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMSpitze.L_ef * Math.Cos(CurVar.Eingabe.Var_AlfaVM / 180 * Math.PI)
					' The quotient of the remaining length by eVM_i is floored here. The other
					' zones take the ceiling instead.
					nStk = CInt(Math.Floor((i / 8 * CurVar.Eingabe.L_Sys - L_VM_i) / eVM_i))
				Else
					' Worked example: L_Sys 600, L_VM 10, spacings as above. Zone 1 gives
					' ceil((75−10)/12) = 6, plus 1, so 7. Zone 2 gives ceil((150−94)/12) = 5. Zone
					' 3 gives ceil((225−154)/18) = 4. Zone 4 at 90° gives floor((300−226)/24) = 3.
					nStk = CInt(Math.Ceiling((i / 8 * CurVar.Eingabe.L_Sys - L_VM_i) / eVM_i))
					If i = 1 Then nStk = nStk + 1 ' Stk in Mitte
				End If

				.Add("nVM_Stk" & i, nStk.ToString("0"))

				' L_VM_i carries the end of the previous zone forward. nStk_temp sums rows times
				' pieces, which in the example gives 14 + 5 + 4 + 3 = 26.
				L_VM_i += nStk * eVM_i
				nStk_temp += (nRow * nStk)
			Next

			If StaffelungIsOk Then
				' Doubled to cover both halves of the span, so the example gives "52".
				.Add("nVM_Stk", (2 * nStk_temp).ToString("0"))
				.Add("Staffelung", "TRUE")
			Else
				' usprünglich für die Variante ohne Staffelung - mit konstanten Einschraublöchern
				nStk_temp = CurVar.n90 * (1 + CInt(Math.Floor(((CurVar.Eingabe.L_Sys / 2) - (L_VM + SrListe(SchraubenIndex).l_s * Math.Cos(CurVar.Eingabe.Var_AlfaVM / 180 * Math.PI))) / (CurVar.n90 * CurVar.QuerschnittsWerte_t0.TQS(0).VM.eVM))))
				.Add("nVM_Stk", (2 * nStk_temp).ToString("0"))
				.Add("Staffelung", "FALSE")
			End If

			' Count for constant spacing over half the span after the offset and the projected
			' screw length. Example: L_Sys 600, L_VM 10, l_s 20, 45°, n90 1, eVM 10 gives
			' floor((300 − 24.14)/10) = 27, plus 1 is 28, so "56". When staggering fails, nVM_Stk
			' above holds this same count.
			Dim nStk_konst As Integer = CurVar.n90 * (1 + CInt(Math.Floor(((CurVar.Eingabe.L_Sys / 2) - (L_VM + SrListe(SchraubenIndex).l_s * Math.Cos(CurVar.Eingabe.Var_AlfaVM / 180 * Math.PI))) / (CurVar.n90 * CurVar.QuerschnittsWerte_t0.TQS(0).VM.eVM))))
			.Add("nVM_StkConst", (2 * nStk_konst).ToString("0"))


			' L_Sys is scaled by 1/100 for display, while the loads below are scaled by 100.
			.Add("LSys", (CurVar.Eingabe.L_Sys / 100).ToString("0.00"))


			.Add("EI_TFK_t0", CurVar.QuerschnittsWerte_t0.EI_ef_TFK.ToString("0"))
			.Add("EI_GTK_t0", CurVar.QuerschnittsWerte_t0.EI_ef_GTK.ToString("0"))


			.Add("EI_TFK_tX", CurVar.QuerschnittsWerte_tX.EI_ef_TFK.ToString("0"))
			.Add("EI_GTK_tX", CurVar.QuerschnittsWerte_tX.EI_ef_GTK.ToString("0"))


			.Add("gLast", (CurVar.Eingabe.g * 100).ToString("0.00"))

			.Add("p1Last", (CurVar.Eingabe.q1 * 100).ToString("0.00"))
			.Add("p2Last", (CurVar.Eingabe.q2 * 100).ToString("0.00"))

			' Factored load 1.35·g + 1.5·q1, leaving q2 out. For example, g 2 and q1 3 give
			' "7.20".
			.Add("qLast", (1.35 * CurVar.Eingabe.g + 1.5 * CurVar.Eingabe.q1).ToString("0.00"))

			' The first duration class always comes from single load case index 2. LED_2 exists
			' only when a fourth case (index 3) is present, so readers must allow it to be
			' missing.
			.Add("LED_1", ListeKLED(LastfallKombinationObj.EinzelLastfall(2).KLED))

			If UBound(LastfallKombinationObj.EinzelLastfall) > 2 Then
				.Add("LED_2", ListeKLED(LastfallKombinationObj.EinzelLastfall(3).KLED))
			End If

			.Add("NKL", CurVar.Eingabe.NKL_Text)

			.Add("ALFA_SR", CurVar.Eingabe.Var_AlfaVM.ToString("0"))

			.Add("l_effKopf", CurVar.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMKopf.L_ef.ToString("0.0"))
			.Add("l_effSpitze", CurVar.QuerschnittsWerte_t0.TQS(0).VM.VM_ParaM03.VMSpitze.L_ef.ToString("0.0"))

			.Add("s_VM", CurVar.Eingabe.sVM.ToString("0.0"))

			.Add("f_1k", SrListe(SchraubenIndex).f_1k.ToString("0.00"))
			.Add("f_2k", SrListe(SchraubenIndex).f_2k.ToString("0.00"))


			.Add("M_yk", SrListe(SchraubenIndex).M_yk.ToString("0.00"))
			' The design moment is M_yk divided by GAMMA_SteelBend, and it is shown with two
			' decimals.
			.Add("M_yd", ((SrListe(SchraubenIndex).M_yk / GAMMA_SteelBend)).ToString("0.00"))


			.Add("R_axk", SrListe(SchraubenIndex).R_axk.ToString("0.00"))
			.Add("g_M_VM", SrListe(SchraubenIndex).g_Max.ToString("0.00"))

			.Add("R_axd", SrListe(SchraubenIndex).R_axd.ToString("0.00"))


			' Back-computes a characteristic value from the design value by multiplying by GAMMA_M
			' and dividing by k_mod_V. For example, 5 · 1.3 / 0.8 gives "8.13".
			.Add("T_k", (((CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.GAMMA_M * CurVar.QuerschnittsWerte_t0.TQS(0).VM.R_horVMd) / CurVar.Spannungen_t0(1).k_mod_V)).ToString("0.00"))

			.Add("T_d", CurVar.QuerschnittsWerte_t0.TQS(0).VM.R_horVMd.ToString("0.00"))


			' IIf evaluates both text arguments and returns Object. Only the Boolean decides which
			' text is stored.
			.Add("vorgebohrt", IIf(CurVar.ScherVerbindung.Connection.VM.Vorgebohrt, "TRUE", "FALSE"))

			.Add("Formel_f1k", Statik_SchraubenTordetro.get_FormelText_f1k((SrListe(SchraubenIndex).VM_Typ)))
			.Add("Formel_f2k", Statik_SchraubenTordetro.get_FormelText_f2k((SrListe(SchraubenIndex).VM_Typ)))

			Dim _f_Md As Single
			Dim _sigma_Md As Single
			Dim _f_Nd As Single
			Dim _sigma_Nd As Single
			Dim _f_vd As Single
			Dim _tau_zd As Single
			Dim _F_VM As Single
			Dim _R_hord As String
			Dim _n_M As Single
			Dim _n_N As Single
			Dim _n_V As Single
			Dim _n_VM As Single

			' Each of the four checks for entry 1 takes the time state with the larger
			' utilisation. On a tie it takes the tX state, because the comparison is strict. The
			' bending stress is the larger magnitude of the top and bottom values.
			If CurVar.Spannungen_t0(1).NUE_M > CurVar.Spannungen_tX(1).NUE_M Then
				_sigma_Md = Math.Max(Math.Abs(CurVar.Spannungen_t0(1).SigmaMo), Math.Abs(CurVar.Spannungen_t0(1).SigmaMu))
				_f_Md = CurVar.Spannungen_t0(1).k_mod_M * CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.f_mk / CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.GAMMA_M
				_n_M = CurVar.Spannungen_t0(1).NUE_M
				.Add("k_mod_M", CurVar.Spannungen_t0(1).k_mod_M.ToString("0.00"))

			Else
				_sigma_Md = Math.Max(Math.Abs(CurVar.Spannungen_tX(1).SigmaMo), Math.Abs(CurVar.Spannungen_tX(1).SigmaMu))
				_f_Md = CurVar.Spannungen_tX(1).k_mod_M * CurVar.QuerschnittsWerte_tX.TQS(1).CharWerte.f_mk / CurVar.QuerschnittsWerte_tX.TQS(1).CharWerte.GAMMA_M
				_n_M = CurVar.Spannungen_tX(1).NUE_M
				.Add("k_mod_M", CurVar.Spannungen_tX(1).k_mod_M.ToString("0.00"))
			End If

			If CurVar.Spannungen_t0(1).NUE_N > CurVar.Spannungen_tX(1).NUE_N Then
				' The governing normal stress and shear stress are kept signed here, unlike the
				' per-layer keys, which are made absolute.
				_sigma_Nd = CurVar.Spannungen_t0(1).SigmaN
				' Chooses the tension strength for positive stress and the compression strength
				' for zero or negative stress. The factor used is k_mod_M, and no k_mod_N key is
				' added.
				_f_Nd = CurVar.Spannungen_t0(1).k_mod_M * IIf(_sigma_Nd > 0, CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.f_t0k, CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.f_c0k) / CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.GAMMA_M
				_n_N = CurVar.Spannungen_t0(1).NUE_N

			Else
				_sigma_Nd = CurVar.Spannungen_tX(1).SigmaN
				_f_Nd = CurVar.Spannungen_tX(1).k_mod_M * IIf(_sigma_Nd > 0, CurVar.QuerschnittsWerte_tX.TQS(1).CharWerte.f_t0k, CurVar.QuerschnittsWerte_tX.TQS(1).CharWerte.f_c0k) / CurVar.QuerschnittsWerte_tX.TQS(1).CharWerte.GAMMA_M
				_n_N = CurVar.Spannungen_tX(1).NUE_N
			End If


			If CurVar.Spannungen_t0(1).NUE_V > CurVar.Spannungen_tX(1).NUE_V Then

				_tau_zd = CurVar.Spannungen_t0(1).Tau
				_f_vd = CurVar.Spannungen_t0(1).k_mod_V * CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.f_vk / CurVar.QuerschnittsWerte_t0.TQS(1).CharWerte.GAMMA_M
				_n_V = CurVar.Spannungen_t0(1).NUE_V
				.Add("k_mod_V", CurVar.Spannungen_t0(1).k_mod_V.ToString("0.00"))

			Else
				_tau_zd = CurVar.Spannungen_tX(1).Tau
				_f_vd = CurVar.Spannungen_tX(1).k_mod_V * CurVar.QuerschnittsWerte_tX.TQS(1).CharWerte.f_vk / CurVar.QuerschnittsWerte_tX.TQS(1).CharWerte.GAMMA_M

				_n_V = CurVar.Spannungen_tX(1).NUE_V

				.Add("k_mod_V", CurVar.Spannungen_tX(1).k_mod_V.ToString("0.00"))
			End If


			If CurVar.Spannungen_t0(1).NUE_VM > CurVar.Spannungen_tX(1).NUE_VM Then
				_F_VM = CurVar.Spannungen_t0(1).F_VM
				' CStr stores the full unrounded number as text, unlike the formatted keys
				' elsewhere.
				_R_hord = CStr(CurVar.QuerschnittsWerte_t0.TQS(1).VM.R_horVMd)
				_n_VM = CurVar.Spannungen_t0(1).NUE_VM
			Else
				_F_VM = CurVar.Spannungen_tX(1).F_VM
				_R_hord = CStr(CurVar.QuerschnittsWerte_tX.TQS(1).VM.R_horVMd)
				_n_VM = CurVar.Spannungen_tX(1).NUE_VM
			End If

			.Add("M_Ed_t0", CurVar.Plate_X_t0.M_Ed.ToString("0.00"))
			.Add("N_Ed_t0", CurVar.Plate_X_t0.N_Ed.ToString("0.00"))
			.Add("M_Eds_t0", CurVar.Plate_X_t0.M_Eds.ToString("0.00"))

			.Add("k_s_t0", CurVar.Plate_X_t0.k_s.ToString("0.00"))
			.Add("k_d_t0", CurVar.Plate_X_t0.k_d.ToString("0.00"))
			.Add("A_s1_t0", CurVar.Plate_X_t0.A_s1.ToString("0.00"))


			.Add("M_Ed_tX", CurVar.Plate_X_tX.M_Ed.ToString("0.00"))
			.Add("N_Ed_tX", CurVar.Plate_X_tX.N_Ed.ToString("0.00"))
			.Add("M_Eds_tX", CurVar.Plate_X_tX.M_Eds.ToString("0.00"))

			.Add("k_s_tX", CurVar.Plate_X_tX.k_s.ToString("0.00"))
			.Add("k_d_tX", CurVar.Plate_X_tX.k_d.ToString("0.00"))
			.Add("A_s1_tX", CurVar.Plate_X_tX.A_s1.ToString("0.00"))

			' The x-direction plate result follows whichever state has the larger signed M_Ed, and
			' ties go to tX.
			If CurVar.Plate_X_t0.M_Ed > CurVar.Plate_X_tX.M_Ed Then
				.Add("M_Ed_x", CurVar.Plate_X_t0.M_Ed.ToString("0.00"))
				.Add("N_Ed_x", CurVar.Plate_X_t0.N_Ed.ToString("0.00"))
				.Add("M_Eds_x", CurVar.Plate_X_t0.M_Eds.ToString("0.00"))

				.Add("k_s_x", CurVar.Plate_X_t0.k_s.ToString("0.00"))
				.Add("k_d_x", CurVar.Plate_X_t0.k_d.ToString("0.00"))
				.Add("A_s1_x", CurVar.Plate_X_t0.A_s1.ToString("0.00"))
			Else
				.Add("M_Ed_x", CurVar.Plate_X_tX.M_Ed.ToString("0.00"))
				.Add("N_Ed_x", CurVar.Plate_X_tX.N_Ed.ToString("0.00"))
				.Add("M_Eds_x", CurVar.Plate_X_tX.M_Eds.ToString("0.00"))

				.Add("k_s_x", CurVar.Plate_X_tX.k_s.ToString("0.00"))
				.Add("k_d_x", CurVar.Plate_X_tX.k_d.ToString("0.00"))
				.Add("A_s1_x", CurVar.Plate_X_tX.A_s1.ToString("0.00"))
			End If


			.Add("M_Ed_y", CurVar.Plate_Y.M_Ed.ToString("0.00"))
			.Add("N_Ed_y", CurVar.Plate_Y.N_Ed.ToString("0.00"))
			.Add("M_Eds_y", CurVar.Plate_Y.M_Eds.ToString("0.00"))

			.Add("k_s_y", CurVar.Plate_Y.k_s.ToString("0.00"))
			.Add("k_d_y", CurVar.Plate_Y.k_d.ToString("0.00"))
			.Add("A_s1_y", CurVar.Plate_Y.A_s1.ToString("0.00"))

			.Add("maxSigma_Md", (_sigma_Md).ToString("0.00"))
			.Add("f_md", _f_Md.ToString("0.00"))


			.Add("maxSigma_Nd", _sigma_Nd.ToString("0.00"))
			.Add("f_Nd", _f_Nd.ToString("0.00"))

			.Add("maxTau_zd", _tau_zd.ToString("0.00"))
			.Add("f_vd", _f_vd.ToString("0.00"))

			.Add("maxF_ld", _F_VM.ToString("0.00"))
			.Add("R_hord", _R_hord)


			.Add("n90", CurVar.n90.ToString("0"))


			Select Case SrListe(SchraubenIndex).VM_Typ

				Case "WT-T"

					' Reads back eVM1, so the loop must have run for index 0. Diameter and length
					' are multiplied by 10 for display, and the n90 note is appended only when n90
					' exceeds 1. Only this screw type also gets Schrauben_ohne.
					.Add("Schrauben", SrListe(SchraubenIndex).VM_Typ & " " & SrListe(SchraubenIndex).Kopfform & " " & (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & " (" & SrListe(SchraubenIndex).ZulNr & " / Art.-Nr. " & SrListe(SchraubenIndex).ArtNr & ")" & ", e[TIEF]Sr[/TIEF] = " & .Item("eVM1") & "cm" & IIf(CurVar.n90 > 1, "(" & CurVar.n90 & "[TXTID]M13-P-0037[/TXTID])", ""))
					.Add("Schrauben_ohne", SrListe(SchraubenIndex).VM_Typ & " " & SrListe(SchraubenIndex).Kopfform & " " & (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & " (" & SrListe(SchraubenIndex).ZulNr & " / Art.-Nr. " & SrListe(SchraubenIndex).ArtNr & ")")

				Case Else

					.Add("Schrauben", SrListe(SchraubenIndex).VM_Name & " " & (SrListe(SchraubenIndex).d_1 * 10).ToString("0.0") & "x" & (SrListe(SchraubenIndex).l_s * 10).ToString("0") & " (" & SrListe(SchraubenIndex).ZulNr & ")" & ", e[TIEF]VM[/TIEF] = " & .Item("eVM1") & "cm" & IIf(CurVar.n90 > 1, "(" & CurVar.n90 & "[TXTID]M13-P-0037[/TXTID])", ""))

			End Select


			.Add("w_Qinst_1", CurVar.Verformungen.w_charakt_1.ToString("0.00"))
			.Add("Kombi_10", CurVar.Verformungen.LF_Kombi_10.ToString("0"))

			.Add("w_Qinst_2", CurVar.Verformungen.w_charakt_2.ToString("0.00"))
			.Add("Kombi_11", CurVar.Verformungen.LF_Kombi_11.ToString("0"))

			.Add("w_quasi_staendig", CurVar.Verformungen.w_quasi_staendig.ToString("0.00"))
			.Add("Kombi_12", CurVar.Verformungen.LF_Kombi_12.ToString("0"))

			.Add("w_schwingen", CurVar.Verformungen.w_schwingen.ToString("0.00"))
			.Add("Kombi_13", CurVar.Verformungen.LF_Kombi_13.ToString("0"))


			' The limits are span/300 and span/200. For L_Sys 600 these give "2.00" and "3.00".
			.Add("zul_w1", (CurVar.Eingabe.L_Sys / 300).ToString("0.00"))
			.Add("zul_w2", (CurVar.Eingabe.L_Sys / 200).ToString("0.00"))

			' The combination numbers match those used by the Kombi_10 to Kombi_13 deflection keys
			' above, plus combination 1.
			.Add("Tab_EZL", LastfallKombinationObj.get_PrintCodeEinzellastfaelle())
			.Add("Tab_LF_Kombi_1", LastfallKombinationObj.get_PrintCodeKombinationen(1))
			.Add("Tab_LF_Kombi_10", LastfallKombinationObj.get_PrintCodeKombinationen(10))
			.Add("Tab_LF_Kombi_11", LastfallKombinationObj.get_PrintCodeKombinationen(11))
			.Add("Tab_LF_Kombi_12", LastfallKombinationObj.get_PrintCodeKombinationen(12))
			.Add("Tab_LF_Kombi_13", LastfallKombinationObj.get_PrintCodeKombinationen(13))


			.Add("NameSB", CurSachbearbeiter.Name)
			' The ", Tel " and ", Fax " prefixes are added only for non-empty numbers, so empty
			' fields leave no stray separator.
			.Add("TelSB", IIf(CurSachbearbeiter.Tel = "", "", ", Tel " & CurSachbearbeiter.Tel))
			.Add("FaxSB", IIf(CurSachbearbeiter.Fax = "", "", ", Fax " & CurSachbearbeiter.Fax))

			.Add("Datum", Today.ToString("dd.MM.yyyy"))

			' The norm codes come from the current norm settings at the time of the call, not from
			' CurVar.
			.Add("CodeTimber", CurrentNorm.NormKennung_TIMBER)
			.Add("CodeLoads", CurrentNorm.NormKennung_LOADS)

		End With
	End Sub

End Class
