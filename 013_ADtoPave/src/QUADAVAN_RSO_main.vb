' Runs the project workflow of the RDO/RSO pavement tool around the F_RDO_Main form. It resets the
' form and calculation options, creates, lists, opens and copies projects on disk, and turns layer
' tables into the shared Prog_Aufbau array and back. It then hands that data to the deterministic
' calculations (AD_MLT_det, QUADAVAN_NZ_berechnen), the probabilistic ones (AD_MLT_prob,
' AD_RSO_Erm_Status, AD_RSO_AusfW) and printing. Prog_Tool_Status steers most branches: values 1,
' 2 and 13 work in the RDO subfolder of the project path with *.DIM files, value 3 in RDO-P with
' *.PRB files. Dialogs answer through Prog_Abfrage, which is cleared or preset before each
' ShowDialog and read afterwards. Prog_Aufbau keeps its counts in row 0 and one layer per row from
' 1; it is rebuilt from the construction grid and then from the model, a step that also drops the
' calculation points, and RDO_RSO_Erm_det works on the arrays RDO_RSO_Ber_det has just filled.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Imports System.Drawing
Imports System.IO
Imports AD_0
Imports AD_Error
Imports AD_DatVerw
Imports QUADAVAN
Imports AD_MLT
Imports AD_Grafik
Imports AD_Print


''' <summary>
''' The module declares no fields of its own; every routine reads and writes shared globals such as
''' Prog_Aufbau, Prog_BerPunkte, Prog_Tool_Status and the default form instances, so the order in
''' which callers run these routines carries the state.
''' </summary>
Module QUADAVAN_RSO_main

    'Allgemeine Void-Sub zur Unterprogramm des RDO/RSO Standarverfahrens

    '-------------------------------------------------------FORMATIERUNG------------------------------------------------------------------
    '-------------------------------------------------------FORMATIERUNG------------------------------------------------------------------
    '-------------------------------------------------------FORMATIERUNG------------------------------------------------------------------
    Public Sub RDO_Form_reset()

        '---------------------------------------------------------------------------------------------------------
        F_RDO_Main.Panel_1_KAufbau.Visible = False
        ' Together with the line above, every panel of the main form is hidden, the three
        ' cross-section panels included, so no view of an earlier project or tool stays on screen
        ' after a reset.
        F_RDO_Main.Panel_2_BerModell.Visible = False
        F_RDO_Main.Panel_3_NP.Visible = False
        F_RDO_Main.Panel_4_DimPara.Visible = False
        F_RDO_Main.Panel_5_DimErg.Visible = False
        F_RDO_Main.Panel_6_Spurrinne.Visible = False
        F_RDO_Main.Panel_ProbErg.Visible = False
        F_RDO_Main.Panel_ProbErgEinzel.Visible = False
        F_RDO_Main.Panel_ProbPara.Visible = False
        F_RDO_Main.Panel_RStO_1.Visible = False
        F_RDO_Main.Panel_RStO_2.Visible = False
        F_RDO_Main.Panel_RStO_3.Visible = False
        F_RDO_Main.Panel_RStO_4.Visible = False
        F_RDO_Main.Panel_5_RDO_Q_Erg.Visible = False 'Unterpunkt 5 Querschnitt: Ergebnisse/Eingangsdaten
        F_RDO_Main.Panel_3_RDO_Q_NP.Visible = False 'Unterpunkt 4 Querschnitt
        F_RDO_Main.Panel_6_RDO_Q_Diagramm.Visible = False 'Unterpunkt 5 Querschnitt
        '---------------------------------------------------------------------------------------------------------
        F_RDO_Main.Button1.BackColor = Color.Gainsboro
        ' The six navigation buttons go back to the neutral Gainsboro colour, so any colour given
        ' to them earlier is dropped.
        F_RDO_Main.Button2.BackColor = Color.Gainsboro
        F_RDO_Main.Button3.BackColor = Color.Gainsboro
        F_RDO_Main.Button4.BackColor = Color.Gainsboro
        F_RDO_Main.Button5.BackColor = Color.Gainsboro
        F_RDO_Main.Button6.BackColor = Color.Gainsboro
        '---------------------------------------------------------------------------------------------------------
        F_RDO_Main.Button1.Visible = True
        ' All six buttons are made visible again, so a reset also undoes any earlier hiding of
        ' single buttons.
        F_RDO_Main.Button2.Visible = True
        F_RDO_Main.Button3.Visible = True
        F_RDO_Main.Button4.Visible = True
        F_RDO_Main.Button5.Visible = True
        F_RDO_Main.Button6.Visible = True
        '---------------------------------------------------------------------------------------------------------
        F_RDO_Main.BerechnungToolStripMenuItem.Enabled = True
        ' Calculation and file menus stay usable, while the comparison, thickness adaptation and
        ' visualisation menus are switched off; this routine never enables them again.
        F_RDO_Main.DateiToolStripMenuItem.Enabled = True
        F_RDO_Main.VariantenvergleichToolStripMenuItem.Enabled = False
        F_RDO_Main.ApassungSchichtdickeATSToolStripMenuItem.Enabled = False
        F_RDO_Main.VisualisierungToolStripMenuItem.Enabled = False
        '---------------------------------------------------------------------------------------------------------
        Mod_1.Prog_RDO_Panel_Ansicht(1) = 0
        ' Both view-state entries of Mod_1 are set to 0 together, so they agree with the panels
        ' that were hidden above.
        Mod_1.Prog_RDO_Panel_Ansicht(2) = 0
        '---------------------------------------------------------------------------------------------------------

    End Sub
    '-------------------------------------------------------RSO Berechnungsoptionen reset-------------------------------------------------
    '-------------------------------------------------------RSO Berechnungsoptionen reset-------------------------------------------------
    '-------------------------------------------------------RSO Berechnungsoptionen reset-------------------------------------------------
    Public Sub RDO_RSO_BerOpt_reset()

        'Berechnungsoptionen reseten: 
        '1) Generl:
        Prog_Para_BerOpt(1) = 2
        'Die Einstellungen der Berechnungsoptionen in Bereich 2 werden noch nicht reseten
        'Prog_Para_BerOpt(2) = Empfindlichkeit Lastfall
        'Prog_Para_BerOpt(3) = Querdruck bei zusätzlicher Querbeanspruchung (Technischer Hinweis Tragschichtverfestigung Seite 21) werden auf Standardwerte voreingestellt
        'Prog_Para_BerOpt(4) = Berechnung Tragschichtverfestigung, BZ-Anteil Leichtkraftfahrzeuge werden auf Standardwerte voreingestellt
        'Prog_Para_BerOpt(5) = Berechnung Tragschichtverfestigung, BZ-Anteil Schwerverkehr werden auf Standardwerte voreingestellt
        'Prog_Para_BerOpt(6) = Berechnung Tragschichtverfestigung, BZ-Anteil von Fahrzeugen der tragen Last werden auf Standardwerte voreingestellt
        Prog_Para_BerOpt(7) = 0 'keine Reibungssicherheitsfaktor
        ' Only entry 1 and entries 7 to 16 are overwritten; entries 2 to 6 keep their values, so a
        ' project created by RDO_RSO_Datei_neu takes them over from whatever was loaded before.
        Prog_Para_BerOpt(8) = 10 '10m Messpunktabstand am Bemessungsquerschnitt
        Prog_Para_BerOpt(9) = 1

        '2) Skelettbauweise: einstellbarer Punktabstand
        Prog_Para_BerOpt(10) = 0
        Prog_Para_BerOpt(11) = 0
        Prog_Para_BerOpt(12) = 9.81

        'Probabilistische Berechnungsoptionen:
        Prog_Para_BerOpt(13) = 1 'Flag Steifemodul Druck mit Variation
        ' With these defaults only the flag in entry 13 is switched on; entries 14 to 16 start at
        ' 0 and stay off until something sets them.
        Prog_Para_BerOpt(14) = 0 'Flag Steifemodul Zug mit Variation
        Prog_Para_BerOpt(15) = 0 'Flag Schichtdicke Variation
        Prog_Para_BerOpt(16) = 0 'Flag Poissonzahl Variation

        'Kontaktschlupf
        Prog_Para_KontaktSp(1) = 1
        ' The contact-slip array is reset here as well because it is handed together with
        ' Prog_Para_BerOpt to both AD_MLT_det and AD_MLT_prob, so old slip values would otherwise
        ' reach a new project's calculation.
        Prog_Para_KontaktSp(2) = 150
        Prog_Para_KontaktSp(3) = 0.8

    End Sub
    '------------------------------------------FUNKTIONEN--------------------------------------------------------------------
    '------------------------------------------FUNKTIONEN-------------------------------------------------------------------
    '------------------------------------------FUNKTIONEN-------------------------------------------------------------------
    '-------------------------------------------RSO Datei: neu--------------------------------------------------------------
    '-------------------------------------------RSO Datei: neu--------------------------------------------------------------
    '-------------------------------------------RSO Datei: neu--------------------------------------------------------------
    Public Sub RDO_RSO_Datei_neu()

        'Deklaration A
        Dim Temp_datei As String
        Dim Temp_vorhanden As Integer
        Dim Temp_MDB As String
        Dim Temp_Methode(2) As Integer
        Dim Temp_Tool_Status As Integer
        Dim Temp_Pfad As String
        Dim Temp_i As Integer
        Dim Temp_Error As Integer
        Dim Temp_Abfrage As Integer
        '-----------------------------------------------------------------------
        Dim Form_EingabeHinweis As New F_AD_Hinweis_
        '-----------------------------------------------------------------------
        'Berechnung

        Prog_Abfrage = 0
        F_RDO_RSO_Datei_neu.ShowDialog()

        ' Both 0 and 2 abandon the creation before anything on disk or in shared state has
        ' changed; any other value goes on.
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_RDO_RSO_Datei_neu.Close()
            Exit Sub
        End If

        ' Name, database and the three method choices are copied out of the dialog before it is
        ' closed, and everything after this point works only from these local copies.
        Temp_datei = F_RDO_RSO_Datei_neu.TextBox_Name.Text
        Temp_MDB = CType(F_RDO_RSO_Datei_neu.ComboBox_Mat.SelectedItem, String)
        Temp_Error = 0
        Temp_vorhanden = 0
        ' SelectedIndex is 0-based, so adding 1 turns the first entry into 1 and the second into
        ' 2; with nothing selected the index is -1 and the stored value becomes 0.
        Temp_Methode(0) = F_RDO_RSO_Datei_neu.ComboBox_Ber_nach.SelectedIndex + 1
        Temp_Methode(1) = F_RDO_RSO_Datei_neu.ComboBox_Verf.SelectedIndex + 1
        Temp_Methode(2) = F_RDO_RSO_Datei_neu.ComboBox_BerMethode.SelectedIndex + 1

        F_RDO_RSO_Datei_neu.Close()
        '-----------------------------------------------------------------------
        Temp_Abfrage = 0

        ' In status 2 or 3 the procedure choice can switch the tool: the first entry of
        ' ComboBox_Verf gives status 2, the second gives 3. The old status is parked in
        ' Temp_Abfrage so that a cancelled overwrite can put it back; in status 1 and 13
        ' Temp_Abfrage stays 0, which below means nothing to restore. Example: status 3 with the
        ' first entry chosen becomes status 2, so the name is then checked and created in RDO\.
        If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then
            Temp_Abfrage = Prog_Tool_Status
            If Temp_Methode(1) = 1 Then Prog_Tool_Status = 2
            If Temp_Methode(1) = 2 Then Prog_Tool_Status = 3
        End If

        ' Status 13 ignores the first combo box and always stores 3 as the first method value.
        If Prog_Tool_Status = 13 Then
            Temp_Methode(0) = 3
        End If

        'Prüfen ob Name schon vorhanden
        If Prog_Tool_Status = 1 Or Prog_Tool_Status = 2 Or Prog_Tool_Status = 13 Then

            ' The duplicate check looks one folder level down: each project is a subfolder of RDO\
            ' holding a file named after the project, and files lying directly in RDO\ take no
            ' part in the comparison.
            Temp_Pfad = Prog_Projekt_Pfad + "RDO\"

            Dim dirs() As String = Directory.GetDirectories(Temp_Pfad)
            Dim dirs_INFO As New System.IO.DirectoryInfo(Temp_Pfad)
            Dim Files() As System.IO.FileInfo = dirs_INFO.GetFiles("*.DIM")

            For Each dir As String In dirs
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(dir)

                For Each fi As System.IO.FileInfo In di.GetFiles("*.DIM")
                    ' Len minus 4 strips the dot and the three-letter extension, e.g. Road.DIM has
                    ' length 8 and Mid keeps the first 4 characters, Road. A match anywhere sets
                    ' the flag, and the loops still run to the end.
                    Temp_i = Len(fi.Name)
                    If Mid(fi.Name, 1, Temp_i - 4) = Temp_datei Then Temp_vorhanden = 1
                Next

            Next dir
        End If

        ' Status 3 runs the same scan over RDO-P\ and *.PRB files; since the status may have been
        ' switched above, the folder checked is the one the new file will be written into.
        If Prog_Tool_Status = 3 Then

            Temp_Pfad = Prog_Projekt_Pfad + "RDO-P\"

            Dim dirs() As String = Directory.GetDirectories(Temp_Pfad)
            Dim dirs_INFO As New System.IO.DirectoryInfo(Temp_Pfad)
            Dim Files() As System.IO.FileInfo = dirs_INFO.GetFiles("*.PRB")

            For Each dir As String In dirs
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(dir)

                For Each fi As System.IO.FileInfo In di.GetFiles("*.PRB")
                    Temp_i = Len(fi.Name)
                    If Mid(fi.Name, 1, Temp_i - 4) = Temp_datei Then Temp_vorhanden = 1
                Next

            Next dir
        End If

        'Bereits vorhanden
        If Temp_vorhanden = 1 Then

            ' Cleared again so that only an answer of 1 from the warning dialog lets the overwrite
            ' go ahead.
            Prog_Abfrage = 0
            ' Index 1 gives German text and 2 English; any other index leaves the warning text
            ' empty.
            Select Case Prog_SPN_index
                Case 1
                    Form_EingabeHinweis.TextBox.Text = "Die Datei " & Temp_datei & " existiert bereits!" & vbNewLine
                    Form_EingabeHinweis.TextBox.Text = Form_EingabeHinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    Form_EingabeHinweis.TextBox.Text = "The file " & Temp_datei & " already exists!" & vbNewLine
                    Form_EingabeHinweis.TextBox.Text = Form_EingabeHinweis.TextBox.Text & "With OK all data will be deleted!"
            End Select

            Form_EingabeHinweis.ShowDialog()

            ' Any answer but 1 aborts: a status switched above is put back from Temp_Abfrage, and
            ' no folder has been touched yet, so the existing project stays intact.
            If Prog_Abfrage <> 1 Then
                If Temp_Abfrage <> 0 Then
                    Prog_Tool_Status = Temp_Abfrage
                End If
                Exit Sub
            End If

        End If
        'Datei anlegen:

        If Prog_Tool_Status = 1 Or Prog_Tool_Status = 2 Or Prog_Tool_Status = 13 Then

            ' From here on the project is really replaced: a folder of the same name is deleted
            ' recursively with all its files before an empty one is created.
            Prog_RDO_RSO_Name = Temp_datei
            Temp_Pfad = Prog_Projekt_Pfad + "RDO\" + Prog_RDO_RSO_Name + "\"
            If Directory.Exists(Temp_Pfad) = True Then Directory.Delete(Temp_Pfad, True)
            Directory.CreateDirectory(Temp_Pfad)
            ' The method choices reach the shared Prog_Ber_Methode only now, after every chance to
            ' cancel has passed.
            Prog_Ber_Methode(0) = Temp_Methode(0)
            Prog_Ber_Methode(1) = Temp_Methode(1)
            Prog_Ber_Methode(2) = Temp_Methode(2)

            ' Only status 2 restarts the RDO view with RDO_A_Start(1), and it does so before the
            ' form is cleared; status 1 and 13 keep the current view.
            If Prog_Tool_Status = 2 Then
                RDO_A_Start(1)
            End If

            If Prog_Tool_Status = 1 Or Prog_Tool_Status = 2 Then
                RDO_A_GUI_loeschen()
            End If

            ' Status 13 clears the form with its own cross-section routine,
            ' RDO_A_Querschnitt_GUI_loeschen, while status 1 and 2 use RDO_A_GUI_loeschen above.
            If Prog_Tool_Status = 13 Then
                RDO_A_Querschnitt_GUI_loeschen()
            End If

            'RSO Berechnungsoptionen reseten
            RDO_RSO_BerOpt_reset()

            ' The database name passes through Prog_Para_RDO_RSO(8): it is stored there,
            ' MDB_oeffnen is called with MDB_Daten_Steif, _Ermued, _Kaelte, _Kosten and _prob, and
            ' MDB_Name is read back from entry 8 afterwards, so the label below shows the value
            ' held in the project parameters.
            MDB_Name = Temp_MDB
            Prog_Para_RDO_RSO(8) = MDB_Name
            MDB_oeffnen(1, Temp_MDB, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Temp_Error)
            MDB_Name = Prog_Para_RDO_RSO(8)
            Prog_RDO_RSO_Name = Temp_datei
            F_RDO_Main.Main_txt_MDB.Text = MDB_Name
            F_RDO_Main.Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name

            '-----------------------------------------------------------------------
            Dim Form_RDO_Auswahl_RW As New F_RDO_Auswahl_RW_
            '-----------------------------------------------------------------------
            Form_RDO_Auswahl_RW.ShowDialog()

            ' Saving comes after the modal F_RDO_Auswahl_RW_ dialog, so any shared state that
            ' dialog changes is part of the first saved file.
            RDO_A_speichern()

        End If

        If Prog_Tool_Status = 3 Then

            ' The probabilistic tool follows the same pattern inside RDO-P\: an existing folder of
            ' that name is deleted with its contents before an empty one is created.
            Prog_RDO_RSO_Name = Temp_datei
            Temp_Pfad = Prog_Projekt_Pfad + "RDO-P\" + Prog_RDO_RSO_Name + "\"
            If Directory.Exists(Temp_Pfad) = True Then Directory.Delete(Temp_Pfad, True)
            Directory.CreateDirectory(Temp_Pfad)

            Prog_Ber_Methode(0) = Temp_Methode(0)
            Prog_Ber_Methode(1) = Temp_Methode(1)
            Prog_Ber_Methode(2) = Temp_Methode(2)

            ' The form is cleared with RSO_A_GUI_loeschen, and in this branch no selection dialog
            ' is shown before saving.
            RSO_A_GUI_loeschen()

            'RSO Berechnungsoptionen reseten
            RDO_RSO_BerOpt_reset()

            MDB_Name = Temp_MDB
            Prog_Para_RDO_RSO(8) = MDB_Name
            MDB_oeffnen(1, Prog_Para_RDO_RSO(8), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Temp_Error)
            MDB_Name = Prog_Para_RDO_RSO(8)
            Prog_RDO_RSO_Name = Temp_datei
            F_RDO_Main.Main_txt_MDB.Text = MDB_Name
            F_RDO_Main.Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name

            ' Here the file is saved first and RSO_A_Start(1) restarts the view afterwards, the
            ' reverse of the status 2 path, where RDO_A_Start runs before the form is cleared and
            ' saving comes last.
            RSO_A_speichern()
            RSO_A_Start(1)


        End If


    End Sub


    '-------------------------------------------RDO/RSO Datei öffnen--------------------------------------------------------------
    '-------------------------------------------RDO/RSO Datei öffnen--------------------------------------------------------------
    '-------------------------------------------RDO/RSO Datei öffnen--------------------------------------------------------------
    Public Sub RDO_RSO_Datei_Auswahl_oeffnen()

        'Deklaration 
        Dim i As Integer
        Dim Temp_n As Long
        Dim Temp_pfad As String
        Dim Temp_i As Integer
        Dim Temp_datei As String
        Dim Temp_ModusMat As Integer
        Dim Temp_ModusTool As Integer
        Dim Temp_Daten(1) As String
        Dim Temp_Error As Integer
        ' Index 0 of Temp_Text stays unused; entries 1 and 5 name the deterministic and
        ' probabilistic modes, 2 the method, and 3 and 4 the button captions for the last opened
        ' file and every other file.
        Dim Temp_Text(5) As String

        ' The mode words written here are compared again in RDO_RSO_Datei_oeffnen in both
        ' languages, so a changed word has to be changed in both places or the chosen row opens
        ' nothing.
        Select Case Prog_SPN_index

            Case 1
                Temp_Text(1) = "deterministisch"
                Temp_Text(2) = "Mehrschichtentheorie"
                Temp_Text(3) = "geöffnet"
                Temp_Text(4) = "öffnen"
                Temp_Text(5) = "probabilistisch"

            Case 2
                Temp_Text(1) = "deterministic"
                Temp_Text(2) = "Multi-Layer-Theory"
                Temp_Text(3) = "opend"
                Temp_Text(4) = "open"
                Temp_Text(5) = "probabilistic"

        End Select

        '---------------------------------------------------------------------------------------------------------------------------------
        'Berechnung

        'Datagrid vorbereiten für Darstellung der vorhandenen Projektdateien
        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.RowCount = 0
        ' i counts the rows written so far; each listed file grows RowCount by one and fills row i
        ' - 1.
        i = 0

        ' Deterministic projects are gathered from the subfolders of RDO\ and probabilistic ones
        ' from RDO-P\ further down; both scans feed the same grid, so one list can mix both kinds.
        Temp_pfad = Prog_Projekt_Pfad + "RDO\"

        Dim dirs() As String = Directory.GetDirectories(Temp_pfad)
        Dim dirs_INFO As New System.IO.DirectoryInfo(Temp_pfad)
        Dim Files() As System.IO.FileInfo = dirs_INFO.GetFiles("*.DIM")

        For Each dir As String In dirs
            Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(dir)

            For Each fi As System.IO.FileInfo In di.GetFiles("*.DIM")
                Temp_i = Len(fi.Name)
                Temp_datei = Mid(fi.Name, 1, Temp_i - 4)
                Temp_pfad = dir + "\" + Temp_datei + ".DIM"
                ' Temp_Error is cleared before every read, so a failure on the previous file
                ' cannot make this one look unreadable as well.
                Temp_Error = 0
                ' OpenFileFI fills Temp_Daten from the file; the tool mode is taken from entry 3
                ' of it below.
                OpenFileFI(Temp_pfad, Temp_n, Temp_Daten, Temp_Error)

                ' A file that cannot be read is skipped and the scan goes on with the next file.
                If Temp_Error > 0 Then Continue For

                'Convert to integer
                Temp_ModusTool = CInt(Mid(Temp_Daten(3), 23, 1))

                ' The tool mode is the single character at position 23 of entry 3. Modes 0, 1 and
                ' 3 are handled in this block: 0 and 1 are listed only in status 1 and 3 only in
                ' status 13, so a mode 3 file, for example, does not appear while status 1 is
                ' active.
                If Temp_ModusTool = 1 Or Temp_ModusTool = 0 Or Temp_ModusTool = 3 Then

                    If Prog_Tool_Status = 1 And (Temp_ModusTool = 1 Or Temp_ModusTool = 0) Then 'RDO
                        i = i + 1
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.RowCount = i
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Value = Temp_datei
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).ReadOnly = True
                        ' RDO_RSO_Datei_oeffnen compares the text of cell 1 literally to pick the
                        ' loader, so it has to stay exactly RDO Asphalt.
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Value = "RDO Asphalt"
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Style.BackColor = Color.Yellow
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Value = Temp_Text(1)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGreen
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).Value = Temp_Text(2)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).ReadOnly = True

                        'Markieren welche Datei als letzte geöffnet wurde
                        If Prog_RDO_RSO_Name = Temp_datei Then

                            ' The row of the currently loaded project gets the opened caption on
                            ' salmon and its name cell is selected, so the dialog opens with that
                            ' project highlighted; every other row gets the open caption on grey.
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(3)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Selected = True
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        Else
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(4)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        End If
                    End If


                    ' Cross-section projects share the RDO\ folder with ordinary RDO projects and
                    ' are told apart only by mode 3; their (Q) label is what RDO_RSO_Datei_oeffnen
                    ' turns into tool code 3.
                    If Prog_Tool_Status = 13 And Temp_ModusTool = 3 Then 'RDO

                        i = i + 1
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.RowCount = i
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Value = Temp_datei
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Value = "RDO Asphalt (Q)"
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Style.BackColor = Color.Yellow
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Value = Temp_Text(1)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGreen
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).Value = Temp_Text(2)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).ReadOnly = True

                        'Markieren welche Datei als letzte geöffnet wurde
                        If Prog_RDO_RSO_Name = Temp_datei Then

                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(3)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Selected = True
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        Else
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(4)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        End If
                    End If


                End If

                ' Mode 2 files in RDO\ are listed as deterministic RSO projects in status 2 and
                ' also in status 3, where opening one switches the tool back to status 2.
                If Temp_ModusTool = 2 Then

                    If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then

                        i = i + 1
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.RowCount = i
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Value = Temp_datei
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Value = "RSO Asphalt"
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Style.BackColor = Color.Orange
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Value = Temp_Text(1)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGreen
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).Value = Temp_Text(2)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).ReadOnly = True

                        'Markieren welche Datei als letzte geöffnet wurde
                        If Prog_RDO_RSO_Name = Temp_datei Then

                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(3)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Selected = True
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        Else
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(4)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        End If

                    End If

                End If

            Next

        Next dir

        'RSO-P
        dirs = Directory.GetDirectories(Prog_Projekt_Pfad + "RDO-P\")

        ' RDO-P\ is scanned the same way for *.PRB files; its rows carry the probabilistic label
        ' Temp_Text(5) on light blue, and status 13 lists none of them.
        For Each dir As String In dirs
            Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(dir)

            For Each fi As System.IO.FileInfo In di.GetFiles("*.PRB")
                Temp_i = Len(fi.Name)
                Temp_datei = Mid(fi.Name, 1, Temp_i - 4)
                Temp_pfad = dir + "\" + Temp_datei + ".PRB"
                Temp_Error = 0
                OpenFileFI(Temp_pfad, Temp_n, Temp_Daten, Temp_Error)

                If Temp_Error > 0 Then Continue For
                'Convert to integer
                Temp_ModusTool = CInt(Mid(Temp_Daten(3), 23, 1))

                ' A mode 1 file from RDO-P\ is listed only in status 1, as a probabilistic RDO
                ' project; opening it switches the tool to status 3.
                If Temp_ModusTool = 1 Then
                    If Prog_Tool_Status = 1 Then
                        i = i + 1
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.RowCount = i
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Value = Temp_datei
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Value = "RDO Asphalt"
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Style.BackColor = Color.Yellow
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Value = Temp_Text(5)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Style.BackColor = Color.LightBlue
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).Value = Temp_Text(2)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).ReadOnly = True

                        'Markieren welche Datei als letzte geöffnet wurde
                        If Prog_RDO_RSO_Name = Temp_datei Then

                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(3)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Selected = True
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        Else
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(4)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        End If

                    End If

                End If

                ' Mode 2 files from RDO-P\ show up in status 2 and 3 alike, labelled as
                ' probabilistic RSO projects.
                If Temp_ModusTool = 2 Then
                    If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then
                        i = i + 1
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.RowCount = i
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Value = Temp_datei
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Value = "RSO Asphalt"
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).Style.BackColor = Color.Orange
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(1).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Value = Temp_Text(5)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).ReadOnly = True
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Style.BackColor = Color.LightBlue
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).Value = Temp_Text(2)
                        F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(3).ReadOnly = True

                        'Markieren welche Datei als letzte geöffnet wurde
                        If Prog_RDO_RSO_Name = Temp_datei Then

                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(3)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Selected = True
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        Else
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = Temp_Text(4)
                            CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                            F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(4).Selected = False
                        End If

                    End If

                End If

            Next

        Next dir

        ' The grid is complete before the modal dialog opens; when no file matches the current
        ' status the dialog opens with an empty list.
        F_RDO_RSO_Datei_oeffnen.ShowDialog()

raus:

    End Sub
    ''' <summary>
    ''' Turns the row picked in the open dialog back into a loader call: the tool text in cell 1
    ''' becomes code 1, 2 or 3, and the mode text in cell 2 becomes 1 for deterministic or 2 for
    ''' probabilistic in either language. Text that matches none of the literals written by
    ''' RDO_RSO_Datei_Auswahl_oeffnen leaves a code at 0, no branch below is taken and nothing is
    ''' opened. Only the row number is used to find the entry.
    ''' </summary>
    Public Sub RDO_RSO_Datei_oeffnen(temp_rowNumber As Integer, temp_colNumber As Integer)

        'Deklaration 
        Dim Temp_datei As String
        Dim Temp_Tool As String
        Dim Temp_ModusMat As String
        Dim Temp_Tool_01 As Integer
        Dim Temp_ModusMat_01 As Integer

        '---------------------------------------------------------------------------------------------------------------------------------
        'Berechnung
        Temp_datei = CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(temp_rowNumber).Cells(0).Value, String)
        Temp_Tool = CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(temp_rowNumber).Cells(1).Value, String)
        Temp_ModusMat = CType(F_RDO_RSO_Datei_oeffnen.DataGrid_Datei.Rows(temp_rowNumber).Cells(2).Value, String)

        If Temp_Tool = "RDO Asphalt" Then Temp_Tool_01 = 1
        If Temp_Tool = "RSO Asphalt" Then Temp_Tool_01 = 2
        If Temp_Tool = "RDO Asphalt (Q)" Then Temp_Tool_01 = 3

        If Temp_ModusMat = "deterministisch" Or Temp_ModusMat = "deterministic" Then Temp_ModusMat_01 = 1
        If Temp_ModusMat = "probabilistisch" Or Temp_ModusMat = "probabilistic" Then Temp_ModusMat_01 = 2

        ' The dialog is closed and DoEvents lets pending window messages run, so the list is gone
        ' from the screen before the project is loaded.
        F_RDO_RSO_Datei_oeffnen.Close()
        My.Application.DoEvents()

        If Temp_Tool_01 = 1 And Temp_ModusMat_01 = 1 Then
            RDO_A_Datei_oeffnen(Temp_datei)
        End If

        ' Cross-section projects load through the same RDO_A_Datei_oeffnen as plain RDO projects;
        ' the tool code only decides whether a branch is taken.
        If Temp_Tool_01 = 3 And Temp_ModusMat_01 = 1 Then
            RDO_A_Datei_oeffnen(Temp_datei)
        End If

        ' A deterministic RSO project picked while status 3 is active first switches to status 2
        ' and restarts the RDO view, so the file is loaded into the deterministic screen. Example:
        ' status 3 and row RSO Asphalt / deterministic give status 2 before RDO_A_Datei_oeffnen
        ' runs; in status 2 nothing is switched.
        If Temp_Tool_01 = 2 And Temp_ModusMat_01 = 1 Then
            If Prog_Tool_Status = 3 Then
                Prog_Tool_Status = 2
                RDO_A_Start(1)
            End If
            RDO_A_Datei_oeffnen(Temp_datei)
        End If

        ' The reverse case moves from status 2 to 3 and restarts the RSO view, so that
        ' RSO_A_Datei_oeffnen finds the probabilistic screen in place. A probabilistic RDO
        ' project, listed in status 1 from RDO-P, needs that screen too.
        If (Temp_Tool_01 = 1 Or Temp_Tool_01 = 2) And Temp_ModusMat_01 = 2 Then
            If Prog_Tool_Status = 1 Or Prog_Tool_Status = 2 Then
                Prog_Tool_Status = 3
                RSO_A_Start(1)
            End If
            RSO_A_Datei_oeffnen(Temp_datei)
        End If

    End Sub


    'RDO Datei_speichern unter
    'RDO Datei_speichern unter
    'RDO Datei_speichern unter
    Public Sub RDO_RSO_Datei_speichern_unter()

        'Deklaration 
        Dim Temp_datei As String
        Dim Temp_datei_alt As String
        Dim Temp_Pfad_A As String
        Dim Temp_Pfad_E As String
        Dim Temp_i As Integer
        Dim Temp_vorhanden As Integer
        '-----------------------------------------------------------------------
        Dim Form_EingabeHinweis As New F_AD_Hinweis_

        '-----------------------------------------------------------------------
        'Berechnung 

        'Prog_Abfrage = 10: speichern unter
        If Prog_RDO_RSO_Name = "" Then
            ' With no current project there is nothing to copy, so error 210 is reported in the
            ' active language and the routine ends.
            E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        Else
            Prog_Abfrage = 10
            F_RDO_RSO_Datei_neu.ShowDialog()
        End If

        ' Only OK (1) goes on; the close box leaves the 10.
        If Prog_Abfrage <> 1 Then
            F_RDO_RSO_Datei_neu.Close()
            Exit Sub
        End If

        Temp_datei_alt = ""
        ' Only the name is read from the dialog; the database and method choices on it are
        ' ignored, since the copy keeps the current project's files.
        Temp_datei = F_RDO_RSO_Datei_neu.TextBox_Name.Text
        Temp_vorhanden = 0
        F_RDO_RSO_Datei_neu.Close()

        '-----------------------------------------------------------------------

        'Prüfen ob Name schon vorhanden
        If Prog_Tool_Status = 1 Or Prog_Tool_Status = 2 Or Prog_Tool_Status = 13 Then

            ' The duplicate check works as in RDO_RSO_Datei_neu, looking at the project files one
            ' folder below RDO\ and comparing names without extension.
            Temp_Pfad_A = Prog_Projekt_Pfad + "RDO\"

            Dim dirs() As String = Directory.GetDirectories(Temp_Pfad_A)
            Dim dirs_INFO As New System.IO.DirectoryInfo(Temp_Pfad_A)
            Dim Files() As System.IO.FileInfo = dirs_INFO.GetFiles("*.DIM")

            For Each dir As String In dirs
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(dir)

                For Each fi As System.IO.FileInfo In di.GetFiles("*.DIM")
                    Temp_i = Len(fi.Name)
                    Temp_datei_alt = Mid(fi.Name, 1, Temp_i - 4)
                    If Temp_datei_alt = Temp_datei Then Temp_vorhanden = 1
                Next

            Next dir
        End If

        If Prog_Tool_Status = 3 Then

            Temp_Pfad_A = Prog_Projekt_Pfad + "RDO-P\"

            Dim dirs() As String = Directory.GetDirectories(Temp_Pfad_A)
            Dim dirs_INFO As New System.IO.DirectoryInfo(Temp_Pfad_A)
            Dim Files() As System.IO.FileInfo = dirs_INFO.GetFiles("*.PRB")

            For Each dir As String In dirs
                Dim di As System.IO.DirectoryInfo = New System.IO.DirectoryInfo(dir)

                For Each fi As System.IO.FileInfo In di.GetFiles("*.PRB")
                    Temp_i = Len(fi.Name)
                    Temp_datei_alt = Mid(fi.Name, 1, Temp_i - 4)
                    If Temp_datei_alt = Temp_datei Then Temp_vorhanden = 1
                Next

            Next dir
        End If

        'Bereits vorhanden
        If Temp_vorhanden = 1 Then
            ' Saving under the current name does nothing: when the name exists and equals the open
            ' project, the routine jumps straight to the end without copying.
            If Temp_datei = Prog_RDO_RSO_Name Then GoTo raus
            Prog_Abfrage = 0

            Select Case Prog_SPN_index
                Case 1
                    Form_EingabeHinweis.TextBox.Text = "Die Datei " & Temp_datei & " existiert bereits!" & vbNewLine
                    Form_EingabeHinweis.TextBox.Text = Form_EingabeHinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    Form_EingabeHinweis.TextBox.Text = "The file " & Temp_datei & " already exists!" & vbNewLine
                    Form_EingabeHinweis.TextBox.Text = Form_EingabeHinweis.TextBox.Text & "With OK all data will be deleted!"
            End Select

            Form_EingabeHinweis.ShowDialog()
            ' Any answer but 1 on the overwrite warning leaves both folders untouched.
            If Prog_Abfrage <> 1 Then GoTo raus
        End If

        'Datei anlegen:
        If Prog_Tool_Status = 1 Or Prog_Tool_Status = 2 Or Prog_Tool_Status = 13 Then
            ' The target folder is wiped and recreated, then every file of the current project
            ' folder is copied in with overwrite on. The copy is taken from disk, so changes the
            ' open project has not yet saved are not part of it.
            Temp_Pfad_E = Prog_Projekt_Pfad + "RDO\" + Temp_datei + "\"
            Temp_Pfad_A = Prog_Projekt_Pfad + "RDO\" + Prog_RDO_RSO_Name + "\"
            If Directory.Exists(Temp_Pfad_E) = True Then Directory.Delete(Temp_Pfad_E, True)
            Directory.CreateDirectory(Temp_Pfad_E)
            My.Computer.FileSystem.CopyDirectory(Temp_Pfad_A, Temp_Pfad_E, True)

            ' I_alt is the length of the old project name, and every copied file is renamed by
            ' replacing its first I_alt characters with the new name. Example: old name A1, new
            ' name B7, file A1_NP.DIM: Mid from position 3 gives _NP.DIM, so the file becomes
            ' B7_NP.DIM.
            Dim I_alt As Integer = Len(Prog_RDO_RSO_Name)
            Dim Temp_N As Integer
            Dim Temp_Name_transfer As String
            Dim Temp_FeldName As String
            Dim Temp_Name As String
            Dim Files() As System.IO.FileInfo = New DirectoryInfo(Temp_Pfad_E).GetFiles()

            For Each FeldName In Files

                Temp_Name = FeldName.Name
                Temp_N = Len(Temp_Name)
                Temp_FeldName = Mid(Temp_Name, (Temp_N - 2), 3)

                ' Files whose last three characters are SDA keep their name. Every other file
                ' loses its first I_alt characters whatever they are, and Mid keeps at most 100
                ' characters of the tail.
                If Temp_FeldName <> "SDA" Then
                    Temp_Name_transfer = Mid(Temp_Name, I_alt + 1, 100)
                    My.Computer.FileSystem.RenameFile(Temp_Pfad_E + Temp_Name, Temp_datei + Temp_Name_transfer)
                End If

            Next

            ' The current name switches only after all files are renamed, and the project is then
            ' reloaded from the new folder, so the form shows the copy.
            Prog_RDO_RSO_Name = Temp_datei
            RDO_A_Datei_oeffnen(Temp_datei)

        End If

        'RSO-P
        If Prog_Tool_Status = 3 Then
            ' Probabilistic projects are copied and renamed the same way inside RDO-P\ and then
            ' reloaded with RSO_A_Datei_oeffnen.
            Temp_Pfad_E = Prog_Projekt_Pfad + "RDO-P\" + Temp_datei + "\"
            Temp_Pfad_A = Prog_Projekt_Pfad + "RDO-P\" + Prog_RDO_RSO_Name + "\"
            If Directory.Exists(Temp_Pfad_E) = True Then Directory.Delete(Temp_Pfad_E, True)
            Directory.CreateDirectory(Temp_Pfad_E)
            My.Computer.FileSystem.CopyDirectory(Temp_Pfad_A, Temp_Pfad_E, True)

            Dim I_alt As Integer = Len(Prog_RDO_RSO_Name)
            Dim Temp_N As Integer
            Dim Temp_Name_transfer As String
            Dim Temp_FeldName As String
            Dim Temp_Name As String
            Dim Files() As System.IO.FileInfo = New DirectoryInfo(Temp_Pfad_E).GetFiles()

            For Each FeldName In Files

                Temp_Name = FeldName.Name
                Temp_N = Len(Temp_Name)
                Temp_FeldName = Mid(Temp_Name, (Temp_N - 2), 3)

                If Temp_FeldName <> "SDA" Then
                    Temp_Name_transfer = Mid(Temp_Name, I_alt + 1, 100)
                    My.Computer.FileSystem.RenameFile(Temp_Pfad_E + Temp_Name, Temp_datei + Temp_Name_transfer)
                End If

            Next

            Prog_RDO_RSO_Name = Temp_datei
            RSO_A_Datei_oeffnen(Temp_datei)
        End If

raus:

    End Sub


    ''' <summary>
    ''' Collapses the sublayers in Prog_Aufbau into construction layers for display: neighbouring
    ''' rows with the same name in column 2 become one layer whose thickness is their sum, and each
    ''' boundary takes the bond value of the last sublayer above it. Example: names A, A, B, Boden
    ''' with thicknesses 40, 40, 100, 0 give three rows, A 80, B 100 and a Boden row with an empty
    ''' thickness. Apart from Prog_Aufbau(0, 1), which receives the merged count, Prog_Aufbau is
    ''' left as it is.
    ''' </summary>
    Public Sub RDO_RSO_Aufbau_laden()

        'Deklaration 
        Dim I As Integer
        Dim Temp_Aufbau(1, 5) As Object
        Dim Temp_Text As String
        Dim Temp_i, Temp_ii As Integer

        '-----------------------------------------------------------------------

        'Als Temp_Aufbau(WERT) wird derjenige definiert, welcher verbundene durch nicht verbundene Schichten ersetzt:
        'Schichten ohne Verbund (I+1) und unter verbunden Schichten (I) werden so verbunden:
        'Verbund 1: Beide Schichten mit Verbund
        'Verbund 0.035: obere Schicht mit Verbund
        'Verbund 1000: untere Schicht mit Verbund

        'Berechnung
        If Prog_Aufbau(0, 0) <> 0 Then

            ' The merged count can never exceed the sublayer count, so sizing the work table by
            ' Prog_Aufbau(0, 0) is always enough.
            ReDim Temp_Aufbau((Prog_Aufbau(0, 0)), 5)
            Temp_Text = Prog_Aufbau(1, 2)

            Temp_i = 1

            ' The first layer copies columns 1 to 4 including its own number; every later layer is
            ' numbered by its merged position instead.
            For Temp_ii = 1 To 4
                Temp_Aufbau(1, Temp_ii) = Prog_Aufbau(1, Temp_ii)
            Next

            For I = 2 To Prog_Aufbau(0, 0)
                ' Only neighbouring rows are merged, so two layers with the same name that are
                ' separated by another layer stay separate.
                If Prog_Aufbau(I, 2) = Prog_Aufbau(I - 1, 2) Then
                    Temp_Aufbau(Temp_i, 4) = Temp_Aufbau(Temp_i, 4) + Prog_Aufbau(I, 4)
                Else
                    Temp_i = Temp_i + 1
                    Temp_Text = Prog_Aufbau(I, 2)
                    Temp_Aufbau(Temp_i, 1) = Temp_i
                    For Temp_ii = 2 To 4
                        Temp_Aufbau(Temp_i, Temp_ii) = Prog_Aufbau(I, Temp_ii)
                    Next
                    ' When a new group starts, the group just finished takes column 6 of the
                    ' sublayer directly above the boundary as its bond value.
                    Temp_Aufbau(Temp_i - 1, 5) = Prog_Aufbau(I - 1, 6)
                End If
            Next

            Prog_Aufbau(0, 1) = Temp_i

            F_RDO_Main.DataGrid_KAufbau.RowCount = 0
            F_RDO_Main.DataGrid_Schichtenverbund.RowCount = 0
            ' The bond grid has one row fewer than the layer grid, one per boundary; a single
            ' layer leaves it empty.
            F_RDO_Main.DataGrid_KAufbau.RowCount = Temp_i
            If Temp_i > 1 Then F_RDO_Main.DataGrid_Schichtenverbund.RowCount = Temp_i - 1

            For I = 1 To Temp_i
                F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(0).Value = Temp_Aufbau(I, 1)
                F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(1).Value = Temp_Aufbau(I, 2)
                F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Value = Temp_Aufbau(I, 3)
                Temp_Text = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Value
                F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Style.BackColor = Mat_Color(Temp_Text)
                F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(3).Value = Temp_Aufbau(I, 4)

                'Löschen 0, wenn Boden
                If F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(3).Value = 0 Then
                    F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(3).Value = ""
                End If

                ' Bond values are turned into texts, 0 as 100 %, 0.035 as abgemindert and 1000 as
                ' 0 %, and any other value leaves the cell empty.
                ' RDO_RSO_Berechnungsmodell_uebernehmen maps these texts back and reads an empty
                ' cell as 1000.
                If I < Temp_i Then
                    'Schichtverbund
                    If Temp_Aufbau(I, 5) = 0 Then
                        Temp_Text = "100 %"
                        F_RDO_Main.DataGrid_Schichtenverbund.Rows(I - 1).Cells(0).Value = Temp_Text
                    End If
                    If Temp_Aufbau(I, 5) = 0.035 Then
                        Temp_Text = "abgemindert"
                        F_RDO_Main.DataGrid_Schichtenverbund.Rows(I - 1).Cells(0).Value = Temp_Text
                    End If
                    If Temp_Aufbau(I, 5) = 1000 Then
                        Temp_Text = "0 %"
                        F_RDO_Main.DataGrid_Schichtenverbund.Rows(I - 1).Cells(0).Value = Temp_Text
                    End If
                End If
            Next

            ' Both tables are enabled but every cell is made read-only, so the loaded structure
            ' can be viewed but not edited in them.
            F_RDO_Main.DataGrid_KAufbau.Enabled = True

            For I = 1 To F_RDO_Main.DataGrid_KAufbau.RowCount
                For Temp_ii = 1 To (F_RDO_Main.DataGrid_KAufbau.ColumnCount)
                    F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(Temp_ii - 1).ReadOnly = True
                Next
            Next

            'Verbundform sperren - keine Änderung möglich
            F_RDO_Main.DataGrid_Schichtenverbund.Enabled = True
            For I = 1 To F_RDO_Main.DataGrid_Schichtenverbund.RowCount
                F_RDO_Main.DataGrid_Schichtenverbund.Rows(I - 1).Cells(0).ReadOnly = True
            Next

            ' The total thickness box shows the bottom depth in column 5 of the second-to-last
            ' sublayer divided by 10, e.g. 800 shows as 80; RDO_RSO_Konstruktion_uebernehmen
            ' multiplies the box by 10 again.
            F_RDO_Main.TextBox_Dicke_OBB.Text = Prog_Aufbau(Prog_Aufbau(0, 0) - 1, 5) / 10
            ' The sketch is drawn in style 1 from the grid just filled, which also writes the
            ' project bitmap when a project name is set.
            RDO_RSO_Bef_Aufbau_darstellen(1)

            ' Only when the second method value is 1 are the sublayers listed as well, with
            ' columns 2 to 7 of Prog_Aufbau placed in cells 1 to 6 and the same read-only locking.
            If Prog_Ber_Methode(1) = 1 Then

                F_RDO_Main.DataGrid_Subschichten.RowCount = 0
                F_RDO_Main.DataGrid_Subschichten.RowCount = Prog_Aufbau(0, 0)

                For I = 1 To Prog_Aufbau(0, 0)
                    F_RDO_Main.DataGrid_Subschichten.Rows(I - 1).Cells(0).Value = I
                    For Temp_ii = 2 To 7
                        F_RDO_Main.DataGrid_Subschichten.Rows(I - 1).Cells(Temp_ii - 1).Value = Prog_Aufbau(I, Temp_ii)
                    Next

                    Temp_Text = F_RDO_Main.DataGrid_Subschichten.Rows(I - 1).Cells(2).Value
                    F_RDO_Main.DataGrid_Subschichten.Rows(I - 1).Cells(2).Style.BackColor = Mat_Color(Temp_Text)
                    If F_RDO_Main.DataGrid_Subschichten.Rows(I - 1).Cells(3).Value = 0 Then F_RDO_Main.DataGrid_Subschichten.Rows(I - 1).Cells(3).Value = ""
                Next

                F_RDO_Main.DataGrid_Subschichten.Enabled = True
                For I = 1 To F_RDO_Main.DataGrid_Subschichten.RowCount
                    For Temp_ii = 1 To (F_RDO_Main.DataGrid_Subschichten.ColumnCount)
                        F_RDO_Main.DataGrid_Subschichten.Rows(I - 1).Cells(Temp_ii - 1).ReadOnly = True
                    Next
                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Builds a small layer table from the construction grid, with row 0 holding the row count and
    ''' the total thickness, and hands it to AD_Grafik_Bef_Aufbau. temp_index 2 selects drawing
    ''' style 2 for the preview and any other value style 1; the bitmap written to disk is always
    ''' drawn in style 1, so the saved file can differ from what is shown.
    ''' </summary>
    Public Sub RDO_RSO_Bef_Aufbau_darstellen(temp_index As Integer)

        Dim Temp_KOBB(1, 4) As Object
        Dim Temp_x As Integer
        Dim Temp_Dicke_Gesamt As Double
        Dim Temp_Path As String
        Dim bmp As System.Drawing.Bitmap
        Dim bmb_neu As System.Drawing.Bitmap

        ' An empty structure draws nothing and leaves the preview as it is.
        If Prog_Aufbau(0, 0) = 0 Then Exit Sub
        Temp_x = F_RDO_Main.DataGrid_KAufbau.RowCount
        '-----------------------------------------------------------------------

        ReDim Temp_KOBB(Temp_x, 4)

        For I = 1 To Temp_x
            Temp_KOBB(I, 1) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(0).Value
            Temp_KOBB(I, 2) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(1).Value
            Temp_KOBB(I, 3) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Value
            ' The thickness cell goes through Str2Val because rows such as Boden carry an empty
            ' string there after loading.
            Temp_KOBB(I, 4) = Str2Val(F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(3).Value)
            Temp_Dicke_Gesamt = Temp_Dicke_Gesamt + Temp_KOBB(I, 4)
        Next

        Temp_KOBB(0, 0) = Temp_x
        Temp_KOBB(0, 4) = Temp_Dicke_Gesamt

        '-----------------------------------------------------------------------
        'Berechnung

        If temp_index = 2 Then
            bmp = AD_Grafik_Bef_Aufbau(Temp_KOBB, 2)
        Else
            bmp = AD_Grafik_Bef_Aufbau(Temp_KOBB, 1)
        End If
        bmb_neu = AD_Grafik_Bef_Aufbau(Temp_KOBB, 1)

        Temp_Path = Prog_Projekt_Pfad

        ' Status 1, 2 and 13 write into RDO\ and status 3 into RDO-P\, with the project name plus
        ' .bmp as file name; without a project name the preview is cleared and nothing is written,
        ' and other status values neither show nor save anything.
        If Prog_Tool_Status <= 2 Or Prog_Tool_Status = 13 Then
            If Prog_RDO_RSO_Name = "" Then
                F_RDO_Main.Picbox_Vorschau.Image = Nothing
            Else
                Temp_Path = Prog_Projekt_Pfad + "RDO\" + Prog_RDO_RSO_Name + "\" + Prog_RDO_RSO_Name + ".bmp"
                F_RDO_Main.Picbox_Vorschau.Image = bmp
                bmb_neu.Save(Temp_Path)
            End If

        End If

        If Prog_Tool_Status = 3 Then

            If Prog_RDO_RSO_Name = "" Then
                F_RDO_Main.Picbox_Vorschau.Image = Nothing
            Else
                Temp_Path = Prog_Projekt_Pfad + "RDO-P\" + Prog_RDO_RSO_Name + "\" + Prog_RDO_RSO_Name + ".bmp"
                F_RDO_Main.Picbox_Vorschau.Image = bmp
                bmb_neu.Save(Temp_Path)
            End If

        End If

        ' DoEvents lets the picture box repaint; only the saved copy is disposed afterwards, while
        ' bmp stays in use as the preview image.
        My.Application.DoEvents()
        bmb_neu.Dispose()

    End Sub


    Public Sub RDO_RSO_NP_laden()

        ' In status 3 the check box mirrors Prog_BerPunkte(0, 3): 0 clears it, 1 sets it, and any
        ' other value leaves it as it was.
        If Prog_Tool_Status = 3 Then
            'Boden (0) oder Asphalt Paket (1)

            If (Prog_BerPunkte(0, 3) = 0) Then F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Checked = False
            If (Prog_BerPunkte(0, 3) = 1) Then F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Checked = True

        End If

        'Anzahl NP festelgen
        F_RDO_Main.DataGrid_NP.RowCount = Prog_BerPunkte(0, 0)

        'Liste definieren
        If Prog_BerPunkte(0, 0) <> 0 Then
            ' Every row gets its own drop-down of layer numbers and of the two sides, plus a
            ' running number in cell 0.
            For I = 1 To Prog_BerPunkte(0, 0)
                CType(F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                For ii = 1 To Prog_Aufbau(0, 0)
                    ' Layer numbers are added with Str, which puts a leading space before a
                    ' positive number; cell 1 below is filled with Str as well, so its value
                    ' matches an item of the list.
                    CType(F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(Str(Prog_Aufbau(ii, 1)))
                Next
                'NP-Seite Oberseite/Unterseite
                CType(F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(4), DataGridViewComboBoxCell).Items.Clear()
                CType(F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Oberseite")
                CType(F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Unterseite")
                F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(0).Value = I ' Nummer
            Next
            ' Point 1 is preset to Unterseite; the depth tests below may still overwrite it.
            F_RDO_Main.DataGrid_NP.Rows((1) - 1).Cells(4).Value = "Unterseite" 'Setzen vom Punkt 1 auf Unterseite
            For I = 1 To Prog_BerPunkte(0, 0)
                ' A layer number of 0 leaves the cell empty rather than selecting a layer.
                If Prog_BerPunkte(I, 1) <> 0 Then F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(1).Value = Str(Prog_BerPunkte(I, 1)) 'Schichtnummer
                If Prog_Aufbau(Prog_BerPunkte(I, 1), 2) <> "" Then F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(2).Value = Prog_Aufbau(Prog_BerPunkte(I, 1), 2) 'Materialbez
                If Prog_Aufbau(Prog_BerPunkte(I, 1), 3) <> "" Then F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(3).Value = Prog_Aufbau(Prog_BerPunkte(I, 1), 3) 'Material Typ
                F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(5).Value = Prog_BerPunkte(I, 2) 'x-m
                F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(6).Value = Prog_BerPunkte(I, 3) 'y-m
                F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(7).Value = Prog_BerPunkte(I, 4) 'z-m
                If Prog_BerPunkte(I, 5) <> "" Then F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(8).Value = Prog_BerPunkte(I, 5) 'Tiefeneinteilung Grobraster

                ' The side of a point follows from its depth z compared with the depth limits of
                ' its layer.
                Dim Temp_Tiefe As Double = Prog_BerPunkte(I, 4)

                '1) Berechnung NP Tiefe oben/unten
                If (CDec(Temp_Tiefe) = CDec(Prog_Aufbau(Prog_BerPunkte(I, 1), 5)) - CDec(Prog_Aufbau(Prog_BerPunkte(I, 1), 4))) Then
                    ' The top of a layer is its bottom depth in column 5 minus its thickness in
                    ' column 4, subtracted and compared as Decimal so the subtraction adds no
                    ' binary rounding error. Example: bottom 120 and thickness 40 put the top at
                    ' 80, so z 80 gives Oberseite and z 120 gives Unterseite.
                    F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(4).Value = "Oberseite" 'NP-Seite Oberseite/Unterseite
                End If
                ' A layer of zero thickness, such as Boden, has its top and bottom at the same
                ' depth; both tests match and this later one wins, giving Unterseite.
                If (Temp_Tiefe = Prog_Aufbau(Prog_BerPunkte(I, 1), 5)) Then '(A) Boden
                    F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(4).Value = "Unterseite"

                End If
                ' A grid text of Planum overrides both depth tests and sets Oberseite.
                If Prog_BerPunkte(I, 5) = "Planum" Then 'NP-Seite Oberseite/Unterseite
                    F_RDO_Main.DataGrid_NP.Rows(I - 1).Cells(4).Value = "Oberseite"
                End If

            Next
            ' The grid is locked as a whole once all points are in place.
            F_RDO_Main.DataGrid_NP.ReadOnly = True
        End If

    End Sub
    ''' <summary>
    ''' Applies an edited construction in a fixed order: the grid becomes Prog_Aufbau and its fitted
    ''' layer is written back, the sketch is redrawn from that updated grid, minimum thicknesses are
    ''' checked, and the calculation model is derived. With an empty grid nothing happens.
    ''' </summary>
    Public Sub RDO_RSO_Konstruktion_fertig()

        Dim temp_Feld_KoordB(1, 1) As Object
        '-----------------------------------------------------------------------

        'Berechnung:
        If F_RDO_Main.DataGrid_KAufbau.RowCount > 0 Then

            'Konstruktionsaufbau ggf. ändern und Ziel übernehmen
            RDO_RSO_Konstruktion_uebernehmen()

            RDO_RSO_Bef_Aufbau_darstellen(1)

            ' The check only warns; a thickness below the minimum is still carried into the model.
            RDO_RSO_MinDicke_pruefen()

            'Modell generieren
            If Prog_Tool_Status <= 2 Or Prog_Tool_Status = 13 Then

                'Erster Zugriff somit löschen evtl. bestehender Benutzereinstellungen
                If Prog_Modell_Para_SubSchichten(0) = 0 Then
                    ' These defaults apply only while entry 0 is 0; with a non-zero entry 0 the
                    ' values already there are kept.
                    Prog_Modell_Para_SubSchichten(1) = 10
                    Prog_Modell_Para_SubSchichten(2) = 10
                    Prog_Modell_Para_SubSchichten(3) = 20
                    Prog_Modell_Para_SubSchichten(4) = 0
                    Prog_Modell_Para_SubSchichten(5) = 0
                    Prog_Modell_Para_SubSchichten(6) = 0
                End If

                ' Status 1, 2 and 13 generate the sublayers with Mod_BerModell_generieren before
                ' the sublayer grid is read back into Prog_Aufbau; the same local array goes into
                ' both coordinate parameters.
                Mod_BerModell_generieren(1, temp_Feld_KoordB, temp_Feld_KoordB)

                RDO_RSO_Berechnungsmodell_uebernehmen()

            End If

            ' Status 3 skips model generation: Prog_Aufbau as built from the construction grid
            ' goes straight into the probabilistic tables.
            If Prog_Tool_Status = 3 Then

                'Erster Zugriff somit löschen evtl. bestehender Benutzereinstellungen
                If Prog_Modell_Para_SubSchichten(0) = 0 Then
                    Prog_Modell_Para_SubSchichten(1) = 10
                    Prog_Modell_Para_SubSchichten(2) = 10
                    Prog_Modell_Para_SubSchichten(3) = 20
                    Prog_Modell_Para_SubSchichten(4) = 0
                    Prog_Modell_Para_SubSchichten(5) = 0
                    Prog_Modell_Para_SubSchichten(6) = 0
                End If

                RDO_RSO_Berechnungsmodell_uebernehmen()

            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds Prog_Aufbau from the construction grid, one row per layer with number, name, type and
    ''' thickness, and fits the thickness of the layer above the last one so the layers match the
    ''' total thickness box.
    ''' </summary>
    Public Sub RDO_RSO_Konstruktion_uebernehmen()

        Dim I As Integer
        Dim Temp_Text As String
        Dim Temp_Dicke_Gesamt As Double
        Dim Temp_Dicke_Aufbau As Double
        Dim Temp_x As Integer

        '-----------------------------------------------------------------------
        'Deckungsgleich zu RDO_C_main -> Aufbau_fertig

        Temp_x = F_RDO_Main.DataGrid_KAufbau.RowCount
        ' ReDim without Preserve discards everything Prog_Aufbau held before, sublayer rows and
        ' depths included; RDO_RSO_Berechnungsmodell_uebernehmen builds the model data again
        ' afterwards.
        ReDim Prog_Aufbau(Temp_x, 7)

        Prog_Aufbau(0, 0) = Temp_x
        ' Both counts equal the layer count here, since no sublayers exist at this stage.
        Prog_Aufbau(0, 1) = Temp_x

        For I = 1 To Temp_x
            Prog_Aufbau(I, 1) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(0).Value
            Prog_Aufbau(I, 2) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(1).Value
            Prog_Aufbau(I, 3) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Value
            Temp_Text = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Value
            F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Style.BackColor = Mat_Color(Temp_Text)
            ' Thickness comes through Str2Val; a Boden row is then forced to 0 and its cell
            ' blanked, whatever was typed into it.
            Prog_Aufbau(I, 4) = Str2Val(F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(3).Value)
            If Prog_Aufbau(I, 3) = "Boden" Then 'Boden
                F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(3).Value = ""
                Prog_Aufbau(I, 4) = 0
            End If
        Next

        'Gesamtdicke bestimmen
        Temp_Dicke_Gesamt = Str2Val(F_RDO_Main.TextBox_Dicke_OBB.Text) * 10

        ' An empty or zero total falls back to 800, shown as 80 in the box, which always holds a
        ' tenth of the internal value.
        If Temp_Dicke_Gesamt = 0 Then
            Temp_Dicke_Gesamt = 800
            F_RDO_Main.TextBox_Dicke_OBB.Text = "80"
        End If

        'Boden (Prog_Aufbau(Temp_x, 4)'
        'Gesamtdicke bestimmen

        Temp_Dicke_Aufbau = 0

        ' The sum runs over every row except the last two: the last row is not counted and the one
        ' above it is the layer being fitted. With two rows the loop is empty and the sum stays 0.
        For I = 1 To Temp_x - 2
            Temp_Dicke_Aufbau = Temp_Dicke_Aufbau + Prog_Aufbau(I, 4)
        Next

        ' An ATS layer above the last layer, or one whose layers above reach the total, keeps its
        ' entered thickness and the total box follows from it. Any other material there is stretched
        ' to reach the given total. Example: a total of 800 and layers above summing to 300 give it
        ' 500. A single row has no layer above the last, so nothing is fitted.
        If Temp_x > 1 Then
            If Prog_Aufbau(Temp_x - 1, 3) = "ATS" Or Temp_Dicke_Aufbau >= Temp_Dicke_Gesamt Then
                F_RDO_Main.TextBox_Dicke_OBB.Text = (Temp_Dicke_Aufbau + Prog_Aufbau(Temp_x - 1, 4)) / 10
            Else
                Prog_Aufbau(Temp_x - 1, 4) = Temp_Dicke_Gesamt - Temp_Dicke_Aufbau
                Prog_Aufbau(Temp_x - 1, 5) = Temp_Dicke_Gesamt
            End If

            ' The fitted or kept thickness is written back to grid row Temp_x - 2, which is layer
            ' Temp_x - 1 in the 1-based rows of Prog_Aufbau.
            F_RDO_Main.DataGrid_KAufbau.Rows(Temp_x - 2).Cells(3).Value = Prog_Aufbau(Temp_x - 1, 4)
        End If

    End Sub


    ''' <summary>
    ''' Warns with one dialog per layer when a layer above the last is thinner than the minimum
    ''' stored for its material name in column 5 of MDB_Daten_Kosten; a minimum of 0 or a name not
    ''' found means no check. Nothing is changed. Example: minimum 40 and thickness 35 give a
    ''' warning naming that layer number and material.
    ''' </summary>
    Public Sub RDO_RSO_MinDicke_pruefen()


        'Feld deklarieren
        Dim temp_feld(1, 4) As Object
        Dim temp_index As Integer
        Dim temp_index_matKO As Integer
        Dim temp_String As String
        Dim temp_Dicke As Double
        Dim temp_String_Text As String
        Dim Form_EingabeHinweis As New F_AD_Hinweis_

        temp_index = F_RDO_Main.DataGrid_KAufbau.RowCount
        ReDim temp_feld(temp_index, 4)

        ' The grid's four columns are copied into temp_feld so that row k of the table matches
        ' layer k.
        For Index02 = 1 To temp_index
            'Einlesen aller Daten in die Tabelle
            For Index03 = 1 To 4
                temp_feld(Index02, Index03) = F_RDO_Main.DataGrid_KAufbau.Rows(Index02 - 1).Cells(Index03 - 1).Value
            Next
        Next

        '(1) Prüfen Materialbezeichnung mit KOBB
        For Index02 = 1 To temp_index - 1
            'temp_feld enthält die Materialdaten
            'RDO_KOBB_Berechnen enthält KOBB-Daten
            temp_String = temp_feld(Index02, 2) 'Materialbezeichnung
            'Speichern der kalk. KOBB

            temp_index_matKO = 0
            ' The last row is never checked. The search covers as many rows as MDB_Daten_Steif(0,
            ' 0) gives and takes the first cost row whose column 1 equals the name.
            For Index03 = 1 To MDB_Daten_Steif(0, 0)
                If MDB_Daten_Kosten(Index03, 1) = temp_String Then
                    temp_index_matKO = Index03
                    Exit For
                End If
            Next

            ' The thickness is read from the grid copy, so the value checked is the one shown
            ' after RDO_RSO_Konstruktion_uebernehmen has written the fitted layer back.
            temp_Dicke = temp_feld(Index02, 4) 'Materialdicke

            ' AndAlso keeps the minimum lookup from running when no material row was found.
            If temp_index_matKO <> 0 AndAlso MDB_Daten_Kosten(temp_index_matKO, 5) <> 0 Then
                If temp_Dicke < MDB_Daten_Kosten(temp_index_matKO, 5) Then
                    temp_String_Text = ""
                    Select Case Prog_SPN_index
                        Case 1
                            temp_String_Text = "Mindestschichtdicke unterschritten" & vbNewLine
                            temp_String_Text = temp_String_Text & "Schicht-Nr.: " & Index02 & vbNewLine
                            temp_String_Text = temp_String_Text & "Material-Bez.: " & temp_String & vbNewLine
                        Case 2
                            temp_String_Text = "Minimum layer thickness to low" & vbNewLine
                            temp_String_Text = temp_String_Text & "Layer-Nr.: " & Index02 & vbNewLine
                            temp_String_Text = temp_String_Text & "Material name: " & temp_String & vbNewLine
                    End Select

                    ' The same hint form is reused for each warning with its text replaced, so
                    ' several thin layers bring up several dialogs one after another.
                    Form_EingabeHinweis.TextBox.Text = temp_String_Text
                    Form_EingabeHinweis.ShowDialog()
                End If
            End If
        Next Index02

    End Sub

    ''' <summary>
    ''' Turns the model into the arrays the calculations read: in status 1, 2 and 13 Prog_Aufbau is
    ''' rebuilt from the sublayer grid, while in status 3 the construction layers already in
    ''' Prog_Aufbau get depths and default values and are laid out in the probabilistic tables. In
    ''' every status the calculation points are discarded at the end.
    ''' </summary>
    Public Sub RDO_RSO_Berechnungsmodell_uebernehmen()


        Dim Temp_i, Temp_ii As Integer
        Dim Temp_Name As String
        Dim Temp_KA, Temp_SS, Temp_test, Temp_MatSS0 As Integer

        'Berechnung:
        If Prog_Tool_Status <= 2 Or Prog_Tool_Status = 13 Then

            Temp_KA = F_RDO_Main.DataGrid_KAufbau.RowCount
            Temp_SS = F_RDO_Main.DataGrid_Subschichten.RowCount

            ' Prog_Aufbau now holds sublayers; row 0 keeps the sublayer count in column 0 and the
            ' construction layer count in column 1.
            ReDim Prog_Aufbau(Temp_SS, 7)

            Prog_Aufbau(0, 0) = Temp_SS
            Prog_Aufbau(0, 1) = Temp_KA

            For Temp_i = 1 To Temp_SS
                Prog_Aufbau(Temp_i, 1) = Str2Val(F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(0).Value)
                Prog_Aufbau(Temp_i, 2) = F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(1).Value
                Prog_Aufbau(Temp_i, 3) = F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(2).Value

                ' A missing type is looked up by name in MDB_Daten_Steif; the loop has no exit, so
                ' with several matching rows the last one counts. The found type is written back
                ' into the grid as well.
                If Prog_Aufbau(Temp_i, 3) = "" Then 'Materialbezeichnung
                    For Temp_ii = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(Temp_ii, 1) = Prog_Aufbau(Temp_i, 2) Then
                            Prog_Aufbau(Temp_i, 3) = (MDB_Daten_Steif(Temp_ii, 2)) 'Materialbezeichnung
                            F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(2).Value = Prog_Aufbau(Temp_i, 3)
                        End If
                    Next
                End If

                Temp_Name = F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(2).Value
                F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(2).Style.BackColor = Mat_Color(Temp_Name)
                ' Columns 4 to 7 are filled from grid cells 3 to 6 through Str2Val: thickness,
                ' depth, bond value and the column 7 value.
                Prog_Aufbau(Temp_i, 4) = Str2Val(F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(3).Value)
                Prog_Aufbau(Temp_i, 5) = Str2Val(F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(4).Value)
                Prog_Aufbau(Temp_i, 6) = Str2Val(F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(5).Value)
                Prog_Aufbau(Temp_i, 7) = Str2Val(F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(6).Value)

                ' As in the construction grid, a Boden row gets thickness 0 and an empty cell.
                If Prog_Aufbau(Temp_i, 3) = "Boden" Then 'Boden
                    F_RDO_Main.DataGrid_Subschichten.Rows(Temp_i - 1).Cells(3).Value = ""
                    Prog_Aufbau(Temp_i, 4) = 0
                End If

            Next

            'ReadOnly setzen
            F_RDO_Main.DataGrid_Subschichten.Enabled = True
            For Index03 = 1 To F_RDO_Main.DataGrid_Subschichten.RowCount
                For Temp_ii = 1 To F_RDO_Main.DataGrid_Subschichten.ColumnCount
                    F_RDO_Main.DataGrid_Subschichten.Rows(Index03 - 1).Cells(Temp_ii - 1).ReadOnly = True
                Next
            Next

        End If

        If Prog_Tool_Status = 3 Then

            'Materialdaten für die Probabilistik deklarieren, da die Schichten für diversen Komponenten (Spannung, Vergleichsspannung, VK) benötigt wird'
            F_RDO_Main.Prob_DataGrid_Material_Diskr.RowCount = Prog_Aufbau(0, 0)

            ' Prob_Mat_Diskr is resized to one row per construction layer, which wipes earlier
            ' entries; only its columns 1 and 2 are filled in this loop.
            ReDim Prob_Mat_Diskr(Prog_Aufbau(0, 0), 8)
            'Schichtweiser Input Prog_Aufbau
            For Temp_i = 1 To Prog_Aufbau(0, 0)

                'Schichtenummerierung ist immer oberseitig von oben beginnend zu sehen
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(0).Value = Prog_Aufbau(Temp_i, 1) 'Schichtname
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(0).ReadOnly = True
                Prob_Mat_Diskr(Temp_i, 1) = Prog_Aufbau(Temp_i, 1)
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(1).Value = Prog_Aufbau(Temp_i, 2) 'Schichtnummer
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(1).ReadOnly = True
                Prob_Mat_Diskr(Temp_i, 2) = Prog_Aufbau(Temp_i, 2)
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(2).Value = Prog_Aufbau(Temp_i, 3) 'Schichtmaterial
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(2).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(2).Style.BackColor = Mat_Color(Prog_Aufbau(Temp_i, 3))
                If Temp_i < Prog_Aufbau(0, 0) Then
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(3).Value = Prog_Aufbau(Temp_i, 4) 'Dicke
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(3).ReadOnly = True
                Else
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(3).Value = ""
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(3).ReadOnly = True
                End If

                'z-m
                If Temp_i = 1 Then
                    ' Column 5 becomes the cumulative bottom depth. Example: thicknesses 40, 80
                    ' and 200 above a Boden row give 40, 120 and 320, and the last row gets
                    ' Nothing, with its cell shown empty.
                    Prog_Aufbau(Temp_i, 5) = Prog_Aufbau(Temp_i, 4)
                ElseIf Temp_i < Prog_Aufbau(0, 0) Then
                    Prog_Aufbau(Temp_i, 5) = Prog_Aufbau(Temp_i - 1, 5) + Prog_Aufbau(Temp_i, 4)
                Else
                    Prog_Aufbau(Temp_i, 5) = Nothing
                End If

                If Temp_i < Prog_Aufbau(0, 0) Then
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(4).Value = Prog_Aufbau(Temp_i, 5)
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(4).ReadOnly = True
                Else
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(4).Value = ""
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(4).ReadOnly = True
                End If

                'Oberbau
                If F_RDO_Main.DataGrid_KAufbau.Rows(Temp_i - 1).Cells(2).Value = "ADS" Then Prog_Aufbau(Temp_i, 7) = 0.35
                ' Column 7 gets a default by the layer type read from the construction grid row
                ' with the same index: 0.35 for ADS, ABS and ATS, 0.5 for FSS, ToB and Boden, 0.25
                ' for HGT. Any other type keeps its current value, and the cell stays editable.
                If F_RDO_Main.DataGrid_KAufbau.Rows(Temp_i - 1).Cells(2).Value = "ABS" Then Prog_Aufbau(Temp_i, 7) = 0.35
                If F_RDO_Main.DataGrid_KAufbau.Rows(Temp_i - 1).Cells(2).Value = "ATS" Then Prog_Aufbau(Temp_i, 7) = 0.35
                If F_RDO_Main.DataGrid_KAufbau.Rows(Temp_i - 1).Cells(2).Value = "FSS" Then Prog_Aufbau(Temp_i, 7) = 0.5
                If F_RDO_Main.DataGrid_KAufbau.Rows(Temp_i - 1).Cells(2).Value = "ToB" Then Prog_Aufbau(Temp_i, 7) = 0.5
                If F_RDO_Main.DataGrid_KAufbau.Rows(Temp_i - 1).Cells(2).Value = "HGT" Then Prog_Aufbau(Temp_i, 7) = 0.25
                If F_RDO_Main.DataGrid_KAufbau.Rows(Temp_i - 1).Cells(2).Value = "Boden" Then Prog_Aufbau(Temp_i, 7) = 0.5
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(5).Value = Prog_Aufbau(Temp_i, 7)
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(5).ReadOnly = False

                'Verbund in % in Prog_Aufbau
                'Abgemindert 0,035
                'Speichern Prog_Aufbau(Temp_i, 6)
                If Temp_i < Prog_Aufbau(0, 0) Then
                    Dim Temp_String As String = F_RDO_Main.DataGrid_Schichtenverbund.Rows(Temp_i - 1).Cells(0).Value
                    ' Bond texts become numbers again: 100 % is 0, abgemindert is 0.035, and both
                    ' 0 % and an empty cell give 1000; any other text leaves column 6 as it was.
                    If Temp_String = "100 %" Then Prog_Aufbau(Temp_i, 6) = 0
                    If Temp_String = "abgemindert" Then Prog_Aufbau(Temp_i, 6) = 0.035
                    If Temp_String = "0 %" Then Prog_Aufbau(Temp_i, 6) = 1000
                    If Temp_String = "" Then Prog_Aufbau(Temp_i, 6) = 1000 'fehlgeschlagene Verbundangabe durch Programm
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(6).Value = Prog_Aufbau(Temp_i, 6)
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(6).ReadOnly = False
                Else
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(6).Value = ""
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(6).ReadOnly = True
                End If

                ' Cell 7 starts at NO and stays editable, while cells 8 and 9 are locked at NO on
                ' white.
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(7).Value = "NO"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(7).ReadOnly = False

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(8).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(8).Value = "NO"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(8).Style.BackColor = Color.White
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(9).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(9).Value = "NO"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(Temp_i - 1).Cells(9).Style.BackColor = Color.White

            Next

            'Asphaltpakete - Definition'
            'Temp_MatSS0 enthält AsphaltPaket'
            For Temp_i = 1 To Prog_Aufbau(0, 0) - 1
                ' The search walks upwards from the layer above the last and stops at the first
                ' ADS, ABS or ATS, which is the deepest asphalt layer. Example: ADS, ABS, ATS,
                ' FSS, Boden give Temp_test 3. Without any asphalt layer Temp_test stays 0.
                Temp_MatSS0 = Prog_Aufbau(0, 0) - Temp_i
                If Prog_Aufbau(Temp_MatSS0, 3) = "ADS" Or Prog_Aufbau(Temp_MatSS0, 3) = "ABS" Or Prog_Aufbau(Temp_MatSS0, 3) = "ATS" Then
                    Temp_test = Temp_MatSS0
                    Exit For
                End If
            Next

            'Asphaltpakete in Masterfeld übertragen'
            'Diskretisierung + Verteilung - Ok Button'
            'Dieses Feld wird nicht mehr geändert, deshalb an Diskretisierung System übergeben'
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.RowCount = 1
            ' The package table always has exactly one row, and its label is fixed.
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(0).Value = "Asphaltpaket"
            'Speichere Z-Wert der Oberseite des Asphaltpaket

            Prob_SDicke_Diskr(1, 2) = 0
            ' Entries 2 and 3 of the package's row in Prob_SDicke_Diskr are set to 0, while entry
            ' 5 is shown in cell 3 below as it stands.
            Prob_SDicke_Diskr(1, 3) = 0

            'EditierBox Diskretisierung
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).Value = "NO" ' als Deterministischer Wert
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).ReadOnly = False
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = True
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White

            'EditierBox Veteilung
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = True
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value = ""
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).ReadOnly = True
            ' Cell 2 shows the bottom depth of the deepest asphalt layer found above, i.e. the
            ' depth at the underside of the package.
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value = Prog_Aufbau(Temp_test, 5)
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).ReadOnly = True
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).Value = Prob_SDicke_Diskr(1, 5) 'Dicke
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).ReadOnly = True

        End If 'RSO PROB

        'Prog_BerPunkte Löschen
        ReDim Prog_BerPunkte(1, 5)
        ' Points refer to the layer numbers and depths of the old model, so they are dropped in
        ' every status; with a count of 0, RDO_RSO_NP_laden then builds an empty grid.
        Prog_BerPunkte(0, 0) = 0
        F_RDO_Main.DataGrid_NP.RowCount = 0

    End Sub


    'RDO_Erg_loeschen 
    Public Sub RDO_RSO_Erg_loeschen()

        ' Results are cleared only in status 1 and 2; status 3 and 13 leave their result views as
        ' they are.
        If Prog_Tool_Status <= 2 Then

            '-----------------------------------------------------------------------
            Select Case Prog_SPN_index
                Case 1
                    ' The value column of the input summary goes back to unit placeholders in the
                    ' active language; row 6 is reset only in status 1.
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = "[-]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Value = "[%]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Value = "[Jahre]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).Value = "[€/m²]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).Value = "[-]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).Value = "[-]"
                    If Prog_Tool_Status = 1 Then F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).Value = "[-]"
                Case 2
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(0).Cells(1).Value = "[-]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Value = "[%]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Value = "[years]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(3).Cells(1).Value = "[€/m²]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(4).Cells(1).Value = "[-]"
                    F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(5).Cells(1).Value = "[-]"
                    If Prog_Tool_Status = 1 Then F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(6).Cells(1).Value = "[-]"

            End Select

            ' Rows 1 and 2 lose any background colour given to them earlier.
            F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(1).Cells(1).Style.BackColor = Color.White
            F_RDO_Main.DataGrid_Erg_Eingangsdaten.Rows(2).Cells(1).Style.BackColor = Color.White
            ' The chart loses all series and the result grid all rows; the SpG grid is emptied
            ' only in status 1.
            F_RDO_Main.Chart_Erg.Series.Clear()
            F_RDO_Main.DataGrid_Erg.RowCount = 0
            If Prog_Tool_Status = 1 Then F_RDO_Main.RDO_DataGrid_SpG.RowCount = 0
        End If


    End Sub

    'RDO-A/Q: Berechnung aktuelle Variante mit bekanntem Kern
    'RDO-A/Q: Berechnung aktuelle Variante mit bekanntem Kern
    'RDO-A/Q: Berechnung aktuelle Variante mit bekanntem Kern
    Public Sub RDO_RSO_Ber_det()
        'Deklaration

        Dim Temp_Error As Integer
        Dim Koordinaten_HGT(,,) As Object
        Dim Temp_Modul As Integer

        'Berechnung
        'Berechnen aller Daten Temp_Daten und Übergabe weiterer Modulwerte

        'NO:Darstellung Rst,o, NZ  TuE, EV, Rpl NoneReturnStrasse
        Temp_Modul = 0
        ' The first run uses module 0. Its results are read afterwards from MLT_Daten_Ber,
        ' MLT_Daten_Ber_TuE and MLT_Daten_Ber_extra, with entry (0, 0, 0) giving the count that
        ' sizes the copies.
        AD_MLT_DET.AD_MLT_det(Prog_Aufbau, Prog_Para_KontaktSp, Prog_BerPunkte, Prog_SModul_MDB, Temp_Modul, Prog_Para_BerOpt, MDB_Daten_Steif, Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, Prog_TOF_zuord, Prog_ID)

        'Prog_Daten_Ber darf vorher schon oder auch nicht existieren.
        'Prog_Daten_Ber muss jedoch immer in der richtigen Größe bereitgestellt werden
        Dim I As Long
        I = CType(MLT_Daten_Ber(0, 0, 0), Long)
        ReDim Prog_Daten_Ber(I, Prog_BerPunkte(0, 0), 20) '20: Bei Berechnung des Kritschen Punkt ist die 20 belegt
        Prog_Daten_Ber(0, 0, 0) = MLT_Daten_Ber(0, 0, 0)
        ' Assigning one array variable to another makes Prog_Daten_Ber refer to the MLT array
        ' itself, so it ends up with that array's bounds and contents.
        Prog_Daten_Ber = MLT_Daten_Ber
        Prog_Daten_Ber_TuE = MLT_Daten_Ber_TuE

        ReDim Prog_Daten_Ber_Extra(I, Prog_BerPunkte(0, 0), 21)
        Prog_Daten_Ber_Extra = MLT_Daten_Ber_extra

        'Löschen für NOST
        ReDim MLT_Daten_Ber(0, 0, 0)
        ' ReDim gives the MLT variables new small arrays, so the results now referenced by
        ' Prog_Daten_Ber, Prog_Daten_Ber_TuE and Prog_Daten_Ber_Extra are kept while the MLT
        ' variables start empty for the next run.
        ReDim MLT_Daten_Ber_10t(0, 0, 0)
        ReDim MLT_Daten_Ber_extra(0, 0, 0)
        ReDim MLT_Daten_Ber_extra_10t(0, 0, 0)


        'Weiteres Modul: Einfluss HGT: 
        If Prog_BerPunkte(0, 2) = 1 Then
            ' A second run with module 1 is made only when Prog_BerPunkte(0, 2) is 1. It has to
            ' come after the copying above because its results are again read from MLT_Daten_Ber,
            ' this time into Prog_Daten_Ber_HGT.
            Temp_Modul = 1
            AD_MLT_DET.AD_MLT_det(Prog_Aufbau, Prog_Para_KontaktSp, Prog_BerPunkte, Prog_SModul_MDB, Temp_Modul, Prog_Para_BerOpt, MDB_Daten_Steif, Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, Prog_TOF_zuord, Prog_ID)

            'Prog_Daten_Ber darf vorher schon oder auch nicht existieren.
            'Prog_Daten_Ber muss jedoch immer in der richtigen Größe bereitgestellt werden
            I = CType(MLT_Daten_Ber(0, 0, 0), Long)
            ReDim Prog_Daten_Ber_HGT(I, Prog_BerPunkte(0, 0), 20)
            Prog_Daten_Ber_HGT(0, 0, 0) = MLT_Daten_Ber(0, 0, 0)
            Prog_Daten_Ber_HGT = MLT_Daten_Ber
            ReDim MLT_Daten_Ber(0, 0, 0)

            'Nullung für den Fall, dass erneute RSO_RDO_Erm_det-Rechnung durchgeführt wird
            ReDim MLT_Daten_Ber_TuE(1, 1, 1, 1)
        End If

    End Sub

    'RDO: aktuelle Variante mit unbekanntem Kern
    Public Sub RDO_RSO_Erm_det()

        'Deklaration
        Dim Temp_Error As Integer

        'Berechnung
        'Berechnen aller Daten Temp_Daten und Übergabe weiterer Modulwerte
        QUADAVAN_NZ_berechnen(Prog_Daten_Ber, Prog_Daten_Ber_Extra, Prog_Daten_Ber_HGT, Prog_DTV_variabel, Prog_Para_VB, H_ALK, H_T_ncT, H_T_RDO, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, Prog_Para_RDO_RSO, Prog_Para_BerOpt, Prog_BerPunkte, Prog_RDO_Erg, Temp_Error)

        ' Prog_Error takes the call's error code. The call works on the Prog_Daten_Ber, _Extra and
        ' _HGT arrays set up by RDO_RSO_Ber_det, so that routine has to run first, and
        ' Prog_RDO_Erg is handed over alongside them.
        Prog_Error = Temp_Error

    End Sub

    'RDO_RSO_Ber_prob 
    'RDO_RSO_Ber_prob 
    'RDO_RSO_Ber_prob 
    Public Sub RDO_RSO_Ber_prob()

        'Deklaration
        Dim Temp_ID_KAufbau As Integer

        'Berechnung
        'Prog_Daten_Ber darf vorher schon oder auch nicht existieren.
        'Prog_Daten_Ber muss jedoch immer in der richtigen Größe bereitgestellt werden
        'Prob_Material_Diskr: Materialdaten
        'Prog_DTV_Variabel: Deklariert und Bereitgestellt von Untermenü andere Namenskonvention
        'Prog_Para_BerOpt: Deklariert und Bereitgestellt von Untermenü andere Namenskonvention

        AD_MLT_prob(Prog_Aufbau, Prog_Para_KontaktSp, Prog_BerPunkte, Prog_SModul_MDB, Prog_Para_BerOpt, MDB_Daten_Steif, Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, Prog_TOF_zuord, Prob_Mat_Diskr, Prob_SDicke_Diskr, Prob_Gen_Aufbau, Prob_Gen_Mat_MasterE, Prog_ID, Prob_ID_KAufbau, Prog_Daten_Ber_HGT, Prog_Daten_Ber, Prog_Daten_Ber_Extra, Prog_Daten_Ber_TuE, Prog_Error)

    End Sub

    'RDO_RSO_Erm_prob 
    'RDO_RSO_Erm_prob 
    'RDO_RSO_Erm_prob 
    Public Sub RDO_RSO_Erm_prob()

        ' Passes the same Prob_Gen_Aufbau, Prob_Gen_Mat_MasterE, Prob_ID_KAufbau and
        ' Prog_Daten_Ber that RDO_RSO_Ber_prob hands to AD_MLT_prob, together with Prob_ErmStatus
        ' and Prob_ErmStatus_Norm; the error code goes straight into Prog_Error.
        AD_RSO_Erm_Status(Prog_Aufbau, Prog_BerPunkte, Prog_DTV_variabel, Prog_Para_VB, Prog_Para_BerOpt, Prog_Para_RDO_RSO, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, Prog_TOF_zuord, Prob_Mat_Diskr, Prob_SDicke_Diskr, Prob_Gen_Mat_Erm, Prob_Gen_Aufbau, Prob_Gen_Mat_MasterE, Prog_ID, Prob_ID_KAufbau, Prog_Daten_Ber, Prob_ErmStatus, Prob_ErmStatus_Norm, Prog_Error)

    End Sub



    ''' <summary>
    ''' Hands Prob_ErmStatus, the array also passed to AD_RSO_Erm_Status in RDO_RSO_Erm_prob, to
    ''' AD_RSO_AusfW together with the layer and material arrays and with Prob_AusfW and
    ''' Prob_AusfWGes.
    ''' </summary>
    Public Sub RDO_RSO_AusfW_prob()

        Dim Temp_Error As Integer

        AD_RSO_AusfW(Prob_ErmStatus, Prog_Aufbau, Prob_ID_KAufbau, Prob_Mat_Diskr, Prog_Para_RDO_RSO, Prob_Gen_Mat_MasterE, Prob_Gen_Aufbau, Prob_Gen_Mat_Erm, Prob_AusfW, Prob_AusfWGes, Temp_Error)

        ' The error comes back in a local and is then copied, so every call replaces whatever
        ' value Prog_Error held before.
        Prog_Error = Temp_Error

    End Sub


    'RDO RSO Druck
    Public Sub RDO_RSO_Drucken()

        ' Without a current project nothing is printed.
        If Prog_RDO_RSO_Name = "" Then Exit Sub

        'Deklaration navigieren im DataGrid
        Dim Temp_Z As Integer
        Dim I As Integer

        'Daten für Druck deklarieren
        Temp_Z = F_RDO_Main.DataGrid_KAufbau.RowCount
        ' ZALDETEC_RDO_Mat is sized from the construction grid, not from Prog_Aufbau, so it lists
        ' construction layers even when Prog_Aufbau holds sublayers.
        ReDim ZALDETEC_RDO_Mat(Temp_Z, 3)

        'Prog_Aufbau in ZALDETEC_RDO_Mat
        ZALDETEC_RDO_Mat(0, 0) = Temp_Z
        ' Row 0 keeps the count; each following row holds a running number, the name from cell 1
        ' and the type from cell 2.
        For I = 1 To Temp_Z
            ZALDETEC_RDO_Mat(I, 1) = I
            ZALDETEC_RDO_Mat(I, 2) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(1).Value 'Schichtname
            ZALDETEC_RDO_Mat(I, 3) = F_RDO_Main.DataGrid_KAufbau.Rows(I - 1).Cells(2).Value 'Materialtyp
        Next
        ' QUADAVAN_AUE is handed ZALDETEC_AUE before either print routine runs.
        QUADAVAN_AUE(ZALDETEC_AUE)

        'Übergabe
        If Prog_Tool_Status <= 2 Then Dok_Print_RDO_RSO_Det()
        ' Status 1 and 2 print the deterministic report and status 3 the probabilistic one; status
        ' 13 prints nothing, even though the material array has already been built.
        If Prog_Tool_Status = 3 Then Dok_Print_RDO_RSO_Prob()

    End Sub

End Module
