Imports AD_Grafik.AD_Chart_main
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Chart-Daten kopieren und anzeigen
    ''' </summary>
    Private Sub MDB_Chart4_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart4_ASP.Click
        Dim i_sp, k As Integer
        ' Layout: f_ch(0,0,0) holds the curve count, f_ch(s,0,0) the point count of curve s, and
        ' f_ch(s,j,1) and f_ch(s,j,2) the X and Y of point j. All indices are 1-based.
        Dim f_ch(,,) As Double = New Double(1, 1, 2) {}
        Dim axis_x_ch(,) As Object = New Object(1, 10) {}

        ' --- Anzahl der Serien im Chart MDB_Chart4_ASP bestimmen
        i_sp = MDB_Chart4_ASP.Series.Count

        ' --- Chart validieren und weiter, wenn Chart gültig
        If i_sp <> 0 Then

            ' --- Größte Anzahl der Punkte in den Serien bestimmen
            k = 0
            ' k ends as the largest point count, so the shared second dimension fits every curve.
            For i = 1 To i_sp
                If k < MDB_Chart4_ASP.Series(i - 1).Points.Count Then
                    k = MDB_Chart4_ASP.Series(i - 1).Points.Count
                End If
            Next i

            ' --- Arrays neu dimensionieren
            ReDim f_ch(i_sp, k, 2)
            ' Row 0 holds the axes: slots 1-5 for X and 6-10 for Y (title, minimum, maximum,
            ' interval, log flag). Rows 1..i_sp hold each curve's name, type, colour, width and
            ' dash style. Column 0 stays empty.
            ReDim axis_x_ch(i_sp, 10)

            ' --- Anzahl der Serien als Anzahl der Kurven kopieren
            f_ch(0, 0, 0) = i_sp

            ' --- Abszissen-Komponenten kopieren
            axis_x_ch(0, 1) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Title
            axis_x_ch(0, 2) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Minimum
            axis_x_ch(0, 3) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Maximum
            axis_x_ch(0, 4) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Interval
            ' The log setting is passed as 1 or 0, not as a Boolean.
            If MDB_Chart4_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                axis_x_ch(0, 5) = 1
            Else
                axis_x_ch(0, 5) = 0
            End If

            ' --- Ordinaten-Komponenten kopieren
            axis_x_ch(0, 6) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Title
            axis_x_ch(0, 7) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Minimum
            axis_x_ch(0, 8) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Maximum
            axis_x_ch(0, 9) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Interval
            If MDB_Chart4_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                axis_x_ch(0, 10) = 1
            Else
                axis_x_ch(0, 10) = 0
            End If

            ' --- Alle Serien durchlaufen und deren Parameter kopieren
            For i_sp = 1 To i_sp

                ' --- Anzahl der Punkte der Kurve i_sp bestimmen
                k = MDB_Chart4_ASP.Series(i_sp - 1).Points.Count

                ' --- Anzahl der Punkte als Array kopieren
                f_ch(i_sp, 0, 0) = k

                ' --- Kurven-bezogene Parameter kopieren
                axis_x_ch(i_sp, 1) = MDB_Chart4_ASP.Series(i_sp - 1).Name
                ' Chart type, colour and dash style are stored boxed as Object.
                axis_x_ch(i_sp, 2) = MDB_Chart4_ASP.Series(i_sp - 1).ChartType
                axis_x_ch(i_sp, 3) = MDB_Chart4_ASP.Series(i_sp - 1).Color
                axis_x_ch(i_sp, 4) = MDB_Chart4_ASP.Series(i_sp - 1).BorderWidth
                axis_x_ch(i_sp, 5) = MDB_Chart4_ASP.Series(i_sp - 1).BorderDashStyle

                ' --- Alle Punkte der Serie durchlaufen und Werte kopieren
                For j = 1 To k
                    f_ch(i_sp, j, 1) = MDB_Chart4_ASP.Series(i_sp - 1).Points(j - 1).XValue
                    ' Only the first Y value of each point is copied.
                    f_ch(i_sp, j, 2) = MDB_Chart4_ASP.Series(i_sp - 1).Points(j - 1).YValues(0)
                Next j
            Next i_sp

            ' --- Chart darstellen
            AD_Chart_darstellen(f_ch, axis_x_ch)

        End If

    End Sub


End Class
