' Reads a .PRB file, picked by name under the project path, and unpacks it into the caller's ByRef
' arrays: combination records, material records, one thickness record, calculation points and
' several parameter vectors. One running index, pos_in_File, walks down temp_text after the
' OpenFileFI call. Each block is found by adding a fixed number of lines to that index, so the
' blocks must come in exactly this order with these gaps. Inside a line, values come either from
' fixed character columns via Mid$ or from tab-separated fields found by a character scan. Any
' runtime error jumps to one handler that sets temp_Error to 1, and the outputs stay as far as
' they were filled.
Imports AD_0.Mod_0
Imports AD_0.Func_2

Partial Public Class QUADAVAN_DV

    ''' <summary>
    ''' The four two-dimensional outputs are re-dimensioned here, with row 0 used for counts and
    ''' flags. The one-dimensional outputs are only written by index, so they must already be large
    ''' enough: Ber_Methode to index 2, KontaktSp to 3, BerOpt to 12, VB to 9 and RDO_RSO to 8.
    ''' </summary>
    Public Shared Sub RSO_A_Datei_Daten_einlesen(temp_Dat_Name As String, ByRef temp_Prog_Aufbau(,) As Object, ByRef temp_Prog_Ber_Methode() As Integer, ByRef temp_Prob_Mat_Diskr(,) As Object, ByRef temp_Prob_SDicke_Diskr(,) As Object,
                                                 ByRef temp_Prog_BerPunkte(,) As Object, ByRef temp_Prog_Para_KontaktSp() As Object, ByRef temp_Prog_Para_BerOpt() As Object, ByRef temp_Prog_Para_VB() As Object, ByRef temp_Prog_Para_RDO_RSO() As Object, ByRef temp_Error As Integer)

        Dim kanal_RSO_PA As Long
        Dim txt As String
        ' Index into temp_text of the line being read. Every block below advances it relative to
        ' where the block before it stopped.
        Dim pos_in_File As Long

        Dim temp_text(1) As String
        Dim adress_prog_aufbau As Long : Dim adress_prof_end As Long
        Dim adress_bprots As Long : Dim adress_bpkte As Long : Dim adress_bmeth As Long : Dim adress_bflaechen As Long
        Dim adress_voreinstell As Long
        Dim adress_vb As Long
        Dim adress_rso_rdo As Long
        Dim adress_sicher As Long : Dim adress_fehler As Long
        ' Character cursor used by the tab scans. After a scan it points one past the tab it
        ' found.
        Dim temp1 As Double
        Dim temp_int As Integer
        Dim sperr As String

        ' Every failure below lands in Fehler. That includes CInt on non-numeric text,
        ' Err.Raise(5) and indexing past the end of temp_text.
        On Error GoTo Fehler

        ' The project path is joined with no separator, so it has to end in a backslash. The file
        ' sits in a folder of the same name as the file.
        Dim Datei_Name As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & ".PRB"

        ' temp_Error is reset first, so on success it stays 0. Only the open call or the handler
        ' at the end can change it.
        temp_Error = 0 : OpenFileFI(Datei_Name, kanal_RSO_PA, temp_text, temp_Error)

        If temp_Error > 0 Then Exit Sub

        If temp_text(3) <> "" Then
            temp_Prog_Ber_Methode(0) = CInt(Mid$(temp_text(3), 23, 5))
        Else
            temp_Prog_Ber_Methode(0) = 1
        End If

        If temp_text(4) <> "" Then
            temp_Prog_Ber_Methode(1) = CInt(Mid$(temp_text(4), 16, 5))
        Else
            temp_Prog_Ber_Methode(1) = 1
        End If

        txt = temp_text(8)

        Dim anzahl_kombinationen As Integer = CInt(Str2Val(Mid$(txt, 19, 10)))

        pos_in_File = 11
        If anzahl_kombinationen > 0 Then
            ' Row 0 holds the count in column 0. Rows 1 to n use columns 1 to 7, and column 0 of
            ' those rows is left empty.
            ReDim temp_Prog_Aufbau(anzahl_kombinationen, 7) : temp_Prog_Aufbau(0, 0) = anzahl_kombinationen
            For zaehler1 As Long = 1 To anzahl_kombinationen
                txt = ""
                pos_in_File += 1 : temp1 = 1
                ' The scan reads one character and then advances. For "12<Tab>ABC<Tab>…", the tab
                ' at position 3 leaves temp1 = 4, so the field is Mid(1, temp1 - 2) = "12".
                While txt <> vbTab
                    ' Running past the line end without finding a tab raises error 5. This routes
                    ' a short or malformed record to Fehler instead of scanning forever.
                    If temp1 > Len(temp_text(pos_in_File)) Then Err.Raise(5)
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prog_Aufbau(zaehler1, 1) = Str2Val(Mid$(temp_text(pos_in_File), 1, temp1 - 2))

                Dim pos_temp1 As Integer = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    If temp1 > Len(temp_text(pos_in_File)) Then Err.Raise(5)
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                ' Starting at pos_temp1 = 4 with the next tab at 7, the scan leaves temp1 = 8. The
                ' length 8 - 4 - 1 = 3 gives "ABC". Columns 2 and 3 are kept as text, not
                ' converted.
                temp_Prog_Aufbau(zaehler1, 2) = Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1)

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    If temp1 > Len(temp_text(pos_in_File)) Then Err.Raise(5)
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prog_Aufbau(zaehler1, 3) = Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1)

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    If temp1 > Len(temp_text(pos_in_File)) Then Err.Raise(5)
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prog_Aufbau(zaehler1, 4) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    If temp1 > Len(temp_text(pos_in_File)) Then Err.Raise(5)
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prog_Aufbau(zaehler1, 5) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    If temp1 > Len(temp_text(pos_in_File)) Then Err.Raise(5)
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prog_Aufbau(zaehler1, 6) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))
                ' The seventh value has no closing tab. It is up to 10 characters right after the
                ' sixth tab.
                temp_Prog_Aufbau(zaehler1, 7) = Str2Val(Mid$(temp_text(pos_in_File), temp1, 10))
            Next
        End If

        ' Skips the lines between the combination block and the material block.
        pos_in_File += 5

        ' The material block is sized by the combination count stored in row 0, so there is one
        ' material record per combination.
        If temp_Prog_Aufbau(0, 0) > 0 Then
            ReDim temp_Prob_Mat_Diskr(temp_Prog_Aufbau(0, 0), 8)
            For zaehler1 As Long = 1 To temp_Prog_Aufbau(0, 0)
                txt = "" : pos_in_File += 1 : temp1 = 1
                While txt <> vbTab
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prob_Mat_Diskr(zaehler1, 1) = Str2Val(Mid$(temp_text(pos_in_File), 1, temp1 - 2))

                Dim pos_temp1 As Integer = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prob_Mat_Diskr(zaehler1, 2) = Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1)

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prob_Mat_Diskr(zaehler1, 3) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prob_Mat_Diskr(zaehler1, 4) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prob_Mat_Diskr(zaehler1, 5) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prob_Mat_Diskr(zaehler1, 6) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1))

                pos_temp1 = CInt(temp1)
                txt = ""
                While txt <> vbTab
                    txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                End While
                temp_Prob_Mat_Diskr(zaehler1, 7) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1))
                ' The last material value is up to 10 characters after the seventh tab.
                temp_Prob_Mat_Diskr(zaehler1, 8) = Str2Val(Mid$(temp_text(pos_in_File), temp1, 10))
            Next
        End If

        pos_in_File += 3

        ' Row 0 holds two single values read from fixed columns. Row 1 holds the one tab-separated
        ' thickness record, in columns 1 to 10.
        ReDim temp_Prob_SDicke_Diskr(1, 10)

        temp_Prob_SDicke_Diskr(0, 1) = Str2Val(Mid$(temp_text(pos_in_File), 34, 3))
        pos_in_File += 1
        temp_Prob_SDicke_Diskr(0, 2) = Str2Val(Mid$(temp_text(pos_in_File), 41, 3))
        pos_in_File += 3

        ' The loop runs exactly once. It exists so the GoTo below has a label before Next to jump
        ' to.
        For zaehler1 As Long = 1 To 1
            txt = "" : pos_in_File += 1 : temp1 = 1
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            ' The first field of the thickness record is kept as text.
            temp_Prob_SDicke_Diskr(zaehler1, 1) = Mid$(temp_text(pos_in_File), 1, temp1 - 2)

            Dim pos_temp1 As Integer = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prob_SDicke_Diskr(zaehler1, 2) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prob_SDicke_Diskr(zaehler1, 3) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prob_SDicke_Diskr(zaehler1, 4) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prob_SDicke_Diskr(zaehler1, 5) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
                ' If the line ends before a sixth tab, column 6 takes up to 10 characters from the
                ' field start and the record ends there. Columns 7 to 10 are then left unset, and
                ' the line offsets after the block are unchanged.
                If Len(temp_text(pos_in_File)) < temp1 Then temp_Prob_SDicke_Diskr(zaehler1, 6) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, 10)) : GoTo Weiter_RBSO_A_Datei_Daten_einlesen
            End While
            temp_Prob_SDicke_Diskr(zaehler1, 6) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            ' Column 7 is kept as text.
            temp_Prob_SDicke_Diskr(zaehler1, 7) = Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1)

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prob_SDicke_Diskr(zaehler1, 8) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prob_SDicke_Diskr(zaehler1, 9) = Str2Val(Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1))
            temp_Prob_SDicke_Diskr(zaehler1, 10) = Str2Val(Mid$(temp_text(pos_in_File), temp1, 10))
WEITER_RBSO_A_Datei_Daten_einlesen:
        Next

        pos_in_File += 4
        ' A third method value is read from characters 21 and 22, four lines below the thickness
        ' record.
        temp_Prog_Ber_Methode(2) = Str2Val(Mid$(temp_text(pos_in_File), 21, 2))

        pos_in_File += 3
        ' A count of 0 is stored as 1, so KontaktSp(1) is never 0.
        Dim anzahl_interpolationen As Integer = CInt(Str2Val(Mid$(temp_text(pos_in_File), 21, 10)))
        If anzahl_interpolationen = 0 Then anzahl_interpolationen = 1
        pos_in_File += 1
        temp_Prog_Para_KontaktSp(1) = anzahl_interpolationen
        temp_Prog_Para_KontaktSp(2) = Str2Val(Mid$(temp_text(pos_in_File), 19, 10))
        pos_in_File += 1
        temp_Prog_Para_KontaktSp(3) = Str2Val(Mid$(temp_text(pos_in_File), 23, 10))

        pos_in_File += 3
        ' The calculation-point count comes from characters 9 to 18. The array is sized to it, and
        ' row 0 is used for header values.
        Dim anzahl_ber_kte As Integer = CInt(Str2Val(Mid$(temp_text(pos_in_File), 9, 10)))
        ReDim temp_Prog_BerPunkte(anzahl_ber_kte, 5)
        temp_Prog_BerPunkte(0, 0) = anzahl_ber_kte
        ' One line is skipped between the count line and the first point record.
        pos_in_File += 1
        For z As Integer = 1 To anzahl_ber_kte
            pos_in_File += 1
            txt = "" : temp1 = 1
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prog_BerPunkte(z, 1) = Str2Val((Mid$(temp_text(pos_in_File), 1, temp1 - 2)))

            Dim pos_temp1 As Integer = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prog_BerPunkte(z, 2) = Str2Val((Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1)))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prog_BerPunkte(z, 3) = Str2Val((Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1)))

            pos_temp1 = CInt(temp1)
            txt = ""
            While txt <> vbTab
                txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
            End While
            temp_Prog_BerPunkte(z, 4) = Str2Val((Mid$(temp_text(pos_in_File), pos_temp1, temp1 - pos_temp1 - 1)))
            ' Column 5 is the text after the fourth tab, up to 10 characters, kept unconverted.
            temp_Prog_BerPunkte(z, 5) = Mid$(temp_text(pos_in_File), temp1, 10)
        Next

        '--------------------------------------------------------------------------------------------
        ' Abfrage, ob HGT im Ber-Kte in der Rechnung vorhanden
        '--------------------------------------------------------------------------------------------
        temp_Prog_BerPunkte(0, 2) = 0
        ' Column 2 of row 0 becomes 1 if any point's fifth field is exactly "HGT". Trailing
        ' characters in that field prevent a match.
        For zaehler1 As Double = 1 To anzahl_ber_kte
            If temp_Prog_BerPunkte(zaehler1, 5) = "HGT" Then
                temp_Prog_BerPunkte(0, 2) = 1
            End If
        Next

        pos_in_File += 3
        temp_Prog_Para_BerOpt(1) = Str2Val(Mid$(temp_text(pos_in_File), 1, 2))
        pos_in_File += 4
        ' Mid$ returns fewer than five characters only where the line ends. So "ncT" or "RDO"
        ' match only when the line ends right after them. Any other text leaves BerOpt(2)
        ' unchanged.
        txt = Mid$(temp_text(pos_in_File), 27, 5)
        If txt = "ncT" Then temp_Prog_Para_BerOpt(2) = 1
        If txt = "RDO" Then temp_Prog_Para_BerOpt(2) = 2

        pos_in_File += 3
        txt = ""
        temp1 = 1
        While txt <> vbTab
            txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
        End While
        ' Text before the first tab is stored as a string. Up to 50 characters after it are
        ' converted as a number.
        temp_Prog_Para_BerOpt(3) = Mid$(temp_text(pos_in_File), 1, temp1 - 2)
        temp_Prog_Para_BerOpt(4) = Str2Val(Mid$(temp_text(pos_in_File), temp1, 50))
        pos_in_File += 5
        txt = ""
        temp1 = 1
        While txt <> vbTab
            txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
        End While
        temp_Prog_Para_BerOpt(5) = Mid$(temp_text(pos_in_File), 1, temp1 - 2)
        temp_Prog_Para_BerOpt(6) = Str2Val(Mid$(temp_text(pos_in_File), temp1, 50))

        pos_in_File += 3
        ' The VB block is read from fixed columns on consecutive lines.
        temp_Prog_Para_VB(1) = Str2Val(Mid$(temp_text(pos_in_File), 9, 10))
        pos_in_File += 1
        temp_Prog_Para_VB(2) = Str2Val(Mid$(temp_text(pos_in_File), 5, 10))
        pos_in_File += 1
        temp_Prog_Para_VB(3) = Str2Val(Mid$(temp_text(pos_in_File), 5, 10))
        pos_in_File += 1
        temp_Prog_Para_VB(4) = Str2Val(Mid$(temp_text(pos_in_File), 5, 10))
        pos_in_File += 1
        temp_Prog_Para_VB(5) = Str2Val(Mid$(temp_text(pos_in_File), 5, 10))
        pos_in_File += 1
        txt = "" : temp1 = 1
        While txt <> vbTab
            txt = Mid$(temp_text(pos_in_File), temp1, 1) : temp1 += 1
        End While
        ' VB(6) starts at character 5 and runs to the tab. VB(7) is the three characters after the
        ' tab.
        temp_Prog_Para_VB(6) = Str2Val(Mid$(temp_text(pos_in_File), 5, temp1 - 5))
        temp_Prog_Para_VB(7) = Str2Val(Mid$(temp_text(pos_in_File), temp1, 3))
        ' An optional line starting with "Jahr" fills VB(9) and moves the index one extra line.
        ' Without it VB(9) is untouched, and all later offsets are measured from one line earlier.
        If Mid$(temp_text(pos_in_File + 1), 1, 4) = "Jahr" Then : pos_in_File += 1 : temp_Prog_Para_VB(9) = Str2Val(Mid$(temp_text(pos_in_File), 29, 4)) : End If

        pos_in_File += 3
        temp_Prog_Para_RDO_RSO(1) = Str2Val(Mid$(temp_text(pos_in_File), 4, 10))
        pos_in_File += 1 : temp_Prog_Para_RDO_RSO(2) = Str2Val(Mid$(temp_text(pos_in_File), 14, 10))
        pos_in_File += 1 : temp_Prog_Para_RDO_RSO(3) = Str2Val(Mid$(temp_text(pos_in_File), 8, 4))
        pos_in_File += 1 : temp_Prog_Para_RDO_RSO(4) = Str2Val(Mid$(temp_text(pos_in_File), 8, 4))
        pos_in_File += 1 : temp_Prog_Para_RDO_RSO(5) = Str2Val(Mid$(temp_text(pos_in_File), 11, 4))
        ' Adding 2 skips one line between the fifth and sixth RDO/RSO values.
        pos_in_File += 2 : temp_Prog_Para_RDO_RSO(6) = Str2Val(Mid$(temp_text(pos_in_File), 16, 5))
        pos_in_File += 1 : temp_Prog_Para_RDO_RSO(7) = Str2Val(Mid$(temp_text(pos_in_File), 18, 5))

        pos_in_File += 5
        '--------------------------------------------------------------------------------------------
        ' Abfrage, ob RSO-RDO im PRB enthalten sind
        '--------------------------------------------------------------------------------------------
        sperr = Mid(temp_text(pos_in_File), 20, 50)
        ' Up to 50 characters from column 20 are stored as raw text, without conversion.
        temp_Prog_Para_RDO_RSO(8) = sperr

        pos_in_File += 5
        ' These values are each the first 10 characters of their line, with single lines skipped
        ' between some of them.
        temp_Prog_Para_BerOpt(7) = Str2Val(Mid$(temp_text(pos_in_File), 1, 10))
        pos_in_File += 1 : temp_Prog_Para_BerOpt(8) = Str2Val(Mid$(temp_text(pos_in_File), 1, 10))
        pos_in_File += 2 : temp_Prog_Para_BerOpt(9) = Str2Val(Mid$(temp_text(pos_in_File), 1, 10))
        pos_in_File += 2 : temp_Prog_Para_BerOpt(10) = Str2Val(Mid$(temp_text(pos_in_File), 1, 10))
        pos_in_File += 2 : temp_Prog_Para_BerOpt(11) = Str2Val(Mid$(temp_text(pos_in_File), 1, 10))
        pos_in_File += 1 : temp_Prog_Para_BerOpt(12) = Str2Val(Mid$(temp_text(pos_in_File), 1, 10))

        pos_in_File += 4
        temp_int = CInt(Str2Val(Mid$(temp_text(pos_in_File), 23, 10)))
        ' Columns 1 and 3 of the calculation-point header row are only filled here. They depend on
        ' the ReDim of that array having run earlier.
        temp_Prog_BerPunkte(0, 1) = temp_int : pos_in_File += 1
        temp_int = CInt(Str2Val(Mid$(temp_text(pos_in_File), 23, 10)))
        temp_Prog_BerPunkte(0, 3) = temp_int

        ' Leaving here keeps a successful read from falling into Fehler, which would set
        ' temp_Error to 1.
        Exit Sub
Fehler:
        ' Any failure is reported only as 1, with no code for which block failed. The arrays keep
        ' whatever was written before the error.
        temp_Error = 1

    End Sub

End Class
