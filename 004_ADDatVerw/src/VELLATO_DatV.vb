' Writes and reads the text files kept for one named project in the folder Prog_Projekt_Pfad &
' "Spurrinne\" & name. These are a tab-separated .SPP parameter file and fixed-column .SPE and
' .SPK lists. Three result lists are only read here, and an .SPS statistics list is only written.
' Writers build every line, each ending in vbNewLine, in a 1-based string array and emit it with
' Print, which adds no line break of its own. Readers get the lines through OpenFileFI and pick
' values by fixed line offsets, fixed Mid columns or tab scans, so each reader depends on the
' exact layout its writer produces. Only VELLATO_speichern creates the project folder, so it must
' run before the list writers.
Imports System.IO
Imports System.Math
Imports System.Windows.Forms
Imports AD_0.Mod_0
Imports AD_0.Func_2

''' <summary>
''' All members are Shared and the class holds no fields. Every file path is built the same way,
''' from Prog_Projekt_Pfad, then "Spurrinne\", then the project name as folder, then the project
''' name again as file stem.
''' </summary>
Public Class VELLATO_DatV

    ''' <summary>
    ''' Writes the .SPP file as a fixed sequence of lines: 11 header lines, one tab-separated row
    ''' per layer, then 60 more lines, so a file with n layers has 71 + n lines and text(400) holds
    ''' at most 329 layers. temp_Aufbau(0, 0) must hold the layer count, and rows 1..n must hold
    ''' columns 1 to 7. VELLATO_oeffnen reads the file back by counting lines from the end of the
    ''' layer block, so any line added, removed or reordered here must be mirrored there.
    ''' </summary>
    Public Shared Sub VELLATO_speichern(ByVal temp_Name As String, ByVal temp_Aufbau(,) As Object,
                                       ByRef temp_Ber_Methode As Integer, ByRef temp_Para_KontaktSp() As Object,
                                       ByRef temp_Para_BerOpt() As Object, ByRef temp_Para_VB() As Object,
                                       ByVal temp_SPP_Temp_Jahreszeit(,) As Double, ByRef temp_Error As Integer)
        Dim i As Integer
        Dim text(400) As String

        Dim zeile, iwert, spalte As Integer
        Dim zeilentext As String
        Dim pfad_Projekt_String As String
        Dim datei_Nr As Integer

        text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        text(2) = "ADtoPave Version: 2025.02.007" & vbNewLine
        text(3) = "Berechnungsmethode: " & temp_Ber_Methode & vbNewLine
        text(4) = "leer: " & vbNewLine
        text(5) = "Bezeichnung für Prognoserechnung: " & temp_Name & vbNewLine
        text(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        text(7) = "Befestigungsaufbau" & vbNewLine
        text(8) = "Anzahl Schichten: " & temp_Aufbau(0, 0) & vbNewLine
        text(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        text(10) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Kennung" & vbTab & "Dicke [mm]" & vbTab & "Summe Dicke [mm]" & vbTab & "Verbund.-Faktor" & vbTab & "Querdehnzahl" & vbNewLine
        text(11) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' zeile always holds the index of the last filled line. Each later entry first advances it
        ' and then writes, so the final value is the number of lines to print.
        zeile = 11

        ' With two layers the rows land in text(12) and text(13). Each row holds seven fields
        ' separated by six tabs: column 1 first, then columns 2 to 6 each after a tab, then column
        ' 7 after a final tab. The reader's tab scan relies on exactly this shape.
        For iwert = 1 To temp_Aufbau(0, 0)
            zeilentext = temp_Aufbau(iwert, 1)
            For spalte = 1 To 5
                zeilentext = zeilentext & vbTab & temp_Aufbau(iwert, spalte + 1)
            Next
            zeilentext = zeilentext & vbTab & temp_Aufbau(iwert, 7) & vbNewLine
            zeile = zeile + 1
            text(zeile) = zeilentext
        Next
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Berechnungsparameter" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Art der Berechnung der Kontaktspannung" & vbNewLine
        zeile = zeile + 1
        ' A zero method entry is treated as unset and replaced by defaults 1, 150 and 0.8. The
        ' defaults are written into the caller's array as well as into the file, so the caller
        ' sees them after saving.
        If temp_Para_KontaktSp(1) = 0 Then
            temp_Para_KontaktSp(1) = 1
            temp_Para_KontaktSp(2) = 150
            temp_Para_KontaktSp(3) = 0.8
        End If
        text(zeile) = "Art der Berechnung: " & temp_Para_KontaktSp(1) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "R konstant mit R: " & temp_Para_KontaktSp(2) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Sig konstant mit Sig: " & temp_Para_KontaktSp(3) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Querdehnzahl" & vbNewLine
        zeile = zeile + 1
        ' A zero entry at index 1 becomes 2 in both the caller's array and the file. The reader
        ' takes only the first two characters of this line, so the value must fit in two
        ' characters.
        If temp_Para_BerOpt(1) = 0 Then
            temp_Para_BerOpt(1) = 2
        End If
        text(zeile) = temp_Para_BerOpt(1) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Prognoseparameter" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        zeilentext = ""
        ' Index 2 selects the label: 1 writes "ncT", 2 writes "RDO", and zero or a negative value
        ' also writes "RDO". VELLATO_oeffnen maps these labels back to 1 and 2 by reading five
        ' characters from column 27.
        If temp_Para_BerOpt(2) > 0 Then
            If temp_Para_BerOpt(2) = 1 Then
                zeilentext = "ncT"
                text(zeile) = "Temperaturanpassung nach: " & zeilentext & vbNewLine
            End If
            If temp_Para_BerOpt(2) = 2 Then
                zeilentext = "RDO"
                text(zeile) = "Temperaturanpassung nach: " & zeilentext & vbNewLine
            End If
        Else
            zeilentext = "RDO"
            text(zeile) = "Temperaturanpassung nach: " & zeilentext & vbNewLine
        End If
        zeile = zeile + 1
        text(zeile) = "Häufigkeitsverteilung der TOF" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        zeile = zeile + 1
        ' The name and number are written only when index 2 is positive and number index 4 is
        ' positive. Otherwise the placeholder "-" and "0" is written, which reads back as name "-"
        ' and number 0.
        If temp_Para_BerOpt(2) > 0 Then
            If temp_Para_BerOpt(4) > 0 Then
                text(zeile) = temp_Para_BerOpt(3) & vbTab & temp_Para_BerOpt(4) & vbNewLine
            Else
                text(zeile) = "-" & vbTab & "0" & vbNewLine
            End If
        Else
            text(zeile) = "-" & vbTab & "0" & vbNewLine
        End If
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Auswahl Achslastklassen" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Häufigkeitsverteilung der ALK" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        zeile = zeile + 1
        ' Unlike the block above, this pair depends only on its own number at index 6, not on
        ' index 2.
        If temp_Para_BerOpt(6) > 0 Then
            text(zeile) = temp_Para_BerOpt(5) & vbTab & temp_Para_BerOpt(6) & vbNewLine
        Else
            text(zeile) = "-" & vbTab & "0" & vbNewLine
        End If
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Verkehrsbelastung" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "DTV_SV: " & temp_Para_VB(1) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "fA: " & temp_Para_VB(2) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "f1: " & temp_Para_VB(3) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "f2: " & temp_Para_VB(4) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "f3: " & temp_Para_VB(5) & vbNewLine
        zeile = zeile + 1
        ' fZ carries two values on one line, split by a tab. The reader finds that tab to separate
        ' value 6 from value 7.
        text(zeile) = "fZ: " & temp_Para_VB(6) & vbTab & temp_Para_VB(7) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Nutzungsdauer: " & temp_Para_VB(8) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Jahr der Verkehrsfreigabe: " & temp_Para_VB(9) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Materialdatenbank: " & temp_Para_BerOpt(15) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Berechnungsoptionen" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Berechnungsfrequenz" & vbNewLine
        zeile = zeile + 1
        ' Option values from here on go on lines of their own with no label. The reader reads them
        ' from column 1 at fixed line offsets: up to 10 characters each, except index 14, which
        ' gets only two.
        text(zeile) = temp_Para_BerOpt(7) & vbNewLine
        zeile = zeile + 1
        text(zeile) = temp_Para_BerOpt(8) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Anpassung Schichtmodul SoB" & vbNewLine
        zeile = zeile + 1
        text(zeile) = temp_Para_BerOpt(9) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Berücksichtigung der kryogenen Zugspanungen deaktivieren" & vbNewLine
        zeile = zeile + 1
        text(zeile) = temp_Para_BerOpt(10) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Anpassung g" & vbNewLine
        zeile = zeile + 1
        text(zeile) = temp_Para_BerOpt(11) & vbNewLine
        zeile = zeile + 1
        text(zeile) = temp_Para_BerOpt(12) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Prognoseoptionen" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        zeile = zeile + 1
        text(zeile) = "Zuordnung TOF zu Jahreszeiten (4 Klassen)" & vbNewLine
        zeile = zeile + 1
        ' Each of the five rows is a label followed by 13 tab-separated values, for columns 1 to
        ' 13 of rows 0 to 4. The reader skips the label by scanning to the first tab. It takes
        ' twelve tab-terminated fields and reads the thirteenth as the rest of the line, up to 10
        ' characters. Labels and values must therefore never contain a tab.
        zeilentext = "TOF"
        For i = 1 To 12
            zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(0, i)
        Next
        zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(0, 13) & vbNewLine
        text(zeile) = zeilentext
        zeile = zeile + 1
        zeilentext = "Klasse I"
        For i = 1 To 12
            zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(1, i)
        Next
        zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(1, 13) & vbNewLine
        text(zeile) = zeilentext
        zeile = zeile + 1
        zeilentext = "Klasse II"
        For i = 1 To 12
            zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(2, i)
        Next
        zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(2, 13) & vbNewLine
        text(zeile) = zeilentext
        zeile = zeile + 1
        zeilentext = "Klasse III"
        For i = 1 To 12
            zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(3, i)
        Next
        zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(3, 13) & vbNewLine
        text(zeile) = zeilentext
        zeile = zeile + 1
        zeilentext = "Klasse IV"
        For i = 1 To 12
            zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(4, i)
        Next
        zeilentext = zeilentext & vbTab & temp_SPP_Temp_Jahreszeit(4, 13) & vbNewLine
        text(zeile) = zeilentext
        zeile = zeile + 1
        text(zeile) = "maßgebende Dehnungen" & vbNewLine
        zeile = zeile + 1
        text(zeile) = temp_Para_BerOpt(14) & vbNewLine
        zeile = zeile + 1
        text(zeile) = "maximale Paketgröße" & vbNewLine
        zeile = zeile + 1
        text(zeile) = temp_Para_BerOpt(16) & vbNewLine

        ' This is the only place that creates the project folder. The list writers below open
        ' files in the same folder without creating it.
        pfad_Projekt_String = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\"
        If Not System.IO.Directory.Exists(pfad_Projekt_String) Then
            System.IO.Directory.CreateDirectory(pfad_Projekt_String)
        End If
        ' FreeFile returns an unused file number. OpenMode.Output creates the file or overwrites
        ' an existing one, so saving always replaces the whole file.
        datei_Nr = FreeFile()
        FileOpen(datei_Nr, pfad_Projekt_String & temp_Name & ".SPP", OpenMode.Output)
        ' Print adds no line break of its own, which is why each array entry already ends in
        ' vbNewLine. Entries above zeile are never printed.
        For i = 1 To zeile
            Print(datei_Nr, text(i))
        Next i
        FileClose(datei_Nr)

    End Sub

    ''' <summary>
    ''' Reads a file written by VELLATO_speichern. temp_Aufbau is resized to the stored layer count.
    ''' The other arrays are filled but not resized, so they must already reach index 3, 16, 9 and
    ''' (4, 13) respectively.
    ''' </summary>
    Public Shared Sub VELLATO_oeffnen(ByVal temp_Name As String, ByRef temp_Aufbau(,) As Object,
                                     ByRef temp_Ber_Methode As Integer, ByRef temp_Para_KontaktSp() As Object,
                                     ByRef temp_Para_BerOpt() As Object, ByRef temp_Para_VB() As Object,
                                     ByRef temp_SPP_Temp_Jahreszeit(,) As Double, ByRef temp_Error As Integer)

        ' Any runtime error after this point, such as a line that is too short or a value that
        ' will not convert, jumps to Fehler3. The sub then returns temp_Error = 1 and leaves the
        ' arrays partly filled.
        On Error GoTo Fehler3
        Dim pfad_Prognose_File As String = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & ".SPP"
        Dim datei_Nr As Long
        Dim zeile As Long
        Dim einlese_text(1) As String
        Dim Zeichen As String
        Dim datei_Info As String

        Dim i_anz_Spalten As Integer

        Dim Anz_Schichten, i, ii, iii As Integer
        Dim bb As Double
        Dim Feld_Anfang As Integer
        Dim iwert As Integer

        temp_Error = 0
        ' The reader expects einlese_text(k) to hold line k of the file, the same numbering
        ' VELLATO_speichern uses for text(k). A positive temp_Error ends the read before any array
        ' is touched.
        Call OpenFileFI(pfad_Prognose_File, datei_Nr, einlese_text, temp_Error)
        If temp_Error > 0 Then
            Exit Sub
        End If

        ' "Berechnungsmethode: " is 20 characters long, so the value starts at column 21. An empty
        ' third line falls back to method 1.
        If einlese_text(3) <> "" Then
            temp_Ber_Methode = Mid(einlese_text(3), 21, 5)
        Else
            temp_Ber_Methode = 1
        End If
        datei_Info = einlese_text(8)

        Anz_Schichten = Str2Val(Mid(datei_Info, 19, 10))
        zeile = 11
        If Anz_Schichten > 0 Then
            ' ReDim replaces the caller's array, so any earlier layer data is dropped. Row 0 keeps
            ' only the count in column 0.
            ReDim temp_Aufbau(Anz_Schichten, 7)
            temp_Aufbau(0, 0) = Anz_Schichten
            For ii = 1 To Anz_Schichten
                Zeichen = ""
                zeile = zeile + 1
                bb = 1
                ' Each layer row must hold six tabs, giving seven fields as written by
                ' VELLATO_speichern, because the scan stops only at a tab. bb ends one past the
                ' tab, so the first field covers columns 1 to bb-2.
                While Zeichen <> vbTab
                    Zeichen = Mid(einlese_text(zeile), bb, 1)
                    bb = bb + 1
                End While
                ' Worked example for the row "1<tab>A<tab>B<tab>40<tab>40<tab>1<tab>0.35". The
                ' first scan reads "1" at bb = 1 and the tab at bb = 2, ending with bb = 3.
                ' Mid(row, 1, 1) then gives "1", and Feld_Anfang becomes 3 for the next field.
                temp_Aufbau(ii, 1) = Str2Val(Mid(einlese_text(zeile), 1, bb - 2))
                Feld_Anfang = bb

                Zeichen = ""
                While Zeichen <> vbTab
                    Zeichen = Mid(einlese_text(zeile), bb, 1)
                    bb = bb + 1
                End While
                ' Fields 2 and 3 are kept as raw text, while the other fields go through Str2Val.
                ' The length bb - Feld_Anfang - 1 leaves out the closing tab.
                temp_Aufbau(ii, 2) = Mid(einlese_text(zeile), Feld_Anfang, bb - Feld_Anfang - 1)
                Feld_Anfang = bb
                Zeichen = ""
                While Zeichen <> vbTab
                    Zeichen = Mid(einlese_text(zeile), bb, 1)
                    bb = bb + 1
                End While
                temp_Aufbau(ii, 3) = Mid(einlese_text(zeile), Feld_Anfang, bb - Feld_Anfang - 1)
                Feld_Anfang = bb
                Zeichen = ""
                While Zeichen <> vbTab
                    Zeichen = Mid(einlese_text(zeile), bb, 1)
                    bb = bb + 1
                End While
                temp_Aufbau(ii, 4) = Str2Val(Mid(einlese_text(zeile), Feld_Anfang, bb - Feld_Anfang - 1))
                Feld_Anfang = bb
                Zeichen = ""
                While Zeichen <> vbTab
                    Zeichen = Mid(einlese_text(zeile), bb, 1)
                    bb = bb + 1
                End While
                temp_Aufbau(ii, 5) = Str2Val(Mid(einlese_text(zeile), Feld_Anfang, bb - Feld_Anfang - 1))
                Feld_Anfang = bb
                Zeichen = ""
                While Zeichen <> vbTab
                    Zeichen = Mid(einlese_text(zeile), bb, 1)
                    bb = bb + 1
                End While
                ' Field 7 is whatever follows the sixth tab, up to 10 characters.
                temp_Aufbau(ii, 6) = Str2Val(Mid(einlese_text(zeile), Feld_Anfang, bb - Feld_Anfang))
                temp_Aufbau(ii, 7) = Str2Val(Mid(einlese_text(zeile), bb, 10))
            Next ii
        End If
        ' These skips follow the exact line order written by VELLATO_speichern: separator, section
        ' title, separator, subtitle, then the "Art der Berechnung" line. Adding or removing a
        ' line in the writer shifts every later read.
        zeile = zeile + 5
        ' "Art der Berechnung: " is 20 characters, so the value starts at column 21. A zero
        ' becomes 1, the same default the writer applies.
        iii = Str2Val(Mid(einlese_text(zeile), 21, 10))
        If iii = 0 Then iii = 1
        zeile = zeile + 1
        temp_Para_KontaktSp(1) = iii
        ' "R konstant mit R: " is 18 characters and "Sig konstant mit Sig: " is 22, which gives
        ' value columns 19 and 23.
        temp_Para_KontaktSp(2) = Str2Val(Mid(einlese_text(zeile), 19, 10))
        zeile = zeile + 1
        temp_Para_KontaktSp(3) = Str2Val(Mid(einlese_text(zeile), 23, 10))

        ' Three lines on from the Sig value are separator, title and value, so this reads the
        ' value line. Only its first two characters are used.
        zeile = zeile + 3
        temp_Para_BerOpt(1) = Str2Val(Mid(einlese_text(zeile), 1, 2))

        ' "Temperaturanpassung nach: " is 26 characters, so the label starts at column 27. Any
        ' label other than "ncT" or "RDO" leaves index 2 at its previous value.
        zeile = zeile + 4
        datei_Info = Mid(einlese_text(zeile), 27, 5)
        If datei_Info = "ncT" Then
            temp_Para_BerOpt(2) = 1
        End If
        If datei_Info = "RDO" Then
            temp_Para_BerOpt(2) = 2
        End If
        ' This line is the name, a tab, then the number. The name is taken up to the tab, and
        ' everything after the tab is converted to Integer for index 4.
        zeile = zeile + 3
        Zeichen = ""
        bb = 1
        While Zeichen <> vbTab
            Zeichen = Mid(einlese_text(zeile), bb, 1)
            bb = bb + 1
        End While
        temp_Para_BerOpt(3) = Mid(einlese_text(zeile), 1, bb - 2)
        i_anz_Spalten = Len(einlese_text(zeile))
        iwert = Mid(einlese_text(zeile), bb, i_anz_Spalten)
        temp_Para_BerOpt(4) = iwert
        ' Five lines on, past separator, three title lines and this value line, comes the second
        ' name-tab-number pair, which fills indexes 5 and 6.
        zeile = zeile + 5
        Zeichen = ""
        bb = 1
        While Zeichen <> vbTab
            Zeichen = Mid(einlese_text(zeile), bb, 1)
            bb = bb + 1
        End While
        temp_Para_BerOpt(5) = Mid(einlese_text(zeile), 1, bb - 2)
        i_anz_Spalten = Len(einlese_text(zeile))
        iwert = Mid(einlese_text(zeile), bb, i_anz_Spalten)
        temp_Para_BerOpt(6) = iwert

        ' The label prefixes "DTV_SV: " (8 characters) and "fA: " to "f3: " (4 characters each)
        ' put the values at columns 9 and 5.
        zeile = zeile + 3
        temp_Para_VB(1) = Str2Val(Mid(einlese_text(zeile), 9, 10))
        zeile = zeile + 1
        temp_Para_VB(2) = Str2Val(Mid(einlese_text(zeile), 5, 10))
        zeile = zeile + 1
        temp_Para_VB(3) = Str2Val(Mid(einlese_text(zeile), 5, 10))
        zeile = zeile + 1
        temp_Para_VB(4) = Str2Val(Mid(einlese_text(zeile), 5, 10))
        zeile = zeile + 1
        temp_Para_VB(5) = Str2Val(Mid(einlese_text(zeile), 5, 10))
        zeile = zeile + 1
        Zeichen = ""
        bb = 1
        While Zeichen <> vbTab
            Zeichen = Mid(einlese_text(zeile), bb, 1)
            bb = bb + 1
        End While
        ' The fZ line is split at its tab: value 6 starts at column 5 and ends at the tab, and
        ' value 7 is up to three characters after it.
        temp_Para_VB(6) = Str2Val(Mid(einlese_text(zeile), 5, bb - 5))
        temp_Para_VB(7) = Str2Val(Mid(einlese_text(zeile), bb, 3))
        zeile = zeile + 1
        ' "Nutzungsdauer: " is 15 characters and "Jahr der Verkehrsfreigabe: " is 27, so the
        ' values start at columns 16 and 28, with widths 4 and 5.
        temp_Para_VB(8) = Str2Val(Mid(einlese_text(zeile), 16, 4))
        zeile = zeile + 1
        temp_Para_VB(9) = Str2Val(Mid(einlese_text(zeile), 28, 5))

        ' "Materialdatenbank: " is 19 characters. Up to 50 characters from column 20 are kept as
        ' text, not converted.
        zeile = zeile + 2
        datei_Info = Mid(einlese_text(zeile), 20, 50)
        temp_Para_BerOpt(15) = datei_Info

        ' Five lines on, past separator, title, separator and subtitle, is the first unlabelled
        ' option value. The later steps of 1 or 2 skip the subtitle lines between values.
        zeile = zeile + 5
        temp_Para_BerOpt(7) = Str2Val(Mid(einlese_text(zeile), 1, 10))
        zeile = zeile + 1
        temp_Para_BerOpt(8) = Str2Val(Mid(einlese_text(zeile), 1, 10))
        zeile = zeile + 2
        temp_Para_BerOpt(9) = Str2Val(Mid(einlese_text(zeile), 1, 10))
        zeile = zeile + 2
        temp_Para_BerOpt(10) = Str2Val(Mid(einlese_text(zeile), 1, 10))
        zeile = zeile + 2
        temp_Para_BerOpt(11) = Str2Val(Mid(einlese_text(zeile), 1, 10))
        zeile = zeile + 1
        temp_Para_BerOpt(12) = Str2Val(Mid(einlese_text(zeile), 1, 10))

        ' The TOF row sits five lines after index 12, past separator, title, separator and
        ' subtitle. The first scan only skips the row label.
        zeile = zeile + 5
        Zeichen = ""
        bb = 1
        While Zeichen <> vbTab
            Zeichen = Mid(einlese_text(zeile), bb, 1)
            bb = bb + 1
        End While
        ' bb keeps advancing across the row, and each field starts where the previous tab ended.
        ' The thirteenth value has no closing tab, so it is read as up to 10 characters after the
        ' twelfth tab.
        For i = 1 To 12
            Feld_Anfang = bb
            Zeichen = ""
            While Zeichen <> vbTab
                Zeichen = Mid(einlese_text(zeile), bb, 1)
                bb = bb + 1
            End While
            temp_SPP_Temp_Jahreszeit(0, i) = Str2Val(Mid(einlese_text(zeile), Feld_Anfang, bb - Feld_Anfang - 1))
        Next
        temp_SPP_Temp_Jahreszeit(0, 13) = Str2Val(Mid(einlese_text(zeile), bb, 10))
        ' The four class rows follow directly and use the same layout. bb restarts at 1 for each
        ' row, and the label is skipped again.
        For ii = 1 To 4
            zeile = zeile + 1
            Zeichen = ""
            bb = 1
            While Zeichen <> vbTab
                Zeichen = Mid(einlese_text(zeile), bb, 1)
                bb = bb + 1
            End While
            For i = 1 To 12
                Feld_Anfang = bb
                Zeichen = ""
                While Zeichen <> vbTab
                    Zeichen = Mid(einlese_text(zeile), bb, 1)
                    bb = bb + 1
                End While
                temp_SPP_Temp_Jahreszeit(ii, i) = Str2Val(Mid(einlese_text(zeile), Feld_Anfang, bb - Feld_Anfang - 1))
            Next
            temp_SPP_Temp_Jahreszeit(ii, 13) = Str2Val(Mid(einlese_text(zeile), bb, 10))
        Next ii

        ' The last two values each sit two lines down, below their title lines. Index 14 uses only
        ' two characters, while index 16 uses up to 10.
        zeile = zeile + 2
        temp_Para_BerOpt(14) = Str2Val(Mid(einlese_text(zeile), 1, 2))
        zeile = zeile + 2
        temp_Para_BerOpt(16) = Str2Val(Mid(einlese_text(zeile), 1, 10))


        Exit Sub

Fehler3:
        temp_Error = 1
        Exit Sub

    End Sub

    ''' <summary>
    ''' Fills temp_SPP_Auswahl with one row per readable .SPP file found in the subfolders of the
    ''' Spurrinne folder. Column 1 holds the file name without extension, and column 2 holds the
    ''' first digit of its method value.
    ''' </summary>
    Public Shared Sub VELLATO_Auswahl(ByRef temp_SPP_Auswahl(,) As Object)

        Dim datei_Nr As Long
        Dim Pfad_Projekt_String As String
        Dim einlese_text(1) As String
        Dim fehler As Integer
        Dim length As Integer
        Dim projekt_name As String

        Dim iwert, c As Integer

        ' The array starts with a count of 0, so a caller still gets a usable empty result when
        ' the folder is missing and the sub returns after the message.
        ReDim temp_SPP_Auswahl(1, 2)
        temp_SPP_Auswahl(0, 0) = 0
        Pfad_Projekt_String = Prog_Projekt_Pfad & "Spurrinne\"
        If Not System.IO.Directory.Exists(Pfad_Projekt_String) Then
            MessageBox.Show("Keine Datei gefunden!")
            Exit Sub
        End If
        Dim candidates = Directory.GetDirectories(Pfad_Projekt_String)
        Dim count As Integer = candidates.Count() 'Anzahl Unterordner
        ' Row 0 holds the number of subfolders, not the number of rows filled. Rows are filled in
        ' the order files are found, so rows for folders with no readable .SPP file stay empty at
        ' the end.
        ReDim temp_SPP_Auswahl(count, 2)
        temp_SPP_Auswahl(0, 0) = count

        iwert = 0
        Pfad_Projekt_String = Prog_Projekt_Pfad & "Spurrinne\"
        Dim subdirs() As String = Directory.GetDirectories(Pfad_Projekt_String)
        Dim dirInfo = New DirectoryInfo(Pfad_Projekt_String)
        Dim files() As FileInfo = dirInfo.GetFiles("*.SPP")
        For Each subdir In subdirs
            dirInfo = New DirectoryInfo(subdir)
            Dim files_subdir = dirInfo.GetFiles("*.SPP")
            For Each file In files_subdir

                length = Len(file.Name)
                ' The last four characters, ".SPP", are cut off to give the project name. For
                ' "Test.SPP" the name is "Test".
                projekt_name = Mid(file.Name, 1, length - 4)
                Pfad_Projekt_String = subdir & "\" & projekt_name & ".SPP"
                fehler = 0
                Call OpenFileFI(Pfad_Projekt_String, datei_Nr, einlese_text, fehler)
                If fehler > 0 Then
                    ' A file that cannot be opened is skipped, and the scan goes on with the next
                    ' one.
                    Continue For
                End If
                ' Only column 21, the first character of the method value, is kept, whereas
                ' VELLATO_oeffnen reads up to five.
                c = Mid(einlese_text(3), 21, 1)
                iwert = iwert + 1
                temp_SPP_Auswahl(iwert, 1) = projekt_name
                temp_SPP_Auswahl(iwert, 2) = c
            Next
        Next subdir
Fehler4:

    End Sub

    ''' <summary>
    ''' Writes the .SPE list: seven header lines and one fixed-width row per element, where row i
    ''' holds columns 5, 1, 2, 3 and 4 of temp_SPP_ElNrZuord, in that order. temp_SPP_ElNrZuord(0,
    ''' 0) must hold the element count. The project folder must already exist, since this sub does
    ''' not create it.
    ''' </summary>
    Public Shared Sub VELLATO_Mod_ElementListe_speichern(ByVal temp_Name As String, ByVal temp_SPP_ElNrZuord(,) As Integer)
        Dim komma As String
        Dim zeilentext As String
        Dim einlese_text(1) As String
        Dim pfad_Prognose_File As String
        Dim i, datei_Nr, zeile As Integer
        Dim Elementanzahl As Integer

        ReDim einlese_text(7 + temp_SPP_ElNrZuord(0, 0))
        einlese_text(1) = "####################################################################" & vbNewLine
        einlese_text(2) = "Bezeichnung für Spurrinnenmodell: " & temp_Name & vbNewLine
        einlese_text(3) = "####################################################################" & vbNewLine
        einlese_text(4) = "Anzahl Elemente: " & temp_SPP_ElNrZuord(0, 0) & vbNewLine
        einlese_text(5) = "####################################################################" & vbNewLine
        einlese_text(6) = "|El.-Nr.   |Sub.S.-Nr.| Kn.-Nr.1 | Kn.-Nr.2 | Kn.-Nr.3 | Kn.-Nr.4 | " & vbNewLine
        einlese_text(7) = "####################################################################" & vbNewLine

        Elementanzahl = temp_SPP_ElNrZuord(0, 0)


        zeile = 7

        For i = 1 To Elementanzahl
            zeile = zeile + 1
            einlese_text(zeile) = "|"
            ' Each cell is ten characters: a leading space, the value, then padding, cut to ten.
            ' For i = 7, " " with "7" inserted at index 1 is " 7" plus nine spaces, and Mid keeps
            ' the first ten. Values longer than nine characters are truncated.
            komma = "          "
            zeilentext = komma.Insert(1, i)
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            ' Cells start at columns 2, 13, 24, 35, 46 and 57, each after a "|", so values start
            ' one column later. VELLATO_Mod_ElementListe_einlesen reads nine characters from
            ' columns 14, 25, 36, 47 and 58 and skips the element number.
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_ElNrZuord(i, 5)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_ElNrZuord(i, 1)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_ElNrZuord(i, 2)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_ElNrZuord(i, 3)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_ElNrZuord(i, 4)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|" & vbNewLine


        Next i

        pfad_Prognose_File = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\"
        datei_Nr = FreeFile()
        FileOpen(datei_Nr, pfad_Prognose_File & temp_Name & ".SPE", OpenMode.Output)
        For i_datei As Integer = 1 To zeile
            Print(datei_Nr, einlese_text(i_datei))
        Next i_datei

        FileClose(datei_Nr)

    End Sub

    ''' <summary>
    ''' Reads the .SPE list back into temp_SPP_ElNrZuord, resizing it to the stored count. "Anzahl
    ''' Elemente: " is 17 characters, so the count starts at column 18. On a positive temp_error
    ''' from OpenFileFI the array is left as it was.
    ''' </summary>
    Public Shared Sub VELLATO_Mod_ElementListe_einlesen(ByVal temp_Name As String, ByRef temp_SPP_ElNrZuord(,) As Integer, ByRef temp_error As Integer)
        Dim einlese_text(1) As String
        Dim pfad_Prognose_File As String
        Dim datei_Nr As Long
        Dim zeile As Long
        Dim Elementanzahl As Long
        Dim x As Double
        Dim datei_Info As String

        pfad_Prognose_File = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & ".SPE"
        temp_error = 0
        Call OpenFileFI(pfad_Prognose_File, datei_Nr, einlese_text, temp_error)
        If temp_error <= 0 Then
            Elementanzahl = Mid(einlese_text(4), 18, 10)
            ReDim temp_SPP_ElNrZuord(Elementanzahl, 5)
            temp_SPP_ElNrZuord(0, 0) = Elementanzahl
            zeile = 7
            For x = 1 To Elementanzahl
                zeile = zeile + 1
                datei_Info = Mid(einlese_text(zeile), 14, 9)
                temp_SPP_ElNrZuord(x, 5) = datei_Info
                datei_Info = Mid(einlese_text(zeile), 25, 9)
                temp_SPP_ElNrZuord(x, 1) = datei_Info
                datei_Info = Mid(einlese_text(zeile), 36, 9)
                temp_SPP_ElNrZuord(x, 2) = datei_Info
                datei_Info = Mid(einlese_text(zeile), 47, 9)
                temp_SPP_ElNrZuord(x, 3) = datei_Info
                datei_Info = Mid(einlese_text(zeile), 58, 9)
                temp_SPP_ElNrZuord(x, 4) = datei_Info

            Next x
        End If

    End Sub

    ''' <summary>
    ''' Writes the .SPK node list in the same fixed-width scheme as the element list: row i holds
    ''' the node number, then columns 1, 2 and 3 of temp_SPP_KoordKn. All values go through an
    ''' Integer array, so the coordinates are whole numbers. The project folder must already exist.
    ''' </summary>
    Public Shared Sub VELLATO_Mod_KnotenListe_speichern(ByVal temp_Name As String, ByVal temp_SPP_KoordKn(,) As Integer)
        Dim komma As String
        Dim zeilentext As String
        Dim einlese_text(1) As String
        Dim pfad_Prognose_File As String
        Dim i, datei_Nr, zeile As Integer
        Dim Knotenanzahl As Integer

        ReDim einlese_text(7 + temp_SPP_KoordKn(0, 0))
        einlese_text(1) = "####################################################################" & vbNewLine
        einlese_text(2) = "Bezeichnung für Spurrinnenmodell: " & temp_Name & vbNewLine
        einlese_text(3) = "####################################################################" & vbNewLine
        einlese_text(4) = "Anzahl Knoten: " & temp_SPP_KoordKn(0, 0) & vbNewLine
        einlese_text(5) = "####################################################################" & vbNewLine
        einlese_text(6) = "|Kn.-Nr.   |Koord. x  |Koord. z  |SubS-Nr   |" & vbNewLine
        einlese_text(7) = "####################################################################" & vbNewLine

        Knotenanzahl = temp_SPP_KoordKn(0, 0)


        zeile = 7

        For i = 1 To Knotenanzahl
            zeile = zeile + 1
            einlese_text(zeile) = "|"
            komma = "          "
            zeilentext = komma.Insert(1, i)
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_KoordKn(i, 1)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_KoordKn(i, 2)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            zeilentext = komma.Insert(1, Str2ValStr_Komma(temp_SPP_KoordKn(i, 3)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|" & vbNewLine


        Next i

        pfad_Prognose_File = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\"
        datei_Nr = FreeFile()
        FileOpen(datei_Nr, pfad_Prognose_File & temp_Name & ".SPK", OpenMode.Output)
        For i_datei As Integer = 1 To zeile
            Print(datei_Nr, einlese_text(i_datei))
        Next i_datei

        FileClose(datei_Nr)

    End Sub

    ''' <summary>
    ''' Reads the .SPK list back. "Anzahl Knoten: " is 15 characters, so the count starts at column
    ''' 16. The nine-character slots at columns 14, 25 and 36 fill columns 1 to 3 of each node row.
    ''' </summary>
    Public Shared Sub VELLATO_Mod_KnotenListe_einlesen(ByVal temp_Name As String, ByRef temp_SPP_KoordKn(,) As Integer, ByRef temp_error As Integer)
        Dim einlese_text(1) As String
        Dim pfad_Prognose_File As String
        Dim datei_Nr As Long
        Dim zeile As Long
        Dim Knotenanzahl As Long
        Dim x As Double
        Dim datei_Info As String

        pfad_Prognose_File = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & ".SPK"
        temp_error = 0
        Call OpenFileFI(pfad_Prognose_File, datei_Nr, einlese_text, temp_error)
        If temp_error <= 0 Then
            Knotenanzahl = Mid(einlese_text(4), 16, 10)
            ReDim temp_SPP_KoordKn(Knotenanzahl, 3)
            temp_SPP_KoordKn(0, 0) = Knotenanzahl
            zeile = 7
            For x = 1 To Knotenanzahl
                zeile = zeile + 1
                datei_Info = Mid(einlese_text(zeile), 14, 9)
                temp_SPP_KoordKn(x, 1) = datei_Info
                datei_Info = Mid(einlese_text(zeile), 25, 9)
                temp_SPP_KoordKn(x, 2) = datei_Info
                datei_Info = Mid(einlese_text(zeile), 36, 9)
                temp_SPP_KoordKn(x, 3) = datei_Info

            Next x
        End If

    End Sub


    Public Shared Sub VELLATO_Beanspruch_10t_einlesen(ByVal temp_Name As String, ByRef temp_SPP_Daten_Ber_10t(,,) As Object, ByRef temp_Error As Integer)
        Dim einlese_text(1) As String
        Dim datei_Nr As Long
        Dim Pfad_Projekt_String As String
        Dim zeile As Long
        Dim Knotenanzahl As Long
        Dim ND As Integer
        Dim t_Para(20) As Double
        Dim i_Knoten As Long
        Dim iiND As Double

        Pfad_Projekt_String = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & "_Beansp.SPK"
        temp_Error = 0
        Call OpenFileFI(Pfad_Projekt_String, datei_Nr, einlese_text, temp_Error)
        If temp_Error <= 0 Then
            Knotenanzahl = Mid(einlese_text(4), 16, 10)
            ND = Mid(einlese_text(5), 28, 10)
            ReDim temp_SPP_Daten_Ber_10t(Knotenanzahl, ND, 18)
            temp_SPP_Daten_Ber_10t(0, 0, 0) = Knotenanzahl
            temp_SPP_Daten_Ber_10t(0, 0, 1) = ND
            zeile = 7
            For iiND = 1 To ND
                zeile = zeile + 3
                For i_Knoten = 1 To Knotenanzahl
                    zeile = zeile + 1
                    ' Column k of a node line is read as ten characters starting at 13 + 11 × (k −
                    ' 1), which puts column 18 at position 200.
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 13, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 1) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 24, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 2) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 35, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 3) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 46, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 4) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 57, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 5) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 68, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 6) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 79, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 7) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 90, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 8) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 101, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 9) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 112, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 10) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 123, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 11) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 134, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 12) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 145, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 13) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 156, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 14) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 167, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 15) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 178, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 16) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 189, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 17) = t_Para(1)
                    t_Para(1) = Str2Val(Mid(einlese_text(zeile), 200, 10))
                    temp_SPP_Daten_Ber_10t(i_Knoten, iiND, 18) = t_Para(1)
                Next i_Knoten
            Next iiND
        End If

    End Sub

    ''' <summary>
    ''' Reads two values per node and block from _EpsPl_Knoten.SPK. The node count comes from
    ''' temp_SPP_KoordKn(0, 0) and the block count from temp_ND, not from the file, so both must
    ''' match the file. Row 0 of the result is left empty.
    ''' </summary>
    Public Shared Sub VELLATO_EpsPlastisch_KnotenListe_einlesen(ByVal temp_Name As String, ByVal temp_SPP_KoordKn(,) As Integer, ByRef temp_SPP_Daten_eps_plastisch_Kn(,,) As Object, ByVal temp_ND As Integer, ByRef temp_error As Integer)
        Dim einlese_text(1) As String
        Dim pfad_Prognose_File As String
        Dim datei_Nr As Long
        Dim zeile As Long
        Dim Knotenanzahl As Long
        Dim x As Double
        Dim iii As Integer
        Dim t_Para As Double


        pfad_Prognose_File = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & "_EpsPl_Knoten.SPK"
        temp_error = 0
        Call OpenFileFI(pfad_Prognose_File, datei_Nr, einlese_text, temp_error)
        If temp_error <= 0 Then

            Knotenanzahl = temp_SPP_KoordKn(0, 0)
            ReDim temp_SPP_Daten_eps_plastisch_Kn(Knotenanzahl, temp_ND, 2)

            zeile = 6
            For iii = 1 To temp_ND
                zeile = zeile + 3
                For x = 1 To Knotenanzahl
                    zeile = zeile + 1

                    t_Para = Str2Val(Mid(einlese_text(zeile), 13, 12))
                    temp_SPP_Daten_eps_plastisch_Kn(x, iii, 1) = t_Para
                    t_Para = Str2Val(Mid(einlese_text(zeile), 26, 12))
                    temp_SPP_Daten_eps_plastisch_Kn(x, iii, 2) = t_Para

                Next x
            Next iii

        End If

    End Sub

    ''' <summary>
    ''' Reads _VerschPl_Knoten.SPK the same way as the strain list, but each block has four header
    ''' lines instead of three. The third header line carries one value per block.
    ''' </summary>
    Public Shared Sub VELLATO_VerschPlastisch_KnotenListe_einlesen(ByVal temp_Name As String, ByVal temp_SPP_KoordKn(,) As Integer, ByRef temp_SPP_Daten_Verschiebung_plastisch_Kn(,,) As Object, ByVal temp_ND As Integer, ByRef temp_error As Integer)
        Dim einlese_text(1) As String
        Dim pfad_Prognose_File As String
        Dim datei_Nr As Long
        Dim zeile As Long
        Dim Knotenanzahl As Long
        Dim x As Double
        Dim iii As Integer
        Dim t_Para As Double


        pfad_Prognose_File = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\" & temp_Name & "_VerschPl_Knoten.SPK"
        temp_error = 0
        Call OpenFileFI(pfad_Prognose_File, datei_Nr, einlese_text, temp_error)
        If temp_error <= 0 Then

            Knotenanzahl = temp_SPP_KoordKn(0, 0)
            ReDim temp_SPP_Daten_Verschiebung_plastisch_Kn(Knotenanzahl, temp_ND, 2)

            zeile = 6
            For iii = 1 To temp_ND
                zeile = zeile + 3
                t_Para = Str2Val(Mid(einlese_text(zeile), 23, 12))
                temp_SPP_Daten_Verschiebung_plastisch_Kn(0, iii, 2) = t_Para
                zeile = zeile + 1
                For x = 1 To Knotenanzahl
                    zeile = zeile + 1
                    t_Para = Str2Val(Mid(einlese_text(zeile), 13, 12))
                    temp_SPP_Daten_Verschiebung_plastisch_Kn(x, iii, 1) = t_Para
                    t_Para = Str2Val(Mid(einlese_text(zeile), 26, 12))
                    temp_SPP_Daten_Verschiebung_plastisch_Kn(x, iii, 2) = t_Para

                Next x
            Next iii

        End If

    End Sub
    ''' <summary>
    ''' Writes the .SPS file: six header lines, then one row per entry 1..n of
    ''' temp_SPP_MSPT_Statistik, where entry 0 holds n. The project folder must already exist.
    ''' </summary>
    Public Shared Sub VELLATO_MSPT_speichern(ByVal temp_Name As String, ByVal temp_SPP_MSPT_Statistik() As Object)
        Dim zeilentext As String
        Dim komma As String
        Dim einlese_text(1) As String
        Dim pfad_Prognose_File As String
        Dim datei_Nr, zeile As Integer
        Dim i_daten As Object


        ReDim einlese_text(3 + 3 + temp_SPP_MSPT_Statistik(0))
        einlese_text(1) = "####################################################################" & vbNewLine
        einlese_text(2) = "Bezeichnung für Spurrinnenmodell: " & temp_Name & vbNewLine
        einlese_text(3) = "####################################################################" & vbNewLine
        einlese_text(4) = "Anzahl Berechnugen: " & temp_SPP_MSPT_Statistik(0) & vbNewLine
        einlese_text(5) = "####################################################################" & vbNewLine
        einlese_text(6) = "|Ber.-Nr.  |MSPT [mm] |" & vbNewLine


        zeile = 6
        For i_daten = 1 To temp_SPP_MSPT_Statistik(0)
            zeile = zeile + 1
            einlese_text(zeile) = "|"
            komma = "          "
            ' Each row is "|", the row number in a ten-character cell, "|", then the value in a
            ' twelve-character cell, then "|". The wider cell leaves room for up to eleven
            ' characters after the leading space.
            zeilentext = komma.Insert(1, i_daten)
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 10) & "|"
            komma = "            "
            ' Round comes from System.Math and keeps two decimals, rounding halves to the nearest
            ' even digit. The rounded number then goes through Str2ValStr_Komma before being
            ' placed in the cell.
            zeilentext = komma.Insert(1, Str2ValStr_Komma(Round(temp_SPP_MSPT_Statistik(i_daten), 2)))
            einlese_text(zeile) = einlese_text(zeile) & Mid(zeilentext, 1, 12) & "|" & vbNewLine

        Next i_daten

        pfad_Prognose_File = Prog_Projekt_Pfad & "Spurrinne\" & temp_Name & "\"
        datei_Nr = FreeFile()
        FileOpen(datei_Nr, pfad_Prognose_File & temp_Name & "_MSPT_Statistik.SPS", OpenMode.Output)
        For i_datei As Integer = 1 To zeile
            Print(datei_Nr, einlese_text(i_datei))
        Next i_datei

        FileClose(datei_Nr)

    End Sub


End Class
