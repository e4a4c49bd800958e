' Lets the user pick how the main-curve parameters are determined, and reports the outcome to the
' caller through the shared Prog_Abfrage flag. On load, the texts and list entries are set in
' German or English from the shared Prog_SPN_index. Changing the selection enables the E_min/E_max
' text boxes only for the first method.
Imports AD_0

Public Class F_VA_HK_Para_

    Private Sub F_VA_HK_Para__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Hauptkurve - Parameter"
                VA_Label_HK.Text = "Verfahren zur Bestimmung der Parameter:"
                Button_Abbrechen.Text = "Abbrechen"

                ' The selection is cleared before the items are removed, so the list starts empty
                ' with nothing selected.
                VA_Combo_HK.SelectedIndex = -1
                VA_Combo_HK.Items.Clear()
                VA_Combo_HK.Items.Add("multiple lineare Regression")
                VA_Combo_HK.Items.Add("Näherungslösung")
            Case 2
                Me.Text = "Mastercurve - Parameters"
                VA_Label_HK.Text = "Method for determination of parameters:"
                Button_Abbrechen.Text = "Cancel"

                VA_Combo_HK.SelectedIndex = -1
                VA_Combo_HK.Items.Clear()
                VA_Combo_HK.Items.Add("Multiple linear regression")
                VA_Combo_HK.Items.Add("Approximate solution")
        End Select
        ' Selecting the first entry raises SelectedIndexChanged, which enables the E_min/E_max
        ' boxes for the regression method.
        VA_Combo_HK.SelectedIndex = 0
    End Sub

    Private Sub VA_Combo_HK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VA_Combo_HK.SelectedIndexChanged
        ' Adding 1 maps the zero-based index to the case numbers. With no selection the index is
        ' -1, giving 0, so no case matches and the boxes keep their state.
        Select Case VA_Combo_HK.SelectedIndex + 1
            Case 1
                VA_TextBox_Emin.Enabled = True
                VA_TextBox_Emax.Enabled = True
            Case 2
                VA_TextBox_Emin.Enabled = False
                VA_TextBox_Emax.Enabled = False
        End Select
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' A value of 0 tells the caller the dialog was cancelled.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Prog_Abfrage = 1 tells the caller the input was accepted. Closing a dialog only hides it,
        ' which keeps the form's selection and E_min/E_max values readable.
        Prog_Abfrage = 1
        Me.Close()
    End Sub
End Class
