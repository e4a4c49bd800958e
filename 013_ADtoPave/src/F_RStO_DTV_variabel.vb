' Edits a per-year traffic load table kept in the shared array Prog_DTV_variabel, shown in a grid
' whose row 0 is a fixed header and whose rows 1..n each hold one year. On load, the stored row
' count in element (0,0) is pushed into Num; Num's ValueChanged handler sizes the grid and fills
' the year column, and then the stored values are copied in. Picture-box tools copy a selected
' block downward, clear selected cells, or fill the DTV(SV) column by compound growth through a
' modal dialog. Apply writes the grid back and sets Prog_Abfrage to 1, while Cancel sets it to 2
' and leaves the array untouched. Prog_SPN_index chooses German (1) or English (2) texts, and
' Prog_Tool_Status 6 unlocks column 6.
Imports AD_0

Public Class F_RStO_DTV_variabel

    Dim tt As New System.Windows.Forms.ToolTip()

    ''' <summary>
    ''' The three hover handlers show German text for index 1 and for any unlisted index, and
    ''' English text only for index 2.
    ''' </summary>
    Private Sub PicBox_DTV_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_DTV.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("DTV(SV) bearbeiten", PicBox_DTV)
            Case 2
                tt.Show("Edit DTV(SV)", PicBox_DTV)
            Case Else
                tt.Show("DTV(SV) bearbeiten", PicBox_DTV)
        End Select
    End Sub
    Private Sub PicBox_unten_ausfuellen_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_unten_ausfuellen.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("unten ausfüllen", PicBox_unten_ausfuellen)
            Case 2
                tt.Show("Copy down", PicBox_unten_ausfuellen)
            Case Else
                tt.Show("unten ausfüllen", PicBox_unten_ausfuellen)
        End Select
    End Sub
    Private Sub PicBox_PicBox_Auswahl_loeschen_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Auswahl_loeschen.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Auswahl löschen", PicBox_Auswahl_loeschen)
            Case 2
                tt.Show("Delete selection", PicBox_Auswahl_loeschen)
            Case Else
                tt.Show("Auswahl löschen", PicBox_Auswahl_loeschen)
        End Select
    End Sub

    Private Sub F_RStO_DTV_variabel_neu_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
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
        ' Each assignment to Num raises Num_ValueChanged, which rebuilds the grid rows before the
        ' stored values are written below.
        Num.Value = 1

        DataGrid.ColumnHeadersVisible = False
        Dim iz As Integer
        If Prog_DTV_variabel(0, 0) > 0 Then
            Num.Value = Prog_DTV_variabel(0, 0)
        Else
            Num.Value = 0
        End If

        Select Case Prog_SPN_index
            Case 1
                DataGrid.Rows(0).Cells(0).Value = "Nutzungsjahr"
            Case 2
                DataGrid.Rows(0).Cells(0).Value = "Year of use"
        End Select


        DataGrid.Rows(0).Cells(1).Value = "DTV(SV)"
        DataGrid.Rows(0).Cells(2).Value = "fA"
        DataGrid.Rows(0).Cells(3).Value = "f1"
        DataGrid.Rows(0).Cells(4).Value = "f2"
        DataGrid.Rows(0).Cells(5).Value = "f3"
        DataGrid.Rows(0).Cells(6).Value = "qBM"

        ' The loop runs iz from 1 to 7 to cover cells 0 to 6 of the header row, locking and
        ' greying every column title.
        For iz = 1 To 7
            DataGrid.Rows(0).Cells(iz - 1).ReadOnly = True
            DataGrid.Rows(0).Cells(iz - 1).Style.BackColor = Color.LightGray
        Next iz

        Dim jz As Integer, z1 As Object
        ' Row z1 of the array maps to grid row z1, because grid row 0 is the header, and array
        ' columns 1 to 5 map to the same grid columns.
        If Prog_DTV_variabel(0, 0) > 0 Then
            Num.Value = Prog_DTV_variabel(0, 0)
            For z1 = 1 To Prog_DTV_variabel(0, 0) Step 1
                ' When a start year is stored in (0,1), the years count up from it; with a start
                ' year of 5, rows 1 to 3 show 5, 6 and 7. Without a start year they show 1, 2, 3.
                If Prog_DTV_variabel(0, 1) <> Nothing Then
                    DataGrid.Rows(z1).Cells(0).Value = Prog_DTV_variabel(0, 1) + (z1 - 1)
                Else
                    DataGrid.Rows(z1).Cells(0).Value = z1
                End If
                DataGrid.Rows(z1).Cells(0).ReadOnly = True
                DataGrid.Rows(z1).Cells(0).Style.BackColor = Color.LightGray

                Try
                    For jz = 1 To 5
                        DataGrid.Rows(z1).Cells(jz).Value = Prog_DTV_variabel(z1, jz)
                    Next jz
                    If Prog_Tool_Status = 6 Then
                        DataGrid.Rows(z1).Cells(6).ReadOnly = False
                        DataGrid.Rows(z1).Cells(6).Value = Prog_DTV_variabel(z1, 6)
                        DataGrid.Rows(z1).Cells(6).Style.BackColor = Color.White
                    Else
                        DataGrid.Rows(z1).Cells(6).ReadOnly = True
                        DataGrid.Rows(z1).Cells(6).Value = Nothing
                        DataGrid.Rows(z1).Cells(6).Style.BackColor = Color.LightGray
                    End If

                Catch ex As Exception
                    Exit For

                End Try
            Next z1
        End If

    End Sub

    Private Sub Num_ValueChanged(sender As Object, e As EventArgs) Handles Num.ValueChanged
        Dim row As Integer
        row = Num.Value

        ' Negative counts are clamped so the grid always keeps at least the header row.
        If row < 0 Then
            row = 0
        End If

        ' The extra row is the header, so n data years need n + 1 grid rows; lowering Num drops
        ' rows from the bottom together with their values.
        DataGrid.RowCount = row + 1

        For n = 1 To row Step 1
            If Prog_DTV_variabel(0, 1) <> Nothing Then
                DataGrid.Rows(n).Cells(0).Value = Prog_DTV_variabel(0, 1) + (n - 1)
            Else
                DataGrid.Rows(n).Cells(0).Value = n
            End If
            DataGrid.Rows(n).Cells(0).ReadOnly = True
            DataGrid.Rows(n).Cells(0).Style.BackColor = Color.LightGray
            ' Column 6 is only editable when Prog_Tool_Status is 6; otherwise its value is cleared
            ' on every resize, so stale entries cannot be saved.
            If Prog_Tool_Status = 6 Then
                DataGrid.Rows(n).Cells(6).ReadOnly = False
                DataGrid.Rows(n).Cells(6).Style.BackColor = Color.White
            Else
                DataGrid.Rows(n).Cells(6).ReadOnly = True
                DataGrid.Rows(n).Cells(6).Value = Nothing
                DataGrid.Rows(n).Cells(6).Style.BackColor = Color.LightGray
            End If


        Next n
    End Sub

    Private Sub Button_abbrechen_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        Prog_Abfrage = 2
        Me.Close()
    End Sub

    Private Sub Button_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_uebernehmen.Click
        Dim zz, spz As Integer
        zz = Num.Value
        ' The array is re-created with exactly zz data rows plus row 0, so rows left over from an
        ' earlier, larger table do not survive.
        ReDim Prog_DTV_variabel(zz, 6)

        For spz = 1 To zz Step 1
            For v = 1 To 5 Step 1
                Prog_DTV_variabel(spz, v) = Str2Val(DataGrid.Rows(spz).Cells(v).Value)
            Next
            If Prog_Tool_Status = 6 Then
                Prog_DTV_variabel(spz, 6) = Str2Val(DataGrid.Rows(spz).Cells(6).Value)
            Else
                ' When column 6 is locked, 0 is stored instead of reading the cell.
                Prog_DTV_variabel(spz, 6) = 0
            End If

        Next
        ' The count is written only after the rows are filled. Load reads it back as the number of
        ' rows to restore.
        Prog_DTV_variabel(0, 0) = zz

        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_loeschen_Click(sender As Object, e As EventArgs) Handles Button_loeschen.Click
        ' Setting the count to 0 makes Num_ValueChanged shrink the grid to the header row; the
        ' array changes only if Apply is clicked afterwards.
        Num.Value = 0
    End Sub

    Private Sub PicBox_unten_ausfuellen_Click(sender As Object, e As EventArgs) Handles PicBox_unten_ausfuellen.Click
        Dim i02 As Integer
        Dim sp_1(1) As Object
        Dim sp_min(2), sp_max(2) As Integer

        i02 = DataGrid.RowCount

        sp_min(0) = 0
        sp_max(0) = 0


        If Prog_Tool_Status = 6 Then

            ' The scan goes top-down and stops at the first data row that has any selected cell in
            ' the editable columns. It records that row's leftmost selected column in sp_min(1)
            ' and the number of selected cells in that row in sp_min(0), which is used as the
            ' block width.
            For z = 2 To i02
                If sp_min(0) = 0 Then
                    For s = 1 To 6
                        If DataGrid.Rows(z - 1).Cells(s).Selected = True Then
                            If sp_min(0) = 0 Then
                                sp_min(1) = s
                            End If
                            sp_min(0) = sp_min(0) + 1
                        End If
                    Next s
                End If
            Next z
            If sp_min(0) = 0 Then
                GoTo ende
            End If

            ' In column sp_min(1), sp_max(1) gets the first selected row, offset by one (the grid
            ' row is sp_max(1) - 1), and sp_max(0) gets the number of selected rows. A single
            ' selected row gives nothing to copy down.
            For z = 2 To i02
                If DataGrid.Rows(z - 1).Cells(sp_min(1)).Selected = True Then
                    If sp_max(0) = 0 Then
                        sp_max(1) = z
                    End If
                    sp_max(0) = sp_max(0) + 1
                End If
            Next z
            If sp_max(0) <= 1 Then
                GoTo ende
            End If
        End If

        ' This branch repeats the scan but excludes column 6, which is locked in this mode.
        If Prog_Tool_Status < 6 Then

            For z = 2 To i02
                If sp_min(0) = 0 Then
                    For s = 1 To 5
                        If DataGrid.Rows(z - 1).Cells(s).Selected = True Then
                            If sp_min(0) = 0 Then
                                sp_min(1) = s
                            End If
                            sp_min(0) = sp_min(0) + 1
                        End If
                    Next s
                End If
            Next z
            If sp_min(0) = 0 Then
                GoTo ende
            End If

            For z = 2 To i02
                If DataGrid.Rows(z - 1).Cells(sp_min(1)).Selected = True Then
                    If sp_max(0) = 0 Then
                        sp_max(1) = z
                    End If
                    sp_max(0) = sp_max(0) + 1
                End If
            Next z
            If sp_max(0) <= 1 Then
                GoTo ende
            End If

        End If

        ReDim sp_1(sp_min(0))

        ' The selection is handled as a contiguous block. For example, selecting columns 2 to 4 in
        ' grid rows 3 to 6 gives width 3, first row 3 and height 4, so the values of row 3 are
        ' copied into rows 4, 5 and 6 of those columns.
        For zz = 1 To sp_max(0)
            If zz = 1 Then
                For spz = 1 To sp_min(0)
                    sp_1(spz) = DataGrid.Rows(sp_max(1) - 1 + (zz - 1)).Cells(sp_min(1) + (spz - 1)).Value
                Next
            Else
                For spz = 1 To sp_min(0)
                    DataGrid.Rows(sp_max(1) - 1 + (zz - 1)).Cells(sp_min(1) + (spz - 1)).Value = sp_1(spz)
                Next
            End If
        Next zz

ende:
    End Sub

    Private Sub PicBox_Auswahl_loeschen_Click(sender As Object, e As EventArgs) Handles PicBox_Auswahl_loeschen.Click
        Dim z, s, zmax, smax As Integer

        zmax = DataGrid.RowCount
        smax = DataGrid.ColumnCount

        ' Starting at z = 2 and s = 1 skips the header row and the year column, so only data cells
        ' are cleared.
        For z = 2 To zmax
            For s = 1 To smax - 1
                If DataGrid.Rows(z - 1).Cells(s).Selected = True Then
                    DataGrid.Rows(z - 1).Cells(s).Value = Nothing
                End If
            Next
        Next

    End Sub

    Private Sub PicBox_DTV_Click(sender As Object, e As EventArgs) Handles PicBox_DTV.Click
        Dim zmax1, sp1(2) As Integer
        Dim z_DTV(1), DTV As Double
        Dim z_Zuwachs As Integer

        Dim spz As Integer

        zmax1 = DataGrid.RowCount
        sp1(0) = 0
        ' This counts the selected cells in the DTV(SV) column (column 1), with sp1(1) holding the
        ' first one offset by one. At least two selected rows are needed before the dialog opens.
        For z = 2 To zmax1
            If DataGrid.Rows(z - 1).Cells(1).Selected = True Then
                If sp1(0) = 0 Then
                    sp1(1) = z
                End If
                sp1(0) = sp1(0) + 1
            End If
        Next

        If sp1(0) > 1 Then
            ReDim z_DTV(sp1(0))
            z_DTV(1) = Str2Val(DataGrid.Rows(sp1(1) - 1).Cells(1).Value)
            z_DTV(1) = Math.Round(z_DTV(1), 0)

            If z_DTV(1) > 0 Then
                ' The dialog's start field is prefilled with the first selected value only when
                ' that value rounds to a positive number.
                F_RStO_DTV_variabel_bearbeiten.TextBox_DTV_Start.Text = z_DTV(1)
            End If

            ' Prog_Abfrage is reset before the modal dialog, so the value found afterwards comes
            ' from the dialog: 1 means growth from a start value, 2 means projection from a
            ' reference year, and 0 means nothing is done.
            Prog_Abfrage = 0
            F_RStO_DTV_variabel_bearbeiten.ShowDialog()

            If Prog_Abfrage <> 0 Then
                If Prog_Abfrage = 1 Then
                    z_DTV(1) = Str2Val(F_RStO_DTV_variabel_bearbeiten.TextBox_DTV_Start.Text)
                    z_DTV(1) = Math.Round(z_DTV(1), 0)
                    z_DTV(0) = Str2Val(F_RStO_DTV_variabel_bearbeiten.TextBox_DTV_Zuwachs.Text)
                    z_DTV(0) = Math.Round(z_DTV(0), 3)

                    If F_RStO_DTV_variabel_bearbeiten.CheckBox_Zuwachs_Jahr1.Checked = True Then
                        z_Zuwachs = 1
                    Else
                        z_Zuwachs = 0
                    End If
                    F_RStO_DTV_variabel_bearbeiten.Close()

                    ' Compounding uses the unrounded z_DTV values, and only the written cells are
                    ' rounded. With start 1000, 2 % and the first-year box cleared, three rows get
                    ' 1000, 1020 and 1040 (from 1040.4); with the box ticked, the first row is
                    ' already 1020.
                    For spz = 1 To sp1(0)
                        If spz = 1 Then
                            If z_Zuwachs = 1 Then
                                z_DTV(1) = z_DTV(1) * (1 + z_DTV(0) / 100)
                            End If
                        Else
                            z_DTV(spz) = z_DTV(spz - 1) * (1 + z_DTV(0) / 100)
                        End If
                        DataGrid.Rows(sp1(1) - 1 + (spz - 1)).Cells(1).Value = Math.Round(z_DTV(spz), 0)
                    Next
                End If

                If Prog_Abfrage = 2 Then
                    Dim zmin1, z_Jahr(2) As Integer

                    z_Jahr(1) = Str2Val(F_RStO_DTV_variabel_bearbeiten.TextBox_Jahr_X.Text)
                    z_Jahr(2) = Str2Val(F_RStO_DTV_variabel_bearbeiten.TextBox_Jahr_Y.Text)

                    z_DTV(1) = Str2Val(F_RStO_DTV_variabel_bearbeiten.TextBox_DTV_Jahr_X.Text)
                    z_DTV(1) = Math.Round(z_DTV(1), 0)
                    z_DTV(0) = Str2Val(F_RStO_DTV_variabel_bearbeiten.TextBox_DTV_Steigerung_Prognose.Text)
                    F_RStO_DTV_variabel_bearbeiten.Close()

                    ' zmin1 is the year shown in the first data row, which ties each projected
                    ' year to a grid row.
                    zmin1 = Str2Val(DataGrid.Rows(1).Cells(0).Value)
                    ' Every year from X to Y is compounded, but a year is written only if it falls
                    ' between the first and last grid rows, whatever cells are selected. With the
                    ' first row at year 5, X = 3, Y = 9, DTV 500 and 3 %, years 3 and 4 are only
                    ' computed, and row 1 gets 530 (from 530.45).
                    For zz = z_Jahr(1) To z_Jahr(2) Step 1
                        If zz = z_Jahr(1) Then
                            DTV = z_DTV(1)
                        Else
                            DTV = DTV * (1 + z_DTV(0) / 100)
                        End If
                        If zz >= zmin1 Then
                            If zz - zmin1 < zmax1 - 1 Then
                                DataGrid.Rows(zz - zmin1 + 1).Cells(1).Value = Math.Round(DTV, 0)
                            End If
                        End If
                    Next

                End If
            End If
        End If

    End Sub

End Class
