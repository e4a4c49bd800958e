Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Func_2

Partial Public Class QUADAVAN_DV

    ''' <summary>  '''''-----------------------------------------------------------------------------------------------------
    ''' ''''                Schreiben der RDO - Datei (.DIM, Steuerdatei für die Dimensionierung nach RDO)
    ''' ''''                Gegenstück zu RDO_A_Datei_Daten_einlesen: gleiche Zeilen und Spalten wie RSO_A_txt_schreiben,
    ''' ''''                ohne Diskretisierungsparameter und ohne "max. zul. AusfW" (steht in der .RGW)
    ''' ''''************************************************************************************************************
    ''' </summary>
    Public Shared Sub RDO_A_txt_schreiben(ByVal temp_Prog_RDO_RSO_Name As String,
                                          ByVal temp_Prog_Aufbau(,) As Object,
                                          ByRef temp_Prog_Ber_Methode() As Integer,
                                          ByRef temp_Prog_BerPunkte(,) As Object,
                                          ByRef temp_Prog_Para_KontaktSp() As Object,
                                          ByRef temp_Prog_Para_BerOpt() As Object,
                                          ByRef temp_Prog_Para_VB() As Object,
                                          ByRef temp_Prog_Para_RDO_RSO() As Object,
                                          ByRef temp_Error As Integer)

        ' z1 is the index of the last filled slot in Text. Every step below first increments it
        ' and then writes, so after the last step z1 is also the number of lines to print.
        Dim z1, q1, i As Integer
        Dim Text As String()
        Dim eintrag As String
        Dim Pf As String
        Dim Dateinummer As Integer
        ' Trennlinie carries its own line break, like every entry in Text, because Print at the
        ' end adds no line break of its own.
        Dim Trennlinie As String = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        ' Slot 0 stays unused. Besides one line per layer and one per point, at most 81 fixed
        ' lines are written. With 3 layers and 2 points, z1 therefore ends at no more than 81 + 3
        ' + 2 = 86, against an upper bound of 105.
        ReDim Text(100 + temp_Prog_Aufbau(0, 0) + temp_Prog_BerPunkte(0, 0))
        Text(1) = Trennlinie
        Text(2) = "ADtoPave Version: 2025.02.007" & vbNewLine
        ' Elements 0 and 1 of Ber_Methode fill the header. Element 2 appears further down as the
        ' calculation method.
        Text(3) = "Berechnungsverfahren: " & temp_Prog_Ber_Methode(0) & vbNewLine
        Text(4) = "Verfahrensart: " & temp_Prog_Ber_Methode(1) & vbNewLine
        Text(5) = "Bezeichnung für Dimensionierungsrechnung: " & temp_Prog_RDO_RSO_Name & vbNewLine

        'Schreiben Schichtenaufbau
        Text(6) = Trennlinie
        Text(7) = "Befestigungsaufbau" & vbNewLine
        ' Aufbau(0,0) holds the layer count, and the layer rows are stored at indices 1 up to that
        ' count.
        Text(8) = "Anzahl Schichten: " & temp_Prog_Aufbau(0, 0) & vbNewLine
        Text(9) = Trennlinie
        Text(10) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Kennung" & vbTab & "Dicke [mm]" & vbTab & "Gesamtdicke [mm]" & vbTab & "Verbund.-Faktor" & vbTab &
                    "Querdehnzahl" & vbNewLine
        Text(11) = Trennlinie
        z1 = 11
        ' Each layer row joins columns 1 to 7 with tabs, one value under each of the seven
        ' headings. With a count of 0 the loop is skipped, and the next section follows the table
        ' heading directly.
        For i = 1 To temp_Prog_Aufbau(0, 0)
            eintrag = temp_Prog_Aufbau(i, 1)
            For q1 = 2 To 6
                eintrag = eintrag & vbTab & temp_Prog_Aufbau(i, q1)
            Next
            ' Column 7 is appended on its own so that only the last field of the row carries the
            ' line break.
            eintrag = eintrag & vbTab & temp_Prog_Aufbau(i, 7) & vbNewLine
            z1 = z1 + 1
            Text(z1) = eintrag
        Next

        ' Schreiben Berechnungsparameter
        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Berechnungsparameter" & vbNewLine
        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Berechnungsmethode: " & temp_Prog_Ber_Methode(2) & vbNewLine
        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Art der Berechnung der Kontaktspannung" & vbNewLine

        ' A contact-stress method of 0 counts as unset, so method 1 with the values 150 and 0.8 is
        ' substituted. The defaults are written into the passed array, so the caller sees them
        ' after the call as well.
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
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Nachweispunkte/Berechnungspunkte" & vbNewLine
        z1 = z1 + 1
        ' BerPunkte(0,0) is the number of points. The same header row also holds (0,1) and (0,3),
        ' which are written near the end of the file as extras.
        Text(z1) = "Anzahl: " & temp_Prog_BerPunkte(0, 0) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Schichtnummer" & vbTab & "x-Koord." & vbTab & "y-Koord." & vbTab & "z-Koord." & vbTab & "Nachweis" & vbNewLine

        ' Each point row has five tab-separated columns: layer number, x, y, z and the check flag,
        ' matching the heading above.
        For i = 1 To temp_Prog_BerPunkte(0, 0)
            eintrag = temp_Prog_BerPunkte(i, 1) & vbTab & temp_Prog_BerPunkte(i, 2) & vbTab & temp_Prog_BerPunkte(i, 3) & vbTab & temp_Prog_BerPunkte(i, 4) & vbTab &
                      temp_Prog_BerPunkte(i, 5) & vbNewLine
            z1 = z1 + 1
            Text(z1) = eintrag
        Next

        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Querdehnzahl" & vbNewLine
        ' A value of 0 for the transverse-strain option is replaced by 2. As with the contact
        ' stress, the default stays in the caller's array.
        If temp_Prog_Para_BerOpt(1) = 0 Then
            temp_Prog_Para_BerOpt(1) = 2
        End If
        z1 = z1 + 1
        Text(z1) = temp_Prog_Para_BerOpt(1) & vbNewLine

        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Prognoseparameter" & vbNewLine
        z1 = z1 + 1
        Text(z1) = Trennlinie

        ' 1 = ncT, sonst RDO (wie RSO_A_txt_schreiben)
        z1 = z1 + 1
        ' Only the value 1 selects ncT. Every other value, including 0, is written as RDO.
        If temp_Prog_Para_BerOpt(2) = 1 Then
            Text(z1) = "Temperaturanpassung nach: ncT" & vbNewLine
        Else
            Text(z1) = "Temperaturanpassung nach: RDO" & vbNewLine
        End If

        z1 = z1 + 1
        Text(z1) = "Häufigkeitsverteilung der TOF" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        z1 = z1 + 1
        ' Both conditions are always evaluated, because And does not short-circuit. The name in
        ' BerOpt(3) and the number in BerOpt(4) are written only when BerOpt(2) is positive and a
        ' distribution number is set. Otherwise a placeholder "-" with number 0 keeps the line in
        ' place.
        If temp_Prog_Para_BerOpt(2) > 0 And temp_Prog_Para_BerOpt(4) > 0 Then
            Text(z1) = temp_Prog_Para_BerOpt(3) & vbTab & temp_Prog_Para_BerOpt(4) & vbNewLine
        Else
            Text(z1) = "-" & vbTab & "0" & vbNewLine
        End If

        'Auswahl Achslastklasse
        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Auswahl Achslastklassen" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Häufigkeitsverteilung der ALK" & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Bezeichnung" & vbTab & "Nr." & vbNewLine
        z1 = z1 + 1
        ' The axle-load selection depends only on the number in BerOpt(6). A value of 0 or below
        ' gives the same "-" / "0" placeholder as the TOF line.
        If temp_Prog_Para_BerOpt(6) > 0 Then
            Text(z1) = temp_Prog_Para_BerOpt(5) & vbTab & temp_Prog_Para_BerOpt(6) & vbNewLine
        Else
            Text(z1) = "-" & vbTab & "0" & vbNewLine
        End If

        'Verkehrbelastung
        z1 = z1 + 1
        Text(z1) = Trennlinie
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
        ' Both fZ values share one line, separated by a tab, unlike the other traffic factors.
        Text(z1) = "fZ: " & temp_Prog_Para_VB(6) & vbTab & temp_Prog_Para_VB(7) & vbNewLine

        ' Der Block "B" (qBM und Jahr) steht nur, wenn die Werte belegt sind; der Leser setzt
        ' sonst beide auf Nothing.
        If temp_Prog_Para_VB(8) IsNot Nothing Or temp_Prog_Para_VB(9) IsNot Nothing Then
            z1 = z1 + 1
            ' If only one of the two values is set, both lines are still written. Concatenating
            ' Nothing with & yields an empty string, so the unset value appears as nothing after
            ' its label.
            Text(z1) = "B: " & temp_Prog_Para_VB(8) & vbNewLine
            z1 = z1 + 1
            Text(z1) = "Jahr der Substanzbewertung: " & temp_Prog_Para_VB(9) & vbNewLine
        End If

        z1 = z1 + 1
        Text(z1) = Trennlinie

        'Parameter für Dimensionierungsrechnung
        z1 = z1 + 1
        Text(z1) = "Parameter der RDO" & vbNewLine
        z1 = z1 + 1
        ' Elements 1 to 6 and 8 of Para_RDO_RSO go into this file. Elements 7 and 9 are left out
        ' here and are written by RDO_A_RGW_txt_schreiben instead.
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
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Nutzungsdauer: " & temp_Prog_Para_RDO_RSO(6) & vbNewLine

        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Status der Dimensionierungsrechnung" & vbNewLine
        z1 = z1 + 1
        ' The status line is a fixed text and does not depend on any input value.
        Text(z1) = "Status: OK" & vbNewLine
        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Materialdatenbank: " & temp_Prog_Para_RDO_RSO(8) & vbNewLine

        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Berechnungsoptionen" & vbNewLine
        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        Text(z1) = "Berechnungsfrequenz" & vbNewLine
        z1 = z1 + 1
        ' BerOpt(7) to BerOpt(12) are written as bare values under their headings, with no
        ' defaults applied. Elements 7 and 8 both sit under the frequency heading, and 11 and 12
        ' under "Anpassung g".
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
        Text(z1) = Trennlinie

        'Nachweispunkte
        z1 = z1 + 1
        Text(z1) = "Nachweispunkt - Extras" & vbNewLine
        z1 = z1 + 1
        Text(z1) = Trennlinie
        z1 = z1 + 1
        ' These two values come from the header row of BerPunkte, not from a point row.
        Text(z1) = "vertikale Zugdehnung :" & temp_Prog_BerPunkte(0, 1) & vbNewLine
        z1 = z1 + 1
        Text(z1) = "Subschichten ADS+ABS :" & temp_Prog_BerPunkte(0, 3) & vbNewLine

        ' Name und Pfad der Datei (der Leser liest die .DIM immer aus RDO\)
        Pf = Prog_Projekt_Pfad & "RDO\" & temp_Prog_RDO_RSO_Name & "\"
        ' The folder is named after the calculation, and the file inside carries the same name.
        ' Directory.CreateDirectory also creates any missing parent folders.
        If Directory.Exists(Pf) = False Then
            Directory.CreateDirectory(Pf)
        End If

        ' OpenMode.Output replaces an existing .DIM with the same name completely.
        Dateinummer = FreeFile()
        FileOpen(Dateinummer, Pf & temp_Prog_RDO_RSO_Name & ".DIM", OpenMode.Output)
        ' Only slots 1 to z1 are printed, so the unused tail of the oversized Text array never
        ' reaches the file.
        For i = 1 To z1
            Print(Dateinummer, Text(i))
        Next i
        FileClose(Dateinummer)

    End Sub

    ''' <summary>
    ''' Schreibt die .RGW (Gegenstück zu RDO_A_RGW_Datei_Daten_einlesen): Zeile 4 Temperaturanpassung
    ''' (Para_RDO_RSO(9)), Zeile 6 max. zul. Ausfallwahrscheinlichkeit (Para_RDO_RSO(7)). Verfahrensart 1
    ''' schreibt nach RDO\, 2 nach RDO-P\.
    ''' </summary>
    Public Shared Sub RDO_A_RGW_txt_schreiben(ByVal temp_Dat_Name As String,
                                              ByVal temp_Prog_Para_RDO_RSO() As Object,
                                              ByRef temp_Error As Integer,
                                              ByVal temp_Prog_Ber_Methode() As Integer)
        ' Six fixed lines are stored in slots 1 to 6, and slot 0 stays unused.
        Dim Text(6) As String
        Dim Pf As String = ""
        Dim Dateinummer As Integer
        Dim i As Integer

        ' Verfahrensart 1 selects RDO\ and 2 selects RDO-P\. Any other value leaves Pf empty, and
        ' the sub returns without creating a folder or file.
        If temp_Prog_Ber_Methode(1) = 1 Then Pf = Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\"
        If temp_Prog_Ber_Methode(1) = 2 Then Pf = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\"
        If Pf = "" Then Exit Sub

        Text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Text(2) = "Bezeichnung für Dimensionierungsrechnung: " & temp_Dat_Name & vbNewLine
        Text(3) = "Temperaturanpassung (1 = RDO, 2 = ncT)" & vbNewLine
        Text(4) = temp_Prog_Para_RDO_RSO(9) & vbNewLine
        Text(5) = "max. zul. AusfW" & vbNewLine
        Text(6) = temp_Prog_Para_RDO_RSO(7) & vbNewLine

        If Directory.Exists(Pf) = False Then
            Directory.CreateDirectory(Pf)
        End If

        Dateinummer = FreeFile()
        ' An existing .RGW of the same name is overwritten. Each text already ends in a line
        ' break, since Print adds none.
        FileOpen(Dateinummer, Pf & temp_Dat_Name & ".RGW", OpenMode.Output)
        For i = 1 To 6
            Print(Dateinummer, Text(i))
        Next i
        FileClose(Dateinummer)

    End Sub

    ''' <summary>
    ''' Schreibt die variablen Verkehrsfaktoren in die .VFA (Gegenstück zu RDO_A_txt_DTV_variabel_öffnen,
    ''' Aufbau wie AD_RStO_DV.RStO_txt_DTV_schreiben): Zeile 4 Anzahl Jahre, ab Zeile 8 je Jahr
    ''' Jahr, DTV(SV), fA, f1, f2, f3. Verfahrensart 1 schreibt nach RDO\, 2 nach RDO-P\.
    ''' </summary>
    Public Shared Sub RDO_A_txt_DTV_schreiben(ByVal temp_Dat_Name As String,
                                              ByVal temp_Prog_DTV_variabel(,) As Object,
                                              ByVal temp_Prog_Ber_Methode() As Integer,
                                              ByRef temp_Error As Integer)
        Dim Jahr, i, ii As Integer
        Dim strVFA_txt() As String
        Dim strHelp As String
        Dim Pf As String = ""
        Dim Dateinummer As Integer

        ' The folder choice follows the same rule as the .RGW: 1 gives RDO\, 2 gives RDO-P\, and
        ' anything else returns without writing.
        If temp_Prog_Ber_Methode(1) = 1 Then Pf = Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\"
        If temp_Prog_Ber_Methode(1) = 2 Then Pf = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\"
        If Pf = "" Then Exit Sub

        ReDim strVFA_txt(7 + temp_Prog_DTV_variabel(0, 0))
        strVFA_txt(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strVFA_txt(2) = "Bezeichnung für Dimensionierungsrechnung: " & temp_Dat_Name & vbCrLf
        strVFA_txt(3) = "variable Faktoren" & vbCrLf
        ' Cell (0,0) holds the number of years, which is written as the service life and also
        ' drives the year loop below.
        strVFA_txt(4) = "Nutzungsdauer: " & temp_Prog_DTV_variabel(0, 0) & vbCrLf
        strVFA_txt(5) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        strVFA_txt(6) = "Jahr" & vbTab & "DTV(SV)" & vbTab & "fA" & vbTab & "f1" & vbTab & "f2" & vbTab & "f3" & vbCrLf
        strVFA_txt(7) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        i = 7
        For Jahr = 1 To temp_Prog_DTV_variabel(0, 0)
            ' The year number itself becomes the first field, converted to text implicitly. It is
            ' followed by columns 1 to 5 of that year's row, giving six tab-separated fields.
            strHelp = Jahr
            For ii = 1 To 4
                strHelp = strHelp & vbTab & temp_Prog_DTV_variabel(Jahr, ii)
            Next
            strHelp = strHelp & vbTab & temp_Prog_DTV_variabel(Jahr, 5) & vbCrLf
            i = i + 1
            strVFA_txt(i) = strHelp
        Next

        If Directory.Exists(Pf) = False Then
            Directory.CreateDirectory(Pf)
        End If

        Dateinummer = FreeFile()
        FileOpen(Dateinummer, Pf & temp_Dat_Name & ".VFA", OpenMode.Output)
        ' Jahr is reused here as a plain line counter from 1 to the last filled slot i.
        For Jahr = 1 To i
            Print(Dateinummer, strVFA_txt(Jahr))
        Next
        FileClose(Dateinummer)

    End Sub

    ''' <summary>
    ''' Schreibt &lt;Name&gt;_Beansp.SPK (Gegenstück zu RDO_A_Q_Beanspruch_10t_einlesen): (0,0,0) Anzahl
    ''' Knoten, (0,0,1) Anzahl Berechnungsschritte; je Schritt 3 Kopfzeilen und eine Zeile je Knoten mit
    ''' 18 Feldern zu 10 Zeichen ab Spalte 13 + 11·(k-1).
    ''' </summary>
    Public Shared Sub RDO_A_Q_Beanspruch_10t_speichern(ByVal temp_Name As String, ByVal temp_Daten_Ber_10t As Object(,,))
        Dim maxSEIL, maxTAU, dat_t, Q, k, Zeile As Integer
        Dim Schreib_Datei_String() As String
        Dim Trennlinie As String = "####################################################################################################################################################################################################################" & vbCrLf
        Dim Pos_RT As Integer

        ' The counts sit in the header cells of the 3D array. Node data start at index 1 in the
        ' first dimension and steps at index 1 in the second.
        maxSEIL = temp_Daten_Ber_10t(0, 0, 0)
        maxTAU = temp_Daten_Ber_10t(0, 0, 1)

        ' The file needs seven header lines plus, for each step, three heading lines and one line
        ' per node. For example, 2 steps with 4 nodes need 7 + 2 × (3 + 4) = 21 slots.
        ReDim Schreib_Datei_String(7 + maxTAU * (3 + maxSEIL))
        Schreib_Datei_String(1) = Trennlinie
        Schreib_Datei_String(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbCrLf
        Schreib_Datei_String(3) = Trennlinie
        Schreib_Datei_String(4) = "Anzahl Knoten: " & CStr(maxSEIL) & vbCrLf
        Schreib_Datei_String(5) = "Anzahl Berechnungsschritte:" & CStr(maxTAU) & vbCrLf
        Schreib_Datei_String(6) = "Beanspruchungen je Knoten (18 Werte, <0 = Druck; >0 = Zug)" & vbCrLf
        Schreib_Datei_String(7) = Trennlinie

        Zeile = 7
        For dat_t = 1 To maxTAU
            Zeile = Zeile + 1
            Schreib_Datei_String(Zeile) = Trennlinie
            Zeile = Zeile + 1
            Schreib_Datei_String(Zeile) = "Berechnungsschritt: " & CStr(dat_t) & vbCrLf
            Zeile = Zeile + 1
            Schreib_Datei_String(Zeile) = Trennlinie
            For Q = 1 To maxSEIL
                Zeile = Zeile + 1
                ' A "|", the node number padded to 10 characters and another "|" occupy columns 1
                ' to 12, so the first value starts at column 13.
                Schreib_Datei_String(Zeile) = "|" & StringFixLenght(10, CStr(Q)) & "|"
                For k = 1 To 18
                    ' The values are read in the order (node, step, component 1 to 18). Each field
                    ' is formatted to 10 characters and followed by "|", so each component starts
                    ' 11 columns after the previous one.
                    Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & RDO_A_Q_Feld(temp_Daten_Ber_10t(Q, dat_t, k)) & "|"
                Next
                Schreib_Datei_String(Zeile) = Schreib_Datei_String(Zeile) & vbCrLf
            Next
        Next

        Pos_RT = FreeFile()
        ' The path always uses RDO\, whatever the Verfahrensart. No folder is created here, so the
        ' calculation folder must already exist.
        FileOpen(Pos_RT, Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_Beansp.SPK", OpenMode.Output)
        For k = 1 To Zeile
            Print(Pos_RT, Schreib_Datei_String(k))
        Next
        FileClose(Pos_RT)

    End Sub

    ''' <summary>
    ''' Schreibt &lt;Name&gt;_T.SPK (Gegenstück zu RDO_A_Q_T_einlesen): (0,0) Anzahl Schichten, die
    ''' zweite Dimension die Berechnungsschritte; je Schritt 3 Kopfzeilen und eine Zeile je Schicht mit
    ''' der Temperatur ab Spalte 13.
    ''' </summary>
    Public Shared Sub RDO_A_Q_T_speichern(ByVal temp_Name As String, ByVal temp_Daten_T As Object(,), ByVal temp_TOF_zuord As Object(,))
        Dim maxSEIL, maxTAU, dat_T, Q, Zeile As Integer
        Dim Schreib_Datei_String() As String
        Dim Trennlinie As String = "####################################################################" & vbCrLf
        Dim Pos_RT As Integer

        maxSEIL = temp_Daten_T(0, 0)
        ' The number of steps is taken from the upper bound of the second dimension, so every
        ' column from 1 to that bound is written as a step. The layer count comes from cell (0,0).
        maxTAU = UBound(temp_Daten_T, 2)

        ReDim Schreib_Datei_String(7 + maxTAU * (3 + maxSEIL))
        Schreib_Datei_String(1) = Trennlinie
        Schreib_Datei_String(2) = "Bezeichnung für Querschnittsmodell: " & temp_Name & vbCrLf
        Schreib_Datei_String(3) = Trennlinie
        Schreib_Datei_String(4) = "Anzahl der Schichten:" & CStr(maxSEIL) & vbCrLf
        Schreib_Datei_String(5) = "Anzahl Berechnungsschritte:" & CStr(maxTAU) & vbCrLf
        Schreib_Datei_String(6) = "Temperatur je Schicht [°C]" & vbCrLf
        Schreib_Datei_String(7) = Trennlinie

        Zeile = 7
        For dat_T = 1 To maxTAU
            Zeile = Zeile + 1
            Schreib_Datei_String(Zeile) = Trennlinie
            Zeile = Zeile + 1
            Schreib_Datei_String(Zeile) = "Berechnungsschritt: " & CStr(dat_T) & vbCrLf
            Zeile = Zeile + 1
            Schreib_Datei_String(Zeile) = Trennlinie
            For Q = 1 To maxSEIL
                Zeile = Zeile + 1
                ' Each layer row holds a single temperature field, in the same "|"-framed layout
                ' as the stress file.
                Schreib_Datei_String(Zeile) = "|" & StringFixLenght(10, CStr(Q)) & "|" & RDO_A_Q_Feld(temp_Daten_T(Q, dat_T)) & "|" & vbCrLf
            Next
        Next

        Pos_RT = FreeFile()
        FileOpen(Pos_RT, Prog_Projekt_Pfad & "RDO\" & temp_Name & "\" & temp_Name & "_T.SPK", OpenMode.Output)
        For Q = 1 To Zeile
            Print(Pos_RT, Schreib_Datei_String(Q))
        Next
        FileClose(Pos_RT)

    End Sub

    ''' <summary>
    ''' Zahl als Feld von genau 10 Zeichen mit Dezimalkomma; passt sie nicht hinein, in
    ''' Exponentialschreibweise (z.B. "-1,235E-05").
    ''' </summary>
    Private Shared Function RDO_A_Q_Feld(ByVal temp_Wert As Object) As String
        ' The value passes through Str2ValStr_Komma. A result of at most 10 characters goes
        ' unchanged to StringFixLenght.
        Dim temp_Str As String = Str2ValStr_Komma(temp_Wert)
        If Len(temp_Str) > 10 Then
            ' Plain text is kept and cut at 10 characters only under three conditions: it has no
            ' exponent, its comma lies before position 10 so at least one decimal survives, and
            ' the absolute value is at least 0.01. Mid cuts off digits rather than rounding, so
            ' "1234,567891" becomes "1234,56789". Small values would lose most of their
            ' significant digits this way and go to the exponential branch instead.
            If InStr(temp_Str, "E") = 0 And InStr(temp_Str, ",") > 0 And InStr(temp_Str, ",") < 10 And Math.Abs(Str2Val(temp_Wert)) >= 0.01 Then
                temp_Str = Mid(temp_Str, 1, 10)
            Else
                ' The invariant culture guarantees a point as the decimal separator, which is then
                ' swapped for a comma. For example, 0.0000123456 becomes "1,235E-05", nine
                ' characters, which StringFixLenght then brings to the field width.
                temp_Str = Str2Val(temp_Wert).ToString("0.000E+00", Globalization.CultureInfo.InvariantCulture).Replace(".", ",")
            End If
        End If
        Return StringFixLenght(10, temp_Str)
    End Function

End Class
