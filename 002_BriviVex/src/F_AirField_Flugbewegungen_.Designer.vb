<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AirField_Flugbewegungen_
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AirField_Flugbewegungen_))
        Me.GroupBox_AircraftTraffic = New System.Windows.Forms.GroupBox()
        Me.DataGrid_Aircraft_Traffic = New System.Windows.Forms.DataGridView()
        Me.Button_AircraftTraffic_uebernehmen = New System.Windows.Forms.Button()
        Me.PicBox_AircraftDelete = New System.Windows.Forms.PictureBox()
        Me.PicBox_AircraftNew = New System.Windows.Forms.PictureBox()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox_AircraftTraffic.SuspendLayout()
        CType(Me.DataGrid_Aircraft_Traffic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AircraftDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AircraftNew, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox_AircraftTraffic
        '
        Me.GroupBox_AircraftTraffic.Controls.Add(Me.DataGrid_Aircraft_Traffic)
        Me.GroupBox_AircraftTraffic.Location = New System.Drawing.Point(12, 43)
        Me.GroupBox_AircraftTraffic.Name = "GroupBox_AircraftTraffic"
        Me.GroupBox_AircraftTraffic.Size = New System.Drawing.Size(828, 364)
        Me.GroupBox_AircraftTraffic.TabIndex = 20
        Me.GroupBox_AircraftTraffic.TabStop = False
        Me.GroupBox_AircraftTraffic.Text = "jährliche Flugbewegungen"
        '
        'DataGrid_Aircraft_Traffic
        '
        Me.DataGrid_Aircraft_Traffic.AllowUserToAddRows = False
        Me.DataGrid_Aircraft_Traffic.AllowUserToDeleteRows = False
        Me.DataGrid_Aircraft_Traffic.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_Aircraft_Traffic.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_Aircraft_Traffic.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGrid_Aircraft_Traffic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Aircraft_Traffic.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_Aircraft_Traffic.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGrid_Aircraft_Traffic.Location = New System.Drawing.Point(6, 22)
        Me.DataGrid_Aircraft_Traffic.Name = "DataGrid_Aircraft_Traffic"
        Me.DataGrid_Aircraft_Traffic.RowHeadersVisible = False
        Me.DataGrid_Aircraft_Traffic.Size = New System.Drawing.Size(816, 336)
        Me.DataGrid_Aircraft_Traffic.TabIndex = 0
        '
        'Button_AircraftTraffic_uebernehmen
        '
        Me.Button_AircraftTraffic_uebernehmen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AircraftTraffic_uebernehmen.Location = New System.Drawing.Point(543, 422)
        Me.Button_AircraftTraffic_uebernehmen.Name = "Button_AircraftTraffic_uebernehmen"
        Me.Button_AircraftTraffic_uebernehmen.Size = New System.Drawing.Size(216, 29)
        Me.Button_AircraftTraffic_uebernehmen.TabIndex = 9
        Me.Button_AircraftTraffic_uebernehmen.Text = "Daten übernehmen"
        Me.Button_AircraftTraffic_uebernehmen.UseVisualStyleBackColor = True
        '
        'PicBox_AircraftDelete
        '
        Me.PicBox_AircraftDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_AircraftDelete.Image = CType(resources.GetObject("PicBox_AircraftDelete.Image"), System.Drawing.Image)
        Me.PicBox_AircraftDelete.Location = New System.Drawing.Point(768, 12)
        Me.PicBox_AircraftDelete.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_AircraftDelete.Name = "PicBox_AircraftDelete"
        Me.PicBox_AircraftDelete.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_AircraftDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AircraftDelete.TabIndex = 142
        Me.PicBox_AircraftDelete.TabStop = False
        '
        'PicBox_AircraftNew
        '
        Me.PicBox_AircraftNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_AircraftNew.Image = CType(resources.GetObject("PicBox_AircraftNew.Image"), System.Drawing.Image)
        Me.PicBox_AircraftNew.Location = New System.Drawing.Point(725, 12)
        Me.PicBox_AircraftNew.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_AircraftNew.Name = "PicBox_AircraftNew"
        Me.PicBox_AircraftNew.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_AircraftNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AircraftNew.TabIndex = 141
        Me.PicBox_AircraftNew.TabStop = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Nr."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Flugzeug"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 180
        '
        'Column4
        '
        Me.Column4.HeaderText = "WTC [-]"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 80
        '
        'Column5
        '
        Me.Column5.HeaderText = "max. Gewicht [kg]"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 140
        '
        'Column6
        '
        Me.Column6.HeaderText = "Bewegungszahlen [N/a]"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 180
        '
        'Column7
        '
        Me.Column7.HeaderText = "Stand.-Vert. [mm]"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 150
        '
        'F_AirField_Flugbewegungen_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(852, 461)
        Me.Controls.Add(Me.PicBox_AircraftDelete)
        Me.Controls.Add(Me.PicBox_AircraftNew)
        Me.Controls.Add(Me.Button_AircraftTraffic_uebernehmen)
        Me.Controls.Add(Me.GroupBox_AircraftTraffic)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_AirField_Flugbewegungen_"
        Me.Text = "F_AirField_Flugbewegungen_"
        Me.GroupBox_AircraftTraffic.ResumeLayout(False)
        CType(Me.DataGrid_Aircraft_Traffic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AircraftDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AircraftNew, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents GroupBox_AircraftTraffic As System.Windows.Forms.GroupBox
    Friend WithEvents DataGrid_Aircraft_Traffic As System.Windows.Forms.DataGridView
    Friend WithEvents Button_AircraftTraffic_uebernehmen As System.Windows.Forms.Button
    Friend WithEvents PicBox_AircraftDelete As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox_AircraftNew As System.Windows.Forms.PictureBox
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
