' Builds a fixed-width text table from the indices 1 to 99 whose SMi value is positive and writes
' it to DFile below two header lines taken from str1 and str2 after the FOpen call. Each row holds
' the index and three ItPar values rounded to two decimals, and SFile gets a 10-character line per
' row pairing the index with its line position. Both files are rewritten when at least one row is
' selected, and deleted when none is.
Imports AD_0.Func_2
Imports MELSADEX.Mod_1

Module DAT_GEN_IMD

    Sub DAT_IMD_speichern(ByVal Typ As Integer, ByVal BSp As Integer)


        Dim str As String, str1 As String, str2 As String
        Dim a3icnt As Integer
        Dim fnr(99) As Integer
        Dim i As Integer, MemoLine As String
        Dim pfad(2) As String, icnt As Integer
        ' MemoText holds the two header lines plus at most 99 rows, so 101 is the highest index it
        ' needs; acc is indexed by the running row count.
        Dim acc(99) As String, MemoText(101) As String, Text(99) As String
        a3icnt = 0
        str = ""
        str1 = ""
        str2 = ""

        FOpen(DFile, 15, 255, 99999, SFile, str, str1, str2, fnr, a3icnt)

        ' A nonzero a3icnt after FOpen deletes both files before they are written again below.
        If a3icnt <> 0 Then System.IO.File.Delete(DFile) : System.IO.File.Delete(SFile)

        MemoText(1) = str1
        MemoText(2) = str2
        icnt = 0
        For i = 1 To 99
            If SMi(i) > 0 Then
                ' ReDim clears Text for every selected index, so no field of the previous row
                ' carries over.
                ReDim Text(4)
                icnt += 1
                Text(1) = CStr(i) : Text(2) = Str2ValStr(ItPar(i, 1).ToString("f2"))
                Text(3) = Str2ValStr(ItPar(i, 2).ToString("f2"))
                Text(4) = Str2ValStr(ItPar(i, 3).ToString("f2"))

                MemoLine = ""
                For j = 1 To 82
                    MemoLine = MemoLine & " "
                Next j
                ' The row starts as 82 spaces, with pipes at columns 1, 9, 27, 45 and 63 and
                ' fields at 3–7, 11–25, 29–43 and 47–61; Mid then keeps 80 columns. A value of
                ' 12.5 enters as "12.50" before Str2ValStr.
                MemoLine = str_replace(MemoLine, 1, 1, "|")
                MemoLine = str_replace(MemoLine, 3, 7, Text(1))
                MemoLine = str_replace(MemoLine, 9, 9, "|")
                MemoLine = str_replace(MemoLine, 11, 25, Text(2))
                MemoLine = str_replace(MemoLine, 27, 27, "|")
                MemoLine = str_replace(MemoLine, 29, 43, Text(3))
                MemoLine = str_replace(MemoLine, 45, 45, "|")
                MemoLine = str_replace(MemoLine, 47, 61, Text(4))
                MemoLine = str_replace(MemoLine, 63, 63, "|")

                ' Print writes no line end of its own, so the appended vbCrLf is what ends each
                ' row in DFile.
                MemoLine = Mid(MemoLine, 1, 80) & vbCrLf
                MemoText(icnt + 2) = MemoLine

                If Pa(73) = 1 Then
                    ' The second number is icnt + 2 because the two header lines come first: if
                    ' index 7 is the first selected, it lands in MemoText(3) and its SFile line
                    ' holds 7 and 3.
                    pfad(1) = CStr(i) : pfad(2) = CStr(icnt + 2)

                    acc(icnt) = "          "

                    acc(icnt) = str_replace(acc(icnt), 1, 5, pfad(1))
                    acc(icnt) = str_replace(acc(icnt), 6, 10, pfad(2))

                    acc(icnt) = acc(icnt) & vbCrLf
                End If
            End If

Mit_Next3:
        Next i
        If icnt > 0 Then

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
            If System.IO.File.Exists(DFile) = True Then System.IO.File.Delete(DFile)
            If System.IO.File.Exists(SFile) = True Then System.IO.File.Delete(SFile)
        End If

    End Sub
    Sub DAT_IMD_FFD_speichern(ByVal Typ As Integer)

        Dim Text(2) As String

        '*******************************************************************
        ' Daten fuer das Generieren der FFD Datei
        '*******************************************************************

        Stop

        If Pa(73) = 0 Then
        End If

        If Pa(73) = 1 Then
        End If

        '*******************************************************************
        ' Speichern in gemeinsamen Array
        '*******************************************************************
        For i = 1 To 99

            If SMi(i) > 0 Then

                Stop

            End If
        Next i
    End Sub
End Module
