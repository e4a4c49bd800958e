' Fills the shared module arrays for the 3D model: block geometry (BPar), loads (BLL, BLE, BLZ)
' and boundary entries (BV*, BF*). It then calls ADFEM_3D_Gen with G10, G11 or G12. The block
' routine places the four corner points of one raster element on two depth planes of a sublayer.
' Both load routines act only for sublayer 1 and read their values from ANA_Raster_Mod_Bel. The
' boundary routines pick faces 1 to 6, either all of them or only those on the model edge, and
' turn ANA_Modell_Para_Rand into fixed, prescribed or spring entries. Each routine resets its own
' arrays first, so the generator call after it sees only values set in that same routine.
Option Strict Off
Option Explicit On

Imports AD_0.Mod_6
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_4
Imports VELTEVIA.VELTEVIA

Partial Module SELVALIO_Gen_Modell_FEM3D
	''' <summary>
	''' Adds 1 or 2 to a counter for the element: j 1–2 go to SNN, 3–4 to SNK and 5–6 to SNE.
	''' Marking both faces of a pair gives 3. Any other j changes nothing, and calling twice with
	''' the same j adds twice.
	''' </summary>
	Public Sub G10_4(ByVal ElNr As Integer, ByVal j As Integer)

		'..Setzen der Kennungen für Flächenelement:
		If j = 1 Then SNN(ElNr) = SNN(ElNr) + 1
		If j = 2 Then SNN(ElNr) = SNN(ElNr) + 2
		If j = 3 Then SNK(ElNr) = SNK(ElNr) + 1
		If j = 4 Then SNK(ElNr) = SNK(ElNr) + 2
		If j = 5 Then SNE(ElNr) = SNE(ElNr) + 1
		If j = 6 Then SNE(ElNr) = SNE(ElNr) + 2

	End Sub


	''' <summary>
	''' Writes the geometry of one raster element and sublayer into BPar: x and y of corners 1–4
	''' from ANA_Raster_Mod_Koord, first on one depth plane and then on a second one. BMat(1) takes
	''' the sublayer number.
	''' </summary>
	Public Sub SELVALIO_Gen_3D_Modell_Blockparameter(
	 ByVal temp_Raster_Nr As Integer,
	 ByVal temp_SubSchicht_act As Integer)
		BSka(1) = 1
		BSka(2) = 1
		BSka(3) = 1
		iForm = 1
		BMat(1) = temp_SubSchicht_act

		Dim dB_h As Double
		dB_h = ANA_Aufbau(temp_SubSchicht_act, 5) / 1000 '(*.ANA)!BE[mm]->[m]

		BPar(1) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 1)
		BPar(2) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 2)
		BPar(3) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000 '(*.ANA)!BE[mm]->[m]

		BPar(4) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 1)
		BPar(5) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 2)
		BPar(6) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000 '(*.ANA)!BE[mm]->[m]

		BPar(7) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 1)
		BPar(8) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 2)
		BPar(9) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000 '(*.ANA)!BE[mm]->[m]

		BPar(10) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 1)
		BPar(11) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 2)
		BPar(12) = -ANA_Aufbau(temp_SubSchicht_act, 5) / 1000 '(*.ANA)!BE[mm]->[m]

		'....1. Schnittfaeche
		BPar(13) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 1)
		BPar(14) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 2)
		' The second plane is −(column 5 − column 4) of ANA_Aufbau, in m. With column 5 = 300 and
		' column 4 = 100, the planes are at z = −0.3 and −0.2.
		BPar(15) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 '(*.ANA)!BE[mm]->[m]

		BPar(16) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 1)
		BPar(17) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 2)
		BPar(18) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 '(*.ANA)!BE[mm]->[m]

		BPar(19) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 1)
		BPar(20) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 2)
		BPar(21) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 '(*.ANA)!BE[mm]->[m]

		BPar(22) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 1)
		BPar(23) = ANA_Raster_Mod_Koord(temp_Raster_Nr, 4, 2)
		BPar(24) = -(ANA_Aufbau(temp_SubSchicht_act, 5) - ANA_Aufbau(temp_SubSchicht_act, 4)) / 1000 '(*.ANA)!BE[mm]->[m]

		' Entries 25 to 48 are cleared so values from an earlier block call do not remain in the
		' shared BPar.
		BPar(25) = 0
		BPar(26) = 0
		BPar(27) = 0

		BPar(28) = 0
		BPar(29) = 0
		BPar(30) = 0

		For i As Integer = 31 To 48
			BPar(i) = 0
		Next i

	End Sub


	''' <summary>
	''' Only sublayer 1 gets loads. It takes the first row among 1 to ANA_Raster_Mod_Bel(0,0) whose
	''' column 0 equals the raster number. The load arrays are cleared either way, but G10 runs only
	''' when a row matches.
	''' </summary>
	Public Sub SELVALIO_Gen_3D_Modell_Lasten(
	 ByVal temp_Raster_Nr As Integer,
	 ByVal temp_SubSchicht_act As Integer)
		Dim i As Integer

		If temp_SubSchicht_act <> 1 Then
			Exit Sub
		End If

		'.....Richtung 1 (Ebene senkrecht zur Richtung 1)
		Dim XP1 As Integer = ANA_Raster_Mod_Bel(0, 0) '(*.ANA)ANA_Raster_Anzahl
		Dim XBlock_Flag As Integer = 0
		Dim XP1_Flag_Pos As Integer = 0
		For i = 1 To XP1
			If temp_Raster_Nr = ANA_Raster_Mod_Bel(i, 0) Then
				XBlock_Flag = 1
				XP1_Flag_Pos = i
				Exit For
			End If
		Next i

		Dim k, j As Integer

		For k = 1 To 156
			For j = 1 To 3
				BLL(k, j) = 0
				BLE(k, j) = 0
				BLZ(k, j) = 0
			Next j
		Next k

		If XBlock_Flag <> 0 Then
			BL1 = 1                                        'Laestenart (1..Linienlasten)
			BL2 = 0                                        'Laestenmodus (0..Lasten nach *.ALF, 1..Lasten nach *.B_L)
			BL3 = 1                                        'Anzahl der Lastformen
			BL5 = 0                                        '1..Richtung, 2..Schnittebene, 3..Linienlast-Richtung
			' Mode 1 copies the three load components of the matched row into load row 6 of BLL
			' and sets BLZ to zero for all three.
			If ANA_Raster_Mod_Bel(0, 1) = 1 Then 'ANA-Faktor
				BLL(6, 1) = ANA_Raster_Mod_Bel(XP1_Flag_Pos, 1)
				BLL(6, 2) = ANA_Raster_Mod_Bel(XP1_Flag_Pos, 2)
				BLL(6, 3) = ANA_Raster_Mod_Bel(XP1_Flag_Pos, 3)

				BLZ(6, 1) = 0
				BLZ(6, 2) = 0
				BLZ(6, 3) = 0
			End If
			If ANA_Raster_Mod_Bel(0, 1) = 2 Then 'ANA-Faktor
				Stop
			End If

			ADFEM_3D_Gen("G10", 0)
		End If

	End Sub


	''' <summary>
	''' Builds the loads for all listed raster elements at once, for sublayer 1 only. Row XP of
	''' ANA_Raster_Mod_Bel becomes load row 6+XP. Its raster number in column 0 is mapped to an
	''' element number through temp_Raster_ElNr_ZuOrd, which must hold every raster number that is
	''' read.
	''' </summary>
	Public Sub ANA2_Gen_3D_Modell_Lasten_Schicht(
	 ByVal temp_Raster_ElNr_ZuOrd() As Integer,
	 ByVal temp_SubSchicht_act As Integer)
		Dim i As Integer

		If temp_SubSchicht_act <> 1 Then
			Exit Sub
		End If

		Dim dlg_ret As Integer
		Dim R1_BL_El_Zae As Integer
		R1_BL_El_Zae = ANA_Raster_Mod_Koord(0, 0, 1)
		R1_BL_El_Zae = ANA_Raster_Mod_Bel(0, 0) '(*.ANA)ANA_Raster_Anzahl

		Dim k, j As Integer

		' ReDim drops earlier contents, so every entry starts at zero.
		ReDim BLL(0 To 506, 0 To 3)
		ReDim BLE(0 To 506, 0 To 3)
		ReDim BLZ(0 To 506, 0 To 3)

		BL1 = 0
		BL2 = 1                                        'Laestenmodus (0..Lasten nach *.ALF, 1..Lasten nach *.B_L)
		BL3 = 1                                        'Anzahl der Lastformen
		BL5 = 0                                        '1..Richtung, 2..Schnittebene, 3..Linienlast-Richtung

		Dim XBlock_Flag As Integer = 0
		Dim XP1_Flag_Pos As Integer = 0
		Dim XPos As Integer
		Dim XP As Integer
		Dim iP1 As Integer = 0
		For XP = 1 To R1_BL_El_Zae
			XPos = temp_Raster_ElNr_ZuOrd(ANA_Raster_Mod_Bel(XP, 0))

			If ANA_Raster_Mod_Bel(0, 1) = 1 Then '1..ANA-Faktor
				' A component counts as zero when its magnitude is at most 1e-7; then BLL gets 0
				' and BLZ gets 1. Otherwise BLL keeps the value and BLZ gets 0. Example: XP = 2
				' with (0, −5, 0) gives BLL(8,·) = (0, −5, 0) and BLZ(8,·) = (1, 0, 1).
				If Math.Abs(ANA_Raster_Mod_Bel(XP, 1)) > 0.0000001 Then
					BLL(6 + XP, 1) = ANA_Raster_Mod_Bel(XP, 1)
					BLZ(6 + XP, 1) = 0
				Else
					BLL(6 + XP, 1) = 0
					BLZ(6 + XP, 1) = 1
				End If
				If Math.Abs(ANA_Raster_Mod_Bel(XP, 2)) > 0.0000001 Then
					BLL(6 + XP, 2) = ANA_Raster_Mod_Bel(XP, 2)
					BLZ(6 + XP, 2) = 0
				Else
					BLL(6 + XP, 2) = 0
					BLZ(6 + XP, 2) = 1
				End If
				If Math.Abs(ANA_Raster_Mod_Bel(XP, 3)) > 0.0000001 Then
					BLL(6 + XP, 3) = ANA_Raster_Mod_Bel(XP, 3)
					BLZ(6 + XP, 3) = 0
				Else
					BLL(6 + XP, 3) = 0
					BLZ(6 + XP, 3) = 1
				End If
				' Each BLE row holds the element number, 6 and the load row index XP.
				BLE(XP, 1) = XPos
				BLE(XP, 2) = 6
				BLE(XP, 3) = XP
			End If
			If ANA_Raster_Mod_Bel(0, 1) = 2 Then '2..ANA-Koord
				Stop
			End If
		Next XP

		' Rows without a positive element number are blanked. For a filled row, each later row
		' with the same triple is blanked.
		For XP = 1 To 500
			If BLE(XP, 1) <= 0 Then
				BLE(XP, 1) = 0
				BLE(XP, 2) = 0
				BLE(XP, 3) = 0
			Else
				For k = XP + 1 To 500
					If BLE(XP, 1) = BLE(k, 1) And
	  BLE(XP, 2) = BLE(k, 2) And
	  BLE(XP, 3) = BLE(k, 3) Then
						BLE(k, 1) = 0                         'anzustreichender Sektor
						BLE(k, 2) = 0                         'anzustreichender Sektor
						BLE(k, 3) = 0                         'anzustreichender Sektor
					End If
				Next k
			End If
		Next XP

		'.....AD-FEM-Element-Komprimierung
		BL5 = 0
		' Packs filled rows toward the top, with BL5 as the count of rows taken. A filled slot
		' BL5+1 raises BL5, and an empty one receives the row at XP. With rows 1–3 filled and the
		' rest empty, BL5 reaches 3 at XP = 4 and stays there.
		For XP = 2 To 500
			If BLE(BL5 + 1, 1) <= 0 Then
				BLE(BL5 + 1, 1) = BLE(XP, 1)
				BLE(BL5 + 1, 2) = BLE(XP, 2)
				BLE(BL5 + 1, 3) = BLE(XP, 3)
			Else
				BL5 = BL5 + 1
			End If
		Next XP

		' Rows after the packed count are cleared, and BL5 leaves this step holding that count.
		For XP = BL5 + 1 To 500
			BLE(XP, 1) = 0
			BLE(XP, 2) = 0
			BLE(XP, 3) = 0
		Next XP

		'.....INDEX-Regelung.: keine!
		j = 0
		' Counts the remaining BLE entries, which are expected to equal the number of load rows
		' read.
		For XP = 1 To 500
			If BLE(XP, 1) <> 0 Then j = j + 1
		Next XP

		If j <> R1_BL_El_Zae Then
			Stop
		End If

		ADFEM_3D_Gen("G10", 0)

	End Sub


	''' <summary>
	''' Lagerung der Modellränder für die Elemente der Schicht (Randbedingungstyp 2 unverschieblich,
	''' 4 vorg. Verschiebung [mm]). G11 wirkt nur auf die Flächen, die G10_4 als Modellrand markiert hat.
	''' </summary>
	Public Sub SELVALIO_Gen_3D_Modell_Rand_V_Schicht(ByVal temp_SubSchicht_act As Integer)
		' Index 0 is padding, so faces 1–6 keep their own numbers; all six faces are marked.
		Dim Rand() As Integer = {0, 1, 1, 1, 1, 1, 1}
		Call SELVALIO_Gen_3D_Modell_Rand_V_setzen(Rand)
	End Sub

	''' <summary>
	''' Federlagerung der Modellränder (Randbedingungstyp 3) für die Elemente der Schicht.
	''' </summary>
	Public Sub SELVALIO_Gen_3D_Modell_Rand_F_Schicht(ByVal temp_SubSchicht_act As Integer)
		' Same face set as the fixed supports: all six faces, with index 0 as padding.
		Dim Rand() As Integer = {0, 1, 1, 1, 1, 1, 1}
		Call SELVALIO_Gen_3D_Modell_Rand_F_setzen(Rand)
	End Sub

	''' <summary>
	''' Wie _Rand_V_Schicht für den Block eines einzelnen Rasterelements: G08 markiert alle sechs
	''' Flächen, daher gelten nur die Flächen, die am Modellrand liegen.
	''' </summary>
	Public Sub SELVALIO_Gen_3D_Modell_Rand_V(ByVal temp_Raster_Nr As Integer, ByVal temp_SubSchicht_act As Integer)
		Call SELVALIO_Gen_3D_Modell_Rand_V_setzen(SELVALIO_Gen_3D_Modell_Rand_Flaechen(temp_Raster_Nr, temp_SubSchicht_act))
	End Sub

	''' <summary>
	''' Spring supports only for those faces of the element's block that lie on the model edge.
	''' </summary>
	Public Sub SELVALIO_Gen_3D_Modell_Rand_F(ByVal temp_Raster_Nr As Integer, ByVal temp_SubSchicht_act As Integer)
		Call SELVALIO_Gen_3D_Modell_Rand_F_setzen(SELVALIO_Gen_3D_Modell_Rand_Flaechen(temp_Raster_Nr, temp_SubSchicht_act))
	End Sub

	' Flächen 1-6 des Rasterelements, die am Modellrand liegen (wie G10_4 in ..._Schicht_Block_generieren)
	Private Function SELVALIO_Gen_3D_Modell_Rand_Flaechen(ByVal temp_Raster_Nr As Integer, ByVal temp_SubSchicht_act As Integer) As Integer()
		' Face 1 is marked when corner 1 has x = 0, and face 2 when corner 3 has x =
		' ANA_Modell_Para(1). Faces 3 and 4 do the same for y with corners 1 and 2 and
		' ANA_Modell_Para(2). Face 5 is marked for sublayer ANA_Aufbau(0,0) − 1 and face 6 for
		' sublayer 1. Comparisons are exact.
		Dim Rand(6) As Integer
		If ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 1) = 0 Then Rand(1) = 1
		If ANA_Raster_Mod_Koord(temp_Raster_Nr, 3, 1) = ANA_Modell_Para(1) Then Rand(2) = 1
		If ANA_Raster_Mod_Koord(temp_Raster_Nr, 1, 2) = 0 Then Rand(3) = 1
		If ANA_Raster_Mod_Koord(temp_Raster_Nr, 2, 2) = ANA_Modell_Para(2) Then Rand(4) = 1
		If temp_SubSchicht_act = ANA_Aufbau(0, 0) - 1 Then Rand(5) = 1
		If temp_SubSchicht_act = 1 Then Rand(6) = 1
		Return Rand
	End Function

	' ANA_Modell_Para_Rand(Rand, 1, Richtung) = Typ, (Rand, 2, Richtung) = Wert; 1111 = kein Wert
	Private Sub SELVALIO_Gen_3D_Modell_Rand_V_setzen(ByVal temp_Rand() As Integer)
		Dim k4, j2, Typ As Integer
		Dim Wert As Double

		' The arrays are recreated empty, with rows 1–6 as faces and columns 1–3 as directions.
		' BV1 records whether any entry was set.
		ReDim BVL(156, 3)
		ReDim BVE(156, 3)
		ReDim BVZ(156, 3)
		BV1 = 0
		BV2 = 0
		For k4 = 1 To 6
			If temp_Rand(k4) = 1 Then
				For j2 = 1 To 3
					Typ = ANA_Modell_Para_Rand(k4, 1, j2)
					Wert = ANA_Modell_Para_Rand(k4, 2, j2)
					' Type 2, or type 4 with value 0, fixes the direction (BVZ = 1). Type 4 with
					' any other value except 1111 stores it as a displacement in BVL. Example:
					' face 3, direction 2, type 4, value 2.5 gives BVL(3,2) = 2.5, while 1111 sets
					' nothing. Other types are ignored.
					If Typ = 2 Or (Typ = 4 And Wert = 0) Then
						BVZ(k4, j2) = 1 : BV1 = 1                   'unverschieblich
					ElseIf Typ = 4 And Wert <> 1111 Then
						BVL(k4, j2) = Wert : BV1 = 1                'vorg. Verschiebung [mm], G11: /1000 -> [m]
					End If
				Next j2
			End If
		Next k4
		' G11 runs only if at least one face direction was set.
		If BV1 = 1 Then ADFEM_3D_Gen("G11", 0)
	End Sub

	Private Sub SELVALIO_Gen_3D_Modell_Rand_F_setzen(ByVal temp_Rand() As Integer)
		Dim k4, j2 As Integer
		Dim Wert As Double

		ReDim BFL(156, 3)
		ReDim BFE(156, 3)
		ReDim BFZ(156, 3)
		BF1 = 0
		BF2 = 0
		For k4 = 1 To 6
			If temp_Rand(k4) = 1 Then
				For j2 = 1 To 3
					Wert = ANA_Modell_Para_Rand(k4, 2, j2)
					' Only type 3 with a value other than 0 and 1111 sets a spring stiffness, and
					' G12 runs only if one was set.
					If ANA_Modell_Para_Rand(k4, 1, j2) = 3 And Wert <> 1111 And Wert <> 0 Then
						BFL(k4, j2) = Wert : BF1 = 1                'Federsteifigkeit
					End If
				Next j2
			End If
		Next k4
		If BF1 = 1 Then ADFEM_3D_Gen("G12", 0)
	End Sub


End Module
