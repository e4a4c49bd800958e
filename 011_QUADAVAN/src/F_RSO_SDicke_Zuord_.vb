' Dialog asking which layer number the mean total layer thickness is credited to. It reports its
' outcome only through the shared Prog_Abfrage: 1 on OK and 2 on Cancel.
Imports System.Windows.Forms
Imports AD_0
Public Class F_RSO_SDicke_Zuord_

    Private Sub F_RSO_SDicke_Zuord__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Prog_SPN_index picks German (1) or English (2) captions; any other value leaves the
        ' designer texts in place.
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

    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 2
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click

        ' OK with no selection (SelectedIndex -1) does nothing, so the dialog stays open until a
        ' layer is picked or Cancel is pressed.
        If ComboBox1.SelectedIndex >= 0 Then
            Prog_Abfrage = 1
            Me.Close()
        End If


    End Sub

End Class
