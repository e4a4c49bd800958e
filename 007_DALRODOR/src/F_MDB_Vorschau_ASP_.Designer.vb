<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_MDB_Vorschau_ASP_
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Vorschau_ASP_))
        Me.Label_chart_Kaelte = New System.Windows.Forms.Label()
        Me.MDB_Chart4_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.MDB_Chart3_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_chart_Erm = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MDB_txt_F_ASP = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label_chart_ETF = New System.Windows.Forms.Label()
        Me.MDB_Chart2_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.MDB_Chart1_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_chart_Hauptkurve = New System.Windows.Forms.Label()
        Me.MDB_ASP_DataGrid_kryo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDB_ASP_DataGrid_Erm = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDB_ASP_DataGrid_Steif = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_Para_Kaelte = New System.Windows.Forms.Label()
        Me.Label_Para_Erm = New System.Windows.Forms.Label()
        Me.Label_Para_Hauptkurve = New System.Windows.Forms.Label()
        Me.TextBox_MatBez = New System.Windows.Forms.TextBox()
        Me.Label_MatBez = New System.Windows.Forms.Label()
        Me.Label_MischGArt = New System.Windows.Forms.Label()
        Me.TextBox_MischGArt = New System.Windows.Forms.TextBox()
        CType(Me.MDB_Chart4_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart3_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart2_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart1_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_ASP_DataGrid_kryo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_ASP_DataGrid_Erm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_ASP_DataGrid_Steif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_chart_Kaelte
        '
        Me.Label_chart_Kaelte.AutoSize = True
        Me.Label_chart_Kaelte.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_Kaelte.Location = New System.Drawing.Point(665, 290)
        Me.Label_chart_Kaelte.Name = "Label_chart_Kaelte"
        Me.Label_chart_Kaelte.Size = New System.Drawing.Size(89, 16)
        Me.Label_chart_Kaelte.TabIndex = 52
        Me.Label_chart_Kaelte.Text = "Kälteverhalten"
        '
        'MDB_Chart4_ASP
        '
        ChartArea7.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea7.AxisX.Title = "Temperatur [°C]"
        ChartArea7.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea7.AxisY.Title = "kryogene Spannung [N/mm²]"
        ChartArea7.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.Name = "ChartArea1"
        ChartArea7.Position.Auto = False
        ChartArea7.Position.Height = 100.0!
        ChartArea7.Position.Width = 100.0!
        Me.MDB_Chart4_ASP.ChartAreas.Add(ChartArea7)
        Me.MDB_Chart4_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend7.DockedToChartArea = "ChartArea1"
        Legend7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend7.IsTextAutoFit = False
        Legend7.Name = "Legend1"
        Legend7.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart4_ASP.Legends.Add(Legend7)
        Me.MDB_Chart4_ASP.Location = New System.Drawing.Point(668, 309)
        Me.MDB_Chart4_ASP.Name = "MDB_Chart4_ASP"
        Me.MDB_Chart4_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series7.BorderWidth = 2
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Blue
        Series7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series7.Legend = "Legend1"
        Series7.Name = "T-kryog.Sp.-Funktion"
        Me.MDB_Chart4_ASP.Series.Add(Series7)
        Me.MDB_Chart4_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart4_ASP.TabIndex = 51
        Me.MDB_Chart4_ASP.Text = "Chart1"
        '
        'MDB_Chart3_ASP
        '
        ChartArea8.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea8.AxisX.Title = "elastische Anfangsdehnung"
        ChartArea8.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea8.AxisY.LabelStyle.Format = "#,###,0"
        ChartArea8.AxisY.Title = "Lastwechselzahl N_Makro"
        ChartArea8.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.Name = "ChartArea1"
        ChartArea8.Position.Auto = False
        ChartArea8.Position.Height = 100.0!
        ChartArea8.Position.Width = 100.0!
        Me.MDB_Chart3_ASP.ChartAreas.Add(ChartArea8)
        Me.MDB_Chart3_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend8.DockedToChartArea = "ChartArea1"
        Legend8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend8.IsTextAutoFit = False
        Legend8.Name = "Legend1"
        Legend8.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart3_ASP.Legends.Add(Legend8)
        Me.MDB_Chart3_ASP.Location = New System.Drawing.Point(312, 309)
        Me.MDB_Chart3_ASP.Name = "MDB_Chart3_ASP"
        Me.MDB_Chart3_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series8.BorderWidth = 2
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Blue
        Series8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series8.Legend = "Legend1"
        Series8.Name = "Ermüdungsfunktion"
        Me.MDB_Chart3_ASP.Series.Add(Series8)
        Me.MDB_Chart3_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart3_ASP.TabIndex = 50
        Me.MDB_Chart3_ASP.Text = "Chart3_ADS"
        '
        'Label_chart_Erm
        '
        Me.Label_chart_Erm.AutoSize = True
        Me.Label_chart_Erm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_Erm.Location = New System.Drawing.Point(309, 290)
        Me.Label_chart_Erm.Name = "Label_chart_Erm"
        Me.Label_chart_Erm.Size = New System.Drawing.Size(117, 16)
        Me.Label_chart_Erm.TabIndex = 49
        Me.Label_chart_Erm.Text = "Ermüdungsfunktion"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(996, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 16)
        Me.Label20.TabIndex = 48
        Me.Label20.Text = "Hz"
        '
        'MDB_txt_F_ASP
        '
        Me.MDB_txt_F_ASP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_txt_F_ASP.Location = New System.Drawing.Point(953, 3)
        Me.MDB_txt_F_ASP.Name = "MDB_txt_F_ASP"
        Me.MDB_txt_F_ASP.ReadOnly = True
        Me.MDB_txt_F_ASP.Size = New System.Drawing.Size(40, 23)
        Me.MDB_txt_F_ASP.TabIndex = 47
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(926, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 16)
        Me.Label19.TabIndex = 46
        Me.Label19.Text = "f="
        '
        'Label_chart_ETF
        '
        Me.Label_chart_ETF.AutoSize = True
        Me.Label_chart_ETF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_ETF.Location = New System.Drawing.Point(665, 9)
        Me.Label_chart_ETF.Name = "Label_chart_ETF"
        Me.Label_chart_ETF.Size = New System.Drawing.Size(231, 16)
        Me.Label_chart_ETF.TabIndex = 45
        Me.Label_chart_ETF.Text = "Steifigkeitsmodul-Temperatur-Funktion"
        '
        'MDB_Chart2_ASP
        '
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.Title = "T [°C]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 100.0!
        ChartArea1.Position.Width = 100.0!
        Me.MDB_Chart2_ASP.ChartAreas.Add(ChartArea1)
        Me.MDB_Chart2_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart2_ASP.Legends.Add(Legend1)
        Me.MDB_Chart2_ASP.Location = New System.Drawing.Point(668, 28)
        Me.MDB_Chart2_ASP.Name = "MDB_Chart2_ASP"
        Me.MDB_Chart2_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Blue
        Series1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Legend = "Legend1"
        Series1.Name = "E-T-Funktion"
        Me.MDB_Chart2_ASP.Series.Add(Series1)
        Me.MDB_Chart2_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart2_ASP.TabIndex = 44
        Me.MDB_Chart2_ASP.Text = "Chart2_ADS"
        '
        'MDB_Chart1_ASP
        '
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.Title = "x* (T,f) [-]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 100.0!
        ChartArea2.Position.Width = 100.0!
        Me.MDB_Chart1_ASP.ChartAreas.Add(ChartArea2)
        Me.MDB_Chart1_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.Name = "Legend1"
        Legend2.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart1_ASP.Legends.Add(Legend2)
        Me.MDB_Chart1_ASP.Location = New System.Drawing.Point(311, 28)
        Me.MDB_Chart1_ASP.Name = "MDB_Chart1_ASP"
        Me.MDB_Chart1_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Blue
        Series2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series2.Legend = "Legend1"
        Series2.Name = "E-Modul"
        Me.MDB_Chart1_ASP.Series.Add(Series2)
        Me.MDB_Chart1_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart1_ASP.TabIndex = 43
        Me.MDB_Chart1_ASP.Text = "Chart1_ADS"
        '
        'Label_chart_Hauptkurve
        '
        Me.Label_chart_Hauptkurve.AutoSize = True
        Me.Label_chart_Hauptkurve.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_Hauptkurve.Location = New System.Drawing.Point(308, 9)
        Me.Label_chart_Hauptkurve.Name = "Label_chart_Hauptkurve"
        Me.Label_chart_Hauptkurve.Size = New System.Drawing.Size(72, 16)
        Me.Label_chart_Hauptkurve.TabIndex = 42
        Me.Label_chart_Hauptkurve.Text = "Hauptkurve"
        '
        'MDB_ASP_DataGrid_kryo
        '
        Me.MDB_ASP_DataGrid_kryo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_kryo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_ASP_DataGrid_kryo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_kryo.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_kryo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29})
        Me.MDB_ASP_DataGrid_kryo.Location = New System.Drawing.Point(19, 417)
        Me.MDB_ASP_DataGrid_kryo.Name = "MDB_ASP_DataGrid_kryo"
        Me.MDB_ASP_DataGrid_kryo.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_kryo.Size = New System.Drawing.Size(262, 170)
        Me.MDB_ASP_DataGrid_kryo.TabIndex = 66
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.Frozen = True
        Me.DataGridViewTextBoxColumn27.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn27.Width = 70
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.Frozen = True
        Me.DataGridViewTextBoxColumn28.HeaderText = "Column7"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 120
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.Frozen = True
        Me.DataGridViewTextBoxColumn29.HeaderText = "Column8"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 60
        '
        'MDB_ASP_DataGrid_Erm
        '
        Me.MDB_ASP_DataGrid_Erm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_Erm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_ASP_DataGrid_Erm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_Erm.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_Erm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17})
        Me.MDB_ASP_DataGrid_Erm.Location = New System.Drawing.Point(17, 322)
        Me.MDB_ASP_DataGrid_Erm.Name = "MDB_ASP_DataGrid_Erm"
        Me.MDB_ASP_DataGrid_Erm.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_Erm.Size = New System.Drawing.Size(262, 72)
        Me.MDB_ASP_DataGrid_Erm.TabIndex = 65
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.Frozen = True
        Me.DataGridViewTextBoxColumn15.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn15.Width = 70
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.Frozen = True
        Me.DataGridViewTextBoxColumn16.HeaderText = "Column7"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 120
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.Frozen = True
        Me.DataGridViewTextBoxColumn17.HeaderText = "Column8"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 60
        '
        'MDB_ASP_DataGrid_Steif
        '
        Me.MDB_ASP_DataGrid_Steif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_Steif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_ASP_DataGrid_Steif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_Steif.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_Steif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8})
        Me.MDB_ASP_DataGrid_Steif.Location = New System.Drawing.Point(17, 132)
        Me.MDB_ASP_DataGrid_Steif.Name = "MDB_ASP_DataGrid_Steif"
        Me.MDB_ASP_DataGrid_Steif.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_Steif.Size = New System.Drawing.Size(262, 168)
        Me.MDB_ASP_DataGrid_Steif.TabIndex = 64
        '
        'Column6
        '
        Me.Column6.Frozen = True
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.Width = 70
        '
        'Column7
        '
        Me.Column7.Frozen = True
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 120
        '
        'Column8
        '
        Me.Column8.Frozen = True
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'Label_Para_Kaelte
        '
        Me.Label_Para_Kaelte.AutoSize = True
        Me.Label_Para_Kaelte.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Para_Kaelte.Location = New System.Drawing.Point(16, 398)
        Me.Label_Para_Kaelte.Name = "Label_Para_Kaelte"
        Me.Label_Para_Kaelte.Size = New System.Drawing.Size(177, 16)
        Me.Label_Para_Kaelte.TabIndex = 63
        Me.Label_Para_Kaelte.Text = "Parameter Kälteverhalten"
        '
        'Label_Para_Erm
        '
        Me.Label_Para_Erm.AutoSize = True
        Me.Label_Para_Erm.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Para_Erm.Location = New System.Drawing.Point(13, 303)
        Me.Label_Para_Erm.Name = "Label_Para_Erm"
        Me.Label_Para_Erm.Size = New System.Drawing.Size(205, 16)
        Me.Label_Para_Erm.TabIndex = 62
        Me.Label_Para_Erm.Text = "Parameter Ermüdungsfunktion"
        '
        'Label_Para_Hauptkurve
        '
        Me.Label_Para_Hauptkurve.AutoSize = True
        Me.Label_Para_Hauptkurve.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Para_Hauptkurve.Location = New System.Drawing.Point(14, 113)
        Me.Label_Para_Hauptkurve.Name = "Label_Para_Hauptkurve"
        Me.Label_Para_Hauptkurve.Size = New System.Drawing.Size(157, 16)
        Me.Label_Para_Hauptkurve.TabIndex = 61
        Me.Label_Para_Hauptkurve.Text = "Parameter Hauptkurve"
        '
        'TextBox_MatBez
        '
        Me.TextBox_MatBez.Location = New System.Drawing.Point(19, 28)
        Me.TextBox_MatBez.Name = "TextBox_MatBez"
        Me.TextBox_MatBez.Size = New System.Drawing.Size(247, 23)
        Me.TextBox_MatBez.TabIndex = 67
        '
        'Label_MatBez
        '
        Me.Label_MatBez.AutoSize = True
        Me.Label_MatBez.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MatBez.Location = New System.Drawing.Point(12, 9)
        Me.Label_MatBez.Name = "Label_MatBez"
        Me.Label_MatBez.Size = New System.Drawing.Size(130, 16)
        Me.Label_MatBez.TabIndex = 68
        Me.Label_MatBez.Text = "Materialbezeichnung:"
        '
        'Label_MischGArt
        '
        Me.Label_MischGArt.AutoSize = True
        Me.Label_MischGArt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MischGArt.Location = New System.Drawing.Point(14, 54)
        Me.Label_MischGArt.Name = "Label_MischGArt"
        Me.Label_MischGArt.Size = New System.Drawing.Size(79, 16)
        Me.Label_MischGArt.TabIndex = 70
        Me.Label_MischGArt.Text = "Mischgutart:"
        '
        'TextBox_MischGArt
        '
        Me.TextBox_MischGArt.Location = New System.Drawing.Point(17, 73)
        Me.TextBox_MischGArt.Name = "TextBox_MischGArt"
        Me.TextBox_MischGArt.Size = New System.Drawing.Size(249, 23)
        Me.TextBox_MischGArt.TabIndex = 69
        '
        'F_MDB_Vorschau_ASP_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1041, 595)
        Me.Controls.Add(Me.Label_MischGArt)
        Me.Controls.Add(Me.TextBox_MischGArt)
        Me.Controls.Add(Me.Label_MatBez)
        Me.Controls.Add(Me.TextBox_MatBez)
        Me.Controls.Add(Me.MDB_ASP_DataGrid_kryo)
        Me.Controls.Add(Me.MDB_ASP_DataGrid_Erm)
        Me.Controls.Add(Me.MDB_ASP_DataGrid_Steif)
        Me.Controls.Add(Me.Label_Para_Kaelte)
        Me.Controls.Add(Me.Label_Para_Erm)
        Me.Controls.Add(Me.Label_Para_Hauptkurve)
        Me.Controls.Add(Me.Label_chart_Kaelte)
        Me.Controls.Add(Me.MDB_Chart4_ASP)
        Me.Controls.Add(Me.MDB_Chart3_ASP)
        Me.Controls.Add(Me.Label_chart_Erm)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.MDB_txt_F_ASP)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label_chart_ETF)
        Me.Controls.Add(Me.MDB_Chart2_ASP)
        Me.Controls.Add(Me.MDB_Chart1_ASP)
        Me.Controls.Add(Me.Label_chart_Hauptkurve)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_Vorschau_ASP_"
        Me.Text = "Vorschau Materialparameter"
        CType(Me.MDB_Chart4_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart3_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart2_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart1_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_ASP_DataGrid_kryo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_ASP_DataGrid_Erm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_ASP_DataGrid_Steif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_chart_Kaelte As Label
    Friend WithEvents MDB_Chart4_ASP As DataVisualization.Charting.Chart
    Friend WithEvents MDB_Chart3_ASP As DataVisualization.Charting.Chart
    Friend WithEvents Label_chart_Erm As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents MDB_txt_F_ASP As TextBox
    Friend WithEvents Label19 As Label
    Friend WithEvents Label_chart_ETF As Label
    Friend WithEvents MDB_Chart2_ASP As DataVisualization.Charting.Chart
    Friend WithEvents MDB_Chart1_ASP As DataVisualization.Charting.Chart
    Friend WithEvents Label_chart_Hauptkurve As Label
    Friend WithEvents MDB_ASP_DataGrid_kryo As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As DataGridViewTextBoxColumn
    Friend WithEvents MDB_ASP_DataGrid_Erm As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents MDB_ASP_DataGrid_Steif As DataGridView
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Label_Para_Kaelte As Label
    Friend WithEvents Label_Para_Erm As Label
    Friend WithEvents Label_Para_Hauptkurve As Label
    Friend WithEvents TextBox_MatBez As TextBox
    Friend WithEvents Label_MatBez As Label
    Friend WithEvents Label_MischGArt As Label
    Friend WithEvents TextBox_MischGArt As TextBox
End Class
