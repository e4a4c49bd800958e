' Writes the block data held in shared arrays and counters to a fixed-column text file (DFile),
' fills a line index written to SFile when Pa(73) is 1, and then clears that shared state. FOpen
' runs first and supplies the two header lines. Sections A, B, L, C, D, E, F and G follow in turn.
' Each section is a type-1 header record plus type-2 entry records and, for C to G, type-3 entry
' records for each qualifying index. Every record is an 82-space buffer filled field by field
' through str_replace, cut to 80 characters and ended with CRLF, and M keeps the data lines and
' index lines aligned.
Imports System.IO
Imports MELSADEX
Imports ADFEM_Func1.Block_Z
Imports ADFEM_Func

Module DAT_GEN_GED
    ''' <summary>
    ''' Must run after the shared B… arrays and counters have been filled. It reads them, writes
    ''' both files and then resets them. A second call without refilling therefore writes only the
    ''' eight header records, with BSka and the B to G header counters at zero.
    ''' </summary>
    Public Sub DAT_GED_speichern(Typ As Integer, BSp As Integer)
        ' Output lines in file order. Slots 1 and 2 hold the FOpen header text, and record M lives
        ' at M + 2. At most 8 headers + 50 + 150 + 150 + 10 × 156 = 1918 records are possible, so
        ' the highest slot used is 1920.
        Dim DTxt(99999) As String
        Dim SZ(99999) As Integer
        ' Index lines, one per record M, each holding M and its data-file line M + 2. Slots are
        ' only assigned when Pa(73) is 1, yet the final write loop prints slots 1 to M either way.
        Dim SZ1(99999) As String
        ' Scratch for the two numbers of an index line: slot 1 is the record number and slot 2 is
        ' its line in DFile.
        Dim SZ2(2) As String
        ' Text of the 12 fields of the record being built. The ReDim before each record empties
        ' all slots, so no value carries over from the previous record.
        Dim TTxt(99999) As String
        Dim L, M, I, Block As Integer
        Dim XX10, XX11, XX12, XP As String

        XX10 = ""
        XX11 = ""
        XX12 = ""
        ' L starts at 0, so any nonzero value seen after the call was set by FOpen.
        L = 0
        FOpen(DFile, 29, 255, 99999, SFile, XX10, XX11, XX12, SZ, L)
        ' A nonzero L removes both files before they are rewritten; the FileOpen calls at the end
        ' create them again.
        If L <> 0 Then
            IO.File.Delete(DFile)
            IO.File.Delete(SFile)
        End If
        DTxt(1) = XX11
        DTxt(2) = XX12
        ' M counts records built so far. It starts at 0 and becomes 1 for the A header, so record
        ' M always sits at DTxt(M + 2) and its index line reads M and M + 2.
        M = 0
        M = M + 1
        ' ReDim empties TTxt; only indices 1 to 12 are used, and slot 0 stays empty.
        ReDim TTxt(12)
        ' The buffer is 82 spaces, wider than the 80 characters kept, so every field up to the
        ' closing bar in column 79 lands inside existing text before the cut.
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        ' Type 1 marks a section header. Both index fields are 0 because a header belongs to no
        ' single entry.
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        TTxt(4) = "A"
        ' The A header carries the three BSka values and iForm in the four 5-column integer
        ' fields.
        TTxt(5) = CStr(BSka(1))
        TTxt(6) = CStr(BSka(2))
        TTxt(7) = CStr(BSka(3))
        TTxt(8) = CStr(iForm)
        ' Pa(81) goes into the first 8-column real field as plain CStr text, without the fixed
        ' four decimals that entry records use.
        TTxt(9) = CStr(Pa(81))
        ' The remaining three real fields of every header are CStr(0.0), which gives the text 0.
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        ' Column layout shared by every record: bars at 1, 11, 15, 41 and 79; type code at 3;
        ' index twice at 4-6 and 7-9; section letter at 13; integers at 17-21, 23-27, 29-33 and
        ' 35-39; reals at 43-50, 52-59, 61-68 and 70-77. Each str_replace call is given the start
        ' and end column of its field.
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        ' Keeps columns 1 to 80, dropping the two spare spaces, and appends CRLF. The final write
        ' uses Print, which adds no line end of its own, so this CRLF is the line terminator.
        XP = Mid(XP, 1, 80) + vbCrLf
        ' Stored two slots past M because slots 1 and 2 hold the FOpen header.
        DTxt(M + 2) = XP
        ' Pa(73) = 1 turns on the index entry for this record; otherwise SZ1(M) is left
        ' unassigned.
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            ' Eleven spaces: the record number goes in columns 1-4 and the data-file line in 6-10.
            ' For the A header M = 1, which gives 1 and 3.
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            ' CRLF here as well, because the index file is also written with Print.
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' A entries cover indices 1 to 50 of BMat and BPar, matching the bound of 50 they are
        ' re-dimensioned to at the end.
        For I = 1 To 50
            ' An index qualifies when BMat is positive or BPar differs from zero in either
            ' direction. An index with BMat 0 and BPar -2.5 is still written, while one with BMat
            ' -1 and BPar 0 is skipped.
            If BMat(I) > 0 Or Math.Abs(BPar(I)) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                ' M rises before the record is stored, so entries number on directly from the
                ' header. With only BMat(1) and BMat(4) set, the A header is record 1 and the two
                ' entries are records 2 and 3, at DTxt(4) and DTxt(5).
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "A"
                ' Only the first integer field and the first real field carry data in an A entry;
                ' the rest are filled with zeros.
                TTxt(5) = CStr(BMat(I))
                TTxt(6) = CStr(0)
                TTxt(7) = CStr(0)
                TTxt(8) = CStr(0)
                ' Format n4 gives four decimals with culture-dependent separators. Under an
                ' English culture, 2.5 becomes 2.5000 and 1234.5 becomes 1,234.5000.
                TTxt(9) = BPar(I).ToString("n4")
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' B header. M continues from the last A record, so the header's line in DFile shifts with
        ' the number of A entries written.
        M = M + 1
        ReDim TTxt(12)
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        ' The section letter in column 13 is shared by a section's header and all its entries;
        ' that letter, not the line position, marks which section a line belongs to.
        TTxt(4) = "B"
        ' BAnz and BAuf fill the first two integer fields, and the other six fields are zero.
        TTxt(5) = CStr(BAnz)
        TTxt(6) = CStr(BAuf)
        TTxt(7) = CStr(0)
        TTxt(8) = CStr(0)
        TTxt(9) = CStr(0.0)
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        XP = Mid(XP, 1, 80) + vbCrLf
        DTxt(M + 2) = XP
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' B entries cover indices 1 to 150 of BFei. Only positive values qualify, so zero and
        ' negative entries leave no record.
        For I = 1 To 150
            If BFei(I) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "B"
                ' The BFei value itself is the only data field of a B entry.
                TTxt(5) = CStr(BFei(I))
                TTxt(6) = CStr(0)
                TTxt(7) = CStr(0)
                TTxt(8) = CStr(0)
                TTxt(9) = CStr(0.0)
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' L header. Here M is incremented after the buffer is cleared rather than before, which
        ' changes nothing because the buffer does not depend on M.
        ReDim TTxt(12)
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        M = M + 1
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        TTxt(4) = "L"
        ' BAnzE is the only value in the L header.
        TTxt(5) = CStr(BAnzE)
        TTxt(6) = CStr(0)
        TTxt(7) = CStr(0)
        TTxt(8) = CStr(0)
        TTxt(9) = CStr(0.0)
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        XP = Mid(XP, 1, 80) + vbCrLf
        DTxt(M + 2) = XP
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' L entries mirror the B entries, using BLoe over indices 1 to 150 with the same
        ' positive-only test.
        For I = 1 To 150
            If BLoe(I) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "L"
                TTxt(5) = CStr(BLoe(I))
                TTxt(6) = CStr(0)
                TTxt(7) = CStr(0)
                TTxt(8) = CStr(0)
                TTxt(9) = CStr(0.0)
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' C header, the first of five sections (C to G) with the same shape: a header with four
        ' counters, then type-2 and type-3 entries over indices 1 to 156.
        ReDim TTxt(12)
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        M = M + 1
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        TTxt(4) = "C"
        ' BL1, BL2, BL3 and BL5 fill the four integer fields. BL4 is not written, but it is
        ' cleared with the others at the end.
        TTxt(5) = CStr(BL1)
        TTxt(6) = CStr(BL2)
        TTxt(7) = CStr(BL3)
        TTxt(8) = CStr(BL5)
        TTxt(9) = CStr(0.0)
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        XP = Mid(XP, 1, 80) + vbCrLf
        DTxt(M + 2) = XP
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' C type-2 entries pair the three integer columns of BLE with the three real columns of
        ' BLL for each index from 1 to 156.
        For I = 1 To 156
            ' The record is written if any BLE column is positive or any BLL column is nonzero. An
            ' index with only BLE(I, 2) = 4 set still produces a full record, with zeros
            ' elsewhere.
            If BLE(I, 1) > 0 Or BLE(I, 2) > 0 Or BLE(I, 3) > 0 Or Math.Abs(BLL(I, 1)) > 0 Or Math.Abs(BLL(I, 2)) > 0 Or Math.Abs(BLL(I, 3)) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "C"
                TTxt(5) = CStr(BLE(I, 1))
                TTxt(6) = CStr(BLE(I, 2))
                TTxt(7) = CStr(BLE(I, 3))
                TTxt(8) = CStr(0)
                ' The three BLL values use the n4 format; the fourth real field stays 0.
                TTxt(9) = BLL(I, 1).ToString("n4")
                TTxt(10) = BLL(I, 2).ToString("n4")
                TTxt(11) = BLL(I, 3).ToString("n4")
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' Type-3 C entries come after every type-2 C entry, so for one index its BLZ record does
        ' not directly follow its BLE/BLL record. Matching the two requires the index fields, not
        ' the line order.
        For I = 1 To 156
            ' Only positive BLZ columns qualify. Type-3 records carry integers only, and all four
            ' real fields are zero.
            If BLZ(I, 1) > 0 Or BLZ(I, 2) > 0 Or BLZ(I, 3) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                ' Type code 3 distinguishes these records from the type-2 records that share the
                ' same section letter.
                TTxt(1) = CStr((3))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "C"
                TTxt(5) = CStr(BLZ(I, 1))
                TTxt(6) = CStr(BLZ(I, 2))
                TTxt(7) = CStr(BLZ(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = CStr(0.0)
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' D header with BV1, BV2, BV3 and BV5, laid out like the C header.
        ReDim TTxt(12)
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        M = M + 1
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        TTxt(4) = "D"
        TTxt(5) = CStr(BV1)
        TTxt(6) = CStr(BV2)
        TTxt(7) = CStr(BV3)
        TTxt(8) = CStr(BV5)
        TTxt(9) = CStr(0.0)
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        XP = Mid(XP, 1, 80) + vbCrLf
        DTxt(M + 2) = XP
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' D type-2 entries from BVE and BVL, with the same test and layout as the C ones.
        For I = 1 To 156
            If BVE(I, 1) > 0 Or BVE(I, 2) > 0 Or BVE(I, 3) > 0 Or Math.Abs(BVL(I, 1)) > 0 Or Math.Abs(BVL(I, 2)) > 0 Or Math.Abs(BVL(I, 3)) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "D"
                TTxt(5) = CStr(BVE(I, 1))
                TTxt(6) = CStr(BVE(I, 2))
                TTxt(7) = CStr(BVE(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = BVL(I, 1).ToString("n4")
                TTxt(10) = BVL(I, 2).ToString("n4")
                TTxt(11) = BVL(I, 3).ToString("n4")
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' D type-3 entries from BVZ, again placed after all D type-2 records.
        For I = 1 To 156
            If BVZ(I, 1) > 0 Or BVZ(I, 2) > 0 Or BVZ(I, 3) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((3))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "D"
                TTxt(5) = CStr(BVZ(I, 1))
                TTxt(6) = CStr(BVZ(I, 2))
                TTxt(7) = CStr(BVZ(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = CStr(0.0)
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' E header from BF1, BF2, BF3 and BF5.
        ReDim TTxt(12)
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        M = M + 1
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        TTxt(4) = "E"
        TTxt(5) = CStr(BF1)
        TTxt(6) = CStr(BF2)
        TTxt(7) = CStr(BF3)
        TTxt(8) = CStr(BF5)
        TTxt(9) = CStr(0.0)
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        XP = Mid(XP, 1, 80) + vbCrLf
        DTxt(M + 2) = XP
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' E type-2 entries from BFE and BFL; the three BFL reals go to columns 43-68 in n4 format.
        For I = 1 To 156
            If BFE(I, 1) > 0 Or BFE(I, 2) > 0 Or BFE(I, 3) > 0 Or Math.Abs(BFL(I, 1)) > 0 Or Math.Abs(BFL(I, 2)) > 0 Or Math.Abs(BFL(I, 3)) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "E"
                TTxt(5) = CStr(BFE(I, 1))
                TTxt(6) = CStr(BFE(I, 2))
                TTxt(7) = CStr(BFE(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = BFL(I, 1).ToString("n4")
                TTxt(10) = BFL(I, 2).ToString("n4")
                TTxt(11) = BFL(I, 3).ToString("n4")
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' E type-3 entries from BFZ, positive columns only.
        For I = 1 To 156
            If BFZ(I, 1) > 0 Or BFZ(I, 2) > 0 Or BFZ(I, 3) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((3))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "E"
                TTxt(5) = CStr(BFZ(I, 1))
                TTxt(6) = CStr(BFZ(I, 2))
                TTxt(7) = CStr(BFZ(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = CStr(0.0)
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' F header from BT1, BT2, BT3 and BT5.
        ReDim TTxt(12)
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        M = M + 1
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        TTxt(4) = "F"
        TTxt(5) = CStr(BT1)
        TTxt(6) = CStr(BT2)
        TTxt(7) = CStr(BT3)
        TTxt(8) = CStr(BT5)
        TTxt(9) = CStr(0.0)
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        XP = Mid(XP, 1, 80) + vbCrLf
        DTxt(M + 2) = XP
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' F type-2 entries from BTE and BTL.
        For I = 1 To 156
            If BTE(I, 1) > 0 Or BTE(I, 2) > 0 Or BTE(I, 3) > 0 Or Math.Abs(BTL(I, 1)) > 0 Or Math.Abs(BTL(I, 2)) > 0 Or Math.Abs(BTL(I, 3)) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "F"
                TTxt(5) = CStr(BTE(I, 1))
                TTxt(6) = CStr(BTE(I, 2))
                TTxt(7) = CStr(BTE(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = BTL(I, 1).ToString("n4")
                TTxt(10) = BTL(I, 2).ToString("n4")
                TTxt(11) = BTL(I, 3).ToString("n4")
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' F type-3 entries from BTZ.
        For I = 1 To 156
            If BTZ(I, 1) > 0 Or BTZ(I, 2) > 0 Or BTZ(I, 3) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((3))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "F"
                TTxt(5) = CStr(BTZ(I, 1))
                TTxt(6) = CStr(BTZ(I, 2))
                TTxt(7) = CStr(BTZ(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = CStr(0.0)
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' G header from BW1, BW2, BW3 and BW5. G is the last section, so its records end the file.
        ReDim TTxt(12)
        XP = ""
        For I = 1 To 82
            XP = XP + " "
        Next I
        M = M + 1
        TTxt(1) = CStr((1))
        TTxt(2) = CStr((0))
        TTxt(3) = CStr((0))
        TTxt(4) = "G"
        TTxt(5) = CStr(BW1)
        TTxt(6) = CStr(BW2)
        TTxt(7) = CStr(BW3)
        TTxt(8) = CStr(BW5)
        TTxt(9) = CStr(0.0)
        TTxt(10) = CStr(0.0)
        TTxt(11) = CStr(0.0)
        TTxt(12) = CStr(0.0)
        XP = str_replace(XP, 1, 1, "|")
        XP = str_replace(XP, 3, 3, TTxt(1))
        XP = str_replace(XP, 4, 6, TTxt(2))
        XP = str_replace(XP, 7, 9, TTxt(3))
        XP = str_replace(XP, 11, 11, "|")
        XP = str_replace(XP, 13, 13, TTxt(4))
        XP = str_replace(XP, 15, 15, "|")
        XP = str_replace(XP, 17, 21, TTxt(5))
        XP = str_replace(XP, 23, 27, TTxt(6))
        XP = str_replace(XP, 29, 33, TTxt(7))
        XP = str_replace(XP, 35, 39, TTxt(8))
        XP = str_replace(XP, 41, 41, "|")
        XP = str_replace(XP, 43, 50, TTxt(9))
        XP = str_replace(XP, 52, 59, TTxt(10))
        XP = str_replace(XP, 61, 68, TTxt(11))
        XP = str_replace(XP, 70, 77, TTxt(12))
        XP = str_replace(XP, 79, 79, "|")
        XP = Mid(XP, 1, 80) + vbCrLf
        DTxt(M + 2) = XP
        If Pa(73) = 1 Then
            SZ2(1) = CStr(M)
            SZ2(2) = CStr(M + 2)
            SZ1(M) = "           "
            SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
            SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
            SZ1(M) = SZ1(M) + vbCrLf
        End If
        ' G type-2 entries from BWE and BWL.
        For I = 1 To 156
            If BWE(I, 1) > 0 Or BWE(I, 2) > 0 Or BWE(I, 3) > 0 Or Math.Abs(BWL(I, 1)) > 0 Or Math.Abs(BWL(I, 2)) > 0 Or Math.Abs(BWL(I, 3)) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((2))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "G"
                TTxt(5) = CStr(BWE(I, 1))
                TTxt(6) = CStr(BWE(I, 2))
                TTxt(7) = CStr(BWE(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = BWL(I, 1).ToString("n4")
                TTxt(10) = BWL(I, 2).ToString("n4")
                TTxt(11) = BWL(I, 3).ToString("n4")
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' G type-3 entries from BWZ. If every slot of every section qualifies, M ends at 1918
        ' after this loop.
        For I = 1 To 156
            If BWZ(I, 1) > 0 Or BWZ(I, 2) > 0 Or BWZ(I, 3) > 0 Then
                ReDim TTxt(12)
                XP = ""
                For Block = 1 To 82
                    XP = XP + " "
                Next Block
                M = M + 1
                TTxt(1) = CStr((3))
                TTxt(2) = CStr(I)
                TTxt(3) = CStr(I)
                TTxt(4) = "G"
                TTxt(5) = CStr(BWZ(I, 1))
                TTxt(6) = CStr(BWZ(I, 2))
                TTxt(7) = CStr(BWZ(I, 3))
                TTxt(8) = CStr(0)
                TTxt(9) = CStr(0.0)
                TTxt(10) = CStr(0.0)
                TTxt(11) = CStr(0.0)
                TTxt(12) = CStr(0.0)
                XP = str_replace(XP, 1, 1, "|")
                XP = str_replace(XP, 3, 3, TTxt(1))
                XP = str_replace(XP, 4, 6, TTxt(2))
                XP = str_replace(XP, 7, 9, TTxt(3))
                XP = str_replace(XP, 11, 11, "|")
                XP = str_replace(XP, 13, 13, TTxt(4))
                XP = str_replace(XP, 15, 15, "|")
                XP = str_replace(XP, 17, 21, TTxt(5))
                XP = str_replace(XP, 23, 27, TTxt(6))
                XP = str_replace(XP, 29, 33, TTxt(7))
                XP = str_replace(XP, 35, 39, TTxt(8))
                XP = str_replace(XP, 41, 41, "|")
                XP = str_replace(XP, 43, 50, TTxt(9))
                XP = str_replace(XP, 52, 59, TTxt(10))
                XP = str_replace(XP, 61, 68, TTxt(11))
                XP = str_replace(XP, 70, 77, TTxt(12))
                XP = str_replace(XP, 79, 79, "|")
                XP = Mid(XP, 1, 80) + vbCrLf
                DTxt(M + 2) = XP
                If Pa(73) = 1 Then
                    SZ2(1) = CStr(M)
                    SZ2(2) = CStr(M + 2)
                    SZ1(M) = "           "
                    SZ1(M) = str_replace(SZ1(M), 1, 4, SZ2(1))
                    SZ1(M) = str_replace(SZ1(M), 6, 10, SZ2(2))
                    SZ1(M) = SZ1(M) + vbCrLf
                End If
            End If
        Next I
        ' M counts every record built, headers included. DFile gets M + 2 lines (two header lines
        ' plus the records) and SFile gets M lines.
        If M > 0 Then
            ' OpenMode.Output creates the file or truncates an existing one. File number 1 must
            ' not already be open, or FileOpen raises an error.
            FileOpen(1, DFile, OpenMode.Output)
            For I = 1 To M + 2
                ' Each DTxt line already ends in CRLF and Print adds none, so the file gets
                ' exactly one line per slot.
                Print(1, DTxt(I))
            Next I
            FileClose(1)
            ' The index file is rewritten the same way, through file number 1 once DFile has been
            ' closed.
            FileOpen(1, SFile, OpenMode.Output)
            For I = 1 To M
                ' Index lines exist for records 1 to M only; the two header lines of DFile have no
                ' index entry, which is why each entry stores M + 2.
                Print(1, SZ1(I))
            Next I
            FileClose(1)
        Else
            If (File.Exists(DFile)) Then
                File.Delete(DFile)
            End If
            If (File.Exists(SFile)) Then
                File.Delete(SFile)
            End If
        End If
        ' Resets the shared block state for the next run. ReDim without Preserve discards the old
        ' contents, and the new bounds (50, 3, 150) match the ranges the loops above read.
        ReDim BPar(50), BMat(50), BSka(3), BFei(150), BLoe(150)
        ' BAuf, BAnz and BAnzE, which fed the B and L headers, go back to 0.
        BAuf = 0
        BAnz = 0
        BAnzE = 0
        ' Each of the C to G groups is cleared the same way: three arrays with indices 0 to 156 by
        ' 0 to 3, then five counters set to 0.
        ReDim BLL(156, 3), BLE(156, 3), BLZ(156, 3)
        BL1 = 0
        BL2 = 0
        BL3 = 0
        BL4 = 0
        BL5 = 0
        ReDim BVL(156, 3), BVE(156, 3), BVZ(156, 3)
        BV1 = 0
        BV2 = 0
        BV3 = 0
        BV4 = 0
        BV5 = 0
        ReDim BFL(156, 3), BFE(156, 3), BFZ(156, 3)
        BF1 = 0
        BF2 = 0
        BF3 = 0
        BF4 = 0
        BF5 = 0
        ReDim BTL(156, 3), BTE(156, 3), BTZ(156, 3)
        BT1 = 0
        BT2 = 0
        BT3 = 0
        BT4 = 0
        BT5 = 0
        ReDim BWL(156, 3), BWE(156, 3), BWZ(156, 3)
        BW1 = 0
        BW2 = 0
        BW3 = 0
        BW4 = 0
        BW5 = 0

    End Sub

End Module
