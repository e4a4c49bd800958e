Partial Public Class F_VA_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies this chart into two arrays and passes them to AD_Chart_darstellen. The other four
    ''' click handlers fill the same layout, so any change to it has to be made in all five.
    ''' </summary>
    Private Sub VA_AWT_chart_GrenzM_Click(sender As Object, e As EventArgs) Handles VA_AWT_chart_GrenzM.Click
        ' Chart(i, k, 1) and Chart(i, k, 2) hold the X and Y of point k of series i, both counted
        ' from 1. Index 0 is a header slot: Chart(0, 0, 0) holds the series count and Chart(i, 0,
        ' 0) the point count of series i, both stored as Double.
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        ' In ChartDB, row 0 holds the axis settings in columns 1 to 10, and each series row i
        ' holds its style in columns 1 to 5. Column 0 and series columns 6 to 10 stay Nothing.
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_AWT_chart_GrenzM.Series.Count

        ' With no series nothing is copied and no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_AWT_chart_GrenzM.Series(i - 1).Points.Count Then
                    j = VA_AWT_chart_GrenzM.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series so every series fits, and ReDim without Preserve starts
            ' every cell at zero. With two series of 3 and 5 points this gives Chart(2, 5, 2), and
            ' Chart(1, 4, *) and Chart(1, 5, *) stay 0. Only Chart(i, 0, 0) tells where a shorter
            ' series ends.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Title
            ' Minimum and Maximum are copied as they stand, which is NaN while the axis scales
            ' itself.
            ChartDB(0, 2) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.Interval
            ' The logarithmic setting is passed as 1 or 0, not as a Boolean.
            If VA_AWT_chart_GrenzM.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.Interval
            If VA_AWT_chart_GrenzM.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                ' j now holds this series' own point count, after serving as the maximum above.
                j = VA_AWT_chart_GrenzM.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ' The style values are boxed as Object but keep their library types: ChartType and
                ' BorderDashStyle enums, Color and an Integer width.
                ChartDB(i, 1) = VA_AWT_chart_GrenzM.Series(i - 1).Name
                ChartDB(i, 2) = VA_AWT_chart_GrenzM.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_AWT_chart_GrenzM.Series(i - 1).Color
                ChartDB(i, 4) = VA_AWT_chart_GrenzM.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_AWT_chart_GrenzM.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    ' Only the first Y value of each point is copied, and only the axes of
                    ' ChartAreas(0) are read, so further Y values and chart areas do not reach the
                    ' viewer.
                    Chart(i, k, 1) = VA_AWT_chart_GrenzM.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_AWT_chart_GrenzM.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_AWT_Chart_MasterE_Click(sender As Object, e As EventArgs) Handles VA_AWT_Chart_MasterE.Click
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_AWT_Chart_MasterE.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_AWT_Chart_MasterE.Series(i - 1).Points.Count Then
                    j = VA_AWT_Chart_MasterE.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.Interval
            If VA_AWT_Chart_MasterE.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.Interval
            If VA_AWT_Chart_MasterE.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_AWT_Chart_MasterE.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_AWT_Chart_MasterE.Series(i - 1).Name
                ChartDB(i, 2) = VA_AWT_Chart_MasterE.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_AWT_Chart_MasterE.Series(i - 1).Color
                ChartDB(i, 4) = VA_AWT_Chart_MasterE.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_AWT_Chart_MasterE.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_AWT_Chart_MasterE.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_AWT_Chart_MasterE.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_AWT_Chart_Erm_Click(sender As Object, e As EventArgs) Handles VA_AWT_Chart_Erm.Click
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_AWT_Chart_Erm.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_AWT_Chart_Erm.Series(i - 1).Points.Count Then
                    j = VA_AWT_Chart_Erm.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_AWT_Chart_Erm.ChartAreas(0).AxisX.Interval
            If VA_AWT_Chart_Erm.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_AWT_Chart_Erm.ChartAreas(0).AxisY.Interval
            If VA_AWT_Chart_Erm.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_AWT_Chart_Erm.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_AWT_Chart_Erm.Series(i - 1).Name
                ChartDB(i, 2) = VA_AWT_Chart_Erm.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_AWT_Chart_Erm.Series(i - 1).Color
                ChartDB(i, 4) = VA_AWT_Chart_Erm.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_AWT_Chart_Erm.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_AWT_Chart_Erm.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_AWT_Chart_Erm.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_ChartAbkV_VD_Click(sender As Object, e As EventArgs) Handles VA_ChartAbkV_VD.Click
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_ChartAbkV_VD.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_ChartAbkV_VD.Series(i - 1).Points.Count Then
                    j = VA_ChartAbkV_VD.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_ChartAbkV_VD.ChartAreas(0).AxisX.Interval
            If VA_ChartAbkV_VD.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_ChartAbkV_VD.ChartAreas(0).AxisY.Interval
            If VA_ChartAbkV_VD.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_ChartAbkV_VD.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_ChartAbkV_VD.Series(i - 1).Name
                ChartDB(i, 2) = VA_ChartAbkV_VD.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_ChartAbkV_VD.Series(i - 1).Color
                ChartDB(i, 4) = VA_ChartAbkV_VD.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_ChartAbkV_VD.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_ChartAbkV_VD.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_ChartAbkV_VD.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

    ''' <summary>
    ''' Same layout as VA_AWT_chart_GrenzM_Click; only the source chart differs.
    ''' </summary>
    Private Sub VA_ChartAbkV_ZF_Click(sender As Object, e As EventArgs) Handles VA_ChartAbkV_ZF.Click
        Dim SerienAnzahl, j As Integer, Chart(1, 1, 2) As Double
        Dim ChartDB(1, 10) As Object

        SerienAnzahl = VA_ChartAbkV_ZF.Series.Count

        ' With no series no viewer is opened.
        If SerienAnzahl <> 0 Then
            'Die größte Pointanzahl innerhalb der Chart-Objekte ermitteln
            j = 0
            For i = 1 To SerienAnzahl
                If j < VA_ChartAbkV_ZF.Series(i - 1).Points.Count Then
                    j = VA_ChartAbkV_ZF.Series(i - 1).Points.Count
                End If
            Next
            ' Sized to the longest series; shorter series keep zeros after their last point.
            ReDim Chart(SerienAnzahl, j, 2)
            ReDim ChartDB(SerienAnzahl, 10)

            'Aktuellen Chart auf Array-Chart überschreiben
            Chart(0, 0, 0) = SerienAnzahl
            'Hier Initialisierungsdaten eintragen
            ChartDB(0, 1) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title
            ChartDB(0, 2) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Minimum
            ChartDB(0, 3) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Maximum
            ChartDB(0, 4) = VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Interval
            If VA_ChartAbkV_ZF.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ChartDB(0, 5) = 1
            Else
                ChartDB(0, 5) = 0
            End If
            ChartDB(0, 6) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title
            ChartDB(0, 7) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Minimum
            ChartDB(0, 8) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Maximum
            ChartDB(0, 9) = VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Interval
            If VA_ChartAbkV_ZF.ChartAreas(0).AxisY.IsLogarithmic = True Then
                ChartDB(0, 10) = 1
            Else
                ChartDB(0, 10) = 0
            End If


            'Chart einlesen
            For i = 1 To SerienAnzahl
                j = VA_ChartAbkV_ZF.Series(i - 1).Points.Count
                Chart(i, 0, 0) = j
                ChartDB(i, 1) = VA_ChartAbkV_ZF.Series(i - 1).Name
                ChartDB(i, 2) = VA_ChartAbkV_ZF.Series(i - 1).ChartType
                ChartDB(i, 3) = VA_ChartAbkV_ZF.Series(i - 1).Color
                ChartDB(i, 4) = VA_ChartAbkV_ZF.Series(i - 1).BorderWidth
                ChartDB(i, 5) = VA_ChartAbkV_ZF.Series(i - 1).BorderDashStyle

                For k = 1 To j
                    Chart(i, k, 1) = VA_ChartAbkV_ZF.Series(i - 1).Points(k - 1).XValue
                    Chart(i, k, 2) = VA_ChartAbkV_ZF.Series(i - 1).Points(k - 1).YValues(0)
                Next k
            Next i
            Call AD_Grafik.AD_Chart_main.AD_Chart_darstellen(Chart, ChartDB)
        End If
    End Sub

End Class
