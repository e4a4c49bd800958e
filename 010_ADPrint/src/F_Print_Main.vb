Imports AD_0.Mod_0

''' <summary>
''' Print settings filled and read by every DruckRoutine_*: project and author text, date, logo
''' and printer. OK sets Prog_Abfrage = 1, Abbrechen 0; a closed dialog is only hidden, so the caller
''' can still read the fields.
''' </summary>
Public Class F_Print_Main

    Private Sub F_Print_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Ergebnisbericht drucken"
                Label_Projekt.Text = "Projekt:"
                Label_Bearbeiter.Text = "Bearbeiter:"
                Label_Datum.Text = "Datum:"
                CheckBox_Logo.Text = "Firmenlogo drucken"
                Label_Printer.Text = "Drucker:"
                Button_Abbrechen.Text = "Abbrechen"
            Case 2
                Me.Text = "Print report"
                Label_Projekt.Text = "Project:"
                Label_Bearbeiter.Text = "Editor:"
                Label_Datum.Text = "Date:"
                CheckBox_Logo.Text = "Print company logo"
                Label_Printer.Text = "Printer:"
                Button_Abbrechen.Text = "Cancel"
        End Select
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        Prog_Abfrage = 1
        Me.Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Me.Close()
    End Sub

End Class
