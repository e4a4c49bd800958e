' Writes five tab-separated text reports for one calculation name into the folder
' Prog_Projekt_Pfad & "RDO-P\<name>\": two per-construction stress tables at AL=10t (one with an
' extra per-layer column), a layer-class assignment table, an ID table and a governing-stress
' table. Every method follows the same pattern: size a 1-based string array to the exact number of
' output lines from counts kept in index 0 of an input array, fill a header, append one block per
' construction or ID, then open a FreeFile channel for output and Print the lines in order. The
' methods share no state and may be called in any order. They only read Prog_Projekt_Pfad and
' Prog_Tool_Status, and nothing here creates the target folder, so it must already exist.
Imports System.Math
Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Func_2
Partial Public Class QUADAVAN_DV
#Region "Erzeugung, Bearbeitung und Sicherung von Bearbeitungsdateien"

    ''' <summary>
    ''' Builds the array from the counts nKA = temp_Prob_ID_KAufbau(0,0) and nBZ =
    ''' temp_Prob_ID_KAufbau(0,2). The header takes 7 lines. Each construction takes 4 lead lines,
    ''' nBZ data lines and 1 closing line, so the total is 7 + (nBZ+5)*nKA, which is exactly the
    ''' ReDim bound. For nKA=2 and nBZ=3 that gives 7 + 8*2 = 23 lines, indices 1 to 23.
    ''' </summary>
    Public Shared Sub RSO_A_Beansp_ausgeben_10t(ByVal temp_Prog_RDO_RSO_Name As String, _
                                                ByVal temp_Prog_Daten_Ber(,,) As Object, _
                                                ByVal temp_Prog_Para_BerOpt() As Object, _
                                                ByVal temp_Prob_ID_KAufbau(,) As Integer)

        '-----------------------------------------------------------------
        'durch RSO bereitgestellte Prozedur
        '-----------------------------------------------------------------
        '
        '******************************************************************************
        'Zweck: .BER durchsuchen nach maßgebenden Beanspruchungen
        '       ablegen in Aufbaudatei .BER
        '******************************************************************************
        '



        '** Variablen an andere Werte anpassen ***************************************
        'nur bei der Bearbeitung der einzelnen Problemstellungen
        '****************************************************************************
        'Deklaration der lokale Variablen
        'm = Laufindex
        'n = Laufindex
        '-----------------------------------------------------------------
        Dim h() As String = New String(1) {}
        '
        ReDim h((temp_Prob_ID_KAufbau(0, 2) + 5) * temp_Prob_ID_KAufbau(0, 0) + 7)
        '
        h(1) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        ' The calculation name line is filled only when Prog_Tool_Status = 1. Otherwise h(2) stays
        ' Nothing but is still inside the range written to the file.
        If Prog_Tool_Status = 1 Then
            h(2) = "Berechnungsergebnisse für Prognoserechnung: " & temp_Prog_RDO_RSO_Name & Chr(13) & Chr(10)
        End If
        ' These two header counts come from the same cells that size the array and bound the loops
        ' below, so the header always matches the number of blocks written.
        h(3) = "Anzahl fikt. K.-Aufbauten: " & temp_Prob_ID_KAufbau(0, 0) & Chr(13) & Chr(10)
        h(4) = "Anzahl BZ (TOF): " & temp_Prob_ID_KAufbau(0, 2) & Chr(13) & Chr(10)
        h(5) = "Ergebnisse bozogen auf: AL=10t" & Chr(13) & Chr(10)
        ' Index 8 of the option array is printed as stored, with no number formatting.
        h(6) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & Chr(13) & Chr(10)
        h(7) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        '
        Dim l As Long = 7
        ' l always holds the index of the last filled line. Each step increments it before
        ' writing, so after the loops l equals the ReDim bound and the file loop prints exactly
        ' the filled range.
        Dim n As Long
        '
        '
        For m = 1 To temp_Prob_ID_KAufbau(0, 0)
            ' Each construction block starts with its 1-based number m, which is also the first
            ' index into temp_Prog_Daten_Ber.
            l = l + 1
            h(l) = "ID für fiktiven Konstruktionsaufbau: " & m & Chr(13) & Chr(10)
            '
            l = l + 1
            h(l) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            '
            l = l + 1
            ' Option 1 labels the second column "ncT" and option 2 labels it "RDO". Any other
            ' value leaves this header line unset while the data rows are still written.
            If temp_Prog_Para_BerOpt(2) = 1 Then
                h(l) = "ID" & Chr(9) & "ncT" & Chr(9) & "TOF" & Chr(9) & "ALK" & Chr(9) & "Schicht.-Nr." & Chr(9) & "Schichtdicke" & Chr(9) & "Mat.-Bez." & Chr(9) & "Temp." & Chr(9) & "x" & Chr(9) & "y" & Chr(9) & "z" & Chr(9) & "sig_rad" & Chr(9) & "sig_tan" & Chr(9) & "sig_vert" & Chr(9) & "s_rad" & Chr(9) & "s_tan" & Chr(9) & "s_vert" & Chr(9) & "eps_rad" & Chr(9) & "eps_tan" & Chr(9) & "eps_vert" & Chr(13) & Chr(10)
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                h(l) = "ID" & Chr(9) & "RDO" & Chr(9) & "TOF" & Chr(9) & "ALK" & Chr(9) & "Schicht.-Nr." & Chr(9) & "Schichtdicke" & Chr(9) & "Mat.-Bez." & Chr(9) & "Temp." & Chr(9) & "x" & Chr(9) & "y" & Chr(9) & "z" & Chr(9) & "sig_rad" & Chr(9) & "sig_tan" & Chr(9) & "sig_vert" & Chr(9) & "s_rad" & Chr(9) & "s_tan" & Chr(9) & "s_vert" & Chr(9) & "eps_rad" & Chr(9) & "eps_tan" & Chr(9) & "eps_vert" & Chr(13) & Chr(10)
            End If
            '
            l = l + 1
            h(l) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            '
            For n = 1 To temp_Prob_ID_KAufbau(0, 2)
                ' A data row starts as Nothing, so the first concatenation begins from an empty
                ' string. Field index o maps one-to-one onto header column o.
                l = l + 1
                'temp_Prog_Daten_Ber(ID_KAufbau, ID_BZ, Pkt, 1): RDO-ERG...
                '          (Nr_ID_KAufbau, ID_BZ, weiterer Wert..., Absatznummer)
                '
                For o As Long = 1 To 6
                    ' Fields 1 to 6 (ID through Schichtdicke) are each passed through
                    ' Str2ValStr_Komma and followed by a tab.
                    h(l) = h(l) & Str2ValStr_Komma(temp_Prog_Daten_Ber(m, n, o)) & Chr(9)
                Next o
                '
                'Eingabe der Relaxationsergebnisse
                '--------------------------
                h(l) = h(l) & temp_Prog_Daten_Ber(m, n, 7) & Chr(9)
                ' Field 7, the Mat.-Bez. column, is appended just above without Str2ValStr_Komma.
                ' Fields 8 to 19 go through it again, covering Temp., the coordinates and the
                ' first nine stress/strain values.
                For o As Long = 8 To 19
                    h(l) = h(l) & Str2ValStr_Komma(temp_Prog_Daten_Ber(m, n, o)) & Chr(9)
                    '
                Next o
                ' Field 20 ends the row with CR LF instead of a tab, so every row has the same 20
                ' columns as the header.
                h(l) = h(l) & Str2ValStr_Komma(temp_Prog_Daten_Ber(m, n, 20)) & Chr(13) & Chr(10)
                '
            Next n
            '
            l = l + 1
            ' The closing line of a block is the "+5" counted in the sizing.
            h(l) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            '
        Next m
        'ENDE: Leistungsrechnung für alle Konstruktionsaufbauten
        '------------------------------------------------------------------------------
        '
        '******************************************************************
        'Speichern der errechneten Ergebnisse in Aufbaudatei "*.BER"
        '******************************************************************
        '
        Dim x As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        ' FreeFile returns a channel number not currently in use. OpenMode.Output creates the file
        ' or overwrites an existing one.
        Dim d As Integer = FreeFile()
        ' Example: the name "A1" gives ...RDO-P\A1\A1_10t_BE.BER.
        FileOpen(d, x & temp_Prog_RDO_RSO_Name & "_10t_BE.BER", OpenMode.Output)
        '
        For n = 1 To l
            ' Print adds no line terminator, so line breaks come only from the CR LF built into
            ' each string. Index 0 of h is never written.
            Print(d, h(n))
        Next n
        FileClose(d)
    End Sub

    ''' <summary>
    ''' Produces the same layout and sizing as RSO_A_Beansp_ausgeben_10t, with one extra column per
    ''' row taken from temp_Prog_Daten_Ber_TuE. It writes to its own file name, so both files can
    ''' sit side by side in the same folder.
    ''' </summary>
    Public Shared Sub RSO_A_Beansp_ausgeben_10t_Kayser(ByVal temp_Prog_RDO_RSO_Name As String,
                                                    ByVal temp_Prog_Daten_Ber(,,) As Object,
                                                    ByVal temp_Prog_Para_BerOpt() As Object,
                                                    ByVal temp_Prob_ID_KAufbau(,) As Integer,
                                                    ByVal temp_Prog_Daten_Ber_TuE(,,,) As Object)
        'in allen Prozeduren ACHTUNG beim Einlesen: temp_Prog_Daten_Ber(ID_KAufbau, ID_BZ, 20) + 6 (Kayser)
        '-----------------------------------------------------------------
        'durch RSO bereitgestellte Prozedur
        '-----------------------------------------------------------------
        '
        '******************************************************************************
        'Zweck: .BER durchsuchen nach maßgebenden Beanspruchungen
        '       ablegen in Aufbaudatei .BER
        '******************************************************************************
        '
        '** Variablen an andere Werte anpassen ***************************************
        'nur bei der Bearbeitung der einzelnen Problemstellungen
        '****************************************************************************
        'Deklaration der lokale Variablen
        'm = Laufindex
        'n = Laufindex
        '-----------------------------------------------------------------
        Dim h() As String = New String(1) {}
        '
        ReDim h((temp_Prob_ID_KAufbau(0, 2) + 5) * temp_Prob_ID_KAufbau(0, 0) + 7)
        '
        h(1) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        ' As in the 10t report, h(2) is only filled when Prog_Tool_Status = 1.
        If Prog_Tool_Status = 1 Then
            h(2) = "Berechnungsergebnisse für Prognoserechnung: " & temp_Prog_RDO_RSO_Name & Chr(13) & Chr(10)
        End If
        h(3) = "Anzahl fikt. K.-Aufbauten: " & temp_Prob_ID_KAufbau(0, 0) & Chr(13) & Chr(10)
        h(4) = "Anzahl BZ (TOF): " & temp_Prob_ID_KAufbau(0, 2) & Chr(13) & Chr(10)
        h(5) = "Ergebnisse bozogen auf: AL=10t" & Chr(13) & Chr(10)
        h(6) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & Chr(13) & Chr(10)
        h(7) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        '
        Dim l As Long = 7
        ' l tracks the last filled index exactly as in the 10t report. The extra column widens
        ' rows but adds no lines, so the sizing formula is unchanged.
        Dim n As Long
        '
        For m = 1 To temp_Prob_ID_KAufbau(0, 0)
            l = l + 1
            h(l) = "ID für fiktiven Konstruktionsaufbau: " & m & Chr(13) & Chr(10)
            '
            l = l + 1
            h(l) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            '
            l = l + 1
            ' The header gains a 21st column, "E-Modul", so it lines up with the value appended
            ' after field 20.
            If temp_Prog_Para_BerOpt(2) = 1 Then
                h(l) = "ID" & Chr(9) & "ncT" & Chr(9) & "TOF" & Chr(9) & "ALK" & Chr(9) & "Schicht.-Nr." & Chr(9) & "Schichtdicke" & Chr(9) & "Mat.-Bez." & Chr(9) & "Temp." & Chr(9) & "x" & Chr(9) & "y" & Chr(9) & "z" & Chr(9) & "sig_rad" & Chr(9) & "sig_tan" & Chr(9) & "sig_vert" & Chr(9) & "s_rad" & Chr(9) & "s_tan" & Chr(9) & "s_vert" & Chr(9) & "eps_rad" & Chr(9) & "eps_tan" & Chr(9) & "eps_vert" & Chr(9) & "E-Modul" & Chr(13) & Chr(10)
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                h(l) = "ID" & Chr(9) & "RDO" & Chr(9) & "TOF" & Chr(9) & "ALK" & Chr(9) & "Schicht.-Nr." & Chr(9) & "Schichtdicke" & Chr(9) & "Mat.-Bez." & Chr(9) & "Temp." & Chr(9) & "x" & Chr(9) & "y" & Chr(9) & "z" & Chr(9) & "sig_rad" & Chr(9) & "sig_tan" & Chr(9) & "sig_vert" & Chr(9) & "s_rad" & Chr(9) & "s_tan" & Chr(9) & "s_vert" & Chr(9) & "eps_rad" & Chr(9) & "eps_tan" & Chr(9) & "eps_vert" & Chr(9) & "E-Modul" & Chr(13) & Chr(10)
            End If
            '
            l = l + 1
            h(l) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            '
            For n = 1 To temp_Prob_ID_KAufbau(0, 2)
                ' Fields 1 to 20 are built exactly as in the 10t report, with field 7 left
                ' unconverted.
                l = l + 1
                'Schichtzuordnung für Kayser***********************************************************
                'temp_Prog_Daten_Ber(ID_KAufbau, ID_BZ, Pkt, 1): RDO-ERG...
                '          (Nr_ID_KAufbau, ID_BZ, weiterer Wert..., Absatznummer)
                '
                For o As Long = 1 To 6
                    h(l) = h(l) & Str2ValStr_Komma(temp_Prog_Daten_Ber(m, n, o)) & Chr(9)
                Next o
                '
                'Eingabe der Relaxationsergebnisse
                '--------------------------
                h(l) = h(l) & temp_Prog_Daten_Ber(m, n, 7) & Chr(9)
                For o As Long = 8 To 19
                    h(l) = h(l) & Str2ValStr_Komma(temp_Prog_Daten_Ber(m, n, o)) & Chr(9)
                    '
                Next o
                ' Field 20 now ends with a tab instead of CR LF. The layer number in field 5 is
                ' converted to Integer and selects the layer slot of the TuE array. For example, a
                ' field 5 value of 3 reads temp_Prog_Daten_Ber_TuE(m, n, 3, 2). Field 5 must
                ' therefore hold a whole number within that array's third bound.
                h(l) = h(l) & Str2ValStr_Komma(temp_Prog_Daten_Ber(m, n, 20)) & Chr(9)
                '
                Dim SchichtNr As Integer = temp_Prog_Daten_Ber(m, n, 5)
                'temp_Prog_Daten_Ber_TuE(ID_KAufbau, ID_BZ, SchichtNr., 2): Temperaturänderung (Nr_ID_KAufbau, ID_BZ, SchichtNr., Absatznummer)
                h(l) = h(l) & Str2ValStr_Komma(temp_Prog_Daten_Ber_TuE(m, n, SchichtNr, 2)) & Chr(13) & Chr(10)
            Next n
            '
            l = l + 1
            h(l) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            '
        Next m
        'ENDE: Leistungsrechnung für alle Konstruktionsaufbauten
        '------------------------------------------------------------------------------
        '
        '******************************************************************
        'Speichern der errechneten Ergebnisse in Aufbaudatei "*.BER"
        '******************************************************************
        '
        Dim x As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim d As Integer = FreeFile()
        ' The "_Kayser" suffix keeps this file apart from the plain _10t_BE.BER file.
        FileOpen(d, x & temp_Prog_RDO_RSO_Name & "_10t_BE_Kayser.BER", OpenMode.Output)
        '
        For n = 1 To l
            Print(d, h(n))
        Next n
        FileClose(d)
    End Sub

    ''' <summary>
    ''' Writes one row per fictitious construction with its class for each layer and its thickness
    ''' class. L = temp_Prog_Aufbau(0,0) sets the column count: layers 1 to L-1 get their own
    ''' columns, and index L of each row in temp_Prob_ID_KAufbau supplies the thickness class.
    ''' </summary>
    Public Shared Sub RSO_A_ID_KAufbau_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, _
                                                ByVal temp_Prob_ID_KAufbau(,) As Integer, _
                                                ByVal temp_Prog_Aufbau(,) As Object)

        '******************************************************************************
        'Zweck: Zuordnungstabelle Konstruktionsaufbauten
        '       .IDD für die maßgebenden Beanspruchungen
        '       ablegen in Aufbaudatei .IDD
        '******************************************************************************

        Dim h() As String = New String(1) {}
        ' Uses 7 header lines, 1 column-title line, 1 separator and nKA rows, so 9 + nKA lines
        ' fill the bound exactly.
        ReDim h(temp_Prob_ID_KAufbau(0, 0) + 9)
        '------------------------------------------------------------------------------
        'Einbinden der Rechenkopfdaten
        h(1) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        h(2) = "Steuerdatei - Zuordnung der fiktiven Konstruktionsaufbauten" & Chr(13) & Chr(10)
        h(3) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        h(4) = "Berechnungsdatei: " & temp_Prog_RDO_RSO_Name & Chr(13) & Chr(10)
        h(5) = "Anzahl fiktiver Konstruktionsaufbauten: " & temp_Prob_ID_KAufbau(0, 0) & Chr(13) & Chr(10)
        ' The header reports L-1 layers, which matches the number of class columns written below.
        h(6) = "Anzahl Schichten im Konstruktionsaufbau: " & temp_Prog_Aufbau(0, 0) - 1 & Chr(13) & Chr(10)
        h(7) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)

        '------------------------------------------------------------------------------
        Dim l As Long = 7
        Dim m As Long
        Dim n As Long

        l = l + 1
        h(l) = "ID-Nr."
        ' Each column title is taken from column 3 of the layer table plus the suffix "-Kl.", one
        ' per layer 1 to L-1.
        For m = 1 To temp_Prog_Aufbau(0, 0) - 1
            h(l) = h(l) & Chr(9) & temp_Prog_Aufbau(m, 3) & "-Kl."
        Next m
        h(l) = h(l) & Chr(9) & "S.Dicken-Kl." & Chr(13) & Chr(10)
        l = l + 1
        h(l) = "----------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        For m = 1 To temp_Prob_ID_KAufbau(0, 0)
            l = l + 1
            ' Assigning the Integer m to a String element converts it implicitly. The row then
            ' starts with the construction number.
            h(l) = m
            For n = 1 To temp_Prog_Aufbau(0, 0) - 1
                h(l) = h(l) & Chr(9) & temp_Prob_ID_KAufbau(m, n)
            Next n
            ' With L=4, columns 1 to 3 hold the layer classes and index 4 holds the thickness
            ' class, so each row has L+1 tab-separated fields.
            h(l) = h(l) & Chr(9) & temp_Prob_ID_KAufbau(m, temp_Prog_Aufbau(0, 0)) & Chr(13) & Chr(10)
        Next m
        'ENDE: Leistungsrechnung für Schichten
        '------------------------------------------------------------------------------
        '
        '******************************************************************
        'Speichern der errechneten Ergebnisse in Aufbaudatei "*.IDD"
        '******************************************************************
        '
        Dim x As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim d As Integer = FreeFile()
        ' The ID_KA table goes to <name>_ID_KA.IDD in the same folder as the result files.
        FileOpen(d, x & temp_Prog_RDO_RSO_Name & "_ID_KA.IDD", OpenMode.Output)
        '
        For m = 1 To l
            Print(d, h(m))
        Next m
        FileClose(d)
    End Sub

    ''' <summary>
    ''' Lists every load-case ID with three values from temp_Prog_ID and the contact value. The row
    ''' count nID comes from temp_Prob_ID_KAufbau(0,1), not from temp_Prog_ID itself, so
    ''' temp_Prog_ID must have at least nID rows.
    ''' </summary>
    Public Shared Sub RSO_A_ID_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, _
                                        ByVal temp_Prog_Para_KontaktSp() As Object, _
                                        ByVal temp_Prob_ID_KAufbau(,) As Integer, _
                                        ByVal temp_Prog_Para_BerOpt() As Object, _
                                        ByVal temp_Prog_ID(,) As Object)

        '******************************************************************************
        'Zweck: Zuordnungstabelle ID-Tabelle für die maßgebenden Beanspruchungen
        '       ablegen in Aufbaudatei .IDD
        '******************************************************************************

        Dim h() As String = New String(1) {}
        ' The bound 10 + nID leaves one spare slot, because rows occupy indices 10 to 9+nID.
        ReDim h(10 + temp_Prob_ID_KAufbau(0, 1))
        'Einbinden der Rechenkopfdaten
        '
        '------------------------------------------------------------------------------
        h(1) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        h(2) = "Steuerdatei - Zuordnung der Beanspruchungsvariationen (aus ALK und TOF)" & Chr(13) & Chr(10)
        h(3) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        h(4) = "Berechnung nach RSO :" & temp_Prog_RDO_RSO_Name & Chr(13) & Chr(10)
        h(5) = "Anzahl BZ :" & temp_Prob_ID_KAufbau(0, 1) & Chr(13) & Chr(10)
        h(6) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)

        ' Only the title of the third column differs between the two options. The data rows are
        ' built the same way either way, and any other option value leaves h(7) unset.
        If temp_Prog_Para_BerOpt(2) = 1 Then '1 = MR
            h(7) = "ID-Nr. | " & Chr(9) & "ALK | " & Chr(9) & "ncT | " & Chr(9) & "TOF | " & Chr(9) & "R/sig " & Chr(13) & Chr(10)
        End If

        If temp_Prog_Para_BerOpt(2) = 2 Then '2 = DMS
            h(7) = "ID-Nr. | " & Chr(9) & "ALK | " & Chr(9) & "RDO | " & Chr(9) & "TOF | " & Chr(9) & "R/sig " & Chr(13) & Chr(10)
        End If

        h(8) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        '------------------------------------------------------------------------------
        'ggf. Vorbereitung der Folgeschritte
        'hierzu kann es unter Umständen erforderlich werden,
        '-Datei aufzuschlüsseln, weitere Datenmanipulationen vorzunehmen o.â.
        '------------------------------------------------------------------------------
        '------------------------------------------------------------------------------
        ' Erzeugen .IDD-File
        '
        Dim l As Integer = 9
        ' l starts at 9 and is incremented before the first write, so h(9) is never filled and the
        ' first row lands at index 10.
        Dim scr As String
        '
        For m = 1 To temp_Prob_ID_KAufbau(0, 1)
            l = l + 1
            ' The ID number is the 1-based loop counter m, converted implicitly to a String.
            scr = m
            scr = scr & Chr(9) & temp_Prog_ID(m, 1)   'ID-Nr, ALK, ncT, TOF, sig_rad
            scr = scr & Chr(9) & temp_Prog_ID(m, 2)
            scr = scr & Chr(9) & temp_Prog_ID(m, 3)
            ' The last column repeats the same first contact parameter on every row, without
            ' Str2ValStr_Komma formatting.
            scr = scr & Chr(9) & temp_Prog_Para_KontaktSp(1) & Chr(13) & Chr(10)
            h(l) = scr
        Next m
        'ENDE: Leistungsrechnung für alle Konstruktionsaufbauten
        '------------------------------------------------------------------------------
        '
        '******************************************************************
        'Speichern der errechneten Ergebnisse in Aufbaudatei "*.IDD"
        '******************************************************************
        '
        Dim x As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim d As Integer = FreeFile()
        FileOpen(d, x & temp_Prog_RDO_RSO_Name & "_ID.IDD", OpenMode.Output)
        '
        For n = 1 To l
            ' The write loop runs from 1 to l, so the unfilled h(9) is included and the spare last
            ' slot is not.
            Print(d, h(n))
        Next n
        FileClose(d)
    End Sub

    ''' <summary>
    ''' Takes its counts from the zero cells of the result array itself: nBZ from
    ''' temp_Prog_Daten_Ber(0,0,0) and nKA from temp_Prog_Daten_Ber(0,0,1). The layout is 7 header
    ''' lines plus nBZ+5 lines per construction, the same arithmetic as the 10t report.
    ''' </summary>
    Public Shared Sub RSO_A_Beansp_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, _
                                            ByVal temp_Prog_Daten_Ber(,,) As Object, _
                                            ByVal temp_Prog_Para_BerOpt() As Object, _
                                            ByVal temp_Prog_BerPunkte(,) As Object)
        '******************************************************************************
        'Zweck: .BER durchsuchen nach maßgebenden Beanspruchungen ,
        'ablegen in Aufbaudatei .BER
        '******************************************************************************
        'wird in der VB.UI (Dialog UI_P_ERG_ID_Beans_Zuord) verwendet,
        'um die versch. ID-Nummern auszugeben.
        Dim m As Integer
        Dim h() As String = New String(1) {}
        ' For nKA=1 and nBZ=4 the bound is 7 + 9*1 = 16, which equals the final l.
        ReDim h(7 + (temp_Prog_Daten_Ber(0, 0, 0) + 5) * temp_Prog_Daten_Ber(0, 0, 1))
        'Einbinden der Rechenkopfdaten
        '
        '------------------------------------------------------------------------------
        h(1) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        h(2) = "Ergebnisdatei - Berechnung maßgebende Beanspruchungen" & Chr(13) & Chr(10)
        h(3) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        h(4) = "Berechnungsdatei :" & temp_Prog_RDO_RSO_Name & Chr(13) & Chr(10)
        h(5) = "Anzahl fiktiver Konstruktionsaufbauten: " & temp_Prog_Daten_Ber(0, 0, 1) & Chr(13) & Chr(10)
        h(6) = "Anzahl BZ (TOF und ALK) :" & temp_Prog_Daten_Ber(0, 0, 0) & Chr(13) & Chr(10)
        h(7) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        '
        '------------------------------------------------------------------------------
        Dim l As Integer = 7
        '
        For m = 1 To temp_Prog_Daten_Ber(0, 0, 1)
            l = l + 1
            h(l) = "ID für fikt. K.-Aufbau : " & m & Chr(13) & Chr(10)
            l = l + 1
            h(l) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            l = l + 1
            ' The strain label depends on temp_Prog_BerPunkte(0,1): 0 gives eps_rad, 1 gives
            ' eps_vert and 2 gives eps_max. Any other value leaves the title line unset.
            If temp_Prog_BerPunkte(0, 1) = 0 Then
                h(l) = "ID-Nr. (TOF und ALK)" & Chr(9) & "eps_rad" & Chr(13) & Chr(10)
            End If
            If temp_Prog_BerPunkte(0, 1) = 1 Then
                h(l) = "ID-Nr. (TOF und ALK)" & Chr(9) & "eps_vert" & Chr(13) & Chr(10)
            End If
            If temp_Prog_BerPunkte(0, 1) = 2 Then
                h(l) = "ID-Nr. (TOF und ALK)" & Chr(9) & "eps_max" & Chr(13) & Chr(10)
            End If
            l = l + 1
            h(l) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
            ' The loop bound is an Object element and is converted implicitly, so it must hold a
            ' whole number.
            For n = 1 To temp_Prog_Daten_Ber(0, 0, 0)
                l = l + 1
                ' Each row pairs the load-case number n with slot 1 of that construction and case,
                ' printed as stored.
                h(l) = n & Chr(9) & temp_Prog_Daten_Ber(m, n, 1) & Chr(13) & Chr(10)
            Next n
            '
            l = l + 1
            h(l) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        Next m
        '
        'ENDE: Berechnung der für aus den Berechnungspunkten maßgebenden Beanspruchungen"
        '------------------------------------------------------------------------------
        '
        '******************************************************************
        'Speichern der errechneten Ergebnisse in Aufbaudatei "*.ERG"
        '******************************************************************
        '
        Dim x As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim d As Integer = FreeFile()
        ' The result is written as <name>_Beansp.ERG and overwrites any earlier run.
        FileOpen(d, x & temp_Prog_RDO_RSO_Name & "_Beansp.ERG", OpenMode.Output)
        '
        For m = 1 To l
            Print(d, h(m))
        Next m
        FileClose(d)
    End Sub

#End Region

End Class
