' Shows the per-year traffic table stored in the two-dimensional Prog_DTV_variabel array, lets the
' user edit it, and writes it back. Array row 0 holds the number of years in (0,0) and a
' first-year number in (0,1); rows 1 to N hold five values per year plus a sixth used only when
' Prog_Tool_Status is 6. Load copies the array into the grid, where row 0 is a locked header row
' and column 0 a locked year label. Num_ValueChanged keeps the grid at Num + 1 rows. Apply
' rebuilds the array and sets Prog_Abfrage to 1, cancel sets it to 2, and the picture-box handlers
' fill down, clear or compute DTV values inside the current selection.
Imports AD_0

Public Class F_RStO_DTV_variabel_
    ''' <summary>
    ''' A single ToolTip is shared by the three hover handlers; each Show call puts the text at the
    ''' hovered picture box.
    ''' </summary>
    Dim tt As New ToolTip
#Region "Laden des Formulars"
    ''' <summary>
    ''' Language index 2 gives English text; index 1 and any other value fall back to German, as in
    ''' the two hover handlers below.
    ''' </summary>
    Private Sub PicBox_DTV_MOver(sender As Object, e As EventArgs) Handles PicBox_DTV.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("DTV(SV) bearbeiten", PicBox_DTV)
            Case 2
                tt.Show("Edit DTV(SV)", PicBox_DTV)
            Case Else
                tt.Show("DTV(SV) bearbeiten", PicBox_DTV)
        End Select
    End Sub
    Private Sub PicBox_unten_ausfuellen_MOver(sender As Object, e As EventArgs) Handles PicBox_unten_ausfuellen.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("unten ausfüllen", PicBox_unten_ausfuellen)
            Case 2
                tt.Show("Copy down", PicBox_unten_ausfuellen)
            Case Else
                tt.Show("unten ausfüllen", PicBox_unten_ausfuellen)
        End Select
    End Sub
    Private Sub PicBox_PicBox_Auswahl_loeschen_MOver(sender As Object, e As EventArgs) Handles PicBox_Auswahl_loeschen.MouseHover
        Select Case Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Auswahl löschen", PicBox_Auswahl_loeschen)
            Case 2
                tt.Show("Delete selection", PicBox_Auswahl_loeschen)
            Case Else
                tt.Show("Auswahl löschen", PicBox_Auswahl_loeschen)
        End Select
    End Sub
    ''' <summary>
    ''' Only index 1 or 2 changes the captions; any other index leaves the designer texts in place.
    ''' </summary>
    Private Sub F_RStO_DTV_variabel__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Form "variable DTV-Verteilung einsehen" mit Daten füllen
        ' ========================================================

        Select Case Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "variable Verkehrsbelastung"
                Label_ND.Text = "Nutzungsdauer"
                Label_Jahre.Text = "[Jahre]"
                Button_uebernehmen.Text = "Übernehmen"
                Button_loeschen.Text = "Löschen"
                Button_abbrechen.Text = "Abbrechen"
            Case 2
                Me.Text = "Traffic loads"
                Label_ND.Text = "Life cycle"
                Label_Jahre.Text = "[Years]"
                Button_uebernehmen.Text = "Apply"
                Button_loeschen.Text = "Delete"
                Button_abbrechen.Text = "Cancel"
        End Select

        Dim i As Integer

        ' Nutzungsdauer setzen
        ' --------------------

        Num.Value = 1

        ' Überschriften erzeugen (ohne Werte)
        ' -----------------------------------

        DataGrid.ColumnHeadersVisible = False

        ' Setting Num raises Num_ValueChanged, which sizes the grid to Num + 1 rows, so row 0
        ' exists before it is written below. With no stored years Num becomes 0 and only the
        ' header row remains; the built-in column headers are hidden because row 0 serves as the
        ' header.
        If Prog_DTV_variabel(0, 0) > 0 Then Num.Value = CDec(Prog_DTV_variabel(0, 0)) Else Num.Value = 0

        Select Case Mod_0.Prog_SPN_index
            Case 1
                DataGrid.Rows(0).Cells(0).Value = "Nutzungsjahr"
            Case 2
                DataGrid.Rows(0).Cells(0).Value = "Year of use"
        End Select

        ' weitere Spalten benennen und Format setzen
        ' ------------------------------------------

        DataGrid.Rows(0).Cells(1).Value = "DTV(SV)"
        DataGrid.Rows(0).Cells(2).Value = "fA"
        DataGrid.Rows(0).Cells(3).Value = "f1"
        DataGrid.Rows(0).Cells(4).Value = "f2"
        DataGrid.Rows(0).Cells(5).Value = "f3"
        DataGrid.Rows(0).Cells(6).Value = "qBM"
        ' i - 1 runs over cells 0 to 6, locking and greying the whole header row so its labels
        ' can't be edited.
        For i = 1 To 7
            DataGrid.Rows(0).Cells(i - 1).ReadOnly = True
            DataGrid.Rows(0).Cells(i - 1).Style.BackColor = Color.LightGray
        Next i

        ' alle Daten auslesen
        ' -------------------

        If Prog_DTV_variabel(0, 0) > 0 Then
            Num.Value = CDec(Prog_DTV_variabel(0, 0))

            ' Array row j maps to grid row j, because grid row 0 is the header.
            For j = 1 To Prog_DTV_variabel(0, 0)

                ' Texte setzen
                ' ------------

                If Prog_DTV_variabel(0, 1) <> Nothing Then
                    ' Example: with (0,1) = 2020, row j = 3 is labelled 2022; without a first-year
                    ' number the label is just 3.
                    DataGrid.Rows(j).Cells(0).Value = Prog_DTV_variabel(0, 1) + (j - 1)
                Else
                    DataGrid.Rows(j).Cells(0).Value = j
                End If
                DataGrid.Rows(j).Cells(0).ReadOnly = True
                DataGrid.Rows(j).Cells(0).Style.BackColor = Color.LightGray

                ' Any exception while copying a row ends the loop; later rows keep only what
                ' Num_ValueChanged already put in them.
                Try
                    Dim index As Integer
                    ' Array columns 1 to 5 map one-to-one to grid columns 1 to 5 (DTV(SV), fA, f1,
                    ' f2, f3).
                    For index = 1 To 5
                        DataGrid.Rows(j).Cells(index).Value = Prog_DTV_variabel(j, index)
                    Next

                    ' Column 6 (qBM) is loaded and editable only when Prog_Tool_Status is 6;
                    ' otherwise it is locked, greyed and emptied. Num_ValueChanged and the apply
                    ' handler apply the same rule.
                    If Prog_Tool_Status = 6 Then
                        DataGrid.Rows(j).Cells(6).ReadOnly = False
                        DataGrid.Rows(j).Cells(6).Value = Prog_DTV_variabel(j, 6)
                        DataGrid.Rows(j).Cells(6).Style.BackColor = Color.White
                    Else
                        DataGrid.Rows(j).Cells(6).ReadOnly = True
                        DataGrid.Rows(j).Cells(6).Value = Nothing
                        DataGrid.Rows(j).Cells(6).Style.BackColor = Color.LightGray
                    End If
                Catch exp As Exception
                    Exit For
                End Try

            Next
        End If

    End Sub
#End Region

    ''' <summary>
    ''' Runs on every change of Num, including the assignments in Load and the delete button. The
    ''' grid is kept at one header row plus one row per year: lowering the count drops rows from the
    ''' end and their values, raising it appends empty rows. Labels and column 6 locking are
    ''' rewritten for every data row each time.
    ''' </summary>
    Private Sub Num_ValueChanged(sender As Object, e As EventArgs) Handles Num.ValueChanged
        Dim Nutzungsdauer As Integer = Convert.ToInt32(Num.Value)
        ' A negative count is treated as 0, which leaves only the header row.
        If Nutzungsdauer < 0 Then Nutzungsdauer = 0
        DataGrid.RowCount = Nutzungsdauer + 1
        For i = 1 To Nutzungsdauer
            ' Texte setzen
            ' ------------

            If Prog_DTV_variabel(0, 1) <> Nothing Then
                ' Same year labelling as in Load, so labels stay consistent after a resize.
                DataGrid.Rows(i).Cells(0).Value = Prog_DTV_variabel(0, 1) + (i - 1)
            Else
                DataGrid.Rows(i).Cells(0).Value = i
            End If
            DataGrid.Rows(i).Cells(0).ReadOnly = True
            DataGrid.Rows(i).Cells(0).Style.BackColor = Color.LightGray

            If Prog_Tool_Status = 6 Then
                DataGrid.Rows(i).Cells(6).ReadOnly = False
                DataGrid.Rows(i).Cells(6).Style.BackColor = Color.White
            Else
                DataGrid.Rows(i).Cells(6).ReadOnly = True
                ' Unless the status is 6, column 6 values are cleared on every resize.
                DataGrid.Rows(i).Cells(6).Value = Nothing
                DataGrid.Rows(i).Cells(6).Style.BackColor = Color.LightGray
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prog_DTV_variabel is left untouched; the value 2 in Prog_Abfrage marks the dialog as
    ''' cancelled, as opposed to 1 from the apply button.
    ''' </summary>
    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        Prog_Abfrage = 2
        Close()
    End Sub

    Private Sub Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_uebernehmen.Click
        Dim Nutzungsdauer As Integer = Convert.ToInt32(Num.Value)
        ' ReDim without Preserve allocates a fresh array of Nutzungsdauer + 1 rows by 7 columns,
        ' so all earlier contents, row 0 included, are discarded; only (0,0) is written back
        ' below.
        ReDim Prog_DTV_variabel(Nutzungsdauer, 6)
        For i = 1 To Nutzungsdauer
            Dim A As Integer
            For A = 1 To 5
                ' Grid row i becomes array row i, each cell text converted through Str2Val.
                Prog_DTV_variabel(i, A) = Str2Val(CStr(DataGrid.Rows(i).Cells(A).Value))
            Next
            If Prog_Tool_Status = 6 Then
                Prog_DTV_variabel(i, 6) = Str2Val(CStr(DataGrid.Rows(i).Cells(6).Value))
            Else
                ' When column 6 is not in use, 0 is stored for it.
                Prog_DTV_variabel(i, 6) = 0
            End If
        Next
        ' The year count goes into (0,0), which Load reads to decide how many rows to restore.
        Prog_DTV_variabel(0, 0) = Nutzungsdauer
        Prog_Abfrage = 1
        Close()
    End Sub

    Private Sub Button_loeschen_Click(sender As Object, e As EventArgs) Handles Button_loeschen.Click
        ' Setting Num to 0 triggers Num_ValueChanged, which cuts the grid down to the header row;
        ' the shared array changes only if the user then applies.
        Num.Value = 0
    End Sub

#Region "Rows automatisch ausfüllen"

    Private Sub PicBox_unten_ausfuellen_Click(sender As Object, e As EventArgs) Handles PicBox_unten_ausfuellen.Click
        ' Funktion für "nach unten ausfüllen" von Datagrid-Daten
        ' ======================================================

        ' Beschreibung
        ' ------------
        ' Kopiert die zu bearbeitenden Daten in ein Array und schreibt dieses 
        ' dann innerhalb des markierten Bereiches wieder in das Datagrid

        ' Zwar gibt die Routine die Frage, daß man ungünstig markiert hat, 
        ' nicht aus, jedoch werden unstimmige Datenübernahmen verhindert.

        ' Dabei werden die Spalten 1 - 7 kopiert, d.h. alle außer der 0 Spalte

        ' Bereich Kopieren
        ' ----------------
        ' Kopieren beginnt immer in der obersten Zeile, die mit > 1 ausgewählt 
        ' wurde, Kopieren muss in der selben Spalte erfolgen -> ordentlich makieren

        ' Variablendeklaration
        ' --------------------
        Dim Auswahl(2) As Integer
        ' Auswahl(0) counts the selected cells in the first selected row and Auswahl(1) holds its
        ' leftmost selected column; Copy(0) counts the selected rows and Copy(1) holds the loop
        ' index of the first one.
        Dim Copy(2) As Integer
        Dim Copy_Datei(1) As Object
        Dim Auswahl_Reihe, Auswahl_Spalte, i, j As Integer

        ' Ermittlung des auszufüllenden Bereiches
        ' ---------------------------------------

        Auswahl_Reihe = DataGrid.RowCount
        ' The loops run i from 2 to RowCount and inspect grid row i - 1, so the header row is
        ' never part of a selection.
        Auswahl(0) = 0
        Copy(0) = 0
        ' Status 6 allows columns 1 to 6, a lower status columns 1 to 5. For a status above 6
        ' neither block runs, Copy(0) stays 0 and the copy loop does nothing.
        If Prog_Tool_Status = 6 Then
            For i = 2 To Auswahl_Reihe

                ' Ermittlung der auszufüllenden Spalte
                ' -------------------------------------
                If Auswahl(0) = 0 Then 'durchsucht, solange die Auswahlspalte noch nicht ermittelt ist -> errechnet sich aus erstem gefundenen Wert
                    ' Only the first grid row containing a selected cell is scanned, because the
                    ' outer If is skipped once Auswahl(0) is above 0.
                    For Auswahl_Spalte = 1 To 6
                        If DataGrid.Rows(i - 1).Cells(Auswahl_Spalte).Selected = True Then
                            ' Bestimmtung der Startzeile
                            If Auswahl(0) = 0 Then
                                Auswahl(1) = Auswahl_Spalte
                            End If
                            Auswahl(0) = Auswahl(0) + 1
                        End If
                    Next
                End If

            Next

            ' Abbruch bei Auswahl_Start = 0 (Abbruch ohne fehlermeldung!!)
            ' -------------------------------------------------------------

            If Auswahl(0) = 0 Then Exit Sub

            ' Counts the rows whose cell in column Auswahl(1) is selected; Copy(1) = i refers to
            ' grid row Copy(1) - 1.
            For i = 2 To Auswahl_Reihe
                ' Ermittlung der auszufüllenden Reihen und Kopierbeginn- und Ende
                ' ----------------------------------------------------------------

                If DataGrid.Rows(i - 1).Cells(Auswahl(1)).Selected = True Then
                    If Copy(0) = 0 Then Copy(1) = i
                    Copy(0) = Copy(0) + 1
                End If

            Next

            ' Abbruch oder Ende bei weniger als 2 Reihen zum Ausfüllen
            ' --------------------------------------------------------

            If Copy(0) <= 1 Then Exit Sub

        End If

        If Prog_Tool_Status < 6 Then
            For i = 2 To Auswahl_Reihe

                ' Ermittlung der auszufüllenden Spalte
                ' -------------------------------------
                If Auswahl(0) = 0 Then 'durchsucht, solange die Auswahlspalte noch nicht ermittelt ist -> errechnet sich aus erstem gefundenen Wert
                    For Auswahl_Spalte = 1 To 5
                        If DataGrid.Rows(i - 1).Cells(Auswahl_Spalte).Selected = True Then
                            ' Bestimmtung der Startzeile
                            If Auswahl(0) = 0 Then
                                Auswahl(1) = Auswahl_Spalte
                            End If
                            Auswahl(0) = Auswahl(0) + 1
                        End If
                    Next
                End If

            Next

            ' Abbruch bei Auswahl_Start = 0 (Abbruch ohne fehlermeldung!!)
            ' -------------------------------------------------------------

            If Auswahl(0) = 0 Then Exit Sub

            For i = 2 To Auswahl_Reihe
                ' Ermittlung der auszufüllenden Reihen und Kopierbeginn- und Ende
                ' ----------------------------------------------------------------

                If DataGrid.Rows(i - 1).Cells(Auswahl(1)).Selected = True Then
                    If Copy(0) = 0 Then Copy(1) = i
                    Copy(0) = Copy(0) + 1
                End If

            Next

            ' Abbruch oder Ende bei weniger als 2 Reihen zum Ausfüllen
            ' --------------------------------------------------------

            If Copy(0) <= 1 Then Exit Sub

        End If

        ' ermitteln der zu kopierenden Spalten
        ' ------------------------------------

        ReDim Copy_Datei(Auswahl(0))
        ' The first selected row is read, then written into the Copy(0) - 1 rows directly below
        ' it. Rows and columns are taken as contiguous blocks from their start points, even if the
        ' selection has gaps. Example: selecting columns 2 and 3 of grid rows 4 to 6 gives Auswahl
        ' = (2, 2) and Copy = (3, 5); cells 2 and 3 of row 4 are copied into rows 5 and 6.
        For i = 1 To Copy(0)
            If i = 1 Then
                ' erste Reihe
                ' -----------
                For j = 1 To Auswahl(0)
                    Copy_Datei(j) = DataGrid.Rows(Copy(1) - 1 + (i - 1)).Cells(Auswahl(1) + (j - 1)).Value
                Next
            Else
                For j = 1 To Auswahl(0)
                    ' übrige Reihen
                    ' -------------

                    DataGrid.Rows(Copy(1) - 1 + (i - 1)).Cells(Auswahl(1) + (j - 1)).Value = Copy_Datei(j)
                Next
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Clears every selected cell from grid row 1 and column 1 onward, so the header row and the
    ''' year column are never cleared; the shared array changes only on apply.
    ''' </summary>
    Private Sub PicBox_Auswahl_loeschen_Click(sender As Object, e As EventArgs) Handles PicBox_Auswahl_loeschen.Click
        ' Auswahlbereich löschen
        ' ======================

        ' Initialisierung Variablen
        ' -------------------------
        Dim Auswahl_Reihe, Max_Spalte, i, j As Integer
        Auswahl_Reihe = DataGrid.RowCount
        Max_Spalte = DataGrid.ColumnCount

        ' Daten löschen
        ' -------------
        For i = 2 To Auswahl_Reihe
            For j = 1 To Max_Spalte - 1
                If DataGrid.Rows(i - 1).Cells(j).Selected = True Then
                    DataGrid.Rows(i - 1).Cells(j).Value = Nothing
                End If
            Next
        Next
    End Sub

    Private Sub PicBox_DTV_Click(sender As Object, e As EventArgs) Handles PicBox_DTV.Click

        ' Modul zur Berechnung/Änderung der DTV-Werte
        ' ###########################################

        Dim Auswahl(2), Auswahl_Reihe, i, Jahr, DTV_Startwert_expo As Integer

        ' Auswahl und Startwert
        ' ---------------------

        Dim DTV_Wert(1), Copy_Datei As Double
        Dim Copy_Datei_Jahr(2) As Integer

        ' Form der Berechnungsvorgaben anzeigen
        ' -------------------------------------

        Dim F_RStO_Auswahl_grafisch_ As New F_RStO_DTV_variabel_bearbeiten_
        ' Only column 1 (DTV) is checked. Auswahl(0) counts its selected cells, and Auswahl(1) is
        ' the loop index of the first one, referring to grid row Auswahl(1) - 1.
        Auswahl_Reihe = DataGrid.RowCount
        Auswahl(0) = 0
        For i = 2 To Auswahl_Reihe

            ' Ermittlung der auszufüllenden Spalte
            ' -------------------------------------
            If DataGrid.Rows(i - 1).Cells(1).Selected = True Then
                ' Prüfen nach der ersten Spalte, welche makiert wurde, sonst sind Fehler möglich!
                ' -------------------------------------------------------------------------------------

                If Auswahl(0) = 0 Then
                    Auswahl(1) = i
                End If
                Auswahl(0) = Auswahl(0) + 1
            End If

        Next

        ' With fewer than two selected DTV cells the handler ends without showing the dialog.
        If Auswahl(0) <= 1 Then Exit Sub

        ' ermitteln Startwert
        ' -------------------

        ReDim DTV_Wert(Auswahl(0))
        ' The first selected value, rounded to a whole number, is offered in the dialog as the
        ' start value when it is positive.
        DTV_Wert(1) = Str2Val(CStr(DataGrid.Rows(Auswahl(1) - 1).Cells(1).Value))
        DTV_Wert(1) = Math.Round(DTV_Wert(1), 0)
        If DTV_Wert(1) > 0 Then F_RStO_Auswahl_grafisch_.TextBox_DTV_Start.Text = CStr(DTV_Wert(1))

        ' Auswahlfenster auf 0 setzten
        ' ----------------------------
        Prog_Abfrage = 0  ' Abfrage auf Null setzen
        ' Prog_Abfrage is reset before the modal dialog. Its value after the dialog returns picks
        ' the branch: 0 leaves the grid unchanged, 1 fills the selection from a growth rate, 2
        ' fills from a forecast between two years.
        F_RStO_Auswahl_grafisch_.ShowDialog()

        ' Nun machen verschiedene Dinge
        ' -----------------------------

        If Prog_Abfrage <> 0 Then
            If Prog_Abfrage = 1 Then
                ' -> DTV_Startwert ermitteln
                ' -> DTV_Zuwachs ermitteln
                ' -------------------------
                DTV_Wert(1) = Str2Val(F_RStO_Auswahl_grafisch_.TextBox_DTV_Start.Text)
                DTV_Wert(1) = Math.Round(DTV_Wert(1), 0)
                DTV_Wert(0) = Str2Val(F_RStO_Auswahl_grafisch_.TextBox_DTV_Zuwachs.Text)
                ' The growth percentage is rounded to three decimals.
                DTV_Wert(0) = Math.Round(DTV_Wert(0), 3)

                ' -> ob Startwert für erstes Jahr bestimmt werden muss
                ' ----------------------------------------------------
                If F_RStO_Auswahl_grafisch_.CheckBox_Zuwachs_Jahr1.Checked = True Then
                    ' When checked, the first selected row already receives one year of growth.
                    Copy_Datei_Jahr(1) = 1
                Else
                    Copy_Datei_Jahr(1) = 0
                End If

                F_RStO_Auswahl_grafisch_.Close() ' Begutachtungsfenster schließen

                ' Compound growth over the selection. Example: start 1000 at 2 % over three rows
                ' gives 1000, 1020, 1040 (from 1040.4). With the box checked it gives 1020, 1040,
                ' 1061. Unrounded values carry forward; only the grid gets the rounded value.
                For i = 1 To Auswahl(0)
                    If i = 1 Then
                        If Copy_Datei_Jahr(1) = 1 Then
                            DTV_Wert(1) = DTV_Wert(1) * (1 + DTV_Wert(0) / 100)
                        End If
                    Else
                        DTV_Wert(i) = DTV_Wert(i - 1) * (1 + DTV_Wert(0) / 100)
                    End If
                    ' Writes Auswahl(0) consecutive rows from the first selected row, including
                    ' rows inside gaps of the selection.
                    DataGrid.Rows(Auswahl(1) - 1 + (i - 1)).Cells(1).Value = Math.Round(DTV_Wert(i), 0)

                Next

            End If

            ' The forecast branch uses the selection only for the two-cell minimum checked above;
            ' it fills every grid year that falls between year X and year Y.
            If Prog_Abfrage = 2 Then
                ' -> DTV_Startwert_expo_Jahr_X ermitteln
                ' -> DTV_Startwert_expo_Jahr_Y ermitteln
                ' -> DTV_Startwert_expo ermitteln
                ' ------------------------------------
                Copy_Datei_Jahr(1) = CInt(Str2Val(F_RStO_Auswahl_grafisch_.TextBox_Jahr_X.Text))
                Copy_Datei_Jahr(2) = CInt(Str2Val(F_RStO_Auswahl_grafisch_.TextBox_Jahr_Y.Text))
                DTV_Wert(1) = Str2Val(F_RStO_Auswahl_grafisch_.TextBox_DTV_Jahr_X.Text)
                DTV_Wert(1) = Math.Round(DTV_Wert(1), 0)
                DTV_Wert(0) = Str2Val(F_RStO_Auswahl_grafisch_.TextBox_DTV_Steigerung_Prognose.Text)

                ' Abschießen des Formulars
                ' ------------------------
                F_RStO_Auswahl_grafisch_.Close()

                ' The year label of the first data row is the reference year, so grid row r holds
                ' year DTV_Startwert_expo + r - 1.
                DTV_Startwert_expo = CInt(Str2Val(CStr(DataGrid.Rows(1).Cells(0).Value)))

                ' Eintragen der Prognosewerte
                ' -> anfang ist Start_X
                ' ---------------------------

                For Jahr = Copy_Datei_Jahr(1) To Copy_Datei_Jahr(2)
                    ' The value starts at the year-X DTV and grows by the unrounded percentage
                    ' each following year.
                    If Jahr = Copy_Datei_Jahr(1) Then
                        Copy_Datei = DTV_Wert(1)
                    Else
                        Copy_Datei *= (1 + DTV_Wert(0) / 100)
                    End If
                    ' Only years inside the grid are written. Example: grid years 2020 to 2029, X
                    ' = 2018, Y = 2022, 1000 at 3 %. This gives 2020 = 1061 in row 1, 2021 = 1093
                    ' in row 2 and 2022 = 1126 in row 3, while 2018 and 2019 are skipped.
                    If Jahr >= DTV_Startwert_expo AndAlso Jahr - DTV_Startwert_expo < Auswahl_Reihe - 1 Then
                        DataGrid.Rows(Jahr - DTV_Startwert_expo + 1).Cells(1).Value = Math.Round(Copy_Datei, 0)
                    End If
                Next
            End If
        End If
    End Sub
End Class
