Imports AD_0

Partial Public Class QUADAVAN_DV

#Region "DatenAusgabe RDO"

    '**********************************************************
    'Temperatur, Beanspruchungspektrum ausgeben
    '**********************************************************
    Public Shared Sub RDO_A_Beansp_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_BerPunkte As Object(,), temp_Prog_Daten_Ber(,,) As Object,
                                    temp_Prog_Daten_Ber_HGT(,,) As Object, temp_Prog_Para_BerOpt() As Object, temp_HGT As Integer)

        Dim temp_text(0 To 1) As String
        Dim pfad As String
        Dim dateinummer As Integer
        Dim Prog_i, Prog_z, Prog_y As Long

        ' The upper bound is the number of calculation points times the count in
        ' temp_Prog_Daten_Ber(0, 0, 0), plus 8 header entries. With 3 points and 4 cases the bound
        ' is 20, and the record lines fill entries 9 to 20. CLng is needed because the product of
        ' the two Object values has no fixed type.
        ReDim temp_text(0 To CLng(temp_Prog_BerPunkte(0, 0) * temp_Prog_Daten_Ber(0, 0, 0)) + 8)
        temp_text(1) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        ' Prog_Tool_Status picks the wording of the title line. For any value other than 1 or 2,
        ' entry 2 is not set.
        If Prog_Tool_Status = 1 Then
            temp_text(2) = "Berechnungsergebnisse für Dimensionierung: " & temp_Prog_RDO_RSO_Name & vbNewLine
        End If
        If Prog_Tool_Status = 2 Then
            temp_text(2) = "Berechnungsergebnisse für Substanzbewertung: " & temp_Prog_RDO_RSO_Name & vbNewLine
        End If
        ' Both counts are written as they are stored in slot (0, 0, 0) and slot (0, 0). The record
        ' loops below use the same two values as their bounds.
        temp_text(3) = "Anzahl BZ: " & temp_Prog_Daten_Ber(0, 0, 0) & vbNewLine
        temp_text(4) = "Anzahl Berechnungspunkte: " & temp_Prog_BerPunkte(0, 0) & vbNewLine
        temp_text(5) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & vbNewLine
        temp_text(6) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        ' temp_Prog_Para_BerOpt(2) only changes the second column heading (ncT or RDO); the other
        ' 19 headings are the same. For any other value, entry 7 is not set.
        If temp_Prog_Para_BerOpt(2) = 1 Then
            temp_text(7) = "ID" & vbTab & "ncT" & vbTab & "TOF" & vbTab & "ALK" & vbTab & "Schicht.-Nr." & vbTab & "Schichtdicke" & vbTab & "Mat.-Bez." & vbTab & "Temp." & vbTab & _
                    "x" & vbTab & "y" & vbTab & "z" & vbTab & "sig_rad" & vbTab & "sig_tan" & vbTab & "sig_vert" & vbTab & "s_rad" & vbTab & "s_tan" & vbTab & "s_vert" & vbTab & "eps_rad" & vbTab &
                    "eps_tan" & vbTab & "eps_vert" & vbNewLine
        End If
        If temp_Prog_Para_BerOpt(2) = 2 Then
            temp_text(7) = "ID" & vbTab & "RDO" & vbTab & "TOF" & vbTab & "ALK" & vbTab & "Schicht.-Nr." & vbTab & "Schichtdicke" & vbTab & "Mat.-Bez." & vbTab & "Temp." & vbTab &
                    "x" & vbTab & "y" & vbTab & "z" & vbTab & "sig_rad" & vbTab & "sig_tan" & vbTab & "sig_vert" & vbTab & "s_rad" & vbTab & "s_tan" & vbTab & "s_vert" & vbTab & "eps_rad" & vbTab &
                    "eps_tan" & vbTab & "eps_vert" & vbNewLine
        End If
        temp_text(8) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        ' zaehler always holds the index of the last filled entry. It starts at 8 so that the
        ' first record lands just after the header.
        Dim zaehler As Long
        zaehler = 8

        ' temp_HGT picks the source array and the file suffix. Only 0 and 1 write a file; any
        ' other value writes nothing.
        If temp_HGT = 0 Then
            ' The outer loop runs over cases and the inner loop over points, so the lines are
            ' grouped by case. With 2 cases and 3 points, case 1 fills entries 9 to 11 and case 2
            ' fills entries 12 to 14.
            For Prog_i = 1 To temp_Prog_Daten_Ber(0, 0, 0)
                For Prog_z = 1 To temp_Prog_BerPunkte(0, 0)
                    zaehler = zaehler + 1
                    ' Columns 1 to 6 go through Str2ValStr_Komma and are each followed by a tab.
                    For Prog_y = 1 To 6
                        temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber(Prog_i, Prog_z, Prog_y)) & vbTab
                    Next Prog_y
                    ' Column 7 is the material label under "Mat.-Bez." and is written as it
                    ' stands, without Str2ValStr_Komma.
                    temp_text(zaehler) = temp_text(zaehler) & temp_Prog_Daten_Ber(Prog_i, Prog_z, 7) & vbTab
                    ' Columns 8 to 19 get a tab each, and column 20 below ends the line. This
                    ' gives 20 fields per line, matching the 20 headings in entry 7.
                    For Prog_y = 8 To 19
                        temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber(Prog_i, Prog_z, Prog_y)) & vbTab
                    Next Prog_y
                    temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber(Prog_i, Prog_z, 20)) & vbNewLine
                Next Prog_z
            Next Prog_i

            ' Datei ausgeben
            pfad = Prog_Projekt_Pfad & "RDO" & "\" & temp_Prog_RDO_RSO_Name & "\"
            ' FreeFile returns the next unused file number, so it is taken right before FileOpen
            ' and released again by FileClose.
            dateinummer = FreeFile()   ' Nummer ermitteln
            ' OpenMode.Output replaces an existing file. The RDO\<name>\ folder must already
            ' exist, because FileOpen does not create it.
            FileOpen(dateinummer, pfad & temp_Prog_RDO_RSO_Name & "_BE.BER", OpenMode.Output, OpenAccess.Default, OpenShare.Default)

            ' Printing starts at entry 1, so entry 0 of temp_text is never written to the file.
            For Prog_i = 1 To zaehler
                ' Print adds no line break of its own, so every entry must end with vbNewLine or
                ' it runs into the next one.
                Print(dateinummer, temp_text(Prog_i))
            Next Prog_i

            ' Closing the file frees its file number for the next FreeFile call.
            FileClose(dateinummer)
        End If

        ' This branch repeats the layout of the branch above but reads temp_Prog_Daten_Ber_HGT.
        ' Only one branch can run, so zaehler still starts at 8 here.
        If temp_HGT = 1 Then
            For Prog_i = 1 To temp_Prog_Daten_Ber(0, 0, 0)
                For Prog_z = 1 To temp_Prog_BerPunkte(0, 0)
                    zaehler = zaehler + 1
                    For Prog_y = 1 To 6
                        temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber_HGT(Prog_i, Prog_z, Prog_y)) & vbTab
                    Next Prog_y
                    temp_text(zaehler) = temp_text(zaehler) & temp_Prog_Daten_Ber_HGT(Prog_i, Prog_z, 7) & vbTab
                    For Prog_y = 8 To 19
                        temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber_HGT(Prog_i, Prog_z, Prog_y)) & vbTab
                    Next Prog_y
                    temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber_HGT(Prog_i, Prog_z, 20)) & vbNewLine
                Next Prog_z
            Next Prog_i

            ' Datei ausgeben
            pfad = Prog_Projekt_Pfad & "RDO" & "\" & temp_Prog_RDO_RSO_Name & "\"
            dateinummer = FreeFile()   ' Nummer ermitteln
            ' The file gets the _HGT suffix so it sits next to the _BE.BER file without
            ' overwriting it.
            FileOpen(dateinummer, pfad & temp_Prog_RDO_RSO_Name & "_BE_HGT.BER", OpenMode.Output, OpenAccess.Default, OpenShare.Default)

            For Prog_i = 1 To zaehler
                Print(dateinummer, temp_text(Prog_i))
            Next Prog_i

            FileClose(dateinummer)
        End If

    End Sub

    '**********************************************************
    'Temperatur, Beanspruchungspektrum EXTRA ausgeben
    '**********************************************************
    Public Shared Sub RDO_A_Beansp_Extra_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_BerPunkte As Object(,), temp_Prog_Daten_Ber(,,) As Object,
                                    temp_Prog_Daten_Ber_Extra(,,) As Object, temp_Prog_Para_BerOpt() As Object)

        Dim temp_text(0 To 1) As String
        Dim pfad, trennzeichen As String
        Dim dateinummer As Integer
        Dim zaehler, ID As Long
        Dim Prog_i, Prog_z, Prog_y As Long

        ' The legend and the numbered row take entries 1 to 40, and the records fill entries 41 to
        ' 40 + points × cases. The final entry up to the bound of + 41 stays unfilled and is not
        ' printed, because printing stops at zaehler.
        ReDim temp_text(0 To CLng(temp_Prog_BerPunkte(0, 0) * temp_Prog_Daten_Ber(0, 0, 0)) + 41)
        temp_text(1) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_text(2) = "Berechnungsergebnisse (EXTRA) für Dimensionierung: " & temp_Prog_RDO_RSO_Name & vbNewLine
        temp_text(3) = "Anzahl BZ: " & temp_Prog_Daten_Ber(0, 0, 0) & vbNewLine
        temp_text(4) = "Anzahl Berechnungspunkte: " & temp_Prog_BerPunkte(0, 0) & vbNewLine
        temp_text(5) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & vbNewLine
        temp_text(6) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_text(7) = "1-    ID" & vbNewLine
        temp_text(8) = "2-    ncT oder RDO" & vbNewLine
        temp_text(9) = "3-    TOF" & vbNewLine
        temp_text(9) &= "4-    ALK" & vbNewLine
        temp_text(10) = "5-    Schicht.-Nr." & vbNewLine
        temp_text(11) = "6-    Schichtdicke" & vbNewLine
        temp_text(12) = "7-    Materialbezeichnung" & vbNewLine
        temp_text(13) = "8-    Temperatur" & vbNewLine
        temp_text(14) = "9-    x-Koord. NP" & vbNewLine
        temp_text(15) = "10-    y-Koord. NP" & vbNewLine
        temp_text(16) = "11-    z-Koord. NP" & vbNewLine
        temp_text(17) = "12-    Spannung XX" & vbNewLine
        temp_text(18) = "13-    Spannung YY" & vbNewLine
        temp_text(19) = "14-    Spannung ZZ" & vbNewLine
        temp_text(20) = "15-    Spannung YZ" & vbNewLine
        temp_text(21) = "16-    Spannung XZ" & vbNewLine
        temp_text(22) = "17-    Spannung XY" & vbNewLine
        temp_text(23) = "18-    Dehnung XX" & vbNewLine
        temp_text(24) = "19-    Dehnung YY" & vbNewLine
        temp_text(25) = "20-    Dehnung ZZ" & vbNewLine
        temp_text(26) = "21-    Dehnung YZ" & vbNewLine
        temp_text(27) = "22-    Dehnung XZ" & vbNewLine
        temp_text(28) = "23-    Dehnung XY" & vbNewLine
        temp_text(29) = "24-    Verschiebung x" & vbNewLine
        temp_text(30) = "25-    Verschiebung y" & vbNewLine
        temp_text(31) = "26-    Verschiebung z" & vbNewLine
        temp_text(32) = "27-    Maximum Spannung" & vbNewLine
        temp_text(33) = "28-    Maximum Dehnung" & vbNewLine
        temp_text(34) = "29-    Minimax Spannung" & vbNewLine
        temp_text(35) = "30-    Minimax Dehnung" & vbNewLine
        temp_text(36) = "31-    Minimum Spannung" & vbNewLine
        temp_text(37) = "32-    Minimum Dehnung" & vbNewLine
        temp_text(38) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        ' The numbered row 1 to 32 lines each column up with its legend entry above.
        temp_text(39) = "1"
        ' ID is used only as a counter here, to build the header row "1", tab, "2" … up to "32".
        For ID = 2 To 31
            temp_text(39) &= vbTab & ID
        Next ID
        temp_text(39) &= vbTab & "32" & vbNewLine
        temp_text(40) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        zaehler = 40

        ' The case and point loops are ordered the same way as in RDO_A_Beansp_ausgeben, so each
        ' line again belongs to one case and one point.
        For Prog_i = 1 To temp_Prog_Daten_Ber(0, 0, 0)
            For Prog_z = 1 To temp_Prog_BerPunkte(0, 0)
                zaehler = zaehler + 1

                For Prog_y = 1 To 6
                    temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber(Prog_i, Prog_z, Prog_y)) & vbTab
                Next Prog_y

                temp_text(zaehler) = temp_text(zaehler) & temp_Prog_Daten_Ber(Prog_i, Prog_z, 7) & vbTab

                ' Only slots 8 to 11 of the base array are taken (legend 8 to 11: temperature and
                ' the x, y, z coordinates). Slots 12 and above of the base array are not written
                ' in this file.
                For Prog_y = 8 To 11
                    temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber(Prog_i, Prog_z, Prog_y)) & vbTab
                Next Prog_y

                ' 11 columns from temp_Prog_Daten_Ber plus 21 from the extra array give the 32
                ' columns listed in the legend.
                For Prog_y = 1 To 20
                    ' Slot 1 of the extra array fills legend column 12 (Spannung XX), and each
                    ' following slot moves one column on.
                    temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber_Extra(Prog_i, Prog_z, Prog_y)) & vbTab
                Next Prog_y
                ' Slot 21 becomes legend column 32, the last field, so it ends the line instead of
                ' adding a tab.
                temp_text(zaehler) = temp_text(zaehler) & Str2ValStr_Komma(temp_Prog_Daten_Ber_Extra(Prog_i, Prog_z, 21)) & vbNewLine
            Next Prog_z
        Next Prog_i

        ' Datei ausgeben
        pfad = Prog_Projekt_Pfad & "RDO" & "\" & temp_Prog_RDO_RSO_Name & "\"
        dateinummer = FreeFile()   ' Nummer ermitteln
        ' Same folder as the base results, with the _EXTRA suffix.
        FileOpen(dateinummer, pfad & temp_Prog_RDO_RSO_Name & "_BE_EXTRA.BER", OpenMode.Output, OpenAccess.Default, OpenShare.Default)

        ' As in the other methods, entries 1 to zaehler are printed in order and each already ends
        ' with vbNewLine.
        For Prog_i = 1 To zaehler
            Print(dateinummer, temp_text(Prog_i))
        Next Prog_i

        FileClose(dateinummer)

    End Sub

    '**********************************************************
    'IDD anpassen und ausgeben
    '**********************************************************
    Public Shared Sub RDO_A_ID_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_BerPunkte As Object(,), temp_Prog_Para_KontaktSp() As Object, temp_Prog_Daten_Ber(,,) As Object,
                        temp_Prog_Para_BerOpt() As Object, temp_Prog_ID As Object(,))

        Dim temp_text(0 To 1) As String
        Dim pfad As String
        Dim ID As Integer
        Dim dateinummer As Integer
        Dim zeile As Integer

        ' The records start at entry 10, because zeile starts at 9 and is raised before each use.
        ' With 4 IDs the last record lands in entry 13, within the bound of 14.
        ReDim temp_text(0 To 10 + temp_Prog_Daten_Ber(0, 0, 0))
        temp_text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_text(2) = "Steuerdatei - Zuordnung der Beanspruchungsvariationen" & vbNewLine
        temp_text(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_text(4) = "Dimensionierung nach RDO :" & temp_Prog_RDO_RSO_Name & vbNewLine
        temp_text(5) = "Anzahl BZ :" & temp_Prog_Daten_Ber(0, 0, 0) & vbNewLine
        temp_text(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' temp_Prog_Para_BerOpt(2) only switches the third heading between ncT and RDO. For any
        ' other value, entry 7 is not set.
        If temp_Prog_Para_BerOpt(2) = 1 Then
            temp_text(7) = "ID-Nr. | " & vbTab & "ALK | " & vbTab & "ncT | " & vbTab & "TOF | " & vbTab & "R/sig " & vbNewLine
        End If
        If temp_Prog_Para_BerOpt(2) = 2 Then
            temp_text(7) = "ID-Nr. | " & vbTab & "ALK | " & vbTab & "RDO | " & vbTab & "TOF | " & vbTab & "R/sig " & vbNewLine
        End If
        temp_text(8) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = 9
        ' One line is written per ID, from 1 up to the count stored in temp_Prog_Daten_Ber(0, 0,
        ' 0). temp_Prog_ID must have rows up to that count and columns 1 to 3.
        For ID = 1 To temp_Prog_Daten_Ber(0, 0, 0)
            zeile = zeile + 1
            ' Assigning the ID to a string slot converts it to its text form.
            temp_text(zeile) = ID
            ' Columns 1 to 3 of temp_Prog_ID are appended in that order, each after a tab and
            ' without numeric formatting.
            temp_text(zeile) = temp_text(zeile) & vbTab & temp_Prog_ID(ID, 1)
            temp_text(zeile) = temp_text(zeile) & vbTab & temp_Prog_ID(ID, 2)
            temp_text(zeile) = temp_text(zeile) & vbTab & temp_Prog_ID(ID, 3)
            ' The same temp_Prog_Para_KontaktSp(1) value is written for every ID.
            temp_text(zeile) = temp_text(zeile) & vbTab & temp_Prog_Para_KontaktSp(1) & vbNewLine
        Next ID

        ' Datei ausgeben
        pfad = Prog_Projekt_Pfad & "RDO" & "\" & temp_Prog_RDO_RSO_Name & "\"
        dateinummer = FreeFile()   ' Nummer ermitteln
        ' The same folder as the .BER files is used, with the extension .IDD.
        FileOpen(dateinummer, pfad & temp_Prog_RDO_RSO_Name & "_ID.IDD", OpenMode.Output, OpenAccess.Default, OpenShare.Default)

        ' ID is reused here as the print index, from entry 1 to the last record in zeile.
        For ID = 1 To zeile
            Print(dateinummer, temp_text(ID))
        Next ID

        FileClose(dateinummer)
    End Sub

    '**********************************************************
    ' RDO oder RSO Ergebnisse für jeden Nachweispunkt ausgeben
    '**********************************************************
    Public Shared Sub RDO_A_Erg_ausgeben(temp_Prog_RDO_RSO_Name As String, temp_Prog_Para_RDO_RSO() As Object, temp_Prog_BerPunkte As Object(,),
                                            temp_Prog_Para_BerOpt() As Object, temp_Prog_RDO_Erg(,,) As Double)

        ' temp_erg is resized inside the point loop below, so the declared size here is never used
        ' for output.
        Dim temp_erg(0 To 1) As String
        Dim optionen, pfad As String
        Dim zaehler, i, x As Long
        Dim nutzdauer As Integer
        Dim dateinummer As Integer

        ' nutzdauer sets both the array size and the number of year rows.
        nutzdauer = temp_Prog_Para_RDO_RSO(6)

        ' Each calculation point gets its own pass and its own file. The ReDim at the start of
        ' each pass clears temp_erg, so no lines carry over from the previous point.
        For Prog_z = 1 To temp_Prog_BerPunkte(0, 0)
            ' Berechnungspunkte
            ReDim temp_erg(0 To (nutzdauer + 13))
            temp_erg(1) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
            temp_erg(2) = "Berechnungsergebnisse für Dimensionierung: " & temp_Prog_RDO_RSO_Name & vbNewLine
            ' Temperaturanpassung
            temp_erg(3) = "Temperaturanpassung nach: " & vbNewLine
            ' If option 2 is neither 1 nor 2, entry 3 keeps the heading without a method name, and
            ' entry 4 is not set.
            If temp_Prog_Para_BerOpt(2) = 1 Then
                optionen = "ncT"
                temp_erg(3) = "Temperaturanpassung nach: " & optionen & vbNewLine
                ' optionen is reused to turn the value of option 3 into text for the temperature
                ' distribution line.
                optionen = temp_Prog_Para_BerOpt(3)
                temp_erg(4) = "Temp. Verteilung: " & optionen & vbNewLine
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                optionen = "RDO"
                temp_erg(3) = "Temperaturanpassung nach: " & optionen & vbNewLine
                optionen = temp_Prog_Para_BerOpt(3)
                temp_erg(4) = "Temp. Verteilung: " & optionen & vbNewLine
            End If
            ' Option 5 is written for every point, whatever value option 2 has.
            optionen = temp_Prog_Para_BerOpt(5)
            temp_erg(5) = "ALK Verteilung: " & optionen & vbNewLine

            temp_erg(6) = "Nachweispunkt Nr.: " & Prog_z & vbNewLine
            ' geplante Nutzungsdauer
            temp_erg(7) = "geplante Nutzungsdauer: " & nutzdauer & vbNewLine
            ' A value of 0 in slot 1 is written as an empty failure time instead of "0".
            If temp_Prog_RDO_Erg(0, Prog_z, 1) = 0 Then
                temp_erg(8) = "Ausfallzeitpunkt: " & vbNewLine
            Else
                temp_erg(8) = "Ausfallzeitpunkt: " & temp_Prog_RDO_Erg(0, Prog_z, 1) & vbNewLine
            End If
            ' Row 0 of temp_Prog_RDO_Erg holds the summary for each point: slot 1 the failure
            ' time, slot 2 the allowed axle passes and slot 3 the cost. Slots 2 and 3 are written
            ' as stored.
            temp_erg(9) = "max. zul. Achsübergänge: " & temp_Prog_RDO_Erg(0, Prog_z, 2) & vbNewLine
            temp_erg(10) = "geschätzte Kosten: " & temp_Prog_RDO_Erg(0, Prog_z, 3) & vbNewLine
            temp_erg(11) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
            ' The five headings match slots 1 to 5 written for each year below.
            temp_erg(12) = "Jahre" & vbTab & "Achsübergänge" & vbTab & "Summe AÜ" & vbTab & "Minersumme" & vbTab & "Ermüdungsstatus" & vbNewLine
            temp_erg(13) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
            ' With nutzdauer = 30, the year lines fill entries 14 to 43, which is exactly the
            ' bound nutzdauer + 13 set by the ReDim.
            zaehler = 13
            ' Row i of temp_Prog_RDO_Erg holds year i, so the array needs rows 1 to nutzdauer for
            ' every point.
            For i = 1 To nutzdauer
                zaehler = zaehler + 1
                For x = 1 To 4
                    temp_erg(zaehler) = temp_erg(zaehler) & Str2ValStr_Komma(temp_Prog_RDO_Erg(i, Prog_z, x)) & vbTab
                Next x
                ' Slot 5 ends the line with vbNewLine instead of a tab, so each year is one line
                ' with five fields.
                temp_erg(zaehler) = temp_erg(zaehler) & Str2ValStr_Komma(temp_Prog_RDO_Erg(i, Prog_z, 5)) & vbNewLine
            Next i

            ' Datei ausgeben
            dateinummer = FreeFile()   ' Nummer ermitteln
            ' The folder is the same RDO\<name>\ folder the other result files use.
            pfad = Prog_Projekt_Pfad & "RDO" & "\" & temp_Prog_RDO_RSO_Name & "\"
            ' Each calculation point gets its own file. For example, point 3 writes
            ' Name_DE_NP_3.BER.
            FileOpen(dateinummer, pfad & temp_Prog_RDO_RSO_Name & "_DE_NP_" & Prog_z & ".BER", OpenMode.Output, OpenAccess.Default, OpenShare.Default)

            ' Only entries 1 to zaehler of this point are printed. Entry 0 is never written.
            For i = 1 To zaehler
                Print(dateinummer, temp_erg(i))
            Next i

            ' The file is closed inside the loop, so each point's file number is freed before
            ' FreeFile is called for the next point.
            FileClose(dateinummer)
        Next Prog_z

    End Sub
#End Region

End Class
