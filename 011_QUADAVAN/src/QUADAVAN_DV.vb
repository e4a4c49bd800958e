' Builds a selection table of the analysis files found under the project path, and reads the setup
' files of one analysis into arrays supplied by the caller. RDO_RSO_Auswahl scans the subfolders
' of "RDO\" for .DIM files and the subfolders of "RDO-P\" for .PRB files, and records each
' accepted file by name with its geometry and tree codes. RDO_A_Datei_Daten_einlesen walks the
' lines of one .DIM file with a running line index and takes each value from a fixed column or
' from between tabs. RDO_A_txt_DTV_variabel_öffnen reads the records of a .VFA file from the
' folder chosen by element 1 of the method array, which the .DIM reader fills from line index 4.
' Each file is loaded through OpenFileFI, and a positive error value ends the method at once.
Imports AD_0.Mod_0
Imports AD_0.Func_2

Partial Public Class QUADAVAN_DV
    ''' <summary>
    ''' The result array is rebuilt here, so whatever the caller passed in is replaced. Each
    ''' accepted row holds the file name without its extension in column 1, and a geometry code in
    ''' column 2: 2 where the mode digit is 2, otherwise 1. Column 3 holds a tree code, 1 for "RDO\"
    ''' and 2 for "RDO-P\", and column 4 holds 1. These tree codes are the same values that
    ''' RDO_A_txt_DTV_variabel_öffnen maps to those two folders.
    ''' </summary>
    Public Shared Sub RDO_RSO_Auswahl(ByRef temp_RDO_RSO_Auswahl As Object(,))
        'RDO-Analyse :      Prog_Ber_Methode(0) = 1 , Prog_Ber_Methode(1) = 1 
        'RSO-Analyse :      Prog_Ber_Methode(0) = 1 , Prog_Ber_Methode(1) = 2 
        'Graphik-Analyse :  Prog_Ber_Methode(0) = 0
        'Dimensions-Daten
        Dim Dat_Anz As Integer
        Dim temp_Verz As String
        Dim temp_DirList() As String
        Dim temp_Anz_Dtn As Integer
        Dim temp_Dat As Integer
        'Single - Mode
        Dim Path_Name As String
        Dim i As Integer
        Dim File_Name As String
        Dim temp_File_Path As String
        Dim temp_block_lng As Integer
        Dim j As Integer
        'Project - Mode
        Dim RSO_Modus As Integer
        '--------------------------------------------------------------------------------------
        Dim FileNum As Long
        Dim temp_FileData(1) As String
        Dim temp_Error As Integer

        ReDim temp_DirList(1)
        ReDim temp_FileData(1)
        Dat_Anz = 0
        'SINGLE_MODE
        temp_Verz = Prog_Projekt_Pfad + "RDO\"
        temp_Anz_Dtn = 0
        ' Only files one folder level below "RDO\" are counted, which matches the loop that later
        ' opens them; files that sit directly in "RDO\" are never opened.
        temp_DirList = System.IO.Directory.GetDirectories(temp_Verz)
        For Each temp_Zaehlverz As String In temp_DirList
            temp_Anz_Dtn = temp_Anz_Dtn + System.IO.Directory.GetFiles(temp_Zaehlverz, "*.DIM").Length
        Next
        ' The second tree adds its .PRB files to the count. For example, 3 .DIM files and 2 .PRB
        ' files give 5 rows after row 0.
        temp_DirList = System.IO.Directory.GetDirectories(Prog_Projekt_Pfad + "RDO-P\")
        For Each temp_Zaehlverz As String In temp_DirList
            temp_Anz_Dtn = temp_Anz_Dtn + System.IO.Directory.GetFiles(temp_Zaehlverz, "*.PRB").Length
        Next
        ' Rows are sized by the number of matching files in the analysis folders of both trees,
        ' before any file is read.
        ' Row 0, column 0 holds that file count, and rows 1 to j hold the accepted files. Files
        ' that are skipped leave empty rows at the end.
        ReDim temp_RDO_RSO_Auswahl(temp_Anz_Dtn, 4)
        temp_RDO_RSO_Auswahl(0, 0) = temp_Anz_Dtn
        ' j is the last filled row. It grows only when a file's mode digit is accepted, so it can
        ' end below the count stored in row 0.
        j = 0
        temp_Verz = Prog_Projekt_Pfad + "RDO\"
        temp_DirList = System.IO.Directory.GetDirectories(temp_Verz)
        Dim folder As New IO.DirectoryInfo(temp_Verz)
        Dim fileEntries As IO.FileInfo() = folder.GetFiles("*.DIM")
        For Each temp_Einzelverz As String In temp_DirList
            Dim folder2 As New IO.DirectoryInfo(temp_Einzelverz)
            Dim fileEntries2 As IO.FileInfo() = folder2.GetFiles("*.DIM")
            For Each fileEntries_1 As IO.FileInfo In fileEntries2
                temp_block_lng = Len(fileEntries_1.Name)
                ' Four characters are cut off to drop the extension: "A12.DIM" has length 7, so
                ' Mid(..., 1, 3) gives "A12". The readers below rebuild paths as name\name, so
                ' they find a file only when its folder carries the same name.
                File_Name = Mid(fileEntries_1.Name, 1, temp_block_lng - 4)
                Path_Name = temp_Einzelverz + "\" + File_Name + ".DIM"
                temp_Error = 0
                Call OpenFileFI(Path_Name, FileNum, temp_FileData, temp_Error)
                ' An open failure leaves the method at once; the rows filled so far stay as they
                ' are, and all later rows stay empty.
                If temp_Error > 0 Then Exit Sub
                ' The mode is the single character at column 23 of line index 3, and CInt needs a
                ' digit there.
                RSO_Modus = CInt(Mid(temp_FileData(3), 23, 1))
                ' In this tree, modes 0 and 1 both give geometry code 1. Any digit other than 0, 1
                ' or 2 adds no row.
                If RSO_Modus = 1 Or RSO_Modus = 0 Then
                    j = j + 1
                    temp_RDO_RSO_Auswahl(j, 1) = File_Name
                    temp_RDO_RSO_Auswahl(j, 2) = 1
                    temp_RDO_RSO_Auswahl(j, 3) = 1
                    temp_RDO_RSO_Auswahl(j, 4) = 1 'dvb = Dimensions Variabel Blatt
                End If
                If RSO_Modus = 2 Then 'RDO- Kreisbogen Auswahl
                    j = j + 1
                    temp_RDO_RSO_Auswahl(j, 1) = File_Name  ' Eigtl.Text 
                    temp_RDO_RSO_Auswahl(j, 2) = 2          ' Geometrieart = Kreisbogen
                    temp_RDO_RSO_Auswahl(j, 3) = 1          ' Messmode = RDO
                    temp_RDO_RSO_Auswahl(j, 4) = 1          ' dvb = Dimensions Variabel Blatt
                End If
            Next

        Next
        'PROJEKT-MODUS-RDO
        temp_DirList = System.IO.Directory.GetDirectories(Prog_Projekt_Pfad + "RDO-P\")
        For Each temp_Einzelverz As String In temp_DirList
            Dim folder2 As New IO.DirectoryInfo(temp_Einzelverz)
            Dim fileEntries2 As IO.FileInfo() = folder2.GetFiles("*.PRB")
            For Each fileEntries_1 As IO.FileInfo In fileEntries2
                temp_block_lng = Len(fileEntries_1.Name)
                File_Name = Mid(fileEntries_1.Name, 1, temp_block_lng - 4)
                Path_Name = temp_Einzelverz + "\" + File_Name + ".PRB"
                temp_Error = 0
                Call OpenFileFI(Path_Name, FileNum, temp_FileData, temp_Error)
                If temp_Error > 0 Then Exit Sub
                RSO_Modus = CInt(Mid(temp_FileData(3), 23, 1))
                ' Unlike the "RDO\" tree, mode 0 is not accepted here. Only 1 and 2 produce rows,
                ' and both carry tree code 2 in column 3.
                If RSO_Modus = 1 Then
                    j = j + 1
                    temp_RDO_RSO_Auswahl(j, 1) = File_Name
                    temp_RDO_RSO_Auswahl(j, 2) = 1
                    temp_RDO_RSO_Auswahl(j, 3) = 2
                    temp_RDO_RSO_Auswahl(j, 4) = 1 'dpb = Dimensions Projekt Blatt
                End If
                If RSO_Modus = 2 Then
                    j = j + 1
                    temp_RDO_RSO_Auswahl(j, 1) = File_Name  ' Eigtl.Text 
                    temp_RDO_RSO_Auswahl(j, 2) = 2          ' Geometrieart = Kreisbogen
                    temp_RDO_RSO_Auswahl(j, 3) = 2
                    temp_RDO_RSO_Auswahl(j, 4) = 1          ' dpb = Dimensions Projekt Blatt
                End If
            Next

        Next
    End Sub
    ''' <summary>
    ''' Reads the .DIM file of the named analysis, always from the "RDO\" tree. Lines are addressed
    ''' by the running index i, which each section advances by fixed steps from the last line read,
    ''' so every value must sit exactly where those steps expect it. Only the structure table, the
    ''' point table and the optional "B" line change the spacing. The output arrays other than the
    ''' two tables are not resized here, so the caller must supply them large enough for every index
    ''' written, up to 16 for the optimisation array.
    ''' </summary>
    Public Shared Sub RDO_A_Datei_Daten_einlesen(ByVal temp_Dat_Name As String, ByRef temp_Prog_Aufbau As Object(,), ByRef temp_Prog_Ber_Methode As Integer(), ByRef temp_Prob_Mat_Diskr As Object(,), ByRef temp_Prob_SDicke_Diskr As Object(,),
                                            ByRef temp_Prog_BerPunkte As Object(,), ByRef temp_Prog_Para_KontaktSp As Object(), ByRef temp_Prog_Para_BerOpt As Object(),
                                            ByRef temp_Prog_Para_VB As Object(), ByRef temp_Prog_Para_RDO_RSO As Object(), ByRef temp_Error As Integer)
        'Hier werden die einentlichen Daten eingelesen
        Dim temp_zeilen_art_1 As String
        Dim i As Long ' DIM Datei
        Dim j As Integer
        Dim temp_block_ln As Integer ' Dim Datei
        Dim temp_block_ln_2 As Integer ' Dim Datei
        Dim temp_zähler As Integer     ' Dim Datei
        Dim temp_Str_anz As Integer
        Dim anz_kp As Integer
        Dim kp As String
        'Variable 
        Dim temp_kTP As Integer
        Dim temp_Para_data As String
        Dim temp_findnext As Integer
        'Endoskalierung
        Dim temp_Data_Scale(1) As String
        'TMPBerechnete Punkte
        Dim temp_Tmp_BerPkt_ex As String
        '-----------
        Dim Path_Name As String
        Dim File_Name As String
        Dim Verz_Name As String ' für den RDO_Name
        Dim FileNum As Long
        Dim temp_FileData(1) As String
        '----------------------------------------------------------------------------------------------------------------------------------------
        '                       Start des Programms
        '----------------------------------------------------------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------------------------------------
        '                       Öffnen und einlesen der Berechnungsparameter-Parameter
        '----------------------------------------------------------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------------
        Path_Name = Prog_Projekt_Pfad + "RDO\" + temp_Dat_Name + "\" + temp_Dat_Name + ".DIM"
        temp_Error = 0
        Call OpenFileFI(Path_Name, FileNum, temp_FileData, temp_Error)
        If temp_Error > 0 Then Exit Sub
        If temp_FileData(3) <> "" Then
            temp_Prog_Ber_Methode(0) = CInt(Mid(temp_FileData(3), 23, 5))
        Else
            temp_Prog_Ber_Methode(0) = 1
        End If
        If temp_FileData(4) <> "" Then
            temp_Prog_Ber_Methode(1) = CInt(Mid(temp_FileData(4), 16, 5))
        Else
            temp_Prog_Ber_Methode(1) = 1
        End If
        temp_zeilen_art_1 = temp_FileData(8)
        temp_Str_anz = Str2Val(Mid(temp_zeilen_art_1, 19, 10))
        'Aufbau Paramter einlesen
        i = 11
        ' Table fields are separated by tabs, and each scan below stops only on the next tab, so
        ' every field before the last must end in one.
        kp = vbTab
        If temp_Str_anz > 0 Then
            ReDim temp_Prog_Aufbau(temp_Str_anz, 7)
            temp_Prog_Aufbau(0, 0) = temp_Str_anz
            For j = 1 To temp_Str_anz
                temp_zeilen_art_1 = ""
                i = i + 1
                temp_zähler = 1
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                ' Worked example: for "12<tab>ABC<tab>…" the counter passes the tab at position 3
                ' and stops at 4, so Mid(…, 1, 4 − 2) gives "12". The next scan starts at 4 and
                ' stops at 8 after the tab at 7, so Mid(…, 4, 8 − 4 − 1) gives "ABC".
                temp_Prog_Aufbau(j, 1) = Str2Val(Mid(temp_FileData(i), 1, temp_zähler - 2))
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                ' Columns 2 and 3 keep the raw text, while columns 1, 4, 5, 6 and 7 are passed
                ' through Str2Val.
                temp_Prog_Aufbau(j, 2) = Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP - 1)
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_Aufbau(j, 3) = Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP - 1)
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_Aufbau(j, 4) = Str2Val(Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP - 1))
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_Aufbau(j, 5) = Str2Val(Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP - 1))
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                ' The sixth slice runs from its start up to and including its closing tab. The
                ' seventh value is the ten characters after that tab.
                temp_Prog_Aufbau(j, 6) = Str2Val(Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP))
                temp_Prog_Aufbau(j, 7) = Str2Val(Mid(temp_FileData(i), temp_zähler, 10))
            Next
        End If
        i = i + 4
        temp_Prog_Ber_Methode(2) = Str2Val(Mid(temp_FileData(i), 21, 2))   ''Profil-Methode
        'Materialdaten werden in der Daten einlesebereich eingelesen und in den RDO-File geschrieben
        i = i + 3
        ' A zero contact value is replaced with 1 before it is stored in element 1.
        temp_findnext = Str2Val(Mid(temp_FileData(i), 21, 10))
        If temp_findnext = 0 Then temp_findnext = 1
        i = i + 1
        temp_Prog_Para_KontaktSp(1) = temp_findnext
        temp_Prog_Para_KontaktSp(2) = Str2Val(Mid(temp_FileData(i), 19, 10))
        i = i + 1
        temp_Prog_Para_KontaktSp(3) = Str2Val(Mid(temp_FileData(i), 23, 10))
        'Vorbereitung -Berechneten Punkte festlegen
        i = i + 3
        ' The point count sits three lines after the contact data, in columns 9 to 18. When it is
        ' positive, one further line is skipped and the rows follow. When it is zero, the same
        ' single line is skipped, so the later offsets line up either way.
        anz_kp = Str2Val(Mid(temp_FileData(i), 9, 10))
        If anz_kp > 0 Then
            ReDim temp_Prog_BerPunkte(anz_kp, 5)
            temp_Prog_BerPunkte(0, 0) = anz_kp            'Anzahl Punkte in der Datei
            i = i + 1
            For j = 1 To anz_kp
                i = i + 1
                temp_zeilen_art_1 = ""
                temp_zähler = 1
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_BerPunkte(j, 1) = Str2Val(Mid(temp_FileData(i), 1, temp_zähler - 2))
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_BerPunkte(j, 2) = Str2Val(Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP - 1))
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_BerPunkte(j, 3) = Str2Val(Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP - 1))
                temp_kTP = temp_zähler
                temp_zeilen_art_1 = ""
                Do While temp_zeilen_art_1 <> kp
                    temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_BerPunkte(j, 4) = Str2Val(Mid(temp_FileData(i), temp_kTP, temp_zähler - temp_kTP - 1))
                ' The fifth point field is kept as text: up to ten characters after the fourth
                ' tab.
                temp_Prog_BerPunkte(j, 5) = Mid(temp_FileData(i), temp_zähler, 10)
            Next
            'Festlegen ob der optimierte Wert mitausgegeben werden kann
            'temp_Prog_BerPunkte(0, 2) = 0 Bedeutet der optimierte Punkt kann nicht auch in der Grafik mit ausgegeben werden
            '                          = 1 der optimierte Punkt kann auch in der Grafik mit ausgegeben werden 
            temp_Prog_BerPunkte(0, 2) = 0
            For j = 1 To anz_kp
                If temp_Prog_BerPunkte(j, 5) = "HGT" Then
                    temp_Prog_BerPunkte(0, 2) = 1
                End If
            Next
        Else
            i = i + 1
        End If
        'Eingabe Iterationsdaten eintragen
        i = i + 3
        ' The iteration value is the first two characters of the line three lines after the point
        ' section.
        temp_Prog_Para_BerOpt(1) = Str2Val(Mid(temp_FileData(i), 1, 2))
        'Eingabe Optimierungsmodus in das entsprechende Variable eintragen
        i = i + 4
        ' Five characters from column 27 are compared with three-letter codes, so a match needs
        ' the line to end right after the code. "ncT" sets optimisation element 2 to 1 and RDO/RSO
        ' element 9 to 2, and "RDO" sets them the other way round. Any other text leaves both as
        ' the caller passed them.
        temp_Para_data = Mid(temp_FileData(i), 27, 5)
        If temp_Para_data = "ncT" Then
            temp_Prog_Para_RDO_RSO(9) = 2
            temp_Prog_Para_BerOpt(2) = 1
        End If
        If temp_Para_data = "RDO" Then
            temp_Prog_Para_BerOpt(2) = 2
            temp_Prog_Para_RDO_RSO(9) = 1
        End If
        'Eingabe der Konzentrisierten Kraftdaten
        i = i + 3
        'Vorbereitung
        temp_zeilen_art_1 = ""
        temp_zähler = 1
        Do While temp_zeilen_art_1 <> kp
            temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
            temp_zähler = temp_zähler + 1
        Loop
        ' Element 3 takes the text before the first tab, and element 4 takes the rest of the line
        ' after it through CInt. For example, "xyz<tab>25" has its tab at 4, so the counter stops
        ' at 5, giving "xyz" and 25.
        temp_Prog_Para_BerOpt(3) = Mid(temp_FileData(i), 1, temp_zähler - 2)
        temp_block_ln_2 = Len(temp_FileData(i))
        temp_block_ln = CInt(Mid(temp_FileData(i), temp_zähler, temp_block_ln_2))
        temp_Prog_Para_BerOpt(4) = temp_block_ln
        'Eingabe der Kraftspirale
        i = i + 5
        'Vorbereitung
        temp_zeilen_art_1 = ""
        temp_zähler = 1
        Do While temp_zeilen_art_1 <> kp
            temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
            temp_zähler = temp_zähler + 1
        Loop
        ' The same split is applied to the line five further on, filling elements 5 and 6.
        temp_Prog_Para_BerOpt(5) = Mid(temp_FileData(i), 1, temp_zähler - 2)
        temp_block_ln_2 = Len(temp_FileData(i))
        temp_block_ln = CInt(Mid(temp_FileData(i), temp_zähler, temp_block_ln_2))
        temp_Prog_Para_BerOpt(6) = temp_block_ln
        ''------------------------------------------------------------------------------------------
        'Eingabe der Projektdaten
        i = i + 3
        ' The next values come from consecutive lines at fixed columns: element 1 from column 9,
        ' and elements 2 to 5 from column 5, ten characters each.
        temp_Prog_Para_VB(1) = Str2Val(Mid(temp_FileData(i), 9, 10))
        i = i + 1
        temp_Prog_Para_VB(2) = Str2Val(Mid(temp_FileData(i), 5, 10))
        i = i + 1
        temp_Prog_Para_VB(3) = Str2Val(Mid(temp_FileData(i), 5, 10))
        i = i + 1
        temp_Prog_Para_VB(4) = Str2Val(Mid(temp_FileData(i), 5, 10))
        i = i + 1
        temp_Prog_Para_VB(5) = Str2Val(Mid(temp_FileData(i), 5, 10))
        i = i + 1
        temp_zeilen_art_1 = ""
        temp_zähler = 1
        Do While temp_zeilen_art_1 <> kp
            temp_zeilen_art_1 = Mid(temp_FileData(i), temp_zähler, 1)
            temp_zähler = temp_zähler + 1
        Loop
        ' Element 6 takes the text from column 5 up to and including the first tab, and element 7
        ' takes the three characters after that tab.
        temp_Prog_Para_VB(6) = Str2Val(Mid(temp_FileData(i), 5, temp_zähler - 5))
        temp_Prog_Para_VB(7) = Str2Val(Mid(temp_FileData(i), temp_zähler, 3))
        i = i + 1
        temp_zeilen_art_1 = Mid(temp_FileData(i), 1, 1)
        ' An optional "B" line carries element 8 from column 4 and is followed by the line for
        ' element 9 at column 28. Without it, both elements are set to Nothing and i steps back
        ' one. The next read then lands two lines past the tested line instead of four.
        If temp_zeilen_art_1 = "B" Then
            temp_Prog_Para_VB(8) = Str2Val(Mid(temp_FileData(i), 4, 50))
            i = i + 1
            temp_Prog_Para_VB(9) = Str2Val(Mid(temp_FileData(i), 28, 5))
        Else
            temp_Prog_Para_VB(8) = Nothing
            temp_Prog_Para_VB(9) = Nothing
            i = i - 1
        End If
        i = i + 3
        ' The RDO/RSO settings come from the following lines at fixed columns. Element 8 keeps up
        ' to fifty characters of raw text, and element 7 is always set to 0.
        temp_Prog_Para_RDO_RSO(1) = Str2Val(Mid(temp_FileData(i), 4, 10))
        i = i + 1
        temp_Prog_Para_RDO_RSO(2) = Str2Val(Mid(temp_FileData(i), 14, 10))
        i = i + 1
        temp_Prog_Para_RDO_RSO(3) = Str2Val(Mid(temp_FileData(i), 8, 4))
        i = i + 1
        temp_Prog_Para_RDO_RSO(4) = Str2Val(Mid(temp_FileData(i), 8, 4))
        i = i + 1
        temp_Prog_Para_RDO_RSO(5) = Str2Val(Mid(temp_FileData(i), 11, 4))
        i = i + 2
        temp_Prog_Para_RDO_RSO(6) = Str2Val(Mid(temp_FileData(i), 16, 5))
        temp_Prog_Para_RDO_RSO(7) = 0
        i = i + 5
        temp_Prog_Para_RDO_RSO(8) = Mid(temp_FileData(i), 20, 50)
        i = i + 5
        ' Elements 7 to 12 of the optimisation array are each the first ten characters of their
        ' own line, with steps of one or two lines between them. After them, element 16 is set to
        ' 0 in every case.
        temp_Prog_Para_BerOpt(7) = Str2Val(Mid(temp_FileData(i), 1, 10))
        i = i + 1
        temp_Prog_Para_BerOpt(8) = Str2Val(Mid(temp_FileData(i), 1, 10))
        i = i + 2
        temp_Prog_Para_BerOpt(9) = Str2Val(Mid(temp_FileData(i), 1, 10))
        i = i + 2
        temp_Prog_Para_BerOpt(10) = Str2Val(Mid(temp_FileData(i), 1, 10))
        i = i + 2
        temp_Prog_Para_BerOpt(11) = Str2Val(Mid(temp_FileData(i), 1, 10))
        i = i + 1
        temp_Prog_Para_BerOpt(12) = Str2Val(Mid(temp_FileData(i), 1, 10))
        'Entscheidung ob Job optimiert werden soll
        temp_Prog_Para_BerOpt(16) = 0
        'Alle Berechneten Punkte dem Programm mitteilen
        i = i + 4
        temp_findnext = Str2Val(Mid(temp_FileData(i), 23, 10))
        ' Row 0, column 1 of the point table gets the value found four lines on. When no points
        ' were read, the table was not rebuilt, so the caller's array must already have a row 0
        ' with a column 1.
        temp_Prog_BerPunkte(0, 1) = temp_findnext
    End Sub
    ''' <summary>
    ''' Reads the variable records of a .VFA file into a table with count + 1 rows and 7 columns,
    ''' with the count in row 0, column 0. Element 1 of the method array picks the folder: 1 for
    ''' "RDO\" and 2 for "RDO-P\".
    ''' </summary>
    Public Shared Sub RDO_A_txt_DTV_variabel_öffnen(ByVal temp_Dat_Name As String, ByRef temp_Prog_DTV_variabel As Object(,),
                                                    ByVal temp_Prog_Ber_Methode As Integer(), ByRef temp_Error As Integer)
        Dim temp_zeile_art As String
        Dim i As Integer
        Dim FileNr_tmp As Long
        Dim FZX(1) As String
        Dim temp_zähler As Integer
        Dim temp_ktp As Integer
        Dim temp_start_dz As Integer
        Dim temp_anz_dtn_dz As Integer
        Dim File_Name_1 As String
        '----------------------------------------------------------------------------------------------------------------------------------------
        '                       Start des Programms
        '----------------------------------------------------------------------------------------------------------------------------------------
        '--------------------------------------------------------------------------------------
        '----------------------------------------------------------------------------------------------------------------------------------------
        '                       Einlesen der Standartvariable -----Start
        '----------------------------------------------------------------------------------------------------------------------------------------
        File_Name_1 = ""
        If temp_Prog_Ber_Methode(1) = 1 Then
            File_Name_1 = Prog_Projekt_Pfad + "RDO\" + temp_Dat_Name + "\" + temp_Dat_Name + ".VFA"
            temp_Error = 0
        End If
        If temp_Prog_Ber_Methode(1) = 2 Then
            File_Name_1 = Prog_Projekt_Pfad + "RDO-P\" + temp_Dat_Name + "\" + temp_Dat_Name + ".VFA"
            temp_Error = 0
        End If
        ' For any other method code the path stays empty, and temp_Error keeps whatever value the
        ' caller passed in when OpenFileFI is called.
        OpenFileFI(File_Name_1, FileNr_tmp, FZX, temp_Error)
        If temp_Error > 0 Then Exit Sub
        temp_anz_dtn_dz = Str2Val(Mid(FZX(4), 16, 10))
        ReDim temp_Prog_DTV_variabel(temp_anz_dtn_dz, 6)
        temp_Prog_DTV_variabel(0, 0) = temp_anz_dtn_dz 'Anzahl Datensätze
        i = 7
        If temp_anz_dtn_dz > 0 Then
            For i2 As Integer = 1 To temp_anz_dtn_dz
                ' The first field of each record is skipped: its scan only moves the counter past
                ' the first tab, and column 0 of the row stays empty.
                temp_zeile_art = ""
                i = i + 1
                temp_zähler = 1
                Do While temp_zeile_art <> vbTab
                    temp_zeile_art = Mid(FZX(i), temp_zähler, 1) 'Kommentar 
                    temp_zähler = temp_zähler + 1
                Loop
                temp_ktp = temp_zähler
                temp_zeile_art = ""
                Do While temp_zeile_art <> vbTab
                    temp_zeile_art = Mid(FZX(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_DTV_variabel(i2, 1) = Str2Val(Mid(FZX(i), temp_ktp, temp_zähler - temp_ktp - 1)) 'Number
                temp_ktp = temp_zähler
                temp_zeile_art = ""
                Do While temp_zeile_art <> vbTab
                    temp_zeile_art = Mid(FZX(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_DTV_variabel(i2, 2) = Str2Val(Mid(FZX(i), temp_ktp, temp_zähler - temp_ktp - 1)) 'Anfang_x
                temp_ktp = temp_zähler
                temp_zeile_art = ""
                Do While temp_zeile_art <> vbTab
                    temp_zeile_art = Mid(FZX(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_DTV_variabel(i2, 3) = Str2Val(Mid(FZX(i), temp_ktp, temp_zähler - temp_ktp - 1)) 'Anfang_y
                temp_ktp = temp_zähler
                temp_zeile_art = ""
                Do While temp_zeile_art <> vbTab
                    temp_zeile_art = Mid(FZX(i), temp_zähler, 1)
                    temp_zähler = temp_zähler + 1
                Loop
                temp_Prog_DTV_variabel(i2, 4) = Str2Val(Mid(FZX(i), temp_ktp, temp_zähler - temp_ktp - 1)) 'Anfang_Höhen
                ' The fifth value is read from the ten characters after the fourth tab. Columns 1
                ' to 5 are each passed through Str2Val, and column 6 of the table is never filled
                ' here.
                temp_Prog_DTV_variabel(i2, 5) = Str2Val(Mid(FZX(i), temp_zähler, 10)) 'Dim2_MessW
            Next
        End If
    End Sub
End Class
