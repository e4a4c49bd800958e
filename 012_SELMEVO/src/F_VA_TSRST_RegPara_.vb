' Localizes a dialog for choosing which test data, by temperature, feeds parameter determination,
' defaults to all data, and sets Prog_Abfrage when OK is pressed.
Imports SELRABEX0

Partial Public Class F_VA_TSRST_RegPara_

    Private Sub F_VA_TSRST_RegPara__Load(sender As Object, e As EventArgs) Handles Me.Load

        ' Prog_SPN_index selects the language, 1 for German and 2 for English; any other value
        ' leaves the designer texts unchanged.
        Select Case Prog_SPN_index

            Case 1 'Deutsch

                Me.Text = "Temperaturbereich für Parameterbestimmung"

                RadioButton1.Text = "Versuchsdaten ab T<=5°C berücksichtigen"
                RadioButton2.Text = "alle Versuchsdaten berücksichtigen"

            Case 2
                Me.Text = "Temperature range for parameter determination"
                RadioButton1.Text = "consider test data  at T<=5°C"
                RadioButton2.Text = "consider all test data"

        End Select

        ' Every load resets the choice to all test data, so an earlier selection does not carry
        ' over.
        RadioButton2.Checked = True
        RadioButton1.Checked = False

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' Prog_Abfrage 1 marks confirmation. Close only hides a dialog, so the caller can read
        ' which button is checked.
        Prog_Abfrage = 1

        Me.Close()

    End Sub

End Class
