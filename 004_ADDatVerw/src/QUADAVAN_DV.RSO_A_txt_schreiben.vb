' Builds the plain-text control file for a dimensioning run and writes it to disk as <name>.PRB in
' a per-run folder under the project path. The single shared method collects the output lines in a
' string array indexed from 1, and each line carries its own line break. z1 tracks the last filled
' index, so a section can grow by as many layer or point rows as the caller supplies. The layer
' and point counts come from element (0, 0) of those arrays, while row 0 of other tables holds
' section-wide values. Some option slots are set to defaults in place before they are written, and
' the file is opened only after all text is assembled.
Imports System.IO
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0.Mod_0
Imports System.Data.OleDb
Imports AD_ERROR
Imports System.Drawing.Drawing2D
Imports System


Partial Public Class QUADAVAN_DV

    ''' <summary>  '''''-----------------------------------------------------------------------------------------------------
    ''' ''''                            Schreiben der ADtoPave - Datei (Steuerdatei für den Dimensionierungsbefehl)
    ''' ''''************************************************************************************************************       
    ''' </summary>
    Public Shared Sub RSO_A_txt_schreiben(ByVal temp_Prog_RDO_RSO_Name As String, _
                                          ByVal temp_Prog_Aufbau(,) As Object, _
                                          ByRef temp_Prog_Ber_Methode() As Integer, _
                                          ByRef temp_Prog_BerPunkte(,) As Object, _
                                          ByRef temp_Prog_Para_KontaktSp() As Object, _
                                          ByRef temp_Prog_Para_BerOpt() As Object, _
                                          ByRef temp_Prog_Para_VB() As Object, _
                                          ByRef temp_Prog_Para_RDO_RSO() As Object, _
                                          ByVal temp_Prob_Mat_Diskr(,) As Object, _
                                          ByVal temp_Prob_SDicke_Diskr(,) As Object, _
                                          ByRef temp_Error As Integer)

        ' z1 is the index of the last line stored in Text and is advanced before every store. q1
        ' walks table columns and i walks table rows.
        Dim z1, q1, i As Integer
        Dim Text As String()
        Dim eintrag As String
        Dim Pf As String
        Dim Dateinummer As Integer


        ' Slot 0 is never used and the write loop prints indices 1 to z1, so the 400 slots bound
        ' section lines plus layer and point rows together. A store past index 400 raises an
        ' IndexOutOfRangeException before any file is opened.
        ReDim Text(400)
        Text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' The version label is a literal and does not come from the inputs.
        Text(2) = "ADtoPave Version: 2025.02.007" & vbNewLine
        ' Elements 0 and 1 of the method array go into this header, and element 2 is written later
        ' under the calculation parameters.
        Text(3) = "Berechnungsverfahren: " & temp_Prog_Ber_Methode(0) & vbNewLine
        Text(4) = "Verfahrensart: " & temp_Prog_Ber_Methode(1) & vbNewLine
        Text(5) = "Bezeichnung für Dimensionierungsrechnung: " & temp_Prog_RDO_RSO_Name & vbNewLine

        'Schreiben Schichtenaufbau
        Text(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Text(7) = "Befestigungsaufbau" & vbNewLine
        ' Element (0, 0) is printed here and also bounds both the layer loop and the
        ' material-discretisation loop below. It is an Object converted at run time to the loop
        ' bound, so a value of 0 prints the header with no rows.
        Text(8) = "Anzahl Schichten: " & temp_Prog_Aufbau(0, 0) & vbNewLine
        Text(9) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Text(10) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Kennung" & vbTab & "Dicke [mm]" & vbTab & "Gesamtdicke [mm]" & vbTab & "Verbund.-Faktor" & vbTab & _
                    "Querdehnzahl" & vbNewLine

        Text(11) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' The fixed header fills indices 1 to 11, so the first layer row lands at 12. With three
        ' layers, rows fill 12 to 14 and z1 ends at 14.
        z1 = 11
        For i = 1 To temp_Prog_Aufbau(0, 0)
            eintrag = temp_Prog_Aufbau(i, 1)
            ' Columns 1 to 7 of each layer row are joined with tabs in the order of the column
            ' titles above. The last column carries the line break, and column 1 starts the entry
            ' without a leading tab.
            For q1 = 2 To 6
                eintrag = eintrag & vbTab & temp_Prog_Aufbau(i, q1)
            Next
            eintrag = eintrag & vbTab & temp_Prog_Aufbau(i, 7) & vbNewLine
            z1 = z1 + 1
            Text(z1) = eintrag
        Next


        'Schreiben Diskretisierungsparameter für Schichtenaufbau
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Diskretisierungsparameter für Materialeigenschaften" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Index für Masterkurve" & vbTab & "Anzahl Klassen" & vbTab & "Unter.-W." & vbTab & _
                    "Index Ermüdungsfunktion" & vbTab & "Anzahl Klassen" & vbTab & "Unter.-W." & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        For i = 1 To temp_Prog_Aufbau(0, 0)
            ' This loop uses the same row count as the layer table, so this table needs at least
            ' that many rows, and each row writes columns 1 to 8. Continuing the three-layer
            ' example, the four section lines take 15 to 18 and these rows take 19 to 21.
            eintrag = temp_Prob_Mat_Diskr(i, 1)
            For q1 = 2 To 7
                eintrag = eintrag & vbTab & temp_Prob_Mat_Diskr(i, q1)
            Next
            eintrag = eintrag & vbTab & temp_Prob_Mat_Diskr(i, 8) & vbNewLine
            z1 = z1 + 1
            Text(z1) = eintrag
        Next

        'Schreiben Diskretisierungsparameter der Schichtdicke
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Diskretisierungsparameter der Schichdicke" & vbNewLine
        z1 = z1 + 1
        ' Row 0 of the thickness-discretisation table holds two section-wide settings in columns 1
        ' and 2, and the table data starts at row 1.
        Text(z1) = "Art der Schichtdickenbestimmung :" & temp_Prob_SDicke_Diskr(0, 1) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "S.-Nr. für Variabilität der Asp.-Dicke :" & temp_Prob_SDicke_Diskr(0, 2) & vbNewLine
        z1 = z1 + 1

        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Schicht.-Bez." & vbTab & "Index für Diskr." & vbTab & "Anzahl Klassen" & vbTab & "Unter.-W." & vbTab & _
                    "Standard.-Abw." & vbTab & "Mittelwert" & vbTab & "Dateiname" & vbTab & "Irrtums.-W." & vbTab & "Anzahl Erf.-Punkte" & vbTab & _
                    "min. S.-Dicke" & vbNewLine


        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        ' Only row 1 is written, whatever the layer count, and its ten columns match the ten
        ' titles in the header line above.
        For i = 1 To 1
            eintrag = temp_Prob_SDicke_Diskr(i, 1)
            For q1 = 2 To 9
                eintrag = eintrag & vbTab & temp_Prob_SDicke_Diskr(i, q1)
            Next
            eintrag = eintrag & vbTab & temp_Prob_SDicke_Diskr(i, 10) & vbNewLine
            z1 = z1 + 1
            Text(z1) = eintrag
        Next

        ' Schreiben Berechnungsparameter
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Berechnungsparameter" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Berechnungsmethode: " & temp_Prog_Ber_Methode(2) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Art der Berechnung der Kontaktspannung" & vbNewLine

        ' A contact-stress type of 0 counts as unset and is replaced by type 1 with R = 150 and
        ' Sig = 0.8. The defaults are stored in the caller's array, so the caller sees them after
        ' the call.
        If temp_Prog_Para_KontaktSp(1) = 0 Then
            temp_Prog_Para_KontaktSp(1) = 1
            temp_Prog_Para_KontaktSp(2) = 150
            temp_Prog_Para_KontaktSp(3) = 0.8
        End If

        z1 = z1 + 1
        Text(z1) = "Art der Berechnung: " & temp_Prog_Para_KontaktSp(1) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "R konstant mit R: " & temp_Prog_Para_KontaktSp(2) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Sig konstant mit Sig: " & temp_Prog_Para_KontaktSp(3) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Nachweispunkte/Berechnungspunkte" & vbNewLine


        z1 = z1 + 1
        Text(z1) = "Anzahl: " & temp_Prog_BerPunkte(0, 0) & vbNewLine


        ' The column header is stored at z1 + 1 before z1 is advanced, which ends in the same
        ' place as the advance-then-store pattern used elsewhere.
        Text(z1 + 1) = "Schichtnummer" & vbTab & "x-Koord." & vbTab & "y-Koord." & vbTab & "z-Koord." & vbTab & "Nachweis" & vbNewLine
        z1 = z1 + 1

        ' Element (0, 0) of the point table is the point count, and each row from 1 to that count
        ' adds five tab-separated values. Row 0 also supplies columns 1 and 3, which are written
        ' at the end of the file.
        For i = 1 To temp_Prog_BerPunkte(0, 0)
            eintrag = temp_Prog_BerPunkte(i, 1) & vbTab & temp_Prog_BerPunkte(i, 2) & vbTab & temp_Prog_BerPunkte(i, 3) & vbTab & temp_Prog_BerPunkte(i, 4) & vbTab & _
                      temp_Prog_BerPunkte(i, 5) & vbNewLine
            z1 = z1 + 1
            Text(z1) = eintrag
        Next

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Querdehnzahl" & vbNewLine
        ' A Poisson-ratio option of 0 is replaced by 2 in the caller's array before it is written.
        If temp_Prog_Para_BerOpt(1) = 0 Then
            temp_Prog_Para_BerOpt(1) = 2
        End If
        z1 = z1 + 1
        Text(z1) = temp_Prog_Para_BerOpt(1) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Prognoseparameter" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        z1 = z1 + 1
        Dim eingabe As String = ""

        ' Option element 2 selects the temperature adaptation label. A value of 1 gives ncT, and
        ' both 2 and zero or negative give RDO; only these cases store a line at this index.
        If temp_Prog_Para_BerOpt(2) > 0 Then
            If temp_Prog_Para_BerOpt(2) = 1 Then
                eingabe = "ncT"
                Text(z1) = "Temperaturanpassung nach: " & eingabe & vbNewLine
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                eingabe = "RDO"
                Text(z1) = "Temperaturanpassung nach: " & eingabe & vbNewLine
            End If
        Else
            eingabe = "RDO"
            Text(z1) = "Temperaturanpassung nach: " & eingabe & vbNewLine
        End If


        z1 = z1 + 1
        Text(z1) = "Häufigkeitsverteilung der TOF" & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        z1 = z1 + 1
        ' The TOF distribution name (element 3) and number (element 4) are written only when
        ' element 2 and the number are both positive. Otherwise the row reads "-" and 0, so this
        ' section always has exactly one data row.
        If temp_Prog_Para_BerOpt(2) > 0 Then
            If temp_Prog_Para_BerOpt(4) > 0 Then
                Text(z1) = temp_Prog_Para_BerOpt(3) & vbTab & temp_Prog_Para_BerOpt(4) & vbNewLine
            Else
                Text(z1) = "-" & vbTab & "0" & vbNewLine
            End If
        Else
            Text(z1) = "-" & vbTab & "0" & vbNewLine
        End If


        'Auswahl Achslastklasse
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Auswahl Achslastklassen" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Häufigkeitsverteilung der ALK" & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        z1 = z1 + 1

        ' The axle-load distribution follows the same pattern, keyed only on its number in element
        ' 6, with its name in element 5.
        If temp_Prog_Para_BerOpt(6) > 0 Then
            Text(z1) = temp_Prog_Para_BerOpt(5) & vbTab & temp_Prog_Para_BerOpt(6) & vbNewLine
        Else
            Text(z1) = "-" & vbTab & "0" & vbNewLine
        End If

        'Verkehrbelastung
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Verkehrsbelastung" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "DTV_SV: " & temp_Prog_Para_VB(1) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "fA: " & temp_Prog_Para_VB(2) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "f1: " & temp_Prog_Para_VB(3) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "f2: " & temp_Prog_Para_VB(4) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "f3: " & temp_Prog_Para_VB(5) & vbNewLine
        z1 = z1 + 1
        ' fZ takes two values, elements 6 and 7, on one tab-separated line. Element 8 of the
        ' traffic array is not written, and element 9 is the assessment year.
        Text(z1) = "fZ: " & temp_Prog_Para_VB(6) & vbTab & temp_Prog_Para_VB(7) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Jahr der Substanzbewertung: " & temp_Prog_Para_VB(9) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        'Parameter für Dimensionierungsrechnung
        z1 = z1 + 1
        Text(z1) = "Parameter der RDO" & vbNewLine
        z1 = z1 + 1
        ' Elements 1 to 5 of the parameter array are written in fixed order. Elements 6 and 7
        ' follow after a separator, and element 8 names the material database further down.
        Text(z1) = "F: " & temp_Prog_Para_RDO_RSO(1) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Shiftfaktor: " & temp_Prog_Para_RDO_RSO(2) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "F_SoB: " & temp_Prog_Para_RDO_RSO(3) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "F_HGT: " & temp_Prog_Para_RDO_RSO(4) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "F_Planum: " & temp_Prog_Para_RDO_RSO(5) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Nutzungsdauer: " & temp_Prog_Para_RDO_RSO(6) & vbNewLine


        z1 = z1 + 1
        Text(z1) = "max. zul. AusfW: " & temp_Prog_Para_RDO_RSO(7) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Status der Dimensionierungsrechnung" & vbNewLine
        z1 = z1 + 1
        ' The status line is a fixed literal and is not derived from any check made in this
        ' method.
        Text(z1) = "Status: OK" & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Materialdatenbank: " & temp_Prog_Para_RDO_RSO(8) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Berechnungsoptionen" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Berechnungsfrequenz" & vbNewLine

        z1 = z1 + 1
        ' Option elements 7 to 12 are written as bare values under their labels, and frequency and
        ' g adjustment each take two consecutive lines. Anything reading the file can only
        ' identify these values by their position.
        Text(z1) = temp_Prog_Para_BerOpt(7) & vbNewLine

        z1 = z1 + 1
        Text(z1) = temp_Prog_Para_BerOpt(8) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Anpassung Schichtmodul SoB" & vbNewLine

        z1 = z1 + 1
        Text(z1) = temp_Prog_Para_BerOpt(9) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Berücksichtigung der kryogenen Zugspanungen deaktivieren" & vbNewLine

        z1 = z1 + 1
        Text(z1) = temp_Prog_Para_BerOpt(10) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Anpassung g" & vbNewLine

        z1 = z1 + 1
        Text(z1) = temp_Prog_Para_BerOpt(11) & vbNewLine

        z1 = z1 + 1
        Text(z1) = temp_Prog_Para_BerOpt(12) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


        'Nachweispunkte
        z1 = z1 + 1
        Text(z1) = "Nachweispunkt - Extras" & vbNewLine

        z1 = z1 + 1
        Text(z1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        z1 = z1 + 1
        ' These extras come from row 0 of the point table, columns 1 and 3; column 2 of that row
        ' is not written.
        Text(z1) = "vertikale Zugdehnung :" & temp_Prog_BerPunkte(0, 1) & vbNewLine

        z1 = z1 + 1
        Text(z1) = "Subschichten ADS+ABS :" & temp_Prog_BerPunkte(0, 3) & vbNewLine

        ' Name und Pfad der Datei

        Pf = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"

        ' The folder path is built by plain concatenation, so the project path has to end in a
        ' separator for the run folder to land inside it. CreateDirectory also creates any missing
        ' parent folders.
        If Directory.Exists(Pf) = False Then
            Directory.CreateDirectory(Pf)
        End If



        ' FreeFile returns a file number not in use by the VB file functions. Opening in Output
        ' mode creates the .PRB file or truncates an existing one.
        Dateinummer = FreeFile()

        'File Open
        FileOpen(Dateinummer, Pf & temp_Prog_RDO_RSO_Name & ".PRB", OpenMode.Output)


        ' Print adds no line break of its own, so the breaks stored in each string form the lines.
        ' Indices 1 to z1 are written in order, which is exactly the set assembled above.
        For i = 1 To z1
            Print(Dateinummer, Text(i))
        Next i

        'File Close
        FileClose(Dateinummer)


    End Sub


End Class
