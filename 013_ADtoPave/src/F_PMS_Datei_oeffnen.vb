' Clicking cell content in column 2 of the grid stores that row's zero-based index in Prog_Abfrage
' and hides the form; Schliessen closes it instead.
Imports AD_0

Public Class F_PMS_Datei_oeffnen
    Private Sub DataGrid_Datei_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_Datei.CellContentClick

        Dim anz_col As Integer = DataGrid_Datei.Columns(e.ColumnIndex).Index
        ' Header clicks report row -1, which Rows() cannot index, so they stop here.
        If e.RowIndex < 0 Then Exit Sub
        Dim anz_row As Integer = DataGrid_Datei.Rows(e.RowIndex).Index

        If anz_col = 2 Then                              'Zeile zum auswählen für Datei-Aufruf

            Prog_Abfrage = anz_row
            Me.Hide()
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub
End Class
