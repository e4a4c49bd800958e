' Fits a temperature- and frequency-dependent modulus function to the checked rows of the
' master-modulus grid, then shows the result. The first routine gets limit moduli and a function
' type through a modal dialog and collects at least five checked rows. It then solves a linear
' least-squares fit of a transformed modulus (type 1) or runs an iterative four-parameter
' regression (type 2). It writes T₀, Emin, Emax, Φ, z₁, z₀ and R² into the parameter grid and
' passes the same values to the second routine, which redraws the chart with the measured points,
' the fitted curve and dashed Emin/Emax lines. Every early exit sets temp_Error to 1 before the
' parameter grid or chart is touched.
Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports AD_0.Mod_5
Imports AD_1.Func_1
Imports AD_1.Func_3
Imports AD_Error.E_VA
Imports AD_MatLib1.MatLib
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module VA_UniAxial_Steif_main

#Region "Steifigkeiten: Hujeux-Kern"

    ''' <summary>
    ''' temp_Error is only ever set to 1 here, never back to 0, so the caller must initialise it. It
    ''' becomes 1 on dialog cancel, on fewer than five checked rows, or, for type 1, when a checked
    ''' modulus lies outside Emin..Emax.
    ''' </summary>
    Sub VA_UniAxial_Steifigkeiten_HK_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        '########################################################################################################################
        'Deklarierung lokaler Variablen:

        Dim F_VA_HK_Para As New F_VA_HK_Para_

        ' Built from the combo box index plus one, so an empty selection gives 0 and neither fit
        ' branch runs. temp_r_quad then stays 0, which marks R² red and raises message 311.
        Dim temp_Steif_HK_Typ As Integer                                    'Modulparameter: Typ der Modulfunktion (1 | 2)
        Dim temp_E_max As Double                                            'Modulparameter HK: Emax[N\mm²]
        Dim temp_E_min As Double                                            'Modulparameter HK: Emin[N\mm²]
        ' Rows are 1-based after the ReDim below. Columns 1..3 hold temperature, frequency and
        ' modulus; row 0 and column 0 stay unused.
        Dim Daten_MasterE(1, 3) As Double                                   'Matrix mit E-Modul-Daten
        Dim temp_Anz_Dat As Integer                                         'Anzahl der Datensätze
        Dim temp_T0 As Double                                               'Temperatur Kalibrierung [°C]
        Dim temp_X(1) As Double                                             'Dynamische Variable für Array[d]
        Dim temp_Y(1) As Double                                             'Dynamische Variable für Array[d]
        Dim temp_Emodul_Typ1(1) As Double
        Dim temp_Z(1) As Double                                             'Dynamische Variable für Array[d]
        Dim temp_Q_w(1) As Double
        Dim temp_Koeff(3) As Double
        Dim temp_Dia(1, 2) As Double
        Dim temp_d As Integer                                               'd: Zähler
        Dim temp_m As Double
        Dim temp_r_quad As Double
        '########################################################################################################################

        If F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount > 0 Then
            ' The limit grid holds Emin in its first row and Emax in its second, both in column 1.
            temp_E_min = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(1).Value
            temp_E_max = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(1).Value
        Else
            ' Defaults used when the limit grid is empty: 0 and 25000 N/mm².
            temp_E_min = 0
            temp_E_max = 25000
        End If
        ' Prefills the dialog, so the user confirms or edits the limits; the values read back
        ' afterwards replace these.
        F_VA_HK_Para.VA_TextBox_Emin.Text = temp_E_min
        F_VA_HK_Para.VA_TextBox_Emax.Text = temp_E_max
        '------------------------------------------------------------------------------------------------------------------------
        'Abfrage: 
        Prog_Abfrage = 0
        ' Any Prog_Abfrage value other than 1 after the modal dialog closes counts as a cancel.
        ' Resetting it to 0 first keeps an earlier confirmation from carrying over.
        F_VA_HK_Para.ShowDialog()                                                                                               'Steifigkeitsmoduls Definition starten
        If Prog_Abfrage <> 1 Then

            temp_Error = 1
            F_VA_HK_Para.Dispose()
            Exit Sub                                                                                                            'Abbrechen der Berechnung (Steuerung)

        End If
        '------------------------------------------------------------------------------------------------------------------------
        temp_E_min = Str2Val(F_VA_HK_Para.VA_TextBox_Emin.Text)
        temp_E_max = Str2Val(F_VA_HK_Para.VA_TextBox_Emax.Text)
        temp_Steif_HK_Typ = F_VA_HK_Para.VA_Combo_HK.SelectedIndex + 1
        ' Stores the chosen type in the shared VA_Reg_GM_HK array, outside this routine's locals.
        VA_Reg_GM_HK(2) = temp_Steif_HK_Typ
        F_VA_HK_Para.Close()
        F_VA_HK_Para.Dispose()
        '########################################################################################################################
        temp_Anz_Dat = 0
        ' The first pass only counts checked rows (column 4) so that Daten_MasterE can be sized
        ' exactly. The second pass fills it.
        For d = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
            If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(d - 1).Cells(4).Value = True Then      'Anzahl "notwendige" Daten erfassen
                temp_Anz_Dat = temp_Anz_Dat + 1
            End If
        Next d
        ' Needs at least five checked rows, because type 1 fits three coefficients and type 2 fits
        ' four. This exit raises no message.
        If temp_Anz_Dat < 5 Then
            temp_Error = 1                                                                                                      'Exit (Steuerung)
            Exit Sub
        End If
        ReDim Daten_MasterE(temp_Anz_Dat, 3)                                                                'Definition Wertvektor(d)
        temp_Anz_Dat = 0
        For d = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
            If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(d - 1).Cells(4).Value = True Then      'Wert je Zeile übergeben
                temp_Anz_Dat = temp_Anz_Dat + 1
                ' Copies temperature, frequency and modulus from grid columns 1..3 into row
                ' temp_Anz_Dat, packing the checked rows densely.
                Daten_MasterE(temp_Anz_Dat, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(d - 1).Cells(1).Value
                Daten_MasterE(temp_Anz_Dat, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(d - 1).Cells(2).Value
                Daten_MasterE(temp_Anz_Dat, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(d - 1).Cells(3).Value
                ' Clears any red mark from an earlier run before this row is checked again.
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(d - 1).Cells(3).Style.BackColor = Color.White
                If temp_Steif_HK_Typ = 1 Then
                    ' Only type 1 checks the range, because its transform takes
                    ' ln((Emax−Emin)/(E−Emin) − 1), which is only finite for Emin < E < Emax. A
                    ' value exactly equal to a limit passes this check but makes that term
                    ' infinite.
                    If Daten_MasterE(temp_Anz_Dat, 3) > temp_E_max Then                 'Ermittelter Emodul bei entsprechender Temperatur liegt oberhalb des Emax
                        E_VA_Error(310, Prog_SPN_index)                                'Error: Warning(Vorgabewert Emod außerhalb der Grenzmoduli)
                        temp_Error = 1
                    End If
                    If Daten_MasterE(temp_Anz_Dat, 3) < temp_E_min Then                  'Ermittelter Emodul bei entsprechender Temperatur liegt unterhalb des Emin
                        E_VA_Error(310, Prog_SPN_index)                                'Error: Warning(Vorgabewert Emod außerhalb der Grenzmoduli)
                        temp_Error = 1
                    End If
                    ' Stops at the first offending row and marks its modulus cell red. Later rows
                    ' are neither copied nor re-coloured.
                    If temp_Error = 1 Then
                        F_VA_main.VA_AWT_DataGrid_MasterE.Rows(d - 1).Cells(3).Style.BackColor = Color.Red
                        Exit Sub
                    End If
                End If
            End If
        Next d
        '########################################################################################################################
        If temp_Steif_HK_Typ = 1 Then
            '####################################################################################################################
            temp_T0 = 20
            '--------------------------------------------------------------------------------------------------------------------
            ReDim temp_X(temp_Anz_Dat)
            ReDim temp_Y(temp_Anz_Dat)                                                                          'X,Y,Z
            ReDim temp_Z(temp_Anz_Dat)
            ReDim temp_Emodul_Typ1(temp_Anz_Dat)
            ' Linearises the data with T₀ = 20 °C so that one multiple linear regression gives all
            ' type 1 coefficients. Arrays are 1-based like Daten_MasterE.
            For temp_d = 1 To temp_Anz_Dat
                ' log10 of frequency: f = 100 gives X = 2.
                temp_X(temp_d) = Log(Daten_MasterE(temp_d, 2)) / Log(10)                                          'f: i=1
                ' Inverse-temperature difference in kelvin, divided by ln 10. T = 20 gives 0, and
                ' T = 30 gives (1/303.15 − 1/293.15)/2.3026 ≈ −0.0000489.
                temp_Y(temp_d) = (1 / (Daten_MasterE(temp_d, 1) + 273.15) - 1 / (temp_T0 + 273.15)) / Log(10)     'T: i=2
                ' With Emin = 0, Emax = 25000 and E = 5000, Z = ln(25000/5000 − 1) = ln 4 ≈ 1.386.
                temp_Z(temp_d) = Log((temp_E_max - temp_E_min) / (Daten_MasterE(temp_d, 3) - temp_E_min) - 1)   'E: y=....
                temp_Emodul_Typ1(temp_d) = Daten_MasterE(temp_d, 3)
            Next temp_d
            '####################################################################################################################
            Dim temp_Mat(1, 1) As Double
            Dim temp_X_w(1, 1) As Double
            ' Design matrix, 0-based, with columns Y, X and a constant 1. This column order fixes
            ' the order of the three fitted coefficients.
            ReDim temp_Mat(temp_Anz_Dat - 1, 2)
            For temp_d = 0 To temp_Anz_Dat - 1
                temp_Mat(temp_d, 0) = temp_Y(temp_d + 1)
                temp_Mat(temp_d, 1) = temp_X(temp_d + 1)
                temp_Mat(temp_d, 2) = 1
            Next temp_d
            ' The target vector goes in column 0. Column 1 stays zero, so only column 0 of the
            ' result is used.
            ReDim temp_X_w(temp_Anz_Dat - 1, 1)
            For temp_d = 0 To temp_Anz_Dat - 1
                temp_X_w(temp_d, 0) = temp_Z(temp_d + 1)
            Next temp_d
            Dim temp_Mat_t(2, temp_Anz_Dat - 1) As Double
            ' The arrays declared above are replaced by the returned results.
            temp_Mat_t = Transpose(temp_Mat)
            Dim temp_X_x(temp_Anz_Dat - 1, temp_Anz_Dat - 1) As Double
            temp_X_x = Multiply(temp_Mat_t, temp_Mat)
            Dim temp_Y_y(2, 2) As Double
            ' Taken as transpose, product and inverse, this is the normal-equation solution
            ' (AᵀA)⁻¹AᵀZ. It gives a 3×N-by-… result whose column 0 holds the coefficients for Y,
            ' X and the constant.
            temp_Y_y = Multiply(Multiply(Inv(temp_X_x), temp_Mat_t), temp_X_w)
            '########################################################################################################################
            For temp_d = 1 To 3
                ' Koeff(1) is the Y weight, Koeff(2) the X weight and Koeff(3) the intercept.
                ' Koeff(0) stays unused.
                temp_Koeff(temp_d) = temp_Y_y(temp_d - 1, 0)
            Next temp_d
            '########################################################################################################################
            temp_m = temp_Koeff(1) / temp_Koeff(2)
            '########################################################################################################################
            ReDim temp_Q_w(temp_Anz_Dat)

            ' With m = Koeff(1)/Koeff(2), Z = Koeff(2)·(X + m·Y) + Koeff(3), and X + m·Y =
            ' log10(f·exp(m·(1/(T+273.15) − 1/(T0+273.15)))). For example, Koeff(1) = −9000 and
            ' Koeff(2) = −1.5 give m = 6000. The model is evaluated at every data row for R².
            For temp_d = 1 To temp_Anz_Dat
                temp_Q_w(temp_d) = E_Modul_Typ1(temp_E_min, temp_E_max, Daten_MasterE(temp_d, 1), Daten_MasterE(temp_d, 2), temp_T0, temp_m, temp_Koeff(2), temp_Koeff(3))
            Next temp_d
            '########################################################################################################################
            temp_r_quad = R_quad(temp_Emodul_Typ1, temp_Q_w, temp_Anz_Dat)
            '------------------------------------------------------------------------------------------------------------------------
        End If
        '########################################################################################################################
        If temp_Steif_HK_Typ = 2 Then
            '########################################################################################################################
            'Online Regression der Parameter "m und Koeffizienten (E-min/max)
            Dim koeffizient(5) As Double     'Koeffizienten (definieren)
            Dim Wert(5) As Double            'Werte der regulierten Koeffizienten
            ' Slot 1 of koeffizient is fixed, and slots 2..5 are regulated. Regler maps a slot to
            ' its index in Wert.
            Dim Regler(5) As Integer         'Regler Koeffizienten (0: nicht aktiv | n: Index des regulierten Werts)
            Dim Anzahl_regulierter_Koeff As Integer
            Dim tempZaehlerRegKoeff As Integer
            Dim zaehle As Integer
            Dim matrix(3, 4) As Double        'Prinzip Gauss'Verfahren
            Dim matrix_dummy(3) As Double          'Prinzip Gauss'Verfahren
            Dim matrix_loesung(3) As Double        'Prinzip Gauss'Verfahren
            Dim suchbreite_koeff As Double
            Dim toleranz_koeff As Double
            Dim START_parameter As Double
            Dim Summe_Gradient As Double
            ' Passed unchanged to the regression helpers and the model function.
            Dim temp_func_index As Integer = 1
            Anzahl_regulierter_Koeff = 0
            tempZaehlerRegKoeff = 0
            '### Parameterwerte für Optimierung definieren: ######################################################################
            For temp_d = 1 To 5
                ' After this loop, slots 2..5 map to Wert(1..4) with start values 25000, 25000,
                ' −0.5 and 1.5, and Anzahl_regulierter_Koeff is 4.
                tempZaehlerRegKoeff = tempZaehlerRegKoeff + 1
                If temp_d > 1 Then
                    Anzahl_regulierter_Koeff = Anzahl_regulierter_Koeff + 1
                    Regler(tempZaehlerRegKoeff) = Anzahl_regulierter_Koeff
                    koeffizient(tempZaehlerRegKoeff) = 0
                    If temp_d = 2 Then
                        Wert(Anzahl_regulierter_Koeff) = 25000
                    End If
                    If temp_d = 3 Then
                        Wert(Anzahl_regulierter_Koeff) = 25000
                    End If
                    If temp_d = 4 Then
                        Wert(Anzahl_regulierter_Koeff) = -0.5
                    End If
                    If temp_d = 5 Then
                        Wert(Anzahl_regulierter_Koeff) = 1.5
                    End If
                Else
                    ' Slot 1 is never regulated and keeps 0, so the type 2 result always has Emin
                    ' = 0. The dialog limits do not enter this fit.
                    Regler(tempZaehlerRegKoeff) = 0
                    koeffizient(tempZaehlerRegKoeff) = 0
                End If
            Next temp_d
            '########################################################################################################################
            ReDim matrix(Anzahl_regulierter_Koeff, Anzahl_regulierter_Koeff + 1)                                 'Prinzip Gauss'Verfahren
            ' The system is 4×4 plus a right-hand-side column at index Anzahl_regulierter_Koeff +
            ' 1. Indexes start at 1.
            ReDim matrix_dummy(Anzahl_regulierter_Koeff)                                                        'Prinzip Gauss'Verfahren
            ReDim matrix_loesung(Anzahl_regulierter_Koeff)                                                      'Prinzip Gauss'Verfahren
            ' These step and start values are passed unchanged to the helpers on every iteration.
            suchbreite_koeff = 0.000001
            ' Relative tolerance. It is scaled by the number of parameters in the stop test,
            ' giving 4 × 1e-6 = 4e-6.
            toleranz_koeff = 0.000001                                                               'Rel.Toleranz
            START_parameter = 0.000001
            zaehle = 0
            '########################################################################################################################
            temp_T0 = 20
            '########################################################################################################################
            ReDim temp_X(temp_Anz_Dat)
            ReDim temp_Y(temp_Anz_Dat)
            ReDim temp_Emodul_Typ1(temp_Anz_Dat)
            ' Unlike type 1, the raw temperature and frequency are stored here, not transformed
            ' values.
            For temp_d = 1 To temp_Anz_Dat
                temp_X(temp_d) = Daten_MasterE(temp_d, 1)                                                      'Temperatur
                temp_Y(temp_d) = Daten_MasterE(temp_d, 2)                                                      'Frequenz
                temp_Emodul_Typ1(temp_d) = Daten_MasterE(temp_d, 3)                                            'E-Modul
            Next temp_d
            '########################################################################################################################
            Do
                ' Fills matrix_dummy from the current Wert. The next call fills the coefficient
                ' matrix, and both are recomputed on every pass.
                reg_gradient_multi(Anzahl_regulierter_Koeff, temp_Anz_Dat, temp_X, temp_Y, temp_Emodul_Typ1, Wert, matrix_dummy, koeffizient, Regler, temp_func_index, suchbreite_koeff, START_parameter)
                reg_matrix_multi(Anzahl_regulierter_Koeff, temp_Anz_Dat, temp_X, temp_Y, temp_Emodul_Typ1, Wert, matrix_dummy, matrix, koeffizient, Regler, temp_func_index, suchbreite_koeff, START_parameter)
                For temp_d = 1 To Anzahl_regulierter_Koeff
                    ' Appends matrix_dummy as the right-hand column, forming the augmented system
                    ' that gauss expects.
                    matrix(temp_d, Anzahl_regulierter_Koeff + 1) = matrix_dummy(temp_d)
                Next temp_d
                ' The solution lands in matrix_loesung(1..4), and each Wert moves by minus that
                ' step.
                gauss(Anzahl_regulierter_Koeff, matrix, matrix_loesung)
                Summe_Gradient = 0
                For temp_d = 1 To Anzahl_regulierter_Koeff
                    Wert(temp_d) = Wert(temp_d) - matrix_loesung(temp_d)
                    ' Sums the absolute right-hand side values of this pass; this sum drives the
                    ' stop test.
                    Summe_Gradient = Summe_Gradient + Abs(matrix_dummy(temp_d))
                Next temp_d
                ' Ends after 200 passes or once the summed right-hand side drops below 4e-6,
                ' whichever comes first. Reaching 200 passes raises no message.
                zaehle = zaehle + 1
            Loop Until zaehle = 200 Or Summe_Gradient < Anzahl_regulierter_Koeff * toleranz_koeff
            '########################################################################################################################
            ReDim temp_Q_w(temp_Anz_Dat)
            For temp_d = 1 To temp_Anz_Dat
                ' Evaluates the fitted model at each data row using Wert through Regler, before
                ' koeffizient receives the final values.
                temp_Q_w(temp_d) = func_E_Modul_sigmoid_Typ1(temp_X(temp_d), temp_Y(temp_d), Wert, koeffizient, Regler)
            Next temp_d
            '########################################################################################################################
            temp_r_quad = R_quad(temp_Emodul_Typ1, temp_Q_w, temp_Anz_Dat)
            '########################################################################################################################
            For temp_d = 1 To 5
                ' Copies each regulated value back into its slot, so koeffizient(2..5) hold the
                ' result and koeffizient(1) stays 0.
                If Regler(temp_d) <> 0 Then
                    koeffizient(temp_d) = Wert(Regler(temp_d))
                End If
            Next temp_d
            ' Maps the slots onto the type 1 output names: slot 2 is Emax, slot 3 is m, and slots
            ' 4 and 5 take the z₁ and z₀ positions in temp_Koeff.
            temp_E_min = koeffizient(1)
            temp_E_max = koeffizient(2)
            temp_m = koeffizient(3)
            temp_Koeff(2) = koeffizient(4)
            temp_Koeff(3) = koeffizient(5)
            '########################################################################################################################
        End If
        '########################################################################################################################
        'Datagrid[temp_B_R2]:
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 7
        '------------------------------------------------------------------------------------------------------------------------
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(0).Value = "T₀"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        ' T₀ is 20 in both branches; it stays 0 only when neither branch ran.
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(1).Value = temp_T0
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(2).Value = "[°C]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray
        '------------------------------------------------------------------------------------------------------------------------
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(0).Value = "Emin"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
        ' The moduli are shown rounded to whole N/mm², while the chart gets the unrounded values.
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(1).Value = Math.Round(temp_E_min, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(2).Value = "[N\mm²]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray
        '------------------------------------------------------------------------------------------------------------------------
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(0).Value = "Emax"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(1).Value = Math.Round(temp_E_max, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(2).Value = "[N\mm²]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray
        '------------------------------------------------------------------------------------------------------------------------
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(0).Value = "Φ"c
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
        ' m is also rounded to an integer for display, so 6000.4 shows as 6000.
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(1).Value = Math.Round(temp_m, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray
        '------------------------------------------------------------------------------------------------------------------------
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(0).Value = "z₁"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
        ' z₁ and z₀ keep eight decimals because their magnitudes are small.
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(1).Value = Math.Round(temp_Koeff(2), 8)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray
        '------------------------------------------------------------------------------------------------------------------------
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(0).Value = "z₀"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(1).Value = Math.Round(temp_Koeff(3), 8)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(2).Style.BackColor = Color.LightGray
        '------------------------------------------------------------------------------------------------------------------------
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(0).Value = "R²"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(0).Style.BackColor = Color.LightGray
        ' R² is shown with three decimals, for example 0.93456 shows as 0.935.
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Value = temp_r_quad.ToString("n3")
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(2).Style.BackColor = Color.LightGray
        ' At or below 0.7 the fit is flagged with a red cell and message 311. The results are
        ' still written, and the chart is still drawn.
        If temp_r_quad <= 0.7 Then
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Style.BackColor = Color.Red
            E_VA_Error(311, Prog_SPN_index)                                                   'R² <= 0.7: Daten weichen signifikant von der Modulfunktion ab
        Else
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Style.BackColor = Color.White
        End If
        '------------------------------------------------------------------------------------------------------------------------
        '########################################################################################################################
        'Diagramm anzeigen:
        VA_UniAxial_Steifigkeiten_HK_Dia(F_VA_main, temp_Anz_Dat, Daten_MasterE, temp_E_max, temp_E_min, temp_Koeff, temp_m, temp_T0)

        '########################################################################################################################
    End Sub

    '########################################################################################################################

    Sub VA_UniAxial_Steifigkeiten_HK_Dia(ByRef F_VA_main As F_VA_main_, ByVal temp_Anz_Dat As Integer, ByVal Daten_MasterE(,) As Double, ByVal temp_Emax As Double, ByVal temp_Emin As Double, ByVal Koeff() As Double, ByVal temp_m As Double, ByVal Tr As Double)


        ' Rows are 1-based, with column 1 the shifted x value and column 2 the modulus. The array
        ' is reused later for the fitted curve.
        Dim Werte_dummy(1, 2) As Double
        Dim temp_Y_E_Modul As Double

        Dim temp_X() As Double  'X-Achse
        Dim temp_Y() As Double  'Emodul-Achse
        Dim d As Integer


        '############################################################################################################################
        'Emodul-Kurven für Diagramm bestimmen:
        ReDim Werte_dummy(temp_Anz_Dat, 2)                                              '[x,3]
        For d = 1 To temp_Anz_Dat
            ' Shifted frequency log10(f·exp(m·(1/(T+273.15) − 1/(Tr+273.15)))). With m = 10000, Tr
            ' = 20, T = 40 and f = 10, the factor is exp(−2.179) ≈ 0.113, giving X* ≈ 0.054.
            temp_Y_E_Modul = Log10(1 / Exp(-temp_m * (1 / (Daten_MasterE(d, 1) + 273.15) - 1 / (Tr + 273.15))) * Daten_MasterE(d, 2))
            Werte_dummy(d, 1) = temp_Y_E_Modul
            Werte_dummy(d, 2) = Daten_MasterE(d, 3)
        Next d
        '############################################################################################################################
        'Diagramm anzeigen:
        F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()


        'Punkte (Versuchsdaten): 
        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(0)
        ' Series are added right after Clear, so the integer indexes 0..3 match the order of the
        ' Add calls. The numeric names are replaced through Name.
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).BorderWidth = 1
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).Color = Color.Blue
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).MarkerSize = 10
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).MarkerBorderWidth = 1
        ' Caps the bubble size so measured points show as markers of about the set size.
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).CustomProperties = "BubbleMaxSize=2"
        'Optimierte Legende:
        F_VA_main.VA_AWT_Chart_MasterE.Legends(0).Docking = DataVisualization.Charting.Docking.Top
        ' Legends(0) must already exist on the chart, because only its docking is changed here.
        F_VA_main.VA_AWT_Chart_MasterE.Series(0).Name = "VD"
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Title = "X*(f,T) [-]"
        ' The axis title is localised by Prog_SPN_index: 1 is German and 2 is English. Any other
        ' value keeps the previous title.
        Select Case Prog_SPN_index
            Case 1 : F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
            Case 2 : F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Title = "absolute modulus |E| [N/mm²]"
        End Select

        For d = 1 To temp_Anz_Dat
            ' One bubble per checked data row at (X*, measured modulus).
            F_VA_main.VA_AWT_Chart_MasterE.Series(0).Points.AddXY(Werte_dummy(d, 1), Werte_dummy(d, 2))
        Next d
        '############################################################################################################################
        ReDim temp_X(2)
        ReDim temp_Y(2)
        ReDim Werte_dummy(30, 2)
        temp_Y_E_Modul = -4.5
        ' x runs from −4.0 to 10.5 in steps of 0.5 across 30 points. The last point lies beyond
        ' the axis maximum of 10.
        For d = 1 To 30
            temp_Y_E_Modul = temp_Y_E_Modul + 0.5
            Werte_dummy(d, 1) = temp_Y_E_Modul
            ' The curve uses only Emin, Emax, z₁ and z₀ and does not use m, because x is already
            ' the shifted frequency.
            Werte_dummy(d, 2) = E_Modul_Typ1_fkorr(temp_Emin, temp_Emax, temp_Y_E_Modul, Koeff(2), Koeff(3))
        Next d
        '----------------------------------------------------------------------------------------------------------------------------
        temp_Y(1) = 0
        ' Top of the y axis is the next thousand above Emax. Emax = 25000 gives 26000. Math.Round
        ' rounds halves to even, so Emax = 24500 gives Round(24.5) = 24 and a top of exactly
        ' 25000.
        temp_Y(2) = (Math.Round(temp_Emax / 1000) + 1) * 1000
        temp_X(1) = -4
        ' Index 0 of temp_X and temp_Y is unused.
        temp_X(2) = 10
        '----------------------------------------------------------------------------------------------------------------------------
        'Linien (Regression+E_min/max):
        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(1)
        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(2)
        F_VA_main.VA_AWT_Chart_MasterE.Series.Add(3)
        '----------------------------------------------------------------------------------------------------------------------------
        'Kurve:
        F_VA_main.VA_AWT_Chart_MasterE.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_Chart_MasterE.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_Chart_MasterE.Series(1).Color = Color.Red
        F_VA_main.VA_AWT_Chart_MasterE.Series(1).Name = "Reg"
        For d = 1 To 30
            F_VA_main.VA_AWT_Chart_MasterE.Series(1).Points.AddXY(Werte_dummy(d, 1), Werte_dummy(d, 2))
        Next d

        '----------------------------------------------------------------------------------------------------------------------------
        'Emax:
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).BorderWidth = 2
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Color = Color.Green
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Name = "E_max"
        ' The Emax line spans the right half of the axis, from the midpoint 3 to 10.
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Points.AddXY((temp_X(1) + temp_X(2)) / 2, temp_Emax)
        F_VA_main.VA_AWT_Chart_MasterE.Series(2).Points.AddXY((temp_X(2)), temp_Emax)

        'Emin
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).BorderWidth = 2
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Color = Color.Green
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Name = "E_min"
        ' The Emin line spans the left half, from the midpoint 3 back to −4, so the two dashed
        ' lines do not overlap.
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Points.AddXY((temp_X(1) + temp_X(2)) / 2, temp_Emin)
        F_VA_main.VA_AWT_Chart_MasterE.Series(3).Points.AddXY((temp_X(1)), temp_Emin)
        '----------------------------------------------------------------------------------------------------------------------------

        '############################################################################################################################
        'Achsenbereiche im Diagramm:
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Minimum = temp_X(1)
        ' Fixed axis limits mean data with X* outside −4..10 falls outside the visible area.
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Maximum = temp_X(2)
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Minimum = temp_Y(1)
        F_VA_main.VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Maximum = temp_Y(2)
        '############################################################################################################################  
        F_VA_main.TabControl_SZSV_MasterE.SelectTab(1)
        '############################################################################################################################
    End Sub

#End Region

End Module
