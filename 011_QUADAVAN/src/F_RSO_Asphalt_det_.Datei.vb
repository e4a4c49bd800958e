' Creates, saves, saves under a new name and opens the detailed asphalt dimensioning projects of
' this form. Each project lives in its own subfolder of the RDO folder under Prog_Projekt_Pfad.
' The new and save-as routines ask for a name through the same dialog and search the subfolders
' for a matching .DIM file. They ask before overwriting, rebuild the project folder and then hand
' off to the save routine. Dialog outcomes travel through the shared Prog_Abfrage value, and
' saving needs Prog_RDO_RSO_Name to be set. Opening reads the data files in a fixed order, loads
' the material database named in Prog_Para_RDO_RSO(8), fills the GUI and then loads stored
' calculation and result data.
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing
Imports System.IO
Imports System.Windows.Forms
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_3
Imports AD_DatVerw.DALRODOR_DatV
Imports AD_DatVerw.QUADAVAN_DV
Imports AD_Error
Imports AD_Error.E_RDO_RSO


Imports DALRODOR.MDB_Ausw_Allgemein
Imports AD_Modell.Mod_RDO_Allg

Partial Public Class F_RSO_Asphalt_det_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Starts a new project. It asks for a name, a material and three calculation choices, and
    ''' warns if the name is taken. With Prog_Tool_Status 2 it recreates an empty project folder,
    ''' then saves and shows view 1.
    ''' </summary>
    Sub AD_RSO_Asphalt_det_Datei_neu()

        Dim QUADAVAN_MDB_Index As Integer
        Dim RSO_Name As String
        Dim Material_alt As String
        Dim MDB_Name_RGW As String
        Dim Ordner_RDO As String
        Dim Verzeichnis() As String
        Dim DirInfo As DirectoryInfo
        Dim Files() As FileInfo
        Dim Dateity As String = ("*.DIM")
        Dim file1 As String
        Dim FileIndex As Integer
        Dim Dateiendung As String
        Dim length As Integer
        Dim F_AD_Hinweis As New AD_0.F_AD_Hinweis_
        Dim F_RDO_DAtei_Neu As New AD_DatVerw.F_RDO_RSO_Datei_neu_

        ' Holds the three calculation choices as 1-based codes until the dialog is closed and the
        ' name check has passed.
        Dim ber_m(2) As Integer

        ' Reset before the dialog, so a dialog closed without a choice leaves 0, which is handled
        ' like 2 below.
        Prog_Abfrage = 0
        F_RDO_DAtei_Neu.ShowDialog()

        If Prog_Abfrage = 0 Or Prog_Abfrage = 2 Then
            F_RDO_DAtei_Neu.Close()
            Exit Sub
        End If

        RSO_Name = F_RDO_DAtei_Neu.TextBox_Name.Text
        Material_alt = F_RDO_DAtei_Neu.ComboBox_Mat.SelectedItem
        FileIndex = 0

        ' SelectedIndex is 0-based, so the first entry becomes code 1; no selection (-1) gives 0.
        ber_m(0) = F_RDO_DAtei_Neu.ComboBox_Ber_nach.SelectedIndex + 1
        ber_m(1) = F_RDO_DAtei_Neu.ComboBox_Verf.SelectedIndex + 1
        ber_m(2) = F_RDO_DAtei_Neu.ComboBox_BerMethode.SelectedIndex + 1

        F_RDO_DAtei_Neu.Close()
        If Prog_Tool_Status = 2 Then
            Ordner_RDO = Prog_Projekt_Pfad & "RDO" & "\"
            Verzeichnis = Directory.GetDirectories(Ordner_RDO)
            DirInfo = New DirectoryInfo(Ordner_RDO)
            Files = DirInfo.GetFiles(Dateity)
            ' Only .DIM files inside the subfolders of the RDO folder are compared, because the
            ' listing of the RDO folder itself is replaced before it is read.
            For Each Unterordner In Verzeichnis
                DirInfo = New DirectoryInfo(Unterordner)
                Files = DirInfo.GetFiles(Dateity)
                For Each Datei In Files

                    file1 = Datei.Name
                    length = Len(file1)
                    ' Cuts off the four-character extension. For example, "Strasse1.DIM" (12
                    ' characters) gives "Strasse1", which is then compared with the requested
                    ' name.
                    Dateiendung = Mid$(file1, 1, length - 4)
                    If Dateiendung = RSO_Name Then
                        FileIndex = 1
                    End If
                Next
            Next
        End If

        If FileIndex = 1 Then
            Prog_Abfrage = 0
            ' Prog_SPN_index picks the language, 1 for German and 2 for English; any other value
            ' shows the warning with an empty text.
            Select Case Mod_0.Prog_SPN_index
                Case 1
                    F_AD_Hinweis.TextBox.Text = "Die Datei " + RSO_Name + " existiert bereits!" + vbNewLine
                    F_AD_Hinweis.TextBox.Text += "Mit OK werden sämtliche Daten überschrieben!"

                Case 2
                    F_AD_Hinweis.TextBox.Text = "The file " + RSO_Name + " already exists!" + vbNewLine
                    F_AD_Hinweis.TextBox.Text += "With OK all data will be deleted!"
            End Select
            F_AD_Hinweis.ShowDialog()
            ' Only a reply of 1 lets the existing project be overwritten.
            If Prog_Abfrage <> 1 Then
                Exit Sub
            End If
        End If

        If Prog_Tool_Status = 2 Then
            Prog_RDO_RSO_Name = RSO_Name
            Ordner_RDO = Prog_Projekt_Pfad & "RDO" & "\" & Prog_RDO_RSO_Name & "\"
            If Directory.Exists(Ordner_RDO) = True Then
                ' Removes the whole old project folder with all its files, so nothing from an
                ' earlier project of the same name is kept.
                Directory.Delete(Ordner_RDO, True)
            End If
            Directory.CreateDirectory(Ordner_RDO)

            Prog_Ber_Methode(0) = ber_m(0)
            Prog_Ber_Methode(1) = ber_m(1)
            Prog_Ber_Methode(2) = ber_m(2)

            AD_RSO_Asphalt_det_GUI_loeschen()

            MDB_Name = Material_alt
            MDB_Name_RGW = Material_alt

            MDB_Name_RGW = Material_alt
            ' The material name is parked in slot 8 before the database is opened, and MDB_Name is
            ' taken back from that slot afterwards. This keeps the slot, the display and the saved
            ' parameters in agreement.
            Prog_Para_RDO_RSO(8) = MDB_Name

            MDB_oeffnen(1, Material_alt, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, QUADAVAN_MDB_Index)
            MDB_Name = Prog_Para_RDO_RSO(8)

            Prog_RDO_RSO_Name = RSO_Name
            Main_txt_MDB.Text = MDB_Name
            Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name

            ' The version flag is fixed at 2, so only the E RSO Asphalt label can be set here.
            Prog_Para_RDO_RSO(9) = 2
            If Prog_Para_RDO_RSO(9) = 1 Then
                Main_TextBox_RDO_Version.Text = "RDO Asphalt 09"
            End If

            If Prog_Para_RDO_RSO(9) = 2 Then
                Main_TextBox_RDO_Version.Text = "E RSO Asphalt"
            End If

        End If

        ' Runs even when Prog_Tool_Status is not 2, and then writes under whatever name and
        ' settings are already current.
        AD_RSO_Asphalt_det_speichern()
        AD_RSO_Asphalt_det_GUI_Ansicht(1)

    End Sub

    Sub AD_RSO_Asphalt_det_speichern()
        Dim Abfrage As Integer

        ' Error 210 stops saving when no project is active, since the name is needed to build the
        ' file names.
        If Prog_RDO_RSO_Name = "" Then
            E_RDO_RSO_Error(210, Mod_0.Prog_SPN_index)
            Exit Sub
        End If

        AD_RSO_Asphalt_det_Eingangsdaten(1, Abfrage)
        ' The writers start from a clean status, so the value left by the input step does not
        ' block saving.
        Abfrage = 0
        RDO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB,
                                  Prog_Para_RDO_RSO, Abfrage)

        RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, Abfrage, Prog_Ber_Methode)
        'zus. variable
        If Prog_DTV_variabel(0, 0) > 0 Then
            ' The variable traffic file is written only when its first cell is positive.
            RDO_A_txt_DTV_schreiben(Prog_RDO_RSO_Name, Prog_DTV_variabel, Prog_Ber_Methode, Abfrage)
        End If

        ' All writers share one Abfrage value; a non-zero value after them suppresses both the
        ' status text and the confirmation message.
        If Abfrage > 0 Then
            Exit Sub
        End If

        Dim statustext As String

        statustext = "Dimensionierung: " + Prog_RDO_RSO_Name + " angelegt!" + vbNewLine + vbNewLine

        Statusbox.Text = statustext


        MessageBox.Show("Daten gespeichert!")

    End Sub

    ''' <summary>
    ''' Copies the current project to a new name. The folder is copied, the files are renamed to the
    ''' new prefix, the new name becomes current and the data are saved again into the copy.
    ''' </summary>
    Sub AD_RSO_Asphalt_det_Datei_speichern_unter()

        Dim QUADAVAN_Name_alt, QUADAVAN_Name_neu, Ordner_alt, Ordner_RDO, Ordner_neu, file, file_neu, file_endung As String
        Dim FileIndex, length, Abfrage, i3, index_RDO, Index_Loeschen As Integer

        Dim F_AD_Hinweis As New AD_0.F_AD_Hinweis_
        Dim F_RDO_DAtei_Neu As New AD_DatVerw.F_RDO_RSO_Datei_neu_

        If Prog_RDO_RSO_Name = "" Then
            E_RDO_RSO_Error(210, Mod_0.Prog_SPN_index)
            Exit Sub
        End If

        ' The same dialog is preset with 10 here rather than 0. Afterwards only OK (1) goes on;
        ' Cancel (2) and the close box, which leaves the 10, mean it was dismissed.
        Prog_Abfrage = 10
        F_RDO_DAtei_Neu.ShowDialog()
        If Prog_Abfrage <> 1 Then
            F_RDO_DAtei_Neu.Close()
            Exit Sub
        End If

        QUADAVAN_Name_alt = ""
        QUADAVAN_Name_neu = F_RDO_DAtei_Neu.TextBox_Name.Text
        FileIndex = 0
        F_RDO_DAtei_Neu.Close()
        Ordner_RDO = Prog_Projekt_Pfad & "RDO" & "\"
        Dim Verzeichnis() As String
        Verzeichnis = Directory.GetDirectories(Ordner_RDO)
        Dim Dateity As String = ("*.DIM")
        Dim DirInfo As New DirectoryInfo(Ordner_RDO)
        Dim Files() As FileInfo
        Files = DirInfo.GetFiles(Dateity)
        For Each Unterordner In Verzeichnis
            DirInfo = New DirectoryInfo(Unterordner)
            Files = DirInfo.GetFiles(Dateity)
            For Each Datei In Files

                index_RDO = 0
                file = Datei.Name
                length = Len(file)
                ' Same extension cut as in the new-project routine, giving the project name of
                ' each .DIM file.
                QUADAVAN_Name_alt = Mid$(file, 1, length - 4)
                If QUADAVAN_Name_alt = QUADAVAN_Name_neu Then
                    FileIndex = 1

                End If
            Next
        Next
        If FileIndex = 1 Then
            ' If the new name equals the current project name, the method ends at Weiter without
            ' copying or saving.
            If QUADAVAN_Name_neu = Prog_RDO_RSO_Name Then
                GoTo Weiter
            End If
            Prog_Abfrage = 0
            Select Case Mod_0.Prog_SPN_index
                Case 1
                    F_AD_Hinweis.TextBox.Text = "Die Datei " + QUADAVAN_Name_neu + " existiert bereits!" + vbNewLine
                    F_AD_Hinweis.TextBox.Text += "Mit OK werden sämtliche Daten überschrieben!"

                Case 2
                    F_AD_Hinweis.TextBox.Text = "The file " + QUADAVAN_Name_neu + " already exists!" + vbNewLine
                    F_AD_Hinweis.TextBox.Text += "With OK all data will be deleted!"
            End Select

            F_AD_Hinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then
                Exit Sub
            End If
        End If

        Ordner_neu = Prog_Projekt_Pfad & "RDO" & "\" & QUADAVAN_Name_neu & "\"

        Ordner_RDO = Prog_Projekt_Pfad & "RDO" & "\" & Prog_RDO_RSO_Name & "\"

        ' An existing target folder is removed first, so the copy starts from an empty folder and
        ' cannot leave stale files behind.
        If Directory.Exists(Ordner_neu) = True Then
            Directory.Delete(Ordner_neu, True)
        End If
        Directory.CreateDirectory(Ordner_neu)
        My.Computer.FileSystem.CopyDirectory(Ordner_RDO, Ordner_neu, True)
        ' The length of the old name gives the prefix that is stripped from each copied file name.
        length = Len(Prog_RDO_RSO_Name)
        Dim file_direktory As New DirectoryInfo(Ordner_neu)
        Dim Files_direktory() As FileInfo
        Files_direktory = file_direktory.GetFiles
        For Each file_1 In Files_direktory
            file = file_1.Name
            i3 = Len(file)
            file_endung = Mid(file, i3 - 2, 3)
            ' Files whose last three characters are "SDA" keep their names; all others are
            ' renamed.
            If file_endung <> "SDA" Then
                ' Takes the part after the old prefix, up to 100 characters. With old name "A1"
                ' and new name "B2", "A1_x.DIM" gives "_x.DIM" and becomes "B2_x.DIM". This relies
                ' on each file starting with the old name.
                file_neu = Mid(file, length + 1, 100)
                My.Computer.FileSystem.RenameFile(Ordner_neu & file, QUADAVAN_Name_neu & file_neu)
            End If

        Next

        Prog_RDO_RSO_Name = QUADAVAN_Name_neu
        Prog_RDO_RSO_Name = QUADAVAN_Name_neu
        Main_txt_Proj_akt.Text = Prog_RDO_RSO_Name

        ' Saving after the switch writes the current data into the renamed files of the new
        ' folder.
        AD_RSO_Asphalt_det_speichern()
Weiter:
    End Sub

    ''' <summary>
    ''' temp_index 1 reopens the current project by name, and 0 lets the user pick one. After the
    ''' picker, every exit passes Weiter, which resets the status box and progress display.
    ''' </summary>
    Sub AD_RSO_Asphalt_det_Datei_oeffnen(ByVal temp_index As Integer)

        Dim FileName_RDO As String
        Dim Abfrage As Integer
        Dim Modul_Neu, Neues_Projekt As Integer


        Dim F_BW_Progress As New AD_0.F_AD_ProgressBar_

        If temp_index = 1 Then
            FileName_RDO = Prog_RDO_RSO_Name
        End If

        If temp_index = 0 Then
            Prog_Abfrage = 0
            FileName_RDO = ""
            QUADAVAN_Datei_Auswahl_oeffnen(FileName_RDO, Modul_Neu, Neues_Projekt)

            If Prog_Abfrage <> 1 OrElse (FileName_RDO = "") Then
                GoTo Weiter
            End If

            ' A pick with module 2 and project flag 2 is not opened here. Instead, the flag, name,
            ' module and project flag are stored in Prog_Modul_Wechsel, and this form closes.
            If Modul_Neu = 2 And Neues_Projekt = 2 Then
                Prog_Modul_Wechsel(0) = 1
                Prog_Modul_Wechsel(1) = FileName_RDO
                Prog_Modul_Wechsel(2) = Modul_Neu
                Prog_Modul_Wechsel(3) = Neues_Projekt
                Me.Close()
                Application.DoEvents()
                GoTo Weiter
            End If

        End If

        AD_RSO_Asphalt_det_GUI_loeschen()
        Prog_txt_Statusbox = ""
        Select Case Mod_0.Prog_SPN_index
            Case 1
                Prog_txt_Statusbox = "Datei wird geöffnet!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "Dateiname: " & FileName_RDO & vbNewLine

            Case 2
                Prog_txt_Statusbox = "File will be opened!" & vbNewLine
                Prog_txt_Statusbox = Prog_txt_Statusbox & "File name: " & FileName_RDO & vbNewLine
        End Select

        Statusbox.Text = Prog_txt_Statusbox
        ' PeachPuff marks the status box as busy while loading; Weiter restores WhiteSmoke.
        Statusbox.BackColor = Drawing.Color.PeachPuff
        ProgressBar1.Value = 0
        Statusbox.Refresh()

        F_BW_Progress.Label_ProgBar.Text = "Datei wird geöffnet..."
        F_BW_Progress.ProgBar.Value = 0
        F_BW_Progress.Show()
        Application.DoEvents()

        Abfrage = 0
        'Laden
        RDO_A_Datei_Daten_einlesen(FileName_RDO, Prog_Aufbau, Prog_Ber_Methode, Prob_Mat_Diskr, Prob_SDicke_Diskr, Prog_BerPunkte, Prog_Para_KontaktSp,
                                   Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, Abfrage)

        ' The main data are required: if they cannot be read, error 201 is reported and the GUI
        ' stays cleared.
        If Abfrage > 0 Then
            E_RDO_RSO_Error(201, Mod_0.Prog_SPN_index)
            GoTo Weiter
        End If

        RDO_A_RGW_Datei_Daten_einlesen(FileName_RDO, Prog_Para_RDO_RSO, Abfrage, Prog_Ber_Methode)
        ' A failed RGW read is not fatal: slot 7 is set to 100 and loading continues with Abfrage
        ' reset.
        If Abfrage > 0 Then
            Prog_Para_RDO_RSO(7) = 100
            Abfrage = 0
        End If



        F_BW_Progress.ProgBar.Value = 30
        F_BW_Progress.ProgBar.Refresh()
        Application.DoEvents()
        Prog_RDO_RSO_Name = FileName_RDO
        Main_txt_Proj_akt.Text = FileName_RDO


        ' The material database is taken from slot 8, as just read from the project file.
        MDB_oeffnen(1, Prog_Para_RDO_RSO(8), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Abfrage)
        MDB_Name = Prog_Para_RDO_RSO(8)
        If Abfrage > 0 Then
            GoTo Weiter
        End If


        Main_txt_MDB.Text = MDB_Name
        ProgressBar1.Value = 30

        ' The variable traffic file is read only when Prog_Para_VB(1) is -1.
        If Prog_Para_VB(1) = -1 Then
            RDO_A_txt_DTV_variabel_öffnen(FileName_RDO, Prog_DTV_variabel, Prog_Ber_Methode, Abfrage)
            If Abfrage > 0 Then
                GoTo Weiter
            End If
        End If

        'übertragen

        AD_RSO_Asphalt_det_Aufbau_laden()
        AD_RSO_Asphalt_det_NP_laden()

        AD_RSO_Asphalt_det_GUI_fuellen()

        RDO_A_Berechnung_laden(FileName_RDO, Prog_Daten_Ber, Prog_Daten_Ber_HGT, Prog_BerPunkte, Prog_Para_BerOpt, Abfrage)


        ' Calculation data are optional; without them, result loading is skipped.
        If Abfrage > 0 Then
            Prog_txt_Statusbox = Prog_txt_Statusbox + "Keine Berechnungsdaten gefunden!"
        Else
            ProgressBar1.Value = 75

            'Ergebnis laden
            RDO_A_Ergebnis_laden(FileName_RDO, Prog_RDO_Erg, Prog_BerPunkte, Abfrage)
            ' Missing results clear check flags 8 and 9 and skip view 1; found results set flag 8
            ' to 1.
            If Abfrage > 0 Then
                Prog_RDO_Pruef(8) = 0
                Prog_RDO_Pruef(9) = 0
                GoTo Weiter
            End If
            Prog_RDO_Pruef(8) = 1


            ' The point selector is set to its first entry only when the first point field is
            ' positive.
            If Prog_BerPunkte(0, 0) > 0 Then
                Combo_NP.SelectedIndex = 0
            End If

        End If

        Prog_txt_Statusbox = "Substanzbewertung: " + FileName_RDO + " geladen!" + vbNewLine
        Statusbox.Text = Prog_txt_Statusbox

        AD_RSO_Asphalt_det_GUI_Ansicht(1)


' Common exit: restores the status colour, zeroes the progress bar and closes the progress form,
' even when the form was never shown.
Weiter:
        Statusbox.BackColor = Drawing.Color.WhiteSmoke
        ProgressBar1.Value = 0
        Statusbox.Refresh()
        F_BW_Progress.Close()

    End Sub


End Class
