' Reads and writes the text files for PMS calculations and RDO adaptation factors below
' Prog_Projekt_Pfad. A .PMD input file is parsed into a 2-D Object array. Cell (0,0) of that array
' holds the record count and each row holds one record. PMS results are written to a .PMA file
' from such an array and read back later, and the _AF.SPE file holds four integer factors. Every
' reader gets the file's lines from OpenFileFI, which reports failure through an error code. The
' readers then take values from fixed lines and fixed character columns and split record lines at
' tabs, so writer and reader must keep the same label widths and line positions.
Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports System.Math

Partial Public Class QUADAVAN_DV

#Region "PMS"

    ''' <summary>
    ''' Fills temp_PMS_EinDaten from the project's .PMD file: row 0 column 0 holds the record count
    ''' and rows 1..count hold 51 columns each. Any runtime error jumps to fehler and sets
    ''' temp_Error to 1. That includes a record line with fewer tabs than expected, because Chars
    ''' then reads past the end. Rows parsed before the failure stay in the array.
    ''' </summary>
    Shared Sub PMS_EinDaten_einlesen(temp_PMS_Name As String, ByRef temp_PMS_EinDaten As Object(,), ByRef temp_Error As Integer)
        ' Datei öffnen
        Dim FILE_NAME As String
        Dim FNr As Long
        Dim str_data() As String
        ReDim str_data(1)

        Dim iLine As Long
        Dim Line_Input As String

        Dim iChar As Double
        Dim i_next As Integer

        On Error GoTo fehler

        ' Path layout PMS\<name>\<name>.PMD below the project path; the PMA writer and reader use
        ' the same folder.
        FILE_NAME = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\" & temp_PMS_Name & ".PMD"
        temp_Error = 0

        ' OpenFileFI fills str_data with the file's lines and sets temp_Error when it fails; the
        ' header and record positions below are indexes into str_data.
        Call OpenFileFI(FILE_NAME, FNr, str_data, temp_Error)

        If temp_Error > 0 Then Exit Sub

        Dim anzGew As Integer
        anzGew = Mid(str_data(4), 20, 10)

        ' Second dimension 12 + 12*3 + 3 = 51: twelve single fields (columns 1..12), twelve
        ' triples (columns 13..48) and three trailing fields (49..51).
        ReDim temp_PMS_EinDaten(anzGew, 12 + (12 * 3) + 3)

        temp_PMS_EinDaten(0, 0) = anzGew

        ' Records begin at str_data(26): iLine starts at 25 and is incremented before each record
        ' is read.
        iLine = 19 + 6

        Dim iCS As Integer

        Dim i As Object
        For i = 1 To temp_PMS_EinDaten(0, 0)

            iLine = iLine + 1

            ' Each field is found by scanning characters until a tab; iChar is 1-based
            ' (Chars(iChar - 1)) and ends one past the tab. Example "17<tab>3.5<tab>": after this
            ' loop iChar = 4, so Mid(line, 1, 4 - 2) = "17".
            Line_Input = ""
            iChar = 1
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), 1, iChar - 2))
            temp_PMS_EinDaten(i, 1) = anzGew

            ' From here each field starts at iCS, the position after the previous tab, and its
            ' length is iChar - iCS - 1. Continuing the example, iCS = 4 and the loop stops with
            ' iChar = 8, giving Mid(line, 4, 3) = "3.5".
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            Dim oo As String
            Dim dblGew As Double
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 2) = dblGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 3) = dblGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            oo = Mid(str_data(iLine), iCS, iChar - iCS - 1)
            ' Column 4 keeps the raw text without numeric conversion.
            temp_PMS_EinDaten(i, 4) = oo

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            Dim lngGew As Long
            ' Column 5 passes through a Long, while the other numeric columns go through Double or
            ' Integer; the variable used decides the stored type.
            lngGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 5) = lngGew

            '--  Fehler in Berechnung 
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 6) = dblGew

            '--  NS Punkt X 
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 7) = dblGew

            '--  NS Punkt Y 
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 8) = dblGew

            '-- ESt Belastung BSt
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 9) = dblGew

            '-- ESt Belastung BSt
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 10) = dblGew

            '-- ESt Belastung BT
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 11) = dblGew

            '-- Betriebsverschiebung B
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 12) = anzGew


            '-- Verlauf Grenzschiefe
            Dim k As Integer
            ' k counts the columns of the twelve triples, so triple j fills columns 12 + 3j - 2 to
            ' 12 + 3j; for example j = 2 fills columns 16, 17 and 18.
            k = 0
            For j = 1 To 12

                iCS = iChar
                Line_Input = ""
                Do While Line_Input <> vbTab
                    Line_Input = str_data(iLine).Chars(iChar - 1)
                    iChar = iChar + 1
                Loop
                k = k + 1
                oo = Mid(str_data(iLine), iCS, iChar - iCS - 1)
                ' An empty first field marks the triple as unused, and all three of its columns
                ' then become Nothing. The two numeric fields are still scanned so that iChar
                ' moves on to the next triple.
                If oo = "" Then
                    temp_PMS_EinDaten(i, 12 + k) = Nothing
                Else
                    temp_PMS_EinDaten(i, 12 + k) = oo
                End If

                iCS = iChar
                Line_Input = ""
                Do While Line_Input <> vbTab
                    Line_Input = str_data(iLine).Chars(iChar - 1)
                    iChar = iChar + 1
                Loop
                k = k + 1
                anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
                ' Tested against oo from the first field of the same triple, not against the value
                ' just read.
                If oo = "" Then
                    temp_PMS_EinDaten(i, 12 + k) = Nothing
                Else
                    temp_PMS_EinDaten(i, 12 + k) = anzGew
                End If

                iCS = iChar
                Line_Input = ""
                Do While Line_Input <> vbTab
                    Line_Input = str_data(iLine).Chars(iChar - 1)
                    iChar = iChar + 1
                Loop
                k = k + 1
                anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
                If oo = "" Then
                    temp_PMS_EinDaten(i, 12 + k) = Nothing
                Else
                    temp_PMS_EinDaten(i, 12 + k) = anzGew
                End If

            Next

            '-- SF0 komp
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 49) = anzGew

            '-- SFo zug
            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = str_data(iLine).Chars(iChar - 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_EinDaten(i, 50) = anzGew

            ' The last field has no trailing tab, so up to 10 characters after the last tab are
            ' taken directly. Only a positive value is kept; zero or a negative value leaves
            ' column 51 as Nothing.
            anzGew = Str2Val(Mid(str_data(iLine), iChar, 10))
            If anzGew > 0 Then
                temp_PMS_EinDaten(i, 51) = anzGew
            Else
                temp_PMS_EinDaten(i, 51) = Nothing
            End If

        Next i

        ' Exit Sub keeps the normal path from running into the error label.
        Exit Sub
fehler:
        temp_Error = 1

    End Sub

    ''' <summary>
    ''' Builds the .PMA text for temp_PMS_AusDaten, which has the count in (0,0) and 11 columns per
    ''' row. temp_index 1 writes it to the project folder, temp_index 2 writes it to a file the user
    ''' chooses, and any other value writes nothing. temp_Verf only appears in the header.
    ''' </summary>
    Shared Sub PMS_AusDaten_speichern(temp_index As Integer, temp_PMS_Name As String, temp_PMS_AusDaten(,) As Object, temp_Verf As Integer)

        Dim PathFiles As String
        Dim FNr As Integer

        Dim i As Integer
        Dim iz As Integer
        Dim oo As String

        Dim str_Output() As String
        ReDim str_Output(1)

        ' Index 0 stays unused; 19 header lines are followed by one line per record, hence the
        ' size 19 + count.
        ReDim str_Output(19 + temp_PMS_AusDaten(0, 0))

        str_Output(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        str_Output(2) = "ADtoPave Version: 2018.01.025" & vbNewLine
        str_Output(3) = "PMS Berechnung: " & temp_PMS_Name & vbNewLine
        ' "Verfahrensart: " is 15 characters, so the value starts at column 16, where
        ' PMS_AusDaten_einlesen reads it from str_data(4).
        str_Output(4) = "Verfahrensart: " & temp_Verf & vbNewLine
        ' "Anzahl Datensätze: " is 19 characters, so the count starts at column 20, matching the
        ' reader's Mid(str_data(5), 20, 10).
        str_Output(5) = "Anzahl Datensätze: " & temp_PMS_AusDaten(0, 0) & vbNewLine
        str_Output(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        str_Output(7) = "- Spaltenbeschriftung -" & vbNewLine
        str_Output(8) = "(1) ID Nr" & vbNewLine
        str_Output(9) = "(2) Schichtnummer für Nachweispunkt" & vbNewLine
        str_Output(10) = "(3) Art des Nachweises (ASP etc.)" & vbNewLine
        str_Output(11) = "(4) berechnete Nutzungsdauer" & vbNewLine
        str_Output(12) = "(5) Erm.-Status bezogen auf 100 Jahre ND (bzw. Ausfallwahrscheinlichkeit)" & vbNewLine
        str_Output(13) = "(6) Baujahr der Nachweisschicht" & vbNewLine
        str_Output(14) = "(7) Jahr der Zustandserfassung" & vbNewLine
        str_Output(15) = "(8) Restnutzungsdauer bezogen auf Jahr der Zustandserfassung" & vbNewLine
        str_Output(16) = "(9) KIST-Zone" & vbNewLine
        str_Output(17) = "(10) Anpassungsfaktor AF" & vbNewLine
        str_Output(18) = "(11) Fehler in Berechnung" & vbNewLine
        str_Output(19) = "----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' Records are stored from str_Output(20) on, the same index at which the reader starts
        ' taking record lines.
        iz = 19
        For i = 1 To temp_PMS_AusDaten(0, 0)

            iz = iz + 1

            oo = temp_PMS_AusDaten(i, 1)

            ' Fields 1..11 are joined by tabs with no tab after field 11; the reader takes that
            ' last field by position instead of scanning for a tab.
            For j = 2 To 10
                oo = oo & vbTab & temp_PMS_AusDaten(i, j)
            Next

            oo = oo & vbTab & temp_PMS_AusDaten(i, 11) & vbNewLine

            str_Output(iz) = oo
        Next


        If temp_index = 1 Then

            PathFiles = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\"
            ' The folder is created when missing, so the first export of a new PMS name can be
            ' written.
            If (Directory.Exists(PathFiles) = False) Then Call Directory.CreateDirectory(PathFiles)
            ' Print writes each string as it is, and every entry already ends in vbNewLine, so
            ' each entry becomes exactly one line of the file.
            FNr = FreeFile() : FileOpen(FNr, PathFiles & temp_PMS_Name & ".PMA", OpenMode.Output)

            For i = 1 To iz
                Print(FNr, str_Output(i))
            Next
            FileClose(FNr)

        End If

        If temp_index = 2 Then

            Dim SaveFileDialog1 As New SaveFileDialog
            Dim String_File As String = ""

            With SaveFileDialog1
                .Filter = "PMS Export (*.PMA)|*.PMA"
                .ShowDialog()

                ' Only a non-empty FileName leads to writing; the ShowDialog result itself is not
                ' checked.
                If .FileName <> "" Then
                    String_File = .FileName
                End If
            End With

            If String_File <> "" Then
                FNr = FreeFile() : FileOpen(FNr, String_File, OpenMode.Output)

                For i = 1 To iz
                    Print(FNr, str_Output(i))
                Next
                FileClose(FNr)

            End If


        End If

    End Sub

    ''' <summary>
    ''' Reads a .PMA file back into temp_PMS_AusDaten and puts the method number from the header
    ''' into temp_Verf. If the file does not exist, temp_PMS_AusDaten is left sized (1, 11) with a
    ''' count of 0 and temp_Error is not changed. Runtime errors during parsing set temp_Error to 1.
    ''' </summary>
    Shared Sub PMS_AusDaten_einlesen(temp_PMS_Name As String, ByRef temp_PMS_AusDaten As Object(,), ByRef temp_Error As Integer, ByRef temp_Verf As Integer)
        ' Datei öffnen
        Dim FILE_NAME As String
        Dim FNr As Long
        Dim str_data() As String
        ReDim str_data(1)

        Dim iLine As Long
        Dim Line_Input As String

        Dim iChar As Double
        Dim iCS As Integer

        On Error GoTo fehler

        FILE_NAME = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\" & temp_PMS_Name & ".PMA"

        ' Sized and zeroed before the existence check, so callers get a usable array with (0,0) =
        ' 0 even when no file is present.
        ReDim temp_PMS_AusDaten(1, 11)
        temp_PMS_AusDaten(0, 0) = 0

        If System.IO.File.Exists(FILE_NAME) = False Then Exit Sub

        temp_Error = 0

        Call OpenFileFI(FILE_NAME, FNr, str_data, temp_Error)

        If temp_Error > 0 Then Exit Sub

        Dim anzGew As Integer
        Dim verf As Integer

        ' Count from column 20 and method from column 16 follow the label widths written by
        ' PMS_AusDaten_speichern.
        anzGew = Mid(str_data(5), 20, 10)
        ReDim temp_PMS_AusDaten(anzGew, 11)
        temp_PMS_AusDaten(0, 0) = anzGew

        verf = Mid(str_data(4), 16, 10)

        temp_Verf = verf

        ' Records start at str_data(20), matching the index of the first record line in the
        ' writer.
        iLine = 19 + 0

        Dim i As Integer

        For i = 1 To temp_PMS_AusDaten(0, 0)

            iLine = iLine + 1

            ' Same tab scan as in the PMD reader, but with Mid(line, iChar, 1) instead of Chars;
            ' positions are 1-based in both.
            Line_Input = ""
            iChar = 1
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), 1, iChar - 2))
            temp_PMS_AusDaten(i, 1) = anzGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_AusDaten(i, 2) = anzGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            Dim oo As String
            oo = Mid(str_data(iLine), iCS, iChar - iCS - 1)
            temp_PMS_AusDaten(i, 3) = oo

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            Dim dblGew As Double
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_AusDaten(i, 4) = dblGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_AusDaten(i, 5) = dblGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_AusDaten(i, 6) = anzGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            anzGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_AusDaten(i, 7) = anzGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            dblGew = Str2Val(Mid(str_data(iLine), iCS, iChar - iCS - 1))
            temp_PMS_AusDaten(i, 8) = dblGew

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            oo = Mid(str_data(iLine), iCS, iChar - iCS - 1)
            temp_PMS_AusDaten(i, 9) = oo

            iCS = iChar
            Line_Input = ""
            Do While Line_Input <> vbTab
                Line_Input = Mid(str_data(iLine), iChar, 1)
                iChar = iChar + 1
            Loop
            Dim lngZ As Integer
            ' Column 10 is converted by an implicit Integer conversion rather than Str2Val, so
            ' empty or non-numeric text raises an error and ends in fehler.
            lngZ = Mid(str_data(iLine), iCS, iChar - iCS - 1)
            temp_PMS_AusDaten(i, 10) = lngZ

            ' Field 11 is the last one and has no tab after it, so up to 10 characters from iChar
            ' are read.
            anzGew = Str2Val(Mid(str_data(iLine), iChar, 10))
            temp_PMS_AusDaten(i, 11) = anzGew

        Next i

        Exit Sub
fehler:
        temp_Error = 1

    End Sub

#End Region

#Region "Datei A, RDO"

    ''' <summary>
    ''' Writes the four adaptation factors as a nine-line _AF.SPE file in RDO\&lt;name&gt;\. The
    ''' folder is not created here and there is no error handler, so a missing folder makes FileOpen
    ''' throw to the caller.
    ''' </summary>
    Shared Sub RDO_A_Q_AF_speichern(temp_Name As String, temp_Q_AF() As Integer)

        Dim PathFiles As String

        Dim FNr As Integer
        Dim z As Integer

        Dim str_Output() As String
        ReDim str_Output(9)

        str_Output(1) = "####################################################################" & vbNewLine
        str_Output(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbNewLine
        str_Output(3) = "####################################################################" & vbNewLine
        str_Output(4) = "Anpassungsfaktoren" & vbNewLine
        str_Output(5) = "ADS: " & temp_Q_AF(1) & vbNewLine
        str_Output(6) = "ABS: " & temp_Q_AF(2) & vbNewLine
        str_Output(7) = "ATS: " & temp_Q_AF(3) & vbNewLine
        str_Output(8) = "maßg. Beanspr.: " & temp_Q_AF(0) & vbNewLine
        str_Output(9) = "####################################################################" & vbNewLine

        z = 9

        PathFiles = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\"
        FNr = FreeFile() : FileOpen(FNr, PathFiles & temp_Name & "_AF.SPE", OpenMode.Output)

        For i = 1 To z
            Print(FNr, str_Output(i))
        Next i
        FileClose(FNr)

    End Sub

    ''' <summary>
    ''' temp_Q_AF is filled in place and must already hold at least four elements, because it is not
    ''' resized here. Only OpenFileFI failures are reported through temp_error; a conversion error
    ''' throws to the caller.
    ''' </summary>
    Shared Sub RDO_A_Q_AF_einlesen(temp_Name As String, ByRef temp_Q_AF() As Integer, ByRef temp_error As Integer)

        Dim Datei_name As String
        Dim FNr As Long

        Dim str_data() As String
        ReDim str_data(1)

        Datei_name = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_AF.SPE"

        temp_error = 0
        Call OpenFileFI(Datei_name, FNr, str_data, temp_error)
        If temp_error > 0 Then Exit Sub

        ' "ADS: ", "ABS: " and "ATS: " are 5 characters each, so the values start at column 6.
        temp_Q_AF(1) = Mid(str_data(5), 6, 10)
        temp_Q_AF(2) = Mid(str_data(6), 6, 10)
        temp_Q_AF(3) = Mid(str_data(7), 6, 10)
        ' "maßg. Beanspr.: " is 16 characters, so the value starts at column 17. Only 2 characters
        ' are read, so on read-back this factor is limited to two digits.
        temp_Q_AF(0) = Mid(str_data(8), 17, 2)

    End Sub

#End Region

End Class
