Imports AD_0.Mod_0

''' <summary>
''' Lets the user tick which columns of the result summary are shown. VA_AWG_ZF_Ansicht fills the
''' grid and reads the ticks back after OK (Prog_Abfrage = 1).
''' </summary>
Public Class F_VA_ZF_Ansicht_Auswahl_

    Private Sub F_VA_ZF_Ansicht_Auswahl__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Ergebniszusammenfassung - Ansicht"
                DataGrid.Columns(0).HeaderText = "Größe"
                DataGrid.Columns(1).HeaderText = "anzeigen"
                Button_Abbrechen.Text = "Abbrechen"
            Case 2
                Me.Text = "Result summary - view"
                DataGrid.Columns(0).HeaderText = "Quantity"
                DataGrid.Columns(1).HeaderText = "show"
                Button_Abbrechen.Text = "Cancel"
        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Commits a tick still being edited, so its value is read back.
        DataGrid.EndEdit()
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub

End Class
