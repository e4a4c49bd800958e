<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_MDB_Import_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Import_))
        Me.MDB_txt_Bez = New System.Windows.Forms.TextBox()
        Me.MDB_Label_Bez = New System.Windows.Forms.Label()
        Me.MDB_txt_Bez_ext = New System.Windows.Forms.TextBox()
        Me.MDB_Button_LadenExt = New System.Windows.Forms.Button()
        Me.MDB_Label_Bez_ext = New System.Windows.Forms.Label()
        Me.MDB_DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MDB_DataGrid_ext = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.MDB_txt_Typ = New System.Windows.Forms.TextBox()
        Me.MDB_Label_Typ = New System.Windows.Forms.Label()
        Me.MDB_txt_Typ_ext = New System.Windows.Forms.TextBox()
        Me.MDB_Label_Typ_ext = New System.Windows.Forms.Label()
        Me.MDB_Label_kopieren = New System.Windows.Forms.Label()
        Me.MDB_PicBox_kopieren = New System.Windows.Forms.PictureBox()
        Me.MDB_Button_beenden = New System.Windows.Forms.Button()
        CType(Me.MDB_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_DataGrid_ext, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_PicBox_kopieren, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MDB_txt_Bez
        '
        Me.MDB_txt_Bez.Location = New System.Drawing.Point(147, 21)
        Me.MDB_txt_Bez.Name = "MDB_txt_Bez"
        Me.MDB_txt_Bez.ReadOnly = True
        Me.MDB_txt_Bez.Size = New System.Drawing.Size(285, 23)
        Me.MDB_txt_Bez.TabIndex = 7
        '
        'MDB_Label_Bez
        '
        Me.MDB_Label_Bez.AutoSize = True
        Me.MDB_Label_Bez.Location = New System.Drawing.Point(12, 24)
        Me.MDB_Label_Bez.Name = "MDB_Label_Bez"
        Me.MDB_Label_Bez.Size = New System.Drawing.Size(98, 16)
        Me.MDB_Label_Bez.TabIndex = 6
        Me.MDB_Label_Bez.Text = "geladene MDB :"
        '
        'MDB_txt_Bez_ext
        '
        Me.MDB_txt_Bez_ext.Location = New System.Drawing.Point(822, 21)
        Me.MDB_txt_Bez_ext.Name = "MDB_txt_Bez_ext"
        Me.MDB_txt_Bez_ext.ReadOnly = True
        Me.MDB_txt_Bez_ext.Size = New System.Drawing.Size(317, 23)
        Me.MDB_txt_Bez_ext.TabIndex = 12
        '
        'MDB_Button_LadenExt
        '
        Me.MDB_Button_LadenExt.Location = New System.Drawing.Point(775, 20)
        Me.MDB_Button_LadenExt.Name = "MDB_Button_LadenExt"
        Me.MDB_Button_LadenExt.Size = New System.Drawing.Size(41, 25)
        Me.MDB_Button_LadenExt.TabIndex = 11
        Me.MDB_Button_LadenExt.Text = "..."
        Me.MDB_Button_LadenExt.UseVisualStyleBackColor = True
        '
        'MDB_Label_Bez_ext
        '
        Me.MDB_Label_Bez_ext.AutoSize = True
        Me.MDB_Label_Bez_ext.Location = New System.Drawing.Point(645, 24)
        Me.MDB_Label_Bez_ext.Name = "MDB_Label_Bez_ext"
        Me.MDB_Label_Bez_ext.Size = New System.Drawing.Size(124, 16)
        Me.MDB_Label_Bez_ext.TabIndex = 10
        Me.MDB_Label_Bez_ext.Text = "externe MDB laden :"
        '
        'MDB_DataGrid
        '
        Me.MDB_DataGrid.AllowUserToAddRows = False
        Me.MDB_DataGrid.AllowUserToDeleteRows = False
        Me.MDB_DataGrid.AllowUserToResizeColumns = False
        Me.MDB_DataGrid.AllowUserToResizeRows = False
        Me.MDB_DataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4})
        Me.MDB_DataGrid.Location = New System.Drawing.Point(15, 79)
        Me.MDB_DataGrid.Name = "MDB_DataGrid"
        Me.MDB_DataGrid.RowHeadersVisible = False
        Me.MDB_DataGrid.Size = New System.Drawing.Size(518, 474)
        Me.MDB_DataGrid.TabIndex = 13
        '
        'Column1
        '
        Me.Column1.HeaderText = "Mat.-Nr."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 80
        '
        'Column2
        '
        Me.Column2.HeaderText = "Bezeichnung"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 250
        '
        'Column3
        '
        Me.Column3.HeaderText = "Kennung"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column4
        '
        Me.Column4.HeaderText = "Stichprobe"
        Me.Column4.Name = "Column4"
        Me.Column4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.Column4.Width = 80
        '
        'MDB_DataGrid_ext
        '
        Me.MDB_DataGrid_ext.AllowUserToAddRows = False
        Me.MDB_DataGrid_ext.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_ext.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_ext.AllowUserToResizeRows = False
        Me.MDB_DataGrid_ext.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_ext.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_ext.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_ext.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewCheckBoxColumn1})
        Me.MDB_DataGrid_ext.Location = New System.Drawing.Point(648, 79)
        Me.MDB_DataGrid_ext.Name = "MDB_DataGrid_ext"
        Me.MDB_DataGrid_ext.RowHeadersVisible = False
        Me.MDB_DataGrid_ext.Size = New System.Drawing.Size(518, 474)
        Me.MDB_DataGrid_ext.TabIndex = 14
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Mat.-Nr."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 250
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'DataGridViewCheckBoxColumn1
        '
        Me.DataGridViewCheckBoxColumn1.HeaderText = "Stichprobe"
        Me.DataGridViewCheckBoxColumn1.Name = "DataGridViewCheckBoxColumn1"
        Me.DataGridViewCheckBoxColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewCheckBoxColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewCheckBoxColumn1.Width = 80
        '
        'MDB_txt_Typ
        '
        Me.MDB_txt_Typ.Location = New System.Drawing.Point(147, 50)
        Me.MDB_txt_Typ.Name = "MDB_txt_Typ"
        Me.MDB_txt_Typ.ReadOnly = True
        Me.MDB_txt_Typ.Size = New System.Drawing.Size(64, 23)
        Me.MDB_txt_Typ.TabIndex = 16
        '
        'MDB_Label_Typ
        '
        Me.MDB_Label_Typ.AutoSize = True
        Me.MDB_Label_Typ.Location = New System.Drawing.Point(12, 53)
        Me.MDB_Label_Typ.Name = "MDB_Label_Typ"
        Me.MDB_Label_Typ.Size = New System.Drawing.Size(94, 16)
        Me.MDB_Label_Typ.TabIndex = 15
        Me.MDB_Label_Typ.Text = "Datenbanktyp :"
        '
        'MDB_txt_Typ_ext
        '
        Me.MDB_txt_Typ_ext.Location = New System.Drawing.Point(822, 50)
        Me.MDB_txt_Typ_ext.Name = "MDB_txt_Typ_ext"
        Me.MDB_txt_Typ_ext.ReadOnly = True
        Me.MDB_txt_Typ_ext.Size = New System.Drawing.Size(64, 23)
        Me.MDB_txt_Typ_ext.TabIndex = 18
        '
        'MDB_Label_Typ_ext
        '
        Me.MDB_Label_Typ_ext.AutoSize = True
        Me.MDB_Label_Typ_ext.Location = New System.Drawing.Point(645, 53)
        Me.MDB_Label_Typ_ext.Name = "MDB_Label_Typ_ext"
        Me.MDB_Label_Typ_ext.Size = New System.Drawing.Size(94, 16)
        Me.MDB_Label_Typ_ext.TabIndex = 17
        Me.MDB_Label_Typ_ext.Text = "Datenbanktyp :"
        '
        'MDB_Label_kopieren
        '
        Me.MDB_Label_kopieren.AutoSize = True
        Me.MDB_Label_kopieren.Location = New System.Drawing.Point(539, 261)
        Me.MDB_Label_kopieren.Name = "MDB_Label_kopieren"
        Me.MDB_Label_kopieren.Size = New System.Drawing.Size(103, 16)
        Me.MDB_Label_kopieren.TabIndex = 20
        Me.MDB_Label_kopieren.Text = "Daten kopieren :"
        '
        'MDB_PicBox_kopieren
        '
        Me.MDB_PicBox_kopieren.Cursor = System.Windows.Forms.Cursors.Hand
        Me.MDB_PicBox_kopieren.ErrorImage = Nothing
        Me.MDB_PicBox_kopieren.Image = CType(resources.GetObject("MDB_PicBox_kopieren.Image"), System.Drawing.Image)
        Me.MDB_PicBox_kopieren.Location = New System.Drawing.Point(576, 280)
        Me.MDB_PicBox_kopieren.Name = "MDB_PicBox_kopieren"
        Me.MDB_PicBox_kopieren.Size = New System.Drawing.Size(25, 25)
        Me.MDB_PicBox_kopieren.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.MDB_PicBox_kopieren.TabIndex = 19
        Me.MDB_PicBox_kopieren.TabStop = False
        '
        'MDB_Button_beenden
        '
        Me.MDB_Button_beenden.Location = New System.Drawing.Point(488, 572)
        Me.MDB_Button_beenden.Name = "MDB_Button_beenden"
        Me.MDB_Button_beenden.Size = New System.Drawing.Size(216, 24)
        Me.MDB_Button_beenden.TabIndex = 21
        Me.MDB_Button_beenden.Text = "Beenden"
        Me.MDB_Button_beenden.UseVisualStyleBackColor = True
        '
        'F_MDB_Import_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1184, 608)
        Me.Controls.Add(Me.MDB_Button_beenden)
        Me.Controls.Add(Me.MDB_Label_kopieren)
        Me.Controls.Add(Me.MDB_PicBox_kopieren)
        Me.Controls.Add(Me.MDB_txt_Typ_ext)
        Me.Controls.Add(Me.MDB_Label_Typ_ext)
        Me.Controls.Add(Me.MDB_txt_Typ)
        Me.Controls.Add(Me.MDB_Label_Typ)
        Me.Controls.Add(Me.MDB_DataGrid_ext)
        Me.Controls.Add(Me.MDB_DataGrid)
        Me.Controls.Add(Me.MDB_txt_Bez_ext)
        Me.Controls.Add(Me.MDB_Button_LadenExt)
        Me.Controls.Add(Me.MDB_Label_Bez_ext)
        Me.Controls.Add(Me.MDB_txt_Bez)
        Me.Controls.Add(Me.MDB_Label_Bez)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_Import_"
        Me.Text = "MDB Import"
        CType(Me.MDB_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_DataGrid_ext, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_PicBox_kopieren, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MDB_txt_Bez As TextBox
    Friend WithEvents MDB_Label_Bez As Label
    Friend WithEvents MDB_txt_Bez_ext As TextBox
    Friend WithEvents MDB_Button_LadenExt As Button
    Friend WithEvents MDB_Label_Bez_ext As Label
    Friend WithEvents MDB_DataGrid As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewCheckBoxColumn
    Friend WithEvents MDB_DataGrid_ext As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewCheckBoxColumn1 As DataGridViewCheckBoxColumn
    Friend WithEvents MDB_txt_Typ As TextBox
    Friend WithEvents MDB_Label_Typ As Label
    Friend WithEvents MDB_txt_Typ_ext As TextBox
    Friend WithEvents MDB_Label_Typ_ext As Label
    Friend WithEvents MDB_Label_kopieren As Label
    Friend WithEvents MDB_PicBox_kopieren As PictureBox
    Friend WithEvents MDB_Button_beenden As Button
End Class
