' Reads fixed-column text files into shared module-level arrays. Each reader counts the lines in a
' first pass, sizes a 1-based array to fit, then reopens the file and reads the lines again,
' always through file number 1. DAT_VGD_oeffnen spreads values given per node range over KnKLS,
' KnPar and SKv. DAT_VGS_oeffnen fills SNN with values stored minus 2, which DAT_ZuD_oeffnen turns
' back into line indexes. DAT_VGD_oeffnen_txt only hands back the raw lines.
Option Strict Off
Option Explicit On
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports MELSADEX.Mod_1
Module DAT_VGD

    ' ************************************************************************
    ' ADFEM: Datei VGD.DAT: Daten der Tetraederknoten oeffnen
    ' ************************************************************************
    Public Sub DAT_VGD_oeffnen(NFile As String)
        Dim i As Long, Kno As Long, kn As Long, LiNum As Long, Prozz As Long, Divi As Long
        Dim NoPar As Integer
        Dim inPa(3) As String
        Dim Line() As String
        Dim Dateiname As String
        Dim RePar As Long, ReNr As Integer, MaPar As Integer, StP As Integer
        Dim objectCopy As System.IO.FileInfo

        ReDim Line(1)
        Dateiname = NFile
        objectCopy = New System.IO.FileInfo(Dateiname)
        ' The read-only flag is cleared only when it is the file's sole attribute, because the
        ' test compares the whole attribute value rather than one flag.
        If objectCopy.Attributes = IO.FileAttributes.ReadOnly Then objectCopy.Attributes = objectCopy.Attributes Xor IO.FileAttributes.ReadOnly
        LiNum = 1
        FileOpen(1, Dateiname, OpenMode.Input)
        ' The first pass only counts lines so Line can be sized exactly; LiNum starts at 1 and is
        ' lowered by 1 afterwards, so an empty file gives 0.
        Do Until EOF(1)
            LineInput(1)
            LiNum = LiNum + 1
        Loop
        FileClose(1)
        LiNum = LiNum - 1
        Prozz = LiNum
        ReDim Line(LiNum)
        'Line() einlesen:
        FileOpen(1, Dateiname, OpenMode.Input)
        For i = 1 To LiNum
            Line(i) = LineInput(1)
        Next
        FileClose(1)
        ' The first two lines are skipped. Each later line gives a node range from two 6-character
        ' fields at columns 10 and 18, and three 13-character values at columns 27, 43 and 59.
        For i = 3 To LiNum
            kn = Str2Val(Mid(Line(i), 10, 6))
            Kno = Str2Val(Mid(Line(i), 18, 6))
            inPa(1) = Mid(Line(i), 27, 13)
            inPa(2) = Mid(Line(i), 43, 13)
            inPa(3) = Mid(Line(i), 59, 13)
            StP = 1
            ' Every node from kn through Kno gets the same three values; if kn is greater than Kno
            ' the range is empty and the line has no effect. Nothing is stored unless Pa(73) is 1.
            For RePar = kn To Kno
                If Pa(73) = 1 Then
                    'Randbedingungen:
                    For MaPar = 1 To 3
                        NoPar = MaPar
                        ' StP never changes, so ReNr is always 3 and the slot written and the
                        ' KnInf index are always 3 and 2.
                        ReNr = StP + 2
                        ' A field of 13 blanks means no value for that component, yet SKv is still
                        ' set for the node. Each non-blank value lowers KnPar(node, component +
                        ' 23) by 2 unless KnInf is set, so a node listed on two lines is lowered
                        ' twice.
                        If inPa(MaPar) <> "             " Then
                            KnKLS(ReNr, RePar, NoPar) = Str2Val(inPa(MaPar))
                            If KnInf(RePar, NoPar, ReNr - 1) = False Then KnPar(RePar, NoPar + 23) = KnPar(RePar, NoPar + 23) - (ReNr - 1)
                        End If
                        SKv(RePar) = 1
                    Next
                End If
            Next
            Math.DivRem(i, 100, Divi)
            If Divi = 0 Then ADFEM_Progress = CInt((i / LiNum) * 100)
        Next

    End Sub

    ' ************************************************************************
    ' ADFEM: Datei VGS.DAT: Daten der Tetraederknoten oeffnen
    ' ************************************************************************
    Public Sub DAT_VGS_oeffnen(NFile As String)
        Dim i As Long, kn As Long, LiNum As Long
        Dim Line(1) As String
        Dim Dateiname As String
        Dim objectCopy As System.IO.FileInfo

        ' A missing file zeroes SNN(1..99999), growing SNN to span that range first if needed.
        If Not System.IO.File.Exists(NFile) Then
            If SNN Is Nothing OrElse UBound(SNN) < MaxElKn Then ReDim Preserve SNN(MaxElKn)
            For i = 1 To MaxElKn
                SNN(i) = 0
            Next
            Exit Sub
        End If
        Dateiname = NFile
        objectCopy = New System.IO.FileInfo(Dateiname)
        If objectCopy.Attributes = IO.FileAttributes.ReadOnly Then objectCopy.Attributes = objectCopy.Attributes Xor IO.FileAttributes.ReadOnly
        LiNum = 1
        FileOpen(1, Dateiname, OpenMode.Input)
        Do Until EOF(1)
            LineInput(1)
            LiNum = LiNum + 1
        Loop
        FileClose(1)
        LiNum = LiNum - 1
        ' ReDim drops all earlier entries and covers node numbers up to 99999 (or the line count if
        ' larger); SNN(0) holds the line count.
        ReDim SNN(Math.Max(LiNum, MaxElKn))
        SNN(0) = LiNum
        ReDim Line(LiNum)
        'Line() einlesen:
        FileOpen(1, Dateiname, OpenMode.Input)
        For i = 1 To LiNum
            Line(i) = LineInput(1)
        Next
        FileClose(1)
        ' Characters 1 to 5 hold the node number and characters 6 to 10 its value; a line whose
        ' node number gives 0 or less is skipped.
        For i = 1 To LiNum
            kn = Str2Val(Mid(Line(i), 1, 5))
            ' The value is stored minus 2, so 0 means no entry and readers add 2 back, e.g. 7 is
            ' stored as 5.
            If kn > 0 Then SNN(kn) = Str2Val(Mid(Line(i), 6, 5)) - 2
        Next

    End Sub
    ''' <summary>
    ''' Returns the raw lines in txt_line(1..n) with index 0 unset, replacing the caller's array; a
    ''' missing file returns at once and leaves txt_line unchanged.
    ''' </summary>
    Public Sub DAT_VGD_oeffnen_txt(NFile As String, ByRef txt_line As String())
        If Not System.IO.File.Exists(NFile) Then Exit Sub
        Dim i As Long, LiNum As Long
      
        Dim Dateiname As String
        Dim objectCopy As System.IO.FileInfo
        Dateiname = NFile
        objectCopy = New System.IO.FileInfo(Dateiname)
        If objectCopy.Attributes = IO.FileAttributes.ReadOnly Then objectCopy.Attributes = objectCopy.Attributes Xor IO.FileAttributes.ReadOnly
        LiNum = 1
        FileOpen(1, Dateiname, OpenMode.Input)
        Do Until EOF(1)
            LineInput(1)
            LiNum = LiNum + 1
        Loop
        FileClose(1)
        LiNum = LiNum - 1
        ReDim txt_line(LiNum)
        'Line() einlesen:
        FileOpen(1, Dateiname, OpenMode.Input)
        For i = 1 To LiNum
            txt_line(i) = LineInput(1)
        Next
        FileClose(1)
    End Sub
End Module
