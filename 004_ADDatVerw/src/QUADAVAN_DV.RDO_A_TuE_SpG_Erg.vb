' Two report writers turn calculation arrays into tab-separated text files under Prog_Projekt_Pfad
' + "RDO\<name>\". Each sizes a 1-based line array from the count kept in element (0,0) of its
' input array, fills a fixed header, appends the data rows with every entry ending in vbNewLine,
' then writes all lines through FreeFile, FileOpen, Print and FileClose. RDO_A_TuE_ausgeben writes
' per-layer T and E blocks to "<name>_TuE.ERG", and RDO_A_SpG_Erg_speichern writes one row per
' point to "<name>.SPG". Prog_Projekt_Pfad comes from the imported module and is joined without a
' separator, so it must end in one.
Imports AD_0.Mod_0

Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' Input arrays keep their counts at index (0,0): TOF_zuord(0,0) is the number of blocks and
    ''' Aufbau(0,0) the number of layers. Data rows start at index 1. Para_BerOpt(2) picks which
    ''' header lines each block gets.
    ''' </summary>
    Public Shared Sub RDO_A_TuE_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Daten_Ber_TuE(,,,) As Object, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prog_TOF_zuord(,) As Object, ByVal temp_Prog_Aufbau(,) As Object)

        'TemperaturEnergiefreisetzung für die Dimensionierung - Speicherort: ...\RDO\...

        'Variablendefinition -----------------------------------------------------------------------------------

        Dim i As Integer
        Dim j As Integer
        Dim tof_nr As Object
        Dim line_text(1) As String
        Dim zeile As Integer
        Dim temp_pfad As String
        Dim datei_nr As Integer

        'Daten je Schicht ausgeben --------------------------------------------------------------------
        '   -prüfen ob TOF RDO oder ob nur TOF
        '   -je TOF (Temperaturverlauf) oder RDO die T und E für die Schichten ausgeben (alle RDO)
        '-----------------------------------------------------------------------------------------------------

        'Text zusammenstellen-----------------------------------------------------------------------------------

        ReDim line_text(7 + temp_Prog_TOF_zuord(0, 0) * (7 + temp_Prog_Aufbau(0, 0)))

        'Kopf
        line_text(1) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        line_text(2) = "Ergebnisdatei - Zwischenwerte für T und E" + vbNewLine
        line_text(3) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        line_text(4) = "Berechnungsdatei :" + temp_Prog_RDO_RSO_Name + vbNewLine
        line_text(5) = "Anzahl BZ (nur TOF) :" & temp_Prog_TOF_zuord(0, 0) & vbNewLine
        line_text(6) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        ' The array was sized as 7 + blocks * (7 + layers), because each block needs at most 7 +
        ' layers lines: ID, two option lines, three rule and title lines, one per layer, and a
        ' closing rule. With 2 blocks and 3 layers the bound is 7 + 2 * 10 = 27, which is the last
        ' index zeile reaches.
        zeile = 7

        ' tof_nr is an Object, so the loop and the array indexing below use late binding on the
        ' count from TOF_zuord(0,0).
        For tof_nr = 1 To temp_Prog_TOF_zuord(0, 0) Step 1

            zeile = zeile + 1
            line_text(zeile) = "ID-Nr. (nur TOF): " & tof_nr & vbNewLine

            ' Option 1 reads columns 1 and 3 of TOF_zuord. Option 2 reads columns 1 and 2. Any
            ' other value leaves the block with only its ID line.
            If temp_Prog_Para_BerOpt(2) = 1 Then

                zeile = zeile + 1
                line_text(zeile) = "ncT: " & temp_Prog_TOF_zuord(tof_nr, 1) & vbNewLine

                zeile = zeile + 1
                line_text(zeile) = "TOF: " & temp_Prog_TOF_zuord(tof_nr, 3) & vbNewLine

            End If

            If temp_Prog_Para_BerOpt(2) = 2 Then

                zeile = zeile + 1
                line_text(zeile) = "RDO 09: " & temp_Prog_TOF_zuord(tof_nr, 1) & vbNewLine

                zeile = zeile + 1
                line_text(zeile) = "TOF: " & temp_Prog_TOF_zuord(tof_nr, 2) & vbNewLine

            End If


            zeile = zeile + 1
            line_text(zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
            zeile = zeile + 1
            line_text(zeile) = "Schicht.-Nr." + vbTab + "Kennung" + vbTab + "S.-Dicke" + vbTab + "Summe Dicke" + vbTab + "T [°C]" + vbTab + "E [N/mm²]" + vbNewLine
            zeile = zeile + 1
            line_text(zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

            For j = 1 To temp_Prog_Aufbau(0, 0)

                zeile = zeile + 1
                ' Columns 3, 4 and 5 of the layer setup fill the Kennung, thickness and summed
                ' thickness columns of the title row. The line is left open so the next statement
                ' can append T and E.
                line_text(zeile) = CStr(j) + vbTab & temp_Prog_Aufbau(j, 3) & vbTab & temp_Prog_Aufbau(j, 4) & vbTab & temp_Prog_Aufbau(j, 5)
                ' The first index of Daten_Ber_TuE is fixed at 1. The fourth index picks T (1) or
                ' E (2) for this block and layer.
                line_text(zeile) = line_text(zeile) + vbTab & temp_Prog_Daten_Ber_TuE(1, tof_nr, j, 1) & vbTab & temp_Prog_Daten_Ber_TuE(1, tof_nr, j, 2) & vbNewLine

            Next

            zeile = zeile + 1
            line_text(zeile) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        Next tof_nr

        'File erzeugen-----------------------------------------------------------------------------------

        'Pfad und Datei-Namen festelgen
        temp_pfad = Prog_Projekt_Pfad + "RDO\" + temp_Prog_RDO_RSO_Name + "\"

        'File erzeugen und öffnen
        datei_nr = FreeFile()
        ' OpenMode.Output replaces any existing file of that name. The RDO subfolder is not
        ' created here, so it must already exist.
        FileOpen(datei_nr, temp_pfad + temp_Prog_RDO_RSO_Name + "_TuE.ERG", OpenMode.Output)

        'Text in gewähltes File schreiben 
        For i = 1 To zeile Step 1
            ' Print adds no line break of its own, so the vbNewLine stored in each entry ends the
            ' line. Entries left unset print nothing.
            Print(datei_nr, line_text(i))
        Next i

        FileClose(datei_nr)


    End Sub

    ''' <summary>
    ''' SpG_Erg(0,0) holds the number of rows, and rows 1 to that count each supply columns 1 to 8
    ''' in the order of the title line.
    ''' </summary>
    Public Shared Sub RDO_A_SpG_Erg_speichern(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_SpG_Erg(,) As Object, ByVal temp_T_Grad As Integer, ByVal temp_TOF As Double)

        'Spurrinnengefährdung für Dimensionierung - Speicherort: ...\RDO\...

        'Variablendefinition -----------------------------------------------------------------------------------

        Dim i As Integer
        Dim line_text(1) As String
        Dim zeile As Integer
        Dim temp_pfad As String
        Dim datei_nr As Integer

        'Text zusammenstellen-----------------------------------------------------------------------------------

        ReDim line_text(8 + temp_Prog_SpG_Erg(0, 0))

        'Kopf
        line_text(1) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        line_text(2) = "Spurrinnengefährdung für Dimensionierung: " + temp_Prog_RDO_RSO_Name + vbNewLine
        ' CStr formats the Double TOF with the current culture settings, so the decimal separator
        ' in the file follows the system locale.
        line_text(3) = "Temperaturgradient: " + CStr(temp_T_Grad) + vbNewLine
        line_text(4) = "TOF [°C]: " + CStr(temp_TOF) + vbNewLine
        line_text(5) = "Anzahl BerP: " & temp_Prog_SpG_Erg(0, 0) & vbNewLine
        line_text(6) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        line_text(7) = "Schicht.-Nr." + vbTab + "Mat.-Zuord." + vbTab + "Kennung" + vbTab + "T [°C]" + vbTab + "E-Modul [N/mm²]" + vbTab + "sig_1 [N/mm²]" + vbTab + "sig_2 [N/mm²]" + vbTab + "sig_dev [N/mm²]" + vbNewLine
        line_text(8) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Eight header lines fill indexes 1 to 8, and the array was sized 8 + rows. With 5 rows
        ' the data go to indexes 9 to 13, exactly filling the array.
        zeile = 8

        Dim temp_line_text As String

        For i = 1 To temp_Prog_SpG_Erg(0, 0) Step 1

            ' The first column goes through CStr so the string starts typed. The later columns are
            ' turned into text by the & operator.
            temp_line_text = CStr(temp_Prog_SpG_Erg(i, 1))
            temp_line_text = temp_line_text + vbTab & temp_Prog_SpG_Erg(i, 2)
            temp_line_text = temp_line_text + vbTab & temp_Prog_SpG_Erg(i, 3)
            temp_line_text = temp_line_text + vbTab & temp_Prog_SpG_Erg(i, 4)
            temp_line_text = temp_line_text + vbTab & temp_Prog_SpG_Erg(i, 5)
            temp_line_text = temp_line_text + vbTab & temp_Prog_SpG_Erg(i, 6)
            temp_line_text = temp_line_text + vbTab & temp_Prog_SpG_Erg(i, 7)
            temp_line_text = temp_line_text + vbTab & temp_Prog_SpG_Erg(i, 8) & vbNewLine

            zeile = zeile + 1
            line_text(zeile) = temp_line_text

        Next

        'File erzeugen-----------------------------------------------------------------------------------

        'Pfad und Datei-Namen festelgen
        temp_pfad = Prog_Projekt_Pfad + "RDO\" + temp_Prog_RDO_RSO_Name + "\"

        'File erzeugen und öffnen
        datei_nr = FreeFile()
        ' The same folder as the TuE file is used, and the extension ".SPG" tells the two reports
        ' apart. An existing file is overwritten.
        FileOpen(datei_nr, temp_pfad + temp_Prog_RDO_RSO_Name + ".SPG", OpenMode.Output)

        'Text in gewähltes File schreiben 
        For i = 1 To zeile Step 1
            Print(datei_nr, line_text(i))
        Next i

        FileClose(datei_nr)


    End Sub


End Class
