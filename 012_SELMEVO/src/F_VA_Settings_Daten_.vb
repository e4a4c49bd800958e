' Dialog for editing the first entry of the shared VA_MWD_Settings array as a number.
Imports SELRABEX0.Mod_5

Public Class F_VA_Settings_Daten_

    Private Sub F_VA_Settings_Daten__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If VA_MWD_Settings(1) <> Nothing Then
            TextBox1.Text = VA_MWD_Settings(1)
        End If
    End Sub
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' If CDbl cannot convert the text, the exception is swallowed and the dialog stays open so
        ' the entry can be corrected.
        Try
            Dim Teilungslen = CDbl(TextBox1.Text)
            VA_MWD_Settings(1) = Teilungslen
            Me.Close()
        Catch ex As Exception

        End Try
    End Sub

End Class
