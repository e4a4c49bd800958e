' Lets the user pick one of two subgrade water conditions and hands back the choice as a number.
' On load, captions are set from Prog_SPN_index (1 German, 2 English; any other value keeps the
' designer texts), and the first option is preselected. The button writes 1 or 2 into the shared
' Prog_Abfrage and closes the form.
Imports AD_0

Public Class F_RStO_WV

    Private Sub F_RStO_WV_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index

            Case 1
                Me.Text = "Wasserverhältnisse im Untergrund"
                Label_Zeile.Text = "Zeile"
                Label_WV.Text = "Wasserverhältnisse"
                Label_MMDicke.Text = "Mehr- oder Minderdicke [cm]"
                RadioButton1.Text = "kein Grund- und Schichten-"
                Label_R11.Text = "wasser bis in eine Tiefe von"
                Label_R12.Text = "1,5m unter Planum"
                RadioButton2.Text = "Grund- und Schichtenwasser"
                Label_R21.Text = "dauernd oder zeitweise"
                Label_R22.Text = "höher als 1,5m unter Planum"

            Case 2

                Me.Text = "Water conditions in subgrade"
                Label_Zeile.Text = "Line"
                Label_WV.Text = "Water conditions"
                Label_MMDicke.Text = "More or less thickness [cm]"
                RadioButton1.Text = "no ground and stratum water"
                Label_R11.Text = "up to a depth of"
                Label_R12.Text = "1,5m below subgrade"
                RadioButton2.Text = "ground and stratum water"
                Label_R21.Text = "permanent or temporary"
                Label_R22.Text = "higher than 1,5m below subgrade"

        End Select
        ' Preselecting option 1 makes it the answer unless the user changes it.
        RadioButton1.Checked = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Starting at 1 means the result is 1 even when neither button is checked. If both tests
        ' pass, the later test for option 2 wins.
        Prog_Abfrage = 1
        If RadioButton1.Checked = True Then Prog_Abfrage = 1
        If RadioButton2.Checked = True Then Prog_Abfrage = 2
        Me.Close()
    End Sub
End Class
