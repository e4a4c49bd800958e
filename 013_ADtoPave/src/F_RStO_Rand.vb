' A dialog where the user chooses how the pavement and its border areas drain. Its labels are set
' in German or English from Prog_SPN_index, and the choice is written to Prog_Abfrage when Button1
' is clicked.
Imports AD_0

Public Class F_RStO_Rand

    Private Sub F_RStO_Rand_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only indices 1 and 2 relabel the controls; any other value keeps the designer texts.
        Select Case Prog_SPN_index

            Case 1 'deutsch
                Me.Text = "Entwässerung der Fahrbahn / Ausführung der Randbereiche"
                Label_Zeile.Text = "Zeile"
                Label_Rand.Text = "Ausführung der Randbereiche"
                Label_MMDicke.Text = "Mehr- oder Minderdicke [cm]"
                RadioButton1.Text = "Entwässerung der Fahrbahn und Randbereiche über "
                Label_R1.Text = "Mulden, Gräben bzw. Böschungen"
                RadioButton2.Text = "Entwässerung der Fahrbahn und Randbereiche über"
                Label_R2.Text = "Rinnen bzw. Abläufe und Rohrleitungen"

            Case 2 'englisch
                Me.Text = "Drainage of pavement / Design of border area"
                Label_Zeile.Text = "Line"
                Label_Rand.Text = "Design of border area"
                Label_MMDicke.Text = "More or less thickness [cm]"
                RadioButton1.Text = "Drainage of pavement and border area via"
                Label_R1.Text = "drainage basin, trench or slope"
                RadioButton2.Text = "Drainage of pavement and border area via"
                Label_R2.Text = "gutter, gully and pipes"
        End Select

        ' Preselecting the first option gives the dialog a defined choice on each load.
        RadioButton1.Checked = True
    End Sub


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Defaulting to 1 keeps a valid result if neither option is checked. Closing the form any
        ' other way leaves Prog_Abfrage unchanged.
        Prog_Abfrage = 1
        If RadioButton1.Checked = True Then Prog_Abfrage = 1
        If RadioButton2.Checked = True Then Prog_Abfrage = 2
        Me.Close()
    End Sub

End Class
