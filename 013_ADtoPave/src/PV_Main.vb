Imports System.IO
Imports AD_0
Imports AD_SPN
Imports AD_Error

''' <summary>
''' Holds the start-up sequence and the project file operations of the main window. State is shared
''' through module-level globals. Prog_Status is 0 while no project is open and 1 after a save or
''' open. Prog_SPN_index selects the texts: 1 gives the German strings, 2 the English ones.
''' Prog_Projekt_Copy(1) and (2) pass source and target paths to the routines that run on a
''' background thread.
''' </summary>
Module PV_Main
    '---------------------------------------------------------------------------------
    'Reset Variablen
    '---------------------------------------------------------------------------------
    Public Sub PV_Prog_Variablen_reset()
        '-----Variableninitialisierung

        Prog_AppDataPfad_global(1) = 0              'globale Variable ist noch nicht gefüllt

    End Sub

    '---------------------------------------------------------------------------------
    'Programminitialisierung
    '---------------------------------------------------------------------------------
    Public Sub PV_Programm_load()

        ' Nothing else may run without a valid licence. Application.Exit only asks the message
        ' loops to close and then returns, so Exit Sub is what stops the rest of the start-up.
        If (Prog_Liz_Status = 0) Then           'Variable Lizenzstatus: Abfrage ob die Gültigkeit der Initialisierung objektiv gegeben ist
            Application.Exit()                  'Beenden des Programms, wenn die Lizenz nicht gültig ist
            Exit Sub
        End If

        ' Must come first, because it fills Prog_AppDataPfad_global(2) and (3). The settings
        ' loader and the template copies build their paths from these.
        PV_Projektpfad_global()         'Unteroutine ADtoPave des Projektpfads für globale Nutzung: prüfen ob bereits vorhanden, sonst neuen Pfad erzeugen

        'Textinhalt für die Überschrift im Hauptmenu festlegen
        F_AD_Main.Text = Prog_Liz_Name                          'Variable Text: allg. Eigenschaft der Anwendung. Identifzierung mit Name aus Initialisierung

        ' Has to run before PV_Nutzermodus and PV_SPN_Menue, which read Prog_Nutzer_Mod and
        ' Prog_SPN_index as set here.
        PV_Programm_Einst_laden()                               'Unteroutine PV_Programm_Einst_laden: Einstellungen laden z.B. SpracheindexANA
        ' The icon load comes before the calls that pick images out of Prog_Modul_Pic.
        AD_ModIcons_load()                                      'Unterroutine AD_Modicons: Modulbildausgabe, im Hauptmenu
        ' Prog_Status is set to 0 only after this call, so the icon choice here sees the status
        ' held before loading.
        PV_Modul_Auswahl_laden()                                'Unterroutine PV_modul_Auswahl_laden: lizensierte Module anzeigen
        ' The value comes from the settings file or the default of 1; a 0 is mapped to 1 inside.
        PV_Nutzermodus(Prog_Nutzer_Mod)                         'Unterroutine PV_Nutzermoduaanwahl nutzen: Benutzermodusauswahl merken.
        PV_SPN_Menue()                                          'Unterroutine PV_SPN_Menue: Sprachenfestlegung
        ' 0 means no project is open; PV_speichern_unter and PV_ZIP_export return at once while it
        ' stays 0.
        Prog_Status = 0                                         'Variable Status: Pumpelink, to show, Programmstatus aktivieren

    End Sub

    '---------------------------------------------------------------------------------
    'Programm Projektpfad nutzen
    '---------------------------------------------------------------------------------
    Public Sub PV_Projektpfad_global()

        Dim temp_allg_app_data_pfad As String           'Variable Pfad: Der allgemeine Ordner für Programmdateien
        Dim temp_pro_progdaten_Pfad As String           'Variable Pfad: Dateipfad der Programminterne Daten

        ' Index 1 is a fill flag, cleared to 0 by PV_Prog_Variablen_reset. Once it is 1, the paths
        ' in (2) and (3) are kept and no folder is checked again.
        If (Prog_AppDataPfad_global(1) = 0) Then            'Abfrage ob Variable Globale Projektpfad noch nicht gefüllt wurde bzw. noch nicht definiert wurde auf einen anderen Wert

            ' The flag is set before any folder work, so a failure in the copies below is not
            ' retried on a later call.
            Prog_AppDataPfad_global(1) = 1                  'Projektpfad wird als gefüllt definiert, Abfrage soll nur einmalig erfüllt werden.

            ' The template path ends in a backslash. Every caller appends subfolder names such as
            ' "Verkehr\" or "Material\" to it directly.
            Prog_AppDataPfad_global(3) = Application.StartupPath & "\Vorlageprojekt\"   'Vorlageprojekt Pfad festlegen, zum kopieren von Dateien in ein anderes Projektverzeichnis
            ' This folder is common to all user accounts on the machine, so the configuration and
            ' settings folders below are shared as well.
            temp_allg_app_data_pfad = My.Computer.FileSystem.SpecialDirectories.AllUsersApplicationData       'Pfad des Allgemeinen Ordners für Anwendungsdaten
            Prog_AppDataPfad_global(2) = temp_allg_app_data_pfad            'Speicherung des Pfads in Variable

            'Dateipfad der programminternen Daten: <<allgemeiner Anwendungsdatenpfad>>\PM_Konfiguration\
            temp_pro_progdaten_Pfad = Prog_AppDataPfad_global(2) & "\PM_Konfiguration\"
            '--------------------------------------------------------------------------------------
            'Abfrage ADtoPave ob der Dateipfad bereits vorhanden ist
            '--------------------------------------------------------------------------------------
            If (Not System.IO.Directory.Exists(temp_pro_progdaten_Pfad)) Then          'Wenn Dateipfad nicht vorhanden ist
                '--------------------------------------------------------------------------------------
                'Dateipfad ADtoPave erzeugen und Programminterne Dateien laden
                '--------------------------------------------------------------------------------------
                System.IO.Directory.CreateDirectory(temp_pro_progdaten_Pfad)            'Anlegen des Ordners
                ' Both configuration files are copied only when the folder is first created. With
                ' an existing folder, files already there are never refreshed from the template,
                ' and a missing one is not restored.
                My.Computer.FileSystem.CopyFile(Prog_AppDataPfad_global(3) & "Versuche\" & "VA_PM_config.CFG", temp_pro_progdaten_Pfad & "VA_PM_config.CFG", True)
                My.Computer.FileSystem.CopyFile(Prog_AppDataPfad_global(3) & "Versuche\" & "VA_PM_config_Zuordnung.CFG", temp_pro_progdaten_Pfad & "VA_PM_config_Zuordnung.CFG", True)

            End If

            'Abfrage ob der Allgemeine Ordner bereits festgelegt wurde
            temp_allg_app_data_pfad = Prog_AppDataPfad_global(2) & "\Einstellungen\"
            ' This is the folder in which PV_Programm_Einst_laden looks for its settings file.
            If (Not System.IO.Directory.Exists(temp_allg_app_data_pfad)) Then          'Wenn Dateipfad nicht vorhanden ist
                '--------------------------------------------------------------------------------------
                'Dateipfad ADtoPave erzeugen 
                System.IO.Directory.CreateDirectory(temp_allg_app_data_pfad)            'Anlegen des Ordners
            End If
        End If

    End Sub

    '---------------------------------------------------------------------------------
    'Programmeinstellungen laden
    '---------------------------------------------------------------------------------
    Public Sub PV_Programm_Einst_laden()
        'Variablen Deklaration und Initialisierung
        Dim temp_dateiname As String            'Variable Dateiname: Temporäre Name der Datei
        ' FreeFile returns the next unused file number. It is fetched again before the second
        ' open, because FileClose releases the first one.
        Dim temp_FileHandle As Integer          'Variable FileHandle: Integer für den Dateizugriff
        Dim temp_i As Integer                   'Variable Schleifenzähler
        ' Only a placeholder; the array is redimensioned to the counted number of lines before
        ' use.
        Dim temp_text(20) As String                 'Variable Text: Arrayfestlegung des Textpuffers als String (1 - 10)

        'Dateikoordinaten festlegen
        temp_dateiname = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "ADtoPave.SUP"         'Dateiname aus Pfad und Name festlegen
        '--------------------------------------------------------------------------------------
        'Datei auf Vorhanden prüfen, falls nicht, dann Menüsprachindex auf Standartwert setzen
        '--------------------------------------------------------------------------------------
        If (Not System.IO.File.Exists(temp_dateiname)) Then
            'Startwerte festlegen und sofort wieder beenden
            Prog_Nutzer_Mod = 1
            ' Without a settings file, both values fall back to 1 and nothing else is read.
            Prog_SPN_index = 1
            Exit Sub
        End If

        '-------------------------------------------------------------------------------------
        'Datei öffnen
        '-------------------------------------------------------------------------------------
        temp_FileHandle = FreeFile()                    'Datei gibt einen freien Dateizugriff (Handle) zurück
        'Zählner für Textzeilen ermitteln
        temp_i = 1

        '--------------------------------------------------------------------------------------
        'Datei wird solange durchsucht bis das Ende der Datei erreicht ist (EOF)
        '--------------------------------------------------------------------------------------
        FileOpen(temp_FileHandle, temp_dateiname, OpenMode.Input)                       'Datei via Funktion zum lesen öffnen
        ' The first pass only counts lines. The counter starts at 1 and ends one past the count: a
        ' file of 6 lines leaves temp_i at 7, and the subtraction below brings it back to 6.
        While Not EOF(temp_FileHandle)
            LineInput(temp_FileHandle)                      'Schleife mit Zähler zählt 1 hoch bis Datei zu Ende (EOF) ist
            temp_i = temp_i + 1             'Variable Zählner + (Schleifenzähler)er wird um +1 addiert und somit hochgezählt bis zum ende der Datei
        End While
        FileClose(temp_FileHandle)                          'Datei Mit Funktion schließen
        '--------------------------------------------------------------------------------------
        'Zähler auf die Anzahl der vorhandenen Zeilen für die Text(1...10) Deklarierung nutzen
        '--------------------------------------------------------------------------------------
        temp_i = temp_i - 1                 'Schleifenzähler -1 rechnen;
        ' ReDim without Preserve discards the old contents. Index 0 stays unused, so temp_text(n)
        ' is line n of the file.
        ReDim temp_text(0 To temp_i)        'Deklaration der Variablen Text(0 bis temp_i)

        '-------------------------------------------------------------------------------------
        'Datei öffnen
        '-------------------------------------------------------------------------------------
        temp_FileHandle = FreeFile()                    'Datei gibt einen freien Dateizugriff (Handle) zurück
        '--------------------------------------------------------------------------------------
        'Datei auslesen
        '--------------------------------------------------------------------------------------
        FileOpen(temp_FileHandle, temp_dateiname, OpenMode.Input)
        ' The upper bound is evaluated once when the loop starts, so reusing temp_i as the counter
        ' still runs over exactly the n counted lines.
        For temp_i = 1 To temp_i
            temp_text(temp_i) = LineInput(temp_FileHandle)
        Next

        FileClose(temp_FileHandle)                      'Datei mit Funktion Schließen

        '--------------------------------------------------------------------------------------
        'Startwerte - SpracheANAIndex festlegen
        '--------------------------------------------------------------------------------------
        Prog_SPN_index = CInt(Str2Val(Mid(temp_text(5), 10, 2)))        'Aus dem ausgelesenen Text. In Zeile 5, Spalte 10 (Einstellung Sprache im Main Menue), 2 Stellen... wird, falls nicht zuvor festgelegt in den integer Variable Sprache festgelegt. String wird mit Funktion Str2Val in ein Integer umfunktioniert
        ' Mid returns an empty string when the line is shorter than the start column. A result of
        ' 0 is taken as an unreadable entry and replaced by 1, the German texts.
        If (Prog_SPN_index = 0) Then       'Falls das auslesen fehlgrschlagen ist dann wird als Festwert Deutsch verwendet
            Prog_SPN_index = 1
        End If

        Prog_Nutzer_Mod = CInt(Str2Val(Mid(temp_text(6), 16, 2)))
        If (Prog_Nutzer_Mod = 0) Then       'Falls das auslesen fehlgeschlagen ist dann wird der Standardanwender verwendet
            Prog_Nutzer_Mod = 1
        End If


    End Sub

    '---------------------------------------------------------------------------------
    'Programmeinstellungen speichern (Format wie PV_Programm_Einst_laden es liest)
    '---------------------------------------------------------------------------------
    Public Sub PV_Programm_Einst_speichern()
        Dim temp_dateiname As String = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "ADtoPave.SUP"
        Dim temp_FileHandle As Integer = FreeFile()

        FileOpen(temp_FileHandle, temp_dateiname, OpenMode.Output)
        PrintLine(temp_FileHandle, "#########################################################################################")
        PrintLine(temp_FileHandle, "########## ADtoPave - Programmeinstellungen #############################################")
        PrintLine(temp_FileHandle, "#########################################################################################")
        PrintLine(temp_FileHandle, "#")
        PrintLine(temp_FileHandle, "Sprache: " & CStr(Prog_SPN_index))              'Zeile 5, ab Spalte 10
        PrintLine(temp_FileHandle, "Benutzermodus: " & CStr(Prog_Nutzer_Mod))       'Zeile 6, ab Spalte 16
        FileClose(temp_FileHandle)
    End Sub

    '--------------------------------------------------------------------------------------
    'Programm: Module anhand der Lizenzinformation Initialisieren
    '--------------------------------------------------------------------------------------
    Public Sub PV_Modul_Auswahl_laden()

        '--------------------------------------------------------------------------------------
        'Module anhand der Lizenzinformationen initialisieren
        '--------------------------------------------------------------------------------------
        If (Prog_Liz_Modul(0) = 1) Then     'Abfrage Liz_Modul(0)
            ' Licence slot 0 governs two boxes, PV and BHB, whose images sit in rows 20 and 21 of
            ' Prog_Modul_Pic. For the other modules, the licence slot and the image row share one
            ' number.
            F_AD_Main.Main_PicBox_PV.Cursor = Cursors.Hand  'Anzeige der Grafik
            F_AD_Main.Main_PicBox_BHB.Cursor = Cursors.Hand

            ' The BHB image does not depend on Prog_Status.
            F_AD_Main.Main_PicBox_BHB.Image = Prog_Modul_Pic(21, 1)     'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            ' Column 1 holds the active image and column 0 the grey one. The active image is shown
            ' only while a project is open.
            If (Prog_Status > 0) Then       'Abfrage Programmstatus Pumpelink, to show
                F_AD_Main.Main_PicBox_PV.Image = Prog_Modul_Pic(20, 1)
            Else
                F_AD_Main.Main_PicBox_PV.Image = Prog_Modul_Pic(20, 0)
            End If
        Else        'Falls nicht lizensiert
            ' The hand cursor is set only for licensed modules; unlicensed ones get the grey image
            ' and the default cursor.
            F_AD_Main.Main_PicBox_PV.Image = Prog_Modul_Pic(20, 0)      'anzeige eines Grauen Punkts
            F_AD_Main.Main_PicBox_PV.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)

        End If
        '------------------------------------------------------------
        'Versuchsauswertung
        '------------------------------------------------------------

        If (Prog_Liz_Modul(1) = 1) Then     'Abfrage Liz_Modul(1)
            ' Licence slot 1 covers both the VA and the PKDaten boxes, with image rows 1 and 12.
            F_AD_Main.Main_PicBox_VA.Cursor = Cursors.Hand  'Anzeige der Grafik
            F_AD_Main.Main_PicBox_PKDaten.Cursor = Cursors.Hand  'Anzeige der Grafik

            If (Prog_Status > 0) Then
                F_AD_Main.Main_PicBox_VA.Image = Prog_Modul_Pic(1, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
                F_AD_Main.Main_PicBox_PKDaten.Image = Prog_Modul_Pic(12, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_VA.Image = Prog_Modul_Pic(1, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
                F_AD_Main.Main_PicBox_PKDaten.Image = Prog_Modul_Pic(12, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
        Else        'Falls nicht lizensiert
            F_AD_Main.Main_PicBox_VA.Image = Prog_Modul_Pic(1, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_VA.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
            F_AD_Main.Main_PicBox_PKDaten.Image = Prog_Modul_Pic(12, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_PKDaten.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'Materialdatenbank
        '------------------------------------------------------------
        If (Prog_Liz_Modul(2) = 1) Then     'Abfrage Liz_Modul(2)
            If (Prog_Status > 0) Then
                F_AD_Main.Main_PicBox_MDB.Image = Prog_Modul_Pic(2, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_MDB.Image = Prog_Modul_Pic(2, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_MDB.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_MDB.Image = Prog_Modul_Pic(2, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_MDB.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If

        '------------------------------------------------------------
        'Ausstattungsdatenbank
        '------------------------------------------------------------
        If (Prog_Liz_Modul(3) = 1) Then     'Abfrage Liz_Modul(3)
            If (Prog_Status > 0) Then       'Status Programm
                F_AD_Main.Main_PicBox_ASD.Image = Prog_Modul_Pic(3, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
                F_AD_Main.Main_PicBox_ASD.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
            Else
                F_AD_Main.Main_PicBox_ASD.Image = Prog_Modul_Pic(3, 0)      'Anzeige der grauen Version
            End If

            F_AD_Main.Main_PicBox_ASD.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else        'Wenn kein Lizensiert
            F_AD_Main.Main_PicBox_ASD.Image = Prog_Modul_Pic(3, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_ASD.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'Klima Umwelt Verkehr
        '------------------------------------------------------------
        If (Prog_Liz_Modul(4) = 1) Then     'Abfrage Liz_Modul(4)
            If (Prog_Status > 0) Then
                F_AD_Main.Main_PicBox_KuV.Image = Prog_Modul_Pic(4, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_KuV.Image = Prog_Modul_Pic(4, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_KuV.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_KuV.Image = Prog_Modul_Pic(4, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_KuV.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'Klimadaten Anzeige
        '------------------------------------------------------------
        If (Prog_Liz_Modul(5) = 1) Then     'Abfrage Liz_Modul(5)
            If (Prog_Status > 0) Then
                F_AD_Main.Main_PicBox_KlimaDA.Image = Prog_Modul_Pic(5, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
                F_AD_Main.Main_PicBox_KlimaDA.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
            Else
                F_AD_Main.Main_PicBox_KlimaDA.Image = Prog_Modul_Pic(5, 0)      'Anzeige der grauen Version
            End If

            F_AD_Main.Main_PicBox_KlimaDA.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_KlimaDA.Image = Prog_Modul_Pic(5, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_KlimaDA.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'RSTO Überblick
        '------------------------------------------------------------
        If (Prog_Liz_Modul(6) = 1) Then     'Abfrage Liz_Modul(6)
            If (Prog_Status > 0) Then
                F_AD_Main.Main_PicBox_RStO.Image = Prog_Modul_Pic(6, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_RStO.Image = Prog_Modul_Pic(6, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_RStO.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_RStO.Image = Prog_Modul_Pic(6, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_RStO.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'RDO Überblick
        '------------------------------------------------------------
        If (Prog_Liz_Modul(7) = 1) Then     'Abfrage Liz_Modul(7)
            F_AD_Main.Main_PicBox_RDO_Asphalt.Cursor = Cursors.Hand  'Anzeige der Grafik
            If (Prog_Status > 0) Then
                F_AD_Main.Main_PicBox_RDO_Asphalt.Image = Prog_Modul_Pic(7, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_RDO_Asphalt.Image = Prog_Modul_Pic(7, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
        Else
            F_AD_Main.Main_PicBox_RDO_Asphalt.Image = Prog_Modul_Pic(7, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_RDO_Asphalt.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'RDO Querschnitt
        '------------------------------------------------------------
        If (Prog_Liz_Modul(13) = 1) Then     'Abfrage Liz_Modul(13)
            ' Slot 13 is checked separately from slot 7, so the Querschnitt box follows its own
            ' licence.
            F_AD_Main.Main_PicBox_RDO_Asphalt_Querschnitt.Cursor = Cursors.Hand  'Anzeige der Grafik
            If (Prog_Status > 0) Then       'Abfrage ob eine Datei geöfnet ist oder ein neues Projekt erstellt werden soll
                F_AD_Main.Main_PicBox_RDO_Asphalt_Querschnitt.Image = Prog_Modul_Pic(13, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_RDO_Asphalt_Querschnitt.Image = Prog_Modul_Pic(13, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
        Else
            F_AD_Main.Main_PicBox_RDO_Asphalt_Querschnitt.Image = Prog_Modul_Pic(13, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_RDO_Asphalt_Querschnitt.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'RSO Überblick 
        '------------------------------------------------------------
        If (Prog_Liz_Modul(8) = 1) Then     'Abfrage Liz_Modul(8)
            If (Prog_Status > 0) Then       'Abfrage ob eine Datei geöfnet ist oder ein neues Projekt erstellt werden soll
                F_AD_Main.Main_PicBox_RSO_Asphalt.Image = Prog_Modul_Pic(8, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_RSO_Asphalt.Image = Prog_Modul_Pic(8, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_RSO_Asphalt.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_RSO_Asphalt.Image = Prog_Modul_Pic(8, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_RSO_Asphalt.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'ANA Analyse 
        '------------------------------------------------------------
        If (Prog_Liz_Modul(10) = 1) Then            'Abfrage Liz_Modul(10)
            If (Prog_Status > 0) Then       'Abfrage ob eine Datei geöfnet ist oder ein neues Projekt erstellt werden soll
                F_AD_Main.Main_PicBox_ANA.Image = Prog_Modul_Pic(10, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_ANA.Image = Prog_Modul_Pic(10, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_ANA.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_ANA.Image = Prog_Modul_Pic(10, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_ANA.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If

        '------------------------------------------------------------
        'SPP Schadensbild
        '------------------------------------------------------------
        If (Prog_Liz_Modul(11) = 1) Then            'Abfrage Liz_Modul(11)
            If (Prog_Status > 0) Then       'Abfrage ob eine Datei geöfnet ist oder ein neues Projekt erstellt werden soll
                F_AD_Main.Main_PicBox_SPP.Image = Prog_Modul_Pic(11, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_SPP.Image = Prog_Modul_Pic(11, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_SPP.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_SPP.Image = Prog_Modul_Pic(11, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_SPP.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'PMS Algemeines
        '------------------------------------------------------------
        If (Prog_Liz_Modul(19) = 1) Then            'Abfrage Liz_Modul(19)
            If (Prog_Status > 0) Then       'Abfrage ob eine Datei geöfnet ist oder ein neues Projekt erstellt werden soll
                F_AD_Main.Main_PicBox_PMS.Image = Prog_Modul_Pic(19, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_PMS.Image = Prog_Modul_Pic(19, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_PMS.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_PMS.Image = Prog_Modul_Pic(19, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_PMS.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
        '------------------------------------------------------------
        'RDO_AirField 
        '------------------------------------------------------------
        If (Prog_Liz_Modul(23) = 1) Then            'Abfrage Liz_Modul(23)
            If (Prog_Status > 0) Then       'Abfrage ob eine Datei geöfnet ist oder ein neues Projekt erstellt werden soll
                F_AD_Main.Main_PicBox_RDO_AirField.Image = Prog_Modul_Pic(23, 1)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            Else
                F_AD_Main.Main_PicBox_RDO_AirField.Image = Prog_Modul_Pic(23, 0)      'Anzeige des bereits mit Icons initialisierten Schaltflächen. 
            End If
            F_AD_Main.Main_PicBox_RDO_AirField.Cursor = Cursors.Hand  'Anzeige der Grafik
        Else
            F_AD_Main.Main_PicBox_RDO_AirField.Image = Prog_Modul_Pic(23, 0)      'Anzeige der grauen Version
            F_AD_Main.Main_PicBox_RDO_AirField.Cursor = Cursors.Default  'Anzeige Cursorform Default (Grafik)
        End If
    End Sub
    '---------------------------------------------------------------------------------
    'Programm starten -Nutzermodusauswahl
    '---------------------------------------------------------------------------------
    Public Sub PV_Nutzermodus(temp_nm As Integer)


        Prog_Nutzer_Mod = temp_nm           'Wert Nutzermodus der gestartet werdne soll
        ' Only 0 is replaced by the default. Any value other than 1 or 2 leaves the label and the
        ' icon as they were.
        If (temp_nm = 0) Then
            Prog_Nutzer_Mod = 1             'Nutzermodus Anfänger ist Standard
        End If

        If (Prog_Nutzer_Mod = 1) Then           'Festlegung Benutzermodus unten Links
            ' Only languages 1 and 2 have a text here; another index leaves the label unchanged.
            If (Prog_SPN_index = 1) Then                            'Abfrage der SpracheANAI
                F_AD_Main.Main_txt_BMod.Text = "Standardanwender"          'und Zuweisung der textenthaltung in die jeweilige Schaltfläche Menüsteuerung
            End If
            If (Prog_SPN_index = 2) Then             'Abfrage der SpracheANAI
                F_AD_Main.Main_txt_BMod.Text = "Standard User"        'und Zuweisung der textenthaltung in die jeweilige Schaltfläche Menüsteuerung
            End If
            ' Row 0 of Prog_Modul_Pic holds the user-mode icons: column 1 for the standard user,
            ' column 2 for the expert.
            F_AD_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)     'Icon hinzufügen
        End If

        If (Prog_Nutzer_Mod = 2) Then           'Festlegung Benutzermodus unten Links
            If (Prog_SPN_index = 1) Then
                F_AD_Main.Main_txt_BMod.Text = "Experte"          'und Zuweisung der textenthaltung in die jeweilige Schaltfläche Menüsteuerung
            End If
            If (Prog_SPN_index = 2) Then
                F_AD_Main.Main_txt_BMod.Text = "Expert"          'und Zuweisung der textenthaltung in die jeweilige Schaltfläche Menüsteuerung
            End If
            F_AD_Main.Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)          'Icon hinzufügen
        End If

    End Sub
    '------------------------------------------------------------------------------------
    'Programm Menüsprahe Festlegen
    ' Seitwärts lesende Ebene: Sprache (temp_spr) , oberer Menüpunkt
    ' Tief lesende Ebene: Menüpunkt (temp_pos)
    '------------------------------------------------------------------------------------
    Public Sub PV_SPN_Menue()
        ' The bounds are inclusive, giving rows 0 to 3 and columns 0 to 9. Row 1 feeds the
        ' Programm menu, row 2 the Projekt menu and row 3 the Hilfe menu. Column 0 is each menu
        ' title and the further columns are its items; row 0 is not read.
        Dim temp_eingabe(3, 9) As String                     'Variablen Art Kalar

        SPN_Menue.SPN_Main_Menue(Prog_SPN_index, temp_eingabe)      'Unterroutine SPN_menue_main_menue aufrufen

        'Text und Dimension ausgabe
        F_AD_Main.ProgrammToolStripMenuItem.Text = temp_eingabe(1, 0)
        F_AD_Main.EinstellungenToolStripMenuItem.Text = temp_eingabe(1, 1)
        F_AD_Main.SpracheToolStripMenuItem.Text = temp_eingabe(1, 2)
        F_AD_Main.BenutzermodusToolStripMenuItem.Text = temp_eingabe(1, 3)
        F_AD_Main.BeendenToolStripMenuItem.Text = temp_eingabe(1, 4)
        F_AD_Main.NutzerdatenToolStripMenuItem.Text = temp_eingabe(1, 5)
        F_AD_Main.DeutschToolStripMenuItem.Text = temp_eingabe(1, 6)
        F_AD_Main.EnglishToolStripMenuItem.Text = temp_eingabe(1, 7)
        F_AD_Main.StandardanwenderToolStripMenuItem.Text = temp_eingabe(1, 8)
        F_AD_Main.ExperteToolStripMenuItem.Text = temp_eingabe(1, 9)

        ' Row 2 uses columns 0 to 7 and row 3 uses columns 0 to 3; the remaining entries are not
        ' read.
        F_AD_Main.ProjektToolStripMenuItem.Text = temp_eingabe(2, 0)
        F_AD_Main.NeuToolStripMenuItem.Text = temp_eingabe(2, 1)
        F_AD_Main.ÖffnenToolStripMenuItem.Text = temp_eingabe(2, 2)
        F_AD_Main.SpeichernToolStripMenuItem.Text = temp_eingabe(2, 3)
        F_AD_Main.SpeichernUnterToolStripMenuItem.Text = temp_eingabe(2, 4)
        F_AD_Main.BackupToolStripMenuItem.Text = temp_eingabe(2, 5)
        F_AD_Main.ÖffnenToolStripMenuItem1.Text = temp_eingabe(2, 6)
        F_AD_Main.SpeichernToolStripMenuItem1.Text = temp_eingabe(2, 7)

        F_AD_Main.HilfeToolStripMenuItem.Text = temp_eingabe(3, 0)
        F_AD_Main.InfoToolStripMenuItem.Text = temp_eingabe(3, 1)
        F_AD_Main.NutzungsbedingungenToolStripMenuItem.Text = temp_eingabe(3, 2)
        F_AD_Main.HilfeToolStripMenuItem1.Text = temp_eingabe(3, 3)

        ' The group captions are fixed here rather than taken from the array. An index other than
        ' 1 or 2 leaves them unchanged.
        Select Case Prog_SPN_index
            Case 1                            'Graphische Objekte im Hauptmenu mit Text belegen
                F_AD_Main.GroupBox_Allg.Text = "Allgemeines"
                F_AD_Main.GroupBox_ANA.Text = "Analyse"
                F_AD_Main.GroupBox_DIM.Text = "Dimensionierung und Substanzbewertung"
                F_AD_Main.GroupBox_KuV.Text = "Klima und Verkehr"
                F_AD_Main.GroupBox_Versuche.Text = "Versuchsauswertung und Materialdatenbank"
                F_AD_Main.Main_label_BMod.Text = "Benutzermodus:"
                F_AD_Main.Main_Label_PV_Name.Text = "Projektname:"
            Case 2                            'Graphische Objekte im Hauptmenu mit Text belegen
                F_AD_Main.GroupBox_Allg.Text = "General"
                F_AD_Main.GroupBox_ANA.Text = "Analysis"
                F_AD_Main.GroupBox_DIM.Text = "Dimensioning and substance quantification"
                F_AD_Main.GroupBox_KuV.Text = "Climate and Traffic"
                F_AD_Main.GroupBox_Versuche.Text = "Test interpretation and material database"
                F_AD_Main.Main_label_BMod.Text = "Usermode:"
                F_AD_Main.Main_Label_PV_Name.Text = "Project name:"
        End Select

    End Sub
    ''' <summary>
    ''' Shows the terms of use from NB.txt in the template folder. The program ends unless the
    ''' dialog returns with Prog_Abfrage = 1.
    ''' </summary>
    Public Sub PV_Prog_NB()

        Dim temp_lic_handel As Integer
        Dim temp_pfad As String
        Dim temp_text(100) As String
        Dim temp_text_zeilen As Integer
        Dim temp_text_liz As String

        ' Any error, including a missing NB.txt, jumps to the empty handler. The routine then
        ' returns without the dialog and without ending the program.
        On Error GoTo Fehlerroutine
        ' Windows accepts the forward slashes in this path as separators.
        temp_pfad = Application.StartupPath & "/Vorlageprojekt/NB.txt"       'Dateipfad der lizenzinformationen des Programms in Arbeitsverzeichnis
        temp_text_zeilen = 0                                                        'Anzahl der Zeilen auf noll setzen
        temp_lic_handel = FreeFile()                                                'Handel für Dateizugriff bereitstellen
        '----------------------------------------------------------------
        'Lizenzinformationen und Datei vorhanden? Falls ja öffnen und auslesen
        '----------------------------------------------------------------
        FileOpen(temp_lic_handel, temp_pfad, OpenMode.Input)
        While Not EOF(temp_lic_handel)
            temp_text_zeilen = temp_text_zeilen + 1             'Anzahl der vorhandenen Textzeilen um eins anheben
            temp_text(temp_text_zeilen) = LineInput(temp_lic_handel)
        End While
        FileClose(temp_lic_handel)                                             'Datei schließen

        temp_text_liz = ""
        For i = 1 To temp_text_zeilen
            temp_text_liz = temp_text_liz & temp_text(i) & vbCrLf
        Next

        ' Cleared before the dialog, so that only a 1 set during this showing counts as consent.
        Prog_Abfrage = 0
        F_AD_NB.TextBox1.Text = temp_text_liz
        F_AD_NB.ShowDialog()                                                        'Dialogfeld anzeigen

        If (Not Prog_Abfrage = 1) Then                                              'Prüfung ob nach der Anzeige des Satzes OK ausgewählt wurde
            ' Application.Exit returns here; the program ends once the message loops finish.
            Application.Exit()                                                      'Programm beenden, falls OK nicht bestätigt
        End If
        Exit Sub

        'Fehler Handling
Fehlerroutine:

    End Sub
    '---------------------------------------------------------------------------------
    'Speichern Projekt
    '---------------------------------------------------------------------------------
    Public Sub PV_speichern(temp_index As Integer)

        '1... Projekt Verzeichnis Löschen
        '2... Projekt Verzeichnis neu Anlegen
        '3... Projekt Datei neu anlegen
        '4... Daten in Variabel anlegen
        '5... Projekt Datei neu anlegen
        '6... temp_index=1 wird von AD_PV_speicher_neu_button verwendet; Bei Temp_index =2 werden die Daten nur neu geschrieben

        Dim temp_pfad As String
        ' Index 0 is unused; entries 1 to 9 become the nine lines of the project file.
        Dim temp_text(9) As String

        temp_text(1) = "#########################################################################################" & vbCrLf
        temp_text(2) = "########## ADtoPave - Analysing and Dimensioning Tool for Pavements #####################" & vbCrLf
        temp_text(3) = "#########################################################################################" & vbCrLf
        temp_text(4) = "ADtoPave-Version:" & "2018.01.025" & vbCrLf
        temp_text(5) = "#########################################################################################" & vbCrLf
        ' The same name also becomes the file name of the project file below.
        temp_text(6) = "Projektname:" & Prog_Projekt_Name & vbCrLf
        temp_text(7) = "Projektbeschreibung:" & vbCrLf
        temp_text(8) = Prog_Projekt_Beschreibung & vbCrLf
        temp_text(9) = "#########################################################################################" & vbCrLf

        ' Index 1 builds a new project: folders plus template files. Index 2, used after Save As,
        ' only rewrites the project file.
        If (temp_index = 1) Then
            '--------------------------------------------------------------------------------------
            'Neue der Projekt Verzeichnis Anlegen
            '--------------------------------------------------------------------------------------
            If (Not IO.Directory.Exists(Prog_Projekt_Pfad)) Then        'Abfrage ob das ausgewählte Verzeichnis bereits vorhanden ist
                ' Prog_Projekt_Pfad must end with a separator, since the subfolder names are
                ' appended without one.
                My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad)
            End If
            'Projekt Unterverzeichnisse Anlegen
            My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad & "Versuche")      'Versuchsdaten
            ' These seven subfolders are the same ones PV_Dateien_kopieren copies, so a new
            ' subfolder has to be added in both places.
            My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad & "RDO")           'RDO-Daten
            My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad & "RDO-P")           'RDO-Daten
            My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad & "RStO")          'RStO-Daten
            My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad & "Verkehr")       'Verkehrsdatem
            My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad & "Material")       'Materialdaten
            My.Computer.FileSystem.CreateDirectory(Prog_Projekt_Pfad & "Analyse")       'Analyse-Daten im Projekt

            'Kopieren der Vorlagedateien
            PV_Dateien_Vorlage_kopieren()

        End If
        '--------------------------------------------------------------------------------------
        'Projekt Datei Anlegen und Daten einpflegen
        '--------------------------------------------------------------------------------------
        temp_pfad = Prog_Projekt_Pfad & Prog_Projekt_Name & ".ADP"          'Dateinamen festlegen
        Dim temp_Handle As Integer                                          'Integer als Variable für den Dateihandel anlegen
        temp_Handle = FreeFile()                                            ' Filehandel anlegen
        ' OpenMode.Output truncates an existing project file, so every save writes the whole
        ' header again.
        FileOpen(temp_Handle, temp_pfad, OpenMode.Output)                   'Variable OPEN mit Funktion Output öffnen für schreibzugriff

        For temp_i = 1 To 9
            Print(temp_Handle, temp_text(temp_i))
        Next

        FileClose(temp_Handle)                                              'Filehandle mit Funktion Close Schließen
        '--------------------------------------------------------------------------------------
        'Projekt geöffnet, daher Static Projektstatus aktivieren
        '--------------------------------------------------------------------------------------

        F_AD_Main.Main_Label_PV_Name2.Text = Prog_Projekt_Name            'Projektname anzeigen
        ' From here on, Save As and export are allowed.
        Prog_Status = 1                                           'Status geöffnet

    End Sub
    '---------------------------------------------------------------------------------
    'Projekt Initialdaten kopieren (Vorlage)
    '---------------------------------------------------------------------------------
    Public Sub PV_Dateien_Vorlage_kopieren()
        ' Any copy failure jumps to Fehlerroutine. The remaining files are skipped, files already
        ' copied stay, and error 9 is reported in the current language.
        Dim temp_Pfad_Quelle As String
        Dim temp_Pfad_Ziel As String

        'Unterordner Verkehr Dateien Kopieren
        On Error GoTo Fehlerroutine

        '----------------------------------------------------------------
        'Der Ordnerinhalt wird an einen Neuen Ort kopiert
        '----------------------------------------------------------------

        temp_Pfad_Quelle = Prog_AppDataPfad_global(3) & "Verkehr\"
        ' PV_speichern(1) creates the target subfolders before calling this routine.
        temp_Pfad_Ziel = Prog_Projekt_Pfad & "Verkehr\"
        ' Only these six Verkehr files are taken from the template, each overwriting a file of the
        ' same name.
        My.Computer.FileSystem.CopyFile(temp_Pfad_Quelle & "Para_ncT.txt", temp_Pfad_Ziel & "Para_ncT.txt", True)
        My.Computer.FileSystem.CopyFile(temp_Pfad_Quelle & "Para_Temp_RDO.txt", temp_Pfad_Ziel & "Para_Temp_RDO.txt", True)
        My.Computer.FileSystem.CopyFile(temp_Pfad_Quelle & "Verteilung_ALK.HAL", temp_Pfad_Ziel & "Verteilung_ALK.HAL", True)
        My.Computer.FileSystem.CopyFile(temp_Pfad_Quelle & "Verteilung_T_ncT.HNC", temp_Pfad_Ziel & "Verteilung_T_ncT.HNC", True)
        My.Computer.FileSystem.CopyFile(temp_Pfad_Quelle & "Verteilung_T_RDO.HRD", temp_Pfad_Ziel & "Verteilung_T_RDO.HRD", True)
        My.Computer.FileSystem.CopyFile(temp_Pfad_Quelle & "Kist-Zonen.asc", temp_Pfad_Ziel & "Kist-Zonen.asc", True)

        temp_Pfad_Quelle = Prog_AppDataPfad_global(3) & "Material\"
        temp_Pfad_Ziel = Prog_Projekt_Pfad & "Material\"
        ' Material is copied as a whole folder, overwriting files of the same name.
        My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)

        Exit Sub

Fehlerroutine:
        Call E_Allg.E_Allg_Error(9, Prog_SPN_index)                   'Kopieren Dateien Fehler

    End Sub

    '---------------------------------------------------------------------------------
    'Projekt öffnen
    '---------------------------------------------------------------------------------
    Public Sub PV_oeffnen(temp_index As Integer, temp_ZIPpfad As String)

        Dim temp_dialog_oeffnen_projekt As New OpenFileDialog()      'Dialogfeld festlegen: Öffnen
        Dim temp_pfad As String             'Variable vollständiger Dateipfad
        Dim temp_pfad_kurz As String        'Variable Verzeichnispfad
        Dim temp_name As String             'Variable Projektname
        Dim temp_endung As String           'Variable Dateiendung
        Dim temp_zeilen As Long             'Anzahl der gelesenen Zeilen
        Dim temp_text(1) As String          'Textpuffer der Projektdatei

        temp_pfad = ""
        temp_pfad_kurz = ""
        temp_name = ""
        temp_endung = ""

        AD_Security.AD_Lizenz_check()                   'Lizenz prüfen
        If (Prog_Liz_Status = 0) Then
            Application.Exit()                          'Beenden des Programms, wenn die Lizenz nicht gültig ist
        End If

        Dim temp_fehler As Integer

        ' Index 1 asks the user for a file, and index 2 takes the path handed in by the import.
        ' Any other index leaves the path empty and opens nothing.
        If (temp_index = 1) Then
            'Dialogfeld festlegen: Öffnen und Dialogfeld anzeigen
            With temp_dialog_oeffnen_projekt
                .Filter = "Projektdatei (*.TIS;*.ADP)|*.TIS;*.ADP"           'Filter auswählen (Endung und Name)
                .ShowDialog()                                               'Dialog anzeigen
                ' An empty file name after the dialog means nothing was selected, so nothing is
                ' opened.
                If (.FileName <> "") Then
                    temp_pfad = .FileName                                   'Ausgewählte Datei übernehmen
                End If
            End With
        End If

        If (temp_index = 2) Then
            temp_pfad = temp_ZIPpfad                                        'Pfad aus dem Import übernehmen
        End If

        If (temp_pfad <> "") Then
            Call PV_GetFilePath(temp_pfad, temp_pfad_kurz, temp_name, temp_endung)      'Unterteilung in Pfad, Namen und Endung
            temp_fehler = 0
            ' temp_fehler is set to 0 first, and a value at or below 0 afterwards counts as
            ' success.
            Call OpenFileFI(temp_pfad, temp_zeilen, temp_text, temp_fehler)               'Projektdatei auslesen
            If (temp_fehler <= 0) Then
                If (temp_endung = "ADP") Then
                    ' Column 18 is the first character after the 17-character prefix written by
                    ' PV_speichern; up to 20 characters are taken.
                    Prog_Projekt_ADtoPave_Version = Mid(temp_text(4), 18, 20)             'Version aus Zeile 4
                    Prog_Projekt_Beschreibung = ""
                    If (temp_zeilen > 8) Then
                        For temp_i As Long = 8 To temp_zeilen - 1
                            Prog_Projekt_Beschreibung = Prog_Projekt_Beschreibung & temp_text(CInt(temp_i)) & vbCrLf
                        Next
                    End If
                End If
                ' TIS files carry no description.
                If (temp_endung = "TIS") Then
                    Prog_Projekt_Beschreibung = ""
                End If
                ' Path and name switch to the opened file only after a successful read, so a
                ' failed read keeps the previous project.
                Prog_Projekt_Pfad = temp_pfad_kurz
                Prog_Projekt_Name = temp_name
                F_AD_Main.Main_Label_PV_Name2.Text = Prog_Projekt_Name            'Projektname anzeigen
                Prog_Status = 1                                                   'Status geöffnet
            End If
        End If

    End Sub

    '---------------------------------------------------------------------------------
    'Projektdateien kopieren
    '---------------------------------------------------------------------------------
    Public Sub PV_Dateien_kopieren()

        ' Runs on the worker thread started by PV_speichern_unter and exchanges data only through
        ' globals. Prog_Projekt_Copy(1) and (2) must be set before the thread starts, and the
        ' waiting loop there reads Prog_Progress.
        Dim temp_Pfad_Quelle As String
        Dim temp_Pfad_Ziel As String
        Dim temp_Projekt_Quelle As String = Prog_Projekt_Copy(1)          'Quellpfad
        Dim temp_Projekt_Ziel As String = Prog_Projekt_Copy(2)            'Zielpfad

        ' Each of the seven folders advances the progress by 100/7, and the stored values are
        ' those steps rounded. So 14.29 gives 14, 28.57 gives 29, and so on up to 85.71 giving 86,
        ' then finally 100.
        Prog_Progress = 0
        ' Only the seven subfolders are copied. PV_speichern(2) writes the project file at the
        ' root anew after the copy.
        temp_Pfad_Quelle = temp_Projekt_Quelle & "Material\"
        temp_Pfad_Ziel = temp_Projekt_Ziel & "Material\"
        ' A subfolder the project lacks is left out, since CopyDirectory throws for a missing
        ' source folder.
        If Directory.Exists(temp_Pfad_Quelle) Then My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)
        Prog_Progress = 14
        temp_Pfad_Quelle = temp_Projekt_Quelle & "Verkehr\"
        temp_Pfad_Ziel = temp_Projekt_Ziel & "Verkehr\"
        If Directory.Exists(temp_Pfad_Quelle) Then My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)
        Prog_Progress = 29
        temp_Pfad_Quelle = temp_Projekt_Quelle & "RDO\"
        temp_Pfad_Ziel = temp_Projekt_Ziel & "RDO\"
        If Directory.Exists(temp_Pfad_Quelle) Then My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)
        Prog_Progress = 43
        temp_Pfad_Quelle = temp_Projekt_Quelle & "RDO-P\"
        temp_Pfad_Ziel = temp_Projekt_Ziel & "RDO-P\"
        If Directory.Exists(temp_Pfad_Quelle) Then My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)
        Prog_Progress = 57
        temp_Pfad_Quelle = temp_Projekt_Quelle & "RStO\"
        temp_Pfad_Ziel = temp_Projekt_Ziel & "RStO\"
        If Directory.Exists(temp_Pfad_Quelle) Then My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)
        Prog_Progress = 71
        temp_Pfad_Quelle = temp_Projekt_Quelle & "Versuche\"
        temp_Pfad_Ziel = temp_Projekt_Ziel & "Versuche\"
        If Directory.Exists(temp_Pfad_Quelle) Then My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)
        Prog_Progress = 86
        temp_Pfad_Quelle = temp_Projekt_Quelle & "Analyse\"
        temp_Pfad_Ziel = temp_Projekt_Ziel & "Analyse\"
        If Directory.Exists(temp_Pfad_Quelle) Then My.Computer.FileSystem.CopyDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel, True)
        Prog_Progress = 100

    End Sub

    '---------------------------------------------------------------------------------
    'Speichern unter Projekt
    '---------------------------------------------------------------------------------
    Public Sub PV_speichern_unter()

        Dim temp_dialog_unter_projekt_allg As New SaveFileDialog()      'Dialogfeld festlegen: Speichern
        Dim temp_name As String             'Variabletyp Projektname festlegen
        Dim temp_pfad As String             'Variabletyp Pfad festlegen
        Dim temp_endung As String           'Variabletyp Dateiendung festlegen
        Dim temp_pfad_old As String             'Variabletyp Zielpfad festlegen
        Dim temp_name_old As String             'Variabletyp Projektname festlegen

        Dim fm_hinweis As New F_AD_Hinweis_
        Dim fm_progbar As New F_AD_ProgressBar_

        ' Without an open project there is no source folder to copy.
        If (Prog_Status = 0) Then                           'Abfrage ob ein Projekt geöffnet ist, falls nicht wird die Speicherungsfunktion nicht aufgerufen
            Exit Sub
        End If


        'Projekt Status ist Aktiv?
        temp_name = Prog_Projekt_Name                       'Projektname aus Variable übergeben
        temp_pfad = ""                                      'Nichts übergeben (""= nichts)
        temp_endung = ""                                    'Endung auf Null belegen
        temp_pfad_old = ""                                  'Altpfad auf Null belegen
        temp_name_old = ""                                  'Altnamen auf Null belegen

        Dim pv_thread As Threading.Thread                     'Neuen Thread deklarieren in Variable Pv_thread

        'Dialogfeld festlegen: Speichern: Namen vorgeben und Dialogfeld anzeigen
        With temp_dialog_unter_projekt_allg                                                         'Dialog: Projekt speichern
            .Filter = "Projektdatei (*.ADP)|*.ADP"                              'Filter auswählen (Endung und Name)
            ' The current project name is offered as the default file name.
            .FileName = temp_name                                               'Filenamen belegen
            ' Cancel leaves the preset name in FileName, so the dialog's result tells it.
            If (.ShowDialog() <> DialogResult.OK Or .FileName = "") Then       'Dialog anzeigen
                Exit Sub                                                        'Bei Speicherunterbrechung (Abbrechen): Funktion beenden
            End If
            temp_pfad = .FileName                                               'Neuen Namen und Pfad festlegen
            ' temp_pfad_old and temp_name_old receive the folder and the name of the chosen target
            ' file.
            Call PV_GetFilePath(temp_pfad, temp_pfad_old, temp_name_old, temp_endung)        'Unterteilung in Pfad, Namen und Endung
        End With


        ' Only the folders are compared. Choosing the current folder returns here even when a
        ' different name was typed, and nothing is written.
        If (temp_pfad_old = Prog_Projekt_Pfad) Then                             'Wenn Projektpfad und Newpfad gleich sind, dann ist kein Kopiervorgang notwendig
            Exit Sub
        End If

        'BeginPoint KopierVorgang
        temp_pfad = temp_pfad_old & temp_name_old & ".ADP"
        ' The check looks for a project file with the new name in the target folder.
        If (File.Exists(temp_pfad)) Then                            'Falls das Projekt mit gleichem Namen existiert, Hinweis ausgeben und ggf. Kopiervorgang stoppen
            Prog_Abfrage = 0                                        'Abfrage ausgabe
            Select Case Prog_SPN_index                              'Sprachenwahl
                Case 1
                    fm_hinweis.TextBox.Text = "Die Projektdatei: " & temp_name_old & " existiert bereits! " & vbCrLf
                    fm_hinweis.TextBox.Text = fm_hinweis.TextBox.Text & "Mit -OK- werden sämtliche Daten überschrieben!"
                Case 2
                    fm_hinweis.TextBox.Text = "The project file: " & temp_name_old & " already exists! " & vbCrLf
                    fm_hinweis.TextBox.Text = fm_hinweis.TextBox.Text & "With using the -OK- Button all data will be overwritten!"
            End Select
            fm_hinweis.Button_Abbrechen.Focus()                     'Fokus auf Abbrechen setzen
            fm_hinweis.ShowDialog()                                 'Dialogfeld anzeigen
            If (Not Prog_Abfrage = 1) Then                          'Ausgabe eines Hinweises bezogen auf den NB
                Exit Sub                                            'Funtionsende ohne weitere Verarbeitung
            End If
            ' Confirming deletes the whole target folder with all its contents, not only the
            ' project file. The folder is created again below.
            Directory.Delete(temp_pfad_old, True)           'Verzeichnis löschen
        End If


        'Kopieren des Projekts erfolgt!
        Directory.CreateDirectory(temp_pfad_old)                                            'Anlegen des Ordners

        ' Both paths reach the worker thread through globals, so they must be set before the
        ' thread starts.
        Prog_Projekt_Copy(1) = Prog_Projekt_Pfad                                    'Quellpfad für das Kopieren festlegen
        Prog_Projekt_Copy(2) = temp_pfad_old                                  'Zielpfad für das Kopieren festlegen

        'ProgressBar für das Kopieren der Pavementdateien
        Prog_Progress = 0                                                                                               'Prozentwert allgemein
        Select Case Prog_SPN_index
            Case 1
                fm_progbar.Text = "Projekt kopieren"                                            'Titelaufschrift fm_progbar in Current Sprache durchführen
                fm_progbar.Label_ProgBar.Text = "Kopiervorgang läuft"                           'Labelname fm_progbar formen (Kopieren etc.) in Current Sprache
            Case 2
                fm_progbar.Text = "Copy project files"                                         'Titelaufschrift fm_progbar in Current Sprache
                fm_progbar.Label_ProgBar.Text = "copying is in progress"                       'Labelname fm_progbar formen (Kopieren etc.) in Current Sprache
        End Select
        ' Blocks style, because PV_Dateien_kopieren reports real percent values.
        fm_progbar.ProgBar.Style = ProgressBarStyle.Blocks                                                              'Art der Progressbar: Gefüllter Balken ohne Slilder
        fm_progbar.ProgBar.Value = Prog_Progress                                                     'Progressbar füllgrad
        Prog_Abort = 0                                                                                                  'Abort: Funktionen Abbruch integrieren
        fm_progbar.Show()                                                                                               'Progress bar zeigen
        ' The copy runs in the background while this loop keeps the window responsive. DoEvents
        ' processes pending messages, and the bar follows Prog_Progress.
        pv_thread = New Threading.Thread(AddressOf PV_Dateien_kopieren)
        ' A background thread does not keep the process alive when the program closes.
        pv_thread.IsBackground = True
        pv_thread.Start()                                                                                               'Starten
        Do                                                                                                              'Progressbar wird in Abhängigkeit vom Progress ausgelöst
            fm_progbar.ProgBar.Value = Prog_Progress
            My.Application.DoEvents()
            ' Prog_Abort is cleared above. Once it is set to 1, the copy thread is aborted and the
            ' routine returns before the project is switched, so path and name still point at the
            ' source project.
            If (Prog_Abort = 1) Then
                pv_thread.Abort()
                Exit Sub
            End If
        Loop While (pv_thread.IsAlive)

        fm_progbar.Close()  'Progressbar schließen


        ' The project switches to the new location only after the copy has finished.
        ' PV_speichern(2) then writes the project file there under the new name.
        Prog_Projekt_Pfad = temp_pfad_old
        Prog_Projekt_Name = temp_name_old
        PV_speichern(2)                                                 'Hinzufügen der ArchivdateiIndex-,ArchivdateiParameter-Dimension und Substanzbewertung-Datei

    End Sub

    '---------------------------------------------------------------------------------
    'Projekt ZIP erstellen
    '---------------------------------------------------------------------------------
    Public Sub PV_ZIP_erstellen()

        Dim temp_Pfad_Quelle As String
        Dim temp_Pfad_Ziel As String

        ' Runs on a worker thread; PV_ZIP_export sets both paths before starting it.
        temp_Pfad_Quelle = Prog_Projekt_Copy(1)                       'Quellpfad
        temp_Pfad_Ziel = Prog_Projekt_Copy(2)                       'Zielpfad

        ' The archive holds the contents of the project folder without the folder itself, so an
        ' import unpacks straight into the chosen folder. CreateFromDirectory fails if the target
        ' file exists, which is why PV_ZIP_export deletes an existing archive first.
        System.IO.Compression.ZipFile.CreateFromDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel)

    End Sub
    '---------------------------------------------------------------------------------
    'Projekt exportieren
    '---------------------------------------------------------------------------------
    Public Sub PV_ZIP_export()

        Dim temp_dialog_folder_unter_projekt_allg As New FolderBrowserDialog        'Dialogfeld für die Verzeichanzuweisung vorbelegen
        Dim temp_p_pfad As String
        Dim temp_pfad As String                                                     'Kurzpfad der festgelegt wird
        Dim temp_laenge As Integer

        Dim fm_hinweis As New F_AD_Hinweis_
        Dim fm_progbar As New F_AD_ProgressBar_

        If (Prog_Status = 0) Then                           'Abfrage ob ein Projekt geöffnet ist, falls nicht wird die Speicherungsfunktion nicht aufgerufen
            Exit Sub
        End If

        Dim pv_thread As Threading.Thread                     'Neuen Thread deklarieren in Variable Pv_thread
        ' The open project's folder is the archive source.
        Prog_Projekt_Copy(1) = Prog_Projekt_Pfad

        temp_p_pfad = ""

        'Dialogfeld festlegen: Verzeichnis auswählen und Dialogfeld anzeigen
        With temp_dialog_folder_unter_projekt_allg                                                         'Dialog: Verzeichnis auswählen
            .ShowDialog()                                                       'Dialog anzeigen
            If (.SelectedPath = "") Then
                Exit Sub                                                        'Bei Speicherunterbrechung (Abbrechen): Funktion beenden
            End If
            temp_pfad = .SelectedPath                                               'Neuen Namen und Pfad festlegen
            ' A trailing backslash is trimmed so the separator added below is not doubled. For
            ' example, "D:\" becomes "D:", giving the archive path "D:\" followed by the project
            ' name and ".zip".
            temp_laenge = Len(temp_pfad)
            If (Mid(temp_pfad, temp_laenge, 1) = "\") Then             'Falls das letzte Zeichen im Pfad ein Rückstrich ist dann wird dieser entfernt
                temp_pfad = Mid(temp_pfad, 1, temp_laenge - 1)
            End If
            temp_p_pfad = temp_pfad
        End With

        If (temp_p_pfad = "") Then
            Exit Sub
        End If
        ' The archive is named after the project.
        temp_p_pfad = temp_p_pfad & "\" & Prog_Projekt_Name & ".zip"         'Neuen Laufwerknamen und Pfad erzeugen 


        'BeginPoint KopierVorgang
        If (File.Exists(temp_p_pfad)) Then                            'Falls das Projekt mit gleichem Namen existiert, Hinweis ausgeben und ggf. Kopiervorgang stoppen
            Prog_Abfrage = 0                                        'Abfrage ausgabe
            Select Case Prog_SPN_index                              'Sprachenwahl
                Case 1
                    fm_hinweis.TextBox.Text = "Die Exportdatei: " & Prog_Projekt_Name & ".zip " & " existiert bereits! " & vbCrLf
                    fm_hinweis.TextBox.Text = fm_hinweis.TextBox.Text & "Mit -OK- werden sämtliche Daten überschrieben!"
                Case 2
                    fm_hinweis.TextBox.Text = "The export file: " & Prog_Projekt_Name & ".zip " & " already exists! " & vbCrLf
                    fm_hinweis.TextBox.Text = fm_hinweis.TextBox.Text & "With using the -OK- Button all data will be overwritten!"
            End Select
            fm_hinweis.Button_Abbrechen.Focus()                     'Fokus auf Abbrechen setzen
            fm_hinweis.ShowDialog()                                 'Dialogfeld anzeigen
            If (Not Prog_Abfrage = 1) Then                          'Ausgabe eines Hinweises bezogen auf den NB
                Exit Sub                                            'Funtionsende ohne weitere Verarbeitung
            End If
            ' CreateFromDirectory does not overwrite, so the old archive is removed once the user
            ' confirms.
            File.Delete(temp_p_pfad)           'Datei löschen
        End If
        'Kopieren 
        Prog_Projekt_Copy(2) = temp_p_pfad                                  'Zielpfad für das Kopieren festlegen

        'ProgressBar für das Kopieren der Pavementdateien
        Prog_Progress = 0                                                                                               'Prozentwert allgemein
        Select Case Prog_SPN_index
            Case 1
                fm_progbar.Text = "Projekt exportieren"                                            'Titelaufschrift fm_progbar in Current Sprache durchführen
                fm_progbar.Label_ProgBar.Text = "Kopiervorgang läuft"                           'Labelname fm_progbar formen (Kopieren etc.) in Current Sprache
            Case 2
                fm_progbar.Text = "Export project"                                         'Titelaufschrift fm_progbar in Current Sprache
                fm_progbar.Label_ProgBar.Text = "copying is in progress"                       'Labelname fm_progbar formen (Kopieren etc.) in Current Sprache
        End Select
        ' Marquee style, because the archive step reports no progress and Prog_Progress stays 0.
        fm_progbar.ProgBar.Style = ProgressBarStyle.Marquee                                                             'Art der Progressbar: Laufbalken
        fm_progbar.ProgBar.Value = Prog_Progress                                                     'Progressbar füllgrad
        Prog_Abort = 0                                                                                                  'Abort: Funktionen Abbruch integrieren
        fm_progbar.Show()                                                                                               'Progress bar zeigen
        pv_thread = New Threading.Thread(AddressOf PV_ZIP_erstellen)
        pv_thread.IsBackground = True
        pv_thread.Start()                                                                                               'Starten
        Do                                                                                                              'Progressbar wird in Abhängigkeit vom Progress ausgelöst
            fm_progbar.ProgBar.Value = Prog_Progress
            My.Application.DoEvents()
            If (Prog_Abort = 1) Then
                pv_thread.Abort()
                Exit Sub
            End If
        Loop While (pv_thread.IsAlive)

        fm_progbar.Close()  'Progressbar schließen

    End Sub

    '---------------------------------------------------------------------------------
    'Projekt ZIP extrahieren
    '---------------------------------------------------------------------------------
    Public Sub PV_ZIP_extract()

        Dim temp_Pfad_Quelle As String
        Dim temp_Pfad_Ziel As String

        temp_Pfad_Quelle = Prog_Projekt_Copy(1)                       'Quellpfad
        temp_Pfad_Ziel = Prog_Projekt_Copy(2)                       'Zielpfad

        ' ExtractToDirectory throws if a file it would write already exists, which is why
        ' PV_ZIP_import empties the target folder first.
        System.IO.Compression.ZipFile.ExtractToDirectory(temp_Pfad_Quelle, temp_Pfad_Ziel)

    End Sub


    '---------------------------------------------------------------------------------
    'Projekt importieren
    '---------------------------------------------------------------------------------
    Public Sub PV_ZIP_import()

        Dim temp_dialog_folder_unter_projekt_allg As New FolderBrowserDialog        'Dialogfeld für die Verzeichanzuweisung vorbelegen
        Dim temp_dialog_file_unter_projekt_allg As New OpenFileDialog        'Dialogfeld für die Dateiauswahl vorbelegen

        Dim temp_p_pfad As String
        Dim temp_pfad As String                                                     'Kurzpfad der festgelegt wird
        Dim temp_laenge As Integer

        Dim fm_hinweis As New F_AD_Hinweis_
        Dim fm_progbar As New F_AD_ProgressBar_

        Dim pv_thread As Threading.Thread                     'Neuen Thread deklarieren in Variable Pv_thread

        Dim temp_zipdatei_pfad As String
        temp_zipdatei_pfad = ""

        'Dialogfeld festlegen: Öffnen: Dialogfeld anzeigen
        With temp_dialog_file_unter_projekt_allg                                                         'Dialog: Importdatei öffnen
            .Filter = "Importdatei (*.ZIP)|*.ZIP"                              'Filter auswählen (Endung und Name)
            .ShowDialog()                                                       'Dialog anzeigen
            If (.FileName = "") Then
                Exit Sub                                                        'Bei Abbrechen: Funktion beenden
            End If
            temp_zipdatei_pfad = .FileName                                               'Neuen Namen und Pfad festlegen
        End With

        If (temp_zipdatei_pfad = "") Then
            Exit Sub
        End If

        ' The warning comes before the folder choice, and only a confirmation (Prog_Abfrage = 1)
        ' continues.
        Prog_Abfrage = 0                                        'Abfrage ausgabe
        Select Case Prog_SPN_index                              'Sprachenwahl
            Case 1
                fm_hinweis.TextBox.Text = "Bitte nachfolgend den Verzeichnispfad für das zu importierende ADtoPave Projekt auswählen! " & vbCrLf
                fm_hinweis.TextBox.Text = fm_hinweis.TextBox.Text & "Alle vorhandenen Daten im ausgewählten Verzeichnispfad werden gelöscht!"
            Case 2
                fm_hinweis.TextBox.Text = "Please select the folder for the import of the ADtoPave project! " & vbCrLf
                fm_hinweis.TextBox.Text = fm_hinweis.TextBox.Text & "All existing data in the selected folder will be deleted!"
        End Select
        fm_hinweis.Button_Abbrechen.Focus()                     'Fokus auf Abbrechen setzen
        fm_hinweis.ShowDialog()

        If (Not Prog_Abfrage = 1) Then                          'Ausgabe eines Hinweises bezogen auf den NB
            Exit Sub                                            'Funtionsende ohne weitere Verarbeitung
        End If

        temp_p_pfad = ""                                        'Pfad und Name übergeben (NAme hier als immer noch als Leer)

        'Dialogfeld festlegen: Verzeichnis auswählen und Dialogfeld anzeigen
        With temp_dialog_folder_unter_projekt_allg                                                         'Dialog: Verzeichnis auswählen
            .ShowDialog()                                                       'Dialog anzeigen
            If (.SelectedPath = "") Then
                Exit Sub                                                        'Bei Abbrechen: Funktion beenden
            End If
            temp_pfad = .SelectedPath                                               'Neuen Namen und Pfad festlegen
            temp_laenge = Len(temp_pfad)
            ' Same trimming as in the export, so a chosen "D:\" becomes "D:".
            If (Mid(temp_pfad, temp_laenge, 1) = "\") Then             'Falls das letzte Zeichen im Pfad ein Rückstrich ist dann wird dieser entfernt
                temp_pfad = Mid(temp_pfad, 1, temp_laenge - 1)
            End If
            temp_p_pfad = temp_pfad
        End With

        If (temp_p_pfad = "") Then
            Exit Sub
        End If
        ' The chosen folder is emptied below, so it must not hold the archive itself.
        If (Path.GetFullPath(temp_zipdatei_pfad).StartsWith(Path.GetFullPath(temp_p_pfad & Path.DirectorySeparatorChar))) Then
            Select Case Prog_SPN_index
                Case 1
                    MessageBox.Show("Die Importdatei liegt im ausgewählten Verzeichnis!")
                Case 2
                    MessageBox.Show("The import file lies in the selected folder!")
            End Select
            Exit Sub
        End If

        'Existieren Daten im Zielordner, falls ja müssen diese gelöscht werden.
        If (Not Directory.GetDirectories(temp_p_pfad).Length = 0 Or Not Directory.GetFiles(temp_p_pfad).Length = 0) Then
            Dim temp_pfad_dir() As String
            temp_pfad_dir = Directory.GetDirectories(temp_p_pfad)
            For Each temp_dir As String In temp_pfad_dir
                Directory.Delete(temp_dir, True)
            Next
            Dim temp_destination As New System.IO.DirectoryInfo(temp_p_pfad)
            Dim fi_fi As System.IO.FileInfo
            For Each fi_fi In temp_destination.GetFiles("*.*")
                ' Only top-level files remain at this point, since the subfolders are already
                ' gone.
                File.Delete(temp_p_pfad & "\" & fi_fi.Name)
            Next
        End If

        ' The source is the archive and the target is the emptied folder.
        Prog_Projekt_Copy(1) = temp_zipdatei_pfad                                    'Quellpfad für das Kopieren festlegen
        Prog_Projekt_Copy(2) = temp_p_pfad                                  'Zielpfad für das Kopieren festlegen

        'ProgressBar für das Kopieren der Pavementdateien
        Prog_Progress = 0                                                                                               'Prozentwert allgemein
        Select Case Prog_SPN_index
            Case 1
                fm_progbar.Text = "Projekt importieren"                                            'Titelaufschrift fm_progbar in Current Sprache durchführen
                fm_progbar.Label_ProgBar.Text = "Kopiervorgang läuft"                           'Labelname fm_progbar formen (Kopieren etc.) in Current Sprache
            Case 2
                fm_progbar.Text = "Import project"                                         'Titelaufschrift fm_progbar in Current Sprache
                fm_progbar.Label_ProgBar.Text = "copying is in progress"                       'Labelname fm_progbar formen (Kopieren etc.) in Current Sprache
        End Select
        fm_progbar.ProgBar.Style = ProgressBarStyle.Marquee                                                             'Art der Progressbar: Laufbalken
        fm_progbar.ProgBar.Value = Prog_Progress                                                     'Progressbar füllgrad
        Prog_Abort = 0                                                                                                  'Abort: Funktionen Abbruch integrieren
        fm_progbar.Show()                                                                                               'Progress bar zeigen
        pv_thread = New Threading.Thread(AddressOf PV_ZIP_extract)
        pv_thread.IsBackground = True
        pv_thread.Start()                                                                                               'Starten
        Do                                                                                                              'Progressbar wird in Abhängigkeit vom Progress ausgelöst
            fm_progbar.ProgBar.Value = Prog_Progress
            My.Application.DoEvents()
            If (Prog_Abort = 1) Then
                pv_thread.Abort()
                Exit Sub
            End If
        Loop While (pv_thread.IsAlive)

        fm_progbar.Close()  'Progressbar schließen

        Dim temp_destination_kurz As New System.IO.DirectoryInfo(temp_p_pfad)
        Dim temp_fi As System.IO.FileInfo()

        ' Only the top level of the target folder is searched for a project file.
        temp_fi = temp_destination_kurz.GetFiles("*.ADP")

        Dim pv_ADP_Datei_Pfad_helf As String = ""
        Dim pv_fi_helf As System.IO.FileInfo
        ' With several project files, the last one enumerated is opened. With none, the path stays
        ' empty and PV_oeffnen opens nothing.
        For Each pv_fi_helf In temp_fi
            pv_ADP_Datei_Pfad_helf = temp_p_pfad & "\" & pv_fi_helf.Name
        Next

        ' Index 2 skips the file dialog and opens the given path, which also rechecks the licence.
        Call PV_oeffnen(2, pv_ADP_Datei_Pfad_helf)


    End Sub
End Module
