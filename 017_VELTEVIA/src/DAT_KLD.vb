' Reads the .KLS and .KLD files with the same two-pass line read on file number 1. DAT_KLS_oeffnen
' reallocates SNN and stores one value per node number. DAT_KLD_oeffnen spreads each data line
' over a range of node numbers: it writes each non-negligible component into the second layer of
' KnKLS, sets SKl and raises KnPar. DAT_KLD_oeffnen_txt returns the raw lines.
Imports AD_0.Func_2
Imports MELSADEX.Mod_1

Module DAT_KLD
    Public Sub DAT_KLD_oeffnen(ByVal NFile As String)
        Dim sa(0 To 1) As String
        Dim ZS As Long
        Dim ZS1 As Long
        Dim V1 As Long
        Dim V2 As Long
        Dim v(3) As Double
        Dim i As Long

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
        ' ZS1 keeps the line count as the denominator for the progress value.
        ZS1 = ZS
        ReDim sa(0 To ZS)
        FileOpen(1, NFile, OpenMode.Input)
        For i = 1 To ZS
            sa(i) = LineInput(1)
        Next i
        FileClose(1)
        For j = 3 To ZS
            V1 = Str2Val(Mid$(sa(j), 10, 6))
            V2 = Str2Val(Mid$(sa(j), 18, 6))
            v(1) = Str2Val(Mid$(sa(j), 26, 14))
            v(2) = Str2Val(Mid$(sa(j), 42, 14))
            v(3) = Str2Val(Mid$(sa(j), 58, 14))
            'Vorhandene Kn-Kr-U einlesen
            For i = V1 To V2
                For k = 1 To 3
                    ' Values within 1e-7 of zero count as absent and leave earlier entries
                    ' unchanged.
                    If Math.Abs(v(k)) > 0.0000001 Then
                        KnKLS(2, i, k) = v(k)
                        If Not ADFEM_Func.KnInf(i, k, 1) Then
                            ' Components 1-3 map to KnPar columns 24-26. The +10 accumulates, so
                            ' loading the same file twice adds 20 wherever KnInf returns False.
                            KnPar(i, k + 23) = KnPar(i, k + 23) + 10
                        End If
                        SKl(i) = 1
                    End If
                Next k
            Next i
            Dim a As Long = j Mod 100
            ' CBool is True for any nonzero remainder, so the progress update in the Else branch
            ' runs only on multiples of 100.
            If CBool(a) Then
            Else
                VELTEVIA.ADFEM_Progress = (j / ZS1) * 100
            End If
        Next j

    End Sub
    Public Sub DAT_KLS_oeffnen(ByVal NFile As String)
        Dim sa(0 To 1) As String
        Dim ZS As Long
        Dim NKn As Long
        Dim i As Long

        If IO.File.Exists(NFile) = False Then
            ' A missing file zeroes entries 1 to MaxElKn but keeps the array's current size,
            ' unlike the ReDim below.
            For i = 1 To MaxElKn
                SNN(i) = 0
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
        ' SNN is reallocated to cover node numbers up to 99999 (or the line count if larger),
        ' dropping earlier contents, and SNN(0) holds the line count.
        ReDim SNN(0 To Math.Max(ZS, MaxElKn))
        SNN(0) = ZS
        For i = 1 To ZS
            NKn = Str2Val(Mid$(sa(i), 1, 5))
            If NKn > 0 Then
                ' Unlike the other readers of this format, the value is stored without subtracting
                ' 2.
                SNN(NKn) = Str2Val(Mid$(sa(i), 6, 5))
            End If
        Next i
    End Sub
    Public Sub DAT_KLD_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
        ' A missing file returns with txt_line untouched, so the caller keeps whatever array it
        ' passed in.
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
