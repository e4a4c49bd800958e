' Fits a regression through the user-ticked pairs of modulus E and phase angle in
' VA_AWT_DataGrid_GrenzM. It derives the E_min/E_max limits where the fit crosses zero phase, then
' shows the results as a table and a chart. VA_SZSV_GM_bestimmen asks for the regression type,
' copies the ticked rows into 1-based arrays, and fits either a straight line or a parabola in
' log10(E). It then fills VA_AWT_DataGrid_GrenzM_Para and hands the data to VA_SZSV_GM_Dia for
' plotting. VA_SZSV_GM_speichern runs independently of the calculation: it packs both grids into
' one object array for VA_AWG_GM_speichern. State shared with other code travels through globals
' such as Prog_Abfrage, Prog_SPN_index, VA_Reg_GM_HK and VA_AWG_config.
Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_5
Imports AD_1.Func_3
Imports AD_DatVerw
Imports AD_DatVerw.SELMEVO_DatV
Imports AD_Error.E_VA
Imports AD_Grafik
Imports AD_MatLib1

Partial Module VA_SZSV_Steif_main
    ''' <summary>
    ''' VA SZSV: Grenzmoment und Phasengrenzlinie
    ''' </summary>
    Sub VA_SZSV_GM_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)


        Dim F_VA_GM_RegPara As New F_VA_GM_RegPara_
        ' Declared before the nach_oben label, so the GoTo re-run keeps its value of 1; this
        ' limits the resonant-overload recomputation to a single repeat per call.
        Dim Test_check_resonante_Ueberlast As Integer = 0


        '##############################################################################################################
        'Auswahl der Regressionsfunktion - Grenzmoment und Phasengrenzlinie bestimmen

        Prog_Abfrage = 0 'zurücksetzen
        ' Prog_Abfrage is reset just before this, so only a value of 1 left after the modal dialog
        ' closes counts as confirmation; any other value ends the routine with temp_Error = 1.
        Call F_VA_GM_RegPara.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            F_VA_GM_RegPara.Dispose()
            Exit Sub
        End If

        ' Combo index 0 becomes type 1 (linear) and index 1 becomes type 2 (quadratic in log10 E);
        ' any other type skips the fit entirely and only prints a debug line before the chart
        ' call.
        Dim temp_RegFunktion As Integer = F_VA_GM_RegPara.VA_combo_GM.SelectedIndex + 1

        VA_Reg_GM_HK(1) = temp_RegFunktion
        F_VA_GM_RegPara.Close()

        'Abfrage der Daten aus Datatable (+ für Regression: X_werte, Y_werte exak selektieren)
nach_oben:

        ' Jump target of the re-run below: every counter and array from here on is re-created on
        ' each pass, so rows ticked in the meantime are included in the new fit.
        Dim temp_DataGrid_Anz_Zeilen As Integer = F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount
        Dim temp_Anz_Auswahl As Integer = 0

        ' The first pass only counts ticked rows (column 5) to size the arrays; a fit needs at
        ' least three points, otherwise the routine stops with temp_Error = 1.
        For temp_lauf = 1 To temp_DataGrid_Anz_Zeilen
            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(5).Value = True Then
                temp_Anz_Auswahl = temp_Anz_Auswahl + 1
            End If
        Next

        If temp_Anz_Auswahl < 3 Then
            temp_Error = 1
            Exit Sub
        End If

        ' Used 1-based: row 0 and column 0 stay unused; column 1 takes the modulus from grid
        ' column 3 and column 2 the phase angle from grid column 4.
        Dim Daten_GrenzM(temp_Anz_Auswahl, 2) As Double
        temp_Anz_Auswahl = 0

        For temp_lauf = 1 To temp_DataGrid_Anz_Zeilen 'Messdaten für die Regression bereitstellen (x_werte und y_werte), inkl. Datenabfrage Datagrid
            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(5).Value = True Then
                temp_Anz_Auswahl = temp_Anz_Auswahl + 1
                Daten_GrenzM(temp_Anz_Auswahl, 1) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(3).Value
                Daten_GrenzM(temp_Anz_Auswahl, 2) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(4).Value
            End If
        Next

        'Für Regressionsfunktion
        Dim x_werte(temp_Anz_Auswahl) As Double
        Dim y_werte(temp_Anz_Auswahl) As Double
        Dim y_w(temp_Anz_Auswahl) As Double 'für Auswertung
        ' Redimensioned per fit type; index 0 is later overwritten with R², and indexes 1 upward
        ' hold the Reg_Poly coefficients, highest power first as the code below reads them.
        Dim super_a(1) As Double 'Variable für Parabelkoeffizienten der Regressionsfunktion
        Dim Anz_Koef As Integer

        'Temp Parameter VA_Reg_GM_HK
        Dim temp_Emin_VD As Double
        Dim temp_Emax_VD As Double

        Dim temp_Emin_LOG As Double
        Dim temp_Emax_LOG As Double

        Dim temp_EModul_min As Double

        'Regressionsrechnung durchführen
        Select Case temp_RegFunktion

            Case 1 'typ linear
                For temp_lauf = 1 To temp_Anz_Auswahl
                    x_werte(temp_lauf) = Daten_GrenzM(temp_lauf, 1)
                    y_werte(temp_lauf) = Daten_GrenzM(temp_lauf, 2)
                Next

                Anz_Koef = 2
                ReDim super_a(Anz_Koef)

                ' Degree-1 fit y = a(1)*E + a(2) on the raw modulus values.
                Call Reg_Poly(temp_Anz_Auswahl, 1, x_werte, y_werte, super_a) 'Regressionsfunktion

                ' E_min is fixed at 0 for the linear fit; E_max is the zero crossing of the line,
                ' e.g. a(1) = -0.0001 and a(2) = 2 give E_max = 20000. A slope of 0 yields an
                ' infinite or NaN E_max, which VA_SZSV_GM_Dia treats as NaN.
                temp_Emin_VD = 0
                temp_Emax_VD = -super_a(2) / super_a(1) ' da theorisch sollte die Kurve bis nach Null durchgehen, das Maximum des VD beschreiben, Funktion y=0 einfauch y-Wert

                'R²-berechnen
                For temp_lauf = 1 To temp_Anz_Auswahl
                    y_w(temp_lauf) = func_poly(1, x_werte(temp_lauf), super_a)
                Next
                ' R² compares the measured phase angles with the fitted ones in y_w; y_w is passed
                ' on so the chart can draw the linear regression line through the same points.
                super_a(0) = R_quad(y_werte, y_w, temp_Anz_Auswahl)

            Case 2 'typ log
                ' Starting at 100000 means the tracked minimum modulus never exceeds 100000; it
                ' becomes the left end of the plotted log curve.
                temp_EModul_min = 100000
                For temp_lauf = 1 To temp_Anz_Auswahl
                    ' Log10 needs positive moduli: zero gives negative infinity and negatives give
                    ' NaN, and these then flow into the fit.
                    x_werte(temp_lauf) = Log10(Daten_GrenzM(temp_lauf, 1))
                    y_werte(temp_lauf) = Daten_GrenzM(temp_lauf, 2)
                    If temp_EModul_min > Daten_GrenzM(temp_lauf, 1) Then
                        temp_EModul_min = Daten_GrenzM(temp_lauf, 1)
                    End If
                Next

                Anz_Koef = 3
                ReDim super_a(Anz_Koef)

                Call Reg_Poly(temp_Anz_Auswahl, 2, x_werte, y_werte, super_a) 'Regressionsfunktion
                ' Both limits are the roots of a(1)*x² + a(2)*x + a(3) = 0 in x = log10(E).
                ' Example: a = (-1, 8, -15) gives 4 + 2/(-2) = 3 for E_min and 4 - 2/(-2) = 5 for
                ' E_max, i.e. E = 1000 and 100000. A negative discriminant makes both NaN through
                ' Sqrt.
                temp_Emin_LOG = ((-super_a(2)) / (2 * super_a(1))) + (Sqrt(super_a(2) ^ 2 - (4 * super_a(1) * super_a(3))) / (2 * super_a(1)))
                temp_Emax_LOG = ((-super_a(2)) / (2 * super_a(1))) - (Sqrt(super_a(2) ^ 2 - (4 * super_a(1) * super_a(3))) / (2 * super_a(1)))

                'Physik. Variable bestimmen
                temp_Emin_VD = 10 ^ temp_Emin_LOG
                temp_Emax_VD = 10 ^ temp_Emax_LOG

                'R²-berechnen
                For temp_lauf = 1 To temp_Anz_Auswahl
                    y_w(temp_lauf) = func_poly(2, x_werte(temp_lauf), super_a)
                Next
                super_a(0) = R_quad(y_werte, y_w, temp_Anz_Auswahl)
        End Select

        ' The parameter grid ends up with 5 rows after a linear fit and 6 after a log fit;
        ' VA_SZSV_GM_speichern saves whichever row count is present.
        Select Case temp_RegFunktion
            Case 1 'Linear

                With F_VA_main.VA_AWT_DataGrid_GrenzM_Para
                    .RowCount = 5
                    .Rows(0).Cells(0).Value = "E_min"
                    .Rows(0).Cells(0).Style.BackColor = Color.LightGray
                    ' Limits are rounded to whole N/mm², coefficients to 8 decimals and R² to 3
                    ' decimals for display only; the unrounded values go to the chart.
                    .Rows(0).Cells(1).Value = Round(temp_Emin_VD, 0)
                    .Rows(0).Cells(2).Value = "[N/mm²]"
                    .Rows(0).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(1).Cells(0).Value = "E_max"
                    .Rows(1).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(1).Cells(1).Value = Round(temp_Emax_VD, 0)
                    .Rows(1).Cells(2).Value = "[N/mm²]"
                    .Rows(1).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(2).Cells(0).Value = "m₁"
                    .Rows(2).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(2).Cells(1).Value = Round(super_a(1), 8)
                    .Rows(2).Cells(2).Value = "[-]"
                    .Rows(2).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(3).Cells(0).Value = "m₀"
                    .Rows(3).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(3).Cells(1).Value = Round(super_a(2), 8)
                    .Rows(3).Cells(2).Value = "[-]"
                    .Rows(3).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(4).Cells(0).Value = "R²"
                    .Rows(4).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(4).Cells(1).Value = Round(super_a(0), 3)
                    .Rows(4).Cells(2).Value = "[-]"
                    .Rows(4).Cells(2).Style.BackColor = Color.LightGray

                    ' An R² of 0.7 or lower marks the cell red and raises message 311 via
                    ' E_VA_Error with the current language index, but the run continues and the
                    ' chart is still drawn.
                    If super_a(0) <= 0.7 Then
                        .Rows(4).Cells(1).Style.BackColor = Color.Red
                        Call E_VA_Error(311, Prog_SPN_index)
                    Else
                        .Rows(4).Cells(1).Style.BackColor = Color.White
                    End If


                    ' Resonant-overload check, done only for the linear fit with StB_Check_Tuf_TP
                    ' ticked and only once per call.
                    If F_VA_main.StB_Check_Tuf_TP.Checked = True AndAlso Test_check_resonante_Ueberlast = 0 Then 'für konstante Vorspannung

                        For temp_lauf = 1 To temp_DataGrid_Anz_Zeilen
                            ' A row counts when its modulus lies above the computed E_max and its
                            ' columns 1 and 2 hold -10 and 10, whether or not it was ticked.
                            If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(3).Value > temp_Emax_VD AndAlso
                                F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(1).Value = -10 AndAlso
                                F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(2).Value = 10 Then

                                Test_check_resonante_Ueberlast = 1
                            End If
                        Next

                        If Test_check_resonante_Ueberlast = 1 Then
                            MessageBox.Show("Berechnung wurde aufgrund von E>E_max nochmal durchgeführt!")

                            ' Every row with -10 and 10 in columns 1 and 2 is ticked, then control
                            ' jumps back to nach_oben to rebuild the arrays and refit; the
                            ' regression type chosen in the dialog is kept and the dialog is not
                            ' shown again.
                            For temp_lauf = 1 To temp_DataGrid_Anz_Zeilen
                                If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(1).Value = -10 AndAlso
                                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(2).Value = 10 Then

                                    F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(5).Value = True
                                End If
                            Next

                            GoTo nach_oben
                        End If

                    End If

                End With

            Case 2 'log

                With F_VA_main.VA_AWT_DataGrid_GrenzM_Para
                    .RowCount = 6
                    .Rows(0).Cells(0).Value = "E_min"
                    .Rows(0).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(0).Cells(1).Value = Round(temp_Emin_VD, 0)
                    .Rows(0).Cells(2).Value = "[N/mm²]"
                    .Rows(0).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(1).Cells(0).Value = "E_max"
                    .Rows(1).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(1).Cells(1).Value = Round(temp_Emax_VD, 0)
                    .Rows(1).Cells(2).Value = "[N/mm²]"
                    .Rows(1).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(2).Cells(0).Value = "a(1)"
                    .Rows(2).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(2).Cells(1).Value = Round(super_a(1), 8)
                    .Rows(2).Cells(2).Value = "[-]"
                    .Rows(2).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(3).Cells(0).Value = "a(2)"
                    .Rows(3).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(3).Cells(1).Value = Round(super_a(2), 8)
                    .Rows(3).Cells(2).Value = "[-]"
                    .Rows(3).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(4).Cells(0).Value = "a(3)"
                    .Rows(4).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(4).Cells(1).Value = Round(super_a(3), 8)
                    .Rows(4).Cells(2).Value = "[-]"
                    .Rows(4).Cells(2).Style.BackColor = Color.LightGray

                    .Rows(5).Cells(0).Value = "R²"
                    .Rows(5).Cells(0).Style.BackColor = Color.LightGray
                    .Rows(5).Cells(1).Value = Round(super_a(0), 3)
                    .Rows(5).Cells(2).Value = "[-]"
                    .Rows(5).Cells(2).Style.BackColor = Color.LightGray

                    If super_a(0) <= 0.7 Then
                        .Rows(5).Cells(1).Style.BackColor = Color.Red
                        Call E_VA_Error(311, Prog_SPN_index)
                    Else
                        .Rows(5).Cells(1).Style.BackColor = Color.White
                    End If

                End With

            Case Else
                ' Only reached for a type other than 1 or 2; no coefficients exist then, so the
                ' chart call below draws just the measured points.
                Debug.Print("nicht berücksichtigt")

        End Select

        '---------------------------------------------------------------------------------------------------------------
        'Erstellung der Graphiken
        Call VA_SZSV_GM_Dia(F_VA_main, temp_RegFunktion, Daten_GrenzM, temp_Anz_Auswahl, y_w, temp_Emax_VD, super_a, temp_EModul_min, temp_Error)

    End Sub

    ''' <summary>
    ''' VA SZSV: Grenzmoment und Phasengrenzlinie - Diagrammerzeugung
    ''' </summary>
    Sub VA_SZSV_GM_Dia(ByRef F_VA_main As F_VA_main_, ByVal temp_RegFunktion As Integer, ByVal Daten_GrenzM(,) As Double, ByVal temp_Anz_Auswahl As Integer, ByVal y_w() As Double, ByVal Emax As Double, ByVal a() As Double, ByVal temp_Emin_VD As Double, ByRef temp_Error As Integer)

        '---------------------------------------------------------------------------------------------------------------
        'Erstellung der Graphiken
        F_VA_main.VA_AWT_chart_GrenzM.Series.Clear()
        Dim temp_VD_Diagramm_Emax_gerundet As Long
        Dim temp_y_Reg As Double

        '##############################################################################################################
        'Grafik Anzeige: x- und y-Achsenbeschriftung

        Select Case Prog_SPN_index 'SPN_index Liste siehe global Variable
            ' Only language indexes 1 and 2 set axis titles; any other index leaves the titles
            ' from the previous drawing in place.
            Case 1 'Deutsch

                Select Case temp_RegFunktion
                    Case 1 'linear
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "abs. E-Modul E [N/mm²]"
                    Case 2 'Log
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "log(10)E [N/mm²]"
                End Select
                F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title = "Phasenwinkel [rad]"

            Case 2 'Englisch

                Select Case temp_RegFunktion
                    Case 1 'linear
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "abs. modulus E [N/mm²]"
                    Case 2 'Log
                        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title = "log(10)E [N/mm²]"
                End Select
                F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title = "Phase lag [rad]"

        End Select


        '##############################################################################################################
        'Grafik Anzeige IST-Datenpunkte und Regfunktion
        F_VA_main.VA_AWT_chart_GrenzM.Series.Add(0)
        ' Series 0 shows the selected measurement points with the raw modulus on x, for both fit
        ' types.
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).BorderWidth = 1
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).Color = Color.Blue
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerSize = 10
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).MarkerBorderWidth = 1
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).CustomProperties = "BubbleMaxSize=2"
        F_VA_main.VA_AWT_chart_GrenzM.Series(0).Name = "VD"

        'Daten hinzufügen
        For temp_lauf = 1 To temp_Anz_Auswahl
            F_VA_main.VA_AWT_chart_GrenzM.Series(0).Points.AddXY(Daten_GrenzM(temp_lauf, 1), Daten_GrenzM(temp_lauf, 2))
        Next

        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Minimum = 0
        If Double.IsNaN(Emax) OrElse Double.IsInfinity(Emax) Then
            ' An infinite E_max is treated as NaN, so neither the end point nor the curve below
            ' is drawn (a loop up to infinity would never end).
            Emax = Double.NaN
            F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Maximum = Double.NaN
        Else
            ' Example: E_max = 23400 gives Round(4.68) = 5, so 25000 + 5000 = 30000. Math.Round
            ' rounds halves to even, so 12500 gives Round(2.5) = 2 and a maximum of 15000.
            temp_VD_Diagramm_Emax_gerundet = (Round(Emax / 5000, 0) * 5000) + 5000
            F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Maximum = temp_VD_Diagramm_Emax_gerundet
        End If
        ' The grid interval matches the 5000 step used to round the axis maximum.
        F_VA_main.VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Interval = 5000

        '##############################################################################################################
        'Grafik Anzeige RegFunktion
        F_VA_main.VA_AWT_chart_GrenzM.Series.Add(1)
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).BorderWidth = 2
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).Color = Color.Red
        F_VA_main.VA_AWT_chart_GrenzM.Series(1).Name = "Reg"

        Select Case temp_RegFunktion
            Case 1

                ' Draws segments through the fitted values at each measured modulus in selection
                ' order, then appends the zero crossing (E_max, 0) when it is positive; a NaN
                ' E_max fails the > 0 test and adds nothing.
                For temp_lauf = 1 To temp_Anz_Auswahl
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(Daten_GrenzM(temp_lauf, 1), y_w(temp_lauf))
                Next

                If Emax > 0 Then
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(Emax, 0)
                End If

            Case 2

                ' Samples the parabola in steps of 10 N/mm² from the smallest selected modulus up
                ' to E_max, e.g. 1000 to 100000 yields 9901 points.
                For temp_x_Reg As Double = temp_Emin_VD To Emax Step 10
                    If temp_x_Reg > Emax Then 'Umwandlung in die Regfunktion
                        Exit For
                    ElseIf temp_x_Reg = 0 Then
                        temp_x_Reg = 1 'damit log(temp_x_Reg) nicht unendlich wird
                    End If

                    ' Evaluates the fitted polynomial in log10(E) but plots it against raw E, on
                    ' the same x axis as the measured points.
                    temp_y_Reg = a(1) * Log10(temp_x_Reg) ^ 2 + a(2) * Log10(temp_x_Reg) + a(3)
                    F_VA_main.VA_AWT_chart_GrenzM.Series(1).Points.AddXY(temp_x_Reg, temp_y_Reg)
                Next

        End Select

        ' Switches the tab control to its second page so the chart is visible after the
        ' calculation.
        F_VA_main.TabControl_SZSV_GrenzM.SelectTab(1)

    End Sub

    ''' <summary>
    ''' VA SZSV: Grenzmoment und Phasengrenzlinie - Ergebnisse in das Dateisystem speichern
    ''' </summary>
    Sub VA_SZSV_GM_speichern(ByRef F_VA_main As F_VA_main_)

        '--------------------------------------------------------------------------------------------------
        'Daten sichern

        Dim temp_data(6, 6) As Object

        ' With either grid empty, the default 7 by 7 array of Nothing values is passed on
        ' unchanged.
        If F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount = 0 OrElse
            F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount = 0 Then
            'Nix machen - Daten löschen
        Else
            Dim temp_DataGrid_Anz_Zeilen As Integer = F_VA_main.VA_AWT_DataGrid_GrenzM.RowCount
            Dim temp_DataGrid_Para_Anz_Zeilen As Integer = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.RowCount

            ' The array gets as many rows as the longer grid, plus header row 0; e.g. 8 data rows
            ' and 6 parameter rows give bounds (8, 6).
            If temp_DataGrid_Anz_Zeilen >= temp_DataGrid_Para_Anz_Zeilen Then
                ReDim temp_data(temp_DataGrid_Anz_Zeilen, 6)
            Else
                ReDim temp_data(temp_DataGrid_Para_Anz_Zeilen, 6)
            End If

            ' Row 0, columns 0 and 1, carry the row counts of the two grids; the rest of the
            ' layout depends on them.
            temp_data(0, 0) = temp_DataGrid_Anz_Zeilen
            temp_data(0, 1) = temp_DataGrid_Para_Anz_Zeilen

            ' Data rows go to columns 1 to 5 (grid columns 0 to 4), with the selection tick stored
            ' as 1 or 0 in column 6.
            For temp_lauf = 1 To temp_DataGrid_Anz_Zeilen
                temp_data(temp_lauf, 1) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(0).Value
                temp_data(temp_lauf, 2) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(1).Value
                temp_data(temp_lauf, 3) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(2).Value
                temp_data(temp_lauf, 4) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(3).Value
                temp_data(temp_lauf, 5) = F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(4).Value
                If F_VA_main.VA_AWT_DataGrid_GrenzM.Rows(temp_lauf - 1).Cells(5).Value = True Then 'Auswahldaten
                    temp_data(temp_lauf, 6) = 1
                Else
                    temp_data(temp_lauf, 6) = 0
                End If
            Next
            ' Column 0 of rows 1 onward takes only the value column of the parameter grid, so
            ' names and units are not saved and the row order (E_min, E_max, coefficients, R²)
            ' identifies each value.
            For temp_lauf = 1 To temp_DataGrid_Para_Anz_Zeilen
                temp_data(temp_lauf, 0) = F_VA_main.VA_AWT_DataGrid_GrenzM_Para.Rows(temp_lauf - 1).Cells(1).Value
            Next
        End If

        ' The destination comes from the global VA_AWG_config(0, 0); how the array is written is
        ' decided by VA_AWG_GM_speichern.
        Call VA_AWG_GM_speichern(VA_AWG_config(0, 0), temp_data)

    End Sub

End Module
