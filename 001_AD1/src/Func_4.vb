''' <summary>
''' Finds the three principal values of a symmetric 3×3 tensor. AD_math_HauptSp forms the invariants
''' and hands the characteristic cubic to AD_math_Poly3. AD_math_Poly3 solves it by Cardano's
''' method, using the sign-keeping cube root AD_math_sqrt3. The values are then sorted from largest
''' to smallest. Only the diagonal and the upper triangle of the tensor are read.
''' </summary>
Public Class Func_4

    ''' <summary>
    ''' Solves Faktor(1)x³+Faktor(2)x²+Faktor(3)x+Faktor(4)=0, where Faktor(1) must be nonzero. EW
    ''' is reallocated to 0..3: EW(0) holds the count of real roots, 1 or 3, and EW(1..3) holds the
    ''' roots. In the one-root case EW(2) and EW(3) stay 0.
    ''' </summary>
    Public Shared Sub AD_math_Poly3(ByVal Faktor() As Double, ByRef EW() As Double)

        Dim A As Double
        Dim B As Double
        Dim C As Double
        Dim D As Double
        Dim Bn As Double
        Dim Cn As Double
        Dim Dn As Double
        Dim P2 As Double
        Dim Q2 As Double
        Dim H As Double
        Dim u As Double
        Dim V As Double
        Dim x1 As Double
        Dim x2 As Double
        Dim X3 As Double
        Dim Re2 As Double
        Dim Re3 As Double
        Dim Q3 As Double

        ReDim EW(3)
        Dim eps As Double = 1.0E-300

        A = Faktor(1)
        B = Faktor(2)
        C = Faktor(3)
        D = Faktor(4)

        'Substitution zur Normierung: x_hoch3 + px + q = 0
        Bn = B / A
        Cn = C / A
        Dn = D / A
        P2 = Cn - Bn ^ 2 / 3
        ' At a triple root P2 is zero and at a double root the two terms of H cancel, but rounding
        ' leaves about 1E-16 of the terms they are made of, with either sign: within that they count
        ' as zero.
        If Math.Abs(P2) <= 1.0E-14 * (Math.Abs(Cn) + Bn ^ 2) Then P2 = 0
        ' Shifting x = t - Bn/3 removes the square term and leaves t³ + P2·t + Q2 = 0. H is its
        ' discriminant, and its sign picks the case below.
        Q2 = 2 * Bn ^ 3 / 27 - Bn * Cn / 3 + Dn
        H = (Q2 / 2) ^ 2 + (P2 / 3) ^ 3
        If Math.Abs(H) <= 1.0E-14 * (Math.Abs(Q2) * (Math.Abs(Bn) ^ 3 + Math.Abs(Bn * Cn) + Math.Abs(Dn)) + P2 ^ 2 * (Math.Abs(Cn) + Bn ^ 2)) Then H = 0

        'Lösung der kubischen Gleichung x_hoch3 + px + q = 0
        u = AD_math_sqrt3((-(Q2 / 2)) + System.Math.Sqrt(H))
        ' u and V are used only when H is positive. For negative H, Sqrt returns NaN and the
        ' trigonometric branch handles the roots instead.
        V = AD_math_sqrt3((-(Q2 / 2)) - System.Math.Sqrt(H))

        'Fallunterscheidung bez.d. Vorzeichens d. Diskriminante H
        If H > eps Then
            'eine reelle und zwei komplexe Lösungen
            x1 = (u + V)
            Re2 = (-(u + V) / 2)
            Re3 = (-(u + V) / 2)
            Q3 = ((u - V) / 2) * System.Math.Sqrt(3)
            'Rück-Substitution
            x1 = (x1 - B / (3 * A))
            EW(0) = 1
        End If

        ' With eps at 1E-300, the snapped H and P2 decide the case, and both being zero means a
        ' triple root.
        If (H <= eps) And (H >= -eps) And (P2 <= eps) And (P2 >= -eps) Then
            'drei reelle Lösungen und zwar p=q=0
            x1 = (-B / (3 * A))
            x2 = x1
            X3 = x1
            EW(0) = 3
        End If
        If (H <= eps) And (H >= -eps) And ((P2 < -eps) Or (P2 > eps)) Then
            'drei reelle Lösungen und zwar Entartung von 2 Lösungen
            x1 = (3 * Q2 / P2 - (B / (3 * A)))
            x2 = (-3 * Q2 / (2 * P2) - (B / (3 * A)))
            X3 = x2
            EW(0) = 3
        End If

        If H < -eps Then
            'drei verschiedene reelle Lösungen
            x1 = (System.Math.Sqrt(-(4 / 3) * P2) * System.Math.Cos((1 / 3) * System.Math.Acos(-((Q2 / 2) * System.Math.Sqrt(-27 / P2 ^ 3)))) - B / (3 * A))
            x2 = (-System.Math.Sqrt(-(4 / 3) * P2) * System.Math.Cos((1 / 3) * System.Math.Acos(-((Q2 / 2) * System.Math.Sqrt(-27 / P2 ^ 3))) + Math.PI / 3) - B / (3 * A))
            X3 = (-System.Math.Sqrt(-(4 / 3) * P2) * System.Math.Cos((1 / 3) * System.Math.Acos(-((Q2 / 2) * System.Math.Sqrt(-27 / P2 ^ 3))) - Math.PI / 3) - B / (3 * A))
            EW(0) = 3
        End If

        EW(1) = x1
        EW(2) = x2
        EW(3) = X3

    End Sub

    ''' <summary>
    ''' Returns a real cube root that keeps the sign, because a fractional power of a negative
    ''' Double is NaN. So -8 gives -2, and 0 passes through the Else branch and still yields 0.
    ''' </summary>
    Public Shared Function AD_math_sqrt3(ByVal x As Double) As Double


        If x = 0 Then
            AD_math_sqrt3 = 0
        End If

        If x > 0 Then
            AD_math_sqrt3 = x ^ (1 / 3)
        Else
            AD_math_sqrt3 = -((System.Math.Abs(x)) ^ (1 / 3))
        End If

        AD_math_sqrt3 = AD_math_sqrt3

    End Function

    ''' <summary>
    ''' HSp must already hold indices 1 to 3 for the zero and diagonal cases. The cubic path
    ''' reallocates it to 0..3.
    ''' </summary>
    Public Shared Sub AD_math_HauptSp(ByVal Sp_Tensor(,) As Double, ByRef HSp() As Double)

        Dim I3 As Double
        Dim I2 As Double
        Dim I1 As Double
        Dim a11 As Double
        Dim a22 As Double
        Dim a33 As Double
        Dim a12 As Double
        Dim a13 As Double
        Dim a23 As Double
        Dim i As Integer

        ' When all normal and shear stresses are 0, the result is three zeros.
        If ((Sp_Tensor(1, 1) = 0) And (Sp_Tensor(2, 2) = 0) And (Sp_Tensor(3, 3) = 0) And (Sp_Tensor(1, 2) = 0) And (Sp_Tensor(1, 3) = 0) And (Sp_Tensor(2, 3) = 0)) Then
            HSp(1) = 0
            HSp(2) = 0
            HSp(3) = 0
            Exit Sub
        End If
        ' With no shear terms, the diagonal entries are already the principal values.
        If ((Sp_Tensor(1, 2) = 0) And (Sp_Tensor(1, 3) = 0) And (Sp_Tensor(2, 3) = 0)) Then
            HSp(1) = Sp_Tensor(1, 1)
            HSp(2) = Sp_Tensor(2, 2)
            HSp(3) = Sp_Tensor(3, 3)
        Else
            Dim ParaMatrix1(4) As Double
            a11 = Sp_Tensor(1, 1)
            a22 = Sp_Tensor(2, 2)
            a33 = Sp_Tensor(3, 3)
            a12 = Sp_Tensor(1, 2)
            a13 = Sp_Tensor(1, 3)
            a23 = Sp_Tensor(2, 3)

            'Berechnung der Invarianten I1, I2, I3
            '1. Invariante
            I1 = (a11 + a22 + a33)
            '2. Invariante
            I2 = (a11 * a22 + a22 * a33 + a11 * a33 - a12 ^ 2 - a23 ^ 2 - a13 ^ 2)
            '3.Invariante
            I3 = (a11 * a22 * a33 + 2 * a12 * a23 * a13 - a11 * a23 ^ 2 - a33 * a12 ^ 2 - a22 * a13 ^ 2)

            ' These are the coefficients of λ³ - I1λ² + I2λ - I3 = 0, in the order AD_math_Poly3
            ' expects.
            ParaMatrix1(1) = 1
            ParaMatrix1(2) = -I1
            ParaMatrix1(3) = I2
            ParaMatrix1(4) = -I3

            AD_math_Poly3(ParaMatrix1, HSp)
        End If

        'Sortierung: Hilf(1) = Maximum, Hilf(2) = mittlerer Wert, Hilf(3) = Minimum
        Dim Hilf(3) As Double

        Hilf(1) = HSp(1)

        If (HSp(2) > Hilf(1)) Then
            Hilf(1) = HSp(2)
        End If

        If (HSp(3) > Hilf(1)) Then
            Hilf(1) = HSp(3)
        End If

        Hilf(3) = HSp(1)

        If (HSp(2) < Hilf(3)) Then
            Hilf(3) = HSp(2)
        End If

        If (HSp(3) < Hilf(3)) Then
            Hilf(3) = HSp(3)
        End If

        ' The middle value is a repeated value if there is one, otherwise the value equal to
        ' neither extreme. For example, (2, 7, -1) sorts to (7, 2, -1), and (5, 5, 1) stays (5, 5,
        ' 1).
        If (HSp(1) = HSp(2)) Or (HSp(1) = HSp(3)) Then
            Hilf(2) = HSp(1)
        ElseIf HSp(2) = HSp(3) Then
            Hilf(2) = HSp(2)
        End If

        If (HSp(1) <> Hilf(1)) And (HSp(1) <> Hilf(3)) Then
            Hilf(2) = HSp(1)
        End If
        If (HSp(2) <> Hilf(1)) And (HSp(2) <> Hilf(3)) Then
            Hilf(2) = HSp(2)
        End If
        If (HSp(3) <> Hilf(1)) And (HSp(3) <> Hilf(3)) Then
            Hilf(2) = HSp(3)
        End If

        For i = 1 To 3
            HSp(i) = Hilf(i)
        Next i
    End Sub

End Class
