Imports System.IO

''' <summary>
''' Drives the pages of F_ADtoPave_Installer: every step shows the panel of AD_globVar.AD_Inst_Index
''' in the language of AD_globVar.AD_SPN_index (1 German, 2 English).
''' </summary>
Module AD_Installation_Start

    '---------------------------------------------------------------------------------
    'Seite zeigen: nur das gewählte Panel ist sichtbar
    '---------------------------------------------------------------------------------
    Private Sub AD_Inst_Panel(temp_panel As Panel)
        ' Every child of Panel_OBF is treated as a page: the loop shows only the control that is
        ' the same object as temp_panel and hides all others, so at most one page is visible. A
        ' panel that is not a child of Panel_OBF leaves every page hidden.
        With F_ADtoPave_Installer
            For Each temp_ctl As Control In .Panel_OBF.Controls
                temp_ctl.Visible = (temp_ctl Is temp_panel)
            Next
        End With
    End Sub

    '---------------------------------------------------------------------------------
    'Texte der Navigation
    '---------------------------------------------------------------------------------
    Private Sub AD_Inst_Navigation()
        With F_ADtoPave_Installer
            ' Only the values 1 and 2 are handled; with any other AD_SPN_index the three buttons
            ' keep whatever text they had, and the same holds for every language Select in this
            ' module.
            Select Case AD_SPN_index
                Case 1
                    .Button_zurueck.Text = "zurück"
                    .Button_abbrechen.Text = "abbrechen"
                    .Button_weiter.Text = "weiter"
                Case 2
                    .Button_zurueck.Text = "back"
                    .Button_abbrechen.Text = "cancel"
                    .Button_weiter.Text = "next"
            End Select
        End With
    End Sub

    '---------------------------------------------------------------------------------
    'Startseite
    '---------------------------------------------------------------------------------
    Public Sub AD_Inst_Start()
        ' Resetting the index here lets both the first call and step 0 of AD_Inst_Abfolge land on
        ' the same page state.
        AD_Inst_Index = 0
        AD_Inst_Navigation()
        With F_ADtoPave_Installer
            AD_Inst_Panel(.Panel_Start)
            Select Case AD_SPN_index
                Case 1
                    .Label_Willkommen.Text = "Willkommen zur Installation von ADtoPave"
                Case 2
                    .Label_Willkommen.Text = "Welcome to the installation of ADtoPave"
            End Select
            ' The start page has nothing to go back to, so back is disabled and next is enabled.
            .Button_zurueck.Enabled = False
            .Button_weiter.Enabled = True
        End With
    End Sub

    '---------------------------------------------------------------------------------
    'Abfolge der Seiten nach AD_Inst_Index
    '---------------------------------------------------------------------------------
    Public Sub AD_Inst_Abfolge()
        AD_Inst_Navigation()
        With F_ADtoPave_Installer
            ' Both buttons are enabled first as defaults, and each page below disables only what
            ' it needs. A page that says nothing about a button leaves it usable.
            .Button_zurueck.Enabled = True
            .Button_weiter.Enabled = True
            ' The known indices are 0 start, 1 choice of installation type, 2 terms of use, 3
            ' folder and licence, 10 update folder, 20 USB drive, 4/11/21/50 the ready page and 51
            ' copying. Any other index changes only the button texts and the defaults above, and
            ' the previous page stays shown.
            Select Case AD_Inst_Index
                Case 0
                    ' AD_Inst_Start sets the index to 0 again and disables back, overriding the
                    ' default set above.
                    AD_Inst_Start()
                Case 1          'Auswahl der Installationsart
                    AD_Inst_Panel(.Panel_Auswahl)
                    ' Back is disabled on the choice page, so the start page cannot be reached
                    ' again from here.
                    .Button_zurueck.Enabled = False
                    Select Case AD_SPN_index
                        Case 1
                            .Label_Inst1.Text = "Erstinstallation von ADtoPave ausführen"
                            .TextBox_Inst2.Text = "Update einer breits installierten ADtoPave Version durchführen. Es werden sämtliche Programmdateien durch die neue Version ersetzt."
                            .TextBox_Inst3.Text = "Update eines vorhandenen USB-Sticks durchführen. Es werden sämtliche Programmdateien auf dem USB-Stick durch die neue Version ersetzt. Die Lizensierungsdaten auf dem USB-Stick bleiben erhalten."
                            .Radio_Installation.Text = "Installation"
                            .Radio_Update.Text = "Update"
                            .Radio_Stick.Text = "Update USB-Stick"
                        Case 2
                            .Label_Inst1.Text = "Run the first installation of ADtoPave"
                            .TextBox_Inst2.Text = "Update an installed version of ADtoPave. All program files are replaced by the new version."
                            .TextBox_Inst3.Text = "Update an existing USB stick. All program files on the USB stick are replaced by the new version. The licence data on the USB stick are kept."
                            .Radio_Installation.Text = "Installation"
                            .Radio_Update.Text = "Update"
                            .Radio_Stick.Text = "Update USB stick"
                    End Select
                Case 2          'Nutzungsbedingungen: weiter erst nach Zustimmung
                    AD_Inst_Panel(.Panel_Inst1)
                    ' Next follows the accept option as it stands when the page is shown; with
                    ' decline chosen, or neither option, the user cannot move on from this page.
                    .Button_weiter.Enabled = .Radio_Liz_ja.Checked
                    Select Case AD_SPN_index
                        Case 1
                            .Label_NB.Text = "Nutzungsbedingungen"
                            .Radio_Liz_ja.Text = "Ich akzeptiere die Nutzungsbedingungen."
                            .Radio_Liz_nein.Text = "Ich lehne die Nutzungsbedingungen ab."
                        Case 2
                            .Label_NB.Text = "Terms of use"
                            .Radio_Liz_ja.Text = "I accept the terms of use."
                            .Radio_Liz_nein.Text = "I do not accept the terms of use."
                    End Select
                Case 3          'Verzeichnis und Lizensierung: weiter erst nach geprüftem Key
                    AD_Inst_Panel(.Panel_Inst2)
                    ' pruef_key = 1 marks a checked licence key; with any other value the OK label
                    ' stays hidden and next stays disabled.
                    .Label_Liz_pruef_OK.Visible = (pruef_key = 1)
                    .Button_weiter.Enabled = (pruef_key = 1)
                    Select Case AD_SPN_index
                        Case 1
                            .Label_Inst_Verzeichnis.Text = "Installationsverzeichnis:"
                            .Button_Inst_Verzeichnis.Text = "ändern..."
                            .Label_Lizensierung.Text = "Lizensierung:"
                            .Label_lizKey.Text = "Lizenz-Key:"
                            .Button_Liz_pruef.Text = "Key prüfen..."
                        Case 2
                            .Label_Inst_Verzeichnis.Text = "Installation folder:"
                            .Button_Inst_Verzeichnis.Text = "change..."
                            .Label_Lizensierung.Text = "Licensing:"
                            .Label_lizKey.Text = "Licence key:"
                            .Button_Liz_pruef.Text = "check key..."
                    End Select
                Case 10         'Update: Verzeichnis der vorhandenen Version
                    AD_Inst_Panel(.Panel_Update)
                    Select Case AD_SPN_index
                        Case 1
                            .Label_InstVerzUn.Text = "Installationsverzeichnis:"
                            .Button_Update_Verzeichnis.Text = "ändern..."
                        Case 2
                            .Label_InstVerzUn.Text = "Installation folder:"
                            .Button_Update_Verzeichnis.Text = "change..."
                    End Select
                Case 20         'Update USB-Stick: Laufwerk des Sticks
                    AD_Inst_Panel(.Panel_Update_USB)
                    Select Case AD_SPN_index
                        Case 1
                            .Label_LW_USB.Text = "USB-Stick gefunden in Laufwerk:"
                            .Button_USBsuchen.Text = "suchen..."
                        Case 2
                            .Label_LW_USB.Text = "USB stick found in drive:"
                            .Button_USBsuchen.Text = "search..."
                    End Select
                ' The three routes (installation 4, update 11, USB stick 21) and a repeated visit
                ' to 50 all end on the same ready page.
                Case 4, 11, 21, 50  'gewähltes Verzeichnis übernehmen; weiter startet das Kopieren
                    ' Each route takes its path from its own text box. For 50 no case matches, so
                    ' AD_Inst_Pfad keeps the path chosen before.
                    Select Case AD_Inst_Index
                        Case 4
                            AD_Inst_Pfad = .TextBox_Inst_Verzeichnis.Text
                        Case 11
                            AD_Inst_Pfad = .TextBox_Update_Verzeichnis.Text
                        Case 21
                            AD_Inst_Pfad = .TextBox_USB_Laufwerk.Text
                    End Select
                    ' Folding 4, 11 and 21 into 50 gives one shared ready state, whatever route
                    ' led here; the copy itself runs only for index 51.
                    AD_Inst_Index = 50
                    AD_Inst_Panel(.Panel_Status)
                    .ProgressBar_Status.Value = 0
                    .Button_zurueck.Enabled = False
                    ' An empty path, for example after AD_USB_suchen found no stick, keeps next
                    ' disabled, so no copy into an empty target can start.
                    .Button_weiter.Enabled = (AD_Inst_Pfad <> "")
                    Select Case AD_SPN_index
                        Case 1
                            .Label_Status.Text = "Bereit zur Installation in:" & vbCrLf & AD_Inst_Pfad & vbCrLf & "Mit -weiter- wird die Installation gestartet."
                        Case 2
                            .Label_Status.Text = "Ready to install into:" & vbCrLf & AD_Inst_Pfad & vbCrLf & "Press -next- to start the installation."
                    End Select
                Case 51         'Programmdateien in das gewählte Verzeichnis kopieren
                    AD_Inst_Panel(.Panel_Status)
                    .Button_zurueck.Enabled = False
                    ' Both buttons are disabled before the copy, because AD_Inst_kopieren calls
                    ' Application.DoEvents and clicks would otherwise be handled while files are
                    ' still being copied.
                    .Button_weiter.Enabled = False
                    Select Case AD_SPN_index
                        Case 1
                            .Label_Status.Text = "Installation wird durchgeführt ! Bitte warten !"
                        Case 2
                            .Label_Status.Text = "Installation in progress ! Please wait !"
                    End Select
                    ' The copy runs synchronously on the UI thread. The end page below is reached
                    ' only after it returns, and an exception from a failed copy skips it.
                    AD_Inst_kopieren()
                    AD_Inst_Panel(.Panel_Ende)
                    Select Case AD_SPN_index
                        Case 1
                            .Label_Ende.Text = "Installation erfolgreich abgeschlossen !"
                            ' Only the end page relabels the cancel button; a later call of
                            ' AD_Inst_Navigation would set its text back to cancel or abbrechen.
                            .Button_abbrechen.Text = "beenden"
                        Case 2
                            .Label_Ende.Text = "Installation completed successfully !"
                            .Button_abbrechen.Text = "finish"
                    End Select
            End Select
        End With
    End Sub

    '---------------------------------------------------------------------------------
    'Programmdateien (Ordner des Installers) in AD_Inst_Pfad kopieren
    '---------------------------------------------------------------------------------
    Private Sub AD_Inst_kopieren()
        ' The source is the installer's own start folder, searched with all subfolders, so
        ' everything placed next to the installer is copied.
        Dim temp_quelle As String = Application.StartupPath
        Dim temp_dateien = My.Computer.FileSystem.GetFiles(temp_quelle, FileIO.SearchOption.SearchAllSubDirectories)
        Dim temp_i As Integer = 0

        With F_ADtoPave_Installer
            .ProgressBar_Status.Value = 0
            For Each temp_datei As String In temp_dateien
                ' The target keeps the folder structure. For source C:\Inst and file
                ' C:\Inst\bin\a.dll, Substring leaves \bin\a.dll, TrimStart strips the separator
                ' to bin\a.dll, and Path.Combine gives AD_Inst_Pfad\bin\a.dll. Without the trim,
                ' Path.Combine would treat the rooted part as absolute and drop AD_Inst_Pfad. True
                ' overwrites existing files, so an update replaces them.
                My.Computer.FileSystem.CopyFile(temp_datei, Path.Combine(AD_Inst_Pfad, temp_datei.Substring(temp_quelle.Length).TrimStart(Path.DirectorySeparatorChar)), True)
                temp_i = temp_i + 1
                ' Progress is computed in floating point before CInt rounds it: after 3 of 12
                ' files, 100*3/12 gives 25, and the last file always gives 100. With no files the
                ' loop body never runs, so the division by Count never sees zero.
                .ProgressBar_Status.Value = CInt(100 * temp_i / temp_dateien.Count)
                ' DoEvents lets the form repaint the progress bar and the status label between
                ' files, since the copy otherwise blocks the UI thread.
                Application.DoEvents()
            Next
        End With
    End Sub

    '---------------------------------------------------------------------------------
    'Abbrechen: Installer schließen
    '---------------------------------------------------------------------------------
    Public Sub AD_Inst_abbrechen()
        ' Closing the form ends the installer from whatever page is shown; no index or path is
        ' reset here.
        F_ADtoPave_Installer.Close()
    End Sub

    '---------------------------------------------------------------------------------
    'Verzeichnis wählen: 1 Installation, 2 Update
    '---------------------------------------------------------------------------------
    Public Sub AD_Inst_Pfad_aendern(temp_index As Integer)
        Dim temp_dialog As New FolderBrowserDialog
        With F_ADtoPave_Installer
            Select Case temp_index
                Case 1
                    ' The dialog starts at the folder currently in the text box of the chosen
                    ' route. A temp_index other than 1 or 2 leaves the dialog at its default and
                    ' stores the result nowhere.
                    temp_dialog.SelectedPath = .TextBox_Inst_Verzeichnis.Text
                Case 2
                    temp_dialog.SelectedPath = .TextBox_Update_Verzeichnis.Text
            End Select
            ' Cancel or an empty selection returns early, so the text box keeps its previous
            ' folder.
            If (temp_dialog.ShowDialog() <> DialogResult.OK) Or (temp_dialog.SelectedPath = "") Then
                Exit Sub
            End If
            Select Case temp_index
                Case 1
                    .TextBox_Inst_Verzeichnis.Text = temp_dialog.SelectedPath
                Case 2
                    .TextBox_Update_Verzeichnis.Text = temp_dialog.SelectedPath
            End Select
        End With
    End Sub

    '---------------------------------------------------------------------------------
    'USB-Stick suchen: erstes Wechsellaufwerk
    '---------------------------------------------------------------------------------
    Public Sub AD_USB_suchen()
        For Each temp_lw As DriveInfo In DriveInfo.GetDrives()
            ' The first drive that is both removable and ready wins, for example the first of two
            ' sticks as listed by GetDrives. A removable drive without a medium is skipped because
            ' IsReady is false.
            If (temp_lw.DriveType = DriveType.Removable) And temp_lw.IsReady Then
                F_ADtoPave_Installer.TextBox_USB_Laufwerk.Text = temp_lw.RootDirectory.FullName
                Exit Sub
            End If
        Next
        ' Clearing the field when no drive matched leaves route 21 with an empty path, which keeps
        ' next disabled on the ready page.
        F_ADtoPave_Installer.TextBox_USB_Laufwerk.Text = ""             'kein USB-Stick gefunden
    End Sub

    '---------------------------------------------------------------------------------
    'Deinstallation: Seite in der gewählten Sprache
    '---------------------------------------------------------------------------------
    Public Sub AD_Uninstaller(temp_index As Integer)
        ' The navigation buttons get their texts in the current language before the uninstall page
        ' replaces whichever page was shown.
        AD_Inst_Navigation()
        With F_ADtoPave_Installer
            AD_Inst_Panel(.Panel_Uninst)
            Select Case AD_SPN_index
                Case 1
                    .Label11.Text = "gefundene Programm Version:"
                    .TextBox3.Text = "Soll die installierte Programm Version von ADtoPave von diesem Computer vollständig deinstalliert werden?  " & vbCrLf & vbCrLf & "Mit Fortsetzen des Uninstallers werden alle Programmkomponenten endgültig entfernt!"
                Case 2
                    .Label11.Text = "program version found:"
                    .TextBox3.Text = "Shall the installed version of ADtoPave be removed completely from this computer?  " & vbCrLf & vbCrLf & "Continuing the uninstaller removes all program components for good!"
            End Select
        End With
    End Sub

End Module
