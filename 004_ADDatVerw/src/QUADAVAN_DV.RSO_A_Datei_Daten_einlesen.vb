' Parses a text project file with tab-delimited rows and fixed character columns into the caller's
' ByRef arrays, reading its sections in one fixed order. OpenFileFI loads the file into E1. The
' cursor Startpos then moves through E1 by hard-coded line skips, so where each later section sits
' depends on the row counts read from earlier sections. Fields come either from fixed character
' columns via Mid or from rows scanned one character at a time up to each tab. temp_Error returns
' 0 on success, OpenFileFI's own code if opening fails, and 1 for any runtime error, leaving the
' arrays partly filled.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' The four two-dimensional outputs are re-created with ReDim here. The one-dimensional ones
    ''' are only written, so the caller must size them: temp_Prog_Ber_Methode to at least index 2,
    ''' temp_Prog_Para_KontaktSp to 3, temp_Prog_Para_BerOpt to 12, temp_Prog_Para_VB to 9 and
    ''' temp_Prog_Para_RDO_RSO to 8. An array that is too small raises an index error and lands in
    ''' Check_Error.
    ''' </summary>
    Public Shared Sub RSO_A_Datei_Daten_einlesen(ByVal temp_Dat_Name As String,
                                                 ByRef temp_Prog_Aufbau(,) As Object,
                                                 ByRef temp_Prog_Ber_Methode() As Integer,
                                                 ByRef temp_Prob_Mat_Diskr(,) As Object,
                                                 ByRef temp_Prob_SDicke_Diskr(,) As Object,
                                                 ByRef temp_Prog_BerPunkte(,) As Object,
                                                 ByRef temp_Prog_Para_KontaktSp() As Object,
                                                 ByRef temp_Prog_Para_BerOpt() As Object,
                                                 ByRef temp_Prog_Para_VB() As Object,
                                                 ByRef temp_Prog_Para_RDO_RSO() As Object,
                                                 ByRef temp_Error As Integer)

        ' Every runtime error below jumps to Check_Error and yields temp_Error = 1. That includes
        ' the explicit Err.Raise(5) calls, failed implicit conversions and reads past the end of
        ' E1.
        On Error GoTo Check_Error
        ' Prog_Projekt_Pfad is joined with no separator added, so it must already end in a
        ' backslash. For temp_Dat_Name "A" the file is <path>RDO-P\A\A.PRB.
        Dim PRB_Dat_Name As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & ".PRB"
        Dim pr_n_PRB As Long
        Dim Dummy As String
        Dim Startpos As Long
        Dim pr_i As Integer
        Dim E1(1) As String
        Dim i1, i2 As Integer

        ' Reset so a run that reaches Exit Sub reports 0. A non-zero OpenFileFI code is passed
        ' back unchanged by the early exit below.
        temp_Error = 0

        ' From here on, E1 is read by index as the file's text lines. Any index beyond what
        ' OpenFileFI filled raises an error caught by Check_Error.
        Call OpenFileFI(PRB_Dat_Name, pr_n_PRB, E1, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        If (E1(3) <> "") Then
            temp_Prog_Ber_Methode(0) = Mid(E1(3), 23, 5)
        Else
            temp_Prog_Ber_Methode(0) = 1
        End If

        If (E1(4) <> "") Then
            temp_Prog_Ber_Methode(1) = Mid(E1(4), 16, 5)
        Else
            temp_Prog_Ber_Methode(1) = 1
        End If

        Dummy = E1(8)
        Dim init_i1 As Double
        Dim i_n As Long
        Dim NGrenz As Integer
        Dim s As String

        NGrenz = Str2Val(Mid(Dummy, 19, 10))

        Startpos = 11

        If NGrenz > 0 Then
            ' Row 0 is a header whose column 0 holds the count. Data rows 1..NGrenz use columns
            ' 1–7, and their column 0 is left empty.
            ReDim temp_Prog_Aufbau(NGrenz, 7)
            temp_Prog_Aufbau(0, 0) = NGrenz
            For i_n = 1 To NGrenz
                Dummy = ""
                Startpos = Startpos + 1
                '########################################################################
                ' Knotennummer
                init_i1 = 1
                ' Each field before the last must end with a tab, since the scan only stops on
                ' vbTab, and reaching the end of the line raises an error.
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    If Dummy = "" Then Err.Raise(5)
                    init_i1 = init_i1 + 1
                Loop
                ' init_i1 now points one past the tab. For the row "12<tab>F<tab>...", reading
                ' '1', '2' and the tab leaves init_i1 = 4, so Mid(...,1,4-2) gives "12".
                temp_Prog_Aufbau(i_n, 1) = Str2Val(Mid(E1(Startpos), 1, init_i1 - 2))
                i1 = init_i1

                'Knotenstatus
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    If Dummy = "" Then Err.Raise(5)
                    init_i1 = init_i1 + 1
                Loop
                ' Columns 2 and 3 are kept as raw text, while the other columns go through
                ' Str2Val. The length init_i1 - i1 - 1 drops the tab just passed.
                temp_Prog_Aufbau(i_n, 2) = Mid(E1(Startpos), i1, init_i1 - i1 - 1)
                i1 = init_i1

                'Knotenzuordnung
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    If Dummy = "" Then Err.Raise(5)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prog_Aufbau(i_n, 3) = Mid(E1(Startpos), i1, init_i1 - i1 - 1)
                i1 = init_i1

                'X-Koordinate (Pos.Grenze)
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    If Dummy = "" Then Err.Raise(5)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prog_Aufbau(i_n, 4) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
                i1 = init_i1


                'Dicke aktiv (X-Achse)
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    If Dummy = "" Then Err.Raise(5)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prog_Aufbau(i_n, 5) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
                i1 = init_i1

                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    If Dummy = "" Then Err.Raise(5)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prog_Aufbau(i_n, 6) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
                ' The seventh field needs no closing tab: it is the up to 10 characters after the
                ' sixth tab.
                temp_Prog_Aufbau(i_n, 7) = Str2Val(Mid(E1(Startpos), init_i1, 10))
            Next
        End If

        ' Skips the lines between the two tables. The row count comes from the header cell written
        ' above, so this block must have exactly as many rows as the first table.
        Startpos = Startpos + 5

        If temp_Prog_Aufbau(0, 0) > 0 Then
            ReDim temp_Prob_Mat_Diskr(CInt(temp_Prog_Aufbau(0, 0)), 8)
            For i_n = 1 To temp_Prog_Aufbau(0, 0)
                '########################################################################
                Dummy = ""
                Startpos = Startpos + 1
                init_i1 = 1
                'ID
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    init_i1 = init_i1 + 1
                Loop
                ' These scans stop only on a tab, so every field before the last one in a row
                ' needs a closing tab.
                temp_Prob_Mat_Diskr(i_n, 1) = Str2Val(Mid(E1(Startpos), 1, init_i1 - 2))
                i1 = init_i1

                'Materialname
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prob_Mat_Diskr(i_n, 2) = Mid(E1(Startpos), i1, init_i1 - i1 - 1)
                i1 = init_i1

                'Materialnummer
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prob_Mat_Diskr(i_n, 3) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
                i1 = init_i1

                'E-Modul
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prob_Mat_Diskr(i_n, 4) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
                i1 = init_i1

                'Poissonzahl
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prob_Mat_Diskr(i_n, 5) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
                i1 = init_i1

                'Dichte des Materials
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prob_Mat_Diskr(i_n, 6) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1))
                i1 = init_i1

                'Verbundfaktor
                Dummy = ""
                Do While (Dummy <> vbTab)
                    Dummy = Mid(E1(Startpos), init_i1, 1)
                    init_i1 = init_i1 + 1
                Loop
                temp_Prob_Mat_Diskr(i_n, 7) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1))
                ' As in the first table, the last field is the up to 10 characters after the
                ' seventh tab.
                temp_Prob_Mat_Diskr(i_n, 8) = Str2Val(Mid(E1(Startpos), init_i1, 10))
            Next

        End If

        Startpos = Startpos + 3

        ' Row 0 receives two single values from the next two lines, and row 1 receives the one
        ' tab-delimited data row. Because of the ReDim, any column not reached stays Nothing.
        ReDim temp_Prob_SDicke_Diskr(1, 10)
        ' Line Startpos supplies columns 34–36 and the following line supplies columns 41–43. The
        ' data row is read four lines after that second line.
        temp_Prob_SDicke_Diskr(0, 1) = Str2Val(Mid(E1(Startpos), 34, 3))
        Startpos = Startpos + 1
        temp_Prob_SDicke_Diskr(0, 2) = Str2Val(Mid(E1(Startpos), 41, 3))
        Startpos = Startpos + 3
        For i_n = 1 To 1
            Dummy = ""
            Startpos = Startpos + 1
            init_i1 = 1
            'ID
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            ' Unlike the other ID columns, this one is stored as text without Str2Val.
            temp_Prob_SDicke_Diskr(i_n, 1) = Mid(E1(Startpos), 1, init_i1 - 2)
            i1 = init_i1

            'Bezeichnung
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prob_SDicke_Diskr(i_n, 2) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
            i1 = init_i1

            'Nummer
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prob_SDicke_Diskr(i_n, 3) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
            i1 = init_i1

            'Wichte des Materials
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prob_SDicke_Diskr(i_n, 4) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
            i1 = init_i1

            'Sigma
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prob_SDicke_Diskr(i_n, 5) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
            i1 = init_i1

            'Delta T
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
                ' This is hit when the character just read is the line's last one, meaning the row
                ' ends inside the sixth field. That field then takes up to 10 characters from its
                ' start, and the remaining fields are skipped.
                If init_i1 > Len(E1(Startpos)) Then
                    temp_Prob_SDicke_Diskr(i_n, 6) = Str2Val(Mid(E1(Startpos), i1, 10))
                    ' The jump lands on Next, and since the loop runs once this ends the block.
                    ' Columns 7–10 of row 1 stay Nothing, so readers of this array must allow for
                    ' short rows.
                    GoTo PRB_Ende
                End If
            Loop
            temp_Prob_SDicke_Diskr(i_n, 6) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
            i1 = init_i1

            'Schienen
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            ' Column 7 stays text and the other fields become numbers. Columns 9 and 10 are read
            ' only when the row goes on past the eighth field.
            temp_Prob_SDicke_Diskr(i_n, 7) = Mid(E1(Startpos), i1, init_i1 - i1 - 1)
            i1 = init_i1

            'Oberbau
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prob_SDicke_Diskr(i_n, 8) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))
            i1 = init_i1

            'optional: Masse für qA
            Dummy = ""
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prob_SDicke_Diskr(i_n, 9) = Str2Val(Mid(E1(Startpos), i1, init_i1 - i1 - 1))

            'optional: Dämpfung
            temp_Prob_SDicke_Diskr(i_n, 10) = Str2Val(Mid(E1(Startpos), init_i1, 10))

PRB_Ende:
        Next

        Startpos = Startpos + 4

        ' Columns 21–22 of this line set the third calculation-method entry.
        temp_Prog_Ber_Methode(2) = Str2Val(Mid(E1(Startpos), 21, 2))

        Startpos = Startpos + 3

        pr_i = Str2Val(Mid(E1(Startpos), 21, 10))

        ' A blank or zero field is turned into 1 before being stored as the first contact
        ' parameter.
        If pr_i = 0 Then
            pr_i = 1
        End If

        Startpos = Startpos + 1
        temp_Prog_Para_KontaktSp(1) = pr_i

        ' The next two parameters come from consecutive lines, at columns 19–28 and then 23–32.
        temp_Prog_Para_KontaktSp(2) = Str2Val(Mid(E1(Startpos), 19, 10))

        Startpos = Startpos + 1
        temp_Prog_Para_KontaktSp(3) = Str2Val(Mid(E1(Startpos), 23, 10))

        Startpos = Startpos + 3

        ' Columns 9–18 give the number of rows in the point table. Its first row comes two lines
        ' below this count line, because Startpos is advanced once here and once more at the top
        ' of each pass.
        pr_i = Str2Val(Mid(E1(Startpos), 9, 10))

        ReDim temp_Prog_BerPunkte(pr_i, 5)

        ' Header row 0 of this table is filled step by step. (0,0) holds the row count, (0,2) the
        ' flag below, and (0,1) and (0,3) come near the end, so the ReDim must run before those
        ' later writes.
        temp_Prog_BerPunkte(0, 0) = pr_i * 1

        Startpos = Startpos + 1

        For i1 = 1 To pr_i

            Startpos = Startpos + 1

            init_i1 = 1

            Dummy = ""

            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop

            ' Same scan as in the first table. Column 5 is filled last with up to 10 raw
            ' characters after the fourth tab.
            temp_Prog_BerPunkte(i1, 1) = Str2Val(Mid(E1(Startpos), 1, init_i1 - 2))

            'Notenstatus
            Dummy = ""
            i2 = init_i1
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prog_BerPunkte(i1, 2) = Str2Val(Mid(E1(Startpos), i2, init_i1 - i2 - 1))

            'Notenzuordnung
            Dummy = ""
            i2 = init_i1
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prog_BerPunkte(i1, 3) = Str2Val(Mid(E1(Startpos), i2, init_i1 - i2 - 1))

            'X-Koordinaten
            Dummy = ""
            i2 = init_i1
            Do While (Dummy <> vbTab)
                Dummy = Mid(E1(Startpos), init_i1, 1)
                init_i1 = init_i1 + 1
            Loop
            temp_Prog_BerPunkte(i1, 4) = Str2Val(Mid(E1(Startpos), i2, init_i1 - i2 - 1))

            'Haltung
            temp_Prog_BerPunkte(i1, 5) = Mid(E1(Startpos), init_i1, 10)
        Next i1

        temp_Prog_BerPunkte(0, 2) = 0

        For init_i1 = 1 To pr_i

            ' Column 5 must equal "HGT" exactly, with nothing after it within those 10 characters,
            ' to set the flag. A single match is enough to make (0,2) = 1.
            If temp_Prog_BerPunkte(init_i1, 5) = "HGT" Then
                temp_Prog_BerPunkte(0, 2) = 1
            End If

        Next init_i1

        '1. Grenzpunktmethode

        Startpos = Startpos + 3

        ' Only the first two characters of the line are converted.
        temp_Prog_Para_BerOpt(1) = Str2Val(Mid(E1(Startpos), 1, 2))

        Startpos = Startpos + 4

        ' Five characters are taken, but the comparisons are against three-letter codes. So a
        ' match happens only when the line ends right after column 29. If neither code matches,
        ' index 2 keeps whatever value the caller passed in.
        Dummy = Mid(E1(Startpos), 27, 5)

        If Dummy = "ncT" Then

            temp_Prog_Para_BerOpt(2) = 1

        End If

        If Dummy = "RDO" Then

            temp_Prog_Para_BerOpt(2) = 2

        End If

        Startpos = Startpos + 3

        Dummy = ""
        init_i1 = 1

        Do While (Dummy <> vbTab)
            Dummy = Mid(E1(Startpos), init_i1, 1)
            init_i1 = init_i1 + 1
        Loop

        ' The text before the first tab is kept as a string, and up to 50 characters after that
        ' tab are converted to a number. The block five lines further down is read the same way.
        temp_Prog_Para_BerOpt(3) = Mid(E1(Startpos), 1, init_i1 - 2)  'Ausführungsklasse
        temp_Prog_Para_BerOpt(4) = Str2Val(Mid(E1(Startpos), init_i1, 50))

        Startpos = Startpos + 5

        Dummy = ""
        init_i1 = 1

        Do While (Dummy <> vbTab)
            Dummy = Mid(E1(Startpos), init_i1, 1)
            init_i1 = init_i1 + 1
        Loop

        temp_Prog_Para_BerOpt(5) = Mid(E1(Startpos), 1, init_i1 - 2)  'Beschreibung
        temp_Prog_Para_BerOpt(6) = Str2Val(Mid(E1(Startpos), init_i1, 50))


        Startpos = Startpos + 3

        ' Columns 9–18 here, then columns 5–14 on each of the next four consecutive lines.
        temp_Prog_Para_VB(1) = Str2Val(Mid(E1(Startpos), 9, 10))   'TS HS

        '2.Grenzpunktmethode

        Startpos = Startpos + 1

        temp_Prog_Para_VB(2) = Str2Val(Mid(E1(Startpos), 5, 10))   'TS NS

        Startpos = Startpos + 1

        temp_Prog_Para_VB(3) = Str2Val(Mid(E1(Startpos), 5, 10))   'Vh

        Startpos = Startpos + 1

        temp_Prog_Para_VB(4) = Str2Val(Mid(E1(Startpos), 5, 10))   'Fh

        Startpos = Startpos + 1

        temp_Prog_Para_VB(5) = Str2Val(Mid(E1(Startpos), 5, 10))   'Ft

        Startpos = Startpos + 1

        Dummy = ""
        init_i1 = 1

        Do While (Dummy <> vbTab)
            Dummy = Mid(E1(Startpos), init_i1, 1)
            init_i1 = init_i1 + 1
        Loop

        ' The scan starts at column 1 but the value is cut from column 5 onward. The characters
        ' before the tab must therefore begin at column 5. The three characters after the tab give
        ' index 7.
        temp_Prog_Para_VB(6) = Str2Val(Mid(E1(Startpos), 5, init_i1 - 5)) 'Tank
        temp_Prog_Para_VB(7) = Str2Val(Mid(E1(Startpos), init_i1, 3)) 'Gaste

        ' Consumed only when the next line starts with "Jahr". Otherwise index 9 keeps the
        ' caller's value and Startpos is unchanged, so every later offset works either way.
        If Mid(E1(Startpos + 1), 1, 4) = "Jahr" Then
            Startpos = Startpos + 1
            temp_Prog_Para_VB(9) = Str2Val(Mid(E1(Startpos), 29, 4)) 'Jahre/Störung
        End If


        ' Each value below comes from its own fixed columns. The line gaps between the values (1,
        ' 2 or 5) must match the file exactly.
        Startpos = Startpos + 3

        temp_Prog_Para_RDO_RSO(1) = Str2Val(Mid(E1(Startpos), 4, 10)) 'LEG
        Startpos = Startpos + 1

        temp_Prog_Para_RDO_RSO(2) = Str2Val(Mid(E1(Startpos), 14, 10)) 'LSP
        Startpos = Startpos + 1

        temp_Prog_Para_RDO_RSO(3) = Str2Val(Mid(E1(Startpos), 8, 4))  'Mat
        Startpos = Startpos + 1

        temp_Prog_Para_RDO_RSO(4) = Str2Val(Mid(E1(Startpos), 8, 4))  'ZIN
        Startpos = Startpos + 1

        temp_Prog_Para_RDO_RSO(5) = Str2Val(Mid(E1(Startpos), 11, 4))  'BER
        Startpos = Startpos + 2

        temp_Prog_Para_RDO_RSO(6) = Str2Val(Mid(E1(Startpos), 16, 5))  'BTLE
        Startpos = Startpos + 1

        temp_Prog_Para_RDO_RSO(7) = Str2Val(Mid(E1(Startpos), 18, 5))  'VPRÜ
        Startpos = Startpos + 5

        ' Index 8 is stored as raw text of up to 50 characters, with no conversion.
        s = Mid(E1(Startpos), 20, 50)
        temp_Prog_Para_RDO_RSO(8) = s 'VLS
        Startpos = Startpos + 5

        ' These options sit at the start of their lines, using the first 10 characters each.
        temp_Prog_Para_BerOpt(7) = Str2Val(Mid(E1(Startpos), 1, 10))   'sig_ND
        Startpos = Startpos + 1

        temp_Prog_Para_BerOpt(8) = Str2Val(Mid(E1(Startpos), 1, 10))   'Delta_T
        Startpos = Startpos + 2

        temp_Prog_Para_BerOpt(9) = Str2Val(Mid(E1(Startpos), 1, 10))   'sigB_ZZ
        Startpos = Startpos + 2

        temp_Prog_Para_BerOpt(10) = Str2Val(Mid(E1(Startpos), 1, 10))   'sigB_DD
        Startpos = Startpos + 2

        temp_Prog_Para_BerOpt(11) = Str2Val(Mid(E1(Startpos), 1, 10))   'E/E_Bettung
        Startpos = Startpos + 1

        temp_Prog_Para_BerOpt(12) = Str2Val(Mid(E1(Startpos), 1, 10))   'myR
        Startpos = Startpos + 4

        ' Columns 23–32 on two consecutive lines fill header cells (0,1) and (0,3) of the point
        ' table that was sized earlier.
        pr_i = Str2Val(Mid(E1(Startpos), 23, 10))

        temp_Prog_BerPunkte(0, 1) = pr_i


        Startpos = Startpos + 1

        pr_i = Str2Val(Mid(E1(Startpos), 23, 10))

        temp_Prog_BerPunkte(0, 3) = pr_i

        ' Leaving here keeps a successful run from falling into the handler and reporting 1.
        Exit Sub

Check_Error:

        ' Anything already written to the ByRef arrays before the error stays there, so the caller
        ' must check temp_Error before using them.
        temp_Error = 1

    End Sub


End Class
