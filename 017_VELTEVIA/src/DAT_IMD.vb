' Loads fixed-column text files of the .IMD family into shared arrays. Each routine clears a sole
' read-only flag, counts the lines in one pass, then reopens the file and copies the lines into a
' 1-based array before parsing columns. DAT_IMD_oeffnen stores three values per node number,
' DAT_IMS_oeffnen stores one value per node minus 2, and DAT_IMD_oeffnen_txt hands the raw lines
' back to the caller. All three use file number 1 and close it before reopening it, so none may
' run while another file is open on that number.
Imports AD_0.Func_2
Imports MELSADEX.Mod_1

Module DAT_IMD
    Public Sub DAT_IMD_oeffnen(ByVal DAT_Pfad As String, ByVal DAT_Name As String)
        Dim sa(0 To 1) As String
        Dim ZS As Long
        Dim NFile As String
        Dim NKn As Integer
        NFile = DAT_Pfad & DAT_Name & ".IMD"
        ' File-Attribut von read only auf normal aendern
        Dim fi As New IO.FileInfo(NFile)
        ' The equality test matches only when ReadOnly is the sole attribute, so a file flagged
        ' ReadOnly plus Archive keeps its flag.
        If fi.Attributes = IO.FileAttributes.ReadOnly Then fi.Attributes = fi.Attributes Xor IO.FileAttributes.ReadOnly
        ' Anzahl der Zeilen ermitteln
        ZS = 1
        FileOpen(1, NFile, OpenMode.Input)
        Do Until EOF(1)
            LineInput(1)
            ZS = ZS + 1
        Loop
        FileClose(1)
        ' ZS starts at 1 and rises once per line, so subtracting 1 leaves the exact line count; an
        ' empty file gives 0 and every later loop is skipped.
        ZS = ZS - 1
        ReDim sa(0 To ZS)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To ZS
            sa(i) = LineInput(1)
        Next i
        FileClose(1)
        For i = 3 To ZS
            NKn = Str2Val(Mid$(sa(i), 2, 6))
            If NKn > 0 Then
                ItPar(NKn, 1) = Str2Val(Mid$(sa(i), 10, 16))
                ItPar(NKn, 2) = Str2Val(Mid$(sa(i), 28, 16))
                ItPar(NKn, 3) = Str2Val(Mid$(sa(i), 46, 16))
            End If
        Next i

    End Sub
    Public Sub DAT_IMS_oeffnen(ByVal NFile As String)
        Dim sa(0 To 1) As String
        Dim ZS As Long
        Dim NKn As Long
        Dim i As Long

        If IO.File.Exists(NFile) = False Then
            ' A missing file resets entries 1 to 99999 instead of keeping values from an earlier
            ' load.
            For i = 1 To 99999
                SMi(i) = 0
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
                ' With fields 12 and 5, entry 12 becomes 3; lines whose node field is 0 are
                ' skipped.
                SMi(NKn) = Str2Val(Mid$(sa(i), 6, 5)) - 2
            End If
        Next i
    End Sub
    Public Sub DAT_IMD_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
        If IO.File.Exists(NFile) = False Then
            Exit Sub
        End If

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
