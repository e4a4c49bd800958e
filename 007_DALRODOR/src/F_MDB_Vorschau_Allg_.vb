' Labels a material-parameter preview in German or English when the form loads. On a click, it
' copies the chart MDB_Chart1_Allg into two arrays and passes them to
' AD_Chart_main.AD_Chart_darstellen. In Points, index 0 of a dimension carries counts and indices
' from 1 carry coordinates. In Options, row 0 holds axis settings and rows 1 onward hold
' per-series style.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0.Mod_0
Imports AD_Grafik

Public Class F_MDB_Vorschau_Allg_

    Private Sub F_MDB_Vorschau_Allg__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Only values 1 (German) and 2 (English) set texts; any other value leaves the designer
        ' texts unchanged.
        Select Case Prog_SPN_index

            Case 1
                Me.Text = "Vorschau Materialparameter"
                Label_MatBez.Text = "Materialbezeichnung:"

                Label_MatArt.Text = "Materialart:"

                Label_Para_MatKenn.Text = "Materialkennwerte"
                Label_chart_MatKenn.Text = "Materialkennwerte"

            Case 2
                Me.Text = "Preview material parameters"

                Label_MatBez.Text = "Material name:"
                Label_MatArt.Text = "Material type:"

                Label_Para_MatKenn.Text = "Material parameter"
                Label_chart_MatKenn.Text = "Material parameter"

        End Select

    End Sub

    Private Sub MDB_Chart1_Allg_Click(sender As Object, e As EventArgs) Handles MDB_Chart1_Allg.Click

        Dim anzK, anzP As Integer
        Dim Points(1, 1, 2) As Double
        Dim Options(1, 10) As Object

        anzK = MDB_Chart1_Allg.Series.Count
        ' An Integer used as a condition is true for any nonzero count, so a chart without series
        ' sends nothing.
        If anzK Then

            ' anzP ends as the largest point count over all series so one array size fits every
            ' series, e.g. series of 3 and 5 points give anzP = 5.
            anzP = 0
            For i = 1 To anzK
                If anzP < MDB_Chart1_Allg.Series(i - 1).Points.Count() Then anzP = MDB_Chart1_Allg.Series(i - 1).Points.Count()
            Next

            ' ReDim without Preserve starts both arrays fresh; slots past a shorter series' count
            ' stay 0.
            ReDim Points(anzK, anzP, 2)
            ReDim Options(anzK, 10)

            'options(nz, 1) ... x-Achse, options(nz, 6) ... y-Achse

            Points(0, 0, 0) = anzK
            ' Options columns 1–5 hold x-axis title, minimum, maximum, interval and log flag;
            ' columns 6–10 hold the same for the y-axis.
            Options(0, 1) = MDB_Chart1_Allg.ChartAreas(0).AxisX.Title
            Options(0, 2) = MDB_Chart1_Allg.ChartAreas(0).AxisX.Minimum
            Options(0, 3) = MDB_Chart1_Allg.ChartAreas(0).AxisX.Maximum
            Options(0, 4) = MDB_Chart1_Allg.ChartAreas(0).AxisX.Interval
            If MDB_Chart1_Allg.ChartAreas(0).AxisX.IsLogarithmic Then
                Options(0, 5) = 1
            Else
                Options(0, 5) = 0
            End If
            Options(0, 6) = MDB_Chart1_Allg.ChartAreas(0).AxisY.Title
            Options(0, 7) = MDB_Chart1_Allg.ChartAreas(0).AxisY.Minimum
            Options(0, 8) = MDB_Chart1_Allg.ChartAreas(0).AxisY.Maximum
            Options(0, 9) = MDB_Chart1_Allg.ChartAreas(0).AxisY.Interval
            If MDB_Chart1_Allg.ChartAreas(0).AxisY.IsLogarithmic Then
                Options(0, 10) = 1
            Else
                Options(0, 10) = 0
            End If

            For i = 1 To anzK

                ' anzP is reused as this series' own count and stored at Points(i, 0, 0), telling
                ' the receiver how many padded slots are real.
                anzP = MDB_Chart1_Allg.Series(i - 1).Points.Count()

                Points(i, 0, 0) = anzP
                Options(i, 1) = MDB_Chart1_Allg.Series(i - 1).Name
                Options(i, 2) = MDB_Chart1_Allg.Series(i - 1).ChartType
                Options(i, 3) = MDB_Chart1_Allg.Series(i - 1).Color
                Options(i, 4) = MDB_Chart1_Allg.Series(i - 1).BorderWidth
                Options(i, 5) = MDB_Chart1_Allg.Series(i - 1).BorderDashStyle

                For j = 1 To anzP
                    ' Chart point j - 1 lands at index j, and only the first Y value is kept.
                    Points(i, j, 1) = MDB_Chart1_Allg.Series(i - 1).Points(j - 1).XValue
                    Points(i, j, 2) = MDB_Chart1_Allg.Series(i - 1).Points(j - 1).YValues(0)
                Next

            Next

            AD_Chart_main.AD_Chart_darstellen(Points, Options)

        End If

    End Sub

End Class
