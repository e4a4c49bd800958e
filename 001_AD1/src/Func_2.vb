' Provides statistical helpers: normal, inverse normal and inverse F values, a mean, standard
' deviations, and the transforms of a temperature-frequency master-curve fit. The chart-based
' lookups build a Chart that is never shown, only to reach DataManipulator.Statistics, and Using
' disposes it. StandardNormVert computes the normal CDF itself. Array arguments are read from
' index 1 to n, so element 0 is ignored. Every function is Shared and none shares state.
Imports System.Windows.Forms.DataVisualization.Charting

Public Class Func_2

    Public Shared Function Prob_StandardNormInv(ByVal p As Double) As Double

        Dim Ergebnis As Double
        Using Chart1 As New Chart
            Ergebnis = Chart1.DataManipulator.Statistics.InverseNormalDistribution(p)
        End Using

        Return Ergebnis

    End Function

    ''' <summary>
    ''' Returns the probability of class ki (1 to k) when the standard normal is cut into k equal
    ''' classes from B up to B+|2B|. Class 1 also takes everything below its upper edge, and class k
    ''' gets p_uj added for the upper tail. Example with p_uj=0.025 and k=4: B≈-1.96 and hh=0.98, so
    ''' the edges are -0.98, 0, 0.98 and 1.96. The classes come to about 0.164, 0.336, 0.336 and
    ''' 0.139+0.025=0.164.
    ''' </summary>
    Public Shared Function Prob_StandardNormWahr(ByVal p_uj As Double, ByVal k As Integer, ByVal ki As Integer) As Double
        Dim xj(k) As Double
        Dim yj(k) As Double
        Dim fx(k) As Double
        Dim B As Double
        B = Prob_StandardNormInv(p_uj)
        Dim hh As Double
        hh = (Math.Abs(2 * B) / k)
        xj(1) = B + hh
        yj(1) = StandardNormVert(xj(1))
        For j = 2 To k
            xj(j) = xj(j - 1) + hh
            yj(j) = StandardNormVert(xj(j))
        Next
        fx(1) = yj(1)
        For j = 2 To k
            fx(j) = yj(j) - yj(j - 1)
        Next
        If k = ki Then
            fx(ki) = fx(ki) + p_uj
        End If
        Prob_StandardNormWahr = fx(ki)

    End Function

    ''' <summary>
    ''' Approximates the standard normal CDF with polynomials. A estimates P(|Z|&lt;|z|) from
    ''' B=|z|/2, in powers of B² below |z|=2 and in powers of B-2 above it. The sign of z then picks
    ''' (1+A)/2 or (1-A)/2. Inputs beyond ±4.2 are clamped, and z=0 gives 0.5.
    ''' </summary>
    Public Shared Function StandardNormVert(ByVal Standardwert As Double) As Double
        Dim B As Double
        Dim A As Double

        If Standardwert >= 4.2 Then
            StandardNormVert = 0.99999
            Exit Function
        End If
        If Standardwert <= -4.2 Then
            StandardNormVert = 0.00001
            Exit Function
        End If
        If Standardwert = 0 Then
            A = 0
        Else
            B = Math.Abs(Standardwert) / 2
            If B >= 3 Then
                A = 1
            Else
                If B < 1 Then
                    Dim x As Double = B * B
                    A = (0.000124818987 * x - 0.001075204047) * x + 0.005198775019
                    A = (A * x - 0.019198292004) * x + 0.059054035642
                    A = (A * x - 0.151968751364) * x + 0.319152932694
                    A = (A * x - 0.5319230073) * x + 0.797884560593
                    A = A * B * 2
                Else
                    B = B - 2
                    A = (((((((((((((-0.000045255659 * B + 0.00015252929) * B - 0.000019538132) * B _
                        - 0.000676904986) * B + 0.001390604284) * B - 0.00079462082) * B - 0.002034254874) * B _
                        + 0.006549791214) * B - 0.010557625006) * B + 0.011630447319) * B - 0.009279453341) * B _
                        + 0.005353579108) * B - 0.002141268741) * B + 0.000535310849) * B + 0.999936657524
                End If
            End If
        End If
        If Standardwert > 0 Then
            StandardNormVert = (A + 1) / 2
        Else
            StandardNormVert = (1 - A) / 2
        End If

    End Function

    Public Shared Function Prob_StandardNormVert(ByVal q As Double) As Double

        Dim Ergebnis As Double
        Using Chart1 As New Chart
            Ergebnis = Chart1.DataManipulator.Statistics.NormalDistribution(q)
        End Using

        Return Ergebnis

    End Function

    Public Shared Function Prob_FNormInv(ByVal p As Double, ByVal n As Integer, ByVal j As Integer) As Double

        Dim Ergebnis As Double
        Using Chart1 As New Chart
            Ergebnis = Chart1.DataManipulator.Statistics.InverseFDistribution(p, n, j)
        End Using

        Return Ergebnis

    End Function

    Public Shared Function Prob_sigma_dach(ByVal n As Integer, ByVal xi() As Double, ByVal x_dach As Double) As Double
        Dim sum As Double = 0

        For i = 1 To n
            sum = sum + (xi(i) - x_dach) ^ 2
        Next i

        ' This is the sample standard deviation about the passed mean x_dach, dividing by n-1.
        Prob_sigma_dach = Math.Sqrt(1 / (n - 1) * sum)

    End Function


    Public Shared Function Prob_xi_MasterE(ByVal temp_m As Double, ByVal temp_T As Double, ByVal temp_TR As Double, ByVal temp_f As Double) As Double

        ' Both temperatures are converted from Celsius to kelvin, and dividing by ln 10 turns the
        ' natural logarithm into log10. At T=TR the result is log10(f).
        Prob_xi_MasterE = (temp_m * ((1 / (temp_T + 273.15)) - (1 / (temp_TR + 273.15))) + Math.Log(temp_f)) / Math.Log(10)

    End Function

    Public Shared Function Prob_E_MasterE(ByVal temp_Emin As Double, ByVal temp_Emax As Double, _
                                   ByVal temp_E As Double) As Double

        ' E must lie strictly between Emin and Emax. Prob_E_MasterE_Rueck inverts this: Emin=0,
        ' Emax=10 and E=5 give ln(1)=0, and 10/(1+e^0)+0 returns 5.
        Prob_E_MasterE = Math.Log((temp_Emax - temp_Emin) / (temp_E - temp_Emin) - 1)

    End Function

    Public Shared Function Prob_E_MasterE_Rueck(ByVal temp_Emin As Double, ByVal temp_Emax As Double, _
                                   ByVal temp_yi_Master As Double) As Double

        Prob_E_MasterE_Rueck = (temp_Emax - temp_Emin) / (1 + Math.Exp(temp_yi_Master)) + temp_Emin

    End Function

    Public Shared Function Prob_Mat_koj(ByVal temp_x_Anzahl As Integer, ByVal temp_x_Wert As Double _
                                        , ByVal temp_x_Mittel As Double, ByVal temp_summe_xi_x_dach As Double, ByVal temp_F As Double) As Double

        ' The value grows with the distance of temp_x_Wert from the mean, through (x-mean)²
        ' divided by the passed sum of squared deviations.
        Prob_Mat_koj = Math.Sqrt(1 + 1 / temp_x_Anzahl + ((temp_x_Wert - temp_x_Mittel) ^ 2 / temp_summe_xi_x_dach)) * Math.Sqrt(2 * temp_F)

    End Function

    Public Shared Function Prob_sigma_R(ByVal n As Integer, ByVal yi() As Double, ByVal y_dach() As Double) As Double

        ' Any runtime error, such as an array shorter than n, jumps to L0, and the function then
        ' returns its default of 0.
        On Error GoTo L0
        Dim sum As Double = 0

        For i = 1 To n
            sum = sum + (yi(i) - y_dach(i)) ^ 2
        Next i

        ' Divides by n-2, as for the residual of a two-parameter fit. yi and y_dach are compared
        ' pairwise from index 1.
        Prob_sigma_R = Math.Sqrt(1 / (n - 2) * sum)
        Exit Function

L0:
    End Function

    Public Shared Function Prob_Mittelwert(ByVal n As Integer, ByVal xi() As Double) As Double
        Dim sum As Double = 0

        For i = 1 To n
            sum = sum + xi(i)
        Next i

        Prob_Mittelwert = sum / n

    End Function

End Class
