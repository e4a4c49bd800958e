<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_main_
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_main_))
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.TableLayoutPanel_Status = New TableLayoutPanel()
        Me.Panel1 = New Panel()
        Me.PicBox_Modul = New PictureBox()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        Me.Panel2 = New Panel()
        Me.Main_txt_MDB = New TextBox()
        Me.Main_label_MDB = New Label()
        Me.Main_txt_Proj_akt = New TextBox()
        Me.label_Proj = New Label()
        Me.Panel_Statusbox = New Panel()
        Me.Label3 = New Label()
        Me.ProgressBar1 = New ProgressBar()
        Me.Label109 = New Label()
        Me.Statusbox = New TextBox()
        Me.TableLayoutPanel3 = New TableLayoutPanel()
        Me.Panel_Status = New Panel()
        Me.Main_txt_BMod = New Label()
        Me.Main_PicBox_BMod = New PictureBox()
        Me.Main_label_BMod = New Label()
        Me.MenuStrip1 = New MenuStrip()
        Me.DateiToolStripMenuItem = New ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New ToolStripMenuItem()
        Me.SpeichernUnterToolStripMenuItem = New ToolStripMenuItem()
        Me.GenerierungModellToolStripMenuItem = New ToolStripMenuItem()
        Me.ModellparameterToolStripMenuItem = New ToolStripMenuItem()
        Me.BelastungGenerierenToolStripMenuItem = New ToolStripMenuItem()
        Me.BelastungEinfügenToolStripMenuItem = New ToolStripMenuItem()
        Me.OBFModellVernetzenToolStripMenuItem = New ToolStripMenuItem()
        Me.ModellGenerierenToolStripMenuItem = New ToolStripMenuItem()
        Me.BerechnungToolStripMenuItem = New ToolStripMenuItem()
        Me.BerechnungDurchführenToolStripMenuItem = New ToolStripMenuItem()
        Me.BerechnungsparameterToolStripMenuItem = New ToolStripMenuItem()
        Me.ErgebnisdarstellungToolStripMenuItem = New ToolStripMenuItem()
        Me.DAusgabeToolStripMenuItem = New ToolStripMenuItem()
        Me.TableLayoutPanel4 = New TableLayoutPanel()
        Me.Panel3 = New Panel()
        Me.Button5 = New Button()
        Me.Button4 = New Button()
        Me.Button3 = New Button()
        Me.Button2 = New Button()
        Me.Button1 = New Button()
        Me.Panel_ANA_Main = New Panel()
        Me.Panel_Leer = New Panel()
        Me.Panel_1_KAufbau = New Panel()
        Me.GroupBox_KAufbau = New GroupBox()
        Me.Label_Dicke_OBB = New Label()
        Me.TextBox_Dicke_OBB = New TextBox()
        Me.Label315 = New Label()
        Me.DataGrid_KAufbau = New DataGridView()
        Me.DataGridViewTextBoxColumn12 = New DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New DataGridViewTextBoxColumn()
        Me.DataGrid_Schichtenverbund = New DataGridView()
        Me.Column3 = New DataGridViewComboBoxColumn()
        Me.Button_KAufbau_Bearbeiten = New Button()
        Me.GroupBox_Vorschau = New GroupBox()
        Me.Picbox_Vorschau = New PictureBox()
        Me.Panel_2_SubSModell = New Panel()
        Me.DataGrid_Subschichten = New DataGridView()
        Me.DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
        Me.Button_SubBearbeiten = New Button()
        Me.Panel_3_TempVerlauf = New Panel()
        Me.GroupBox_TempProfil = New GroupBox()
        Me.Label_TProfil = New Label()
        Me.Combo_TProfil = New ComboBox()
        Me.Label_Auswahl_TProfil = New Label()
        Me.Combo_Auswahl_TProfil = New ComboBox()
        Me.Label_TOF = New Label()
        Me.TextBox_TOF = New TextBox()
        Me.Label1 = New Label()
        Me.Button_TProfil_aktualisieren = New Button()
        Me.ANA_DataGrid_TProfil = New DataGridView()
        Me.DataGridViewTextBoxColumn59 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn60 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn61 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn63 = New DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn64 = New DataGridViewTextBoxColumn()
        Me.Panel_4a_OFM_FEM3D = New Panel()
        Me.PicBox_OBF = New PictureBox()
        Me.Panel_5a_Modell_FEM3D = New Panel()
        Me.PicBox_FEM3D = New PictureBox()
        Me.Panel_Menue = New Panel()
        Me.PicBox_Help = New PictureBox()
        Me.PicBox_Print = New PictureBox()
        Me.PicBox_Calc = New PictureBox()
        Me.PicBox_Save = New PictureBox()
        Me.PicBox_open = New PictureBox()
        Me.PicBox_New = New PictureBox()
        Me.PicBox_Back = New PictureBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel_Status.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicBox_Modul, ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_Statusbox.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.Panel_Status.SuspendLayout()
        CType(Me.Main_PicBox_BMod, ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_ANA_Main.SuspendLayout()
        Me.Panel_1_KAufbau.SuspendLayout()
        Me.GroupBox_KAufbau.SuspendLayout()
        CType(Me.DataGrid_KAufbau, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Schichtenverbund, ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_Vorschau.SuspendLayout()
        CType(Me.Picbox_Vorschau, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_2_SubSModell.SuspendLayout()
        CType(Me.DataGrid_Subschichten, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_3_TempVerlauf.SuspendLayout()
        Me.GroupBox_TempProfil.SuspendLayout()
        CType(Me.ANA_DataGrid_TProfil, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_4a_OFM_FEM3D.SuspendLayout()
        CType(Me.PicBox_OBF, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_5a_Modell_FEM3D.SuspendLayout()
        CType(Me.PicBox_FEM3D, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Menue.SuspendLayout()
        CType(Me.PicBox_Help, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Print, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Calc, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Save, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_open, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_New, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Back, ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel_Status, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Dock = DockStyle.Fill
        Me.TableLayoutPanel1.Location = New Point(0, 0)
        Me.TableLayoutPanel1.Margin = New Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New Size(1414, 684)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel_Status
        '
        Me.TableLayoutPanel_Status.ColumnCount = 1
        Me.TableLayoutPanel_Status.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Status.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel_Status.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel_Status.Dock = DockStyle.Fill
        Me.TableLayoutPanel_Status.Location = New Point(1184, 0)
        Me.TableLayoutPanel_Status.Margin = New Padding(0)
        Me.TableLayoutPanel_Status.Name = "TableLayoutPanel_Status"
        Me.TableLayoutPanel_Status.RowCount = 3
        Me.TableLayoutPanel_Status.RowStyles.Add(New RowStyle(SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel_Status.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Status.RowStyles.Add(New RowStyle(SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel_Status.Size = New Size(230, 684)
        Me.TableLayoutPanel_Status.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicBox_Modul)
        Me.Panel1.Dock = DockStyle.Fill
        Me.Panel1.Location = New Point(3, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New Size(224, 94)
        Me.Panel1.TabIndex = 0
        '
        'PicBox_Modul
        '
        Me.PicBox_Modul.Location = New Point(95, 9)
        Me.PicBox_Modul.Name = "PicBox_Modul"
        Me.PicBox_Modul.Size = New Size(120, 75)
        Me.PicBox_Modul.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Modul.TabIndex = 15
        Me.PicBox_Modul.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel_Statusbox, 0, 2)
        Me.TableLayoutPanel2.Dock = DockStyle.Fill
        Me.TableLayoutPanel2.Location = New Point(0, 100)
        Me.TableLayoutPanel2.Margin = New Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel2.Size = New Size(230, 559)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Main_txt_MDB)
        Me.Panel2.Controls.Add(Me.Main_label_MDB)
        Me.Panel2.Controls.Add(Me.Main_txt_Proj_akt)
        Me.Panel2.Controls.Add(Me.label_Proj)
        Me.Panel2.Dock = DockStyle.Fill
        Me.Panel2.Location = New Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Size(224, 244)
        Me.Panel2.TabIndex = 1
        '
        'Main_txt_MDB
        '
        Me.Main_txt_MDB.Location = New Point(3, 76)
        Me.Main_txt_MDB.Name = "Main_txt_MDB"
        Me.Main_txt_MDB.ReadOnly = True
        Me.Main_txt_MDB.Size = New Size(220, 23)
        Me.Main_txt_MDB.TabIndex = 18
        Me.Main_txt_MDB.Text = "-undefiniert-"
        '
        'Main_label_MDB
        '
        Me.Main_label_MDB.AutoSize = True
        Me.Main_label_MDB.Location = New Point(3, 59)
        Me.Main_label_MDB.Margin = New Padding(3)
        Me.Main_label_MDB.Name = "Main_label_MDB"
        Me.Main_label_MDB.Size = New Size(123, 16)
        Me.Main_label_MDB.TabIndex = 17
        Me.Main_label_MDB.Text = "Materialdatenbank:"
        '
        'Main_txt_Proj_akt
        '
        Me.Main_txt_Proj_akt.Location = New Point(3, 25)
        Me.Main_txt_Proj_akt.Name = "Main_txt_Proj_akt"
        Me.Main_txt_Proj_akt.ReadOnly = True
        Me.Main_txt_Proj_akt.Size = New Size(220, 23)
        Me.Main_txt_Proj_akt.TabIndex = 16
        Me.Main_txt_Proj_akt.Text = "-keine Datei geladen-"
        '
        'label_Proj
        '
        Me.label_Proj.AutoSize = True
        Me.label_Proj.Location = New Point(4, 9)
        Me.label_Proj.Margin = New Padding(3)
        Me.label_Proj.Name = "label_Proj"
        Me.label_Proj.Size = New Size(81, 16)
        Me.label_Proj.TabIndex = 15
        Me.label_Proj.Text = "Projektdatei:"
        '
        'Panel_Statusbox
        '
        Me.Panel_Statusbox.Controls.Add(Me.Label3)
        Me.Panel_Statusbox.Controls.Add(Me.ProgressBar1)
        Me.Panel_Statusbox.Controls.Add(Me.Label109)
        Me.Panel_Statusbox.Controls.Add(Me.Statusbox)
        Me.Panel_Statusbox.Dock = DockStyle.Fill
        Me.Panel_Statusbox.Location = New Point(3, 262)
        Me.Panel_Statusbox.Name = "Panel_Statusbox"
        Me.Panel_Statusbox.Size = New Size(224, 294)
        Me.Panel_Statusbox.TabIndex = 0
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New Point(3, 258)
        Me.Label3.Margin = New Padding(3, 3, 0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New Size(49, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Status:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New Point(3, 277)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New Size(220, 15)
        Me.ProgressBar1.TabIndex = 12
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New Point(3, 3)
        Me.Label109.Margin = New Padding(3, 3, 0, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New Size(69, 16)
        Me.Label109.TabIndex = 10
        Me.Label109.Text = "Statusbox:"
        '
        'Statusbox
        '
        Me.Statusbox.BackColor = Color.WhiteSmoke
        Me.Statusbox.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Statusbox.Location = New Point(1, 22)
        Me.Statusbox.Multiline = True
        Me.Statusbox.Name = "Statusbox"
        Me.Statusbox.ReadOnly = True
        Me.Statusbox.ScrollBars = ScrollBars.Vertical
        Me.Statusbox.Size = New Size(220, 230)
        Me.Statusbox.TabIndex = 9
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Status, 0, 3)
        Me.TableLayoutPanel3.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Menue, 0, 1)
        Me.TableLayoutPanel3.Dock = DockStyle.Fill
        Me.TableLayoutPanel3.Location = New Point(0, 0)
        Me.TableLayoutPanel3.Margin = New Padding(0)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.Size = New Size(1184, 684)
        Me.TableLayoutPanel3.TabIndex = 2
        '
        'Panel_Status
        '
        Me.Panel_Status.Controls.Add(Me.Main_txt_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_PicBox_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_label_BMod)
        Me.Panel_Status.Dock = DockStyle.Fill
        Me.Panel_Status.Location = New Point(0, 659)
        Me.Panel_Status.Margin = New Padding(0)
        Me.Panel_Status.Name = "Panel_Status"
        Me.Panel_Status.Size = New Size(1184, 25)
        Me.Panel_Status.TabIndex = 3
        '
        'Main_txt_BMod
        '
        Me.Main_txt_BMod.AutoSize = True
        Me.Main_txt_BMod.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_txt_BMod.Location = New Point(115, 6)
        Me.Main_txt_BMod.Name = "Main_txt_BMod"
        Me.Main_txt_BMod.Size = New Size(56, 13)
        Me.Main_txt_BMod.TabIndex = 3
        Me.Main_txt_BMod.Text = "Anwender"
        '
        'Main_PicBox_BMod
        '
        Me.Main_PicBox_BMod.Location = New Point(96, 4)
        Me.Main_PicBox_BMod.Margin = New Padding(0)
        Me.Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Me.Main_PicBox_BMod.Size = New Size(16, 16)
        Me.Main_PicBox_BMod.SizeMode = PictureBoxSizeMode.Zoom
        Me.Main_PicBox_BMod.TabIndex = 2
        Me.Main_PicBox_BMod.TabStop = False
        '
        'Main_label_BMod
        '
        Me.Main_label_BMod.AutoSize = True
        Me.Main_label_BMod.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_label_BMod.Location = New Point(8, 6)
        Me.Main_label_BMod.Name = "Main_label_BMod"
        Me.Main_label_BMod.Size = New Size(85, 13)
        Me.Main_label_BMod.TabIndex = 1
        Me.Main_label_BMod.Text = "Benutzermodus:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.DateiToolStripMenuItem, Me.GenerierungModellToolStripMenuItem, Me.BerechnungToolStripMenuItem, Me.ErgebnisdarstellungToolStripMenuItem})
        Me.MenuStrip1.Location = New Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New Size(1184, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New Size(157, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New Size(157, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New Size(157, 22)
        Me.SpeichernToolStripMenuItem.Text = "Speichern"
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.Size = New Size(157, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
        '
        'GenerierungModellToolStripMenuItem
        '
        Me.GenerierungModellToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.ModellparameterToolStripMenuItem, Me.BelastungGenerierenToolStripMenuItem, Me.BelastungEinfügenToolStripMenuItem, Me.OBFModellVernetzenToolStripMenuItem, Me.ModellGenerierenToolStripMenuItem})
        Me.GenerierungModellToolStripMenuItem.Name = "GenerierungModellToolStripMenuItem"
        Me.GenerierungModellToolStripMenuItem.Size = New Size(124, 20)
        Me.GenerierungModellToolStripMenuItem.Text = "Generierung Modell"
        '
        'ModellparameterToolStripMenuItem
        '
        Me.ModellparameterToolStripMenuItem.Name = "ModellparameterToolStripMenuItem"
        Me.ModellparameterToolStripMenuItem.Size = New Size(190, 22)
        Me.ModellparameterToolStripMenuItem.Text = "Modellparameter"
        '
        'BelastungGenerierenToolStripMenuItem
        '
        Me.BelastungGenerierenToolStripMenuItem.Name = "BelastungGenerierenToolStripMenuItem"
        Me.BelastungGenerierenToolStripMenuItem.Size = New Size(190, 22)
        Me.BelastungGenerierenToolStripMenuItem.Text = "Belastung generieren"
        '
        'BelastungEinfügenToolStripMenuItem
        '
        Me.BelastungEinfügenToolStripMenuItem.Name = "BelastungEinfügenToolStripMenuItem"
        Me.BelastungEinfügenToolStripMenuItem.Size = New Size(190, 22)
        Me.BelastungEinfügenToolStripMenuItem.Text = "Belastung einfügen"
        '
        'OBFModellVernetzenToolStripMenuItem
        '
        Me.OBFModellVernetzenToolStripMenuItem.Name = "OBFModellVernetzenToolStripMenuItem"
        Me.OBFModellVernetzenToolStripMenuItem.Size = New Size(190, 22)
        Me.OBFModellVernetzenToolStripMenuItem.Text = "OBF-Modell vernetzen"
        '
        'ModellGenerierenToolStripMenuItem
        '
        Me.ModellGenerierenToolStripMenuItem.Name = "ModellGenerierenToolStripMenuItem"
        Me.ModellGenerierenToolStripMenuItem.Size = New Size(190, 22)
        Me.ModellGenerierenToolStripMenuItem.Text = "Modell generieren"
        '
        'BerechnungToolStripMenuItem
        '
        Me.BerechnungToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.BerechnungDurchführenToolStripMenuItem, Me.BerechnungsparameterToolStripMenuItem})
        Me.BerechnungToolStripMenuItem.Name = "BerechnungToolStripMenuItem"
        Me.BerechnungToolStripMenuItem.Size = New Size(81, 20)
        Me.BerechnungToolStripMenuItem.Text = "Berechnung"
        '
        'BerechnungDurchführenToolStripMenuItem
        '
        Me.BerechnungDurchführenToolStripMenuItem.Name = "BerechnungDurchführenToolStripMenuItem"
        Me.BerechnungDurchführenToolStripMenuItem.Size = New Size(206, 22)
        Me.BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
        '
        'BerechnungsparameterToolStripMenuItem
        '
        Me.BerechnungsparameterToolStripMenuItem.Name = "BerechnungsparameterToolStripMenuItem"
        Me.BerechnungsparameterToolStripMenuItem.Size = New Size(206, 22)
        Me.BerechnungsparameterToolStripMenuItem.Text = "Berechnungsparameter"
        '
        'ErgebnisdarstellungToolStripMenuItem
        '
        Me.ErgebnisdarstellungToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.DAusgabeToolStripMenuItem})
        Me.ErgebnisdarstellungToolStripMenuItem.Name = "ErgebnisdarstellungToolStripMenuItem"
        Me.ErgebnisdarstellungToolStripMenuItem.Size = New Size(123, 20)
        Me.ErgebnisdarstellungToolStripMenuItem.Text = "Ergebnisdarstellung"
        '
        'DAusgabeToolStripMenuItem
        '
        Me.DAusgabeToolStripMenuItem.Name = "DAusgabeToolStripMenuItem"
        Me.DAusgabeToolStripMenuItem.Size = New Size(180, 22)
        Me.DAusgabeToolStripMenuItem.Text = "3D-Ausgabe"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_ANA_Main, 1, 0)
        Me.TableLayoutPanel4.Dock = DockStyle.Fill
        Me.TableLayoutPanel4.Location = New Point(0, 65)
        Me.TableLayoutPanel4.Margin = New Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New Size(1184, 594)
        Me.TableLayoutPanel4.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = DockStyle.Fill
        Me.Panel3.Location = New Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Size(194, 568)
        Me.Panel3.TabIndex = 0
        '
        'Button5
        '
        Me.Button5.BackColor = Color.Gainsboro
        Me.Button5.Location = New Point(9, 168)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New Size(182, 31)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Button5"
        Me.Button5.TextAlign = ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = False
        '
        'Button4
        '
        Me.Button4.BackColor = Color.Gainsboro
        Me.Button4.Location = New Point(9, 131)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New Size(182, 31)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.TextAlign = ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Button3
        '
        Me.Button3.BackColor = Color.Gainsboro
        Me.Button3.Location = New Point(9, 94)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New Size(182, 31)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.TextAlign = ContentAlignment.MiddleLeft
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = Color.Gainsboro
        Me.Button2.Location = New Point(9, 57)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New Size(182, 31)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.TextAlign = ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.BackColor = Color.Gainsboro
        Me.Button1.Location = New Point(9, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(182, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.TextAlign = ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel_ANA_Main
        '
        Me.Panel_ANA_Main.Controls.Add(Me.Panel_1_KAufbau)
        Me.Panel_ANA_Main.Controls.Add(Me.Panel_2_SubSModell)
        Me.Panel_ANA_Main.Controls.Add(Me.Panel_3_TempVerlauf)
        Me.Panel_ANA_Main.Controls.Add(Me.Panel_4a_OFM_FEM3D)
        Me.Panel_ANA_Main.Controls.Add(Me.Panel_5a_Modell_FEM3D)
        Me.Panel_ANA_Main.Controls.Add(Me.Panel_Leer)
        Me.Panel_ANA_Main.Dock = DockStyle.Fill
        Me.Panel_ANA_Main.Location = New Point(200, 0)
        Me.Panel_ANA_Main.Margin = New Padding(0)
        Me.Panel_ANA_Main.Name = "Panel_ANA_Main"
        Me.Panel_ANA_Main.Size = New Size(984, 574)
        Me.Panel_ANA_Main.TabIndex = 1
        '
        'Panel_Leer
        '
        Me.Panel_Leer.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_Leer.Dock = DockStyle.Fill
        Me.Panel_Leer.Location = New Point(0, 0)
        Me.Panel_Leer.Name = "Panel_Leer"
        Me.Panel_Leer.Size = New Size(984, 574)
        Me.Panel_Leer.TabIndex = 0
        '
        'Panel_1_KAufbau
        '
        Me.Panel_1_KAufbau.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_Vorschau)
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_KAufbau)
        Me.Panel_1_KAufbau.Dock = DockStyle.Fill
        Me.Panel_1_KAufbau.Location = New Point(0, 0)
        Me.Panel_1_KAufbau.Name = "Panel_1_KAufbau"
        Me.Panel_1_KAufbau.Size = New Size(984, 574)
        Me.Panel_1_KAufbau.TabIndex = 1
        '
        'GroupBox_KAufbau
        '
        Me.GroupBox_KAufbau.Controls.Add(Me.Label_Dicke_OBB)
        Me.GroupBox_KAufbau.Controls.Add(Me.TextBox_Dicke_OBB)
        Me.GroupBox_KAufbau.Controls.Add(Me.Label315)
        Me.GroupBox_KAufbau.Controls.Add(Me.DataGrid_KAufbau)
        Me.GroupBox_KAufbau.Controls.Add(Me.DataGrid_Schichtenverbund)
        Me.GroupBox_KAufbau.Controls.Add(Me.Button_KAufbau_Bearbeiten)
        Me.GroupBox_KAufbau.Location = New Point(12, 12)
        Me.GroupBox_KAufbau.Name = "GroupBox_KAufbau"
        Me.GroupBox_KAufbau.Size = New Size(580, 440)
        Me.GroupBox_KAufbau.TabIndex = 0
        Me.GroupBox_KAufbau.TabStop = False
        Me.GroupBox_KAufbau.Text = "Konstruktionsaufbau"
        '
        'Label_Dicke_OBB
        '
        Me.Label_Dicke_OBB.AutoSize = True
        Me.Label_Dicke_OBB.Location = New Point(10, 28)
        Me.Label_Dicke_OBB.Name = "Label_Dicke_OBB"
        Me.Label_Dicke_OBB.Size = New Size(262, 16)
        Me.Label_Dicke_OBB.TabIndex = 0
        Me.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
        '
        'TextBox_Dicke_OBB
        '
        Me.TextBox_Dicke_OBB.Location = New Point(300, 25)
        Me.TextBox_Dicke_OBB.Name = "TextBox_Dicke_OBB"
        Me.TextBox_Dicke_OBB.Size = New Size(60, 23)
        Me.TextBox_Dicke_OBB.TabIndex = 1
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.Location = New Point(365, 28)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New Size(32, 16)
        Me.Label315.TabIndex = 2
        Me.Label315.Text = "[cm]"
        '
        'DataGrid_KAufbau
        '
        Me.DataGrid_KAufbau.AllowUserToAddRows = False
        Me.DataGrid_KAufbau.AllowUserToDeleteRows = False
        Me.DataGrid_KAufbau.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_KAufbau.Columns.AddRange(New DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.DataGrid_KAufbau.Location = New Point(10, 60)
        Me.DataGrid_KAufbau.Name = "DataGrid_KAufbau"
        Me.DataGrid_KAufbau.RowHeadersVisible = False
        Me.DataGrid_KAufbau.Size = New Size(420, 320)
        Me.DataGrid_KAufbau.TabIndex = 3
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Schicht.-Nr."
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 70
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 90
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Dicke [mm]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 90
        '
        'DataGrid_Schichtenverbund
        '
        Me.DataGrid_Schichtenverbund.AllowUserToAddRows = False
        Me.DataGrid_Schichtenverbund.AllowUserToDeleteRows = False
        Me.DataGrid_Schichtenverbund.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Schichtenverbund.Columns.AddRange(New DataGridViewColumn() {Me.Column3})
        Me.DataGrid_Schichtenverbund.Location = New Point(440, 80)
        Me.DataGrid_Schichtenverbund.Name = "DataGrid_Schichtenverbund"
        Me.DataGrid_Schichtenverbund.RowHeadersVisible = False
        Me.DataGrid_Schichtenverbund.Size = New Size(130, 300)
        Me.DataGrid_Schichtenverbund.TabIndex = 4
        '
        'Column3
        '
        Me.Column3.HeaderText = "Schicht.-Verb."
        Me.Column3.Items.AddRange(New Object() {"100 %", "abgemindert", "0 %"})
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 110
        '
        'Button_KAufbau_Bearbeiten
        '
        Me.Button_KAufbau_Bearbeiten.Location = New Point(10, 395)
        Me.Button_KAufbau_Bearbeiten.Name = "Button_KAufbau_Bearbeiten"
        Me.Button_KAufbau_Bearbeiten.Size = New Size(260, 30)
        Me.Button_KAufbau_Bearbeiten.TabIndex = 5
        Me.Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
        Me.Button_KAufbau_Bearbeiten.UseVisualStyleBackColor = True
        '
        'GroupBox_Vorschau
        '
        Me.GroupBox_Vorschau.Controls.Add(Me.Picbox_Vorschau)
        Me.GroupBox_Vorschau.Location = New Point(600, 12)
        Me.GroupBox_Vorschau.Name = "GroupBox_Vorschau"
        Me.GroupBox_Vorschau.Size = New Size(312, 440)
        Me.GroupBox_Vorschau.TabIndex = 1
        Me.GroupBox_Vorschau.TabStop = False
        Me.GroupBox_Vorschau.Text = "Vorschau"
        '
        'Picbox_Vorschau
        '
        Me.Picbox_Vorschau.Cursor = Cursors.Hand
        Me.Picbox_Vorschau.Dock = DockStyle.Fill
        Me.Picbox_Vorschau.Name = "Picbox_Vorschau"
        Me.Picbox_Vorschau.SizeMode = PictureBoxSizeMode.Zoom
        Me.Picbox_Vorschau.TabIndex = 0
        Me.Picbox_Vorschau.TabStop = False
        '
        'Panel_2_SubSModell
        '
        Me.Panel_2_SubSModell.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_2_SubSModell.Controls.Add(Me.DataGrid_Subschichten)
        Me.Panel_2_SubSModell.Controls.Add(Me.Button_SubBearbeiten)
        Me.Panel_2_SubSModell.Dock = DockStyle.Fill
        Me.Panel_2_SubSModell.Location = New Point(0, 0)
        Me.Panel_2_SubSModell.Name = "Panel_2_SubSModell"
        Me.Panel_2_SubSModell.Size = New Size(984, 574)
        Me.Panel_2_SubSModell.TabIndex = 2
        '
        'DataGrid_Subschichten
        '
        Me.DataGrid_Subschichten.AllowUserToAddRows = False
        Me.DataGrid_Subschichten.AllowUserToDeleteRows = False
        Me.DataGrid_Subschichten.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Subschichten.Columns.AddRange(New DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DataGrid_Subschichten.Location = New Point(12, 12)
        Me.DataGrid_Subschichten.Name = "DataGrid_Subschichten"
        Me.DataGrid_Subschichten.RowHeadersVisible = False
        Me.DataGrid_Subschichten.Size = New Size(760, 400)
        Me.DataGrid_Subschichten.TabIndex = 0
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Schicht.-Nr."
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewComboBoxColumn1
        '
        Me.DataGridViewComboBoxColumn1.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        Me.DataGridViewComboBoxColumn1.Width = 160
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 90
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Dicke [mm]"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 90
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "S Dicke [mm]"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 100
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Verb.-Faktor"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 100
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Querdehnz."
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 100
        '
        'Button_SubBearbeiten
        '
        Me.Button_SubBearbeiten.Location = New Point(12, 422)
        Me.Button_SubBearbeiten.Name = "Button_SubBearbeiten"
        Me.Button_SubBearbeiten.Size = New Size(260, 30)
        Me.Button_SubBearbeiten.TabIndex = 1
        Me.Button_SubBearbeiten.Text = "Subschichtenmodell bearbeiten"
        Me.Button_SubBearbeiten.UseVisualStyleBackColor = True
        '
        'Panel_3_TempVerlauf
        '
        Me.Panel_3_TempVerlauf.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_3_TempVerlauf.Controls.Add(Me.ANA_DataGrid_TProfil)
        Me.Panel_3_TempVerlauf.Controls.Add(Me.GroupBox_TempProfil)
        Me.Panel_3_TempVerlauf.Dock = DockStyle.Fill
        Me.Panel_3_TempVerlauf.Location = New Point(0, 0)
        Me.Panel_3_TempVerlauf.Name = "Panel_3_TempVerlauf"
        Me.Panel_3_TempVerlauf.Size = New Size(984, 574)
        Me.Panel_3_TempVerlauf.TabIndex = 3
        '
        'GroupBox_TempProfil
        '
        Me.GroupBox_TempProfil.Controls.Add(Me.Label_TProfil)
        Me.GroupBox_TempProfil.Controls.Add(Me.Combo_TProfil)
        Me.GroupBox_TempProfil.Controls.Add(Me.Label_Auswahl_TProfil)
        Me.GroupBox_TempProfil.Controls.Add(Me.Combo_Auswahl_TProfil)
        Me.GroupBox_TempProfil.Controls.Add(Me.Label_TOF)
        Me.GroupBox_TempProfil.Controls.Add(Me.TextBox_TOF)
        Me.GroupBox_TempProfil.Controls.Add(Me.Label1)
        Me.GroupBox_TempProfil.Controls.Add(Me.Button_TProfil_aktualisieren)
        Me.GroupBox_TempProfil.Location = New Point(12, 12)
        Me.GroupBox_TempProfil.Name = "GroupBox_TempProfil"
        Me.GroupBox_TempProfil.Size = New Size(460, 170)
        Me.GroupBox_TempProfil.TabIndex = 0
        Me.GroupBox_TempProfil.TabStop = False
        Me.GroupBox_TempProfil.Text = "Temperaturprofil"
        '
        'Label_TProfil
        '
        Me.Label_TProfil.AutoSize = True
        Me.Label_TProfil.Location = New Point(10, 28)
        Me.Label_TProfil.Name = "Label_TProfil"
        Me.Label_TProfil.Size = New Size(146, 16)
        Me.Label_TProfil.TabIndex = 0
        Me.Label_TProfil.Text = "Temperaturprofil nach:"
        '
        'Combo_TProfil
        '
        Me.Combo_TProfil.DropDownStyle = ComboBoxStyle.DropDownList
        Me.Combo_TProfil.FormattingEnabled = True
        Me.Combo_TProfil.Items.AddRange(New Object() {"RDO Asphalt XX (ncT's)", "RDO Asphalt 09", "T konstant"})
        Me.Combo_TProfil.Location = New Point(220, 25)
        Me.Combo_TProfil.Name = "Combo_TProfil"
        Me.Combo_TProfil.Size = New Size(220, 24)
        Me.Combo_TProfil.TabIndex = 1
        '
        'Label_Auswahl_TProfil
        '
        Me.Label_Auswahl_TProfil.AutoSize = True
        Me.Label_Auswahl_TProfil.Location = New Point(10, 60)
        Me.Label_Auswahl_TProfil.Name = "Label_Auswahl_TProfil"
        Me.Label_Auswahl_TProfil.Size = New Size(118, 16)
        Me.Label_Auswahl_TProfil.TabIndex = 2
        Me.Label_Auswahl_TProfil.Text = "Auswahl T.-Profil:"
        '
        'Combo_Auswahl_TProfil
        '
        Me.Combo_Auswahl_TProfil.DropDownStyle = ComboBoxStyle.DropDownList
        Me.Combo_Auswahl_TProfil.FormattingEnabled = True
        Me.Combo_Auswahl_TProfil.Location = New Point(220, 57)
        Me.Combo_Auswahl_TProfil.Name = "Combo_Auswahl_TProfil"
        Me.Combo_Auswahl_TProfil.Size = New Size(220, 24)
        Me.Combo_Auswahl_TProfil.TabIndex = 3
        '
        'Label_TOF
        '
        Me.Label_TOF.AutoSize = True
        Me.Label_TOF.Location = New Point(10, 92)
        Me.Label_TOF.Name = "Label_TOF"
        Me.Label_TOF.Size = New Size(150, 16)
        Me.Label_TOF.TabIndex = 4
        Me.Label_TOF.Text = "Oberflächentemperatur:"
        '
        'TextBox_TOF
        '
        Me.TextBox_TOF.Location = New Point(220, 89)
        Me.TextBox_TOF.Name = "TextBox_TOF"
        Me.TextBox_TOF.Size = New Size(80, 23)
        Me.TextBox_TOF.TabIndex = 5
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New Point(305, 92)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(34, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "[°C]"
        '
        'Button_TProfil_aktualisieren
        '
        Me.Button_TProfil_aktualisieren.Location = New Point(10, 125)
        Me.Button_TProfil_aktualisieren.Name = "Button_TProfil_aktualisieren"
        Me.Button_TProfil_aktualisieren.Size = New Size(260, 30)
        Me.Button_TProfil_aktualisieren.TabIndex = 7
        Me.Button_TProfil_aktualisieren.Text = "T.-Profil aktualisieren"
        Me.Button_TProfil_aktualisieren.UseVisualStyleBackColor = True
        '
        'ANA_DataGrid_TProfil
        '
        Me.ANA_DataGrid_TProfil.AllowUserToAddRows = False
        Me.ANA_DataGrid_TProfil.AllowUserToDeleteRows = False
        Me.ANA_DataGrid_TProfil.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ANA_DataGrid_TProfil.Columns.AddRange(New DataGridViewColumn() {Me.DataGridViewTextBoxColumn59, Me.DataGridViewTextBoxColumn60, Me.DataGridViewTextBoxColumn61, Me.DataGridViewTextBoxColumn63, Me.DataGridViewTextBoxColumn64})
        Me.ANA_DataGrid_TProfil.Location = New Point(12, 192)
        Me.ANA_DataGrid_TProfil.Name = "ANA_DataGrid_TProfil"
        Me.ANA_DataGrid_TProfil.ReadOnly = True
        Me.ANA_DataGrid_TProfil.RowHeadersVisible = False
        Me.ANA_DataGrid_TProfil.Size = New Size(560, 360)
        Me.ANA_DataGrid_TProfil.TabIndex = 1
        '
        'DataGridViewTextBoxColumn59
        '
        Me.DataGridViewTextBoxColumn59.HeaderText = "S.-Nr."
        Me.DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        Me.DataGridViewTextBoxColumn59.Width = 60
        '
        'DataGridViewTextBoxColumn60
        '
        Me.DataGridViewTextBoxColumn60.HeaderText = "Mat.-Zuord."
        Me.DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        Me.DataGridViewTextBoxColumn60.Width = 160
        '
        'DataGridViewTextBoxColumn61
        '
        Me.DataGridViewTextBoxColumn61.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        Me.DataGridViewTextBoxColumn61.Width = 90
        '
        'DataGridViewTextBoxColumn63
        '
        Me.DataGridViewTextBoxColumn63.HeaderText = "T [°C]"
        Me.DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        Me.DataGridViewTextBoxColumn63.Width = 100
        '
        'DataGridViewTextBoxColumn64
        '
        Me.DataGridViewTextBoxColumn64.HeaderText = "E-Modul [MPa]"
        Me.DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        Me.DataGridViewTextBoxColumn64.Width = 120
        '
        'Panel_4a_OFM_FEM3D
        '
        Me.Panel_4a_OFM_FEM3D.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_4a_OFM_FEM3D.Controls.Add(Me.PicBox_OBF)
        Me.Panel_4a_OFM_FEM3D.Dock = DockStyle.Fill
        Me.Panel_4a_OFM_FEM3D.Location = New Point(0, 0)
        Me.Panel_4a_OFM_FEM3D.Name = "Panel_4a_OFM_FEM3D"
        Me.Panel_4a_OFM_FEM3D.Size = New Size(984, 574)
        Me.Panel_4a_OFM_FEM3D.TabIndex = 4
        '
        'PicBox_OBF
        '
        Me.PicBox_OBF.BackColor = Color.White
        Me.PicBox_OBF.Dock = DockStyle.Fill
        Me.PicBox_OBF.Location = New Point(0, 0)
        Me.PicBox_OBF.Name = "PicBox_OBF"
        Me.PicBox_OBF.Size = New Size(980, 570)
        Me.PicBox_OBF.TabIndex = 0
        Me.PicBox_OBF.TabStop = False
        '
        'Panel_5a_Modell_FEM3D
        '
        Me.Panel_5a_Modell_FEM3D.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_5a_Modell_FEM3D.Controls.Add(Me.PicBox_FEM3D)
        Me.Panel_5a_Modell_FEM3D.Dock = DockStyle.Fill
        Me.Panel_5a_Modell_FEM3D.Location = New Point(0, 0)
        Me.Panel_5a_Modell_FEM3D.Name = "Panel_5a_Modell_FEM3D"
        Me.Panel_5a_Modell_FEM3D.Size = New Size(984, 574)
        Me.Panel_5a_Modell_FEM3D.TabIndex = 5
        '
        'PicBox_FEM3D
        '
        Me.PicBox_FEM3D.BackColor = Color.White
        Me.PicBox_FEM3D.Dock = DockStyle.Fill
        Me.PicBox_FEM3D.Location = New Point(0, 0)
        Me.PicBox_FEM3D.Name = "PicBox_FEM3D"
        Me.PicBox_FEM3D.Size = New Size(980, 570)
        Me.PicBox_FEM3D.TabIndex = 0
        Me.PicBox_FEM3D.TabStop = False
        '
        'Panel_Menue
        '
        Me.Panel_Menue.Controls.Add(Me.PicBox_Help)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Print)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Calc)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Save)
        Me.Panel_Menue.Controls.Add(Me.PicBox_open)
        Me.Panel_Menue.Controls.Add(Me.PicBox_New)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Back)
        Me.Panel_Menue.Dock = DockStyle.Fill
        Me.Panel_Menue.Location = New Point(3, 28)
        Me.Panel_Menue.Name = "Panel_Menue"
        Me.Panel_Menue.Size = New Size(1178, 34)
        Me.Panel_Menue.TabIndex = 2
        '
        'PicBox_Help
        '
        Me.PicBox_Help.Cursor = Cursors.Hand
        Me.PicBox_Help.Image = CType(resources.GetObject("PicBox_Help.Image"), Image)
        Me.PicBox_Help.Location = New Point(415, 6)
        Me.PicBox_Help.Name = "PicBox_Help"
        Me.PicBox_Help.Size = New Size(25, 25)
        Me.PicBox_Help.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Help.TabIndex = 6
        Me.PicBox_Help.TabStop = False
        '
        'PicBox_Print
        '
        Me.PicBox_Print.Cursor = Cursors.Hand
        Me.PicBox_Print.Image = CType(resources.GetObject("PicBox_Print.Image"), Image)
        Me.PicBox_Print.Location = New Point(372, 6)
        Me.PicBox_Print.Name = "PicBox_Print"
        Me.PicBox_Print.Size = New Size(25, 25)
        Me.PicBox_Print.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Print.TabIndex = 5
        Me.PicBox_Print.TabStop = False
        '
        'PicBox_Calc
        '
        Me.PicBox_Calc.Cursor = Cursors.Hand
        Me.PicBox_Calc.Image = CType(resources.GetObject("PicBox_Calc.Image"), Image)
        Me.PicBox_Calc.Location = New Point(329, 6)
        Me.PicBox_Calc.Name = "PicBox_Calc"
        Me.PicBox_Calc.Size = New Size(25, 25)
        Me.PicBox_Calc.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Calc.TabIndex = 4
        Me.PicBox_Calc.TabStop = False
        '
        'PicBox_Save
        '
        Me.PicBox_Save.Cursor = Cursors.Hand
        Me.PicBox_Save.Image = CType(resources.GetObject("PicBox_Save.Image"), Image)
        Me.PicBox_Save.Location = New Point(286, 6)
        Me.PicBox_Save.Name = "PicBox_Save"
        Me.PicBox_Save.Size = New Size(25, 25)
        Me.PicBox_Save.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Save.TabIndex = 3
        Me.PicBox_Save.TabStop = False
        '
        'PicBox_open
        '
        Me.PicBox_open.Cursor = Cursors.Hand
        Me.PicBox_open.Image = CType(resources.GetObject("PicBox_open.Image"), Image)
        Me.PicBox_open.Location = New Point(243, 6)
        Me.PicBox_open.Name = "PicBox_open"
        Me.PicBox_open.Size = New Size(25, 25)
        Me.PicBox_open.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_open.TabIndex = 2
        Me.PicBox_open.TabStop = False
        '
        'PicBox_New
        '
        Me.PicBox_New.Cursor = Cursors.Hand
        Me.PicBox_New.Image = CType(resources.GetObject("PicBox_New.Image"), Image)
        Me.PicBox_New.Location = New Point(200, 6)
        Me.PicBox_New.Name = "PicBox_New"
        Me.PicBox_New.Size = New Size(25, 25)
        Me.PicBox_New.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_New.TabIndex = 1
        Me.PicBox_New.TabStop = False
        '
        'PicBox_Back
        '
        Me.PicBox_Back.Cursor = Cursors.Hand
        Me.PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), Image)
        Me.PicBox_Back.Location = New Point(9, 6)
        Me.PicBox_Back.Name = "PicBox_Back"
        Me.PicBox_Back.Size = New Size(25, 25)
        Me.PicBox_Back.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Back.TabIndex = 0
        Me.PicBox_Back.TabStop = False
        '
        'F_ANA_main_
        '
        Me.AutoScaleDimensions = New SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New Size(1414, 684)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_main_"
        Me.Text = "Strukturanalyse"
        Me.WindowState = FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel_Status.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicBox_Modul, ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel_Statusbox.ResumeLayout(False)
        Me.Panel_Statusbox.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel_Status.ResumeLayout(False)
        Me.Panel_Status.PerformLayout()
        CType(Me.Main_PicBox_BMod, ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel_ANA_Main.ResumeLayout(False)
        Me.Panel_1_KAufbau.ResumeLayout(False)
        Me.GroupBox_KAufbau.ResumeLayout(False)
        Me.GroupBox_KAufbau.PerformLayout()
        CType(Me.DataGrid_KAufbau, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Schichtenverbund, ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_Vorschau.ResumeLayout(False)
        CType(Me.Picbox_Vorschau, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_2_SubSModell.ResumeLayout(False)
        CType(Me.DataGrid_Subschichten, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_3_TempVerlauf.ResumeLayout(False)
        Me.GroupBox_TempProfil.ResumeLayout(False)
        Me.GroupBox_TempProfil.PerformLayout()
        CType(Me.ANA_DataGrid_TProfil, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_4a_OFM_FEM3D.ResumeLayout(False)
        CType(Me.PicBox_OBF, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_5a_Modell_FEM3D.ResumeLayout(False)
        CType(Me.PicBox_FEM3D, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue.ResumeLayout(False)
        CType(Me.PicBox_Help, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Print, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Calc, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Save, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_open, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_New, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Back, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub


    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Status As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PicBox_Modul As PictureBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel_Statusbox As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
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
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel_ANA_Main As Panel
    Friend WithEvents Panel_Leer As Panel
    Friend WithEvents Panel_Menue As Panel
    Friend WithEvents PicBox_Back As PictureBox
    Friend WithEvents PicBox_Help As PictureBox
    Friend WithEvents PicBox_open As PictureBox
    Friend WithEvents PicBox_Print As PictureBox
    Friend WithEvents PicBox_Calc As PictureBox
    Friend WithEvents PicBox_Save As PictureBox
    Friend WithEvents PicBox_New As PictureBox
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungDurchführenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungsparameterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel_1_KAufbau As Panel
    Friend WithEvents GroupBox_Vorschau As GroupBox
    Friend WithEvents Picbox_Vorschau As PictureBox
    Friend WithEvents GroupBox_KAufbau As GroupBox
    Friend WithEvents DataGrid_Schichtenverbund As DataGridView
    Friend WithEvents Column3 As DataGridViewComboBoxColumn
    Friend WithEvents Button_KAufbau_Bearbeiten As Button
    Friend WithEvents Label315 As Label
    Friend WithEvents DataGrid_KAufbau As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents TextBox_Dicke_OBB As TextBox
    Friend WithEvents Label_Dicke_OBB As Label
    Friend WithEvents Main_txt_MDB As TextBox
    Friend WithEvents Main_label_MDB As Label
    Friend WithEvents Panel_2_SubSModell As Panel
    Friend WithEvents DataGrid_Subschichten As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents Button_SubBearbeiten As Button
    Friend WithEvents Panel_3_TempVerlauf As Panel
    Friend WithEvents GroupBox_TempProfil As GroupBox
    Friend WithEvents Label_TOF As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_TOF As TextBox
    Friend WithEvents Combo_Auswahl_TProfil As ComboBox
    Friend WithEvents Label_TProfil As Label
    Friend WithEvents Label_Auswahl_TProfil As Label
    Friend WithEvents Combo_TProfil As ComboBox
    Friend WithEvents ANA_DataGrid_TProfil As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn59 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As DataGridViewTextBoxColumn
    Friend WithEvents Button_TProfil_aktualisieren As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Panel_4a_OFM_FEM3D As Panel
    Friend WithEvents GenerierungModellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BelastungGenerierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModellparameterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BelastungEinfügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PicBox_OBF As PictureBox
    Friend WithEvents OBFModellVernetzenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button5 As Button
    Friend WithEvents Panel_5a_Modell_FEM3D As Panel
    Friend WithEvents PicBox_FEM3D As PictureBox
    Friend WithEvents ModellGenerierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ErgebnisdarstellungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DAusgabeToolStripMenuItem As ToolStripMenuItem

    Private tt As New ToolTip()

End Class
