''' <summary>
''' Accepts OK only when TextBox_Bez is non-empty, setting Prog_Abfrage to 1 before hiding the form.
''' </summary>
Public Class F_KuV_neu_

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        If TextBox_Bez.Text <> "" Then
            AD_0.Mod_0.Prog_Abfrage = 1
            Me.Hide()
        End If
    End Sub
End Class
