''' <summary>
''' Fits model curves to measured points by least squares. The reg_sig functions sum squared
''' residuals for the model chosen by func_index. reg_gradient* differentiate that sum numerically
''' per coefficient, and reg_matrix* differentiate those gradients again to build a
''' finite-difference Hessian, so callers use the sig, gradient and matrix routines with the same
''' suffix together. The _fix and _multi variants map free parameters onto model coefficients
''' through kn and kf. Reg_Poly builds the polynomial normal equations and solves them with gauss,
''' and R_quad rates a fit. Arrays are 1-based, and the work arrays allow at most 50 coefficients.
''' </summary>
Public Class Func_3

#Region "Regression"

    ''' <summary>
    ''' Writes the forward-difference gradient of reg_sig into g. Each coefficient is bumped alone
    ''' in the copy k2 and then restored, so k itself is not changed. The step is |k(i)*fak| + par,
    ''' where par keeps it nonzero for a coefficient of 0. For example, k(i)=2, fak=0.001 and
    ''' par=1E-6 give h=0.002001.
    ''' </summary>
    Public Shared Sub reg_gradient(ByVal n As Integer, ByVal np As Integer, ByVal x() As Double, ByVal y() As Double, _
                                   ByRef k() As Double, ByRef g() As Double, ByVal freq As Double, ByVal func_index As Integer, _
                                   ByVal fak As Double, ByVal par As Double)

        Dim i As Integer
        Dim a As Double
        Dim k2(50) As Double
        Dim h As Double
        For i = 1 To n
            k2(i) = k(i)
        Next i
        'zur Berechnung zukünftiger Funktionswerte
        a = reg_sig(np, x, y, k, freq, func_index)

        For i = 1 To n
            h = Math.Abs(k(i) * fak) + par
            k2(i) = k(i) + h
            g(i) = (reg_sig(np, x, y, k2, freq, func_index) - a) / h
            k2(i) = k(i)
        Next i

    End Sub

    ''' <summary>
    ''' Uses the same scheme as reg_gradient, but the residual sum comes from reg_sig_fix, so kf and
    ''' kn decide which model coefficients are free.
    ''' </summary>
    Public Shared Sub reg_gradient_fix(ByVal n As Integer, ByVal np As Integer, ByVal x() As Double, ByVal y() As Double, _
                                   ByRef k() As Double, ByVal kf() As Double, ByVal kn() As Integer, _
                                   ByRef g() As Double, ByVal freq As Double, ByVal func_index As Integer, _
                                   ByVal fak As Double, ByVal par As Double)

        Dim i As Integer
        Dim a As Double
        Dim k2(50) As Double
        Dim h As Double
        For i = 1 To n
            k2(i) = k(i)
        Next i
        'zur Berechnung zukünftiger Funktionswerte
        a = reg_sig_fix(np, x, y, k, kf, kn, freq, func_index)

        For i = 1 To n
            h = Math.Abs(k(i) * fak) + par
            k2(i) = k(i) + h
            g(i) = (reg_sig_fix(np, x, y, k2, kf, kn, freq, func_index) - a) / h
            k2(i) = k(i)
        Next i

    End Sub

    ''' <summary>
    ''' Uses the same scheme for the two-input model, reading x1 and x2 pairwise for each point.
    ''' </summary>
    Public Shared Sub reg_gradient_multi(ByVal n As Integer, ByVal np As Integer, ByVal x1() As Double, ByVal x2() As Double, ByVal y() As Double, _
                                   ByVal k() As Double, ByRef g() As Double, _
                                   ByVal kf() As Double, ByVal kn() As Integer, _
                                   ByVal func_index As Integer, ByVal fak As Double, ByVal par As Double)

        Dim i As Integer
        Dim a As Double
        Dim k2(50) As Double
        Dim h As Double

        For i = 1 To n
            k2(i) = k(i)
        Next i
        'zur Berechnung zukünftiger Funktionswerte
        a = reg_sig_multi(np, x1, x2, y, k, kf, kn, func_index)

        For i = 1 To n
            h = Math.Abs(k(i) * fak) + par
            k2(i) = k(i) + h
            g(i) = (reg_sig_multi(np, x1, x2, y, k2, kf, kn, func_index) - a) / h
            k2(i) = k(i)
        Next i

    End Sub

    ''' <summary>
    ''' Fills hlpmat(i,j) with the change of gradient component i per step in coefficient j. f0 must
    ''' be the gradient at Koeff, computed with the same fak and par, because each column subtracts
    ''' it from a gradient taken at the shifted point.
    ''' </summary>
    Public Shared Sub reg_matrix(ByVal n As Integer, ByVal np As Integer, ByVal x() As Double, ByVal y() As Double, _
                                     ByVal Koeff() As Double, ByVal f0() As Double, ByRef hlpmat(,) As Double, _
                                     ByVal freq As Double, ByVal func_index As Integer, ByVal fak As Double, ByVal par As Double)

        Dim i, j As Integer
        Dim g(50), g0(50) As Double
        Dim h As Double 'Definitionsänderung

        For i = 1 To n
            g0(i) = Koeff(i)
        Next i

        For j = 1 To n

            h = Math.Abs(Koeff(j) * fak) + par
            ' g0 is a working copy, so Koeff never changes. Only coefficient j is shifted for this
            ' column, and the reset after the column keeps every column a shift in one
            ' coefficient.
            g0(j) = Koeff(j) + h
            reg_gradient(n, np, x, y, g0, g, freq, func_index, fak, par)
            For i = 1 To n
                'Matrix:=(Funktionswert Gradient - Funktionswert Original)/ Änderung des Koeffizienten
                hlpmat(i, j) = (g(i) - f0(i)) / h
            Next i
            g0(j) = Koeff(j)

        Next j

    End Sub

    ''' <summary>
    ''' Repeats reg_matrix for the fixed-coefficient models, taking its gradients from
    ''' reg_gradient_fix with the same kf and kn.
    ''' </summary>
    Public Shared Sub reg_matrix_fix(ByVal n As Integer, ByVal np As Integer, ByVal x() As Double, ByVal y() As Double, _
                               ByVal Koeff() As Double, ByVal kf() As Double, ByVal kn() As Integer, ByVal f0() As Double, ByRef hlpmat(,) As Double, _
                               ByVal freq As Double, ByVal func_index As Integer, ByVal fak As Double, ByVal par As Double)

        Dim i, j As Integer
        Dim g(50), g0(50) As Double
        Dim h As Double 'Definitionsänderung

        For i = 1 To n
            g0(i) = Koeff(i)
        Next i

        For j = 1 To n

            h = Math.Abs(Koeff(j) * fak) + par 'Definitionsänderung
            g0(j) = Koeff(j) + h
            reg_gradient_fix(n, np, x, y, g0, kf, kn, g, freq, func_index, fak, par)
            For i = 1 To n
                hlpmat(i, j) = (g(i) - f0(i)) / h 'Definitionsänderung 
            Next i
            g0(j) = Koeff(j)

        Next j

    End Sub

    ''' <summary>
    ''' Builds the Hessian for the two-input model from reg_gradient_multi.
    ''' </summary>
    Public Shared Sub reg_matrix_multi(ByVal n As Integer, ByVal np As Integer, _
                                     ByVal x1() As Double, ByVal x2() As Double, ByVal y() As Double, _
                                     ByVal Koeff() As Double, ByVal f0() As Double, ByRef hlpmat(,) As Double, _
                                     ByVal kf() As Double, ByVal kn() As Integer, _
                                     ByVal func_index As Integer, ByVal fak As Double, ByVal par As Double)

        Dim i, j As Integer
        Dim g(50), g0(50) As Double
        Dim h As Double

        For i = 1 To n
            g0(i) = Koeff(i)
        Next i

        For j = 1 To n
            h = Math.Abs(Koeff(j) * fak) + par
            g0(j) = Koeff(j) + h
            reg_gradient_multi(n, np, x1, x2, y, g0, g, kf, kn, func_index, fak, par)
            For i = 1 To n
                hlpmat(i, j) = (g(i) - f0(i)) / h
            Next i
            g0(j) = Koeff(j)
        Next j

    End Sub

    ''' <summary>
    ''' Returns the sum of squared residuals over points 1 to np. A func_index that has no case
    ''' here, such as 6 or 7, adds nothing, so the result is 0.
    ''' </summary>
    Public Shared Function reg_sig(ByVal np As Integer, ByVal x() As Double, ByVal y() As Double, _
                                   ByVal k() As Double, ByVal freq As Double, ByVal func_index As Integer) As Double
        '*************************************************************
        ' Summe der Residuen
        '*************************************************************
        Dim i As Integer
        Dim a As Double = 0

        For i = 1 To np
            Select Case func_index
                Case 1
                    a = a + (y(i) - func_cos(x(i), k, freq)) ^ 2
                Case 2
                    a = a + (y(i) - func_cos2(x(i), k, freq)) ^ 2
                Case 3
                    a = a + (y(i) - func_cos3(x(i), k, freq)) ^ 2
                Case 4
                    a = a + (y(i) - func_cos4(x(i), k, freq)) ^ 2
                Case 5
                    a = a + (y(i) - func_DSV(x(i), k)) ^ 2
                Case 8
                    a = a + (y(i) - func_ImKK(x(i), k)) ^ 2
                Case 9
                    a = a + (y(i) - func_ImKK_logx(x(i), k)) ^ 2
            End Select
        Next i

        reg_sig = a

    End Function

    ''' <summary>
    ''' Models 5 and 8 use their _fix forms, which merge free and fixed coefficients. Index 9 has no
    ''' case here and yields 0.
    ''' </summary>
    Public Shared Function reg_sig_fix(ByVal np As Integer, ByVal x() As Double, ByVal y() As Double, _
                                           ByVal k() As Double, ByVal kf() As Double, ByVal kn() As Integer, _
                                           ByVal freq As Double, ByVal func_index As Integer) As Double
        '*************************************************************
        ' Summe der Residuen
        '*************************************************************
        Dim i As Integer
        Dim a As Double = 0

        For i = 1 To np
            Select Case func_index
                Case 1
                    a = a + (y(i) - func_cos(x(i), k, freq)) ^ 2
                Case 2
                    a = a + (y(i) - func_cos2(x(i), k, freq)) ^ 2
                Case 3
                    a = a + (y(i) - func_cos3(x(i), k, freq)) ^ 2
                Case 4
                    a = a + (y(i) - func_cos4(x(i), k, freq)) ^ 2
                Case 5
                    a = a + (y(i) - func_DSV_fix(x(i), k, kf, kn)) ^ 2
                Case 8
                    a = a + (y(i) - func_ImKK_fix(x(i), k, kf, kn)) ^ 2
            End Select
        Next i

        reg_sig_fix = a

    End Function

    ''' <summary>
    ''' Handles only func_index 1, the sigmoid modulus model over temperature x1 and frequency x2.
    ''' </summary>
    Public Shared Function reg_sig_multi(ByVal np As Integer, ByVal x1() As Double, ByVal x2() As Double, ByVal y() As Double, _
                                             ByVal k() As Double, ByVal kf() As Double, ByVal kn() As Integer, _
                                             ByVal func_index As Integer) As Double
        '*************************************************************
        ' Summe der Residuen
        '*************************************************************
        Dim i As Integer
        Dim a As Double = 0

        For i = 1 To np
            Select Case func_index
                Case 1
                    a = a + (y(i) - func_E_Modul_sigmoid_Typ1(x1(i), x2(i), k, kf, kn)) ^ 2
            End Select
        Next i

        reg_sig_multi = a

    End Function

#End Region

    ''' <summary>
    ''' Solves the n×n system whose right-hand side sits in column n+1 of A, using elimination with
    ''' complete pivoting, and writes the solution to x(1..n). A is an array reference, so the
    ''' caller's matrix is overwritten.
    ''' </summary>
    Public Shared Sub gauss(ByVal n As Integer, ByVal A As Double(,), ByRef x() As Double)
        Dim i As Integer
        Dim j As Integer
        Dim k As Integer
        Dim l As Integer
        Dim m As Integer
        Dim r() As Integer = New Integer(n) {}
        Dim g As Double
        Dim h As Double
        Dim w() As Double = New Double(n) {}
        For i = 1 To n
            r(i) = i
        Next
        ' Each row weight is the reciprocal of the row's absolute sum, so pivot candidates are
        ' compared independently of how each equation is scaled.
        For i = 1 To n
            g = 0
            For j = 1 To n
                g = g + Math.Abs(A(i, j))
            Next j
            w(i) = 1 / g
        Next i
        For m = 1 To n - 1
            h = w(m) * Math.Abs(A(m, m))
            l = m
            k = m
            ' Searches the whole remaining submatrix for the largest weighted entry, which gives
            ' pivot row k and pivot column l.
            For j = m To n
                For i = m To n
                    If w(j) * Math.Abs(A(j, i)) > h Then
                        k = j
                        l = i
                        h = w(j) * Math.Abs(A(j, i))
                    End If
                Next i
            Next j
            If k <> m Then
                ' Columns before m are already zero in both rows, so the swap starts at m and
                ' includes the right-hand side at n+1. The row weights move with their rows.
                For j = m To n + 1
                    g = A(m, j)
                    A(m, j) = A(k, j)
                    A(k, j) = g
                Next j
                g = w(m)
                w(m) = w(k)
                w(k) = g
            End If
            If l <> m Then
                ' A column swap reorders the unknowns, so r records which original unknown now
                ' sits in each column. The swap must cover all rows.
                For i = 1 To n
                    g = A(i, m)
                    A(i, m) = A(i, l)
                    A(i, l) = g
                Next i
                j = r(m)
                r(m) = r(l)
                r(l) = j
            End If
            For i = m + 1 To n
                g = A(i, m) / A(m, m)
                A(i, m) = 0
                For j = m + 1 To n + 1
                    A(i, j) = A(i, j) - g * A(m, j)
                Next j
            Next i
        Next m
        ' Back-substitution stores each value at x(r(i)), which undoes the column swaps and
        ' returns x in the original order.
        x(r(n)) = A(n, n + 1) / A(n, n)
        For i = n - 1 To 1 Step -1
            g = A(i, n + 1)
            For j = i + 1 To n
                g = g - A(i, j) * x(r(j))
            Next j
            x(r(i)) = g / A(i, i)
        Next i
    End Sub
    ''' <summary>
    ''' Computes 1 - SSres/SStot for measured y and fitted y_w. Constant data that are fitted
    ''' exactly make both sums 0, and that case returns 1.
    ''' </summary>
    Public Shared Function R_quad(ByVal y() As Double, ByVal y_w() As Double, ByVal dat_anzahl As Long) As Double

        Dim y_mittel As Double = 0
        Dim summe1 As Double = 0
        Dim summe2 As Double = 0
        Dim i As Long

        For i = 1 To dat_anzahl
            y_mittel = y_mittel + y(i)
        Next i

        y_mittel = y_mittel / dat_anzahl

        For i = 1 To dat_anzahl
            summe1 = summe1 + (y(i) - y_mittel) ^ 2
            summe2 = summe2 + (y(i) - y_w(i)) ^ 2
        Next i

        If (summe1 = 0 And summe2 = 0 And summe1 = 0) Then
            R_quad = 1
        Else
            R_quad = (summe1 - summe2) / summe1
        End If
    End Function
    ''' <summary>
    ''' Fits a least-squares polynomial of degree Pgrad. a receives the coefficients from the
    ''' highest power down, from a(1) for x^Pgrad to a(Pgrad+1) for the constant, which is the order
    ''' func_poly reads. Because m is 25 by 25, Pgrad can be at most 23.
    ''' </summary>
    Public Shared Sub Reg_Poly(ByVal paar As Long, ByVal Pgrad As Integer, ByVal Xv() As Double, ByVal Yv() As Double, ByRef a() As Double)
        Dim i, j, k, dim_ As Integer
        Dim m(25, 25) As Double
        Dim val As Double
        Dim x_hlp(Pgrad + 1) As Double


        dim_ = Pgrad + 1
        For k = 1 To dim_
            For j = 1 To (dim_ + 1)
                m(k, j) = 0
            Next j
        Next k

        '*************************************************************
        ' Summe der Messwerte aufsummieren 
        '*************************************************************
        m(1, 1) = paar
        ' Row 1 collects the sums of x^0 to x^Pgrad, and column dim_+1 collects the right-hand
        ' sides, the sums of x^(j-1)*y.
        For k = 1 To paar
            m(1, dim_ + 1) = m(1, dim_ + 1) + Yv(k)
            val = 1
            For j = 2 To dim_
                val = val * Xv(k)
                m(1, j) = m(1, j) + val
                m(j, dim_ + 1) = m(j, dim_ + 1) + val * Yv(k)
            Next j

            ' val continues from x^Pgrad, so column dim_ receives the higher power sums
            ' x^(Pgrad+j-1).
            For j = 2 To dim_
                val = val * Xv(k)
                m(j, dim_) = m(j, dim_) + val
            Next j
        Next k

        ' Entry (k,j) is the sum of x^(k+j-2), so it equals the entry one row up and one column
        ' right. This copy fills the rest of the matrix from row 1 and column dim_.
        For k = 2 To dim_
            For j = 1 To dim_ - 1
                m(k, j) = m(k - 1, j + 1)
            Next j
        Next k

        Call gauss(dim_, m, x_hlp)

        For k = 1 To dim_
            a(dim_ - k + 1) = x_hlp(k)
        Next k

    End Sub

#Region "Funktionen"

    Public Shared Function func_cos(ByVal x As Double, ByVal k() As Double, ByVal freq As Double) As Double
        'k(3) geht von 0 - 2*PI
        Return k(1) + (k(2) * Math.Cos(2 * Math.PI * freq * x + k(3)))
    End Function


    ''' <summary>
    ''' Adds a linear trend k(4)*x to the func_cos curve.
    ''' </summary>
    Public Shared Function func_cos2(ByVal x As Double, ByVal k() As Double, ByVal freq As Double) As Double
        Return k(1) + (k(2) * Math.Cos(2 * Math.PI * freq * x + k(3))) + (k(4) * x)
    End Function

    ''' <summary>
    ''' Adds a second harmonic at twice freq to func_cos2, with amplitude k(5) and phase k(6).
    ''' </summary>
    Public Shared Function func_cos3(ByVal x As Double, ByVal k() As Double, ByVal freq As Double) As Double
        Return k(1) + (k(2) * Math.Cos(2 * Math.PI * freq * x + k(3))) + (k(4) * x) + (k(5) * Math.Cos(4 * Math.PI * freq * x + k(6)))
    End Function

    ''' <summary>
    ''' Gives the fundamental and the second harmonic without the trend, with k(4) and k(5) as the
    ''' harmonic's amplitude and phase.
    ''' </summary>
    Public Shared Function func_cos4(ByVal x As Double, ByVal k() As Double, ByVal freq As Double) As Double
        Return k(1) + (k(2) * Math.Cos(2 * Math.PI * freq * x + k(3))) + (k(4) * Math.Cos(4 * Math.PI * freq * x + k(5)))
    End Function

    ''' <summary>
    ''' Evaluates k(1)*x^n + ... + k(n)*x + k(n+1).
    ''' </summary>
    Public Shared Function func_poly(ByVal n As Integer, ByVal x As Double, ByVal k() As Double) As Double

        Dim y As Double = 0.0

        For i = 1 To n
            y = y + k(i) * x ^ (n - (i - 1))
        Next i

        y = y + k(n + 1)

        func_poly = y
    End Function

    Public Shared Function func_E_Modul_sigmoid_Typ1(ByVal T As Double, ByVal f As Double, _
                                                        ByVal k() As Double, ByVal kf() As Double, ByVal kn() As Integer) As Double
        'Koeffizienten in den Ausgangszustand bringen
        Dim i As Integer
        ' Each of the five coefficients takes the fixed value kf(i) when kn(i)=0, and free
        ' parameter k(kn(i)) otherwise. For example, kn(1..5)=1,0,2,3,4 fixes coefficient 2.
        Dim Koeff(5) As Double
        For i = 1 To 5
            If kn(i) = 0 Then
                Koeff(i) = kf(i)
            Else
                Koeff(i) = k(kn(i))
            End If
        Next i
        Dim logfi As Double
        Dim TR As Double
        TR = 20.0
        ' 1/exp(-c*d) equals exp(c*d), so this is log10 of f shifted by exp(Koeff(3)*(1/T - 1/TR))
        ' in kelvin, with TR fixed at 20 °C. At T=20 it reduces to log10(f).
        logfi = Math.Log10(1 / Math.Exp(-Koeff(3) * (1 / (T + 273.15) - 1 / ((TR) + 273.15))) * f)
        ' The result tends to Koeff(2) when Koeff(4)*logfi+Koeff(5) is very negative, to Koeff(1)
        ' when it is very positive, and is their midpoint when it is 0.
        func_E_Modul_sigmoid_Typ1 = (Koeff(1) + ((Koeff(2) - Koeff(1)) / (1 + Math.Exp(Koeff(4) * logfi + Koeff(5)))))
    End Function

    Public Shared Function func_DSV(ByVal x As Double, _
                                    ByVal k() As Double) As Double
        ' For positive k(3) both variable terms vanish at x=0, leaving k(1).
        Return k(1) + k(2) * (x ^ k(3)) + k(4) * (Math.Exp(k(5) * x) - 1)
    End Function

    Public Shared Function func_ImKK(ByVal x As Double, _
                                   ByVal k() As Double) As Double
        Return k(1) * Math.Log10(x + 1) ^ k(2)
    End Function

    Public Shared Function func_ImKK_logx(ByVal x As Double, _
                                  ByVal k() As Double) As Double
        Return k(1) * x ^ k(2)
    End Function

    Public Shared Function func_DSV_fix(ByVal x As Double, _
                                            ByVal k() As Double, ByVal kf() As Double, ByVal kn() As Integer) As Double
        Dim i As Integer
        Dim Koeff(5) As Double
        For i = 1 To 5
            If kn(i) = 0 Then
                Koeff(i) = kf(i)
            Else
                Koeff(i) = k(kn(i))
            End If
        Next i
        ' The free parameters are in scaled units. The result equals func_DSV with coefficients
        ' 10*K1, 10*K2, K3/100, 10*K4 and K5/10000, so K3=150 means an exponent of 1.5.
        Return Koeff(1) * 10 + Koeff(2) * 10 * (x ^ (Koeff(3) / 100)) + Koeff(4) * 10 * (Math.Exp(Koeff(5) / 10000 * x) - 1)

    End Function

    Public Shared Function func_ImKK_fix(ByVal x As Double, _
                                            ByVal k() As Double, ByVal kf() As Double, ByVal kn() As Integer) As Double
        Dim i As Integer
        ' Only two coefficients are mapped, through kn(1..2) and kf(1..2), before func_ImKK's
        ' formula is applied.
        Dim Koeff(2) As Double
        For i = 1 To 2
            If kn(i) = 0 Then
                Koeff(i) = kf(i)
            Else
                Koeff(i) = k(kn(i))
            End If
        Next i
        Return Koeff(1) * Math.Log10(x + 1) ^ Koeff(2)
    End Function

#End Region

End Class
