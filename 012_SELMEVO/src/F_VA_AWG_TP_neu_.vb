' Shows a dialog for naming a new evaluation series and choosing its test type. On load, the
' captions and the list of ten tests are filled in German or English according to the shared
' Prog_SPN_index. Save and Cancel both close the form and report the outcome through the shared
' Prog_Abfrage: 1 when a name was entered and saved, 0 when cancelled.
Imports AD_0.Mod_0

Public Class F_VA_AWG_TP_neu_

    Private Sub F_VA_AWG_TP_neu__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only the values 1 and 2 are handled; any other value leaves the designer's captions and
        ' list unchanged.
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "neue Auswertungsserie"
                Label_VersAusw.Text = "Versuchsauswahl :"
                ' Clearing first drops any designer items, so the list holds exactly these ten
                ' entries.
                VA_AWG_VAusw_combo.Items.Clear()
                ' Entries are added in the same order in both languages, so a given selected index
                ' stands for the same test whatever the interface language.
                VA_AWG_VAusw_combo.Items.Add("SZSV TP Asphalt Teil 24")
                VA_AWG_VAusw_combo.Items.Add("SZSV TP Asphalt Teil 26")
                VA_AWG_VAusw_combo.Items.Add("TSRST Abkühlversuch TP Asphalt Teil 46A")
                VA_AWG_VAusw_combo.Items.Add("UTST Zugversuch TP Asphalt Teil 46A")
                VA_AWG_VAusw_combo.Items.Add("UCTST Zugversuch TP Asphalt Teil 46B")
                VA_AWG_VAusw_combo.Items.Add("dyn. SEV TP Asphalt Teil 25 A1")
                VA_AWG_VAusw_combo.Items.Add("DSV TP Asphalt Teil 25 B1")
                VA_AWG_VAusw_combo.Items.Add("4PB-PR DIN EN 12697-24")
                VA_AWG_VAusw_combo.Items.Add("4PB-PR DIN EN 12697-26")
                VA_AWG_VAusw_combo.Items.Add("AL DSV slim")
                Button_Abbrechen.Text = "Abbrechen"
                Button_speichern.Text = "Speichern"
            Case 2
                Me.Text = "new test interpretation"
                Label_VersAusw.Text = "Test selection :"
                VA_AWG_VAusw_combo.Items.Clear()
                VA_AWG_VAusw_combo.Items.Add("ITT TP Asphalt Part 24")
                VA_AWG_VAusw_combo.Items.Add("ITT TP Asphalt Part 26")
                VA_AWG_VAusw_combo.Items.Add("TSRST TP Asphalt Part 46A")
                VA_AWG_VAusw_combo.Items.Add("UTST TP Asphalt Part 46A")
                VA_AWG_VAusw_combo.Items.Add("UCTST TP Asphalt Part 46B")
                VA_AWG_VAusw_combo.Items.Add("dyn. SEV TP Asphalt Part 25 A1")
                VA_AWG_VAusw_combo.Items.Add("DSV TP Asphalt Part 25 B1")
                VA_AWG_VAusw_combo.Items.Add("4PB-PR DIN EN 12697-24")
                VA_AWG_VAusw_combo.Items.Add("4PB-PR DIN EN 12697-26")
                VA_AWG_VAusw_combo.Items.Add("WI Compression Test slim")
                Button_Abbrechen.Text = "Cancel"
                Button_speichern.Text = "Save"
        End Select
    End Sub

    Private Sub Button_speichern_Click(sender As Object, e As EventArgs) Handles Button_speichern.Click
        ' With an empty name the dialog stays open without a message, and Prog_Abfrage keeps
        ' whatever value it already had.
        If VA_AWG_txt.Text <> "" Then
            Prog_Abfrage = 1
            ' Closing a dialog shown with ShowDialog only hides it, so the caller can still read the name
            ' and selection. Hide would leave the owner window disabled under Mono.
            Me.Close()
        End If
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' The value 0 tells the caller that nothing is to be created.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

End Class
