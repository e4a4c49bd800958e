' Builds one of three alternative contents for the shared chart ZALDETEC_RDO_chart1: cryogenic
' stress curves per material over temperature, a column chart of relative frequencies over 13
' temperature classes, or a column chart over axle load classes. Each method first empties the
' chart of series, areas and legends, then sets up a single chart area named "0" that fills the
' control. The methods can therefore run in any order, and the last call decides what the chart
' shows. Data comes from module-level arrays (ZALDETEC_RDO_Mat_Para, MDB_Daten_Steif, H_T_RDO,
' H_ALK, Prog_Para_BerOpt), which must be filled before a call.
Imports AD_0.Mod_1
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Mod_4
Imports AD_1.Func_1

Partial Module P_ZALDETEC_RDO_RSO_Det

    ''' <summary>
    ''' Draws one line per material showing cryogenic stress from +5 °C down to -20 °C. Row 0,
    ''' column 0 of ZALDETEC_RDO_Mat_Para holds the material count, and rows 1 onward hold the materials.
    ''' temp_Frequenz is only passed on to E_Modul_Typ1.
    ''' </summary>
    Public Sub ZALDETEC_RDO_chart1_Kaelte_erstellen(temp_Frequenz As Double)

        '--------------------------------------------------------------------------
        '   Deklaration
        '--------------------------------------------------------------------------

        'Laufvariablen
        Dim Lv_i As Integer
        ' Row of MDB_Daten_Steif that matches the current material; stays 0 when no row matches,
        ' so row 0 is then read.
        Dim Lv_j As Integer

        'Proportional-Konstante
        Dim Lv_E_Modul As Double

        'Randbedingungen
        'Temperatur
        Dim Lv_Temp As Double

        'Punkte
        Dim Lv_Punkte(1, 1) As Double

        'Gleichungskoeffizienten
        Dim Lv_Gl_Koeff(5) As Double

        '--------------------------------------------------------------------------
        '   Chart Aufbau
        '--------------------------------------------------------------------------

        If ZALDETEC_RDO_chart1.ChartAreas.Count > 0 Then
            ' Clearing all three collections lets the area, legend and series be added again below
            ' under the same names "0", "1", ... on a repeated call without name clashes.
            ZALDETEC_RDO_chart1.Series.Clear()
            ZALDETEC_RDO_chart1.ChartAreas.Clear()
            ZALDETEC_RDO_chart1.Legends.Clear()
        End If

        '--------------------------------------------------------------------------
        '   Chart Grundinstellungen
        '--------------------------------------------------------------------------

        'Chart Area hinzufügen
        ZALDETEC_RDO_chart1.ChartAreas.Add(CStr(0))
        ' Position values are percentages of the chart control, so the area covers the whole
        ' control.
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.X = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Y = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Height = 100
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Width = 100
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderWidth = 1

        'Axis x
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.IsLogarithmic = False
        ' The axis spans exactly the sampled range: 51 points from 5 down to -20 in steps of 0.5.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Maximum = 5
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Minimum = -20
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 5
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = True
        ' Minor lines every 1 °C fall between the major lines every 5 °C.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Interval = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.LineColor() = Color.Gray
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.LineWidth = 1

        'Axis y
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Title = "kryogene Spannung [N/mm²]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.IsLogarithmic = False
        ' Only the minimum is fixed; the maximum scales to the largest stress plotted.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Minimum = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        'Legende
        ZALDETEC_RDO_chart1.Legends.Add(CStr(0))
        ' The legend sits inside area "0" on the right and lists the series under the material
        ' names set below.
        ZALDETEC_RDO_chart1.Legends(0).DockedToChartArea = CStr(0)
        ZALDETEC_RDO_chart1.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        ZALDETEC_RDO_chart1.Legends(0).Font = New Font("Arial", 16)

        '--------------------------------------------------------------------------
        '   Kurven erstellen
        '--------------------------------------------------------------------------

        Lv_i = 0

        ' Mat_Para(0,0) is the material count; with 0 the loop is skipped and only the empty axes
        ' are shown.
        For i = 1 To ZALDETEC_RDO_Mat_Para(0, 0) Step 1

            ' Lv_i runs in step with i, so series index Lv_i - 1 always equals i - 1.
            Lv_i = Lv_i + 1

            ZALDETEC_RDO_chart1.Series.Add(CStr(Lv_i - 1))
            ZALDETEC_RDO_chart1.Series(Lv_i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ZALDETEC_RDO_chart1.Series(Lv_i - 1).BorderWidth = 4
            ' Each series is added under its index, then renamed to the material name from column
            ' 1; since chart series names must be unique, these names must differ between
            ' materials.
            ZALDETEC_RDO_chart1.Series(Lv_i - 1).Name = CStr(ZALDETEC_RDO_Mat_Para(i, 1))

            For ii = 1 To 5 Step 1

                ' Material columns 3 to 7 become Lv_Gl_Koeff(1) to (5), leaving index 0 empty;
                ' they are read for every material but only the polynomial branch uses them.
                Lv_Gl_Koeff(ii) = ZALDETEC_RDO_Mat_Para(i, ii + 2)

            Next

            Lv_j = 0

            ' The scan does not stop at a match, so when several rows carry the same material, the
            ' last one wins.
            For j = 1 To MDB_Daten_Steif(0, 0) Step 1

                If MDB_Daten_Steif(j, 1) = ZALDETEC_RDO_Mat_Para(i, 1) Then
                    Lv_j = j
                End If

            Next

            ' ReDim discards the previous material's points; rows 1 to 51 hold the samples, column
            ' 1 the temperature and column 2 the stress, and index 0 stays empty.
            ReDim Lv_Punkte(51, 2)
            ' Both branches start at the upper end of the axis and step downward from here.
            Lv_Temp = 5

            'Bei typ 5 analytisch berechnet, sonst über polynom

            If ZALDETEC_RDO_Mat_Para(i, 0) = 5 Then

                'Bei bestimmtem E-Modul Typ, Entfernung erst mal irrelevant

                If MDB_Daten_Steif(0, 1) = 1 Then
                    ' Material type 5 takes the analytic path. MDB_Daten_Steif(0,1) is a single
                    ' selector for all materials that picks the modulus model. The modulus is
                    ' evaluated once at -20 °C and held for the whole curve, so only the
                    ' temperature given to Sigma_kryo changes between points. The column order of
                    ' the arguments differs between the three model calls.
                    Lv_E_Modul = E_Modul_Typ1(CDbl(MDB_Daten_Steif(Lv_j, 3)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 4)),
                                            -20,
                                            temp_Frequenz,
                                            CDbl(MDB_Daten_Steif(Lv_j, 7)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 8)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 5)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 6)))
                End If

                ' Selector 2 passes columns 3 to 8 in order, followed by the fixed temperature
                ' -20.
                If MDB_Daten_Steif(0, 1) = 2 Then
                    Lv_E_Modul = E_Modul_polynom(CDbl(MDB_Daten_Steif(Lv_j, 3)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 4)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 5)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 6)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 7)),
                                            CDbl(MDB_Daten_Steif(Lv_j, 8)),
                                             -20)
                End If

                If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then
                    ' Selectors 3 and 4 share E_Modul_Typ3; column 8 goes first, then columns 3 to
                    ' 7, then the fixed values 10 and -20.
                    Lv_E_Modul = E_Modul_Typ3(CDbl(MDB_Daten_Steif(Lv_j, 8)),
                                           CDbl(MDB_Daten_Steif(Lv_j, 3)),
                                           CDbl(MDB_Daten_Steif(Lv_j, 4)),
                                           CDbl(MDB_Daten_Steif(Lv_j, 5)),
                                           CDbl(MDB_Daten_Steif(Lv_j, 6)),
                                           CDbl(MDB_Daten_Steif(Lv_j, 7)),
                                           10, -20)
                End If

                ' Point iii has T = 5 - 0.5 * (iii - 1): iii = 1 gives 5, iii = 11 gives 0, and
                ' iii = 51 gives -20.
                For iii = 1 To 51 Step 1
                    Lv_Punkte(iii, 1) = Lv_Temp
                    ' The stress comes from the fixed modulus and the current temperature.
                    Dim Lv_Sigma_kryo = Sigma_kryo(Lv_E_Modul, Lv_Temp)
                    Lv_Punkte(iii, 2) = Lv_Sigma_kryo
                    Lv_Temp = Lv_Temp - 0.5
                Next
            Else


                For iii = 1 To 51 Step 1
                    Lv_Punkte(iii, 1) = Lv_Temp
                    ' Quartic in T: Koeff(1) multiplies T^4 and Koeff(5) is the constant. For
                    ' example, coefficients 0, 0, 0, -2, 10 at T = -10 give -2 * -10 + 10 = 30.
                    Lv_Punkte(iii, 2) = Lv_Gl_Koeff(1) * Lv_Temp ^ 4 + Lv_Gl_Koeff(2) * Lv_Temp ^ 3 + Lv_Gl_Koeff(3) * Lv_Temp ^ 2 + Lv_Gl_Koeff(4) * Lv_Temp + Lv_Gl_Koeff(5)
                    Lv_Temp = Lv_Temp - 0.5
                Next

            End If

            ' Points are added only after the array is complete, in falling temperature order, and
            ' the line chart joins them in that order.
            For iiii = 1 To 51 Step 1
                ZALDETEC_RDO_chart1.Series(Lv_i - 1).Points.AddXY(Lv_Punkte(iiii, 1), Lv_Punkte(iiii, 2))
            Next

        Next

    End Sub


    ''' <summary>
    ''' Shows the temperature distribution chosen by Prog_Para_BerOpt(4) as a column chart. The bars
    ''' give relative frequency in percent over 13 temperature classes, each 5 °C wide, and a call
    ''' replaces any curves drawn by the method above.
    ''' </summary>
    Public Sub ZALDETEC_RDO_chart1_HTOF_RDO_erstellen()

        '--------------------------------------------------------------------------
        '   Deklaration
        '--------------------------------------------------------------------------

        'Laufvariablen
        Dim Lv_i As Integer

        'Randbedingungen
        'Temperatur
        Dim Lv_Temp As Double

        'Punkte
        Dim Lv_Punkte(13, 2) As Double

        'Gleichungskoeffizienten
        Dim Lv_Gl_Koeff(5) As Double

        '--------------------------------------------------------------------------
        '   Chart Aufbau
        '--------------------------------------------------------------------------

        If ZALDETEC_RDO_chart1.ChartAreas.Count > 0 Then
            ZALDETEC_RDO_chart1.Series.Clear()
            ZALDETEC_RDO_chart1.ChartAreas.Clear()
            ZALDETEC_RDO_chart1.Legends.Clear()
        End If


        '--------------------------------------------------------------------------
        '   Chart Grundinstellungen
        '--------------------------------------------------------------------------

        'Chart Area hinzufügen
        ZALDETEC_RDO_chart1.ChartAreas.Add(CStr(0))
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.X = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Y = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Height = 100
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Width = 100
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderWidth = 1

        'Axis X
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Title = "Temperatur TOF [°C]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.IsLogarithmic = False
        ' The range -17.5 to 52 encloses the column centres -12.5 to 47.5, so the outer columns
        ' are not cut off.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Minimum = -17.5
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Maximum = 52
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 5
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = False

        'Axis Y
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Title = "rel. Häufigkeit [%]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.IsLogarithmic = False
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Minimum = 0
        ' Minor lines every 1 percent help read the smaller frequencies.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Interval = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.LineColor() = Color.Gray


        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.LineWidth = 1

        'Legende
        ZALDETEC_RDO_chart1.Legends.Clear()

        '--------------------------------------------------------------------------
        '   Häufigkeiten erstellen
        '--------------------------------------------------------------------------

        Lv_i = 1

        ' No legend is added, so the name given to this single series below is not shown on the
        ' chart.
        ZALDETEC_RDO_chart1.Series.Add(CStr(Lv_i - 1))
        ZALDETEC_RDO_chart1.Series(Lv_i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ZALDETEC_RDO_chart1.Series(Lv_i - 1).BorderWidth = 2
        ' Column 14 of the selected H_T_RDO row holds the distribution name, and columns 1 to 13
        ' hold the class fractions.
        ZALDETEC_RDO_chart1.Series(Lv_i - 1).Name = CStr(H_T_RDO(Prog_Para_BerOpt(4), 14))

        For ii = 1 To 13 Step 1
            ' Class centres follow -12.5 + 5 * (ii - 1): ii = 1 gives -12.5, ii = 4 gives 2.5, and
            ' ii = 13 gives 47.5.
            Lv_Punkte(ii, 1) = -12.5 + 5 * (ii - 1)
            ' Stored values are fractions; multiplying by 100 matches the percent axis, so 0.085
            ' becomes 8.5.
            Lv_Punkte(ii, 2) = H_T_RDO(Prog_Para_BerOpt(4), ii) * 100
            ZALDETEC_RDO_chart1.Series(Lv_i - 1).Points.AddXY(Lv_Punkte(ii, 1), Lv_Punkte(ii, 2))
        Next


    End Sub

    ''' <summary>
    ''' Shows the axle load class distribution in the H_ALK block chosen by temp_H_ALK_Auswahl as a
    ''' column chart in percent. In that block, element (0,0) holds the series name and (0,1) the
    ''' number of classes. Rows 1 onward hold each class's fraction in column 2.
    ''' </summary>
    Public Sub ZALDETEC_RDO_chart1_H_ALK_erstellen(temp_H_ALK_Auswahl As Integer)

        '--------------------------------------------------------------------------
        '   Deklaration
        '--------------------------------------------------------------------------

        'Laufvariablen
        Dim Lv_i As Integer


        'Punkte
        Dim Lv_Punkte(13, 2) As Double

        '--------------------------------------------------------------------------
        '   Chart Aufbau
        '--------------------------------------------------------------------------

        If ZALDETEC_RDO_chart1.ChartAreas.Count > 0 Then
            ZALDETEC_RDO_chart1.Series.Clear()
            ZALDETEC_RDO_chart1.ChartAreas.Clear()
            ZALDETEC_RDO_chart1.Legends.Clear()
        End If


        '--------------------------------------------------------------------------
        '   Chart Grundinstellungen
        '--------------------------------------------------------------------------

        'Chart Area hinzufügen
        ZALDETEC_RDO_chart1.ChartAreas.Add(CStr(0))
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.X = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Y = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Height = 100
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Width = 100
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderWidth = 1

        'Axis X
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Title = "Achslastklasse ALK [-]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.IsLogarithmic = False
        ' With no minimum or maximum set, the axis follows the class numbers 1 to anz_ALK, and
        ' interval 1 puts one label under each class.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = False

        'Axis Y
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Title = "rel. Häufigkeit [%]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.IsLogarithmic = False
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Minimum = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Interval = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.LineColor() = Color.Gray

        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.LineWidth = 1

        'Legende
        ZALDETEC_RDO_chart1.Legends.Clear()

        '--------------------------------------------------------------------------
        '   Häufigkeiten erstellen
        '--------------------------------------------------------------------------

        Lv_i = 1

        ZALDETEC_RDO_chart1.Series.Add(CStr(Lv_i - 1))
        ZALDETEC_RDO_chart1.Series(Lv_i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Column
        ZALDETEC_RDO_chart1.Series(Lv_i - 1).BorderWidth = 2
        ZALDETEC_RDO_chart1.Series(Lv_i - 1).Name = CStr(H_ALK(temp_H_ALK_Auswahl, 0, 0))

        Dim anz_ALK As Integer
        ' CInt rounds a fractional count to the nearest integer; a count of 0 or less adds no
        ' points.
        anz_ALK = CInt(H_ALK(temp_H_ALK_Auswahl, 0, 1))

        ' The array is resized from its initial 13 rows to the actual class count, with index 0
        ' left empty.
        ReDim Lv_Punkte(anz_ALK, 2)

        For ii = 1 To anz_ALK Step 1
            ' The x value is the class number itself, so class 3 stands at x = 3.
            Lv_Punkte(ii, 1) = ii
            ' The fraction is scaled to percent as in the temperature chart: 0.12 becomes 12.
            Lv_Punkte(ii, 2) = H_ALK(temp_H_ALK_Auswahl, ii, 2) * 100
            ZALDETEC_RDO_chart1.Series(Lv_i - 1).Points.AddXY(Lv_Punkte(ii, 1), Lv_Punkte(ii, 2))
        Next

    End Sub

End Module
