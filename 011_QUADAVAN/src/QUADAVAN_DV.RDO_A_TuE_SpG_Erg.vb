' Writes two tab-separated text result files into the RDO subfolder named after the calculation.
' The temperature file lists temperature and modulus per layer for each TOF zone, and the rutting
' file lists one row per calculation point. Both methods fill a 1-based string array whose size
' comes from the row count stored in element (0,0) of an input array. Each string already ends
' with its own line break. The array is then printed in order to a file opened in output mode,
' which replaces an earlier file of the same name.
Imports AD_0

Partial Public Class QUADAVAN_DV

#Region "Ausgabe der Temperatur und Spannungsverläufe"

    ''' <summary>
    ''' Ausgabe der Temperatur und Spannungsverläufe
    ''' </summary>
    Overloads Shared Sub RDO_A_TuE_ausgeben(temp_Prog_RDO_RSO_Name As String,
                                            temp_Prog_Daten_Ber_TuE(,,,) As Object,
                                            temp_Prog_Para_BerOpt() As Object,
                                            temp_Prog_TOF_zuord(,) As Object,
                                            temp_Prog_Aufbau(,) As Object)


        Dim i As Integer
        Dim tempString(1) As String
        ' Size is 7 header slots plus, per zone, 7 fixed lines and one line per layer; for 2 zones
        ' and 3 layers that is 7 + 2*(7+3) = 27, exactly what cnt reaches when option 2 of the
        ' options array is 1 or 2.
        ReDim tempString(7 + temp_Prog_TOF_zuord(0, 0) * (7 + temp_Prog_Aufbau(0, 0)))
        tempString(1) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        tempString(2) = "Ergebnisdatei - Zwischenwerte für T und E" + vbNewLine
        tempString(3) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        tempString(4) = "Berechnungsdatei :" & temp_Prog_RDO_RSO_Name & vbNewLine

        tempString(5) = "Anzahl BZ (nur TOF) :" & temp_Prog_TOF_zuord(0, 0) & vbNewLine

        tempString(6) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        ' Starting at 7 means the first zone line goes into index 8, so index 7 is never assigned.
        Dim cnt As Integer = 7

        For j = 1 To temp_Prog_TOF_zuord(0, 0)


            cnt = cnt + 1
            tempString(cnt) = "ID-Nr. (nur TOF): " & j & vbNewLine
            ' Option 1 labels column 1 as ncT and shows column 3 as TOF, while option 2 labels
            ' column 1 as RDO 09 and shows column 2 as TOF; with any other value both lines are
            ' left out and the array ends with unused slots.
            If temp_Prog_Para_BerOpt(2) = 1 Then
                cnt = cnt + 1
                tempString(cnt) = "ncT: " & temp_Prog_TOF_zuord(j, 1) & vbNewLine

                cnt = cnt + 1
                tempString(cnt) = "TOF: " & temp_Prog_TOF_zuord(j, 3) & vbNewLine
            End If

            If temp_Prog_Para_BerOpt(2) = 2 Then
                cnt = cnt + 1
                tempString(cnt) = "RDO 09: " & temp_Prog_TOF_zuord(j, 1) & vbNewLine

                cnt = cnt + 1
                tempString(cnt) = "TOF: " & temp_Prog_TOF_zuord(j, 2) & vbNewLine
            End If

            cnt = cnt + 1
            tempString(cnt) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

            cnt = cnt + 1
            tempString(cnt) = "Schicht.-Nr." & vbTab & "Kennung" & vbTab & "S.-Dicke" & vbTab & "Summe Dicke" & vbTab & "T [°C]" & vbTab & "E [N/mm²]" & vbNewLine

            cnt = cnt + 1
            tempString(cnt) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

            ' Row 0 of the layer array holds the layer count, so layers start at 1; columns 3 to 5
            ' feed the identifier, thickness and cumulative thickness columns.
            For i = 1 To temp_Prog_Aufbau(0, 0)

                cnt = cnt + 1
                tempString(cnt) = i & vbTab & temp_Prog_Aufbau(i, 3) & vbTab & temp_Prog_Aufbau(i, 4) & vbTab & temp_Prog_Aufbau(i, 5)

                ' The first index of the result array is fixed at 1; the last index selects T (1)
                ' or E (2) for zone j and layer i.
                tempString(cnt) = tempString(cnt) & vbTab & temp_Prog_Daten_Ber_TuE(1, j, i, 1) & vbTab & temp_Prog_Daten_Ber_TuE(1, j, i, 2) & vbNewLine

            Next
            cnt = cnt + 1
            tempString(cnt) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        Next

        ' The path is plain concatenation, so the project path must already end with a separator
        ' and the folder must exist before FileOpen.
        Dim Pfad = Prog_Projekt_Pfad & "RDO\" & temp_Prog_RDO_RSO_Name & "\"
        Dim FilNum = FreeFile()
        FileOpen(FilNum, Pfad & temp_Prog_RDO_RSO_Name & "_TuE" & ".ERG", OpenMode.Output)
        For i = 1 To cnt
            ' Print adds no line break of its own, so the file layout depends on the vbNewLine
            ' inside each string.
            Print(FilNum, tempString(i))
        Next
        FileClose(FilNum)

    End Sub

    ''' <summary>
    ''' Spurrinnengefährdung als Ergebnisliste ausgeben
    ''' </summary>
    Overloads Shared Sub RDO_A_SpG_Erg_speichern(temp_Prog_RDO_RSO_Name As String,
                                                 temp_Prog_SpG_Erg(,) As Object,
                                                 temp_T_Grad As Integer,
                                                 temp_TOF As Double)


        Dim i As Integer
        Dim tempString(1) As String
        ' Eight header slots plus one per point; with 5 points the array runs to index 13 and cnt
        ' ends at 13.
        ReDim tempString(8 + temp_Prog_SpG_Erg(0, 0))
        tempString(1) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine
        tempString(2) = "Spurrinnengefährdung für Dimensionierung: " & temp_Prog_RDO_RSO_Name & vbNewLine
        tempString(3) = "Temperaturgradient: " & temp_T_Grad & vbNewLine
        tempString(4) = "TOF [°C]: " & temp_TOF & vbNewLine
        tempString(5) = "Anzahl BerP: " & temp_Prog_SpG_Erg(0, 0) & vbNewLine

        tempString(6) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        tempString(7) = "Schicht.-Nr." & vbTab & "Mat.-Zuord." & vbTab & "Kennung" & vbTab & "T [°C]" &
                        vbTab & "E-Modul [N/mm²]" &
                        vbTab & "sig_1 [N/mm²]" &
                        vbTab & "sig_2 [N/mm²]" &
                        vbTab & "sig_dev [N/mm²]" & vbNewLine

        tempString(8) = "-----------------------------------------------------------------------------------------------------------------" + vbNewLine

        'TOF ID-Nr. und es werden alle Schichten ausgelesen
        Dim cnt As Integer = 8
        Dim tempString2 As String

        ' Row 0 holds only the point count, and data rows start at 1.
        For i = 1 To temp_Prog_SpG_Erg(0, 0)

            ' Columns 1 to 8 of each row are joined in the same order as the header line.
            tempString2 = temp_Prog_SpG_Erg(i, 1)                        'Schicht-Nr
            tempString2 = tempString2 & vbTab & temp_Prog_SpG_Erg(i, 2)     'Materialzuordnung
            tempString2 = tempString2 & vbTab & temp_Prog_SpG_Erg(i, 3)     'Kennung
            tempString2 = tempString2 & vbTab & temp_Prog_SpG_Erg(i, 4)    'T
            tempString2 = tempString2 & vbTab & temp_Prog_SpG_Erg(i, 5)   'E
            tempString2 = tempString2 & vbTab & temp_Prog_SpG_Erg(i, 6)   'sig_1
            tempString2 = tempString2 & vbTab & temp_Prog_SpG_Erg(i, 7)    'sig_2
            tempString2 = tempString2 & vbTab & temp_Prog_SpG_Erg(i, 8) & vbNewLine 'sig_dev

            cnt = cnt + 1
            tempString(cnt) = tempString2

        Next

        Dim Pfad As String = Prog_Projekt_Pfad & "RDO\" & temp_Prog_RDO_RSO_Name & "\"
        Dim FilNum = FreeFile()
        ' This file gets the extension SPG, with no suffix added to the calculation name.
        FileOpen(FilNum, Pfad & temp_Prog_RDO_RSO_Name & "." & "SPG", OpenMode.Output)
        For i = 1 To cnt
            Print(FilNum, tempString(i))
        Next
        FileClose(FilNum)

    End Sub


#End Region

End Class
