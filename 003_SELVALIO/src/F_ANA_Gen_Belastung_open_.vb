Imports AD_0.Mod_0

''' <summary>
''' Auswahl einer Belastung (*.BLF). Der Aufrufer füllt DataGrid_Datei (0 Name, 1 Rastermass, 2 Breite x,
''' 3 Länge y, 4 Schaltfläche "öffnen"/"geöffnet"). Ein Klick auf die Schaltfläche in Zeile r setzt
''' Prog_Abfrage = r + 1 und schliesst das Fenster (ein modal gezeigtes Formular bleibt lesbar); Schliessen lässt Prog_Abfrage bei 0 (Abbruch).
''' </summary>
Public Class F_ANA_Gen_Belastung_open_

    Private Sub F_ANA_Gen_Belastung_open__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Prog_SPN_index = 2 Then
            Me.Text = "Open loading"
            Column1.HeaderText = "Loading"
            Column2.HeaderText = "Grid [m]"
            Column3.HeaderText = "Width x [m]"
            Column4.HeaderText = "Length y [m]"
            Button_Schliessen.Text = "Close"
        End If
    End Sub

    Private Sub DataGrid_Datei_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_Datei.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 4 Then
            Prog_Abfrage = e.RowIndex + 1
            Me.Close()
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

End Class
