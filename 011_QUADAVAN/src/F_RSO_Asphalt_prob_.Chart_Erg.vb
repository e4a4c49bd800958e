' Two click handlers copy the series and axis settings of a chart into two arrays and pass them to
' AD_Chart_darstellen. Both handlers do the same work; they differ only in which chart they read.
' In a_Werte, slot (0,0,0) holds the series count, (i,0,0) holds the point count of series i, and
' (i,j,1) and (i,j,2) hold the X and Y of point j. In a_format, row 0 holds the axis settings and
' row i holds the style of series i.
Imports AD_0.Mod_0
Imports AD_1.Mod_1
Imports AD_DatVerw.Mod_DatVerw
Imports AD_KuV
Imports AD_Grafik.AD_Chart_main
Partial Public Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    Private Sub Prob_Chart_Erg_einzel_Click(sender As Object, e As EventArgs) Handles Prob_Chart_Erg_einzel.Click

        Dim i_anz, i_max, i_nr As Integer
        Dim a_Werte(,,) As Double = New Double(1, 1, 2) {}
        Dim a_format(,) As Object = New Object(1, 10) {}

        ' If the chart has no series, the handler returns early and nothing is passed on.
        i_anz = Prob_Chart_Erg_einzel.Series.Count
        If i_anz = 0 Then
            Exit Sub
        End If
        ' The widest series sets the second dimension. For example, series with 3 and 5 points
        ' give i_max 5, so ReDim a_Werte(2, 5, 2) makes room for 1-based point indices.
        i_max = 0
        For i = 1 To i_anz
            If i_max < Prob_Chart_Erg_einzel.Series(i - 1).Points.Count Then
                i_max = Prob_Chart_Erg_einzel.Series(i - 1).Points.Count
            End If
        Next
        ' ReDim without Preserve replaces both arrays with new zeroed or Nothing arrays. Index 0
        ' of each dimension is kept for counts and axis data, so series and points run from 1.
        ReDim a_Werte(i_anz, i_max, 2)
        ReDim a_format(i_anz, 10)
        a_Werte(0, 0, 0) = i_anz

        a_format(0, 1) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Title
        a_format(0, 2) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Minimum
        a_format(0, 3) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Maximum
        a_format(0, 4) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Interval
        ' The logarithmic flag is stored as 1 or 0, not as a Boolean.
        If Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.IsLogarithmic Then
            a_format(0, 5) = 1
        Else
            a_format(0, 5) = 0
        End If
        a_format(0, 6) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Title
        a_format(0, 7) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Minimum
        a_format(0, 8) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Maximum
        a_format(0, 9) = Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.Interval
        If Prob_Chart_Erg_einzel.ChartAreas(0).AxisY.IsLogarithmic Then
            a_format(0, 10) = 1
        Else
            a_format(0, 10) = 0
        End If
        ' Series i in the arrays is Series(i - 1) on the chart, so the 1-based array rows line up
        ' with the 0-based series collection.
        For i = 1 To i_anz
            i_nr = Prob_Chart_Erg_einzel.Series(i - 1).Points.Count
            a_Werte(i, 0, 0) = i_nr
            a_format(i, 1) = Prob_Chart_Erg_einzel.Series(i - 1).Name
            a_format(i, 2) = Prob_Chart_Erg_einzel.Series(i - 1).ChartType
            a_format(i, 3) = Prob_Chart_Erg_einzel.Series(i - 1).Color
            a_format(i, 4) = Prob_Chart_Erg_einzel.Series(i - 1).BorderWidth
            a_format(i, 5) = Prob_Chart_Erg_einzel.Series(i - 1).BorderDashStyle
            ' A series shorter than i_max leaves its later point slots at 0, so the reader must
            ' rely on a_Werte(i,0,0) for its length.
            For j = 1 To i_nr
                a_Werte(i, j, 1) = Prob_Chart_Erg_einzel.Series(i - 1).Points(j - 1).XValue
                ' Only the first Y value of each point is copied.
                a_Werte(i, j, 2) = Prob_Chart_Erg_einzel.Series(i - 1).Points(j - 1).YValues(0)
            Next
        Next
        AD_Chart_darstellen(a_Werte, a_format)
    End Sub

    ''' <summary>
    ''' Mirrors the handler above for the Prob_Chart_Erg chart and fills the same array layout.
    ''' </summary>
    Private Sub Prob_Chart_Erg_Click(sender As Object, e As EventArgs) Handles Prob_Chart_Erg.Click

        Dim i_anz, i_max, i_nr As Integer
        Dim a_Werte(,,) As Double = New Double(1, 1, 2) {}
        Dim a_format(,) As Object = New Object(1, 10) {}

        i_anz = Prob_Chart_Erg.Series.Count
        If i_anz = 0 Then
            Exit Sub
        End If
        i_max = 0
        For i = 1 To i_anz
            If i_max < Prob_Chart_Erg.Series(i - 1).Points.Count Then
                i_max = Prob_Chart_Erg.Series(i - 1).Points.Count
            End If
        Next
        ReDim a_Werte(i_anz, i_max, 2)
        ReDim a_format(i_anz, 10)
        a_Werte(0, 0, 0) = i_anz

        a_format(0, 1) = Prob_Chart_Erg.ChartAreas(0).AxisX.Title
        a_format(0, 2) = Prob_Chart_Erg.ChartAreas(0).AxisX.Minimum
        a_format(0, 3) = Prob_Chart_Erg.ChartAreas(0).AxisX.Maximum
        a_format(0, 4) = Prob_Chart_Erg.ChartAreas(0).AxisX.Interval
        If Prob_Chart_Erg.ChartAreas(0).AxisX.IsLogarithmic Then
            a_format(0, 5) = 1
        Else
            a_format(0, 5) = 0
        End If
        a_format(0, 6) = Prob_Chart_Erg.ChartAreas(0).AxisY.Title
        a_format(0, 7) = Prob_Chart_Erg.ChartAreas(0).AxisY.Minimum
        a_format(0, 8) = Prob_Chart_Erg.ChartAreas(0).AxisY.Maximum
        a_format(0, 9) = Prob_Chart_Erg.ChartAreas(0).AxisY.Interval
        If Prob_Chart_Erg.ChartAreas(0).AxisY.IsLogarithmic Then
            a_format(0, 10) = 1
        Else
            a_format(0, 10) = 0
        End If
        For i = 1 To i_anz
            i_nr = Prob_Chart_Erg.Series(i - 1).Points.Count
            a_Werte(i, 0, 0) = i_nr
            a_format(i, 1) = Prob_Chart_Erg.Series(i - 1).Name
            a_format(i, 2) = Prob_Chart_Erg.Series(i - 1).ChartType
            a_format(i, 3) = Prob_Chart_Erg.Series(i - 1).Color
            a_format(i, 4) = Prob_Chart_Erg.Series(i - 1).BorderWidth
            a_format(i, 5) = Prob_Chart_Erg.Series(i - 1).BorderDashStyle
            For j = 1 To i_nr
                a_Werte(i, j, 1) = Prob_Chart_Erg.Series(i - 1).Points(j - 1).XValue
                a_Werte(i, j, 2) = Prob_Chart_Erg.Series(i - 1).Points(j - 1).YValues(0)
            Next
        Next
        AD_Chart_darstellen(a_Werte, a_format)
    End Sub
End Class
