<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_Gen_Belastung_FEM3D_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_Gen_Belastung_FEM3D_))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BelastungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BelastungNeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BelastungLadenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BelastungSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnsichtsoptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Para = New System.Windows.Forms.Panel()
        Me.Label_yAchse = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Textbox_yAchse = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Textbox_xAchse = New System.Windows.Forms.TextBox()
        Me.Label_xAchse = New System.Windows.Forms.Label()
        Me.Label_Geometrie = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label_Raster = New System.Windows.Forms.Label()
        Me.Textbox_Bel_Raster = New System.Windows.Forms.TextBox()
        Me.Label_Bez = New System.Windows.Forms.Label()
        Me.Textbox_Bel_Bez = New System.Windows.Forms.TextBox()
        Me.Label_BelFl = New System.Windows.Forms.Label()
        Me.PicBox = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_Para.SuspendLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BelastungToolStripMenuItem, Me.AnsichtsoptionenToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(996, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'BelastungToolStripMenuItem
        '
        Me.BelastungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BelastungNeuToolStripMenuItem, Me.BelastungLadenToolStripMenuItem, Me.BelastungSpeichernToolStripMenuItem})
        Me.BelastungToolStripMenuItem.Name = "BelastungToolStripMenuItem"
        Me.BelastungToolStripMenuItem.Size = New System.Drawing.Size(71, 20)
        Me.BelastungToolStripMenuItem.Text = "Belastung"
        '
        'BelastungNeuToolStripMenuItem
        '
        Me.BelastungNeuToolStripMenuItem.Image = CType(resources.GetObject("BelastungNeuToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BelastungNeuToolStripMenuItem.Name = "BelastungNeuToolStripMenuItem"
        Me.BelastungNeuToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BelastungNeuToolStripMenuItem.Text = "Belastung neu"
        '
        'BelastungLadenToolStripMenuItem
        '
        Me.BelastungLadenToolStripMenuItem.Image = CType(resources.GetObject("BelastungLadenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BelastungLadenToolStripMenuItem.Name = "BelastungLadenToolStripMenuItem"
        Me.BelastungLadenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BelastungLadenToolStripMenuItem.Text = "Belastung laden"
        '
        'BelastungSpeichernToolStripMenuItem
        '
        Me.BelastungSpeichernToolStripMenuItem.Image = CType(resources.GetObject("BelastungSpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BelastungSpeichernToolStripMenuItem.Name = "BelastungSpeichernToolStripMenuItem"
        Me.BelastungSpeichernToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BelastungSpeichernToolStripMenuItem.Text = "Belastung speichern"
        '
        'AnsichtsoptionenToolStripMenuItem
        '
        Me.AnsichtsoptionenToolStripMenuItem.Name = "AnsichtsoptionenToolStripMenuItem"
        Me.AnsichtsoptionenToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.AnsichtsoptionenToolStripMenuItem.Text = "Ansichtsoptionen"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Para, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PicBox, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(996, 512)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel_Para
        '
        Me.Panel_Para.Controls.Add(Me.PictureBox1)
        Me.Panel_Para.Controls.Add(Me.Label_yAchse)
        Me.Panel_Para.Controls.Add(Me.Label4)
        Me.Panel_Para.Controls.Add(Me.Textbox_yAchse)
        Me.Panel_Para.Controls.Add(Me.Label3)
        Me.Panel_Para.Controls.Add(Me.Textbox_xAchse)
        Me.Panel_Para.Controls.Add(Me.Label_xAchse)
        Me.Panel_Para.Controls.Add(Me.Label_Geometrie)
        Me.Panel_Para.Controls.Add(Me.Label15)
        Me.Panel_Para.Controls.Add(Me.Label_Raster)
        Me.Panel_Para.Controls.Add(Me.Textbox_Bel_Raster)
        Me.Panel_Para.Controls.Add(Me.Label_Bez)
        Me.Panel_Para.Controls.Add(Me.Textbox_Bel_Bez)
        Me.Panel_Para.Controls.Add(Me.Label_BelFl)
        Me.Panel_Para.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Para.Location = New System.Drawing.Point(3, 3)
        Me.Panel_Para.Name = "Panel_Para"
        Me.Panel_Para.Size = New System.Drawing.Size(194, 506)
        Me.Panel_Para.TabIndex = 0
        '
        'Label_yAchse
        '
        Me.Label_yAchse.AutoSize = True
        Me.Label_yAchse.Location = New System.Drawing.Point(9, 249)
        Me.Label_yAchse.Name = "Label_yAchse"
        Me.Label_yAchse.Size = New System.Drawing.Size(58, 16)
        Me.Label_yAchse.TabIndex = 34
        Me.Label_yAchse.Text = "y-Achse:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(162, 249)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 16)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "[m]"
        '
        'Textbox_yAchse
        '
        Me.Textbox_yAchse.Location = New System.Drawing.Point(73, 246)
        Me.Textbox_yAchse.Name = "Textbox_yAchse"
        Me.Textbox_yAchse.ReadOnly = True
        Me.Textbox_yAchse.Size = New System.Drawing.Size(83, 23)
        Me.Textbox_yAchse.TabIndex = 32
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(162, 220)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 16)
        Me.Label3.TabIndex = 31
        Me.Label3.Text = "[m]"
        '
        'Textbox_xAchse
        '
        Me.Textbox_xAchse.Location = New System.Drawing.Point(73, 217)
        Me.Textbox_xAchse.Name = "Textbox_xAchse"
        Me.Textbox_xAchse.ReadOnly = True
        Me.Textbox_xAchse.Size = New System.Drawing.Size(83, 23)
        Me.Textbox_xAchse.TabIndex = 30
        '
        'Label_xAchse
        '
        Me.Label_xAchse.AutoSize = True
        Me.Label_xAchse.Location = New System.Drawing.Point(9, 220)
        Me.Label_xAchse.Name = "Label_xAchse"
        Me.Label_xAchse.Size = New System.Drawing.Size(58, 16)
        Me.Label_xAchse.TabIndex = 29
        Me.Label_xAchse.Text = "x-Achse:"
        '
        'Label_Geometrie
        '
        Me.Label_Geometrie.AutoSize = True
        Me.Label_Geometrie.Location = New System.Drawing.Point(9, 190)
        Me.Label_Geometrie.Name = "Label_Geometrie"
        Me.Label_Geometrie.Size = New System.Drawing.Size(72, 16)
        Me.Label_Geometrie.TabIndex = 28
        Me.Label_Geometrie.Text = "Geometrie:"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(162, 150)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(29, 16)
        Me.Label15.TabIndex = 27
        Me.Label15.Text = "[m]"
        '
        'Label_Raster
        '
        Me.Label_Raster.AutoSize = True
        Me.Label_Raster.Location = New System.Drawing.Point(9, 150)
        Me.Label_Raster.Name = "Label_Raster"
        Me.Label_Raster.Size = New System.Drawing.Size(50, 16)
        Me.Label_Raster.TabIndex = 26
        Me.Label_Raster.Text = "Raster:"
        '
        'Textbox_Bel_Raster
        '
        Me.Textbox_Bel_Raster.Location = New System.Drawing.Point(73, 147)
        Me.Textbox_Bel_Raster.Name = "Textbox_Bel_Raster"
        Me.Textbox_Bel_Raster.ReadOnly = True
        Me.Textbox_Bel_Raster.Size = New System.Drawing.Size(83, 23)
        Me.Textbox_Bel_Raster.TabIndex = 25
        '
        'Label_Bez
        '
        Me.Label_Bez.AutoSize = True
        Me.Label_Bez.Location = New System.Drawing.Point(9, 99)
        Me.Label_Bez.Name = "Label_Bez"
        Me.Label_Bez.Size = New System.Drawing.Size(84, 16)
        Me.Label_Bez.TabIndex = 24
        Me.Label_Bez.Text = "Bezeichnung:"
        '
        'Textbox_Bel_Bez
        '
        Me.Textbox_Bel_Bez.Location = New System.Drawing.Point(12, 118)
        Me.Textbox_Bel_Bez.Name = "Textbox_Bel_Bez"
        Me.Textbox_Bel_Bez.ReadOnly = True
        Me.Textbox_Bel_Bez.Size = New System.Drawing.Size(179, 23)
        Me.Textbox_Bel_Bez.TabIndex = 23
        '
        'Label_BelFl
        '
        Me.Label_BelFl.AutoSize = True
        Me.Label_BelFl.Location = New System.Drawing.Point(9, 63)
        Me.Label_BelFl.Name = "Label_BelFl"
        Me.Label_BelFl.Size = New System.Drawing.Size(108, 16)
        Me.Label_BelFl.TabIndex = 22
        Me.Label_BelFl.Text = "Belastungsfläche:"
        '
        'PicBox
        '
        Me.PicBox.BackColor = System.Drawing.Color.White
        Me.PicBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox.Location = New System.Drawing.Point(203, 3)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(790, 506)
        Me.PicBox.TabIndex = 1
        Me.PicBox.TabStop = False
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(25, 25)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 52
        Me.PictureBox1.TabStop = False
        '
        'F_ANA_Gen_Belastung_FEM3D_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(996, 536)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_Gen_Belastung_FEM3D_"
        Me.Text = "F_ANA_Belastung_FEM3D_"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel_Para.ResumeLayout(False)
        Me.Panel_Para.PerformLayout()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents BelastungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BelastungLadenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BelastungSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AnsichtsoptionenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel_Para As Panel
    Friend WithEvents PicBox As PictureBox
    Friend WithEvents Label_yAchse As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Textbox_yAchse As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Textbox_xAchse As TextBox
    Friend WithEvents Label_xAchse As Label
    Friend WithEvents Label_Geometrie As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label_Raster As Label
    Friend WithEvents Textbox_Bel_Raster As TextBox
    Friend WithEvents Label_Bez As Label
    Friend WithEvents Textbox_Bel_Bez As TextBox
    Friend WithEvents Label_BelFl As Label
    Friend WithEvents BelastungNeuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PictureBox1 As PictureBox
End Class
