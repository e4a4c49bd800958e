' Previews a material's stiffness master curve and fatigue function on two charts, together with
' their split into probability classes, with German or English captions chosen by Prog_SPN_index.
' Picking an entry in either combo box converts the numbers in Prob_Mat_txt_Nr and
' Prob_Mat_txt_SNr and reads the record through RSO_Diskr_Mat_VD_einlesen. It then draws test
' points, a mean line, one curve per class between neighbouring class boundaries, or columns of
' class probabilities. The data come from the shared arrays MDB_Daten_Steif, MDB_Daten_prob and
' Prob_Mat_Diskr; a failing call sets Prog_Error and closes the form. Clicking a chart copies its
' axes and series into arrays for AD_Chart_darstellen.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0
Imports AD_1
Imports AD_DatVerw
Imports AD_Grafik

Public Class F_RSO_Diskr_Vorschau
    ''' <summary>
    ''' Prog_SPN_index 1 gives German captions and 2 gives English ones; any other value keeps the
    ''' designer captions. The combo entries are filled only when Prog_Abfrage is 1. Their order is
    ''' what the two SelectedIndexChanged handlers rely on: the selected position plus one picks the
    ''' drawing.
    ''' </summary>
    Private Sub F_RSO_Diskr_Vorschau_Load(sender As Object, e As EventArgs) Handles Me.Load
        Select Case Prog_SPN_index
            Case 1
                Button1.Text = "schließen"
                Label_Darst_Dia1.Text = "Darstellung:"
                Label_Darst_Dia2.Text = "Darstellung:"
                Label_AnzKlassen_Dia1.Text = "Anzahl Klassen:"
                Label_UnterW_Dia1.Text = "Unter.-W.:"
                If Prog_Abfrage = 1 Then
                    Prob_Mat_MasterE_combo.Items.Clear()
                    Prob_Mat_MasterE_combo.Items.Add("Hauptkurve (linearisiert)")
                    Prob_Mat_MasterE_combo.Items.Add("Klassenwahrscheinlichkeiten")
                    Prob_Mat_MasterE_combo.Items.Add("Steifigkeitsmodul-Temperatur-Funktion")


                    Prob_Mat_Erm_combo.Items.Clear()
                    Prob_Mat_Erm_combo.Items.Add("Ermüdungsfunktion")
                    Prob_Mat_Erm_combo.Items.Add("Klassenwahrscheinlichkeiten")
                End If
            Case 2
                Button1.Text = "close"
                Label_Darst_Dia1.Text = "Display:"
                Label_Darst_Dia2.Text = "Display:"
                Label_AnzKlassen_Dia1.Text = "Number classes:"
                Label_AnzKlassen_Dia2.Text = "Number classes:"
                Label_UnterW_Dia1.Text = "Lower DP:"
                Label_UnterW_Dia2.Text = "Lower DP:"
                If Prog_Abfrage = 1 Then
                    Prob_Mat_MasterE_combo.Items.Clear()
                    Prob_Mat_MasterE_combo.Items.Add("Mastercurve (linearised)")
                    Prob_Mat_MasterE_combo.Items.Add("Class probabilities")
                    Prob_Mat_MasterE_combo.Items.Add("Stiffness-Temperature-Function")

                    Prob_Mat_Erm_combo.Items.Clear()
                    Prob_Mat_Erm_combo.Items.Add("Fatigue function")
                    Prob_Mat_Erm_combo.Items.Add("Class probabilities")
                End If

        End Select
        ' Moving from no selection to index 0 raises SelectedIndexChanged, so both charts are
        ' drawn once while the form loads. When Prog_Abfrage is not 1 the combos are left
        ' untouched and nothing is drawn here.
        If Prog_Abfrage = 1 Then
            Prob_Mat_MasterE_combo.SelectedIndex = 0
            Prob_Mat_Erm_combo.SelectedIndex = 0
        End If

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' A modal dialog is only hidden by Close (not disposed), so the form instance and its drawn
        ' charts stay available to the caller; Hide would leave the owner disabled under Mono.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Redraws the stiffness chart for the chosen entry. Entry 1 draws test points, the mean line y
    ''' = slope·x + intercept and one curve per class. Entry 2 draws the class probabilities as
    ''' columns. Entry 3 maps the class curves to stiffness over temperature. The data come from
    ''' RSO_Diskr_Mat_VD_einlesen and Prob_Diskr_Mat_Kl_W_MasterE, and any error code above zero
    ''' from either jumps to Error1.
    ''' </summary>
    Private Sub Prob_Mat_MasterE_combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Prob_Mat_MasterE_combo.SelectedIndexChanged
        Dim chartr, x_klassen, Fehler, nr, nr_Schicht, anz_ref, Anzahl_Kl As Integer
        Dim wert As Double
        Dim grenze_O, grenze_U, wert2 As Double
        Dim Punkte(1, 1), Punkte1(1), Punkte2(1) As Double
        Dim Prob_Mat_Diskr_KlW_EK(1, 1) As Object
        Dim log_y_p(1, 1) As Double
        ' MDB_y_p_Bez starts with upper bound 1. The mean-line branch treats an upper bound below
        ' 4 as no coefficients delivered; slots 3 and 4 are the slope and intercept of the mean
        ' line.
        Dim MDB_y_p_Bez(1) As Double
        Dim ref_log_y_p(1, 1) As Double
        '----------------------------------------------------------------- 
        'Darstellung des Vergleichs der gemittelten Mastercruve mit der Skalierten Masterkurve
        '-----------------------------------------------------------------
        anz_ref = Prob_Mat_MasterE_combo.SelectedIndex + 1

        ' With no selection, SelectedIndex is -1, so anz_ref is 0 and nothing is drawn; an empty
        ' name box also skips everything. nr and nr_Schicht are converted implicitly from text, so
        ' non-numeric text raises a conversion exception instead of reaching Error1.
        If anz_ref = 0 Or Prob_Mat_txt_Bez.Text = "" Then
        Else : nr = Prob_Mat_txt_Nr.Text
            nr_Schicht = Prob_Mat_txt_SNr.Text
            'Bedingung: es darf nur MW oder Singlescs ausgewählt worden
            '1: MW, 4:Singlescs
            If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(nr, 2) = 0 Then
            Else
                ' The reader is skipped for model types 1 and 4 when column 2 of the probability
                ' row is 0, and for type 3 when column 4 is 0. Example: type 3 with
                ' MDB_Daten_prob(nr, 4) = 5 reads; type 1 with MDB_Daten_prob(nr, 2) = 0 skips, so
                ' MDB_y_p_Bez keeps its single-slot size and entry 1 ends with an empty chart.
                If MDB_Daten_Steif(0, 1) <> 3 OrElse MDB_Daten_prob(nr, 4) <> 0 Then
                    ' Mode 1 reads stiffness data. The test points are used from
                    ' Prob_Mat_Diskr_KlW_EK, with the count in (0, 1), x in column 1 and y in
                    ' column 2, and the mean-line coefficients from MDB_y_p_Bez.
                    Call RSO_Diskr_Mat_VD_einlesen(1, MDB_Name, nr, MDB_Daten_Steif, MDB_Daten_prob, MDB_Daten_Ermued, Prob_Mat_Diskr_KlW_EK, MDB_y_p_Bez, Fehler)
                    If Fehler > 0 Then GoTo Error1
                    'Eintragung in Diagramm
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        ' Test points are drawn only for types 1 and 4 and only for entry 1. The
                        ' mean-line step checks whether this series exists, so it can add to it
                        ' instead of clearing.
                        If anz_ref = 1 Then
                            Prob_Vorschau_chart_MasterE.Series.Clear()
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title = "x* (m,f,T)"
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title = "E* (Emin,Emax,E)"

                            chartr = 0
                            Prob_Vorschau_chart_MasterE.Series.Add(chartr)
                            Prob_Vorschau_chart_MasterE.Series(chartr).ChartType = DataVisualization.Charting.SeriesChartType.Point
                            Prob_Vorschau_chart_MasterE.Series(chartr).BorderWidth = 4
                            Prob_Vorschau_chart_MasterE.Series(chartr).Color = Drawing.Color.Blue
                            Prob_Vorschau_chart_MasterE.Series(chartr).Name = "VD"
                            ' The loop bound comes from the count slot (0, 1), so rows 1 to count
                            ' hold the points.
                            For x_vd = 1 To Prob_Mat_Diskr_KlW_EK(0, 1)
                                Prob_Vorschau_chart_MasterE.Series(chartr).Points.AddXY(Prob_Mat_Diskr_KlW_EK(x_vd, 1), Prob_Mat_Diskr_KlW_EK(x_vd, 2))
                            Next
                        End If
                    End If
                End If
            End If
            ' Entry 1: the mean line and, when the layer has several classes, one curve per class
            ' on the same axes.
            If anz_ref = 1 Then
                ' Without data from the reader there are no mean line coefficients: the chart is
                ' emptied and nothing else is drawn.
                If UBound(MDB_y_p_Bez) < 4 Then Prob_Vorschau_chart_MasterE.Series.Clear() : Exit Sub
                'Statistikkurve :
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                    ' With the test-point series present, the mean line goes to position 1 (chartr
                    ' = 2); otherwise the chart is cleared and it goes to position 0. Type 3 never
                    ' gets test points, so it always clears.
                    If Prob_Vorschau_chart_MasterE.Series.Count = 1 Then
                        chartr = 2
                    Else : Prob_Vorschau_chart_MasterE.Series.Clear()
                        chartr = 1
                    End If
                End If
                If MDB_Daten_Steif(0, 1) = 3 Then Prob_Vorschau_chart_MasterE.Series.Clear() : chartr = 1
                Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title = "x* (m,f,T)"
                Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title = "E* (Emin,Emax,E)"
                ' The number passed to Add becomes a temporary series name. The series is then
                ' addressed by position, which equals chartr - 1 because it was appended last, and
                ' renamed afterwards.
                Prob_Vorschau_chart_MasterE.Series.Add(chartr - 1)
                Prob_Vorschau_chart_MasterE.Series(chartr - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Prob_Vorschau_chart_MasterE.Series(chartr - 1).BorderWidth = 2
                Prob_Vorschau_chart_MasterE.Series(chartr - 1).Color = Drawing.Color.Red
                Select Case Prog_SPN_index
                    Case 1
                        Prob_Vorschau_chart_MasterE.Series(chartr - 1).Name = "Mittelwert"
                    Case 2
                        Prob_Vorschau_chart_MasterE.Series(chartr - 1).Name = "Average value"
                End Select
                ' The mean line is straight, so three points are enough; x = -3, 1 and 7 span the
                ' fixed axis from -4 to 8. Example: slope 0.5 and intercept 2 give y = 0.5, 2.5
                ' and 5.5.
                ReDim Punkte(3, 2)
                Punkte(1, 1) = -3
                Punkte(2, 1) = 1
                Punkte(3, 1) = 7
                For x_klassen = 1 To 3
                    Punkte(x_klassen, 2) = MDB_y_p_Bez(3) * Punkte(x_klassen, 1) + MDB_y_p_Bez(4)
                    Prob_Vorschau_chart_MasterE.Series(chartr - 1).Points.AddXY(Punkte(x_klassen, 1), Punkte(x_klassen, 2))
                Next
                ' The axis range is fixed and does not depend on the data, so points outside -4 to
                ' 8 fall off the visible area.
                Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Minimum = -4
                Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Maximum = 8
                Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Interval = 1

                ' Class curves are drawn only when column 3 of the layer row is non-zero and
                ' column 4, the class count, is not 1.
                If Prob_Mat_Diskr(nr_Schicht, 3) = 0 Or Prob_Mat_Diskr(nr_Schicht, 4) = 1 Then
                Else : Call Prob_Diskr_Mat_Kl_W_MasterE(nr_Schicht, MDB_y_p_Bez, Prob_Mat_Diskr_KlW_EK, Punkte1, wert, grenze_U, grenze_O, Punkte2, Anzahl_Kl, Fehler)
                    If Fehler > 0 Then GoTo Error1

                    ' New class series are appended after the points and the mean line already on
                    ' the chart.
                    chartr = Prob_Vorschau_chart_MasterE.Series.Count
                    ' The class count is taken from the layer row and overrides the value the
                    ' routine returned.
                    Anzahl_Kl = Prob_Mat_Diskr(nr_Schicht, 4)

                    ' 21 abscissae run from -3 to 7 in steps of 0.5 (-3 + 20·0.5 = 7), the same
                    ' span as the mean line.
                    ReDim Punkte(21, 2)
                    For x_klassen = 1 To 21
                        Punkte(x_klassen, 1) = -3 + (x_klassen - 1) * 0.5
                    Next
                    ' Row i holds the offset curve for class boundary i. Rows run from 0 to
                    ' Anzahl_Kl, so K classes have K + 1 boundaries. Prob_Mat_koj takes the point
                    ' count, x, the two limits and the boundary value Punkte2(i).
                    ReDim log_y_p(Anzahl_Kl, 21)
                    For i = 0 To Anzahl_Kl
                        For x_klassen = 1 To 21
                            log_y_p(i, x_klassen) = Prob_Mat_koj(Prob_Mat_Diskr_KlW_EK(0, 1), Punkte(x_klassen, 1), grenze_U, grenze_O, Punkte2(i))
                        Next
                    Next
                    ReDim ref_log_y_p(Anzahl_Kl, 21)
                    For i = 0 To Anzahl_Kl
                        For x_klassen = 1 To 21
                            wert2 = MDB_y_p_Bez(3) * Punkte(x_klassen, 1) + MDB_y_p_Bez(4)
                            ' Boundaries in the lower half lie below the mean line and the rest
                            ' above it, scaled by wert. Anzahl_Kl / 2 is a floating division: with
                            ' 5 classes it is 2.5, so boundaries 0, 1 and 2 are subtracted and 3,
                            ' 4 and 5 are added.
                            If i < Anzahl_Kl / 2 Then
                                ref_log_y_p(i, x_klassen) = wert2 - wert * log_y_p(i, x_klassen)
                            Else : ref_log_y_p(i, x_klassen) = wert2 + wert * log_y_p(i, x_klassen)
                            End If
                        Next
                    Next
                    ' Each class curve lies midway between its two bounding curves, i - 1 and i.
                    For x_klassen_i = 1 To Anzahl_Kl
                        chartr = chartr + 1
                        Prob_Vorschau_chart_MasterE.Series.Add(chartr - 1)
                        Prob_Vorschau_chart_MasterE.Series(chartr - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        Prob_Vorschau_chart_MasterE.Series(chartr - 1).BorderWidth = 2
                        Prob_Vorschau_chart_MasterE.Series(chartr - 1).Name = "Kl_" & x_klassen_i
                        ' Colours follow position. The first class is LawnGreen, the last
                        ' RoyalBlue, the middle class of an odd count red, lower classes
                        ' LightGreen and upper ones LightBlue. With 5 classes: LawnGreen,
                        ' LightGreen, Red, LightBlue, RoyalBlue. With 4 classes none is red,
                        ' because (4 + 1) / 2 = 2.5. A single class is drawn red.
                        If Anzahl_Kl > 1 Then
                            If x_klassen_i = 1 Or x_klassen_i = Anzahl_Kl Then
                                If x_klassen_i = 1 Then
                                    Prob_Vorschau_chart_MasterE.Series(chartr - 1).Color = Drawing.Color.LawnGreen
                                End If
                                If x_klassen_i = Anzahl_Kl Then
                                    Prob_Vorschau_chart_MasterE.Series(chartr - 1).Color = Drawing.Color.RoyalBlue
                                End If
                            ElseIf x_klassen_i = (Anzahl_Kl + 1) / 2 Then
                                Prob_Vorschau_chart_MasterE.Series(chartr - 1).Color = Drawing.Color.Red
                            Else
                                If x_klassen_i > 1 And x_klassen_i < (Anzahl_Kl + 1) / 2 Then
                                    Prob_Vorschau_chart_MasterE.Series(chartr - 1).Color = Drawing.Color.LightGreen
                                End If
                                If x_klassen_i > (Anzahl_Kl + 1) / 2 And x_klassen_i < Anzahl_Kl Then
                                    Prob_Vorschau_chart_MasterE.Series(chartr - 1).Color = Drawing.Color.LightBlue
                                End If
                            End If
                        Else : Prob_Vorschau_chart_MasterE.Series(chartr - 1).Color = Drawing.Color.Red
                        End If
                        ' Example: boundary curves at 2.0 and 2.4 for one x give a class-curve
                        ' value of 2.2.
                        For x_klassen = 1 To 21
                            Punkte(x_klassen, 2) = (ref_log_y_p(x_klassen_i, x_klassen) + ref_log_y_p(x_klassen_i - 1, x_klassen)) / 2
                            Prob_Vorschau_chart_MasterE.Series(chartr - 1).Points.AddXY(Punkte(x_klassen, 1), Punkte(x_klassen, 2))
                        Next
                    Next
                End If
            End If

            ' Entry 2: class probabilities as columns. When column 3 of the layer row is 0 the
            ' chart is left unchanged. For one class the routine is not called.
            If anz_ref = 2 Then
                If Prob_Mat_Diskr(nr_Schicht, 3) = 0 Then
                Else
                    If Prob_Mat_Diskr(nr_Schicht, 4) <> 1 Then
                        Call Prob_Diskr_Mat_Kl_W_MasterE(nr_Schicht, MDB_y_p_Bez, Prob_Mat_Diskr_KlW_EK, Punkte1, wert, grenze_U, grenze_O, Punkte2, Anzahl_Kl, Fehler)
                        If Fehler > 0 Then GoTo Error1
                    End If
                    ' Points and curves from other entries are removed before the columns are
                    ' drawn.
                    Prob_Vorschau_chart_MasterE.Series.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"
                        Case 2
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title = "Number classes"
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title = "Class probabilities [%]"
                    End Select
                    chartr = 0
                    Prob_Vorschau_chart_MasterE.Series.Add(chartr)
                    Prob_Vorschau_chart_MasterE.Series(chartr).ChartType = DataVisualization.Charting.SeriesChartType.Column
                    Prob_Vorschau_chart_MasterE.Series(chartr).Color = Drawing.Color.Blue
                    Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Interval = 1
                    ' Column 4 = 1 means a single class, shown as one column at x = 1 that fills
                    ' 100 %.
                    If Prob_Mat_Diskr(nr_Schicht, 4) = 1 Then
                        Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Minimum = 0
                        Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Maximum = 2

                        Prob_Vorschau_chart_MasterE.Series(chartr).Points.AddXY(1, 100)
                    Else : Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Minimum = 0
                        ' The axis from 0 to Anzahl_Kl + 1 leaves a margin around columns 1 to
                        ' Anzahl_Kl. Fractions from Punkte1 are shown as percent, so 0.25 becomes
                        ' 25.
                        Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Maximum = Anzahl_Kl + 1
                        For x_klassen_i = 1 To Anzahl_Kl
                            Prob_Vorschau_chart_MasterE.Series(chartr).Points.AddXY(x_klassen_i, Punkte1(x_klassen_i) * 100)
                        Next
                    End If
                End If
            End If

            'Basic_Linear, abschnittweise linear, Singlescs
            If anz_ref = 3 Then
                ' Entry 3: the class curves are evaluated at the master-curve abscissa of each
                ' temperature and converted back to stiffness. The skip rule is the same as for
                ' the class curves of entry 1.
                If Prob_Mat_Diskr(nr_Schicht, 3) = 0 Or Prob_Mat_Diskr(nr_Schicht, 4) = 1 Then
                Else : Call Prob_Diskr_Mat_Kl_W_MasterE(nr_Schicht, MDB_y_p_Bez, Prob_Mat_Diskr_KlW_EK, Punkte1, wert, grenze_U, grenze_O, Punkte2, Anzahl_Kl, Fehler)
                    If Fehler > 0 Then GoTo Error1
                    Prob_Vorschau_chart_MasterE.Series.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title = "Temperatur T [°C] "
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title = "Steifigkeitsmodul |E| [N/mm²]"
                        Case 2
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title = "Temperature T [°C] "
                            Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title = "Stiffness modul |E| [N/mm²]"
                    End Select
                    Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Minimum = -20
                    Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Maximum = 60
                    Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Interval = 10

                    ' 41 temperatures run from -20 to 60 °C in steps of 2 (-20 + 40·2 = 60).
                    ReDim Punkte(41, 2)
                    For x_klassen = 1 To 41
                        Punkte(x_klassen, 1) = -20 + (x_klassen - 1) * 2
                    Next
                    Dim a, b, c, d As Double
                    Dim wert_xi, log_y_p_Schnittpunkt As Double
                    ' MDB_y_p_Bez is refilled from stiffness row nr, with a layout set by the
                    ' model type. Type 1 copies columns 3 to 8 in order. Types 3 and 4 take
                    ' columns 3, 4, 6, 7 and 8 and store column 5 divided by column 6 in slot 6.
                    ' Slots 3 and 4 replace the reader's mean-line coefficients; other type values
                    ' leave the slots as the reader filled them.
                    Select Case MDB_Daten_Steif(0, 1)
                        Case 1
                            MDB_y_p_Bez(1) = MDB_Daten_Steif(nr, 3)
                            MDB_y_p_Bez(2) = MDB_Daten_Steif(nr, 4)
                            MDB_y_p_Bez(3) = MDB_Daten_Steif(nr, 5)
                            MDB_y_p_Bez(4) = MDB_Daten_Steif(nr, 6)
                            MDB_y_p_Bez(5) = MDB_Daten_Steif(nr, 7)
                            MDB_y_p_Bez(6) = MDB_Daten_Steif(nr, 8)
                        Case 3
                            MDB_y_p_Bez(1) = MDB_Daten_Steif(nr, 3)
                            MDB_y_p_Bez(2) = MDB_Daten_Steif(nr, 4)
                            MDB_y_p_Bez(3) = MDB_Daten_Steif(nr, 6)
                            MDB_y_p_Bez(4) = MDB_Daten_Steif(nr, 7)
                            MDB_y_p_Bez(5) = MDB_Daten_Steif(nr, 8)
                            a = MDB_Daten_Steif(nr, 5)
                            b = MDB_Daten_Steif(nr, 6)
                            MDB_y_p_Bez(6) = a / b
                        Case 4
                            MDB_y_p_Bez(1) = MDB_Daten_Steif(nr, 3)
                            MDB_y_p_Bez(2) = MDB_Daten_Steif(nr, 4)
                            MDB_y_p_Bez(3) = MDB_Daten_Steif(nr, 6)
                            MDB_y_p_Bez(4) = MDB_Daten_Steif(nr, 7)
                            MDB_y_p_Bez(5) = MDB_Daten_Steif(nr, 8)
                            c = MDB_Daten_Steif(nr, 5)
                            d = MDB_Daten_Steif(nr, 6)
                            MDB_y_p_Bez(6) = c / d
                    End Select
                    'Nur wenn die Schicht die Ermüdungsfunktion hat, wird dies mit abgefragt.
                    If Prob_Mat_Diskr(nr_Schicht, 3) = 1 AndAlso Prob_Mat_Diskr(nr_Schicht, 4) <> 1 Then
                        ' The bounding curves are recomputed for every class and every
                        ' temperature, each time at a single abscissa held in column 1.
                        Anzahl_Kl = Prob_Mat_Diskr(nr_Schicht, 4)
                        For x_klassen_i = 1 To Anzahl_Kl
                            ReDim log_y_p(Anzahl_Kl, 41)
                            For x_klassen = 1 To 41
                                ' Temperature T becomes the master-curve abscissa using slots 6
                                ' and 5; the last argument is the fixed value 10, the same value
                                ' passed to E_Modul_Typ1 below.
                                wert_xi = Prob_xi_MasterE(MDB_y_p_Bez(6), Punkte(x_klassen, 1), MDB_y_p_Bez(5), 10)
                                ' From here on nr holds the test-point count, not the stiffness
                                ' row, so code added after this loop must not use it as a row
                                ' index.
                                nr = Prob_Mat_Diskr_KlW_EK(0, 1)
                                For i = 0 To Anzahl_Kl
                                    For j = 1 To 1
                                        log_y_p(i, j) = Prob_Mat_koj(Prob_Mat_Diskr_KlW_EK(0, 1), wert_xi, grenze_U, grenze_O, Punkte2(i))
                                    Next
                                Next
                                ReDim ref_log_y_p(Anzahl_Kl, 1)
                                For i = 0 To Anzahl_Kl
                                    For j = 1 To 1
                                        wert2 = MDB_y_p_Bez(3) * wert_xi + MDB_y_p_Bez(4)
                                        If i < Anzahl_Kl / 2 Then
                                            ref_log_y_p(i, j) = wert2 - wert * log_y_p(i, j)
                                        Else : ref_log_y_p(i, j) = wert2 + wert * log_y_p(i, j)
                                        End If
                                    Next
                                Next

                                ' This is the midpoint of the two boundaries of class x_klassen_i
                                ' at this temperature, still on the master-curve ordinate.
                                ' Prob_E_MasterE_Rueck turns it into stiffness using slots 1 and
                                ' 2.
                                log_y_p_Schnittpunkt = (ref_log_y_p(x_klassen_i, 1) + ref_log_y_p(x_klassen_i - 1, 1)) / 2

                                Punkte(x_klassen, 2) = Prob_E_MasterE_Rueck(MDB_y_p_Bez(1), MDB_y_p_Bez(2), log_y_p_Schnittpunkt)
                            Next
                            ' The chart was cleared above, so class k goes to position k - 1.
                            Prob_Vorschau_chart_MasterE.Series.Add(x_klassen_i - 1)
                            Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                            Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).BorderWidth = 2
                            Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).Color = Drawing.Color.LightBlue
                            Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).Name = "Kl_" & x_klassen_i
                            ' Every class starts as LightBlue; then the first, last and odd-count
                            ' middle classes override it, in that order. With 5 classes:
                            ' LawnGreen, LightBlue, Red, LightBlue, RoyalBlue. With one class all
                            ' three tests hold and red wins, being set last.
                            If x_klassen_i = 1 Then Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).Color = Drawing.Color.LawnGreen
                            If x_klassen_i = Anzahl_Kl Then Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).Color = Drawing.Color.RoyalBlue
                            If x_klassen_i = (Anzahl_Kl - 1) / 2 + 1 Then Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).Color = Drawing.Color.Red
                            For x_klassen = 1 To 41
                                Prob_Vorschau_chart_MasterE.Series(x_klassen_i - 1).Points.AddXY(Punkte(x_klassen, 1), Punkte(x_klassen, 2))
                            Next
                        Next

                    Else : 'Nur Mittelwert oder Strecken ohne Ermüdungsfunktion wird dargestellt
                        For x_klassen = 1 To 41
                            ' Without classes, one curve is computed directly from the stiffness
                            ' parameters with E_Modul_Typ1 and drawn red as Kl_1.
                            Punkte(x_klassen, 2) = E_Modul_Typ1(MDB_y_p_Bez(1), MDB_y_p_Bez(2), Punkte(x_klassen, 1), 10, MDB_y_p_Bez(5), MDB_y_p_Bez(6), MDB_y_p_Bez(3), MDB_y_p_Bez(4))
                        Next
                        Prob_Vorschau_chart_MasterE.Series.Add(0)
                        Prob_Vorschau_chart_MasterE.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        Prob_Vorschau_chart_MasterE.Series(0).BorderWidth = 2
                        Prob_Vorschau_chart_MasterE.Series(0).Color = Drawing.Color.Red
                        Prob_Vorschau_chart_MasterE.Series(0).Name = "Kl_1"
                        For x_klassen = 1 To 41
                            Prob_Vorschau_chart_MasterE.Series(0).Points.AddXY(Punkte(x_klassen, 1), Punkte(x_klassen, 2))
                        Next
                    End If

                End If
            End If
        End If
        Exit Sub
' Shared error exit for the reader and the class routine. It stores 1 in Prog_Error, whatever code
' was returned, and closes the form, so the caller can detect the failure.
Error1:
        Fehler = 1
        Prog_Error = 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Redraws the fatigue chart. Entry 1 draws test points, the mean line log10(N) =
    ''' Erm_W(1)·log10(eps) + Erm_W(2) and one curve per class; entry 2 draws class probabilities as
    ''' columns. The steps match the stiffness handler, using reader mode 2 and
    ''' Prob_Diskr_Mat_Kl_W_Erm, with layer columns 6 and 7 in the role of columns 3 and 4 there.
    ''' </summary>
    Private Sub Prob_Mat_Erm_combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Prob_Mat_Erm_combo.SelectedIndexChanged
        Dim nr_Schicht, nr, anz_ref, Fehler, chartr, x_klassen, Anz_Klassen As Integer
        Dim Erm_W(1), y_p(1) As Double
        Dim Prob_Mat_Diskr_KlW_Erm(1, 1) As Object
        Dim grenze_U, grenze_O, Anz_Klassen_Erm_rg, wert As Double
        Dim Punkte(1, 1), Punkte1(1) As Double
        Dim log_N_p_A(1, 1) As Double
        Dim ref_log_N_p(1, 1) As Double

        anz_ref = Prob_Mat_Erm_combo.SelectedIndex + 1

        ' As in the stiffness handler, no selection or an empty name does nothing, and non-numeric
        ' number boxes raise a conversion exception.
        If anz_ref = 0 Or Prob_Mat_txt_Bez.Text = "" Then
        Else : nr = Prob_Mat_txt_Nr.Text
            nr_Schicht = Prob_Mat_txt_SNr.Text
            'Bedingung: es darf nur MW oder Singlescs ausgewählt worden
            '1: MW, 4:Singlescs
            If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(nr, 4) = 0 Then
            Else
                ' The reader is skipped for types 1 and 4 when column 4 of the probability row is
                ' 0, and for type 3 when column 8 is 0.
                If MDB_Daten_Steif(0, 1) <> 3 OrElse MDB_Daten_prob(nr, 8) <> 0 Then
                    ' Mode 2 supplies the fatigue test points in Prob_Mat_Diskr_KlW_Erm and the
                    ' mean-line slope and intercept in Erm_W slots 1 and 2.
                    Call RSO_Diskr_Mat_VD_einlesen(2, MDB_Name, nr, MDB_Daten_Steif, MDB_Daten_prob, MDB_Daten_Ermued, Prob_Mat_Diskr_KlW_Erm, Erm_W, Fehler)
                    ' Any positive code reaches Error1, which passes it on unchanged to
                    ' Prog_Error.
                    If Fehler > 0 Then GoTo Error1
                    'Eintragung in Diagramm
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        If anz_ref = 1 Then
                            Prob_Vorschau_chart_Erm.Series.Clear()
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title = "log10(eps)"
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title = "log10(N)"
                            chartr = 0
                            Prob_Vorschau_chart_Erm.Series.Add(chartr)
                            Prob_Vorschau_chart_Erm.Series(chartr).ChartType = DataVisualization.Charting.SeriesChartType.Point
                            Prob_Vorschau_chart_Erm.Series(chartr).BorderWidth = 4
                            Prob_Vorschau_chart_Erm.Series(chartr).Color = Drawing.Color.Blue
                            Prob_Vorschau_chart_Erm.Series(chartr).Name = "VD"
                            For x_vd = 1 To Prob_Mat_Diskr_KlW_Erm(0, 1)
                                Prob_Vorschau_chart_Erm.Series(chartr).Points.AddXY(Prob_Mat_Diskr_KlW_Erm(x_vd, 1), Prob_Mat_Diskr_KlW_Erm(x_vd, 2))
                            Next
                        End If
                    End If
                End If
            End If

            'Mw
            If anz_ref = 1 Then
                ' A zero slope in Erm_W(1), which is also what an Erm_W left unread holds, empties
                ' the chart and ends the handler.
                If Erm_W(1) = 0 Then Prob_Vorschau_chart_Erm.Series.Clear() : Exit Sub
                'Statistikkurve :
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                    ' The test-point series, when present, stays at position 0 and the mean line
                    ' goes to position 1; otherwise the chart is cleared first.
                    If Prob_Vorschau_chart_Erm.Series.Count = 1 Then
                        chartr = 2
                    Else : Prob_Vorschau_chart_Erm.Series.Clear()
                        chartr = 1
                    End If
                End If
                If MDB_Daten_Steif(0, 1) = 3 Then Prob_Vorschau_chart_Erm.Series.Clear() : chartr = 1
                Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title = "log10(eps)"
                Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title = "log10(N)"
                Prob_Vorschau_chart_Erm.Series.Add(chartr - 1)
                Prob_Vorschau_chart_Erm.Series(chartr - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                Prob_Vorschau_chart_Erm.Series(chartr - 1).BorderWidth = 2
                Prob_Vorschau_chart_Erm.Series(chartr - 1).Color = Drawing.Color.Red
                Select Case Prog_SPN_index
                    Case 1
                        Prob_Vorschau_chart_Erm.Series(chartr - 1).Name = "Mittelwert"
                    Case 2
                        Prob_Vorschau_chart_Erm.Series(chartr - 1).Name = "Average value"
                End Select
                ' Three points at x = -2, -1 and -0.5 lie inside the axis from -2.5 to 0.5.
                ' Example: slope -4 and intercept 3 give y = 11, 7 and 5.
                ReDim Punkte(3, 2)
                Punkte(1, 1) = -2
                Punkte(2, 1) = -1
                Punkte(3, 1) = -0.5
                For x_klassen = 1 To 3
                    Punkte(x_klassen, 2) = Erm_W(1) * Punkte(x_klassen, 1) + Erm_W(2)
                    Prob_Vorschau_chart_Erm.Series(chartr - 1).Points.AddXY(Punkte(x_klassen, 1), Punkte(x_klassen, 2))
                Next
                Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Minimum = -2.5
                Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Maximum = 0.5
                Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Interval = 0.5
            End If

            ' When column 6 is 0 or column 7 is 1 there are no class curves, and only entry 2
            ' draws: one 100 % column when column 7 is 1. With column 6 = 0 and any other column
            ' 7, entry 2 leaves a cleared chart holding one empty column series.
            If Prob_Mat_Diskr(nr_Schicht, 6) = 0 Or Prob_Mat_Diskr(nr_Schicht, 7) = 1 Then
                If anz_ref = 2 Then
                    Prob_Vorschau_chart_Erm.Series.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"
                        Case 2
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title = "Number classes"
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title = "Class probbailities [%]"
                    End Select
                    chartr = 0
                    Prob_Vorschau_chart_Erm.Series.Add(chartr)
                    Prob_Vorschau_chart_Erm.Series(chartr).ChartType = DataVisualization.Charting.SeriesChartType.Column
                    Prob_Vorschau_chart_Erm.Series(chartr).Color = Drawing.Color.Blue
                    Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Interval = 1
                    If Prob_Mat_Diskr(nr_Schicht, 7) = 1 Then
                        Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Minimum = 0
                        Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Maximum = 2

                        Prob_Vorschau_chart_Erm.Series(chartr).Points.AddXY(1, 100)
                        Exit Sub
                    End If
                End If
            Else
                ' Returns the class probabilities in y_p, the scale of the boundary offsets in
                ' Anz_Klassen_Erm_rg, the two limits, the boundary values in Punkte1 and the class
                ' count.
                Call Prob_Diskr_Mat_Kl_W_Erm(nr_Schicht, Erm_W, Prob_Mat_Diskr_KlW_Erm, y_p, Anz_Klassen_Erm_rg, grenze_U, grenze_O, Punkte1, Anz_Klassen, Fehler)
                ' Only code 1 counts as a failure here; other positive codes carry on drawing.
                If Fehler = 1 Then GoTo Error1
                'Nur bei der WSV-Darstellung werden alle unterschiedlichen Kurven mit bzgl. der Klassen dargestellt   
                If anz_ref = 1 Then
                    'diskrete Darstellung : Kennzeichnung der unterschiedlichen Kurven nach Ihren Klassen
                    chartr = Prob_Vorschau_chart_Erm.Series.Count
                    ' The class count is taken again from column 7 of the layer row and overrides
                    ' the routine's value.
                    Anz_Klassen = Prob_Mat_Diskr(nr_Schicht, 7)
                    ' 11 strain values run from -2 to 0 in steps of 0.2 (-2 + 10·0.2 = 0).
                    ReDim Punkte(11, 2)
                    For x_klassen = 1 To 11
                        Punkte(x_klassen, 1) = -2 + (x_klassen - 1) * 0.2
                    Next
                    ' Rows 0 to Anz_Klassen hold the K + 1 boundary curves, with Punkte1(i) as the
                    ' boundary value.
                    ReDim log_N_p_A(Anz_Klassen, 11)
                    For i = 0 To Anz_Klassen
                        For x_klassen = 1 To 11
                            log_N_p_A(i, x_klassen) = Prob_Mat_koj(Prob_Mat_Diskr_KlW_Erm(0, 1), Punkte(x_klassen, 1), grenze_U, grenze_O, Punkte1(i))
                        Next
                    Next
                    ReDim ref_log_N_p(Anz_Klassen, 11)
                    For i = 0 To Anz_Klassen
                        For x_klassen = 1 To 11
                            wert = Erm_W(1) * Punkte(x_klassen, 1) + Erm_W(2)
                            ' Lower-half boundaries are subtracted from the mean line and the rest
                            ' added. With 4 classes Anz_Klassen / 2 = 2, so boundaries 0 and 1 go
                            ' below and 2, 3 and 4 go above.
                            If i < Anz_Klassen / 2 Then
                                ref_log_N_p(i, x_klassen) = wert - Anz_Klassen_Erm_rg * log_N_p_A(i, x_klassen)
                            Else : ref_log_N_p(i, x_klassen) = wert + Anz_Klassen_Erm_rg * log_N_p_A(i, x_klassen)
                            End If
                        Next
                    Next

                    ' Appends one series per class after the existing ones; each value is the
                    ' midpoint of boundaries i - 1 and i.
                    For x_klassen_i = 1 To Anz_Klassen
                        chartr = chartr + 1
                        Prob_Vorschau_chart_Erm.Series.Add(chartr - 1)
                        Prob_Vorschau_chart_Erm.Series(chartr - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                        Prob_Vorschau_chart_Erm.Series(chartr - 1).BorderWidth = 2
                        Prob_Vorschau_chart_Erm.Series(chartr - 1).Name = "Kl_" & x_klassen_i
                        ' The colour rule matches the stiffness class curves. The ElseIf already
                        ' excludes the first and last classes, so the inner tests need no range
                        ' guard.
                        If Anz_Klassen > 1 Then
                            If x_klassen_i = 1 Or x_klassen_i = Anz_Klassen Then
                                If x_klassen_i = 1 Then
                                    Prob_Vorschau_chart_Erm.Series(chartr - 1).Color = Drawing.Color.LawnGreen
                                End If
                                If x_klassen_i = Anz_Klassen Then
                                    Prob_Vorschau_chart_Erm.Series(chartr - 1).Color = Drawing.Color.RoyalBlue
                                End If
                            ElseIf x_klassen_i = (Anz_Klassen + 1) / 2 Then
                                Prob_Vorschau_chart_Erm.Series(chartr - 1).Color = Drawing.Color.Red
                            Else
                                If x_klassen_i < (Anz_Klassen + 1) / 2 Then
                                    Prob_Vorschau_chart_Erm.Series(chartr - 1).Color = Drawing.Color.LightGreen
                                End If
                                If x_klassen_i > (Anz_Klassen + 1) / 2 Then
                                    Prob_Vorschau_chart_Erm.Series(chartr - 1).Color = Drawing.Color.LightBlue
                                End If
                            End If
                        Else : Prob_Vorschau_chart_Erm.Series(chartr - 1).Color = Drawing.Color.Red
                        End If
                        For x_klassen = 1 To 11
                            Punkte(x_klassen, 2) = (ref_log_N_p(x_klassen_i, x_klassen) + ref_log_N_p(x_klassen_i - 1, x_klassen)) / 2
                            Prob_Vorschau_chart_Erm.Series(chartr - 1).Points.AddXY(Punkte(x_klassen, 1), Punkte(x_klassen, 2))
                        Next
                    Next
                End If
                'Klassenwahrscheinlichkeit bei der WSV
                If anz_ref = 2 Then
                    ' Entry 2: y_p shown as a percentage column chart; a single class shows one
                    ' 100 % column.
                    Prob_Vorschau_chart_Erm.Series.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title = "Klassenanzahl"
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"
                        Case 2
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title = "Number classes"
                            Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title = "Class probbailities [%]"
                    End Select
                    chartr = 0
                    Prob_Vorschau_chart_Erm.Series.Add(chartr)
                    Prob_Vorschau_chart_Erm.Series(chartr).ChartType = DataVisualization.Charting.SeriesChartType.Column
                    Prob_Vorschau_chart_Erm.Series(chartr).Color = Drawing.Color.Blue
                    Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Interval = 1
                    If Prob_Mat_Diskr(nr_Schicht, 7) = 1 Then
                        Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Minimum = 0
                        Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Maximum = 2
                        Prob_Vorschau_chart_Erm.Series(chartr).Points.AddXY(1, 100)
                    Else : Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Minimum = 0
                        ' The axis from 0 to Anz_Klassen + 1 keeps a margin around columns 1 to
                        ' Anz_Klassen; y_p(k) = 0.4 shows as 40.
                        Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Maximum = Anz_Klassen + 1
                        For x_klassen_i = 1 To Anz_Klassen
                            Prob_Vorschau_chart_Erm.Series(chartr).Points.AddXY(x_klassen_i, y_p(x_klassen_i) * 100)
                        Next
                    End If
                End If
            End If

        End If
        Exit Sub
' The code from the failing call goes to the shared Prog_Error, so a reader error keeps its own
' number here, while the stiffness handler always stores 1.
Error1: Prog_Error = Fehler
        Me.Close()

    End Sub

    ''' <summary>
    ''' Copies the stiffness chart into two arrays for AD_Chart_darstellen. KennW row 0 holds the
    ''' axis settings, and rows 1 to n each hold one series' style. WertK(i, j, 1) and WertK(i, j,
    ''' 2) are the x and y of point j in series i, with counts kept in the index-0 slots.
    ''' </summary>
    Private Sub Prob_Vorschau_chart_MasterE_Click(sender As Object, e As EventArgs) Handles Prob_Vorschau_chart_MasterE.Click
        Dim KennW(,) As Object
        Dim WertK(,,) As Double
        ReDim WertK(1, 1, 2)
        ReDim KennW(1, 10)
        Dim anz_ch As Integer = Prob_Vorschau_chart_MasterE.Series.Count
        ' An empty chart leaves without calling AD_Chart_darstellen.
        If anz_ch = 0 Then Exit Sub
        Dim anz_wert_max As Integer = 0
        ' The point dimension is sized by the longest series, so shorter series leave zeros past
        ' their own count, and WertK(i, 0, 0) tells how many are valid. Example: series of 3 and
        ' 21 points give WertK(2, 21, 2), and series 1 fills j = 1 to 3 only.
        For i = 1 To anz_ch
            If anz_wert_max < Prob_Vorschau_chart_MasterE.Series(i - 1).Points.Count Then
                anz_wert_max = Prob_Vorschau_chart_MasterE.Series(i - 1).Points.Count
            End If
        Next
        ReDim WertK(anz_ch, anz_wert_max, 2)
        ReDim KennW(anz_ch, 10)
        WertK(0, 0, 0) = anz_ch
        'Kennwerte der Ch aufzählen
        KennW(0, 1) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Title
        ' Columns 1 to 5 describe the X axis (title, minimum, maximum, interval, and a logarithmic
        ' flag as 1 or 0); columns 6 to 10 describe the Y axis in the same order.
        KennW(0, 2) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Minimum
        KennW(0, 3) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Maximum
        KennW(0, 4) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.Interval
        If Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisX.IsLogarithmic = True Then
            KennW(0, 5) = 1
        Else : KennW(0, 5) = 0
        End If
        KennW(0, 6) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Title
        KennW(0, 7) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Minimum
        KennW(0, 8) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Maximum
        KennW(0, 9) = Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.Interval
        If Prob_Vorschau_chart_MasterE.ChartAreas(0).AxisY.IsLogarithmic = True Then
            KennW(0, 10) = 1
        Else : KennW(0, 10) = 0
        End If
        For i = 1 To anz_ch
            anz_wert_max = Prob_Vorschau_chart_MasterE.Series(i - 1).Points.Count
            WertK(i, 0, 0) = anz_wert_max
            ' Series rows use column 1 for the name, 2 for the chart type, 3 for the colour, 4 for
            ' the border width and 5 for the dash style; columns 6 to 10 stay empty.
            KennW(i, 1) = Prob_Vorschau_chart_MasterE.Series(i - 1).Name
            KennW(i, 2) = Prob_Vorschau_chart_MasterE.Series(i - 1).ChartType
            KennW(i, 3) = Prob_Vorschau_chart_MasterE.Series(i - 1).Color
            KennW(i, 4) = Prob_Vorschau_chart_MasterE.Series(i - 1).BorderWidth
            KennW(i, 5) = Prob_Vorschau_chart_MasterE.Series(i - 1).BorderDashStyle
            For j = 1 To anz_wert_max
                ' Series and points start at 0 in the chart but at 1 in the arrays, hence the
                ' offsets of one.
                WertK(i, j, 1) = Prob_Vorschau_chart_MasterE.Series(i - 1).Points(j - 1).XValue
                WertK(i, j, 2) = Prob_Vorschau_chart_MasterE.Series(i - 1).Points(j - 1).YValues(0)
            Next
        Next
        ' The arrays hold copied values, so redrawing this chart later does not change what was
        ' handed over.
        Call AD_Chart_darstellen(WertK, KennW)

    End Sub

    ''' <summary>
    ''' The same transfer as for the stiffness chart, applied to the fatigue chart with the same
    ''' array layout.
    ''' </summary>
    Private Sub Prob_Vorschau_chart_Erm_Click(sender As Object, e As EventArgs) Handles Prob_Vorschau_chart_Erm.Click
        Dim KennW(,) As Object
        Dim WertK(,,) As Double
        ReDim WertK(1, 1, 2)
        ReDim KennW(1, 10)
        Dim anz_ch As Integer = Prob_Vorschau_chart_Erm.Series.Count
        If anz_ch = 0 Then Exit Sub
        Dim anz_wert_max As Integer = 0
        For i = 1 To anz_ch
            If anz_wert_max < Prob_Vorschau_chart_Erm.Series(i - 1).Points.Count Then
                anz_wert_max = Prob_Vorschau_chart_Erm.Series(i - 1).Points.Count
            End If
        Next
        ' Sized by the series count and the longest series, so slots past a shorter series' count
        ' stay 0.
        ReDim WertK(anz_ch, anz_wert_max, 2)
        ReDim KennW(anz_ch, 10)
        WertK(0, 0, 0) = anz_ch
        'Kennwerte der Ch aufzählen
        KennW(0, 1) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Title
        KennW(0, 2) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Minimum
        KennW(0, 3) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Maximum
        KennW(0, 4) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.Interval
        If Prob_Vorschau_chart_Erm.ChartAreas(0).AxisX.IsLogarithmic = True Then
            KennW(0, 5) = 1
        Else : KennW(0, 5) = 0
        End If
        KennW(0, 6) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Title
        KennW(0, 7) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Minimum
        KennW(0, 8) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Maximum
        KennW(0, 9) = Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.Interval
        If Prob_Vorschau_chart_Erm.ChartAreas(0).AxisY.IsLogarithmic = True Then
            KennW(0, 10) = 1
        Else : KennW(0, 10) = 0
        End If
        For i = 1 To anz_ch
            anz_wert_max = Prob_Vorschau_chart_Erm.Series(i - 1).Points.Count
            WertK(i, 0, 0) = anz_wert_max
            KennW(i, 1) = Prob_Vorschau_chart_Erm.Series(i - 1).Name
            KennW(i, 2) = Prob_Vorschau_chart_Erm.Series(i - 1).ChartType
            KennW(i, 3) = Prob_Vorschau_chart_Erm.Series(i - 1).Color
            KennW(i, 4) = Prob_Vorschau_chart_Erm.Series(i - 1).BorderWidth
            KennW(i, 5) = Prob_Vorschau_chart_Erm.Series(i - 1).BorderDashStyle
            For j = 1 To anz_wert_max
                WertK(i, j, 1) = Prob_Vorschau_chart_Erm.Series(i - 1).Points(j - 1).XValue
                WertK(i, j, 2) = Prob_Vorschau_chart_Erm.Series(i - 1).Points(j - 1).YValues(0)
            Next
        Next
        Call AD_Chart_darstellen(WertK, KennW)

    End Sub

End Class
