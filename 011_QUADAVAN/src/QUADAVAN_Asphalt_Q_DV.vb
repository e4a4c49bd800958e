Imports AD_0.Mod_0

Module QUADAVAN_Asphalt_Q_DV

    ''' <summary>
    ''' Writes the lateral distribution of the cross-section model (RDO\Name\Name_QV.SPE) in the layout
    ''' QUADAVAN_DV.RDO_A_Q_QV_einlesen reads: line 5 class count, lines 6-9 mean, class width,
    ''' standard deviation and lower probability (all from column 17), from line 12 one class
    ''' probability per line (from column 13).
    ''' </summary>
    Public Sub RDO_A_Q_QV_speichern(ByVal temp_Name As String, ByVal temp_RDO_Q_Gen_QV(,) As Object)

        Dim Pos_RT As Integer
        Dim datei_string As String
        Dim anz_QV As Integer = temp_RDO_Q_Gen_QV(0, 0)

        datei_string = Prog_Projekt_Pfad & "RDO\" & temp_Name & "\"
        Pos_RT = FreeFile()
        FileOpen(Pos_RT, datei_string & temp_Name & "_QV." & "SPE", OpenMode.Output)

        Print(Pos_RT, "####################################################################" & vbCrLf)
        Print(Pos_RT, "Bezeichnung für Querschnittsmodell: " & temp_Name & vbCrLf)
        Print(Pos_RT, "####################################################################" & vbCrLf)
        Print(Pos_RT, "Querverteilung" & vbCrLf)
        Print(Pos_RT, "Anzahl Klassen: " & CStr(anz_QV) & vbCrLf)
        Print(Pos_RT, "Mittelwert:     " & CStr(temp_RDO_Q_Gen_QV(0, 1)) & vbCrLf)
        Print(Pos_RT, "Klassenbreite:  " & CStr(temp_RDO_Q_Gen_QV(0, 2)) & vbCrLf)
        Print(Pos_RT, "Standardabw.:   " & CStr(temp_RDO_Q_Gen_QV(0, 3)) & vbCrLf)
        Print(Pos_RT, "Unterschr.-W.:  " & Format(AD_0.Func_2.Str2Val(temp_RDO_Q_Gen_QV(0, 4)), "0.0000000000") & vbCrLf)
        Print(Pos_RT, "####################################################################" & vbCrLf)
        Print(Pos_RT, "Klasse      Wahrscheinlichkeit" & vbCrLf)
        For i = 1 To anz_QV
            Print(Pos_RT, "Kl. " & CStr(i).PadLeft(4) & "    " & Format(AD_0.Func_2.Str2Val(temp_RDO_Q_Gen_QV(1, i)), "0.00000000") & vbCrLf)
        Next
        Print(Pos_RT, "####################################################################" & vbCrLf)

        FileClose(Pos_RT)

    End Sub

End Module
