Imports AD_0
Imports AD_Error.E_RDO_RSO

Module QUADAVAN_Asphalt_SpG

    ''' <summary>
    ''' Rutting check (Spurrinnengefährdung) of the RDO design: for the chosen temperature course
    ''' (RDO_Combo_SpG_TV) and surface temperature (RDO_Combo_SpG_TOF) every sublayer above the
    ''' subgrade gets its temperature at mid-depth, the stiffness at that temperature and the stresses
    ''' under the axle load of DIM_txt_SpG_AL below the wheel centre: Sig_1 vertical, Sig_2
    ''' horizontal, Sig_Dev = Sig_1 - Sig_2 (tension positive). The rows go to Prog_SpG_Erg and the
    ''' .SPG file, then into the table.
    ''' </summary>
    Public Sub QUADAVAN_Aspahlt_SpG_Berechnung(ByRef F_RDO_Asphalt As F_RDO_Asphalt_main_)
        Dim temp_T_Grad As Integer = F_RDO_Asphalt.RDO_Combo_SpG_TV.SelectedIndex + 1
        Dim temp_TOF As Double = Str2Val(F_RDO_Asphalt.RDO_Combo_SpG_TOF.SelectedItem)
        Dim temp_Last As Double = Str2Val(F_RDO_Asphalt.DIM_txt_SpG_AL.Text)
        Dim n As Integer = Prog_Aufbau(0, 0)
        Dim temp_Error As Integer = 0

        If Prog_RDO_RSO_Name = "" Then
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        If n < 2 Or temp_T_Grad < 1 Or F_RDO_Asphalt.RDO_Combo_SpG_TOF.SelectedIndex < 0 Then
            E_RDO_RSO_Error(201, Prog_SPN_index)
            Exit Sub
        End If

        ' Moduli of the unbound layers as for the design calculation.
        DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)
        If temp_Error > 0 Then
            E_RDO_RSO_Error(232, Prog_SPN_index)
            Exit Sub
        End If

        Dim MLT_Aufbau(n, 5) As Double
        Dim MLT_T(n) As Double
        Dim temp_Mitte As Double
        MLT_Aufbau(0, 0) = n
        For j = 1 To n
            If j = 1 Then
                temp_Mitte = Prog_Aufbau(1, 4) / 2
            Else
                temp_Mitte = Prog_Aufbau(j - 1, 5) + Prog_Aufbau(j, 4) / 2
            End If
            If Prog_Para_BerOpt(2) = 1 Then
                ' ncT: depth in cm, at most 35 cm.
                MLT_T(j) = AD_1.Func_1.Func_T_ncT(temp_T_Grad, temp_TOF, Math.Min(temp_Mitte / 10, 35), Para_ncT_TG)
                If MLT_T(j) < -20 Then MLT_T(j) = -20
            Else
                MLT_T(j) = AD_1.Func_1.Func_T_RDO(Para_RDO09_TG(temp_T_Grad), temp_TOF, temp_Mitte)
            End If
            MLT_Aufbau(j, 1) = j
            MLT_Aufbau(j, 2) = Prog_Aufbau(j, 4)
            MLT_Aufbau(j, 3) = Math.Round(QUADAVAN_SpG_Steifigkeit(Prog_Aufbau(j, 2), MLT_T(j)))
            MLT_Aufbau(j, 4) = Prog_Aufbau(j, 7)
            MLT_Aufbau(j, 5) = Prog_Aufbau(j, 6)
            If MLT_Aufbau(j, 3) <= 0 Or MLT_Aufbau(j, 4) <= 0 Then
                E_RDO_RSO_Error(230, Prog_SPN_index)
                Exit Sub
            End If
        Next

        ' Half axle on one circle: radius from Prog_Para_KontaktSp (1 = radius given, 2 = pressure given).
        Dim temp_Radius As Double
        Dim temp_Druck As Double
        If Prog_Para_KontaktSp(1) = 2 Then
            temp_Druck = Prog_Para_KontaktSp(3)
            temp_Radius = Math.Sqrt(10 * 1000 * temp_Last / 2 / (temp_Druck * Math.PI))
        Else
            temp_Radius = If(Str2Val(Prog_Para_KontaktSp(2)) > 0, Str2Val(Prog_Para_KontaktSp(2)), 150)
            temp_Druck = 10 * 1000 * temp_Last / 2 / (Math.PI * temp_Radius ^ 2)
        End If
        Dim MLT_Last(1, 5) As Double
        MLT_Last(0, 0) = 1
        MLT_Last(1, 1) = 1
        MLT_Last(1, 2) = temp_Druck
        MLT_Last(1, 3) = temp_Radius

        Dim MLT_Punkte(n - 1, 4) As Double
        MLT_Punkte(0, 0) = n - 1
        For j = 1 To n - 1
            MLT_Punkte(j, 1) = j
            MLT_Punkte(j, 4) = If(j = 1, Prog_Aufbau(1, 4) / 2, Prog_Aufbau(j - 1, 5) + Prog_Aufbau(j, 4) / 2)
        Next

        Dim MLT_Erg(n - 1, 1, 15) As Double
        Dim MLT_Status As Integer
        If AD_MLT.AD_MLT_Main.AD_MLT_calc(MLT_Erg, MLT_Aufbau, MLT_Last, MLT_Punkte, MLT_Status, Nothing) <> 0 Then
            E_RDO_RSO_Error(233, Prog_SPN_index)
            Exit Sub
        End If

        ReDim Prog_SpG_Erg(n - 1, 8)
        Prog_SpG_Erg(0, 0) = n - 1
        For j = 1 To n - 1
            Prog_SpG_Erg(j, 1) = j
            Prog_SpG_Erg(j, 2) = Prog_Aufbau(j, 2)
            Prog_SpG_Erg(j, 3) = Prog_Aufbau(j, 3)
            Prog_SpG_Erg(j, 4) = Math.Round(MLT_T(j), 1)
            Prog_SpG_Erg(j, 5) = MLT_Aufbau(j, 3)
            Prog_SpG_Erg(j, 6) = Math.Round(MLT_Erg(j, 1, 6), 4)
            Prog_SpG_Erg(j, 7) = Math.Round(MLT_Erg(j, 1, 4), 4)
            Prog_SpG_Erg(j, 8) = Math.Round(MLT_Erg(j, 1, 6) - MLT_Erg(j, 1, 4), 4)
        Next

        AD_DatVerw.QUADAVAN_DV.RDO_A_SpG_Erg_speichern(Prog_RDO_RSO_Name, Prog_SpG_Erg, temp_T_Grad, temp_TOF)
        Prog_RDO_Pruef(9) = 1
        F_RDO_Asphalt.QUADAVAN_Asphalt_SpG_Darstellung(temp_T_Grad, temp_TOF)
        F_RDO_Asphalt.QUADAVAN_Asphalt_GUI_Ansicht(-1)
    End Sub

    ''' <summary>
    ''' Stiffness [N/mm²] of a material of the loaded material database at temperature temp_T, by
    ''' the model of MDB_Daten_Steif(0, 1) for asphalt; HGT and soil take their stored modulus, FSS
    ''' and ToB the adapted one (Prog_SModul_MDB).
    ''' </summary>
    Private Function QUADAVAN_SpG_Steifigkeit(ByVal temp_Mat As String, ByVal temp_T As Double) As Double
        Dim i As Integer
        For i = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(i, 1) = temp_Mat Then Exit For
        Next
        If i > MDB_Daten_Steif(0, 0) Then Return 0
        Select Case MDB_Daten_Steif(i, 2)
            Case "ADS", "ABS", "ATS"
                Select Case MDB_Daten_Steif(0, 1)
                    Case 1
                        Return AD_1.Func_1.E_Modul_Typ1(MDB_Daten_Steif(i, 3), MDB_Daten_Steif(i, 4), temp_T, Prog_Para_BerOpt(8), MDB_Daten_Steif(i, 7), MDB_Daten_Steif(i, 8), MDB_Daten_Steif(i, 5), MDB_Daten_Steif(i, 6))
                    Case 2
                        Return AD_1.Func_1.E_Modul_polynom(MDB_Daten_Steif(i, 3), MDB_Daten_Steif(i, 4), MDB_Daten_Steif(i, 5), MDB_Daten_Steif(i, 6), MDB_Daten_Steif(i, 7), MDB_Daten_Steif(i, 8), temp_T)
                    Case 3, 4
                        Return AD_1.Func_1.E_Modul_Typ3(MDB_Daten_Steif(i, 8), MDB_Daten_Steif(i, 3), MDB_Daten_Steif(i, 4), MDB_Daten_Steif(i, 5), MDB_Daten_Steif(i, 6), MDB_Daten_Steif(i, 7), Prog_Para_BerOpt(8), temp_T)
                End Select
            Case "HGT", "Boden"
                Return MDB_Daten_Steif(i, 3)
            Case "FSS", "ToB"
                Return Prog_SModul_MDB(i)
        End Select
        Return 0
    End Function

End Module
