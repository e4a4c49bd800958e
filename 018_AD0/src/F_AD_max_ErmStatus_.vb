''' <summary>
''' Form whose only setup sets its German window caption on load.
''' </summary>
Public Class F_AD_max_ErmStatus_

    Private Sub F_AD_max_ErmStatus__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "maximaler Ermüdungsstatus"

    End Sub
End Class
