' Shows a preview of the transverse distribution of the aircraft in two charts, a cumulative
' distribution function and class probabilities, and sets the captions and axis titles from the
' program language index when the form loads. Clicking either chart copies that chart's axis
' settings, series styles and point values into the arrays daten and achse and hands them to
' AD_Grafik.AD_Chart_main.AD_Chart_darstellen. Both click handlers build the same array layout, so
' the receiving method reads either chart the same way.
Imports System.Windows.Forms.DataVisualization.Charting
Imports SELRABEX0.Mod_0

Public Class F_AirField_QV_Vorschau_
    Private Sub F_AirField_QV_Vorschau__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Text Form 
        Me.Text = "AirField - Vorschau Querverteilung der Flugzeuge"

        'Sprach-Index ProgrammEinstellung => Festlegung der Sprache auf dem Form
        Select Case Prog_SPN_index
            ' Prog_SPN_index picks the language of the form texts: 1 gives German texts and 2
            ' gives English texts.
            Case 1  'deutsch
                'Button
                RDO_Q_Vorschau_QV_Button_schliessen.Text = "schließen"

                'Label
                RDO_Q_Vorschau_label_Dia1.Text = "Verteilungsfunktion"
                RDO_Q_Vorschau_label_Dia2.Text = "Klassenwahrscheinlichkeiten"
                Label_AnzKlassen.Text = "Anzahl Klassen:"
                Label_UnterW.Text = "Unter.-W.:"
                Label_KlBreite.Text = "Klassenbreite:"
                Label_StandAbw.Text = "Standardabweichung:"

                'Beschriftung der Diagrammachsen
                RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title = "Querverteilung [mm]"
                RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title = "kum. Wahrscheinlichkeit"
                RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"
            Case 2  'englisch
                'Button
                RDO_Q_Vorschau_QV_Button_schliessen.Text = "close"

                'Label
                RDO_Q_Vorschau_label_Dia1.Text = "Distribution function"
                RDO_Q_Vorschau_label_Dia2.Text = "Class probabilities"
                Label_AnzKlassen.Text = "Number classes:"
                Label_UnterW.Text = "Lower DP:"
                Label_KlBreite.Text = "class width:"
                Label_StandAbw.Text = "Standard deviation:"

                'Beschriftung der Diagrammachsen
                RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title = "Querverteilung [mm]"
                RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title = "cum. probability"
                RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"
            ' Any other index falls through this empty branch and keeps the texts set in the
            ' designer.
            Case Else

        End Select
    End Sub

    Private Sub RDO_Q_Vorschau_QV_Button_schliessen_Click(sender As Object, e As EventArgs) Handles RDO_Q_Vorschau_QV_Button_schliessen.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Packs the distribution-function chart into daten and achse. Row 0 of each array is a header:
    ''' daten(0,0,0) holds the series count, achse(0,1..5) the X axis title, minimum, maximum,
    ''' interval and log flag, and achse(0,6..10) the same for Y. Rows 1 to ser hold one series
    ''' each, one index above the chart's zero-based Series collection.
    ''' </summary>
    Private Sub RDO_Q_Vorschau_QV_chart_VertFunktion_Click(sender As Object, e As EventArgs) Handles RDO_Q_Vorschau_QV_chart_VertFunktion.Click
        Dim ser, ser_Index, ser_pnt_Anz, ser_pnt_max, ser_legend As Integer
        Dim daten(1, 1, 2) As Double
        Dim achse(1, 10) As Object

        'Anzahl Serien im Chart
        ser_legend = 0
        ser = RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Count

        ' A chart without series sends nothing, so no further chart is shown.
        If ser <> 0 Then
            'Serien-Suchschleife nach größtem Punkteanzahl einer Serie
            ser_pnt_max = 0

            ' Finds the longest series so that one rectangular array can hold all of them; series
            ' with 5 and 8 points give ser_pnt_max = 8.
            For ser_Index = 1 To ser Step 1
                If ser_pnt_max < RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).Points.Count Then
                    ser_pnt_max = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).Points.Count
                End If
            Next

            ' ReDim without Preserve drops the placeholder sizes from the Dim and zeroes every
            ' cell. With 2 series and at most 8 points, daten becomes 3 x 9 x 3 elements; rows 6
            ' to 8 of a 5-point series stay 0, so the point count in daten(s,0,0) is the real
            ' length, not the array bound.
            ReDim daten(ser, ser_pnt_max, 2)
            ReDim achse(ser, 10)

            '1. Zeile [0,0,0]: Seriendaten
            daten(0, 0, 0) = ser
            achse(0, 1) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title
            ' Minimum and Maximum are copied as set on the axis; an automatically scaled axis
            ' reports NaN here instead of the range shown on screen.
            achse(0, 2) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Minimum
            achse(0, 3) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Maximum
            achse(0, 4) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Interval

            ' The logarithmic setting is stored as the number 1 or 0, not as a Boolean, in the X
            ' flag slot achse(0,5); the Y axis uses achse(0,10) in the same way.
            If RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.IsLogarithmic = True Then
                achse(0, 5) = 1
            Else
                achse(0, 5) = 0
            End If

            achse(0, 6) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title
            achse(0, 7) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Minimum
            achse(0, 8) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Maximum
            achse(0, 9) = RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Interval

            If RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.IsLogarithmic = True Then
                achse(0, 10) = 1
            Else
                achse(0, 10) = 0
            End If

            '2. Zeile bis Ende (ser.Index + 1): Daten
            For ser_Index = 1 To ser Step 1
                ' Each series writes its point count into column 0 of its own row, next to the
                ' header cell daten(0,0,0).
                ser_pnt_Anz = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).Points.Count

                daten(ser_Index, 0, 0) = ser_pnt_Anz
                ' Name, chart type, colour, border width and dash style go into achse(s,1..5) as
                ' boxed values, because achse is an Object array; columns 6 to 10 of series rows
                ' stay Nothing.
                achse(ser_Index, 1) = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).Name
                achse(ser_Index, 2) = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).ChartType
                achse(ser_Index, 3) = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).Color
                achse(ser_Index, 4) = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).BorderWidth
                achse(ser_Index, 5) = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).BorderDashStyle

                ' Point p lands in daten(s,p,…) with p counted from 1. Column 1 gets the X value
                ' and column 2 only the first Y value, so any further Y values of a point are not
                ' passed on; daten(s,p,0) stays 0 for every p from 1 up.
                For ser_pnt_Index = 1 To ser_pnt_Anz Step 1
                    daten(ser_Index, ser_pnt_Index, 1) = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).Points(ser_pnt_Index - 1).XValue
                    daten(ser_Index, ser_pnt_Index, 2) = RDO_Q_Vorschau_QV_chart_VertFunktion.Series(ser_Index - 1).Points(ser_pnt_Index - 1).YValues(0)
                Next
            Next

            '3.Chart im Form_Chart_Grafik darstellen und Form_Chart_Grafik aufrufen
            AD_Grafik.AD_Chart_main.AD_Chart_darstellen(daten, achse)
        End If
    End Sub

    ''' <summary>
    ''' Same packing as the distribution-function handler, applied to the class-probability chart.
    ''' The layout of daten and achse has to stay identical in both handlers, because the same
    ''' receiving method takes them.
    ''' </summary>
    Private Sub RDO_Q_Vorschau_QV_chart_KlassenWahr_Click(sender As Object, e As EventArgs) Handles RDO_Q_Vorschau_QV_chart_KlassenWahr.Click
        Dim ser, ser_Index, ser_pnt_Anz, ser_pnt_max, ser_legend As Integer
        Dim daten(1, 1, 2) As Double
        Dim achse(1, 10) As Object

        'Anzahl Serien im Chart
        ser_legend = 0
        ser = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Count

        If ser <> 0 Then
            'Serien-Suchschleife nach größtem Punkteanzahl einer Serie
            ser_pnt_max = 0

            ' The longest series sets the second dimension of daten, exactly as in the other
            ' handler.
            For ser_Index = 1 To ser Step 1
                If ser_pnt_max < RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).Points.Count Then
                    ser_pnt_max = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).Points.Count
                End If
            Next

            ' Resizing clears all cells, so shorter series leave zeros beyond their own point
            ' count.
            ReDim daten(ser, ser_pnt_max, 2)
            ReDim achse(ser, 10)

            '1. Zeile [0,0,0]: Seriendaten
            daten(0, 0, 0) = ser
            achse(0, 1) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title
            achse(0, 2) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Minimum
            achse(0, 3) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Maximum
            achse(0, 4) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Interval

            ' The log flag is stored as 1 or 0 in the same header slot positions as for the
            ' distribution chart.
            If RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.IsLogarithmic = True Then
                achse(0, 5) = 1
            Else
                achse(0, 5) = 0
            End If

            achse(0, 6) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title
            achse(0, 7) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Minimum
            achse(0, 8) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Maximum
            achse(0, 9) = RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Interval

            If RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.IsLogarithmic = True Then
                achse(0, 10) = 1
            Else
                achse(0, 10) = 0
            End If

            '2. Zeile bis Ende (ser.Index + 1): Daten
            For ser_Index = 1 To ser Step 1
                ser_pnt_Anz = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).Points.Count

                daten(ser_Index, 0, 0) = ser_pnt_Anz
                ' Series rows follow the chart's Series order, so row s corresponds to Series(s -
                ' 1).
                achse(ser_Index, 1) = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).Name
                achse(ser_Index, 2) = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).ChartType
                achse(ser_Index, 3) = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).Color
                achse(ser_Index, 4) = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).BorderWidth
                achse(ser_Index, 5) = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).BorderDashStyle

                For ser_pnt_Index = 1 To ser_pnt_Anz Step 1
                    ' X values go to column 1 and the first Y value to column 2, indexed from 1
                    ' like the series rows.
                    daten(ser_Index, ser_pnt_Index, 1) = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).Points(ser_pnt_Index - 1).XValue
                    daten(ser_Index, ser_pnt_Index, 2) = RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(ser_Index - 1).Points(ser_pnt_Index - 1).YValues(0)
                Next
            Next

            '3.Chart im Form_Chart_Grafik darstellen und Form_Chart_Grafik aufrufen
            AD_Grafik.AD_Chart_main.AD_Chart_darstellen(daten, achse)
        End If
    End Sub

End Class
