' Menu handlers and project-file routines of the asphalt cross-section form. View toggles and the
' legend scale write into RDO_Q_Skala_Optionen and redraw through
' QUADAVAN_Asphalt_Q_Visualisierung. New, open, save and save-as manage one folder per project
' under Prog_Projekt_Pfad & "RDO\". Dialogs report their outcome through the shared Prog_Abfrage,
' which each routine clears or presets before ShowDialog and reads afterwards, with 1 meaning
' confirm. The current project is the shared Prog_RDO_RSO_Name; new and save-as set it and then
' call QUADAVAN_Asphalt_Q_speichern, which refuses to run while it is empty. User texts follow
' Prog_SPN_index, 1 giving German and 2 giving English.
Imports AD_0
Imports AD_DatVerw
Imports AD_DatVerw.QUADAVAN_DV
Imports AD_DatVerw.DALRODOR_DatV
Imports AD_Error
Imports AD_Error.E_RDO_RSO

Partial Public Class F_RDO_Asphalt_Q_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Switches the mirrored model on only: option 6 goes from 0 to 1 and the picture is redrawn,
    ''' but a nonzero value is never set back to 0 here. View 8 is selected in both cases.
    ''' </summary>
    Private Sub GespiegeltesModellToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GespiegeltesModellToolStripMenuItem.Click
        If RDO_Q_Skala_Optionen(6) = 0 Then
            RDO_Q_Skala_Optionen(6) = 1
            QUADAVAN_Asphalt_Q_Visualisierung(Me)
        End If
        QUADAVAN_Asphalt_Q_GUI_Ansicht(8)
    End Sub

    ''' <summary>
    ''' Toggles option 5: 0 becomes 1 and any other value becomes 0, then the picture is redrawn
    ''' with the new setting.
    ''' </summary>
    Private Sub DarstellenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DarstellenToolStripMenuItem.Click
        If RDO_Q_Skala_Optionen(5) = 0 Then
            RDO_Q_Skala_Optionen(5) = 1
        Else
            RDO_Q_Skala_Optionen(5) = 0
        End If
        QUADAVAN_Asphalt_Q_Visualisierung(Me)
    End Sub

    Private Sub InTabelleAusgebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InTabelleAusgebenToolStripMenuItem.Click
        ' A 2 x 7 buffer (upper bounds 1 and 6) handed to the status routine in mode 2; its
        ' contents are not read back here.
        Dim temp_array(1, 6) As Object
        Call QUADAVAN_Asphalt_Q_maxErmStatus(2, temp_array)
    End Sub

    Private Sub SkallierungLegendeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SkallierungLegendeToolStripMenuItem.Click
        Dim W_Zahl As Double
        Dim F_Legende_Skala As New F_AD_Skala_Legende_
        ' Cleared before the dialog, so only a dialog that sets it to 1 applies the entry; any
        ' other outcome changes neither the scale nor the picture.
        Prog_Abfrage = 0
        ' The box is prefilled with the current scale only when one is set; 0 leaves it empty.
        If RDO_Q_Skala_Optionen(4) <> 0 Then
            F_Legende_Skala.TextBox1.Text = RDO_Q_Skala_Optionen(4)
        End If
        F_Legende_Skala.ShowDialog()
        If Prog_Abfrage = 1 Then
            If F_Legende_Skala.TextBox1.Text <> vbNullString Then
                ' CDbl parses with the current culture; other text is reported and leaves the
                ' scale and the picture as they are. An empty box stores 0, which means no scale.
                Try
                    W_Zahl = CDbl(F_Legende_Skala.TextBox1.Text)
                Catch ex As InvalidCastException
                    MessageBox.Show("Fehlerhafte Eingangsdaten!")
                    Exit Sub
                End Try
                RDO_Q_Skala_Optionen(4) = W_Zahl
            Else
                RDO_Q_Skala_Optionen(4) = 0
            End If
            QUADAVAN_Asphalt_Q_Visualisierung(Me)
        End If
    End Sub

    Private Sub GrafikAusgebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GrafikAusgebenToolStripMenuItem.Click
        QUADAVAN_Asphalt_Q_Modell_speichern_BitMap(Me)
    End Sub

    ''' <summary>
    ''' Creates a new project from the new-file dialog. It reads the name, material and three method
    ''' choices, checks for a name clash, and under tool status 13 replaces the project folder,
    ''' resets the GUI to presets and loads the material database. The result is saved and view 1 is
    ''' shown.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Datei_neu()
        Dim temp_int As Integer
        Dim temp_name As String
        Dim mat_name As String
        Dim temp_txt As String
        Dim temp_len As Integer
        Dim temp_index_datei As Integer
        Dim temp_para(2) As Integer
        Dim F_Hinweis As New F_AD_Hinweis_
        Dim F_neu_Datei As New F_RDO_RSO_Datei_neu_
        Prog_Abfrage = 0
        Call F_neu_Datei.ShowDialog()
        ' 0 and 2 count as cancel; any other value continues.
        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            Call F_neu_Datei.Close()
            Exit Sub
        End If
        temp_name = F_neu_Datei.TextBox_Name.Text
        mat_name = F_neu_Datei.ComboBox_Mat.SelectedItem
        temp_index_datei = 0
        ' SelectedIndex + 1 makes the choices 1-based; a combo with no selection (-1) gives 0.
        temp_para(0) = F_neu_Datei.ComboBox_Ber_nach.SelectedIndex + 1
        temp_para(1) = F_neu_Datei.ComboBox_Verf.SelectedIndex + 1
        temp_para(2) = F_neu_Datei.ComboBox_BerMethode.SelectedIndex + 1

        Call F_neu_Datei.Close()

        ' Under tool status 13 the first method choice is forced to 3, whatever the dialog showed.
        If Prog_Tool_Status = 13 Then
            temp_para(0) = 3
        End If

        If Prog_Tool_Status = 13 Then
            temp_txt = Prog_Projekt_Pfad & "RDO\"
            Dim temp_dirs() As String = System.IO.Directory.GetDirectories(temp_txt)
            Dim di As New IO.DirectoryInfo(temp_txt)
            Dim diar2 As IO.FileInfo() = di.GetFiles("*.DIM")
            ' Looks for the name in every project subfolder. A file has its last four characters
            ' cut, so "Test1.DIM" (length 9) gives Mid(name, 1, 5) = "Test1". temp_txt is reused
            ' as the loop variable.
            For Each temp_txt In temp_dirs
                Dim di4 As New IO.DirectoryInfo(temp_txt)
                Dim diar3 As IO.FileInfo() = di4.GetFiles("*.DIM")
                ' Verzeichinhalt auflisten
                For Each dra3 As IO.FileInfo In diar3
                    temp_len = Len(dra3.Name)
                    If Mid(dra3.Name, 1, temp_len - 4) = temp_name Then
                        temp_index_datei = 1
                    End If
                Next
            Next
        End If

        ' A clash asks for confirmation; anything other than OK (1) abandons the new project
        ' before any folder is touched.
        If temp_index_datei = 1 Then
            Prog_Abfrage = 0
            Select Case Prog_SPN_index
                Case 1
                    F_Hinweis.TextBox.Text = "Die Datei " & temp_name & " existiert bereits!" & vbNewLine
                    F_Hinweis.TextBox.Text = F_Hinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    F_Hinweis.TextBox.Text = "The file " & temp_name & " already exists!" & vbNewLine
                    F_Hinweis.TextBox.Text = F_Hinweis.TextBox.Text & "With OK all data will be deleted!"
            End Select
            F_Hinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then
                Exit Sub
            End If
        End If

        If Prog_Tool_Status = 13 Then
            Prog_RDO_RSO_Name = temp_name
            temp_txt = Prog_Projekt_Pfad & "RDO\" & Prog_RDO_RSO_Name & "\"
            ' Confirmed overwrite: the old folder and every file in it are deleted recursively,
            ' then an empty folder is created.
            If System.IO.Directory.Exists(temp_txt) = True Then
                System.IO.Directory.Delete(temp_txt, True)
            End If
            Call System.IO.Directory.CreateDirectory(temp_txt)

            ' The method choices reach the shared Prog_Ber_Methode only now, after every chance to
            ' cancel has passed.
            Prog_Ber_Methode(0) = temp_para(0)
            Prog_Ber_Methode(1) = temp_para(1)
            Prog_Ber_Methode(2) = temp_para(2)

            Call QUADAVAN_Asphalt_Q_GUI_loeschen()
            ' A new file starts with the presets of the PMS cross-section: principal strains, ADS/ABS 1100.
            RDO_Q_ComboBox_Beanspr.SelectedIndex = 1
            TextBox_ADS_AF.Text = 1100
            TextBox_ABS_AF.Text = 1100
            ' The material name goes through MDB_Name and slot 8 of Prog_Para_RDO_RSO, the slot
            ' the open routine later reads it from; MDB_Name is then taken back from slot 8. The
            ' status returned in temp_int is not checked.
            MDB_Name = mat_name
            Prog_Para_RDO_RSO(8) = MDB_Name
            Call MDB_oeffnen(1, mat_name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_int)
            MDB_Name = Prog_Para_RDO_RSO(8)
            Prog_RDO_RSO_Name = temp_name
            Main_txt_MDB.Text = MDB_Name
            Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name
            ' Slot 9 is set to 2 just before the tests, so the second version label is the one
            ' shown.
            Prog_Para_RDO_RSO(9) = 2
            If Prog_Para_RDO_RSO(9) = 1 Then
                Main_TextBox_RDO_Version.Text = "RDO Asphalt 09"
            End If
            If Prog_Para_RDO_RSO(9) = 2 Then
                Main_TextBox_RDO_Version.Text = "RDO Asphalt 09/24"
            End If
        End If

        ' Runs in every case that gets this far. Outside tool status 13 no folder is created and
        ' no name is set, so the save uses the name already held and reports error 210 if it is
        ' empty.
        Call QUADAVAN_Asphalt_Q_speichern()
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(1)
    End Sub

    ''' <summary>
    ''' Loads a project into the form: temp_index 1 reloads the current Prog_RDO_RSO_Name, 0 lets
    ''' the user pick one. Each reader reports failure through Hilf_index above 0. A failed main
    ''' data file or material database aborts the load, a failed RGW file falls back to a default,
    ''' and the later files only add a note to the status text.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Datei_oeffnen(ByVal temp_index As Integer)
        Dim dateiname As String
        Dim temp_index_datei As Integer
        Dim temp_index_modul As Integer
        Dim Hilf_index As Integer
        Dim F_Prog_Bar As New F_AD_ProgressBar_
        If temp_index = 1 Then
            dateiname = Prog_RDO_RSO_Name
        End If
        If temp_index = 0 Then
            Prog_Abfrage = 0
            dateiname = ""
            Call QUADAVAN_Datei_Auswahl_oeffnen(dateiname, temp_index_datei, temp_index_modul)
            ' Cancel or an empty choice jumps to Ende, which only resets the status display and
            ' closes the progress form.
            If Prog_Abfrage <> 1 OrElse dateiname = "" Then
                GoTo Ende
            End If
            ' When the picker reports file index 1 and module index 1, the choice is handed over
            ' through Prog_Modul_Wechsel (flag, name, both indices) and this form closes instead
            ' of loading. DoEvents lets the close be processed before Ende runs.
            If temp_index_datei = 1 And temp_index_modul = 1 Then
                Prog_Modul_Wechsel(0) = 1
                Prog_Modul_Wechsel(1) = dateiname
                Prog_Modul_Wechsel(2) = temp_index_datei
                Prog_Modul_Wechsel(3) = temp_index_modul
                Call Me.Close()
                Call Application.DoEvents()
                GoTo Ende
            End If
        End If

        ' The GUI is cleared before any reading, so a load that stops early leaves the form empty
        ' rather than holding parts of the previous project.
        Call QUADAVAN_Asphalt_Q_GUI_loeschen()
        Prog_txt_Statusbox = ""
        Select Case Prog_SPN_index
            Case 1
                Prog_txt_Statusbox = "Datei wird geöffnet!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "Dateiname: " & dateiname & vbNewLine
            Case 2
                Prog_txt_Statusbox = "File will be opened!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "File name: " & dateiname & vbNewLine
        End Select

        Statusbox.Text = Prog_txt_Statusbox
        Statusbox.BackColor = Drawing.Color.PeachPuff
        ProgressBar1.Value = 0
        Call Statusbox.Refresh()

        ' A separate modeless progress form. Each stage sets its value, refreshes it and calls
        ' DoEvents, so it repaints while the load runs on the UI thread.
        F_Prog_Bar.Label_ProgBar.Text = "Datei wird geöffnet..."
        F_Prog_Bar.ProgBar.Value = 0
        Call F_Prog_Bar.Show()
        Call Application.DoEvents()

        Hilf_index = 0

        Call RDO_A_Datei_Daten_einlesen(dateiname, Prog_Aufbau, Prog_Ber_Methode, Prob_Mat_Diskr, Prob_SDicke_Diskr, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, Hilf_index)

        ' A failed main data file is reported as error 201 and ends the load.
        If Hilf_index > 0 Then
            Call E_RDO_RSO_Error(201, Prog_SPN_index)
            GoTo Ende
        End If

        Call RDO_A_RGW_Datei_Daten_einlesen(dateiname, Prog_Para_RDO_RSO, Hilf_index, Prog_Ber_Methode)
        ' Missing or unreadable RGW data is not fatal: slot 7 is set to 100 and the flag is
        ' cleared for the next reader.
        If Hilf_index > 0 Then
            Prog_Para_RDO_RSO(7) = 100
            Hilf_index = 0
        End If
        F_Prog_Bar.ProgBar.Value = 30
        Call F_Prog_Bar.ProgBar.Refresh()
        Call Application.DoEvents()

        Prog_RDO_RSO_Name = dateiname
        Main_txt_Proj_akt.Text = dateiname

        ' Opens the material database named in slot 8 of the parameters just read. A failure ends
        ' the load without a message from this routine.
        Call MDB_oeffnen(1, Prog_Para_RDO_RSO(8), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Hilf_index)
        MDB_Name = Prog_Para_RDO_RSO(8)
        If Hilf_index > 0 Then
            GoTo Ende
        End If

        Main_txt_MDB.Text = MDB_Name
        ProgressBar1.Value = 30

        ' Variable traffic data is read only when Prog_Para_VB(1) is -1, and a failure there ends
        ' the load.
        If Prog_Para_VB(1) = -1 Then
            Call RDO_A_txt_DTV_variabel_öffnen(dateiname, Prog_DTV_variabel, Prog_Ber_Methode, Hilf_index)
            If Hilf_index > 0 Then
                GoTo Ende
            End If
        End If

        Call QUADAVAN_Asphalt_Q_Aufbau_laden(Me)
        ProgressBar1.Value = 50
        F_Prog_Bar.ProgBar.Value = 50
        Call F_Prog_Bar.ProgBar.Refresh()
        Call Application.DoEvents()


        ' Neither of these two reads is checked; Hilf_index is cleared before the next reader.
        Call RDO_A_Q_AF_einlesen(dateiname, RDO_Q_AF, Hilf_index)   'Daten der Asphaltfahbahnplatten einlesen
        Call RDO_A_Q_QV_einlesen(dateiname, RDO_Q_Gen_QV, Hilf_index)

        Hilf_index = 0
        ' From here on each reader starts with a cleared flag. A failure only appends a German
        ' note to the status text, without a line break, and loading continues.
        Call RDO_Q_Mod_KnotenListe_einlesen(dateiname, RDO_Q_KoordKn, Hilf_index)
        If Hilf_index <> 0 Then
            Prog_txt_Statusbox = Prog_txt_Statusbox & "Keine Knotenliste für Modell gefunden!"
        End If

        Hilf_index = 0
        Call RDO_Q_Mod_ElementListe_einlesen(dateiname, RDO_Q_ElNrZuord, Hilf_index)
        If Hilf_index <> 0 Then
            Prog_txt_Statusbox = Prog_txt_Statusbox & "Keine Elementliste für Modell gefunden!"
        End If

        F_Prog_Bar.ProgBar.Value = 60
        Call F_Prog_Bar.ProgBar.Refresh()
        Call Application.DoEvents()

        Hilf_index = 0
        Call RDO_A_Q_Beanspruch_10t_einlesen(dateiname, RDO_Q_Daten_Ber_10t, Hilf_index)
        If Hilf_index <> 0 Then
            Prog_txt_Statusbox = Prog_txt_Statusbox & "Keine Berechnungsdaten gefunden!"
        End If
        F_Prog_Bar.ProgBar.Value = 70
        Call F_Prog_Bar.ProgBar.Refresh()
        Call Application.DoEvents()

        Hilf_index = 0
        Call RDO_A_Q_T_einlesen(dateiname, RDO_Q_Daten_T, Prog_TOF_zuord, Hilf_index)
        If Hilf_index <> 0 Then
            Prog_txt_Statusbox = Prog_txt_Statusbox & "Keine Temperaturberechnung gefunden!"
        End If

        Hilf_index = 0
        ' Results are read twice, mode 1 into Prog_RDO_Erg and mode 2, the QV variant, into
        ' RDO_Erg_QV. Both use the node coordinates read above.
        Call RDO_A_Q_Erg_einlesen(dateiname, Prog_Para_RDO_RSO, RDO_Q_KoordKn, Prog_Para_BerOpt, Prog_RDO_Erg, Hilf_index, 1)
        If Hilf_index <> 0 Then
            Prog_txt_Statusbox = Prog_txt_Statusbox & "Keine Ergebnisdatei gefunden!"
        End If

        Hilf_index = 0
        Call RDO_A_Q_Erg_einlesen(dateiname, Prog_Para_RDO_RSO, RDO_Q_KoordKn, Prog_Para_BerOpt, RDO_Erg_QV, Hilf_index, 2)
        If Hilf_index <> 0 Then
            Prog_txt_Statusbox = Prog_txt_Statusbox & "Keine Ergebnisdatei mit QV gefunden!"
        End If
        ' Only the outcome of the QV results read decides this. On success option 5 is reset, the
        ' picture and diagram are drawn, and check slots 8 and 9 are set to 1.
        If Hilf_index = 0 Then
            RDO_Q_Skala_Optionen(5) = 0
            Call QUADAVAN_Asphalt_Q_Visualisierung(Me)
            Call QUADAVAN_Asphalt_Q_Diagramm_darstellen(Me, 1)
            Prog_RDO_Pruef(8) = 1
            Prog_RDO_Pruef(9) = 1
        End If

        F_Prog_Bar.ProgBar.Value = 90
        Call F_Prog_Bar.ProgBar.Refresh()
        Call Application.DoEvents()

        ' Fills the controls from the loaded data, adds the loaded line to the status text and
        ' shows view 1.
        Call QUADAVAN_Asphalt_Q_GUI_fuellen()
        Prog_txt_Statusbox = Prog_txt_Statusbox & vbNewLine & "Dimensionierung: " & dateiname & " geladen!" & vbNewLine
        Statusbox.Text = Prog_txt_Statusbox
        Call QUADAVAN_Asphalt_Q_GUI_Ansicht(1)
' Reached at the end of a load and by each GoTo, so the status colour, the progress bar and the
' progress form are reset after both success and abort.
Ende:
        Statusbox.BackColor = Drawing.Color.WhiteSmoke
        ProgressBar1.Value = 0
        Call Statusbox.Refresh()
        Call F_Prog_Bar.Close()
    End Sub

    ''' <summary>
    ''' Writes the current project under Prog_RDO_RSO_Name. The form input is collected first, then
    ''' the main, RGW and optional variable-traffic files are written, then the AF and QV data, and
    ''' last come the status text and a confirmation. An empty name is reported as error 210 and
    ''' nothing is written.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_speichern()
        Dim temp_int As Integer
        If Prog_RDO_RSO_Name = "" Then
            Call E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If

        ' Gathers the input in mode 1; its status in temp_int is discarded by the reset below.
        Call QUADAVAN_Asphalt_Q_Eingangsdaten(1, temp_int)

        temp_int = 0
        ' temp_int is checked once after the three text writers. A value above 0 stops the save
        ' before the AF and QV data are written, and no confirmation is shown.
        Call RDO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, temp_int)
        Call RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, temp_int, Prog_Ber_Methode)

        ' Variable traffic data is written only when its first cell is above 0.
        If Prog_DTV_variabel(0, 0) > 0 Then
            Call RDO_A_txt_DTV_schreiben(Prog_RDO_RSO_Name, Prog_DTV_variabel, Prog_Ber_Methode, temp_int)
        End If
        If temp_int > 0 Then
            Exit Sub
        End If

        ' Exceptions from the AF and QV saves are shown and stop here, before the confirmation.
        Try
            Call RDO_A_Q_AF_speichern(Prog_RDO_RSO_Name, RDO_Q_AF)
            Call RDO_A_Q_QV_speichern(Prog_RDO_RSO_Name, RDO_Q_Gen_QV)

        Catch ex As Exception
            Call MessageBox.Show(ex.Message)
            Exit Sub
        End Try

        Dim temp_stext As String
        temp_stext = "Dimensionierung: " & Prog_RDO_RSO_Name & " angelegt!" & vbNewLine & vbNewLine
        Statusbox.Text = temp_stext
        Call MessageBox.Show("Daten gespeichert!")

    End Sub

    ''' <summary>
    ''' Copies the current project folder to a new name and saves the form's data there, making the
    ''' new name current. An open project is required; otherwise error 210 is reported.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Datei_speichern_unter()

        Dim temp_name, Ziel_Pfad, Quell_Pfad, temp_name_neu As String
        Dim temp_len, temp_dg As Integer
        Dim temp_typ, temp_endung As String
        Dim temp_index_datei As Integer
        Dim F_Hinweis As New F_AD_Hinweis_
        Dim F_neu_Datei As New F_RDO_RSO_Datei_neu_
        If Prog_RDO_RSO_Name = "" Then
            Call E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If

        ' Preset to 10 rather than 0. After the dialog, anything but OK (1) counts as cancel,
        ' also the close box, which leaves the 10.
        Prog_Abfrage = 10
        Call F_neu_Datei.ShowDialog()
        If Prog_Abfrage <> 1 Then
            Call F_neu_Datei.Close()
            Exit Sub
        End If
        temp_name = ""
        temp_name_neu = F_neu_Datei.TextBox_Name.Text
        temp_index_datei = 0
        Call F_neu_Datei.Close()

        ' The same clash search as for a new file: each .DIM file in the project subfolders, with
        ' its four-character extension removed, is compared with the new name.
        Quell_Pfad = Prog_Projekt_Pfad & "RDO\"
        Dim temp_dirs() As String = System.IO.Directory.GetDirectories(Quell_Pfad)
        Dim di As New IO.DirectoryInfo(Quell_Pfad)
        Dim diar2 As IO.FileInfo() = di.GetFiles("*.DIM")
        For Each Quell_Pfad In temp_dirs
            Dim di4 As New IO.DirectoryInfo(Quell_Pfad)
            Dim diar3 As IO.FileInfo() = di4.GetFiles("*.DIM")
            ' Verzeichinhalt auflisten
            For Each dra3 As IO.FileInfo In diar3

                temp_len = Len(dra3.Name)
                temp_name = (Mid(dra3.Name, 1, temp_len - 4))
                If temp_name = temp_name_neu Then
                    temp_index_datei = 1
                End If
            Next
        Next
        If temp_index_datei = 1 Then
            ' Choosing the current name again ends here silently, without copying or saving.
            If temp_name_neu = Prog_RDO_RSO_Name Then
                Exit Sub
            End If
            Prog_Abfrage = 0
            Select Case Prog_SPN_index
                Case 1
                    F_Hinweis.TextBox.Text = "Die Datei " & temp_name_neu & " existiert bereits!" & vbNewLine
                    F_Hinweis.TextBox.Text = F_Hinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    F_Hinweis.TextBox.Text = "The file " & temp_name_neu & " already exists!" & vbNewLine
                    F_Hinweis.TextBox.Text = F_Hinweis.TextBox.Text & "With OK all data will be deleted!"
            End Select
            F_Hinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then
                Exit Sub
            End If
        End If

        ' The target folder is emptied and recreated, then the whole source folder is copied into
        ' it with overwrite.
        Ziel_Pfad = Prog_Projekt_Pfad & "RDO\" & temp_name_neu & "\"
        Quell_Pfad = Prog_Projekt_Pfad & "RDO\" & Prog_RDO_RSO_Name & "\"
        If System.IO.Directory.Exists(Ziel_Pfad) = True Then
            System.IO.Directory.Delete(Ziel_Pfad, True)
        End If
        Call System.IO.Directory.CreateDirectory(Ziel_Pfad)
        Call My.Computer.FileSystem.CopyDirectory(Quell_Pfad, Ziel_Pfad, True)

        ' Renames the copies. Each file except those whose last three characters are "SDA" keeps
        ' everything after the old name's length, with the new name put in front. With old name
        ' "Alt" (length 3) and new name "Neu", "Alt.DIM" gives Mid("Alt.DIM", 4, 100) = ".DIM", so
        ' the file becomes "Neu.DIM". This relies on each such file starting with the old project
        ' name.
        temp_dg = Len(Prog_RDO_RSO_Name)
        Dim di5 As New IO.DirectoryInfo(Ziel_Pfad)
        Dim diar4 As IO.FileInfo() = di5.GetFiles
        ' Verzeichinhalt auflisten
        For Each dra4 As IO.FileInfo In diar4

            temp_name = dra4.Name
            temp_len = Len(temp_name)
            temp_typ = Mid(temp_name, temp_len - 2, 3)
            If Mid(temp_name, temp_len - 2, 3) <> "SDA" Then

                temp_endung = Mid(temp_name, temp_dg + 1, 100)
                Call My.Computer.FileSystem.RenameFile(Ziel_Pfad & temp_name, temp_name_neu & temp_endung)
            End If
        Next
        ' The new name becomes current before the save, so the form's current data is written into
        ' the new folder.
        Prog_RDO_RSO_Name = temp_name_neu
        Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name
        Call QUADAVAN_Asphalt_Q_speichern()
    End Sub

End Class
