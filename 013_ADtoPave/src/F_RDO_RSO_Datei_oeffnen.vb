' Lets the user pick a saved calculation file from a grid and passes the choice on. On load, the
' title, four column headers and close button get German texts when Prog_SPN_index is 1 and
' English ones when it is 2, with the title set by Prog_Tool_Status. A click in the fifth column
' hides the form and passes row and column to QUADAVAN_RSO_main.RDO_RSO_Datei_oeffnen.
Imports AD_0

Public Class F_RDO_RSO_Datei_oeffnen
    Private Sub F_RDO_RSO_Datei_oeffnen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any other index keeps the designer texts; a Prog_Tool_Status other than 1, 2, 3, 4 or 13
        ' keeps the default title.
        Select Case Prog_SPN_index
            Case 1
                If Prog_Tool_Status = 1 Then
                    Me.Text = "Dimensionierung nach den RDO Asphalt öffnen"
                End If
                If Prog_Tool_Status = 13 Then
                    Me.Text = "RDO Asphalt (Querschnitt) öffnen"
                End If

                If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then
                    Me.Text = "Substanzbewertung nach den RSO Asphalt öffnen"
                End If
                If Prog_Tool_Status = 4 Then
                    Me.Text = "Dimensionierung nach den RDO Beton öffnen"
                End If

                ' The grid must already have at least four columns when the form loads.
                DataGrid_Datei.Columns.Item(0).HeaderText = "Dateiname"
                DataGrid_Datei.Columns.Item(1).HeaderText = "Berechnungsverfahren"
                DataGrid_Datei.Columns.Item(2).HeaderText = "Verfahrensweise"
                DataGrid_Datei.Columns.Item(3).HeaderText = "Berechnungsmethode"

                Button_Schliessen.Text = "Schliessen"
            Case 2
                If Prog_Tool_Status = 1 Then
                    Me.Text = "Open dimensioning according to RDO Asphalt"
                End If
                If Prog_Tool_Status = 13 Then
                    Me.Text = "Open RDO Asphalt (Cross section)"
                End If

                If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then
                    Me.Text = "Open substance quantification according to RSO Asphalt"
                End If
                If Prog_Tool_Status = 4 Then
                    Me.Text = "Open Dimensioning according to RDO Beton"
                End If

                DataGrid_Datei.Columns.Item(0).HeaderText = "File name"
                DataGrid_Datei.Columns.Item(1).HeaderText = "Calculation procedure"
                DataGrid_Datei.Columns.Item(2).HeaderText = "Procedure"
                DataGrid_Datei.Columns.Item(3).HeaderText = "Calculation method"

                Button_Schliessen.Text = "Close"
        End Select

    End Sub

    Private Sub DataGrid_Datei_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_Datei.CellContentClick
        Dim col_index As Integer = DataGrid_Datei.Columns(e.ColumnIndex).Index
        ' Header clicks report row -1 and are ignored.
        If e.RowIndex < 0 Then Exit Sub
        Dim row_index As Integer = DataGrid_Datei.Rows(e.RowIndex).Index

        ' Only column index 4 opens a file; for example, a click in row 2 of that column calls
        ' RDO_RSO_Datei_oeffnen(2, 4).
        If col_index = 4 Then
            ' The form is hidden before the call, not closed, so its grid stays available
            ' afterwards.
            Me.Hide()

            QUADAVAN_RSO_main.RDO_RSO_Datei_oeffnen(row_index, col_index)

        End If


    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        ' Unlike a file click, this closes the form rather than hiding it.
        Me.Close()
    End Sub
End Class
