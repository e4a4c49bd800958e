' Reads the tab-separated text files of one RDO case folder (Prog_Projekt_Pfad & "RDO\" & name &
' "\") into arrays that the caller passes by reference. Each routine follows the same pattern.
' OpenFileFI fills Datei_Zeilen and temp_Error, and a row count is read from a fixed character
' range of a header line. The target array is then re-dimensioned from that count, and the count
' is stored in its (0,0,0) or (0,0) slot. Data rows are split into fields by scanning character by
' character for tab characters. When a file cannot be opened, the target becomes a minimal array
' whose count slot is 0, so callers can test that slot as well as temp_Error.
Imports AD_0.Mod_0
Imports AD_0.Func_2

Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' lädt Berechnungsdaten
    ''' </summary>
    Public Shared Sub RDO_A_Berechnung_laden(ByVal temp_Dat_Name As String,
                                             ByRef temp_Prog_Daten_Ber(,,) As Object,
                                             ByRef temp_Prog_Daten_Ber_HGT(,,) As Object,
                                             ByVal temp_Prog_BerPunkte(,) As Object,
                                             ByRef temp_Prog_Para_BerOpt() As Object,
                                             ByRef temp_Error As Integer)

        Dim Datei_Zeilen(1) As String
        Dim Datei_Name As String
        Dim p As String
        Dim Datei_Position As Long

        ' For temp_Dat_Name "X" the path is Prog_Projekt_Pfad & "RDO\X\X_BE.BER".
        Datei_Name = Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & "_BE.BER"
        ' Cleared before the call; everything below treats any value above 0 as a failed open.
        temp_Error = 0
        OpenFileFI(Datei_Name, Datei_Position, Datei_Zeilen, temp_Error)

        Dim Integer1 As Long
        Dim Integer2 As Long
        Dim Integer3 As Long
        Dim Integer4 As Long
        Dim Integer5 As Long
        Dim Integer6 As Long

        If temp_Error > 0 Then
            ' A failed open leaves a minimal 2 x 2 x 21 array with count 0, but the routine does
            ' not exit, so the HGT step below still runs.
            ReDim temp_Prog_Daten_Ber(1, 1, 20)
            temp_Prog_Daten_Ber(0, 0, 0) = 0
        Else
            ' The block count comes from characters 12 to 21 of Datei_Zeilen(3); Mid is 1-based.
            Integer6 = Str2Val(Mid(Datei_Zeilen(3), 12, 10))
            ' The dimensions are blocks x points x 21 slots. Index 0 in each dimension carries no
            ' row data; only (0,0,0) is used, for the count.
            ReDim temp_Prog_Daten_Ber(Integer6, temp_Prog_BerPunkte(0, 0), 20)
            temp_Prog_Daten_Ber(0, 0, 0) = Integer6
            p = Mid(Datei_Zeilen(6), 4, 3)
            ' The position is incremented before each read, so the first data row is
            ' Datei_Zeilen(9). Rows run point by point inside each block: row = 8 + (block - 1) *
            ' points + point. For example, block 2, point 1 with 3 points reads Datei_Zeilen(12).
            Datei_Position = 8

            For Integer4 = 1 To Integer6
                For Integer5 = 1 To CLng(temp_Prog_BerPunkte(0, 0))
                    Datei_Position = Datei_Position + 1
                    p = ""
                    ' After the scan, Integer1 points one past the tab. For "12<tab>3.5<tab>..."
                    ' the tab is at 3, so Integer1 = 4 and Mid(line, 1, 2) gives "12". Every field
                    ' except the last must end in a tab for the scan to stop.
                    Integer1 = 1
                    Do While p <> vbTab
                        p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                        Integer1 = Integer1 + 1
                    Loop
                    temp_Prog_Daten_Ber(Integer4, Integer5, 1) = Str2Val(Mid(Datei_Zeilen(Datei_Position), 1, Integer1 - 2))
                    For Integer3 = 2 To 6
                        ' Integer2 marks the first character after the previous tab, and the
                        ' length Integer1 - Integer2 - 1 excludes the closing tab. Continuing the
                        ' example, Integer2 = 4, the next tab is at 7, Integer1 = 8, the length is
                        ' 3 and the field is "3.5".
                        Integer2 = Integer1
                        p = ""
                        Do While p <> vbTab
                            p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                            Integer1 = Integer1 + 1
                        Loop
                        temp_Prog_Daten_Ber(Integer4, Integer5, Integer3) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
                    Next Integer3
                    Integer2 = Integer1
                    p = ""
                    Do While p <> vbTab
                        p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                        Integer1 = Integer1 + 1
                    Loop
                    ' Field 7 is stored as raw text, without Str2Val.
                    temp_Prog_Daten_Ber(Integer4, Integer5, 7) = Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1)
                    For Integer3 = 8 To 19
                        Integer2 = Integer1
                        p = ""
                        Do While p <> vbTab
                            p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                            Integer1 = Integer1 + 1
                        Loop
                        temp_Prog_Daten_Ber(Integer4, Integer5, Integer3) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
                    Next Integer3
                    ' Field 20 is whatever follows the 19th tab, capped at 50 characters, so each
                    ' row holds 19 tabs.
                    temp_Prog_Daten_Ber(Integer4, Integer5, 20) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer1, 50))
                Next Integer5
            Next Integer4
        End If

        ' The HGT file is read only when flag (0,2) is 1; otherwise the HGT array is left as the
        ' caller passed it. The status of the _BE.BER file is kept once the HGT file has opened.
        If temp_Prog_BerPunkte(0, 2) = 1 Then
            ' The HGT file has the same layout and is parsed by the same steps. Its block count is
            ' read from its own header, so its first dimension can differ from the _BE.BER array.
            Datei_Name = Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & "_BE_HGT.BER"
            Dim temp_Error_BE As Integer = temp_Error
            temp_Error = 0
            OpenFileFI(Datei_Name, Datei_Position, Datei_Zeilen, temp_Error)

            If temp_Error > 0 Then
                ' On a failed HGT open, temp_Error carries the HGT status rather than the _BE.BER
                ' status.
                ReDim temp_Prog_Daten_Ber_HGT(1, 1, 20)
                temp_Prog_Daten_Ber_HGT(0, 0, 0) = 0
            Else
                temp_Error = temp_Error_BE
                Integer6 = Str2Val(Mid(Datei_Zeilen(3), 12, 10))
                ReDim temp_Prog_Daten_Ber_HGT(Integer6, temp_Prog_BerPunkte(0, 0), 20)
                temp_Prog_Daten_Ber_HGT(0, 0, 0) = Integer6
                p = Mid(Datei_Zeilen(6), 4, 3)
                ' Datei_Position is reset because it still holds the last row index from the
                ' _BE.BER pass.
                Datei_Position = 8
                For Integer4 = 1 To Integer6
                    For Integer5 = 1 To CLng(temp_Prog_BerPunkte(0, 0))
                        Datei_Position = Datei_Position + 1
                        p = ""
                        Integer1 = 1
                        Do While p <> vbTab
                            p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                            Integer1 = Integer1 + 1
                        Loop
                        temp_Prog_Daten_Ber_HGT(Integer4, Integer5, 1) = Str2Val(Mid(Datei_Zeilen(Datei_Position), 1, Integer1 - 2))
                        For Integer3 = 2 To 6
                            Integer2 = Integer1
                            p = ""
                            Do While p <> vbTab
                                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                                Integer1 = Integer1 + 1
                            Loop
                            temp_Prog_Daten_Ber_HGT(Integer4, Integer5, Integer3) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
                        Next Integer3
                        Integer2 = Integer1
                        p = ""
                        Do While p <> vbTab
                            p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                            Integer1 = Integer1 + 1
                        Loop
                        temp_Prog_Daten_Ber_HGT(Integer4, Integer5, 7) = Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1)
                        For Integer3 = 8 To 19
                            Integer2 = Integer1
                            p = ""
                            Do While p <> vbTab
                                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                                Integer1 = Integer1 + 1
                            Loop
                            temp_Prog_Daten_Ber_HGT(Integer4, Integer5, Integer3) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
                        Next Integer3
                        temp_Prog_Daten_Ber_HGT(Integer4, Integer5, 20) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer1, 50))
                    Next Integer5
                Next Integer4
            End If
        End If

    End Sub

    ''' <summary>
    ''' lädt Ergebnisdaten RDO_Ergebnis
    ''' </summary>
    Public Shared Sub RDO_A_Ergebnis_laden(ByVal temp_Dat_Name As String,
                                           ByRef temp_Prog_RDO_Erg(,,) As Double,
                                           ByVal temp_Prog_BerPunkte(,) As Object,
                                           ByRef temp_Error As Integer)

        Dim Datei_Zeilen(1) As String
        Dim Datei_Name As String
        Dim p As String
        Dim Datei_Position As Long

        ' Pre-sized to 100 rows per point, whatever counts the files declare. Slots 1 to 5 of the
        ' third dimension take the row fields.
        ReDim temp_Prog_RDO_Erg(100, temp_Prog_BerPunkte(0, 0), 5)

        Dim Integer1 As Long
        Dim Integer2 As Long
        Dim Integer4 As Integer
        Dim Integer5 As Long
        Dim Integer6 As Integer

        ' One file is read per point; point 2 of case "X" reads "X_DE_NP_2.BER".
        For Integer4 = 1 To temp_Prog_BerPunkte(0, 0)
            Datei_Name = Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & "_DE_NP_" & Integer4 & ".BER"
            ' temp_Error is set only inside this loop. With a point count of 0 it keeps the
            ' caller's value, and the array stays at its pre-sized shape with (0,0,0) = 0.
            temp_Error = 0
            OpenFileFI(Datei_Name, Datei_Position, Datei_Zeilen, temp_Error)
            If temp_Error > 0 Then
                ' Any single failed file discards the points already loaded and returns the
                ' minimal array with count 0.
                ReDim temp_Prog_RDO_Erg(1, 1, 5)
                temp_Prog_RDO_Erg(0, 0, 0) = 0
                Exit Sub
            End If
            ' The row count for this point is read from characters 25 to 27 of Datei_Zeilen(7).
            Integer6 = Str2Val(Mid(Datei_Zeilen(7), 25, 3))
            ' Three header values per file, from fixed ranges of Datei_Zeilen(8) to
            ' Datei_Zeilen(10), go into row 0, slots 1 to 3, of this point's column.
            temp_Prog_RDO_Erg(0, Integer4, 1) = Str2Val(Mid(Datei_Zeilen(8), 19, 20))
            temp_Prog_RDO_Erg(0, Integer4, 2) = Str2Val(Mid(Datei_Zeilen(9), 26, 20))
            temp_Prog_RDO_Erg(0, Integer4, 3) = Str2Val(Mid(Datei_Zeilen(10), 20, 20))
            ' Overwritten on every pass, so after the loop it holds the row count of the last
            ' point's file only.
            temp_Prog_RDO_Erg(0, 0, 0) = Integer6
            ' The first data row is Datei_Zeilen(14), because the position is incremented before
            ' each read.
            Datei_Position = 13

            For Integer5 = 1 To Integer6
                Datei_Position = Datei_Position + 1
                p = ""
                Integer1 = 1
                Do While p <> vbTab
                    p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                    Integer1 = Integer1 + 1
                Loop
                ' Same tab scan as above; fields 1 to 4 each end in a tab.
                temp_Prog_RDO_Erg(Integer5, Integer4, 1) = Str2Val(Mid(Datei_Zeilen(Datei_Position), 1, Integer1 - 2))
                Integer2 = Integer1
                p = ""
                Do While p <> vbTab
                    p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                    Integer1 = Integer1 + 1
                Loop
                temp_Prog_RDO_Erg(Integer5, Integer4, 2) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
                Integer2 = Integer1
                p = ""
                Do While p <> vbTab
                    p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                    Integer1 = Integer1 + 1
                Loop
                temp_Prog_RDO_Erg(Integer5, Integer4, 3) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
                Integer2 = Integer1
                p = ""
                Do While p <> vbTab
                    p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                    Integer1 = Integer1 + 1
                Loop
                temp_Prog_RDO_Erg(Integer5, Integer4, 4) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
                ' Field 5 is up to 20 characters following the fourth tab.
                temp_Prog_RDO_Erg(Integer5, Integer4, 5) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer1, 20))
            Next Integer5
        Next Integer4

    End Sub

    ''' <summary>
    ''' lädt Ergebnisdaten SPG
    ''' </summary>
    Public Shared Sub RDO_A_SpG_Erg_laden(ByVal temp_Dat_Name As String,
                                          ByRef temp_Prog_SpG_Erg(,) As Object,
                                          ByRef temp_T_Grad As Integer,
                                          ByRef temp_TOF As Double,
                                          ByRef temp_Error As Integer)

        Dim Datei_Zeilen(1) As String
        Dim Datei_Name As String
        Dim p As String
        Dim Datei_Position As Long

        ' A single file per case with no point dimension; for "X" it is "X.SPG".
        Datei_Name = Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name & "\" & temp_Dat_Name & ".SPG"
        temp_Error = 0
        OpenFileFI(Datei_Name, Datei_Position, Datei_Zeilen, temp_Error)

        ' On failure, temp_T_Grad and temp_TOF keep the values the caller passed in.
        If temp_Error > 0 Then
            ReDim temp_Prog_SpG_Erg(1, 8)
            temp_Prog_SpG_Erg(0, 0) = 0
            Exit Sub
        End If

        Dim Integer1 As Long
        Dim Integer2 As Long
        Dim Integer4 As Long
        Dim Integer5 As Long

        ' The row count is read from characters 14 to 23 of Datei_Zeilen(5). The array is rows x 9
        ' columns, where column 0 is used only for the count in (0,0).
        Integer4 = Str2Val(Mid(Datei_Zeilen(5), 14, 10))
        ReDim temp_Prog_SpG_Erg(Integer4, 8)
        temp_Prog_SpG_Erg(0, 0) = Integer4
        ' temp_T_Grad comes from characters 21 to 30 of Datei_Zeilen(3) and is stored as Integer;
        ' temp_TOF comes from characters 11 to 20 of Datei_Zeilen(4).
        temp_T_Grad = Str2Val(Mid(Datei_Zeilen(3), 21, 10))
        temp_TOF = Str2Val(Mid(Datei_Zeilen(4), 11, 10))
        ' The first data row is Datei_Zeilen(9), read after the increment.
        Datei_Position = 8

        For Integer5 = 1 To Integer4
            p = ""
            Datei_Position = Datei_Position + 1
            Integer1 = 1
            Do While p <> vbTab
                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                Integer1 = Integer1 + 1
            Loop
            temp_Prog_SpG_Erg(Integer5, 1) = Str2Val(Mid(Datei_Zeilen(Datei_Position), 1, Integer1 - 2))
            Integer2 = Integer1
            p = ""
            Do While p <> vbTab
                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                Integer1 = Integer1 + 1
            Loop
            ' Fields 2 and 3 are stored as raw text; the other fields go through Str2Val.
            temp_Prog_SpG_Erg(Integer5, 2) = Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1)
            Integer2 = Integer1
            p = ""
            Do While p <> vbTab
                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                Integer1 = Integer1 + 1
            Loop
            temp_Prog_SpG_Erg(Integer5, 3) = Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1)
            Integer2 = Integer1
            p = ""
            Do While p <> vbTab
                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                Integer1 = Integer1 + 1
            Loop
            temp_Prog_SpG_Erg(Integer5, 4) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2 - 1))
            Integer2 = Integer1
            p = ""
            Do While p <> vbTab
                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                Integer1 = Integer1 + 1
            Loop
            temp_Prog_SpG_Erg(Integer5, 5) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2))
            Integer2 = Integer1
            p = ""
            Do While p <> vbTab
                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                Integer1 = Integer1 + 1
            Loop
            temp_Prog_SpG_Erg(Integer5, 6) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2))
            Integer2 = Integer1
            p = ""
            Do While p <> vbTab
                p = Mid(Datei_Zeilen(Datei_Position), Integer1, 1)
                Integer1 = Integer1 + 1
            Loop
            temp_Prog_SpG_Erg(Integer5, 7) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer2, Integer1 - Integer2))
            ' Field 8 is up to 10 characters following the seventh tab.
            temp_Prog_SpG_Erg(Integer5, 8) = Str2Val(Mid(Datei_Zeilen(Datei_Position), Integer1, 10))
        Next Integer5

    End Sub

End Class
