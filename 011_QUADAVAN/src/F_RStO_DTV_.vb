' Collects a daily vehicle count and a heavy-vehicle percentage, shows the rounded heavy-vehicle
' count whenever either input changes, and on the button stores that count in Prog_Para_VB(1),
' sets Prog_Abfrage to 1 and closes. Captions follow Prog_SPN_index.
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Func_2

Public Class F_RStO_DTV_
    Private Sub F_RStO_DTV__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index values other than 1 or 2 leave the designer captions unchanged.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Verkehrsstärke"
                Label_Kfz.Text = "Kfz/24h"
                Label_SVAnteil.Text = "SV-Anteil"
            Case 2
                Me.Text = "Traffic intensity"
                Label_Kfz.Text = "vehicles/24h"
                Label_SVAnteil.Text = "hv-rate"
        End Select
    End Sub

    Private Sub TextBox2_TextChanged(sender As Object, e As EventArgs) Handles TextBox_SV.TextChanged
        Dim DTV, SV, DTVSV As Double
        DTV = Str2Val(TextBox_DTV.Text)
        SV = Str2Val(TextBox_SV.Text)
        ' For example, 12000 vehicles at 8 percent gives 960; Math.Round rounds halves to even by
        ' default.
        DTVSV = Math.Round(DTV * SV / 100)
        ' A result of zero or below clears the box instead of showing 0.
        If DTVSV > 0.0 Then
            TextBox_DTVSV.Text = DTVSV   ' Ergebnis in TextBox_DTVSV anzeigen
        Else
            TextBox_DTVSV.Text = ""
        End If
    End Sub

    Private Sub TextBox_DTV_TextChanged(sender As Object, e As EventArgs) Handles TextBox_DTV.TextChanged
        Dim DTV, SV, DTVSV As Double
        DTV = Str2Val(TextBox_DTV.Text)
        SV = Str2Val(TextBox_SV.Text)
        ' Same calculation as the percentage handler, so editing either box refreshes the result.
        DTVSV = Math.Round(DTV * SV / 100)
        If DTVSV > 0.0 Then
            TextBox_DTVSV.Text = DTVSV   ' Ergebnis in TextBox_DTVSV anzeigen
        Else
            TextBox_DTVSV.Text = ""
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Prog_Abfrage = 1
        ' Takes the displayed result rather than recomputing it.
        Prog_Para_VB(1) = Str2Val(TextBox_DTVSV.Text)
        Me.Close()
    End Sub
End Class
