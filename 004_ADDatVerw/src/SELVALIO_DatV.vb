' Reads and writes the fixed-layout text files of an analysis under Prog_Projekt_Pfad +
' "Analyse\": the analysis setup (.ANA), load grids (.BLF), OBF cell, load and parameter files
' (.OFM, .OFB, .MPA) and the MLT element and node tables (.ZOD, .ZuD, .KGD). Each writer fills a
' 1-based string array whose entries already end in vbCrLf, then prints the entries in order. Each
' loader gets the file's lines through OpenFileFI and picks values out by line number and fixed
' column with Mid, converting most of them with Str2Val. A writer and its loader must therefore
' agree on every label length, field width and line position. Counts travel in index 0 of the
' arrays, such as (0,0) or (0,0,1); writers print them into a header line and loaders use them to
' size or bound their arrays. SELVALIO_speichern is the only sub here that creates a folder, and
' SELVALIO_Mod_MLT_El_EckKnoten_laden must run before SELVALIO_Mod_MLT_El_Mittelknoten_laden,
' which fills further columns of the same array.
Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Func_2
''' <summary>
''' All members are Shared and the class has no fields, so the subs share state only through the
''' files on disk, Prog_Projekt_Pfad and the arrays the caller passes between them.
''' </summary>
Public Class SELVALIO_DatV
    ''' <summary>
    ''' Builds the selection table of stored analyses by scanning the subfolders of Analyse\ for
    ''' .ANA files and reading each file's calculation method. Because the parameter is ByRef, the
    ''' ReDim replaces the caller's array, and anything it held before is lost.
    ''' </summary>
    Public Shared Sub SELVALIO_Auswahl(ByRef temp_ANA_Auswahl(,) As Object)


        'Lokale Variablen
        Dim temp_File As Long
        Dim temp_Datei As String
        Dim temp_Anzahl As Integer
        Dim temp_Bez As String
        Dim temp_Len As Integer
        Dim temp_Methode As Integer
        ' Only two elements are declared here, but the code later reads index 3, so it relies on
        ' OpenFileFI to fill the array with the file's lines.
        Dim temp_Lesen(1) As String
        Dim temp_dat As System.IO.DirectoryInfo
        Dim temp_datInfo() As System.IO.FileInfo
        Dim temp_Error As Integer

        'Array für Berechungen aufbauen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\"
        '***********************************************************

        'Anzahl der Objekte ermitteln
        temp_Anzahl = 0
        ' Only .ANA files lying directly inside each first-level subfolder are counted; files in
        ' Analyse\ itself or in deeper folders are not. Example: two subfolders holding one and
        ' two .ANA files give 3 rows.
        For Each temp_Ordner As String In Directory.GetDirectories(temp_Datei)
            temp_Anzahl = temp_Anzahl + New System.IO.DirectoryInfo(temp_Ordner).GetFiles("*.ANA").Length
        Next
        ' Rows are sized by the number of .ANA files in the subfolders, and (0,0) is set after the
        ' loop to the number of analyses actually listed. Row n holds
        ' (n,1) name and (n,2) method.
        ReDim temp_ANA_Auswahl(temp_Anzahl, 2)
        temp_ANA_Auswahl(0, 0) = temp_Anzahl

        ' The counter is reused as the row index for the second pass, so it must restart at zero
        ' before rows are filled.
        temp_Anzahl = 0
        'jedes Unterverzeichnis betrachten
        temp_Datei = Prog_Projekt_Pfad + "Analyse\"
        ' The subfolders are listed again for the second pass, and the rows come out in the order
        ' GetDirectories returns the folders and GetFiles returns the files in each.
        Dim di() As String = System.IO.Directory.GetDirectories(temp_Datei)
        temp_dat = New System.IO.DirectoryInfo(temp_Datei)
        'nur im aktuellen Verzeichnis nach ANA Dateien suchen
        temp_datInfo = temp_dat.GetFiles("*.ANA")
        ' Each subfolder is handled on its own; the inner loop below walks its .ANA files.
        For Each temp_SpA In di
            temp_dat = New System.IO.DirectoryInfo(temp_SpA)
            Dim diInfo() As System.IO.FileInfo
            ' im aktuellen Verzeichnis nach ANA Dateien finden
            diInfo = temp_dat.GetFiles("*.ANA")
            For Each finfo In diInfo
                'Suchen nach *.ANA Dateien mit Strukturanalyse im aktuellen Verzeichnis
                temp_Len = Len(finfo.Name)
                ' Strips the four-character extension: "Strasse_A.ANA" has length 13, so Mid keeps
                ' the first 9 characters, "Strasse_A". SELVALIO_einlesen opens
                ' Analyse\<name>\<name>.ANA, so an entry only loads again when its file name
                ' matches its folder name.
                temp_Bez = Mid(finfo.Name, 1, temp_Len - 4)
                ' The path is rebuilt from the folder path and the base name instead of using the
                ' FileInfo's full name.
                temp_Datei = temp_SpA + "\" + temp_Bez + ".ANA"

                'Datei einlesen und Berechnungsart ermitteln
                temp_Error = 0
                ' A file that cannot be read is left out of the list.
                Call AD_0.Func_2.OpenFileFI(temp_Datei, temp_File, temp_Lesen, temp_Error)
                ' Continue For moves on to the next file in the same folder without advancing the
                ' row counter, so the filled rows stay contiguous from 1 and the spare rows at the
                ' end stay Nothing.
                If temp_Error > 0 Then Continue For
                ' Only the single character at column 21 is taken, so a method number above 9
                ' would list as its first digit. SELVALIO_einlesen reads up to five characters
                ' there.
                temp_Methode = Mid(temp_Lesen(3), 21, 1)

                ' The row counter grows only after a successful read. If one of three counted
                ' files fails, rows 1 and 2 are filled and row 3 stays empty.
                temp_Anzahl = temp_Anzahl + 1

                temp_ANA_Auswahl(temp_Anzahl, 1) = temp_Bez
                temp_ANA_Auswahl(temp_Anzahl, 2) = temp_Methode
            Next
        Next
        temp_ANA_Auswahl(0, 0) = temp_Anzahl

    End Sub
    ''' <summary>
    ''' Writes the analysis setup to Analyse\&lt;name&gt;\&lt;name&gt;.ANA as labelled lines: a
    ''' header with the method and name, one tab-separated row per layer, then Querdehnzahl,
    ''' temperature, material database and calculation-option blocks. SELVALIO_einlesen reads this
    ''' file back purely by line offsets counted from the layer count, so inserting or removing a
    ''' line before the MDB line breaks loading.
    ''' </summary>
    Public Shared Sub SELVALIO_speichern(ByVal temp_ANA_Bez As String, ByVal temp_ANA_Ber_Methode As Integer, _
                                       ByVal temp_ANA_Aufbau(,) As Object, _
                                       ByVal temp_ANA_Para_BerOpt() As Object, _
                                       ByRef temp_Error As Integer)
        'lokale Variablen
        Dim temp_Str_Writer(400) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer


        Dim temp_STR As String
        Dim temp_i_2 As Integer


        'Listen-Kopf aufbauen
        temp_Str_Writer(1) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "ADtoPave Version: 2025.02.007" + vbCrLf
        ' The value starts at column 21, right after the 20-character label. SELVALIO_einlesen reads
        ' it there with Mid(…, 21, 5), and SELVALIO_Auswahl reads only column 21.
        temp_Str_Writer(3) = "Berechnungsmethode: " + temp_ANA_Ber_Methode.ToString + vbCrLf
        temp_Str_Writer(4) = "Bezeichnung für Strukturanalyse: " + temp_ANA_Bez + vbCrLf

        'erster Block Aufbaudaten
        temp_Str_Writer(5) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(6) = "Befestigungsaufbau" + vbCrLf
        ' "Anzahl Schichten: " is 18 characters long, so the count taken from (0,0) starts at
        ' column 19, where SELVALIO_einlesen reads ten characters.
        temp_Str_Writer(7) = "Anzahl Schichten: " & temp_ANA_Aufbau(0, 0) & vbCrLf

        'zweiter Block Schichtdaten
        temp_Str_Writer(8) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        ' The seven headings match the seven tab-separated fields that each layer row below
        ' carries, in the same order.
        temp_Str_Writer(9) = "Schicht.-Nr." + vbTab + "Mat.-Zuord." + vbTab + "Kennung" + vbTab + "Dicke [mm]" + vbTab + "Summe Dicke [mm]" & _
                             vbTab + "Verbund.-Faktor" + vbTab + "Querdehnzahl" + vbCrLf
        temp_Str_Writer(10) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        ' temp_Zeile always holds the last filled index. Every later line is placed at temp_Zeile
        ' + 1, so all positions after the table shift with the layer count, and the reader counts
        ' forward from 10 plus the layer count in the same way.
        temp_Zeile = 10

        Dim temp_STR_Schicht As String

        For temp_i = 1 To temp_ANA_Aufbau(0, 0)
            temp_STR_Schicht = temp_ANA_Aufbau(temp_i, 1)
            ' Columns 2 to 6 are each prefixed with a tab, then column 7 follows with a tab and
            ' the line break, so a row has seven fields and six tabs. Example: 1, "AC", "X", 40,
            ' 40, 1, 0.35 becomes "1<tab>AC<tab>X<tab>40<tab>40<tab>1<tab>0.35".
            For temp_i_2 = 1 To 5
                temp_STR_Schicht = temp_STR_Schicht + vbTab & temp_ANA_Aufbau(temp_i, temp_i_2 + 1)
            Next
            temp_STR_Schicht = temp_STR_Schicht + vbTab & temp_ANA_Aufbau(temp_i, 7) & vbCrLf
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = temp_STR_Schicht
        Next

        'dritter Block Materialnormen
        'querdehnzahl prüfen, nicht definiert size 0
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Querdehnzahl" + vbCrLf

        temp_Zeile = temp_Zeile + 1
        ' An option of 0 is written as 2. Arrays are reference types, so although the parameter is
        ' ByVal, this assignment also changes the caller's element.
        If temp_ANA_Para_BerOpt(1) = 0 Then temp_ANA_Para_BerOpt(1) = 2
        ' SELVALIO_einlesen reads only the first two characters of this line.
        temp_Str_Writer(temp_Zeile) = temp_ANA_Para_BerOpt(1) & vbCrLf

        'vierter Block Temperaturbedingungen
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Temperaturbedingungen" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1

        'ANA_Para(), temp_ANA_Para_BerOpt(2):
        'ANA_Para(), temp_ANA_Para_BerOpt(2) = 1 = nach NCT
        'ANA_Para(), temp_ANA_Para_BerOpt(2) = 2 = nach RDO 09
        'ANA_Para(), temp_ANA_Para_BerOpt(2) = 3 = Konstant
        temp_STR = ""
        ' The line is first written with an empty method name. An option other than 1, 2 or 3
        ' therefore leaves the label with nothing after it, and the reader then sets options 2 and
        ' 3 to 0. The label is 26 characters, so the name starts at column 27.
        temp_Str_Writer(temp_Zeile) = "Temperaturanpassung nach: " + temp_STR + vbCrLf
        ' The three checks overwrite the same line and at most one of them can match, so the last
        ' matching branch decides the text.
        If temp_ANA_Para_BerOpt(2) = 1 Then
            temp_STR = "ncT"
            temp_Str_Writer(temp_Zeile) = "Temperaturanpassung nach: " + temp_STR + vbCrLf
        End If
        If temp_ANA_Para_BerOpt(2) = 2 Then
            temp_STR = "RDO09"
            temp_Str_Writer(temp_Zeile) = "Temperaturanpassung nach: " + temp_STR + vbCrLf
        End If
        If temp_ANA_Para_BerOpt(2) = 3 Then
            temp_STR = "konstant"
            temp_Str_Writer(temp_Zeile) = "Temperaturanpassung nach: " + temp_STR + vbCrLf
        End If

        temp_Zeile = temp_Zeile + 1
        ' "Nr. Temperaturprofil: " is 22 characters, so the number starts at column 23. It is
        ' always written, but the reader takes it only when the method is ncT or RDO09.
        temp_Str_Writer(temp_Zeile) = "Nr. Temperaturprofil: " & temp_ANA_Para_BerOpt(3) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        ' "TOF [°C]: " is 10 characters, so the reader takes five characters from column 11.
        temp_Str_Writer(temp_Zeile) = "TOF [°C]: " & temp_ANA_Para_BerOpt(4) & vbCrLf

        'fünfter Block Materialnormen
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Materialdatenbank" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        ' The value starts at column 6, after "MDB: ", and the reader keeps up to 50 characters as
        ' text. Nothing after this line is read back by SELVALIO_einlesen.
        temp_Str_Writer(temp_Zeile) = "MDB: " & temp_ANA_Para_BerOpt(5) & vbCrLf

        'sechster Block Berechnungsoptionen
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Berechnungsoptionen" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Berechnungsfrequenz" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        ' Options 7 and 8 are written as bare value lines without a label, and option 6 is not
        ' written at all.
        temp_Str_Writer(temp_Zeile) = temp_ANA_Para_BerOpt(7) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = temp_ANA_Para_BerOpt(8) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Anpassung Schichtmodul SoB" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = temp_ANA_Para_BerOpt(9) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Berücksichtigung der kryogenen Zugspanungen deaktivieren" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = temp_ANA_Para_BerOpt(10) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = "Anpassung g" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = temp_ANA_Para_BerOpt(11) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Str_Writer(temp_Zeile) = temp_ANA_Para_BerOpt(12) & vbCrLf


        'Datei öffnen und speichern
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Bez + "\"

        ' Only the Else branch acts: the folder is created when it is missing. CreateDirectory
        ' also creates any missing parent, including Analyse\ itself. The .OFM, .OFB and .MPA
        ' writers write into this folder without creating it.
        If Directory.Exists(temp_Datei) = True Then
        Else
            Dim dirInfo As DirectoryInfo
            dirInfo = Directory.CreateDirectory(temp_Datei)
        End If

        'Datei schreiben
        temp_File = FreeFile()
        ' OpenMode.Output creates the file or truncates an existing one, so a save always replaces
        ' the whole previous content.
        FileOpen(temp_File, temp_Datei + temp_ANA_Bez + ".ANA", OpenMode.Output)
        ' Print writes each entry exactly as given, without adding a line break, so the vbCrLf at
        ' the end of each entry produces the lines. Printing starts at 1, which keeps the unused
        ' index 0 out of the file.
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})
        '*********************************************

        Exit Sub

    End Sub
    ''' <summary>
    ''' Reads an .ANA file written by SELVALIO_speichern back into the layer table, the method and
    ''' options 1 to 5. The layer table is redimensioned here, but temp_ANA_Para_BerOpt must already
    ''' have at least six elements. temp_Error ends above zero when OpenFileFI fails, 1 after any
    ''' runtime error and 0 otherwise, including when the layer count is zero or missing.
    ''' </summary>
    Public Shared Sub SELVALIO_einlesen(ByVal temp_Dat_Name As String, _
                  ByRef temp_ANA_Aufbau(,) As Object, _
                  ByRef temp_ANA_Ber_Methode As Integer, _
                  ByRef temp_ANA_Para_BerOpt() As Object, _
                  ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_lesen(1) As String
        Dim temp_STR As String
        Dim temp_Pos As Double
        Dim temp_DL As Long
        Dim temp_DL_Anfang As Integer

        ' Any runtime error further down, such as a missing line index or a text that cannot be
        ' converted, jumps to Err_weiter. Values assigned before the error stay in the outputs.
        On Error GoTo Err_weiter

        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_Dat_Name + "\" + temp_Dat_Name + ".ANA"

        temp_Error = 0
        Call AD_0.Func_2.OpenFileFI(temp_Datei, temp_File, temp_lesen, temp_Error)
        If temp_Error > 0 Then Exit Sub

        '''''Daten belegen

        'Berechnungsmethode einlesen (temp_lesen(3)
        If temp_lesen(3) = "" Then
            ' An empty third line gives method 1. Otherwise five characters are taken after the
            ' 20-character label "Berechnungsmethode: ", so "Berechnungsmethode: 3" yields 3.
            temp_ANA_Ber_Methode = 1
        Else
            temp_ANA_Ber_Methode = Mid(temp_lesen(3), 21, 5)
        End If

        'Anzahl der Schichten bestimmen
        temp_STR = temp_lesen(7)
        Dim temp_lese_Schichten As Integer
        temp_lese_Schichten = Str2Val(Mid(temp_STR, 19, 10))
        temp_DL = 10
        ' A count of zero or below returns with temp_Error still 0. The caller's layer table is
        ' then untouched, and the Querdehnzahl and temperature options are not read.
        If temp_lese_Schichten <= 0 Then Exit Sub

        ' (0,0) keeps the count so that SELVALIO_speichern can write it back.
        ReDim temp_ANA_Aufbau(temp_lese_Schichten, 7)
        temp_ANA_Aufbau(0, 0) = temp_lese_Schichten

        For i = 1 To temp_lese_Schichten
            temp_STR = ""
            temp_DL = temp_DL + 1
            ' temp_Pos is the scan position. Each Do loop reads one character at a time until it
            ' has consumed a tab, leaving temp_Pos one past that tab. For "1<tab>AC<tab>…" the
            ' first loop ends at 3, giving Mid(1, 1) = "1". The next loop runs from 3 to 6, giving
            ' Mid(3, 6 - 3 - 1) = "AC".
            temp_Pos = 1
            Do Until temp_STR = vbTab
                temp_STR = Mid(temp_lesen(temp_DL), temp_Pos, 1)
                temp_Pos = temp_Pos + 1
            Loop
            temp_ANA_Aufbau(i, 1) = Str2Val(Mid(temp_lesen(temp_DL), 1, temp_Pos - 2))
            temp_DL_Anfang = temp_Pos
            temp_STR = ""
            Do Until temp_STR = vbTab
                temp_STR = Mid(temp_lesen(temp_DL), temp_Pos, 1)
                temp_Pos = temp_Pos + 1
            Loop
            ' Fields 2 and 3 are kept as text rather than passed through Str2Val, so material
            ' assignments and identifiers may contain letters.
            temp_ANA_Aufbau(i, 2) = Mid(temp_lesen(temp_DL), temp_DL_Anfang, temp_Pos - temp_DL_Anfang - 1)
            temp_DL_Anfang = temp_Pos
            temp_STR = ""
            Do Until temp_STR = vbTab
                temp_STR = Mid(temp_lesen(temp_DL), temp_Pos, 1)
                temp_Pos = temp_Pos + 1
            Loop
            temp_ANA_Aufbau(i, 3) = Mid(temp_lesen(temp_DL), temp_DL_Anfang, temp_Pos - temp_DL_Anfang - 1)
            temp_DL_Anfang = temp_Pos
            temp_STR = ""
            Do Until temp_STR = vbTab
                temp_STR = Mid(temp_lesen(temp_DL), temp_Pos, 1)
                temp_Pos = temp_Pos + 1
            Loop
            ' Fields 4 and 5, under the Dicke and Summe Dicke headings, are converted to numbers.
            temp_ANA_Aufbau(i, 4) = Str2Val(Mid(temp_lesen(temp_DL), temp_DL_Anfang, temp_Pos - temp_DL_Anfang - 1))
            temp_DL_Anfang = temp_Pos
            temp_STR = ""
            Do Until temp_STR = vbTab
                temp_STR = Mid(temp_lesen(temp_DL), temp_Pos, 1)
                temp_Pos = temp_Pos + 1
            Loop
            temp_ANA_Aufbau(i, 5) = Str2Val(Mid(temp_lesen(temp_DL), temp_DL_Anfang, temp_Pos - temp_DL_Anfang - 1))
            temp_DL_Anfang = temp_Pos
            temp_STR = ""
            Do Until temp_STR = vbTab
                temp_STR = Mid(temp_lesen(temp_DL), temp_Pos, 1)
                temp_Pos = temp_Pos + 1
            Loop
            temp_ANA_Aufbau(i, 6) = Str2Val(Mid(temp_lesen(temp_DL), temp_DL_Anfang, temp_Pos - temp_DL_Anfang))
            ' The seventh field is everything after the sixth tab, up to ten characters.
            temp_ANA_Aufbau(i, 7) = Str2Val(Mid(temp_lesen(temp_DL), temp_Pos, 10))

        Next i

        'Querdehnzahl einlesen
        temp_DL = temp_DL + 3
        temp_ANA_Para_BerOpt(1) = Str2Val(Mid(temp_lesen(temp_DL), 1, 2))

        temp_DL = temp_DL + 4
        ' Four lines on is the "Temperaturanpassung nach: " line. Its 26-character label puts the
        ' method name at column 27.
        temp_STR = Mid(temp_lesen(temp_DL), 27, 50)
        ' Both options are reset first, so "konstant" or any unrecognised text leaves the profile
        ' number at 0.
        temp_ANA_Para_BerOpt(2) = 0
        temp_ANA_Para_BerOpt(3) = 0
        ' The profile-number line directly follows the method line, so the index moves there
        ' before the method text is matched.
        temp_DL = temp_DL + 1

        ' This is an exact text match, so the spelling must equal what SELVALIO_speichern writes.
        If temp_STR = "ncT" Then
            temp_ANA_Para_BerOpt(2) = 1
            ' The profile number follows the 22-character label "Nr. Temperaturprofil: ", so it is
            ' read from column 23.
            temp_ANA_Para_BerOpt(3) = Str2Val(Mid(temp_lesen(temp_DL), 23, 5))
        End If
        If temp_STR = "RDO09" Then
            temp_ANA_Para_BerOpt(2) = 2
            temp_ANA_Para_BerOpt(3) = Str2Val(Mid(temp_lesen(temp_DL), 23, 5))
        End If
        If temp_STR = "konstant" Then
            ' For "konstant" only the method index is set. A profile number present in the file is
            ' not read.
            temp_ANA_Para_BerOpt(2) = 3
        End If

        temp_DL = temp_DL + 1
        ' The TOF line follows the profile line; its value starts at column 11, after "TOF [°C]:
        ' ".
        temp_ANA_Para_BerOpt(4) = Str2Val(Mid(temp_lesen(temp_DL), 11, 5))

        temp_DL = temp_DL + 3
        temp_STR = Mid(temp_lesen(temp_DL), 6, 50)
        temp_ANA_Para_BerOpt(5) = temp_STR
        ' Leaves before the handler so that a normal read does not fall into Err_weiter and set
        ' temp_Error to 1.
        Exit Sub

Err_weiter:
        temp_Error = 1
        Exit Sub
    End Sub


    ''' <summary>
    ''' Writes a load grid to Analyse\&lt;name&gt;.BLF, directly in Analyse\ rather than in an
    ''' analysis subfolder. Row 0 of temp_Raster_Bel carries the seven header values, rows 1 to the
    ''' count carry the x, y and z values, and temp_Raster_Bel_Koord supplies corner 1 of each cell.
    ''' The coordinates are written for display only, because the loader recomputes them from the
    ''' grid.
    ''' </summary>
    Public Shared Sub SELVALIO_Gen_Belastung_FEM3D_speichern(ByVal temp_Bel_Name As String, _
                                           ByVal temp_Raster_Bel(,) As Double, _
                                           ByVal temp_Raster_Bel_Koord(,,) As Double)

        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_V As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer

        Dim temp_Lesen(1) As String
        Dim temp_Anzahl_Spalten As Integer
        Dim temp_4_Kn_MW(4, 3) As Double


        ' Thirteen header lines plus one line per grid cell. The count in (0,1) is a Double and
        ' CInt rounds it for the buffer size.
        ReDim temp_Lesen(13 + CInt(temp_Raster_Bel(0, 1)))

        temp_Zeile = 0

        'Kopf aufbauen
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "Bezeichnung für Raster der Belastungsfl.: " + temp_Bel_Name + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        ' The label lengths set the loader's columns: "Anzahl Raster: " is 15 characters, giving
        ' column 16; the two "Ausdehnung…" labels are 26, giving 27; "Rastermass: " and
        ' "Gewichtung: " are 12, giving 13; the type label is 30, giving 31; the weighting-index
        ' label is 22, giving 23.
        temp_Lesen(temp_Zeile) = "Anzahl Raster: " & temp_Raster_Bel(0, 1) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "Ausdehnung in x-Richtung: " & temp_Raster_Bel(0, 2) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "Ausdehnung in y-Richtung: " & temp_Raster_Bel(0, 3) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "Rastermass: " & temp_Raster_Bel(0, 4) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "Index fuer Art der Belastung: " & temp_Raster_Bel(0, 5) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "Index für Gewichtung: " & temp_Raster_Bel(0, 6) & vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "Gewichtung: " & temp_Raster_Bel(0, 7) & vbCrLf

        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "|Nr.       | x-Koord. | y-Koord. |  x-Wert  |  y-Wert  |  z-Wert  |" + vbCrLf
        temp_Zeile = temp_Zeile + 1
        temp_Lesen(temp_Zeile) = "------------------------------------------------------------------------------" + vbCrLf

        ' Each row is "|" followed by ten-character fields, each closed by "|", so field k starts
        ' at column 2 + 11·(k−1). The x, y and z values land at columns 35, 46 and 57, where the
        ' loader reads them.
        For temp_i = 1 To temp_Raster_Bel(0, 1)
            temp_Zeile = temp_Zeile + 1
            temp_Lesen(temp_Zeile) = "|"
            temp_STR = "          "
            ' Inserting at position 1 puts the text after the first space, and Mid keeps ten
            ' characters. For cell 5, Str gives " 5", so the field is "  5" padded with spaces.
            ' Any text longer than nine characters loses its tail.
            temp_STR = temp_STR.Insert(1, Str(temp_i))
            temp_Lesen(temp_Zeile) = temp_Lesen(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            ' Only corner 1 of each cell is written.
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_Raster_Bel_Koord(temp_i, 1, 1)))
            temp_Lesen(temp_Zeile) = temp_Lesen(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_Raster_Bel_Koord(temp_i, 1, 2)))
            temp_Lesen(temp_Zeile) = temp_Lesen(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_Raster_Bel(temp_i, 1)))
            temp_Lesen(temp_Zeile) = temp_Lesen(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_Raster_Bel(temp_i, 2)))
            temp_Lesen(temp_Zeile) = temp_Lesen(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_Raster_Bel(temp_i, 3)))
            temp_Lesen(temp_Zeile) = temp_Lesen(temp_Zeile) & Mid(temp_STR, 1, 10) & "|" + vbCrLf

        Next
        temp_File = FreeFile()
        ' The file goes directly into Analyse\, the only folder
        ' SELVALIO_Gen_Belastung_FEM3D_Auswahl searches.
        temp_STR = Prog_Projekt_Pfad + "Analyse\"
        FileOpen(temp_File, temp_STR + temp_Bel_Name + ".BLF", OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Lesen(temp_i))
        Next
        FileClose({temp_File})


    End Sub
    ''' <summary>
    ''' Builds the selection table of load grids from the .BLF files in Analyse\: (n,1) name, (n,2)
    ''' grid size, (n,3) x extent, (n,4) y extent, with (0,0) the number of files that loaded. Each
    ''' file is read in full through SELVALIO_Gen_Belastung_FEM3D_laden just to fill these columns.
    ''' </summary>
    Public Shared Sub SELVALIO_Gen_Belastung_FEM3D_Auswahl(ByRef temp_Auswahl(,) As Object)

        'Lokale Variable
        Dim temp_Datei As String
        Dim temp_Liste(,) As Double
        Dim temp_ZL As Integer
        Dim temp_LBX As Integer
        Dim temp_Lauf_x As Integer
        Dim temp_Len As Integer
        Dim temp_Bez As String
        ' These small arrays are placeholders; the loader redimensions them on every call because
        ' they are passed ByRef.
        Dim temp_Raster_Bel(1, 1) As Double
        Dim temp_Raster_Bel_Kn(1, 1, 1) As Double
        Dim temp_Error As Integer


        'Daten für das Auswahlfenster aufbereiten
        'Verzeichnis einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\"
        'schnellere Version:
        Dim Dir As New System.IO.DirectoryInfo(temp_Datei)
        Dim DirInfo() As System.IO.FileInfo
        ' nur im aktuellen Verzeichnis nach BLF Dateien suchen
        DirInfo = Dir.GetFiles("*.BLF")
        ' Rows are sized by the number of files found, so files that fail to load leave empty rows
        ' at the end.
        temp_ZL = DirInfo.Count
        ReDim temp_Auswahl(temp_ZL, 4)

        temp_Lauf_x = 0
        For Each finfo In DirInfo
            'Suchen nach *.BLF Dateien im aktuellen Verzeichnis
            temp_Len = Len(finfo.Name)
            ' Drops the ".BLF" extension, so "Rad.BLF" becomes "Rad", the name the loader expects.
            temp_Bez = Mid(finfo.Name, 1, temp_Len - 4)

            'Berechnungsdaten für Titelzeilendarstellung
            temp_Error = 0
            ' A failure reported by OpenFileFI leaves the file out of the list. The loader has no
            ' error handler, so any other runtime error in it is raised here.
            Call SELVALIO_Gen_Belastung_FEM3D_laden(temp_Bez, temp_Raster_Bel, temp_Raster_Bel_Kn, temp_Error)


            ' The header values read from row 0 become the display columns; the grid values
            ' themselves are not kept.
            If temp_Error = 0 Then
                temp_Lauf_x = temp_Lauf_x + 1
                temp_Auswahl(temp_Lauf_x, 1) = temp_Bez
                temp_Auswahl(temp_Lauf_x, 2) = temp_Raster_Bel(0, 4)
                temp_Auswahl(temp_Lauf_x, 3) = temp_Raster_Bel(0, 2)
                temp_Auswahl(temp_Lauf_x, 4) = temp_Raster_Bel(0, 3)
            End If

        Next finfo

        temp_Auswahl(0, 0) = temp_Lauf_x


    End Sub
    ''' <summary>
    ''' Loads a .BLF file into the header row and grid values, sets a validity flag per point in
    ''' column 0 and recomputes the four corner coordinates of every cell from the extents and the
    ''' grid size.
    ''' </summary>
    Public Shared Sub SELVALIO_Gen_Belastung_FEM3D_laden(ByVal temp_Bel_Name As String, _
                                           ByRef temp_Raster_Bel(,) As Double, _
                                           ByRef temp_Raster_Bel_Koord(,,) As Double, _
                                           ByRef temp_Error As Integer)
        'lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Zeile As Long
        Dim temp_i As Integer
        Dim temp_Rastmass As Double
        Dim temp_Anzahl_MW_x As Integer
        Dim temp_Anzahl_MW_y As Integer
        Dim temp_Zaehler As Integer

        Dim temp_Laenge_x As Double
        Dim temp_Laenge_y As Double

        Dim temp_Dreieck_s_00 As Double
        Dim temp_Dreieck_s_01 As Double
        Dim temp_Dreieck_s_10 As Double
        Dim temp_Dreieck_sges As Double

        Dim temp_Quad_s_00 As Double
        Dim temp_Quad_s_01 As Double
        Dim temp_Quad_s_10 As Double
        Dim temp_Quad_s_11 As Double
        Dim temp_Quad_sges As Double

        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_Bel_Name + ".BLF"
        temp_Error = 0
        ' After the call, temp_File is used as the index of the last line read.
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub

        'Daten einlesen

        'temp_Raster_Bel(0, 2) = Länge x-Richtung [m]
        'temp_Raster_Bel(0, 3) = Länge y-Richtung [m]
        'temp_Raster_Bel(0, 4) = Ras.-Dim [m]

        'Rastermass einlesen
        temp_Anzahl_MW_x = Str2Val(Mid(temp_Str_Reader(4), 16, 10))

        ' Both arrays get at least four rows. A count of 2 still gives rows 0 to 4.
        If temp_Anzahl_MW_x <= 4 Then
            ReDim temp_Raster_Bel(4, 7)
            ReDim temp_Raster_Bel_Koord(4, 4, 2)
        Else
            ReDim temp_Raster_Bel(temp_Anzahl_MW_x, 7)
            ReDim temp_Raster_Bel_Koord(temp_Anzahl_MW_x, 4, 2)
        End If

        ' Row 0, columns 1 to 7, receives the header values in the order the writer printed them:
        ' count, x extent, y extent, grid size, load type, weighting index, weighting.
        temp_Raster_Bel(0, 1) = Str2Val(Mid(temp_Str_Reader(4), 16, 10))
        temp_Raster_Bel(0, 2) = Str2Val(Mid(temp_Str_Reader(5), 27, 10))
        temp_Raster_Bel(0, 3) = Str2Val(Mid(temp_Str_Reader(6), 27, 10))
        temp_Raster_Bel(0, 4) = Str2Val(Mid(temp_Str_Reader(7), 13, 10))

        temp_Raster_Bel(0, 5) = Str2Val(Mid(temp_Str_Reader(8), 31, 10))

        temp_Raster_Bel(0, 6) = Str2Val(Mid(temp_Str_Reader(9), 23, 10))
        temp_Raster_Bel(0, 7) = Str2Val(Mid(temp_Str_Reader(10), 13, 10))

        For i = 14 To temp_File
            temp_Raster_Bel(i - 13, 1) = Str2Val(Mid(temp_Str_Reader(i), 35, 10))
            temp_Raster_Bel(i - 13, 2) = Str2Val(Mid(temp_Str_Reader(i), 46, 10))
            temp_Raster_Bel(i - 13, 3) = Str2Val(Mid(temp_Str_Reader(i), 57, 10))
            'Eintrag auf Gültigkeit überprüfen, ist ein Rasterpunkt vorhanden, oder nicht?
            'Fall 1: vollständige Belastungsfläche
            If temp_Raster_Bel(0, 5) = 1 Then
                If temp_Raster_Bel(i - 13, 1) = 0 And temp_Raster_Bel(i - 13, 2) = 0 And temp_Raster_Bel(i - 13, 3) = 0 Then
                    temp_Raster_Bel(i - 13, 0) = 0
                Else
                    temp_Raster_Bel(i - 13, 0) = 1
                End If
            End If
            'Fall 2: teilweise Belastungsfläche
            'Anmerkung: ist besser möglich, wird besser implementiert, wenn das Kaskadieren funktioniert
            If temp_Raster_Bel(0, 5) = 2 Then
                If temp_Raster_Bel(i - 13, 1) = -100000 And _
                    temp_Raster_Bel(i - 13, 2) = -100000 And _
                    temp_Raster_Bel(i - 13, 3) = -100000 Then
                    temp_Raster_Bel(i - 13, 0) = 0
                Else
                    temp_Raster_Bel(i - 13, 0) = 1
                End If
            End If
        Next i

        'Knotenmittelpunkte berechnen
        temp_Rastmass = temp_Raster_Bel(0, 4)
        ' The cell counts per direction are the extents divided by the grid size, rounded to
        ' Integer on assignment. Example: extents 2 and 1 with grid size 0.5 give 4 and 2 cells, 8
        ' in all.
        temp_Anzahl_MW_x = temp_Raster_Bel(0, 2) / temp_Rastmass
        temp_Anzahl_MW_y = temp_Raster_Bel(0, 3) / temp_Rastmass

        temp_Zaehler = 0


        For temp_x = 1 To temp_Anzahl_MW_x
            For temp_y = 1 To temp_Anzahl_MW_y

                temp_Zaehler = temp_Zaehler + 1

                ' Corners go P1 (x−1, y−1), P2 (x−1, y), P3 (x, y), P4 (x, y−1), each times the
                ' grid size. With size 0.5 and x = 2, y = 1, that is (0.5, 0), (0.5, 0.5), (1,
                ' 0.5), (1, 0).
                temp_Raster_Bel_Koord(temp_Zaehler, 1, 1) = (temp_x - 1) * temp_Rastmass
                temp_Raster_Bel_Koord(temp_Zaehler, 1, 2) = (temp_y - 1) * temp_Rastmass

                temp_Raster_Bel_Koord(temp_Zaehler, 2, 1) = (temp_x - 1) * temp_Rastmass
                temp_Raster_Bel_Koord(temp_Zaehler, 2, 2) = temp_y * temp_Rastmass

                temp_Raster_Bel_Koord(temp_Zaehler, 3, 1) = temp_x * temp_Rastmass
                temp_Raster_Bel_Koord(temp_Zaehler, 3, 2) = temp_y * temp_Rastmass

                temp_Raster_Bel_Koord(temp_Zaehler, 4, 1) = temp_x * temp_Rastmass
                temp_Raster_Bel_Koord(temp_Zaehler, 4, 2) = (temp_y - 1) * temp_Rastmass

            Next temp_y
        Next temp_x
    End Sub
    ''' <summary>
    ''' Writes the OBF cells to Analyse\&lt;name&gt;\&lt;name&gt;.OFM: one row per cell with the x
    ''' and y of its four corners, in the order SELVALIO_Mod_OBF_FEM3D_laden reads them.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_OBF_FEM3D_speichern(ByVal temp_ANA_Name As String, _
                                       ByVal temp_ANA_Raster_Mod_Koord(,,) As Double)

        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer

        ' (0,0,1) holds the cell count, while (0,0,0) holds the Rastermass that
        ' SELVALIO_Mod_Para_FEM3D_speichern writes. The buffer takes seven header lines plus one row
        ' per cell.
        ReDim temp_Str_Writer(7 + CInt(temp_ANA_Raster_Mod_Koord(0, 0, 1)))


        'Kopf aufbauen
        temp_Str_Writer(1) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für OBF-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(4) = "Anzahl Raster: " & temp_ANA_Raster_Mod_Koord(0, 0, 1) & vbCrLf
        temp_Str_Writer(5) = "----------------------------------------------------------------------------------------------------" + vbCrLf    'Linie unter dem Kopf, wenn nichts dazwischen kommt dann 5
        temp_Str_Writer(6) = "|Nr.       |P1 x-Koor.|P1 y-Koor.|P2 x-Koor.|P2 y-Koor.|P3 x-Koor.|P3 y-Koor.|P4 x-Koor.|P4 y-Koor.|" + vbCrLf
        temp_Str_Writer(7) = "----------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = 7

        'Kopf aufgebaut, Daten speichern
        For temp_i = 1 To temp_ANA_Raster_Mod_Koord(0, 0, 1)
            ' Nine 10-character fields follow "|": the number, then P1 to P4 x and y at columns
            ' 13, 24, …, 90, which is where SELVALIO_Mod_OBF_FEM3D_laden reads them.
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "|"
            temp_STR = "          "
            ' The cell number goes through Str, which puts a space before positive numbers, then
            ' into the same ten-character padding as the .BLF rows.
            temp_STR = temp_STR.Insert(1, Str(temp_i))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 1, 1)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 1, 2)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 2, 1)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 2, 2)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 3, 1)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 3, 2)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 4, 1)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"

            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Koord(temp_i, 4, 2)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|" + vbCrLf

        Next temp_i

        'Datei speichern
        'Datei öffnen und speichern

        'Pfad erschaffen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".OFM"

        'Datei schreiben
        temp_File = FreeFile()
        ' Writes into Analyse\<name>\, which this sub does not create. FileOpen fails if
        ' SELVALIO_speichern has not created it.
        FileOpen(temp_File, temp_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    ''' <summary>
    ''' Writes the element loads to Analyse\&lt;name&gt;\&lt;name&gt;.OFB: (0,0) count, (0,1) load
    ''' type, and per row (i,0) element number and (i,1) to (i,3) the x, y and z values.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_OBF_Bel_FEM3D_speichern(ByVal temp_ANA_Name As String, _
                                       ByVal temp_ANA_Raster_Mod_Bel(,) As Double)

        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer


        ' Eight header lines plus one line per element; CInt rounds the Double count.
        ReDim temp_Str_Writer(8 + CInt(temp_ANA_Raster_Mod_Bel(0, 0)))


        'Kopf aufbauen
        temp_Str_Writer(1) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für OBF-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "------------------------------------------------------------------------------" + vbCrLf
        ' The count starts at column 21 and the load type at column 20, matching
        ' SELVALIO_Mod_OBF_Bel_FEM3D_laden.
        temp_Str_Writer(4) = "Anzahl Bel.-Raster: " & temp_ANA_Raster_Mod_Bel(0, 0) & vbCrLf
        temp_Str_Writer(5) = "Art der Belastung: " & temp_ANA_Raster_Mod_Bel(0, 1) & vbCrLf
        temp_Str_Writer(6) = "---------------------------------------------" + vbCrLf
        temp_Str_Writer(7) = "|El-Nr.    |  x-Wert  |  y-Wert  |  z-Wert  |" + vbCrLf
        temp_Str_Writer(8) = "---------------------------------------------" + vbCrLf
        temp_Zeile = 8

        'Kopf aufgebaut, Daten speichern
        For temp_i = 1 To temp_ANA_Raster_Mod_Bel(0, 0)
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "|"
            temp_STR = "          "
            ' The element number is formatted with no decimal places before it is padded.
            temp_STR = temp_STR.Insert(1, Str(temp_ANA_Raster_Mod_Bel(temp_i, 0).ToString("n0")))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 1)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 2)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 3)))
            ' The four fields start at columns 2, 13, 24 and 35, the columns the loader reads.
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|" + vbCrLf

        Next temp_i

        'Datei speichern
        'Datei öffnen und speichern

        'Pfad erschaffen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".OFB"

        'Datei schreiben
        temp_File = FreeFile()
        ' The .OFB path is shared with SELVALIO_Mod_OBF_Bel_MLT_speichern, which writes a different
        ' layout. Only a file written here fits SELVALIO_Mod_OBF_Bel_FEM3D_laden.
        FileOpen(temp_File, temp_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    ''' <summary>
    ''' Writes the OBF model parameters to Analyse\&lt;name&gt;\&lt;name&gt;.MPA: six header values,
    ''' then six boundary blocks holding a support type and a value for each of x, y and z. The
    ''' boundary array must reach at least index (6, 2, 3).
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_Para_FEM3D_speichern(ByVal temp_ANA_Name As String, _
                                      ByVal temp_ANA_Modell_Para() As Object, _
                                      ByVal temp_ANA_Modell_Para_Rand(,,) As Object, _
                                      ByVal temp_ANA_Raster_Mod_Koord(,,) As Double)

        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer


        ' Twelve header lines plus six blocks of eleven lines use 78 entries, so 100 is enough.
        ReDim temp_Str_Writer(100)


        'Kopf aufbauen
        temp_Str_Writer(1) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für OBF-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(4) = "Bezeichung für OBF-Modell: " & temp_ANA_Modell_Para(0) & vbCrLf
        ' The grid size comes from (0,0,0) of the coordinate array. Both "…für OBF-Modell: "
        ' labels are 27 characters long, the Vermaschung label is 32 and the extent labels are 26,
        ' giving read columns 28, 33 and 27.
        temp_Str_Writer(5) = "Rastermass für OBF-Modell: " & temp_ANA_Raster_Mod_Koord(0, 0, 0) & vbCrLf
        temp_Str_Writer(6) = "Index für Grad der Vermaschung: " & temp_ANA_Modell_Para(4) & vbCrLf
        temp_Str_Writer(7) = "Ausdehnung in x-Richtung: " & temp_ANA_Modell_Para(1) & vbCrLf
        temp_Str_Writer(8) = "Ausdehnung in y-Richtung: " & temp_ANA_Modell_Para(2) & vbCrLf
        temp_Str_Writer(9) = "Ausdehnung in z-Richtung: " & temp_ANA_Modell_Para(3) & vbCrLf
        temp_Str_Writer(10) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(11) = "Randparameter: " + vbCrLf
        temp_Str_Writer(12) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = 12

        'Kopf aufgebaut, Daten speichern
        For temp_i = 1 To 6
            temp_Zeile = temp_Zeile + 1
            ' Each block is 11 lines: the label, then for x, y and z a direction line, the type
            ' (column 23) and the value (column 7), then dashes. SELVALIO_Mod_Para_FEM3D_laden steps
            ' through the file by these counts.
            temp_Str_Writer(temp_Zeile) = "Rand " + CStr(temp_i) + ": " + vbCrLf

            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "x-Richtung" + vbCrLf
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "Art der Randlagerung: " & temp_ANA_Modell_Para_Rand(temp_i, 1, 1) & vbCrLf
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "Wert: " & temp_ANA_Modell_Para_Rand(temp_i, 2, 1) & vbCrLf

            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "y-Richtung" + vbCrLf
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "Art der Randlagerung: " & temp_ANA_Modell_Para_Rand(temp_i, 1, 2) & vbCrLf
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "Wert: " & temp_ANA_Modell_Para_Rand(temp_i, 2, 2) & vbCrLf

            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "z-Richtung" + vbCrLf
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "Art der Randlagerung: " & temp_ANA_Modell_Para_Rand(temp_i, 1, 3) & vbCrLf
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "Wert: " & temp_ANA_Modell_Para_Rand(temp_i, 2, 3) & vbCrLf

            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "------------------------------------------------------------------------------" + vbCrLf
        Next temp_i

        Dim temp_File_Datei As String
        ' SELVALIO_Mod_Para_MLT_speichern writes to this same .MPA path, so whichever writer runs
        ' last decides the file's content.
        temp_File_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".MPA"

        temp_File = FreeFile()
        FileOpen(temp_File, temp_File_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    ''' <summary>
    ''' Reads an .MPA file written by SELVALIO_Mod_Para_FEM3D_speichern. None of the three arrays is
    ''' redimensioned, so the caller must size Modell_Para to at least five elements and the
    ''' boundary array to at least (6, 2, 3). There is no error handler, so a shorter file raises an
    ''' exception out of this sub.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_Para_FEM3D_laden(ByVal temp_ANA_Name As String, _
                              ByRef temp_ANA_Modell_Para() As Object, _
                              ByRef temp_ANA_Modell_Para_Rand(,,) As Object, _
                              ByRef temp_ANA_Raster_Mod_Koord(,,) As Double, _
                              ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_Rastmass As Double
        Dim temp_Anzahl_MW_x As Integer
        Dim temp_Anzahl_MW_y As Integer
        Dim temp_Zaehler As Integer

        Dim temp_Laenge_x As Double
        Dim temp_Laenge_y As Double

        Dim temp_Dreieck_s_00 As Double
        Dim temp_Dreieck_s_01 As Double
        Dim temp_Dreieck_s_10 As Double
        Dim temp_Dreieck_sges As Double

        Dim temp_Quad_s_00 As Double
        Dim temp_Quad_s_01 As Double
        Dim temp_Quad_s_10 As Double
        Dim temp_Quad_s_11 As Double
        Dim temp_Quad_sges As Double

        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".MPA"
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub

        'Daten einlesen

        '' temp_ANA_Modell_Para()
        '0: Bezeichung für Opt-Modell (CStr(temp_ANA_Modell_Para(0))
        '1: Länge in x-Richtung (CDbl(temp_ANA_Modell_Para(1))
        '2: Länge in y-Richtung (CDbl(temp_ANA_Modell_Para(2))
        '3: Länge in z-Richtung (CDbl(temp_ANA_Modell_Para(3))
        '4: Grad der Vermaschung (CDbl(temp_ANA_Modell_Para(4))

        '' temp_ANA_Modell_Para_Rand()
        '1: Randart
        '2: Wert

        '' ANA_Raster_Mod_Koord(,,)
        'temp_ANA_Raster_Mod_Koord(0, 0, 0) Rastermass

        'Bezeichung für OBF-Modell einlesen (temp_lesen(4)
        temp_ANA_Modell_Para(0) = Mid(temp_Str_Reader(4), 28, 50)

        ' The columns follow the writer's label lengths: 28 for the grid size, 33 for the
        ' Vermaschung index and 27 for the three extents.
        temp_ANA_Raster_Mod_Koord(0, 0, 0) = Str2Val(Mid(temp_Str_Reader(5), 28, 10))
        temp_ANA_Modell_Para(4) = Str2Val(Mid(temp_Str_Reader(6), 33, 10))
        temp_ANA_Modell_Para(1) = Str2Val(Mid(temp_Str_Reader(7), 27, 10))
        temp_ANA_Modell_Para(2) = Str2Val(Mid(temp_Str_Reader(8), 27, 10))
        temp_ANA_Modell_Para(3) = Str2Val(Mid(temp_Str_Reader(9), 27, 10))

        temp_Zeile = 12

        For i = 1 To 6
            'Notiz: Reihenfolge ist nicht gleich temp_ANA_Modell_Para_Rand(i, 2, 2) folgt aus Anordnung in der Datei

            temp_Zeile = temp_Zeile + 3
            temp_ANA_Modell_Para_Rand(i, 1, 1) = Str2Val(Mid(temp_Str_Reader(temp_Zeile), 23, 10))
            temp_Zeile = temp_Zeile + 1
            ' The value follows "Wert: ", so it is read from column 7.
            temp_ANA_Modell_Para_Rand(i, 2, 1) = Str2Val(Mid(temp_Str_Reader(temp_Zeile), 7, 10))

            ' Stepping two lines skips the next direction label, so the y and z type lines sit
            ' three and six lines below the x type line.
            temp_Zeile = temp_Zeile + 2
            temp_ANA_Modell_Para_Rand(i, 1, 2) = Str2Val(Mid(temp_Str_Reader(temp_Zeile), 23, 10))
            temp_Zeile = temp_Zeile + 1
            temp_ANA_Modell_Para_Rand(i, 2, 2) = Str2Val(Mid(temp_Str_Reader(temp_Zeile), 7, 10))

            temp_Zeile = temp_Zeile + 2
            temp_ANA_Modell_Para_Rand(i, 1, 3) = Str2Val(Mid(temp_Str_Reader(temp_Zeile), 23, 10))
            temp_Zeile = temp_Zeile + 1
            temp_ANA_Modell_Para_Rand(i, 2, 3) = Str2Val(Mid(temp_Str_Reader(temp_Zeile), 7, 10))
            'Zeilen für nächsten Schleifendurchlauf ein Leerzeile hoch
            temp_Zeile = temp_Zeile + 1
        Next

        ' The flag is set only after all six blocks have been read; an early exit or an exception
        ' leaves it unchanged.
        temp_ANA_Modell_Para_Rand(0, 0, 0) = 1

    End Sub
    ''' <summary>
    ''' Reads the .OFB layout written by SELVALIO_Mod_OBF_Bel_FEM3D_speichern: the element count and
    ''' load type from the header, then one row per data line.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_OBF_Bel_FEM3D_laden(ByVal temp_ANA_Name As String, _
                                              ByRef temp_ANA_Raster_Mod_Bel(,) As Double, _
                                              ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Anzahl_Zeilen As Long
        Dim temp_i As Integer


        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".OFB"
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub

        'index 0: Elementnummer 
        'index 1: x-Wert zum entpsprechenden Element 
        'index 2: y-Wert zum entpsprechenden Element 
        'index 3: z-Wert zum entpsprechenden Element 


        '' Daten filtern, Anzahl berechnen und NetzDeklararieren
        Dim temp_Anzahl_Lesezeilen As Long
        Dim temp_Anzahl_Elemente As Long
        Dim temp_Zeile As Integer
        Dim temp_STR As String
        Dim temp_Konst As Integer

        '### unmittelbar Belastungsdaten eingelesen !!!


        temp_Anzahl_Elemente = CLng(Str2Val((Mid(temp_Str_Reader(4), 21, 10))))


        ReDim temp_ANA_Raster_Mod_Bel(temp_Anzahl_Elemente, 3)

        'temp_ANA_Raster_Mod_Bel(0, 0): temp_Anzahl_Bel = Anzahl Bel.-Raster für die Modellbeschreibung
        temp_ANA_Raster_Mod_Bel(0, 0) = Str2Val((Mid(temp_Str_Reader(4), 21, 10)))
        'temp_ANA_Raster_Mod_Bel(0, 1): temp_Art_Bel = Art der Belastung
        temp_ANA_Raster_Mod_Bel(0, 1) = Str2Val((Mid(temp_Str_Reader(5), 20, 10)))
        'Array temp_ANA_Raster_Mod_Bel(,) belegen
        '8: doppelte Kopfzeile und Zeile unter dem Kopf
        For i = 9 To temp_File
            ' Every line from 9 to the last one read is stored as row i − 8, so the file must not
            ' hold more data lines than the count in its header.
            temp_ANA_Raster_Mod_Bel(i - 8, 0) = Str2Val((Mid(temp_Str_Reader(i), 2, 10)))
            temp_ANA_Raster_Mod_Bel(i - 8, 1) = Str2Val((Mid(temp_Str_Reader(i), 13, 10)))
            temp_ANA_Raster_Mod_Bel(i - 8, 2) = Str2Val((Mid(temp_Str_Reader(i), 24, 10)))
            temp_ANA_Raster_Mod_Bel(i - 8, 3) = Str2Val((Mid(temp_Str_Reader(i), 35, 10)))
        Next i


    End Sub
    ''' <summary>
    ''' Reads an .OFM file back into the cell corner array. The count goes to (0,0,1); (0,0,0) is
    ''' not set here, and SELVALIO_Mod_Para_FEM3D_laden fills the grid size instead.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_OBF_FEM3D_laden(ByVal temp_ANA_Name As String, _
                                              ByRef temp_ANA_Raster_Mod_Koord(,,) As Double, _
                                              ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Anzahl_Zeilen As Long
        Dim temp_i As Integer
        Dim temp_STR As String

        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".OFM"
        'ANA_Raster_Mod_Koord(,,)
        'index (0, 0, 1): Anz. Raster
        'index (i, 1..4, 1): x-Koordinate Punkt 1 bis 4
        'index (i, 1..4, 2): y-Koordinate Punkt 1 bis 4

        'Textdatei einlesen
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub

        Dim temp_Anz_Raster As Long
        temp_Anz_Raster = Str2Val(Mid(temp_Str_Reader(4), 16, 10))
        ReDim temp_ANA_Raster_Mod_Koord(temp_Anz_Raster, 4, 2)
        temp_ANA_Raster_Mod_Koord(0, 0, 1) = temp_Anz_Raster

        ' Data lines start at 8 and map to cell i − 7. The eight coordinates sit at columns 13 to
        ' 90 in steps of 11.
        For i = 8 To temp_File
            temp_ANA_Raster_Mod_Koord(i - 7, 1, 1) = Str2Val(Mid(temp_Str_Reader(i), 13, 10))
            temp_ANA_Raster_Mod_Koord(i - 7, 1, 2) = Str2Val(Mid(temp_Str_Reader(i), 24, 10))
            temp_ANA_Raster_Mod_Koord(i - 7, 2, 1) = Str2Val(Mid(temp_Str_Reader(i), 35, 10))
            temp_ANA_Raster_Mod_Koord(i - 7, 2, 2) = Str2Val(Mid(temp_Str_Reader(i), 46, 10))
            temp_ANA_Raster_Mod_Koord(i - 7, 3, 1) = Str2Val(Mid(temp_Str_Reader(i), 57, 10))
            temp_ANA_Raster_Mod_Koord(i - 7, 3, 2) = Str2Val(Mid(temp_Str_Reader(i), 68, 10))
            temp_ANA_Raster_Mod_Koord(i - 7, 4, 1) = Str2Val(Mid(temp_Str_Reader(i), 79, 10))
            temp_ANA_Raster_Mod_Koord(i - 7, 4, 2) = Str2Val(Mid(temp_Str_Reader(i), 90, 10))
        Next i

    End Sub
    ''' <summary>
    ''' Writes only the nine header lines of the .MPA file, with no boundary blocks, to the same
    ''' path SELVALIO_Mod_Para_FEM3D_speichern uses. SELVALIO_Mod_Para_FEM3D_laden reads boundary
    ''' lines up to 78, which a file from this writer does not contain.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_Para_MLT_speichern(ByVal temp_ANA_Name As String, _
                                     ByVal temp_ANA_Modell_Para() As Object, _
                                     ByVal temp_ANA_Raster_Mod_Koord(,,) As Double)

        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer


        ' Only nine of the 100 entries are filled; the loop below stops at temp_Zeile.
        ReDim temp_Str_Writer(100)


        'Kopf aufbauen
        temp_Str_Writer(1) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für OBF-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(4) = "Bezeichung für OBF-Modell: " & temp_ANA_Modell_Para(0) & vbCrLf
        temp_Str_Writer(5) = "Rastermass für OBF-Modell: " & temp_ANA_Raster_Mod_Koord(0, 0, 0) & vbCrLf
        temp_Str_Writer(6) = "Index für Grad der Vermaschung: " & temp_ANA_Modell_Para(4) & vbCrLf
        temp_Str_Writer(7) = "Ausdehnung in x-Richtung: " & temp_ANA_Modell_Para(1) & vbCrLf
        temp_Str_Writer(8) = "Ausdehnung in y-Richtung: " & temp_ANA_Modell_Para(2) & vbCrLf
        temp_Str_Writer(9) = "Ausdehnung in z-Richtung: " & temp_ANA_Modell_Para(3) & vbCrLf

        temp_Zeile = 9

        Dim temp_File_Datei As String
        temp_File_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".MPA"

        temp_File = FreeFile()
        FileOpen(temp_File, temp_File_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    Public Shared Sub SELVALIO_Mod_Para_MLT_laden(ByVal temp_ANA_Name As String, _
                              ByRef temp_ANA_Modell_Para() As Object, _
                              ByRef temp_ANA_Raster_Mod_Koord(,,) As Double, _
                              ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long

        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".MPA"
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub


        'temp_ANA_Modell_Para()
        '0: Bezeichung für Opt-Modell (CStr(temp_ANA_Modell_Para(0))
        '1: Länge in x-Richtung (CDbl(temp_ANA_Modell_Para(1))
        '2: Länge in y-Richtung (CDbl(temp_ANA_Modell_Para(2))
        '3: Länge in z-Richtung (CDbl(temp_ANA_Modell_Para(3))
        '4: Grad der Vermaschung (CDbl(temp_ANA_Modell_Para(4))

        'ANA_Raster_Mod_Koord(,,)
        'temp_ANA_Raster_Mod_Koord(0, 0, 0) Rastermass

        'Bezeichung für OBF-Modell einlesen (temp_lesen(4)
        temp_ANA_Modell_Para(0) = Mid(temp_Str_Reader(4), 28, 50)

        ' Same columns as SELVALIO_Mod_Para_FEM3D_laden: 28, 33 and 27.
        temp_ANA_Raster_Mod_Koord(0, 0, 0) = Str2Val(Mid(temp_Str_Reader(5), 28, 10))
        temp_ANA_Modell_Para(4) = Str2Val(Mid(temp_Str_Reader(6), 33, 10))
        temp_ANA_Modell_Para(1) = Str2Val(Mid(temp_Str_Reader(7), 27, 10))
        temp_ANA_Modell_Para(2) = Str2Val(Mid(temp_Str_Reader(8), 27, 10))
        temp_ANA_Modell_Para(3) = Str2Val(Mid(temp_Str_Reader(9), 27, 10))

    End Sub
    ''' <summary>
    ''' Writes point loads to the .OFB path: (0,0) count, then per load (i,1) x, (i,2) y, (i,3)
    ''' radius and (i,4) to (i,6) the x, y and z values, matching the table heading.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_OBF_Bel_MLT_speichern(ByVal temp_ANA_Name As String, _
                                    ByVal temp_ANA_Raster_Mod_Bel(,) As Double)

        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer

        ' Seven header lines and one line per load need 7 plus the count; the buffer has one spare
        ' entry.
        ReDim temp_Str_Writer(8 + CInt(temp_ANA_Raster_Mod_Bel(0, 0)))


        'Kopf aufbauen
        temp_Str_Writer(1) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für OBF-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "------------------------------------------------------------------------------" + vbCrLf
        ' "Anzahl Bel.-Flächen: " is 21 characters, so the loader reads the count from column 22.
        temp_Str_Writer(4) = "Anzahl Bel.-Flächen: " & temp_ANA_Raster_Mod_Bel(0, 0) & vbCrLf
        temp_Str_Writer(5) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(6) = "|Bel.-Nr.  | x-Koord. | y-Koord. | Radius   |  x-Wert  |  y-Wert  |  z-Wert  |" + vbCrLf
        temp_Str_Writer(7) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = 7

        'Kopf aufgebaut, Daten speichern
        For temp_i = 1 To temp_ANA_Raster_Mod_Bel(0, 0)
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "|"
            temp_STR = "          "
            ' The integer is converted to text directly, without the leading space Str adds, so
            ' the number starts one column earlier than in the FEM3D writers. The loader does not
            ' read this field.
            temp_STR = temp_STR.Insert(1, temp_i)
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 1)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 2)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 3)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 4)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 5)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_ANA_Raster_Mod_Bel(temp_i, 6)))
            ' The six value fields start at columns 13, 24, 35, 46, 57 and 68.
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|" + vbCrLf

        Next temp_i

        'Datei speichern
        'Datei öffnen und speichern

        'Pfad erschaffen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".OFB"

        'Datei schreiben
        temp_File = FreeFile()
        ' The .OFB path is shared with SELVALIO_Mod_OBF_Bel_FEM3D_speichern, but the layouts differ.
        ' This writer uses a 7-line header and seven fields per row; that one uses an 8-line
        ' header and four fields. A file must be loaded by the loader of the variant that wrote
        ' it.
        FileOpen(temp_File, temp_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    ''' <summary>
    ''' Reads the .OFB layout written by SELVALIO_Mod_OBF_Bel_MLT_speichern into an array with six
    ''' value columns per load, redimensioned by the header count.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_OBF_Bel_MLT_laden(ByVal temp_ANA_Name As String, _
                                              ByRef temp_ANA_Raster_Mod_Bel(,) As Double, _
                                              ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Anzahl_Zeilen As Long
        Dim temp_i As Integer

        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + ".OFB"
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub

        'index 1: x-Koordinate zum entpsprechenden Belastungselement 
        'index 2: y-Koordinate zum entpsprechenden Belastungselement
        'index 3: Radius der Belastung
        'index 4-6: Belastungswerte in x- bzw. y- bzw. z-Richtung 


        '' Daten filtern, Anzahl berechnen und NetzDeklararieren

        Dim temp_STR As String
        Dim temp_Anz_Bel As Long
        temp_Anz_Bel = CLng(Str2Val((Mid(temp_Str_Reader(4), 22, 10))))


        ReDim temp_ANA_Raster_Mod_Bel(temp_Anz_Bel, 6)

        temp_ANA_Raster_Mod_Bel(0, 0) = temp_Anz_Bel
        'Array temp_ANA_Raster_Mod_Bel(,) belegen
        '7: doppelte Kopfzeile und Zeile unter dem Kopf
        Dim temp_Zeile As Integer
        temp_Zeile = 7
        For i = 1 To temp_Anz_Bel
            temp_Zeile = temp_Zeile + 1
            temp_ANA_Raster_Mod_Bel(i, 1) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 13, 10)))
            temp_ANA_Raster_Mod_Bel(i, 2) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 24, 10)))
            temp_ANA_Raster_Mod_Bel(i, 3) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 35, 10)))
            temp_ANA_Raster_Mod_Bel(i, 4) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 46, 10)))
            temp_ANA_Raster_Mod_Bel(i, 5) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 57, 10)))
            temp_ANA_Raster_Mod_Bel(i, 6) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 68, 10)))
        Next i

    End Sub
    ''' <summary>
    ''' Writes each element's columns 3 to 11 of temp_MLT_ElPar to
    ''' Analyse\&lt;name&gt;\&lt;name&gt;_ADMLT3D\&lt;name&gt;.ZOD. No sub here creates the _ADMLT3D
    ''' folder, so it must exist before this call.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_MLT_El_EckKnoten_speichern(ByVal temp_ANA_Name As String, _
                                         ByVal temp_MLT_ElPar(,) As Integer)


        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer


        ' Seven header lines plus one per element; index 0 and the spare last entry are not
        ' printed.
        ReDim temp_Str_Writer(8 + temp_MLT_ElPar(0, 0))


        'Kopf aufbauen
        temp_Str_Writer(1) = "---------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für MLT 3D-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "---------------------------------------------------------------------------------------------------------------" + vbCrLf
        ' "Anzahl Elemente: " is 17 characters, so the loader reads the count from column 18.
        temp_Str_Writer(4) = "Anzahl Elemente: " & temp_MLT_ElPar(0, 0) & vbCrLf
        temp_Str_Writer(5) = "---------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(6) = "|El.-Nr.   |Sub.S.-Nr.| Kn.-Nr.1 | Kn.-Nr.2 | Kn.-Nr.3 | Kn.-Nr.4 | Kn.-Nr.5 | Kn.-Nr.6 | Kn.-Nr.7 | Kn.-Nr.8 |" + vbCrLf
        temp_Str_Writer(7) = "---------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = 7

        'Kopf aufgebaut, Daten speichern
        For temp_i = 1 To temp_MLT_ElPar(0, 0)
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "|"
            temp_STR = "          "
            ' As in the other MLT writers, the number has no leading space; the loader skips this
            ' field.
            temp_STR = temp_STR.Insert(1, temp_i)
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            ' Column 3 goes under the "Sub.S.-Nr." heading and columns 4 to 11 under Kn.-Nr.1 to
            ' 8. SELVALIO_Mod_MLT_El_EckKnoten_laden reads the nine fields back into the same
            ' columns 3 to 11.
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 3)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 4)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 5)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 6)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 7)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 8)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 9)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 10)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 11)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|" + vbCrLf

        Next temp_i

        'Datei speichern
        'Datei öffnen und speichern

        'Pfad erschaffen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + "_ADMLT3D\" + temp_ANA_Name + ".ZOD"

        'Datei schreiben
        temp_File = FreeFile()
        FileOpen(temp_File, temp_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    ''' <summary>
    ''' Rebuilds temp_MLT_ElPar from the .ZOD file: the count in (0,0), fixed values in columns 1
    ''' and 2, and the nine read fields in columns 3 to 11. The ReDim replaces whatever the caller
    ''' held.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_MLT_El_EckKnoten_laden(ByVal temp_ANA_Name As String, _
                                              ByRef temp_MLT_ElPar(,) As Integer, _
                                              ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Anzahl_Zeilen As Long
        Dim temp_i As Integer
        Dim temp_Index As Integer

        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + "_ADMLT3D\" + temp_ANA_Name + ".ZOD"
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub


        '' Daten filtern, Anzahl berechnen und NetzDeklararieren
        Dim temp_STR As String
        Dim temp_Anz_Ele As Long


        ' Twenty characters are taken after the 17-character label, so counts wider than ten
        ' digits still fit.
        temp_Anz_Ele = CLng(Str2Val((Mid(temp_Str_Reader(4), 18, 20))))
        ' 23 columns, so that SELVALIO_Mod_MLT_El_Mittelknoten_laden can fill 12 to 23 afterwards.
        ReDim temp_MLT_ElPar(temp_Anz_Ele, 23)

        'MLT_ElPar(i, 1)
        '1: Anzahl der Knotem
        '2: Kopfzahl der Kopplungsknoten/parints oder Nummer des Untersystems
        '3, 4, usw.: Nummern der Eckknoten, 
        '12, 13, usw.: Nummern der Mittelknoten - später
        'Eckknoten beginnen mit 3 im Array!

        temp_MLT_ElPar(0, 0) = temp_Anz_Ele


        'Array temp_MLT_ElPar(,) belegen
        '7: doppelte Kopfzeile und Zeile unter dem Kopf
        'Elementnummer nicht eingelesen wird
        For i = 7 + 1 To temp_Anz_Ele + 7
            ' Columns 1 and 2 get the same fixed values for every element; the file does not carry
            ' them.
            temp_MLT_ElPar(i - 7, 1) = 22
            temp_MLT_ElPar(i - 7, 2) = 0
            ' The nine fields sit at columns 13 to 101 in steps of 11, the positions the writer's
            ' padding produces.
            temp_MLT_ElPar(i - 7, 3) = Str2Val((Mid(temp_Str_Reader(i), 13, 10)))
            temp_MLT_ElPar(i - 7, 4) = Str2Val((Mid(temp_Str_Reader(i), 24, 10)))
            temp_MLT_ElPar(i - 7, 5) = Str2Val((Mid(temp_Str_Reader(i), 35, 10)))
            temp_MLT_ElPar(i - 7, 6) = Str2Val((Mid(temp_Str_Reader(i), 46, 10)))
            temp_MLT_ElPar(i - 7, 7) = Str2Val((Mid(temp_Str_Reader(i), 57, 10)))
            temp_MLT_ElPar(i - 7, 8) = Str2Val((Mid(temp_Str_Reader(i), 68, 10)))
            temp_MLT_ElPar(i - 7, 9) = Str2Val((Mid(temp_Str_Reader(i), 79, 10)))
            temp_MLT_ElPar(i - 7, 10) = Str2Val((Mid(temp_Str_Reader(i), 90, 10)))
            temp_MLT_ElPar(i - 7, 11) = Str2Val((Mid(temp_Str_Reader(i), 101, 10)))
        Next i

        Exit Sub

    End Sub
    ''' <summary>
    ''' Writes columns 12 to 23 of temp_MLT_ElPar, twelve numbers per element, to the .ZuD file in
    ''' the same _ADMLT3D folder as the .ZOD.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_MLT_El_Mittelknoten_speichern(ByVal temp_ANA_Name As String, _
                                             ByVal temp_MLT_ElPar(,) As Integer)


        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer


        ' Seven header lines plus one per element; the line loop stops at temp_Zeile, so the spare
        ' entry is never printed.
        ReDim temp_Str_Writer(8 + temp_MLT_ElPar(0, 0))


        'Kopf aufbauen
        temp_Str_Writer(1) = "------------------------------------------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für MLT 3D-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "------------------------------------------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(4) = "Anzahl Elemente: " & temp_MLT_ElPar(0, 0) & vbCrLf
        temp_Str_Writer(5) = "------------------------------------------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(6) = "|El.-Nr.   | Kn.-Nr.9 | Kn.-Nr.10| Kn.-Nr.11| Kn.-Nr.12| Kn.-Nr.13| Kn.-Nr.14| Kn.-Nr.15| Kn.-Nr.16| Kn.-Nr.17| Kn.-Nr.18| Kn.-Nr.19| Kn.-Nr.20|" + vbCrLf
        temp_Str_Writer(7) = "------------------------------------------------------------------------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = 7

        'Kopf aufgebaut, Daten speichern
        For temp_i = 1 To temp_MLT_ElPar(0, 0)
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, temp_i)
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            ' The twelve fields start at columns 13 to 134 in steps of 11, the positions
            ' SELVALIO_Mod_MLT_El_Mittelknoten_laden reads.
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 12)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 13)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 14)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 15)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 16)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 17)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 18)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 19)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 20)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 21)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 22)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_ElPar(temp_i, 23)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|" + vbCrLf
        Next temp_i

        'Datei speichern
        'Datei öffnen und speichern

        'Pfad erschaffen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + "_ADMLT3D\" + temp_ANA_Name + ".ZuD"

        'Datei schreiben
        temp_File = FreeFile()
        FileOpen(temp_File, temp_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    Public Shared Sub SELVALIO_Mod_MLT_El_Mittelknoten_laden(ByVal temp_ANA_Name As String, _
                                              ByRef temp_MLT_ElPar(,) As Integer, _
                                              ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Zeile As Integer
        Dim temp_i As Integer


        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + "_ADMLT3D\" + temp_ANA_Name + ".ZuD"
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub


        ' Daten filtern, Anzahl berechnen und NetzDeklararieren
        Dim temp_STR As String

        'ARRAY MLT_ElPar dimensioniert, eingelesen und nur definierte Messwerte auslesen, Index i = 1 bis Anzahl_Zeilen
        temp_Zeile = 7
        For i = 1 To temp_MLT_ElPar(0, 0)
            temp_Zeile = temp_Zeile + 1
            temp_MLT_ElPar(i, 12) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 13, 10)))
            temp_MLT_ElPar(i, 13) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 24, 10)))
            temp_MLT_ElPar(i, 14) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 35, 10)))
            temp_MLT_ElPar(i, 15) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 46, 10)))
            temp_MLT_ElPar(i, 16) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 57, 10)))
            temp_MLT_ElPar(i, 17) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 68, 10)))
            temp_MLT_ElPar(i, 18) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 79, 10)))
            temp_MLT_ElPar(i, 19) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 90, 10)))
            temp_MLT_ElPar(i, 20) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 101, 10)))
            temp_MLT_ElPar(i, 21) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 112, 10)))
            temp_MLT_ElPar(i, 22) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 123, 10)))
            temp_MLT_ElPar(i, 23) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 134, 10)))
        Next

    End Sub
    ''' <summary>
    ''' Writes node coordinates from temp_MLT_KnKLS to the .KGD file: the count in (0,0,0) and each
    ''' node's x, y and z in (1, i, 1) to (1, i, 3).
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_MLT_El_Knotenkoord_speichern(ByVal temp_ANA_Name As String, _
                                                              ByVal temp_MLT_KnKLS(,,) As Double)


        'Lokale Variablen
        Dim temp_Str_Writer(1) As String
        Dim temp_Datei As String
        Dim temp_File As Integer
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String
        Dim temp_Anzahl_Zeilen As Integer


        ' CInt rounds the Double node count used for the buffer size.
        ReDim temp_Str_Writer(8 + CInt(temp_MLT_KnKLS(0, 0, 0)))


        'Kopf aufbauen
        temp_Str_Writer(1) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(2) = "Bezeichnung für MLT 3D-Modell: " + temp_ANA_Name + vbCrLf
        temp_Str_Writer(3) = "------------------------------------------------------------------------------" + vbCrLf
        ' "Anzahl Knoten: " is 15 characters, so the loader reads the count from column 16.
        temp_Str_Writer(4) = "Anzahl Knoten: " & temp_MLT_KnKLS(0, 0, 0) & vbCrLf
        temp_Str_Writer(5) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Str_Writer(6) = "|Knoten-Nr.| x-Koord.           | y-Koord.           | z-Koord.           |" + vbCrLf
        temp_Str_Writer(7) = "------------------------------------------------------------------------------" + vbCrLf
        temp_Zeile = 7

        'Kopf aufgebaut, Daten speichern
        For temp_i = 1 To temp_MLT_KnKLS(0, 0, 0)
            temp_Zeile = temp_Zeile + 1
            temp_Str_Writer(temp_Zeile) = "|"
            temp_STR = "          "
            temp_STR = temp_STR.Insert(1, temp_i)
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 10) & "|"
            ' The coordinate fields are 20 characters wide instead of 10, so they start at columns
            ' 13, 34 and 55. That is where SELVALIO_Mod_MLT_El_Knotenkoord_laden reads them.
            temp_STR = "                    "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_KnKLS(1, temp_i, 1)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 20) & "|"
            temp_STR = "                    "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_KnKLS(1, temp_i, 2)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 20) & "|"
            temp_STR = "                    "
            temp_STR = temp_STR.Insert(1, Str2ValStr_Komma(temp_MLT_KnKLS(1, temp_i, 3)))
            temp_Str_Writer(temp_Zeile) = temp_Str_Writer(temp_Zeile) & Mid(temp_STR, 1, 20) & "|" + vbCrLf
        Next temp_i

        'Datei speichern
        'Datei öffnen und speichern

        'Pfad erschaffen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + "_ADMLT3D\" + temp_ANA_Name + ".KGD"

        'Datei schreiben
        temp_File = FreeFile()
        FileOpen(temp_File, temp_Datei, OpenMode.Output)
        For temp_i = 1 To temp_Zeile
            Print(temp_File, temp_Str_Writer(temp_i))
        Next
        FileClose({temp_File})

    End Sub
    ''' <summary>
    ''' Rebuilds temp_MLT_KnKLS from the .KGD file, replacing the caller's array. Only plane 1 holds
    ''' coordinates; in plane 0 only (0,0,0), the node count, is used.
    ''' </summary>
    Public Shared Sub SELVALIO_Mod_MLT_El_Knotenkoord_laden(ByVal temp_ANA_Name As String, _
                                                          ByRef temp_MLT_KnKLS(,,) As Double, _
                                                          ByRef temp_Error As Integer)

        'Lokale Variablen
        Dim temp_Str_Reader(1) As String
        Dim temp_Datei As String
        Dim temp_File As Long
        Dim temp_Zeile As Integer
        Dim temp_i As Integer
        Dim temp_STR As String


        'Datei einlesen
        temp_Datei = Prog_Projekt_Pfad + "Analyse\" + temp_ANA_Name + "\" + temp_ANA_Name + "_ADMLT3D\" + temp_ANA_Name + ".KGD"
        temp_Error = 0
        Call OpenFileFI(temp_Datei, temp_File, temp_Str_Reader, temp_Error)
        If temp_Error > 0 Then Exit Sub


        Dim temp_Anz_Kn As Long
        temp_Anz_Kn = CLng(Str2Val((Mid(temp_Str_Reader(4), 16, 20))))

        ' The first dimension has just indices 0 and 1, and the second runs from 0 to the node
        ' count.
        ReDim temp_MLT_KnKLS(1, temp_Anz_Kn, 3)
        temp_MLT_KnKLS(0, 0, 0) = temp_Anz_Kn

        'Knotenkoordinaten auslesen, Index i = 1 bis Anzahl Knoten
        temp_Zeile = 7
        For i = 1 To temp_MLT_KnKLS(0, 0, 0)
            temp_Zeile = temp_Zeile + 1
            temp_MLT_KnKLS(1, i, 1) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 13, 20)))
            temp_MLT_KnKLS(1, i, 2) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 34, 20)))
            temp_MLT_KnKLS(1, i, 3) = Str2Val((Mid(temp_Str_Reader(temp_Zeile), 55, 20)))
        Next

    End Sub


End Class
