''' <summary>
''' Form whose load handler sets the window caption to a fixed German title.
''' </summary>
Public Class F_AirField_max_ErmStatus_

    Private Sub F_AirField_max_ErmStatus__Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Text = "maximaler Ermüdungsstatus"


    End Sub
End Class
