' Writes and reads the fixed-width text files of a cross-section model, all kept under the project
' path in "RDO\<name>\": element and node lists, module data, per-node values per load case,
' per-item values per load case, and yearly fatigue status per node. Each reader loads the whole
' file into a line array through OpenFileFI and continues only when the error code is zero or
' below. It then takes the counts from header lines at fixed character positions, sizes the ByRef
' output array and walks the data lines with a running line index that steps over separator
' blocks. Each writer builds the same header and line layout in a string array and prints it in
' one pass. Counts travel in index 0 of the arrays, so writer and reader of one file type must
' agree on both column positions and line offsets.
Imports AD_0.Prog_Info
Imports AD_0.Tab_Files
Imports AD_0.DXF_Datei_erzeugen
Imports AD_0.MathFunc1
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_0.Variablen_Files
Imports AD_0.Unterbaugruppen_SubD
Imports AD_0.Mod_1
Imports QUADAVAN.Variable_RDO_DV
Imports SELMEVO.Variable_VArb
Imports AD_1.VB_Tools
Imports AD_1.Toolbox
Imports System.Windows.Forms.DataVisualization
Imports AD_Grafik.Result_Graph_PP

Partial Public Class QUADAVAN_DV

#Region "Querschnitte------------------------------------------------------------------------------"

    ''' <summary>
    ''' Fills a 2-row array from the "_QV.SPE" file: row 0 holds the module count, three header
    ''' fields and one numeric field; row 1 holds a flag in column 0 and one value per module.
    ''' </summary>
    Public Shared Sub RDO_A_Q_QV_einlesen(temp_Name As String, ByRef temp_RDO_Q_Gen_QV(,) As Object, ByRef temp_error As Integer)

        Dim i As Long

        Dim VZ(1) As String

        Dim temp_Datei_rso_RDO As String

        temp_Datei_rso_RDO = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_QV.SPE"

        temp_error = 0
        Call OpenFileFI(temp_Datei_rso_RDO, i, VZ, temp_error)

        If temp_error <= 0 Then

            Dim Mod_nr As String
            Dim Modul_anz As Integer

            Mod_nr = Mid(VZ(5), 17, 10)
            Modul_anz = CInt(Mod_nr)

            ' Row 0 uses columns 0 to 4, so the second dimension never drops below 4; for example
            ' 3 modules gives ReDim (1, 4) with flag 1, while 6 modules gives ReDim (1, 6). Column
            ' 0 of row 1 is 1 only for more than one module.
            If Modul_anz > 1 Then
                ReDim temp_RDO_Q_Gen_QV(1, Math.Max(Modul_anz, 4))
                temp_RDO_Q_Gen_QV(1, 0) = 1
            Else
                ReDim temp_RDO_Q_Gen_QV(1, 4)
                temp_RDO_Q_Gen_QV(1, 0) = 0
            End If

            temp_RDO_Q_Gen_QV(0, 0) = Modul_anz
            temp_RDO_Q_Gen_QV(0, 1) = Mid(VZ(6), 17, 10)
            temp_RDO_Q_Gen_QV(0, 2) = Mid(VZ(7), 17, 10)
            temp_RDO_Q_Gen_QV(0, 3) = Mid(VZ(8), 17, 10)
            temp_RDO_Q_Gen_QV(0, 4) = Str2Val(Mid(VZ(9), 17, 12))    'Geometrie parallel
            Dim j As Integer = 11
            For k = 1 To Modul_anz
                j = j + 1
                temp_RDO_Q_Gen_QV(1, k) = Str2Val(Mid(VZ(j), 13, 10))
            Next
        End If

    End Sub


    ''' <summary>
    ''' Writes the element table to "&lt;name&gt;.SPE" with a 7-line header followed by one line per
    ''' element, in the column order read back by RDO_Q_Mod_ElementListe_einlesen. Row 0, column 0
    ''' gives the element count.
    ''' </summary>
    Public Shared Sub RDO_A_Q_Mod_ElementListe_speichern(temp_Name As String, temp_ElNrZuord(,) As Integer)
        Dim VZ(1) As String
        ReDim VZ(6 + temp_ElNrZuord(0, 0) + 1)
        VZ(1) = "####################################################################" & vbNewLine
        VZ(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbNewLine
        VZ(3) = "####################################################################" & vbNewLine
        VZ(4) = "Anzahl Elemente: " & temp_ElNrZuord(0, 0) & vbNewLine
        VZ(5) = "####################################################################" & vbNewLine
        VZ(6) = "|El.-Nr.   |Sub.S.-Nr.| Kn.-Nr.1 | Kn.-Nr.2 | Kn.-Nr.3 | Kn.-Nr.4 | " & vbNewLine
        VZ(7) = "####################################################################" & vbNewLine

        Dim l As Integer = 7
        For k = 1 To temp_ElNrZuord(0, 0)
            l = l + 1
            VZ(l) = "|"
            ' Each cell is a 10-space string with the value inserted after the first space and cut
            ' back to 10 characters; k = 12 gives " 12       ". Values longer than 9 characters
            ' are truncated, and the leading space is why the reader starts each column one
            ' character after the cell start.
            Dim temp_text As String = "          "
            temp_text = temp_text.Insert(1, CStr(k))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            ' The cell after the running number holds column 5, followed by columns 1 to 4; the
            ' reader maps them back the same way.
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(k, 5))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(k, 1))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(k, 2))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(k, 3))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_ElNrZuord(k, 4))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|" & vbNewLine
        Next

        Dim Datei_RDO_Querschnitt As String
        Datei_RDO_Querschnitt = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\"

        Dim Dateinummer As Integer
        Dateinummer = FreeFile()
        ' OpenMode.Output replaces any existing file of that name.
        FileOpen(Dateinummer, Datei_RDO_Querschnitt & temp_Name & ".SPE", OpenMode.Output)

        ' Print adds no line break of its own, so each line relies on the vbNewLine already
        ' appended to its string.
        For k = 1 To l
            Print(Dateinummer, VZ(k))
        Next

        FileClose(Dateinummer)


    End Sub


    ''' <summary>
    ''' Rebuilds the element table from "&lt;name&gt;.SPE": row 0, column 0 gets the count, and rows
    ''' 1..count get columns 1 to 5.
    ''' </summary>
    Public Shared Sub RDO_Q_Mod_ElementListe_einlesen(ByVal temp_Name As String, ByRef temp_ElNrZuord(,) As Integer, ByRef temp_error As Integer)

        Dim i As Long
        Dim k As Integer
        Dim j As Long
        Dim VZ(1) As String

        Dim temp_Datei_SPE As String
        temp_Datei_SPE = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & ".SPE"

        temp_error = 0
        Call OpenFileFI(temp_Datei_SPE, j, VZ, temp_error)

        If temp_error <= 0 Then

            Dim El_Anz As Long

            ' "Anzahl Elemente: " is 17 characters long, so the count starts at character 18.
            El_Anz = CLng(Mid(VZ(4), 18, 10))

            ReDim temp_ElNrZuord(CInt(El_Anz), 5)
            temp_ElNrZuord(0, 0) = CInt(El_Anz)

            i = 7

            ' Cells are 11 characters wide including the pipe, so values are read at 14, 25, 36,
            ' 47 and 58, each 9 characters long. The running number in the first cell is not read;
            ' row n follows line order.
            For n As Double = 1 To CDbl(El_Anz)
                i = i + 1
                'El ANr
                k = CInt(Mid(VZ(i), 14, 9))
                temp_ElNrZuord(n, 5) = k

                'Knoten 1
                k = CInt(Mid(VZ(i), 25, 9))
                temp_ElNrZuord(n, 1) = k

                'Knoten 2
                k = CInt(Mid(VZ(i), 36, 9))
                temp_ElNrZuord(n, 2) = k

                'Knoten 3
                k = CInt(Mid(VZ(i), 47, 9))
                temp_ElNrZuord(n, 3) = k

                'Knoten 4
                k = CInt(Mid(VZ(i), 58, 9))
                temp_ElNrZuord(n, 4) = k
            Next

        End If


    End Sub


    ''' <summary>
    ''' Writes the node table to "&lt;name&gt;.SPK" with the same header and cell layout as the
    ''' element writer but three value columns, taken from columns 1 to 3 of each row.
    ''' </summary>
    Public Shared Sub RDO_A_Q_Mod_KnotenListe_speichern(temp_Name As String, temp_KoordKn(,) As Integer)
        Dim VZ(1) As String
        ReDim VZ(6 + temp_KoordKn(0, 0) + 1)
        VZ(1) = "####################################################################" & vbNewLine
        VZ(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbNewLine
        VZ(3) = "####################################################################" & vbNewLine
        ' "Anzahl Knoten: " is 15 characters long, so the reader takes the count from character
        ' 16.
        VZ(4) = "Anzahl Knoten: " & temp_KoordKn(0, 0) & vbNewLine
        VZ(5) = "####################################################################" & vbNewLine
        VZ(6) = "|Kn.-Nr.   |Koord. x  |Koord. z  |SubS-Nr   |" & vbNewLine
        VZ(7) = "####################################################################" & vbNewLine

        Dim l As Integer = 7
        For k = 1 To temp_KoordKn(0, 0)
            l = l + 1
            VZ(l) = "|"
            Dim temp_text As String = "          "
            temp_text = temp_text.Insert(1, CStr(k))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_KoordKn(k, 1))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_KoordKn(k, 2))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|"
            temp_text = "          "
            temp_text = temp_text.Insert(1, Str2ValStr_Komma(CStr(temp_KoordKn(k, 3))))
            VZ(l) = VZ(l) & Mid(temp_text, 1, 10) & "|" & vbNewLine
        Next

        Dim Datei_RDO_Querschnitt As String
        Datei_RDO_Querschnitt = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\"

        Dim Dateinummer As Integer
        Dateinummer = FreeFile()
        FileOpen(Dateinummer, Datei_RDO_Querschnitt & temp_Name & ".SPK", OpenMode.Output)

        For k = 1 To l
            Print(Dateinummer, VZ(k))
        Next

        FileClose(Dateinummer)


    End Sub


    Public Shared Sub RDO_Q_Mod_KnotenListe_einlesen(ByVal temp_Name As String, ByRef temp_KoordKn(,) As Integer, ByRef temp_error As Integer)

        Dim i As Long
        Dim k As Integer
        Dim j As Long
        Dim VZ(1) As String

        Dim temp_Datei_SPK As String
        temp_Datei_SPK = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & ".SPK"

        temp_error = 0
        Call OpenFileFI(temp_Datei_SPK, j, VZ, temp_error)

        If temp_error <= 0 Then

            Dim Kn_Anz As Long

            Kn_Anz = CLng(Mid(VZ(4), 16, 10))

            ReDim temp_KoordKn(CInt(Kn_Anz), 3)
            temp_KoordKn(0, 0) = CInt(Kn_Anz)

            i = 7

            For n As Double = 1 To CDbl(Kn_Anz)
                i = i + 1
                'Knoten NR
                k = CInt(Mid(VZ(i), 14, 9))
                temp_KoordKn(n, 1) = k

                'Koord x
                k = CInt(Mid(VZ(i), 25, 9))
                temp_KoordKn(n, 2) = k

                'Koord z
                k = CInt(Mid(VZ(i), 36, 9))
                temp_KoordKn(n, 3) = k

            Next


        End If


    End Sub

#End Region

#Region "RDO auswerten----------------------------------------------------------------------------"

    ''' <summary>
    ''' Reads "_Beansp.SPK" into a 3-D array indexed by node, load case and value number 1 to 18;
    ''' the node count and load case count are stored in (0, 0, 0) and (0, 0, 1).
    ''' </summary>
    Public Shared Sub RDO_A_Q_Beanspruch_10t_einlesen(temp_Name As String, ByRef temp_Daten_Ber_10t(,,) As Object, ByRef temp_Error As Integer)

        Dim i As Long
        Dim j As Long
        Dim VZ(1) As String

        Dim temp_Datei_SPK As String
        temp_Datei_SPK = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_Beansp.SPK"

        temp_Error = 0
        Call OpenFileFI(temp_Datei_SPK, j, VZ, temp_Error)

        If temp_Error <= 0 Then

            Dim Kn_Anz As Long
            Dim Lastfall_Anz As Integer

            Kn_Anz = CLng(Mid(VZ(4), 16, 10))
            Lastfall_Anz = CInt(Mid(VZ(5), 28, 10))


            ReDim temp_Daten_Ber_10t(CInt(Kn_Anz), Lastfall_Anz, 18)
            temp_Daten_Ber_10t(0, 0, 0) = Kn_Anz
            temp_Daten_Ber_10t(0, 0, 1) = Lastfall_Anz

            i = 7

            Dim wert As Double

            For l As Double = 1 To CDbl(Lastfall_Anz)
                i = i + 3

                For n As Long = 1 To Kn_Anz
                    i = i + 1

                    ' Value c is read at character 13 + 11 * (c - 1), 10 characters wide; value 18
                    ' therefore starts at character 200.
                    wert = Str2Val(Mid(VZ(i), 13, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 1) = wert
                    wert = Str2Val(Mid(VZ(i), 24, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 2) = wert
                    wert = Str2Val(Mid(VZ(i), 35, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 3) = wert
                    wert = Str2Val(Mid(VZ(i), 46, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 4) = wert
                    wert = Str2Val(Mid(VZ(i), 57, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 5) = wert
                    wert = Str2Val(Mid(VZ(i), 68, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 6) = wert
                    wert = Str2Val(Mid(VZ(i), 79, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 7) = wert
                    wert = Str2Val(Mid(VZ(i), 90, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 8) = wert
                    wert = Str2Val(Mid(VZ(i), 101, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 9) = wert
                    wert = Str2Val(Mid(VZ(i), 112, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 10) = wert
                    wert = Str2Val(Mid(VZ(i), 123, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 11) = wert
                    wert = Str2Val(Mid(VZ(i), 134, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 12) = wert
                    wert = Str2Val(Mid(VZ(i), 145, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 13) = wert
                    wert = Str2Val(Mid(VZ(i), 156, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 14) = wert
                    wert = Str2Val(Mid(VZ(i), 167, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 15) = wert
                    wert = Str2Val(Mid(VZ(i), 178, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 16) = wert
                    wert = Str2Val(Mid(VZ(i), 189, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 17) = wert
                    wert = Str2Val(Mid(VZ(i), 200, 10))
                    temp_Daten_Ber_10t(n, CInt(l), 18) = wert
                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Reads "_T.SPK" into an array indexed by item and load case, using the same block structure
    ''' as the node value reader but only one value per line.
    ''' </summary>
    Public Shared Sub RDO_A_Q_T_einlesen(ByVal temp_Name As String, ByRef temp_Daten_T(,) As Object, ByVal temp_TOF_zuord(,) As Object, ByRef temp_Error As Integer)

        Dim i As Long
        Dim j As Long
        Dim VZ(1) As String

        Dim temp_Datei_SPK As String
        temp_Datei_SPK = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_T.SPK"

        temp_Error = 0
        Call OpenFileFI(temp_Datei_SPK, j, VZ, temp_Error)

        If temp_Error <= 0 Then

            Dim T_Anz As Integer
            Dim Lastfall_Anz As Integer

            T_Anz = CInt(Mid(VZ(4), 22, 5))
            Lastfall_Anz = CInt(Mid(VZ(5), 28, 5))


            ReDim temp_Daten_T(T_Anz, Lastfall_Anz)
            temp_Daten_T(0, 0) = T_Anz

            i = 7

            Dim k_x As Double

            For l As Integer = 1 To Lastfall_Anz
                i = i + 3

                For n As Integer = 1 To T_Anz
                    i = i + 1

                    ' CDbl parses with the current culture, unlike the Str2Val calls used by the
                    ' other readers.
                    k_x = CDbl(Mid(VZ(i), 13, 10))

                    temp_Daten_T(n, l) = k_x

                Next
            Next

        End If

    End Sub

    ''' <summary>
    ''' Writes the fatigue status per node and year to an ".ERG" file, in the form that
    ''' RDO_A_Q_Erg_einlesen reads back with the same index.
    ''' </summary>
    Public Shared Sub RDO_A_Q_Erg_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_Para_RDO_RSO() As Object, temp_KoordKn(,) As Integer, temp_Prog_Para_BerOpt() As Object, temp_Prog_RDO_Erg(,,) As Double, temp_index As Integer)

        Dim i As Long
        Dim schreibzeiger As Long

        Dim VZ(1) As String
        Dim Jahresbereich_temp As Integer
        ' The number of years comes from slot 6 of the parameter array and sets how many lines
        ' each node block gets.
        Jahresbereich_temp = temp_Prog_Para_RDO_RSO(6)
        Dim n As String
        Dim temp_KnAnz As Integer
        temp_KnAnz = temp_KoordKn(0, 0)
        ' Each node block needs 5 + years lines (4 header lines, the year lines and a closing
        ' separator) after the 5 file header lines; 2 nodes and 10 years give an upper index of
        ' 35.
        ReDim VZ(5 + temp_KoordKn(0, 0) * (5 + Jahresbereich_temp))

        VZ(1) = "####################################################################" & vbNewLine
        VZ(2) = "Bezeichnung für Querschnittsmodell: " & temp_Prog_RDO_RSO_Name & vbNewLine
        VZ(3) = "####################################################################" & vbNewLine
        VZ(4) = "Anzahl Knoten: " & temp_KnAnz & vbNewLine
        VZ(5) = "####################################################################" & vbNewLine

        i = 5
        For k As Integer = 1 To temp_KoordKn(0, 0)
            i = i + 1
            VZ(i) = "Knotennummer: " & k & vbNewLine
            i += 1
            VZ(i) = "####################################################################" & vbNewLine
            i += 1
            VZ(i) = "Jahre" & vbTab & "Ermüdungsstatus" & vbNewLine
            i += 1
            VZ(i) = "####################################################################" & vbNewLine

            For l As Long = 1 To Jahresbereich_temp
                i += 1
                VZ(i) = l & vbTab
                ' Each year line is the year number, a tab and column 2 of the result rounded to 2
                ' decimals; Math.Round uses banker's rounding by default, so the file holds
                ' rounded values.
                VZ(i) = VZ(i) & Math.Round(temp_Prog_RDO_Erg(l, k, 2), 2) & vbNewLine

            Next
            i += 1
            VZ(i) = "####################################################################" & vbNewLine

        Next

        '3. Datei schreiben

        Dim Temp_Dateinr As Integer
        Temp_Dateinr = FreeFile()
        n = Prog_Projekt_Pfad & "RDO\" & temp_Prog_RDO_RSO_Name & "\"
        ' Index 1 selects "_ErmStatus.ERG" and index 2 selects "_ErmStatus_QV.ERG"; the reader
        ' uses the same mapping.
        If temp_index = 1 Then
            FileOpen(Temp_Dateinr, n & temp_Prog_RDO_RSO_Name & "_ErmStatus.ERG", OpenMode.Output)
        ElseIf temp_index = 2 Then
            FileOpen(Temp_Dateinr, n & temp_Prog_RDO_RSO_Name & "_ErmStatus_QV.ERG", OpenMode.Output)
        End If


        For schreibzeiger = 1 To i
            Print(Temp_Dateinr, VZ(schreibzeiger))
        Next

        FileClose(Temp_Dateinr)


    End Sub

    ''' <summary>
    ''' Loads a fatigue status file written by RDO_A_Q_Erg_ausgeben into an array indexed by year,
    ''' node and column, with the year in column 1 and the status in column 2.
    ''' </summary>
    Public Shared Sub RDO_A_Q_Erg_einlesen(temp_Name As String, temp_Prog_Para_RDO_RSO() As Object, temp_KoordKn(,) As Integer, temp_Prog_Para_BerOpt() As Object, ByRef temp_Prog_RDO_Erg(,,) As Double, ByRef temp_Error As Integer, temp_index As Integer)

        Dim i As Long
        Dim j As Long

        Dim temp_Datei As String
        If temp_index = 1 Then
            temp_Datei = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_ErmStatus.ERG"
        ElseIf temp_index = 2 Then
            temp_Datei = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_ErmStatus_QV.ERG"
        End If

        Dim VZ(1) As String

        temp_Error = 0
        Call OpenFileFI(temp_Datei, j, VZ, temp_Error)

        Dim temp_String As String
        Dim temp_Kn_anz As Integer
        Dim temp_zahl0 As Double
        Dim temp_zahl1 As Integer
        Dim Jahresbereich_temp As Integer

        Dim zeiger As Integer

        If temp_Error <= 0 Then
            temp_Kn_anz = CInt(Mid(VZ(4), 16, 5))

            ' The year count is taken from the parameters, not from the file, so it must match the
            ' value used when the file was written.
            Jahresbereich_temp = temp_Prog_Para_RDO_RSO(6)

            ReDim temp_Prog_RDO_Erg(Jahresbereich_temp, temp_Kn_anz, 2) 'EM_STatus, Jahre, knoten

            temp_Prog_RDO_Erg(0, 0, 0) = Jahresbereich_temp

            i = 4


            For k As Integer = 1 To temp_Kn_anz
                i = i + 5
                For l As Integer = 1 To Jahresbereich_temp
                    i = i + 1

                    temp_String = ""
                    zeiger = 1
                    ' Each year line is expected to contain a tab; the scan stops one character
                    ' past it. For "3<tab>0.45" the tab is character 2, so zeiger ends at 3, the
                    ' year is character 1 and the status starts at character 3.
                    Do Until temp_String = vbTab
                        temp_String = Mid(VZ(i), zeiger, 1)
                        zeiger = zeiger + 1
                    Loop

                    temp_zahl1 = Str2Val(Mid(VZ(i), 1, zeiger - 2))
                    temp_Prog_RDO_Erg(l, k, 1) = temp_zahl1

                    ' Up to 20 characters after the tab are read as the status value.
                    temp_zahl0 = Str2Val(Mid(VZ(i), zeiger, 20))
                    temp_Prog_RDO_Erg(l, k, 2) = temp_zahl0

                Next

            Next

        End If



    End Sub


#End Region

End Class
