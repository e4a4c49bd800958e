' Fills the three plot charts and their parameter grids on F_VA_main from the module's measurement
' arrays, and temp_index chooses the source. Index 1 clears the result grid and chart, then takes
' the block of VA_MWD_Rohdaten rows whose column 2 lies in the VA_MWD_Para(3) to (4) window. It
' draws column 4 of that block, plus columns 15 to 17 and 6 to 8 as the VA_PM_config row named in
' VA_PM_config(0, 3) allows, each against column 1. Index 2 draws every row of VA_MWD_Daten,
' columns 4, 7 and 6 against column 1. Axis limits come from the plotted values rounded outward,
' and any other index changes nothing.
Imports System.Math
Imports AD_0

Partial Module VA_UniAxial_Steif_main

    ''' <summary>
    ''' In both data arrays, row 0, column 0 holds the number of data rows, which start at index 1,
    ''' and column 1 is the X value shared by every chart.
    ''' </summary>
    Public Sub VA_UniAxial_Steifigkeiten_DIA_MWD(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)

        Dim TMP_x As Integer
        ' Index 1 holds the lower limit and index 2 the upper limit, while element 0 is unused.
        ' TMP_Raster uses the same layout for Y limits.
        Dim TMP_max(2) As Double
        Dim TMP_n(2) As Long
        Dim TMP_Raster(2) As Double

        If temp_index = 1 Then
            ' Clears column 1 of the first 25 rows of the result grid, so that grid needs at least
            ' 25 rows or the Rows indexer throws.
            For TMP_x = 1 To 25
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(TMP_x - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If

        If temp_index = 1 Then
            Dim TMP_anz_IWA As Integer
            Dim TMP_n1 As Long
            Dim TMP_n2 As Long
            Dim TMP_temp As Long
            Dim TMP_PM_Zeile As Integer       '-> Zeile der Probenzuordnung Datanbank

            ' Column 3 of config row 0 gives the VA_PM_config row whose columns 5 and 7 decide
            ' below how many extra curves Chart2 and Chart3 get.
            TMP_PM_Zeile = VA_PM_config(0, 3)

            ' The lower limit starts at 1000 and the upper at 0, so the X minimum is never above
            ' 1000 and the X maximum never below 0. With no matching row, TMP_n1 stays 0 and below
            ' TMP_n2 becomes -1 and the limits scale themselves.
            TMP_max(1) = 1000 : TMP_max(2) = 0
            TMP_n1 = 0 : TMP_n2 = 0

            For TMP_x = 1 To VA_MWD_Rohdaten(0, 0)

                ' Storing column 2 in a Long converts it to a whole number before the window test.
                ' With a window of 20 to 30, a value of 30.4 becomes 30 and is kept.
                TMP_temp = VA_MWD_Rohdaten(TMP_x, 2)

                If TMP_temp >= VA_MWD_Para(3) And TMP_temp <= VA_MWD_Para(4) Then

                    ' Only the first and last matching rows are recorded. The plots below take
                    ' every row from TMP_n1 to TMP_n2, so rows between them are drawn even when
                    ' their own column 2 fell outside the window, while the X limits come only
                    ' from matching rows.
                    If TMP_n1 = 0 Then TMP_n1 = TMP_x
                    TMP_n2 = TMP_x

                    If TMP_max(2) < VA_MWD_Rohdaten(TMP_x, 1) Then
                        ' Rounds the new maximum to one decimal and adds 0.1 of headroom: 12.34
                        ' gives Round(123.4) = 123, plus 1, divided by 10, so 12.4.
                        TMP_max(2) = (Round(VA_MWD_Rohdaten(TMP_x, 1) * 10) + 1) / 10
                    End If
                    If TMP_max(1) > VA_MWD_Rohdaten(TMP_x, 1) Then
                        ' Same rounding with 0.1 of margin below, so 12.34 gives a minimum of
                        ' 12.2.
                        TMP_max(1) = (Round(VA_MWD_Rohdaten(TMP_x, 1) * 10) - 1) / 10
                    End If
                End If
            Next
            ' All three statements after Then belong to the single-line If. TMP_n2 = -1 makes
            ' every TMP_n1 To TMP_n2 loop below run zero times, so no points are added.
            If TMP_n1 = 0 Then TMP_n2 = -1 : TMP_max(1) = Double.NaN : TMP_max(2) = Double.NaN

            ' Seven rows: six labelled a(1) to a(6) and a last one for R², each with an emptied
            ' value cell. The grids for Chart2 and Chart3 get the same layout.
            F_VA_main.DataGrid_RegPara_1.RowCount = 7

            For TMP_x = 1 To 6

                F_VA_main.DataGrid_RegPara_1.Rows(TMP_x - 1).Cells(0).Value = "a(" & TMP_x & ")"
                F_VA_main.DataGrid_RegPara_1.Rows(TMP_x - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.DataGrid_RegPara_1.Rows(TMP_x - 1).Cells(1).Value = Nothing

            Next

            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(1).Value = Nothing

            F_VA_main.Chart1.Series.Clear()
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()

            ' Only values 1 and 2 rename the series, and any other value keeps the name given by
            ' Series.Add.
            Select Case Prog_SPN_index

                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"

            End Select

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = TMP_max(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = TMP_max(2)

            For TMP_x = TMP_n1 To TMP_n2
                ' X is column 1 and Y is column 4 of each row in the block.
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Rohdaten(TMP_x, 1), VA_MWD_Rohdaten(TMP_x, 4))
            Next

            F_VA_main.DataGrid_RegPara_2.RowCount = 7

            For TMP_x = 1 To 6

                F_VA_main.DataGrid_RegPara_2.Rows(TMP_x - 1).Cells(0).Value = "a(" & TMP_x & ")"
                F_VA_main.DataGrid_RegPara_2.Rows(TMP_x - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows(TMP_x - 1).Cells(1).Value = Nothing

            Next
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = Nothing

            F_VA_main.Chart2.Series.Clear()

            ' Chart2 and Chart3 reuse the X limits of Chart1, so all three charts line up on the
            ' same X range.
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = TMP_max(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = TMP_max(2)

            TMP_anz_IWA = 0
            ' Column 5 of the config row selects the curve count: 2 or 4 give two curves, 3 or 5
            ' give three, and anything else gives none, leaving Chart2 without series.
            If VA_PM_config(TMP_PM_Zeile, 5) = 2 Or VA_PM_config(TMP_PM_Zeile, 5) = 4 Then TMP_anz_IWA = 2
            If VA_PM_config(TMP_PM_Zeile, 5) = 3 Or VA_PM_config(TMP_PM_Zeile, 5) = 5 Then TMP_anz_IWA = 3

            If TMP_anz_IWA > 0 Then

                ' Starting at 1000 and -1000 lets the data pull the Y limits anywhere inside that
                ' span. Limits are rounded outward to 0.001, so 0.01234 gives a maximum of 0.013
                ' and a minimum of 0.011.
                TMP_Raster(1) = 1000 : TMP_Raster(2) = -1000

                For TMP_x = TMP_n1 To TMP_n2
                    ' Only the columns that will be plotted, 15 and 16 or 15 to 17, enter the Y
                    ' range.
                    If TMP_anz_IWA = 2 Then
                        For TMP_y As Integer = 15 To 16
                            If TMP_Raster(2) < VA_MWD_Rohdaten(TMP_x, TMP_y) Then TMP_Raster(2) = (Round(VA_MWD_Rohdaten(TMP_x, TMP_y) * 1000) + 1) / 1000
                            If TMP_Raster(1) > VA_MWD_Rohdaten(TMP_x, TMP_y) Then TMP_Raster(1) = (Round(VA_MWD_Rohdaten(TMP_x, TMP_y) * 1000) - 1) / 1000
                        Next
                    End If

                    If TMP_anz_IWA = 3 Then
                        For TMP_y As Integer = 15 To 17
                            If TMP_Raster(2) < VA_MWD_Rohdaten(TMP_x, TMP_y) Then TMP_Raster(2) = (Round(VA_MWD_Rohdaten(TMP_x, TMP_y) * 1000) + 1) / 1000
                            If TMP_Raster(1) > VA_MWD_Rohdaten(TMP_x, TMP_y) Then TMP_Raster(1) = (Round(VA_MWD_Rohdaten(TMP_x, TMP_y) * 1000) - 1) / 1000
                        Next
                    End If
                Next

                For TMP_x = 1 To TMP_anz_IWA
                    F_VA_main.Chart2.Series.Add(TMP_x - 1)
                    F_VA_main.Chart2.Series(TMP_x - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart2.Series(TMP_x - 1).BorderWidth = 2
                    F_VA_main.Chart2.Series(TMP_x - 1).Points.Clear()

                    Select Case Prog_SPN_index

                        Case 1
                            F_VA_main.Chart2.Series(TMP_x - 1).Name = "IWA_" & TMP_x
                        Case 2
                            F_VA_main.Chart2.Series(TMP_x - 1).Name = "IDTV_" & TMP_x
                    End Select

                    For TMP_z As Long = TMP_n1 To TMP_n2
                        ' Series k reads column 14 + k, so the curves come from columns 15, 16 and
                        ' 17.
                        F_VA_main.Chart2.Series(TMP_x - 1).Points.AddXY(VA_MWD_Rohdaten(TMP_z, 1), VA_MWD_Rohdaten(TMP_z, 14 + TMP_x))
                    Next
                Next

                ' Without matching rows the start values 1000 and -1000 would remain as limits, so
                ' NaN replaces them here.
                If TMP_n1 = 0 Then TMP_Raster(1) = Double.NaN : TMP_Raster(2) = Double.NaN
                F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = TMP_Raster(1)
                F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = TMP_Raster(2)

            End If

            F_VA_main.DataGrid_RegPara_3.RowCount = 7

            For TMP_x = 1 To 6

                F_VA_main.DataGrid_RegPara_3.Rows(TMP_x - 1).Cells(0).Value = "a(" & TMP_x & ")"
                F_VA_main.DataGrid_RegPara_3.Rows(TMP_x - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
                F_VA_main.DataGrid_RegPara_3.Rows(TMP_x - 1).Cells(1).Value = Nothing

            Next
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(1).Value = Nothing

            F_VA_main.Chart3.Series.Clear()

            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = TMP_max(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = TMP_max(2)

            ' Only a value of 3 in column 7 of the config row gives Chart3 its three curves.
            ' Otherwise Chart3 stays empty and its Y limits are not touched.
            If VA_PM_config(TMP_PM_Zeile, 7) = 3 Then

                ' Unlike Chart2, the maximum starts at 0, so the Y range always reaches up to at
                ' least 0: data that is all negative, such as -0.5, still gets a maximum of 0.
                TMP_Raster(1) = 1000 : TMP_Raster(2) = 0

                For TMP_x = TMP_n1 To TMP_n2
                    For TMP_y As Integer = 6 To 8
                        If TMP_Raster(2) < VA_MWD_Rohdaten(TMP_x, TMP_y) Then TMP_Raster(2) = (Round(VA_MWD_Rohdaten(TMP_x, TMP_y) * 1000) + 1) / 1000
                        If TMP_Raster(1) > VA_MWD_Rohdaten(TMP_x, TMP_y) Then TMP_Raster(1) = (Round(VA_MWD_Rohdaten(TMP_x, TMP_y) * 1000) - 1) / 1000
                    Next
                Next

                If TMP_n1 = 0 Then TMP_Raster(1) = Double.NaN : TMP_Raster(2) = Double.NaN
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = TMP_Raster(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = TMP_Raster(2)

                For TMP_x = 1 To 3
                    F_VA_main.Chart3.Series.Add(TMP_x - 1)
                    F_VA_main.Chart3.Series(TMP_x - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart3.Series(TMP_x - 1).BorderWidth = 2
                    F_VA_main.Chart3.Series(TMP_x - 1).Points.Clear()

                    Select Case Prog_SPN_index

                        Case 1
                            F_VA_main.Chart3.Series(TMP_x - 1).Name = "IWA_" & TMP_x
                        Case 2
                            F_VA_main.Chart3.Series(TMP_x - 1).Name = "IDTV_" & TMP_x
                    End Select

                    For TMP_z As Long = TMP_n1 To TMP_n2
                        ' Series k reads column 5 + k, that is columns 6, 7 and 8, the same
                        ' columns that set the limits above.
                        F_VA_main.Chart3.Series(TMP_x - 1).Points.AddXY(VA_MWD_Rohdaten(TMP_z, 1), VA_MWD_Rohdaten(TMP_z, 5 + TMP_x))
                    Next
                Next
            End If
        End If

        ' Index 2 plots every row of VA_MWD_Daten without the column 2 window, with a single
        ' series per chart.
        If temp_index = 2 Then

            ' X limits use the same 0.1 outward rounding as index 1, taken over all rows.
            TMP_max(1) = 1000 : TMP_max(2) = 0

            For TMP_x = 1 To VA_MWD_Daten(0, 0)
                If TMP_max(2) < VA_MWD_Daten(TMP_x, 1) Then
                    TMP_max(2) = (Round(VA_MWD_Daten(TMP_x, 1) * 10) + 1) / 10
                End If

                If TMP_max(1) > VA_MWD_Daten(TMP_x, 1) Then
                    TMP_max(1) = (Round(VA_MWD_Daten(TMP_x, 1) * 10) - 1) / 10
                End If
            Next

            F_VA_main.Chart1.Series.Clear()
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()

            ' Same naming rule as in index 1: only values 1 and 2 rename the series.
            Select Case Prog_SPN_index

                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select

            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = TMP_max(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = TMP_max(2)

            For TMP_x = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(TMP_x, 1), VA_MWD_Daten(TMP_x, 4))
            Next

            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.Series.Add(0)     ' Serie 0 -> s(v)
            F_VA_main.Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart2.Series(0).BorderWidth = 2
            F_VA_main.Chart2.Series(0).Points.Clear()

            F_VA_main.Chart2.Series(0).Name = "s(v)"

            ' Y limits for Chart2 come from column 7, the column plotted as s(v), with 0.001
            ' outward rounding.
            TMP_Raster(1) = 1000 : TMP_Raster(2) = -1000

            For TMP_x = 1 To VA_MWD_Daten(0, 0)           ' Ermittlung der max Minima/Maxima der zu plottenden Werte

                If TMP_Raster(2) < VA_MWD_Daten(TMP_x, 7) Then
                    TMP_Raster(2) = (Round(VA_MWD_Daten(TMP_x, 7) * 1000) + 1) / 1000
                End If

                If TMP_Raster(1) > VA_MWD_Daten(TMP_x, 7) Then
                    TMP_Raster(1) = (Round(VA_MWD_Daten(TMP_x, 7) * 1000) - 1) / 1000
                End If
            Next

            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = TMP_Raster(1)
            F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = TMP_Raster(2)

            ' Chart2 and Chart3 share the X limits computed from column 1 at the start of this
            ' branch.
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = TMP_max(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = TMP_max(2)

            For TMP_y As Double = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten(TMP_y, 1), VA_MWD_Daten(TMP_y, 7))
            Next

            F_VA_main.Chart3.Series.Clear()
            F_VA_main.Chart3.Series.Add(0)
            F_VA_main.Chart3.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart3.Series(0).BorderWidth = 2
            F_VA_main.Chart3.Series(0).Points.Clear()

            F_VA_main.Chart3.Series(0).Name = "s(h)"

            ' Chart3 uses column 6 both for its limits and as the s(h) curve. Its Y range starts
            ' from 1000 and -1000 like Chart2 here, not from 1000 and 0 as in index 1.
            TMP_Raster(1) = 1000 : TMP_Raster(2) = -1000

            For TMP_x = 1 To VA_MWD_Daten(0, 0)           ' Ermittlung der max Minima/Maxima der zu plottenden Werte

                If TMP_Raster(2) < VA_MWD_Daten(TMP_x, 6) Then
                    TMP_Raster(2) = (Round(VA_MWD_Daten(TMP_x, 6) * 1000) + 1) / 1000
                End If

                If TMP_Raster(1) > VA_MWD_Daten(TMP_x, 6) Then
                    TMP_Raster(1) = (Round(VA_MWD_Daten(TMP_x, 6) * 1000) - 1) / 1000
                End If
            Next

            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = TMP_Raster(1)
            F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = TMP_Raster(2)

            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = TMP_max(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = TMP_max(2)

            For TMP_y As Double = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten(TMP_y, 1), VA_MWD_Daten(TMP_y, 6))
            Next

        End If

    End Sub
End Module
