' Keeps a shared Object table of steps, VA_AWG_ZF_Erg, in step with the grid
' VA_AWT_DataGrid_ErgZF: cell (0,1) holds the step count, (0,2) the column count, rows 1 and 2
' carry column headers, and step n sits in row n + 2, using columns 1 upward. The procedures
' append, delete, move, copy and paste steps, or read them back from the grid, where step i is
' grid row i + 1. Delete, move and copy/paste act only when VA_AWT_Num1 is nonzero and equals the
' stored step count, and take their selection from selected grid cells. Each rebuild uses ReDim,
' copies through temporary arrays and rewrites both counts; copy fills the buffer
' VA_AWG_ZF_Erg_copy, whose (0,0) holds its row count, and paste empties it.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports AD_0

Partial Module SELMEVO_Daten

    ''' <summary>
    ''' Appends one step row after the existing steps; temp_Dat(0) must carry the column count and
    ''' temp_Dat(1) to temp_Dat(n) the values, and any other column count leaves the table untouched
    ''' with no error raised.
    ''' </summary>
    Public Sub VA_AWG_ZF_hinzufuegen(ByVal temp_Dat() As Object)
        'VA_AWG_ZF_Erg(0,1) Anzahl Arbeitsschritte  ,    VA_AWG_ZF_Erg(0,2) Anzahl Parameter
        'VA_AWG_ZF_Erg(1,X)                         ,    VA_AWG_ZF_Erg(2,X) Spaltenbezeichnung
        'VA_AWG_ZF_Erg(x,1) Spaltenbezeichnung      ,    VA_AWG_ZF_Erg(x,2) ----"-----
        'temp_Dat(x)        Eingabe-Daten Array
        Dim temp_AWS_Anzahl_alt As Integer
        Dim temp_Spalten_Anzahl_alt As Integer
        Dim temp_Dat_alt(,) As Object
        ReDim temp_Dat_alt(1, 2)
        If VA_AWG_ZF_Erg(0, 2) = temp_Dat(0) Then    'Anzahl Spalten gleich ??
            temp_AWS_Anzahl_alt = VA_AWG_ZF_Erg(0, 1)
            temp_Spalten_Anzahl_alt = VA_AWG_ZF_Erg(0, 2)
            ReDim temp_Dat_alt(2 + temp_AWS_Anzahl_alt, temp_Spalten_Anzahl_alt)
            ' Array assignment makes temp_Dat_alt refer to the current table, so after the ReDim
            ' below gives VA_AWG_ZF_Erg a new empty array one row larger, headers and steps
            ' survive only through temp_Dat_alt and are copied back.
            temp_Dat_alt = VA_AWG_ZF_Erg
            ReDim VA_AWG_ZF_Erg(2 + temp_AWS_Anzahl_alt + 1, temp_Spalten_Anzahl_alt)
            For i = 1 To 2
                For ii = 1 To temp_Spalten_Anzahl_alt
                    VA_AWG_ZF_Erg(i, ii) = temp_Dat_alt(i, ii)
                Next ii
            Next i
            For i = 1 To temp_AWS_Anzahl_alt
                For ii = 1 To temp_Spalten_Anzahl_alt
                    VA_AWG_ZF_Erg(2 + i, ii) = temp_Dat_alt(2 + i, ii)
                Next ii
            Next i
            ' Example: with 3 steps and 4 columns the new table has bounds (6, 4), rows 3 to 5 are
            ' copied back, row 6 receives temp_Dat(1) to temp_Dat(4), and the step count becomes
            ' 4.
            For i = 1 To temp_Spalten_Anzahl_alt
                VA_AWG_ZF_Erg(2 + temp_AWS_Anzahl_alt + 1, i) = temp_Dat(i)
            Next i
            VA_AWG_ZF_Erg(0, 1) = temp_AWS_Anzahl_alt + 1
            VA_AWG_ZF_Erg(0, 2) = temp_Spalten_Anzahl_alt
        End If
    End Sub
    ''' <summary>
    ''' Removes every step whose grid row has at least one selected cell and closes the gaps,
    ''' keeping the remaining steps in their old order and the header rows unchanged.
    ''' </summary>
    Public Sub VA_AWG_ZF_loeschen(ByRef F_VA_main As F_VA_main_)
        'Subroutine: Einen AWS aus dem AWG löschen
        Dim temp_Dat_old(,) As Object
        Dim temp_DGV_Columnscount_alt As Integer
        Dim temp_AWS_Anzahl_alt As Integer
        Dim temp_Spalten_Anzahl_alt As Integer
        Dim temp_flag_ZF As Short
        Dim temp_AWS_index As Integer
        Dim temp_AWS_Anzahl_neu As Integer
        Dim i As Integer
        Dim ii As Integer

        ReDim temp_Dat_old(1, 1)
        ' A zero in VA_AWT_Num1 skips everything; the field is also compared with the stored step
        ' count, so deletion runs only while field and table agree.
        If F_VA_main.VA_AWT_Num1.Value <> 0 Then
            temp_AWS_index = System.Convert.ToInt32(F_VA_main.VA_AWT_Num1.Value)
            temp_DGV_Columnscount_alt = F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount
            temp_AWS_Anzahl_alt = VA_AWG_ZF_Erg(0, 1)
            temp_Spalten_Anzahl_alt = VA_AWG_ZF_Erg(0, 2)
            If temp_AWS_index = temp_AWS_Anzahl_alt Then    ' letzte Zeile soll NICHT gelöscht werden
                ReDim temp_Dat_old(temp_AWS_Anzahl_alt + 2, temp_Spalten_Anzahl_alt)
                For i = 1 To temp_Spalten_Anzahl_alt    ' 1.Zeile bis letzte Spalte
                    temp_Dat_old(1, i) = VA_AWG_ZF_Erg(1, i)
                    temp_Dat_old(2, i) = VA_AWG_ZF_Erg(2, i)
                Next i
                temp_AWS_Anzahl_neu = 0
                ' Kept steps are packed from row 3 on, with temp_AWS_Anzahl_neu as the write
                ' position. Example: 5 steps with steps 2 and 4 selected leave a count of 3 and
                ' steps 1, 3, 5 in rows 3, 4, 5.
                For i = 1 To temp_AWS_Anzahl_alt    '2.Zeile bis letzte Zeile     alte AWS
                    temp_flag_ZF = 0
                    For ii = 1 To temp_DGV_Columnscount_alt
                        ' The cell index is zero-based, hence ii - 1; the selection test scans the
                        ' grid's column count, while the copy below uses the stored column count.
                        If F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(i + 1).Cells(ii - 1).Selected = True Then
                            temp_flag_ZF = 1    ' diese Zeile (AWS) soll gelöscht werden
                        End If
                    Next ii
                    If temp_flag_ZF = 0 Then
                        temp_AWS_Anzahl_neu = temp_AWS_Anzahl_neu + 1
                        For ii = 1 To temp_Spalten_Anzahl_alt
                            temp_Dat_old(temp_AWS_Anzahl_neu + 2, ii) = VA_AWG_ZF_Erg(i + 2, ii)
                        Next ii
                    End If
                Next i
                ' The upper bound reduces to new count + 2; if every step was selected only the
                ' header rows remain and the count becomes 0.
                ReDim VA_AWG_ZF_Erg(temp_AWS_Anzahl_neu + 2 + 1 - 1, temp_Spalten_Anzahl_alt)    'alle Daten Zurückschreiben
                For i = 1 To temp_Spalten_Anzahl_alt
                    VA_AWG_ZF_Erg(1, i) = temp_Dat_old(1, i)
                    VA_AWG_ZF_Erg(2, i) = temp_Dat_old(2, i)
                Next i
                For i = 1 To temp_AWS_Anzahl_neu
                    For ii = 1 To temp_Spalten_Anzahl_alt
                        VA_AWG_ZF_Erg(i + 2, ii) = temp_Dat_old(i + 2, ii)
                    Next ii
                Next i
                VA_AWG_ZF_Erg(0, 1) = temp_AWS_Anzahl_neu
                VA_AWG_ZF_Erg(0, 2) = temp_Spalten_Anzahl_alt
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the block of selected steps one place up (temp_index = 1) or down (temp_index = 2) by
    ''' swapping it with the neighbouring step; any other temp_index leaves the table unchanged.
    ''' </summary>
    Public Sub VA_AWT_ZF_Daten_oben_schieben(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        'add-Info  : orientiert sich am Datafield im Formular
        'Input     : temp_index=1: oben schieben  temp_index=2: unten schieben
        Dim temp_Dat_old(,) As Object
        Dim temp_DGV_Columnscount_alt As Integer
        Dim temp_AWS_Anzahl_alt As Integer
        Dim temp_Spalten_Anzahl_alt As Integer
        Dim temp_flag_ZF As Short
        Dim temp_flag_ZF_start As Integer
        Dim temp_AWS_index As Integer
        Dim temp_AWS_Anzahl As Integer
        Dim i As Integer
        Dim ii As Integer

        ReDim temp_Dat_old(1, 1)
        If F_VA_main.VA_AWT_Num1.Value <> 0 Then
            temp_AWS_index = System.Convert.ToInt32(F_VA_main.VA_AWT_Num1.Value)
            temp_DGV_Columnscount_alt = F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount
            temp_AWS_Anzahl_alt = VA_AWG_ZF_Erg(0, 1)
            temp_Spalten_Anzahl_alt = VA_AWG_ZF_Erg(0, 2)
            If temp_AWS_index = temp_AWS_Anzahl_alt Then
                ReDim temp_Dat_old(temp_AWS_Anzahl_alt + 2, temp_Spalten_Anzahl_alt)
                For i = 1 To temp_Spalten_Anzahl_alt
                    temp_Dat_old(1, i) = VA_AWG_ZF_Erg(1, i)
                    temp_Dat_old(2, i) = VA_AWG_ZF_Erg(2, i)
                Next i
                temp_AWS_Anzahl = 0
                ' Every step is copied to temp_Dat_old, while temp_flag_ZF_start keeps the first
                ' selected step and temp_AWS_Anzahl counts selected ones; the rebuild treats the
                ' block as running contiguously from that first step over that many rows.
                For i = 1 To temp_AWS_Anzahl_alt    'AWS_Zeile
                    temp_flag_ZF = 0
                    For ii = 1 To temp_DGV_Columnscount_alt 'Spalte
                        If F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(i + 1).Cells(ii - 1).Selected = True Then
                            temp_flag_ZF = 1    ' markierte Spalten (AWS)
                        End If
                    Next ii
                    For ii = 1 To temp_Spalten_Anzahl_alt
                        temp_Dat_old(i + 2, ii) = VA_AWG_ZF_Erg(i + 2, ii)
                    Next ii
                    If temp_flag_ZF = 1 Then
                        If temp_AWS_Anzahl = 0 Then
                            temp_flag_ZF_start = i
                        End If
                        temp_AWS_Anzahl = temp_AWS_Anzahl + 1
                    End If
                Next i
                If temp_index = 1 Then  'soll oben geschoben werden
                    ' Moving up needs a block that neither starts at step 1 nor covers every step.
                    ' With nothing selected the start stays 0, drops to -1, and every step passes
                    ' the lower-row test, so the old order is rewritten.
                    If temp_flag_ZF_start <> 1 Then ' die Markierung darf sich nicht in der ersten Zeile befinden
                        If temp_AWS_Anzahl <> temp_AWS_Anzahl_alt Then
                            ReDim VA_AWG_ZF_Erg(temp_AWS_Anzahl_alt + 2, temp_Spalten_Anzahl_alt)
                            For i = 1 To temp_Spalten_Anzahl_alt
                                VA_AWG_ZF_Erg(1, i) = temp_Dat_old(1, i)
                                VA_AWG_ZF_Erg(2, i) = temp_Dat_old(2, i)
                            Next i
                            VA_AWG_ZF_Erg(0, 1) = temp_AWS_Anzahl_alt
                            VA_AWG_ZF_Erg(0, 2) = temp_Spalten_Anzahl_alt
                            ' Example: 5 steps with 3 and 4 selected give start 3 and count 2; the
                            ' start drops to 2 and the output order becomes 1, 3, 4, 2, 5, with ii
                            ' advancing once per written row.
                            temp_flag_ZF_start = temp_flag_ZF_start - 1
                            ii = 0
                            For i = 1 To temp_AWS_Anzahl_alt    'AWS_Zeile
                                If i = temp_flag_ZF_start Then
                                    For k = 1 To temp_AWS_Anzahl
                                        ii = ii + 1
                                        For iii = 1 To temp_Spalten_Anzahl_alt  'Spalte
                                            ' temp_Dat_old(2 + i + k) reads the k-th selected
                                            ' step, because the block begins right after step i,
                                            ' the row pushed below it.
                                            VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(2 + i + k, iii) 'markierte Zeile
                                        Next iii
                                    Next k
                                    ii = ii + 1
                                    For iii = 1 To temp_Spalten_Anzahl_alt
                                        VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(i + 2, iii)   'Zeile davor
                                    Next iii
                                Else
                                    If i < temp_flag_ZF_start Then
                                        ii = ii + 1
                                        For iii = 1 To temp_Spalten_Anzahl_alt  'Spalte
                                            VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(i + 2, iii) 'Zeile über den markierten Zeilen
                                        Next iii
                                    End If
                                    If i > temp_flag_ZF_start + temp_AWS_Anzahl Then
                                        ii = ii + 1
                                        For iii = 1 To temp_Spalten_Anzahl_alt  'Spalte
                                            VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(i + 2, iii)   'Zeile unter den markierten Zeilen
                                        Next iii
                                    End If
                                End If
                            Next i
                        End If
                    End If
                End If
                If (temp_index = 2) Then    '           soll unten geschoben werden
                    ' Moving down needs at least one selected step, a block whose last step is not
                    ' the final step, and not every step selected.
                    If (((temp_flag_ZF_start + temp_AWS_Anzahl - 1) <> temp_AWS_Anzahl_alt) And (temp_AWS_Anzahl <> temp_AWS_Anzahl_alt) And (temp_AWS_Anzahl <> 0)) Then
                        'die markierung darf sich nicht in der letzten Zeile befinden und alle Zeilen dürfen nicht markiert sein
                        ReDim VA_AWG_ZF_Erg(temp_AWS_Anzahl_alt + 2, temp_Spalten_Anzahl_alt)
                        For i = 1 To temp_Spalten_Anzahl_alt
                            VA_AWG_ZF_Erg(1, i) = temp_Dat_old(1, i)
                            VA_AWG_ZF_Erg(2, i) = temp_Dat_old(2, i)
                        Next i
                        VA_AWG_ZF_Erg(0, 1) = temp_AWS_Anzahl_alt
                        VA_AWG_ZF_Erg(0, 2) = temp_Spalten_Anzahl_alt
                        ' Example: 5 steps with 2 and 3 selected give start 2 and count 2; the
                        ' start rises to 3, and when i reaches it step 4 is written first,
                        ' followed by steps 2 and 3, giving 1, 4, 2, 3, 5.
                        temp_flag_ZF_start = temp_flag_ZF_start + 1
                        ii = 0
                        For i = 1 To temp_AWS_Anzahl_alt
                            If i = temp_flag_ZF_start Then       'aktuell markiert
                                ii = ii + 1
                                For iii = 1 To temp_Spalten_Anzahl_alt
                                    VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(i + 2 + temp_AWS_Anzahl - 1, iii)
                                Next iii
                                For k = 1 To temp_AWS_Anzahl
                                    ii = ii + 1
                                    For iii = 1 To temp_Spalten_Anzahl_alt
                                        VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(i + 2 + k - 2, iii)
                                    Next iii
                                Next k
                            Else
                                If i < temp_flag_ZF_start - 1 Then
                                    ii = ii + 1
                                    For iii = 1 To temp_Spalten_Anzahl_alt
                                        VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(i + 2, iii)
                                    Next iii
                                End If
                                If i > temp_flag_ZF_start + temp_AWS_Anzahl - 1 Then
                                    ii = ii + 1
                                    For iii = 1 To temp_Spalten_Anzahl_alt
                                        VA_AWG_ZF_Erg(ii + 2, iii) = temp_Dat_old(i + 2, iii)
                                    Next iii
                                End If
                            End If
                        Next i
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Copies steps with a selected cell into the shared buffer (temp_index = 1), or inserts the
    ''' buffered steps before the first selected step (temp_index = 2), appending them at the end
    ''' when nothing is selected.
    ''' </summary>
    Public Sub VA_AWT_ZF_Daten_copy_paste(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        'Input     : temp_index=1: Kopieren  temp_index=2: Einfügen vor dem markierten AWS
        'Output    : vergleiche VA_AWT_ZF_Daten_oben_schieben
        Dim temp_Dat_old(,) As Object
        Dim temp_Dat_copy(,) As Object
        Dim temp_Dat_copy_Count As Integer
        Dim temp_DGV_Columnscount_alt As Integer
        Dim temp_AWS_Anzahl_alt As Integer
        Dim temp_Spalten_Anzahl_alt As Integer
        Dim temp_flag_ZF(,) As Boolean
        Dim temp_flag_ZF_1 As Short
        Dim temp_flag_ZF_start As Integer
        Dim temp_AWS_index As Integer
        Dim i As Integer
        Dim ii As Integer

        ReDim temp_Dat_old(1, 1)
        ReDim temp_flag_ZF(1, 1)
        If F_VA_main.VA_AWT_Num1.Value <> 0 Then
            temp_AWS_index = System.Convert.ToInt32(F_VA_main.VA_AWT_Num1.Value)
            temp_DGV_Columnscount_alt = F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount
            temp_AWS_Anzahl_alt = VA_AWG_ZF_Erg(0, 1)
            temp_Spalten_Anzahl_alt = VA_AWG_ZF_Erg(0, 2)
            If temp_AWS_index = temp_AWS_Anzahl_alt Then
                If temp_index = 1 Then  'Kopieren
                    temp_Dat_copy_Count = 0
                    ' The buffer is replaced only when at least one step is selected; with no
                    ' selection the earlier buffer and its count stay as they were.
                    For i = 1 To temp_AWS_Anzahl_alt    'AWS_Zeile
                        temp_flag_ZF_1 = 0
                        For ii = 1 To temp_DGV_Columnscount_alt 'Spalte
                            If F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(i + 1).Cells(ii - 1).Selected = True Then
                                temp_flag_ZF_1 = 1    ' markierte Spalte (AWS)
                                Exit For
                            End If
                        Next ii
                        If temp_flag_ZF_1 = 1 Then
                            temp_Dat_copy_Count = temp_Dat_copy_Count + 1
                            If temp_Dat_copy_Count = 1 Then  'Ja
                                ' The first selected step restarts the buffer, dropping anything
                                ' copied earlier; cell (0,0) stores the number of buffered rows.
                                ReDim VA_AWG_ZF_Erg_copy(1, temp_Spalten_Anzahl_alt)
                                VA_AWG_ZF_Erg_copy(0, 0) = 1
                                For ii = 1 To temp_Spalten_Anzahl_alt
                                    VA_AWG_ZF_Erg_copy(temp_Dat_copy_Count, ii) = VA_AWG_ZF_Erg(i + 2, ii) 'markierte Zeile
                                Next ii
                            Else
                                ' Each further step grows the buffer by one row: existing rows are
                                ' saved in temp_Dat_old, the buffer is reallocated empty and
                                ' restored, and the new step goes into the last row, keeping
                                ' top-to-bottom order.
                                ReDim temp_Dat_old(VA_AWG_ZF_Erg_copy(0, 0), temp_Spalten_Anzahl_alt)
                                For iii = 1 To VA_AWG_ZF_Erg_copy(0, 0)
                                    For ii = 1 To temp_Spalten_Anzahl_alt
                                        temp_Dat_old(iii, ii) = VA_AWG_ZF_Erg_copy(iii, ii)
                                    Next ii
                                Next iii
                                ReDim VA_AWG_ZF_Erg_copy(temp_Dat_copy_Count, temp_Spalten_Anzahl_alt)
                                VA_AWG_ZF_Erg_copy(0, 0) = temp_Dat_copy_Count
                                For iii = 1 To temp_Dat_copy_Count - 1
                                    For ii = 1 To temp_Spalten_Anzahl_alt
                                        VA_AWG_ZF_Erg_copy(iii, ii) = temp_Dat_old(iii, ii)
                                    Next ii
                                Next iii
                                For ii = 1 To temp_Spalten_Anzahl_alt
                                    VA_AWG_ZF_Erg_copy(temp_Dat_copy_Count, ii) = VA_AWG_ZF_Erg(i + 2, ii) 'markierte Zeile
                                Next ii
                            End If
                        End If
                    Next i
                End If
                If temp_index = 2 Then  'einfügen
                    If VA_AWG_ZF_Erg_copy(0, 0) <> 0 Then 'Nein
                        temp_flag_ZF_start = temp_AWS_Anzahl_alt + 1 'ohne Markierung am Ende einsetzen
                        For ii = 1 To temp_AWS_Anzahl_alt   'AWS_Zeile
                            temp_flag_ZF_1 = 0
                            For i = 1 To temp_DGV_Columnscount_alt  'Spalte
                                If F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(ii + 1).Cells(i - 1).Selected = True Then
                                    temp_flag_ZF_start = ii 'markierte Zeile
                                    ' GoTo leaves both nested loops at once, so the first selected
                                    ' step in top-down order becomes the insertion point.
                                    GoTo Weiter             'erste markierte Zeile gefunden
                                End If
                            Next i
                        Next ii
Weiter:
                        ReDim temp_Dat_old(temp_AWS_Anzahl_alt + 2, temp_Spalten_Anzahl_alt)
                        For i = 1 To temp_Spalten_Anzahl_alt
                            temp_Dat_old(1, i) = VA_AWG_ZF_Erg(1, i)
                            temp_Dat_old(2, i) = VA_AWG_ZF_Erg(2, i)
                        Next i
                        For i = 1 To temp_AWS_Anzahl_alt 'AWS-Zeile
                            For ii = 1 To temp_Spalten_Anzahl_alt
                                temp_Dat_old(i + 2, ii) = VA_AWG_ZF_Erg(i + 2, ii)
                            Next ii
                        Next i
                        temp_Dat_copy_Count = VA_AWG_ZF_Erg_copy(0, 0) 'Inhalte der AWS-Zeilen einsetzen
                        ' The upper bound is old count + 2 + buffered count. Example: 4 steps, 2
                        ' buffered rows and step 3 selected give steps 1 and 2 in place, the
                        ' buffer at positions 3 and 4, old steps 3 and 4 at 5 and 6, and a count
                        ' of 6.
                        ReDim VA_AWG_ZF_Erg(temp_AWS_Anzahl_alt + 2 + temp_Dat_copy_Count + 1 - 1, temp_Spalten_Anzahl_alt)
                        For i = 1 To temp_Spalten_Anzahl_alt
                            VA_AWG_ZF_Erg(1, i) = temp_Dat_old(1, i)
                            VA_AWG_ZF_Erg(2, i) = temp_Dat_old(2, i)
                        Next i
                        For i = 1 To temp_flag_ZF_start - 1
                            For ii = 1 To temp_Spalten_Anzahl_alt
                                VA_AWG_ZF_Erg(i + 2, ii) = temp_Dat_old(i + 2, ii)
                            Next ii
                        Next i
                        For i = 1 To temp_Dat_copy_Count
                            For ii = 1 To temp_Spalten_Anzahl_alt
                                VA_AWG_ZF_Erg(i + 2 + temp_flag_ZF_start - 1, ii) = VA_AWG_ZF_Erg_copy(i, ii)    'vor die markierte Zeile einsetzen
                            Next ii
                        Next i
                        ' Copies old steps from the insertion point onward, shifted down by the
                        ' buffer size; when inserting at the end this loop runs zero times.
                        For i = 1 To temp_AWS_Anzahl_alt - temp_flag_ZF_start + 1
                            For ii = 1 To temp_Spalten_Anzahl_alt
                                VA_AWG_ZF_Erg(i + 2 + temp_Dat_copy_Count + temp_flag_ZF_start - 1, ii) = temp_Dat_old(i + 2 + temp_flag_ZF_start - 1, ii)
                            Next ii
                        Next i
                        VA_AWG_ZF_Erg(0, 1) = temp_AWS_Anzahl_alt + temp_Dat_copy_Count
                        VA_AWG_ZF_Erg(0, 2) = temp_Spalten_Anzahl_alt
                        ' Emptying the buffer after inserting means each copy can be pasted once
                        ' only.
                        ReDim VA_AWG_ZF_Erg_copy(1, 1)
                        VA_AWG_ZF_Erg_copy(0, 0) = 0
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Resizes the table to the step count in VA_AWT_Num1, then overwrites each step's marked
    ''' columns with the current grid values, leaving other columns as stored.
    ''' </summary>
    Public Sub VA_AWG_ZF_aktualisieren(ByRef F_VA_main As F_VA_main_)
        Dim temp_Dat_old(,) As Object
        Dim temp_spaltenanzahl As Integer
        Dim temp_zaehler As Integer

        ReDim temp_Dat_old(1, 2)
        ' Nothing happens while element 0 of VA_AWG_ZF_Erg_Ansicht is 0; entries from 1 on that
        ' equal 1 mark the table columns read from the grid.
        If VA_AWG_ZF_Erg_Ansicht(0) <> 0 Then
            temp_spaltenanzahl = System.Convert.ToInt32(F_VA_main.VA_AWT_Num1.Value)    'soll sein
            If VA_AWG_ZF_Erg(0, 1) = Nothing Then VA_AWG_ZF_Erg(0, 1) = 0
            If VA_AWG_ZF_Erg(0, 1) <> temp_spaltenanzahl Then
                ReDim temp_Dat_old(2 + VA_AWG_ZF_Erg(0, 1), VA_AWG_ZF_Erg(0, 2))
                ' As in the append procedure, temp_Dat_old now refers to the old table and
                ' survives the ReDim, which gives VA_AWG_ZF_Erg a new array sized for the target
                ' step count.
                temp_Dat_old = VA_AWG_ZF_Erg
                ReDim VA_AWG_ZF_Erg(2 + temp_spaltenanzahl, temp_Dat_old(0, 2))
                For i = 1 To 2
                    For ii = 1 To temp_Dat_old(0, 2)
                        VA_AWG_ZF_Erg(i, ii) = temp_Dat_old(i, ii)
                    Next ii
                Next i
                ' Only the first Min(old, target) steps are carried over: shrinking drops trailing
                ' steps, growing leaves new rows empty until the grid values are read below.
                For i = 1 To System.Math.Min(CInt(temp_Dat_old(0, 1)), temp_spaltenanzahl)
                    For ii = 1 To temp_Dat_old(0, 2)
                        VA_AWG_ZF_Erg(2 + i, ii) = temp_Dat_old(2 + i, ii)
                    Next ii
                Next i
                VA_AWG_ZF_Erg(0, 1) = temp_spaltenanzahl
                VA_AWG_ZF_Erg(0, 2) = temp_Dat_old(0, 2)
            End If
            For i = 1 To temp_spaltenanzahl
                temp_zaehler = 0
                For ii = 1 To VA_AWG_ZF_Erg(0, 2)
                    If VA_AWG_ZF_Erg_Ansicht(ii) = 1 Then
                        temp_zaehler = temp_zaehler + 1
                        ' temp_zaehler counts only marked columns, so each marked column reads the
                        ' grid cell of the same rank. Example: with columns 1 and 3 marked and 2
                        ' not, column 1 reads cell 0, column 3 reads cell 1, and column 2 keeps
                        ' its value.
                        VA_AWG_ZF_Erg(2 + i, ii) = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(i + 1).Cells(temp_zaehler - 1).Value
                    End If
                Next ii
            Next i
        End If
    End Sub
End Module
