<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_PMConfig_bearbeiten_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_PMConfig_bearbeiten_))
        Me.VA_PM_DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.VA_PM_horiz_txt = New System.Windows.Forms.TextBox()
        Me.Label_MBhoriz = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.VA_PM_vert_txt = New System.Windows.Forms.TextBox()
        Me.Label_MBvert = New System.Windows.Forms.Label()
        Me.Label_AnzSp = New System.Windows.Forms.Label()
        Me.VA_PM_ASp_txt = New System.Windows.Forms.TextBox()
        Me.VA_PM_horiz_combo = New System.Windows.Forms.ComboBox()
        Me.VA_PM_vert_combo = New System.Windows.Forms.ComboBox()
        Me.Label_HorMess = New System.Windows.Forms.Label()
        Me.Label_VertMess = New System.Windows.Forms.Label()
        Me.VA_PM_DaZ_txt = New System.Windows.Forms.TextBox()
        Me.Label_VDabZ = New System.Windows.Forms.Label()
        Me.Label_Trennzeichen = New System.Windows.Forms.Label()
        Me.VA_PM_TZei_combo = New System.Windows.Forms.ComboBox()
        Me.Label_PMConfig = New System.Windows.Forms.Label()
        Me.VA_PM_DataGrid_Wille = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VA_PM_Wille_check = New System.Windows.Forms.CheckBox()
        Me.Combo_PM_local_global = New System.Windows.Forms.ComboBox()
        Me.Label_PM_local_global = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.TextBox_PM_Bez = New System.Windows.Forms.TextBox()
        CType(Me.VA_PM_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PM_DataGrid_Wille, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        Me.VA_PM_DataGrid.Location = New System.Drawing.Point(14, 344)
        Me.VA_PM_DataGrid.Name = "VA_PM_DataGrid"
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.VA_PM_DataGrid.RowHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.VA_PM_DataGrid.Size = New System.Drawing.Size(533, 301)
        Me.VA_PM_DataGrid.TabIndex = 18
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
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(592, 306)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 16)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "[mm]"
        '
        'VA_PM_horiz_txt
        '
        Me.VA_PM_horiz_txt.Location = New System.Drawing.Point(521, 303)
        Me.VA_PM_horiz_txt.Name = "VA_PM_horiz_txt"
        Me.VA_PM_horiz_txt.Size = New System.Drawing.Size(65, 23)
        Me.VA_PM_horiz_txt.TabIndex = 40
        '
        'Label_MBhoriz
        '
        Me.Label_MBhoriz.AutoSize = True
        Me.Label_MBhoriz.Location = New System.Drawing.Point(440, 306)
        Me.Label_MBhoriz.Name = "Label_MBhoriz"
        Me.Label_MBhoriz.Size = New System.Drawing.Size(75, 16)
        Me.Label_MBhoriz.TabIndex = 39
        Me.Label_MBhoriz.Text = "Messbasis :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(592, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 16)
        Me.Label8.TabIndex = 38
        Me.Label8.Text = "[mm]"
        '
        'VA_PM_vert_txt
        '
        Me.VA_PM_vert_txt.Location = New System.Drawing.Point(521, 273)
        Me.VA_PM_vert_txt.Name = "VA_PM_vert_txt"
        Me.VA_PM_vert_txt.Size = New System.Drawing.Size(65, 23)
        Me.VA_PM_vert_txt.TabIndex = 37
        '
        'Label_MBvert
        '
        Me.Label_MBvert.AutoSize = True
        Me.Label_MBvert.Location = New System.Drawing.Point(440, 276)
        Me.Label_MBvert.Name = "Label_MBvert"
        Me.Label_MBvert.Size = New System.Drawing.Size(75, 16)
        Me.Label_MBvert.TabIndex = 36
        Me.Label_MBvert.Text = "Messbasis :"
        '
        'Label_AnzSp
        '
        Me.Label_AnzSp.AutoSize = True
        Me.Label_AnzSp.Location = New System.Drawing.Point(11, 244)
        Me.Label_AnzSp.Name = "Label_AnzSp"
        Me.Label_AnzSp.Size = New System.Drawing.Size(178, 16)
        Me.Label_AnzSp.TabIndex = 35
        Me.Label_AnzSp.Text = "Anzahl Spalten in TXT-Datei :"
        '
        'VA_PM_ASp_txt
        '
        Me.VA_PM_ASp_txt.Location = New System.Drawing.Point(186, 241)
        Me.VA_PM_ASp_txt.Name = "VA_PM_ASp_txt"
        Me.VA_PM_ASp_txt.Size = New System.Drawing.Size(101, 23)
        Me.VA_PM_ASp_txt.TabIndex = 34
        '
        'VA_PM_horiz_combo
        '
        Me.VA_PM_horiz_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_PM_horiz_combo.FormattingEnabled = True
        Me.VA_PM_horiz_combo.Items.AddRange(New Object() {"9 Wegaufnehmer (Triax)", "2 Wegaufnehmer (ohne Messbasis)", "3 Wegaufnehmer (ohne Messbasis)", "2 Wegaufnehmer (mit Messbasis)", "3 Wegaufnehmer (mit Messbasis)", "2 Wegaufnehmer (zykl. SV)"})
        Me.VA_PM_horiz_combo.Location = New System.Drawing.Point(186, 303)
        Me.VA_PM_horiz_combo.Name = "VA_PM_horiz_combo"
        Me.VA_PM_horiz_combo.Size = New System.Drawing.Size(234, 24)
        Me.VA_PM_horiz_combo.TabIndex = 33
        '
        'VA_PM_vert_combo
        '
        Me.VA_PM_vert_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_PM_vert_combo.FormattingEnabled = True
        Me.VA_PM_vert_combo.Items.AddRange(New Object() {"Magnetmesssystem (Triax)", "2 Wegaufnehmer (ohne Messbasis)", "3 Wegaufnehmer (ohne Messbasis)", "2 Wegaufnehmer (mit Messbasis)", "3 Wegaufnehmer (mit Messbasis)", "2 Wegaufnehmer (zykl. SV)"})
        Me.VA_PM_vert_combo.Location = New System.Drawing.Point(186, 273)
        Me.VA_PM_vert_combo.Name = "VA_PM_vert_combo"
        Me.VA_PM_vert_combo.Size = New System.Drawing.Size(234, 24)
        Me.VA_PM_vert_combo.TabIndex = 32
        '
        'Label_HorMess
        '
        Me.Label_HorMess.AutoSize = True
        Me.Label_HorMess.Location = New System.Drawing.Point(11, 306)
        Me.Label_HorMess.Name = "Label_HorMess"
        Me.Label_HorMess.Size = New System.Drawing.Size(144, 16)
        Me.Label_HorMess.TabIndex = 31
        Me.Label_HorMess.Text = "Horizontalmesssystem :"
        '
        'Label_VertMess
        '
        Me.Label_VertMess.AutoSize = True
        Me.Label_VertMess.Location = New System.Drawing.Point(10, 276)
        Me.Label_VertMess.Name = "Label_VertMess"
        Me.Label_VertMess.Size = New System.Drawing.Size(130, 16)
        Me.Label_VertMess.TabIndex = 30
        Me.Label_VertMess.Text = "Vertikalmesssystem :"
        '
        'VA_PM_DaZ_txt
        '
        Me.VA_PM_DaZ_txt.Location = New System.Drawing.Point(186, 212)
        Me.VA_PM_DaZ_txt.Name = "VA_PM_DaZ_txt"
        Me.VA_PM_DaZ_txt.Size = New System.Drawing.Size(101, 23)
        Me.VA_PM_DaZ_txt.TabIndex = 29
        '
        'Label_VDabZ
        '
        Me.Label_VDabZ.AutoSize = True
        Me.Label_VDabZ.Location = New System.Drawing.Point(10, 215)
        Me.Label_VDabZ.Name = "Label_VDabZ"
        Me.Label_VDabZ.Size = New System.Drawing.Size(150, 16)
        Me.Label_VDabZ.TabIndex = 28
        Me.Label_VDabZ.Text = "Versuchsdaten ab Zeile :"
        '
        'Label_Trennzeichen
        '
        Me.Label_Trennzeichen.AutoSize = True
        Me.Label_Trennzeichen.Location = New System.Drawing.Point(10, 185)
        Me.Label_Trennzeichen.Name = "Label_Trennzeichen"
        Me.Label_Trennzeichen.Size = New System.Drawing.Size(170, 16)
        Me.Label_Trennzeichen.TabIndex = 27
        Me.Label_Trennzeichen.Text = "Trennzeichen in TXT-Datei :"
        '
        'VA_PM_TZei_combo
        '
        Me.VA_PM_TZei_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_PM_TZei_combo.FormattingEnabled = True
        Me.VA_PM_TZei_combo.Items.AddRange(New Object() {"Tabulator", "Semikolon"})
        Me.VA_PM_TZei_combo.Location = New System.Drawing.Point(186, 182)
        Me.VA_PM_TZei_combo.Name = "VA_PM_TZei_combo"
        Me.VA_PM_TZei_combo.Size = New System.Drawing.Size(101, 24)
        Me.VA_PM_TZei_combo.TabIndex = 26
        '
        'Label_PMConfig
        '
        Me.Label_PMConfig.AutoSize = True
        Me.Label_PMConfig.Location = New System.Drawing.Point(12, 47)
        Me.Label_PMConfig.Name = "Label_PMConfig"
        Me.Label_PMConfig.Size = New System.Drawing.Size(88, 16)
        Me.Label_PMConfig.TabIndex = 25
        Me.Label_PMConfig.Text = "Bezeichnung :"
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
        Me.VA_PM_DataGrid_Wille.Location = New System.Drawing.Point(314, 83)
        Me.VA_PM_DataGrid_Wille.Name = "VA_PM_DataGrid_Wille"
        Me.VA_PM_DataGrid_Wille.RowHeadersVisible = False
        Me.VA_PM_DataGrid_Wille.Size = New System.Drawing.Size(318, 90)
        Me.VA_PM_DataGrid_Wille.TabIndex = 42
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
        'VA_PM_Wille_check
        '
        Me.VA_PM_Wille_check.AutoSize = True
        Me.VA_PM_Wille_check.Location = New System.Drawing.Point(13, 83)
        Me.VA_PM_Wille_check.Name = "VA_PM_Wille_check"
        Me.VA_PM_Wille_check.Size = New System.Drawing.Size(272, 20)
        Me.VA_PM_Wille_check.TabIndex = 43
        Me.VA_PM_Wille_check.Text = "Messwertdatei PM Wille ab Version 8.7.8.9"
        Me.VA_PM_Wille_check.UseVisualStyleBackColor = True
        '
        'Combo_PM_local_global
        '
        Me.Combo_PM_local_global.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_PM_local_global.FormattingEnabled = True
        Me.Combo_PM_local_global.Location = New System.Drawing.Point(163, 14)
        Me.Combo_PM_local_global.Name = "Combo_PM_local_global"
        Me.Combo_PM_local_global.Size = New System.Drawing.Size(124, 24)
        Me.Combo_PM_local_global.TabIndex = 44
        '
        'Label_PM_local_global
        '
        Me.Label_PM_local_global.AutoSize = True
        Me.Label_PM_local_global.Location = New System.Drawing.Point(12, 17)
        Me.Label_PM_local_global.Name = "Label_PM_local_global"
        Me.Label_PM_local_global.Size = New System.Drawing.Size(113, 16)
        Me.Label_PM_local_global.TabIndex = 45
        Me.Label_PM_local_global.Text = "PM Konfiguration :"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(504, 667)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(144, 29)
        Me.Button_OK.TabIndex = 162
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(318, 667)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(144, 29)
        Me.Button_Abbrechen.TabIndex = 161
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'TextBox_PM_Bez
        '
        Me.TextBox_PM_Bez.Location = New System.Drawing.Point(163, 44)
        Me.TextBox_PM_Bez.Name = "TextBox_PM_Bez"
        Me.TextBox_PM_Bez.Size = New System.Drawing.Size(257, 23)
        Me.TextBox_PM_Bez.TabIndex = 163
        '
        'F_VA_PMConfig_bearbeiten_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(660, 708)
        Me.Controls.Add(Me.TextBox_PM_Bez)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Abbrechen)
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
        Me.Controls.Add(Me.VA_PM_horiz_combo)
        Me.Controls.Add(Me.VA_PM_vert_combo)
        Me.Controls.Add(Me.Label_HorMess)
        Me.Controls.Add(Me.Label_VertMess)
        Me.Controls.Add(Me.VA_PM_DaZ_txt)
        Me.Controls.Add(Me.Label_VDabZ)
        Me.Controls.Add(Me.Label_Trennzeichen)
        Me.Controls.Add(Me.VA_PM_TZei_combo)
        Me.Controls.Add(Me.Label_PMConfig)
        Me.Controls.Add(Me.VA_PM_DataGrid)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_PMConfig_bearbeiten_"
        Me.Text = "Prüfmaschinenkonfiguration"
        CType(Me.VA_PM_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_PM_DataGrid_Wille, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents VA_PM_DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents VA_PM_horiz_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label_MBhoriz As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents VA_PM_vert_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label_MBvert As System.Windows.Forms.Label
    Friend WithEvents Label_AnzSp As System.Windows.Forms.Label
    Friend WithEvents VA_PM_ASp_txt As System.Windows.Forms.TextBox
    Friend WithEvents VA_PM_horiz_combo As System.Windows.Forms.ComboBox
    Friend WithEvents VA_PM_vert_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label_HorMess As System.Windows.Forms.Label
    Friend WithEvents Label_VertMess As System.Windows.Forms.Label
    Friend WithEvents VA_PM_DaZ_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label_VDabZ As System.Windows.Forms.Label
    Friend WithEvents Label_Trennzeichen As System.Windows.Forms.Label
    Friend WithEvents VA_PM_TZei_combo As System.Windows.Forms.ComboBox
    Friend WithEvents Label_PMConfig As System.Windows.Forms.Label
    Friend WithEvents VA_PM_DataGrid_Wille As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents VA_PM_Wille_check As System.Windows.Forms.CheckBox
    Friend WithEvents Combo_PM_local_global As System.Windows.Forms.ComboBox
    Friend WithEvents Label_PM_local_global As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents TextBox_PM_Bez As System.Windows.Forms.TextBox
End Class
