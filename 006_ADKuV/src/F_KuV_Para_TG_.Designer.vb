<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KuV_Para_TG_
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_KuV_Para_TG_))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Chart_Temp_RDO09 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_Para_RDO092 = New System.Windows.Forms.Label()
        Me.Label_Para_RDO09 = New System.Windows.Forms.Label()
        Me.DataGrid_Para_RDO09 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label_Ausw_ncT = New System.Windows.Forms.Label()
        Me.Combo_ncT = New System.Windows.Forms.ComboBox()
        Me.Chart_Temp_ncT = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_Para_ncT_2 = New System.Windows.Forms.Label()
        Me.Label_Para_ncT = New System.Windows.Forms.Label()
        Me.DataGrid_Para_ncT = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.Chart_Temp_RDO09, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Para_RDO09, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.Chart_Temp_ncT, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Para_ncT, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(990, 426)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Chart_Temp_RDO09)
        Me.TabPage1.Controls.Add(Me.Label_Para_RDO092)
        Me.TabPage1.Controls.Add(Me.Label_Para_RDO09)
        Me.TabPage1.Controls.Add(Me.DataGrid_Para_RDO09)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(982, 397)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "RDO 09"
        '
        'Chart_Temp_RDO09
        '
        ChartArea1.AxisX.Title = "Temperatur T [°C]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Tiefe s [cm]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.Chart_Temp_RDO09.ChartAreas.Add(ChartArea1)
        Me.Chart_Temp_RDO09.Cursor = System.Windows.Forms.Cursors.Hand
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsDockedInsideChartArea = False
        Legend1.IsTextAutoFit = False
        Legend1.Name = "L"
        Legend1.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart_Temp_RDO09.Legends.Add(Legend1)
        Me.Chart_Temp_RDO09.Location = New System.Drawing.Point(314, 49)
        Me.Chart_Temp_RDO09.Name = "Chart_Temp_RDO09"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = System.Drawing.Color.Blue
        Series1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series1.IsVisibleInLegend = False
        Series1.Legend = "L"
        Series1.Name = "Series0"
        Me.Chart_Temp_RDO09.Series.Add(Series1)
        Me.Chart_Temp_RDO09.Size = New System.Drawing.Size(648, 285)
        Me.Chart_Temp_RDO09.TabIndex = 155
        Me.Chart_Temp_RDO09.Text = "Chart1"
        '
        'Label_Para_RDO092
        '
        Me.Label_Para_RDO092.AutoSize = True
        Me.Label_Para_RDO092.Location = New System.Drawing.Point(8, 30)
        Me.Label_Para_RDO092.Name = "Label_Para_RDO092"
        Me.Label_Para_RDO092.Size = New System.Drawing.Size(133, 16)
        Me.Label_Para_RDO092.TabIndex = 154
        Me.Label_Para_RDO092.Text = "(Logarithmusfunktion)"
        '
        'Label_Para_RDO09
        '
        Me.Label_Para_RDO09.AutoSize = True
        Me.Label_Para_RDO09.Location = New System.Drawing.Point(8, 14)
        Me.Label_Para_RDO09.Name = "Label_Para_RDO09"
        Me.Label_Para_RDO09.Size = New System.Drawing.Size(315, 16)
        Me.Label_Para_RDO09.TabIndex = 153
        Me.Label_Para_RDO09.Text = "Parameter zur Berechnung der Temperaturgradiente:"
        '
        'DataGrid_Para_RDO09
        '
        Me.DataGrid_Para_RDO09.AllowDrop = True
        Me.DataGrid_Para_RDO09.AllowUserToAddRows = False
        Me.DataGrid_Para_RDO09.AllowUserToDeleteRows = False
        Me.DataGrid_Para_RDO09.AllowUserToResizeColumns = False
        Me.DataGrid_Para_RDO09.AllowUserToResizeRows = False
        Me.DataGrid_Para_RDO09.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_Para_RDO09.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_Para_RDO09.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Para_RDO09.ColumnHeadersVisible = False
        Me.DataGrid_Para_RDO09.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.DataGrid_Para_RDO09.Location = New System.Drawing.Point(11, 49)
        Me.DataGrid_Para_RDO09.Name = "DataGrid_Para_RDO09"
        Me.DataGrid_Para_RDO09.RowHeadersVisible = False
        Me.DataGrid_Para_RDO09.Size = New System.Drawing.Size(152, 340)
        Me.DataGrid_Para_RDO09.TabIndex = 152
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle5
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 60
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label_Ausw_ncT)
        Me.TabPage2.Controls.Add(Me.Combo_ncT)
        Me.TabPage2.Controls.Add(Me.Chart_Temp_ncT)
        Me.TabPage2.Controls.Add(Me.Label_Para_ncT_2)
        Me.TabPage2.Controls.Add(Me.Label_Para_ncT)
        Me.TabPage2.Controls.Add(Me.DataGrid_Para_ncT)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(982, 397)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "RDO Asphalt (ncT)"
        '
        'Label_Ausw_ncT
        '
        Me.Label_Ausw_ncT.AutoSize = True
        Me.Label_Ausw_ncT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Ausw_ncT.Location = New System.Drawing.Point(485, 16)
        Me.Label_Ausw_ncT.Name = "Label_Ausw_ncT"
        Me.Label_Ausw_ncT.Size = New System.Drawing.Size(61, 16)
        Me.Label_Ausw_ncT.TabIndex = 153
        Me.Label_Ausw_ncT.Text = "Auswahl:"
        '
        'Combo_ncT
        '
        Me.Combo_ncT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ncT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_ncT.FormattingEnabled = True
        Me.Combo_ncT.Location = New System.Drawing.Point(552, 13)
        Me.Combo_ncT.Name = "Combo_ncT"
        Me.Combo_ncT.Size = New System.Drawing.Size(113, 24)
        Me.Combo_ncT.TabIndex = 152
        '
        'Chart_Temp_ncT
        '
        ChartArea2.AxisX.Title = "Temperatur T [°C]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Title = "Tiefe s [cm]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        Me.Chart_Temp_ncT.ChartAreas.Add(ChartArea2)
        Me.Chart_Temp_ncT.Cursor = System.Windows.Forms.Cursors.Hand
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsDockedInsideChartArea = False
        Legend2.IsTextAutoFit = False
        Legend2.Name = "L"
        Legend2.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart_Temp_ncT.Legends.Add(Legend2)
        Me.Chart_Temp_ncT.Location = New System.Drawing.Point(488, 51)
        Me.Chart_Temp_ncT.Name = "Chart_Temp_ncT"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Blue
        Series2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series2.IsVisibleInLegend = False
        Series2.Legend = "L"
        Series2.Name = "Series0"
        Me.Chart_Temp_ncT.Series.Add(Series2)
        Me.Chart_Temp_ncT.Size = New System.Drawing.Size(486, 285)
        Me.Chart_Temp_ncT.TabIndex = 151
        Me.Chart_Temp_ncT.Text = "Chart1"
        '
        'Label_Para_ncT_2
        '
        Me.Label_Para_ncT_2.AutoSize = True
        Me.Label_Para_ncT_2.Location = New System.Drawing.Point(8, 32)
        Me.Label_Para_ncT_2.Name = "Label_Para_ncT_2"
        Me.Label_Para_ncT_2.Size = New System.Drawing.Size(121, 16)
        Me.Label_Para_ncT_2.TabIndex = 150
        Me.Label_Para_ncT_2.Text = "(Polynom 5.Grades)"
        '
        'Label_Para_ncT
        '
        Me.Label_Para_ncT.AutoSize = True
        Me.Label_Para_ncT.Location = New System.Drawing.Point(8, 16)
        Me.Label_Para_ncT.Name = "Label_Para_ncT"
        Me.Label_Para_ncT.Size = New System.Drawing.Size(315, 16)
        Me.Label_Para_ncT.TabIndex = 149
        Me.Label_Para_ncT.Text = "Parameter zur Berechnung der Temperaturgradiente:"
        '
        'DataGrid_Para_ncT
        '
        Me.DataGrid_Para_ncT.AllowDrop = True
        Me.DataGrid_Para_ncT.AllowUserToAddRows = False
        Me.DataGrid_Para_ncT.AllowUserToDeleteRows = False
        Me.DataGrid_Para_ncT.AllowUserToResizeColumns = False
        Me.DataGrid_Para_ncT.AllowUserToResizeRows = False
        Me.DataGrid_Para_ncT.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_Para_ncT.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_Para_ncT.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Para_ncT.ColumnHeadersVisible = False
        Me.DataGrid_Para_ncT.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.DataGrid_Para_ncT.Location = New System.Drawing.Point(11, 51)
        Me.DataGrid_Para_ncT.Name = "DataGrid_Para_ncT"
        Me.DataGrid_Para_ncT.RowHeadersVisible = False
        Me.DataGrid_Para_ncT.Size = New System.Drawing.Size(471, 305)
        Me.DataGrid_Para_ncT.TabIndex = 148
        '
        'Column1
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 60
        '
        'Column2
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'Column3
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 80
        '
        'Column5
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 80
        '
        'Column6
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column6.DefaultCellStyle = DataGridViewCellStyle8
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 80
        '
        'F_KuV_Para_TG_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(990, 426)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_KuV_Para_TG_"
        Me.Text = "F_KuV_Para_TG_"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.Chart_Temp_RDO09, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Para_RDO09, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.Chart_Temp_ncT, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Para_ncT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label_Para_ncT As System.Windows.Forms.Label
    Friend WithEvents DataGrid_Para_ncT As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Chart_Temp_ncT As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_Para_ncT_2 As System.Windows.Forms.Label
    Friend WithEvents Label_Ausw_ncT As System.Windows.Forms.Label
    Friend WithEvents Combo_ncT As System.Windows.Forms.ComboBox
    Friend WithEvents Chart_Temp_RDO09 As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_Para_RDO092 As System.Windows.Forms.Label
    Friend WithEvents Label_Para_RDO09 As System.Windows.Forms.Label
    Friend WithEvents DataGrid_Para_RDO09 As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
