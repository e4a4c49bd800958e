' Builds element-to-node links. For each element it finds the element's line through SNN, copies
' up to twelve further fields into ElPar, and records the element in the KnPar row of every
' positive entry in ElPar columns 4 to 23. ElPar columns 1 and 2 (from DAT_ZOD_oeffnen) and SNN
' (from DAT_ZuS_oeffnen or DAT_VGS_oeffnen) must be loaded first. KnPar column 16 is only added
' to, so it must hold the starting counts. As in the other readers, lines are counted first, then
' read into a 1-based array through file number 1.
Option Strict Off
Option Explicit On
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports MELSADEX.Mod_1
Module DAT_ZuD

    ' ************************************************************************
    ' ADFEM: Datei ZUD.DAT: Daten der Tetraederknoten oeffnen
    ' ************************************************************************
    Public Sub DAT_ZuD_oeffnen(NFile As String)
        Dim i As Long, LiNum As Long, Prozz As Long
        Dim Line(1) As String
        Dim Dateiname As String
        Dim kn As Long, Divi As Long
        Dim iKn As Integer, iEle As Integer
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
        Prozz = LiNum
        ReDim Line(LiNum)
        'Line() einlesen:
        FileOpen(1, Dateiname, OpenMode.Input)
        For i = 1 To LiNum
            Line(i) = LineInput(1)
        Next
        FileClose(1)
        ' From here LiNum is reused as a node's new element count.
        LiNum = 0
        For iEle = 1 To MaxElKn
            i = SNN(ElPar(iEle, 2)) + 2
            If i > 2 Then
                'Element Nr.:
                ElPar(iEle, 12) = Str2Val(Mid(Line(i), 15, 6))
                ElPar(iEle, 13) = Str2Val(Mid(Line(i), 21, 6))
                ElPar(iEle, 14) = Str2Val(Mid(Line(i), 27, 6))
                ElPar(iEle, 15) = Str2Val(Mid(Line(i), 33, 6))
                ElPar(iEle, 16) = Str2Val(Mid(Line(i), 39, 6))
                ElPar(iEle, 17) = Str2Val(Mid(Line(i), 45, 6))
                ElPar(iEle, 18) = Str2Val(Mid(Line(i), 51, 6))
                ElPar(iEle, 19) = Str2Val(Mid(Line(i), 57, 6))
                i = Str2Val(Mid(Line(i), 65, 6))
            Else
                For iKn = 12 To 19
                    ElPar(iEle, iKn) = 0
                Next
            End If
            ' Four more fields are read into columns 20 to 23 only when ElPar column 1 is 22;
            ' otherwise those columns keep what they held.
            If ElPar(iEle, 1) = 22 Then
                i = SNN(i) + 2
                If i > 2 Then
                    ElPar(iEle, 20) = Str2Val(Mid(Line(i), 15, 6))
                    ElPar(iEle, 21) = Str2Val(Mid(Line(i), 21, 6))
                    ElPar(iEle, 22) = Str2Val(Mid(Line(i), 27, 6))
                    ElPar(iEle, 23) = Str2Val(Mid(Line(i), 33, 6))
                Else
                    For iKn = 20 To 23
                        ElPar(iEle, iKn) = 0
                    Next
                End If
            End If
            For iKn = 4 To 23
                kn = ElPar(iEle, iKn)
                If kn > 0 Then
                    LiNum = KnPar(kn, 16) + 1
                    ' A node keeps at most 16 elements (columns 0 to 15), as in Block_A's reading; a
                    ' 17th is neither stored nor counted.
                    If LiNum > 16 Then
                        'FEHLER
                    Else
                        KnPar(kn, 16) = LiNum
                        ' Slots fill downwards: count 1 goes to column 23 - 8 = 15, count 2 to 14,
                        ' and count 16 to 0. A node that appears twice among one element's columns
                        ' is counted twice.
                        KnPar(kn, -(7 + LiNum) + 23) = iEle
                    End If
                End If
            Next
            ' Here i holds whatever the last lookup left, either a line index or the value from
            ' character 65, not iEle. The progress update and the early exit once i equals the
            ' line count follow that value.
            Math.DivRem(i, 100, Divi)
            If Divi = 0 Then ADFEM_Progress = CInt((i / Prozz) * 100)
            If i = Prozz Then Exit For
        Next

    End Sub

    ' *************************************************
    ' ADFEM: Datei ZuS.DAT: Daten der Tetraederknoten
    ' oeffnen
    ' *************************************************
    Public Sub DAT_ZuS_oeffnen(NFile As String)
        Dim i As Long, kn As Long, LiNum As Long
        Dim Line(1) As String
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
        ReDim Line(LiNum)
        'Line() einlesen:
        FileOpen(1, Dateiname, OpenMode.Input)
        For i = 1 To LiNum
            Line(i) = LineInput(1)
        Next
        FileClose(1)
        ' Unlike DAT_VGS_oeffnen, SNN is neither resized nor cleared here, so nodes missing from
        ' this file keep their earlier entries and every node number must fit the current bounds.
        For i = 1 To LiNum
            kn = Str2Val(Mid(Line(i), 1, 5))
            If kn > 0 Then SNN(kn) = Str2Val(Mid(Line(i), 6, 5)) - 2
        Next
    End Sub
    ''' <summary>
    ''' Works like DAT_ZOD_oeffnen_txt, with no existence check, and returns the raw lines in
    ''' txt_line(1..n).
    ''' </summary>
    Public Sub DAT_ZuD_oeffnen_txt(NFile As String, ByRef txt_line As String())
       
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
