' Moves a pavement layer build-up between a construction array, the form's data grids and the
' shared SPP_Aufbau array, and splits it into sublayers. VELLATO_Konstruktion_fertig drives the
' forward path. VELLATO_Konstruktion_uebernehmen fills the layer and bond grids and SPP_Aufbau,
' VELLATO_Bef_Aufbau_darstellen draws the build-up, and AD_Mod_SubSModell_generieren writes
' sublayers into the sublayer grid. VELLATO_SubSModell_uebernehmen then reads that grid back, so
' SPP_Aufbau ends up holding sublayers. VELLATO_Aufbau_laden goes the other way, merging
' neighbouring sublayers back into layers for the grids. In every array row 0 holds counts, rows 1
' onward hold one layer each, and grid row i-1 matches array row i.
Imports AD_0
Imports AD_Grafik
Imports AD_Modell

Module VELLATO_KAufbau
	' -----------------------------------------------------------------------
	' Konstruktionsroutinen, welche die Schichten betreffen
	' -----------------------------------------------------------------------

	'----------------------------------------------------------------------
	' Aufbau Konstruieren
	'----------------------------------------------------------------------


	'----------------------------------------------------------------------
	' Konstruieren Spurrinnen Aufbau
	Public Sub VELLATO_Konstruktion_fertig(ByRef temp_Aufbau As Object(,), ByRef F_SPP_main As F_SPP_main_)
		' übernimmt den Aufbau aus der Konstruktion in die Datagrids
		Dim anzz, anzs, i As Integer
		Dim se, zeile As Object
		Dim dicke_W As Double
		Dim temp1_Aufbau(1, 7) As Object
		Dim temp1 As String
		' Nothing happens unless temp_Aufbau(0, 1), the layer count, is above zero; otherwise the
		' grids, the drawing and SPP_Aufbau stay as they were.
		anzz = temp_Aufbau(0, 1)
		If anzz > 0 Then
			' Aufbau sichern
			VELLATO_Konstruktion_uebernehmen(temp_Aufbau, F_SPP_main)
			' Aufbau darstellen
			Call VELLATO_Bef_Aufbau_darstellen(1, F_SPP_main)
			' Defaults for the sublayer generator are set only when its first entry is 0, so
			' parameters set earlier are kept.
			If SPP_Modell_Para_SubSchichten(0) = 0 Then
				SPP_Modell_Para_SubSchichten(0) = 1
				SPP_Modell_Para_SubSchichten(1) = 10
				SPP_Modell_Para_SubSchichten(2) = 10
				SPP_Modell_Para_SubSchichten(3) = 20
				SPP_Modell_Para_SubSchichten(4) = 0
				SPP_Modell_Para_SubSchichten(5) = 0
				SPP_Modell_Para_SubSchichten(6) = 0
			End If
			' Subschichten erzeugen
			anzs = F_SPP_main.DataGrid_KAufbau.RowCount
			' The caller's temp_Aufbau is replaced here because it is passed ByRef. It is rebuilt
			' from the grid rather than from the input, so the fill-up thickness and the Boden
			' blank written by VELLATO_Konstruktion_uebernehmen are what reach the generator.
			' Column 5 stays empty.
			ReDim temp_Aufbau(anzs, 7)
			temp_Aufbau(0, 0) = anzs
			temp_Aufbau(0, 1) = anzs
			For i = 1 To anzs
				temp_Aufbau(i, 1) = i
				temp_Aufbau(i, 2) = F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
				temp_Aufbau(i, 3) = F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
				' An empty type cell (Nothing compares equal to "" in VB) is filled from
				' MDB_Daten_Steif by matching column 2 against its column 1. The loop does not
				' stop at a match, so the last matching entry wins.
				If temp_Aufbau(i, 3) = "" Then
					For se = 1 To MDB_Daten_Steif(0, 0)
						If MDB_Daten_Steif(se, 1) = temp_Aufbau(i, 2) Then
							temp_Aufbau(i, 3) = MDB_Daten_Steif(se, 2)
						End If
					Next
				End If
				temp_Aufbau(i, 4) = Str2Val(F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value)
				' The last layer has no joint below it, so column 6 is set only for the rows above
				' it.
				If i < anzs Then
					temp1 = F_SPP_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value
					' Bond text to number: "100 %" gives 0, "abgemindert" gives 0.035, "0 %" or an
					' empty cell gives 1000. VELLATO_Aufbau_laden maps these three numbers back to
					' text, so both places must change together. Any other text leaves column 6
					' empty.
					If temp1 = "100 %" Then temp_Aufbau(i, 6) = 0
					If temp1 = "abgemindert" Then temp_Aufbau(i, 6) = 0.035
					If temp1 = "0 %" Then temp_Aufbau(i, 6) = 1000
					If temp1 = "" Then temp_Aufbau(i, 6) = 1000
				End If
				' Column 7 gets a fixed number per type name; any type not listed here leaves it
				' empty.
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ADS" Then temp_Aufbau(i, 7) = 0.35
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ABS" Then temp_Aufbau(i, 7) = 0.35
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ATS" Then temp_Aufbau(i, 7) = 0.35
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "FSS" Then temp_Aufbau(i, 7) = 0.5
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ToB" Then temp_Aufbau(i, 7) = 0.5
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "HGT" Then temp_Aufbau(i, 7) = 0.25
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "Boden" Then temp_Aufbau(i, 7) = 0.5
			Next i
			' Subschichten erzeugen
			Call AD_Mod_SubSModell_generieren(temp_Aufbau, temp1_Aufbau, SPP_Modell_Para_SubSchichten)
			' Datagrid für die Subschichten uebernehmen
			F_SPP_main.DataGrid_Subschichten.RowCount = temp1_Aufbau(0, 0)
			For zeile = 1 To temp1_Aufbau(0, 0)
				F_SPP_main.DataGrid_Subschichten.Rows(zeile - 1).Cells(0).Value = temp1_Aufbau(zeile, 1)
				F_SPP_main.DataGrid_Subschichten.Rows(zeile - 1).Cells(1).Value = temp1_Aufbau(zeile, 2)
				F_SPP_main.DataGrid_Subschichten.Rows(zeile - 1).Cells(2).Value = temp1_Aufbau(zeile, 3)
				F_SPP_main.DataGrid_Subschichten.Rows(zeile - 1).Cells(3).Value = temp1_Aufbau(zeile, 4)
				F_SPP_main.DataGrid_Subschichten.Rows(zeile - 1).Cells(4).Value = temp1_Aufbau(zeile, 5)
				F_SPP_main.DataGrid_Subschichten.Rows(zeile - 1).Cells(5).Value = temp1_Aufbau(zeile, 6)
				F_SPP_main.DataGrid_Subschichten.Rows(zeile - 1).Cells(6).Value = temp1_Aufbau(zeile, 7)
			Next
			' Reading the sublayer grid back overwrites SPP_Aufbau, which until now held the main
			' layers.
			VELLATO_SubSModell_uebernehmen(F_SPP_main)
		End If
	End Sub

	Public Sub VELLATO_Konstruktion_uebernehmen(ByRef temp_Aufbau As Object(,), ByRef F_SPP_main As F_SPP_main_)
		' übernimmt den Aufbau aus der Konstruktion in die Datagrids
		Dim anzz As Integer
		Dim i As Integer
		Dim dicke_T As Double
		Dim dicke_W As Double
		Dim temp_Farbe As String
		' The layer count comes from temp_Aufbau(0, 1). Per row, columns 1 to 4 are taken, and
		' column 5 holds the bond text for the joint under that layer.
		anzz = temp_Aufbau(0, 1)
		F_SPP_main.DataGrid_KAufbau.RowCount = anzz
		If anzz > 1 Then F_SPP_main.DataGrid_Schichtenverbund.RowCount = anzz - 1
		' SPP_Aufbau is rebuilt from scratch, so any earlier sublayer content is dropped.
		ReDim SPP_Aufbau(anzz, 7)
		For i = 1 To anzz
			' Datagrid
			F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 1)
			SPP_Aufbau(i, 1) = temp_Aufbau(i, 1)
			F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = temp_Aufbau(i, 2)
			SPP_Aufbau(i, 2) = temp_Aufbau(i, 2)
			F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp_Aufbau(i, 3)
			SPP_Aufbau(i, 3) = temp_Aufbau(i, 3)
			temp_Farbe = temp_Aufbau(i, 3)
			F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Farbe)
			F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = temp_Aufbau(i, 4)
			' The grid keeps the thickness as given, while SPP_Aufbau stores it converted by
			' Str2Val for the sums below.
			SPP_Aufbau(i, 4) = Str2Val(temp_Aufbau(i, 4))
			' Boden has no thickness: the grid cell is blanked and 0 is stored, so it adds nothing
			' to the sums.
			If temp_Aufbau(i, 3) = "Boden" Then
				F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
				SPP_Aufbau(i, 4) = 0
			End If
			If i < anzz Then
				F_SPP_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 5)
			End If
		Next i
		SPP_Aufbau(0, 0) = anzz
		SPP_Aufbau(0, 1) = anzz
		' The text box value is scaled by 10 to match the layer thicknesses. A zero or unreadable
		' entry falls back to 800, which is written back as 80.
		dicke_T = Str2Val(F_SPP_main.TextBox_Dicke_OBB.Text) * 10
		If dicke_T = 0 Then
			dicke_T = 800
			F_SPP_main.TextBox_Dicke_OBB.Text = "80"
		End If
		dicke_W = 0
		' Layer anzz-1 takes up whatever remains of dicke_T. For example, dicke_T 800 and layers
		' of 40, 80 and 150 give 800 - 270 = 530. An ATS layer, or one whose layers above already
		' reach dicke_T, keeps its own thickness, and the text box shows the sum instead.
		For i = 1 To anzz - 2
			dicke_W = dicke_W + SPP_Aufbau(i, 4)
		Next
		If anzz > 1 Then
			If SPP_Aufbau(anzz - 1, 3) = "ATS" Or dicke_W >= dicke_T Then
				F_SPP_main.TextBox_Dicke_OBB.Text = (dicke_W + SPP_Aufbau(anzz - 1, 4)) / 10
			Else
				SPP_Aufbau(anzz - 1, 4) = dicke_T - dicke_W
				SPP_Aufbau(anzz - 1, 5) = dicke_T
			End If
			' Grid row anzz-2 is layer anzz-1, so the grid shows the thickness actually used in
			' either branch.
			F_SPP_main.DataGrid_KAufbau.Rows(anzz - 2).Cells(3).Value = SPP_Aufbau(anzz - 1, 4)
		End If
	End Sub

	Public Sub VELLATO_Bef_Aufbau_darstellen(ByVal temp_index As Integer, ByRef F_SPP_main As F_SPP_main_)
		Dim anz, i As Integer
		Dim temp3(0 To 1, 4) As Object
		Dim dicke_ges As Double
		Dim temp1_String As String
		Dim bm As Bitmap
		' Does nothing while SPP_Aufbau(0, 0) is 0. The drawing data come from the layer grid, not
		' from SPP_Aufbau, so the grid must be filled before this is called.
		If SPP_Aufbau(0, 0) <> 0 Then
			' Aufbaudaten in kleinem Datenfeld verarbeiten
			anz = F_SPP_main.DataGrid_KAufbau.RowCount
			ReDim temp3(0 To anz, 4)
			For i = 1 To anz
				temp3(i, 1) = F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value
				temp3(i, 2) = F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
				temp3(i, 3) = F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
				temp3(i, 4) = Str2Val(F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value)
				dicke_ges = dicke_ges + temp3(i, 4)
			Next
			' The count goes to temp3(0, 0) and the summed thickness to temp3(0, 4), the header
			' row AD_Grafik_Bef_Aufbau receives.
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
			' Without a project name the bitmap is neither saved nor shown, and the preview is
			' cleared. With a name it is saved as SPP_Name.bmp in the project's Spurrinne\SPP_Name
			' folder, with backslashes turned into forward slashes, and then shown.
			If SPP_Name = "" Then
				F_SPP_main.Picbox_Vorschau.Image = Nothing
			Else
				temp1_String = Prog_Projekt_Pfad + "Spurrinne\" + SPP_Name + "\" + SPP_Name + ".bmp"

				bm.Save(temp1_String.Replace("\", "/"))
				F_SPP_main.Picbox_Vorschau.Image = bm

			End If

		End If


	End Sub

	Public Sub VELLATO_SubSModell_uebernehmen(ByRef F_SPP_main As F_SPP_main_)
		Dim i, se As Integer
		Dim anz_z, anz_s As Integer
		Dim temp_String As String
		' Maximale Anzahl von Subschichten bestimmen
		anz_z = F_SPP_main.DataGrid_KAufbau.RowCount
		anz_s = F_SPP_main.DataGrid_Subschichten.RowCount
		' SPP_Aufbau gets one row per sublayer. Row 0 holds the sublayer count in (0, 0) and the
		' main layer count in (0, 1); VELLATO_Aufbau_laden later overwrites (0, 1) with its merged
		' count.
		ReDim SPP_Aufbau(anz_s, 7)
		SPP_Aufbau(0, 0) = anz_s
		SPP_Aufbau(0, 1) = anz_z
		For i = 1 To anz_s
			SPP_Aufbau(i, 1) = Str2Val(F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value)
			SPP_Aufbau(i, 2) = F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value
			SPP_Aufbau(i, 3) = F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
			' A missing type is looked up as in VELLATO_Konstruktion_fertig, and it is also
			' written back into the grid so the colour set below matches it.
			If SPP_Aufbau(i, 3) = "" Then
				For se = 1 To MDB_Daten_Steif(0, 0)
					If MDB_Daten_Steif(se, 1) = SPP_Aufbau(i, 2) Then
						SPP_Aufbau(i, 3) = MDB_Daten_Steif(se, 2)
						F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = SPP_Aufbau(i, 3)
					End If
				Next
			End If
			temp_String = F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
			F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_String)
			SPP_Aufbau(i, 4) = Str2Val(F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value)
			SPP_Aufbau(i, 5) = Str2Val(F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value)
			SPP_Aufbau(i, 6) = Str2Val(F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value)
			SPP_Aufbau(i, 7) = Str2Val(F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value)
			' Boden sublayers get a blank thickness cell and 0 in SPP_Aufbau, as in
			' VELLATO_Konstruktion_uebernehmen.
			If SPP_Aufbau(i, 3) = "Boden" Then
				F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = ""
				SPP_Aufbau(i, 4) = 0
			End If
		Next
		' The grid is enabled, but every cell is made read-only, so sublayers change only by being
		' regenerated.
		F_SPP_main.DataGrid_Subschichten.Enabled = True
		' Zellen sperren
		For i = 1 To F_SPP_main.DataGrid_Subschichten.RowCount
			For se = 1 To F_SPP_main.DataGrid_Subschichten.ColumnCount
				F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(se - 1).ReadOnly = True
			Next
		Next
	End Sub

	Public Sub VELLATO_Aufbau_laden(ByRef F_SPP_main As F_SPP_main_)
		' Aufbau wird in die Datagrids übertragen, damit er geändert werden kann, Subschichtenaufbau wird in änderbare Datagrids übertragen
		Dim i, t, se As Integer
		Dim temp As String
		Dim temp10(1, 5) As Object
		' Runs only when SPP_Aufbau holds rows. It expects sublayers as left by
		' VELLATO_SubSModell_uebernehmen.
		If SPP_Aufbau(0, 0) <> 0 Then
			ReDim temp10(SPP_Aufbau(0, 0), 5)
			temp = SPP_Aufbau(1, 2)
			t = 1
			For se = 1 To 4
				temp10(1, se) = SPP_Aufbau(1, se)
			Next
			' Neighbouring rows with equal column 2 merge into one layer whose thickness is their
			' sum. For example, column 2 values A, A, B with thicknesses 20, 20, 40 give layers A
			' 40 and B 40. Only neighbours merge, so A, B, A gives three layers.
			For i = 2 To SPP_Aufbau(0, 0)
				If SPP_Aufbau(i, 2) = SPP_Aufbau(i - 1, 2) Then
					temp10(t, 4) = temp10(t, 4) + SPP_Aufbau(i, 4)
				Else
					t = t + 1
					temp = SPP_Aufbau(i, 2)
					temp10(t, 1) = t
					For se = 2 To 4
						temp10(t, se) = SPP_Aufbau(i, se)
					Next
					' At each change of layer, the previous layer's bond value is taken from
					' column 6 of the last sublayer before the change.
					temp10(t - 1, 5) = SPP_Aufbau(i - 1, 6)
				End If
			Next
			SPP_Aufbau(0, 1) = t
			' Datagrids leeren
			F_SPP_main.DataGrid_KAufbau.RowCount = 0
			F_SPP_main.DataGrid_Schichtenverbund.RowCount = 0
			' Datagrids neu beschreiben
			F_SPP_main.DataGrid_KAufbau.RowCount = t
			If t > 1 Then F_SPP_main.DataGrid_Schichtenverbund.RowCount = t - 1
			For i = 1 To t
				F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = temp10(i, 1)
				F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = temp10(i, 2)
				F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp10(i, 3)
				Dim temp_Bez As String
				temp_Bez = F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
				F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Bez)
				F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = temp10(i, 4)
				' A thickness of zero shows as an empty cell, as Boden rows do elsewhere.
				If F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = 0 Then F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
				If i < t Then
					If temp10(i, 5) = 0 Then
						temp = "100 %"
						F_SPP_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp
					End If
					If temp10(i, 5) = 0.035 Then
						temp = "abgemindert"
						F_SPP_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp
					End If
					If temp10(i, 5) = 1000 Then
						temp = "0 %"
						F_SPP_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp
					End If
				End If
			Next
			F_SPP_main.DataGrid_KAufbau.Enabled = True
			' Zellen sperren
			For i = 1 To F_SPP_main.DataGrid_KAufbau.RowCount
				For se = 1 To F_SPP_main.DataGrid_KAufbau.ColumnCount
					F_SPP_main.DataGrid_KAufbau.Rows(i - 1).Cells(se - 1).ReadOnly = True
				Next
			Next
			F_SPP_main.DataGrid_Schichtenverbund.Enabled = True
			For i = 1 To F_SPP_main.DataGrid_Schichtenverbund.RowCount
				F_SPP_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).ReadOnly = True
			Next
			' The thickness text box gets column 5 of the second-to-last row divided by 10, the
			' inverse of the factor 10 in VELLATO_Konstruktion_uebernehmen.
			F_SPP_main.TextBox_Dicke_OBB.Text = SPP_Aufbau(SPP_Aufbau(0, 0) - 1, 5) / 10
			Call VELLATO_Bef_Aufbau_darstellen(1, F_SPP_main)
			' Subschichtenaufbau eintragen
			' Neue Datagrids erzeugen
			F_SPP_main.DataGrid_Subschichten.RowCount = 0
			' The sublayer grid is rebuilt from SPP_Aufbau: cell 0 gets the row number and cells 1
			' to 6 take columns 2 to 7.
			F_SPP_main.DataGrid_Subschichten.RowCount = SPP_Aufbau(0, 0)
			For i = 1 To SPP_Aufbau(0, 0)
				F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value = i
				For se = 2 To 7
					F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(se - 1).Value = SPP_Aufbau(i, se)
				Next
				Dim temp_Bez As String
				temp_Bez = F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
				F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Bez)
				' As in the layer grid, a zero thickness is shown as an empty cell.
				If F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = 0 Then F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = ""
			Next
			F_SPP_main.DataGrid_Subschichten.Enabled = True
			' Zellen sperren
			For i = 1 To F_SPP_main.DataGrid_Subschichten.RowCount
				For se = 1 To F_SPP_main.DataGrid_Subschichten.ColumnCount
					F_SPP_main.DataGrid_Subschichten.Rows(i - 1).Cells(se - 1).ReadOnly = True
				Next
			Next
		End If
	End Sub
End Module
