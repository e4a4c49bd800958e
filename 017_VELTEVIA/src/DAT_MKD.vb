' Reads fixed-column text files into memory. DAT_MKD_oeffnen copies four numeric fields of each
' row into MaPar, at the row number given in that row's first field. DAT_MKS_oeffnen fills SMa
' from an index/value list, and DAT_MKD_oeffnen_txt returns the raw lines. Each routine counts the
' lines in one pass, then reopens the file and reads them into a 1-based array, so file number 1
' must be free during the call.
Option Explicit On
Imports System.IO
Imports AD_0
Imports MELSADEX

Module DAT_MKD
    Sub DAT_MKD_oeffnen(ByVal DAT_Pfad As String, ByVal DAT_Name As String)
        Dim NFile As String
        Dim txt_line(1) As String
        Dim lcount, i, j As Long
        Dim iaco As Integer
        Dim info As IO.FileInfo
        NFile = DAT_Pfad & DAT_Name & ".MKD"
        info = New FileInfo(NFile)
        If info.Attributes = FileAttributes.ReadOnly Then
            info.Attributes = info.Attributes Xor FileAttributes.ReadOnly
        End If
        ' lcount starts at 1 and gains one per line, so the decrement after the loop leaves the
        ' line count: a 3-line file ends the loop at 4 and gives 3.
        lcount = 1
        FileOpen(1, NFile, OpenMode.Input)
        Do While Not EOF(1)
            LineInput(1)
            lcount = lcount + 1
        Loop
        FileClose(1)
        lcount = lcount - 1
        ReDim txt_line(lcount)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To lcount
            txt_line(i) = LineInput(1)
        Next
        FileClose(1)
        ' The first two file lines are skipped; characters 2-7 hold the MaPar row, and rows
        ' numbered 0 or less are ignored.
        For i = 3 To lcount
            iaco = CInt(Func_2.Str2Val(Mid(txt_line(i), 2, 6)))
            If iaco > 0 Then
                ' Characters 10-25, 28-38, 41-52 and 55-69 go to MaPar columns 1, 4, 7 and 8;
                ' other columns keep their values.
                MaPar(iaco, 1) = Func_2.Str2Val(Mid(txt_line(i), 10, 16))
                MaPar(iaco, 4) = Func_2.Str2Val(Mid(txt_line(i), 28, 11))
                MaPar(iaco, 7) = Func_2.Str2Val(Mid(txt_line(i), 41, 12))
                MaPar(iaco, 8) = Func_2.Str2Val(Mid(txt_line(i), 55, 15))
            End If
        Next
    End Sub
    '*********************************************************************************************
    Sub DAT_MKS_oeffnen(ByVal NFile As String)
        Dim txt_line(1) As String
        Dim lcount, i, j As Long
        Dim iaco As Long
        Dim info As IO.FileInfo
        ' A missing file zeroes SMa(1) to SMa(99) without resizing, so SMa needs at least 100
        ' slots here.
        If Not File.Exists(NFile) Then             'check if identical file allready exists
            For i = 1 To 99
                SMa(i) = 0
            Next i
            Exit Sub
        End If
        info = New FileInfo(NFile)
        If info.Attributes = FileAttributes.ReadOnly Then
            info.Attributes = info.Attributes Xor FileAttributes.ReadOnly
        End If
        lcount = 1
        FileOpen(1, NFile, OpenMode.Input)
        Do While Not EOF(1)
            LineInput(1)
            lcount = lcount + 1
        Loop
        FileClose(1)
        lcount = lcount - 1
        ReDim txt_line(lcount)
        ' SMa is resized to the line count, which drops its old values; slot 0 then holds that
        ' count, so every slot read below must not exceed the number of lines.
        ReDim SMa(lcount)

        SMa(0) = CInt(lcount)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To lcount
            txt_line(i) = LineInput(1)
        Next
        FileClose(1)
        For j = 1 To lcount
            ' Characters 1-5 give the slot and 6-10 the value, stored less 2: a value of 7 becomes
            ' 5. Slots of 0 or less are skipped.
            iaco = CLng(Func_2.Str2Val(Mid(txt_line(j), 1, 5)))
            If iaco > 0 Then SMa(iaco) = CInt(Func_2.Str2Val(Mid(txt_line(j), 6, 5)) - 2)
        Next
    End Sub
    '*********************************************************************************************
    Sub DAT_MKD_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
        Dim lcount, i, j As Long
        Dim info As IO.FileInfo
        ' A missing file leaves the caller's array as it was.
        If Not File.Exists(NFile) Then             'check if identical file allready exists
            Exit Sub
        End If
        info = New FileInfo(NFile)
        If info.Attributes = FileAttributes.ReadOnly Then
            info.Attributes = info.Attributes Xor FileAttributes.ReadOnly
        End If
        lcount = 1
        FileOpen(1, NFile, OpenMode.Input)
        Do While Not EOF(1)
            LineInput(1)
            lcount = lcount + 1
        Loop
        FileClose(1)
        lcount = lcount - 1
        ReDim txt_line(lcount)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To lcount
            txt_line(i) = LineInput(1)
        Next
        FileClose(1)
    End Sub
End Module
