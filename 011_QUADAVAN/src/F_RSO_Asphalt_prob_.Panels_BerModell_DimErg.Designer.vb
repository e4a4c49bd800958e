Partial Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_Asphalt_prob_))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Label_TOF.Size = New System.Drawing.Size(61, 16)
        Label_TOF.TabIndex = 0
        Label_TOF.Text = "Auswahl:"
        '
        'Combo_ncT_RDO
        '
        Combo_ncT_RDO.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_ncT_RDO.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Combo_ncT_RDO.FormattingEnabled = True
        Combo_ncT_RDO.Location = New Point(204, 25)
        Combo_ncT_RDO.Name = "Combo_ncT_RDO"
        Combo_ncT_RDO.Size = New Size(142, 24)
        Combo_ncT_RDO.TabIndex = 12
        '
        'Combo_H_TOF
        '
        Combo_H_TOF.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_H_TOF.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Combo_H_TOF.FormattingEnabled = True
        Combo_H_TOF.Location = New Point(83, 55)
        Combo_H_TOF.Name = "Combo_H_TOF"
        Combo_H_TOF.Size = New Size(263, 24)
        Combo_H_TOF.TabIndex = 1
        '
        'Panel_XX_BerModell
        '
        Panel_XX_BerModell.BorderStyle = BorderStyle.Fixed3D
        Panel_XX_BerModell.Controls.Add(DataGrid_Subschichten)
        Panel_XX_BerModell.Controls.Add(Button_SubBearbeiten)
        Panel_XX_BerModell.Dock = DockStyle.Fill
        Panel_XX_BerModell.Location = New Point(0, 0)
        Panel_XX_BerModell.Name = "Panel_XX_BerModell"
        Panel_XX_BerModell.Size = New Size(995, 533)
        Panel_XX_BerModell.TabIndex = 16
        '
        'DataGrid_Subschichten
        '
        DataGrid_Subschichten.AllowDrop = True
        DataGrid_Subschichten.AllowUserToAddRows = False
        DataGrid_Subschichten.AllowUserToDeleteRows = False
        DataGrid_Subschichten.AllowUserToResizeColumns = False
        DataGrid_Subschichten.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGrid_Subschichten.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGrid_Subschichten.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_Subschichten.BorderStyle = BorderStyle.None
        DataGridViewCellStyle2.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = SystemColors.Control
        DataGridViewCellStyle2.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = DataGridViewTriState.True
        DataGrid_Subschichten.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGrid_Subschichten.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_Subschichten.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn1, DataGridViewComboBoxColumn1, DataGridViewTextBoxColumn2, DataGridViewTextBoxColumn3, DataGridViewTextBoxColumn4, DataGridViewTextBoxColumn5, DataGridViewTextBoxColumn6})
        DataGridViewCellStyle3.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = SystemColors.Window
        DataGridViewCellStyle3.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = DataGridViewTriState.[False]
        DataGrid_Subschichten.DefaultCellStyle = DataGridViewCellStyle3
        DataGrid_Subschichten.Location = New Point(12, 58)
        DataGrid_Subschichten.Name = "DataGrid_Subschichten"
        DataGridViewCellStyle4.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = SystemColors.Control
        DataGridViewCellStyle4.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = DataGridViewTriState.True
        DataGrid_Subschichten.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        DataGrid_Subschichten.RowHeadersVisible = False
        DataGrid_Subschichten.Size = New Size(712, 507)
        DataGrid_Subschichten.TabIndex = 5
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewTextBoxColumn1.HeaderText = "Schicht.-Nr."
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        DataGridViewTextBoxColumn1.ReadOnly = True
        DataGridViewTextBoxColumn1.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewComboBoxColumn1
        '
        DataGridViewComboBoxColumn1.HeaderText = "Mat.-Zuord."
        DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        DataGridViewComboBoxColumn1.Resizable = DataGridViewTriState.[True]
        DataGridViewComboBoxColumn1.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewComboBoxColumn1.Width = 140
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewTextBoxColumn2.HeaderText = "Kennung"
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        DataGridViewTextBoxColumn2.ReadOnly = True
        DataGridViewTextBoxColumn2.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewTextBoxColumn3.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn3.HeaderText = "Dicke [mm]"
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        DataGridViewTextBoxColumn3.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewTextBoxColumn4.HeaderText = "S Dicke [mm]"
        DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        DataGridViewTextBoxColumn4.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewTextBoxColumn5.HeaderText = "Verb.-Faktor"
        DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        DataGridViewTextBoxColumn5.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewTextBoxColumn6.HeaderText = "Querdehnz."
        DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        DataGridViewTextBoxColumn6.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn6.Width = 80
        '
        'Button_SubBearbeiten
        '
        Button_SubBearbeiten.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Button_SubBearbeiten.Location = New Point(9, 21)
        Button_SubBearbeiten.Name = "Button_SubBearbeiten"
        Button_SubBearbeiten.Size = New Size(195, 31)
        Button_SubBearbeiten.TabIndex = 6
        Button_SubBearbeiten.Text = "Berechnungsmodell bearbeiten"
        Button_SubBearbeiten.UseVisualStyleBackColor = True
        '
        'Panel_XX_DimErg
        '
        Panel_XX_DimErg.BorderStyle = BorderStyle.Fixed3D
        Panel_XX_DimErg.Controls.Add(GroupBox_Erg)
        Panel_XX_DimErg.Dock = DockStyle.Fill
        Panel_XX_DimErg.Location = New Point(0, 0)
        Panel_XX_DimErg.Name = "Panel_XX_DimErg"
        Panel_XX_DimErg.Size = New Size(995, 533)
        Panel_XX_DimErg.TabIndex = 17
        '
        'GroupBox_Erg
        '
        GroupBox_Erg.Controls.Add(DataGrid_Erg_Eingangsdaten)
        GroupBox_Erg.Controls.Add(TextBox_AW_NP)
        GroupBox_Erg.Controls.Add(Combo_NP)
        GroupBox_Erg.Controls.Add(Label_Erg_Ausgabe_NP)
        GroupBox_Erg.Controls.Add(Label_Erg_Ermüdungsstatus)
        GroupBox_Erg.Controls.Add(Chart_Erg)
        GroupBox_Erg.Controls.Add(DataGrid_Erg)
        GroupBox_Erg.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        GroupBox_Erg.Location = New Point(9, 21)
        GroupBox_Erg.Name = "GroupBox_Erg"
        GroupBox_Erg.Size = New Size(815, 544)
        GroupBox_Erg.TabIndex = 0
        GroupBox_Erg.TabStop = False
        GroupBox_Erg.Text = "Ergebnis der Dimensionierungsberechnung"
        '
        'DataGrid_Erg_Eingangsdaten
        '
        DataGrid_Erg_Eingangsdaten.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_Erg_Eingangsdaten.BorderStyle = BorderStyle.None
        DataGrid_Erg_Eingangsdaten.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_Erg_Eingangsdaten.ColumnHeadersVisible = False
        DataGrid_Erg_Eingangsdaten.Columns.AddRange(New DataGridViewColumn() {Column6, Column7})
        DataGrid_Erg_Eingangsdaten.Location = New Point(403, 327)
        DataGrid_Erg_Eingangsdaten.Name = "DataGrid_Erg_Eingangsdaten"
        DataGrid_Erg_Eingangsdaten.RowHeadersVisible = False
        DataGrid_Erg_Eingangsdaten.Size = New Size(405, 192)
        DataGrid_Erg_Eingangsdaten.TabIndex = 28
        '
        'Column6
        '
        Column6.HeaderText = "Column6"
        Column6.Name = "Column6"
        Column6.Width = 180
        '
        'Column7
        '
        Column7.HeaderText = "Column7"
        Column7.Name = "Column7"
        Column7.Width = 220
        '
        'TextBox_AW_NP
        '
        TextBox_AW_NP.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        TextBox_AW_NP.Location = New Point(296, 24)
        TextBox_AW_NP.Name = "TextBox_AW_NP"
        TextBox_AW_NP.ReadOnly = True
        TextBox_AW_NP.Size = New Size(89, 23)
        TextBox_AW_NP.TabIndex = 27
        '
        'Combo_NP
        '
        Combo_NP.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_NP.FormattingEnabled = True
        Combo_NP.Location = New Point(201, 24)
        Combo_NP.Name = "Combo_NP"
        Combo_NP.Size = New Size(89, 24)
        Combo_NP.TabIndex = 26
        '
        'Label_Erg_Ausgabe_NP
        '
        Label_Erg_Ausgabe_NP.AutoSize = True
        Label_Erg_Ausgabe_NP.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label_Erg_Ausgabe_NP.Location = New Point(6, 27)
        Label_Erg_Ausgabe_NP.Name = "Label_Erg_Ausgabe_NP"
        Label_Erg_Ausgabe_NP.Size = New Size(171, 16)
        Label_Erg_Ausgabe_NP.TabIndex = 25
        Label_Erg_Ausgabe_NP.Text = "Ausgabe für Nachweispunkt:"
        '
        'Label_Erg_Ermüdungsstatus
        '
        Label_Erg_Ermüdungsstatus.AutoSize = True
        Label_Erg_Ermüdungsstatus.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label_Erg_Ermüdungsstatus.Location = New Point(405, 29)
        Label_Erg_Ermüdungsstatus.Name = "Label_Erg_Ermüdungsstatus"
        Label_Erg_Ermüdungsstatus.Size = New Size(106, 16)
        Label_Erg_Ermüdungsstatus.TabIndex = 9
        Label_Erg_Ermüdungsstatus.Text = "Ermüdungsstatus"
        '
        'Chart_Erg
        '
        ChartArea1.AxisX.Title = "Nutzungszeitraum [Jahre]"
        ChartArea1.AxisX.TitleFont = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea1.AxisY.TitleFont = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Chart_Erg.ChartAreas.Add(ChartArea1)
        Chart_Erg.Cursor = Cursors.Hand
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Chart_Erg.Legends.Add(Legend1)
        Chart_Erg.Location = New Point(403, 56)
        Chart_Erg.Name = "Chart_Erg"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = Color.Blue
        Series1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Series1.Legend = "Legend1"
        Series1.Name = "Ermüdungsstatus"
        Chart_Erg.Series.Add(Series1)
        Chart_Erg.Size = New Size(405, 265)
        Chart_Erg.TabIndex = 8
        Chart_Erg.Text = "Chart1"
        '
        'DataGrid_Erg
        '
        DataGrid_Erg.AllowUserToAddRows = False
        DataGrid_Erg.AllowUserToDeleteRows = False
        DataGrid_Erg.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle5.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = SystemColors.Control
        DataGridViewCellStyle5.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = DataGridViewTriState.True
        DataGrid_Erg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        DataGrid_Erg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_Erg.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn10, DataGridViewTextBoxColumn11, DataGridViewTextBoxColumn15, DataGridViewTextBoxColumn17})
        DataGridViewCellStyle6.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = SystemColors.Window
        DataGridViewCellStyle6.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = DataGridViewTriState.[False]
        DataGrid_Erg.DefaultCellStyle = DataGridViewCellStyle6
        DataGrid_Erg.Location = New Point(9, 56)
        DataGrid_Erg.Name = "DataGrid_Erg"
        DataGrid_Erg.RowHeadersVisible = False
        DataGrid_Erg.Size = New Size(388, 463)
        DataGrid_Erg.TabIndex = 1
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewTextBoxColumn10.HeaderText = "Nutz.-Jahr"
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        DataGridViewTextBoxColumn10.ReadOnly = True
        DataGridViewTextBoxColumn10.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn10.Width = 70
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewTextBoxColumn11.HeaderText = "Achsübergänge"
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        DataGridViewTextBoxColumn11.ReadOnly = True
        DataGridViewTextBoxColumn11.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn15
        '
        DataGridViewTextBoxColumn15.HeaderText = "Summe AÜ"
        DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        DataGridViewTextBoxColumn15.ReadOnly = True
        DataGridViewTextBoxColumn15.SortMode = DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn17
        '
        DataGridViewTextBoxColumn17.HeaderText = "Erm.-Status"
        DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        DataGridViewTextBoxColumn17.ReadOnly = True
        DataGridViewTextBoxColumn17.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn17.Width = 80
        '
        'Panel_RStO_MinDicke
        '
        Panel_RStO_MinDicke.BorderStyle = BorderStyle.Fixed3D
        Panel_RStO_MinDicke.Controls.Add(RStO_GroupBox_MDicke)
        Panel_RStO_MinDicke.Controls.Add(RStO_GroupBox_MMDicken)
        Panel_RStO_MinDicke.Controls.Add(RStO_GroupBox_ADicke)
        Panel_RStO_MinDicke.Controls.Add(RStO_Label_Mindestdicke)
        Panel_RStO_MinDicke.Dock = DockStyle.Fill
        Panel_RStO_MinDicke.Location = New Point(0, 0)
        Panel_RStO_MinDicke.Name = "Panel_RStO_MinDicke"
        Panel_RStO_MinDicke.Size = New Size(995, 533)
        Panel_RStO_MinDicke.TabIndex = 0
        '
        'RStO_GroupBox_MDicke
        '
        RStO_GroupBox_MDicke.Controls.Add(RStO_Button_MDuebernehmen)
        RStO_GroupBox_MDicke.Controls.Add(Label295)
        RStO_GroupBox_MDicke.Controls.Add(RStO_txt_MinDicke)
        RStO_GroupBox_MDicke.Controls.Add(RStO_Label_MinDicke)
        RStO_GroupBox_MDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_GroupBox_MDicke.Location = New Point(15, 416)
        RStO_GroupBox_MDicke.Name = "RStO_GroupBox_MDicke"
        RStO_GroupBox_MDicke.Size = New Size(710, 87)
        RStO_GroupBox_MDicke.TabIndex = 75
        RStO_GroupBox_MDicke.TabStop = False
        RStO_GroupBox_MDicke.Text = "Mindestdicke des frostsicheren Oberbaus"
        '
        'RStO_Button_MDuebernehmen
        '
        RStO_Button_MDuebernehmen.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Button_MDuebernehmen.Location = New Point(546, 34)
        RStO_Button_MDuebernehmen.Name = "RStO_Button_MDuebernehmen"
        RStO_Button_MDuebernehmen.Size = New Size(112, 24)
        RStO_Button_MDuebernehmen.TabIndex = 70
        RStO_Button_MDuebernehmen.Text = "übernehmen"
        RStO_Button_MDuebernehmen.UseVisualStyleBackColor = True
        '
        'Label295
        '
        Label295.AutoSize = True
        Label295.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label295.Location = New Point(492, 37)
        Label295.Name = "Label295"
        Label295.Size = New Size(25, 16)
        Label295.TabIndex = 69
        Label295.Text = "cm"
        '
        'RStO_txt_MinDicke
        '
        RStO_txt_MinDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_MinDicke.Location = New Point(396, 34)
        RStO_txt_MinDicke.Name = "RStO_txt_MinDicke"
        RStO_txt_MinDicke.ReadOnly = True
        RStO_txt_MinDicke.Size = New Size(90, 23)
        RStO_txt_MinDicke.TabIndex = 68
        '
        'RStO_Label_MinDicke
        '
        RStO_Label_MinDicke.AutoSize = True
        RStO_Label_MinDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_MinDicke.Location = New Point(287, 37)
        RStO_Label_MinDicke.Name = "RStO_Label_MinDicke"
        RStO_Label_MinDicke.Size = New Size(90, 16)
        RStO_Label_MinDicke.TabIndex = 67
        RStO_Label_MinDicke.Text = "Mindestdicke :"
        '
        'RStO_GroupBox_MMDicken
        '
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_Grad)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_Wasser)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_KlimaU)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_FZone)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_Rand)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Zeile)
        RStO_GroupBox_MMDicken.Controls.Add(Label6)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_KlimaU_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label293)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_Rand_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label292)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_Wasser_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label291)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_Grad_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label290)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_FZone_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_MMDicke)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_KlimaU)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Rand)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Wasser)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Grad)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_FZone)
        RStO_GroupBox_MMDicken.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_GroupBox_MMDicken.Location = New Point(15, 188)
        RStO_GroupBox_MMDicken.Name = "RStO_GroupBox_MMDicken"
        RStO_GroupBox_MMDicken.Size = New Size(709, 221)
        RStO_GroupBox_MMDicken.TabIndex = 74
        RStO_GroupBox_MMDicken.TabStop = False
        RStO_GroupBox_MMDicken.Text = "Mehr- oder Minderdicken infolge örtlicher Verhältnisse"
        '
        'RStO_Combo_Grad
        '
        RStO_Combo_Grad.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_Grad.FormattingEnabled = True
        RStO_Combo_Grad.Items.AddRange(New Object() {"(4.1) Einschnitt, Anschnitt", "(4.2) Geländehöhe bis Damm <=2,0m", "(4.3) Damm >2,0m"})
        RStO_Combo_Grad.Location = New Point(195, 142)
        RStO_Combo_Grad.Name = "RStO_Combo_Grad"
        RStO_Combo_Grad.Size = New Size(194, 22)
        RStO_Combo_Grad.TabIndex = 72
        '
        'RStO_Combo_Wasser
        '
        RStO_Combo_Wasser.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_Wasser.FormattingEnabled = True
        RStO_Combo_Wasser.Items.AddRange(New Object() {"(3.1) kein Grund- und Schichtenwasser bis 1,5m", "(3.2) Grund- und Schichtenwasser höher als 1,5m"})
        RStO_Combo_Wasser.Location = New Point(195, 113)
        RStO_Combo_Wasser.Name = "RStO_Combo_Wasser"
        RStO_Combo_Wasser.Size = New Size(194, 22)
        RStO_Combo_Wasser.TabIndex = 71
        '
        'RStO_Combo_KlimaU
        '
        RStO_Combo_KlimaU.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_KlimaU.FormattingEnabled = True
        RStO_Combo_KlimaU.Items.AddRange(New Object() {"(2.1) ungünstige Klimaeinflüsse", "(2.2) keine besonderen Klimaeinflüsse", "(2.3) günstige Klimaeinflüsse"})
        RStO_Combo_KlimaU.Location = New Point(195, 83)
        RStO_Combo_KlimaU.Name = "RStO_Combo_KlimaU"
        RStO_Combo_KlimaU.Size = New Size(194, 22)
        RStO_Combo_KlimaU.TabIndex = 70
        '
        'RStO_Combo_FZone
        '
        RStO_Combo_FZone.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_FZone.FormattingEnabled = True
        RStO_Combo_FZone.Items.AddRange(New Object() {"(1.1) Zone I", "(1.2) Zone II", "(1.3) Zone III"})
        RStO_Combo_FZone.Location = New Point(195, 55)
        RStO_Combo_FZone.Name = "RStO_Combo_FZone"
        RStO_Combo_FZone.Size = New Size(194, 22)
        RStO_Combo_FZone.TabIndex = 69
        '
        'RStO_Combo_Rand
        '
        RStO_Combo_Rand.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_Rand.FormattingEnabled = True
        RStO_Combo_Rand.Items.AddRange(New Object() {"(5.1) Entwässerung über Mulden, Gräben, Böschungen", "(5.2) Entwässerung über Rinnen und Abläufe"})
        RStO_Combo_Rand.Location = New Point(195, 170)
        RStO_Combo_Rand.Name = "RStO_Combo_Rand"
        RStO_Combo_Rand.Size = New Size(194, 22)
        RStO_Combo_Rand.TabIndex = 68
        '
        'RStO_Label_Zeile
        '
        RStO_Label_Zeile.AutoSize = True
        RStO_Label_Zeile.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Zeile.Location = New Point(206, 25)
        RStO_Label_Zeile.Name = "RStO_Label_Zeile"
        RStO_Label_Zeile.Size = New Size(35, 16)
        RStO_Label_Zeile.TabIndex = 67
        RStO_Label_Zeile.Text = "Zeile"
        '
        'Label6
        '
        Label6.AutoSize = True
        Label6.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New Point(493, 87)
        Label6.Name = "Label6"
        Label6.Size = New Size(25, 16)
        Label6.TabIndex = 66
        Label6.Text = "cm"
        '
        'RStO_txt_KlimaU_Wert
        '
        RStO_txt_KlimaU_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_KlimaU_Wert.Location = New Point(397, 84)
        RStO_txt_KlimaU_Wert.Name = "RStO_txt_KlimaU_Wert"
        RStO_txt_KlimaU_Wert.ReadOnly = True
        RStO_txt_KlimaU_Wert.Size = New Size(90, 23)
        RStO_txt_KlimaU_Wert.TabIndex = 65
        '
        'Label293
        '
        Label293.AutoSize = True
        Label293.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label293.Location = New Point(492, 174)
        Label293.Name = "Label293"
        Label293.Size = New Size(25, 16)
        Label293.TabIndex = 64
        Label293.Text = "cm"
        '
        'RStO_txt_Rand_Wert
        '
        RStO_txt_Rand_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_Rand_Wert.Location = New Point(396, 171)
        RStO_txt_Rand_Wert.Name = "RStO_txt_Rand_Wert"
        RStO_txt_Rand_Wert.ReadOnly = True
        RStO_txt_Rand_Wert.Size = New Size(90, 23)
        RStO_txt_Rand_Wert.TabIndex = 63
        '
        'Label292
        '
        Label292.AutoSize = True
        Label292.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label292.Location = New Point(493, 116)
        Label292.Name = "Label292"
        Label292.Size = New Size(25, 16)
        Label292.TabIndex = 62
        Label292.Text = "cm"
        '
        'RStO_txt_Wasser_Wert
        '
        RStO_txt_Wasser_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_Wasser_Wert.Location = New Point(397, 113)
        RStO_txt_Wasser_Wert.Name = "RStO_txt_Wasser_Wert"
        RStO_txt_Wasser_Wert.ReadOnly = True
        RStO_txt_Wasser_Wert.Size = New Size(90, 23)
        RStO_txt_Wasser_Wert.TabIndex = 61
        '
        'Label291
        '
        Label291.AutoSize = True
        Label291.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label291.Location = New Point(493, 145)
        Label291.Name = "Label291"
        Label291.Size = New Size(25, 16)
        Label291.TabIndex = 60
        Label291.Text = "cm"
        '
        'RStO_txt_Grad_Wert
        '
        RStO_txt_Grad_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_Grad_Wert.Location = New Point(397, 142)
        RStO_txt_Grad_Wert.Name = "RStO_txt_Grad_Wert"
        RStO_txt_Grad_Wert.ReadOnly = True
        RStO_txt_Grad_Wert.Size = New Size(90, 23)
        RStO_txt_Grad_Wert.TabIndex = 59
        '
        'Label290
        '
        Label290.AutoSize = True
        Label290.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label290.Location = New Point(493, 58)
        Label290.Name = "Label290"
        Label290.Size = New Size(25, 16)
        Label290.TabIndex = 58
        Label290.Text = "cm"
        '
        'RStO_txt_FZone_Wert
        '
        RStO_txt_FZone_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_FZone_Wert.Location = New Point(397, 55)
        RStO_txt_FZone_Wert.Name = "RStO_txt_FZone_Wert"
        RStO_txt_FZone_Wert.ReadOnly = True
        RStO_txt_FZone_Wert.Size = New Size(90, 23)
        RStO_txt_FZone_Wert.TabIndex = 57
        '
        'RStO_Label_MMDicke
        '
        RStO_Label_MMDicke.AutoSize = True
        RStO_Label_MMDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_MMDicke.Location = New Point(393, 25)
        RStO_Label_MMDicke.Name = "RStO_Label_MMDicke"
        RStO_Label_MMDicke.Size = New Size(151, 16)
        RStO_Label_MMDicke.TabIndex = 56
        RStO_Label_MMDicke.Text = "Mehr- oder Minderdicken"
        '
        'RStO_Label_KlimaU
        '
        RStO_Label_KlimaU.AutoSize = True
        RStO_Label_KlimaU.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_KlimaU.Location = New Point(6, 87)
        RStO_Label_KlimaU.Name = "RStO_Label_KlimaU"
        RStO_Label_KlimaU.Size = New Size(117, 16)
        RStO_Label_KlimaU.TabIndex = 55
        RStO_Label_KlimaU.Text = "Klimaunterschiede:"
        '
        'RStO_Label_Rand
        '
        RStO_Label_Rand.AutoSize = True
        RStO_Label_Rand.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Rand.Location = New Point(6, 174)
        RStO_Label_Rand.Name = "RStO_Label_Rand"
        RStO_Label_Rand.Size = New Size(183, 16)
        RStO_Label_Rand.TabIndex = 50
        RStO_Label_Rand.Text = "Ausführung der Randbereiche:"
        '
        'RStO_Label_Wasser
        '
        RStO_Label_Wasser.AutoSize = True
        RStO_Label_Wasser.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Wasser.Location = New Point(6, 116)
        RStO_Label_Wasser.Name = "RStO_Label_Wasser"
        RStO_Label_Wasser.Size = New Size(124, 16)
        RStO_Label_Wasser.TabIndex = 47
        RStO_Label_Wasser.Text = "Wasserverhältnisse:"
        '
        'RStO_Label_Grad
        '
        RStO_Label_Grad.AutoSize = True
        RStO_Label_Grad.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Grad.Location = New Point(6, 145)
        RStO_Label_Grad.Name = "RStO_Label_Grad"
        RStO_Label_Grad.Size = New Size(122, 16)
        RStO_Label_Grad.TabIndex = 44
        RStO_Label_Grad.Text = "Lage der Gradiente:"
        '
        'RStO_Label_FZone
        '
        RStO_Label_FZone.AutoSize = True
        RStO_Label_FZone.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_FZone.Location = New Point(6, 58)
        RStO_Label_FZone.Name = "RStO_Label_FZone"
        RStO_Label_FZone.Size = New Size(104, 16)
        RStO_Label_FZone.TabIndex = 41
        RStO_Label_FZone.Text = "Frosteinwirkung:"
        '
        'RStO_GroupBox_ADicke
        '
        RStO_GroupBox_ADicke.Controls.Add(Label7)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Combo_FEK)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Label_ADicke)
        RStO_GroupBox_ADicke.Controls.Add(RStO_txt_ADicke)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Label_FEK)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Combo_BKL)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Label_BKL)
        RStO_GroupBox_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_GroupBox_ADicke.Location = New Point(15, 52)
        RStO_GroupBox_ADicke.Name = "RStO_GroupBox_ADicke"
        RStO_GroupBox_ADicke.Size = New Size(709, 130)
        RStO_GroupBox_ADicke.TabIndex = 73
        RStO_GroupBox_ADicke.TabStop = False
        RStO_GroupBox_ADicke.Text = "Ausgangswerte für die Bestimmung der Mindestdicke"
        '
        'Label7
        '
        Label7.AutoSize = True
        Label7.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New Point(492, 94)
        Label7.Name = "Label7"
        Label7.Size = New Size(25, 16)
        Label7.TabIndex = 59
        Label7.Text = "cm"
        '
        'RStO_Combo_FEK
        '
        RStO_Combo_FEK.DropDownStyle = ComboBoxStyle.DropDownList
        RStO_Combo_FEK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_FEK.FormattingEnabled = True
        RStO_Combo_FEK.Items.AddRange(New Object() {"F2", "F3"})
        RStO_Combo_FEK.Location = New Point(249, 61)
        RStO_Combo_FEK.Name = "RStO_Combo_FEK"
        RStO_Combo_FEK.Size = New Size(90, 24)
        RStO_Combo_FEK.TabIndex = 32
        '
        'RStO_Label_ADicke
        '
        RStO_Label_ADicke.AutoSize = True
        RStO_Label_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_ADicke.Location = New Point(6, 94)
        RStO_Label_ADicke.Name = "RStO_Label_ADicke"
        RStO_Label_ADicke.Size = New Size(282, 16)
        RStO_Label_ADicke.TabIndex = 31
        RStO_Label_ADicke.Text = "Ausgangsdicke entsprechend Belastungsklasse :"
        '
        'RStO_txt_ADicke
        '
        RStO_txt_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_ADicke.Location = New Point(397, 91)
        RStO_txt_ADicke.Name = "RStO_txt_ADicke"
        RStO_txt_ADicke.ReadOnly = True
        RStO_txt_ADicke.Size = New Size(89, 23)
        RStO_txt_ADicke.TabIndex = 29
        '
        'RStO_Label_FEK
        '
        RStO_Label_FEK.AutoSize = True
        RStO_Label_FEK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_FEK.Location = New Point(6, 65)
        RStO_Label_FEK.Name = "RStO_Label_FEK"
        RStO_Label_FEK.Size = New Size(172, 16)
        RStO_Label_FEK.TabIndex = 27
        RStO_Label_FEK.Text = "Frostempfindlichkeitsklasse :"
        '
        'RStO_Combo_BKL
        '
        RStO_Combo_BKL.DropDownStyle = ComboBoxStyle.DropDownList
        RStO_Combo_BKL.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_BKL.FormattingEnabled = True
        RStO_Combo_BKL.Items.AddRange(New Object() {"BK100", "BK32", "BK10", "BK3,2", "BK1,8", "BK1,0", "BK0,3"})
        RStO_Combo_BKL.Location = New Point(249, 31)
        RStO_Combo_BKL.Name = "RStO_Combo_BKL"
        RStO_Combo_BKL.Size = New Size(90, 24)
        RStO_Combo_BKL.TabIndex = 26
        '
        'RStO_Label_BKL
        '
        RStO_Label_BKL.AutoSize = True
        RStO_Label_BKL.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_BKL.Location = New Point(6, 37)
        RStO_Label_BKL.Name = "RStO_Label_BKL"
        RStO_Label_BKL.Size = New Size(113, 16)
        RStO_Label_BKL.TabIndex = 25
        RStO_Label_BKL.Text = "Belastungsklasse :"
        '
        'RStO_Label_Mindestdicke
        '
        RStO_Label_Mindestdicke.AutoSize = True
        RStO_Label_Mindestdicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Mindestdicke.Location = New Point(21, 21)
        RStO_Label_Mindestdicke.Name = "RStO_Label_Mindestdicke"
        RStO_Label_Mindestdicke.Size = New Size(384, 16)
        RStO_Label_Mindestdicke.TabIndex = 72
        RStO_Label_Mindestdicke.Text = "Bestimmung der Mindestdicke des frostsicheren Oberbaus"
        '
        'Panel_Menue
        '
        Panel_Menue.Controls.Add(PicBox_Help)
        Panel_Menue.Controls.Add(PicBox_open)
        Panel_Menue.Controls.Add(PicBox_Print)
        Panel_Menue.Controls.Add(PicBox_Calc)
        Panel_Menue.Controls.Add(PicBox_Save)
        Panel_Menue.Controls.Add(PicBox_New)
        Panel_Menue.Controls.Add(PicBox_Back)
        Panel_Menue.Dock = DockStyle.Fill
        Panel_Menue.Location = New Point(3, 28)
        Panel_Menue.Name = "Panel_Menue"
        Panel_Menue.Size = New Size(1189, 34)
        Panel_Menue.TabIndex = 2
        '
        'PicBox_Help
        '
        PicBox_Help.Cursor = Cursors.Hand
        PicBox_Help.Image = CType(resources.GetObject("PicBox_Help.Image"), Image)
        PicBox_Help.Location = New Point(415, 6)
        PicBox_Help.Margin = New Padding(15, 3, 3, 3)
        PicBox_Help.Name = "PicBox_Help"
        PicBox_Help.Size = New Size(25, 25)
        PicBox_Help.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Help.TabIndex = 6
        PicBox_Help.TabStop = False
        '
        'PicBox_open
        '
        PicBox_open.Cursor = Cursors.Hand
        PicBox_open.Image = CType(resources.GetObject("PicBox_open.Image"), Image)
        PicBox_open.Location = New Point(243, 6)
        PicBox_open.Margin = New Padding(15, 3, 3, 3)
        PicBox_open.Name = "PicBox_open"
        PicBox_open.Size = New Size(25, 25)
        PicBox_open.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_open.TabIndex = 5
        PicBox_open.TabStop = False
        '
        'PicBox_Print
        '
        PicBox_Print.Cursor = Cursors.Hand
        PicBox_Print.Image = CType(resources.GetObject("PicBox_Print.Image"), Image)
        PicBox_Print.Location = New Point(372, 6)
        PicBox_Print.Margin = New Padding(15, 3, 3, 3)
        PicBox_Print.Name = "PicBox_Print"
        PicBox_Print.Size = New Size(25, 25)
        PicBox_Print.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Print.TabIndex = 4
        PicBox_Print.TabStop = False
        '
        'PicBox_Calc
        '
        PicBox_Calc.Cursor = Cursors.Hand
        PicBox_Calc.Image = CType(resources.GetObject("PicBox_Calc.Image"), Image)
        PicBox_Calc.Location = New Point(329, 6)
        PicBox_Calc.Margin = New Padding(15, 3, 3, 3)
        PicBox_Calc.Name = "PicBox_Calc"
        PicBox_Calc.Size = New Size(25, 25)
        PicBox_Calc.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Calc.TabIndex = 3
        PicBox_Calc.TabStop = False
        '
        'PicBox_Save
        '
        PicBox_Save.Cursor = Cursors.Hand
        PicBox_Save.Image = CType(resources.GetObject("PicBox_Save.Image"), Image)
        PicBox_Save.Location = New Point(286, 6)
        PicBox_Save.Margin = New Padding(15, 3, 3, 3)
        PicBox_Save.Name = "PicBox_Save"
        PicBox_Save.Size = New Size(25, 25)
        PicBox_Save.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Save.TabIndex = 2
        PicBox_Save.TabStop = False
        '
        'PicBox_New
        '
        PicBox_New.Cursor = Cursors.Hand
        PicBox_New.Image = CType(resources.GetObject("PicBox_New.Image"), Image)
        PicBox_New.Location = New Point(200, 6)
        PicBox_New.Margin = New Padding(15, 3, 3, 3)
        PicBox_New.Name = "PicBox_New"
        PicBox_New.Size = New Size(25, 25)
        PicBox_New.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_New.TabIndex = 1
        PicBox_New.TabStop = False
        '
        'PicBox_Back
        '
        PicBox_Back.Cursor = Cursors.Hand
        PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), Image)
        PicBox_Back.Location = New Point(9, 6)
        PicBox_Back.Name = "PicBox_Back"
        PicBox_Back.Size = New Size(25, 25)
        PicBox_Back.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Back.TabIndex = 0
        PicBox_Back.TabStop = False
        '
        'F_RSO_Asphalt_prob_
        '
        AutoScaleDimensions = New SizeF(7.0!, 16.0!)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        ClientSize = New Size(1425, 643)
        Controls.Add(TableLayoutPanel1)
        Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(3, 4, 3, 4)
        Name = "F_RSO_Asphalt_prob_"
        Text = "F_RSO_Asphalt_prob_"
        WindowState = FormWindowState.Maximized
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel_Status.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        CType(PicBox_Modul, ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel2.ResumeLayout(False)
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        Panel_Statusbox.ResumeLayout(False)
        Panel_Statusbox.PerformLayout()
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        Panel_Status.ResumeLayout(False)
        Panel_Status.PerformLayout()
        CType(Main_PicBox_BMod, ComponentModel.ISupportInitialize).EndInit()
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        TableLayoutPanel4.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel_RSO_Main.ResumeLayout(False)
        Panel_0_Startansicht.ResumeLayout(False)
        Panel_0_Startansicht.PerformLayout()
        Panel_2_Disk_SDicke.ResumeLayout(False)
        Prob_GroupBox_AuswSDicke.ResumeLayout(False)
        Prob_GroupBox_AuswSDicke.PerformLayout()
        Prob_GroupBox_DiskrSDicke.ResumeLayout(False)
        CType(Prob_DataGrid_SDicke_Diskr, ComponentModel.ISupportInitialize).EndInit()
        Panel_9_ProbErg.ResumeLayout(False)
        Prob_GroupBox_ErgProb.ResumeLayout(False)
        Prob_GroupBox_ErgProb.PerformLayout()
        CType(Prob_DataGrid_Erg_EDaten, ComponentModel.ISupportInitialize).EndInit()
        CType(Prob_Chart_Erg, ComponentModel.ISupportInitialize).EndInit()
        CType(Prob_DataGrid_Erg, ComponentModel.ISupportInitialize).EndInit()
        Panel_10_ProbErgEinzel.ResumeLayout(False)
        Panel_10_ProbErgEinzel.PerformLayout()
        CType(Prob_Chart_Erg_einzel, ComponentModel.ISupportInitialize).EndInit()
        Prob_GroupBox_AusDErm.ResumeLayout(False)
        CType(Prob_Erg_DataGrid_Erm, ComponentModel.ISupportInitialize).EndInit()
        Prob_GroupBoxAusDSDicke.ResumeLayout(False)
        CType(Prob_Erg_DataGrid_SDicke, ComponentModel.ISupportInitialize).EndInit()
        Prob_GroupBox_AusDSteif.ResumeLayout(False)
        CType(Prob_Erg_DataGrid_MasterE, ComponentModel.ISupportInitialize).EndInit()
        Panel_7_Nutzungsdauer.ResumeLayout(False)
        GroupBox_maxAusfW.ResumeLayout(False)
        GroupBox_maxAusfW.PerformLayout()
        CType(NumUpDown_AusfW, ComponentModel.ISupportInitialize).EndInit()
        GroupBox_ND.ResumeLayout(False)
        GroupBox_ND.PerformLayout()
        Panel_4_NP.ResumeLayout(False)
        Panel_4_NP.PerformLayout()
        CType(DataGrid_NP, ComponentModel.ISupportInitialize).EndInit()
        Panel_8_Anpassungsfaktoren.ResumeLayout(False)
        GroupBox_RDO_Q_Beanspr.ResumeLayout(False)
        GroupBox_RDO_Q_Beanspr.PerformLayout()
        GroupBox_ParaRDO_A.ResumeLayout(False)
        GroupBox_ParaRDO_A.PerformLayout()
        Panel_5_Verkehr.ResumeLayout(False)
        GroupBox_ALK_Diagramm.ResumeLayout(False)
        CType(Chart_H_ALK, ComponentModel.ISupportInitialize).EndInit()
        GroupBox_ALK.ResumeLayout(False)
        GroupBox_ALK.PerformLayout()
        GroupBox_VBel.ResumeLayout(False)
        GroupBox_VBel.PerformLayout()
        Panel_3_Disk_Mat.ResumeLayout(False)
        Prob_GroupBox_DiskrMat.ResumeLayout(False)
        CType(Prob_DataGrid_Material_Diskr, ComponentModel.ISupportInitialize).EndInit()
        Panel_1_KAufbau.ResumeLayout(False)
        GroupBox_Vorschau.ResumeLayout(False)
        CType(Picbox_Vorschau, ComponentModel.ISupportInitialize).EndInit()
        GroupBox_KAufbau.ResumeLayout(False)
        GroupBox_KAufbau.PerformLayout()
        CType(DataGrid_Schichtenverbund, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGrid_KAufbau, ComponentModel.ISupportInitialize).EndInit()
        Panel_6_Temperaturzone.ResumeLayout(False)
        GroupBox1.ResumeLayout(False)
        CType(Chart_H_TOF, ComponentModel.ISupportInitialize).EndInit()
        GroupBox_TOF.ResumeLayout(False)
        GroupBox_TOF.PerformLayout()
        Panel_XX_BerModell.ResumeLayout(False)
        CType(DataGrid_Subschichten, ComponentModel.ISupportInitialize).EndInit()
        Panel_XX_DimErg.ResumeLayout(False)
        GroupBox_Erg.ResumeLayout(False)
        GroupBox_Erg.PerformLayout()
        CType(DataGrid_Erg_Eingangsdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(Chart_Erg, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGrid_Erg, ComponentModel.ISupportInitialize).EndInit()
        Panel_RStO_MinDicke.ResumeLayout(False)
        Panel_RStO_MinDicke.PerformLayout()
        RStO_GroupBox_MDicke.ResumeLayout(False)
        RStO_GroupBox_MDicke.PerformLayout()
        RStO_GroupBox_MMDicken.ResumeLayout(False)
        RStO_GroupBox_MMDicken.PerformLayout()
        RStO_GroupBox_ADicke.ResumeLayout(False)
        RStO_GroupBox_ADicke.PerformLayout()
        Panel_Menue.ResumeLayout(False)
        CType(PicBox_Help, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_open, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Print, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Calc, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Save, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_New, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Back, ComponentModel.ISupportInitialize).EndInit()
        ResumeLayout(False)

    End Sub

End Class
