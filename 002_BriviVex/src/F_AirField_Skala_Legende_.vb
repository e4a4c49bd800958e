Public Class F_AirField_Skala_Legende_

    Private Sub F_AirField_Skala_Legende__Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Text = "Skala Legende"
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        'begrenzter Eintrag eingegeben
        AD_0.Mod_0.Prog_Abfrage = 1
        ' Hidden rather than closed, so the instance and the TextBox1 entry stay available.
        Me.Hide()
    End Sub
End Class
