<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RDO_Asphalt_Variantenvergleich_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_Asphalt_Variantenvergleich_))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGrid_RDO = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Panel_Menue = New System.Windows.Forms.Panel()
        Me.PicBox_Refresh = New System.Windows.Forms.PictureBox()
        Me.Panel_Darstellung = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGrid_RDO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Menue.SuspendLayout()
        CType(Me.PicBox_Refresh, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataGrid_RDO, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Menue, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Darstellung, 1, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1070, 582)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'DataGrid_RDO
        '
        Me.DataGrid_RDO.AllowUserToAddRows = False
        Me.DataGrid_RDO.AllowUserToDeleteRows = False
        Me.DataGrid_RDO.AllowUserToResizeColumns = False
        Me.DataGrid_RDO.AllowUserToResizeRows = False
        Me.DataGrid_RDO.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_RDO.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_RDO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_RDO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2})
        Me.DataGrid_RDO.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_RDO.Location = New System.Drawing.Point(3, 59)
        Me.DataGrid_RDO.Margin = New System.Windows.Forms.Padding(3, 9, 3, 3)
        Me.DataGrid_RDO.Name = "DataGrid_RDO"
        Me.DataGrid_RDO.RowHeadersVisible = False
        Me.DataGrid_RDO.Size = New System.Drawing.Size(244, 520)
        Me.DataGrid_RDO.TabIndex = 0
        '
        'Column1
        '
        Me.Column1.HeaderText = "RDO Datei"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 140
        '
        'Column2
        '
        Me.Column2.HeaderText = "Auswahl"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 70
        '
        'Panel_Menue
        '
        Me.Panel_Menue.Controls.Add(Me.PicBox_Refresh)
        Me.Panel_Menue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Menue.Location = New System.Drawing.Point(250, 0)
        Me.Panel_Menue.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Menue.Name = "Panel_Menue"
        Me.Panel_Menue.Size = New System.Drawing.Size(820, 50)
        Me.Panel_Menue.TabIndex = 1
        '
        'PicBox_Refresh
        '
        Me.PicBox_Refresh.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Refresh.Image = CType(resources.GetObject("PicBox_Refresh.Image"), System.Drawing.Image)
        Me.PicBox_Refresh.Location = New System.Drawing.Point(27, 12)
        Me.PicBox_Refresh.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Refresh.Name = "PicBox_Refresh"
        Me.PicBox_Refresh.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Refresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Refresh.TabIndex = 5
        Me.PicBox_Refresh.TabStop = False
        '
        'Panel_Darstellung
        '
        Me.Panel_Darstellung.AutoScroll = True
        Me.Panel_Darstellung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Darstellung.Location = New System.Drawing.Point(250, 50)
        Me.Panel_Darstellung.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Darstellung.Name = "Panel_Darstellung"
        Me.Panel_Darstellung.Size = New System.Drawing.Size(820, 532)
        Me.Panel_Darstellung.TabIndex = 2
        '
        'F_RDO_Asphalt_Variantenvergleich_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1070, 582)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RDO_Asphalt_Variantenvergleich_"
        Me.Text = "F_RDO_Asphalt_Variantenvergleich_"
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGrid_RDO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue.ResumeLayout(False)
        CType(Me.PicBox_Refresh, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents DataGrid_RDO As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewCheckBoxColumn
    Friend WithEvents Panel_Menue As Panel
    Friend WithEvents PicBox_Refresh As PictureBox
    Friend WithEvents Panel_Darstellung As Panel
End Class
