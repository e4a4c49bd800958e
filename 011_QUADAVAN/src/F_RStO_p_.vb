' Lets the user pick a road class and whether growth counts from the first year, storing the
' class's factor p (0.03, 0.02 or 0.01) in Prog_Para_VB(6) and a 1/0 flag in Prog_Para_VB(7).
' Loading sets German or English captions and reflects the stored values. The button writes them
' back, sets Prog_Abfrage to 1 and closes.
Imports AD_0

Public Class F_RStO_p_
    Private Sub F_RStO_p__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 1 gives German captions, 2 English; any other value keeps the designer captions.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "mittlere jährliche Zunahme des SV"
                Label1.Text = "Straßenklasse"
                Label2.Text = "Faktor p"
                RadioButton1.Text = "Bundesautobahnen"
                RadioButton2.Text = "Bundesstraßen"
                RadioButton3.Text = "Landes- und Kreisstraßen"
                CheckBox1.Text = "Zunahme ab dem 1.Jahr berücksichtigen"
            Case 2
                Me.Text = "average annual increase of heavy traffic"
                Label1.Text = "Road class"
                Label2.Text = "Factor p"
                RadioButton1.Text = "Federal motorway"
                RadioButton2.Text = "Main road"
                RadioButton3.Text = "National or county road"
                CheckBox1.Text = "Take into account increase beginning from 1.Year"
        End Select


        ' Motorway is preselected, so a stored p matching none of the three values exactly, such
        ' as 0.025, still shows a selection.
        RadioButton1.Checked = True
        If Prog_Para_VB(6) = 0.03 Then
            RadioButton1.Checked = True
        End If
        If Prog_Para_VB(6) = 0.02 Then
            RadioButton2.Checked = True
        End If
        If Prog_Para_VB(6) = 0.01 Then
            RadioButton3.Checked = True
        End If
        ' Any value other than 1 clears the box.
        If Prog_Para_VB(7) = 1 Then
            CheckBox1.Checked = True
        Else
            CheckBox1.Checked = False
        End If
    End Sub


    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Only this button sets Prog_Abfrage here; closing the form another way leaves it
        ' unchanged.
        Prog_Abfrage = 1
        If RadioButton1.Checked Then
            Prog_Para_VB(6) = 0.03
        End If
        If RadioButton2.Checked Then
            Prog_Para_VB(6) = 0.02
        End If
        If RadioButton3.Checked Then
            Prog_Para_VB(6) = 0.01
        End If
        ' The checkbox is stored as 1 when checked and 0 otherwise, matching the test on load.
        If CheckBox1.Checked = True Then
            Prog_Para_VB(7) = 1
        Else
            Prog_Para_VB(7) = 0
        End If
        Me.Close()

    End Sub
End Class
