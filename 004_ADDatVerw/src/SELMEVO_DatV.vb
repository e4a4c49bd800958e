' Reads and writes the plain-text files of evaluation series, each kept in its own folder under
' Prog_Projekt_Pfad & "Versuche\", plus the configuration files for measurement-file import. Each
' writer fills a 1-based string array whose elements end in vbNewLine, then prints it in order to
' a file opened with OpenMode.Output. The readers get the lines back through OpenFileFI and take
' values either at a fixed character position after a label or by scanning for tab separators.
' Line numbers and offsets are hard-wired on both sides, so a writer and its reader must always
' change together. Results pass through ByRef Object or Double matrices whose row 0 carries the
' counts, or through the shared VA_AWG_config, VA_PM_config and VA_PM_config_Zuordnung arrays, and
' most readers report failure by setting temp_Error to 1.
Option Strict Off
Option Explicit On

Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports System.Windows.Forms
Imports System.IO
Imports AD_0.Mod_5
Imports System.Math
Imports AD_Error

''' <summary>
''' All members are Shared subs and the class has no fields. State moves through ByRef arguments and
''' through module-level values from the imported modules, such as Prog_Projekt_Pfad, VA_AWG_config,
''' VA_AWG_ZF_Erg, VA_MWD_Daten and VA_PM_config. Option Strict Off lets Object cells, Double counts
''' and strings convert into each other implicitly throughout.
''' </summary>
Public Class SELMEVO_DatV


    ''' <summary>
    ''' Builds a selection table of every series with an .AWC file one folder level below Versuche.
    ''' Row 0, column 0 holds the number of such files. Each row 1..n holds, for one file, the
    ''' series designation in column 1 and the three index values in columns 2 to 4. Rows follow the
    ''' folder order returned by Directory.GetDirectories and then the file order within each
    ''' folder. temp_Error ends holding the status of the last file opened.
    ''' </summary>
    Public Shared Sub SELMEVO_AWG_Auswahl_erstellen(ByRef temp_AWG_Auswahl As Object(,), ByRef temp_Error As Integer)

        Dim temp_Anz_VA As Integer
        Dim temp_Pfad As String
        Dim temp_Anz_Unterverz As Integer

        Dim temp_Unterverz() As String

        Dim temp1_str As String
        Dim temp_len As Integer
        Dim temp2_str As String

        ' Pfad zur AWD-Datei festlegen
        temp_Pfad = Prog_Projekt_Pfad & "Versuche" & "\"

        ' Liest alle unterdateien dieses Ordners
        temp_Unterverz = Directory.GetDirectories(temp_Pfad)

        ' Bildet die Verzeichnistruktur ab
        Dim Ver As New System.IO.DirectoryInfo(temp_Pfad)

        ' Checkt den Inhalt auf AWC-Dateien
        Dim Dirs() As System.IO.FileInfo = Ver.GetFiles(" * .AWC")

        ' Bestimmt Anzahl der AWC-Dateien in allen Unterverzeichnissen = Anzahl Versuche
        temp_Anz_VA = 0
        ' The first pass only counts, so the result array can be sized once before any file is
        ' read. The second pass below walks the same folders in the same order and fills rows 1 to
        ' that count.
        For Each UnterV As String In temp_Unterverz
            temp_Anz_VA = temp_Anz_VA + Directory.GetFiles(UnterV, "*.AWC").Length
        Next UnterV

        ' Ergebnisfeld erstellen
        ReDim temp_AWG_Auswahl(temp_Anz_VA, 4)


        ' Für jeden Versuch die AWC-Datei durchsuchen und in das ergebnisfeld eintragen

        temp_Anz_VA = 0
        ' temp_Para_AWC is declared with bound 1 and receives the file's lines from OpenFileFI.
        ' The indices read below (2, 5, 7 and 9) are the line numbers of the layout
        ' VA_AWG_txt_speichern writes.
        Dim temp_lng As Long
        Dim temp_Para_AWC(1) As String
        ' Alle Unterverzeichnisse laden 
        For Each UnterV As String In temp_Unterverz

            ' Each subfolder is searched again for *.AWC, so the files read here are the same set
            ' the counting pass saw, as long as the folder contents do not change between the
            ' passes.
            Dim Ver1 As New System.IO.DirectoryInfo(UnterV)

            Dim Dirs1 As System.IO.FileInfo() = Ver1.GetFiles("*.AWC")

            ' Rows were allocated one per .AWC file and are counted one per .AWC file here.
            For Each Datei1 As System.IO.FileInfo In Dirs1

                ' lade informationen aus AWG-Dateien von vorhanden Pruefkoerpern
                temp_Anz_VA = temp_Anz_VA + 1
                ' Strips the four-character ".AWC" extension. For "Serie1.AWC", Len is 10 and
                ' Mid(…, 1, 6) gives "Serie1". The next path appends ".AWC" again, so the file
                ' opened is the one just enumerated.
                temp_len = Len(Datei1.Name)
                temp1_str = Mid(Datei1.Name, 1, temp_len - 4)

                ' oeffnet die Pk-txt-Dateien fuer die Parameter

                temp2_str = UnterV & "\" & temp1_str & ".AWC"

                ' The flag is reset before each open so that one failed file does not mark the
                ' following ones.
                temp_Error = 0
                OpenFileFI(temp2_str, temp_lng, temp_Para_AWC, temp_Error)
                ' A failed open skips the file, but its row number was already taken above. That
                ' row stays empty (Nothing), while row 0 still counts it.
                If temp_Error > 0 Then Continue For
                temp_AWG_Auswahl(temp_Anz_VA, 1) = Mid(temp_Para_AWC(2), 19, 40) ' lese Bezeichnung aus

                ' nur Werte schreiben, wenn Probe auch exisitiert
                temp_AWG_Auswahl(temp_Anz_VA, 2) = Str2Val(Mid(temp_Para_AWC(5), 8, 30)) ' lese Projektleiter aus
                temp_AWG_Auswahl(temp_Anz_VA, 3) = Str2Val(Mid(temp_Para_AWC(7), 8, 30)) ' lese Prüf aus
                temp_AWG_Auswahl(temp_Anz_VA, 4) = Str2Val(Mid(temp_Para_AWC(9), 8, 30)) ' lese Versuchsaum aus

            Next Datei1
        Next UnterV

        ' Callers read the row count from this cell. With no .AWC files the table is ReDim(0, 4),
        ' one row of five cells, and this cell is 0.
        temp_AWG_Auswahl(0, 0) = temp_Anz_VA
        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads one series' .AWC file into the shared VA_AWG_config matrix at the offsets produced by
    ''' the labels of VA_AWG_txt_speichern. (0,0) gets the designation, rows 1 to 4 get their text
    ''' in column 1 and their index in column 2, and (0,1) gets the status. A failed open returns
    ''' with temp_Error from OpenFileFI and leaves VA_AWG_config untouched, without calling
    ''' E_VA.E_VA_Error.
    ''' </summary>
    Public Shared Sub VA_AWG_txt_einlesen(ByVal temp_AWG_name As String, ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_in_txt(13) As String
        Dim temp_Pfad As String

        On Error GoTo Fehler

        'Versuchsauswahl oeffnen
        temp_Pfad = Prog_Projekt_Pfad & "Versuche\" & temp_AWG_name & "\" & temp_AWG_name & ".AWC"
        temp_Error = 0
        OpenFileFI(temp_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then Exit Sub

        ' Each start position is one past its label's length. "Auswertungsserie: " is 18
        ' characters, so the name starts at 19.
        VA_AWG_config(0, 0) = Mid(temp_in_txt(2), 19, 40)

        ' "Versuchsauswahl :" is 17 characters, so the text starts at 18. The index line below it,
        ' "Index :", is 7 characters, so its value starts at 8.
        VA_AWG_config(1, 1) = Mid(temp_in_txt(4), 18, 40) 'VA_AWT_ZF
        VA_AWG_config(1, 2) = Str2Val(Mid(temp_in_txt(5), 8, 30))
        ' "Versuchsart :" is 13 characters, so the text starts at 14.
        VA_AWG_config(2, 1) = Mid(temp_in_txt(6), 14, 40) 'VA_art
        VA_AWG_config(2, 2) = Str2Val(Mid(temp_in_txt(7), 8, 30))
        ' "PK Geometrie :" is 14 characters, so the text starts at 15. This field keeps at most 30
        ' characters, where the others keep 40.
        VA_AWG_config(3, 1) = Mid(temp_in_txt(8), 15, 30) 'PK_Geo
        VA_AWG_config(3, 2) = Str2Val(Mid(temp_in_txt(9), 8, 30))
        ' "PM Konfiguration :" is 18 characters, so the text starts at 19.
        VA_AWG_config(4, 1) = Mid(temp_in_txt(10), 19, 40) 'PM
        VA_AWG_config(4, 2) = Str2Val(Mid(temp_in_txt(11), 8, 30))
        ' "VA Status :" is 11 characters, so the status starts at 12. Only five characters reach
        ' Str2Val, so a longer status value is cut before conversion.
        VA_AWG_config(0, 1) = Str2Val(Mid(temp_in_txt(13), 12, 5)) 'status

        Exit Sub

Fehler:
        ' Runtime errors are reported through E_VA.E_VA_Error with code 301. temp_Error is
        ' set to 1 on this path.
        temp_Error = 1
        Call E_VA.E_VA_Error(301, Prog_SPN_index)

    End Sub

    ''' <summary>
    ''' Writes VA_AWG_config as the 13-line .AWC file read by VA_AWG_txt_einlesen and
    ''' SELMEVO_AWG_Auswahl_erstellen. The label texts fix the offsets those readers use, so their
    ''' lengths must not change. OpenMode.Output replaces an existing file. There is no error
    ''' handler here, so a missing series folder raises to the caller.
    ''' </summary>
    Public Shared Sub VA_AWG_txt_speichern(ByVal temp_AWG_Bez As String)

        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer
        Dim temp_ZeilenNr As Integer
        ' Index 0 stays unused, so each array index equals the line number the readers use for
        ' that line.
        Dim temp_Dat_Zeile(13) As String

        temp_Dat_Zeile(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_Zeile(2) = "Auswertungsserie: " & temp_AWG_Bez & vbNewLine
        temp_Dat_Zeile(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_Zeile(4) = "Versuchsauswahl :" & VA_AWG_config(1, 1) & vbNewLine
        temp_Dat_Zeile(5) = "Index :" & VA_AWG_config(1, 2) & vbNewLine
        temp_Dat_Zeile(6) = "Versuchsart :" & VA_AWG_config(2, 1) & vbNewLine
        temp_Dat_Zeile(7) = "Index :" & VA_AWG_config(2, 2) & vbNewLine
        temp_Dat_Zeile(8) = "PK Geometrie :" & VA_AWG_config(3, 1) & vbNewLine
        temp_Dat_Zeile(9) = "Index :" & VA_AWG_config(3, 2) & vbNewLine
        temp_Dat_Zeile(10) = "PM Konfiguration :" & VA_AWG_config(4, 1) & vbNewLine
        temp_Dat_Zeile(11) = "Index :" & VA_AWG_config(4, 2) & vbNewLine
        temp_Dat_Zeile(12) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_Zeile(13) = "VA Status :" & VA_AWG_config(0, 1) & vbNewLine


        ' The file sits in a folder named after the series and carries the same name, for example
        ' Versuche\Serie1\Serie1.AWC. This is the path VA_AWG_txt_einlesen builds.
        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" + temp_AWG_Bez + "\" + temp_AWG_Bez & ".AWC"

        ' FreeFile returns a file number not currently open in the program, so this handle does
        ' not collide with another open file.
        temp_Dat_File_Output = FreeFile()

        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        ' Print adds no line break of its own. The vbNewLine at the end of each element is what
        ' separates the thirteen lines.
        For temp_ZeilenNr = 1 To 13
            Print(temp_Dat_File_Output, temp_Dat_Zeile(temp_ZeilenNr))
        Next
        FileClose(temp_Dat_File_Output)

    End Sub

    Public Shared Sub VA_AWT_ZF_oeffnen(ByVal temp_Dat_Pfad As String, ByRef temp_VA_AWG_ZF_Erg As Object(,), ByRef temp_Error As Integer)
        ' Funktion zum einlesen der txt-Datei der Auswertung der Zugfestigkeitsproben

        Dim temp_lng As Long
        Dim temp_ZeilenNr, temp_SpaltenNr As Integer
        Dim temp_n_Daten_in_ver_DatenStr, temp_n_Daten_in_hor_DatenStr As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr, temp_Trenn_ZeigNr_2 As Integer
        Dim temp_in_txt(1) As String

        ' A 2-by-3 fallback with both counts 0 is in place before the open. A caller that checks
        ' only the counts therefore sees an empty table when the file cannot be opened.
        ReDim temp_VA_AWG_ZF_Erg(1, 2)
        temp_VA_AWG_ZF_Erg(0, 1) = 0
        temp_VA_AWG_ZF_Erg(0, 2) = 0

        On Error GoTo Fehler

        temp_Error = 0
        OpenFileFI(temp_Dat_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        ' Bestimme die Anzahl der Spalten und Zeilen der Datei
        temp_n_Daten_in_hor_DatenStr = CInt(Str2Val(Mid(temp_in_txt(2), 17, 3)))
        ' "Anzahl Spalten: " (16 characters) and "Anzahl Zeilen: " (15 characters) put the numbers
        ' at positions 17 and 16. Only three characters are taken from each, so counts above 999
        ' do not fit.
        temp_n_Daten_in_ver_DatenStr = CInt(Str2Val(Mid(temp_in_txt(3), 16, 3))) 'Anzahl der Zeilen

        ' redemtsionieren der Ergebnismatrizes
        ReDim temp_VA_AWG_ZF_Erg(temp_n_Daten_in_ver_DatenStr + 2, temp_n_Daten_in_hor_DatenStr)

        ' einlesen des Zeilenkopf
        temp_ZeilenNr = 4
        ' Header pass: temp_ZeilenNr becomes 5 and then 6, the two lines holding the column
        ' titles. Each header row is split into x cells exactly like a data row.
        For temp_SpaltenNr = 1 To 2
            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            ' Advances one character at a time until it has read a tab, so on exit
            ' temp_Trenn_ZeigNr is one past the tab. For "Kraft<TAB>Weg<TAB>Zeit" the tab is at
            ' position 6 and the loop ends at 7, so Mid(…, 1, 7 - 2) gives "Kraft". Mid past the
            ' end returns an empty string, never vbTab, so the line must contain the tabs expected
            ' here.
            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_VA_AWG_ZF_Erg(temp_SpaltenNr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)

            ' Einlesen der Werte
            If temp_n_Daten_in_hor_DatenStr > 2 Then
                ' Middle fields 2 to x-1 exist only for more than two columns. The start of each
                ' field is saved in temp_Trenn_ZeigNr_2 before scanning on to the next tab.
                For temp_SpaltenNr_2 = 2 To temp_n_Daten_in_hor_DatenStr - 1
                    temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                    temp_in_txt_Zeile = ""
                    Do While temp_in_txt_Zeile <> vbTab
                        temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                        temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                    Loop

                    ' Length is end minus start minus 1. In the example above, Weg starts at 7,
                    ' the next tab is at 10 and the loop stops at 11, so Mid(…, 7, 11 - 7 - 1)
                    ' gives "Weg".
                    temp_VA_AWG_ZF_Erg(temp_SpaltenNr, temp_SpaltenNr_2) = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1)

                Next temp_SpaltenNr_2
            End If

            ' The last field is whatever follows the final tab, up to 15 characters, so longer
            ' last-column entries are cut. In the example this is "Zeit", stored in column x.
            temp_VA_AWG_ZF_Erg(temp_SpaltenNr, temp_n_Daten_in_hor_DatenStr) = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15)

        Next temp_SpaltenNr

        'einlesen Kopf gefuelt 
        temp_ZeilenNr = temp_ZeilenNr + 1

        ' einlesen der Werte
        For temp_SpaltenNr = 1 To temp_n_Daten_in_ver_DatenStr
            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1
            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            ' Data line n of the file goes into result row n + 2, below the two header rows.
            temp_VA_AWG_ZF_Erg(temp_SpaltenNr + 2, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)


            If temp_n_Daten_in_hor_DatenStr > 2 Then
                For temp_SpaltenNr_2 = 2 To temp_n_Daten_in_hor_DatenStr - 1

                    temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                    temp_in_txt_Zeile = ""

                    Do While temp_in_txt_Zeile <> vbTab
                        temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                        temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                    Loop

                    temp_VA_AWG_ZF_Erg(temp_SpaltenNr + 2, temp_SpaltenNr_2) = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1)

                Next temp_SpaltenNr_2
            End If
            temp_VA_AWG_ZF_Erg(temp_SpaltenNr + 2, temp_n_Daten_in_hor_DatenStr) = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15)

        Next temp_SpaltenNr
        ' Achtung der Kopf muss im Ergebnismatrix aufgefüllt werden z.B ID-Nr == Spaltenanzahl 
        temp_VA_AWG_ZF_Erg(0, 1) = temp_n_Daten_in_ver_DatenStr
        ' The counts are stored only after every row has been parsed. On a runtime error partway
        ' through, row 0 keeps the empty values from the ReDim, the handler sets temp_Error to 1,
        ' and any rows already filled remain.
        temp_VA_AWG_ZF_Erg(0, 2) = temp_n_Daten_in_hor_DatenStr

        Exit Sub
Fehler:
        temp_Error = 1
        Exit Sub
    End Sub


    Public Shared Sub VA_AWT_ZF_speichern(ByVal temp_Dat_Name As String)
        Dim x, y As Integer
        Dim temp_Dat_ar(13) As String
        Dim z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        x = VA_AWG_ZF_Erg(0, 2)
        y = VA_AWG_ZF_Erg(0, 1)
        ' Size 4 + y + 2 + 1 gives indices 0 to y+7: four title lines, two header rows, one dash
        ' rule and y data rows, with index 0 unused. For y = 10, the last line written is 17.
        temp_Dat_ar = New String(4 + y + 2 + 1) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' The counts are written after labels of 16 and 15 characters, matching the positions 17
        ' and 16 the reader takes them from.
        temp_Dat_ar(2) = "Anzahl Spalten: " & x & vbNewLine
        temp_Dat_ar(3) = "Anzahl Zeilen: " & y & vbNewLine
        temp_Dat_ar(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer = 4
        Dim temp_Str As String = ""

        For z = 1 To 2

            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            temp_Str = VA_AWG_ZF_Erg(z, 1)

            ' Columns 2 to x-1 are joined with tabs between the first and the last column. For x =
            ' 2 this loop runs zero times and the line is just first, tab, last.
            For s = 2 To x - 1

                temp_Str = temp_Str & vbTab & VA_AWG_ZF_Erg(z, s)

            Next

            ' The last column carries the line break, so each element is one file line with
            ' exactly x-1 tabs, the number of separators the reader scans for.
            temp_Str = temp_Str & vbTab & VA_AWG_ZF_Erg(z, x) & vbNewLine

            temp_Dat_ar(temp_Zeilen_Nr) = temp_Str

        Next

        temp_Zeilen_Nr = temp_Zeilen_Nr + 1

        temp_Dat_ar(temp_Zeilen_Nr) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        For z = 1 To y

            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            temp_Str = VA_AWG_ZF_Erg(z + 2, 1)

            For s = 2 To x - 1

                temp_Str = temp_Str & vbTab & VA_AWG_ZF_Erg(z + 2, s)

            Next

            temp_Str = temp_Str & vbTab & VA_AWG_ZF_Erg(z + 2, x) & vbNewLine

            temp_Dat_ar(temp_Zeilen_Nr) = temp_Str

        Next

        ' An existing .AZF file with the same name is replaced, because OpenMode.Output truncates
        ' it.
        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Dat_Name & ".AZF"

        temp_Dat_File_Output = FreeFile()

        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)

        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next

        FileClose(temp_Dat_File_Output)
    End Sub

    ''' <summary>
    ''' Lets the user pick a .TXT or .CSV measurement file and hands it to OpenFileFI_MWD, which
    ''' fills temp_txt_Dat and temp_txt_KopfDat. The mode passed (1 or 2) comes from column 9 of the
    ''' configuration row whose number is in VA_PM_config(0, 3), so VA_PM_config must be loaded and
    ''' a row selected there first. If that cell holds neither 0 nor 1, no file is read and
    ''' temp_Error keeps the value the caller passed in.
    ''' </summary>
    Public Shared Sub VA_MWD_Datei_txt_einlesen(ByRef temp_Name As String, ByRef temp_txt_Dat As Object(), ByRef temp_txt_KopfDat As Object(), ByRef temp_Error As Integer)

        Dim fDialog As New OpenFileDialog
        Dim temp1_str As String = ""
        Dim x As Integer
        Dim temp_Pfad As String
        Dim temp_Name2 As String

        With fDialog

            .Filter = "Messwertdatei (*.TXT;*.CSV)|*.TXT;*.CSV"
            .ShowDialog()

            ' A cancelled dialog leaves FileName empty, so temp1_str stays "". That case is
            ' reported as temp_Error = 1 before any path handling.
            If .FileName <> "" Then
                temp1_str = .FileName
            End If
        End With

        If temp1_str = "" Then
            temp_Error = 1
            Exit Sub
        End If
        ' Function, die den Dateinamen und den Pfad liefert aus einem AIC-Pfad und Namen


        temp_Pfad = ""
        temp_Name = ""
        temp_Name2 = ""
        ' temp_Name is ByRef, so the caller receives the file name PV_GetFilePath extracts from
        ' the chosen path. temp_Pfad and temp_Name2 are not used further in this method.
        PV_GetFilePath(temp1_str, temp_Pfad, temp_Name, temp_Name2)

        ' x selects the configuration row. VA_config_oeffnen redimensions VA_PM_config without
        ' Preserve, which clears this cell, so the selection must be stored after the
        ' configuration is loaded.
        x = VA_PM_config(0, 3)

        If VA_PM_config(x, 9) = 0 Then
            OpenFileFI_MWD(1, VA_PM_config, temp1_str, temp_txt_Dat, temp_txt_KopfDat, temp_Error)
        End If

        ' Two separate Ifs rather than Else: a value of 0 runs only the first call and 1 only the
        ' second, since OpenFileFI_MWD does not receive VA_PM_config ByRef here in a way that
        ' changes column 9 in the shown code.
        If VA_PM_config(x, 9) = 1 Then
            OpenFileFI_MWD(2, VA_PM_config, temp1_str, temp_txt_Dat, temp_txt_KopfDat, temp_Error)

        End If

    End Sub


    Public Shared Sub VA_AWG_GM_speichern(ByVal temp_Dat_Name As String, ByVal temp_GM_Daten As Object(,))
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' An unfilled matrix, with Nothing in the count cell, is written as an empty result with
        ' both counts 0. VA_AWG_GM_einlesen then rejects that file through its zero-count check.
        ' Arrays are reference types, so these zeros also appear in the caller's matrix even
        ' though it is passed ByVal.
        If temp_GM_Daten(0, 0) = Nothing Then
            temp_GM_Daten(0, 0) = 0
            temp_GM_Daten(0, 1) = 0
        End If

        temp_Dat_ar = New String(15 + temp_GM_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Auswertung Grenzmodul" & vbNewLine
        ' "Anzahl Daten: " and "Anzahl Parameter: " are 14 and 18 characters long. The reader
        ' relies on these lengths and takes the numbers from positions 15 and 19.
        temp_Dat_ar(3) = "Anzahl Daten: " & temp_GM_Daten(0, 0) & vbNewLine
        temp_Dat_ar(4) = "Anzahl Parameter: " & temp_GM_Daten(0, 1) & vbNewLine
        temp_Dat_ar(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Dat_ar(6) = "Parameter Grenzmodul" & vbNewLine
        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        If temp_GM_Daten(0, 1) = 5 Then
            temp_Dat_ar(8) = "E_min [N/mm²]" & vbTab & "E_max [N/mm²]" & vbTab & "m(1) [-]" & vbTab & "m(0) [-]" & vbTab & "R² [-]" & vbNewLine
        End If
        If temp_GM_Daten(0, 1) = 6 Then
            temp_Dat_ar(8) = "E_min [N/mm²]" & vbTab & "E_max [N/mm²]" & vbTab & "a(1) [-]" & vbTab & "a(2) [-]" & vbTab & "a(3) [-]" & vbTab & "R² [-]" & vbNewLine
        End If

        temp_Dat_ar(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        For g = 1 To temp_GM_Daten(0, 1)

            Z_Str = temp_GM_Daten(1, 0)

            For s = 2 To temp_GM_Daten(0, 1) - 1

                Z_Str = Z_Str & vbTab & temp_GM_Daten(s, 0)

            Next

            Z_Str = Z_Str & vbTab & temp_GM_Daten(temp_GM_Daten(0, 1), 0) & vbNewLine

            temp_Dat_ar(10) = Z_Str

        Next

        ' Parameter der Probekörpermerkmale auswerten

        temp_Dat_ar(11) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(12) = "Daten für Grenzmodul" & vbNewLine
        temp_Dat_ar(13) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(14) = "PK-Bez." & vbTab & "T [°C]" & vbTab & "f [Hz]" & vbTab & "E [N/mm²]" & vbTab & "Ph.-Winkel [rad]" & vbTab & "Auswahl" & vbNewLine
        temp_Dat_ar(15) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 15

        For r = 1 To temp_GM_Daten(0, 0)

            temp_Zeilen_Nr = temp_Zeilen_Nr + 1

            Z_Str = temp_GM_Daten(r, 1)

            For c = 2 To 5

                Z_Str = Z_Str & vbTab & temp_GM_Daten(r, c)

            Next c

            Z_Str = Z_Str & vbTab & temp_GM_Daten(r, 6) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str

        Next r

        ' The .GMB file shares the series folder and base name with the .AWC file, for example
        ' Versuche\Serie1\Serie1.GMB.
        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Dat_Name + ".GMB"

        temp_Dat_File_Output = FreeFile()

        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)

        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)
    End Sub

    Public Shared Sub VA_AWG_GM_einlesen(ByVal temp_Dat_Pfad As String, ByRef temp_GM_Daten As Object(,), ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_ZeilenNr, temp_SpaltenNr As Integer
        Dim temp_n_Daten_PK_Merkmal, temp_n_Daten_GM As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr, temp_Trenn_ZeigNr_2 As Integer
        Dim temp_n_ReS As Integer
        Dim temp_in_txt(1) As String

        ' Fallback shape, set before the open, so a caller still gets a matrix when OpenFileFI
        ' fails. Only (0,1) and (0,2) are set to 0 here.
        ReDim temp_GM_Daten(1, 2)
        temp_GM_Daten(0, 1) = 0
        temp_GM_Daten(0, 2) = 0

        On Error GoTo Fehler

        temp_Error = 0
        OpenFileFI(temp_Dat_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        ' Bestimme die Anzahl der Spalten und Zeilen
        temp_n_Daten_PK_Merkmal = CInt(Str2Val(Mid(temp_in_txt(3), 15, 50)))
        ' The labels are 14 and 18 characters long, so the data count starts at position 15 and
        ' the parameter count at position 19.
        temp_n_Daten_GM = CInt(Str2Val(Mid(temp_in_txt(4), 19, 50)))

        ' redemtsionieren der Ergebnismatrix
        If temp_n_Daten_PK_Merkmal >= temp_n_Daten_GM Then
            ' The row count must cover both uses: records take rows 1..n and parameters take
            ' column 0 of rows 1..p. With n = 3 and p = 5 the matrix is 0..5 by 0..6, and rows 4
            ' and 5 hold only a parameter.
            ReDim temp_GM_Daten(temp_n_Daten_PK_Merkmal, 6)
        Else
            ReDim temp_GM_Daten(temp_n_Daten_GM, 6)
        End If
        ' The counts are stored before the zero check, so a caller that gets temp_Error = 1 from
        ' that check still finds both counts in row 0.
        temp_GM_Daten(0, 0) = temp_n_Daten_PK_Merkmal
        temp_GM_Daten(0, 1) = temp_n_Daten_GM

        ' erste Zeile des Ziel-Datensatzes (Merkmalnamen) anstellen
        temp_ZeilenNr = 10
        ' A zero in either count leaves nothing to parse. The method returns the sized but
        ' otherwise empty matrix with temp_Error = 1.
        If temp_GM_Daten(0, 0) = 0 Or temp_GM_Daten(0, 1) = 0 Then
            temp_Error = 1
            Exit Sub
        End If


        ' einlesen der Parameterwerte für GM

        ' einlesen des Spaltenkopf
        temp_in_txt_Zeile = ""
        temp_Trenn_ZeigNr = 1

        Do While temp_in_txt_Zeile <> vbTab
            temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
            temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
        Loop
        temp_GM_Daten(1, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)) ' übertragen der Daten
        ' Einlesen der WErte der Spaltenbezeichnungen
        If temp_GM_Daten(0, 1) > 2 Then
            ' Parameters 2 to p-1 are the middle fields. With p = 5 these are fields 2, 3 and 4,
            ' and field 5 is taken after the loop.
            For temp_SpaltenNr_2 = 2 To temp_GM_Daten(0, 1) - 1

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop

                temp_GM_Daten(temp_SpaltenNr_2, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))

            Next temp_SpaltenNr_2
        End If

        ' Einlesen letzte Spalte des GM-Kopfes
        temp_GM_Daten(temp_GM_Daten(0, 1), 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        temp_ZeilenNr = 15
        ' Einlesen der Werte
        For replikaNr = 1 To temp_GM_Daten(0, 0)

            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            ' The designation stays text. Columns 2 to 5 and the last field are converted through
            ' Str2Val.
            temp_GM_Daten(replikaNr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)
            For temp_SpaltenNr_2 = 2 To 5

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop
                temp_GM_Daten(replikaNr, temp_SpaltenNr_2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))


            Next temp_SpaltenNr_2

            ' Column 6 takes up to 15 characters after the fifth tab of the record line.
            temp_GM_Daten(replikaNr, 6) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        Next replikaNr

        Exit Sub

Fehler:
        'Error Raised

        temp_Error = 1

        Exit Sub
    End Sub

    Public Shared Sub VA_AWG_HK_speichern(ByVal temp_Dat_Name As String, ByVal temp_HK_Daten As Object(,))
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' As in the other writers, an unset count cell turns the matrix into an empty result with
        ' both counts 0, visible to the caller through the shared array reference.
        If temp_HK_Daten(0, 0) = Nothing Then
            temp_HK_Daten(0, 0) = 0
            temp_HK_Daten(0, 1) = 0
        End If

        temp_Dat_ar = New String(15 + temp_HK_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Auswertung Hauptkurve" & vbNewLine
        temp_Dat_ar(3) = "Anzahl Daten: " & temp_HK_Daten(0, 0) & vbNewLine
        temp_Dat_ar(4) = "Anzahl Parameter: " & temp_HK_Daten(0, 1) & vbNewLine
        temp_Dat_ar(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Dat_ar(6) = "Parameter Hauptkurve" & vbNewLine
        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(8) = "T" & vbTab & "E_min [N/mm²]" & vbTab & "E_max [N/mm²]" & vbTab & "phi [-]" & vbTab & "z(1) [-]" & vbTab & "z(0) [-]" & vbTab & "R² [-]" & vbNewLine
        temp_Dat_ar(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        For g = 1 To temp_HK_Daten(0, 1)

            Z_Str = temp_HK_Daten(1, 0)

            For s = 2 To temp_HK_Daten(0, 1) - 1

                Z_Str = Z_Str & vbTab & temp_HK_Daten(s, 0)

            Next

            Z_Str = Z_Str & vbTab & temp_HK_Daten(temp_HK_Daten(0, 1), 0) & vbNewLine

            temp_Dat_ar(10) = Z_Str

        Next

        ' Parameter der Probekörpermerkmale auswerten

        temp_Dat_ar(11) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(12) = "Daten für Hauptkurve" & vbNewLine
        temp_Dat_ar(13) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(14) = "PK-Bez." & vbTab & "T [°C]" & vbTab & "f [Hz]" & vbTab & "E [N/mm²]" & vbTab & "Auswahl" & vbNewLine
        temp_Dat_ar(15) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 15

        For r = 1 To temp_HK_Daten(0, 0)

            temp_Zeilen_Nr = temp_Zeilen_Nr + 1

            ' Each record line is column 1, then columns 2 to 4, then column 5, giving four tabs.
            ' VA_AWG_HK_einlesen scans for exactly these separators.
            Z_Str = temp_HK_Daten(r, 1)

            For c = 2 To 4

                Z_Str = Z_Str & vbTab & temp_HK_Daten(r, c)

            Next c

            Z_Str = Z_Str & vbTab & temp_HK_Daten(r, 5) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str

        Next r

        ' The .HKB file uses the series folder and name, so each series holds at most one
        ' main-curve result.
        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Dat_Name & ".HKB"

        temp_Dat_File_Output = FreeFile()

        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)

        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)
    End Sub

    ''' <summary>
    ''' Counterpart of VA_AWG_HK_speichern, parsed like VA_AWG_GM_einlesen but with five record
    ''' columns. The matrix is 0..max(n, p) by 0..5, and each record has three middle fields between
    ''' its designation and its last value.
    ''' </summary>
    Public Shared Sub VA_AWG_HK_einlesen(ByVal temp_Dat_Pfad As String, ByRef temp_HK_Daten As Object(,), ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_ZeilenNr, temp_SpaltenNr As Integer
        Dim temp_n_Daten_PK_Merkmal, temp_n_Daten_HK As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr, temp_Trenn_ZeigNr_2 As Integer
        Dim temp_n_ReS As Integer
        Dim temp_in_txt(1) As String

        ReDim temp_HK_Daten(1, 2)
        temp_HK_Daten(0, 1) = 0
        temp_HK_Daten(0, 2) = 0

        On Error GoTo Fehler

        temp_Error = 0
        OpenFileFI(temp_Dat_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        ' Bestimme die Anzahl der Spalten und Zeilen
        temp_n_Daten_PK_Merkmal = CInt(Str2Val(Mid(temp_in_txt(3), 15, 50)))
        ' The counts are taken at positions 15 and 19, the ends of the 14- and 18-character count
        ' labels.
        temp_n_Daten_HK = CInt(Str2Val(Mid(temp_in_txt(4), 19, 50)))

        ' redemtsionieren der Ergebnismatrix
        If temp_n_Daten_PK_Merkmal >= temp_n_Daten_HK Then
            ' Sizing to the larger count keeps both the parameter column (rows 1..p) and the
            ' record rows (1..n) inside the array.
            ReDim temp_HK_Daten(temp_n_Daten_PK_Merkmal, 5)
        Else
            ReDim temp_HK_Daten(temp_n_Daten_HK, 5)
        End If
        temp_HK_Daten(0, 0) = temp_n_Daten_PK_Merkmal
        temp_HK_Daten(0, 1) = temp_n_Daten_HK

        ' erste Zeile des Ziel-Datensatzes (Merkmalnamen) anstellen
        temp_ZeilenNr = 10
        ' Files written from an empty matrix carry zero counts and are rejected here with
        ' temp_Error = 1.
        If temp_HK_Daten(0, 0) = 0 Or temp_HK_Daten(0, 1) = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        ' einlesen der Parameterwerte für HK

        ' einlesen des Spaltenkopf
        temp_in_txt_Zeile = ""
        temp_Trenn_ZeigNr = 1

        Do While temp_in_txt_Zeile <> vbTab
            temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
            temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
        Loop
        temp_HK_Daten(1, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)) ' übertragen der Daten
        ' Einlesen der WErte der Spaltenbezeichnungen
        If temp_HK_Daten(0, 1) > 2 Then
            For temp_SpaltenNr_2 = 2 To temp_HK_Daten(0, 1) - 1

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop

                temp_HK_Daten(temp_SpaltenNr_2, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))

            Next temp_SpaltenNr_2
        End If

        ' Einlesen letzte Spalte des HK-Kopfes
        temp_HK_Daten(temp_HK_Daten(0, 1), 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        temp_ZeilenNr = 15
        ' Einlesen der Werte
        For replikaNr = 1 To temp_HK_Daten(0, 0)

            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_HK_Daten(replikaNr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)
            ' Fields 2 to 4 are the middle fields of a record. Field 5, after the fourth tab, is
            ' read below with a 15-character limit.
            For temp_SpaltenNr_2 = 2 To 4

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""
                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop


                temp_HK_Daten(replikaNr, temp_SpaltenNr_2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))


            Next temp_SpaltenNr_2

            temp_HK_Daten(replikaNr, 5) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        Next replikaNr

        Exit Sub

Fehler:
        'Error Raised

        temp_Error = 1

        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes energy-ratio results for one specimen to &lt;temp_Pk_Nr&gt;_ER.txt in the series
    ''' folder. temp_ER_Daten(0,0) is the row count. For each row, columns 1, 2, 4, 5, 6 and 7 are
    ''' written in that order, and column 3 is not written. There is no error output parameter: any
    ''' runtime error jumps to Ende and the method returns normally.
    ''' </summary>
    Public Shared Sub VA_AWG_ER_speichern(ByVal temp_Dat_Name As String, ByVal temp_Pk_Nr As String, ByVal temp_ER_Daten As Double(,))
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        On Error GoTo Ende
        ' temp_ER_Daten(.,0) ist Anzahl
        temp_Dat_ar = New String(7 + temp_ER_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Auswertung Energy Ratio (MIN-MAX)" & vbNewLine
        temp_Dat_ar(3) = "Probekörperbezeichnung: " & temp_Pk_Nr & vbNewLine
        temp_Dat_ar(4) = "Anzahl Daten: " & temp_ER_Daten(0, 0) & vbNewLine
        temp_Dat_ar(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Dat_ar(6) = "LW-Nr." & vbTab & "delta F [N]" & vbTab & "delta s_h [mm]" & vbTab & "E-Modul [N/mm²]" & vbTab & "EnergyRatio*10³ [-]" & vbTab & "T [°C]" & vbNewLine
        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 7

        ' The Double count in (0,0) serves directly as the For limit. A fractional value would be
        ' rounded when converted to the loop bound.
        For r = 1 To temp_ER_Daten(0, 0)
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            Z_Str = temp_ER_Daten(r, 1)
            Z_Str = Z_Str & vbTab & temp_ER_Daten(r, 2)
            Z_Str = Z_Str & vbTab & temp_ER_Daten(r, 4)
            Z_Str = Z_Str & vbTab & temp_ER_Daten(r, 5)
            Z_Str = Z_Str & vbTab & temp_ER_Daten(r, 6)
            ' Six values joined by five tabs, with the line break after the last one.
            Z_Str = Z_Str & vbTab & temp_ER_Daten(r, 7) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str
        Next


        ' The file name comes from the specimen designation, not the series name, so each specimen
        ' gets its own energy-ratio file within the series folder.
        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Pk_Nr & "_ER.txt"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)

Ende:

    End Sub

    Public Shared Sub VA_AWG_ErmF_speichern(ByVal temp_Dat_Name As String, ByVal temp_ErmF_Daten As Object(,))
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        If temp_ErmF_Daten(0, 0) = Nothing Then
            temp_ErmF_Daten(0, 0) = 0
            temp_ErmF_Daten(0, 1) = 0
        End If

        temp_Dat_ar = New String(15 + temp_ErmF_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Auswertung Ermüdungsfunktion" & vbNewLine
        temp_Dat_ar(3) = "Anzahl Daten: " & temp_ErmF_Daten(0, 0) & vbNewLine
        temp_Dat_ar(4) = "Anzahl Parameter: " & temp_ErmF_Daten(0, 1) & vbNewLine
        temp_Dat_ar(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Dat_ar(6) = "Parameter Ermüdungsfunktion" & vbNewLine
        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(8) = "k" & vbTab & "n" & vbTab & "R² [-]" & vbNewLine
        temp_Dat_ar(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' The matrix must have rows 0 to 3 for these three reads. This method has no error
        ' handler, so a smaller matrix raises to the caller.
        Z_Str = temp_ErmF_Daten(1, 0) & vbTab & temp_ErmF_Daten(2, 0) & vbTab & temp_ErmF_Daten(3, 0) & vbNewLine

        temp_Dat_ar(10) = Z_Str

        ' Parameter der Probekörpermerkmale auswerten

        temp_Dat_ar(11) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(12) = "Daten für Ermüdungsfunktion" & vbNewLine
        temp_Dat_ar(13) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(14) = "PK-Bez." & vbTab & "T [°C]" & vbTab & "f [Hz]" & vbTab & "eps_el [promille]" & vbTab & "N_Makro [-]" & vbTab & "Auswahl" & vbNewLine
        temp_Dat_ar(15) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 15

        For r = 1 To temp_ErmF_Daten(0, 0)

            temp_Zeilen_Nr = temp_Zeilen_Nr + 1

            ' Record lines use columns 1 to 6 with five tabs, the same record shape as the .GMB
            ' file.
            Z_Str = temp_ErmF_Daten(r, 1)

            For c = 2 To 5

                Z_Str = Z_Str & vbTab & temp_ErmF_Daten(r, c)

            Next c

            Z_Str = Z_Str & vbTab & temp_ErmF_Daten(r, 6) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str

        Next r


        ' The .EFB file sits beside the series' .AWC file under the same base name.
        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Dat_Name + ".EFB"
        temp_Dat_File_Output = FreeFile()

        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)

    End Sub


    Public Shared Sub VA_AWG_ErmF_einlesen(ByVal temp_Dat_Pfad As String, ByRef temp_ErmF_Daten As Object(,), ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_ZeilenNr As Integer
        Dim temp_n_Daten_PK_Merkmal, temp_n_Daten_ErmF As Integer
        Dim temp_in_txt_Zeile, temp_in_txt_Zeile2 As String
        Dim temp_Trenn_ZeigNr, temp_Trenn_ZeigNr_2 As Integer
        Dim R, y_Dach As Double
        Dim temp_in_txt(1) As String

        ReDim temp_ErmF_Daten(1, 2)
        temp_ErmF_Daten(0, 1) = 0
        temp_ErmF_Daten(0, 2) = 0

        On Error GoTo Fehler

        temp_Error = 0
        OpenFileFI(temp_Dat_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        ' Bestimme die Anzahl der Spalten und Zeilen
        temp_n_Daten_PK_Merkmal = CInt(Str2Val(Mid(temp_in_txt(3), 15, 50)))
        temp_n_Daten_ErmF = CInt(Str2Val(Mid(temp_in_txt(4), 19, 50)))

        ' redemtsionieren der Ergebnismatrix
        If temp_n_Daten_PK_Merkmal >= temp_n_Daten_ErmF Then
            ReDim temp_ErmF_Daten(temp_n_Daten_PK_Merkmal, 6)
        Else
            ReDim temp_ErmF_Daten(temp_n_Daten_ErmF, 6)
        End If
        temp_ErmF_Daten(0, 0) = temp_n_Daten_PK_Merkmal
        temp_ErmF_Daten(0, 1) = temp_n_Daten_ErmF

        ' erste Zeile des Ziel-Datensatzes (Merkmalnamen) anstellen
        temp_ZeilenNr = 10
        ' Zero counts end the read with temp_Error = 1, leaving the counts in row 0 and no parsed
        ' values.
        If temp_ErmF_Daten(0, 0) = 0 Or temp_ErmF_Daten(0, 1) = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        ' einlesen des Spaltenkopf
        temp_in_txt_Zeile = ""
        temp_Trenn_ZeigNr = 1

        Do While temp_in_txt_Zeile <> vbTab
            temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
            temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
        Loop
        ' The first parameter, k, goes to (1,0). n and R² follow in (2,0) and (3,0) when the
        ' stated count is 3.
        temp_ErmF_Daten(1, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)) ' übertragen der Daten
        ' Einlesen der WErte der Spaltenbezeichnungen
        If temp_ErmF_Daten(0, 1) > 2 Then
            For temp_SpaltenNr_2 = 2 To temp_ErmF_Daten(0, 1) - 1

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop

                temp_ErmF_Daten(temp_SpaltenNr_2, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))

            Next temp_SpaltenNr_2
        End If

        ' Einlesen letzte Spalte des ErmF-Kopfes
        temp_ErmF_Daten(temp_ErmF_Daten(0, 1), 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        temp_ZeilenNr = 15
        ' Einlesen der Werte
        For replikaNr = 1 To temp_ErmF_Daten(0, 0)

            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_ErmF_Daten(replikaNr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)
            For temp_SpaltenNr_2 = 2 To 5

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop
                temp_ErmF_Daten(replikaNr, temp_SpaltenNr_2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))

            Next temp_SpaltenNr_2

            temp_ErmF_Daten(replikaNr, 6) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        Next replikaNr

        Exit Sub

Fehler:
        'Error Raised

        temp_Error = 1

        Exit Sub
    End Sub

    Public Shared Sub VA_AWG_AbkV_ErgE_speichern(ByVal temp_Dat_Name As String, ByVal temp_PK_Nr As Integer, ByVal temp_MWD_Daten As Double(,), ByVal temp_MWD_PKDat As Object())
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_MWD_KopfhoehO As Double
        Dim temp_MWD_KopfstF As Double
        Dim temp_MWD_KopfSigH As Double
        Dim temp_MWD_KopfTmess As Double
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' temp_MWD_Daten(0,0) ist Anzahl Replikate
        temp_Dat_ar = New String(6 + temp_MWD_Daten(0, 0)) {}

        ' Six header lines precede the data. The array is sized for every row even though the
        ' filter below may write fewer.
        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "PK Bezeichnung: " & temp_MWD_PKDat(1) & vbNewLine
        temp_Dat_ar(3) = "Anzahl Daten: " & temp_MWD_Daten(0, 0) & vbNewLine
        temp_Dat_ar(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Dat_ar(5) = "T [°C]" & vbTab & "sig(kryo) [N/mm²]" & vbNewLine
        temp_Dat_ar(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 6
        Z_Str = ""
        Dim temp_MWD_sigF As Double

        ' The threshold is read from the shared VA_MWD_Daten, not from the temp_MWD_Daten
        ' argument, so the shared matrix must hold the intended value in (0, 2) when this runs.
        temp_MWD_sigF = VA_MWD_Daten(0, 2) 'sigF als initiale Schwelle
        Dim temp_PK_Anz_Daten As Integer = 0
        For i = 1 To temp_MWD_Daten(0, 0)
            If temp_MWD_Daten(i, 1) > temp_MWD_sigF Then
                temp_PK_Anz_Daten += 1
                temp_Zeilen_Nr = temp_Zeilen_Nr + 1
                Z_Str = temp_MWD_Daten(i, 1)
                ' Round to three decimals keeps the second column short, well inside the 15
                ' characters the reader takes after the tab.
                Z_Str = Z_Str & vbTab & Round(temp_MWD_Daten(i, 3), 3) & vbNewLine
                temp_Dat_ar(temp_Zeilen_Nr) = Z_Str
            End If
        Next

        temp_Dat_ar(3) = "Anzahl Daten: " & temp_PK_Anz_Daten & vbNewLine

        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name & "\" & temp_MWD_PKDat(1) & ".EVD"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)

        Exit Sub

    End Sub

    ''' <summary>
    ''' Searches every .EVD file in the series folder for one whose line-2 designation equals
    ''' temp_PK_Bez and loads its data into temp_MWD_Daten as an n-by-2 table, with n in (0,0). If
    ''' no file matches, temp_MWD_Daten is left as passed and temp_error stays 0. A failed open of
    ''' any file ends the whole search with the flag from OpenFileFI.
    ''' </summary>
    Public Shared Sub VA_AWG_AbkV_ErgE_einlesen(ByVal temp_Dat_Name As String, ByVal temp_PK_Nr As Integer, ByRef temp_PK_Bez As String, ByRef temp_MWD_Daten As Double(,), ByRef temp_error As Integer)

        Dim temp_ZeilenNr As Integer
        Dim temp_n_Daten As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr As Integer
        Dim temp_Verz_Pfad As String
        Dim temp_Verz_Name As New List(Of String)
        Dim temp_Status As Integer
        Dim temp_lng As Long
        Dim temp_in_txt(1) As String

        On Error GoTo Fehler

        temp_error = 0

        ' Bestimme Verzeichnisse
        temp_Verz_Pfad = Prog_Projekt_Pfad & "Versuche\" & temp_Dat_Name & "\"
        ' The .EVD files are found by extension only, so files written by the zSEV, DSV and
        ' UniAxial writers in the same folder are opened and compared too.
        Dim Ver3 As New System.IO.DirectoryInfo(temp_Verz_Pfad)

        'Kopf
        Dim temp_m As String

        ' Bestimme Daten
        Dim Dirs11() As FileInfo = Ver3.GetFiles("*.EVD")

        For Each Datei11 As System.IO.FileInfo In Dirs11
            OpenFileFI(Datei11.FullName, temp_lng, temp_in_txt, temp_error)
            ' A single unreadable .EVD file stops the search, even if a later file would have
            ' matched.
            If temp_error > 0 Then
                Exit Sub
            End If


            ' bestimme die Bezeichnung des Probekoerpers
            temp_m = Mid(temp_in_txt(2), 17, 50)
            ' "PK Bezeichnung: " is 16 characters long, so the designation starts at 17. The
            ' comparison is an exact string match against up to 50 characters.
            If temp_m = temp_PK_Bez Then
                ' Count from position 15, after "Anzahl Daten: ", up to 10 characters.
                temp_n_Daten = Str2Val(Mid(temp_in_txt(3), 15, 10))
                ' The matrix is redimensioned only for a matching file, so its previous contents
                ' survive when nothing matches.
                ReDim temp_MWD_Daten(temp_n_Daten, 2)
                temp_MWD_Daten(0, 0) = temp_n_Daten
                ' Ausfüllen der Daten
                temp_ZeilenNr = 6
                ' The data lines start at 7, after the six header lines, and split at the single
                ' tab into the first value and up to 15 characters after it.
                For temp_replikaNr = 1 To temp_n_Daten

                    temp_in_txt_Zeile = ""
                    temp_ZeilenNr = temp_ZeilenNr + 1
                    temp_Trenn_ZeigNr = 1

                    Do While temp_in_txt_Zeile <> vbTab
                        temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                        temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                    Loop

                    temp_MWD_Daten(temp_replikaNr, 1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2))
                    temp_MWD_Daten(temp_replikaNr, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))
                Next temp_replikaNr
                ' After the first matching file the loop ends, so later files with the same
                ' designation are not read.
                If temp_m = temp_PK_Bez Then Exit For
            End If

        Next Datei11

        Exit Sub

Fehler:

        temp_error = 1
        Exit Sub

    End Sub

    ''' <summary>
    ''' Deletes every .EVD file in the series folder whose line-2 designation is not among
    ''' temp_PK_Bez(1) to temp_PK_Bez(temp_PK_Anz), so the folder keeps only results for the listed
    ''' specimens. Files that fail to open are kept and skipped, and temp_error ends as the status
    ''' of the last file tried. With temp_PK_Anz = 0, every readable .EVD file is deleted. There is
    ''' no error handler, so a failing delete raises to the caller.
    ''' </summary>
    Public Shared Sub VA_AWG_AbkV_ErgE_loeschen(ByVal temp_Dat_Name As String, ByVal temp_PK_Anz As Integer, ByVal temp_PK_Bez As String(), ByRef temp_error As Integer)
        Dim temp_Verz_Pfad As String
        Dim temp_PK_Bez_help As String
        Dim temp_PK_zuweisung As Integer
        Dim temp_lng As Long
        Dim temp_in_txt(1) As String

        ' Bestimme Verzeichnisse
        temp_Verz_Pfad = Prog_Projekt_Pfad & "Versuche\" & temp_Dat_Name & "\"
        Dim Ver3 As New System.IO.DirectoryInfo(temp_Verz_Pfad)

        ' Bestimme Daten
        Dim Dirs11() As FileInfo = Ver3.GetFiles("*.EVD")

        For Each Datei11 As System.IO.FileInfo In Dirs11

            OpenFileFI(Datei11.FullName, temp_lng, temp_in_txt, temp_error)
            If temp_error > 0 Then
                Continue For
            End If

            temp_PK_Bez_help = Mid(temp_in_txt(2), 17, 50)

            temp_PK_zuweisung = 0
            For i = 1 To temp_PK_Anz
                ' The list is 1-based and the loop does not stop at a match, so duplicates in
                ' temp_PK_Bez change nothing.
                If temp_PK_Bez_help = temp_PK_Bez(i) Then
                    temp_PK_zuweisung = 1
                End If
            Next i

            ' lösche die AWG-Ergebnisse
            If temp_PK_zuweisung = 0 Then
                ' Deletion is by designation inside the file, not by file name, and covers all
                ' .EVD files, whichever writer produced them.
                File.Delete(Datei11.FullName)
            End If

        Next Datei11

    End Sub

    Public Shared Sub VA_AWG_AbkV_Para_speichern(ByVal temp_Dat_Name As String, ByVal temp_PK_Para As Object(,), ByVal temp_Para_TSRST As Object())
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' An unset specimen count becomes 0, which writes a header with no specimen rows. Through
        ' the shared array reference, the caller's matrix sees the 0 too.
        If temp_PK_Para(0, 0) = Nothing Then
            temp_PK_Para(0, 0) = 0
        End If

        ' When no parameters were set, six zero values are written with count 6. This changes the
        ' caller's array, which must have at least seven elements.
        If temp_Para_TSRST(0) = Nothing Then
            temp_Para_TSRST(0) = 6  'Anzahl Parameter
            For i = 1 To 6 Step 1
                temp_Para_TSRST(i) = 0
            Next
        End If
        ' 13 fixed lines plus one per specimen. For n = 2 the bound is 15, exactly the last line
        ' used.
        temp_Dat_ar = New String(13 + temp_PK_Para(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Auswertung Abkühlversuch TSRST - Regressionsparameter" & vbNewLine
        temp_Dat_ar(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(4) = "Probekörperauswahl zur Bestimmung der Parameter" & vbNewLine
        temp_Dat_ar(5) = "Anzahl PK: " & temp_PK_Para(0, 0) & vbNewLine
        temp_Dat_ar(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 6

        For r = 1 To temp_PK_Para(0, 0)
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            ' Each specimen line is its designation, a tab and its value.
            ' VA_AWG_AbkV_Para_einlesen splits the line at that single tab.
            Z_Str = temp_PK_Para(r, 1) & vbTab & temp_PK_Para(r, 2) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str
        Next r

        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "Parameter Regressionsfunktion" & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "Anzahl Parameter: " & temp_Para_TSRST(0) & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "b1" & vbTab & "b2" & vbTab & "b3" & vbTab & "b4" & vbTab & "b5" & vbTab & "R²" & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1

        ' The parameter line follows the same first, middle, last pattern as the other writers.
        ' With the default count 6 it holds b1 to b5 and R², separated by five tabs.
        Z_Str = temp_Para_TSRST(1)

        For s = 2 To temp_Para_TSRST(0) - 1

            Z_Str = Z_Str & vbTab & temp_Para_TSRST(s)

        Next

        Z_Str = Z_Str & vbTab & temp_Para_TSRST(temp_Para_TSRST(0)) & vbNewLine

        temp_Dat_ar(temp_Zeilen_Nr) = Z_Str

        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Dat_Name & ".AVP"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)
        Exit Sub
    End Sub


    Public Shared Sub VA_AWG_AbkV_Para_einlesen(ByVal temp_Dat_Pfad As String, ByRef temp_PK_Para As Object(,), ByRef temp_Para_TSRST As Object(), ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_ZeilenNr, temp_SpaltenNr, temp_n_PK, temp_n_Para_TSRST As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr, temp_Trenn_ZeigNr_2 As Integer
        Dim temp_in_txt(1) As String

        ReDim temp_PK_Para(1, 2)
        temp_PK_Para(0, 0) = 0

        ' The default of six zero-filled parameters stays in place when the open fails or the
        ' handler runs before the real count is read.
        ReDim temp_Para_TSRST(6)
        temp_Para_TSRST(0) = 6

        On Error GoTo Fehler

        temp_Error = 0
        OpenFileFI(temp_Dat_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        temp_ZeilenNr = 6
        ' "Anzahl PK: " is 11 characters, so the specimen count starts at 12.
        temp_n_PK = Str2Val(Mid(temp_in_txt(5), 12, 50))
        If temp_n_PK > 0 Then
            ReDim temp_PK_Para(temp_n_PK, 2)
            temp_PK_Para(0, 0) = temp_n_PK
            ' Einlesen der Datenreihe
            For temp_SpaltenNr = 1 To temp_n_PK

                temp_in_txt_Zeile = ""
                temp_ZeilenNr = temp_ZeilenNr + 1
                temp_Trenn_ZeigNr = 1

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop
                temp_PK_Para(temp_SpaltenNr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)
                temp_PK_Para(temp_SpaltenNr, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

            Next temp_SpaltenNr
        End If

        ' Bestimme die Parameter von TSRST
        temp_ZeilenNr = temp_ZeilenNr + 3
        temp_n_Para_TSRST = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 19, 50))
        ' The default array is replaced by one of exactly m + 1 elements, with m read from the
        ' file.
        ReDim temp_Para_TSRST(temp_n_Para_TSRST)
        temp_Para_TSRST(0) = temp_n_Para_TSRST

        temp_ZeilenNr = temp_ZeilenNr + 4
        temp_in_txt_Zeile = ""
        temp_Trenn_ZeigNr = 1
        Do While temp_in_txt_Zeile <> vbTab
            temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
            temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
        Loop
        temp_Para_TSRST(1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2))
        ' Fields 2 to m-1 lie between tabs. Field m is the up-to-15 characters after the last tab,
        ' read below.
        For temp_SpaltenNr_2 = 2 To temp_n_Para_TSRST - 1

            temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
            temp_in_txt_Zeile = ""

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_Para_TSRST(temp_SpaltenNr_2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))

        Next temp_SpaltenNr_2

        temp_Para_TSRST(temp_n_Para_TSRST) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        Exit Sub

Fehler:

        temp_Error = 1
        Exit Sub

    End Sub

    Public Shared Sub VA_AWG_ZugF_Para_speichern(ByVal temp_Dat_Name As String, ByVal temp_PK_Para As Object(,), ByVal temp_Bez_AbkV As String)
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' An unset count becomes 0, so only the fixed lines are written. The caller's matrix
        ' receives the 0 as well.
        If temp_PK_Para(0, 0) = Nothing Then
            temp_PK_Para(0, 0) = 0
        End If

        temp_Dat_ar = New String(10 + temp_PK_Para(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Auswertung Zugfestigkeit UTST - Zugfestigkeitsreserve" & vbNewLine
        temp_Dat_ar(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(4) = "Probekörperauswahl zur Bestimmung der Parameter" & vbNewLine
        temp_Dat_ar(5) = "Anzahl PK: " & temp_PK_Para(0, 0) & vbNewLine
        temp_Dat_ar(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 6

        For r = 1 To temp_PK_Para(0, 0)
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            Z_Str = temp_PK_Para(r, 1) & vbTab & temp_PK_Para(r, 2) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str
        Next r

        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "Auswertungsdatei für Abkühlversuch" & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        ' "Bezeichnung: " is 13 characters, so VA_AWG_ZugF_Para_einlesen reads the name from
        ' position 14, three lines after the last specimen row.
        temp_Dat_ar(temp_Zeilen_Nr) = "Bezeichnung: " & temp_Bez_AbkV & vbNewLine
        temp_Zeilen_Nr = temp_Zeilen_Nr + 1
        temp_Dat_ar(temp_Zeilen_Nr) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Dat_Name & ".ZFP"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)
        Exit Sub
    End Sub

    Public Shared Sub VA_AWG_ZugF_Para_einlesen(ByVal temp_Dat_Pfad As String, ByRef temp_PK_Para As Object(,), ByRef temp_Bez_AbkV As String, ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_ZeilenNr, temp_SpaltenNr, temp_n_PK, temp_n_Para_TSRST As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr, temp_Trenn_ZeigNr2 As Integer
        Dim temp_in_txt(1) As String

        ReDim temp_PK_Para(1, 2)
        temp_PK_Para(0, 0) = 0

        On Error GoTo Fehler

        temp_Error = 0
        OpenFileFI(temp_Dat_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        temp_ZeilenNr = 6
        temp_n_PK = Str2Val(Mid(temp_in_txt(5), 12, 50))
        If temp_n_PK > 0 Then
            ReDim temp_PK_Para(temp_n_PK, 2)
            temp_PK_Para(0, 0) = temp_n_PK
            ' Einlesen der Datenreihe
            For temp_SpaltenNr = 1 To temp_n_PK

                temp_in_txt_Zeile = ""
                temp_ZeilenNr = temp_ZeilenNr + 1
                temp_Trenn_ZeigNr = 1

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop
                temp_PK_Para(temp_SpaltenNr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)
                temp_PK_Para(temp_SpaltenNr, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

            Next temp_SpaltenNr
        End If

        ' Auflesen der verwendeten Bezeichnungen für AbkV
        temp_ZeilenNr = temp_ZeilenNr + 3
        ' After the specimen rows, +3 skips the dash rule and title to reach the "Bezeichnung: "
        ' line. Up to 50 characters from position 14 are returned.
        temp_Bez_AbkV = Mid(temp_in_txt(temp_ZeilenNr), 14, 50)

        Exit Sub

Fehler:

        temp_Error = 1
        Exit Sub

    End Sub


    Public Shared Sub VA_AWG_zSEV_ErgE_speichern(ByVal temp_Dat_Name As String, ByVal temp_PK_Bez As String, ByVal temp_MWD_Daten As Double(,), ByVal temp_MWD_PKDat As Object())
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' temp_MWD_Daten(0,0) ist Anzahl Replikate
        temp_Dat_ar = New String(6 + temp_MWD_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "PK Bezeichnung: " & temp_MWD_PKDat(1) & vbNewLine
        temp_Dat_ar(3) = "Anzahl Daten: " & temp_MWD_Daten(0, 0) & vbNewLine
        temp_Dat_ar(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Dat_ar(5) = "N [-]" & vbTab & "ET(dyn) [mm]" & vbNewLine
        temp_Dat_ar(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 6
        Z_Str = ""

        For r = 1 To temp_MWD_Daten(0, 0)
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            Z_Str = temp_MWD_Daten(r, 1)
            ' Column 4 rounded to six decimals becomes the second field. The reader returns it in
            ' column 2 of its own matrix.
            Z_Str = Z_Str & vbTab & Round(temp_MWD_Daten(r, 4), 6) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str
        Next

        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_PK_Bez & ".EVD"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)

    End Sub

    ''' <summary>
    ''' Opens &lt;temp_PK_Bez&gt;.EVD directly by name and loads its data lines into an n-by-2
    ''' matrix, with n in (0,0). The file name must match the temp_PK_Bez used when it was written.
    ''' </summary>
    Public Shared Sub VA_AWG_zSEV_ErgE_einlesen(ByVal temp_Dat_Name As String, ByVal temp_PK_Bez As String, ByRef temp_MWD_Daten As Double(,), ByRef temp_error As Integer)

        Dim temp_ZeilenNr As Integer
        Dim temp_n_Daten As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr As Integer
        Dim temp_Verz_Pfad As String
        Dim temp_Verz_Name As New List(Of String)
        Dim temp_Status As Integer
        Dim temp_lng As Long
        Dim temp_in_txt(1) As String

        On Error GoTo Fehler

        temp_error = 0

        ' Bestimme Daten
        OpenFileFI(Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name & "\" & temp_PK_Bez & ".EVD", temp_lng, temp_in_txt, temp_error)
        If temp_error > 0 Then
            Exit Sub
        End If

        ' bestimme die Anzahl der Datenzeilen
        temp_n_Daten = Str2Val(Mid(temp_in_txt(3), 15, 10))
        ReDim temp_MWD_Daten(temp_n_Daten, 2)
        temp_MWD_Daten(0, 0) = temp_n_Daten
        ' Ausfüllen der Daten
        temp_ZeilenNr = 6
        For temp_replikaNr = 1 To temp_n_Daten

            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            ' The first field ends at the single tab. The second field is the up-to-15 characters
            ' after it.
            temp_MWD_Daten(temp_replikaNr, 1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2))
            temp_MWD_Daten(temp_replikaNr, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))
        Next temp_replikaNr

        Exit Sub

Fehler:

        temp_error = 1
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same deletion rule as VA_AWG_AbkV_ErgE_loeschen: every .EVD file whose line-2 designation
    ''' (from position 17) is not in temp_PK_Bez(1..temp_PK_Anz) is deleted. Unreadable files are
    ''' kept, and temp_error reflects the last open.
    ''' </summary>
    Public Shared Sub VA_AWG_zSEV_ErgE_loeschen(ByVal temp_Dat_Name As String, ByVal temp_PK_Anz As Integer, ByVal temp_PK_Bez As String(), ByRef temp_error As Integer)
        Dim temp_Verz_Pfad As String
        Dim temp_PK_Bez_help As String
        Dim temp_PK_zuweisung As Integer
        Dim temp_lng As Long
        Dim temp_in_txt(1) As String

        ' Bestimme Verzeichnisse
        temp_Verz_Pfad = Prog_Projekt_Pfad & "Versuche\" & temp_Dat_Name & "\"
        Dim Ver3 As New System.IO.DirectoryInfo(temp_Verz_Pfad)

        ' Bestimme Daten
        Dim Dirs11() As FileInfo = Ver3.GetFiles("*.EVD")

        For Each Datei11 As System.IO.FileInfo In Dirs11

            OpenFileFI(Datei11.FullName, temp_lng, temp_in_txt, temp_error)
            If temp_error > 0 Then
                Continue For
            End If

            temp_PK_Bez_help = Mid(temp_in_txt(2), 17, 50)

            temp_PK_zuweisung = 0
            For i = 1 To temp_PK_Anz
                ' A match anywhere in the list keeps the file. The loop runs to the end
                ' regardless.
                If temp_PK_Bez_help = temp_PK_Bez(i) Then
                    temp_PK_zuweisung = 1
                End If
            Next i

            ' lösche die AWG-Ergebnisse
            If temp_PK_zuweisung = 0 Then
                File.Delete(Datei11.FullName)
            End If

        Next Datei11

    End Sub

    Public Shared Sub VA_AWG_DSV_ErgE_speichern(ByVal temp_Dat_Name As String, ByVal temp_PK_Bez As String, ByVal temp_MWD_Daten As Double(,), ByVal temp_MWD_PKDat As Object(), ByVal temp_Para_ImKK As Double())
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' temp_MWD_Daten(0,0) ist Anzahl Replikate
        temp_Dat_ar = New String(12 + temp_MWD_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "PK Bezeichnung: " & temp_MWD_PKDat(1) & vbNewLine
        temp_Dat_ar(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(4) = "Parameter Impulskriechkurve" & vbNewLine
        temp_Dat_ar(5) = "a" & vbTab & "b" & vbTab & "k" & vbTab & "c" & vbTab & "d" & vbTab & "R²" & vbNewLine
        ' Six values joined by five tabs. The reader takes field 1, fields 2 to 5 and field 6 from
        ' this line, so temp_Para_ImKK must hold elements 1 to 6.
        temp_Dat_ar(6) = temp_Para_ImKK(1) & vbTab & temp_Para_ImKK(2) & vbTab & temp_Para_ImKK(3) & vbTab & temp_Para_ImKK(4) & vbTab & temp_Para_ImKK(5) & vbTab & temp_Para_ImKK(6) & vbNewLine
        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(8) = "Versuchsdaten" & vbNewLine
        temp_Dat_ar(9) = "Anzahl Daten: " & temp_MWD_Daten(0, 0) & vbNewLine
        temp_Dat_ar(10) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(11) = "N [-]" & vbTab & "Dehnung [promille]" & vbTab & "Dehnungsrate [promille/N *10^-4]" & vbNewLine
        temp_Dat_ar(12) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 12
        Z_Str = ""

        For r = 1 To temp_MWD_Daten(0, 0)
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            Z_Str = temp_MWD_Daten(r, 1)
            ' Each data line has three fields and two tabs, which VA_AWG_DSV_ErgE_einlesen splits
            ' into columns 1 to 3 of its result.
            Z_Str = Z_Str & vbTab & Round(temp_MWD_Daten(r, 4), 6) & vbTab & Round(temp_MWD_Daten(r, 5), 6) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str
        Next

        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_PK_Bez & ".EVD"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)

    End Sub

    Public Shared Sub VA_AWG_DSV_ErgE_einlesen(ByVal temp_Dat_Name As String, ByVal temp_PK_Bez As String, ByRef temp_MWD_Daten As Double(,), ByRef temp_Para_ImKK As Double(), ByRef temp_error As Integer)

        Dim temp_ZeilenNr As Integer
        Dim temp_n_Daten, temp_SpaltenNr As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr As Integer
        Dim temp_Trenn_ZeigNr2 As Integer
        Dim temp_lng As Long
        Dim temp_in_txt(1) As String


        On Error GoTo Fehler

        temp_error = 0

        ' Bestimme Daten
        OpenFileFI(Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name & "\" & temp_PK_Bez & ".EVD", temp_lng, temp_in_txt, temp_error)
        If temp_error > 0 Then
            Exit Sub
        End If

        ' Redimensioning replaces the caller's parameter array with seven empty elements. Index 0
        ' stays unused.
        ReDim temp_Para_ImKK(6)

        ' einlesen des Spaltenkopf
        temp_ZeilenNr = 6
        temp_in_txt_Zeile = ""
        temp_Trenn_ZeigNr = 1

        Do While temp_in_txt_Zeile <> vbTab
            temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
            temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
        Loop
        temp_Para_ImKK(1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)) ' übertragen der Daten

        ' Parameters 2 to 5 are the middle fields. Parameter 6, R², is the text after the fifth
        ' tab.
        For temp_SpaltenNr_2 = 2 To 5

            temp_Trenn_ZeigNr2 = temp_Trenn_ZeigNr
            temp_in_txt_Zeile = ""

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_Para_ImKK(temp_SpaltenNr_2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr2 - 1))

        Next temp_SpaltenNr_2

        temp_Para_ImKK(6) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))


        ' bestimme die Anzahl der Datenzeilen
        temp_n_Daten = Str2Val(Mid(temp_in_txt(9), 15, 20))
        ReDim temp_MWD_Daten(temp_n_Daten, 3)
        temp_MWD_Daten(0, 0) = temp_n_Daten
        ' Ausfüllen der Daten
        temp_ZeilenNr = 12
        ' Data lines start at 13, after the twelve header lines.
        For temp_replikaNr = 1 To temp_n_Daten

            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_MWD_Daten(temp_replikaNr, 1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2))

            temp_in_txt_Zeile = ""
            ' The second field starts right after the first tab. Its length is end minus start
            ' minus 1, as in the other tab scans.
            temp_Trenn_ZeigNr2 = temp_Trenn_ZeigNr
            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop
            temp_MWD_Daten(temp_replikaNr, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr2 - 1))

            ' The third field is whatever follows the second tab, up to 15 characters.
            temp_MWD_Daten(temp_replikaNr, 3) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        Next temp_replikaNr


        Exit Sub

Fehler:

        temp_error = 1
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same deletion rule as the other two _loeschen methods, applied to all .EVD files in the
    ''' series folder: a file whose line-2 designation is not listed is deleted, and an unreadable
    ''' one is kept.
    ''' </summary>
    Public Shared Sub VA_AWG_DSV_ErgE_loeschen(ByVal temp_Dat_Name As String, ByVal temp_PK_Anz As Integer, ByVal temp_PK_Bez As String(), ByRef temp_error As Integer)
        Dim temp_Verz_Pfad As String
        Dim temp_PK_Bez_help As String
        Dim temp_PK_zuweisung As Integer
        Dim temp_lng As Long
        Dim temp_in_txt(1) As String

        ' Bestimme Verzeichnisse
        temp_Verz_Pfad = Prog_Projekt_Pfad & "Versuche\" & temp_Dat_Name & "\"
        Dim Ver3 As New System.IO.DirectoryInfo(temp_Verz_Pfad)

        ' Bestimme Daten
        Dim Dirs11() As FileInfo = Ver3.GetFiles("*.EVD")

        For Each Datei11 As System.IO.FileInfo In Dirs11

            OpenFileFI((Datei11.FullName), temp_lng, temp_in_txt, temp_error)
            If temp_error > 0 Then
                Continue For
            End If

            temp_PK_Bez_help = Mid(temp_in_txt(2), 17, 50)

            temp_PK_zuweisung = 0
            For i = 1 To temp_PK_Anz
                If temp_PK_Bez_help = temp_PK_Bez(i) Then
                    temp_PK_zuweisung = 1
                End If
            Next i

            ' lösche die AWG-Ergebnisse
            If temp_PK_zuweisung = 0 Then
                File.Delete(Datei11.FullName)
            End If

        Next Datei11
    End Sub

    Public Shared Sub VA_AWG_UniAxial_ImKK_ErgE_speichern(ByVal temp_Dat_Name As String, ByVal temp_PK_Bez As String, ByVal temp_MWD_Daten As Double(,))
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' temp_MWD_Daten(0,0) ist Anzahl Replikate
        temp_Dat_ar = New String(8 + temp_MWD_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "PK Bezeichnung: " & temp_PK_Bez & vbNewLine
        temp_Dat_ar(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(4) = "Versuchsdaten" & vbNewLine
        temp_Dat_ar(5) = "Anzahl Daten: " & temp_MWD_Daten(0, 0) & vbNewLine
        temp_Dat_ar(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(7) = "N [-]" & vbTab & "pl. Dehnung [promille]" & vbNewLine
        temp_Dat_ar(8) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 8
        Z_Str = ""

        For r = 1 To temp_MWD_Daten(0, 0)
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            Z_Str = temp_MWD_Daten(r, 1)
            ' Two fields per line, one tab between them, matching the single tab scan in the
            ' reader.
            Z_Str = Z_Str & vbTab & Round(temp_MWD_Daten(r, 2), 6) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str
        Next

        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_PK_Bez & ".EVD"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)
    End Sub

    Public Shared Sub VA_AWG_UniAxial_ImKK_ErgE_einlesen(ByVal temp_Dat_Name As String, ByVal temp_PK_Bez As String, ByRef temp_MWD_Daten As Double(,), ByRef temp_error As Integer)

        Dim temp_ZeilenNr As Integer
        Dim temp_n_Daten As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr As Integer
        Dim temp_lng As Long
        Dim temp_in_txt(1) As String

        On Error GoTo Fehler

        temp_error = 0

        ' Bestimme Daten
        OpenFileFI(Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name & "\" & temp_PK_Bez & ".EVD", temp_lng, temp_in_txt, temp_error)
        If temp_error > 0 Then
            Exit Sub
        End If

        ' bestimme die Anzahl der Datenzeilen
        temp_n_Daten = Str2Val(Mid(temp_in_txt(5), 15, 20))
        ReDim temp_MWD_Daten(temp_n_Daten, 2)
        temp_MWD_Daten(0, 0) = temp_n_Daten
        ' Ausfüllen der Daten
        temp_ZeilenNr = 8
        For temp_replikaNr = 1 To temp_n_Daten

            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_MWD_Daten(temp_replikaNr, 1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2))
            temp_MWD_Daten(temp_replikaNr, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))
        Next temp_replikaNr

        Exit Sub

Fehler:

        temp_error = 1
        Exit Sub
    End Sub

    Public Shared Sub VA_AWG_UniAxial_ImKK_Modell_speichern(ByVal temp_Dat_Name As String, ByVal temp_ImKK_Daten As Object(,))
        Dim temp_Dat_ar(13) As String
        Dim Z_Str As String
        Dim temp_Datei_Pfad As String
        Dim temp_Dat_File_Output As Integer

        ' An unset count turns the matrix into an empty result with both counts 0. The reader
        ' rejects such a file.
        If temp_ImKK_Daten(0, 0) = Nothing Then
            temp_ImKK_Daten(0, 0) = 0
            temp_ImKK_Daten(0, 1) = 0
        End If

        temp_Dat_ar = New String(15 + temp_ImKK_Daten(0, 0)) {}

        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Auswertung ImKK Modell" & vbNewLine
        temp_Dat_ar(3) = "Anzahl Daten: " & temp_ImKK_Daten(0, 0) & vbNewLine
        temp_Dat_ar(4) = "Anzahl Parameter: " & temp_ImKK_Daten(0, 1) & vbNewLine
        temp_Dat_ar(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Dat_ar(6) = "Parameter ImKK Modell" & vbNewLine
        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(8) = "A" & vbTab & "B" & vbTab & "R² [-]" & vbNewLine
        temp_Dat_ar(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        For g = 1 To temp_ImKK_Daten(0, 1)

            Z_Str = temp_ImKK_Daten(1, 0)

            For s = 2 To temp_ImKK_Daten(0, 1) - 1

                Z_Str = Z_Str & vbTab & temp_ImKK_Daten(s, 0)

            Next

            Z_Str = Z_Str & vbTab & temp_ImKK_Daten(temp_ImKK_Daten(0, 1), 0) & vbNewLine

            temp_Dat_ar(10) = Z_Str

        Next

        ' Parameter der Probekörpermerkmale auswerten

        temp_Dat_ar(11) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(12) = "Daten für ImKK Modell" & vbNewLine
        temp_Dat_ar(13) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(14) = "PK-Bez." & vbTab & "T [°C]" & vbTab & "f [Hz]" & vbTab & "eps elastisch [promille]" & vbTab & "Auswahl" & vbNewLine
        temp_Dat_ar(15) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Zeilen_Nr As Integer
        temp_Zeilen_Nr = 15

        For r = 1 To temp_ImKK_Daten(0, 0)

            temp_Zeilen_Nr = temp_Zeilen_Nr + 1

            Z_Str = temp_ImKK_Daten(r, 1)

            For c = 2 To 4

                Z_Str = Z_Str & vbTab & temp_ImKK_Daten(r, c)

            Next c

            Z_Str = Z_Str & vbTab & temp_ImKK_Daten(r, 5) & vbNewLine
            temp_Dat_ar(temp_Zeilen_Nr) = Z_Str

        Next r


        temp_Datei_Pfad = Prog_Projekt_Pfad + "Versuche\" & temp_Dat_Name + "\" & temp_Dat_Name & ".IKM"
        temp_Dat_File_Output = FreeFile()
        FileOpen(temp_Dat_File_Output, temp_Datei_Pfad, OpenMode.Output)
        For temp_Dat_Zeile_Nr = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_Dat_Zeile_Nr))
        Next
        FileClose(temp_Dat_File_Output)

    End Sub

    ''' <summary>
    ''' Counterpart of VA_AWG_UniAxial_ImKK_Modell_speichern, parsed like VA_AWG_HK_einlesen. The
    ''' matrix is 0..max(n, p) by 0..5, parameters go into column 0 of rows 1..p, and records into
    ''' columns 1 to 5 of rows 1..n.
    ''' </summary>
    Public Shared Sub VA_AWG_UniAxial_ImKK_Modell_einlesen(ByVal temp_Dat_Pfad As String, ByRef temp_ImKK_Daten As Object(,), ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_ZeilenNr, temp_SpaltenNr As Integer
        Dim temp_n_Daten_PK_Merkmal, temp_n_Daten_ImKK_Kurve As Integer
        Dim temp_in_txt_Zeile As String
        Dim temp_Trenn_ZeigNr, temp_Trenn_ZeigNr_2 As Integer
        Dim temp_n_ReS As Integer
        Dim temp_in_txt(1) As String

        ReDim temp_ImKK_Daten(1, 2)
        temp_ImKK_Daten(0, 1) = 0
        temp_ImKK_Daten(0, 2) = 0

        On Error GoTo Fehler

        temp_Error = 0
        OpenFileFI(temp_Dat_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        ' Bestimme die Anzahl der Spalten und Zeilen
        temp_n_Daten_PK_Merkmal = CInt(Str2Val(Mid(temp_in_txt(3), 15, 50)))
        ' Counts are taken from positions 15 and 19, one past the labels "Anzahl Daten: " and
        ' "Anzahl Parameter: ".
        temp_n_Daten_ImKK_Kurve = CInt(Str2Val(Mid(temp_in_txt(4), 19, 50)))

        ' redemtsionieren der Ergebnismatrix
        If temp_n_Daten_PK_Merkmal >= temp_n_Daten_ImKK_Kurve Then
            ReDim temp_ImKK_Daten(temp_n_Daten_PK_Merkmal, 5)
        Else
            ReDim temp_ImKK_Daten(temp_n_Daten_ImKK_Kurve, 5)
        End If
        temp_ImKK_Daten(0, 0) = temp_n_Daten_PK_Merkmal
        temp_ImKK_Daten(0, 1) = temp_n_Daten_ImKK_Kurve

        ' erste Zeile des Ziel-Datensatzes (Merkmalnamen) anstellen
        temp_ZeilenNr = 10
        ' A zero count returns temp_Error = 1 with the counts already in row 0.
        If temp_ImKK_Daten(0, 0) = 0 Or temp_ImKK_Daten(0, 1) = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        ' einlesen der Parameterwerte für ImKK

        ' einlesen des Spaltenkopf
        temp_in_txt_Zeile = ""
        temp_Trenn_ZeigNr = 1

        Do While temp_in_txt_Zeile <> vbTab
            temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
            temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
        Loop
        temp_ImKK_Daten(1, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)) ' übertragen der Daten
        ' Einlesen der WErte der Spaltenbezeichnungen
        If temp_ImKK_Daten(0, 1) > 2 Then
            For temp_SpaltenNr_2 = 2 To temp_ImKK_Daten(0, 1) - 1

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""

                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop

                temp_ImKK_Daten(temp_SpaltenNr_2, 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))

            Next temp_SpaltenNr_2
        End If

        ' Einlesen letzte Spalte des ImKK-Kopfes
        temp_ImKK_Daten(temp_ImKK_Daten(0, 1), 0) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        temp_ZeilenNr = 15
        ' Einlesen der Werte
        For replikaNr = 1 To temp_ImKK_Daten(0, 0)

            temp_in_txt_Zeile = ""
            temp_ZeilenNr = temp_ZeilenNr + 1
            temp_Trenn_ZeigNr = 1

            Do While temp_in_txt_Zeile <> vbTab
                temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
            Loop

            temp_ImKK_Daten(replikaNr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)
            For temp_SpaltenNr_2 = 2 To 4

                temp_Trenn_ZeigNr_2 = temp_Trenn_ZeigNr
                temp_in_txt_Zeile = ""
                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop


                temp_ImKK_Daten(replikaNr, temp_SpaltenNr_2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr_2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr_2 - 1))


            Next temp_SpaltenNr_2

            temp_ImKK_Daten(replikaNr, 5) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 15))

        Next replikaNr

        Exit Sub

Fehler:
        'Error Raised

        temp_Error = 1

        Exit Sub
    End Sub

    ''' <summary>
    ''' Loads the import configurations into the shared VA_PM_config. temp_index 1 reads the global
    ''' copy under Prog_AppDataPfad_global(2)\PM_Konfiguration, and temp_index 2 reads the copy in
    ''' the project's Versuche folder. Row 0, column 0 gets the count, and each row 1..n gets eleven
    ''' columns: column 1 as text and columns 2 to 11 through Str2Val. There is no error handler, so
    ''' a runtime error while parsing raises to the caller.
    ''' </summary>
    Public Shared Sub VA_config_oeffnen(ByVal temp_index As Integer, ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_Pfad As String
        Dim temp_in_txt(1) As String
        Dim temp_Kopf_Str As String
        Dim temp_ZeilenNr As Integer
        Dim temp_n_config As Integer
        Dim temp_SpaltenNr As Integer
        Dim temp_Trenn_ZeigNr As Integer
        Dim temp_Trenn_ZeigNr2 As Integer
        Dim temp_in_txt_Zeile As String

        temp_Pfad = ""

        ' Any temp_index other than 1 or 2 leaves the path empty, and that empty path is what
        ' OpenFileFI receives.
        If temp_index = 1 Then
            temp_Pfad = Prog_AppDataPfad_global(2) & "\" + "PM_Konfiguration" + "\" & "VA_PM_config" + ".CFG"
        End If
        If temp_index = 2 Then
            temp_Pfad = Prog_Projekt_Pfad + "Versuche" + "\" + "VA_PM_config" + ".CFG"
        End If

        temp_Error = 0
        OpenFileFI(temp_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then Exit Sub

        ' einlesen des Inhalts aus der CFG-Datei

        ' Anzahl der Konfigurationen darin
        temp_Kopf_Str = temp_in_txt(4)
        ' "Anzahl Konfigurationen: " is 24 characters, so the count starts at position 25.
        temp_n_config = Str2Val(Mid(temp_Kopf_Str, 25, 10))


        ' resdimentionieren der VA_PM_config
        ReDim VA_PM_config(temp_n_config, 11)
        ' ReDim without Preserve discards every earlier row and every other row-0 cell, including
        ' the selected configuration number that VA_MWD_Datei_txt_einlesen reads from (0, 3).
        VA_PM_config(0, 0) = temp_n_config

        ' Einlesen der Datenzeilen
        If temp_n_config > 0 Then

            temp_ZeilenNr = 7

            For temp_confignr = 1 To temp_n_config

                ' Daten beziehen
                temp_in_txt_Zeile = ""
                temp_ZeilenNr = temp_ZeilenNr + 1
                temp_Trenn_ZeigNr = 1
                ' The first field is the configuration name and ends at the first tab. It stays
                ' text.
                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop

                ' übertragen der Daten
                VA_PM_config(temp_confignr, 1) = Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2)
                ' einlesen der Int-Daten
                For temp_SpaltenNr = 2 To 10

                    temp_Trenn_ZeigNr2 = temp_Trenn_ZeigNr
                    temp_in_txt_Zeile = ""

                    Do While temp_in_txt_Zeile <> vbTab
                        temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                        temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                    Loop

                    ' Fields 2 to 10 lie between tabs. Each is converted with Str2Val, so text
                    ' that Str2Val cannot convert is lost in these columns.
                    VA_PM_config(temp_confignr, temp_SpaltenNr) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr2 - 1))

                Next temp_SpaltenNr

                ' The eleventh field is the text after the tenth tab, limited to 10 characters.
                VA_PM_config(temp_confignr, 11) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 10))

            Next temp_confignr

        End If

    End Sub

    ''' <summary>
    ''' Loads the column assignments for each configuration into VA_PM_config_Zuordnung(k, 1..20,
    ''' 1..2). The count comes from VA_PM_config(0, 0), not from the file, so VA_config_oeffnen must
    ''' have run first for the same set of configurations. Each configuration occupies two lines,
    ''' filling plane 1 and plane 2, with twenty tab-separated numbers each.
    ''' </summary>
    Public Shared Sub VA_config_Zuord_oeffnen(ByVal temp_index As Integer, ByRef temp_Error As Integer)

        Dim temp_lng As Long
        Dim temp_Pfad As String
        Dim temp_in_txt(1) As String
        Dim temp_Kopf_Str As String
        Dim temp_ZeilenNr As Integer
        Dim temp_n_config As Integer
        Dim temp_SpaltenNr As Integer
        Dim temp_Trenn_ZeigNr As Integer
        Dim temp_Trenn_ZeigNr2 As Integer
        Dim temp_in_txt_Zeile As String

        temp_Pfad = ""

        If temp_index = 1 Then
            temp_Pfad = Prog_AppDataPfad_global(2) & "\" + "PM_Konfiguration" + "\" & "VA_PM_config_Zuordnung" + ".CFG"
        End If
        If temp_index = 2 Then
            temp_Pfad = Prog_Projekt_Pfad + "Versuche" + "\" + "VA_PM_config_Zuordnung" + ".CFG"
        End If

        temp_Error = 0
        OpenFileFI(temp_Pfad, temp_lng, temp_in_txt, temp_Error)
        If temp_Error > 0 Then Exit Sub

        ' einlesen des Inhalts aus der CFG-Datei

        ' Anzahl der Konfigurationen darin
        temp_n_config = VA_PM_config(0, 0)

        ' resdimentionieren der VA_PM_config_Zuordnung
        ReDim VA_PM_config_Zuordnung(temp_n_config, 20, 2)


        ' Einlesen der Datenzeilen
        If temp_n_config > 0 Then

            temp_ZeilenNr = 7

            For temp_confignr = 1 To temp_n_config

                ' Einlesen Datenzeile 1
                temp_in_txt_Zeile = ""
                temp_ZeilenNr = temp_ZeilenNr + 1
                temp_Trenn_ZeigNr = 1
                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop

                ' einlesen der Float-Daten
                VA_PM_config_Zuordnung(temp_confignr, 1, 1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2))
                ' Fields 2 to 19 lie between tabs. Field 20 follows the last tab and is read below
                ' with a 10-character limit.
                For temp_SpaltenNr = 2 To 19

                    temp_Trenn_ZeigNr2 = temp_Trenn_ZeigNr
                    temp_in_txt_Zeile = ""

                    Do While temp_in_txt_Zeile <> vbTab
                        temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                        temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                    Loop

                    VA_PM_config_Zuordnung(temp_confignr, temp_SpaltenNr, 1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr2 - 1))

                Next temp_SpaltenNr

                VA_PM_config_Zuordnung(temp_confignr, 20, 1) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 10))

                ' Einlesen Datenzeile 2
                temp_in_txt_Zeile = ""
                ' The second line of the pair fills plane 2 in the same way, restarting the scan
                ' at position 1.
                temp_ZeilenNr = temp_ZeilenNr + 1
                temp_Trenn_ZeigNr = 1
                Do While temp_in_txt_Zeile <> vbTab
                    temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                    temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                Loop
                ' einlesen der Float-Daten
                VA_PM_config_Zuordnung(temp_confignr, 1, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), 1, temp_Trenn_ZeigNr - 2))
                For temp_SpaltenNr = 2 To 19

                    temp_Trenn_ZeigNr2 = temp_Trenn_ZeigNr
                    temp_in_txt_Zeile = ""

                    Do While temp_in_txt_Zeile <> vbTab
                        temp_in_txt_Zeile = Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 1)
                        temp_Trenn_ZeigNr = temp_Trenn_ZeigNr + 1
                    Loop

                    VA_PM_config_Zuordnung(temp_confignr, temp_SpaltenNr, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr2, temp_Trenn_ZeigNr - temp_Trenn_ZeigNr2 - 1))

                Next temp_SpaltenNr

                VA_PM_config_Zuordnung(temp_confignr, 20, 2) = Str2Val(Mid(temp_in_txt(temp_ZeilenNr), temp_Trenn_ZeigNr, 10))


            Next temp_confignr

        End If

    End Sub

    Public Shared Sub VA_config_speichern(ByVal temp_index As Integer, ByRef temp_Error As Integer)

        Dim temp_Dat_File_Output As Integer
        Dim temp_Dat_ar(1) As String
        Dim temp_Text_Zeile As String
        Dim temp_Zeilen_Nr As Integer
        Dim temp_n_config As Integer
        Dim temp_Spalten_Nr As Integer
        Dim temp_PFad As String

        On Error GoTo Fehler

        temp_PFad = ""

        If temp_index = 1 Then
            temp_PFad = Prog_AppDataPfad_global(2) & "\" + "PM_Konfiguration" + "\" & "VA_PM_config" + ".CFG"
        End If
        If temp_index = 2 Then
            temp_PFad = Prog_Projekt_Pfad + "Versuche" + "\" + "VA_PM_config" + ".CFG"
        End If


        ' redemitionieren der config-Datei
        ReDim temp_Dat_ar(1 + 6 + VA_PM_config(0, 0))

        ' The array bound 7 + n gives indices 0..7+n: seven header lines and one line per
        ' configuration. With three configurations, the last line is 10.
        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Konfigurationsdatei" & vbNewLine
        temp_Dat_ar(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' The count follows the 24-character label, matching the read position 25 in
        ' VA_config_oeffnen.
        temp_Dat_ar(4) = "Anzahl Konfigurationen: " & VA_PM_config(0, 0) & vbNewLine
        temp_Dat_ar(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(6) = "Bezeichnung" & vbTab & "Trennzeichen" & vbTab & "Daten ab Zeile" & vbTab &
                        "Anzahl Spalten" & vbTab & "Index Vert.-MS" & vbTab & "MB Vert.-MS" & vbTab &
                        "Index Horiz.-MS" & vbTab & "MB Horiz.-MS" & vbTab & "PM Wille" & vbTab & "Index PK" & vbTab & "Index VD" & vbNewLine
        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Zeilen_Nr = 7

        ' Eintragen der Daten
        For temp_n_config = 1 To VA_PM_config(0, 0)

            ' Eintragen der Daten in Str. String-Variablen können Zahlen ohne Probleme aufnehmen.
            temp_Text_Zeile = VA_PM_config(temp_n_config, 1)

            ' Columns 2 to 10 are appended with a leading tab each, so with column 11 below every
            ' line carries ten tabs, as the reader expects.
            For temp_Spalten_Nr = 2 To 10
                temp_Text_Zeile = temp_Text_Zeile & vbTab & VA_PM_config(temp_n_config, temp_Spalten_Nr)
            Next temp_Spalten_Nr

            temp_Text_Zeile = temp_Text_Zeile & vbTab & VA_PM_config(temp_n_config, 11) & vbNewLine

            ' übergabe in dat_ar
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            temp_Dat_ar(temp_Zeilen_Nr) = temp_Text_Zeile

        Next temp_n_config

        ' Datei speichern
        temp_Dat_File_Output = FreeFile()
        ' An unknown temp_index leaves the path empty, so FileOpen fails and the handler reports
        ' temp_Error = 1.
        FileOpen(temp_Dat_File_Output, temp_PFad, OpenMode.Output)
        For temp_n_config = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_n_config))
        Next
        FileClose(temp_Dat_File_Output)

        Exit Sub

Fehler:

        temp_Error = 1
        Exit Sub
    End Sub

    ''' <summary>
    ''' Writes VA_PM_config_Zuordnung in the layout VA_config_Zuord_oeffnen reads. For each
    ''' configuration k, two lines of twenty tab-separated values are written, plane 1 then plane 2.
    ''' The configuration count is taken from VA_PM_config(0, 0), so both shared arrays must
    ''' describe the same configurations.
    ''' </summary>
    Public Shared Sub VA_config_Zuord_speichern(ByVal temp_index As Integer, ByRef temp_Error As Integer)

        Dim temp_Dat_File_Output As Integer
        Dim temp_Dat_ar(1) As String
        Dim temp_Text_Zeile As String
        Dim temp_Zeilen_Nr As Integer
        Dim temp_n_config As Integer
        Dim temp_Spalten_Nr As Integer
        Dim temp_PFad As String

        On Error GoTo Fehler

        temp_PFad = ""

        If temp_index = 1 Then
            temp_PFad = Prog_AppDataPfad_global(2) & "\" + "PM_Konfiguration" + "\" & "VA_PM_config_Zuordnung" + ".CFG"
        End If
        If temp_index = 2 Then
            temp_PFad = Prog_Projekt_Pfad + "Versuche" + "\" + "VA_PM_config_Zuordnung" + ".CFG"
        End If

        ' redemitionieren der config-Datei
        ReDim temp_Dat_ar(1 + 6 + VA_PM_config(0, 0) * 2)

        ' The array bound 7 + 2n fits exactly: seven header lines and two lines per configuration.
        ' For n = 3 the last line is 13.
        temp_Dat_ar(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(2) = "Zuordnungsdatei" & vbNewLine
        temp_Dat_ar(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(4) = "Anzahl Konfigurationen: " & VA_PM_config(0, 0) & vbNewLine
        temp_Dat_ar(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Dat_ar(6) = "t [s]" & vbTab & "N [-]" & vbTab & "T [°C]" & vbTab & "F [N]" & vbTab & "p [bar]" & vbTab & "rad1 [mm]" & vbTab & "rad2 [mm]" & vbTab & "rad3 [mm]" & vbTab & "rad4 [mm]" & vbTab & "rad5 [mm]" & vbTab & "rad6 [mm]" & vbTab & "rad7 [mm]" & vbTab & "rad8 [mm]" & vbTab & "rad9 [mm]" & vbTab & "vert1 [mm]" & vbTab & "vert2 [mm]" & vbTab & "vert3 [mm]" & vbTab & "vert4 [mm]" & vbTab & "vert5 [mm]" & vbTab & "vert6 [mm]" & vbNewLine

        temp_Dat_ar(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Zeilen_Nr = 7

        ' Eintragen der Daten
        For temp_n_config = 1 To VA_PM_config(0, 0)

            ' Eintragen der Daten in Str. String-Variablen können Zahlen ohne Probleme aufnehmen.
            temp_Text_Zeile = VA_PM_config_Zuordnung(temp_n_config, 1, 1)

            ' Plane 1, columns 2 to 19, each with a leading tab. Column 20 ends the line, giving
            ' nineteen tabs.
            For temp_Spalten_Nr = 2 To 19
                temp_Text_Zeile = temp_Text_Zeile & vbTab & VA_PM_config_Zuordnung(temp_n_config, temp_Spalten_Nr, 1)
            Next temp_Spalten_Nr

            temp_Text_Zeile = temp_Text_Zeile & vbTab & VA_PM_config_Zuordnung(temp_n_config, 20, 1) & vbNewLine

            ' übergabe in dat_ar
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            temp_Dat_ar(temp_Zeilen_Nr) = temp_Text_Zeile

            temp_Text_Zeile = VA_PM_config_Zuordnung(temp_n_config, 1, 2)

            For temp_Spalten_Nr = 2 To 19
                temp_Text_Zeile = temp_Text_Zeile & vbTab & VA_PM_config_Zuordnung(temp_n_config, temp_Spalten_Nr, 2)
            Next temp_Spalten_Nr

            temp_Text_Zeile = temp_Text_Zeile & vbTab & VA_PM_config_Zuordnung(temp_n_config, 20, 2) & vbNewLine

            ' übergabe in dat_ar
            temp_Zeilen_Nr = temp_Zeilen_Nr + 1
            temp_Dat_ar(temp_Zeilen_Nr) = temp_Text_Zeile

        Next temp_n_config

        ' Datei speichern
        temp_Dat_File_Output = FreeFile()
        ' OpenMode.Output replaces an existing file at the chosen location. A failure here or
        ' while printing is caught and reported as temp_Error = 1.
        FileOpen(temp_Dat_File_Output, temp_PFad, OpenMode.Output)
        For temp_n_config = 1 To temp_Zeilen_Nr
            Print(temp_Dat_File_Output, temp_Dat_ar(temp_n_config))
        Next
        FileClose(temp_Dat_File_Output)

        Exit Sub

Fehler:

        temp_Error = 1
        Exit Sub
    End Sub

End Class
