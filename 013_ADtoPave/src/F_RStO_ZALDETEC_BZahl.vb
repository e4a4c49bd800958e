' Asks which of two methods determines the B-Zahl, with captions chosen by the shared
' Prog_SPN_index, and reports the outcome through Prog_Abfrage: 1 on confirm, 0 on cancel.
Imports AD_0.Mod_0

Public Class F_RStO_ZALDETEC_BZahl

    Private Sub F_RStO_ZALDETEC_BZahl_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Sprachenanpassung des Fensterstextes
        Select Case Prog_SPN_index
            Case 1 'Deutsch
                Me.Text = "B-Zahl"
                GroupBox1.Text = "Bestimmung der B-Zahl"
                RadioButton1.Text = "nach Methode 1.2"
                RadioButton2.Text = "nach Methode 2.2"
                Button2.Text = "Abbrechen"

            ' The English case changes only the cancel caption; the other texts stay German.
            Case 2
                Me.Text = "B-Zahl"
                GroupBox1.Text = "Bestimmung der B-Zahl"
                RadioButton1.Text = "nach Methode 1.2"
                RadioButton2.Text = "nach Methode 2.2"
                Button2.Text = "Cancel"

        End Select

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Confirming hides rather than closes, so the checked radio button stays readable.
        Prog_Abfrage = 1
        Me.Hide()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Cancel sets 0 and closes the form instead of hiding it.
        Prog_Abfrage = 0
        Me.Close()
    End Sub
End Class
