' Labels a dialog of sublayer-generation parameters in German or English according to the shared
' language index in Mod_0, then, on OK, stores 1 in Mod_0.Prog_Abfrage and hides itself.
Option Explicit On
Imports AD_0

Public Class F_Mod_Para_Subschichten_

    Private Sub F_Mod_Para_Subschichten_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only indexes 1 and 2 are handled; any other value leaves the designer's texts unchanged.
        Select Case Mod_0.Prog_SPN_index

            Case 1 'german

                Me.Text = "Parameter für Subschichtgenerierung"

                Label_SchichtKennung.Text = "Schicht-Kennung"
                Label_max_Dicke.Text = "max. Dicke für Subschicht"
                Label_ADS.Text = "ADS"
                Label_ABS.Text = "ABS"
                Label_ATS.Text = "ATS"
                Label_FSS.Text = "FSS"
                Label_ToB.Text = "ToB"
                Label_HGT.Text = "HGT"

            Case 2 'english

                Me.Text = "Parameters for generating sublayers"

                Label_SchichtKennung.Text = "Layer type"
                Label_max_Dicke.Text = "max. thickness for sublayer"
                ' English labels spell out each abbreviation in parentheses, while German ones
                ' show the abbreviation alone.
                Label_ADS.Text = "ADS (Asph. surface layer)"
                Label_ABS.Text = "ABS (Asph. binder layer)"
                Label_ATS.Text = "ATS (Asph. base layer)"
                Label_FSS.Text = "FSS (Frostprotection layer)"
                Label_ToB.Text = "ToB (Unbound layer)"
                Label_HGT.Text = "HGT (hydr. bound layer)"

        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' Hide rather than Close keeps the form instance and its entered values alive after OK.
        Mod_0.Prog_Abfrage = 1
        Me.Hide()

    End Sub

End Class
