<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KuV_main_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_KuV_main_))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel_Status = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PicBox_Modul = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Statusbox = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Statusbox = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Main_txt_Proj_akt = New System.Windows.Forms.TextBox()
        Me.label_Proj = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Status = New System.Windows.Forms.Panel()
        Me.Main_txt_BMod = New System.Windows.Forms.Label()
        Me.Main_PicBox_BMod = New System.Windows.Forms.PictureBox()
        Me.Main_label_BMod = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerteilungenSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ParameterFürTemperaturgradienteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_KuV_Main = New System.Windows.Forms.Panel()
        Me.Panel_KIST = New System.Windows.Forms.Panel()
        Me.TextBox_GK_Zone = New System.Windows.Forms.TextBox()
        Me.Label_GK_Zone = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_KIST_Zone = New System.Windows.Forms.Button()
        Me.Label_KIST_Zone = New System.Windows.Forms.Label()
        Me.TextBox_KIST_Zone = New System.Windows.Forms.TextBox()
        Me.Label_GK_HW = New System.Windows.Forms.Label()
        Me.TextBox_GK_HW = New System.Windows.Forms.TextBox()
        Me.Label_GK_RW = New System.Windows.Forms.Label()
        Me.TextBox_GK_RW = New System.Windows.Forms.TextBox()
        Me.Label_GaussKrueger = New System.Windows.Forms.Label()
        Me.PicBox_KIST = New System.Windows.Forms.PictureBox()
        Me.Label_KIST = New System.Windows.Forms.Label()
        Me.Panel_TOF = New System.Windows.Forms.Panel()
        Me.Label_RDO_ncT = New System.Windows.Forms.Label()
        Me.KuV_Combo_RDO_ncT = New System.Windows.Forms.ComboBox()
        Me.TabControl_TOF = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.KuV_Chart_H_TOF = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label_Auswahl_ncT = New System.Windows.Forms.Label()
        Me.KuV_Combo_Auswahl_ncT = New System.Windows.Forms.ComboBox()
        Me.Label_Datagrid_H_TOF = New System.Windows.Forms.Label()
        Me.KuV_DataGrid_H_TOF = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_HTOF = New System.Windows.Forms.Label()
        Me.Label_HTOF_Dia = New System.Windows.Forms.Label()
        Me.PicBox_TOFCopy = New System.Windows.Forms.PictureBox()
        Me.PicBox_TOFDelete = New System.Windows.Forms.PictureBox()
        Me.PicBox_TOFNew = New System.Windows.Forms.PictureBox()
        Me.Label_AuswahlTOF = New System.Windows.Forms.Label()
        Me.KuV_Combo_TOF = New System.Windows.Forms.ComboBox()
        Me.PicBox_TOFEdit = New System.Windows.Forms.PictureBox()
        Me.Panel_ALK = New System.Windows.Forms.Panel()
        Me.TabControl_ALK = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.KuV_Chart_H_ALK = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.KuV_DataGrid_H_ALK = New System.Windows.Forms.DataGridView()
        Me.Column43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_HVert = New System.Windows.Forms.Label()
        Me.Label_HVert_Dia_ALK = New System.Windows.Forms.Label()
        Me.PicBox_ALKCopy = New System.Windows.Forms.PictureBox()
        Me.PicBox_ALKDelete = New System.Windows.Forms.PictureBox()
        Me.PicBox_ALKNew = New System.Windows.Forms.PictureBox()
        Me.Label_AuswALK = New System.Windows.Forms.Label()
        Me.KuV_Combo_ALK = New System.Windows.Forms.ComboBox()
        Me.PicBox_ALKEdit = New System.Windows.Forms.PictureBox()
        Me.Panel_Menue = New System.Windows.Forms.Panel()
        Me.PicBox_KuVSave = New System.Windows.Forms.PictureBox()
        Me.PicBox_Back = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel_Status.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel_Statusbox.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel_Status.SuspendLayout()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_KuV_Main.SuspendLayout()
        Me.Panel_KIST.SuspendLayout()
        CType(Me.PicBox_KIST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TOF.SuspendLayout()
        Me.TabControl_TOF.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.KuV_Chart_H_TOF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.KuV_DataGrid_H_TOF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_TOFCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_TOFDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_TOFNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_TOFEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ALK.SuspendLayout()
        Me.TabControl_ALK.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.KuV_Chart_H_ALK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.KuV_DataGrid_H_ALK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ALKCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ALKDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ALKNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ALKEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Menue.SuspendLayout()
        CType(Me.PicBox_KuVSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel_Status, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 682.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1264, 682)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel_Status
        '
        Me.TableLayoutPanel_Status.ColumnCount = 1
        Me.TableLayoutPanel_Status.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Status.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel_Status.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel_Status.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Status.Location = New System.Drawing.Point(1034, 0)
        Me.TableLayoutPanel_Status.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Status.Name = "TableLayoutPanel_Status"
        Me.TableLayoutPanel_Status.RowCount = 3
        Me.TableLayoutPanel_Status.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel_Status.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Status.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel_Status.Size = New System.Drawing.Size(230, 682)
        Me.TableLayoutPanel_Status.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicBox_Modul)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(224, 94)
        Me.Panel1.TabIndex = 0
        '
        'PicBox_Modul
        '
        Me.PicBox_Modul.Image = CType(resources.GetObject("PicBox_Modul.Image"), System.Drawing.Image)
        Me.PicBox_Modul.Location = New System.Drawing.Point(95, 9)
        Me.PicBox_Modul.Name = "PicBox_Modul"
        Me.PicBox_Modul.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_Modul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Modul.TabIndex = 15
        Me.PicBox_Modul.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel_Statusbox, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 100)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(230, 557)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Panel_Statusbox
        '
        Me.Panel_Statusbox.Controls.Add(Me.Label3)
        Me.Panel_Statusbox.Controls.Add(Me.ProgressBar1)
        Me.Panel_Statusbox.Controls.Add(Me.Label109)
        Me.Panel_Statusbox.Controls.Add(Me.Statusbox)
        Me.Panel_Statusbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Statusbox.Location = New System.Drawing.Point(3, 260)
        Me.Panel_Statusbox.Name = "Panel_Statusbox"
        Me.Panel_Statusbox.Size = New System.Drawing.Size(224, 294)
        Me.Panel_Statusbox.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 258)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Status:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 277)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(220, 15)
        Me.ProgressBar1.TabIndex = 12
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(3, 3)
        Me.Label109.Margin = New System.Windows.Forms.Padding(3, 3, 0, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(69, 16)
        Me.Label109.TabIndex = 10
        Me.Label109.Text = "Statusbox:"
        '
        'Statusbox
        '
        Me.Statusbox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Statusbox.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statusbox.Location = New System.Drawing.Point(1, 22)
        Me.Statusbox.Multiline = True
        Me.Statusbox.Name = "Statusbox"
        Me.Statusbox.ReadOnly = True
        Me.Statusbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Statusbox.Size = New System.Drawing.Size(220, 230)
        Me.Statusbox.TabIndex = 9
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Main_txt_Proj_akt)
        Me.Panel2.Controls.Add(Me.label_Proj)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(224, 144)
        Me.Panel2.TabIndex = 1
        '
        'Main_txt_Proj_akt
        '
        Me.Main_txt_Proj_akt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_Proj_akt.Location = New System.Drawing.Point(3, 25)
        Me.Main_txt_Proj_akt.Name = "Main_txt_Proj_akt"
        Me.Main_txt_Proj_akt.ReadOnly = True
        Me.Main_txt_Proj_akt.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_Proj_akt.TabIndex = 14
        Me.Main_txt_Proj_akt.Text = "-kein Projekt geladen-"
        '
        'label_Proj
        '
        Me.label_Proj.AutoSize = True
        Me.label_Proj.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.label_Proj.Location = New System.Drawing.Point(3, 3)
        Me.label_Proj.Margin = New System.Windows.Forms.Padding(3)
        Me.label_Proj.Name = "label_Proj"
        Me.label_Proj.Size = New System.Drawing.Size(81, 16)
        Me.label_Proj.TabIndex = 13
        Me.label_Proj.Text = "Projektdatei:"
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Status, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Menue, 0, 1)
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(1034, 682)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'Panel_Status
        '
        Me.Panel_Status.Controls.Add(Me.Main_txt_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_PicBox_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_label_BMod)
        Me.Panel_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Status.Location = New System.Drawing.Point(0, 657)
        Me.Panel_Status.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Status.Name = "Panel_Status"
        Me.Panel_Status.Size = New System.Drawing.Size(1034, 25)
        Me.Panel_Status.TabIndex = 3
        '
        'Main_txt_BMod
        '
        Me.Main_txt_BMod.AutoSize = True
        Me.Main_txt_BMod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_BMod.Location = New System.Drawing.Point(115, 6)
        Me.Main_txt_BMod.Name = "Main_txt_BMod"
        Me.Main_txt_BMod.Size = New System.Drawing.Size(56, 13)
        Me.Main_txt_BMod.TabIndex = 3
        Me.Main_txt_BMod.Text = "Anwender"
        '
        'Main_PicBox_BMod
        '
        Me.Main_PicBox_BMod.Image = CType(resources.GetObject("Main_PicBox_BMod.Image"), System.Drawing.Image)
        Me.Main_PicBox_BMod.Location = New System.Drawing.Point(96, 4)
        Me.Main_PicBox_BMod.Margin = New System.Windows.Forms.Padding(0)
        Me.Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Me.Main_PicBox_BMod.Size = New System.Drawing.Size(16, 16)
        Me.Main_PicBox_BMod.TabIndex = 2
        Me.Main_PicBox_BMod.TabStop = False
        '
        'Main_label_BMod
        '
        Me.Main_label_BMod.AutoSize = True
        Me.Main_label_BMod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_BMod.Location = New System.Drawing.Point(8, 6)
        Me.Main_label_BMod.Name = "Main_label_BMod"
        Me.Main_label_BMod.Size = New System.Drawing.Size(85, 13)
        Me.Main_label_BMod.TabIndex = 1
        Me.Main_label_BMod.Text = "Benutzermodus:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.OptionenToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1034, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerteilungenSpeichernToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'VerteilungenSpeichernToolStripMenuItem
        '
        Me.VerteilungenSpeichernToolStripMenuItem.Image = CType(resources.GetObject("VerteilungenSpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerteilungenSpeichernToolStripMenuItem.Name = "VerteilungenSpeichernToolStripMenuItem"
        Me.VerteilungenSpeichernToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.VerteilungenSpeichernToolStripMenuItem.Text = "Verteilungen speichern"
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ParameterFürTemperaturgradienteToolStripMenuItem})
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        Me.OptionenToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.OptionenToolStripMenuItem.Text = "Optionen"
        '
        'ParameterFürTemperaturgradienteToolStripMenuItem
        '
        Me.ParameterFürTemperaturgradienteToolStripMenuItem.Image = CType(resources.GetObject("ParameterFürTemperaturgradienteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ParameterFürTemperaturgradienteToolStripMenuItem.Name = "ParameterFürTemperaturgradienteToolStripMenuItem"
        Me.ParameterFürTemperaturgradienteToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.ParameterFürTemperaturgradienteToolStripMenuItem.Text = "Parameter für Temperaturgradiente"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_KuV_Main, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 65)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1034, 592)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(194, 566)
        Me.Panel3.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3.Location = New System.Drawing.Point(9, 94)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(182, 31)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "KIST-Zonen-Karte"
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.Location = New System.Drawing.Point(9, 57)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(182, 31)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Temperaturklassen"
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.LightGreen
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(9, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(182, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Achslastklassen"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel_KuV_Main
        '
        Me.Panel_KuV_Main.Controls.Add(Me.Panel_TOF)
        Me.Panel_KuV_Main.Controls.Add(Me.Panel_KIST)
        Me.Panel_KuV_Main.Controls.Add(Me.Panel_ALK)
        Me.Panel_KuV_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_KuV_Main.Location = New System.Drawing.Point(200, 0)
        Me.Panel_KuV_Main.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_KuV_Main.Name = "Panel_KuV_Main"
        Me.Panel_KuV_Main.Size = New System.Drawing.Size(834, 572)
        Me.Panel_KuV_Main.TabIndex = 1
        '
        'Panel_KIST
        '
        Me.Panel_KIST.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_KIST.Controls.Add(Me.TextBox_GK_Zone)
        Me.Panel_KIST.Controls.Add(Me.Label_GK_Zone)
        Me.Panel_KIST.Controls.Add(Me.Label2)
        Me.Panel_KIST.Controls.Add(Me.Label1)
        Me.Panel_KIST.Controls.Add(Me.Button_KIST_Zone)
        Me.Panel_KIST.Controls.Add(Me.Label_KIST_Zone)
        Me.Panel_KIST.Controls.Add(Me.TextBox_KIST_Zone)
        Me.Panel_KIST.Controls.Add(Me.Label_GK_HW)
        Me.Panel_KIST.Controls.Add(Me.TextBox_GK_HW)
        Me.Panel_KIST.Controls.Add(Me.Label_GK_RW)
        Me.Panel_KIST.Controls.Add(Me.TextBox_GK_RW)
        Me.Panel_KIST.Controls.Add(Me.Label_GaussKrueger)
        Me.Panel_KIST.Controls.Add(Me.PicBox_KIST)
        Me.Panel_KIST.Controls.Add(Me.Label_KIST)
        Me.Panel_KIST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_KIST.Location = New System.Drawing.Point(0, 0)
        Me.Panel_KIST.Name = "Panel_KIST"
        Me.Panel_KIST.Size = New System.Drawing.Size(834, 572)
        Me.Panel_KIST.TabIndex = 141
        '
        'TextBox_GK_Zone
        '
        Me.TextBox_GK_Zone.Location = New System.Drawing.Point(581, 89)
        Me.TextBox_GK_Zone.Name = "TextBox_GK_Zone"
        Me.TextBox_GK_Zone.Size = New System.Drawing.Size(148, 23)
        Me.TextBox_GK_Zone.TabIndex = 14
        Me.TextBox_GK_Zone.Text = "3"
        '
        'Label_GK_Zone
        '
        Me.Label_GK_Zone.AutoSize = True
        Me.Label_GK_Zone.Location = New System.Drawing.Point(448, 92)
        Me.Label_GK_Zone.Name = "Label_GK_Zone"
        Me.Label_GK_Zone.Size = New System.Drawing.Size(122, 16)
        Me.Label_GK_Zone.TabIndex = 13
        Me.Label_GK_Zone.Text = "Gauß-Krüger-Zone :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(448, 526)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(168, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "digitale Infrastruktur BWVI) "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(448, 510)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(260, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "(Quelle: Bundesministerium für Verkehr und"
        '
        'Button_KIST_Zone
        '
        Me.Button_KIST_Zone.Location = New System.Drawing.Point(581, 197)
        Me.Button_KIST_Zone.Name = "Button_KIST_Zone"
        Me.Button_KIST_Zone.Size = New System.Drawing.Size(148, 25)
        Me.Button_KIST_Zone.TabIndex = 9
        Me.Button_KIST_Zone.Text = "KIST Zone bestimmen"
        Me.Button_KIST_Zone.UseVisualStyleBackColor = True
        '
        'Label_KIST_Zone
        '
        Me.Label_KIST_Zone.AutoSize = True
        Me.Label_KIST_Zone.Location = New System.Drawing.Point(448, 235)
        Me.Label_KIST_Zone.Name = "Label_KIST_Zone"
        Me.Label_KIST_Zone.Size = New System.Drawing.Size(77, 16)
        Me.Label_KIST_Zone.TabIndex = 8
        Me.Label_KIST_Zone.Text = "KIST-Zone :"
        '
        'TextBox_KIST_Zone
        '
        Me.TextBox_KIST_Zone.Location = New System.Drawing.Point(581, 232)
        Me.TextBox_KIST_Zone.Name = "TextBox_KIST_Zone"
        Me.TextBox_KIST_Zone.Size = New System.Drawing.Size(148, 23)
        Me.TextBox_KIST_Zone.TabIndex = 7
        '
        'Label_GK_HW
        '
        Me.Label_GK_HW.AutoSize = True
        Me.Label_GK_HW.Location = New System.Drawing.Point(448, 152)
        Me.Label_GK_HW.Name = "Label_GK_HW"
        Me.Label_GK_HW.Size = New System.Drawing.Size(71, 16)
        Me.Label_GK_HW.TabIndex = 6
        Me.Label_GK_HW.Text = "Hochwert :"
        '
        'TextBox_GK_HW
        '
        Me.TextBox_GK_HW.Location = New System.Drawing.Point(581, 148)
        Me.TextBox_GK_HW.Name = "TextBox_GK_HW"
        Me.TextBox_GK_HW.Size = New System.Drawing.Size(148, 23)
        Me.TextBox_GK_HW.TabIndex = 5
        '
        'Label_GK_RW
        '
        Me.Label_GK_RW.AutoSize = True
        Me.Label_GK_RW.Location = New System.Drawing.Point(448, 122)
        Me.Label_GK_RW.Name = "Label_GK_RW"
        Me.Label_GK_RW.Size = New System.Drawing.Size(81, 16)
        Me.Label_GK_RW.TabIndex = 4
        Me.Label_GK_RW.Text = "Rechtswert :"
        '
        'TextBox_GK_RW
        '
        Me.TextBox_GK_RW.Location = New System.Drawing.Point(581, 119)
        Me.TextBox_GK_RW.Name = "TextBox_GK_RW"
        Me.TextBox_GK_RW.Size = New System.Drawing.Size(148, 23)
        Me.TextBox_GK_RW.TabIndex = 3
        '
        'Label_GaussKrueger
        '
        Me.Label_GaussKrueger.AutoSize = True
        Me.Label_GaussKrueger.Location = New System.Drawing.Point(448, 47)
        Me.Label_GaussKrueger.Name = "Label_GaussKrueger"
        Me.Label_GaussKrueger.Size = New System.Drawing.Size(153, 16)
        Me.Label_GaussKrueger.TabIndex = 2
        Me.Label_GaussKrueger.Text = "Gauß-Krüger-Koordinaten"
        '
        'PicBox_KIST
        '
        Me.PicBox_KIST.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_KIST.Location = New System.Drawing.Point(14, 47)
        Me.PicBox_KIST.Name = "PicBox_KIST"
        Me.PicBox_KIST.Size = New System.Drawing.Size(366, 518)
        Me.PicBox_KIST.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox_KIST.TabIndex = 1
        Me.PicBox_KIST.TabStop = False
        '
        'Label_KIST
        '
        Me.Label_KIST.AutoSize = True
        Me.Label_KIST.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_KIST.Location = New System.Drawing.Point(11, 26)
        Me.Label_KIST.Name = "Label_KIST"
        Me.Label_KIST.Size = New System.Drawing.Size(238, 18)
        Me.Label_KIST.TabIndex = 0
        Me.Label_KIST.Text = "KIST-Zonen-Karte Deutschland"
        '
        'Panel_TOF
        '
        Me.Panel_TOF.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_TOF.Controls.Add(Me.Label_RDO_ncT)
        Me.Panel_TOF.Controls.Add(Me.KuV_Combo_RDO_ncT)
        Me.Panel_TOF.Controls.Add(Me.TabControl_TOF)
        Me.Panel_TOF.Controls.Add(Me.Label_HTOF)
        Me.Panel_TOF.Controls.Add(Me.Label_HTOF_Dia)
        Me.Panel_TOF.Controls.Add(Me.PicBox_TOFCopy)
        Me.Panel_TOF.Controls.Add(Me.PicBox_TOFDelete)
        Me.Panel_TOF.Controls.Add(Me.PicBox_TOFNew)
        Me.Panel_TOF.Controls.Add(Me.Label_AuswahlTOF)
        Me.Panel_TOF.Controls.Add(Me.KuV_Combo_TOF)
        Me.Panel_TOF.Controls.Add(Me.PicBox_TOFEdit)
        Me.Panel_TOF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_TOF.Location = New System.Drawing.Point(0, 0)
        Me.Panel_TOF.Name = "Panel_TOF"
        Me.Panel_TOF.Size = New System.Drawing.Size(834, 572)
        Me.Panel_TOF.TabIndex = 17
        '
        'Label_RDO_ncT
        '
        Me.Label_RDO_ncT.AutoSize = True
        Me.Label_RDO_ncT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RDO_ncT.Location = New System.Drawing.Point(15, 54)
        Me.Label_RDO_ncT.Name = "Label_RDO_ncT"
        Me.Label_RDO_ncT.Size = New System.Drawing.Size(166, 16)
        Me.Label_RDO_ncT.TabIndex = 151
        Me.Label_RDO_ncT.Text = "Temperaturgradiente nach:"
        '
        'KuV_Combo_RDO_ncT
        '
        Me.KuV_Combo_RDO_ncT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KuV_Combo_RDO_ncT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KuV_Combo_RDO_ncT.FormattingEnabled = True
        Me.KuV_Combo_RDO_ncT.Items.AddRange(New Object() {"RDO Asphalt 09", "AP EDS-2 (ncT's)"})
        Me.KuV_Combo_RDO_ncT.Location = New System.Drawing.Point(187, 51)
        Me.KuV_Combo_RDO_ncT.Name = "KuV_Combo_RDO_ncT"
        Me.KuV_Combo_RDO_ncT.Size = New System.Drawing.Size(155, 24)
        Me.KuV_Combo_RDO_ncT.TabIndex = 150
        '
        'TabControl_TOF
        '
        Me.TabControl_TOF.Controls.Add(Me.TabPage3)
        Me.TabControl_TOF.Controls.Add(Me.TabPage4)
        Me.TabControl_TOF.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl_TOF.Location = New System.Drawing.Point(18, 139)
        Me.TabControl_TOF.Name = "TabControl_TOF"
        Me.TabControl_TOF.SelectedIndex = 0
        Me.TabControl_TOF.Size = New System.Drawing.Size(689, 413)
        Me.TabControl_TOF.TabIndex = 149
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.KuV_Chart_H_TOF)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(681, 384)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Diagramm"
        '
        'KuV_Chart_H_TOF
        '
        ChartArea2.AxisX.Title = "TOF [°C]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Title = "Häufigkeit [%]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        Me.KuV_Chart_H_TOF.ChartAreas.Add(ChartArea2)
        Me.KuV_Chart_H_TOF.Cursor = System.Windows.Forms.Cursors.Hand
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Name = "Legend1"
        Me.KuV_Chart_H_TOF.Legends.Add(Legend2)
        Me.KuV_Chart_H_TOF.Location = New System.Drawing.Point(6, 6)
        Me.KuV_Chart_H_TOF.Name = "KuV_Chart_H_TOF"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.KuV_Chart_H_TOF.Series.Add(Series2)
        Me.KuV_Chart_H_TOF.Size = New System.Drawing.Size(669, 372)
        Me.KuV_Chart_H_TOF.TabIndex = 3
        Me.KuV_Chart_H_TOF.Text = "Chart1"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Label_Auswahl_ncT)
        Me.TabPage4.Controls.Add(Me.KuV_Combo_Auswahl_ncT)
        Me.TabPage4.Controls.Add(Me.Label_Datagrid_H_TOF)
        Me.TabPage4.Controls.Add(Me.KuV_DataGrid_H_TOF)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(681, 384)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Tabelle"
        '
        'Label_Auswahl_ncT
        '
        Me.Label_Auswahl_ncT.AutoSize = True
        Me.Label_Auswahl_ncT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Auswahl_ncT.Location = New System.Drawing.Point(348, 37)
        Me.Label_Auswahl_ncT.Name = "Label_Auswahl_ncT"
        Me.Label_Auswahl_ncT.Size = New System.Drawing.Size(86, 16)
        Me.Label_Auswahl_ncT.TabIndex = 152
        Me.Label_Auswahl_ncT.Text = "Auswahl ncT:"
        '
        'KuV_Combo_Auswahl_ncT
        '
        Me.KuV_Combo_Auswahl_ncT.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KuV_Combo_Auswahl_ncT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KuV_Combo_Auswahl_ncT.FormattingEnabled = True
        Me.KuV_Combo_Auswahl_ncT.Location = New System.Drawing.Point(348, 56)
        Me.KuV_Combo_Auswahl_ncT.Name = "KuV_Combo_Auswahl_ncT"
        Me.KuV_Combo_Auswahl_ncT.Size = New System.Drawing.Size(134, 24)
        Me.KuV_Combo_Auswahl_ncT.TabIndex = 151
        '
        'Label_Datagrid_H_TOF
        '
        Me.Label_Datagrid_H_TOF.AutoSize = True
        Me.Label_Datagrid_H_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Datagrid_H_TOF.Location = New System.Drawing.Point(6, 18)
        Me.Label_Datagrid_H_TOF.Name = "Label_Datagrid_H_TOF"
        Me.Label_Datagrid_H_TOF.Size = New System.Drawing.Size(119, 16)
        Me.Label_Datagrid_H_TOF.TabIndex = 53
        Me.Label_Datagrid_H_TOF.Text = "Einzelhäufigkeiten :"
        '
        'KuV_DataGrid_H_TOF
        '
        Me.KuV_DataGrid_H_TOF.AllowDrop = True
        Me.KuV_DataGrid_H_TOF.AllowUserToAddRows = False
        Me.KuV_DataGrid_H_TOF.AllowUserToDeleteRows = False
        Me.KuV_DataGrid_H_TOF.AllowUserToResizeColumns = False
        Me.KuV_DataGrid_H_TOF.AllowUserToResizeRows = False
        Me.KuV_DataGrid_H_TOF.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.KuV_DataGrid_H_TOF.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KuV_DataGrid_H_TOF.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.KuV_DataGrid_H_TOF.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.KuV_DataGrid_H_TOF.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KuV_DataGrid_H_TOF.DefaultCellStyle = DataGridViewCellStyle2
        Me.KuV_DataGrid_H_TOF.Location = New System.Drawing.Point(9, 37)
        Me.KuV_DataGrid_H_TOF.Name = "KuV_DataGrid_H_TOF"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KuV_DataGrid_H_TOF.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.KuV_DataGrid_H_TOF.RowHeadersVisible = False
        Me.KuV_DataGrid_H_TOF.Size = New System.Drawing.Size(333, 341)
        Me.KuV_DataGrid_H_TOF.TabIndex = 52
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Nr."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 50
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "TOF [°C]"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Einzelhäufigkeit [%]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'Label_HTOF
        '
        Me.Label_HTOF.AutoSize = True
        Me.Label_HTOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_HTOF.Location = New System.Drawing.Point(15, 21)
        Me.Label_HTOF.Name = "Label_HTOF"
        Me.Label_HTOF.Size = New System.Drawing.Size(345, 16)
        Me.Label_HTOF.TabIndex = 148
        Me.Label_HTOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
        '
        'Label_HTOF_Dia
        '
        Me.Label_HTOF_Dia.AutoSize = True
        Me.Label_HTOF_Dia.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_HTOF_Dia.Location = New System.Drawing.Point(15, 120)
        Me.Label_HTOF_Dia.Name = "Label_HTOF_Dia"
        Me.Label_HTOF_Dia.Size = New System.Drawing.Size(135, 16)
        Me.Label_HTOF_Dia.TabIndex = 147
        Me.Label_HTOF_Dia.Text = "Häufigkeitsverteilung :"
        '
        'PicBox_TOFCopy
        '
        Me.PicBox_TOFCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_TOFCopy.Image = CType(resources.GetObject("PicBox_TOFCopy.Image"), System.Drawing.Image)
        Me.PicBox_TOFCopy.Location = New System.Drawing.Point(678, 108)
        Me.PicBox_TOFCopy.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_TOFCopy.Name = "PicBox_TOFCopy"
        Me.PicBox_TOFCopy.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_TOFCopy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_TOFCopy.TabIndex = 144
        Me.PicBox_TOFCopy.TabStop = False
        '
        'PicBox_TOFDelete
        '
        Me.PicBox_TOFDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_TOFDelete.Image = CType(resources.GetObject("PicBox_TOFDelete.Image"), System.Drawing.Image)
        Me.PicBox_TOFDelete.Location = New System.Drawing.Point(635, 108)
        Me.PicBox_TOFDelete.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_TOFDelete.Name = "PicBox_TOFDelete"
        Me.PicBox_TOFDelete.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_TOFDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_TOFDelete.TabIndex = 143
        Me.PicBox_TOFDelete.TabStop = False
        '
        'PicBox_TOFNew
        '
        Me.PicBox_TOFNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_TOFNew.Image = CType(resources.GetObject("PicBox_TOFNew.Image"), System.Drawing.Image)
        Me.PicBox_TOFNew.Location = New System.Drawing.Point(592, 108)
        Me.PicBox_TOFNew.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_TOFNew.Name = "PicBox_TOFNew"
        Me.PicBox_TOFNew.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_TOFNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_TOFNew.TabIndex = 142
        Me.PicBox_TOFNew.TabStop = False
        '
        'Label_AuswahlTOF
        '
        Me.Label_AuswahlTOF.AutoSize = True
        Me.Label_AuswahlTOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AuswahlTOF.Location = New System.Drawing.Point(15, 84)
        Me.Label_AuswahlTOF.Name = "Label_AuswahlTOF"
        Me.Label_AuswahlTOF.Size = New System.Drawing.Size(61, 16)
        Me.Label_AuswahlTOF.TabIndex = 146
        Me.Label_AuswahlTOF.Text = "Auswahl:"
        '
        'KuV_Combo_TOF
        '
        Me.KuV_Combo_TOF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KuV_Combo_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KuV_Combo_TOF.FormattingEnabled = True
        Me.KuV_Combo_TOF.Location = New System.Drawing.Point(82, 81)
        Me.KuV_Combo_TOF.Name = "KuV_Combo_TOF"
        Me.KuV_Combo_TOF.Size = New System.Drawing.Size(260, 24)
        Me.KuV_Combo_TOF.TabIndex = 145
        '
        'PicBox_TOFEdit
        '
        Me.PicBox_TOFEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_TOFEdit.Image = CType(resources.GetObject("PicBox_TOFEdit.Image"), System.Drawing.Image)
        Me.PicBox_TOFEdit.Location = New System.Drawing.Point(549, 108)
        Me.PicBox_TOFEdit.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_TOFEdit.Name = "PicBox_TOFEdit"
        Me.PicBox_TOFEdit.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_TOFEdit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_TOFEdit.TabIndex = 141
        Me.PicBox_TOFEdit.TabStop = False
        '
        'Panel_ALK
        '
        Me.Panel_ALK.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_ALK.Controls.Add(Me.TabControl_ALK)
        Me.Panel_ALK.Controls.Add(Me.Label_HVert)
        Me.Panel_ALK.Controls.Add(Me.Label_HVert_Dia_ALK)
        Me.Panel_ALK.Controls.Add(Me.PicBox_ALKCopy)
        Me.Panel_ALK.Controls.Add(Me.PicBox_ALKDelete)
        Me.Panel_ALK.Controls.Add(Me.PicBox_ALKNew)
        Me.Panel_ALK.Controls.Add(Me.Label_AuswALK)
        Me.Panel_ALK.Controls.Add(Me.KuV_Combo_ALK)
        Me.Panel_ALK.Controls.Add(Me.PicBox_ALKEdit)
        Me.Panel_ALK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ALK.Location = New System.Drawing.Point(0, 0)
        Me.Panel_ALK.Name = "Panel_ALK"
        Me.Panel_ALK.Size = New System.Drawing.Size(834, 572)
        Me.Panel_ALK.TabIndex = 16
        '
        'TabControl_ALK
        '
        Me.TabControl_ALK.Controls.Add(Me.TabPage1)
        Me.TabControl_ALK.Controls.Add(Me.TabPage2)
        Me.TabControl_ALK.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.TabControl_ALK.Location = New System.Drawing.Point(14, 132)
        Me.TabControl_ALK.Name = "TabControl_ALK"
        Me.TabControl_ALK.SelectedIndex = 0
        Me.TabControl_ALK.Size = New System.Drawing.Size(689, 413)
        Me.TabControl_ALK.TabIndex = 140
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.KuV_Chart_H_ALK)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(681, 384)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Diagramm"
        '
        'KuV_Chart_H_ALK
        '
        ChartArea1.AxisX.Title = "Achslastklasse"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Häufigkeit [%]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.KuV_Chart_H_ALK.ChartAreas.Add(ChartArea1)
        Me.KuV_Chart_H_ALK.Cursor = System.Windows.Forms.Cursors.Hand
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Name = "Legend1"
        Me.KuV_Chart_H_ALK.Legends.Add(Legend1)
        Me.KuV_Chart_H_ALK.Location = New System.Drawing.Point(6, 6)
        Me.KuV_Chart_H_ALK.Name = "KuV_Chart_H_ALK"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.KuV_Chart_H_ALK.Series.Add(Series1)
        Me.KuV_Chart_H_ALK.Size = New System.Drawing.Size(669, 372)
        Me.KuV_Chart_H_ALK.TabIndex = 3
        Me.KuV_Chart_H_ALK.Text = "Chart1"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Label34)
        Me.TabPage2.Controls.Add(Me.KuV_DataGrid_H_ALK)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(681, 384)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tabelle"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(6, 18)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(119, 16)
        Me.Label34.TabIndex = 53
        Me.Label34.Text = "Einzelhäufigkeiten :"
        '
        'KuV_DataGrid_H_ALK
        '
        Me.KuV_DataGrid_H_ALK.AllowDrop = True
        Me.KuV_DataGrid_H_ALK.AllowUserToAddRows = False
        Me.KuV_DataGrid_H_ALK.AllowUserToDeleteRows = False
        Me.KuV_DataGrid_H_ALK.AllowUserToResizeColumns = False
        Me.KuV_DataGrid_H_ALK.AllowUserToResizeRows = False
        Me.KuV_DataGrid_H_ALK.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.KuV_DataGrid_H_ALK.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KuV_DataGrid_H_ALK.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.KuV_DataGrid_H_ALK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.KuV_DataGrid_H_ALK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column43, Me.Column28, Me.Column29})
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.KuV_DataGrid_H_ALK.DefaultCellStyle = DataGridViewCellStyle5
        Me.KuV_DataGrid_H_ALK.Location = New System.Drawing.Point(9, 37)
        Me.KuV_DataGrid_H_ALK.Name = "KuV_DataGrid_H_ALK"
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.KuV_DataGrid_H_ALK.RowHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.KuV_DataGrid_H_ALK.RowHeadersVisible = False
        Me.KuV_DataGrid_H_ALK.Size = New System.Drawing.Size(333, 341)
        Me.KuV_DataGrid_H_ALK.TabIndex = 52
        '
        'Column43
        '
        Me.Column43.HeaderText = "ALK"
        Me.Column43.Name = "Column43"
        Me.Column43.Width = 50
        '
        'Column28
        '
        Me.Column28.HeaderText = "Achslast [t]"
        Me.Column28.Name = "Column28"
        '
        'Column29
        '
        Me.Column29.HeaderText = "Einzelhäufigkeit [%]"
        Me.Column29.Name = "Column29"
        Me.Column29.Width = 150
        '
        'Label_HVert
        '
        Me.Label_HVert.AutoSize = True
        Me.Label_HVert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_HVert.Location = New System.Drawing.Point(11, 14)
        Me.Label_HVert.Name = "Label_HVert"
        Me.Label_HVert.Size = New System.Drawing.Size(280, 16)
        Me.Label_HVert.TabIndex = 139
        Me.Label_HVert.Text = "Häufigkeitsverteilung der Achslastklassen"
        '
        'Label_HVert_Dia_ALK
        '
        Me.Label_HVert_Dia_ALK.AutoSize = True
        Me.Label_HVert_Dia_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_HVert_Dia_ALK.Location = New System.Drawing.Point(11, 113)
        Me.Label_HVert_Dia_ALK.Name = "Label_HVert_Dia_ALK"
        Me.Label_HVert_Dia_ALK.Size = New System.Drawing.Size(135, 16)
        Me.Label_HVert_Dia_ALK.TabIndex = 138
        Me.Label_HVert_Dia_ALK.Text = "Häufigkeitsverteilung :"
        '
        'PicBox_ALKCopy
        '
        Me.PicBox_ALKCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_ALKCopy.Image = CType(resources.GetObject("PicBox_ALKCopy.Image"), System.Drawing.Image)
        Me.PicBox_ALKCopy.Location = New System.Drawing.Point(674, 101)
        Me.PicBox_ALKCopy.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_ALKCopy.Name = "PicBox_ALKCopy"
        Me.PicBox_ALKCopy.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_ALKCopy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ALKCopy.TabIndex = 8
        Me.PicBox_ALKCopy.TabStop = False
        '
        'PicBox_ALKDelete
        '
        Me.PicBox_ALKDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_ALKDelete.Image = CType(resources.GetObject("PicBox_ALKDelete.Image"), System.Drawing.Image)
        Me.PicBox_ALKDelete.Location = New System.Drawing.Point(631, 101)
        Me.PicBox_ALKDelete.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_ALKDelete.Name = "PicBox_ALKDelete"
        Me.PicBox_ALKDelete.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_ALKDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ALKDelete.TabIndex = 7
        Me.PicBox_ALKDelete.TabStop = False
        '
        'PicBox_ALKNew
        '
        Me.PicBox_ALKNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_ALKNew.Image = CType(resources.GetObject("PicBox_ALKNew.Image"), System.Drawing.Image)
        Me.PicBox_ALKNew.Location = New System.Drawing.Point(588, 101)
        Me.PicBox_ALKNew.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_ALKNew.Name = "PicBox_ALKNew"
        Me.PicBox_ALKNew.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_ALKNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ALKNew.TabIndex = 6
        Me.PicBox_ALKNew.TabStop = False
        '
        'Label_AuswALK
        '
        Me.Label_AuswALK.AutoSize = True
        Me.Label_AuswALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AuswALK.Location = New System.Drawing.Point(11, 47)
        Me.Label_AuswALK.Name = "Label_AuswALK"
        Me.Label_AuswALK.Size = New System.Drawing.Size(61, 16)
        Me.Label_AuswALK.TabIndex = 134
        Me.Label_AuswALK.Text = "Auswahl:"
        '
        'KuV_Combo_ALK
        '
        Me.KuV_Combo_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.KuV_Combo_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KuV_Combo_ALK.FormattingEnabled = True
        Me.KuV_Combo_ALK.Location = New System.Drawing.Point(78, 44)
        Me.KuV_Combo_ALK.Name = "KuV_Combo_ALK"
        Me.KuV_Combo_ALK.Size = New System.Drawing.Size(260, 24)
        Me.KuV_Combo_ALK.TabIndex = 133
        '
        'PicBox_ALKEdit
        '
        Me.PicBox_ALKEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_ALKEdit.Image = CType(resources.GetObject("PicBox_ALKEdit.Image"), System.Drawing.Image)
        Me.PicBox_ALKEdit.Location = New System.Drawing.Point(545, 101)
        Me.PicBox_ALKEdit.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_ALKEdit.Name = "PicBox_ALKEdit"
        Me.PicBox_ALKEdit.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_ALKEdit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ALKEdit.TabIndex = 4
        Me.PicBox_ALKEdit.TabStop = False
        '
        'Panel_Menue
        '
        Me.Panel_Menue.Controls.Add(Me.PicBox_KuVSave)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Back)
        Me.Panel_Menue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Menue.Location = New System.Drawing.Point(3, 28)
        Me.Panel_Menue.Name = "Panel_Menue"
        Me.Panel_Menue.Size = New System.Drawing.Size(1028, 34)
        Me.Panel_Menue.TabIndex = 2
        '
        'PicBox_KuVSave
        '
        Me.PicBox_KuVSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_KuVSave.Image = CType(resources.GetObject("PicBox_KuVSave.Image"), System.Drawing.Image)
        Me.PicBox_KuVSave.Location = New System.Drawing.Point(197, 6)
        Me.PicBox_KuVSave.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_KuVSave.Name = "PicBox_KuVSave"
        Me.PicBox_KuVSave.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_KuVSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KuVSave.TabIndex = 3
        Me.PicBox_KuVSave.TabStop = False
        '
        'PicBox_Back
        '
        Me.PicBox_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), System.Drawing.Image)
        Me.PicBox_Back.Location = New System.Drawing.Point(9, 6)
        Me.PicBox_Back.Name = "PicBox_Back"
        Me.PicBox_Back.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Back.TabIndex = 0
        Me.PicBox_Back.TabStop = False
        '
        'F_KuV_main_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1264, 682)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_KuV_main_"
        Me.Text = "F_KuV_main_"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel_Status.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel_Statusbox.ResumeLayout(False)
        Me.Panel_Statusbox.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel_Status.ResumeLayout(False)
        Me.Panel_Status.PerformLayout()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel_KuV_Main.ResumeLayout(False)
        Me.Panel_KIST.ResumeLayout(False)
        Me.Panel_KIST.PerformLayout()
        CType(Me.PicBox_KIST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_TOF.ResumeLayout(False)
        Me.Panel_TOF.PerformLayout()
        Me.TabControl_TOF.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        CType(Me.KuV_Chart_H_TOF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.KuV_DataGrid_H_TOF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_TOFCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_TOFDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_TOFNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_TOFEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ALK.ResumeLayout(False)
        Me.Panel_ALK.PerformLayout()
        Me.TabControl_ALK.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.KuV_Chart_H_ALK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.KuV_DataGrid_H_ALK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ALKCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ALKDelete, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ALKNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ALKEdit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue.ResumeLayout(False)
        CType(Me.PicBox_KuVSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Status As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PicBox_Modul As PictureBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel_Statusbox As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents Label109 As Label
    Friend WithEvents Statusbox As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Main_txt_Proj_akt As TextBox
    Friend WithEvents label_Proj As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel_Status As Panel
    Friend WithEvents Main_txt_BMod As Label
    Friend WithEvents Main_PicBox_BMod As PictureBox
    Friend WithEvents Main_label_BMod As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel_KuV_Main As Panel
    Friend WithEvents Panel_ALK As Panel
    Friend WithEvents PicBox_ALKCopy As PictureBox
    Friend WithEvents PicBox_ALKDelete As PictureBox
    Friend WithEvents PicBox_ALKNew As PictureBox
    Friend WithEvents Label_AuswALK As Label
    Friend WithEvents KuV_Combo_ALK As ComboBox
    Friend WithEvents PicBox_ALKEdit As PictureBox
    Friend WithEvents Panel_TOF As Panel
    Friend WithEvents Panel_Menue As Panel
    Friend WithEvents PicBox_Back As PictureBox
    Friend WithEvents Label_HVert As Label
    Friend WithEvents Label_HVert_Dia_ALK As Label
    Friend WithEvents TabControl_ALK As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents KuV_Chart_H_ALK As DataVisualization.Charting.Chart
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label34 As Label
    Friend WithEvents KuV_DataGrid_H_ALK As DataGridView
    Friend WithEvents Column43 As DataGridViewTextBoxColumn
    Friend WithEvents Column28 As DataGridViewTextBoxColumn
    Friend WithEvents Column29 As DataGridViewTextBoxColumn
    Friend WithEvents PicBox_KuVSave As PictureBox
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents VerteilungenSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TabControl_TOF As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents KuV_Chart_H_TOF As DataVisualization.Charting.Chart
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents Label_Datagrid_H_TOF As Label
    Friend WithEvents KuV_DataGrid_H_TOF As DataGridView
    Friend WithEvents Label_HTOF As Label
    Friend WithEvents Label_HTOF_Dia As Label
    Friend WithEvents PicBox_TOFCopy As PictureBox
    Friend WithEvents PicBox_TOFDelete As PictureBox
    Friend WithEvents PicBox_TOFNew As PictureBox
    Friend WithEvents Label_AuswahlTOF As Label
    Friend WithEvents KuV_Combo_TOF As ComboBox
    Friend WithEvents PicBox_TOFEdit As PictureBox
    Friend WithEvents Label_RDO_ncT As Label
    Friend WithEvents KuV_Combo_RDO_ncT As ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents Label_Auswahl_ncT As Label
    Friend WithEvents KuV_Combo_Auswahl_ncT As ComboBox
    Friend WithEvents OptionenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ParameterFürTemperaturgradienteToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button3 As Button
    Friend WithEvents Panel_KIST As Panel
    Friend WithEvents Label_KIST As Label
    Friend WithEvents PicBox_KIST As PictureBox
    Friend WithEvents Label_GaussKrueger As Label
    Friend WithEvents Button_KIST_Zone As Button
    Friend WithEvents Label_KIST_Zone As Label
    Friend WithEvents TextBox_KIST_Zone As TextBox
    Friend WithEvents Label_GK_HW As Label
    Friend WithEvents TextBox_GK_HW As TextBox
    Friend WithEvents Label_GK_RW As Label
    Friend WithEvents TextBox_GK_RW As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_GK_Zone As TextBox
    Friend WithEvents Label_GK_Zone As Label
End Class
