' Edits two shared tables through modal dialogs: axle load collectives in H_ALK and
' surface-temperature (TOF/SFT) frequency distributions in H_T_ncT, each with routines to edit,
' add, delete and copy, plus a read-only display of the TG parameters. Both tables keep a header
' in slot 0: H_ALK(0,0,0) and H_T_ncT(0,0,0) hold the entry count, H_ALK(0,0,1) the largest level
' count, and each entry i keeps its name in (i,0,0) and its own level count in H_ALK(i,0,1) or
' H_T_ncT(i,1,0). The eight table routines find entries by comparing names, and most of them
' refuse low protected indices. They continue past each form only when Prog_Abfrage equals 1
' afterwards. Any change to an array's size snapshots the whole table, ReDims it, copies it back
' and rewrites the header. Success sets KuV_Abfrage to 1, while cancel or failure sets the ByRef
' temp_Error to 1, and frequencies shown as percentages are stored as fractions rounded to 8
' decimals.
Imports AD_0
Imports AD_1
Imports System.Windows.Forms.DataVisualization.Charting

Module AD_KuV_bearbeiten
    ''' <summary>
    ''' Edits an existing axle load collective found by its name. It fills the chart and grid of
    ''' F_KuV_ALK_bearbeiten_ from H_ALK, shows the form modally, and on OK rewrites that entry's
    ''' levels and frequencies from the grid. Indices 1 to 6 are refused with a notice. An unknown
    ''' name or a cancelled dialog sets temp_Error to 1 and leaves H_ALK untouched. Success sets
    ''' KuV_Abfrage to 1 and does not write temp_Error.
    ''' </summary>
    Public Sub KuV_ALK_bearbeiten(ByVal temp_ALK_Bez As String, ByRef temp_Error As Integer)
        Dim temp_form1 As New F_KuV_ALK_bearbeiten_
        Dim temp_form2 As New F_KuV_Hinweis_

        Dim temp_ALK As Integer
        Dim temp_Laststufen As Integer
        Dim temp_BK_min As Double
        Dim temp_BK_max As Double
        Dim temp_ALK_SummeH As Double
        Dim temp_Spalten As Integer
        '-------------------------------------------------------------------------------
        '		1. Suche Achslastkollektiv über Bezeichnung
        '-------------------------------------------------------------------------------
        temp_ALK = 0
        ' Linear search without Exit For, so when two entries share a name the last one wins. With
        ' an entry count of 0 the loop does not run, and the routine takes the error exit below.
        For i = 1 To H_ALK(0, 0, 0)
            If temp_ALK_Bez = H_ALK(i, 0, 0) Then
                temp_ALK = i
            End If
        Next
        ' Index 0 means no name matched, because real entries start at index 1; slot 0 is the
        ' header.
        If temp_ALK = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        ' In this routine entries 1 to 6 count as protected. The add, delete and copy routines for
        ' collectives use 3 as their limit instead.
        If temp_ALK <= 6 Then
            'Der Datensatz ist geschützt!
            Select Case Prog_SPN_index
                Case 1
                    temp_form2.TextBox.Text = "Dieses Achslastkollektiv kann nicht geändert werden!"
                Case 2
                    temp_form2.TextBox.Text = "This axle load distribution can not be changed!"
            End Select
            temp_form2.ShowDialog()
            temp_Error = 1
            Exit Sub
        End If
        '-------------------------------------------------------------------------------
        '		2. Suche gefundenes Achslastkollektiv
        '       2.1 max Belastungsintervall ermitteln
        '-------------------------------------------------------------------------------
        temp_Laststufen = H_ALK(temp_ALK, 0, 1)
        temp_BK_min = H_ALK(temp_ALK, 1, 1)
        temp_BK_max = H_ALK(temp_ALK, 1, 1)
        For j = 1 To temp_Laststufen
            If H_ALK(temp_ALK, j, 1) < temp_BK_min Then
                temp_BK_min = H_ALK(temp_ALK, j, 1)
            End If
            If H_ALK(temp_ALK, j, 1) > temp_BK_max Then
                temp_BK_max = H_ALK(temp_ALK, j, 1)
            End If
        Next
        temp_BK_max = Math.Round(temp_BK_max) + 1
        '-------------------------------------------------------------------------------
        '	3. Achslastkollektiv anzeigen (Chart)
        '-------------------------------------------------------------------------------
        temp_form1.KuV_Chart_H.Series(0).Points.Clear()
        temp_form1.KuV_Chart_H.Series(0).Name = H_ALK(temp_ALK, 0, 0)
        ' The X axis runs from 0 to levels+1 with step 1, which leaves an empty slot on both sides
        ' of points 1..n. For example, 10 levels give an axis from 0 to 11.
        temp_form1.KuV_Chart_H.ChartAreas(0).AxisX.Maximum = temp_Laststufen + 1
        temp_form1.KuV_Chart_H.ChartAreas(0).AxisX.Minimum = 0
        temp_form1.KuV_Chart_H.ChartAreas(0).AxisX.Interval = 1
        For j = 1 To temp_Laststufen
            ' Each level j becomes one point at x=j whose height is its stored fraction as a
            ' percentage; for example, a fraction of 0.035 plots as 3.5.
            temp_form1.KuV_Chart_H.Series(0).Points.AddXY(j, H_ALK(temp_ALK, j, 2) * 100)
        Next
        ' The level count goes into the numeric control before the grid is filled. The loop below
        ' addresses rows 0 to n-1, so by now the grid must hold at least that many rows, or
        ' Rows(j-1) throws.
        temp_form1.KuV_Num_ALK.Value = temp_Laststufen
        temp_ALK_SummeH = 0
        For j = 1 To temp_Laststufen
            ' Grid row j-1 holds level j: column 1 holds the load value as stored, column 2 the
            ' frequency in percent.
            temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(1).Value = H_ALK(temp_ALK, j, 1)
            temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(2).Value = H_ALK(temp_ALK, j, 2) * 100
            ' The percentages are summed only for display. A complete collective with fractions
            ' 0.4, 0.35 and 0.25 shows a sum of 100.
            temp_ALK_SummeH = temp_ALK_SummeH + H_ALK(temp_ALK, j, 2) * 100

        Next
        temp_form1.KuV_TextBox_BezALK.Text = temp_ALK_Bez
        ' The name is the lookup key, so it is shown read-only, and the save below never rewrites
        ' H_ALK(temp_ALK,0,0).
        temp_form1.KuV_TextBox_BezALK.ReadOnly = True
        temp_form1.KuV_txt_Summe.Text = temp_ALK_SummeH
        '-------------------------------------------------------------------------------
        '	4. Achslastkollektiv bearbeitbar anzeigen (DataGrid_H)
        '-------------------------------------------------------------------------------
        Prog_Abfrage = 0
        temp_form1.ShowDialog()
        ' Prog_Abfrage was reset to 0 just before the dialog, so only a 1 set while the dialog was
        ' open lets the save run. Any other value returns with temp_Error = 1 and H_ALK unchanged.
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        '-------------------------------------------------------------------------------
        '	5. Abspeichern der Änderungen
        '   5.1 Veränderung der Laststufenanzahl beachten!
        '       Veränderung um eine Laststufe nicht beachten!
        '-------------------------------------------------------------------------------
        temp_Laststufen = temp_form1.KuV_DataGrid_H.RowCount
        ' From here on, temp_Laststufen is the grid's RowCount. It is compared with H_ALK(0,0,1),
        ' the largest level count, which the code keeps as the second array bound.
        temp_Spalten = H_ALK(0, 0, 1)

        ' Only growth needs a resize: when the edited collective now has more levels than any
        ' entry before, the middle dimension must widen. ReDim Preserve may only change the last
        ' dimension, so the table is copied out, recreated and copied back. A smaller or equal row
        ' count keeps the current bounds.
        If temp_Laststufen > temp_Spalten Then
            '-------------------------------------------------------------------------------
            '   Laststufenanzahl wurde erhöht
            '-------------------------------------------------------------------------------
            Dim temp_Reiter As Integer = H_ALK(0, 0, 0)
            ' The snapshot uses the old bounds, which fit every entry because each entry's own
            ' level count is at most the header maximum.
            Dim h_ALK_temp(temp_Reiter, temp_Spalten, 2) As Object
            For i = 1 To temp_Reiter
                Dim temp_Laststufen_i As Integer = H_ALK(i, 0, 1)
                h_ALK_temp(i, 0, 1) = H_ALK(i, 0, 1)
                h_ALK_temp(i, 0, 0) = H_ALK(i, 0, 0)
                For j = 1 To temp_Laststufen_i
                    h_ALK_temp(i, j, 1) = H_ALK(i, j, 1)
                    h_ALK_temp(i, j, 2) = H_ALK(i, j, 2)
                Next
            Next
            ' ReDim without Preserve discards all contents, including the header in slot 0. That
            ' is why names, counts and values are copied back and both header cells are written
            ' afterwards. Example: 8 entries, an old maximum of 10 and a grid with 12 rows give
            ' H_ALK(8,12,2).
            ReDim H_ALK(temp_Reiter, temp_Laststufen, 2)
            For i = 1 To temp_Reiter
                Dim temp_Laststufen_i As Integer = h_ALK_temp(i, 0, 1)
                H_ALK(i, 0, 1) = h_ALK_temp(i, 0, 1)
                H_ALK(i, 0, 0) = h_ALK_temp(i, 0, 0)
                For j = 1 To temp_Laststufen_i
                    H_ALK(i, j, 1) = h_ALK_temp(i, j, 1)
                    H_ALK(i, j, 2) = h_ALK_temp(i, j, 2)
                Next
            Next
            ' Header rebuilt: the entry count stays the same and the level maximum rises to the
            ' new row count.
            H_ALK(0, 0, 0) = temp_Reiter
            H_ALK(0, 0, 1) = temp_Laststufen
        End If
        '-------------------------------------------------------------------------------
        '	6. Abspeichern der Änderungen
        '-------------------------------------------------------------------------------
        For j = 1 To H_ALK(0, 0, 1)
            ' Zeroing every slot up to the table maximum removes values left over from an earlier,
            ' longer version of this collective. For example, shrinking from 12 to 9 levels clears
            ' levels 10 to 12.
            H_ALK(temp_ALK, j, 1) = 0
            H_ALK(temp_ALK, j, 2) = 0
        Next
        ' Every reader loops up to the entry's own count, so this value must match the number of
        ' rows written next.
        H_ALK(temp_ALK, 0, 1) = temp_Laststufen

        For j = 1 To temp_Laststufen
            ' Str2Val turns the cell content into a number, which is rounded to 8 decimals. The
            ' frequency column is divided by 100, so an entered 12.5 percent is stored as 0.125.
            H_ALK(temp_ALK, j, 1) = Math.Round(Str2Val(temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(1).Value()), 8)
            H_ALK(temp_ALK, j, 2) = Math.Round(Str2Val(temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(2).Value()) / 100, 8)
        Next
        '-------------------------------------------------------------------------------
        '	7. Ende
        '-------------------------------------------------------------------------------
        KuV_Abfrage = 1
    End Sub
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------
    Public Sub KuV_ALK_hinzufuegen(ByRef temp_ALK_Bez As String, ByRef temp_Error As Integer)
        ' Creates a collective, or replaces one with the same name. It asks for a name, checks it
        ' against H_ALK, lets the user fill F_KuV_ALK_bearbeiten_ and stores the grid rows. The
        ' chosen name is handed back through the ByRef temp_ALK_Bez as soon as it is read, even if
        ' a later step cancels.
        Dim temp_form1 As New F_KuV_ALK_bearbeiten_
        Dim temp_form2 As New F_KuV_neu_
        Dim temp_form3 As New F_KuV_Hinweis_
        Dim temp_Change As Integer
        Dim temp_Laststufen As Integer

        Dim temp_Spalten As Integer
        ' These bounds are only a placeholder; each branch below ReDims this snapshot to the
        ' table's real size before using it.
        Dim h_ALK_temp(1, 1, 2) As Object
        Dim temp_Reiter As Integer
        '-------------------------------------------------------------------------------------------------
        '   1. Achslastkollektiv benennen/ hinzufügen
        '-------------------------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form2.Text = "Achslastkollektiv erstellen"
                temp_form2.Label_Bez.Text = ("Bezeichnung:")
            Case 2
                temp_form2.Text = "Create axle load distribution"
                temp_form2.Label_Bez.Text = ("Name:")
        End Select
        Prog_Abfrage = 0
        temp_form2.ShowDialog()
        ' Cancelling the name dialog ends the routine before the table is searched or changed.
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        ' The text is used exactly as entered and also becomes the caller's value through the
        ' ByRef parameter.
        temp_ALK_Bez = temp_form2.TextBox_Bez.Text
        '-------------------------------------------------------------------------------------------------
        '   2. Suche der Bezeichnung, wenn schon existent!
        '-------------------------------------------------------------------------------------------------
        temp_Change = 0
        ' As in the edit routine, the last match wins. Later, temp_Change > 0 selects the
        ' overwrite branch and 0 selects the append branch.
        For j = 1 To H_ALK(0, 0, 0)
            If temp_ALK_Bez = H_ALK(j, 0, 0) Then
                temp_Change = j
            End If
        Next
        If temp_Change > 0 Then
            ' Here only indices 1 to 3 are protected, so an existing name at index 4 or above may
            ' be overwritten after confirmation.
            If temp_Change <= 3 Then
                'Der Datensatz ist geschützt!
                Select Case Prog_SPN_index
                    Case 1
                        temp_form3.TextBox.Text = "Dieses Achslastkollektiv kann nicht geändert werden!"
                    Case 2
                        temp_form3.TextBox.Text = "This axle load distribution can not be changed!"
                End Select
                temp_form3.ShowDialog()
                temp_Error = 1
                Exit Sub
            End If
            Select Case Prog_SPN_index
                Case 1
                    temp_form3.TextBox.Text = "Es existiert bereits ein Achslastkollektiv mit der Bezeichnung: " & _
                    temp_ALK_Bez & "! Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    temp_form3.TextBox.Text = "A axle load distribution with name: " & temp_ALK_Bez & _
                    " already exists! With OK all existing data will be deleted!"
            End Select
            ' The overwrite notice uses the same Prog_Abfrage handshake: anything but 1 after the
            ' notice closes cancels with temp_Error = 1.
            Prog_Abfrage = 0
            temp_form3.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
        End If
        '-------------------------------------------------------------------------------------------------
        '   3. Soll-Achslastkollektiv einfügen (DataGrid_H)
        '-------------------------------------------------------------------------------------------------
        Prog_Abfrage = 0
        ' This routine does not prefill the grid from H_ALK. It only sets the name, read-only,
        ' even when an existing entry is being replaced.
        temp_form1.KuV_TextBox_BezALK.Text = temp_ALK_Bez
        temp_form1.KuV_TextBox_BezALK.ReadOnly = True

        temp_form1.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------------------
        '   4. Abspeichern und Anpassen der Datenstruktur Achslastkollektiv
        '      4.1 neues Achslastkollektiv oder neue Achse hinzufügen
        '-------------------------------------------------------------------------------------------------
        temp_Laststufen = temp_form1.KuV_DataGrid_H.RowCount
        ' Header values are read before any ReDim: temp_Spalten is the current largest level count
        ' and temp_Reiter the entry count.
        temp_Spalten = H_ALK(0, 0, 1)
        temp_Reiter = H_ALK(0, 0, 0)
        If temp_Change > 0 Then
            '-------------------------------------------------------------------------------------------------
            '   4.1.1 Achslastkollektiv anpassen
            '-------------------------------------------------------------------------------------------------
            If temp_Laststufen > temp_Spalten Then
                '-------------------------------------------------------------------------------------------------
                '   4.1.1.1 neue Höchstanzahl der Laststufen müssen erstellt werden
                '-------------------------------------------------------------------------------------------------
                ReDim h_ALK_temp(temp_Reiter, temp_Laststufen, 2)
                For i = 1 To temp_Reiter
                    Dim temp_Laststufen_i As Integer = CInt(H_ALK(i, 0, 1))
                    h_ALK_temp(i, 0, 1) = H_ALK(i, 0, 1)
                    h_ALK_temp(i, 0, 0) = H_ALK(i, 0, 0)
                    For j = 1 To temp_Laststufen_i
                        h_ALK_temp(i, j, 1) = H_ALK(i, j, 1)
                        h_ALK_temp(i, j, 2) = H_ALK(i, j, 2)
                    Next
                Next
                '-------------------------------------------------------------------------------------------------
                '   4.1.2 Geänderte Werte in ursprüngliche Stuktur übertragen und speichern
                '-------------------------------------------------------------------------------------------------
                ReDim H_ALK(temp_Reiter, temp_Laststufen, 2)
                For i = 1 To temp_Reiter
                    Dim temp_Laststufen_i As Integer = h_ALK_temp(i, 0, 1)
                    H_ALK(i, 0, 1) = h_ALK_temp(i, 0, 1)
                    H_ALK(i, 0, 0) = h_ALK_temp(i, 0, 0)
                    For j = 1 To temp_Laststufen_i
                        H_ALK(i, j, 1) = h_ALK_temp(i, j, 1)
                        H_ALK(i, j, 2) = h_ALK_temp(i, j, 2)
                    Next
                Next
                H_ALK(0, 0, 0) = temp_Reiter
                H_ALK(0, 0, 1) = temp_Laststufen
            End If
            ' Clears the overwritten entry over the full, possibly widened, level range before the
            ' grid rows are written.
            For j = 1 To H_ALK(0, 0, 1)
                H_ALK(temp_Change, j, 1) = 0
                H_ALK(temp_Change, j, 2) = 0
            Next
            H_ALK(temp_Change, 0, 1) = temp_Laststufen

            For j = 1 To temp_Laststufen
                ' Same conversion as in the edit routine: the load is rounded to 8 decimals, and
                ' the percentage is divided by 100 before rounding.
                H_ALK(temp_Change, j, 1) = Math.Round(Str2Val(temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(1).Value()), 8)
                H_ALK(temp_Change, j, 2) = Math.Round(Str2Val(temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(2).Value()) / 100, 8)
            Next
        Else
            '-------------------------------------------------------------------------------------------------
            '   4.2 neues Achslastkollektiv hinzufügen
            '-------------------------------------------------------------------------------------------------
            ReDim h_ALK_temp(temp_Reiter, temp_Spalten, 2)
            For i = 1 To temp_Reiter
                Dim temp_Laststufen_i As Integer = H_ALK(i, 0, 1)
                h_ALK_temp(i, 0, 1) = H_ALK(i, 0, 1)
                h_ALK_temp(i, 0, 0) = H_ALK(i, 0, 0)
                For j = 1 To temp_Laststufen_i
                    h_ALK_temp(i, j, 1) = H_ALK(i, j, 1)
                    h_ALK_temp(i, j, 2) = H_ALK(i, j, 2)
                Next
            Next
            ' The new level bound is the larger of the old maximum and the new row count. For
            ' example, an old maximum of 10 with 7 new rows stays 10, while 14 new rows raise it
            ' to 14.
            If temp_Laststufen > temp_Spalten Then temp_Spalten = temp_Laststufen
            ReDim H_ALK(temp_Reiter + 1, temp_Spalten, 2)
            For i = 1 To temp_Reiter
                Dim temp_Laststufen_i As Integer = h_ALK_temp(i, 0, 1)
                H_ALK(i, 0, 1) = h_ALK_temp(i, 0, 1)
                H_ALK(i, 0, 0) = h_ALK_temp(i, 0, 0)
                For j = 1 To temp_Laststufen_i
                    H_ALK(i, j, 1) = h_ALK_temp(i, j, 1)
                    H_ALK(i, j, 2) = h_ALK_temp(i, j, 2)
                Next
            Next
            ' Header: one more entry and the possibly raised maximum. The new collective takes the
            ' last index, temp_Reiter + 1.
            H_ALK(0, 0, 0) = temp_Reiter + 1
            H_ALK(0, 0, 1) = temp_Spalten
            H_ALK(temp_Reiter + 1, 0, 1) = temp_Laststufen
            H_ALK(temp_Reiter + 1, 0, 0) = temp_ALK_Bez
            For j = 1 To temp_Laststufen
                ' The new entry is filled from grid rows 0 to n-1 in the same way as an overwrite.
                H_ALK(temp_Reiter + 1, j, 1) = Math.Round(Str2Val(temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(1).Value()), 8)
                H_ALK(temp_Reiter + 1, j, 2) = Math.Round(Str2Val(temp_form1.KuV_DataGrid_H.Rows(j - 1).Cells(2).Value()) / 100, 8)
            Next
        End If
        '-------------------------------------------------------------------------------------------------
        '   5. Formular Speicherung schließen und Funktion beenden
        '-------------------------------------------------------------------------------------------------
        temp_form1.Close()
        KuV_Abfrage = 1

    End Sub
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------
    Public Sub KuV_ALK_löschen(ByVal temp_ALK_Bez As String, ByRef temp_Error As Integer)
        ' Removes a collective by name after confirmation. The remaining entries are compacted so
        ' indices stay contiguous from 1, and the level bound shrinks to the largest remaining
        ' count. Indices 1 to 3 are refused, and an unknown name or a cancel sets temp_Error to 1.
        Dim temp_form1 As New F_KuV_Hinweis_

        Dim temp_ALK As Integer
        Dim temp_Laststufen As Integer
        Dim temp_Change As Integer
        Dim temp_Spalten As Integer
        Dim temp_Laststufen_i As Integer
        ' Placeholder bounds; the array is ReDimmed to the real size once the deletion is
        ' confirmed.
        Dim h_ALK_temp(1, 1, 2) As Object
        '-------------------------------------------------------------------------------
        '   1. Suche Achslastkollektiv über Bezeichnung
        '-------------------------------------------------------------------------------
        temp_ALK = 0
        ' Without Exit For, the last entry with a matching name is the one deleted.
        For i = 1 To H_ALK(0, 0, 0)
            If temp_ALK_Bez = H_ALK(i, 0, 0) Then
                temp_ALK = i
            End If
        Next
        If temp_ALK = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        ' Entries 1 to 3 cannot be deleted; the notice is shown and no confirmation is asked for.
        If temp_ALK <= 3 Then
            'Der Datensatz ist geschützt!
            Select Case Prog_SPN_index
                Case 1
                    temp_form1.TextBox.Text = "Dieses Achslastkollektiv kann nicht gelöscht werden!"
                Case 2
                    temp_form1.TextBox.Text = "This axle load distribution can not be deleted!"
            End Select
            temp_form1.ShowDialog()
            temp_Error = 1
            Exit Sub
        End If
        '-------------------------------------------------------------------------------
        '   2. Warnung und Freigabe zum Löschen einholen
        '-------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form1.TextBox.Text = "Soll das Achslastkollektiv: " & temp_ALK_Bez & " tatsächlich gelöscht werden? "
            Case 2
                temp_form1.TextBox.Text = "Should the axle load distribution:  " & temp_ALK_Bez & " be deleted? "
        End Select
        Prog_Abfrage = 0
        temp_form1.ShowDialog()
        ' Only a 1 in Prog_Abfrage after the confirmation dialog lets the deletion go ahead.
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        '-----------------------------------------------------------------------------
        '	3. Struktur anpassen
        '-----------------------------------------------------------------------------
        temp_Change = 0
        ' In this routine, temp_Spalten holds the entry count. temp_Laststufen holds the old level
        ' maximum first and then, after the reset below, the maximum over the kept entries.
        temp_Spalten = H_ALK(0, 0, 0)
        temp_Laststufen = H_ALK(0, 0, 1)
        ' The snapshot has one entry fewer and the old level bound, which every kept entry fits
        ' into.
        ReDim h_ALK_temp(temp_Spalten - 1, temp_Laststufen, 2)

        temp_Laststufen = 0
        For i = 1 To temp_Spalten
            ' temp_Change counts the kept entries and is each one's new index. For example,
            ' deleting entry 5 of 7 moves entries 6 and 7 to 5 and 6.
            If i <> temp_ALK Then
                temp_Change = temp_Change + 1
                temp_Laststufen_i = H_ALK(i, 0, 1)
                '-----------------------------------------------------------------------------
                '	3.1 Achse Übernahme Feedback
                '-----------------------------------------------------------------------------
                If temp_Laststufen_i > temp_Laststufen Then temp_Laststufen = temp_Laststufen_i
                h_ALK_temp(temp_Change, 0, 1) = H_ALK(i, 0, 1)
                h_ALK_temp(temp_Change, 0, 0) = H_ALK(i, 0, 0)
                '-----------------------------------------------------------------------------
                '	3.2 Achse Übernahme Werte
                '-----------------------------------------------------------------------------
                For j = 1 To temp_Laststufen_i
                    h_ALK_temp(temp_Change, j, 1) = H_ALK(i, j, 1)
                    h_ALK_temp(temp_Change, j, 2) = H_ALK(i, j, 2)
                Next
            End If
        Next
        '-----------------------------------------------------------------------------
        '	4. Achslastkollektiv überschreiben
        '-----------------------------------------------------------------------------
        temp_Spalten = temp_Change
        ' ReDim clears H_ALK, so everything is restored from the compacted snapshot and the header
        ' is written last.
        ReDim H_ALK(temp_Spalten, temp_Laststufen, 2)

        For i = 1 To temp_Spalten
            temp_Laststufen_i = h_ALK_temp(i, 0, 1)
            H_ALK(i, 0, 1) = h_ALK_temp(i, 0, 1)
            H_ALK(i, 0, 0) = h_ALK_temp(i, 0, 0)
            For j = 1 To temp_Laststufen_i
                H_ALK(i, j, 1) = h_ALK_temp(i, j, 1)
                H_ALK(i, j, 2) = h_ALK_temp(i, j, 2)
            Next
        Next
        H_ALK(0, 0, 0) = temp_Spalten
        H_ALK(0, 0, 1) = temp_Laststufen

        KuV_Abfrage = 1

    End Sub
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

    '------------------------------------------------------------------------------------------------
    Public Sub KuV_ALK_kopieren(ByRef temp_ALK_Bez As String, ByRef temp_Error As Integer)
        ' Duplicates a collective under a new name. It asks for the target name, confirms before
        ' overwriting an existing target, and finds the source by temp_ALK_Bez. It then rebuilds
        ' H_ALK with the copy either at the target's index or appended at the end. On success the
        ' ByRef temp_ALK_Bez changes to the copy's name.
        Dim temp_form1 As New F_KuV_neu_
        Dim temp_form2 As New F_KuV_Hinweis_

        Dim temp_ALK_Bez_Kopie As String
        Dim temp_ALK_Bez_Link As Integer
        Dim temp_ALK_Bez_Change As Integer
        Dim temp_Spalten As Integer
        Dim temp_Laststufen As Integer
        Dim temp_Laststufen_i As Integer
        Dim h_ALK_temp(1, 1, 2) As Object
        '------------------------------------------------------------------------------------------------
        '   1. Abfrage der Bezeichnung für kopierte Kollektive
        '------------------------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form1.Text = "Achslastkollektiv kopieren"
                temp_form1.Label_Bez.Text = ("Bezeichnung:")
            Case 2
                temp_form1.Text = "Copy axle load distribution"
                temp_form1.Label_Bez.Text = ("Name:")
        End Select
        Prog_Abfrage = 0
        temp_form1.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        temp_ALK_Bez_Kopie = temp_form1.TextBox_Bez.Text
        '------------------------------------------------------------------------------------------------
        '   2. Suche der Bezeichnung, wenn schon existent (=> Überschreibung!)
        '------------------------------------------------------------------------------------------------
        temp_ALK_Bez_Change = 0
        ' First match with Exit For, unlike the edit, add and delete routines for collectives,
        ' which keep the last match.
        For j = 1 To H_ALK(0, 0, 0)
            If temp_ALK_Bez_Kopie = H_ALK(j, 0, 0) Then
                temp_ALK_Bez_Change = j
                Exit For
            End If
        Next
        If temp_ALK_Bez_Change > 0 Then
            ' A target at index 1 to 3 is refused before any overwrite confirmation.
            If temp_ALK_Bez_Change <= 3 Then
                'Der Datensatz ist geschützt!
                Select Case Prog_SPN_index
                    Case 1
                        temp_form2.TextBox.Text = "Dieses Achslastkollektiv kann nicht geändert werden!"
                    Case 2
                        temp_form2.TextBox.Text = "This axle load distribution can not be changed!"
                End Select
                temp_form2.ShowDialog()
                temp_Error = 1
                Exit Sub
            End If
            Select Case Prog_SPN_index
                Case 1
                    temp_form2.TextBox.Text = "Es existiert bereits ein Achslastkollektiv mit der Bezeichnung: " & _
                    temp_ALK_Bez_Kopie & "! Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    temp_form2.TextBox.Text = "A axle load distribution with name: " & temp_ALK_Bez_Kopie & _
                    " already exists! With OK all existing data will be deleted!"
            End Select
            Prog_Abfrage = 0
            temp_form2.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
        End If
        '------------------------------------------------------------------------------------------------
        '   3. Suche der Bezeichnung      
        '------------------------------------------------------------------------------------------------
        temp_ALK_Bez_Link = 0
        ' The source is looked up by the name the caller passed in; the first match is taken.
        For j = 1 To H_ALK(0, 0, 0)
            If temp_ALK_Bez = H_ALK(j, 0, 0) Then
                temp_ALK_Bez_Link = j
                Exit For
            End If
        Next
        ' One comparison covers two cases: copying an entry onto itself (both names at the same
        ' index) and an unknown source with a new target name (both indices 0).
        If temp_ALK_Bez_Link = temp_ALK_Bez_Change Then
            temp_Error = 1
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------------
        '   4. Struktur anpassen    
        '------------------------------------------------------------------------------------------------
        temp_Spalten = H_ALK(0, 0, 0)
        temp_Laststufen = H_ALK(0, 0, 1)
        ReDim h_ALK_temp(temp_Spalten, temp_Laststufen, 2)

        For i = 1 To temp_Spalten
            temp_Laststufen_i = H_ALK(i, 0, 1)
            h_ALK_temp(i, 0, 1) = H_ALK(i, 0, 1)
            h_ALK_temp(i, 0, 0) = H_ALK(i, 0, 0)
            For j = 1 To temp_Laststufen_i
                h_ALK_temp(i, j, 1) = H_ALK(i, j, 1)
                h_ALK_temp(i, j, 2) = H_ALK(i, j, 2)
            Next
        Next

        ' An overwrite keeps the entry count. Only the target index receives the source's count,
        ' values and the new name. The level maximum is recomputed over all entries, because the
        ' replaced data may have been the longest; a 15-level target replaced by an 8-level source
        ' lowers the maximum to the next longest entry.
        If temp_ALK_Bez_Change > 0 Then
            ReDim H_ALK(temp_Spalten, temp_Laststufen, 2)
            temp_Laststufen = 0
            For i = 1 To temp_Spalten
                If i = temp_ALK_Bez_Change Then
                    temp_Laststufen_i = h_ALK_temp(temp_ALK_Bez_Link, 0, 1)
                    If temp_Laststufen_i > temp_Laststufen Then temp_Laststufen = temp_Laststufen_i
                    H_ALK(i, 0, 1) = h_ALK_temp(temp_ALK_Bez_Link, 0, 1)
                    H_ALK(i, 0, 0) = temp_ALK_Bez_Kopie
                    For j = 1 To temp_Laststufen_i
                        H_ALK(i, j, 1) = h_ALK_temp(temp_ALK_Bez_Link, j, 1)
                        H_ALK(i, j, 2) = h_ALK_temp(temp_ALK_Bez_Link, j, 2)
                    Next
                Else
                    temp_Laststufen_i = h_ALK_temp(i, 0, 1)
                    If temp_Laststufen_i > temp_Laststufen Then temp_Laststufen = temp_Laststufen_i
                    H_ALK(i, 0, 1) = h_ALK_temp(i, 0, 1)
                    H_ALK(i, 0, 0) = h_ALK_temp(i, 0, 0)
                    For j = 1 To temp_Laststufen_i
                        H_ALK(i, j, 1) = h_ALK_temp(i, j, 1)
                        H_ALK(i, j, 2) = h_ALK_temp(i, j, 2)
                    Next
                End If
            Next
            H_ALK(0, 0, 0) = temp_Spalten
            H_ALK(0, 0, 1) = temp_Laststufen
        Else
            ' Append: one more entry with the old level bound. That bound already fits the source,
            ' since the source came from this table, so the header's level maximum stays the same.
            ReDim H_ALK(temp_Spalten + 1, temp_Laststufen, 2)
            For i = 1 To temp_Spalten
                temp_Laststufen_i = h_ALK_temp(i, 0, 1)
                H_ALK(i, 0, 1) = h_ALK_temp(i, 0, 1)
                H_ALK(i, 0, 0) = h_ALK_temp(i, 0, 0)
                For j = 1 To temp_Laststufen_i
                    H_ALK(i, j, 1) = h_ALK_temp(i, j, 1)
                    H_ALK(i, j, 2) = h_ALK_temp(i, j, 2)
                Next
            Next
            ' The source is read from the snapshot at its old index, which appending does not
            ' change.
            temp_Laststufen_i = h_ALK_temp(temp_ALK_Bez_Link, 0, 1)
            H_ALK(temp_Spalten + 1, 0, 1) = h_ALK_temp(temp_ALK_Bez_Link, 0, 1)
            H_ALK(temp_Spalten + 1, 0, 0) = temp_ALK_Bez_Kopie
            For j = 1 To temp_Laststufen_i
                H_ALK(temp_Spalten + 1, j, 1) = h_ALK_temp(temp_ALK_Bez_Link, j, 1)
                H_ALK(temp_Spalten + 1, j, 2) = h_ALK_temp(temp_ALK_Bez_Link, j, 2)
            Next
            H_ALK(0, 0, 0) = temp_Spalten + 1
            H_ALK(0, 0, 1) = temp_Laststufen
        End If
        '------------------------------------------------------------------------------------------------
        '   5. Ende
        '------------------------------------------------------------------------------------------------
        temp_ALK_Bez = temp_ALK_Bez_Kopie
        ' By now the caller's temp_ALK_Bez holds the copy's name, and KuV_Abfrage records that the
        ' table changed.
        KuV_Abfrage = 1

    End Sub
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------


    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    Public Sub KuV_TOF_bearbeiten(ByVal temp_TOF_Bez As String, ByRef temp_Error As Integer)

        ' Edits an existing TOF distribution. The grid gets one header row plus one row per
        ' temperature level, and 13 columns: the level, then ncT_1 to ncT_12. A chart gets one
        ' series per ncT column, and on OK the levels and frequencies are written back into
        ' H_T_ncT. This routine applies no index limit, so any found entry reaches the dialog.
        Dim temp_form1 As New F_KuV_TOF_bearbeiten_
        '----------------------------------------------------------------------------------------
        '	1. Suche TOF Verteilung über die Bezeichnung
        '----------------------------------------------------------------------------------------
        Dim temp_TOF As Integer = 0
        ' First match with Exit For; an unknown name sets temp_Error to 1 before any form is
        ' filled.
        For i = 1 To H_T_ncT(0, 0, 0)
            If temp_TOF_Bez = H_T_ncT(i, 0, 0) Then
                temp_TOF = i
                Exit For
            End If
        Next
        If temp_TOF = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        '----------------------------------------------------------------------------------------
        '	2. gefundene TOF-Veteilung anzeigen (DataGrid_ncT)
        '       2.1 Größe des DataGrid_ncT anpassen
        '       2.2 Vorbereitungen der eingefügten Inhalte
        '----------------------------------------------------------------------------------------
        temp_form1.DataGrid_ncT.RowCount() = H_T_ncT(temp_TOF, 1, 0) + 1
        ' Row 0 is the header, so the row count is levels + 1; for example, 13 levels give 14
        ' rows. Column 0 holds the temperature level and columns 1 to 12 the ncT classes.
        temp_form1.DataGrid_ncT.ColumnCount() = 13
        temp_form1.DataGrid_ncT.Rows(0).Cells(0).Value = "TOF"

        temp_form1.KuV_TextBox_BezTOF.Text = temp_TOF_Bez
        temp_form1.KuV_TextBox_BezTOF.ReadOnly = True
        temp_form1.KuV_Num_TOF.Value = H_T_ncT(temp_TOF, 1, 0)
        '-----------------------------------
        For j = 1 To 12
            ' The header row is grey and read-only, so the class labels ncT_1 to ncT_12 cannot be
            ' edited.
            temp_form1.DataGrid_ncT.Rows(0).Cells(j).Value = "ncT_" & j
            temp_form1.DataGrid_ncT.Rows(0).Cells(j).Style.BackColor = Color.LightGray
            temp_form1.DataGrid_ncT.Rows(0).Cells(j).ReadOnly = True
        Next
        For i = 1 To H_T_ncT(temp_TOF, 1, 0)
            ' Column 0 shows each level from H_T_ncT(temp_TOF,0,i), grey and read-only, so only
            ' the frequency cells are open for editing.
            temp_form1.DataGrid_ncT.Rows(i).Cells(0).Value = H_T_ncT(temp_TOF, 0, i)
            temp_form1.DataGrid_ncT.Rows(i).Cells(0).Style.BackColor = Color.LightGray
            temp_form1.DataGrid_ncT.Rows(i).Cells(0).ReadOnly = True
        Next
        For j = 1 To 12
            For i = 1 To H_T_ncT(temp_TOF, 1, 0)
                ' A stored fraction of zero or less shows as an empty white cell. A positive one
                ' shows as a green percentage; for example, 0.042 shows as 4.2.
                If H_T_ncT(temp_TOF, j, i) > 0 Then
                    temp_form1.DataGrid_ncT.Rows(i).Cells(j).Value = H_T_ncT(temp_TOF, j, i) * 100
                    temp_form1.DataGrid_ncT.Rows(i).Cells(j).Style.BackColor = Color.LightGreen
                Else
                    temp_form1.DataGrid_ncT.Rows(i).Cells(j).Value = Nothing
                    temp_form1.DataGrid_ncT.Rows(i).Cells(j).Style.BackColor = Color.White
                End If
            Next
        Next

        ' The series are rebuilt from scratch. Series.Add is called with j-1 and the series is
        ' then renamed ncT_j. Its points pair each temperature level (x) with that class's
        ' percentage (y), zeros included.
        temp_form1.KuV_Chart_H_TOF.Series.Clear()
        For j = 1 To 12
            temp_form1.KuV_Chart_H_TOF.Series.Add(j - 1)
            temp_form1.KuV_Chart_H_TOF.Series(j - 1).Name = "ncT_" & j
            For i = 1 To H_T_ncT(temp_TOF, 1, 0)
                temp_form1.KuV_Chart_H_TOF.Series(j - 1).Points.AddXY(H_T_ncT(temp_TOF, 0, i), H_T_ncT(temp_TOF, j, i) * 100)
            Next
        Next
        '----------------------------------------------------------------------------------------
        '	3. Formular Bearbeitung anzeigen
        '       3.1 mit OK beenden
        '----------------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form1.Text = "Häufigkeitsverteilung der Oberflächentemperaturen (TOF) bearbeiten"
            Case 2
                temp_form1.Text = "Edit frequency distribution of surface temperatures (SFT)"
        End Select
        Prog_Abfrage = 0
        temp_form1.ShowDialog()
        ' The grid is read back into H_T_ncT only when Prog_Abfrage is 1 after the dialog.
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        '----------------------------------------------------------------------------------------
        '	4. Aktualisierung des Datensatzes in der Struktur H_T_ncT
        '----------------------------------------------------------------------------------------
        Dim temp_Spalten As Integer = temp_form1.DataGrid_ncT.ColumnCount() - 1

        ' Levels, frequencies and the level count in (temp_TOF, 1, 0) are written.
        ' More than 17 data rows would fall outside the third dimension (0 to 17).
        H_T_ncT(temp_TOF, 1, 0) = temp_form1.DataGrid_ncT.RowCount() - 1
        ' Grid row i maps to level i. The level is read from column 0, and column j is divided by
        ' 100 to store a fraction; an entered 7.5 in ncT_3 becomes 0.075 at H_T_ncT(temp_TOF,3,i).
        For i = 1 To temp_form1.DataGrid_ncT.RowCount() - 1
            H_T_ncT(temp_TOF, 0, i) = Math.Round(Str2Val(temp_form1.DataGrid_ncT.Rows(i).Cells(0).Value), 8)
            For j = 1 To temp_Spalten
                H_T_ncT(temp_TOF, j, i) = Math.Round(Str2Val(temp_form1.DataGrid_ncT.Rows(i).Cells(j).Value) / 100, 8)
            Next
        Next

        KuV_Abfrage = 1
    End Sub

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    Public Sub KuV_TOF_hinzufuegen(ByRef temp_TOF_Bez As String, ByRef temp_Error As Integer)
        ' Creates a TOF distribution, or replaces one with the same name. It asks for a name,
        ' refuses protected indices 1 to 6, confirms an overwrite, and presents a 13-level grid
        ' with fixed temperatures for input. It then overwrites in place or appends. The chosen
        ' name is returned through the ByRef temp_TOF_Bez.
        Dim temp_form1 As New F_KuV_TOF_bearbeiten_
        Dim temp_form2 As New F_KuV_neu_
        Dim temp_form3 As New F_KuV_Hinweis_

        Dim temp_TOF_Link As Integer
        Dim temp_Spalten As Integer
        Dim temp_Laststufen As Integer
        ' Placeholder snapshot whose inner bounds 12 and 17 match those H_T_ncT is always ReDimmed
        ' to in this module.
        Dim temp_T_tra_ncT_temp(1, 12, 17) As Object
        '----------------------------------------------------------------------------------------------------
        '   1. TOF Verteilung hinzufügen/ benennen
        '----------------------------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form2.Text = "TOF Verteilung erstellen"
                temp_form2.Label_Bez.Text = ("Bezeichnung:")
            Case 2
                temp_form2.Text = "Create SFT distribution"
                temp_form2.Label_Bez.Text = ("Name:")
        End Select
        Prog_Abfrage = 0
        temp_form2.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        temp_TOF_Bez = temp_form2.TextBox_Bez.Text
        '----------------------------------------------------------------------------------------------------
        '   2. Suche gewählte Bezeichnung, wenn schon existent
        '   Schutz beachten!
        '----------------------------------------------------------------------------------------------------
        temp_TOF_Link = 0
        ' First match with Exit For decides whether the save overwrites (temp_TOF_Link > 0) or
        ' appends.
        For j = 1 To H_T_ncT(0, 0, 0)
            If temp_TOF_Bez = H_T_ncT(j, 0, 0) Then
                temp_TOF_Link = j
                Exit For
            End If
        Next
        If temp_TOF_Link > 0 Then
            ' Distributions 1 to 6 are protected from being overwritten under their own name.
            If temp_TOF_Link <= 6 Then
                'Der Datensatz ist geschützt!
                Select Case Prog_SPN_index
                    Case 1
                        temp_form3.TextBox.Text = "Diese TOF Verteilung kann nicht geändert werden!"
                    Case 2
                        temp_form3.TextBox.Text = "This SFT distribution can not be changed!"
                End Select
                temp_form3.ShowDialog()
                temp_Error = 1
                Exit Sub
            End If

            Select Case Prog_SPN_index
                Case 1
                    temp_form3.TextBox.Text = "Es existiert bereits eine TOF Verteilung mit der Bezeichnung: " & _
                    temp_TOF_Bez & "! Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    temp_form3.TextBox.Text = "A SFT distribution with name: " & temp_TOF_Bez & _
                    " already exists! With OK all existing data will be deleted!"
            End Select
            Prog_Abfrage = 0
            temp_form3.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
        End If
        '----------------------------------------------------------------------------------------------------
        '	3. Neue TOF Verteilung erstellen
        '   3.1 Grundniveau einstellen und Größe ändern
        '----------------------------------------------------------------------------------------------------
        temp_form1.DataGrid_ncT.RowCount() = 14
        ' 14 rows are the header plus 13 temperature levels; 13 columns are the level plus 12 ncT
        ' classes.
        temp_form1.DataGrid_ncT.ColumnCount() = 13
        temp_form1.DataGrid_ncT.Rows(0).Cells(0).Value = "TOF"

        temp_form1.KuV_TextBox_BezTOF.Text = temp_TOF_Bez
        temp_form1.KuV_TextBox_BezTOF.ReadOnly = True
        temp_form1.KuV_Num_TOF.Value = 13
        '----------------------------------------------------------------------------------------------------
        '   3.2 Zuweisung der ncT Klassenbreite
        '   3.3 Zuweisung der TOF Niveaus
        '----------------------------------------------------------------------------------------------------             
        For j = 1 To 12
            temp_form1.DataGrid_ncT.Rows(0).Cells(j).Value = "ncT_" & j
            temp_form1.DataGrid_ncT.Rows(0).Cells(j).Style.BackColor = Color.LightGray
            temp_form1.DataGrid_ncT.Rows(0).Cells(j).ReadOnly = True
        Next
        For i = 1 To 13
            ' Fixed levels from -12.5 in steps of 5: row 1 is -12.5, row 2 is -7.5 and row 13 is
            ' 47.5. They are read-only in the grid, and the save below reads them back from column
            ' 0.
            temp_form1.DataGrid_ncT.Rows(i).Cells(0).Value = (-12.5 + (5 * (i - 1)))
            temp_form1.DataGrid_ncT.Rows(i).Cells(0).Style.BackColor = Color.LightGray
            temp_form1.DataGrid_ncT.Rows(i).Cells(0).ReadOnly = True
        Next
        '----------------------------------------------------------------------------------------------------
        '   3.4 Weiterleitung an Formular "KuV_TOF_bearbeiten"
        '----------------------------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form1.Text = "Häufigkeitsverteilung der Oberflächentemperaturen (TOF) hinzufügen"
            Case 2
                temp_form1.Text = "Add frequency distribution of surface temperatures (SFT)"
        End Select
        Prog_Abfrage = 0
        temp_form1.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        '----------------------------------------------------------------------------------------------------
        '   4. Weitergabe und Anpassung der Verteilung in Struktur:
        '      4.1 Einträge bereits existenter TOF Verteilungen überschreiben
        '      4.2 Neue TOF Verteilung wird eingefügt, wenn Name unbenutzt!
        '----------------------------------------------------------------------------------------------------
        If temp_TOF_Link > 0 Then
            ' Overwriting needs no resize because the inner bounds of H_T_ncT are fixed at 12 and
            ' 17; the existing entry keeps its index.
            temp_Spalten = temp_form1.DataGrid_ncT.ColumnCount() - 1
            temp_Laststufen = temp_form1.DataGrid_ncT.RowCount() - 1
            ' The overwrite writes the name, the level count in (temp_TOF_Link, 1, 0),
            ' levels and frequencies.
            H_T_ncT(temp_TOF_Link, 0, 0) = temp_TOF_Bez
            H_T_ncT(temp_TOF_Link, 1, 0) = temp_Laststufen
            For i = 1 To temp_Laststufen
                H_T_ncT(temp_TOF_Link, 0, i) = Math.Round(Str2Val(temp_form1.DataGrid_ncT.Rows(i).Cells(0).Value), 8)
                For j = 1 To temp_Spalten
                    H_T_ncT(temp_TOF_Link, j, i) = Math.Round(Str2Val(temp_form1.DataGrid_ncT.Rows(i).Cells(j).Value) / 100, 8)
                Next
            Next
        Else
            ' Appending changes only the first dimension, but ReDim Preserve can change only the
            ' last one. So the table is copied to a snapshot, recreated one entry larger and
            ' copied back.
            temp_Spalten = temp_form1.DataGrid_ncT.ColumnCount() - 1
            temp_Laststufen = temp_form1.DataGrid_ncT.RowCount() - 1
            ReDim temp_T_tra_ncT_temp(H_T_ncT(0, 0, 0), 12, 17)
            ' The snapshot's slot (0,0,0) carries the old count, which then drives the recreation
            ' and the copy-back loops.
            temp_T_tra_ncT_temp(0, 0, 0) = H_T_ncT(0, 0, 0)
            For X_Laststufen = 1 To H_T_ncT(0, 0, 0)
                temp_T_tra_ncT_temp(X_Laststufen, 0, 0) = H_T_ncT(X_Laststufen, 0, 0)
                temp_T_tra_ncT_temp(X_Laststufen, 1, 0) = H_T_ncT(X_Laststufen, 1, 0)
                For j = 1 To temp_T_tra_ncT_temp(X_Laststufen, 1, 0)
                    temp_T_tra_ncT_temp(X_Laststufen, 0, j) = H_T_ncT(X_Laststufen, 0, j)
                    For i = 1 To temp_Spalten
                        temp_T_tra_ncT_temp(X_Laststufen, i, j) = H_T_ncT(X_Laststufen, i, j)
                    Next
                Next
            Next
            ' ReDim clears the new H_T_ncT. So the count in (0,0,0) is set first, and each
            ' existing entry's name, level count, levels and classes are restored. Example: 7
            ' distributions give H_T_ncT(8,12,17), and the new one goes to index 8.
            ReDim H_T_ncT(temp_T_tra_ncT_temp(0, 0, 0) + 1, 12, 17)
            H_T_ncT(0, 0, 0) = temp_T_tra_ncT_temp(0, 0, 0) + 1
            For X_Laststufen = 1 To temp_T_tra_ncT_temp(0, 0, 0)
                H_T_ncT(X_Laststufen, 0, 0) = temp_T_tra_ncT_temp(X_Laststufen, 0, 0)
                H_T_ncT(X_Laststufen, 1, 0) = temp_T_tra_ncT_temp(X_Laststufen, 1, 0)
                For j = 1 To H_T_ncT(X_Laststufen, 1, 0)
                    H_T_ncT(X_Laststufen, 0, j) = temp_T_tra_ncT_temp(X_Laststufen, 0, j)
                    For i = 1 To temp_Spalten
                        H_T_ncT(X_Laststufen, i, j) = temp_T_tra_ncT_temp(X_Laststufen, i, j)
                    Next
                Next
            Next
            ' The new distribution takes the last index, which equals the new count just written
            ' to the header.
            temp_TOF_Link = H_T_ncT(0, 0, 0)
            H_T_ncT(temp_TOF_Link, 0, 0) = temp_TOF_Bez
            H_T_ncT(temp_TOF_Link, 1, 0) = temp_Laststufen
            For i = 1 To temp_Laststufen
                H_T_ncT(temp_TOF_Link, 0, i) = Math.Round(Str2Val(temp_form1.DataGrid_ncT.Rows(i).Cells(0).Value), 8)
                For j = 1 To temp_Spalten
                    H_T_ncT(temp_TOF_Link, j, i) = Math.Round(Str2Val(temp_form1.DataGrid_ncT.Rows(i).Cells(j).Value) / 100, 8)
                Next
            Next
        End If

        KuV_Abfrage = 1
    End Sub

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    Public Sub KuV_TOF_loeschen(ByRef temp_TOF_Bez As String, ByRef temp_Error As Integer)

        ' Deletes a TOF distribution after confirmation. Indices 1 to 6 are refused, and an
        ' unknown name or a cancel sets temp_Error to 1. The table is snapshotted, recreated one
        ' entry smaller and refilled with the remaining entries renumbered from 1.
        Dim temp_form1 As New F_KuV_Hinweis_

        Dim temp_TOF_Loeschen As Integer
        Dim temp_T_trans_ncT_temp(1, 12, 17) As Object
        '-------------------------------------------------------------------------------------------------
        '   1. Suche der Bezeichnung zur Löschung
        '-------------------------------------------------------------------------------------------------
        temp_TOF_Loeschen = 0
        ' First match with Exit For selects the distribution to delete.
        For j = 1 To H_T_ncT(0, 0, 0)
            If temp_TOF_Bez = H_T_ncT(j, 0, 0) Then
                temp_TOF_Loeschen = j
                Exit For
            End If
        Next
        If temp_TOF_Loeschen = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        If temp_TOF_Loeschen <= 6 Then
            'Der Datensatz ist geschützt!
            Select Case Prog_SPN_index
                Case 1
                    temp_form1.TextBox.Text = "Dieses TOF Verteilung kann nicht gelöscht werden!"
                Case 2
                    temp_form1.TextBox.Text = "This SFT distribution can not be deleted!"
            End Select
            temp_form1.ShowDialog()
            temp_Error = 1
            Exit Sub
        End If
        '-------------------------------------------------------------------------------------------------
        '   2. Hinweis auf zukünftige Datenlöschung! => Freigabe einholen
        '-------------------------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form1.TextBox.Text = "Soll die TOF Verteilung: " & temp_TOF_Bez & " tatsächlich gelöscht werden? "
            Case 2
                temp_form1.TextBox.Text = "Should the SFT distribution:  " & temp_TOF_Bez & " be deleted? "
        End Select
        Prog_Abfrage = 0
        temp_form1.ShowDialog()
        ' Only a 1 in Prog_Abfrage after the confirmation notice lets the table be rebuilt.
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        '---------------------------------------------------------------------------------------------------
        '   3. Struktur anpassen
        '---------------------------------------------------------------------------------------------------
        Dim h_Spalten As Integer
        Dim temp_Change As Integer

        ' Snapshot of the entire table at the fixed inner bounds; it is needed because the ReDim
        ' below clears H_T_ncT.
        ReDim temp_T_trans_ncT_temp(H_T_ncT(0, 0, 0), 12, 17)
        temp_T_trans_ncT_temp(0, 0, 0) = H_T_ncT(0, 0, 0)
        For h_Reiter = 1 To H_T_ncT(0, 0, 0)
            temp_T_trans_ncT_temp(h_Reiter, 0, 0) = H_T_ncT(h_Reiter, 0, 0)
            temp_T_trans_ncT_temp(h_Reiter, 1, 0) = H_T_ncT(h_Reiter, 1, 0)
            For h_Laststufen = 1 To H_T_ncT(h_Reiter, 1, 0)
                temp_T_trans_ncT_temp(h_Reiter, 0, h_Laststufen) = H_T_ncT(h_Reiter, 0, h_Laststufen)
                For h_Spalten = 1 To 12
                    temp_T_trans_ncT_temp(h_Reiter, h_Spalten, h_Laststufen) = H_T_ncT(h_Reiter, h_Spalten, h_Laststufen)
                Next
            Next
        Next

        '---------------------------------------------------------------------------------------------------
        '   4. Struktur H_T_ncT(h_Reiter, h_Spalten, h_Laststufen) neu definieren
        '---------------------------------------------------------------------------------------------------
        ReDim H_T_ncT(temp_T_trans_ncT_temp(0, 0, 0) - 1, 12, 17)
        ' The header count drops by one before the copy loop, which still runs over the old count
        ' taken from the snapshot.
        H_T_ncT(0, 0, 0) = temp_T_trans_ncT_temp(0, 0, 0) - 1

        temp_Change = 0
        ' temp_Change is the new index of each kept entry. Entries after the deleted one move down
        ' by one; deleting 8 of 10 moves entries 9 and 10 to 8 and 9.
        For h_Reiter = 1 To temp_T_trans_ncT_temp(0, 0, 0)
            If h_Reiter <> temp_TOF_Loeschen Then
                temp_Change = temp_Change + 1
                H_T_ncT(temp_Change, 0, 0) = temp_T_trans_ncT_temp(h_Reiter, 0, 0)
                H_T_ncT(temp_Change, 1, 0) = temp_T_trans_ncT_temp(h_Reiter, 1, 0)
                For h_Laststufen = 1 To H_T_ncT(temp_Change, 1, 0)
                    H_T_ncT(temp_Change, 0, h_Laststufen) = temp_T_trans_ncT_temp(h_Reiter, 0, h_Laststufen)
                    For h_Spalten = 1 To 12
                        H_T_ncT(temp_Change, h_Spalten, h_Laststufen) = temp_T_trans_ncT_temp(h_Reiter, h_Spalten, h_Laststufen)
                    Next
                Next
            End If
        Next

        KuV_Abfrage = 1
    End Sub

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------
    Public Sub KuV_TOF_kopieren(ByRef temp_TOF_Bez As String, ByRef temp_Error As Integer)

        ' Duplicates a TOF distribution under a new name. It asks for the target, refuses
        ' protected targets 1 to 6, confirms an overwrite and finds the source by temp_TOF_Bez. It
        ' then overwrites the target in place or appends the copy. The ByRef temp_TOF_Bez returns
        ' the copy's name.
        Dim temp_form1 As New F_KuV_neu_
        Dim temp_form2 As New F_KuV_Hinweis_

        Dim temp_TOF_Bez_Kopie As String
        Dim temp_TOF_Change As Integer
        Dim temp_Link_TOF_Bez As Integer
        Dim temp_T_trans_ncT_temp(1, 12, 17) As Object
        '------------------------------------------------------------------------------------------------
        '   1. Abfrage der Bezeichnung für kopierte Kollektive
        '------------------------------------------------------------------------------------------------
        Select Case Prog_SPN_index
            Case 1
                temp_form1.Text = "TOF Verteilung kopieren"
                temp_form1.Label_Bez.Text = ("Bezeichnung:")
            Case 2
                temp_form1.Text = "Copy SFT distribution"
                temp_form1.Label_Bez.Text = ("Name:")
        End Select
        Prog_Abfrage = 0
        temp_form1.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If
        temp_TOF_Bez_Kopie = temp_form1.TextBox_Bez.Text
        '------------------------------------------------------------------------------------------------
        '   2. Suche der Bezeichnung, wenn schon existent (=> Überschreibung!)
        '------------------------------------------------------------------------------------------------
        temp_TOF_Change = 0
        ' First match with Exit For; a positive temp_TOF_Change selects the in-place overwrite
        ' later.
        For j = 1 To H_T_ncT(0, 0, 0)
            If temp_TOF_Bez_Kopie = H_T_ncT(j, 0, 0) Then
                temp_TOF_Change = j
                Exit For
            End If
        Next
        If temp_TOF_Change > 0 Then
            If temp_TOF_Change <= 6 Then
                'Der Datensatz ist geschützt!
                Select Case Prog_SPN_index
                    Case 1
                        temp_form2.TextBox.Text = "Diese TOF Verteilung kann nicht geändert werden!"
                    Case 2
                        temp_form2.TextBox.Text = "This SFT distribution can not be changed!"
                End Select
                temp_form2.ShowDialog()
                temp_Error = 1
                Exit Sub
            End If
            Select Case Prog_SPN_index
                Case 1
                    temp_form2.TextBox.Text = "Es existiert bereits eine TOF Verteilung mit der Bezeichnung: " & _
                    temp_TOF_Bez_Kopie & "! Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    temp_form2.TextBox.Text = "A SFT distribution with name: " & temp_TOF_Bez_Kopie & _
                    " already exists! With OK all existing data will be deleted!"
            End Select
            Prog_Abfrage = 0
            temp_form2.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
        End If
        '------------------------------------------------------------------------------------------------
        '   3. Suche der Bezeichnung      
        '------------------------------------------------------------------------------------------------
        temp_Link_TOF_Bez = 0
        ' The source is found by the caller's name, first match.
        For j = 1 To H_T_ncT(0, 0, 0)
            If temp_TOF_Bez = H_T_ncT(j, 0, 0) Then
                temp_Link_TOF_Bez = j
                Exit For
            End If
        Next
        ' This catches both copying a distribution onto itself (same index) and an unknown source
        ' with a new target name (both 0).
        If temp_Link_TOF_Bez = temp_TOF_Change Then
            temp_Error = 1
            Exit Sub
        End If
        '------------------------------------------------------------------------------------------------
        '   4. Struktur der kopierten Verteilung vorhandene Verteilung anpassen   
        '------------------------------------------------------------------------------------------------

        If temp_TOF_Change > 0 Then
            ' The in-place overwrite reads the source straight from H_T_ncT. No resize happens in
            ' this branch, so both indices stay valid throughout.
            H_T_ncT(temp_TOF_Change, 0, 0) = temp_TOF_Bez_Kopie
            H_T_ncT(temp_TOF_Change, 1, 0) = H_T_ncT(temp_Link_TOF_Bez, 1, 0)
            For j = 1 To H_T_ncT(temp_Link_TOF_Bez, 1, 0)
                H_T_ncT(temp_TOF_Change, 0, j) = H_T_ncT(temp_Link_TOF_Bez, 0, j)
                For i = 1 To 12
                    H_T_ncT(temp_TOF_Change, i, j) = H_T_ncT(temp_Link_TOF_Bez, i, j)
                Next
            Next
        Else
            ' The append branch needs a snapshot because the ReDim below clears H_T_ncT.
            ReDim temp_T_trans_ncT_temp(H_T_ncT(0, 0, 0), 12, 17)
            'Kopiervorgang erstellen
            temp_T_trans_ncT_temp(0, 0, 0) = H_T_ncT(0, 0, 0)
            For X_Laststufen = 1 To H_T_ncT(0, 0, 0)
                temp_T_trans_ncT_temp(X_Laststufen, 0, 0) = H_T_ncT(X_Laststufen, 0, 0)
                temp_T_trans_ncT_temp(X_Laststufen, 1, 0) = H_T_ncT(X_Laststufen, 1, 0)
                For j = 1 To temp_T_trans_ncT_temp(X_Laststufen, 1, 0)
                    temp_T_trans_ncT_temp(X_Laststufen, 0, j) = H_T_ncT(X_Laststufen, 0, j)
                    For i = 1 To 12
                        temp_T_trans_ncT_temp(X_Laststufen, i, j) = H_T_ncT(X_Laststufen, i, j)
                    Next
                Next
            Next

            'Struktur H_T_ncT neu schaffen
            ReDim H_T_ncT(temp_T_trans_ncT_temp(0, 0, 0) + 1, 12, 17)
            ' The header count grows by one before the copy-back; the loop bound still comes from
            ' the snapshot's old count.
            H_T_ncT(0, 0, 0) = temp_T_trans_ncT_temp(0, 0, 0) + 1

            'Einfügen des Kopievorganges!
            For X_Laststufen = 1 To temp_T_trans_ncT_temp(0, 0, 0)
                H_T_ncT(X_Laststufen, 0, 0) = temp_T_trans_ncT_temp(X_Laststufen, 0, 0)
                H_T_ncT(X_Laststufen, 1, 0) = temp_T_trans_ncT_temp(X_Laststufen, 1, 0)
                For j = 1 To H_T_ncT(X_Laststufen, 1, 0)
                    H_T_ncT(X_Laststufen, 0, j) = temp_T_trans_ncT_temp(X_Laststufen, 0, j)
                    For i = 1 To 12
                        H_T_ncT(X_Laststufen, i, j) = temp_T_trans_ncT_temp(X_Laststufen, i, j)
                    Next
                Next
            Next
            ' After the copy-back, the source index still refers to the same distribution. So the
            ' copy is taken from H_T_ncT itself into the new last index.
            temp_TOF_Change = H_T_ncT(0, 0, 0)
            H_T_ncT(temp_TOF_Change, 0, 0) = temp_TOF_Bez_Kopie
            H_T_ncT(temp_TOF_Change, 1, 0) = H_T_ncT(temp_Link_TOF_Bez, 1, 0)
            For j = 1 To H_T_ncT(temp_TOF_Change, 1, 0)
                H_T_ncT(temp_TOF_Change, 0, j) = H_T_ncT(temp_Link_TOF_Bez, 0, j)
                For i = 1 To 12
                    H_T_ncT(temp_TOF_Change, i, j) = H_T_ncT(temp_Link_TOF_Bez, i, j)
                Next
            Next

        End If

        ' The caller receives the copy's name, and KuV_Abfrage records that the table changed.
        temp_TOF_Bez = temp_TOF_Bez_Kopie
        KuV_Abfrage = 1
    End Sub

    '------------------------------------------------------------------------------------------------
    '------------------------------------------------------------------------------------------------

    Public Sub KuV_TOF_TG()
        ' Shows the TG parameters in F_KuV_Para_TG_. It fills a grid of the 13 fixed temperature
        ' levels with Para_RDO09_TG, a chart with one curve per level built with Func_T_RDO, and a
        ' 12-by-5 grid of Para_ncT_TG. It writes nothing back to these arrays itself and neither
        ' reads nor resets Prog_Abfrage.
        Dim temp_form = New F_KuV_Para_TG_
        Dim temp_min As Double

        ' Row 0 is the header and rows 1 to 13 the levels -12.5 to 47.5 in steps of 5, the same
        ' levels a new TOF distribution starts with.
        temp_form.DataGrid_Para_RDO09.RowCount = 14
        temp_form.DataGrid_Para_RDO09.ColumnCount = 2

        ' The header of the level column follows the language: TOF for index 1, SFT for index 2.
        Select Case Prog_SPN_index
            Case 1
                temp_form.DataGrid_Para_RDO09.Rows(0).Cells(0).Value = "TOF"
            Case 2
                temp_form.DataGrid_Para_RDO09.Rows(0).Cells(0).Value = "SFT"
        End Select
        temp_form.DataGrid_Para_RDO09.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        temp_form.DataGrid_Para_RDO09.Rows(0).Cells(0).ReadOnly = True
        temp_form.DataGrid_Para_RDO09.Rows(0).Cells(1).Value = "Para a"
        temp_form.DataGrid_Para_RDO09.Rows(0).Cells(1).Style.BackColor = Color.LightGray
        temp_form.DataGrid_Para_RDO09.Rows(0).Cells(1).ReadOnly = True
        '----------
        For i = 1 To 13
            temp_form.DataGrid_Para_RDO09.Rows(i).Cells(0).Value = (-12.5 + (5 * (i - 1)))
            ' Para_RDO09_TG is indexed 1 to 13, in step with the grid rows and their temperature
            ' levels.
            temp_form.DataGrid_Para_RDO09.Rows(i).Cells(1).Value = Para_RDO09_TG(i)
        Next

        temp_form.Chart_Temp_RDO09.Series.Clear()
        ' One line series per temperature level, named after that level and drawn two pixels wide.
        For i = 1 To 13
            temp_form.Chart_Temp_RDO09.Series.Add(i - 1)
            temp_form.Chart_Temp_RDO09.Series(i - 1).ChartType = SeriesChartType.Line
            temp_form.Chart_Temp_RDO09.Series(i - 1).BorderWidth = 2
            temp_min = -12.5 + (5 * (i - 1))
            temp_form.Chart_Temp_RDO09.Series(i - 1).Name = temp_min

            ' Each curve has 36 points. The third argument of Func_T_RDO runs from 0 to 350 in
            ' steps of 10, while y is -j, so y goes from 0 down to -35 and one y unit matches 10
            ' of that argument. The function's result gives the x value.
            For j = 0 To 35
                temp_form.Chart_Temp_RDO09.Series(i - 1).Points.AddXY(AD_1.Func_1.Func_T_RDO(Para_RDO09_TG(i), temp_min, j * 10), -j)
            Next
        Next
        ' Fixed axes: x covers the level range -12.5 to 47.5, and y covers 0 to -35, the values
        ' the loop plots.
        temp_form.Chart_Temp_RDO09.ChartAreas(0).AxisX.Minimum = -12.5
        temp_form.Chart_Temp_RDO09.ChartAreas(0).AxisX.Maximum = 47.5
        temp_form.Chart_Temp_RDO09.ChartAreas(0).AxisX.Interval = 5
        temp_form.Chart_Temp_RDO09.ChartAreas(0).AxisY.Minimum = -35
        temp_form.Chart_Temp_RDO09.ChartAreas(0).AxisY.Maximum = 0
        temp_form.Chart_Temp_RDO09.ChartAreas(0).AxisY.Interval = 5

        ' 13 rows are the header plus ncT_1 to ncT_12; 6 columns are the label plus k1 to k5,
        ' filled from Para_ncT_TG(1..12, 1..5).
        temp_form.DataGrid_Para_ncT.RowCount = 13
        temp_form.DataGrid_Para_ncT.ColumnCount = 6
        For i = 1 To 12
            temp_form.DataGrid_Para_ncT.Rows(i).Cells(0).Value = "ncT_" & i
            temp_form.DataGrid_Para_ncT.Rows(i).Cells(0).Style.BackColor = Color.LightGray
            temp_form.DataGrid_Para_ncT.Rows(i).Cells(0).ReadOnly = True
        Next
        For j = 1 To 5
            temp_form.DataGrid_Para_ncT.Rows(0).Cells(j).Value = "k" & j
            temp_form.DataGrid_Para_ncT.Rows(0).Cells(j).Style.BackColor = Color.LightGray
            temp_form.DataGrid_Para_ncT.Rows(0).Cells(j).ReadOnly = True
        Next
        For i = 1 To 12
            For j = 1 To 5
                temp_form.DataGrid_Para_ncT.Rows(i).Cells(j).Value = Para_ncT_TG(i, j)
            Next
        Next

        temp_form.ShowDialog()

    End Sub
End Module
