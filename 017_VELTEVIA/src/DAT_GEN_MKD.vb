Imports System.IO
Imports AD_0
Imports MELSADEX

Module DAT_GEN_MKD

    '==================================================================================================================================
    'Speichern der Materialeigenschaften des Korngerüsts in die DAT/SET-Files
    '==================================================================================================================================
    Public Sub DAT_MKD_speichern(ByVal Typ As Integer, ByVal BSp As Integer)

        Dim i As Integer

        Dim Aux_Msg() As Integer = Nothing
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

        ' Two header slots plus at most LMax records, one per material index.
        Dim Aux_DAT(LMax + 2) As String
        Dim Aux_IDX_DAT(LMax) As String


        S = ""
        S1 = ""
        S2 = ""
        iErr = 0

        ' FOpen is called with code 14 here and fills the header lines S1 and S2 and the error
        ' flag iErr.
        FOpen(DFile, 14, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)

        ' After a reported error both files are deleted, yet the loop still runs and may write
        ' them again.
        If iErr <> 0 Then
            IO.File.Delete(DFile)
            IO.File.Delete(SFile)
        End If

        Aux_DAT(1) = S1
        Aux_DAT(2) = S2

        iZW = 0

        For i = 1 To LMax


            'Randbedingungen auf die Materialeigenschaften übertragen

            If SMa(i) > 0 Then
                ReDim S3(5)

                'Textfile schreiben

                iZW = iZW + 1

                S3(1) = i                                           'ID
                ' The four values use different fixed precisions (two, five, eight and six
                ' decimals) before passing through Str2ValStr.
                S3(2) = Str2ValStr(MaPar(i, 1).ToString("f2"))      'SAT
                S3(3) = Str2ValStr(MaPar(i, 4).ToString("f5"))      'rhoS
                S3(4) = Str2ValStr(MaPar(i, 7).ToString("f8"))      'K
                S3(5) = Str2ValStr(MaPar(i, 8).ToString("f6"))      'n
                S7 = ""

                ' A blank line of 82 characters gives room for every field range up to column 71
                ' before Mid trims it to 80.
                For ii = 1 To 82
                    S7 = S7 & " "
                Next

                ' Bars at 1, 9, 27, 40, 54 and 71 frame the ID (3-7), SAT (11-25), rhoS (29-38), K
                ' (42-52) and n (56-69); the last two fields differ in width from the layer-model
                ' layout.
                S7 = str_replace(S7, 1, 1, "|")
                S7 = str_replace(S7, 3, 7, S3(1))         'ID
                S7 = str_replace(S7, 9, 9, "|")
                S7 = str_replace(S7, 11, 25, S3(2))
                S7 = str_replace(S7, 27, 27, "|")
                S7 = str_replace(S7, 29, 38, S3(3))
                S7 = str_replace(S7, 40, 40, "|")
                S7 = str_replace(S7, 42, 52, S3(4))
                S7 = str_replace(S7, 54, 54, "|")
                S7 = str_replace(S7, 56, 69, S3(5))
                S7 = str_replace(S7, 71, 71, "|")

                ' The vbCrLf is needed because Print writes no line break of its own.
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


        ' DFile receives the header and iZW records and SFile the iZW index lines; with no
        ' records, both files are deleted if present.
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
    Public Sub DAT_MKD_FFD_speichern(ByVal Typ As Integer)

        Dim i As Integer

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

        ' Counts in iZW the indices with SMa(i) > 0, matching the writer's selection; nothing is
        ' written here.
        For i = 1 To LMax

            '*******************************************************************

            'für überströmte Knoten

            If SMa(i) > 0 Then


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
