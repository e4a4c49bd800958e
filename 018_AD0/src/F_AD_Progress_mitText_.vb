' Labels the start, duration and end fields of a progress window in German when Prog_SPN_index is
' 1 and in English when it is 2; any other value keeps the designer texts.
Imports AD_0

Public Class F_AD_Progress_mitText_

    Private Sub F_AD_Progress_mitText__Load(sender As Object, e As EventArgs) Handles Me.Load

        Select Case Prog_SPN_index
            'Deutsch
            Case 1
                Me.Label_Beginn.Text = "Beginn:"
                Me.Label_Dauer.Text = "Dauer:"
                Me.Label_Ende.Text = "Ende:"

                'Englisch
            Case 2
                Me.Label_Beginn.Text = "Start:"
                Me.Label_Dauer.Text = "Duration:"
                Me.Label_Ende.Text = "End:"
        End Select

    End Sub

    Private Sub F_AD_Progress_mitText__close(sender As Object, e As EventArgs) Handles MyBase.FormClosed
        ' Every close, whether by the user or from code, sets the abort flag to 1.
        Prog_Abort = 1
    End Sub

End Class
