' Reads the .M2S file and stores the second field minus 2 per node number in SM2, and returns the
' lines of a .M2D file unparsed. Both read the file twice on file number 1: once to count the
' lines and once to copy them.
Imports AD_0.Func_2
Imports MELSADEX.Mod_1

Module DAT_M2D
    Public Sub DAT_M2S_oeffnen(ByVal NFile As String)
        Dim sa(0 To 1) As String
        Dim ZS As Long
        Dim NKn As Long
        Dim i As Long

        If IO.File.Exists(NFile) = False Then
            ' A missing file zeroes only entries 1 to 99, so higher node numbers keep their
            ' earlier values.
            For i = 1 To 99
                SM2(i) = 0
            Next i
            Exit Sub
        End If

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
                ' With fields 12 and 5, entry 12 becomes 3; the node field must lie within the
                ' bounds of SM2.
                SM2(NKn) = Str2Val(Mid$(sa(i), 6, 5)) - 2
            End If
        Next i
    End Sub
    Public Sub DAT_M2D_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
        Dim ZS As Long
        ' A missing file returns with txt_line unchanged.
        If IO.File.Exists(NFile) = False Then
            Exit Sub
        End If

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
        ' Lines occupy indexes 1 to ZS and index 0 stays Nothing; an empty file yields a
        ' one-element array.
        ReDim txt_line(0 To ZS)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To ZS
            txt_line(i) = LineInput(1)
        Next i
        FileClose(1)
    End Sub

End Module
