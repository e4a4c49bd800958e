<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_PMConfig_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_PMConfig_))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.PicBox_PMCCopy = New System.Windows.Forms.PictureBox()
        Me.PicBox_PMCDelete = New System.Windows.Forms.PictureBox()
        Me.PicBox_PMCNew = New System.Windows.Forms.PictureBox()
        Me.PicBox_PMCEdit = New System.Windows.Forms.PictureBox()
        Me.Label_PM_local_global = New System.Windows.Forms.Label()
        Me.Combo_PM_local_global = New System.Windows.Forms.ComboBox()
        Me.VA_PM_Wille_check = New System.Windows.Forms.CheckBox()
        Me.VA_PM_DataGrid_Wille = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.VA_PM_horiz_txt = New System.Windows.Forms.TextBox()
        Me.Label_MBhoriz = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.VA_PM_vert_txt = New System.Windows.Forms.TextBox()
        Me.Label_MBvert = New System.Windows.Forms.Label()
        Me.Label_AnzSp = New System.Windows.Forms.Label()
        Me.VA_PM_ASp_txt = New System.Windows.Forms.TextBox()
        Me.VA_PM_DaZ_txt = New System.Windows.Forms.TextBox()
        Me.Label_VDabZ = New System.Windows.Forms.Label()
        Me.Label_Trennzeichen = New System.Windows.Forms.Label()
        Me.VA_PM_TZei_combo = New System.Windows.Forms.ComboBox()
        Me.Label_PMConfig = New System.Windows.Forms.Label()
        Me.Combo_PM_Bez = New System.Windows.Forms.ComboBox()
        Me.VA_PM_DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_OK = New System.Windows.Forms.Button()
        CType(Me.PicBox_PMCCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PMCDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PMCNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PMCEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PM_DataGrid_Wille, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PM_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBox_PMCCopy
        '
        Me.PicBox_PMCCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_PMCCopy.Image = CType(resources.GetObject("PicBox_PMCCopy.Image"), System.Drawing.Image)
        Me.PicBox_PMCCopy.Location = New System.Drawing.Point(588, 46)
        Me.PicBox_PMCCopy.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_PMCCopy.Name = "PicBox_PMCCopy"
        Me.PicBox_PMCCopy.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_PMCCopy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PMCCopy.TabIndex = 76
        Me.PicBox_PMCCopy.TabStop = False
        '
        'PicBox_PMCDelete
        '
        Me.PicBox_PMCDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_PMCDelete.Image = CType(resources.GetObject("PicBox_PMCDelete.Image"), System.Drawing.Image)
        Me.PicBox_PMCDelete.Location = New System.Drawing.Point(545, 46)
        Me.PicBox_PMCDelete.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_PMCDelete.Name = "PicBox_PMCDelete"
        Me.PicBox_PMCDelete.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_PMCDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PMCDelete.TabIndex = 75
        Me.PicBox_PMCDelete.TabStop = False
        '
        'PicBox_PMCNew
        '
        Me.PicBox_PMCNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_PMCNew.Image = CType(resources.GetObject("PicBox_PMCNew.Image"), System.Drawing.Image)
        Me.PicBox_PMCNew.Location = New System.Drawing.Point(502, 46)
        Me.PicBox_PMCNew.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_PMCNew.Name = "PicBox_PMCNew"
        Me.PicBox_PMCNew.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_PMCNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PMCNew.TabIndex = 74
        Me.PicBox_PMCNew.TabStop = False
        '
        'PicBox_PMCEdit
        '
        Me.PicBox_PMCEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_PMCEdit.Image = CType(resources.GetObject("PicBox_PMCEdit.Image"), System.Drawing.Image)
        Me.PicBox_PMCEdit.Location = New System.Drawing.Point(459, 46)
        Me.PicBox_PMCEdit.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_PMCEdit.Name = "PicBox_PMCEdit"
        Me.PicBox_PMCEdit.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_PMCEdit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PMCEdit.TabIndex = 73
        Me.PicBox_PMCEdit.TabStop = False
        '
        'Label_PM_local_global
        '
        Me.Label_PM_local_global.AutoSize = True
        Me.Label_PM_local_global.Location = New System.Drawing.Point(12, 20)
        Me.Label_PM_local_global.Name = "Label_PM_local_global"
        Me.Label_PM_local_global.Size = New System.Drawing.Size(113, 16)
        Me.Label_PM_local_global.TabIndex = 72
        Me.Label_PM_local_global.Text = "PM Konfiguration :"
        '
        'Combo_PM_local_global
        '
        Me.Combo_PM_local_global.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PM_local_global.FormattingEnabled = True
        Me.Combo_PM_local_global.Location = New System.Drawing.Point(163, 17)
        Me.Combo_PM_local_global.Name = "Combo_PM_local_global"
        Me.Combo_PM_local_global.Size = New System.Drawing.Size(124, 24)
        Me.Combo_PM_local_global.TabIndex = 71
        '
        'VA_PM_Wille_check
        '
        Me.VA_PM_Wille_check.AutoSize = True
        Me.VA_PM_Wille_check.Location = New System.Drawing.Point(13, 86)
        Me.VA_PM_Wille_check.Name = "VA_PM_Wille_check"
        Me.VA_PM_Wille_check.Size = New System.Drawing.Size(272, 20)
        Me.VA_PM_Wille_check.TabIndex = 70
        Me.VA_PM_Wille_check.Text = "Messwertdatei PM Wille ab Version 8.7.8.9"
        Me.VA_PM_Wille_check.UseVisualStyleBackColor = True
        '
        'VA_PM_DataGrid_Wille
        '
        Me.VA_PM_DataGrid_Wille.AllowUserToAddRows = False
        Me.VA_PM_DataGrid_Wille.AllowUserToDeleteRows = False
        Me.VA_PM_DataGrid_Wille.AllowUserToResizeColumns = False
        Me.VA_PM_DataGrid_Wille.AllowUserToResizeRows = False
        Me.VA_PM_DataGrid_Wille.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_PM_DataGrid_Wille.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_PM_DataGrid_Wille.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_PM_DataGrid_Wille.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.VA_PM_DataGrid_Wille.Location = New System.Drawing.Point(314, 86)
        Me.VA_PM_DataGrid_Wille.Name = "VA_PM_DataGrid_Wille"
        Me.VA_PM_DataGrid_Wille.RowHeadersVisible = False
        Me.VA_PM_DataGrid_Wille.Size = New System.Drawing.Size(318, 90)
        Me.VA_PM_DataGrid_Wille.TabIndex = 69
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Datenbezeichnung"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "File Index"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(590, 247)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 68
        Me.Label9.Text = "[mm]"
        '
        'VA_PM_horiz_txt
        '
        Me.VA_PM_horiz_txt.Location = New System.Drawing.Point(519, 244)
        Me.VA_PM_horiz_txt.Name = "VA_PM_horiz_txt"
        Me.VA_PM_horiz_txt.Size = New System.Drawing.Size(65, 23)
        Me.VA_PM_horiz_txt.TabIndex = 67
        '
        'Label_MBhoriz
        '
        Me.Label_MBhoriz.AutoSize = True
        Me.Label_MBhoriz.Location = New System.Drawing.Point(311, 247)
        Me.Label_MBhoriz.Name = "Label_MBhoriz"
        Me.Label_MBhoriz.Size = New System.Drawing.Size(202, 16)
        Me.Label_MBhoriz.TabIndex = 66
        Me.Label_MBhoriz.Text = "Messbasis Horizontalmesssystem:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(590, 217)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 65
        Me.Label8.Text = "[mm]"
        '
        'VA_PM_vert_txt
        '
        Me.VA_PM_vert_txt.Location = New System.Drawing.Point(519, 214)
        Me.VA_PM_vert_txt.Name = "VA_PM_vert_txt"
        Me.VA_PM_vert_txt.Size = New System.Drawing.Size(65, 23)
        Me.VA_PM_vert_txt.TabIndex = 64
        '
        'Label_MBvert
        '
        Me.Label_MBvert.AutoSize = True
        Me.Label_MBvert.Location = New System.Drawing.Point(311, 218)
        Me.Label_MBvert.Name = "Label_MBvert"
        Me.Label_MBvert.Size = New System.Drawing.Size(188, 16)
        Me.Label_MBvert.TabIndex = 63
        Me.Label_MBvert.Text = "Messbasis Vertikalmesssystem:"
        '
        'Label_AnzSp
        '
        Me.Label_AnzSp.AutoSize = True
        Me.Label_AnzSp.Location = New System.Drawing.Point(11, 247)
        Me.Label_AnzSp.Name = "Label_AnzSp"
        Me.Label_AnzSp.Size = New System.Drawing.Size(178, 16)
        Me.Label_AnzSp.TabIndex = 62
        Me.Label_AnzSp.Text = "Anzahl Spalten in TXT-Datei :"
        '
        'VA_PM_ASp_txt
        '
        Me.VA_PM_ASp_txt.Location = New System.Drawing.Point(186, 244)
        Me.VA_PM_ASp_txt.Name = "VA_PM_ASp_txt"
        Me.VA_PM_ASp_txt.Size = New System.Drawing.Size(101, 23)
        Me.VA_PM_ASp_txt.TabIndex = 61
        '
        'VA_PM_DaZ_txt
        '
        Me.VA_PM_DaZ_txt.Location = New System.Drawing.Point(186, 215)
        Me.VA_PM_DaZ_txt.Name = "VA_PM_DaZ_txt"
        Me.VA_PM_DaZ_txt.Size = New System.Drawing.Size(101, 23)
        Me.VA_PM_DaZ_txt.TabIndex = 56
        '
        'Label_VDabZ
        '
        Me.Label_VDabZ.AutoSize = True
        Me.Label_VDabZ.Location = New System.Drawing.Point(10, 218)
        Me.Label_VDabZ.Name = "Label_VDabZ"
        Me.Label_VDabZ.Size = New System.Drawing.Size(150, 16)
        Me.Label_VDabZ.TabIndex = 55
        Me.Label_VDabZ.Text = "Versuchsdaten ab Zeile :"
        '
        'Label_Trennzeichen
        '
        Me.Label_Trennzeichen.AutoSize = True
        Me.Label_Trennzeichen.Location = New System.Drawing.Point(10, 188)
        Me.Label_Trennzeichen.Name = "Label_Trennzeichen"
        Me.Label_Trennzeichen.Size = New System.Drawing.Size(170, 16)
        Me.Label_Trennzeichen.TabIndex = 54
        Me.Label_Trennzeichen.Text = "Trennzeichen in TXT-Datei :"
        '
        'VA_PM_TZei_combo
        '
        Me.VA_PM_TZei_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_PM_TZei_combo.FormattingEnabled = True
        Me.VA_PM_TZei_combo.Items.AddRange(New Object() {"Tabulator", "Semikolon"})
        Me.VA_PM_TZei_combo.Location = New System.Drawing.Point(186, 185)
        Me.VA_PM_TZei_combo.Name = "VA_PM_TZei_combo"
        Me.VA_PM_TZei_combo.Size = New System.Drawing.Size(101, 24)
        Me.VA_PM_TZei_combo.TabIndex = 53
        '
        'Label_PMConfig
        '
        Me.Label_PMConfig.AutoSize = True
        Me.Label_PMConfig.Location = New System.Drawing.Point(12, 50)
        Me.Label_PMConfig.Name = "Label_PMConfig"
        Me.Label_PMConfig.Size = New System.Drawing.Size(145, 16)
        Me.Label_PMConfig.TabIndex = 52
        Me.Label_PMConfig.Text = "Konfigurationsauswahl :"
        '
        'Combo_PM_Bez
        '
        Me.Combo_PM_Bez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PM_Bez.FormattingEnabled = True
        Me.Combo_PM_Bez.Location = New System.Drawing.Point(163, 47)
        Me.Combo_PM_Bez.Name = "Combo_PM_Bez"
        Me.Combo_PM_Bez.Size = New System.Drawing.Size(259, 24)
        Me.Combo_PM_Bez.TabIndex = 51
        '
        'VA_PM_DataGrid
        '
        Me.VA_PM_DataGrid.AllowUserToAddRows = False
        Me.VA_PM_DataGrid.AllowUserToDeleteRows = False
        Me.VA_PM_DataGrid.AllowUserToResizeColumns = False
        Me.VA_PM_DataGrid.AllowUserToResizeRows = False
        Me.VA_PM_DataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.VA_PM_DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.VA_PM_DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_PM_DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.VA_PM_DataGrid.Location = New System.Drawing.Point(12, 289)
        Me.VA_PM_DataGrid.Name = "VA_PM_DataGrid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.VA_PM_DataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.VA_PM_DataGrid.Size = New System.Drawing.Size(533, 300)
        Me.VA_PM_DataGrid.TabIndex = 50
        '
        'Column1
        '
        Me.Column1.HeaderText = "Messgröße"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Column2
        '
        Me.Column2.HeaderText = "Einheit"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        '
        'Column3
        '
        Me.Column3.HeaderText = "Spalte in txt"
        Me.Column3.Name = "Column3"
        '
        'Column4
        '
        Me.Column4.HeaderText = "Kor.-Faktor"
        Me.Column4.Name = "Column4"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(502, 612)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(144, 29)
        Me.Button_OK.TabIndex = 163
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'F_VA_PMConfig_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(658, 653)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.PicBox_PMCCopy)
        Me.Controls.Add(Me.PicBox_PMCDelete)
        Me.Controls.Add(Me.PicBox_PMCNew)
        Me.Controls.Add(Me.PicBox_PMCEdit)
        Me.Controls.Add(Me.Label_PM_local_global)
        Me.Controls.Add(Me.Combo_PM_local_global)
        Me.Controls.Add(Me.VA_PM_Wille_check)
        Me.Controls.Add(Me.VA_PM_DataGrid_Wille)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.VA_PM_horiz_txt)
        Me.Controls.Add(Me.Label_MBhoriz)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.VA_PM_vert_txt)
        Me.Controls.Add(Me.Label_MBvert)
        Me.Controls.Add(Me.Label_AnzSp)
        Me.Controls.Add(Me.VA_PM_ASp_txt)
        Me.Controls.Add(Me.VA_PM_DaZ_txt)
        Me.Controls.Add(Me.Label_VDabZ)
        Me.Controls.Add(Me.Label_Trennzeichen)
        Me.Controls.Add(Me.VA_PM_TZei_combo)
        Me.Controls.Add(Me.Label_PMConfig)
        Me.Controls.Add(Me.Combo_PM_Bez)
        Me.Controls.Add(Me.VA_PM_DataGrid)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_PMConfig_"
        Me.Text = "F_VA_PMConfig_"
        CType(Me.PicBox_PMCCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PMCDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PMCNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PMCEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_PM_DataGrid_Wille, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_PM_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicBox_PMCCopy As PictureBox
    Friend WithEvents PicBox_PMCDelete As PictureBox
    Friend WithEvents PicBox_PMCNew As PictureBox
    Friend WithEvents PicBox_PMCEdit As PictureBox
    Friend WithEvents Label_PM_local_global As Label
    Friend WithEvents Combo_PM_local_global As ComboBox
    Friend WithEvents VA_PM_Wille_check As CheckBox
    Friend WithEvents VA_PM_DataGrid_Wille As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents Label9 As Label
    Friend WithEvents VA_PM_horiz_txt As TextBox
    Friend WithEvents Label_MBhoriz As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents VA_PM_vert_txt As TextBox
    Friend WithEvents Label_MBvert As Label
    Friend WithEvents Label_AnzSp As Label
    Friend WithEvents VA_PM_ASp_txt As TextBox
    Friend WithEvents VA_PM_DaZ_txt As TextBox
    Friend WithEvents Label_VDabZ As Label
    Friend WithEvents Label_Trennzeichen As Label
    Friend WithEvents VA_PM_TZei_combo As ComboBox
    Friend WithEvents Label_PMConfig As Label
    Friend WithEvents Combo_PM_Bez As ComboBox
    Friend WithEvents VA_PM_DataGrid As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Button_OK As Button
End Class
