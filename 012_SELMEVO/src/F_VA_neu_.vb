Imports AD_0.Mod_0

''' <summary>
''' Asks for the name of a new or copied test machine configuration. Title and label are set by
''' the caller. OK sets Prog_Abfrage = 1 and closes; a dialog is only hidden, so TextBox_Bez stays readable.
''' </summary>
Public Class F_VA_neu_

    Private Sub F_VA_neu__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Button_Abbrechen.Text = "Abbrechen"
            Case 2
                Button_Abbrechen.Text = "Cancel"
        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' An empty name keeps the dialog open.
        If TextBox_Bez.Text <> "" Then
            Prog_Abfrage = 1
            Me.Close()
        End If
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub

End Class
