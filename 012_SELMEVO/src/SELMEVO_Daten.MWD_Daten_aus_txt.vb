' Turns the raw text lines of a measurement file into numeric rows and then starts the follow-up
' processing chosen by the evaluation configuration. VA_MWD_Daten_aus_txt shows the header lines
' for confirmation and splits each data line at the separator configured in VA_PM_config. It then
' copies selected columns, scaled, into the module array VA_MWD_Rohdaten, mapped through
' VA_PM_config_Zuordnung. VA_MWD_Daten_aufbereiten works on that array afterwards, so extraction
' must run first. Both methods report failure by setting temp_Error to 1, and the callers pass
' errors along only in that way.
Imports AD_0

Partial Module SELMEVO_Daten

#Region "Messwertdateien auslesen"

    ''' <summary>
    ''' Element 0 of each incoming array holds the line count, and the lines sit at 1 to that count.
    ''' On success both ByRef arrays are replaced, so the caller no longer holds the raw text. The
    ''' parsed row count ends up in VA_MWD_Rohdaten(0, 0).
    ''' </summary>
    Sub VA_MWD_Daten_aus_txt(ByRef temp_txt_Dat As Object(), ByRef temp_txt_KopfDat As Object(), ByRef temp_Error As Integer, ByRef F_VA_main As F_VA_main_)

        Dim F_VA_MWD_Daten_aus_txt As New F_VA_MWD_Daten_aus_txt_
        '##########
        'Kopfdaten aus Messwertdatei anzeigen

        If Prog_Fehlerverfolgung = 1 Then
            MessageBox.Show("5- Beginn Aufbereitung der Messwertdaten!")
        End If


        ' Each header line is appended with a line break, so the dialog shows the header exactly
        ' as it was read.
        For I2 = 1 To temp_txt_KopfDat(0)
            F_VA_MWD_Daten_aus_txt.TextBox_KopfDat.Text = F_VA_MWD_Daten_aus_txt.TextBox_KopfDat.Text & temp_txt_KopfDat(I2) & vbNewLine
        Next I2

        If Prog_Fehlerverfolgung = 1 Then
            MessageBox.Show("6- Übergabe der Kopfdaten aus Messwertdatei!")
        End If

        ' Prog_Abfrage is reset before the modal dialog. If it is still 0 afterwards, the run
        ' counts as declined and nothing is parsed.
        Prog_Abfrage = 0
        F_VA_MWD_Daten_aus_txt.ShowDialog()
        F_VA_MWD_Daten_aus_txt.Dispose()

        If Prog_Abfrage = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        '-------------------------------------------
        ' Progressbar
        F_VA_main.ProgressBar1.Style = ProgressBarStyle.Continuous
        F_VA_main.ProgressBar1.Value = 0
        '-------------------------------------------

        If Prog_Fehlerverfolgung = 1 Then
            MessageBox.Show("7- Einzelwerte aus Textstring extrahieren!")
        End If

        ' Anzahl der Pruefdaten in txt-Datei
        Dim Count As Long = temp_txt_Dat(0)
        Dim Zahl_der_Datenspalten As Integer

        ' erste sichere Datenzeile der Messwertdatei
        Dim ZA_F_VA As Integer
        Dim Nr_PM_config_F_VA As Integer   ' erste sichere Datenzeile in Messwertdatei
        ' Row 0, column 3 of VA_PM_config selects the active configuration row. In that row,
        ' column 3 is the first data line, column 4 is the column count and column 2 is the
        ' separator code.
        ZA_F_VA = VA_PM_config(0, 3)
        Nr_PM_config_F_VA = VA_PM_config(ZA_F_VA, 3)
        Zahl_der_Datenspalten = VA_PM_config(ZA_F_VA, 4)

        '----------------------------------------------
        ' Trennzeichen der Messwertausgabe laut PM-config festlegen
        Dim Trennzeichen As String = Nothing
        ' Codes 1 to 4 give tab, semicolon, comma and space. Any other code leaves Trennzeichen as
        ' Nothing.
        If VA_PM_config(ZA_F_VA, 2) = 1 Then
            Trennzeichen = Chr(9)
        End If
        If VA_PM_config(ZA_F_VA, 2) = 2 Then
            Trennzeichen = ";"
        End If
        If VA_PM_config(ZA_F_VA, 2) = 3 Then
            Trennzeichen = ","
        End If
        If VA_PM_config(ZA_F_VA, 2) = 4 Then
            Trennzeichen = " "                 'Leerzeichen
        End If

        '----------------------------------------------
        ' Redim Array (Daten anzahl, Spaltenanzahl) für extracte Daten 
        Dim Temp_Dat(Count, Zahl_der_Datenspalten) As String

        ' extrahiere Messwerte aus Textstrings 
        Dim temp_Zeile As String     'temp Rohdaten
        Dim Str_Laenge As Integer
        Dim Zeiger_in_Str As Integer
        ' k3 counts stored data rows separately from the line index k2, because header lines
        ' before Nr_PM_config_F_VA are skipped and store nothing.
        Dim k3 As Long = 0

        Try
            For k2 = 1 To Count

                ' Daten aus temp_txt_Dat(k2) holen
                temp_Zeile = temp_txt_Dat(k2)
                Str_Laenge = Len(temp_Zeile)
                ' Lines before the configured first data line are only counted for the progress
                ' bar. From there on, a line shorter than five characters ends parsing.
                If k2 >= Nr_PM_config_F_VA Then
                    ' es folgen nur noch die Rohdaten
                    If Len(temp_Zeile) < 5 Then
                        ' am Ende ist in der Datei nur noch Platzhalter ZZZZZ vorhanden
                        Exit For
                    End If

                    '-----------------------------------------------------------------
                    ' temp_Zeile durchgehen und filtern
                    Zeiger_in_Str = 1
                    Dim Spalte_von As Integer = 1
                    Dim testStr As String = Mid(temp_Zeile, 1, 1)

                    ' Mid past the end returns an empty string, so the scan runs until the pointer
                    ' exceeds the length. A line with no separator is a column error on the first
                    ' data line, but on later lines it just ends parsing.
                    Do While testStr <> Trennzeichen

                        Zeiger_in_Str = Zeiger_in_Str + 1
                        testStr = Mid(temp_Zeile, Zeiger_in_Str, 1)
                        If Zeiger_in_Str > Str_Laenge Then
                            If k2 > Nr_PM_config_F_VA Then
                                Exit For
                            Else
                                MessageBox.Show("fehlerhafte Spaltenanzahl")
                                temp_Error = 1
                                Exit Sub
                            End If
                        End If
                    Loop


                    k3 = k3 + 1
                    ' Example with ";" and three columns, line "0.5;12;3". The scan stops at
                    ' position 4, giving column 1 = "0.5". Column 2 is scanned from 5 to the
                    ' separator at 7, giving "12". The last column is Mid from 8, giving "3".
                    Temp_Dat(k3, 1) = Mid(temp_Zeile, Spalte_von, Zeiger_in_Str - Spalte_von)
                    ' With space separators, one extra adjacent space is skipped so a double space
                    ' does not create an empty column. Longer runs of spaces are not collapsed.
                    If Trennzeichen = " " Then
                        ' leere Zellen zwischen den Zahlen
                        testStr = Mid(temp_Zeile, Zeiger_in_Str + 1, 1)
                        If Trennzeichen = testStr Then
                            Zeiger_in_Str = Zeiger_in_Str + 1
                        End If

                    End If
                    Spalte_von = Zeiger_in_Str + 1

                    For k4 = 2 To Zahl_der_Datenspalten - 1 Step 1
                        testStr = Mid(temp_Zeile, Spalte_von, 1)

                        Do While testStr <> Trennzeichen
                            Zeiger_in_Str = Zeiger_in_Str + 1
                            testStr = Mid(temp_Zeile, Zeiger_in_Str, 1)
                            If Zeiger_in_Str > Str_Laenge Then
                                If k2 > Nr_PM_config_F_VA Then
                                    ' A later line that ends before all columns are found drops
                                    ' its partly filled row. Exit Try stops parsing and keeps the
                                    ' earlier rows.
                                    k3 = k3 - 1
                                    Exit Try
                                Else
                                    MessageBox.Show("fehlerhafte Spaltenanzahl")
                                    temp_Error = 1
                                    Exit Sub
                                End If
                            End If
                        Loop
                        'letzte leere Zelle in PM-Config 
                        If Zeiger_in_Str < Spalte_von Then
                            Temp_Dat(k3, k4) = ""
                            Spalte_von = Spalte_von + 1
                            Zeiger_in_Str = Zeiger_in_Str + 1

                        Else
                            Temp_Dat(k3, k4) = Mid(temp_Zeile, Spalte_von, Zeiger_in_Str - Spalte_von)
                            If Trennzeichen = " " Then
                                ' leere Zellen zwischen den Zahlen
                                testStr = Mid(temp_Zeile, Zeiger_in_Str + 1, 1)
                                If Trennzeichen = testStr Then
                                    Zeiger_in_Str = Zeiger_in_Str + 1
                                End If
                            End If
                        End If

                        Spalte_von = Zeiger_in_Str + 1
                    Next k4

                    '-----------------------------------------------------------------------------
                    ' kann die letzte Zahl in der Zeile sein, also genügen die verbliebenen Zeichen
                    Temp_Dat(k3, Zahl_der_Datenspalten) = Mid(temp_Zeile, Spalte_von, 20)


                End If

                ' Progressbar
                If (k2 Mod 50) = 0 Then
                    ' The bar is updated every 50 lines. The percentage is the line index over the
                    ' total line count, headers included.
                    F_VA_main.ProgressBar1.Value = k2 / Count * 100
                    F_VA_main.ProgressBar1.Refresh()
                End If

                ' A data row whose second column reads "Pruefrahmen," is the closing text line. It
                ' is discarded and parsing ends.
                If Temp_Dat(k3, 2) = "Pruefrahmen," Then
                    ' Step 14 Endtext in letzter Zeile löschen
                    k3 = k3 - 1
                    Exit For
                End If

            Next k2
        Catch ex As Exception
            ' Any exception, for example a row with more columns than Temp_Dat holds, is fatal
            ' only if no row has been stored yet. Otherwise the last row is dropped and the rows
            ' so far are kept.
            If k3 = 0 Then
                MessageBox.Show("fehlerhafte Spaltenanzahl")
                temp_Error = 1
                Exit Sub
            Else
                k3 = k3 - 1
            End If
        End Try

        '---------------------------------------------
        ' Step 13  Anzahl der Zeilen in 0,0 eintragen
        Temp_Dat(0, 0) = k3

        ' Array für weitere Auswertung anlegen
        temp_txt_Dat = New Object(1) {}
        ' Both text arrays are shrunk to two empty slots once the lines are parsed.
        temp_txt_KopfDat = New Object(1) {}

        ' Rows 1 to k3 and quantities 1 to 20 are filled below. Row 0, column 0 receives the row
        ' count at the end.
        VA_MWD_Rohdaten = New Object(k3, 20) {}
        ' Step 14 Array F_VA_Daten() zuordnen entsprechend PM-config
        If Prog_Fehlerverfolgung = 1 Then
            MessageBox.Show("8- Messwerte entsprechend PM-Config zuordnen! (Anzahl Datensätze: " & CStr(k3) & ")")
        End If

        Dim ZA_Spalte As Integer
        Dim Faktor As Double

        For k2 = 1 To k3
            ' Zeit
            ZA_Spalte = VA_PM_config_Zuordnung(ZA_F_VA, 1, 1)
            Faktor = VA_PM_config_Zuordnung(ZA_F_VA, 1, 2)
            VA_MWD_Rohdaten(k2, 1) = Str2Val(Temp_Dat(k2, ZA_Spalte)) * Faktor
            ' Quantities 2 and 3 are copied without a factor and without checking that a column is
            ' assigned.
            ZA_Spalte = VA_PM_config_Zuordnung(ZA_F_VA, 2, 1)
            VA_MWD_Rohdaten(k2, 2) = Str2Val(Temp_Dat(k2, ZA_Spalte))
            ' Weg
            ZA_Spalte = VA_PM_config_Zuordnung(ZA_F_VA, 3, 1)
            VA_MWD_Rohdaten(k2, 3) = Str2Val(Temp_Dat(k2, ZA_Spalte))

            ' weitere Daten
            For k5 = 4 To 20
                ZA_Spalte = VA_PM_config_Zuordnung(ZA_F_VA, k5, 1)
                Faktor = VA_PM_config_Zuordnung(ZA_F_VA, k5, 2)
                ' Column number 0 means the quantity is not in the file, so it is set to 0 instead
                ' of being read.
                If ZA_Spalte > 0 Then
                    VA_MWD_Rohdaten(k2, k5) = Str2Val(Temp_Dat(k2, ZA_Spalte)) * Faktor
                Else
                    VA_MWD_Rohdaten(k2, k5) = 0
                End If
            Next k5

            If (k2 Mod 50) = 0 Then
                ' Same 50-row progress step, now relative to the number of parsed rows.
                F_VA_main.ProgressBar1.Value = k2 / k3 * 100
                F_VA_main.ProgressBar1.Refresh()
            End If

        Next k2

        VA_MWD_Rohdaten(0, 0) = k3

        F_VA_main.ProgressBar1.Value = 0

        If Prog_Fehlerverfolgung = 1 Then
            MessageBox.Show("9- Zuordnung Messwerte abgeschlossen!")
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The outer key VA_AWG_config(1, 2) selects the procedure group, and VA_AWG_config(2, 2)
    ''' selects the variant. Most variants run VA_MWD_Daten_aufbereiten_multi first and call the
    ''' specific follow-up only if temp_Error is still 0. Unknown combinations set temp_Error to 1.
    ''' </summary>
    Sub VA_MWD_Daten_aufbereiten(ByRef temp_Error As Integer, ByRef F_VA_main As F_VA_main_)

        Select Case VA_AWG_config(1, 2)

            Case 1 ' Folge Auswerte-Verfahren

                Select Case VA_AWG_config(2, 2)

                    Case 1 ' Folge  gem. MWD aufbereiten

                        VA_MWD_Daten_aufbereiten_multi(temp_Error)

                    Case 2 ' Folge  gem. ER aufbereiten

                        VA_MWD_Daten_aufbereiten_multi(temp_Error)
                        If temp_Error = 0 Then
                            VA_MWD_Daten_aufbereiten_ER(temp_Error, F_VA_main)
                        End If

                    Case Else
                        temp_Error = 1

                End Select

            Case 2 ' multi-Verfahren bei versch. Verfahren

                Select Case VA_AWG_config(2, 2)

                    Case 1 ' multi-Verfahren gem. MWD aufbereiten

                        VA_MWD_Daten_aufbereiten_multi(temp_Error)

                    Case 2 ' multi-Verfahren gem. ER aufbereiten

                        VA_MWD_Daten_aufbereiten_multi(temp_Error)
                        If temp_Error = 0 Then
                            VA_MWD_Daten_aufbereiten_ER(temp_Error, F_VA_main)
                        End If

                    ' Variants 3 and 4 skip the common multi step and go straight to the long-term
                    ' plastic processing.
                    Case 3 ' multi-Verfahren gem. ElPa längs zsl
                        VA_MWD_Daten_aufbereiten_longterm_plastisch(temp_Error, F_VA_main)
                    Case 4 ' multi-Verfahren gem. ElPa quer zsl
                        VA_MWD_Daten_aufbereiten_longterm_plastisch(temp_Error, F_VA_main)

                    Case Else
                        temp_Error = 1

                End Select

            Case 3 ' CCTV der fünf Verfahren (3PB,4PB, ZP, BL, ZS)

                Select Case VA_AWG_config(2, 2)

                    ' Variants 1 to 4 in this group are accepted but do no processing and leave
                    ' temp_Error unchanged.
                    Case 1 ' zsl. CTE  gem.
                    Case 2 ' zsl. DMA  gem. 
                    Case 3 ' quer  CTE  gem. 
                    Case 4 ' quer  DMA  gem. 

                    Case Else
                        temp_Error = 1

                End Select

            Case 4 ' FAD

                Select Case VA_AWG_config(2, 2)

                    Case 5 ' F_AD
                        ' Step 20 Berechnung Auswerteverfahren zu Prüfabschnitten anhand Kraftniv.
                        VA_MWD_Daten_aufbereiten_multi(temp_Error)


                    Case Else
                        temp_Error = 1

                End Select

            Case 5 ' zS-Verfahren

                Select Case VA_AWG_config(2, 2)

                    ' Only variant 4 is valid here. DSV processing runs after the multi step has
                    ' succeeded.
                    Case 4 ' zSD (DSV)
                        'Step 15 Auswerteverfahren Val_PM_config_Zuordnung() & filtern  (siehe Zugversuche)
                        VA_MWD_Daten_aufbereiten_multi(temp_Error)
                        If temp_Error = 0 Then
                            VA_MWD_Daten_aufbereiten_DSV(temp_Error, F_VA_main)
                        End If


                    Case Else
                        temp_Error = 1

                End Select

            Case 6 ' zSEV paarw. kombinierte Dauerschw.Spannb.

                Select Case VA_AWG_config(2, 2)

                    ' zSEV processing works on the output of the multi step and is skipped if that
                    ' step reported an error.
                    Case 4 ' zSEV-K gem. DSV 
                        'Step 15 Auswerteverfahren Val_PM_config_Zuordnung() & filtern  (siehe Zugversuche)
                        VA_MWD_Daten_aufbereiten_multi(temp_Error)
                        ' Step 15b  Kraftniveauindex anhand Oberspannung bestimmen  
                        ' Step n2 Berechnung Auswerteverfahren zu Prüfabschnitten anhand Kraftniv.
                        If temp_Error = 0 Then
                            VA_MWD_Daten_aufbereiten_zSEV(temp_Error, F_VA_main)
                        End If

                    Case Else
                        temp_Error = 1

                End Select

            Case 7 ' Ab-Kriechversuch

                Select Case VA_AWG_config(2, 2)

                    ' AbkV and ZugF take no error argument, so temp_Error stays unchanged on these
                    ' paths.
                    Case 6 ' Ab-Kriechversuch

                        ' Step 15  Auswerteverfahren Val_PM_config_Zuordnung() & filtern
                        VA_MWD_Daten_aufbereiten_AbkV()

                    Case 7 '  Zugschwell-Dauerversuch

                        ' Step 15  Auswerteverfahren Val_PM_config_Zuordnung() & filtern
                        VA_MWD_Daten_aufbereiten_ZugF()

                    Case Else
                        temp_Error = 1

                End Select

            Case 8 ' Erm4PB-Verfahren

                Select Case VA_AWG_config(2, 2)

                    ' Paris uses only the common multi step, while ISO also runs the Erm4PB
                    ' follow-up.
                    Case 1 ' Paris
                        VA_MWD_Daten_aufbereiten_multi(temp_Error)


                    Case 2 ' ISO
                        VA_MWD_Daten_aufbereiten_multi(temp_Error)
                        If temp_Error = 0 Then
                            VA_MWD_Daten_aufbereiten_Erm4PB(temp_Error, F_VA_main)
                        End If

                    Case Else
                        temp_Error = 1

                End Select

            Case Else
                temp_Error = 1

        End Select


    End Sub


End Module
