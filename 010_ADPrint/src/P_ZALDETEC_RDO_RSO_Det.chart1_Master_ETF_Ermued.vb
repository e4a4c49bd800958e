' Redraws the single shared chart ZALDETEC_RDO_chart1 in one of three views, each computed from
' the material rows held in ZALDETEC_RDO_Mat_Para: modulus over log10 of the corrected frequency,
' modulus over temperature, and load-cycle count over initial elastic strain. Each Sub clears any
' existing areas, series and legends, then builds one full-size chart area named "0" with a legend
' docked to it, so whichever Sub ran last decides what is shown. Cell (0, 0) of
' ZALDETEC_RDO_Mat_Para holds the number of material rows. Each row j supplies the series name in
' column 1 and numeric parameters from column 3 on, and becomes one line series. The curve values
' come from E_Modul_Typ1_fkorr, E_Modul_lin_Typ3_fkorr and E_Modul_polynom, or from an inline
' power law.
Imports System.Windows.Forms.DataVisualization
Imports AD_0
Imports AD_1

Partial Module P_ZALDETEC_RDO_RSO_Det
    ' Declaration
    ''' <summary>
    ''' Rebuilds the shared chart as modulus over log10 of the corrected frequency, with one line
    ''' per material row in ZALDETEC_RDO_Mat_Para.
    ''' </summary>
    Public Sub ZALDETEC_RDO_chart1_Master_erstellen()
        ' j runs over the material rows, and i counts the series added and stays equal to j, so
        ' series index i - 1 belongs to row j.
        Dim j As Object, z, i As Integer   'eingesetzt
        ' Index 0 is unused in both arrays because rows and parameters are numbered from 1, and
        ' Punkte_E_Modul is resized for each material below.
        Dim Punkte_E_Modul(1, 1) As Double
        Dim E_Mod_Para(6) As Double

        Dim E_Modul As Double       'eingesetzt
        Dim E_Modul_fk As Double    'eingesetzt

        ' Any runtime error, such as a non-numeric cell in CDbl or a series name already in use,
        ' jumps to Fehler and ends the Sub without a message, leaving the chart with whatever
        ' series were already added.
        On Error GoTo Fehler

        i = 1

        '...........Initialisierungen
        If ZALDETEC_RDO_chart1.ChartAreas.Count > 0 Then
            ' This runs on every call after the first; because all three Subs share this chart, it
            ' removes the previous view completely before the new one is built.
            ZALDETEC_RDO_chart1.Series.Clear()
            ZALDETEC_RDO_chart1.ChartAreas.Clear()
            ZALDETEC_RDO_chart1.Legends.Clear()
        End If
        ' The Integer 0 becomes the area name "0", and the legend below refers to the area by that
        ' same name through DockedToChartArea.
        ZALDETEC_RDO_chart1.ChartAreas.Add(0)
        ' Position values are percentages of the chart, so the area fills the whole control.
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.X = 0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Y = 0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Height = 100.0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Width = 100.0F
        'Schriftgröße Titel
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        'Grobraster
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        'Achsbeschriftung
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Title = "absoluter E-Modul [N/mm²]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Title = "log10fkorr [-]"
        'Skalierung
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Maximum = 8
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Minimum = -4
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 2
        ' No y maximum is set, so the axis top follows the largest modulus of any material.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Minimum = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Interval = 5000
        'Legende 
        ZALDETEC_RDO_chart1.Legends.Add(0)
        ZALDETEC_RDO_chart1.Legends(0).DockedToChartArea = 0
        ZALDETEC_RDO_chart1.Legends(0).Docking = DataVisualization.Charting.Docking.Left
        ZALDETEC_RDO_chart1.Legends(0).Font = New Font("Arial", 16)

        '.........rechnen
        i = 0
        ' If the count in cell (0, 0) is 0 or less, the loop is skipped and the chart keeps its
        ' axes but shows no series.
        For j = 1 To ZALDETEC_RDO_Mat_Para(0, 0) Step 1
            i = i + 1
            ' The series is first added with its index as its name and then renamed to the
            ' material name from column 1, which becomes the legend text.
            ZALDETEC_RDO_chart1.Series.Add(i - 1)
            ZALDETEC_RDO_chart1.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ZALDETEC_RDO_chart1.Series(i - 1).BorderWidth = 4
            ZALDETEC_RDO_chart1.Series(i - 1).Name = ZALDETEC_RDO_Mat_Para(j, 1)

            '(aus Materialdatenbank Parameter einlesen)
            E_Mod_Para(1) = CDbl(ZALDETEC_RDO_Mat_Para(j, 3))         'E_inf
            E_Mod_Para(2) = CDbl(ZALDETEC_RDO_Mat_Para(j, 4))         'Z_inf
            E_Mod_Para(3) = CDbl(ZALDETEC_RDO_Mat_Para(j, 5))         'A_inf
            E_Mod_Para(4) = CDbl(ZALDETEC_RDO_Mat_Para(j, 6))         'A_s0
            E_Mod_Para(5) = CDbl(ZALDETEC_RDO_Mat_Para(j, 7))         'k_as
            E_Mod_Para(6) = CDbl(ZALDETEC_RDO_Mat_Para(j, 8))         'b_as

            ' ReDim without Preserve gives each material a fresh, zeroed table of 50 points.
            ReDim Punkte_E_Modul(50, 2)

            '...........E-Modul nach Glg (x) in den Parameterraum ´Temperatur keine Abhängigkeit, nur log10(fkorr)
            If MDB_Daten_Steif(0, 1) = 1 Then 'für E-Modul Typ 1 (kein Kriechen)
                'Wert nach (x)
                E_Modul_fk = -4.24
                ' Starting at -4.24 and adding 0.24 before each use gives x = -4.00 for z = 1,
                ' -3.76 for z = 2 and 7.76 for z = 50, which is 50 evenly spaced points.
                For z = 1 To 50 Step 1
                    'Wert für log10(fkorr)
                    E_Modul_fk = 0.24 + E_Modul_fk
                    Punkte_E_Modul(z, 1) = E_Modul_fk
                    E_Modul = E_Modul_Typ1_fkorr(E_Mod_Para(1), E_Mod_Para(2), E_Modul_fk, E_Mod_Para(3), E_Mod_Para(4))
                    Punkte_E_Modul(z, 2) = E_Modul
                    ZALDETEC_RDO_chart1.Series.Item(i - 1).Points.AddXY(Punkte_E_Modul(z, 1), Punkte_E_Modul(z, 2))
                Next z
            End If

            ' Types 3 and 4 share one curve function. Any stiffness type other than 1, 3 or 4
            ' leaves every series without points. Both branches test the same global value, so at
            ' most one of them runs for each material.
            If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then      'für E-Modul Typ 3 (linear Kriechverhalten, nur Druckbereich)
                'Wert nach (x)
                E_Modul_fk = -4.24
                For z = 1 To 50 Step 1
                    'Wert für log10(fkorr)
                    E_Modul_fk = 0.24 + E_Modul_fk
                    Punkte_E_Modul(z, 1) = E_Modul_fk
                    ' Here the frequency is passed last, after parameters 1 to 5, whereas in the
                    ' type 1 call it comes third.
                    E_Modul = E_Modul_lin_Typ3_fkorr(E_Mod_Para(1), E_Mod_Para(2), E_Mod_Para(3), E_Mod_Para(4), E_Mod_Para(5), E_Modul_fk)
                    Punkte_E_Modul(z, 2) = E_Modul
                    ZALDETEC_RDO_chart1.Series.Item(i - 1).Points.AddXY(Punkte_E_Modul(z, 1), Punkte_E_Modul(z, 2))
                Next z
            End If

        Next j
' Reached both on normal completion and after an error, so the caller cannot tell the two apart.
Fehler:
    End Sub

    ''' <summary>
    ''' Builds the temperature view, in which each material's modulus comes from the six-parameter
    ''' E_Modul_polynom sampled every 2 °C from -20 to 50. This Sub has no error handler, so a
    ''' failing conversion or call propagates to the caller.
    ''' </summary>
    Public Sub ZALDETEC_RDO_chart1_ETF_erstellen()
        Dim Punkte_E_Modul(1, 1) As Double
        Dim E_Mod_Para(6) As Double
        Dim j As Object, k, i As Integer           'eingesetzt

        '...........Initialisierungen
        If ZALDETEC_RDO_chart1.ChartAreas.Count > 0 Then
            ZALDETEC_RDO_chart1.Series.Clear()
            ZALDETEC_RDO_chart1.ChartAreas.Clear()
            ZALDETEC_RDO_chart1.Legends.Clear()
        End If
        ZALDETEC_RDO_chart1.ChartAreas.Add(0)
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.X = 0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Y = 0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Height = 100.0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Width = 100.0F
        'Schriftgröße Titel
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        'Grobraster
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = False
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        'Achsbeschriftung
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Title = "absoluter E-Modul [N/mm²]"
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
        'Skalierung
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Maximum = 50
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Minimum = -20
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 5
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Minimum = 0
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Interval = 5000
        'Legende 
        ZALDETEC_RDO_chart1.Legends.Add(0)
        ZALDETEC_RDO_chart1.Legends(0).DockedToChartArea = 0
        ZALDETEC_RDO_chart1.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        ZALDETEC_RDO_chart1.Legends(0).Font = New Font("Arial", 16)

        '.........rechnen
        i = 0
        For j = 1 To ZALDETEC_RDO_Mat_Para(0, 0) Step 1
            i = i + 1
            ZALDETEC_RDO_chart1.Series.Add(i - 1)
            ZALDETEC_RDO_chart1.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ' Lines are drawn at width 2 here, thinner than in the other two views.
            ZALDETEC_RDO_chart1.Series(i - 1).BorderWidth = 2
            ZALDETEC_RDO_chart1.Series(i - 1).Name = ZALDETEC_RDO_Mat_Para(j, 1)

            '(aus Materialdatenbank Parameter einlesen)
            E_Mod_Para(1) = CDbl(ZALDETEC_RDO_Mat_Para(j, 3))         'Ea
            E_Mod_Para(2) = CDbl(ZALDETEC_RDO_Mat_Para(j, 4))         'Ed
            E_Mod_Para(3) = CDbl(ZALDETEC_RDO_Mat_Para(j, 5))         'ksi
            E_Mod_Para(4) = CDbl(ZALDETEC_RDO_Mat_Para(j, 6))         'bsi
            E_Mod_Para(5) = CDbl(ZALDETEC_RDO_Mat_Para(j, 7))         'csi
            E_Mod_Para(6) = CDbl(ZALDETEC_RDO_Mat_Para(j, 8))         'dsi

            ' 36 rows are needed because 70 degrees in 2-degree steps gives 35 intervals and 36
            ' end points.
            ReDim Punkte_E_Modul(36, 2)

            ' Schleife über Bereich -20 bis 50
            For k = 1 To 36 Step 1
                ' k = 1 gives -20 °C, k = 2 gives -18 °C and k = 36 gives -20 + 70 = 50 °C;
                ' because each value is computed from the integer k, no rounding builds up across
                ' the loop.
                Punkte_E_Modul(k, 1) = ((-20 + (k - 1) * 2)) 'T in °C
                Punkte_E_Modul(k, 2) = E_Modul_polynom(E_Mod_Para(1), E_Mod_Para(2), E_Mod_Para(3), E_Mod_Para(4), E_Mod_Para(5), E_Mod_Para(6), Punkte_E_Modul(k, 1))
                ZALDETEC_RDO_chart1.Series.Item(i - 1).Points.AddXY(Punkte_E_Modul(k, 1), Punkte_E_Modul(k, 2))
            Next k
        Next j
    End Sub

    ''' <summary>
    ''' Builds the fatigue view, plotting load cycles N over initial elastic strain on two
    ''' logarithmic axes from only two parameters per material.
    ''' </summary>
    Public Sub ZALDETEC_RDO_chart1_Ermued_erstellen()
        Dim Punkte_E_Modul(1, 1) As Double
        ' Only slots 1 and 2 are used, for the two power-law parameters.
        Dim E_Mod_Para(2) As Double
        Dim j As Object, k, i As Integer           'eingesetzt

        '...........Initialisierungen
        If ZALDETEC_RDO_chart1.ChartAreas.Count > 0 Then
            ZALDETEC_RDO_chart1.Series.Clear()
            ZALDETEC_RDO_chart1.ChartAreas.Clear()
            ZALDETEC_RDO_chart1.Legends.Clear()
        End If
        ZALDETEC_RDO_chart1.ChartAreas.Add(0)
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.X = 0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Y = 0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Height = 100.0F
        ZALDETEC_RDO_chart1.ChartAreas(0).Position.Width = 100.0F
        'Rand
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Solid
        ZALDETEC_RDO_chart1.ChartAreas(0).BorderWidth = 1
        'Schriftgröße Titel
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.LabelStyle.Font = New Font("Arial", 16)
        'Achsbeschriftung
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Title = "elastische Anfangsdehnung [promille]"
        'Mastab Kennwert
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.IsLogarithmic = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Maximum = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Minimum = 0.01
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.Interval = 1
        'Grobraster
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MajorGrid.LineWidth = 1
        'Feinraster
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.Interval = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.LineColor = Color.Gray
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisX.MinorGrid.LineWidth = 1

        'Schriftgröße Titel
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.TitleFont = New Font("Arial", 16)
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Font = New Font("Arial", 16)
        'Achsbeschriftung
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Title = "Lastwechselzahl N [-]"
        'Mastab Kennwert
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.IsLogarithmic = True
        ' Only the lower bound of 100 cycles is fixed and the upper bound follows the data, so any
        ' curve value below 100 lies outside the plot.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.Minimum = 10 ^ 2
        ' Groups thousands so that large cycle counts stay readable.
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.LabelStyle.Format = "#,###,0"
        'Feinraster
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Enabled = True
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.Interval = 1
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.LineColor = Color.Gray
        ZALDETEC_RDO_chart1.ChartAreas(0).AxisY.MinorGrid.LineWidth = 1

        'Legende 
        ZALDETEC_RDO_chart1.Legends.Add(0)
        ZALDETEC_RDO_chart1.Legends(0).DockedToChartArea = 0
        ZALDETEC_RDO_chart1.Legends(0).Docking = DataVisualization.Charting.Docking.Right
        ZALDETEC_RDO_chart1.Legends(0).Font = New Font("Arial", 16)

        '.........rechnen
        i = 0
        For j = 1 To ZALDETEC_RDO_Mat_Para(0, 0) Step 1
            i = i + 1
            ZALDETEC_RDO_chart1.Series.Add(i - 1)
            ZALDETEC_RDO_chart1.Series(i - 1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            ZALDETEC_RDO_chart1.Series(i - 1).BorderWidth = 4
            ZALDETEC_RDO_chart1.Series(i - 1).Name = ZALDETEC_RDO_Mat_Para(j, 1)

            '(aus Materialdatenbank Parameter einlesen)
            E_Mod_Para(1) = CDbl(ZALDETEC_RDO_Mat_Para(j, 3))         'sigma_M0
            E_Mod_Para(2) = CDbl(ZALDETEC_RDO_Mat_Para(j, 4))         'mu_M0

            ' Each material gets only three support points, spread across the strain axis.
            ReDim Punkte_E_Modul(3, 2)
            ' Stützstellen
            Punkte_E_Modul(1, 1) = 0.015
            Punkte_E_Modul(2, 1) = 0.1
            Punkte_E_Modul(3, 1) = 0.3

            ' The formula is N = sigma_M0 · eps^mu_M0. For example, sigma_M0 = 1000 and mu_M0 = -2
            ' give N = 1000 · 0.1^-2 = 100000 at eps = 0.1. A power law is a straight line on
            ' log-log axes, so three points are enough to show its course.
            Punkte_E_Modul(1, 2) = E_Mod_Para(1) * Punkte_E_Modul(1, 1) ^ E_Mod_Para(2)
            Punkte_E_Modul(2, 2) = E_Mod_Para(1) * Punkte_E_Modul(2, 1) ^ E_Mod_Para(2)
            Punkte_E_Modul(3, 2) = E_Mod_Para(1) * Punkte_E_Modul(3, 1) ^ E_Mod_Para(2)


            ' an Stützstellen plotten
            For k = 1 To 3 Step 1
                ZALDETEC_RDO_chart1.Series.Item(i - 1).Points.AddXY(Punkte_E_Modul(k, 1), Punkte_E_Modul(k, 2))
            Next k
        Next j
    End Sub

End Module
