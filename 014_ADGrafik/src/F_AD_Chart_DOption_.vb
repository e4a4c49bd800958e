' Form that puts German or English labels on a six-column grid of display options for chart
' series, and that stores a flag value and hides itself when its button is clicked.
Imports AD_0

Public Class F_AD_Chart_DOption_

    Private Sub F_AD_Chart_DOption__Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Prog_SPN_index picks the language: 1 gives German texts and 2 gives English. Any other
        ' value matches no case, so the title and column headers keep their designed texts.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Darstellungsoptionen"
                DataGrid_DarOpt.Columns(0).HeaderText = "Serie-Nr."
                DataGrid_DarOpt.Columns(1).HeaderText = "Name"
                DataGrid_DarOpt.Columns(2).HeaderText = "Farbe"
                DataGrid_DarOpt.Columns(3).HeaderText = "Style"
                DataGrid_DarOpt.Columns(4).HeaderText = "Größe"
                DataGrid_DarOpt.Columns(5).HeaderText = "Anzeige"

            Case 2
                Me.Text = "Display options"
                DataGrid_DarOpt.Columns(0).HeaderText = "Series-Nr."
                DataGrid_DarOpt.Columns(1).HeaderText = "Name"
                DataGrid_DarOpt.Columns(2).HeaderText = "Color"
                DataGrid_DarOpt.Columns(3).HeaderText = "Style"
                DataGrid_DarOpt.Columns(4).HeaderText = "Size"
                DataGrid_DarOpt.Columns(5).HeaderText = "Visible"

        End Select
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The flag is set before Hide. Hiding rather than closing keeps the form instance and its
        ' grid contents available afterward.
        Prog_Abfrage = 1
        Me.Hide()
    End Sub
End Class
