' These routines write calculation results and PMS data as plain text files under the shared
' project path Prog_Projekt_Pfad, and read back the PMS parameter file. Each writer fills a string
' array from index 1 and counts the filled entries in the running index el. It then opens a file
' number from FreeFile in Output mode, prints entries 1 to el in order and closes the file. The
' result writers size their buffers and bound their loops with counts kept in the index-0 slots of
' their input arrays. PMS_txt_einlesen reads values at fixed character columns, so it depends on
' the label texts written by PMS_txt_schreiben keeping their exact lengths.
Imports System.Math

Imports System.IO
Imports AD_0
Imports AD_0.Work_Biblio
Imports System.Data.Common
Imports AD_Error

Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' Writes temperature T and modulus E per layer to name_TuE.ERG, in one block per fictitious
    ''' construction and per ID number. Counts come from temp_Prob_ID_KAufbau(0,0) for constructions
    ''' and (0,2) for ID numbers.
    ''' </summary>
    Public Shared Sub RSO_A_TuE_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Daten_Ber_TuE(,,,) As Object, ByVal temp_Prob_ID_KAufbau(,) As Integer, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prog_TOF_zuord(,) As Object, ByVal temp_Prog_Aufbau(,) As Object, ByVal temp_Prob_Gen_Aufbau(,,) As Object)

        Dim Text_1(1) As String

        Dim i As Integer
        Dim pfad As String
        Dim datei As Integer
        Dim SN As Integer

        ' Each ID block takes 7 fixed lines plus one line per layer, and each construction adds 2
        ' lines. The layer count is taken from temp_Prog_Daten_Ber_TuE(0,0,0,0). Example: 2
        ' constructions, 3 IDs and 5 layers give 7 + 2*(2 + 3*12) = 83 lines.
        ReDim Text_1(7 + temp_Prob_ID_KAufbau(0, 0) * (2 + temp_Prob_ID_KAufbau(0, 2) * (7 + temp_Prog_Daten_Ber_TuE(0, 0, 0, 0)))) '  Um Text am Anfang der Datei auszugeben

        ' ------- Schreiben der Arbeitsdatei ------------------------------------------------------------------------------------

        Text_1(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(2) = "Ergebnisdatei - Zwischenwerte für T und E" & vbCrLf
        Text_1(3) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(4) = "Berechnungsdatei :" & temp_Prog_RDO_RSO_Name & vbCrLf
        Text_1(5) = "Anzahl fiktiver Konstruktionsaufbauten: " & temp_Prob_ID_KAufbau(0, 0) & vbCrLf
        Text_1(6) = "Anzahl BZ (nur TOF) :" & temp_Prob_ID_KAufbau(0, 2) & vbCrLf
        Text_1(7) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

        Dim RDO_09_zuord As Integer
        Dim el As Integer

        el = 7
        For ID_fikt_KAufbau = 1 To temp_Prob_ID_KAufbau(0, 0)
            ' Column temp_Prog_Aufbau(0,0) of this construction's row selects the layer structure
            ' in temp_Prob_Gen_Aufbau. That structure supplies the layer count and the identifier
            ' and thickness columns used below.
            RDO_09_zuord = temp_Prob_ID_KAufbau(ID_fikt_KAufbau, temp_Prog_Aufbau(0, 0))
            el = el + 1
            Text_1(el) = "ID für fikt. K.-Aufbau : " & ID_fikt_KAufbau & vbCrLf
            el = el + 1
            Text_1(el) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
            For ID_nr = 1 To temp_Prob_ID_KAufbau(0, 2)
                el = el + 1
                Text_1(el) = "ID-Nr. (nur TOF): " & ID_nr & vbCrLf
                ' Option 1 prints TOF_zuord columns 1 and 3, and option 2 prints columns 1 and 2
                ' under different labels. For any other value, neither pair of lines is added.
                If temp_Prog_Para_BerOpt(2) = 1 Then
                    el = el + 1
                    Text_1(el) = "ncT: " & temp_Prog_TOF_zuord(ID_nr, 1) & vbCrLf
                    el = el + 1
                    Text_1(el) = "TOF: " & temp_Prog_TOF_zuord(ID_nr, 3) & vbCrLf
                End If
                If temp_Prog_Para_BerOpt(2) = 2 Then
                    el = el + 1
                    Text_1(el) = "RDO 09: " & temp_Prog_TOF_zuord(ID_nr, 1) & vbCrLf
                    el = el + 1
                    Text_1(el) = "TOF: " & temp_Prog_TOF_zuord(ID_nr, 2) & vbCrLf
                End If
                el = el + 1
                Text_1(el) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
                el = el + 1
                Text_1(el) = "Schicht.-Nr." & vbTab & "Kennung" & vbTab & "S.-Dicke" & vbTab & "Summe Dicke" & vbTab & "T [°C]" & vbTab & "E [N/mm²]" & vbCrLf
                el = el + 1
                Text_1(el) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
                ' The loop runs to the layer count in slot (RDO_09_zuord, 0, 1), so only the
                ' layers of the selected structure are printed.
                For SN = 1 To temp_Prob_Gen_Aufbau(RDO_09_zuord, 0, 1) '  Nur die für RDO 09 relevanten Schichten spielen hier eine Rolle
                    el = el + 1
                    ' Columns 3, 4 and 5 of the structure fill the identifier, layer thickness and
                    ' cumulative thickness columns of the header.
                    Text_1(el) = SN & vbTab & temp_Prob_Gen_Aufbau(RDO_09_zuord, SN, 3) & vbTab & temp_Prob_Gen_Aufbau(RDO_09_zuord, SN, 4) & vbTab & temp_Prob_Gen_Aufbau(RDO_09_zuord, SN, 5)
                    ' The last index of the result array picks the value: 1 gives T and 2 gives E,
                    ' matching the two trailing column headers.
                    Text_1(el) = Text_1(el) & vbTab & temp_Prog_Daten_Ber_TuE(ID_fikt_KAufbau, ID_nr, SN, 1) & vbTab & temp_Prog_Daten_Ber_TuE(ID_fikt_KAufbau, ID_nr, SN, 2) & vbCrLf
                Next SN
                el = el + 1
                Text_1(el) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
            Next ID_nr
        Next ID_fikt_KAufbau

        ' The folder RDO-P\name\ is not created here and must already exist, or FileOpen throws.
        ' No handler catches that exception, so it reaches the caller.
        pfad = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        datei = FreeFile()
        FileOpen(datei, pfad & temp_Prog_RDO_RSO_Name & "_TuE.ERG", OpenMode.Output)
        For i = 1 To el
            ' Print adds no line terminator, so each entry carries its own vbCrLf and becomes
            ' exactly one line.
            Print(datei, Text_1(i))
        Next i

        FileClose(datei)

    End Sub

    ''' <summary>
    ''' Writes the fatigue status per service year to name_ErmStatus.ERG. Blocks are ordered by
    ''' fatigue-function class in the outer loop and by variation in the inner loop.
    ''' </summary>
    Public Shared Sub RSO_A_ErmStatus_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prob_ErmStatus(,,) As Double, ByVal temp_Prog_Para_RDO_RSO() As Object)

        Dim Text_1(1) As String
        Dim el As Long
        Dim i As Integer
        Dim SN As Integer
        Dim pfad As String
        Dim datei As Integer

        Dim temp_string As String
        Dim temp_phi_i As Single
        Dim index_max As Long
        Dim Anzahl_Klassen As Integer
        Dim i_Fkl_Erm As Long

        Dim index_kAufbau As Long
        Dim Nutzungsdauer As Integer
        ' The service life in years is element 6 of the RDO/RSO parameters and bounds the year
        ' loop.
        Nutzungsdauer = temp_Prog_Para_RDO_RSO(6)
        ' The status array keeps its counts in index-0 slots: (0,1,0) holds the number of
        ' variations and (0,0,1) holds the number of classes. Both are stored as Double and
        ' converted here.
        index_max = CLng(temp_Prob_ErmStatus(0, 1, 0))
        Anzahl_Klassen = CInt(temp_Prob_ErmStatus(0, 0, 1))

        ' Each block has 5 header lines, one line per year and a closing separator, which is years
        ' + 6 lines. Example: 3 variations, 2 classes and 30 years give 10 + 3*2*36 = 226 lines.
        ReDim Text_1(10 + index_max * Anzahl_Klassen * (Nutzungsdauer + 6)) '  Um Text am Anfang der Datei auszugeben

        ' ------- Schreiben der Arbeitsdatei ------------------------------------------------------------------------------------

        Text_1(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(2) = "Ausgabe Ermüdungsstatus" & vbCrLf
        Text_1(3) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(4) = "Berechnung nach RSO :" & temp_Prog_RDO_RSO_Name & vbCrLf
        Text_1(5) = "Anzahl fikt. K.-Aufbauten :" & index_max & vbCrLf
        Text_1(6) = "Anzahl Klassen Erm.-Funktion :" & Anzahl_Klassen & vbCrLf
        Text_1(7) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

        el = 7
        For Klasse = 1 To Anzahl_Klassen
            For index_kAufbau = 1 To index_max
                el = el + 1
                Text_1(el) = "Klasse Ermüdungsfunktion: " & Klasse & vbCrLf
                el = el + 1
                Text_1(el) = "ID Variation :" & index_kAufbau & vbCrLf
                el = el + 1
                Text_1(el) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
                el = el + 1
                Text_1(el) = " Nutzungsjahr| " & vbTab & "Ermüdungsstatus | " & vbCrLf
                el = el + 1
                Text_1(el) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
                For i = 1 To Nutzungsdauer
                    el = el + 1
                    ' Assigning the Integer year to a String converts it to its decimal text, so
                    ' the line starts with the year number.
                    temp_string = i
                    ' The status array is indexed as (year, variation, class), while the loops run
                    ' class first and variation second.
                    temp_string = temp_string & vbTab & temp_Prob_ErmStatus(i, index_kAufbau, Klasse) & vbCrLf
                    Text_1(el) = temp_string
                Next i
                el = el + 1
                Text_1(el) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
            Next index_kAufbau
        Next Klasse

        pfad = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\" & temp_Prog_RDO_RSO_Name & "_ErmStatus.ERG"
        datei = FreeFile()
        FileOpen(datei, pfad, OpenMode.Output)
        For i = 1 To el
            Print(datei, Text_1(i))
        Next i

        FileClose(datei)

    End Sub


    ''' <summary>
    ''' Writes the overall failure probability per service year to name_AusfallW.ERG.
    ''' </summary>
    Public Shared Sub RSO_A_AusfallW_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prob_AusfWGes() As Double)

        Dim Text_1(1) As String
        Dim el As Integer
        Dim i As Integer
        Dim pfad As String
        Dim datei As Integer

        Dim temp_string As String
        Dim Nutzungsdauer As Integer
        ' Element 0 of the probability array holds the service life. The years follow at indices 1
        ' to that value.
        Nutzungsdauer = temp_Prob_AusfWGes(0)

        ' 8 header lines plus one line per year fit in 10 + Nutzungsdauer. Example: 25 years need
        ' 33 entries out of 35.
        ReDim Text_1(10 + Nutzungsdauer) '  Um Text am Anfang der Datei auszugeben

        ' ------- Schreiben der Arbeitsdatei ------------------------------------------------------------------------------------

        Text_1(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(2) = "Ausgabe Ausfallwahrscheinlichkeit" & vbCrLf
        Text_1(3) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(4) = "Berechnung nach RSO :" & temp_Prog_RDO_RSO_Name & vbCrLf
        Text_1(5) = "Nutzungsdauer :" & Nutzungsdauer & vbCrLf
        Text_1(6) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(7) = " Nutzungsjahr| " & vbTab & "Ausfallwahrscheinlichkeit | " & vbCrLf
        Text_1(8) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

        el = 8
        For i = 1 To Nutzungsdauer
            el = el + 1
            temp_string = i
            temp_string = temp_string & vbTab & temp_Prob_AusfWGes(i) & vbCrLf
            Text_1(el) = temp_string
        Next i

        ' The target folder must already exist, as in the other result writers.
        pfad = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\" & temp_Prog_RDO_RSO_Name & "_AusfallW.ERG"
        datei = FreeFile()
        FileOpen(datei, pfad, OpenMode.Output)
        For i = 1 To el
            Print(datei, Text_1(i))
        Next i

        FileClose(datei)

    End Sub

    ''' <summary>
    ''' Writes the calculation method codes and the material database name to name.PMS under
    ''' PMS\name\. It creates the folder if needed.
    ''' </summary>
    Public Shared Sub PMS_txt_schreiben(ByVal temp_PMS_Name As String, ByVal temp_Prog_Ber_Methode() As Integer, ByVal temp_Prog_Para_RDO_RSO() As Object, ByRef temp_Error As Integer)

        Dim Text_1(400) As String
        Dim Anzahl_Eingabedatensätze As String

        Dim Parameterpfad As String
        Dim i As Integer
        Dim parametrierung_PMS_txt As Integer
        Dim el As Integer

        ' ------- Schreiben der Arbeitsdatei ------------------------------------------------------------------------------------

        Text_1(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        Text_1(2) = "ADtoPave Version: 2025.02.007" & vbCrLf
        Text_1(3) = "Berechnungsverfahren: " & temp_Prog_Ber_Methode(0) & vbCrLf
        Text_1(4) = "Verfahrensart: " & temp_Prog_Ber_Methode(1) & vbCrLf
        Text_1(5) = "Berechnungsmethode: " & temp_Prog_Ber_Methode(2) & vbCrLf
        Text_1(6) = "Materialdatenbank: " & temp_Prog_Para_RDO_RSO(8) & vbCrLf
        Text_1(7) = "Bezeichnung für PMS Berechnung: " & temp_PMS_Name & vbCrLf
        Text_1(8) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf

        ' Only the 8 header entries are written, although the buffer holds 400.
        el = 8

        ' Any failure while creating the folder or writing the file sets temp_Error to 1. On
        ' success temp_Error keeps the value the caller passed in, so the caller must initialise
        ' it.
        Try
            Parameterpfad = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\"
            If Directory.Exists(Parameterpfad) = False Then
                Directory.CreateDirectory(Parameterpfad)
            End If

            parametrierung_PMS_txt = FreeFile()
            FileOpen(parametrierung_PMS_txt, Parameterpfad & temp_PMS_Name & ".PMS", OpenMode.Output)

            For i = 1 To el
                Print(parametrierung_PMS_txt, Text_1(i))
            Next i

            FileClose(parametrierung_PMS_txt)
        Catch ex As Exception
            temp_Error = 1
            Exit Sub
        End Try

    End Sub

    ''' <summary>
    ''' Reads the method codes and the material database name back from name.PMS into the caller's
    ''' arrays. Problems are reported through temp_Error and a message box.
    ''' </summary>
    Public Shared Sub PMS_txt_einlesen(ByVal temp_PMS_Name As String, ByRef temp_Prog_Ber_Methode() As Integer, ByRef temp_Prog_Para_RDO_RSO() As Object, ByRef temp_Error As Integer)

        Dim Parameterpfad_pms_txt As String
        Dim Text_array_pms_txt(20) As String
        Dim i As Long
        Dim Inhalt As String

        Parameterpfad_pms_txt = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\" & temp_PMS_Name & ".PMS"
        ' temp_Error is reset before reading, so any positive value afterwards comes from this
        ' call.
        temp_Error = 0

        OpenFileFI(Parameterpfad_pms_txt, i, Text_array_pms_txt, temp_Error)

        ' If reading the file fails, the method returns before any output element has been
        ' changed.
        If temp_Error > 0 Then
            ' Fehler aufgetreten, also abbrechen
            MessageBox.Show("Fehler beim Einlesen der Eingangsdaten!")
            Exit Sub
        End If

        Try
            ' The start columns follow the label lengths. "Berechnungsverfahren: " has 22
            ' characters, so the value starts at column 23, and Mid takes 2 characters, which
            ' allows codes of up to two digits. "Verfahrensart: " (15) gives column 16, and
            ' "Berechnungsmethode: " (20) gives column 21.
            temp_Prog_Ber_Methode(0) = Str2Val(Mid(Text_array_pms_txt(3), 23, 2))
            temp_Prog_Ber_Methode(1) = Str2Val(Mid(Text_array_pms_txt(4), 16, 2))
            temp_Prog_Ber_Methode(2) = Str2Val(Mid(Text_array_pms_txt(5), 21, 2))
            ' "Materialdatenbank: " has 19 characters, so the name starts at column 20. Mid
            ' returns at most 50 characters and returns shorter remainders whole.
            Inhalt = Mid(Text_array_pms_txt(6), 20, 50)
            temp_Prog_Para_RDO_RSO(8) = Inhalt
        Catch ex As Exception
            temp_Error = 1
            MessageBox.Show("Fehler beim Öffnen der PMS Datei!")
        End Try
    End Sub

    ''' <summary>
    ''' Writes the PMS input table to name.PMD under PMS\name\. A header with column captions is
    ''' followed by one tab-separated line per record, taken from rows 1 to temp_PMS_EinDaten(0,0).
    ''' </summary>
    Public Shared Sub PMS_EinDaten_speichern(ByVal temp_PMS_Name As String, ByVal temp_PMS_EinDaten(,) As Object)

        Dim temp_PMS_EinDaten_speicher(1) As String
        Dim Parameterpfad_temp_EinDaten_speicher As String
        Dim Anzahl_Eingabedatensätze As String

        Dim i As Integer '  Wird für die maximale Anzahl an Spalten bzgl. STRAREC genutzt
        Dim j As Integer
        Dim el As Integer
        Dim parametrierung_EinDaten_speicher As Integer
        Dim temp_Text As String

        ' Row 0, column 0 holds the number of records. 28 header lines are followed by one line
        ' per record.
        ReDim temp_PMS_EinDaten_speicher(28 + temp_PMS_EinDaten(0, 0)) '  Um Text am Anfang der Datei auszugeben

        ' ------- Schreiben der Arbeitsdatei ------------------------------------------------------------------------------------

        temp_PMS_EinDaten_speicher(1) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        temp_PMS_EinDaten_speicher(2) = "ADtoPave Version: 2025.02.007" & vbCrLf
        temp_PMS_EinDaten_speicher(3) = "PMS Berechnung: " & temp_PMS_Name & vbCrLf
        temp_PMS_EinDaten_speicher(4) = "Anzahl Datensätze: " & temp_PMS_EinDaten(0, 0) & vbCrLf
        temp_PMS_EinDaten_speicher(5) = "-----------------------------------------------------------------------------------------------------------------" & vbCrLf
        temp_PMS_EinDaten_speicher(6) = "- Spaltenbeschriftung -" & vbCrLf
        ' Captions 7 to 27 name the columns in their stored order. The layer captions show only
        ' the block for layer 1.
        temp_PMS_EinDaten_speicher(7) = "ID Nr" & vbCrLf
        temp_PMS_EinDaten_speicher(8) = "GK Hochwert" & vbCrLf
        temp_PMS_EinDaten_speicher(9) = "GK Rechtswert" & vbCrLf
        temp_PMS_EinDaten_speicher(10) = "Klimazone aus KIST Karte" & vbCrLf
        temp_PMS_EinDaten_speicher(11) = "DTV(SV)" & vbCrLf
        temp_PMS_EinDaten_speicher(12) = "Zunahme SV" & vbCrLf
        temp_PMS_EinDaten_speicher(13) = "f(1) Fahrstreifenfaktor" & vbCrLf
        temp_PMS_EinDaten_speicher(14) = "f(2) Fahrstreifenbreitenfaktor" & vbCrLf
        temp_PMS_EinDaten_speicher(15) = "f(3) Steigungsfaktor" & vbCrLf
        temp_PMS_EinDaten_speicher(16) = "f(A) Achszahlfaktor" & vbCrLf
        temp_PMS_EinDaten_speicher(17) = "Belastungsklasse" & vbCrLf
        temp_PMS_EinDaten_speicher(18) = "Anzahl Schichten im KAufbau (max 12, fixe Feldgröße)" & vbCrLf
        temp_PMS_EinDaten_speicher(19) = "Kennung/Mat.-Bez. Schicht Nr.1" & vbCrLf
        temp_PMS_EinDaten_speicher(20) = "Schichtdicke Schicht Nr.1 in mm" & vbCrLf
        temp_PMS_EinDaten_speicher(21) = "Baujahr Schicht Nr.1" & vbCrLf
        temp_PMS_EinDaten_speicher(22) = "Schichtnummer für Nachweispunkt" & vbCrLf
        temp_PMS_EinDaten_speicher(23) = "Jahr der Zustandserfassung" & vbCrLf
        temp_PMS_EinDaten_speicher(24) = "AF für Berechnung, wenn manuelle Vorgabe erfolgen soll" & vbCrLf
        temp_PMS_EinDaten_speicher(25) = "Klassenbreite Querverteilung (RDO Querschnitt)" & vbCrLf
        temp_PMS_EinDaten_speicher(26) = "Standardabweichung Querverteilung (RDO Querschnitt)" & vbCrLf
        temp_PMS_EinDaten_speicher(27) = "Unterschreitungswahrscheinlichkeit Querverteilung (RDO Querschnitt)" & vbCrLf
        temp_PMS_EinDaten_speicher(28) = "----------------------------------------------------------------------------------------------------------------" & vbCrLf

        el = 28
        ' With a record count of 0 the loop is skipped, and only the 28 header lines are written.
        For j = 1 To temp_PMS_EinDaten(0, 0)
            el = el + 1
            ' Column 1 starts the line with no leading tab, so each record line has 53 tabs
            ' between its 54 fields.
            temp_Text = temp_PMS_EinDaten(j, 1)
            ' Columns 1 to 54 are written tab-separated. If the layer block repeats for 12 layers,
            ' that is 12 leading fields + 12 × 3 layer fields + 6 trailing fields = 54. Column 54
            ' is written separately only to append the line break.
            For i = 2 To 53
                temp_Text = temp_Text & vbTab & temp_PMS_EinDaten(j, i)
            Next i
            temp_Text = temp_Text & vbTab & temp_PMS_EinDaten(j, 54) & vbCrLf
            temp_PMS_EinDaten_speicher(el) = temp_Text
        Next j

        Parameterpfad_temp_EinDaten_speicher = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\"
        ' The PMS\name\ folder is created if missing. There is no error handler here, so file
        ' errors reach the caller.
        If Directory.Exists(Parameterpfad_temp_EinDaten_speicher) = False Then
            Directory.CreateDirectory(Parameterpfad_temp_EinDaten_speicher)
        End If

        parametrierung_EinDaten_speicher = FreeFile()
        FileOpen(parametrierung_EinDaten_speicher, Parameterpfad_temp_EinDaten_speicher & temp_PMS_Name & ".PMD", OpenMode.Output)

        For i = 1 To el
            Print(parametrierung_EinDaten_speicher, temp_PMS_EinDaten_speicher(i))
        Next i

        FileClose(parametrierung_EinDaten_speicher)
    End Sub

End Class
