' Loads element data and a renumbering table from fixed-column text files into the shared arrays
' ElPar, Pa and SZo, and can also return the raw lines. Every reader counts lines in a first pass,
' sizes a 1-based line array and reads the file again through file number 1. DAT_ZOD_oeffnen fills
' ElPar columns 1 to 11, which DAT_ZuD_oeffnen reads later. There, column 2 is the key into SNN
' and positive values in columns 4 to 11 are used as KnPar row indexes.
Option Strict Off
Option Explicit On
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports MELSADEX.Mod_1
Module DAT_ZOD

    ' ************************************************************************
    ' ADFEM: Datei zur.dat oeffnen und Daten einlesen
    ' ************************************************************************
    Public Sub DAT_ZOD_oeffnen(NFile As String)
        Dim i As Long, eln As Long
        Dim Line(1) As String
        Dim Dateiname As String
        Dim Prozz As Long, Divi As Long
        Dim objectCopy As System.IO.FileInfo

        Dateiname = NFile

        objectCopy = New System.IO.FileInfo(Dateiname)
        If objectCopy.Attributes = IO.FileAttributes.ReadOnly Then objectCopy.Attributes = objectCopy.Attributes Xor IO.FileAttributes.ReadOnly

        Prozz = 1
        FileOpen(1, Dateiname, OpenMode.Input)
        Do Until EOF(1)
            LineInput(1)
            Prozz = Prozz + 1
        Loop
        FileClose(1)
        Prozz = Prozz - 1
        ReDim Line(Prozz)
        'Line() einlesen:
        FileOpen(1, Dateiname, OpenMode.Input)
        For i = 1 To Prozz
            Line(i) = LineInput(1)
        Next
        FileClose(1)
        'ElPar() einlesen:
        Pa(1) = 0
        ' The first two lines are skipped. The element number sits in characters 2 to 7, and ElPar
        ' column 1 comes from 3 characters at 10. The other columns come from 6-character fields
        ' at 15, 23, 31, then every 6 characters up to 73.
        For i = 3 To Prozz
            eln = Str2Val(Mid(Line(i), 2, 6))
            If eln > 0 Then
                Pa(1) = Pa(1) + 1
                ElPar(eln, 1) = Str2Val(Mid(Line(i), 10, 3))
                ElPar(eln, 2) = Str2Val(Mid(Line(i), 15, 6))
                ElPar(eln, 3) = Str2Val(Mid(Line(i), 23, 6))
                ElPar(eln, 4) = Str2Val(Mid(Line(i), 31, 6))
                ElPar(eln, 5) = Str2Val(Mid(Line(i), 37, 6))
                ElPar(eln, 6) = Str2Val(Mid(Line(i), 43, 6))
                ElPar(eln, 7) = Str2Val(Mid(Line(i), 49, 6))
                ElPar(eln, 8) = Str2Val(Mid(Line(i), 55, 6))
                ElPar(eln, 9) = Str2Val(Mid(Line(i), 61, 6))
                ElPar(eln, 10) = Str2Val(Mid(Line(i), 67, 6))
                ElPar(eln, 11) = Str2Val(Mid(Line(i), 73, 6))
            End If
            Math.DivRem(i, 100, Divi)
            If Divi = 0 Then ADFEM_Progress = CInt((i / Prozz) * 100)
        Next
    End Sub

    ' ************************************************************************
    ' ADFEM: Datei ZoS.dat: Liste der zyklischen Neu-Nummerierung der Elementknoten
    ' ************************************************************************
    Public Sub DAT_ZOS_oeffnen(NFile As String)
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
        ' SZo is neither resized nor cleared here, so it must already cover every node number in
        ' the file, and entries absent from the file keep their earlier values. Values are stored
        ' minus 2, as in SNN.
        For i = 1 To LiNum
            kn = Str2Val(Mid(Line(i), 1, 5))
            If kn > 0 Then SZo(kn) = Str2Val(Mid(Line(i), 6, 5)) - 2
        Next
    End Sub
    ''' <summary>
    ''' Works like DAT_VGD_oeffnen_txt but without the existence check, so a missing file raises an
    ''' exception instead of leaving txt_line unchanged.
    ''' </summary>
    Public Sub DAT_ZOD_oeffnen_txt(NFile As String, ByRef txt_line As String())
       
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
