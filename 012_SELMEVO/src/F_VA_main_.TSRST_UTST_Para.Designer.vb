Partial Class F_VA_main_
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Der Code kann mit dem Code-Editor nicht bearbeitet werden.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_main_))
        Dim ChartArea25 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend25 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea26 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend26 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea27 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend27 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea28 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend28 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series28 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        ChartArea25.AxisX.IsLabelAutoFit = False
        ChartArea25.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea25.AxisX.MaximumAutoSize = 100.0!
        ChartArea25.AxisX.Title = "Zeit t [s]"
        ChartArea25.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea25.AxisY.IsLabelAutoFit = False
        ChartArea25.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea25.AxisY.MaximumAutoSize = 100.0!
        ChartArea25.AxisY.Title = "Kraft F [N]"
        ChartArea25.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea25.Name = "ChartArea1"
        Me.VA_AWT_chart_GrenzM.ChartAreas.Add(ChartArea25)
        Legend25.DockedToChartArea = "ChartArea1"
        Legend25.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend25.IsTextAutoFit = False
        Legend25.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend25.Name = "Legend1"
        Legend25.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_chart_GrenzM.Legends.Add(Legend25)
        Me.VA_AWT_chart_GrenzM.Location = New System.Drawing.Point(6, 6)
        Me.VA_AWT_chart_GrenzM.Name = "VA_AWT_chart_GrenzM"
        Series25.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series25.ChartArea = "ChartArea1"
        Series25.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series25.Legend = "Legend1"
        Series25.Name = "Kraftmesssignal"
        Me.VA_AWT_chart_GrenzM.Series.Add(Series25)
        Me.VA_AWT_chart_GrenzM.Size = New System.Drawing.Size(799, 498)
        Me.VA_AWT_chart_GrenzM.TabIndex = 31
        Me.VA_AWT_chart_GrenzM.Text = "Chart2"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.VA_AWT_DataGrid_GrenzM_Para)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(813, 510)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Regressionsparameter"
        '
        'VA_AWT_DataGrid_GrenzM_Para
        '
        Me.VA_AWT_DataGrid_GrenzM_Para.AllowDrop = True
        Me.VA_AWT_DataGrid_GrenzM_Para.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_GrenzM_Para.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_GrenzM_Para.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_GrenzM_Para.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_GrenzM_Para.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_GrenzM_Para.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_GrenzM_Para.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn39, Me.DataGridViewTextBoxColumn40, Me.DataGridViewTextBoxColumn41})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_GrenzM_Para.DefaultCellStyle = DataGridViewCellStyle1
        Me.VA_AWT_DataGrid_GrenzM_Para.Location = New System.Drawing.Point(6, 15)
        Me.VA_AWT_DataGrid_GrenzM_Para.Name = "VA_AWT_DataGrid_GrenzM_Para"
        Me.VA_AWT_DataGrid_GrenzM_Para.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_GrenzM_Para.RowHeadersWidth = 30
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_GrenzM_Para.RowsDefaultCellStyle = DataGridViewCellStyle2
        Me.VA_AWT_DataGrid_GrenzM_Para.Size = New System.Drawing.Size(299, 204)
        Me.VA_AWT_DataGrid_GrenzM_Para.TabIndex = 34
        '
        'DataGridViewTextBoxColumn39
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn39.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridViewTextBoxColumn39.HeaderText = "Parameter"
        Me.DataGridViewTextBoxColumn39.Name = "DataGridViewTextBoxColumn39"
        '
        'DataGridViewTextBoxColumn40
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn40.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGridViewTextBoxColumn40.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn40.Name = "DataGridViewTextBoxColumn40"
        '
        'DataGridViewTextBoxColumn41
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn41.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn41.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn41.Name = "DataGridViewTextBoxColumn41"
        Me.DataGridViewTextBoxColumn41.Width = 60
        '
        'Panel_TSRST_Para
        '
        Me.Panel_TSRST_Para.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_TSRST_Para.Controls.Add(Me.VA_AWT_TabControl_TSRST)
        Me.Panel_TSRST_Para.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TSRST_Para.Location = New System.Drawing.Point(0, 0)
        Me.Panel_TSRST_Para.Name = "Panel_TSRST_Para"
        Me.Panel_TSRST_Para.Size = New System.Drawing.Size(834, 572)
        Me.Panel_TSRST_Para.TabIndex = 93
        '
        'VA_AWT_TabControl_TSRST
        '
        Me.VA_AWT_TabControl_TSRST.Controls.Add(Me.TabPage14)
        Me.VA_AWT_TabControl_TSRST.Controls.Add(Me.TabPage15)
        Me.VA_AWT_TabControl_TSRST.Controls.Add(Me.TabPage16)
        Me.VA_AWT_TabControl_TSRST.Location = New System.Drawing.Point(6, 21)
        Me.VA_AWT_TabControl_TSRST.Name = "VA_AWT_TabControl_TSRST"
        Me.VA_AWT_TabControl_TSRST.SelectedIndex = 0
        Me.VA_AWT_TabControl_TSRST.Size = New System.Drawing.Size(821, 539)
        Me.VA_AWT_TabControl_TSRST.TabIndex = 17
        '
        'TabPage14
        '
        Me.TabPage14.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage14.Controls.Add(Me.VA_AWT_DataGrid_TSRST)
        Me.TabPage14.Location = New System.Drawing.Point(4, 25)
        Me.TabPage14.Name = "TabPage14"
        Me.TabPage14.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage14.Size = New System.Drawing.Size(813, 510)
        Me.TabPage14.TabIndex = 0
        Me.TabPage14.Text = "Versuchsdaten"
        '
        'VA_AWT_DataGrid_TSRST
        '
        Me.VA_AWT_DataGrid_TSRST.AllowDrop = True
        Me.VA_AWT_DataGrid_TSRST.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_TSRST.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_TSRST.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_TSRST.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_TSRST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_TSRST.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_TSRST.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn23, Me.DataGridViewCheckBoxColumn3})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_TSRST.DefaultCellStyle = DataGridViewCellStyle6
        Me.VA_AWT_DataGrid_TSRST.Location = New System.Drawing.Point(6, 12)
        Me.VA_AWT_DataGrid_TSRST.Name = "VA_AWT_DataGrid_TSRST"
        Me.VA_AWT_DataGrid_TSRST.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_TSRST.RowHeadersWidth = 30
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_TSRST.RowsDefaultCellStyle = DataGridViewCellStyle7
        Me.VA_AWT_DataGrid_TSRST.Size = New System.Drawing.Size(208, 492)
        Me.VA_AWT_DataGrid_TSRST.TabIndex = 16
        '
        'DataGridViewTextBoxColumn23
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn23.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn23.HeaderText = "PK.-Bez."
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        '
        'DataGridViewCheckBoxColumn3
        '
        Me.DataGridViewCheckBoxColumn3.HeaderText = "Auswahl"
        Me.DataGridViewCheckBoxColumn3.Name = "DataGridViewCheckBoxColumn3"
        Me.DataGridViewCheckBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn3.Width = 70
        '
        'TabPage15
        '
        Me.TabPage15.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage15.Controls.Add(Me.VA_AWT_Chart_TSRST)
        Me.TabPage15.Location = New System.Drawing.Point(4, 25)
        Me.TabPage15.Name = "TabPage15"
        Me.TabPage15.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage15.Size = New System.Drawing.Size(813, 510)
        Me.TabPage15.TabIndex = 1
        Me.TabPage15.Text = "Diagramm"
        '
        'VA_AWT_Chart_TSRST
        '
        ChartArea26.AxisX.IsLabelAutoFit = False
        ChartArea26.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea26.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea26.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea26.AxisX.Title = "Zeit t [s]"
        ChartArea26.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea26.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea26.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea26.AxisY.Title = "Kraft F [N]"
        ChartArea26.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea26.Name = "ChartArea1"
        ChartArea26.Position.Auto = False
        ChartArea26.Position.Height = 100.0!
        ChartArea26.Position.Width = 100.0!
        Me.VA_AWT_Chart_TSRST.ChartAreas.Add(ChartArea26)
        Me.VA_AWT_Chart_TSRST.Dock = System.Windows.Forms.DockStyle.Fill
        Legend26.DockedToChartArea = "ChartArea1"
        Legend26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend26.IsTextAutoFit = False
        Legend26.Name = "Legend1"
        Legend26.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Chart_TSRST.Legends.Add(Legend26)
        Me.VA_AWT_Chart_TSRST.Location = New System.Drawing.Point(3, 3)
        Me.VA_AWT_Chart_TSRST.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_AWT_Chart_TSRST.Name = "VA_AWT_Chart_TSRST"
        Me.VA_AWT_Chart_TSRST.Padding = New System.Windows.Forms.Padding(3)
        Series26.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series26.ChartArea = "ChartArea1"
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series26.Legend = "Legend1"
        Series26.Name = "Messgröße 1"
        Me.VA_AWT_Chart_TSRST.Series.Add(Series26)
        Me.VA_AWT_Chart_TSRST.Size = New System.Drawing.Size(807, 504)
        Me.VA_AWT_Chart_TSRST.TabIndex = 88
        Me.VA_AWT_Chart_TSRST.Text = "Chart2"
        '
        'TabPage16
        '
        Me.TabPage16.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage16.Controls.Add(Me.VA_AWT_DataGrid_TSRST_Para)
        Me.TabPage16.Location = New System.Drawing.Point(4, 25)
        Me.TabPage16.Name = "TabPage16"
        Me.TabPage16.Size = New System.Drawing.Size(813, 510)
        Me.TabPage16.TabIndex = 2
        Me.TabPage16.Text = "Regressionsparameter"
        '
        'VA_AWT_DataGrid_TSRST_Para
        '
        Me.VA_AWT_DataGrid_TSRST_Para.AllowDrop = True
        Me.VA_AWT_DataGrid_TSRST_Para.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_TSRST_Para.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_TSRST_Para.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_TSRST_Para.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_TSRST_Para.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_TSRST_Para.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_TSRST_Para.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn29, Me.DataGridViewTextBoxColumn30, Me.DataGridViewTextBoxColumn31})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_TSRST_Para.DefaultCellStyle = DataGridViewCellStyle9
        Me.VA_AWT_DataGrid_TSRST_Para.Location = New System.Drawing.Point(6, 15)
        Me.VA_AWT_DataGrid_TSRST_Para.Name = "VA_AWT_DataGrid_TSRST_Para"
        Me.VA_AWT_DataGrid_TSRST_Para.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_TSRST_Para.RowHeadersWidth = 30
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_TSRST_Para.RowsDefaultCellStyle = DataGridViewCellStyle10
        Me.VA_AWT_DataGrid_TSRST_Para.Size = New System.Drawing.Size(299, 204)
        Me.VA_AWT_DataGrid_TSRST_Para.TabIndex = 34
        '
        'DataGridViewTextBoxColumn29
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn29.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn29.HeaderText = "Parameter"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        '
        'DataGridViewTextBoxColumn30
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn30.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn30.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        '
        'DataGridViewTextBoxColumn31
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn31.DefaultCellStyle = DataGridViewCellStyle13
        Me.DataGridViewTextBoxColumn31.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.Width = 60
        '
        'Panel_UTST_ZugFR_Para
        '
        Me.Panel_UTST_ZugFR_Para.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_UTST_ZugFR_Para.Controls.Add(Me.VA_AWT_DataGrid_UTST_ZugFR)
        Me.Panel_UTST_ZugFR_Para.Controls.Add(Me.VA_AWT_Label_UTST_ZugFR)
        Me.Panel_UTST_ZugFR_Para.Controls.Add(Me.VA_AWT_Chart_UTST_ZugFR)
        Me.Panel_UTST_ZugFR_Para.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_UTST_ZugFR_Para.Location = New System.Drawing.Point(0, 0)
        Me.Panel_UTST_ZugFR_Para.Name = "Panel_UTST_ZugFR_Para"
        Me.Panel_UTST_ZugFR_Para.Size = New System.Drawing.Size(834, 572)
        Me.Panel_UTST_ZugFR_Para.TabIndex = 17
        '
        'VA_AWT_DataGrid_UTST_ZugFR
        '
        Me.VA_AWT_DataGrid_UTST_ZugFR.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_UTST_ZugFR.AllowUserToDeleteRows = False
        Me.VA_AWT_DataGrid_UTST_ZugFR.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_UTST_ZugFR.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_UTST_ZugFR.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_UTST_ZugFR.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_UTST_ZugFR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_UTST_ZugFR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn32, Me.DataGridViewTextBoxColumn42, Me.DataGridViewTextBoxColumn43})
        Me.VA_AWT_DataGrid_UTST_ZugFR.Location = New System.Drawing.Point(490, 42)
        Me.VA_AWT_DataGrid_UTST_ZugFR.Name = "VA_AWT_DataGrid_UTST_ZugFR"
        Me.VA_AWT_DataGrid_UTST_ZugFR.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_UTST_ZugFR.Size = New System.Drawing.Size(319, 333)
        Me.VA_AWT_DataGrid_UTST_ZugFR.TabIndex = 93
        '
        'DataGridViewTextBoxColumn32
        '
        Me.DataGridViewTextBoxColumn32.HeaderText = "Darst.-Grösse"
        Me.DataGridViewTextBoxColumn32.Name = "DataGridViewTextBoxColumn32"
        '
        'DataGridViewTextBoxColumn42
        '
        Me.DataGridViewTextBoxColumn42.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn42.Name = "DataGridViewTextBoxColumn42"
        '
        'DataGridViewTextBoxColumn43
        '
        Me.DataGridViewTextBoxColumn43.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn43.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn43.Name = "DataGridViewTextBoxColumn43"
        Me.DataGridViewTextBoxColumn43.Width = 80
        '
        'VA_AWT_Label_UTST_ZugFR
        '
        Me.VA_AWT_Label_UTST_ZugFR.AutoSize = True
        Me.VA_AWT_Label_UTST_ZugFR.Location = New System.Drawing.Point(5, 18)
        Me.VA_AWT_Label_UTST_ZugFR.Name = "VA_AWT_Label_UTST_ZugFR"
        Me.VA_AWT_Label_UTST_ZugFR.Size = New System.Drawing.Size(129, 16)
        Me.VA_AWT_Label_UTST_ZugFR.TabIndex = 92
        Me.VA_AWT_Label_UTST_ZugFR.Text = "Zugfestigkeitsreserve"
        '
        'VA_AWT_Chart_UTST_ZugFR
        '
        ChartArea27.AxisX.IsLabelAutoFit = False
        ChartArea27.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea27.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea27.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea27.AxisX.Title = "Zeit t [s]"
        ChartArea27.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea27.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea27.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea27.AxisY.Title = "Kraft F [N]"
        ChartArea27.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea27.Name = "ChartArea1"
        ChartArea27.Position.Auto = False
        ChartArea27.Position.Height = 100.0!
        ChartArea27.Position.Width = 100.0!
        Me.VA_AWT_Chart_UTST_ZugFR.ChartAreas.Add(ChartArea27)
        Legend27.DockedToChartArea = "ChartArea1"
        Legend27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend27.IsTextAutoFit = False
        Legend27.Name = "Legend1"
        Legend27.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Chart_UTST_ZugFR.Legends.Add(Legend27)
        Me.VA_AWT_Chart_UTST_ZugFR.Location = New System.Drawing.Point(8, 42)
        Me.VA_AWT_Chart_UTST_ZugFR.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_AWT_Chart_UTST_ZugFR.Name = "VA_AWT_Chart_UTST_ZugFR"
        Me.VA_AWT_Chart_UTST_ZugFR.Padding = New System.Windows.Forms.Padding(3)
        Series27.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series27.ChartArea = "ChartArea1"
        Series27.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series27.Legend = "Legend1"
        Series27.Name = "Messgröße 1"
        Me.VA_AWT_Chart_UTST_ZugFR.Series.Add(Series27)
        Me.VA_AWT_Chart_UTST_ZugFR.Size = New System.Drawing.Size(469, 303)
        Me.VA_AWT_Chart_UTST_ZugFR.TabIndex = 90
        Me.VA_AWT_Chart_UTST_ZugFR.Text = "Chart2"
        '
        'Panel_UTST_Para
        '
        Me.Panel_UTST_Para.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_UTST_Para.Controls.Add(Me.VA_AWT_TabControl_UTST)
        Me.Panel_UTST_Para.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_UTST_Para.Location = New System.Drawing.Point(0, 0)
        Me.Panel_UTST_Para.Name = "Panel_UTST_Para"
        Me.Panel_UTST_Para.Size = New System.Drawing.Size(834, 572)
        Me.Panel_UTST_Para.TabIndex = 17
        '
        'VA_AWT_TabControl_UTST
        '
        Me.VA_AWT_TabControl_UTST.Controls.Add(Me.TabPage17)
        Me.VA_AWT_TabControl_UTST.Controls.Add(Me.TabPage18)
        Me.VA_AWT_TabControl_UTST.Controls.Add(Me.TabPage19)
        Me.VA_AWT_TabControl_UTST.Location = New System.Drawing.Point(6, 18)
        Me.VA_AWT_TabControl_UTST.Name = "VA_AWT_TabControl_UTST"
        Me.VA_AWT_TabControl_UTST.SelectedIndex = 0
        Me.VA_AWT_TabControl_UTST.Size = New System.Drawing.Size(821, 539)
        Me.VA_AWT_TabControl_UTST.TabIndex = 18
        '
        'TabPage17
        '
        Me.TabPage17.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage17.Controls.Add(Me.VA_AWT_DataGrid_UTST)
        Me.TabPage17.Location = New System.Drawing.Point(4, 25)
        Me.TabPage17.Name = "TabPage17"
        Me.TabPage17.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage17.Size = New System.Drawing.Size(813, 510)
        Me.TabPage17.TabIndex = 0
        Me.TabPage17.Text = "Versuchsdaten"
        '
        'VA_AWT_DataGrid_UTST
        '
        Me.VA_AWT_DataGrid_UTST.AllowDrop = True
        Me.VA_AWT_DataGrid_UTST.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_UTST.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_UTST.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_UTST.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_UTST.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_UTST.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_UTST.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn25, Me.Column7, Me.Column8, Me.DataGridViewCheckBoxColumn4})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_UTST.DefaultCellStyle = DataGridViewCellStyle14
        Me.VA_AWT_DataGrid_UTST.Location = New System.Drawing.Point(6, 12)
        Me.VA_AWT_DataGrid_UTST.Name = "VA_AWT_DataGrid_UTST"
        Me.VA_AWT_DataGrid_UTST.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_UTST.RowHeadersWidth = 30
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_UTST.RowsDefaultCellStyle = DataGridViewCellStyle15
        Me.VA_AWT_DataGrid_UTST.Size = New System.Drawing.Size(435, 492)
        Me.VA_AWT_DataGrid_UTST.TabIndex = 16
        '
        'DataGridViewTextBoxColumn25
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn25.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn25.HeaderText = "PK.-Bez."
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        '
        'Column7
        '
        Me.Column7.HeaderText = "T"
        Me.Column7.Name = "Column7"
        '
        'Column8
        '
        Me.Column8.HeaderText = "sig_T"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 120
        '
        'DataGridViewCheckBoxColumn4
        '
        Me.DataGridViewCheckBoxColumn4.HeaderText = "Auswahl"
        Me.DataGridViewCheckBoxColumn4.Name = "DataGridViewCheckBoxColumn4"
        Me.DataGridViewCheckBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn4.Width = 70
        '
        'TabPage18
        '
        Me.TabPage18.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage18.Controls.Add(Me.VA_AWT_Chart_UTST)
        Me.TabPage18.Location = New System.Drawing.Point(4, 25)
        Me.TabPage18.Name = "TabPage18"
        Me.TabPage18.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage18.Size = New System.Drawing.Size(813, 510)
        Me.TabPage18.TabIndex = 1
        Me.TabPage18.Text = "Diagramm"
        '
        'VA_AWT_Chart_UTST
        '
        ChartArea28.AxisX.IsLabelAutoFit = False
        ChartArea28.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea28.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea28.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea28.AxisX.Title = "Zeit t [s]"
        ChartArea28.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea28.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea28.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea28.AxisY.Title = "Kraft F [N]"
        ChartArea28.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea28.Name = "ChartArea1"
        ChartArea28.Position.Auto = False
        ChartArea28.Position.Height = 100.0!
        ChartArea28.Position.Width = 100.0!
        Me.VA_AWT_Chart_UTST.ChartAreas.Add(ChartArea28)
        Me.VA_AWT_Chart_UTST.Dock = System.Windows.Forms.DockStyle.Fill
        Legend28.DockedToChartArea = "ChartArea1"
        Legend28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend28.IsTextAutoFit = False
        Legend28.Name = "Legend1"
        Legend28.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Chart_UTST.Legends.Add(Legend28)
        Me.VA_AWT_Chart_UTST.Location = New System.Drawing.Point(3, 3)
        Me.VA_AWT_Chart_UTST.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_AWT_Chart_UTST.Name = "VA_AWT_Chart_UTST"
        Me.VA_AWT_Chart_UTST.Padding = New System.Windows.Forms.Padding(3)
        Series28.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series28.ChartArea = "ChartArea1"
        Series28.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series28.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series28.Legend = "Legend1"
        Series28.Name = "Messgröße 1"
        Me.VA_AWT_Chart_UTST.Series.Add(Series28)
        Me.VA_AWT_Chart_UTST.Size = New System.Drawing.Size(807, 504)
        Me.VA_AWT_Chart_UTST.TabIndex = 88
        Me.VA_AWT_Chart_UTST.Text = "Chart2"
        '
        'TabPage19
        '
        Me.TabPage19.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage19.Controls.Add(Me.VA_AWT_DataGrid_UTST_Para)
        Me.TabPage19.Location = New System.Drawing.Point(4, 25)
        Me.TabPage19.Name = "TabPage19"
        Me.TabPage19.Size = New System.Drawing.Size(813, 510)
        Me.TabPage19.TabIndex = 2
        Me.TabPage19.Text = "Regressionsparameter"
        '
        'VA_AWT_DataGrid_UTST_Para
        '
        Me.VA_AWT_DataGrid_UTST_Para.AllowDrop = True
        Me.VA_AWT_DataGrid_UTST_Para.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_UTST_Para.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_UTST_Para.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_UTST_Para.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_UTST_Para.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_UTST_Para.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_UTST_Para.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn26, Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28})
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_UTST_Para.DefaultCellStyle = DataGridViewCellStyle17
        Me.VA_AWT_DataGrid_UTST_Para.Location = New System.Drawing.Point(6, 15)
        Me.VA_AWT_DataGrid_UTST_Para.Name = "VA_AWT_DataGrid_UTST_Para"
        Me.VA_AWT_DataGrid_UTST_Para.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_UTST_Para.RowHeadersWidth = 30
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_UTST_Para.RowsDefaultCellStyle = DataGridViewCellStyle18
        Me.VA_AWT_DataGrid_UTST_Para.Size = New System.Drawing.Size(299, 204)
        Me.VA_AWT_DataGrid_UTST_Para.TabIndex = 34
        '
        'DataGridViewTextBoxColumn26
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn26.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn26.HeaderText = "Parameter"
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        '
        'DataGridViewTextBoxColumn27
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn27.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn27.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        '
        'DataGridViewTextBoxColumn28
        '
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn28.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGridViewTextBoxColumn28.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 60
        '
        'Panel_leer
        '
        Me.Panel_leer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_leer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_leer.Location = New System.Drawing.Point(0, 0)
        Me.Panel_leer.Name = "Panel_leer"
        Me.Panel_leer.Size = New System.Drawing.Size(834, 572)
        Me.Panel_leer.TabIndex = 87
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel_Toolbox, 0, 1)
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel5.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 3
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 220.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 330.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(200, 572)
        Me.TableLayoutPanel5.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(194, 214)
        Me.Panel3.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gainsboro
        Me.Button5.Location = New System.Drawing.Point(9, 165)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(182, 31)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4.Location = New System.Drawing.Point(9, 128)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(182, 31)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3.Location = New System.Drawing.Point(9, 91)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(182, 31)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.Location = New System.Drawing.Point(9, 54)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(182, 31)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightGreen
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(9, 17)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(182, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel_Toolbox
        '
        Me.Panel_Toolbox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_TB)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_VD)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_HK)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_GM)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_AWT)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_ErmF)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_TSRST_VD)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_TSRST_Para)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_UTST_ZugFR_Para)
        Me.Panel_Toolbox.Controls.Add(Me.StB_Panel_ErgZF)
        Me.Panel_Toolbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Toolbox.Location = New System.Drawing.Point(3, 223)
        Me.Panel_Toolbox.Name = "Panel_Toolbox"
        Me.Panel_Toolbox.Size = New System.Drawing.Size(194, 324)
        Me.Panel_Toolbox.TabIndex = 1
        '
        'StB_Panel_TB
        '
        Me.StB_Panel_TB.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.StB_Panel_TB.Controls.Add(Me.StB_PicBox_close)
        Me.StB_Panel_TB.Controls.Add(Me.StB_Label)
        Me.StB_Panel_TB.Dock = System.Windows.Forms.DockStyle.Top
        Me.StB_Panel_TB.Location = New System.Drawing.Point(0, 0)
        Me.StB_Panel_TB.Name = "StB_Panel_TB"
        Me.StB_Panel_TB.Size = New System.Drawing.Size(192, 25)
        Me.StB_Panel_TB.TabIndex = 19
        '
        'StB_PicBox_close
        '
        Me.StB_PicBox_close.Cursor = System.Windows.Forms.Cursors.Hand
        Me.StB_PicBox_close.Image = CType(resources.GetObject("StB_PicBox_close.Image"), System.Drawing.Image)
        Me.StB_PicBox_close.Location = New System.Drawing.Point(170, 5)
        Me.StB_PicBox_close.Name = "StB_PicBox_close"
        Me.StB_PicBox_close.Size = New System.Drawing.Size(16, 16)
        Me.StB_PicBox_close.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.StB_PicBox_close.TabIndex = 20
        Me.StB_PicBox_close.TabStop = False
        '
        'StB_Label
        '
        Me.StB_Label.AutoSize = True
        Me.StB_Label.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB_Label.Location = New System.Drawing.Point(6, 6)
        Me.StB_Label.Name = "StB_Label"
        Me.StB_Label.Size = New System.Drawing.Size(55, 13)
        Me.StB_Label.TabIndex = 8
        Me.StB_Label.Text = "Toolbox "
        '
        'StB_Panel_VD
        '
        Me.StB_Panel_VD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StB_Panel_VD.Controls.Add(Me.StB_Button_Auswertung_VD)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Button_Regression)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Label_LWL2)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Label_LWL1)
        Me.StB_Panel_VD.Controls.Add(Me.StB_TextBox_LWL2)
        Me.StB_Panel_VD.Controls.Add(Me.StB_TextBox_LWL1)
        Me.StB_Panel_VD.Controls.Add(Me.StB_CheckLWLBereich)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Label_LW2)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Label_LW1)
        Me.StB_Panel_VD.Controls.Add(Me.StB_TextBox_LW2)
        Me.StB_Panel_VD.Controls.Add(Me.StB_TextBox_LW1)
        Me.StB_Panel_VD.Controls.Add(Me.StB_CheckLWBereich)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Check_Temperatur)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Label_T_E)
        Me.StB_Panel_VD.Controls.Add(Me.StB_TextBox_Temperatur)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Label_PF_E)
        Me.StB_Panel_VD.Controls.Add(Me.StB_TextBox_Frequenz)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Check_Frequenz)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Button_DatenAuslesen)
        Me.StB_Panel_VD.Controls.Add(Me.StB_Button_DateiEinlesen)
        Me.StB_Panel_VD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StB_Panel_VD.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StB_Panel_VD.Location = New System.Drawing.Point(0, 0)
        Me.StB_Panel_VD.Name = "StB_Panel_VD"
        Me.StB_Panel_VD.Size = New System.Drawing.Size(192, 322)
        Me.StB_Panel_VD.TabIndex = 0
        '
        'StB_Button_Auswertung_VD
        '
        Me.StB_Button_Auswertung_VD.Location = New System.Drawing.Point(9, 128)
        Me.StB_Button_Auswertung_VD.Name = "StB_Button_Auswertung_VD"
        Me.StB_Button_Auswertung_VD.Size = New System.Drawing.Size(108, 25)
        Me.StB_Button_Auswertung_VD.TabIndex = 20
        Me.StB_Button_Auswertung_VD.Text = "Auswertung"
        Me.StB_Button_Auswertung_VD.UseVisualStyleBackColor = True
        '
        'StB_Button_Regression
        '
        Me.StB_Button_Regression.Location = New System.Drawing.Point(9, 97)
        Me.StB_Button_Regression.Name = "StB_Button_Regression"
        Me.StB_Button_Regression.Size = New System.Drawing.Size(108, 25)
        Me.StB_Button_Regression.TabIndex = 19
        Me.StB_Button_Regression.Text = "Regression"
        Me.StB_Button_Regression.UseVisualStyleBackColor = True
        '
        'StB_Label_LWL2
        '
        Me.StB_Label_LWL2.AutoSize = True
        Me.StB_Label_LWL2.Location = New System.Drawing.Point(99, 294)
        Me.StB_Label_LWL2.Name = "StB_Label_LWL2"
        Me.StB_Label_LWL2.Size = New System.Drawing.Size(24, 13)
        Me.StB_Label_LWL2.TabIndex = 18
        Me.StB_Label_LWL2.Text = "bis:"
        '
        'StB_Label_LWL1
        '
        Me.StB_Label_LWL1.AutoSize = True
        Me.StB_Label_LWL1.Location = New System.Drawing.Point(7, 294)
        Me.StB_Label_LWL1.Name = "StB_Label_LWL1"
        Me.StB_Label_LWL1.Size = New System.Drawing.Size(29, 13)
        Me.StB_Label_LWL1.TabIndex = 17
        Me.StB_Label_LWL1.Text = "von:"
        '
        'StB_TextBox_LWL2
        '
        Me.StB_TextBox_LWL2.Enabled = False
        Me.StB_TextBox_LWL2.Location = New System.Drawing.Point(124, 291)
        Me.StB_TextBox_LWL2.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_TextBox_LWL2.Name = "StB_TextBox_LWL2"
        Me.StB_TextBox_LWL2.Size = New System.Drawing.Size(61, 21)
        Me.StB_TextBox_LWL2.TabIndex = 16
        '
        'StB_TextBox_LWL1
        '
        Me.StB_TextBox_LWL1.Enabled = False
        Me.StB_TextBox_LWL1.Location = New System.Drawing.Point(40, 291)
        Me.StB_TextBox_LWL1.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_TextBox_LWL1.Name = "StB_TextBox_LWL1"
        Me.StB_TextBox_LWL1.Size = New System.Drawing.Size(55, 21)
        Me.StB_TextBox_LWL1.TabIndex = 15
        '
        'StB_CheckLWLBereich
        '
        Me.StB_CheckLWLBereich.AutoSize = True
        Me.StB_CheckLWLBereich.Location = New System.Drawing.Point(9, 272)
        Me.StB_CheckLWLBereich.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_CheckLWLBereich.Name = "StB_CheckLWLBereich"
        Me.StB_CheckLWLBereich.Size = New System.Drawing.Size(176, 17)
        Me.StB_CheckLWLBereich.TabIndex = 14
        Me.StB_CheckLWLBereich.Text = "Lastwechselbereich (longterm):"
        Me.StB_CheckLWLBereich.UseVisualStyleBackColor = True
        '
        'StB_Label_LW2
        '
        Me.StB_Label_LW2.AutoSize = True
        Me.StB_Label_LW2.Location = New System.Drawing.Point(99, 243)
        Me.StB_Label_LW2.Margin = New System.Windows.Forms.Padding(0)
        Me.StB_Label_LW2.Name = "StB_Label_LW2"
        Me.StB_Label_LW2.Size = New System.Drawing.Size(24, 13)
        Me.StB_Label_LW2.TabIndex = 13
        Me.StB_Label_LW2.Text = "bis:"
        '
        'StB_Label_LW1
        '
        Me.StB_Label_LW1.AutoSize = True
        Me.StB_Label_LW1.Location = New System.Drawing.Point(6, 243)
        Me.StB_Label_LW1.Name = "StB_Label_LW1"
        Me.StB_Label_LW1.Size = New System.Drawing.Size(29, 13)
        Me.StB_Label_LW1.TabIndex = 12
        Me.StB_Label_LW1.Text = "von:"
        '
        'StB_TextBox_LW2
        '
        Me.StB_TextBox_LW2.Enabled = False
        Me.StB_TextBox_LW2.Location = New System.Drawing.Point(124, 240)
        Me.StB_TextBox_LW2.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_TextBox_LW2.Name = "StB_TextBox_LW2"
        Me.StB_TextBox_LW2.Size = New System.Drawing.Size(61, 21)
        Me.StB_TextBox_LW2.TabIndex = 11
        '
        'StB_TextBox_LW1
        '
        Me.StB_TextBox_LW1.Enabled = False
        Me.StB_TextBox_LW1.Location = New System.Drawing.Point(39, 240)
        Me.StB_TextBox_LW1.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_TextBox_LW1.Name = "StB_TextBox_LW1"
        Me.StB_TextBox_LW1.Size = New System.Drawing.Size(55, 21)
        Me.StB_TextBox_LW1.TabIndex = 10
        '
        'StB_CheckLWBereich
        '
        Me.StB_CheckLWBereich.AutoSize = True
        Me.StB_CheckLWBereich.Location = New System.Drawing.Point(8, 221)
        Me.StB_CheckLWBereich.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_CheckLWBereich.Name = "StB_CheckLWBereich"
        Me.StB_CheckLWBereich.Size = New System.Drawing.Size(123, 17)
        Me.StB_CheckLWBereich.TabIndex = 9
        Me.StB_CheckLWBereich.Text = "Lastwechselbereich:"
        Me.StB_CheckLWBereich.UseVisualStyleBackColor = True
        '
        'StB_Check_Temperatur
        '
        Me.StB_Check_Temperatur.AutoSize = True
        Me.StB_Check_Temperatur.Location = New System.Drawing.Point(9, 189)
        Me.StB_Check_Temperatur.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_Check_Temperatur.Name = "StB_Check_Temperatur"
        Me.StB_Check_Temperatur.Size = New System.Drawing.Size(78, 17)
        Me.StB_Check_Temperatur.TabIndex = 7
        Me.StB_Check_Temperatur.Text = "Prüftemp.:"
        Me.StB_Check_Temperatur.UseVisualStyleBackColor = True
        '
        'StB_Label_T_E
        '
        Me.StB_Label_T_E.AutoSize = True
        Me.StB_Label_T_E.Location = New System.Drawing.Point(163, 190)
        Me.StB_Label_T_E.Name = "StB_Label_T_E"
        Me.StB_Label_T_E.Size = New System.Drawing.Size(27, 13)
        Me.StB_Label_T_E.TabIndex = 6
        Me.StB_Label_T_E.Text = "[°C]"
        '
        'StB_TextBox_Temperatur
        '
        Me.StB_TextBox_Temperatur.Enabled = False
        Me.StB_TextBox_Temperatur.Location = New System.Drawing.Point(104, 187)
        Me.StB_TextBox_Temperatur.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_TextBox_Temperatur.Name = "StB_TextBox_Temperatur"
        Me.StB_TextBox_Temperatur.Size = New System.Drawing.Size(55, 21)
        Me.StB_TextBox_Temperatur.TabIndex = 5
        '
        'StB_Label_PF_E
        '
        Me.StB_Label_PF_E.AutoSize = True
        Me.StB_Label_PF_E.Location = New System.Drawing.Point(163, 167)
        Me.StB_Label_PF_E.Name = "StB_Label_PF_E"
        Me.StB_Label_PF_E.Size = New System.Drawing.Size(27, 13)
        Me.StB_Label_PF_E.TabIndex = 4
        Me.StB_Label_PF_E.Text = "[Hz]"
        '
        'StB_TextBox_Frequenz
        '
        Me.StB_TextBox_Frequenz.Enabled = False
        Me.StB_TextBox_Frequenz.Location = New System.Drawing.Point(104, 164)
        Me.StB_TextBox_Frequenz.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_TextBox_Frequenz.Name = "StB_TextBox_Frequenz"
        Me.StB_TextBox_Frequenz.Size = New System.Drawing.Size(55, 21)
        Me.StB_TextBox_Frequenz.TabIndex = 3
        '
        'StB_Check_Frequenz
        '
        Me.StB_Check_Frequenz.AutoSize = True
        Me.StB_Check_Frequenz.Location = New System.Drawing.Point(9, 166)
        Me.StB_Check_Frequenz.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_Check_Frequenz.Name = "StB_Check_Frequenz"
        Me.StB_Check_Frequenz.Size = New System.Drawing.Size(93, 17)
        Me.StB_Check_Frequenz.TabIndex = 2
        Me.StB_Check_Frequenz.Text = "Prüffrequenz:"
        Me.StB_Check_Frequenz.UseVisualStyleBackColor = True
        '
        'StB_Button_DatenAuslesen
        '
        Me.StB_Button_DatenAuslesen.Location = New System.Drawing.Point(9, 66)
        Me.StB_Button_DatenAuslesen.Name = "StB_Button_DatenAuslesen"
        Me.StB_Button_DatenAuslesen.Size = New System.Drawing.Size(108, 25)
        Me.StB_Button_DatenAuslesen.TabIndex = 1
        Me.StB_Button_DatenAuslesen.Text = "Daten auslesen"
        Me.StB_Button_DatenAuslesen.UseVisualStyleBackColor = True
        '
        'StB_Button_DateiEinlesen
        '
        Me.StB_Button_DateiEinlesen.Location = New System.Drawing.Point(9, 35)
        Me.StB_Button_DateiEinlesen.Name = "StB_Button_DateiEinlesen"
        Me.StB_Button_DateiEinlesen.Size = New System.Drawing.Size(108, 25)
        Me.StB_Button_DateiEinlesen.TabIndex = 0
        Me.StB_Button_DateiEinlesen.Text = "Datei einlesen"
        Me.StB_Button_DateiEinlesen.UseVisualStyleBackColor = True
        '
        'StB_Panel_HK
        '
        Me.StB_Panel_HK.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StB_Panel_HK.Controls.Add(Me.StB_Button_HK_Para_uebernehmen)
        Me.StB_Panel_HK.Controls.Add(Me.StB_Button_HK_bestimmen)
        Me.StB_Panel_HK.Controls.Add(Me.StB_Button_HK_Daten)
        Me.StB_Panel_HK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StB_Panel_HK.Location = New System.Drawing.Point(0, 0)
        Me.StB_Panel_HK.Name = "StB_Panel_HK"
        Me.StB_Panel_HK.Size = New System.Drawing.Size(192, 322)
        Me.StB_Panel_HK.TabIndex = 14
        '
        'StB_Button_HK_Para_uebernehmen
        '
        Me.StB_Button_HK_Para_uebernehmen.Location = New System.Drawing.Point(16, 164)
        Me.StB_Button_HK_Para_uebernehmen.Name = "StB_Button_HK_Para_uebernehmen"
        Me.StB_Button_HK_Para_uebernehmen.Size = New System.Drawing.Size(161, 40)
        Me.StB_Button_HK_Para_uebernehmen.TabIndex = 25
        Me.StB_Button_HK_Para_uebernehmen.Text = "Parameter in MDB übernehmen"
        Me.StB_Button_HK_Para_uebernehmen.UseVisualStyleBackColor = True
        '
        'StB_Button_HK_bestimmen
        '
        Me.StB_Button_HK_bestimmen.Location = New System.Drawing.Point(16, 115)
        Me.StB_Button_HK_bestimmen.Name = "StB_Button_HK_bestimmen"
        Me.StB_Button_HK_bestimmen.Size = New System.Drawing.Size(161, 25)
        Me.StB_Button_HK_bestimmen.TabIndex = 15
        Me.StB_Button_HK_bestimmen.Text = "Parameter bestimmen"
        Me.StB_Button_HK_bestimmen.UseVisualStyleBackColor = True
        '
        'StB_Button_HK_Daten
        '
        Me.StB_Button_HK_Daten.Location = New System.Drawing.Point(16, 84)
        Me.StB_Button_HK_Daten.Name = "StB_Button_HK_Daten"
        Me.StB_Button_HK_Daten.Size = New System.Drawing.Size(161, 25)
        Me.StB_Button_HK_Daten.TabIndex = 14
        Me.StB_Button_HK_Daten.Text = "Daten übertragen"
        Me.StB_Button_HK_Daten.UseVisualStyleBackColor = True
        '
        'StB_Panel_GM
        '
        Me.StB_Panel_GM.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.StB_Panel_GM.Controls.Add(Me.StB_Button_GM_bestimmen)
        Me.StB_Panel_GM.Controls.Add(Me.Label2)
        Me.StB_Panel_GM.Controls.Add(Me.StB_TextBox_Phasenwinkel)
        Me.StB_Panel_GM.Controls.Add(Me.StB_Check_Phasenwinkel)
        Me.StB_Panel_GM.Controls.Add(Me.StB_Check_Tuf_TP)
        Me.StB_Panel_GM.Controls.Add(Me.Label1)
        Me.StB_Panel_GM.Controls.Add(Me.StB_TextBox_Tmax)
        Me.StB_Panel_GM.Controls.Add(Me.StB_Check_Tmax)
        Me.StB_Panel_GM.Controls.Add(Me.StB_Button_GM_Daten)
        Me.StB_Panel_GM.Dock = System.Windows.Forms.DockStyle.Fill
        Me.StB_Panel_GM.Location = New System.Drawing.Point(0, 0)
        Me.StB_Panel_GM.Name = "StB_Panel_GM"
        Me.StB_Panel_GM.Size = New System.Drawing.Size(192, 322)
        Me.StB_Panel_GM.TabIndex = 0
        '
        'StB_Button_GM_bestimmen
        '
        Me.StB_Button_GM_bestimmen.Location = New System.Drawing.Point(16, 210)
        Me.StB_Button_GM_bestimmen.Name = "StB_Button_GM_bestimmen"
        Me.StB_Button_GM_bestimmen.Size = New System.Drawing.Size(161, 25)
        Me.StB_Button_GM_bestimmen.TabIndex = 13
        Me.StB_Button_GM_bestimmen.Text = "Grenzmodul bestimmen"
        Me.StB_Button_GM_bestimmen.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(83, 122)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(35, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "[ms]"
        '
        'StB_TextBox_Phasenwinkel
        '
        Me.StB_TextBox_Phasenwinkel.Enabled = False
        Me.StB_TextBox_Phasenwinkel.Location = New System.Drawing.Point(24, 119)
        Me.StB_TextBox_Phasenwinkel.Margin = New System.Windows.Forms.Padding(1)
        Me.StB_TextBox_Phasenwinkel.Name = "StB_TextBox_Phasenwinkel"
        Me.StB_TextBox_Phasenwinkel.Size = New System.Drawing.Size(55, 23)
        Me.StB_TextBox_Phasenwinkel.TabIndex = 11
        '
        'StB_Check_Phasenwinkel
        '
        Me.StB_Check_Phasenwinkel.AutoSize = True
        Me.StB_Check_Phasenwinkel.Location = New System.Drawing.Point(6, 97)
    End Sub

End Class
