Imports AD_0.Mod_0

''' <summary>
''' Neue Analyse: Bezeichnung (TextBox1), Berechnungsmethode (ComboBox1: 0 Mehrschichtentheorie, 1 FEM 3D)
''' und Materialdatenbank (ComboBox_Mat). OK setzt Prog_Abfrage = 1 und schliesst das Fenster; das modal gezeigte Formular bleibt für den
''' Aufrufer lesbar; fehlt eine Eingabe, bleibt das Fenster offen.
''' </summary>
Public Class F_ANA_Datei_neu_

    Private Sub F_ANA_Datei_neu__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Mat_db(1, 1) As Object
        Dim Anz_MatName As Integer
        Dim i As Integer

        If Prog_SPN_index = 2 Then
            Me.Text = "New analysis"
            Label_Bez.Text = "File name :"
            Label_BerMethode.Text = "Calculation method :"
            Label_Mat.Text = "Material database :"
            Button_Abbrechen.Text = "Cancel"
            ComboBox1.Items.Clear()
            ComboBox1.Items.Add("Multi-Layer-Theory")
            ComboBox1.Items.Add("Finite Element Method (3D)")
        End If

        AD_DatVerw.DALRODOR_DatV.MDB_Auswahl_Erstellen(Mat_db, Anz_MatName)
        ' Mat_db(0, 0) holds the entry count and the names sit in column 1 of rows 1 to count.
        For i = 1 To Mat_db(0, 0)
            ComboBox_Mat.Items.Add(Mat_db(i, 1))
        Next
        If ComboBox_Mat.Items.Count > 0 Then ComboBox_Mat.SelectedIndex = 0
        ComboBox1.SelectedIndex = 1
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        If TextBox1.Text = "" Or ComboBox1.SelectedIndex = -1 Or ComboBox_Mat.SelectedIndex = -1 Then Exit Sub
        Prog_Abfrage = 1
        Close()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0
        Close()
    End Sub

End Class
