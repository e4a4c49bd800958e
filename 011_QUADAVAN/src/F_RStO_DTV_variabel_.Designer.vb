<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_DTV_variabel_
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
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_DTV_variabel_))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PicBox_Auswahl_loeschen = New System.Windows.Forms.PictureBox()
        Me.PicBox_unten_ausfuellen = New System.Windows.Forms.PictureBox()
        Me.PicBox_DTV = New System.Windows.Forms.PictureBox()
        Me.Label_Jahre = New System.Windows.Forms.Label()
        Me.Num = New System.Windows.Forms.NumericUpDown()
        Me.Label_ND = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button_loeschen = New System.Windows.Forms.Button()
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.Button_uebernehmen = New System.Windows.Forms.Button()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PicBox_Auswahl_loeschen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_unten_ausfuellen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_DTV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(698, 646)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.DataGrid)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 60)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(518, 586)
        Me.Panel1.TabIndex = 0
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.AllowUserToResizeColumns = False
        Me.DataGrid.AllowUserToResizeRows = False
        Me.DataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.DataGrid.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid.Location = New System.Drawing.Point(0, 0)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.RowHeadersVisible = False
        Me.DataGrid.Size = New System.Drawing.Size(518, 586)
        Me.DataGrid.TabIndex = 7
        '
        'Column1
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle6
        Me.Column1.HeaderText = "Nutzungsjahr"
        Me.Column1.Name = "Column1"
        Me.Column1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Column2
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle7
        Me.Column2.HeaderText = "DTV(SV)"
        Me.Column2.Name = "Column2"
        Me.Column2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column2.Width = 80
        '
        'Column3
        '
        Me.Column3.HeaderText = "fA"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 60
        '
        'Column4
        '
        Me.Column4.HeaderText = "f1"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 60
        '
        'Column5
        '
        Me.Column5.HeaderText = "f2"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "f3"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "qBM"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 60
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.PicBox_Auswahl_loeschen)
        Me.Panel2.Controls.Add(Me.PicBox_unten_ausfuellen)
        Me.Panel2.Controls.Add(Me.PicBox_DTV)
        Me.Panel2.Controls.Add(Me.Label_Jahre)
        Me.Panel2.Controls.Add(Me.Num)
        Me.Panel2.Controls.Add(Me.Label_ND)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(518, 60)
        Me.Panel2.TabIndex = 1
        '
        'PicBox_Auswahl_loeschen
        '
        Me.PicBox_Auswahl_loeschen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Auswahl_loeschen.Image = CType(resources.GetObject("PicBox_Auswahl_loeschen.Image"), System.Drawing.Image)
        Me.PicBox_Auswahl_loeschen.Location = New System.Drawing.Point(408, 16)
        Me.PicBox_Auswahl_loeschen.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Auswahl_loeschen.Name = "PicBox_Auswahl_loeschen"
        Me.PicBox_Auswahl_loeschen.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Auswahl_loeschen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Auswahl_loeschen.TabIndex = 15
        Me.PicBox_Auswahl_loeschen.TabStop = False
        '
        'PicBox_unten_ausfuellen
        '
        Me.PicBox_unten_ausfuellen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_unten_ausfuellen.Image = CType(resources.GetObject("PicBox_unten_ausfuellen.Image"), System.Drawing.Image)
        Me.PicBox_unten_ausfuellen.Location = New System.Drawing.Point(365, 16)
        Me.PicBox_unten_ausfuellen.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_unten_ausfuellen.Name = "PicBox_unten_ausfuellen"
        Me.PicBox_unten_ausfuellen.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_unten_ausfuellen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_unten_ausfuellen.TabIndex = 14
        Me.PicBox_unten_ausfuellen.TabStop = False
        '
        'PicBox_DTV
        '
        Me.PicBox_DTV.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_DTV.Image = CType(resources.GetObject("PicBox_DTV.Image"), System.Drawing.Image)
        Me.PicBox_DTV.Location = New System.Drawing.Point(322, 16)
        Me.PicBox_DTV.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_DTV.Name = "PicBox_DTV"
        Me.PicBox_DTV.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_DTV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_DTV.TabIndex = 13
        Me.PicBox_DTV.TabStop = False
        '
        'Label_Jahre
        '
        Me.Label_Jahre.AutoSize = True
        Me.Label_Jahre.Location = New System.Drawing.Point(172, 18)
        Me.Label_Jahre.Name = "Label_Jahre"
        Me.Label_Jahre.Size = New System.Drawing.Size(49, 16)
        Me.Label_Jahre.TabIndex = 12
        Me.Label_Jahre.Text = "[Jahre]"
        '
        'Num
        '
        Me.Num.Location = New System.Drawing.Point(117, 16)
        Me.Num.Name = "Num"
        Me.Num.Size = New System.Drawing.Size(49, 23)
        Me.Num.TabIndex = 11
        '
        'Label_ND
        '
        Me.Label_ND.AutoSize = True
        Me.Label_ND.Location = New System.Drawing.Point(9, 18)
        Me.Label_ND.Name = "Label_ND"
        Me.Label_ND.Size = New System.Drawing.Size(102, 16)
        Me.Label_ND.TabIndex = 10
        Me.Label_ND.Text = "Nutzungsdauer :"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button_loeschen)
        Me.Panel3.Controls.Add(Me.Button_abbrechen)
        Me.Panel3.Controls.Add(Me.Button_uebernehmen)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(518, 60)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(180, 586)
        Me.Panel3.TabIndex = 2
        '
        'Button_loeschen
        '
        Me.Button_loeschen.Location = New System.Drawing.Point(29, 40)
        Me.Button_loeschen.Name = "Button_loeschen"
        Me.Button_loeschen.Size = New System.Drawing.Size(120, 31)
        Me.Button_loeschen.TabIndex = 15
        Me.Button_loeschen.Text = "löschen"
        Me.Button_loeschen.UseVisualStyleBackColor = True
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.Location = New System.Drawing.Point(29, 77)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(120, 31)
        Me.Button_abbrechen.TabIndex = 14
        Me.Button_abbrechen.Text = "abbrechen"
        Me.Button_abbrechen.UseVisualStyleBackColor = True
        '
        'Button_uebernehmen
        '
        Me.Button_uebernehmen.Location = New System.Drawing.Point(29, 3)
        Me.Button_uebernehmen.Name = "Button_uebernehmen"
        Me.Button_uebernehmen.Size = New System.Drawing.Size(120, 31)
        Me.Button_uebernehmen.TabIndex = 13
        Me.Button_uebernehmen.Text = "übernehmen"
        Me.Button_uebernehmen.UseVisualStyleBackColor = True
        '
        'F_RStO_DTV_variabel_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(698, 646)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RStO_DTV_variabel_"
        Me.Text = "F_RStO_DTV_variabel_"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PicBox_Auswahl_loeschen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_unten_ausfuellen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_DTV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents PicBox_Auswahl_loeschen As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox_unten_ausfuellen As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox_DTV As System.Windows.Forms.PictureBox
    Friend WithEvents Label_Jahre As System.Windows.Forms.Label
    Friend WithEvents Num As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label_ND As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Button_loeschen As System.Windows.Forms.Button
    Friend WithEvents Button_abbrechen As System.Windows.Forms.Button
    Friend WithEvents Button_uebernehmen As System.Windows.Forms.Button
End Class
