' Writes four plain-text outputs for a named calculation: per-layer T and E values, fatigue status
' per service year, failure probability per service year, and a tab-separated table of PMS input
' records. Every routine follows the same pattern. It sizes a 1-based string array from counts
' that the caller keeps in element or row 0 of the passed arrays, fills a header block, and
' appends one entry per output line while a counter tracks the last filled index. It then writes
' entries 1 up to that counter to a file opened in Output mode, so an existing file of the same
' name is replaced. Every entry carries its own vbNewLine, because Print writes text without
' adding a line break.
Imports AD_0.Mod_0
Imports AD_1.Mod_1
Imports AD_Grafik.AD_Grafik


Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' Produces &lt;name&gt;_TuE.ERG. For each fictitious construction i and each TOF entry j, it
    ''' lists every layer k of that construction with the layer's identifier, thickness and
    ''' cumulative thickness, followed by temp_Prog_Daten_Ber_TuE(i, j, k, 1) and (i, j, k, 2) in
    ''' the T and E columns.
    ''' </summary>
    Public Shared Sub RSO_A_TuE_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Daten_Ber_TuE(,,,) As Object, ByVal temp_Prob_ID_KAufbau(,) As Integer, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prog_TOF_zuord(,) As Object, ByVal temp_Prog_Aufbau(,) As Object, ByVal temp_Prob_Gen_Aufbau(,,) As Object)

        Dim i As Integer
        Dim temp_ID_Konstr As Integer

        Dim temp_Prog_DS(1) As String
        ' Each j block takes at most 7 fixed lines (ID, two option lines, three header lines, one
        ' closing separator) plus one line per layer, and each construction adds 2 lines. The
        ' layer allowance comes from temp_Prog_Daten_Ber_TuE(0, 0, 0, 0), so no construction may
        ' have more layers than that. Example: 2 constructions, 3 entries and 4 layers give 7 + 2
        ' * (2 + 3 * 11) = 77 as the upper bound.
        ReDim temp_Prog_DS(7 + temp_Prob_ID_KAufbau(0, 0) * (2 + temp_Prob_ID_KAufbau(0, 2) * (7 + temp_Prog_Daten_Ber_TuE(0, 0, 0, 0))))

        temp_Prog_DS(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Prog_DS(2) = "Ergebnisdatei - Zwischenwerte für T und E" & vbNewLine
        temp_Prog_DS(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Prog_DS(4) = "Berechnungsdatei :" & temp_Prog_RDO_RSO_Name & vbNewLine
        temp_Prog_DS(5) = "Anzahl fiktiver Konstruktionsaufbauten: " & temp_Prob_ID_KAufbau(0, 0) & vbNewLine
        temp_Prog_DS(6) = "Anzahl BZ (nur TOF) :" & temp_Prob_ID_KAufbau(0, 2) & vbNewLine
        temp_Prog_DS(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        Dim temp_Prog_DS_Z As Integer
        temp_Prog_DS_Z = 7

        Dim temp_Pfad As String
        Dim temp_DS As Integer
        Dim j As Integer
        Dim k As Integer

        For i = 1 To temp_Prob_ID_KAufbau(0, 0)

            ' temp_Prog_Aufbau(0, 0) selects which column of temp_Prob_ID_KAufbau holds the
            ' construction ID. That ID is then the first index into temp_Prob_Gen_Aufbau for the
            ' layer data.
            temp_ID_Konstr = temp_Prob_ID_KAufbau(i, temp_Prog_Aufbau(0, 0))

            temp_Prog_DS_Z = temp_Prog_DS_Z + 1
            temp_Prog_DS(temp_Prog_DS_Z) = "ID für fikt. K.-Aufbau : " & i & vbNewLine
            temp_Prog_DS_Z = temp_Prog_DS_Z + 1
            temp_Prog_DS(temp_Prog_DS_Z) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

            For j = 1 To temp_Prob_ID_KAufbau(0, 2)
                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "ID-Nr. (nur TOF): " & j & vbNewLine

                ' Option value 1 prints columns 1 and 3 of the TOF assignment. Option value 2
                ' prints columns 1 and 2 under an RDO label. With any other value neither pair is
                ' written, and the two reserved lines stay unused.
                If temp_Prog_Para_BerOpt(2) = 1 Then
                    temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                    temp_Prog_DS(temp_Prog_DS_Z) = "ncT: " & temp_Prog_TOF_zuord(j, 1) & vbNewLine
                    temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                    temp_Prog_DS(temp_Prog_DS_Z) = "TOF: " & temp_Prog_TOF_zuord(j, 3) & vbNewLine
                End If

                If temp_Prog_Para_BerOpt(2) = 2 Then
                    temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                    temp_Prog_DS(temp_Prog_DS_Z) = "RDO 09: " & temp_Prog_TOF_zuord(j, 1) & vbNewLine
                    temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                    temp_Prog_DS(temp_Prog_DS_Z) = "TOF: " & temp_Prog_TOF_zuord(j, 2) & vbNewLine
                End If

                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "Schicht.-Nr." & vbTab & "Kennung" & vbTab & "S.-Dicke" & vbTab & "Summe Dicke" & vbTab & "T [°C]" & vbTab & "E [N/mm²]" & vbNewLine
                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

                ' The layer count for this construction is taken from slot (ID, 0, 1) of
                ' temp_Prob_Gen_Aufbau. Layer rows then come from slots k = 1 onward.
                For k = 1 To temp_Prob_Gen_Aufbau(temp_ID_Konstr, 0, 1)
                    temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                    ' The row is built in two statements, and only the second appends vbNewLine,
                    ' so the layer columns and the T/E columns end up on one output line.
                    temp_Prog_DS(temp_Prog_DS_Z) = k & vbTab & temp_Prob_Gen_Aufbau(temp_ID_Konstr, k, 3) & vbTab & temp_Prob_Gen_Aufbau(temp_ID_Konstr, k, 4) & vbTab & temp_Prob_Gen_Aufbau(temp_ID_Konstr, k, 5)
                    temp_Prog_DS(temp_Prog_DS_Z) = temp_Prog_DS(temp_Prog_DS_Z) & vbTab & temp_Prog_Daten_Ber_TuE(i, j, k, 1) & vbTab & temp_Prog_Daten_Ber_TuE(i, j, k, 2) & vbNewLine
                Next k

                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            Next j

        Next i

        ' FileOpen does not create folders, so the RDO-P\<name>\ folder must already exist when
        ' this runs.
        temp_Pfad = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"

        ' FreeFile returns a file number that is not currently in use. FileClose releases it again
        ' after the lines are written.
        temp_DS = FreeFile()
        FileOpen(temp_DS, temp_Pfad & temp_Prog_RDO_RSO_Name & "_TuE.ERG", OpenMode.Output)

        For i = 1 To temp_Prog_DS_Z
            Print(temp_DS, temp_Prog_DS(i))
        Next i

        FileClose(temp_DS)

    End Sub

    ''' <summary>
    ''' Produces &lt;name&gt;_ErmStatus.ERG. It writes one block per fatigue-function class and
    ''' variation ID, and each block lists the fatigue status for every service year.
    ''' </summary>
    Public Shared Sub RSO_A_ErmStatus_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prob_ErmStatus(,,) As Double, ByVal temp_Prog_Para_RDO_RSO() As Object)

        Dim i As Integer
        '08.05.2018: Output von als Integer definierten Variable auf Long geändert --> sonst Overflow-Fehler
        Dim temp_Prog_DS_Z As Long

        Dim temp_Pfad As String
        Dim temp_DS As Integer

        Dim temp_Text As String

        Dim temp_NutzDj As Integer
        '08.05.2018: Output von als Integer definierten Variable auf Long geändert --> sonst Overflow-Fehler
        Dim temp_Anz_Akt_RV_Ges As Long
        Dim temp_Anz_Klass_ErmFKT As Integer

        Dim j As Integer
        '08.05.2018: Output von als Integer definierten Variable auf Long geändert --> sonst Overflow-Fehler
        Dim k As Long

        'Deklaration und Dimensionierung Datensatzarray für Ausgabe
        Dim temp_Prog_DS(1) As String
        ' These counts are read from object or Double slots and converted implicitly to Integer or
        ' Long. Any fractional value is therefore rounded.
        temp_NutzDj = temp_Prog_Para_RDO_RSO(6)
        temp_Anz_Akt_RV_Ges = temp_Prob_ErmStatus(0, 1, 0)
        ' The buffer allotted below holds 10 + variations * classes * (years + 6) entries. Each
        ' block uses five header lines, one line per year and a closing separator. Example: 3
        ' variations, 2 classes and 30 years give an upper bound of 226, of which 7 + 6 * 36 = 223
        ' entries are filled.
        temp_Anz_Klass_ErmFKT = temp_Prob_ErmStatus(0, 0, 1)

        '08.05.2018: Output von als Integer definierten Variable auf Long geändert --> sonst Overflow-Fehler
        ReDim temp_Prog_DS(10 + temp_Anz_Akt_RV_Ges * temp_Anz_Klass_ErmFKT * (temp_NutzDj + 6))

        temp_Prog_DS(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Prog_DS(2) = "Ausgabe Ermüdungsstatus" & vbNewLine
        temp_Prog_DS(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Prog_DS(4) = "Berechnung nach RSO :" & temp_Prog_RDO_RSO_Name & vbNewLine
        temp_Prog_DS(5) = "Anzahl fikt. K.-Aufbauten :" & temp_Anz_Akt_RV_Ges & vbNewLine
        temp_Prog_DS(6) = "Anzahl Klassen Erm.-Funktion :" & temp_Anz_Klass_ErmFKT & vbNewLine
        temp_Prog_DS(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Prog_DS_Z = 7

        ' Class is the outer loop and variation the inner one, so all variations of class 1 appear
        ' before class 2. The array is indexed (year, variation, class).
        For j = 1 To temp_Anz_Klass_ErmFKT
            For k = 1 To temp_Anz_Akt_RV_Ges
                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "Klasse Ermüdungsfunktion: " & j & vbNewLine

                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "ID Variation :" & k & vbNewLine

                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = " Nutzungsjahr| " & vbTab & "Ermüdungsstatus | " & vbNewLine

                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

                For i = 1 To temp_NutzDj
                    temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                    ' Assigning the Integer to a String converts it implicitly, so the year number
                    ' becomes the first tab-separated field.
                    temp_Text = i
                    temp_Text = temp_Text & vbTab & temp_Prob_ErmStatus(i, k, j) & vbNewLine
                    temp_Prog_DS(temp_Prog_DS_Z) = temp_Text
                Next i

                temp_Prog_DS_Z = temp_Prog_DS_Z + 1
                temp_Prog_DS(temp_Prog_DS_Z) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            Next k
        Next j

        ' The path here already includes the file name, unlike the T/E routine, which appends it
        ' inside the FileOpen call.
        temp_Pfad = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\" & temp_Prog_RDO_RSO_Name & "_ErmStatus.ERG"

        temp_DS = FreeFile()
        FileOpen(temp_DS, temp_Pfad, OpenMode.Output)

        '08.05.2018: Output von als Integer definierten Variable auf Long geändert --> sonst Overflow-Fehler
        For i = 1 To temp_Prog_DS_Z
            Print(temp_DS, temp_Prog_DS(i))
        Next i

        FileClose(temp_DS)

    End Sub

    ''' <summary>
    ''' Produces &lt;name&gt;_AusfallW.ERG, a two-column table of service year and total failure
    ''' probability.
    ''' </summary>
    Public Shared Sub RSO_A_AusfallW_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prob_AusfWGes() As Double)

        Dim i As Integer
        Dim temp_Prog_DS_Z As Integer

        Dim temp_Pfad As String
        Dim temp_DS As Integer

        Dim temp_Text As String

        Dim temp_max_NutzDauer As Integer

        'Deklaration und Dimensionierung Datensatzarray für Ausgabe
        Dim temp_Prog_DS(1) As String

        ' Element 0 holds the number of service years, and elements 1 onward hold one probability
        ' per year. Example: 50 years fill entries 1 to 58 of a buffer whose upper bound is 60.
        temp_max_NutzDauer = temp_Prob_AusfWGes(0)

        ReDim temp_Prog_DS(10 + temp_max_NutzDauer)

        temp_Prog_DS(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Prog_DS(2) = "Ausgabe Ausfallwahrscheinlichkeit" & vbNewLine
        temp_Prog_DS(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Prog_DS(4) = "Berechnung nach RSO :" & temp_Prog_RDO_RSO_Name & vbNewLine
        temp_Prog_DS(5) = "Nutzungsdauer :" & temp_max_NutzDauer & vbNewLine
        temp_Prog_DS(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Prog_DS(7) = " Nutzungsjahr| " & vbTab & "Ausfallwahrscheinlichkeit | " & vbNewLine
        temp_Prog_DS(8) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Prog_DS_Z = 8

        For i = 1 To temp_max_NutzDauer
            temp_Prog_DS_Z = temp_Prog_DS_Z + 1
            temp_Text = i
            ' Each line pairs year i with temp_Prob_AusfWGes(i). Years therefore run from 1 with
            ' no gap.
            temp_Text = temp_Text & vbTab & temp_Prob_AusfWGes(i) & vbNewLine
            temp_Prog_DS(temp_Prog_DS_Z) = temp_Text
        Next i

        temp_Pfad = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\" & temp_Prog_RDO_RSO_Name & "_AusfallW.ERG"

        temp_DS = FreeFile()
        FileOpen(temp_DS, temp_Pfad, OpenMode.Output)

        For i = 1 To temp_Prog_DS_Z
            Print(temp_DS, temp_Prog_DS(i))
        Next i

        FileClose(temp_DS)

    End Sub

    ''' <summary>
    ''' Saves the PMS input records as &lt;name&gt;.PMD under PMS\&lt;name&gt;\. The file has a
    ''' fixed 25-line header, including a column legend, followed by one tab-separated line per
    ''' record.
    ''' </summary>
    Public Shared Sub PMS_EinDaten_speichern(ByVal temp_PMS_Name As String, ByVal temp_PMS_EinDaten(,) As Object)

        Dim i As Integer
        Dim temp_Prog_DS_Z As Integer

        Dim temp_Text As String
        Dim temp_Pfad As String
        Dim temp_DS As Integer

        Dim k As Integer

        'Deklaration und Dimensionierung Datensatzarray für Ausgabe
        Dim temp_Prog_DS(1) As String
        ' Row 0, column 0 of the input holds the record count, so the buffer has 25 header entries
        ' plus one per record.
        ReDim temp_Prog_DS(25 + temp_PMS_EinDaten(0, 0))


        temp_Prog_DS(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        temp_Prog_DS(2) = "ADtoPave Version: 2018.01.025" & vbNewLine
        temp_Prog_DS(3) = "PMS Berechnung: " & temp_PMS_Name & vbNewLine
        temp_Prog_DS(4) = "Anzahl Datensätze: " & temp_PMS_EinDaten(0, 0) & vbNewLine
        temp_Prog_DS(5) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        ' The legend names each column once and shows only the three layer-1 fields. The 51 values
        ' written per row agree with it if those three fields repeat for all 12 layers: 12 leading
        ' fields + 3 * 12 + 3 trailing fields = 51.
        temp_Prog_DS(6) = "- Spaltenbeschriftung -" & vbNewLine
        temp_Prog_DS(7) = "ID Nr" & vbNewLine
        temp_Prog_DS(8) = "GK Hochwert" & vbNewLine
        temp_Prog_DS(9) = "GK Rechtswert" & vbNewLine
        temp_Prog_DS(10) = "Klimazone aus KIST Karte" & vbNewLine
        temp_Prog_DS(11) = "DTV(SV)" & vbNewLine
        temp_Prog_DS(12) = "Zunahme SV" & vbNewLine
        temp_Prog_DS(13) = "f(1) Fahrstreifenfaktor" & vbNewLine
        temp_Prog_DS(14) = "f(2) Fahrstreifenbreitenfaktor" & vbNewLine
        temp_Prog_DS(15) = "f(3) Steigungsfaktor" & vbNewLine
        temp_Prog_DS(16) = "f(A) Achszahlfaktor" & vbNewLine
        temp_Prog_DS(17) = "Belastungsklasse" & vbNewLine
        temp_Prog_DS(18) = "Anzahl Schichten im KAufbau (max 12, fixe Feldgröße)" & vbNewLine
        temp_Prog_DS(19) = "Kennung/Mat.-Bez. Schicht Nr.1" & vbNewLine
        temp_Prog_DS(20) = "Schichtdicke Schicht Nr.1 in mm" & vbNewLine
        temp_Prog_DS(21) = "Baujahr Schicht Nr.1" & vbNewLine
        temp_Prog_DS(22) = "Schichtnummer für Nachweispunkt" & vbNewLine
        temp_Prog_DS(23) = "Jahr der Zustandserfassung" & vbNewLine
        temp_Prog_DS(24) = "AF für Berechnung, wenn manuelle Vorgabe erfolgen soll" & vbNewLine

        temp_Prog_DS(25) = "----------------------------------------------------------------------------------------------------------------" & vbNewLine

        temp_Prog_DS_Z = 25

        ' Each record becomes exactly one output line with columns 1 to 51, whatever the number of
        ' layers actually used.
        For i = 1 To temp_PMS_EinDaten(0, 0)

            temp_Prog_DS_Z = temp_Prog_DS_Z + 1

            temp_Text = temp_PMS_EinDaten(i, 1)

            ' Column 1 starts the line, and every later column is prefixed with a tab. The line
            ' therefore has neither a leading nor a trailing tab, and only column 51 carries the
            ' line break.
            For k = 2 To 50
                temp_Text = temp_Text & vbTab & temp_PMS_EinDaten(i, k)
            Next k

            temp_Text = temp_Text & vbTab & temp_PMS_EinDaten(i, 51) & vbNewLine
            temp_Prog_DS(temp_Prog_DS_Z) = temp_Text
        Next i

        temp_Pfad = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\"

        ' Unlike the RSO outputs, this routine creates the project's PMS\<name>\ folder when it is
        ' missing, so a first save of a new calculation can succeed.
        If System.IO.Directory.Exists(temp_Pfad) = False Then
            System.IO.Directory.CreateDirectory(temp_Pfad)
        End If

        temp_DS = FreeFile()
        ' The file name repeats the calculation name inside its own folder, giving
        ' PMS\<name>\<name>.PMD.
        FileOpen(temp_DS, temp_Pfad & temp_PMS_Name & ".PMD", OpenMode.Output)

        For i = 1 To temp_Prog_DS_Z
            Print(temp_DS, temp_Prog_DS(i))
        Next i

        FileClose(temp_DS)

    End Sub

End Class
