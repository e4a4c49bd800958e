Imports AD_0

Partial Public Class QUADAVAN_DV

#Region "Subroutine zur Ausgabe der Ergebnisse"

    ''' <summary>
    ''' Writes &lt;name&gt;_10t_BE.BER: for each setup 1..temp_Prob_ID_KAufbau(0,0), a block of
    ''' temp_Prob_ID_KAufbau(0,2) rows, each holding columns 1 to 20 of temp_Prog_Daten_Ber(setup,
    ''' row, column). The loop counts come only from row 0 of temp_Prob_ID_KAufbau, not from the
    ''' result array.
    ''' </summary>
    Public Shared Sub RSO_A_Beansp_ausgeben_10t(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Daten_Ber(,,) As Object, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prob_ID_KAufbau(,) As Integer)

        Dim Ausgabe_Text(1) As String
        ' A setup block takes the TOF count + 5 lines: ID, separator, column header, separator,
        ' the data rows and a closing separator. With the 7 header lines, the upper bound equals
        ' the last Zeile written. For example, 2 setups and 3 TOF rows give (3+5)*2+7 = 23, and
        ' the loop ends at Zeile = 23. Slot 0 stays unused.
        ReDim Ausgabe_Text((temp_Prob_ID_KAufbau(0, 2) + 5) * temp_Prob_ID_KAufbau(0, 0) + 7)
        Ausgabe_Text(1) = "----------------------------------------------------------------------------------------------------------" & vbNewLine

        ' Slot 2 is filled only when Prog_Tool_Status is 1; otherwise it is left unassigned.
        If Prog_Tool_Status = 1 Then
            Ausgabe_Text(2) = "Berechnungsergebnisse für Prognoserechnung: " & temp_Prog_RDO_RSO_Name & vbNewLine
        End If
        Ausgabe_Text(3) = "Anzahl fikt. K.-Aufbauten: " & temp_Prob_ID_KAufbau(0, 0) & vbNewLine
        Ausgabe_Text(4) = "Anzahl BZ (TOF): " & temp_Prob_ID_KAufbau(0, 2) & vbNewLine
        Ausgabe_Text(5) = "Ergebnisse bozogen auf: AL=10t" & vbNewLine
        Ausgabe_Text(6) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & vbNewLine
        Ausgabe_Text(7) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        Dim Zeile As Long = 7
        For QUADAVAN_DV_ID_Aufbau = 1 To temp_Prob_ID_KAufbau(0, 0)
            Zeile += 1
            Ausgabe_Text(Zeile) = "ID für fiktiven Konstruktionsaufbau: " & QUADAVAN_DV_ID_Aufbau & vbNewLine
            Zeile += 1
            Ausgabe_Text(Zeile) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
            Zeile += 1
            ' Option element 2 picks the label of the second column: 1 gives ncT and 2 gives RDO.
            ' For any other value the header row stays unassigned, while the data rows are still
            ' written.
            If temp_Prog_Para_BerOpt(2) = 1 Then
                Ausgabe_Text(Zeile) = "ID" & vbTab & "ncT" & vbTab & "TOF" & vbTab & "ALK" & vbTab & "Schicht.-Nr." & vbTab & "Schichtdicke" & vbTab & "Mat.-Bez." & vbTab & "Temp." & vbTab & "x" & vbTab & "y" & vbTab & "z" & vbTab & "sig_rad" & vbTab & "sig_tan" & vbTab & "sig_vert" & vbTab & "s_rad" & vbTab & "s_tan" & vbTab & "s_vert" & vbTab & "eps_rad" & vbTab & "eps_tan" & vbTab & "eps_vert" & vbNewLine
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                Ausgabe_Text(Zeile) = "ID" & vbTab & "RDO" & vbTab & "TOF" & vbTab & "ALK" & vbTab & "Schicht.-Nr." & vbTab & "Schichtdicke" & vbTab & "Mat.-Bez." & vbTab & "Temp." & vbTab & "x" & vbTab & "y" & vbTab & "z" & vbTab & "sig_rad" & vbTab & "sig_tan" & vbTab & "sig_vert" & vbTab & "s_rad" & vbTab & "s_tan" & vbTab & "s_vert" & vbTab & "eps_rad" & vbTab & "eps_tan" & vbTab & "eps_vert" & vbNewLine
            End If
            Zeile += 1
            Ausgabe_Text(Zeile) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
            ' The row string starts unassigned and is built by appending, so the first &= yields
            ' just the first value and its tab.
            For QUADAVAN_DV_ID_BZ_TOF As Long = 1 To temp_Prob_ID_KAufbau(0, 2)
                Zeile += 1
                For QUADAVAN_DV_ID_BZ_ALK As Long = 1 To 6
                    Ausgabe_Text(Zeile) &= Str2ValStr_Komma(temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, QUADAVAN_DV_ID_BZ_ALK)) & vbTab
                Next
                ' Column 7 sits under the Mat.-Bez. header and is the only column appended without
                ' Str2ValStr_Komma.
                Ausgabe_Text(Zeile) = Ausgabe_Text(Zeile) & temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, 7) & vbTab
                For QUADAVAN_DV_ID_BZ_ALK As Long = 8 To 19
                    Ausgabe_Text(Zeile) &= Str2ValStr_Komma(temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, QUADAVAN_DV_ID_BZ_ALK)) & vbTab
                Next
                ' Column 20, under eps_vert, ends the row with vbNewLine instead of a tab.
                Ausgabe_Text(Zeile) &= Str2ValStr_Komma(temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, 20)) & vbNewLine
            Next
            Zeile += 1
            Ausgabe_Text(Zeile) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        Next

        ' FileOpen creates or truncates only the file, so this folder has to exist already.
        Dim File_Pfad_temp As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim File_ID As Integer = FreeFile()
        FileOpen(File_ID, File_Pfad_temp & temp_Prog_RDO_RSO_Name & "_10t_BE.BER", OpenMode.Output)
        ' Print adds no line end, so the vbNewLine stored in each string is what separates the
        ' lines. Slots beyond Zeile are not written.
        For Zeile_aktuell = 1 To Zeile
            Print(File_ID, Ausgabe_Text(Zeile_aktuell))
        Next
        FileClose(File_ID)
    End Sub


    ''' <summary>
    ''' Same layout and sizing as RSO_A_Beansp_ausgeben_10t, but each data row gets a 21st column,
    ''' E-Modul, read from the 4-D temp_Prog_Daten_Ber_TuE. The result goes to
    ''' &lt;name&gt;_10t_BE_Kayser.BER.
    ''' </summary>
    Public Shared Sub RSO_A_Beansp_ausgeben_10t_Kayser(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Daten_Ber(,,) As Object, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prob_ID_KAufbau(,) As Integer, ByVal temp_Prog_Daten_Ber_TuE(,,,) As Object)

        Dim Ausgabe_Text(1) As String
        ReDim Ausgabe_Text((temp_Prob_ID_KAufbau(0, 2) + 5) * temp_Prob_ID_KAufbau(0, 0) + 7)
        Ausgabe_Text(1) = "----------------------------------------------------------------------------------------------------------" & vbNewLine

        If Prog_Tool_Status = 1 Then
            Ausgabe_Text(2) = "Berechnungsergebnisse für Prognoserechnung: " & temp_Prog_RDO_RSO_Name & vbNewLine
        End If
        Ausgabe_Text(3) = "Anzahl fikt. K.-Aufbauten: " & temp_Prob_ID_KAufbau(0, 0) & vbNewLine
        Ausgabe_Text(4) = "Anzahl BZ (TOF): " & temp_Prob_ID_KAufbau(0, 2) & vbNewLine
        Ausgabe_Text(5) = "Ergebnisse bozogen auf: AL=10t" & vbNewLine
        Ausgabe_Text(6) = "Frequenz für Steifigkeiten: " & temp_Prog_Para_BerOpt(8) & vbNewLine
        Ausgabe_Text(7) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        Dim Zeile As Long = 7
        For QUADAVAN_DV_ID_Aufbau = 1 To temp_Prob_ID_KAufbau(0, 0)
            Zeile += 1
            Ausgabe_Text(Zeile) = "ID für fiktiven Konstruktionsaufbau: " & QUADAVAN_DV_ID_Aufbau & vbNewLine
            Zeile += 1
            Ausgabe_Text(Zeile) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
            Zeile += 1
            If temp_Prog_Para_BerOpt(2) = 1 Then
                Ausgabe_Text(Zeile) = "ID" & vbTab & "ncT" & vbTab & "TOF" & vbTab & "ALK" & vbTab & "Schicht.-Nr." & vbTab & "Schichtdicke" & vbTab & "Mat.-Bez." & vbTab & "Temp." & vbTab & "x" & vbTab & "y" & vbTab & "z" & vbTab & "sig_rad" & vbTab & "sig_tan" & vbTab & "sig_vert" & vbTab & "s_rad" & vbTab & "s_tan" & vbTab & "s_vert" & vbTab & "eps_rad" & vbTab & "eps_tan" & vbTab & "eps_vert" & vbTab & "E-Modul" & vbNewLine
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                Ausgabe_Text(Zeile) = "ID" & vbTab & "RDO" & vbTab & "TOF" & vbTab & "ALK" & vbTab & "Schicht.-Nr." & vbTab & "Schichtdicke" & vbTab & "Mat.-Bez." & vbTab & "Temp." & vbTab & "x" & vbTab & "y" & vbTab & "z" & vbTab & "sig_rad" & vbTab & "sig_tan" & vbTab & "sig_vert" & vbTab & "s_rad" & vbTab & "s_tan" & vbTab & "s_vert" & vbTab & "eps_rad" & vbTab & "eps_tan" & vbTab & "eps_vert" & vbTab & "E-Modul" & vbNewLine
            End If
            Zeile += 1
            Ausgabe_Text(Zeile) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
            For QUADAVAN_DV_ID_BZ_TOF As Long = 1 To temp_Prob_ID_KAufbau(0, 2)
                Zeile += 1
                For QUADAVAN_DV_ID_BZ_ALK As Long = 1 To 6
                    Ausgabe_Text(Zeile) &= Str2ValStr_Komma(temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, QUADAVAN_DV_ID_BZ_ALK)) & vbTab
                Next
                Ausgabe_Text(Zeile) = Ausgabe_Text(Zeile) & temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, 7) & vbTab
                For QUADAVAN_DV_ID_BZ_ALK As Long = 8 To 19
                    Ausgabe_Text(Zeile) &= Str2ValStr_Komma(temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, QUADAVAN_DV_ID_BZ_ALK)) & vbTab
                Next
                ' Column 20 ends with a tab here, not vbNewLine, because the E-Modul column
                ' follows it.
                Ausgabe_Text(Zeile) &= Str2ValStr_Komma(temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, 20)) & vbTab
                ' Column 5 of the row, under Schicht.-Nr., is converted implicitly from Object to
                ' Integer and used as the layer index into temp_Prog_Daten_Ber_TuE, whose fourth
                ' index 2 supplies the E-Modul. For example, a row whose column 5 holds 3 reads
                ' TuE(setup, row, 3, 2).
                Dim QUADAVAN_DV_ID_Schicht As Integer = temp_Prog_Daten_Ber(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, 5)
                Ausgabe_Text(Zeile) &= Str2ValStr_Komma(temp_Prog_Daten_Ber_TuE(QUADAVAN_DV_ID_Aufbau, QUADAVAN_DV_ID_BZ_TOF, QUADAVAN_DV_ID_Schicht, 2)) & vbNewLine
            Next
            Zeile += 1
            Ausgabe_Text(Zeile) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        Next

        Dim File_Pfad_temp As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim File_ID As Integer = FreeFile()
        FileOpen(File_ID, File_Pfad_temp & temp_Prog_RDO_RSO_Name & "_10t_BE_Kayser.BER", OpenMode.Output)
        For Zeile_aktuell = 1 To Zeile
            Print(File_ID, Ausgabe_Text(Zeile_aktuell))
        Next
        FileClose(File_ID)
    End Sub

    ''' <summary>
    ''' Writes &lt;name&gt;_ID_KA.IDD, the table that assigns layer classes to each fictitious
    ''' setup. temp_Prog_Aufbau(0,0) is used as layer count + 1. Columns 1 to temp_Prog_Aufbau(0,0)
    ''' - 1 of each temp_Prob_ID_KAufbau row hold one class per layer, and column
    ''' temp_Prog_Aufbau(0,0) holds the thickness class.
    ''' </summary>
    Public Shared Sub RSO_A_ID_KAufbau_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prob_ID_KAufbau(,) As Integer, ByVal temp_Prog_Aufbau(,) As Object)

        Dim Ausgabe_Text(1) As String
        ' The 7 header lines, the column header, one separator and one row per setup give setups +
        ' 9 lines, which matches the final Zeile.
        ReDim Ausgabe_Text(temp_Prob_ID_KAufbau(0, 0) + 9)
        Ausgabe_Text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Ausgabe_Text(2) = "Steuerdatei - Zuordnung der fiktiven Konstruktionsaufbauten" & vbNewLine
        Ausgabe_Text(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Ausgabe_Text(4) = "Berechnungsdatei: " & temp_Prog_RDO_RSO_Name & vbNewLine
        Ausgabe_Text(5) = "Anzahl fiktiver Konstruktionsaufbauten: " & temp_Prob_ID_KAufbau(0, 0) & vbNewLine
        ' The printed count uses the same bound, temp_Prog_Aufbau(0,0) - 1, as the layer columns
        ' below.
        Ausgabe_Text(6) = "Anzahl Schichten im Konstruktionsaufbau: " & temp_Prog_Aufbau(0, 0) - 1 & vbNewLine
        Ausgabe_Text(7) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        Dim Zeile As Long = 7
        Zeile += 1
        Ausgabe_Text(Zeile) = "ID-Nr."
        ' Column labels come from column 3 of each layer row of temp_Prog_Aufbau, with "-Kl."
        ' appended.
        For Schicht_ID As Long = 1 To temp_Prog_Aufbau(0, 0) - 1
            Ausgabe_Text(Zeile) = Ausgabe_Text(Zeile) & vbTab & temp_Prog_Aufbau(Schicht_ID, 3) & "-Kl."
        Next
        Ausgabe_Text(Zeile) = Ausgabe_Text(Zeile) & vbTab & "S.Dicken-Kl." & vbNewLine
        Zeile += 1
        Ausgabe_Text(Zeile) = "----------------------------------------------------------------------------------------------------------" & vbNewLine
        For ID_KAufbau As Long = 1 To temp_Prob_ID_KAufbau(0, 0)
            Zeile += 1
            ' The Long setup number is converted implicitly to form the start of the row text.
            Ausgabe_Text(Zeile) = ID_KAufbau
            For Schicht As Long = 1 To temp_Prog_Aufbau(0, 0) - 1
                Ausgabe_Text(Zeile) = Ausgabe_Text(Zeile) & vbTab & temp_Prob_ID_KAufbau(ID_KAufbau, Schicht)
            Next
            ' For example, with temp_Prog_Aufbau(0,0) = 4, columns 1 to 3 are layer classes and
            ' column 4 is printed last under S.Dicken-Kl., followed by the line end.
            Ausgabe_Text(Zeile) = Ausgabe_Text(Zeile) & vbTab & temp_Prob_ID_KAufbau(ID_KAufbau, temp_Prog_Aufbau(0, 0)) & vbNewLine
        Next

        Dim File_Pfad_temp As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim File_ID As Integer = FreeFile()
        FileOpen(File_ID, File_Pfad_temp & temp_Prog_RDO_RSO_Name & "_ID_KA.IDD", OpenMode.Output)
        For Zeile_aktuell = 1 To Zeile
            Print(File_ID, Ausgabe_Text(Zeile_aktuell))
        Next
        FileClose(File_ID)
    End Sub

    ''' <summary>
    ''' Writes &lt;name&gt;_ID.IDD, listing each of the temp_Prob_ID_KAufbau(0,1) load-case IDs with
    ''' the three entries of its temp_Prog_ID row. Every row also gets temp_Prog_Para_KontaktSp(1),
    ''' so that column holds the same value on each row.
    ''' </summary>
    Public Shared Sub RSO_A_ID_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Para_KontaktSp() As Object, ByVal temp_Prob_ID_KAufbau(,) As Integer, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prog_ID(,) As Object)
        Dim Ausgabe_Text(1) As String
        ' The header uses slots 1 to 8. Zeile starts at 9 and is incremented before use, so the
        ' first row lands at 10 and slot 9 gets no text. N rows therefore end at 9 + N, within the
        ' bound 10 + N.
        ReDim Ausgabe_Text(10 + temp_Prob_ID_KAufbau(0, 1))
        Ausgabe_Text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Ausgabe_Text(2) = "Steuerdatei - Zuordnung der Beanspruchungsvariationen (aus ALK und TOF)" & vbNewLine
        Ausgabe_Text(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Ausgabe_Text(4) = "Berechnung nach RSO :" & temp_Prog_RDO_RSO_Name & vbNewLine
        Ausgabe_Text(5) = "Anzahl BZ :" & temp_Prob_ID_KAufbau(0, 1) & vbNewLine
        Ausgabe_Text(6) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        If temp_Prog_Para_BerOpt(2) = 1 Then
            Ausgabe_Text(7) = "ID-Nr. | " & vbTab & "ALK | " & vbTab & "ncT | " & vbTab & "TOF | " & vbTab & "R/sig " & vbNewLine
        End If
        If temp_Prog_Para_BerOpt(2) = 2 Then
            Ausgabe_Text(7) = "ID-Nr. | " & vbTab & "ALK | " & vbTab & "RDO | " & vbTab & "TOF | " & vbTab & "R/sig " & vbNewLine
        End If
        Ausgabe_Text(8) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Dim Zeile As Integer = 9
        Dim Ausgabe_String As String
        For ID_BZ = 1 To temp_Prob_ID_KAufbau(0, 1)
            Zeile += 1
            Ausgabe_String = ID_BZ
            Ausgabe_String &= vbTab & temp_Prog_ID(ID_BZ, 1)
            Ausgabe_String &= vbTab & temp_Prog_ID(ID_BZ, 2)
            Ausgabe_String &= vbTab & temp_Prog_ID(ID_BZ, 3)
            Ausgabe_String &= vbTab & temp_Prog_Para_KontaktSp(1) & vbNewLine
            Ausgabe_Text(Zeile) = Ausgabe_String
        Next

        Dim File_Pfad_temp As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim File_ID As Integer = FreeFile()
        FileOpen(File_ID, File_Pfad_temp & temp_Prog_RDO_RSO_Name & "_ID.IDD", OpenMode.Output)
        For Zeile_aktuell = 1 To Zeile
            Print(File_ID, Ausgabe_Text(Zeile_aktuell))
        Next
        FileClose(File_ID)

    End Sub


    ''' <summary>
    ''' Writes &lt;name&gt;_Beansp.ERG with one governing strain value per setup and load case.
    ''' Unlike the other subs, it reads its counts from the result array itself:
    ''' temp_Prog_Daten_Ber(0,0,1) for setups and (0,0,0) for load cases. The value comes from
    ''' column 1 of each row.
    ''' </summary>
    Public Shared Sub RSO_A_Beansp_ausgeben(ByVal temp_Prog_RDO_RSO_Name As String, ByVal temp_Prog_Daten_Ber(,,) As Object, ByVal temp_Prog_Para_BerOpt() As Object, ByVal temp_Prog_BerPunkte(,) As Object)
        Dim Ausgabe_Text(1) As String
        ' Uses the same block arithmetic as the 10t reports: 7 + setups * (load cases + 5). For
        ' example, 1 setup with 4 cases gives 16, which is the last Zeile written.
        ReDim Ausgabe_Text(7 + temp_Prog_Daten_Ber(0, 0, 1) * (temp_Prog_Daten_Ber(0, 0, 0) + 5))
        Ausgabe_Text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Ausgabe_Text(2) = "Ergebnisdatei - Berechnung maßgebende Beanspruchungen" & vbNewLine
        Ausgabe_Text(3) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Ausgabe_Text(4) = "Berechnungsdatei :" & temp_Prog_RDO_RSO_Name & vbNewLine
        Ausgabe_Text(5) = "Anzahl fiktiver Konstruktionsaufbauten: " & temp_Prog_Daten_Ber(0, 0, 1) & vbNewLine
        Ausgabe_Text(6) = "Anzahl BZ (TOF und ALK) :" & temp_Prog_Daten_Ber(0, 0, 0) & vbNewLine
        Ausgabe_Text(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Dim Zeile As Integer = 7
        Dim Ausgabe_String As String
        For ID_KAufbau As Integer = 1 To temp_Prog_Daten_Ber(0, 0, 1)
            Zeile += 1
            Ausgabe_Text(Zeile) = "ID für fikt. K.-Aufbau : " & ID_KAufbau & vbNewLine
            Zeile += 1
            Ausgabe_Text(Zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            Zeile += 1
            ' temp_Prog_BerPunkte(0,1) chooses the value column label: 0 gives eps_rad, 1 gives
            ' eps_vert and 2 gives eps_max. Any other value leaves the header row unassigned.
            If temp_Prog_BerPunkte(0, 1) = 0 Then
                Ausgabe_Text(Zeile) = "ID-Nr. (TOF und ALK)" & vbTab & "eps_rad" & vbNewLine
            End If
            If temp_Prog_BerPunkte(0, 1) = 1 Then
                Ausgabe_Text(Zeile) = "ID-Nr. (TOF und ALK)" & vbTab & "eps_vert" & vbNewLine
            End If
            If temp_Prog_BerPunkte(0, 1) = 2 Then
                Ausgabe_Text(Zeile) = "ID-Nr. (TOF und ALK)" & vbTab & "eps_max" & vbNewLine
            End If
            Zeile += 1
            Ausgabe_Text(Zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
            ' The loop variable is Object, so the bound, the increment and the indexing into
            ' temp_Prog_Daten_Ber are resolved late-bound at run time.
            For QUADAVAN_DV_ID_BZ As Object = 1 To temp_Prog_Daten_Ber(0, 0, 0)
                Zeile += 1
                Ausgabe_Text(Zeile) = QUADAVAN_DV_ID_BZ & vbTab & temp_Prog_Daten_Ber(ID_KAufbau, QUADAVAN_DV_ID_BZ, 1) & vbNewLine
            Next
            Zeile += 1
            Ausgabe_Text(Zeile) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
        Next


        Dim File_Pfad_temp As String = Prog_Projekt_Pfad & "RDO-P\" & temp_Prog_RDO_RSO_Name & "\"
        Dim File_ID As Integer = FreeFile()
        FileOpen(File_ID, File_Pfad_temp & temp_Prog_RDO_RSO_Name & "_Beansp.ERG", OpenMode.Output)
        For Zeile_aktuell = 1 To Zeile
            Print(File_ID, Ausgabe_Text(Zeile_aktuell))
        Next
        FileClose(File_ID)
    End Sub


#End Region

End Class
