Imports System.IO
Imports AD_0
Imports MELSADEX

Module DAT_GEN_M2D

    '==================================================================================================================================
    'Speichern der Materialeigenschaften des Schichtenmodells in die DAT/SET-Files
    '==================================================================================================================================
    Public Sub DAT_M2D_speichern(ByVal Typ As Integer, ByVal BSp As Integer)

        Dim i As Integer

        Dim Aux_Msg() As Integer = Nothing
        ' Of FOpen's outputs, only S1, S2 and iErr are read afterwards.
        ReDim Aux_Msg(LMax)

        Dim iErr As Integer
        Dim S As String = Nothing
        Dim S1 As String = Nothing
        Dim S2 As String = Nothing
        Dim S3(LMax) As String
        Dim S4(2) As String
        Dim S7 As String = Nothing

        'parameter für die Ausgabe des IDX-Files
        Dim iZW As Integer
        Dim ii As Integer

        ' Slots 1 and 2 take the header and slots 3..LMax+2 take one record per qualifying
        ' material, so the array fits even when every material qualifies.
        Dim Aux_DAT(LMax + 2) As String
        Dim Aux_IDX_DAT(LMax) As String


        S = ""
        S1 = ""
        S2 = ""
        iErr = 0

        FOpen(DFile, 81, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)

        ' An error removes both files, but processing continues, and the files are created again
        ' below if any material qualifies.
        If iErr <> 0 Then
            IO.File.Delete(DFile)
            IO.File.Delete(SFile)
        End If

        Aux_DAT(1) = S1
        Aux_DAT(2) = S2

        iZW = 0

        For i = 1 To LMax


            'Randbedingungen auf die Materialeigenschaften übertragen

            If SM2(i) > 0 Then
                ' S3 gets five fresh slots for each qualifying material, so no value from the
                ' previous record carries over.
                ReDim S3(5)

                'Textfile schreiben

                iZW = iZW + 1

                S3(1) = i                                           'ID
                S3(2) = Str2ValStr(MaPar(i, 2).ToString("f2"))      'LM
                S3(3) = Str2ValStr(MaPar(i, 5).ToString("f5"))      'gamma
                S3(4) = Str2ValStr(MaPar(i, 3).ToString("f2"))      'EM
                S3(5) = Str2ValStr(MaPar(i, 6).ToString("f5"))      'nue
                S7 = ""

                ' The line starts as 82 blanks, so every str_replace range below, up to column 71,
                ' falls inside it; Mid later cuts it to 80 columns.
                For ii = 1 To 82
                    S7 = S7 & " "
                Next

                ' Bars at columns 1, 9, 27, 40, 58 and 71 frame the ID (3-7), MaPar column 2
                ' (11-25), column 5 (29-38), column 3 (42-56) and column 6 (60-69).
                S7 = str_replace(S7, 1, 1, "|")
                S7 = str_replace(S7, 3, 7, S3(1))         'ID
                S7 = str_replace(S7, 9, 9, "|")
                S7 = str_replace(S7, 11, 25, S3(2))
                S7 = str_replace(S7, 27, 27, "|")
                S7 = str_replace(S7, 29, 38, S3(3))
                S7 = str_replace(S7, 40, 40, "|")
                S7 = str_replace(S7, 42, 56, S3(4))
                S7 = str_replace(S7, 58, 58, "|")
                S7 = str_replace(S7, 60, 69, S3(5))
                S7 = str_replace(S7, 71, 71, "|")

                ' Print adds no line terminator, so each record carries its own vbCrLf.
                S7 = Mid(S7, 1, 80) & vbCrLf

                Aux_DAT(iZW + 2) = S7

                If Pa(73) = 1 Then
                    S4(1) = i
                    S4(2) = iZW + 2

                    Aux_IDX_DAT(iZW) = "          "

                    Aux_IDX_DAT(iZW) = str_replace(Aux_IDX_DAT(iZW), 1, 5, S4(1))
                    Aux_IDX_DAT(iZW) = str_replace(Aux_IDX_DAT(iZW), 6, 10, S4(2))
                    Aux_IDX_DAT(iZW) = Aux_IDX_DAT(iZW) & vbCrLf

                End If

            End If

        Next

        ' With iZW = 0 nothing is written, and any existing DFile and SFile are deleted so no
        ' stale files remain.
        If iZW > 0 Then
            FileOpen(1, DFile, OpenMode.Output)

            For i = 1 To iZW + 2
                Print(1, Aux_DAT(i))
            Next i
            FileClose(1)

            FileOpen(1, SFile, OpenMode.Output)

            For i = 1 To iZW
                Print(1, Aux_IDX_DAT(i))
            Next i
            FileClose(1)

        Else
            If File.Exists(DFile) Then
                IO.File.Delete(DFile)
            End If

            If File.Exists(SFile) Then
                IO.File.Delete(SFile)
            End If
        End If

    End Sub

    '==================================================================================================================================
    'Speichern der Materialeigenschaften für den Ferndurchlaufdeich aus den Ergebnissen der Dauersickerlinie
    '==================================================================================================================================
    Public Sub DAT_M2D_FFD_speichern(ByVal Typ As Integer, ByVal BSp As Integer)

        Dim i As Integer

        Dim vgd_ID(99999) As Integer


        Dim iErr As Integer
        Dim S As String = Nothing
        Dim S1 As String = Nothing
        Dim S2 As String = Nothing

        Dim OHP As Boolean

        Dim iZW As Integer


        'für überströmte Knoten
        Stop

        OHP = (Pa(73) = 1)

        S = ""
        S1 = ""
        S2 = ""
        iErr = 0

        iZW = 0

        ' Counts in iZW the materials with SM2(i) > 0, the same selection as the writer above; no
        ' file is opened or written here.
        For i = 1 To LMax

            '*******************************************************************

            'für überströmte Knoten

            If SM2(i) > 0 Then


                '****************************************************
                'Textfile schreiben
                '****************************************************

                iZW = iZW + 1

                'für überströmte Knoten
                Stop

            End If

        Next

    End Sub


End Module
