' Cuts the raw measurement table VA_MWD_Rohdaten down to the load cycles from VA_MWD_Para(3) to
' VA_MWD_Para(4) and writes them into VA_MWD_Daten. In both tables, row 0 column 0 holds the row
' count. Time is shifted so it starts at zero, and columns 2 to 5 are copied unchanged. Column 6
' becomes a force value and column 7 a travel value, each built from several raw channels as the
' active VA_PM_config row selects. Both derived columns are then shifted toward zero when all
' their values share a sign, and a missing start cycle is reported through temp_error.
Imports System.Diagnostics.Eventing.Reader
Imports AD_0.Mod_0
Imports AD_0.Mod_5


Partial Module SELMEVO_Daten


	'########################################################################
	'Subs und Funktionen für die Verarbeitung der Messwertdaten
	'########################################################################
	Sub VA_MWD_Daten_aufbereiten_multi(ByRef temp_error As Integer)
		Dim b(3) As Double
		Dim c(3) As Double
		Dim maxwert As Double
		Dim minwert As Double
		Dim minpos As Double
		Dim maxpos As Double

		Dim i As Long
		Dim a As Long
		Dim hilf As Double
		Dim temp_PMx As Integer

		'###################################################################
		'#Daten in VA_MWD_Rohdaten
		'#Aufbereitete Daten nach VA_MWD_Daten pumpen
		'###################################################################
		'Prüfung ob Lastwechselbereich vorhanden ist

		i = 0
		' Looks for a row whose cycle in column 2 equals the start cycle exactly, so a range that
		' starts between recorded cycles is rejected.
		For x = 1 To VA_MWD_Rohdaten(0, 0)
			a = VA_MWD_Rohdaten(x, 2)
			If a = VA_MWD_Para(3) Then
				i = 1
				Exit For
			End If
		Next
		' Without the start cycle the user gets a message in the language chosen by
		' Prog_SPN_index, temp_error becomes 1, and VA_MWD_Daten is left unchanged.
		If i = 0 Then
			If Prog_SPN_index = 1 Then
				MessageBox.Show("Lastwechselbereich in Messdaten nicht gefunden!")
			End If
			If Prog_SPN_index = 2 Then
				MessageBox.Show("Load cycle range not found!")
			End If
			temp_error = 1
			Exit Sub
		End If

		'Lastwechselanzahl bestimmung
		a = 0
		' The first pass counts rows whose cycle lies in VA_MWD_Para(3) to VA_MWD_Para(4),
		' inclusive, to size VA_MWD_Daten. At the first such row hilf takes its time, so output
		' time starts at zero.
		For x = 1 To VA_MWD_Rohdaten(0, 0)
			i = VA_MWD_Rohdaten(x, 2)
			If i >= VA_MWD_Para(3) And i <= VA_MWD_Para(4) Then
				a = a + 1

				'Zeitkorrektur bestimmen
				If a = 1 Then hilf = VA_MWD_Rohdaten(x, 1)

			End If
		Next

		' Rows 1 to a hold the data and row 0 column 0 carries the count, the same layout as
		' VA_MWD_Rohdaten.
		ReDim VA_MWD_Daten(a, 7)
		VA_MWD_Daten(0, 0) = a

		' Row 0 column 3 of VA_PM_config picks the configuration row whose columns 5 and 7 decide
		' how travel and force are combined below.
		temp_PMx = VA_PM_config(0, 3)


		a = 0
		For x = 1 To VA_MWD_Rohdaten(0, 0)
			i = VA_MWD_Rohdaten(x, 2)
			' The fill pass stops at the first row past the end cycle, so in-range rows are taken
			' only up to that point.
			If i > VA_MWD_Para(4) Then Exit For
			If i >= VA_MWD_Para(3) And i <= VA_MWD_Para(4) Then
				a = a + 1

				'Zeitkorrektur
				VA_MWD_Daten(a, 1) = VA_MWD_Rohdaten(x, 1) - hilf
				'LW
				VA_MWD_Daten(a, 2) = VA_MWD_Rohdaten(x, 2)
				'ABFallbedingung
				VA_MWD_Daten(a, 3) = VA_MWD_Rohdaten(x, 3)

				VA_MWD_Daten(a, 4) = VA_MWD_Rohdaten(x, 4)

				VA_MWD_Daten(a, 5) = VA_MWD_Rohdaten(x, 5)

				'Scherkraft übertragen
				If VA_AWG_config(1, 2) <> 5 Then
					'Generator Position
					If VA_PM_config(temp_PMx, 7) = 1 Then

						' Raw columns 6 to 14 are summed in three groups of three and the group
						' sums are averaged, which is the total of all nine divided by 3; nine
						' channels of 1.0 give 3.0.
						b(1) = 0
						For m = 1 To 3
							b(1) = b(1) + VA_MWD_Rohdaten(x, 5 + m)
						Next
						b(2) = 0
						For m = 4 To 6
							b(2) = b(2) + VA_MWD_Rohdaten(x, 5 + m)
						Next
						b(3) = 0
						For m = 7 To 9
							b(3) = b(3) + VA_MWD_Rohdaten(x, 5 + m)
						Next

						VA_MWD_Daten(a, 6) = (b(1) + b(2) + b(3)) / 3

					End If
					'Generator Last 1 oder AMP1
					If VA_PM_config(temp_PMx, 7) = 2 _
					Or VA_PM_config(temp_PMx, 7) = 4 Then

						' When VA_AWG_config(1,2) is 1 the two channels are added, otherwise they
						' are averaged: 4 and 6 give 10 or 5.
						If VA_AWG_config(1, 2) = 1 Then
							VA_MWD_Daten(a, 6) = VA_MWD_Rohdaten(x, 6) + VA_MWD_Rohdaten(x, 7)
						Else
							VA_MWD_Daten(a, 6) = (VA_MWD_Rohdaten(x, 6) + VA_MWD_Rohdaten(x, 7)) / 2
						End If

					End If
					'Generator Last 1, Last 2 oder AMP1, AMP2
					If VA_PM_config(temp_PMx, 7) = 3 _
					Or VA_PM_config(temp_PMx, 7) = 5 Then
						VA_MWD_Daten(a, 6) = (VA_MWD_Rohdaten(x, 6) + VA_MWD_Rohdaten(x, 7) + VA_MWD_Rohdaten(x, 8)) / 3
					End If
					'Gen Stator-Rotor oder DMS RotStat
					If VA_PM_config(temp_PMx, 7) = 6 Then
						VA_MWD_Daten(a, 6) = (VA_MWD_Rohdaten(x, 6) + VA_MWD_Rohdaten(x, 7)) / 2
					End If
				End If

				'EMZ Geschwindigkeit übertragen
				If VA_PM_config(temp_PMx, 5) = 1 Then
					' Each term is the difference of two channels three columns apart (15−18,
					' 16−19, 17−20), and the three differences are averaged.
					c(1) = 0
					c(1) = VA_MWD_Rohdaten(x, 10 + 5) - VA_MWD_Rohdaten(x, 13 + 5)

					c(2) = 0
					c(2) = VA_MWD_Rohdaten(x, 11 + 5) - VA_MWD_Rohdaten(x, 14 + 5)

					c(3) = 0
					c(3) = VA_MWD_Rohdaten(x, 12 + 5) - VA_MWD_Rohdaten(x, 15 + 5)

					VA_MWD_Daten(a, 7) = (c(1) + c(2) + c(3)) / 3
				End If

				If VA_PM_config(temp_PMx, 5) = 2 _
				Or VA_PM_config(temp_PMx, 5) = 4 Then
					'Bewegung in Modul 4 bestimmen
					VA_MWD_Daten(a, 7) = (VA_MWD_Rohdaten(x, 10 + 5) + VA_MWD_Rohdaten(x, 11 + 5)) / 2
				End If

				If VA_PM_config(temp_PMx, 5) = 3 _
				Or VA_PM_config(temp_PMx, 5) = 5 Then
					'Bewegung in Modul 4 bestimmen
					VA_MWD_Daten(a, 7) = (VA_MWD_Rohdaten(x, 10 + 5) + VA_MWD_Rohdaten(x, 11 + 5) + VA_MWD_Rohdaten(x, 12 + 5)) / 3
				End If

				If VA_PM_config(temp_PMx, 5) = 6 Then
					'Bewegung in Modul 4 bestimmen
					VA_MWD_Daten(a, 7) = (VA_MWD_Rohdaten(x, 10 + 5) + VA_MWD_Rohdaten(x, 11 + 5)) / 2
				End If

				' The mean of columns 16 and 17 minus the mean of 18 and 19; 5 and 7 against 1 and
				' 3 give 6 − 2 = 4.
				If VA_PM_config(temp_PMx, 5) = 7 Then
					'Bewegung in Modul 4 bestimmen
					VA_MWD_Daten(a, 7) = (VA_MWD_Rohdaten(x, 11 + 5) + VA_MWD_Rohdaten(x, 12 + 5)) / 2 - (VA_MWD_Rohdaten(x, 13 + 5) + VA_MWD_Rohdaten(x, 14 + 5)) / 2
				End If
			End If
		Next

		'#####################################################################
		'#Nullung der Messwerte anpassen
		'#####################################################################
		'Kraft Nullung
		If VA_PM_config(temp_PMx, 7) <> 6 Then
			' Despite their names, maxwert ends as the smallest and minwert as the largest value
			' of column 6.
			maxwert = VA_MWD_Daten(1, 6)
			minwert = VA_MWD_Daten(1, 6)
			minpos = VA_MWD_Daten(1, 1)
			maxpos = VA_MWD_Daten(1, 1)

			For x = 1 To VA_MWD_Daten(0, 0)
				If maxwert > VA_MWD_Daten(x, 6) Then
					maxwert = VA_MWD_Daten(x, 6)
					minpos = VA_MWD_Daten(x, 1)
				End If
				If minwert < VA_MWD_Daten(x, 6) Then
					minwert = VA_MWD_Daten(x, 6)
					maxpos = VA_MWD_Daten(x, 1)
				End If
			Next

			' The offset is non-zero only when all values share a sign. Positive data drop by
			' their minimum and negative data by their maximum, so 2 to 10 becomes 0 to 8 and −10
			' to −3 becomes −7 to 0. Data crossing zero stay as they are.
			hilf = 0
			If maxwert > 0 And minwert > 0 Then hilf = maxwert
			If minwert < 0 And maxwert < 0 Then hilf = minwert

			For x = 1 To VA_MWD_Daten(0, 0)
				VA_MWD_Daten(x, 6) = VA_MWD_Daten(x, 6) - hilf
			Next
		End If

		'Wegnullung
		If VA_PM_config(temp_PMx, 5) <> 7 Then
			' Column 7 gets the same min/max search and sign rule as column 6, skipped for travel
			' modes 6 and 7.
			If VA_PM_config(temp_PMx, 5) <> 6 Then
				maxwert = VA_MWD_Daten(1, 7)
				minwert = VA_MWD_Daten(1, 7)
				minpos = VA_MWD_Daten(1, 1)
				maxpos = VA_MWD_Daten(1, 1)

				For x = 1 To VA_MWD_Daten(0, 0)
					If maxwert > VA_MWD_Daten(x, 7) Then
						maxwert = VA_MWD_Daten(x, 7)
						minpos = VA_MWD_Daten(x, 1)
					End If
					If minwert < VA_MWD_Daten(x, 7) Then
						minwert = VA_MWD_Daten(x, 7)
						maxpos = VA_MWD_Daten(x, 1)
					End If
				Next

				hilf = 0
				If maxwert > 0 And minwert > 0 Then hilf = maxwert
				If minwert < 0 And maxwert < 0 Then hilf = minwert

				For x = 1 To VA_MWD_Daten(0, 0)
					VA_MWD_Daten(x, 7) = VA_MWD_Daten(x, 7) - hilf
				Next
			End If
		End If

	End Sub


End Module
