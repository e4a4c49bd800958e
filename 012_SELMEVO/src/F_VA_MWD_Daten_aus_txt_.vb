' Lets the user review and complete the specimen and test parameters of a measurement file before
' its data are taken over. On load the form translates its captions. VA_MWD_Para_laden then builds
' the DataGridView rows for the active test type from the shared arrays VA_AWG_config,
' VA_MWD_PKDat, VA_MWD_Para and VA_MWD_PK4PB. Only afterwards does VA_MWD_PKDaten_auslesen parse
' the header text box and overwrite selected value cells with numbers it recognises by their
' range. The grid uses column 0 for the label, column 1 for the value and column 2 for the unit.
' On OK or the series button, VA_MWD_Para_pruefen writes column 1 back into the same array slots,
' and the buttons report the outcome through Prog_Abfrage (0 cancel, 1 accepted, 10 series) before
' closing.
Imports AD_0
Imports AD_1

''' <summary>
''' Grid layout and validation both branch on the same configuration cells: VA_AWG_config(1, 2)
''' selects the test type, VA_AWG_config(2, 2) a variant within it and VA_AWG_config(3, 2) the
''' specimen geometry. Loading and checking therefore have to stay in step. A row that is added,
''' moved or removed in VA_MWD_Para_laden must be changed at the same row index in
''' VA_MWD_Para_pruefen. For test types 1, 2, 5, 6 and 7 it must also be changed in the range
''' matching of VA_MWD_PKDaten_auslesen, which writes into rows 2 to 4.
''' </summary>
Public Class F_VA_MWD_Daten_aus_txt_
    ''' <summary>
    ''' Runs once when the form opens. Captions are switched only for Prog_SPN_index 1 and 2; any
    ''' other value leaves the designer texts in place. The two fill steps run in a fixed order.
    ''' VA_MWD_Para_laden sets DataGrid_MWD.RowCount and writes the stored values, and
    ''' VA_MWD_PKDaten_auslesen then writes into rows that already exist, so its values replace the
    ''' stored ones for every cell it matches. Swapping the two calls would let the stored values
    ''' overwrite the parsed ones.
    ''' </summary>
    Private Sub F_VA_MWD_Daten_aus_txt__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        '---Bezeichnung der Felder mit Kopfdaten übersetzen
        Select Case Prog_SPN_index
            Case 1  'Deutsch
                Me.Text = "Messwertdatei einlesen"
                Label_KopfDat.Text = "Kopfdaten der Versuchsdatei:"
                Label_Para.Text = "Versuchsparameter:"
                Button_Abbrechen.Text = "Abbrechen"
            Case 2  'English
                Me.Text = "Import meassured values file"
                Label_KopfDat.Text = "Header data of test file:"
                Label_Para.Text = "Test parameters:"
                Button_Abbrechen.Text = "Cancel"
        End Select

        ' The series button is hidden for every test type here; only the test type 4 branch of
        ' VA_MWD_Para_laden shows it again. That branch is therefore the only way
        ' Button_Serie_Click and its Prog_Abfrage value 10 can be reached from this form.
        Button_Serie.Visible = False    'Button Serienauswertung ausblenden

        '--------------------------------------------------------------------------
        'Bezeichnungen der Versuchsparameter in DataGridView eintragen
        '--------------------------------------------------------------------------
        VA_MWD_Para_laden()

        '--------------------------------------------------------------------------
        'Versuchs-Kopfdaten übertragen - jedoch variabel nach Zugversuch-Art
        '--------------------------------------------------------------------------
        VA_MWD_PKDaten_auslesen()

    End Sub

    ''' <summary>
    ''' Parses the header text from TextBox_KopfDat and fills a few grid value cells with numbers
    ''' found in its third line. The text is first cut at carriage returns into Array_text (index 1
    ''' upward), then the third line is cut at tab characters into Array_String (index 0 holds the
    ''' field count). Each field is converted with Str2Val. Depending on the test type in
    ''' VA_AWG_config(1, 2), it is compared against fixed open ranges, and a field inside a range is
    ''' rounded to three decimals and written to column 1 of row 2, 3 or 4. Every early Exit Sub
    ''' leaves the grid as VA_MWD_Para_laden filled it.
    ''' </summary>
    Sub VA_MWD_PKDaten_auslesen()
        '--------------------------------------------------------------------------
        'Kopfdaten auslesen
        '--------------------------------------------------------------------------
        Dim i As Integer
        Dim j As Integer
        Dim String1 As String
        Dim String2 As String
        Dim String3 As String
        ' Resized once the carriage returns are counted; entry 0 stays unused and entries 1 to
        ' TextInt receive the lines in order.
        Dim Array_text(5) As String
        Dim TextInt As Integer
        Dim ZeichenInt As Integer
        Dim TextLenz As Integer
        Dim Zaehler As Integer
        ' Declared as Object so that index 0 can hold the Integer field count while indices 1
        ' upward hold the tab-separated field texts of the third header line.
        Dim Array_String(1) As Object
        Dim Wert As Double

        'Festlegen ob ein Trennzeichen erfasst wurde. Alle Eingaben bis zum 
        'Trennzeichen werden in einen Array-Eintrag geschrieben.
        'Die Daten der Kopfdaten der Versuchsmessdatei sind mit "Zeilenumbruch" getrennt!!!

        'Zunächst wird die Anzahl "Zeilenumbrüche" ermittelt und dann die Werte dem Array zugewiesen.

        If VA_PM_config(VA_PM_config(0, 3), 9) = 1 Then
            ' The parse runs only when the configuration row chosen by VA_PM_config(0, 3) has a 1
            ' in column 9. Otherwise the procedure ends without touching the grid, and the stored
            ' values from VA_MWD_Para_laden remain.
            String1 = TextBox_KopfDat.Text
            ' Only the carriage return is treated as the line separator. The character after it is
            ' skipped further down, so the splitting expects line breaks made of carriage return
            ' plus line feed.
            String2 = Chr(13)

            TextLenz = Len(String1)
            TextInt = 0
            ' Counts carriage returns in positions 1 to length minus 1, so a break that is the
            ' very last character is not counted. With fewer than three counted breaks there is no
            ' usable third line, and the procedure stops before any array is filled.
            For i = 1 To TextLenz - 1
                String3 = Mid(String1, i, 1)
                If String3 = String2 Then TextInt = TextInt + 1     'Anzahl Trennzeichen ermitteln."Zeilenumbruch" - bedeutet, Datei hat Versuchsdaten im txt-Format
            Next i
            'Jetzt Array-Länge festlegen
            If TextInt < 3 Then Exit Sub
            ' ReDim discards the six initial elements, so the array now has exactly one slot per
            ' counted break after index 0.
            ReDim Array_text(TextInt)
            ZeichenInt = 0                'Abfrage im Array bei welchem Eintrag wir uns befinden
            'Daten in Array übertragen
            j = 1   'String-Eintrag
            String3 = Mid(String1, 1, 1)    '

            ' Scans from position 1 to the first carriage return; j ends on that return, so
            ' Mid(String1, 1, j - 1) is the first line without it. At least three returns were
            ' counted, so the length guard is a fallback that ends the procedure if the scan ever
            ' runs past the text.
            Do Until String3 = String2
                j = j + 1
                String3 = Mid(String1, j, 1)
                If j > TextLenz Then Exit Sub 'Sicherheit eingebaut!!
            Loop
            ZeichenInt = ZeichenInt + 1
            Array_text(ZeichenInt) = Mid(String1, 1, j - 1)
            ' j moves onto the character after the carriage return, assumed to be the line feed,
            ' and Zaehler onto the first character of the next line. For the text A, CR, LF, B, C,
            ' CR, LF, D, TAB, E, CR, LF, X the return is at 2, so j becomes 3 and Zaehler 4.
            j = j + 1
            Zaehler = j + 1

            'Restliche Trennereinträge übertragen
            For i = 2 To TextInt - 1
                String3 = Mid(String1, Zaehler, 1)
                Do Until String3 = String2
                    j = j + 1
                    String3 = Mid(String1, j, 1)
                    If j > TextLenz Then Exit Sub 'Sicherheit eingebaut!!
                Loop
                ZeichenInt = ZeichenInt + 1
                Array_text(ZeichenInt) = Mid(String1, Zaehler, j - Zaehler)
                j = j + 1
                Zaehler = j + 1
            Next i
            ZeichenInt = ZeichenInt + 1
            ' The last slot is not scanned; it takes at most 20 characters starting at Zaehler.
            ' With exactly three breaks this slot is Array_text(3), the line the parameters come
            ' from, so it may carry the following line break and text of line four, and a longer
            ' third line is cut at 20 characters. In the example, Array_text(3) = Mid(String1, 8,
            ' 20) = D, TAB, E, CR, LF, X. With four or more breaks, Array_text(3) comes from the
            ' scanning loop and ends exactly before its carriage return.
            Array_text(ZeichenInt) = Mid(String1, Zaehler, 20)

            'Jetzt die Versuchsparameter auslesen und übertragen
            'In der dritten Zeile sind die Versuchsparameter abgelegt:
            'Grenzwertbtrag Ober, Grenzwertbetrag Unter, Verformungsgrenze, Längskraftgrenze, Manueller Schnitt, Freie Wahl, Vorspannung 1
            'Datensätze dieser Zeile deshalb auslesen
            TextLenz = Len(Array_text(3))
            ' The same splitting scheme is reused on the third line with the tab as separator;
            ' ZeichenInt is reset here to count tabs instead of tracking the line slot.
            ZeichenInt = 0
            String2 = Chr(9)    'Eintrag wird mit "Tab" getrennt!!!!

            'Zunächst wird die Anzahl "Tab" ermittelt und dann die Werte dem Array zugewiesen.
            For i = 1 To TextLenz
                String3 = Mid(Array_text(3), i, 1)
                If String3 = String2 Then ZeichenInt = ZeichenInt + 1     'Anzahl Trennzeichen ermitteln."Zeilenumbruch" - bedeutet, Datei hat Versuchsdaten im txt-Format
            Next i

            ' The number of fields is the number of tabs plus one, so ZeichenInt is at least 1
            ' from here on. The example line D, TAB, E has one tab and therefore two fields.
            ZeichenInt = ZeichenInt + 1
            ReDim Array_String(ZeichenInt)

            j = 1
            String3 = Mid(Array_text(3), 1, 1)
            ' The first field runs from position 1 to the first tab. If the line has no tab at
            ' all, j passes the line length and the procedure exits, so a line with a single field
            ' is never evaluated.
            Do Until String3 = String2
                j = j + 1
                String3 = Mid(Array_text(3), j, 1)
                If j > TextLenz Then Exit Sub 'Sicherheit eingebaut!!
            Loop

            Array_String(1) = Mid(Array_text(3), 1, j - 1)
            ' Zaehler skips exactly one character, the tab. Unlike the line split, no second
            ' separator character is assumed.
            Zaehler = j + 1

            ' Werte des Arrays auslesen und übertragen
            For i = 2 To ZeichenInt - 1
                ' Each middle field restarts its scan at Zaehler. Two adjacent tabs therefore give
                ' an empty string for that field instead of shifting the fields after it.
                j = Zaehler
                String3 = Mid(Array_text(3), j, 1)
                Do Until String3 = String2
                    j = j + 1
                    String3 = Mid(Array_text(3), j, 1)
                    If j > TextLenz Then Exit Sub 'Sicherheit eingebaut!!
                Loop
                Array_String(i) = Mid(Array_text(3), Zaehler, j - Zaehler)
                Zaehler = j + 1
            Next i
            ' The last field takes up to 20 characters after the final tab. For D, TAB, E this
            ' gives Array_String(1) = D and Array_String(2) = E, and Array_String(0) then holds 2.
            Array_String(ZeichenInt) = Mid(Array_text(3), Zaehler, 20)

            ' In Array 0 steht die Anzahl der Daten
            Array_String(0) = ZeichenInt

            ' The count is at least 1 after the increment above, so this branch runs whenever the
            ' split has finished. Every loop below walks fields 1 to Array_String(0), so the
            ' position of a value in the line does not matter, only its size.
            If Array_String(0) <> 0 Then
                ' Test types without a Case here, such as 4 and 8, take no values from the header.
                ' Each target cell is chosen solely by which open interval a converted field falls
                ' into.
                Select Case VA_AWG_config(1, 2)
                    Case 1  'Zugversuch allgemein
                        ' In VB And binds tighter than Or, so the test accepts 95 < Wert < 105 or
                        ' 145 < Wert < 155. There is no Exit For, so every matching field
                        ' overwrites the cell and the last match in the line wins. A field of 150
                        ' after a field of 100 leaves 150 in row 3.
                        For i = 1 To Array_String(0)
                            ' Each field has its own Try. An exception while converting or writing
                            ' one field is discarded, and the loop carries on with the next field,
                            ' so a text field in the line does not stop the scan.
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 95 And Wert < 105 Or Wert > 145 And Wert < 155 Then
                                    DataGrid_MWD.Rows(3).Cells(1).Value = Math.Round(Wert, 3) 'Geschwindigkeit (Prüffrequenz)
                                End If
                            Catch ex As Exception
                            End Try
                        Next i
                        ' Second pass over the same fields for the open interval 15 to 95 into row
                        ' 2, again keeping the last match. Both passes exclude 95, so a field of
                        ' exactly 95 lands in neither cell.
                        For i = 1 To Array_String(0)
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 15 And Wert < 95 Then
                                    DataGrid_MWD.Rows(2).Cells(1).Value = Math.Round(Wert, 3) 'Geschwindigkeitsvorgabe --> Prüftemperatur
                                End If
                            Catch ex As Exception
                            End Try
                        Next i
                    Case 2  'Versuchsart Zugversuch_ABP / Abplatzfestigkeit / Schlagwelle
                        ' Case 2 is split again by the variant in VA_AWG_config(2, 2); only
                        ' variants 1 and 2 take values from the header.
                        If VA_AWG_config(1, 2) = 2 And (VA_AWG_config(2, 2) = 1 Or VA_AWG_config(2, 2) = 2) Then   'Zugversuch_ABP / Abplatzfestigkeit / Schlagwelle
                            ' Open interval 110 to 310 into row 2; without Exit For, the last
                            ' matching field wins.
                            For i = 1 To Array_String(0)
                                Try
                                    Wert = Str2Val(CStr(Array_String(i)))
                                    If Wert > 110 And Wert < 310 Then
                                        DataGrid_MWD.Rows(2).Cells(1).Value = Math.Round(Wert, 3) 'Prüftemperatur
                                    End If
                                Catch ex As Exception
                                End Try
                            Next i

                            ' Unlike the other passes, this one stops at the first field between
                            ' 35 and 70. That field goes to row 3, and the field directly after it
                            ' goes to row 4 without any range check. For the fields 120, 50, 7.5
                            ' the result is row 2 = 120, row 3 = 50 and row 4 = 7.5.
                            For i = 1 To Array_String(0)
                                Try
                                    Wert = Str2Val(CStr(Array_String(i)))
                                    If Wert > 35 And Wert < 70 Then
                                        DataGrid_MWD.Rows(3).Cells(1).Value = Math.Round(Wert, 3) 'Spannung 1
                                        ' If the match is the last field, Array_String(i + 1) lies
                                        ' outside the array. The exception is caught, row 3 keeps
                                        ' the value already written, and row 4 stays unchanged.
                                        ' Because Exit For is skipped, the loop simply runs out.
                                        Wert = Str2Val(CStr(Array_String(i + 1)))
                                        DataGrid_MWD.Rows(4).Cells(1).Value = Math.Round(Wert, 3) 'Spannung 1
                                        Exit For
                                    End If
                                Catch ex As Exception
                                End Try
                            Next i

                        End If
                        ' Variants 3 and 4 use none of the parsed fields, so their grid keeps
                        ' exactly what VA_MWD_Para_laden wrote.
                        If VA_AWG_config(1, 2) = 2 And (VA_AWG_config(2, 2) = 3 Or VA_AWG_config(2, 2) = 4) Then   'Zugversuch_ABP / Abplatzfestigkeit_ÜBG
                            'Prüftemperatur nicht belegt
                        End If
                    ' Test type 5: 40 to 80 into row 2 and 85 to 110 into row 3. Both bounds are
                    ' exclusive, and both passes keep the last match.
                    Case 5  'Versuchsart Zugversuch direkt unter Belastung / Abplatzfestigkeit / Schlagwelle
                        For i = 1 To Array_String(0)
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 40 And Wert < 80 Then
                                    DataGrid_MWD.Rows(2).Cells(1).Value = Math.Round(Wert, 3) 'Prüftemperatur
                                End If
                            Catch ex As Exception
                            End Try
                        Next i

                        For i = 1 To Array_String(0)
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 85 And Wert < 110 Then
                                    DataGrid_MWD.Rows(3).Cells(1).Value = Math.Round(Wert, 3) 'Spannung 1
                                End If
                            Catch ex As Exception
                            End Try
                        Next i
                    ' Test type 6: 57.5 to 80 into row 2 and 140 to 160 into row 3. The bounds are
                    ' exclusive, so 57.5 and 160 themselves are ignored, and the last match wins.
                    Case 6  'Versuchsart Zugkraft_Spaltzugversuch (Abplatzfestigkeit)
                        For i = 1 To Array_String(0)
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 57.5 And Wert < 80 Then
                                    DataGrid_MWD.Rows(2).Cells(1).Value = Math.Round(Wert, 3) 'Prüftemperatur
                                End If
                            Catch ex As Exception
                            End Try
                        Next i
                        For i = 1 To Array_String(0)
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 140 And Wert < 160 Then
                                    DataGrid_MWD.Rows(3).Cells(1).Value = Math.Round(Wert, 3) 'Spannung 1
                                End If
                            Catch ex As Exception
                            End Try
                        Next i
                    ' Test type 7: 100 to 200 into row 2 with the last match winning. Then the
                    ' first-match pair rule of case 2 applies: the first field between 35 and 70
                    ' goes into row 3 and the field after it into row 4.
                    Case 7  'Versuchsart Zugversuch_indirekt unter Belastung (Abplatzfestigkeit)
                        For i = 1 To Array_String(0)
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 100 And Wert < 200 Then
                                    DataGrid_MWD.Rows(2).Cells(1).Value = Math.Round(Wert, 3) 'Prüftemperatur
                                End If
                            Catch ex As Exception
                            End Try
                        Next i

                        For i = 1 To Array_String(0)
                            Try
                                Wert = Str2Val(CStr(Array_String(i)))
                                If Wert > 35 And Wert < 70 Then
                                    DataGrid_MWD.Rows(3).Cells(1).Value = Math.Round(Wert, 3) 'Spannung 1
                                    Wert = Str2Val(CStr(Array_String(i + 1)))
                                    DataGrid_MWD.Rows(4).Cells(1).Value = Math.Round(Wert, 3) 'Spannung 1
                                    Exit For
                                End If
                            Catch ex As Exception
                            End Try
                        Next i


                End Select
            End If
        End If

        'Daten nicht vom Typen Textdatei
ende:
    End Sub

    ''' <summary>
    ''' Builds the grid for the current test type and fills it with stored values. Each branch sets
    ''' RowCount and sizes VB_Para to one slot per row, leaving index 0 unused. It fills label and
    ''' unit texts for Prog_SPN_index 1 or 2, copies them to columns 0 and 2 of row i - 1, greys and
    ''' locks those columns, and writes the current contents of the shared arrays into column 1. The
    ''' branches are separate If blocks on mutually exclusive conditions, so at most one runs; for
    ''' any other combination the grid is left as it was.
    ''' </summary>
    Sub VA_MWD_Para_laden()

        '--------------------------------------------------------------------------
        'Bezeichnungen der Versuchsparameter in DataGridView eintragen
        '--------------------------------------------------------------------------
        Dim i As Integer
        ' VB_Para(row, 1) holds the label and VB_Para(row, 2) the unit. Each branch redimensions
        ' it so its row index is the grid row plus one. The branches rely on the variant being one
        ' they size for; otherwise the array keeps this declared shape.
        Dim VB_Para(1, 2) As String

        ' Test type 1, with variant 1 giving nine rows and variant 2 eleven rows, where the two
        ' extra rows hold a second pair of range limits.
        If VA_AWG_config(1, 2) = 1 Then         '(1) Zugversuch allgemein

            If VA_AWG_config(2, 2) = 1 Then
                DataGrid_MWD.RowCount = 9
                ReDim VB_Para(9, 2)
            End If
            If VA_AWG_config(2, 2) = 2 Then
                DataGrid_MWD.RowCount = 11
                ReDim VB_Para(11, 2)
            End If

            '--------------------------------------------------------------------------
            'Array und DataGrid mit Parameterbezeichnungen und Einheiten füllen
            '--------------------------------------------------------------------------
            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "PK Höhe"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "PK Durchmesser"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "PK Raumdichte"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Prüffrequenz"
                    VB_Para(6, 2) = "[Hz]"                         'Messwert
                    VB_Para(7, 1) = "Prüftemperatur"
                    VB_Para(7, 2) = "[°C]"                         'Messwert
                    VB_Para(8, 1) = "LW Bereich, von"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(9, 1) = "LW Bereich, bis"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparameter
                    If VA_AWG_config(2, 2) = 2 Then
                        VB_Para(10, 1) = "LW Bereich (ER), von"
                        VB_Para(10, 2) = "[-]"  'Versuchsparamete
                        VB_Para(11, 1) = "LW Bereich (ER), bis"
                        VB_Para(11, 2) = "[-]"  'Versuchsparamete
                    End If
                    '--------------------------------------------------------------------------
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "TS Height"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "TS diameter"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "TS bulk density"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Test frequency"
                    VB_Para(6, 2) = "[Hz]"                         'Messwert
                    VB_Para(7, 1) = "Test temperature"
                    VB_Para(7, 2) = "[°C]"                         'Messwert
                    VB_Para(8, 1) = "LC range, at"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(9, 1) = "LC range, to"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    If VA_AWG_config(2, 2) = 2 Then
                        VB_Para(10, 1) = "LC range (ER), at"
                        VB_Para(10, 2) = "[-]"                         'Versuchsparamete
                        VB_Para(11, 1) = "LC range (ER), to"
                        VB_Para(11, 2) = "[-]"                         'Versuchsparamete
                    End If
            End Select
            '--------------------------------------------------------------------------

            For i = 1 To 9
                ' Label i goes to grid row i - 1 because VB_Para starts at 1 and grid rows at 0.
                ' Rows 10 and 11 are written only for variant 2, the only variant for which
                ' RowCount is 11.
                DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
            Next i
            If VA_AWG_config(2, 2) = 2 Then
                For i = 10 To 11
                    DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                    DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
                Next i
            End If

            '--------------------------------------------------------------------------
            'Geometrieeingabe bei Zylinder
            '--------------------------------------------------------------------------
            If VA_AWG_config(2, 2) = 1 Then
                For i = 1 To 9
                    ' Only the label and unit columns are greyed and set read-only. This code does
                    ' not lock column 1, whose contents VA_MWD_Para_pruefen reads back.
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            If VA_AWG_config(2, 2) = 2 Then
                For i = 1 To 11
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)   'PK Bezeichnung
            ' Row 1 shows VA_AWG_config(3, 1), not a VA_MWD_PKDat entry. VA_MWD_Para_pruefen never
            ' reads this row back in any branch, so editing it changes nothing that is stored.
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Höhe
            DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Durchmesser
            ' The value rows are not in array order: row 4 shows VA_MWD_PKDat(2), while rows 2 and
            ' 3 show slots 3 and 4. VA_MWD_Para_pruefen reads the same rows back into the same
            ' slots, so the mapping has to stay identical in both methods.
            DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(2)   'PK Raumdichte
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_Para(1)    'Prüffrequenz
            DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_Para(2)    'Prüftemperatur
            DataGrid_MWD.Rows(7).Cells(1).Value = VA_MWD_Para(3)    'LW Bereich, von
            DataGrid_MWD.Rows(8).Cells(1).Value = VA_MWD_Para(4)    'LW Bereich, bis

            If VA_AWG_config(2, 2) = 2 Then 'Zugversuch allgemein
                DataGrid_MWD.Rows(9).Cells(1).Value = VA_MWD_Para(5)    'LW Bereich (ER), von
                DataGrid_MWD.Rows(10).Cells(1).Value = VA_MWD_Para(6)   'LW Bereich (ER), bis
            End If
        End If

        ' Test type 7 has no frequency or range rows. Variant 6 shows six rows (name, geometry,
        ' length, width, height and density), and variant 7 adds a seventh row for the
        ' temperature.
        If VA_AWG_config(1, 2) = 7 Then            '(7) Zylinderdruckversuch

            If VA_AWG_config(2, 2) = 6 Then
                DataGrid_MWD.RowCount = 6
                ReDim VB_Para(6, 2)
            End If
            If VA_AWG_config(2, 2) = 7 Then
                DataGrid_MWD.RowCount = 7
                ReDim VB_Para(7, 2)
            End If

            '--------------------------------------------------------------------------
            'Array und DataGrid mit Parameterbezeichnungen und Einheiten füllen
            '--------------------------------------------------------------------------

            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "PK Länge"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "PK Breite"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "PK Höhe"
                    VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(6, 1) = "PK Raumdichte"
                    VB_Para(6, 2) = "[g/cm³]"                         'Messwert
                    If VA_AWG_config(2, 2) = 7 Then
                        VB_Para(7, 1) = "Temperatur"
                        VB_Para(7, 2) = "[°C]"                         'Messwert
                    End If
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "TS Length"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "TS Width"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "TS Height"
                    VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(6, 1) = "TS bulk density"
                    VB_Para(6, 2) = "[g/cm³]"                         'Messwert
                    If VA_AWG_config(2, 2) = 7 Then
                        VB_Para(7, 1) = "Temperature"
                        VB_Para(7, 2) = "[°C]"                         'Messwert
                    End If
            End Select
            '--------------------------------------------------------------------------

            If VA_AWG_config(2, 2) = 6 Then
                ' Variants 6 and 7 each copy and lock exactly as many rows as their RowCount. A
                ' variant other than these two leaves labels unwritten, although the value writes
                ' below still run.
                For i = 1 To 6
                    DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                    DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
                Next i
                '--------------------------------------------------------------------------
                'Geometrieeingabe bei Prisma
                '--------------------------------------------------------------------------
                For i = 1 To 6
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            If VA_AWG_config(2, 2) = 7 Then
                For i = 1 To 7
                    DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                    DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
                Next i
                '--------------------------------------------------------------------------
                'Geometrieeingabe bei Prisma
                '--------------------------------------------------------------------------
                For i = 1 To 7
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)   'PK Bezeichnung
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Länge
            DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Breite
            DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(5)   'PK Höhe
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_PKDat(2)   'PK Raumdichte
            ' Row 6 exists only in variant 7, which is why the temperature write is guarded by the
            ' same variant test that chose RowCount 7.
            If VA_AWG_config(2, 2) = 7 Then
                DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_Para(2)    'PK Temperatur
            End If

        End If

        ' Test type 2, variants 1 (ten rows) and 2 (twelve rows). Compared with type 1 there is
        ' one extra geometry row, so density, frequency, temperature and ranges each sit one row
        ' further down. VA_MWD_Para_pruefen reads them at the same shifted indices.
        If (VA_AWG_config(1, 2) = 2 And (VA_AWG_config(2, 2) = 1 Or VA_AWG_config(2, 2) = 2)) Then         '(2) Zugversuch_ABP / Abplatzfestigkeit / Schlagwelle

            If VA_AWG_config(2, 2) = 1 Then
                DataGrid_MWD.RowCount = 10
                ReDim VB_Para(10, 2)
            End If
            If VA_AWG_config(2, 2) = 2 Then
                DataGrid_MWD.RowCount = 12
                ReDim VB_Para(12, 2)
            End If

            '--------------------------------------------------------------------------
            'Array und DataGrid mit Parameterbezeichnungen und Einheiten füllen
            '--------------------------------------------------------------------------
            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    ' VA_AWG_config(3, 2) picks the geometry. 1 gives height and diameter with an
                    ' empty fifth row; 2 gives length, width and height. Any other value leaves
                    ' labels 3 to 5 unset, and rows 2 to 4 then receive no values below either.
                    If VA_AWG_config(3, 2) = 1 Then
                        VB_Para(3, 1) = "PK Höhe"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "PK Durchmesser"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(5, 1) = ""
                        VB_Para(5, 2) = ""                         'Prüfkörpergeometrie
                    End If
                    If VA_AWG_config(3, 2) = 2 Then
                        VB_Para(3, 1) = "PK Länge"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "PK Breite"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(5, 1) = "PK Höhe"
                        VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    End If
                    VB_Para(6, 1) = "PK Raumdichte"
                    VB_Para(6, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(7, 1) = "Prüffrequenz"
                    VB_Para(7, 2) = "[Hz]"                         'Messwert
                    VB_Para(8, 1) = "Prüftemperatur"
                    VB_Para(8, 2) = "[°C]"                         'Messwert
                    VB_Para(9, 1) = "LW Bereich, von"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(10, 1) = "LW Bereich, bis"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparameter
                    If VA_AWG_config(2, 2) = 2 Then
                        VB_Para(11, 1) = "LW Bereich (ER), von"
                        VB_Para(11, 2) = "[-]"  'Versuchsparamete
                        VB_Para(12, 1) = "LW Bereich (ER), bis"
                        VB_Para(12, 2) = "[-]"   'Versuchsparamete
                    End If
                    '--------------------------------------------------------------------------
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    If VA_AWG_config(3, 2) = 1 Then
                        VB_Para(3, 1) = "TS Height"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "TS Diameter"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(5, 1) = ""
                        VB_Para(5, 2) = ""                         'Prüfkörpergeometrie
                    End If
                    If VA_AWG_config(3, 2) = 2 Then
                        VB_Para(3, 1) = "TS Length"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "TS Width"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(5, 1) = "TS Height"
                        VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    End If
                    VB_Para(6, 1) = "TS bulk density"
                    VB_Para(6, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(7, 1) = "Test frequency"
                    VB_Para(7, 2) = "[Hz]"                         'Messwert
                    VB_Para(8, 1) = "Test temperature"
                    VB_Para(8, 2) = "[°C]"                         'Messwert
                    VB_Para(9, 1) = "LC range, at"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(10, 1) = "LC range, to"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparamete
                    If VA_AWG_config(2, 2) = 2 Then
                        VB_Para(11, 1) = "LC range (ER), at"
                        VB_Para(11, 2) = "[-]"
                        VB_Para(12, 1) = "LC range (ER), to"
                        VB_Para(12, 2) = "[-]"
                    End If
            End Select
            '--------------------------------------------------------------------------

            For i = 1 To 10
                DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
            Next i
            If VA_AWG_config(2, 2) = 2 Then
                For i = 11 To 12
                    DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                    DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
                Next i
            End If

            ' '--------------------------------------------------------------------------
            'Geometrieeingabe bei Zylinder
            '--------------------------------------------------------------------------
            If VA_AWG_config(2, 2) = 1 Then
                For i = 1 To 10
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            If VA_AWG_config(2, 2) = 2 Then
                For i = 1 To 12
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)   'PK Bezeichnung
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            If VA_AWG_config(3, 2) = 1 Then
                DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Höhe
                DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Durchmesser
                ' For geometry 1 the unused fifth row gets an empty value. VA_MWD_Para_pruefen
                ' does not read it for this geometry and sets VA_MWD_PKDat(5) to 0 instead.
                DataGrid_MWD.Rows(4).Cells(1).Value = ""
            End If
            If VA_AWG_config(3, 2) = 2 Then
                DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Länge
                DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Breite
                DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(5)   'PK Höhe
            End If
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_PKDat(2)
            DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_Para(1)    'Prüffrequenz
            DataGrid_MWD.Rows(7).Cells(1).Value = VA_MWD_Para(2)    'Prüftemperatur
            DataGrid_MWD.Rows(8).Cells(1).Value = VA_MWD_Para(3)    'LW Bereich, von
            DataGrid_MWD.Rows(9).Cells(1).Value = VA_MWD_Para(4)    'LW Bereich, bis

            If VA_AWG_config(2, 2) = 2 Then
                DataGrid_MWD.Rows(10).Cells(1).Value = VA_MWD_Para(5)   'LW Bereich (ER), von
                DataGrid_MWD.Rows(11).Cells(1).Value = VA_MWD_Para(6)   'LW Bereich (ER), bis
            End If

        End If

        ' Test type 2, variants 3 and 4: always ten rows and no extra range rows. Both geometry
        ' tests size the arrays identically, so geometry only changes labels and which values are
        ' written. If VA_AWG_config(3, 2) is neither 1 nor 2, the arrays are not resized.
        If VA_AWG_config(1, 2) = 2 And (VA_AWG_config(2, 2) = 3 Or VA_AWG_config(2, 2) = 4) Then       '(2) Zugversuch_ABP / Abplatzfestigkeit_ÜBG

            If VA_AWG_config(3, 2) = 2 Then
                DataGrid_MWD.RowCount = 10
                ReDim VB_Para(10, 2)
            End If
            If VA_AWG_config(3, 2) = 1 Then
                DataGrid_MWD.RowCount = 10
                ReDim VB_Para(10, 2)
            End If
            '--------------------------------------------------------------------------
            'Array und DataGrid mit Parameterbezeichnungen und Einheiten füllen
            '--------------------------------------------------------------------------
            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    If VA_AWG_config(3, 2) = 2 Then
                        VB_Para(3, 1) = "PK Länge"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "PK Breite (GF)"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(5, 1) = "PK Höhe (GF)"
                        VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    End If
                    If VA_AWG_config(3, 2) = 1 Then
                        VB_Para(3, 1) = "PK Höhe"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "PK Durchmesser"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        ' For the cylinder the fifth label is empty while its unit stays [-]. The
                        ' variant 1 and 2 layout instead leaves both label and unit empty.
                        VB_Para(5, 1) = ""
                        VB_Para(5, 2) = "[-]"                         'Prüfkörpergeometrie
                    End If
                    VB_Para(6, 1) = "PK Raumdichte"
                    VB_Para(6, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(7, 1) = "Prüffrequenz"
                    VB_Para(7, 2) = "[Hz]"                         'Messwert
                    VB_Para(8, 1) = "Prüftemperatur"
                    VB_Para(8, 2) = "[°C]"                         'Messwert
                    VB_Para(9, 1) = "LW Bereich, von"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(10, 1) = "LW Bereich, bis"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparameter
                    '--------------------------------------------------------------------------
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    If VA_AWG_config(3, 2) = 2 Then
                        VB_Para(3, 1) = "TS Length"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "TS Width"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(5, 1) = "TS Height"
                        VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    End If
                    If VA_AWG_config(3, 2) = 1 Then
                        VB_Para(3, 1) = "TS Height"
                        VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(4, 1) = "TS diameter"
                        VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                        VB_Para(5, 1) = ""
                        VB_Para(5, 2) = "[-]"                         'Prüfkörpergeometrie
                    End If
                    VB_Para(6, 1) = "TS bulk density"
                    VB_Para(6, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(7, 1) = "Test frequency"
                    VB_Para(7, 2) = "[Hz]"                         'Messwert
                    VB_Para(8, 1) = "Test temperature"
                    VB_Para(8, 2) = "[°C]"                         'Messwert
                    VB_Para(9, 1) = "LC range, at"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(10, 1) = "LC range, to"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparamete
            End Select
            '--------------------------------------------------------------------------

            For i = 1 To 10
                DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
            Next i

            '--------------------------------------------------------------------------
            'Geometrieeingabe bei Prisma - Prismenhöhe ist ein Festwert = 36mm
            'Aber nicht bei modifiziertem ÜBG - da wird die Prismenhöhe übergeben
            '--------------------------------------------------------------------------

            If VA_AWG_config(2, 2) = 3 Or VA_AWG_config(2, 2) = 4 Then
                ' Inside this block the variant is already 3 or 4, so this condition always holds
                ' and all ten rows get locked label and unit columns.
                For i = 1 To 10
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If

            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)   'PK Bezeichnung
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            If VA_AWG_config(3, 2) = 1 Then
            End If
            If VA_AWG_config(3, 2) = 2 Then
                DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Länge
                DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Breite
                DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(5)   'PK Höhe
            End If
            If VA_AWG_config(3, 2) = 1 Then
                DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Höhe
                DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Durchmesser
                DataGrid_MWD.Rows(4).Cells(1).Value = ""
            End If
            ' Row 5 carries VA_MWD_PKDat(2), and rows 6 to 9 carry parameter slots 1 to 4. These
            ' are the same rows and slots as in the variant 1 and 2 layout of type 2.
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_PKDat(2)
            DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_Para(1)    'Prüffrequenz
            DataGrid_MWD.Rows(7).Cells(1).Value = VA_MWD_Para(2)    'Prüftemperatur
            DataGrid_MWD.Rows(8).Cells(1).Value = VA_MWD_Para(3)    'LW Bereich, von
            DataGrid_MWD.Rows(9).Cells(1).Value = VA_MWD_Para(4)    'LW Bereich, bis

        End If

        ' Test type 6: one eleven-row layout without a frequency row. A diameter row at index 6
        ' sits between the temperature and the two pairs of range limits.
        If VA_AWG_config(1, 2) = 6 Then                         '(6) Direkter Zugversuch mit Entlastungsschleife am entlasteten Prüfkörper

            DataGrid_MWD.RowCount = 11
            ReDim VB_Para(11, 2)

            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "PK Höhe"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "PK Durchmesser"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "PK Raumdichte"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Prüftemperatur"
                    VB_Para(6, 2) = "[°C]"                         'Messwert
                    VB_Para(7, 1) = "Stempeldurchmesser"
                    VB_Para(7, 2) = "[mm]"                         'Messwert
                    VB_Para(8, 1) = "LW Bereich, von"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(9, 1) = "LW Bereich, bis"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparameter
                    VB_Para(10, 1) = "LW Bereich (ET), von"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(11, 1) = "LW Bereich (ET), bis"
                    VB_Para(11, 2) = "[-]"                         'Versuchsparamete
                    '--------------------------------------------------------------------------
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "TS Height"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "TS diameter"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "TS bulk density"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Test temperature"
                    VB_Para(6, 2) = "[°C]"                         'Messwert
                    VB_Para(7, 1) = "Load diameter"
                    VB_Para(7, 2) = "[mm]"                         'Messwert
                    VB_Para(8, 1) = "LC range, at"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(9, 1) = "LC range, to"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(10, 1) = "LC range (ET), at"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(11, 1) = "LC range (ET), to"
                    VB_Para(11, 2) = "[-]"                         'Versuchsparamete
            End Select
            '--------------------------------------------------------------------------

            For i = 1 To 11
                DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
            Next i
            For i = 1 To 11
                DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
            Next i

            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)   'PK Bezeichnung
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Höhe
            DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Durchmesser
            DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(2)   'PK Raumdichte
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_Para(2)    'Prüftemperatur
            'Stempeldurchmesser aus VA-Konfiguration übernehmen DE02 = für Zugversuch direkt 
            If VA_MWD_PKDat(5) = Nothing Then
                DataGrid_MWD.Rows(6).Cells(1).Value = "56,4"      'Durchmesser lasteinleitendes stück
            Else
                DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_PKDat(5)      'Durchmesser lasteinleitendes stück
            End If
            DataGrid_MWD.Rows(7).Cells(1).Value = VA_MWD_Para(3)    'LW Bereich, von
            DataGrid_MWD.Rows(8).Cells(1).Value = VA_MWD_Para(4)    'LW Bereich, bis
            DataGrid_MWD.Rows(9).Cells(1).Value = VA_MWD_Para(5)    'LW Bereich ET, von
            DataGrid_MWD.Rows(10).Cells(1).Value = VA_MWD_Para(6)   'LW Bereich ET, bis

        End If

        ' Test type 5: ten rows, no frequency row. The temperature comes from VA_MWD_Para(2) at
        ' row 5, and the two pairs of range limits come from slots 3 to 6 at rows 6 to 9.
        If VA_AWG_config(1, 2) = 5 Then                         '(5) Druckversuch_iMK_W

            DataGrid_MWD.RowCount = 10
            ReDim VB_Para(10, 2)

            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "PK Höhe"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "PK Durchmesser"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "PK Raumdichte"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Prüftemperatur"
                    VB_Para(6, 2) = "[°C]"                         'Messwert
                    VB_Para(7, 1) = "LW Bereich, von"
                    VB_Para(7, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(8, 1) = "LW Bereich, bis"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparameter
                    VB_Para(9, 1) = "LW Bereich (ImK), von"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(10, 1) = "LW Bereich (ImK), bis"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparamete
                    '--------------------------------------------------------------------------
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "TS Height"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "TS diameter"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "TS bulk density"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Test temperature"
                    VB_Para(6, 2) = "[°C]"                         'Messwert
                    VB_Para(7, 1) = "LC range, at"
                    VB_Para(7, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(8, 1) = "LC range, to"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(9, 1) = "LC range (CrC), at"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(10, 1) = "LC range (CrC), to"
                    VB_Para(10, 2) = "[-]"                         'Versuchsparamete
                    '--------------------------------------------------------------------------
            End Select

            For i = 1 To 10
                DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
            Next i
            For i = 1 To 10
                DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
            Next i

            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)       'PK Bezeichnung
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)       'PK Höhe
            DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)       'PK Durchmesser
            DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(2)       'PK Raumdichte
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_Para(2)        'PK Prüftemperatur
            DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_Para(3)        'LW Bereich, von
            DataGrid_MWD.Rows(7).Cells(1).Value = VA_MWD_Para(4)        'LW Bereich, bis
            DataGrid_MWD.Rows(8).Cells(1).Value = VA_MWD_Para(5)        'LW Bereich (ImK), von
            DataGrid_MWD.Rows(9).Cells(1).Value = VA_MWD_Para(6)        'LW Bereich (ImK), bis

        End If

        '--------------------------------------------------------------------------
        '(4) Serienversuche
        '--------------------------------------------------------------------------
        If VA_AWG_config(1, 2) = 4 Then
            ' Test type 4 is the only branch that shows the series button. Its nine-row layout has
            ' the same labels, rows and array slots as test type 1, variant 1.
            Button_Serie.Visible = True    'Button Serienauswertung einblenden
            DataGrid_MWD.RowCount = 9
            ReDim VB_Para(9, 2)


            '--------------------------------------------------------------------------
            'Array und DataGrid mit Parameterbezeichnungen und Einheiten füllen
            '--------------------------------------------------------------------------

            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "PK Höhe"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "PK Durchmesser"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "PK Raumdichte"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Prüffrequenz"
                    VB_Para(6, 2) = "[Hz]"                         'Messwert
                    VB_Para(7, 1) = "Prüftemperatur"
                    VB_Para(7, 2) = "[°C]"                         'Messwert
                    VB_Para(8, 1) = "LW Bereich, von"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(9, 1) = "LW Bereich, bis"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparameter
                    '--------------------------------------------------------------------------
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "TS Height"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "TS diameter"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "TS bulk density"
                    VB_Para(5, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(6, 1) = "Test frequency"
                    VB_Para(6, 2) = "[Hz]"                         'Messwert
                    VB_Para(7, 1) = "Test temperature"
                    VB_Para(7, 2) = "[°C]"                         'Messwert
                    VB_Para(8, 1) = "LC range, at"
                    VB_Para(8, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(9, 1) = "LC range, to"
                    VB_Para(9, 2) = "[-]"                         'Versuchsparamete
            End Select
            '--------------------------------------------------------------------------

            For i = 1 To 9
                DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
            Next i
            For i = 1 To 9
                DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
            Next i

            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)      'PK Bezeichnung
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)      'PK Höhe
            DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)      'PK Durchmesser
            DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(2)      'PK Raumdichte
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_Para(1)       'Prüffrequenz
            DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_Para(2)       'Prüftemperatur
            DataGrid_MWD.Rows(7).Cells(1).Value = VA_MWD_Para(3)       'LW Bereich, von
            DataGrid_MWD.Rows(8).Cells(1).Value = VA_MWD_Para(4)       'LW Bereich, bis
        End If

        ' Test type 8, variant 1 (18 rows) or 2 (20 rows). Rows 2 to 4 show VA_MWD_PKDat(3) to
        ' (5), a block of device values from VA_MWD_PK4PB follows, and frequency, temperature and
        ' ranges sit at rows 14 to 19.
        If VA_AWG_config(1, 2) = 8 Then            '(8) 4-PB-Biegeversuch-SHTB

            If VA_AWG_config(2, 2) = 1 Then
                DataGrid_MWD.RowCount = 18
                ReDim VB_Para(18, 2)
            End If
            If VA_AWG_config(2, 2) = 2 Then
                DataGrid_MWD.RowCount = 20
                ReDim VB_Para(20, 2)
            End If
            '--------------------------------------------------------------------------
            'Array und DataGrid mit Parameterbezeichnungen und Einheiten füllen
            '--------------------------------------------------------------------------

            Select Case Prog_SPN_index
                Case 1  'Deutsch
                    VB_Para(1, 1) = "PK Bezeichnung"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "PK Geometrie"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "PK Länge"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "PK Breite"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "PK Höhe"
                    VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(6, 1) = "PK Raumdichte"
                    VB_Para(6, 2) = "[g/cm³]" 'Messwert
                    VB_Para(7, 1) = "PK Masse"
                    VB_Para(7, 2) = "[g]" 'Messwert
                    VB_Para(8, 1) = "4PB Prüfeinrichtung"
                    VB_Para(8, 2) = "[-]" 'Messwert
                    VB_Para(9, 1) = "L"
                    VB_Para(9, 2) = "[mm]" 'Messwert
                    VB_Para(10, 1) = "A"
                    VB_Para(10, 2) = "[mm]" 'Messwert
                    VB_Para(11, 1) = "x(s)"
                    VB_Para(11, 2) = "[mm]" 'Messwert
                    VB_Para(12, 1) = "m (Klemme)"
                    VB_Para(12, 2) = "[g]" 'Messwert
                    VB_Para(13, 1) = "m (WA)"
                    VB_Para(13, 2) = "[g]" 'Messwert
                    VB_Para(14, 1) = "Versuchsparameter"
                    VB_Para(14, 2) = "[-]" 'Messwert
                    VB_Para(15, 1) = "Prüffrequenz"
                    VB_Para(15, 2) = "[Hz]"                         'Messwert
                    VB_Para(16, 1) = "Prüftemperatur"
                    VB_Para(16, 2) = "[°C]"                         'Messwert
                    VB_Para(17, 1) = "LW Bereich, von"
                    VB_Para(17, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(18, 1) = "LW Bereich, bis"
                    VB_Para(18, 2) = "[-]"                         'Versuchsparameter
                    If VA_AWG_config(2, 2) = 2 Then
                        VB_Para(19, 1) = "LW Bereich (ER), von"
                        VB_Para(19, 2) = "[-]"  'Versuchsparamete
                        VB_Para(20, 1) = "LW Bereich (ER), bis"
                        VB_Para(20, 2) = "[-]"   'Versuchsparamete
                    End If
                    '--------------------------------------------------------------------------
                Case 2  'Englisch
                    VB_Para(1, 1) = "Test sample name"
                    VB_Para(1, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(2, 1) = "TS Geometry"
                    VB_Para(2, 2) = "[-]"                         'Prüfkörpergeometrie
                    VB_Para(3, 1) = "TS Length"
                    VB_Para(3, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(4, 1) = "TS Width"
                    VB_Para(4, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(5, 1) = "TS Height"
                    VB_Para(5, 2) = "[mm]"                         'Prüfkörpergeometrie
                    VB_Para(6, 1) = "TS bulk density"
                    VB_Para(6, 2) = "[g/cm³]"                         'Messwert
                    VB_Para(7, 1) = "M TS weight"
                    VB_Para(7, 2) = "[g]"                         'Messwert
                    VB_Para(8, 1) = "4PB Test device"
                    VB_Para(8, 2) = "[-]"                         'Messwert
                    VB_Para(9, 1) = "L"
                    VB_Para(9, 2) = "[mm]"                         'Messwert
                    VB_Para(10, 1) = "A"
                    VB_Para(10, 2) = "[mm]"                         'Messwert
                    VB_Para(11, 1) = "x(s)"
                    VB_Para(11, 2) = "[mm]"                         'Messwert
                    VB_Para(12, 1) = "m (clamp)"
                    VB_Para(12, 2) = "[g]"                         'Messwert
                    VB_Para(13, 1) = "m (IDTV)"
                    VB_Para(13, 2) = "[g]"                         'Messwert
                    VB_Para(14, 1) = "Test parameters"
                    VB_Para(14, 2) = "[-]"                         'Messwert
                    VB_Para(15, 1) = "Test frequency"
                    VB_Para(15, 2) = "[Hz]"                         'Messwert
                    VB_Para(16, 1) = "Test temperature"
                    VB_Para(16, 2) = "[°C]"                         'Messwert
                    VB_Para(17, 1) = "LC range, at"
                    VB_Para(17, 2) = "[-]"                         'Versuchsparamete
                    VB_Para(18, 1) = "LC range, to"
                    VB_Para(18, 2) = "[-]"                         'Versuchsparamete
                    If VA_AWG_config(2, 2) = 2 Then
                        VB_Para(19, 1) = "LC range (ER), at"
                        VB_Para(19, 2) = "[-]"
                        VB_Para(20, 1) = "LC range (ER), to"
                        VB_Para(20, 2) = "[-]"
                    End If
            End Select
            '--------------------------------------------------------------------------
            If VA_AWG_config(2, 2) = 1 Then
                For i = 1 To 18
                    DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                    DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
                Next i
                For i = 1 To 18
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            If VA_AWG_config(2, 2) = 2 Then
                For i = 1 To 20
                    DataGrid_MWD.Rows(i - 1).Cells(0).Value = VB_Para(i, 1)     'Geometrieeinheit
                    DataGrid_MWD.Rows(i - 1).Cells(2).Value = VB_Para(i, 2)     'Geometrieeinheit
                Next i
                For i = 1 To 20
                    DataGrid_MWD.Rows(i - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(0).ReadOnly = True
                    DataGrid_MWD.Rows(i - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
                    DataGrid_MWD.Rows(i - 1).Cells(2).ReadOnly = True
                Next i
            End If
            '--------------------------------------------------------------------------
            'Messwerte übertragen
            '--------------------------------------------------------------------------

            DataGrid_MWD.Rows(0).Cells(1).Value = VA_MWD_PKDat(1)   'PK Bezeichnung
            DataGrid_MWD.Rows(1).Cells(1).Value = VA_AWG_config(3, 1)   '1 = runder PK, 2 = prismatischer PK
            DataGrid_MWD.Rows(2).Cells(1).Value = VA_MWD_PKDat(3)   'PK Länge
            DataGrid_MWD.Rows(3).Cells(1).Value = VA_MWD_PKDat(4)   'PK Breite
            DataGrid_MWD.Rows(4).Cells(1).Value = VA_MWD_PKDat(5)   'PK Höhe
            DataGrid_MWD.Rows(5).Cells(1).Value = VA_MWD_PKDat(2)   'PK Raumdichte
            ' Row 6 takes slot 4 of VA_MWD_PK4PB, and the other slots go to rows 8 to 12 below.
            ' Rows 7 and 13 get no value in this method and are not read back by
            ' VA_MWD_Para_pruefen.
            DataGrid_MWD.Rows(6).Cells(1).Value = VA_MWD_PK4PB(4)   'm PK

            ' Slots 1 to 3 fall back to the fixed numbers 420, 140 and 210 when they compare equal
            ' to Nothing; for a numeric slot that includes a stored 0. VA_MWD_Para_pruefen rejects
            ' 0 in rows 8 to 10, so with these defaults those rows pass even when nothing was
            ' stored.
            If VA_MWD_PK4PB(1) = Nothing Then 'Maschine ist 420N 
                DataGrid_MWD.Rows(8).Cells(1).Value = 420    '4PB Prüfeinrichtung
            Else
                DataGrid_MWD.Rows(8).Cells(1).Value = VA_MWD_PK4PB(1)    '4PB Prüfeinrichtung
            End If

            If VA_MWD_PK4PB(2) = Nothing Then
                DataGrid_MWD.Rows(9).Cells(1).Value = 140    'L
            Else
                DataGrid_MWD.Rows(9).Cells(1).Value = VA_MWD_PK4PB(2)    'L
            End If

            If VA_MWD_PK4PB(3) = Nothing Then
                DataGrid_MWD.Rows(10).Cells(1).Value = 210
            Else
                DataGrid_MWD.Rows(10).Cells(1).Value = VA_MWD_PK4PB(3)    'A
            End If

            ' Slots 5 and 6 have no default. If they hold 0, the user has to enter a value,
            ' because VA_MWD_Para_pruefen rejects 0 in rows 11 and 12.
            DataGrid_MWD.Rows(11).Cells(1).Value = VA_MWD_PK4PB(5)    'x(s)
            DataGrid_MWD.Rows(12).Cells(1).Value = VA_MWD_PK4PB(6)    'm (Klemme)

            DataGrid_MWD.Rows(14).Cells(1).Value = VA_MWD_Para(1)    'Prüffrequenz
            DataGrid_MWD.Rows(15).Cells(1).Value = VA_MWD_Para(2)    'Prüftemperatur
            DataGrid_MWD.Rows(16).Cells(1).Value = VA_MWD_Para(3)    'LW Bereich, von
            DataGrid_MWD.Rows(17).Cells(1).Value = VA_MWD_Para(4)    'LW Bereich, bis
            If VA_AWG_config(2, 2) = 2 Then
                DataGrid_MWD.Rows(18).Cells(1).Value = VA_MWD_Para(5)   'LW Bereich (ER), von
                DataGrid_MWD.Rows(19).Cells(1).Value = VA_MWD_Para(6)   'LW Bereich (ER), bis
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closes without calling VA_MWD_Para_pruefen, so nothing from the grid is stored and the
    ''' caller sees Prog_Abfrage = 0. Slots that an earlier failed OK attempt already overwrote keep
    ''' those new values.
    ''' </summary>
    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        Prog_Abfrage = 0    'Kennung, dass VA-Daten aus der Importdatei nicht übertragen werden.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Validates and stores the grid, then closes with Prog_Abfrage = 1 only when no checked cell
    ''' failed. On failure the form stays open with the offending cell marked, and the user can
    ''' correct it and press OK again.
    ''' </summary>
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        '------------------------------------------------------------------------------------------------
        'Jetzt erfolgt die Prüfung ob alle notwendigen EIngabe vorgenommen wurden. Dies wird über eine
        'Variable definiert. Diese Variable wird mit ByRef übergeben und bei relevanter Eingabe auf 1 gesetzt. 
        'Bei mindestens 1 versäumter Eingabe ist diese nach Durchlauf der  > 0.
        'Jetzt Prüfung auf Vorhandensein erforderlicher Informationen und Werte zuweisen für Versuchsparameter.
        '------------------------------------------------------------------------------------------------

        Dim temp_Error As Integer = 0

        ' temp_Error starts at 0 on every click, so a failure from an earlier attempt does not
        ' block a later one.
        Call VA_MWD_Para_pruefen(temp_Error)

        If temp_Error = 0 Then 'alle Eingaben wurden ausgefüllt
            Prog_Abfrage = 1
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies column 1 of the grid into the shared arrays for the active test type, checking cells
    ''' in row order. At the first failing cell it sets temp_Error to 1, colours that cell light
    ''' pink and jumps to ende. Every slot handled before that cell has already been overwritten,
    ''' and later cells are neither checked nor stored. A passing cell is reset to white, which
    ''' clears a mark from a previous attempt. Most numeric rows fail when Str2Val yields exactly 0,
    ''' so an entered zero counts as missing.
    ''' </summary>
    Sub VA_MWD_Para_pruefen(ByRef temp_Error As Integer)

        Dim temp_Wert As Double

        '--------------------------------------------------------------------------
        '(1) Zugversuch allgemein
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 1 Then
            ' VA_MWD_PKDat
            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value

            ' Every checked row follows the same pattern: convert, reject 0 with a pink mark and
            ' jump out, otherwise whiten the cell and store the value. Row 2 goes to
            ' VA_MWD_PKDat(3) and row 3 to VA_MWD_PKDat(4), mirroring the display in
            ' VA_MWD_Para_laden.
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(4) = temp_Wert
            End If

            ' Density is stored without a check, so it is never marked and never keeps the dialog
            ' open.
            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))
            'VA_MWD_Para
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(1) = temp_Wert
            End If

            ' The temperature is only tested for an empty cell, not for 0, so 0 °C is accepted.
            ' CStr turns an unset cell into an empty string, which is rejected. Any non-empty text
            ' passes this test and is stored as whatever Str2Val makes of it.
            If CStr(DataGrid_MWD.Rows(6).Cells(1).Value) = "" Then temp_Error = 1 : DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.LightPink : GoTo ende
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.White
            VA_MWD_Para(2) = temp_Wert

            ' Must run after VA_MWD_Para(2) has been set from row 6, because Func_QDZ_Witzack
            ' receives that temperature. Its result goes into VA_MWD_Para(7), a slot with no grid
            ' row.
            VA_MWD_Para(7) = Func_QDZ_Witzack(VA_MWD_Para(2)) 'QDZ temperaturkorrigiert nach Witczak

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(7).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(8).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(4) = temp_Wert
            End If

            ' The second pair of range limits in variant 2 is stored without a check. For variant
            ' 1, VA_MWD_Para(5) and (6) keep whatever they held before.
            If VA_AWG_config(2, 2) = 2 Then 'für Zugversuch allgemein wird Erweiterung übertragen
                VA_MWD_Para(5) = Str2Val(CStr(DataGrid_MWD.Rows(9).Cells(1).Value))
                VA_MWD_Para(6) = Str2Val(CStr(DataGrid_MWD.Rows(10).Cells(1).Value))
            End If

        End If
        '--------------------------------------------------------------------------

        ' '--------------------------------------------------------------------------
        '(7) Zylinderdruckversuch
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 7 Then

            ' VA_MWD_PKDat
            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value
            ' An empty name is replaced by _PK followed by VA_AWG_ZF_Erg(0, 1) + 1. Since & binds
            ' more loosely than +, a value of 4 there gives _PK5. A purely numeric name such as 12
            ' becomes _PK12, and other text is kept as typed. Types 5, 6 and 7 apply this rule,
            ' while types 1, 2, 4 and 8 store the name unchanged.
            If VA_MWD_PKDat(1) = "" Then
                VA_MWD_PKDat(1) = "_PK" & VA_AWG_ZF_Erg(0, 1) + 1
            ElseIf IsNumeric(VA_MWD_PKDat(1)) Then
                VA_MWD_PKDat(1) = "_PK" & VA_MWD_PKDat(1)
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(4) = temp_Wert
            End If

            ' Type 7 requires all three dimensions; row 4 goes into VA_MWD_PKDat(5), the slot
            ' VA_MWD_Para_laden shows as height in this layout.
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(5) = temp_Wert
            End If

            ' Density again passes without a check. It sits in row 5 here because this layout has
            ' three geometry rows.
            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))

            'VA_MWD_Para
            If VA_AWG_config(2, 2) = 7 Then
                ' Only variant 7 has a temperature row, and it is stored without a check. Variant
                ' 6 leaves VA_MWD_Para(2) untouched.
                VA_MWD_Para(2) = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            End If

        End If
        '--------------------------------------------------------------------------

        ' '--------------------------------------------------------------------------
        '(2) Zugversuch_ABP / Abplatzfestigkeit / Schlagwelle
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 2 And (VA_AWG_config(2, 2) = 1 Or VA_AWG_config(2, 2) = 2) Then

            ' Type 2, variants 1 and 2. Which geometry rows are required depends on
            ' VA_AWG_config(3, 2). If it is neither 1 nor 2, no geometry is checked or stored, and
            ' validation continues with density.
            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value

            If VA_AWG_config(3, 2) = 1 Then      'Zylinder
                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(3) = temp_Wert
                End If

                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(4) = temp_Wert
                End If

                ' The cylinder layout has no fifth dimension, so VA_MWD_PKDat(5) is overwritten
                ' with 0 instead of keeping a value from an earlier specimen.
                VA_MWD_PKDat(5) = 0
            End If

            If VA_AWG_config(3, 2) = 2 Then      'Kasten
                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(3) = temp_Wert
                End If

                'VA_MWD_PKDat
                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(4) = temp_Wert
                End If

                'VA_MWD_PKDat
                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(5) = temp_Wert
                End If
            End If

            ' From row 5 on, this layout is the type 1 sequence moved down one row. It holds
            ' density (unchecked), frequency (required), temperature (empty check only) and the
            ' two required range limits in rows 8 and 9.
            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(1) = temp_Wert
            End If

            ' Same empty-only temperature test as for type 1, but here no Func_QDZ_Witzack value
            ' is computed, so VA_MWD_Para(7) keeps its previous content.
            If CStr(DataGrid_MWD.Rows(7).Cells(1).Value) = "" Then temp_Error = 1 : DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.LightPink : GoTo ende
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(7).Cells(1).Value))
            DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.White
            VA_MWD_Para(2) = temp_Wert

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(8).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(9).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(9).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(9).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(4) = temp_Wert
            End If

            If VA_AWG_config(2, 2) = 2 Then     'Für Zugversuch allgemein wird Erweiterung übertragen
                VA_MWD_Para(5) = Str2Val(CStr(DataGrid_MWD.Rows(10).Cells(1).Value))
                VA_MWD_Para(6) = Str2Val(CStr(DataGrid_MWD.Rows(11).Cells(1).Value))
            End If

        End If

        ' '--------------------------------------------------------------------------
        '(2) Zugversuch_ABP / Abplatzfestigkeit_ÜBG
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 2 And (VA_AWG_config(2, 2) = 3 Or VA_AWG_config(2, 2) = 4) Then

            ' VA_MWD_PKDat
            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value

            ' Type 2, variants 3 and 4: row 2 is required for both geometries. Rows 3 and 4 are
            ' both required for geometry 2, only row 3 for geometry 1, which stores 0 in
            ' VA_MWD_PKDat(5).
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(3) = temp_Wert
            End If

            If VA_AWG_config(3, 2) = 2 Then

                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(4) = temp_Wert
                End If

                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(5) = temp_Wert
                End If
            End If

            If VA_AWG_config(3, 2) = 1 Then

                temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
                If temp_Wert = 0 Then
                    temp_Error = 1
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                    GoTo ende
                Else
                    DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                    VA_MWD_PKDat(4) = temp_Wert
                End If

                VA_MWD_PKDat(5) = 0
            End If

            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(1) = temp_Wert
            End If

            If CStr(DataGrid_MWD.Rows(7).Cells(1).Value) = "" Then temp_Error = 1 : DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.LightPink : GoTo ende
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(7).Cells(1).Value))
            DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.White
            VA_MWD_Para(2) = temp_Wert

            ' Unlike the other branches, the range limits in rows 8 and 9 are stored without a
            ' zero check, so the dialog can close with them blank.
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(8).Cells(1).Value))
            VA_MWD_Para(3) = temp_Wert

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(9).Cells(1).Value))
            VA_MWD_Para(4) = temp_Wert

        End If

        ' '--------------------------------------------------------------------------
        '(6) Zugversuch direkt unter Belastung / Abplatzfestigkeit
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 6 Then
            'VA_MWD_PKDat
            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value

            ' Type 6 uses the same _PK naming rule as types 5 and 7, so the stored name always
            ' starts with _PK unless the user typed non-numeric text.
            If VA_MWD_PKDat(1) = "" Then
                VA_MWD_PKDat(1) = "_PK" & VA_AWG_ZF_Erg(0, 1) + 1
            ElseIf IsNumeric(VA_MWD_PKDat(1)) Then
                VA_MWD_PKDat(1) = "_PK" & VA_MWD_PKDat(1)
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(4) = temp_Wert
            End If

            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))

            'VA_MWD_Para
            If CStr(DataGrid_MWD.Rows(5).Cells(1).Value) = "" Then temp_Error = 1 : DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.LightPink : GoTo ende
            ' The temperature in row 5 is checked only for emptiness, as in the other branches, so
            ' a value of 0 passes.
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))
            DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.White
            VA_MWD_Para(2) = temp_Wert

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            ' The diameter test uses <= 0, the only check in this method that actually rejects
            ' negative input. The accepted value goes to VA_MWD_PKDat(5), where VA_MWD_Para_laden
            ' looks for it on the next load.
            If temp_Wert <= 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(5) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(7).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(8).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(4) = temp_Wert
            End If

            'für Zugversuch direkt wird Erweiterung übertragen
            VA_MWD_Para(5) = Str2Val(CStr(DataGrid_MWD.Rows(9).Cells(1).Value))
            ' Rows 9 and 10 always exist in the type 6 layout and are stored unchecked.
            VA_MWD_Para(6) = Str2Val(CStr(DataGrid_MWD.Rows(10).Cells(1).Value))

        End If
        '--------------------------------------------------------------------------

        ' '--------------------------------------------------------------------------
        '(5) Druckversuch imK
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 5 Then

            ' VA_MWD_PKDat
            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value

            If VA_MWD_PKDat(1) = "" Then
                VA_MWD_PKDat(1) = "_PK" & VA_AWG_ZF_Erg(0, 1) + 1
            ElseIf IsNumeric(VA_MWD_PKDat(1)) Then
                VA_MWD_PKDat(1) = "_PK" & VA_MWD_PKDat(1)
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(4) = temp_Wert
            End If

            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))

            'VA_MWD_Para
            If CStr(DataGrid_MWD.Rows(5).Cells(1).Value) = "" Then temp_Error = 1 : DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.LightPink : GoTo ende
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))
            DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.White
            VA_MWD_Para(2) = temp_Wert

            ' A range start of 0 or less is clamped to 0 and written back into the cell. The
            ' following < 0 test therefore never triggers, and any non-positive entry is accepted
            ' as 0. Entering -5 shows 0 in row 6 and stores 0 in VA_MWD_Para(3).
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            If temp_Wert <= 0 Then
                temp_Wert = 0
                DataGrid_MWD.Rows(6).Cells(1).Value = 0
            End If

            If temp_Wert < 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(7).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(4) = temp_Wert
            End If

            ' The second pair of range limits in rows 8 and 9 is stored unchecked.
            VA_MWD_Para(5) = Str2Val(CStr(DataGrid_MWD.Rows(8).Cells(1).Value))
            VA_MWD_Para(6) = Str2Val(CStr(DataGrid_MWD.Rows(9).Cells(1).Value))

        End If
        '--------------------------------------------------------------------------

        ' '--------------------------------------------------------------------------
        '(4) Serienversuche
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 4 Then

            'VA_MWD_PKDat

            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value

            ' In the series layout the height in row 2 is stored without a check. Diameter,
            ' frequency and both range limits are required, and the temperature gets the
            ' empty-only test. As for type 1, VA_MWD_Para(7) is derived from the temperature.
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
            VA_MWD_PKDat(3) = temp_Wert

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(4) = temp_Wert
            End If

            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))

            'VA_MWD_Para
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(5).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(1) = temp_Wert
            End If

            If CStr(DataGrid_MWD.Rows(6).Cells(1).Value) = "" Then temp_Error = 1 : DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.LightPink : GoTo ende
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.White
            VA_MWD_Para(2) = temp_Wert

            VA_MWD_Para(7) = Func_QDZ_Witzack(VA_MWD_Para(2)) 'QDZ temperaturkorrigiert nach Witczak

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(7).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(7).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(8).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(4) = temp_Wert
            End If

        End If
        '--------------------------------------------------------------------------

        ' '--------------------------------------------------------------------------
        '(8) Biegeversuch 4-PB-S.TB
        '--------------------------------------------------------------------------

        If VA_AWG_config(1, 2) = 8 Then

            'VA_MWD_PKDat
            VA_MWD_PKDat(1) = DataGrid_MWD.Rows(0).Cells(1).Value

            ' Type 8 requires all three dimensions in rows 2 to 4 and, in row 6, the value stored
            ' in VA_MWD_PK4PB(4).
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(2).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(2).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(3).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(3).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(4) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(4).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(4).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PKDat(5) = temp_Wert
            End If

            VA_MWD_PKDat(2) = Str2Val(CStr(DataGrid_MWD.Rows(5).Cells(1).Value))

            'VA_MWD_PK4PB
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(6).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(6).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PK4PB(4) = temp_Wert
            End If

            ' Rows 8 to 12 go to VA_MWD_PK4PB slots 1, 2, 3, 5 and 6 in that order, the same
            ' mapping VA_MWD_Para_laden uses to display them. Rows 7 and 13 are skipped, and every
            ' one of the five is required to be nonzero.
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(8).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(8).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PK4PB(1) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(9).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(9).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(9).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PK4PB(2) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(10).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(10).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(10).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PK4PB(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(11).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(11).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(11).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PK4PB(5) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(12).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(12).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(12).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_PK4PB(6) = temp_Wert
            End If

            'VA_MWD_Para

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(14).Cells(1).Value))
            ' Frequency, temperature and range limits sit at rows 14 to 17 in this layout. They
            ' follow the same rules as for type 1, but no Func_QDZ_Witzack value is computed.
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(14).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(14).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(1) = temp_Wert
            End If

            If CStr(DataGrid_MWD.Rows(15).Cells(1).Value) = "" Then temp_Error = 1 : DataGrid_MWD.Rows(15).Cells(1).Style.BackColor = Drawing.Color.LightPink : GoTo ende
            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(15).Cells(1).Value))
            DataGrid_MWD.Rows(15).Cells(1).Style.BackColor = Drawing.Color.White
            VA_MWD_Para(2) = temp_Wert

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(16).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(16).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(16).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(3) = temp_Wert
            End If

            temp_Wert = Str2Val(CStr(DataGrid_MWD.Rows(17).Cells(1).Value))
            If temp_Wert = 0 Then
                temp_Error = 1
                DataGrid_MWD.Rows(17).Cells(1).Style.BackColor = Drawing.Color.LightPink
                GoTo ende
            Else
                DataGrid_MWD.Rows(17).Cells(1).Style.BackColor = Drawing.Color.White
                VA_MWD_Para(4) = temp_Wert
            End If

            ' Variant 2 adds the second pair of range limits from rows 18 and 19, stored
            ' unchecked.
            If VA_AWG_config(2, 2) = 2 Then
                VA_MWD_Para(5) = Str2Val(CStr(DataGrid_MWD.Rows(18).Cells(1).Value))
                VA_MWD_Para(6) = Str2Val(CStr(DataGrid_MWD.Rows(19).Cells(1).Value))
            End If

        End If

' Common exit for every failed check. The jump skips all later statements, so a failure leaves the
' remaining rows of that test type unread and the caller sees temp_Error = 1.
ende:

    End Sub

    ''' <summary>
    ''' Runs the same validation as OK but reports Prog_Abfrage = 10 instead of 1. It is reachable
    ''' only for test type 4, the one branch where the button is shown.
    ''' </summary>
    Private Sub Button_Serie_Click(sender As Object, e As EventArgs) Handles Button_Serie.Click
        '------------------------------------------------------------------------------------------------
        'Jetzt erfolgt die Prüfung ob alle notwendigen EIngabe vorgenommen wurden. Dies wird über eine
        'Variable definiert. Diese Variable wird mit ByRef übergeben und bei relevanter Eingabe auf 1 gesetzt. 
        'Bei mindestens 1 versäumter Eingabe ist diese nach Durchlauf der  > 0.
        'Jetzt Prüfung auf Vorhandensein erforderlicher Informationen und Werte zuweisen für Versuchsparameter.
        '------------------------------------------------------------------------------------------------

        Dim temp_Error As Integer = 0

        Call VA_MWD_Para_pruefen(temp_Error)

        If temp_Error = 0 Then 'alle Eingaben wurden ausgefüllt
            Prog_Abfrage = 10
            Me.Close()
        End If
    End Sub
End Class
