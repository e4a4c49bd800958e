' Draws a fatigue-status line chart (percent over service years) on ZALDETEC_RDO_chart1, reading
' the shared arrays Prog_Para_RDO_RSO, Prog_BerPunkte and Prog_RDO_Erg. The chart is first reset
' and given one full-size chart area, axes and a left-docked legend. A solid 100% reference line
' is drawn, plus a dotted line at the limit in Prog_Para_RDO_RSO(7) when that limit is below 100.
' One series per point then follows, and the Y-axis maximum is set from the final-year values of
' those series.
Imports System.Math
Imports System.Windows.Forms
Imports AD_0.Mod_1
Imports AD_Grafik.P_Grafik
Imports AD_DatVerw.P_DatVerw
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing

Partial Module P_ZALDETEC_RDO_RSO_Det
    Public Sub ZALDETEC_RDO_chart1_ErmStatus_erstellen()

        ' Series, areas and legends are cleared together, so the index 0 used below always refers
        ' to the newly added area and legend.
        If ZALDETEC_RDO_chart1.ChartAreas.Count > 0 Then
            ZALDETEC_RDO_chart1.Series.Clear()
            ZALDETEC_RDO_chart1.ChartAreas.Clear()
            ZALDETEC_RDO_chart1.Legends.Clear()
        End If

        ' The area spans 0 to 100 percent of the chart in both directions, so it fills the
        ' control.
        ZALDETEC_RDO_chart1.ChartAreas.Add(0)
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.X = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Y = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Height = 100
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Width = 100

        ZALDETEC_RDO_chart1.ChartAreas(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderWidth = 1

        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Title = "Nutzungsdauer [Jahre]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.IsLogarithmic = False
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Minimum = 0

        ' Prog_Para_RDO_RSO(6) is the year count shown on the X axis: ticks fall every year for up
        ' to 10 years and every 5 years beyond that.
        If Prog_Para_RDO_RSO(6) <= 10 Then
            ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 1
        Else
            ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 5
        End If

        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1

        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Interval = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.LineColor = Color.Gray
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.LineWidth = 1

        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Title = "Ermüdungsstatus [%]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.IsLogarithmic = False
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Minimum = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Enabled = False

        ZALDETEC_RDO_chart1.Legends().Add(0)
        ' This ties the legend to the area added above, which is addressed by the same 0 key.
        ZALDETEC_RDO_chart1.Legends()(0).DockedToChartArea = 0
        ZALDETEC_RDO_chart1.Legends()(0).Docking = Windows.Forms.DataVisualization.Charting.Docking.Left
        ZALDETEC_RDO_chart1.Legends()(0).Font = New Font("Arial", 16)

        Dim Max_x As Integer
        Dim Laufv1 As Integer
        Dim Index_Punkt As Integer

        ' Math.Round rounds midpoints to even, so 12.6 becomes 13 and 12.5 becomes 12.
        Max_x = CInt(Round(Prog_Para_RDO_RSO(6)))

        Index_Punkt = 0

        ' Laufv1 counts the series added so far, and each series is reached by index Laufv1 - 1,
        ' so renaming a series afterwards does not affect later lookups.
        Laufv1 = 1
        ZALDETEC_RDO_chart1.Series.Add(CStr(Laufv1 - 1))

        ZALDETEC_RDO_chart1.Series(Laufv1 - 1).ChartType = Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Color = Color.Red
        ZALDETEC_RDO_chart1.Series(Laufv1 - 1).BorderWidth = 4
        ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Name = "100%"
        ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Points.AddXY(0, 100)
        ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Points.AddXY(Prog_Para_RDO_RSO(6), 100)

        ' When the limit is 100 or more, no dotted line is drawn, because it would lie on or above
        ' the solid 100% line.
        If Prog_Para_RDO_RSO(7) < 100 Then

            Laufv1 = Laufv1 + 1
            ZALDETEC_RDO_chart1.Series.Add(CStr(Laufv1 - 1))

            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Name = Prog_Para_RDO_RSO(7) & "%"
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).ChartType = Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).BorderDashStyle = Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Color = Color.Red
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).BorderWidth = 4
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Points.Clear()
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Points.AddXY(0, Prog_Para_RDO_RSO(7))
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Points.AddXY(Prog_Para_RDO_RSO(6), Prog_Para_RDO_RSO(7))

        End If


        ' Prog_BerPunkte(0, 0) gives the number of points; if it is zero, no point series are
        ' added and the Y maximum falls back to 120.
        For Laufpunkte = 1 To Prog_BerPunkte(0, 0)

            Laufv1 = Laufv1 + 1
            ZALDETEC_RDO_chart1.Series.Add(CStr(Laufv1 - 1))

            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).ChartType = Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).BorderWidth = 4
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Name = "NP_" & Laufpunkte
            ' Each curve starts at the origin before the yearly values are added.
            ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Points.AddXY(0, 0)

            For Laufpunkte_h = 1 To Prog_Para_RDO_RSO(6)
                ' The first index of Prog_RDO_Erg is the year and the second is the point; column
                ' 1 supplies X and column 5 supplies the status in percent.
                ZALDETEC_RDO_chart1.Series(Laufv1 - 1).Points.AddXY(Prog_RDO_Erg(Laufpunkte_h, Laufpunkte, 1), Prog_RDO_Erg(Laufpunkte_h, Laufpunkte, 5))
            Next

            ' The final-year status is rounded to the nearest 20, then 20 is added as headroom,
            ' and the largest result across all points is kept. For example, 87 gives Round(4.35)
            ' = 4, so 80 + 20 = 100.
            If Round(Prog_RDO_Erg(Prog_Para_RDO_RSO(6), Laufpunkte, 5) / 20) * 20 + 20 > Index_Punkt Then
                Index_Punkt = CInt(Round(Prog_RDO_Erg(Prog_Para_RDO_RSO(6), Laufpunkte, 5) / 20) * 20 + 20)
            End If

        Next Laufpunkte

        ' The axis maximum is clamped to the range 120 to 500, so a value of 100 becomes 120 and a
        ' value of 640 becomes 500.
        If Index_Punkt < 120 Then Index_Punkt = 120
        If Index_Punkt > 500 Then Index_Punkt = 500

        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Maximum = Index_Punkt
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Maximum = Max_x

        ' A step of 10 gives at most 15 divisions up to 150, while a step of 20 keeps 500 at 25
        ' divisions.
        If Index_Punkt <= 150 Then
            ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Interval = 10
        Else
            ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Interval = 20
        End If

    End Sub

End Module
