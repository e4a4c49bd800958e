Imports AD_1

' AD_1: the regression and root finding that the evaluation modules build on.
Public Class AD1Tests

    <Fact>
    Public Sub Reg_Poly_fits_a_line_slope_first_as_VA_reads_it()
        ' VA_4PB_Erm_main reads a(1) as the slope and a(2) as the intercept.
        Dim x() As Double = {0, 1, 2, 3, 4}
        Dim y() As Double = {0, 3, 5, 7, 9}
        Dim a(2) As Double
        Func_3.Reg_Poly(4, 1, x, y, a)
        Assert.Equal(2.0, a(1), 9)
        Assert.Equal(1.0, a(2), 9)
    End Sub

    <Fact>
    Public Sub Reg_Poly_and_func_poly_reproduce_a_quadratic()
        Dim x(6) As Double, y(6) As Double
        For i = 1 To 6
            x(i) = i
            y(i) = 2 * i * i - 3 * i + 5
        Next
        Dim a(3) As Double
        Func_3.Reg_Poly(6, 2, x, y, a)
        Assert.Equal(2.0, a(1), 6)
        Assert.Equal(-3.0, a(2), 6)
        Assert.Equal(5.0, a(3), 6)
        Assert.Equal(2 * 2.5 * 2.5 - 3 * 2.5 + 5, Func_3.func_poly(2, 2.5, a), 6)
    End Sub

    <Fact>
    Public Sub AD_math_Poly3_finds_three_real_roots_or_one()
        ' (x-1)(x-2)(x-3) = x³ - 6x² + 11x - 6
        Dim EW() As Double = Nothing
        Func_4.AD_math_Poly3(New Double() {0, 1, -6, 11, -6}, EW)
        Assert.Equal(3.0, EW(0))
        Dim roots = {EW(1), EW(2), EW(3)}.OrderBy(Function(r) r).ToArray()
        Assert.Equal(1.0, roots(0), 6)
        Assert.Equal(2.0, roots(1), 6)
        Assert.Equal(3.0, roots(2), 6)
        ' x³ + x + 10 = (x + 2)(x² - 2x + 5): one real root
        Func_4.AD_math_Poly3(New Double() {0, 1, 0, 1, 10}, EW)
        Assert.Equal(1.0, EW(0))
        Assert.Equal(-2.0, EW(1), 6)
        ' (x - 1.3)³: rounding leaves p and the discriminant about 1E-15 and 2E-31, not 0
        Func_4.AD_math_Poly3(New Double() {0, 1, -3.9, 5.07, -2.197}, EW)
        Assert.Equal(3.0, EW(0))
        Assert.All({EW(1), EW(2), EW(3)}, Sub(r) Assert.Equal(1.3, r, 6))
    End Sub

    <Fact>
    Public Sub AD_math_HauptSp_gives_principal_stresses()
        ' A tensor with an xy shear: principal values 5, 1 (from the 2x2 block) and 2.
        Dim t(3, 3) As Double
        t(1, 1) = 3 : t(2, 2) = 3 : t(1, 2) = 2 : t(2, 1) = 2 : t(3, 3) = 2
        Dim HSp(3) As Double
        Func_4.AD_math_HauptSp(t, HSp)
        Dim s = {HSp(1), HSp(2), HSp(3)}.OrderBy(Function(r) r).ToArray()
        Assert.Equal(1.0, s(0), 6)
        Assert.Equal(2.0, s(1), 6)
        Assert.Equal(5.0, s(2), 6)
    End Sub

    <Fact>
    Public Sub AD_math_HauptSp_of_pure_shear_gives_plus_and_minus_the_shear()
        ' Only an xy shear of 4: principal values 4, 0 and -4.
        Dim t(3, 3) As Double
        t(1, 2) = 4 : t(2, 1) = 4
        Dim HSp(3) As Double
        Func_4.AD_math_HauptSp(t, HSp)
        Assert.Equal(4.0, HSp(1), 6)
        Assert.Equal(0.0, HSp(2), 6)
        Assert.Equal(-4.0, HSp(3), 6)
    End Sub

    <Fact>
    Public Sub AD_math_HauptSp_of_a_tensor_with_a_repeated_principal_stress()
        ' An xy shear of 1 on 3, 3 and 4: principal values 4 twice and 2; rounding leaves the
        ' discriminant about 3E-16 instead of 0.
        Dim t(3, 3) As Double
        t(1, 1) = 3 : t(2, 2) = 3 : t(1, 2) = 1 : t(2, 1) = 1 : t(3, 3) = 4
        Dim HSp(3) As Double
        Func_4.AD_math_HauptSp(t, HSp)
        Assert.Equal(4.0, HSp(1), 6)
        Assert.Equal(4.0, HSp(2), 6)
        Assert.Equal(2.0, HSp(3), 6)
    End Sub

End Class
