' Small dialog that sets its title from the language index and reports the user's choice through
' the shared Prog_Abfrage flag: 0 and the form is closed, 1 and it is only hidden.
Imports AD_0.Mod_0
Public Class F_ANA_Gen_Belastung_HilfsEl_
    Private Sub F_ANA_Gen_Belastung_HilfsEl__Load(sender As Object, e As EventArgs) Handles Me.Load

        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Hilfselement einblenden"
            Case 2
                Me.Text = "Show element"
        End Select

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Prog_Abfrage = 1
        Me.Hide()
    End Sub
End Class
