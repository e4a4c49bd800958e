' Fits regression curves to measured data, plots them, and lists result rows for selection. The
' first routine gets parameters from a dialog. It then fits up to three y-columns of VA_MWD_Daten
' against column 1 through SELMEVO_Reg_sin and stores seven coefficients per curve in rows 1, 3
' and 4 of VA_Reg_Koeff. The chart routine reads rows 4 and 1 of that table back, so the fit must
' run first. The third routine does not use the fit: it lists entries of VA_AWG_ZF_Erg in a grid
' and preselects rows according to filter options on the form.
Imports SELRABEX0.Mod_5
Imports SELRABEX0.Mod_1
Imports SELRABEX0.Mod_12
Imports SELRABEX1.Glob1
Imports SELRABEX1.F_Grafik_alle_
Imports SELRABEX0.Mod_0
Imports SELRABEX0.Func_Dia
Imports SELRABEX0.Func_2
Imports SELRABEX0.Mod_3
Imports SELRABEX0.Mod_4
Imports SELRABEX0.Mod_7
Imports SELRABEX1.Func_3

Partial Module VA_SZSV_Steif_main

    ''' <summary>
    ''' Sets temp_Error to 1 when the dialog is not confirmed; otherwise temp_Error is handed on to
    ''' each fit.
    ''' </summary>
    Public Sub VA_SZSV_Reg_Steifigkeiten(ByRef temp_Error As Integer)

        Dim F_VA_RegPara_ As New F_VA_RegPara_
        ' The point count is stored in VA_MWD_Daten(0, 0) and data rows start at 1, so index 0 of
        ' hx and hy stays unused.
        Dim hx(VA_MWD_Daten(0, 0)), hy(VA_MWD_Daten(0, 0)) As Double
        Dim Reg_Index_von, Reg_Index_bis As Integer
        Dim Reg_Koeff_alt(7) As Double
        Dim i As Integer
        Dim j As Double

        ' ReDim clears every coefficient, so a curve whose flag is not set keeps all zeros instead
        ' of values from an earlier run.
        ReDim VA_Reg_Koeff(4, 7)
        ' Only the value 1 after the dialog lets the routine continue; resetting it first keeps a
        ' 1 left from an earlier call from counting as confirmation.
        Prog_Abfrage = 0
        F_VA_RegPara_.ShowDialog()
        F_VA_RegPara_.Dispose()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If


        ' In each row of VA_Reg_Para, column 1 is the enable flag and columns 2 and 3 give the
        ' first and last index of the fitted range; row 1 fits column 4 of the measured data.
        If VA_Reg_Para(1, 1) = 1 Then
            For j = 1 To VA_MWD_Daten(0, 0)
                hx(j) = VA_MWD_Daten(j, 1)
                hy(j) = VA_MWD_Daten(j, 4)
            Next
            Reg_Index_von = VA_Reg_Para(1, 2)
            Reg_Index_bis = VA_Reg_Para(1, 3)
            ' The array is shared by all three fits, so it is zeroed before each one to keep the
            ' previous curve's results out of the next call.
            For i = 1 To 7
                Reg_Koeff_alt(i) = 0
            Next

            SELMEVO_Reg_sin(hx, hy, Reg_Index_von, Reg_Index_bis,
                          VA_MWD_Para(1), Reg_Koeff_alt, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(1, i) = Reg_Koeff_alt(i)
            Next

        End If

        ' Row 4 follows the same steps with y taken from column 6.
        If VA_Reg_Para(4, 1) = 1 Then
            For j = 1 To VA_MWD_Daten(0, 0)
                hx(j) = VA_MWD_Daten(j, 1)
                hy(j) = VA_MWD_Daten(j, 6)
            Next
            Reg_Index_von = VA_Reg_Para(4, 2)
            Reg_Index_bis = VA_Reg_Para(4, 3)
            For i = 1 To 7
                Reg_Koeff_alt(i) = 0
            Next

            SELMEVO_Reg_sin(hx, hy, Reg_Index_von, Reg_Index_bis,
                          VA_MWD_Para(1), Reg_Koeff_alt, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(4, i) = Reg_Koeff_alt(i)
            Next

        End If

        ' Row 3 takes y from column 7.
        If VA_Reg_Para(3, 1) = 1 Then
            For j = 1 To VA_MWD_Daten(0, 0)
                hx(j) = VA_MWD_Daten(j, 1)
                hy(j) = VA_MWD_Daten(j, 7)
            Next
            Reg_Index_von = VA_Reg_Para(3, 2)
            Reg_Index_bis = VA_Reg_Para(3, 3)
            For i = 1 To 7
                Reg_Koeff_alt(i) = 0
            Next

            SELMEVO_Reg_sin(hx, hy, Reg_Index_von, Reg_Index_bis,
                          VA_MWD_Para(1), Reg_Koeff_alt, temp_Error)

            For i = 1 To 7
                VA_Reg_Koeff(3, i) = Reg_Koeff_alt(i)
            Next

        End If

    End Sub

    ''' <summary>
    ''' Draws two fitted curves over the measured x values: s(h) from coefficient row 4 on the
    ''' primary y axis, and F from row 1 on the secondary y axis.
    ''' </summary>
    Public Sub VA_SZSV_Steifigkeiten_DIA_Erg(ByRef F_VA_main As F_VA_main_)

        Dim VA_kurve_koeff(6), yWert As Double
        Dim VA_Reg_Index_bis As Integer
        Dim xWert(2), yBereich(2) As Double
        Dim i As Double

        With F_VA_main

            .VA_AWT_chart_Erg.Series.Clear()
            .VA_AWT_chart_Erg.Series.Add(0)
            .VA_AWT_chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            .VA_AWT_chart_Erg.Series(0).BorderWidth = 2
            .VA_AWT_chart_Erg.Series(0).Color = Color.Blue
            .VA_AWT_chart_Erg.Series(0).Name = "s(h)"
            .VA_AWT_chart_Erg.Series(0).YAxisType = DataVisualization.Charting.AxisType.Primary
            .VA_AWT_chart_Erg.Series(0).XAxisType = DataVisualization.Charting.AxisType.Primary

            ' Only coefficients 1 to 3 are passed to func_cos, together with VA_MWD_Para(1), the
            ' same parameter the fit received.
            ReDim VA_kurve_koeff(3)
            VA_kurve_koeff(1) = VA_Reg_Koeff(4, 1)
            VA_kurve_koeff(2) = VA_Reg_Koeff(4, 2)
            VA_kurve_koeff(3) = VA_Reg_Koeff(4, 3)
            xWert(2) = 0
            ' The start values 10000 and -10000 are replaced by the first plotted y, so the bounds
            ' end up as the actual minimum and maximum.
            yBereich(1) = 10000
            yBereich(2) = -10000

            ' Plotting stops at the first point whose column 2 exceeds the first point's column 2
            ' by more than 1, so the first point is always drawn.
            VA_Reg_Index_bis = VA_MWD_Daten(1, 2)

            For i = 1 To VA_MWD_Daten(0, 0)

                yWert = func_cos(VA_MWD_Daten(i, 1), VA_kurve_koeff, VA_MWD_Para(1))

                If VA_MWD_Daten(i, 2) > VA_Reg_Index_bis + 1 Then
                    Exit For
                End If

                .VA_AWT_chart_Erg.Series(0).Points.AddXY(VA_MWD_Daten(i, 1), yWert)
                xWert(2) = VA_MWD_Daten(i, 1)

                If yBereich(1) > yWert Then
                    yBereich(1) = yWert
                End If

                If yBereich(2) < yWert Then
                    yBereich(2) = yWert
                End If

            Next

            ' Bounds are rounded to three decimals and widened by 0.001. For example, a minimum of
            ' 0.12345 gives (123 - 1) / 1000 = 0.122, and a maximum of 0.4567 gives (457 + 1) /
            ' 1000 = 0.458.
            yBereich(1) = (Math.Round(yBereich(1) * 1000) - 1) / 1000
            yBereich(2) = (Math.Round(yBereich(2) * 1000) + 1) / 1000
            .VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = yBereich(1)
            .VA_AWT_chart_Erg.ChartAreas(0).AxisY.Maximum = yBereich(2)
            .VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0

            ' The x axis ends 0.001 past the last plotted x of the first curve; for example, 2.5
            ' gives (2500 + 1) / 1000 = 2.501.
            xWert(2) = (Math.Round(xWert(2) * 1000) + 1) / 1000
            .VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = xWert(2)

            .VA_AWT_chart_Erg.Series.Add(1)
            .VA_AWT_chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            .VA_AWT_chart_Erg.Series(1).BorderWidth = 2
            .VA_AWT_chart_Erg.Series(1).Color = Color.Red
            .VA_AWT_chart_Erg.Series(1).Name = "F"
            .VA_AWT_chart_Erg.Series(1).YAxisType = DataVisualization.Charting.AxisType.Secondary
            .VA_AWT_chart_Erg.Series(1).XAxisType = DataVisualization.Charting.AxisType.Primary

            ' The second curve uses coefficient row 1 and the same stop rule as the first.
            ReDim VA_kurve_koeff(3)
            VA_kurve_koeff(1) = VA_Reg_Koeff(1, 1)
            VA_kurve_koeff(2) = VA_Reg_Koeff(1, 2)
            VA_kurve_koeff(3) = VA_Reg_Koeff(1, 3)
            yBereich(1) = 10000
            yBereich(2) = -10000

            VA_Reg_Index_bis = VA_MWD_Daten(1, 2)

            For i = 1 To VA_MWD_Daten(0, 0)

                yWert = func_cos(VA_MWD_Daten(i, 1), VA_kurve_koeff, VA_MWD_Para(1))

                If VA_MWD_Daten(i, 2) > VA_Reg_Index_bis + 1 Then
                    Exit For
                End If

                .VA_AWT_chart_Erg.Series(1).Points.AddXY(VA_MWD_Daten(i, 1), yWert)

                If yBereich(1) > yWert Then
                    yBereich(1) = yWert
                End If

                If yBereich(2) < yWert Then
                    yBereich(2) = yWert
                End If

                xWert(2) = VA_MWD_Daten(i, 1)

            Next

            ' Secondary axis bounds are rounded to thousands with a margin of 1000: a minimum of
            ' 2345 gives (2 - 1) * 1000 = 1000, and a maximum of 7800 gives (8 + 1) * 1000 = 9000.
            ' Math.Round rounds halves to even, so 2500 becomes 2 here.
            yBereich(1) = (Math.Round(yBereich(1) / 1000) - 1) * 1000
            yBereich(2) = (Math.Round(yBereich(2) / 1000) + 1) * 1000
            .VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Maximum = yBereich(2)
            .VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Minimum = yBereich(1)

        End With

    End Sub

    ''' <summary>
    ''' Needs more than three entries in VA_AWG_ZF_Erg(0, 1); otherwise it sets temp_Error to 1 and
    ''' leaves the form unchanged.
    ''' </summary>
    Public Sub VA_SZSV_GM_Daten(ByRef F_VA_main As F_VA_main_,
                                ByRef temp_Error As Integer)

        Dim t_max, dt, Phasenwinkel, T_P, rad As Double
        Dim i_cut As Object
        Dim j_fach As Integer

        If VA_AWG_ZF_Erg(0, 1) <= 3 Then
            temp_Error = 1
            Exit Sub
        End If

        With F_VA_main

            ' Emptying the grid first lets the loop grow it one row at a time, using j_fach - 1 as
            ' the zero-based row index.
            .VA_AWT_DataGrid_GrenzM.RowCount = 0

            j_fach = 0
            For i_cut = 1 To VA_AWG_ZF_Erg(0, 1)

                ' Entry i_cut sits in table row i_cut + 2. Column 2 is dt and column 3 is T_P, and
                ' the filters below test both.
                dt = VA_AWG_ZF_Erg(i_cut + 2, 2)
                T_P = VA_AWG_ZF_Erg(i_cut + 2, 3)

                If .StB_Check_Phasenwinkel.Checked = True Then
                    ' Dividing by 1 / T_P multiplies by T_P. For example, text 500 and T_P 0.1
                    ' give rad = 2π · 0.5 · 0.1 ≈ 0.314, which is subtracted from column 22 before
                    ' rounding to three places.
                    Phasenwinkel = Str2Val(.StB_TextBox_Phasenwinkel.Text) / 1000
                    rad = 2 * Math.PI * Phasenwinkel / (1 / T_P)
                Else
                    rad = 0
                End If

                j_fach = j_fach + 1
                .VA_AWT_DataGrid_GrenzM.RowCount = j_fach
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i_cut, 1)
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(0).ReadOnly = True
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i_cut, 2)
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(1).ReadOnly = True
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i_cut, 3)
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(2).ReadOnly = True
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + i_cut, 19)
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(3).ReadOnly = True
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(4).Value = Math.Round(VA_AWG_ZF_Erg(2 + i_cut, 22) - rad, 3)
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(4).ReadOnly = True
                ' Every row starts selected, and only this cell stays editable. The filters below
                ' can only clear the mark, so a row failing any rule ends unselected.
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(5).Value = True
                .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(5).ReadOnly = False

                If .StB_Check_Tuf_TP.Checked = True Then
                    ' Drops dt outside -10 to 20. The next rules also drop dt = -10 with T_P of at
                    ' least 10, dt = 10 with T_P exactly 0.1 or 0.3, and dt = 20 with T_P below
                    ' 10.
                    If dt < -10 Or dt > 20 Then
                        .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(5).Value = False
                    End If

                    If dt = -10 AndAlso T_P >= 10 Then
                        .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(5).Value = False
                    End If

                    If dt = 10 AndAlso (T_P = 0.1 Or T_P = 0.3) Then
                        .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(5).Value = False
                    End If

                    If dt = 20 AndAlso T_P < 10 Then
                        .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(5).Value = False
                    End If
                End If

                If .StB_Check_Tmax.Checked = True Then
                    ' Rows whose dt is greater than the entered maximum are cleared; a dt equal to
                    ' it stays selected.
                    t_max = Str2Val(.StB_TextBox_Tmax.Text)
                    If dt > t_max Then
                        .VA_AWT_DataGrid_GrenzM.Rows(j_fach - 1).Cells(5).Value = False
                    End If
                End If

            Next

            ' Clears the chart and the parameter grid so that nothing from an earlier selection
            ' remains, then shows the first tab.
            .VA_AWT_chart_GrenzM.Series.Clear()
            .VA_AWT_DataGrid_GrenzM_Para.RowCount = 0

            .TabControl_SZSV_GrenzM.SelectTab(0)

        End With

    End Sub

End Module
