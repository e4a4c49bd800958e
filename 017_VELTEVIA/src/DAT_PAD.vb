' Loads settings from fixed-column text files into shared arrays. DAT_PAD_oeffnen fills Pa from
' two columns of fifty lines and derives ndofn, nknot and ndime from Pa(81). DAT_PAS_oeffnen fills
' SPa from an index/value list, and DAT_PAD_oeffnen_txt returns the raw lines. All three use the
' same two-pass read through file number 1 into a 1-based array.
Option Explicit On
Imports System.IO
Imports AD_0
Imports MELSADEX

Module DAT_PAD
    Sub DAT_PAD_oeffnen(ByVal NFile As String)
        Dim txt_line(1) As String
        Dim lcount, i, j As Long
        Dim Pa_Ref As Integer
        Dim info As IO.FileInfo
        If Not File.Exists(NFile) Then             'check if identical file allready exists
            Exit Sub
        End If
        info = New FileInfo(NFile)
        ' The attribute is cleared only when ReadOnly is the single flag set; Xor then turns that
        ' flag off.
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
        Pa_Ref = Pa(99)
        '*** readtext
        For i = 1 To 50
            Pa(1 + (i - 1) * 2) = CInt(Func_2.Str2Val(Mid(txt_line(i + 2), 32, 7)))
            Pa(2 + (i - 1) * 2) = CInt(Func_2.Str2Val(Mid(txt_line(i + 2), 72, 7)))
        Next
        Pa(99) = Pa_Ref
        ' Pa(1) and Pa(4) are zeroed after reading. DAT_SAVE_SP, DAT_SAVE_DE and DAT_SAVE_KV loop
        ' up to these slots, so they write no records until the slots are raised again.
        Pa(1) = 0
        Pa(4) = 0
        Pa(61) = 0
        ' A zero in Pa(85) is replaced by 1.
        If Pa(85) = 0 Then Pa(85) = 1
        ' Pa(81) picks the layout by its tens. Values 0-9 give 3, 8 and 3 for ndofn, nknot and
        ' ndime; 10-39 give 2, 4 and 2; 40-49 give 1, 2 and 1. Any other value leaves all three
        ' unchanged.
        For i = 0 To 9
            If Pa(81) = i Then
                ndofn = 3
                nknot = 8
                ndime = 3
            End If
        Next
        For i = 10 To 19
            If Pa(81) = i Then
                ndofn = 2
                nknot = 4
                ndime = 2
            End If
        Next
        For i = 20 To 29
            If Pa(81) = i Then
                ndofn = 2
                nknot = 4
                ndime = 2
            End If
        Next
        ' This runs after the 20-29 block, and the 30-39 block does not match 21. So Pa(81) = 21
        ' ends with ndofn 4 while keeping nknot 4 and ndime 2.
        If Pa(81) = 21 Then ndofn = 4
        For i = 30 To 39
            If Pa(81) = i Then
                ndofn = 2
                nknot = 4
                ndime = 2
            End If
        Next
        For i = 40 To 49
            If Pa(81) = i Then
                ndofn = 1
                nknot = 2
                ndime = 1
            End If
        Next
    End Sub
    '******************************************************************************************
    '******************************************************************************************
    Sub DAT_PAS_oeffnen(ByVal NFile As String)
        Dim txt_line(1) As String
        Dim lcount, i, j As Long
        Dim Sa As Long
        Dim info As IO.FileInfo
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
        For j = 1 To lcount
            ' Characters 1-2 give the SPa slot and 6-7 its value, and slots of 0 or less are
            ' skipped. SPa is not resized here, so each slot must fit its current bounds.
            Sa = CLng(Func_2.Str2Val(Mid(txt_line(j), 1, 2)))
            If Sa > 0 Then SPa(Sa) = CInt(Func_2.Str2Val(Mid(txt_line(j), 6, 2)))
        Next
    End Sub
    '******************************************************************************************
    Sub DAT_PAD_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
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
