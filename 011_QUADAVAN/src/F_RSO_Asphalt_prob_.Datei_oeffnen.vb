' Saves a probabilistic asphalt assessment under a new name, opens one from disk, and handles the
' form's buttons and grid clicks that edit the layer structure. Save-as copies the current project
' folder below RDO-P into a folder with the new name, renames the copied files to the new prefix
' and then calls the normal save. Opening reads a chain of data files in a fixed order and fills
' the GUI; a shared Index variable acts as the error flag after each read call. The edit handlers
' build a KAufbau matrix from the two grids and pass it to AD_Mod_KAufbau_bearbeiten. Dialog
' results come back through the shared Prog_Abfrage and Prog_Abort values, and Prog_RDO_Pruef
' entries record which steps succeeded.
Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_3
Imports AD_Error.E_RDO_RSO
Imports AD_Modell.AD_Mod_Kaufbau_main

Partial Public Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Save-as routine. It needs an open project (Prog_RDO_RSO_Name not empty), asks for a new
    ''' name, warns before overwriting an existing project, copies and renames the files, and
    ''' finally saves under the new name.
    ''' </summary>
    Sub AD_RSO_Asphalt_prob_speichern_unter()
        'Unterprogramm "Datei speiChern unter..."

        Dim Check_Exist As Boolean
        Dim Neuer_Dateiname As String
        Dim Vorhandener_Dateiname As String
        Dim Pfad As String
        Dim Name_Arbeitsverz As String
        Dim Datei_gefunden As Integer
        Dim Laenge_Pfad As Integer
        Dim Laenge_Vorhandener_Dateiname As Integer

        'Fenster Instanzen
        Dim M_Hinweis As New AD_0.F_AD_Hinweis_       'Hinweisfenster
        ' The name dialog; the new project name is read from its TextBox_Name after OK.
        Dim M_Sp_Akt As New AD_DatVerw.F_RDO_RSO_Datei_neu_    'Speicherung

        '--------------------------------------------------------------------------------------------------------------   
        'Teste, ob Datei geöffnet ist
        If Prog_RDO_RSO_Name = "" Then
            ' Error 210 is raised when no project is open, and nothing is saved.
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If


        'Aufruf Speicherung aktuelle Datei
        '---------------------------------
        Prog_Abfrage = 10
        M_Sp_Akt.ShowDialog()


        ' Prog_Abfrage is set by the name dialog; only its OK (1) goes on. Cancel (2) and the
        ' close box, which leaves the preset 10, end the routine without copying anything.
        If Prog_Abfrage <> 1 Then
            M_Sp_Akt.Close()
            Exit Sub
        End If

        Neuer_Dateiname = ""
        Vorhandener_Dateiname = ""

        ' The name is read before the dialog form is closed and is not trimmed or checked for
        ' characters that are invalid in folder names.
        Neuer_Dateiname = M_Sp_Akt.TextBox_Name.Text
        Datei_gefunden = 0


        M_Sp_Akt.Close()


        'Prüfe ob Datei existiert
        '------------------------
        Pfad = Prog_Projekt_Pfad & "RDO-P\"

        ' Only *.PRB files one level below RDO-P take part in the duplicate check, one folder per
        ' project; the comparison below is exact string equality.
        Dim Verzeichnisse() As String = Directory.GetDirectories(Pfad)
        Dim DI As New DirectoryInfo(Pfad)
        Dim fi As FileInfo
        Dim fiArray() As FileInfo = DI.GetFiles("*.PRB")


        For Each Arbeitsverz In Verzeichnisse
            Dim DI_1 As New DirectoryInfo(Arbeitsverz)
            Dim fiArray_1() As FileInfo = DI_1.GetFiles("*.PRB")
            For Each fi In fiArray_1
                Laenge_Vorhandener_Dateiname = Len(fi.Name)
                ' The last four characters are cut off, for example "Road1.PRB" (length 9) becomes
                ' Mid(..., 1, 5) = "Road1".
                Vorhandener_Dateiname = Mid(fi.Name, 1, Laenge_Vorhandener_Dateiname - 4)    'Dateiname um 4 verkürzen = *.PRB 

                If Vorhandener_Dateiname = Neuer_Dateiname Then
                    ' The flag only goes from 0 to 1, so several matches have the same effect as
                    ' one.
                    Datei_gefunden = 1
                End If
            Next
        Next

        If Datei_gefunden = 1 Then
            If Neuer_Dateiname = Prog_RDO_RSO_Name Then
                ' Saving under the current name jumps to Ende, so nothing is copied or saved in
                ' that case.
                GoTo Ende
            End If

            ' Cleared so that only the warning dialog's OK (1) lets the overwrite go ahead;
            ' cancelling or closing the window ends the routine.
            Prog_Abfrage = 0

            ' The text language follows Prog_SPN_index: 1 gives German, 2 gives English, and any
            ' other value leaves the warning text empty.
            Select Case Prog_SPN_index
                Case 1
                    M_Hinweis.TextBox.Text = "Die Datei " & Neuer_Dateiname & " existiert bereits!" & vbNewLine
                    M_Hinweis.TextBox.Text = M_Hinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"

                Case 2
                    M_Hinweis.TextBox.Text = "The file " & Neuer_Dateiname & " already exists!" & vbNewLine
                    M_Hinweis.TextBox.Text = M_Hinweis.TextBox.Text & "With OK all data will be deleted!"
                Case Else

            End Select

            M_Hinweis.ShowDialog()

            If Prog_Abfrage <> 1 Then GoTo Ende

        End If

        ' The target folder is named after the new name, and the source is the working folder of
        ' the currently open project.
        Pfad = Prog_Projekt_Pfad & "RDO-P\" & Neuer_Dateiname & "\"
        Name_Arbeitsverz = Prog_Projekt_Pfad & "RDO-P\" & Prog_RDO_RSO_Name & "\"

        'Verzeichniss löschen und neu anlegen, Dateien vom Üb. Verzeichiss kopieren, umbenennen
        '--------------------------------------------------------------------------------------- 
        If System.IO.Directory.Exists(Pfad) = True Then System.IO.Directory.Delete(Pfad, True)
        ' An existing target is deleted recursively before it is recreated, so no files of the
        ' overwritten project stay behind; CopyDirectory then overwrites with the current files.
        System.IO.Directory.CreateDirectory(Pfad)
        My.Computer.FileSystem.CopyDirectory(Name_Arbeitsverz, Pfad, True)

        'Umbennennung

        Laenge_Pfad = Len(Prog_RDO_RSO_Name)
        ' Laenge_Pfad holds the length of the old project name, which is the prefix cut from each
        ' copied file name.
        Dim DI_akt As New DirectoryInfo(Pfad)
        Dim Datei As FileInfo

        For Each Datei In DI_akt.GetFiles()
            Dim Dateiname As String = Datei.Name
            Dim Dateiname_neu As String
            Dim Laenge_D As Integer
            Dim Endung As String
            Laenge_D = Len(Dateiname)

            ' The extension is taken as the last three characters, and SDA files keep their names.
            Endung = Mid(Dateiname, Laenge_D - 2, 3)
            If Endung = "SDA" Then GoTo Naechste_Datei
            ' This keeps everything after the old-name prefix, capped at 100 characters. Example:
            ' old name "Alt" (3 characters), file "Alt_ErmStatus.ERG" gives "_ErmStatus.ERG",
            ' which becomes "Neu_ErmStatus.ERG" for the new name "Neu". It assumes each renamed
            ' file starts with the old name.
            Dateiname_neu = Mid(Dateiname, Laenge_Pfad + 1, 100)
            My.Computer.FileSystem.RenameFile(Pfad & "" & Dateiname, Neuer_Dateiname & "" & Dateiname_neu)
Naechste_Datei:
        Next

        ' The current name switches only after copy and rename, so the following save works on the
        ' new folder and the title shows the new name.
        Prog_RDO_RSO_Name = Neuer_Dateiname
        Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name

        AD_RSO_Asphalt_prob_speichern()


' Reached when the save is cancelled at the overwrite warning or when the target is the current
' project.
Ende:


    End Sub

    ''' <summary>
    ''' Opens a project and loads all its data. With temp_index 1 the current Prog_RDO_RSO_Name is
    ''' reloaded; with 0 the user picks a project in the selection dialog first.
    ''' </summary>
    Sub AD_RSO_Asphalt_prob_Datei_oeffnen(temp_index As Integer)
        'UP Datei laden + Daten einlesen

        Dim Check_Exist As Boolean
        Dim Name_Arbeitsverz As String
        Dim Laenge_RDO_RSO_Name As Integer
        Dim Laenge_Von_Name As Integer
        Dim Index As Integer
        Dim Geladen As Boolean = False

        'Fenster Instanzen
        Dim M_Progress As New AD_0.F_AD_ProgressBar_  'Progressbarfenster
        Dim M_Hinweis As New AD_0.F_AD_Hinweis_       'Hinweisfenster


        '----------------------------------------------------------------------------------------------

        'Übernahme Dateiname, wenn Index 1
        '---------------------------------
        If temp_index = 1 Then
            Name_Arbeitsverz = Prog_RDO_RSO_Name
        End If

        If temp_index = 0 Then


            'Aufruf Fenster Dateioeffnung_RDO_RSO.vb
            '---------------------------------------
            Prog_Abfrage = 0
            Name_Arbeitsverz = ""
            ' Name_Arbeitsverz and the two length codes checked below come back from this
            ' selection call, and Prog_Abfrage must be 1 to go on.
            QUADAVAN_Datei_Auswahl_oeffnen(Name_Arbeitsverz, Laenge_RDO_RSO_Name, Laenge_Von_Name)

            If Prog_Abfrage <> 1 Then GoTo Ende
            If Name_Arbeitsverz = "" Then GoTo Ende

            ' This combination marks a file for another program module: the request is stored in
            ' Prog_Modul_Wechsel, the form closes instead of loading, and DoEvents lets the close
            ' be processed.
            If Laenge_RDO_RSO_Name = 2 And Laenge_Von_Name = 1 Then
                'Datei vom Typ RSO Eingangsdatei für das RSO-Programmodul RSO_ANALYSE wurde ausgewählt
                Prog_Modul_Wechsel(0) = 1
                Prog_Modul_Wechsel(1) = Name_Arbeitsverz
                Prog_Modul_Wechsel(2) = Laenge_RDO_RSO_Name
                Prog_Modul_Wechsel(3) = Laenge_Von_Name

                Me.Close()
                Application.DoEvents()
                GoTo Ende
            End If

        End If


        'Lösche Benuterflächenelemente
        '-----------------------------
        Call AD_RSO_Asphalt_prob_GUI_loeschen()

        'Lege Statusbox an
        '-----------------
        Prog_txt_Statusbox = ""

        ' The status text language follows Prog_SPN_index as in save-as.
        Select Case Prog_SPN_index

            Case 1
                Prog_txt_Statusbox = "Datei wird geöffnet!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "Dateiname: " & Name_Arbeitsverz & vbNewLine

            Case 2
                Prog_txt_Statusbox = "File will be opened!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "File name: " & Name_Arbeitsverz & vbNewLine

            Case Else

        End Select

        Statusbox.Text = Prog_txt_Statusbox
        Statusbox.BackColor = Color.PeachPuff
        ProgressBar1.Value = 0

        Statusbox.Refresh()
        M_Progress.Label_ProgBar.Text = "Datei wird geöffnet..."
        M_Progress.ProgBar.Value = 0
        ' The progress window is shown modeless so loading can go on, and DoEvents gets it painted
        ' first.
        M_Progress.Show()
        Application.DoEvents()

        ' Index is the shared error flag: 0 means success, and a read call that fails leaves a
        ' value above 0.
        Index = 0

        'Aufruf Einlesen/Daten Prüfung RSO_A.TXT
        '---------------------------------------
        AD_DatVerw.QUADAVAN_DV.RSO_A_Datei_Daten_einlesen(Name_Arbeitsverz, Prog_Aufbau, Prog_Ber_Methode, Prob_Mat_Diskr, Prob_SDicke_Diskr, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, Index)

        If Index > 0 Then
            ' If the main data file fails, error 201 is shown and nothing else is read, so Geladen
            ' stays False.
            E_RDO_RSO_Error(201, Prog_SPN_index)

        Else

            'Teste, ob Datei *.RGW existiert und lese Daten ein
            '--------------------------------------------------
            AD_DatVerw.QUADAVAN_DV.RDO_A_RGW_Datei_Daten_einlesen(Name_Arbeitsverz, Prog_Para_RDO_RSO, Index, Prog_Ber_Methode)


            If Index > 0 Then
                ' A failed RGW read is not fatal: it is recorded in Prog_Para_RDO_RSO(7) and Index
                ' is cleared, so the later checks do not see it.
                Prog_Para_RDO_RSO(7) = 10   'Siehe E_RDO_RSO
                Index = 0
            End If

            M_Progress.ProgBar.Value = 30
            M_Progress.ProgBar.Refresh()

            Application.DoEvents()

            'Übernahme Index_name ind Prog_RDO_RSO_Index(7) wird nicht übernommen
            '--------------------------------------------------------------------

            Prog_RDO_RSO_Name = Name_Arbeitsverz
            ' The name is adopted before the database opens, so a later database failure leaves it
            ' as the current project while Geladen stays False.
            Main_txt_Proj_akt.Text = Name_Arbeitsverz

            'Lade Nutzungsdauerfunktion aus MDB_BM.mdb
            '-----------------------------------------

            AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, CStr(Prog_Para_RDO_RSO(8)), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Index)
            'Reihenfolge ist extrem wichtig; erst MDB öffnen dann RSO-Aufbau laden
            'Bei der Datenbankänderung wird der Aufbau aktualisiert

            MDB_Name = Prog_Para_RDO_RSO(8)

            ' If the database cannot be opened, loading stops here without the structure, the GUI
            ' fill or Geladen.
            If Index > 0 Then
                GoTo Ende

            Else

                Main_txt_MDB.Text = MDB_Name
                ProgressBar1.Value = 30

                ' A value of -1, Visual Basic's True, switches on the variable traffic file, and
                ' its read failure also stops the load.
                If Prog_Para_VB(1) = -1 Then

                    'Einlesen und Prüfung  DTV_variabel
                    '----------------------------------

                    AD_DatVerw.QUADAVAN_DV.RDO_A_txt_DTV_variabel_öffnen(Name_Arbeitsverz, Prog_DTV_variabel, Prog_Ber_Methode, Index)

                    If Index > 0 Then GoTo Ende
                End If

                'Laden Struktur Aufbau + Material in RSO_prob.
                '---------------------------------------------
                Call AD_RSO_Asphalt_prob_Aufbau_laden(Me)

                'Laden Nutzungsdauerfunktion und Polygonzug aus MDB_BM.mdb
                '---------------------------------------------------------
                Call AD_RSO_Asphalt_prob_NP_laden()

                'Update GUI
                '----------
                Call AD_RSO_Asphalt_prob_GUI_fuellen()


                'Teste, ob SDA-Datei existiert
                '-----------------------------
                Index = 0

                ' The dummy arrays only receive the layer-thickness results, which are discarded;
                ' the call serves to test whether a valid SDA file exists.
                Dim Dummy_1(1) As Object
                Dim Dummy_2(1) As Double

                'Aufruf SDicke Einlesen/Daten Prüfung
                '------------------------------------
                AD_RSO_SDicke_AWT.AD_RSO_SDicke_einlesen(1, Prog_RDO_RSO_Name, Name_Arbeitsverz, Dummy_2, Dummy_1, Index)

                ' The SDA file name is shown only when the read succeeded; otherwise the box is
                ' emptied.
                If Index = 0 Then
                    Prob_TextBox_DatSDicke.Text = Prog_RDO_RSO_Name & ".SDA"
                Else
                    Prob_TextBox_DatSDicke.Text = ""
                End If

                ' Index is cleared here, so an SDA failure never stops the load and the Else
                ' branch below is taken.
                Index = 0

                If Index > 0 Then
                    'Siehe Fehlercode E_RDO_RSO
                    GoTo Ende
                Else

                    ProgressBar1.Value = 50
                    M_Progress.ProgBar.Value = 50

                    Application.DoEvents()

                    'Lösche DV- Ergebnisse
                    '---------------------
                    Prog_RDO_Pruef(9) = 0
                    ' Both result flags are cleared first, so each shows 1 only if its results
                    ' load again in this pass.
                    Prog_RDO_Pruef(10) = 0

                    'Lies Ausfallwahrscheinlichkeiten aus Datei ein
                    '----------------------------------------------
                    AD_DatVerw.QUADAVAN_DV.RSO_A_AusfallW_einlesen(Name_Arbeitsverz, Prob_AusfWGes, Index)
                    ' If the failure probabilities cannot be read, only the result display is
                    ' skipped; the load still counts as finished.
                    If Index > 0 Then
                        'Siehe Fehlercode E_RDO_RSO

                    Else

                        'Ausgabe grafische Darstellung der Ergebnisse
                        '--------------------------------------------
                        AD_RSO_Asphalt_prob_Erg_AusfallW_darstellen()
                        Prog_RDO_Pruef(9) = 1
                        'Prüfe ob Ergebnisdatei Ermüdungsstatus vorhanden ist
                        '----------------------------------------------------
                        If File.Exists(Prog_Projekt_Pfad & "RDO-P\" & Name_Arbeitsverz & "\" & Name_Arbeitsverz & "_ErmStatus.ERG") = True Then
                            Prog_Abfrage = 0

                            'Frage, ob Einzelergebnisse geladen werden sollen
                            Select Case Prog_SPN_index
                                Case 1
                                    M_Hinweis.TextBox.Text = "Sollen die Einzelergebnisse des Ermüdungsstatus geladen werden?"
                                Case 2
                                    M_Hinweis.TextBox.Text = "Should the individual results of the fatigue state be loaded?"
                                Case Else

                            End Select

                            M_Hinweis.ShowDialog()

                            ' Both reads share Index, which is checked once after the second read
                            ' before the results are generated.
                            If Prog_Abfrage = 1 Then
                                'Lies matrix "ERM-Status" aus dem Berechenbereich ein und erzeuge Ausgabematrix aus dem Berechenbereich "ERM-Entw"
                                '----------------------------------------------------------------------------------------------------------------
                                AD_DatVerw.QUADAVAN_DV.RSO_A_ErmStatus_einlesen(Name_Arbeitsverz, Prob_ErmStatus, Prog_Para_RDO_RSO, Index)
                                AD_DatVerw.QUADAVAN_DV.RSO_A_ID_KAufbau_einlesen(Name_Arbeitsverz, Prob_ID_KAufbau, Index)
                                If Index = 0 Then
                                    ' The generation steps run in this order: construction, master
                                    ' curve, fatigue, then the selection list. Flag 10 is set only
                                    ' after all of them.
                                    Call AD_RSO_Asphalt_Gen_Konstruktion()
                                    Call AD_RSO_Gen_MasterE_ASP()
                                    Call AD_RSO_Gen_Erm_ASP()
                                    Call AD_RSO_Asphalt_prob_Erg_Einzel_Auswahl_laden()
                                    Prog_RDO_Pruef(10) = 1

                                End If
                            End If
                        End If
                    End If


                End If

                ' Geladen is set on every path that got past the database, whatever happened with
                ' the result files.
                Geladen = True
            End If 'Ende Check MDB
        End If

Ende:
        ' On failure the opening message stays in the status box; only a full load replaces it.
        If Geladen Then
            Prog_txt_Statusbox = "Substanzbewertung: " & Name_Arbeitsverz & " geladen!" & vbNewLine
            Statusbox.Text = Prog_txt_Statusbox
        End If


        ' Every exit path, including the early jumps to Ende, resets the view, colours and
        ' progress bars and closes the progress window.
        Call AD_RSO_Asphalt_prob_GUI_Ansicht(1)

        Statusbox.BackColor = Color.WhiteSmoke
        ProgressBar1.Value = 0
        Statusbox.Refresh()
        M_Progress.Close()

    End Sub

    ''' <summary>
    ''' Opens the structure editor for the current layer build-up and applies the result unless the
    ''' editor reports an abort.
    ''' </summary>
    Private Sub Button_KAufbau_Bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_KAufbau_Bearbeiten.Click
        'Programm Prob_Aufbau_Bearbeiten_Main-Abfrage der Bearbeitungszeichen und Aufruf der Unterprogramme

        Dim KAufbau(1, 5) As Object                        'Übergabe zu UP KAufbau-Main
        Dim Anz_Aufb As Integer



        If Prog_RDO_RSO_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            GoTo Marke_Ende
        End If
        '-------------------------------------------------------------------------------------------

        Prog_Abort = 0

        ' Row 0, column 1 of Prog_Aufbau holds the layer count, which sets the size of the matrix;
        ' row 0 of KAufbau passes the count on.
        Anz_Aufb = Prog_Aufbau(0, 1)    'Anzahl Schichten incl. Vari., Erstellung Ausgabematrix KAufbau 
        ReDim KAufbau(Anz_Aufb, 5)
        KAufbau(0, 1) = Anz_Aufb

        For Z = 1 To Anz_Aufb
            KAufbau(Z, 1) = DataGrid_KAufbau.Rows(Z - 1).Cells(0).Value     'Index in der DB
            KAufbau(Z, 2) = DataGrid_KAufbau.Rows(Z - 1).Cells(1).Value     'Bezeichnung der Schicht 
            KAufbau(Z, 3) = DataGrid_KAufbau.Rows(Z - 1).Cells(2).Value     'Kurzbez. Schicht
            KAufbau(Z, 4) = DataGrid_KAufbau.Rows(Z - 1).Cells(3).Value     'Dicke der Schicht
            ' The bond grid has one row per interface, one fewer than the layers. With 3 layers,
            ' rows 1 and 2 get a bond value and row 3 gets none.
            If Z < Anz_Aufb Then
                KAufbau(Z, 5) = DataGrid_Schichtenverbund.Rows(Z - 1).Cells(0).Value     'Schichtenverbund
            End If
        Next

        Call AD_Mod_KAufbau_bearbeiten(KAufbau)

        ' On abort Prog_RDO_Pruef(1) becomes 2 and the edited matrix is not applied.
        If Prog_Abort <> 0 Then
            Prog_RDO_Pruef(1) = 2
            GoTo Marke_Ende
        End If

        Call AD_RSO_Asphalt_prob_Konstruktion_fertig(KAufbau, Me)

        Prog_RDO_Pruef(1) = 1

Marke_Ende:

        ' The view mode -1 is set on every path, including the no-project case.
        Call AD_RSO_Asphalt_prob_GUI_Ansicht(-1)

    End Sub

    Private Sub Picbox_Vorschau_Click(sender As Object, e As EventArgs) Handles Picbox_Vorschau.Click

        Dim temp_index As Integer

        ' Display mode 2 is passed to the structure drawing routine.
        temp_index = 2

        Call AD_RSO_Asphalt_prob_Bef_Aufbau_darstellen(temp_index, Me)

    End Sub

    ''' <summary>
    ''' Assigns a measured layer thickness to a chosen layer and adjusts the structure. It needs at
    ''' least one layer and a successful thickness evaluation (Prob_Index 0).
    ''' </summary>
    Private Sub Prob_Button_SDicke_Click(sender As Object, e As EventArgs) Handles Prob_Button_SDicke.Click

        Dim SDicke_Wert(6) As Object            'Übernahme SDicke_CD von SDicke_Auswertung
        Dim Prob_Index As Integer
        Dim Pruef_Modus As Integer

        Dim Ind_SDicke_alt As Integer
        Dim Anz_Aufb As Integer
        Dim KAufbau(1, 5) As Object
        Dim Ind_SDicke_neu As Integer
        Dim Akt_Dicke As Double
        Dim Prog_SD_Index_max As Integer


        Dim AD_SDicke As New F_RSO_SDicke_Zuord_    'Zuordnung der Substanzbewertung.Schicht

        '----------------------------------------------------------------------------------------------


        If Prog_Aufbau(0, 1) = 0 Then Exit Sub


        Call AD_RSO_SDicke_Auswertung(Prog_RDO_RSO_Name, SDicke_Wert, Prob_Index)

        If Prob_Index = 0 Then

            Prog_SD_Index_max = Prog_Aufbau(0, 1)


            AD_SDicke.ComboBox1.Items.Clear()

            ' The combo lists the numbers 1 to the layer count, so SelectedIndex + 1 is the chosen
            ' layer number.
            For i = 1 To Prog_SD_Index_max
                AD_SDicke.ComboBox1.Items.Add(i)
            Next


            'Aufruf Fenster Zuweisung SDicke auf Substanzbewertung.Schicht

            Prog_Abfrage = 0
            AD_SDicke.ShowDialog()

            If Prog_Abfrage = 1 Then
                Ind_SDicke_neu = AD_SDicke.ComboBox1.SelectedIndex + 1
                AD_SDicke.Close()


                '---------------------------------------------
                'Abfrage der Bearbeitungszeichen und Aufruf 
                '---------------------------------------------

                Anz_Aufb = Prog_Aufbau(0, 1)    'Anzahl Schichten incl. Vari., Erstellung Ausgabematrix KAufbau 
                ReDim KAufbau(Anz_Aufb, 5)
                KAufbau(0, 1) = Anz_Aufb

                For Z = 1 To Anz_Aufb
                    KAufbau(Z, 1) = DataGrid_KAufbau.Rows(Z - 1).Cells(0).Value     'Index in der DB
                    KAufbau(Z, 2) = DataGrid_KAufbau.Rows(Z - 1).Cells(1).Value     'Bezeichnung der Schicht 
                    KAufbau(Z, 3) = DataGrid_KAufbau.Rows(Z - 1).Cells(2).Value     'Kurzbez. Schicht
                    KAufbau(Z, 4) = DataGrid_KAufbau.Rows(Z - 1).Cells(3).Value     'Dicke der Schicht
                    If Z < Anz_Aufb Then
                        KAufbau(Z, 5) = DataGrid_Schichtenverbund.Rows(Z - 1).Cells(0).Value     'Schichtenverbund
                    End If
                Next

                'Aktualisierung der Dicke der ausgewählten Schichten
                Akt_Dicke = 0
                ' The new thickness is the measured value minus the sum of all layers above the
                ' chosen one, so the layers above keep their thickness. Example: layers 1 and 2
                ' are 4 and 8 thick, layer 3 is chosen and the measured value is 30, so layer 3
                ' becomes 30 - 12 = 18. Akt_Dicke is a Double, so fractional thicknesses are kept.
                For ii = 1 To Ind_SDicke_neu - 1
                    ' The thicknesses of the layers above the chosen one are summed; with layer 1
                    ' selected the loop does not run and Akt_Dicke stays 0.
                    Akt_Dicke += KAufbau(ii, 4)
                Next

                ' Prog_Tool_Status chooses the measured value: 2 uses SDicke_Wert(5), 3 uses
                ' SDicke_Wert(3), and any other status leaves the thickness unchanged.
                If Prog_Tool_Status = 2 Then KAufbau(Ind_SDicke_neu, 4) = SDicke_Wert(5) - Akt_Dicke
                If Prog_Tool_Status = 3 Then KAufbau(Ind_SDicke_neu, 4) = SDicke_Wert(3) - Akt_Dicke

                Prog_Abort = 0

                Call AD_Mod_KAufbau_bearbeiten(KAufbau)

                If Prog_Abort <> 0 Then
                    Prog_RDO_Pruef(1) = 2
                Else
                    Call AD_RSO_Asphalt_prob_Konstruktion_fertig(KAufbau, Me)
                    Prog_RDO_Pruef(1) = 1
                End If

                ' Only status 3 also stores the chosen layer and the measured data in
                ' Prob_SDicke_Diskr.
                If Prog_Tool_Status = 3 Then
                    Prob_SDicke_Diskr(0, 2) = Ind_SDicke_neu
                    Prob_SDicke_Diskr(1, 5) = SDicke_Wert(4)            'Schichtnummer     
                    Prob_SDicke_Diskr(1, 6) = SDicke_Wert(3)            'aktuelle Schichtdicke
                    Prob_SDicke_Diskr(1, 7) = Prog_RDO_RSO_Name         'Datei_Name 
                    Prob_SDicke_Diskr(1, 9) = SDicke_Wert(2)            'Schichtname     
                End If
                'Ende Abfrage der Bearbeitungszeichen und Aufruf 

                Prob_TextBox_DatSDicke.Text = Prog_RDO_RSO_Name & ".SDA"
                ' Both view modes are applied in turn, ending in mode -1 as after structure
                ' editing.
                Call AD_RSO_Asphalt_prob_GUI_Ansicht(1)
                Call AD_RSO_Asphalt_prob_GUI_Ansicht(-1)

            End If

        End If

    End Sub

    Private Sub Prob_DataGrid_SDicke_Diskr_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Prob_DataGrid_SDicke_Diskr.CellContentClick


        Dim Art As Integer
        Dim Lfd As Integer
        Dim temp_Dummy As Integer

        ' Art is the clicked column and Lfd the clicked row; header clicks (RowIndex -1) are
        ' ignored before any work is done.
        Art = Prob_DataGrid_SDicke_Diskr.Columns(e.ColumnIndex).Index
        If e.RowIndex < 0 Then Exit Sub
        temp_Dummy = Prob_DataGrid_SDicke_Diskr.Rows(e.RowIndex).Index
        Lfd = temp_Dummy

        Call AD_RSO_Asphalt_Diskr_SDicke_bearbeiten(Art, Lfd, Me)

    End Sub

    ''' <summary>
    ''' Same pattern as the thickness grid: the clicked column and row of the material grid go to
    ''' the material editing routine.
    ''' </summary>
    Private Sub Prob_DataGrid_Material_Diskr_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles Prob_DataGrid_Material_Diskr.CellContentClick

        Dim Art As Integer
        Dim Lfd As Integer
        Dim temp_Dummy As Integer

        Art = Prob_DataGrid_Material_Diskr.Columns(e.ColumnIndex).Index
        If e.RowIndex < 0 Then Exit Sub
        temp_Dummy = Prob_DataGrid_Material_Diskr.Rows(e.RowIndex).Index
        Lfd = temp_Dummy

        Call AD_RSO_Asphalt_Diskr_Mat_bearbeiten(Art, Lfd, Me)

    End Sub

End Class
