' Each routine reads a whole text file into a 1-based string array in two passes: it counts the
' lines, then resizes the array and reads them in. Before reading, a file whose attributes are
' exactly ReadOnly has that flag cleared. DAT_FDD_oeffnen turns fixed-column records into node
' values in KnKLS, KnPar and SKf. DAT_FDS_oeffnen fills the SNN lookup. DAT_FDD_oeffnen_txt
' returns the raw lines to the caller.
Imports System.Math
Imports System.Array
Imports AD_0.Func_2
Imports AD_1.Func_1
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_2
Imports AD_MatLib1
Imports System.IO

Module DAT_FDD

    Sub DAT_FDD_oeffnen(ByVal NFile As String)
        Dim dname As String
        Dim txt_line(1) As String
        Dim zeile As Long
        Dim rest As Long
        Dim Kn_End As Long
        Dim D(3) As Double
        dname = NFile
        Dim myFile2 As System.IO.FileInfo
        myFile2 = New System.IO.FileInfo(dname)               'Datei löschbar machen
        If myFile2.Attributes = FileAttributes.ReadOnly Then
            myFile2.Attributes = myFile2.Attributes Xor FileAttributes.ReadOnly
        End If
        Dim k As Long
        Dim inhalt As String
        Dim z As Long
        Dim anz_z As Long
        ' anz_z starts at 1 and gains one per line, then loses one: a 3-line file counts 4, then
        ' 3. Index 0 of txt_line stays unused.
        anz_z = 1
        FileOpen(1, dname, OpenMode.Input)
        While Not EOF(1)
            inhalt = LineInput(1)
            anz_z = anz_z + 1
        End While
        FileClose(1)
        anz_z = anz_z - 1
        zeile = anz_z
        ReDim txt_line(anz_z)
        FileOpen(1, dname, OpenMode.Input)
        For k = 1 To anz_z
            txt_line(k) = LineInput(1)
        Next
        FileClose(1)

        Dim KNN As Long
        Dim i As Long
        Dim j As Integer

        ' The first two lines are skipped. Each record holds a start node in chars 10-15, an end
        ' node in chars 18-23, and three values in chars 26-39, 42-55 and 58-71.
        For z = 3 To zeile
            KNN = Str2Val(Mid$(txt_line(z), 10, 6))
            Kn_End = Str2Val(Mid$(txt_line(z), 18, 6))
            D(1) = Str2Val(Mid$(txt_line(z), 26, 14))
            D(2) = Str2Val(Mid$(txt_line(z), 42, 14))
            D(3) = Str2Val(Mid$(txt_line(z), 58, 14))

            For i = KNN To Kn_End
                For j = 1 To 3
                    ' A value with magnitude 1e-7 or less counts as zero, and the stored entry
                    ' stays as it was.
                    If Abs(D(j)) > 0.0000001 Then
                        KnKLS(6, i, j) = D(j)
                        ' The +100 adds up: a node covered by two records with a nonzero D(1)
                        ' gains 200 in KnPar column 24, as long as KnInf is false.
                        If Not KnInf(i, j, 5) Then KnPar(i, j + 23) = KnPar(i, j + 23) + 100
                        SKf(i) = 1
                    End If
                Next j
            Next i
            ' Progress updates on every 100th line: at z=200 of 400 lines it is 50.
            System.Math.DivRem(z, 100, rest)
            If rest = 0 Then VELTEVIA.ADFEM_Progress = CInt(z / zeile * 100)
        Next z
    End Sub


    Sub DAT_FDS_oeffnen(ByVal NFile As String)
        Dim dname As String
        Dim txt_line(1) As String
        dname = NFile
        Dim anz_z As Long
        Dim KS As Long
        Dim myFile2 As System.IO.FileInfo
        myFile2 = New System.IO.FileInfo(dname)               'Datei löschbar machen
        If myFile2.Attributes = FileAttributes.ReadOnly Then
            myFile2.Attributes = myFile2.Attributes Xor FileAttributes.ReadOnly
        End If
        Dim k As Long
        Dim inhalt As String
        Dim z As Long

        anz_z = 1
        FileOpen(1, dname, OpenMode.Input)
        While Not EOF(1)
            inhalt = LineInput(1)
            anz_z = anz_z + 1
        End While
        FileClose(1)
        anz_z = anz_z - 1
        ReDim txt_line(anz_z)
        FileOpen(1, dname, OpenMode.Input)
        For k = 1 To anz_z
            txt_line(k) = LineInput(1)
        Next
        FileClose(1)

        ' SNN is reallocated to cover numbers up to 99999 (or the line count if larger).
        ReDim SNN(Math.Max(anz_z, MaxElKn))
        For z = 1 To anz_z
            KS = Str2Val(Mid$(txt_line(z), 1, 5))
            ' A key that is not positive is skipped. A line reading "   12   40" sets SNN(12) to
            ' 38.
            If KS > 0 Then SNN(KS) = Str2Val(Mid$(txt_line(z), 6, 5)) - 2
        Next z

    End Sub
    Sub DAT_FDD_oeffnen_txt(ByVal NFile As String, ByRef txt_line() As String)
        ' If the file is missing, txt_line keeps whatever the caller passed in.
        If IO.File.Exists(NFile) Then
            Dim dname As String
            dname = NFile
            Dim anz_z As Long
            Dim myFile2 As System.IO.FileInfo
            myFile2 = New System.IO.FileInfo(dname)               'Datei löschbar machen
            If myFile2.Attributes = FileAttributes.ReadOnly Then
                myFile2.Attributes = myFile2.Attributes Xor FileAttributes.ReadOnly
            End If
            Dim k As Long
            Dim inhalt As String
            anz_z = 1
            FileOpen(1, dname, OpenMode.Input)
            While Not EOF(1)
                inhalt = LineInput(1)
                anz_z = anz_z + 1
            End While
            FileClose(1)
            anz_z = anz_z - 1
            ReDim txt_line(anz_z)
            FileOpen(1, dname, OpenMode.Input)
            For k = 1 To anz_z
                txt_line(k) = LineInput(1)
            Next
            FileClose(1)
        End If

    End Sub

End Module
