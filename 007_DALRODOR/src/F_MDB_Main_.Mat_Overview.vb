' Shows the entries of MDB_Daten_Steif in MDB_DataGrid and in MDB_combo_MatA. Row 0 of that array
' acts as a header: (0, 0) holds the entry count, and entries sit at rows 1 to that count. Both
' loaders therefore run from 1 to the count and put entry i at position i - 1. Clicking column 4
' of a grid row passes that row's column 1 value to DALRODOR_Bearbeiten.MDB_Vorschau_laden.
Imports AD_0

Partial Public Class F_MDB_Main_
    Inherits System.Windows.Forms.Form

#Region "Materialdatenbank"


    Sub MDB_Mat_Overview_load()
        ' RowCount is set before the loop because rows 0 to count - 1 are indexed directly. A
        ' count of 0 leaves the grid empty and skips the loop.
        MDB_DataGrid.RowCount = MDB_Daten_Steif(0, 0)

        For i = 1 To MDB_Daten_Steif(0, 0)
            ' Column 0 shows the 1-based entry number, so grid row 0 shows 1.
            MDB_DataGrid.Rows(i - 1).Cells(0).Value = i
            MDB_DataGrid.Rows(i - 1).Cells(0).ReadOnly = True
            MDB_DataGrid.Rows(i - 1).Cells(0).Style.BackColor = System.Drawing.Color.LightGray

            MDB_DataGrid.Rows(i - 1).Cells(1).Value = MDB_Daten_Steif(i, 1)
            MDB_DataGrid.Rows(i - 1).Cells(1).ReadOnly = True
            MDB_DataGrid.Rows(i - 1).Cells(2).Value = MDB_Daten_Steif(i, 2)
            MDB_DataGrid.Rows(i - 1).Cells(2).ReadOnly = True
            ' The back colour of column 2 comes from Mat_Color applied to that same value.
            MDB_DataGrid.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(MDB_Daten_Steif(i, 2))

            ' Column 3 is ticked only when flag (0, 1) is 1 or 4 and MDB_Daten_prob has a nonzero
            ' value in column 2 or 4 for entry i. Any other flag value unticks every row.
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(i, 2) <> 0 Or MDB_Daten_prob(i, 4) <> 0 Then
                    MDB_DataGrid.Rows(i - 1).Cells(3).Value = True
                Else
                    MDB_DataGrid.Rows(i - 1).Cells(3).Value = False
                End If
            Else
                MDB_DataGrid.Rows(i - 1).Cells(3).Value = False
            End If
            MDB_DataGrid.Rows(i - 1).Cells(3).ReadOnly = True
        Next

    End Sub

    Private Sub MDB_DataGrid_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles MDB_DataGrid.CellContentClick
        ' Row index -1 is the header row, so clicks there are ignored.
        If e.RowIndex <> -1 Then
            Dim clickedColumn As Integer = MDB_DataGrid.Columns(e.ColumnIndex).Index
            Dim clickedRow As Integer = MDB_DataGrid.Rows(e.RowIndex).Index
            If clickedRow >= 0 Then
                If clickedColumn = 4 Then
                    DALRODOR_Bearbeiten.MDB_Vorschau_laden(MDB_DataGrid.Rows(clickedRow).Cells(1).Value)
                End If
            End If
        End If
    End Sub

    Private Sub MDB_Auswahl_fuellen()
        '###############################################################################
        'Combobox ausfüllen
        '###############################################################################
        MDB_combo_MatA.SelectedIndex = -1
        MDB_combo_MatA.Items.Clear()

        If MDB_Daten_Steif(0, 0) > 0 Then
            For i = 1 To MDB_Daten_Steif(0, 0)
                MDB_combo_MatA.Items.Add(MDB_Daten_Steif(i, 1))
            Next
        End If

        ' With an empty table the combo stays cleared with no selection; otherwise the first entry
        ' is selected.
        If MDB_Daten_Steif(0, 0) > 0 Then MDB_combo_MatA.SelectedIndex = 0

    End Sub

#End Region

End Class
