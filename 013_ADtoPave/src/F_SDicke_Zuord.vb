' Dialog for choosing a layer number, whose result the caller reads through the shared
' Prog_Abfrage flag: 1 after OK with a ComboBox1 selection, 2 after cancel.
Imports AD_0.Mod_0
Imports System

Public Class F_SDicke_Zuord

    Private Sub Mod_SDicke_Zuord_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Index 1 gives German captions and 2 English; any other value leaves the captions
        ' unchanged.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Schichtzuordnung"
                Label_Zuord1.Text = "mittl. Gesamtschichtdicke auf Schichtnummer:"
                Label_Zuord2.Text = "anrechnen"
                Button_Abbrechen.Text = "Abbrechen"
            Case 2
                Me.Text = "Layer assignment"
                Label_Zuord1.Text = "L.num. for consideration of aver.tot.thick.:"
                Label_Zuord2.Text = ""
                Button_Abbrechen.Text = "Cancel"
        End Select

    End Sub
    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        'Abbruchsroutine
        Prog_Abfrage = 2
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' With no selection, OK does nothing, so the dialog stays open and Prog_Abfrage keeps its
        ' previous value.
        If ComboBox1.SelectedIndex >= 0 Then
            Prog_Abfrage = 1
            Me.Hide()
        End If
    End Sub

End Class
