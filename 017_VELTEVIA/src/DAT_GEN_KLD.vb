' Writes one table for each triple of KnKLS(2,i,·) components in four passes: components 1–3, 4–6,
' 7–9 and 10–12. Each pass calls FOpen with its own code and then writes or deletes DFile and
' SFile, reusing the same buffers and restarting the row count. A selected entry gets a row only
' if its triple's absolute values sum above 0.000001, and rows are numbered by that running count.
' In passes 2 to 4 a captured triple can then be zeroed and its KnPar entries lowered. merkl
' returns the first pass's row count.
Imports AD_0.Func_2
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_4

Module DAT_GEN_KLD

    Sub DAT_KLD_speichern(ByVal Typ As Integer, ByVal BSp As Integer, ByRef merkl As Integer)

        Dim str As String, str1 As String, str2 As String
        Dim a3icnt As Integer
        Dim fnr(99999) As Integer
        Dim i As Integer, MemoLine As String
        Dim pfad(2) As String, icnt As Integer
        Dim acc(99999) As String, MemoText(99999) As String, Text(99999) As String
        Dim i1 As Integer, kx As Integer, j1 As Integer

        ' j2 chooses both the FOpen code and, through i1, which triple is read.
        For j2 = 1 To 4

            str = ""
            str1 = ""
            str2 = ""
            a3icnt = 0

            If j2 = 1 Then
                FOpen(DFile, 8, 255, 99999, SFile, str, str1, str2, fnr, a3icnt)
            End If
            If j2 = 2 Then
                FOpen(DFile, 31, 255, 99999, SFile, str, str1, str2, fnr, a3icnt)
            End If
            If j2 = 3 Then
                FOpen(DFile, 32, 255, 99999, SFile, str, str1, str2, fnr, a3icnt)
            End If
            If j2 = 4 Then
                FOpen(DFile, 33, 255, 99999, SFile, str, str1, str2, fnr, a3icnt)
            End If

            If a3icnt <> 0 Then System.IO.File.Delete(DFile) : System.IO.File.Delete(SFile)

            MemoText(1) = str1
            MemoText(2) = str2
            ' Each pass overwrites MemoText and acc from the start. Leftover entries from an
            ' earlier, longer pass are never printed, because the output loops stop at icnt + 2
            ' and icnt.
            icnt = 0

            For i = 1 To 99999

                ' Same selection as in DAT_KGD_speichern, except that SKl instead of SKn is tested
                ' when Typ is not 3.
                If (Typ <> 3 And SKl(i) > 0) Or (Typ = 3 And BKn(i, 1) > 0 And BKn(i, 2) = iBlock) Then
                    ' The ReDim runs before the magnitude test, so every candidate starts with a
                    ' cleared Text.
                    ReDim Text(6)

                    ' The offset picks the triple: j2 = 3 gives i1 = 6, so components 7, 8 and 9
                    ' are summed and printed.
                    i1 = 3 * (j2 - 1)
                    ' A triple (0, 0, 0.0000005) sums to 5e-7 and gets no row, while (0.001, 0, 0)
                    ' gets one.
                    If Math.Abs(KnKLS(2, i, i1 + 1)) + Math.Abs(KnKLS(2, i, i1 + 2)) + Math.Abs(KnKLS(2, i, i1 + 3)) > 0.000001 Then

                        icnt = icnt + 1
                        kx = i
                        If Typ = 3 Then kx = BKn(i, 1)


                        If Pa(73) = 1 Then

                            ' Text(1) is the running row number, while Text(2) and Text(3) both
                            ' carry kx. When Pa(73) is not 1, Text stays as the ReDim left it, so
                            ' only the pipes are filled.
                            Text(1) = CStr(icnt) : Text(2) = CStr(kx) : Text(3) = CStr(kx)
                            j1 = 3
                            ' j1 starts at 3, so the six-decimal values land in Text(4) to
                            ' Text(6); for j2 = 2, j runs 4 to 6.
                            For j = 1 + i1 To 3 + i1
                                j1 += 1
                                Text(j1) = Str2ValStr(KnKLS(2, i, j).ToString("f6"))
                            Next

                        End If

                        MemoLine = ""
                        For j = 1 To 82
                            MemoLine &= " "
                        Next j


                        ' Pipes go at columns 1, 9, 17, 25, 41, 57 and 73, the row number at 3–7,
                        ' kx at 11–15 and 19–23, and the values at 27–39, 43–55 and 59–71.
                        MemoLine = str_replace(MemoLine, 1, 1, "|")
                        MemoLine = str_replace(MemoLine, 3, 7, Text(1))
                        MemoLine = str_replace(MemoLine, 9, 9, "|")
                        MemoLine = str_replace(MemoLine, 11, 15, Text(2))
                        MemoLine = str_replace(MemoLine, 17, 17, "|")
                        MemoLine = str_replace(MemoLine, 19, 23, Text(3))
                        MemoLine = str_replace(MemoLine, 25, 25, "|")
                        MemoLine = str_replace(MemoLine, 27, 39, Text(4))
                        MemoLine = str_replace(MemoLine, 41, 41, "|")
                        MemoLine = str_replace(MemoLine, 43, 55, Text(5))
                        MemoLine = str_replace(MemoLine, 57, 57, "|")
                        MemoLine = str_replace(MemoLine, 59, 71, Text(6))
                        MemoLine = str_replace(MemoLine, 73, 73, "|")

                        MemoLine = Mid(MemoLine, 1, 80) & vbCrLf
                        MemoText(icnt + 2) = MemoLine

                        If Pa(73) = 1 Then
                            pfad(1) = CStr(icnt) : pfad(2) = CStr(icnt + 2)
                            acc(icnt) = "          "
                            acc(icnt) = str_replace(acc(icnt), 1, 5, pfad(1))
                            acc(icnt) = str_replace(acc(icnt), 6, 10, pfad(2))
                            acc(icnt) = acc(icnt) & vbCrLf
                        End If


                        ' Pass 1 never clears, so components 1–3 stay intact. In later passes the
                        ' triple is zeroed after its row is built, and each component c whose
                        ' KnInf(i,c,1) is true lowers KnPar(i,c+23) by 10. For example, j2 = 2
                        ' with KnInf(i,5,1) true lowers KnPar(i,28).
                        If Pa(99) <> 1 And j2 <> 1 AndAlso Typ = 3 And BSp = 0 Then
                            KnKLS(2, i, 1 + i1) = 0 : KnKLS(2, i, 2 + i1) = 0 : KnKLS(2, i, 3 + i1) = 0

                            If KnInf(i, 1 + i1, 1) Then KnPar(i, 1 + i1 + 23) = KnPar(i, 1 + i1 + 23) - 10
                            If KnInf(i, 2 + i1, 1) Then KnPar(i, 2 + i1 + 23) = KnPar(i, 2 + i1 + 23) - 10
                            If KnInf(i, 3 + i1, 1) Then KnPar(i, 3 + i1 + 23) = KnPar(i, 3 + i1 + 23) - 10
                        End If
                    End If
                End If
Mit_Next2:
            Next i

            If icnt > 0 Then
                ' Dateien Drucken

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
            ' Only the first pass sets merkl, so the caller receives the number of entries with a
            ' nonzero first triple.
            If j2 = 1 Then merkl = icnt
        Next j2

    End Sub
    Sub DAT_KLD_FFD_speichern(ByVal Typ As Integer, ByVal BSp As Integer, ByRef merkl As Integer)

        Dim str(1) As String, str1(1) As String, str2(1) As String
        Dim a3icnt(3) As Integer
        Dim i As Integer
        Dim Text(1) As String
        Dim i1 As Integer, j2 As Integer, kx As Integer

        '*******************************************************************
        ' Daten fuer das Generieren der FFD Datei
        '*******************************************************************
        Stop

        Stop

        If Pa(73) = 0 Then
            Stop

        End If

        If Pa(73) = 1 Then
            Stop

        End If

        Stop
        '*******************************************************************
        ' Speichern in gemeinsamen Array
        '*******************************************************************
        Dim icnt As Integer = 0
        ' j2 is fixed at 1, so only components 1–3 are tested and cleared here.
        j2 = 1
        For i = 1 To 99999
            If (Typ <> 3 And SKl(i) > 0) Or (Typ = 3 And BKn(i, 1) > 0 And BKn(i, 2) = iBlock) Then
                i1 = 3 * (j2 - 1)
                If Math.Abs(KnKLS(2, i, i1 + 1)) + Math.Abs(KnKLS(2, i, i1 + 2)) + Math.Abs(KnKLS(2, i, i1 + 3)) > 0.000001 Then
                    icnt = icnt + 1
                    If Typ = 3 Then
                        kx = BKn(i, 1)
                    End If
                    Stop
                    Stop

                    If Typ = 3 And BSp = 0 Then
                        KnKLS(2, i, 1 + i1) = 0 : KnKLS(2, i, 2 + i1) = 0 : KnKLS(2, i, 3 + i1) = 0

                        If KnInf(i, 1 + i1, 1) Then KnPar(i, 1 + i1 + 23) = KnPar(i, 1 + i1 + 23) - 10
                        If KnInf(i, 2 + i1, 1) Then KnPar(i, 2 + i1 + 23) = KnPar(i, 2 + i1 + 23) - 10
                        If KnInf(i, 3 + i1, 1) Then KnPar(i, 3 + i1 + 23) = KnPar(i, 3 + i1 + 23) - 10
                    End If
                End If
            End If
        Next i


    End Sub
End Module
