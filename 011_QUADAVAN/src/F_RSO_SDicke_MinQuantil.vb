' Shows the minimum quantile and statistical safety labels for layer thickness evaluation, with
' captions in German for Prog_SPN_index 1 and English for 2.
Imports AD_0

Public Class F_RSO_SDicke_MinQuantil
    Private Sub F_RSO_SDicke_MinQuantil_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Mindestquantil für Schichtdickenauswertung"
                Label_MinQuantil.Text = "Mindestquantil:"
                Label_statSich.Text = "statistische Sicherheit:"
            Case 2
                Me.Text = "Minimum quantile for layer thickness"
                Label_MinQuantil.Text = "Minimum quantile:"
                Label_statSich.Text = "Statistical safety:"
        End Select
    End Sub

    Private Sub Prob_Button_OK_Click(sender As Object, e As EventArgs) Handles Prob_Button_OK.Click
        ' OK is the only place here that sets Prog_Abfrage, so closing the form any other way
        ' leaves its earlier value.
        Prog_Abfrage = 1
        Me.Close()
    End Sub
End Class
