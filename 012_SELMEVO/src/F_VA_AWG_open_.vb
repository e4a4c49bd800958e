Imports AD_0.Mod_0

''' <summary>
''' Lists the evaluation series filled in by VA_AWG_Auswahl. A click on a row's status button
''' returns that row, counted from 1, in Prog_Abfrage; Schliessen returns 0.
''' </summary>
Public Class F_VA_AWG_open_

    Private Sub F_VA_AWG_open__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only values 1 and 2 set German or English captions; any other value leaves the
        ' designer's texts, and column 4 is never relabelled.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Auswertungsserie öffnen"
                DataGrid_Datei.Columns(0).HeaderText = "Auswertungsserie"
                DataGrid_Datei.Columns(1).HeaderText = "Verfahren"
                DataGrid_Datei.Columns(2).HeaderText = "Versuchsart"
                DataGrid_Datei.Columns(3).HeaderText = "PK Geometrie"
                Button_Schliessen.Text = "Schliessen"
            Case 2
                Me.Text = "Open test interpretation"
                DataGrid_Datei.Columns(0).HeaderText = "Test interpretation"
                DataGrid_Datei.Columns(1).HeaderText = "Method"
                DataGrid_Datei.Columns(2).HeaderText = "Test"
                DataGrid_Datei.Columns(3).HeaderText = "TS geometry"
                Button_Schliessen.Text = "Close"
        End Select
    End Sub

    Private Sub DataGrid_Datei_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_Datei.CellContentClick
        ' A header click reports row index -1, so only data rows in column 4 count. Example: the
        ' third row has index 2 and returns Prog_Abfrage = 3.
        If e.RowIndex >= 0 And e.ColumnIndex = 4 Then
            Prog_Abfrage = e.RowIndex + 1
            Me.Close()
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        ' Rows are returned counted from 1, so 0 can only mean that no series was chosen.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

End Class
