' Sets the title and label in German (1) or English (2). Once a combo entry is chosen, the button
' sets Prog_Abfrage = 1 and closes; the choice stays in ComboBox1.
Imports AD_0.Mod_0

Public Class F_RStO_Datei_oeffnen_

    Private Sub F_RStO_Datei_oeffnen_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Sprachenanpassung des Fensters
        Select Case Prog_SPN_index
            Case 1 'Deutsch
                Me.Text = "RStO Datei öffnen"
                Label1.Text = "Auswahl :"

            Case 2 'Englisch
                Me.Text = "Open RStO File"
                Label1.Text = "Selection:"
        End Select


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' With nothing selected, the button does nothing.
        If ComboBox1.SelectedIndex > -1 Then
            Prog_Abfrage = 1
            Me.Close()
        End If

    End Sub
End Class
