' Writes result arrays to binary files whose paths and record lengths sit in Dat_Log and
' Dat_Log_Len, with one routine per file. Each routine deletes the old file, then for each entry i
' it seeks to a fixed-length slot and writes row i of the matching H_xx_d array. The slot is the
' absolute value of the SKn or SZo entry at that row's H_xx_i id. KV, SK, VR and SF write i
' followed by ndofn values, LR writes only the ndofn values, and SP and DE write 9*3^ndime values,
' so ndofn and ndime must already be set, as DAT_PAD_oeffnen does.
Option Explicit On
Imports System
Imports System.Windows.Forms
Imports System.IO
Imports MELSADEX

Module DAT_Save_RF3
    Public Sub DAT_SAVE_KV()
        Dim vB As Boolean
        Dim NFile As String
        Dim j As Integer
        Dim cnt As Long     '*** Vektorzähler
        cnt = 0
        NFile = Dat_Log(9)
        If IO.File.Exists(NFile) Then
            vB = True
        Else
            vB = False
        End If
        ' Deleting first means OpenOrCreate starts from an empty file, so slots left unwritten in
        ' this run hold no data from an earlier one.
        If vB = True Then IO.File.Delete(NFile)
        Dim fs As New System.IO.FileStream(Dat_Log(9), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim W As New System.IO.BinaryWriter(fs)
        For i = 1 To Pa(4)
            ' Taking the absolute value makes a negative SKn entry map to the same slot as its
            ' positive value. An entry of 0 would give a negative position, which FileStream
            ' rejects. Example: an entry of -5 with record length 40 puts the record at byte 160.
            cnt = Math.Abs(SKn(H_KV_i(i)))
            ' Dat_Log_Len(9) must cover the bytes written per record, or a record runs into the
            ' next slot.
            fs.Position = (cnt - 1) * Dat_Log_Len(9)
            '7 knot-No
            W.Write(i)
            '8 flag-vector 
            For j = 1 To ndofn
                W.Write(H_KV_d(i, j))
            Next j
        Next i
        fs.Close()
        W.Close()
    End Sub
    '******************************************************************************************
    Public Sub DAT_SAVE_SP()
        Dim vB As Boolean
        Dim NFile As String
        Dim j As Integer
        Dim cnt As Integer     '*** Vektorzähler
        cnt = 0
        NFile = Dat_Log(14)
        If IO.File.Exists(NFile) Then
            vB = True
        Else
            vB = False
        End If
        If vB = True Then IO.File.Delete(NFile)
        Dim fs As New System.IO.FileStream(Dat_Log(14), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim W As New System.IO.BinaryWriter(fs)
        For i = 1 To Pa(1)
            ' Slots come from SZo rather than SKn, with the same absolute-value rule.
            cnt = CInt(Math.Abs(SZo(H_SP_i(i))))
            fs.Position = (cnt - 1) * Dat_Log_Len(14)
            ' Each record holds 9*3^ndime values: 27 when ndime is 1, 81 when it is 2 and 243 when
            ' it is 3. The power yields a Double, hence CInt.
            For j = 1 To CInt(9 * 3 ^ ndime)
                W.Write(H_SP_d(i, j))
            Next j
        Next i
        fs.Close()
        W.Close()
    End Sub
    '******************************************************************************************
    Public Sub DAT_SAVE_DE()
        Dim vB As Boolean
        Dim NFile As String
        Dim j As Integer
        Dim cnt As Integer     '*** Vektorzähler
        cnt = 0
        NFile = Dat_Log(15)
        If IO.File.Exists(NFile) Then
            vB = True
        Else
            vB = False
        End If
        If vB = True Then IO.File.Delete(NFile)
        Dim fs As New System.IO.FileStream(Dat_Log(15), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim W As New System.IO.BinaryWriter(fs)
        For i = 1 To Pa(1)
            ' Uses the same layout as DAT_SAVE_SP, but takes rows from H_DE_i and H_DE_d and
            ' writes to Dat_Log(15).
            cnt = CInt(Math.Abs(SZo(H_DE_i(i))))
            fs.Position = (cnt - 1) * Dat_Log_Len(15)
            For j = 1 To CInt(9 * 3 ^ ndime)
                W.Write(H_DE_d(i, j))
            Next j
        Next i
        fs.Close()
        W.Close()
    End Sub
    '******************************************************************************************
    Public Sub DAT_SAVE_SK()
        Dim vB As Boolean
        Dim NFile As String
        Dim j As Integer
        Dim cnt As Integer     '*** Vektorzähler
        cnt = 0
        NFile = Dat_Log(12)
        If IO.File.Exists(NFile) Then
            vB = True
        Else
            vB = False
        End If
        If vB = True Then IO.File.Delete(NFile)
        Dim fs As New System.IO.FileStream(Dat_Log(12), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim W As New System.IO.BinaryWriter(fs)
        ' Uses the same record layout as DAT_SAVE_KV, with the count taken from Pa(8).
        For i = 1 To Pa(8)
            cnt = Math.Abs(SKn(H_SK_i(i)))
            fs.Position = (cnt - 1) * Dat_Log_Len(12)
            '7 knot-No
            W.Write(i)
            '8 flag-vector 
            For j = 1 To ndofn
                W.Write(H_SK_d(i, j))
            Next j
        Next i
        fs.Close()
        W.Close()
    End Sub
    '******************************************************************************************
    Public Sub DAT_SAVE_VR()
        Dim NFile As String
        Dim vB As Boolean
        Dim cnt As Integer     '*** Vektorzähler
        Dim j As Integer
        cnt = 0
        NFile = Dat_Log(10)
        If IO.File.Exists(NFile) Then
            vB = True
        Else
            vB = False
        End If
        If vB = True Then IO.File.Delete(NFile)
        Dim fs As New System.IO.FileStream(Dat_Log(10), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim W As New System.IO.BinaryWriter(fs)
        ' DAT_SAVE_LR below also loops to Pa(6), so both files receive the same number of records.
        For i = 1 To Pa(6)
            cnt = Math.Abs(SKn(H_VR_i(i)))
            fs.Position = (cnt - 1) * Dat_Log_Len(10)
            '7 knot-No
            W.Write(i)
            '8 flag-vector 
            For j = 1 To ndofn
                W.Write(H_VR_d(i, j))
            Next j
        Next i
        fs.Close()
        W.Close()
    End Sub
    '****************/******************************************************************
    Public Sub DAT_SAVE_LR()
        Dim NFile As String
        Dim vB As Boolean
        Dim cnt As Integer     '*** Vektorzähler
        Dim j As Integer
        cnt = 0
        NFile = Dat_Log(11)
        If IO.File.Exists(NFile) Then
            vB = True
        Else
            vB = False
        End If
        If vB = True Then IO.File.Delete(NFile)
        Dim fs As New System.IO.FileStream(Dat_Log(11), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim W As New System.IO.BinaryWriter(fs)
        For i = 1 To Pa(6)
            cnt = CInt(Math.Abs(SKn(H_LR_i(i))))
            fs.Position = (cnt - 1) * Dat_Log_Len(11)
            ' No entry number is written ahead of the ndofn values here, so Dat_Log_Len(11) only
            ' has to cover those values.
            For j = 1 To ndofn
                W.Write(H_LR_d(i, j))
            Next j
        Next i
        fs.Close()
        W.Close()
    End Sub
    '******************************************************************************************
    '******************************************************************************************
    Public Sub DAT_SAVE_SF()
        Dim j As Integer
        Dim cnt As Integer     '*** Vektorzähler
        cnt = 0
        Dim NFile As String
        Dim vB As Boolean
        NFile = Dat_Log(13)
        If IO.File.Exists(NFile) Then
            vB = True
        Else
            vB = False
        End If
        If vB = True Then IO.File.Delete(NFile)
        Dim fs As New System.IO.FileStream(Dat_Log(13), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim W As New System.IO.BinaryWriter(fs)
        ' Takes the count from Pa(9) and writes records with the same layout as DAT_SAVE_KV into
        ' Dat_Log(13).
        For i = 1 To Pa(9)
            cnt = CInt(Math.Abs(SKn(H_SF_i(i))))
            fs.Position = (cnt - 1) * Dat_Log_Len(13)
            '7 knot-No
            W.Write(i)
            '8 flag-vector 
            For j = 1 To ndofn
                W.Write(H_SF_d(i, j))
            Next j
        Next i
        fs.Close()
        W.Close()
    End Sub
End Module
