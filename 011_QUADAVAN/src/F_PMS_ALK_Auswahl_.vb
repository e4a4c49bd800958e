' Selection dialog that records a confirmed choice in the shared Prog_Abfrage value.
Imports AD_0.Mod_0

Public Class F_PMS_ALK_Auswahl_

    Private Sub F_PMS_ALK_Auswahl__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Auswahl Verteilung Achlastklassen"

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click


        ' OK does nothing until a combo entry is picked; -1 means none.
        If ComboBox_ALK.SelectedIndex <> -1 Then
            ' Set to 1 only on a valid OK, before the form closes.
            Prog_Abfrage = 1
            Me.Close()
        End If

    End Sub
End Class
