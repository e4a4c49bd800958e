' Lets the user pick a slope-range factor f and stores it in Prog_Para_VB(5). On load,
' Prog_SPN_index chooses German (1) or English (2) captions, and the radio button whose factor
' equals the stored value is preselected. Button1 writes the chosen button's factor back, sets
' Prog_Abfrage to 1 and closes the form. Load and Button1 use the same nine literals, so a stored
' value always finds its button again.
Imports AD_0

Public Class F_RStO_f3_

    Private Sub F_RStO_f3__Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Any index other than 1 or 2 keeps the captions set in the designer.
        Select Case Prog_SPN_index
            Case 1
                Text = "Steigungsfaktor"
                Label1.Text = "Höchstlängsneigung [%]"
                Label3.Text = "Faktor f"
                RadioButton1.Text = "unter 2"
                RadioButton2.Text = "2 bis unter 4"
                RadioButton3.Text = "4 bis unter 5"
                RadioButton4.Text = "5 bis unter 6"
                RadioButton5.Text = "6 bis unter 7"
                RadioButton6.Text = "7 bis unter 8"
                RadioButton7.Text = "8 bis unter 9"
                RadioButton8.Text = "9 bis unter 10"
                RadioButton9.Text = "10 und mehr"
            Case 2
                Text = "Slope factor"
                Label1.Text = "max. longitudinal slope [%]"
                Label3.Text = "Factor f"
                RadioButton1.Text = "lower than 2"
                RadioButton2.Text = "2 to lower than 4"
                RadioButton3.Text = "4 to lower than 5"
                RadioButton4.Text = "5 to lower than 6"
                RadioButton5.Text = "6 to lower than 7"
                RadioButton6.Text = "7 to lower than 8"
                RadioButton7.Text = "8 to lower than 9"
                RadioButton8.Text = "9 to lower than 10"
                RadioButton9.Text = "10 and more"
        End Select

        ' Checking RadioButton1 first means any value not among the nine factors falls back to
        ' factor 1. The checks below need an exact match, so a computed value such as 1.0900001
        ' would not select RadioButton4.
        RadioButton1.Checked = True
        If Prog_Para_VB(5) = 1 Then RadioButton1.Checked = True
        If Prog_Para_VB(5) = 1.02 Then RadioButton2.Checked = True
        If Prog_Para_VB(5) = 1.05 Then RadioButton3.Checked = True
        If Prog_Para_VB(5) = 1.09 Then RadioButton4.Checked = True
        If Prog_Para_VB(5) = 1.14 Then RadioButton5.Checked = True
        If Prog_Para_VB(5) = 1.2 Then RadioButton6.Checked = True
        If Prog_Para_VB(5) = 1.27 Then RadioButton7.Checked = True
        If Prog_Para_VB(5) = 1.35 Then RadioButton8.Checked = True
        If Prog_Para_VB(5) = 1.45 Then RadioButton9.Checked = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Prog_Abfrage is set only on this path, so closing the form any other way leaves it
        ' unchanged.
        Prog_Abfrage = 1
        ' Each slope range maps to one factor: for example, "5 to lower than 6" gives 1.09. If
        ' several buttons were checked, the last one in this order would win.
        If RadioButton1.Checked Then Prog_Para_VB(5) = 1
        If RadioButton2.Checked Then Prog_Para_VB(5) = 1.02
        If RadioButton3.Checked Then Prog_Para_VB(5) = 1.05
        If RadioButton4.Checked Then Prog_Para_VB(5) = 1.09
        If RadioButton5.Checked Then Prog_Para_VB(5) = 1.14
        If RadioButton6.Checked Then Prog_Para_VB(5) = 1.2
        If RadioButton7.Checked Then Prog_Para_VB(5) = 1.27
        If RadioButton8.Checked Then Prog_Para_VB(5) = 1.35
        If RadioButton9.Checked Then Prog_Para_VB(5) = 1.45

        Close()
    End Sub


End Class
