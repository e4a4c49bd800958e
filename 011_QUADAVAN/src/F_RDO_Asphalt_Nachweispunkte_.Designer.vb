<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_RDO_Asphalt_Nachweispunkte_
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_Asphalt_Nachweispunkte_))
        Me.NP_Check_Opt_Hauptdehnung = New System.Windows.Forms.CheckBox()
        Me.NP_Button_HGT = New System.Windows.Forms.Button()
        Me.NP_Button_FSS = New System.Windows.Forms.Button()
        Me.NP_Button_Boden = New System.Windows.Forms.Button()
        Me.NP_Button_ATS = New System.Windows.Forms.Button()
        Me.NP_Label_NP_setzen = New System.Windows.Forms.Label()
        Me.NP_Check_Opt_horizDehn = New System.Windows.Forms.CheckBox()
        Me.NP_Check_Opt_vertDehn = New System.Windows.Forms.CheckBox()
        Me.NP_Label_Optionen = New System.Windows.Forms.Label()
        Me.NP_Num_BEPunkte = New System.Windows.Forms.NumericUpDown()
        Me.NP_Label_Anzahl_NP = New System.Windows.Forms.Label()
        Me.NP_Button_aktualisieren = New System.Windows.Forms.Button()
        Me.NP_Button_Abbrechen = New System.Windows.Forms.Button()
        Me.NP_Button_OK = New System.Windows.Forms.Button()
        Me.NP_DataGrid_BE_Punkte = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.NP_Num_BEPunkte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NP_DataGrid_BE_Punkte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'NP_Check_Opt_Hauptdehnung
        '
        Me.NP_Check_Opt_Hauptdehnung.AutoSize = True
        Me.NP_Check_Opt_Hauptdehnung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NP_Check_Opt_Hauptdehnung.Location = New System.Drawing.Point(927, 224)
        Me.NP_Check_Opt_Hauptdehnung.Margin = New System.Windows.Forms.Padding(1)
        Me.NP_Check_Opt_Hauptdehnung.Name = "NP_Check_Opt_Hauptdehnung"
        Me.NP_Check_Opt_Hauptdehnung.Size = New System.Drawing.Size(134, 20)
        Me.NP_Check_Opt_Hauptdehnung.TabIndex = 51
        Me.NP_Check_Opt_Hauptdehnung.Text = "max. Haupt.-Dehn."
        Me.NP_Check_Opt_Hauptdehnung.UseVisualStyleBackColor = True
        '
        'NP_Button_HGT
        '
        Me.NP_Button_HGT.Location = New System.Drawing.Point(1014, 120)
        Me.NP_Button_HGT.Name = "NP_Button_HGT"
        Me.NP_Button_HGT.Size = New System.Drawing.Size(81, 27)
        Me.NP_Button_HGT.TabIndex = 50
        Me.NP_Button_HGT.Text = "HGT"
        Me.NP_Button_HGT.UseVisualStyleBackColor = True
        '
        'NP_Button_FSS
        '
        Me.NP_Button_FSS.Location = New System.Drawing.Point(927, 120)
        Me.NP_Button_FSS.Name = "NP_Button_FSS"
        Me.NP_Button_FSS.Size = New System.Drawing.Size(81, 27)
        Me.NP_Button_FSS.TabIndex = 49
        Me.NP_Button_FSS.Text = "FSS"
        Me.NP_Button_FSS.UseVisualStyleBackColor = True
        '
        'NP_Button_Boden
        '
        Me.NP_Button_Boden.Location = New System.Drawing.Point(1014, 87)
        Me.NP_Button_Boden.Name = "NP_Button_Boden"
        Me.NP_Button_Boden.Size = New System.Drawing.Size(81, 27)
        Me.NP_Button_Boden.TabIndex = 48
        Me.NP_Button_Boden.Text = "Boden"
        Me.NP_Button_Boden.UseVisualStyleBackColor = True
        '
        'NP_Button_ATS
        '
        Me.NP_Button_ATS.Location = New System.Drawing.Point(927, 87)
        Me.NP_Button_ATS.Name = "NP_Button_ATS"
        Me.NP_Button_ATS.Size = New System.Drawing.Size(81, 27)
        Me.NP_Button_ATS.TabIndex = 47
        Me.NP_Button_ATS.Text = "ATS"
        Me.NP_Button_ATS.UseVisualStyleBackColor = True
        '
        'NP_Label_NP_setzen
        '
        Me.NP_Label_NP_setzen.AutoSize = True
        Me.NP_Label_NP_setzen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NP_Label_NP_setzen.Location = New System.Drawing.Point(924, 68)
        Me.NP_Label_NP_setzen.Name = "NP_Label_NP_setzen"
        Me.NP_Label_NP_setzen.Size = New System.Drawing.Size(89, 16)
        Me.NP_Label_NP_setzen.TabIndex = 46
        Me.NP_Label_NP_setzen.Text = "NP setzen für:"
        '
        'NP_Check_Opt_horizDehn
        '
        Me.NP_Check_Opt_horizDehn.AutoSize = True
        Me.NP_Check_Opt_horizDehn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NP_Check_Opt_horizDehn.Location = New System.Drawing.Point(927, 180)
        Me.NP_Check_Opt_horizDehn.Margin = New System.Windows.Forms.Padding(1)
        Me.NP_Check_Opt_horizDehn.Name = "NP_Check_Opt_horizDehn"
        Me.NP_Check_Opt_horizDehn.Size = New System.Drawing.Size(116, 20)
        Me.NP_Check_Opt_horizDehn.TabIndex = 45
        Me.NP_Check_Opt_horizDehn.Text = "horiz. Zugdehn."
        Me.NP_Check_Opt_horizDehn.UseVisualStyleBackColor = True
        '
        'NP_Check_Opt_vertDehn
        '
        Me.NP_Check_Opt_vertDehn.AutoSize = True
        Me.NP_Check_Opt_vertDehn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NP_Check_Opt_vertDehn.Location = New System.Drawing.Point(927, 202)
        Me.NP_Check_Opt_vertDehn.Margin = New System.Windows.Forms.Padding(1)
        Me.NP_Check_Opt_vertDehn.Name = "NP_Check_Opt_vertDehn"
        Me.NP_Check_Opt_vertDehn.Size = New System.Drawing.Size(110, 20)
        Me.NP_Check_Opt_vertDehn.TabIndex = 44
        Me.NP_Check_Opt_vertDehn.Text = "vert. Zugdehn."
        Me.NP_Check_Opt_vertDehn.UseVisualStyleBackColor = True
        '
        'NP_Label_Optionen
        '
        Me.NP_Label_Optionen.AutoSize = True
        Me.NP_Label_Optionen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NP_Label_Optionen.Location = New System.Drawing.Point(924, 155)
        Me.NP_Label_Optionen.Name = "NP_Label_Optionen"
        Me.NP_Label_Optionen.Size = New System.Drawing.Size(149, 16)
        Me.NP_Label_Optionen.TabIndex = 43
        Me.NP_Label_Optionen.Text = "Optionen für NP Asphalt:"
        '
        'NP_Num_BEPunkte
        '
        Me.NP_Num_BEPunkte.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NP_Num_BEPunkte.Location = New System.Drawing.Point(927, 30)
        Me.NP_Num_BEPunkte.Name = "NP_Num_BEPunkte"
        Me.NP_Num_BEPunkte.Size = New System.Drawing.Size(49, 23)
        Me.NP_Num_BEPunkte.TabIndex = 42
        '
        'NP_Label_Anzahl_NP
        '
        Me.NP_Label_Anzahl_NP.AutoSize = True
        Me.NP_Label_Anzahl_NP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NP_Label_Anzahl_NP.Location = New System.Drawing.Point(924, 11)
        Me.NP_Label_Anzahl_NP.Name = "NP_Label_Anzahl_NP"
        Me.NP_Label_Anzahl_NP.Size = New System.Drawing.Size(147, 16)
        Me.NP_Label_Anzahl_NP.TabIndex = 41
        Me.NP_Label_Anzahl_NP.Text = "Anzahl Nachweispunkte:"
        '
        'NP_Button_aktualisieren
        '
        Me.NP_Button_aktualisieren.Location = New System.Drawing.Point(670, 196)
        Me.NP_Button_aktualisieren.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NP_Button_aktualisieren.Name = "NP_Button_aktualisieren"
        Me.NP_Button_aktualisieren.Size = New System.Drawing.Size(206, 33)
        Me.NP_Button_aktualisieren.TabIndex = 40
        Me.NP_Button_aktualisieren.Text = "Aktualisieren"
        Me.NP_Button_aktualisieren.UseVisualStyleBackColor = True
        '
        'NP_Button_Abbrechen
        '
        Me.NP_Button_Abbrechen.Location = New System.Drawing.Point(246, 196)
        Me.NP_Button_Abbrechen.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NP_Button_Abbrechen.Name = "NP_Button_Abbrechen"
        Me.NP_Button_Abbrechen.Size = New System.Drawing.Size(92, 33)
        Me.NP_Button_Abbrechen.TabIndex = 39
        Me.NP_Button_Abbrechen.Text = "Abbrechen"
        Me.NP_Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'NP_Button_OK
        '
        Me.NP_Button_OK.Location = New System.Drawing.Point(105, 196)
        Me.NP_Button_OK.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NP_Button_OK.Name = "NP_Button_OK"
        Me.NP_Button_OK.Size = New System.Drawing.Size(92, 33)
        Me.NP_Button_OK.TabIndex = 38
        Me.NP_Button_OK.Text = "Ok"
        Me.NP_Button_OK.UseVisualStyleBackColor = True
        '
        'NP_DataGrid_BE_Punkte
        '
        Me.NP_DataGrid_BE_Punkte.AllowUserToAddRows = False
        Me.NP_DataGrid_BE_Punkte.AllowUserToDeleteRows = False
        Me.NP_DataGrid_BE_Punkte.AllowUserToResizeColumns = False
        Me.NP_DataGrid_BE_Punkte.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.NP_DataGrid_BE_Punkte.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.NP_DataGrid_BE_Punkte.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NP_DataGrid_BE_Punkte.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NP_DataGrid_BE_Punkte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.NP_DataGrid_BE_Punkte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.NP_DataGrid_BE_Punkte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.DataGridViewTextBoxColumn1, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn6, Me.Column1, Me.Column2, Me.Column3, Me.Column5})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.NP_DataGrid_BE_Punkte.DefaultCellStyle = DataGridViewCellStyle3
        Me.NP_DataGrid_BE_Punkte.Location = New System.Drawing.Point(12, 13)
        Me.NP_DataGrid_BE_Punkte.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.NP_DataGrid_BE_Punkte.Name = "NP_DataGrid_BE_Punkte"
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.NP_DataGrid_BE_Punkte.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.NP_DataGrid_BE_Punkte.RowHeadersVisible = False
        Me.NP_DataGrid_BE_Punkte.ShowEditingIcon = False
        Me.NP_DataGrid_BE_Punkte.Size = New System.Drawing.Size(906, 158)
        Me.NP_DataGrid_BE_Punkte.TabIndex = 37
        '
        'Column4
        '
        Me.Column4.HeaderText = "NP-Nr."
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 70
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Schicht.-Nr."
        Me.DataGridViewTextBoxColumn1.MaxDropDownItems = 100
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.ReadOnly = True
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewComboBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn1.Width = 140
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn2.Width = 70
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Ber.-Schicht"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn6.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column1
        '
        Me.Column1.HeaderText = "x-Koord."
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "y-Koord."
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "z-Koord."
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        '
        'Column5
        '
        Me.Column5.HeaderText = "Nachweis"
        Me.Column5.Name = "Column5"
        Me.Column5.ReadOnly = True
        Me.Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'F_RDO_Asphalt_Nachweispunkte_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1105, 251)
        Me.Controls.Add(Me.NP_Check_Opt_Hauptdehnung)
        Me.Controls.Add(Me.NP_Button_HGT)
        Me.Controls.Add(Me.NP_Button_FSS)
        Me.Controls.Add(Me.NP_Button_Boden)
        Me.Controls.Add(Me.NP_Button_ATS)
        Me.Controls.Add(Me.NP_Label_NP_setzen)
        Me.Controls.Add(Me.NP_Check_Opt_horizDehn)
        Me.Controls.Add(Me.NP_Check_Opt_vertDehn)
        Me.Controls.Add(Me.NP_Label_Optionen)
        Me.Controls.Add(Me.NP_Num_BEPunkte)
        Me.Controls.Add(Me.NP_Label_Anzahl_NP)
        Me.Controls.Add(Me.NP_Button_aktualisieren)
        Me.Controls.Add(Me.NP_Button_Abbrechen)
        Me.Controls.Add(Me.NP_Button_OK)
        Me.Controls.Add(Me.NP_DataGrid_BE_Punkte)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RDO_Asphalt_Nachweispunkte_"
        Me.Text = "F_RDO_Asphalt_Nachweispunkte_"
        CType(Me.NP_Num_BEPunkte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NP_DataGrid_BE_Punkte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents NP_Check_Opt_Hauptdehnung As CheckBox
    Friend WithEvents NP_Button_HGT As Button
    Friend WithEvents NP_Button_FSS As Button
    Friend WithEvents NP_Button_Boden As Button
    Friend WithEvents NP_Button_ATS As Button
    Friend WithEvents NP_Label_NP_setzen As Label
    Friend WithEvents NP_Check_Opt_horizDehn As CheckBox
    Friend WithEvents NP_Check_Opt_vertDehn As CheckBox
    Friend WithEvents NP_Label_Optionen As Label
    Friend WithEvents NP_Num_BEPunkte As NumericUpDown
    Friend WithEvents NP_Label_Anzahl_NP As Label
    Friend WithEvents NP_Button_aktualisieren As Button
    Friend WithEvents NP_Button_Abbrechen As Button
    Friend WithEvents NP_Button_OK As Button
    Friend WithEvents NP_DataGrid_BE_Punkte As DataGridView
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewComboBoxColumn
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
End Class
