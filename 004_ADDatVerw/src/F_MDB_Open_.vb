Imports AD_0.Mod_0

''' <summary>
''' Auswahl einer Materialdatenbank. Der Aufrufer füllt DataGrid_Datei (0 Name, 1 Typ, 2 Anzahl
''' Materialien, 3 Schaltfläche "öffnen"/"open"). Ein Klick auf die Schaltfläche in Zeile r setzt
''' Prog_Abfrage = r + 1 und schliesst das Fenster; Schliessen lässt Prog_Abfrage unverändert
''' (der Aufrufer setzt es vorher auf 0 = Abbruch).
''' </summary>
Public Class F_MDB_Open_

    Private Sub F_MDB_Open__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Materialdatenbank öffnen"
                DataGrid_Datei.Columns.Item(0).HeaderText = "Materialdatenbank"
                DataGrid_Datei.Columns.Item(1).HeaderText = "MDB-Typ"
                DataGrid_Datei.Columns.Item(2).HeaderText = "Anzahl Materialien"
                Button_Schliessen.Text = "Schliessen"
            Case 2
                Me.Text = "Open material database"
                DataGrid_Datei.Columns.Item(0).HeaderText = "Material database"
                DataGrid_Datei.Columns.Item(1).HeaderText = "MDB type"
                DataGrid_Datei.Columns.Item(2).HeaderText = "Number of materials"
                Button_Schliessen.Text = "Close"
        End Select
    End Sub

    Private Sub DataGrid_Datei_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGrid_Datei.CellContentClick
        If e.RowIndex < 0 Then Exit Sub
        If e.ColumnIndex = 3 Then
            Prog_Abfrage = e.RowIndex + 1
            Me.Close()
        End If
    End Sub

    Private Sub Button_Schliessen_Click(sender As Object, e As EventArgs) Handles Button_Schliessen.Click
        Me.Close()
    End Sub

End Class
