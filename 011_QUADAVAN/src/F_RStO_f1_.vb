' Dialog for choosing the traffic-lane factor f. On load it sets captions in German or English
' from Prog_SPN_index and checks the radio button that matches the factor already in
' Prog_Para_VB(3). Button1 writes the chosen factor back into Prog_Para_VB(3), sets Prog_Abfrage
' to 1 and closes the form. All three values are shared variables declared outside this class.
Imports AD_0

Public Class F_RStO_f1_
    '############################################################################################################## 
    '******************************************  Deklarationen
    '##############################################################################################################  
#Region "Deklarationen"

#End Region
    '##############################################################################################################
    '******************************************  Start Formular
    '############################################################################################################## 
#Region "Start Formular"
    Private Sub F_RStO_f1__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 1 gives German captions and 2 gives English; any other value leaves the designer
        ' captions unchanged.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Fahrstreifenfaktor"
                Label_11.Text = "Zahl der Fahrstreifen"
                Label_12.Text = "die durch den DTV(SV)"
                Label_13.Text = "erfasst sind"
                Label_14.Text = "6 und mehr"

                Label_2.Text = "Faktor f   bei Erfassung des DTV(SV)"

                Label_31.Text = "in beiden"
                Label_32.Text = "Fahrtrichtungen"

                Label_41.Text = "für jede Fahrtrichtung"
                Label_42.Text = "getrennt"

            Case 2

                Me.Text = "Factor for traffic lanes"
                Label_11.Text = "Number of lanes"
                Label_12.Text = "captured by DTV(SV)"
                Label_13.Text = ""
                Label_14.Text = "6 and more"

                Label_2.Text = "Factor f   on capture the DTV(SV)"

                Label_31.Text = "for both"
                Label_32.Text = "directions"

                Label_41.Text = "separate for each"
                Label_42.Text = "direction"

        End Select

        ' RadioButton6 (factor 1) is the default, so a stored value that none of the checks below
        ' matches, such as 0.7, still leaves a button checked.
        RadioButton6.Checked = True

        ' Only five values can be restored, by exact equality. Several buttons share a value, so
        ' picking RadioButton3 saves 0.5, and reopening the form checks RadioButton1.
        If Prog_Para_VB(3) = 1 Then RadioButton6.Checked = True
        If Prog_Para_VB(3) = 0.9 Then RadioButton8.Checked = True
        If Prog_Para_VB(3) = 0.85 Then
            RadioButton9.Checked = True
        End If
        If Prog_Para_VB(3) = 0.5 Then RadioButton1.Checked = True
        If Prog_Para_VB(3) = 0.45 Then RadioButton5.Checked = True

    End Sub

#End Region
    '############################################################################################################## 
    '******************************************  Button1
    '##############################################################################################################  
#Region "Button1"
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        ' Prog_Abfrage is set to 1 only on this path, so closing the form any other way leaves it
        ' unchanged here.
        Prog_Abfrage = 1

        ' Every check runs in order, so a later checked button overwrites an earlier one. If no
        ' button is checked, the factor stays as it was.
        If RadioButton1.Checked = True Then Prog_Para_VB(3) = 0.5
        If RadioButton2.Checked = True Then Prog_Para_VB(3) = 0.5
        If RadioButton3.Checked = True Then Prog_Para_VB(3) = 0.5
        If RadioButton4.Checked = True Then Prog_Para_VB(3) = 0.5
        If RadioButton5.Checked = True Then Prog_Para_VB(3) = 0.45
        If RadioButton6.Checked = True Then Prog_Para_VB(3) = 1
        If RadioButton7.Checked = True Then Prog_Para_VB(3) = 1
        If RadioButton8.Checked = True Then Prog_Para_VB(3) = 0.9
        If RadioButton9.Checked = True Then Prog_Para_VB(3) = 0.85
        If RadioButton10.Checked = True Then Prog_Para_VB(3) = 0.85
        If RadioButton11.Checked = True Then Prog_Para_VB(3) = 0.85

        Me.Close()

    End Sub

#End Region

End Class
