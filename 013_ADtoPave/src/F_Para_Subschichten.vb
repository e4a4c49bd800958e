' Collects six maximum sublayer thickness values and stores them in the shared
' Prog_Modell_Para_SubSchichten array. On load, the captions are set from Prog_SPN_index. On OK,
' the six text boxes are converted with Str2Val into elements 1 to 6 before the form closes.
Imports AD_0

Public Class F_Para_Subschichten

    Private Sub F_Para_Subschichten_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Index 1 selects German captions and 2 selects English ones; any other value leaves the
        ' designer texts unchanged.
        Select Case Prog_SPN_index
            Case 1

                Me.Text = "Parameter für Subschichtgenerierung"
                Label_SchichtKennung.Text = "Schicht-Kennung"
                Label_max_Dicke.Text = "max. Dicke für Subschicht"
                Label_ADS.Text = "ADS"
                Label_ABS.Text = "ABS"
                Label_ATS.Text = "ATS"
                Label_FSS.Text = "FSS"
                Label_ToB.Text = "ToB"
                Label_HGT.Text = "HGT"

            Case 2

                Me.Text = "Parameters for generating sublayers"
                Label_SchichtKennung.Text = "Layer type"
                Label_max_Dicke.Text = "max. thickness for sublayer"
                Label_ADS.Text = "ADS (Asph. surface layer)"
                Label_ABS.Text = "ABS (Asph. binder layer)"
                Label_ATS.Text = "ATS (Asph. base layer)"
                Label_FSS.Text = "FSS (Frostprotection layer)"
                Label_ToB.Text = "ToB (Unbound layer)"
                Label_HGT.Text = "HGT (hydr. bound layer)"


        End Select
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        ' Elements 1 to 6 take TextBox1 to TextBox6 in order; closing the form any other way
        ' leaves the array unchanged.
        Prog_Modell_Para_SubSchichten(1) = Str2Val(TextBox1.Text)
        Prog_Modell_Para_SubSchichten(2) = Str2Val(TextBox2.Text)
        Prog_Modell_Para_SubSchichten(3) = Str2Val(TextBox3.Text)
        Prog_Modell_Para_SubSchichten(4) = Str2Val(TextBox4.Text)
        Prog_Modell_Para_SubSchichten(5) = Str2Val(TextBox5.Text)
        Prog_Modell_Para_SubSchichten(6) = Str2Val(TextBox6.Text)

        ' Element 0 is set only here, after the six values are written, so a value of 1 shows that
        ' the dialog was confirmed with OK.
        Prog_Modell_Para_SubSchichten(0) = 1

        Me.Close()

    End Sub
End Class
