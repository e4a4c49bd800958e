' Loads and saves the traffic distribution tables kept in the project's Verkehr folder. Axle-load
' spectra go into H_ALK, temperature distributions into H_T_RDO and H_T_ncT, and parameter rows
' into Para_RDO09_TG and Para_ncT_TG. Each reader gets the file's lines from OpenFileFI and
' returns early if it reports an error. Counts come from fixed columns of header lines and values
' from tab-separated rows. The two save routines write the layouts the matching readers expect.
' KuV_Verteilung_TOF_einlesen also calls both parameter loaders, so those globals are refreshed
' only after both temperature files open.
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_0.Mod_2


Public Class AD_KuV_main
    ''' <summary>
    ''' Shows the main form modally, so the call returns only once the user closes it.
    ''' </summary>
    Public Shared Sub KuV_Starten()
        Dim t As New F_KuV_main_()
        t.ShowDialog()
    End Sub

#Region "Verteilungen Verkehr"

    ''' <summary>
    ''' Fills H_ALK from Verteilung_ALK.HAL. Row 0 holds the header counts. For class j, (j,0,0) is
    ''' the name and (j,0,1) the number of load steps. For k from 1 to that number, (j,k,1) is the
    ''' k-th load and (j,k,2) its frequency.
    ''' </summary>
    Public Shared Sub KuV_Verteilung_ALK_einlesen()

        Dim s_() As String = New String(1) {}

        Dim string_ As String

        Dim zeile As Long

        Dim i As Integer
        Dim j As Integer
        Dim j1 As Integer
        Dim anz_alk_klassen As Integer
        Dim max_alk_klassen As Integer

        Dim err As Integer = 0
        Dim dateiNr As Long

        ' Prog_Projekt_Pfad is concatenated directly, so it must already end with a path
        ' separator.
        Dim Ladepfad As String = Prog_Projekt_Pfad & "Verkehr\Verteilung_ALK.HAL"

        OpenFileFI(Ladepfad, dateiNr, s_, err)

        If err > 0 Then
            Exit Sub
        End If

        'Protokoll und VarUmschlüsselung einlesen
        anz_alk_klassen = CInt(Str2Val(Mid$(s_(3), 9, 5)))

        max_alk_klassen = CInt(Str2Val(Mid$(s_(4), 25, 5)))
        ' The second dimension is sized by the maximum step count, so no class may list more steps
        ' than that header value. The third dimension holds name/count, load and frequency slots.
        ReDim H_ALK(anz_alk_klassen, max_alk_klassen, 2)

        H_ALK(0, 0, 0) = anz_alk_klassen
        H_ALK(0, 0, 1) = max_alk_klassen

        For j = 1 To anz_alk_klassen

            zeile = 5 + ((j - 1) * 6)
            zeile += 2
            ' The name starts after 'Bezeichnung: ' (13 characters) and is cut to 50 characters.
            H_ALK(j, 0, 0) = Mid$(s_(zeile), 14, 50)

            zeile += 1
            H_ALK(j, 0, 1) = Str2Val(Mid$(s_(zeile), 13, 10))

            zeile += 1
            ' j1 sets how many values are parsed from each of the next two lines; with 0 both
            ' lines are skipped.
            j1 = CInt(H_ALK(j, 0, 1))

            If j1 > 0 Then

                string_ = ""
                Dim a As Integer = 1

                ' Skips the row label, leaving a just past the first tab; like every scan here, it
                ' expects that tab to be present.
                Do Until string_ = vbTab
                    string_ = Mid(s_(zeile), a, 1)
                    a += 1
                Loop

                ' The first and middle values end with a tab, but the last has none and is read
                ' separately below. Example with j1 = 3 and 'ALK [t]<tab>4<tab>6<tab>8': 4 goes to
                ' index 1, the loop stores 6 at index 2, and 8 goes to index 3.
                If j1 <> 1 Then 'zumindest erste Variantenwert auslesen
                    Dim c2 As Integer = a
                    string_ = ""

                    Do Until string_ = vbTab
                        string_ = Mid(s_(zeile), a, 1)
                        a += 1
                    Loop

                    ' a now stands one past the closing tab, so a - c2 - 1 is the field length
                    ' without the tab.
                    H_ALK(j, 0 + 1, 1) = Str2Val(Mid(s_(zeile), c2, a - c2 - 1))

                    If j1 <> 2 Then
                        For i = 2 To j1 - 1
                            c2 = a
                            string_ = ""

                            Do Until string_ = vbTab
                                string_ = Mid(s_(zeile), a, 1)
                                a += 1
                            Loop

                            H_ALK(j, i - 1 + 1, 1) = Str2Val(Mid(s_(zeile), c2, a - c2 - 1))
                        Next
                    End If
                End If

                ' The last value, read from a for at most 12 characters; when j1 = 1 it is the
                ' only value.
                H_ALK(j, j1 - 1 + 1, 1) = Str2Val(Mid(s_(zeile), a, 12))

                zeile += 1

                string_ = ""
                a = 1

                Do Until string_ = vbTab
                    string_ = Mid(s_(zeile), a, 1)
                    a += 1
                Loop

                ' Same parse for the frequency line, into slot 2. Since j1 > 0 here, the test j1
                ' >= 2 selects the same cases as j1 <> 1 above.
                If j1 >= 2 Then   'zumindest erste Variantenwert auslesen
                    Dim c2 As Integer = a
                    string_ = ""
                    Do Until string_ = vbTab
                        string_ = Mid(s_(zeile), a, 1)
                        a += 1
                    Loop
                    H_ALK(j, 0 + 1, 2) = Str2Val(Mid(s_(zeile), c2, a - c2 - 1))

                    If j1 <> 2 Then
                        For i = 2 To j1 - 1
                            c2 = a
                            string_ = ""

                            Do Until string_ = vbTab
                                string_ = Mid(s_(zeile), a, 1)
                                a += 1
                            Loop

                            H_ALK(j, i - 1 + 1, 2) = Str2Val(Mid(s_(zeile), c2, a - c2 - 1))
                        Next
                    End If
                End If

                ' The last frequency, again read as up to 12 characters with no trailing tab.
                H_ALK(j, j1 - 1 + 1, 2) = Str2Val(Mid$(s_(zeile), a, 12))
            End If

        Next

    End Sub

    ''' <summary>
    ''' Fills H_T_RDO with one row per class from Verteilung_T_RDO.HRD. It fills H_T_ncT with a
    ''' block of temperature rows per class from Verteilung_T_ncT.HNC. An open error on either file
    ''' returns before the parameter loaders run.
    ''' </summary>
    Public Shared Sub KuV_Verteilung_TOF_einlesen()

        Dim s_() As String = New String(1) {}

        Dim string_ As String

        Dim zeile As Long

        Dim i As Integer
        Dim j As Integer
        Dim j1 As Integer
        Dim anz_ncT_klassen As Integer
        Dim anz_tof As Integer

        Dim err As Integer = 0
        Dim dateiNr As Long

        Dim Ladepfad As String = Prog_Projekt_Pfad & "Verkehr\Verteilung_T_RDO.HRD"

        OpenFileFI(Ladepfad, dateiNr, s_, err)

        If err > 0 Then
            Exit Sub
        End If

        '---RDO09---
        'Protokoll und VarUmschlüsselung einlesen
        anz_ncT_klassen = CInt(Str2Val(Mid$(s_(6), 8, 5)))

        ' Columns 1..13 hold a row's 13 numbers, column 14 its label and column 0 the fixed value
        ' count 13.
        ReDim H_T_RDO(anz_ncT_klassen, 14)

        H_T_RDO(0, 0) = anz_ncT_klassen

        For j = 1 To anz_ncT_klassen
            string_ = ""

            zeile = 7 + j
            i = 1

            Do Until string_ = vbTab
                string_ = Mid$(s_(zeile), i, 1)
                i += 1
            Loop

            ' i - 2 removes the tab and the extra step past it, leaving only the label text.
            H_T_RDO(j, 13 + 1) = Mid$(s_(zeile), 1, i - 2)

            H_T_RDO(j, 0) = 13

            For j1 = 1 To 12

                Dim j1_ As Integer = i

                string_ = ""
                Do Until string_ = vbTab
                    string_ = Mid$(s_(zeile), i, 1)
                    i += 1
                Loop

                H_T_RDO(j, j1) = Str2Val(Mid$(s_(zeile), j1_, i - j1_ - 1))
            Next

            ' The 13th field has no trailing tab; up to 10 characters are read.
            H_T_RDO(j, 12 + 1) = Str2Val(Mid$(s_(zeile), i, 10))

        Next

        '---ncT---
        Ladepfad = Prog_Projekt_Pfad & "Verkehr\Verteilung_T_ncT.HNC"

        err = 0

        OpenFileFI(Ladepfad, dateiNr, s_, err)

        If err > 0 Then
            Exit Sub
        End If

        ' 'Anzahl ncT's: ' is 14 characters and 'max.Anzahl TOF:  ' is 17. This gives columns 15
        ' and 18, matching KuV_Verteilung_TOF_speichern.
        anz_ncT_klassen = CInt(Str2Val(Mid$(s_(4), 15, 5)))

        anz_tof = CInt(Str2Val(Mid$(s_(5), 18, 5)))
        ' Indexed as (class, column, row). Column 0 of row i is its temperature and columns 1..12
        ' the twelve shares. In row 0, (j,0,0) is the name and (j,1,0) the row count.
        ReDim H_T_ncT(anz_ncT_klassen, 12, anz_tof)

        H_T_ncT(0, 0, 0) = anz_ncT_klassen

        ' zeile is the running line. Each class adds 3 to reach its name line, skipping a
        ' separator and the 'Nr.:' line. It then adds 1 to reach the count and 2 to pass the
        ' separator and column header, then 1 per data row. For the first class: name on 8, count
        ' on 9, header on 11, data from 12.
        zeile = 5

        For j = 1 To anz_ncT_klassen
            zeile += 3

            H_T_ncT(j, 0, 0) = Mid$(s_(zeile), 14, 30)

            zeile += 1

            j1 = CInt(Str2Val(Mid$(s_(zeile), 13, 5)))

            H_T_ncT(j, 1, 0) = j1

            zeile += 2

            ' The next class's position is derived from zeile, so the file must hold exactly as
            ' many data rows per class as its count states.
            For i = 1 To j1

                zeile += 1

                string_ = ""
                Dim j2 As Integer = 1

                Do Until string_ = vbTab
                    string_ = Mid$(s_(zeile), j2, 1)
                    j2 += 1
                Loop

                ' The first field is the temperature; j2 - 2 excludes the tab.
                H_T_ncT(j, 0, i) = Str2Val(Mid(s_(zeile), 1, j2 - 2))

                For j3 As Integer = 1 To 11
                    Dim j2a As Integer = j2

                    string_ = ""
                    Do Until string_ = vbTab
                        string_ = Mid$(s_(zeile), j2, 1)
                        j2 += 1
                    Loop

                    ' Shares are kept as fractions, so a file value of 25 becomes 0.25; the save
                    ' routine multiplies by 100 again.
                    H_T_ncT(j, j3, i) = Str2Val(Mid$(s_(zeile), j2a, j2 - j2a - 1)) / 100
                Next

                ' The twelfth share has no trailing tab and is read as up to 30 characters.
                H_T_ncT(j, 12, i) = Str2Val(Mid$(s_(zeile), j2, 30)) / 100
            Next
        Next

        'VerteilungenTOF-------------------
        KuV_nct_para_laden()            'Parameter zusätzliche nct-Verteilungen
        KuV_RDO09_para_laden()          'Parameter zusätzliche RDO-Verteilungen
        '----------------------------------

    End Sub

    '----------------------------------------------neue RDO-09 Verteilung--------------------------

    Public Shared Sub KuV_RDO09_para_laden()

        '--TDO berechnen--------------

        Dim s_() As String = New String(1) {}
        Dim string_ As String

        Dim Zeile As Double

        Dim Ladepfad As String = Prog_Projekt_Pfad & "Verkehr\Para_Temp_RDO.txt"
        Dim err As Integer = 0
        Dim dateiNr As Long

        Dim c1, c2 As Long
        Dim i As Integer

        OpenFileFI(Ladepfad, dateiNr, s_, err)

        If err > 0 Then
            Exit Sub
        End If

        string_ = ""

        Zeile = 5
        c1 = 1

        Do Until string_ = vbTab
            string_ = Mid(s_(Zeile), c1, 1)
            c1 += 1
        Loop

        For i = 1 To 12
            c2 = c1
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_RDO09_TG(i) = Str2Val(Mid(s_(Zeile), c2, c1 - c2 - 1))
        Next

        Para_RDO09_TG(13) = Str2Val(Mid(s_(Zeile), c1, 10))   ' Para_RDO09_TG(13)

    End Sub

    '--------------------------------neue ncT Verteilung-------------------------------

    Public Shared Sub KuV_nct_para_laden()

        '--ncT berechnen--------------

        Dim s_() As String = New String(1) {}
        Dim string_ As String
        Dim Zeile As Double
        Dim Ladepfad As String = Prog_Projekt_Pfad & "Verkehr\Para_ncT.txt"
        Dim err As Integer = 0
        Dim dateiNr As Long
        Dim c1, c2 As Double
        Dim i As Integer
        OpenFileFI(Ladepfad, dateiNr, s_, err)

        If err > 0 Then
            Exit Sub
        End If

        For i = 1 To 7
            string_ = ""
            Zeile = i + 4
            c1 = 1

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop

            ' Positions are held in Double variables, so CInt turns them into whole numbers for
            ' the Mid start and length.
            c2 = CInt(c1)
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(1, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))  'ersten Parameter auslesen

            c2 = CInt(c1)   'zweiter Parameter auslesen
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(2, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))  'zweiten Parameter auslesen

            c2 = CInt(c1)       'dritter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(3, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))  'dritten Parameter auslesen

            c2 = CInt(c1)        'vierter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(4, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))    'vierten Parameter auslesen

            c2 = CInt(c1)        'fünfter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(5, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))    'fünften Parameter auslesen

            c2 = CInt(c1)         'sechster Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(6, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))     'sechsten Parameter auslesen

            c2 = CInt(c1)         'siebenter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(7, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))     'siebenten Parameter auslesen

            c2 = CInt(c1)         'achter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(8, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))   'achten Parameter auslesen

            c2 = CInt(c1)           'neunter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(9, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))   'neunten Parameter auslesen

            c2 = CInt(c1)         'zehnter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(10, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))   'zehnten Parameter auslesen

            c2 = CInt(c1)           'elfter Parameter
            string_ = ""

            Do Until string_ = vbTab
                string_ = Mid(s_(Zeile), c1, 1)
                c1 += 1
            Loop
            Para_ncT_TG(11, i) = Str2Val(Mid(s_(Zeile), c2, CInt(c1 - c2 - 1)))   'elften Parameter auslesen

            Para_ncT_TG(12, i) = Str2Val(Mid(s_(Zeile), c1, 10))                   'letzten Parameter lesen
        Next

    End Sub

    Public Shared Sub KuV_Verteilung_ALK_speichern()
        Dim s_() As String = New String(1) {}

        Dim zeile As Integer
        Dim z As Object
        Dim i As Integer

        ' Example: with 2 classes, s_ runs to index 5 + 12 = 17, which is exactly the last line
        ' the loop fills.
        ReDim s_(5 + (6 * H_ALK(0, 0, 0)))

        Dim pfad As String

        'Protokoll--------------------------------------------
        zeile = 5
        s_(zeile - 4) = "-----------------------------------------------------------------------------------------------------------------"
        s_(zeile - 3) = "Häufigkeitsverteilung der Achslastkollektive"
        s_(zeile - 2) = "Anzahl: " & H_ALK(0, 0, 0)
        s_(zeile - 1) = "max. Anzahl AL-Klassen: " & H_ALK(0, 0, 1)
        s_(zeile - 0) = "-----------------------------------------------------------------------------------------------------------------"

        For i = 1 To H_ALK(0, 0, 0)

            zeile += 1

            s_(zeile) = "H_ALK_Nr.: " & i
            zeile += 1

            s_(zeile) = "Bezeichnung: " & H_ALK(i, 0, 0)
            zeile += 1

            s_(zeile) = "Anzahl ALK: " & H_ALK(i, 0, 1)
            zeile += 1

            ' Each row starts with its label, and values are appended after a tab, matching the
            ' reader's skip of the first field. With a count of 0 both rows hold only their
            ' labels.
            s_(zeile) = "ALK [t]"
            s_(zeile + 1) = "HVT"
            '---------------------------------------------------------------
            For z = 1 To H_ALK(i, 0, 1)

                s_(zeile) = s_(zeile) & vbTab & H_ALK(i, z, 1)
                s_(zeile + 1) = s_(zeile + 1) & vbTab & H_ALK(i, z, 2)

            Next

            ' Steps past the frequency row onto this class's separator line.
            zeile += 2
            s_(zeile) = "-----------------------------------------------------------------------------------------------------------------------------------------"

        Next

        'Ablageverzeichnis festlegen
        pfad = Prog_Projekt_Pfad & "Verkehr\Verteilung_ALK.HAL"

        Dim FileNum As Integer = FreeFile()
        ' OpenMode.Output replaces any existing file. Print adds no line break, hence the explicit
        ' CrLf on each line.
        FileOpen(FileNum, pfad, OpenMode.Output)
        For i = 1 To zeile
            Print(FileNum, s_(i) & ControlChars.CrLf)
        Next
        FileClose(FileNum)

    End Sub

    ''' <summary>
    ''' Writes H_T_ncT back to Verteilung_T_ncT.HNC: 6 header lines, then 19 lines per class. These
    ''' are number, name, row count, separator, column header, 13 data rows and separator. H_T_RDO
    ''' is not saved here.
    ''' </summary>
    Public Shared Sub KuV_Verteilung_TOF_speichern()
        Dim s_() As String = New String(1) {}

        Dim zeile As Long
        Dim i, z, z1 As Integer

        ReDim s_(6 + (H_T_ncT(0, 0, 0) * 19))

        Dim pfad As String

        zeile = 6

        'Protokoll--------------------------------------------
        s_(1) = "---------------------------------------------------------------------------------------------------------"
        s_(2) = "Häufigkeitsverteilung der Temperaturen nach ncT"
        s_(3) = "---------------------------------------------------------------------------------------------------------"
        s_(4) = "Anzahl ncT's: " & H_T_ncT(0, 0, 0)
        ' The header always states 13, and the loop below always writes 13 rows per class,
        ' whatever count (i,1,0) holds.
        s_(5) = "max.Anzahl TOF:  13"
        s_(6) = "---------------------------------------------------------------------------------------------------------"

        For i = 1 To H_T_ncT(0, 0, 0)
            zeile += 1
            s_(zeile) = "Nr.:  " & i
            zeile += 1
            s_(zeile) = "Bezeichnung: " & H_T_ncT(i, 0, 0)
            zeile += 1
            s_(zeile) = "Anzahl TOF:  " & H_T_ncT(i, 1, 0)
            zeile += 1
            s_(zeile) = "---------------------------------------------------------------------------------------------------------"
            zeile += 1
            s_(zeile) = "TOF[°C]" & vbTab & "ncT1" & vbTab & "ncT2" & vbTab & "ncT3" & vbTab & "ncT4" & vbTab & _
                        "ncT5" & vbTab & "ncT6" & vbTab & "ncT7" & vbTab & "ncT8" & vbTab & "ncT9" & vbTab & "ncT10" & vbTab & "ncT11" & vbTab & "ncT12"

            For z = 1 To 13
                zeile += 1
                s_(zeile) = H_T_ncT(i, 0, z)
                For z1 = 1 To 12
                    ' Shares are written back as percent, reversing the division by 100 done when
                    ' reading.
                    s_(zeile) = s_(zeile) & vbTab & H_T_ncT(i, z1, z) * 100
                Next
            Next

            zeile += 1
            s_(zeile) = "---------------------------------------------------------------------------------------------------------"

        Next

        'Ablageverzeichnis festlegen
        pfad = Prog_Projekt_Pfad & "Verkehr\Verteilung_T_ncT.HNC"

        Dim FileNum As Integer = FreeFile()
        FileOpen(FileNum, pfad, OpenMode.Output)
        For i = 1 To zeile
            Print(FileNum, s_(i) & ControlChars.CrLf)
        Next
        FileClose(FileNum)
    End Sub

#End Region


End Class
