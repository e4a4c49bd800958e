''' <summary>
''' Shows a fixed release text in Label_Release when the form loads.
''' </summary>
Public Class F_AD_Start
    Private Sub F_AD_Start_Load(sender As Object, e As EventArgs) Handles Me.Load
        Label_Release.Text = "2018.01.025"
    End Sub
End Class
