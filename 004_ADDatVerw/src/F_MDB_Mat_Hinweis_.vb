' Shows a notice dialog whose caption and cancel text follow the language index Prog_SPN_index,
' and records the user's choice in the shared Prog_Abfrage: 1 for OK, 0 for cancel.
Imports AD_0.Mod_0

Public Class F_MDB_Mat_Hinweis_

    '*** Form  ************************************************************************************''' 
    Private Sub F_MDB_Mat_Hinweis__Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        ' Only indices 1 and 2 change texts; any other value keeps the designer texts.
        Select Case Prog_SPN_index
            Case 1 ' Deutsch

                Me.Text = "Hinweis"
                Me.Button_Abbrechen.Text = "Abbrechen"

            Case 2 ' Englisch
                Me.Text = "Notice"
                Me.Button_Abbrechen.Text = "Cancel"
        End Select
    End Sub
    '*** Button_OK  *******************************************************************************'''
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        ' Set before Close, so the value is in place once the dialog closes.
        Prog_Abfrage = 1
        Me.Close()
    End Sub
    '*** Button_Abbrechen  ************************************************************************''' 
    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        ' Closing by the title bar skips both handlers and leaves Prog_Abfrage unchanged.
        Prog_Abfrage = 0
        Me.Close()
    End Sub
End Class
