' Redraws the four material charts on this form for the material picked in MDB_Combo_Mat_Bez, and
' can compute one operating point from values typed in by the user, marking it with dashed red
' guide lines. MDB_Dia_aktualisieren finds the material's row in the shared table MDB_Daten_Steif.
' For each chart it then has an MDB_datapoints_* routine fill a local array whose (0,0) cell holds
' the point count. The argument picks the work: 0 redraws every chart without markers, while 1, 2
' and 3 each handle one group of charts and add its marker. The model type stored in
' MDB_Daten_Steif(0,1) selects the stiffness formula and the axis ranges.
Imports AD_0.Const_
Imports AD_0.Enum_
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Sub_1
Imports AD_1.Func_1
Imports AD_1.Sub_1
Imports AD_1.Sub_2
Imports SELMEVO
Imports System.Math
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' temp_index 0 redraws charts 1 to 4 with no markers. 1 redraws charts 1 and 2 and marks E at
    ''' the entered T and f. 2 redraws chart 3 and marks the fatigue life. 3 redraws chart 4 and
    ''' marks the cryogenic stress. Each Exit Sub below ends the whole refresh, so with index 0 the
    ''' chart 4 exits stop the routine after charts 1 to 3 are already drawn.
    ''' </summary>
    Sub MDB_Dia_aktualisieren(ByVal temp_index As Integer)

        Dim MDB_Mat_Nr As Integer
        Dim MDB_Mat_Bez As String

        Dim MDB_Daten_dia(1, 1) As Double

        Dim MDB_VD_dia1(1, 1) As Double

        Dim MDB_TZ As Double
        Dim MDB_f As Double

        Dim MDB_E_Modul As Double
        Dim MDB_x_Stern As Double
        Dim MDB_E_Modul_m20 As Double
        Dim MDB_x_Stern_m20 As Double

        Dim MDB_elAnfD As Double

        Dim Kp1 As Integer
        Dim Kp As Integer

        Dim MDB_Stuetzstellen(2) As Double

        Dim MDB_Chart1_Anz_min As Double

        Dim MDB_epsilon_kryo As Double
        Dim MDB_sigma_kryo As Double

        Dim MDB_Chart_last_min As Double

        Dim Kp2 As Integer

        Dim Temp_Akm As Double
        Dim Temp_Bkm As Double
        Dim Temp_Ckm As Double
        Dim Temp_Akr As Double
        Dim Temp_Bkr As Double
        Dim Temp_Kd_x As Double
        Dim Temp_aT As Double
        Dim Temp_aT_m20 As Double

        ' The material is matched by its display text against column 1 of MDB_Daten_Steif, whose
        ' cell (0,0) holds the row count.
        MDB_Mat_Bez = MDB_Combo_Mat_Bez.SelectedItem
        MDB_Mat_Nr = 0

        ' The first matching row wins, so a duplicate name further down is never reached.
        For Kp = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(Kp, 1) = MDB_Mat_Bez Then
                MDB_Mat_Nr = Kp
                Exit For
            End If
        Next

        ' With no match, or an empty table, no chart is touched and the old drawings stay on
        ' screen.
        If MDB_Mat_Nr = 0 Then Exit Sub

        'Dia 1:

        If temp_index = 0 Or temp_index = 1 Then

            ' T and f are read here but only used by the marker step (temp_index = 1) and by chart
            ' 2's frequency choice.
            MDB_TZ = Str2Val(MDB_ASP_txt_T.Text)
            MDB_f = Str2Val(MDB_ASP_txt_f.Text)

            MDB_Chart1_ASP.Legends(0).Enabled = False

            ' The series are cleared first, so the fixed names and numeric series names added
            ' below cannot collide with those of an earlier call.
            MDB_Chart1_ASP.Series.Clear()

            ' Curve points arrive as x in row 1 and y in row 2, one column per point. The test
            ' data in MDB_VD_dia1 use the transposed layout: the count is in (1,0) and points are
            ' in (Kp,1) and (Kp,2).
            MDB_datapoints_dia1(MDB_Mat_Nr, MDB_Daten_dia)
            MDB_datapoints_VD_Mastercurve(MDB_Mat_Nr, MDB_VD_dia1)

            'Daten-Serie vorbereiten:
            If MDB_VD_dia1(1, 0) > 0 Then
                ' The green "VD" point series is created only when test points exist, so the
                ' master curve is always series 0.
                MDB_Chart1_ASP.Series.Add(0)
                MDB_Chart1_ASP.Series(0).ChartType = SeriesChartType.Line
                MDB_Chart1_ASP.Series(0).Color = System.Drawing.Color.Blue
                MDB_Chart1_ASP.Series(0).BorderWidth = 2
                MDB_Chart1_ASP.Series(0).Name = "Master"

                MDB_Chart1_ASP.Series.Add(1)
                MDB_Chart1_ASP.Series(1).ChartType = SeriesChartType.Point
                MDB_Chart1_ASP.Series(1).Color = System.Drawing.Color.Green
                MDB_Chart1_ASP.Series(1).BorderWidth = 2
                MDB_Chart1_ASP.Series(1).Name = "VD"
            Else
                MDB_Chart1_ASP.Series.Add(0)
                MDB_Chart1_ASP.Series(0).ChartType = SeriesChartType.Line
                MDB_Chart1_ASP.Series(0).Color = System.Drawing.Color.Blue
                MDB_Chart1_ASP.Series(0).BorderWidth = 2
                MDB_Chart1_ASP.Series(0).Name = "Master"
            End If

            'Datenpunkte eintragen:
            For Kp = 1 To MDB_Daten_dia(0, 0)
                ' Each master-curve point is plotted as (x*, |E|).
                MDB_Chart1_ASP.Series(0).Points.AddXY(MDB_Daten_dia(1, Kp), MDB_Daten_dia(2, Kp))
            Next
            If MDB_VD_dia1(1, 0) > 0 Then
                For Kp = 1 To MDB_VD_dia1(1, 0)
                    MDB_Chart1_ASP.Series(1).Points.AddXY(MDB_VD_dia1(Kp, 1), MDB_VD_dia1(Kp, 2))
                Next
            End If

            ' The axes are fixed rather than automatic, so markers placed later fit a known frame.
            ' The horizontal guide line starts at this minimum of -4.
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Maximum = 8
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Minimum = -4
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Interval = 2
            MDB_Chart1_ASP.ChartAreas(0).AxisY.Minimum = 0
            MDB_Chart1_ASP.ChartAreas(0).AxisY.Interval = 5000
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Title = "x*(f,T) [-]"

            ' Only language indices 1 and 2 set a title. Any other value keeps the title left from
            ' an earlier call.
            Select Case Prog_SPN_index
                Case 1 'Deutsch
                    MDB_Chart1_ASP.ChartAreas(0).AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
                Case 2 'Englisch
                    MDB_Chart1_ASP.ChartAreas(0).AxisY.Title = "absolute modulus |E| [N/mm²]"
            End Select

            'Dia 2:

            MDB_Chart2_ASP.Legends(0).Enabled = False
            MDB_Chart2_ASP.Series.Clear()

            ' A non-positive frequency falls back to 10 for the ETF curve, and 10 is shown as the
            ' frequency used. Otherwise the entered f is echoed back.
            If MDB_f <= 0 Then
                MDB_txt_F_ASP.Text = "10"
                MDB_datapoints_dia2(MDB_Mat_Nr, 10, MDB_Daten_dia)
            Else
                MDB_txt_F_ASP.Text = MDB_f
                MDB_datapoints_dia2(MDB_Mat_Nr, MDB_f, MDB_Daten_dia)
            End If

            'Stützstellen zur Berechnung der ETF/STF mittels der Punkte-Methode (Dia 2):
            MDB_Stuetzstellen_ET(MDB_Mat_Nr)

            'Daten-Serie vorbereiten:
            MDB_Chart2_ASP.Series.Add(0)
            ' Chart 2 has a single curve series, so the marker series below start at index 1.
            MDB_Chart2_ASP.Series(0).ChartType = SeriesChartType.Line
            MDB_Chart2_ASP.Series(0).Color = System.Drawing.Color.Blue
            MDB_Chart2_ASP.Series(0).BorderWidth = 2

            ' Model types 1, 3 and 4 share a temperature axis of -40 to 80 °C, while type 2 gets
            ' -20 to 50 °C. For any other type the axes keep their earlier settings.
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Maximum = 80
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum = -40
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Interval = 20
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Minimum = 0
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Interval = 5000
            End If

            If MDB_Daten_Steif(0, 1) = 2 Then
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Maximum = 50
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum = -20
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Interval = 10
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Minimum = 0
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Interval = 5000
            End If

            'Datenpunkte eintragen:
            For Kp = 1 To MDB_Daten_dia(0, 0)
                ' Each point is (temperature, stiffness) at the frequency chosen above.
                MDB_Chart2_ASP.Series(0).Points.AddXY(MDB_Daten_dia(1, Kp), MDB_Daten_dia(2, Kp))
            Next

            Select Case Prog_SPN_index
                Case 1 'Deutsch
                    MDB_Chart2_ASP.ChartAreas(0).AxisY.Title = "Steifigkeit [N/mm²]"
                    MDB_Chart2_ASP.ChartAreas(0).AxisX.Title = "Temperatur [°C]"
                    ' The series name switches with the language, "ETF" for German and "STF" for
                    ' English.
                    MDB_Chart2_ASP.Series(0).Name = "ETF"
                Case 2 'Englisch
                    MDB_Chart2_ASP.ChartAreas(0).AxisY.Title = "Stiffness [N/mm²]"
                    MDB_Chart2_ASP.ChartAreas(0).AxisX.Title = "Temperature [°C]"
                    MDB_Chart2_ASP.Series(0).Name = "STF"
            End Select

            If temp_index = 1 Then
                ' The marker needs a positive frequency. The chart 2 curve has already been drawn
                ' with f = 10 by this point, but no marker is added.
                If MDB_f <= 0 Then Exit Sub
                If MDB_Daten_Steif(0, 1) = 1 Then
                    Temp_Akm = MDB_Daten_Steif(MDB_Mat_Nr, 3)
                    Temp_Bkm = MDB_Daten_Steif(MDB_Mat_Nr, 4)
                    Temp_Ckm = MDB_Daten_Steif(MDB_Mat_Nr, 5)
                    Temp_Akr = MDB_Daten_Steif(MDB_Mat_Nr, 6)
                    Temp_Bkr = MDB_Daten_Steif(MDB_Mat_Nr, 7)
                    Temp_Kd_x = MDB_Daten_Steif(MDB_Mat_Nr, 8)
                    ' aT equals Exp(Kd * (1/(T+273.15) - 1/(T_ref+273.15))) in kelvin, with column
                    ' 7 as T_ref and column 8 as Kd. At T = T_ref the bracket is 0, so aT = 1.
                    Temp_aT = 1 / Exp(-Temp_Kd_x * (1 / (MDB_TZ + 273.15) - 1 / (Temp_Bkr + 273.15)))
                    ' x* = log10(f * aT). Example: with T at the reference temperature and f = 10,
                    ' aT = 1 and x* = 1. A colder T gives aT > 1 when Kd > 0, which shifts x* to
                    ' the right.
                    MDB_x_Stern = Log10(MDB_f * Temp_aT)
                    MDB_E_Modul = E_Modul_Typ1_fkorr(Temp_Akm, Temp_Bkm, MDB_x_Stern, Temp_Ckm, Temp_Akr)
                End If

                If MDB_Daten_Steif(0, 1) = 2 Then

                    Temp_Akm = MDB_Daten_Steif(MDB_Mat_Nr, 3)
                    Temp_Bkm = MDB_Daten_Steif(MDB_Mat_Nr, 4)
                    Temp_Ckm = MDB_Daten_Steif(MDB_Mat_Nr, 5)
                    Temp_Akr = MDB_Daten_Steif(MDB_Mat_Nr, 6)
                    Temp_Bkr = MDB_Daten_Steif(MDB_Mat_Nr, 7)
                    Temp_Kd_x = MDB_Daten_Steif(MDB_Mat_Nr, 8)
                    ' The type 2 polynomial depends only on temperature. f is therefore forced to
                    ' 10 and shown to the user, while chart 2's curve keeps the frequency that was
                    ' entered.
                    MDB_f = 10
                    MDB_ASP_txt_f.Text = MDB_f
                    MDB_E_Modul = E_Modul_polynom(Temp_Akm, Temp_Bkm, Temp_Ckm, Temp_Akr, Temp_Bkr, Temp_Kd_x, MDB_TZ)

                End If

                ' Types 3 and 4 pass the entered f and T straight to E_Modul_Typ3.
                If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then

                    Temp_Akm = MDB_Daten_Steif(MDB_Mat_Nr, 3)
                    Temp_Bkm = MDB_Daten_Steif(MDB_Mat_Nr, 4)
                    Temp_Ckm = MDB_Daten_Steif(MDB_Mat_Nr, 5)
                    Temp_Akr = MDB_Daten_Steif(MDB_Mat_Nr, 6)
                    Temp_Bkr = MDB_Daten_Steif(MDB_Mat_Nr, 7)
                    Temp_Kd_x = MDB_Daten_Steif(MDB_Mat_Nr, 8)
                    MDB_E_Modul = E_Modul_Typ3(Temp_Kd_x, Temp_Akm, Temp_Bkm, Temp_Ckm, Temp_Akr, Temp_Bkr, MDB_f, MDB_TZ)
                    ' Reduced frequency with the shift m = A1 / A2 about T_R (column 8), where chart
                    ' 1 draws this modulus.
                    MDB_x_Stern = AD_1.Func_2.Prob_xi_MasterE(Temp_Ckm / Temp_Akr, MDB_TZ, Temp_Kd_x, MDB_f)
                End If

                ' If the type is none of 1 to 4, E and x* keep their initial 0 and the markers sit
                ' on the axes.
                MDB_ASP_txt_E.Text = MDB_E_Modul.ToString("n0")
                ' Type 2 has no x*, so it keeps its initial 0.
                MDB_ASP_txt_x.Text = MDB_x_Stern.ToString("n6")

                ' Chart 1 is marked only for types with an x*. For type 2, x* stays 0 and would
                ' not be a valid position.
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 3 Or MDB_Daten_Steif(0, 1) = 4 Then

                    ' New series are numbered from the current Count. The number becomes the
                    ' series name, so it cannot clash with "Master", "VD" or the series created
                    ' earlier in this call.
                    Kp1 = MDB_Chart1_ASP.Series.Count
                    MDB_Chart1_Anz_min = MDB_Chart1_ASP.ChartAreas(0).AxisX.Minimum

                    MDB_Chart1_ASP.Series.Add(Kp1)
                    MDB_Chart1_ASP.Series.Add(Kp1 + 1)

                    ' A vertical dashed line from the x axis (y = 0) up to the curve at x*.
                    MDB_Chart1_ASP.Series(Kp1).Points.AddXY(MDB_x_Stern, 0)
                    MDB_Chart1_ASP.Series(Kp1).Points.AddXY(MDB_x_Stern, MDB_E_Modul)

                    MDB_Chart1_ASP.Series(Kp1).ChartType = SeriesChartType.Line
                    MDB_Chart1_ASP.Series(Kp1).Color = System.Drawing.Color.Red
                    MDB_Chart1_ASP.Series(Kp1).BorderWidth = 2
                    MDB_Chart1_ASP.Series(Kp1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

                    ' A horizontal dashed line from the left axis edge (-4) across to the same
                    ' point, so the two lines meet at (x*, E).
                    MDB_Chart1_ASP.Series(Kp1 + 1).Points.AddXY(MDB_Chart1_Anz_min, MDB_E_Modul)
                    MDB_Chart1_ASP.Series(Kp1 + 1).Points.AddXY(MDB_x_Stern, MDB_E_Modul)
                    MDB_Chart1_ASP.Series(Kp1 + 1).ChartType = SeriesChartType.Line
                    MDB_Chart1_ASP.Series(Kp1 + 1).Color = System.Drawing.Color.Red
                    MDB_Chart1_ASP.Series(Kp1 + 1).BorderWidth = 2
                    MDB_Chart1_ASP.Series(Kp1 + 1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
                End If

                ' The same crosshair goes on chart 2, using temperature instead of x*. The
                ' variable is reused to hold chart 2's axis minimum.
                Kp1 = MDB_Chart2_ASP.Series.Count
                MDB_Chart1_Anz_min = MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum

                MDB_Chart2_ASP.Series.Add(Kp1)
                MDB_Chart2_ASP.Series.Add(Kp1 + 1)

                ' A vertical line at T from 0 to E. If T lies outside the chart 2 axis range, the
                ' marker falls outside the plot area.
                MDB_Chart2_ASP.Series(Kp1).Points.AddXY(MDB_TZ, 0)
                MDB_Chart2_ASP.Series(Kp1).Points.AddXY(MDB_TZ, MDB_E_Modul)

                MDB_Chart2_ASP.Series(Kp1).ChartType = SeriesChartType.Line
                MDB_Chart2_ASP.Series(Kp1).Color = System.Drawing.Color.Red
                MDB_Chart2_ASP.Series(Kp1).BorderWidth = 2
                MDB_Chart2_ASP.Series(Kp1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

                MDB_Chart2_ASP.Series(Kp1 + 1).Points.AddXY(MDB_Chart1_Anz_min, MDB_E_Modul)
                MDB_Chart2_ASP.Series(Kp1 + 1).Points.AddXY(MDB_TZ, MDB_E_Modul)
                MDB_Chart2_ASP.Series(Kp1 + 1).ChartType = SeriesChartType.Line
                MDB_Chart2_ASP.Series(Kp1 + 1).Color = System.Drawing.Color.Red
                MDB_Chart2_ASP.Series(Kp1 + 1).BorderWidth = 2
                MDB_Chart2_ASP.Series(Kp1 + 1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

            End If

        End If

        'Dia 3:

        If temp_index = 0 Or temp_index = 2 Then

            MDB_Chart3_ASP.Legends(0).Enabled = False
            MDB_Chart3_ASP.Series.Clear()

            ' The fatigue data decide whether the chart is drawn at all. With a count of 0 the
            ' chart stays cleared.
            MDB_datapoints_dia3(MDB_Mat_Nr, MDB_Daten_dia)
            If MDB_Daten_dia(0, 0) <> 0 Then

                'Daten-Serie vorbereiten:
                Call MDB_datapoints_VD_Ermued(MDB_Mat_Nr, MDB_VD_dia1)

                ' The fatigue test points are loaded into the same array that held chart 1's test
                ' data, overwriting them, and are used the same way.
                If MDB_VD_dia1(1, 0) > 0 Then

                    MDB_Chart3_ASP.Series.Add(0)
                    MDB_Chart3_ASP.Series(0).ChartType = SeriesChartType.Line
                    MDB_Chart3_ASP.Series(0).Color = System.Drawing.Color.Blue
                    MDB_Chart3_ASP.Series(0).BorderWidth = 2

                    MDB_Chart3_ASP.Series.Add(1)
                    MDB_Chart3_ASP.Series(1).ChartType = SeriesChartType.Point
                    MDB_Chart3_ASP.Series(1).Color = System.Drawing.Color.Green
                    MDB_Chart3_ASP.Series(1).BorderWidth = 2
                    MDB_Chart3_ASP.Series(1).Name = "VD"

                Else

                    MDB_Chart3_ASP.Series.Add(0)
                    MDB_Chart3_ASP.Series(0).ChartType = SeriesChartType.Line
                    MDB_Chart3_ASP.Series(0).Color = System.Drawing.Color.Blue
                    MDB_Chart3_ASP.Series(0).BorderWidth = 2

                End If

                Select Case Prog_SPN_index
                    Case 1 'Deutsch
                        MDB_Chart3_ASP.ChartAreas(0).AxisY.Title = "Lastwechsel N [-]"
                        MDB_Chart3_ASP.ChartAreas(0).AxisX.Title = "elast. Anf.-Dehn. [promille]"
                    Case 2 'Englisch
                        MDB_Chart3_ASP.ChartAreas(0).AxisY.Title = "Load cycles N [-]"
                        MDB_Chart3_ASP.ChartAreas(0).AxisX.Title = "elast. strain [promille]"
                End Select

                ' Both axes are logarithmic, so the minimums must stay positive. The x axis spans
                ' strains from 0.01 to 1.01 ‰ and the y axis spans 10 to 10^7 load cycles.
                MDB_Chart3_ASP.ChartAreas(0).AxisX.Maximum = 1.01
                MDB_Chart3_ASP.ChartAreas(0).AxisX.Minimum = 10 ^ -2
                MDB_Chart3_ASP.ChartAreas(0).AxisY.Maximum = 10 ^ 7
                MDB_Chart3_ASP.ChartAreas(0).AxisY.Minimum = 10

                MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic = True
                MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic = True

                MDB_Chart3_ASP.ChartAreas(0).AxisY.MinorGrid.Enabled = True
                MDB_Chart3_ASP.ChartAreas(0).AxisY.MinorGrid.Interval = 1
                MDB_Chart3_ASP.ChartAreas(0).AxisY.MinorGrid.LineColor = Drawing.Color.Gray

                MDB_Chart3_ASP.ChartAreas(0).AxisX.MinorGrid.Enabled = True
                MDB_Chart3_ASP.ChartAreas(0).AxisX.MinorGrid.Interval = 1
                MDB_Chart3_ASP.ChartAreas(0).AxisX.MinorGrid.LineColor = Drawing.Color.Gray

                'Datenpunkte eintragen:
                For Kp = 1 To 3
                    ' Exactly points 1 to 3 are plotted, whatever count is stored in (0,0).
                    MDB_Chart3_ASP.Series(0).Points.AddXY(MDB_Daten_dia(1, Kp), MDB_Daten_dia(2, Kp))
                Next
                If MDB_VD_dia1(1, 0) > 0 Then
                    For Kp = 1 To MDB_VD_dia1(1, 0)
                        MDB_Chart3_ASP.Series(1).Points.AddXY(MDB_VD_dia1(Kp, 1), MDB_VD_dia1(Kp, 2))
                    Next
                End If

                If temp_index = 2 Then

                    MDB_elAnfD = Str2Val(MDB_ASP_txt_Erm_elAnfD.Text)
                    ' No fatigue marker is drawn for a strain that is not positive, which the
                    ' power law below could not use.
                    If MDB_elAnfD <= 0 Then Exit Sub

                    ' Columns 3 and 4 are stored in one of two forms. If column 3 is negative, it
                    ' is the exponent and column 4 is log10 of the factor. Otherwise column 3 is
                    ' the factor and column 4 the exponent.
                    If MDB_Daten_Ermued(MDB_Mat_Nr, 3) < 0 Then
                        MDB_Stuetzstellen(1) = 10 ^ MDB_Daten_Ermued(MDB_Mat_Nr, 4)
                        MDB_Stuetzstellen(2) = MDB_Daten_Ermued(MDB_Mat_Nr, 3)
                    Else
                        MDB_Stuetzstellen(1) = MDB_Daten_Ermued(MDB_Mat_Nr, 3)
                        MDB_Stuetzstellen(2) = MDB_Daten_Ermued(MDB_Mat_Nr, 4)
                    End If
                    ' N = factor * strain ^ exponent. Example: factor 1000 and exponent -4 at 0.1
                    ' ‰ gives 1000 * 10^4 = 10^7. Column 3 = -4 with column 4 = 3 gives the same
                    ' result. Assigning the result to Long rounds it, and a value beyond the Long
                    ' range throws OverflowException.
                    Dim MDB_Last_N_temp As Long = MDB_Stuetzstellen(1) * (MDB_elAnfD) ^ (MDB_Stuetzstellen(2))
                    MDB_ASP_txt_Erm_NMakro.Text = MDB_Last_N_temp

                    ' The crosshair series are appended after the curve series and the VD series,
                    ' numbered from Count as on chart 1.
                    Kp1 = MDB_Chart3_ASP.Series.Count
                    MDB_Chart1_Anz_min = MDB_Chart3_ASP.ChartAreas(0).AxisX.Minimum

                    MDB_Chart3_ASP.Series.Add(Kp1)
                    MDB_Chart3_ASP.Series.Add(Kp1 + 1)

                    ' The bottom point 10^-3 lies below the axis minimum of 10, so the vertical
                    ' line reaches the bottom edge of the plot.
                    MDB_Chart3_ASP.Series(Kp1).Points.AddXY(MDB_elAnfD, 10 ^ (-3))
                    MDB_Chart3_ASP.Series(Kp1).Points.AddXY(MDB_elAnfD, MDB_Last_N_temp)

                    MDB_Chart3_ASP.Series(Kp1).ChartType = SeriesChartType.Line
                    MDB_Chart3_ASP.Series(Kp1).Color = System.Drawing.Color.Red
                    MDB_Chart3_ASP.Series(Kp1).BorderWidth = 2
                    MDB_Chart3_ASP.Series(Kp1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

                    ' The horizontal line starts at x = 0.01, the left edge of the log axis.
                    MDB_Chart3_ASP.Series(Kp1 + 1).Points.AddXY(MDB_Chart1_Anz_min, MDB_Last_N_temp)
                    MDB_Chart3_ASP.Series(Kp1 + 1).Points.AddXY(MDB_elAnfD, MDB_Last_N_temp)
                    MDB_Chart3_ASP.Series(Kp1 + 1).ChartType = SeriesChartType.Line
                    MDB_Chart3_ASP.Series(Kp1 + 1).Color = System.Drawing.Color.Red
                    MDB_Chart3_ASP.Series(Kp1 + 1).BorderWidth = 2
                    MDB_Chart3_ASP.Series(Kp1 + 1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

                End If

            End If

        End If

        'Dia 4:

        If temp_index = 0 Or temp_index = 3 Then

            MDB_Chart4_ASP.Legends(0).Enabled = False
            MDB_Chart4_ASP.Series.Clear()

            Call MDB_datapoints_dia4(MDB_Mat_Nr, MDB_Daten_dia)
            ' Without cryogenic data the routine ends here, and chart 4 is left empty.
            If MDB_Daten_dia(0, 0) = 0 Then Exit Sub

            'Daten-Serie vorbereiten:
            MDB_Chart4_ASP.Series.Add(0)
            MDB_Chart4_ASP.Series(0).ChartType = SeriesChartType.Line
            MDB_Chart4_ASP.Series(0).Color = System.Drawing.Color.Blue
            MDB_Chart4_ASP.Series(0).BorderWidth = 2

            'Datenpunkte eintragen und Chart-Attribute übergeben:
            For Kp = 1 To MDB_Daten_dia(0, 0)
                MDB_Chart4_ASP.Series(0).Points.AddXY(MDB_Daten_dia(1, Kp), MDB_Daten_dia(2, Kp))
            Next
            MDB_Chart4_ASP.ChartAreas(0).AxisX.Maximum = 10
            MDB_Chart4_ASP.ChartAreas(0).AxisX.Minimum = -25
            MDB_Chart4_ASP.ChartAreas(0).AxisX.Interval = 5
            MDB_Chart4_ASP.ChartAreas(0).AxisY.Interval = 0.5
            ' The y range is sized from the last point's stress: Round plus 0.5. For example, 3.27
            ' gives a maximum of 3.5. Round uses banker's rounding, so 2.5 gives 2 and the axis
            ' then stops at 2.5.
            MDB_Chart4_ASP.ChartAreas(0).AxisY.Maximum = Round(MDB_Daten_dia(2, MDB_Daten_dia(0, 0))) + 0.5
            MDB_Chart4_ASP.ChartAreas(0).AxisY.Minimum = 0

            Select Case Prog_SPN_index
                Case 1 'Deutsch
                    MDB_Chart4_ASP.ChartAreas(0).AxisY.Title = "kryog. Spannung [N/mm²]"
                    MDB_Chart4_ASP.ChartAreas(0).AxisX.Title = "Temperatur [°C]"
                    MDB_Chart4_ASP.Series(0).Name = "kryo.Sp."
                Case 2 'Englisch
                    MDB_Chart4_ASP.ChartAreas(0).AxisY.Title = "Cryogenic stress [N/mm²]"
                    MDB_Chart4_ASP.ChartAreas(0).AxisX.Title = "Temperature [°C]"
                    MDB_Chart4_ASP.Series(0).Name = "cryo.stress"
            End Select

            Call MDB_Stuetzstellen_kryo(MDB_Mat_Nr)

            ' Every call except temp_index = 3 ends here, so only an explicit request computes the
            ' cryogenic point.
            If temp_index <> 3 Then Exit Sub

            MDB_TZ = Str2Val(MDB_ASP_txt_kryo_T.Text)
            MDB_f = Str2Val(MDB_ASP_txt_kryo_f.Text)

            ' A frequency that is not positive ends the routine before any clamping or
            ' calculation.
            If MDB_f <= 0 Then Exit Sub

            ' T is clamped to -20 to 5 °C, and the clamped value is written back so that the box
            ' shows what was used. Example: an entry of 12 becomes 5.
            If MDB_TZ > 5 Then
                MDB_TZ = 5
                MDB_ASP_txt_kryo_T.Text = MDB_TZ
            End If

            If MDB_TZ < -20 Then
                MDB_TZ = -20
                MDB_ASP_txt_kryo_T.Text = MDB_TZ
            End If

            ' The five cryogenic coefficients come from columns 3 to 7 of MDB_Daten_Kaelte, and
            ' only entries 1 to 5 are used.
            Dim MDB_Kryo_Koeff(5) As Double
            For Kp = 1 To 5
                MDB_Kryo_Koeff(Kp) = MDB_Daten_Kaelte(MDB_Mat_Nr, Kp + 2)
            Next

            If MDB_Daten_Steif(0, 1) = 1 Then

                Temp_Akm = MDB_Daten_Steif(MDB_Mat_Nr, 3)
                Temp_Bkm = MDB_Daten_Steif(MDB_Mat_Nr, 4)
                Temp_Ckm = MDB_Daten_Steif(MDB_Mat_Nr, 5)
                Temp_Akr = MDB_Daten_Steif(MDB_Mat_Nr, 6)
                Temp_Bkr = MDB_Daten_Steif(MDB_Mat_Nr, 7)
                Temp_Kd_x = MDB_Daten_Steif(MDB_Mat_Nr, 8)
                ' This is the same shift-factor formula as for chart 1, now at the clamped T. A
                ' second evaluation at -20 °C follows.
                Temp_aT = 1 / Exp(-Temp_Kd_x * (1 / (MDB_TZ + 273.15) - 1 / (Temp_Bkr + 273.15)))
                MDB_x_Stern = Log10(MDB_f * Temp_aT)

                ' The modulus at -20 °C is computed for every model type because Sigma_kryo takes
                ' it as input.
                Temp_aT_m20 = 1 / Exp(-Temp_Kd_x * (1 / (-20 + 273.15) - 1 / (Temp_Bkr + 273.15)))
                MDB_x_Stern_m20 = Log10(MDB_f * Temp_aT_m20)

                MDB_E_Modul = E_Modul_Typ1_fkorr(Temp_Akm, Temp_Bkm, MDB_x_Stern, Temp_Ckm, Temp_Akr)
                MDB_E_Modul_m20 = E_Modul_Typ1_fkorr(Temp_Akm, Temp_Bkm, MDB_x_Stern_m20, Temp_Ckm, Temp_Akr)

            End If

            If MDB_Daten_Steif(0, 1) = 2 Then

                Temp_Akm = MDB_Daten_Steif(MDB_Mat_Nr, 3)
                Temp_Bkm = MDB_Daten_Steif(MDB_Mat_Nr, 4)
                Temp_Ckm = MDB_Daten_Steif(MDB_Mat_Nr, 5)
                Temp_Akr = MDB_Daten_Steif(MDB_Mat_Nr, 6)
                Temp_Bkr = MDB_Daten_Steif(MDB_Mat_Nr, 7)
                Temp_Kd_x = MDB_Daten_Steif(MDB_Mat_Nr, 8)
                ' The polynomial type again ignores frequency. f is set to 10 and shown in the
                ' cryogenic frequency box.
                MDB_f = 10
                MDB_E_Modul = E_Modul_polynom(Temp_Akm, Temp_Bkm, Temp_Ckm, Temp_Akr, Temp_Bkr, Temp_Kd_x, MDB_TZ)
                MDB_E_Modul_m20 = E_Modul_polynom(Temp_Akm, Temp_Bkm, Temp_Ckm, Temp_Akr, Temp_Bkr, Temp_Kd_x, -20)
                MDB_ASP_txt_kryo_f.Text = MDB_f

            End If

            If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then

                Temp_Akm = MDB_Daten_Steif(MDB_Mat_Nr, 3)
                Temp_Bkm = MDB_Daten_Steif(MDB_Mat_Nr, 4)
                Temp_Ckm = MDB_Daten_Steif(MDB_Mat_Nr, 5)
                Temp_Akr = MDB_Daten_Steif(MDB_Mat_Nr, 6)
                Temp_Bkr = MDB_Daten_Steif(MDB_Mat_Nr, 7)
                Temp_Kd_x = MDB_Daten_Steif(MDB_Mat_Nr, 8)
                MDB_E_Modul = E_Modul_Typ3(Temp_Kd_x, Temp_Akm, Temp_Bkm, Temp_Ckm, Temp_Akr, Temp_Bkr, MDB_f, MDB_TZ)
                ' Types 3 and 4 use the entered f for both the value at T and the value at -20 °C.
                MDB_E_Modul_m20 = E_Modul_Typ3(Temp_Kd_x, Temp_Akm, Temp_Bkm, Temp_Ckm, Temp_Akr, Temp_Bkr, MDB_f, -20)

            End If

            ' The sum is held in an Integer, so each addition is rounded. Five coefficients of 1
            ' give 5.
            Dim Para_plausab As Integer = 0

            For Kp = 1 To 5
                Para_plausab += MDB_Kryo_Koeff(Kp)
            Next Kp

            ' A sum of exactly 5 selects Sigma_kryo with the -20 °C modulus. Any other sum selects
            ' the quartic polynomial in T.
            If Para_plausab = 5 Then
                MDB_sigma_kryo = Sigma_kryo(MDB_E_Modul_m20, MDB_TZ)
            Else
                ' sigma = c1*T^4 + c2*T^3 + c3*T^2 + c4*T + c5. Example: with only c4 = -0.01 and
                ' T = -20, sigma = 0.2.
                MDB_sigma_kryo = MDB_Kryo_Koeff(1) * (MDB_TZ) ^ 4 + MDB_Kryo_Koeff(2) * (MDB_TZ) ^ 3 + MDB_Kryo_Koeff(3) * (MDB_TZ) ^ 2 + MDB_Kryo_Koeff(4) * (MDB_TZ) + MDB_Kryo_Koeff(5)
            End If

            ' Strain in per mille is sigma / E * 1000. Example: 2 N/mm² at E = 20000 N/mm² gives
            ' 0.1.
            MDB_epsilon_kryo = MDB_sigma_kryo / MDB_E_Modul * 1000

            ' E is shown without decimals, while strain and stress are shown with four.
            MDB_ASP_txt_kryo_E.Text = MDB_E_Modul.ToString("n0")
            MDB_ASP_txt_kryo_eps.Text = MDB_epsilon_kryo.ToString("n4")
            MDB_ASP_txt_kryo_sigma.Text = MDB_sigma_kryo.ToString("n4")

            ' The marker series are numbered from the current Count, which is 1 after the single
            ' curve series.
            Kp2 = MDB_Chart4_ASP.Series.Count

            MDB_Chart_last_min = MDB_Chart4_ASP.ChartAreas(0).AxisX.Minimum

            MDB_Chart4_ASP.Series.Add(Kp2)
            MDB_Chart4_ASP.Series.Add(Kp2 + 1)

            ' A vertical dashed line from 0 up to the stress at the clamped T.
            MDB_Chart4_ASP.Series(Kp2).Points.AddXY(MDB_TZ, 0)
            MDB_Chart4_ASP.Series(Kp2).Points.AddXY(MDB_TZ, MDB_sigma_kryo)
            MDB_Chart4_ASP.Series(Kp2).ChartType = SeriesChartType.Line
            MDB_Chart4_ASP.Series(Kp2).Color = System.Drawing.Color.Red
            MDB_Chart4_ASP.Series(Kp2).BorderWidth = 2
            MDB_Chart4_ASP.Series(Kp2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

            ' A horizontal dashed line from the left axis edge (-25 °C) to the same point.
            MDB_Chart4_ASP.Series(Kp2 + 1).Points.AddXY(MDB_Chart_last_min, MDB_sigma_kryo)
            MDB_Chart4_ASP.Series(Kp2 + 1).Points.AddXY(MDB_TZ, MDB_sigma_kryo)
            MDB_Chart4_ASP.Series(Kp2 + 1).ChartType = SeriesChartType.Line
            MDB_Chart4_ASP.Series(Kp2 + 1).Color = System.Drawing.Color.Red
            MDB_Chart4_ASP.Series(Kp2 + 1).BorderWidth = 2
            MDB_Chart4_ASP.Series(Kp2 + 1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash

        End If

    End Sub

End Class
