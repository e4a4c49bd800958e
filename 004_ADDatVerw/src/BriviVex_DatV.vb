' Saves and reloads an airfield pavement project as fixed-layout text files under
' Prog_Projekt_Pfad & "AirField\<name>\". The files cover structure and parameters, aircraft gear
' data, traffic, element and node lists, fatigue results and summary tables, and there are readers
' for load, temperature and ACR parameter files. Each writer fills a 1-based string array whose
' entries all end in vbNewLine, then prints it in order. Each reader gets the lines from
' OpenFileFI and picks values by line number and column, so a writer and its reader must keep the
' same layout. Counts travel in slot (0, 0) of the arrays.
Imports System.IO
Imports System.Windows.Forms
Imports AD_0.Mod_0
Imports AD_0.Func_2

''' <summary>
''' Holds only Shared subs with no fields of their own. All data passes through the array
''' parameters, and every path is built from Prog_Projekt_Pfad.
''' </summary>
Public Class BriviVex_DatV

    ''' <summary>
    ''' Writes &lt;name&gt;.ARF in AirField\&lt;name&gt;\ and creates the folder first. The file has
    ''' 11 header lines, one row per layer and then 42 fixed parameter lines, 53 + N lines in all.
    ''' With N = 3 layers that is 56 lines, and line(400) holds at most N = 347. temp_Aufbau(0, 0)
    ''' is N, and rows 1 to N carry seven columns each. BriviVex_oeffnen reads the file back by
    ''' these line numbers.
    ''' </summary>
    Public Shared Sub BriviVex_speichern(ByVal temp_Name As String, ByVal temp_Aufbau(,) As Object, ByRef temp_Ber_Methode As Integer, ByRef temp_Para_BerOpt() As Object, ByRef temp_Para_VB() As Object, ByVal temp_AirField_AF() As Double, ByRef temp_Error As Integer)

        Dim line(400) As String
        Dim lineOut As Integer
        Dim load As Boolean
        Dim Temp_Daten_Path As String

    ' Slots 1 to 11 are fixed. After them lineOut always points at the last filled slot and is
    ' raised before each new entry.
    lineOut = 11

    line(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
    line(2) = "ADtoPave Version: 2025.02.007" & vbNewLine
    ' BriviVex_oeffnen reads the method from column 21, right after this 20-character label.
    ' BriviVex_Auswahl reads only the first character at that column.
    line(3) = "Berechnungsmethode: " & temp_Ber_Methode & vbNewLine
    ' This is a fixed line. Dropping it would shift every line the reader takes by number.
    line(4) = "leer: " & vbNewLine
    line(5) = "Bezeichnung für AirField-Datei: " & temp_Name & vbNewLine
    line(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
    line(7) = "Befestigungsaufbau" & vbNewLine
    ' The reader takes the layer count from column 19 of this line. The count also drives the row
    ' loop below, so it must match the rows present in temp_Aufbau.
    line(8) = "Anzahl Schichten: " & temp_Aufbau(0, 0) & vbNewLine
    line(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
    line(10) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Kennung" & vbTab & "Dicke [mm]" & vbTab & "Summe Dicke [mm]" & vbTab & "Verbund.-Faktor" & vbTab & "Querdehnzahl" & vbNewLine
    line(11) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim ii As Integer
        Dim line_string As String
        ' Each layer row has seven tab-separated fields: column 1, then columns 2 to 6 from the
        ' inner loop, then column 7 with no tab after it, e.g.
        ' "1<Tab>A<Tab>B<Tab>100<Tab>100<Tab>1<Tab>0.35". The reader finds fields by counting
        ' tabs, so no field may contain a tab itself.
        For ii = 1 To temp_Aufbau(0, 0)

            line_string = temp_Aufbau(ii, 1)
            For j = 1 To 5
                line_string = line_string & vbTab & temp_Aufbau(ii, j + 1)
            Next
            line_string = line_string & vbTab & temp_Aufbau(ii, 7) & vbNewLine
            lineOut = lineOut + 1
            line(lineOut) = line_string
        Next
        '-----------------------------------------------------------------------------------------------------------------
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Berechnungsparameter" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Querdehnzahl" & vbNewLine
        lineOut = lineOut + 1

        ' A Querdehnzahl option of 0 is replaced by 2 before writing. Arrays are references, so
        ' the caller's temp_Para_BerOpt(1) changes as well.
        If temp_Para_BerOpt(1) = 0 Then
            temp_Para_BerOpt(1) = 2
        End If

        ' The reader takes only the first two characters of this value line.
        line(lineOut) = temp_Para_BerOpt(1) & vbNewLine

        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        Dim TempString As String = ""
        lineOut = lineOut + 1
        ' Option 1 writes "ncT" and option 2 writes "RDO"; zero or a negative value also writes
        ' "RDO". The reader maps the code after the 26-character label back to 1 or 2.
        If temp_Para_BerOpt(2) > 0 Then
            If temp_Para_BerOpt(2) = 1 Then
                TempString = "ncT"
                line(lineOut) = "Temperaturanpassung nach: " & TempString & vbNewLine
            End If
            If temp_Para_BerOpt(2) = 2 Then
                TempString = "RDO"
                line(lineOut) = "Temperaturanpassung nach: " & TempString & vbNewLine
            End If
        Else
            TempString = "RDO"
            line(lineOut) = "Temperaturanpassung nach: " & TempString & vbNewLine
        End If


        lineOut = lineOut + 1
        line(lineOut) = "Häufigkeitsverteilung der TOF" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        lineOut = lineOut + 1
        ' The TOF name and number are written only when option 2 is positive and
        ' temp_Para_BerOpt(4) is positive. Otherwise the row is "-<Tab>0", which the reader loads
        ' as name "-" and number 0.
        If temp_Para_BerOpt(2) > 0 Then
            If temp_Para_BerOpt(4) > 0 Then
                line(lineOut) = temp_Para_BerOpt(3) & vbTab & temp_Para_BerOpt(4) & vbNewLine
            Else
                line(lineOut) = "-" & vbTab & "0" & vbNewLine
            End If
        Else
            line(lineOut) = "-" & vbTab & "0" & vbNewLine
        End If

        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        ' Nutzungsdauer and the opening year come from temp_Para_VB slots 8 and 9. The reader
        ' expects their values at columns 16 and 28, just past these labels.
        line(lineOut) = "Nutzungsdauer: " & temp_Para_VB(8) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Jahr der Verkehrsfreigabe: " & temp_Para_VB(9) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        ' The reader takes up to 50 characters of the database text, starting at column 20.
        line(lineOut) = "Materialdatenbank: " & temp_Para_BerOpt(15) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Berechnungsoptionen" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        ' Label and value lines follow a fixed pattern so the reader can jump by fixed steps.
        ' Frequency and the g adjustment each have two value lines (slots 7 and 8, slots 11 and
        ' 12), which is why the reader advances by 1 instead of 2 for slots 8 and 12.
        line(lineOut) = "Berechnungsfrequenz" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = temp_Para_BerOpt(7) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = temp_Para_BerOpt(8) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Anpassung Schichtmodul SoB" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = temp_Para_BerOpt(9) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Berücksichtigung der kryogenen Zugspanungen deaktivieren" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = temp_Para_BerOpt(10) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Anpassung g" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = temp_Para_BerOpt(11) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = temp_Para_BerOpt(12) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Prognoseoptionen" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "maßgebende Dehnungen" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = temp_Para_BerOpt(14) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "Anpassungsfaktoren und Sicherheitsbeiwerte" & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' The factors use slots 1 to 6. The labels "AF ADS: " and the like are 8 characters long
        ' and "SB Boden: " is 10, which sets the reader's start columns 9 and 11.
        lineOut = lineOut + 1
        line(lineOut) = "AF ADS: " & temp_AirField_AF(1) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "AF ABS: " & temp_AirField_AF(2) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "AF ATS: " & temp_AirField_AF(3) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "SB SoB: " & temp_AirField_AF(4) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "SB HGT: " & temp_AirField_AF(5) & vbNewLine
        lineOut = lineOut + 1
        line(lineOut) = "SB Boden: " & temp_AirField_AF(6) & vbNewLine

        
        Dim Path As String
        ' Folder and file both use temp_Name, giving AirField\<name>\<name>.ARF. The .ACT, .AFE,
        ' .AFK and summary files go into this same folder, and only this sub and
        ' BriviVex_AirCraft_speichern create folders.
        Path = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\"
        If Not Directory.Exists(Path) Then
            Directory.CreateDirectory(Path)
        End If

        Dim FileNumber As Integer
        FileNumber = FreeFile()

        ' OpenMode.Output replaces any existing file. Print adds no line break, so each entry's
        ' own vbNewLine ends its line.
        FileOpen(FileNumber, Path & temp_Name & ".ARF", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        Dim e As Integer

        ' Only slots 1 to lineOut are printed, so unused slots up to 400 never reach the file.
        For e = 1 To lineOut
                Print(FileNumber, line(e))
            Next
            FileClose(FileNumber)


    End Sub
    ''' <summary>
    ''' Reads an .ARF file back into the same arrays that BriviVex_speichern takes. Any runtime
    ''' error, such as a missing line, a failed conversion or a row without tabs, jumps to Fehler
    ''' and sets temp_Error to 1. Arrays already resized or filled before the error keep their
    ''' partial content.
    ''' </summary>
    Public Shared Sub BriviVex_oeffnen(ByVal temp_Name As String, ByRef temp_Aufbau(,) As Object, ByRef temp_Ber_Methode As Integer, ByRef temp_Para_BerOpt() As Object, ByRef temp_Para_VB() As Object, ByRef temp_AirField_AF() As Double, ByRef temp_Error As Integer)

        ' temp_Error = 0   : o.k.
        ' temp_Error = 1   : Abbruch, fehler. 

        On Error GoTo Fehler

        Dim aktAufbau As String
        Dim line() As String
        Dim line_index As Long
        Dim File_index As Long
        ReDim line(1)
        Dim FilePath As String
        ' This is the same path BriviVex_speichern writes to.
        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\" & temp_Name & ".ARF"

        temp_Error = 0
        ' The indices used below equal the writer's slot numbers, so line(3) is the method line
        ' and line(8) the layer count line. A positive temp_Error ends the sub before any argument
        ' is changed.
        OpenFileFI(FilePath, File_index, line, temp_Error)
        If temp_Error > 0 Then Exit Sub

        ' An empty third line falls back to method 1. Otherwise up to five characters after the
        ' 20-character label are converted implicitly to Integer.
        If line(3) <> "" Then
            temp_Ber_Methode = Mid(line(3), 21, 5)
        Else
            temp_Ber_Methode = 1
        End If

        aktAufbau = line(8)
        Dim Anz_Schichten As Integer
        Dim Pos_i As Double
        Pos_i = 19
        Dim Pos_last As Integer
        Dim strTemp As String
        ' The count starts at column 19, just past the 18-character "Anzahl Schichten: ".
        Anz_Schichten = Str2Val(Mid(aktAufbau, Pos_i, 10))

        Dim i As Integer
        Dim j As Long

        line_index = 11
        ' With zero layers temp_Aufbau is left as passed in. line_index stays 11, which still
        ' matches the writer's layout for N = 0.
        If Anz_Schichten > 0 Then
            ReDim temp_Aufbau(Anz_Schichten, 7)
            temp_Aufbau(0, 0) = Anz_Schichten
            For i = 1 To Anz_Schichten

                strTemp = ""
                line_index = line_index + 1

                ' The tab scan steps Pos_i until the character just read is a tab, so afterwards
                ' Pos_i is two past the field's last character. For "1<Tab>A<Tab>..." the loop
                ' stops with Pos_i = 3, Mid(..., 1, 3 - 2) gives "1", and the next field starts at
                ' Pos_last = 3.
                Pos_i = 1
                While strTemp <> vbTab
                    strTemp = Mid(line(line_index), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Aufbau(i, 1) = Str2Val(Mid(line(line_index), 1, Pos_i - 2))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(line(line_index), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                ' Columns 2 and 3 are kept as text. The length Pos_i - Pos_last - 1 drops the tab:
                ' with Pos_last = 3, a tab at 4 and Pos_i = 5 the length is 1, giving "A".
                temp_Aufbau(i, 2) = Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1)
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(line(line_index), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Aufbau(i, 3) = Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1)
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(line(line_index), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Aufbau(i, 4) = Str2Val(Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(line(line_index), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Aufbau(i, 5) = Str2Val(Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(line(line_index), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Aufbau(i, 6) = Str2Val(Mid(line(line_index), Pos_last, Pos_i - Pos_last))

                ' Column 7 is the rest of the line after the sixth tab, up to 10 characters.
                temp_Aufbau(i, 7) = Str2Val(Mid(line(line_index), Pos_i, 10))
            Next
        End If

        ' Jumps from the last layer row to the Querdehnzahl value five lines further on, because
        ' the writer first adds a separator, a heading, a separator and a label. With 3 layers
        ' line_index goes from 14 to 19.
        line_index = line_index + 5

        temp_Para_BerOpt(1) = Str2Val(Mid(line(line_index), 1, 2))

        ' Two lines further is the temperature line. The code starts at column 27, after the
        ' 26-character "Temperaturanpassung nach: ".
        line_index = line_index + 2
        Dim TempString As String
        TempString = Mid(line(line_index), 27, 5)

        ' Only "ncT" and "RDO" set the option. Any other text leaves temp_Para_BerOpt(2) as it was
        ' before the call.
        If TempString = "ncT" Then
            temp_Para_BerOpt(2) = 1
        End If

        If TempString = "RDO" Then
            temp_Para_BerOpt(2) = 2
        End If
        ' Three lines further is the TOF row, whose name and number are split at the first tab.
        line_index = line_index + 3
        strTemp = ""

        Pos_i = 1
        Dim Para_BerOpt_Anz_TOF As Integer
        Dim TOF_Name As String
        While strTemp <> vbTab
            strTemp = Mid(line(line_index), Pos_i, 1)
            Pos_i = Pos_i + 1
        End While
        temp_Para_BerOpt(3) = Mid(line(line_index), 1, Pos_i - 2)
        Dim AnzahlStellen As Integer
        AnzahlStellen = Len(line(line_index))
        ' Everything after the tab is converted implicitly to Integer. Len(line) only serves as an
        ' upper bound for the length Mid takes.
        Para_BerOpt_Anz_TOF = Mid(line(line_index), Pos_i, AnzahlStellen)
        temp_Para_BerOpt(4) = Para_BerOpt_Anz_TOF

        ' From here each step equals the number of label or separator lines the writer puts
        ' between two values.
        line_index = line_index + 2
        temp_Para_VB(8) = Str2Val(Mid(line(line_index), 16, 4))

        line_index = line_index + 1
        temp_Para_VB(9) = Str2Val(Mid(line(line_index), 28, 5))

        line_index = line_index + 2
        TempString = Mid(line(line_index), 20, 50)
        temp_Para_BerOpt(15) = TempString

        line_index = line_index + 5
        temp_Para_BerOpt(7) = Str2Val(Mid(line(line_index), 1, 10))

        line_index = line_index + 1
        temp_Para_BerOpt(8) = Str2Val(Mid(line(line_index), 1, 10))

        line_index = line_index + 2
        temp_Para_BerOpt(9) = Str2Val(Mid(line(line_index), 1, 10))

        line_index = line_index + 2
        temp_Para_BerOpt(10) = Str2Val(Mid(line(line_index), 1, 10))

        line_index = line_index + 2
        temp_Para_BerOpt(11) = Str2Val(Mid(line(line_index), 1, 10))

        line_index = line_index + 1
        temp_Para_BerOpt(12) = Str2Val(Mid(line(line_index), 1, 10))

        line_index = line_index + 5
        temp_Para_BerOpt(14) = Str2Val(Mid(line(line_index), 1, 2))

        ' The array is reallocated with slots 0 to 6, so any earlier content of the caller's
        ' temp_AirField_AF is dropped.
        ReDim temp_AirField_AF(6)
        ' Four lines past the strain option come a separator, a heading and a separator, then the
        ' first factor line.
        line_index = line_index + 4
        temp_AirField_AF(1) = Str2Val(Mid(line(line_index), 9, 10))

        line_index = line_index + 1
        temp_AirField_AF(2) = Str2Val(Mid(line(line_index), 9, 10))

        line_index = line_index + 1
        temp_AirField_AF(3) = Str2Val(Mid(line(line_index), 9, 10))

        line_index = line_index + 1
        temp_AirField_AF(4) = Str2Val(Mid(line(line_index), 9, 10))

        line_index = line_index + 1
        temp_AirField_AF(5) = Str2Val(Mid(line(line_index), 9, 10))

        line_index = line_index + 1
        temp_AirField_AF(6) = Str2Val(Mid(line(line_index), 11, 10))

        ' Exit Sub keeps the normal path from running into the Fehler label.
        Exit Sub
Fehler:
        temp_Error = 1
    End Sub
    ''' <summary>
    ''' Builds a selection list of saved projects. Every .ARF file in each subfolder of AirField
    ''' adds a row: (t, 1) is the file name without ".ARF" and (t, 2) is the first character of its
    ''' method value. (0, 0) holds the subfolder count, which is set before any file is read.
    ''' </summary>
    Public Shared Sub BriviVex_Auswahl(ByRef temp_AirField_Auswahl(,) As Object)
        Dim Line(1) As String
        ' Before the folder check the result is a 2 x 3 array with count 0. Callers get exactly
        ' this when AirField does not exist.
        ReDim temp_AirField_Auswahl(1, 2)
        temp_AirField_Auswahl(0, 0) = 0

        Dim Path As String
        Path = Prog_Projekt_Pfad & "AirField\"
        If Not Directory.Exists(Path) Then
            MessageBox.Show("Keine Datei gefunden!")
            Exit Sub
        End If

        Dim Dir_Count As Integer
        Dir_Count = Directory.GetDirectories(Path).Count()

        ' Rows are sized by the number of subfolders, and t fills them in the order the files are
        ' found.
        ReDim temp_AirField_Auswahl(Dir_Count, 2)
        temp_AirField_Auswahl(0, 0) = Dir_Count

        Dim t As Integer
        t = 0

        Dim name As String
        Dim path_full As String

        Path = Prog_Projekt_Pfad & "AirField\"
        Dim sourceDirectory1 As String = Path

        Dim ii As Integer
        Dim AktDir As String
        Dim dirs As String() = Directory.GetDirectories(Path)
        Dim Directory1 As DirectoryInfo = New DirectoryInfo(sourceDirectory1)
        Dim fileTXT As FileInfo() = Directory1.GetFiles("*.ARF")

        For Each dir As String In dirs
            Dim di As DirectoryInfo = New DirectoryInfo(dir)
            Dim files As FileInfo() = di.GetFiles("*.ARF")
            For Each fi As FileInfo In files
                ' Cuts off the four-character ".ARF" ending: "Feld1.ARF" has 9 characters, so
                ' Mid(..., 1, 5) gives "Feld1".
                ii = Len(fi.Name)
                name = Mid(fi.Name, 1, ii - 4)

                path_full = dir & "\" & name & ".ARF"

                Dim temp_error As Integer
                Dim Dateinummer As Long

                temp_error = 0
                AD_0.Func_2.OpenFileFI(path_full, Dateinummer, Line, temp_error)

                ' A file that cannot be read ends the whole listing. Rows filled before it keep
                ' their values, and later rows stay empty.
                If temp_error > 0 Then Exit Sub

                Dim Nummer As Integer
                ' Takes only column 21, the first character after "Berechnungsmethode: ", and
                ' converts it implicitly to Integer.
                Nummer = Mid(Line(3), 21, 1)

                t = t + 1
                temp_AirField_Auswahl(t, 1) = name
                temp_AirField_Auswahl(t, 2) = Nummer
            Next fi
        Next dir

    End Sub
    ''' <summary>
    ''' Writes one aircraft's gear geometry to AirField\&lt;name&gt;\AirCraft\&lt;aircraft&gt;.ACD
    ''' and creates the folder if needed. (0, 0, k) holds header values, (g, 0, k) the name, axle
    ''' and wheel count of gear g, and (g, w, 1..3) the x coordinate, contact area and contact
    ''' stress of wheel w. The file has 15 lines plus 6 + 4·w per gear: two gears with four wheels
    ''' give 15 + 2·22 = 59. Any exception sets temp_Error to 1, while success leaves it as passed
    ''' in.
    ''' </summary>
    Public Shared Sub BriviVex_AirCraft_speichern(ByVal temp_Name As String, ByVal temp_AirField_AirCraft_Daten(,,) As Object, ByRef temp_Error As Integer)
        Dim line(400) As String
        Dim lineOut As Integer
        Dim load As Boolean
        Dim Temp_Daten_Path As String

        Try

            Dim AirCraft_Bezeichnung As String
            AirCraft_Bezeichnung = temp_AirField_AirCraft_Daten(0, 0, 0)

            lineOut = 15
            line(1) = "#########################################################################################################" & vbNewLine
            line(2) = "ADtoPave AirField - AirCraft Daten" & vbNewLine
            line(3) = "ADtoPave Version: 2025.02.007" & vbNewLine
            line(4) = "#########################################################################################################" & vbNewLine
            line(5) = "AirCraft Bezeichnung: " & AirCraft_Bezeichnung & vbNewLine
            ' The header slots are written in the order 1, 2, 6, 7, 8, 9, 3, 4, 5.
            ' BriviVex_AirCraft_oeffnen reads them back by this line order, so the two lists
            ' must change together.
            line(6) = "WTC [-]: " & temp_AirField_AirCraft_Daten(0, 0, 1) & vbNewLine
            line(7) = "max. Gewicht [kg]: " & temp_AirField_AirCraft_Daten(0, 0, 2) & vbNewLine
            line(8) = "ACR(A): " & temp_AirField_AirCraft_Daten(0, 0, 6) & vbNewLine
            line(9) = "ACR(B): " & temp_AirField_AirCraft_Daten(0, 0, 7) & vbNewLine
            line(10) = "ACR(C): " & temp_AirField_AirCraft_Daten(0, 0, 8) & vbNewLine
            line(11) = "ACR(D): " & temp_AirField_AirCraft_Daten(0, 0, 9) & vbNewLine
            line(12) = "Anzahl Fahrwerke: " & temp_AirField_AirCraft_Daten(0, 0, 3) & vbNewLine
            line(13) = "max. Anzahl Achsen je Fahrwerk: " & temp_AirField_AirCraft_Daten(0, 0, 4) & vbNewLine
            line(14) = "max. Anzahl Räder je Achse: " & temp_AirField_AirCraft_Daten(0, 0, 5) & vbNewLine
            line(15) = "#########################################################################################################" & vbNewLine

            Dim Anz_Fahrwerke As Integer
            ' The gear count in (0, 0, 3) drives the loop, so gears 1 to that count must be
            ' filled.
            Anz_Fahrwerke = temp_AirField_AirCraft_Daten(0, 0, 3)

            Dim FW_Bez As String

            Dim ii As Integer
            Dim Anz_Radpaare As Integer
            For ii = 1 To Anz_Fahrwerke
                lineOut = lineOut + 1
                line(lineOut) = "Fahrwerk-Nr.: " & CStr(ii) & vbNewLine
                lineOut = lineOut + 1
                line(lineOut) = "Bezeichnung Fahrwerk: " & temp_AirField_AirCraft_Daten(ii, 0, 0) & vbNewLine
                lineOut = lineOut + 1
                line(lineOut) = "Anzahl Achsen: " & temp_AirField_AirCraft_Daten(ii, 0, 1) & vbNewLine
                lineOut = lineOut + 1
                ' Each gear's own wheel count sets how many wheel blocks follow it, not the header
                ' maximum in (0, 0, 5).
                Anz_Radpaare = temp_AirField_AirCraft_Daten(ii, 0, 2)
                line(lineOut) = "Anzahl Raeder je Achse: " & temp_AirField_AirCraft_Daten(ii, 0, 2) & vbNewLine
                lineOut = lineOut + 1
                ' A gear block holds the gear number, name, axles, wheels and this dashed line,
                ' then four lines per wheel and a closing ### line. The reader steps over these by
                ' fixed counts.
                line(lineOut) = "---------------------------------------------------------------------------------------------------------" & vbNewLine
                Dim jj As Integer
                For jj = 1 To Anz_Radpaare
                    lineOut = lineOut + 1
                    line(lineOut) = "Rad Nr.: " & CStr(jj) & vbNewLine
                    lineOut = lineOut + 1
                    line(lineOut) = "x-Koord. [mm]: " & temp_AirField_AirCraft_Daten(ii, jj, 1) & vbNewLine
                    lineOut = lineOut + 1
                    line(lineOut) = "Aufstandsflaeche [mm²]: " & temp_AirField_AirCraft_Daten(ii, jj, 2) & vbNewLine
                    lineOut = lineOut + 1
                    line(lineOut) = "Kontaktspannung [MPa]: " & temp_AirField_AirCraft_Daten(ii, jj, 3) & vbNewLine
                Next
                lineOut = lineOut + 1
                line(lineOut) = "#########################################################################################################" & vbNewLine
            Next

            Dim Path As String
            Path = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\AirCraft\"
            If Not Directory.Exists(Path) Then
                Directory.CreateDirectory(Path)
            End If

            Dim FileNumber As Integer
            FileNumber = FreeFile()
            ' The aircraft name becomes the file name, so a name that is not valid in a path makes
            ' FileOpen throw. The Catch turns that into temp_Error = 1.
            FileOpen(FileNumber, Path & AirCraft_Bezeichnung & ".ACD", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            For i = 1 To lineOut
                Print(FileNumber, line(i))
            Next
            FileClose(FileNumber)

        Catch ex As Exception
            temp_Error = 1
        End Try

    End Sub
    Public Shared Sub BriviVex_AirCraft_oeffnen(ByVal temp_Name As String, ByVal temp_AirCraft_Bezeichnung As String, ByRef temp_AirField_AirCraft_Daten(,,) As Object, ByRef temp_Error As Integer)

        ' temp_Error = 0   : o.k.
        ' temp_Error = 1   : Abbruch, fehler. 

        On Error GoTo Fehler

        Dim Pos As Integer
        Dim line() As String
        Dim line_index As Long
        Dim File_index As Long
        ReDim line(1)
        Dim FilePath As String


        If Not Directory.Exists(Prog_Projekt_Pfad & "AirField\" & temp_Name & "\AirCraft\") Then
            temp_Error = 1
        End If

        ' The name must equal the aircraft name the writer used, because that name became the file
        ' name.
        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\AirCraft\" & temp_AirCraft_Bezeichnung & ".ACD"

        temp_Error = 0
        OpenFileFI(FilePath, File_index, line, temp_Error)
        If temp_Error > 0 Then Exit Sub

        line_index = 12
        Dim Anz_FW As Integer
        Pos = Str2Val(Mid(line(line_index), 19, 3))
        Anz_FW = Pos
        line_index = 14
        Dim Anz_Radpaare As Integer
        Pos = Str2Val(Mid(line(line_index), 29, 3))
        Anz_Radpaare = Pos

        ' The second dimension uses the header's maximum wheels per axle, so every gear's own
        ' wheel count must fit within it.
        ReDim temp_AirField_AirCraft_Daten(Anz_FW, Anz_Radpaare, 9)
        temp_AirField_AirCraft_Daten(0, 0, 0) = temp_AirCraft_Bezeichnung

        Dim Bez As String
        ' WTC stays text: up to 20 characters after "WTC [-]: ".
        Bez = Mid(line(6), 10, 20)
        temp_AirField_AirCraft_Daten(0, 0, 1) = Bez

        Dim Wert As Double
        Wert = Str2Val(Mid(line(7), 20, 10))
        temp_AirField_AirCraft_Daten(0, 0, 2) = Wert

        Wert = Str2Val(Mid(line(8), 9, 10))
        temp_AirField_AirCraft_Daten(0, 0, 6) = Wert

        Wert = Str2Val(Mid(line(9), 9, 10))
        temp_AirField_AirCraft_Daten(0, 0, 7) = Wert

        Wert = Str2Val(Mid(line(10), 9, 10))
        temp_AirField_AirCraft_Daten(0, 0, 8) = Wert

        Wert = Str2Val(Mid(line(11), 9, 10))
        temp_AirField_AirCraft_Daten(0, 0, 9) = Wert

        temp_AirField_AirCraft_Daten(0, 0, 3) = Anz_FW

        Dim Anz_Achsen As Integer
        Pos = Str2Val(Mid(line(13), 33, 10))
        Anz_Achsen = Pos
        temp_AirField_AirCraft_Daten(0, 0, 4) = Anz_Achsen

        temp_AirField_AirCraft_Daten(0, 0, 5) = Anz_Radpaare

        line_index = 14

        Dim i, j As Integer
        For i = 1 To Anz_FW
            line_index = line_index + 2
            line_index = line_index + 1
            Bez = Mid(line(line_index), 23, 50)
            temp_AirField_AirCraft_Daten(i, 0, 0) = Bez

            line_index = line_index + 1
            Pos = Str2Val(Mid(line(line_index), 16, 3))
            temp_AirField_AirCraft_Daten(i, 0, 1) = Pos

            line_index = line_index + 1
            Pos = Str2Val(Mid(line(line_index), 25, 3))
            temp_AirField_AirCraft_Daten(i, 0, 2) = Pos

            line_index = line_index + 1
            ' The bound is the per-gear count just read, so the file decides how many wheels this
            ' gear has.
            For j = 1 To temp_AirField_AirCraft_Daten(i, 0, 2)
                line_index = line_index + 2
                Wert = Str2Val(Mid(line(line_index), 16, 50))
                temp_AirField_AirCraft_Daten(i, j, 1) = Wert

                line_index = line_index + 1
                Wert = Str2Val(Mid(line(line_index), 25, 50))
                temp_AirField_AirCraft_Daten(i, j, 2) = Wert

                line_index = line_index + 1
                Wert = Str2Val(Mid(line(line_index), 24, 50))
                temp_AirField_AirCraft_Daten(i, j, 3) = Wert

            Next
        Next

        Exit Sub

Fehler:
        temp_Error = 1
    End Sub
    ''' <summary>
    ''' Lists the .ACD files of one project as (row, 1) = aircraft name from the "AirCraft
    ''' Bezeichnung: " line, which is 22 characters long, and (row, 2) = the WTC text. (0, 0) counts
    ''' the .ACD files.
    ''' </summary>
    Public Shared Sub BriviVex_AirCraft_Auswahl(ByVal temp_Name As String, ByRef temp_AirField_AirCraft_Auswahl(,) As Object)
        Dim Line(1) As String
        ReDim temp_AirField_AirCraft_Auswahl(1, 2)
        temp_AirField_AirCraft_Auswahl(0, 0) = 0

        Dim Path As String
        Path = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\AirCraft\"

        ' A missing folder shows a message and returns the 2 x 3 array with count 0.
        If Not System.IO.Directory.Exists(Path) Then
            MessageBox.Show("Keine Flugzeugdaten gefunden!")
            Exit Sub
        End If

        Dim files As String() = System.IO.Directory.GetFiles(Path, "*.ACD")
        Dim dirs As String() = System.IO.Directory.GetDirectories(Path)
        Dim File_index As Long
        Dim i As Integer
        Dim ii As Integer
        Dim it As Integer
        Dim name As String
        Dim path_full As String


        Dim Anz_Files As Integer
        Anz_Files = files.Count()

        ReDim temp_AirField_AirCraft_Auswahl(Anz_Files, 2)
        ' The count is set before any file is read and stays the same even if the loop stops
        ' early.
        temp_AirField_AirCraft_Auswahl(0, 0) = Anz_Files

        it = 0
        Path = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\AirCraft\"
        Dim sourceDirectory1 As String = Path
        Dim sourceDirectory As String = Path
        Dim Directory1 As DirectoryInfo = New DirectoryInfo(sourceDirectory)
        Dim fileTXT As FileInfo() = Directory1.GetFiles("*.ACD")

        Dim directory As DirectoryInfo = New DirectoryInfo(sourceDirectory)
        Dim fileInfo As FileInfo() = directory.GetFiles("*.ACD")
        ' Files come in the order DirectoryInfo.GetFiles returns them, and that order is not
        ' guaranteed to be sorted.
        For Each file As FileInfo In fileInfo
            ii = Len(file.Name)
            name = Mid(file.Name, 1, ii - 4)

            path_full = Path & name & ".ACD"

            Dim temp_error As Integer
            Dim Dateinummer As Long

            temp_error = 0
            AD_0.Func_2.OpenFileFI(path_full, Dateinummer, Line, temp_error)

            ' The first unreadable file ends the listing. Earlier rows keep their values, and
            ' later rows stay empty.
            If temp_error > 0 Then Exit For
            Dim AC_Bez As String
            AC_Bez = Mid(Line(5), 23, 50)

            Dim Typ_FW As String
            Typ_FW = Mid(Line(6), 10, 50)

            it = it + 1
            temp_AirField_AirCraft_Auswahl(it, 1) = AC_Bez
            temp_AirField_AirCraft_Auswahl(it, 2) = Typ_FW
        Next file

    End Sub
    ''' <summary>
    ''' Writes the aircraft mix to AirField\&lt;name&gt;\&lt;name&gt;.ACT: 9 header lines, then one
    ''' tab-separated row per aircraft type. Each row holds the row number followed by columns 1 to
    ''' 5 of temp_AirField_AirCraft_Traffic. The type count in (0, 0) may be at most 391 for the
    ''' rows to fit line(400).
    ''' </summary>
    Public Shared Sub BriviVex_Traffic_speichern(ByVal temp_Name As String, ByVal temp_AirField_AirCraft_Traffic(,) As Object, ByRef temp_Error As Integer)

        Dim line(400) As String
        Dim lineOut As Integer
        Dim load As Boolean
        Dim Temp_Daten_Path As String


        lineOut = 9
        line(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        line(2) = "ADtoPave AirField - AirCraft Traffic Data" & vbNewLine
        line(3) = "ADtoPave Version: 2025.02.007" & vbNewLine
        line(4) = "Bezeichnung für AirField-Datei: " & temp_Name & vbNewLine
        line(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        line(6) = "Anzahl Flugzeugtypen: " & temp_AirField_AirCraft_Traffic(0, 0) & vbNewLine
        line(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        line(8) = "Nr.Flugzeug" & vbTab & "Bez. Flugzeug" & vbTab & "WTC [-]" & vbTab & "max. Gewicht [kg]" & vbTab & "jährl. Bewegung [N/a]" & vbTab & "Stnd.-Abw. QV [mm]" & vbNewLine
        line(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim Anzahl As Integer
        Anzahl = temp_AirField_AirCraft_Traffic(0, 0)

        Dim ii As Integer
        Dim line_string As String
        For ii = 1 To Anzahl

            ' The first field is the loop index, not stored data, and the reader skips it. A row
            ' reads "1<Tab>name<Tab>WTC<Tab>weight<Tab>movements<Tab>deviation".
            line_string = ii
            For j = 1 To 4
                line_string = line_string & vbTab & temp_AirField_AirCraft_Traffic(ii, j)
            Next
            line_string = line_string & vbTab & temp_AirField_AirCraft_Traffic(ii, 5) & vbNewLine
            lineOut = lineOut + 1
            line(lineOut) = line_string
        Next

        '---------------------------------------------------------------------------------------------------

        Dim Path As String
        Path = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\"
        ' This sub does not create the folder, unlike BriviVex_speichern. When the folder is
        ' missing, nothing is written.
        If Directory.Exists(Path) Then
            Dim FileNumber As Integer
            FileNumber = FreeFile()
            FileOpen(FileNumber, Path & temp_Name & ".ACT", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
            Dim e As Integer
            For e = 1 To lineOut
                Print(FileNumber, line(e))
            Next
            FileClose(FileNumber)
        End If


    End Sub
    Public Shared Sub BriviVex_Traffic_einlesen(ByVal temp_Name As String, ByRef temp_AirField_AirCraft_Traffic(,) As Object, ByRef temp_Error As Integer)

        ' temp_Error = 0   : o.k.
        ' temp_Error = 1   : Abbruch, fehler. 

        On Error GoTo Fehler

        Dim Pos_i As Double
        Dim Pos_last As Integer
        Dim line() As String
        Dim line_index As Long
        Dim File_index As Long
        ReDim line(1)
        Dim FilePath As String
        Dim strTemp As String

        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\" & temp_Name & ".ACT"

        temp_Error = 0
        OpenFileFI(FilePath, File_index, line, temp_Error)
        If temp_Error > 0 Then Exit Sub

        Dim Anz_Files As Integer
        Dim aktAufbau As String
        aktAufbau = line(6)

        ' The count starts at column 23, after the 22-character "Anzahl Flugzeugtypen: ".
        Anz_Files = Str2Val(Mid(aktAufbau, 23, 10))

        Dim i As Integer
        Dim j As Long

        line_index = 9

        If Anz_Files <= 0 Then Exit Sub
        ReDim temp_AirField_AirCraft_Traffic(Anz_Files, 5)
        temp_AirField_AirCraft_Traffic(0, 0) = Anz_Files



        For i = 1 To Anz_Files
            strTemp = ""
            line_index = line_index + 1
            ' This first tab scan only skips the row number the saver wrote.
            Pos_i = 1
            While strTemp <> vbTab
                strTemp = Mid(line(line_index), Pos_i, 1)
                Pos_i = Pos_i + 1
            End While
            Pos_last = Pos_i

            strTemp = ""
            While strTemp <> vbTab
                strTemp = Mid(line(line_index), Pos_i, 1)
                Pos_i = Pos_i + 1
            End While
            temp_AirField_AirCraft_Traffic(i, 1) = Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1)
            Pos_last = Pos_i

            strTemp = ""
            While strTemp <> vbTab
                strTemp = Mid(line(line_index), Pos_i, 1)
                Pos_i = Pos_i + 1
            End While
            temp_AirField_AirCraft_Traffic(i, 2) = Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1)
            Pos_last = Pos_i

            strTemp = ""
            While strTemp <> vbTab
                strTemp = Mid(line(line_index), Pos_i, 1)
                Pos_i = Pos_i + 1
            End While
            temp_AirField_AirCraft_Traffic(i, 3) = Str2Val(Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1))
            Pos_last = Pos_i

            strTemp = ""
            While strTemp <> vbTab
                strTemp = Mid(line(line_index), Pos_i, 1)
                Pos_i = Pos_i + 1
            End While
            temp_AirField_AirCraft_Traffic(i, 4) = Str2Val(Mid(line(line_index), Pos_last, Pos_i - Pos_last - 1))

            ' The last field is the rest of the line after the fifth tab, up to 20 characters.
            temp_AirField_AirCraft_Traffic(i, 5) = Str2Val(Mid(line(line_index), Pos_i, 20))

        Next

        Exit Sub

Fehler:
        temp_Error = 1
    End Sub
    ''' <summary>
    ''' Writes the element table to AirField\&lt;name&gt;\&lt;name&gt;.AFE in fixed-width columns.
    ''' Row i holds i, then slot 5 and slots 1 to 4, each in a 10-character cell between "|" signs.
    ''' (0, 0) gives the element count, and the output holds 7 header lines plus one line per
    ''' element. This sub does not create the folder; BriviVex_speichern does.
    ''' </summary>
    Public Shared Sub BriviVex_Mod_ElementListe_speichern(ByVal temp_Name As String, ByVal temp_AirField_ElNrZuord(,) As Integer)

        Dim temp_strOut(1) As String
        ReDim temp_strOut(7 + temp_AirField_ElNrZuord(0, 0))
        temp_strOut(1) = "####################################################################" & vbNewLine
        temp_strOut(2) = "Bezeichnung für AirFieldmodell: " & temp_Name & vbNewLine
        temp_strOut(3) = "####################################################################" & vbNewLine
        temp_strOut(4) = "Anzahl Elemente: " & temp_AirField_ElNrZuord(0, 0) & vbNewLine
        temp_strOut(5) = "####################################################################" & vbNewLine
        temp_strOut(6) = "|El.-Nr.   |Sub.S.-Nr.| Kn.-Nr.1 | Kn.-Nr.2 | Kn.-Nr.3 | Kn.-Nr.4 | " & vbNewLine
        temp_strOut(7) = "####################################################################" & vbNewLine

        Dim temp_index As Integer
        temp_index = 7
        Dim i As Integer
        Dim temp_strDaten As String
        Dim temp_str10Zeichen As String


        For i = 1 To temp_AirField_ElNrZuord(0, 0)
            temp_index = temp_index + 1
            ' Each cell is ten spaces with the text inserted after the first space, then cut back
            ' to ten characters. For 42, the insert gives 12 characters and Mid(..., 1, 10) keeps
            ' " 42" plus seven spaces. Text longer than nine characters is cut, and the value of
            ' cell k starts at column 3 + 11·(k - 1): 3, 14, 25, 36, 47, 58.
            temp_str10Zeichen = "|"
            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, CStr(i))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            ' The subsystem number goes second, before the four node numbers, to match the heading
            ' line. The reader maps column 14 back to slot 5.
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_ElNrZuord(i, 5))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_ElNrZuord(i, 1))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_ElNrZuord(i, 2))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_ElNrZuord(i, 3))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_ElNrZuord(i, 4))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|" & vbNewLine

            temp_strOut(temp_index) = temp_str10Zeichen
        Next

        Dim Path As String
        Dim FileNumber As Integer

        Path = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\"

        FileNumber = FreeFile()

        FileOpen(FileNumber, Path & temp_Name & ".AFE", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)

        For i = 1 To temp_index
            Print(FileNumber, temp_strOut(i))
        Next

        FileClose(FileNumber)

    End Sub
    ''' <summary>
    ''' Reads the .AFE table by the value columns of cells 2 to 6: columns 14, 25, 36, 47 and 58,
    ''' nine characters each. The element number in cell 1 is not read, so row order alone gives the
    ''' index. There is no error trap, so a failed implicit conversion throws to the caller, while
    ''' an unreadable file only sets temp_error.
    ''' </summary>
    Public Shared Sub BriviVex_Mod_ElementListe_einlesen(ByVal temp_Name As String, ByRef temp_AirField_ElNrZuord(,) As Integer, ByRef temp_error As Integer)

        Dim FilePath As String
        Dim File_index As Long
        Dim Dummy_As_Integer As Integer
        Dim Dummy_Int As Long
        Dim countl As Long
        Dim Line(1) As String

        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\" & temp_Name & ".AFE"

        temp_error = 0
        OpenFileFI(FilePath, File_index, Line, temp_error)

        If temp_error > 0 Then Exit Sub

        Dim Anz_Elemente As Long
        ' The count starts at column 18, after the 17-character "Anzahl Elemente: ", and is
        ' converted implicitly to Long.
        Dummy_Int = Mid(Line(4), 18, 10)
        Anz_Elemente = Dummy_Int

        ReDim temp_AirField_ElNrZuord(Anz_Elemente, 5)
        temp_AirField_ElNrZuord(0, 0) = Anz_Elemente

        countl = 7

        Dim i As Double

        For i = 1 To Anz_Elemente
            countl = countl + 1
            Dummy_As_Integer = Mid(Line(countl), 14, 9)
            temp_AirField_ElNrZuord(i, 5) = Dummy_As_Integer
            Dummy_As_Integer = Mid(Line(countl), 25, 9)
            temp_AirField_ElNrZuord(i, 1) = Dummy_As_Integer
            Dummy_As_Integer = Mid(Line(countl), 36, 9)
            temp_AirField_ElNrZuord(i, 2) = Dummy_As_Integer
            Dummy_As_Integer = Mid(Line(countl), 47, 9)
            temp_AirField_ElNrZuord(i, 3) = Dummy_As_Integer
            Dummy_As_Integer = Mid(Line(countl), 58, 9)
            temp_AirField_ElNrZuord(i, 4) = Dummy_As_Integer
        Next

    End Sub
    Public Shared Sub BriviVex_Mod_KnotenListe_speichern(ByVal temp_Name As String, ByVal temp_AirField_KoordKn(,) As Integer)

        Dim temp_strOut(1) As String
        ReDim temp_strOut(8 + temp_AirField_KoordKn(0, 0))
        temp_strOut(1) = "####################################################################" & vbNewLine
        temp_strOut(2) = "Bezeichnung für AirFieldmodell: " & temp_Name & vbNewLine
        temp_strOut(3) = "####################################################################" & vbNewLine
        temp_strOut(4) = "Anzahl Knoten: " & temp_AirField_KoordKn(0, 0) & vbNewLine
        temp_strOut(5) = "Elementbreite [mm]: " & temp_AirField_KoordKn(0, 1) & vbNewLine
        temp_strOut(6) = "####################################################################" & vbNewLine
        temp_strOut(7) = "|Kn.-Nr.   |Koord. x  |Koord. z  |SubS-Nr   |" & vbNewLine
        temp_strOut(8) = "####################################################################" & vbNewLine

        Dim temp_index As Integer
        temp_index = 8
        Dim i As Integer
        Dim temp_strDaten As String
        Dim temp_str10Zeichen As String


        For i = 1 To temp_AirField_KoordKn(0, 0)
            temp_index = temp_index + 1
            temp_str10Zeichen = "|"
            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, CStr(i))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_KoordKn(i, 1))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_KoordKn(i, 2))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|"

            temp_strDaten = "          "
            temp_strDaten = temp_strDaten.Insert(1, Str2ValStr_Komma(CStr(temp_AirField_KoordKn(i, 3))))
            temp_str10Zeichen = temp_str10Zeichen & Mid(temp_strDaten, 1, 10) & "|" & vbNewLine

            temp_strOut(temp_index) = temp_str10Zeichen
        Next

        Dim Path As String
        Dim FileNumber As Integer

        Path = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\"

        FileNumber = FreeFile()

        FileOpen(FileNumber, Path & temp_Name & ".AFK", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)

        For i = 1 To temp_index
            Print(FileNumber, temp_strOut(i))
        Next

        FileClose(FileNumber)

    End Sub
    Public Shared Sub BriviVex_Mod_KnotenListe_einlesen(ByVal temp_Name As String, ByRef temp_AirField_KoordKn(,) As Integer, ByRef temp_error As Integer)

        Dim FilePath As String
        Dim File_index As Long
        Dim Dummy_As_Integer As Integer
        Dim Dummy_Int As Long
        Dim countl As Long
        Dim Line(1) As String

        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\" & temp_Name & ".AFK"

        temp_error = 0
        OpenFileFI(FilePath, File_index, Line, temp_error)

        If temp_error > 0 Then Exit Sub

        Dim Anz_Knoten As Long
        Dummy_Int = Mid(Line(4), 16, 10)
        Anz_Knoten = Dummy_Int

        ReDim temp_AirField_KoordKn(Anz_Knoten, 3)
        temp_AirField_KoordKn(0, 0) = Anz_Knoten

        Dummy_As_Integer = Mid(Line(5), 21, 10)
        temp_AirField_KoordKn(0, 1) = Dummy_As_Integer


        countl = 8

        Dim i As Double

        For i = 1 To Anz_Knoten
            countl = countl + 1
            Dummy_As_Integer = Mid(Line(countl), 14, 9)
            temp_AirField_KoordKn(i, 1) = Dummy_As_Integer
            Dummy_As_Integer = Mid(Line(countl), 25, 9)
            temp_AirField_KoordKn(i, 2) = Dummy_As_Integer
            Dummy_As_Integer = Mid(Line(countl), 36, 9)
            temp_AirField_KoordKn(i, 3) = Dummy_As_Integer
        Next

    End Sub
    Public Shared Sub BriviVex_Beanspruch_AirCraft_einlesen(ByVal temp_AirField As String, ByVal temp_AirField_AirCraft_Daten(,,) As Object, ByRef temp_AirField_Daten_Ber_AirCraft(,,,) As Object, ByRef temp_Error As Integer)

        '    temp_AirField_Daten_Ber_AirCraft(0,0,0,0) = Anzahl der Elemente
        '    temp_AirField_Daten_Ber_AirCraft(0,0,0,1) = Anzahl der Radpaare 

        ' temp_Error = 0   : o.k.

        Dim FilePath As String
        Dim File_index As Long
        Dim Line(1) As String
        Dim Anzahl_Elemente As Long
        Dim Anzahl_Radpaare As Integer
        Dim count As Double
        Dim countl As Long
        Dim i As Integer
        Dim Wert As Double
        Dim Anz_Radpaare As Integer
        Dim AirCraft_Bez As String
        AirCraft_Bez = temp_AirField_AirCraft_Daten(0, 0, 0)

        ' This count comes from slot (0, 0, 3) of the aircraft data, which
        ' BriviVex_AirCraft_speichern writes as the gear count. The inner count comes from the
        ' result file itself.
        Anz_Radpaare = temp_AirField_AirCraft_Daten(0, 0, 3)

        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_AirField & "\Ergebnisse\" & AirCraft_Bez & "_Beansp.ACE"

        temp_Error = 0
        OpenFileFI(FilePath, File_index, Line, temp_Error)
        If temp_Error > 0 Then Exit Sub

        Anzahl_Elemente = Mid(Line(6), 16, 10)
        Anzahl_Radpaare = Mid(Line(7), 28, 10)

        ReDim temp_AirField_Daten_Ber_AirCraft(Anz_Radpaare, Anzahl_Elemente, Anzahl_Radpaare, 18)
        temp_AirField_Daten_Ber_AirCraft(0, 0, 0, 0) = Anzahl_Elemente
        temp_AirField_Daten_Ber_AirCraft(0, 0, 0, 1) = Anzahl_Radpaare

        countl = 9
        For i = 1 To Anz_Radpaare
            countl = countl + 4
            For count = 1 To Anzahl_Radpaare
                countl = countl + 3
                Dim Anz_Knoten As Long
                Anz_Knoten = Str2Val(Mid(Line(countl), 14, 10))

                countl = countl + 1
                Dim k As Integer
                For j = 1 To Anz_Knoten
                    countl = countl + 1
                    ' k is read from the row itself, so rows may come in any order. Elements that
                    ' no row names keep Nothing, and a k above Anzahl_Elemente throws.
                    k = Str2Val(Mid(Line(countl), 2, 10))

                    ' Eighteen ten-character values start at column 13 and then every 11 columns,
                    ' so the last one starts at 13 + 17·11 = 200.
                    Wert = Str2Val(Mid(Line(countl), 13, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 1) = Wert
                    Wert = Str2Val(Mid(Line(countl), 24, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 2) = Wert
                    Wert = Str2Val(Mid(Line(countl), 35, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 3) = Wert
                    Wert = Str2Val(Mid(Line(countl), 46, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 4) = Wert
                    Wert = Str2Val(Mid(Line(countl), 57, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 5) = Wert
                    Wert = Str2Val(Mid(Line(countl), 68, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 6) = Wert
                    Wert = Str2Val(Mid(Line(countl), 79, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 7) = Wert
                    Wert = Str2Val(Mid(Line(countl), 90, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 8) = Wert
                    Wert = Str2Val(Mid(Line(countl), 101, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 9) = Wert
                    Wert = Str2Val(Mid(Line(countl), 112, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 10) = Wert
                    Wert = Str2Val(Mid(Line(countl), 123, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 11) = Wert
                    Wert = Str2Val(Mid(Line(countl), 134, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 12) = Wert
                    Wert = Str2Val(Mid(Line(countl), 145, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 13) = Wert
                    Wert = Str2Val(Mid(Line(countl), 156, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 14) = Wert
                    Wert = Str2Val(Mid(Line(countl), 167, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 15) = Wert
                    Wert = Str2Val(Mid(Line(countl), 178, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 16) = Wert
                    Wert = Str2Val(Mid(Line(countl), 189, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 17) = Wert
                    Wert = Str2Val(Mid(Line(countl), 200, 10))
                    temp_AirField_Daten_Ber_AirCraft(i, k, count, 18) = Wert

                Next
            Next

        Next

        Exit Sub
    End Sub
    Public Shared Sub BriviVex_T_einlesen(ByVal temp_Name As String, ByRef temp_Daten_T(,,) As Object, ByVal temp_TOF_zuord(,) As Object, ByRef temp_Error As Integer)

        Dim FilePath As String
        Dim File_index As Long
        Dim Dummy_Double As Double
        Dim Dummy_Long As Long
        Dim countl As Long
        Dim Line(1) As String


        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\" & temp_Name & "_T.APK"

        temp_Error = 0
        OpenFileFI(FilePath, File_index, Line, temp_Error)

        If temp_Error > 0 Then Exit Sub

        Dim Anz_X As Integer
        Dim Anz_Z As Integer
        Dim X As Integer
        Dim Z As Integer

        Anz_X = Mid(Line(4), 22, 5)
        Anz_Z = Mid(Line(5), 28, 5)

        ReDim temp_Daten_T(Anz_X, Anz_Z, 2)
        temp_Daten_T(0, 0, 1) = Anz_X
        temp_Daten_T(0, 0, 0) = Anz_Z

        countl = 7

        For Z = 1 To Anz_Z
            countl = countl + 3
            For X = 1 To Anz_X
                countl = countl + 1
                Dummy_Double = Mid(Line(countl), 13, 10)
                temp_Daten_T(X, Z, 1) = Dummy_Double
                Dummy_Double = Mid(Line(countl), 25, 8)
                temp_Daten_T(X, Z, 2) = Dummy_Double
            Next
        Next

    End Sub
    ''' <summary>
    ''' Writes the fatigue state per node and year: a 5-line header, then per node 4 heading lines,
    ''' one "year&lt;Tab&gt;value" line per year and a closing line. That is 5 + nodes·(5 + years)
    ''' lines, so 10 nodes and 30 years give 355. Values are temp_Prog_RDO_Erg(year, node, 2)
    ''' rounded to six decimals. temp_index 1 and 3 write into the Ergebnisse subfolder under the
    ''' aircraft name, and 2 writes into the project folder under the project name.
    ''' </summary>
    Public Shared Sub BriviVex_Erg_ausgeben(ByVal temp_Name As String, ByVal temp_Name_AirCraft As String, ByVal temp_Para_VB() As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prog_RDO_Erg(,,) As Double, ByVal temp_index As Integer)

        Dim temp_strOut(1) As String
        Dim temp_index2 As Long
        Dim temp_i2 As Long
        Dim temp_FileNr As Integer

        Dim Nutzungsdauer As Integer
        ' The years come from temp_Para_VB(8), so the results array needs at least that many
        ' entries in its first index.
        Nutzungsdauer = temp_Para_VB(8)

        Dim Anzahl_Knoten As Integer
        Anzahl_Knoten = temp_KoordKn(0, 0)

        ReDim temp_strOut(5 + temp_KoordKn(0, 0) * (5 + Nutzungsdauer))
        temp_strOut(1) = "####################################################################" & vbNewLine
        temp_strOut(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbNewLine
        temp_strOut(3) = "####################################################################" & vbNewLine
        temp_strOut(4) = "Anzahl Knoten: " & Anzahl_Knoten & vbNewLine
        temp_strOut(5) = "####################################################################" & vbNewLine

        Dim temp_i As Long
        Dim temp_j As Long
        Dim FilePath As String


        temp_index2 = 5
        For temp_i = 1 To temp_KoordKn(0, 0)
            temp_index2 = temp_index2 + 1
            temp_strOut(temp_index2) = "Knotennummer: " & temp_i & vbNewLine
            temp_index2 = temp_index2 + 1
            temp_strOut(temp_index2) = "####################################################################" & vbNewLine
            temp_index2 = temp_index2 + 1
            temp_strOut(temp_index2) = "Jahre" + vbTab + "Ermüdungsstatus" & vbNewLine
            temp_index2 = temp_index2 + 1
            temp_strOut(temp_index2) = "####################################################################" & vbNewLine
            For temp_j = 1 To Nutzungsdauer
                temp_index2 = temp_index2 + 1
                ' The year number before the tab is what BriviVex_Erg_einlesen reads back into
                ' slot 1.
                temp_strOut(temp_index2) = temp_j & vbTab
                temp_strOut(temp_index2) = temp_strOut(temp_index2) & System.Math.Round(temp_Prog_RDO_Erg(temp_j, temp_i, 2), 6) & vbNewLine
            Next
            temp_index2 = temp_index2 + 1
            temp_strOut(temp_index2) = "####################################################################" & vbNewLine
        Next

        temp_FileNr = FreeFile()
        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\"
        ' Only temp_index 1, 2 and 3 open a file, and no folder is created here.
        If temp_index = 1 Then
            FileOpen(temp_FileNr, FilePath & "Ergebnisse\" & temp_Name_AirCraft & "_ErmStatus.ERG", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        End If

        If temp_index = 2 Then
            FileOpen(temp_FileNr, FilePath & temp_Name & "_ErmStatus_QV.ERG", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        End If

        If temp_index = 3 Then
            FileOpen(temp_FileNr, FilePath & "Ergebnisse\" & temp_Name_AirCraft & "_ErmStatus_QV.ERG", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        End If
        For temp_i2 = 1 To temp_index2
            Print(temp_FileNr, temp_strOut(temp_i2))
        Next
        FileClose(temp_FileNr)


    End Sub
    ''' <summary>
    ''' Reads a file written by BriviVex_Erg_ausgeben with the same temp_index. The number of
    ''' years comes from temp_Para_VB(8), not from the file, so it must equal the value used when
    ''' writing, or every row after the first node shifts.
    ''' </summary>
    Public Shared Sub BriviVex_Erg_einlesen(ByVal temp_Name As String, ByVal temp_Name_AirCraft As String, ByVal temp_Para_VB() As Object, ByVal temp_KoordKn(,) As Integer, ByVal temp_Prog_Para_BerOpt() As Object, ByRef temp_Prog_RDO_Erg(,,) As Double, ByRef temp_Error As Integer, ByVal temp_index As Integer)

        Dim FilePath As String
        Dim File_index As Long
        Dim Dummy As Double
        Dim countl As Long
        Dim Line(1) As String


        If temp_index = 1 Then
            FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\Ergebnisse\" & temp_Name_AirCraft & "_ErmStatus.ERG"
        End If

        If temp_index = 2 Then
            FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\" & temp_Name & "_ErmStatus_QV.ERG"
        End If

        If temp_index = 3 Then
            FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\Ergebnisse\" & temp_Name_AirCraft & "_ErmStatus_QV.ERG"
        End If
        temp_Error = 0
        OpenFileFI(FilePath, File_index, Line, temp_Error)

        If temp_Error > 0 Then Exit Sub

        Dim Anz_Knoten As Integer
        Dim Nutzungsdauer As Integer
        ' The node count is five characters from column 16, after the 15-character "Anzahl Knoten:
        ' ".
        Anz_Knoten = Mid(Line(4), 16, 5)
        Nutzungsdauer = temp_Para_VB(8)

        ReDim temp_Prog_RDO_Erg(Nutzungsdauer, Anz_Knoten, 2)
        ' Slot (0, 0, 0) returns the year count to the caller.
        temp_Prog_RDO_Erg(0, 0, 0) = Nutzungsdauer

        countl = 4
        Dim temp_i As Long
        Dim temp_j As Long
        Dim temp_string As String
        Dim Pos_i As Integer
        Dim index As Integer

        For temp_i = 1 To Anz_Knoten
            countl = countl + 5
            For temp_j = 1 To Nutzungsdauer
                countl = countl + 1
                temp_string = ""
                Pos_i = 1
                While temp_string <> vbTab
                    temp_string = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                index = Str2Val(Mid(Line(countl), 1, Pos_i - 2))
                temp_Prog_RDO_Erg(temp_j, temp_i, 1) = index
                ' The value is up to 20 characters after the tab.
                Dummy = Str2Val(Mid(Line(countl), Pos_i, 20))
                temp_Prog_RDO_Erg(temp_j, temp_i, 2) = Dummy
            Next
        Next

    End Sub
    Public Shared Sub BriviVex_Para_ACR_einlesen(ByVal temp_Name As String, ByRef temp_AirField_Para_ACR(,) As Object, ByRef temp_Error As Integer)

        Dim FilePath As String
        Dim File_index As Long
        Dim Dummy As Double
        Dim countl As Long
        Dim Line(1) As String

        Dim temp_string As String
        Dim Pos_i As Integer


        FilePath = Prog_Projekt_Pfad & "AirField\" & temp_Name & "\AirCraft\ACR_PARAM_FLEXIBLE.txt"

        temp_Error = 0
        OpenFileFI(FilePath, File_index, Line, temp_Error)

        If temp_Error > 0 Then Exit Sub

        Dim Anz As Integer = Mid(Line(1), 19, 10)

        ReDim temp_AirField_Para_ACR(Anz, 12)
        temp_AirField_Para_ACR(0, 0) = Anz

        Dim i As Integer
        Dim File_index_last As Integer
        Dim k As Integer
        countl = 2
        For i = 1 To Anz
            temp_string = ""
            countl = countl + 1
            Pos_i = 1
            While temp_string <> vbTab
                temp_string = Mid(Line(countl), Pos_i, 1)
                Pos_i = Pos_i + 1
            End While
            ' Slot 0 keeps the name as text. The "- 2" removes both the tab and the step past it.
            temp_AirField_Para_ACR(i, 0) = Mid(Line(countl), 1, Pos_i - 2)
            For k = 1 To 11
                ' File_index_last marks where the next field starts. The length Pos_i -
                ' File_index_last - 1 leaves out the closing tab.
                File_index_last = Pos_i
                temp_string = ""
                While temp_string <> vbTab
                    temp_string = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_AirField_Para_ACR(i, k) = Str2Val(Mid(Line(countl), File_index_last, Pos_i - File_index_last - 1))
            Next
            temp_AirField_Para_ACR(i, 12) = Str2Val(Mid(Line(countl), Pos_i, 20))
        Next


    End Sub
    Public Shared Sub BriviVex_mNP_speichern(ByVal temp_AirField_Name As String, ByVal temp_Daten(,) As Object)
        Dim temp_StrOut(1) As String
        ReDim temp_StrOut(6 + temp_Daten(0, 0))
        temp_StrOut(1) = "####################################################################" & vbNewLine
        temp_StrOut(2) = "maßgebende Nachweispunkte" & vbNewLine
        temp_StrOut(3) = "####################################################################" & vbNewLine
        temp_StrOut(4) = "Anzahl NP: " & temp_Daten(0, 0) & vbNewLine
        temp_StrOut(5) = "####################################################################" & vbNewLine
        temp_StrOut(6) = "| NP-Nr. | Mat.-Bez. | Kennung | SubS.-Nr. | x-Koord. | z-Koord. | Erm.Status |" & vbNewLine

        Dim temp_index As Integer
        temp_index = 6
        Dim i As Integer
        Dim ii As Object
        Dim temp_String As String

        For ii = 1 To temp_Daten(0, 0)
            temp_String = CStr(ii)
            For k = 1 To 5
                temp_String = temp_String & vbTab & temp_Daten(ii, k)
            Next
            temp_String = temp_String & vbTab & temp_Daten(ii, 6) & vbNewLine
            temp_index = temp_index + 1
            temp_StrOut(temp_index) = temp_String
        Next

        Dim FileNumber As Integer
        FileNumber = FreeFile()
        Dim Path As String
        Path = Prog_Projekt_Pfad & "AirField\" & temp_AirField_Name & "\"
        FileOpen(FileNumber, Path & temp_AirField_Name & "_" & "mNP.ERG", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        For i = 1 To temp_index
            Print(FileNumber, temp_StrOut(i))
        Next
        FileClose(FileNumber)
        Exit Sub

    End Sub
    ''' <summary>
    ''' Reads the _mNP.ERG rows back. The row number is skipped, columns 1 and 2 stay text, and
    ''' columns 3 to 6 go through Str2Val. Any exception, including a missing line, sets temp_Error
    ''' to 1 and may leave the array partly filled.
    ''' </summary>
    Public Shared Sub BriviVex_mNP_einlesen(ByVal temp_AirField_Name As String, ByRef temp_Daten(,) As Object, ByRef temp_Error As Integer)
        Try
            Dim FilePath As String
            Dim File_index As Long
            Dim Line(1) As String

            FilePath = Prog_Projekt_Pfad & "AirField\" & temp_AirField_Name & "\" & temp_AirField_Name & "_mNP.ERG"

            temp_Error = 0
            OpenFileFI(FilePath, File_index, Line, temp_Error)

            If temp_Error > 0 Then Exit Sub

            Dim aktDaten As String
            aktDaten = Line(4)

            Dim Anz As Integer
            ' The count starts at column 12, after the 11-character "Anzahl NP: ".
            Anz = Str2Val(Mid(aktDaten, 12, 10))

            Dim i As Integer
            Dim j As Long

            Dim Pos_i As Double
            Dim Pos_last As Integer
            Dim strTemp As String

            Dim countl As Long
            countl = 6

            ReDim temp_Daten(Anz, 6)

            temp_Daten(0, 0) = Anz

            For i = 1 To Anz
                strTemp = ""
                countl = countl + 1
                Pos_i = 1
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 1) = Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1)
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 2) = Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1)
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 3) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 4) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 5) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last))

                ' Column 6 is up to 20 characters after the sixth tab.
                temp_Daten(i, 6) = Str2Val(Mid(Line(countl), Pos_i, 20))
            Next

        Catch ex As Exception
            temp_Error = 1
        End Try

    End Sub
    Public Shared Sub BriviVex_mAC_speichern(ByVal temp_AirField_Name As String, ByVal temp_Daten(,) As Object)
        Dim temp_StrOut(1) As String
        ReDim temp_StrOut(6 + temp_Daten(0, 0))
        temp_StrOut(1) = "####################################################################" & vbNewLine
        temp_StrOut(2) = "maßgebende Flugzeugtypen" & vbNewLine
        temp_StrOut(3) = "####################################################################" & vbNewLine
        temp_StrOut(4) = "Anzahl NP: " & temp_Daten(0, 0) & vbNewLine
        temp_StrOut(5) = "####################################################################" & vbNewLine
        temp_StrOut(6) = "| NP-Nr. | Aircraft | Erm.Status AC | Flugbewegungen | x-Koord.(NP) | Erm.Status (NP) |" & vbNewLine

        Dim temp_index As Integer
        temp_index = 6
        Dim i As Integer
        Dim ii As Object
        Dim temp_String As String

        For ii = 1 To temp_Daten(0, 0)
            temp_String = CStr(ii)
            For k = 1 To 4
                temp_String = temp_String & vbTab & temp_Daten(ii, k)
            Next
            temp_String = temp_String & vbTab & temp_Daten(ii, 5) & vbNewLine
            temp_index = temp_index + 1
            temp_StrOut(temp_index) = temp_String
        Next

        Dim FileNumber As Integer
        FileNumber = FreeFile()
        Dim Path As String
        Path = Prog_Projekt_Pfad & "AirField\" & temp_AirField_Name & "\"
        FileOpen(FileNumber, Path & temp_AirField_Name & "_" & "mAC.ERG", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        For i = 1 To temp_index
            Print(FileNumber, temp_StrOut(i))
        Next
        FileClose(FileNumber)
        Exit Sub
    End Sub
    Public Shared Sub BriviVex_mAC_einlesen(ByVal temp_AirField_Name As String, ByRef temp_Daten(,) As Object, ByRef temp_Error As Integer)
        Try
            Dim FilePath As String
            Dim File_index As Long
            Dim Line(1) As String

            FilePath = Prog_Projekt_Pfad & "AirField\" & temp_AirField_Name & "\" & temp_AirField_Name & "_mAC.ERG"

            temp_Error = 0
            OpenFileFI(FilePath, File_index, Line, temp_Error)

            If temp_Error > 0 Then Exit Sub

            Dim aktDaten As String
            aktDaten = Line(4)

            Dim Anz As Integer
            Anz = Str2Val(Mid(aktDaten, 12, 10))

            Dim i As Integer
            Dim j As Long

            Dim Pos_i As Double
            Dim Pos_last As Integer
            Dim strTemp As String

            Dim countl As Long
            countl = 6

            ReDim temp_Daten(Anz, 5)

            temp_Daten(0, 0) = Anz

            For i = 1 To Anz
                strTemp = ""
                countl = countl + 1
                Pos_i = 1
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 1) = Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1)
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 2) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 3) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 4) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))


                temp_Daten(i, 5) = Str2Val(Mid(Line(countl), Pos_i, 20))
            Next

        Catch ex As Exception
            temp_Error = 1
        End Try

    End Sub
    Public Shared Sub BriviVex_ACR_PCR_speichern(ByVal temp_AirField_Name As String, ByVal temp_Daten(,) As Object)
        Dim temp_StrOut(1) As String
        ReDim temp_StrOut(8 + temp_Daten(0, 0))
        temp_StrOut(1) = "####################################################################" & vbNewLine
        temp_StrOut(2) = "ACR-PCR Berechnung" & vbNewLine
        temp_StrOut(3) = "####################################################################" & vbNewLine
        temp_StrOut(4) = "Anzahl AC: " & temp_Daten(0, 0) & vbNewLine
        temp_StrOut(5) = "Subgrad Category: " & temp_Daten(0, 1) & vbNewLine
        temp_StrOut(6) = "maßgebender NP: " & temp_Daten(0, 2) & vbNewLine
        temp_StrOut(7) = "####################################################################" & vbNewLine
        temp_StrOut(8) = "| It-Nr. | Aircraft | Erm.Status (AC) | FB aus Traffic | Erm.-Status (NP) | aequiv. FB | AC Weight (ACR) | ACR-PCR |" & vbNewLine

        Dim temp_index As Integer
        temp_index = 8
        Dim i As Integer
        Dim ii As Object
        Dim temp_String As String

        For ii = 1 To temp_Daten(0, 0)
            temp_String = CStr(ii)
            For k = 1 To 6
                temp_String = temp_String & vbTab & temp_Daten(ii, k)
            Next
            temp_String = temp_String & vbTab & temp_Daten(ii, 7) & vbNewLine
            temp_index = temp_index + 1
            temp_StrOut(temp_index) = temp_String
        Next

        Dim FileNumber As Integer
        FileNumber = FreeFile()
        Dim Path As String
        Path = Prog_Projekt_Pfad & "AirField\" & temp_AirField_Name & "\"
        FileOpen(FileNumber, Path & temp_AirField_Name & "_" & "ACR_PCR.ERG", OpenMode.Output, OpenAccess.Default, OpenShare.Default, -1)
        For i = 1 To temp_index
            Print(FileNumber, temp_StrOut(i))
        Next
        FileClose(FileNumber)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Reads the _ACR_PCR.ERG file back, including the header slots (0, 1) and (0, 2). Any
    ''' exception sets temp_Error to 1.
    ''' </summary>
    Public Shared Sub BriviVex_ACR_PCR_einlesen(ByVal temp_AirField_Name As String, ByRef temp_Daten(,) As Object, ByRef temp_Error As Integer)

        Try
            Dim FilePath As String
            Dim File_index As Long
            Dim Line(1) As String

            FilePath = Prog_Projekt_Pfad & "AirField\" & temp_AirField_Name & "\" & temp_AirField_Name & "_ACR_PCR.ERG"

            temp_Error = 0
            OpenFileFI(FilePath, File_index, Line, temp_Error)

            If temp_Error > 0 Then Exit Sub

            Dim aktDaten As String
            aktDaten = Line(4)

            Dim Anz As Integer
            ' The count starts at column 12, after the 11-character "Anzahl AC: ".
            Anz = Str2Val(Mid(aktDaten, 12, 10))

            Dim i As Integer
            Dim j As Long

            Dim Pos_i As Double
            Dim Pos_last As Integer
            Dim strTemp As String

            Dim countl As Long

            ReDim temp_Daten(Anz, 7)

            temp_Daten(0, 0) = Anz
            aktDaten = Line(5)
            ' Only one character after the 18-character "Subgrad Category: " is kept, so only
            ' single-character categories come back whole.
            temp_Daten(0, 1) = Mid(aktDaten, 19, 1)

            aktDaten = Line(6)
            ' The check point number starts at column 17, after "maßgebender NP: ".
            temp_Daten(0, 2) = Str2Val(Mid(aktDaten, 17, 10))

            countl = 8
            For i = 1 To Anz
                strTemp = ""
                countl = countl + 1
                Pos_i = 1
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                ' Column 1 (aircraft) stays text, and columns 2 to 7 go through Str2Val.
                temp_Daten(i, 1) = Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1)
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 2) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 3) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 4) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 5) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))
                Pos_last = Pos_i

                strTemp = ""
                While strTemp <> vbTab
                    strTemp = Mid(Line(countl), Pos_i, 1)
                    Pos_i = Pos_i + 1
                End While
                temp_Daten(i, 6) = Str2Val(Mid(Line(countl), Pos_last, Pos_i - Pos_last - 1))

                ' Column 7 is the rest of the line after the seventh tab, up to 20 characters.
                temp_Daten(i, 7) = Str2Val(Mid(Line(countl), Pos_i, 20))
            Next

        Catch ex As Exception
            temp_Error = 1
        End Try

    End Sub

End Class
