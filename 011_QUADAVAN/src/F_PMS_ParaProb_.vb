Imports AD_0

Public Class F_PMS_ParaProb_

    Private Sub F_PMS_ParaProb__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 2 switches the title, the labels and the cancel button to English; any other value
        ' keeps the texts set in the designer.
        If Prog_SPN_index = 2 Then
            Text = "Parameters of the probabilistic calculation"
            Label_AusfW.Text = "max. allow. probability of default [%] :"
            Label_AnzKlSteif.Text = "Number of classes stiffness :"
            Label_AnzKlErm.Text = "Number of classes fatigue :"
            Button_Abbrechen.Text = "Cancel"
        End If
        ' Three classes each unless the user chooses otherwise.
        If ComboBox_AnzKlSteif.SelectedIndex = -1 Then ComboBox_AnzKlSteif.SelectedIndex = 1
        If ComboBox_AnzKlErm.SelectedIndex = -1 Then ComboBox_AnzKlErm.SelectedIndex = 1
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' The caller reads the boxes after the dialog; Hide keeps them.
        Prog_Abfrage = 1
        Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' Cancel stores 2 and OK stores 1, while the close box sets nothing, so Prog_Abfrage keeps
        ' whatever the caller set before showing the dialog.
        Prog_Abfrage = 2
        Close()
    End Sub
End Class
