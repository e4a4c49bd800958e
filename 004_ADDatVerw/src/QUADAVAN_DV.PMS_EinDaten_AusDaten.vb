' Reads a tab-separated PMS input file (.PMD) from the project folder into a two-dimensional
' object array, and writes result arrays back out as tab-separated .PMA text files with a fixed
' header. All three methods use the same array layout: element (0,0) holds the record count,
' records sit in rows 1 to that count, and the column index is the field number. The reader relies
' on OpenFileFI to load the file's lines into a string array and on Prog_Projekt_Pfad for the base
' folder. Each writer builds every output line in memory first, then sends the lines either to the
' project folder or to a file picked in a save dialog, depending on temp_index. The two writers
' differ only in header text and in how many columns each record line carries (11 or 52).
Imports System.Math
Imports System.IO
Imports AD_0

Partial Public Class QUADAVAN_DV

#Region "PMS Einlesen und Sicheisern"

    ''' <summary>
    ''' Loads &lt;project&gt;\PMS\&lt;name&gt;\&lt;name&gt;.PMD into temp_PMS_EinDaten. temp_Error
    ''' is 0 on success. It is greater than 0 when the file could not be opened or a line could not
    ''' be parsed. Callers must check it before using the array, because a parse failure keeps the
    ''' rows already filled and leaves later rows empty.
    ''' </summary>
    Public Shared Sub PMS_EinDaten_einlesen(temp_PMS_Name As String, ByRef temp_PMS_EinDaten As Object(,), ByRef temp_Error As Integer)

        ' Any runtime error below goes to Fehler_ without a message box, such as reading Chars
        ' past the end of a line or a failed numeric conversion. This differs from the open
        ' failure handled just after.
        On Error GoTo Fehler_

        Dim Pfad1 As String
        Dim fileNameAktStr(1) As String
        Dim FileNameAkt As Long
        Dim Zeile As String
        Dim Zeile1 As Long
        Dim m As Double
        Dim AnzDat As Integer
        Dim n As Object

        Dim i, k As Integer
        Dim Zone_Nr As Integer
        Dim Zeichen As String
        Dim Wert As Double
        Dim Zahl_L As Long

        Pfad1 = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\" & temp_PMS_Name & ".PMD"

        temp_Error = 0

        'Daten einlesen
        Call OpenFileFI(Pfad1, FileNameAkt, fileNameAktStr, temp_Error)

        ' When the open fails, the array is never redimensioned, so the caller's array keeps
        ' whatever it held before.
        If temp_Error > 0 Then
            MessageBox.Show("Fehler beim Einlesen der Eingangsdaten!")
            Exit Sub
        End If

        ' The record count comes from characters 20 to 29 of entry 4 and is converted implicitly
        ' to Integer. Non-numeric text there raises an error that ends in Fehler_.
        AnzDat = Mid(fileNameAktStr(4), 20, 10)
        ' Row 0 holds only the record count in column 0. Records occupy rows 1 to AnzDat and
        ' columns 1 to 54.
        ReDim temp_PMS_EinDaten(AnzDat, 54)
        temp_PMS_EinDaten(0, 0) = AnzDat

        ' Data rows start at entry 29 of the read lines; entries up to 28 belong to the header.
        Zeile1 = 28
        ' The loop bound is read once from (0,0) when the loop starts. Reusing AnzDat as a scratch
        ' variable inside the loop therefore does not change how many rows are read.
        For n = 1 To temp_PMS_EinDaten(0, 0)
            Zeile1 = Zeile1 + 1
            Zeile = ""
            ' m is a 1-based character position. After each scan it points just past the tab that
            ' closed the field, so it is ready as the start of the next field.
            m = 1
            ' Each field is read by stepping one character at a time up to its closing tab. Every
            ' field up to and including column 53 must therefore end with a tab; a line that ends
            ' sooner raises an error, which ends in Fehler_.
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            ' Trace for a line starting "12<tab>3.5<tab>": the scan reads '1', '2' and the tab and
            ' stops with m = 4, so Mid(line, 1, 2) gives "12". Column 2 then starts at i = 4 and
            ' ends with m = 8, giving Mid(line, 4, 3) = "3.5". Column 1 is stored through the
            ' Integer AnzDat.
            AnzDat = Str2Val(Mid(fileNameAktStr(Zeile1), 1, m - 2))
            temp_PMS_EinDaten(n, 1) = AnzDat                                                                   'ID Nr. (Spalte 1)
            i = m
            'Schritt 2 - (Spalte 2)
            Zeile = ""
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            ' Columns 2, 3 and 6 to 11 pass through the Double Wert. Column 5 passes through the
            ' Long Zahl_L, and column 12 through the Integer AnzDat.
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 2) = Wert

            'Schritt 3 - (Spalte 3)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 3) = Wert

            'Schritt 4 - (Spalte 4)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            ' Column 4 is kept as raw text without conversion, so an empty field stores an empty
            ' string.
            Zeichen = (Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 4) = Zeichen

            'Schritt 5 - (Spalte 5)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Zahl_L = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 5) = Zahl_L

            'Schritt 6 - (Spalte 6)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 6) = Wert

            'Schritt 7 - (Spalte 7)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 7) = Wert

            'Schritt 8 - (Spalte 8)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 8) = Wert

            'Schritt 9 - (Spalte 9)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 9) = Wert

            'Schritt 10 - (Spalte 10)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 10) = Wert

            'Schritt 11 - (Spalte 11)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            Wert = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 11) = Wert

            'Schritt 12 - (Spalte 12)
            Zeile = ""
            i = m
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            AnzDat = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 12) = AnzDat

            'Einlesen Beschreibung + Zoniezuordnung der 12 Zonen (Spalte 12 + n)
            k = 0
            ' Twelve groups of three fields fill columns 13 to 48, with k running from 1 to 36.
            ' Zone 1 uses columns 13 to 15, and zone 12 uses 46 to 48.
            For Zone_Nr = 1 To 12

                ' Bezeichnung 
                i = m
                Zeile = ""
                Do While Zeile <> Chr(9)
                    Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                    m = m + 1
                Loop
                k = k + 1
                Zeichen = Mid(fileNameAktStr(Zeile1), i, m - i - 1)
                ' An empty description marks the whole group as unused. The zone and factor below
                ' test the same Zeichen, so all three cells of the group become Nothing.
                If Zeichen = "" Then
                    temp_PMS_EinDaten(n, 12 + k) = Nothing
                Else
                    temp_PMS_EinDaten(n, 12 + k) = Zeichen
                End If

                ' Zone
                i = m
                Zeile = ""
                Do While Zeile <> Chr(9)
                    Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                    m = m + 1
                Loop
                k = k + 1
                ' The zone and factor fields are still scanned when the group is blank, so m
                ' advances to the correct next field. Each must therefore still end with a tab.
                ' Both values pass through the Integer AnzDat before they are stored.
                AnzDat = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
                If Zeichen = "" Then
                    temp_PMS_EinDaten(n, 12 + k) = Nothing
                Else
                    temp_PMS_EinDaten(n, 12 + k) = AnzDat
                End If

                ' Anpassungsfaktor
                i = m
                Zeile = ""
                Do While Zeile <> Chr(9)
                    Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                    m = m + 1
                Loop
                k = k + 1
                AnzDat = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
                If Zeichen = "" Then
                    temp_PMS_EinDaten(n, 12 + k) = Nothing
                Else
                    temp_PMS_EinDaten(n, 12 + k) = AnzDat
                End If
            Next

            ' Bewertungskennzahl
            i = m
            Zeile = ""
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            AnzDat = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            ' Columns 49 and 50 are converted to Integer through AnzDat in the same way.
            temp_PMS_EinDaten(n, 49) = AnzDat

            ' Relative Risiko 
            i = m
            Zeile = ""
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            AnzDat = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            temp_PMS_EinDaten(n, 50) = AnzDat

            ' Pfad 
            i = m
            Zeile = ""
            Do While Zeile <> Chr(9)
                Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                m = m + 1
            Loop
            AnzDat = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            ' A value of zero or below leaves column 51 as Nothing rather than storing 0.
            If AnzDat > 0 Then
                temp_PMS_EinDaten(n, 51) = AnzDat
            Else
                temp_PMS_EinDaten(n, 51) = Nothing
            End If

            ' Querverteilung RDO Querschnitt: Klassenbreite, Standardabweichung, Unterschreitungswahrscheinlichkeit
            For k = 52 To 53
                i = m
                Zeile = ""
                Do While Zeile <> Chr(9)
                    Zeile = fileNameAktStr(Zeile1).Chars(m - 1)
                    m = m + 1
                Loop
                temp_PMS_EinDaten(n, k) = Str2Val(Mid(fileNameAktStr(Zeile1), i, m - i - 1))
            Next k
            ' The last field needs no closing tab. Up to 20 characters from position m are taken
            ' as column 54.
            temp_PMS_EinDaten(n, 54) = Str2Val(Mid(fileNameAktStr(Zeile1), m, 20))

        Next n

        Exit Sub

Fehler_:
        ' Rows parsed before the error stay in the array; only this flag tells the caller that
        ' reading stopped early.
        temp_Error = 1

    End Sub

    ''' <summary>
    ''' Writes the result array as a .PMA text file: 19 header lines, then one tab-separated line
    ''' per record with columns 1 to 11. temp_index 1 writes into the project folder and 2 asks for
    ''' a target file. Any other value builds the lines but writes nothing. temp_Verf appears only
    ''' in the header.
    ''' </summary>
    Public Shared Sub PMS_AusDaten_speichern(temp_index As Integer, temp_PMS_Name As String, temp_PMS_AusDaten As Object(,), temp_Verf As Integer)

        Dim n As Integer
        Dim Pfad1 As String
        Dim Nr_freeFile As Integer

        Dim Zeile_1(1) As String
        Dim Zeile_1_Anz As Integer
        Dim Zeile_1_Text As String
        Dim i As Integer

        ' Index 0 stays unused. Slots 1 to 19 hold the header, and slots 20 to 19 + count hold the
        ' records.
        ReDim Zeile_1(19 + temp_PMS_AusDaten(0, 0))

        ' Every string carries its own CR LF, because FileSystem.Print adds no line end of its
        ' own.
        Zeile_1(1) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        Zeile_1(2) = "ADtoPave Version: 2025.02.007" & Chr(13) & Chr(10)
        Zeile_1(3) = "PMS Berechnung: " & temp_PMS_Name & Chr(13) & Chr(10)
        Zeile_1(4) = "Verfahrensart: " & temp_Verf & Chr(13) & Chr(10)
        Zeile_1(5) = "Anzahl Datensätze: " & temp_PMS_AusDaten(0, 0) & Chr(13) & Chr(10)
        Zeile_1(6) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        Zeile_1(7) = "- Spaltenbeschriftung -" & Chr(13) & Chr(10)
        Zeile_1(8) = "(1) ID Nr" & Chr(13) & Chr(10)
        Zeile_1(9) = "(2) Schichtnummer für Nachweispunkt" & Chr(13) & Chr(10)
        Zeile_1(10) = "(3) Art des Nachweises (ASP etc.)" & Chr(13) & Chr(10)
        Zeile_1(11) = "(4) berechnete Nutzungsdauer" & Chr(13) & Chr(10)
        Zeile_1(12) = "(5) Erm.-Status bezogen auf 100 Jahre ND (bzw. Ausfallwahrscheinlichkeit)" & Chr(13) & Chr(10)
        Zeile_1(13) = "(6) Baujahr der Nachweisschicht" & Chr(13) & Chr(10)
        Zeile_1(14) = "(7) Jahr der Zustandserfassung" & Chr(13) & Chr(10)
        Zeile_1(15) = "(8) Restnutzungsdauer bezogen auf Jahr der Zustandserfassung" & Chr(13) & Chr(10)
        Zeile_1(16) = "(9) KIST-Zone" & Chr(13) & Chr(10)
        Zeile_1(17) = "(10) Anpassungsfaktor AF" & Chr(13) & Chr(10)
        Zeile_1(18) = "(11) Fehler in Berechnung" & Chr(13) & Chr(10)
        Zeile_1(19) = "----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        Zeile_1_Anz = 19

        ' Concatenating with & turns Nothing cells into empty fields, so every record line keeps
        ' the same number of tabs.
        For n = 1 To temp_PMS_AusDaten(0, 0)
            Zeile_1_Anz = Zeile_1_Anz + 1

            Zeile_1_Text = temp_PMS_AusDaten(n, 1)

            For i = 2 To 10
                Zeile_1_Text = Zeile_1_Text & vbTab & temp_PMS_AusDaten(n, i)
            Next
            ' The last column is appended outside the loop so the line gets CR LF instead of a
            ' trailing tab.
            Zeile_1_Text = Zeile_1_Text & Chr(9) & temp_PMS_AusDaten(n, 11) & Chr(13) & Chr(10)
            Zeile_1(Zeile_1_Anz) = Zeile_1_Text

        Next

        ' aktuelle Ausgabedatei 
        If temp_index = 1 Then

            Pfad1 = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\"

            ' Creating the folder first lets FileOpen succeed for a calculation whose folder does
            ' not exist yet.
            If Directory.Exists(Pfad1) = False Then
                Directory.CreateDirectory(Pfad1)
            End If

            Nr_freeFile = FreeFile()

            Pfad1 &= temp_PMS_Name & ".PMA"
            ' OpenMode.Output replaces any existing file of that name.
            FileSystem.FileOpen(Nr_freeFile, Pfad1, OpenMode.Output)

            For n = 1 To Zeile_1_Anz
                FileSystem.Print(Nr_freeFile, Zeile_1(n))
            Next n

            FileSystem.FileClose(Nr_freeFile)

        End If

        ' als Datei abspeichern unter
        If temp_index = 2 Then

            ' The dialog result is not inspected. Writing happens only when FileName is non-empty,
            ' so a dialog closed without a choice writes nothing.
            Dim SaveFileDialog1 As New SaveFileDialog
            Dim fileNameAkt As String = ""

            With SaveFileDialog1
                .Filter = "PMS Export (*.PMA)|*.PMA"
                .ShowDialog()
                If .FileName <> "" Then
                    fileNameAkt = .FileName
                End If
            End With

            If fileNameAkt <> "" Then

                'Ausgabedatei eröffnen 
                Nr_freeFile = FreeFile()
                FileSystem.FileOpen(Nr_freeFile, fileNameAkt, OpenMode.Output)

                For n = 1 To Zeile_1_Anz
                    FileSystem.Print(Nr_freeFile, Zeile_1(n))
                Next n

                FileSystem.FileClose(Nr_freeFile)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Works like PMS_AusDaten_speichern but uses 16 header lines and columns 1 to 52 per record.
    ''' The header describes a group of per-point fields repeated for each layer. In the project
    ''' folder it targets the same &lt;name&gt;.PMA file, so whichever writer runs last determines
    ''' that file's content.
    ''' </summary>
    Public Shared Sub PMS_AusDaten_RDO_Q_speichern(temp_index As Integer, temp_PMS_Name As String, temp_PMS_AusDaten As Object(,), temp_Verf As Integer)

        Dim n As Integer
        Dim Pfad1 As String
        Dim Nr_freeFile As Integer

        Dim Zeile_1(1) As String
        Dim Zeile_1_Anz As Integer
        Dim Zeile_1_Text As String
        Dim i As Integer

        ' Slots 1 to 16 hold the header and slots 17 to 16 + count hold the records, with index 0
        ' unused.
        ReDim Zeile_1(16 + temp_PMS_AusDaten(0, 0))

        Zeile_1(1) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        Zeile_1(2) = "ADtoPave Version: 2025.02.007" & Chr(13) & Chr(10)
        Zeile_1(3) = "PMS Berechnung: " & temp_PMS_Name & Chr(13) & Chr(10)
        Zeile_1(4) = "Verfahrensart: " & temp_Verf & Chr(13) & Chr(10)
        Zeile_1(5) = "Anzahl Datensätze: " & temp_PMS_AusDaten(0, 0) & Chr(13) & Chr(10)
        Zeile_1(6) = "-----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        Zeile_1(7) = "- Spaltenbeschriftung -" & Chr(13) & Chr(10)
        Zeile_1(8) = "(1) ID Nr" & Chr(13) & Chr(10)
        Zeile_1(9) = "(2) Anzahl Schichten im Konstruktionsaufbau" & Chr(13) & Chr(10)
        Zeile_1(10) = "(3) Material Bez. NP X" & Chr(13) & Chr(10)
        Zeile_1(11) = "(4) Subschicht-Nr. NP X" & Chr(13) & Chr(10)
        Zeile_1(12) = "(5) x-Koord. NP X" & Chr(13) & Chr(10)
        Zeile_1(13) = "(6) z-Koord. NP X" & Chr(13) & Chr(10)
        Zeile_1(14) = "(7) Nutzungsdauer NP X" & Chr(13) & Chr(10)
        Zeile_1(15) = "Wiederholung für alle NP (je Schicht)" & Chr(13) & Chr(10)
        Zeile_1(16) = "----------------------------------------------------------------------------------------------------------------" & Chr(13) & Chr(10)
        Zeile_1_Anz = 16

        For n = 1 To temp_PMS_AusDaten(0, 0)
            Zeile_1_Anz = Zeile_1_Anz + 1

            Zeile_1_Text = temp_PMS_AusDaten(n, 1)

            ' Columns 2 to 51 are joined with tabs, and column 52 then closes the line with CR LF
            ' and no trailing tab.
            For i = 2 To 51
                Zeile_1_Text = Zeile_1_Text & vbTab & temp_PMS_AusDaten(n, i)
            Next
            Zeile_1_Text = Zeile_1_Text & vbTab & temp_PMS_AusDaten(n, 52) & Chr(13) & Chr(10)

            Zeile_1(Zeile_1_Anz) = Zeile_1_Text
        Next

        ' aktuelle Ausgabedatei 
        If temp_index = 1 Then

            Pfad1 = Prog_Projekt_Pfad & "PMS\" & temp_PMS_Name & "\"

            If Directory.Exists(Pfad1) = False Then
                Directory.CreateDirectory(Pfad1)
            End If

            Nr_freeFile = FreeFile()

            ' This is the same path PMS_AusDaten_speichern writes to, and OpenMode.Output
            ' overwrites it.
            Pfad1 &= temp_PMS_Name & ".PMA"
            FileSystem.FileOpen(Nr_freeFile, Pfad1, OpenMode.Output)

            For n = 1 To Zeile_1_Anz
                FileSystem.Print(Nr_freeFile, Zeile_1(n))
            Next n

            FileSystem.FileClose(Nr_freeFile)

        End If

        ' als Datei abspeichern unter
        If temp_index = 2 Then

            Dim SaveFileDialog1 As New SaveFileDialog
            Dim fileNameAkt As String = ""

            With SaveFileDialog1
                .Filter = "PMS Export (*.PMA)|*.PMA"
                .ShowDialog()
                If .FileName <> "" Then
                    fileNameAkt = .FileName
                End If
            End With

            ' As in the other writer, nothing is written unless the dialog returned a file name.
            If fileNameAkt <> "" Then

                'Ausgabedatei eröffnen 
                Nr_freeFile = FreeFile()
                FileSystem.FileOpen(Nr_freeFile, fileNameAkt, OpenMode.Output)

                For n = 1 To Zeile_1_Anz
                    FileSystem.Print(Nr_freeFile, Zeile_1(n))
                Next n

                FileSystem.FileClose(Nr_freeFile)
            End If

        End If

    End Sub

#End Region

End Class
