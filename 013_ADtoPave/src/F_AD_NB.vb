''' <summary>
''' Terms of use, filled by PV_Prog_NB with the text of NB.txt. Accepting sets Prog_Abfrage = 1,
''' refusing 2 (the convention of F_AD_Hinweis_).
''' </summary>
Public Class F_AD_NB

    Private Sub F_AD_NB_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Nutzungsbedingungen"
                Button_OK.Text = "Akzeptieren"
                Button_Abbrechen.Text = "Ablehnen"
            Case 2
                Me.Text = "Terms of use"
                Button_OK.Text = "Accept"
                Button_Abbrechen.Text = "Decline"
        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 2
        Me.Close()
    End Sub

End Class
