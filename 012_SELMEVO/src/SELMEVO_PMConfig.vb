' Manages a table of testing-device configurations held in two shared arrays. VA_PM_config has one
' row per configuration (name in column 1, settings in 2 to 11), and its row 0 is a header: column
' 0 holds the count, and columns 4, 5 and 6 receive the storage index, the name and the row number
' of the configuration in use. VA_PM_config_Zuordnung holds 20 two-value slots per configuration.
' Each routine opens modal dialogs and continues only when the shared Prog_Abfrage flag equals 1
' afterwards. Editing, adding and copying all fill a row through VA_PM_Config_uebernehmen and then
' save with VA_config_speichern followed by VA_config_Zuord_speichern.
Imports AD_0.Mod_0
Imports AD_0.Mod_2
Imports AD_0.Mod_5
Imports AD_0.Func_2
Imports AD_DatVerw
Imports AD_Error.Error_Handler
Imports AD_MatLib1.Mat_Lib_1
Imports SELMEVO.SELMEVO_DatV
Imports System.Windows.Forms
Imports SELMEVO.SELMEVO

Module SELMEVO_PMConfig

	''' <summary>
	''' Shows the configuration selection dialog and sets temp_Error to 1 unless it was confirmed;
	''' on confirmation temp_Error keeps the caller's value.
	''' </summary>
	Public Sub VA_PM_Config_Auswahl(ByRef temp_Error As Integer)

		Dim F_VA_PM_Config As New F_VA_PMConfig_
 
		' Cleared before every dialog so that a 1 left over from an earlier dialog cannot count as
		' confirmation.
		Prog_Abfrage = 0
		F_VA_PM_Config.ShowDialog() 

		If Prog_Abfrage <> 1 Then
			temp_Error = 1
			Exit Sub
		End If

	End Sub

	''' <summary>
	''' Edits an existing configuration in place. The name and the storage choice are locked, and
	''' the form values are written over the row given by header column 6.
	''' </summary>
	Public Sub VA_PM_Config_bearbeiten(ByRef temp_Error As Integer)
		'Konfiguration bearbeiten
		Dim F_VA_PM_Config_bearbeiten As New F_VA_PMConfig_bearbeiten_

		' Only language indices 1 and 2 set a title; any other index keeps the form's own text.
		If Prog_SPN_index = 1 Then	' deutsche Sprache
			F_VA_PM_Config_bearbeiten.Text = "Prüfmaschinenkonfiguration bearbeiten"
		ElseIf Prog_SPN_index = 2 Then	' englische Sprache
			F_VA_PM_Config_bearbeiten.Text = "Edit testing device configuration"
		End If

		'nicht veränderbare Steuerelemente
		F_VA_PM_Config_bearbeiten.Combo_PM_local_global.Enabled = False
		' Locking the name and the storage combo keeps the row's column 1 and its target store
		' unchanged during editing.
		F_VA_PM_Config_bearbeiten.TextBox_PM_Bez.ReadOnly = True

		'Konfiguration auswählen
		Prog_Abfrage = 0
		F_VA_PM_Config_bearbeiten.ShowDialog()

		If Prog_Abfrage <> 1 Then
			temp_Error = 1
			Exit Sub
		End If

		' Header column 6 is read after the dialog closes, so whatever it holds at that moment
		' decides which row is overwritten.
		Dim temp_config_Nr As Integer = VA_PM_config(0, 6)
		' Reset so that only the transfer's result decides whether anything is saved.
		temp_Error = 0

    	'Werte übernehmen
		VA_PM_Config_uebernehmen(F_VA_PM_Config_bearbeiten, temp_config_Nr, temp_Error)

		' Combo position 0 becomes storage 1, position 1 becomes storage 2. Both save calls use
		' the same temp_Error, so after them it holds the second call's result.
		If temp_Error = 0 Then
			'Konfiguration neu abspeichern
			
			Dim temp_local_global As Integer = F_VA_PM_Config_bearbeiten.Combo_PM_local_global.SelectedIndex + 1
			VA_config_speichern(temp_local_global, temp_Error)
			VA_config_Zuord_speichern(temp_local_global, temp_Error)

		End If

	End Sub

	''' <summary>
	''' Adds a configuration in two steps: a name dialog, then the editing dialog with name and
	''' storage unlocked. The target row is found by name or appended, then filled and saved.
	''' </summary>
	Public Sub VA_PM_Config_hinzufuegen(ByRef temp_Error As Integer)
		'Konfiguration hinzufügen
		Dim F_VA_PM_Config_bearbeiten As New F_VA_PMConfig_bearbeiten_
		Dim F_VA_PM_Config_neu As New F_VA_neu_
		Dim F_VA_PM_Hinweis As New F_VA_Hinweis_
		
		Dim temp_bez As String
		Dim temp_config_Nr As Integer
		Dim temp_local_global As Integer

		If Prog_SPN_index = 1 Then	' deutsche Sprache
			F_VA_PM_Config_neu.Text = "Prüfmaschinenkonfiguration hinzufügen"
			F_VA_PM_Config_neu.Label_Bez.Text = "Bezeichnung:"
		ElseIf Prog_SPN_index = 2 Then	' englische Sprache
			F_VA_PM_Config_neu.Text = "Add testing device configuration"
			F_VA_PM_Config_neu.Label_Bez.Text = "Name:"
		End If
		
		'Name eingeben
		Prog_Abfrage = 0
		' Cancelling this first dialog returns with temp_Error 0, while a cancel in the later
		' dialogs returns 1.
		F_VA_PM_Config_neu.ShowDialog()
		
		If Prog_Abfrage <> 1 Then
			temp_Error = 0
			Exit Sub
		End If

		temp_bez = F_VA_PM_Config_neu.TextBox_Bez.Text
		F_VA_PM_Config_neu.Close()
		' The first name is placed in header column 5 before the editing dialog opens.
		VA_PM_config(0, 5) = temp_bez

		'Konfiguration suchen
		If Prog_SPN_index = 1 Then	' deutsche Sprache
			F_VA_PM_Config_bearbeiten.Text = "Prüfmaschinenkonfiguration hinzufügen"
		ElseIf Prog_SPN_index = 2 Then	' englische Sprache
			F_VA_PM_Config_bearbeiten.Text = "Add testing device configuration"
		End If

		'veränderbare Steuerelemente
		F_VA_PM_Config_bearbeiten.Combo_PM_local_global.Enabled = True
		F_VA_PM_Config_bearbeiten.TextBox_PM_Bez.ReadOnly = False

		'Konfiguration auswählen
		Prog_Abfrage = 0
		F_VA_PM_Config_bearbeiten.ShowDialog()
		If Prog_Abfrage <> 1 Then
			temp_Error = 1
			Exit Sub
		End If

		' The name is read again from the editing form, so a name changed there replaces the one
		' from the first dialog.
		temp_bez = F_VA_PM_Config_bearbeiten.TextBox_PM_Bez.Text
		temp_local_global = F_VA_PM_Config_bearbeiten.Combo_PM_local_global.SelectedIndex + 1

		' When the chosen store differs from the one recorded in header column 4, its arrays are
		' loaded first. If loading reports an error, an empty table with count 1 is built, and row
		' 1 becomes the target without any name search.
		If VA_PM_config(0, 4) <> temp_local_global Then
			VA_config_oeffnen(temp_local_global, temp_Error)
			VA_config_Zuord_oeffnen(temp_local_global, temp_Error)
			If temp_Error <> 0 Then
				temp_config_Nr = 1
				ReDim VA_PM_config(1, 11)
				ReDim VA_PM_config_Zuordnung(1, 20, 2)

				VA_PM_config(0, 0) = 1
				' Cleared so that the failed load does not stop the steps that follow.
				temp_Error = 0
			Else
				temp_config_Nr = 0
			End If
		Else
			temp_config_Nr = 0
		End If

		If temp_config_Nr = 0 Then
			Dim temp_Nr As Object

			' An empty count cell is treated as 0, so the search loop below does not run.
			If VA_PM_config(0, 0) = Nothing Then VA_PM_config(0, 0) = 0

			' Exact, linear name search on column 1. The first matching row wins, so later rows
			' with the same name are never chosen.
			For temp_Nr = 1 To VA_PM_config(0, 0) Step 1
				If VA_PM_config(temp_Nr, 1) = temp_bez Then
					temp_config_Nr = temp_Nr
					Exit For
				End If
			Next temp_Nr

			' A match is overwritten in place, but only after the warning dialog is confirmed;
			' cancelling returns 1 and changes nothing.
			If temp_config_Nr <> 0 Then
				If Prog_SPN_index = 1 Then	' deutsche Sprache
					F_VA_PM_Hinweis.TextBox.Text = "Die Prüfmaschinenkonfiguration: " & temp_bez & " existiert bereits! Mit OK werden sämtliche Daten überschrieben!"
				ElseIf Prog_SPN_index = 2 Then	' englische Sprache
					F_VA_PM_Hinweis.TextBox.Text = "The testing device configuration: " & temp_bez & " already exists! With OK all data will be deleted!"
				End If
				Prog_Abfrage = 0
				F_VA_PM_Hinweis.ShowDialog()
				If Prog_Abfrage <> 1 Then
					temp_Error = 1
					Exit Sub
				End If

			Else
				' No match, so the table grows by one row. ReDim without Preserve empties an
				' array, which is why both arrays are copied to temporaries first and copied back
				' afterwards.
				Dim VA_PM_Config_temp(,) As Object
				Dim VA_PM_Config_Zord_temp(,,) As Object
				Dim Anz_VA_PM_temp As Integer
				Dim nr_1 As Integer

				' Example: a count of 3 gives 4. Rows 1 to 3 are carried over, and row 4 stays
				' empty and becomes the new configuration.
				Anz_VA_PM_temp = VA_PM_config(0, 0) + 1

				ReDim VA_PM_Config_temp(Anz_VA_PM_temp, 11)
				ReDim VA_PM_Config_Zord_temp(Anz_VA_PM_temp, 20, 2)
				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 11 Step 1
						VA_PM_Config_temp(nr_1, nr_2) = VA_PM_config(nr_1, nr_2)
					Next
				Next
				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 20 Step 1
						VA_PM_Config_Zord_temp(nr_1, nr_2, 1) = VA_PM_config_Zuordnung(nr_1, nr_2, 1)
						VA_PM_Config_Zord_temp(nr_1, nr_2, 2) = VA_PM_config_Zuordnung(nr_1, nr_2, 2)
					Next
				Next
				VA_PM_Config_temp(0, 0) = VA_PM_config(0, 0)
				VA_PM_Config_temp(0, 1) = VA_PM_config(0, 1)
				VA_PM_Config_temp(0, 2) = VA_PM_config(0, 2)
				VA_PM_Config_temp(0, 3) = VA_PM_config(0, 3)

				' Header columns 0 to 3 are restored below. Columns 4 to 6 are not copied; they
				' are written again after a successful transfer.
				ReDim VA_PM_config(Anz_VA_PM_temp, 11)
				ReDim VA_PM_config_Zuordnung(Anz_VA_PM_temp, 20, 2)

				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 11 Step 1
						VA_PM_config(nr_1, nr_2) = VA_PM_Config_temp(nr_1, nr_2)
					Next
				Next
				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 20 Step 1
						VA_PM_config_Zuordnung(nr_1, nr_2, 1) = VA_PM_Config_Zord_temp(nr_1, nr_2, 1)
						VA_PM_config_Zuordnung(nr_1, nr_2, 2) = VA_PM_Config_Zord_temp(nr_1, nr_2, 2)
					Next
				Next
				VA_PM_config(0, 0) = Anz_VA_PM_temp
				VA_PM_config(0, 1) = VA_PM_Config_temp(0, 1)
				VA_PM_config(0, 2) = VA_PM_Config_temp(0, 2)
				VA_PM_config(0, 3) = VA_PM_Config_temp(0, 3)
				temp_config_Nr = Anz_VA_PM_temp
			End If
		End If

		' The name goes into column 1 before the transfer fills columns 2 to 11 of the same row.
		VA_PM_config(temp_config_Nr, 1) = temp_bez

		temp_Error = 0

		'Werte übernehmen
		VA_PM_Config_uebernehmen(F_VA_PM_Config_bearbeiten, temp_config_Nr, temp_Error)

		' Header columns 4 to 6 record the storage, name and row for later edits and deletes, and
		' are saved only when the transfer succeeded.
		If temp_Error = 0 Then
			VA_PM_config(0, 4) = temp_local_global
			VA_PM_config(0, 5) = temp_bez
			VA_PM_config(0, 6) = temp_config_Nr

			VA_config_speichern(temp_local_global, temp_Error)
			VA_config_Zuord_speichern(temp_local_global, temp_Error)
		End If

	End Sub

	''' <summary>
	''' Deletes the configuration named in header column 5 from the store in header column 4 after a
	''' confirmation dialog, then saves both arrays to that store.
	''' </summary>
	Public Sub VA_PM_Config_loeschen(ByRef temp_Error As Integer)
		Dim F_VA_PM_Hinweis As New F_VA_Hinweis_

		' Storage, name and row are read before the arrays are reallocated, because the
		' reallocation clears the header.
		Dim temp_local_global As Integer = VA_PM_config(0, 4)
		Dim temp_bez As String = VA_PM_config(0, 5)
		Dim temp_config_Nr As Integer = VA_PM_config(0, 6)

		If Prog_SPN_index = 1 Then	' deutsche Sprache
			F_VA_PM_Hinweis.TextBox.Text = "Soll die Prüfmaschinenkonfiguration: " & temp_bez & " endgültig gelöscht werden ?"
		ElseIf Prog_SPN_index = 2 Then	' englische Sprache
			F_VA_PM_Hinweis.TextBox.Text = "Should the testing device configuration: " & temp_bez & " be deleted?"
		End If

		Prog_Abfrage = 0
		F_VA_PM_Hinweis.ShowDialog()

		If Prog_Abfrage <> 1 Then
			temp_Error = 1
			Exit Sub
		End If

		Dim VA_PM_Config_temp(,) As Object
		Dim VA_PM_Config_Zord_temp(,,) As Object
		Dim Anz_VA_PM_temp As Integer
		Dim nr_1 As Integer
		Dim nr_2 As Integer

		Anz_VA_PM_temp = VA_PM_config(0, 0)

		' A full snapshot, header included, because the ReDim below empties both arrays.
		ReDim VA_PM_Config_temp(Anz_VA_PM_temp, 11)
		ReDim VA_PM_Config_Zord_temp(Anz_VA_PM_temp, 20, 2)

		For nr_1 = 1 To Anz_VA_PM_temp Step 1
			For nr_2 = 1 To 11 Step 1
				VA_PM_Config_temp(nr_1, nr_2) = VA_PM_config(nr_1, nr_2)
			Next
		Next
		For nr_1 = 1 To Anz_VA_PM_temp Step 1
			For nr_2 = 1 To 20 Step 1
				VA_PM_Config_Zord_temp(nr_1, nr_2, 1) = VA_PM_config_Zuordnung(nr_1, nr_2, 1)
				VA_PM_Config_Zord_temp(nr_1, nr_2, 2) = VA_PM_config_Zuordnung(nr_1, nr_2, 2)
			Next
		Next
		VA_PM_Config_temp(0, 0) = VA_PM_config(0, 0)
		VA_PM_Config_temp(0, 1) = VA_PM_config(0, 1)
		VA_PM_Config_temp(0, 2) = VA_PM_config(0, 2)
		VA_PM_Config_temp(0, 3) = VA_PM_config(0, 3)

		' The arrays shrink by exactly one row, whatever the number of rows that carry the name.
		ReDim VA_PM_config(Anz_VA_PM_temp - 1, 11)
		ReDim VA_PM_config_Zuordnung(Anz_VA_PM_temp - 1, 20, 2)

		' The loop still runs over the old count taken from the snapshot.
		VA_PM_config(0, 0) = Anz_VA_PM_temp - 1
		' Reused as a write cursor that packs the kept rows toward row 1 in their old order.
		' Example: rows A, B, C with B deleted give A in row 1 and C in row 2, and the Zuordnung
		' slots move with their rows.
		Anz_VA_PM_temp = 0
		Dim temp_Nr As Object
		For temp_Nr = 1 To VA_PM_Config_temp(0, 0) Step 1
			If temp_bez <> VA_PM_Config_temp(temp_Nr, 1) Then
				Anz_VA_PM_temp = Anz_VA_PM_temp + 1
				For nr_2 = 1 To 11 Step 1
					VA_PM_config(Anz_VA_PM_temp, nr_2) = VA_PM_Config_temp(temp_Nr, nr_2)
				Next
				For nr_2 = 1 To 20 Step 1
					VA_PM_config_Zuordnung(Anz_VA_PM_temp, nr_2, 1) = VA_PM_Config_Zord_temp(temp_Nr, nr_2, 1)
					VA_PM_config_Zuordnung(Anz_VA_PM_temp, nr_2, 2) = VA_PM_Config_Zord_temp(temp_Nr, nr_2, 2)
				Next
			End If
		Next
		' Header column 1 carries over unchanged.
		VA_PM_config(0, 1) = VA_PM_Config_temp(0, 1)
		' Header columns 2 and 3 are kept only while the old column 3 does not exceed the new
		' count; otherwise both are cleared.
		If VA_PM_Config_temp(0, 3) > VA_PM_config(0, 0) Then
			VA_PM_config(0, 2) = Nothing
			VA_PM_config(0, 3) = Nothing
		Else
			VA_PM_config(0, 2) = VA_PM_Config_temp(0, 2)
			VA_PM_config(0, 3) = VA_PM_Config_temp(0, 3)
		End If

		' The smaller table is written back to the store recorded in header column 4.
		VA_config_speichern(temp_local_global, temp_Error)
		VA_config_Zuord_speichern(temp_local_global, temp_Error)

	End Sub

	''' <summary>
	''' Copies a configuration under a new name, following the same steps as adding. The search runs
	''' without the empty-count guard. Header columns 4 to 6 are written and both saves run without
	''' checking the transfer's temp_Error.
	''' </summary>
	Public Sub VA_PM_Config_kopieren(ByRef temp_Error As Integer)
		'Konfiguration kopieren
		Dim F_VA_PM_Config_bearbeiten As New F_VA_PMConfig_bearbeiten_
		Dim F_VA_PM_Config_neu As New F_VA_neu_
		Dim F_VA_PM_Hinweis As New F_VA_Hinweis_
		
		Dim temp_bez As String
		Dim temp_config_Nr As Integer
		Dim temp_local_global As Integer

		If Prog_SPN_index = 1 Then	' deutsche Sprache
			F_VA_PM_Config_neu.Text = "Prüfmaschinenkonfiguration kopieren"
			F_VA_PM_Config_neu.Label_Bez.Text = "Bezeichnung:"
		ElseIf Prog_SPN_index = 2 Then	' englische Sprache
			F_VA_PM_Config_neu.Text = "Copy testing device configuration"
			F_VA_PM_Config_neu.Label_Bez.Text = "Name:"
		End If
		
		'Name eingeben
		Prog_Abfrage = 0
		F_VA_PM_Config_neu.ShowDialog()
		
		If Prog_Abfrage <> 1 Then
			' Cancelling the name dialog returns 0; cancelling either later dialog returns 1.
			temp_Error = 0
			Exit Sub
		End If

		temp_bez = F_VA_PM_Config_neu.TextBox_Bez.Text
		VA_PM_config(0, 5) = temp_bez
		F_VA_PM_Config_neu.Close()

		'Konfiguration suchen
		If Prog_SPN_index = 1 Then	' deutsche Sprache
			F_VA_PM_Config_bearbeiten.Text = "Prüfmaschinenkonfiguration kopieren"
		ElseIf Prog_SPN_index = 2 Then	' englische Sprache
			F_VA_PM_Config_bearbeiten.Text = "Copy testing device configuration"
		End If

		'veränderbare Steuerelemente
		F_VA_PM_Config_bearbeiten.Combo_PM_local_global.Enabled = True
		F_VA_PM_Config_bearbeiten.TextBox_PM_Bez.ReadOnly = False

		'Konfiguration auswählen
		Prog_Abfrage = 0
		F_VA_PM_Config_bearbeiten.ShowDialog()
		If Prog_Abfrage <> 1 Then
			temp_Error = 1
			Exit Sub
		End If
		
		temp_bez = F_VA_PM_Config_bearbeiten.TextBox_PM_Bez.Text
		temp_local_global = F_VA_PM_Config_bearbeiten.Combo_PM_local_global.SelectedIndex + 1

		' Same store switch as when adding: a failed load leaves a fresh one-row table with row 1
		' as the target.
		If VA_PM_config(0, 4) <> temp_local_global Then
			VA_config_oeffnen(temp_local_global, temp_Error)
			VA_config_Zuord_oeffnen(temp_local_global, temp_Error)
			If temp_Error <> 0 Then
				temp_config_Nr = 1
				ReDim VA_PM_config(1, 11)
				ReDim VA_PM_config_Zuordnung(1, 20, 2)

				VA_PM_config(0, 0) = 1
				temp_Error = 0
			Else
				temp_config_Nr = 0
			End If
		Else
			temp_config_Nr = 0
		End If


		If temp_config_Nr = 0 Then
			Dim temp_Nr As Object

			' The count in header column 0 is used as stored; nothing replaces an empty value
			' here.
			For temp_Nr = 1 To VA_PM_config(0, 0) Step 1
				If VA_PM_config(temp_Nr, 1) = temp_bez Then
					temp_config_Nr = temp_Nr
					Exit For
				End If
			Next temp_Nr

			' An existing name is overwritten in place once the warning dialog is confirmed.
			If temp_config_Nr <> 0 Then
				If Prog_SPN_index = 1 Then	' deutsche Sprache
					F_VA_PM_Hinweis.TextBox.Text = "Die Prüfmaschinenkonfiguration: " & temp_bez & " existiert bereits! Mit OK werden sämtliche Daten überschrieben!"
				ElseIf Prog_SPN_index = 2 Then	' englische Sprache
					F_VA_PM_Hinweis.TextBox.Text = "The testing device configuration: " & temp_bez & " already exists! With OK all data will be deleted!"
				End If
				Prog_Abfrage = 0
				F_VA_PM_Hinweis.ShowDialog()
				If Prog_Abfrage <> 1 Then
					temp_Error = 1
					Exit Sub
				End If

			Else
				' The row is appended in the same copy-out, reallocate, copy-back way as when
				' adding.
				Dim VA_PM_Config_temp(,) As Object
				Dim VA_PM_Config_Zord_temp(,,) As Object
				Dim Anz_VA_PM_temp As Integer
				Dim nr_1 As Integer

				Anz_VA_PM_temp = VA_PM_config(0, 0) + 1

				ReDim VA_PM_Config_temp(Anz_VA_PM_temp, 11)
				ReDim VA_PM_Config_Zord_temp(Anz_VA_PM_temp, 20, 2)
				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 11 Step 1
						VA_PM_Config_temp(nr_1, nr_2) = VA_PM_config(nr_1, nr_2)
					Next
				Next
				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 20 Step 1
						VA_PM_Config_Zord_temp(nr_1, nr_2, 1) = VA_PM_config_Zuordnung(nr_1, nr_2, 1)
						VA_PM_Config_Zord_temp(nr_1, nr_2, 2) = VA_PM_config_Zuordnung(nr_1, nr_2, 2)
					Next
				Next
				VA_PM_Config_temp(0, 0) = VA_PM_config(0, 0)
				VA_PM_Config_temp(0, 1) = VA_PM_config(0, 1)
				VA_PM_Config_temp(0, 2) = VA_PM_config(0, 2)
				VA_PM_Config_temp(0, 3) = VA_PM_config(0, 3)

				ReDim VA_PM_config(Anz_VA_PM_temp, 11)
				ReDim VA_PM_config_Zuordnung(Anz_VA_PM_temp, 20, 2)

				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 11 Step 1
						VA_PM_config(nr_1, nr_2) = VA_PM_Config_temp(nr_1, nr_2)
					Next
				Next
				For nr_1 = 1 To Anz_VA_PM_temp - 1 Step 1
					Dim nr_2 As Integer
					For nr_2 = 1 To 20 Step 1
						VA_PM_config_Zuordnung(nr_1, nr_2, 1) = VA_PM_Config_Zord_temp(nr_1, nr_2, 1)
						VA_PM_config_Zuordnung(nr_1, nr_2, 2) = VA_PM_Config_Zord_temp(nr_1, nr_2, 2)
					Next
				Next
				VA_PM_config(0, 0) = Anz_VA_PM_temp
				VA_PM_config(0, 1) = VA_PM_Config_temp(0, 1)
				VA_PM_config(0, 2) = VA_PM_Config_temp(0, 2)
				VA_PM_config(0, 3) = VA_PM_Config_temp(0, 3)
				temp_config_Nr = Anz_VA_PM_temp
			End If
		End If

		' The new name is written before the transfer fills the rest of the row.
		VA_PM_config(temp_config_Nr, 1) = temp_bez

		'Werte übernehmen
		VA_PM_Config_uebernehmen(F_VA_PM_Config_bearbeiten, temp_config_Nr, temp_Error)

		' Set after the transfer whatever temp_Error it returned.
		VA_PM_config(0, 4) = temp_local_global
		VA_PM_config(0, 5) = temp_bez
		VA_PM_config(0, 6) = temp_config_Nr

		VA_config_speichern(temp_local_global, temp_Error)
		VA_config_Zuord_speichern(temp_local_global, temp_Error)

	End Sub

	''' <summary>
	''' Writes the editing form into row temp_config_Nr of both arrays. The settings go into columns
	''' 2 to 11. Grid rows are then read one after another with the running cursor temp_Cell_spalte,
	''' and each grid row gives a slot its cell 2 and cell 3 values. The callers must have sized the
	''' arrays so that this row exists.
	''' </summary>
	Public Sub VA_PM_Config_uebernehmen(ByVal F_VA_PMConfig_bearbeiten As F_VA_PMConfig_bearbeiten_, ByVal temp_config_Nr As Integer, ByRef temp_Error As Integer)
		'Konfiguration neu hinzufügen, bearbeiten, kopieren
		Dim temp_config(8) As Object
		Dim temp_Cell_spalte As Integer
		Dim nr_1 As Integer
		'alle Zuordnungen zurücksetzen
		For nr_1 = 1 To 20 Step 1
			' Every slot starts as value 0 and value 1, so slots not filled by the chosen modes
			' keep these defaults and no earlier data remains.
			VA_PM_config_Zuordnung(temp_config_Nr, nr_1, 1) = 0
			VA_PM_config_Zuordnung(temp_config_Nr, nr_1, 2) = 1
		Next

		'Konfiguration lesen
		VA_PM_config(temp_config_Nr, 2) = F_VA_PMConfig_bearbeiten.VA_PM_TZei_combo.SelectedIndex + 1
		' Combo settings are stored as position plus one, so the first entry is 1 and no selection
		' (-1) gives 0. Text fields are converted with Str2Val.
		VA_PM_config(temp_config_Nr, 3) = Str2Val(F_VA_PMConfig_bearbeiten.VA_PM_DaZ_txt.Text)
		VA_PM_config(temp_config_Nr, 4) = Str2Val(F_VA_PMConfig_bearbeiten.VA_PM_ASp_txt.Text)
		VA_PM_config(temp_config_Nr, 5) = F_VA_PMConfig_bearbeiten.VA_PM_vert_combo.SelectedIndex + 1
		VA_PM_config(temp_config_Nr, 6) = Str2Val(F_VA_PMConfig_bearbeiten.VA_PM_vert_txt.Text)
		VA_PM_config(temp_config_Nr, 7) = F_VA_PMConfig_bearbeiten.VA_PM_horiz_combo.SelectedIndex + 1
		VA_PM_config(temp_config_Nr, 8) = Str2Val(F_VA_PMConfig_bearbeiten.VA_PM_horiz_txt.Text)
		If F_VA_PMConfig_bearbeiten.VA_PM_Wille_check.Checked = True Then
			VA_PM_config(temp_config_Nr, 9) = 1
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid_Wille
				' With the option checked, the values come from cell 1 of the first two rows of
				' the second grid; unchecked, columns 9 to 11 are all zero.
				VA_PM_config(temp_config_Nr, 10) = Str2Val(CStr(.Rows(0).Cells(1).Value))
				VA_PM_config(temp_config_Nr, 11) = Str2Val(CStr(.Rows(1).Cells(1).Value))
			End With
		Else
			VA_PM_config(temp_config_Nr, 9) = 0
			VA_PM_config(temp_config_Nr, 10) = 0
			VA_PM_config(temp_config_Nr, 11) = 0
		End If

		' The first four grid rows (0 to 3) always fill slots 1 to 4.
		With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
			'Kraftmessdose
			VA_PM_config_Zuordnung(temp_config_Nr, 1, 1) = Str2Val(CStr(.Rows(0).Cells(2).Value))
			VA_PM_config_Zuordnung(temp_config_Nr, 1, 2) = Str2Val(CStr(.Rows(0).Cells(3).Value))
			'Weggeber1
			VA_PM_config_Zuordnung(temp_config_Nr, 2, 1) = Str2Val(CStr(.Rows(1).Cells(2).Value))
			VA_PM_config_Zuordnung(temp_config_Nr, 2, 2) = Str2Val(CStr(.Rows(1).Cells(3).Value))
			'Weggeber2
			VA_PM_config_Zuordnung(temp_config_Nr, 3, 1) = Str2Val(CStr(.Rows(2).Cells(2).Value))
			VA_PM_config_Zuordnung(temp_config_Nr, 3, 2) = Str2Val(CStr(.Rows(2).Cells(3).Value))
			'Weggeber3
			VA_PM_config_Zuordnung(temp_config_Nr, 4, 1) = Str2Val(CStr(.Rows(3).Cells(2).Value))
			VA_PM_config_Zuordnung(temp_config_Nr, 4, 2) = Str2Val(CStr(.Rows(3).Cells(3).Value))
		End With

		' Four grid rows are already used. Each block below raises the cursor before reading row
		' cursor minus one, so the first variable row read is row 4.
		temp_Cell_spalte = 4

		'Vertiefer
		temp_config(5) = F_VA_PMConfig_bearbeiten.VA_PM_vert_combo.SelectedIndex + 1
		' Vertical mode 1 reads seven rows: slot 5 from row 4, then slots 15 to 20 from rows 5 to
		' 10, leaving the cursor at 11.
		If temp_config(5) = 1 Then
			temp_Cell_spalte = temp_Cell_spalte + 1
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				VA_PM_config_Zuordnung(temp_config_Nr, 5, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
				VA_PM_config_Zuordnung(temp_config_Nr, 5, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				For nr_1 = 1 To 6 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If
		' Modes 2 and 4 read two rows into slots 15 and 16.
		If temp_config(5) = 2 Or temp_config(5) = 4 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				For nr_1 = 1 To 2 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If
		' Modes 3 and 5 read three rows into slots 15 to 17.
		If temp_config(5) = 3 Or temp_config(5) = 5 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				For nr_1 = 1 To 3 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If
		' Mode 6 reads four rows, in the order slot 5, slot 17, slot 15, slot 16. The grid rows
		' must follow that order.
		If temp_config(5) = 6 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				temp_Cell_spalte = temp_Cell_spalte + 1
				VA_PM_config_Zuordnung(temp_config_Nr, 5, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
				VA_PM_config_Zuordnung(temp_config_Nr, 5, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				temp_Cell_spalte = temp_Cell_spalte + 1
				VA_PM_config_Zuordnung(temp_config_Nr, 17, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
				VA_PM_config_Zuordnung(temp_config_Nr, 17, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				For nr_1 = 1 To 2 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If

		' Mode 7 reads four rows into slots 15 to 18. Any other vertical value reads no rows and
		' leaves the cursor at 4.
		If temp_config(5) = 7 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				For nr_1 = 1 To 4 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 14 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If
		'Querhaupt
		temp_config(7) = F_VA_PMConfig_bearbeiten.VA_PM_horiz_combo.SelectedIndex + 1
		' Horizontal rows follow directly after the vertical ones. Example: vertical mode 2 uses
		' rows 4 and 5, so horizontal mode 1 fills slots 6 to 14 from rows 6 to 14.
		If temp_config(7) = 1 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				For nr_1 = 1 To 9 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If
		' Modes 2 and 4 fill slots 6 and 7.
		If temp_config(7) = 2 Or temp_config(7) = 4 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				For nr_1 = 1 To 2 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If
		' Modes 3 and 5 fill slots 6 to 8.
		If temp_config(7) = 3 Or temp_config(7) = 5 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				For nr_1 = 1 To 3 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If
		' Mode 6 fills slots 6 and 7. Any other horizontal value reads nothing, so slots 6 to 14
		' keep their defaults.
		If temp_config(7) = 6 Then
			With F_VA_PMConfig_bearbeiten.VA_PM_DataGrid
				For nr_1 = 1 To 2 Step 1
					temp_Cell_spalte = temp_Cell_spalte + 1
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 1) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(2).Value))
					VA_PM_config_Zuordnung(temp_config_Nr, 5 + nr_1, 2) = Str2Val(CStr(.Rows(temp_Cell_spalte - 1).Cells(3).Value))
				Next
			End With
		End If

	End Sub

End Module
