<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KuV_ALK_bearbeiten_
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_KuV_ALK_bearbeiten_))
        Me.Label_DiagrammBez = New System.Windows.Forms.Label()
        Me.KuV_Chart_H = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.KuV_DataGrid_H = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Spalte1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn75 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_EinzelH = New System.Windows.Forms.Label()
        Me.Label_Summe = New System.Windows.Forms.Label()
        Me.KuV_txt_Summe = New System.Windows.Forms.TextBox()
        Me.Button_Summe = New System.Windows.Forms.Button()
        Me.Label_BezALK = New System.Windows.Forms.Label()
        Me.KuV_TextBox_BezALK = New System.Windows.Forms.TextBox()
        Me.KuV_Num_ALK = New System.Windows.Forms.NumericUpDown()
        Me.Label_AnzALK = New System.Windows.Forms.Label()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        CType(Me.KuV_Chart_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KuV_DataGrid_H, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.KuV_Num_ALK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_DiagrammBez
        '
        Me.Label_DiagrammBez.AutoSize = True
        Me.Label_DiagrammBez.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DiagrammBez.Location = New System.Drawing.Point(450, 20)
        Me.Label_DiagrammBez.Name = "Label_DiagrammBez"
        Me.Label_DiagrammBez.Size = New System.Drawing.Size(135, 16)
        Me.Label_DiagrammBez.TabIndex = 149
        Me.Label_DiagrammBez.Text = "Häufigkeitsverteilung :"
        '
        'KuV_Chart_H
        '
        ChartArea1.AxisX.IsLabelAutoFit = False
        ChartArea1.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisX.Title = "Achslastklasse [-]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.IsLabelAutoFit = False
        ChartArea1.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Häufigkeit [%]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.KuV_Chart_H.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Name = "Legend1"
        Me.KuV_Chart_H.Legends.Add(Legend1)
        Me.KuV_Chart_H.Location = New System.Drawing.Point(450, 39)
        Me.KuV_Chart_H.Name = "KuV_Chart_H"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.KuV_Chart_H.Series.Add(Series1)
        Me.KuV_Chart_H.Size = New System.Drawing.Size(516, 324)
        Me.KuV_Chart_H.TabIndex = 148
        Me.KuV_Chart_H.Text = "Chart1"
        '
        'KuV_DataGrid_H
        '
        Me.KuV_DataGrid_H.AllowDrop = True
        Me.KuV_DataGrid_H.AllowUserToAddRows = False
        Me.KuV_DataGrid_H.AllowUserToDeleteRows = False
        Me.KuV_DataGrid_H.AllowUserToResizeColumns = False
        Me.KuV_DataGrid_H.AllowUserToResizeRows = False
        Me.KuV_DataGrid_H.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.KuV_DataGrid_H.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KuV_DataGrid_H.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.KuV_DataGrid_H.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.KuV_DataGrid_H.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Spalte1, Me.DataGridViewTextBoxColumn75})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KuV_DataGrid_H.DefaultCellStyle = DataGridViewCellStyle8
        Me.KuV_DataGrid_H.Location = New System.Drawing.Point(15, 113)
        Me.KuV_DataGrid_H.Name = "KuV_DataGrid_H"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KuV_DataGrid_H.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.KuV_DataGrid_H.RowHeadersVisible = False
        Me.KuV_DataGrid_H.Size = New System.Drawing.Size(400, 412)
        Me.KuV_DataGrid_H.TabIndex = 151
        '
        'Column1
        '
        Me.Column1.HeaderText = "ALK Nr."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 80
        '
        'Spalte1
        '
        Me.Spalte1.HeaderText = "Achslast AL [t]"
        Me.Spalte1.Name = "Spalte1"
        Me.Spalte1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Spalte1.Width = 120
        '
        'DataGridViewTextBoxColumn75
        '
        Me.DataGridViewTextBoxColumn75.HeaderText = "Einzelhäufigkeit [%]"
        Me.DataGridViewTextBoxColumn75.Name = "DataGridViewTextBoxColumn75"
        Me.DataGridViewTextBoxColumn75.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn75.Width = 150
        '
        'Label_EinzelH
        '
        Me.Label_EinzelH.AutoSize = True
        Me.Label_EinzelH.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EinzelH.Location = New System.Drawing.Point(12, 94)
        Me.Label_EinzelH.Name = "Label_EinzelH"
        Me.Label_EinzelH.Size = New System.Drawing.Size(119, 16)
        Me.Label_EinzelH.TabIndex = 150
        Me.Label_EinzelH.Text = "Einzelhäufigkeiten :"
        '
        'Label_Summe
        '
        Me.Label_Summe.AutoSize = True
        Me.Label_Summe.Location = New System.Drawing.Point(276, 569)
        Me.Label_Summe.Name = "Label_Summe"
        Me.Label_Summe.Size = New System.Drawing.Size(61, 16)
        Me.Label_Summe.TabIndex = 154
        Me.Label_Summe.Text = "Summe :"
        '
        'KuV_txt_Summe
        '
        Me.KuV_txt_Summe.Location = New System.Drawing.Point(343, 566)
        Me.KuV_txt_Summe.Name = "KuV_txt_Summe"
        Me.KuV_txt_Summe.Size = New System.Drawing.Size(72, 23)
        Me.KuV_txt_Summe.TabIndex = 153
        '
        'Button_Summe
        '
        Me.Button_Summe.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Summe.Location = New System.Drawing.Point(276, 531)
        Me.Button_Summe.Name = "Button_Summe"
        Me.Button_Summe.Size = New System.Drawing.Size(139, 29)
        Me.Button_Summe.TabIndex = 152
        Me.Button_Summe.Text = "Summe prüfen"
        Me.Button_Summe.UseVisualStyleBackColor = True
        '
        'Label_BezALK
        '
        Me.Label_BezALK.AutoSize = True
        Me.Label_BezALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_BezALK.Location = New System.Drawing.Point(12, 20)
        Me.Label_BezALK.Name = "Label_BezALK"
        Me.Label_BezALK.Size = New System.Drawing.Size(133, 16)
        Me.Label_BezALK.TabIndex = 155
        Me.Label_BezALK.Text = "Bez. Achslastkollektiv:"
        '
        'KuV_TextBox_BezALK
        '
        Me.KuV_TextBox_BezALK.Location = New System.Drawing.Point(171, 17)
        Me.KuV_TextBox_BezALK.Name = "KuV_TextBox_BezALK"
        Me.KuV_TextBox_BezALK.Size = New System.Drawing.Size(244, 23)
        Me.KuV_TextBox_BezALK.TabIndex = 156
        '
        'KuV_Num_ALK
        '
        Me.KuV_Num_ALK.Location = New System.Drawing.Point(171, 46)
        Me.KuV_Num_ALK.Name = "KuV_Num_ALK"
        Me.KuV_Num_ALK.Size = New System.Drawing.Size(78, 23)
        Me.KuV_Num_ALK.TabIndex = 157
        '
        'Label_AnzALK
        '
        Me.Label_AnzALK.AutoSize = True
        Me.Label_AnzALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AnzALK.Location = New System.Drawing.Point(12, 48)
        Me.Label_AnzALK.Name = "Label_AnzALK"
        Me.Label_AnzALK.Size = New System.Drawing.Size(144, 16)
        Me.Label_AnzALK.TabIndex = 158
        Me.Label_AnzALK.Text = "Anzahl Achslastklassen:"
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(594, 560)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(144, 29)
        Me.Button_Abbrechen.TabIndex = 159
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(780, 560)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(144, 29)
        Me.Button_OK.TabIndex = 160
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(421, 569)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 16)
        Me.Label5.TabIndex = 161
        Me.Label5.Text = "[%]"
        '
        'F_KuV_ALK_bearbeiten_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(988, 608)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Label_AnzALK)
        Me.Controls.Add(Me.KuV_Num_ALK)
        Me.Controls.Add(Me.KuV_TextBox_BezALK)
        Me.Controls.Add(Me.Label_BezALK)
        Me.Controls.Add(Me.Label_Summe)
        Me.Controls.Add(Me.KuV_txt_Summe)
        Me.Controls.Add(Me.Button_Summe)
        Me.Controls.Add(Me.KuV_DataGrid_H)
        Me.Controls.Add(Me.Label_EinzelH)
        Me.Controls.Add(Me.Label_DiagrammBez)
        Me.Controls.Add(Me.KuV_Chart_H)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_KuV_ALK_bearbeiten_"
        Me.Text = "F_KuV_ALK_bearbeiten_"
        CType(Me.KuV_Chart_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KuV_DataGrid_H, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.KuV_Num_ALK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_DiagrammBez As Label
    Friend WithEvents KuV_Chart_H As DataVisualization.Charting.Chart
    Friend WithEvents KuV_DataGrid_H As DataGridView
    Friend WithEvents Label_EinzelH As Label
    Friend WithEvents Label_Summe As Label
    Friend WithEvents KuV_txt_Summe As TextBox
    Friend WithEvents Button_Summe As Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Spalte1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn75 As DataGridViewTextBoxColumn
    Friend WithEvents Label_BezALK As Label
    Friend WithEvents KuV_TextBox_BezALK As TextBox
    Friend WithEvents KuV_Num_ALK As NumericUpDown
    Friend WithEvents Label_AnzALK As Label
    Friend WithEvents Button_Abbrechen As Button
    Friend WithEvents Button_OK As Button
    Friend WithEvents Label5 As Label
End Class
