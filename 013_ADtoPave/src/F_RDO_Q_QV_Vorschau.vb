' Shows two charts, one headed as a distribution function and one as class probabilities, with
' captions in German or English chosen by the shared Prog_SPN_index when the form loads. Clicking
' either chart copies its axis settings, series styles and points into a numeric array and an
' object array and passes both to AD_Chart_darstellen. Both click handlers fill the same array
' layout, which the receiving routine reads. The close button only hides the form, so its charts
' and labels keep their contents until the form is shown again.
Imports System.Math
Imports System.Globalization.CultureInfo
Imports AD_0
Imports AD_Grafik


Public Class F_RDO_Q_QV_Vorschau

    Private Sub F_RDO_Q_QV_Vorschau_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load


        ' Only the values 1 (German) and 2 (English) set any text; any other value leaves the
        ' designer captions unchanged.
        Select Case Prog_SPN_index
            Case 1
                'Sprache deutsch:
                Me.RDO_Q_Vorschau_QV_Button_schliessen.Text = "schließen"
                Me.RDO_Q_Vorschau_label_Dia1.Text = "Verteilungsfunktion"
                Me.RDO_Q_Vorschau_label_Dia2.Text = "Klassenwahrscheinlichkeiten"

                Me.Label_AnzKlassen.Text = "Anzahl Klassen:"
                Me.Label_UnterW.Text = "Unter.-W.:"
                Me.Label_KlBreite.Text = "Klassenbreite:"
                Me.Label_StandAbw.Text = "Standardabweichung:"

                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title = "Querverteilung [cm]"
                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title = "kum. Wahrscheinlichkeit"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"

            Case 2
                'Sprache englisch:
                Me.RDO_Q_Vorschau_QV_Button_schliessen.Text = "close"
                Me.RDO_Q_Vorschau_label_Dia1.Text = "Distribution function"
                Me.RDO_Q_Vorschau_label_Dia2.Text = "Class probabilities"

                Me.Label_AnzKlassen.Text = "Number classes:"
                Me.Label_UnterW.Text = "Lower DP:"
                Me.Label_KlBreite.Text = "class width:"
                Me.Label_StandAbw.Text = "Standard deviation:"

                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title = "Querverteilung [cm]"
                Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title = "cum. probability"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"

        End Select

    End Sub

    Private Sub RDO_Q_Vorschau_QV_Button_schliessen_Click(sender As System.Object, e As System.EventArgs) Handles RDO_Q_Vorschau_QV_Button_schliessen.Click
        ' Hide instead of Close keeps this form instance and its chart data alive, so a later Show
        ' on the same instance still works.
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Packs this chart into two arrays. Numeric array: (0,0,0) holds the series count, (i,0,0) the
    ''' point count of series i, and (i,j,1) and (i,j,2) the X and first Y value of point j, with i
    ''' and j counted from 1. Object array: row 0 holds X-axis settings in columns 1 to 5 and Y-axis
    ''' settings in columns 6 to 10, and row i holds the style of series i in columns 1 to 5. Column
    ''' 0 is never written.
    ''' </summary>
    Private Sub RDO_Q_Vorschau_QV_chart_VertFunktion_Click(sender As System.Object, e As System.EventArgs) Handles RDO_Q_Vorschau_QV_chart_VertFunktion.Click
        Dim AnzReihen As Integer

        ' ReDim below replaces these arrays, without Preserve, before anything is stored in them.
        Dim Num_Chart_data(1, 1, 2) As Double
        Dim Txt_Chart_data(1, 10) As Object

        AnzReihen = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Count

        ' With no series there is nothing to pack, so AD_Chart_darstellen is not called.
        If AnzReihen = 0 Then Exit Sub
        Dim AnzPkt As Integer = 0
        ' Finds the longest series so that one rectangular array fits all of them; for example,
        ' series with 5 and 8 points give AnzPkt = 8.
        For i = 1 To AnzReihen
            If AnzPkt < Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).Points.Count Then
                AnzPkt = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).Points.Count
            End If
        Next i

        ' Continuing the example, the array becomes (2, 8, 2); series 1 leaves slots 6 to 8 at
        ' zero, and only its stored count of 5 marks which of its points are real.
        ReDim Num_Chart_data(AnzReihen, AnzPkt, 2)
        ReDim Txt_Chart_data(AnzReihen, 10)

        'Daten eintragen:
        'Grundeinstellungen:
        Num_Chart_data(0, 0, 0) = AnzReihen

        Txt_Chart_data(0, 1) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Title
        Txt_Chart_data(0, 2) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Minimum
        Txt_Chart_data(0, 3) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Maximum
        Txt_Chart_data(0, 4) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Interval
        ' Logarithmic scaling is stored as 1 or 0 rather than as a Boolean.
        If Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.IsLogarithmic = True Then
            Txt_Chart_data(0, 5) = 1
        Else
            Txt_Chart_data(0, 5) = 0
        End If

        Txt_Chart_data(0, 6) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Title
        Txt_Chart_data(0, 7) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Minimum
        Txt_Chart_data(0, 8) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Maximum
        Txt_Chart_data(0, 9) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Interval
        If Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.IsLogarithmic = True Then
            Txt_Chart_data(0, 10) = 1
        Else
            Txt_Chart_data(0, 10) = 0
        End If

        ' Series are read in collection order, so row i always matches Series(i - 1).
        For i = 1 To AnzReihen

            ' AnzPkt is reused here for the current series only, overwriting the maximum found
            ' above.
            AnzPkt = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).Points.Count
            Num_Chart_data(i, 0, 0) = AnzPkt


            Txt_Chart_data(i, 1) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).Name
            Txt_Chart_data(i, 2) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).ChartType
            Txt_Chart_data(i, 3) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).Color
            Txt_Chart_data(i, 4) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).BorderWidth
            Txt_Chart_data(i, 5) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).BorderDashStyle

            ' Only the first Y value of each point is copied; any further Y values are not passed
            ' on.
            For j = 1 To AnzPkt
                Num_Chart_data(i, j, 1) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).Points(j - 1).XValue
                Num_Chart_data(i, j, 2) = Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(i - 1).Points(j - 1).YValues(0)
            Next j

        Next i

        AD_Chart_darstellen(Num_Chart_data, Txt_Chart_data)

    End Sub

    ''' <summary>
    ''' Does the same packing as the distribution chart handler, for the class-probability chart; a
    ''' change to the array layout has to be made in both handlers to stay consistent.
    ''' </summary>
    Private Sub RDO_Q_Vorschau_QV_chart_KlassenWahr_Click(sender As System.Object, e As System.EventArgs) Handles RDO_Q_Vorschau_QV_chart_KlassenWahr.Click
        Dim AnzReihen As Integer

        Dim Num_Chart_data(1, 1, 2) As Double
        Dim Txt_Chart_data(1, 10) As Object

        AnzReihen = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Count

        If AnzReihen = 0 Then Exit Sub
        Dim AnzPkt As Integer = 0
        For i = 1 To AnzReihen
            If AnzPkt < Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).Points.Count Then
                AnzPkt = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).Points.Count
            End If
        Next i

        ReDim Num_Chart_data(AnzReihen, AnzPkt, 2)
        ReDim Txt_Chart_data(AnzReihen, 10)

        'Daten eintragen:
        'Grundeinstellungen:
        Num_Chart_data(0, 0, 0) = AnzReihen

        Txt_Chart_data(0, 1) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title
        Txt_Chart_data(0, 2) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Minimum
        Txt_Chart_data(0, 3) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Maximum
        Txt_Chart_data(0, 4) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Interval
        If Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.IsLogarithmic = True Then
            Txt_Chart_data(0, 5) = 1
        Else
            Txt_Chart_data(0, 5) = 0
        End If

        Txt_Chart_data(0, 6) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title
        Txt_Chart_data(0, 7) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Minimum
        Txt_Chart_data(0, 8) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Maximum
        Txt_Chart_data(0, 9) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Interval
        If Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.IsLogarithmic = True Then
            Txt_Chart_data(0, 10) = 1
        Else
            Txt_Chart_data(0, 10) = 0
        End If

        For i = 1 To AnzReihen

            AnzPkt = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).Points.Count
            ' This per-series count is what separates real points from the zero padding of shorter
            ' series.
            Num_Chart_data(i, 0, 0) = AnzPkt


            Txt_Chart_data(i, 1) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).Name
            Txt_Chart_data(i, 2) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).ChartType
            Txt_Chart_data(i, 3) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).Color
            Txt_Chart_data(i, 4) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).BorderWidth
            Txt_Chart_data(i, 5) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).BorderDashStyle

            For j = 1 To AnzPkt
                Num_Chart_data(i, j, 1) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).Points(j - 1).XValue
                Num_Chart_data(i, j, 2) = Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(i - 1).Points(j - 1).YValues(0)
            Next j

        Next i

        ' The arrays carry no marker of which chart was clicked; only the axis titles and series
        ' names stored above tell the two charts apart.
        AD_Chart_darstellen(Num_Chart_data, Txt_Chart_data)

    End Sub

End Class
