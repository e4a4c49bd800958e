<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MDB_Vorschau_Allg_
    Inherits System.Windows.Forms.Form

    'System.Windows.Forms Form ueberschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows System.Windows.Forms Formular-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den System.Windows.Forms Formular-Designer erforderlich.
    'Das Bearbeiten ist mit dem System.Windows.Forms Formular-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Vorschau_Allg_))
        Me.Label_MatArt = New System.Windows.Forms.Label()
        Me.TextBox_MatArt = New System.Windows.Forms.TextBox()
        Me.Label_MatBez = New System.Windows.Forms.Label()
        Me.TextBox_MatBez = New System.Windows.Forms.TextBox()
        Me.MDB_Allg_DataGrid_Steif = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_Para_MatKenn = New System.Windows.Forms.Label()
        Me.MDB_Chart1_Allg = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_chart_MatKenn = New System.Windows.Forms.Label()
        CType(Me.MDB_Allg_DataGrid_Steif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart1_Allg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_MatArt
        '
        Me.Label_MatArt.AutoSize = True
        Me.Label_MatArt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MatArt.Location = New System.Drawing.Point(14, 54)
        Me.Label_MatArt.Name = "Label_MatArt"
        Me.Label_MatArt.Size = New System.Drawing.Size(75, 16)
        Me.Label_MatArt.TabIndex = 82
        Me.Label_MatArt.Text = "Materialart:"
        '
        'TextBox_MatArt
        '
        Me.TextBox_MatArt.Location = New System.Drawing.Point(17, 73)
        Me.TextBox_MatArt.Name = "TextBox_MatArt"
        Me.TextBox_MatArt.Size = New System.Drawing.Size(249, 23)
        Me.TextBox_MatArt.TabIndex = 81
        '
        'Label_MatBez
        '
        Me.Label_MatBez.AutoSize = True
        Me.Label_MatBez.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MatBez.Location = New System.Drawing.Point(12, 9)
        Me.Label_MatBez.Name = "Label_MatBez"
        Me.Label_MatBez.Size = New System.Drawing.Size(130, 16)
        Me.Label_MatBez.TabIndex = 80
        Me.Label_MatBez.Text = "Materialbezeichnung:"
        '
        'TextBox_MatBez
        '
        Me.TextBox_MatBez.Location = New System.Drawing.Point(19, 28)
        Me.TextBox_MatBez.Name = "TextBox_MatBez"
        Me.TextBox_MatBez.Size = New System.Drawing.Size(247, 23)
        Me.TextBox_MatBez.TabIndex = 79
        '
        'MDB_Allg_DataGrid_Steif
        '
        Me.MDB_Allg_DataGrid_Steif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_Allg_DataGrid_Steif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_Allg_DataGrid_Steif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_Allg_DataGrid_Steif.ColumnHeadersVisible = False
        Me.MDB_Allg_DataGrid_Steif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8})
        Me.MDB_Allg_DataGrid_Steif.Location = New System.Drawing.Point(17, 132)
        Me.MDB_Allg_DataGrid_Steif.Name = "MDB_Allg_DataGrid_Steif"
        Me.MDB_Allg_DataGrid_Steif.RowHeadersVisible = False
        Me.MDB_Allg_DataGrid_Steif.Size = New System.Drawing.Size(262, 168)
        Me.MDB_Allg_DataGrid_Steif.TabIndex = 78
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
        'Label_Para_MatKenn
        '
        Me.Label_Para_MatKenn.AutoSize = True
        Me.Label_Para_MatKenn.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Para_MatKenn.Location = New System.Drawing.Point(14, 113)
        Me.Label_Para_MatKenn.Name = "Label_Para_MatKenn"
        Me.Label_Para_MatKenn.Size = New System.Drawing.Size(131, 16)
        Me.Label_Para_MatKenn.TabIndex = 77
        Me.Label_Para_MatKenn.Text = "Materialkennwerte"
        '
        'MDB_Chart1_Allg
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
        Me.MDB_Chart1_Allg.ChartAreas.Add(ChartArea1)
        Me.MDB_Chart1_Allg.Cursor = System.Windows.Forms.Cursors.Hand
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart1_Allg.Legends.Add(Legend1)
        Me.MDB_Chart1_Allg.Location = New System.Drawing.Point(311, 28)
        Me.MDB_Chart1_Allg.Name = "MDB_Chart1_Allg"
        Me.MDB_Chart1_Allg.Padding = New System.Windows.Forms.Padding(3)
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Blue
        Series1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.Legend = "Legend1"
        Series1.Name = "E-Modul"
        Me.MDB_Chart1_Allg.Series.Add(Series1)
        Me.MDB_Chart1_Allg.Size = New System.Drawing.Size(350, 240)
        Me.MDB_Chart1_Allg.TabIndex = 72
        Me.MDB_Chart1_Allg.Text = "Chart1_ADS"
        '
        'Label_chart_MatKenn
        '
        Me.Label_chart_MatKenn.AutoSize = True
        Me.Label_chart_MatKenn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_chart_MatKenn.Location = New System.Drawing.Point(308, 9)
        Me.Label_chart_MatKenn.Name = "Label_chart_MatKenn"
        Me.Label_chart_MatKenn.Size = New System.Drawing.Size(114, 16)
        Me.Label_chart_MatKenn.TabIndex = 71
        Me.Label_chart_MatKenn.Text = "Materialkennwerte"
        '
        'F_MDB_Vorschau_Allg_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(686, 378)
        Me.Controls.Add(Me.Label_MatArt)
        Me.Controls.Add(Me.TextBox_MatArt)
        Me.Controls.Add(Me.Label_MatBez)
        Me.Controls.Add(Me.TextBox_MatBez)
        Me.Controls.Add(Me.MDB_Allg_DataGrid_Steif)
        Me.Controls.Add(Me.Label_Para_MatKenn)
        Me.Controls.Add(Me.MDB_Chart1_Allg)
        Me.Controls.Add(Me.Label_chart_MatKenn)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_Vorschau_Allg_"
        Me.Text = "Vorschau Materialkennwerte"
        CType(Me.MDB_Allg_DataGrid_Steif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart1_Allg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_MatArt As Label
    Friend WithEvents TextBox_MatArt As TextBox
    Friend WithEvents Label_MatBez As Label
    Friend WithEvents TextBox_MatBez As TextBox
    Friend WithEvents MDB_Allg_DataGrid_Steif As DataGridView
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Label_Para_MatKenn As Label
    Friend WithEvents MDB_Chart1_Allg As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_chart_MatKenn As Label
End Class
