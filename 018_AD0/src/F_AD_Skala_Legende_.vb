''' <summary>
''' Asks for the limit value of the scale legend, in English when Prog_SPN_index is 2 and in German
''' otherwise. OK sets Prog_Abfrage to 1 and only hides the window, so the form and its entry are
''' not disposed.
''' </summary>
Public Class F_AD_Skala_Legende_

    Private Sub F_AD_Skala_Legende__Load(sender As Object, e As EventArgs) Handles Me.Load
        ' 2 sets English, every other value German.
        Select Case Prog_SPN_index
            Case 2
                Me.Text = "Scale legend"
                Label1.Text = "Limit value of legend:"
            Case Else
                Me.Text = "Skala Legende"
                Label1.Text = "Grenzwert für Legende:"
        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        'begrenzter Eintrag eingegeben
        AD_0.Mod_0.Prog_Abfrage = 1
        Me.Hide()
    End Sub
End Class
