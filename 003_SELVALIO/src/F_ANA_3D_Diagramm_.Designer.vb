<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_3D_Diagramm_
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
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_3D_Diagramm_))
        Me.ANA2_Button_loeschen = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ANA2_DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_AW2 = New System.Windows.Forms.ComboBox()
        Me.ANA2_Text_AW2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_AW1 = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_DEbene = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_Kompo = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ANA2_Text_AW1 = New System.Windows.Forms.TextBox()
        Me.ANA2_Button_ElA = New System.Windows.Forms.Button()
        Me.ANA2_Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        CType(Me.ANA2_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ANA2_Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ANA2_Button_loeschen
        '
        Me.ANA2_Button_loeschen.Location = New System.Drawing.Point(892, 490)
        Me.ANA2_Button_loeschen.Name = "ANA2_Button_loeschen"
        Me.ANA2_Button_loeschen.Size = New System.Drawing.Size(100, 24)
        Me.ANA2_Button_loeschen.TabIndex = 33
        Me.ANA2_Button_loeschen.Text = "löschen"
        Me.ANA2_Button_loeschen.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(667, 494)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(151, 16)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Diagrammdaten löschen:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(1061, 535)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(107, 24)
        Me.Button2.TabIndex = 31
        Me.Button2.Text = "Schließen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'ANA2_DataGrid
        '
        Me.ANA2_DataGrid.AllowUserToAddRows = False
        Me.ANA2_DataGrid.AllowUserToDeleteRows = False
        Me.ANA2_DataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ANA2_DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ANA2_DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ANA2_DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6})
        Me.ANA2_DataGrid.Location = New System.Drawing.Point(12, 12)
        Me.ANA2_DataGrid.Name = "ANA2_DataGrid"
        Me.ANA2_DataGrid.RowHeadersVisible = False
        Me.ANA2_DataGrid.Size = New System.Drawing.Size(652, 547)
        Me.ANA2_DataGrid.TabIndex = 30
        '
        'Column1
        '
        Me.Column1.HeaderText = "Element-Nr."
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Knoten-Nr."
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "x-Achse"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "y-Achse"
        Me.Column4.Name = "Column4"
        '
        'Column5
        '
        Me.Column5.HeaderText = "z-Achse"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Komponente"
        Me.Column6.Name = "Column6"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(667, 464)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(197, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Auswahl Darstellung Achswert 2:"
        '
        'ANA2_Combo_AW2
        '
        Me.ANA2_Combo_AW2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_AW2.FormattingEnabled = True
        Me.ANA2_Combo_AW2.Location = New System.Drawing.Point(998, 460)
        Me.ANA2_Combo_AW2.Name = "ANA2_Combo_AW2"
        Me.ANA2_Combo_AW2.Size = New System.Drawing.Size(92, 24)
        Me.ANA2_Combo_AW2.TabIndex = 28
        '
        'ANA2_Text_AW2
        '
        Me.ANA2_Text_AW2.Location = New System.Drawing.Point(892, 461)
        Me.ANA2_Text_AW2.Name = "ANA2_Text_AW2"
        Me.ANA2_Text_AW2.ReadOnly = True
        Me.ANA2_Text_AW2.Size = New System.Drawing.Size(100, 23)
        Me.ANA2_Text_AW2.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(667, 433)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(123, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Darstellung entlang:"
        '
        'ANA2_Combo_AW1
        '
        Me.ANA2_Combo_AW1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_AW1.FormattingEnabled = True
        Me.ANA2_Combo_AW1.Location = New System.Drawing.Point(998, 430)
        Me.ANA2_Combo_AW1.Name = "ANA2_Combo_AW1"
        Me.ANA2_Combo_AW1.Size = New System.Drawing.Size(92, 24)
        Me.ANA2_Combo_AW1.TabIndex = 25
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(667, 403)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(168, 16)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Auswahl Darstellungsachse:"
        '
        'ANA2_Combo_DEbene
        '
        Me.ANA2_Combo_DEbene.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_DEbene.FormattingEnabled = True
        Me.ANA2_Combo_DEbene.Location = New System.Drawing.Point(892, 400)
        Me.ANA2_Combo_DEbene.Name = "ANA2_Combo_DEbene"
        Me.ANA2_Combo_DEbene.Size = New System.Drawing.Size(198, 24)
        Me.ANA2_Combo_DEbene.TabIndex = 23
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(667, 373)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(136, 16)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = "Auswahl Komponente:"
        '
        'ANA2_Combo_Kompo
        '
        Me.ANA2_Combo_Kompo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_Kompo.FormattingEnabled = True
        Me.ANA2_Combo_Kompo.Items.AddRange(New Object() {"Spannung Sig 1", "Spannung Sig 2", "Spannung Sig 3", "Spannung Sig 4", "Spannung Sig 5", "Spannung Sig 6", "Dehnung eps 1", "Dehnung eps 2", "Dehnung eps 3", "Dehnung eps 4", "Dehnung eps 5", "Dehnung eps 6", "Verschiebung x", "Verschiebung y", "Verschiebung z"})
        Me.ANA2_Combo_Kompo.Location = New System.Drawing.Point(892, 370)
        Me.ANA2_Combo_Kompo.Name = "ANA2_Combo_Kompo"
        Me.ANA2_Combo_Kompo.Size = New System.Drawing.Size(198, 24)
        Me.ANA2_Combo_Kompo.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(667, 344)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 16)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Elemente für Darstellung auswählen:"
        '
        'ANA2_Text_AW1
        '
        Me.ANA2_Text_AW1.Location = New System.Drawing.Point(892, 430)
        Me.ANA2_Text_AW1.Name = "ANA2_Text_AW1"
        Me.ANA2_Text_AW1.ReadOnly = True
        Me.ANA2_Text_AW1.Size = New System.Drawing.Size(100, 23)
        Me.ANA2_Text_AW1.TabIndex = 19
        '
        'ANA2_Button_ElA
        '
        Me.ANA2_Button_ElA.Location = New System.Drawing.Point(892, 340)
        Me.ANA2_Button_ElA.Name = "ANA2_Button_ElA"
        Me.ANA2_Button_ElA.Size = New System.Drawing.Size(100, 24)
        Me.ANA2_Button_ElA.TabIndex = 18
        Me.ANA2_Button_ElA.Text = "..."
        Me.ANA2_Button_ElA.UseVisualStyleBackColor = True
        '
        'ANA2_Chart
        '
        ChartArea1.AxisX.Title = "x-Achse [m]"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Ergebnisgröße [-]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 100.0!
        ChartArea1.Position.Width = 100.0!
        Me.ANA2_Chart.ChartAreas.Add(ChartArea1)
        Me.ANA2_Chart.Cursor = System.Windows.Forms.Cursors.Hand
        Me.ANA2_Chart.Location = New System.Drawing.Point(670, 12)
        Me.ANA2_Chart.Name = "ANA2_Chart"
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Name = "Series1"
        Me.ANA2_Chart.Series.Add(Series1)
        Me.ANA2_Chart.Size = New System.Drawing.Size(499, 308)
        Me.ANA2_Chart.TabIndex = 17
        Me.ANA2_Chart.Text = "Chart1"
        '
        'F_ANA_3D_Diagramm_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1180, 568)
        Me.Controls.Add(Me.ANA2_Button_loeschen)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.ANA2_DataGrid)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ANA2_Combo_AW2)
        Me.Controls.Add(Me.ANA2_Text_AW2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ANA2_Combo_AW1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ANA2_Combo_DEbene)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ANA2_Combo_Kompo)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ANA2_Text_AW1)
        Me.Controls.Add(Me.ANA2_Button_ElA)
        Me.Controls.Add(Me.ANA2_Chart)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_3D_Diagramm_"
        Me.Text = "Diagrammdarstellung"
        CType(Me.ANA2_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ANA2_Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ANA2_Button_loeschen As Button
    Friend WithEvents Label6 As Label
    Friend WithEvents Button2 As Button
    Friend WithEvents ANA2_DataGrid As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Label5 As Label
    Friend WithEvents ANA2_Combo_AW2 As ComboBox
    Friend WithEvents ANA2_Text_AW2 As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents ANA2_Combo_AW1 As ComboBox
    Friend WithEvents Label3 As Label
    Friend WithEvents ANA2_Combo_DEbene As ComboBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ANA2_Combo_Kompo As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ANA2_Text_AW1 As TextBox
    Friend WithEvents ANA2_Button_ElA As Button
    Friend WithEvents ANA2_Chart As DataVisualization.Charting.Chart
End Class
