' Lets the user pick one of two rule sets: each button stores its number, 1 or 2, in
' Prog_Para_RDO_RSO(9) and closes the form, while closing it any other way leaves the stored value
' unchanged.
Imports AD_0

Public Class F_RDO_Auswahl_RW_
    Private Sub F_RDO_Auswahl_RW__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Regelwerk"
            Case 2
                Me.Text = "Regulations"
        End Select
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Prog_Para_RDO_RSO(9) = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Prog_Para_RDO_RSO(9) = 2
        Me.Close()
    End Sub
End Class
