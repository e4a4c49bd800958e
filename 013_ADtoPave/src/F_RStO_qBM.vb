' Lets the user choose the load spectrum quotient q, either by road class or computed from an axle
' load distribution, and stores it in Prog_Para_VB(8). Load sets the captions for the program
' language, preselects the radio button that matches the stored value and fills the combo from
' H_ALK. Choosing a distribution writes a computed q into TextBox4. OK reads the text box of the
' checked option, stores the value, sets Prog_Abfrage to 1 and closes the form.
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports AD_0.Mod_1
Imports AD_0.Mod_2


Public Class F_RStO_qBM

    Private Sub F_RStO_qBM_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only indexes 1 and 2 change captions; any other value keeps the designer texts.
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

            Case 2 'englisch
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

        ' If the stored value equals none of the three road-class numbers, the first option stays
        ' checked.
        RadioButton1.Checked = True
        If Prog_Para_VB(8) = 0.33 Then RadioButton1.Checked = True
        If Prog_Para_VB(8) = 0.25 Then RadioButton2.Checked = True
        If Prog_Para_VB(8) = 0.23 Then RadioButton3.Checked = True

        ' Achslastverteilung

        Dim uX As Integer
        ' H_ALK(0,0,0) holds the number of distributions, and H_ALK(i,0,0) supplies the combo
        ' entry for distribution i, so combo index k maps to distribution k+1.
        uX = H_ALK(0, 0, 0)

        Me.combo_H_ALK.Items.Clear()
        For i As Integer = 1 To uX
            Me.combo_H_ALK.Items.Add(H_ALK(i, 0, 0))
        Next i

        Me.combo_H_ALK.Enabled = False

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' Only OK sets this flag, so closing the form any other way leaves it unchanged here.
        Prog_Abfrage = 1

        ' The stored value comes from the text box beside the checked option, not from the option
        ' itself.
        If RadioButton1.Checked = True Then
            Prog_Para_VB(8) = Str2Val(TextBox1.Text)
        End If
        If RadioButton2.Checked = True Then
            Prog_Para_VB(8) = Str2Val(TextBox2.Text)
        End If
        If RadioButton3.Checked = True Then
            Prog_Para_VB(8) = Str2Val(TextBox3.Text)
        End If
        If RadioButton4.Checked = True Then
            Prog_Para_VB(8) = Str2Val(TextBox4.Text)
        End If

        Me.Close()

    End Sub


#Region "   ACHSLASTVERTEILUNG"

    Private Sub RadioButton4_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton4.CheckedChanged

        If RadioButton4.Checked = True Then
            combo_H_ALK.Enabled = True
        Else
            combo_H_ALK.Enabled = False
            ' Clearing the selection fires SelectedIndexChanged with index -1, which gives NS = 0,
            ' so nothing is recomputed and TextBox4 keeps its last value.
            combo_H_ALK.SelectedIndex = -1
        End If

    End Sub

    Private Sub combo_H_ALK_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles combo_H_ALK.SelectedIndexChanged

        ' Any runtime error, such as an index outside H_ALK, skips to the end and leaves TextBox4
        ' unchanged.
        On Error GoTo ende

        If RadioButton4.Checked = True Then
            Dim NS As Integer = combo_H_ALK.SelectedIndex + 1

            If NS > 0 Then
                ' H_ALK(NS,0,1) holds the number of load classes. Each class load H_ALK(NS,i,1) is
                ' divided by 10, raised to the fourth power, weighted by H_ALK(NS,i,2) and summed.
                ' For example, a load of 11.5 with weight 0.2 gives 1.15^4 ≈ 1.749, and 1.749 ×
                ' 0.2 ≈ 0.350.
                Dim uX As Integer = H_ALK(NS, 0, 1)
                Dim ANZ, ANZ_ges As Double
                ANZ_ges = 0

                For i As Integer = 1 To uX
                    ANZ = (H_ALK(NS, i, 1) / 10) ^ 4
                    ANZ_ges += ANZ * H_ALK(NS, i, 2)
                Next

                'q - Faktor 
                Me.TextBox4.Text = ANZ_ges.ToString("n3")
            End If
        End If

ende:
    End Sub

#End Region


End Class
