Imports AD_1
Public Class F_Percentil_test


    Private Sub Button_StdNV_Percentil_Click(sender As Object, e As EventArgs) Handles Button_StdNV_Percentil.Click
        ' CDbl parses with the current culture, so German systems expect 0,95; empty text throws.
        Dim Wahrsch As Double = Func_2.Prob_StandardNormInv(CDbl(TextBox_StdNV_W.Text))
        TextBox_StdNV_Percentil.Text = Wahrsch
    End Sub

    Private Sub Button_FVert_Percentil_Click(sender As Object, e As EventArgs) Handles Button_FVert_Percentil.Click
        Dim Wahrsch As Double = CDbl(TextBox_FVert_W.Text)
        ' CInt rounds half to even: 2,5 becomes 2.
        Dim Freih1 As Integer = CInt(TextBox_FVert_FreihG1.Text)
        Dim Freih2 As Integer = CInt(TextBox_FVert_FreihG2.Text)
        Dim erg As Double = Func_2.Prob_FNormInv(Wahrsch, Freih1, Freih2)
        TextBox_FVert_Percentil.Text = erg
    End Sub
End Class
