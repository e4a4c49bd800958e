''' <summary>
''' Dialog that captions itself in German or English by AD_0.Mod_0.Prog_SPN_index (other values keep
''' designer texts), preselects the middle option, and on Button1 stores the checked option as 1, 2
''' or 3 in the shared AD_0.Mod_0.Prog_Abfrage before closing.
''' </summary>
Public Class F_RStO_LageGrad

    Private Sub F_RStO_LageGrad_Load(sender As Object, e As EventArgs) Handles Me.Load

        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1 'Deutsch
                Me.Text = "Lage der Gradiente"
                Label_Zeile.Text = "Zeile"
                Label_LageGrad.Text = "Lage der Gradiente"
                Label_MMDicke.Text = "Mehr- oder Minderdicke [cm]"
                RadioButton1.Text = "Einschnitt, Anschnitt"
                RadioButton2.Text = "Geländehöhe bis Damm <=2,0m"
                RadioButton3.Text = "Damm >2,0m"
            Case 2 'Englisch
                Me.Text = "Position of gradient"
                Label_Zeile.Text = "Line"
                Label_LageGrad.Text = "Position of gradient"
                Label_MMDicke.Text = "More or less thickness [cm]"
                RadioButton1.Text = "Cut or side cut"
                RadioButton2.Text = "Groung level to dam <=2,0m"
                RadioButton3.Text = "Dam >2,0m"
        End Select
        ' Makes the middle option the default, so Button1 yields 2 unless the user picks another.
        RadioButton2.Checked = True

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Ensures 1 is stored even if no option is checked; closing the form any other way leaves
        ' Prog_Abfrage unchanged.
        AD_0.Mod_0.Prog_Abfrage = 1

        If RadioButton1.Checked = True Then AD_0.Mod_0.Prog_Abfrage = 1
        If RadioButton2.Checked = True Then AD_0.Mod_0.Prog_Abfrage = 2
        If RadioButton3.Checked = True Then AD_0.Mod_0.Prog_Abfrage = 3

        Me.Close()

    End Sub
End Class
