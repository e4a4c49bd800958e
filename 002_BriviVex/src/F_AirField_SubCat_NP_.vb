' Dialog whose OK button sets Prog_Abfrage to 1 and hides it if a ComboBox_mNP entry is chosen;
' cancel sets 0 and closes.
Imports AD_0

Public Class F_AirField_SubCat_NP_

    Private Sub F_AirField_SubCat_NP__Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' With no entry selected (index -1), OK does nothing and the dialog stays open.
        If ComboBox_mNP.SelectedIndex <> -1 Then
            Prog_Abfrage = 1
            ' Hiding rather than closing leaves the form and its selected entry in place.
            Me.Hide()
        End If

    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()

    End Sub
End Class
