Partial Class F_VA_main_
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle81 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle82 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle83 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle84 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle85 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle86 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea82 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend82 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series20 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle87 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle88 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle89 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle90 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle91 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle92 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle93 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle94 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle95 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle96 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle97 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea83 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend83 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series21 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea84 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend84 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series22 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle98 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle99 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle100 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle101 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle102 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea85 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend85 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series23 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea86 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend86 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series24 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea87 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend87 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series25 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea88 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend88 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series26 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea89 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend89 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series27 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea90 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        '
        'VA_AWT_DataGrid_Erm
        '
        DataGridViewCellStyle81.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle81.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle81.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle81.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle81.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle81.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle81.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_Erm.DefaultCellStyle = DataGridViewCellStyle81
        Me.VA_AWT_DataGrid_Erm.Location = New System.Drawing.Point(7, 9)
        Me.VA_AWT_DataGrid_Erm.Name = "VA_AWT_DataGrid_Erm"
        Me.VA_AWT_DataGrid_Erm.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_Erm.RowHeadersWidth = 30
        DataGridViewCellStyle82.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_Erm.RowsDefaultCellStyle = DataGridViewCellStyle82
        Me.VA_AWT_DataGrid_Erm.Size = New System.Drawing.Size(652, 495)
        Me.VA_AWT_DataGrid_Erm.TabIndex = 30
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle83.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle83
        Me.DataGridViewTextBoxColumn7.HeaderText = "PK.-Bez."
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle84.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle84
        Me.DataGridViewTextBoxColumn8.HeaderText = "T [°C]"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle85.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle85
        Me.DataGridViewTextBoxColumn9.HeaderText = "f [Hz]"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle86.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle86
        Me.DataGridViewTextBoxColumn10.HeaderText = "eps el [prom]"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 120
        '
        'Column3
        '
        Me.Column3.HeaderText = "N_Makro [-]"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 150
        '
        'DataGridViewCheckBoxColumn2
        '
        Me.DataGridViewCheckBoxColumn2.HeaderText = "Auswahl"
        Me.DataGridViewCheckBoxColumn2.Name = "DataGridViewCheckBoxColumn2"
        Me.DataGridViewCheckBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn2.Width = 80
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.VA_AWT_Chart_Erm)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(811, 510)
        Me.TabPage8.TabIndex = 1
        Me.TabPage8.Text = "Diagramm"
        '
        'VA_AWT_Chart_Erm
        '
        ChartArea82.AxisX.IsLabelAutoFit = False
        ChartArea82.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea82.AxisX.Title = "Zeit t [s]"
        ChartArea82.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea82.AxisY.IsLabelAutoFit = False
        ChartArea82.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea82.AxisY.Title = "Kraft F [N]"
        ChartArea82.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea82.Name = "ChartArea1"
        Me.VA_AWT_Chart_Erm.ChartAreas.Add(ChartArea82)
        Legend82.DockedToChartArea = "ChartArea1"
        Legend82.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend82.IsTextAutoFit = False
        Legend82.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend82.Name = "Legend1"
        Legend82.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Chart_Erm.Legends.Add(Legend82)
        Me.VA_AWT_Chart_Erm.Location = New System.Drawing.Point(6, 6)
        Me.VA_AWT_Chart_Erm.Name = "VA_AWT_Chart_Erm"
        Series20.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series20.ChartArea = "ChartArea1"
        Series20.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series20.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series20.Legend = "Legend1"
        Series20.Name = "Kraftmesssignal"
        Me.VA_AWT_Chart_Erm.Series.Add(Series20)
        Me.VA_AWT_Chart_Erm.Size = New System.Drawing.Size(799, 498)
        Me.VA_AWT_Chart_Erm.TabIndex = 31
        Me.VA_AWT_Chart_Erm.Text = "Chart2"
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage9.Controls.Add(Me.VA_AWT_DataGrid_Erm_Para)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Size = New System.Drawing.Size(811, 510)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Regressionsparameter"
        '
        'VA_AWT_DataGrid_Erm_Para
        '
        Me.VA_AWT_DataGrid_Erm_Para.AllowDrop = True
        Me.VA_AWT_DataGrid_Erm_Para.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_Erm_Para.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_Erm_Para.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_Erm_Para.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_Erm_Para.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_Erm_Para.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_Erm_Para.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        DataGridViewCellStyle87.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle87.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle87.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle87.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle87.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle87.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle87.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_Erm_Para.DefaultCellStyle = DataGridViewCellStyle87
        Me.VA_AWT_DataGrid_Erm_Para.Location = New System.Drawing.Point(6, 15)
        Me.VA_AWT_DataGrid_Erm_Para.Name = "VA_AWT_DataGrid_Erm_Para"
        Me.VA_AWT_DataGrid_Erm_Para.RowHeadersWidth = 30
        DataGridViewCellStyle88.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_Erm_Para.RowsDefaultCellStyle = DataGridViewCellStyle88
        Me.VA_AWT_DataGrid_Erm_Para.Size = New System.Drawing.Size(316, 204)
        Me.VA_AWT_DataGrid_Erm_Para.TabIndex = 34
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle89.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle89
        Me.DataGridViewTextBoxColumn11.HeaderText = "Parameter"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewCellStyle90.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle90
        Me.DataGridViewTextBoxColumn15.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'DataGridViewTextBoxColumn16
        '
        DataGridViewCellStyle91.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle91
        Me.DataGridViewTextBoxColumn16.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 60
        '
        'Panel_ImKK_Modell
        '
        Me.Panel_ImKK_Modell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_ImKK_Modell.Controls.Add(Me.TabControl_ImKK_Modell)
        Me.Panel_ImKK_Modell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ImKK_Modell.Location = New System.Drawing.Point(0, 0)
        Me.Panel_ImKK_Modell.Name = "Panel_ImKK_Modell"
        Me.Panel_ImKK_Modell.Size = New System.Drawing.Size(834, 572)
        Me.Panel_ImKK_Modell.TabIndex = 32
        '
        'TabControl_ImKK_Modell
        '
        Me.TabControl_ImKK_Modell.Controls.Add(Me.TabPage20)
        Me.TabControl_ImKK_Modell.Controls.Add(Me.TabPage23)
        Me.TabControl_ImKK_Modell.Controls.Add(Me.TabPage25)
        Me.TabControl_ImKK_Modell.Controls.Add(Me.TabPage24)
        Me.TabControl_ImKK_Modell.Controls.Add(Me.TabPage26)
        Me.TabControl_ImKK_Modell.Location = New System.Drawing.Point(6, 15)
        Me.TabControl_ImKK_Modell.Name = "TabControl_ImKK_Modell"
        Me.TabControl_ImKK_Modell.SelectedIndex = 0
        Me.TabControl_ImKK_Modell.Size = New System.Drawing.Size(819, 539)
        Me.TabControl_ImKK_Modell.TabIndex = 32
        '
        'TabPage20
        '
        Me.TabPage20.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage20.Controls.Add(Me.VA_AWT_DataGrid_ImKK)
        Me.TabPage20.Location = New System.Drawing.Point(4, 25)
        Me.TabPage20.Name = "TabPage20"
        Me.TabPage20.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage20.Size = New System.Drawing.Size(811, 510)
        Me.TabPage20.TabIndex = 0
        Me.TabPage20.Text = "Versuchsdaten"
        '
        'VA_AWT_DataGrid_ImKK
        '
        Me.VA_AWT_DataGrid_ImKK.AllowDrop = True
        Me.VA_AWT_DataGrid_ImKK.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_ImKK.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_ImKK.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_ImKK.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_ImKK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_ImKK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_ImKK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn46, Me.DataGridViewTextBoxColumn47, Me.DataGridViewTextBoxColumn48, Me.DataGridViewTextBoxColumn49, Me.DataGridViewCheckBoxColumn5})
        DataGridViewCellStyle92.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle92.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle92.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle92.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle92.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle92.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle92.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_ImKK.DefaultCellStyle = DataGridViewCellStyle92
        Me.VA_AWT_DataGrid_ImKK.Location = New System.Drawing.Point(7, 9)
        Me.VA_AWT_DataGrid_ImKK.Name = "VA_AWT_DataGrid_ImKK"
        Me.VA_AWT_DataGrid_ImKK.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_ImKK.RowHeadersWidth = 30
        DataGridViewCellStyle93.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_ImKK.RowsDefaultCellStyle = DataGridViewCellStyle93
        Me.VA_AWT_DataGrid_ImKK.Size = New System.Drawing.Size(529, 495)
        Me.VA_AWT_DataGrid_ImKK.TabIndex = 30
        '
        'DataGridViewTextBoxColumn46
        '
        DataGridViewCellStyle94.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn46.DefaultCellStyle = DataGridViewCellStyle94
        Me.DataGridViewTextBoxColumn46.HeaderText = "PK.-Bez."
        Me.DataGridViewTextBoxColumn46.Name = "DataGridViewTextBoxColumn46"
        '
        'DataGridViewTextBoxColumn47
        '
        DataGridViewCellStyle95.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn47.DefaultCellStyle = DataGridViewCellStyle95
        Me.DataGridViewTextBoxColumn47.HeaderText = "T [°C]"
        Me.DataGridViewTextBoxColumn47.Name = "DataGridViewTextBoxColumn47"
        Me.DataGridViewTextBoxColumn47.Width = 80
        '
        'DataGridViewTextBoxColumn48
        '
        DataGridViewCellStyle96.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn48.DefaultCellStyle = DataGridViewCellStyle96
        Me.DataGridViewTextBoxColumn48.HeaderText = "f [Hz]"
        Me.DataGridViewTextBoxColumn48.Name = "DataGridViewTextBoxColumn48"
        Me.DataGridViewTextBoxColumn48.Width = 80
        '
        'DataGridViewTextBoxColumn49
        '
        DataGridViewCellStyle97.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn49.DefaultCellStyle = DataGridViewCellStyle97
        Me.DataGridViewTextBoxColumn49.HeaderText = "eps el [promille]"
        Me.DataGridViewTextBoxColumn49.Name = "DataGridViewTextBoxColumn49"
        Me.DataGridViewTextBoxColumn49.Width = 150
        '
        'DataGridViewCheckBoxColumn5
        '
        Me.DataGridViewCheckBoxColumn5.HeaderText = "Auswahl"
        Me.DataGridViewCheckBoxColumn5.Name = "DataGridViewCheckBoxColumn5"
        Me.DataGridViewCheckBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn5.Width = 80
        '
        'TabPage23
        '
        Me.TabPage23.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage23.Controls.Add(Me.VA_AWT_Chart_ParaA)
        Me.TabPage23.Location = New System.Drawing.Point(4, 25)
        Me.TabPage23.Name = "TabPage23"
        Me.TabPage23.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage23.Size = New System.Drawing.Size(811, 510)
        Me.TabPage23.TabIndex = 1
        Me.TabPage23.Text = "Diagramm Para A"
        '
        'VA_AWT_Chart_ParaA
        '
        ChartArea83.AxisX.IsLabelAutoFit = False
        ChartArea83.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea83.AxisX.Title = "Zeit t [s]"
        ChartArea83.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea83.AxisY.IsLabelAutoFit = False
        ChartArea83.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea83.AxisY.Title = "Kraft F [N]"
        ChartArea83.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea83.Name = "ChartArea1"
        Me.VA_AWT_Chart_ParaA.ChartAreas.Add(ChartArea83)
        Legend83.DockedToChartArea = "ChartArea1"
        Legend83.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend83.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend83.IsTextAutoFit = False
        Legend83.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend83.Name = "Legend1"
        Legend83.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Chart_ParaA.Legends.Add(Legend83)
        Me.VA_AWT_Chart_ParaA.Location = New System.Drawing.Point(6, 6)
        Me.VA_AWT_Chart_ParaA.Name = "VA_AWT_Chart_ParaA"
        Series21.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series21.ChartArea = "ChartArea1"
        Series21.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series21.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series21.Legend = "Legend1"
        Series21.Name = "Kraftmesssignal"
        Me.VA_AWT_Chart_ParaA.Series.Add(Series21)
        Me.VA_AWT_Chart_ParaA.Size = New System.Drawing.Size(799, 498)
        Me.VA_AWT_Chart_ParaA.TabIndex = 31
        Me.VA_AWT_Chart_ParaA.Text = "Chart2"
        '
        'TabPage25
        '
        Me.TabPage25.Controls.Add(Me.VA_AWT_Chart_ParaB)
        Me.TabPage25.Location = New System.Drawing.Point(4, 25)
        Me.TabPage25.Name = "TabPage25"
        Me.TabPage25.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage25.Size = New System.Drawing.Size(811, 510)
        Me.TabPage25.TabIndex = 3
        Me.TabPage25.Text = "Diagramm Para B"
        Me.TabPage25.UseVisualStyleBackColor = True
        '
        'VA_AWT_Chart_ParaB
        '
        ChartArea84.AxisX.IsLabelAutoFit = False
        ChartArea84.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea84.AxisX.Title = "Zeit t [s]"
        ChartArea84.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea84.AxisY.IsLabelAutoFit = False
        ChartArea84.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea84.AxisY.Title = "Kraft F [N]"
        ChartArea84.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea84.Name = "ChartArea1"
        Me.VA_AWT_Chart_ParaB.ChartAreas.Add(ChartArea84)
        Legend84.DockedToChartArea = "ChartArea1"
        Legend84.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend84.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend84.IsTextAutoFit = False
        Legend84.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend84.Name = "Legend1"
        Legend84.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Chart_ParaB.Legends.Add(Legend84)
        Me.VA_AWT_Chart_ParaB.Location = New System.Drawing.Point(6, 6)
        Me.VA_AWT_Chart_ParaB.Name = "VA_AWT_Chart_ParaB"
        Series22.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series22.ChartArea = "ChartArea1"
        Series22.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series22.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series22.Legend = "Legend1"
        Series22.Name = "Kraftmesssignal"
        Me.VA_AWT_Chart_ParaB.Series.Add(Series22)
        Me.VA_AWT_Chart_ParaB.Size = New System.Drawing.Size(799, 498)
        Me.VA_AWT_Chart_ParaB.TabIndex = 32
        Me.VA_AWT_Chart_ParaB.Text = "Chart2"
        '
        'TabPage24
        '
        Me.TabPage24.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage24.Controls.Add(Me.VA_AWT_DataGrid_ImKK_Para)
        Me.TabPage24.Location = New System.Drawing.Point(4, 25)
        Me.TabPage24.Name = "TabPage24"
        Me.TabPage24.Size = New System.Drawing.Size(811, 510)
        Me.TabPage24.TabIndex = 2
        Me.TabPage24.Text = "Regressionsparameter"
        '
        'VA_AWT_DataGrid_ImKK_Para
        '
        Me.VA_AWT_DataGrid_ImKK_Para.AllowDrop = True
        Me.VA_AWT_DataGrid_ImKK_Para.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_ImKK_Para.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_ImKK_Para.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_ImKK_Para.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_ImKK_Para.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_ImKK_Para.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_ImKK_Para.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn50, Me.DataGridViewTextBoxColumn51, Me.DataGridViewTextBoxColumn52})
        DataGridViewCellStyle98.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle98.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle98.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle98.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle98.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle98.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle98.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_ImKK_Para.DefaultCellStyle = DataGridViewCellStyle98
        Me.VA_AWT_DataGrid_ImKK_Para.Location = New System.Drawing.Point(6, 15)
        Me.VA_AWT_DataGrid_ImKK_Para.Name = "VA_AWT_DataGrid_ImKK_Para"
        Me.VA_AWT_DataGrid_ImKK_Para.RowHeadersWidth = 30
        DataGridViewCellStyle99.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_ImKK_Para.RowsDefaultCellStyle = DataGridViewCellStyle99
        Me.VA_AWT_DataGrid_ImKK_Para.Size = New System.Drawing.Size(316, 204)
        Me.VA_AWT_DataGrid_ImKK_Para.TabIndex = 34
        '
        'DataGridViewTextBoxColumn50
        '
        DataGridViewCellStyle100.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn50.DefaultCellStyle = DataGridViewCellStyle100
        Me.DataGridViewTextBoxColumn50.HeaderText = "Parameter"
        Me.DataGridViewTextBoxColumn50.Name = "DataGridViewTextBoxColumn50"
        '
        'DataGridViewTextBoxColumn51
        '
        DataGridViewCellStyle101.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn51.DefaultCellStyle = DataGridViewCellStyle101
        Me.DataGridViewTextBoxColumn51.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn51.Name = "DataGridViewTextBoxColumn51"
        '
        'DataGridViewTextBoxColumn52
        '
        DataGridViewCellStyle102.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn52.DefaultCellStyle = DataGridViewCellStyle102
        Me.DataGridViewTextBoxColumn52.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn52.Name = "DataGridViewTextBoxColumn52"
        Me.DataGridViewTextBoxColumn52.Width = 60
        '
        'TabPage26
        '
        Me.TabPage26.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage26.Controls.Add(Me.VA_AWT_ImKK_ComboBox_Vergleich)
        Me.TabPage26.Controls.Add(Me.VA_AWT_ImKK_Label_Vergleich)
        Me.TabPage26.Controls.Add(Me.VA_AWT_ImKK_Chart_Vergleich)
        Me.TabPage26.Location = New System.Drawing.Point(4, 25)
        Me.TabPage26.Name = "TabPage26"
        Me.TabPage26.Size = New System.Drawing.Size(811, 510)
        Me.TabPage26.TabIndex = 4
        Me.TabPage26.Text = "Vergleich"
        '
        'VA_AWT_ImKK_ComboBox_Vergleich
        '
        Me.VA_AWT_ImKK_ComboBox_Vergleich.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_AWT_ImKK_ComboBox_Vergleich.FormattingEnabled = True
        Me.VA_AWT_ImKK_ComboBox_Vergleich.Location = New System.Drawing.Point(161, 14)
        Me.VA_AWT_ImKK_ComboBox_Vergleich.Name = "VA_AWT_ImKK_ComboBox_Vergleich"
        Me.VA_AWT_ImKK_ComboBox_Vergleich.Size = New System.Drawing.Size(201, 24)
        Me.VA_AWT_ImKK_ComboBox_Vergleich.TabIndex = 2
        '
        'VA_AWT_ImKK_Label_Vergleich
        '
        Me.VA_AWT_ImKK_Label_Vergleich.AutoSize = True
        Me.VA_AWT_ImKK_Label_Vergleich.Location = New System.Drawing.Point(16, 17)
        Me.VA_AWT_ImKK_Label_Vergleich.Name = "VA_AWT_ImKK_Label_Vergleich"
        Me.VA_AWT_ImKK_Label_Vergleich.Size = New System.Drawing.Size(139, 16)
        Me.VA_AWT_ImKK_Label_Vergleich.TabIndex = 1
        Me.VA_AWT_ImKK_Label_Vergleich.Text = "Auswahl Probekörper :"
        '
        'VA_AWT_ImKK_Chart_Vergleich
        '
        ChartArea85.AxisX.MaximumAutoSize = 100.0!
        ChartArea85.AxisX.Title = "Lastwechsel N [-]"
        ChartArea85.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea85.AxisY.MaximumAutoSize = 100.0!
        ChartArea85.AxisY.Title = "Dehnung"
        ChartArea85.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea85.Name = "ChartArea1"
        Me.VA_AWT_ImKK_Chart_Vergleich.ChartAreas.Add(ChartArea85)
        Legend85.DockedToChartArea = "ChartArea1"
        Legend85.Name = "Legend1"
        Me.VA_AWT_ImKK_Chart_Vergleich.Legends.Add(Legend85)
        Me.VA_AWT_ImKK_Chart_Vergleich.Location = New System.Drawing.Point(9, 52)
        Me.VA_AWT_ImKK_Chart_Vergleich.Name = "VA_AWT_ImKK_Chart_Vergleich"
        Series23.ChartArea = "ChartArea1"
        Series23.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series23.Legend = "Legend1"
        Series23.Name = "Series1"
        Me.VA_AWT_ImKK_Chart_Vergleich.Series.Add(Series23)
        Me.VA_AWT_ImKK_Chart_Vergleich.Size = New System.Drawing.Size(793, 452)
        Me.VA_AWT_ImKK_Chart_Vergleich.TabIndex = 0
        Me.VA_AWT_ImKK_Chart_Vergleich.Text = "Chart5"
        '
        'Panel_Versuchsdaten
        '
        Me.Panel_Versuchsdaten.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Versuchsdaten.Controls.Add(Me.TabControl_4)
        Me.Panel_Versuchsdaten.Controls.Add(Me.TabControl_3)
        Me.Panel_Versuchsdaten.Controls.Add(Me.TabControl_2)
        Me.Panel_Versuchsdaten.Controls.Add(Me.TabControl_1)
        Me.Panel_Versuchsdaten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Versuchsdaten.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Versuchsdaten.Name = "Panel_Versuchsdaten"
        Me.Panel_Versuchsdaten.Size = New System.Drawing.Size(834, 572)
        Me.Panel_Versuchsdaten.TabIndex = 92
        '
        'TabControl_4
        '
        Me.TabControl_4.Controls.Add(Me.TabPage41)
        Me.TabControl_4.Controls.Add(Me.TabPage42)
        Me.TabControl_4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl_4.Location = New System.Drawing.Point(417, 287)
        Me.TabControl_4.Name = "TabControl_4"
        Me.TabControl_4.SelectedIndex = 0
        Me.TabControl_4.Size = New System.Drawing.Size(405, 280)
        Me.TabControl_4.TabIndex = 90
        '
        'TabPage41
        '
        Me.TabPage41.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage41.Controls.Add(Me.Chart4)
        Me.TabPage41.Location = New System.Drawing.Point(4, 22)
        Me.TabPage41.Name = "TabPage41"
        Me.TabPage41.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage41.Size = New System.Drawing.Size(397, 254)
        Me.TabPage41.TabIndex = 0
        Me.TabPage41.Text = "Messgröße 4"
        '
        'Chart4
        '
        ChartArea86.AxisX.IsLabelAutoFit = False
        ChartArea86.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea86.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea86.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea86.AxisX.Title = "Zeit t [s]"
        ChartArea86.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea86.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea86.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea86.AxisY.Title = "Kraft F [N]"
        ChartArea86.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea86.Name = "ChartArea1"
        ChartArea86.Position.Auto = False
        ChartArea86.Position.Height = 100.0!
        ChartArea86.Position.Width = 100.0!
        Me.Chart4.ChartAreas.Add(ChartArea86)
        Me.Chart4.Dock = System.Windows.Forms.DockStyle.Fill
        Legend86.DockedToChartArea = "ChartArea1"
        Legend86.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend86.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend86.IsTextAutoFit = False
        Legend86.Name = "Legend1"
        Legend86.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart4.Legends.Add(Legend86)
        Me.Chart4.Location = New System.Drawing.Point(3, 3)
        Me.Chart4.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart4.Name = "Chart4"
        Me.Chart4.Padding = New System.Windows.Forms.Padding(3)
        Series24.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series24.ChartArea = "ChartArea1"
        Series24.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series24.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series24.Legend = "Legend1"
        Series24.Name = "Messgröße 4"
        Me.Chart4.Series.Add(Series24)
        Me.Chart4.Size = New System.Drawing.Size(391, 248)
        Me.Chart4.TabIndex = 86
        Me.Chart4.Text = "Chart2"
        '
        'TabPage42
        '
        Me.TabPage42.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage42.Controls.Add(Me.DataGrid_RegPara_4)
        Me.TabPage42.Location = New System.Drawing.Point(4, 22)
        Me.TabPage42.Name = "TabPage42"
        Me.TabPage42.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage42.Size = New System.Drawing.Size(397, 254)
        Me.TabPage42.TabIndex = 1
        Me.TabPage42.Text = "Regressionsparameter"
        '
        'DataGrid_RegPara_4
        '
        Me.DataGrid_RegPara_4.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_RegPara_4.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_RegPara_4.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_RegPara_4.ColumnHeadersVisible = False
        Me.DataGrid_RegPara_4.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DataGrid_RegPara_4.Location = New System.Drawing.Point(6, 6)
        Me.DataGrid_RegPara_4.Name = "DataGrid_RegPara_4"
        Me.DataGrid_RegPara_4.RowHeadersVisible = False
        Me.DataGrid_RegPara_4.Size = New System.Drawing.Size(225, 242)
        Me.DataGrid_RegPara_4.TabIndex = 2
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        '
        'TabControl_3
        '
        Me.TabControl_3.Controls.Add(Me.TabPage31)
        Me.TabControl_3.Controls.Add(Me.TabPage32)
        Me.TabControl_3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl_3.Location = New System.Drawing.Point(6, 287)
        Me.TabControl_3.Name = "TabControl_3"
        Me.TabControl_3.SelectedIndex = 0
        Me.TabControl_3.Size = New System.Drawing.Size(405, 280)
        Me.TabControl_3.TabIndex = 89
        '
        'TabPage31
        '
        Me.TabPage31.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage31.Controls.Add(Me.Chart3)
        Me.TabPage31.Location = New System.Drawing.Point(4, 22)
        Me.TabPage31.Name = "TabPage31"
        Me.TabPage31.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage31.Size = New System.Drawing.Size(397, 254)
        Me.TabPage31.TabIndex = 0
        Me.TabPage31.Text = "Messgröße 3"
        '
        'Chart3
        '
        ChartArea87.AxisX.IsLabelAutoFit = False
        ChartArea87.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea87.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea87.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea87.AxisX.Title = "Zeit t [s]"
        ChartArea87.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea87.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea87.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea87.AxisY.Title = "Kraft F [N]"
        ChartArea87.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea87.Name = "ChartArea1"
        ChartArea87.Position.Auto = False
        ChartArea87.Position.Height = 100.0!
        ChartArea87.Position.Width = 100.0!
        Me.Chart3.ChartAreas.Add(ChartArea87)
        Me.Chart3.Dock = System.Windows.Forms.DockStyle.Fill
        Legend87.DockedToChartArea = "ChartArea1"
        Legend87.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend87.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend87.IsTextAutoFit = False
        Legend87.Name = "Legend1"
        Legend87.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart3.Legends.Add(Legend87)
        Me.Chart3.Location = New System.Drawing.Point(3, 3)
        Me.Chart3.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart3.Name = "Chart3"
        Me.Chart3.Padding = New System.Windows.Forms.Padding(3)
        Series25.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series25.ChartArea = "ChartArea1"
        Series25.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series25.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series25.Legend = "Legend1"
        Series25.Name = "Messgröße 3"
        Me.Chart3.Series.Add(Series25)
        Me.Chart3.Size = New System.Drawing.Size(391, 248)
        Me.Chart3.TabIndex = 86
        Me.Chart3.Text = "Chart2"
        '
        'TabPage32
        '
        Me.TabPage32.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage32.Controls.Add(Me.DataGrid_RegPara_3)
        Me.TabPage32.Location = New System.Drawing.Point(4, 22)
        Me.TabPage32.Name = "TabPage32"
        Me.TabPage32.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage32.Size = New System.Drawing.Size(397, 254)
        Me.TabPage32.TabIndex = 1
        Me.TabPage32.Text = "Regressionsparameter"
        '
        'DataGrid_RegPara_3
        '
        Me.DataGrid_RegPara_3.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_RegPara_3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_RegPara_3.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_RegPara_3.ColumnHeadersVisible = False
        Me.DataGrid_RegPara_3.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4})
        Me.DataGrid_RegPara_3.Location = New System.Drawing.Point(6, 6)
        Me.DataGrid_RegPara_3.Name = "DataGrid_RegPara_3"
        Me.DataGrid_RegPara_3.RowHeadersVisible = False
        Me.DataGrid_RegPara_3.Size = New System.Drawing.Size(225, 242)
        Me.DataGrid_RegPara_3.TabIndex = 1
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'TabControl_2
        '
        Me.TabControl_2.Controls.Add(Me.TabPage21)
        Me.TabControl_2.Controls.Add(Me.TabPage22)
        Me.TabControl_2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl_2.Location = New System.Drawing.Point(417, 5)
        Me.TabControl_2.Name = "TabControl_2"
        Me.TabControl_2.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl_2.SelectedIndex = 0
        Me.TabControl_2.Size = New System.Drawing.Size(405, 280)
        Me.TabControl_2.TabIndex = 88
        '
        'TabPage21
        '
        Me.TabPage21.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage21.Controls.Add(Me.Chart2)
        Me.TabPage21.Location = New System.Drawing.Point(4, 22)
        Me.TabPage21.Name = "TabPage21"
        Me.TabPage21.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage21.Size = New System.Drawing.Size(397, 254)
        Me.TabPage21.TabIndex = 0
        Me.TabPage21.Text = "Messgröße 2"
        '
        'Chart2
        '
        ChartArea88.AxisX.IsLabelAutoFit = False
        ChartArea88.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea88.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea88.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea88.AxisX.Title = "Zeit t [s]"
        ChartArea88.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea88.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea88.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea88.AxisY.Title = "Kraft F [N]"
        ChartArea88.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea88.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea88.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea88.AxisY2.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea88.Name = "ChartArea1"
        ChartArea88.Position.Auto = False
        ChartArea88.Position.Height = 100.0!
        ChartArea88.Position.Width = 100.0!
        Me.Chart2.ChartAreas.Add(ChartArea88)
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Legend88.DockedToChartArea = "ChartArea1"
        Legend88.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend88.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend88.IsTextAutoFit = False
        Legend88.Name = "Legend1"
        Legend88.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart2.Legends.Add(Legend88)
        Me.Chart2.Location = New System.Drawing.Point(3, 3)
        Me.Chart2.Name = "Chart2"
        Me.Chart2.Padding = New System.Windows.Forms.Padding(3)
        Series26.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series26.ChartArea = "ChartArea1"
        Series26.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series26.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series26.Legend = "Legend1"
        Series26.Name = "Messgröße 2"
        Me.Chart2.Series.Add(Series26)
        Me.Chart2.Size = New System.Drawing.Size(391, 248)
        Me.Chart2.TabIndex = 86
        Me.Chart2.Text = "Chart2"
        '
        'TabPage22
        '
        Me.TabPage22.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage22.Controls.Add(Me.DataGrid_RegPara_2)
        Me.TabPage22.Location = New System.Drawing.Point(4, 22)
        Me.TabPage22.Name = "TabPage22"
        Me.TabPage22.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage22.Size = New System.Drawing.Size(397, 254)
        Me.TabPage22.TabIndex = 1
        Me.TabPage22.Text = "Regressionsparameter"
        '
        'DataGrid_RegPara_2
        '
        Me.DataGrid_RegPara_2.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_RegPara_2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_RegPara_2.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_RegPara_2.ColumnHeadersVisible = False
        Me.DataGrid_RegPara_2.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGrid_RegPara_2.Location = New System.Drawing.Point(6, 6)
        Me.DataGrid_RegPara_2.Name = "DataGrid_RegPara_2"
        Me.DataGrid_RegPara_2.RowHeadersVisible = False
        Me.DataGrid_RegPara_2.Size = New System.Drawing.Size(225, 242)
        Me.DataGrid_RegPara_2.TabIndex = 1
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'TabControl_1
        '
        Me.TabControl_1.Controls.Add(Me.TabPage11)
        Me.TabControl_1.Controls.Add(Me.TabPage12)
        Me.TabControl_1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl_1.Location = New System.Drawing.Point(6, 5)
        Me.TabControl_1.Name = "TabControl_1"
        Me.TabControl_1.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl_1.SelectedIndex = 0
        Me.TabControl_1.Size = New System.Drawing.Size(405, 280)
        Me.TabControl_1.TabIndex = 87
        '
        'TabPage11
        '
        Me.TabPage11.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage11.Controls.Add(Me.Chart1)
        Me.TabPage11.Location = New System.Drawing.Point(4, 22)
        Me.TabPage11.Name = "TabPage11"
        Me.TabPage11.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage11.Size = New System.Drawing.Size(397, 254)
        Me.TabPage11.TabIndex = 0
        Me.TabPage11.Text = "Messgröße 1"
        '
        'Chart1
        '
        ChartArea89.AxisX.IsLabelAutoFit = False
        ChartArea89.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea89.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea89.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea89.AxisX.Title = "Zeit t [s]"
        ChartArea89.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea89.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea89.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea89.AxisY.Title = "Kraft F [N]"
        ChartArea89.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea89.Name = "ChartArea1"
        ChartArea89.Position.Auto = False
        ChartArea89.Position.Height = 100.0!
        ChartArea89.Position.Width = 100.0!
        Me.Chart1.ChartAreas.Add(ChartArea89)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Legend89.DockedToChartArea = "ChartArea1"
        Legend89.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend89.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend89.IsTextAutoFit = False
        Legend89.Name = "Legend1"
        Legend89.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart1.Legends.Add(Legend89)
        Me.Chart1.Location = New System.Drawing.Point(3, 3)
        Me.Chart1.Margin = New System.Windows.Forms.Padding(0)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Padding = New System.Windows.Forms.Padding(3)
        Series27.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series27.ChartArea = "ChartArea1"
        Series27.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series27.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series27.Legend = "Legend1"
        Series27.Name = "Messgröße 1"
        Me.Chart1.Series.Add(Series27)
        Me.Chart1.Size = New System.Drawing.Size(391, 248)
        Me.Chart1.TabIndex = 86
        Me.Chart1.Text = "Chart2"
        '
        'TabPage12
        '
        Me.TabPage12.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage12.Controls.Add(Me.DataGrid_RegPara_1)
        Me.TabPage12.Location = New System.Drawing.Point(4, 22)
        Me.TabPage12.Name = "TabPage12"
        Me.TabPage12.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage12.Size = New System.Drawing.Size(397, 254)
        Me.TabPage12.TabIndex = 1
        Me.TabPage12.Text = "Regressionsparameter"
        '
        'DataGrid_RegPara_1
        '
        Me.DataGrid_RegPara_1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_RegPara_1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_RegPara_1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_RegPara_1.ColumnHeadersVisible = False
        Me.DataGrid_RegPara_1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGrid_RegPara_1.Location = New System.Drawing.Point(6, 6)
        Me.DataGrid_RegPara_1.Name = "DataGrid_RegPara_1"
        Me.DataGrid_RegPara_1.RowHeadersVisible = False
        Me.DataGrid_RegPara_1.Size = New System.Drawing.Size(225, 242)
        Me.DataGrid_RegPara_1.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Panel_TSRST_VD
        '
        Me.Panel_TSRST_VD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_TSRST_VD.Controls.Add(Me.VA_DataGrid_AbkV_Erg)
        Me.Panel_TSRST_VD.Controls.Add(Me.TabControl_AbkV)
        Me.Panel_TSRST_VD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TSRST_VD.Location = New System.Drawing.Point(0, 0)
        Me.Panel_TSRST_VD.Name = "Panel_TSRST_VD"
        Me.Panel_TSRST_VD.Size = New System.Drawing.Size(834, 572)
        Me.Panel_TSRST_VD.TabIndex = 87
        '
        'VA_DataGrid_AbkV_Erg
        '
        Me.VA_DataGrid_AbkV_Erg.AllowUserToAddRows = False
        Me.VA_DataGrid_AbkV_Erg.AllowUserToDeleteRows = False
        Me.VA_DataGrid_AbkV_Erg.AllowUserToResizeColumns = False
        Me.VA_DataGrid_AbkV_Erg.AllowUserToResizeRows = False
        Me.VA_DataGrid_AbkV_Erg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_DataGrid_AbkV_Erg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_DataGrid_AbkV_Erg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_DataGrid_AbkV_Erg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn20, Me.DataGridViewTextBoxColumn21})
        Me.VA_DataGrid_AbkV_Erg.Location = New System.Drawing.Point(501, 20)
        Me.VA_DataGrid_AbkV_Erg.Name = "VA_DataGrid_AbkV_Erg"
        Me.VA_DataGrid_AbkV_Erg.RowHeadersVisible = False
        Me.VA_DataGrid_AbkV_Erg.Size = New System.Drawing.Size(319, 333)
        Me.VA_DataGrid_AbkV_Erg.TabIndex = 89
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Darst.-Grösse"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn21.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 80
        '
        'TabControl_AbkV
        '
        Me.TabControl_AbkV.Controls.Add(Me.TabPage10)
        Me.TabControl_AbkV.Controls.Add(Me.TabPage13)
        Me.TabControl_AbkV.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl_AbkV.Location = New System.Drawing.Point(12, 18)
        Me.TabControl_AbkV.Name = "TabControl_AbkV"
        Me.TabControl_AbkV.Padding = New System.Drawing.Point(0, 0)
        Me.TabControl_AbkV.SelectedIndex = 0
        Me.TabControl_AbkV.Size = New System.Drawing.Size(483, 335)
        Me.TabControl_AbkV.TabIndex = 88
        '
        'TabPage10
        '
        Me.TabPage10.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage10.Controls.Add(Me.VA_ChartAbkV_VD)
        Me.TabPage10.Location = New System.Drawing.Point(4, 22)
        Me.TabPage10.Name = "TabPage10"
        Me.TabPage10.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage10.Size = New System.Drawing.Size(475, 309)
        Me.TabPage10.TabIndex = 0
        Me.TabPage10.Text = "Messgröße 1"
        '
        'VA_ChartAbkV_VD
        '
        ChartArea90.AxisX.IsLabelAutoFit = False
        ChartArea90.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea90.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea90.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea90.AxisX.Title = "Zeit t [s]"
        ChartArea90.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea90.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea90.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea90.AxisY.Title = "Kraft F [N]"
        ChartArea90.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea90.Name = "ChartArea1"
        ChartArea90.Position.Auto = False
        ChartArea90.Position.Height = 100.0!
        ChartArea90.Position.Width = 100.0!
        Me.VA_ChartAbkV_VD.ChartAreas.Add(ChartArea90)
        Me.VA_ChartAbkV_VD.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

End Class
