Imports System.Windows.Forms.DataVisualization.Charting
Partial Class F_RDO_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea10 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend10 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series10 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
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
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_KAufbau.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGrid_KAufbau.Location = New System.Drawing.Point(9, 123)
        Me.DataGrid_KAufbau.Name = "DataGrid_KAufbau"
        Me.DataGrid_KAufbau.ReadOnly = True
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_KAufbau.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.DataGrid_KAufbau.RowHeadersVisible = False
        Me.DataGrid_KAufbau.Size = New System.Drawing.Size(418, 407)
        Me.DataGrid_KAufbau.TabIndex = 5
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Schicht.-Nr."
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewComboBoxColumn2.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn2.MinimumWidth = 140
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.ReadOnly = True
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn2.Width = 140
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 70
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn14.HeaderText = "Dicke [mm]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TextBox_Dicke_OBB
        '
        Me.TextBox_Dicke_OBB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Dicke_OBB.Location = New System.Drawing.Point(259, 24)
        Me.TextBox_Dicke_OBB.Name = "TextBox_Dicke_OBB"
        Me.TextBox_Dicke_OBB.Size = New System.Drawing.Size(40, 23)
        Me.TextBox_Dicke_OBB.TabIndex = 10
        Me.TextBox_Dicke_OBB.Text = "80"
        Me.TextBox_Dicke_OBB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Dicke_OBB
        '
        Me.Label_Dicke_OBB.AutoSize = True
        Me.Label_Dicke_OBB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Dicke_OBB.Location = New System.Drawing.Point(6, 27)
        Me.Label_Dicke_OBB.Name = "Label_Dicke_OBB"
        Me.Label_Dicke_OBB.Size = New System.Drawing.Size(247, 16)
        Me.Label_Dicke_OBB.TabIndex = 9
        Me.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
        '
        'Panel_ProbErg
        '
        Me.Panel_ProbErg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_ProbErg.Controls.Add(Me.Prob_GroupBox_ErgProb)
        Me.Panel_ProbErg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ProbErg.Location = New System.Drawing.Point(0, 0)
        Me.Panel_ProbErg.Name = "Panel_ProbErg"
        Me.Panel_ProbErg.Size = New System.Drawing.Size(834, 572)
        Me.Panel_ProbErg.TabIndex = 8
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
        ChartArea10.AxisX.Title = "Nutzungszeitraum [Jahre]"
        ChartArea10.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea10.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea10.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea10.Name = "ChartArea1"
        Me.Prob_Chart_Erg.ChartAreas.Add(ChartArea10)
        Legend10.DockedToChartArea = "ChartArea1"
        Legend10.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend10.IsTextAutoFit = False
        Legend10.Name = "Legend1"
        Legend10.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Chart_Erg.Legends.Add(Legend10)
        Me.Prob_Chart_Erg.Location = New System.Drawing.Point(380, 50)
        Me.Prob_Chart_Erg.Name = "Prob_Chart_Erg"
        Series10.BorderWidth = 2
        Series10.ChartArea = "ChartArea1"
        Series10.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series10.Color = System.Drawing.Color.Blue
        Series10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series10.Legend = "Legend1"
        Series10.Name = "Ermüdungsstatus"
        Me.Prob_Chart_Erg.Series.Add(Series10)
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
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_Erg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle20
        Me.Prob_DataGrid_Erg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_DataGrid_Erg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn87, Me.DataGridViewTextBoxColumn88})
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_DataGrid_Erg.DefaultCellStyle = DataGridViewCellStyle21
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
        'Panel_3_NP
        '
        Me.Panel_3_NP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_3_NP.Controls.Add(Me.CheckBox_NP_Sub_ADS_ABS)
        Me.Panel_3_NP.Controls.Add(Me.Label_NP_Sub_ADS_ABS)
        Me.Panel_3_NP.Controls.Add(Me.DataGrid_NP)
        Me.Panel_3_NP.Controls.Add(Me.Button_NP_bearbeiten)
        Me.Panel_3_NP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_3_NP.Location = New System.Drawing.Point(0, 0)
        Me.Panel_3_NP.Name = "Panel_3_NP"
        Me.Panel_3_NP.Size = New System.Drawing.Size(834, 572)
        Me.Panel_3_NP.TabIndex = 7
        '
        'CheckBox_NP_Sub_ADS_ABS
        '
        Me.CheckBox_NP_Sub_ADS_ABS.AutoSize = True
        Me.CheckBox_NP_Sub_ADS_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_NP_Sub_ADS_ABS.Location = New System.Drawing.Point(265, 32)
        Me.CheckBox_NP_Sub_ADS_ABS.Margin = New System.Windows.Forms.Padding(1)
        Me.CheckBox_NP_Sub_ADS_ABS.Name = "CheckBox_NP_Sub_ADS_ABS"
        Me.CheckBox_NP_Sub_ADS_ABS.Size = New System.Drawing.Size(181, 20)
        Me.CheckBox_NP_Sub_ADS_ABS.TabIndex = 16
        Me.CheckBox_NP_Sub_ADS_ABS.Text = "Subschichten für ADS+ABS"
        Me.CheckBox_NP_Sub_ADS_ABS.UseVisualStyleBackColor = True
        '
        'Label_NP_Sub_ADS_ABS
        '
        Me.Label_NP_Sub_ADS_ABS.AutoSize = True
        Me.Label_NP_Sub_ADS_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_NP_Sub_ADS_ABS.Location = New System.Drawing.Point(262, 14)
        Me.Label_NP_Sub_ADS_ABS.Name = "Label_NP_Sub_ADS_ABS"
        Me.Label_NP_Sub_ADS_ABS.Size = New System.Drawing.Size(218, 16)
        Me.Label_NP_Sub_ADS_ABS.TabIndex = 15
        Me.Label_NP_Sub_ADS_ABS.Text = "Option für Auswahl Nachweispunkte:"
        '
        'DataGrid_NP
        '
        Me.DataGrid_NP.AllowUserToAddRows = False
        Me.DataGrid_NP.AllowUserToDeleteRows = False
        Me.DataGrid_NP.AllowUserToResizeColumns = False
        Me.DataGrid_NP.AllowUserToResizeRows = False
        DataGridViewCellStyle22.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid_NP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle22
        Me.DataGrid_NP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_NP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_NP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle23
        Me.DataGrid_NP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_NP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.DataGridViewComboBoxColumn3, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewComboBoxColumn4, Me.Column1, Me.Column2, Me.DataGridViewTextBoxColumn9, Me.Column5})
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_NP.DefaultCellStyle = DataGridViewCellStyle24
        Me.DataGrid_NP.Location = New System.Drawing.Point(9, 58)
        Me.DataGrid_NP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.DataGrid_NP.Name = "DataGrid_NP"
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_NP.RowHeadersDefaultCellStyle = DataGridViewCellStyle25
        Me.DataGrid_NP.RowHeadersVisible = False
        Me.DataGrid_NP.ShowEditingIcon = False
        Me.DataGrid_NP.Size = New System.Drawing.Size(755, 501)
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
        'Panel_2_BerModell
        '
        Me.Panel_2_BerModell.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_2_BerModell.Controls.Add(Me.DataGrid_Subschichten)
        Me.Panel_2_BerModell.Controls.Add(Me.Button_SubBearbeiten)
        Me.Panel_2_BerModell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_2_BerModell.Location = New System.Drawing.Point(0, 0)
        Me.Panel_2_BerModell.Name = "Panel_2_BerModell"
        Me.Panel_2_BerModell.Size = New System.Drawing.Size(834, 572)
        Me.Panel_2_BerModell.TabIndex = 16
        '
        'DataGrid_Subschichten
        '
        Me.DataGrid_Subschichten.AllowDrop = True
        Me.DataGrid_Subschichten.AllowUserToAddRows = False
        Me.DataGrid_Subschichten.AllowUserToDeleteRows = False
        Me.DataGrid_Subschichten.AllowUserToResizeColumns = False
        Me.DataGrid_Subschichten.AllowUserToResizeRows = False
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid_Subschichten.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle26
        Me.DataGrid_Subschichten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_Subschichten.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_Subschichten.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.DataGrid_Subschichten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Subschichten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        DataGridViewCellStyle28.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle28.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle28.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle28.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle28.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle28.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle28.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_Subschichten.DefaultCellStyle = DataGridViewCellStyle28
        Me.DataGrid_Subschichten.Location = New System.Drawing.Point(12, 58)
        Me.DataGrid_Subschichten.Name = "DataGrid_Subschichten"
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle29.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle29.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle29.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle29.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle29.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_Subschichten.RowHeadersDefaultCellStyle = DataGridViewCellStyle29
        Me.DataGrid_Subschichten.RowHeadersVisible = False
        Me.DataGrid_Subschichten.Size = New System.Drawing.Size(712, 507)
        Me.DataGrid_Subschichten.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Schicht.-Nr."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn1.Width = 140
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn3.HeaderText = "Dicke [mm]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "S Dicke [mm]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Verb.-Faktor"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Querdehnz."
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'Button_SubBearbeiten
        '
        Me.Button_SubBearbeiten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_SubBearbeiten.Location = New System.Drawing.Point(9, 21)
        Me.Button_SubBearbeiten.Name = "Button_SubBearbeiten"
        Me.Button_SubBearbeiten.Size = New System.Drawing.Size(195, 31)
        Me.Button_SubBearbeiten.TabIndex = 6
        Me.Button_SubBearbeiten.Text = "Berechnungsmodell bearbeiten"
        Me.Button_SubBearbeiten.UseVisualStyleBackColor = True
        '
        'Panel_6_Spurrinne
        '
        Me.Panel_6_Spurrinne.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_6_Spurrinne.Controls.Add(Me.RDO_Button_SpG_Ber)
        Me.Panel_6_Spurrinne.Controls.Add(Me.Label65)
        Me.Panel_6_Spurrinne.Controls.Add(Me.Label53)
        Me.Panel_6_Spurrinne.Controls.Add(Me.DIM_txt_SpG_AL)
        Me.Panel_6_Spurrinne.Controls.Add(Me.Label_RDO_SR_AL)
        Me.Panel_6_Spurrinne.Controls.Add(Me.Label_RDO_SR_TVerlauf)
        Me.Panel_6_Spurrinne.Controls.Add(Me.RDO_Combo_SpG_TOF)
        Me.Panel_6_Spurrinne.Controls.Add(Me.Label_RDO_SR_TOF)
        Me.Panel_6_Spurrinne.Controls.Add(Me.RDO_Combo_SpG_TV)
        Me.Panel_6_Spurrinne.Controls.Add(Me.RDO_DataGrid_SpG)
        Me.Panel_6_Spurrinne.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_6_Spurrinne.Location = New System.Drawing.Point(0, 0)
        Me.Panel_6_Spurrinne.Name = "Panel_6_Spurrinne"
        Me.Panel_6_Spurrinne.Size = New System.Drawing.Size(834, 572)
        Me.Panel_6_Spurrinne.TabIndex = 9
        '
        'RDO_Button_SpG_Ber
        '
        Me.RDO_Button_SpG_Ber.Enabled = False
        Me.RDO_Button_SpG_Ber.Location = New System.Drawing.Point(642, 32)
        Me.RDO_Button_SpG_Ber.Name = "RDO_Button_SpG_Ber"
        Me.RDO_Button_SpG_Ber.Size = New System.Drawing.Size(143, 31)
        Me.RDO_Button_SpG_Ber.TabIndex = 51
        Me.RDO_Button_SpG_Ber.Text = "Berechnung starten"
        Me.RDO_Button_SpG_Ber.UseVisualStyleBackColor = True
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(279, 54)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(32, 16)
        Me.Label65.TabIndex = 64
        Me.Label65.Text = "[°C]"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label53.Location = New System.Drawing.Point(523, 25)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(22, 16)
        Me.Label53.TabIndex = 63
        Me.Label53.Text = "[t]"
        '
        'DIM_txt_SpG_AL
        '
        Me.DIM_txt_SpG_AL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DIM_txt_SpG_AL.Location = New System.Drawing.Point(411, 22)
        Me.DIM_txt_SpG_AL.Name = "DIM_txt_SpG_AL"
        Me.DIM_txt_SpG_AL.ReadOnly = True
        Me.DIM_txt_SpG_AL.Size = New System.Drawing.Size(106, 23)
        Me.DIM_txt_SpG_AL.TabIndex = 62
        Me.DIM_txt_SpG_AL.Text = "11,5"
        '
        'Label_RDO_SR_AL
        '
        Me.Label_RDO_SR_AL.AutoSize = True
        Me.Label_RDO_SR_AL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RDO_SR_AL.Location = New System.Drawing.Point(340, 25)
        Me.Label_RDO_SR_AL.Name = "Label_RDO_SR_AL"
        Me.Label_RDO_SR_AL.Size = New System.Drawing.Size(64, 16)
        Me.Label_RDO_SR_AL.TabIndex = 61
        Me.Label_RDO_SR_AL.Text = "Achslast :"
        '
        'Label_RDO_SR_TVerlauf
        '
        Me.Label_RDO_SR_TVerlauf.AutoSize = True
        Me.Label_RDO_SR_TVerlauf.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RDO_SR_TVerlauf.Location = New System.Drawing.Point(9, 24)
        Me.Label_RDO_SR_TVerlauf.Name = "Label_RDO_SR_TVerlauf"
        Me.Label_RDO_SR_TVerlauf.Size = New System.Drawing.Size(100, 16)
        Me.Label_RDO_SR_TVerlauf.TabIndex = 60
        Me.Label_RDO_SR_TVerlauf.Text = "Temp.-Verlauf :"
        '
        'RDO_Combo_SpG_TOF
        '
        Me.RDO_Combo_SpG_TOF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RDO_Combo_SpG_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Combo_SpG_TOF.FormattingEnabled = True
        Me.RDO_Combo_SpG_TOF.Location = New System.Drawing.Point(115, 50)
        Me.RDO_Combo_SpG_TOF.Name = "RDO_Combo_SpG_TOF"
        Me.RDO_Combo_SpG_TOF.Size = New System.Drawing.Size(158, 24)
        Me.RDO_Combo_SpG_TOF.TabIndex = 58
        '
        'Label_RDO_SR_TOF
        '
        Me.Label_RDO_SR_TOF.AutoSize = True
        Me.Label_RDO_SR_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RDO_SR_TOF.Location = New System.Drawing.Point(9, 53)
        Me.Label_RDO_SR_TOF.Name = "Label_RDO_SR_TOF"
        Me.Label_RDO_SR_TOF.Size = New System.Drawing.Size(61, 16)
        Me.Label_RDO_SR_TOF.TabIndex = 57
        Me.Label_RDO_SR_TOF.Text = "für TOF :"
        '
        'RDO_Combo_SpG_TV
        '
        Me.RDO_Combo_SpG_TV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RDO_Combo_SpG_TV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Combo_SpG_TV.FormattingEnabled = True
        Me.RDO_Combo_SpG_TV.Location = New System.Drawing.Point(115, 21)
        Me.RDO_Combo_SpG_TV.Name = "RDO_Combo_SpG_TV"
        Me.RDO_Combo_SpG_TV.Size = New System.Drawing.Size(158, 24)
        Me.RDO_Combo_SpG_TV.TabIndex = 56
        '
        'RDO_DataGrid_SpG
        '
        Me.RDO_DataGrid_SpG.AllowDrop = True
        Me.RDO_DataGrid_SpG.AllowUserToAddRows = False
        Me.RDO_DataGrid_SpG.AllowUserToDeleteRows = False
        Me.RDO_DataGrid_SpG.AllowUserToResizeColumns = False
        Me.RDO_DataGrid_SpG.AllowUserToResizeRows = False
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.RDO_DataGrid_SpG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle30
        Me.RDO_DataGrid_SpG.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RDO_DataGrid_SpG.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle31.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle31.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle31.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle31.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle31.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle31.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RDO_DataGrid_SpG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle31
        Me.RDO_DataGrid_SpG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RDO_DataGrid_SpG.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn59, Me.DataGridViewTextBoxColumn60, Me.DataGridViewTextBoxColumn61, Me.DataGridViewTextBoxColumn63, Me.DataGridViewTextBoxColumn64, Me.Column44, Me.Column45, Me.Column46})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.RDO_DataGrid_SpG.DefaultCellStyle = DataGridViewCellStyle32
        Me.RDO_DataGrid_SpG.Location = New System.Drawing.Point(9, 97)
        Me.RDO_DataGrid_SpG.Name = "RDO_DataGrid_SpG"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.RDO_DataGrid_SpG.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.RDO_DataGrid_SpG.RowHeadersVisible = False
        Me.RDO_DataGrid_SpG.Size = New System.Drawing.Size(820, 468)
        Me.RDO_DataGrid_SpG.TabIndex = 44
        '
        'DataGridViewTextBoxColumn59
        '
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn59.DefaultCellStyle = DataGridViewCellStyle34
        Me.DataGridViewTextBoxColumn59.HeaderText = "S.-Nr."
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.ReadOnly = True
        Me.DataGridViewTextBoxColumn59.Width = 70
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.HeaderText = "Mat.-Zuord."
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn60.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn60.Width = 140
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.ReadOnly = True
        Me.DataGridViewTextBoxColumn61.Width = 70
        '
        'DataGridViewTextBoxColumn63
        '
        Me.DataGridViewTextBoxColumn63.HeaderText = "T [°C]"
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.Width = 60
        '
        'DataGridViewTextBoxColumn64
        '
        Me.DataGridViewTextBoxColumn64.HeaderText = "E-Modul [N/mm²]"
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.Width = 120
        '
        'Column44
        '
        Me.Column44.HeaderText = "Sig_1 [N/mm²]"
        Me.Column44.Name = "Column44"
        Me.Column44.Width = 105
        '
        'Column45
        '
        Me.Column45.HeaderText = "Sig_2 [N/mm²]"
        Me.Column45.Name = "Column45"
        Me.Column45.Width = 105
        '
        'Column46
        '
        Me.Column46.HeaderText = "Sig_Dev [N/mm²]"
        Me.Column46.Name = "Column46"
        Me.Column46.Width = 115
        '
        'Panel_RStO_1
        '
        Me.Panel_RStO_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_RStO_1.Controls.Add(Me.RSTO_button_BZahl_anzeigen)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_Label_JdVF)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_JdVF)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_Label_Meth12)
        Me.Panel_RStO_1.Controls.Add(Me.RSTO_button_BZahl_berechnen)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_Label_ND)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_ND)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_Label_zuBKL)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_BKL)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_Label_BZahl)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_BZahl)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_Button_DTV_variabel)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_button_qbm)
        Me.Panel_RStO_1.Controls.Add(Me.Label308)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_qbm)
        Me.Panel_RStO_1.Controls.Add(Me.Label309)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_button_DTVSV)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_button_fz)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_button_f3)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_button_f2)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_button_f1)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_button_fa)
        Me.Panel_RStO_1.Controls.Add(Me.Label296)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_fz)
        Me.Panel_RStO_1.Controls.Add(Me.Label297)
        Me.Panel_RStO_1.Controls.Add(Me.Label298)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_f3)
        Me.Panel_RStO_1.Controls.Add(Me.Label299)
        Me.Panel_RStO_1.Controls.Add(Me.Label300)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_f2)
        Me.Panel_RStO_1.Controls.Add(Me.Label301)
        Me.Panel_RStO_1.Controls.Add(Me.Label302)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_f1)
        Me.Panel_RStO_1.Controls.Add(Me.Label303)
        Me.Panel_RStO_1.Controls.Add(Me.Label304)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_fa)
        Me.Panel_RStO_1.Controls.Add(Me.Label305)
        Me.Panel_RStO_1.Controls.Add(Me.Label306)
        Me.Panel_RStO_1.Controls.Add(Me.RStO_txt_DTVSV)
        Me.Panel_RStO_1.Controls.Add(Me.Label307)
        Me.Panel_RStO_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RStO_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel_RStO_1.Name = "Panel_RStO_1"
        Me.Panel_RStO_1.Size = New System.Drawing.Size(834, 572)
        Me.Panel_RStO_1.TabIndex = 17
        '
        'RSTO_button_BZahl_anzeigen
        '
        Me.RSTO_button_BZahl_anzeigen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSTO_button_BZahl_anzeigen.Location = New System.Drawing.Point(564, 332)
        Me.RSTO_button_BZahl_anzeigen.Name = "RSTO_button_BZahl_anzeigen"
        Me.RSTO_button_BZahl_anzeigen.Size = New System.Drawing.Size(90, 27)
        Me.RSTO_button_BZahl_anzeigen.TabIndex = 77
        Me.RSTO_button_BZahl_anzeigen.Text = "anzeigen"
        Me.RSTO_button_BZahl_anzeigen.UseVisualStyleBackColor = True
        '
        'RStO_Label_JdVF
        '
        Me.RStO_Label_JdVF.AutoSize = True
        Me.RStO_Label_JdVF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_JdVF.Location = New System.Drawing.Point(164, 277)
        Me.RStO_Label_JdVF.Name = "RStO_Label_JdVF"
        Me.RStO_Label_JdVF.Size = New System.Drawing.Size(166, 16)
        Me.RStO_Label_JdVF.TabIndex = 76
        Me.RStO_Label_JdVF.Text = "Jahr der Verkehrsfreigabe :"
        '
        'RStO_txt_JdVF
        '
        Me.RStO_txt_JdVF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_JdVF.Location = New System.Drawing.Point(369, 272)
        Me.RStO_txt_JdVF.Name = "RStO_txt_JdVF"
        Me.RStO_txt_JdVF.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_JdVF.TabIndex = 75
        '
        'RStO_Label_Meth12
        '
        Me.RStO_Label_Meth12.AutoSize = True
        Me.RStO_Label_Meth12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Meth12.Location = New System.Drawing.Point(6, 14)
        Me.RStO_Label_Meth12.Name = "RStO_Label_Meth12"
        Me.RStO_Label_Meth12.Size = New System.Drawing.Size(350, 16)
        Me.RStO_Label_Meth12.TabIndex = 74
        Me.RStO_Label_Meth12.Text = "Bestimmung der dim.-rel. Beanspr. B nach Methode 1"
        '
        'RSTO_button_BZahl_berechnen
        '
        Me.RSTO_button_BZahl_berechnen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSTO_button_BZahl_berechnen.Location = New System.Drawing.Point(468, 332)
        Me.RSTO_button_BZahl_berechnen.Name = "RSTO_button_BZahl_berechnen"
        Me.RSTO_button_BZahl_berechnen.Size = New System.Drawing.Size(90, 27)
        Me.RSTO_button_BZahl_berechnen.TabIndex = 73
        Me.RSTO_button_BZahl_berechnen.Text = "berechnen"
        Me.RSTO_button_BZahl_berechnen.UseVisualStyleBackColor = True
        '
        'RStO_Label_ND
        '
        Me.RStO_Label_ND.AutoSize = True
        Me.RStO_Label_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_ND.Location = New System.Drawing.Point(164, 306)
        Me.RStO_Label_ND.Name = "RStO_Label_ND"
        Me.RStO_Label_ND.Size = New System.Drawing.Size(151, 16)
        Me.RStO_Label_ND.TabIndex = 72
        Me.RStO_Label_ND.Text = "Nutzungsdauer  [Jahre] :"
        '
        'RStO_txt_ND
        '
        Me.RStO_txt_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_ND.Location = New System.Drawing.Point(369, 303)
        Me.RStO_txt_ND.Name = "RStO_txt_ND"
        Me.RStO_txt_ND.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_ND.TabIndex = 71
        Me.RStO_txt_ND.Text = "30"
        '
        'RStO_Label_zuBKL
        '
        Me.RStO_Label_zuBKL.AutoSize = True
        Me.RStO_Label_zuBKL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_zuBKL.Location = New System.Drawing.Point(164, 364)
        Me.RStO_Label_zuBKL.Name = "RStO_Label_zuBKL"
        Me.RStO_Label_zuBKL.Size = New System.Drawing.Size(180, 16)
        Me.RStO_Label_zuBKL.TabIndex = 70
        Me.RStO_Label_zuBKL.Text = "zugehörige Belastungsklasse :"
        '
        'RStO_txt_BKL
        '
        Me.RStO_txt_BKL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_BKL.Location = New System.Drawing.Point(369, 361)
        Me.RStO_txt_BKL.Name = "RStO_txt_BKL"
        Me.RStO_txt_BKL.ReadOnly = True
        Me.RStO_txt_BKL.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_BKL.TabIndex = 69
        '
        'RStO_Label_BZahl
        '
        Me.RStO_Label_BZahl.AutoSize = True
        Me.RStO_Label_BZahl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_BZahl.Location = New System.Drawing.Point(162, 337)
        Me.RStO_Label_BZahl.Name = "RStO_Label_BZahl"
        Me.RStO_Label_BZahl.Size = New System.Drawing.Size(130, 16)
        Me.RStO_Label_BZahl.TabIndex = 68
        Me.RStO_Label_BZahl.Text = "dim.-rel. Beansp. B  :"
        '
        'RStO_txt_BZahl
        '
        Me.RStO_txt_BZahl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_BZahl.Location = New System.Drawing.Point(297, 334)
        Me.RStO_txt_BZahl.Name = "RStO_txt_BZahl"
        Me.RStO_txt_BZahl.ReadOnly = True
        Me.RStO_txt_BZahl.Size = New System.Drawing.Size(162, 23)
        Me.RStO_txt_BZahl.TabIndex = 67
        '
        'RStO_Button_DTV_variabel
        '
        Me.RStO_Button_DTV_variabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_DTV_variabel.Location = New System.Drawing.Point(80, 83)
        Me.RStO_Button_DTV_variabel.Name = "RStO_Button_DTV_variabel"
        Me.RStO_Button_DTV_variabel.Size = New System.Drawing.Size(124, 23)
        Me.RStO_Button_DTV_variabel.TabIndex = 66
        Me.RStO_Button_DTV_variabel.Text = "DTV(SV) variabel"
        Me.RStO_Button_DTV_variabel.UseVisualStyleBackColor = True
        '
        'RStO_button_qbm
        '
        Me.RStO_button_qbm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_button_qbm.Location = New System.Drawing.Point(468, 83)
        Me.RStO_button_qbm.Name = "RStO_button_qbm"
        Me.RStO_button_qbm.Size = New System.Drawing.Size(34, 23)
        Me.RStO_button_qbm.TabIndex = 65
        Me.RStO_button_qbm.Text = "..."
        Me.RStO_button_qbm.UseVisualStyleBackColor = True
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label308.Location = New System.Drawing.Point(289, 94)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New System.Drawing.Size(17, 10)
        Me.Label308.TabIndex = 64
        Me.Label308.Text = "Bm"
        '
        'RStO_txt_qbm
        '
        Me.RStO_txt_qbm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_qbm.Location = New System.Drawing.Point(335, 83)
        Me.RStO_txt_qbm.Name = "RStO_txt_qbm"
        Me.RStO_txt_qbm.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_qbm.TabIndex = 63
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label309.Location = New System.Drawing.Point(279, 86)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New System.Drawing.Size(36, 16)
        Me.Label309.TabIndex = 62
        Me.Label309.Text = "q    :"
        '
        'RStO_button_DTVSV
        '
        Me.RStO_button_DTVSV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_button_DTVSV.Location = New System.Drawing.Point(210, 54)
        Me.RStO_button_DTVSV.Name = "RStO_button_DTVSV"
        Me.RStO_button_DTVSV.Size = New System.Drawing.Size(34, 23)
        Me.RStO_button_DTVSV.TabIndex = 61
        Me.RStO_button_DTVSV.Text = "..."
        Me.RStO_button_DTVSV.UseVisualStyleBackColor = True
        '
        'RStO_button_fz
        '
        Me.RStO_button_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_button_fz.Location = New System.Drawing.Point(468, 199)
        Me.RStO_button_fz.Name = "RStO_button_fz"
        Me.RStO_button_fz.Size = New System.Drawing.Size(34, 23)
        Me.RStO_button_fz.TabIndex = 60
        Me.RStO_button_fz.Text = "..."
        Me.RStO_button_fz.UseVisualStyleBackColor = True
        '
        'RStO_button_f3
        '
        Me.RStO_button_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_button_f3.Location = New System.Drawing.Point(468, 170)
        Me.RStO_button_f3.Name = "RStO_button_f3"
        Me.RStO_button_f3.Size = New System.Drawing.Size(34, 23)
        Me.RStO_button_f3.TabIndex = 59
        Me.RStO_button_f3.Text = "..."
        Me.RStO_button_f3.UseVisualStyleBackColor = True
        '
        'RStO_button_f2
        '
        Me.RStO_button_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_button_f2.Location = New System.Drawing.Point(468, 141)
        Me.RStO_button_f2.Name = "RStO_button_f2"
        Me.RStO_button_f2.Size = New System.Drawing.Size(34, 23)
        Me.RStO_button_f2.TabIndex = 58
        Me.RStO_button_f2.Text = "..."
        Me.RStO_button_f2.UseVisualStyleBackColor = True
        '
        'RStO_button_f1
        '
        Me.RStO_button_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_button_f1.Location = New System.Drawing.Point(468, 110)
        Me.RStO_button_f1.Name = "RStO_button_f1"
        Me.RStO_button_f1.Size = New System.Drawing.Size(34, 23)
        Me.RStO_button_f1.TabIndex = 57
        Me.RStO_button_f1.Text = "..."
        Me.RStO_button_f1.UseVisualStyleBackColor = True
        '
        'RStO_button_fa
        '
        Me.RStO_button_fa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_button_fa.Location = New System.Drawing.Point(468, 54)
        Me.RStO_button_fa.Name = "RStO_button_fa"
        Me.RStO_button_fa.Size = New System.Drawing.Size(34, 23)
        Me.RStO_button_fa.TabIndex = 56
        Me.RStO_button_fa.Text = "..."
        Me.RStO_button_fa.UseVisualStyleBackColor = True
        '
        'Label296
        '
        Me.Label296.AutoSize = True
        Me.Label296.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label296.Location = New System.Drawing.Point(288, 210)
        Me.Label296.Name = "Label296"
        Me.Label296.Size = New System.Drawing.Size(9, 10)
        Me.Label296.TabIndex = 55
        Me.Label296.Text = "Z"
        '
        'RStO_txt_fz
        '
        Me.RStO_txt_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_fz.Location = New System.Drawing.Point(335, 199)
        Me.RStO_txt_fz.Name = "RStO_txt_fz"
        Me.RStO_txt_fz.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_fz.TabIndex = 54
        Me.RStO_txt_fz.Text = "0"
        '
        'Label297
        '
        Me.Label297.AutoSize = True
        Me.Label297.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label297.Location = New System.Drawing.Point(278, 202)
        Me.Label297.Name = "Label297"
        Me.Label297.Size = New System.Drawing.Size(36, 16)
        Me.Label297.TabIndex = 53
        Me.Label297.Text = "p    :"
        '
        'Label298
        '
        Me.Label298.AutoSize = True
        Me.Label298.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label298.Location = New System.Drawing.Point(287, 181)
        Me.Label298.Name = "Label298"
        Me.Label298.Size = New System.Drawing.Size(9, 10)
        Me.Label298.TabIndex = 52
        Me.Label298.Text = "3"
        '
        'RStO_txt_f3
        '
        Me.RStO_txt_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_f3.Location = New System.Drawing.Point(335, 170)
        Me.RStO_txt_f3.Name = "RStO_txt_f3"
        Me.RStO_txt_f3.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_f3.TabIndex = 51
        '
        'Label299
        '
        Me.Label299.AutoSize = True
        Me.Label299.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label299.Location = New System.Drawing.Point(279, 173)
        Me.Label299.Name = "Label299"
        Me.Label299.Size = New System.Drawing.Size(33, 16)
        Me.Label299.TabIndex = 50
        Me.Label299.Text = "f    :"
        '
        'Label300
        '
        Me.Label300.AutoSize = True
    End Sub

End Class
