' Shows two temperature-gradient parameter charts with German or English captions, chosen by the
' shared Prog_SPN_index (1 German, 2 English). Load fills the curve selector with twelve ncT
' entries plus an "all" entry and then selects that last entry. The selection change draws the
' chosen curves from Func_T_ncT and the shared Para_ncT_TG parameter set over depths 0 to 35.
' Clicking either chart copies its series, points and axis settings into two arrays and passes
' them to AD_Chart_darstellen for display.
Imports AD_0
Imports AD_1

Public Class F_KuV_Para_TG_

    ''' <summary>
    ''' Prog_SPN_index must be 1 or 2. The combo box is filled only in those two branches, and index
    ''' 12 must exist when it is selected at the end.
    ''' </summary>
    Private Sub F_KuV_Para_TG__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Parameter zur Berechnung der Temperaturgradiente"
                Label_Para_RDO09.Text = "Parameter zur Berechnung der Temperaturgradiente:"
                Label_Para_RDO092.Text = "(Logarithmusfunktion)"
                Chart_Temp_RDO09.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
                Chart_Temp_RDO09.ChartAreas(0).AxisY.Title = "Tiefe s [cm]"
                Label_Para_ncT.Text = "Parameter zur Berechnung der Temperaturgradiente:"
                Label_Para_ncT_2.Text = "(Polynom 5.Grades)"
                Label_Ausw_ncT.Text = "Auswahl:"
                ' Clearing first means a repeated Load does not duplicate entries. Indices 0 to 11
                ' become ncT_1 to ncT_12, and index 12 becomes the "all" entry.
                Combo_ncT.Items.Clear()
                For i As Integer = 1 To 12
                    Combo_ncT.Items.Add("ncT_" & i)
                Next
                Combo_ncT.Items.Add("alle ncT's")
                Chart_Temp_ncT.ChartAreas(0).AxisX.Title = "ΔT [°C]"
                Chart_Temp_ncT.ChartAreas(0).AxisY.Title = "Tiefe s [cm]"
            Case 2
                Me.Text = "Parameters for calculation of temperature gradient"
                Label_Para_RDO09.Text = "Parameters for calculation of temperature gradient:"
                Label_Para_RDO092.Text = "(Logarithm function)"
                Chart_Temp_RDO09.ChartAreas(0).AxisX.Title = "Temperature T [°C]"
                Chart_Temp_RDO09.ChartAreas(0).AxisY.Title = "Depth s [cm]"
                Chart_Temp_RDO09.ChartAreas(0).AxisX.Title = "Temperature T [°C]"
                Chart_Temp_RDO09.ChartAreas(0).AxisY.Title = "Depth s [cm]"
                Label_Para_ncT.Text = "Parameters for calculation of temperature gradient:"
                Label_Para_ncT_2.Text = "(Polynom 5th degree)"
                Label_Ausw_ncT.Text = "Selection:"
                Combo_ncT.Items.Clear()
                For i As Integer = 1 To 12
                    Combo_ncT.Items.Add("ncT_" & i)
                Next
                Combo_ncT.Items.Add("all ncT's")
                Chart_Temp_ncT.ChartAreas(0).AxisX.Title = "ΔT [°C]"
                Chart_Temp_ncT.ChartAreas(0).AxisY.Title = "Depth s [cm]"
        End Select

        ' Setting the index raises SelectedIndexChanged, so the chart already shows all twelve
        ' curves when the form opens.
        Combo_ncT.SelectedIndex = 12

    End Sub

    ''' <summary>
    ''' Redraws the ncT chart for the current selection. auswahl is SelectedIndex + 1, so 1 to 12
    ''' selects a single curve and 13 selects all curves.
    ''' </summary>
    Private Sub Combo_ncT_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_ncT.SelectedIndexChanged

        'ncT aus Auswahl
        Dim auswahl As Integer
        ' With no selection, SelectedIndex is -1, so auswahl is 0 and the If below skips all
        ' drawing.
        auswahl = Combo_ncT.SelectedIndex + 1

        ' The axis limits below are also set only when something is selected.
        If auswahl <> 0 Then

            Dim j As Integer

            Dim wT As Double

            Select Case auswahl
                ' auswahl is at least 1 here, so this case covers exactly the twelve single
                ' curves. The chart is rebuilt as one series holding only the chosen curve.
                Case Is <= 12
                    'Serien löschen
                    Chart_Temp_ncT.Series.Clear()

                    'Neue Serie erstellen
                    Chart_Temp_ncT.Series.Add(CStr(0))

                    'Serienname festlegen
                    Chart_Temp_ncT.Series(0).Name = "ncT_" & auswahl

                    'Charttype festlegen
                    Chart_Temp_ncT.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line

                    'Breite der Linie einstellen
                    Chart_Temp_ncT.Series(0).BorderWidth = 2

                    ' Builds 36 points for depths 0 to 35. Depth is negated so it runs downward: j
                    ' = 10 is plotted at y = -10 against the computed ΔT.
                    For j = 0 To 35 Step 1

                        ' The curve number, the depth and the shared parameter set are passed on.
                        ' The second argument is always 0 here.
                        wT = AD_1.Func_1.Func_T_ncT(auswahl, 0, j, Para_ncT_TG)
                        Chart_Temp_ncT.Series(0).Points.AddXY(wT, -j)

                    Next
            End Select


            ' This is a separate Select that only the "all" entry (13) reaches. The combo box has
            ' 13 items, so no higher value occurs.
            Select Case auswahl

                ' All series are removed and twelve are rebuilt. Series index i - 1 holds curve i,
                ' each with the same 36 depth points as a single curve.
                Case 13

                    'Serien löschen
                    Chart_Temp_ncT.Series.Clear()

                    'Serien für alle ncT erstellen
                    For i As Integer = 1 To 12 Step 1

                        'Neue Serie erstellen
                        Chart_Temp_ncT.Series.Add(CStr(i - 1))

                        'Serienname festlegen
                        Chart_Temp_ncT.Series(i - 1).Name = "ncT_" & i

                        'Charttype festlegen
                        Chart_Temp_ncT.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line

                        'Breite der Linie einstellen
                        Chart_Temp_ncT.Series(i - 1).BorderWidth = 2

                        For j = 0 To 35 Step 1

                            wT = AD_1.Func_1.Func_T_ncT(i, 0, j, Para_ncT_TG)
                            Chart_Temp_ncT.Series(i - 1).Points.AddXY(wT, -j)

                        Next

                    Next


            End Select

            ' These fixed limits apply after either branch. ΔT spans -20 to 10 and depth spans -35
            ' to 0, matching the plotted depths 0 to 35.
            Chart_Temp_ncT.ChartAreas(0).AxisX.Minimum = -20
            Chart_Temp_ncT.ChartAreas(0).AxisX.Maximum = 10
            Chart_Temp_ncT.ChartAreas(0).AxisX.Interval = 5

            Chart_Temp_ncT.ChartAreas(0).AxisY.Minimum = -35
            Chart_Temp_ncT.ChartAreas(0).AxisY.Maximum = 0
            Chart_Temp_ncT.ChartAreas(0).AxisY.Interval = 5

        End If

    End Sub

    ''' <summary>
    ''' Copies the RDO09 chart into two arrays for AD_Chart_darstellen. In Arr_tempGr_Para, (0,0,0)
    ''' holds the series count and (i,0,0) the point count of series i. (i,j,1) and (i,j,2) hold the
    ''' X and Y of point j, counted from 1. Row 0 of Arr_chart_ChartArea holds X-axis settings in
    ''' columns 1 to 5 and Y-axis settings in 6 to 10. Rows 1 to n hold series settings in columns 1
    ''' to 5.
    ''' </summary>
    Private Sub Chart_Temp_RDO09_Click(sender As Object, e As EventArgs) Handles Chart_Temp_RDO09.Click
        'Serienanzahl und Punkteanzahl bestimmen
        Dim j As Integer
        Dim Serienanzahl As Integer
        Dim Punkteanzahl As Integer

        'Dimensionierung des Arrays
        Dim Arr_tempGr_Para(1, 1, 2) As Double
        ' Declared without a type, so it is an Object array. It can hold titles, numbers, chart
        ' types, colors and dash styles side by side.
        Dim Arr_chart_ChartArea(1, 10)

        Serienanzahl = Chart_Temp_RDO09.Series.Count

        ' A chart without series passes nothing on.
        If Serienanzahl = 0 Then

        Else

            ' Takes the largest point count over all series so every series fits in the point
            ' dimension. With series of 36 and 20 points the size is 36. Slots 21 to 36 of the
            ' shorter series stay 0, so readers must use (i,0,0).
            Punkteanzahl = 0

            For j = 1 To Serienanzahl

                If Punkteanzahl < Chart_Temp_RDO09.Series(j - 1).Points.Count Then
                    Punkteanzahl = Chart_Temp_RDO09.Series(j - 1).Points.Count
                End If

            Next

            'Array Arr_tempGr_Para dimensionieren
            ReDim Arr_tempGr_Para(Serienanzahl, Punkteanzahl, 2)

            'Array Arr_chart_ChartArea dimensionierungen
            ReDim Arr_chart_ChartArea(Serienanzahl, 10)

            'Serienanzahl eintragen
            Arr_tempGr_Para(0, 0, 0) = Serienanzahl

            'Darstellungsname ChartArea --> 1
            Arr_chart_ChartArea(0, 1) = Chart_Temp_RDO09.ChartAreas(0).AxisX.Title

            'Achsenminimum --> 2
            Arr_chart_ChartArea(0, 2) = Chart_Temp_RDO09.ChartAreas(0).AxisX.Minimum

            'Achsenmaximum --> 3
            Arr_chart_ChartArea(0, 3) = Chart_Temp_RDO09.ChartAreas(0).AxisX.Maximum

            'Intervalle --> 4
            Arr_chart_ChartArea(0, 4) = Chart_Temp_RDO09.ChartAreas(0).AxisX.Interval

            'Logarythmische Deaktivierung abfragen --> 5
            If Chart_Temp_RDO09.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ' A logarithmic axis is stored as the flag 1 and a linear one as 0. The same
                ' applies to column 10 for the Y axis.
                Arr_chart_ChartArea(0, 5) = 1
            Else
                Arr_chart_ChartArea(0, 5) = 0
            End If

            'Darstellungsname ChartArea --> 6
            Arr_chart_ChartArea(0, 6) = Chart_Temp_RDO09.ChartAreas(0).AxisY.Title

            'Achsenminimum --> 7
            Arr_chart_ChartArea(0, 7) = Chart_Temp_RDO09.ChartAreas(0).AxisY.Minimum

            'Achsenmaximum --> 8
            Arr_chart_ChartArea(0, 8) = Chart_Temp_RDO09.ChartAreas(0).AxisY.Maximum

            'Intervalle --> 9
            Arr_chart_ChartArea(0, 9) = Chart_Temp_RDO09.ChartAreas(0).AxisY.Interval

            'Logarythmische Deaktivierung abfragen --> 10
            If Chart_Temp_RDO09.ChartAreas(0).AxisY.IsLogarithmic = True Then
                Arr_chart_ChartArea(0, 10) = 1
            Else
                Arr_chart_ChartArea(0, 10) = 0
            End If


            ' Series index i - 1 in the chart maps to row i in both arrays, keeping row 0 free for
            ' the header data.
            For i = 1 To Serienanzahl

                'Abfrage der Punktanzahl der Serie i und eintragung in Arr_tempGr_Para
                Punkteanzahl = Chart_Temp_RDO09.Series(i - 1).Points.Count
                Arr_tempGr_Para(i, 0, 0) = Punkteanzahl

                'Übergabe der Serienbezeichnung an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 1) = Chart_Temp_RDO09.Series(i - 1).Name     'Serien Name

                'Übergabe des Charttyps an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 2) = Chart_Temp_RDO09.Series(i - 1).ChartType     'ChartType

                'Übergabe der Serienfarbe an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 3) = Chart_Temp_RDO09.Series(i - 1).Color     'Color

                'Übergabe der Linien Breite an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 4) = Chart_Temp_RDO09.Series(i - 1).BorderWidth     'BorderWidth

                'Übergabe der Linienart an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 5) = Chart_Temp_RDO09.Series(i - 1).BorderDashStyle     'BorderDashStyle

                ' Slot j holds chart point j - 1. Index 0 of the point dimension is left for the
                ' count.
                For j = 1 To Punkteanzahl Step 1

                    'Eintragung X- und Y-Wert in Arr_tempGr_Para
                    Arr_tempGr_Para(i, j, 1) = Chart_Temp_RDO09.Series(i - 1).Points(j - 1).XValue
                    ' Only the first Y value of each point is taken.
                    Arr_tempGr_Para(i, j, 2) = Chart_Temp_RDO09.Series(i - 1).Points(j - 1).YValues(0)

                Next

            Next

            ' Both arrays are handed over together. The receiver relies on the row and column
            ' layout built above.
            AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Arr_tempGr_Para, Arr_chart_ChartArea)

        End If
    End Sub

    ''' <summary>
    ''' Does the same copy for the ncT chart. Its row 0 carries the axis limits set in
    ''' Combo_ncT_SelectedIndexChanged, that is -20, 10 and 5 for X and -35, 0 and 5 for Y.
    ''' </summary>
    Private Sub Chart_Temp_ncT_Click(sender As Object, e As EventArgs) Handles Chart_Temp_ncT.Click
        'Serienanzahl und Punkteanzahl bestimmen
        Dim j As Integer
        Dim Serienanzahl As Integer
        Dim Punkteanzahl As Integer

        'Dimensionierung des Arrays
        Dim Arr_tempGr_Para(1, 1, 2) As Double
        ' Declared without a type, so it is an Object array holding mixed settings.
        Dim Arr_chart_ChartArea(1, 10)

        Serienanzahl = Chart_Temp_ncT.Series.Count

        ' Nothing is passed on when the chart has no series.
        If Serienanzahl = 0 Then

        Else

            Punkteanzahl = 0

            ' Sizes the point dimension by the longest series. With all twelve curves shown, each
            ' has 36 points.
            For j = 1 To Serienanzahl

                If Punkteanzahl < Chart_Temp_ncT.Series(j - 1).Points.Count Then
                    Punkteanzahl = Chart_Temp_ncT.Series(j - 1).Points.Count
                End If

            Next

            'Array Arr_tempGr_Para dimensionieren
            ReDim Arr_tempGr_Para(Serienanzahl, Punkteanzahl, 2)

            'Array Arr_chart_ChartArea dimensionierungen
            ReDim Arr_chart_ChartArea(Serienanzahl, 10)


            'Serienanzahl eintragen
            Arr_tempGr_Para(0, 0, 0) = Serienanzahl

            'Darstellungsname ChartArea --> 1
            Arr_chart_ChartArea(0, 1) = Chart_Temp_ncT.ChartAreas(0).AxisX.Title

            'Achsenminimum --> 2
            Arr_chart_ChartArea(0, 2) = Chart_Temp_ncT.ChartAreas(0).AxisX.Minimum

            'Achsenmaximum --> 3
            Arr_chart_ChartArea(0, 3) = Chart_Temp_ncT.ChartAreas(0).AxisX.Maximum

            'Intervalle --> 4
            Arr_chart_ChartArea(0, 4) = Chart_Temp_ncT.ChartAreas(0).AxisX.Interval

            'Logarythmische Deaktivierung abfragen --> 5
            If Chart_Temp_ncT.ChartAreas(0).AxisX.IsLogarithmic = True Then
                Arr_chart_ChartArea(0, 5) = 1
            Else
                Arr_chart_ChartArea(0, 5) = 0
            End If

            'Darstellungsname ChartArea --> 6
            Arr_chart_ChartArea(0, 6) = Chart_Temp_ncT.ChartAreas(0).AxisY.Title

            'Achsenminimum --> 7
            Arr_chart_ChartArea(0, 7) = Chart_Temp_ncT.ChartAreas(0).AxisY.Minimum

            'Achsenmaximum --> 8
            Arr_chart_ChartArea(0, 8) = Chart_Temp_ncT.ChartAreas(0).AxisY.Maximum

            'Intervalle --> 9
            Arr_chart_ChartArea(0, 9) = Chart_Temp_ncT.ChartAreas(0).AxisY.Interval

            'Logarythmische Deaktivierung abfragen --> 10
            If Chart_Temp_ncT.ChartAreas(0).AxisY.IsLogarithmic = True Then
                Arr_chart_ChartArea(0, 10) = 1
            Else
                Arr_chart_ChartArea(0, 10) = 0
            End If


            ' Row i receives series i - 1, and its name ncT_1 to ncT_12 goes to column 1.
            For i = 1 To Serienanzahl

                'Abfrage der Punktanzahl der Serie i und eintragung in Arr_tempGr_Para
                Punkteanzahl = Chart_Temp_ncT.Series(i - 1).Points.Count
                Arr_tempGr_Para(i, 0, 0) = Punkteanzahl

                'Übergabe der Serienbezeichnung an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 1) = Chart_Temp_ncT.Series(i - 1).Name     'Serien Name

                'Übergabe des Charttyps an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 2) = Chart_Temp_ncT.Series(i - 1).ChartType     'ChartType

                'Übergabe der Serienfarbe an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 3) = Chart_Temp_ncT.Series(i - 1).Color     'Color

                'Übergabe der Linien Breite an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 4) = Chart_Temp_ncT.Series(i - 1).BorderWidth     'BorderWidth

                'Übergabe der Linienart an Arr_chart_ChartArea
                Arr_chart_ChartArea(i, 5) = Chart_Temp_ncT.Series(i - 1).BorderDashStyle     'BorderDashStyle

                For j = 1 To Punkteanzahl Step 1

                    'Eintragung X- und Y-Wert in Arr_tempGr_Para
                    Arr_tempGr_Para(i, j, 1) = Chart_Temp_ncT.Series(i - 1).Points(j - 1).XValue
                    ' Only the first Y value is copied. That is the negated depth, for example -35
                    ' for the deepest point.
                    Arr_tempGr_Para(i, j, 2) = Chart_Temp_ncT.Series(i - 1).Points(j - 1).YValues(0)

                Next

            Next


            ' The arrays are passed in the same layout as for the RDO09 chart.
            AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Arr_tempGr_Para, Arr_chart_ChartArea)

        End If
    End Sub
End Class
