Partial Class F_VA_main_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_main_))
        Dim Legend50 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series47 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea63 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend51 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series48 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea64 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend52 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series49 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea65 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend53 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series50 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea66 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend54 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series51 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle47 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea67 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend55 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series52 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Legend50.DockedToChartArea = "ChartArea1"
        Legend50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend50.IsTextAutoFit = False
        Legend50.Name = "Legend1"
        Legend50.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_ChartAbkV_VD.Legends.Add(Legend50)
        Me.VA_ChartAbkV_VD.Location = New System.Drawing.Point(3, 3)
        Me.VA_ChartAbkV_VD.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_ChartAbkV_VD.Name = "VA_ChartAbkV_VD"
        Me.VA_ChartAbkV_VD.Padding = New System.Windows.Forms.Padding(3)
        Series47.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series47.ChartArea = "ChartArea1"
        Series47.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series47.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series47.Legend = "Legend1"
        Series47.Name = "Messgröße 1"
        Me.VA_ChartAbkV_VD.Series.Add(Series47)
        Me.VA_ChartAbkV_VD.Size = New System.Drawing.Size(469, 303)
        Me.VA_ChartAbkV_VD.TabIndex = 86
        Me.VA_ChartAbkV_VD.Text = "Chart2"
        '
        'TabPage13
        '
        Me.TabPage13.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage13.Controls.Add(Me.VA_DataGridAbkV_VD)
        Me.TabPage13.Location = New System.Drawing.Point(4, 22)
        Me.TabPage13.Name = "TabPage13"
        Me.TabPage13.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage13.Size = New System.Drawing.Size(475, 309)
        Me.TabPage13.TabIndex = 1
        Me.TabPage13.Text = "Versuchsdaten"
        '
        'VA_DataGridAbkV_VD
        '
        Me.VA_DataGridAbkV_VD.AllowUserToAddRows = False
        Me.VA_DataGridAbkV_VD.AllowUserToDeleteRows = False
        Me.VA_DataGridAbkV_VD.AllowUserToResizeColumns = False
        Me.VA_DataGridAbkV_VD.AllowUserToResizeRows = False
        Me.VA_DataGridAbkV_VD.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_DataGridAbkV_VD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_DataGridAbkV_VD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_DataGridAbkV_VD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.Column6})
        Me.VA_DataGridAbkV_VD.Location = New System.Drawing.Point(6, 6)
        Me.VA_DataGridAbkV_VD.Name = "VA_DataGridAbkV_VD"
        Me.VA_DataGridAbkV_VD.RowHeadersVisible = False
        Me.VA_DataGridAbkV_VD.Size = New System.Drawing.Size(399, 297)
        Me.VA_DataGridAbkV_VD.TabIndex = 0
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 150
        '
        'Panel_Zusammenfassung
        '
        Me.Panel_Zusammenfassung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Zusammenfassung.Controls.Add(Me.Table_Zusammenfassung)
        Me.Panel_Zusammenfassung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Zusammenfassung.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Zusammenfassung.Name = "Panel_Zusammenfassung"
        Me.Panel_Zusammenfassung.Size = New System.Drawing.Size(834, 572)
        Me.Panel_Zusammenfassung.TabIndex = 92
        '
        'Table_Zusammenfassung
        '
        Me.Table_Zusammenfassung.ColumnCount = 1
        Me.Table_Zusammenfassung.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Table_Zusammenfassung.Controls.Add(Me.VA_Panel_ZF, 0, 1)
        Me.Table_Zusammenfassung.Controls.Add(Me.VA_Panel_ZF_oben, 0, 0)
        Me.Table_Zusammenfassung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Table_Zusammenfassung.Location = New System.Drawing.Point(0, 0)
        Me.Table_Zusammenfassung.Name = "Table_Zusammenfassung"
        Me.Table_Zusammenfassung.RowCount = 2
        Me.Table_Zusammenfassung.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.Table_Zusammenfassung.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Table_Zusammenfassung.Size = New System.Drawing.Size(830, 568)
        Me.Table_Zusammenfassung.TabIndex = 0
        '
        'VA_Panel_ZF
        '
        Me.VA_Panel_ZF.Controls.Add(Me.VA_AWT_DataGrid_ErgZF)
        Me.VA_Panel_ZF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VA_Panel_ZF.Location = New System.Drawing.Point(3, 43)
        Me.VA_Panel_ZF.Name = "VA_Panel_ZF"
        Me.VA_Panel_ZF.Size = New System.Drawing.Size(824, 522)
        Me.VA_Panel_ZF.TabIndex = 0
        '
        'VA_AWT_DataGrid_ErgZF
        '
        Me.VA_AWT_DataGrid_ErgZF.AllowDrop = True
        Me.VA_AWT_DataGrid_ErgZF.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_ErgZF.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_ErgZF.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_ErgZF.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_ErgZF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_ErgZF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_ErgZF.ColumnHeadersVisible = False
        Me.VA_AWT_DataGrid_ErgZF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column14, Me.Column15})
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_ErgZF.DefaultCellStyle = DataGridViewCellStyle35
        Me.VA_AWT_DataGrid_ErgZF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VA_AWT_DataGrid_ErgZF.Location = New System.Drawing.Point(0, 0)
        Me.VA_AWT_DataGrid_ErgZF.Name = "VA_AWT_DataGrid_ErgZF"
        Me.VA_AWT_DataGrid_ErgZF.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_ErgZF.RowHeadersWidth = 30
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_ErgZF.RowsDefaultCellStyle = DataGridViewCellStyle36
        Me.VA_AWT_DataGrid_ErgZF.Size = New System.Drawing.Size(824, 522)
        Me.VA_AWT_DataGrid_ErgZF.TabIndex = 13
        '
        'Column14
        '
        Me.Column14.HeaderText = "Column14"
        Me.Column14.Name = "Column14"
        '
        'Column15
        '
        Me.Column15.HeaderText = "Column15"
        Me.Column15.Name = "Column15"
        '
        'VA_Panel_ZF_oben
        '
        Me.VA_Panel_ZF_oben.Controls.Add(Me.VA_PicBox_Ansicht)
        Me.VA_Panel_ZF_oben.Controls.Add(Me.VA_PicBox_paste)
        Me.VA_Panel_ZF_oben.Controls.Add(Me.VA_PicBox_copy)
        Me.VA_Panel_ZF_oben.Controls.Add(Me.VA_PicBox_oben)
        Me.VA_Panel_ZF_oben.Controls.Add(Me.VA_PicBox_unten)
        Me.VA_Panel_ZF_oben.Controls.Add(Me.VA_PicBox_loeschen)
        Me.VA_Panel_ZF_oben.Controls.Add(Me.Label_ZF_AnzDat)
        Me.VA_Panel_ZF_oben.Controls.Add(Me.VA_AWT_Num1)
        Me.VA_Panel_ZF_oben.Dock = System.Windows.Forms.DockStyle.Fill
        Me.VA_Panel_ZF_oben.Location = New System.Drawing.Point(3, 3)
        Me.VA_Panel_ZF_oben.Name = "VA_Panel_ZF_oben"
        Me.VA_Panel_ZF_oben.Size = New System.Drawing.Size(824, 34)
        Me.VA_Panel_ZF_oben.TabIndex = 1
        '
        'VA_PicBox_Ansicht
        '
        Me.VA_PicBox_Ansicht.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VA_PicBox_Ansicht.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VA_PicBox_Ansicht.ErrorImage = Nothing
        Me.VA_PicBox_Ansicht.Image = CType(resources.GetObject("VA_PicBox_Ansicht.Image"), System.Drawing.Image)
        Me.VA_PicBox_Ansicht.Location = New System.Drawing.Point(682, 10)
        Me.VA_PicBox_Ansicht.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_PicBox_Ansicht.Name = "VA_PicBox_Ansicht"
        Me.VA_PicBox_Ansicht.Size = New System.Drawing.Size(18, 18)
        Me.VA_PicBox_Ansicht.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VA_PicBox_Ansicht.TabIndex = 28
        Me.VA_PicBox_Ansicht.TabStop = False
        '
        'VA_PicBox_paste
        '
        Me.VA_PicBox_paste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VA_PicBox_paste.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VA_PicBox_paste.ErrorImage = Nothing
        Me.VA_PicBox_paste.Image = CType(resources.GetObject("VA_PicBox_paste.Image"), System.Drawing.Image)
        Me.VA_PicBox_paste.Location = New System.Drawing.Point(537, 10)
        Me.VA_PicBox_paste.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_PicBox_paste.Name = "VA_PicBox_paste"
        Me.VA_PicBox_paste.Size = New System.Drawing.Size(18, 18)
        Me.VA_PicBox_paste.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VA_PicBox_paste.TabIndex = 27
        Me.VA_PicBox_paste.TabStop = False
        '
        'VA_PicBox_copy
        '
        Me.VA_PicBox_copy.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VA_PicBox_copy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VA_PicBox_copy.ErrorImage = CType(resources.GetObject("VA_PicBox_copy.ErrorImage"), System.Drawing.Image)
        Me.VA_PicBox_copy.Image = CType(resources.GetObject("VA_PicBox_copy.Image"), System.Drawing.Image)
        Me.VA_PicBox_copy.Location = New System.Drawing.Point(508, 10)
        Me.VA_PicBox_copy.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_PicBox_copy.Name = "VA_PicBox_copy"
        Me.VA_PicBox_copy.Size = New System.Drawing.Size(18, 18)
        Me.VA_PicBox_copy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VA_PicBox_copy.TabIndex = 26
        Me.VA_PicBox_copy.TabStop = False
        '
        'VA_PicBox_oben
        '
        Me.VA_PicBox_oben.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VA_PicBox_oben.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VA_PicBox_oben.ErrorImage = CType(resources.GetObject("VA_PicBox_oben.ErrorImage"), System.Drawing.Image)
        Me.VA_PicBox_oben.Image = CType(resources.GetObject("VA_PicBox_oben.Image"), System.Drawing.Image)
        Me.VA_PicBox_oben.Location = New System.Drawing.Point(459, 10)
        Me.VA_PicBox_oben.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_PicBox_oben.Name = "VA_PicBox_oben"
        Me.VA_PicBox_oben.Size = New System.Drawing.Size(18, 18)
        Me.VA_PicBox_oben.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VA_PicBox_oben.TabIndex = 24
        Me.VA_PicBox_oben.TabStop = False
        '
        'VA_PicBox_unten
        '
        Me.VA_PicBox_unten.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VA_PicBox_unten.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VA_PicBox_unten.Image = CType(resources.GetObject("VA_PicBox_unten.Image"), System.Drawing.Image)
        Me.VA_PicBox_unten.Location = New System.Drawing.Point(430, 10)
        Me.VA_PicBox_unten.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_PicBox_unten.Name = "VA_PicBox_unten"
        Me.VA_PicBox_unten.Size = New System.Drawing.Size(18, 18)
        Me.VA_PicBox_unten.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VA_PicBox_unten.TabIndex = 23
        Me.VA_PicBox_unten.TabStop = False
        '
        'VA_PicBox_loeschen
        '
        Me.VA_PicBox_loeschen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.VA_PicBox_loeschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.VA_PicBox_loeschen.ErrorImage = Nothing
        Me.VA_PicBox_loeschen.Image = CType(resources.GetObject("VA_PicBox_loeschen.Image"), System.Drawing.Image)
        Me.VA_PicBox_loeschen.Location = New System.Drawing.Point(378, 10)
        Me.VA_PicBox_loeschen.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_PicBox_loeschen.Name = "VA_PicBox_loeschen"
        Me.VA_PicBox_loeschen.Size = New System.Drawing.Size(18, 18)
        Me.VA_PicBox_loeschen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.VA_PicBox_loeschen.TabIndex = 25
        Me.VA_PicBox_loeschen.TabStop = False
        '
        'Label_ZF_AnzDat
        '
        Me.Label_ZF_AnzDat.AutoSize = True
        Me.Label_ZF_AnzDat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ZF_AnzDat.Location = New System.Drawing.Point(10, 10)
        Me.Label_ZF_AnzDat.Name = "Label_ZF_AnzDat"
        Me.Label_ZF_AnzDat.Size = New System.Drawing.Size(118, 16)
        Me.Label_ZF_AnzDat.TabIndex = 21
        Me.Label_ZF_AnzDat.Text = "Anzahl Datensätze:"
        '
        'VA_AWT_Num1
        '
        Me.VA_AWT_Num1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Num1.Location = New System.Drawing.Point(134, 8)
        Me.VA_AWT_Num1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.VA_AWT_Num1.Name = "VA_AWT_Num1"
        Me.VA_AWT_Num1.Size = New System.Drawing.Size(87, 23)
        Me.VA_AWT_Num1.TabIndex = 22
        '
        'Panel_TSRST_Zusammenfassung
        '
        Me.Panel_TSRST_Zusammenfassung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_TSRST_Zusammenfassung.Controls.Add(Me.VA_ComboBox_AbkV_ZF)
        Me.Panel_TSRST_Zusammenfassung.Controls.Add(Me.VA_LabelDataGrid_AbkV_ZF)
        Me.Panel_TSRST_Zusammenfassung.Controls.Add(Me.VA_LabelChart_AbkV_ZF)
        Me.Panel_TSRST_Zusammenfassung.Controls.Add(Me.VA_DataGridAbkV_ZF)
        Me.Panel_TSRST_Zusammenfassung.Controls.Add(Me.VA_ChartAbkV_ZF)
        Me.Panel_TSRST_Zusammenfassung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TSRST_Zusammenfassung.Location = New System.Drawing.Point(0, 0)
        Me.Panel_TSRST_Zusammenfassung.Name = "Panel_TSRST_Zusammenfassung"
        Me.Panel_TSRST_Zusammenfassung.Size = New System.Drawing.Size(834, 572)
        Me.Panel_TSRST_Zusammenfassung.TabIndex = 0
        '
        'VA_ComboBox_AbkV_ZF
        '
        Me.VA_ComboBox_AbkV_ZF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_ComboBox_AbkV_ZF.FormattingEnabled = True
        Me.VA_ComboBox_AbkV_ZF.Location = New System.Drawing.Point(622, 10)
        Me.VA_ComboBox_AbkV_ZF.Name = "VA_ComboBox_AbkV_ZF"
        Me.VA_ComboBox_AbkV_ZF.Size = New System.Drawing.Size(137, 24)
        Me.VA_ComboBox_AbkV_ZF.TabIndex = 91
        '
        'VA_LabelDataGrid_AbkV_ZF
        '
        Me.VA_LabelDataGrid_AbkV_ZF.AutoSize = True
        Me.VA_LabelDataGrid_AbkV_ZF.Location = New System.Drawing.Point(508, 13)
        Me.VA_LabelDataGrid_AbkV_ZF.Name = "VA_LabelDataGrid_AbkV_ZF"
        Me.VA_LabelDataGrid_AbkV_ZF.Size = New System.Drawing.Size(87, 16)
        Me.VA_LabelDataGrid_AbkV_ZF.TabIndex = 90
        Me.VA_LabelDataGrid_AbkV_ZF.Text = "Probekörper :"
        '
        'VA_LabelChart_AbkV_ZF
        '
        Me.VA_LabelChart_AbkV_ZF.AutoSize = True
        Me.VA_LabelChart_AbkV_ZF.Location = New System.Drawing.Point(19, 13)
        Me.VA_LabelChart_AbkV_ZF.Name = "VA_LabelChart_AbkV_ZF"
        Me.VA_LabelChart_AbkV_ZF.Size = New System.Drawing.Size(101, 16)
        Me.VA_LabelChart_AbkV_ZF.TabIndex = 89
        Me.VA_LabelChart_AbkV_ZF.Text = "T-sig-Diagramm"
        '
        'VA_DataGridAbkV_ZF
        '
        Me.VA_DataGridAbkV_ZF.AllowUserToAddRows = False
        Me.VA_DataGridAbkV_ZF.AllowUserToDeleteRows = False
        Me.VA_DataGridAbkV_ZF.AllowUserToResizeColumns = False
        Me.VA_DataGridAbkV_ZF.AllowUserToResizeRows = False
        Me.VA_DataGridAbkV_ZF.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_DataGridAbkV_ZF.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_DataGridAbkV_ZF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_DataGridAbkV_ZF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn22, Me.DataGridViewTextBoxColumn24})
        Me.VA_DataGridAbkV_ZF.Location = New System.Drawing.Point(511, 37)
        Me.VA_DataGridAbkV_ZF.Name = "VA_DataGridAbkV_ZF"
        Me.VA_DataGridAbkV_ZF.RowHeadersVisible = False
        Me.VA_DataGridAbkV_ZF.Size = New System.Drawing.Size(298, 297)
        Me.VA_DataGridAbkV_ZF.TabIndex = 88
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.Width = 150
        '
        'VA_ChartAbkV_ZF
        '
        ChartArea63.AxisX.IsLabelAutoFit = False
        ChartArea63.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea63.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea63.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea63.AxisX.Title = "Zeit t [s]"
        ChartArea63.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea63.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea63.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea63.AxisY.Title = "Kraft F [N]"
        ChartArea63.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea63.Name = "ChartArea1"
        ChartArea63.Position.Auto = False
        ChartArea63.Position.Height = 100.0!
        ChartArea63.Position.Width = 100.0!
        Me.VA_ChartAbkV_ZF.ChartAreas.Add(ChartArea63)
        Legend51.DockedToChartArea = "ChartArea1"
        Legend51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend51.IsTextAutoFit = False
        Legend51.Name = "Legend1"
        Legend51.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_ChartAbkV_ZF.Legends.Add(Legend51)
        Me.VA_ChartAbkV_ZF.Location = New System.Drawing.Point(22, 37)
        Me.VA_ChartAbkV_ZF.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_ChartAbkV_ZF.Name = "VA_ChartAbkV_ZF"
        Me.VA_ChartAbkV_ZF.Padding = New System.Windows.Forms.Padding(3)
        Series48.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series48.ChartArea = "ChartArea1"
        Series48.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series48.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series48.Legend = "Legend1"
        Series48.Name = "Messgröße 1"
        Me.VA_ChartAbkV_ZF.Series.Add(Series48)
        Me.VA_ChartAbkV_ZF.Size = New System.Drawing.Size(469, 303)
        Me.VA_ChartAbkV_ZF.TabIndex = 87
        Me.VA_ChartAbkV_ZF.Text = "Chart2"
        '
        'Panel_DSV_Zusammenfassung
        '
        Me.Panel_DSV_Zusammenfassung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_Button_AWT)
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_LabelChart_2)
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_Chart2)
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_ComboBox_PK)
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_Label_PK)
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_LabelChart_1)
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_DataGrid_ParaImKK)
        Me.Panel_DSV_Zusammenfassung.Controls.Add(Me.VA_DSV_Chart1)
        Me.Panel_DSV_Zusammenfassung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_DSV_Zusammenfassung.Location = New System.Drawing.Point(0, 0)
        Me.Panel_DSV_Zusammenfassung.Name = "Panel_DSV_Zusammenfassung"
        Me.Panel_DSV_Zusammenfassung.Size = New System.Drawing.Size(834, 572)
        Me.Panel_DSV_Zusammenfassung.TabIndex = 92
        '
        'VA_DSV_Button_AWT
        '
        Me.VA_DSV_Button_AWT.Location = New System.Drawing.Point(110, 76)
        Me.VA_DSV_Button_AWT.Name = "VA_DSV_Button_AWT"
        Me.VA_DSV_Button_AWT.Size = New System.Drawing.Size(136, 47)
        Me.VA_DSV_Button_AWT.TabIndex = 99
        Me.VA_DSV_Button_AWT.Text = "Diagramm Auswertung"
        Me.VA_DSV_Button_AWT.UseVisualStyleBackColor = True
        '
        'VA_DSV_LabelChart_2
        '
        Me.VA_DSV_LabelChart_2.AutoSize = True
        Me.VA_DSV_LabelChart_2.Location = New System.Drawing.Point(418, 149)
        Me.VA_DSV_LabelChart_2.Name = "VA_DSV_LabelChart_2"
        Me.VA_DSV_LabelChart_2.Size = New System.Drawing.Size(46, 16)
        Me.VA_DSV_LabelChart_2.TabIndex = 98
        Me.VA_DSV_LabelChart_2.Text = "Chart2"
        '
        'VA_DSV_Chart2
        '
        ChartArea64.AxisX.IsLabelAutoFit = False
        ChartArea64.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea64.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea64.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea64.AxisX.Title = "Zeit t [s]"
        ChartArea64.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea64.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea64.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea64.AxisY.Title = "Kraft F [N]"
        ChartArea64.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea64.Name = "ChartArea1"
        ChartArea64.Position.Auto = False
        ChartArea64.Position.Height = 100.0!
        ChartArea64.Position.Width = 100.0!
        Me.VA_DSV_Chart2.ChartAreas.Add(ChartArea64)
        Legend52.DockedToChartArea = "ChartArea1"
        Legend52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend52.IsTextAutoFit = False
        Legend52.Name = "Legend1"
        Legend52.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_DSV_Chart2.Legends.Add(Legend52)
        Me.VA_DSV_Chart2.Location = New System.Drawing.Point(421, 173)
        Me.VA_DSV_Chart2.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_DSV_Chart2.Name = "VA_DSV_Chart2"
        Me.VA_DSV_Chart2.Padding = New System.Windows.Forms.Padding(3)
        Series49.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series49.ChartArea = "ChartArea1"
        Series49.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series49.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series49.Legend = "Legend1"
        Series49.Name = "Messgröße 1"
        Me.VA_DSV_Chart2.Series.Add(Series49)
        Me.VA_DSV_Chart2.Size = New System.Drawing.Size(390, 280)
        Me.VA_DSV_Chart2.TabIndex = 97
        Me.VA_DSV_Chart2.Text = "Chart2"
        '
        'VA_DSV_ComboBox_PK
        '
        Me.VA_DSV_ComboBox_PK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_DSV_ComboBox_PK.FormattingEnabled = True
        Me.VA_DSV_ComboBox_PK.Location = New System.Drawing.Point(110, 27)
        Me.VA_DSV_ComboBox_PK.Name = "VA_DSV_ComboBox_PK"
        Me.VA_DSV_ComboBox_PK.Size = New System.Drawing.Size(137, 24)
        Me.VA_DSV_ComboBox_PK.TabIndex = 96
        '
        'VA_DSV_Label_PK
        '
        Me.VA_DSV_Label_PK.AutoSize = True
        Me.VA_DSV_Label_PK.Location = New System.Drawing.Point(12, 29)
        Me.VA_DSV_Label_PK.Name = "VA_DSV_Label_PK"
        Me.VA_DSV_Label_PK.Size = New System.Drawing.Size(87, 16)
        Me.VA_DSV_Label_PK.TabIndex = 95
        Me.VA_DSV_Label_PK.Text = "Probekörper :"
        '
        'VA_DSV_LabelChart_1
        '
        Me.VA_DSV_LabelChart_1.AutoSize = True
        Me.VA_DSV_LabelChart_1.Location = New System.Drawing.Point(10, 149)
        Me.VA_DSV_LabelChart_1.Name = "VA_DSV_LabelChart_1"
        Me.VA_DSV_LabelChart_1.Size = New System.Drawing.Size(46, 16)
        Me.VA_DSV_LabelChart_1.TabIndex = 94
        Me.VA_DSV_LabelChart_1.Text = "Chart1"
        '
        'VA_DSV_DataGrid_ParaImKK
        '
        Me.VA_DSV_DataGrid_ParaImKK.AllowUserToAddRows = False
        Me.VA_DSV_DataGrid_ParaImKK.AllowUserToDeleteRows = False
        Me.VA_DSV_DataGrid_ParaImKK.AllowUserToResizeColumns = False
        Me.VA_DSV_DataGrid_ParaImKK.AllowUserToResizeRows = False
        Me.VA_DSV_DataGrid_ParaImKK.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_DSV_DataGrid_ParaImKK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_DSV_DataGrid_ParaImKK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_DSV_DataGrid_ParaImKK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn44, Me.DataGridViewTextBoxColumn45, Me.Column9, Me.Column10, Me.Column12, Me.Column13})
        DataGridViewCellStyle37.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle37.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle37.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle37.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle37.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle37.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle37.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_DSV_DataGrid_ParaImKK.DefaultCellStyle = DataGridViewCellStyle37
        Me.VA_DSV_DataGrid_ParaImKK.Location = New System.Drawing.Point(253, 27)
        Me.VA_DSV_DataGrid_ParaImKK.Name = "VA_DSV_DataGrid_ParaImKK"
        Me.VA_DSV_DataGrid_ParaImKK.RowHeadersVisible = False
        Me.VA_DSV_DataGrid_ParaImKK.Size = New System.Drawing.Size(577, 81)
        Me.VA_DSV_DataGrid_ParaImKK.TabIndex = 93
        '
        'DataGridViewTextBoxColumn44
        '
        Me.DataGridViewTextBoxColumn44.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn44.Name = "DataGridViewTextBoxColumn44"
        Me.DataGridViewTextBoxColumn44.Width = 95
        '
        'DataGridViewTextBoxColumn45
        '
        Me.DataGridViewTextBoxColumn45.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn45.Name = "DataGridViewTextBoxColumn45"
        Me.DataGridViewTextBoxColumn45.Width = 95
        '
        'Column9
        '
        Me.Column9.HeaderText = "Column3"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 95
        '
        'Column10
        '
        Me.Column10.HeaderText = "Column4"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 95
        '
        'Column12
        '
        Me.Column12.HeaderText = "Column5"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 95
        '
        'Column13
        '
        Me.Column13.HeaderText = "Column13"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 95
        '
        'VA_DSV_Chart1
        '
        ChartArea65.AxisX.IsLabelAutoFit = False
        ChartArea65.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea65.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea65.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea65.AxisX.Title = "Zeit t [s]"
        ChartArea65.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea65.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea65.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea65.AxisY.Title = "Kraft F [N]"
        ChartArea65.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea65.Name = "ChartArea1"
        ChartArea65.Position.Auto = False
        ChartArea65.Position.Height = 100.0!
        ChartArea65.Position.Width = 100.0!
        Me.VA_DSV_Chart1.ChartAreas.Add(ChartArea65)
        Legend53.DockedToChartArea = "ChartArea1"
        Legend53.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend53.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend53.IsTextAutoFit = False
        Legend53.Name = "Legend1"
        Legend53.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_DSV_Chart1.Legends.Add(Legend53)
        Me.VA_DSV_Chart1.Location = New System.Drawing.Point(13, 173)
        Me.VA_DSV_Chart1.Margin = New System.Windows.Forms.Padding(0)
        Me.VA_DSV_Chart1.Name = "VA_DSV_Chart1"
        Me.VA_DSV_Chart1.Padding = New System.Windows.Forms.Padding(3)
        Series50.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series50.ChartArea = "ChartArea1"
        Series50.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series50.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series50.Legend = "Legend1"
        Series50.Name = "Messgröße 1"
        Me.VA_DSV_Chart1.Series.Add(Series50)
        Me.VA_DSV_Chart1.Size = New System.Drawing.Size(390, 280)
        Me.VA_DSV_Chart1.TabIndex = 92
        Me.VA_DSV_Chart1.Text = "Chart2"
        '
        'Panel_SZSV_Hauptkurve
        '
        Me.Panel_SZSV_Hauptkurve.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_SZSV_Hauptkurve.Controls.Add(Me.TabControl_SZSV_MasterE)
        Me.Panel_SZSV_Hauptkurve.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_SZSV_Hauptkurve.Location = New System.Drawing.Point(0, 0)
        Me.Panel_SZSV_Hauptkurve.Name = "Panel_SZSV_Hauptkurve"
        Me.Panel_SZSV_Hauptkurve.Size = New System.Drawing.Size(834, 572)
        Me.Panel_SZSV_Hauptkurve.TabIndex = 0
        '
        'TabControl_SZSV_MasterE
        '
        Me.TabControl_SZSV_MasterE.Controls.Add(Me.TabPage4)
        Me.TabControl_SZSV_MasterE.Controls.Add(Me.TabPage5)
        Me.TabControl_SZSV_MasterE.Controls.Add(Me.TabPage6)
        Me.TabControl_SZSV_MasterE.Location = New System.Drawing.Point(8, 21)
        Me.TabControl_SZSV_MasterE.Name = "TabControl_SZSV_MasterE"
        Me.TabControl_SZSV_MasterE.SelectedIndex = 0
        Me.TabControl_SZSV_MasterE.Size = New System.Drawing.Size(819, 539)
        Me.TabControl_SZSV_MasterE.TabIndex = 31
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.VA_AWT_DataGrid_MasterE)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(811, 510)
        Me.TabPage4.TabIndex = 0
        Me.TabPage4.Text = "Versuchsdaten"
        '
        'VA_AWT_DataGrid_MasterE
        '
        Me.VA_AWT_DataGrid_MasterE.AllowDrop = True
        Me.VA_AWT_DataGrid_MasterE.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_MasterE.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_MasterE.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_MasterE.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_MasterE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_MasterE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_MasterE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn35, Me.DataGridViewTextBoxColumn36, Me.DataGridViewTextBoxColumn37, Me.DataGridViewTextBoxColumn38, Me.DataGridViewCheckBoxColumn1})
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_MasterE.DefaultCellStyle = DataGridViewCellStyle38
        Me.VA_AWT_DataGrid_MasterE.Location = New System.Drawing.Point(7, 9)
        Me.VA_AWT_DataGrid_MasterE.Name = "VA_AWT_DataGrid_MasterE"
        Me.VA_AWT_DataGrid_MasterE.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_MasterE.RowHeadersWidth = 30
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_MasterE.RowsDefaultCellStyle = DataGridViewCellStyle39
        Me.VA_AWT_DataGrid_MasterE.Size = New System.Drawing.Size(529, 495)
        Me.VA_AWT_DataGrid_MasterE.TabIndex = 30
        '
        'DataGridViewTextBoxColumn35
        '
        DataGridViewCellStyle40.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn35.DefaultCellStyle = DataGridViewCellStyle40
        Me.DataGridViewTextBoxColumn35.HeaderText = "PK.-Bez."
        Me.DataGridViewTextBoxColumn35.Name = "DataGridViewTextBoxColumn35"
        '
        'DataGridViewTextBoxColumn36
        '
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn36.DefaultCellStyle = DataGridViewCellStyle41
        Me.DataGridViewTextBoxColumn36.HeaderText = "T [°C]"
        Me.DataGridViewTextBoxColumn36.Name = "DataGridViewTextBoxColumn36"
        Me.DataGridViewTextBoxColumn36.Width = 80
        '
        'DataGridViewTextBoxColumn37
        '
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn37.DefaultCellStyle = DataGridViewCellStyle42
        Me.DataGridViewTextBoxColumn37.HeaderText = "f [Hz]"
        Me.DataGridViewTextBoxColumn37.Name = "DataGridViewTextBoxColumn37"
        Me.DataGridViewTextBoxColumn37.Width = 80
        '
        'DataGridViewTextBoxColumn38
        '
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn38.DefaultCellStyle = DataGridViewCellStyle43
        Me.DataGridViewTextBoxColumn38.HeaderText = "E-Modul [N/mm²]"
        Me.DataGridViewTextBoxColumn38.Name = "DataGridViewTextBoxColumn38"
        Me.DataGridViewTextBoxColumn38.Width = 150
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Auswahl"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 80
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.VA_AWT_Chart_MasterE)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(811, 510)
        Me.TabPage5.TabIndex = 1
        Me.TabPage5.Text = "Diagramm"
        '
        'VA_AWT_Chart_MasterE
        '
        ChartArea66.AxisX.IsLabelAutoFit = False
        ChartArea66.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea66.AxisX.Title = "Zeit t [s]"
        ChartArea66.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea66.AxisY.IsLabelAutoFit = False
        ChartArea66.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea66.AxisY.Title = "Kraft F [N]"
        ChartArea66.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea66.Name = "ChartArea1"
        Me.VA_AWT_Chart_MasterE.ChartAreas.Add(ChartArea66)
        Legend54.DockedToChartArea = "ChartArea1"
        Legend54.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Top
        Legend54.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend54.IsTextAutoFit = False
        Legend54.LegendStyle = System.Windows.Forms.DataVisualization.Charting.LegendStyle.Column
        Legend54.Name = "Legend1"
        Legend54.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_Chart_MasterE.Legends.Add(Legend54)
        Me.VA_AWT_Chart_MasterE.Location = New System.Drawing.Point(6, 6)
        Me.VA_AWT_Chart_MasterE.Name = "VA_AWT_Chart_MasterE"
        Series51.BorderColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Series51.ChartArea = "ChartArea1"
        Series51.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series51.Legend = "Legend1"
        Series51.Name = "Kraftmesssignal"
        Me.VA_AWT_Chart_MasterE.Series.Add(Series51)
        Me.VA_AWT_Chart_MasterE.Size = New System.Drawing.Size(799, 498)
        Me.VA_AWT_Chart_MasterE.TabIndex = 31
        Me.VA_AWT_Chart_MasterE.Text = "Chart2"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.VA_AWT_DataGrid_MasterE_Para)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(811, 510)
        Me.TabPage6.TabIndex = 2
        Me.TabPage6.Text = "Regressionsparameter"
        '
        'VA_AWT_DataGrid_MasterE_Para
        '
        Me.VA_AWT_DataGrid_MasterE_Para.AllowDrop = True
        Me.VA_AWT_DataGrid_MasterE_Para.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_MasterE_Para.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_MasterE_Para.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_MasterE_Para.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_MasterE_Para.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_MasterE_Para.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_MasterE_Para.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_MasterE_Para.DefaultCellStyle = DataGridViewCellStyle44
        Me.VA_AWT_DataGrid_MasterE_Para.Location = New System.Drawing.Point(6, 15)
        Me.VA_AWT_DataGrid_MasterE_Para.Name = "VA_AWT_DataGrid_MasterE_Para"
        Me.VA_AWT_DataGrid_MasterE_Para.RowHeadersWidth = 30
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_MasterE_Para.RowsDefaultCellStyle = DataGridViewCellStyle45
        Me.VA_AWT_DataGrid_MasterE_Para.Size = New System.Drawing.Size(316, 204)
        Me.VA_AWT_DataGrid_MasterE_Para.TabIndex = 34
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle46
        Me.DataGridViewTextBoxColumn12.HeaderText = "Parameter"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        '
        'DataGridViewTextBoxColumn13
        '
        DataGridViewCellStyle47.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle47
        Me.DataGridViewTextBoxColumn13.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        '
        'DataGridViewTextBoxColumn14
        '
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle48
        Me.DataGridViewTextBoxColumn14.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 60
        '
        'Panel_Auswertung
        '
        Me.Panel_Auswertung.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Auswertung.Controls.Add(Me.VA_AWT_chart_Erg)
        Me.Panel_Auswertung.Controls.Add(Me.VA_AWT_DataGrid_Erg)
        Me.Panel_Auswertung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Auswertung.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Auswertung.Name = "Panel_Auswertung"
        Me.Panel_Auswertung.Size = New System.Drawing.Size(834, 572)
        Me.Panel_Auswertung.TabIndex = 16
        '
        'VA_AWT_chart_Erg
        '
        ChartArea67.AxisX.IsLabelAutoFit = False
        ChartArea67.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea67.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea67.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea67.AxisX.Title = "Zeit t [s]"
        ChartArea67.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea67.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea67.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea67.AxisY.Title = "Verformung s(h) [mm]"
        ChartArea67.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea67.AxisY2.Enabled = System.Windows.Forms.DataVisualization.Charting.AxisEnabled.[True]
        ChartArea67.AxisY2.IsReversed = True
        ChartArea67.AxisY2.LabelAutoFitMaxFontSize = 8
        ChartArea67.AxisY2.LabelAutoFitMinFontSize = 8
        ChartArea67.AxisY2.Title = "Kraft F [N]"
        ChartArea67.AxisY2.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea67.Name = "ChartArea1"
        ChartArea67.Position.Auto = False
        ChartArea67.Position.Height = 100.0!
        ChartArea67.Position.Width = 100.0!
        Me.VA_AWT_chart_Erg.ChartAreas.Add(ChartArea67)
        Legend55.DockedToChartArea = "ChartArea1"
        Legend55.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend55.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend55.IsTextAutoFit = False
        Legend55.Name = "Legend1"
        Legend55.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_AWT_chart_Erg.Legends.Add(Legend55)
        Me.VA_AWT_chart_Erg.Location = New System.Drawing.Point(335, 21)
        Me.VA_AWT_chart_Erg.Name = "VA_AWT_chart_Erg"
        Series52.BorderWidth = 2
        Series52.ChartArea = "ChartArea1"
        Series52.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series52.EmptyPointStyle.BorderWidth = 6
        Series52.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series52.Legend = "Legend1"
        Series52.Name = "Kraftmesssignal"
        Series52.YValuesPerPoint = 2
        Me.VA_AWT_chart_Erg.Series.Add(Series52)
        Me.VA_AWT_chart_Erg.Size = New System.Drawing.Size(482, 319)
        Me.VA_AWT_chart_Erg.TabIndex = 13
        Me.VA_AWT_chart_Erg.Text = "Chart2"
        '
        'VA_AWT_DataGrid_Erg
        '
        Me.VA_AWT_DataGrid_Erg.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_Erg.AllowUserToDeleteRows = False
        Me.VA_AWT_DataGrid_Erg.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_Erg.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_Erg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_Erg.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_Erg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_Erg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column5, Me.Column11})
        Me.VA_AWT_DataGrid_Erg.Location = New System.Drawing.Point(10, 21)
        Me.VA_AWT_DataGrid_Erg.Name = "VA_AWT_DataGrid_Erg"
        Me.VA_AWT_DataGrid_Erg.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_Erg.Size = New System.Drawing.Size(319, 533)
        Me.VA_AWT_DataGrid_Erg.TabIndex = 12
        '
        'Column4
        '
        Me.Column4.HeaderText = "Darst.-Grösse"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "Wert"
        Me.Column5.Name = "Column5"
        '
        'Column11
        '
        Me.Column11.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.Column11.HeaderText = "Einheit"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 80
        '
        'Panel_SZSV_Grenzmodul
        '
        Me.Panel_SZSV_Grenzmodul.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_SZSV_Grenzmodul.Controls.Add(Me.TabControl_SZSV_GrenzM)
        Me.Panel_SZSV_Grenzmodul.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_SZSV_Grenzmodul.Location = New System.Drawing.Point(0, 0)
        Me.Panel_SZSV_Grenzmodul.Name = "Panel_SZSV_Grenzmodul"
        Me.Panel_SZSV_Grenzmodul.Size = New System.Drawing.Size(834, 572)
        Me.Panel_SZSV_Grenzmodul.TabIndex = 0
        '
        'TabControl_SZSV_GrenzM
        '
        Me.TabControl_SZSV_GrenzM.Controls.Add(Me.TabPage1)
        Me.TabControl_SZSV_GrenzM.Controls.Add(Me.TabPage2)
        Me.TabControl_SZSV_GrenzM.Controls.Add(Me.TabPage3)
        Me.TabControl_SZSV_GrenzM.Location = New System.Drawing.Point(6, 21)
        Me.TabControl_SZSV_GrenzM.Name = "TabControl_SZSV_GrenzM"
        Me.TabControl_SZSV_GrenzM.SelectedIndex = 0
        Me.TabControl_SZSV_GrenzM.Size = New System.Drawing.Size(821, 539)
        Me.TabControl_SZSV_GrenzM.TabIndex = 17
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.VA_AWT_DataGrid_GrenzM)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(813, 510)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Versuchsdaten"
        '
        'VA_AWT_DataGrid_GrenzM
        '
        Me.VA_AWT_DataGrid_GrenzM.AllowDrop = True
        Me.VA_AWT_DataGrid_GrenzM.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_GrenzM.AllowUserToDeleteRows = False
        Me.VA_AWT_DataGrid_GrenzM.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_GrenzM.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_GrenzM.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_GrenzM.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_GrenzM.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_GrenzM.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn33, Me.DataGridViewTextBoxColumn34, Me.Column16, Me.Column17, Me.Column18, Me.Column19})
        DataGridViewCellStyle49.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle49.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle49.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle49.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle49.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle49.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle49.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.VA_AWT_DataGrid_GrenzM.DefaultCellStyle = DataGridViewCellStyle49
        Me.VA_AWT_DataGrid_GrenzM.Location = New System.Drawing.Point(6, 12)
        Me.VA_AWT_DataGrid_GrenzM.Name = "VA_AWT_DataGrid_GrenzM"
        Me.VA_AWT_DataGrid_GrenzM.RowHeadersVisible = False
        Me.VA_AWT_DataGrid_GrenzM.RowHeadersWidth = 30
        DataGridViewCellStyle50.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.VA_AWT_DataGrid_GrenzM.RowsDefaultCellStyle = DataGridViewCellStyle50
        Me.VA_AWT_DataGrid_GrenzM.Size = New System.Drawing.Size(632, 492)
        Me.VA_AWT_DataGrid_GrenzM.TabIndex = 16
        '
        'DataGridViewTextBoxColumn33
        '
        DataGridViewCellStyle51.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle51.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DataGridViewTextBoxColumn33.DefaultCellStyle = DataGridViewCellStyle51
        Me.DataGridViewTextBoxColumn33.HeaderText = "PK.-Bez."
        Me.DataGridViewTextBoxColumn33.Name = "DataGridViewTextBoxColumn33"
        '
        'DataGridViewTextBoxColumn34
        '
        DataGridViewCellStyle52.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn34.DefaultCellStyle = DataGridViewCellStyle52
        Me.DataGridViewTextBoxColumn34.HeaderText = "T [°C]"
        Me.DataGridViewTextBoxColumn34.Name = "DataGridViewTextBoxColumn34"
        Me.DataGridViewTextBoxColumn34.Width = 70
        '
        'Column16
        '
        DataGridViewCellStyle53.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column16.DefaultCellStyle = DataGridViewCellStyle53
        Me.Column16.HeaderText = "f [Hz]"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 70
        '
        'Column17
        '
        DataGridViewCellStyle54.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column17.DefaultCellStyle = DataGridViewCellStyle54
        Me.Column17.HeaderText = "E-Modul [N/mm²]"
        Me.Column17.Name = "Column17"
        Me.Column17.Width = 150
        '
        'Column18
        '
        DataGridViewCellStyle55.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column18.DefaultCellStyle = DataGridViewCellStyle55
        Me.Column18.HeaderText = "Ph.-Winkel [rad]"
        Me.Column18.Name = "Column18"
        Me.Column18.Width = 130
        '
        'Column19
        '
        Me.Column19.HeaderText = "Auswahl"
        Me.Column19.Name = "Column19"
        Me.Column19.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column19.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column19.Width = 70
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.VA_AWT_chart_GrenzM)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(813, 510)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Diagramm"
    End Sub
End Class
