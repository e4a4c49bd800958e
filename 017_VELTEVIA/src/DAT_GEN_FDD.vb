' Writes node values into fixed-width, pipe-delimited text files, once for each of four value
' ranges. For every range, FOpen is called with a range-specific number (13, 71, 72, 73) and fills
' the shared DFile and SFile as well as two header strings. A loop over all nodes then collects a
' row for each selected node with a nonzero triple of KnKLS(6,…) values. The rows go to DFile
' behind the two header lines, and matching index lines go to SFile. For block type 3 with BSp 0,
' written values are then cleared from the shared node arrays.
Imports AD_0
Imports MELSADEX

Module DAT_GEN_FDD
    Sub DAT_FDD_speichern(ByVal Typ As Integer, ByVal BSp As Integer, ByRef merkl As Integer)

        ' Typ 1: Knotendaten
        ' Typ 2: Steifigkeitsdaten
        ' Typ 3: Steifigkeitsdaten Block

        Dim iKNr(99999) As Integer
        'Pruefen, ob Knotenlast vorhanden
        Dim DFile1 As String, SFile1 As String
        Dim DFile2 As String
        Dim txt_merk1(99999) As String, txt_merk2(99999) As String, info(2) As String, txt_line(99999) As String
        Dim KNr As Integer, i As Integer, ANR As Integer, ZNr As Integer, ieq As Integer
        Dim xx As Integer, ef As Integer, iTxt As Integer, EF1 As Integer

        Dim txt As String

        ' ef picks the value triple through ieq = 3*(ef-1): ef=1 covers components 1–3, ef=4
        ' covers components 10–12.
        For ef = 1 To 4 'Wertebereich einmal Druckfeld, einmal 1. Z dann 2. Z dann 3. Z
            ZNr = 0
            DFile1 = "" : SFile1 = ""
            DFile2 = ""
            If ef = 1 Then FOpen(DFile, 13, 255, 99999, SFile, DFile1, SFile1, DFile2, iKNr, ZNr)
            If ef = 2 Then FOpen(DFile, 71, 255, 99999, SFile, DFile1, SFile1, DFile2, iKNr, ZNr)
            If ef = 3 Then FOpen(DFile, 72, 255, 99999, SFile, DFile1, SFile1, DFile2, iKNr, ZNr)
            If ef = 4 Then FOpen(DFile, 73, 255, 99999, SFile, DFile1, SFile1, DFile2, iKNr, ZNr)

            ' When ZNr is nonzero, the existing files are deleted before they are rebuilt below.
            If ZNr <> 0 Then
                IO.File.Delete(DFile)
                IO.File.Delete(SFile)
            End If

            ' The two header strings become the first two lines of DFile, so the data rows start
            ' at index 3, which is ANR+2.
            txt_merk2(1) = SFile1 : txt_merk2(2) = DFile2
            ANR = 0
            For KNr = 1 To 99999
                ' Types other than 3 take nodes with SKf>0. Type 3 takes nodes whose BKn(KNr,2)
                ' equals the current iBlock and writes the number BKn(KNr,1) instead of KNr.
                If (Typ <> 3 And SKf(KNr) > 0) Or (Typ = 3 And BKn(KNr, 1) > 0 And BKn(KNr, 2) = iBlock) Then ' KNr in SFile1
                    ReDim txt_line(6)
                    txt = ""
                    ' The 82-space template gives str_replace fixed columns to write into.
                    For i = 1 To 82
                        txt += " "
                    Next
                    ieq = 3 * (ef - 1)
                    ' A node is skipped unless the absolute values of its three components sum
                    ' above 1e-6; for example (0, 0, 0.0000005) is skipped.
                    If Math.Abs(KnKLS(6, KNr, 1 + ieq)) + Math.Abs(KnKLS(6, KNr, 2 + ieq)) + Math.Abs(KnKLS(6, KNr, 3 + ieq)) > 0.000001 Then
                        ANR += 1
                        EF1 = KNr
                        If Typ = 3 Then EF1 = BKn(KNr, 1)
                        If Pa(73) = 1 Then
                            txt_line(1) = CStr(ANR)
                            txt_line(2) = CStr(EF1)
                            txt_line(3) = CStr(EF1)
                            iTxt = 3
                            For xx = (1 + ieq) To (3 + ieq)
                                iTxt = iTxt + 1
                                txt_line(iTxt) = Str2ValStr(KnKLS(6, KNr, xx).ToString("f3"))
                            Next
                        End If
                        ' Pipes sit at columns 1, 9, 17, 25, 41, 57 and 73. The row number goes in
                        ' 3–7, the node number twice in 11–15 and 19–23, and the three values with
                        ' three decimals in 27–39, 43–55 and 59–71. The line is then cut to 80
                        ' characters plus CRLF.
                        txt = str_replace(txt, 1, 1, "|")
                        txt = str_replace(txt, 3, 7, txt_line(1))
                        txt = str_replace(txt, 9, 9, "|")
                        txt = str_replace(txt, 11, 15, txt_line(2))
                        txt = str_replace(txt, 17, 17, "|")
                        txt = str_replace(txt, 19, 23, txt_line(3))
                        txt = str_replace(txt, 25, 25, "|")
                        txt = str_replace(txt, 27, 39, txt_line(4))
                        txt = str_replace(txt, 41, 41, "|")
                        txt = str_replace(txt, 43, 55, txt_line(5))
                        txt = str_replace(txt, 57, 57, "|")
                        txt = str_replace(txt, 59, 71, txt_line(6))
                        txt = str_replace(txt, 73, 73, "|")
                        txt = Mid(txt, 1, 80) & vbCrLf

                        txt_merk2(ANR + 2) = txt
                        If Pa(73) = 1 Then
                            info(1) = CStr(ANR)
                            info(2) = CStr(ANR + 2)
                            ' The 10-character index line pairs the row number (columns 1–5) with
                            ' the row's line number in DFile (columns 6–10); row 1 pairs 1 with 3.
                            txt_merk1(ANR) = "          "
                            txt_merk1(ANR) = str_replace(txt_merk1(ANR), 1, 5, info(1))
                            txt_merk1(ANR) = str_replace(txt_merk1(ANR), 6, 10, info(2))
                            txt_merk1(ANR) = txt_merk1(ANR) & vbCrLf
                        End If
                        ' With Pa(99)=1, range 1 is never cleared. Otherwise, for type 3 with BSp
                        ' 0, the written triple is zeroed. Each component whose KnInf flag 5 is
                        ' set also has 100 subtracted from KnPar at the component index plus 23;
                        ' for ef=2 that is KnPar indices 27–29.
                        If Pa(99) <> 1 Or ef <> 1 Then
                            If Typ = 3 And BSp = 0 Then
                                KnKLS(6, KNr, 1 + ieq) = 0 : KnKLS(6, KNr, 2 + ieq) = 0 : KnKLS(6, KNr, 3 + ieq) = 0
                                If KnInf(KNr, 1 + ieq, 5) = True Then KnPar(KNr, 1 + ieq + 23) = KnPar(KNr, 1 + ieq + 23) - 100
                                If KnInf(KNr, 2 + ieq, 5) = True Then KnPar(KNr, 2 + ieq + 23) = KnPar(KNr, 2 + ieq + 23) - 100
                                If KnInf(KNr, 3 + ieq, 5) = True Then KnPar(KNr, 3 + ieq + 23) = KnPar(KNr, 3 + ieq + 23) - 100
                            End If
                        End If
                    End If
                End If
            Next
            If ANR > 0 Then
                ' Output mode overwrites the file; each stored string already ends with CRLF.
                FileOpen(1, DFile, OpenMode.Output)
                For i = 1 To ANR + 2
                    Print(1, txt_merk2(i))
                Next
                FileClose(1)

                FileOpen(1, SFile, OpenMode.Output)
                For i = 1 To ANR
                    Print(1, txt_merk1(i))
                Next
                FileClose(1)
            Else
                ' When no row was found, both files are removed so that none of the range's
                ' earlier output remains.
                If IO.File.Exists(DFile) Then IO.File.Delete(DFile)
                If IO.File.Exists(SFile) Then IO.File.Delete(SFile)
            End If
            ' merkl receives only the row count of the first range.
            If ef = 1 Then merkl = ANR
        Next
    End Sub

    ''' <summary>
    ''' Walks the same node selection as DAT_FDD_speichern but keeps i at 1, so only components 1–3
    ''' are tested and counted, and it writes no files.
    ''' </summary>
    Sub DAT_FDD_FFD_speichern(ByVal Typ As Integer, ByVal BSp As Integer, ByRef merkl As Integer)
        Dim iKNr(3) As Integer
        'Pruefen, ob Knotenlast vorhanden
        Stop
        Stop
        Dim f1 = Pa(73)
        Dim f2 = Pa(73)
        Dim ANR As Integer, i As Integer, KNr As Integer, ieq As Integer
        ANR = 0
        i = 1
        For KNr = 1 To 99999
            If (Typ <> 3 And SKf(KNr) > 0) Or (Typ = 3 And BKn(KNr, 1) > 0 And BKn(KNr, 2) = iBlock) Then ' KNr in SFile1
                ieq = 3 * (i - 1)
                If Math.Abs(KnKLS(6, KNr, 1 + ieq)) + Math.Abs(KnKLS(6, KNr, 2 + ieq)) + Math.Abs(KnKLS(6, KNr, 3 + ieq)) > 0.000001 Then
                    ANR += 1
                    Dim EF1 As Integer = KNr
                    If Typ = 3 Then EF1 = BKn(KNr, 1)
                    Stop
                    ' The clearing matches DAT_FDD_speichern for type 3 with BSp 0, but here no
                    ' Pa(99) condition applies.
                    If Typ = 3 And BSp = 0 Then
                        KnKLS(6, KNr, 1 + ieq) = 0 : KnKLS(6, KNr, 2 + ieq) = 0 : KnKLS(6, KNr, 3 + ieq) = 0
                        If KnInf(KNr, 1 + ieq, 5) = True Then KnPar(KNr, 1 + ieq + 23) = KnPar(KNr, 1 + ieq + 23) - 100
                        If KnInf(KNr, 2 + ieq, 5) = True Then KnPar(KNr, 2 + ieq + 23) = KnPar(KNr, 2 + ieq + 23) - 100
                        If KnInf(KNr, 3 + ieq, 5) = True Then KnPar(KNr, 3 + ieq + 23) = KnPar(KNr, 3 + ieq + 23) - 100
                    End If
                End If
            End If
        Next
    End Sub
End Module
