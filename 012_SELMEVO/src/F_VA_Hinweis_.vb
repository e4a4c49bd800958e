' Notice dialog whose title follows the shared language index (1 German, 2 English); OK reports
' back by setting Prog_Abfrage to 1.
Imports SELRABEX0.Mod_0
Public Class F_VA_Hinweis_
    Private Sub F_VA_Hinweis__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Hinweis"

            Case 2
                Me.Text = "Notice"

        End Select
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' Cancel does not touch Prog_Abfrage, so the caller sees whatever value it held before.
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Prog_Abfrage = 1
        Me.Close()
    End Sub
End Class
