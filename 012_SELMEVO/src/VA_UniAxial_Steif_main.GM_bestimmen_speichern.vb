' Fits a curve through the ticked rows of VA_AWT_DataGrid_GrenzM, with column 3 as x and column 4
' as y. It derives E_max, and for the parabola also E_min, from where the fit crosses y = 0.
' VA_UniAxial_Steifigkeiten_GM_bestimmen asks for the regression type, fits either a straight line
' in x or a parabola in log10(x), and writes the coefficients and R² into
' VA_AWT_DataGrid_GrenzM_Para. It then hands everything to VA_UniAxial_Steifigkeiten_GM_Dia, which
' draws the points and the fitted curve. VA_UniAxial_Steifigkeiten_GM_speichern is called on its
' own; it packs both grids into one Object array, so it stores whatever the parameter grid last
' received.
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.Window
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TextBox
Imports AD_0.Mod_0
Imports AD_0.Mod_5
Imports AD_1.Func_3
Imports AD_DatVerw.SELMEVO_DatV
Imports AD_Error.E_VA
Imports AD_MatLib1.Mod_MatLib_1
Imports AD_Print.VA_Print
Imports Microsoft.Office.Interop.Excel
Imports Microsoft.Office.Interop.Word
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_Grafik.Mod_VA_Grafik
Imports System.Windows.Forms


Partial Module VA_UniAxial_Steif_main
    ' UniAxial - Grenzmodul  Steifigkeiten Bestimmen /Berechnen
    '##########################################################################
    Public Sub VA_UniAxial_Steifigkeiten_GM_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        ' Arrays declared with size 1 here are re-dimensioned below once the number of ticked rows
        ' is known; all of them are used 1-based, so index 0 of the data arrays stays unused.
        Dim temp_GM As New F_VA_GM_RegPara_
        Dim temp_RegFunktion, temp_Anz_ges, temp_Count, temp_Anz_Auswahl As Integer
        Dim temp_Daten_GrenzM(1, 2), temp_y(1), temp_log_x(1), temp_y_w(1) As Double
        Dim temp_Emax, temp_Emin, temp_a(1), temp_y_log_x(1), temp_temp, temp_temp_2, temp_Emin_VD, temp_ref_x As Double
        Dim temp_ii As Integer


        ' temp_ii limits the automatic rerun further down to one pass; it is set only here, before
        ' label 1, so a GoTo 1 does not reset it.
        temp_ii = 0
        Prog_Abfrage = 0
        ' The dialog is modal; only Prog_Abfrage = 1 afterwards counts as confirmation, any other
        ' value leaves with temp_Error = 1 and nothing changed.
        temp_GM.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            temp_GM.Dispose()
            Exit Sub
        End If
        ' The combo index is 0-based, so 1 selects the straight-line fit and 2 the quadratic fit
        ' in log10(x); the value is also kept in VA_Reg_GM_HK(1).
        temp_RegFunktion = temp_GM.VA_combo_GM.SelectedIndex + 1
        VA_Reg_GM_HK(1) = temp_RegFunktion
        temp_GM.Close()
        temp_GM.Dispose()

1:
        ' First pass only counts ticked rows (column 5) so the data array can be sized; at least
        ' three are required, otherwise temp_Error = 1 and the grids and chart are left untouched.
        temp_Anz_ges = F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount
        temp_Anz_Auswahl = 0
        For temp_Count = 1 To temp_Anz_ges
            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(5).Value = True Then
                temp_Anz_Auswahl = temp_Anz_Auswahl + 1
            End If
        Next
        If temp_Anz_Auswahl < 3 Then
            temp_Error = 1
            Exit Sub
        End If

        'Darstellung Messpunkte
        ReDim temp_Daten_GrenzM(temp_Anz_Auswahl, 2)
        ' The counter is reused as the write index, so the selected rows are packed densely into
        ' rows 1..n in grid order.
        temp_Anz_Auswahl = 0
        For temp_Count = 1 To temp_Anz_ges
            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(5).Value = True Then
                temp_Anz_Auswahl = temp_Anz_Auswahl + 1
                temp_Daten_GrenzM(temp_Anz_Auswahl, 1) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(3).Value
                temp_Daten_GrenzM(temp_Anz_Auswahl, 2) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(4).Value
            End If
        Next

        ReDim temp_y(temp_Anz_Auswahl)
        ReDim temp_log_x(temp_Anz_Auswahl)
        ReDim temp_y_w(temp_Anz_Auswahl)
        Select Case temp_RegFunktion
            Case 1
                ' Linear case: x is used as is (temp_log_x holds plain x here despite its name).
                For temp_Count = 1 To temp_Anz_Auswahl
                    temp_log_x(temp_Count) = temp_Daten_GrenzM(temp_Count, 1)
                    temp_y(temp_Count) = temp_Daten_GrenzM(temp_Count, 2)
                Next
                ReDim temp_a(2)
                ' Degree 1 fit; as the rest of the code uses the result, the line is y = a(1)·x +
                ' a(2), with a(1) shown as m₁ and a(2) as m₀.
                Reg_Poly(temp_Anz_Auswahl, 1, temp_log_x, temp_y, temp_a)

                'Steigung in x=0 wird als Lösung für minimales Steifigkeitsverhältnis verwendet
                temp_Emin_VD = 0
                ' E_max is the x where the line crosses y = 0, e.g. a(1) = -0.0001, a(2) = 1.5
                ' gives 15000; a(1) = 0 gives an infinite or NaN value, which the chart routine
                ' handles. E_min stays 0 for this case.
                temp_Emax = -temp_a(2) / temp_a(1)
                For temp_Count = 1 To temp_Anz_Auswahl
                    temp_y_w(temp_Count) = func_poly(1, temp_log_x(temp_Count), temp_a)
                Next
                ' a(0) is unused by the fit and holds R² of the fitted values against the measured
                ' y.
                temp_a(0) = R_quad(temp_y, temp_y_w, temp_Anz_Auswahl)

            Case 2
                'Bestimmen der angenommenen min. Steifigkeit (normierter Wert bei 0 hz)
                temp_ref_x = 100000
                ' Quadratic case works on log10(x), so every selected x must be greater than 0.
                ' The loop also records the smallest x as temp_ref_x, capped at 100000 by its
                ' start value; it becomes the start of the plotted curve.
                For temp_Count = 1 To temp_Anz_Auswahl
                    temp_log_x(temp_Count) = Math.Log10(temp_Daten_GrenzM(temp_Count, 1))
                    temp_y(temp_Count) = temp_Daten_GrenzM(temp_Count, 2)
                    If temp_ref_x > temp_Daten_GrenzM(temp_Count, 1) Then
                        temp_ref_x = temp_Daten_GrenzM(temp_Count, 1)
                    End If
                Next
                ReDim temp_a(3)
                ' Degree 2 fit; as evaluated in the chart routine, y = a(1)·L² + a(2)·L + a(3)
                ' with L = log10(x).
                Reg_Poly(temp_Anz_Auswahl, 2, temp_log_x, temp_y, temp_a)


                ' Both roots of the parabola in L from the quadratic formula; if the discriminant
                ' is negative, Math.Sqrt returns NaN and both limits become NaN.
                temp_temp = ((-temp_a(2) / (2 * temp_a(1))) + (Math.Sqrt((temp_a(2) ^ 2) - (4 * temp_a(1) * temp_a(3))) / (2 * temp_a(1))))
                temp_temp_2 = ((-temp_a(2) / (2 * temp_a(1))) - (Math.Sqrt((temp_a(2) ^ 2) - (4 * temp_a(1) * temp_a(3))) / (2 * temp_a(1))))
                ' The "+" root gives E_min and the "−" root E_max after 10^L; e.g. roots 2 and 4
                ' give 100 and 10000. Which one is larger depends on the sign of a(1).
                temp_Emin_VD = 10 ^ temp_temp
                temp_Emax = 10 ^ temp_temp_2
                For temp_Count = 1 To temp_Anz_Auswahl
                    temp_y_w(temp_Count) = func_poly(2, temp_log_x(temp_Count), temp_a)
                Next
                temp_a(0) = R_quad(temp_y, temp_y_w, temp_Anz_Auswahl)
        End Select

        ' Output grid: column 0 label, column 1 value, column 2 unit; moduli are rounded to whole
        ' numbers, coefficients to 8 places and R² to 3.
        Select Case temp_RegFunktion
            Case 1
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 5
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Value = "E_min"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(1).Value = Math.Round(temp_Emin_VD, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Value = "E_max"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(1).Value = Math.Round(temp_Emax, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Value = "m₁"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(1).Value = Math.Round(temp_a(1), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Value = "m₀"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(1).Value = Math.Round(temp_a(2), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Value = Math.Round(temp_a(0), 3)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray

                ' A fit with R² of 0.7 or less is still shown, but its cell is marked red and
                ' error 311 is reported with the current language index.
                If temp_a(0) <= 0.7 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Style.BackColor = Color.Red
                    E_VA_Error(311, Prog_SPN_index)
                Else
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Style.BackColor = Color.White
                End If

                ' Optional rerun, linear fit only: any grid row (ticked or not) whose x exceeds
                ' the computed E_max and whose columns 1 and 2 are -10 and 10 triggers it.
                If F_VA_main.StB_Check_Tuf_TP.Checked = True Then
                    If temp_ii = 0 Then
                        For temp_Count = 1 To temp_Anz_ges
                            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(3).Value > temp_Emax AndAlso F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(1).Value = -10 AndAlso F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(2).Value = 10 Then
                                temp_ii = 1
                            End If
                        Next
                        If temp_ii = 1 Then
                            MessageBox.Show("Berechnung wurde aufgrund von E>E_max nochmal durchgeführt!")
                            ' Every row with -10 / 10 in columns 1 and 2 is ticked, then the
                            ' selection and fit are redone with the same regression type, without
                            ' showing the dialog again.
                            For temp_Count = 1 To temp_Anz_ges
                                If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(1).Value = -10 AndAlso F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(2).Value = 10 Then
                                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count - 1).Cells(5).Value = True
                                End If
                            Next
                            ' Because temp_ii is now 1, the second pass skips this block, so at
                            ' most one rerun happens.
                            GoTo 1
                        End If
                    End If
                End If

            Case 2
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 6
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Value = "E_min"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(1).Value = Math.Round(temp_Emin_VD, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Value = "E_max"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(1).Value = Math.Round(temp_Emax, 0)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Value = "[N/mm²]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Value = "a(1)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(1).Value = Math.Round(temp_a(1), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Value = "a(2)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(1).Value = Math.Round(temp_a(2), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Value = "a(3)"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(1).Value = Math.Round(temp_a(3), 8)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(0).Value = "R²"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Value = Math.Round(temp_a(0), 3)
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(2).Value = "[-]"
                F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(2).Style.BackColor = Color.LightGray
                ' Same R² threshold and error report as in the linear case, applied to the sixth
                ' row.
                If temp_a(0) <= 0.7 Then
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Style.BackColor = Color.Red
                    E_VA_Error(311, Prog_SPN_index)
                Else
                    F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(5).Cells(1).Style.BackColor = Color.White
                End If
        End Select


        ' Darstellung Regression
        VA_UniAxial_Steifigkeiten_GM_Dia(F_VA_main, temp_RegFunktion, temp_Daten_GrenzM, temp_Anz_Auswahl, temp_y_w, temp_Emax, temp_a, temp_ref_x, temp_Error)

    End Sub

    ''' <summary>
    ''' Draws the ticked points and the fitted curve into VA_AWT_chart_GrenzM. The parameter
    ''' temp_Emin_VD receives temp_ref_x from the caller, the smallest ticked x for the quadratic
    ''' fit and 100000 for the linear one, and is used only as the start of the quadratic curve.
    ''' </summary>
    Public Sub VA_UniAxial_Steifigkeiten_GM_Dia(ByRef F_VA_main As F_VA_main_, ByVal temp_RegFunktion As Integer, ByVal Daten_GrenzM(,) As Double, ByVal temp_Anz_Auswahl As Integer, ByVal y_w() As Double, ByVal Emax As Double, ByVal a() As Double, ByVal temp_Emin_VD As Double, ByRef temp_Error As Integer)

        Dim ref_emax, temp_plotTo As Long
        Dim temp_func_poly, temp_ref As Double
        Dim temp_Count As Integer
        Dim temp_Punkte As Double = 100

        ' All series are removed first, so series indices 0 and 1 below always refer to the two
        ' series added here.
        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()

        ' Prog_SPN_index 1 gives German axis titles, 2 English ones; any other value leaves the
        ' previous titles in place.
        Select Case Prog_SPN_index
            Case 1
                Select Case temp_RegFunktion
                    Case 1
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "abs. E-Modul E [N/mm²]"
                    Case 2
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "log(10)E [N/mm²]"
                End Select

                F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title = "Phasenwinkel [rad]"

            Case 2
                Select Case temp_RegFunktion
                    Case 1
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "abs. modulus E [N/mm²]"
                    Case 2
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "log(10)E [N/mm²]"
                End Select
                F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title = "Phase lag [rad]"
        End Select

        'Darstellung Messpunkte
        F_VA_main.VA_AWT_chart_GrenzM.Series.Add(0)
        ' The measured points are drawn as diamond markers in a bubble series; the custom property
        ' limits the bubble size.
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).BorderWidth = 1
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).Color = Color.Blue
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerSize = 10
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerBorderWidth = 1
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).CustomProperties = "BubbleMaxSize=2"
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).Name = "VD"

        ' The original x values are plotted even for the quadratic fit, which works in log10(x)
        ' internally.
        For temp_Count = 1 To temp_Anz_Auswahl
            F_VA_main.VA_AWT_chart_GrenzM.Series(0).Points.AddXY(Daten_GrenzM(temp_Count, 1), Daten_GrenzM(temp_Count, 2))
        Next

        ' The x axis always starts at 0 and uses 5000 steps between labels.
        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Minimum = 0
        If Double.IsNaN(Emax) OrElse Double.IsInfinity(Emax) Then
            ' An infinite E_max is treated as NaN, so neither the end point nor the curve below
            ' is drawn (a loop up to infinity would never end).
            Emax = Double.NaN
            F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Maximum = Double.NaN
        Else
            ' Upper limit is E_max rounded to the nearest multiple of 5000 plus one more step,
            ' e.g. 12300 → 2.46 → 2 → 15000; Math.Round rounds halves to even, so 12500 → 2.5 → 2
            ' → 15000 as well.
            ref_emax = (Math.Round(Emax / 5000.0, 0) * 5000) + 5000
            F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Maximum = ref_emax
        End If
        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Interval = 5000

        ' Second series holds the regression curve as a red line.
        F_VA_main.VA_AWT_chart_GrenzM.Series.Add(1)
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).Color = Color.Red

        F_VA_main.VA_AWT_chart_GrenzM.Series(1).Name = "Reg"

        Select Case temp_RegFunktion

            Case 1
                ' Linear fit: the fitted values at the measured x are plotted, followed by the
                ' zero crossing at E_max when it is positive.
                For temp_Count = 1 To temp_Anz_Auswahl
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(Daten_GrenzM(temp_Count, 1), y_w(temp_Count))
                Next
                If Emax > 0 Then
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(Emax, 0)
                End If

            Case 2

                ' Quadratic fit: the curve is sampled every 10 units of x from the start value up
                ' to E_max. A NaN E_max fails the loop test, so nothing is drawn; a start above
                ' E_max also gives no points.
                For temp_x As Double = temp_Emin_VD To Emax Step 10
                    If temp_x > Emax Then
                        Exit For
                    End If
                    ' log10(0) is negative infinity, so x = 0 is moved to 1; since the loop
                    ' variable itself changes, the following samples become 11, 21, and so on.
                    If temp_x = 0 Then
                        temp_x = 1
                    End If
                    ' Same polynomial in L = log10(x) as the fit, plotted against plain x, so the
                    ' curve bends on the linear axis.
                    temp_func_poly = a(1) * Math.Log10(temp_x) ^ 2 + a(2) * Math.Log10(temp_x) + a(3)

                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(temp_x, temp_func_poly)
                Next

        End Select

        ' Switches the tab control to its second page, where the chart is placed.
        F_VA_main.TabControl_SZSV_GrenzM.SelectTab(1)

    End Sub



    ''' <summary>
    ''' Packs both grids into one Object array and passes it to VA_AWG_GM_speichern together with
    ''' VA_AWG_config(0, 0).
    ''' </summary>
    Public Sub VA_UniAxial_Steifigkeiten_GM_speichern(ByRef F_VA_main As F_VA_main_)

        Dim temp_AWG(6, 6), temp_Para(6, 6) As Object
        Dim temp_Count_1, temp_Count_2 As Integer

        ' If either grid has no rows, no data is copied and the initial 7×7 array of Nothing is
        ' still passed on.
        If F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount <> 0 Then
            If F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount <> 0 Then
                temp_Count_1 = F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount
                temp_Count_2 = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount
                ' The array gets as many rows as the longer grid, plus row 0 as a header.
                If temp_Count_1 >= temp_Count_2 Then
                    ReDim temp_AWG(temp_Count_1, 6)
                Else
                    ReDim temp_AWG(temp_Count_2, 6)
                End If
                ' Header row: (0,0) is the number of data rows and (0,1) the number of parameter
                ' rows, needed to read the two blocks back apart.
                temp_AWG(0, 0) = temp_Count_1
                temp_AWG(0, 1) = temp_Count_2

                ' Data rows go to rows 1..n, grid columns 0..4 into array columns 1..5.
                For temp_Count_3 = 1 To temp_Count_1
                    temp_AWG(temp_Count_3, 1) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count_3 - 1).Cells(0).Value 'PR
                    temp_AWG(temp_Count_3, 2) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count_3 - 1).Cells(1).Value 'lgg_vor
                    temp_AWG(temp_Count_3, 3) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count_3 - 1).Cells(2).Value 'lgg_n
                    temp_AWG(temp_Count_3, 4) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count_3 - 1).Cells(3).Value 'E-Mod
                    temp_AWG(temp_Count_3, 5) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count_3 - 1).Cells(4).Value 'P_winkel
                    ' The tick in column 5 is stored as 1 or 0 in array column 6.
                    If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_Count_3 - 1).Cells(5).Value = True Then
                        temp_AWG(temp_Count_3, 6) = 1
                    Else
                        temp_AWG(temp_Count_3, 6) = 0
                    End If
                Next

                ' Fit values (column 1 of the parameter grid) share the same rows in array column
                ' 0, e.g. for the linear fit rows 1..5 hold E_min, E_max, m₁, m₀ and R².
                For temp_Count_3 = 1 To temp_Count_2
                    temp_AWG(temp_Count_3, 0) = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(temp_Count_3 - 1).Cells(1).Value
                Next
            End If
        End If

        VA_AWG_GM_speichern(VA_AWG_config(0, 0), temp_AWG)

    End Sub

End Module
