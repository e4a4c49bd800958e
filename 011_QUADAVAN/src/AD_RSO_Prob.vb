''' <summary>
''' Discretizes normally distributed inputs of a layered pavement calculation into probability
''' classes and shows them in a preview dialog. Each discretization turns a lower probability into a
''' standard-normal bound ui_min through AD_1.Func_2, splits the range from ui_min upward into k
''' equal steps of width |2·ui_min|/k, and asks the shared helper for each class probability. The
''' layer-thickness routines map the classes onto thicknesses, while the two material routines
''' derive regression statistics and F quantiles from the class bounds, either from passed test data
''' or from stored rows in AD_0.Mod_3. Results go back through ByRef arrays indexed from 1. The
''' routines with an On Error label report failure by setting their error argument to 1 and never
''' reset it to 0.
''' </summary>
Public Class AD_RSO_Prob


    ''' <summary>
    ''' Places class 1 exactly at the minimum thickness and shifts the other classes upward by the
    ''' standard deviation times the spacing of the class midpoints in u. Outputs use indices 1 to
    ''' temp_Anz_kl, and index 0 of each array stays 0.
    ''' </summary>
    Public Shared Sub Prob_Diskr_Kl_W_SDicke_1a(temp_St_Abw As Double, temp_SDicke_min As Double, temp_UnterW As Double, temp_Anz_kl As Integer,
                                                ByRef temp_Prob_SDicke As Double(,), ByRef temp_Prob_Pj() As Double, ByRef temp_error As Integer)
        'Berechnung der diskreten Werte zur Wahrscheinlichkeitsverteilung (Variante 1a)
        'Maßeinheit der Schichtdicke in mm
        'Klasse 1 erhält die Mindestschichtdicke

        Dim St_Dicke_mittel_akt, St_dicke_Abw_klasse_1, St_Dicke_Abw_klasse_2 As Double
        Dim ui_min, ui_max, pj_min, delta_ui As Double
        Dim k_aktuell As Integer
        Dim uij() As Double
        ReDim uij(1)

        On Error GoTo Error_type1


        pj_min = temp_UnterW
        ui_min = AD_1.Func_2.Prob_StandardNormInv(pj_min)
        k_aktuell = temp_Anz_kl
        ' With a negative ui_min the classes cover ui_min to -ui_min symmetrically; for example
        ' ui_min = -2 and 4 classes give delta_ui = 1.
        delta_ui = Math.Abs(2 * ui_min) / k_aktuell
        ReDim uij(k_aktuell)

        'Obergrenze jeden Intervalls
        For j = 1 To k_aktuell
            ' Continuing the example, uij(1..4) = -1, 0, 1, 2; uij(0) is never written and the
            ' loops below never read it.
            uij(j) = ui_min + delta_ui * j 'Obergrenze des letzten Intervalls = 'ui_max'
        Next

        'Klassen-Wahrscheinlichkeiten
        ReDim temp_Prob_Pj(k_aktuell)
        For j = 1 To k_aktuell
            ' Class probabilities come from the shared helper using only the lower probability,
            ' the class count and the class index, not uij.
            temp_Prob_Pj(j) = AD_1.Func_2.Prob_StandardNormWahr(pj_min, k_aktuell, j)
        Next

        'mittlere Schichtdicke erste Klasse
        ui_max = ui_min + delta_ui
        ' The mean is set so that the midpoint of class 1 in u, (ui_min + ui_max)/2, maps to the
        ' minimum thickness. Example: min 100, sd 10, ui_min -2, ui_max -1 gives a mean of 100 +
        ' 15 = 115.
        St_Dicke_mittel_akt = temp_SDicke_min - temp_St_Abw * (ui_min + ui_max) / 2


        ' Only row 1 of the two-row result is filled; class 1 is assigned directly so it equals
        ' the minimum exactly.
        ReDim temp_Prob_SDicke(1, temp_Anz_kl)
        temp_Prob_SDicke(1, 1) = temp_SDicke_min

        'mittlere Schichtdicke und nämliche Dickenabweichung berechnen
        For j = 2 To temp_Anz_kl
            St_dicke_Abw_klasse_1 = St_Dicke_mittel_akt + temp_St_Abw * uij(j - 1)
            St_Dicke_Abw_klasse_2 = St_Dicke_mittel_akt + temp_St_Abw * uij(j)

            ' Each further class is the midpoint of its interval bounds mapped to thickness; in
            ' the example classes 2 to 4 become 110, 120 and 130, so consecutive classes differ by
            ' sd * delta_ui.
            temp_Prob_SDicke(1, j) = (St_dicke_Abw_klasse_1 + St_Dicke_Abw_klasse_2) / 2
        Next

        Exit Sub

Error_type1:
        ' Any runtime error above jumps here; outputs may already be partly filled, so callers
        ' have to check temp_error.
        temp_error = 1

    End Sub

    ''' <summary>
    ''' Derives class thicknesses around a given mean rather than from a minimum: each class bound
    ''' gets a tolerance factor (formula 3.25) from confidence level temp_alpha and sample size
    ''' temp_n, and the class value is the midpoint of its lower and upper tolerance limits, rounded
    ''' to whole units.
    ''' </summary>
    Public Shared Sub Prob_Diskr_Kl_W_SDicke_2(temp_St_Abw As Double, temp_SDicke_mittel As Double, temp_UnterW As Double, temp_Anz_kl As Integer,
                                                temp_alpha As Double, temp_n As Integer, ByRef temp_Prob_SDicke As Double(,), ByRef temp_Prob_Pj() As Double, ByRef temp_error As Integer)
        'Berechnung der diskreten Werte zur Wahrscheinlichkeitsverteilung (Variante 2)
        'Maßeinheit der Schichtdicke in mm

        Dim St_Abw_klasse_1, St_Abw_klasse_2 As Double
        Dim u_ab As Double 'kleinste Abweichung
        Dim ui_min As Double
        Dim k_aktuell As Integer
        Dim ui() As Double

        ReDim ui(1)

        On Error GoTo Error_type1

        u_ab = temp_UnterW
        ui_min = AD_1.Func_2.Prob_StandardNormInv(u_ab)
        k_aktuell = temp_Anz_kl
        Dim delta_ui As Double = Math.Abs(2 * ui_min) / k_aktuell
        ReDim ui(k_aktuell)
        ' Unlike variant 1a, ui(0) holds the lower bound of class 1, so every class j has the
        ' bounds ui(j-1) and ui(j).
        ui(0) = ui_min

        Dim Gi(), Hi() As Double

        'Obergrenze jeden Intervalls
        For j = 1 To k_aktuell
            ui(j) = ui_min + delta_ui * j 'Obergrenze des letzten Intervalls = 'ui_max'
        Next

        'Klassen-Wahrscheinlichkeiten
        ReDim temp_Prob_Pj(k_aktuell)
        For j = 1 To k_aktuell
            temp_Prob_Pj(j) = AD_1.Func_2.Prob_StandardNormWahr(u_ab, k_aktuell, j)
        Next

        'untere und obere Klassengrenzen als Wahrscheinlichkeiten
        ReDim Gi(k_aktuell)
        ReDim Hi(k_aktuell)

        ' Gi holds the lower and Hi the upper bound of each class as cumulative probabilities;
        ' class 1 takes the lower probability itself instead of converting ui(0) back.
        Gi(1) = u_ab
        Hi(1) = AD_1.Func_2.StandardNormVert(ui(1))

        For j = 2 To k_aktuell
            Gi(j) = AD_1.Func_2.StandardNormVert(ui(j - 1))
            Hi(j) = AD_1.Func_2.StandardNormVert(ui(j))
        Next

        'zweiseitige Wahrscheinlichkeit
        Dim ui2() As Double
        ReDim ui2(k_aktuell)

        For j = 1 To temp_Anz_kl
            ' For classes starting in the lower half, (1 - ui2)/2 equals Gi(j), so tj_quer(j)
            ' below becomes the quantile of the lower class bound.
            If Gi(j) <= 0.5 Then '1.HÄLFTE
                ui2(j) = 1 - 2 * Gi(j)
            Else
                ' In the upper half the class probability is added to Gi; for the last class the
                ' lower probability is also subtracted, so (1 - ui2)/2 there is 1 - Pj - Gi +
                ' temp_UnterW instead of 1 - Pj - Gi.
                If j = temp_Anz_kl Then
                    ui2(j) = 2 * (temp_Prob_Pj(j) - temp_UnterW + Gi(j)) - 1
                Else
                    ui2(j) = 2 * (temp_Prob_Pj(j) + Gi(j)) - 1
                End If
            End If
        Next

        Dim ua_alpha As Double
        ' Quantile of the confidence level, used in every tolerance factor below.
        ua_alpha = AD_1.Func_2.Prob_StandardNormInv(temp_alpha)


        Dim tj_quer() As Double
        ' tj_quer(0) stays 0 and is not read.
        ReDim tj_quer(0 To temp_Anz_kl)

        'Berechnung des Terminus (3.24)
        For j = 1 To temp_Anz_kl
            tj_quer(j) = AD_1.Func_2.Prob_StandardNormInv((1 - ui2(j)) / 2)
        Next

        '(3.25)

        Dim Aj() As Double
        ReDim Aj(k_aktuell)

        For j = 1 To temp_Anz_kl
            ' With m = 2(n-1), Aj = m/(m - ua^2) * (tj + ua/sqrt(m) * sqrt(m/n + tj^2 - ua^2/n)).
            ' The arithmetic is in Double, so a zero denominator or a negative root gives Infinity
            ' or NaN rather than an exception, and such values pass into the thicknesses without
            ' setting temp_error.
            Aj(j) = 2 * (temp_n - 1) / (2 * (temp_n - 1) - ua_alpha ^ 2) * (tj_quer(j) +
                                                                 (ua_alpha / Math.Sqrt(2 * (temp_n - 1))) * Math.Sqrt((2 * (temp_n - 1)) / temp_n + tj_quer(j) ^ 2 - ua_alpha ^ 2 / temp_n))
        Next

        ReDim temp_Prob_SDicke(1, temp_Anz_kl)
        For j = 1 To temp_Anz_kl

            ' The lower limit of class j depends on the half its lower bound lies in: at or below
            ' 0.5 it is mean + Aj(j)*sd, above it mean - Aj(j-1)*sd; Aj(0) is 0, so the latter
            ' gives the mean itself when j = 1.
            If Gi(j) <= 0.5 Then
                St_Abw_klasse_1 = temp_SDicke_mittel + Aj(j) * temp_St_Abw
            Else
                St_Abw_klasse_1 = temp_SDicke_mittel - Aj(j - 1) * temp_St_Abw
            End If

            ' The upper limit follows the same rule using Hi(j), reading Aj(j+1) in the lower half
            ' and Aj(j) in the upper half.
            If Hi(j) <= 0.5 Then
                St_Abw_klasse_2 = temp_SDicke_mittel + Aj(j + 1) * temp_St_Abw
            Else
                St_Abw_klasse_2 = temp_SDicke_mittel - Aj(j) * temp_St_Abw
            End If

            ' The stored class value is the average of both limits rounded to 0 decimals, so
            ' thicknesses here come out as whole numbers, unlike variant 1a.
            temp_Prob_SDicke(1, j) = Math.Round((St_Abw_klasse_1 + St_Abw_klasse_2) / 2, 0)
        Next
        Exit Sub

Error_type1:
        temp_error = 1
    End Sub

    ''' <summary>
    ''' Prepares the master-curve statistics of one layer: class probabilities from columns 4 (class
    ''' count) and 5 (lower probability) of AD_0.Mod_1.Prob_Mat_Diskr, regression values either
    ''' computed from temp_Prob_Mat_VD or read from stored rows, and an F quantile for every class
    ''' bound. There is no On Error label here, so failures surface as exceptions in the caller and
    ''' temp_Error is never written.
    ''' </summary>
    Public Shared Sub Prob_Diskr_Mat_Kl_W_MasterE(temp_Schicht_Nr As Integer, temp_Prob_Mat_MW_Para() As Double, ByRef temp_Prob_Mat_VD As Object(,),
                                                  ByRef temp_Prob_Pj() As Double, ByRef temp_Prob_sigma_R_dach As Double, ByRef temp_Prob_x_Mittel As Double,
                                                  ByRef temp_Prob_summe_xi_x_dach As Double, ByRef temp_Prob_F() As Double, ByRef temp_Prob_k As Integer, ByRef temp_Error As Integer)
        Dim bez_Zeile As Integer
        Dim Mat_Bez As String
        Dim pj_min, ui_min, delta_ui As Double
        Dim u_iab(), S_iab(), x_iab(), Pui_ab(), P_ui_ab1() As Double

        ReDim u_iab(1)
        ReDim S_iab(1)
        ReDim x_iab(1)
        ReDim Pui_ab(1)
        ReDim P_ui_ab1(1)

        pj_min = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 5)
        ui_min = AD_1.Func_2.Prob_StandardNormInv(pj_min)
        temp_Prob_k = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 4)
        delta_ui = Math.Abs(2 * ui_min) / temp_Prob_k
        ReDim u_iab(temp_Prob_k)

        For j = 1 To temp_Prob_k
            u_iab(j) = ui_min + delta_ui * j
        Next

        'Klassen-Wahrscheinlichkeiten
        ReDim temp_Prob_Pj(temp_Prob_k)
        For j = 1 To temp_Prob_k
            temp_Prob_Pj(j) = AD_1.Func_2.Prob_StandardNormWahr(pj_min, temp_Prob_k, j)
        Next

        ' Modes 1 and 4 compute the statistics from test data: temp_Prob_Mat_VD(0, 1) holds the
        ' number of data rows, and rows 1 onward hold the value to transform in column 1 and the
        ' stress amplitude in column 2. A mode other than 1, 3 or 4 leaves the three statistic
        ' outputs as the caller passed them.
        If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 1 Or AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 4 Then
            'Berechnungen der Schwingungshäufigkeiten Ni und Spannungsamplituden Si
            'Berechnungen und Abspeicherung der Mittelwerte xiquer, sigma-R-quer und tiquer
            ReDim S_iab(temp_Prob_Mat_VD(0, 1))
            ReDim x_iab(temp_Prob_Mat_VD(0, 1))
            For i = 1 To temp_Prob_Mat_VD(0, 1)
                ' Column 1 is transformed linearly with parameter 3 as factor and parameter 4 as
                ' offset before it goes into Prob_sigma_R.
                x_iab(i) = temp_Prob_Mat_MW_Para(3) * temp_Prob_Mat_VD(i, 1) + temp_Prob_Mat_MW_Para(4) 'Schwingungshäufigkeit N
                S_iab(i) = temp_Prob_Mat_VD(i, 2) 'Spannungsamplituden
            Next
            temp_Prob_sigma_R_dach = AD_1.Func_2.Prob_sigma_R(temp_Prob_Mat_VD(0, 1), S_iab, x_iab) 'sigma-R-quer

            'Berechnung des Mittelwertes (x dach)
            ReDim Pui_ab(temp_Prob_Mat_VD(0, 1))
            For i = 1 To temp_Prob_Mat_VD(0, 1)
                Pui_ab(i) = temp_Prob_Mat_VD(i, 1)
            Next
            ' The mean and the squared-deviation sum below use the untransformed column 1, not
            ' x_iab.
            temp_Prob_x_Mittel = AD_1.Func_2.Prob_Mittelwert(temp_Prob_Mat_VD(0, 1), Pui_ab)

            'Ermittlung von (SUMME (xi-x dach) ^2)
            temp_Prob_summe_xi_x_dach = 0
            For j = 1 To temp_Prob_Mat_VD(0, 1)
                ' Example: column 1 values 1, 2, 3 with a mean of 2 give a sum of 1 + 0 + 1 = 2.
                temp_Prob_summe_xi_x_dach = temp_Prob_summe_xi_x_dach + (temp_Prob_Mat_VD(j, 1) - temp_Prob_x_Mittel) ^ 2
            Next
        End If

        'gespeicherte Werte aufrufen und für die Funktion: Prob_Mat_RFAB_MasterE_Integral weitergeben
        If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 3 Then
            'Auslesen der schicht-bez und Bereitstellung der nötigen Parameter
            Mat_Bez = AD_0.Mod_1.Prog_Aufbau(temp_Schicht_Nr, 2) 'möglicherweise schicht-bez geändert, dann andere Nr
            ' The last matching row wins. Without a match bez_Zeile stays 0 and row 0 is read.
            For i = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0)
                If Mat_Bez = AD_0.Mod_3.MDB_Daten_Steif(i, 1) Then
                    bez_Zeile = i
                End If
            Next

            ' Mode 3 replaces the caller's data array with a one-row array, so after this call it
            ' carries no data rows, only cell (0, 1).
            ReDim temp_Prob_Mat_VD(0, 1)

            ' Whatever is stored here is used below as the data count: the F quantiles take
            ' temp_Prob_Mat_VD(0, 1) - 2 degrees of freedom.
            temp_Prob_Mat_VD(0, 1) = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 1) 'Materialbezeichung
            temp_Prob_sigma_R_dach = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 2) 'sigma-R-dach
            temp_Prob_x_Mittel = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 3) 'Mittelwert x-dach
            temp_Prob_summe_xi_x_dach = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 4) 'Summe (xi-x-dach) ^ 2
        End If

        ReDim P_ui_ab1(temp_Prob_k)
        ' Cumulative probabilities at all k + 1 class bounds, index 0 being the lower bound
        ' ui_min.
        P_ui_ab1(0) = AD_1.Func_2.Prob_StandardNormVert(ui_min)
        For j = 1 To temp_Prob_k
            P_ui_ab1(j) = AD_1.Func_2.Prob_StandardNormVert(u_iab(j))
        Next

        ReDim temp_Prob_F(temp_Prob_k)
        ' Each bound gets the two-sided tail 2 * min(P, 1 - P) with 2 and n - 2 degrees of
        ' freedom; for example P = 0.975 gives 0.05 and P = 0.3 gives 0.6, while P = 0.5 exactly
        ' takes the first branch and gives 1.
        For j = 0 To temp_Prob_k

            If P_ui_ab1(j) >= 0.5 Then
                temp_Prob_F(j) = AD_1.Func_2.Prob_FNormInv(2 * (1 - P_ui_ab1(j)), 2, temp_Prob_Mat_VD(0, 1) - 2) 'einmal indice l = 2 Freiheitsgrade
            End If

            If P_ui_ab1(j) < 0.5 Then
                temp_Prob_F(j) = AD_1.Func_2.Prob_FNormInv(2 * P_ui_ab1(j), 2, temp_Prob_Mat_VD(0, 1) - 2)
            End If
        Next

    End Sub

    ''' <summary>
    ''' Same procedure as the master-curve routine, applied to the fatigue function: it is driven by
    ''' columns 7 (class count) and 8 (lower probability) of Prob_Mat_Diskr, transforms with
    ''' parameters 1 and 2, and reads stored values from columns 5 to 8 of MDB_Daten_prob. Unlike
    ''' that routine, a runtime error here is caught and sets temp_Error to 1.
    ''' </summary>
    Public Shared Sub Prob_Diskr_Mat_Kl_W_Erm(temp_Schicht_Nr As Integer, temp_Prob_Mat_MW_Para() As Double, ByRef temp_Prob_Mat_VD As Object(,),
                                              ByRef temp_Prob_Pj() As Double, ByRef temp_Prob_sigma_R_dach As Double, ByRef temp_Prob_x_Mittel As Double,
                                              ByRef temp_Prob_summe_xi_x_dach As Double, ByRef temp_Prob_F() As Double, ByRef temp_Prob_k As Integer, ByRef temp_Error As Integer)

        Dim bez_Zeile As Integer
        Dim Mat_Bez As String
        Dim u_ab, ui_min, delta_ui As Double
        Dim u_iab(), eta_iab(), x_iab(), Pui_ab(), P_ui_ab1() As Double

        ReDim u_iab(1)
        ReDim eta_iab(1)
        ReDim x_iab(1)
        ReDim Pui_ab(1)
        ReDim P_ui_ab1(1)

        On Error GoTo Error_type1


        u_ab = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 8) 'UnterW
        ui_min = AD_1.Func_2.Prob_StandardNormInv(u_ab)
        temp_Prob_k = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 7) 'Anz_kl
        delta_ui = Math.Abs(2 * ui_min) / temp_Prob_k
        ReDim u_iab(temp_Prob_k)
        For j = 1 To temp_Prob_k
            u_iab(j) = ui_min + delta_ui * j 'Obergrenze des letzten Intervalls = 'ui_max'
        Next

        'Klassen-Wahrscheinlichkeiten
        ReDim temp_Prob_Pj(temp_Prob_k)
        For j = 1 To temp_Prob_k
            temp_Prob_Pj(j) = AD_1.Func_2.Prob_StandardNormWahr(u_ab, temp_Prob_k, j)
        Next


        'Berechnungen der Ermüdungshäufigkeiten und Dehnungen etai

        If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 1 Or AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 4 Then
            ' In modes 1 and 4, temp_Prob_Mat_VD(0, 1) is the row count, column 1 the value
            ' transformed into x_iab and column 2 the strain passed as eta_iab.
            ReDim eta_iab(temp_Prob_Mat_VD(0, 1))
            ReDim x_iab(temp_Prob_Mat_VD(0, 1))
            For i = 1 To temp_Prob_Mat_VD(0, 1)
                x_iab(i) = temp_Prob_Mat_MW_Para(1) * temp_Prob_Mat_VD(i, 1) + temp_Prob_Mat_MW_Para(2) 'ermhäuf
                eta_iab(i) = temp_Prob_Mat_VD(i, 2) 'etai
            Next
            temp_Prob_sigma_R_dach = AD_1.Func_2.Prob_sigma_R(temp_Prob_Mat_VD(0, 1), eta_iab, x_iab) 'sigma-R-quer


            'Berechnung des Mittelwertes (x dach)
            ReDim Pui_ab(temp_Prob_Mat_VD(0, 1))
            For i = 1 To temp_Prob_Mat_VD(0, 1)
                Pui_ab(i) = temp_Prob_Mat_VD(i, 1)
            Next
            ' As in the master-curve routine, the mean and the deviation sum use raw column 1.
            temp_Prob_x_Mittel = AD_1.Func_2.Prob_Mittelwert(temp_Prob_Mat_VD(0, 1), Pui_ab)


            'Summe (xi-x dach) ^2
            temp_Prob_summe_xi_x_dach = 0
            For j = 1 To temp_Prob_Mat_VD(0, 1)
                temp_Prob_summe_xi_x_dach = temp_Prob_summe_xi_x_dach + (temp_Prob_Mat_VD(j, 1) - temp_Prob_x_Mittel) ^ 2
            Next
        End If

        'gespeicherte Werte aufrufen und für die Funktion: Prob_Mat_RFAB_MasterE_Integral weitergeben
        If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 3 Then
            'Auslesen der schicht-bez und Bereitstellung der nötigen Parameter
            Mat_Bez = AD_0.Mod_1.Prog_Aufbau(temp_Schicht_Nr, 2) 'möglicherweise schicht-bez geändert, dann andere Nr
            ' Same lookup as in the master-curve routine; only the columns read afterwards differ.
            For i = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0)
                If Mat_Bez = AD_0.Mod_3.MDB_Daten_Steif(i, 1) Then
                    bez_Zeile = i
                End If
            Next

            ' The caller's data array is again shrunk to cell (0, 1), which then supplies the
            ' degrees of freedom for the F quantiles.
            ReDim temp_Prob_Mat_VD(0, 1)
            temp_Prob_Mat_VD(0, 1) = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 5) 'Materialbezeichung
            temp_Prob_sigma_R_dach = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 6) 'sigma-R-dach
            temp_Prob_x_Mittel = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 7) 'Mittelwert x-dach
            temp_Prob_summe_xi_x_dach = AD_0.Mod_3.MDB_Daten_prob(bez_Zeile, 8) 'Summe (xi-x-dach) ^ 2
        End If

        ReDim P_ui_ab1(temp_Prob_k)
        P_ui_ab1(0) = AD_1.Func_2.Prob_StandardNormVert(ui_min)
        For j = 1 To temp_Prob_k
            P_ui_ab1(j) = AD_1.Func_2.Prob_StandardNormVert(u_iab(j))
        Next

        ReDim temp_Prob_F(temp_Prob_k)
        ' Bounds 0 to k get F quantiles from the same two-sided tail rule as in the master-curve
        ' routine.
        For j = 0 To temp_Prob_k
            If P_ui_ab1(j) >= 0.5 Then
                temp_Prob_F(j) = AD_1.Func_2.Prob_FNormInv(2 * (1 - P_ui_ab1(j)), 2, temp_Prob_Mat_VD(0, 1) - 2) 'einmal indice l = 2 Freiheitsgrade
            End If
            If P_ui_ab1(j) < 0.5 Then
                temp_Prob_F(j) = AD_1.Func_2.Prob_FNormInv(2 * P_ui_ab1(j), 2, temp_Prob_Mat_VD(0, 1) - 2)
            End If
        Next


        Exit Sub

' Reached on any runtime error; outputs written before the failure keep their values.
Error_type1:
        temp_Error = 1
    End Sub
    ''' <summary>
    ''' Builds the thickness preview for the asphalt package. It runs variant 1a or 2 on row 1 of
    ''' temp_Prob_SDicke_Diskr, draws the class thicknesses and the class probabilities as two
    ''' column charts, and shows the dialog modally.
    ''' </summary>
    Public Shared Sub Prob_Diskr_SDicke_Vorschau_laden(temp_Nr As Integer, temp_Prob_SDicke_Diskr As Object(,))

        Dim Bez_temp As String
        Dim temp_Fehler As Integer
        ' These are placeholders only; the chosen variant replaces both arrays through ByRef.
        Dim Prob_Pj_temp(1) As Double
        Dim Prob_SDicke(0 To 1, 0 To 1) As Double

        Dim VorschauForm2 As New F_RSO_Diskr_Vorschau 'Deklaration und initialisieren

        'Bereitstellen der Daten -----------------------------------------------------------------------------
        'Festlegung der Bezeichnung
        Bez_temp = "Asphaltpaket"
        VorschauForm2.Prob_Mat_txt_Bez.Text = Bez_temp
        ' Values 1 and 2 give German or English texts; any other value keeps the designer texts.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                VorschauForm2.Text = "Diskretisierung der Schichtdicken"
                VorschauForm2.Prob_Vorschau_label_Bez.Text = "Schicht.-Bez:"
                VorschauForm2.Prob_Vorschau_label_Dia1.Text = "Schichtdicken:"
                VorschauForm2.Prob_Vorschau_label_Dia2.Text = "Klassenwahrscheinlichkeiten:"
                VorschauForm2.Label_AnzKlassen_Dia2.Text = "Standard.-Abw. :"
                VorschauForm2.Label_UnterW_Dia2.Text = "Mindestdicke :"
            Case 2
                VorschauForm2.Text = "Discretization of layer thicknesses"
                VorschauForm2.Prob_Vorschau_label_Bez.Text = "Layer name:"
                VorschauForm2.Prob_Vorschau_label_Dia1.Text = "Layer thicknesses:"
                VorschauForm2.Prob_Vorschau_label_Dia2.Text = "Probability of classes:"
                VorschauForm2.Label_AnzKlassen_Dia2.Text = "Standard.-dev. :"
                VorschauForm2.Label_UnterW_Dia2.Text = "Min. thickness :"
        End Select

        'Visualiät Combos
        VorschauForm2.Prob_Mat_MasterE_combo.Enabled = False
        VorschauForm2.Prob_Mat_MasterE_combo.SelectedIndex = -1
        VorschauForm2.Prob_Mat_Erm_combo.Enabled = False
        VorschauForm2.Prob_Mat_Erm_combo.SelectedIndex = -1

        'z.zt ohne Visualität:
        VorschauForm2.Prob_Vorschau_label_SchichtNr.Visible = False
        VorschauForm2.Prob_Mat_txt_SNr.Visible = False

        'Sonderbedinungen
        VorschauForm2.Prob_Mat_Erm_label2_UnterW.Text = "[mm]"

        'Berechne bereitgestellten Wahrscheinlichkeitsverteilungen via sub -----------------------------------
        temp_Fehler = 0
        ' Cell (0,1) selects variant 1a or 2. Row 1 holds class count (3), lower probability (4),
        ' standard deviation (5), mean thickness (6), alpha (8), n (9) and minimum thickness (10).
        If temp_Prob_SDicke_Diskr(0, 1) = 1 Then
            ' The argument order differs from the column order: standard deviation comes first,
            ' then the minimum thickness, then the lower probability and the class count.
            Prob_Diskr_Kl_W_SDicke_1a(CDbl(temp_Prob_SDicke_Diskr(1, 5)), CDbl(temp_Prob_SDicke_Diskr(1, 10)), CDbl(temp_Prob_SDicke_Diskr(1, 4)), temp_Prob_SDicke_Diskr(1, 3), Prob_SDicke,
                                      Prob_Pj_temp, temp_Fehler)
        End If
        If temp_Prob_SDicke_Diskr(0, 1) = 2 Then
            Prob_Diskr_Kl_W_SDicke_2(CDbl(temp_Prob_SDicke_Diskr(1, 5)), CDbl(temp_Prob_SDicke_Diskr(1, 6)), CDbl(temp_Prob_SDicke_Diskr(1, 4)), temp_Prob_SDicke_Diskr(1, 3),
                                     CDbl(temp_Prob_SDicke_Diskr(1, 8)), temp_Prob_SDicke_Diskr(1, 9), Prob_SDicke,
                                     Prob_Pj_temp, temp_Fehler)
        End If

        'Ausgabe der Wahrscheinlichkeitsverteilung in Chart 1 und Daten in die Felder 1, 2 und 3
        'Schichtdicken
        VorschauForm2.Prob_Vorschau_chart_MasterE.Series.Clear()

        VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title = "Klassenanzahl"
        VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title = "mittl. Schichtdicke"
        VorschauForm2.Prob_Vorschau_chart_MasterE.Series.Add(0)
        VorschauForm2.Prob_Vorschau_chart_MasterE.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        VorschauForm2.Prob_Vorschau_chart_MasterE.Series(0).Color = System.Drawing.Color.Blue

        ' The single-class test reads row temp_Nr, while the plotted values come from row 1; with
        ' one class the chart shows the mean thickness from column 6 instead of a computed class.
        If temp_Prob_SDicke_Diskr(temp_Nr, 3) = 1 Then 'nur 1 Schicht
            VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Minimum = 0
            VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Maximum = 2
            VorschauForm2.Prob_Vorschau_chart_MasterE.Series(0).Points.AddXY(1, temp_Prob_SDicke_Diskr(1, 6))
        Else

            For i = 1 To temp_Prob_SDicke_Diskr(1, 3)
                ' Thicknesses are rounded for display; this changes values only for variant 1a,
                ' whose results are not rounded.
                VorschauForm2.Prob_Vorschau_chart_MasterE.Series(0).Points.AddXY(i, Math.Round(Prob_SDicke(1, i)))
            Next i

            VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Minimum = 0
            VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Maximum = temp_Prob_SDicke_Diskr(1, 3) + 1
            ' The y range runs from 10 below class 1 to 10 above the last class, which assumes
            ' class 1 is the smallest and the last class the largest.
            VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Minimum = Math.Round(Prob_SDicke(1, 1)) - 10
            VorschauForm2.Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Maximum = Math.Round(Prob_SDicke(1, temp_Prob_SDicke_Diskr(1, 3))) + 10
        End If

        'Klassenwahrscheinlichkeiten
        VorschauForm2.Prob_Vorschau_chart_Erm.Series.Clear()

        VorschauForm2.Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title = "Klassenanzahl"
        VorschauForm2.Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"
        VorschauForm2.Prob_Vorschau_chart_Erm.Series.Add(0)
        VorschauForm2.Prob_Vorschau_chart_Erm.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        VorschauForm2.Prob_Vorschau_chart_Erm.Series(0).Color = System.Drawing.Color.Blue

        If temp_Prob_SDicke_Diskr(temp_Nr, 3) = 1 Then
            VorschauForm2.Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Minimum = 0
            VorschauForm2.Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Maximum = 2
            ' A single class is shown with 100 percent probability.
            VorschauForm2.Prob_Vorschau_chart_Erm.Series(0).Points.AddXY(1, 100)
        Else
            VorschauForm2.Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Minimum = 0
            VorschauForm2.Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Maximum = temp_Prob_SDicke_Diskr(1, 3) + 1
            For j = 1 To temp_Prob_SDicke_Diskr(1, 3)
                ' Class probabilities are stored as fractions and scaled to percent here.
                VorschauForm2.Prob_Vorschau_chart_Erm.Series(0).Points.AddXY(j, Prob_Pj_temp(j) * 100)
            Next j
        End If

        ' The text boxes are reused: the first pair shows class count and lower probability in
        ' percent, the second pair the standard deviation and the rounded class-1 thickness,
        ' matching the labels and the [mm] unit set above.
        VorschauForm2.Prob_Mat_MasterE_txt_Klassen.Text = temp_Prob_SDicke_Diskr(1, 3)
        VorschauForm2.Prob_Mat_MasterE_txt_UnterW.Text = temp_Prob_SDicke_Diskr(1, 4) * 100
        VorschauForm2.Prob_Mat_Erm_txt_Klassen.Text = temp_Prob_SDicke_Diskr(1, 5)
        VorschauForm2.Prob_Mat_Erm_txt_UnterW.Text = Math.Round(Prob_SDicke(1, 1))

        ' Reset before the dialog opens; this routine does not read the flag afterwards.
        AD_0.Mod_0.Prog_Abfrage = 0 'Variable für Abfrage, ob Berechnung bereitgestellt wurden
        VorschauForm2.ShowDialog()
        VorschauForm2.Close()

    End Sub
    ''' <summary>
    ''' Opens the material preview for one layer with the combos enabled and the layer number
    ''' visible, filling class counts and lower probabilities of master curve and fatigue function
    ''' from AD_0.Mod_1.Prob_Mat_Diskr. temp_Error is taken from the global AD_0.Mod_0.Prog_Error
    ''' once the modal dialog has returned.
    ''' </summary>
    Public Shared Sub Prob_Diskr_Mat_Vorschau_laden(temp_Schicht_Nr As Integer, mat_aktuell As String, mat_Nr_MDB As Integer,
                                       ByRef temp_Error As Integer)

        Dim VorschauForm As New F_RSO_Diskr_Vorschau 'Deklaration und initialisieren

        'Festlegen der Bezeichnung (Materialeigenschaften oder Gesteinskörnung)
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                VorschauForm.Text = "Diskretisierung der Materialeigenschaften"
                VorschauForm.Prob_Vorschau_label_Bez.Text = "Materialbezeichung:"
                VorschauForm.Prob_Vorschau_label_Dia1.Text = "Masterkurve"
                VorschauForm.Prob_Vorschau_label_Dia2.Text = "Ermüdungsfunktion"
                VorschauForm.Label_AnzKlassen_Dia2.Text = "Anzahl Klassen :"
                VorschauForm.Label_UnterW_Dia2.Text = "Unter.-W. :"
                VorschauForm.Prob_Mat_Erm_label2_UnterW.Text = "[%]"
            Case 2
                VorschauForm.Text = "Discretization of the material properties"
                VorschauForm.Prob_Vorschau_label_Bez.Text = "Material name:"
                VorschauForm.Prob_Vorschau_label_Dia1.Text = "Mastercurve"
                VorschauForm.Prob_Vorschau_label_Dia2.Text = "Fatigue function"
                VorschauForm.Label_AnzKlassen_Dia2.Text = "Number classes :"
                VorschauForm.Label_UnterW_Dia2.Text = "Lower DP:"
                VorschauForm.Prob_Mat_Erm_label2_UnterW.Text = "[%]"
        End Select

        'Visualität Combos
        VorschauForm.Prob_Mat_MasterE_combo.Enabled = True
        VorschauForm.Prob_Mat_Erm_combo.Enabled = True

        'Schichtnummer sichtbar
        VorschauForm.Prob_Vorschau_label_SchichtNr.Visible = True
        VorschauForm.Prob_Mat_txt_SNr.Visible = True

        'Festlegung der Bezeichnung, Schichtnummer und Anzahl Klassen
        VorschauForm.Prob_Mat_txt_Bez.Text = mat_aktuell
        VorschauForm.Prob_Mat_txt_SNr.Text = temp_Schicht_Nr
        VorschauForm.Prob_Mat_txt_Nr.Text = mat_Nr_MDB
        VorschauForm.Prob_Mat_MasterE_txt_Klassen.Text = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 4)
        ' Lower probabilities are stored as fractions and shown as percent, matching the [%] unit
        ' label; columns 4 and 5 belong to the master curve and 7 and 8 to the fatigue function,
        ' the same columns the two material routines read.
        VorschauForm.Prob_Mat_MasterE_txt_UnterW.Text = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 5) * 100
        VorschauForm.Prob_Mat_Erm_txt_Klassen.Text = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 7)
        VorschauForm.Prob_Mat_Erm_txt_UnterW.Text = AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 8) * 100

        VorschauForm.ShowDialog()
        VorschauForm.Close()

        ' This only raises the flag; a temp_Error already set to 1 by the caller stays 1 even when
        ' the dialog reports no error.
        If AD_0.Mod_0.Prog_Error = 1 Then
            temp_Error = 1
        End If

    End Sub
End Class
