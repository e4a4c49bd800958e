Imports AD_0

Public Class F_VELTEVIA_Status_

    ' sprachenauswahl setzen
    Private Sub F_VELTEVIA_Status__Load(sender As Object, e As EventArgs) Handles Me.Load
        ' sprachauswahl
        Select Case Mod_0.Prog_SPN_index
            ' Any other index keeps the designer caption "Abbrechen".
            Case 1
                Button_Abbrechen.Text = "Abbrechen"
            Case 2
                Button_Abbrechen.Text = "Abort"
        End Select
    End Sub

    ' Mono disables a form that is shown while a modal dialog runs, and keeps it disabled when it is
    ' later shown modally as the report (VELTEVIA_start); the window must take input once visible.
    Private Sub F_VELTEVIA_Status__VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Visible Then Enabled = True
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Mod_0.Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' Set before Close, so the shared flag is already set when the window closes.
        Mod_0.Prog_Abort = 1
        Me.Close()
    End Sub
End Class
