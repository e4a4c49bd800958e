Imports AD_1
Public Class F_Percentil_test


    Private Sub Button_StdNV_Percentil_Click(sender As Object, e As EventArgs) Handles Button_StdNV_Percentil.Click
        ' CDbl parses with the current culture, so German systems expect 0,95; empty or other
        ' text is reported and the result box left as it is.
        Dim Wahrsch As Double
        Try
            Wahrsch = Func_2.Prob_StandardNormInv(CDbl(TextBox_StdNV_W.Text))
        Catch ex As InvalidCastException
            MessageBox.Show("Fehlerhafte Eingangsdaten!")
            Exit Sub
        End Try
        TextBox_StdNV_Percentil.Text = Wahrsch
    End Sub

    Private Sub Button_FVert_Percentil_Click(sender As Object, e As EventArgs) Handles Button_FVert_Percentil.Click
        Dim Wahrsch As Double
        Dim Freih1 As Integer
        Dim Freih2 As Integer
        ' Empty text or text that is no number in the current culture is reported.
        Try
            Wahrsch = CDbl(TextBox_FVert_W.Text)
            ' CInt rounds half to even: 2,5 becomes 2.
            Freih1 = CInt(TextBox_FVert_FreihG1.Text)
            Freih2 = CInt(TextBox_FVert_FreihG2.Text)
        Catch ex As InvalidCastException
            MessageBox.Show("Fehlerhafte Eingangsdaten!")
            Exit Sub
        End Try
        Dim erg As Double = Func_2.Prob_FNormInv(Wahrsch, Freih1, Freih2)
        TextBox_FVert_Percentil.Text = erg
    End Sub
End Class
