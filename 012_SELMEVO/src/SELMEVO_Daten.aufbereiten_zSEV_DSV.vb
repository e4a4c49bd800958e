Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_5

Partial Module SELMEVO_Daten

    ''' <summary>
    ''' Preparation for the dynamic stamp penetration test (dyn. SEV): one row per load cycle of
    ''' VA_MWD_Daten (after VA_MWD_Daten_aufbereiten_multi) in VA_MWD_Daten_long. Column 1 the
    ''' cycle N, 2 the largest force F(o), 3 the smallest force F(u), 4 the penetration depth
    ''' ET(dyn) [mm] at the unloaded point of the cycle; (0, 0) holds the cycle count.
    ''' </summary>
    Public Sub VA_MWD_Daten_aufbereiten_zSEV(ByRef temp_Error As Integer, ByRef F_VA_main As F_VA_main_)
        VA_MWD_Daten_Zyklen(temp_Error)
    End Sub

    ''' <summary>
    ''' Preparation for the uniaxial cyclic compression test (DSV): the cycles as for the dyn. SEV,
    ''' plus 4 the permanent strain ε [‰] = ET / PK height, 5 the strain rate ε* [‰/N·10^-4], 6 and 7
    ''' the stresses σ(u) and σ(o) [N/mm²] on the cylinder area, 10 the permanent deformation [mm]
    ''' and 11 the strain [‰] again, as the impulse creep curve evaluation reads them.
    ''' </summary>
    Public Sub VA_MWD_Daten_aufbereiten_DSV(ByRef temp_Error As Integer, ByRef F_VA_main As F_VA_main_)
        Dim h, A As Double
        Dim n As Integer

        VA_MWD_Daten_Zyklen(temp_Error)
        If temp_Error <> 0 Then Exit Sub

        h = Str2Val(VA_MWD_PKDat(3))
        A = PI / 4 * Str2Val(VA_MWD_PKDat(4)) ^ 2
        If h <= 0 Or A <= 0 Then
            temp_Error = 1
            Exit Sub
        End If

        n = VA_MWD_Daten_long(0, 0)
        For i = 1 To n
            VA_MWD_Daten_long(i, 10) = VA_MWD_Daten_long(i, 4)
            VA_MWD_Daten_long(i, 4) = VA_MWD_Daten_long(i, 10) / h * 1000
            VA_MWD_Daten_long(i, 11) = VA_MWD_Daten_long(i, 4)
            VA_MWD_Daten_long(i, 6) = VA_MWD_Daten_long(i, 3) / A
            VA_MWD_Daten_long(i, 7) = VA_MWD_Daten_long(i, 2) / A
        Next i
        ' Strain rate from the neighbouring cycles, per 10^4 cycles.
        For i = 1 To n
            Dim i1 As Integer = Max(i - 1, 1)
            Dim i2 As Integer = Min(i + 1, n)
            If VA_MWD_Daten_long(i2, 1) > VA_MWD_Daten_long(i1, 1) Then
                VA_MWD_Daten_long(i, 5) = (VA_MWD_Daten_long(i2, 4) - VA_MWD_Daten_long(i1, 4)) / (VA_MWD_Daten_long(i2, 1) - VA_MWD_Daten_long(i1, 1)) * 10000
            End If
        Next i
        ' Specimen height, as the impulse creep curve evaluation divides by (0, 3).
        VA_MWD_Daten_long(0, 3) = h
    End Sub

    ''' <summary>
    ''' Splits VA_MWD_Daten into its load cycles (column 2) and writes one row per cycle to
    ''' VA_MWD_Daten_long: N, max. force, min. force and the vertical deformation (column 7) at the
    ''' minimum of the force. Rows must be in ascending cycle order, as VA_MWD_Daten_aufbereiten_multi
    ''' leaves them.
    ''' </summary>
    Private Sub VA_MWD_Daten_Zyklen(ByRef temp_Error As Integer)
        Dim n As Integer = 0
        Dim N_alt As Double = Double.NaN

        For i = 1 To VA_MWD_Daten(0, 0)
            If VA_MWD_Daten(i, 2) <> N_alt Then n = n + 1 : N_alt = VA_MWD_Daten(i, 2)
        Next i
        If n = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        ReDim VA_MWD_Daten_long(n, 14)
        n = 0
        N_alt = Double.NaN
        For i = 1 To VA_MWD_Daten(0, 0)
            If VA_MWD_Daten(i, 2) <> N_alt Then
                n = n + 1
                N_alt = VA_MWD_Daten(i, 2)
                VA_MWD_Daten_long(n, 1) = N_alt
                VA_MWD_Daten_long(n, 2) = VA_MWD_Daten(i, 4)
                VA_MWD_Daten_long(n, 3) = VA_MWD_Daten(i, 4)
                VA_MWD_Daten_long(n, 4) = Abs(VA_MWD_Daten(i, 7))
            End If
            If VA_MWD_Daten(i, 4) > VA_MWD_Daten_long(n, 2) Then VA_MWD_Daten_long(n, 2) = VA_MWD_Daten(i, 4)
            If VA_MWD_Daten(i, 4) < VA_MWD_Daten_long(n, 3) Then
                VA_MWD_Daten_long(n, 3) = VA_MWD_Daten(i, 4)
                VA_MWD_Daten_long(n, 4) = Abs(VA_MWD_Daten(i, 7))
            End If
        Next i
        VA_MWD_Daten_long(0, 0) = n
    End Sub

    ''' <summary>
    ''' Peak-to-peak value of the cosine fit in row k of VA_Reg_Koeff: twice the amplitude.
    ''' </summary>
    Public Function VA_Reg_Doppelamplitude(ByVal k As Integer) As Double
        Return 2 * Abs(Str2Val(VA_Reg_Koeff(k, 2)))
    End Function

    ''' <summary>
    ''' Phase lag [rad] of the fitted curve k2 behind the fitted curve k1, in -π to π. A negative
    ''' amplitude counts as a phase shift of π.
    ''' </summary>
    Public Function VA_Reg_Phasenverschiebung(ByVal k1 As Integer, ByVal k2 As Integer) As Double
        Dim phi(2) As Double
        Dim k() As Integer = {0, k1, k2}
        Dim d As Double

        For i = 1 To 2
            phi(i) = Str2Val(VA_Reg_Koeff(k(i), 3))
            If Str2Val(VA_Reg_Koeff(k(i), 2)) < 0 Then phi(i) = phi(i) + PI
        Next i
        d = phi(1) - phi(2)
        Do While d > PI
            d = d - 2 * PI
        Loop
        Do While d <= -PI
            d = d + 2 * PI
        Loop
        Return d
    End Function

    ''' <summary>
    ''' Cross-section [mm²] of the specimen: a cylinder of diameter VA_MWD_PKDat(4) when
    ''' VA_AWG_config(3, 2) = 1, otherwise the prism section width VA_MWD_PKDat(4) times height
    ''' VA_MWD_PKDat(5).
    ''' </summary>
    Public Function VA_PK_Querschnitt() As Double
        If VA_AWG_config(3, 2) = 1 Then
            Return PI / 4 * Str2Val(VA_MWD_PKDat(4)) ^ 2
        Else
            Return Str2Val(VA_MWD_PKDat(4)) * Str2Val(VA_MWD_PKDat(5))
        End If
    End Function

    ''' <summary>
    ''' Load cycle range of the evaluated data as text, e.g. "98-102".
    ''' </summary>
    Public Function VA_LW_Bereich_Text() As String
        Return CStr(VA_MWD_Para(3)) & "-" & CStr(VA_MWD_Para(4))
    End Function

    ''' <summary>
    ''' Load cycle N(Makro) at the maximum of the fitted energy ratio (VA_Reg_Koeff row 2, the
    ''' polynomial of order 4 the fatigue charts draw) between the cycles VA_MWD_Daten_long(0, 1)
    ''' and (0, 2).
    ''' </summary>
    Public Function VA_ER_N_Makro() As Double
        Dim k(5) As Double
        Dim N, N_max, ER, ER_max, dN As Double

        For i = 1 To 5
            k(i) = Str2Val(VA_Reg_Koeff(2, i))
        Next i
        dN = (Str2Val(VA_MWD_Daten_long(0, 2)) - Str2Val(VA_MWD_Daten_long(0, 1))) / 1000
        If dN <= 0 Then Return Str2Val(VA_MWD_Daten_long(0, 1))
        N_max = VA_MWD_Daten_long(0, 1)
        ER_max = Double.MinValue
        For j = 0 To 1000
            N = VA_MWD_Daten_long(0, 1) + j * dN
            ER = func_poly(4, N, k)
            If ER > ER_max Then ER_max = ER : N_max = N
        Next j
        Return Round(N_max, 0)
    End Function

End Module
