''' <summary>
''' Shows X/Y data series in a modal chart dialog built from two arrays passed in by the caller. The
''' shared method creates a fresh F_AD_Chart_main_ form and sets up its first chart area's X axis,
''' primary Y axis and, optionally, secondary Y axis from row 0 of the parameter array. It then adds
''' one chart series per data block and fills in its points. Row s of the parameter array styles the
''' series stored at first index s of the data array, so both arrays count series from 1 and must
''' stay aligned. Control returns to the caller only after the dialog is closed.
''' </summary>
Public Class AD_Chart_main

#Region "Public Sub"

    ''' <summary>
    ''' The data array is laid out as follows: temp_Dia_Daten(0,0,0) holds the series count,
    ''' temp_Dia_Daten(s,0,0) the point count of series s, and temp_Dia_Daten(s,p,1) and (s,p,2) the
    ''' X and Y of point p, both counted from 1. In temp_Para_Serie row 0, column 0 switches the
    ''' secondary Y axis on. Columns 1 to 5 give the title, minimum, maximum, interval and log flag
    ''' for X, columns 6 to 10 the same for Y, and columns 11 to 15 the same for the secondary Y.
    ''' For example, two series of three points each need a data array of at least (2,3,2).
    ''' </summary>
    Public Shared Sub AD_Chart_darstellen(temp_Dia_Daten(,,) As Double, temp_Para_Serie(,) As Object)
        ' A new form instance is created on every call, so no series or axis settings carry over
        ' from an earlier call.
        Dim AD_Dia As New F_AD_Chart_main_
        ' The Double count is converted implicitly to Integer. With a count of zero the series
        ' loop below does not run, and only the configured, empty axes are shown.
        Dim AD_Serien_Anzahl As Integer = temp_Dia_Daten(0, 0, 0)
        Dim AD_Serie As Integer
        Dim AD_Datenpunkt_Anzahl As Integer
        Dim AD_Datenpunkt As Integer

        '======================================================================================
        'Löschen bereits vorhandener Serien (falls sie vorhanden sind)
        If AD_Dia.AD_Dia_Chart.Series.Count > 0 Then AD_Dia.AD_Dia_Chart.Series.Clear()
        '======================================================================================
        '-> Defaultparameter-X-Achse
        '======================================================================================
        AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.Title = temp_Para_Serie(0, 1)
        '--------------------------------------------------------------------------------------
        If temp_Para_Serie(0, 5) = 1 Then
            ' Log scaling with a gray minor grid is switched on only when column 5 equals exactly
            ' 1; any other value gives a linear axis.
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.IsLogarithmic = True
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.Enabled = True
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.Interval = 1
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.MinorGrid.LineColor = Color.Gray

        Else
            ' Minimum and maximum below are always assigned from the parameters. The interval is
            ' set only when it is positive; otherwise it stays as the chart has it.
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.IsLogarithmic = False
        End If
        '--------------------------------------------------------------------------------------
        AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.Minimum = temp_Para_Serie(0, 2)
        '--------------------------------------------------------------------------------------
        AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.Maximum = temp_Para_Serie(0, 3)
        '--------------------------------------------------------------------------------------
        If temp_Para_Serie(0, 4) > 0 Then AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisX.Interval = temp_Para_Serie(0, 4)
        '======================================================================================
        '-> Defaultparameter-Y-Achse_1
        '======================================================================================
        AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.Title = temp_Para_Serie(0, 6)
        '--------------------------------------------------------------------------------------
        If temp_Para_Serie(0, 10) = 1 Then
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.IsLogarithmic = True
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.Enabled = True
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.Interval = 1
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.MinorGrid.LineColor = Color.Gray
            ' The thousands-separator label format is applied only to the logarithmic primary Y
            ' axis; the secondary Y axis gets no such format.
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.LabelStyle.Format = "#,###,0"

        Else
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.IsLogarithmic = False
        End If
        '--------------------------------------------------------------------------------------
        AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.Minimum = temp_Para_Serie(0, 7)
        '--------------------------------------------------------------------------------------
        AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.Maximum = temp_Para_Serie(0, 8)
        '--------------------------------------------------------------------------------------
        If temp_Para_Serie(0, 9) > 0 Then AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY.Interval = temp_Para_Serie(0, 9)
        '======================================================================================
        '-> Defaultparameter-Y-Achse_2
        '======================================================================================
        If temp_Para_Serie(0, 0) = 1 Then
            ' The secondary Y axis is configured only when the row-0 flag is 1. Otherwise its
            ' properties keep whatever the form sets, even if a series below is bound to it
            ' through its own column 0.
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.Title = temp_Para_Serie(0, 11)
            '--------------------------------------------------------------------------------------
            If temp_Para_Serie(0, 15) = 1 Then
                AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.IsLogarithmic = True
                AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.MinorGrid.Enabled = True
                AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.MinorGrid.Interval = 1
                AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.MinorGrid.LineColor = Color.Gray
            Else
                AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.IsLogarithmic = False
            End If
            '--------------------------------------------------------------------------------------
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.Minimum = temp_Para_Serie(0, 12)
            '--------------------------------------------------------------------------------------
            AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.Maximum = temp_Para_Serie(0, 13)
            '--------------------------------------------------------------------------------------
            If temp_Para_Serie(0, 14) > 0 Then AD_Dia.AD_Dia_Chart.ChartAreas(0).AxisY2.Interval = temp_Para_Serie(0, 14)
        End If
        '======================================================================================
        'Darstellen der übergebenen Daten in Serien
        '======================================================================================
        For AD_Serie = 1 To AD_Serien_Anzahl Step 1
            ' The point count is read from element (s,0,0) of this series' block, and zero leaves
            ' the series empty. The series is then added under a provisional name built from its
            ' zero-based index, which is also how every later statement addresses it, before the
            ' real name from column 1 replaces it.
            AD_Datenpunkt_Anzahl = temp_Dia_Daten(AD_Serie, 0, 0)

            '======================================================================================
            'Hinzufügen aller Serien
            '======================================================================================
            AD_Dia.AD_Dia_Chart.Series.Add(AD_Serie - 1)
            '--------------------------------------------------------------------------------------
            'Default-Charttype festlegen
            If temp_Para_Serie(AD_Serie, 2) = 2 Then
                ' Chart type code 2 is rewritten to code 0 with marker style 3 before being
                ' assigned. Because an array is passed as a reference, this change and the default
                ' marker size below are written into the caller's parameter array. A second call
                ' with the same array therefore sees type 0 instead of 2.
                temp_Para_Serie(AD_Serie, 2) = 0
                temp_Para_Serie(AD_Serie, 6) = 3
            End If
            '--------------------------------------------------------------------------------------
            'Default-Markergröße
            If temp_Para_Serie(AD_Serie, 2) = 0 Then
                ' For chart type 0, a marker size of 0 becomes 10. Worked case: type 2 with size 0
                ' ends as type 0, marker style 3, size 10. Sizes other than 0, and other chart
                ' types, pass through unchanged.
                If temp_Para_Serie(AD_Serie, 7) = 0 Then temp_Para_Serie(AD_Serie, 7) = 10
            End If
            '======================================================================================
            'Zuweisen der Serieneigenschaften
            '======================================================================================
            If temp_Para_Serie(AD_Serie, 0) = 1 Then AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).YAxisType = DataVisualization.Charting.AxisType.Secondary
            '--------------------------------------------------------------------------------------
            'Chartelement
            '--------------------------------------------------------------------------------------
            'Namen zuweisen
            AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).Name = temp_Para_Serie(AD_Serie, 1)
            '--------------------------------------------------------------------------------------
            'Charttyp zuweisen
            AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).ChartType = temp_Para_Serie(AD_Serie, 2)
            '--------------------------------------------------------------------------------------
            'Seriefarbe zuweisen
            AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).Color = CType(temp_Para_Serie(AD_Serie, 3), System.Drawing.Color)
            '======================================================================================
            'Linienelement
            '--------------------------------------------------------------------------------------
            'Serielinienbreite
            AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).BorderWidth = temp_Para_Serie(AD_Serie, 4)
            '--------------------------------------------------------------------------------------
            'Serielinientyp
            AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).BorderDashStyle = temp_Para_Serie(AD_Serie, 5)
            '======================================================================================
            'Markerelement
            '--------------------------------------------------------------------------------------
            'MarkerStyle
            AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).MarkerStyle = temp_Para_Serie(AD_Serie, 6)
            '--------------------------------------------------------------------------------------
            'MarkerSize
            AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).MarkerSize = temp_Para_Serie(AD_Serie, 7)
            '======================================================================================
            'Hinzufügen der Datenpunkte
            '======================================================================================
            For AD_Datenpunkt = 1 To AD_Datenpunkt_Anzahl Step 1
                ' Each point takes X from third index 1 and Y from third index 2. The loop stops
                ' at the stored point count, so any further entries in a larger array are ignored.
                AD_Dia.AD_Dia_Chart.Series(AD_Serie - 1).Points.AddXY(temp_Dia_Daten(AD_Serie, AD_Datenpunkt, 1), temp_Dia_Daten(AD_Serie, AD_Datenpunkt, 2))
            Next
        Next
        '======================================================================================
        'Darstellung
        '======================================================================================
        AD_Dia.ShowDialog()
        ' ShowDialog blocks until the user closes the window, and only after that is the form
        ' disposed.
        AD_Dia.Dispose()
    End Sub

#End Region


End Class
