''' <summary>
''' Dialog whose title follows the shared Prog_SPN_index setting and whose buttons store the choice
''' in AD_0.Mod_0.Prog_Abfrage (1 for OK, 0 for cancel) and then hide the form.
''' </summary>
Public Class F_ANA_3D_Verschiebung_

    Private Sub F_ANA_3D_Verschiebung__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Any index other than 1 or 2 leaves the title unchanged.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "Verschiebung"
            Case 2
                Me.Text = "Movement"
        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        AD_0.Mod_0.Prog_Abfrage = 1
        ' Hiding, unlike closing, keeps the form instance undisposed.
        Me.Hide()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        AD_0.Mod_0.Prog_Abfrage = 0
        Me.Hide()
    End Sub

End Class
