Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_5

Partial Module VA_SZSV_Steif_main

    ''' <summary>
    ''' Evaluates the fitted cosines of force (VA_Reg_Koeff row 1), vertical (row 3) and horizontal
    ''' deformation (row 4) after TP Asphalt-StB Teil 26 and writes the 22 values of the result list
    ''' of VA_SZSV_Steifigkeiten_Form_load into column 1 of VA_AWT_DataGrid_Erg:
    ''' σ = 2·F / (π·d·h), E = ΔF·(0.274 + μ) / (h·Δs(h)), ε(h) = Δσ(h) / E·(1 + 3μ), with μ after
    ''' Witczak at the test temperature. δ(1) and δ(2) are the phase lags of s(v) and s(h) behind F.
    ''' </summary>
    Public Sub VA_SZSV_Steifigkeiten_Auswertung(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim h, d, mu, f, a0, dF, ds_h, sig_o, sig_u, E As Double
        Dim Erg(22) As Object

        h = Str2Val(VA_MWD_PKDat(3))
        d = Str2Val(VA_MWD_PKDat(4))
        f = Str2Val(VA_MWD_Para(1))
        dF = VA_Reg_Doppelamplitude(1)
        ds_h = VA_Reg_Doppelamplitude(4)
        ' Without specimen geometry or the fits of force and horizontal deformation there is
        ' nothing to evaluate.
        If h <= 0 Or d <= 0 Or dF = 0 Or ds_h = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        mu = Str2Val(VA_MWD_Para(7))
        If mu = 0 Then mu = Func_QDZ_Witzack(Str2Val(VA_MWD_Para(2)))
        a0 = Str2Val(VA_Reg_Koeff(1, 1))
        sig_o = 2 * (a0 + dF / 2) / (PI * d * h)
        sig_u = 2 * (a0 - dF / 2) / (PI * d * h)
        E = dF * (0.274 + mu) / (h * ds_h)

        Erg(1) = VA_MWD_PKDat(1)
        Erg(2) = Round(Str2Val(VA_MWD_Para(2)), 1)
        Erg(3) = f
        Erg(4) = h
        Erg(5) = d
        Erg(6) = Str2Val(VA_MWD_PKDat(2))
        Erg(7) = VA_LW_Bereich_Text()
        Erg(8) = Round(dF, 1)
        Erg(9) = Round(Str2Val(VA_Reg_Koeff(1, 7)), 4)
        Erg(10) = Round(VA_Reg_Doppelamplitude(3), 5)
        Erg(11) = Round(Str2Val(VA_Reg_Koeff(3, 7)), 4)
        Erg(12) = Round(ds_h, 5)
        Erg(13) = Round(Str2Val(VA_Reg_Koeff(4, 7)), 4)
        Erg(14) = Round(sig_u, 4)
        Erg(15) = Round(sig_o, 4)
        Erg(16) = Round(sig_o - sig_u, 4)
        Erg(17) = Round(mu, 3)
        Erg(18) = Round((sig_o - sig_u) / E * (1 + 3 * mu) * 1000, 4)
        Erg(19) = Round(E, 0)
        ' Trend of s(h) (cosine with trend) per load cycle, related to the diameter.
        If f > 0 Then Erg(20) = Round(Str2Val(VA_Reg_Koeff(4, 4)) / f / d * 1000, 6) Else Erg(20) = 0
        Erg(21) = Round(VA_Reg_Phasenverschiebung(1, 3), 4)
        Erg(22) = Round(VA_Reg_Phasenverschiebung(1, 4), 4)

        For i = 1 To 22
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Erg(i)
        Next i
        temp_Error = 0
    End Sub

    ''' <summary>
    ''' Master curve of the SZSV stiffness moduli. The fit works on the same grids as the uniaxial
    ''' test (VA_AWT_DataGrid_MasterE and the limit moduli of VA_AWT_DataGrid_GrenzM_Para), so it is
    ''' that one.
    ''' </summary>
    Public Sub VA_SZSV_HK_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        VA_UniAxial_Steif_main.VA_UniAxial_Steifigkeiten_HK_bestimmen(F_VA_main, temp_Error)
    End Sub

    ''' <summary>
    ''' Draws the master curve into VA_AWT_Chart_MasterE, the chart the uniaxial test draws into.
    ''' </summary>
    Public Sub VA_SZSV_HK_Dia(ByRef F_VA_main As F_VA_main_, ByVal temp_Anz_Dat As Integer, ByVal Daten_MasterE(,) As Double, ByVal temp_Emax As Double, ByVal temp_Emin As Double, ByVal Koeff() As Double, ByVal temp_m As Double, ByVal Tr As Double)
        VA_UniAxial_Steif_main.VA_UniAxial_Steifigkeiten_HK_Dia(F_VA_main, temp_Anz_Dat, Daten_MasterE, temp_Emax, temp_Emin, Koeff, temp_m, Tr)
    End Sub

End Module
