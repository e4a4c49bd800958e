Imports AD_0

Public Class F_RStO_Datei_neu_

    Private Sub F_RStO_Datei_neu__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index
            Case 2
                Text = "RStO File"
                Label_Bez.Text = "File name :"
                Label_BerMethode.Text = "Calculation method :"
                Button_OK.Text = "OK"
                Button_Abbrechen.Text = "Cancel"
                ComboBox_BerMethode.Items.Clear()
                ComboBox_BerMethode.Items.Add("Method 1 (DTV(SV) values)")
                ComboBox_BerMethode.Items.Add("Method 2 (axle load data)")
            Case Else
                Text = "RStO Datei"
                Label_Bez.Text = "Bezeichnung/Dateiname :"
                Label_BerMethode.Text = "Berechnungsmethode :"
                Button_OK.Text = "OK"
                Button_Abbrechen.Text = "Abbrechen"
                ComboBox_BerMethode.Items.Clear()
                ComboBox_BerMethode.Items.Add("Methode 1 (DTV(SV)-Werte)")
                ComboBox_BerMethode.Items.Add("Methode 2 (Achslastdaten)")
        End Select
        ' Index 0 is method 1, index 1 method 2 (the caller adds 1).
        ComboBox_BerMethode.SelectedIndex = 0

    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' 1 means OK and 2 means Cancel. Hide keeps the instance, so the caller can still read the
        ' name and the method after the dialog returns. Without a name OK does nothing: save as
        ' makes the file's folder from it, and an empty one is the whole RStO folder.
        If TextBox_Name.Text = "" Then Exit Sub
        Prog_Abfrage = 1
        Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 2
        Close()
    End Sub
End Class
