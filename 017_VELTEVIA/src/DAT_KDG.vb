' Reads the .KGS and .KGD files with the same two-pass line read on file number 1. DAT_KGS_oeffnen
' stores the second field minus 2 per node number in SKn. DAT_KGD_oeffnen writes three values per
' node into the first layer of KnKLS, counts the accepted lines and reports progress.
' DAT_KGD_oeffnen_txt returns the raw lines.
Imports AD_0.Func_2
Imports MELSADEX.Mod_1

Module DAT_KDG
    Public Sub DAT_KGD_oeffnen(ByVal NFile As String)
        Dim sa(0 To 1) As String
        Dim ZS As Long
        Dim NKn As Long

        ' File-Attribut von read only auf normal aendern
        Dim fi As New IO.FileInfo(NFile)

        If fi.Attributes = IO.FileAttributes.ReadOnly Then fi.Attributes = fi.Attributes Xor IO.FileAttributes.ReadOnly
        ' Anzahl der Zeilen ermitteln
        ZS = 1
        FileOpen(1, NFile, OpenMode.Input)
        Do Until EOF(1)
            LineInput(1)
            ZS = ZS + 1
        Loop
        FileClose(1)
        ZS = ZS - 1
        ReDim sa(0 To ZS)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To ZS
            sa(i) = LineInput(1)
        Next i
        FileClose(1)
        ' The counter at index 4 is reset before parsing and raised once per line with a positive
        ' node number, so a repeated node number is counted twice.
        Pa(4) = 0
        For i = 3 To ZS
            NKn = Str2Val(Mid$(sa(i), 2, 6))
            If NKn > 0 Then
                Pa(4) = Pa(4) + 1
                KnKLS(1, NKn, 1) = Str2Val(Mid$(sa(i), 10, 16))
                ' These columns start at 10, 31 and 52, which is 21 characters apart rather than
                ' the 18 of the .IMD layout.
                KnKLS(1, NKn, 2) = Str2Val(Mid$(sa(i), 31, 16))
                KnKLS(1, NKn, 3) = Str2Val(Mid$(sa(i), 52, 16))
            End If
            Dim a As Long = i Mod 100
            If a = 0 Then
                ' Progress is updated only on every 100th line: at i = 300 of ZS = 1200 it becomes
                ' 25. A file shorter than 100 lines never updates it here.
                VELTEVIA.ADFEM_Progress = (i / ZS) * 100
            End If

        Next i

    End Sub
    ''' <summary>
    ''' No existence check is made here, so the caller must make sure the .KGS file exists.
    ''' </summary>
    Public Sub DAT_KGS_oeffnen(ByVal NFile As String)
        Dim sa(0 To 1) As String
        Dim ZS As Long
        Dim NKn As Long

        ' File-Attribut von read only auf normal aendern
        Dim fi As New IO.FileInfo(NFile)

        If fi.Attributes = IO.FileAttributes.ReadOnly Then fi.Attributes = fi.Attributes Xor IO.FileAttributes.ReadOnly
        ' Anzahl der Zeilen ermitteln
        ZS = 1
        FileOpen(1, NFile, OpenMode.Input)
        Do Until EOF(1)
            LineInput(1)
            ZS = ZS + 1
        Loop
        FileClose(1)
        ZS = ZS - 1
        ReDim sa(0 To ZS)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To ZS
            sa(i) = LineInput(1)
        Next i
        FileClose(1)
        For i = 1 To ZS
            NKn = Str2Val(Mid$(sa(i), 1, 5))
            If NKn > 0 Then
                SKn(NKn) = Str2Val(Mid$(sa(i), 6, 5)) - 2
            End If
        Next i
    End Sub
    ''' <summary>
    ''' There is no existence check, so a missing file raises an exception when its attributes are
    ''' read.
    ''' </summary>
    Public Sub DAT_KGD_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
        Dim ZS As Long

        ' File-Attribut von read only auf normal aendern
        Dim fi As New IO.FileInfo(NFile)

        If fi.Attributes = IO.FileAttributes.ReadOnly Then fi.Attributes = fi.Attributes Xor IO.FileAttributes.ReadOnly
        ' Anzahl der Zeilen ermitteln
        ZS = 1
        FileOpen(1, NFile, OpenMode.Input)
        Do Until EOF(1)
            LineInput(1)
            ZS = ZS + 1
        Loop
        FileClose(1)
        ZS = ZS - 1
        ReDim txt_line(0 To ZS)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To ZS
            txt_line(i) = LineInput(1)
        Next i
        FileClose(1)
    End Sub

End Module
