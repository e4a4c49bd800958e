' Writes the stress and result data of an RDO dimensioning run to tab-separated text files under
' the project path's RDO folder, in a subfolder named after the run. Each public method builds its
' output in a string array from index 1 upward, where every entry ends in vbNewLine. It then opens
' a free file number in Output mode and writes the entries with Print, which adds no line break of
' its own. The stress dumps read the counts of load cases and calculation points from index 0 of
' their input arrays, so those slots must be filled before any call. The result method writes one
' file per calculation point.
Imports AD_0

Partial Public Class QUADAVAN_DV


    ''' <summary>
    ''' Writes 8 header entries and then one row of 20 columns per load case and calculation point.
    ''' temp_HGT chooses the source: 0 writes temp_Prog_Daten_Ber to &lt;name&gt;_BE.BER, and 1
    ''' writes temp_Prog_Daten_Ber_HGT to &lt;name&gt;_BE_HGT.BER. Any other value builds the header
    ''' and writes no file.
    ''' </summary>
    Public Shared Sub RDO_A_Beansp_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_BerPunkte(,) As Object, temp_Prog_Daten_Ber(,,) As Object, temp_Prog_Daten_Ber_HGT(,,) As Object, temp_Prog_Para_BerOpt() As Object, temp_HGT As Integer)

        Dim Liste_Ber(1) As String
        ' Sized so the last data row fits exactly: 8 header entries plus one per load case and
        ' point. For example, 3 load cases and 4 points fill rows 9 to 20 against an upper bound
        ' of 20; index 0 is never used.
        ReDim Liste_Ber(CLng(temp_Prog_BerPunkte(0, 0) * temp_Prog_Daten_Ber(0, 0, 0)) + 8)

        Liste_Ber(1) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Entry 2 is only set for tool status 1 or 2; any other status leaves it unassigned.
        If Prog_Tool_Status = 1 Then Liste_Ber(2) = "Berechnungsergebnisse für Dimensionierung: " + temp_Prog_RDO_RSO_Name + vbNewLine
        If Prog_Tool_Status = 2 Then Liste_Ber(2) = "Berechnungsergebnisse für Substanzbewertung: " + temp_Prog_RDO_RSO_Name + vbNewLine

        Liste_Ber(3) = "Anzahl BZ: " & temp_Prog_Daten_Ber(0, 0, 0) & vbNewLine
        Liste_Ber(4) = "Anzahl Berechnungspunkte: " & temp_Prog_BerPunkte(0, 0) & vbNewLine
        Liste_Ber(5) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & vbNewLine

        Liste_Ber(6) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

        ' The header matches the 20 data columns; only its second heading changes with option 2,
        ' where 1 gives ncT and 2 gives RDO.
        If temp_Prog_Para_BerOpt(2) = 1 Then Liste_Ber(7) = "ID" + vbTab + "ncT" + vbTab + "TOF" + vbTab + "ALK" + vbTab + "Schicht.-Nr." + vbTab + "Schichtdicke" + vbTab + "Mat.-Bez." + vbTab + "Temp." + vbTab + "x" + vbTab + "y" + vbTab + "z" + vbTab + "sig_rad" + vbTab + "sig_tan" + vbTab + "sig_vert" + vbTab + "s_rad" + vbTab + "s_tan" + vbTab + "s_vert" + vbTab + "eps_rad" + vbTab + "eps_tan" + vbTab + "eps_vert" + vbNewLine
        If temp_Prog_Para_BerOpt(2) = 2 Then Liste_Ber(7) = "ID" + vbTab + "RDO" + vbTab + "TOF" + vbTab + "ALK" + vbTab + "Schicht.-Nr." + vbTab + "Schichtdicke" + vbTab + "Mat.-Bez." + vbTab + "Temp." + vbTab + "x" + vbTab + "y" + vbTab + "z" + vbTab + "sig_rad" + vbTab + "sig_tan" + vbTab + "sig_vert" + vbTab + "s_rad" + vbTab + "s_tan" + vbTab + "s_vert" + vbTab + "eps_rad" + vbTab + "eps_tan" + vbTab + "eps_vert" + vbNewLine

        Liste_Ber(8) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Counts the last filled entry; the write loop below prints up to this counter, not up to
        ' the array bound.
        Dim ind_zaehl_Liste_Ber As Long = 8
        Dim ind_Anzahl_BZ As Long
        Dim ind_Anzahl_Pkt As Long
        Dim ind_Anzahl_Spalten_Ber As Long

        If temp_HGT = 0 Then

            ' Loop bounds come from the count slots (0,0,0) and (0,0), so the data sit at indices
            ' 1 and up in every dimension.
            For ind_Anzahl_BZ = 1 To temp_Prog_Daten_Ber(0, 0, 0)
                For ind_Anzahl_Pkt = 1 To temp_Prog_BerPunkte(0, 0)
                    ind_zaehl_Liste_Ber += 1
                    For ind_Anzahl_Spalten_Ber = 1 To 6
                        ' Entries are Nothing after ReDim, and concatenating onto Nothing starts
                        ' the row from an empty string.
                        Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber(ind_Anzahl_BZ, ind_Anzahl_Pkt, ind_Anzahl_Spalten_Ber)) + vbTab
                    Next
                    ' Column 7, under the Mat.-Bez. heading, is appended with & as it stands;
                    ' columns 1 to 6 and 8 to 20 go through Str2ValStr_Komma.
                    Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) & temp_Prog_Daten_Ber(ind_Anzahl_BZ, ind_Anzahl_Pkt, 7) & vbTab
                    For ind_Anzahl_Spalten_Ber = 8 To 19
                        Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber(ind_Anzahl_BZ, ind_Anzahl_Pkt, ind_Anzahl_Spalten_Ber)) + vbTab
                    Next
                    ' The last column closes the row with vbNewLine instead of a tab, since Print
                    ' writes no line break itself.
                    Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber(ind_Anzahl_BZ, ind_Anzahl_Pkt, 20)) + vbNewLine
                Next
            Next

            Dim temp_Ausgabe_Pfad As String

            temp_Ausgabe_Pfad = Prog_Projekt_Pfad + "RDO\" + temp_Prog_RDO_RSO_Name + "\"

            Dim temp_Ausgabe_Nummer_BER As Integer
            temp_Ausgabe_Nummer_BER = FreeFile()
            ' OpenMode.Output creates the file or overwrites an existing one; the RDO\<name>\
            ' folder must already exist for FileOpen to succeed.
            FileOpen(temp_Ausgabe_Nummer_BER, temp_Ausgabe_Pfad + temp_Prog_RDO_RSO_Name + "_BE.BER", OpenMode.Output)
            For ind_Anzahl_BZ = 1 To ind_zaehl_Liste_Ber
                Print(temp_Ausgabe_Nummer_BER, Liste_Ber(ind_Anzahl_BZ))
            Next
            FileClose(temp_Ausgabe_Nummer_BER)

        End If

        If temp_HGT = 1 Then


            ' Same row layout as the temp_HGT = 0 branch but read from temp_Prog_Daten_Ber_HGT.
            ' The loop counts still come from temp_Prog_Daten_Ber(0,0,0) and
            ' temp_Prog_BerPunkte(0,0), so the HGT array must hold at least that many load cases
            ' and points.
            For ind_Anzahl_BZ = 1 To temp_Prog_Daten_Ber(0, 0, 0)
                For ind_Anzahl_Pkt = 1 To temp_Prog_BerPunkte(0, 0)
                    ind_zaehl_Liste_Ber += 1
                    For ind_Anzahl_Spalten_Ber = 1 To 6
                        Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber_HGT(ind_Anzahl_BZ, ind_Anzahl_Pkt, ind_Anzahl_Spalten_Ber)) + vbTab
                    Next
                    Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) & temp_Prog_Daten_Ber_HGT(ind_Anzahl_BZ, ind_Anzahl_Pkt, 7) & vbTab
                    For ind_Anzahl_Spalten_Ber = 8 To 19
                        Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber_HGT(ind_Anzahl_BZ, ind_Anzahl_Pkt, ind_Anzahl_Spalten_Ber)) + vbTab
                    Next
                    Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber_HGT(ind_Anzahl_BZ, ind_Anzahl_Pkt, 20)) + vbNewLine
                Next
            Next

            Dim temp_Ausgabe_Pfad As String

            temp_Ausgabe_Pfad = Prog_Projekt_Pfad + "RDO\" + temp_Prog_RDO_RSO_Name + "\"

            Dim temp_Ausgabe_Nummer_BER As Integer
            temp_Ausgabe_Nummer_BER = FreeFile()
            ' A separate file name, so the plain and HGT outputs of the same run do not overwrite
            ' each other.
            FileOpen(temp_Ausgabe_Nummer_BER, temp_Ausgabe_Pfad + temp_Prog_RDO_RSO_Name + "_BE_HGT.BER", OpenMode.Output)
            For ind_Anzahl_BZ = 1 To ind_zaehl_Liste_Ber
                Print(temp_Ausgabe_Nummer_BER, Liste_Ber(ind_Anzahl_BZ))
            Next
            FileClose(temp_Ausgabe_Nummer_BER)

        End If


    End Sub

    ''' <summary>
    ''' Writes one wide row per load case and point to &lt;name&gt;_BE_EXTRA.BER. The first 11
    ''' columns come from temp_Prog_Daten_Ber and the next 21 from temp_Prog_Daten_Ber_Extra, giving
    ''' the 32 columns described by the numbered legend in the header. The title always names
    ''' dimensioning, whatever the tool status.
    ''' </summary>
    Public Shared Sub RDO_A_Beansp_Extra_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_BerPunkte(,) As Object, temp_Prog_Daten_Ber(,,) As Object, temp_Prog_Daten_Ber_Extra(,,) As Object, temp_Prog_Para_BerOpt() As Object)

        Dim Liste_Ber(1) As String
        ' The header uses entries 1 to 40, and data rows start at 41. For example, 2 load cases
        ' and 5 points fill 41 to 50 against a bound of 51; the spare last slot is not printed
        ' because the write loop stops at the counter.
        ReDim Liste_Ber(CLng(temp_Prog_BerPunkte(0, 0) * temp_Prog_Daten_Ber(0, 0, 0)) + 41)

        Liste_Ber(1) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

        Liste_Ber(2) = "Berechnungsergebnisse (EXTRA) für Dimensionierung: " + temp_Prog_RDO_RSO_Name + vbNewLine

        Liste_Ber(3) = "Anzahl BZ: " & temp_Prog_Daten_Ber(0, 0, 0) & vbNewLine
        Liste_Ber(4) = "Anzahl Berechnungspunkte: " & temp_Prog_BerPunkte(0, 0) & vbNewLine
        Liste_Ber(5) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & vbNewLine

        Liste_Ber(6) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Legend of the 32 columns, one item per entry, except that items 3 and 4 share entry 9.
        Liste_Ber(7) = "1-    ID" + vbNewLine
        Liste_Ber(8) = "2-    ncT oder RDO" + vbNewLine
        Liste_Ber(9) = "3-    TOF" + vbNewLine
        ' Appending here keeps both items in entry 9, so 32 legend items fit in entries 7 to 37.
        Liste_Ber(9) = Liste_Ber(9) + "4-    ALK" + vbNewLine
        Liste_Ber(10) = "5-    Schicht.-Nr." + vbNewLine
        Liste_Ber(11) = "6-    Schichtdicke" + vbNewLine
        Liste_Ber(12) = "7-    Materialbezeichnung" + vbNewLine
        Liste_Ber(13) = "8-    Temperatur" + vbNewLine
        Liste_Ber(14) = "9-    x-Koord. NP" + vbNewLine
        Liste_Ber(15) = "10-    y-Koord. NP" + vbNewLine
        Liste_Ber(16) = "11-    z-Koord. NP" + vbNewLine
        Liste_Ber(17) = "12-    Spannung XX" + vbNewLine
        Liste_Ber(18) = "13-    Spannung YY" + vbNewLine
        Liste_Ber(19) = "14-    Spannung ZZ" + vbNewLine
        Liste_Ber(20) = "15-    Spannung YZ" + vbNewLine
        Liste_Ber(21) = "16-    Spannung XZ" + vbNewLine
        Liste_Ber(22) = "17-    Spannung XY" + vbNewLine
        Liste_Ber(23) = "18-    Dehnung XX" + vbNewLine
        Liste_Ber(24) = "19-    Dehnung YY" + vbNewLine
        Liste_Ber(25) = "20-    Dehnung ZZ" + vbNewLine
        Liste_Ber(26) = "21-    Dehnung YZ" + vbNewLine
        Liste_Ber(27) = "22-    Dehnung XZ" + vbNewLine
        Liste_Ber(28) = "23-    Dehnung XY" + vbNewLine
        Liste_Ber(29) = "24-    Verschiebung x" + vbNewLine
        Liste_Ber(30) = "25-    Verschiebung y" + vbNewLine
        Liste_Ber(31) = "26-    Verschiebung z" + vbNewLine
        Liste_Ber(32) = "27-    Maximum Spannung" + vbNewLine
        Liste_Ber(33) = "28-    Maximum Dehnung" + vbNewLine
        Liste_Ber(34) = "29-    Minimax Spannung" + vbNewLine
        Liste_Ber(35) = "30-    Minimax Dehnung" + vbNewLine
        Liste_Ber(36) = "31-    Minimum Spannung" + vbNewLine
        Liste_Ber(37) = "32-    Minimum Dehnung" + vbNewLine

        Liste_Ber(38) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Numbered column header: "1", then 2 to 31 each preceded by a tab, then a tab and "32",
        ' matching the legend numbers.
        Liste_Ber(39) = "1"
        For LZ As Long = 2 To 31
            Liste_Ber(39) = Liste_Ber(39) & vbTab & LZ
        Next
        Liste_Ber(39) = Liste_Ber(39) + vbTab + "32" + vbNewLine


        Liste_Ber(40) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

        Dim ind_zaehl_Liste_Ber As Long = 40
        Dim ind_Anzahl_BZ As Long
        Dim ind_Anzahl_Pkt As Long
        Dim ind_Anzahl_Spalten_Ber As Long

        For ind_Anzahl_BZ = 1 To temp_Prog_Daten_Ber(0, 0, 0)
            For ind_Anzahl_Pkt = 1 To temp_Prog_BerPunkte(0, 0)
                ind_zaehl_Liste_Ber += 1
                For ind_Anzahl_Spalten_Ber = 1 To 6
                    Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber(ind_Anzahl_BZ, ind_Anzahl_Pkt, ind_Anzahl_Spalten_Ber)) + vbTab
                Next
                ' Column 7 is appended without conversion, as in the plain stress output.
                Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) & temp_Prog_Daten_Ber(ind_Anzahl_BZ, ind_Anzahl_Pkt, 7) & vbTab
                ' Only columns 8 to 11 are taken from temp_Prog_Daten_Ber here, which are legend
                ' items 8 to 11 (temperature and x, y, z). Its columns 12 to 20 do not appear in
                ' this file.
                For ind_Anzahl_Spalten_Ber = 8 To 11
                    Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber(ind_Anzahl_BZ, ind_Anzahl_Pkt, ind_Anzahl_Spalten_Ber)) + vbTab
                Next
                ' Extra columns 1 to 21 become file columns 12 to 32, which the legend names as
                ' stresses, strains, displacements and the maximum, minimax and minimum values.
                ' Column 21 ends the row.
                For ind_Anzahl_Spalten_Ber = 1 To 20
                    Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber_Extra(ind_Anzahl_BZ, ind_Anzahl_Pkt, ind_Anzahl_Spalten_Ber)) + vbTab
                Next
                Liste_Ber(ind_zaehl_Liste_Ber) = Liste_Ber(ind_zaehl_Liste_Ber) + Str2ValStr_Komma(temp_Prog_Daten_Ber_Extra(ind_Anzahl_BZ, ind_Anzahl_Pkt, 21)) + vbNewLine

            Next
        Next

        Dim temp_Ausgabe_Pfad As String

        temp_Ausgabe_Pfad = Prog_Projekt_Pfad + "RDO\" + temp_Prog_RDO_RSO_Name + "\"

        Dim temp_Ausgabe_Nummer_BER As Integer
        temp_Ausgabe_Nummer_BER = FreeFile()
        FileOpen(temp_Ausgabe_Nummer_BER, temp_Ausgabe_Pfad + temp_Prog_RDO_RSO_Name + "_BE_EXTRA.BER", OpenMode.Output)
        For ind_Anzahl_BZ = 1 To ind_zaehl_Liste_Ber
            Print(temp_Ausgabe_Nummer_BER, Liste_Ber(ind_Anzahl_BZ))
        Next
        FileClose(temp_Ausgabe_Nummer_BER)

    End Sub

    ''' <summary>
    ''' Writes the control file &lt;name&gt;_ID.IDD, which assigns each load case number its three
    ''' values from temp_Prog_ID and a contact parameter. A header in entries 1 to 8 comes first,
    ''' followed by one row per load case.
    ''' </summary>
    Public Shared Sub RDO_A_ID_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_BerPunkte(,) As Object, temp_Prog_Para_KontaktSp() As Object, temp_Prog_Daten_Ber(,,) As Object, temp_Prog_Para_BerOpt() As Object, temp_Prog_ID(,) As Object)

        Dim Liste_ID(1) As String
        ' Upper bound is 10 plus the number of load cases; for example, 4 load cases fill entries
        ' 10 to 13 against a bound of 14.
        ReDim Liste_ID(9 + 1 + temp_Prog_Daten_Ber(0, 0, 0))

        Liste_ID(1) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        Liste_ID(2) = "Steuerdatei - Zuordnung der Beanspruchungsvariationen" + vbNewLine
        Liste_ID(3) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        Liste_ID(4) = "Dimensionierung nach RDO :" + temp_Prog_RDO_RSO_Name + vbNewLine
        Liste_ID(5) = "Anzahl BZ :" & temp_Prog_Daten_Ber(0, 0, 0) & vbNewLine
        Liste_ID(6) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        If temp_Prog_Para_BerOpt(2) = 1 Then Liste_ID(7) = "ID-Nr. | " + vbTab + "ALK | " + vbTab + "ncT | " + vbTab + "TOF | " + vbTab + "R/sig " + vbNewLine
        If temp_Prog_Para_BerOpt(2) = 2 Then Liste_ID(7) = "ID-Nr. | " + vbTab + "ALK | " + vbTab + "RDO | " + vbTab + "TOF | " + vbTab + "R/sig " + vbNewLine
        Liste_ID(8) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        ' The counter starts at 9 and is incremented before each write, so the first row lands in
        ' entry 10. Entry 9 is never assigned but lies inside the printed range.
        Dim ind_zaehl_Liste_ID As Integer = 9

        For ind_Anzahl_BZ As Integer = 1 To temp_Prog_Daten_Ber(0, 0, 0)

            ind_zaehl_Liste_ID += 1
            Dim temp_ID As String
            temp_ID = CStr(ind_Anzahl_BZ)
            ' temp_Prog_ID columns 1, 2 and 3 follow the load case number in that order; the
            ' header lists ALK, ncT or RDO, and TOF in that order.
            temp_ID = temp_ID & vbTab & temp_Prog_ID(ind_Anzahl_BZ, 1)
            temp_ID = temp_ID & vbTab & temp_Prog_ID(ind_Anzahl_BZ, 2)
            temp_ID = temp_ID & vbTab & temp_Prog_ID(ind_Anzahl_BZ, 3)
            ' The same value temp_Prog_Para_KontaktSp(1) closes every row, under the R/sig
            ' heading.
            temp_ID = temp_ID & vbTab & temp_Prog_Para_KontaktSp(1) & vbNewLine

            Liste_ID(ind_zaehl_Liste_ID) = temp_ID

        Next

        Dim temp_Ausgabe_Pfad As String

        temp_Ausgabe_Pfad = Prog_Projekt_Pfad + "RDO\" + temp_Prog_RDO_RSO_Name + "\"

        Dim temp_Ausgabe_Nummer_DE As Integer
        temp_Ausgabe_Nummer_DE = FreeFile()
        FileOpen(temp_Ausgabe_Nummer_DE, temp_Ausgabe_Pfad + temp_Prog_RDO_RSO_Name + "_ID.IDD", OpenMode.Output)
        For ind_Anzahl_BZ As Integer = 1 To ind_zaehl_Liste_ID
            Print(temp_Ausgabe_Nummer_DE, Liste_ID(ind_Anzahl_BZ))
        Next
        FileClose(temp_Ausgabe_Nummer_DE)

    End Sub

    ''' <summary>
    ''' Writes one result file per calculation point, &lt;name&gt;_DE_NP_&lt;n&gt;.BER, with a
    ''' summary header and one row per year of the planned service life. temp_Prog_RDO_Erg is
    ''' indexed (year, point, value). Year 0 holds the point's summary values, and years 1 to the
    ''' service life hold the five yearly columns.
    ''' </summary>
    Public Shared Sub RDO_A_Erg_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_Para_RDO_RSO() As Object, temp_Prog_BerPunkte(,) As Object, temp_Prog_Para_BerOpt() As Object, temp_Prog_RDO_Erg(,,) As Double)

        Dim Liste_Erg(1) As String

        ' Planned service life in years, taken from parameter slot 6; it sets both the array size
        ' and the number of yearly rows.
        Dim temp_Anz_Nutzungsdauer As Integer = temp_Prog_Para_RDO_RSO(6)

        Dim temp_String As String
        Dim ind_zaehl_Liste_Erg As Long
        Dim ind_Anzahl_Jahre As Long
        Dim ind_Anzahl_Ergebnisse As Long
        Dim temp_Ausgabe_Nummer_Erg As Integer
        Dim temp_Ausgabe_Pfad As String

        ' The loop variable is an Object, so the array indices and the file name use it
        ' late-bound; it runs from 1 to the point count in slot (0,0).
        For ind_NP As Object = 1 To temp_Prog_BerPunkte(0, 0)

            ' ReDim without Preserve gives a fresh array for each point. Rows are built by
            ' appending to existing entries, so reusing the array would carry the previous point's
            ' text into the next file. The bound is the service life plus 13; for example, 30
            ' years fill entries 14 to 43.
            ReDim Liste_Erg(temp_Anz_Nutzungsdauer + 13)

            Liste_Erg(1) = "----------------------------------------------------------------------------------------------------------" + vbNewLine
            Liste_Erg(2) = "Berechnungsergebnisse für Dimensionierung: " + temp_Prog_RDO_RSO_Name + vbNewLine
            ' Placeholder without a method name, replaced below when option 2 is 1 or 2; entry 4
            ' is only set in those cases.
            Liste_Erg(3) = "Temperaturanpassung nach: " + vbNewLine

            If temp_Prog_Para_BerOpt(2) = 1 Then
                temp_String = "ncT"
                Liste_Erg(3) = "Temperaturanpassung nach: " + temp_String + vbNewLine
                temp_String = temp_Prog_Para_BerOpt(3)
                Liste_Erg(4) = "Temp. Verteilung: " + temp_String + vbNewLine
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                temp_String = "RDO"
                Liste_Erg(3) = "Temperaturanpassung nach: " + temp_String + vbNewLine
                temp_String = temp_Prog_Para_BerOpt(3)
                Liste_Erg(4) = "Temp. Verteilung: " + temp_String + vbNewLine
            End If

            temp_String = temp_Prog_Para_BerOpt(5)
            Liste_Erg(5) = "ALK Verteilung: " + temp_String + vbNewLine

            Liste_Erg(6) = "Nachweispunkt Nr.: " & ind_NP & vbNewLine
            Liste_Erg(7) = "geplante Nutzungsdauer: " & temp_Anz_Nutzungsdauer & vbNewLine
            ' A failure time of 0 is written as an empty value rather than as 0.
            If temp_Prog_RDO_Erg(0, ind_NP, 1) = 0 Then
                Liste_Erg(8) = "Ausfallzeitpunkt: " + vbNewLine
            Else
                Liste_Erg(8) = "Ausfallzeitpunkt: " & temp_Prog_RDO_Erg(0, ind_NP, 1) & vbNewLine
            End If

            ' Summary slots 2 and 3 are written as they stand, not through Str2ValStr_Komma.
            Liste_Erg(9) = "max. zul. Achsübergänge: " & temp_Prog_RDO_Erg(0, ind_NP, 2) & vbNewLine
            Liste_Erg(10) = "geschätzte Kosten: " & temp_Prog_RDO_Erg(0, ind_NP, 3) & vbNewLine
            Liste_Erg(11) = "----------------------------------------------------------------------------------------------------------" + vbNewLine
            Liste_Erg(12) = "Jahre" + vbTab + "Achsübergänge" + vbTab + "Summe AÜ" + vbTab + "Minersumme" + vbTab + "Ermüdungsstatus" + vbNewLine
            Liste_Erg(13) = "----------------------------------------------------------------------------------------------------------" + vbNewLine

            ' The counter restarts at 13 for each point, matching the fresh array.
            ind_zaehl_Liste_Erg = 13
            For ind_Anzahl_Jahre = 1 To temp_Anz_Nutzungsdauer
                ind_zaehl_Liste_Erg += 1
                For ind_Anzahl_Ergebnisse = 1 To 4
                    ' Yearly columns 1 to 4 are separated by tabs, and column 5, under the
                    ' Ermüdungsstatus heading, ends the row.
                    Liste_Erg(ind_zaehl_Liste_Erg) = Liste_Erg(ind_zaehl_Liste_Erg) + Str2ValStr_Komma(temp_Prog_RDO_Erg(ind_Anzahl_Jahre, ind_NP, ind_Anzahl_Ergebnisse)) + vbTab
                Next
                Liste_Erg(ind_zaehl_Liste_Erg) = Liste_Erg(ind_zaehl_Liste_Erg) + Str2ValStr_Komma(temp_Prog_RDO_Erg(ind_Anzahl_Jahre, ind_NP, 5)) + vbNewLine
            Next

            ' A new free file number is taken for each point; each file is closed before the next
            ' point is handled.
            temp_Ausgabe_Nummer_Erg = FreeFile()

            temp_Ausgabe_Pfad = Prog_Projekt_Pfad + "RDO\" + temp_Prog_RDO_RSO_Name + "\"

            ' The point number is part of the file name, so each point gets its own file, and a
            ' rerun overwrites it.
            FileOpen(temp_Ausgabe_Nummer_Erg, temp_Ausgabe_Pfad + temp_Prog_RDO_RSO_Name + "_DE_NP_" & ind_NP & ".BER", OpenMode.Output)
            For ind_Anzahl_Jahre = 1 To ind_zaehl_Liste_Erg
                Print(temp_Ausgabe_Nummer_Erg, Liste_Erg(ind_Anzahl_Jahre))
            Next
            FileClose(temp_Ausgabe_Nummer_Erg)

        Next


    End Sub

End Class
