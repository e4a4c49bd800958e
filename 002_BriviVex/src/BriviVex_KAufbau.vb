' Moves a pavement structure between a construction array, the layer, bond and sub-layer grids of
' the main AirField form, and the shared array AirField_Aufbau, and draws a preview of it.
' BriviVex_Konstruktion_fertig runs the whole path in order. BriviVex_Konstruktion_uebernehmen
' fills the layer grids and AirField_Aufbau, and BriviVex_Bef_Aufbau_darstellen draws them.
' AD_Mod_SubSModell_generieren then splits the layers into sub-layers, and
' BriviVex_SubSModell_uebernehmen replaces AirField_Aufbau with those sub-layers.
' BriviVex_Aufbau_laden goes the other way, merging stored sub-layers back into layers. Array rows
' start at 1, row 0 holds the counts, and thicknesses are in mm, while TextBox_Dicke_OBB shows cm.
Imports AD_0
Imports AD_Grafik
Imports AD_Modell

Module BriviVex_KAufbau
	' -----------------------------------------------------------------------
	' Konstruktionsroutinen, welche die Schichten betreffen
	' -----------------------------------------------------------------------

	'----------------------------------------------------------------------
	' Aufbau Konstruieren
	'----------------------------------------------------------------------


	'----------------------------------------------------------------------
	' Konstruieren AirField Aufbau
	Public Sub BriviVex_Konstruktion_fertig(ByRef temp_Aufbau As Object(,), ByRef F_AirField_Main As F_AirField_Main_)
		' übernimmt den Aufbau aus der Konstruktion in die Datagrids
		Dim anzz, anzs, i As Integer
		Dim se, zeile As Object
		Dim dicke_W As Double
		Dim temp1_Aufbau(1, 7) As Object
		Dim temp1 As String
		' The layer count is read from column 1 of row 0. A count of zero or less leaves the grids
		' and AirField_Aufbau untouched.
		anzz = temp_Aufbau(0, 1)
		If anzz > 0 Then
			' Aufbau sichern
			BriviVex_Konstruktion_uebernehmen(temp_Aufbau, F_AirField_Main)
			' Aufbau darstellen
			Call BriviVex_Bef_Aufbau_darstellen(1, F_AirField_Main)
			' A zero in slot 0 counts as no sub-layer parameters. The fixed defaults are then
			' written before the sub-layers are generated from them, and they are kept for later
			' calls.
			If AirField_Modell_Para_SubSchichten(0) = 0 Then
				AirField_Modell_Para_SubSchichten(0) = 1
				AirField_Modell_Para_SubSchichten(1) = 10
				AirField_Modell_Para_SubSchichten(2) = 10
				AirField_Modell_Para_SubSchichten(3) = 20
				AirField_Modell_Para_SubSchichten(4) = 0
				AirField_Modell_Para_SubSchichten(5) = 0
				AirField_Modell_Para_SubSchichten(6) = 0
			End If
			' Subschichten erzeugen
			anzs = F_AirField_Main.DataGrid_KAufbau.RowCount
			' The caller's array is replaced, since it is passed ByRef, and rebuilt from the grid
			' rather than from its old content. The rebuilt array has no column 5, and only layers
			' above the last one get a bond in column 6.
			ReDim temp_Aufbau(anzs, 7)
			temp_Aufbau(0, 0) = anzs
			temp_Aufbau(0, 1) = anzs
			For i = 1 To anzs
				temp_Aufbau(i, 1) = i
				temp_Aufbau(i, 2) = F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
				temp_Aufbau(i, 3) = F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
				If temp_Aufbau(i, 3) = "" Then
					' An empty code is filled from the stiffness table by matching the name. There
					' is no Exit For, so when several rows match, the last one wins.
					For se = 1 To MDB_Daten_Steif(0, 0)
						If MDB_Daten_Steif(se, 1) = temp_Aufbau(i, 2) Then
							temp_Aufbau(i, 3) = MDB_Daten_Steif(se, 2)
						End If
					Next
				End If
				temp_Aufbau(i, 4) = Str2Val(F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value)
				If i < anzs Then
					temp1 = F_AirField_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value
					' Bond text to number: "100 %" gives 0, "abgemindert" gives 0.035, "0 %" or an
					' empty cell gives 1000. BriviVex_Aufbau_laden maps these three numbers back to
					' text, so both places must change together. Any other text leaves column 6
					' empty.
					If temp1 = "100 %" Then temp_Aufbau(i, 6) = 0
					If temp1 = "abgemindert" Then temp_Aufbau(i, 6) = 0.035
					If temp1 = "0 %" Then temp_Aufbau(i, 6) = 1000
					If temp1 = "" Then temp_Aufbau(i, 6) = 1000
				End If
				' Column 7 gets a fixed value per material code: 0.35 for ADS, ABS and ATS, 0.5
				' for FSS, ToB and Boden, and 0.25 for HGT. Any other code leaves it empty.
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ADS" Then temp_Aufbau(i, 7) = 0.35
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ABS" Then temp_Aufbau(i, 7) = 0.35
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ATS" Then temp_Aufbau(i, 7) = 0.35
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "FSS" Then temp_Aufbau(i, 7) = 0.5
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ToB" Then temp_Aufbau(i, 7) = 0.5
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "HGT" Then temp_Aufbau(i, 7) = 0.25
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "Boden" Then temp_Aufbau(i, 7) = 0.5
			Next i
			' Subschichten erzeugen
			Call AD_Mod_SubSModell_generieren(temp_Aufbau, temp1_Aufbau, AirField_Modell_Para_SubSchichten)
			' Datagrid für die Subschichten uebernehmen
			F_AirField_Main.DataGrid_Subschichten.RowCount = temp1_Aufbau(0, 0)
			' The generated sub-layers are copied one to one into grid cells 0 to 6 from columns 1
			' to 7.
			For zeile = 1 To temp1_Aufbau(0, 0)
				F_AirField_Main.DataGrid_Subschichten.Rows(zeile - 1).Cells(0).Value = temp1_Aufbau(zeile, 1)
				F_AirField_Main.DataGrid_Subschichten.Rows(zeile - 1).Cells(1).Value = temp1_Aufbau(zeile, 2)
				F_AirField_Main.DataGrid_Subschichten.Rows(zeile - 1).Cells(2).Value = temp1_Aufbau(zeile, 3)
				F_AirField_Main.DataGrid_Subschichten.Rows(zeile - 1).Cells(3).Value = temp1_Aufbau(zeile, 4)
				F_AirField_Main.DataGrid_Subschichten.Rows(zeile - 1).Cells(4).Value = temp1_Aufbau(zeile, 5)
				F_AirField_Main.DataGrid_Subschichten.Rows(zeile - 1).Cells(5).Value = temp1_Aufbau(zeile, 6)
				F_AirField_Main.DataGrid_Subschichten.Rows(zeile - 1).Cells(6).Value = temp1_Aufbau(zeile, 7)
			Next
			' This reads the sub-layer grid just filled back into AirField_Aufbau. The layer array
			' written by BriviVex_Konstruktion_uebernehmen is overwritten.
			BriviVex_SubSModell_uebernehmen(F_AirField_Main)
		End If
	End Sub

	Public Sub BriviVex_Konstruktion_uebernehmen(ByRef temp_Aufbau As Object(,), ByRef F_AirField_Main As F_AirField_Main_)
		' übernimmt den Aufbau aus der Konstruktion in die Datagrids
		Dim anzz As Integer
		Dim i As Integer
		Dim dicke_T As Double
		Dim dicke_W As Double
		Dim temp_Farbe As String
		' Column 1 of row 0 gives the layer count. The bond grid gets one row fewer, one for each
		' interface between layers.
		anzz = temp_Aufbau(0, 1)
		F_AirField_Main.DataGrid_KAufbau.RowCount = anzz
		If anzz > 1 Then F_AirField_Main.DataGrid_Schichtenverbund.RowCount = anzz - 1
		' AirField_Aufbau is rebuilt here as a layer array. BriviVex_Bef_Aufbau_darstellen, called
		' next, only draws when its row-0 count is not zero.
		ReDim AirField_Aufbau(anzz, 7)
		For i = 1 To anzz
			' Datagrid
			F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 1)
			AirField_Aufbau(i, 1) = temp_Aufbau(i, 1)
			F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = temp_Aufbau(i, 2)
			AirField_Aufbau(i, 2) = temp_Aufbau(i, 2)
			F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp_Aufbau(i, 3)
			AirField_Aufbau(i, 3) = temp_Aufbau(i, 3)
			temp_Farbe = temp_Aufbau(i, 3)
			F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Farbe)
			F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = temp_Aufbau(i, 4)
			AirField_Aufbau(i, 4) = Str2Val(temp_Aufbau(i, 4))
			' A Boden layer has no thickness. Its grid cell is cleared and its stored thickness is
			' set to 0, so it adds nothing to the sums below.
			If temp_Aufbau(i, 3) = "Boden" Then
				F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
				AirField_Aufbau(i, 4) = 0
			End If
			If i < anzz Then
				' The bond cell takes column 5 of the input as it stands.
				' BriviVex_Konstruktion_fertig later turns this text into a number.
				F_AirField_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 5)
			End If
		Next i
		AirField_Aufbau(0, 0) = anzz
		AirField_Aufbau(0, 1) = anzz
		' The text box holds cm, so the value is multiplied by 10 to get mm. An empty or zero box
		' falls back to 800 mm, and the box is set to 80.
		dicke_T = Str2Val(F_AirField_Main.TextBox_Dicke_OBB.Text) * 10
		If dicke_T = 0 Then
			dicke_T = 800
			F_AirField_Main.TextBox_Dicke_OBB.Text = "80"
		End If
		dicke_W = 0
		' Layer anzz-1 takes up whatever remains of dicke_T. For example, dicke_T 800 and layers
		' of 40, 80 and 150 give 800 - 270 = 530. An ATS layer, or one whose layers above already
		' reach dicke_T, keeps its own thickness, and the text box shows the sum instead.
		For i = 1 To anzz - 2
			dicke_W = dicke_W + AirField_Aufbau(i, 4)
		Next
		If anzz > 1 Then
			If AirField_Aufbau(anzz - 1, 3) = "ATS" Or dicke_W >= dicke_T Then
				F_AirField_Main.TextBox_Dicke_OBB.Text = (dicke_W + AirField_Aufbau(anzz - 1, 4)) / 10
			Else
				AirField_Aufbau(anzz - 1, 4) = dicke_T - dicke_W
				AirField_Aufbau(anzz - 1, 5) = dicke_T
			End If
			' Grid row anzz - 2 is layer anzz - 1, so the cell shows the kept or computed
			' thickness.
			F_AirField_Main.DataGrid_KAufbau.Rows(anzz - 2).Cells(3).Value = AirField_Aufbau(anzz - 1, 4)
		End If
	End Sub

	''' <summary>
	''' Draws the layer grid through AD_Grafik_Bef_Aufbau. temp_index 2 selects mode 2, and any
	''' other value selects mode 1.
	''' </summary>
	Public Sub BriviVex_Bef_Aufbau_darstellen(ByVal temp_index As Integer, ByRef F_AirField_Main As F_AirField_Main_)
		Dim anz, i As Integer
		Dim temp3(0 To 1, 4) As Object
		Dim dicke_ges As Double
		Dim temp1_String As String
		Dim bm As Bitmap
		If AirField_Aufbau(0, 0) <> 0 Then
			' Aufbaudaten in kleinem Datenfeld verarbeiten
			anz = F_AirField_Main.DataGrid_KAufbau.RowCount
			ReDim temp3(0 To anz, 4)
			' The data is read from the grid, not from AirField_Aufbau. Row 0 carries the row
			' count in column 0 and the total thickness in column 4, for example 40 + 80 + 530 =
			' 650.
			For i = 1 To anz
				temp3(i, 1) = F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value
				temp3(i, 2) = F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
				temp3(i, 3) = F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
				temp3(i, 4) = Str2Val(F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value)
				dicke_ges = dicke_ges + temp3(i, 4)
			Next
			temp3(0, 0) = anz
			temp3(0, 4) = dicke_ges
			' Aufbaudaten darstellen
			If temp_index = 2 Then
				bm = AD_Grafik_Bef_Aufbau(temp3, 2)
			Else
				bm = AD_Grafik_Bef_Aufbau(temp3, 1)
			End If
			' Name des Projektes bestimmen
			temp1_String = Prog_Projekt_Pfad
			' Without a project name the preview is cleared and no file is written. Otherwise the
			' bitmap is saved as AirField\<Name>\<Name>.bmp under the project path before it is
			' shown.
			If AirField_Name = "" Then
				F_AirField_Main.Picbox_Vorschau.Image = Nothing
			Else
				temp1_String = Prog_Projekt_Pfad + "AirField\" + AirField_Name + "\" + AirField_Name + ".bmp"

				bm.Save(temp1_String.Replace("\", "/"))
				F_AirField_Main.Picbox_Vorschau.Image = bm

			End If

		End If


	End Sub

	''' <summary>
	''' Replaces AirField_Aufbau with the rows of the sub-layer grid. Text cells are converted with
	''' Str2Val into columns 1 and 4 to 7, and name and code stay as text.
	''' </summary>
	Public Sub BriviVex_SubSModell_uebernehmen(ByRef F_AirField_Main As F_AirField_Main_)
		Dim i, se As Integer
		Dim anz_z, anz_s As Integer
		Dim temp_String As String
		' Maximale Anzahl von Subschichten bestimmen
		anz_z = F_AirField_Main.DataGrid_KAufbau.RowCount
		anz_s = F_AirField_Main.DataGrid_Subschichten.RowCount
		' AirField_Aufbau is replaced here. Row 0 now holds the sub-layer count in column 0 and the
		' layer count in column 1.
		ReDim AirField_Aufbau(anz_s, 7)
		AirField_Aufbau(0, 0) = anz_s
		AirField_Aufbau(0, 1) = anz_z
		For i = 1 To anz_s
			AirField_Aufbau(i, 1) = Str2Val(F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value)
			AirField_Aufbau(i, 2) = F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value
			AirField_Aufbau(i, 3) = F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
			' As in BriviVex_Konstruktion_fertig, a missing code is taken from the last stiffness
			' row with the same name. It is also written back into the grid so that the colour
			' below matches.
			If AirField_Aufbau(i, 3) = "" Then
				For se = 1 To MDB_Daten_Steif(0, 0)
					If MDB_Daten_Steif(se, 1) = AirField_Aufbau(i, 2) Then
						AirField_Aufbau(i, 3) = MDB_Daten_Steif(se, 2)
						F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = AirField_Aufbau(i, 3)
					End If
				Next
			End If
			temp_String = F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
			F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_String)
			AirField_Aufbau(i, 4) = Str2Val(F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value)
			AirField_Aufbau(i, 5) = Str2Val(F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value)
			AirField_Aufbau(i, 6) = Str2Val(F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value)
			AirField_Aufbau(i, 7) = Str2Val(F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value)
			If AirField_Aufbau(i, 3) = "Boden" Then
				F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = ""
				AirField_Aufbau(i, 4) = 0
			End If
		Next
		F_AirField_Main.DataGrid_Subschichten.Enabled = True
		' Zellen sperren
		For i = 1 To F_AirField_Main.DataGrid_Subschichten.RowCount
			For se = 1 To F_AirField_Main.DataGrid_Subschichten.ColumnCount
				F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(se - 1).ReadOnly = True
			Next
		Next
	End Sub

	''' <summary>
	''' Rebuilds the layer and bond grids from a stored sub-layer array and refills the sub-layer
	''' grid. Nothing happens when the sub-layer count in row 0 is zero.
	''' </summary>
	Public Sub BriviVex_Aufbau_laden(ByRef F_AirField_Main As F_AirField_Main_)
		' Aufbau wird in die Datagrids übertragen, damit er geändert werden kann, Subschichtenaufbau wird in änderbare Datagrids übertragen
		Dim i, t, se As Integer
		Dim temp As String
		Dim temp10(1, 5) As Object
		If AirField_Aufbau(0, 0) <> 0 Then
			ReDim temp10(AirField_Aufbau(0, 0), 5)
			temp = AirField_Aufbau(1, 2)
			t = 1
			For se = 1 To 4
				temp10(1, se) = AirField_Aufbau(1, se)
			Next
			' Neighbouring sub-layers with the same name are merged into one layer by adding their
			' thicknesses. For example, A 40, A 40, B 100 gives A 80, B 100. Equal names that are
			' not next to each other stay separate layers.
			For i = 2 To AirField_Aufbau(0, 0)
				If AirField_Aufbau(i, 2) = AirField_Aufbau(i - 1, 2) Then
					temp10(t, 4) = temp10(t, 4) + AirField_Aufbau(i, 4)
				Else
					t = t + 1
					temp = AirField_Aufbau(i, 2)
					temp10(t, 1) = t
					For se = 2 To 4
						temp10(t, se) = AirField_Aufbau(i, se)
					Next
					' The bond of a finished layer is taken from column 6 of its last sub-layer,
					' read at the change of name. The last layer gets none.
					temp10(t - 1, 5) = AirField_Aufbau(i - 1, 6)
				End If
			Next
			' Column 1 of row 0 is set to the merged layer count, while column 0 keeps the
			' sub-layer count.
			AirField_Aufbau(0, 1) = t
			' Datagrids leeren
			F_AirField_Main.DataGrid_KAufbau.RowCount = 0
			F_AirField_Main.DataGrid_Schichtenverbund.RowCount = 0
			' Datagrids neu beschreiben
			F_AirField_Main.DataGrid_KAufbau.RowCount = t
			If t > 1 Then F_AirField_Main.DataGrid_Schichtenverbund.RowCount = t - 1
			For i = 1 To t
				F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = temp10(i, 1)
				F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = temp10(i, 2)
				F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp10(i, 3)
				Dim temp_Bez As String
				temp_Bez = F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
				F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Bez)
				F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = temp10(i, 4)
				' A zero thickness, such as Boden, is shown as an empty cell.
				If F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = 0 Then F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
				If i < t Then
					' The bond numbers map back to text as the reverse of
					' BriviVex_Konstruktion_fertig. Only exactly 0, 0.035 and 1000 give text, and
					' any other value leaves the cell empty.
					If temp10(i, 5) = 0 Then
						temp = "100 %"
						F_AirField_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp
					End If
					If temp10(i, 5) = 0.035 Then
						temp = "abgemindert"
						F_AirField_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp
					End If
					If temp10(i, 5) = 1000 Then
						temp = "0 %"
						F_AirField_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp
					End If
				End If
			Next
			F_AirField_Main.DataGrid_KAufbau.Enabled = True
			' Zellen sperren
			For i = 1 To F_AirField_Main.DataGrid_KAufbau.RowCount
				For se = 1 To F_AirField_Main.DataGrid_KAufbau.ColumnCount
					F_AirField_Main.DataGrid_KAufbau.Rows(i - 1).Cells(se - 1).ReadOnly = True
				Next
			Next
			F_AirField_Main.DataGrid_Schichtenverbund.Enabled = True
			For i = 1 To F_AirField_Main.DataGrid_Schichtenverbund.RowCount
				F_AirField_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).ReadOnly = True
			Next
			' The upper thickness is read from column 5 of the second-to-last sub-layer and shown
			' in cm.
			F_AirField_Main.TextBox_Dicke_OBB.Text = AirField_Aufbau(AirField_Aufbau(0, 0) - 1, 5) / 10
			Call BriviVex_Bef_Aufbau_darstellen(1, F_AirField_Main)
			' Subschichtenaufbau eintragen
			' Neue Datagrids erzeugen
			F_AirField_Main.DataGrid_Subschichten.RowCount = 0
			F_AirField_Main.DataGrid_Subschichten.RowCount = AirField_Aufbau(0, 0)
			For i = 1 To AirField_Aufbau(0, 0)
				F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value = i
				' Grid cells 1 to 6 take AirField_Aufbau columns 2 to 7. Cell 0 is renumbered from 1.
				For se = 2 To 7
					' Each sub-layer row is copied as stored, and the numbering in cell 0 restarts
					' at 1.
					F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(se - 1).Value = AirField_Aufbau(i, se)
				Next
				Dim temp_Bez As String
				temp_Bez = F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
				F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Bez)
				If F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = 0 Then F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = ""
			Next
			F_AirField_Main.DataGrid_Subschichten.Enabled = True
			' Zellen sperren
			For i = 1 To F_AirField_Main.DataGrid_Subschichten.RowCount
				For se = 1 To F_AirField_Main.DataGrid_Subschichten.ColumnCount
					' After loading, all cells of the layer, bond and sub-layer grids are set
					' read-only.
					F_AirField_Main.DataGrid_Subschichten.Rows(i - 1).Cells(se - 1).ReadOnly = True
				Next
			Next
		End If
	End Sub
End Module
