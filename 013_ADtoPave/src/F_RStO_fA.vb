''' <summary>
''' Lets the user choose a road class that sets the axle-count factor stored in
''' AD_0.Mod_1.Prog_Para_VB(2). On load, the labels are filled in German or English depending on
''' AD_0.Mod_0.Prog_SPN_index, and the radio button matching the stored factor (4.5, 4.0 or 3.3) is
''' pre-selected. Button1 writes the factor of the checked button back, sets Prog_Abfrage to 1 and
''' closes the form.
''' </summary>
Public Class F_RStO_fA
    Private Sub F_RStO_fA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 1 gives German texts and 2 gives English; any other value leaves the designer
        ' texts unchanged.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "Achszahlfaktor"
                Label_StraKlasse.Text = "Strassenklasse"
                Label_Faktor.Text = "Faktor f"
                RadioButton1.Text = "Bundesautobahnen"
                Label_radio1.Text = ""

                RadioButton2.Text = "Bundesstraßen"
                Label_radio2.Text = "bzw. Landes- und Kreisstraßen sowie"
                Label_radio2a.Text = "kommunale Straßen mit SV-Anteil >4%"

                RadioButton3.Text = "Landes- und Kreisstraßen"
                Label_radio3.Text = "bzw. kommunale Straßen mit SV-Anteil <=4%"

            Case 2
                Me.Text = "Factor for number of axles"
                Label_StraKlasse.Text = "Road classes"
                Label_Faktor.Text = "Factor f"
                RadioButton1.Text = "Federal motorways"
                Label_radio1.Text = ""

                RadioButton2.Text = "Main roads"
                Label_radio2.Text = "respectively national or county roads as well as"
                Label_radio2a.Text = "local roads with heavy traffic rate >4%"

                RadioButton3.Text = "National or county roads"
                Label_radio3.Text = "respectively local roads with heavy traffic rate <=4%"

        End Select

        ' Default selection for when the stored factor equals none of the three values; the checks
        ' below override it.
        RadioButton1.Checked = True

        If AD_0.Mod_1.Prog_Para_VB(2) = 4.5 Then
            RadioButton1.Checked = True
        End If


        If AD_0.Mod_1.Prog_Para_VB(2) = 4.0 Then
            RadioButton2.Checked = True
        End If


        If AD_0.Mod_1.Prog_Para_VB(2) = 3.3 Then
            RadioButton3.Checked = True
        End If




    End Sub



    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Set on every click, whichever button is checked.
        AD_0.Mod_0.Prog_Abfrage = 1
        If RadioButton1.Checked = True Then
            AD_0.Mod_1.Prog_Para_VB(2) = 4.5
        End If

        If RadioButton2.Checked = True Then
            AD_0.Mod_1.Prog_Para_VB(2) = 4.0
        End If


        If RadioButton3.Checked = True Then
            AD_0.Mod_1.Prog_Para_VB(2) = 3.3
        End If

        ' If no button is checked, the stored factor keeps its previous value.
        Me.Close()
    End Sub

End Class
