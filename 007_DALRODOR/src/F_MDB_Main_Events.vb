' Handles the material-database form's buttons and its layer grid. Each material button checks
' that a database name is set and takes the material chosen in MDB_combo_MatA. It hands that
' material to DALRODOR_Bearbeiten, then reloads the overview and the selection list so the form
' shows the changed data. MDB_Aenderungsabfrage asks whether to save pending changes and, on yes,
' writes every data array through MDB_speichern. The layer grid MDB_DataGrid_SModul is resized
' from MDB_Num_SModul while keeping its bottom rows, and the calculate button walks marked rows
' bottom-up through DALRODOR_SModul to refill column 5.
Imports AD_0.AD_Allg_Subs
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_1.Mod_0

Partial Public Class F_MDB_Main_
    Inherits System.Windows.Forms.Form

    Private Sub MDB_Button_DateiSteif_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_Button_DateiSteif.Click
        Dim MatNr As String

        ' An empty MDB_Name means no database is open; every material handler here except import
        ' exits at this check.
        If MDB_Name = "" Then Exit Sub

        If MDB_combo_MatA.SelectedIndex >= 0 Then
            MatNr = CStr(MDB_combo_MatA.SelectedItem)
            ' The first argument picks which data MDB_VD_anzeigen shows for this material; the
            ' neighbouring button passes 2 for the same material.
            DALRODOR_Bearbeiten.MDB_VD_anzeigen(1, MatNr)
        End If

    End Sub

    Private Sub MDB_Button_DateiErm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_Button_DateiErm.Click
        Dim MatNr As String

        If MDB_Name = "" Then Exit Sub

        If MDB_combo_MatA.SelectedIndex >= 0 Then
            MatNr = CStr(MDB_combo_MatA.SelectedItem)
            DALRODOR_Bearbeiten.MDB_VD_anzeigen(2, MatNr)
        End If
    End Sub

    Private Sub PicBox_MatSort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_MatSort.Click
        Dim Fehler As Integer

        If MDB_Name = "" Then Exit Sub

        DALRODOR_Bearbeiten.MDB_Mat_sortieren(Fehler)
        ' Fehler is not checked; both the overview and the combo list are rebuilt so they show the
        ' sorted order.
        MDB_Mat_Overview_load()

        MDB_Auswahl_fuellen()

    End Sub

    Private Sub PicBox_MatImport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_MatImport.Click
        ' Unlike the other material buttons, import runs even when MDB_Name is empty.
        DALRODOR_Bearbeiten.MDB_Mat_Import()
        MDB_Mat_Overview_load()
        MDB_Auswahl_fuellen()

    End Sub

    Private Sub PicBox_MatEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_MatEdit.Click
        Dim Fehler As Integer
        Dim MatNr As String

        If MDB_Name = "" Then Exit Sub

        If MDB_combo_MatA.SelectedIndex >= 0 Then
            MatNr = CStr(MDB_combo_MatA.SelectedItem)
            Fehler = 0
            DALRODOR_Bearbeiten.MDB_Mat_bearbeiten(MatNr, Fehler)

            ' Zero or negative Fehler counts as success; on failure the selection and overview
            ' stay unchanged.
            If Fehler <= 0 Then
                ' Resetting to -1 before assigning SelectedItem makes the combo find the entry
                ' again by its text instead of keeping a former position.
                MDB_combo_MatA.SelectedIndex = -1  'wenn MDB_combo_MatA.Sorted=true
                MDB_combo_MatA.SelectedItem = MatNr
                MDB_Mat_Overview_load()
            End If
        End If
    End Sub

    Private Sub PicBox_MatNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_MatNew.Click
        Dim Fehler As Integer
        Dim MatNr As String

        If MDB_Name = "" Then Exit Sub

        MatNr = ""
        Fehler = 0
        ' After a successful call the combo is set to MatNr, so a new entry becomes selected only
        ' if the called method fills MatNr in.
        DALRODOR_Bearbeiten.MDB_Mat_hinzufuegen(MatNr, Fehler)

        If Fehler <= 0 Then
            MDB_Mat_Overview_load()
            MDB_Auswahl_fuellen()
            MDB_combo_MatA.SelectedItem = MatNr
        End If
    End Sub

    Private Sub PicBox_MatDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_MatDelete.Click
        Dim Fehler As Integer
        Dim MatNr As String

        If MDB_Name = "" Then Exit Sub

        If MDB_combo_MatA.SelectedIndex >= 0 Then
            MatNr = CStr(MDB_combo_MatA.SelectedItem)
            Fehler = 0
            DALRODOR_Bearbeiten.MDB_Mat_loeschen(MatNr, Fehler)
            ' The lists are reloaded whatever Fehler reports, unlike edit and copy.
            MDB_Mat_Overview_load()
            MDB_Auswahl_fuellen()
        End If

    End Sub

    Private Sub PicBox_MatCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_MatCopy.Click
        Dim Fehler As Integer
        Dim MatNr As String

        If MDB_Name = "" Then Exit Sub

        If MDB_combo_MatA.SelectedIndex >= 0 Then
            MatNr = CStr(MDB_combo_MatA.SelectedItem)
            Fehler = 0
            DALRODOR_Bearbeiten.MDB_Mat_kopieren(MatNr, Fehler)
            If Fehler <= 0 Then
                MDB_Mat_Overview_load()
                MDB_Auswahl_fuellen()
                ' After the lists are rebuilt, the selection goes back to the source material
                ' MatNr.
                MDB_combo_MatA.SelectedItem = MatNr
            End If
        End If

    End Sub

    Public Sub MDB_Aenderungsabfrage()

        ' MDB_Abfrage = 1 marks unsaved changes; it is cleared after the dialog whether or not the
        ' user chose to save.
        If MDB_Abfrage = 1 Then
            Dim Dlg_abfrage As New AD_DatVerw.F_MDB_Mat_Hinweis_

            ' Prog_SPN_index picks the language: 1 German, 2 English; any other value leaves the
            ' dialog's own texts.
            Select Case Prog_SPN_index
                Case 1
                    Dlg_abfrage.Text = "Hinweis"
                    Dlg_abfrage.TextBox.Text = "Es wurden Änderungen an der Materialdatenbank vorgenommen. "
                    Dlg_abfrage.TextBox.Text = Dlg_abfrage.TextBox.Text & "Sollen diese gespeichert werden ?"
                    Dlg_abfrage.Button_Abbrechen.Text = "Abbrechen"
                Case 2
                    Dlg_abfrage.Text = "Notice"
                    Dlg_abfrage.TextBox.Text = "You have made changes on the material database. "
                    Dlg_abfrage.TextBox.Text = Dlg_abfrage.TextBox.Text & "You want to save this changes ?"
                    Dlg_abfrage.Button_Abbrechen.Text = "Cancel"
            End Select

            ' Prog_Abfrage is reset before showing, so only a value of 1 set while the dialog is
            ' open leads to saving.
            Prog_Abfrage = 0
            Dlg_abfrage.ShowDialog()
            Dlg_abfrage.Dispose()

            If Prog_Abfrage = 1 Then
                ' The database name and two header cells of MDB_Daten_Steif are passed alongside
                ' the full arrays.
                AD_DatVerw.DALRODOR_DatV.MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), MDB_Daten_Steif, _
                                                MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)
            End If
            MDB_Abfrage = 0

        End If
    End Sub
    Private Sub MDB_Num_SModul_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_Num_SModul.ValueChanged
        ' Index 0 is unused; entries 1 to 6 fill each row's mode combo, entry 1 being blank.
        Dim ModusName(6) As String
        Dim NZ, ii, Nz_tmp, iii As Integer
        Dim SModul_Daten_bak(1, 8) As Object
        Dim Zeile_max, Spalte_max As Integer
        Dim Modus0(8) As Object

        ModusName(1) = ""
        ModusName(2) = "ASP"
        ModusName(3) = "Boden"
        ModusName(4) = "FSS"
        ModusName(5) = "ToB"
        ModusName(6) = "HGT"

        Spalte_max = 8                      'Spalten 0 bis 8

        Zeile_max = MDB_DataGrid_SModul.RowCount

        NZ = MDB_Num_SModul.Value

        ' An NZ of 0 leaves the grid untouched.
        If NZ > 0 Then

            If Zeile_max > 0 Then

                If NZ > Zeile_max Then    'Lagen vorhanden, die ganz oder teilweise gesichert werden muessen

                    ' The backup uses rows 1 to Zeile_max and columns 2 to 8, holding grid cells 1
                    ' to 7; cell 0 is the row number and is rewritten later.
                    ReDim SModul_Daten_bak(Zeile_max, Spalte_max)

                    For ii = 1 To Zeile_max
                        For iii = 2 To Spalte_max
                            SModul_Daten_bak(ii, iii) = MDB_DataGrid_SModul.Rows(ii - 1).Cells(iii - 1).Value
                        Next
                    Next
                End If

                If NZ < Zeile_max Then    'Lagen vorhanden, die ganz oder teilweise gesichert werden muessen

                    ReDim SModul_Daten_bak(Zeile_max, Spalte_max)

                    For ii = 1 To Zeile_max
                        For iii = 2 To Spalte_max
                            SModul_Daten_bak(ii, iii) = MDB_DataGrid_SModul.Rows(ii - 1).Cells(iii - 1).Value
                        Next
                    Next
                End If
            End If

            ' Setting RowCount adds or removes rows at the end; the loops below then move the data
            ' so that the bottom rows are the ones kept.
            MDB_DataGrid_SModul.RowCount = NZ

            For ii = 1 To NZ

                ' Column 0 is renumbered 1 to NZ; the calculate button reads these numbers as row
                ' positions.
                MDB_DataGrid_SModul.Rows(ii - 1).Cells(0).Value = ii

                ' The list is cleared and re-added on every row, so new rows get it and existing
                ' rows don't collect duplicates.
                CType(MDB_DataGrid_SModul.Rows(ii - 1).Cells(2), DataGridViewComboBoxCell).Items.Clear()
                For iii = 1 To 6
                    CType(MDB_DataGrid_SModul.Rows(ii - 1).Cells(2), DataGridViewComboBoxCell).Items.Add(ModusName(iii))
                Next
            Next

            If NZ > Zeile_max Then

                ' Growing inserts rows at the top: going from 3 to 5 rows gives Nz_tmp = 2, rows 1
                ' and 2 get the blank mode, and old row 1 moves to row 3.
                Nz_tmp = NZ - Zeile_max

                For ii = 1 To Nz_tmp
                    MDB_DataGrid_SModul.Rows(ii - 1).Cells(2).Value = ModusName(1)
                Next

                For ii = 1 To Zeile_max
                    For iii = 2 To Spalte_max
                        MDB_DataGrid_SModul.Rows(Nz_tmp + ii - 1).Cells(iii - 1).Value = SModul_Daten_bak(ii, iii)
                    Next
                Next

            End If

            If NZ < Zeile_max Then

                ' Shrinking drops top rows: going from 5 to 3 rows gives Nz_tmp = 2, new row 1
                ' receives old row 3, and old rows 1 and 2 are lost.
                Nz_tmp = Zeile_max - NZ

                For ii = 1 To NZ
                    For iii = 2 To Spalte_max
                        MDB_DataGrid_SModul.Rows(ii - 1).Cells(iii - 1).Value = SModul_Daten_bak(ii + Nz_tmp, iii) 'verschoben um Nz_tmp
                    Next
                Next
            End If
        End If
    End Sub

    Private Sub MDB_Button_Ber_SModul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_Button_Ber_SModul.Click
        Dim NZ, ii, iii, iv, Zeile, Zeile_iv, Fehler As Integer
        Dim SLP_Hoehe_k As Double
        Dim ModusZeile() As Integer
        Dim Schichtdaten(1, 4) As Double  'Start1, Start2, Sp_E_normal, Schichthoehe
        Dim EV2_ergebnis As Double

        ' Indices 1 to 10 hold the row numbers of marked layers, so ten FSS or ToB rows fit.
        ReDim ModusZeile(10)

        NZ = MDB_Num_SModul.Value

        ' With fewer than two layers nothing is changed.
        If NZ >= 2 Then

            iii = 0
            For ii = 1 To NZ
                ' Rows marked FSS or ToB are collected top to bottom, storing their column-0
                ' numbers.
                If MDB_DataGrid_SModul.Rows(ii - 1).Cells(2).Value = "FSS" Then
                    iii = iii + 1
                    ModusZeile(iii) = MDB_DataGrid_SModul.Rows(ii - 1).Cells(0).Value
                End If
                If MDB_DataGrid_SModul.Rows(ii - 1).Cells(2).Value = "ToB" Then
                    iii = iii + 1
                    ModusZeile(iii) = MDB_DataGrid_SModul.Rows(ii - 1).Cells(0).Value
                End If
            Next

            ' The bottom row's column 5 is filled from column 3 when empty, and raised to column 3
            ' when smaller.
            If MDB_DataGrid_SModul.Rows(NZ - 1).Cells(5).Value Is DBNull.Value Then
                MDB_DataGrid_SModul.Rows(NZ - 1).Cells(5).Value = MDB_DataGrid_SModul.Rows(NZ - 1).Cells(3).Value
            Else
                If MDB_DataGrid_SModul.Rows(NZ - 1).Cells(5).Value < MDB_DataGrid_SModul.Rows(NZ - 1).Cells(3).Value Then
                    MDB_DataGrid_SModul.Rows(NZ - 1).Cells(5).Value = MDB_DataGrid_SModul.Rows(NZ - 1).Cells(3).Value
                End If
            End If

            If iii = 0 Then Exit Sub    'kiene Abstaende zu aendern
            ' Marked rows are handled bottom-up: with marks at rows 2 and 4 of 5, row 4 goes
            ' first, then row 2. Each result written to column 5 is read again as Schichtdaten
            ' column 4 by every marked row above, so this order matters.
            For ii = 1 To iii

                'Start1 und Start2
                iv = ModusZeile(iii - (ii - 1))

                SLP_Hoehe_k = MDB_DataGrid_SModul.Rows(iv - 1).Cells(3).Value

                Zeile = 0
                ' The array covers the marked row and all rows below it; for iv = 4 and NZ = 5
                ' that is 2 rows, and Zeile ends at 2, the count passed on.
                ReDim Schichtdaten(NZ - (iv - 1), 4)

                For Zeile_iv = iv To NZ
                    Zeile = Zeile + 1
                    ' Grid cells 4, 6, 7 and 5 go into array columns 1 to 4 in that order.
                    Schichtdaten(Zeile, 1) = MDB_DataGrid_SModul.Rows(Zeile_iv - 1).Cells(4).Value
                    Schichtdaten(Zeile, 2) = MDB_DataGrid_SModul.Rows(Zeile_iv - 1).Cells(6).Value
                    Schichtdaten(Zeile, 3) = MDB_DataGrid_SModul.Rows(Zeile_iv - 1).Cells(7).Value
                    Schichtdaten(Zeile, 4) = MDB_DataGrid_SModul.Rows(Zeile_iv - 1).Cells(5).Value
                Next

                'Fehlerzwischenspeicher initialisieren
                Fehler = 0

                EV2_ergebnis = DALRODOR_SModul.MDB_EV2_SModul_anpassen(Zeile, Schichtdaten, SLP_Hoehe_k, Fehler)
                ' An error stops the loop; rows already processed keep their new column 5 values.
                If Fehler > 0 Then Exit For

                MDB_DataGrid_SModul.Rows(iv - 1).Cells(5).Value = EV2_ergebnis
            Next

        End If

    End Sub

End Class
