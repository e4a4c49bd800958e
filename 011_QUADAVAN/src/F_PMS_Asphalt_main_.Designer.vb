<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PMS_Asphalt_main_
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerechnungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerechnungDurchführenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PicBox_Modul = New System.Windows.Forms.PictureBox()
        Me.Main_label_Proj_akt = New System.Windows.Forms.Label()
        Me.Main_txt_Proj_akt = New System.Windows.Forms.TextBox()
        Me.Main_label_MDB = New System.Windows.Forms.Label()
        Me.Main_txt_MDB = New System.Windows.Forms.TextBox()
        Me.Main_label_Verfahren = New System.Windows.Forms.Label()
        Me.Main_txt_Verfahren = New System.Windows.Forms.TextBox()
        Me.GroupBox_EinDaten = New System.Windows.Forms.GroupBox()
        Me.DataGrid_EinDaten_PMS = New System.Windows.Forms.DataGridView()
        Me.GroupBox_ErgDaten = New System.Windows.Forms.GroupBox()
        Me.DataGrid_ErgDaten_PMS = New System.Windows.Forms.DataGridView()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_EinDaten.SuspendLayout()
        CType(Me.DataGrid_EinDaten_PMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_ErgDaten.SuspendLayout()
        CType(Me.DataGrid_ErgDaten_PMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.BerechnungToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1184, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.SpeichernToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SpeichernToolStripMenuItem.Text = "Speichern"
        '
        'BerechnungToolStripMenuItem
        '
        Me.BerechnungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BerechnungDurchführenToolStripMenuItem})
        Me.BerechnungToolStripMenuItem.Name = "BerechnungToolStripMenuItem"
        Me.BerechnungToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.BerechnungToolStripMenuItem.Text = "Berechnung"
        '
        'BerechnungDurchführenToolStripMenuItem
        '
        Me.BerechnungDurchführenToolStripMenuItem.Name = "BerechnungDurchführenToolStripMenuItem"
        Me.BerechnungDurchführenToolStripMenuItem.Size = New System.Drawing.Size(210, 22)
        Me.BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
        '
        'PicBox_Modul
        '
        Me.PicBox_Modul.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PicBox_Modul.Location = New System.Drawing.Point(1052, 30)
        Me.PicBox_Modul.Name = "PicBox_Modul"
        Me.PicBox_Modul.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_Modul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Modul.TabIndex = 1
        Me.PicBox_Modul.TabStop = False
        '
        'Main_label_Proj_akt
        '
        Me.Main_label_Proj_akt.AutoSize = True
        Me.Main_label_Proj_akt.Location = New System.Drawing.Point(12, 37)
        Me.Main_label_Proj_akt.Name = "Main_label_Proj_akt"
        Me.Main_label_Proj_akt.Size = New System.Drawing.Size(110, 16)
        Me.Main_label_Proj_akt.TabIndex = 2
        Me.Main_label_Proj_akt.Text = "PMS Projektdatei:"
        '
        'Main_txt_Proj_akt
        '
        Me.Main_txt_Proj_akt.Location = New System.Drawing.Point(160, 34)
        Me.Main_txt_Proj_akt.Name = "Main_txt_Proj_akt"
        Me.Main_txt_Proj_akt.ReadOnly = True
        Me.Main_txt_Proj_akt.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_Proj_akt.TabIndex = 3
        Me.Main_txt_Proj_akt.Text = "-keine PMS Datei geladen-"
        '
        'Main_label_MDB
        '
        Me.Main_label_MDB.AutoSize = True
        Me.Main_label_MDB.Location = New System.Drawing.Point(12, 66)
        Me.Main_label_MDB.Name = "Main_label_MDB"
        Me.Main_label_MDB.Size = New System.Drawing.Size(124, 16)
        Me.Main_label_MDB.TabIndex = 4
        Me.Main_label_MDB.Text = "Materialdatenbank:"
        '
        'Main_txt_MDB
        '
        Me.Main_txt_MDB.Location = New System.Drawing.Point(160, 63)
        Me.Main_txt_MDB.Name = "Main_txt_MDB"
        Me.Main_txt_MDB.ReadOnly = True
        Me.Main_txt_MDB.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_MDB.TabIndex = 5
        '
        'Main_label_Verfahren
        '
        Me.Main_label_Verfahren.AutoSize = True
        Me.Main_label_Verfahren.Location = New System.Drawing.Point(410, 37)
        Me.Main_label_Verfahren.Name = "Main_label_Verfahren"
        Me.Main_label_Verfahren.Size = New System.Drawing.Size(100, 16)
        Me.Main_label_Verfahren.TabIndex = 6
        Me.Main_label_Verfahren.Text = "Berechnung nach:"
        '
        'Main_txt_Verfahren
        '
        Me.Main_txt_Verfahren.Location = New System.Drawing.Point(540, 34)
        Me.Main_txt_Verfahren.Name = "Main_txt_Verfahren"
        Me.Main_txt_Verfahren.ReadOnly = True
        Me.Main_txt_Verfahren.Size = New System.Drawing.Size(300, 23)
        Me.Main_txt_Verfahren.TabIndex = 7
        '
        'GroupBox_EinDaten
        '
        Me.GroupBox_EinDaten.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_EinDaten.Controls.Add(Me.DataGrid_EinDaten_PMS)
        Me.GroupBox_EinDaten.Location = New System.Drawing.Point(12, 112)
        Me.GroupBox_EinDaten.Name = "GroupBox_EinDaten"
        Me.GroupBox_EinDaten.Size = New System.Drawing.Size(1160, 290)
        Me.GroupBox_EinDaten.TabIndex = 8
        Me.GroupBox_EinDaten.TabStop = False
        Me.GroupBox_EinDaten.Text = "Eingangsdaten je Abschnitt"
        '
        'DataGrid_EinDaten_PMS
        '
        Me.DataGrid_EinDaten_PMS.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_EinDaten_PMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_EinDaten_PMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_EinDaten_PMS.Location = New System.Drawing.Point(3, 19)
        Me.DataGrid_EinDaten_PMS.Name = "DataGrid_EinDaten_PMS"
        Me.DataGrid_EinDaten_PMS.Size = New System.Drawing.Size(1154, 268)
        Me.DataGrid_EinDaten_PMS.TabIndex = 0
        '
        'GroupBox_ErgDaten
        '
        Me.GroupBox_ErgDaten.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_ErgDaten.Controls.Add(Me.DataGrid_ErgDaten_PMS)
        Me.GroupBox_ErgDaten.Location = New System.Drawing.Point(12, 408)
        Me.GroupBox_ErgDaten.Name = "GroupBox_ErgDaten"
        Me.GroupBox_ErgDaten.Size = New System.Drawing.Size(1160, 290)
        Me.GroupBox_ErgDaten.TabIndex = 9
        Me.GroupBox_ErgDaten.TabStop = False
        Me.GroupBox_ErgDaten.Text = "Ergebnisse je Abschnitt"
        '
        'DataGrid_ErgDaten_PMS
        '
        Me.DataGrid_ErgDaten_PMS.AllowUserToAddRows = False
        Me.DataGrid_ErgDaten_PMS.AllowUserToDeleteRows = False
        Me.DataGrid_ErgDaten_PMS.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_ErgDaten_PMS.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_ErgDaten_PMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_ErgDaten_PMS.Location = New System.Drawing.Point(3, 19)
        Me.DataGrid_ErgDaten_PMS.Name = "DataGrid_ErgDaten_PMS"
        Me.DataGrid_ErgDaten_PMS.ReadOnly = True
        Me.DataGrid_ErgDaten_PMS.Size = New System.Drawing.Size(1154, 268)
        Me.DataGrid_ErgDaten_PMS.TabIndex = 0
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(12, 706)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(1160, 18)
        Me.ProgressBar1.TabIndex = 10
        '
        'F_PMS_Asphalt_main_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1184, 736)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox_ErgDaten)
        Me.Controls.Add(Me.GroupBox_EinDaten)
        Me.Controls.Add(Me.Main_txt_Verfahren)
        Me.Controls.Add(Me.Main_label_Verfahren)
        Me.Controls.Add(Me.Main_txt_MDB)
        Me.Controls.Add(Me.Main_label_MDB)
        Me.Controls.Add(Me.Main_txt_Proj_akt)
        Me.Controls.Add(Me.Main_label_Proj_akt)
        Me.Controls.Add(Me.PicBox_Modul)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_PMS_Asphalt_main_"
        Me.Text = "ADtoPave - PMS Asphalt"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_EinDaten.ResumeLayout(False)
        CType(Me.DataGrid_EinDaten_PMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_ErgDaten.ResumeLayout(False)
        CType(Me.DataGrid_ErgDaten_PMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungDurchführenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PicBox_Modul As PictureBox
    Friend WithEvents Main_label_Proj_akt As Label
    Friend WithEvents Main_txt_Proj_akt As TextBox
    Friend WithEvents Main_label_MDB As Label
    Friend WithEvents Main_txt_MDB As TextBox
    Friend WithEvents Main_label_Verfahren As Label
    Friend WithEvents Main_txt_Verfahren As TextBox
    Friend WithEvents GroupBox_EinDaten As GroupBox
    Friend WithEvents DataGrid_EinDaten_PMS As DataGridView
    Friend WithEvents GroupBox_ErgDaten As GroupBox
    Friend WithEvents DataGrid_ErgDaten_PMS As DataGridView
    Friend WithEvents ProgressBar1 As ProgressBar
End Class
