' A dialog for picking a slope factor f from nine bands of maximum longitudinal slope. On load it
' labels its controls in German or English and checks the band matching the stored
' Prog_Para_VB(5). Pressing Button1 sets Prog_Abfrage to 1, writes the chosen band's factor back
' into Prog_Para_VB(5) and closes the form.
Imports AD_0

Public Class F_RStO_f3
    Private Sub F_RStO_f3_Load(sender As Object, e As EventArgs) Handles MyBase.Load


        ' Only indexes 1 and 2 are handled, so any other value keeps the designer's texts.
        Select Case Prog_SPN_index

            Case 1 ' Deutsch

                Me.Text = "Steigungsfaktor"
                Label1.Text = "Höchstlängsneigung [%]"
                Label3.Text = "Faktor f"

                ' The bands map in order to factors 1, 1.02, 1.05, 1.09, 1.14, 1.2, 1.27, 1.35 and
                ' 1.45. For example, "2 bis unter 4" gives 1.02.
                RadioButton1.Text = "unter 2"
                RadioButton2.Text = "2 bis unter 4"
                RadioButton3.Text = "4 bis unter 5"
                RadioButton4.Text = "5 bis unter 6"
                RadioButton5.Text = "6 bis unter 7"
                RadioButton6.Text = "7 bis unter 8"
                RadioButton7.Text = "8 bis unter 9"
                RadioButton8.Text = "9 bis unter 10"
                RadioButton9.Text = "10 und mehr"


            Case 2 ' English

                Me.Text = "Slope factor"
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


        'Wertvorgabe
        RadioButton1.Checked = True
        ' RadioButton1 is checked first as a fallback, and each test is an exact equality. A
        ' stored 1.14 checks RadioButton5, while a value outside the nine leaves RadioButton1
        ' selected.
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

        ' This and the write-back happen only through Button1. Closing the form any other way
        ' leaves both values unchanged.
        Prog_Abfrage = 1

        ' This is the inverse of the table in Load, so the two must be edited together.
        If RadioButton1.Checked = True Then Prog_Para_VB(5) = 1
        If RadioButton2.Checked = True Then Prog_Para_VB(5) = 1.02
        If RadioButton3.Checked = True Then Prog_Para_VB(5) = 1.05
        If RadioButton4.Checked = True Then Prog_Para_VB(5) = 1.09
        If RadioButton5.Checked = True Then Prog_Para_VB(5) = 1.14
        If RadioButton6.Checked = True Then Prog_Para_VB(5) = 1.2
        If RadioButton7.Checked = True Then Prog_Para_VB(5) = 1.27
        If RadioButton8.Checked = True Then Prog_Para_VB(5) = 1.35
        If RadioButton9.Checked = True Then Prog_Para_VB(5) = 1.45

        Me.Close()

    End Sub
End Class
