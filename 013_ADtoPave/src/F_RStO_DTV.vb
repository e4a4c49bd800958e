Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Func_2
Public Class F_RStO_DTV
    Private Sub F_RStO_DTV_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Prog_SPN_index selects the caption language: 1 sets German texts, 2 sets English, and
        ' any other value keeps the designer captions.
        Select Case Prog_SPN_index
            Case 1
                Text = "Verkehrsstärke"
                Label_Kfz.Text = "Kfz/24h"
                Label_SVAnteil.Text = "SV-Anteil"
            Case 2
                Text = "Traffic intensity"
                Label_Kfz.Text = "vehicles/24h"
                Label_SVAnteil.Text = "hv-rate"
        End Select

    End Sub

    Private Sub TextBox_SV_TextChanged(sender As Object, e As EventArgs) Handles TextBox_SV.TextChanged
        Dim DTV As Double = Str2Val(TextBox_DTV.Text)
        Dim SV As Double = Str2Val(TextBox_SV.Text)
        ' Daily heavy-vehicle count is the daily traffic times the percentage over 100, e.g. 12000
        ' and 8 give 960; Math.Round uses banker's rounding, so 125 and 2 give 2.5, which becomes
        ' 2.
        Dim DTVSV As Double = Math.Round(DTV * SV / 100)

        ' A zero or negative result blanks the field instead of showing 0.
        If DTVSV > 0 Then
            TextBox_DTVSV.Text = DTVSV
        Else
            TextBox_DTVSV.Text = ""
        End If


    End Sub

    ''' <summary>
    ''' Repeats the calculation so editing either input refreshes the result.
    ''' </summary>
    Private Sub TextBox_DTV_TextChanged(sender As Object, e As EventArgs) Handles TextBox_DTV.TextChanged
        Dim DTV As Double = Str2Val(TextBox_DTV.Text)
        Dim SV As Double = Str2Val(TextBox_SV.Text)
        Dim DTVSV As Double = Math.Round(DTV * SV / 100)

        If DTVSV > 0 Then
            TextBox_DTVSV.Text = DTVSV
        Else
            TextBox_DTVSV.Text = ""
        End If


    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Prog_Abfrage = 1
        ' Reads back the displayed, already rounded result rather than recomputing it from the
        ' inputs.
        Prog_Para_VB(1) = Str2Val(TextBox_DTVSV.Text)

        Me.Close()
    End Sub
End Class
