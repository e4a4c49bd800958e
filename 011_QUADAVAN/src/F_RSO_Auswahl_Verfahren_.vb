' A dialog sets its title from the language index Prog_SPN_index. It then stores the user's choice
' in the shared Prog_Abfrage and closes.
Imports AD_0.Mod_0
Public Class F_RSO_Auswahl_Verfahren_

    Private Sub F_RSO_Auswahl_Verfahren__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index values other than 1 and 2 leave the form title unchanged.
        Select Case Prog_SPN_index
            Case 1 ' Deutsch
                Me.Text = "Berechnungsverfahren"
            Case 2 ' Englisch
                Me.Text = "Calculation method"
        End Select
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Button1 sets Prog_Abfrage to 2 and Button2 sets it to 1.
        Prog_Abfrage = 2
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Prog_Abfrage = 1
        Me.Close()
    End Sub
End Class
