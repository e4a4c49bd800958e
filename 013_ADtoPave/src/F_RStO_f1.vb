' Dialog for choosing the lane factor f, which is kept in Prog_Para_VB(3). On load it sets the
' window and label text for the language in Prog_SPN_index. It then checks the radio button that
' matches the stored factor. Button1 writes the factor of the checked button back, sets
' Prog_Abfrage to 1 and closes the form, so a caller can tell a confirmed choice from a form
' closed any other way.
Imports AD_0

Public Class F_RStO_f1
    Private Sub F_RStO_f1_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Only 1 and 2 are handled; any other index leaves the designer's label text in place.
        Select Case Prog_SPN_index
            Case 1 'deutsch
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
            Case 2 'english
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

        ' RadioButton6 (factor 1) is the default. It stays checked when the stored factor equals
        ' none of the five values tested below, since each test uses exact equality.
        RadioButton6.Checked = True
        If Prog_Para_VB(3) = 1 Then
            RadioButton6.Checked = True
        End If
        If Prog_Para_VB(3) = 0.9 Then
            RadioButton8.Checked = True
        End If
        If Prog_Para_VB(3) = 0.85 Then
            RadioButton9.Checked = True
        End If
        If Prog_Para_VB(3) = 0.5 Then
            RadioButton1.Checked = True
        End If
        If Prog_Para_VB(3) = 0.45 Then
            RadioButton5.Checked = True
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Prog_Abfrage = 1
        ' Several buttons give the same factor. For example, RadioButton2 to 4 all give 0.5, so
        ' when the form reopens, a stored 0.5 checks RadioButton1 instead.
        If RadioButton1.Checked = True Then
            Prog_Para_VB(3) = 0.5
        End If
        If RadioButton2.Checked = True Then
            Prog_Para_VB(3) = 0.5
        End If
        If RadioButton3.Checked = True Then
            Prog_Para_VB(3) = 0.5
        End If
        If RadioButton4.Checked = True Then
            Prog_Para_VB(3) = 0.5
        End If
        If RadioButton5.Checked = True Then
            Prog_Para_VB(3) = 0.45
        End If
        If RadioButton6.Checked = True Then
            Prog_Para_VB(3) = 1
        End If
        If RadioButton7.Checked = True Then
            Prog_Para_VB(3) = 1
        End If
        If RadioButton8.Checked = True Then
            Prog_Para_VB(3) = 0.9
        End If
        If RadioButton9.Checked = True Then
            Prog_Para_VB(3) = 0.85
        End If
        If RadioButton10.Checked = True Then
            Prog_Para_VB(3) = 0.85
        End If
        If RadioButton11.Checked = True Then
            Prog_Para_VB(3) = 0.85
        End If
        Me.Close()
    End Sub
End Class
