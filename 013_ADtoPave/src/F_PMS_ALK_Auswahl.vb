' Lets the user choose an entry in ComboBox_ALK; OK sets Prog_Abfrage to 1 and hides the form, but
' only when something is selected.
Imports AD_0

Public Class F_PMS_ALK_Auswahl
    Private Sub F_PMS_ALK_Auswahl_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Auswahl Verteilung Achlastklassen"

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        If ComboBox_ALK.SelectedIndex <> -1 Then
            Prog_Abfrage = 1
            Me.Hide()
        End If
    End Sub
End Class
