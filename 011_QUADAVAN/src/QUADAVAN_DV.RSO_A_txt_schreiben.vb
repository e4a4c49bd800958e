' Writes a tab-separated text file that records the inputs of one dimensioning run. The single
' routine builds the text line by line in a fixed string array. A running index j always points at
' the last filled entry. The routine then prints entries 1 through j to a ".PRB" file in a folder
' named after the run, under the project path. The sections always appear in the same order, so a
' reader of the file can rely on position. Two of the ByRef input arrays receive default values
' while the text is built, and the caller sees those changes.
Imports AD_0.Mod_0


Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' Every two-dimensional input table keeps its row count in cell (0,0) or its scalar settings
    ''' in row 0, and its data rows start at 1. The one-dimensional parameter arrays are read from
    ''' index 1 upward, and their index 0 is not read here.
    ''' </summary>
    Public Shared Sub RSO_A_txt_schreiben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Aufbau(,) As Object, ByRef temp_Prog_Ber_Methode() As Integer, ByRef temp_Prog_BerPunkte(,) As Object, ByRef temp_Prog_Para_KontaktSp() As Object, ByRef temp_Prog_Para_BerOpt() As Object, ByRef temp_Prog_Para_VB() As Object, ByRef temp_Prog_Para_RDO_RSO() As Object, ByVal temp_Prob_Mat_Diskr(,) As Object, ByVal temp_Prob_SDicke_Diskr(,) As Object, ByRef temp_Error As Integer)
        ' Entries 1 to 400 are usable and entry 0 stays empty. Each layer adds two lines and each
        ' calculation point adds one, on top of the fixed lines. The combined count must stay
        ' within 400, or an assignment past the end throws IndexOutOfRangeException.
        Dim Zeile(400) As String
        Dim j As Integer
        Dim i As Integer
        Dim Text As String
        Dim Pfad As String
        Dim i_write As Integer

        ' The first line goes into entry 1. Every later write is preceded by j = j + 1, so after
        ' each block j names the last written entry, which is exactly the upper bound the final
        ' print loop needs.
        j = 1
        '*********************************************************************************************************************************************************************************
        ' Kopfdaten
        '-----------------------------------------------------------------------------------------------------------------
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "ADtoPave Version: 2018.01.025" & vbNewLine
        j = j + 1
        Zeile(j) = "Berechnungsverfahren: " & temp_Prog_Ber_Methode(0) & vbNewLine
        j = j + 1
        Zeile(j) = "Verfahrensart: " & temp_Prog_Ber_Methode(1) & vbNewLine
        j = j + 1
        Zeile(j) = "Bezeichnung für Dimensionierungsrechnung: " & temp_Prog_RDO_RSO_Name & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1

        ' Aufbautext
        '*********************************************************************************************************************************************************************************
        Zeile(j) = "Befestigungsaufbau" & vbNewLine
        j = j + 1
        Zeile(j) = "Anzahl Schichten: " & temp_Prog_Aufbau(0, 0) & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Kennung" & vbTab & "Dicke [mm]" & vbTab & "Gesamtdicke [mm]" & vbTab & "Verbund.-Faktor" & vbTab & "Querdehnzahl" & vbNewLine
        j = j + 1
        ' This separator is written at the current j without advancing it afterwards. Each table
        ' row below increments j first, so no entry is skipped or overwritten.
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' Aufbau(0,0) holds the layer count. If it is 0, the loop body never runs, and only the
        ' headings and separators of this table appear.
        For i = 1 To temp_Prog_Aufbau(0, 0)
            ' Each layer row is joined from columns 1 to 7 with tabs, and the last column adds the
            ' line break. For example, a layer with seven values yields one line of seven
            ' tab-separated fields, which matches the seven column headings above.
            Text = temp_Prog_Aufbau(i, 1)
            For k = 2 To 6
                Text = Text & vbTab & temp_Prog_Aufbau(i, k)
            Next k
            Text = Text & vbTab & temp_Prog_Aufbau(i, 7) & vbNewLine
            j = j + 1
            Zeile(j) = Text
        Next i

        ' Diskretisierungsparamter Materialeigenschaften
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Diskretisierungsparameter für Materialeigenschaften" & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Index für Masterkurve" & vbTab & "Anzahl Klassen" & vbTab & "Unter.-W." & vbTab & "Index Ermüdungsfunktion" & vbTab & "Anzahl Klassen" & vbTab & "Unter.-W." & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' The material table reuses the layer count from Aufbau(0,0), so Mat_Diskr must have at
        ' least that many data rows, each with columns 1 to 8.
        For i = 1 To temp_Prog_Aufbau(0, 0)
            Text = temp_Prob_Mat_Diskr(i, 1)
            For k = 2 To 7
                Text = Text & vbTab & temp_Prob_Mat_Diskr(i, k)
            Next k
            Text = Text & vbTab & temp_Prob_Mat_Diskr(i, 8) & vbNewLine
            j = j + 1
            Zeile(j) = Text
        Next i

        ' Diskretisierungsparamter Schichtdicke
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Diskretisierungsparameter der Schichdicke" & vbNewLine
        j = j + 1
        ' Row 0 of the thickness table holds two scalar settings in columns 1 and 2, printed as
        ' labelled lines before the table.
        Zeile(j) = "Art der Schichtdickenbestimmung :" & temp_Prob_SDicke_Diskr(0, 1) & vbNewLine
        j = j + 1
        Zeile(j) = "S.-Nr. für Variabilität der Asp.-Dicke :" & temp_Prob_SDicke_Diskr(0, 2) & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Schicht.-Bez." & vbTab & "Index für Diskr." & vbTab & "Anzahl Klassen" & vbTab & "Unter.-W." & vbTab & "Standard.-Abw." & vbTab & "Mittelwert" & vbTab & "Dateiname" & vbTab & "Irrtums.-W." & vbTab & "Anzahl Erf.-Punkte" & vbTab & "min. S.-Dicke" & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        '**************************************************************************
        For i = 1 To 1
            Text = temp_Prob_SDicke_Diskr(i, 1)
            For k = 2 To 9
                Text = Text & vbTab & temp_Prob_SDicke_Diskr(i, k)
            Next k
            Text = Text & vbTab & temp_Prob_SDicke_Diskr(i, 10) & vbNewLine
            j = j + 1
            Zeile(j) = Text
        Next i

        ' Berechnungsmethode
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Berechnungsparameter" & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Berechnungsmethode: " & temp_Prog_Ber_Methode(2) & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' Kontaktspannungsparameter
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "Art der Berechnung der Kontaktspannung" & vbNewLine
        j = j + 1
        ' Defaultwerte Kontaktspannung  
        If temp_Prog_Para_KontaktSp(1) = 0 Then
            temp_Prog_Para_KontaktSp(1) = 1
            temp_Prog_Para_KontaktSp(2) = 150
            temp_Prog_Para_KontaktSp(3) = 0.8
        End If

        ' j was already advanced after the heading, so these three lines follow it directly.
        Zeile(j) = "Art der Berechnung: " & temp_Prog_Para_KontaktSp(1) & vbNewLine
        j = j + 1
        Zeile(j) = "R konstant mit R: " & temp_Prog_Para_KontaktSp(2) & vbNewLine
        j = j + 1
        Zeile(j) = "Sig konstant mit Sig: " & temp_Prog_Para_KontaktSp(3) & vbNewLine

        ' Nachweispunkte
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Nachweispunkte/Berechnungspunkte" & vbNewLine
        j = j + 1
        ' BerPunkte(0,0) is the point count. Each point row prints columns 1 to 5 (layer number,
        ' x, y, z and check flag), and a count of 0 leaves only the heading lines.
        Zeile(j) = "Anzahl: " & temp_Prog_BerPunkte(0, 0) & vbNewLine
        j = j + 1
        Zeile(j) = "Schichtnummer" & vbTab & "x-Koord." & vbTab & "y-Koord." & vbTab & "z-Koord." & vbTab & "Nachweis" & vbNewLine
        For i = 1 To temp_Prog_BerPunkte(0, 0)
            Text = temp_Prog_BerPunkte(i, 1) & vbTab & temp_Prog_BerPunkte(i, 2) & vbTab & temp_Prog_BerPunkte(i, 3) & vbTab & temp_Prog_BerPunkte(i, 4) & vbTab & temp_Prog_BerPunkte(i, 5) & vbNewLine
            j = j + 1
            Zeile(j) = Text
        Next i

        ' Berechnungsoptionen Querdehnzahl
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Querdehnzahl" & vbNewLine
        j = j + 1
        ' Defaultwert Querdehnzahl
        If temp_Prog_Para_BerOpt(1) = 0 Then
            temp_Prog_Para_BerOpt(1) = 2
        End If

        Zeile(j) = temp_Prog_Para_BerOpt(1) & vbNewLine

        ' Parameter Temperatur und Häufigkeitsverteilung der TOF
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Prognoseparameter" & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Text = ""
        ' A value of 1 selects the label "ncT" and 2 selects "RDO". A value of 0 or below also
        ' prints "RDO" as the default.
        If temp_Prog_Para_BerOpt(2) > 0 Then
            ' ncT 
            If temp_Prog_Para_BerOpt(2) = 1 Then
                Text = "ncT"
                Zeile(j) = "Temperaturanpassung nach: " & Text & vbNewLine
            End If
            ' RDO
            If temp_Prog_Para_BerOpt(2) = 2 Then
                Text = "RDO"
                Zeile(j) = "Temperaturanpassung nach: " & Text & vbNewLine
            End If
        Else
            ' RDO Defaultwert
            Text = "RDO"
            Zeile(j) = "Temperaturanpassung nach: " & Text & vbNewLine
        End If

        j = j + 1
        Zeile(j) = "Häufigkeitsverteilung der TOF" & vbNewLine
        j = j + 1
        Zeile(j) = "Bezeichnung" & vbTab & "Nr." & vbNewLine

        j = j + 1
        ' The TOF distribution name (index 3) and number (index 4) are printed only when the
        ' temperature option is positive and the number is positive. Otherwise the placeholder "-"
        ' and 0 is written. For example, option 0 with number 5 still prints "-" and 0.
        If temp_Prog_Para_BerOpt(2) > 0 Then
            If temp_Prog_Para_BerOpt(4) > 0 Then
                Zeile(j) = temp_Prog_Para_BerOpt(3) & vbTab & temp_Prog_Para_BerOpt(4) & vbNewLine
            Else
                Zeile(j) = "-" & vbTab & "0" & vbNewLine
            End If
        Else
            Zeile(j) = "-" & vbTab & "0" & vbNewLine
        End If

        ' Auswahl Achslastklassen
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Auswahl Achslastklassen" & vbNewLine
        j = j + 1
        Zeile(j) = "Häufigkeitsverteilung der ALK" & vbNewLine
        j = j + 1
        Zeile(j) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        j = j + 1
        ' The axle-load distribution prints name (index 5) and number (index 6) whenever the
        ' number is positive, independent of the temperature option. Otherwise it prints the same
        ' "-" and 0 placeholder.
        If temp_Prog_Para_BerOpt(6) > 0 Then
            Zeile(j) = temp_Prog_Para_BerOpt(5) & vbTab & temp_Prog_Para_BerOpt(6) & vbNewLine
        Else
            Zeile(j) = "-" & vbTab & "0" & vbNewLine
        End If

        ' Verkehrsbelastung
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Verkehrsbelastung" & vbNewLine
        j = j + 1
        ' The traffic array is read at indices 1 to 7 and 9. Indices 6 and 7 share one line,
        ' separated by a tab.
        Zeile(j) = "DTV_SV: " & temp_Prog_Para_VB(1) & vbNewLine
        j = j + 1
        Zeile(j) = "fA: " & temp_Prog_Para_VB(2) & vbNewLine
        j = j + 1
        Zeile(j) = "f1: " & temp_Prog_Para_VB(3) & vbNewLine
        j = j + 1
        Zeile(j) = "f2: " & temp_Prog_Para_VB(4) & vbNewLine
        j = j + 1
        Zeile(j) = "f3: " & temp_Prog_Para_VB(5) & vbNewLine
        j = j + 1
        Zeile(j) = "fZ: " & temp_Prog_Para_VB(6) & vbTab & temp_Prog_Para_VB(7) & vbNewLine
        j = j + 1
        Zeile(j) = "Jahr der Substanzbewertung: " & temp_Prog_Para_VB(9) & vbNewLine

        ' Parameter RDO
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Parameter der RDO" & vbNewLine
        j = j + 1
        ' The RDO block reads indices 1 to 7 of the RDO_RSO array. Index 8 supplies the material
        ' database name further below.
        Zeile(j) = "F: " & temp_Prog_Para_RDO_RSO(1) & vbNewLine
        j = j + 1
        Zeile(j) = "Shiftfaktor: " & temp_Prog_Para_RDO_RSO(2) & vbNewLine
        j = j + 1
        Zeile(j) = "F_SoB: " & temp_Prog_Para_RDO_RSO(3) & vbNewLine
        j = j + 1
        Zeile(j) = "F_HGT: " & temp_Prog_Para_RDO_RSO(4) & vbNewLine
        j = j + 1
        Zeile(j) = "F_Planum: " & temp_Prog_Para_RDO_RSO(5) & vbNewLine

        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Nutzungsdauer: " & temp_Prog_Para_RDO_RSO(6) & vbNewLine
        j = j + 1
        Zeile(j) = "max. zul. AusfW: " & temp_Prog_Para_RDO_RSO(7) & vbNewLine

        ' Status der Dimensionierungsrechnung
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Status der Dimensionierungsrechnung" & vbNewLine
        j = j + 1
        ' The status line is written unconditionally as "OK". Nothing in this routine checks the
        ' inputs before writing it.
        Zeile(j) = "Status: OK" & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' Materialdatenbank
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "Materialdatenbank: " & temp_Prog_Para_RDO_RSO(8) & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' Berechnungsoptionen
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "Berechnungsoptionen" & vbNewLine

        ' Berechnungsfrequenz
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Berechnungsfrequenz" & vbNewLine
        j = j + 1
        ' Options 7 to 12 are printed as bare values, one per line, under their headings.
        ' Frequency and g adjustment each take two lines, and the SoB adjustment and
        ' cryogenic-stress switch take one each.
        Zeile(j) = temp_Prog_Para_BerOpt(7) & vbNewLine
        j = j + 1
        Zeile(j) = temp_Prog_Para_BerOpt(8) & vbNewLine
        ' Anpassung SchichtmodulSoB
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "Anpassung Schichtmodul SoB" & vbNewLine
        j = j + 1
        Zeile(j) = temp_Prog_Para_BerOpt(9) & vbNewLine
        ' Berücksichtigung der kryogenen Zugspanungen deaktivieren
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "Berücksichtigung der kryogenen Zugspanungen deaktivieren" & vbNewLine
        j = j + 1
        Zeile(j) = temp_Prog_Para_BerOpt(10) & vbNewLine
        ' Anpassung g
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "Anpassung g" & vbNewLine
        j = j + 1
        Zeile(j) = temp_Prog_Para_BerOpt(11) & vbNewLine
        j = j + 1
        Zeile(j) = temp_Prog_Para_BerOpt(12) & vbNewLine

        ' Nachweispunktextras
        '*********************************************************************************************************************************************************************************
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        j = j + 1
        Zeile(j) = "Nachweispunkt - Extras" & vbNewLine
        j = j + 1
        Zeile(j) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' vertikale Zugdehnung
        j = j + 1
        ' Row 0 of the points table carries extra settings: column 1 for vertical tensile strain
        ' and column 3 for the sublayering, both printed with labels.
        Zeile(j) = "vertikale Zugdehnung :" & temp_Prog_BerPunkte(0, 1) & vbNewLine
        ' Subschichtung ADS+ABS
        j = j + 1
        Zeile(j) = "Subschichten ADS+ABS :" & temp_Prog_BerPunkte(0, 3) & vbNewLine

        ' Abspeichern
        '*********************************************************************************************************************************************************************************
        Pfad = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        ' Directory.CreateDirectory also creates any missing parent folders, so a missing "RDO-P"
        ' folder is created along with the run folder.
        If Not System.IO.Directory.Exists(Pfad) Then
            '  Ordner existiert nicht
            IO.Directory.CreateDirectory(Pfad)
        End If

        ' FreeFile returns an unused file number, so this handle does not collide with other files
        ' open through the legacy file functions.
        i_write = FreeFile()
        ' Output mode creates the file or truncates an existing one, so a previous parameter file
        ' of the same run is replaced completely.
        FileOpen(i_write, Pfad & temp_Prog_RDO_RSO_Name & ".PRB", OpenMode.Output)
        For i = 1 To j
            ' Print writes the string without adding a line break. Each array entry already ends
            ' in vbNewLine, so every entry becomes one line in the file.
            Print(i_write, Zeile(i))
        Next i
        FileClose(i_write)

    End Sub


End Class
