''' <summary>
''' Clicking Button1 hides this window without disposing it, so it can be shown again.
''' </summary>
Public Class F_AD_Error

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        Me.Hide()

    End Sub
End Class
