' Reads and writes the plain-text files of the "Versuche" project folder: series files (.AWC),
' evaluation summaries (.AZF), and the two configuration tables (VA_PM_config.CFG and
' VA_PM_config_Zuordnung.CFG). Readers load each file through OpenFileFI into a 1-based line array
' and cut fields out of it, either at fixed character offsets after a label or by scanning for tab
' characters. Writers build the same lines in an array, each ending in CR/LF, and print them in
' order, so each writer's layout must match its reader's offsets. Results go into shared arrays
' (VA_AWG_config, VA_AWG_ZF_Erg, VA_PM_config, VA_PM_config_Zuordnung). VA_PM_config must be
' loaded before the assignment table, because the table reader takes its row count from
' VA_PM_config(0,0).
Imports AD_0
Imports AD_0.Mod_0
Imports AD_0.Mod_5
Imports AD_0.Func_2
Imports AD_1.Mod_1
Imports AD_Print.ADPrint
Imports AD_0.Func_3
Imports AD_DatVerw.ADDatVerw
Imports AD_Error.E_VA
Imports AD_Grafik

Public Class SELMEVO_DatV
    '*********************************** AWG Konfiguartion einlesen und darstellen ***************************************************************************
    Public Shared Sub SELMEVO_AWG_Auswahl_erstellen(ByRef temp_AWG_Auswahl As Object(,), ByRef temp_Error As Integer)

        Dim Pfad As String
        Dim Ord As Integer
        Dim txt_file As Long
        Dim Dat_txt_Rumpf As String
        Dim cou As Integer
        Dim Dat_txt_KopfDat(1) As String
        Dim FileArray() As String
        Dim gFileArray() As String
        Dim Dat_Name As String
        Dim B_fert As String
        Dim MB_fert As String
        Dim B_soll As String

        Pfad = Prog_Projekt_Pfad & "Versuche\"

        Dim FileEntries As String() = System.IO.Directory.GetDirectories(Pfad)
        Dim theDirectory As New IO.DirectoryInfo(Pfad)

        Dim VA_AWG_File_entries() As System.IO.FileInfo = theDirectory.GetFiles(" * .AWC")

        'Anzahl 
        cou = 0
        ' First pass only counts the files, so the array can be sized once before the second pass
        ' fills it.
        For Each element As String In FileEntries
            cou = cou + New IO.DirectoryInfo(element).GetFiles("*.AWC").Length
        Next
        ' Rows 0..cou are allocated. Row 0 carries the count, so data rows are 1-based.
        ReDim temp_AWG_Auswahl(cou, 4)
        cou = 0
        For Each element As String In FileEntries

            Dim aFolder As New IO.DirectoryInfo(element)
            Dim VA_AWG_File_entrie() As IO.FileInfo = aFolder.GetFiles("*.AWC")
            For Each element2 As System.IO.FileInfo In VA_AWG_File_entrie
                cou = cou + 1
                Ord = Len(element2.Name)
                ' Strips the four-character extension, e.g. "Serie1.AWC" (length 10) gives Mid(1,
                ' 6) = "Serie1".
                Dat_Name = Mid(element2.Name, 1, Ord - 4)
                Dat_txt_Rumpf = element & "\" & Dat_Name & ".AWC"
                ' Reset per file, so one unreadable file does not mark the rest as failed. Its row
                ' stays empty, but it is still included in the count.
                temp_Error = 0
                OpenFileFI(Dat_txt_Rumpf, txt_file, Dat_txt_KopfDat, temp_Error)
                If temp_Error <= 0 Then
                    ' "Auswertungsserie: " is 18 characters long, so the name starts at character
                    ' 19, as written by VA_AWG_txt_speichern.
                    temp_AWG_Auswahl(cou, 1) = Mid(Dat_txt_KopfDat(2), 19, 40)
                    ' "Index :" is 7 characters long, so each index value starts at character 8.
                    temp_AWG_Auswahl(cou, 2) = Str2Val(Mid(Dat_txt_KopfDat(5), 8, 30))
                    temp_AWG_Auswahl(cou, 3) = Str2Val(Mid(Dat_txt_KopfDat(7), 8, 30))
                    temp_AWG_Auswahl(cou, 4) = Str2Val(Mid(Dat_txt_KopfDat(9), 8, 30))
                End If
            Next
        Next
        temp_AWG_Auswahl(0, 0) = cou 'Schreiben im Array der Anzahl der vorhanden Dateien

    End Sub
    '**************************************************************************************************************************************
    '*********************************** AWG Konfiguartion einlesen und darstellen ***************************************************************************
    Public Shared Sub VA_AWG_txt_einlesen(ByVal temp_AWG_name As String, ByRef temp_Error As Integer)
        ' Loads one series file into the shared VA_AWG_config. Row 0 holds the name and the
        ' status. Rows 1 to 4 hold a label in column 1 and an index in column 2. The offsets match
        ' the labels written by VA_AWG_txt_speichern.
        Dim Dat_txt_Rumpf As String
        Dim cou As Integer
        Dim Dat_txt_KopfDat(13) As String
        Dim txt_file As Long

        ' Any runtime error while cutting the fields, for example on a file with fewer than 13
        ' lines, jumps to L0.
        On Error GoTo L0

        Dat_txt_Rumpf = Prog_Projekt_Pfad & "Versuche\" & temp_AWG_name & "\" & temp_AWG_name & ".AWC"
        temp_Error = 0
        OpenFileFI(Dat_txt_Rumpf, txt_file, Dat_txt_KopfDat, temp_Error)
        ' An open failure returns without touching VA_AWG_config, so the previous series stays
        ' loaded.
        If temp_Error > 0 Then
            Exit Sub
        End If

        VA_AWG_config(0, 0) = Mid(Dat_txt_KopfDat(2), 19, 40) 'Name AWT
        ' "Versuchsauswahl :" is 17 characters long, so the value starts at 18. The same rule
        ' gives 14, 15 and 19 for the next labels.
        VA_AWG_config(1, 1) = Mid(Dat_txt_KopfDat(4), 18, 40) 'Bezeichnung Versuchsauswahl
        VA_AWG_config(1, 2) = Str2Val(Mid(Dat_txt_KopfDat(5), 8, 30)) 'Index
        VA_AWG_config(2, 1) = Mid(Dat_txt_KopfDat(6), 14, 40) 'Bezeichnung Versuchsart
        VA_AWG_config(2, 2) = Str2Val(Mid(Dat_txt_KopfDat(7), 8, 30)) 'Index
        VA_AWG_config(3, 1) = Mid(Dat_txt_KopfDat(8), 15, 30) 'Bezeichnung Prüfkörper Geomatrie
        VA_AWG_config(3, 2) = Str2Val(Mid(Dat_txt_KopfDat(9), 8, 30)) 'Index
        VA_AWG_config(4, 1) = Mid(Dat_txt_KopfDat(10), 19, 40) 'Bezeichnung PM_Konfiguration
        VA_AWG_config(4, 2) = Str2Val(Mid(Dat_txt_KopfDat(11), 8, 30)) 'Index

        ' "VA Status :" is 11 characters long, so the status starts at character 12 and is read as
        ' up to 5 characters.
        VA_AWG_config(0, 1) = Str2Val(Mid(Dat_txt_KopfDat(13), 12, 5)) 'Status

        Exit Sub

L0:
        ' Reports error 301 and then flags failure to the caller.
        E_VA_Error(301, Prog_SPN_index)
        temp_Error = 1

    End Sub
    '**************************************************************************************************************************************
    '*********************************** AWG Konfiguartion speichern ***************************************************************************
    Public Shared Sub VA_AWG_txt_speichern(ByVal temp_index As Integer, ByVal temp_AWG_Bez As String)
        ' Writes VA_AWG_config as a 13-line .AWC file named after the series, inside its own
        ' folder. The series name comes from temp_AWG_Bez, not from VA_AWG_config(0,0).
        Dim Dat_txt_Rumpf As String
        Dim cou As Integer
        Dim Dat_txt_KopfDat(13) As String
        Dim txt_file As Integer


        Dat_txt_KopfDat(1) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        Dat_txt_KopfDat(2) = "Auswertungsserie: " & temp_AWG_Bez & System.Environment.NewLine
        Dat_txt_KopfDat(3) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        ' Each label is followed directly by its value with no padding. The reader's fixed start
        ' offsets rely on this.
        Dat_txt_KopfDat(4) = "Versuchsauswahl :" & VA_AWG_config(1, 1) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(5) = "Index :" & VA_AWG_config(1, 2) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(6) = "Versuchsart :" & VA_AWG_config(2, 1) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(7) = "Index :" & VA_AWG_config(2, 2) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(8) = "PK Geometrie :" & VA_AWG_config(3, 1) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(9) = "Index :" & VA_AWG_config(3, 2) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(10) = "PM Konfiguration :" & VA_AWG_config(4, 1) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(11) = "Index :" & VA_AWG_config(4, 2) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(12) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        Dat_txt_KopfDat(13) = "VA Status :" & VA_AWG_config(0, 1) & Chr(13) & Chr(10)

        ' Index 0 replaces the whole series folder. The recursive delete also removes any other
        ' files in it, such as the .AZF summary. Other index values only overwrite the .AWC, so
        ' the folder must already exist.
        If temp_index = 0 Then
            Dim Pfad_Gesamt As String

            Pfad_Gesamt = Prog_Projekt_Pfad & "Versuche\" & temp_AWG_Bez & "\"

            If System.IO.Directory.Exists(Pfad_Gesamt) Then
                System.IO.Directory.Delete(Pfad_Gesamt, True)
            End If

            If Not System.IO.Directory.Exists(Pfad_Gesamt) Then
                System.IO.Directory.CreateDirectory(Pfad_Gesamt)
            End If

        End If

        Dat_txt_Rumpf = Prog_Projekt_Pfad & "Versuche\" & temp_AWG_Bez & "\" & temp_AWG_Bez & ".AWC"
        txt_file = FreeFile()
        'Datei öffnen 
        FileOpen(txt_file, Dat_txt_Rumpf, OpenMode.Output)

        For cou = 1 To 13
            ' Print adds no line break of its own, so the CR/LF inside each element ends the line.
            Print(txt_file, Dat_txt_KopfDat(cou))
        Next cou

        FileClose(txt_file)

    End Sub
    '**************************************************************************************************************************************
    Public Shared Sub VA_AWT_ZF_oeffnen(ByVal temp_Dat_Pfad As String, ByRef temp_VA_AWG_ZF_Erg As Object(,), ByRef temp_Error As Integer)
        ' Reads a tab-separated .AZF summary into a table. Row 0 holds the data row count in
        ' column 1 and the column count in column 2. Rows 1 and 2 hold the two header lines, and
        ' rows 3 onward hold the data lines.
        Dim txt_file As Long
        Dim Dat_txt_KopfDat(1) As String
        Dim cou_Para As Integer
        Dim cou_Big As Integer
        Dim temp_x As String
        Dim temp_y As Integer
        Dim temp_x_Start As Integer
        Dim temp_x_Anfang As Integer
        'temp_VA_AWG_ZF_Erg (aw,0) Textzeilen; (aw,1) = Wert max. Anzahl Zeilen;(aw,2) = Wert max. Anzahl Parameter
        ReDim temp_VA_AWG_ZF_Erg(1, 2)

        temp_VA_AWG_ZF_Erg(0, 1) = 0
        temp_VA_AWG_ZF_Erg(0, 2) = 0

        temp_Error = 0

        OpenFileFI(temp_Dat_Pfad, txt_file, Dat_txt_KopfDat, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If
        Dim temp_max_para As Integer
        Dim temp_max_zeilen As Integer
        ' "Anzahl Spalten: " is 16 characters and "Anzahl Zeilen: " is 15, hence starts 17 and 16.
        ' The column count is read as at most 3 digits.
        temp_max_para = Str2Val(Mid(Dat_txt_KopfDat(2), 17, 3))
        temp_max_zeilen = Str2Val(Mid(Dat_txt_KopfDat(3), 16, 10))

        ReDim temp_VA_AWG_ZF_Erg(temp_max_zeilen + 2, temp_max_para)

        temp_y = 4
        For cou_Para = 1 To 2
            temp_x = ""
            temp_y = temp_y + 1
            temp_x_Start = 1
            ' Finds the first tab character by character. The scan only stops on a tab, so every
            ' line must contain the expected tabs. For "ab<TAB>cd<TAB>ef", the loop ends with
            ' temp_x_Start = 4, and Mid(1, 4 - 2) gives "ab".
            Do Until temp_x = Chr(9)
                temp_x = Mid(Dat_txt_KopfDat(temp_y), temp_x_Start, 1)
                temp_x_Start = temp_x_Start + 1
            Loop
            temp_VA_AWG_ZF_Erg(cou_Para, 1) = Mid(Dat_txt_KopfDat(temp_y), 1, temp_x_Start - 2)

            If temp_max_para > 2 Then
                For cou_Big = 2 To (temp_max_para - 1)
                    temp_x_Anfang = temp_x_Start
                    temp_x = ""
                    Do Until temp_x = Chr(9)
                        temp_x = Mid(Dat_txt_KopfDat(temp_y), temp_x_Start, 1)
                        temp_x_Start = temp_x_Start + 1
                    Loop
                    ' Middle fields run from the char after the previous tab to before the next.
                    ' Continuing the example: Anfang = 4, the next tab leaves Start = 7, and the
                    ' length 7 - 4 - 1 = 2 gives "cd".
                    temp_VA_AWG_ZF_Erg(cou_Para, cou_Big) = Mid(Dat_txt_KopfDat(temp_y), temp_x_Anfang, (temp_x_Start - temp_x_Anfang - 1))
                Next
            End If

            ' The last field has no closing tab, so up to 15 characters after the final tab are
            ' taken. With only 2 columns, this directly follows the first field.
            temp_VA_AWG_ZF_Erg(cou_Para, temp_max_para) = Mid(Dat_txt_KopfDat(temp_y), temp_x_Start, 15)
        Next

        temp_y = temp_y + 1
        For cou_Big = 1 To temp_max_zeilen
            temp_x = ""
            temp_y = temp_y + 1
            temp_x_Start = 1
            Do Until temp_x = Chr(9)
                temp_x = Mid(Dat_txt_KopfDat(temp_y), temp_x_Start, 1)
                temp_x_Start = temp_x_Start + 1
            Loop
            temp_VA_AWG_ZF_Erg(cou_Big + 2, 1) = Mid(Dat_txt_KopfDat(temp_y), 1, temp_x_Start - 2)
            If temp_max_para > 2 Then
                For cou_Para = 2 To (temp_max_para - 1)
                    temp_x_Anfang = temp_x_Start
                    temp_x = ""
                    Do Until temp_x = Chr(9)
                        temp_x = Mid(Dat_txt_KopfDat(temp_y), temp_x_Start, 1)
                        temp_x_Start = temp_x_Start + 1
                    Loop
                    temp_VA_AWG_ZF_Erg(cou_Big + 2, cou_Para) = Mid(Dat_txt_KopfDat(temp_y), temp_x_Anfang, (temp_x_Start - temp_x_Anfang - 1))
                Next
            End If

            temp_VA_AWG_ZF_Erg(cou_Big + 2, temp_max_para) = Mid(Dat_txt_KopfDat(temp_y), temp_x_Start, 15)
        Next
        temp_VA_AWG_ZF_Erg(0, 1) = temp_max_zeilen
        temp_VA_AWG_ZF_Erg(0, 2) = temp_max_para

    End Sub


    '******************************* Auswertungs-Zusammenfassung speichern *********************************************************
    Public Shared Sub VA_AWT_ZF_speichern(ByVal temp_Dat_Name As String)
        ' Writes the shared VA_AWG_ZF_Erg as an .AZF file in the series folder. It uses the same
        ' layout that VA_AWT_ZF_oeffnen reads, so the table must have its row 0 counts set.
        Dim cou_Para As Integer
        Dim cou_Big As Integer
        Dim Max_Para As Integer
        Dim Max_Zeilen As Integer
        Dim Dat_txt_KopfDat(13) As String
        Dim temp_string As String
        Dim txt_file As Integer
        Dim Dat_txt_Rumpf As String
        Dim cou_gesamt As Integer
        '**********************************
        Max_Para = VA_AWG_ZF_Erg(0, 2)
        Max_Zeilen = VA_AWG_ZF_Erg(0, 1)
        ' Slots for 4 header lines, 2 column header rows, 1 separator and Max_Zeilen data rows.
        ' For example, 3 data rows give elements 1 to 10.
        ReDim Dat_txt_KopfDat(4 + Max_Zeilen + 2 + 1)
        Dat_txt_KopfDat(1) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        Dat_txt_KopfDat(2) = "Anzahl Spalten: " & Max_Para & Chr(13) & Chr(10)
        Dat_txt_KopfDat(3) = "Anzahl Zeilen: " & Max_Zeilen & Chr(13) & Chr(10)
        Dat_txt_KopfDat(4) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        cou_gesamt = 4
        temp_string = ""
        For cou_Para = 1 To 2
            cou_gesamt = cou_gesamt + 1
            temp_string = VA_AWG_ZF_Erg(cou_Para, 1)
            ' Joins the columns with tabs. For Max_Para = 2 this loop is skipped, and only the
            ' first and last fields are written.
            For cou_Big = 2 To (Max_Para - 1)
                temp_string = temp_string & Chr(9) & VA_AWG_ZF_Erg(cou_Para, cou_Big)
            Next

            temp_string = temp_string & Chr(9) & VA_AWG_ZF_Erg(cou_Para, Max_Para) & Chr(13) & Chr(10)
            Dat_txt_KopfDat(cou_gesamt) = temp_string
        Next
        cou_gesamt = cou_gesamt + 1
        Dat_txt_KopfDat(cou_gesamt) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        For cou_Big = 1 To Max_Zeilen
            cou_gesamt = cou_gesamt + 1
            temp_string = VA_AWG_ZF_Erg(cou_Big + 2, 1)
            For cou_Para = 2 To (Max_Para - 1)
                temp_string = temp_string & Chr(9) & VA_AWG_ZF_Erg(cou_Big + 2, cou_Para)
            Next
            temp_string = temp_string & Chr(9) & VA_AWG_ZF_Erg(cou_Big + 2, Max_Para) & Chr(13) & Chr(10)

            Dat_txt_KopfDat(cou_gesamt) = temp_string


        Next

        ' The file goes into the series folder, so that folder must already exist, as created by
        ' VA_AWG_txt_speichern with index 0.
        Dat_txt_Rumpf = Prog_Projekt_Pfad & "Versuche\" & temp_Dat_Name & "\" & temp_Dat_Name & ".AZF"
        txt_file = FreeFile()
        'Datei öffnen 
        FileOpen(txt_file, Dat_txt_Rumpf, OpenMode.Output)

        For cou_Para = 1 To cou_gesamt
            Print(txt_file, Dat_txt_KopfDat(cou_Para))
        Next

        FileClose(txt_file)

    End Sub


    Public Shared Sub VA_MWD_Datei_txt_einlesen(ByRef temp_Name As String, ByRef temp_txt_Dat() As Object, ByRef temp_txt_KopfDat() As Object, ByRef temp_Error As Integer)


        ' Lets the user pick a measurement file. The choice of reader depends on the file type and
        ' on column 9 of the configuration row given by VA_PM_config(0,3). The loaded data and
        ' header lines are returned through the ByRef arrays.
        Dim OpenFileDialog = New OpenFileDialog
        Dim Dat_Ext As String
        Dim PK_index As Integer
        Dim Dat_PFad As String
        Dim Dat_Rumpf As String
        Dim F As F_AD_ProgressBar_
        Dim X_Dat_typ As String

        F = New F_AD_ProgressBar_()

        '*******************************************************************************************************************
        '07.06.2021 Pfad wird über das Öffnen einer Datei bestimmt
        Dat_Ext = ""
        With OpenFileDialog
            .Filter = "Messwertdatei (*.TXT;*.CSV;*.DAT;*.XLS;*.XLSM)|*.TXT;*.CSV;*.DAT;*.XLS;*.XLSM"
            .ShowDialog()
            If .FileName <> "" Then
                Dat_Ext = .FileName
            End If
        End With
        '*******************************************************************************************************************
        If Dat_Ext = "" Then
            temp_Error = 1
            Exit Sub
        End If

        Dat_PFad = ""
        Dat_Rumpf = ""
        X_Dat_typ = ""
        ' Splits the chosen full path. Only the type part is used below.
        PV_GetFilePath(Dat_Ext, Dat_PFad, Dat_Rumpf, X_Dat_typ)


        PK_index = VA_PM_config(0, 3)

        ' Prog_Abort = 0 keeps the VA_MWD_Status_Threat polling loop running until it is set back
        ' to 1.
        Prog_Abort = 0


        F.Label_ProgBar.Text = "Open file! Please wait!"
        ' Marquee style animates without a real percentage, so Value only sets a fixed look.
        F.ProgBar.Style = ProgressBarStyle.Marquee
        F.ProgBar.Value = 50
        F.Show()
        F.Refresh()

        ' Only the four listed spellings take the Excel path. Other case mixes such as "Xls" go to
        ' the text reader.
        If X_Dat_typ = "XLS" Or X_Dat_typ = "xls" Or X_Dat_typ = "XLSM" Or X_Dat_typ = "xlsm" Then
            OpenFileFI_XLS(1, VA_PM_config, Dat_Ext, temp_txt_Dat, temp_txt_KopfDat, temp_Error)
        Else
            ' Column 9 of the selected configuration chooses reader mode 1 or 2. Any other value
            ' reads nothing, and temp_Error keeps its incoming value.
            If VA_PM_config(PK_index, 9) = 0 Then
                OpenFileFI_MWD(1, VA_PM_config, Dat_Ext, temp_txt_Dat, temp_txt_KopfDat, temp_Error)
            End If

            If VA_PM_config(PK_index, 9) = 1 Then
                OpenFileFI_MWD(2, VA_PM_config, Dat_Ext, temp_txt_Dat, temp_txt_KopfDat, temp_Error)
            End If

        End If

        F.Close()
        ' Set unconditionally, so a polling status form closes whether or not the read failed.
        Prog_Abort = 1
        If temp_Error <> 0 Then
            Prog_Abort = 1

        End If

        If Prog_Fehlerverfolgung = 1 Then
        End If

    End Sub
    ''' <summary>
    ''' Shows a marquee progress form and repaints it every 100 ms until Prog_Abort becomes nonzero.
    ''' Other code must change Prog_Abort, or this loop never ends.
    ''' </summary>
    Public Shared Sub VA_MWD_Status_Threat()
        Dim F As F_AD_ProgressBar_

        F = New F_AD_ProgressBar_()

        F.Label_ProgBar.Text = "Open file! Please wait!"
        F.ProgBar.Style = ProgressBarStyle.Marquee
        F.ProgBar.Value = 50
        F.Show()
        F.Refresh()

        Do
            F.Refresh()
            System.Threading.Thread.Sleep(100)

        Loop While Prog_Abort = 0

        F.Close()
    End Sub
    '***************************** Konfigurationsdatei Versuche einlesen **********************************************************************************************
    Public Shared Sub VA_config_oeffnen(ByVal temp_index As Integer, ByRef temp_Error As Integer)
        ' Loads the configuration table into VA_PM_config. Index 1 reads the copy under the
        ' application data path, and index 2 reads the project copy. Row 0, column 0 holds the
        ' count, and rows 1..count hold 11 fields each.
        Dim cou_liz As Integer
        Dim Dat_txt_KopfDat(1) As String
        Dim Ord As Integer
        Dim Daten_fert As String
        Dim NZ As Integer
        Dim txt_file As Long
        Dim Datei_Pfad As String
        Dim Anfang As Integer
        Dim Zeichen As String
        Dim temp_confignr As Integer
        Dim temp_Datei As Integer
        Dim temp_Pfad As String

        Datei_Pfad = ""

        If temp_index = 1 Then
            Datei_Pfad = Prog_AppDataPfad_global(2) & "\" & "PM_Konfiguration\" & "VA_PM_config.CFG"
        End If

        If temp_index = 2 Then
            Datei_Pfad = Prog_Projekt_Pfad & "Versuche\" & "VA_PM_config.CFG"
        End If

        temp_Error = 0
        OpenFileFI(Datei_Pfad, txt_file, Dat_txt_KopfDat, temp_Error)

        If temp_Error > 0 Then
            Exit Sub
        End If
        Dim Konfi_Name_ref_Anzahl As Integer
        Daten_fert = Dat_txt_KopfDat(4)
        ' "Anzahl Konfigurationen: " is 24 characters long, so the count starts at character 25.
        Konfi_Name_ref_Anzahl = Str2Val(Mid(Daten_fert, 25, 10))
        ' ReDim without Preserve clears the whole table, including other row-0 cells such as
        ' (0,3), which VA_MWD_Datei_txt_einlesen uses as the selected row.
        ReDim VA_PM_config(Konfi_Name_ref_Anzahl, 11)
        VA_PM_config(0, 0) = Konfi_Name_ref_Anzahl
        If Konfi_Name_ref_Anzahl > 0 Then
            temp_Datei = 7
            For temp_confignr = 1 To Konfi_Name_ref_Anzahl
                Daten_fert = ""
                temp_Datei = temp_Datei + 1
                cou_liz = 1
                Do Until Daten_fert = Chr(9)
                    Daten_fert = Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 1)
                    cou_liz = cou_liz + 1
                Loop

                ' Column 1, the label, is kept as text. Columns 2 to 11 are converted to numbers.
                VA_PM_config(temp_confignr, 1) = Mid(Dat_txt_KopfDat(temp_Datei), 1, (cou_liz - 2))
                For cou_liz4 = 2 To 10
                    Anfang = cou_liz
                    Daten_fert = ""
                    Do Until Daten_fert = Chr(9)
                        Daten_fert = Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 1)
                        cou_liz = cou_liz + 1
                    Loop
                    VA_PM_config(temp_confignr, cou_liz4) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), Anfang, (cou_liz - Anfang - 1)))
                Next
                ' The eleventh field follows the last tab and is read as up to 10 characters.
                VA_PM_config(temp_confignr, 11) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 10))
            Next

        End If

    End Sub

    Public Shared Sub VA_config_Zuord_oeffnen(ByVal temp_index As Integer, ByRef temp_Error As Integer)
        ' Loads the assignment table into VA_PM_config_Zuordnung, with two lines of 20 numeric
        ' fields per configuration. The third index (1 or 2) selects which line. VA_config_oeffnen
        ' must run first, because the row count is taken from VA_PM_config(0,0), not from this
        ' file.
        Dim cou_liz As Integer
        Dim Dat_txt_KopfDat(1) As String
        Dim Ord As Integer
        Dim Daten_fert As String
        Dim NZ As Integer
        Dim txt_file As Long
        Dim Datei_Pfad As String
        Dim Anfang As Integer
        Dim Zeichen As String
        Dim temp_confignr As Integer
        Dim temp_Datei As Integer
        Dim temp_Pfad As String


        Datei_Pfad = ""

        If temp_index = 1 Then
            Datei_Pfad = Prog_AppDataPfad_global(2) & "\" & "PM_Konfiguration\" & "VA_PM_config_Zuordnung.CFG"
        End If

        If temp_index = 2 Then
            Datei_Pfad = Prog_Projekt_Pfad & "Versuche\" & "VA_PM_config_Zuordnung.CFG"
        End If

        temp_Error = 0
        OpenFileFI(Datei_Pfad, txt_file, Dat_txt_KopfDat, temp_Error)

        If temp_Error > 0 Then
            Exit Sub
        End If
        Dim Konfi_Name_ref_Anzahl As Integer

        Konfi_Name_ref_Anzahl = VA_PM_config(0, 0)

        ' Unlike VA_PM_config, row 0 of this table is left empty.
        ReDim VA_PM_config_Zuordnung(Konfi_Name_ref_Anzahl, 20, 2)
        If Konfi_Name_ref_Anzahl > 0 Then
            temp_Datei = 7
            For temp_confignr = 1 To Konfi_Name_ref_Anzahl
                Daten_fert = ""
                temp_Datei = temp_Datei + 1
                cou_liz = 1
                Do Until Daten_fert = Chr(9)
                    Daten_fert = Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 1)
                    cou_liz = cou_liz + 1
                Loop

                VA_PM_config_Zuordnung(temp_confignr, 1, 1) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), 1, (cou_liz - 2)))
                For cou_liz4 = 2 To 19
                    Anfang = cou_liz
                    Daten_fert = ""
                    Do Until Daten_fert = Chr(9)
                        Daten_fert = Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 1)
                        cou_liz = cou_liz + 1
                    Loop
                    VA_PM_config_Zuordnung(temp_confignr, cou_liz4, 1) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), Anfang, (cou_liz - Anfang - 1)))
                Next
                VA_PM_config_Zuordnung(temp_confignr, 20, 1) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 10))

                Daten_fert = ""
                ' The second line of the pair fills the third index 2 with the same tab scan.
                temp_Datei = temp_Datei + 1
                cou_liz = 1
                Do Until Daten_fert = Chr(9)
                    Daten_fert = Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 1)
                    cou_liz = cou_liz + 1
                Loop

                VA_PM_config_Zuordnung(temp_confignr, 1, 2) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), 1, (cou_liz - 2)))
                For cou_liz4 = 2 To 19
                    Anfang = cou_liz
                    Daten_fert = ""
                    Do Until Daten_fert = Chr(9)
                        Daten_fert = Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 1)
                        cou_liz = cou_liz + 1
                    Loop
                    VA_PM_config_Zuordnung(temp_confignr, cou_liz4, 2) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), Anfang, (cou_liz - Anfang - 1)))
                Next
                VA_PM_config_Zuordnung(temp_confignr, 20, 2) = Str2Val(Mid(Dat_txt_KopfDat(temp_Datei), cou_liz, 10))
            Next

        End If

    End Sub
    '*****************************************************************************************************************************************
    Public Shared Sub VA_config_speichern(temp_index As Integer, ByRef temp_Error As Integer)
        ' Writes VA_PM_config in the layout VA_config_oeffnen reads. Index 1 or 2 picks the same
        ' target paths as the reader.
        Dim cou As Integer
        Dim Dat_txt_KopfDat(1) As String
        Dim Datei_Pfad As String
        Dim Einstellung As String
        Dim txt_file As Long
        Dim cou_gesamt As Integer
        '*********************************************************************************************************************************

        On Error GoTo L0


        Datei_Pfad = ""

        If temp_index = 1 Then
            Datei_Pfad = Prog_AppDataPfad_global(2) & "\" & "PM_Konfiguration\" & "VA_PM_config.CFG"
        End If

        If temp_index = 2 Then
            Datei_Pfad = Prog_Projekt_Pfad & "Versuche\" & "VA_PM_config.CFG"
        End If

        temp_Error = 0
        ' 7 header lines plus one line per configuration. For example, 3 configurations give
        ' elements 1 to 10.
        ReDim Dat_txt_KopfDat(7 + VA_PM_config(0, 0))
        Dat_txt_KopfDat(1) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        Dat_txt_KopfDat(2) = "Konfigurationsdatei" & Chr(13) & Chr(10)
        Dat_txt_KopfDat(3) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        Dat_txt_KopfDat(4) = "Anzahl Konfigurationen: " & VA_PM_config(0, 0) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(5) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        ' The column headings follow the order of columns 1 to 11.
        Dat_txt_KopfDat(6) = "Bezeichnung" & Chr(9) & "Trennzeichen" & Chr(9) & "Daten ab Zeile" & Chr(9) & "Anzahl Spalten" & Chr(9) & "Index Vert.-MS" & Chr(9) & "MB Vert.-MS" & Chr(9) & "Index Horiz.-MS" & Chr(9) & "MB Horiz.-MS" & Chr(9) & "PM Wille" & Chr(9) & "Index PK" & Chr(9) & "Index VD" & Chr(13) & Chr(10)
        Dat_txt_KopfDat(7) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        cou_gesamt = 7
        For cou = 1 To VA_PM_config(0, 0)
            Einstellung = VA_PM_config(cou, 1)
            For cou2 = 2 To 10
                Einstellung = Einstellung & Chr(9) & VA_PM_config(cou, cou2)
            Next
            Einstellung = Einstellung & Chr(9) & VA_PM_config(cou, 11) & Chr(13) & Chr(10)
            cou_gesamt = cou_gesamt + 1
            Dat_txt_KopfDat(cou_gesamt) = Einstellung
        Next
        txt_file = FreeFile()

        'Datei öffnen 
        FileOpen(txt_file, Datei_Pfad, OpenMode.Output)

        For cou = 1 To cou_gesamt
            Print(txt_file, Dat_txt_KopfDat(cou))
        Next

        FileClose(txt_file)
        Exit Sub
' txt_file stays 0 until FreeFile assigns a number, so an error before the file is opened skips
' FileClose.
L0:
        temp_Error = 1
        If txt_file <> 0 Then FileClose(txt_file)
    End Sub

    Public Shared Sub VA_config_Zuord_speichern(temp_index As Integer, ByRef temp_Error As Integer)
        ' Writes VA_PM_config_Zuordnung as two 20-field lines per configuration, in the layout
        ' VA_config_Zuord_oeffnen reads. The count comes from VA_PM_config(0,0).
        Dim cou As Integer
        Dim Dat_txt_KopfDat(1) As String
        Dim Datei_Pfad As String
        Dim Einstellung As String
        Dim txt_file As Long
        Dim cou_gesamt As Integer
        '*********************************************************************************************************************************

        On Error GoTo L0


        Datei_Pfad = ""

        If temp_index = 1 Then
            Datei_Pfad = Prog_AppDataPfad_global(2) & "\" & "PM_Konfiguration\" & "VA_PM_config_Zuordnung.CFG"
        End If

        If temp_index = 2 Then
            Datei_Pfad = Prog_Projekt_Pfad & "Versuche\" & "VA_PM_config_Zuordnung.CFG"
        End If

        temp_Error = 0
        ' 7 header lines plus two lines per configuration. For example, 3 configurations give
        ' elements 1 to 13.
        ReDim Dat_txt_KopfDat(7 + VA_PM_config(0, 0) * 2)
        Dat_txt_KopfDat(1) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        Dat_txt_KopfDat(2) = "Zuordnungsdatei" & Chr(13) & Chr(10)
        Dat_txt_KopfDat(3) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        Dat_txt_KopfDat(4) = "Anzahl Konfigurationen: " & VA_PM_config(0, 0) & Chr(13) & Chr(10)
        Dat_txt_KopfDat(5) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine

        ' Headings for the 20 fields: t, N, T, F, p, rad1 to rad9 and vert1 to vert6.
        Dat_txt_KopfDat(6) = "t [s]" & Chr(9) & "N [-]" & Chr(9) & "T [°C]" & Chr(9) & "F [N]" & Chr(9) & "p [bar]" & Chr(9) & "rad1 [mm]" & Chr(9) & "rad2 [mm]" & Chr(9) & "rad3 [mm]" & Chr(9) & "rad4 [mm]" & Chr(9) & "rad5 [mm]" & Chr(9) & "rad6 [mm]" & Chr(9) & "rad7 [mm]" & Chr(9) & "rad8 [mm]" & Chr(9) & "rad9 [mm]" & Chr(9) & "vert1 [mm]" & Chr(9) & "vert2 [mm]" & Chr(9) & "vert3 [mm]" & Chr(9) & "vert4 [mm]" & Chr(9) & "vert5 [mm]" & Chr(9) & "vert6 [mm]" & Chr(13) & Chr(10)

        Dat_txt_KopfDat(7) = "-----------------------------------------------------------------------------------------------------------------" & System.Environment.NewLine
        cou_gesamt = 7
        For cou = 1 To VA_PM_config(0, 0)
            Einstellung = VA_PM_config_Zuordnung(cou, 1, 1)
            For cou2 = 2 To 19
                Einstellung = Einstellung & Chr(9) & VA_PM_config_Zuordnung(cou, cou2, 1)
            Next
            Einstellung = Einstellung & Chr(9) & VA_PM_config_Zuordnung(cou, 20, 1) & Chr(13) & Chr(10)
            cou_gesamt = cou_gesamt + 1
            Dat_txt_KopfDat(cou_gesamt) = Einstellung
            ' The second line of each pair writes the third index 2, directly after the line for
            ' index 1.
            Einstellung = VA_PM_config_Zuordnung(cou, 1, 2)
            For cou2 = 2 To 19
                Einstellung = Einstellung & Chr(9) & VA_PM_config_Zuordnung(cou, cou2, 2)
            Next
            Einstellung = Einstellung & Chr(9) & VA_PM_config_Zuordnung(cou, 20, 2) & Chr(13) & Chr(10)
            cou_gesamt = cou_gesamt + 1
            Dat_txt_KopfDat(cou_gesamt) = Einstellung
        Next

        txt_file = FreeFile()

        'Datei öffnen 
        FileOpen(txt_file, Datei_Pfad, OpenMode.Output)

        For cou = 1 To cou_gesamt
            Print(txt_file, Dat_txt_KopfDat(cou))
        Next

        FileClose(txt_file)
        Exit Sub
L0:
        temp_Error = 1
        ' Closes the file only if FreeFile already assigned a number, so an error during opening
        ' or printing does not leave it open.
        If txt_file <> 0 Then FileClose(txt_file)
    End Sub
End Class
