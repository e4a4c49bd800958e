' Turns the selected entries either into a text table or into the block arrays of the current
' iBlock, and can remove each captured entry from the shared arrays. With Typ 3, slot i is
' selected when BKn(i,1) is positive and BKn(i,2) equals iBlock, and BKn(i,1) becomes the listed
' number; with any other Typ, slot i is selected when SKn(i) is positive and i itself is listed.
' DAT_KGD_speichern writes four-decimal KnKLS(1,i,1..3) rows to DFile and an index to SFile.
' DAT_KGD_speichern_PA63 copies the same values into KnKLS_Block and SKn_Block. In both, when
' Pa(99) is not 1, Typ is 3 and BSp is 0, each selected slot is zeroed after its values are taken.
Imports AD_0.Func_2
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_4

Module DAT_GEN_KDG

    Sub DAT_KGD_speichern(ByVal Typ As Integer, ByVal BSp As Integer)
        'Speichern der KDG Datei

        Dim str As String, str1 As String, str2 As String
        Dim a3icnt As Integer
        Dim fnr(99999) As Integer
        Dim i As Integer, MemoLine As String
        Dim pfad(2) As String, icnt As Integer
        Dim acc(99999) As String, MemoText(99999) As String, Text(99999) As String
        Dim k As Integer, kx As Integer, j As Integer

        str = ""
        str1 = ""
        str2 = ""
        a3icnt = 0

        FOpen(DFile, 7, 255, 99999, SFile, str, str1, str2, fnr, a3icnt)

        ' As with the table writers elsewhere, a nonzero a3icnt deletes both files before they are
        ' rewritten.
        If a3icnt <> 0 Then System.IO.File.Delete(DFile) : System.IO.File.Delete(SFile)

        MemoText(1) = str1
        MemoText(2) = str2
        icnt = 0

        For i = 1 To 99999

            ' And does not short-circuit, so SKn(i), BKn(i,1) and BKn(i,2) are read for every i
            ' whatever Typ is; all must reach index 99999.
            If (Typ <> 3 And SKn(i) > 0) Or (Typ = 3 And BKn(i, 1) > 0 And BKn(i, 2) = iBlock) Then
                ReDim Text(4)
                icnt = icnt + 1
                kx = i
                ' The listed number and the values can come from different places: slot 40 with
                ' BKn(40,1) = 1205 lists 1205 next to KnKLS(1,40,1..3).
                If Typ = 3 Then kx = BKn(i, 1)
                Text(1) = CStr(kx)
                For j = 1 To 3
                    ' Four decimals: 2.5 becomes "2.5000" before Str2ValStr.
                    Text(1 + j) = Str2ValStr(KnKLS(1, i, j).ToString("f4"))
                Next j


                MemoLine = ""
                For k = 1 To 82
                    MemoLine &= " "
                Next k

                ' Pipes go at columns 1, 9, 30, 51 and 72, the number at 3–7 and the three values
                ' at 16–25, 37–46 and 58–67. The row is then cut to 80 columns.
                MemoLine = str_replace(MemoLine, 1, 1, "|")
                MemoLine = str_replace(MemoLine, 3, 7, Text(1))
                MemoLine = str_replace(MemoLine, 9, 9, "|")
                MemoLine = str_replace(MemoLine, 16, 25, Text(2))
                MemoLine = str_replace(MemoLine, 30, 30, "|")
                MemoLine = str_replace(MemoLine, 37, 46, Text(3))
                MemoLine = str_replace(MemoLine, 51, 51, "|")
                MemoLine = str_replace(MemoLine, 58, 67, Text(4))
                MemoLine = str_replace(MemoLine, 72, 72, "|")

                ' Print adds no line end, so this vbCrLf is what separates the rows in DFile.
                MemoLine = Mid(MemoLine, 1, 80) & vbCrLf
                MemoText(icnt + 2) = MemoLine

                If Pa(73) = 1 Then
                    ' icnt + 2 is the row's position after the two header lines, so the second
                    ' selected entry lands in MemoText(4) and its index line records 4.
                    pfad(1) = CStr(kx) : pfad(2) = CStr(icnt + 2)
                    acc(icnt) = "          "
                    acc(icnt) = str_replace(acc(icnt), 1, 5, pfad(1))
                    acc(icnt) = str_replace(acc(icnt), 6, 10, pfad(2))
                    acc(icnt) = acc(icnt) & vbCrLf
                End If

                ' Clearing runs only after the row and index text are built, so the file still
                ' receives the values. k + 23 spans KnPar columns 0 to 35, and KnKLS rows 1 to 6
                ' lose components 1 to 12. Zeroing BKn(i,1) keeps the slot from being selected
                ' again for any block.
                If Pa(99) <> 1 AndAlso Typ = 3 And BSp = 0 Then
                    For k = -23 To 12
                        KnPar(i, k + 23) = 0
                    Next k

                    For k = 1 To 12
                        KnKLS(1, i, k) = 0 : KnKLS(2, i, k) = 0 : KnKLS(3, i, k) = 0
                        KnKLS(4, i, k) = 0 : KnKLS(5, i, k) = 0 : KnKLS(6, i, k) = 0
                    Next k

                    BKn(i, 1) = 0 : BKn(i, 2) = 0 : Pa(4) = Pa(4) - 1   'Pp_Maske ANZAHL DER KNOTEN
                End If
            End If
        Next i

        If icnt > 0 Then ' Dateien Drucken

            ' Both files use file number 1, so DFile must be closed before SFile is opened.
            FileOpen(1, DFile, OpenMode.Output)
            For i = 1 To icnt + 2
                Print(1, MemoText(i))
            Next i
            FileClose(1)

            FileOpen(1, SFile, OpenMode.Output)
            For i = 1 To icnt
                Print(1, acc(i))
            Next i
            FileClose(1)
        Else
            'keine Daten zum Datei schreiben(alle Elemente sind geloescht)
            'Alle Dateien loeschen 
            If System.IO.File.Exists(DFile) = True Then System.IO.File.Delete(DFile)
            If System.IO.File.Exists(SFile) = True Then System.IO.File.Delete(SFile)
        End If

Mit_End:

    End Sub
    Sub DAT_KGD_speichern_PA63(ByVal Typ As Integer, ByVal BSp As Integer)

        'Speichern der KDG Datei in Array fuer das Generieren der PA63 Datei

        Dim i As Integer, Anzahl_Spalten As Integer
        Dim icnt As Integer
        Dim k As Integer, kx As Integer, j As Integer

        'Array initialisieren
        For k = 1 To SKn_Block(iBlock, 0)
            ' SKn_Block(iBlock,0) still holds the row count stored by the previous call for this
            ' block. Old row k sits at index k + 2, and column 0 of that row holds its listed
            ' number, whose lookup slot is cleared before the four columns are zeroed. While the
            ' count is 0 nothing is cleared.
            kx = CInt(KnKLS_Block(iBlock, k + 2, 0))
            If kx > 0 Then SKn_Block(iBlock, kx) = 0
            For j = 0 To 3
                KnKLS_Block(iBlock, k + 2, j) = 0
            Next j
        Next k


        '*******************************************************************
        ' Daten fuer das Generieren der PA63 Datei
        '*******************************************************************
        Anzahl_Spalten = 2  'erste 2 Spalten darf nicht weggeschaeft werden, da das die Kurven und 3D Flaechen sind
        icnt = 0

        For i = 1 To 99999
            If (Typ <> 3 And SKn(i) > 0) Or (Typ = 3 And BKn(i, 1) > 0 And BKn(i, 2) = iBlock) Then
                icnt = icnt + 1
                kx = i
                If Typ = 3 Then kx = BKn(i, 1)

                ' The nth selected entry fills row n + 2, with the listed number in column 0 and
                ' the unrounded KnKLS(1,i,1..3) in columns 1 to 3. A first hit numbered 12 fills
                ' row 3.
                KnKLS_Block(iBlock, Anzahl_Spalten + icnt, 0) = kx
                KnKLS_Block(iBlock, Anzahl_Spalten + icnt, 1) = KnKLS(1, i, 1)
                KnKLS_Block(iBlock, Anzahl_Spalten + icnt, 2) = KnKLS(1, i, 2)
                KnKLS_Block(iBlock, Anzahl_Spalten + icnt, 3) = KnKLS(1, i, 3)
                ' This maps a listed number back to its ordinal: number 12 stored first gives
                ' SKn_Block(iBlock,12) = 1. The reset loop above relies on column 0 to undo it
                ' next time.
                If Pa(73) = 1 Then
                    'Anzahl knoten
                    SKn_Block(iBlock, kx) = icnt
                End If

                ' This is the same clearing as in DAT_KGD_speichern, done after the values are
                ' copied into KnKLS_Block.
                If Pa(99) <> 1 AndAlso Typ = 3 And BSp = 0 Then
                    For k = -23 To 12
                        KnPar(i, k + 23) = 0
                    Next k

                    For k = 1 To 12
                        KnKLS(1, i, k) = 0 : KnKLS(2, i, k) = 0 : KnKLS(3, i, k) = 0
                        KnKLS(4, i, k) = 0 : KnKLS(5, i, k) = 0 : KnKLS(6, i, k) = 0
                    Next k

                    BKn(i, 1) = 0 : BKn(i, 2) = 0 : Pa(4) = Pa(4) - 1   'Pp_Maske ANZAHL DER KNOTEN
                End If
            End If
        Next i

        'Anzahl in Array
        SKn_Block(iBlock, 0) = icnt

    End Sub
    Sub DAT_KGD_FFD_speichern(ByVal Typ As Integer, ByVal BSp As Integer)

        '*******************************************************************
        ' Daten fuer das Generieren der FFD Datei
        '*******************************************************************
        Stop
        If Pa(73) = 0 Then
        End If

        If Pa(73) = 1 Then
        End If

        Dim k As Integer, kx As Integer

        '*******************************************************************
        ' Speichern in gemeinsamen Array
        '*******************************************************************
        Dim icnt As Integer = 0
        For i = 1 To 99999
            If (Typ <> 3 And SKn(i) > 0) Or (Typ = 3 And BKn(i, 1) > 0 And BKn(i, 2) = iBlock) Then
                icnt = icnt + 1
                If Typ = 3 Then
                    kx = BKn(i, 1)
                End If
                Stop

                If Typ = 3 And BSp = 0 Then
                    For k = -23 To 12
                        KnPar(i, k + 23) = 0
                    Next k

                    For k = 1 To 12
                        KnKLS(1, i, k) = 0 : KnKLS(2, i, k) = 0 : KnKLS(3, i, k) = 0
                        KnKLS(4, i, k) = 0 : KnKLS(5, i, k) = 0 : KnKLS(6, i, k) = 0
                    Next k

                    BKn(i, 1) = 0 : BKn(i, 2) = 0 : Pa(4) = Pa(4) - 1   'Pp_Maske ANZAHL DER KNOTEN
                End If

            End If


        Next i


    End Sub

End Module
