' Shows a notice dialog whose caption and cancel button text follow Prog_SPN_index. OK sets
' Prog_Abfrage to 1 before closing, and cancel closes without changing it.
Imports AD_0

Public Class F_KuV_Hinweis_

    Private Sub F_KuV_Hinweis__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Any index other than 1 or 2 keeps the designer's texts.
        Select Case Prog_SPN_index

            Case = 1 ' Deutsch
                Text = "Hinweis"
                Button_Abbrechen.Text = "Abbrechen"

            Case = 2 ' Englisch
                Text = "Notice"
                Button_Abbrechen.Text = "Cancel"

        End Select

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        Prog_Abfrage = 1
        Close()

    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click

        Close()

    End Sub

End Class
