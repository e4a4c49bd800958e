' Prepares a dialog for a new calculation file. The load handler first fills the labels and choice
' lists in German or English by Prog_SPN_index. It then presets and locks the choices by the
' shared mode value Prog_Tool_Status, and finally fills or fixes the material list by
' Prog_Abfrage. The two buttons report the outcome through that same Prog_Abfrage value and hide
' the form, so the caller reads the result and the control values afterwards. The language block
' must run before the presets, because selecting an index needs list items to select.
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_DatVerw.DALRODOR_DatV

Public Class F_RDO_RSO_Datei_neu

    Private Sub F_RDO_RSO_Datei_neu_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Set to a 2-by-2 array below, passed to MDB_Auswahl_Erstellen together with
        ' Zaehler_MDB_Ausw, and read as the material table after that call.
        Dim MDB_Auswahl_Dim(,) As Object
        Dim Zaehler_MDB_Ausw As Integer
        Dim Schleifen_Zaehler_B As Object
        Dim Benennung_Dim As String

        ' Reset to editable on each load; only mode 19 locks it again.
        TextBox_Name.ReadOnly = False

        ' Only the values 1 and 2 fill the lists. The SelectedIndex presets below need these
        ' items, so any other value leaves the lists as they were.
        Select Case Prog_SPN_index
            Case 1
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

                ComboBox_Verf.Items.Clear()
                ComboBox_Verf.Items.Add("deterministisch")
                ComboBox_Verf.Items.Add("probabilistisch")

                ComboBox_Mat.Items.Clear()

            Case 2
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

                ComboBox_Verf.Items.Clear()
                ComboBox_Verf.Items.Add("deterministic")
                ComboBox_Verf.Items.Add("probabilistic")

                ComboBox_Mat.Items.Clear()
        End Select

        ' Modes 1 and 13 are RDO dimensioning: every choice is fixed at its first entry and only
        ' the material stays open.
        If Prog_Tool_Status = 1 Or Prog_Tool_Status = 13 Then
            Select Case Prog_SPN_index
                Case 1
                    Me.Text = "Berechnungsdatei nach RDO Asphalt"
                Case 2
                    Me.Text = "Calculation file according to RDO Asphalt"
            End Select

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 0
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = 0
            ComboBox_Verf.Enabled = False

            ' Setting index 0 needs at least one item in this list, which this method never adds.
            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True

        End If
        ' Mode 2 selects RSO (index 1) and, unlike RDO, leaves the deterministic/probabilistic
        ' choice open.
        If Prog_Tool_Status = 2 Then
            Select Case Prog_SPN_index
                Case 1
                    Me.Text = "Berechnungsdatei nach RSO Asphalt"
                Case 2
                    Me.Text = "Calculation file according to RSO Asphalt"
            End Select

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 1
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = 0
            ComboBox_Verf.Enabled = True

            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True
        End If

        ' Mode 3 sets exactly the same choices and enabling as mode 2.
        If Prog_Tool_Status = 3 Then
            Select Case Prog_SPN_index
                Case 1
                    Me.Text = "Berechnungsdatei nach RSO Asphalt"
                Case 2
                    Me.Text = "Calculation file according to RSO Asphalt"
            End Select

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 1
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = 0
            ComboBox_Verf.Enabled = True

            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True
        End If

        If Prog_Tool_Status = 19 Then
            Select Case Prog_SPN_index
                Case 1
                    Me.Text = "PMS Berechnung ausführen"
                Case 2
                    Me.Text = "Execute calculations for PMS"
            End Select

            ' The name comes from PMS_Name and can't be edited, so OK is refused here only when
            ' PMS_Name is empty.
            TextBox_Name.Text = PMS_Name
            TextBox_Name.ReadOnly = True

            ComboBox_Oberbau.SelectedIndex = 0
            ComboBox_Oberbau.Enabled = False

            ComboBox_Ber_nach.SelectedIndex = 1
            ComboBox_Ber_nach.Enabled = False

            ComboBox_Verf.SelectedIndex = 0
            ComboBox_Verf.Enabled = True

            ComboBox_BerMethode.SelectedIndex = 0
            ComboBox_BerMethode.Enabled = False

            ComboBox_Mat.Enabled = True
        End If

        ' The table keeps its count in element (0,0) and the names in column 1 of rows 1 through
        ' that count. With a count of 3, rows 1, 2 and 3 are added in that order; with 0 the loop
        ' doesn't run.
        If Prog_Abfrage = 0 Then
            ReDim MDB_Auswahl_Dim(0 To 1, 0 To 1)

            MDB_Auswahl_Erstellen(MDB_Auswahl_Dim, Zaehler_MDB_Ausw)

            For Schleifen_Zaehler_B = 1 To MDB_Auswahl_Dim(0, 0)
                ComboBox_Mat.Items.Add(MDB_Auswahl_Dim(Schleifen_Zaehler_B, 1))
            Next Schleifen_Zaehler_B

            ' With no entry the list stays empty and nothing is selected.
            If ComboBox_Mat.Items.Count > 0 Then ComboBox_Mat.SelectedIndex = 0
            ComboBox_Mat.Enabled = True
        End If

        ' Mode 10 shows one fixed material, the ninth element (index 8) of Prog_Para_RDO_RSO, and
        ' locks it.
        If Prog_Abfrage = 10 Then
            ComboBox_Mat.Items.Clear()
            Benennung_Dim = CType(Prog_Para_RDO_RSO, Object())(8)
            ComboBox_Mat.Items.Add(Benennung_Dim)

            ComboBox_Mat.SelectedIndex = 0
            ComboBox_Mat.Enabled = False

            ' Prog_Ber_Methode(1) counts from 1 while the list counts from 0: a value of 2 selects
            ' index 1, probabilistic.
            ComboBox_Verf.SelectedIndex = Prog_Ber_Methode(1) - 1
            ComboBox_Verf.Enabled = False

        End If


        '----------------Default-Werte---------- FÜR MODUS=6 (RStO exklusiv)------------------

        If Prog_Tool_Status = 6 Then
            Select Case Prog_SPN_index
                Case 1
                    Me.Text = "RStO Datei"
                Case 2
                    Me.Text = "RStO File"
            End Select

            ' Because this block runs last, index -1 clears every selection made above, including
            ' a material picked from the list, and every choice is locked.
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

    Private Sub RDO_Button_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_OK.Click
        ' Prog_Abfrage is set to 1 for OK and 2 for Cancel. Hide keeps the form and its control
        ' values in memory. Without a name OK does nothing: the callers make the file's folder
        ' from it, and an empty one is the RDO or RDO-P folder itself.
        If TextBox_Name.Text = "" Then Exit Sub
        Prog_Abfrage = 1
        Me.Hide()
    End Sub

    Private Sub RDO_Button_Abbrechen_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_Abbrechen.Click
        ' Cancel needs no name check and leaves the control values as they are.
        Prog_Abfrage = 2
        Me.Hide()
    End Sub

End Class
