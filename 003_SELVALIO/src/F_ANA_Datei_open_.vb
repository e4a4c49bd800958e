Imports AD_0.Mod_0

''' <summary>
''' Auswahl einer Analyse. Der Aufrufer füllt DataGrid_Datei (0 Name, 1 Berechnungsmethode, 2 Schaltfläche
''' "öffnen"/"geöffnet"). Ein Klick auf die Schaltfläche in Zeile r setzt Prog_Abfrage = r + 1 und schliesst das
''' Fenster (ein modal gezeigtes Formular bleibt lesbar); Schliessen lässt Prog_Abfrage unverändert (der Aufrufer setzt es vorher auf 0 = Abbruch).
''' </summary>
Public Class F_ANA_Datei_open_

    Private Sub F_ANA_Datei_open__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Prog_SPN_index = 2 Then
            Me.Text = "Open analysis"
            Column1.HeaderText = "Analysis"
            Column2.HeaderText = "Calculation method"
            Button_Schliessen.Text = "Close"
        End If
    End Sub

    Private Sub DataGrid_Datei_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_Datei.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 2 Then
            Prog_Abfrage = e.RowIndex + 1
            Me.Close()
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

End Class
