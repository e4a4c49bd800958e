' Reads circle-file data from fixed-layout text files below Prog_Projekt_Pfad into Object arrays,
' where row 0 carries counts and each later row carries one record. RDO_RSO_Auswahl lists the .DIM
' files under RDO and the .PRB files under RDO-P with their method type and folder kind. The other
' routines each open one file whose name serves as both folder and file name, fetch its lines
' through OpenFileFI, and pick values by line number, character position or tab-separated field.
' The .DIM reader fills Ber_Methode, whose slot 1 then selects the RDO or RDO-P folder for the
' .RGW and .VFA readers, and the .RGW reader overwrites RDO/RSO slots 7 and 9 that the .DIM reader
' sets. Every routine jumps to ex_1 when OpenFileFI reports an error above zero, leaving its
' outputs filled only as far as it got.
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports System.IO
Imports System.Drawing
Imports System.Math
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Partial Public Class QUADAVAN_DV

        ''' <summary>
        ''' Builds a selection table with columns 1 to 4: the file name without extension, method
        ''' type 1 or 2, folder kind (1 for a .DIM under RDO, 2 for a .PRB under RDO-P) and a
        ''' constant 1. All files are counted first so the array is sized once before any file is
        ''' opened.
        ''' </summary>
        Public Shared Sub RDO_RSO_Auswahl(ByRef temp_RDO_RSO_Auswahl(,) As Object)

        Dim t_lng_DateiNr As Long
        Dim t_FileLine_Block_Start As String
        Dim t_int_Beschr_Len As Integer
        Dim t_str_Dat_Name As String
        Dim t_ind_RDO_typ As Integer
        Dim t_line(1) As String
        Dim t_i As Integer
        Dim t_int_Error As Integer
        Dim t_path As String
        Dim t_filelist() As String
        Dim t_filelist_length As Integer

        t_path = Prog_Projekt_Pfad + "RDO\"
        t_filelist_length = 0
        ' Only the direct subfolders are searched; files lying in RDO or RDO-P themselves are
        ' neither counted nor listed.
        For Each folder As String In Directory.GetDirectories(t_path)
            t_filelist_length = t_filelist_length + New DirectoryInfo(folder).GetFiles("*.DIM").Length
        Next
        For Each folder As String In Directory.GetDirectories(Prog_Projekt_Pfad + "RDO-P\")
            t_filelist_length = t_filelist_length + New DirectoryInfo(folder).GetFiles("*.PRB").Length
        Next
        ' One row is reserved per .DIM file in the subfolders of RDO and per .PRB file in those of
        ' RDO-P, and (0,0) holds that file count, not the number of filled rows. Trailing rows stay
        ' Nothing for files whose type is not listed.
        ReDim temp_RDO_RSO_Auswahl(t_filelist_length, 4)
        temp_RDO_RSO_Auswahl(0, 0) = t_filelist_length
        ' t_i counts filled rows and grows only when a file's type is accepted, so accepted files
        ' pack into rows 1, 2, … in enumeration order without gaps.
        t_i = 0
        'Kreisdatei auswahl
        t_path = Prog_Projekt_Pfad + "RDO\"
        t_filelist = Directory.GetDirectories(t_path)
        Dim dirInfo1 As New DirectoryInfo(t_path)
        dirInfo1.GetFiles("*.DIM")
        For Each folder As String In t_filelist
            Dim dirInfo As New DirectoryInfo(folder)
            Dim fileInfo As FileInfo() = dirInfo.GetFiles("*.DIM")
            For Each tfileInfo As FileInfo In fileInfo
                t_int_Beschr_Len = Len(tfileInfo.Name)
                ' Drops the last four characters, the dot and extension: "ABC.DIM" has length 7,
                ' so Mid(…, 1, 3) gives "ABC".
                t_str_Dat_Name = Mid(tfileInfo.Name, 1, t_int_Beschr_Len - 4)
                Dim t_Pfadname As String = folder & "\" & t_str_Dat_Name & ".DIM"
                t_int_Error = 0
                Call OpenFileFI(t_Pfadname, t_lng_DateiNr, t_line, t_int_Error)

                ' An open failure ends the whole scan, not just this file, so every later row
                ' stays Nothing as well.
                If t_int_Error > 0 Then
                    GoTo ex_1
                End If
                ' The type is the single character at position 23 of entry 3, the first character
                ' of the field RDO_A_Datei_Daten_einlesen reads as Ber_Methode(0); CInt raises an
                ' exception if that character is not a digit.
                t_ind_RDO_typ = CInt(Mid(t_line(3), 23, 1))
                ' For .DIM files type 0 counts as type 1, so both store method 1.
                If t_ind_RDO_typ = 1 Or t_ind_RDO_typ = 0 Then '  RDO nach Phytagoras
                    t_i = t_i + 1
                    temp_RDO_RSO_Auswahl(t_i, 1) = t_str_Dat_Name
                    temp_RDO_RSO_Auswahl(t_i, 2) = 1
                    temp_RDO_RSO_Auswahl(t_i, 3) = 1
                    temp_RDO_RSO_Auswahl(t_i, 4) = 1
                End If
                If t_ind_RDO_typ = 2 Then                                              'RDO Nearest Point
                    t_i = t_i + 1
                    temp_RDO_RSO_Auswahl(t_i, 1) = t_str_Dat_Name
                    temp_RDO_RSO_Auswahl(t_i, 2) = 2
                    temp_RDO_RSO_Auswahl(t_i, 3) = 1
                    temp_RDO_RSO_Auswahl(t_i, 4) = 1
                End If
            Next tfileInfo
        Next
        'Kreisdatei auswahl-Profil
        t_filelist = Directory.GetDirectories(Prog_Projekt_Pfad + "RDO-P\")
        For Each folder As String In t_filelist
            Dim dirInfo As New DirectoryInfo(folder)
            Dim fileInfo As FileInfo() = dirInfo.GetFiles("*.PRB")
            For Each tfileInfo As FileInfo In fileInfo
                t_int_Beschr_Len = Len(tfileInfo.Name)
                t_str_Dat_Name = Mid(tfileInfo.Name, 1, t_int_Beschr_Len - 4)
                Dim t_Pfadname As String = folder & "\" & t_str_Dat_Name & ".PRB"
                t_int_Error = 0
                Call OpenFileFI(t_Pfadname, t_lng_DateiNr, t_line, t_int_Error)

                If t_int_Error > 0 Then
                    GoTo ex_1
                End If
                t_ind_RDO_typ = CInt(Mid(t_line(3), 23, 1))
                ' Unlike the .DIM loop, a .PRB file of type 0 is not accepted and gets no row.
                If t_ind_RDO_typ = 1 Then '  RDO nach Phytagoras
                    t_i = t_i + 1
                    temp_RDO_RSO_Auswahl(t_i, 1) = t_str_Dat_Name
                    temp_RDO_RSO_Auswahl(t_i, 2) = 1
                    temp_RDO_RSO_Auswahl(t_i, 3) = 2
                    temp_RDO_RSO_Auswahl(t_i, 4) = 1
                End If
                If t_ind_RDO_typ = 2 Then                                              'RDO Nearest Point
                    t_i = t_i + 1
                    temp_RDO_RSO_Auswahl(t_i, 1) = t_str_Dat_Name
                    temp_RDO_RSO_Auswahl(t_i, 2) = 2
                    temp_RDO_RSO_Auswahl(t_i, 3) = 2
                    temp_RDO_RSO_Auswahl(t_i, 4) = 1
                End If
            Next tfileInfo
        Next

ex_1:

    End Sub

    ''' <summary>
    ''' Reads RDO\name\name.DIM with a running line counter t_lng_ZeilenNr: each section is reached
    ''' by a fixed offset from the previous one, and values come from fixed character positions or
    ''' tab-separated fields. Aufbau and BerPunkte are resized only when their count is positive and
    ''' otherwise keep the caller's contents. The one-dimensional arrays must already reach the
    ''' highest index written: 16 for BerOpt, 9 for VB and RDO/RSO, 3 for KontaktSp and 2 for
    ''' Ber_Methode.
    ''' </summary>
    Public Shared Sub RDO_A_Datei_Daten_einlesen(ByVal temp_Dat_Name As String,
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
        Dim t_lng_DateiNr As Long
        Dim t_str_Symbol As String
        Dim t_i As Long
        Dim t_j As Double
        Dim t_str_Dim(1) As String
        Dim t_int_k As Integer
        Dim t_lng_ZeilenNr As Long
        Dim t_int_SpaltenNr As Integer
        Dim t_int_i As Integer
        Dim t_int_Anz_Elem As Integer
        Dim t_int_Anz_Dicken As Integer
        Dim t_int_Anz_Punkte As Integer
        Dim t_str_Param As String
        Dim t_int_Anz_Param_KontaktSp As Integer
        Dim t_int_Pos_Ende_Text As Integer
        Dim t_int_Anz_Param_BerOpt As Integer
        Dim t_str_Dateiname_Profil_RSO As String
        Dim t_int_RSO_HG_Fkt As Integer
        Dim t_Pfadname As String
        Dim t_line(1) As String

        t_Pfadname = Prog_Projekt_Pfad + "RDO\" + temp_Dat_Name + "\" + temp_Dat_Name + ".DIM"

        temp_Error = 0
        Call OpenFileFI(t_Pfadname, t_lng_DateiNr, t_line, temp_Error)

        If temp_Error > 0 Then
            GoTo ex_1
        End If

        ' An empty entry 3 or 4 falls back to method 1; otherwise five characters from position 23
        ' (entry 3) or position 16 (entry 4) go through CInt.
        If t_line(3) <> "" Then
            temp_Prog_Ber_Methode(0) = CInt(Mid(t_line(3), 23, 5))
        Else

            temp_Prog_Ber_Methode(0) = 1
        End If
        If t_line(4) <> "" Then
            temp_Prog_Ber_Methode(1) = CInt(Mid(t_line(4), 16, 5))
        Else
            temp_Prog_Ber_Methode(1) = 1
        End If

        t_str_Symbol = t_line(8)
        t_int_Anz_Elem = CInt(Str2Val(Mid(t_str_Symbol, 19, 10)))

        ' Element rows begin on the line after 11, so with n elements the counter ends at 11 + n,
        ' and every later offset is relative to that.
        t_lng_ZeilenNr = 11

        If t_int_Anz_Elem > 0 Then
            ' With zero elements the caller's array, including its row 0, stays as it was passed
            ' in.
            ReDim temp_Prog_Aufbau(t_int_Anz_Elem, 7)
            temp_Prog_Aufbau(0, 0) = t_int_Anz_Elem

            For t_i = 1 To t_int_Anz_Elem
                t_str_Symbol = ""
                t_lng_ZeilenNr = t_lng_ZeilenNr + 1
                t_j = 1
                ' Each element row needs six tabs, because every scan stops only on a tab
                ' character.
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                ' When the tab is at position p the loop leaves t_j at p + 1, so Mid(…, 1, t_j -
                ' 2) takes positions 1 to p - 1: for "12<tab>abc<tab>…", p = 3, t_j = 4 and the
                ' field is "12".
                temp_Prog_Aufbau(t_i, 1) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, t_j - 2))
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                ' Fields 2 and 3 stay text. Later fields use start t_int_SpaltenNr and length t_j
                ' - start - 1: with "abc" at positions 4 to 6 and the tab at 7, t_j = 8 and the
                ' length is 8 - 4 - 1 = 3.
                temp_Prog_Aufbau(t_i, 2) = Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1)
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_Aufbau(t_i, 3) = Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1)
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_Aufbau(t_i, 4) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1))
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_Aufbau(t_i, 5) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1))
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_Aufbau(t_i, 6) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1))
                ' Column 7 is whatever follows the sixth tab, up to ten characters.
                temp_Prog_Aufbau(t_i, 7) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_j, 10))
            Next t_i
        End If

        ' Three lines are passed over after the last element row; Ber_Methode(2) comes from
        ' positions 21 and 22.
        t_lng_ZeilenNr = t_lng_ZeilenNr + 4    ' Ber. methode

        temp_Prog_Ber_Methode(2) = CInt(Str2Val(Mid(t_line(t_lng_ZeilenNr), 21, 2)))

        t_lng_ZeilenNr = t_lng_ZeilenNr + 3
        t_int_Anz_Dicken = CInt(Str2Val(Mid(t_line(t_lng_ZeilenNr), 21, 10)))
        ' A thickness count of 0 is raised to 1 before it is stored in KontaktSp(1).
        If t_int_Anz_Dicken = 0 Then
            t_int_Anz_Dicken = 1
        End If

        t_lng_ZeilenNr = t_lng_ZeilenNr + 1    ' Kontaktspannung
        temp_Prog_Para_KontaktSp(1) = t_int_Anz_Dicken
        temp_Prog_Para_KontaktSp(2) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 19, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_KontaktSp(3) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 23, 10))

        t_lng_ZeilenNr = t_lng_ZeilenNr + 3    '  Berechnungspunkt
        t_int_Anz_Punkte = CInt(Str2Val(Mid(t_line(t_lng_ZeilenNr), 9, 10)))

        ' Point rows follow one header line, hence the single advance before the loop. The Else
        ' branch steps over the same line, so the offset to the options section is the same when
        ' there are no points.
        If t_int_Anz_Punkte > 0 Then
            ReDim temp_Prog_BerPunkte(t_int_Anz_Punkte, 5)
            temp_Prog_BerPunkte(0, 0) = t_int_Anz_Punkte

            t_lng_ZeilenNr = t_lng_ZeilenNr + 1
            For t_int_i = 1 To t_int_Anz_Punkte
                t_lng_ZeilenNr = t_lng_ZeilenNr + 1
                t_str_Symbol = ""
                t_j = 1
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_BerPunkte(t_int_i, 1) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, t_j - 2))
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_BerPunkte(t_int_i, 2) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1))
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_BerPunkte(t_int_i, 3) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1))
                t_int_SpaltenNr = t_j
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
                    t_j = t_j + 1
                Loop
                temp_Prog_BerPunkte(t_int_i, 4) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_int_SpaltenNr, t_j - t_int_SpaltenNr - 1))
                ' Column 5 stays text (up to ten characters after the fourth tab) because it is
                ' compared with "HGT" below.
                temp_Prog_BerPunkte(t_int_i, 5) = Mid(t_line(t_lng_ZeilenNr), t_j, 10)
            Next t_int_i

            ' (0,2) becomes 1 if any row's column 5 equals "HGT" exactly, else 0; a trailing space
            ' or longer text does not match.
            temp_Prog_BerPunkte(0, 2) = 0
            For t_j = 1 To t_int_Anz_Punkte
                If temp_Prog_BerPunkte(t_j, 5) = "HGT" Then
                    temp_Prog_BerPunkte(0, 2) = 1
                End If
            Next t_j
        Else
            t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        End If

        t_lng_ZeilenNr = t_lng_ZeilenNr + 3    ' Parameter Berechnungsoptionen
        ' BerOpt(1) is taken from the first two characters of the line.
        temp_Prog_Para_BerOpt(1) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, 2))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 4
        ' Five characters are read from position 27, so the comparisons below match only when the
        ' line ends right after the three letters. For any other text, BerOpt(2) and RDO_RSO(9)
        ' keep what the caller passed in.
        t_str_Dateiname_Profil_RSO = Mid(t_line(t_lng_ZeilenNr), 27, 5)
        ' The two markers set the pair in opposite combinations: "ncT" gives RDO_RSO(9) = 2 with
        ' BerOpt(2) = 1, and "RDO" gives RDO_RSO(9) = 1 with BerOpt(2) = 2.
        If t_str_Dateiname_Profil_RSO = "ncT" Then
            temp_Prog_Para_RDO_RSO(9) = 2
            temp_Prog_Para_BerOpt(2) = 1
        End If

        If t_str_Dateiname_Profil_RSO = "RDO" Then
            temp_Prog_Para_BerOpt(2) = 2
            temp_Prog_Para_RDO_RSO(9) = 1
        End If
        t_lng_ZeilenNr = t_lng_ZeilenNr + 3
        t_str_Param = ""
        t_j = 1

        Do Until t_str_Param = vbTab
            t_str_Param = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
            t_j = t_j + 1
        Loop
        ' The text before the first tab is kept as a string in BerOpt(3). Everything from the
        ' character after the tab to the end of the line must parse with CInt and goes into
        ' BerOpt(4).
        temp_Prog_Para_BerOpt(3) = Mid(t_line(t_lng_ZeilenNr), 1, t_j - 2)

        t_int_Pos_Ende_Text = Len(t_line(t_lng_ZeilenNr))
        t_int_RSO_HG_Fkt = CInt(Mid(t_line(t_lng_ZeilenNr), t_j, t_int_Pos_Ende_Text))
        temp_Prog_Para_BerOpt(4) = t_int_RSO_HG_Fkt
        t_lng_ZeilenNr = t_lng_ZeilenNr + 5    ' Parameter UVariation
        t_str_Param = ""
        t_j = 1
        Do Until t_str_Param = vbTab
            t_str_Param = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
            t_j = t_j + 1
        Loop
        ' Same layout as the line read into BerOpt(3) and (4), five lines further on.
        temp_Prog_Para_BerOpt(5) = Mid(t_line(t_lng_ZeilenNr), 1, t_j - 2)
        t_int_Pos_Ende_Text = Len(t_line(t_lng_ZeilenNr))
        t_int_RSO_HG_Fkt = CInt(Mid(t_line(t_lng_ZeilenNr), t_j, t_int_Pos_Ende_Text))
        temp_Prog_Para_BerOpt(6) = t_int_RSO_HG_Fkt

        t_lng_ZeilenNr = t_lng_ZeilenNr + 3  'Parameter VB
        ' Five VB values come from consecutive lines: the first from positions 9 to 18, the next
        ' four from positions 5 to 14.
        temp_Prog_Para_VB(1) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 9, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_VB(2) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 5, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_VB(3) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 5, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_VB(4) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 5, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_VB(5) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 5, 10))

        t_lng_ZeilenNr = t_lng_ZeilenNr + 1

        t_str_Param = ""
        t_j = 1

        Do Until t_str_Param = vbTab
            t_str_Param = Mid(t_line(t_lng_ZeilenNr), t_j, 1)
            t_j = t_j + 1
        Loop
        ' With the tab at position p, t_j is p + 1, so VB(6) takes positions 5 through p and VB(7)
        ' the three characters after the tab.
        temp_Prog_Para_VB(6) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 5, t_j - 5))
        temp_Prog_Para_VB(7) = Str2Val(Mid(t_line(t_lng_ZeilenNr), t_j, 3))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        t_str_Param = Mid(t_line(t_lng_ZeilenNr), 1, 1)

        ' An optional two-line block starts with "B". When it is present, the next section is read
        ' four lines after this one; when it is absent, the counter steps back one, so that
        ' section is read two lines after this one instead.
        If t_str_Param = "B" Then
            temp_Prog_Para_VB(8) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 4, 50))
            t_lng_ZeilenNr = t_lng_ZeilenNr + 1
            temp_Prog_Para_VB(9) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 28, 5))
        Else
            temp_Prog_Para_VB(8) = Nothing
            temp_Prog_Para_VB(9) = Nothing
            t_lng_ZeilenNr = t_lng_ZeilenNr - 1
        End If

        t_lng_ZeilenNr = t_lng_ZeilenNr + 3  'Parameter RDO RSO Bildung
        ' RDO/RSO values are read from fixed positions, with one line passed over before (6). Slot
        ' (7) is set to 0 here and is replaced when the .RGW reader runs afterwards.
        temp_Prog_Para_RDO_RSO(1) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 4, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_RDO_RSO(2) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 14, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_RDO_RSO(3) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 8, 4))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_RDO_RSO(4) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 8, 4))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_RDO_RSO(5) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 11, 4))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 2
        temp_Prog_Para_RDO_RSO(6) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 16, 5))
        temp_Prog_Para_RDO_RSO(7) = 0
        t_lng_ZeilenNr = t_lng_ZeilenNr + 5
        ' Fifty characters from position 20 are kept untrimmed as text in RDO_RSO(8).
        t_str_Dateiname_Profil_RSO = Mid(t_line(t_lng_ZeilenNr), 20, 50)
        temp_Prog_Para_RDO_RSO(8) = t_str_Dateiname_Profil_RSO
        t_lng_ZeilenNr = t_lng_ZeilenNr + 5

        ' BerOpt(7) to (12) each come from the first ten characters of their lines, with single
        ' lines passed over between some of them, and BerOpt(16) is reset to 0.
        temp_Prog_Para_BerOpt(7) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_BerOpt(8) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 2
        temp_Prog_Para_BerOpt(9) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 2
        temp_Prog_Para_BerOpt(10) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 2
        temp_Prog_Para_BerOpt(11) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, 10))
        t_lng_ZeilenNr = t_lng_ZeilenNr + 1
        temp_Prog_Para_BerOpt(12) = Str2Val(Mid(t_line(t_lng_ZeilenNr), 1, 10))
        temp_Prog_Para_BerOpt(16) = 0

        t_lng_ZeilenNr = t_lng_ZeilenNr + 4
        t_int_Anz_Punkte = CInt(Str2Val(Mid(t_line(t_lng_ZeilenNr), 23, 10)))
        ' This writes into the point array's row 0 even when no point rows were read and the array
        ' was not resized, so in that case the caller must pass an array with at least row 0 and
        ' column 1.
        temp_Prog_BerPunkte(0, 1) = t_int_Anz_Punkte

ex_1:

    End Sub
    ''' <summary>
    ''' Reads the .RGW file for a name, choosing the RDO or RDO-P folder by Ber_Methode(1), the slot
    ''' the .DIM reader fills from entry 4, so that reader has to run first for the choice to hold.
    ''' For a value other than 1 or 2, neither branch sets the path or resets temp_Error.
    ''' </summary>
    Public Shared Sub RDO_A_RGW_Datei_Daten_einlesen(ByVal temp_Dat_Name As String,
                                                    ByRef temp_Prog_Para_RDO_RSO() As Object,
                                                    ByRef temp_Error As Integer,
                                                    ByVal temp_Prog_Ber_Methode() As Integer)
        Dim t_str_Trennzeichen As String
        Dim t_int_Pos_Trennz As Integer
        Dim t_int_Pos_Ende_Text As Integer
        Dim t_Pfadname As String
        Dim t_lng_DateiNr As Long
        Dim t_line(1) As String

        If temp_Prog_Ber_Methode(1) = 1 Then
            t_Pfadname = Prog_Projekt_Pfad + "RDO\" + temp_Dat_Name + "\" + temp_Dat_Name + ".RGW"
            temp_Error = 0
        End If

        If temp_Prog_Ber_Methode(1) = 2 Then
            t_Pfadname = Prog_Projekt_Pfad + "RDO-P\" + temp_Dat_Name + "\" + temp_Dat_Name + ".RGW"
            temp_Error = 0
        End If


        Call OpenFileFI(t_Pfadname, t_lng_DateiNr, t_line, temp_Error)

        If temp_Error > 0 Then
            GoTo ex_1
        End If

        ' Slot 9 comes from the first five characters of entry 4 and slot 7 from the first ten of
        ' entry 6, replacing the ncT/RDO mapping and the 0 written by the .DIM reader.
        temp_Prog_Para_RDO_RSO(9) = Str2Val(Mid(t_line(4), 1, 5))
        temp_Prog_Para_RDO_RSO(7) = Str2Val(Mid(t_line(6), 1, 10))

ex_1:

    End Sub
    ''' <summary>
    ''' Loads the .VFA table for a name into temp_Prog_DTV_variabel, choosing RDO or RDO-P by
    ''' Ber_Methode(1) in the same way as the .RGW reader.
    ''' </summary>
    Public Shared Sub RDO_A_txt_DTV_variabel_öffnen(ByVal temp_Dat_Name As String,
                                                   ByRef temp_Prog_DTV_variabel(,) As Object,
                                                   ByVal temp_Prog_Ber_Methode() As Integer,
                                                   ByRef temp_Error As Integer)
        Dim t_lng_DateiNr As Long
        Dim t_line(1) As String
        Dim t_int_Anz_Elem As Integer
        Dim t_int_Zeile As Integer
        Dim t_Pfadname As String
        Dim t_str_Symbol As String
        Dim t_int_SpNr As Integer
        Dim t_int_SpNr_next As Integer
        Dim i As Integer

        ' Because the path starts empty, a Ber_Methode(1) other than 1 or 2 hands OpenFileFI an
        ' empty string rather than Nothing.
        t_Pfadname = ""

        If temp_Prog_Ber_Methode(1) = 1 Then
            t_Pfadname = Prog_Projekt_Pfad + "RDO\" + temp_Dat_Name + "\" + temp_Dat_Name + ".VFA"
            temp_Error = 0
        End If

        If temp_Prog_Ber_Methode(1) = 2 Then
            t_Pfadname = Prog_Projekt_Pfad + "RDO-P\" + temp_Dat_Name + "\" + temp_Dat_Name + ".VFA"
            temp_Error = 0
        End If
        'Daten einlesen
        Call OpenFileFI(t_Pfadname, t_lng_DateiNr, t_line, temp_Error)
        If temp_Error > 0 Then
            GoTo ex_1
        End If

        ' The element count is read from positions 16 to 25 of entry 4.
        t_int_Anz_Elem = CInt(Str2Val(Mid(t_line(4), 16, 10)))
        ' The array is resized even for zero elements, giving a single row 0 with (0,0) = 0;
        ' column 6 is allocated but not written here.
        ReDim temp_Prog_DTV_variabel(t_int_Anz_Elem, 6)
        temp_Prog_DTV_variabel(0, 0) = t_int_Anz_Elem

        ' Data rows start on the line after 7, so row i is read from entry 7 + i.
        t_int_Zeile = 7
        If t_int_Anz_Elem > 0 Then
            For i = 1 To t_int_Anz_Elem
                t_str_Symbol = ""
                t_int_Zeile = t_int_Zeile + 1
                t_int_SpNr = 1
                ' The field before the first tab is skipped, not stored. Columns 1 to 4 take the
                ' fields between tabs 1 and 5, and column 5 takes up to ten characters after the
                ' fifth tab, so each row needs five tabs.
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_int_Zeile), t_int_SpNr, 1)
                    t_int_SpNr = t_int_SpNr + 1
                Loop
                t_int_SpNr_next = t_int_SpNr
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_int_Zeile), t_int_SpNr, 1)
                    t_int_SpNr = t_int_SpNr + 1
                Loop
                temp_Prog_DTV_variabel(i, 1) = Str2Val(Mid(t_line(t_int_Zeile), t_int_SpNr_next, t_int_SpNr - t_int_SpNr_next - 1))
                t_int_SpNr_next = t_int_SpNr
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_int_Zeile), t_int_SpNr, 1)
                    t_int_SpNr = t_int_SpNr + 1
                Loop
                temp_Prog_DTV_variabel(i, 2) = Str2Val(Mid(t_line(t_int_Zeile), t_int_SpNr_next, t_int_SpNr - t_int_SpNr_next - 1))
                t_int_SpNr_next = t_int_SpNr
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_int_Zeile), t_int_SpNr, 1)
                    t_int_SpNr = t_int_SpNr + 1
                Loop
                temp_Prog_DTV_variabel(i, 3) = Str2Val(Mid(t_line(t_int_Zeile), t_int_SpNr_next, t_int_SpNr - t_int_SpNr_next - 1))
                t_int_SpNr_next = t_int_SpNr
                t_str_Symbol = ""
                Do Until t_str_Symbol = vbTab
                    t_str_Symbol = Mid(t_line(t_int_Zeile), t_int_SpNr, 1)
                    t_int_SpNr = t_int_SpNr + 1
                Loop
                temp_Prog_DTV_variabel(i, 4) = Str2Val(Mid(t_line(t_int_Zeile), t_int_SpNr_next, t_int_SpNr - t_int_SpNr_next - 1))
                temp_Prog_DTV_variabel(i, 5) = Str2Val(Mid(t_line(t_int_Zeile), t_int_SpNr, 10))
            Next i
        End If

ex_1:

    End Sub
End Class
