' Fills the main form's three online charts and three regression-parameter grids from the
' measurement tables, in one of two modes chosen by temp_index. With temp_index 1 it empties the
' result grid and result chart, lays out the three grids with the labels a(1) to a(6) and R² and
' an empty value column, and plots the raw rows whose column 2 lies in the range VA_MWD_Para(3) to
' VA_MWD_Para(4). In that mode Chart2 and Chart3 get two curves each only when the configuration
' row picked by VA_PM_config(0, 3) holds 2 or 4 in column 7 or column 5. With temp_index 2 it
' plots every row of VA_MWD_Daten, one curve per chart, and leaves the grids alone. Both tables
' keep their row count in element (0, 0) and their rows from index 1, and column 1 is the x value
' in every chart; any other temp_index changes nothing.
Imports System.Math
Imports System.Windows.Forms.Control
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_5
Partial Module VA_SZSV_Steif_main


    '***********************************************************************************************************
    'Routine zur Bestimmung der Steifigkeiten ...
    '***********************************************************************************************************
    Public Sub VA_SZSV_Steifigkeiten_DIA_MWD(temp_index As Integer, ByRef F_VA_main As F_VA_main_)

        Dim i As Integer
        ' Only elements 1 (axis minimum) and 2 (axis maximum) of the position arrays are used.
        Dim x_Pos(2) As Double
        Dim a_Index(2) As Long
        Dim y_Pos(2) As Double

        ' Empties the value column of the 22 result-grid rows and removes every result-chart
        ' series, so nothing from an earlier evaluation stays on screen next to the new raw-data
        ' plot.
        If temp_index = 1 Then
            'Clear datagrids
            For i = 1 To 22
                F_VA_main.VA_AWT_DataGrid_Erg.Rows(i - 1).Cells(1).Value = Nothing
            Next
            'max. Anzahl an Serien im Chart löschen ...
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If

        ' lng_Block_Count is read once here and drives both configuration checks further down, for
        ' Chart2 (column 7) and Chart3 (column 5).
        If temp_index = 1 Then
            Dim lng_Start_Index As Long
            Dim lng_Ende_Index As Long
            Dim lng_temp_index As Long
            Dim lng_Block_Count As Integer
            ' Row 0, column 3 of the configuration table holds the index of the configuration row
            ' that is checked below.
            lng_Block_Count = VA_PM_config(0, 3)
            'x-Achse
            x_Pos(1) = 100000
            ' The start values make the first matching row replace both bounds, since any x lies
            ' below 100000. The upper bound starts at 0, so it cannot end below 0 even if every x
            ' is negative.
            x_Pos(2) = 0
            '**************************************************************
            'Berechnung x-Werte bzw. Ptraffic-position
            lng_Start_Index = 0
            lng_Ende_Index = 0
            ' VA_MWD_Rohdaten(0, 0) holds the row count. In each row, column 1 is the x value and
            ' column 2 is the value tested against the range.
            For i = 1 To VA_MWD_Rohdaten(0, 0)
                lng_temp_index = VA_MWD_Rohdaten(i, 2)
                ' Both range ends are inclusive: a row whose column 2 equals VA_MWD_Para(3) or
                ' VA_MWD_Para(4) counts as inside.
                If lng_temp_index >= VA_MWD_Para(3) And lng_temp_index <= VA_MWD_Para(4) Then
                    ' Start is the first row inside the range and end is the last. Every plot loop
                    ' below runs from start to end, so rows between them are drawn even if their
                    ' column 2 lies outside the range. If no row matches, start stays 0 and end is
                    ' set to -1 below.
                    If lng_Start_Index = 0 Then lng_Start_Index = i
                    lng_Ende_Index = i
                    'Zwischenwerte merken
                    If x_Pos(2) < VA_MWD_Rohdaten(i, 1) Then x_Pos(2) = ((Round(VA_MWD_Rohdaten(i, 1) * 10) + 1) / 10)
                    If x_Pos(1) > VA_MWD_Rohdaten(i, 1) Then x_Pos(1) = ((Round(VA_MWD_Rohdaten(i, 1) * 10) - 1) / 10)
                End If
            Next
            If lng_Start_Index = 0 Then
                ' No row lies in the range: nothing is plotted and the axes scale automatically.
                lng_Ende_Index = -1
                x_Pos(1) = Double.NaN
                x_Pos(2) = Double.NaN
            End If

            '*******************************************************************
            'Template für Grid-1 (Tabelle)
            '*******************************************************************
            F_VA_main.DataGrid_RegPara_1.RowCount = 7
            ' Seven rows: the grey labels a(1) to a(6) in column 0 of rows 0 to 5, then R² in row
            ' 6, with column 1 emptied in each row.
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(0).Value = "a(" & CStr(i) & ")"
                F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_1.Rows(i - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_1.Rows(6).Cells(1).Value = Nothing

            '*********************************************************************************
            'Online-Chart
            '*********************************************************************************
            F_VA_main.Chart1.Series.Clear()
            ' Series.Clear leaves the collection empty, so the series added here is Series(0). Its
            ' name starts as the text of 0 and is replaced below only when Prog_SPN_index is 1 or
            ' 2.
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            'vorhandene Punkte löschen
            F_VA_main.Chart1.Series(0).Points.Clear()
            'Name der Serie
            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select
            'x-Achse
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = x_Pos(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = x_Pos(2)
            ' Plots column 4 over column 1 for every row from the first to the last in-range row.
            For i = lng_Start_Index To lng_Ende_Index
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Rohdaten(i, 1), VA_MWD_Rohdaten(i, 4))
            Next

            '*********************************************************************************
            'Template für Grid-2 (Tabelle)
            '*******************************************************************
            F_VA_main.DataGrid_RegPara_2.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(0).Value = "a(" & CStr(i) & ")"
                F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows(i - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows(6).Cells(1).Value = Nothing
            '*********************************************************************************
            'Online-Chart
            '*********************************************************************************
            F_VA_main.Chart2.Series.Clear()
            'x-Achse
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = x_Pos(1)
            ' Chart2 gets its x limits even when the configuration check below fails; in that case
            ' it keeps no series at all.
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = x_Pos(2)
            '*********************************************************************************
            'Auswerteroutine bis 8-Meter ohne Achsabstand
            If VA_PM_config(lng_Block_Count, 7) = 2 Or VA_PM_config(lng_Block_Count, 7) = 4 Then
                'y-Achse
                y_Pos(1) = 1000
                ' y bounds are padded in steps of 0.001. A value of 0.0123 gives Round(12.3) = 12,
                ' so the maximum becomes 0.013 and the minimum 0.011. Columns 6 and 7 feed the
                ' same bounds, so both curves share one axis, and the maximum starting at 0 never
                ' ends below 0.
                y_Pos(2) = 0
                'Achsbandbreite bestimmen

                For i = lng_Start_Index To lng_Ende_Index
                    For Index As Integer = 6 To 7
                        'Zwischenwerte merken
                        If y_Pos(2) < VA_MWD_Rohdaten(i, Index) Then y_Pos(2) = ((Round(VA_MWD_Rohdaten(i, Index) * 1000) + 1) / 1000)
                        If y_Pos(1) > VA_MWD_Rohdaten(i, Index) Then y_Pos(1) = ((Round(VA_MWD_Rohdaten(i, Index) * 1000) - 1) / 1000)
                    Next
                Next
                ' Without matching rows the loops leave the start values 1000 and 0, which are
                ' swapped for NaN like the x bounds.
                If lng_Start_Index = 0 Then y_Pos(1) = Double.NaN : y_Pos(2) = Double.NaN
                F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = y_Pos(1)
                F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = y_Pos(2)
                '******************************************************************
                For i = 1 To 2
                    ' Series i - 1 plots column 5 + i, so series 0 shows column 6 and series 1
                    ' shows column 7, the same columns that set the y range. The names become
                    ' IWA_1/IWA_2 or IDTV_1/IDTV_2, depending on Prog_SPN_index.
                    F_VA_main.Chart2.Series.Add(i - 1)
                    F_VA_main.Chart2.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart2.Series(i - 1).BorderWidth = 2
                    'vorhandene Punkte löschen
                    F_VA_main.Chart2.Series(i - 1).Points.Clear()
                    'Name der Serie
                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart2.Series(i - 1).Name = "IWA_" & CStr(i)
                        Case 2
                            F_VA_main.Chart2.Series(i - 1).Name = "IDTV_" & CStr(i)
                    End Select
                    ' lng_temp_index is reused as the row counter here; its value from the range
                    ' search is no longer needed.
                    For lng_temp_index = lng_Start_Index To lng_Ende_Index
                        F_VA_main.Chart2.Series(i - 1).Points.AddXY(VA_MWD_Rohdaten(lng_temp_index, 1), VA_MWD_Rohdaten(lng_temp_index, 5 + i))
                    Next
                Next
            End If
            '*********************************************************************************
            ' Weg
            '*********************************************************************************
            'Template für Grid-3 (Tabelle)
            '*******************************************************************

            F_VA_main.DataGrid_RegPara_3.RowCount = 7
            ' Same seven-row layout as grid 1.
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(0).Value = "a(" & CStr(i) & ")"
                F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_3.Rows(i - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_3.Rows(6).Cells(1).Value = Nothing
            '*********************************************************************************
            'Online-Chart
            '*********************************************************************************
            F_VA_main.Chart3.Series.Clear()
            'x-Achse
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = x_Pos(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = x_Pos(2)
            '*********************************************************************************
            'Weg - Auswerteroutine bis 8-Meter ohne Achsabstand
            If VA_PM_config(lng_Block_Count, 5) = 2 Or VA_PM_config(lng_Block_Count, 5) = 4 Then
                'y-Achse
                y_Pos(1) = 1000
                ' Unlike Chart2, the maximum starts at -1000, so data in columns 15 and 16 that is
                ' all negative still gives a negative upper bound. Padding uses the same 0.001
                ' step.
                y_Pos(2) = -1000

                For i = lng_Start_Index To lng_Ende_Index
                    For Zaehler As Integer = 15 To 16
                        'Zwischenwerte merken
                        If y_Pos(2) < VA_MWD_Rohdaten(i, Zaehler) Then y_Pos(2) = ((Round(VA_MWD_Rohdaten(i, Zaehler) * 1000) + 1) / 1000)
                        If y_Pos(1) > VA_MWD_Rohdaten(i, Zaehler) Then y_Pos(1) = ((Round(VA_MWD_Rohdaten(i, Zaehler) * 1000) - 1) / 1000)
                    Next
                Next

                '******************************************************************
                For i = 1 To 2
                    F_VA_main.Chart3.Series.Add(i - 1)
                    F_VA_main.Chart3.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.Chart3.Series(i - 1).BorderWidth = 2
                    'vorhandene Punkte löschen
                    F_VA_main.Chart3.Series(i - 1).Points.Clear()
                    'Name der Serie
                    Select Case Prog_SPN_index
                        Case 1
                            F_VA_main.Chart3.Series(i - 1).Name = "IWA_" & CStr(i)
                        Case 2
                            F_VA_main.Chart3.Series(i - 1).Name = "IDTV_" & CStr(i)
                    End Select
                    For lng_temp_index = lng_Start_Index To lng_Ende_Index
                        ' Series 0 plots column 15 and series 1 plots column 16 over column 1.
                        F_VA_main.Chart3.Series(i - 1).Points.AddXY(VA_MWD_Rohdaten(lng_temp_index, 1), VA_MWD_Rohdaten(lng_temp_index, 14 + i))
                    Next
                Next
                'y-Achse
                If lng_Start_Index = 0 Then y_Pos(1) = Double.NaN : y_Pos(2) = Double.NaN
                ' Here the y limits are applied after the points are added. With no matching rows,
                ' the start values 1000 and -1000 are first replaced by NaN.
                F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = y_Pos(1)
                F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = y_Pos(2)
            End If
        End If

        '####################################################################################################################################################################
        '####################################################################################################################################################################
        If temp_index = 2 Then
            ' Mode 2 plots the whole of VA_MWD_Daten. It applies no range filter, does no grid
            ' setup and does not check VA_PM_config; each chart ends with exactly one series.
            Dim dbl_Zaehler As Double
            ' The x minimum starts at 1000 in this mode, with the same 0.1-step padding as in mode
            ' 1, taken over every row.
            x_Pos(1) = 1000
            x_Pos(2) = 0
            'x-Werte bzw. Ptraffic-position auf Daten in der Register-Para-Tasche
            For i = 1 To VA_MWD_Daten(0, 0)
                If x_Pos(2) < VA_MWD_Daten(i, 1) Then x_Pos(2) = ((Round(VA_MWD_Daten(i, 1) * 10) + 1) / 10)
                If x_Pos(1) > VA_MWD_Daten(i, 1) Then x_Pos(1) = ((Round(VA_MWD_Daten(i, 1) * 10) - 1) / 10)
            Next
            '*********************************************************************************
            ' Kraft
            '*********************************************************************************
            'Chart1: Kraftverlauf
            '*********************************************************************************
            'Online-Chart
            '*********************************************************************************
            F_VA_main.Chart1.Series.Clear()
            ' As in mode 1, Chart1 shows column 4 over column 1, here for every row of
            ' VA_MWD_Daten.
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            'vorhandene Punkte löschen
            F_VA_main.Chart1.Series(0).Points.Clear()
            'Name der Serie
            Select Case Prog_SPN_index
                Case 1
                    F_VA_main.Chart1.Series(0).Name = "Kraft"
                Case 2
                    F_VA_main.Chart1.Series(0).Name = "Load"
            End Select
            'x-Achse
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = x_Pos(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = x_Pos(2)
            For i = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(i, 1), VA_MWD_Daten(i, 4))
            Next

            '*********************************************************************************
            ' Stauchung
            '*********************************************************************************
            'Chart2: Stauchung

            '*********************************************************************************
            'Online-Chart
            '*********************************************************************************
            F_VA_main.Chart2.Series.Clear()
            ' Chart2 shows column 6 as a single series named s(h). Its y range is padded in 0.001
            ' steps from start values 1000 and -1000, so data that is all negative keeps a
            ' negative upper bound.
            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart2.Series(0).BorderWidth = 2
            'vorhandene Punkte löschen
            F_VA_main.Chart2.Series(0).Points.Clear()
            'Name der Serie
            F_VA_main.Chart2.Series(0).Name = "s(h)"
            'y-Achse
            y_Pos(1) = 1000
            y_Pos(2) = -1000

            For i = 1 To VA_MWD_Daten(0, 0)
                If y_Pos(2) < VA_MWD_Daten(i, 6) Then y_Pos(2) = ((Round(VA_MWD_Daten(i, 6) * 1000) + 1) / 1000)
                If y_Pos(1) > VA_MWD_Daten(i, 6) Then y_Pos(1) = ((Round(VA_MWD_Daten(i, 6) * 1000) - 1) / 1000)
            Next
            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = y_Pos(1)
            F_VA_main.Chart2.ChartAreas(0).AxisY.Maximum = y_Pos(2)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = x_Pos(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = x_Pos(2)
            ' dbl_Zaehler is a Double used as the row index; it only takes whole values, which
            ' convert directly to the array index.
            For dbl_Zaehler = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten(dbl_Zaehler, 1), VA_MWD_Daten(dbl_Zaehler, 6))
            Next
            '*********************************************************************************

            '*********************************************************************************
            ' Versatz
            '*********************************************************************************
            'Online-Chart
            '*********************************************************************************
            F_VA_main.Chart3.Series.Clear()
            ' Chart3 repeats the Chart2 steps for column 7, as the single series s(v).
            F_VA_main.Chart3.Series.Add(0)
            F_VA_main.Chart3.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart3.Series(0).BorderWidth = 2
            'vorhandene Punkte löschen
            F_VA_main.Chart3.Series(0).Points.Clear()
            'Name der Serie
            F_VA_main.Chart3.Series(0).Name = "s(v)"
            'y-Achse
            y_Pos(1) = 1000
            y_Pos(2) = -1000

            For i = 1 To VA_MWD_Daten(0, 0)
                If y_Pos(2) < VA_MWD_Daten(i, 7) Then y_Pos(2) = ((Round(VA_MWD_Daten(i, 7) * 1000) + 1) / 1000)
                If y_Pos(1) > VA_MWD_Daten(i, 7) Then y_Pos(1) = ((Round(VA_MWD_Daten(i, 7) * 1000) - 1) / 1000)
            Next
            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = y_Pos(1)
            F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = y_Pos(2)
            ' As for Chart2 in this mode, both axes of Chart3 are set before the points are added.
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = x_Pos(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = x_Pos(2)
            For dbl_Zaehler = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten(dbl_Zaehler, 1), VA_MWD_Daten(dbl_Zaehler, 7))
            Next
            '*********************************************************************************
        End If
        '########################################################################################################################################################################################################
        '########################################################################################################################################################################################################
    End Sub


End Module
