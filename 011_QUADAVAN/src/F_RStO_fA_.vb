' A dialog for choosing a road class, which sets the axle-count factor f stored in
' Prog_Para_VB(2). On load it sets its captions for the language in Prog_SPN_index and checks the
' option matching the current factor. On confirm it writes 4.5, 4.0 or 3.3 back to that slot, sets
' Prog_Abfrage to 1 and closes.
Imports SELRABEX0

Public Class F_RStO_fA_

    Private Sub F_RStO_fA__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only indices 1 and 2 are handled; any other value leaves the designer texts unchanged.
        Select Case Prog_SPN_index
            Case 1   'Deutsch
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
            Case 2   'English
                Me.Text = "Factor for number of axles"
                Label_StraKlasse.Text = "Road classes"
                Label_Faktor.Text = "Factor f"
                RadioButton1.Text = "Federal motorways"
                Label_radio1.Text = ""
                RadioButton2.Text = "Main roads" 'Bundesstraßen
                Label_radio2.Text = "respectively national or county roads as well as" 'bzw. Landes- und Kreisstraßen sowie"
                Label_radio2a.Text = "local roads with heavy traffic rate >4%" 'kommunale Straßen mit SV-Anteil >4%"
                RadioButton3.Text = "National or county roads" 'Landes- und Kreisstraßen
                Label_radio3.Text = "respectively local roads with heavy traffic rate <=4%" 'bzw. kommunale Straßen mit SV-Anteil <=4%"
        End Select

        'radiobuttons in aktuelle Startstellung setzen
        RadioButton1.Checked = 1
        ' If the stored factor is none of the three values, the default first option set above
        ' stays in effect.
        If Prog_Para_VB(2) = 4.5 Then RadioButton1.Checked = 1
        If Prog_Para_VB(2) = 4.0 Then RadioButton2.Checked = 1
        If Prog_Para_VB(2) = 3.3 Then RadioButton3.Checked = 1
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only this handler sets Prog_Abfrage and the factor, so closing the form another way
        ' leaves both as they were.
        Prog_Abfrage = 1
        ' For example, confirming with the second option checked stores 4.0 in Prog_Para_VB(2).
        If RadioButton1.Checked Then Prog_Para_VB(2) = 4.5
        If RadioButton2.Checked Then Prog_Para_VB(2) = 4.0
        If RadioButton3.Checked Then Prog_Para_VB(2) = 3.3
        Me.Close()
    End Sub

End Class
