' Prepares a dialog for creating an RDO or RSO calculation file. On load it first fills the
' captions and list entries in German or English, depending on Prog_SPN_index. It then preselects
' and usually locks the choices that Prog_Tool_Status dictates, and fills or fixes the material
' list depending on Prog_Abfrage. Prog_Abfrage is shared state: it is read at load time and then
' overwritten by the OK and Cancel handlers, which only hide the form. The blocks must stay in
' this order, because later blocks overwrite selections made by earlier ones.
Imports AD_0.Mod_0
Imports AD_0.Mod_1

Public Class F_RDO_RSO_Datei_neu_
    Private Sub F_RDO_RSO_Datei_neu__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim Anz_MatName As Integer
        Dim Mat_db(,) As Object
        Dim i As Object
        Dim MatName As String


        ' The name field is made editable here, whatever state the designer or an earlier use left
        ' it in.
        TextBox_Name.ReadOnly = False

        '################################################
        ' START Sprachumschaltung

        If Prog_SPN_index = 1 Then
            Label_Bez.Text = "Bezeichnung/Dateiname :"
            Label_Oberbau.Text = "Oberbau :"
            Label_Ber_nach.Text = "Berechnung nach :"
            Label_Verfahren.Text = "Verfahren :"
            Label_BerMethode.Text = "Berechnungsmethode :"

            Label_Mat.Text = "Materialdatenbank"
            Button_OK.Text = "OK"
            Button_Abbrechen.Text = "Abbrechen"

            ComboBox_Oberbau.Items.Clear()
            ComboBox_Oberbau.Items.Add("Asphaltbauweise")
            ComboBox_Oberbau.Items.Add("Betonbauweise")

            ComboBox_Ber_nach.Items.Clear()
            ComboBox_Ber_nach.Items.Add("RDO (Dimensionierung)")
            ComboBox_Ber_nach.Items.Add("RSO (Substanzbewertung)")
            ComboBox_Ber_nach.Items.Add("RDO (Querschnitt)")


            ComboBox_Verf.Items.Clear()
            ComboBox_Verf.Items.Add("deterministisch")
            ComboBox_Verf.Items.Add("probabilistisch")

            ComboBox_Mat.Items.Clear()
        End If

        If Prog_SPN_index = 2 Then
            Label_Bez.Text = "File name :"
            Label_Oberbau.Text = "Form of structure :"
            Label_Ber_nach.Text = "Calculation according to :"
            Label_Verfahren.Text = "Method :"
            Label_BerMethode.Text = "Calculation method :"

            Label_Mat.Text = "Material database"
            Button_OK.Text = "OK"
            Button_Abbrechen.Text = "Cancel"

            ComboBox_Oberbau.Items.Clear()
            ComboBox_Oberbau.Items.Add("Asphalt construction")
            ComboBox_Oberbau.Items.Add("Concrete construction")

            ComboBox_Ber_nach.Items.Clear()
            ComboBox_Ber_nach.Items.Add("RDO (Dimensioning)")
            ComboBox_Ber_nach.Items.Add("RSO (Substance quantification)")
            ComboBox_Ber_nach.Items.Add("RDO (Cross-section)")


            ComboBox_Verf.Items.Clear()
            ComboBox_Verf.Items.Add("deterministic")
            ComboBox_Verf.Items.Add("probabilistic")

            ComboBox_Mat.Items.Clear()
        End If
        ' ENDE Sprachumschaltung
        '################################################

        If Prog_Tool_Status = 1 Or Prog_Tool_Status = 13 Then 'RDO Tool aufgerufen
            ' Statuses 1 and 13 pick the first entry of every list (asphalt, RDO dimensioning,
            ' deterministic) and lock them, so only the name and material can be chosen.
            If Prog_SPN_index = 1 Then Text = "Berechnungsdatei nach RDO Asphalt"
            If Prog_SPN_index = 2 Then Text = "Calculation file according to RDO Asphalt"

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 0
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = 0
            ComboBox_Verf.Enabled = False

            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True
        End If

        If Prog_Tool_Status = 2 Then                'RSO Tool aufgerufen
            If Prog_SPN_index = 1 Then Text = "Berechnungsdatei nach RSO Asphalt"
            If Prog_SPN_index = 2 Then Text = "Calculation file according to RSO Asphalt"

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 1
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = 0
            ComboBox_Verf.Enabled = False

            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True

        End If

        ' This block matches the RSO block except that it picks index 1 in ComboBox_Verf, which is
        ' "probabilistic".
        If Prog_Tool_Status = 3 Then                'PMS Tool aufgerufen
            If Prog_SPN_index = 1 Then Text = "Berechnungsdatei nach RSO Asphalt"
            If Prog_SPN_index = 2 Then Text = "Calculation file according to RSO Asphalt"

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 1
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = 1
            ComboBox_Verf.Enabled = False

            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True
        End If

        ' Status 19 is the only case that leaves calculation basis and method open for the user;
        ' the other locked lists still start at index 0.
        If Prog_Tool_Status = 19 Then                'PMS Tool aufgerufen
            If Prog_SPN_index = 1 Then Text = "PMS Berechnung ausführen"
            If Prog_SPN_index = 2 Then Text = "Execute calculations for PMS"

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 1
            ComboBox_Ber_nach.Enabled = True

            ComboBox_Verf.SelectedIndex = 0
            ComboBox_Verf.Enabled = True

            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True
        End If

        If Prog_Abfrage = 0 Then

            ' Mat_db gets a minimal 2 by 2 shape before MDB_Auswahl_Erstellen fills it.
            ReDim Mat_db(1, 1)
            DALRODOR_DatV.MDB_Auswahl_Erstellen(Mat_db, Anz_MatName)

            ' Mat_db(0, 0) holds the entry count, and names sit in column 1 of rows 1 to count.
            ' With a count of 0 the list stays empty and no entry is selected.
            For i = 1 To Mat_db(0, 0)
                ComboBox_Mat.Items.Add(Mat_db(i, 1))
            Next


            ' The guard keeps SelectedIndex = 0 from throwing when the database returned no names.
            If ComboBox_Mat.Items.Count > 0 Then ComboBox_Mat.SelectedIndex = 0
            ComboBox_Mat.Enabled = True
        End If

        ' Prog_Abfrage 0 and 10 exclude each other. In this case the material list holds only the
        ' name already stored for the chosen design.
        If Prog_Abfrage = 10 Then 'RSO-Vergleich, nur die im Kombinationsfeld ausgewählte Bemessung übernehmen

            ComboBox_Mat.Items.Clear()

            ' Element 8 of Prog_Para_RDO_RSO supplies that material name.
            MatName = Prog_Para_RDO_RSO(8)
            ComboBox_Mat.Items.Add(MatName)
            ComboBox_Mat.SelectedIndex = 0
            ComboBox_Mat.Enabled = False

            ' Prog_Ber_Methode(1) counts from 1 while list indexes count from 0. A stored 2
            ' therefore gives index 1, which is "probabilistic". This overrides the method
            ' selected by the Prog_Tool_Status blocks above.
            ComboBox_Verf.SelectedIndex = Prog_Ber_Methode(1) - 1
            ComboBox_Verf.Enabled = False
        End If


        '************************************************************
        'PMS Tool aufgerufen
        If Prog_Tool_Status = 6 Then

            ' Status 6 is checked last, so it wins over every earlier selection. Index -1 clears
            ' the selection and is valid even on empty lists, which leaves every choice blank and
            ' locked.
            Select Case Prog_SPN_index
                Case Is = 1
                    Text = "RStO Datei"
                Case Is = 2
                    Text = "RStO File"
            End Select

            ComboBox_Oberbau.SelectedIndex = -1
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = -1
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = -1
            ComboBox_Verf.Enabled = False

            ComboBox_BerMethode.SelectedIndex = -1
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.SelectedIndex = -1
            ComboBox_Mat.Enabled = False
        End If

    End Sub


    Private Sub RDO_Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click

        ' 1 means OK and 2 means Cancel. Hide keeps the instance alive, so the caller can still
        ' read the public controls after the dialog returns. Without a name OK does nothing, as
        ' the callers make the file's folder from it: an empty one is RDO or RDO-P itself.
        If TextBox_Name.Text = "" Then Exit Sub
        ' The button handlers set Prog_Abfrage after load has read it, so a value of 0 or 10 from
        ' load is replaced by the outcome code.
        Prog_Abfrage = 1
        Hide()

    End Sub

    Private Sub RDO_Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click

        ' Cancel does not check the name, so it can always close the dialog.
        Prog_Abfrage = 2
        Hide()

    End Sub


End Class
