Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_5

Partial Module VA_UniAxial_Steif_main

    ''' <summary>
    ''' Evaluates the fitted cosines of force (VA_Reg_Koeff row 1), vertical (row 3) and horizontal
    ''' deformation (row 4) of the uniaxial test and writes the 25 values of the result list of
    ''' VA_UniAxial_Steifigkeiten_Form_load into column 1 of VA_AWT_DataGrid_Erg: σ = F / A,
    ''' ε(v) = Δs(v) / measuring base, ε(h) = Δs(h) / specimen width, μ = ε(h) / ε(v) and
    ''' E = Δσ(v) / ε(v). δ(1) and δ(2) are the phase lags of s(v) and s(h) behind F.
    ''' </summary>
    Public Sub VA_UniAxial_Steifigkeiten_Auswertung(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim A, MB, b, f, a0, dF, ds_v, ds_h, eps_v, eps_h As Double
        Dim Erg(25) As Object

        A = VA_PK_Querschnitt()
        b = Str2Val(VA_MWD_PKDat(4))
        ' Measuring base of the vertical transducers from the test machine configuration, else the
        ' specimen height.
        MB = Str2Val(VA_PM_config(VA_PM_config(0, 3), 6))
        If MB <= 0 Then MB = Str2Val(VA_MWD_PKDat(3))
        f = Str2Val(VA_MWD_Para(1))
        dF = VA_Reg_Doppelamplitude(1)
        ds_v = VA_Reg_Doppelamplitude(3)
        ds_h = VA_Reg_Doppelamplitude(4)
        If A <= 0 Or MB <= 0 Or dF = 0 Or ds_v = 0 Then
            temp_Error = 1
            Exit Sub
        End If
        a0 = Str2Val(VA_Reg_Koeff(1, 1))
        eps_v = ds_v / MB * 1000
        eps_h = ds_h / b * 1000

        Erg(1) = VA_MWD_PKDat(1)
        Erg(2) = Round(Str2Val(VA_MWD_Para(2)), 1)
        Erg(3) = f
        Erg(4) = VA_MWD_PKDat(3)
        Erg(5) = VA_MWD_PKDat(4)
        If VA_AWG_config(3, 2) = 2 Then Erg(6) = VA_MWD_PKDat(5)
        Erg(7) = MB
        Erg(8) = Str2Val(VA_MWD_PKDat(2))
        Erg(9) = VA_LW_Bereich_Text()
        Erg(10) = Round(dF, 1)
        Erg(11) = Round(Str2Val(VA_Reg_Koeff(1, 7)), 4)
        Erg(12) = Round(ds_v, 5)
        Erg(13) = Round(Str2Val(VA_Reg_Koeff(3, 7)), 4)
        Erg(14) = Round(ds_h, 5)
        Erg(15) = Round(Str2Val(VA_Reg_Koeff(4, 7)), 4)
        Erg(16) = Round((a0 - dF / 2) / A, 4)
        Erg(17) = Round((a0 + dF / 2) / A, 4)
        Erg(18) = Round(dF / A, 4)
        Erg(19) = Round(eps_v, 4)
        Erg(20) = Round(eps_h, 4)
        Erg(21) = Round(eps_h / eps_v, 3)
        Erg(22) = Round(dF / A / (eps_v / 1000), 0)
        If f > 0 Then Erg(23) = Round(Str2Val(VA_Reg_Koeff(4, 4)) / f / b * 1000, 6) Else Erg(23) = 0
        Erg(24) = Round(VA_Reg_Phasenverschiebung(1, 3), 4)
        Erg(25) = Round(VA_Reg_Phasenverschiebung(1, 4), 4)

        For i = 1 To 25
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Erg(i)
        Next i
        temp_Error = 0
    End Sub

End Module
