Imports AD_0.Mod_0

''' <summary>
''' Auswahl eines Flugzeugtyps. Der Aufrufer füllt DataGrid_AirCraft (0 Bezeichnung, 1 WTC, 2 Schaltfläche
''' "übernehmen"/"select"). Ein Klick auf die Schaltfläche in Zeile r setzt Prog_Abfrage = r + 1 und blendet das
''' Fenster aus; Schliessen lässt Prog_Abfrage unverändert (der Aufrufer setzt es vorher auf 0 = Abbruch).
''' </summary>
Public Class F_AirField_AirCraft_Auswahl_

    Private Sub F_AirField_AirCraft_Auswahl__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Prog_SPN_index = 2 Then Button_Schliessen.Text = "Close"
    End Sub

    Private Sub DataGrid_AirCraft_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_AirCraft.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 2 Then
            Prog_Abfrage = e.RowIndex + 1
            Me.Hide()
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

End Class
