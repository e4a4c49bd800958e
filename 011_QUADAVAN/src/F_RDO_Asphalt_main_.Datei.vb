' Creates, saves, saves under a new name and opens asphalt dimensioning designs, each kept as a
' folder of its own under the project path's RDO subfolder. Creating and save-as take a name from
' the same dialog, scan the RDO subfolders for a .DIM file of that name and ask before replacing
' an existing folder; both end by calling the save routine. Saving writes the shared Prog_ arrays
' to text files through QUADAVAN_DV. Opening reads them back in a fixed order, stage by stage: the
' main file, rule set, material database, DTV data, input, calculation data, results and SpG
' results. Dialogs report their outcome through the shared Prog_Abfrage, where 1 means OK, so each
' routine sets it before showing a dialog.
Imports System.IO
Imports AD_0
Imports AD_DatVerw

Partial Public Class F_RDO_Asphalt_main_
    Inherits Form

    ''' <summary>
    ''' Takes a name, a material and three calculation options from the new-design dialog. When
    ''' Prog_Tool_Status is 1, it checks for a duplicate, recreates the design folder, opens the
    ''' material database and shows the rule-set selection. The design is then saved and the GUI
    ''' switched to the design view in every case that gets past the dialogs.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Datei_neu()
        Dim MDB_Nr As Integer
        Dim Mat_Name, RDO_RSO_Name As String
        Dim Ber_Para(2) As Integer
        Dim text_1 As String
        Dim X2 As Integer

        Dim Objekt_F_AD_H_Farbe As New F_AD_Hinweis_
        Dim Objekt_F_RDO_RSO_Datei_neu As New F_RDO_RSO_Datei_neu_

        ' Resetting to 0 means closing the dialog without a button counts as cancel; both 0 and 2
        ' abort before anything is touched.
        Prog_Abfrage = 0

        Objekt_F_RDO_RSO_Datei_neu.ShowDialog()

        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            Objekt_F_RDO_RSO_Datei_neu.Close()
            Exit Sub
        End If

        RDO_RSO_Name = Objekt_F_RDO_RSO_Datei_neu.TextBox_Name.Text
        Mat_Name = Objekt_F_RDO_RSO_Datei_neu.ComboBox_Mat.SelectedItem
        X2 = 0

        ' Combo indices are stored 1-based, so the first entry gives 1 and a box with no selection
        ' (index -1) gives 0.
        Ber_Para(0) = Objekt_F_RDO_RSO_Datei_neu.ComboBox_Ber_nach.SelectedIndex + 1
        Ber_Para(1) = Objekt_F_RDO_RSO_Datei_neu.ComboBox_Verf.SelectedIndex + 1
        Ber_Para(2) = Objekt_F_RDO_RSO_Datei_neu.ComboBox_BerMethode.SelectedIndex + 1

        Objekt_F_RDO_RSO_Datei_neu.Close()
        ' Only the direct subfolders of RDO are scanned. Each .DIM file name, minus its
        ' four-character extension, is compared with the entered name.
        If Prog_Tool_Status = 1 Then
            '   Überprüfung, ob Anlage mit dem gleichen Namen bereits existiert...
            text_1 = Prog_Projekt_Pfad & "RDO\"
            Dim folders As String() = Directory.GetDirectories(text_1)
            Dim Projekt_Info As New DirectoryInfo(text_1)
            Dim Dateien As FileInfo() = Projekt_Info.GetFiles("*.DIM")
            Dim text_3_L As Integer
            For Each folder As String In folders
                Dim TDIR As New DirectoryInfo(folder)
                For Each fil As FileInfo In TDIR.GetFiles("*.DIM")
                    text_3_L = Len(fil.Name)
                    ' Example: fil.Name "Strasse.DIM" has length 11, and Mid(name, 1, 7) gives
                    ' "Strasse", which matches a design named Strasse.
                    If Mid(fil.Name, 1, text_3_L - 4) = RDO_RSO_Name Then
                        X2 = 1
                    End If
                Next
            Next
        End If
        '   Falls eine Anlage mit dem gleichen Namen existiert fortsetzen...
        If X2 = 1 Then
            ' Reset to 0 so that only an OK in the warning dialog, which sets 1, lets the existing
            ' folder be replaced.
            Prog_Abfrage = 0
            Select Case Prog_SPN_index
                Case 1
                    ' Prog_SPN_index selects the language, 1 for German and 2 for English; any
                    ' other value leaves the warning text empty.
                    Objekt_F_AD_H_Farbe.TextBox.Text = "Die Datei " & RDO_RSO_Name & " existiert bereits!" & vbNewLine
                    Objekt_F_AD_H_Farbe.TextBox.Text = Objekt_F_AD_H_Farbe.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    Objekt_F_AD_H_Farbe.TextBox.Text = "The file " & RDO_RSO_Name & " already exists!" & vbNewLine
                    Objekt_F_AD_H_Farbe.TextBox.Text = Objekt_F_AD_H_Farbe.TextBox.Text & "With OK all data will be deleted!"
            End Select
            Objekt_F_AD_H_Farbe.ShowDialog()
            If Prog_Abfrage <> 1 Then Exit Sub
        End If

        If Prog_Tool_Status = 1 Then
            Prog_RDO_RSO_Name = RDO_RSO_Name
            '   Anlegen des Verzeichnisses der Anlage...
            text_1 = Prog_Projekt_Pfad & "RDO\" & Prog_RDO_RSO_Name & "\"
            ' The existing folder is deleted recursively with all its files before being
            ' recreated, which is the data loss the warning announces.
            If (Directory.Exists(text_1)) Then
                Directory.Delete(text_1, True)
            End If
            System.IO.Directory.CreateDirectory(text_1)
            ' The calculation options reach the shared Prog_Ber_Methode only after the user has
            ' confirmed; the save routine writes this array.
            Prog_Ber_Methode(0) = Ber_Para(0)
            Prog_Ber_Methode(1) = Ber_Para(1)
            Prog_Ber_Methode(2) = Ber_Para(2)
            '   Löschen der Objekte in Farbgruppenbox_Allgemein...
            QUADAVAN_Asphalt_GUI_loeschen()

            ' The material name is placed in Prog_Para_RDO_RSO(8) and read back from there after
            ' MDB_oeffnen. Element 8 is what the save writes and what opening later passes to
            ' MDB_oeffnen.
            MDB_Name = Mat_Name
            Prog_Para_RDO_RSO(8) = MDB_Name
            DALRODOR_DatV.MDB_oeffnen(1, Mat_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, MDB_Nr)
            MDB_Name = Prog_Para_RDO_RSO(8)
            Prog_RDO_RSO_Name = RDO_RSO_Name
            Main_txt_MDB.Text = MDB_Name
            Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name
            '   Einlesen des Regelwerks in Grafikgruppe1_Dim...
            Dim Form_RDO_Auswahl_RW As New F_RDO_Auswahl_RW_()
            Form_RDO_Auswahl_RW.ShowDialog()
            '   Folgende Werte könnten im Rahmen der MDB-Überarbeitung bzw. Ergänzung anders ermittelt werden..
            If Prog_Para_RDO_RSO(9) = 1 Then Main_TextBox_RDO_Version.Text = "RDO Asphalt 09"
            If Prog_Para_RDO_RSO(9) = 2 Then Main_TextBox_RDO_Version.Text = "RDO Asphalt 09/24"
        End If
        '   Anlegen der Datei...
        QUADAVAN_Asphalt_speichern()
        '   Anzeige der GUI auf Anlagen-Ansicht anpassen...
        QUADAVAN_Asphalt_GUI_Ansicht(1)
    End Sub
    '*****************************************************************************************
    Public Sub QUADAVAN_Asphalt_speichern()
        ' Writes the current design. With no design name it raises error 210 and stops. Otherwise
        ' it takes over the input data, then writes the main text file, the rule-set file and,
        ' when present, the variable DTV data. Fehler is passed to each writer, and the status
        ' text and confirmation appear only when it ends at zero or below.
        Dim Fehler As Integer
        Dim text_3 As String

        If Prog_RDO_RSO_Name = "" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        Else
            '   Übernehmen der Daten von Eingabe_Kta.vb...
            QUADAVAN_Asphalt_Eingangsdaten(1, Fehler)
            '   Einlesen der vorhandenen Daten aus dem Aufbau-Steuerfeld...
            Fehler = 0
            '   Speichern der Daten in Text RSO-Datei...
            QUADAVAN_DV.RDO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, Fehler)
            ' The rule-set parameters go to a separate file, which opening reads independently of
            ' the main file.
            QUADAVAN_DV.RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, Fehler, Prog_Ber_Methode)
            '   Schreiben der Dim-Dateien in das Projectverzeichnis....
            If Prog_DTV_variabel(0, 0) > 0 Then
                QUADAVAN_DV.RDO_A_txt_DTV_schreiben(Prog_RDO_RSO_Name, Prog_DTV_variabel, Prog_Ber_Methode, Fehler)
            End If
        End If
        ' A missing name exits above, so this message only follows the writers.
        If Fehler <= 0 Then
            text_3 = "Dimensionierung: " & Prog_RDO_RSO_Name & " angelegt!" & vbCrLf & vbCrLf
            Statusbox.Text = text_3
            MessageBox.Show("Daten gespeichert!")
        End If
    End Sub
    '********************************************************************************************
    Public Sub QUADAVAN_Asphalt_Datei_speichern_unter()
        ' Copies the current design folder to a folder named after the entered name. The copied
        ' files are renamed by replacing the old name prefix with the new name, except files whose
        ' last three characters are SDA. The new name then becomes the current design, and it is
        ' saved.
        Dim text_1, text_3 As String
        Dim X2, text_4, text_5, text_4_1 As Integer
        Dim text_2, X4 As String

        Dim Objekt_F_AD_H_Farbe As New F_AD_Hinweis_
        Dim Meine_Anlage As New F_RDO_RSO_Datei_neu_


        ' Save-as needs a loaded design; without a name, error 210 is raised and nothing else
        ' happens.
        If Prog_RDO_RSO_Name = "" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
        Else
            '   Eingabe des Namens der Anlage über Objekt F_RDO_RSO_Datei_neu_
            Prog_Abfrage = 10
            ' The same dialog as for a new design; anything but OK (1) afterwards means cancel,
            ' also the close box, which leaves the 10.
            Meine_Anlage.ShowDialog()
            '   Übernehmen des Namens des Projekts...
            If Prog_Abfrage <> 1 Then
                Meine_Anlage.Close()
            Else
                '   Fortsetzen nur, falls eingegebener Name der Anlage nicht gleich dem akutellen Dateinamen ist...
                text_2 = ""
                ' text_1 holds the new name entered in the dialog; the dialog is closed only after
                ' it is read.
                text_1 = Meine_Anlage.TextBox_Name.Text
                X2 = 0
                Meine_Anlage.Close()
                '   Ermitteln der emittelten Dateien aus Projektverzeichnis...
                text_3 = Prog_Projekt_Pfad & "RDO\"
                ' This is the same one-level duplicate scan as for a new design; X2 becomes 1 on
                ' any match.
                Dim folders As String() = Directory.GetDirectories(text_3)
                Dim Projekt_Info As New DirectoryInfo(text_3)
                Dim Dateien As FileInfo() = Projekt_Info.GetFiles("*.DIM")

                For Each folder As String In folders
                    Dim TDIR As New DirectoryInfo(folder)
                    For Each fil As FileInfo In TDIR.GetFiles("*.DIM")
                        text_4 = Len(fil.Name)
                        text_2 = Mid(fil.Name, 1, text_4 - 4)
                        If text_2 = text_1 Then X2 = 1
                    Next
                Next
                If X2 = 1 Then
                    '   Fortsetzen nur, falls eingegebener Name der Konstruktion gleich dem aktuellen dateinamen ist...
                    If text_1 = Prog_RDO_RSO_Name Then Exit Sub

                    ' Only OK (1) in the overwrite warning continues; any other outcome leaves
                    ' both folders untouched.
                    Prog_Abfrage = 0
                    Select Case Prog_SPN_index
                        Case 1
                            Objekt_F_AD_H_Farbe.TextBox.Text = "Die Datei " & text_1 & " existiert bereits!" & vbNewLine
                            Objekt_F_AD_H_Farbe.TextBox.Text = Objekt_F_AD_H_Farbe.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                        Case 2
                            Objekt_F_AD_H_Farbe.TextBox.Text = "The file " & text_1 & " already exists!" & vbNewLine
                            Objekt_F_AD_H_Farbe.TextBox.Text = Objekt_F_AD_H_Farbe.TextBox.Text & "With OK all data will be deleted!"
                    End Select
                    Objekt_F_AD_H_Farbe.ShowDialog()
                    If Prog_Abfrage <> 1 Then Exit Sub
                End If
                '   Festlegen des neuen Verzeichnisnamens der Anlage...
                X4 = Prog_Projekt_Pfad & "RDO\" & text_1 & "\"
                '   Festlegen der Altbezeichnung der Anlage...
                text_3 = Prog_Projekt_Pfad & "RDO\" & Prog_RDO_RSO_Name & "\"
                '   Löschen, falls Verzeichnis mit dem gleichen name bereits existiert...
                If (Directory.Exists(X4)) Then
                    Directory.Delete(X4, True)
                End If
                System.IO.Directory.CreateDirectory(X4)
                '   Kopieren des Anlagenordners...
                My.Computer.FileSystem.CopyDirectory(text_3, X4, True)
                '   Ermittlung der Länge des aktuellen Projektnamens...
                text_5 = Len(Prog_RDO_RSO_Name)
                '   Umbenennen der Dateien...
                For Each Datei As FileInfo In New DirectoryInfo(X4).GetFiles()
                    '   Übernahme des Dateinamens
                    Dim Now_File As String = Datei.Name
                    '   Ermittlung der Länge des Dateinamens
                    text_4_1 = Len(Now_File)
                    '   Ermittlung des Dateityps
                    Dim X3 As String = Mid(Now_File, text_4_1 - 2, 3)
                    '   Umbenennen falls keine SDA-Datei vorliegt...
                    If X3 <> "SDA" Then
                        ' RenameFile takes the full source path but only the new file name.
                        ' Example: old "Alt", new "Neu", file "Alt_Erg.txt" becomes "Neu" &
                        ' Mid(name, 4, 100) = "Neu_Erg.txt".
                        My.Computer.FileSystem.RenameFile(X4 & Now_File, text_1 & Mid(Now_File, text_5 + 1, 100))
                    End If
                Next
                ' With the new name current, the save call below writes the in-memory data into
                ' the new folder over the copied text files.
                Prog_RDO_RSO_Name = text_1
                '   Neubenennung der Anlage und Aktualisieren der GUI...
                Prog_RDO_RSO_Name = text_1
                Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name
                '   Speichern der Anlage...
                QUADAVAN_Asphalt_speichern()
            End If
        End If
    End Sub
    '********************************************************************************************
    Public Sub QUADAVAN_Asphalt_Datei_oeffnen(temp_index As Integer)
        ' With temp_index 1 the current design is reloaded by Prog_RDO_RSO_Name; with 0 the user
        ' picks one in the selection window. Every exit after the progress window appears goes
        ' through the label weiter, which restores the status box, zeroes the progress bar and
        ' closes the progress window.
        Dim text_1 As String = ""
        Dim text_2 As String = ""
        Dim x01, x02, x03 As Integer
        Dim Objekt_F_AD_ProgressBar As New F_AD_ProgressBar_

        If temp_index = 1 Then text_1 = Prog_RDO_RSO_Name
        If temp_index = 0 Then  '   Projektname ... durch Name aus Projektdatei-Auswahlfenster ersetzen...
            '   Projektdatei-Auswahlfenster aufrufen...
            Prog_Abfrage = 0
            text_1 = ""
            QUADAVAN_RSO_Allg.QUADAVAN_Datei_Auswahl_oeffnen(text_1, x02, x03)
            ' A cancelled selection or an empty name jumps straight to cleanup, leaving the
            ' current design and GUI untouched.
            If Prog_Abfrage <> 1 OrElse text_1 = "" Then GoTo weiter
            ' A selection returning 3 and 1 is not loaded here. Its name and both values are
            ' stored in Prog_Modul_Wechsel, element 0 is set to 1, and this form is closed;
            ' DoEvents lets the close be processed first.
            If x02 = 3 And x03 = 1 Then
                Prog_Modul_Wechsel(0) = 1
                Prog_Modul_Wechsel(1) = text_1
                Prog_Modul_Wechsel(2) = x02
                Prog_Modul_Wechsel(3) = x03
                Me.Close()
                Application.DoEvents()
                GoTo weiter
            End If
        End If
        '   Löschen der Objekte in Farbgruppenbox_1...
        QUADAVAN_Asphalt_GUI_loeschen()
        '   anzuzeigenden Eröffnungstext erzeugen und im Statusbox_Fenster anzeigen...
        Prog_txt_Statusbox = ""
        ' The GUI has already been cleared at this point, so a load that fails later leaves an
        ' empty view.
        Select Case Prog_SPN_index
            Case 1
                Prog_txt_Statusbox = "Datei wird geöffnet!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "Dateiname: " & text_1 & vbNewLine
            Case 2
                Prog_txt_Statusbox = "File will be opened!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "File name: " & text_1 & vbNewLine
        End Select
        Statusbox.Text = Prog_txt_Statusbox
        ' PeachPuff marks loading in progress; the cleanup at weiter sets WhiteSmoke again.
        Statusbox.BackColor = System.Drawing.Color.PeachPuff
        ProgressBar1.Value = 0
        Statusbox.Refresh()

        Objekt_F_AD_ProgressBar.Label_ProgBar.Text = "Datei wird geöffnet..."
        Objekt_F_AD_ProgressBar.ProgBar.Value = 0
        ' The progress window is shown non-modally, and DoEvents lets it paint before the blocking
        ' file reads start.
        Objekt_F_AD_ProgressBar.Show()
        Application.DoEvents()

        '   Lesen der Daten aus Textdateien...
        x01 = 0
        QUADAVAN_DV.RDO_A_Datei_Daten_einlesen(text_1, Prog_Aufbau, Prog_Ber_Methode, Prob_Mat_Diskr, Prob_SDicke_Diskr, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, x01)
        ' If the main file cannot be read, error 201 is raised, nothing further is loaded and
        ' Prog_RDO_RSO_Name keeps its old value.
        If x01 > 0 Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(201, Prog_SPN_index)
        Else
            QUADAVAN_DV.RDO_A_RGW_Datei_Daten_einlesen(text_1, Prog_Para_RDO_RSO, x01, Prog_Ber_Methode)
            ' A missing or faulty rule-set file is not fatal: Prog_Para_RDO_RSO(7) is set to 100
            ' and x01 is cleared so that loading continues.
            If x01 > 0 Then
                Prog_Para_RDO_RSO(7) = 100
                x01 = 0
            End If
            Objekt_F_AD_ProgressBar.ProgBar.Value = 30
            Objekt_F_AD_ProgressBar.ProgBar.Refresh()
            Application.DoEvents()
            '   Eintrag des Projekt_Pfades...
            Prog_RDO_RSO_Name = text_1
            Main_txt_Proj_akt.Text = text_1
            '   Liest die Kopfdaten des RDO-Projektes...
            DALRODOR_DatV.MDB_oeffnen(1, Prog_Para_RDO_RSO(8), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, x01)
            MDB_Name = Prog_Para_RDO_RSO(8)
            If x01 <= 0 Then
                '   Anzeige der Anlagenart...
                Main_txt_MDB.Text = MDB_Name
                ProgressBar1.Value = 30
                '   Lesen der beim letzten Speichern aktiven variablen Eingabedaten (DTV)...
                If Prog_Para_VB(1) = -1 Then
                    QUADAVAN_DV.RDO_A_txt_DTV_variabel_öffnen(text_1, Prog_DTV_variabel, Prog_Ber_Methode, x01)
                    If x01 > 0 Then
                        GoTo weiter
                    End If
                End If
                '   Lesen und Überprüfen der Eingabedaten anhand der Ramedata...
                QUADAVAN_Asphalt_Aufbau_laden(Me)
                QUADAVAN_Asphalt_NP_laden()
                '   Berechnung... lesen der Berechnungspunkte und Teilstückbereichsgrenzen...
                QUADAVAN_Asphalt_GUI_fuellen()
                QUADAVAN_DV.RDO_A_Berechnung_laden(text_1, Prog_Daten_Ber, Prog_Daten_Ber_HGT, Prog_BerPunkte, Prog_Para_BerOpt, x01)
                ' Missing calculation data is not fatal: a note is added to the status text and
                ' the view is still switched.
                If x01 > 0 Then
                    text_2 = "Keine Berechnungsdaten gefunden!"
                Else
                    '   Ergebnisse lesen, Berechnung und Formatierung Ergebnisübersicht...
                    ProgressBar1.Value = 75
                    QUADAVAN_DV.RDO_A_Ergebnis_laden(text_1, Prog_RDO_Erg, Prog_BerPunkte, x01)
                    ' Missing results clear check flags 8 and 9 and jump to cleanup, which skips
                    ' the loaded status text and the view switch.
                    If x01 > 0 Then
                        Prog_RDO_Pruef(8) = 0
                        Prog_RDO_Pruef(9) = 0
                        GoTo weiter
                    Else
                        '   Eintrag Erg in Eingabe_Pruefung
                        Prog_RDO_Pruef(8) = 1
                        '   Anpassung der Punkteauswahl-Combobox an Spaltenanzahl von Prog_BerPunkte...
                        If Prog_BerPunkte(0, 0) > 0 Then Combo_NP.SelectedIndex = 0
                        ' falls SpG_Erg... Liste aller berechneten SpG oder 0 falls keine gültigen SpG-Ergebnisse...
                        Dim X_2 As Integer
                        Dim X_1 As Double
                        ' X_2 and X_1 come from the SpG loader and go unchanged to the display;
                        ' flag 9 and the diagrams are set only when x01 is exactly 0.
                        QUADAVAN_DV.RDO_A_SpG_Erg_laden(text_1, Prog_SpG_Erg, X_2, X_1, x01)
                        If x01 = 0 Then
                            '   Einlesen der SpG-Daten enthalten, Verbauen und Formatieren der Diagramme im PR-Druckdiagramm...
                            Prog_RDO_Pruef(9) = 1
                            QUADAVAN_Asphalt_SpG_Darstellung(X_2, X_1)
                        End If
                    End If
                End If
                Prog_txt_Statusbox = "Dimensionierung: " & text_1 & " geladen!" & vbNewLine & text_2
                Statusbox.Text = Prog_txt_Statusbox
                QUADAVAN_Asphalt_GUI_Ansicht(1)
            End If
        End If
weiter:
        ' Reached by every path after the progress window appeared, including the early jumps.
        Statusbox.BackColor = System.Drawing.Color.WhiteSmoke
        ProgressBar1.Value = 0
        Statusbox.Refresh()
        Objekt_F_AD_ProgressBar.Close()
    End Sub
    '********************************************************************************************
End Class
