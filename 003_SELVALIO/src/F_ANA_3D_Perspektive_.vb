' Dialog that writes three rotation values and two option values from its text boxes into shared
' Mod_6 arrays. It reports the outcome through Prog_Abfrage: 1 when Button2 stores the entries, 0
' when Button1 closes without storing.
Imports AD_0
Imports AD_0.Mod_0

Public Class F_ANA_3D_Perspektive_

    Private Sub F_ANA_3D_Perspektive__Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case Prog_SPN_index
            Case 1
            Case Else
        End Select
    End Sub

    Private Sub ANA2_button_Schnitttiefe_Click(sender As Object, e As EventArgs) Handles ANA2_button_Schnitttiefe.Click
        ' Disabling the button makes the click one-shot for this form instance.
        ANA2_button_Schnitttiefe.Enabled = False
        Mod_6.ANA_Schnitt_Optionen(1) = 0

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Mod_6.ANA_AWinkel(1) = CInt(Str2Val(ANA2_txt_DrehX.Text))
        Mod_6.ANA_AWinkel(2) = CInt(Str2Val(ANA2_txt_DrehY.Text))
        Mod_6.ANA_AWinkel(3) = CInt(Str2Val(ANA2_txt_DrehZ.Text))
        Mod_6.ANA_AOptionen(1) = CInt(Str2Val(ANA2_txt_Skal.Text))
        Mod_6.ANA_AOptionen(5) = CInt(Str2Val(ANA2_txt_Ueberh.Text))
        ' Set before Close so the result flag is already in place when the form closes.
        Prog_Abfrage = 1
        Me.Close()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Cancel path: no Mod_6 values are changed.
        Prog_Abfrage = 0
        Me.Close()
    End Sub
End Class
