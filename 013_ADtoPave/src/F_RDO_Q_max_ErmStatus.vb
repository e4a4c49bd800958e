''' <summary>
''' Sets its caption to the German title "maximaler Ermüdungsstatus" when loaded.
''' </summary>
Public Class F_RDO_Q_max_ErmStatus

    Private Sub F_RDO_Q_max_ErmStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Text = "maximaler Ermüdungsstatus"


    End Sub


End Class
