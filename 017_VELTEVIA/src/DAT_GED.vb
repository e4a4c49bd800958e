' Reads a text file line by line into a 1-based string array, in two passes: the first counts the
' lines and the second fills an array sized to that count. DAT_GES_oeffnen then parses fixed-width
' columns of each line into the shared array SGe, while DAT_GED_oeffnen_txt hands the lines back
' to the caller. Both use file number 1, so no other file may be open on that number during the
' call. If the file does not exist, neither method changes anything.
Imports AD_0
Imports MELSADEX

Module DAT_GED

    ' Lesen einer aus GED erstellten Eingabedatei
    Sub DAT_GES_oeffnen(ByVal NFile As String)
        Dim ZNr As Long, IP As Long
        Dim txt_ges(1) As String

        Dim DFile As String = NFile
        If IO.File.Exists(NFile) Then

            'Prüfen, ob Schreibschutz aktiviert ist und ggf. deaktivieren:
            Dim FI As New System.IO.FileInfo(DFile)
            ' The attribute is cleared only when ReadOnly is the file's sole attribute, since the
            ' test compares for equality rather than masking the bit.
            If FI.Attributes = IO.FileAttributes.ReadOnly Then FI.Attributes = FI.Attributes Xor IO.FileAttributes.ReadOnly
            ZNr = 1
            FileOpen(1, DFile, OpenMode.Input)
            Do While Not EOF(1)
                LineInput(1)
                ZNr = ZNr + 1
            Loop
            FileClose(1)
            ' ZNr starts at 1 and grows once per line, so the subtraction yields the line count;
            ' for a three-line file it ends at 4 and becomes 3.
            ZNr = ZNr - 1

            ' Index 0 stays unused so that line numbers and array indexes match.
            ReDim txt_ges(ZNr)

            FileOpen(1, DFile, OpenMode.Input)
            Dim i As Long
            For i = 1 To ZNr
                txt_ges(i) = LineInput(1)
            Next
            FileClose(1)
            ' Redimensioning without Preserve discards all earlier SGe values, so elements not
            ' named in the file end as zero.
            ReDim SGe(MaxElKn)
            'SGE
            For IP = 1 To ZNr
                ' Columns 1–5 hold the element index and columns 6–10 the value, which is stored
                ' minus 2; a line "   12    5" sets SGe(12) to 3. The index must not exceed
                ' MaxElKn.
                i = CLng(Str2Val(Mid(txt_ges(IP), 1, 5)))
                If i > 0 Then SGe(i) = CInt(Str2Val(Mid(txt_ges(IP), 6, 5)) - 2)
            Next
        End If
    End Sub
    'Lesen einer aus GED erstellten Eingabedatei
    Sub DAT_GED_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
        Dim ZNr As Long
        Dim DFile As String = NFile
        If IO.File.Exists(NFile) Then

            'Prüfen, ob Schreibschutz aktiviert ist und ggf. deaktivieren:
            Dim FI As New System.IO.FileInfo(DFile)
            If FI.Attributes = IO.FileAttributes.ReadOnly Then FI.Attributes = FI.Attributes Xor IO.FileAttributes.ReadOnly
            ZNr = 1
            FileOpen(1, DFile, OpenMode.Input)
            Do While Not EOF(1)
                LineInput(1)
                ZNr = ZNr + 1
            Loop
            FileClose(1)
            ZNr = ZNr - 1

            ' The caller's array is replaced, so every earlier content is lost.
            ReDim txt_line(ZNr)

            FileOpen(1, DFile, OpenMode.Input)
            Dim i As Long
            For i = 1 To ZNr
                txt_line(i) = LineInput(1)
            Next
            FileClose(1)
        End If
    End Sub



End Module
