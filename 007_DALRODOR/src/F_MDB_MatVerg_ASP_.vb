' Shows stored properties of several chosen materials side by side in four line charts: a
' mastercurve, stiffness over temperature, a fatigue line and cryogenic stress over temperature.
' On refresh, each ticked row of the selection grid is looked up by name in the shared table
' MDB_Daten_Steif. For each match, four provider routines are called with its row index, and the
' code reads Temp_Array back into one series per chart. Axes and titles are then set, in German or
' English by Prog_SPN_index. Clicking a chart packs its series and axis settings into two arrays
' for AD_Chart_darstellen.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_Grafik.AD_Chart_main

Public Class F_MDB_MatVerg_ASP_

    ''' <summary>
    ''' Only sets captions and empties the charts, so nothing is plotted until the refresh button is
    ''' pressed. Prog_SPN_index 1 gives German texts and 2 gives English; any other value leaves the
    ''' designer texts as they are.
    ''' </summary>
    Private Sub F_MDB_MatVerg_ASP__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Materialvergleich"
                Label_Auswahl.Text = "Materialauswahl"
                Label_chart_Hauptkurve.Text = "Hauptkurve"
                Label_chart_ETF.Text = "Steifigkeitsmodul-Temperatur-Funktion"
                Label_chart_Erm.Text = "Ermüdungsfunktion"
                Label_chart_Kaelte.Text = "Kälteverhalten"
                DataGrid_MatAuswahl.Columns(0).HeaderText = "Mat.-Bezeichnung"
                DataGrid_MatAuswahl.Columns(1).HeaderText = "Ansicht"
                Button_Aktualisieren.Text = "Aktualisieren"

            Case 2
                Me.Text = "Material comparison"
                Label_Auswahl.Text = "Material selection"
                Label_chart_Hauptkurve.Text = "Mastercurve"
                Label_chart_ETF.Text = "Stiffness-Temperature-Function"
                Label_chart_Erm.Text = "Fatigue function"
                Label_chart_Kaelte.Text = "Behaviour on low temperature"
                ' Column 0 holds the material name that refresh matches against the table, and
                ' column 1 holds the tick that selects the row for plotting.
                DataGrid_MatAuswahl.Columns(0).HeaderText = "Material name"
                DataGrid_MatAuswahl.Columns(1).HeaderText = "View"
                Button_Aktualisieren.Text = "Refresh"
        End Select

        'leere chart-Objekte
        MDB_Chart1_ASP.Series.Clear()
        MDB_Chart2_ASP.Series.Clear()
        ' Chart 3 is the only chart that refresh switches to logarithmic axes. Resetting them
        ' here, and again at the start of refresh, returns it to linear scaling while it holds no
        ' series.
        MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic = False
        MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic = False
        MDB_Chart3_ASP.Series.Clear()
        MDB_Chart4_ASP.Series.Clear()

    End Sub


    ''' <summary>
    ''' Rebuilds all four charts from the ticked grid rows. Each material found in MDB_Daten_Steif
    ''' adds exactly one series to every chart, even a series without points, so the same zero-based
    ''' index Merk_1 - 1 refers to that material in all four charts. Axis settings are applied only
    ''' when at least one row is ticked; otherwise the charts are just left empty.
    ''' </summary>
    Private Sub Button_Aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_Aktualisieren.Click
        Dim i, j As Integer ' Zählvariablen 
        Dim Zaelvar As Integer ' Zählvariablen 
        ' Declared small on purpose. After each provider call, the code reads element (0, 0) as
        ' the point count and rows 1 and 2 as x and y at columns 1 to that count, so it depends on
        ' the providers to size and fill the array.
        Dim Temp_Array(2, 1) As Double ' Temporärer Array
        Dim Cnt, Merk_1 As Integer       ' Zähler
        Dim Mattxt As String ' Hilfstexte
        ' Ind_Mat is the matched table row, where 0 means not found; MaxVal is the table's entry
        ' count; Anz_Pnkt is the point count of the current curve.
        Dim Ind_Mat, Anz_Pnkt, MaxVal As Integer
        ' Any runtime error jumps to L1 and ends the refresh with a message. The charts then
        ' hold only the series added up to that point.
        On Error GoTo L1
        'leere chart-Objekte
        MDB_Chart1_ASP.Series.Clear()
        MDB_Chart2_ASP.Series.Clear()
        MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic = False
        MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic = False
        MDB_Chart3_ASP.Series.Clear()
        MDB_Chart4_ASP.Series.Clear()
        '---------------------------------------------------------------------------------------------- 
        ' Festlegungen 
        '---------------------------------------------------------------------------------------------- 
        ' Prüfung 1 : Buttonzustand 
        '---------------------------------------------------------------------------------------------- 
        ' Ermittlung der Anzahl angeklickter Buttons 
        Merk_1 = 0                                                                'Zählvariable Anzahl Materialien 
        ' First pass: only counts ticked rows, so the plotting pass can be skipped entirely when
        ' none is ticked. Rows are indexed from zero, hence Zaelvar - 1.
        For Zaelvar = 1 To DataGrid_MatAuswahl.RowCount                           'letzter Zeilenindex 
            If DataGrid_MatAuswahl.Rows(Zaelvar - 1).Cells(1).Value = True Then   'Feld angeklickt 
                Merk_1 = Merk_1 + 1
            End If
        Next
        ' In Abhängigkeit von Merk_1 
        If Merk_1 <> 0 Then ' es wurde mind. ein Button angeklickt 
            '---------------------------------------------------------------------------------------------- 
            ' Prüfung erfolgreich, weiter im Text 
            '---------------------------------------------------------------------------------------------- 
            ' Übergabe der Datenreihen 
            Merk_1 = 0      'Rücksetzung der Zählervariablen 
            ' Merk_1 is reused as the number of materials actually found, which becomes the series
            ' index. Cnt collects the upper y-limit for chart 4 and stays 0 unless some material
            ' delivers cryogenic points.
            Cnt = 0
            For Zaelvar = 1 To DataGrid_MatAuswahl.RowCount                           'letzter Zeilenindex 
                ' Prüfung, ob Button angeklickt wurde 
                If DataGrid_MatAuswahl.Rows(Zaelvar - 1).Cells(1).Value = True Then   'Feld angeklickt 
                    Mattxt = DataGrid_MatAuswahl.Rows(Zaelvar - 1).Cells(0).Value ' Materialbezeichnung 
                    ' Ermittlung der Datenreihe zum Material 
                    Ind_Mat = 0                                             ' Laufindex 
                    ' Row 0, column 0 of the table holds the number of entries; names sit in
                    ' column 1 of rows 1 to MaxVal. The first exact, case-sensitive match wins. If
                    ' the name is absent, Ind_Mat stays 0 and the row adds no series at all, which
                    ' keeps the series indices gap-free.
                    MaxVal = MDB_Daten_Steif(0, 0)                          ' max. Index für Materialarray 
                    For i = 1 To MaxVal
                        If Mattxt = MDB_Daten_Steif(i, 1) Then
                            Ind_Mat = i
                            Exit For
                        End If
                    Next
                    ' Datenübergabe 
                    If Ind_Mat <> 0 Then
                        Merk_1 = Merk_1 + 1 'Zählvariable 
                        ' Diagramm_T-E 
                        MDB_datapoints_dia1(Ind_Mat, Temp_Array) 'Datenbereitstellung 
                        ' The series is added under its running number and then renamed to the
                        ' material name. Chart series names must be unique, so ticking two rows
                        ' with the same name raises an error here and the refresh ends at L1.
                        MDB_Chart1_ASP.Series.Add(CStr(Merk_1 - 1))
                        MDB_Chart1_ASP.Series(Merk_1 - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        MDB_Chart1_ASP.Series(Merk_1 - 1).BorderWidth = 2
                        MDB_Chart1_ASP.Series(Merk_1 - 1).Name = Mattxt
                        ' Only the first Anz_Pnkt columns are plotted; a count of 0 gives an empty
                        ' series.
                        Anz_Pnkt = Temp_Array(0, 0)
                        For j = 1 To Anz_Pnkt
                            MDB_Chart1_ASP.Series(Merk_1 - 1).Points.AddXY(Temp_Array(1, j), Temp_Array(2, j))
                        Next
                        ' Diagramm_T-E 
                        MDB_datapoints_dia2(Ind_Mat, 10, Temp_Array) 'Datenbereitstellung 
                        MDB_Chart2_ASP.Series.Add(CStr(Merk_1 - 1))
                        MDB_Chart2_ASP.Series(Merk_1 - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        MDB_Chart2_ASP.Series(Merk_1 - 1).BorderWidth = 2
                        MDB_Chart2_ASP.Series(Merk_1 - 1).Name = Mattxt
                        Anz_Pnkt = Temp_Array(0, 0)
                        For j = 1 To Anz_Pnkt
                            MDB_Chart2_ASP.Series(Merk_1 - 1).Points.AddXY(Temp_Array(1, j), Temp_Array(2, j))
                        Next
                        ' Diagramm eps_ea/N 
                        MDB_datapoints_dia3(Ind_Mat, Temp_Array)
                        MDB_Chart3_ASP.Series.Add(CStr(Merk_1 - 1))
                        MDB_Chart3_ASP.Series(Merk_1 - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        MDB_Chart3_ASP.Series(Merk_1 - 1).BorderWidth = 2
                        MDB_Chart3_ASP.Series(Merk_1 - 1).Name = Mattxt
                        ' A zero count leaves the series empty. Otherwise exactly three points are
                        ' read, whatever count Temp_Array(0, 0) holds.
                        If Temp_Array(0, 0) <> 0 Then
                            For j = 1 To 3  ' immer drei Punkte 
                                MDB_Chart3_ASP.Series(Merk_1 - 1).Points.AddXY(Temp_Array(1, j), Temp_Array(2, j))
                            Next
                        End If
                        ' Diagramm SPN/T 
                        MDB_datapoints_dia4(Ind_Mat, Temp_Array) 'Datenbereitstellung 
                        MDB_Chart4_ASP.Series.Add(CStr(Merk_1 - 1))
                        MDB_Chart4_ASP.Series(Merk_1 - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        MDB_Chart4_ASP.Series(Merk_1 - 1).BorderWidth = 2
                        MDB_Chart4_ASP.Series(Merk_1 - 1).Name = Mattxt
                        If Temp_Array(0, 0) <> 0 Then
                            Anz_Pnkt = Temp_Array(0, 0)
                            For j = 1 To Anz_Pnkt
                                MDB_Chart4_ASP.Series(Merk_1 - 1).Points.AddXY(Temp_Array(1, j), Temp_Array(2, j))
                            Next
                            ' Prüfung, ob Max.Temp. aktuelle Max.temp. 
                            If Cnt < Round(Temp_Array(2, CInt(Round(Temp_Array(0, 0))))) + 0.5 Then   ' Einschränkung nach oben 
                                Cnt = CInt(Round(Temp_Array(2, CInt(Round(Temp_Array(0, 0))))) + 0.5) ' Max-Temp. aktualisieren 
                            End If
                        End If
                    End If
                End If
            Next
            ' Diagramm T-E : Aufbereitung 
            Select Case Prog_SPN_index
                Case 1
                    MDB_Chart1_ASP.ChartAreas(0).AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
                Case 2
                    MDB_Chart1_ASP.ChartAreas(0).AxisY.Title = "absolute modulus |E| [N/mm²]"
            End Select

            ' Fixed x range from -4 to 8 in steps of 2, whatever the data. Only the y minimum is
            ' fixed, so the y maximum follows the plotted values.
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Maximum = 8
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Minimum = -4
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Interval = 2
            MDB_Chart1_ASP.ChartAreas(0).AxisY.Minimum = 0
            MDB_Chart1_ASP.ChartAreas(0).AxisY.Interval = 5000
            MDB_Chart1_ASP.ChartAreas(0).AxisX.Title = "x*(f,T) [-]"
            ' Diagramm Temp-Steif : Aufbereitung 
            MDB_txt_F_ASP.Text = "10"
            ' Standardfrequenz 
            ' Aufbereitung_1 : Temperaturzahlen 
            If ((MDB_Daten_Steif(0, 1) = 1) Or (MDB_Daten_Steif(0, 1) = 4) _
                    Or (MDB_Daten_Steif(0, 1) = 3)) Then
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Maximum = 80
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum = -40
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Interval = 20
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Minimum = 0
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Interval = 5000
            End If
            ' Moerteldiagramm 
            If MDB_Daten_Steif(0, 1) = 2 Then
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Maximum = 50
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum = -20
                MDB_Chart2_ASP.ChartAreas(0).AxisX.Interval = 10
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Minimum = 0
                MDB_Chart2_ASP.ChartAreas(0).AxisY.Interval = 5000
            End If
            ' Axis titles are set here, after all series exist, so they appear only once a refresh
            ' has drawn at least one ticked row.
            Select Case Prog_SPN_index
                Case 1
                    MDB_Chart2_ASP.ChartAreas(0).AxisY.Title = "Steifigkeit [N/mm²]"
                    MDB_Chart2_ASP.ChartAreas(0).AxisX.Title = "Temperatur [°C]"
                Case 2
                    MDB_Chart2_ASP.ChartAreas(0).AxisY.Title = "Stiffness [N/mm²]"
                    MDB_Chart2_ASP.ChartAreas(0).AxisX.Title = "Temperature [°C]"
            End Select

            ' Diagramm elast_Anfangsdehnung/N_makro : Aufbereitung 
            Select Case Prog_SPN_index
                Case 1
                    MDB_Chart3_ASP.ChartAreas(0).AxisY.Title = "Lastwechsel N [-]"
                    MDB_Chart3_ASP.ChartAreas(0).AxisX.Title = "elast. Anf.-Dehn. [promille]"
                Case 2
                    MDB_Chart3_ASP.ChartAreas(0).AxisY.Title = "Load cycles N [-]"
                    MDB_Chart3_ASP.ChartAreas(0).AxisX.Title = "elast. strain [promille]"
            End Select

            ' The ranges are fixed at 0.01 to 1.01 for strain and 10 to 10,000,000 for load
            ' cycles. Both minimums are positive, which logarithmic axes need. The log flags are
            ' set after the bounds and are reset at the next refresh or load.
            MDB_Chart3_ASP.ChartAreas(0).AxisX.Maximum = 1.01
            MDB_Chart3_ASP.ChartAreas(0).AxisX.Minimum = 0.01
            MDB_Chart3_ASP.ChartAreas(0).AxisY.Maximum = 10000000
            MDB_Chart3_ASP.ChartAreas(0).AxisY.Minimum = 10
            MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic = True
            MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic = True
            MDB_Chart3_ASP.ChartAreas(0).AxisY.MinorGrid.Enabled = True
            MDB_Chart3_ASP.ChartAreas(0).AxisY.MinorGrid.Interval = 1
            MDB_Chart3_ASP.ChartAreas(0).AxisY.MinorGrid.LineColor = Drawing.Color.Gray
            MDB_Chart3_ASP.ChartAreas(0).AxisX.MinorGrid.Enabled = True
            MDB_Chart3_ASP.ChartAreas(0).AxisX.MinorGrid.Interval = 1
            MDB_Chart3_ASP.ChartAreas(0).AxisX.MinorGrid.LineColor = Drawing.Color.Gray
            ' Diagramm T-SigT : Aufbereitung_Ausgabe 
            MDB_Chart4_ASP.ChartAreas(0).AxisX.Maximum = 10
            MDB_Chart4_ASP.ChartAreas(0).AxisX.Minimum = -25
            MDB_Chart4_ASP.ChartAreas(0).AxisX.Interval = 5
            MDB_Chart4_ASP.ChartAreas(0).AxisY.Interval = 0.5
            ' If no material delivered low-temperature points, Cnt is still 0. The maximum is then
            ' left automatic.
            If Cnt > 0 Then
                MDB_Chart4_ASP.ChartAreas(0).AxisY.Maximum = Cnt
            Else
                ' NaN is the chart control's value for an automatic bound. Without this reset, a
                ' maximum from an earlier refresh would stay in place.
                MDB_Chart4_ASP.ChartAreas(0).AxisY.Maximum = Double.NaN
            End If
            MDB_Chart4_ASP.ChartAreas(0).AxisY.Minimum = 0
            Select Case Prog_SPN_index
                Case 1
                    MDB_Chart4_ASP.ChartAreas(0).AxisY.Title = "kryog. Spannung [N/mm²]"
                    MDB_Chart4_ASP.ChartAreas(0).AxisX.Title = "Temperatur [°C]"
                Case 2
                    MDB_Chart4_ASP.ChartAreas(0).AxisY.Title = "Cryogenic stress [N/mm²]"
                    MDB_Chart4_ASP.ChartAreas(0).AxisX.Title = "Temperature [°C]"
            End Select
        End If

        Exit Sub
' Target of On Error GoTo. Only an error reaches it, as the normal path leaves above.
L1:
        ' Shows the runtime error text under the form's caption. The series already added stay in
        ' the charts.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation, Me.Text)
    End Sub

    ''' <summary>
    ''' Copies chart 1 into two arrays and passes them to AD_Chart_darstellen for a separate view.
    ''' chart_data_num(series, point, 1 or 2) holds x and y. Element (0, 0, 0) holds the series
    ''' count, and (s, 0, 0) holds the point count of series s. Row 0 of chart_data_axis_str holds
    ''' the axis settings: slots 1 to 5 for x (title, minimum, maximum, interval, log flag 1 or 0)
    ''' and slots 6 to 10 likewise for y. Rows 1 to n hold each series' name, chart type, color,
    ''' width and dash style.
    ''' </summary>
    Private Sub MDB_Chart1_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart1_ASP.Click
        Dim Num_anz, Num_pnkt As Integer ' Anzahl Datenreihen 
        Dim chart_data_num(1, 1, 2) As Double
        Dim chart_data_axis_str(1, 10) As Object

        ' Einlesen der Anzahl Datenreihen 
        Num_anz = MDB_Chart1_ASP.Series.Count
        ' A chart without series, for example before the first refresh, opens no view.
        If Num_anz <> 0 Then

            ' max. Anzahl Punkte 
            Num_pnkt = 0
            ' The point dimension is sized by the longest series. Shorter series leave their
            ' remaining slots at zero, and their own count in (s, 0, 0) tells where their data
            ' end.
            For i = 1 To Num_anz
                If Num_pnkt < MDB_Chart1_ASP.Series(i - 1).Points.Count Then
                    Num_pnkt = MDB_Chart1_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' Datenübergabe 
            ReDim chart_data_num(Num_anz, Num_pnkt, 2) ' Temporärer Array 
            ReDim chart_data_axis_str(Num_anz, 10)  ' Temporärer Array 
            chart_data_num(0, 0, 0) = Num_anz ' Überschrift 
            chart_data_axis_str(0, 1) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Title ' Axe_Titel_x 
            ' Minimum and maximum are passed as read, so an automatic bound arrives as NaN.
            chart_data_axis_str(0, 2) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 3) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Maximum
            chart_data_axis_str(0, 4) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Interval
            If MDB_Chart1_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                chart_data_axis_str(0, 5) = 1 ' log 
            Else
                chart_data_axis_str(0, 5) = 0 ' normal 
            End If
            chart_data_axis_str(0, 6) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Title ' Axe_Titel_y 
            chart_data_axis_str(0, 7) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 8) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Maximum
            chart_data_axis_str(0, 9) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Interval
            If MDB_Chart1_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                chart_data_axis_str(0, 10) = 1 ' log 
            Else
                chart_data_axis_str(0, 10) = 0 ' normal 
            End If
            For z1 = 1 To Num_anz
                ' Datenlänge
                Num_pnkt = MDB_Chart1_ASP.Series(z1 - 1).Points.Count
                chart_data_num(z1, 0, 0) = Num_pnkt ' Datenlänge 
                chart_data_axis_str(z1, 1) = MDB_Chart1_ASP.Series(z1 - 1).Name  ' Serienname 
                chart_data_axis_str(z1, 2) = MDB_Chart1_ASP.Series(z1 - 1).ChartType  ' Charttype 
                chart_data_axis_str(z1, 3) = MDB_Chart1_ASP.Series(z1 - 1).Color  ' Farbe 
                chart_data_axis_str(z1, 4) = MDB_Chart1_ASP.Series(z1 - 1).BorderWidth  ' Borderwidth 
                chart_data_axis_str(z1, 5) = MDB_Chart1_ASP.Series(z1 - 1).BorderDashStyle  ' BorderStyle 
                For z2 = 1 To Num_pnkt
                    ' Point indexes shift by one because slot 0 holds the count. Only the first y
                    ' value of each point is copied.
                    chart_data_num(z1, z2, 1) = MDB_Chart1_ASP.Series(z1 - 1).Points(z2 - 1).XValue  ' x-Wert 
                    chart_data_num(z1, z2, 2) = MDB_Chart1_ASP.Series(z1 - 1).Points(z2 - 1).YValues(0)  ' y-Wert 
                Next
            Next
            'Aufruf Diagrammansicht
            AD_Chart_darstellen(chart_data_num, chart_data_axis_str)
        End If

    End Sub

    ''' <summary>
    ''' Same packing as the chart 1 click, applied to the stiffness-temperature chart. Its x bounds
    ''' are whichever range the last refresh set from the table's row 0, column 1 value.
    ''' </summary>
    Private Sub MDB_Chart2_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart2_ASP.Click
        Dim Num_anz, Num_pnkt As Integer ' Anzahl Datenreihen 
        Dim chart_data_num(1, 1, 2) As Double
        Dim chart_data_axis_str(1, 10) As Object

        ' Einlesen der Anzahl Datenreihen 
        Num_anz = MDB_Chart2_ASP.Series.Count
        If Num_anz <> 0 Then

            ' max. Anzahl Punkte 
            Num_pnkt = 0
            For i = 1 To Num_anz
                If Num_pnkt < MDB_Chart2_ASP.Series(i - 1).Points.Count Then
                    Num_pnkt = MDB_Chart2_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' Datenübergabe 
            ReDim chart_data_num(Num_anz, Num_pnkt, 2) ' Temporärer Array 
            ReDim chart_data_axis_str(Num_anz, 10)  ' Temporärer Array 
            chart_data_num(0, 0, 0) = Num_anz ' Überschrift 
            chart_data_axis_str(0, 1) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Title ' Axe_Titel_x 
            chart_data_axis_str(0, 2) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 3) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Maximum
            chart_data_axis_str(0, 4) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Interval
            If MDB_Chart2_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                chart_data_axis_str(0, 5) = 1 ' log 
            Else
                chart_data_axis_str(0, 5) = 0 ' normal 
            End If
            chart_data_axis_str(0, 6) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Title ' Axe_Titel_y 
            chart_data_axis_str(0, 7) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 8) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Maximum
            chart_data_axis_str(0, 9) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Interval
            If MDB_Chart2_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                chart_data_axis_str(0, 10) = 1 ' log 
            Else
                chart_data_axis_str(0, 10) = 0 ' normal 
            End If
            For z1 = 1 To Num_anz
                ' Datenlänge
                Num_pnkt = MDB_Chart2_ASP.Series(z1 - 1).Points.Count
                chart_data_num(z1, 0, 0) = Num_pnkt ' Datenlänge 
                chart_data_axis_str(z1, 1) = MDB_Chart2_ASP.Series(z1 - 1).Name  ' Serienname 
                chart_data_axis_str(z1, 2) = MDB_Chart2_ASP.Series(z1 - 1).ChartType  ' Charttype 
                chart_data_axis_str(z1, 3) = MDB_Chart2_ASP.Series(z1 - 1).Color  ' Farbe 
                chart_data_axis_str(z1, 4) = MDB_Chart2_ASP.Series(z1 - 1).BorderWidth  ' Borderwidth 
                chart_data_axis_str(z1, 5) = MDB_Chart2_ASP.Series(z1 - 1).BorderDashStyle  ' BorderStyle 
                For z2 = 1 To Num_pnkt
                    chart_data_num(z1, z2, 1) = MDB_Chart2_ASP.Series(z1 - 1).Points(z2 - 1).XValue  ' x-Wert 
                    chart_data_num(z1, z2, 2) = MDB_Chart2_ASP.Series(z1 - 1).Points(z2 - 1).YValues(0)  ' y-Wert 
                Next
            Next
            'Aufruf Diagrammansicht
            AD_Chart_darstellen(chart_data_num, chart_data_axis_str)
        End If

    End Sub


    ''' <summary>
    ''' Same packing for the fatigue chart. Both log flags are passed as 1 once a refresh has run,
    ''' so the receiving view gets the logarithmic scaling along with the bounds from 0.01 to 1.01
    ''' and from 10 to 10,000,000.
    ''' </summary>
    Private Sub MDB_Chart3_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart3_ASP.Click
        Dim Num_anz, Num_pnkt As Integer ' Anzahl Datenreihen 
        Dim chart_data_num(1, 1, 2) As Double
        Dim chart_data_axis_str(1, 10) As Object

        ' Einlesen der Anzahl Datenreihen 
        Num_anz = MDB_Chart3_ASP.Series.Count
        If Num_anz <> 0 Then

            ' max. Anzahl Punkte 
            Num_pnkt = 0
            For i = 1 To Num_anz
                If Num_pnkt < MDB_Chart3_ASP.Series(i - 1).Points.Count Then
                    Num_pnkt = MDB_Chart3_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' Datenübergabe 
            ReDim chart_data_num(Num_anz, Num_pnkt, 2) ' Temporärer Array 
            ReDim chart_data_axis_str(Num_anz, 10)  ' Temporärer Array 
            chart_data_num(0, 0, 0) = Num_anz ' Überschrift 
            chart_data_axis_str(0, 1) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Title ' Axe_Titel_x 
            chart_data_axis_str(0, 2) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 3) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Maximum
            chart_data_axis_str(0, 4) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Interval
            If MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                chart_data_axis_str(0, 5) = 1 ' log 
            Else
                chart_data_axis_str(0, 5) = 0 ' normal 
            End If
            chart_data_axis_str(0, 6) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Title ' Axe_Titel_y 
            chart_data_axis_str(0, 7) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 8) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Maximum
            chart_data_axis_str(0, 9) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Interval
            If MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                chart_data_axis_str(0, 10) = 1 ' log 
            Else
                chart_data_axis_str(0, 10) = 0 ' normal 
            End If
            For z1 = 1 To Num_anz
                ' Datenlänge
                Num_pnkt = MDB_Chart3_ASP.Series(z1 - 1).Points.Count
                chart_data_num(z1, 0, 0) = Num_pnkt ' Datenlänge 
                chart_data_axis_str(z1, 1) = MDB_Chart3_ASP.Series(z1 - 1).Name  ' Serienname 
                chart_data_axis_str(z1, 2) = MDB_Chart3_ASP.Series(z1 - 1).ChartType  ' Charttype 
                chart_data_axis_str(z1, 3) = MDB_Chart3_ASP.Series(z1 - 1).Color  ' Farbe 
                chart_data_axis_str(z1, 4) = MDB_Chart3_ASP.Series(z1 - 1).BorderWidth  ' Borderwidth 
                chart_data_axis_str(z1, 5) = MDB_Chart3_ASP.Series(z1 - 1).BorderDashStyle  ' BorderStyle 
                For z2 = 1 To Num_pnkt
                    chart_data_num(z1, z2, 1) = MDB_Chart3_ASP.Series(z1 - 1).Points(z2 - 1).XValue  ' x-Wert 
                    chart_data_num(z1, z2, 2) = MDB_Chart3_ASP.Series(z1 - 1).Points(z2 - 1).YValues(0)  ' y-Wert 
                Next
            Next
            'Aufruf Diagrammansicht
            AD_Chart_darstellen(chart_data_num, chart_data_axis_str)
        End If

    End Sub

    ''' <summary>
    ''' Same packing for the cryogenic-stress chart. Its y maximum is passed as either Cnt or NaN,
    ''' depending on whether any material supplied points in the last refresh.
    ''' </summary>
    Private Sub MDB_Chart4_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart4_ASP.Click
        Dim Num_anz, Num_pnkt As Integer ' Anzahl Datenreihen 
        Dim chart_data_num(1, 1, 2) As Double
        Dim chart_data_axis_str(1, 10) As Object

        ' Einlesen der Anzahl Datenreihen 
        Num_anz = MDB_Chart4_ASP.Series.Count
        If Num_anz <> 0 Then

            ' max. Anzahl Punkte 
            Num_pnkt = 0
            For i = 1 To Num_anz
                If Num_pnkt < MDB_Chart4_ASP.Series(i - 1).Points.Count Then
                    Num_pnkt = MDB_Chart4_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' Datenübergabe 
            ReDim chart_data_num(Num_anz, Num_pnkt, 2) ' Temporärer Array 
            ReDim chart_data_axis_str(Num_anz, 10)  ' Temporärer Array 
            chart_data_num(0, 0, 0) = Num_anz ' Überschrift 
            chart_data_axis_str(0, 1) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Title ' Axe_Titel_x 
            chart_data_axis_str(0, 2) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 3) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Maximum
            chart_data_axis_str(0, 4) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Interval
            If MDB_Chart4_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                chart_data_axis_str(0, 5) = 1 ' log 
            Else
                chart_data_axis_str(0, 5) = 0 ' normal 
            End If
            chart_data_axis_str(0, 6) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Title ' Axe_Titel_y 
            chart_data_axis_str(0, 7) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Minimum  ' Werteinstellung 
            chart_data_axis_str(0, 8) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Maximum
            chart_data_axis_str(0, 9) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Interval
            If MDB_Chart4_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                chart_data_axis_str(0, 10) = 1 ' log 
            Else
                chart_data_axis_str(0, 10) = 0 ' normal 
            End If
            For z1 = 1 To Num_anz
                ' Datenlänge
                Num_pnkt = MDB_Chart4_ASP.Series(z1 - 1).Points.Count
                chart_data_num(z1, 0, 0) = Num_pnkt ' Datenlänge 
                chart_data_axis_str(z1, 1) = MDB_Chart4_ASP.Series(z1 - 1).Name  ' Serienname 
                chart_data_axis_str(z1, 2) = MDB_Chart4_ASP.Series(z1 - 1).ChartType  ' Charttype 
                chart_data_axis_str(z1, 3) = MDB_Chart4_ASP.Series(z1 - 1).Color  ' Farbe 
                chart_data_axis_str(z1, 4) = MDB_Chart4_ASP.Series(z1 - 1).BorderWidth  ' Borderwidth 
                chart_data_axis_str(z1, 5) = MDB_Chart4_ASP.Series(z1 - 1).BorderDashStyle  ' BorderStyle 
                For z2 = 1 To Num_pnkt
                    chart_data_num(z1, z2, 1) = MDB_Chart4_ASP.Series(z1 - 1).Points(z2 - 1).XValue  ' x-Wert 
                    ' Values are copied from the chart as shown, so the view receives exactly what
                    ' was plotted and nothing from the data table.
                    chart_data_num(z1, z2, 2) = MDB_Chart4_ASP.Series(z1 - 1).Points(z2 - 1).YValues(0)  ' y-Wert 
                Next
            Next
            'Aufruf Diagrammansicht
            AD_Chart_darstellen(chart_data_num, chart_data_axis_str)
        End If

    End Sub


End Class
