' Dialog for choosing one of three local climate cases. Captions are set in German or English from
' Mod_0.Prog_SPN_index, and the middle case is preselected. On Button1 the choice is stored as 1
' to 3 in the shared Mod_0.Prog_Abfrage before the form closes.
Imports AD_0

Public Class F_RStO_KlimaU

    Private Sub F_RStO_KlimaU_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 1 means German and 2 means English; any other value keeps the designer captions.
        Select Case Mod_0.Prog_SPN_index
            Case 1   'Deutsch ausgewählt
                Me.Text = "kleinräumige Klimaunterschiede"
                Label_Zeile.Text = "Zeile"
                Label_KlimaU.Text = "Klimaunterschiede"
                Label_MMDicke.Text = "Mehr- oder Minderdicke [cm]"
                RadioButton1.Text = "ungünstige Klimaeinflüsse z.B. durch Nordhang"
                Label_R1.Text = "oder in Kammlagen von Gebirgen"
                RadioButton2.Text = "keine besonderen Klimaeinflüsse"
                ' The sentence continues in Label_R3, hence the trailing space.
                RadioButton3.Text = "günstige Klimaeinflüsse bei geschlossener "
                Label_R3.Text = "seitlicher Bebauung entlang der Straße"
            Case 2    'English ausgewählt
                Me.Text = "Local climate differences"
                Label_Zeile.Text = "Line"
                Label_KlimaU.Text = "Climate differences"
                Label_MMDicke.Text = "More or less thickness [cm]"
                RadioButton1.Text = "unfavorable climate conditions f.E. north slope"
                Label_R1.Text = "or mountain ridge"
                RadioButton2.Text = "no special climate influences"
                RadioButton3.Text = "favorable climate conditions at closed "
                Label_R3.Text = "sideward development along the road"
        End Select

        ' Preselecting the neutral case means a confirm without any click yields 2.
        RadioButton2.Checked = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' 1 remains only if no button is checked; otherwise a later check overwrites it, so
        ' RadioButton3 checked gives 3.
        Mod_0.Prog_Abfrage = 1
        If RadioButton1.Checked = True Then Mod_0.Prog_Abfrage = 1
        If RadioButton2.Checked = True Then Mod_0.Prog_Abfrage = 2
        If RadioButton3.Checked = True Then Mod_0.Prog_Abfrage = 3
        ' After closing, the caller reads the result from Mod_0.Prog_Abfrage.
        Close()
    End Sub
End Class
