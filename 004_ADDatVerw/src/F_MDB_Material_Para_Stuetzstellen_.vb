' Lets the user enter measured values at fixed temperatures, fits a curve through them and hands
' the fitted coefficients back to the code that opened the form. The caption set before loading
' picks the mode. Mode 1 is a stiffness-against-temperature fit with eight points and six
' coefficients. Mode 2 is a cryogenic-stress fit with seven points and five coefficients, and
' OF_Index carries that choice to every later handler. Load builds the grids and chart axes, the
' determine button reads the grid, calls Reg_Poly, func_poly and R_quad and draws points plus
' curve, and the apply button sets Prog_Abfrage and closes.
Imports AD_0.Mod_0
Imports AD_1.Func_3

Public Class F_MDB_Material_Para_Stuetzstellen_

    ''' <summary>
    ''' Mode selector: 1 for the stiffness fit, 2 for the cryogenic-stress fit, 0 if the caption at
    ''' load matched neither, in which case both buttons do nothing.
    ''' </summary>
    Public OF_Index As Integer


#Region "Form Load..."
    Private Sub F_MDB_Material_Para_Stuetzstellen__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The caption is read as a mode key before the Select Case below overwrites it with a
        ' localized title, so these checks must stay first; the caller has to set Text to exactly
        ' Steifigkeit or Kaelte before the form loads.
        If Me.Text = "Steifigkeit" Then
            Me.OF_Index = 1
        End If
        If Me.Text = "Kaelte" Then
            Me.OF_Index = 2
        End If
        If Me.OF_Index = 1 Then
            ' Prog_SPN_index is not declared in this form; 1 gives German texts, 2 English, and
            ' any other value leaves the designer texts and the mode-key caption in place.
            Select Case Prog_SPN_index
                Case 1
                    Me.Text = "Stützstellen für E-T-Funktion"
                    Me.Chart1.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
                    Me.Chart1.ChartAreas(0).AxisY.Title = "Steifigkeitsmodul |E| [N/mm²]"
                    Me.Button_Para_bestimmen.Text = "Parameter bestimmen"
                    Me.Button_Para_uebernehmen.Text = "Parameter übernehmen"
                    Me.Label_Stuetzstellen.Text = "Stützstellen für E-T-Funktion"
                Case 2
                    Me.Text = "Support points for E-T-Function"
                    Me.Chart1.ChartAreas(0).AxisX.Title = "Temperature T [°C]"
                    Me.Chart1.ChartAreas(0).AxisY.Title = "Stiffness modulus |E| [N/mm²]"
                    Me.Button_Para_bestimmen.Text = "Determine parameters"
                    Me.Button_Para_uebernehmen.Text = "Apply parameters"
                    Me.Label_Stuetzstellen.Text = "Support points for E-T-Function"
            End Select

            ' Row 0 holds fixed, read-only temperatures and row 1 is the only editable row, one
            ' value per temperature; column 0 is a grey label column, so data sits in columns 1 to
            ' 8.
            With Me.DataGridView1
                .RowCount = 2  'Anzahl Reihen
                .ColumnCount = 9  'Anzahl Spalten
                .Rows.Item(0).Cells(0).Value = "T [°C]"   'Zelle 0/0
                .Rows.Item(0).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(0).ReadOnly = True
                .Rows.Item(1).Cells(0).Value = "E [N/mm²]"     'Zelle 1/0 
                .Rows.Item(1).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(1).Cells(0).ReadOnly = True
                .Columns.Item(0).Width = 80   'Spaltenbreite von Spalte 0
                '
                .Rows.Item(0).Cells(1).Value = "-20"   'Zelle 0/1
                .Rows.Item(0).Cells(1).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(1).ReadOnly = True
                .Rows.Item(0).Cells(2).Value = "-10"   'Zelle 0/2    
                .Rows.Item(0).Cells(2).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(2).ReadOnly = True
                .Rows.Item(0).Cells(3).Value = "0"     'Zelle 0/3
                .Rows.Item(0).Cells(3).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(3).ReadOnly = True
                .Rows.Item(0).Cells(4).Value = "10" 'Zelle 0/4
                .Rows.Item(0).Cells(4).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(4).ReadOnly = True
                .Rows.Item(0).Cells(5).Value = "15" 'Zelle 0/5
                .Rows.Item(0).Cells(5).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(5).ReadOnly = True
                .Rows.Item(0).Cells(6).Value = "20" 'Zelle 0/6
                .Rows.Item(0).Cells(6).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(6).ReadOnly = True
                .Rows.Item(0).Cells(7).Value = "35" 'Zelle 0/7
                .Rows.Item(0).Cells(7).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(7).ReadOnly = True
                .Rows.Item(0).Cells(8).Value = "50" 'Zelle 0/8
                .Rows.Item(0).Cells(8).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(8).ReadOnly = True
            End With

            ' Six coefficient rows plus an R² row; the fit writes into column 1 in this order, so
            ' any change to the rows here must match the index loops in Para_E_T_bestimmen.
            With Me.DataGrid_Para
                .RowCount = 7  'Anzahl Reihen
                .Rows.Item(0).Cells(0).Value = "a₁"  'Zelle 0/0
                .Rows.Item(0).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(0).ReadOnly = True
                .Rows.Item(1).Cells(0).Value = "a₂"  'Zelle 1/0
                .Rows.Item(1).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(1).Cells(0).ReadOnly = True
                .Rows.Item(2).Cells(0).Value = "a₃"  'Zelle 2/0
                .Rows.Item(2).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(2).Cells(0).ReadOnly = True
                .Rows.Item(3).Cells(0).Value = "a₄"  'Zelle 3/0
                .Rows.Item(3).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(3).Cells(0).ReadOnly = True
                .Rows.Item(4).Cells(0).Value = "a₅"  'Zelle 4/0
                .Rows.Item(4).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(4).Cells(0).ReadOnly = True
                .Rows.Item(5).Cells(0).Value = "a₆"  'Zelle 5/0
                .Rows.Item(5).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(5).Cells(0).ReadOnly = True
                .Rows.Item(6).Cells(0).Value = "R²"  'Zelle 6/0
                .Rows.Item(6).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(6).Cells(0).ReadOnly = True
            End With
            ' The -20 to 50 °C range matches the first and last support temperatures and the range
            ' over which the curve is later sampled.
            Me.Chart1.Series.Clear()
            Me.Chart1.ChartAreas(0).AxisX.Minimum = -20
            Me.Chart1.ChartAreas(0).AxisX.Maximum = 50
            Me.Chart1.ChartAreas(0).AxisX.Interval = 10

        End If
        If Me.OF_Index = 2 Then
            Select Case Prog_SPN_index
                Case 1
                    Me.Text = "Stützstellen für kryogene Spannung"
                    Me.Chart1.ChartAreas(0).AxisX.Title = "Temperatur T [°C]"
                    Me.Chart1.ChartAreas(0).AxisY.Title = "Kryogene Spannung [N/mm²]"
                    Me.Button_Para_bestimmen.Text = "Parameter bestimmen"
                    Me.Button_Para_uebernehmen.Text = "Parameter übernehmen"
                    Me.Label_Stuetzstellen.Text = "Stützstellen für kryogene Spannung"
                Case 2
                    Me.Text = "Support points for cryogenic stress"
                    Me.Chart1.ChartAreas(0).AxisX.Title = "Temperature T [°C]"
                    Me.Chart1.ChartAreas(0).AxisY.Title = "Cryogenic stress [N/mm²]"
                    Me.Button_Para_bestimmen.Text = "Determine parameters"
                    Me.Button_Para_uebernehmen.Text = "Apply parameters"
                    Me.Label_Stuetzstellen.Text = "Support points for cryogenic stress"
            End Select
            ' The cryogenic mode uses seven support temperatures from -20 to 20 °C, unevenly
            ' spaced with a gap between 5 and 20; data sits in columns 1 to 7.
            With Me.DataGridView1
                .RowCount = 2  'Anzahl Reihen
                .ColumnCount = 8  'Anzahl Spalten
                .Rows.Item(0).Cells(0).Value = "T [°C]"   'Zelle 0/0   ' Temparatur in °C [ °C ]
                .Rows.Item(0).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(0).ReadOnly = True
                .Rows.Item(1).Cells(0).Value = "σ(cry) [N/mm²]"    'Zelle 1/0
                .Rows.Item(1).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(1).Cells(0).ReadOnly = True
                .Columns.Item(0).Width = 100   'Spaltenbreite von Spalte 0
                '
                .Rows.Item(0).Cells(1).Value = "-20"   'Zelle 0/1       
                .Rows.Item(0).Cells(1).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(1).ReadOnly = True
                .Rows.Item(0).Cells(2).Value = "-15"   'Zelle 0/2     
                .Rows.Item(0).Cells(2).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(2).ReadOnly = True
                .Rows.Item(0).Cells(3).Value = "-10"
                .Rows.Item(0).Cells(3).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(3).ReadOnly = True
                .Rows.Item(0).Cells(4).Value = "-5" 'Zelle 0/4
                .Rows.Item(0).Cells(4).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(4).ReadOnly = True
                .Rows.Item(0).Cells(5).Value = "0" 'Zelle 0/5
                .Rows.Item(0).Cells(5).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(5).ReadOnly = True
                .Rows.Item(0).Cells(6).Value = "5" 'Zelle 0/6
                .Rows.Item(0).Cells(6).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(6).ReadOnly = True
                .Rows.Item(0).Cells(7).Value = "20" 'Zelle 0/7      
                .Rows.Item(0).Cells(7).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(7).ReadOnly = True
            End With

            ' Five coefficient rows b₁ to b₅ plus R² in row 5, matching the writes in
            ' Para_Kaelte_bestimmen.
            With Me.DataGrid_Para
                .RowCount = 6  'Anzahl Reihen
                .Rows.Item(0).Cells(0).Value = "b₁"   'Zelle 0/0
                .Rows.Item(0).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(0).Cells(0).ReadOnly = True
                .Rows.Item(1).Cells(0).Value = "b₂"  'Zelle 1/0
                .Rows.Item(1).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(1).Cells(0).ReadOnly = True
                .Rows.Item(2).Cells(0).Value = "b₃"   'Zelle 2/0
                .Rows.Item(2).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(2).Cells(0).ReadOnly = True
                .Rows.Item(3).Cells(0).Value = "b₄"   'Zelle 3/0
                .Rows.Item(3).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(3).Cells(0).ReadOnly = True
                .Rows.Item(4).Cells(0).Value = "b₅"  'Zelle 4/0
                .Rows.Item(4).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(4).Cells(0).ReadOnly = True
                .Rows.Item(5).Cells(0).Value = "R²"  'Zelle 5/0
                .Rows.Item(5).Cells(0).Style.BackColor = Color.LightGray
                .Rows.Item(5).Cells(0).ReadOnly = True
            End With

            ' The axis ends at 20 °C here, the last cryogenic support temperature.
            Me.Chart1.Series.Clear()
            Me.Chart1.ChartAreas(0).AxisX.Minimum = -20
            Me.Chart1.ChartAreas(0).AxisX.Maximum = 20
            Me.Chart1.ChartAreas(0).AxisX.Interval = 10
        End If
    End Sub
#End Region

#Region "Stützstellen eingeben..."

    ''' <summary>
    ''' Dispatches to the fit for the current mode; with OF_Index at 0 neither runs and the click
    ''' has no effect.
    ''' </summary>
    Private Sub Button_Para_bestimmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Para_bestimmen.Click
        If Me.OF_Index = 1 Then
            Para_E_T_bestimmen()
        End If
        If Me.OF_Index = 2 Then
            Para_Kaelte_bestimmen()
        End If
    End Sub

    ''' <summary>
    ''' Fits the stiffness values against temperature with order 5; if the fitted curve reaches zero
    ''' or below anywhere from 35 to 50 °C, one extra support point is added and the fit runs again,
    ''' so at most two fits happen per click.
    ''' </summary>
    Private Sub Para_E_T_bestimmen()
        Dim Mat_Stuetz_a(1) As Double
        Dim Mat_Stuetz_f(1) As Double
        Dim Mat_f_Poly(1) As Double
        Dim Anz_P As Integer
        Dim a(6) As Double

        Me.Chart1.Series.Clear()

        ' Column 0 is the label column, so 9 columns give Anz_P = 8 support points at -20, -10, 0,
        ' 10, 15, 20, 35 and 50 °C.
        Anz_P = Me.DataGridView1.ColumnCount - 1

        ' Data is 1-based with one spare slot past Anz_P: for 8 points the arrays get indices 0 to
        ' 9, leaving index 9 free for the point the retry loop may append; index 0 of Mat_f_Poly
        ' is later reused as scratch for plotting.
        ReDim Mat_Stuetz_f(Anz_P + 1)
        ReDim Mat_Stuetz_a(Anz_P + 1)
        ReDim Mat_f_Poly(Anz_P + 1)

        For i1 As Integer = 1 To Anz_P
            Try
                ' Non-numeric text makes CDbl throw InvalidCastException and aborts the fit with a
                ' message; an empty cell converts to 0 and is accepted.
                Mat_Stuetz_f(i1) = CDbl(Me.DataGridView1.Rows.Item(1).Cells(i1).Value)
            Catch ex As InvalidCastException
                MessageBox.Show("Fehler in Eingabedaten!")
                Exit Sub
            End Try
            ' Temperatures come from the read-only header row, so this conversion sits outside the
            ' Try.
            Mat_Stuetz_a(i1) = CDbl(Me.DataGridView1.Rows.Item(0).Cells(i1).Value)
            ' A negative value aborts the whole fit before anything is drawn; zero passes.
            If Mat_Stuetz_f(i1) < 0 Then
                MessageBox.Show("Fehler in Eingabedaten!")
                Exit Sub
            End If
        Next i1

        Dim R_Quad_Wert As Double
        ' ab is the retry state: 1 during the first fit, 2 once the extra point has been appended
        ' and one refit is due.
        Dim ab As Integer = 1
        Dim Grenz As Double
        ' After the first fit the scan below either finds a non-positive value and sets ab to 2,
        ' which repeats this loop, or leaves ab at 1 so the Until ends it; after the second fit ab
        ' is 2 and Exit Do leaves at once.
        Do
            ' Reg_Poly gets the point count, order 5, temperatures and values and fills a(1) to
            ' a(6); func_poly then gives the fitted value at each support temperature.
            Reg_Poly(Anz_P, 5, Mat_Stuetz_a, Mat_Stuetz_f, a)
            For i2 As Integer = 1 To Anz_P
                Mat_f_Poly(i2) = func_poly(5, Mat_Stuetz_a(i2), a)
            Next i2

            ' R_quad gets the entered and fitted values for indices 1 to Anz_P; its result fills
            ' the R² row, rounded to 3 decimals.
            R_Quad_Wert = R_quad(Mat_Stuetz_f, Mat_f_Poly, Anz_P)
            ' Grid rows 0 to 5 receive a(1) to a(6), rounded to 8 decimals; these rounded values
            ' are what stay on the form for the caller.
            For i1 As Integer = 1 To 6
                Me.DataGrid_Para.Rows.Item(i1 - 1).Cells(1).Value = System.Math.Round(a(i1), 8)
            Next i1
            Me.DataGrid_Para.Rows.Item(6).Cells(1).Value = System.Math.Round(R_Quad_Wert, 3)

            If ab <> 1 Then Exit Do
            ' Scans 35, 35.5, … 50 °C, 31 steps, and stops at the first fitted value at or below
            ' zero.
            Grenz = 35
            Do
                If func_poly(5, Grenz, a) <= 0 Then
                    Anz_P += 1
                    ' The extra point sits at 42.5 °C, halfway between the 35 and 50 °C supports,
                    ' with the mean of their values; for example 200 and 100 give 150. Indices 7
                    ' and 8 are those two columns only while the grid keeps its load layout.
                    Mat_Stuetz_a(Anz_P) = 42.5
                    Mat_Stuetz_f(Anz_P) = (Mat_Stuetz_f(7) + Mat_Stuetz_f(8)) / 2
                    ab = 2
                    ' This leaves only the inner scan; the outer Until then sees ab = 2 and refits
                    ' with Anz_P = 9.
                    Exit Do
                End If
                Grenz += 0.5
            Loop Until Grenz > 50
        Loop Until ab <> 2


        'STÜTZSTELLEN
        Me.Chart1.Series.Add(0)
        ' Series 0 shows the points used for the last fit, including the added 42.5 °C point when
        ' one was inserted.
        Me.Chart1.Series.Item(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Me.Chart1.Series.Item(0).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Me.Chart1.Series.Item(0).MarkerSize = 8
        Me.Chart1.Series.Item(0).Color = Color.Blue
        Me.Chart1.Series.Item(0).BorderWidth = 1
        Me.Chart1.Series.Item(0).Name = "Stützstellen"
        For i1 As Integer = 1 To Anz_P
            Me.Chart1.Series.Item(0).Points.AddXY(Mat_Stuetz_a(i1), Mat_Stuetz_f(i1))
        Next i1
        'FUNKTION
        Me.Chart1.Series.Add(1)
        Me.Chart1.Series.Item(1).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart1.Series.Item(1).Color = Color.Red
        Me.Chart1.Series.Item(1).BorderWidth = 3
        Me.Chart1.Series.Item(1).Name = "E-T-Funktion"
        ' The curve is sampled at each whole degree from -20 to 50, 71 points, with Mat_f_Poly(0)
        ' as scratch so the fitted values in indices 1 upward are untouched.
        For i1 As Integer = -20 To 50
            Mat_f_Poly(0) = func_poly(5, i1, a)
            Me.Chart1.Series.Item(1).Points.AddXY(i1, Mat_f_Poly(0))
        Next i1

    End Sub

    ''' <summary>
    ''' Same flow as the stiffness fit, with order 4 and five coefficients, but a single fit and no
    ''' check for non-positive curve values.
    ''' </summary>
    Private Sub Para_Kaelte_bestimmen()
        Dim Mat_Stuetz_a(1) As Double
        Dim Mat_Stuetz_f(1) As Double
        Dim Mat_f_Poly(1) As Double
        Dim Anz_P As Integer
        Dim a(5) As Double

        Me.Chart1.Series.Clear()

        ' 8 columns minus the label column give 7 support points.
        Anz_P = Me.DataGridView1.ColumnCount - 1

        ' No spare slot is needed because no point is ever appended; indices 1 to 7 hold data and
        ' 0 is scratch.
        ReDim Mat_Stuetz_f(Anz_P)
        ReDim Mat_Stuetz_a(Anz_P)
        ReDim Mat_f_Poly(Anz_P)

        For i1 As Integer = 1 To Anz_P
            Try
                Mat_Stuetz_f(i1) = CDbl(Me.DataGridView1.Rows.Item(1).Cells(i1).Value)
            Catch ex As InvalidCastException
                MessageBox.Show("Fehler in Eingabedaten!")
                Exit Sub
            End Try
            Mat_Stuetz_a(i1) = CDbl(Me.DataGridView1.Rows.Item(0).Cells(i1).Value)
            ' As in the stiffness fit, a negative entered value aborts the fit.
            If Mat_Stuetz_f(i1) < 0 Then
                MessageBox.Show("Fehler in Eingabedaten!")
                Exit Sub
            End If
        Next i1

        ' Reg_Poly fills a(1) to a(5), which go to grid rows 0 to 4, with R² in row 5.
        Reg_Poly(Anz_P, 4, Mat_Stuetz_a, Mat_Stuetz_f, a)
        For i2 As Integer = 1 To Anz_P
            Mat_f_Poly(i2) = func_poly(4, Mat_Stuetz_a(i2), a)
        Next i2

        Dim R_Quad_Wert As Double
        R_Quad_Wert = R_quad(Mat_Stuetz_f, Mat_f_Poly, Anz_P)
        For i1 As Integer = 1 To 5
            Me.DataGrid_Para.Rows.Item(i1 - 1).Cells(1).Value = System.Math.Round(a(i1), 8)
        Next i1
        Me.DataGrid_Para.Rows.Item(5).Cells(1).Value = System.Math.Round(R_Quad_Wert, 3)

        'STÜTZSTELLEN
        Me.Chart1.Series.Add(0)
        Me.Chart1.Series.Item(0).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Point
        Me.Chart1.Series.Item(0).MarkerStyle = System.Windows.Forms.DataVisualization.Charting.MarkerStyle.Diamond
        Me.Chart1.Series.Item(0).MarkerSize = 8
        Me.Chart1.Series.Item(0).Color = Color.Blue
        Me.Chart1.Series.Item(0).BorderWidth = 1
        Me.Chart1.Series.Item(0).Name = "Stützstellen"
        For i1 As Integer = 1 To Anz_P
            Me.Chart1.Series.Item(0).Points.AddXY(Mat_Stuetz_a(i1), Mat_Stuetz_f(i1))
        Next i1
        'FUNKTION
        Me.Chart1.Series.Add(1)
        Me.Chart1.Series.Item(1).ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Me.Chart1.Series.Item(1).Color = Color.Red
        Me.Chart1.Series.Item(1).BorderWidth = 3
        Me.Chart1.Series.Item(1).Name = "kryo.Sp.-T-Funktion"
        ' The curve is sampled at each whole degree from -20 to 20, 41 points.
        For i1 As Integer = -20 To 20
            Mat_f_Poly(0) = func_poly(4, i1, a)
            Me.Chart1.Series.Item(1).Points.AddXY(i1, Mat_f_Poly(0))
        Next i1

    End Sub

#End Region

#Region "Parameter übernehmen"
    ''' <summary>
    ''' Accepts the parameters only once a fit has filled the first parameter cell; Prog_Abfrage = 1
    ''' signals the caller, which reads the values from DataGrid_Para. Load sets 7 or 6 rows, so the
    ''' row check is met after loading, and closing the form any other way leaves Prog_Abfrage
    ''' untouched by this form.
    ''' </summary>
    Private Sub Button_Para_uebernehmen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Para_uebernehmen.Click
        If Me.OF_Index = 1 Then
            If (Me.DataGrid_Para.RowCount >= 3) Then
                If Not (Me.DataGrid_Para.Rows.Item(0).Cells(1).Value = Nothing) Then
                    Prog_Abfrage = 1
                    ' Closing a modal dialog keeps the form and its grids alive. The rounded values
                    ' in DataGrid_Para are what remain on it.
                    Me.Close()
                End If
            End If
        End If
        ' Same acceptance rule for the cryogenic mode.
        If Me.OF_Index = 2 Then
            If (Me.DataGrid_Para.RowCount >= 3) Then
                If Not (Me.DataGrid_Para.Rows.Item(0).Cells(1).Value = Nothing) Then
                    Prog_Abfrage = 1
                    Me.Close()
                End If
            End If
        End If
    End Sub

#End Region
End Class
