Imports AD_0.Mod_Localisation
Imports AD_0.Mod_0
Imports AD_Grafik.AD_Chart_main
Imports AD_Error.Mod_Error
Imports AD_0
''' <summary>
''' Preview form for one asphalt material. The four charts are filled from outside, and a click
''' passes a chart's content to AD_Chart_darstellen.
''' </summary>
Public Class F_MDB_Vorschau_ASP_

#Region "Form Load"
    ''' <summary>
    ''' Switches the form and label texts to the language in Prog_SPN_index: 1 is German, 2 is
    ''' English. Any other value keeps the German designer texts. Axis titles and series names are
    ''' not switched here, so an enlarged chart gets the designer's German titles.
    ''' </summary>
    Private Sub F_MDB_Vorschau_ASP__Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Vorschau Materialparameter"
                Label_MatBez.Text = "Materialbezeichnung:"
                Label_MischGArt.Text = "Mischgutart:"
                Label_Para_Hauptkurve.Text = "Parameter Hauptkurve"
                Label_Para_Erm.Text = "Parameter Ermüdungsfunktion"
                Label_Para_Kaelte.Text = "Parameter Kälteverhalten"
                Label_chart_Hauptkurve.Text = "Hauptkurve"
                Label_chart_ETF.Text = "Steifigkeitsmodul-Temperatur-Funktion"
                Label_chart_Erm.Text = "Ermüdungsfunktion"
                Label_chart_Kaelte.Text = "Kälteverhalten"
            Case 2
                Me.Text = "Preview material parameters"
                Label_MatBez.Text = "Material name:"
                Label_MischGArt.Text = "Mix type:"
                Label_Para_Hauptkurve.Text = "Parameter mastercurve"
                Label_Para_Erm.Text = "Parameter fatigue function"
                Label_Para_Kaelte.Text = "Parameter behaviour on low temp."
                Label_chart_Hauptkurve.Text = "Mastercurve"
                Label_chart_ETF.Text = "Stiffness-Temperature-Function"
                Label_chart_Erm.Text = "Fatigue function"
                Label_chart_Kaelte.Text = "Behaviour on low temperature"
        End Select
    End Sub
#End Region

#Region "Klick auf Chart Preview (Grafik wird geöffnet) "
    ''' <summary>
    ''' Copies this chart into two 1-based arrays for AD_Chart_darstellen. Grafik_P(i, j, 1/2) holds
    ''' X and Y of point j in series i. Row and column 0 hold counts. Grafik_Para(0, 1..10) holds
    ''' the axis settings and Grafik_Para(i, 1..5) the settings of series i. The Chart2 to Chart4
    ''' handlers build the same layout, so a change must be made in all four and in
    ''' AD_Chart_darstellen.
    ''' </summary>
    Private Sub MDB_Chart1_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart1_ASP.Click

        Dim Series_anz As Integer
        Dim Punkteanz As Integer
        Dim AnzPunkte_max As Integer
        ' Placeholder sizes only. The ReDim below replaces both arrays whenever the chart has a
        ' series.
        Dim Grafik_P(1, 1, 2) As Double
        Dim Grafik_Para(1, 10) As Object

        ' With no series nothing is copied and no enlarged chart opens.
        Series_anz = MDB_Chart1_ASP.Series.Count

        'Schranke, falls Series nix enthält und die Grafik dann geleert wird
        If Series_anz = 0 Then
        Else

            'maximale Anzahl von Punkten pro Series finden
            AnzPunkte_max = 0
            ' The array must be sized for the longest series. Series and Points are 0-based, hence
            ' i - 1.
            For i = 1 To Series_anz
                If AnzPunkte_max < MDB_Chart1_ASP.Series(i - 1).Points.Count Then
                    AnzPunkte_max = MDB_Chart1_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' The upper bounds equal the counts because index 0 is reserved for counts. For
            ' example, 2 series with 5 and 8 points give Grafik_P(2, 8, 2), i.e. 3 x 9 x 3
            ' elements. Series 1 fills j = 1..5 and its j = 6..8 stay 0.
            ReDim Grafik_P(Series_anz, AnzPunkte_max, 2)
            ReDim Grafik_Para(Series_anz, 10)

            ' The series count is stored as a Double in the point array. The receiver has to read
            ' it from here, not from the array bounds.
            Grafik_P(0, 0, 0) = Series_anz
            'Parameter Grafik f(0,1) Titel X-Achse
            Grafik_Para(0, 1) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Title
            'Parameter Grafik f(0,2) min X-Achse
            Grafik_Para(0, 2) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Minimum
            'Parameter Grafik f(0,3) max X-Achse
            Grafik_Para(0, 3) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Maximum
            'Parameter Grafik f(0,4) Interval X-Achse
            Grafik_Para(0, 4) = MDB_Chart1_ASP.ChartAreas(0).AxisX.Interval
            'Parameter Grafik f(0,5) Log. X-Achse Ja/Nein
            If MDB_Chart1_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                ' The log flag is passed as 1 or 0, not as a Boolean. Minimum, Maximum and
                ' Interval above are copied as the axis returns them. While the axis scales
                ' automatically, Minimum and Maximum read as Double.NaN.
                Grafik_Para(0, 5) = 1
            Else
                Grafik_Para(0, 5) = 0
            End If
            'Parameter Grafik f(0,6) Titel Y-Achse
            Grafik_Para(0, 6) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Title
            'Parameter Grafik f(0,7) min Y-Achse
            Grafik_Para(0, 7) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Minimum
            'Parameter Grafik f(0,8) max Y-Achse
            Grafik_Para(0, 8) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Maximum
            'Parameter Grafik f(0,9) Interval Y-Achse
            Grafik_Para(0, 9) = MDB_Chart1_ASP.ChartAreas(0).AxisY.Interval
            'Parameter Grafik f(0,10) Log. Y-Achse Ja/Nein
            If MDB_Chart1_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                Grafik_Para(0, 10) = 1
            Else
                Grafik_Para(0, 10) = 0
            End If

            'SERIES Parameter
            For i = 1 To Series_anz  'i nummeriert Series der Chart
                'Anzahl der Punkte pro Series
                Punkteanz = MDB_Chart1_ASP.Series(i - 1).Points.Count
                ' This per-series point count is the only way to tell real points from the zero
                ' padding of shorter series. A series with no points stores 0 and adds no points.
                ' Only YValues(0) is copied for each point, so further Y values of a point are
                ' dropped.
                Grafik_P(i, 0, 0) = Punkteanz

                'Parameter Grafik f(i,1) Seriesname
                Grafik_Para(i, 1) = MDB_Chart1_ASP.Series(i - 1).Name
                'Parameter Grafik f(i,2) ChartType
                Grafik_Para(i, 2) = MDB_Chart1_ASP.Series(i - 1).ChartType
                'Parameter Grafik f(i,3) Plotfarbe
                Grafik_Para(i, 3) = MDB_Chart1_ASP.Series(i - 1).Color
                'Parameter Grafik f(i,4) Linienstärke
                Grafik_Para(i, 4) = MDB_Chart1_ASP.Series(i - 1).BorderWidth
                'Parameter Grafik f(i,5) Linienart
                Grafik_Para(i, 5) = MDB_Chart1_ASP.Series(i - 1).BorderDashStyle

                'XY-WERTE
                For j = 1 To Punkteanz  ' j nummeriert die Punkte einer Series
                    'fpunkteX f(i,j,1) X-Werte der Datenpunkte
                    Grafik_P(i, j, 1) = MDB_Chart1_ASP.Series(i - 1).Points(j - 1).XValue
                    'fpunkteY f(i,j,2) Y-Werte der Datenpunkte
                    Grafik_P(i, j, 2) = MDB_Chart1_ASP.Series(i - 1).Points(j - 1).YValues(0)
                Next
            Next

            ' Grafik_Para is an Object array holding a string, Double, enum and Color values. The
            ' receiver has to cast each slot back to the type written here. Only ChartAreas(0) is
            ' read.
            Call AD_Chart_darstellen(Grafik_P, Grafik_Para)

        End If

    End Sub

    ''' <summary>
    ''' Same copy as the Chart1 handler, applied to the stiffness-temperature chart. It must keep
    ''' the same array layout.
    ''' </summary>
    Private Sub MDB_Chart2_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart2_ASP.Click

        Dim Series_anz As Integer
        Dim Punkteanz As Integer
        Dim AnzPunkte_max As Integer
        Dim Grafik_P(1, 1, 2) As Double
        Dim Grafik_Para(1, 10) As Object

        Series_anz = MDB_Chart2_ASP.Series.Count

        'Schranke, falls Series nix enthält und die Grafik dann geleert wird
        If Series_anz = 0 Then
        Else

            'maximale Anzahl von Punkten pro Series finden
            AnzPunkte_max = 0
            For i = 1 To Series_anz
                If AnzPunkte_max < MDB_Chart2_ASP.Series(i - 1).Points.Count Then
                    AnzPunkte_max = MDB_Chart2_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' Index 0 is reserved for counts, so the bounds equal the series count and the longest
            ' point count.
            ReDim Grafik_P(Series_anz, AnzPunkte_max, 2)
            ReDim Grafik_Para(Series_anz, 10)

            Grafik_P(0, 0, 0) = Series_anz
            'Parameter Grafik f(0,1) Titel X-Achse
            Grafik_Para(0, 1) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Title
            'Parameter Grafik f(0,2) min X-Achse
            Grafik_Para(0, 2) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Minimum
            'Parameter Grafik f(0,3) max X-Achse
            Grafik_Para(0, 3) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Maximum
            'Parameter Grafik f(0,4) Interval X-Achse
            Grafik_Para(0, 4) = MDB_Chart2_ASP.ChartAreas(0).AxisX.Interval
            'Parameter Grafik f(0,5) Log. X-Achse Ja/Nein
            If MDB_Chart2_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                Grafik_Para(0, 5) = 1
            Else
                Grafik_Para(0, 5) = 0
            End If
            'Parameter Grafik f(0,6) Titel Y-Achse
            Grafik_Para(0, 6) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Title
            'Parameter Grafik f(0,7) min Y-Achse
            Grafik_Para(0, 7) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Minimum
            'Parameter Grafik f(0,8) max Y-Achse
            Grafik_Para(0, 8) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Maximum
            'Parameter Grafik f(0,9) Interval Y-Achse
            Grafik_Para(0, 9) = MDB_Chart2_ASP.ChartAreas(0).AxisY.Interval
            'Parameter Grafik f(0,10) Log. Y-Achse Ja/Nein
            If MDB_Chart2_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                Grafik_Para(0, 10) = 1
            Else
                Grafik_Para(0, 10) = 0
            End If

            'SERIES Parameter
            For i = 1 To Series_anz  'i nummeriert Series der Chart
                'Anzahl der Punkte pro Series
                Punkteanz = MDB_Chart2_ASP.Series(i - 1).Points.Count
                Grafik_P(i, 0, 0) = Punkteanz

                'Parameter Grafik f(i,1) Seriesname
                Grafik_Para(i, 1) = MDB_Chart2_ASP.Series(i - 1).Name
                'Parameter Grafik f(i,2) ChartType
                Grafik_Para(i, 2) = MDB_Chart2_ASP.Series(i - 1).ChartType
                'Parameter Grafik f(i,3) Plotfarbe
                Grafik_Para(i, 3) = MDB_Chart2_ASP.Series(i - 1).Color
                'Parameter Grafik f(i,4) Linienstärke
                Grafik_Para(i, 4) = MDB_Chart2_ASP.Series(i - 1).BorderWidth
                'Parameter Grafik f(i,5) Linienart
                Grafik_Para(i, 5) = MDB_Chart2_ASP.Series(i - 1).BorderDashStyle

                'XY-WERTE
                For j = 1 To Punkteanz  ' j nummeriert die Punkte einer Series
                    'fpunkteX f(i,j,1) X-Werte der Datenpunkte
                    Grafik_P(i, j, 1) = MDB_Chart2_ASP.Series(i - 1).Points(j - 1).XValue
                    'fpunkteY f(i,j,2) Y-Werte der Datenpunkte
                    Grafik_P(i, j, 2) = MDB_Chart2_ASP.Series(i - 1).Points(j - 1).YValues(0)
                Next
            Next

            Call AD_Chart_darstellen(Grafik_P, Grafik_Para)

        End If
    End Sub

    ''' <summary>
    ''' Same copy as the Chart1 handler, applied to the fatigue chart. It must keep the same array
    ''' layout.
    ''' </summary>
    Private Sub MDB_Chart3_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart3_ASP.Click
        Dim Series_anz As Integer
        Dim Punkteanz As Integer
        Dim AnzPunkte_max As Integer
        Dim Grafik_P(1, 1, 2) As Double
        Dim Grafik_Para(1, 10) As Object

        Series_anz = MDB_Chart3_ASP.Series.Count

        'Schranke, falls Series nix enthält und die Grafik dann geleert wird
        If Series_anz = 0 Then
        Else

            'maximale Anzahl von Punkten pro Series finden
            AnzPunkte_max = 0
            For i = 1 To Series_anz
                If AnzPunkte_max < MDB_Chart3_ASP.Series(i - 1).Points.Count Then
                    AnzPunkte_max = MDB_Chart3_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' Index 0 is reserved for counts, so the bounds equal the series count and the longest
            ' point count.
            ReDim Grafik_P(Series_anz, AnzPunkte_max, 2)
            ReDim Grafik_Para(Series_anz, 10)

            Grafik_P(0, 0, 0) = Series_anz
            'Parameter Grafik f(0,1) Titel X-Achse
            Grafik_Para(0, 1) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Title
            'Parameter Grafik f(0,2) min X-Achse
            Grafik_Para(0, 2) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Minimum
            'Parameter Grafik f(0,3) max X-Achse
            Grafik_Para(0, 3) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Maximum
            'Parameter Grafik f(0,4) Interval X-Achse
            Grafik_Para(0, 4) = MDB_Chart3_ASP.ChartAreas(0).AxisX.Interval
            'Parameter Grafik f(0,5) Log. X-Achse Ja/Nein
            If MDB_Chart3_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                Grafik_Para(0, 5) = 1
            Else
                Grafik_Para(0, 5) = 0
            End If
            'Parameter Grafik f(0,6) Titel Y-Achse
            Grafik_Para(0, 6) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Title
            'Parameter Grafik f(0,7) min Y-Achse
            Grafik_Para(0, 7) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Minimum
            'Parameter Grafik f(0,8) max Y-Achse
            Grafik_Para(0, 8) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Maximum
            'Parameter Grafik f(0,9) Interval Y-Achse
            Grafik_Para(0, 9) = MDB_Chart3_ASP.ChartAreas(0).AxisY.Interval
            'Parameter Grafik f(0,10) Log. Y-Achse Ja/Nein
            If MDB_Chart3_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                Grafik_Para(0, 10) = 1
            Else
                Grafik_Para(0, 10) = 0
            End If

            'SERIES Parameter
            For i = 1 To Series_anz  'i nummeriert Series der Chart
                'Anzahl der Punkte pro Series
                Punkteanz = MDB_Chart3_ASP.Series(i - 1).Points.Count
                Grafik_P(i, 0, 0) = Punkteanz

                'Parameter Grafik f(i,1) Seriesname
                Grafik_Para(i, 1) = MDB_Chart3_ASP.Series(i - 1).Name
                'Parameter Grafik f(i,2) ChartType
                Grafik_Para(i, 2) = MDB_Chart3_ASP.Series(i - 1).ChartType
                'Parameter Grafik f(i,3) Plotfarbe
                Grafik_Para(i, 3) = MDB_Chart3_ASP.Series(i - 1).Color
                'Parameter Grafik f(i,4) Linienstärke
                Grafik_Para(i, 4) = MDB_Chart3_ASP.Series(i - 1).BorderWidth
                'Parameter Grafik f(i,5) Linienart
                Grafik_Para(i, 5) = MDB_Chart3_ASP.Series(i - 1).BorderDashStyle

                'XY-WERTE
                For j = 1 To Punkteanz  ' j nummeriert die Punkte einer Series
                    'fpunkteX f(i,j,1) X-Werte der Datenpunkte
                    Grafik_P(i, j, 1) = MDB_Chart3_ASP.Series(i - 1).Points(j - 1).XValue
                    'fpunkteY f(i,j,2) Y-Werte der Datenpunkte
                    Grafik_P(i, j, 2) = MDB_Chart3_ASP.Series(i - 1).Points(j - 1).YValues(0)
                Next
            Next

            Call AD_Chart_darstellen(Grafik_P, Grafik_Para)

        End If
    End Sub

    ''' <summary>
    ''' Same copy as the Chart1 handler, applied to the low-temperature stress chart. It must keep
    ''' the same array layout.
    ''' </summary>
    Private Sub MDB_Chart4_ASP_Click(sender As Object, e As EventArgs) Handles MDB_Chart4_ASP.Click
        Dim Series_anz As Integer
        Dim Punkteanz As Integer
        Dim AnzPunkte_max As Integer
        Dim Grafik_P(1, 1, 2) As Double
        Dim Grafik_Para(1, 10) As Object

        Series_anz = MDB_Chart4_ASP.Series.Count

        'Schranke, falls Series nix enthält und die Grafik dann geleert wird
        If Series_anz = 0 Then
        Else

            'maximale Anzahl von Punkten pro Series finden
            AnzPunkte_max = 0
            For i = 1 To Series_anz
                If AnzPunkte_max < MDB_Chart4_ASP.Series(i - 1).Points.Count Then
                    AnzPunkte_max = MDB_Chart4_ASP.Series(i - 1).Points.Count
                End If
            Next

            ' Index 0 is reserved for counts, so the bounds equal the series count and the longest
            ' point count.
            ReDim Grafik_P(Series_anz, AnzPunkte_max, 2)
            ReDim Grafik_Para(Series_anz, 10)

            Grafik_P(0, 0, 0) = Series_anz
            'Parameter Grafik f(0,1) Titel X-Achse
            Grafik_Para(0, 1) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Title
            'Parameter Grafik f(0,2) min X-Achse
            Grafik_Para(0, 2) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Minimum
            'Parameter Grafik f(0,3) max X-Achse
            Grafik_Para(0, 3) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Maximum
            'Parameter Grafik f(0,4) Interval X-Achse
            Grafik_Para(0, 4) = MDB_Chart4_ASP.ChartAreas(0).AxisX.Interval
            'Parameter Grafik f(0,5) Log. X-Achse Ja/Nein
            If MDB_Chart4_ASP.ChartAreas(0).AxisX.IsLogarithmic = True Then
                Grafik_Para(0, 5) = 1
            Else
                Grafik_Para(0, 5) = 0
            End If
            'Parameter Grafik f(0,6) Titel Y-Achse
            Grafik_Para(0, 6) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Title
            'Parameter Grafik f(0,7) min Y-Achse
            Grafik_Para(0, 7) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Minimum
            'Parameter Grafik f(0,8) max Y-Achse
            Grafik_Para(0, 8) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Maximum
            'Parameter Grafik f(0,9) Interval Y-Achse
            Grafik_Para(0, 9) = MDB_Chart4_ASP.ChartAreas(0).AxisY.Interval
            'Parameter Grafik f(0,10) Log. Y-Achse Ja/Nein
            If MDB_Chart4_ASP.ChartAreas(0).AxisY.IsLogarithmic = True Then
                Grafik_Para(0, 10) = 1
            Else
                Grafik_Para(0, 10) = 0
            End If

            'SERIES Parameter
            For i = 1 To Series_anz  'i nummeriert Series der Chart
                'Anzahl der Punkte pro Series
                Punkteanz = MDB_Chart4_ASP.Series(i - 1).Points.Count
                Grafik_P(i, 0, 0) = Punkteanz

                'Parameter Grafik f(i,1) Seriesname
                Grafik_Para(i, 1) = MDB_Chart4_ASP.Series(i - 1).Name
                'Parameter Grafik f(i,2) ChartType
                Grafik_Para(i, 2) = MDB_Chart4_ASP.Series(i - 1).ChartType
                'Parameter Grafik f(i,3) Plotfarbe
                Grafik_Para(i, 3) = MDB_Chart4_ASP.Series(i - 1).Color
                'Parameter Grafik f(i,4) Linienstärke
                Grafik_Para(i, 4) = MDB_Chart4_ASP.Series(i - 1).BorderWidth
                'Parameter Grafik f(i,5) Linienart
                Grafik_Para(i, 5) = MDB_Chart4_ASP.Series(i - 1).BorderDashStyle

                'XY-WERTE
                For j = 1 To Punkteanz  ' j nummeriert die Punkte einer Series
                    'fpunkteX f(i,j,1) X-Werte der Datenpunkte
                    Grafik_P(i, j, 1) = MDB_Chart4_ASP.Series(i - 1).Points(j - 1).XValue
                    'fpunkteY f(i,j,2) Y-Werte der Datenpunkte
                    Grafik_P(i, j, 2) = MDB_Chart4_ASP.Series(i - 1).Points(j - 1).YValues(0)
                Next
            Next

            Call AD_Chart_darstellen(Grafik_P, Grafik_Para)

        End If
    End Sub

#End Region

End Class
