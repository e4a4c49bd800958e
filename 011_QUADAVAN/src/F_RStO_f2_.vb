Imports AD_0

Public Class F_RStO_f2_

    Private Sub F_RStO_f2__Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case Prog_SPN_index
            Case 1
                Text = "Fahrstreifenbreitenfaktor"
                Label1.Text = "Fahrstreifenbreite [m]"
                Label3.Text = "Faktor f"
                RadioButton1.Text = "unter 2,50"
                RadioButton2.Text = "2,50 bis unter 2,75"
                RadioButton3.Text = "2,75 bis unter 3,25"
                RadioButton4.Text = "3,25 bis unter 3,75"
                RadioButton5.Text = "3,75 und mehr"
            Case 2
                Text = "Lane width factor"
                Label1.Text = "lane width [m]"
                Label3.Text = "Factor f"
                RadioButton1.Text = "lower than 2.50"
                RadioButton2.Text = "2.50 to lower than 2.75"
                RadioButton3.Text = "2.75 to lower than 3.25"
                RadioButton4.Text = "3.25 to lower than 3.75"
                RadioButton5.Text = "3.75 and more"
        End Select

        ' Button 5 (factor 1) is the default. The checks below then select the button whose factor
        ' equals Prog_Para_VB(4) exactly, so any stored value other than 2, 1.8, 1.4, 1.1 or 1
        ' leaves button 5 checked.
        RadioButton5.Checked = True
        If Prog_Para_VB(4) = 2 Then RadioButton1.Checked = True
        If Prog_Para_VB(4) = 1.8 Then RadioButton2.Checked = True
        If Prog_Para_VB(4) = 1.4 Then RadioButton3.Checked = True
        If Prog_Para_VB(4) = 1.1 Then RadioButton4.Checked = True
        If Prog_Para_VB(4) = 1 Then RadioButton5.Checked = True
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' 1 tells the caller that OK was pressed. Button_f2_Click in the main form then copies
        ' Prog_Para_VB(4) into TextBox_f2. Each lane-width band writes its own factor; for
        ' example, 2.50 to under 2.75 m gives 1.8.
        Prog_Abfrage = 1
        If RadioButton1.Checked Then Prog_Para_VB(4) = 2
        If RadioButton2.Checked Then Prog_Para_VB(4) = 1.8
        If RadioButton3.Checked Then Prog_Para_VB(4) = 1.4
        If RadioButton4.Checked Then Prog_Para_VB(4) = 1.1
        If RadioButton5.Checked Then Prog_Para_VB(4) = 1

        Close()
    End Sub


End Class
