Partial Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label_Start_2.Name = "Label_Start_2"
        Me.Label_Start_2.Size = New System.Drawing.Size(186, 16)
        Me.Label_Start_2.TabIndex = 16
        Me.Label_Start_2.Text = "2- Diskretisierung Schichtdicke "
        '
        'Label_Start_1
        '
        Me.Label_Start_1.AutoSize = True
        Me.Label_Start_1.Location = New System.Drawing.Point(69, 49)
        Me.Label_Start_1.Name = "Label_Start_1"
        Me.Label_Start_1.Size = New System.Drawing.Size(195, 16)
        Me.Label_Start_1.TabIndex = 15
        Me.Label_Start_1.Text = "1- Konstruktionsaufbau festlegen"
        '
        'Panel_2_Disk_SDicke
        '
        Me.Panel_2_Disk_SDicke.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_2_Disk_SDicke.Controls.Add(Me.Prob_GroupBox_AuswSDicke)
        Me.Panel_2_Disk_SDicke.Controls.Add(Me.Prob_GroupBox_DiskrSDicke)
        Me.Panel_2_Disk_SDicke.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_2_Disk_SDicke.Location = New System.Drawing.Point(0, 0)
        Me.Panel_2_Disk_SDicke.Name = "Panel_2_Disk_SDicke"
        Me.Panel_2_Disk_SDicke.Size = New System.Drawing.Size(995, 533)
        Me.Panel_2_Disk_SDicke.TabIndex = 126
        '
        'Prob_GroupBox_AuswSDicke
        '
        Me.Prob_GroupBox_AuswSDicke.Controls.Add(Me.Prob_TextBox_DatSDicke)
        Me.Prob_GroupBox_AuswSDicke.Controls.Add(Me.Prog_Label_DatSDicke)
        Me.Prob_GroupBox_AuswSDicke.Controls.Add(Me.Prob_Button_SDicke)
        Me.Prob_GroupBox_AuswSDicke.Location = New System.Drawing.Point(6, 21)
        Me.Prob_GroupBox_AuswSDicke.Name = "Prob_GroupBox_AuswSDicke"
        Me.Prob_GroupBox_AuswSDicke.Size = New System.Drawing.Size(818, 65)
        Me.Prob_GroupBox_AuswSDicke.TabIndex = 4
        Me.Prob_GroupBox_AuswSDicke.TabStop = False
        Me.Prob_GroupBox_AuswSDicke.Text = "Schichtdickenauswertung"
        '
        'Prob_TextBox_DatSDicke
        '
        Me.Prob_TextBox_DatSDicke.Location = New System.Drawing.Point(348, 25)
        Me.Prob_TextBox_DatSDicke.Name = "Prob_TextBox_DatSDicke"
        Me.Prob_TextBox_DatSDicke.Size = New System.Drawing.Size(290, 23)
        Me.Prob_TextBox_DatSDicke.TabIndex = 2
        '
        'Prog_Label_DatSDicke
        '
        Me.Prog_Label_DatSDicke.AutoSize = True
        Me.Prog_Label_DatSDicke.Location = New System.Drawing.Point(268, 30)
        Me.Prog_Label_DatSDicke.Name = "Prog_Label_DatSDicke"
        Me.Prog_Label_DatSDicke.Size = New System.Drawing.Size(74, 16)
        Me.Prog_Label_DatSDicke.TabIndex = 1
        Me.Prog_Label_DatSDicke.Text = "Dateiname:"
        '
        'Prob_Button_SDicke
        '
        Me.Prob_Button_SDicke.Location = New System.Drawing.Point(6, 23)
        Me.Prob_Button_SDicke.Name = "Prob_Button_SDicke"
        Me.Prob_Button_SDicke.Size = New System.Drawing.Size(177, 26)
        Me.Prob_Button_SDicke.TabIndex = 0
        Me.Prob_Button_SDicke.Text = "Schichtdicken erfassen"
        Me.Prob_Button_SDicke.UseVisualStyleBackColor = True
        '
        'Prob_GroupBox_DiskrSDicke
        '
        Me.Prob_GroupBox_DiskrSDicke.Controls.Add(Me.Prob_DataGrid_SDicke_Diskr)
        Me.Prob_GroupBox_DiskrSDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_DiskrSDicke.Location = New System.Drawing.Point(6, 92)
        Me.Prob_GroupBox_DiskrSDicke.Name = "Prob_GroupBox_DiskrSDicke"
        Me.Prob_GroupBox_DiskrSDicke.Size = New System.Drawing.Size(818, 98)
        Me.Prob_GroupBox_DiskrSDicke.TabIndex = 3
        Me.Prob_GroupBox_DiskrSDicke.TabStop = False
        Me.Prob_GroupBox_DiskrSDicke.Text = "Diskretisierung der Schichtdicken"
        '
        'Prob_DataGrid_SDicke_Diskr
        '
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToAddRows = False
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToDeleteRows = False
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToResizeColumns = False
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToResizeRows = False
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_DataGrid_SDicke_Diskr.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle10
        Me.Prob_DataGrid_SDicke_Diskr.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_DataGrid_SDicke_Diskr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_SDicke_Diskr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.Prob_DataGrid_SDicke_Diskr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_DataGrid_SDicke_Diskr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn86, Me.DataGridViewTextBoxColumn89, Me.Column37, Me.Column38, Me.DataGridViewButtonColumn1, Me.DataGridViewButtonColumn2, Me.DataGridViewButtonColumn3})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_DataGrid_SDicke_Diskr.DefaultCellStyle = DataGridViewCellStyle12
        Me.Prob_DataGrid_SDicke_Diskr.Location = New System.Drawing.Point(6, 23)
        Me.Prob_DataGrid_SDicke_Diskr.Name = "Prob_DataGrid_SDicke_Diskr"
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_SDicke_Diskr.RowHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.Prob_DataGrid_SDicke_Diskr.RowHeadersVisible = False
        Me.Prob_DataGrid_SDicke_Diskr.Size = New System.Drawing.Size(770, 64)
        Me.Prob_DataGrid_SDicke_Diskr.TabIndex = 7
        '
        'DataGridViewTextBoxColumn86
        '
        Me.DataGridViewTextBoxColumn86.Frozen = True
        Me.DataGridViewTextBoxColumn86.HeaderText = "Schicht.-Bez."
        Me.DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        Me.DataGridViewTextBoxColumn86.ReadOnly = True
        Me.DataGridViewTextBoxColumn86.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn86.Width = 120
        '
        'DataGridViewTextBoxColumn89
        '
        Me.DataGridViewTextBoxColumn89.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn89.HeaderText = "Min.-Dicke [mm]"
        Me.DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        Me.DataGridViewTextBoxColumn89.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn89.Width = 130
        '
        'Column37
        '
        DataGridViewCellStyle14.Format = "N0"
        DataGridViewCellStyle14.NullValue = Nothing
        Me.Column37.DefaultCellStyle = DataGridViewCellStyle14
        Me.Column37.HeaderText = "Mittelwert [mm]"
        Me.Column37.Name = "Column37"
        Me.Column37.Width = 130
        '
        'Column38
        '
        Me.Column38.HeaderText = "Stand.-Abw."
        Me.Column38.Name = "Column38"
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.HeaderText = "Diskr."
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn1.Width = 70
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.HeaderText = "Parameter"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Width = 90
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.HeaderText = "Vorschau"
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn3.Width = 90
        '
        'Panel_9_ProbErg
        '
        Me.Panel_9_ProbErg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_9_ProbErg.Controls.Add(Me.Prob_GroupBox_ErgProb)
        Me.Panel_9_ProbErg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_9_ProbErg.Location = New System.Drawing.Point(0, 0)
        Me.Panel_9_ProbErg.Name = "Panel_9_ProbErg"
        Me.Panel_9_ProbErg.Size = New System.Drawing.Size(995, 533)
        Me.Panel_9_ProbErg.TabIndex = 127
        '
        'Prob_GroupBox_ErgProb
        '
        Me.Prob_GroupBox_ErgProb.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_GroupBox_ErgProb.Controls.Add(Me.Prob_DataGrid_Erg_EDaten)
        Me.Prob_GroupBox_ErgProb.Controls.Add(Me.Prob_Chart_Erg)
        Me.Prob_GroupBox_ErgProb.Controls.Add(Me.Prob_Label_AusfW)
        Me.Prob_GroupBox_ErgProb.Controls.Add(Me.Prob_DataGrid_Erg)
        Me.Prob_GroupBox_ErgProb.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Prob_GroupBox_ErgProb.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_ErgProb.Location = New System.Drawing.Point(6, 21)
        Me.Prob_GroupBox_ErgProb.Name = "Prob_GroupBox_ErgProb"
        Me.Prob_GroupBox_ErgProb.Size = New System.Drawing.Size(821, 541)
        Me.Prob_GroupBox_ErgProb.TabIndex = 10
        Me.Prob_GroupBox_ErgProb.TabStop = False
        Me.Prob_GroupBox_ErgProb.Text = "Ergebnis der Prognoserechnung"
        '
        'Prob_DataGrid_Erg_EDaten
        '
        Me.Prob_DataGrid_Erg_EDaten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_DataGrid_Erg_EDaten.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Prob_DataGrid_Erg_EDaten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_DataGrid_Erg_EDaten.ColumnHeadersVisible = False
        Me.Prob_DataGrid_Erg_EDaten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn18})
        Me.Prob_DataGrid_Erg_EDaten.Location = New System.Drawing.Point(380, 326)
        Me.Prob_DataGrid_Erg_EDaten.Name = "Prob_DataGrid_Erg_EDaten"
        Me.Prob_DataGrid_Erg_EDaten.RowHeadersVisible = False
        Me.Prob_DataGrid_Erg_EDaten.Size = New System.Drawing.Size(405, 192)
        Me.Prob_DataGrid_Erg_EDaten.TabIndex = 29
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 180
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Column7"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 220
        '
        'Prob_Chart_Erg
        '
        ChartArea1.AxisX.Title = "Nutzungszeitraum [Jahre]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.Prob_Chart_Erg.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Chart_Erg.Legends.Add(Legend1)
        Me.Prob_Chart_Erg.Location = New System.Drawing.Point(380, 50)
        Me.Prob_Chart_Erg.Name = "Prob_Chart_Erg"
        Series4.BorderWidth = 2
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Blue
        Series4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series4.Legend = "Legend1"
        Series4.Name = "Ermüdungsstatus"
        Me.Prob_Chart_Erg.Series.Add(Series4)
        Me.Prob_Chart_Erg.Size = New System.Drawing.Size(405, 265)
        Me.Prob_Chart_Erg.TabIndex = 7
        Me.Prob_Chart_Erg.Text = "Chart1"
        '
        'Prob_Label_AusfW
        '
        Me.Prob_Label_AusfW.AutoSize = True
        Me.Prob_Label_AusfW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_AusfW.Location = New System.Drawing.Point(377, 31)
        Me.Prob_Label_AusfW.Name = "Prob_Label_AusfW"
        Me.Prob_Label_AusfW.Size = New System.Drawing.Size(150, 16)
        Me.Prob_Label_AusfW.TabIndex = 6
        Me.Prob_Label_AusfW.Text = "Ausfallwahrscheinlichkeit"
        '
        'Prob_DataGrid_Erg
        '
        Me.Prob_DataGrid_Erg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_DataGrid_Erg.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_Erg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.Prob_DataGrid_Erg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_DataGrid_Erg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn87, Me.DataGridViewTextBoxColumn88})
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle16.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle16.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_DataGrid_Erg.DefaultCellStyle = DataGridViewCellStyle16
        Me.Prob_DataGrid_Erg.Location = New System.Drawing.Point(6, 31)
        Me.Prob_DataGrid_Erg.Name = "Prob_DataGrid_Erg"
        Me.Prob_DataGrid_Erg.RowHeadersVisible = False
        Me.Prob_DataGrid_Erg.Size = New System.Drawing.Size(336, 504)
        Me.Prob_DataGrid_Erg.TabIndex = 0
        '
        'DataGridViewTextBoxColumn87
        '
        Me.DataGridViewTextBoxColumn87.HeaderText = "Nutzungsjahr"
        Me.DataGridViewTextBoxColumn87.Name = "DataGridViewTextBoxColumn87"
        Me.DataGridViewTextBoxColumn87.ReadOnly = True
        Me.DataGridViewTextBoxColumn87.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn88
        '
        Me.DataGridViewTextBoxColumn88.HeaderText = "Ausfallwahrscheinlichkeit"
        Me.DataGridViewTextBoxColumn88.Name = "DataGridViewTextBoxColumn88"
        Me.DataGridViewTextBoxColumn88.ReadOnly = True
        Me.DataGridViewTextBoxColumn88.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn88.Width = 200
        '
        'Panel_10_ProbErgEinzel
        '
        Me.Panel_10_ProbErgEinzel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_Erg_txt_IDVaria)
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_Label_IDKAufbau)
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_Button_EinzAW_aktualisieren)
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_Chart_Erg_einzel)
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_Label_ErmStatus)
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_GroupBox_AusDErm)
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_GroupBoxAusDSDicke)
        Me.Panel_10_ProbErgEinzel.Controls.Add(Me.Prob_GroupBox_AusDSteif)
        Me.Panel_10_ProbErgEinzel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_10_ProbErgEinzel.Location = New System.Drawing.Point(0, 0)
        Me.Panel_10_ProbErgEinzel.Name = "Panel_10_ProbErgEinzel"
        Me.Panel_10_ProbErgEinzel.Size = New System.Drawing.Size(995, 533)
        Me.Panel_10_ProbErgEinzel.TabIndex = 128
        '
        'Prob_Erg_txt_IDVaria
        '
        Me.Prob_Erg_txt_IDVaria.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Erg_txt_IDVaria.Location = New System.Drawing.Point(518, 350)
        Me.Prob_Erg_txt_IDVaria.Name = "Prob_Erg_txt_IDVaria"
        Me.Prob_Erg_txt_IDVaria.ReadOnly = True
        Me.Prob_Erg_txt_IDVaria.Size = New System.Drawing.Size(52, 23)
        Me.Prob_Erg_txt_IDVaria.TabIndex = 49
        '
        'Prob_Label_IDKAufbau
        '
        Me.Prob_Label_IDKAufbau.AutoSize = True
        Me.Prob_Label_IDKAufbau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_IDKAufbau.Location = New System.Drawing.Point(414, 353)
        Me.Prob_Label_IDKAufbau.Name = "Prob_Label_IDKAufbau"
        Me.Prob_Label_IDKAufbau.Size = New System.Drawing.Size(89, 16)
        Me.Prob_Label_IDKAufbau.TabIndex = 48
        Me.Prob_Label_IDKAufbau.Text = "ID K.-Aufbau :"
        '
        'Prob_Button_EinzAW_aktualisieren
        '
        Me.Prob_Button_EinzAW_aktualisieren.Location = New System.Drawing.Point(417, 317)
        Me.Prob_Button_EinzAW_aktualisieren.Name = "Prob_Button_EinzAW_aktualisieren"
        Me.Prob_Button_EinzAW_aktualisieren.Size = New System.Drawing.Size(153, 25)
        Me.Prob_Button_EinzAW_aktualisieren.TabIndex = 47
        Me.Prob_Button_EinzAW_aktualisieren.Text = "aktualisieren"
        Me.Prob_Button_EinzAW_aktualisieren.UseVisualStyleBackColor = True
        '
        'Prob_Chart_Erg_einzel
        '
        ChartArea2.AxisX.MaximumAutoSize = 100.0!
        ChartArea2.AxisX.Title = "Nutzungszeitraum [Jahre]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        Me.Prob_Chart_Erg_einzel.ChartAreas.Add(ChartArea2)
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.Name = "Legend1"
        Legend2.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Chart_Erg_einzel.Legends.Add(Legend2)
        Me.Prob_Chart_Erg_einzel.Location = New System.Drawing.Point(417, 39)
        Me.Prob_Chart_Erg_einzel.Name = "Prob_Chart_Erg_einzel"
        Series5.BorderWidth = 2
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.Blue
        Series5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series5.Legend = "Legend1"
        Series5.Name = "Ermüdungsstatus"
        Me.Prob_Chart_Erg_einzel.Series.Add(Series5)
        Me.Prob_Chart_Erg_einzel.Size = New System.Drawing.Size(405, 265)
        Me.Prob_Chart_Erg_einzel.TabIndex = 46
        Me.Prob_Chart_Erg_einzel.Text = "Chart1"
        '
        'Prob_Label_ErmStatus
        '
        Me.Prob_Label_ErmStatus.AutoSize = True
        Me.Prob_Label_ErmStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_ErmStatus.Location = New System.Drawing.Point(414, 21)
        Me.Prob_Label_ErmStatus.Name = "Prob_Label_ErmStatus"
        Me.Prob_Label_ErmStatus.Size = New System.Drawing.Size(106, 16)
        Me.Prob_Label_ErmStatus.TabIndex = 45
        Me.Prob_Label_ErmStatus.Text = "Ermüdungsstatus"
        '
        'Prob_GroupBox_AusDErm
        '
        Me.Prob_GroupBox_AusDErm.Controls.Add(Me.Prob_Erg_DataGrid_Erm)
        Me.Prob_GroupBox_AusDErm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_AusDErm.Location = New System.Drawing.Point(6, 276)
        Me.Prob_GroupBox_AusDErm.Name = "Prob_GroupBox_AusDErm"
        Me.Prob_GroupBox_AusDErm.Size = New System.Drawing.Size(396, 132)
        Me.Prob_GroupBox_AusDErm.TabIndex = 6
        Me.Prob_GroupBox_AusDErm.TabStop = False
        Me.Prob_GroupBox_AusDErm.Text = "Auswahl Diskretisierung der Ermüdungsfunktion"
        '
        'Prob_Erg_DataGrid_Erm
        '
        Me.Prob_Erg_DataGrid_Erm.AllowUserToAddRows = False
        Me.Prob_Erg_DataGrid_Erm.AllowUserToDeleteRows = False
        Me.Prob_Erg_DataGrid_Erm.AllowUserToResizeColumns = False
        Me.Prob_Erg_DataGrid_Erm.AllowUserToResizeRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_Erg_DataGrid_Erm.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.Prob_Erg_DataGrid_Erm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_Erg_DataGrid_Erm.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_Erm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.Prob_Erg_DataGrid_Erm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_Erg_DataGrid_Erm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn93, Me.DataGridViewTextBoxColumn94, Me.DataGridViewTextBoxColumn95, Me.DataGridViewComboBoxColumn9, Me.Column41})
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_Erg_DataGrid_Erm.DefaultCellStyle = DataGridViewCellStyle19
        Me.Prob_Erg_DataGrid_Erm.Location = New System.Drawing.Point(6, 22)
        Me.Prob_Erg_DataGrid_Erm.Name = "Prob_Erg_DataGrid_Erm"
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_Erm.RowHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.Prob_Erg_DataGrid_Erm.RowHeadersVisible = False
        Me.Prob_Erg_DataGrid_Erm.Size = New System.Drawing.Size(384, 98)
        Me.Prob_Erg_DataGrid_Erm.TabIndex = 6
        '
        'DataGridViewTextBoxColumn93
        '
        Me.DataGridViewTextBoxColumn93.Frozen = True
        Me.DataGridViewTextBoxColumn93.HeaderText = "S.-Nr."
        Me.DataGridViewTextBoxColumn93.Name = "DataGridViewTextBoxColumn93"
        Me.DataGridViewTextBoxColumn93.ReadOnly = True
        Me.DataGridViewTextBoxColumn93.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn93.Width = 50
        '
        'DataGridViewTextBoxColumn94
        '
        Me.DataGridViewTextBoxColumn94.Frozen = True
        Me.DataGridViewTextBoxColumn94.HeaderText = "Mat.-Zuord."
        Me.DataGridViewTextBoxColumn94.Name = "DataGridViewTextBoxColumn94"
        Me.DataGridViewTextBoxColumn94.ReadOnly = True
        Me.DataGridViewTextBoxColumn94.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn94.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn95
        '
        Me.DataGridViewTextBoxColumn95.Frozen = True
        Me.DataGridViewTextBoxColumn95.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn95.Name = "DataGridViewTextBoxColumn95"
        Me.DataGridViewTextBoxColumn95.ReadOnly = True
        Me.DataGridViewTextBoxColumn95.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn95.Width = 65
        '
        'DataGridViewComboBoxColumn9
        '
        Me.DataGridViewComboBoxColumn9.Frozen = True
        Me.DataGridViewComboBoxColumn9.HeaderText = "Klasse"
        Me.DataGridViewComboBoxColumn9.Name = "DataGridViewComboBoxColumn9"
        Me.DataGridViewComboBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn9.Width = 50
        '
        'Column41
        '
        DataGridViewCellStyle21.Format = "N4"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.Column41.DefaultCellStyle = DataGridViewCellStyle21
        Me.Column41.Frozen = True
        Me.Column41.HeaderText = "Kl.-Wahr."
        Me.Column41.Name = "Column41"
        Me.Column41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column41.Width = 80
        '
        'Prob_GroupBoxAusDSDicke
        '
        Me.Prob_GroupBoxAusDSDicke.Controls.Add(Me.Prob_Erg_DataGrid_SDicke)
        Me.Prob_GroupBoxAusDSDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBoxAusDSDicke.Location = New System.Drawing.Point(6, 414)
        Me.Prob_GroupBoxAusDSDicke.Name = "Prob_GroupBoxAusDSDicke"
        Me.Prob_GroupBoxAusDSDicke.Size = New System.Drawing.Size(396, 143)
        Me.Prob_GroupBoxAusDSDicke.TabIndex = 5
        Me.Prob_GroupBoxAusDSDicke.TabStop = False
        Me.Prob_GroupBoxAusDSDicke.Text = "Auswahl Diskretisierung der Schichtdicken"
        '
        'Prob_Erg_DataGrid_SDicke
        '
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToAddRows = False
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToDeleteRows = False
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToResizeColumns = False
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToResizeRows = False
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_Erg_DataGrid_SDicke.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.Prob_Erg_DataGrid_SDicke.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_Erg_DataGrid_SDicke.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_SDicke.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.Prob_Erg_DataGrid_SDicke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_Erg_DataGrid_SDicke.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn97, Me.Column39, Me.Column42})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_Erg_DataGrid_SDicke.DefaultCellStyle = DataGridViewCellStyle24
        Me.Prob_Erg_DataGrid_SDicke.Location = New System.Drawing.Point(6, 22)
        Me.Prob_Erg_DataGrid_SDicke.Name = "Prob_Erg_DataGrid_SDicke"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_SDicke.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.Prob_Erg_DataGrid_SDicke.RowHeadersVisible = False
        Me.Prob_Erg_DataGrid_SDicke.Size = New System.Drawing.Size(361, 103)
        Me.Prob_Erg_DataGrid_SDicke.TabIndex = 7
        '
        'DataGridViewTextBoxColumn97
        '
        Me.DataGridViewTextBoxColumn97.Frozen = True
        Me.DataGridViewTextBoxColumn97.HeaderText = "Schicht.-Bez."
        Me.DataGridViewTextBoxColumn97.Name = "DataGridViewTextBoxColumn97"
        Me.DataGridViewTextBoxColumn97.ReadOnly = True
        Me.DataGridViewTextBoxColumn97.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn97.Width = 120
        '
        'Column39
        '
        Me.Column39.HeaderText = "Klasse"
        Me.Column39.Name = "Column39"
        '
        'Column42
        '
        DataGridViewCellStyle26.Format = "N4"
        DataGridViewCellStyle26.NullValue = Nothing
        Me.Column42.DefaultCellStyle = DataGridViewCellStyle26
        Me.Column42.HeaderText = "Kl.-Wahr."
        Me.Column42.Name = "Column42"
        Me.Column42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Prob_GroupBox_AusDSteif
        '
        Me.Prob_GroupBox_AusDSteif.Controls.Add(Me.Prob_Erg_DataGrid_MasterE)
        Me.Prob_GroupBox_AusDSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_AusDSteif.Location = New System.Drawing.Point(6, 21)
        Me.Prob_GroupBox_AusDSteif.Name = "Prob_GroupBox_AusDSteif"
        Me.Prob_GroupBox_AusDSteif.Size = New System.Drawing.Size(396, 249)
        Me.Prob_GroupBox_AusDSteif.TabIndex = 4
        Me.Prob_GroupBox_AusDSteif.TabStop = False
        Me.Prob_GroupBox_AusDSteif.Text = "Auswahl Diskretisierung der Steifigkeiten"
        '
        'Prob_Erg_DataGrid_MasterE
        '
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToAddRows = False
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToDeleteRows = False
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToResizeColumns = False
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToResizeRows = False
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_Erg_DataGrid_MasterE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle27
        Me.Prob_Erg_DataGrid_MasterE.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_Erg_DataGrid_MasterE.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_MasterE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle28
        Me.Prob_Erg_DataGrid_MasterE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_Erg_DataGrid_MasterE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn90, Me.DataGridViewTextBoxColumn91, Me.DataGridViewTextBoxColumn92, Me.DataGridViewButtonColumn4, Me.Column40})
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_Erg_DataGrid_MasterE.DefaultCellStyle = DataGridViewCellStyle29
        Me.Prob_Erg_DataGrid_MasterE.Location = New System.Drawing.Point(6, 22)
        Me.Prob_Erg_DataGrid_MasterE.Name = "Prob_Erg_DataGrid_MasterE"
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_MasterE.RowHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.Prob_Erg_DataGrid_MasterE.RowHeadersVisible = False
        Me.Prob_Erg_DataGrid_MasterE.Size = New System.Drawing.Size(384, 221)
        Me.Prob_Erg_DataGrid_MasterE.TabIndex = 6
        '
        'DataGridViewTextBoxColumn90
        '
        Me.DataGridViewTextBoxColumn90.Frozen = True
        Me.DataGridViewTextBoxColumn90.HeaderText = "S.-Nr."
        Me.DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
        Me.DataGridViewTextBoxColumn90.ReadOnly = True
        Me.DataGridViewTextBoxColumn90.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn90.Width = 50
        '
        'DataGridViewTextBoxColumn91
        '
        Me.DataGridViewTextBoxColumn91.Frozen = True
        Me.DataGridViewTextBoxColumn91.HeaderText = "Mat.-Zuord."
        Me.DataGridViewTextBoxColumn91.Name = "DataGridViewTextBoxColumn91"
        Me.DataGridViewTextBoxColumn91.ReadOnly = True
        Me.DataGridViewTextBoxColumn91.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn91.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn92
        '
        Me.DataGridViewTextBoxColumn92.Frozen = True
        Me.DataGridViewTextBoxColumn92.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn92.Name = "DataGridViewTextBoxColumn92"
        Me.DataGridViewTextBoxColumn92.ReadOnly = True
        Me.DataGridViewTextBoxColumn92.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn92.Width = 65
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.HeaderText = "Klasse"
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn4.Width = 50
        '
        'Column40
        '
        DataGridViewCellStyle31.Format = "N4"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.Column40.DefaultCellStyle = DataGridViewCellStyle31
        Me.Column40.HeaderText = "Kl.-Wahr."
        Me.Column40.Name = "Column40"
        Me.Column40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column40.Width = 80
        '
        'Panel_7_Nutzungsdauer
        '
        Me.Panel_7_Nutzungsdauer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_7_Nutzungsdauer.Controls.Add(Me.GroupBox_maxAusfW)
        Me.Panel_7_Nutzungsdauer.Controls.Add(Me.GroupBox_ND)
        Me.Panel_7_Nutzungsdauer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_7_Nutzungsdauer.Location = New System.Drawing.Point(0, 0)
        Me.Panel_7_Nutzungsdauer.Name = "Panel_7_Nutzungsdauer"
        Me.Panel_7_Nutzungsdauer.Size = New System.Drawing.Size(995, 533)
        Me.Panel_7_Nutzungsdauer.TabIndex = 9
        '
        'GroupBox_maxAusfW
        '
        Me.GroupBox_maxAusfW.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_maxAusfW.Controls.Add(Me.NumUpDown_AusfW)
        Me.GroupBox_maxAusfW.Controls.Add(Me.TextBox2)
        Me.GroupBox_maxAusfW.Controls.Add(Me.Prob_Label_maxAusWE)
        Me.GroupBox_maxAusfW.Controls.Add(Me.Label_maxAusfW)
        Me.GroupBox_maxAusfW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_maxAusfW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_maxAusfW.Location = New System.Drawing.Point(6, 88)
        Me.GroupBox_maxAusfW.Name = "GroupBox_maxAusfW"
        Me.GroupBox_maxAusfW.Size = New System.Drawing.Size(320, 61)
        Me.GroupBox_maxAusfW.TabIndex = 17
        Me.GroupBox_maxAusfW.TabStop = False
        Me.GroupBox_maxAusfW.Text = "max. zul. Ausfallwahrscheinlichkeit"
        '
        'NumUpDown_AusfW
        '
        Me.NumUpDown_AusfW.Location = New System.Drawing.Point(153, 22)
        Me.NumUpDown_AusfW.Name = "NumUpDown_AusfW"
        Me.NumUpDown_AusfW.Size = New System.Drawing.Size(72, 23)
        Me.NumUpDown_AusfW.TabIndex = 18
        Me.NumUpDown_AusfW.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'TextBox2
        '
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(504, 22)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(124, 23)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = "30"
        '
        'Prob_Label_maxAusWE
        '
        Me.Prob_Label_maxAusWE.AutoSize = True
        Me.Prob_Label_maxAusWE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_maxAusWE.Location = New System.Drawing.Point(231, 24)
        Me.Prob_Label_maxAusWE.Name = "Prob_Label_maxAusWE"
        Me.Prob_Label_maxAusWE.Size = New System.Drawing.Size(30, 16)
        Me.Prob_Label_maxAusWE.TabIndex = 7
        Me.Prob_Label_maxAusWE.Text = "[%]"
        '
        'Label_maxAusfW
        '
        Me.Label_maxAusfW.AutoSize = True
        Me.Label_maxAusfW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_maxAusfW.Location = New System.Drawing.Point(27, 25)
        Me.Label_maxAusfW.Name = "Label_maxAusfW"
        Me.Label_maxAusfW.Size = New System.Drawing.Size(114, 16)
        Me.Label_maxAusfW.TabIndex = 5
        Me.Label_maxAusfW.Text = "max. Ausf.-Wahr.:"
        '
        'GroupBox_ND
        '
        Me.GroupBox_ND.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_ND.Controls.Add(Me.TextBox1)
        Me.GroupBox_ND.Controls.Add(Me.Label_ND_Jahre)
        Me.GroupBox_ND.Controls.Add(Me.TextBox_ND)
        Me.GroupBox_ND.Controls.Add(Me.Label317)
        Me.GroupBox_ND.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ND.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox_ND.Name = "GroupBox_ND"
        Me.GroupBox_ND.Size = New System.Drawing.Size(320, 61)
        Me.GroupBox_ND.TabIndex = 16
        Me.GroupBox_ND.TabStop = False
        Me.GroupBox_ND.Text = "rechnerische Nutzungsdauer"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(504, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(124, 23)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "30"
        '
        'Label_ND_Jahre
        '
        Me.Label_ND_Jahre.AutoSize = True
        Me.Label_ND_Jahre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ND_Jahre.Location = New System.Drawing.Point(231, 25)
        Me.Label_ND_Jahre.Name = "Label_ND_Jahre"
        Me.Label_ND_Jahre.Size = New System.Drawing.Size(49, 16)
        Me.Label_ND_Jahre.TabIndex = 7
        Me.Label_ND_Jahre.Text = "[Jahre]"
        '
        'TextBox_ND
        '
        Me.TextBox_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ND.Location = New System.Drawing.Point(153, 22)
        Me.TextBox_ND.Name = "TextBox_ND"
        Me.TextBox_ND.Size = New System.Drawing.Size(72, 23)
        Me.TextBox_ND.TabIndex = 6
        Me.TextBox_ND.Text = "30"
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.Location = New System.Drawing.Point(27, 25)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(25, 16)
        Me.Label317.TabIndex = 5
        Me.Label317.Text = "N :"
        '
        'Panel_4_NP
        '
        Me.Panel_4_NP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_4_NP.Controls.Add(Me.CheckBox_NP_Sub_ADS_ABS)
        Me.Panel_4_NP.Controls.Add(Me.Label_NP_Sub_ADS_ABS)
        Me.Panel_4_NP.Controls.Add(Me.DataGrid_NP)
        Me.Panel_4_NP.Controls.Add(Me.Button_NP_bearbeiten)
        Me.Panel_4_NP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_4_NP.Location = New System.Drawing.Point(0, 0)
        Me.Panel_4_NP.Name = "Panel_4_NP"
        Me.Panel_4_NP.Size = New System.Drawing.Size(995, 533)
        Me.Panel_4_NP.TabIndex = 129
        '
        'CheckBox_NP_Sub_ADS_ABS
        '
        Me.CheckBox_NP_Sub_ADS_ABS.AutoSize = True
        Me.CheckBox_NP_Sub_ADS_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_NP_Sub_ADS_ABS.Location = New System.Drawing.Point(296, 30)
        Me.CheckBox_NP_Sub_ADS_ABS.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBox_NP_Sub_ADS_ABS.Name = "CheckBox_NP_Sub_ADS_ABS"
        Me.CheckBox_NP_Sub_ADS_ABS.Size = New System.Drawing.Size(181, 20)
        Me.CheckBox_NP_Sub_ADS_ABS.TabIndex = 18
        Me.CheckBox_NP_Sub_ADS_ABS.Text = "Subschichten für ADS+ABS"
        Me.CheckBox_NP_Sub_ADS_ABS.UseVisualStyleBackColor = True
        '
        'Label_NP_Sub_ADS_ABS
        '
        Me.Label_NP_Sub_ADS_ABS.AutoSize = True
        Me.Label_NP_Sub_ADS_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_NP_Sub_ADS_ABS.Location = New System.Drawing.Point(293, 12)
        Me.Label_NP_Sub_ADS_ABS.Name = "Label_NP_Sub_ADS_ABS"
        Me.Label_NP_Sub_ADS_ABS.Size = New System.Drawing.Size(218, 16)
        Me.Label_NP_Sub_ADS_ABS.TabIndex = 17
        Me.Label_NP_Sub_ADS_ABS.Text = "Option für Auswahl Nachweispunkte:"
        '
        'DataGrid_NP
        '
        Me.DataGrid_NP.AllowUserToAddRows = False
        Me.DataGrid_NP.AllowUserToDeleteRows = False
        Me.DataGrid_NP.AllowUserToResizeColumns = False
        Me.DataGrid_NP.AllowUserToResizeRows = False
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid_NP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle32
        Me.DataGrid_NP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_NP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_NP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.DataGrid_NP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_NP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.DataGridViewComboBoxColumn3, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewComboBoxColumn4, Me.Column1, Me.Column2, Me.DataGridViewTextBoxColumn9, Me.Column5})
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_NP.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGrid_NP.Location = New System.Drawing.Point(9, 58)
        Me.DataGrid_NP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGrid_NP.Name = "DataGrid_NP"
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_NP.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.DataGrid_NP.RowHeadersVisible = False
        Me.DataGrid_NP.ShowEditingIcon = False
        Me.DataGrid_NP.Size = New System.Drawing.Size(755, 438)
        Me.DataGrid_NP.TabIndex = 7
        '
        'Column4
        '
        Me.Column4.HeaderText = "NP-Nr."
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 50
        '
        'DataGridViewComboBoxColumn3
        '
        Me.DataGridViewComboBoxColumn3.HeaderText = "Schicht.-Nr."
        Me.DataGridViewComboBoxColumn3.MaxDropDownItems = 100
        Me.DataGridViewComboBoxColumn3.Name = "DataGridViewComboBoxColumn3"
        Me.DataGridViewComboBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn3.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Mat.-Zuord."
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn7.Width = 140
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn8.Width = 70
        '
        'DataGridViewComboBoxColumn4
        '
        Me.DataGridViewComboBoxColumn4.HeaderText = "Ber.-Schicht"
        Me.DataGridViewComboBoxColumn4.Name = "DataGridViewComboBoxColumn4"
        Me.DataGridViewComboBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewComboBoxColumn4.Width = 90
        '
        'Column1
        '
        Me.Column1.HeaderText = "x-Koord."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "y-Koord."
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 60
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "z-Koord."
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "Nachweis"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Button_NP_bearbeiten
        '
        Me.Button_NP_bearbeiten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_NP_bearbeiten.Location = New System.Drawing.Point(9, 21)
        Me.Button_NP_bearbeiten.Name = "Button_NP_bearbeiten"
        Me.Button_NP_bearbeiten.Size = New System.Drawing.Size(195, 31)
        Me.Button_NP_bearbeiten.TabIndex = 8
        Me.Button_NP_bearbeiten.Text = "Nachweispunkte bearbeiten"
        Me.Button_NP_bearbeiten.UseVisualStyleBackColor = True
        '
        'Panel_8_Anpassungsfaktoren
        '
        Me.Panel_8_Anpassungsfaktoren.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_8_Anpassungsfaktoren.Controls.Add(Me.GroupBox_RDO_Q_Beanspr)
        Me.Panel_8_Anpassungsfaktoren.Controls.Add(Me.GroupBox_ParaRDO_A)
        Me.Panel_8_Anpassungsfaktoren.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_8_Anpassungsfaktoren.Location = New System.Drawing.Point(0, 0)
        Me.Panel_8_Anpassungsfaktoren.Name = "Panel_8_Anpassungsfaktoren"
        Me.Panel_8_Anpassungsfaktoren.Size = New System.Drawing.Size(995, 533)
        Me.Panel_8_Anpassungsfaktoren.TabIndex = 123
        '
        'GroupBox_RDO_Q_Beanspr
        '
        Me.GroupBox_RDO_Q_Beanspr.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_RDO_Q_Beanspr.Controls.Add(Me.RDO_Q_ComboBox_Beanspr)
        Me.GroupBox_RDO_Q_Beanspr.Controls.Add(Me.Label17)
        Me.GroupBox_RDO_Q_Beanspr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_RDO_Q_Beanspr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_RDO_Q_Beanspr.Location = New System.Drawing.Point(6, 316)
        Me.GroupBox_RDO_Q_Beanspr.Name = "GroupBox_RDO_Q_Beanspr"
        Me.GroupBox_RDO_Q_Beanspr.Size = New System.Drawing.Size(681, 70)
        Me.GroupBox_RDO_Q_Beanspr.TabIndex = 17
        Me.GroupBox_RDO_Q_Beanspr.TabStop = False
        Me.GroupBox_RDO_Q_Beanspr.Text = "maßgebende Beanspruchung"
        Me.GroupBox_RDO_Q_Beanspr.Visible = False
        '
        'RDO_Q_ComboBox_Beanspr
        '
        Me.RDO_Q_ComboBox_Beanspr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RDO_Q_ComboBox_Beanspr.FormattingEnabled = True
    End Sub

End Class
