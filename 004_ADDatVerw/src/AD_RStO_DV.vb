' Saves and reloads the parameter sets of a named design case as fixed-layout text files under
' Prog_Projekt_Pfad plus "RStO\<name>\", and lists the cases stored there. RStO_txt_speichern
' writes a 64-line .RST file whose labels are padded so that each value starts at a fixed column.
' RStO_txt_oeffnen reads it back by those same columns and by counting lines, so label widths and
' line order in the two methods must change together. RStO_txt_DTV_schreiben and
' RStO_txt_DTV_variabel_öffnen do the same for a tab-separated .VFA table of per-year values, kept
' in the folder the .RST save creates. RStO_Uebersicht scans the case folders and returns each
' case name with its method value.
Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Func_2
Public Class AD_RStO_DV

    ''' <summary>
    ''' Builds the file as an array of text lines and writes them in order; index 0 is unused. The
    ''' arrays are read only at fixed indices: temp_RStO_Para_M12 at 0 to 12, temp_RStO_Para_M22 at
    ''' 1 to 13, temp_RStO_MinDicke at 1 to 14, temp_RStO_KAufbau at 1 to 4, and temp_RStO_EDTA at
    ''' (0,0) for the class count plus rows 1 to that count in columns 1 to 4. Arrays shorter than
    ''' that raise an index error.
    ''' </summary>
    Public Shared Sub RStO_txt_speichern(ByVal temp_RStO_Name As String, ByVal temp_RStO_Para_M12() As Object, ByVal temp_RStO_Para_M22() As Object, ByVal temp_RStO_EDTA(,) As Object, ByVal temp_RStO_MinDicke() As Object, ByVal temp_RStO_KAufbau() As Object)
        Dim intAnz_LK As Integer
        Dim intFile_RStO As Integer
        Dim strRStO_Path As String
        Dim strRStO_txt(64) As String
        strRStO_txt(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(2) = "ADtoPave Version: 2025.02.007" & vbCrLf
        strRStO_txt(3) = "Bezeichnung für RStO: " & temp_RStO_Name & vbCrLf
        ' The label is 20 characters long, so the value starts at column 21. RStO_txt_oeffnen and
        ' RStO_Uebersicht both take up to 4 characters from there.
        strRStO_txt(4) = "Methode (1 oder 2): " & temp_RStO_Para_M12(0) & vbCrLf
        strRStO_txt(5) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(6) = "Parameter zur Bestimmung der B-Zahl nach Methode 1.2" & vbCrLf
        strRStO_txt(7) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        ' Each label, including the bar and the space, is 21 characters wide, which puts the value
        ' at column 22. RStO_txt_oeffnen reads this block, the f-factor block of method 2.2 and
        ' all later sections from that column.
        strRStO_txt(8) = "DTV(SV)            | " & temp_RStO_Para_M12(1) & vbCrLf
        strRStO_txt(9) = "fA-Faktor          | " & temp_RStO_Para_M12(2) & vbCrLf
        strRStO_txt(10) = "q(BM)              | " & temp_RStO_Para_M12(3) & vbCrLf
        strRStO_txt(11) = "f1-Faktor          | " & temp_RStO_Para_M12(4) & vbCrLf
        strRStO_txt(12) = "f2-Faktor          | " & temp_RStO_Para_M12(5) & vbCrLf
        strRStO_txt(13) = "f3-Faktor          | " & temp_RStO_Para_M12(6) & vbCrLf
        strRStO_txt(14) = "pz-Faktor          | " & temp_RStO_Para_M12(7) & vbCrLf
        strRStO_txt(15) = "ab 1.Jahr          | " & temp_RStO_Para_M12(8) & vbCrLf
        strRStO_txt(16) = "Nutzungsdauer      | " & temp_RStO_Para_M12(9) & vbCrLf
        strRStO_txt(17) = "B-Zahl             | " & temp_RStO_Para_M12(10) & vbCrLf
        strRStO_txt(18) = "BK                 | " & temp_RStO_Para_M12(11) & vbCrLf
        strRStO_txt(19) = "Jahr d. V.-FreiG   | " & temp_RStO_Para_M12(12) & vbCrLf
        strRStO_txt(20) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(21) = "Parameter zur Bestimmung der B-Zahl nach Methode 2.2" & vbCrLf
        strRStO_txt(22) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(23) = "1->DTA man, 2->DTA über ALK     | " & temp_RStO_Para_M22(1) & vbCrLf
        strRStO_txt(24) = "DTV(SV)                         | " & temp_RStO_Para_M22(2) & vbCrLf
        strRStO_txt(25) = "Achslastkollektiv               | " & temp_RStO_Para_M22(3) & vbCrLf
        strRStO_txt(26) = "fA-Faktor                       | " & temp_RStO_Para_M22(4) & vbCrLf
        strRStO_txt(27) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(28) = "DTA und EDTA je Achslastklasse" & vbCrLf
        ' Element (0,0) of the EDTA table holds the number of load classes (LK). Rows 1 to that
        ' count hold LK, load, DTA and EDTA in columns 1 to 4.
        intAnz_LK = temp_RStO_EDTA(0, 0)
        strRStO_txt(29) = "Anzahl LK                       | " & intAnz_LK & vbCrLf
        strRStO_txt(30) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        ' The four row labels are 8 characters long, so the first value begins at column 9. Each
        ' value is followed by a tab, which is the separator RStO_txt_oeffnen scans for.
        strRStO_txt(31) = "LK     |"
        strRStO_txt(32) = "AL [t] |"
        strRStO_txt(33) = "DTA    |"
        strRStO_txt(34) = "EDTA   |"
        ' With a count of 0 the loop does not run, and the four rows hold only their labels.
        For intLK1 = 1 To intAnz_LK
            strRStO_txt(31) = strRStO_txt(31) & temp_RStO_EDTA(intLK1, 1) & vbTab
            strRStO_txt(32) = strRStO_txt(32) & temp_RStO_EDTA(intLK1, 2) & vbTab
            strRStO_txt(33) = strRStO_txt(33) & temp_RStO_EDTA(intLK1, 3) & vbTab
            strRStO_txt(34) = strRStO_txt(34) & temp_RStO_EDTA(intLK1, 4) & vbTab
        Next intLK1
        ' The line breaks are added only after the loop, so each table row stays one file line.
        strRStO_txt(31) = strRStO_txt(31) & vbCrLf
        strRStO_txt(32) = strRStO_txt(32) & vbCrLf
        strRStO_txt(33) = strRStO_txt(33) & vbCrLf
        strRStO_txt(34) = strRStO_txt(34) & vbCrLf
        strRStO_txt(35) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(36) = "f1-Faktor          | " & temp_RStO_Para_M22(5) & vbCrLf
        strRStO_txt(37) = "f2-Faktor          | " & temp_RStO_Para_M22(6) & vbCrLf
        strRStO_txt(38) = "f3-Faktor          | " & temp_RStO_Para_M22(7) & vbCrLf
        strRStO_txt(39) = "pz-Faktor          | " & temp_RStO_Para_M22(8) & vbCrLf
        strRStO_txt(40) = "ab 1.Jahr          | " & temp_RStO_Para_M22(9) & vbCrLf
        strRStO_txt(41) = "Nutzungsdauer      | " & temp_RStO_Para_M22(10) & vbCrLf
        strRStO_txt(42) = "B-Zahl             | " & temp_RStO_Para_M22(11) & vbCrLf
        strRStO_txt(43) = "BK                 | " & temp_RStO_Para_M22(12) & vbCrLf
        strRStO_txt(44) = "Jahr d. V.-FreiG   | " & temp_RStO_Para_M22(13) & vbCrLf
        strRStO_txt(45) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(46) = "Parameter zur Bestimmung der Mindestdicke des frostsicheren Oberbaus" & vbCrLf
        strRStO_txt(47) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

        strRStO_txt(48) = "BK                 | " & temp_RStO_MinDicke(1) & vbCrLf
        strRStO_txt(49) = "Frost.-Empf.-Kl.   | " & temp_RStO_MinDicke(2) & vbCrLf
        strRStO_txt(50) = "Ausg.-Dicke        | " & temp_RStO_MinDicke(3) & vbCrLf
        ' Each of these five lines holds a text, a bar and a second value formatted by
        ' StringFixLenght with 5. The reader finds the bar by scanning from column 22. It keeps
        ' the pair only when the text before the bar is at least 5 characters long.
        strRStO_txt(51) = "Frosteinwirkung    | " & temp_RStO_MinDicke(4) & "|" & StringFixLenght(5, temp_RStO_MinDicke(5)) & vbCrLf
        strRStO_txt(52) = "Klimaunterschiede  | " & temp_RStO_MinDicke(6) & "|" & StringFixLenght(5, temp_RStO_MinDicke(7)) & vbCrLf
        strRStO_txt(53) = "Wasserverhältn.    | " & temp_RStO_MinDicke(8) & "|" & StringFixLenght(5, temp_RStO_MinDicke(9)) & vbCrLf
        strRStO_txt(54) = "Lage der Grad.     | " & temp_RStO_MinDicke(10) & "|" & StringFixLenght(5, temp_RStO_MinDicke(11)) & vbCrLf
        strRStO_txt(55) = "Ausführ. der Randb.| " & temp_RStO_MinDicke(12) & "|" & StringFixLenght(5, temp_RStO_MinDicke(13)) & vbCrLf
        strRStO_txt(56) = "Min.-Dicke         | " & temp_RStO_MinDicke(14) & vbCrLf

        strRStO_txt(57) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strRStO_txt(58) = "Konstruktionsaufbau" & vbCrLf
        strRStO_txt(59) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

        strRStO_txt(60) = "Bauweise           | " & temp_RStO_KAufbau(1) & vbCrLf
        strRStO_txt(61) = "BK                 | " & temp_RStO_KAufbau(2) & vbCrLf
        strRStO_txt(62) = "weitere K.-Schich. | " & temp_RStO_KAufbau(3) & vbCrLf
        strRStO_txt(63) = "Min.-Dicke         | " & temp_RStO_KAufbau(4) & vbCrLf
        strRStO_txt(64) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

        ' Folder and file are both named after the case, e.g. case "A1" is saved as RStO\A1\A1.RST
        ' below the project path. No separator is inserted between Prog_Projekt_Pfad and "RStO\".
        strRStO_Path = Prog_Projekt_Pfad & "RStO\" & temp_RStO_Name & "\"

        ' This save is what creates the case folder. RStO_txt_DTV_schreiben opens its .VFA file in
        ' the same folder and creates none itself.
        If Directory.Exists(strRStO_Path) = False Then
            Directory.CreateDirectory(strRStO_Path)
        End If

        ' FreeFile supplies an unused file number. OpenMode.Output creates the file or replaces an
        ' existing one of the same name.
        intFile_RStO = FreeFile()
        FileOpen(intFile_RStO, strRStO_Path & temp_RStO_Name & ".RST", OpenMode.Output)
        ' Print writes each string without adding a line break, so the vbCrLf stored in each entry
        ' ends the line.
        For j = 1 To 64
            Print(intFile_RStO, strRStO_txt(j))
        Next
        FileClose(intFile_RStO)
    End Sub

    ''' <summary>
    ''' Reads back what RStO_txt_speichern writes. A line index, intPos, walks through the file, and
    ''' each value is taken from the column where the writer's padded labels place it. The output
    ''' arrays are re-dimensioned here, so their incoming contents are discarded. temp_Error is
    ''' reset to 0 and then carries whatever OpenFileFI reports. On an error every array is left as
    ''' it was passed in, because the exit comes before the first ReDim.
    ''' </summary>
    Public Shared Sub RStO_txt_oeffnen(ByVal temp_RStO_Name As String, ByRef temp_RStO_Para_M12() As Object, ByRef temp_RStO_Para_M22() As Object, ByRef temp_RStO_EDTA(,) As Object, ByRef temp_RStO_MinDicke() As Object, ByRef temp_RStO_KAufbau() As Object, ByRef temp_Error As Integer)
        Dim lngFile_RStO As Long
        Dim strRStO_txt(1) As String
        Dim intPos As Integer
        Dim intPos_old As Integer
        Dim intLen As Integer
        Dim intAnz_LK As Integer
        Dim intHelp As Integer
        Dim strFil As String
        Dim dblHelp As Double
        Dim strHelp As String

        Dim strRStO_Path As String
        strRStO_Path = Prog_Projekt_Pfad & "RStO\" & temp_RStO_Name & "\" & temp_RStO_Name & ".RST"
        temp_Error = 0

        ' The indexing below assumes strRStO_txt(j) holds file line j, as numbered by the writer.
        OpenFileFI(strRStO_Path, lngFile_RStO, strRStO_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        ReDim temp_RStO_Para_M12(12)
        intHelp = Str2Val(Mid(strRStO_txt(4), 21, 4))
        temp_RStO_Para_M12(0) = intHelp
        ' Year and count fields pass through the Integer variable and factor fields through the
        ' Double, so each Object slot receives that numeric type from Str2Val's result.
        intHelp = Str2Val(Mid(strRStO_txt(8), 22, 20))
        temp_RStO_Para_M12(1) = intHelp
        dblHelp = Str2Val(Mid(strRStO_txt(9), 22, 20))
        temp_RStO_Para_M12(2) = dblHelp
        dblHelp = Str2Val(Mid(strRStO_txt(10), 22, 20))
        temp_RStO_Para_M12(3) = dblHelp
        dblHelp = Str2Val(Mid(strRStO_txt(11), 22, 20))
        temp_RStO_Para_M12(4) = dblHelp
        dblHelp = Str2Val(Mid(strRStO_txt(12), 22, 20))
        temp_RStO_Para_M12(5) = dblHelp
        dblHelp = Str2Val(Mid(strRStO_txt(13), 22, 20))
        temp_RStO_Para_M12(6) = dblHelp
        dblHelp = Str2Val(Mid(strRStO_txt(14), 22, 20))
        temp_RStO_Para_M12(7) = dblHelp
        intHelp = Str2Val(Mid(strRStO_txt(15), 22, 20))
        temp_RStO_Para_M12(8) = intHelp
        intHelp = Str2Val(Mid(strRStO_txt(16), 22, 20))
        temp_RStO_Para_M12(9) = intHelp
        dblHelp = Str2Val(Mid(strRStO_txt(17), 22, 20))
        ' A nonzero B-number is converted again straight from the raw text into the Double. A zero
        ' result stays 0 without that second conversion.
        If dblHelp <> 0 Then
            dblHelp = Mid(strRStO_txt(17), 22, 20)
        End If
        temp_RStO_Para_M12(10) = dblHelp
        ' BK is kept as the 20-character text slice, not as a number.
        strHelp = Mid(strRStO_txt(18), 22, 20)
        temp_RStO_Para_M12(11) = strHelp
        ' From here on, line positions are counted relative to intPos, because the year line may
        ' be missing.
        intPos = 19
        strHelp = Mid(strRStO_txt(intPos), 1, 4)
        If strHelp = "Jahr" Then
            intHelp = Str2Val(Mid(strRStO_txt(19), 22, 5))
            temp_RStO_Para_M12(12) = intHelp
            intPos = intPos + 4
        Else
            temp_RStO_Para_M12(12) = Nothing
            intPos = intPos + 3
        End If

        ' The method 2.2 array gets indices 0 to 13; index 0 is not filled by this reader.
        ReDim temp_RStO_Para_M22(13)
        ' This value is converted straight from text to Integer, not through Str2Val, so the slice
        ' has to hold a number or the conversion throws.
        intHelp = Mid(strRStO_txt(intPos), 35, 20)
        temp_RStO_Para_M22(1) = intHelp
        intPos = intPos + 1
        intHelp = Str2Val(Mid(strRStO_txt(intPos), 35, 20))
        temp_RStO_Para_M22(2) = intHelp
        intPos = intPos + 1
        strHelp = Mid(strRStO_txt(intPos), 35, 50)
        temp_RStO_Para_M22(3) = strHelp
        intPos = intPos + 1
        dblHelp = Str2Val(Mid(strRStO_txt(intPos), 35, 20))
        temp_RStO_Para_M22(4) = dblHelp

        ' Skips the separator and heading to the class count; in the writer's numbering, 26 + 3 =
        ' 29.
        intPos = intPos + 3
        intAnz_LK = Mid(strRStO_txt(intPos), 35, 20)

        ' The table gets rows 0 to the count and columns 0 to 4, and the count is copied back into
        ' (0,0), matching the layout the writer expects.
        ReDim temp_RStO_EDTA(intAnz_LK, 4)
        temp_RStO_EDTA(0, 0) = intAnz_LK
        ' With no classes, the four table rows hold only labels. intPos therefore jumps from the
        ' count line to the last of them, 29 + 5 = 34, and the shared +2 further down lands on the
        ' f1 line at 36.
        If intAnz_LK = 0 Then
            intPos = intPos + 5
        Else

            ' Skips the separator to the LK row, 29 + 2 = 31.
            intPos = intPos + 2
            strFil = ""
            intLen = 9
            ' Scans from column 9 until it reads a tab, leaving intLen one past the tab. For "LK
            ' |1", tab, "2", tab: column 9 is "1" and the tab is at 10, so intLen ends at 11 and
            ' Mid(…, 9, 11 - 10) returns "1".
            Do While strFil <> vbTab
                strFil = Mid(strRStO_txt(intPos), intLen, 1)
                intLen = intLen + 1
            Loop
            intHelp = Mid(strRStO_txt(intPos), 9, intLen - 10)
            temp_RStO_EDTA(1, 1) = intHelp

            ' Classes 2 to count - 1 repeat the scan, starting where the previous value ended. The
            ' last value is taken as up to 10 characters from its start. With a single class, only
            ' the first column is read.
            If intAnz_LK > 2 Then
                For i = 2 To intAnz_LK - 1
                    intPos_old = intLen
                    strFil = ""
                    Do While strFil <> vbTab
                        strFil = Mid(strRStO_txt(intPos), intLen, 1)
                        intLen = intLen + 1
                    Loop
                    ' intPos_old marks the value's first character, and subtracting one more from
                    ' the length drops the tab.
                    intHelp = Mid(strRStO_txt(intPos), intPos_old, intLen - intPos_old - 1)
                    temp_RStO_EDTA(i, 1) = intHelp
                Next
                intHelp = Mid(strRStO_txt(intPos), intLen, 10)
                temp_RStO_EDTA(intAnz_LK, 1) = intHelp
            ElseIf intAnz_LK > 1 Then
                intHelp = Mid(strRStO_txt(intPos), intLen, 10)
                temp_RStO_EDTA(intAnz_LK, 1) = intHelp
            End If

            intPos = intPos + 1
            strFil = ""
            intLen = 9
            Do While strFil <> vbTab
                strFil = Mid(strRStO_txt(intPos), intLen, 1)
                intLen = intLen + 1
            Loop
            If Mid(strRStO_txt(intPos), 9, intLen - 10) = "" Then
                intPos = intPos + 11
                GoTo M22
            End If
            ' The load, DTA and EDTA rows use the same scan as the LK row but store Doubles, and
            ' their last value takes up to 50 characters.
            dblHelp = Mid(strRStO_txt(intPos), 9, intLen - 10)
            temp_RStO_EDTA(1, 2) = dblHelp
            If intAnz_LK > 2 Then
                For i = 2 To intAnz_LK - 1
                    intPos_old = intLen
                    strFil = ""
                    Do While strFil <> vbTab
                        strFil = Mid(strRStO_txt(intPos), intLen, 1)
                        intLen = intLen + 1
                    Loop
                    dblHelp = Mid(strRStO_txt(intPos), intPos_old, intLen - intPos_old - 1)
                    temp_RStO_EDTA(i, 2) = dblHelp
                Next
                dblHelp = Mid(strRStO_txt(intPos), intLen, 50)
                temp_RStO_EDTA(intAnz_LK, 2) = dblHelp
            ElseIf intAnz_LK > 1 Then
                dblHelp = Mid(strRStO_txt(intPos), intLen, 50)
                temp_RStO_EDTA(intAnz_LK, 2) = dblHelp
            End If

            intPos = intPos + 1
            strFil = ""
            intLen = 9
            Do While strFil <> vbTab
                strFil = Mid(strRStO_txt(intPos), intLen, 1)
                intLen = intLen + 1
            Loop
            dblHelp = Mid(strRStO_txt(intPos), 9, intLen - 10)
            temp_RStO_EDTA(1, 3) = dblHelp
            If intAnz_LK > 2 Then
                For i = 2 To intAnz_LK - 1
                    intPos_old = intLen
                    strFil = ""
                    Do While strFil <> vbTab
                        strFil = Mid(strRStO_txt(intPos), intLen, 1)
                        intLen = intLen + 1
                    Loop
                    dblHelp = Mid(strRStO_txt(intPos), intPos_old, intLen - intPos_old - 1)
                    temp_RStO_EDTA(i, 3) = dblHelp
                Next
                dblHelp = Mid(strRStO_txt(intPos), intLen, 50)
                temp_RStO_EDTA(intAnz_LK, 3) = dblHelp
            ElseIf intAnz_LK > 1 Then
                dblHelp = Mid(strRStO_txt(intPos), intLen, 50)
                temp_RStO_EDTA(intAnz_LK, 3) = dblHelp
            End If

            intPos = intPos + 1
            strFil = ""
            intLen = 9
            Do While strFil <> vbTab
                strFil = Mid(strRStO_txt(intPos), intLen, 1)
                intLen = intLen + 1
            Loop
            dblHelp = Mid(strRStO_txt(intPos), 9, intLen - 10)
            temp_RStO_EDTA(1, 4) = dblHelp
            If intAnz_LK > 2 Then
                For i = 2 To intAnz_LK - 1
                    intPos_old = intLen
                    strFil = ""
                    Do While strFil <> vbTab
                        strFil = Mid(strRStO_txt(intPos), intLen, 1)
                        intLen = intLen + 1
                    Loop
                    dblHelp = Mid(strRStO_txt(intPos), intPos_old, intLen - intPos_old - 1)
                    temp_RStO_EDTA(i, 4) = dblHelp
                Next
                dblHelp = Mid(strRStO_txt(intPos), intLen, 50)
                temp_RStO_EDTA(intAnz_LK, 4) = dblHelp
            ElseIf intAnz_LK > 1 Then
                dblHelp = Mid(strRStO_txt(intPos), intLen, 50)
                temp_RStO_EDTA(intAnz_LK, 4) = dblHelp
            End If
        End If

        ' From either branch above, intPos is 34 here, so +2 skips the separator to the f1 line at
        ' 36.
        intPos = intPos + 2
        dblHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 20))
        temp_RStO_Para_M22(5) = dblHelp
        intPos = intPos + 1
        dblHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 20))
        temp_RStO_Para_M22(6) = dblHelp
        intPos = intPos + 1
        dblHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 20))
        temp_RStO_Para_M22(7) = dblHelp
        intPos = intPos + 1
        dblHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 20))
        temp_RStO_Para_M22(8) = dblHelp
        intPos = intPos + 1
        intHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 20))
        temp_RStO_Para_M22(9) = intHelp
        intPos = intPos + 1
        intHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 20))
        temp_RStO_Para_M22(10) = intHelp
        intPos = intPos + 1
        ' Same zero check and raw-text conversion as the method 1.2 B-number.
        dblHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 20))
        If dblHelp <> 0 Then
            dblHelp = Mid(strRStO_txt(intPos), 22, 20)
        End If
        temp_RStO_Para_M22(11) = dblHelp
        intPos = intPos + 1
        strHelp = Mid(strRStO_txt(intPos), 22, 20)
        temp_RStO_Para_M22(12) = strHelp
M22:
        intPos = intPos + 1
        strHelp = Mid(strRStO_txt(intPos), 1, 4)
        ' A present year gives 44 + 4 = 48, skipping separator, heading and separator to the first
        ' minimum-thickness line. An absent year gives 44 + 3 = 47, where the same three lines
        ' start one line earlier.
        If strHelp = "Jahr" Then
            intHelp = Str2Val(Mid(strRStO_txt(intPos), 22, 5))
            temp_RStO_Para_M22(13) = intHelp
            intPos = intPos + 4
        Else
            temp_RStO_Para_M22(13) = Nothing
            intPos = intPos + 3
        End If

        ReDim temp_RStO_MinDicke(14)
        ' An empty slice is stored as Nothing rather than as an empty string.
        strHelp = Mid(strRStO_txt(intPos), 22, 20)
        If strHelp <> "" Then
            temp_RStO_MinDicke(1) = strHelp
        Else
            temp_RStO_MinDicke(1) = Nothing
        End If
        intPos = intPos + 1
        strHelp = Mid(strRStO_txt(intPos), 22, 20)
        If strHelp <> "" Then
            temp_RStO_MinDicke(2) = strHelp
        Else
            temp_RStO_MinDicke(2) = Nothing
        End If
        intPos = intPos + 1
        ' This value is converted directly to Integer, not through Str2Val, so a nonempty slice
        ' has to be numeric.
        If Mid(strRStO_txt(intPos), 22, 20) <> "" Then
            intHelp = Mid(strRStO_txt(intPos), 22, 20)
            temp_RStO_MinDicke(3) = intHelp
        Else
            temp_RStO_MinDicke(3) = Nothing
        End If

        intPos = intPos + 1
        strFil = ""
        ' Scans from column 22 for the bar between the text and the second value, leaving intLen
        ' one past it. Mid(…, 22, intLen - 23) is then the text, and the number starts at intLen.
        ' The scan has no upper bound, so the line has to contain a bar.
        intLen = 22
        Do While strFil <> "|"
            strFil = Mid(strRStO_txt(intPos), intLen, 1)
            intLen = intLen + 1
        Loop
        strHelp = Mid(strRStO_txt(intPos), 22, intLen - 22 - 1)
        ' A text shorter than 5 characters, including an empty one, stores Nothing for both the
        ' text and its number.
        If Len(strHelp) >= 5 Then
            temp_RStO_MinDicke(4) = strHelp
            intHelp = Str2Val(Mid(strRStO_txt(intPos), intLen, 10))
            temp_RStO_MinDicke(5) = intHelp
        Else
            temp_RStO_MinDicke(4) = Nothing
            temp_RStO_MinDicke(5) = Nothing
        End If

        intPos = intPos + 1
        strFil = ""
        intLen = 22
        Do While strFil <> "|"
            strFil = Mid(strRStO_txt(intPos), intLen, 1)
            intLen = intLen + 1
        Loop
        strHelp = Mid(strRStO_txt(intPos), 22, intLen - 22 - 1)
        If Len(strHelp) >= 5 Then
            temp_RStO_MinDicke(6) = strHelp
            intHelp = Str2Val(Mid(strRStO_txt(intPos), intLen, 10))
            temp_RStO_MinDicke(7) = intHelp
        Else
            temp_RStO_MinDicke(6) = Nothing
            temp_RStO_MinDicke(7) = Nothing
        End If

        intPos = intPos + 1
        strFil = ""
        intLen = 22
        Do While strFil <> "|"
            strFil = Mid(strRStO_txt(intPos), intLen, 1)
            intLen = intLen + 1
        Loop
        strHelp = Mid(strRStO_txt(intPos), 22, intLen - 22 - 1)
        If Len(strHelp) >= 5 Then
            temp_RStO_MinDicke(8) = strHelp
            intHelp = Str2Val(Mid(strRStO_txt(intPos), intLen, 10))
            temp_RStO_MinDicke(9) = intHelp
        Else
            temp_RStO_MinDicke(8) = Nothing
            temp_RStO_MinDicke(9) = Nothing
        End If

        intPos = intPos + 1
        strFil = ""
        intLen = 22
        Do While strFil <> "|"
            strFil = Mid(strRStO_txt(intPos), intLen, 1)
            intLen = intLen + 1
        Loop
        strHelp = Mid(strRStO_txt(intPos), 22, intLen - 22 - 1)
        If Len(strHelp) >= 5 Then
            temp_RStO_MinDicke(10) = strHelp
            intHelp = Str2Val(Mid(strRStO_txt(intPos), intLen, 10))
            temp_RStO_MinDicke(11) = intHelp
        Else
            temp_RStO_MinDicke(10) = Nothing
            temp_RStO_MinDicke(11) = Nothing
        End If

        intPos = intPos + 1
        strFil = ""
        intLen = 22
        Do While strFil <> "|"
            strFil = Mid(strRStO_txt(intPos), intLen, 1)
            intLen = intLen + 1
        Loop
        strHelp = Mid(strRStO_txt(intPos), 22, intLen - 22 - 1)
        If Len(strHelp) >= 5 Then
            temp_RStO_MinDicke(12) = strHelp
            intHelp = Str2Val(Mid(strRStO_txt(intPos), intLen, 10))
            temp_RStO_MinDicke(13) = intHelp
        Else
            temp_RStO_MinDicke(12) = Nothing
            temp_RStO_MinDicke(13) = Nothing
        End If

        intPos = intPos + 1
        If Mid(strRStO_txt(intPos), 22, 20) <> "" Then
            intHelp = Mid(strRStO_txt(intPos), 22, 20)
            temp_RStO_MinDicke(14) = intHelp
        Else
            temp_RStO_MinDicke(14) = Nothing
        End If

        ReDim temp_RStO_KAufbau(4)

        ' Skips separator, heading and separator: 56 + 4 = 60, the Bauweise line.
        intPos = intPos + 4
        intLen = Len(strRStO_txt(intPos))
        ' A line shorter than 3 characters counts as empty. Otherwise everything from column 22 to
        ' the end is kept, since Mid with a length past the end returns the rest of the line.
        If intLen < 3 Then
            temp_RStO_KAufbau(1) = Nothing
        Else
            strHelp = Mid(strRStO_txt(intPos), 22, intLen)
            temp_RStO_KAufbau(1) = strHelp
        End If
        intPos = intPos + 1
        intLen = Len(strRStO_txt(intPos))
        If intLen < 3 Then
            temp_RStO_KAufbau(2) = Nothing
        Else
            strHelp = Mid(strRStO_txt(intPos), 22, intLen)
            temp_RStO_KAufbau(2) = strHelp
        End If
        intPos = intPos + 1
        intLen = Len(strRStO_txt(intPos))
        If intLen < 3 Then
            temp_RStO_KAufbau(3) = Nothing
        Else
            strHelp = Mid(strRStO_txt(intPos), 22, intLen)
            temp_RStO_KAufbau(3) = strHelp
        End If
        intPos = intPos + 1
        If Mid(strRStO_txt(intPos), 22, 20) <> "" Then
            intHelp = Mid(strRStO_txt(intPos), 22, 20)
            temp_RStO_KAufbau(4) = intHelp
        Else
            temp_RStO_KAufbau(4) = Nothing
        End If
    End Sub

    Public Shared Sub RStO_Uebersicht(ByRef temp_RStO_Dat(,) As Object)


        Dim file_Path As String
        Dim intAnz_Name As Integer
        Dim intAnz_Dat As Integer
        Dim lngFile_RStO As Long
        Dim intFile_RStO As Integer
        Dim strRStO_txt(1) As String
        Dim strRStO_Name As String
        Dim intAnz_Para_M12 As Integer

        intAnz_Dat = 0
        Dim strRStO_Path As String
        strRStO_Path = Prog_Projekt_Pfad & "RStO\"

        ' Directory.GetDirectories throws DirectoryNotFoundException when the RStO folder does not
        ' exist.
        Dim RStOPath() As String = Directory.GetDirectories(strRStO_Path)
        Dim RStODirectoryCount As Integer = RStOPath.Count()

        ReDim temp_RStO_Dat(RStODirectoryCount, 2)

        Dim RStOInfo As DirectoryInfo = New DirectoryInfo(strRStO_Path)
        Dim RStOFiles() As FileInfo = RStOInfo.GetFiles("*.RST")

        For Each strRStO_Dir In (RStOPath)
            Dim RStODir As DirectoryInfo = New DirectoryInfo(strRStO_Dir)
            Dim RStODirFiles() As FileInfo = RStODir.GetFiles("*.RST")
            For Each strRStO_File In RStODirFiles
                intAnz_Name = Len(strRStO_File.Name)
                ' Drops the last 4 characters, the ".RST" extension: "A1.RST" has length 6 and
                ' yields "A1".
                strRStO_Name = Mid(strRStO_File.Name, 1, intAnz_Name - 4)
                file_Path = strRStO_Dir & "\" & strRStO_Name & ".RST"
                ' intFile_RStO is used here as the error flag passed to OpenFileFI.
                intFile_RStO = 0
                OpenFileFI(file_Path, lngFile_RStO, strRStO_txt, intFile_RStO)
                ' A failed read ends the whole scan at once, before the count in (0,0) is stored.
                If intFile_RStO > 0 Then Exit Sub
                intAnz_Dat = intAnz_Dat + 1
                temp_RStO_Dat(intAnz_Dat, 1) = strRStO_Name
                ' The method value is converted directly from text to Integer.
                intAnz_Para_M12 = Mid(strRStO_txt(4), 21, 4)
                temp_RStO_Dat(intAnz_Dat, 2) = intAnz_Para_M12
            Next
        Next
        temp_RStO_Dat(0, 0) = intAnz_Dat

    End Sub

    ''' <summary>
    ''' Writes the per-year table in temp_Prog_DTV_variabel to &lt;name&gt;.VFA in the case folder.
    ''' (0,0) holds the number of years, and row Jahr holds six values in columns 1 to 6. They are
    ''' written tab-separated after the year, under the header Jahr, DTV(SV), fA, f1, f2, f3, qBM.
    ''' No folder is created here, so the case folder has to exist already, as RStO_txt_speichern
    ''' leaves it. temp_Error is not set.
    ''' </summary>
    Public Shared Sub RStO_txt_DTV_schreiben(ByVal temp_Name As String, ByRef temp_Prog_DTV_variabel(,) As Object, ByRef temp_Error As Integer)

        Dim Jahr As Integer
        Dim i As Integer
        ' Seven header lines plus one line per year must fit in entries 1 to 400, so at most 393
        ' years fit.
        Dim strVFA_txt(400) As String
        Dim strHelp As String

        strVFA_txt(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strVFA_txt(2) = "Bezeichnung für Dimensionierungsrechnung: " & temp_Name & vbCrLf
        strVFA_txt(3) = "variable Faktoren" & vbCrLf
        ' The reader takes the year count from this line at column 16, right after the
        ' 15-character label.
        strVFA_txt(4) = "Nutzungsdauer: " & temp_Prog_DTV_variabel(0, 0) & vbCrLf
        strVFA_txt(5) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strVFA_txt(6) = "Jahr" & vbTab & "DTV(SV)" & vbTab & "fA" & vbTab & "f1" & vbTab & "f2" & vbTab & "f3" & vbTab & "qBM" & vbCrLf
        strVFA_txt(7) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        i = 7
        ' Each data line is the year followed by columns 1 to 6, each preceded by a tab, and then
        ' a line break. With 2 years, i ends at 9.
        For Jahr = 1 To temp_Prog_DTV_variabel(0, 0)
            strHelp = Jahr
            For ii = 1 To 5 Step 1
                strHelp = strHelp & vbTab & temp_Prog_DTV_variabel(Jahr, ii)
            Next
            strHelp = strHelp & vbTab & temp_Prog_DTV_variabel(Jahr, 6) & vbCrLf
            i = i + 1
            strVFA_txt(i) = strHelp
        Next

        Dim lngFile_VFA As Integer
        Dim strDat_Name As String
        lngFile_VFA = FreeFile()
        strDat_Name = Prog_Projekt_Pfad & "RStO\" & temp_Name & "\" & temp_Name
        FileOpen(lngFile_VFA, strDat_Name & ".VFA", OpenMode.Output)
        ' Jahr is reused here as the line index, and i is the last filled entry.
        For Jahr = 1 To i
            Print(lngFile_VFA, strVFA_txt(Jahr))
        Next
        FileClose(lngFile_VFA)

    End Sub


    ''' <summary>
    ''' Reads a .VFA file back into temp_Prog_DTV_variabel, rebuilding the array with rows 0 to the
    ''' year count and columns 0 to 6. temp_Error carries OpenFileFI's result, and on an error the
    ''' array is left untouched.
    ''' </summary>
    Public Shared Sub RStO_txt_DTV_variabel_öffnen(ByVal temp_Dat_Name As String, ByRef temp_Prog_DTV_variabel(,) As Object, ByRef temp_Error As Integer)

        Dim i As Integer
        Dim strHelp As String
        Dim lngFile_VFA As Long
        Dim strVFA_txt(1) As String
        Dim strVFA_Path As String
        Dim pos As Integer
        Dim pos_alt As Integer
        Dim intAnz_Jahre As Integer
        strVFA_Path = Prog_Projekt_Pfad & "RStO\" & temp_Dat_Name & "\" & temp_Dat_Name & ".VFA"
        temp_Error = 0
        OpenFileFI(strVFA_Path, lngFile_VFA, strVFA_txt, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If
        intAnz_Jahre = Str2Val(Mid(strVFA_txt(4), 16, 10))
        ReDim temp_Prog_DTV_variabel(intAnz_Jahre, 6)
        temp_Prog_DTV_variabel(0, 0) = intAnz_Jahre
        i = 7
        If intAnz_Jahre > 0 Then
            For Jahr = 1 To intAnz_Jahre
                strHelp = ""
                i = i + 1
                pos = 1
                ' Skips the year field, because the scan ends one past the first tab where the
                ' DTV(SV) value starts. For "1", tab, "1200", tab, …: pos ends at 3, the next scan
                ' stops past the tab at column 7 with pos 8, and Mid(…, 3, 8 - 3 - 1) gives
                ' "1200".
                Do While strHelp <> vbTab
                    strHelp = Mid(strVFA_txt(i), pos, 1)
                    pos = pos + 1
                Loop
                pos_alt = pos
                strHelp = ""
                Do While strHelp <> vbTab
                    strHelp = Mid(strVFA_txt(i), pos, 1)
                    pos = pos + 1
                Loop
                temp_Prog_DTV_variabel(Jahr, 1) = Str2Val(Mid(strVFA_txt(i), pos_alt, pos - pos_alt - 1))
                pos_alt = pos
                strHelp = ""
                Do While strHelp <> vbTab
                    strHelp = Mid(strVFA_txt(i), pos, 1)
                    pos = pos + 1
                Loop
                temp_Prog_DTV_variabel(Jahr, 2) = Str2Val(Mid(strVFA_txt(i), pos_alt, pos - pos_alt - 1))
                pos_alt = pos
                strHelp = ""
                Do While strHelp <> vbTab
                    strHelp = Mid(strVFA_txt(i), pos, 1)
                    pos = pos + 1
                Loop
                temp_Prog_DTV_variabel(Jahr, 3) = Str2Val(Mid(strVFA_txt(i), pos_alt, pos - pos_alt - 1))
                pos_alt = pos
                strHelp = ""
                Do While strHelp <> vbTab
                    strHelp = Mid(strVFA_txt(i), pos, 1)
                    pos = pos + 1
                Loop
                temp_Prog_DTV_variabel(Jahr, 4) = Str2Val(Mid(strVFA_txt(i), pos_alt, pos - pos_alt - 1))
                pos_alt = pos
                strHelp = ""
                Do While strHelp <> vbTab
                    strHelp = Mid(strVFA_txt(i), pos, 1)
                    pos = pos + 1
                Loop
                temp_Prog_DTV_variabel(Jahr, 5) = Str2Val(Mid(strVFA_txt(i), pos_alt, pos - pos_alt - 1))
                ' The sixth value has no tab after it, so up to 10 characters from its start are
                ' passed to Str2Val.
                temp_Prog_DTV_variabel(Jahr, 6) = Str2Val(Mid(strVFA_txt(i), pos, 10))
            Next
        End If

    End Sub


End Class
