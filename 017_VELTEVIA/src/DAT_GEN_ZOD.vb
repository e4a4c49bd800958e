' Turns the selected elements of the global ElPar table into fixed-width element and node records,
' either as four text files or, in the Pa63 variant, as rows of ElPar_Block for the current
' iBlock. Both methods walk j from 1 to 99999 with the same selection test. For Typ other than 3,
' an element counts when SZo(j) > 0 or ElPar(j, 1) is negative; for Typ 3, it counts when BZo(j,
' 1) > 0 and BZo(j, 2) equals iBlock. Each method writes its running record number back into
' ElPar(j, 2) before copying that column. With Typ 3, BSp 0 and Pa(99) not 1, each written element
' is cleared from ElPar and BZo and Pa(1) is decremented, so later calls do not select it again.
Imports System.IO
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_4

Module DAT_GEN_ZOD

    ''' <summary>
    ''' Builds the element file, the node file and their optional index files in memory, then writes
    ''' them only if at least one element was selected; otherwise it deletes all four. FileT and
    ''' TextlC reserve slots 1 and 2 for the header strings returned by FOpen, so record n of either
    ''' table sits at slot n + 2.
    ''' </summary>
    Public Sub DAT_ZOD_speichern(ByVal Typ As Integer, ByVal BSp As Integer)

        Dim e(99999) As Integer
        Dim Data(99999) As String
        Dim DataE(99999) As String
        Dim i As Integer, j As Integer, ii As Integer

        Dim FileT(0 To 99999) As String

        Dim ElIndex As Integer
        Dim NodeIndex As Integer

        ' Textline and xE use only slots 1 and 2, the two numbers of a 10-character index line.
        Dim Textline(0 To 2) As String

        Dim TextlinesD As String

        Dim TextlC(0 To 99999) As String

        ' xx and xEE hold index lines stored at ElIndex and NodeIndex themselves, without the +2
        ' offset of the record tables.
        Dim xx(0 To 99999) As String

        Dim xE(0 To 2) As String
        Dim xEE(0 To 99999) As String

#Region "Feminformation FEM"

        Dim ii2 As Integer = 0
        Dim FileFem As String = ""
        Dim SFileFem As String = ""
        Dim SFileTFem As String = ""
        ' Channel 1 serves the element pair. A nonzero ii2 after this call makes the code delete
        ' both DFile and SFile.
        Call FOpen(DFile, 1, 255, 99999, SFile, FileFem, SFileFem, SFileTFem, e, ii2)
        If ii2 <> 0 Then
            File.Delete(DFile)
            File.Delete(SFile)
        End If
        ' The output paths are read right after each FOpen call. The element pair uses the DFile
        ' and SFile values current after the first call, and the node pair those current after the
        ' second.
        Dim FileT1Fem As String = DFile
        Dim SFileT1Fem As String = SFile
        FileT(1) = SFileFem
        FileT(2) = SFileTFem
#End Region
#Region "Feminformation 2"

        i = 0
        Dim FileC As String = ""
        Dim SFileC As String = ""
        Dim SFileTC As String = ""
        ' i doubles as the status flag of the second FOpen call; the loops below reset it before
        ' any other use.
        Call FOpen(DFile, 2, 255, 99999, SFile, FileC, SFileC, SFileTC, e, i)
        If i <> 0 Then
            File.Delete(DFile)
            File.Delete(SFile)
        End If
        Dim FileT1C As String = DFile
        Dim SFileT1C As String = SFile
        TextlC(1) = SFileC
        TextlC(2) = SFileTC

#End Region


#Region "Element bzw. Knotendaten"

        ' ElIndex counts selected elements and NodeIndex counts node records. NodeIndex runs one
        ' ahead of ElIndex for each type 22 element already written.
        ElIndex = 0
        NodeIndex = 0

        For j = 1 To 99999
            ' This is the same test as in DAT_ZOD_speichern_Pa63, so both methods visit the same
            ' elements in ascending j order.
            If (Typ <> 3 And (SZo(j) > 0 Or ElPar(j, 1) < 0)) Or ((Typ = 3 And (BZo(j, 1) > 0) And (BZo(j, 2) = iBlock))) Then

                Data = New String(12) {}

                ElIndex = ElIndex + 1
                NodeIndex = NodeIndex + 1
                ' This is written before Data is filled, so Data(3), which copies |ElPar(j, 2)|,
                ' carries the node record number into the element line. For a type 22 element it
                ' points to the first of its two node records.
                ElPar(j, 2) = NodeIndex

                If Typ <> 3 Then

                    Data = New String(12) {}
                    ' The type code |ElPar(j, 1)| decides how many columns reach the line: 82
                    ' keeps columns 1 to 5, 54 and 12 keep 1 to 7, and any other code keeps 1 to
                    ' 11. The remaining slots up to Data(12) become two-space blanks.
                    If Math.Abs(ElPar(j, 1)) = 82 Then
                        Data = New String(12) {}
                        Data(1) = j
                        For i = 1 To 5
                            Data(1 + i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 1 To 6
                            Data(6 + i) = "  "
                        Next i
                    ElseIf Math.Abs(ElPar(j, 1)) = 54 Then
                        Data = New String(12) {}
                        Data(1) = j
                        For i = 1 To 7
                            Data(1 + i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 1 To 4
                            Data(8 + i) = "  "
                        Next i
                    ElseIf Math.Abs(ElPar(j, 1)) = 12 Then
                        Data = New String(12) {}
                        Data(1) = j
                        For i = 1 To 7
                            Data(1 + i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 1 To 4
                            Data(8 + i) = "  "
                        Next i
                    Else
                        Data = New String(12) {}
                        Data(1) = j
                        For i = 1 To 11
                            Data(1 + i) = Math.Abs(ElPar(j, i))
                        Next i
                    End If
                End If

                ' For Typ 3, the element number comes from BZo(j, 1) instead of j, and columns 4
                ' to 11 are passed through BKn(..., 1) before they are written.
                If Typ = 3 Then
                    Data = New String(12) {}
                    Data(1) = BZo(j, 1)
                    For i = 1 To 3
                        Data(1 + i) = Math.Abs(ElPar(j, i))
                    Next i
                    For i = 4 To 11
                        Data(1 + i) = BKn(Math.Abs(ElPar(j, i)), 1)
                    Next i
                End If

                ' Each line starts as 82 spaces. str_replace places bars at positions 1, 9, 14,
                ' 22, 30 and 80, the element number in 3-7, the type code in 11-12, and Data(3) to
                ' Data(12) in five-character fields from 16 to 78. Mid then cuts the line to 80
                ' characters before the newline.
                TextlinesD = ""
                For i = 1 To 82 : TextlinesD = TextlinesD & " " : Next i
                TextlinesD = str_replace(TextlinesD, 1, 1, "|")
                TextlinesD = str_replace(TextlinesD, 3, 7, Data(1))
                TextlinesD = str_replace(TextlinesD, 9, 9, "|")
                TextlinesD = str_replace(TextlinesD, 11, 12, Data(2))
                TextlinesD = str_replace(TextlinesD, 14, 14, "|")
                TextlinesD = str_replace(TextlinesD, 16, 20, Data(3))
                TextlinesD = str_replace(TextlinesD, 22, 22, "|")
                TextlinesD = str_replace(TextlinesD, 24, 28, Data(4))
                TextlinesD = str_replace(TextlinesD, 30, 30, "|")
                TextlinesD = str_replace(TextlinesD, 32, 36, Data(5))
                TextlinesD = str_replace(TextlinesD, 38, 42, Data(6))
                TextlinesD = str_replace(TextlinesD, 44, 48, Data(7))
                TextlinesD = str_replace(TextlinesD, 50, 54, Data(8))
                TextlinesD = str_replace(TextlinesD, 56, 60, Data(9))
                TextlinesD = str_replace(TextlinesD, 62, 66, Data(10))
                TextlinesD = str_replace(TextlinesD, 68, 72, Data(11))
                TextlinesD = str_replace(TextlinesD, 74, 78, Data(12))
                TextlinesD = str_replace(TextlinesD, 80, 80, "|")
                TextlinesD = Mid(TextlinesD, 1, 80) & vbNewLine
                ' Element line n lands in FileT(n + 2), behind the two header slots.
                FileT(ElIndex + 2) = TextlinesD

                ' ii is the number written to the index: j itself, or BZo(j, 1) for Typ 3.
                ii = j
                If Typ = 3 Then ii = BZo(j, 1)
                ' With Pa(73) = 1, an index line pairs ii (columns 1-5) with the FileT slot
                ' ElIndex + 2 (columns 6-10). For example, a third selected element with j = 40
                ' gives 40 and 5.
                If Pa(73) = 1 Then
                    Textline(1) = ii
                    Textline(2) = ElIndex + 2
                    xx(ElIndex) = "          "
                    xx(ElIndex) = str_replace(xx(ElIndex), 1, 5, Textline(1))
                    xx(ElIndex) = str_replace(xx(ElIndex), 6, 10, Textline(2))
                    xx(ElIndex) = xx(ElIndex) & vbNewLine
                End If

                ' DataE(2) equals how many node columns from 12 onward the record carries: one for
                ' 82, two for 54, four for 12 and 92, eight for 64, and twelve for 22, split over
                ' two records. For Typ 3, types 82, 54 and 12 leave DataE as a fresh empty array,
                ' and only 92, 64 and 22 fill it, with values mapped through BKn.
                If Math.Abs(ElPar(j, 1)) = 82 Then
                    DataE = New String(12) {}
                    If Typ <> 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "1"
                        DataE(3) = Math.Abs(ElPar(j, 12))
                        For i = 1 To 7
                            DataE(3 + i) = "  "
                        Next i
                        DataE(11) = "0"
                    End If
                End If
                If Math.Abs(ElPar(j, 1)) = 54 Then
                    DataE = New String(12) {}
                    If Typ <> 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "2"
                        DataE(3) = Math.Abs(ElPar(j, 12))
                        DataE(4) = Math.Abs(ElPar(j, 13))
                        For i = 1 To 6
                            DataE(4 + i) = "  "
                        Next i
                        DataE(11) = "0"
                    End If
                End If
                If Math.Abs(ElPar(j, 1)) = 12 Then
                    DataE = New String(12) {}
                    If Typ <> 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "4"
                        For i = 1 To 4
                            DataE(2 + i) = Math.Abs(ElPar(j, i + 11))
                        Next i
                        For i = 1 To 4
                            DataE(6 + i) = "  "
                        Next i
                        DataE(11) = "0"
                    End If
                End If
                If Math.Abs(ElPar(j, 1)) = 92 Then
                    DataE = New String(12) {}
                    If Typ <> 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "4"
                        For i = 1 To 4
                            DataE(2 + i) = Math.Abs(ElPar(j, i + 11))
                        Next i
                        For i = 1 To 4
                            DataE(6 + i) = "  "
                        Next i
                        DataE(11) = "0"
                    End If
                    If Typ = 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "4"
                        For i = 1 To 4
                            DataE(2 + i) = BKn(Math.Abs(ElPar(j, i + 11)), 1)
                        Next i
                        For i = 1 To 4
                            DataE(6 + i) = "  "
                        Next i
                        DataE(11) = "0"
                    End If
                End If

                If Math.Abs(ElPar(j, 1)) = 64 Then
                    DataE = New String(12) {}
                    If Typ <> 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "8"
                        For i = 1 To 8
                            DataE(2 + i) = Math.Abs(ElPar(j, i + 11))
                        Next i
                        DataE(11) = "0"
                    End If
                    If Typ = 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "8"
                        For i = 1 To 8
                            DataE(2 + i) = BKn(Math.Abs(ElPar(j, i + 11)), 1)
                        Next i
                        DataE(11) = "0"
                    End If
                End If

                ' Type 22 puts columns 12 to 19 here and sets DataE(11) = NodeIndex + 1, the
                ' number of the continuation record that receives columns 20 to 23.
                If Math.Abs(ElPar(j, 1)) = 22 Then
                    DataE = New String(12) {}
                    If Typ <> 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "12"
                        For i = 12 To 19
                            DataE(i - 9) = Math.Abs(ElPar(j, i))
                        Next i
                        DataE(11) = NodeIndex + 1
                    End If
                    If Typ = 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "12"
                        For i = 12 To 19
                            DataE(i - 9) = BKn(Math.Abs(ElPar(j, i)), 1)
                        Next i
                        DataE(11) = NodeIndex + 1
                    End If
                End If
                ' Node lines use a different layout: bars at 1, 9, 14, 64 and 72, the record
                ' number in 3-7, the count in 11-12, DataE(3) to DataE(10) in five-character
                ' fields from 16 to 62, and DataE(11) in 66-70.
                TextlinesD = ""
                For i = 1 To 82 : TextlinesD = TextlinesD & " " : Next i
                TextlinesD = str_replace(TextlinesD, 1, 1, "|")
                TextlinesD = str_replace(TextlinesD, 3, 7, DataE(1))
                TextlinesD = str_replace(TextlinesD, 9, 9, "|")
                TextlinesD = str_replace(TextlinesD, 11, 12, DataE(2))
                TextlinesD = str_replace(TextlinesD, 14, 14, "|")
                TextlinesD = str_replace(TextlinesD, 16, 20, DataE(3))
                TextlinesD = str_replace(TextlinesD, 22, 26, DataE(4))
                TextlinesD = str_replace(TextlinesD, 28, 32, DataE(5))
                TextlinesD = str_replace(TextlinesD, 34, 38, DataE(6))
                TextlinesD = str_replace(TextlinesD, 40, 44, DataE(7))
                TextlinesD = str_replace(TextlinesD, 46, 50, DataE(8))
                TextlinesD = str_replace(TextlinesD, 52, 56, DataE(9))
                TextlinesD = str_replace(TextlinesD, 58, 62, DataE(10))
                TextlinesD = str_replace(TextlinesD, 64, 64, "|")
                TextlinesD = str_replace(TextlinesD, 66, 70, DataE(11))
                TextlinesD = str_replace(TextlinesD, 72, 72, "|")
                TextlinesD = Mid(TextlinesD, 1, 80) & vbNewLine
                ' Node record n lands in TextlC(n + 2), and its index line in xEE maps n to that
                ' slot.
                TextlC(NodeIndex + 2) = TextlinesD
                If Pa(73) = 1 Then
                    xE(1) = NodeIndex
                    xE(2) = NodeIndex + 2
                    xEE(NodeIndex) = "          "
                    xEE(NodeIndex) = str_replace(xEE(NodeIndex), 1, 5, xE(1))
                    xEE(NodeIndex) = str_replace(xEE(NodeIndex), 6, 10, xE(2))
                    xEE(NodeIndex) = xEE(NodeIndex) & vbNewLine
                End If
                ' Only type 22 advances NodeIndex here and builds a continuation record with count
                ' "0" and DataE(11) = 0. For every other type, NodeIndex and DataE are unchanged,
                ' so the block below rebuilds the same line into the same TextlC and xEE slots.
                ' For example, a type 64 element then a type 22 element produce records 1, 2 and
                ' 3, and the next element gets record 4.
                If Math.Abs(ElPar(j, 1)) = 22 Then
                    DataE = New String(12) {}
                    NodeIndex = NodeIndex + 1
                    If Typ <> 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "0"
                        For i = 20 To 23
                            DataE(i - 17) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 1 To 4
                            DataE(6 + i) = "  "
                        Next i
                        DataE(11) = 0
                    End If
                    If Typ = 3 Then
                        DataE(1) = NodeIndex
                        DataE(2) = "0"
                        For i = 20 To 23
                            DataE(i - 17) = BKn(Math.Abs(ElPar(j, i)), 1)
                        Next i
                        For i = 1 To 4
                            DataE(6 + i) = "  "
                        Next i
                        DataE(11) = 0
                    End If
                End If

                TextlinesD = ""
                For i = 1 To 82 : TextlinesD = TextlinesD & " " : Next i
                TextlinesD = str_replace(TextlinesD, 1, 1, "|")
                TextlinesD = str_replace(TextlinesD, 3, 7, DataE(1))
                TextlinesD = str_replace(TextlinesD, 9, 9, "|")
                TextlinesD = str_replace(TextlinesD, 11, 12, DataE(2))
                TextlinesD = str_replace(TextlinesD, 14, 14, "|")
                TextlinesD = str_replace(TextlinesD, 16, 20, DataE(3))
                TextlinesD = str_replace(TextlinesD, 22, 26, DataE(4))
                TextlinesD = str_replace(TextlinesD, 28, 32, DataE(5))
                TextlinesD = str_replace(TextlinesD, 34, 38, DataE(6))
                TextlinesD = str_replace(TextlinesD, 40, 44, DataE(7))
                TextlinesD = str_replace(TextlinesD, 46, 50, DataE(8))
                TextlinesD = str_replace(TextlinesD, 52, 56, DataE(9))
                TextlinesD = str_replace(TextlinesD, 58, 62, DataE(10))
                TextlinesD = str_replace(TextlinesD, 64, 64, "|")
                TextlinesD = str_replace(TextlinesD, 66, 70, DataE(11))
                TextlinesD = str_replace(TextlinesD, 72, 72, "|")
                TextlinesD = Mid(TextlinesD, 1, 80) & vbNewLine
                TextlC(NodeIndex + 2) = TextlinesD
                If Pa(73) = 1 Then
                    xE(1) = NodeIndex
                    xE(2) = NodeIndex + 2
                    xEE(NodeIndex) = "          "
                    xEE(NodeIndex) = str_replace(xEE(NodeIndex), 1, 5, xE(1))
                    xEE(NodeIndex) = str_replace(xEE(NodeIndex), 6, 10, xE(2))
                    xEE(NodeIndex) = xEE(NodeIndex) & vbNewLine
                End If

                ' The element is removed only after it has been written: all 23 ElPar columns and
                ' both BZo entries are zeroed, and Pa(1) drops by one. The zeroed BZo(j, 1) then
                ' fails the selection test on any later call.
                If Pa(99) <> 1 Then

                    If Typ = 3 And BSp = 0 Then
                        For ii = 1 To 23
                            ElPar(j, ii) = 0
                        Next ii
                        Pa(1) = Pa(1) - 1
                        BZo(j, 1) = 0
                        BZo(j, 2) = 0
                    End If
                End If
            End If
        Next j

#End Region

        ' Each file is opened on channel 1 in Output mode, which replaces earlier content, and is
        ' closed before the next one opens. Print adds no line break of its own, so the vbNewLine
        ' ending each record is what separates the lines.
        If ElIndex > 0 Then

            FileOpen(1, FileT1Fem, OpenMode.Output)
            For i = 1 To ElIndex + 2
                Print(1, FileT(i))
            Next i
            FileClose(1)


            ' The index files get ElIndex and NodeIndex entries; when Pa(73) is not 1, this call
            ' never fills those slots.
            FileOpen(1, SFileT1Fem, OpenMode.Output)
            For i = 1 To ElIndex
                Print(1, xx(i))
            Next i
            FileClose(1)


            FileOpen(1, FileT1C, OpenMode.Output)
            For i = 1 To NodeIndex + 2
                Print(1, TextlC(i))
            Next i
            FileClose(1)

            FileOpen(1, SFileT1C, OpenMode.Output)
            For i = 1 To NodeIndex
                Print(1, xEE(i))
            Next i
            FileClose(1)
        Else
            ' With no element selected, any file at these four paths is deleted, so no output from
            ' an earlier call survives for an empty selection.
            If File.Exists(FileT1Fem) Then
                File.Delete(FileT1Fem)
            End If
            If File.Exists(SFileT1Fem) Then
                File.Delete(SFileT1Fem)
            End If
            If File.Exists(FileT1C) Then
                File.Delete(FileT1C)
            End If
            If File.Exists(SFileT1C) Then
                File.Delete(SFileT1C)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Stores the same selection in memory instead of files. Each element gets row ElIndex + 2 of
    ''' ElPar_Block for iBlock: column 0 holds j or BZo(j, 1), columns 1 to 11 hold the element
    ''' data, and columns 12 to 23 hold all its node columns in that single row. SZo_Block(iBlock,
    ''' n) records the ElIndex that element n received.
    ''' </summary>
    Public Sub DAT_ZOD_speichern_Pa63(ByVal Typ As Integer, ByVal BSp As Integer)

        Dim i As Integer, k As Integer, j As Integer, ii As Integer

        Dim ElIndex As Integer
        Dim NodeIndex As Integer

        ' SZo_Block(iBlock, 0) holds the bound saved by the previous call. Slots 1 to that bound
        ' are zeroed before refilling, and so are all rows of ElPar_Block for this block.
        Dim iBl = SZo_Block(iBlock, 0)

        For i = 1 To iBl
            SZo_Block(iBlock, i) = 0
        Next i
        ' GetUpperBound(1) is the upper bound of the second dimension, the row index. Because of
        ' this clearing pass, any column a branch below leaves unset stays 0.
        For i = 1 To ElPar_Block.GetUpperBound(1)
            For j = 0 To 23
                ElPar_Block(iBlock, i, j) = 0
            Next j
        Next i

#Region "Element bzw. Knotendaten"

        ElIndex = 0
        NodeIndex = 0

        ' ElPar_Block must have at least the selected count + 2 rows in its second dimension, or
        ' the assignments below throw IndexOutOfRangeException.
        For j = 1 To 99999
            If (Typ <> 3 And (SZo(j) > 0 Or ElPar(j, 1) < 0)) Or ((Typ = 3 And (BZo(j, 1) > 0) And (BZo(j, 2) = iBlock))) Then

                ElIndex = ElIndex + 1
                ' NodeIndex rises in step with ElIndex here because type 22 gets no extra row, so
                ' ElPar(j, 2) equals ElIndex. DAT_ZOD_speichern assigns a higher number to every
                ' element that follows a type 22 element.
                NodeIndex = NodeIndex + 1
                ElPar(j, 2) = NodeIndex

                ' The column choice per type code matches the text writer, with 0 in place of the
                ' blank fields.
                If Typ <> 3 Then
                    If Math.Abs(ElPar(j, 1)) = 82 Then
                        ElPar_Block(iBlock, ElIndex + 2, 0) = j
                        For i = 1 To 5
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 6 To 11
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i
                    ElseIf Math.Abs(ElPar(j, 1)) = 54 Then
                        ElPar_Block(iBlock, ElIndex + 2, 0) = j
                        For i = 1 To 7
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 8 To 11
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i
                    ElseIf Math.Abs(ElPar(j, 1)) = 12 Then
                        ElPar_Block(iBlock, ElIndex + 2, 0) = j
                        For i = 1 To 7
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 8 To 11
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i
                    Else
                        ElPar_Block(iBlock, ElIndex + 2, 0) = j
                        For i = 1 To 11
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                    End If
                End If

                ' As in the text writer, Typ 3 stores BZo(j, 1) as the element number and maps
                ' columns 4 to 11 through BKn.
                If Typ = 3 Then
                    ElPar_Block(iBlock, ElIndex + 2, 0) = BZo(j, 1)
                    For i = 1 To 3
                        ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                    Next i
                    For i = 4 To 11
                        ElPar_Block(iBlock, ElIndex + 2, i) = BKn(Math.Abs(ElPar(j, i)), 1)
                    Next i
                End If

                ii = j
                If Typ = 3 Then ii = BZo(j, 1)

                ' This stores ElIndex, not the row, so the ElPar_Block row for element ii is
                ' SZo_Block(iBlock, ii) + 2. For example, a second selected element j = 17 gives
                ' SZo_Block(iBlock, 17) = 2 and row 4.
                If Pa(73) = 1 Then SZo_Block(iBlock, ii) = ElIndex

                ' Node columns follow the counts of the text writer: one value for 82, two for 54,
                ' four for 12 and 92, and eight for 64 and 22. For Typ 3, only 92, 64 and 22 write
                ' anything here, through BKn.
                If Math.Abs(ElPar(j, 1)) = 82 Then

                    If Typ <> 3 Then
                        ElPar_Block(iBlock, ElIndex + 2, 12) = Math.Abs(ElPar(j, 12))
                        For i = 13 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i
                    End If
                End If

                If Math.Abs(ElPar(j, 1)) = 54 Then

                    If Typ <> 3 Then
                        For i = 12 To 13
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 14 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i
                    End If

                End If

                If Math.Abs(ElPar(j, 1)) = 12 Then

                    If Typ <> 3 Then
                        For i = 12 To 15
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 16 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i
                    End If


                End If

                If Math.Abs(ElPar(j, 1)) = 92 Then

                    If Typ <> 3 Then
                        For i = 12 To 15
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                        For i = 16 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i
                    End If

                    If Typ = 3 Then

                        For i = 12 To 15
                            ElPar_Block(iBlock, ElIndex + 2, i) = BKn(Math.Abs(ElPar(j, i)), 1)
                        Next i
                        For i = 16 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = 0
                        Next i

                    End If

                End If

                If Math.Abs(ElPar(j, 1)) = 64 Then

                    If Typ <> 3 Then
                        For i = 12 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                    End If

                    If Typ = 3 Then
                        For i = 12 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = BKn(Math.Abs(ElPar(j, i)), 1)
                        Next i
                    End If

                End If

                If Math.Abs(ElPar(j, 1)) = 22 Then

                    If Typ <> 3 Then
                        For i = 12 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                    End If

                    If Typ = 3 Then
                        For i = 12 To 19
                            ElPar_Block(iBlock, ElIndex + 2, i) = BKn(Math.Abs(ElPar(j, i)), 1)
                        Next i
                    End If

                End If


                ' Type 22's remaining columns 20 to 23 go into the same row rather than into a
                ' continuation record.
                If Math.Abs(ElPar(j, 1)) = 22 Then
                    If Typ <> 3 Then
                        For i = 20 To 23
                            ElPar_Block(iBlock, ElIndex + 2, i) = Math.Abs(ElPar(j, i))
                        Next i
                    End If
                    If Typ = 3 Then
                        For i = 20 To 23
                            ElPar_Block(iBlock, ElIndex + 2, i) = BKn(Math.Abs(ElPar(j, i)), 1)
                        Next i
                    End If
                End If
                ' k serves as the counter here, so ii keeps the last element number for the bound
                ' stored below.
                If Pa(99) <> 1 Then

                    If Typ = 3 And BSp = 0 Then
                        For k = 1 To 23
                            ElPar(j, k) = 0
                        Next k
                        Pa(1) = Pa(1) - 1
                        BZo(j, 1) = 0
                        BZo(j, 2) = 0
                    End If
                End If
            End If

        Next j

#End Region
        ' ii is the number of the last selected element, or 0 if none was selected. For Typ other
        ' than 3, that is the largest j written into SZo_Block, so the next call's clearing loop
        ' reaches every slot set here.
        SZo_Block(iBlock, 0) = ii


    End Sub

End Module
