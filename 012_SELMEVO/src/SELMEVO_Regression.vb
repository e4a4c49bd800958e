' Fits measured series to mean, cosine, polynomial and damping-current models, writing
' coefficients into a caller-supplied temp_Koeff array; most routines also store an R_quad score
' in slot 7. Input comes from the shared arrays VA_MWD_Daten and VA_MWD_Daten_long or from a
' passed matrix, and in each, element (0, 0) holds the point count while points sit in rows 1 to
' N. Nonlinear fits repeat one cycle: reg_gradient fills b, reg_matrix fills a, b becomes a's last
' column, gauss yields dx, and the free parameters drop by dx. Damping-current fits use the
' Startwerte map to fix or free each of five rescaled parameters, fitting subsets in turn.
Imports System.IO 'Für Lesen und Schreiben von Dateien
Imports System.Windows.Forms

Imports AD_0.Module_Main_AD 'arbeitet mit den Variablen aus dem Modul Module_Main_AD zusammen
Imports AD_0.Mod_4 'arbeitet mit den Variablen aus dem Modul Mod_4 zusammen
Imports AD_0.Mod_5 'arbeitet mit den Daten aus Modul Mod_5 zusammen
Imports AD_1.Func_3 'Funktionen

Imports AD_0.Mod_Farben

Imports System.Math


''' <summary>
''' Routines here index from 1, and several write temp_Koeff up to index 7 (the turning-point
''' routine also writes index 0), so callers pass an array with an upper bound of at least 7. Only
''' VA_MWD_Regression_TSRST sets temp_Error; the others leave it as passed.
''' </summary>
Module SELMEVO_Regression


    ''' <summary>
    ''' Fits the constant model to the N = VA_MWD_Daten(0, 0) values of y. temp_Koeff(1) receives
    ''' the mean and temp_Koeff(7) the R_quad score of that flat series against y.
    ''' </summary>
    Public Sub SELMEVO_Reg_MW(x() As Double, y() As Double, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer) 'zur Vorgabe Parameter

        ' Sized N + 1 so rows 1 to N line up with y; row 0 stays zero.
        Dim y_mw_reg(VA_MWD_Daten(0, 0)) As Double '0 = Datenpunktanzahl
        Dim temp_mw_reg As Double = 0
        For i = 1 To VA_MWD_Daten(0, 0)
            temp_mw_reg = temp_mw_reg + y(i) 'Summe der Istwerte bilden
        Next
        ' Example: y(1..3) = 2, 4, 6 gives a sum of 12 and a mean of 4. With N = 0 the loop is
        ' skipped and the division is 0 / 0, which gives NaN in Double arithmetic.
        temp_Koeff(1) = temp_mw_reg / VA_MWD_Daten(0, 0) 'Mittelwert berechnen
        For i = 1 To VA_MWD_Daten(0, 0)
            y_mw_reg(i) = temp_Koeff(1) 'reg. Mittelwert berechnen
        Next
        ' Every fitted value equals the mean, so the score rates a horizontal line through the
        ' data.
        temp_Koeff(7) = R_quad(y, y_mw_reg, VA_MWD_Daten(0, 0))
    End Sub


    ''' <summary>
    ''' Estimates start values for a trend-plus-cosine model from the data, optionally refines them
    ''' by Newton-style iteration, then evaluates the chosen model at each x and stores its R_quad
    ''' score in slot 7. Column 2 of VA_MWD_Daten is read through CInt as a whole-number group
    ''' index, and only the group of the first point and the group of the last point feed the
    ''' estimates. temp_func_index picks the model, and temp_MW_index = 1 returns the start
    ''' estimates unrefined. In the code slot 3 receives a phase angle in radians.
    ''' </summary>
    Public Sub SELMEVO_Reg_sin(x() As Double, y() As Double, temp_func_index As Integer, temp_MW_index As Integer, temp_freq As Double, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer)
        'Subroutine zur Regression von y=f(x)


        'Die Sinusfunktion hat folgende Form y = a0 + a1*cos(omega*(1/freq)) + a2*sin(omega*(1/freq)) = a0 + a1*cos(omega*(1/freq)) + a2*cos(omega*(1/freq)-pi/2)

        'mit: x = Zeit, t1 = Start, freq = Frequenz, omega = Kreisfrequenz (2*pi*freq)

        'temp_Koeff(1) = a0 ; temp_Koeff(2) = a1 ; temp_Koeff(3) = a2 = freq
        'temp_Koeff(4) = a3 q ; temp_Koeff(5) = a4 = m ; temp_Koeff(6) = a5
        'temp_Koeff(7) = R_quad

        'start estimation

        Dim n As Integer
        Dim a(3, 4) As Double 'Hilfsmatrix
        Dim b(3) As Double 'rechter Teil der Gleichgewichtsgl
        Dim dx(3) As Double 'Prefitting
        Dim dx_red As Double 'Loesung
        Dim m As Integer
        Dim i As Integer
        Dim y_reg(VA_MWD_Daten(0, 0)) As Double 'reg. y-Werte
        Dim y_mw As Double 'Mittelwert y
        Dim y_mw_help As Double 'Mittelwert y
        Dim y_max_sum, y_min_sum As Double 'Summen
        ' Holds a three-point moving average of y with slope times x removed; only rows 2 to N - 1
        ' are filled, so rows 1 and N stay zero.
        Dim y0_reg() As Double 'geglättete y-Werte ohne Trend
        Dim n_max As Integer
        Dim y_max, y_min, x_min_y, x_max_y As Double 'Max- und Minimalwerte
        Dim check_error As Double
        Dim check_error_min As Double
        Dim check_error_stopp As Double

        'Maxima Minima
        'Anzahl der halben Perioden
        n_max = (VA_MWD_Daten(VA_MWD_Daten(0, 0), 2) - VA_MWD_Daten(1, 2) + 1)

        'a0

        Dim y_sum_Anf As Integer 'Summe der Datenpunkte am Anfang
        ' The counter and the sum are used twice: first for the group of point 1, then, after
        ' being reset, for the group of point N, each time giving a group mean.
        Dim y_Anf_sum As Double 'Summe der Werte am Anfang

        y_sum_Anf = 0
        y_Anf_sum = 0

        For i = 1 To VA_MWD_Daten(0, 0)

            ' CInt rounds column 2 before it is compared with the unrounded value of row 1, so a
            ' group is matched reliably only when the column holds whole numbers.
            If CInt(VA_MWD_Daten(i, 2)) = VA_MWD_Daten(1, 2) Then 'Summe der Datenpunkte am Anfang
                y_sum_Anf = y_sum_Anf + 1
                y_Anf_sum = y_Anf_sum + y(i)
            End If
        Next

        ' Mean of y over the first group. If no row matches, the count stays 0 and 0 / 0 yields
        ' NaN.
        y_mw_help = y_Anf_sum / y_sum_Anf

        y_sum_Anf = 0
        y_Anf_sum = 0

        For i = 1 To VA_MWD_Daten(0, 0)

            If CInt(VA_MWD_Daten(i, 2)) = VA_MWD_Daten(VA_MWD_Daten(0, 0), 2) Then 'Summe der Datenpunkte am Ende
                y_sum_Anf = y_sum_Anf + 1
                y_Anf_sum = y_Anf_sum + y(i)
            End If
        Next

        ' Mean of y over the group of the last point; when the first and last points share one
        ' group, both means come out equal.
        y_mw = y_Anf_sum / y_sum_Anf

        ' Trend slope in slot 4: the difference between the end-group and start-group means,
        ' divided by (n_max - 1) periods of length 1 / temp_freq. n_max, computed above from
        ' column 2 of the last and first rows, counts the groups when they are numbered
        ' consecutively. Example: start mean 10, end mean 12, n_max = 3 and temp_freq = 0.5 give
        ' (12 - 10) / (2 * 2) = 0.5. With n_max = 1 both the numerator and the divisor are 0, so
        ' the slope is NaN.
        temp_Koeff(4) = (y_mw - y_mw_help) / ((1 / temp_freq) * (n_max - 1))

        ' Sized N + 1 so the smoothed rows match the source rows.
        ReDim y0_reg(VA_MWD_Daten(0, 0))

        For i = 2 To VA_MWD_Daten(0, 0) - 1
            ' Example: y = 1, 2, 3 around row i, with x(i) = 4 and slope 0.5, gives 2 - 2 = 0.
            ' Smoothing damps single-sample spikes before the extremes are searched, and the loop
            ' stops at N - 1 because the window reads y(i + 1).
            y0_reg(i) = ((y(i - 1) + y(i) + y(i + 1)) / 3) - temp_Koeff(4) * x(i)
        Next

        'Berechnung des Amplitudenwertes

        y_min = 10000000
        ' Sentinels of plus and minus 1e7 are replaced by any smoothed value inside that range. If
        ' no row of the first group lies between 2 and N - 1, the sentinels survive and both
        ' positions stay at x(1).
        y_max = -10000000
        x_min_y = x(1)
        x_max_y = x(1)

        ' Searches only the smoothed, detrended values of the first group and records where the
        ' maximum and minimum occur; these positions fix the phase below.
        For i = 2 To VA_MWD_Daten(0, 0) - 1
            If CInt(VA_MWD_Daten(i, 2)) = VA_MWD_Daten(1, 2) Then
                If y_max < y0_reg(i) Then
                    y_max = y0_reg(i) 'Stützstelle Maximum
                    x_max_y = x(i) 'Stützstelle Maximum Zeitwert
                End If
                If y_min > y0_reg(i) Then
                    y_min = y0_reg(i)
                    x_min_y = x(i)
                End If
            End If
        Next
        'Berechnung der Extremwerte der Istwerte

        y_min_sum = 10000000
        ' Raw extremes of y in the first group, rows 1 and N included; y_min_sum decides the sign
        ' of the amplitude below.
        y_max_sum = -10000000

        For i = 1 To VA_MWD_Daten(0, 0)
            If CInt(VA_MWD_Daten(i, 2)) = VA_MWD_Daten(1, 2) Then
                If y_max_sum < y(i) Then
                    y_max_sum = y(i)
                End If
                If y_min_sum > y(i) Then
                    y_min_sum = y(i)
                End If
            End If
        Next

        ' Offset estimate as the midpoint of the smoothed extremes. Example: y_max = 5 and y_min =
        ' 1 give 3, and the amplitude below becomes 2.
        temp_Koeff(1) = (y_max + y_min) / 2

        ' A negative raw minimum gives a negated amplitude with the phase anchored at the x of the
        ' minimum. Otherwise the amplitude is positive and the phase is anchored at the x of the
        ' maximum. Example: x_max_y = 0.25 and temp_freq = 1 give a phase of -0.25 * 2 * pi, about
        ' -1.571.
        If y_min_sum < 0 Then
            temp_Koeff(2) = -(y_max - y_min) / 2
            temp_Koeff(3) = -x_min_y * 2 * PI * temp_freq
        Else
            temp_Koeff(2) = (y_max - y_min) / 2
            temp_Koeff(3) = -x_max_y * 2 * PI * temp_freq
        End If

        'Prüfung der Plausibilität der Anfangswerte
        If temp_Koeff(3) > 5 Then
            ' One shift by 2 pi pulls a phase above 5 back toward zero, and the mirror test below
            ' handles values under -5. Example: 6 becomes about -0.283. Because each test shifts
            ' only once, phases beyond about plus or minus 11.28 stay outside that band.
            temp_Koeff(3) = temp_Koeff(3) - 2 * PI
        End If

        If temp_Koeff(3) < -5 Then
            temp_Koeff(3) = temp_Koeff(3) + 2 * PI
        End If

        ' temp_func_index fixes n, the number of leading temp_Koeff slots the iteration refines,
        ' and seeds the slots beyond n. An index outside 1 to 5 matches no case and leaves n at 0.
        Select Case temp_func_index

            Case 1 '  Cosinus
                n = 3
                ' Case 1 refines slots 1 to 3 and clears the trend estimate from slot 4.
                temp_Koeff(4) = 0
                temp_Koeff(5) = 0
                temp_Koeff(6) = 0

            Case 2 '  Cosinus2

                ' Case 2 keeps the slope estimate in slot 4 as a fourth refined parameter and
                ' clears slots 5 and 6.
                n = 4
                temp_Koeff(5) = 0
                temp_Koeff(6) = 0

            Case 3 '  Cosinus3

                ' Case 3 seeds a second term with half the amplitude in slot 5 and the same phase
                ' in slot 6, keeps the trend in slot 4, and refines all six slots.
                n = 6
                temp_Koeff(5) = temp_Koeff(2) / 2
                temp_Koeff(6) = temp_Koeff(3)
            Case 4 '  Cosinus4

                ' Case 4 overwrites the trend: slot 4 takes half the amplitude, slot 5 the phase,
                ' and slot 6 is cleared; slots 1 to 5 are refined.
                n = 5
                temp_Koeff(4) = temp_Koeff(2) / 2
                temp_Koeff(5) = temp_Koeff(3)
                temp_Koeff(6) = 0

            Case 5 ' Mittelwert

                ' Case 5 needs no iteration. The plain mean goes into slot 1, the jump skips the
                ' refinement, and the other slots keep their estimates.
                n = 1
                Dim y_mw_sum As Double
                y_mw_sum = 0
                For i = 1 To VA_MWD_Daten(0, 0)
                    y_mw_sum = y_mw_sum + y(i)
                Next
                temp_Koeff(1) = y_mw_sum / VA_MWD_Daten(0, 0)

                GoTo Berechnung_reg_Werte

        End Select

        ' a gets n rows and n + 1 columns because the right-hand side b is stored in its last
        ' column before gauss runs.
        ReDim a(n, n + 1)
        ReDim b(n)
        ReDim dx(n)

        ' All three tolerances are 1e-6. Only check_error_min enters the stop test here; the other
        ' two are handed to the gradient and matrix routines.
        check_error = 0.000001
        check_error_min = 0.000001
        check_error_stopp = 0.000001

        m = 0
        ' With temp_MW_index = 1 the start estimates are evaluated unchanged.
        If temp_MW_index <> 1 Then
            Do
                'Berechnung von b(i) und das Gradientenfeld
                Call reg_gradient(n, VA_MWD_Daten(0, 0), x, y, temp_Koeff, b, temp_freq, temp_func_index, check_error, check_error_stopp)

                'Berechnung des Hessian-Matrix
                Call reg_matrix(n, VA_MWD_Daten(0, 0), x, y, temp_Koeff, b, a, temp_freq, temp_func_index, check_error, check_error_stopp)

                'Erweiterung der Matrix a zu einer (n x n+1)-Matrix, b als (n+1)-te Spalte
                For i = 1 To n
                    a(i, (n + 1)) = b(i) 'rechter Teil der Gleichgewichtsgleichung
                Next

                'Gauss-Algorithmus a*dx=b
                Call gauss(n, a, dx) 'dx reduzierte Lösung von a

                'Addition des Prefittings zur Lösung und Aufsummierung der b's
                dx_red = 0
                For i = 1 To n
                    ' Newton-style step: each refined slot moves by minus the dx solved from a *
                    ' dx = b. The gradient call must run before the matrix call, and both must use
                    ' the current coefficients, because a and b are rebuilt from them on every
                    ' pass.
                    temp_Koeff(i) = temp_Koeff(i) - dx(i)
                    ' dx_red sums |b(i)| from before this step, not the size of the step. The loop
                    ' stops when that sum falls below n * 1e-6 or after 1000 passes. Example: with
                    ' n = 3 it stops once the sum drops under 3e-6.
                    dx_red = Abs(b(i)) + dx_red
                Next

                m = m + 1

            Loop Until m = 1000 Or dx_red < n * check_error_min 'kein Gradient in Parameterrichtung oder kleine Verbesserung
        End If

' Reached either from the refinement or directly from case 5; both paths evaluate the model with
' the final coefficients.
Berechnung_reg_Werte:

        'Berechnung der reg. Werte
        For i = 1 To VA_MWD_Daten(0, 0)
            ' Each case calls the evaluator that matches the model refined above; an index outside
            ' 1 to 5 leaves y_reg at zero before scoring.
            Select Case temp_func_index
                Case 1
                    y_reg(i) = func_cos(x(i), temp_Koeff, temp_freq)
                Case 2
                    y_reg(i) = func_cos2(x(i), temp_Koeff, temp_freq)
                Case 3
                    y_reg(i) = func_cos3(x(i), temp_Koeff, temp_freq)
                Case 4
                    y_reg(i) = func_cos4(x(i), temp_Koeff, temp_freq)
                Case 5
                    y_reg(i) = temp_Koeff(1)

            End Select
        Next

        temp_Koeff(7) = R_quad(y, y_reg, VA_MWD_Daten(0, 0)) 'Berechnung des Bestimmtheitsmaßes

    End Sub 'Subroutine zur Regression von y=f(x) *SELMEVO_Reg_sin


    ''' <summary>
    ''' Fits an order-4 polynomial to column 6 of VA_MWD_Daten_long against column 1 and copies its
    ''' five coefficients to slots 1 to 5. Index 1 uses all points. Index 2 uses a window of plus
    ''' and minus 20 percent around the column-1 value of the largest column-6 entry. Either branch
    ''' also writes the column-1 range it used into row 0 of the shared array. Any other index
    ''' leaves n_temp at 0 and the arrays at their initial two elements.
    ''' </summary>
    Public Sub VA_MWD_Regression_ER(temp_func_index As Integer, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer) 'zur Regression von y = f(x)

        'Vorgefertigte Funktion zur Regression y = f(x)

        Dim y_temp(1) As Double 'Datenreihe (y-Wert für Regression)
        Dim x_temp(1) As Double 'Datenreihe (x-Wert für Regression)
        Dim y_reg(1) As Double 'regr./ausgeglichene Werte vorgesehen
        Dim n_temp As Long 'Anzahl der Punkte für Regression
        Dim Ab_temp(5) As Double
        Dim Er_max As Double
        Dim Punkt_Er_max As Long
        Dim Punkt_Er_max_u As Long
        Dim Punkt_Er_max_o As Long

        If temp_func_index = 1 Then

            ' Arrays are sized N + 1 so their rows line up with the source rows.
            n_temp = VA_MWD_Daten_long(0, 0) '0 = Datenpunktanzahl
            ReDim x_temp(n_temp)
            ReDim y_temp(n_temp)
            ReDim y_reg(n_temp)


            For i = 1 To n_temp
                x_temp(i) = VA_MWD_Daten_long(i, 1) 'Drehzahl
                y_temp(i) = VA_MWD_Daten_long(i, 6) 'Fehlerwert
            Next

            ' Row 0 of the shared array doubles as output: columns 1 and 2 receive the first and
            ' last column-1 values and overwrite anything stored there.
            VA_MWD_Daten_long(0, 1) = VA_MWD_Daten_long(1, 1) 'Wert Drehzahl für Anfang
            VA_MWD_Daten_long(0, 2) = VA_MWD_Daten_long(n_temp, 1) 'Wert Drehzahl für Ende

        End If

        If temp_func_index = 2 Then

            ' Er_max starts at 0, so only positive errors count. When none is positive,
            ' Punkt_Er_max stays 0 and the window collapses to 0 to 0. Ties keep the first maximum
            ' because the test is strict.
            Er_max = 0
            For i = 1 To VA_MWD_Daten_long(0, 0)
                If VA_MWD_Daten_long(i, 6) > Er_max Then
                    Er_max = VA_MWD_Daten_long(i, 6)
                    Punkt_Er_max = VA_MWD_Daten_long(i, 1)
                End If
            Next


            ' CLng rounds to the nearest whole number, with halves going to even. Example: a peak
            ' at 1500 gives a window of 1200 to 1800; a peak at 1003 gives 802.4 and 1203.6, which
            ' round to 802 and 1204.
            Punkt_Er_max_u = CLng(Punkt_Er_max * 0.8)
            Punkt_Er_max_o = CLng(Punkt_Er_max * 1.2)

            ' Two passes use the same test: the first counts matching rows so the arrays can be
            ' sized, the second fills them. The two conditions must stay identical, or the fill
            ' pass overruns the arrays or leaves zero rows.
            n_temp = 0

            For i = 1 To VA_MWD_Daten_long(0, 0)
                If (VA_MWD_Daten_long(i, 1) >= Punkt_Er_max_u And VA_MWD_Daten_long(i, 1) <= Punkt_Er_max_o) Then

                    n_temp = n_temp + 1

                End If
            Next

            ReDim x_temp(n_temp)
            ReDim y_temp(n_temp)
            ReDim y_reg(n_temp)


            n_temp = 0

            For i = 1 To VA_MWD_Daten_long(0, 0)
                If (VA_MWD_Daten_long(i, 1) >= Punkt_Er_max_u And VA_MWD_Daten_long(i, 1) <= Punkt_Er_max_o) Then

                    n_temp = n_temp + 1

                    x_temp(n_temp) = VA_MWD_Daten_long(i, 1) 'Drehzahl
                    y_temp(n_temp) = VA_MWD_Daten_long(i, 6) 'Fehlerwert
                End If
            Next

            ' The window bounds, not the first and last values inside the window, are written to
            ' row 0.
            VA_MWD_Daten_long(0, 1) = Punkt_Er_max_u 'Wert Drehzahl für Anfang
            VA_MWD_Daten_long(0, 2) = Punkt_Er_max_o 'Wert Drehzahl für Ende


        End If

        'kubische Regression

        Call Reg_Poly(n_temp, 4, x_temp, y_temp, Ab_temp)

        For i = 1 To 5
            temp_Koeff(i) = Ab_temp(i)
        Next

        ' Fitted values are computed at the same x, so R_quad scores only the rows selected above.
        For i = 1 To n_temp
            y_reg(i) = func_poly(4, x_temp(i), Ab_temp)
        Next

        temp_Koeff(7) = R_quad(y_temp, y_reg, n_temp)

    End Sub 'Subroutine zur Regression von y=f(x) *VA_MWD_Regression_ER


    ''' <summary>
    ''' Fits an order-5 polynomial to column 8 against column 1 over all points and stores six
    ''' coefficients in slots 1 to 6 and the score in slot 7. It then steps x through whole numbers,
    ''' looking for where the fitted curve's second derivative is closest to zero, and stores that x
    ''' in slot 0.
    ''' </summary>
    Public Sub VA_MWD_Regression_WP(temp_func_index As Integer, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer) 'zur Regression von y = f(x)

        'Vorgefertigte Funktion zur Regression y = f(x)


        Dim y_temp(1) As Double 'Datenreihe (y-Wert für Regression)
        Dim x_temp(1) As Double 'Datenreihe (x-Wert für Regression)
        Dim y_reg(1) As Double 'regr./ausgeglichene Werte vorgesehen
        Dim n_temp As Long 'Anzahl der Punkte für Regression
        Dim Ab_temp(6) As Double
        Dim Wert_PS As Double
        Dim Wert_PS_Pkt, Wert_Ps_Pkt_p As Double
        Dim Wert_PS_Pkt_temp As Long


        n_temp = VA_MWD_Daten_long(0, 0) '0 = Datenpunktanzahl
        ReDim x_temp(n_temp)
        ReDim y_temp(n_temp)
        ReDim y_reg(n_temp)


        ' Column 8 is the fitted series here, whereas VA_MWD_Regression_ER fits column 6.
        For i = 1 To n_temp
            x_temp(i) = VA_MWD_Daten_long(i, 1) 'Drehzahl
            y_temp(i) = VA_MWD_Daten_long(i, 8) 'Fehlerwert
        Next


        'kubische Regression

        Call Reg_Poly(n_temp, 5, x_temp, y_temp, Ab_temp)

        For i = 1 To 6
            temp_Koeff(i) = Ab_temp(i)
        Next

        For i = 1 To n_temp
            y_reg(i) = func_poly(5, x_temp(i), Ab_temp)
        Next

        temp_Koeff(7) = R_quad(y_temp, y_reg, n_temp)

        'Berechnung Position Wendepunkt

        For i = 2 To x_temp(n_temp)

            ' The enclosing loop runs i from 2 up to the last x value, so its length depends on
            ' the size of x, not on the point count. Each line evaluates 20 a1 x^3 + 12 a2 x^2 + 6
            ' a3 x + 2 a4, the second derivative of a1 x^5 + ... + a6, so slot 1 holds the highest
            ' power. The three lines evaluate it at x = i - 1, i and i + 1.
            Wert_PS = 20 * temp_Koeff(1) * (i - 1) ^ 3 + 12 * temp_Koeff(2) * (i - 1) ^ 2 + 6 * temp_Koeff(3) * (i - 1) + 2 * temp_Koeff(4)
            Wert_PS_Pkt = 20 * temp_Koeff(1) * (i) ^ 3 + 12 * temp_Koeff(2) * (i) ^ 2 + 6 * temp_Koeff(3) * (i) + 2 * temp_Koeff(4)
            Wert_Ps_Pkt_p = 20 * temp_Koeff(1) * (i + 1) ^ 3 + 12 * temp_Koeff(2) * (i + 1) ^ 2 + 6 * temp_Koeff(3) * (i + 1) + 2 * temp_Koeff(4)

            ' i is kept when |f''| at i is strictly below both of its neighbours, a local minimum
            ' of |f''|. A later match overwrites an earlier one, so the last such i wins. Example:
            ' f''(x) = x - 10 gives 1, 0, 1 around i = 10, so 10 is chosen.
            If Abs(Wert_PS_Pkt) < Abs(Wert_PS) And Abs(Wert_PS_Pkt) < Abs(Wert_Ps_Pkt_p) Then 'Waehle Datenpunkt des Wendepunktes
                Wert_PS_Pkt_temp = i
            End If

        Next

        ' If no i qualifies, slot 0 receives 0, the initial value of Wert_PS_Pkt_temp.
        temp_Koeff(0) = Wert_PS_Pkt_temp

    End Sub 'Subroutine zur Regression von y=f(x) *VA_MWD_Regression_WP


    ''' <summary>
    ''' Fits an order-4 polynomial to column 2 of temp_Daten against column 1. Index 0 uses all
    ''' rows; index 1 uses only rows whose column 1 is at most 5. Any other index, or fewer than
    ''' five selected rows, sets temp_Error to 1 and returns with temp_Koeff untouched.
    ''' </summary>
    Public Sub VA_MWD_Regression_TSRST(temp_func_index As Integer, ByRef temp_Koeff As Double(), temp_Daten(,) As Double, ByRef temp_Error As Integer) 'zur Regression von y = f(x)

        'Vorgefertigte Funktion zur Regression y = f(x)

        Dim y_temp(1) As Double 'Datenreihe (y-Wert für Regression)
        Dim x_temp(1) As Double 'Datenreihe (x-Wert für Regression)
        Dim y_reg(1) As Double 'regr./ausgeglichene Werte vorgesehen
        Dim n_temp As Long 'Anzahl der Punkte für Regression
        Dim Ab_temp(5) As Double

        If temp_func_index = 0 Then

            n_temp = temp_Daten(0, 0) '0 = Datenpunktanzahl
            ReDim x_temp(n_temp)
            ReDim y_temp(n_temp)
            ReDim y_reg(n_temp)


            For i = 1 To n_temp
                x_temp(i) = temp_Daten(i, 1) 'Zeitachse in ms
                y_temp(i) = temp_Daten(i, 2)
            Next

        End If

        If temp_func_index = 1 Then

            n_temp = 0

            For i = 1 To temp_Daten(0, 0)
                ' Rows are filtered by value, not by position, so small column-1 values are picked
                ' up wherever they occur. The counting pass and the filling pass use the same
                ' test, so the arrays fit exactly.
                If temp_Daten(i, 1) <= 5 Then

                    n_temp = n_temp + 1

                End If
            Next

            ReDim x_temp(n_temp)
            ReDim y_temp(n_temp)
            ReDim y_reg(n_temp)


            n_temp = 0

            For i = 1 To temp_Daten(0, 0)
                If temp_Daten(i, 1) <= 5 Then

                    n_temp = n_temp + 1

                    x_temp(n_temp) = temp_Daten(i, 1) 'Zeitachse in ms
                    y_temp(n_temp) = temp_Daten(i, 2)
                End If
            Next

        End If

        ' The order-4 fit needs at least five points; with fewer it reports an error.
        If n_temp < 5 Then
            temp_Error = 1
            Exit Sub
        End If

        'kubische Regression

        Call Reg_Poly(n_temp, 4, x_temp, y_temp, Ab_temp)

        For i = 1 To 5
            temp_Koeff(i) = Ab_temp(i)
        Next

        ' Fitted values cover only the selected rows, so the score ignores rows outside the
        ' filter.
        For i = 1 To n_temp
            y_reg(i) = func_poly(4, x_temp(i), Ab_temp)
        Next

        temp_Koeff(7) = R_quad(y_temp, y_reg, n_temp)

    End Sub 'Subroutine zur Regression von y=f(x) *VA_MWD_Regression_TSRST


    ''' <summary>
    ''' Fits the damping-current model func_DSV so that it predicts column 2 of temp_Daten_ImKK from
    ''' column 1: the model is evaluated on y_temp (column 1) and scored against x_temp (column 2).
    ''' Nine start sets with parameter 5 fixed are fitted first. The best-scoring set then goes
    ''' through repeated passes that refit parameter 5, then 4, then 1 and 2 together, then 3, until
    ''' the rounded score stops improving or 1000 passes are exceeded. A progress form is shown, and
    ''' every path through the routine closes it.
    ''' </summary>
    Public Sub SELMEVO_Reg_DSV_alt(temp_Daten_ImKK(,) As Double, temp_func_index As Integer, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer)
        'Subroutine zur Regression von y=f(x): Dämpfungsstromverlauf

        'temp_Koeff(1) = a  ; temp_Koeff(2) = b ...

        Dim n_einzel As Integer
        Dim a(3, 4) As Double 'Hilfsmatrix
        Dim b(3) As Double 'rechter Teil der Gleichgewichtsgl
        Dim dx(3) As Double 'Loesung
        Dim dx_red As Double

        Dim m, p As Integer
        Dim i As Integer
        Dim check_error, check_error_min, check_error_stopp As Double
        Dim y_reg() As Double 'regr. y-Werte

        Dim y_temp(1) As Double 'Datenreihe (y-Wert für Regression)
        Dim x_temp(1) As Double 'Datenreihe (x-Wert für Regression)
        Dim y_reg_temp(5) As Double 'feste Parameterwerte
        Dim n_temp As Long 'Anzahl der Punkte für Regression
        Dim Ab_temp(1) As Double
        Dim check_help As Double

        'ProgessBar

        Dim F_newProgBar As New AD_0.F_AD_ProgressBar_ 'ProgressBar: Einfügen noch bevor die Schleifen starten!!!
        ' Show opens the form without blocking, and the fitting runs on the calling thread, so the
        ' explicit Refresh calls are what repaint the bar while the loops run.
        F_newProgBar.Label_ProgBar.Text = "Regression!" 'Text Überschrift
        F_newProgBar.ProgBar.Style = ProgressBarStyle.Continuous
        F_newProgBar.ProgBar.Value = 0
        F_newProgBar.Show()
        F_newProgBar.Refresh()
        'zu Ende

        Dim check_once_max As Integer
        Dim check_R_quad As Double
        ' Startwerte maps model parameters to the solver. Startwerte(p) = k > 0 means parameter p
        ' is free and its current value is Ab_temp(k); 0 means p is fixed at y_reg_temp(p).
        ' n_einzel counts the free parameters, and the reassembly loops after each fit read the
        ' map in exactly this way.
        Dim Startwerte(5) As Integer
        ' DSV_gl(j, 1..5) holds the stored-unit coefficients of start set j and DSV_gl(j, 7) its
        ' score. Row 0 is never written and stays zero.
        Dim DSV_gl(,) As Double
        Dim DSV_coef_temp() As Double
        Dim check_mw_nachher As Double

        n_temp = CLng(temp_Daten_ImKK(0, 0)) 'Parameter: Anzahl Kennlinienpunkte

        ReDim y_temp(n_temp)
        ReDim x_temp(n_temp)
        ReDim y_reg(n_temp)

        ' Column 1 goes to y_temp and column 2 to x_temp; the model later predicts x_temp from
        ' y_temp.
        For i = 1 To temp_Daten_ImKK(0, 0)
            y_temp(i) = temp_Daten_ImKK(i, 1) 'Dämfungsstrom
            x_temp(i) = temp_Daten_ImKK(i, 2) 'Vorschub
        Next

        'Anfangsbestimmung der geeigneten Wertebereiche

        ReDim DSV_coef_temp(5)
        ReDim DSV_gl(9, 7)

        ' Each start set frees parameters 1 to 4 at 2, -2, -8 and 2 and fixes parameter 5. The
        ' nine sets differ only in that fixed value: 1, 2, 3, 4, 5, 6, 8, 10 and 20.
        For j = 1 To 9

            ' p walks the five model parameters and n_einzel the free ones. After this block
            ' n_einzel = 4 and Startwerte holds 1, 2, 3, 4, 0.
            If j = 1 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0#
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0#
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0#
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0#
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 1.0

            End If

            If j = 2 Then

                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 2.0
            End If

            If j = 3 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 3.0
            End If

            If j = 4 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 4.0
            End If
            If j = 5 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 5.0
            End If

            If j = 6 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 6.0
            End If
            If j = 7 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 8.0
            End If
            If j = 8 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 10.0
            End If

            If j = 9 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -2.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = -8.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 2.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 20.0
            End If

            ' Sized for the current number of free parameters, plus one column for b.
            ReDim a(n_einzel, n_einzel + 1)
            ReDim b(n_einzel)
            ReDim dx(n_einzel)

            ' The stop test uses check_error_min, so with four free parameters the loop ends once
            ' sum |b| < 0.004.
            check_error = 0.001
            check_error_min = 0.001
            check_error_stopp = 0.01

            m = 0
            check_help = 100000

            Dim Ab_temp_min(5), y_reg_temp_min(5) As Double
            Dim Startwerte_min(5) As Integer

            Ab_temp_min = Ab_temp
            y_reg_temp_min = y_reg_temp
            Startwerte_min = Startwerte
            ' Besides the 200-pass cap and the tolerance, the loop ends on the first pass whose
            ' sum |b| is not strictly below the best so far. A fit therefore continues only while
            ' that sum keeps shrinking.
            Do
                'Berechnung von b(i) und das Gradientenfeld
                Call reg_gradient_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, 0, temp_func_index, check_error, check_error_stopp)

                'Berechnung des Hessian-Matrix 'Jacobische Matrix
                Call reg_matrix_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, a, 0, temp_func_index, check_error, check_error_stopp)

                'Erweiterung der Matrix a zu einer (n x n+1)-Matrix, b als (n+1)-te Spalte
                For i = 1 To n_einzel
                    a(i, (n_einzel + 1)) = b(i) 'rechter Teil der Gleichgewichtsgleichung
                Next

                'Gauss-Algorithmus a*dx=b
                Call gauss(n_einzel, a, dx) 'neue Lösung von a

                'Addition des Prefittings zur Lösung und Aufsummierung der b's
                dx_red = 0

                For i = 1 To n_einzel
                    Ab_temp(i) = Ab_temp(i) - dx(i)
                    dx_red = Abs(b(i)) + dx_red
                Next

                m = m + 1

                ' The first pass sets the baseline for that comparison.
                If m = 1 Then
                    check_help = dx_red
                    Ab_temp_min = Ab_temp
                    y_reg_temp_min = y_reg_temp
                    Startwerte_min = Startwerte
                Else

                    If check_help > dx_red Then
                        check_help = dx_red
                        Ab_temp_min = Ab_temp
                        y_reg_temp_min = y_reg_temp
                        Startwerte_min = Startwerte
                    Else
                        Ab_temp = Ab_temp_min
                        y_reg_temp = y_reg_temp_min
                        Startwerte = Startwerte_min
                        Exit Do
                    End If
                End If

            Loop Until m = 200 Or dx_red < n_einzel * check_error_min 'kein Gradient in Parameterrichtung oder kleine Verbesserung

            ' Reassembles the five model parameters in solver units: free slots take their fitted
            ' value through the map, and fixed slots keep y_reg_temp.
            For i = 1 To 5
                If Startwerte(i) <> 0 Then

                    y_reg_temp(i) = Ab_temp(Startwerte(i))

                End If
                temp_Koeff(i) = y_reg_temp(i)
            Next

            ' Converts solver units to stored units: parameters 1, 2 and 4 are multiplied by 10,
            ' parameter 3 is divided by 100, and parameter 5 is divided by 10000. Example: a
            ' solver value of 2 for parameter 5 is stored as 0.0002. The restart stages divide and
            ' multiply by exactly these factors, so both lists must change together.
            temp_Koeff(1) = temp_Koeff(1) * 10
            temp_Koeff(2) = temp_Koeff(2) * 10
            temp_Koeff(3) = temp_Koeff(3) / 100
            temp_Koeff(4) = temp_Koeff(4) * 10
            temp_Koeff(5) = temp_Koeff(5) / 10000

            For i = 1 To 5
                DSV_gl(j, i) = temp_Koeff(i)
            Next

            ' Only index 5 evaluates func_DSV; any other index leaves y_reg at zero before
            ' scoring.
            For i = 1 To n_temp
                Select Case temp_func_index
                    Case 5 'DSV-Funktion

                        y_reg(i) = func_DSV(y_temp(i), temp_Koeff)
                End Select
            Next

            ' x_temp (column 2) is the measured series here, matching the direction in which the
            ' model predicts.
            temp_Koeff(7) = R_quad(x_temp, y_reg, n_temp)

            DSV_gl(j, 7) = temp_Koeff(7)

            If n_temp >= 10 AndAlso (y_reg(10) > 10 Or y_reg(10) < -10) Then
                check_help = 0
            End If

            ' Scores under 0.5 are set to 0, so the selection below, which needs a score above 0,
            ' skips them.
            If DSV_gl(j, 7) < 0.5 Then
                DSV_gl(j, 7) = 0
            End If
            'ProgressBarWert
            F_newProgBar.ProgBar.Value = j / 9 * 100

            ' The bar value is j / 9 * 100 rounded to a whole number, for example 11 after set 1
            ' and 100 after set 9.
            F_newProgBar.ProgBar.Refresh()

        Next

        Dim max As Double
        Dim max_position As Integer
        'Welchen R² -Wert besitzt die Starteinstellung?

        'Welche der Startparametersätze ist am plausibelsten (größten R²_Wert)?
        max = 0
        max_position = 0

        ' The strict comparison keeps the first of equal scores; if every score is 0, max_position
        ' stays 0.
        For i = 1 To 9

            If DSV_gl(i, 7) > max Then
                max = DSV_gl(i, 7)
                max_position = i
            End If
        Next

        'Start der Funktionsfitting

        check_mw_nachher = 0
        ' With max_position = 0 the coefficients come from row 0, which is all zero, so the sum
        ' test below stops the routine with a message.
        For i = 1 To 5
            temp_Koeff(i) = DSV_gl(max_position, i)
            check_mw_nachher = check_mw_nachher + temp_Koeff(i)
        Next
        temp_Koeff(7) = DSV_gl(max_position, 7)

        If check_mw_nachher = 0 Then
            MessageBox.Show("Keine plausiblen Startparameter für Funktionsfitting gefunden!")
            GoTo Balken_30
        End If

        ' check_once_max counts restart passes, starting at 1 for the first.
        check_once_max = 1

' Each restart pass fits one parameter group at a time, with the rest fixed at their current
' values, in this order: parameter 5, parameter 4, parameters 1 and 2 together, then parameter 3.
Neustart_Fit_DSV:

        'Anfangstesten

        For j = 1 To 4

            If j = 1 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                ' temp_Koeff arrives in stored units. Dividing by the storing factors turns it
                ' back into solver units before it is copied into the map. This happens once per
                ' pass, only in stage 1, because later stages read the solver-unit values that
                ' earlier stages write back.
                temp_Koeff(1) = temp_Koeff(1) / 10
                temp_Koeff(2) = temp_Koeff(2) / 10
                temp_Koeff(3) = temp_Koeff(3) * 100
                temp_Koeff(4) = temp_Koeff(4) / 10
                temp_Koeff(5) = temp_Koeff(5) * 10000

                ' Parameters 1 to 4 are fixed at their current values and parameter 5 is free, so
                ' n_einzel = 1.
                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

            End If

            ' Stage 2 frees only parameter 4 and starts from stage 1's result.
            If j = 2 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)


            End If

            ' Stage 3 frees parameters 1 and 2 together, so n_einzel = 2.
            If j = 3 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

            End If

            ' Stage 4 frees only parameter 3.
            If j = 4 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

            End If

            ReDim a(n_einzel, n_einzel + 1)
            ReDim b(n_einzel)
            ReDim dx(n_einzel)

            ' The stop threshold is n_einzel * 0.001: 0.001 for the one-parameter stages and 0.002
            ' for stage 3.
            check_error = 0.0001
            check_error_min = 0.001
            check_error_stopp = 0.001

            m = 0
            check_help = 100000

            Dim Ab_temp_min(5), y_reg_temp_min(5) As Double
            Dim Startwerte_min(5) As Integer

            Ab_temp_min = Ab_temp
            y_reg_temp_min = y_reg_temp
            Startwerte_min = Startwerte

            Do
                'Berechnung von b(i) und das Gradientenfeld
                Call reg_gradient_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, 0, temp_func_index, check_error, check_error_stopp)

                'Berechnung des Hessian-Matrix 'Jacobische Matrix
                Call reg_matrix_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, a, 0, temp_func_index, check_error, check_error_stopp)

                'Erweiterung der Matrix a zu einer (n x n+1)-Matrix, b als (n+1)-te Spalte
                For i = 1 To n_einzel
                    a(i, (n_einzel + 1)) = b(i) 'rechter Teil der Gleichgewichtsgleichung
                Next

                'Gauss-Algorithmus a*dx=b
                Call gauss(n_einzel, a, dx) 'neue Lösung von a

                'Addition des Prefittings zur Lösung und Aufsummierung der b's
                dx_red = 0
                For i = 1 To n_einzel
                    Ab_temp(i) = Ab_temp(i) - dx(i)
                    dx_red = Abs(b(i)) + dx_red
                Next


                m = m + 1

                If m = 1 Then
                    check_help = dx_red
                    Ab_temp_min = Ab_temp
                    y_reg_temp_min = y_reg_temp
                    Startwerte_min = Startwerte
                Else

                    If check_help > dx_red Then

                        check_help = dx_red
                        Ab_temp_min = Ab_temp
                        y_reg_temp_min = y_reg_temp
                        Startwerte_min = Startwerte

                    Else

                        Ab_temp = Ab_temp_min
                        y_reg_temp = y_reg_temp_min
                        Startwerte = Startwerte_min

                        Exit Do
                    End If
                End If

            Loop Until m = 200 Or dx_red < n_einzel * check_error_min 'kein Gradient in Parameterrichtung oder kleine Verbesserung

            ' Copies the stage result into temp_Koeff, in solver units, so the next stage starts
            ' from it.
            For i = 1 To 5
                If Startwerte(i) <> 0 Then

                    y_reg_temp(i) = Ab_temp(Startwerte(i))

                End If
                temp_Koeff(i) = y_reg_temp(i)
            Next

        Next

        ' Reassembles once more from the last stage's map, leaving temp_Koeff in solver units for
        ' the conversion below.
        For i = 1 To 5
            If Startwerte(i) <> 0 Then

                y_reg_temp(i) = Ab_temp(Startwerte(i))

            End If
            temp_Koeff(i) = y_reg_temp(i)
        Next

        ' Back to stored units before scoring; the next pass's stage 1 divides them again.
        temp_Koeff(1) = temp_Koeff(1) * 10
        temp_Koeff(2) = temp_Koeff(2) * 10
        temp_Koeff(3) = temp_Koeff(3) / 100
        temp_Koeff(4) = temp_Koeff(4) * 10
        temp_Koeff(5) = temp_Koeff(5) / 10000

        For i = 1 To n_temp
            Select Case temp_func_index
                Case 5 'DSV-Funktion

                    y_reg(i) = func_DSV(y_temp(i), temp_Koeff)
            End Select
        Next

        temp_Koeff(7) = R_quad(x_temp, y_reg, n_temp)

        'Testung der Werte
        If check_once_max <= 100 Then

            ' The bar shows the pass count up to 100, then only its last two digits up to 1000.
            ' Example: pass 357 shows 57.
            F_newProgBar.ProgBar.Value = check_once_max
            F_newProgBar.ProgBar.Refresh()

        ElseIf check_once_max <= 1000 Then

            F_newProgBar.ProgBar.Value = check_once_max - (check_once_max \ 100) * 100
            F_newProgBar.ProgBar.Refresh()

        ElseIf check_once_max <= 10000 Then

            F_newProgBar.ProgBar.Value = (check_once_max \ 1000) * 10
            F_newProgBar.ProgBar.Refresh()

        End If


        If check_once_max >= 1 Then

            ' First pass: its coefficients, and its score rounded to six places, become the best
            ' so far. A score below 0.999 forces another pass. Otherwise control falls into the
            ' block below, where the equal, not greater, score sends it to Balken_5 with these
            ' same values.
            If check_once_max = 1 Then
                For i = 1 To 5
                    DSV_coef_temp(i) = temp_Koeff(i)
                Next
                check_R_quad = System.Math.Round(temp_Koeff(7), 6)
                check_once_max = check_once_max + 1
                If temp_Koeff(7) < 0.999 Then
                    GoTo Neustart_Fit_DSV
                End If
            End If


            If check_once_max > 1 Then

                check_once_max = check_once_max + 1

                ' A later pass continues only while its rounded score beats the best. A tie or a
                ' drop jumps to Balken_5, which returns the best pass rather than the last.
                ' Example: scores 0.95, 0.97, 0.97 end on the third pass and return the second
                ' pass's coefficients with 0.97.
                If System.Math.Round(temp_Koeff(7), 6) > check_R_quad Then
                    For i = 1 To 5
                        DSV_coef_temp(i) = temp_Koeff(i)
                    Next
                    check_R_quad = System.Math.Round(temp_Koeff(7), 6)
                Else
                    GoTo Balken_5
                End If

                ' After more than 1000 passes the latest coefficients, which were the best, are
                ' kept and a message asks for a check.
                If check_once_max > 1000 Then
                    GoTo Balken_1
                End If

                GoTo Neustart_Fit_DSV
            End If

        End If

        GoTo Balken_30

Balken_1:

        MessageBox.Show("Bitte Funktionsfitting prüfen!")

        GoTo Balken_30

Balken_5:

        ' The best pass replaces the last one. Slot 7 receives the score rounded to six places, so
        ' it can differ from the raw R_quad beyond that digit.
        For i = 1 To 5
            temp_Koeff(i) = DSV_coef_temp(i)
        Next

        temp_Koeff(7) = check_R_quad
        GoTo Balken_30

Balken_30:

        ' Every path above jumps here, so the progress form is closed in each case.
        F_newProgBar.Close()

    End Sub 'Subroutine zur Regression von y=f(x) *SELMEVO_Reg_DSV_alt


    ''' <summary>
    ''' Like SELMEVO_Reg_DSV_alt, but with five start sets on the first half of the points, then
    ''' refinement of parameters 4 and 5 on all points. A good fit is followed by a final joint fit
    ''' of all five parameters.
    ''' </summary>
    Public Sub SELMEVO_Reg_DSV(temp_Daten_ImKK(,) As Double, temp_func_index As Integer, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer)
        'Subroutine zur Regression von y=f(x): Dämpfungsstromverlauf

        'temp_Koeff(1) = a  ; temp_Koeff(2) = b ...

        Dim n_einzel, n_Anf As Integer
        ' Solver units, stored units, the Startwerte map, the pass loop and the restart rules work
        ' as in SELMEVO_Reg_DSV_alt. The differences lie in the start values, a column-1 threshold
        ' that drops low rows, and the acceptance test of the joint fit.
        Dim a(3, 4) As Double 'Hilfsmatrix
        Dim b(3) As Double 'rechter Teil der Gleichgewichtsgl
        Dim dx(3) As Double 'Loesung
        Dim dx_red As Double 'Verbesserungswert dx_red

        Dim m, p As Integer
        Dim i As Integer
        Dim check_error, check_error_min, check_error_stopp As Double
        Dim y_reg() As Double 'regr. y-Werte

        Dim y_temp(1) As Double 'Datenreihe (y-Wert für Regression)
        Dim x_temp(1) As Double 'Datenreihe (x-Wert für Regression)
        Dim y_reg_temp(5) As Double 'feste Parameterwerte
        Dim n_temp As Long 'Anzahl der Punkte für Regression
        Dim Ab_temp(1) As Double
        Dim check_help As Double

        'ProgessBar

        Dim F_newProgBar As New AD_0.F_AD_ProgressBar_ 'ProgressBar: Einfügen noch bevor die Schleifen starten!!!
        F_newProgBar.Label_ProgBar.Text = "Regression!" 'Text Überschrift
        F_newProgBar.ProgBar.Style = ProgressBarStyle.Continuous
        F_newProgBar.ProgBar.Value = 0
        F_newProgBar.Show()
        F_newProgBar.Refresh()
        'zu Ende

        'Hilfsparameter

        Dim check_once_max As Integer
        Dim check_R_quad As Double
        Dim Startwerte(5) As Integer
        Dim DSV_gl(,) As Double
        Dim DSV_coef_temp() As Double
        Dim check_mw_nachher As Double
        Dim n_temp_help As Long


        ' Half the point count, rounded by CLng with halves to even: 7 points give 4, and 5 points
        ' give 2. The start sets see only rows 1 up to this count.
        n_temp_help = CLng(temp_Daten_ImKK(0, 0) / 2)

        n_Anf = 1

        ' Sets with more than 5000 points whose middle row has column 2 above 40 drop rows with
        ' column 1 up to 300; otherwise only rows with column 1 up to 1 are dropped. The half-set
        ' filter and the later full-set filter use the same threshold.
        If temp_Daten_ImKK(0, 0) > 5000 And temp_Daten_ImKK(n_temp_help, 2) > 40 Then
            n_Anf = 300
        End If


        n_temp = 0

        ' The first pass counts the rows kept so the arrays can be sized; the second pass fills
        ' them using the identical test.
        For i = 1 To n_temp_help
            If temp_Daten_ImKK(i, 1) > n_Anf Then

                n_temp = n_temp + 1

            End If
        Next

        ReDim y_temp(n_temp)
        ReDim x_temp(n_temp)
        ReDim y_reg(n_temp)


        n_temp = 0

        For i = 1 To n_temp_help
            If temp_Daten_ImKK(i, 1) > n_Anf Then

                n_temp = n_temp + 1

                y_temp(n_temp) = temp_Daten_ImKK(i, 1) 'Dämfungsstrom
                x_temp(n_temp) = temp_Daten_ImKK(i, 2) 'Vorschub

            End If
        Next

        'Anfangsbestimmung der geeigneten Wertebereiche

        ReDim DSV_coef_temp(5)
        ReDim DSV_gl(5, 7)

        ' The five start sets free parameters 1 to 3 at 0, 0.5 and then 10, 20, 30, 40 or 50, and
        ' fix parameters 4 and 5 at 0. The sets differ only in the start value of parameter 3.
        For j = 1 To 5

            If j = 1 Then

                'Bei Voreinstellung folgende Wertebereiche:

                'Punktbereich / elektrodynamische Kurve

                'a   : 0.01 bis 10000 ms
                'b   : 0.01 bis 100 ms
                'dk1 : 0.01 bis 1000 m
                'dk2 : 0.01 bis 1 ms
                'dk1* dk2 = 1

                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.5

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 10.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0
            End If

            If j = 2 Then

                'Bei Voreinstellung folgende Wertebereiche:

                'Punktbereich / elektrodynamische Kurve

                'a   : 0.01 bis 10000 ms
                'b   : 0.01 bis 100 ms
                'dk1 : 0.01 bis 1000 m
                'dk2 : 0.01 bis 1 ms
                'dk1* dk2 = 1

                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.5

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 20.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

            End If

            If j = 3 Then

                'Bei Voreinstellung folgende Wertebereiche:

                'Punktbereich / elektrodynamische Kurve

                'a   : 0.01 bis 10000 ms
                'b   : 0.01 bis 100 ms
                'dk1 : 0.01 bis 1000 m
                'dk2 : 0.01 bis 1 ms
                'dk1* dk2 = 1

                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.5

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 30.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

            End If

            If j = 4 Then

                'Bei Voreinstellung folgende Wertebereiche:

                'Punktbereich / elektrodynamische Kurve

                'a   : 0.01 bis 10000 ms
                'b   : 0.01 bis 100 ms
                'dk1 : 0.01 bis 1000 m
                'dk2 : 0.01 bis 1 ms
                'dk1* dk2 = 1

                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.5

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 40.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

            End If
            If j = 5 Then

                'Bei Voreinstellung folgende Wertebereiche:

                'Punktbereich / elektrodynamische Kurve

                'a   : 0.01 bis 10000 ms
                'b   : 0.01 bis 100 ms
                'dk1 : 0.01 bis 1000 m
                'dk2 : 0.01 bis 1 ms
                'dk1* dk2 = 1

                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.0

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 0.5

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = 50.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0

                p = p + 1
                Startwerte(p) = 0
                y_reg_temp(p) = 0.0
            End If

            ReDim a(n_einzel, n_einzel + 1)
            ReDim b(n_einzel)
            ReDim dx(n_einzel)

            ' With three free parameters the loop stops once sum |b| < 0.0003, on the first pass
            ' that does not improve, or after 200 passes.
            check_error = 0.001

            check_error_min = 0.0001

            check_error_stopp = 0.0001

            m = 0
            check_help = 100000

            Dim Ab_temp_min(5), y_reg_temp_min(5) As Double
            Dim Startwerte_min(5) As Integer

            Ab_temp_min = Ab_temp
            y_reg_temp_min = y_reg_temp
            Startwerte_min = Startwerte
            Do
                'Berechnung von b(i) und das Gradientenfeld
                Call reg_gradient_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, 0, temp_func_index, check_error, check_error_stopp)

                'Berechnung des Hessian-Matrix 'Jacobische Matrix
                Call reg_matrix_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, a, 0, temp_func_index, check_error, check_error_stopp)

                'Erweiterung der Matrix a zu einer (n x n+1)-Matrix, b als (n+1)-te Spalte
                For i = 1 To n_einzel
                    a(i, (n_einzel + 1)) = b(i) 'rechter Teil der Gleichgewichtsgleichung
                Next

                'Gauss-Algorithmus a*dx=b
                Call gauss(n_einzel, a, dx) 'neue Lösung von a

                'Addition des Prefittings zur Lösung und Aufsummierung der b's
                dx_red = 0

                For i = 1 To n_einzel
                    Ab_temp(i) = Ab_temp(i) - dx(i)
                    dx_red = Abs(b(i)) + dx_red
                Next

                m = m + 1

                If m = 1 Then
                    check_help = dx_red
                    Ab_temp_min = Ab_temp
                    y_reg_temp_min = y_reg_temp
                    Startwerte_min = Startwerte
                Else

                    If check_help > dx_red Then
                        check_help = dx_red
                        Ab_temp_min = Ab_temp
                        y_reg_temp_min = y_reg_temp
                        Startwerte_min = Startwerte
                    Else
                        Ab_temp = Ab_temp_min
                        y_reg_temp = y_reg_temp_min
                        Startwerte = Startwerte_min
                        Exit Do
                    End If
                End If

            Loop Until m = 200 Or dx_red < n_einzel * check_error_min 'kein Gradient in Parameterrichtung oder kleine Verbesserung

            For i = 1 To 5
                If Startwerte(i) <> 0 Then

                    y_reg_temp(i) = Ab_temp(Startwerte(i))

                End If
                temp_Koeff(i) = y_reg_temp(i)
            Next

            temp_Koeff(1) = temp_Koeff(1) * 10
            temp_Koeff(2) = temp_Koeff(2) * 10
            temp_Koeff(3) = temp_Koeff(3) / 100
            temp_Koeff(4) = temp_Koeff(4) * 10
            temp_Koeff(5) = temp_Koeff(5) / 10000

            For i = 1 To 5
                DSV_gl(j, i) = temp_Koeff(i)
            Next

            For i = 1 To n_temp
                Select Case temp_func_index
                    Case 5 'DSV-Funktion

                        y_reg(i) = func_DSV(y_temp(i), temp_Koeff)
                End Select
            Next

            temp_Koeff(7) = R_quad(x_temp, y_reg, n_temp)

            DSV_gl(j, 7) = temp_Koeff(7)

            ' The cut for a usable start set is 0.2 here, lower than the 0.5 used in
            ' SELMEVO_Reg_DSV_alt.
            If DSV_gl(j, 7) < 0.2 Then
                DSV_gl(j, 7) = 0
            End If
            'ProgressBarWert
            F_newProgBar.ProgBar.Value = j / 5 * 100

            F_newProgBar.ProgBar.Refresh()

        Next

        Dim max As Double
        Dim max_position As Integer
        'Welchen R² -Wert besitzt die Starteinstellung?

        'Welche der Startparametersätze ist am plausibelsten (größten R²_Wert)?
        max = 0
        max_position = 0

        For i = 1 To 5

            If DSV_gl(i, 7) > max Then
                max = DSV_gl(i, 7)
                max_position = i
            End If
        Next

        'Start der Funktionsfitting

        check_mw_nachher = 0
        For i = 1 To 5
            temp_Koeff(i) = DSV_gl(max_position, i)
            check_mw_nachher = check_mw_nachher + temp_Koeff(i)
        Next
        temp_Koeff(7) = DSV_gl(max_position, 7)

        ' A zero sum means no start set scored above 0, and the jump skips both the restarts and
        ' the joint fit.
        If check_mw_nachher = 0 Then
            MessageBox.Show("Keine plausiblen Startparameter für Funktionsfitting gefunden!")
            GoTo Balken_30
        End If

        ' Rebuilds the series over all rows with the same column-1 threshold, so the restarts fit
        ' the whole range while the start sets saw only the first half.
        n_temp = 0

        For i = 1 To temp_Daten_ImKK(0, 0)
            If temp_Daten_ImKK(i, 1) > n_Anf Then

                n_temp = n_temp + 1

            End If
        Next

        ReDim y_temp(n_temp)
        ReDim x_temp(n_temp)
        ReDim y_reg(n_temp)


        n_temp = 0

        For i = 1 To temp_Daten_ImKK(0, 0)
            If temp_Daten_ImKK(i, 1) > n_Anf Then

                n_temp = n_temp + 1

                y_temp(n_temp) = temp_Daten_ImKK(i, 1) 'Dämfungsstrom
                x_temp(n_temp) = temp_Daten_ImKK(i, 2) 'Vorschub

            End If
        Next

        check_once_max = 1

        'Anfangstesten

        'einstellen Parameterc
        temp_Koeff(4) = 0.5

        ' Just above, parameter 4 is reset to 0.5; parameter 5 becomes 0.0003 if the last row's
        ' column 1 exceeds 5000, else 0.002. Both are in stored units. Example: after the division
        ' in stage 1, 0.002 becomes 20 and 0.5 becomes 0.05.
        If temp_Daten_ImKK(temp_Daten_ImKK(0, 0), 1) > 5000 Then
            temp_Koeff(5) = 0.0003
        Else
            temp_Koeff(5) = 0.002
        End If

Neustart_Fit_DSV:

        For j = 1 To 2

            ' Stage 1 converts temp_Koeff to solver units and frees only parameter 4, holding 1,
            ' 2, 3 and 5.
            If j = 1 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                temp_Koeff(1) = temp_Koeff(1) / 10
                temp_Koeff(2) = temp_Koeff(2) / 10
                temp_Koeff(3) = temp_Koeff(3) * 100
                temp_Koeff(4) = temp_Koeff(4) / 10
                temp_Koeff(5) = temp_Koeff(5) * 10000

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)


            End If

            If j = 3 Then

                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

            End If

            ' Stage 2 frees only parameter 5 and starts from stage 1's result.
            If j = 2 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

            End If

            If j = 4 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

            End If

            If j = 5 Then
                n_einzel = 0
                p = 0

                ReDim Ab_temp(5)
                ReDim y_reg_temp(5)
                ReDim Startwerte(5)

                n_einzel = n_einzel + 1
                p = p + 1
                Startwerte(p) = n_einzel
                y_reg_temp(p) = 0.0
                Ab_temp(n_einzel) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

                p = p + 1

                Startwerte(p) = 0
                y_reg_temp(p) = temp_Koeff(p)

            End If

            ReDim a(n_einzel, n_einzel + 1)
            ReDim b(n_einzel)
            ReDim dx(n_einzel)

            ' With one free parameter the loop stops once |b| < 0.0001.
            check_error = 0.001

            check_error_min = 0.0001

            check_error_stopp = 0.0001

            m = 0
            check_help = 100000

            Dim Ab_temp_min(5), y_reg_temp_min(5) As Double
            Dim Startwerte_min(5) As Integer

            Ab_temp_min = Ab_temp
            y_reg_temp_min = y_reg_temp
            Startwerte_min = Startwerte

            Do
                'Berechnung von b(i) und das Gradientenfeld
                Call reg_gradient_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, 0, temp_func_index, check_error, check_error_stopp)

                'Berechnung des Hessian-Matrix 'Jacobische Matrix
                Call reg_matrix_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, a, 0, temp_func_index, check_error, check_error_stopp)

                'Erweiterung der Matrix a zu einer (n x n+1)-Matrix, b als (n+1)-te Spalte
                For i = 1 To n_einzel
                    a(i, (n_einzel + 1)) = b(i) 'rechter Teil der Gleichgewichtsgleichung
                Next

                'Gauss-Algorithmus a*dx=b
                Call gauss(n_einzel, a, dx) 'neue Lösung von a

                'Addition des Prefittings zur Lösung und Aufsummierung der b's
                dx_red = 0
                For i = 1 To n_einzel
                    Ab_temp(i) = Ab_temp(i) - dx(i)
                    dx_red = Abs(b(i)) + dx_red
                Next


                m = m + 1

                If m = 1 Then
                    check_help = dx_red
                    Ab_temp_min = Ab_temp
                    y_reg_temp_min = y_reg_temp
                    Startwerte_min = Startwerte
                Else

                    If check_help > dx_red Then

                        check_help = dx_red
                        Ab_temp_min = Ab_temp
                        y_reg_temp_min = y_reg_temp
                        Startwerte_min = Startwerte

                    Else

                        Ab_temp = Ab_temp_min
                        y_reg_temp = y_reg_temp_min
                        Startwerte = Startwerte_min

                        Exit Do
                    End If
                End If

            Loop Until m = 200 Or dx_red < n_einzel * check_error_min 'kein Gradient in Parameterrichtung oder kleine Verbesserung

            For i = 1 To 5
                If Startwerte(i) <> 0 Then

                    y_reg_temp(i) = Ab_temp(Startwerte(i))

                End If
                temp_Koeff(i) = y_reg_temp(i)
            Next

        Next

        For i = 1 To 5
            If Startwerte(i) <> 0 Then

                y_reg_temp(i) = Ab_temp(Startwerte(i))

            End If
            temp_Koeff(i) = y_reg_temp(i)
        Next

        temp_Koeff(1) = temp_Koeff(1) * 10
        temp_Koeff(2) = temp_Koeff(2) * 10
        temp_Koeff(3) = temp_Koeff(3) / 100
        temp_Koeff(4) = temp_Koeff(4) * 10
        temp_Koeff(5) = temp_Koeff(5) / 10000

        For i = 1 To n_temp
            Select Case temp_func_index
                Case 5 'DSV-Funktion

                    y_reg(i) = func_DSV(y_temp(i), temp_Koeff)
            End Select
        Next

        temp_Koeff(7) = R_quad(x_temp, y_reg, n_temp)

        'Testung der Werte
        If check_once_max <= 100 Then

            F_newProgBar.ProgBar.Value = check_once_max
            F_newProgBar.ProgBar.Refresh()

        ElseIf check_once_max <= 1000 Then

            F_newProgBar.ProgBar.Value = check_once_max - (check_once_max \ 100) * 100
            F_newProgBar.ProgBar.Refresh()

        ElseIf check_once_max <= 10000 Then

            F_newProgBar.ProgBar.Value = (check_once_max \ 1000) * 10
            F_newProgBar.ProgBar.Refresh()

        End If


        If check_once_max >= 1 Then

            ' The pass and restart rules match SELMEVO_Reg_DSV_alt: a first score below 0.999
            ' forces a retry, a non-improving pass restores the best, and more than 1000 passes
            ' raise a message.
            If check_once_max = 1 Then
                For i = 1 To 5
                    DSV_coef_temp(i) = temp_Koeff(i)
                Next
                check_R_quad = System.Math.Round(temp_Koeff(7), 6)
                check_once_max = check_once_max + 1
                If temp_Koeff(7) < 0.999 Then
                    GoTo Neustart_Fit_DSV
                End If
            End If


            If check_once_max > 1 Then

                check_once_max = check_once_max + 1

                If System.Math.Round(temp_Koeff(7), 6) > check_R_quad Then
                    For i = 1 To 5
                        DSV_coef_temp(i) = temp_Koeff(i)
                    Next
                    check_R_quad = System.Math.Round(temp_Koeff(7), 6)
                Else
                    GoTo Balken_5
                End If

                If check_once_max > 1000 Then
                    GoTo Balken_1
                End If

                GoTo Neustart_Fit_DSV
            End If

        End If

        GoTo Balken_20

Balken_1:

        MessageBox.Show("Anzahl Iteration>1000! Bitte Funktionsfitting prüfen!")

        GoTo Balken_20

Balken_5:

        For i = 1 To 5
            temp_Koeff(i) = DSV_coef_temp(i)
        Next

        temp_Koeff(7) = check_R_quad

' Balken_1, Balken_5 and the fall-through all arrive here with temp_Koeff in stored units. The
' early exit for missing start values jumps past this point to Balken_30.
Balken_20:

        ' Only a score above 0.99 triggers the joint fit. DSV_gl is reused as a one-row backup of
        ' all seven result slots so the joint fit can be undone.
        If temp_Koeff(7) > 0.99 Then
            ReDim DSV_gl(1, 7)

            For i = 1 To 7
                DSV_gl(1, i) = temp_Koeff(i)
            Next

            n_einzel = 0
            p = 0

            ReDim Ab_temp(5)
            ReDim y_reg_temp(5)
            ReDim Startwerte(5)

            ' Back to solver units, then all five parameters are freed: Startwerte holds 1 to 5
            ' and n_einzel = 5.
            temp_Koeff(1) = temp_Koeff(1) / 10
            temp_Koeff(2) = temp_Koeff(2) / 10
            temp_Koeff(3) = temp_Koeff(3) * 100
            temp_Koeff(4) = temp_Koeff(4) / 10
            temp_Koeff(5) = temp_Koeff(5) * 10000

            n_einzel = n_einzel + 1
            p = p + 1
            Startwerte(p) = n_einzel
            y_reg_temp(p) = 0.0
            Ab_temp(n_einzel) = temp_Koeff(p)

            n_einzel = n_einzel + 1
            p = p + 1
            Startwerte(p) = n_einzel
            y_reg_temp(p) = 0.0
            Ab_temp(n_einzel) = temp_Koeff(p)

            n_einzel = n_einzel + 1
            p = p + 1
            Startwerte(p) = n_einzel
            y_reg_temp(p) = 0.0
            Ab_temp(n_einzel) = temp_Koeff(p)

            n_einzel = n_einzel + 1
            p = p + 1
            Startwerte(p) = n_einzel
            y_reg_temp(p) = 0.0
            Ab_temp(n_einzel) = temp_Koeff(p)

            n_einzel = n_einzel + 1
            p = p + 1
            Startwerte(p) = n_einzel
            y_reg_temp(p) = 0.0
            Ab_temp(n_einzel) = temp_Koeff(p)

            ReDim a(n_einzel, n_einzel + 1)
            ReDim b(n_einzel)
            ReDim dx(n_einzel)

            ' With five free parameters the loop stops once sum |b| < 0.0005.
            check_error = 0.001

            check_error_min = 0.0001

            check_error_stopp = 0.0001

            m = 0
            check_help = 100000

            Dim Ab_temp_min(5), y_reg_temp_min(5) As Double
            Dim Startwerte_min(5) As Integer

            Ab_temp_min = Ab_temp
            y_reg_temp_min = y_reg_temp
            Startwerte_min = Startwerte

            Do
                'Berechnung von b(i) und das Gradientenfeld
                Call reg_gradient_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, 0, temp_func_index, check_error, check_error_stopp)

                'Berechnung des Hessian-Matrix 'Jacobische Matrix

                Call reg_matrix_fix(n_einzel, n_temp, y_temp, x_temp, Ab_temp, y_reg_temp, Startwerte, b, a, 0, temp_func_index, check_error, check_error_stopp)


                'Erweiterung der Matrix a zu einer (n x n+1)-Matrix, b als (n+1)-te Spalte
                For i = 1 To n_einzel
                    a(i, (n_einzel + 1)) = b(i) 'rechter Teil der Gleichgewichtsgleichung
                Next

                'Gauss-Algorithmus a*dx=b
                Call gauss(n_einzel, a, dx) 'neue Lösung von a

                'Addition des Prefittings zur Lösung und Aufsummierung der b's
                dx_red = 0
                For i = 1 To n_einzel
                    Ab_temp(i) = Ab_temp(i) - dx(i)
                    dx_red = Abs(b(i)) + dx_red
                Next


                m = m + 1

                If m = 1 Then
                    check_help = dx_red 'Verbesserung 1
                    Ab_temp_min = Ab_temp
                    y_reg_temp_min = y_reg_temp
                    Startwerte_min = Startwerte
                Else

                    If check_help > dx_red Then

                        check_help = dx_red
                        Ab_temp_min = Ab_temp
                        y_reg_temp_min = y_reg_temp
                        Startwerte_min = Startwerte

                    Else

                        Ab_temp = Ab_temp_min
                        y_reg_temp = y_reg_temp_min
                        Startwerte = Startwerte_min
                        Exit Do
                    End If
                End If

            Loop Until m = 200 Or dx_red < n_einzel * check_error_min 'kein Gradient in Parameterrichtung oder kleine Verbesserung

            For i = 1 To 5
                If Startwerte(i) <> 0 Then

                    y_reg_temp(i) = Ab_temp(Startwerte(i))

                End If
                temp_Koeff(i) = y_reg_temp(i)
            Next

            temp_Koeff(1) = temp_Koeff(1) * 10
            temp_Koeff(2) = temp_Koeff(2) * 10
            temp_Koeff(3) = temp_Koeff(3) / 100
            temp_Koeff(4) = temp_Koeff(4) * 10
            temp_Koeff(5) = temp_Koeff(5) / 10000

            For i = 1 To n_temp
                Select Case temp_func_index
                    Case 5 'DSV-Funktion

                        y_reg(i) = func_DSV(y_temp(i), temp_Koeff)
                End Select
            Next

            temp_Koeff(7) = R_quad(x_temp, y_reg, n_temp)

            ' The joint result is kept only if it scores strictly higher. A tie, a lower score or
            ' a NaN score, whose comparison is false, restores all seven slots from the backup
            ' row.
            If Not (temp_Koeff(7) > DSV_gl(1, 7)) Then
                For i = 1 To 7
                    temp_Koeff(i) = DSV_gl(1, i)
                Next
            End If

        End If


Balken_30:

        F_newProgBar.Close()

    End Sub 'Subroutine zur Regression von y=f(x) *SELMEVO_Reg_DSV


    ''' <summary>
    ''' Fits an order-3 polynomial that predicts column 2 of temp_Daten_ImKK from column 1, using
    ''' only rows whose column 1 exceeds 200, and stores its R_quad score in slot 7. The progress
    ''' form is shown and closed with no updates in between.
    ''' </summary>
    Public Sub SELMEVO_Reg_DSV_Poly(temp_Daten_ImKK(,) As Double, temp_func_index As Integer, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer) 'zur Regression von y = f(x)

        'Vorgefertigte Funktion zur Regression y = f(x)

        'Hinweis: einfachere Funktion Gleitender Mittelwert
        'Dabei sollen x-Achse immer den gleichen Abstand besitzen!

        Dim i As Integer

        Dim y_temp(1) As Double 'Datenreihe (y-Wert für Regression)
        Dim x_temp(1) As Double 'Datenreihe (x-Wert für Regression)
        Dim y_reg_temp() As Double 'regr./ausgeglichene Werte vorgesehen
        Dim n_temp As Long 'Anzahl der Punkte für Regression
        Dim DSV_en() As Double

        'ProgessBar

        Dim F_newProgBar As New AD_0.F_AD_ProgressBar_ 'ProgressBar: Einfügen noch bevor die Schleifen starten!!!
        F_newProgBar.Label_ProgBar.Text = "Regression!" 'Text Überschrift
        F_newProgBar.ProgBar.Style = ProgressBarStyle.Continuous
        F_newProgBar.ProgBar.Value = 0
        F_newProgBar.Show()
        F_newProgBar.Refresh()
        'zu Ende

        n_temp = 0
        ReDim DSV_en(6)

        ' The first pass counts rows above the threshold so the arrays can be sized; the second
        ' pass fills them with the same test.
        For i = 1 To temp_Daten_ImKK(0, 0)
            If temp_Daten_ImKK(i, 1) > 200 Then

                n_temp = n_temp + 1

            End If
        Next

        ReDim y_temp(n_temp)
        ReDim x_temp(n_temp)
        ReDim y_reg_temp(n_temp)


        n_temp = 0

        For i = 1 To temp_Daten_ImKK(0, 0)
            If temp_Daten_ImKK(i, 1) > 200 Then

                n_temp = n_temp + 1

                y_temp(n_temp) = temp_Daten_ImKK(i, 1) 'Dämfungsstrom
                x_temp(n_temp) = temp_Daten_ImKK(i, 2) 'Vorschub

            End If
        Next

        ' Unlike VA_MWD_Regression_ER, column 1 (y_temp) is passed in the x position and column 2
        ' (x_temp) in the y position, so the polynomial maps column 1 to column 2. func_poly and
        ' R_quad below follow the same direction.
        Call Reg_Poly(n_temp, 3, y_temp, x_temp, DSV_en)

        ' Slots 1 to 6 of DSV_en are copied as they stand after Reg_Poly; DSV_en was cleared by
        ' its ReDim beforehand.
        For i = 1 To 6
            temp_Koeff(i) = DSV_en(i)
        Next

        For i = 1 To n_temp
            y_reg_temp(i) = func_poly(3, y_temp(i), DSV_en)
        Next

        temp_Koeff(7) = R_quad(x_temp, y_reg_temp, n_temp)

        F_newProgBar.Close()

    End Sub 'Subroutine zur Regression von y=f(x) *SELMEVO_Reg_DSV_Poly


    ''' <summary>
    ''' Fits a power law in log space: log10 of column 2 is fitted as a straight line in
    ''' log10(log10(column 1 + 1)). Only slots 1 and 2 of temp_Koeff are written: the factor 10 ^
    ''' intercept and the exponent. Column 2 is then modelled as temp_Koeff(1) * log10(column 1 + 1)
    ''' ^ temp_Koeff(2).
    ''' </summary>
    Public Sub SELMEVO_Reg_ImKK(temp_Daten_ImKK(,) As Double, temp_func_index As Integer, ByRef temp_Koeff As Double(), ByRef temp_Error As Integer) 'zur Regression von y = f(x)

        'Vorgefertigte Funktion zur Regression y = f(x)

        Dim i As Integer

        Dim x_temp(1) As Double 'Datenreihe (y-Wert für Regression)
        Dim y_temp(1) As Double 'Datenreihe (x-Wert für Regression)
        Dim y_reg() As Double 'regr. y-Werte
        Dim n_temp As Long 'Anzahl der Punkte für Regression
        Dim Ab_temp() As Double
        Dim check_min_Grenze_unten As Double


        n_temp = CLng(temp_Daten_ImKK(0, 0)) 'Parameter: Anzahl Kennlinienpunkte

        check_min_Grenze_unten = 0

        ' Finds the first positive column-2 value; the = 0 test stops later rows from replacing
        ' it. If no value is positive, it stays 0.
        For i = 1 To n_temp
            If temp_Daten_ImKK(i, 2) > 0 And check_min_Grenze_unten = 0 Then
                check_min_Grenze_unten = temp_Daten_ImKK(i, 2)
            End If
        Next


        ReDim y_temp(n_temp)
        ReDim x_temp(n_temp)
        ReDim y_reg(n_temp)
        ReDim Ab_temp(3)

        For i = 1 To n_temp
            ' Double logarithm of column 1. Example: 99 gives log10(100) = 2, then log10(2), about
            ' 0.301. Column 1 = 0 gives log10(1) = 0 and then negative infinity, and values
            ' between -1 and 0 give NaN.
            y_temp(i) = System.Math.Log10(temp_Daten_ImKK(i, 1) + 1)
            y_temp(i) = System.Math.Log10(y_temp(i))
            ' Non-positive column-2 values take the first positive value instead, which keeps the
            ' logarithm finite when such a value exists. With none, Log10(0) yields negative
            ' infinity.
            If temp_Daten_ImKK(i, 2) > 0 Then
                x_temp(i) = System.Math.Log10(temp_Daten_ImKK(i, 2))
            Else
                x_temp(i) = System.Math.Log10(check_min_Grenze_unten)
            End If
        Next

        ReDim Ab_temp(3)

        ' Order-1 fit with the transformed column 1 as x: Ab_temp(1) is the slope and Ab_temp(2)
        ' the intercept, as the evaluation below uses them.
        Call Reg_Poly(n_temp, 1, y_temp, x_temp, Ab_temp)

        ReDim y_reg(n_temp)

        For i = 1 To n_temp
            y_reg(i) = Ab_temp(1) * y_temp(i) + Ab_temp(2)

        Next i

        ' The score goes into Ab_temp(0); temp_Koeff(7) is not written by this routine.
        Ab_temp(0) = R_quad(x_temp, y_reg, n_temp)

        ' Ab_temp(3) serves as a swap cell: the slope moves to slot 2 and slot 1 becomes 10 ^
        ' intercept. Example: an intercept of 0.5 and a slope of 1.2 give about 3.162 and 1.2.
        Ab_temp(3) = Ab_temp(1)
        Ab_temp(1) = 10 ^ Ab_temp(2)
        Ab_temp(2) = Ab_temp(3)

        temp_Koeff(1) = Ab_temp(1)
        temp_Koeff(2) = Ab_temp(2)

    End Sub 'Subroutine zur Regression von y=f(x) *SELMEVO_Reg_ImKK

End Module
