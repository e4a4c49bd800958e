''' <summary>
''' A form whose Button1 only closes it.
''' </summary>
Public Class F_PMS_AF_

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
