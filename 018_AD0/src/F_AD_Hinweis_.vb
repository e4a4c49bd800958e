''' <summary>
''' Notice dialog whose caption and button labels follow the language index Prog_SPN_index, and
''' which records the pressed button in Prog_Abfrage before closing.
''' </summary>
Public Class F_AD_Hinweis_

    Private Sub F_AD_Hinweis__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 1 gives German texts and 2 gives English; any other value keeps the designer
        ' texts.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Hinweis"
                Button_Abbrechen.Text = "Abbrechen"
                Button_OK.Text = "OK"
            Case 2
                Me.Text = "Notice"
                Button_Abbrechen.Text = "Cancel"
                Button_OK.Text = "OK"
        End Select

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' OK stores 1 and Cancel stores 2.
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 2
        Me.Close()
    End Sub

End Class
