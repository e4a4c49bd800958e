''' <summary>
''' Asks which of two ways of calculating to run. The caller sets the texts of Button1 and
''' Button2; the answer is Prog_Abfrage = 1 or 2, closing the window leaves it unchanged.
''' </summary>
Public Class F_AD_Ber_Abfrage_

    Private Sub F_AD_Ber_Abfrage__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 2 sets English, every other value German.
        Select Case Prog_SPN_index
            Case 2
                Me.Text = "Calculation"
                Label1.Text = "Please choose the calculation:"
            Case Else
                Me.Text = "Berechnung"
                Label1.Text = "Bitte die Berechnung wählen:"
        End Select
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        Prog_Abfrage = 2
        Me.Close()
    End Sub

End Class
