' Writes one 80-column line per pore-pressure entry i in 1..NMax into DFile, after FOpen's two
' header lines, and one index line per entry into SFile. Entries 1 to 50 are always taken and
' higher ones only where SPa(i) is positive. Each line combines two strings obtained from A02_1
' with two numbers read pairwise from Pa. Pa(99) is zeroed while the lines are built and restored
' afterwards.
Imports System.IO
Imports MELSADEX

Module DAT_GEN_PAD

    '==================================================================================================================================
    'Speichern der Porenwasserdruckbedingungen in die DAT/SET-Files
    '==================================================================================================================================
    Public Sub DAT_PAD_speichern(ByVal Typ As Integer, ByVal BSp As Integer)

        Dim i As Integer

        Dim iErr As Integer
        Dim S As String = Nothing
        Dim S1 As String = Nothing
        Dim S2 As String = Nothing
        Dim S3(2) As String
        Dim S4 As String = Nothing
        Dim S5(2) As String

        Dim Aux_Msg(99999) As Integer
        Dim Aux_NR As Integer

        ' Fixed size 99999, so the header plus all written entries must fit within it.
        Dim Aux_Wert(99999) As String
        Dim Aux_DAT(99999) As String
        Dim Aux_IDX_DAT(99999) As String

        'parameter für die Ausgabe des IDX-Files
        Dim iZW As Integer
        Dim ii As Integer

        iErr = 0

        S = ""
        S1 = ""
        S2 = ""
        FOpen(DFile, 26, 255, 99999, SFile, S, S1, S2, Aux_Msg, iErr)

        If iErr <> 0 Then
            IO.File.Delete(DFile)
            IO.File.Delete(SFile)
        End If

        Aux_DAT(1) = S1
        Aux_DAT(2) = S2

        'Aux_PA(99)=1 -> Porenwasserüberdruck muss berücksichtigt werden
        '                (z.B. bei der Berechnungen von Tunneln aufgrund des
        '                 Spannungsniveaus)

        iZW = 0
        ' Entry i reads Pa(2i-1) and Pa(2i), so entry 50 reads Pa(99); zeroing it for the loop
        ' makes that slot print as 0, and the saved value is put back after the loop.
        Aux_NR = Pa(99)
        Pa(99) = 0

        For i = 1 To NMax

            ' Entries up to 50 are written even when SPa(i) is zero; higher ones only when SPa(i)
            ' > 0.
            If SPa(i) > 0 Or i <= 50 Then
                ReDim Aux_Wert(4)
                S4 = ""
                For ii = 1 To 82
                    S4 = S4 & " "
                Next

                'Textfile schreiben

                iZW = iZW + 1

                ' A02_1 receives S3, and its first two entries feed the first and third fields.
                A02_1(i, S3)
                Aux_Wert(1) = S3(1)
                ' Example: i = 3 gives Pa(5) here and Pa(6) for the fourth field.
                Aux_Wert(2) = Pa(1 + (i - 1) * 2)

                Aux_Wert(3) = S3(2)
                Aux_Wert(4) = Pa(2 + (i - 1) * 2)

                ' Bars at 1, 31, 40, 41, 71 and 80 frame the fields 3-29, 32-38, 43-69 and 72-78;
                ' the bar at 80 is the last character Mid keeps.
                S4 = str_replace(S4, 1, 1, "|")
                S4 = str_replace(S4, 3, 29, Aux_Wert(1))         'PA1
                S4 = str_replace(S4, 31, 31, "|")
                S4 = str_replace(S4, 32, 38, Aux_Wert(2))        'PA2
                S4 = str_replace(S4, 40, 40, "|")
                S4 = str_replace(S4, 41, 41, "|")
                S4 = str_replace(S4, 43, 69, Aux_Wert(3))        'WLD
                S4 = str_replace(S4, 71, 71, "|")
                S4 = str_replace(S4, 72, 78, Aux_Wert(4))        'CON
                S4 = str_replace(S4, 80, 80, "|")

                S4 = Mid(S4, 1, 80) & vbCrLf

                Aux_DAT(iZW + 2) = S4

                ' The index line is built for every written entry, independent of Pa(73): columns
                ' 1-4 take i and 6-10 take the DAT line iZW+2.
                S5(1) = i
                S5(2) = iZW + 2

                Aux_IDX_DAT(iZW) = "           "

                Aux_IDX_DAT(iZW) = str_replace(Aux_IDX_DAT(iZW), 1, 4, S5(1))
                Aux_IDX_DAT(iZW) = str_replace(Aux_IDX_DAT(iZW), 6, 10, S5(2))
                Aux_IDX_DAT(iZW) = Aux_IDX_DAT(iZW) & vbCrLf

            End If
        Next
        Pa(99) = Aux_NR

        ' With no entries, both files are deleted if present instead of being written.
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
End Module
