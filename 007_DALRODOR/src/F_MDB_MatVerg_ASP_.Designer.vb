<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MDB_MatVerg_ASP_
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series4 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_MatVerg_ASP_))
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
        Me.DataGrid_MatAuswahl = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label_Auswahl = New System.Windows.Forms.Label()
        Me.Button_Aktualisieren = New System.Windows.Forms.Button()
        CType(Me.MDB_Chart4_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart3_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart2_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart1_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_MatAuswahl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_chart_Kaelte
        '
        Me.Label_chart_Kaelte.AutoSize = True
        Me.Label_chart_Kaelte.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_Kaelte.Location = New System.Drawing.Point(665, 290)
        Me.Label_chart_Kaelte.Name = "Label_chart_Kaelte"
        Me.Label_chart_Kaelte.Size = New System.Drawing.Size(89, 16)
        Me.Label_chart_Kaelte.TabIndex = 81
        Me.Label_chart_Kaelte.Text = "Kälteverhalten"
        '
        'MDB_Chart4_ASP
        '
        ChartArea4.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisX.Title = "Temperatur [°C]"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea4.AxisY.Title = "kryogene Spannung [N/mm²]"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.Name = "ChartArea1"
        ChartArea4.Position.Auto = False
        ChartArea4.Position.Height = 100.0!
        ChartArea4.Position.Width = 100.0!
        Me.MDB_Chart4_ASP.ChartAreas.Add(ChartArea4)
        Me.MDB_Chart4_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend4.DockedToChartArea = "ChartArea1"
        Legend4.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend4.IsTextAutoFit = False
        Legend4.Name = "Legend1"
        Legend4.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart4_ASP.Legends.Add(Legend4)
        Me.MDB_Chart4_ASP.Location = New System.Drawing.Point(668, 309)
        Me.MDB_Chart4_ASP.Name = "MDB_Chart4_ASP"
        Me.MDB_Chart4_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series4.BorderWidth = 2
        Series4.ChartArea = "ChartArea1"
        Series4.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series4.Color = System.Drawing.Color.Blue
        Series4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series4.Legend = "Legend1"
        Series4.Name = "T-kryog.Sp.-Funktion"
        Me.MDB_Chart4_ASP.Series.Add(Series4)
        Me.MDB_Chart4_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart4_ASP.TabIndex = 80
        Me.MDB_Chart4_ASP.Text = "Chart1"
        '
        'MDB_Chart3_ASP
        '
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisX.Title = "elastische Anfangsdehnung"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY.Title = "Lastwechselzahl N_Makro"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.Name = "ChartArea1"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 100.0!
        ChartArea3.Position.Width = 100.0!
        Me.MDB_Chart3_ASP.ChartAreas.Add(ChartArea3)
        Me.MDB_Chart3_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend3.DockedToChartArea = "ChartArea1"
        Legend3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.IsTextAutoFit = False
        Legend3.Name = "Legend1"
        Legend3.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart3_ASP.Legends.Add(Legend3)
        Me.MDB_Chart3_ASP.Location = New System.Drawing.Point(312, 309)
        Me.MDB_Chart3_ASP.Name = "MDB_Chart3_ASP"
        Me.MDB_Chart3_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series3.BorderWidth = 2
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Blue
        Series3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series3.Legend = "Legend1"
        Series3.Name = "Ermüdungsfunktion"
        Me.MDB_Chart3_ASP.Series.Add(Series3)
        Me.MDB_Chart3_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart3_ASP.TabIndex = 79
        Me.MDB_Chart3_ASP.Text = "Chart3_ADS"
        '
        'Label_chart_Erm
        '
        Me.Label_chart_Erm.AutoSize = True
        Me.Label_chart_Erm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_Erm.Location = New System.Drawing.Point(309, 290)
        Me.Label_chart_Erm.Name = "Label_chart_Erm"
        Me.Label_chart_Erm.Size = New System.Drawing.Size(117, 16)
        Me.Label_chart_Erm.TabIndex = 78
        Me.Label_chart_Erm.Text = "Ermüdungsfunktion"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(996, 6)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 16)
        Me.Label20.TabIndex = 77
        Me.Label20.Text = "Hz"
        '
        'MDB_txt_F_ASP
        '
        Me.MDB_txt_F_ASP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_txt_F_ASP.Location = New System.Drawing.Point(953, 3)
        Me.MDB_txt_F_ASP.Name = "MDB_txt_F_ASP"
        Me.MDB_txt_F_ASP.ReadOnly = True
        Me.MDB_txt_F_ASP.Size = New System.Drawing.Size(40, 23)
        Me.MDB_txt_F_ASP.TabIndex = 76
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(926, 6)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 16)
        Me.Label19.TabIndex = 75
        Me.Label19.Text = "f="
        '
        'Label_chart_ETF
        '
        Me.Label_chart_ETF.AutoSize = True
        Me.Label_chart_ETF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_ETF.Location = New System.Drawing.Point(665, 9)
        Me.Label_chart_ETF.Name = "Label_chart_ETF"
        Me.Label_chart_ETF.Size = New System.Drawing.Size(231, 16)
        Me.Label_chart_ETF.TabIndex = 74
        Me.Label_chart_ETF.Text = "Steifigkeitsmodul-Temperatur-Funktion"
        '
        'MDB_Chart2_ASP
        '
        ChartArea2.AxisX.IsLabelAutoFit = False
        ChartArea2.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisX.Title = "T [°C]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.IsLabelAutoFit = False
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 100.0!
        ChartArea2.Position.Width = 100.0!
        Me.MDB_Chart2_ASP.ChartAreas.Add(ChartArea2)
        Me.MDB_Chart2_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.Name = "Legend1"
        Legend2.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart2_ASP.Legends.Add(Legend2)
        Me.MDB_Chart2_ASP.Location = New System.Drawing.Point(668, 28)
        Me.MDB_Chart2_ASP.Name = "MDB_Chart2_ASP"
        Me.MDB_Chart2_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Blue
        Series2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series2.Legend = "Legend1"
        Series2.Name = "E-T-Funktion"
        Me.MDB_Chart2_ASP.Series.Add(Series2)
        Me.MDB_Chart2_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart2_ASP.TabIndex = 73
        Me.MDB_Chart2_ASP.Text = "Chart2_ADS"
        '
        'MDB_Chart1_ASP
        '
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.Title = "x* (T,f) [-]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 100.0!
        ChartArea1.Position.Width = 100.0!
        Me.MDB_Chart1_ASP.ChartAreas.Add(ChartArea1)
        Me.MDB_Chart1_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart1_ASP.Legends.Add(Legend1)
        Me.MDB_Chart1_ASP.Location = New System.Drawing.Point(311, 28)
        Me.MDB_Chart1_ASP.Name = "MDB_Chart1_ASP"
        Me.MDB_Chart1_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Blue
        Series1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Legend = "Legend1"
        Series1.Name = "E-Modul"
        Me.MDB_Chart1_ASP.Series.Add(Series1)
        Me.MDB_Chart1_ASP.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart1_ASP.TabIndex = 72
        Me.MDB_Chart1_ASP.Text = "Chart1_ADS"
        '
        'Label_chart_Hauptkurve
        '
        Me.Label_chart_Hauptkurve.AutoSize = True
        Me.Label_chart_Hauptkurve.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_Hauptkurve.Location = New System.Drawing.Point(308, 9)
        Me.Label_chart_Hauptkurve.Name = "Label_chart_Hauptkurve"
        Me.Label_chart_Hauptkurve.Size = New System.Drawing.Size(72, 16)
        Me.Label_chart_Hauptkurve.TabIndex = 71
        Me.Label_chart_Hauptkurve.Text = "Hauptkurve"
        '
        'DataGrid_MatAuswahl
        '
        Me.DataGrid_MatAuswahl.AllowUserToAddRows = False
        Me.DataGrid_MatAuswahl.AllowUserToDeleteRows = False
        Me.DataGrid_MatAuswahl.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_MatAuswahl.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_MatAuswahl.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_MatAuswahl.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGrid_MatAuswahl.Location = New System.Drawing.Point(12, 29)
        Me.DataGrid_MatAuswahl.Name = "DataGrid_MatAuswahl"
        Me.DataGrid_MatAuswahl.RowHeadersVisible = False
        Me.DataGrid_MatAuswahl.Size = New System.Drawing.Size(283, 482)
        Me.DataGrid_MatAuswahl.TabIndex = 82
        '
        'Column1
        '
        Me.Column1.HeaderText = "Material-Bez."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 180
        '
        'Column2
        '
        Me.Column2.HeaderText = "Ansicht"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 60
        '
        'Label_Auswahl
        '
        Me.Label_Auswahl.AutoSize = True
        Me.Label_Auswahl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Auswahl.Location = New System.Drawing.Point(12, 10)
        Me.Label_Auswahl.Name = "Label_Auswahl"
        Me.Label_Auswahl.Size = New System.Drawing.Size(101, 16)
        Me.Label_Auswahl.TabIndex = 83
        Me.Label_Auswahl.Text = "Materialauswahl"
        '
        'Button_Aktualisieren
        '
        Me.Button_Aktualisieren.Location = New System.Drawing.Point(12, 517)
        Me.Button_Aktualisieren.Name = "Button_Aktualisieren"
        Me.Button_Aktualisieren.Size = New System.Drawing.Size(195, 32)
        Me.Button_Aktualisieren.TabIndex = 84
        Me.Button_Aktualisieren.Text = "Aktualisieren"
        Me.Button_Aktualisieren.UseVisualStyleBackColor = True
        '
        'F_MDB_MatVerg_ASP_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1036, 564)
        Me.Controls.Add(Me.Button_Aktualisieren)
        Me.Controls.Add(Me.Label_Auswahl)
        Me.Controls.Add(Me.DataGrid_MatAuswahl)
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
        Me.Name = "F_MDB_MatVerg_ASP_"
        Me.Text = "F_MDB_MatVerg_ASP_"
        CType(Me.MDB_Chart4_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart3_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart2_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart1_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_MatAuswahl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_chart_Kaelte As System.Windows.Forms.Label
    Friend WithEvents MDB_Chart4_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents MDB_Chart3_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_chart_Erm As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents MDB_txt_F_ASP As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label_chart_ETF As System.Windows.Forms.Label
    Friend WithEvents MDB_Chart2_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents MDB_Chart1_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_chart_Hauptkurve As System.Windows.Forms.Label
    Friend WithEvents DataGrid_MatAuswahl As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewCheckBoxColumn
    Friend WithEvents Label_Auswahl As Label
    Friend WithEvents Button_Aktualisieren As Button
End Class
