' Lets the user choose the load spectrum quotient q and stores it in Prog_Para_VB(8). On load the
' form sets captions by language, checks the option matching the stored factor and fills the list
' from H_ALK. Choosing a list entry computes q into TextBox4, and OK copies the checked option's
' text box value back. Prog_Abfrage is set to 1 only when OK stores a value.
Imports SELRABEX0.Mod_0
Imports SELRABEX0.Mod_1
Imports SELRABEX0.Mod_2
Imports SELRABEX0.Func_2


Public Class F_RStO_qBM_
    Private Sub F_RStO_qBM__Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any index other than 1 or 2 keeps the designer captions.
        Select Case Prog_SPN_index
            Case 1 'deutsch
                Me.Text = "Lastkollektivquotient"
                Label_SK.Text = "Straßenklasse"
                Label_Faktor.Text = "Faktor q"
                RadioButton1.Text = "Bundesautobahnen"
                RadioButton2.Text = "Bundesstraßen"
                Label_radio2.Text = "bzw. Landes- und Kreisstraßen sowie"
                Label_radio2a.Text = "kommunale Straßen mit SV-Anteil >4%"
                RadioButton3.Text = "Landes- und Kreisstraßen"
                Label_radio3.Text = "bzw. kommunale Straßen mit SV-Anteil <=4%"
                RadioButton4.Text = "aus Achslastverteilung"
                Label_Auswahl.Text = "Auswahl :"
            Case 2 'english
                Me.Text = "Load spectrum quotient"
                Label_SK.Text = "Road class"
                Label_Faktor.Text = "Factor q"
                RadioButton1.Text = "Federal motorway"
                RadioButton2.Text = "Main road"
                Label_radio2.Text = "respectively national or county roads as well as"
                Label_radio2a.Text = "local roads with heavy traffic rate >4%"
                RadioButton3.Text = "National or county road"
                Label_radio3.Text = "respectively local roads with heavy traffic rate <=4%"
                RadioButton4.Text = "from axle load distribution"
                Label_Auswahl.Text = "Selection :"
        End Select
        '########################
        RadioButton1.Checked = 1
        ' Exact matches of the stored factor select the road class; any other positive value is
        ' taken as computed from an axle load distribution.
        If Prog_Para_VB(8) = 0.33 Then RadioButton1.Checked = 1
        If Prog_Para_VB(8) = 0.25 Then RadioButton2.Checked = 1
        If Prog_Para_VB(8) = 0.23 Then RadioButton3.Checked = 1
        '###########
        Dim codeMax As Integer = H_ALK(0, 0, 0)
        Dim code As Integer
        combo_H_ALK.Items.Clear()
        For code = 1 To codeMax
            combo_H_ALK.Items.Add(H_ALK(code, 0, 0))
        Next
        combo_H_ALK.Enabled = 0
        ' A computed factor checks option 4 after the list is disabled, so its handler enables it.
        If Prog_Para_VB(8) > 0 And Prog_Para_VB(8) <> 0.33 And Prog_Para_VB(8) <> 0.25 And Prog_Para_VB(8) <> 0.23 Then
            RadioButton4.Checked = 1
            TextBox4.Text = Prog_Para_VB(8).ToString("n3")
        End If
        '##################
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' With option 4 and no computed value, OK does nothing and the form stays open.
        If RadioButton4.Checked = True And TextBox4.Text.Trim() = "" Then Exit Sub
        Prog_Abfrage = 1
        ' The stored value comes from the checked option's text box, so the preset factors are
        ' whatever TextBox1 to TextBox3 contain.
        If RadioButton1.Checked = True Then Prog_Para_VB(8) = Str2Val(TextBox1.Text)
        If RadioButton2.Checked = True Then Prog_Para_VB(8) = Str2Val(TextBox2.Text)
        If RadioButton3.Checked = True Then Prog_Para_VB(8) = Str2Val(TextBox3.Text)
        If RadioButton4.Checked = True Then Prog_Para_VB(8) = Str2Val(TextBox4.Text)
        Me.Close()
    End Sub

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged
        If RadioButton4.Checked = True Then
            combo_H_ALK.Enabled = 1
        Else
            combo_H_ALK.Enabled = 0
            ' Clearing the selection means re-enabling the list needs a fresh choice; the
            ' resulting selection event does nothing because option 4 is already unchecked.
            combo_H_ALK.SelectedIndex = -1
        End If
    End Sub

    Private Sub combo_H_ALK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles combo_H_ALK.SelectedIndexChanged
        ' Any runtime error, such as an index outside H_ALK, ends the handler and leaves TextBox4
        ' unchanged.
        On Error GoTo Fehler12
        If RadioButton4.Checked = True Then

            ' Item i maps to row i+1 because row 0 holds the count; no selection gives 0 and skips
            ' the calculation.
            Dim ZeilNr As Integer = combo_H_ALK.SelectedIndex + 1
            '########
            If ZeilNr > 0 Then
                ' Column 0, layer 1 of the row holds its number of load classes.
                Dim codeMax As Integer = H_ALK(ZeilNr, 0, 1)

                Dim q_Summe As Double = 0
                Dim Lastfaktor As Double
                Dim code As Integer

                For code = 1 To codeMax
                    ' Each class's load is divided by 10 and raised to the fourth power, then
                    ' weighted by layer 2. For example, load 11.5 gives 1.15^4 ≈ 1.749, and weight
                    ' 0.2 adds ≈ 0.350.
                    Lastfaktor = (H_ALK(ZeilNr, code, 1) / 10) ^ 4
                    q_Summe = q_Summe + Lastfaktor * H_ALK(ZeilNr, code, 2)
                Next

                TextBox4.Text = q_Summe.ToString("n3")

            End If
            '########

        End If
        Exit Sub
Fehler12:
    End Sub
End Class
