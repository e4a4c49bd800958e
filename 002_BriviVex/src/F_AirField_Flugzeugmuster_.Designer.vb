<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AirField_Flugzeugmuster_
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AirField_Flugzeugmuster_))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label_AircraftName = New System.Windows.Forms.Label()
        Me.PicBox_AircraftCopy = New System.Windows.Forms.PictureBox()
        Me.PicBox_AircraftDelete = New System.Windows.Forms.PictureBox()
        Me.PicBox_AircraftNew = New System.Windows.Forms.PictureBox()
        Me.PicBox_AircraftEdit = New System.Windows.Forms.PictureBox()
        Me.ComboBox_AircraftName = New System.Windows.Forms.ComboBox()
        Me.DataGridView_AllgFlugzDaten = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Label_AllgFlugzDaten = New System.Windows.Forms.Label()
        Me.Label_FahrwerksKonfig = New System.Windows.Forms.Label()
        Me.DataGrid_FahrwerksKonfig = New System.Windows.Forms.DataGridView()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Button_AllgFlugzDaten_uebernehmen = New System.Windows.Forms.Button()
        Me.Button_FahrwerksKonfig_uebernehmen = New System.Windows.Forms.Button()
        Me.Label_FahrwerksBel = New System.Windows.Forms.Label()
        Me.DataGrid_FahrwerksBel = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_Speichern = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView_ACR = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.PicBox_AircraftCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AircraftDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AircraftNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AircraftEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_AllgFlugzDaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_FahrwerksKonfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_FahrwerksBel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_ACR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_AircraftName
        '
        Me.Label_AircraftName.AutoSize = True
        Me.Label_AircraftName.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AircraftName.Location = New System.Drawing.Point(12, 9)
        Me.Label_AircraftName.Name = "Label_AircraftName"
        Me.Label_AircraftName.Size = New System.Drawing.Size(143, 16)
        Me.Label_AircraftName.TabIndex = 136
        Me.Label_AircraftName.Text = "Bezeichnung Flugzeug :"
        '
        'PicBox_AircraftCopy
        '
        Me.PicBox_AircraftCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_AircraftCopy.Image = CType(resources.GetObject("PicBox_AircraftCopy.Image"), System.Drawing.Image)
        Me.PicBox_AircraftCopy.Location = New System.Drawing.Point(495, 28)
        Me.PicBox_AircraftCopy.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_AircraftCopy.Name = "PicBox_AircraftCopy"
        Me.PicBox_AircraftCopy.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_AircraftCopy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AircraftCopy.TabIndex = 141
        Me.PicBox_AircraftCopy.TabStop = False
        '
        'PicBox_AircraftDelete
        '
        Me.PicBox_AircraftDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_AircraftDelete.Image = CType(resources.GetObject("PicBox_AircraftDelete.Image"), System.Drawing.Image)
        Me.PicBox_AircraftDelete.Location = New System.Drawing.Point(452, 28)
        Me.PicBox_AircraftDelete.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_AircraftDelete.Name = "PicBox_AircraftDelete"
        Me.PicBox_AircraftDelete.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_AircraftDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AircraftDelete.TabIndex = 140
        Me.PicBox_AircraftDelete.TabStop = False
        '
        'PicBox_AircraftNew
        '
        Me.PicBox_AircraftNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_AircraftNew.Image = CType(resources.GetObject("PicBox_AircraftNew.Image"), System.Drawing.Image)
        Me.PicBox_AircraftNew.Location = New System.Drawing.Point(409, 28)
        Me.PicBox_AircraftNew.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_AircraftNew.Name = "PicBox_AircraftNew"
        Me.PicBox_AircraftNew.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_AircraftNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AircraftNew.TabIndex = 139
        Me.PicBox_AircraftNew.TabStop = False
        '
        'PicBox_AircraftEdit
        '
        Me.PicBox_AircraftEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_AircraftEdit.Image = CType(resources.GetObject("PicBox_AircraftEdit.Image"), System.Drawing.Image)
        Me.PicBox_AircraftEdit.Location = New System.Drawing.Point(366, 28)
        Me.PicBox_AircraftEdit.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_AircraftEdit.Name = "PicBox_AircraftEdit"
        Me.PicBox_AircraftEdit.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_AircraftEdit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AircraftEdit.TabIndex = 138
        Me.PicBox_AircraftEdit.TabStop = False
        '
        'ComboBox_AircraftName
        '
        Me.ComboBox_AircraftName.FormattingEnabled = True
        Me.ComboBox_AircraftName.Location = New System.Drawing.Point(15, 29)
        Me.ComboBox_AircraftName.Name = "ComboBox_AircraftName"
        Me.ComboBox_AircraftName.Size = New System.Drawing.Size(254, 24)
        Me.ComboBox_AircraftName.TabIndex = 142
        '
        'DataGridView_AllgFlugzDaten
        '
        Me.DataGridView_AllgFlugzDaten.AllowUserToAddRows = False
        Me.DataGridView_AllgFlugzDaten.AllowUserToDeleteRows = False
        Me.DataGridView_AllgFlugzDaten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView_AllgFlugzDaten.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_AllgFlugzDaten.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_AllgFlugzDaten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_AllgFlugzDaten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_AllgFlugzDaten.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_AllgFlugzDaten.Location = New System.Drawing.Point(15, 89)
        Me.DataGridView_AllgFlugzDaten.Name = "DataGridView_AllgFlugzDaten"
        Me.DataGridView_AllgFlugzDaten.RowHeadersVisible = False
        Me.DataGridView_AllgFlugzDaten.Size = New System.Drawing.Size(626, 57)
        Me.DataGridView_AllgFlugzDaten.TabIndex = 143
        '
        'Column1
        '
        Me.Column1.HeaderText = "Bezeichnung"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 200
        '
        'Column2
        '
        Me.Column2.HeaderText = "WTC [-]"
        Me.Column2.Items.AddRange(New Object() {"Heavy (H)", "Medium (M)", "Light (L)"})
        Me.Column2.Name = "Column2"
        Me.Column2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'Column3
        '
        Me.Column3.HeaderText = "max. Gewicht [kg]"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 150
        '
        'Column4
        '
        Me.Column4.HeaderText = "Anzahl Fahrwerke"
        Me.Column4.Items.AddRange(New Object() {"2", "3"})
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 150
        '
        'Label_AllgFlugzDaten
        '
        Me.Label_AllgFlugzDaten.AutoSize = True
        Me.Label_AllgFlugzDaten.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AllgFlugzDaten.Location = New System.Drawing.Point(12, 70)
        Me.Label_AllgFlugzDaten.Name = "Label_AllgFlugzDaten"
        Me.Label_AllgFlugzDaten.Size = New System.Drawing.Size(167, 16)
        Me.Label_AllgFlugzDaten.TabIndex = 144
        Me.Label_AllgFlugzDaten.Text = "Allgemeine Flugzeugdaten :"
        '
        'Label_FahrwerksKonfig
        '
        Me.Label_FahrwerksKonfig.AutoSize = True
        Me.Label_FahrwerksKonfig.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FahrwerksKonfig.Location = New System.Drawing.Point(12, 245)
        Me.Label_FahrwerksKonfig.Name = "Label_FahrwerksKonfig"
        Me.Label_FahrwerksKonfig.Size = New System.Drawing.Size(151, 16)
        Me.Label_FahrwerksKonfig.TabIndex = 145
        Me.Label_FahrwerksKonfig.Text = "Fahrwerkskonfiguration :"
        '
        'DataGrid_FahrwerksKonfig
        '
        Me.DataGrid_FahrwerksKonfig.AllowUserToAddRows = False
        Me.DataGrid_FahrwerksKonfig.AllowUserToDeleteRows = False
        Me.DataGrid_FahrwerksKonfig.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_FahrwerksKonfig.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_FahrwerksKonfig.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.DataGrid_FahrwerksKonfig.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_FahrwerksKonfig.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn1, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_FahrwerksKonfig.DefaultCellStyle = DataGridViewCellStyle4
        Me.DataGrid_FahrwerksKonfig.Location = New System.Drawing.Point(15, 264)
        Me.DataGrid_FahrwerksKonfig.Name = "DataGrid_FahrwerksKonfig"
        Me.DataGrid_FahrwerksKonfig.RowHeadersVisible = False
        Me.DataGrid_FahrwerksKonfig.Size = New System.Drawing.Size(626, 104)
        Me.DataGrid_FahrwerksKonfig.TabIndex = 146
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Fahrwerk-Nr."
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 200
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.HeaderText = "Anzahl Achsen"
        Me.DataGridViewComboBoxColumn2.Items.AddRange(New Object() {"1", "2", "3"})
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Anzahl Räder"
        Me.DataGridViewTextBoxColumn2.Items.AddRange(New Object() {"1", "2"})
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'Button_AllgFlugzDaten_uebernehmen
        '
        Me.Button_AllgFlugzDaten_uebernehmen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_AllgFlugzDaten_uebernehmen.Location = New System.Drawing.Point(647, 176)
        Me.Button_AllgFlugzDaten_uebernehmen.Name = "Button_AllgFlugzDaten_uebernehmen"
        Me.Button_AllgFlugzDaten_uebernehmen.Size = New System.Drawing.Size(140, 23)
        Me.Button_AllgFlugzDaten_uebernehmen.TabIndex = 147
        Me.Button_AllgFlugzDaten_uebernehmen.Text = "übernehmen"
        Me.Button_AllgFlugzDaten_uebernehmen.UseVisualStyleBackColor = True
        '
        'Button_FahrwerksKonfig_uebernehmen
        '
        Me.Button_FahrwerksKonfig_uebernehmen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_FahrwerksKonfig_uebernehmen.Location = New System.Drawing.Point(647, 287)
        Me.Button_FahrwerksKonfig_uebernehmen.Name = "Button_FahrwerksKonfig_uebernehmen"
        Me.Button_FahrwerksKonfig_uebernehmen.Size = New System.Drawing.Size(140, 23)
        Me.Button_FahrwerksKonfig_uebernehmen.TabIndex = 148
        Me.Button_FahrwerksKonfig_uebernehmen.Text = "übernehmen"
        Me.Button_FahrwerksKonfig_uebernehmen.UseVisualStyleBackColor = True
        '
        'Label_FahrwerksBel
        '
        Me.Label_FahrwerksBel.AutoSize = True
        Me.Label_FahrwerksBel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FahrwerksBel.Location = New System.Drawing.Point(12, 386)
        Me.Label_FahrwerksBel.Name = "Label_FahrwerksBel"
        Me.Label_FahrwerksBel.Size = New System.Drawing.Size(132, 16)
        Me.Label_FahrwerksBel.TabIndex = 149
        Me.Label_FahrwerksBel.Text = "Fahrwerksbelastung :"
        '
        'DataGrid_FahrwerksBel
        '
        Me.DataGrid_FahrwerksBel.AllowDrop = True
        Me.DataGrid_FahrwerksBel.AllowUserToAddRows = False
        Me.DataGrid_FahrwerksBel.AllowUserToDeleteRows = False
        Me.DataGrid_FahrwerksBel.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_FahrwerksBel.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_FahrwerksBel.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGrid_FahrwerksBel.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_FahrwerksBel.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewComboBoxColumn3, Me.DataGridViewComboBoxColumn4, Me.Column5, Me.Column6, Me.Column7})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_FahrwerksBel.DefaultCellStyle = DataGridViewCellStyle6
        Me.DataGrid_FahrwerksBel.Location = New System.Drawing.Point(15, 405)
        Me.DataGrid_FahrwerksBel.Name = "DataGrid_FahrwerksBel"
        Me.DataGrid_FahrwerksBel.RowHeadersVisible = False
        Me.DataGrid_FahrwerksBel.Size = New System.Drawing.Size(836, 214)
        Me.DataGrid_FahrwerksBel.TabIndex = 150
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Fahrwerk-Nr."
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 200
        '
        'DataGridViewComboBoxColumn3
        '
        Me.DataGridViewComboBoxColumn3.HeaderText = "Achs-Nr."
        Me.DataGridViewComboBoxColumn3.Name = "DataGridViewComboBoxColumn3"
        Me.DataGridViewComboBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn3.Width = 80
        '
        'DataGridViewComboBoxColumn4
        '
        Me.DataGridViewComboBoxColumn4.HeaderText = "Rad-Nr."
        Me.DataGridViewComboBoxColumn4.Name = "DataGridViewComboBoxColumn4"
        Me.DataGridViewComboBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn4.Width = 80
        '
        'Column5
        '
        Me.Column5.HeaderText = "x-Koord. [mm]"
        Me.Column5.Name = "Column5"
        '
        'Column6
        '
        Me.Column6.HeaderText = "Aufstandsfläche [mm²]"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 120
        '
        'Column7
        '
        Me.Column7.HeaderText = "Kontaktspannung [MPa]"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 120
        '
        'Button_Speichern
        '
        Me.Button_Speichern.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Speichern.Location = New System.Drawing.Point(680, 632)
        Me.Button_Speichern.Name = "Button_Speichern"
        Me.Button_Speichern.Size = New System.Drawing.Size(140, 29)
        Me.Button_Speichern.TabIndex = 151
        Me.Button_Speichern.Text = "Speichern"
        Me.Button_Speichern.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Abbrechen.Location = New System.Drawing.Point(501, 632)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(140, 29)
        Me.Button_Abbrechen.TabIndex = 152
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(12, 157)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(98, 16)
        Me.Label1.TabIndex = 154
        Me.Label1.Text = "ACR (Flexible) :"
        '
        'DataGridView_ACR
        '
        Me.DataGridView_ACR.AllowUserToAddRows = False
        Me.DataGridView_ACR.AllowUserToDeleteRows = False
        Me.DataGridView_ACR.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView_ACR.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridView_ACR.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridView_ACR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_ACR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.Column8, Me.Column9})
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_ACR.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridView_ACR.Location = New System.Drawing.Point(15, 176)
        Me.DataGridView_ACR.Name = "DataGridView_ACR"
        Me.DataGridView_ACR.RowHeadersVisible = False
        Me.DataGridView_ACR.Size = New System.Drawing.Size(525, 57)
        Me.DataGridView_ACR.TabIndex = 153
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "ACR (A)"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 120
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "ACR (B)"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 120
        '
        'Column8
        '
        Me.Column8.HeaderText = "ACR (C)"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 120
        '
        'Column9
        '
        Me.Column9.HeaderText = "ACR (D)"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 120
        '
        'F_AirField_Flugzeugmuster_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(871, 669)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridView_ACR)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_Speichern)
        Me.Controls.Add(Me.DataGrid_FahrwerksBel)
        Me.Controls.Add(Me.Label_FahrwerksBel)
        Me.Controls.Add(Me.Button_FahrwerksKonfig_uebernehmen)
        Me.Controls.Add(Me.Button_AllgFlugzDaten_uebernehmen)
        Me.Controls.Add(Me.DataGrid_FahrwerksKonfig)
        Me.Controls.Add(Me.Label_FahrwerksKonfig)
        Me.Controls.Add(Me.Label_AllgFlugzDaten)
        Me.Controls.Add(Me.DataGridView_AllgFlugzDaten)
        Me.Controls.Add(Me.ComboBox_AircraftName)
        Me.Controls.Add(Me.PicBox_AircraftCopy)
        Me.Controls.Add(Me.PicBox_AircraftDelete)
        Me.Controls.Add(Me.PicBox_AircraftNew)
        Me.Controls.Add(Me.PicBox_AircraftEdit)
        Me.Controls.Add(Me.Label_AircraftName)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_AirField_Flugzeugmuster_"
        Me.Text = "F_AirField_Flugzeugmuster_"
        CType(Me.PicBox_AircraftCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AircraftDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AircraftNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AircraftEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_AllgFlugzDaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_FahrwerksKonfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_FahrwerksBel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_ACR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

	Friend WithEvents Label_AircraftName As System.Windows.Forms.Label
	Friend WithEvents PicBox_AircraftCopy As System.Windows.Forms.PictureBox
	Friend WithEvents PicBox_AircraftDelete As System.Windows.Forms.PictureBox
	Friend WithEvents PicBox_AircraftNew As System.Windows.Forms.PictureBox
	Friend WithEvents PicBox_AircraftEdit As System.Windows.Forms.PictureBox
	Friend WithEvents ComboBox_AircraftName As System.Windows.Forms.ComboBox
	Friend WithEvents DataGridView_AllgFlugzDaten As System.Windows.Forms.DataGridView
	Friend WithEvents Label_AllgFlugzDaten As System.Windows.Forms.Label
	Friend WithEvents Label_FahrwerksKonfig As System.Windows.Forms.Label
    Friend WithEvents DataGrid_FahrwerksKonfig As System.Windows.Forms.DataGridView
	Friend WithEvents Button_AllgFlugzDaten_uebernehmen As System.Windows.Forms.Button
	Friend WithEvents Button_FahrwerksKonfig_uebernehmen As System.Windows.Forms.Button
	Friend WithEvents Label_FahrwerksBel As System.Windows.Forms.Label
	Friend WithEvents DataGrid_FahrwerksBel As System.Windows.Forms.DataGridView
	Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewComboBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewComboBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Button_Speichern As System.Windows.Forms.Button
	Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
	Friend WithEvents DataGridViewComboBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
	Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
	Friend WithEvents Column2 As System.Windows.Forms.DataGridViewComboBoxColumn
	Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView_ACR As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
