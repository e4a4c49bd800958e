' Computes and displays a layered cross-section analysis; all data passes between the routines
' through fields of Mod_1 rather than through parameters. RDO_Asphalt_Q_QV_berechnen turns the
' user's class width, standard deviation and probability into an odd number of symmetric classes
' with weights in RDO_Q_Gen_QV, and RDO_Asphalt_Q_QV_Vorschau charts them.
' QUADAVAN_Asphalt_Q_Berechnung then runs one background thread at a time: model generation into
' RDO_Q_KoordKn and RDO_Q_ElNrZuord, the stress step, the fatigue step and the class-weighted step
' into RDO_Erg_QV. It polls each thread from the calling thread and saves results between steps.
' The drawing routines render RDO_Erg_QV as coloured elements with a scale, a legend and optional
' maximum markers, and QUADAVAN_Asphalt_Q_Diagramm_darstellen plots one layer edge as a symmetric
' profile.
Imports System.Drawing.Drawing2D
Imports System.Math
Imports AD_0
Imports AD_1

Module QUADAVAN_Asphalt_Q_Ber

    ''' <summary>
    ''' Reads the class width, standard deviation and probability percentage from the form. It
    ''' derives an odd number 2k + 1 of equal-width class points centred on 0 that reach at least to
    ''' the point MW + StandAbw × kappa, and stores the header and the class weights in
    ''' Mod_1.RDO_Q_Gen_QV. temp_Error is set to 1 only when reading the inputs throws. On success
    ''' the form's class count and probability boxes are overwritten with the adjusted values.
    ''' </summary>
    Sub RDO_Asphalt_Q_QV_berechnen(ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_, ByRef temp_Error As Integer)
        ' Diese Sub berechnet die Klassenzahl, die Klassenbreite, die Klassengrenzen und die Klassenwahrscheinlichkeiten
        ' bei Berücksichtigung der Querverteilung des Verkehrs anhand einer Normalverteilung des LKW-Verkehrs.
        ' Parameter:
        ' Input:
        ' + RDO_Q_QV_ComboBox_KlBreite => Eingabe: Klassenbreite der Stufen für die Klassierung der Querverteilung (20, 30 mm)
        ' + RDO_Q_TextBox_QV_StandAbw  => Eingabe: Standardabweichung der Querverteilung
        ' + RDO_Q_TextBox_QV_UnterWahr => Eingabe: Unterschreitungswahrscheinlichkeit [%]
        ' globale Ouput:
        ' + Mod_1.RDO_Q_Gen_QV   => globales Feld zur Speicherung der Klassenzahl, Klassenbreite und Klassenwahrscheinlichkeiten
        Dim Iteration As Integer
        Dim temp_AnzKl As Integer
        Dim temp_KlBreite As Integer
        Dim temp_MW As Double
        Dim temp_StandAbw As Double
        Dim temp_UnterWahr As Double
        Dim temp_VertPunkt As Double
        Dim temp_Kappa As Double
        Dim HilsVar_Gesamt As Double
        Dim temp_KlZuordWahr() As Double

        Try
            ' SelectedItem is converted implicitly to Integer; with no selection it yields
            ' Nothing, which converts to 0 and so takes the single-class branch below.
            temp_KlBreite = F_RDO_Asphalt_Q_main.RDO_Q_QV_ComboBox_KlBreite.SelectedItem
            ' The mean is fixed at 0 so the class points lie symmetrically about the axis; the
            ' preview also draws its mean line and upper edge marker assuming this.
            temp_MW = 0
            temp_StandAbw = CDbl(F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_StandAbw.Text)
            ' The form holds a percentage and the computation works with a fraction, e.g. 5
            ' becomes 0.05.
            temp_UnterWahr = CDbl(F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_UnterWahr.Text) / 100

            ' A width of 0 means a single class. RDO_Q_Gen_QV(1, 0) = 0 marks that no class
            ' weights exist, which makes the preview exit early, and the weighted fatigue step
            ' copies the unweighted results because the count is not above 1. The probability box
            ' is cleared because the value plays no part in this case.
            If temp_KlBreite = 0 Then
                temp_AnzKl = 1
                ReDim Mod_1.RDO_Q_Gen_QV(1, 4)
                Mod_1.RDO_Q_Gen_QV(0, 0) = temp_AnzKl
                Mod_1.RDO_Q_Gen_QV(1, 0) = 0
                F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_AnzKl.Text = CStr(temp_AnzKl)
                F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_UnterWahr.Text = Nothing
                Exit Sub
            End If

        Catch expStr As System.Exception
            ' A conversion failure while reading the inputs, e.g. a non-numeric standard
            ' deviation, ends here with a message and temp_Error = 1, before any class layout is
            ' computed.
            MessageBox.Show("Fehler in Auswertung der Querverteilung!")
            temp_Error = 1
            Exit Sub
        End Try

        ' Variablen dimensionieren:
        ReDim temp_KlZuordWahr(1)

        ' Klassengrenzen anpassen:
        temp_Kappa = AD_1.Func_2.Prob_StandardNormInv(temp_UnterWahr)
        ' Kappa from Prob_StandardNormInv scales the standard deviation around the mean, e.g.
        ' kappa −2.615 with StandAbw 20 puts the point at −52.3.
        temp_VertPunkt = temp_MW + temp_StandAbw * temp_Kappa
        ' Remainder of the point against the class width, taken absolute and rounded to 2
        ' decimals: −52.3 Mod 20 is −12.3, so 12.3.
        HilsVar_Gesamt = Round(Abs(temp_VertPunkt Mod temp_KlBreite), 2)

        ' A remainder of 0, or one that rounds up to the full width, means the point already lies
        ' on a class edge, so no extra class is added per side. Example: −59.999 gives 19.999,
        ' rounded 20.00, so 2 × |−60 \ 20| = 6. For −52.3 the other branch gives 2 × (|−52 \ 20| +
        ' 1) = 6, because integer division truncates −2.6 to −2.
        If HilsVar_Gesamt = 0 Or HilsVar_Gesamt = temp_KlBreite Then

            temp_AnzKl = 2 * Abs(Round(temp_VertPunkt) \ temp_KlBreite)
        Else
            temp_AnzKl = 2 * (Abs(Round(temp_VertPunkt) \ temp_KlBreite) + 1)
        End If

        ' Randklassen dazurechnen:
        temp_AnzKl = temp_AnzKl + 1
        ' The previous line made the count odd, 2k + 1, so the lower edge is recomputed as MW − k
        ' × width: 7 classes of width 20 give −60, and kappa becomes −60 / StandAbw.
        temp_VertPunkt = temp_MW - (temp_AnzKl - 1) / 2 * temp_KlBreite
        temp_Kappa = (temp_VertPunkt - temp_MW) / temp_StandAbw
        ' The probability is re-evaluated at this widened edge and rounded to 10 decimals, so the
        ' stored and displayed value matches the class layout rather than the user's input.
        temp_UnterWahr = Round(AD_1.Func_2.Prob_StandardNormVert(temp_Kappa), 10)
        ' Row 0 is the header read back by the preview, the weighted fatigue step and the form:
        ' count, mean, width, standard deviation, edge probability. Row 1 holds one weight per
        ' class in columns 1 to temp_AnzKl, and column 0 serves as a flag.
        ReDim Mod_1.RDO_Q_Gen_QV(1, temp_AnzKl)
        Mod_1.RDO_Q_Gen_QV(0, 0) = temp_AnzKl
        Mod_1.RDO_Q_Gen_QV(0, 1) = temp_MW
        Mod_1.RDO_Q_Gen_QV(0, 2) = temp_KlBreite
        Mod_1.RDO_Q_Gen_QV(0, 3) = temp_StandAbw
        Mod_1.RDO_Q_Gen_QV(0, 4) = temp_UnterWahr

        ' Klasseneinteilung ausrechnen:
        ReDim temp_KlZuordWahr(temp_AnzKl)
        ' Each class weight comes from Prob_StandardNormWahr given the edge probability, the class
        ' count and the class index; the local array receives the same values as row 1.
        For Iteration = 1 To temp_AnzKl

            ' Wahrscheinlichkeiten der normierten Klassengrenzen berechnen:
            temp_KlZuordWahr(Iteration) = AD_1.Func_2.Prob_StandardNormWahr(temp_UnterWahr, temp_AnzKl, Iteration)
            Mod_1.RDO_Q_Gen_QV(1, Iteration) = temp_KlZuordWahr(Iteration)

        Next Iteration
        ' Setting (1, 0) to 1 marks the weights as present; the preview exits while this is 0, as
        ' after the zero-width branch.
        Mod_1.RDO_Q_Gen_QV(1, 0) = 1

        ' Übergabe-Parameter in "Textfeldern" anzeigen:
        F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_AnzKl.Text = CStr(temp_AnzKl)
        ' The adjusted edge probability is shown again as a percentage, e.g. 0.0013 becomes 0.13.
        F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_UnterWahr.Text = CStr(temp_UnterWahr * 100)
        ' Flag 4 of Prog_RDO_Pruef is set only on this full path; the zero-width and error exits
        ' leave it as it was.
        Mod_1.Prog_RDO_Pruef(4) = 1
    End Sub

    ''' <summary>
    ''' Draws two charts from RDO_Q_Gen_QV alone and copies the stored parameters back into the
    ''' input controls. The first chart plots Prob_StandardNormVert at every class point, with
    ''' vertical markers at the mean and at both outer edges. The second shows each class weight as
    ''' a percentage bar.
    ''' </summary>
    Sub RDO_Asphalt_Q_QV_Vorschau(ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)

        Dim Temp_KL_Punkt As Double
        Dim temp_dVert As Double
        Dim temp_VertPunkt As Double
        Dim temp_UnterWahr As Double
        Dim temp_AnzKl As Integer
        Dim temp_KlBreite As Integer
        Dim temp_MW As Double
        Dim temp_StandAbw As Double
        Dim temp_Iter As Integer

        ' (1, 0) = 0 means no class weights exist, e.g. after the zero-width case, so nothing is
        ' drawn and the inputs are left as they are.
        If Mod_1.RDO_Q_Gen_QV(1, 0) = 0 Then
            Exit Sub
        End If
        temp_AnzKl = Mod_1.RDO_Q_Gen_QV(0, 0)
        temp_MW = Mod_1.RDO_Q_Gen_QV(0, 1)
        temp_KlBreite = Mod_1.RDO_Q_Gen_QV(0, 2)
        temp_StandAbw = Mod_1.RDO_Q_Gen_QV(0, 3)
        temp_UnterWahr = Mod_1.RDO_Q_Gen_QV(0, 4)
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Clear()
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Add(CStr(0))
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).BorderWidth = 2
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).Color = Drawing.Color.Blue
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).Name = "kum. Wahr.-keit"

        ' Lowest class point, MW − (count − 1)/2 × width: with 7 classes of 20 and mean 0 this is
        ' −60, the same edge the calculation used.
        Temp_KL_Punkt = temp_MW - (temp_AnzKl - 1) / 2 * temp_KlBreite

        ' Klassengrenzen ausrechnen:
        For temp_Iter = 1 To temp_AnzKl
            ' Points run in steps of one width from the lowest edge, e.g. −60, −40, … 60, and each
            ' y value is Prob_StandardNormVert of that point in standard units.
            temp_VertPunkt = Temp_KL_Punkt + (temp_Iter - 1) * temp_KlBreite
            temp_dVert = AD_1.Func_2.Prob_StandardNormVert((temp_VertPunkt - temp_MW) / temp_StandAbw)
            F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(0).Points.AddXY(temp_VertPunkt, temp_dVert)
        Next temp_Iter

        ' The x axis spans at least −50 to 50 and widens to the outer edges when they lie further
        ' out; the maximum is the negated lowest edge, so the range is symmetric about 0.
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Minimum = Min(-50, Temp_KL_Punkt)
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisX.Maximum = Max(+50, -Temp_KL_Punkt)
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Minimum = 0
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas(0).AxisY.Maximum = 1
        ' Shows the lowest class point to the user, e.g. −60.
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_txt_Abst1Kl.Text = CStr(Temp_KL_Punkt)

        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Add(CStr(1))
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(1).Name = "Mittelwert"
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(1).Color = Drawing.Color.Green
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(1).BorderWidth = 4
        ' The mean line is drawn at x = 0 from y 0 to 1 regardless of the stored mean.
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(1).Points.AddXY(0, 0)
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(1).Points.AddXY(0, 1)

        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Add(CStr(2))
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(2).Name = "untere Randklasse"
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(2).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(2).Color = Drawing.Color.Cyan
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(2).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(2).BorderWidth = 4
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(2).Points.AddXY(Temp_KL_Punkt, 0)
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(2).Points.AddXY(Temp_KL_Punkt, 1)

        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Add(CStr(3))
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(3).Name = "obere Randklasse"
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(3).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(3).Color = Drawing.Color.Cyan
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(3).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dash
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(3).BorderWidth = 4
        ' The upper edge marker is the lower edge mirrored about 0, which coincides with the last
        ' class point because the class points are symmetric about a zero mean.
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(3).Points.AddXY(-Temp_KL_Punkt, 0)
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_VertFunktion.Series(3).Points.AddXY(-Temp_KL_Punkt, 1)

        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Clear()
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Title = "Klassenanzahl"
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisY.Title = "Klassenwahrscheinlichkeit [%]"
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Add(CStr(0))
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Column
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).Color = Drawing.Color.Blue
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).Name = "Kl.-wahr.-keit"

        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Minimum = 0
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Maximum = Mod_1.RDO_Q_Gen_QV(0, 0)
        F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Interval = 1

        ' A single class is shown as one bar at 100 % with the axis running 0 to 2. Otherwise each
        ' class index gets a bar of its stored weight × 100, and the axis runs to count + 1 so the
        ' last bar has space at the border; both branches replace the maximum set above.
        If Mod_1.RDO_Q_Gen_QV(0, 0) = 1 Then
            F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Minimum = 0
            F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Maximum = 2
            F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).Points.AddXY(1, 100)

        Else
            F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Minimum = 0

            F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas(0).AxisX.Maximum = Mod_1.RDO_Q_Gen_QV(0, 0) + 1
            For temp_Iter_Kl = 1 To Mod_1.RDO_Q_Gen_QV(0, 0)
                F_RDO_Asphalt_Q_main.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series(0).Points.AddXY(temp_Iter_Kl, Mod_1.RDO_Q_Gen_QV(1, temp_Iter_Kl) * 100)
            Next
        End If

        ' Eingabeparameter im MDI anzeigen:
        F_RDO_Asphalt_Q_main.RDO_Q_QV_ComboBox_KlBreite.Text = CStr(Mod_1.RDO_Q_Gen_QV(0, 2))
        ' Writing the stored values back keeps the inputs consistent with the drawn charts,
        ' including the widened probability as a percentage.
        F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_AnzKl.Text = CStr(Mod_1.RDO_Q_Gen_QV(0, 0))
        F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_UnterWahr.Text = CStr(Mod_1.RDO_Q_Gen_QV(0, 4) * 100)
        F_RDO_Asphalt_Q_main.RDO_Q_TextBox_QV_StandAbw.Text = CStr(Mod_1.RDO_Q_Gen_QV(0, 3))
    End Sub
    ''' <summary>
    ''' Runs the whole analysis after the user picks a full run or a fatigue-only run in
    ''' F_AD_Ber_Abfrage_. Each heavy step runs in a background thread that the calling thread polls
    ''' in a loop, updating a progress form; the next step starts only after IsAlive becomes False.
    ''' temp_Error is reset to 0 and set to 1 when the stress or fatigue thread reports an error.
    ''' After a tool-definition failure the method returns right after reporting code 232.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Berechnung(ByRef F_RDO_Asphalt_Q As F_RDO_Asphalt_Q_main_, ByRef temp_Error As Integer)
        Dim Progress_Add As F_AD_Progress_mitText_
        Dim Form_SDicke_An As F_RDO_Asphalt_SDicke_anpassen_
        Dim Form_Abfrage As F_AD_Ber_Abfrage_
        Dim temp_Start As DateTime
        Dim temp_end As Date
        Dim Text_Add As String
        Dim Temp_Index As Integer
        Dim Thread_Mod As Threading.Thread
        Dim Thread_Ber As Threading.Thread
        Dim Thread_Erm As Threading.Thread
        Dim Thread_ErmQV As Threading.Thread

        Progress_Add = New F_AD_Progress_mitText_()
        Form_SDicke_An = New F_RDO_Asphalt_SDicke_anpassen_()
        Form_Abfrage = New F_AD_Ber_Abfrage_()
        ' Prog_Abfrage is cleared before the dialog, so closing it without choosing a button is
        ' seen as cancel below.
        Mod_0.Prog_Abfrage = Nothing
        Form_Abfrage.Button1.Text = "Berechnung vollständig durchführen"
        Form_Abfrage.Button2.Text = "nur Ermüdungsstatus berechnen"
        Form_Abfrage.ShowDialog()

        If Mod_0.Prog_Abfrage = Nothing Then
            Exit Sub
        End If
        ' 1 selects the full run and 2 skips the stress step and its saving; Temp_Index stays 0
        ' for any other value, which runs the stress step as 1 does.
        If Mod_0.Prog_Abfrage = 1 Then
            Temp_Index = 1
        End If
        If Mod_0.Prog_Abfrage = 2 Then
            Temp_Index = 2
        End If
        ' Cleared again so the shared value does not carry this choice into the next use of the
        ' dialog.
        Mod_0.Prog_Abfrage = Nothing
        ' Shared error and progress values are reset before any thread starts, because the threads
        ' only write them and the waiting loops here read them.
        temp_Error = 0
        Mod_0.Prog_Error = 0
        Mod_0.Prog_Progress = 0
        Progress_Add.TextBox_Status.Text = ""

        temp_Start = DateTime.Now
        temp_end = DateTime.Now
        Progress_Add.Time_Beginn.Text = DateTime.Now.ToShortTimeString
        ' Start and end are both the current time, so the duration starts at 0 minutes; later
        ' loops recompute it against temp_Start.
        Progress_Add.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Start, temp_end)
        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"
        Progress_Add.Show()

        Text_Add = ""
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = "Eingangsdaten prüfen!"
            Case 2 ' GB
                Text_Add = "Check input data!"
        End Select
        ' The status text accumulates: each step appends its label, then " OK!" and a line break
        ' once it finishes, so the box lists every completed step.
        Text_Add = Text_Add + " OK!" + vbNewLine
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()

        ' Tool-Definitionen ändern:
        DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, Mod_1.Prog_Para_BerOpt, Mod_1.Prog_SModul_MDB, Mod_1.Prog_Aufbau)
        ' Fehler abfragen:
        If temp_Error > 0 Then
            ' A tool-definition failure is reported through E_RDO_RSO_Error with code 232 and the
            ' language index, and the run stops before the model is generated.
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(232, Mod_0.Prog_SPN_index)
            Progress_Add.Close()
            Exit Sub
        End If

        Text_Add = Text_Add
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Modell generieren!"
            Case 2 ' GB
                Text_Add = Text_Add + "Generate model!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' 1) 2d-Modell generieren:
        Thread_Mod = New Threading.Thread(AddressOf QUADAVAN_Asphalt_Q_Modell_generieren_Thread)
        ' Background threads do not keep the process alive if the application closes while a step
        ' is running.
        Thread_Mod.IsBackground = True
        Thread_Mod.Start()
        ' Busy-wait on the calling thread, with no DoEvents in this loop. The bar is refreshed
        ' only while the shared progress is a multiple of 5: with 4 layers the values 25, 50, 75
        ' and 100 pass, with 3 layers only 100 does.
        Do
            If Mod_0.Prog_Progress Mod 5 = 0 Then
                Progress_Add.ProgressBar.Value = Mod_0.Prog_Progress
                Progress_Add.Status.Text = Mod_0.Prog_Progress
                Progress_Add.Refresh()
            End If
        Loop While Thread_Mod.IsAlive = True

        ' 1b) Modell speichern (saubere Nummerierung):
        AD_DatVerw.QUADAVAN_DV.RDO_A_Q_Mod_ElementListe_speichern(Mod_1.Prog_RDO_RSO_Name, Mod_1.RDO_Q_ElNrZuord)
        ' The node and element lists are saved under the current name directly after generation;
        ' later steps index their results by this numbering.
        AD_DatVerw.QUADAVAN_DV.RDO_A_Q_Mod_KnotenListe_speichern(Mod_1.Prog_RDO_RSO_Name, Mod_1.RDO_Q_KoordKn)

        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"
        Mod_0.Prog_Progress = 0

        Text_Add = Text_Add + " OK!" + vbNewLine
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' 2) Spannungsberechnung:
        Text_Add = Text_Add
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Berechnung der Beanspruchungen!"
            Case 2 ' GB
                Text_Add = Text_Add + "Calculation of stresses and strains!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()
        ' A fatigue-only run skips the stress thread and its saving. The fatigue step then uses
        ' whatever RDO_Q_Daten_Ber_10t and RDO_Q_Daten_T already hold, while the model itself was
        ' just regenerated.
        If Temp_Index <> 2 Then
            Thread_Ber = New Threading.Thread(AddressOf QUADAVAN_Asphalt_Q_Ber_Beanspruchungen_Thread)
            Thread_Ber.IsBackground = True
            Thread_Ber.Start()

            ' This and the later loops update the display only during seconds whose elapsed count
            ' is a multiple of 5. Within such a second the loop spins and refreshes repeatedly,
            ' and DoEvents processes pending window messages.
            Do
                temp_end = DateTime.Now
                If CInt(DateDiff(DateInterval.Second, temp_Start, temp_end)) Mod 5 = 0 Then
                    temp_end = DateTime.Now
                    Progress_Add.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Start, temp_end)
                    Progress_Add.ProgressBar.Value = Mod_0.Prog_Progress
                    Progress_Add.Status.Text = Mod_0.Prog_Progress
                    Progress_Add.Status.Refresh()
                    Progress_Add.ProgressBar.Refresh()
                    Application.DoEvents()
                End If
            Loop While Thread_Ber.IsAlive = True
            ' Prog_Error is set by the stress thread when any temperature case fails; the run
            ' stops here, so nothing of this step is saved.
            If Mod_0.Prog_Error <> 0 Then
                MessageBox.Show("Fehler bei Berechnung der Beanspruchungen!")
                temp_Error = 1
                Progress_Add.Close()
                Exit Sub
            End If

            Progress_Add.ProgressBar.Value = 0
            Progress_Add.Status.Text = "0"
            Mod_0.Prog_Progress = 0

            Text_Add = Text_Add + " OK!" + vbNewLine
            Progress_Add.TextBox_Status.Text = Text_Add
            Progress_Add.Refresh()

            ' Daten speichern:
            Text_Add = Text_Add
            Select Case Mod_0.Prog_SPN_index
                Case 1 ' D
                    Text_Add = Text_Add + "Beanspruchungen speichern!"
                Case 2 ' GB
                    Text_Add = Text_Add + "Save results!"
            End Select
            Progress_Add.TextBox_Status.Text = Text_Add
            Progress_Add.Refresh()
            Application.DoEvents()
            ' Saving reads the arrays the stress thread handed to Mod_1, so it has to follow the
            ' end of the thread; the temperatures are saved together with Prog_TOF_zuord.
            AD_DatVerw.QUADAVAN_DV.RDO_A_Q_Beanspruch_10t_speichern(Mod_1.Prog_RDO_RSO_Name, Mod_1.RDO_Q_Daten_Ber_10t)
            AD_DatVerw.QUADAVAN_DV.RDO_A_Q_T_speichern(Mod_1.Prog_RDO_RSO_Name, Mod_1.RDO_Q_Daten_T, Mod_1.Prog_TOF_zuord)

        End If

        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"
        Mod_0.Prog_Progress = 0

        Text_Add = Text_Add + " OK!" + vbNewLine
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' 3) Ermüdungsstatus:
        Text_Add = Text_Add
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Ermüdungsstatus berechnen!"
            Case 2 ' GB
                Text_Add = Text_Add + "Calculate fatigue state!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()
        ' The fatigue thread passes Prog_RDO_Erg to QUADAVAN_Q_NZ_berechnen together with the
        ' model, stress and temperature arrays; steps 4 and 5 then read Prog_RDO_Erg as the result
        ' without distribution.
        Thread_Erm = New Threading.Thread(AddressOf QUADAVAN_Asphalt_Q_Ber_Ermuedungsstatus_Thread)
        Thread_Erm.IsBackground = True
        Thread_Erm.Start()

        Do
            temp_end = DateTime.Now
            If CInt(DateDiff(DateInterval.Second, temp_Start, temp_end)) Mod 5 = 0 Then
                temp_end = DateTime.Now
                Progress_Add.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Start, temp_end)
                ' This step reports through QUADAVAN_Erm.ERM_Progress, not Prog_Progress.
                Progress_Add.ProgressBar.Value = QUADAVAN_Erm.ERM_Progress
                Progress_Add.Status.Text = QUADAVAN_Erm.ERM_Progress
                Progress_Add.Status.Refresh()
                Progress_Add.ProgressBar.Refresh()
                Application.DoEvents()
            End If
        Loop While Thread_Erm.IsAlive = True
        ' This branch only closes the progress form and returns with temp_Error = 1.
        If Mod_0.Prog_Error <> 0 Then
            temp_Error = 1
            Progress_Add.Close()
            Exit Sub
        End If

        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"
        Mod_0.Prog_Progress = 0

        Text_Add = Text_Add + " OK!" + vbNewLine
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' 4) Ergebnisse speichern:
        Text_Add = Text_Add
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Ergebnisse ohne QV speichern!"
            Case 2 ' GB
                Text_Add = Text_Add + "Save results without distribution!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' The results without distribution are written with the final argument 1; step 6 writes
        ' RDO_Erg_QV through the same call with 2.
        AD_DatVerw.QUADAVAN_DV.RDO_A_Q_Erg_ausgeben(Mod_1.Prog_RDO_RSO_Name, Mod_1.Prog_Para_RDO_RSO, Mod_1.RDO_Q_KoordKn, Mod_1.Prog_Para_BerOpt, Mod_1.Prog_RDO_Erg, 1)

        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"

        Text_Add = Text_Add + " OK!" + vbNewLine
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' 5) Ergebnisse mit Querverteilung aufbereiten:
        QUADAVAN_Erm.ERM_Progress = 0
        Text_Add = Text_Add
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Ermüdungsstatus mit Querverteilung berechnen!"
            Case 2 ' GB
                Text_Add = Text_Add + "Calculate fatigue state with distribution!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()
        ' ERM_Progress was reset above because the weighted step reports per class through it;
        ' with 7 classes it goes 0, 14.3 … 85.7 and stays below 100 inside the thread.
        Thread_ErmQV = New Threading.Thread(AddressOf QUADAVAN_Asphalt_Q_Ber_ErmStatus_QV_Thread)
        Thread_ErmQV.IsBackground = True
        Thread_ErmQV.Start()

        ' The weighted step sets no error value, so the run continues to saving once this thread
        ' has ended.
        Do
            temp_end = DateTime.Now
            If CInt(DateDiff(DateInterval.Second, temp_Start, temp_end)) Mod 5 = 0 Then
                temp_end = DateTime.Now
                Progress_Add.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Start, temp_end)
                Progress_Add.ProgressBar.Value = QUADAVAN_Erm.ERM_Progress
                Progress_Add.Status.Text = QUADAVAN_Erm.ERM_Progress
                Progress_Add.Status.Refresh()
                Progress_Add.ProgressBar.Refresh()
                Application.DoEvents()
            End If
        Loop While Thread_ErmQV.IsAlive = True

        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"
        Mod_0.Prog_Progress = 0

        Text_Add = Text_Add + " OK!" + vbNewLine
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' 6) Ergebnisse speichern:
        Text_Add = Text_Add
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Ergebnisse QV speichern!"
            Case 2 ' GB
                Text_Add = Text_Add + "Save results!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()
        ' With one class or fewer RDO_Erg_QV refers to the same array as Prog_RDO_Erg, so both
        ' saves then hold the same values.
        AD_DatVerw.QUADAVAN_DV.RDO_A_Q_Erg_ausgeben(Mod_1.Prog_RDO_RSO_Name, Mod_1.Prog_Para_RDO_RSO, Mod_1.RDO_Q_KoordKn, Mod_1.Prog_Para_BerOpt, Mod_1.RDO_Erg_QV, 2)

        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"

        Text_Add = Text_Add + " OK!" + vbNewLine
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()

        ' Fertig... Visualisierung aufbereiten:
        Text_Add = Text_Add
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Visualisierung aufbereiten!"
            Case 2 ' GB
                Text_Add = Text_Add + "Prepare visualisation!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()
        Application.DoEvents()

        ' Option 5 of RDO_Q_Skala_Optionen switches the maximum markers in
        ' QUADAVAN_A_Q_Visualisierung_HModell; clearing it makes the first picture after a run
        ' show the elements only.
        Mod_1.RDO_Q_Skala_Optionen(5) = 0

        ' Drawing reads RDO_Erg_QV and so must follow step 5. The diagram call with 1 only refills
        ' the layer list; the profile itself is drawn through the index 2 path.
        QUADAVAN_Asphalt_Q_Visualisierung(F_RDO_Asphalt_Q)

        QUADAVAN_Asphalt_Q_Diagramm_darstellen(F_RDO_Asphalt_Q, 1)

        ' Flags 8 and 9 of Prog_RDO_Pruef are set only when the run has passed all early exits
        ' above.
        Mod_1.Prog_RDO_Pruef(8) = 1
        Mod_1.Prog_RDO_Pruef(9) = 1

        ' Fertig:
        Progress_Add.ProgressBar.Value = 0
        Progress_Add.Status.Text = "0"

        Text_Add = Text_Add + " OK!" + vbNewLine + vbNewLine
        Text_Add = Text_Add + vbNewLine
        Select Case Mod_0.Prog_SPN_index
            Case 1 ' D
                Text_Add = Text_Add + "Berechnung abgeschlossen!"
            Case 2 ' GB
                Text_Add = Text_Add + "Calculation complete!"
        End Select
        Progress_Add.TextBox_Status.Text = Text_Add
        Progress_Add.Refresh()

    End Sub

    ''' <summary>
    ''' Builds the 2D mesh: per layer, 75 strips of width 10 spanning y 0 to 750, each a rectangle
    ''' of four nodes between the layer's top and bottom z. Nodes are numbered continuously over all
    ''' layers. Within a layer a corner that already exists is reused, but layers never share nodes,
    ''' so an interface depth exists once per adjacent layer and is told apart by the layer number
    ''' in column 3. Output is RDO_Q_ElNrZuord (element to 4 nodes and layer) and RDO_Q_KoordKn
    ''' (node to y, z and layer).
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Modell_generieren_Thread()
        ' Vereinfachte Generierung des Modells: je Schicht 75 Laststreifen mit je 4 Knoten, bereits vorhandene Knoten werden nicht doppelt angelegt
        Dim hilf_Offset As Integer
        Dim hilf_Depth As Integer
        Dim temp_Aufbau As Integer
        Dim Thread_Length As Integer
        Dim Iter_LS As Integer

        Dim Pkt_y As Integer
        Dim Pkt_z As Integer
        Dim Dopplung As Integer
        Dim Temp_Offset As Integer
        Dim Temp_Depth As Integer
        Dim Temp_Index As Integer
        Dim temp_Max_Knoten As Long
        Dim temp_Element As Integer
        Dim temp_Counter As Integer

        ' Vereinfachte Methode (pro Laststreifen ein "neuer" Punkt):
        Dim temp_KnZuord As New SortedList
        Dim temp_KnKoord As New SortedList
        Dim temp_KoordKn(1, 3) As Integer ' (,) 1=y 2=z 3=SC

        ' Grunddaten übergeben:
        Thread_Length = 10

        ' Prog_Aufbau(0, 0) is used as the layer count and bounds the outer loop.
        temp_Aufbau = Mod_1.Prog_Aufbau(0, 0)
        ' One row per element: 75 strips per layer, e.g. 4 layers give 300 rows. temp_KoordKn gets
        ' four node rows per element, more than the 152 per layer actually created.
        temp_Max_Knoten = CInt(750 / Thread_Length) * temp_Aufbau
        ReDim Mod_1.RDO_Q_ElNrZuord(temp_Max_Knoten, 5)
        ReDim temp_KoordKn(temp_Max_Knoten * 4, 3) 'Y-Z-SC

        ' temp_Counter is the last node number used and is not reset per layer; its value 0
        ' identifies only the very first element of the whole model.
        temp_Element = 0
        temp_Counter = 0

        ' Modell in NZ-Koordinatensystem erzeugen:
        ' Je Zeile ist eine Schicht im Modell angelegt:
        For c_Counter = 1 To temp_Aufbau

            ' Clearing the lookup lists per layer is what keeps a layer from reusing nodes of the
            ' layer above.
            temp_KnZuord.Clear()
            temp_KnKoord.Clear()

            For Iter_LS = 1 To 75 '750 / Thread_Length
                temp_Element = temp_Element + 1
                ' hilf_Offset and hilf_Depth are the left and right y edges of strip Iter_LS, e.g.
                ' strip 3 spans 20 to 30.
                hilf_Offset = (Iter_LS - 1) * Thread_Length
                hilf_Depth = Iter_LS * Thread_Length
                ' Punkte der Laststreifen anlegen
                If c_Counter = 1 Or c_Counter = Mod_1.Prog_Aufbau(0, 0) Then
                    If c_Counter = 1 Then
                        Temp_Offset = 0
                        Temp_Depth = -Mod_1.Prog_Aufbau(c_Counter, 4)
                    End If
                    ' With a single layer this block runs after the first-layer one and overrides
                    ' it, taking Prog_Aufbau(0, 5) for the top.
                    If c_Counter = Mod_1.Prog_Aufbau(0, 0) Then
                        Temp_Offset = -Mod_1.Prog_Aufbau(c_Counter - 1, 5)
                        Temp_Depth = -Mod_1.Prog_Aufbau(c_Counter - 1, 5) - 100
                    End If
                Else
                    ' andere Schichten als die Randschichten
                    Temp_Offset = -Mod_1.Prog_Aufbau(c_Counter - 1, 5)
                    Temp_Depth = -Mod_1.Prog_Aufbau(c_Counter - 1, 5) - Mod_1.Prog_Aufbau(c_Counter, 4)
                End If

                ' Only the model's first element takes this branch. It numbers its corners 1 to 4
                ' in the order (left, top), (right, top), (left, bottom), (right, bottom), and the
                ' keyed lists map node number to y and to z.
                If temp_Counter = 0 Then
                    ' erstes Element: alle 4 Punkte neu anlegen
                    Dopplung = 1
                    temp_KoordKn(Dopplung, 1) = hilf_Offset
                    temp_KoordKn(Dopplung, 2) = Temp_Offset
                    temp_KoordKn(Dopplung, 3) = c_Counter
                    temp_KnKoord.Add(Dopplung, temp_KoordKn(Dopplung, 1))
                    temp_KnZuord.Add(Dopplung, temp_KoordKn(Dopplung, 2))
                    Mod_1.RDO_Q_ElNrZuord(temp_Element, 1) = Dopplung

                    Dopplung = 2
                    temp_KoordKn(Dopplung, 1) = hilf_Depth
                    temp_KoordKn(Dopplung, 2) = Temp_Offset
                    temp_KoordKn(Dopplung, 3) = c_Counter
                    temp_KnKoord.Add(Dopplung, temp_KoordKn(Dopplung, 1))
                    temp_KnZuord.Add(Dopplung, temp_KoordKn(Dopplung, 2))
                    Mod_1.RDO_Q_ElNrZuord(temp_Element, 2) = Dopplung

                    Dopplung = 3
                    temp_KoordKn(Dopplung, 1) = hilf_Offset
                    temp_KoordKn(Dopplung, 2) = Temp_Depth
                    temp_KoordKn(Dopplung, 3) = c_Counter
                    temp_KnKoord.Add(Dopplung, temp_KoordKn(Dopplung, 1))
                    temp_KnZuord.Add(Dopplung, temp_KoordKn(Dopplung, 2))
                    Mod_1.RDO_Q_ElNrZuord(temp_Element, 3) = Dopplung

                    Dopplung = 4
                    temp_KoordKn(Dopplung, 1) = hilf_Depth
                    temp_KoordKn(Dopplung, 2) = Temp_Depth
                    temp_KoordKn(Dopplung, 3) = c_Counter
                    temp_KnKoord.Add(Dopplung, temp_KoordKn(Dopplung, 1))
                    temp_KnZuord.Add(Dopplung, temp_KoordKn(Dopplung, 2))
                    Mod_1.RDO_Q_ElNrZuord(temp_Element, 4) = Dopplung

                    ' temp_Counter becomes 4, so every later element, including the first one of
                    ' each new layer, goes through the search branch.
                    temp_Counter = Dopplung
                    ' Zugehörige Schicht
                    Mod_1.RDO_Q_ElNrZuord(temp_Element, 5) = c_Counter
                Else
                    ' Alle Punkte des Elements durchgehen und bei Bedarf anlegen
                    For Temp_Index = 1 To 4
                        If Temp_Index = 1 Then
                            Pkt_y = hilf_Offset
                            Pkt_z = Temp_Offset
                        End If
                        If Temp_Index = 2 Then
                            Pkt_y = hilf_Depth
                            Pkt_z = Temp_Offset
                        End If
                        If Temp_Index = 3 Then
                            Pkt_y = hilf_Offset
                            Pkt_z = Temp_Depth
                        End If
                        If Temp_Index = 4 Then
                            Pkt_y = hilf_Depth
                            Pkt_z = Temp_Depth
                        End If
                        ' Dopplung = Nothing sets the Integer to 0; node numbers start at 1, so 0
                        ' serves as "not found" below.
                        Dopplung = Nothing
                        ' ContainsValue on the y list is a quick filter, and the scan then needs
                        ' both y and z to match, because nodes at the same y exist at the top and
                        ' the bottom. Example: element 2 of a layer finds nodes 2 and 4 for its
                        ' left corners at y 10 and creates 5 and 6 at y 20, so a layer has 4 + 74
                        ' × 2 = 152 nodes.
                        If temp_KnKoord.ContainsValue(Pkt_y) Then
                            For temp_SQ_Index = 1 To temp_KnKoord.Count
                                Dopplung = temp_KnKoord.GetKey(temp_SQ_Index - 1)
                                If temp_KoordKn(Dopplung, 1) = Pkt_y And temp_KoordKn(Dopplung, 2) = Pkt_z Then
                                    Exit For
                                End If
                                Dopplung = Nothing
                            Next
                        End If

                        If Dopplung = Nothing Then '=> normaler Fall, neuer Punkt
                            ' A new corner gets the next number after temp_Counter and enters both
                            ' lookup lists so later elements of this layer can reuse it.
                            Dopplung = temp_Counter + 1
                            temp_KoordKn(Dopplung, 1) = Pkt_y
                            temp_KoordKn(Dopplung, 2) = Pkt_z
                            temp_KoordKn(Dopplung, 3) = c_Counter

                            temp_KnKoord.Add(Dopplung, temp_KoordKn(Dopplung, 1))
                            temp_KnZuord.Add(Dopplung, temp_KoordKn(Dopplung, 2))
                            temp_Counter = Dopplung
                        End If

                        ' Element-Zuordnung
                        Mod_1.RDO_Q_ElNrZuord(temp_Element, Temp_Index) = Dopplung

                    Next

                    ' Zugehörige Schicht
                    Mod_1.RDO_Q_ElNrZuord(temp_Element, 5) = c_Counter
                End If

            Next

            ' Progress per finished layer; the waiting loop in QUADAVAN_Asphalt_Q_Berechnung shows
            ' only multiples of 5.
            Mod_0.Prog_Progress = c_Counter / temp_Aufbau * 100

        Next
        ' The node table is sized to the exact node count.
        ReDim Mod_1.RDO_Q_KoordKn(temp_Counter, 3)

        ' Knoten-koord nummern Zuweisen:
        For c_Counter = 1 To temp_Counter

            Mod_1.RDO_Q_KoordKn(c_Counter, 1) = temp_KoordKn(c_Counter, 1)
            Mod_1.RDO_Q_KoordKn(c_Counter, 2) = temp_KoordKn(c_Counter, 2)
            Mod_1.RDO_Q_KoordKn(c_Counter, 3) = temp_KoordKn(c_Counter, 3)

        Next
        ' Header row: (0, 0) is the node count and (0, 1) the strip width 10; RDO_Q_ElNrZuord(0,
        ' 0) holds the element count, e.g. 300 for 4 layers. All later loops run over these
        ' counts.
        Mod_1.RDO_Q_KoordKn(0, 0) = temp_Counter
        Mod_1.RDO_Q_KoordKn(0, 1) = Thread_Length
        Mod_1.RDO_Q_ElNrZuord(0, 0) = temp_Element

    End Sub

    ''' <summary>
    ''' Runs the stress calculation in parallel, once per temperature case of Prog_TOF_zuord, each
    ''' iteration calling AD_MLT_SPP_BerBeanspruch with its case index. The module arrays
    ''' MLT_SPP_Daten_Ber_10t (node × case × 18) and MLT_SPP_Daten_T (layer × case) are sized first
    ''' and handed to Mod_1 afterwards. A non-zero return from any case ends the method with
    ''' Prog_Error set and nothing handed over.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Ber_Beanspruchungen_Thread()
        ' Diese Sub berechnet die Beanspruchungen
        ' Parameter:
        ' globale INput:
        ' + Mod_1.Prog_TOF_zuord       => Zuordnung der Berechnungstemperaturen
        ' globale Ouput:
        ' + Mod_1.RDO_Q_Daten_Ber_10t => globales Feld zur Speicherung aller Berechnungsergebnisse (<0 = Druck; >0 = Zug)
        ' + Mod_1.RDO_Q_Daten_T       => globales Feld zur Speicherung der Temperaturen

        Dim temp_TOF_add(1, 2) As Object
        Dim Aufrufzähler As Integer
        Dim temp_Fehler As Integer
        Dim temp_Fertig As Integer

        ' Aufrufzähler becomes the case count Prog_TOF_zuord(0, 0) when option 2 of
        ' Prog_Para_BerOpt is 1 or 2; for any other value it stays 0 and the parallel loop runs no
        ' iteration.
        Aufrufzähler = 0
        ' Alle Termperaturen im betrachteten Klimabereich:
        If Mod_1.Prog_Para_BerOpt(2) = 1 Then ' => nur obere SubS
            ' Option 1 pairs column 1 of each case with column 3, and option 2 pairs it with
            ' column 2.
            ReDim temp_TOF_add(Mod_1.Prog_TOF_zuord(0, 0), 2)
            For c_Counter = 1 To Mod_1.Prog_TOF_zuord(0, 0)
                Aufrufzähler = Aufrufzähler + 1
                temp_TOF_add(Aufrufzähler, 1) = Mod_1.Prog_TOF_zuord(c_Counter, 1)
                temp_TOF_add(Aufrufzähler, 2) = Mod_1.Prog_TOF_zuord(c_Counter, 3)
            Next
        End If
        If Mod_1.Prog_Para_BerOpt(2) = 2 Then
            ReDim temp_TOF_add(Mod_1.Prog_TOF_zuord(0, 0), 2)
            For c_Counter = 1 To Mod_1.Prog_TOF_zuord(0, 0)
                Aufrufzähler = Aufrufzähler + 1
                temp_TOF_add(Aufrufzähler, 1) = Mod_1.Prog_TOF_zuord(c_Counter, 1)
                temp_TOF_add(Aufrufzähler, 2) = Mod_1.Prog_TOF_zuord(c_Counter, 2)
            Next
        End If
        ' The result array is sized by the node count of the generated model, so generation must
        ' have run first; cells (0, 0, 0) and (0, 0, 1) store the node and case counts.
        ReDim AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(Mod_1.RDO_Q_KoordKn(0, 0), Aufrufzähler, 18)
        AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(0, 0, 0) = Mod_1.RDO_Q_KoordKn(0, 0)
        AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(0, 0, 1) = Aufrufzähler
        ReDim AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_T(Mod_1.Prog_Aufbau(0, 0), Aufrufzähler)
        AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_T(0, 0) = Mod_1.Prog_Aufbau(0, 0)
        ' temp_Fertig counts finished cases across threads and changes only through
        ' Interlocked.Increment.
        temp_Fertig = 0

        ' Temperaturen parallel verarbeiten lassen:
        Parallel.For(1, Aufrufzähler + 1, Sub(Iter_T As Integer, temp_Schleife As ParallelLoopState)
                                              ' Parallel.For runs indices 1 to Aufrufzähler
                                              ' because its upper bound is exclusive; every
                                              ' iteration receives the same shared arrays and
                                              ' differs only by Iter_T.
                                              Dim temp_Fehler_T As Integer = AD_MLT.AD_MLT_SPP.AD_MLT_SPP_BerBeanspruch(Iter_T, Mod_1.Prog_Aufbau, Mod_1.Prog_Para_BerOpt, Mod_1.Prog_TOF_zuord, Mod_2.H_T_ncT, Mod_2.H_T_RDO, Mod_1.RDO_Q_KoordKn, Mod_2.Para_ncT_TG, Mod_2.Para_RDO09_TG, Mod_3.MDB_Daten_Steif, Mod_1.Prog_SModul_MDB, Mod_1.Prog_Para_KontaktSp)
                                              ' On failure the code is kept, and Stop keeps
                                              ' further iterations from starting while those
                                              ' already running finish; if several fail, the value
                                              ' written last remains.
                                              If temp_Fehler_T <> 0 Then
                                                  temp_Fehler = temp_Fehler_T
                                                  temp_Schleife.Stop()
                                              End If
                                              ' Progress counts finished cases, e.g. 3 of 12 gives
                                              ' 25; the atomic increment counts each completion
                                              ' once even when iterations finish at the same time.
                                              Mod_0.Prog_Progress = Threading.Interlocked.Increment(temp_Fertig) / Aufrufzähler * 100
                                          End Sub)

        ' On failure the arrays are not handed over, so Mod_1 keeps the results it already held.
        If temp_Fehler <> 0 Then
            Mod_0.Prog_Error = temp_Fehler
            Exit Sub
        End If

        ' Überleitung in globales Array:
        Mod_1.RDO_Q_Daten_Ber_10t = AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_Ber_10t
        ' The assignment shares the array reference, and this ReDim gives the module field a new
        ' small array, so only Mod_1 keeps the full results.
        ReDim AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_Ber_10t(1, 1, 18)
        Mod_1.RDO_Q_Daten_T = AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_T
        ReDim AD_MLT.AD_MLT_SPP.MLT_SPP_Daten_T(1, 1)

    End Sub

    ''' <summary>
    ''' Thread body of the fatigue step: passes the model, stress and temperature arrays together
    ''' with Prog_RDO_Erg to QUADAVAN_Q_NZ_berechnen, which reports failure through temp_Error.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Ber_Ermuedungsstatus_Thread()

        Dim temp_Error As Integer
        temp_Error = 0

        QUADAVAN_Erm.QUADAVAN_Q_NZ_berechnen(Mod_1.RDO_Q_Daten_Ber_10t, Mod_1.RDO_Q_Daten_T, Mod_1.RDO_Q_KoordKn, Mod_1.Prog_Aufbau, Mod_1.Prog_DTV_variabel, Mod_1.Prog_Para_VB, Mod_2.H_ALK, Mod_2.H_T_ncT, Mod_2.H_T_RDO, Mod_3.MDB_Daten_Steif, Mod_3.MDB_Daten_Ermued, Mod_3.MDB_Daten_Kaelte, Mod_1.Prog_Para_RDO_RSO, Mod_1.Prog_Para_BerOpt, Mod_1.Prog_TOF_zuord, Mod_1.RDO_Q_AF, Mod_1.Prog_RDO_Erg, temp_Error)

        ' A non-zero error shows a message from this background thread and is passed on in
        ' Mod_0.Prog_Error, so QUADAVAN_Asphalt_Q_Berechnung stops before saving.
        If temp_Error <> 0 Then
            Mod_0.Prog_Error = temp_Error
            MessageBox.Show("Fehler bei Berechnung Ermüdungsstatus! Ermüdungsfunktion prüfen!")
        End If
    End Sub

    ''' <summary>
    ''' Weights the fatigue results of Prog_RDO_Erg by the transverse classes. The cross-section is
    ''' mirrored about y = 0 and shifted by each class position, and every node sums weight × value
    ''' of the point that lands on it. Column 1 of RDO_Erg_QV gets the plain value of the last
    ''' matching point and column 2 the weighted sum. Progress goes to ERM_Progress.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Ber_ErmStatus_QV_Thread()
        ' Diese Sub berechnet den mit der Querverteilung gewichteten Ermüdungsstatus der Knoten
        ' Parameter:
        ' globale INput:
        ' + Mod_1.Prog_Para_RDO_RSO(6) => Anzahl der Ergebnisbereiche
        ' + Mod_1.Prog_RDO_Erg         => Ergebnisse ohne Querverteilung
        ' + Mod_1.RDO_Q_Gen_QV         => Klassen der Querverteilung
        ' globale Ouput:
        ' + Mod_1.RDO_Erg_QV           => globales Feld zur Speicherung der QV-Ergebnisse

        ' Lokale Variable:
        Dim temp_Emodul As Integer
        Dim temp_Anz_S As Long
        Dim temp_y As Integer
        Dim temp_z As Integer
        Dim temp_SC As Integer
        Dim Erm_y As Integer
        Dim Erm_z As Integer
        Dim Erm_sc As Integer
        Dim Erm_qv As Double
        Dim temp_Faktor As Double

        Dim temp_AnzKl As Integer
        Dim temp_KlBreite As Integer
        Dim temp_MW As Double
        Dim temp_StandAbw As Double
        Dim temp_UnterWahr As Double
        Dim temp_VertPunkt As Integer
        Dim temp_KLNum As Integer
        Dim temp_Iter As Integer

        Dim temp_Verteil(1, 1, 5) As Double
        Dim temp_PunktList(1, 3) As Integer

        ' temp_Emodul is the number of result ranges, the first dimension of both Prog_RDO_Erg and
        ' RDO_Erg_QV.
        temp_Emodul = (Mod_1.Prog_Para_RDO_RSO(6))
        ' The ReDim starts all sums at 0 before accumulation; the header (0, 0, 0) stores the
        ' range count, which the drawing routine tests to see whether weighted results exist.
        ReDim Mod_1.RDO_Erg_QV(temp_Emodul, Mod_1.RDO_Q_KoordKn(0, 0), 2)
        Mod_1.RDO_Erg_QV(0, 0, 0) = temp_Emodul
        temp_AnzKl = Mod_1.RDO_Q_Gen_QV(0, 0)
        ' With one class or none the weighted result equals the unweighted one; the assignment
        ' makes RDO_Erg_QV refer to the same array as Prog_RDO_Erg rather than copying it.
        If temp_AnzKl <= 1 Then
            Mod_1.RDO_Erg_QV = Mod_1.Prog_RDO_Erg
            Exit Sub
        End If
        temp_Anz_S = Mod_1.RDO_Q_KoordKn(0, 0)

        ' Twice the node count leaves room for every original node plus a mirrored copy.
        ReDim temp_Verteil(temp_Emodul, CInt(2 * temp_Anz_S), 5)
        ReDim temp_PunktList(CInt(2 * temp_Anz_S), 3)

        ' Punkte übernehmen:
        For c_Counter = 1 To Mod_1.RDO_Q_KoordKn(0, 0)
            For c_Counter_2 = 1 To 3
                temp_PunktList(c_Counter, c_Counter_2) = Mod_1.RDO_Q_KoordKn(c_Counter, c_Counter_2)
            Next
            For temp_Emodul_Iter = 1 To temp_Emodul
                For temp_Iter_qvwert = 1 To 2
                    temp_Verteil(temp_Emodul_Iter, c_Counter, temp_Iter_qvwert) = Mod_1.Prog_RDO_Erg(temp_Emodul_Iter, c_Counter, temp_Iter_qvwert)
                Next
            Next

        Next
        ' temp_Anz_S restarts at the original count and then grows by one per mirrored node.
        temp_Anz_S = Mod_1.RDO_Q_KoordKn(0, 0)
        ' Punkte spiegeln:
        For temp_Iter_2 = 1 To Mod_1.RDO_Q_KoordKn(0, 0)

            ' Nodes at y = 0 lie on the symmetry axis and are not mirrored, so each layer of 152
            ' nodes adds 150; e.g. y 40 gets a copy at −40 with the same z, layer and values.
            If Mod_1.RDO_Q_KoordKn(temp_Iter_2, 1) <> 0 Then
                temp_Anz_S = temp_Anz_S + 1
                temp_PunktList(temp_Anz_S, 1) = -1 * Mod_1.RDO_Q_KoordKn(temp_Iter_2, 1)
                temp_PunktList(temp_Anz_S, 2) = Mod_1.RDO_Q_KoordKn(temp_Iter_2, 2)
                temp_PunktList(temp_Anz_S, 3) = Mod_1.RDO_Q_KoordKn(temp_Iter_2, 3)

                For temp_Emodul_Iter = 1 To temp_Emodul
                    For temp_Iter_qvwert = 1 To 2
                        temp_Verteil(temp_Emodul_Iter, temp_Anz_S, temp_Iter_qvwert) = Mod_1.Prog_RDO_Erg(temp_Emodul_Iter, temp_Iter_2, temp_Iter_qvwert)
                    Next
                Next

            End If
        Next
        ' (0, 0) stores the total of original plus mirrored points and bounds the search loop.
        temp_PunktList(0, 0) = temp_Anz_S

        ' Parameter der Querverteilung:
        temp_MW = Mod_1.RDO_Q_Gen_QV(0, 1)
        temp_KlBreite = Mod_1.RDO_Q_Gen_QV(0, 2)
        temp_StandAbw = Mod_1.RDO_Q_Gen_QV(0, 3)
        temp_UnterWahr = Mod_1.RDO_Q_Gen_QV(0, 4)

        ' Klassengrenzen anpassen:

        temp_VertPunkt = temp_MW - (temp_AnzKl - 1) / 2 * temp_KlBreite

        ' Klassengrenzen ausrechnen:
        For temp_Iter = 1 To Mod_1.RDO_Q_Gen_QV(0, 0)
            ' ERM_Progress shows the share of classes started, e.g. class 4 of 7 gives 42.9.
            QUADAVAN_Erm.ERM_Progress = (temp_Iter - 1) / Mod_1.RDO_Q_Gen_QV(0, 0) * 100
            ' Class position from the lower edge, e.g. −60, −40 … with width 20; AnzKl is odd from
            ' the calculation, so (AnzKl − 1)/2 × width is whole and fits the Integer
            ' temp_VertPunkt.
            temp_KLNum = temp_VertPunkt + (temp_Iter - 1) * temp_KlBreite

            ' The weight of this class, as stored by RDO_Asphalt_Q_QV_berechnen.
            temp_Faktor = Mod_1.RDO_Q_Gen_QV(1, temp_Iter)

            ' Element suchen:
            For temp_Iter_2 = 1 To Mod_1.RDO_Q_KoordKn(0, 0)
                temp_y = Mod_1.RDO_Q_KoordKn(temp_Iter_2, 1)
                temp_z = Mod_1.RDO_Q_KoordKn(temp_Iter_2, 2)
                temp_SC = Mod_1.RDO_Q_KoordKn(temp_Iter_2, 3)
                For temp_Iter_3 = 1 To temp_PunktList(0, 0)
                    ' Each point is moved by the class position × 10. With position −60 the shift
                    ' is −600, so the node at y 100 is matched by the point at y 700; a node at y
                    ' 200 would need y 800, which does not exist, and gets nothing from that
                    ' class.
                    Erm_y = temp_PunktList(temp_Iter_3, 1) + temp_KLNum * 10
                    Erm_z = temp_PunktList(temp_Iter_3, 2)
                    Erm_sc = temp_PunktList(temp_Iter_3, 3)
                    ' A match needs y, z and layer equal, so points map only onto nodes of their
                    ' own layer and depth.
                    If (Erm_y = temp_y) And (Erm_z = temp_z) And (Erm_sc = temp_SC) Then

                        ' Knoteneigenschaften zuweisen:
                        For temp_Iter_4 = 1 To temp_Emodul
                            ' Column 1 is overwritten by each matching class and ends as the value
                            ' of the last class that reached this node.
                            Mod_1.RDO_Erg_QV(temp_Iter_4, temp_Iter_2, 1) = temp_Verteil(temp_Iter_4, temp_Iter_3, 1)

                            ' gewichteter Ermüdungsstatus für den Knoten:
                            Erm_qv = temp_Verteil(temp_Iter_4, temp_Iter_3, 2) * temp_Faktor
                            ' Column 2 accumulates, e.g. weights 0.3 and 0.2 with values 50 and 80
                            ' give 15 + 16 = 31.
                            Mod_1.RDO_Erg_QV(temp_Iter_4, temp_Iter_2, 2) = Mod_1.RDO_Erg_QV(temp_Iter_4, temp_Iter_2, 2) + Erm_qv
                        Next
                        ' Only the first matching point counts per class; coordinates within a
                        ' layer are distinct, so at most one point can match.
                        Exit For
                    End If
                Next
            Next

        Next

    End Sub

    ''' <summary>
    ''' Renders the result picture into PicBox_RDO_Q_Erg. It derives one scale that fits the model's
    ''' width and depth, draws the half model from QUADAVAN_A_Q_Visualisierung_HModell once or, in
    ''' mirrored mode, twice with a symmetry line, then adds the scale and the legend. The previous
    ''' image is removed first, so after an error the box stays empty.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Visualisierung(ByRef F_RDO_Q_Main As F_RDO_Asphalt_Q_main_)
        ' Diese Sub zeichnet die Visualisierung der Quer-RSO-Ergebnisse

        ' Lokale Variable:
        Dim temp_PicBox_Size_y As Integer
        Dim temp_PicBox_Size_x As Integer
        Dim temp_Emodul As Integer
        Dim Leg_Max As Double

        ' Any run-time error jumps to the end and returns without a message.
        On Error GoTo Error_Zeichnen

        ' The old bitmap is detached before it is disposed, so the picture box never holds a
        ' disposed image.
        Dim temp_AltesBild As Image = F_RDO_Q_Main.PicBox_RDO_Q_Erg.Image
        F_RDO_Q_Main.PicBox_RDO_Q_Erg.Image = Nothing
        If temp_AltesBild IsNot Nothing Then
            temp_AltesBild.Dispose()
        End If

        ' Nothing is drawn without a result name or with a node count of 0.
        If Prog_RDO_RSO_Name <> "" Then
            If Mod_1.RDO_Q_KoordKn(0, 0) <> Nothing Then

                Dim temp_Index() As Integer
                ReDim temp_Index(2)
                Dim temp_MinPicKoord(2) As Integer
                Dim temp_MaxLength As Double
                Dim temp_MinLength As Double
                Dim Temp_TBW As Integer
                Dim Temp_TBH As Integer

                temp_Emodul = (Mod_1.Prog_Para_RDO_RSO(6))
                ' A zero header means no weighted results exist yet; RDO_Erg_QV then refers to the
                ' unweighted array, so the drawing shows Prog_RDO_Erg.
                If Mod_1.RDO_Erg_QV(0, 0, 0) = Nothing Then
                    Mod_1.RDO_Erg_QV = Mod_1.Prog_RDO_Erg
                End If

                ' Zeichnungsgröße auslesen:
                temp_PicBox_Size_x = F_RDO_Q_Main.PicBox_RDO_Q_Erg.Size.Width
                temp_PicBox_Size_y = F_RDO_Q_Main.PicBox_RDO_Q_Erg.Size.Height
                ' "Bezugswert" x und y auswählen:
                temp_Index(1) = temp_PicBox_Size_x / 2
                ' temp_Index holds the picture centre; only x is used, as the start of the right
                ' half in mirrored mode.
                temp_Index(2) = temp_PicBox_Size_y / 2

                ' Option 6 = 1 draws both halves, so the width scale divides by 1500 instead of
                ' 1000. The depth scale uses the z of the last node, the deepest one, with 250 px
                ' reserved; e.g. 1100 × 650 px and depth 800 give 0.667 and 0.5.
                If Mod_1.RDO_Q_Skala_Optionen(6) = 1 Then
                    temp_MaxLength = (temp_PicBox_Size_x - 100) / 1500
                    temp_MinLength = (temp_PicBox_Size_y - 250) / (-Mod_1.RDO_Q_KoordKn(Mod_1.RDO_Q_KoordKn(0, 0), 2))
                    temp_MinPicKoord(1) = 20
                    temp_MinPicKoord(2) = 50
                Else
                    temp_MaxLength = (temp_PicBox_Size_x - 100) / 1000
                    temp_MinLength = (temp_PicBox_Size_y - 250) / (-Mod_1.RDO_Q_KoordKn(Mod_1.RDO_Q_KoordKn(0, 0), 2))
                    temp_MinPicKoord(1) = 50
                    temp_MinPicKoord(2) = 50
                End If

                ' The smaller scale is used for both axes so the model keeps its proportions; in
                ' the example 0.5.
                If temp_MaxLength > temp_MinLength Then
                    temp_MaxLength = temp_MinLength
                End If

                Dim temp_RandNr() As Integer
                Dim temp_RandPkt_y_z_sc As Double(,)
                Dim temp_jIndex As Integer
                ReDim temp_RandNr(4)
                ReDim temp_RandPkt_y_z_sc(4, 2)
                ' Corner 4 of the last element is the bottom-right model corner and fixes the
                ' half-model size: with scale 0.5, y 750 and z −800 give Temp_TBH = 385 px and
                ' Temp_TBW = 410 px.
                temp_jIndex = Mod_1.RDO_Q_ElNrZuord(0, 0)
                temp_RandNr(1) = Mod_1.RDO_Q_ElNrZuord(temp_jIndex, 1)
                temp_RandPkt_y_z_sc(1, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(1), 1)
                temp_RandPkt_y_z_sc(1, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(1), 2)
                temp_RandNr(2) = Mod_1.RDO_Q_ElNrZuord(temp_jIndex, 2)
                temp_RandPkt_y_z_sc(2, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(2), 1)
                temp_RandPkt_y_z_sc(2, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(2), 2)
                temp_RandNr(3) = Mod_1.RDO_Q_ElNrZuord(temp_jIndex, 3)
                temp_RandPkt_y_z_sc(3, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(3), 1)
                temp_RandPkt_y_z_sc(3, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(3), 2)
                temp_RandNr(4) = Mod_1.RDO_Q_ElNrZuord(temp_jIndex, 4)
                temp_RandPkt_y_z_sc(4, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(4), 1)
                temp_RandPkt_y_z_sc(4, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(4), 2)
                ' Lage und Startwert anpassen:
                Temp_TBW = temp_RandPkt_y_z_sc(4, 2) * temp_MaxLength * (-1) + 10
                ' Temp_TBH is passed to HModell as the width and Temp_TBW as the height.
                Temp_TBH = temp_RandPkt_y_z_sc(4, 1) * temp_MaxLength + 10
                Dim Bild As New Bitmap(temp_PicBox_Size_x, temp_PicBox_Size_y)
                Dim G As Graphics = Graphics.FromImage(Bild)

                ' ACHTUNG: bei Änderung der Anzahl der Ergebnisinformationen: in Mod_1 und Mod_2 deklarieren!!!
                Dim bePen As New Pen(Color.Black) ' Zeichenstift
                Dim beBrush As New SolidBrush(Color.Blue) ' Farbfüllung KLASSE
                Dim beBrushES As New Pen(Color.Black, 3) ' Linie für die Symmetrieachse
                beBrushES.DashStyle = System.Drawing.Drawing2D.DashStyle.DashDot
                ' Verwendung für Objekt-Position - temp_TBW temp_TBH:
                ' 1 = x
                ' 2 = y
                Mod_1.RDO_Q_Skala_Optionen(1) = 2
                ' Options 1 to 3 are set to 2, 2 and 1 before drawing, and FEM3D_Pixel_Element and
                ' FEM3D_Farbwert receive them.
                Mod_1.RDO_Q_Skala_Optionen(2) = 2
                Mod_1.RDO_Q_Skala_Optionen(3) = 1
                Dim temp_LaststreifenRand(1, 3) As Integer
                Dim temp_MassZeig(3) As Double
                Dim temp_AnzZeig(1, 2) As Integer
                Dim temp_Versatz(3, 2) As Integer

                ' Modell zeichnen:
                Dim Bild_HModell As Bitmap = QUADAVAN_A_Q_Visualisierung_HModell(Temp_TBH, Temp_TBW, temp_MaxLength, Leg_Max)
                ' In both branches Temp_TBW is shifted by the top margin, so it becomes the
                ' picture y of the model bottom, which sets the end of the symmetry line and the
                ' position of the scale.
                If Mod_1.RDO_Q_Skala_Optionen(6) = 1 Then
                    ' The unflipped half starts at the centre. Before flipping, y = 0 sits 1 px
                    ' into the bitmap, and after flipping it sits at width − 2. The +3 shift puts
                    ' that edge at temp_Index(1) + temp_MinPicKoord(1) + 1, the same x as
                    ' the symmetry line.
                    G.DrawImage(Bild_HModell, temp_Index(1) + temp_MinPicKoord(1), temp_MinPicKoord(2))
                    Temp_TBW = Temp_TBW + temp_MinPicKoord(2)
                    ' gespiegelte Hälfte zeichnen:
                    Bild_HModell.RotateFlip(RotateFlipType.RotateNoneFlipX)
                    G.DrawImage(Bild_HModell, temp_Index(1) + temp_MinPicKoord(1) - Temp_TBH + 3, temp_MinPicKoord(2))
                    G.DrawLine(beBrushES, temp_Index(1) + temp_MinPicKoord(1) + 1, temp_MinPicKoord(2) - 30, temp_Index(1) + temp_MinPicKoord(1) + 1, Temp_TBW + 10)
                Else
                    ' Single mode: the half model sits at the left margin and the dash-dot line
                    ' marks its left edge.
                    G.DrawImage(Bild_HModell, temp_MinPicKoord(1), temp_MinPicKoord(2))
                    Temp_TBW = Temp_TBW + temp_MinPicKoord(2)
                    G.DrawLine(beBrushES, temp_MinPicKoord(1) + 1, temp_MinPicKoord(2) - 30, temp_MinPicKoord(1) + 1, Temp_TBW + 10)
                End If

                ' Skala zeichnen:
                Dim Bild_Skala As Bitmap
                If Mod_1.RDO_Q_Skala_Optionen(6) = 1 Then
                    Bild_Skala = QUADAVAN_Asphalt_Q_Visualisierung_Skala_darstellen(temp_MaxLength)
                    G.DrawImage(Bild_Skala, temp_Index(1) + temp_MinPicKoord(1), Temp_TBW + 10)
                Else
                    Bild_Skala = QUADAVAN_Asphalt_Q_Visualisierung_Skala_darstellen(temp_MaxLength)
                    G.DrawImage(Bild_Skala, temp_MinPicKoord(1), Temp_TBW + 10)
                End If

                ' Legende anzeigen:
                Dim Bild_Legende As Bitmap = QUADAVAN_Asphalt_Q_Visualisierung_Legende_darstellen(-Leg_Max, Leg_Max)
                ' The legend range is −Leg_Max to Leg_Max, with Leg_Max set ByRef by HModell; the
                ' legend sits 100 px above the bottom at x 350.
                G.DrawImage(Bild_Legende, 350, temp_PicBox_Size_y - 100)

                ' The finished bitmap stays with the picture box and is disposed by the next call;
                ' the part images and drawing tools are disposed here.
                F_RDO_Q_Main.PicBox_RDO_Q_Erg.Image = Bild
                G.Dispose()
                Bild_HModell.Dispose()
                Bild_Skala.Dispose()
                Bild_Legende.Dispose()
                bePen.Dispose()
                beBrush.Dispose()
                beBrushES.Dispose()

            End If
        End If
        Exit Sub
Error_Zeichnen:
        Exit Sub
    End Sub

    ''' <summary>
    ''' Draws the half model at the given width × height. Each element gets its pixel colours from
    ''' FEM3D_Pixel_Element, based on the four corner values in column 2 of RDO_Erg_QV for the last
    ''' result range, and then a black outline. Leg_Max is set here and returned ByRef. When option
    ''' 5 is 1, filled circles mark the maximum per material from QUADAVAN_Asphalt_Q_maxErmStatus.
    ''' </summary>
    Function QUADAVAN_A_Q_Visualisierung_HModell(temp_PicBox_Size_x As Integer, temp_PicBox_Size_y As Integer, temp_Skallierung As Double, ByRef Leg_Max As Double) As Bitmap
        Dim temp_Index() As Integer
        ReDim temp_Index(2)
        Dim temp_RDO_RSO_Emodul As Integer
        Dim Temp_TBH As Integer
        Dim Abstand(2) As Integer
        temp_RDO_RSO_Emodul = (Prog_Para_RDO_RSO(6))
        Abstand(1) = 1
        Abstand(2) = 1

        Dim Bild As New Bitmap(temp_PicBox_Size_x, temp_PicBox_Size_y)
        Dim G As Graphics = Graphics.FromImage(Bild)

        ' ACHTUNG: bei Änderung der Anzahl der Ergebnisinformationen: in Mod_1 und Mod_2 deklarieren!!!
        Dim bePen As New Pen(Color.Black) ' Zeichenstift
        Dim beBrush As New SolidBrush(Color.Blue) ' Farbfüllung KLASSE
        Dim temp_ErsBel As Integer
        Dim temp_Punkte() As Point
        Dim temp_RandNr() As Integer
        Dim temp_RandPkt_y_z_sc(4, 2) As Double
        Dim temp_Versatz(1, 3) As Integer
        Dim temp_MassZeig(3) As Double
        Dim temp_AnzZeig(1, 2) As Integer
        Dim temp_LaststreifenRand(3, 2) As Integer
        Dim temp_Overflow_HM As Integer

        ReDim temp_RandNr(4)
        ' Verwendung für Objekt-Position - temp_TBW temp_TBH:
        ' 1 = x
        ' 2 = y
        Mod_1.RDO_Q_Skala_Optionen(1) = 2
        Mod_1.RDO_Q_Skala_Optionen(2) = 2
        Mod_1.RDO_Q_Skala_Optionen(3) = 1

        ' Option 4 = 0 takes the legend limit from the data; a stored non-zero value is used by
        ' its absolute amount, so several pictures can share one colour range.
        If Mod_1.RDO_Q_Skala_Optionen(4) = 0 Then
            ' Legendenwert für NICHT übergebene Werte (z.B. Ausdruck) auf Max-Wert je Modell setzen, damit keine trügerische Verzerrung entsteht:
            QUADAVAN_Asphalt_Q_Visualisierung_LegMax(Leg_Max, temp_RDO_RSO_Emodul)
        Else
            Leg_Max = Abs(Mod_1.RDO_Q_Skala_Optionen(4))
        End If

        ' Element-NV (für Darstellung):
        ' Durchlaufen der Elemente:
        For temp_IterEl_ND = 1 To Mod_1.RDO_Q_ElNrZuord(0, 0)

            ' Knotenzuweisung:

            ' Punkt 1:
            temp_RandNr(1) = Mod_1.RDO_Q_ElNrZuord(temp_IterEl_ND, 1)
            temp_RandPkt_y_z_sc(1, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(1), 1)
            temp_RandPkt_y_z_sc(1, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(1), 2)
            ' Punkt 2:
            temp_RandNr(2) = Mod_1.RDO_Q_ElNrZuord(temp_IterEl_ND, 2)
            temp_RandPkt_y_z_sc(2, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(2), 1)
            temp_RandPkt_y_z_sc(2, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(2), 2)
            ' Punkt 3:
            temp_RandNr(3) = Mod_1.RDO_Q_ElNrZuord(temp_IterEl_ND, 3)
            temp_RandPkt_y_z_sc(3, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(3), 1)
            temp_RandPkt_y_z_sc(3, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(3), 2)
            ' Punkt 4:
            temp_RandNr(4) = Mod_1.RDO_Q_ElNrZuord(temp_IterEl_ND, 4)
            temp_RandPkt_y_z_sc(4, 1) = Mod_1.RDO_Q_KoordKn(temp_RandNr(4), 1)
            temp_RandPkt_y_z_sc(4, 2) = Mod_1.RDO_Q_KoordKn(temp_RandNr(4), 2)

            If temp_IterEl_ND = Mod_1.RDO_Q_ElNrZuord(0, 0) Then
                Temp_TBH = temp_RandPkt_y_z_sc(4, 2) * temp_Skallierung * (-1) + Abstand(2)
            End If
            ' Knotenkoordinaten "umwandeln" (Z ins lokale Koordinatensystem):
            temp_RandPkt_y_z_sc(1, 2) = temp_RandPkt_y_z_sc(1, 2) * (-1)
            ' The z of all four corners is negated so depth grows downwards in pixels, e.g. z −200
            ' at scale 0.5 lands at y 101 with the 1 px margin.
            temp_RandPkt_y_z_sc(2, 2) = temp_RandPkt_y_z_sc(2, 2) * (-1)
            temp_RandPkt_y_z_sc(4, 2) = temp_RandPkt_y_z_sc(4, 2) * (-1)
            temp_RandPkt_y_z_sc(3, 2) = temp_RandPkt_y_z_sc(3, 2) * (-1)

            ' PictureBox (Zeichnung) vorbereiten:
            ' Koordinaten zuweisen:
            temp_LaststreifenRand(0, 1) = (temp_RandPkt_y_z_sc(1, 1) * temp_Skallierung) + Abstand(1)
            ' Corners go in the order 1, 2, 4, 3, i.e. around the rectangle as top-left,
            ' top-right, bottom-right, bottom-left; the values below follow the same order.
            temp_LaststreifenRand(0, 2) = (temp_RandPkt_y_z_sc(1, 2) * temp_Skallierung) + Abstand(2)
            temp_LaststreifenRand(1, 1) = (temp_RandPkt_y_z_sc(2, 1) * temp_Skallierung) + Abstand(1)
            temp_LaststreifenRand(1, 2) = (temp_RandPkt_y_z_sc(2, 2) * temp_Skallierung) + Abstand(2)
            temp_LaststreifenRand(2, 1) = (temp_RandPkt_y_z_sc(4, 1) * temp_Skallierung) + Abstand(1)
            temp_LaststreifenRand(2, 2) = (temp_RandPkt_y_z_sc(4, 2) * temp_Skallierung) + Abstand(2)
            temp_LaststreifenRand(3, 1) = (temp_RandPkt_y_z_sc(3, 1) * temp_Skallierung) + Abstand(1)
            temp_LaststreifenRand(3, 2) = (temp_RandPkt_y_z_sc(3, 2) * temp_Skallierung) + Abstand(2)

            ' QV-Ermüdungsstatus der Knoten:
            temp_MassZeig(0) = Mod_1.RDO_Erg_QV(temp_RDO_RSO_Emodul, temp_RandNr(1), 2)
            temp_MassZeig(1) = Mod_1.RDO_Erg_QV(temp_RDO_RSO_Emodul, temp_RandNr(2), 2)
            temp_MassZeig(2) = Mod_1.RDO_Erg_QV(temp_RDO_RSO_Emodul, temp_RandNr(4), 2)
            temp_MassZeig(3) = Mod_1.RDO_Erg_QV(temp_RDO_RSO_Emodul, temp_RandNr(3), 2)

            ' Element auf Grundlage der Werte zeichnen
            temp_Overflow_HM = 0
            ' After the call, temp_ErsBel is read as the pixel count, temp_AnzZeig as pixel
            ' positions and temp_Versatz as RGB parts; an overflow of 1 skips the fill of this
            ' element.
            ZendeZa.FEM_Transform3D.FEM3D_Pixel_Element(Mod_1.RDO_Q_Skala_Optionen(1), Mod_1.RDO_Q_Skala_Optionen(2), temp_ErsBel, temp_LaststreifenRand, temp_AnzZeig, temp_MassZeig, temp_Versatz, Leg_Max, temp_Overflow_HM, Mod_1.RDO_Q_Skala_Optionen(3))
            If temp_Overflow_HM <> 1 Then
                For temp_Index_2 = 1 To temp_ErsBel
                    ' Pixels on or beyond the bitmap border are skipped, so SetPixel stays within
                    ' the bitmap.
                    If (temp_AnzZeig(temp_Index_2, 1) > 0 And temp_AnzZeig(temp_Index_2, 1) < temp_PicBox_Size_x) AndAlso (temp_AnzZeig(temp_Index_2, 2) > 0 And temp_AnzZeig(temp_Index_2, 2) < temp_PicBox_Size_y) Then
                        Bild.SetPixel(temp_AnzZeig(temp_Index_2, 1), temp_AnzZeig(temp_Index_2, 2), System.Drawing.Color.FromArgb(temp_Versatz(temp_Index_2, 1), temp_Versatz(temp_Index_2, 2), temp_Versatz(temp_Index_2, 3)))
                    End If
                Next
            End If
            temp_Punkte = {
                           New Point(CInt((temp_RandPkt_y_z_sc(1, 1) * temp_Skallierung) + Abstand(1)), CInt((temp_RandPkt_y_z_sc(1, 2) * temp_Skallierung) + Abstand(2))),
                           New Point(CInt((temp_RandPkt_y_z_sc(2, 1) * temp_Skallierung) + Abstand(1)), CInt((temp_RandPkt_y_z_sc(2, 2) * temp_Skallierung) + Abstand(2))),
                           New Point(CInt((temp_RandPkt_y_z_sc(4, 1) * temp_Skallierung) + Abstand(1)), CInt((temp_RandPkt_y_z_sc(4, 2) * temp_Skallierung) + Abstand(2))),
                           New Point(CInt((temp_RandPkt_y_z_sc(3, 1) * temp_Skallierung) + Abstand(1)), CInt((temp_RandPkt_y_z_sc(3, 2) * temp_Skallierung) + Abstand(2)))
                        }
            ' The outline is drawn after the fill, so element borders stay visible.
            G.DrawPolygon(bePen, temp_Punkte)
        Next

        ' Maximalwerte des Ermüdungsstatus als Kreis (Durchmesser 15) markieren

        If Mod_1.RDO_Q_Skala_Optionen(5) = 1 Then
            ' Zeichenkreis Punkt (ErmStatus-berechnung):
            Dim LeObO As Integer
            Dim temp_y_Zeiger As Integer
            Dim temp_z_Zeiger As Integer
            Dim temp_rectangle As Rectangle
            Dim temp_max_ErmStatus(1, 6) As Object

            temp_rectangle = New Rectangle(1, 1, 5, 5)
            ' The circle diameter is 15 scaled and held as Integer, e.g. 15 × 0.5 = 7.5 becomes 8;
            ' the rectangle is offset by half of it to centre the circle on the node.
            LeObO = 15 * temp_Skallierung
            ' Index 1 fills the table without showing the dialog.
            QUADAVAN_Asphalt_Q_maxErmStatus(1, temp_max_ErmStatus)

            For temp_IterE = 1 To temp_max_ErmStatus(0, 0)
                ' Position des Knotens mit dem maximalen Ermüdungsstatus
                temp_y_Zeiger = (CInt(temp_max_ErmStatus(temp_IterE, 4)) * temp_Skallierung) + Abstand(1) - LeObO / 2
                ' z is negated as for the elements, so the marker sits at the node's drawn depth.
                temp_z_Zeiger = (-CInt(temp_max_ErmStatus(temp_IterE, 5)) * temp_Skallierung) + Abstand(2) - LeObO / 2

                ' Kreis zeichnen
                temp_rectangle = New Rectangle(temp_y_Zeiger, temp_z_Zeiger, LeObO, LeObO)
                G.FillEllipse(beBrush, temp_rectangle)
            Next
        End If

        G.Dispose()
        bePen.Dispose()
        beBrush.Dispose()
        Return Bild
    End Function

    ''' <summary>
    ''' Finds the largest absolute value in column 2 of RDO_Erg_QV for result range temp_ND over all
    ''' nodes and returns it × 1.1, rounded to 3 decimals; e.g. min 0 and max 87.4 give 96.14. The
    ''' ±1 000 000 starting values are replaced by the first node.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Visualisierung_LegMax(ByRef Leg_Max As Double, temp_ND As Integer)
        Dim temp_NV As Double
        Dim temp_min_NV As Double
        Dim temp_Max_NV As Double

        ' Suchen des Maximal-Wertes:
        temp_min_NV = +1000000
        temp_Max_NV = -1000000

        For temp_Iter = 1 To Mod_1.RDO_Q_KoordKn(0, 0)

            temp_NV = Mod_1.RDO_Erg_QV(temp_ND, temp_Iter, 2)
            If temp_NV > temp_Max_NV Then
                temp_Max_NV = temp_NV
            End If
            If temp_NV < temp_min_NV Then
                temp_min_NV = temp_NV
            End If
        Next

        ' Whichever extreme is larger in absolute value sets the limit, which the legend then uses
        ' symmetrically.
        If Abs(temp_min_NV) > Abs(temp_Max_NV) Then
            Leg_Max = Abs(temp_min_NV) * 1.1 'legende anpassen
            Leg_Max = Math.Round(Leg_Max, 3)
        Else
            Leg_Max = Abs(temp_Max_NV) * 1.1 'legende anpassen
            Leg_Max = Math.Round(Leg_Max, 3)
        End If
    End Sub

    ''' <summary>
    ''' Groups the nodes in their stored order by the material name in Prog_Aufbau(layer, 2); a new
    ''' group starts when a node's material differs from the current group's, so adjacent layers
    ''' with the same material share one row. Each row records the node with the largest value in
    ''' column 2 of the last result range. Column 8 is then set to the first range where that node
    ''' reaches 100 or more, else to the last range. Index 2 also shows the rows in
    ''' F_AD_max_ErmStatus_.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_maxErmStatus(temp_Index As Integer, ByRef temp_MAX_ErmStatus(,) As Object)
        ' Die Sub durchläuft alle Knoten der RSO und liefert den maximalen Ermüdungsstatus je Material.
        ' Parameter:
        ' global Input:
        ' Prog_RDO_RSO_Name  => Name der RSO, aus der die Berechnungsergebnisse ausgelesen werden
        ' RDO_Q_KoordKn      => Knotenkoordinaten und Schicht je Knoten
        ' RDO_Erg_QV         => Ergebnisse mit Querverteilung
        ' Output:
        ' temp_MAX_ErmStatus => (Nr, Material, Bezeichnung, Schicht, Knoten-Y, Knoten-Z, Ermüdungsstatus, Knoten-Nr, Ergebnisbereich)

        ' lokale Variablen:
        Dim Element_Emodul As Integer
        Dim Emodul_Max As Integer
        Dim temp_max_erm As Double
        Dim temp_sonst As String
        Dim temp_Iter_ZuordNr As Integer
        Dim temp_ms_Bemessung As Integer
        Dim strTiefenLage As String
        Dim temp_IterEDie1 As Long

        Dim temp_ErmStatus_Output As New F_AD_max_ErmStatus_               'Datenbank-Degug-Form anmelden

        If Mod_1.Prog_RDO_RSO_Name <> "" Then
            If Mod_1.RDO_Q_KoordKn(0, 0) <> Nothing Then

                ' Prog_Aufbau(0, 1) bounds the row count, so the grouping must not yield more
                ' groups than that.
                Element_Emodul = Mod_1.Prog_Aufbau(0, 1)
                ReDim temp_MAX_ErmStatus(Element_Emodul, 8)
                ' schreibt die Maximalwerte je Material
                temp_Iter_ZuordNr = 1
                ' The first group starts with the material of layer 1 and a maximum of 0, so its
                ' row is filled only once a value above 0 appears; later groups take their first
                ' node as the starting maximum.
                temp_sonst = Mod_1.Prog_Aufbau(1, 2)
                temp_max_erm = 0
                Emodul_Max = Mod_1.Prog_Para_RDO_RSO(6)

                For temp_IterEDie1 = 1 To Mod_1.RDO_Q_KoordKn(0, 0)
                    temp_ms_Bemessung = Mod_1.RDO_Q_KoordKn(temp_IterEDie1, 3)
                    If Mod_1.Prog_Aufbau(temp_ms_Bemessung, 2) = temp_sonst Then
                        If Mod_1.RDO_Erg_QV(Emodul_Max, temp_IterEDie1, 2) > temp_max_erm Then
                            temp_max_erm = Mod_1.RDO_Erg_QV(Emodul_Max, temp_IterEDie1, 2)
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 1) = temp_sonst
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 2) = Mod_1.Prog_Aufbau(temp_ms_Bemessung, 3)
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 3) = temp_ms_Bemessung
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 4) = Mod_1.RDO_Q_KoordKn(temp_IterEDie1, 1)
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 5) = Mod_1.RDO_Q_KoordKn(temp_IterEDie1, 2)
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 6) = temp_max_erm
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 7) = temp_IterEDie1
                        End If
                    Else
                        temp_Iter_ZuordNr = temp_Iter_ZuordNr + 1
                        temp_sonst = Mod_1.Prog_Aufbau(temp_ms_Bemessung, 2)
                        temp_max_erm = Mod_1.RDO_Erg_QV(Emodul_Max, temp_IterEDie1, 2)
                        temp_MAX_ErmStatus(temp_Iter_ZuordNr, 1) = temp_sonst
                        temp_MAX_ErmStatus(temp_Iter_ZuordNr, 2) = Mod_1.Prog_Aufbau(temp_ms_Bemessung, 3)
                        temp_MAX_ErmStatus(temp_Iter_ZuordNr, 3) = temp_ms_Bemessung
                        temp_MAX_ErmStatus(temp_Iter_ZuordNr, 4) = Mod_1.RDO_Q_KoordKn(temp_IterEDie1, 1)
                        temp_MAX_ErmStatus(temp_Iter_ZuordNr, 5) = Mod_1.RDO_Q_KoordKn(temp_IterEDie1, 2)
                        temp_MAX_ErmStatus(temp_Iter_ZuordNr, 6) = temp_max_erm
                        temp_MAX_ErmStatus(temp_Iter_ZuordNr, 7) = temp_IterEDie1
                    End If
                Next
                ' Maximal-Anzahl anpassen (FeldVariable: temp_MAX_ErmStatus(x,x))
                temp_MAX_ErmStatus(0, 0) = temp_Iter_ZuordNr
                For temp_Iter_ZuordNr = 1 To temp_MAX_ErmStatus(0, 0)

                    temp_IterEDie1 = temp_MAX_ErmStatus(temp_Iter_ZuordNr, 7)
                    temp_MAX_ErmStatus(temp_Iter_ZuordNr, 8) = Mod_1.Prog_Para_RDO_RSO(6)

                    For Emodul_Max = 1 To Mod_1.Prog_Para_RDO_RSO(6)
                        ' Ranges are scanned upwards and the first at or above 100 is kept, e.g.
                        ' values 40, 95, 120, 180 give range 3.
                        If Mod_1.RDO_Erg_QV(Emodul_Max, temp_IterEDie1, 2) >= 100 Then       'erster Ergebnisbereich mit Ermüdungsstatus >= 100%
                            temp_MAX_ErmStatus(temp_Iter_ZuordNr, 8) = Emodul_Max
                            Exit For
                        End If
                    Next
                Next
                ' Only index 2 fills and shows the grid; the form is created in both cases.
                If temp_Index = 2 Then
                    temp_ErmStatus_Output.DataGridView_Erg.RowCount = temp_MAX_ErmStatus(0, 0)

                    For temp_IterZeile = 1 To temp_MAX_ErmStatus(0, 0)
                        ' Debug-Datenbank-Form:
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(0).Value = temp_IterZeile
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(1).Value = temp_MAX_ErmStatus(temp_IterZeile, 1)  'MATERIALBEZEICHNUNG
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(2).Value = temp_MAX_ErmStatus(temp_IterZeile, 2)  'MATERIAL
                        strTiefenLage = CStr(temp_MAX_ErmStatus(temp_IterZeile, 2))                                                              'für Farbbezeichnung!!!!!
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(strTiefenLage)  'MATERIALBEZEICHNUNG-BACKCOLOR
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(3).Value = temp_MAX_ErmStatus(temp_IterZeile, 3)  'Schicht
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(4).Value = temp_MAX_ErmStatus(temp_IterZeile, 4)  'KNOTEN-Y
                        ' The depth is shown as a positive number by negating the stored z.
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(5).Value = -temp_MAX_ErmStatus(temp_IterZeile, 5)  'KNOTEN-Z
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(6).Value = temp_MAX_ErmStatus(temp_IterZeile, 6)  'ERMÜDUNGSSTATUS
                        temp_ErmStatus_Output.DataGridView_Erg.Rows(temp_IterZeile - 1).Cells(7).Value = temp_MAX_ErmStatus(temp_IterZeile, 8)  'ERGEBNISBEREICH
                    Next
                    temp_ErmStatus_Output.ShowDialog()
                End If

            End If
        End If

    End Sub


    ''' <summary>
    ''' Draws a horizontal scale bitmap 750 × scale + 10 wide with ticks at 0, 150, 500 and 750;
    ''' e.g. scale 0.5 gives 385 px, the end tick at 375 and the "750 [mm]" label starting at 295.
    ''' </summary>
    Function QUADAVAN_Asphalt_Q_Visualisierung_Skala_darstellen(temp_Skallierung As Double) As Bitmap
        ' Diese Function zeichnet eine X-Skala
        Dim temp_Zeichenmaß_x As Integer
        Dim temp_Zeichenmaß_y As Integer

        ' Zeichenfläche anlegen:
        temp_Zeichenmaß_x = (750 * temp_Skallierung) + 10
        temp_Zeichenmaß_y = 100
        Dim Bild As New Bitmap(temp_Zeichenmaß_x, temp_Zeichenmaß_y)

        ' Erzeuge ein neues Graphic-Object.
        Dim G As Graphics = Graphics.FromImage(Bild)

        ' Grafik-Qualitätseinstellungen
        G.CompositingQuality = CompositingQuality.HighQuality
        G.SmoothingMode = SmoothingMode.HighQuality
        G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' definiere die Zeichenwerkzeuge
        Dim P As New Pen(Color.Black, 2)
        Dim SkalaFont As New Font("Arial", 10)
        Dim SkalaBrush As New SolidBrush(Color.Black)

        ' zeichne die Skala
        G.DrawLine(P, 1, 20, CInt(750 * temp_Skallierung), 20)
        ' Ticks run from y 12 to 28 across the main line at y 20, and labels start at y 35,
        ' shifted left so they sit roughly under their tick.
        G.DrawLine(P, 1, 12, 1, 28)
        G.DrawLine(P, CInt(750 * temp_Skallierung), 12, CInt(750 * temp_Skallierung), 28)
        G.DrawString("0", SkalaFont, SkalaBrush, 1, 35)
        G.DrawString("750 [mm]", SkalaFont, SkalaBrush, CInt(750 * temp_Skallierung) - 80, 35)
        G.DrawLine(P, CInt(150 * temp_Skallierung), 12, CInt(150 * temp_Skallierung), 28)
        G.DrawString("150", SkalaFont, SkalaBrush, CInt(150 * temp_Skallierung) - 15, 35)
        G.DrawLine(P, CInt(500 * temp_Skallierung), 12, CInt(500 * temp_Skallierung), 28)
        G.DrawString("500", SkalaFont, SkalaBrush, CInt(500 * temp_Skallierung) - 15, 35)

        G.Dispose()
        P.Dispose()
        SkalaFont.Dispose()
        SkalaBrush.Dispose()
        Return Bild

    End Function
    ''' <summary>
    ''' Draws a 500 × 100 legend: a title, a 350 px colour bar whose columns take the colour
    ''' FEM3D_Farbwert returns for evenly spaced values, a frame, and labels for minimum, 0 and
    ''' maximum with four decimals.
    ''' </summary>
    Function QUADAVAN_Asphalt_Q_Visualisierung_Legende_darstellen(Leg_min As Double, Leg_max As Double) As Bitmap

        Dim temp_Zeichenmaß_x As Integer
        Dim temp_Zeichenmaß_y As Integer
        Dim LeObU As String

        ' Zeichenfläche anlegen:
        temp_Zeichenmaß_x = 500
        temp_Zeichenmaß_y = 100
        Dim Bild As New Bitmap(temp_Zeichenmaß_x, temp_Zeichenmaß_y)

        ' Erzeuge ein neues Graphic-Object.
        Dim G As Graphics = Graphics.FromImage(Bild)

        ' Grafik-Qualitätseinstellungen
        G.CompositingQuality = CompositingQuality.HighQuality
        G.SmoothingMode = SmoothingMode.HighQuality
        G.TextRenderingHint = System.Drawing.Text.TextRenderingHint.AntiAliasGridFit

        ' definiere die Zeichenwerkzeuge
        Dim P As New Pen(Color.Black, 1)
        Dim LegendenFont As New Font("Arial", 11)
        Dim LegendeBrush As New SolidBrush(Color.Black)
        Dim PB As New Pen(Color.Black)              ' für die Farbe eines Staffelungsstriches

        ' "Überschrift der Legende"
        LeObU = "Ermüdungsstatus [%]"

        'X-Koord. und Y-Koord. 0-Punkt
        Dim temp_iter As Integer
        Dim temp_Serienwert As Double
        Dim temp_material(1, 3) As Integer


        ' The range is made symmetric about 0 using the larger absolute limit, e.g. −10 and 96.14
        ' become −96.14 and 96.14; equal absolute values leave both limits unchanged.
        If Math.Abs(Leg_max) > Math.Abs(Leg_min) Then
            ' Wenn Betrag Max-Wert größer Betrag des Min-Wertes:
            Leg_max = Math.Abs(Leg_max)
            Leg_min = -Leg_max
        End If
        If Math.Abs(Leg_max) < Math.Abs(Leg_min) Then
            ' Wenn Betrag Max-Wert kleiner Betrag des Min-Wertes:
            Leg_max = Math.Abs(Leg_min)
            Leg_min = -Leg_max
        End If

        ' Column i at x = 50 + i shows min + i × (max − min)/350; with ±96.14, column 175 shows 0
        ' at x 225 and column 350 shows the maximum.
        For temp_iter = 1 To 350
            'Anpassung der Farbänderung:
            temp_Serienwert = temp_iter * (Leg_max - Leg_min) / 350 + Leg_min
            ZendeZa.FEM_Transform3D.FEM3D_Farbwert(Mod_1.RDO_Q_Skala_Optionen(1), Mod_1.RDO_Q_Skala_Optionen(2), 1, temp_material, Leg_max, temp_Serienwert)

            ' Row 1 of temp_material is read as the RGB parts set by FEM3D_Farbwert.
            PB.Color = Color.FromArgb(temp_material(1, 1), temp_material(1, 2), temp_material(1, 3))

            G.DrawLine(PB, 50 + temp_iter, 35, 50 + temp_iter, 60)
        Next

        ' Rahmen des Farbbalkens
        G.DrawRectangle(P, 50, 35, 350, 25)
        ' Text der Überschrift
        G.DrawString(LeObU, LegendenFont, LegendeBrush, 50, 10)

        ' Text min/mittel/max Legendenwert
        G.DrawString(Leg_min.ToString("n4"), LegendenFont, LegendeBrush, 30, 65)
        ' The "0" label sits near the bar centre because the range is symmetric.
        G.DrawString("0", LegendenFont, LegendeBrush, 210, 65)
        G.DrawString(Leg_max.ToString("n4"), LegendenFont, LegendeBrush, 380, 65)

        G.Dispose()
        P.Dispose()
        PB.Dispose()
        LegendenFont.Dispose()
        LegendeBrush.Dispose()
        Return Bild


    End Function
    ''' <summary>
    ''' Fills or draws the profile chart. Index 1 clears the selection and refills the layer list
    ''' with 1 to Prog_Aufbau(0, 0). Index 2 takes the selected layer and its top or bottom edge,
    ''' collects that layer's nodes at that depth, and plots column 2 of RDO_Erg_QV for the last
    ''' result range against y/10, mirrored to negative y. Any run-time error, e.g. no selected
    ''' layer, ends the method without a message.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Diagramm_darstellen(ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_, temp_index As Integer)
        'Auswertung über Ermüdungsstatus

        On Error GoTo 100
        If temp_index = 1 Then
            F_RDO_Asphalt_Q_main.RDO_A_Q_ComboBox_AuswSubS.SelectedIndex = -1
            F_RDO_Asphalt_Q_main.RDO_A_Q_ComboBox_AuswSubS.Items.Clear()
            For temp_SubSLoop = 1 To Mod_1.Prog_Aufbau(0, 0)
                F_RDO_Asphalt_Q_main.RDO_A_Q_ComboBox_AuswSubS.Items.Add(temp_SubSLoop)
            Next temp_SubSLoop
        End If
        If temp_index = 2 Then
            Dim temp_y1 As Double
            Dim temp_SubSLoop As Integer
            Dim temp_tiefe_oU As Double
            Dim temp_z_OK As Double                         ' => 1 = Oberkante, 2 = Unterkante der Schicht
            Dim temp_IterDsubS As Integer                   ' => Hilfsvariable (Zähler für die Spiegelung der Punkte)
            Dim temp_RDO_Tiefe_Richtung As Double           ' => Ermüdungsstatus des Knotens
            Dim temp_IterNY As Integer
            Dim temp_IterNZ As Integer
            Dim temp_Emodul As Integer
            Dim Temp_Points(1, 1) As Double        'momentan immer symmetrisch (Vollquerschnitt)

            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.Series.Clear()

            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.Series.Add(CStr(0))
            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.Series(0).BorderWidth = 2
            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.Series(0).Color = Drawing.Color.Blue

            ' Berechnung der Ausgabe-Ordinatenwerte:
            temp_Emodul = (Mod_1.Prog_Para_RDO_RSO(6))

            ' SelectedItem is converted to the layer number; SelectedIndex + 1 on the second list
            ' gives 1 for the top edge and 2 for the bottom.
            temp_SubSLoop = F_RDO_Asphalt_Q_main.RDO_A_Q_ComboBox_AuswSubS.SelectedItem
            temp_z_OK = F_RDO_Asphalt_Q_main.RDO_A_Q_ComboBox_AuswSubS_OU.SelectedIndex + 1

            ' For the first and middle layers the depths use the same formulas as the model
            ' generator, so the exact comparison with the stored z finds the nodes.
            If temp_SubSLoop = 1 Then
                If temp_z_OK = 1 Then 'obere OK der 1. SubS
                    temp_tiefe_oU = 0
                Else
                    temp_tiefe_oU = -Mod_1.Prog_Aufbau(temp_SubSLoop, 4)
                End If

            Else
                If temp_z_OK = 1 Then
                    temp_tiefe_oU = -Mod_1.Prog_Aufbau(temp_SubSLoop - 1, 5)
                Else
                    temp_tiefe_oU = -Mod_1.Prog_Aufbau(temp_SubSLoop - 1, 5) - Mod_1.Prog_Aufbau(temp_SubSLoop, 4)
                End If
            End If
            temp_IterNY = 0
            ' First pass: counts the matching nodes, e.g. 76 along one edge of a 750-wide layer.
            For temp_IterNZ = 1 To Mod_1.RDO_Q_KoordKn(0, 0)
                If temp_SubSLoop = Mod_1.RDO_Q_KoordKn(temp_IterNZ, 3) And temp_tiefe_oU = Mod_1.RDO_Q_KoordKn(temp_IterNZ, 2) Then
                    temp_IterNY = temp_IterNY + 1
                End If
            Next

            ' Room for n points on the right and n − 1 mirrored ones at indices 1 to 2n − 1; (0,
            ' 0) briefly holds n so the fill loop can place points from index n.
            ReDim Temp_Points(2 * temp_IterNY - 1, 2)
            Temp_Points(0, 0) = temp_IterNY
            temp_IterNY = 0

            For temp_IterNZ = 1 To Mod_1.RDO_Q_KoordKn(0, 0)
                If temp_SubSLoop = Mod_1.RDO_Q_KoordKn(temp_IterNZ, 3) And temp_tiefe_oU = Mod_1.RDO_Q_KoordKn(temp_IterNZ, 2) Then
                    temp_y1 = Mod_1.RDO_Q_KoordKn(temp_IterNZ, 1)
                    temp_RDO_Tiefe_Richtung = Mod_1.RDO_Erg_QV(temp_Emodul, temp_IterNZ, 2)
                    temp_IterNY = temp_IterNY + 1

                    ' Anpassung der Einheitenumrechnung:
                    Temp_Points(Temp_Points(0, 0) - 1 + temp_IterNY, 1) = (temp_y1 / 10)
                    ' Point k of the edge goes to index n − 1 + k, so y 0 lands at n and y 750 at
                    ' 2n − 1, with y divided by 10, e.g. 750 becomes 75.
                    Temp_Points(Temp_Points(0, 0) - 1 + temp_IterNY, 2) = temp_RDO_Tiefe_Richtung

                End If

            Next
            ' From here (0, 0) holds the total 2n − 1, e.g. 151.
            Temp_Points(0, 0) = 2 * temp_IterNY - 1

            ' For k = 1 to n, the point at index 2n − k is copied to index k with negated y when y
            ' > 0. With n = 76, k = 1 takes y 75 to index 1 as −75, and k = 76 reaches the y 0
            ' point at index 76 and leaves it. The series then ascends from −75 to 75, because
            ' generated edge nodes come in increasing y.
            For temp_IterDsubS = 1 To temp_IterNY
                temp_y1 = Temp_Points(Temp_Points(0, 0) - temp_IterDsubS + 1, 1) ' => symm Werte

                If temp_y1 > 0 Then
                    Temp_Points(temp_IterDsubS, 1) = -Temp_Points(Temp_Points(0, 0) - temp_IterDsubS + 1, 1)
                    Temp_Points(temp_IterDsubS, 2) = Temp_Points(Temp_Points(0, 0) - temp_IterDsubS + 1, 2)
                End If
            Next
            For temp_PktIterD = 1 To Temp_Points(0, 0)
                F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.Series(0).Points.AddXY(Temp_Points(temp_PktIterD, 1), Temp_Points(temp_PktIterD, 2))
            Next
            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.Series(0).Name = Mod_1.Prog_Aufbau(temp_SubSLoop, 3) & "-SubS " & temp_SubSLoop & "-Tiefe " & temp_tiefe_oU & " mm"

            ' The x axis is fixed to ±75, the full width after dividing y by 10.
            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.Minimum = -75
            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.Maximum = +75
            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisX.Interval = 5

            F_RDO_Asphalt_Q_main.RDO_A_Q_Chart_ErmStatus.ChartAreas(0).AxisY.Minimum = 0

            F_RDO_Asphalt_Q_main.RDO_A_Q_TextBox_Material.Text = Mod_1.Prog_Aufbau(temp_SubSLoop, 2)
            ' The depth is shown divided by 10, like the y values.
            F_RDO_Asphalt_Q_main.RDO_A_Q_TextBox_TiefeOK.Text = temp_tiefe_oU / 10

        End If
100:
    End Sub

    ''' <summary>
    ''' Saves the currently displayed result picture as a BMP file chosen in a save dialog;
    ''' cancelling leaves FileName empty and nothing is written.
    ''' </summary>
    Sub QUADAVAN_Asphalt_Q_Modell_speichern_BitMap(ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)
        ' Diese Sub speichert das angezeigte Modell in ein Grafikformat.

        Dim Zielname_BM As New SaveFileDialog
        Dim Zielname As String = ""
        With Zielname_BM
            .Filter = "Bilddatei (*.bmp)|*.bmp"

            .ShowDialog()

            If .FileName <> "" Then
                Zielname = .FileName
            End If
        End With
        Zielname_BM.Dispose()

        If Zielname <> "" Then

            Dim Bildgröße_x As Integer
            Dim Bildgröße_y As Integer
            Bildgröße_x = F_RDO_Asphalt_Q_main.PicBox_RDO_Q_Erg.Size.Width
            Bildgröße_y = F_RDO_Asphalt_Q_main.PicBox_RDO_Q_Erg.Size.Height
            ' The bitmap has the picture box's size, and DrawToBitmap renders the box's content
            ' into it, so the file matches the on-screen image.
            Dim Bild As New Bitmap(Bildgröße_x, Bildgröße_y)

            ' Erzeuge ein neues Graphic-Object.
            Dim G As Graphics = Graphics.FromImage(Bild)

            ' Grafik-Qualitätseinstellungen
            G.InterpolationMode = InterpolationMode.HighQualityBicubic
            G.CompositingQuality = CompositingQuality.HighQuality
            G.SmoothingMode = SmoothingMode.HighQuality

            ' Inhalt der Bildbox übernehmen:
            F_RDO_Asphalt_Q_main.PicBox_RDO_Q_Erg.DrawToBitmap(Bild, New Rectangle(0, 0, Bildgröße_x, Bildgröße_y))
            ' Grafik speichern
            Bild.Save(Zielname, System.Drawing.Imaging.ImageFormat.Bmp)
            G.Dispose()
            Bild.Dispose()

        End If
    End Sub


End Module
