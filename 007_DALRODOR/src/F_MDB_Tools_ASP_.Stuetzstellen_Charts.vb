' Computes tabulated support values for one material and hands chart contents to a separate chart
' display. The two support-point routines share a pattern: a fixed list of Celsius temperatures, a
' stiffness formula chosen by the selector in MDB_Daten_Steif(0, 1), and a row of formatted
' results written into a DataGridView. The first writes E-modulus values. The second evaluates a
' stiffness at -20 °C and then a cold value per temperature, either through Sigma_kryo or through
' a fourth-degree polynomial from MDB_Daten_Kaelte. The three chart click handlers do the same job
' for different charts: they flatten series, points and axis settings into two arrays and pass
' them to AD_Chart_darstellen.
Imports AD_0.Mod_1
Imports AD_0.Mod_3
Imports AD_1.Func_1


Partial Public Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills row 1 of MDB_ASP_DataGrid_StSt_Steif with one E-modulus per temperature point for
    ''' material row temp_MatNr of MDB_Daten_Steif. The grid needs at least two rows and nine cells
    ''' per row, or the write loop throws.
    ''' </summary>
    Private Sub MDB_Stuetzstellen_ET(temp_MatNr As Integer)
        ' Index 0 of both dimensions is unused: (n, 1) holds the temperature in °C and (n, 2) the
        ' computed E-modulus for n = 1..8.
        Dim MDB_Stützstellen(8, 2) As Double
        Dim temp_ET As Double
        ' Fixed at 10 here; it is the base value that the type 1 shift factor scales, and it is
        ' passed unchanged to E_Modul_Typ3.
        Dim temp_eps_t As Double = 10

        MDB_Stützstellen(1, 1) = -20
        MDB_Stützstellen(2, 1) = -10
        MDB_Stützstellen(3, 1) = 0
        MDB_Stützstellen(4, 1) = 10
        MDB_Stützstellen(5, 1) = 15
        MDB_Stützstellen(6, 1) = 20
        MDB_Stützstellen(7, 1) = 35
        MDB_Stützstellen(8, 1) = 50

        Dim temp_ET_1, temp_ET_R, temp_TRef As Double
        Dim temp_RpT0, temp_RpTR, temp_Warmeausdehnungs_k As Double
        Dim temp_eps_TRef, temp_log_f, temp_TRef_K As Double
        Dim temp_T, temp_T_K, temp_E_Ref, temp_Rm, temp_transformierte_ET As Double

        ' temp_ET is set only inside the selector branches, so a selector other than 1 to 4 leaves
        ' every point at 0.
        For zaehler = 1 To 8
            temp_T = MDB_Stützstellen(zaehler, 1)

            ' Relative Temperaturfunkion E-Modul nach EN 10088/EN 1993-1-4

            ' --- E-Modul Typ 1 nach EN 1993-1-4
            If MDB_Daten_Steif(0, 1) = 1 Then
                ' Type 1 reads the reference temperature from column 7 and the constant k from
                ' column 8; types 2 to 4 read them the other way round, so the column order must
                ' match the selector.
                temp_ET_1 = MDB_Daten_Steif(temp_MatNr, 3) ' E-Modul bei Raumtemperatur
                temp_ET_R = MDB_Daten_Steif(temp_MatNr, 4) ' E-Modul nach EN-Werten 
                temp_RpT0 = MDB_Daten_Steif(temp_MatNr, 5) ' für die Zwischenwerte entsprechend der Literatur
                temp_RpTR = MDB_Daten_Steif(temp_MatNr, 6)
                temp_TRef = MDB_Daten_Steif(temp_MatNr, 7)
                temp_Warmeausdehnungs_k = MDB_Daten_Steif(temp_MatNr, 8)
                ' Both temperatures are converted to Kelvin because the shift factor below uses
                ' their reciprocals.
                temp_TRef_K = temp_TRef + 273.15
                temp_T_K = temp_T + 273.15
                ' Equals exp(k·(1/T_K − 1/TRef_K)): 1 at T = TRef, above 1 below TRef for positive
                ' k. Example with k = 1000, TRef = 20 °C, T = -20 °C: 1/253.15 − 1/293.15 ≈
                ' 0.000539, exp(0.539) ≈ 1.714.
                temp_E_Ref = 1 / Math.Exp(-temp_Warmeausdehnungs_k * (1 / temp_T_K - 1 / temp_TRef_K))
                temp_eps_TRef = temp_eps_t * temp_E_Ref
                ' With the example above, eps_TRef ≈ 17.14 and log_f ≈ 1.234; at T = TRef, log_f
                ' is exactly 1.
                temp_log_f = Math.Log10(temp_eps_TRef)

                ' Only the logarithm of the shifted value reaches E_Modul_Typ1_fkorr, together
                ' with the two moduli and the two Rp values.
                temp_ET = E_Modul_Typ1_fkorr(temp_ET_1, temp_ET_R, temp_log_f, temp_RpT0, temp_RpTR)
            End If

            ' --- E-Modul Typ 2 nach EN 10088 Norm
            If MDB_Daten_Steif(0, 1) = 2 Then
                temp_ET_1 = MDB_Daten_Steif(temp_MatNr, 3) ' E-Modul bei Raumtemperatur
                temp_ET_R = MDB_Daten_Steif(temp_MatNr, 4) ' E-Modul nach EN-Werten 
                temp_RpT0 = MDB_Daten_Steif(temp_MatNr, 5) ' für die Zwischenwerte entsprechend der Literatur
                temp_RpTR = MDB_Daten_Steif(temp_MatNr, 6)
                temp_Warmeausdehnungs_k = MDB_Daten_Steif(temp_MatNr, 7)
                temp_TRef = MDB_Daten_Steif(temp_MatNr, 8)
                ' Reset on every pass and shown in MDB_ASP_txt_f, so the text box reads 10
                ' whenever selector 2 is active.
                temp_eps_t = 10
                MDB_ASP_txt_f.Text = temp_eps_t
                ' Receives the Celsius temperature directly; no Kelvin conversion or log factor is
                ' built in this branch.
                temp_transformierte_ET = E_Modul_polynom(temp_ET_1, temp_ET_R, temp_RpT0, temp_RpTR, temp_Warmeausdehnungs_k, temp_TRef, temp_T)
                temp_ET = temp_transformierte_ET
            End If

            ' --- E-Modul Typ 3 nach EN 10088 Norm
            If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then
                temp_ET_1 = MDB_Daten_Steif(temp_MatNr, 3) ' E-Modul bei Raumtemperatur
                temp_ET_R = MDB_Daten_Steif(temp_MatNr, 4) ' E-Modul nach EN-Werten 
                ' For types 3 and 4, column 5 holds RpTR and column 6 Rm, not RpT0 and RpTR as in
                ' types 1 and 2.
                temp_RpTR = MDB_Daten_Steif(temp_MatNr, 5) ' für die Zwischenwerte entsprechend der Literatur
                temp_Rm = MDB_Daten_Steif(temp_MatNr, 6)
                temp_Warmeausdehnungs_k = MDB_Daten_Steif(temp_MatNr, 7)
                temp_TRef = MDB_Daten_Steif(temp_MatNr, 8)

                ' Both selector values 3 and 4 use the same call, with the fixed base value 10.
                temp_ET = E_Modul_Typ3(temp_TRef, temp_ET_1, temp_ET_R, temp_RpTR, temp_Rm, temp_Warmeausdehnungs_k, temp_eps_t, temp_T)

            End If

            MDB_Stützstellen(zaehler, 2) = temp_ET
        Next

        For c = 1 To 8
            ' Cell c takes point c, formatted "n0", so the values appear as rounded whole numbers
            ' with group separators.
            Me.MDB_ASP_DataGrid_StSt_Steif.Rows(1).Cells(c).Value = MDB_Stützstellen(c, 2).ToString("n0")
        Next
    End Sub
    ''' <summary>
    ''' Fills row 1 of MDB_ASP_DataGrid_StSt_kryo with one value per temperature from -20 to 20 °C.
    ''' Each pass also evaluates the selected stiffness formula at -20 °C. That stiffness feeds
    ''' Sigma_kryo when the five cold coefficients take the special-sum case.
    ''' </summary>
    Private Sub MDB_Stuetzstellen_kryo(temp_MatNr As Integer)
        ' Slots 1 to 5 hold columns 3 to 7 of MDB_Daten_Kaelte for this material; slot 0 stays
        ' unused.
        Dim DIN_sigma_02_100_ET(5) As Double
        Dim temp_RpT0 As Double
        Dim temp_T, temp_eps_t As Double
        ' Same layout as in MDB_Stuetzstellen_ET, but with seven points: (n, 1) temperature in °C,
        ' (n, 2) the result.
        Dim Stuetzstellen_kryo(7, 2) As Double

        temp_eps_t = 10

        Stuetzstellen_kryo(1, 1) = -20
        Stuetzstellen_kryo(2, 1) = -15
        Stuetzstellen_kryo(3, 1) = -10
        Stuetzstellen_kryo(4, 1) = -5
        Stuetzstellen_kryo(5, 1) = 0
        Stuetzstellen_kryo(6, 1) = 5
        Stuetzstellen_kryo(7, 1) = 20

        For zaehler = 1 To 5
            DIN_sigma_02_100_ET(zaehler) = MDB_Daten_Kaelte(temp_MatNr, 2 + zaehler)
        Next

        Dim temp_ET_1, temp_ET_R, temp_TRef As Double
        Dim temp_RpTR, temp_Warmeausdehnungs_k As Double
        Dim temp_eps_TRef, temp_log_f, temp_TRef_K As Double
        Dim temp_log_f_0, temp_eps_TRef_0 As Double
        Dim temp_ET_kryo As Double
        Dim temp_ET, temp_T_K, temp_E_Ref, temp_E_Ref_0, temp_Rm, temp_sigma As Double
        Dim zaehl_summe As Integer

        ' temp_ET_kryo is set only in the selector branches, so for a selector outside 1 to 4 it
        ' stays 0 when passed to Sigma_kryo.
        For zaehler = 1 To 7
            temp_T = Stuetzstellen_kryo(zaehler, 1)
            If MDB_Daten_Steif(0, 1) = 1 Then
                temp_ET_1 = MDB_Daten_Steif(temp_MatNr, 3) ' E-Modul bei Raumtemperatur
                temp_ET_R = MDB_Daten_Steif(temp_MatNr, 4)  ' E-Modul nach EN-Werten 
                temp_RpT0 = MDB_Daten_Steif(temp_MatNr, 5)  ' für die Zwischenwerte entsprechend der Literatur
                temp_RpTR = MDB_Daten_Steif(temp_MatNr, 6)
                temp_TRef = MDB_Daten_Steif(temp_MatNr, 7)
                temp_Warmeausdehnungs_k = MDB_Daten_Steif(temp_MatNr, 8)

                temp_TRef_K = temp_TRef + 273.15 ' Referenztemperatur in Kelvin
                temp_T_K = temp_T + 273.15  ' Temperatur in Kelvin

                ' Same shift factor as in MDB_Stuetzstellen_ET, here for the loop temperature.
                temp_E_Ref = 1 / Math.Exp(-temp_Warmeausdehnungs_k * (1 / temp_T_K - 1 / temp_TRef_K))

                temp_eps_TRef = temp_eps_t * temp_E_Ref
                temp_log_f = Math.Log10(temp_eps_TRef)

                ' 253.15 K is -20 °C, the same fixed temperature that the selector 2 to 4 branches
                ' pass as -20.
                temp_E_Ref_0 = 1 / Math.Exp(-temp_Warmeausdehnungs_k * (1 / 253.15 - 1 / temp_TRef_K))
                temp_eps_TRef_0 = temp_eps_t * temp_E_Ref_0
                temp_log_f_0 = Math.Log10(temp_eps_TRef_0)

                temp_ET = E_Modul_Typ1_fkorr(temp_ET_1, temp_ET_R, temp_log_f, temp_RpT0, temp_RpTR)
                ' Same inputs as the line above except the log factor of -20 °C, so temp_ET_kryo
                ' is identical on every pass.
                temp_ET_kryo = E_Modul_Typ1_fkorr(temp_ET_1, temp_ET_R, temp_log_f_0, temp_RpT0, temp_RpTR)

            End If
            If MDB_Daten_Steif(0, 1) = 2 Then
                temp_ET_1 = MDB_Daten_Steif(temp_MatNr, 3) ' E-Modul bei Raumtemperatur
                temp_ET_R = MDB_Daten_Steif(temp_MatNr, 4)  ' E-Modul nach EN-Werten 
                temp_RpT0 = MDB_Daten_Steif(temp_MatNr, 5) ' für die Zwischenwerte entsprechend der Literatur
                temp_RpTR = MDB_Daten_Steif(temp_MatNr, 6)
                temp_Warmeausdehnungs_k = MDB_Daten_Steif(temp_MatNr, 7)
                temp_TRef = MDB_Daten_Steif(temp_MatNr, 8)

                temp_ET = E_Modul_polynom(temp_ET_1, temp_ET_R, temp_RpT0, temp_RpTR, temp_Warmeausdehnungs_k, temp_TRef, temp_T)
                ' Second call at -20 °C, matching the 253.15 K used by the type 1 branch.
                temp_ET_kryo = E_Modul_polynom(temp_ET_1, temp_ET_R, temp_RpT0, temp_RpTR, temp_Warmeausdehnungs_k, temp_TRef, -20)

            End If
            If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then
                temp_ET_1 = MDB_Daten_Steif(temp_MatNr, 3) ' E-Modul bei Raumtemperatur
                temp_ET_R = MDB_Daten_Steif(temp_MatNr, 4)  ' E-Modul nach EN-Werten 
                temp_RpTR = MDB_Daten_Steif(temp_MatNr, 5) ' für die Zwischenwerte entsprechend der Literatur
                temp_Rm = MDB_Daten_Steif(temp_MatNr, 6)
                temp_Warmeausdehnungs_k = MDB_Daten_Steif(temp_MatNr, 7)
                temp_TRef = MDB_Daten_Steif(temp_MatNr, 8)

                temp_ET = E_Modul_Typ3(temp_TRef, temp_ET_1, temp_ET_R, temp_RpTR, temp_Rm, temp_Warmeausdehnungs_k, temp_eps_t, temp_T)
                ' The base value 10 is passed unchanged to E_Modul_Typ3, as it is in
                ' MDB_Stuetzstellen_ET.
                temp_ET_kryo = E_Modul_Typ3(temp_TRef, temp_ET_1, temp_ET_R, temp_RpTR, temp_Rm, temp_Warmeausdehnungs_k, temp_eps_t, -20)

            End If
            ' zaehl_summe is Integer, so each partial sum is rounded on assignment. Five
            ' coefficients of 1 give exactly 5 and select Sigma_kryo.
            zaehl_summe = 0
            For a = 1 To 5
                zaehl_summe = zaehl_summe + DIN_sigma_02_100_ET(a)
            Next
            temp_sigma = 0
            ' Only a rounded total of exactly 5 takes the Sigma_kryo path; any other coefficient
            ' set is treated as polynomial coefficients.
            If zaehl_summe = 5 Then
                temp_sigma = Sigma_kryo(temp_ET_kryo, temp_T)
            Else
                ' Coefficients run from the T^4 term down to the constant. Example: (0, 0, 0.001,
                ' 0.5, 300) at T = -10 gives 0.1 − 5 + 300 = 295.1.
                temp_sigma = (DIN_sigma_02_100_ET(1) * temp_T ^ 4 + DIN_sigma_02_100_ET(2) * temp_T ^ 3 + DIN_sigma_02_100_ET(3) * temp_T ^ 2 + DIN_sigma_02_100_ET(4) * temp_T + DIN_sigma_02_100_ET(5))
            End If

            Stuetzstellen_kryo(zaehler, 2) = temp_sigma

        Next
        For c = 1 To 7
            ' Formatted "n4", four decimals, unlike the whole-number E-modulus row.
            Me.MDB_ASP_DataGrid_StSt_kryo.Rows(1).Cells(c).Value = Stuetzstellen_kryo(c, 2).ToString("n4")
        Next
    End Sub
    ''' <summary>
    ''' Copies everything shown in MDB_Chart1_ASP into two arrays and passes them to
    ''' AD_Chart_darstellen. A chart without series returns before anything is sent.
    ''' </summary>
    Private Sub MDB_Chart1_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart1_ASP.Click
        Dim Anzahl_Verläufe_grafik As Integer
        Dim Anzahl_datenpunkt_grafik As Integer
        ' Placeholder sizes only; both arrays are re-dimensioned without Preserve once the counts
        ' are known.
        Dim temp_grafik(1, 1, 2) As Double
        Dim temp_ParTitel_grafik(1, 10) As Object

        Anzahl_Verläufe_grafik = MDB_Chart1_ASP.Series.Count
        If Anzahl_Verläufe_grafik = 0 Then
            Exit Sub
        End If

        ' Finds the longest series so that one array width fits every series.
        Anzahl_datenpunkt_grafik = 0
        For i = 1 To Anzahl_Verläufe_grafik
            If Anzahl_datenpunkt_grafik < MDB_Chart1_ASP.Series(i - 1).Points.Count Then
                Anzahl_datenpunkt_grafik = MDB_Chart1_ASP.Series(i - 1).Points.Count
            End If
        Next

        ' Shorter series leave their trailing point slots at 0; their real length is stored
        ' separately in (i, 0, 0).
        ReDim temp_grafik(Anzahl_Verläufe_grafik, Anzahl_datenpunkt_grafik, 2)
        ReDim temp_ParTitel_grafik(Anzahl_Verläufe_grafik, 10)

        ' Row 0 of both arrays is a header: the series count here, and axis settings in
        ' temp_ParTitel_grafik(0, 1..10).
        temp_grafik(0, 0, 0) = Anzahl_Verläufe_grafik
        ' Columns 1 to 5 describe the X axis: title, minimum, maximum, interval, and a 1/0 log
        ' flag. Columns 6 to 10 describe the Y axis in the same order.
        temp_ParTitel_grafik(0, 1) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Title
        temp_ParTitel_grafik(0, 2) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Minimum
        temp_ParTitel_grafik(0, 3) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Maximum
        temp_ParTitel_grafik(0, 4) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Interval
        If MDB_Chart1_ASP.ChartAreas(0).AxisX.IsLogarithmic Then
            temp_ParTitel_grafik(0, 5) = 1
        Else
            temp_ParTitel_grafik(0, 5) = 0
        End If
        temp_ParTitel_grafik(0, 6) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Title
        temp_ParTitel_grafik(0, 7) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Minimum
        temp_ParTitel_grafik(0, 8) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Maximum
        temp_ParTitel_grafik(0, 9) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Interval
        If MDB_Chart1_ASP.ChartAreas(0).AxisY.IsLogarithmic Then
            temp_ParTitel_grafik(0, 10) = 1
        Else
            temp_ParTitel_grafik(0, 10) = 0
        End If

        ' Series and points are stored from index 1, so chart index i − 1 maps to array row i.
        For i = 1 To Anzahl_Verläufe_grafik
            Anzahl_datenpunkt_grafik = MDB_Chart1_ASP.Series(i - 1).Points.Count
            ' Number of points in this series, which marks where its valid data ends.
            temp_grafik(i, 0, 0) = Anzahl_datenpunkt_grafik
            ' Columns 1 to 5 hold name, chart type, color, border width and dash style, boxed as
            ' Object.
            temp_ParTitel_grafik(i, 1) = MDB_Chart1_ASP.Series(i - 1).Name
            temp_ParTitel_grafik(i, 2) = MDB_Chart1_ASP.Series(i - 1).ChartType
            temp_ParTitel_grafik(i, 3) = MDB_Chart1_ASP.Series(i - 1).Color
            temp_ParTitel_grafik(i, 4) = MDB_Chart1_ASP.Series(i - 1).BorderWidth
            temp_ParTitel_grafik(i, 5) = MDB_Chart1_ASP.Series(i - 1).BorderDashStyle

            ' Slot 1 takes the X value and slot 2 only the first Y value; any further Y values of
            ' a point are not copied.
            For ii = 1 To Anzahl_datenpunkt_grafik
                temp_grafik(i, ii, 1) = MDB_Chart1_ASP.Series(i - 1).Points(ii - 1).XValue
                temp_grafik(i, ii, 2) = MDB_Chart1_ASP.Series(i - 1).Points(ii - 1).YValues(0)
            Next
        Next

        AD_Grafik.AD_Chart_main.AD_Chart_darstellen(temp_grafik, temp_ParTitel_grafik)

    End Sub
    ''' <summary>
    ''' Same export as MDB_Chart1_ASP_Click, reading from MDB_Chart2_ASP; changes to the array
    ''' layout must be made in all three handlers.
    ''' </summary>
    Private Sub MDB_Chart2_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart2_ASP.Click
        Dim Anzahl_Verläufe_grafik As Integer
        Dim Anzahl_datenpunkt_grafik As Integer
        Dim temp_grafik(1, 1, 2) As Double
        Dim temp_ParTitel_grafik(1, 10) As Object

        Anzahl_Verläufe_grafik = MDB_Chart2_ASP.Series.Count
        If Anzahl_Verläufe_grafik = 0 Then
            Exit Sub
        End If

        Anzahl_datenpunkt_grafik = 0
        For i = 1 To Anzahl_Verläufe_grafik
            If Anzahl_datenpunkt_grafik < MDB_Chart2_ASP.Series(i - 1).Points.Count Then
                Anzahl_datenpunkt_grafik = MDB_Chart2_ASP.Series(i - 1).Points.Count
            End If
        Next

        ReDim temp_grafik(Anzahl_Verläufe_grafik, Anzahl_datenpunkt_grafik, 2)
        ReDim temp_ParTitel_grafik(Anzahl_Verläufe_grafik, 10)

        temp_grafik(0, 0, 0) = Anzahl_Verläufe_grafik
        temp_ParTitel_grafik(0, 1) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Title
        temp_ParTitel_grafik(0, 2) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum
        temp_ParTitel_grafik(0, 3) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Maximum
        temp_ParTitel_grafik(0, 4) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Interval
        If MDB_Chart2_ASP.ChartAreas(0).AxisX.IsLogarithmic Then
            temp_ParTitel_grafik(0, 5) = 1
        Else
            temp_ParTitel_grafik(0, 5) = 0
        End If
        temp_ParTitel_grafik(0, 6) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Title
        temp_ParTitel_grafik(0, 7) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Minimum
        temp_ParTitel_grafik(0, 8) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Maximum
        temp_ParTitel_grafik(0, 9) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Interval
        If MDB_Chart2_ASP.ChartAreas(0).AxisY.IsLogarithmic Then
            temp_ParTitel_grafik(0, 10) = 1
        Else
            temp_ParTitel_grafik(0, 10) = 0
        End If

        For i = 1 To Anzahl_Verläufe_grafik
            Anzahl_datenpunkt_grafik = MDB_Chart2_ASP.Series(i - 1).Points.Count
            temp_grafik(i, 0, 0) = Anzahl_datenpunkt_grafik
            temp_ParTitel_grafik(i, 1) = MDB_Chart2_ASP.Series(i - 1).Name
            temp_ParTitel_grafik(i, 2) = MDB_Chart2_ASP.Series(i - 1).ChartType
            temp_ParTitel_grafik(i, 3) = MDB_Chart2_ASP.Series(i - 1).Color
            temp_ParTitel_grafik(i, 4) = MDB_Chart2_ASP.Series(i - 1).BorderWidth
            temp_ParTitel_grafik(i, 5) = MDB_Chart2_ASP.Series(i - 1).BorderDashStyle

            For ii = 1 To Anzahl_datenpunkt_grafik
                temp_grafik(i, ii, 1) = MDB_Chart2_ASP.Series(i - 1).Points(ii - 1).XValue
                temp_grafik(i, ii, 2) = MDB_Chart2_ASP.Series(i - 1).Points(ii - 1).YValues(0)
            Next
        Next

        AD_Grafik.AD_Chart_main.AD_Chart_darstellen(temp_grafik, temp_ParTitel_grafik)

    End Sub
    ''' <summary>
    ''' Same export as MDB_Chart1_ASP_Click, reading from MDB_Chart3_ASP.
    ''' </summary>
    Private Sub MDB_Chart3_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart3_ASP.Click
        Dim Anzahl_Verläufe_grafik As Integer
        Dim Anzahl_datenpunkt_grafik As Integer
        Dim temp_grafik(1, 1, 2) As Double
        Dim temp_ParTitel_grafik(1, 10) As Object

        Anzahl_Verläufe_grafik = MDB_Chart3_ASP.Series.Count
        If Anzahl_Verläufe_grafik = 0 Then
            Exit Sub
        End If

        Anzahl_datenpunkt_grafik = 0
        For i = 1 To Anzahl_Verläufe_grafik
            If Anzahl_datenpunkt_grafik < MDB_Chart3_ASP.Series(i - 1).Points.Count Then
                Anzahl_datenpunkt_grafik = MDB_Chart3_ASP.Series(i - 1).Points.Count
            End If
        Next

        ReDim temp_grafik(Anzahl_Verläufe_grafik, Anzahl_datenpunkt_grafik, 2)
        ReDim temp_ParTitel_grafik(Anzahl_Verläufe_grafik, 10)

        temp_grafik(0, 0, 0) = Anzahl_Verläufe_grafik
        temp_ParTitel_grafik(0, 1) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Title
        temp_ParTitel_grafik(0, 2) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Minimum
        temp_ParTitel_grafik(0, 3) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Maximum
        temp_ParTitel_grafik(0, 4) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Interval
        If MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic Then
            temp_ParTitel_grafik(0, 5) = 1
        Else
            temp_ParTitel_grafik(0, 5) = 0
        End If
        temp_ParTitel_grafik(0, 6) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Title
        temp_ParTitel_grafik(0, 7) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Minimum
        temp_ParTitel_grafik(0, 8) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Maximum
        temp_ParTitel_grafik(0, 9) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Interval
        If MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic Then
            temp_ParTitel_grafik(0, 10) = 1
        Else
            temp_ParTitel_grafik(0, 10) = 0
        End If

        For i = 1 To Anzahl_Verläufe_grafik
            Anzahl_datenpunkt_grafik = MDB_Chart3_ASP.Series(i - 1).Points.Count
            temp_grafik(i, 0, 0) = Anzahl_datenpunkt_grafik
            temp_ParTitel_grafik(i, 1) = MDB_Chart3_ASP.Series(i - 1).Name
            temp_ParTitel_grafik(i, 2) = MDB_Chart3_ASP.Series(i - 1).ChartType
            temp_ParTitel_grafik(i, 3) = MDB_Chart3_ASP.Series(i - 1).Color
            temp_ParTitel_grafik(i, 4) = MDB_Chart3_ASP.Series(i - 1).BorderWidth
            temp_ParTitel_grafik(i, 5) = MDB_Chart3_ASP.Series(i - 1).BorderDashStyle

            For ii = 1 To Anzahl_datenpunkt_grafik
                temp_grafik(i, ii, 1) = MDB_Chart3_ASP.Series(i - 1).Points(ii - 1).XValue
                temp_grafik(i, ii, 2) = MDB_Chart3_ASP.Series(i - 1).Points(ii - 1).YValues(0)
            Next
        Next

        ' Both arrays go to the same display routine as in the other two handlers.
        AD_Grafik.AD_Chart_main.AD_Chart_darstellen(temp_grafik, temp_ParTitel_grafik)

    End Sub


End Class
