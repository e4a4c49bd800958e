Partial Class F_RStO_main_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_main_))
        Dim DataGridViewCellStyle21 As DataGridViewCellStyle = New DataGridViewCellStyle()
        Me.TableLayoutPanel1 = New TableLayoutPanel()
        Me.TableLayoutPanel_Status = New TableLayoutPanel()
        Me.Panel1 = New Panel()
        Me.PicBox_Modul = New PictureBox()
        Me.TableLayoutPanel2 = New TableLayoutPanel()
        Me.Panel2 = New Panel()
        Me.Main_txt_ErgBk = New TextBox()
        Me.Main_label_ErgBk = New Label()
        Me.Main_TextBox_RStO_Version = New TextBox()
        Me.Main_Label_RDO_Version = New Label()
        Me.Main_txt_Proj_akt = New TextBox()
        Me.Main_label_Proj_akt = New Label()
        Me.Main_txt_ErgB = New TextBox()
        Me.Main_label_ErgB = New Label()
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
        Me.AusgabeToolStripMenuItem = New ToolStripMenuItem()
        Me.BerichtDruckenToolStripMenuItem = New ToolStripMenuItem()
        Me.VariantenvergleichToolStripMenuItem = New ToolStripMenuItem()
        Me.TableLayoutPanel4 = New TableLayoutPanel()
        Me.Panel3 = New Panel()
        Me.Button3 = New Button()
        Me.Button2 = New Button()
        Me.Button1 = New Button()
        Me.Panel_RStO_Main = New Panel()
        Me.Panel_1a_BZahl_Methode1 = New Panel()
        Me.TableLayoutPanel5 = New TableLayoutPanel()
        Me.Panel5 = New Panel()
        Me.GroupBox_VBel = New GroupBox()
        Me.Num_ND = New NumericUpDown()
        Me.PicBox_Calc_BZahl_M1 = New PictureBox()
        Me.PicBox_Auswahl_loeschen = New PictureBox()
        Me.PicBox_unten_ausfuellen = New PictureBox()
        Me.PicBox_DTV = New PictureBox()
        Me.Button_qbm = New Button()
        Me.Label308 = New Label()
        Me.TextBox_qbm = New TextBox()
        Me.Label309 = New Label()
        Me.Label10 = New Label()
        Me.ComboBox_Faktoren = New ComboBox()
        Me.Label1 = New Label()
        Me.Label_ND_Jahre = New Label()
        Me.Label_JdVerkF = New Label()
        Me.Label317 = New Label()
        Me.TextBox_JdVerkF = New TextBox()
        Me.Button_DTV = New Button()
        Me.Button_fz = New Button()
        Me.Button_f3 = New Button()
        Me.Button_f2 = New Button()
        Me.Button_f1 = New Button()
        Me.Button_fa = New Button()
        Me.Label206 = New Label()
        Me.TextBox_fz = New TextBox()
        Me.Label207 = New Label()
        Me.Label208 = New Label()
        Me.TextBox_f3 = New TextBox()
        Me.Label209 = New Label()
        Me.Label210 = New Label()
        Me.TextBox_f2 = New TextBox()
        Me.Label211 = New Label()
        Me.Label212 = New Label()
        Me.TextBox_f1 = New TextBox()
        Me.Label213 = New Label()
        Me.Label214 = New Label()
        Me.TextBox_fA = New TextBox()
        Me.Label215 = New Label()
        Me.Label216 = New Label()
        Me.TextBox_DTVSV = New TextBox()
        Me.Label217 = New Label()
        Me.Panel6 = New Panel()
        Me.TableLayoutPanel6 = New TableLayoutPanel()
        Me.Panel4 = New Panel()
        Me.DataGrid_B = New DataGridView()
        Me.Column1 = New DataGridViewTextBoxColumn()
        Me.Column3 = New DataGridViewTextBoxColumn()
        Me.Column2 = New DataGridViewTextBoxColumn()
        Me.Column4 = New DataGridViewTextBoxColumn()
        Me.Column11 = New DataGridViewTextBoxColumn()
        Me.Column8 = New DataGridViewTextBoxColumn()
        Me.Column5 = New DataGridViewTextBoxColumn()
        Me.Column6 = New DataGridViewTextBoxColumn()
        Me.Column7 = New DataGridViewTextBoxColumn()
        Me.Column10 = New DataGridViewTextBoxColumn()
        Me.Column9 = New DataGridViewTextBoxColumn()
        Me.Panel_2_RStO_MinDicke = New Panel()
        Me.RStO_GroupBox_MDicke = New GroupBox()
        Me.RStO_Button_MDuebernehmen = New Button()
        Me.Label295 = New Label()
        Me.RStO_txt_MinDicke_FSO = New TextBox()
        Me.RStO_Label_MinDicke = New Label()
        Me.RStO_GroupBox_MMDicken = New GroupBox()
        Me.RStO_Combo_Grad = New ComboBox()
        Me.RStO_Combo_Wasser = New ComboBox()
        Me.RStO_Combo_KlimaU = New ComboBox()
        Me.RStO_Combo_FZone = New ComboBox()
        Me.RStO_Combo_Rand = New ComboBox()
        Me.RStO_Label_Zeile = New Label()
        Me.Label6 = New Label()
        Me.RStO_txt_KlimaU_Wert = New TextBox()
        Me.Label293 = New Label()
        Me.RStO_txt_Rand_Wert = New TextBox()
        Me.Label292 = New Label()
        Me.RStO_txt_Wasser_Wert = New TextBox()
        Me.Label291 = New Label()
        Me.RStO_txt_Grad_Wert = New TextBox()
        Me.Label290 = New Label()
        Me.RStO_txt_FZone_Wert = New TextBox()
        Me.RStO_Label_MMDicke = New Label()
        Me.RStO_Label_KlimaU = New Label()
        Me.RStO_Label_Rand = New Label()
        Me.RStO_Label_Wasser = New Label()
        Me.RStO_Label_Grad = New Label()
        Me.RStO_Label_FZone = New Label()
        Me.RStO_GroupBox_ADicke = New GroupBox()
        Me.Label7 = New Label()
        Me.RStO_Combo_FEK = New ComboBox()
        Me.RStO_Label_ADicke = New Label()
        Me.RStO_txt_ADicke = New TextBox()
        Me.RStO_Label_FEK = New Label()
        Me.RStO_Combo_BKL = New ComboBox()
        Me.RStO_Label_BKL = New Label()
        Me.RStO_Label_Mindestdicke = New Label()
        Me.Panel_3_Konstruktionsaufbau = New Panel()
        Me.RStO_GroupBox_Vorschau = New GroupBox()
        Me.RStO_PicBox_Vorschau = New PictureBox()
        Me.RStO_GroupBox_KAufbau = New GroupBox()
        Me.RSTO_Label_MinDicke_Kriterium = New Label()
        Me.Label117 = New Label()
        Me.RStO_Label_MDicke_KAufbau = New Label()
        Me.RSTO_txt_Dicke_Oberbau = New TextBox()
        Me.RSTO_Combo_Auswahl_wKS = New ComboBox()
        Me.RStO_Label_wKS = New Label()
        Me.RStO_Label_BKL_KAufbau = New Label()
        Me.RSTO_Combo_Auswahl_BK = New ComboBox()
        Me.RSTO_Combo_Auswahl_BW = New ComboBox()
        Me.RStO_Label_Bauweise = New Label()
        Me.Panel_1b_BZahl_Methode2 = New Panel()
        Me.TableLayoutPanel_RStO_2a = New TableLayoutPanel()
        Me.Panel_RStO_2a1 = New Panel()
        Me.RSTO_Panel_EDTA = New Panel()
        Me.RStO_Panel_EDTA_Manuell = New Panel()
        Me.RStO_Label_Anz_LK = New Label()
        Me.RStO_Num_LK = New NumericUpDown()
        Me.RStO_Panel_EDTA_ALK = New Panel()
        Me.RStO_Button_EDTA_fA = New Button()
        Me.Label11 = New Label()
        Me.Label12 = New Label()
        Me.RStO_ComboBox_EDTA_ALK = New ComboBox()
        Me.RStO_txt_fA_DTA = New TextBox()
        Me.Label16 = New Label()
        Me.RStO_Button_EDTA_DTV = New Button()
        Me.Label13 = New Label()
        Me.RStO_txt_DTVSV_DTA = New TextBox()
        Me.Label14 = New Label()
        Me.RStO_Button_DTA_ALK = New Button()
        Me.RStO_Button_DTA_manuell = New Button()
        Me.RStO_Label_Meth22 = New Label()
        Me.Panel_RStO_2a2 = New Panel()
        Me.RStO_DataGrid_EDTA = New DataGridView()
        Me.DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        Me.Panel_RStO_2a3 = New Panel()
        Me.RStO_Label_JdVF_M22 = New Label()
        Me.RStO_Button_ber_M22 = New Button()
        Me.RStO_txt_JdVF_M22 = New TextBox()
        Me.RStO_Label_ND_M22 = New Label()
        Me.RStO_TextBox_ND_M22 = New TextBox()
        Me.RStO_Label_zuBKL_M22 = New Label()
        Me.RStO_TextBox_BK_M22 = New TextBox()
        Me.RStO_Label_BZahl_M22 = New Label()
        Me.RStO_TextBox_BZahl_M22 = New TextBox()
        Me.RStO_Button_fz_M22 = New Button()
        Me.RStO_Button_f3_M22 = New Button()
        Me.RStO_Button_f2_M22 = New Button()
        Me.RStO_Button_f1_M22 = New Button()
        Me.Label15 = New Label()
        Me.RStO_TextBox_fz_M22 = New TextBox()
        Me.Label17 = New Label()
        Me.Label18 = New Label()
        Me.RStO_TextBox_f3_M22 = New TextBox()
        Me.Label19 = New Label()
        Me.Label20 = New Label()
        Me.RStO_TextBox_f2_M22 = New TextBox()
        Me.Label21 = New Label()
        Me.Label22 = New Label()
        Me.RStO_TextBox_f1_M22 = New TextBox()
        Me.Label23 = New Label()
        Me.Panel_0_Startansicht = New Panel()
        Me.Label_Start_0 = New Label()
        Me.Label_Start_3 = New Label()
        Me.Label_Start_2 = New Label()
        Me.Label_Start_1 = New Label()
        Me.Panel_Menue = New Panel()
        Me.PicBox_Help = New PictureBox()
        Me.PicBox_open = New PictureBox()
        Me.PicBox_Print = New PictureBox()
        Me.PicBox_Save = New PictureBox()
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
        Me.Panel_RStO_Main.SuspendLayout()
        Me.Panel_1a_BZahl_Methode1.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.GroupBox_VBel.SuspendLayout()
        CType(Me.Num_ND, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Calc_BZahl_M1, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Auswahl_loeschen, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_unten_ausfuellen, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_DTV, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel6.SuspendLayout()
        Me.TableLayoutPanel6.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.DataGrid_B, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_2_RStO_MinDicke.SuspendLayout()
        Me.RStO_GroupBox_MDicke.SuspendLayout()
        Me.RStO_GroupBox_MMDicken.SuspendLayout()
        Me.RStO_GroupBox_ADicke.SuspendLayout()
        Me.Panel_3_Konstruktionsaufbau.SuspendLayout()
        Me.RStO_GroupBox_Vorschau.SuspendLayout()
        CType(Me.RStO_PicBox_Vorschau, ComponentModel.ISupportInitialize).BeginInit()
        Me.RStO_GroupBox_KAufbau.SuspendLayout()
        Me.Panel_1b_BZahl_Methode2.SuspendLayout()
        Me.TableLayoutPanel_RStO_2a.SuspendLayout()
        Me.Panel_RStO_2a1.SuspendLayout()
        Me.RSTO_Panel_EDTA.SuspendLayout()
        Me.RStO_Panel_EDTA_Manuell.SuspendLayout()
        CType(Me.RStO_Num_LK, ComponentModel.ISupportInitialize).BeginInit()
        Me.RStO_Panel_EDTA_ALK.SuspendLayout()
        Me.Panel_RStO_2a2.SuspendLayout()
        CType(Me.RStO_DataGrid_EDTA, ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_RStO_2a3.SuspendLayout()
        Me.Panel_0_Startansicht.SuspendLayout()
        Me.Panel_Menue.SuspendLayout()
        CType(Me.PicBox_Help, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_open, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Print, ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Save, ComponentModel.ISupportInitialize).BeginInit()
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
        Me.PicBox_Modul.Image = CType(resources.GetObject("PicBox_Modul.Image"), Image)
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
        Me.Panel2.Controls.Add(Me.Main_txt_ErgBk)
        Me.Panel2.Controls.Add(Me.Main_label_ErgBk)
        Me.Panel2.Controls.Add(Me.Main_TextBox_RStO_Version)
        Me.Panel2.Controls.Add(Me.Main_Label_RDO_Version)
        Me.Panel2.Controls.Add(Me.Main_txt_Proj_akt)
        Me.Panel2.Controls.Add(Me.Main_label_Proj_akt)
        Me.Panel2.Controls.Add(Me.Main_txt_ErgB)
        Me.Panel2.Controls.Add(Me.Main_label_ErgB)
        Me.Panel2.Dock = DockStyle.Fill
        Me.Panel2.Location = New Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New Size(224, 244)
        Me.Panel2.TabIndex = 1
        '
        'Main_txt_ErgBk
        '
        Me.Main_txt_ErgBk.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_txt_ErgBk.Location = New Point(3, 178)
        Me.Main_txt_ErgBk.Name = "Main_txt_ErgBk"
        Me.Main_txt_ErgBk.ReadOnly = True
        Me.Main_txt_ErgBk.Size = New Size(220, 23)
        Me.Main_txt_ErgBk.TabIndex = 20
        Me.Main_txt_ErgBk.Text = "- "
        '
        'Main_label_ErgBk
        '
        Me.Main_label_ErgBk.AutoSize = True
        Me.Main_label_ErgBk.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_label_ErgBk.Location = New Point(5, 160)
        Me.Main_label_ErgBk.Margin = New Padding(3)
        Me.Main_label_ErgBk.Name = "Main_label_ErgBk"
        Me.Main_label_ErgBk.Size = New Size(113, 16)
        Me.Main_label_ErgBk.TabIndex = 19
        Me.Main_label_ErgBk.Text = "Belastungsklasse :"
        '
        'Main_TextBox_RStO_Version
        '
        Me.Main_TextBox_RStO_Version.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_TextBox_RStO_Version.Location = New Point(3, 76)
        Me.Main_TextBox_RStO_Version.Name = "Main_TextBox_RStO_Version"
        Me.Main_TextBox_RStO_Version.ReadOnly = True
        Me.Main_TextBox_RStO_Version.Size = New Size(220, 23)
        Me.Main_TextBox_RStO_Version.TabIndex = 18
        Me.Main_TextBox_RStO_Version.Text = "-undefiniert-"
        '
        'Main_Label_RDO_Version
        '
        Me.Main_Label_RDO_Version.AutoSize = True
        Me.Main_Label_RDO_Version.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_Label_RDO_Version.Location = New Point(3, 59)
        Me.Main_Label_RDO_Version.Margin = New Padding(3)
        Me.Main_Label_RDO_Version.Name = "Main_Label_RDO_Version"
        Me.Main_Label_RDO_Version.Size = New Size(95, 16)
        Me.Main_Label_RDO_Version.TabIndex = 17
        Me.Main_Label_RDO_Version.Text = "RStO Ausgabe:"
        '
        'Main_txt_Proj_akt
        '
        Me.Main_txt_Proj_akt.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_txt_Proj_akt.Location = New Point(3, 25)
        Me.Main_txt_Proj_akt.Name = "Main_txt_Proj_akt"
        Me.Main_txt_Proj_akt.ReadOnly = True
        Me.Main_txt_Proj_akt.Size = New Size(220, 23)
        Me.Main_txt_Proj_akt.TabIndex = 16
        Me.Main_txt_Proj_akt.Text = "-keine RDO Datei geladen-"
        '
        'Main_label_Proj_akt
        '
        Me.Main_label_Proj_akt.AutoSize = True
        Me.Main_label_Proj_akt.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_label_Proj_akt.Location = New Point(4, 9)
        Me.Main_label_Proj_akt.Margin = New Padding(3)
        Me.Main_label_Proj_akt.Name = "Main_label_Proj_akt"
        Me.Main_label_Proj_akt.Size = New Size(114, 16)
        Me.Main_label_Proj_akt.TabIndex = 15
        Me.Main_label_Proj_akt.Text = "RStO Projektdatei:"
        '
        'Main_txt_ErgB
        '
        Me.Main_txt_ErgB.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_txt_ErgB.Location = New Point(3, 127)
        Me.Main_txt_ErgB.Name = "Main_txt_ErgB"
        Me.Main_txt_ErgB.ReadOnly = True
        Me.Main_txt_ErgB.Size = New Size(220, 23)
        Me.Main_txt_ErgB.TabIndex = 14
        Me.Main_txt_ErgB.Text = "- Mio"
        '
        'Main_label_ErgB
        '
        Me.Main_label_ErgB.AutoSize = True
        Me.Main_label_ErgB.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Main_label_ErgB.Location = New Point(4, 110)
        Me.Main_label_ErgB.Margin = New Padding(3)
        Me.Main_label_ErgB.Name = "Main_label_ErgB"
        Me.Main_label_ErgB.Size = New Size(111, 16)
        Me.Main_label_ErgB.TabIndex = 13
        Me.Main_label_ErgB.Text = "Beanspruchung B:"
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
        Me.Label3.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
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
        Me.Label109.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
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
        Me.Main_PicBox_BMod.Image = CType(resources.GetObject("Main_PicBox_BMod.Image"), Image)
        Me.Main_PicBox_BMod.Location = New Point(96, 4)
        Me.Main_PicBox_BMod.Margin = New Padding(0)
        Me.Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Me.Main_PicBox_BMod.Size = New Size(16, 16)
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
        Me.MenuStrip1.Items.AddRange(New ToolStripItem() {Me.DateiToolStripMenuItem, Me.AusgabeToolStripMenuItem})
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
        Me.NeuToolStripMenuItem.Image = CType(resources.GetObject("NeuToolStripMenuItem.Image"), Image)
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New Size(157, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Image = CType(resources.GetObject("ÖffnenToolStripMenuItem.Image"), Image)
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New Size(157, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Image = CType(resources.GetObject("SpeichernToolStripMenuItem.Image"), Image)
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New Size(157, 22)
        Me.SpeichernToolStripMenuItem.Text = "Speichern"
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Image = CType(resources.GetObject("SpeichernUnterToolStripMenuItem.Image"), Image)
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.Size = New Size(157, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
        '
        'AusgabeToolStripMenuItem
        '
        Me.AusgabeToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {Me.BerichtDruckenToolStripMenuItem, Me.VariantenvergleichToolStripMenuItem})
        Me.AusgabeToolStripMenuItem.Name = "AusgabeToolStripMenuItem"
        Me.AusgabeToolStripMenuItem.Size = New Size(65, 20)
        Me.AusgabeToolStripMenuItem.Text = "Ausgabe"
        '
        'BerichtDruckenToolStripMenuItem
        '
        Me.BerichtDruckenToolStripMenuItem.Image = CType(resources.GetObject("BerichtDruckenToolStripMenuItem.Image"), Image)
        Me.BerichtDruckenToolStripMenuItem.Name = "BerichtDruckenToolStripMenuItem"
        Me.BerichtDruckenToolStripMenuItem.Size = New Size(172, 22)
        Me.BerichtDruckenToolStripMenuItem.Text = "Bericht drucken"
        '
        'VariantenvergleichToolStripMenuItem
        '
        Me.VariantenvergleichToolStripMenuItem.Image = CType(resources.GetObject("VariantenvergleichToolStripMenuItem.Image"), Image)
        Me.VariantenvergleichToolStripMenuItem.Name = "VariantenvergleichToolStripMenuItem"
        Me.VariantenvergleichToolStripMenuItem.Size = New Size(172, 22)
        Me.VariantenvergleichToolStripMenuItem.Text = "Variantenvergleich"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_RStO_Main, 1, 0)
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
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = DockStyle.Fill
        Me.Panel3.Location = New Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New Size(194, 568)
        Me.Panel3.TabIndex = 0
        '
        'Button3
        '
        Me.Button3.BackColor = Color.Gainsboro
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), Image)
        Me.Button3.ImageAlign = ContentAlignment.MiddleRight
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
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), Image)
        Me.Button2.ImageAlign = ContentAlignment.MiddleRight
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
        Me.Button1.BackColor = Color.LightGreen
        Me.Button1.ForeColor = SystemColors.ControlText
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), Image)
        Me.Button1.ImageAlign = ContentAlignment.MiddleRight
        Me.Button1.Location = New Point(9, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New Size(182, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.TextAlign = ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel_RStO_Main
        '
        Me.Panel_RStO_Main.Controls.Add(Me.Panel_2_RStO_MinDicke)
        Me.Panel_RStO_Main.Controls.Add(Me.Panel_1a_BZahl_Methode1)
        Me.Panel_RStO_Main.Controls.Add(Me.Panel_3_Konstruktionsaufbau)
        Me.Panel_RStO_Main.Controls.Add(Me.Panel_1b_BZahl_Methode2)
        Me.Panel_RStO_Main.Controls.Add(Me.Panel_0_Startansicht)
        Me.Panel_RStO_Main.Dock = DockStyle.Fill
        Me.Panel_RStO_Main.Location = New Point(200, 0)
        Me.Panel_RStO_Main.Margin = New Padding(0)
        Me.Panel_RStO_Main.Name = "Panel_RStO_Main"
        Me.Panel_RStO_Main.Size = New Size(984, 574)
        Me.Panel_RStO_Main.TabIndex = 1
        '
        'Panel_1a_BZahl_Methode1
        '
        Me.Panel_1a_BZahl_Methode1.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_1a_BZahl_Methode1.Controls.Add(Me.TableLayoutPanel5)
        Me.Panel_1a_BZahl_Methode1.Dock = DockStyle.Fill
        Me.Panel_1a_BZahl_Methode1.Location = New Point(0, 0)
        Me.Panel_1a_BZahl_Methode1.Name = "Panel_1a_BZahl_Methode1"
        Me.Panel_1a_BZahl_Methode1.Size = New Size(984, 574)
        Me.Panel_1a_BZahl_Methode1.TabIndex = 125
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Panel6, 0, 1)
        Me.TableLayoutPanel5.Dock = DockStyle.Fill
        Me.TableLayoutPanel5.Location = New Point(0, 0)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Absolute, 180.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New Size(980, 570)
        Me.TableLayoutPanel5.TabIndex = 0
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.GroupBox_VBel)
        Me.Panel5.Dock = DockStyle.Fill
        Me.Panel5.Location = New Point(3, 3)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New Size(974, 174)
        Me.Panel5.TabIndex = 0
        '
        'GroupBox_VBel
        '
        Me.GroupBox_VBel.BackColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_VBel.Controls.Add(Me.Num_ND)
        Me.GroupBox_VBel.Controls.Add(Me.PicBox_Calc_BZahl_M1)
        Me.GroupBox_VBel.Controls.Add(Me.PicBox_Auswahl_loeschen)
        Me.GroupBox_VBel.Controls.Add(Me.PicBox_unten_ausfuellen)
        Me.GroupBox_VBel.Controls.Add(Me.PicBox_DTV)
        Me.GroupBox_VBel.Controls.Add(Me.Button_qbm)
        Me.GroupBox_VBel.Controls.Add(Me.Label308)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_qbm)
        Me.GroupBox_VBel.Controls.Add(Me.Label309)
        Me.GroupBox_VBel.Controls.Add(Me.Label10)
        Me.GroupBox_VBel.Controls.Add(Me.ComboBox_Faktoren)
        Me.GroupBox_VBel.Controls.Add(Me.Label1)
        Me.GroupBox_VBel.Controls.Add(Me.Label_ND_Jahre)
        Me.GroupBox_VBel.Controls.Add(Me.Label_JdVerkF)
        Me.GroupBox_VBel.Controls.Add(Me.Label317)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_JdVerkF)
        Me.GroupBox_VBel.Controls.Add(Me.Button_DTV)
        Me.GroupBox_VBel.Controls.Add(Me.Button_fz)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f3)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f2)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f1)
        Me.GroupBox_VBel.Controls.Add(Me.Button_fa)
        Me.GroupBox_VBel.Controls.Add(Me.Label206)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_fz)
        Me.GroupBox_VBel.Controls.Add(Me.Label207)
        Me.GroupBox_VBel.Controls.Add(Me.Label208)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f3)
        Me.GroupBox_VBel.Controls.Add(Me.Label209)
        Me.GroupBox_VBel.Controls.Add(Me.Label210)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f2)
        Me.GroupBox_VBel.Controls.Add(Me.Label211)
        Me.GroupBox_VBel.Controls.Add(Me.Label212)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f1)
        Me.GroupBox_VBel.Controls.Add(Me.Label213)
        Me.GroupBox_VBel.Controls.Add(Me.Label214)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_fA)
        Me.GroupBox_VBel.Controls.Add(Me.Label215)
        Me.GroupBox_VBel.Controls.Add(Me.Label216)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_DTVSV)
        Me.GroupBox_VBel.Controls.Add(Me.Label217)
        Me.GroupBox_VBel.FlatStyle = FlatStyle.Flat
        Me.GroupBox_VBel.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.GroupBox_VBel.Location = New Point(9, 13)
        Me.GroupBox_VBel.Name = "GroupBox_VBel"
        Me.GroupBox_VBel.Size = New Size(937, 153)
        Me.GroupBox_VBel.TabIndex = 14
        Me.GroupBox_VBel.TabStop = False
        Me.GroupBox_VBel.Text = "Verkehrsbelastung"
        '
        'Num_ND
        '
        Me.Num_ND.Location = New Point(181, 25)
        Me.Num_ND.Name = "Num_ND"
        Me.Num_ND.Size = New Size(72, 23)
        Me.Num_ND.TabIndex = 89
        '
        'PicBox_Calc_BZahl_M1
        '
        Me.PicBox_Calc_BZahl_M1.Cursor = Cursors.Hand
        Me.PicBox_Calc_BZahl_M1.Image = CType(resources.GetObject("PicBox_Calc_BZahl_M1.Image"), Image)
        Me.PicBox_Calc_BZahl_M1.Location = New Point(17, 122)
        Me.PicBox_Calc_BZahl_M1.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_Calc_BZahl_M1.Name = "PicBox_Calc_BZahl_M1"
        Me.PicBox_Calc_BZahl_M1.Size = New Size(25, 25)
        Me.PicBox_Calc_BZahl_M1.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Calc_BZahl_M1.TabIndex = 88
        Me.PicBox_Calc_BZahl_M1.TabStop = False
        '
        'PicBox_Auswahl_loeschen
        '
        Me.PicBox_Auswahl_loeschen.Cursor = Cursors.Hand
        Me.PicBox_Auswahl_loeschen.Image = CType(resources.GetObject("PicBox_Auswahl_loeschen.Image"), Image)
        Me.PicBox_Auswahl_loeschen.Location = New Point(146, 122)
        Me.PicBox_Auswahl_loeschen.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_Auswahl_loeschen.Name = "PicBox_Auswahl_loeschen"
        Me.PicBox_Auswahl_loeschen.Size = New Size(25, 25)
        Me.PicBox_Auswahl_loeschen.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Auswahl_loeschen.TabIndex = 87
        Me.PicBox_Auswahl_loeschen.TabStop = False
        '
        'PicBox_unten_ausfuellen
        '
        Me.PicBox_unten_ausfuellen.Cursor = Cursors.Hand
        Me.PicBox_unten_ausfuellen.Image = CType(resources.GetObject("PicBox_unten_ausfuellen.Image"), Image)
        Me.PicBox_unten_ausfuellen.Location = New Point(103, 122)
        Me.PicBox_unten_ausfuellen.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_unten_ausfuellen.Name = "PicBox_unten_ausfuellen"
        Me.PicBox_unten_ausfuellen.Size = New Size(25, 25)
        Me.PicBox_unten_ausfuellen.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_unten_ausfuellen.TabIndex = 86
        Me.PicBox_unten_ausfuellen.TabStop = False
        '
        'PicBox_DTV
        '
        Me.PicBox_DTV.Cursor = Cursors.Hand
        Me.PicBox_DTV.Image = CType(resources.GetObject("PicBox_DTV.Image"), Image)
        Me.PicBox_DTV.Location = New Point(60, 122)
        Me.PicBox_DTV.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_DTV.Name = "PicBox_DTV"
        Me.PicBox_DTV.Size = New Size(25, 25)
        Me.PicBox_DTV.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_DTV.TabIndex = 85
        Me.PicBox_DTV.TabStop = False
        '
        'Button_qbm
        '
        Me.Button_qbm.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Button_qbm.Location = New Point(588, 112)
        Me.Button_qbm.Name = "Button_qbm"
        Me.Button_qbm.Size = New Size(34, 23)
        Me.Button_qbm.TabIndex = 84
        Me.Button_qbm.Text = "..."
        Me.Button_qbm.UseVisualStyleBackColor = True
        '
        'Label308
        '
        Me.Label308.AutoSize = True
        Me.Label308.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label308.Location = New Point(413, 123)
        Me.Label308.Name = "Label308"
        Me.Label308.Size = New Size(17, 10)
        Me.Label308.TabIndex = 83
        Me.Label308.Text = "Bm"
        '
        'TextBox_qbm
        '
        Me.TextBox_qbm.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_qbm.Location = New Point(454, 112)
        Me.TextBox_qbm.Name = "TextBox_qbm"
        Me.TextBox_qbm.Size = New Size(124, 23)
        Me.TextBox_qbm.TabIndex = 82
        '
        'Label309
        '
        Me.Label309.AutoSize = True
        Me.Label309.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label309.Location = New Point(403, 115)
        Me.Label309.Name = "Label309"
        Me.Label309.Size = New Size(36, 16)
        Me.Label309.TabIndex = 81
        Me.Label309.Text = "q    :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label10.Location = New Point(371, 31)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New Size(67, 16)
        Me.Label10.TabIndex = 80
        Me.Label10.Text = "Faktoren :"
        '
        'ComboBox_Faktoren
        '
        Me.ComboBox_Faktoren.FormattingEnabled = True
        Me.ComboBox_Faktoren.Items.AddRange(New Object() {"konstant", "variabel"})
        Me.ComboBox_Faktoren.Location = New Point(454, 26)
        Me.ComboBox_Faktoren.Name = "ComboBox_Faktoren"
        Me.ComboBox_Faktoren.Size = New Size(124, 24)
        Me.ComboBox_Faktoren.TabIndex = 79
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label1.ForeColor = Color.Gray
        Me.Label1.Location = New Point(259, 57)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New Size(63, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "(optional)"
        '
        'Label_ND_Jahre
        '
        Me.Label_ND_Jahre.AutoSize = True
        Me.Label_ND_Jahre.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label_ND_Jahre.Location = New Point(259, 28)
        Me.Label_ND_Jahre.Name = "Label_ND_Jahre"
        Me.Label_ND_Jahre.Size = New Size(49, 16)
        Me.Label_ND_Jahre.TabIndex = 7
        Me.Label_ND_Jahre.Text = "[Jahre]"
        '
        'Label_JdVerkF
        '
        Me.Label_JdVerkF.AutoSize = True
        Me.Label_JdVerkF.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label_JdVerkF.Location = New Point(9, 57)
        Me.Label_JdVerkF.Name = "Label_JdVerkF"
        Me.Label_JdVerkF.Size = New Size(166, 16)
        Me.Label_JdVerkF.TabIndex = 78
        Me.Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe :"
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label317.Location = New Point(9, 28)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New Size(114, 16)
        Me.Label317.TabIndex = 5
        Me.Label317.Text = "Nutzungsdauer N :"
        '
        'TextBox_JdVerkF
        '
        Me.TextBox_JdVerkF.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_JdVerkF.Location = New Point(181, 54)
        Me.TextBox_JdVerkF.Name = "TextBox_JdVerkF"
        Me.TextBox_JdVerkF.Size = New Size(72, 23)
        Me.TextBox_JdVerkF.TabIndex = 77
        '
        'Button_DTV
        '
        Me.Button_DTV.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Button_DTV.Location = New Point(587, 56)
        Me.Button_DTV.Name = "Button_DTV"
        Me.Button_DTV.Size = New Size(34, 23)
        Me.Button_DTV.TabIndex = 25
        Me.Button_DTV.Text = "..."
        Me.Button_DTV.UseVisualStyleBackColor = True
        '
        'Button_fz
        '
        Me.Button_fz.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Button_fz.Location = New Point(835, 112)
        Me.Button_fz.Name = "Button_fz"
        Me.Button_fz.Size = New Size(34, 23)
        Me.Button_fz.TabIndex = 24
        Me.Button_fz.Text = "..."
        Me.Button_fz.UseVisualStyleBackColor = True
        '
        'Button_f3
        '
        Me.Button_f3.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Button_f3.Location = New Point(835, 83)
        Me.Button_f3.Name = "Button_f3"
        Me.Button_f3.Size = New Size(34, 23)
        Me.Button_f3.TabIndex = 23
        Me.Button_f3.Text = "..."
        Me.Button_f3.UseVisualStyleBackColor = True
        '
        'Button_f2
        '
        Me.Button_f2.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Button_f2.Location = New Point(835, 54)
        Me.Button_f2.Name = "Button_f2"
        Me.Button_f2.Size = New Size(34, 23)
        Me.Button_f2.TabIndex = 22
        Me.Button_f2.Text = "..."
        Me.Button_f2.UseVisualStyleBackColor = True
        '
        'Button_f1
        '
        Me.Button_f1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Button_f1.Location = New Point(835, 26)
        Me.Button_f1.Name = "Button_f1"
        Me.Button_f1.Size = New Size(34, 23)
        Me.Button_f1.TabIndex = 21
        Me.Button_f1.Text = "..."
        Me.Button_f1.UseVisualStyleBackColor = True
        '
        'Button_fa
        '
        Me.Button_fa.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Button_fa.Location = New Point(587, 83)
        Me.Button_fa.Name = "Button_fa"
        Me.Button_fa.Size = New Size(34, 23)
        Me.Button_fa.TabIndex = 20
        Me.Button_fa.Text = "..."
        Me.Button_fa.UseVisualStyleBackColor = True
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label206.Location = New Point(656, 124)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New Size(9, 10)
        Me.Label206.TabIndex = 19
        Me.Label206.Text = "Z"
        '
        'TextBox_fz
        '
        Me.TextBox_fz.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_fz.Location = New Point(702, 112)
        Me.TextBox_fz.Name = "TextBox_fz"
        Me.TextBox_fz.Size = New Size(124, 23)
        Me.TextBox_fz.TabIndex = 18
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label207.Location = New Point(646, 115)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New Size(36, 16)
        Me.Label207.TabIndex = 17
        Me.Label207.Text = "p    :"
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label208.Location = New Point(654, 94)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New Size(9, 10)
        Me.Label208.TabIndex = 16
        Me.Label208.Text = "3"
        '
        'TextBox_f3
        '
        Me.TextBox_f3.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_f3.Location = New Point(702, 83)
        Me.TextBox_f3.Name = "TextBox_f3"
        Me.TextBox_f3.Size = New Size(124, 23)
        Me.TextBox_f3.TabIndex = 15
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label209.Location = New Point(646, 86)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New Size(33, 16)
        Me.Label209.TabIndex = 14
        Me.Label209.Text = "f    :"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label210.Location = New Point(654, 65)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New Size(9, 10)
        Me.Label210.TabIndex = 13
        Me.Label210.Text = "2"
        '
        'TextBox_f2
        '
        Me.TextBox_f2.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_f2.Location = New Point(702, 54)
        Me.TextBox_f2.Name = "TextBox_f2"
        Me.TextBox_f2.Size = New Size(124, 23)
        Me.TextBox_f2.TabIndex = 12
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label211.Location = New Point(646, 57)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New Size(33, 16)
        Me.Label211.TabIndex = 11
        Me.Label211.Text = "f    :"
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label212.Location = New Point(654, 36)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New Size(9, 10)
        Me.Label212.TabIndex = 10
        Me.Label212.Text = "1"
        '
        'TextBox_f1
        '
        Me.TextBox_f1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_f1.Location = New Point(702, 25)
        Me.TextBox_f1.Name = "TextBox_f1"
        Me.TextBox_f1.Size = New Size(124, 23)
        Me.TextBox_f1.TabIndex = 9
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label213.Location = New Point(646, 28)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New Size(33, 16)
        Me.Label213.TabIndex = 8
        Me.Label213.Text = "f    :"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label214.Location = New Point(413, 94)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New Size(10, 10)
        Me.Label214.TabIndex = 7
        Me.Label214.Text = "A"
        '
        'TextBox_fA
        '
        Me.TextBox_fA.BackColor = SystemColors.Window
        Me.TextBox_fA.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_fA.Location = New Point(454, 83)
        Me.TextBox_fA.Name = "TextBox_fA"
        Me.TextBox_fA.Size = New Size(124, 23)
        Me.TextBox_fA.TabIndex = 6
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label215.Location = New Point(405, 86)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New Size(33, 16)
        Me.Label215.TabIndex = 5
        Me.Label215.Text = "f    :"
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label216.Location = New Point(408, 58)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New Size(20, 10)
        Me.Label216.TabIndex = 4
        Me.Label216.Text = "(SV)"
        '
        'TextBox_DTVSV
        '
        Me.TextBox_DTVSV.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.TextBox_DTVSV.Location = New Point(454, 56)
        Me.TextBox_DTVSV.Name = "TextBox_DTVSV"
        Me.TextBox_DTVSV.Size = New Size(124, 23)
        Me.TextBox_DTVSV.TabIndex = 3
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label217.Location = New Point(380, 59)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New Size(57, 16)
        Me.Label217.TabIndex = 2
        Me.Label217.Text = "DTV     :"
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.TableLayoutPanel6)
        Me.Panel6.Dock = DockStyle.Fill
        Me.Panel6.Location = New Point(3, 183)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Padding = New Padding(8, 0, 0, 0)
        Me.Panel6.Size = New Size(974, 384)
        Me.Panel6.TabIndex = 1
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 880.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel6.Dock = DockStyle.Fill
        Me.TableLayoutPanel6.Location = New Point(8, 0)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 1
        Me.TableLayoutPanel6.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel6.Size = New Size(966, 384)
        Me.TableLayoutPanel6.TabIndex = 2
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.DataGrid_B)
        Me.Panel4.Dock = DockStyle.Fill
        Me.Panel4.Location = New Point(0, 0)
        Me.Panel4.Margin = New Padding(0)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New Size(880, 384)
        Me.Panel4.TabIndex = 0
        '
        'DataGrid_B
        '
        Me.DataGrid_B.AllowUserToAddRows = False
        Me.DataGrid_B.AllowUserToDeleteRows = False
        Me.DataGrid_B.AllowUserToResizeColumns = False
        Me.DataGrid_B.AllowUserToResizeRows = False
        Me.DataGrid_B.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_B.BorderStyle = BorderStyle.None
        Me.DataGrid_B.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_B.Columns.AddRange(New DataGridViewColumn() {Me.Column1, Me.Column3, Me.Column2, Me.Column4, Me.Column11, Me.Column8, Me.Column5, Me.Column6, Me.Column7, Me.Column10, Me.Column9})
        DataGridViewCellStyle21.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = SystemColors.Window
        DataGridViewCellStyle21.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        DataGridViewCellStyle21.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle21.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = DataGridViewTriState.[False]
        Me.DataGrid_B.DefaultCellStyle = DataGridViewCellStyle21
        Me.DataGrid_B.Dock = DockStyle.Fill
        Me.DataGrid_B.Location = New Point(0, 0)
        Me.DataGrid_B.Name = "DataGrid_B"
        Me.DataGrid_B.RowHeadersVisible = False
        Me.DataGrid_B.Size = New Size(880, 384)
        Me.DataGrid_B.TabIndex = 1
        '
        'Column1
        '
        Me.Column1.HeaderText = "Nutzungsjahr"
        Me.Column1.Name = "Column1"
        '
        'Column3
        '
        Me.Column3.HeaderText = "1+pz"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 60
        '
        'Column2
        '
        Me.Column2.HeaderText = "DTV(SV)"
        Me.Column2.Name = "Column2"
        '
        'Column4
        '
        Me.Column4.HeaderText = "fA"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 60
        '
        'Column11
        '
        Me.Column11.HeaderText = "DTA(SV)"
        Me.Column11.Name = "Column11"
        '
        'Column8
        '
        Me.Column8.HeaderText = "qBM"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 70
        '
        'Column5
        '
        Me.Column5.HeaderText = "f1"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 60
        '
        'Column6
        '
        Me.Column6.HeaderText = "f2"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 60
        '
        'Column7
        '
        Me.Column7.HeaderText = "f3"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 60
        '
        'Column10
        '
        Me.Column10.HeaderText = "Tage/Jahr"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 80
        '
        'Column9
        '
        Me.Column9.HeaderText = "B"
        Me.Column9.Name = "Column9"
        '
        'Panel_2_RStO_MinDicke
        '
        Me.Panel_2_RStO_MinDicke.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_2_RStO_MinDicke.Controls.Add(Me.RStO_GroupBox_MDicke)
        Me.Panel_2_RStO_MinDicke.Controls.Add(Me.RStO_GroupBox_MMDicken)
        Me.Panel_2_RStO_MinDicke.Controls.Add(Me.RStO_GroupBox_ADicke)
        Me.Panel_2_RStO_MinDicke.Controls.Add(Me.RStO_Label_Mindestdicke)
        Me.Panel_2_RStO_MinDicke.Dock = DockStyle.Fill
        Me.Panel_2_RStO_MinDicke.Location = New Point(0, 0)
        Me.Panel_2_RStO_MinDicke.Name = "Panel_2_RStO_MinDicke"
        Me.Panel_2_RStO_MinDicke.Size = New Size(984, 574)
        Me.Panel_2_RStO_MinDicke.TabIndex = 0
        '
        'RStO_GroupBox_MDicke
        '
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.RStO_Button_MDuebernehmen)
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.Label295)
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.RStO_txt_MinDicke_FSO)
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.RStO_Label_MinDicke)
        Me.RStO_GroupBox_MDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RStO_GroupBox_MDicke.Location = New Point(15, 416)
        Me.RStO_GroupBox_MDicke.Name = "RStO_GroupBox_MDicke"
        Me.RStO_GroupBox_MDicke.Size = New Size(710, 87)
        Me.RStO_GroupBox_MDicke.TabIndex = 75
        Me.RStO_GroupBox_MDicke.TabStop = False
        Me.RStO_GroupBox_MDicke.Text = "Mindestdicke des frostsicheren Oberbaus"
        '
        'RStO_Button_MDuebernehmen
        '
        Me.RStO_Button_MDuebernehmen.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_MDuebernehmen.Location = New Point(546, 34)
        Me.RStO_Button_MDuebernehmen.Name = "RStO_Button_MDuebernehmen"
        Me.RStO_Button_MDuebernehmen.Size = New Size(112, 24)
        Me.RStO_Button_MDuebernehmen.TabIndex = 70
        Me.RStO_Button_MDuebernehmen.Text = "übernehmen"
        Me.RStO_Button_MDuebernehmen.UseVisualStyleBackColor = True
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label295.Location = New Point(492, 37)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New Size(25, 16)
        Me.Label295.TabIndex = 69
        Me.Label295.Text = "cm"
        '
        'RStO_txt_MinDicke_FSO
        '
        Me.RStO_txt_MinDicke_FSO.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_MinDicke_FSO.Location = New Point(396, 34)
        Me.RStO_txt_MinDicke_FSO.Name = "RStO_txt_MinDicke_FSO"
        Me.RStO_txt_MinDicke_FSO.ReadOnly = True
        Me.RStO_txt_MinDicke_FSO.Size = New Size(90, 23)
        Me.RStO_txt_MinDicke_FSO.TabIndex = 68
        '
        'RStO_Label_MinDicke
        '
        Me.RStO_Label_MinDicke.AutoSize = True
        Me.RStO_Label_MinDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_MinDicke.Location = New Point(287, 37)
        Me.RStO_Label_MinDicke.Name = "RStO_Label_MinDicke"
        Me.RStO_Label_MinDicke.Size = New Size(90, 16)
        Me.RStO_Label_MinDicke.TabIndex = 67
        Me.RStO_Label_MinDicke.Text = "Mindestdicke :"
        '
        'RStO_GroupBox_MMDicken
        '
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Combo_Grad)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Combo_Wasser)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Combo_KlimaU)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Combo_FZone)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Combo_Rand)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_Zeile)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.Label6)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_KlimaU_Wert)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.Label293)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_Rand_Wert)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.Label292)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_Wasser_Wert)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.Label291)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_Grad_Wert)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.Label290)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_FZone_Wert)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_MMDicke)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_KlimaU)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_Rand)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_Wasser)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_Grad)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_FZone)
        Me.RStO_GroupBox_MMDicken.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RStO_GroupBox_MMDicken.Location = New Point(15, 188)
        Me.RStO_GroupBox_MMDicken.Name = "RStO_GroupBox_MMDicken"
        Me.RStO_GroupBox_MMDicken.Size = New Size(709, 221)
        Me.RStO_GroupBox_MMDicken.TabIndex = 74
        Me.RStO_GroupBox_MMDicken.TabStop = False
        Me.RStO_GroupBox_MMDicken.Text = "Mehr- oder Minderdicken infolge örtlicher Verhältnisse"
        '
        'RStO_Combo_Grad
        '
        Me.RStO_Combo_Grad.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Combo_Grad.FormattingEnabled = True
        Me.RStO_Combo_Grad.Items.AddRange(New Object() {"(4.1) Einschnitt, Anschnitt", "(4.2) Geländehöhe bis Damm <=2,0m", "(4.3) Damm >2,0m"})
        Me.RStO_Combo_Grad.Location = New Point(195, 142)
        Me.RStO_Combo_Grad.Name = "RStO_Combo_Grad"
        Me.RStO_Combo_Grad.Size = New Size(194, 22)
        Me.RStO_Combo_Grad.TabIndex = 72
        '
        'RStO_Combo_Wasser
        '
        Me.RStO_Combo_Wasser.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Combo_Wasser.FormattingEnabled = True
        Me.RStO_Combo_Wasser.Items.AddRange(New Object() {"(3.1) kein Grund- und Schichtenwasser bis 1,5m", "(3.2) Grund- und Schichtenwasser höher als 1,5m"})
        Me.RStO_Combo_Wasser.Location = New Point(195, 113)
        Me.RStO_Combo_Wasser.Name = "RStO_Combo_Wasser"
        Me.RStO_Combo_Wasser.Size = New Size(194, 22)
        Me.RStO_Combo_Wasser.TabIndex = 71
        '
        'RStO_Combo_KlimaU
        '
        Me.RStO_Combo_KlimaU.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Combo_KlimaU.FormattingEnabled = True
        Me.RStO_Combo_KlimaU.Items.AddRange(New Object() {"(2.1) ungünstige Klimaeinflüsse", "(2.2) keine besonderen Klimaeinflüsse", "(2.3) günstige Klimaeinflüsse"})
        Me.RStO_Combo_KlimaU.Location = New Point(195, 83)
        Me.RStO_Combo_KlimaU.Name = "RStO_Combo_KlimaU"
        Me.RStO_Combo_KlimaU.Size = New Size(194, 22)
        Me.RStO_Combo_KlimaU.TabIndex = 70
        '
        'RStO_Combo_FZone
        '
        Me.RStO_Combo_FZone.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Combo_FZone.FormattingEnabled = True
        Me.RStO_Combo_FZone.Items.AddRange(New Object() {"(1.1) Zone I", "(1.2) Zone II", "(1.3) Zone III"})
        Me.RStO_Combo_FZone.Location = New Point(195, 55)
        Me.RStO_Combo_FZone.Name = "RStO_Combo_FZone"
        Me.RStO_Combo_FZone.Size = New Size(194, 22)
        Me.RStO_Combo_FZone.TabIndex = 69
        '
        'RStO_Combo_Rand
        '
        Me.RStO_Combo_Rand.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Combo_Rand.FormattingEnabled = True
        Me.RStO_Combo_Rand.Items.AddRange(New Object() {"(5.1) Entwässerung über Mulden, Gräben, Böschungen", "(5.2) Entwässerung über Rinnen und Abläufe"})
        Me.RStO_Combo_Rand.Location = New Point(195, 170)
        Me.RStO_Combo_Rand.Name = "RStO_Combo_Rand"
        Me.RStO_Combo_Rand.Size = New Size(194, 22)
        Me.RStO_Combo_Rand.TabIndex = 68
        '
        'RStO_Label_Zeile
        '
        Me.RStO_Label_Zeile.AutoSize = True
        Me.RStO_Label_Zeile.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Zeile.Location = New Point(206, 25)
        Me.RStO_Label_Zeile.Name = "RStO_Label_Zeile"
        Me.RStO_Label_Zeile.Size = New Size(35, 16)
        Me.RStO_Label_Zeile.TabIndex = 67
        Me.RStO_Label_Zeile.Text = "Zeile"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label6.Location = New Point(493, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New Size(25, 16)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "cm"
        '
        'RStO_txt_KlimaU_Wert
        '
        Me.RStO_txt_KlimaU_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_KlimaU_Wert.Location = New Point(397, 84)
        Me.RStO_txt_KlimaU_Wert.Name = "RStO_txt_KlimaU_Wert"
        Me.RStO_txt_KlimaU_Wert.ReadOnly = True
        Me.RStO_txt_KlimaU_Wert.Size = New Size(90, 23)
        Me.RStO_txt_KlimaU_Wert.TabIndex = 65
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label293.Location = New Point(492, 174)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New Size(25, 16)
        Me.Label293.TabIndex = 64
        Me.Label293.Text = "cm"
        '
        'RStO_txt_Rand_Wert
        '
        Me.RStO_txt_Rand_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_Rand_Wert.Location = New Point(396, 171)
        Me.RStO_txt_Rand_Wert.Name = "RStO_txt_Rand_Wert"
        Me.RStO_txt_Rand_Wert.ReadOnly = True
        Me.RStO_txt_Rand_Wert.Size = New Size(90, 23)
        Me.RStO_txt_Rand_Wert.TabIndex = 63
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label292.Location = New Point(493, 116)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New Size(25, 16)
        Me.Label292.TabIndex = 62
        Me.Label292.Text = "cm"
        '
        'RStO_txt_Wasser_Wert
        '
        Me.RStO_txt_Wasser_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_Wasser_Wert.Location = New Point(397, 113)
        Me.RStO_txt_Wasser_Wert.Name = "RStO_txt_Wasser_Wert"
        Me.RStO_txt_Wasser_Wert.ReadOnly = True
        Me.RStO_txt_Wasser_Wert.Size = New Size(90, 23)
        Me.RStO_txt_Wasser_Wert.TabIndex = 61
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label291.Location = New Point(493, 145)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New Size(25, 16)
        Me.Label291.TabIndex = 60
        Me.Label291.Text = "cm"
        '
        'RStO_txt_Grad_Wert
        '
        Me.RStO_txt_Grad_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_Grad_Wert.Location = New Point(397, 142)
        Me.RStO_txt_Grad_Wert.Name = "RStO_txt_Grad_Wert"
        Me.RStO_txt_Grad_Wert.ReadOnly = True
        Me.RStO_txt_Grad_Wert.Size = New Size(90, 23)
        Me.RStO_txt_Grad_Wert.TabIndex = 59
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label290.Location = New Point(493, 58)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New Size(25, 16)
        Me.Label290.TabIndex = 58
        Me.Label290.Text = "cm"
        '
        'RStO_txt_FZone_Wert
        '
        Me.RStO_txt_FZone_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_FZone_Wert.Location = New Point(397, 55)
        Me.RStO_txt_FZone_Wert.Name = "RStO_txt_FZone_Wert"
        Me.RStO_txt_FZone_Wert.ReadOnly = True
        Me.RStO_txt_FZone_Wert.Size = New Size(90, 23)
        Me.RStO_txt_FZone_Wert.TabIndex = 57
        '
        'RStO_Label_MMDicke
        '
        Me.RStO_Label_MMDicke.AutoSize = True
        Me.RStO_Label_MMDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_MMDicke.Location = New Point(393, 25)
        Me.RStO_Label_MMDicke.Name = "RStO_Label_MMDicke"
        Me.RStO_Label_MMDicke.Size = New Size(151, 16)
        Me.RStO_Label_MMDicke.TabIndex = 56
        Me.RStO_Label_MMDicke.Text = "Mehr- oder Minderdicken"
        '
        'RStO_Label_KlimaU
        '
        Me.RStO_Label_KlimaU.AutoSize = True
        Me.RStO_Label_KlimaU.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_KlimaU.Location = New Point(6, 87)
        Me.RStO_Label_KlimaU.Name = "RStO_Label_KlimaU"
        Me.RStO_Label_KlimaU.Size = New Size(117, 16)
        Me.RStO_Label_KlimaU.TabIndex = 55
        Me.RStO_Label_KlimaU.Text = "Klimaunterschiede:"
        '
        'RStO_Label_Rand
        '
        Me.RStO_Label_Rand.AutoSize = True
        Me.RStO_Label_Rand.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Rand.Location = New Point(6, 174)
        Me.RStO_Label_Rand.Name = "RStO_Label_Rand"
        Me.RStO_Label_Rand.Size = New Size(183, 16)
        Me.RStO_Label_Rand.TabIndex = 50
        Me.RStO_Label_Rand.Text = "Ausführung der Randbereiche:"
        '
        'RStO_Label_Wasser
        '
        Me.RStO_Label_Wasser.AutoSize = True
        Me.RStO_Label_Wasser.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Wasser.Location = New Point(6, 116)
        Me.RStO_Label_Wasser.Name = "RStO_Label_Wasser"
        Me.RStO_Label_Wasser.Size = New Size(124, 16)
        Me.RStO_Label_Wasser.TabIndex = 47
        Me.RStO_Label_Wasser.Text = "Wasserverhältnisse:"
        '
        'RStO_Label_Grad
        '
        Me.RStO_Label_Grad.AutoSize = True
        Me.RStO_Label_Grad.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Grad.Location = New Point(6, 145)
        Me.RStO_Label_Grad.Name = "RStO_Label_Grad"
        Me.RStO_Label_Grad.Size = New Size(122, 16)
        Me.RStO_Label_Grad.TabIndex = 44
        Me.RStO_Label_Grad.Text = "Lage der Gradiente:"
        '
        'RStO_Label_FZone
        '
        Me.RStO_Label_FZone.AutoSize = True
        Me.RStO_Label_FZone.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_FZone.Location = New Point(6, 58)
        Me.RStO_Label_FZone.Name = "RStO_Label_FZone"
        Me.RStO_Label_FZone.Size = New Size(104, 16)
        Me.RStO_Label_FZone.TabIndex = 41
        Me.RStO_Label_FZone.Text = "Frosteinwirkung:"
        '
        'RStO_GroupBox_ADicke
        '
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.Label7)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Combo_FEK)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Label_ADicke)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_txt_ADicke)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Label_FEK)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Combo_BKL)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Label_BKL)
        Me.RStO_GroupBox_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RStO_GroupBox_ADicke.Location = New Point(15, 52)
        Me.RStO_GroupBox_ADicke.Name = "RStO_GroupBox_ADicke"
        Me.RStO_GroupBox_ADicke.Size = New Size(709, 130)
        Me.RStO_GroupBox_ADicke.TabIndex = 73
        Me.RStO_GroupBox_ADicke.TabStop = False
        Me.RStO_GroupBox_ADicke.Text = "Ausgangswerte für die Bestimmung der Mindestdicke"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label7.Location = New Point(492, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New Size(25, 16)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "cm"
        '
        'RStO_Combo_FEK
        '
        Me.RStO_Combo_FEK.DropDownStyle = ComboBoxStyle.DropDownList
        Me.RStO_Combo_FEK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Combo_FEK.FormattingEnabled = True
        Me.RStO_Combo_FEK.Items.AddRange(New Object() {"F2", "F3"})
        Me.RStO_Combo_FEK.Location = New Point(249, 61)
        Me.RStO_Combo_FEK.Name = "RStO_Combo_FEK"
        Me.RStO_Combo_FEK.Size = New Size(90, 24)
        Me.RStO_Combo_FEK.TabIndex = 32
        '
        'RStO_Label_ADicke
        '
        Me.RStO_Label_ADicke.AutoSize = True
        Me.RStO_Label_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_ADicke.Location = New Point(6, 94)
        Me.RStO_Label_ADicke.Name = "RStO_Label_ADicke"
        Me.RStO_Label_ADicke.Size = New Size(282, 16)
        Me.RStO_Label_ADicke.TabIndex = 31
        Me.RStO_Label_ADicke.Text = "Ausgangsdicke entsprechend Belastungsklasse :"
        '
        'RStO_txt_ADicke
        '
        Me.RStO_txt_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_ADicke.Location = New Point(397, 91)
        Me.RStO_txt_ADicke.Name = "RStO_txt_ADicke"
        Me.RStO_txt_ADicke.ReadOnly = True
        Me.RStO_txt_ADicke.Size = New Size(89, 23)
        Me.RStO_txt_ADicke.TabIndex = 29
        '
        'RStO_Label_FEK
        '
        Me.RStO_Label_FEK.AutoSize = True
        Me.RStO_Label_FEK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_FEK.Location = New Point(6, 65)
        Me.RStO_Label_FEK.Name = "RStO_Label_FEK"
        Me.RStO_Label_FEK.Size = New Size(172, 16)
        Me.RStO_Label_FEK.TabIndex = 27
        Me.RStO_Label_FEK.Text = "Frostempfindlichkeitsklasse :"
        '
        'RStO_Combo_BKL
        '
        Me.RStO_Combo_BKL.DropDownStyle = ComboBoxStyle.DropDownList
        Me.RStO_Combo_BKL.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Combo_BKL.FormattingEnabled = True
        Me.RStO_Combo_BKL.Items.AddRange(New Object() {"BK100", "BK32", "BK10", "BK3,2", "BK1,8", "BK1,0", "BK0,3"})
        Me.RStO_Combo_BKL.Location = New Point(249, 31)
        Me.RStO_Combo_BKL.Name = "RStO_Combo_BKL"
        Me.RStO_Combo_BKL.Size = New Size(90, 24)
        Me.RStO_Combo_BKL.TabIndex = 26
        '
        'RStO_Label_BKL
        '
        Me.RStO_Label_BKL.AutoSize = True
        Me.RStO_Label_BKL.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_BKL.Location = New Point(6, 37)
        Me.RStO_Label_BKL.Name = "RStO_Label_BKL"
        Me.RStO_Label_BKL.Size = New Size(113, 16)
        Me.RStO_Label_BKL.TabIndex = 25
        Me.RStO_Label_BKL.Text = "Belastungsklasse :"
        '
        'RStO_Label_Mindestdicke
        '
        Me.RStO_Label_Mindestdicke.AutoSize = True
        Me.RStO_Label_Mindestdicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Mindestdicke.Location = New Point(21, 21)
        Me.RStO_Label_Mindestdicke.Name = "RStO_Label_Mindestdicke"
        Me.RStO_Label_Mindestdicke.Size = New Size(384, 16)
        Me.RStO_Label_Mindestdicke.TabIndex = 72
        Me.RStO_Label_Mindestdicke.Text = "Bestimmung der Mindestdicke des frostsicheren Oberbaus"
        '
        'Panel_3_Konstruktionsaufbau
        '
        Me.Panel_3_Konstruktionsaufbau.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_3_Konstruktionsaufbau.Controls.Add(Me.RStO_GroupBox_Vorschau)
        Me.Panel_3_Konstruktionsaufbau.Controls.Add(Me.RStO_GroupBox_KAufbau)
        Me.Panel_3_Konstruktionsaufbau.Dock = DockStyle.Fill
        Me.Panel_3_Konstruktionsaufbau.Location = New Point(0, 0)
        Me.Panel_3_Konstruktionsaufbau.Name = "Panel_3_Konstruktionsaufbau"
        Me.Panel_3_Konstruktionsaufbau.Size = New Size(984, 574)
        Me.Panel_3_Konstruktionsaufbau.TabIndex = 127
        '
        'RStO_GroupBox_Vorschau
        '
        Me.RStO_GroupBox_Vorschau.Controls.Add(Me.RStO_PicBox_Vorschau)
        Me.RStO_GroupBox_Vorschau.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_GroupBox_Vorschau.Location = New Point(12, 188)
        Me.RStO_GroupBox_Vorschau.Name = "RStO_GroupBox_Vorschau"
        Me.RStO_GroupBox_Vorschau.Padding = New Padding(0)
        Me.RStO_GroupBox_Vorschau.Size = New Size(312, 371)
        Me.RStO_GroupBox_Vorschau.TabIndex = 28
        Me.RStO_GroupBox_Vorschau.TabStop = False
        Me.RStO_GroupBox_Vorschau.Text = "Vorschau"
        '
        'RStO_PicBox_Vorschau
        '
        Me.RStO_PicBox_Vorschau.Location = New Point(3, 16)
        Me.RStO_PicBox_Vorschau.Name = "RStO_PicBox_Vorschau"
        Me.RStO_PicBox_Vorschau.Size = New Size(306, 352)
        Me.RStO_PicBox_Vorschau.SizeMode = PictureBoxSizeMode.Zoom
        Me.RStO_PicBox_Vorschau.TabIndex = 0
        Me.RStO_PicBox_Vorschau.TabStop = False
        '
        'RStO_GroupBox_KAufbau
        '
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_Label_MinDicke_Kriterium)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.Label117)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_MDicke_KAufbau)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_txt_Dicke_Oberbau)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_Combo_Auswahl_wKS)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_wKS)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_BKL_KAufbau)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_Combo_Auswahl_BK)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_Combo_Auswahl_BW)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_Bauweise)
        Me.RStO_GroupBox_KAufbau.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RStO_GroupBox_KAufbau.Location = New Point(12, 21)
        Me.RStO_GroupBox_KAufbau.Name = "RStO_GroupBox_KAufbau"
        Me.RStO_GroupBox_KAufbau.Size = New Size(570, 157)
        Me.RStO_GroupBox_KAufbau.TabIndex = 27
        Me.RStO_GroupBox_KAufbau.TabStop = False
        Me.RStO_GroupBox_KAufbau.Text = "Konstruktionsaufbau"
        '
        'RSTO_Label_MinDicke_Kriterium
        '
        Me.RSTO_Label_MinDicke_Kriterium.AutoSize = True
        Me.RSTO_Label_MinDicke_Kriterium.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RSTO_Label_MinDicke_Kriterium.Location = New Point(323, 113)
        Me.RSTO_Label_MinDicke_Kriterium.Name = "RSTO_Label_MinDicke_Kriterium"
        Me.RSTO_Label_MinDicke_Kriterium.Size = New Size(23, 16)
        Me.RSTO_Label_MinDicke_Kriterium.TabIndex = 41
        Me.RSTO_Label_MinDicke_Kriterium.Text = "(-)"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label117.Location = New Point(290, 113)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New Size(25, 16)
        Me.Label117.TabIndex = 40
        Me.Label117.Text = "cm"
        '
        'RStO_Label_MDicke_KAufbau
        '
        Me.RStO_Label_MDicke_KAufbau.AutoSize = True
        Me.RStO_Label_MDicke_KAufbau.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_MDicke_KAufbau.Location = New Point(6, 113)
        Me.RStO_Label_MDicke_KAufbau.Name = "RStO_Label_MDicke_KAufbau"
        Me.RStO_Label_MDicke_KAufbau.Size = New Size(143, 16)
        Me.RStO_Label_MDicke_KAufbau.TabIndex = 39
        Me.RStO_Label_MDicke_KAufbau.Text = "Mindestdicke Oberbau :"
        '
        'RSTO_txt_Dicke_Oberbau
        '
        Me.RSTO_txt_Dicke_Oberbau.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RSTO_txt_Dicke_Oberbau.Location = New Point(176, 110)
        Me.RSTO_txt_Dicke_Oberbau.Name = "RSTO_txt_Dicke_Oberbau"
        Me.RSTO_txt_Dicke_Oberbau.ReadOnly = True
        Me.RSTO_txt_Dicke_Oberbau.Size = New Size(108, 23)
        Me.RSTO_txt_Dicke_Oberbau.TabIndex = 38
        '
        'RSTO_Combo_Auswahl_wKS
        '
        Me.RSTO_Combo_Auswahl_wKS.DropDownStyle = ComboBoxStyle.DropDownList
        Me.RSTO_Combo_Auswahl_wKS.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RSTO_Combo_Auswahl_wKS.FormattingEnabled = True
        Me.RSTO_Combo_Auswahl_wKS.Items.AddRange(New Object() {"nur Frostschutzschicht ", "hydraulisch geb. Tragschicht auf Frostschutzschicht ", "Schottertragschicht auf Frostschutzschicht", "Kiestragschicht auf Frostschutzschicht", "STS oder KTS auf frostunempf. Material", "Dränbetontragschicht auf Frostschutzschicht"})
        Me.RSTO_Combo_Auswahl_wKS.Location = New Point(176, 80)
        Me.RSTO_Combo_Auswahl_wKS.Name = "RSTO_Combo_Auswahl_wKS"
        Me.RSTO_Combo_Auswahl_wKS.Size = New Size(388, 24)
        Me.RSTO_Combo_Auswahl_wKS.TabIndex = 29
        '
        'RStO_Label_wKS
        '
        Me.RStO_Label_wKS.AutoSize = True
        Me.RStO_Label_wKS.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_wKS.Location = New Point(6, 83)
        Me.RStO_Label_wKS.Name = "RStO_Label_wKS"
        Me.RStO_Label_wKS.Size = New Size(164, 16)
        Me.RStO_Label_wKS.TabIndex = 28
        Me.RStO_Label_wKS.Text = "weitere Konstr.-Schichten :"
        '
        'RStO_Label_BKL_KAufbau
        '
        Me.RStO_Label_BKL_KAufbau.AutoSize = True
        Me.RStO_Label_BKL_KAufbau.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_BKL_KAufbau.Location = New Point(6, 53)
        Me.RStO_Label_BKL_KAufbau.Name = "RStO_Label_BKL_KAufbau"
        Me.RStO_Label_BKL_KAufbau.Size = New Size(113, 16)
        Me.RStO_Label_BKL_KAufbau.TabIndex = 27
        Me.RStO_Label_BKL_KAufbau.Text = "Belastungsklasse :"
        '
        'RSTO_Combo_Auswahl_BK
        '
        Me.RSTO_Combo_Auswahl_BK.DropDownStyle = ComboBoxStyle.DropDownList
        Me.RSTO_Combo_Auswahl_BK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RSTO_Combo_Auswahl_BK.FormattingEnabled = True
        Me.RSTO_Combo_Auswahl_BK.Items.AddRange(New Object() {"BK100", "BK32", "BK10", "BK3,2", "BK1,8", "BK1,0", "BK0,3"})
        Me.RSTO_Combo_Auswahl_BK.Location = New Point(176, 50)
        Me.RSTO_Combo_Auswahl_BK.Name = "RSTO_Combo_Auswahl_BK"
        Me.RSTO_Combo_Auswahl_BK.Size = New Size(108, 24)
        Me.RSTO_Combo_Auswahl_BK.TabIndex = 26
        '
        'RSTO_Combo_Auswahl_BW
        '
        Me.RSTO_Combo_Auswahl_BW.DropDownStyle = ComboBoxStyle.DropDownList
        Me.RSTO_Combo_Auswahl_BW.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RSTO_Combo_Auswahl_BW.FormattingEnabled = True
        Me.RSTO_Combo_Auswahl_BW.Items.AddRange(New Object() {"mit Asphaltdecke (Tafel 1) auf F1-Böden", "mit Betondecke (Tafel 2) auf F1-Böden", "mit Pflasterdecke (Tafel 3) auf F1-Böden", "mit Asphaltdecke (Tafel 1) auf F2- und F3-Untergrund/Unterbau", "mit Betondecke (Tafel 2) auf F2- und F3-Untergrund/Unterbau", "mit Pflasterdecke (Tafel 3) auf F2- und F3-Untergrund/Unterbau", "mit vollgeb. Oberbau auf F2- und F3-Untergrund/Unterbau"})
        Me.RSTO_Combo_Auswahl_BW.Location = New Point(176, 20)
        Me.RSTO_Combo_Auswahl_BW.Name = "RSTO_Combo_Auswahl_BW"
        Me.RSTO_Combo_Auswahl_BW.Size = New Size(388, 24)
        Me.RSTO_Combo_Auswahl_BW.TabIndex = 25
        '
        'RStO_Label_Bauweise
        '
        Me.RStO_Label_Bauweise.AutoSize = True
        Me.RStO_Label_Bauweise.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Bauweise.Location = New Point(6, 23)
        Me.RStO_Label_Bauweise.Name = "RStO_Label_Bauweise"
        Me.RStO_Label_Bauweise.Size = New Size(71, 16)
        Me.RStO_Label_Bauweise.TabIndex = 24
        Me.RStO_Label_Bauweise.Text = "Bauweise :"
        '
        'Panel_1b_BZahl_Methode2
        '
        Me.Panel_1b_BZahl_Methode2.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_1b_BZahl_Methode2.Controls.Add(Me.TableLayoutPanel_RStO_2a)
        Me.Panel_1b_BZahl_Methode2.Dock = DockStyle.Fill
        Me.Panel_1b_BZahl_Methode2.Location = New Point(0, 0)
        Me.Panel_1b_BZahl_Methode2.Name = "Panel_1b_BZahl_Methode2"
        Me.Panel_1b_BZahl_Methode2.Size = New Size(984, 574)
        Me.Panel_1b_BZahl_Methode2.TabIndex = 126
        '
        'TableLayoutPanel_RStO_2a
        '
        Me.TableLayoutPanel_RStO_2a.ColumnCount = 1
        Me.TableLayoutPanel_RStO_2a.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_RStO_2a.Controls.Add(Me.Panel_RStO_2a1, 0, 0)
        Me.TableLayoutPanel_RStO_2a.Controls.Add(Me.Panel_RStO_2a2, 0, 1)
        Me.TableLayoutPanel_RStO_2a.Controls.Add(Me.Panel_RStO_2a3, 0, 2)
        Me.TableLayoutPanel_RStO_2a.Dock = DockStyle.Fill
        Me.TableLayoutPanel_RStO_2a.Location = New Point(0, 0)
        Me.TableLayoutPanel_RStO_2a.Name = "TableLayoutPanel_RStO_2a"
        Me.TableLayoutPanel_RStO_2a.RowCount = 3
        Me.TableLayoutPanel_RStO_2a.RowStyles.Add(New RowStyle(SizeType.Absolute, 195.0!))
        Me.TableLayoutPanel_RStO_2a.RowStyles.Add(New RowStyle(SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel_RStO_2a.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_RStO_2a.Size = New Size(980, 570)
        Me.TableLayoutPanel_RStO_2a.TabIndex = 0
        '
        'Panel_RStO_2a1
        '
        Me.Panel_RStO_2a1.Controls.Add(Me.RSTO_Panel_EDTA)
        Me.Panel_RStO_2a1.Controls.Add(Me.RStO_Button_DTA_ALK)
        Me.Panel_RStO_2a1.Controls.Add(Me.RStO_Button_DTA_manuell)
        Me.Panel_RStO_2a1.Controls.Add(Me.RStO_Label_Meth22)
        Me.Panel_RStO_2a1.Dock = DockStyle.Fill
        Me.Panel_RStO_2a1.Location = New Point(3, 3)
        Me.Panel_RStO_2a1.Name = "Panel_RStO_2a1"
        Me.Panel_RStO_2a1.Size = New Size(974, 189)
        Me.Panel_RStO_2a1.TabIndex = 0
        '
        'RSTO_Panel_EDTA
        '
        Me.RSTO_Panel_EDTA.Controls.Add(Me.RStO_Panel_EDTA_Manuell)
        Me.RSTO_Panel_EDTA.Controls.Add(Me.RStO_Panel_EDTA_ALK)
        Me.RSTO_Panel_EDTA.Location = New Point(3, 82)
        Me.RSTO_Panel_EDTA.Name = "RSTO_Panel_EDTA"
        Me.RSTO_Panel_EDTA.Size = New Size(711, 97)
        Me.RSTO_Panel_EDTA.TabIndex = 121
        '
        'RStO_Panel_EDTA_Manuell
        '
        Me.RStO_Panel_EDTA_Manuell.Controls.Add(Me.RStO_Label_Anz_LK)
        Me.RStO_Panel_EDTA_Manuell.Controls.Add(Me.RStO_Num_LK)
        Me.RStO_Panel_EDTA_Manuell.Dock = DockStyle.Fill
        Me.RStO_Panel_EDTA_Manuell.Location = New Point(0, 0)
        Me.RStO_Panel_EDTA_Manuell.Name = "RStO_Panel_EDTA_Manuell"
        Me.RStO_Panel_EDTA_Manuell.Size = New Size(711, 97)
        Me.RStO_Panel_EDTA_Manuell.TabIndex = 0
        '
        'RStO_Label_Anz_LK
        '
        Me.RStO_Label_Anz_LK.AutoSize = True
        Me.RStO_Label_Anz_LK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Anz_LK.Location = New Point(9, 29)
        Me.RStO_Label_Anz_LK.Name = "RStO_Label_Anz_LK"
        Me.RStO_Label_Anz_LK.Size = New Size(124, 16)
        Me.RStO_Label_Anz_LK.TabIndex = 114
        Me.RStO_Label_Anz_LK.Text = "Anzahl Lastklassen :"
        '
        'RStO_Num_LK
        '
        Me.RStO_Num_LK.Location = New Point(173, 25)
        Me.RStO_Num_LK.Name = "RStO_Num_LK"
        Me.RStO_Num_LK.Size = New Size(66, 23)
        Me.RStO_Num_LK.TabIndex = 113
        '
        'RStO_Panel_EDTA_ALK
        '
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_Button_EDTA_fA)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label11)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label12)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_ComboBox_EDTA_ALK)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_txt_fA_DTA)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label16)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_Button_EDTA_DTV)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label13)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_txt_DTVSV_DTA)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label14)
        Me.RStO_Panel_EDTA_ALK.Dock = DockStyle.Fill
        Me.RStO_Panel_EDTA_ALK.Location = New Point(0, 0)
        Me.RStO_Panel_EDTA_ALK.Name = "RStO_Panel_EDTA_ALK"
        Me.RStO_Panel_EDTA_ALK.Size = New Size(711, 97)
        Me.RStO_Panel_EDTA_ALK.TabIndex = 0
        '
        'RStO_Button_EDTA_fA
        '
        Me.RStO_Button_EDTA_fA.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_EDTA_fA.Location = New Point(332, 70)
        Me.RStO_Button_EDTA_fA.Name = "RStO_Button_EDTA_fA"
        Me.RStO_Button_EDTA_fA.Size = New Size(34, 23)
        Me.RStO_Button_EDTA_fA.TabIndex = 125
        Me.RStO_Button_EDTA_fA.Text = "..."
        Me.RStO_Button_EDTA_fA.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label11.Location = New Point(73, 44)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New Size(109, 16)
        Me.Label11.TabIndex = 67
        Me.Label11.Text = "Achslastkollektiv :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label12.Location = New Point(151, 81)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New Size(10, 10)
        Me.Label12.TabIndex = 124
        Me.Label12.Text = "A"
        '
        'RStO_ComboBox_EDTA_ALK
        '
        Me.RStO_ComboBox_EDTA_ALK.DropDownStyle = ComboBoxStyle.DropDownList
        Me.RStO_ComboBox_EDTA_ALK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_ComboBox_EDTA_ALK.FormattingEnabled = True
        Me.RStO_ComboBox_EDTA_ALK.Location = New Point(199, 40)
        Me.RStO_ComboBox_EDTA_ALK.Name = "RStO_ComboBox_EDTA_ALK"
        Me.RStO_ComboBox_EDTA_ALK.Size = New Size(266, 24)
        Me.RStO_ComboBox_EDTA_ALK.TabIndex = 66
        '
        'RStO_txt_fA_DTA
        '
        Me.RStO_txt_fA_DTA.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_fA_DTA.Location = New Point(199, 70)
        Me.RStO_txt_fA_DTA.Name = "RStO_txt_fA_DTA"
        Me.RStO_txt_fA_DTA.Size = New Size(124, 23)
        Me.RStO_txt_fA_DTA.TabIndex = 123
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label16.Location = New Point(143, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New Size(33, 16)
        Me.Label16.TabIndex = 122
        Me.Label16.Text = "f    :"
        '
        'RStO_Button_EDTA_DTV
        '
        Me.RStO_Button_EDTA_DTV.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_EDTA_DTV.Location = New Point(332, 10)
        Me.RStO_Button_EDTA_DTV.Name = "RStO_Button_EDTA_DTV"
        Me.RStO_Button_EDTA_DTV.Size = New Size(34, 23)
        Me.RStO_Button_EDTA_DTV.TabIndex = 65
        Me.RStO_Button_EDTA_DTV.Text = "..."
        Me.RStO_Button_EDTA_DTV.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label13.Location = New Point(153, 12)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New Size(20, 10)
        Me.Label13.TabIndex = 64
        Me.Label13.Text = "(SV)"
        '
        'RStO_txt_DTVSV_DTA
        '
        Me.RStO_txt_DTVSV_DTA.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_DTVSV_DTA.Location = New Point(199, 10)
        Me.RStO_txt_DTVSV_DTA.Name = "RStO_txt_DTVSV_DTA"
        Me.RStO_txt_DTVSV_DTA.Size = New Size(124, 23)
        Me.RStO_txt_DTVSV_DTA.TabIndex = 63
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label14.Location = New Point(125, 13)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New Size(57, 16)
        Me.Label14.TabIndex = 62
        Me.Label14.Text = "DTV     :"
        '
        'RStO_Button_DTA_ALK
        '
        Me.RStO_Button_DTA_ALK.BackColor = Color.Gainsboro
        Me.RStO_Button_DTA_ALK.Location = New Point(202, 43)
        Me.RStO_Button_DTA_ALK.Name = "RStO_Button_DTA_ALK"
        Me.RStO_Button_DTA_ALK.Size = New Size(182, 31)
        Me.RStO_Button_DTA_ALK.TabIndex = 120
        Me.RStO_Button_DTA_ALK.Text = "DTA über ALK"
        Me.RStO_Button_DTA_ALK.UseVisualStyleBackColor = False
        '
        'RStO_Button_DTA_manuell
        '
        Me.RStO_Button_DTA_manuell.BackColor = Color.Gainsboro
        Me.RStO_Button_DTA_manuell.Location = New Point(12, 43)
        Me.RStO_Button_DTA_manuell.Name = "RStO_Button_DTA_manuell"
        Me.RStO_Button_DTA_manuell.Size = New Size(182, 31)
        Me.RStO_Button_DTA_manuell.TabIndex = 119
        Me.RStO_Button_DTA_manuell.Text = "DTA manuell eingeben"
        Me.RStO_Button_DTA_manuell.UseVisualStyleBackColor = False
        '
        'RStO_Label_Meth22
        '
        Me.RStO_Label_Meth22.AutoSize = True
        Me.RStO_Label_Meth22.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_Meth22.Location = New Point(12, 19)
        Me.RStO_Label_Meth22.Name = "RStO_Label_Meth22"
        Me.RStO_Label_Meth22.Size = New Size(350, 16)
        Me.RStO_Label_Meth22.TabIndex = 118
        Me.RStO_Label_Meth22.Text = "Bestimmung der dim.-rel. Beanspr. B nach Methode 2"
        '
        'Panel_RStO_2a2
        '
        Me.Panel_RStO_2a2.Controls.Add(Me.RStO_DataGrid_EDTA)
        Me.Panel_RStO_2a2.Dock = DockStyle.Fill
        Me.Panel_RStO_2a2.Location = New Point(15, 200)
        Me.Panel_RStO_2a2.Margin = New Padding(15, 5, 3, 3)
        Me.Panel_RStO_2a2.Name = "Panel_RStO_2a2"
        Me.Panel_RStO_2a2.Size = New Size(962, 117)
        Me.Panel_RStO_2a2.TabIndex = 1
        '
        'RStO_DataGrid_EDTA
        '
        Me.RStO_DataGrid_EDTA.AllowUserToAddRows = False
        Me.RStO_DataGrid_EDTA.AllowUserToDeleteRows = False
        Me.RStO_DataGrid_EDTA.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RStO_DataGrid_EDTA.BorderStyle = BorderStyle.None
        Me.RStO_DataGrid_EDTA.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RStO_DataGrid_EDTA.ColumnHeadersVisible = False
        Me.RStO_DataGrid_EDTA.Columns.AddRange(New DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        Me.RStO_DataGrid_EDTA.Dock = DockStyle.Fill
        Me.RStO_DataGrid_EDTA.Location = New Point(0, 0)
        Me.RStO_DataGrid_EDTA.Name = "RStO_DataGrid_EDTA"
        Me.RStO_DataGrid_EDTA.RowHeadersVisible = False
        Me.RStO_DataGrid_EDTA.Size = New Size(962, 117)
        Me.RStO_DataGrid_EDTA.TabIndex = 113
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column8"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'Panel_RStO_2a3
        '
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Label_JdVF_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Button_ber_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_txt_JdVF_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Label_ND_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_ND_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Label_zuBKL_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_BK_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Label_BZahl_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_BZahl_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Button_fz_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Button_f3_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Button_f2_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_Button_f1_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label15)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_fz_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label17)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label18)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_f3_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label19)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label20)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_f2_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label21)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label22)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_f1_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label23)
        Me.Panel_RStO_2a3.Dock = DockStyle.Fill
        Me.Panel_RStO_2a3.Location = New Point(3, 323)
        Me.Panel_RStO_2a3.Name = "Panel_RStO_2a3"
        Me.Panel_RStO_2a3.Size = New Size(974, 244)
        Me.Panel_RStO_2a3.TabIndex = 2
        '
        'RStO_Label_JdVF_M22
        '
        Me.RStO_Label_JdVF_M22.AutoSize = True
        Me.RStO_Label_JdVF_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_JdVF_M22.Location = New Point(44, 125)
        Me.RStO_Label_JdVF_M22.Name = "RStO_Label_JdVF_M22"
        Me.RStO_Label_JdVF_M22.Size = New Size(166, 16)
        Me.RStO_Label_JdVF_M22.TabIndex = 78
        Me.RStO_Label_JdVF_M22.Text = "Jahr der Verkehrsfreigabe :"
        '
        'RStO_Button_ber_M22
        '
        Me.RStO_Button_ber_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_ber_M22.Location = New Point(335, 185)
        Me.RStO_Button_ber_M22.Name = "RStO_Button_ber_M22"
        Me.RStO_Button_ber_M22.Size = New Size(90, 23)
        Me.RStO_Button_ber_M22.TabIndex = 133
        Me.RStO_Button_ber_M22.Text = "berechnen"
        Me.RStO_Button_ber_M22.UseVisualStyleBackColor = True
        '
        'RStO_txt_JdVF_M22
        '
        Me.RStO_txt_JdVF_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_txt_JdVF_M22.Location = New Point(236, 122)
        Me.RStO_txt_JdVF_M22.Name = "RStO_txt_JdVF_M22"
        Me.RStO_txt_JdVF_M22.Size = New Size(90, 23)
        Me.RStO_txt_JdVF_M22.TabIndex = 77
        '
        'RStO_Label_ND_M22
        '
        Me.RStO_Label_ND_M22.AutoSize = True
        Me.RStO_Label_ND_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_ND_M22.Location = New Point(43, 157)
        Me.RStO_Label_ND_M22.Name = "RStO_Label_ND_M22"
        Me.RStO_Label_ND_M22.Size = New Size(151, 16)
        Me.RStO_Label_ND_M22.TabIndex = 132
        Me.RStO_Label_ND_M22.Text = "Nutzungsdauer  [Jahre] :"
        '
        'RStO_TextBox_ND_M22
        '
        Me.RStO_TextBox_ND_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_TextBox_ND_M22.Location = New Point(236, 152)
        Me.RStO_TextBox_ND_M22.Name = "RStO_TextBox_ND_M22"
        Me.RStO_TextBox_ND_M22.Size = New Size(90, 23)
        Me.RStO_TextBox_ND_M22.TabIndex = 131
        Me.RStO_TextBox_ND_M22.Text = "30"
        '
        'RStO_Label_zuBKL_M22
        '
        Me.RStO_Label_zuBKL_M22.AutoSize = True
        Me.RStO_Label_zuBKL_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_zuBKL_M22.Location = New Point(43, 215)
        Me.RStO_Label_zuBKL_M22.Name = "RStO_Label_zuBKL_M22"
        Me.RStO_Label_zuBKL_M22.Size = New Size(180, 16)
        Me.RStO_Label_zuBKL_M22.TabIndex = 130
        Me.RStO_Label_zuBKL_M22.Text = "zugehörige Belastungsklasse :"
        '
        'RStO_TextBox_BK_M22
        '
        Me.RStO_TextBox_BK_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_TextBox_BK_M22.Location = New Point(236, 210)
        Me.RStO_TextBox_BK_M22.Name = "RStO_TextBox_BK_M22"
        Me.RStO_TextBox_BK_M22.ReadOnly = True
        Me.RStO_TextBox_BK_M22.Size = New Size(90, 23)
        Me.RStO_TextBox_BK_M22.TabIndex = 129
        '
        'RStO_Label_BZahl_M22
        '
        Me.RStO_Label_BZahl_M22.AutoSize = True
        Me.RStO_Label_BZahl_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Label_BZahl_M22.Location = New Point(43, 186)
        Me.RStO_Label_BZahl_M22.Name = "RStO_Label_BZahl_M22"
        Me.RStO_Label_BZahl_M22.Size = New Size(57, 16)
        Me.RStO_Label_BZahl_M22.TabIndex = 128
        Me.RStO_Label_BZahl_M22.Text = "B-Zahl  :"
        '
        'RStO_TextBox_BZahl_M22
        '
        Me.RStO_TextBox_BZahl_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_TextBox_BZahl_M22.Location = New Point(164, 183)
        Me.RStO_TextBox_BZahl_M22.Name = "RStO_TextBox_BZahl_M22"
        Me.RStO_TextBox_BZahl_M22.ReadOnly = True
        Me.RStO_TextBox_BZahl_M22.Size = New Size(162, 23)
        Me.RStO_TextBox_BZahl_M22.TabIndex = 127
        '
        'RStO_Button_fz_M22
        '
        Me.RStO_Button_fz_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_fz_M22.Location = New Point(335, 92)
        Me.RStO_Button_fz_M22.Name = "RStO_Button_fz_M22"
        Me.RStO_Button_fz_M22.Size = New Size(34, 23)
        Me.RStO_Button_fz_M22.TabIndex = 126
        Me.RStO_Button_fz_M22.Text = "..."
        Me.RStO_Button_fz_M22.UseVisualStyleBackColor = True
        '
        'RStO_Button_f3_M22
        '
        Me.RStO_Button_f3_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_f3_M22.Location = New Point(335, 63)
        Me.RStO_Button_f3_M22.Name = "RStO_Button_f3_M22"
        Me.RStO_Button_f3_M22.Size = New Size(34, 23)
        Me.RStO_Button_f3_M22.TabIndex = 125
        Me.RStO_Button_f3_M22.Text = "..."
        Me.RStO_Button_f3_M22.UseVisualStyleBackColor = True
        '
        'RStO_Button_f2_M22
        '
        Me.RStO_Button_f2_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_f2_M22.Location = New Point(335, 34)
        Me.RStO_Button_f2_M22.Name = "RStO_Button_f2_M22"
        Me.RStO_Button_f2_M22.Size = New Size(34, 23)
        Me.RStO_Button_f2_M22.TabIndex = 124
        Me.RStO_Button_f2_M22.Text = "..."
        Me.RStO_Button_f2_M22.UseVisualStyleBackColor = True
        '
        'RStO_Button_f1_M22
        '
        Me.RStO_Button_f1_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_Button_f1_M22.Location = New Point(335, 3)
        Me.RStO_Button_f1_M22.Name = "RStO_Button_f1_M22"
        Me.RStO_Button_f1_M22.Size = New Size(34, 23)
        Me.RStO_Button_f1_M22.TabIndex = 123
        Me.RStO_Button_f1_M22.Text = "..."
        Me.RStO_Button_f1_M22.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label15.Location = New Point(155, 103)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New Size(9, 10)
        Me.Label15.TabIndex = 122
        Me.Label15.Text = "Z"
        '
        'RStO_TextBox_fz_M22
        '
        Me.RStO_TextBox_fz_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_TextBox_fz_M22.Location = New Point(202, 92)
        Me.RStO_TextBox_fz_M22.Name = "RStO_TextBox_fz_M22"
        Me.RStO_TextBox_fz_M22.Size = New Size(124, 23)
        Me.RStO_TextBox_fz_M22.TabIndex = 121
        Me.RStO_TextBox_fz_M22.Text = "0"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label17.Location = New Point(145, 95)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New Size(36, 16)
        Me.Label17.TabIndex = 120
        Me.Label17.Text = "p    :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label18.Location = New Point(154, 74)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New Size(9, 10)
        Me.Label18.TabIndex = 119
        Me.Label18.Text = "3"
        '
        'RStO_TextBox_f3_M22
        '
        Me.RStO_TextBox_f3_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_TextBox_f3_M22.Location = New Point(202, 63)
        Me.RStO_TextBox_f3_M22.Name = "RStO_TextBox_f3_M22"
        Me.RStO_TextBox_f3_M22.Size = New Size(124, 23)
        Me.RStO_TextBox_f3_M22.TabIndex = 118
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label19.Location = New Point(146, 66)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New Size(33, 16)
        Me.Label19.TabIndex = 117
        Me.Label19.Text = "f    :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label20.Location = New Point(154, 45)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New Size(9, 10)
        Me.Label20.TabIndex = 116
        Me.Label20.Text = "2"
        '
        'RStO_TextBox_f2_M22
        '
        Me.RStO_TextBox_f2_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_TextBox_f2_M22.Location = New Point(202, 34)
        Me.RStO_TextBox_f2_M22.Name = "RStO_TextBox_f2_M22"
        Me.RStO_TextBox_f2_M22.Size = New Size(124, 23)
        Me.RStO_TextBox_f2_M22.TabIndex = 115
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label21.Location = New Point(146, 37)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New Size(33, 16)
        Me.Label21.TabIndex = 114
        Me.Label21.Text = "f    :"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New Font("Tahoma", 6.0!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label22.Location = New Point(154, 16)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New Size(9, 10)
        Me.Label22.TabIndex = 113
        Me.Label22.Text = "1"
        '
        'RStO_TextBox_f1_M22
        '
        Me.RStO_TextBox_f1_M22.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.RStO_TextBox_f1_M22.Location = New Point(202, 5)
        Me.RStO_TextBox_f1_M22.Name = "RStO_TextBox_f1_M22"
        Me.RStO_TextBox_f1_M22.Size = New Size(124, 23)
        Me.RStO_TextBox_f1_M22.TabIndex = 112
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Label23.Location = New Point(146, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New Size(33, 16)
        Me.Label23.TabIndex = 111
        Me.Label23.Text = "f    :"
        '
        'Panel_0_Startansicht
        '
        Me.Panel_0_Startansicht.BorderStyle = BorderStyle.Fixed3D
        Me.Panel_0_Startansicht.Controls.Add(Me.Label_Start_0)
        Me.Panel_0_Startansicht.Controls.Add(Me.Label_Start_3)
        Me.Panel_0_Startansicht.Controls.Add(Me.Label_Start_2)
        Me.Panel_0_Startansicht.Controls.Add(Me.Label_Start_1)
        Me.Panel_0_Startansicht.Dock = DockStyle.Fill
        Me.Panel_0_Startansicht.Location = New Point(0, 0)
        Me.Panel_0_Startansicht.Name = "Panel_0_Startansicht"
        Me.Panel_0_Startansicht.Size = New Size(984, 574)
        Me.Panel_0_Startansicht.TabIndex = 124
        '
        'Label_Start_0
        '
        Me.Label_Start_0.AutoSize = True
        Me.Label_Start_0.Location = New Point(69, 28)
        Me.Label_Start_0.Name = "Label_Start_0"
        Me.Label_Start_0.Size = New Size(473, 16)
        Me.Label_Start_0.TabIndex = 18
        Me.Label_Start_0.Text = "0- Berechnungsdatei neu anlegen oder eine vorhandene Berechnungsdatei öffnen"
        '
        'Label_Start_3
        '
        Me.Label_Start_3.AutoSize = True
        Me.Label_Start_3.Location = New Point(69, 91)
        Me.Label_Start_3.Name = "Label_Start_3"
        Me.Label_Start_3.Size = New Size(273, 16)
        Me.Label_Start_3.TabIndex = 17
        Me.Label_Start_3.Text = "3- Bauweise für Konstruktionsaufbau festlegen"
        '
        'Label_Start_2
        '
        Me.Label_Start_2.AutoSize = True
        Me.Label_Start_2.Location = New Point(69, 70)
        Me.Label_Start_2.Name = "Label_Start_2"
        Me.Label_Start_2.Size = New Size(325, 16)
        Me.Label_Start_2.TabIndex = 16
        Me.Label_Start_2.Text = "2- Mindestdicke des frostsicheren Oberbaus bestimmen"
        '
        'Label_Start_1
        '
        Me.Label_Start_1.AutoSize = True
        Me.Label_Start_1.Location = New Point(69, 49)
        Me.Label_Start_1.Name = "Label_Start_1"
        Me.Label_Start_1.Size = New Size(186, 16)
        Me.Label_Start_1.TabIndex = 15
        Me.Label_Start_1.Text = "1- Verkehrsbelastung festlegen"
        '
        'Panel_Menue
        '
        Me.Panel_Menue.Controls.Add(Me.PicBox_Help)
        Me.Panel_Menue.Controls.Add(Me.PicBox_open)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Print)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Save)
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
        Me.PicBox_Help.Location = New Point(372, 6)
        Me.PicBox_Help.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_Help.Name = "PicBox_Help"
        Me.PicBox_Help.Size = New Size(25, 25)
        Me.PicBox_Help.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Help.TabIndex = 6
        Me.PicBox_Help.TabStop = False
        '
        'PicBox_open
        '
        Me.PicBox_open.Cursor = Cursors.Hand
        Me.PicBox_open.Image = CType(resources.GetObject("PicBox_open.Image"), Image)
        Me.PicBox_open.Location = New Point(243, 6)
        Me.PicBox_open.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_open.Name = "PicBox_open"
        Me.PicBox_open.Size = New Size(25, 25)
        Me.PicBox_open.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_open.TabIndex = 5
        Me.PicBox_open.TabStop = False
        '
        'PicBox_Print
        '
        Me.PicBox_Print.Cursor = Cursors.Hand
        Me.PicBox_Print.Image = CType(resources.GetObject("PicBox_Print.Image"), Image)
        Me.PicBox_Print.Location = New Point(329, 6)
        Me.PicBox_Print.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_Print.Name = "PicBox_Print"
        Me.PicBox_Print.Size = New Size(25, 25)
        Me.PicBox_Print.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Print.TabIndex = 4
        Me.PicBox_Print.TabStop = False
        '
        'PicBox_Save
        '
        Me.PicBox_Save.Cursor = Cursors.Hand
        Me.PicBox_Save.Image = CType(resources.GetObject("PicBox_Save.Image"), Image)
        Me.PicBox_Save.Location = New Point(286, 6)
        Me.PicBox_Save.Margin = New Padding(15, 3, 3, 3)
        Me.PicBox_Save.Name = "PicBox_Save"
        Me.PicBox_Save.Size = New Size(25, 25)
        Me.PicBox_Save.SizeMode = PictureBoxSizeMode.Zoom
        Me.PicBox_Save.TabIndex = 2
        Me.PicBox_Save.TabStop = False
        '
        'PicBox_New
        '
        Me.PicBox_New.Cursor = Cursors.Hand
        Me.PicBox_New.Image = CType(resources.GetObject("PicBox_New.Image"), Image)
        Me.PicBox_New.Location = New Point(200, 6)
        Me.PicBox_New.Margin = New Padding(15, 3, 3, 3)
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
        'F_RStO_main_
        '
        Me.AutoScaleDimensions = New SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.BackColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New Size(1414, 684)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Me.Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Me.Margin = New Padding(3, 4, 3, 4)
        Me.Name = "F_RStO_main_"
        Me.Text = "F_RStO_main_"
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
        Me.Panel_RStO_Main.ResumeLayout(False)
        Me.Panel_1a_BZahl_Methode1.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.GroupBox_VBel.ResumeLayout(False)
        Me.GroupBox_VBel.PerformLayout()
        CType(Me.Num_ND, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Calc_BZahl_M1, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Auswahl_loeschen, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_unten_ausfuellen, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_DTV, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel6.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.DataGrid_B, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_2_RStO_MinDicke.ResumeLayout(False)
        Me.Panel_2_RStO_MinDicke.PerformLayout()
        Me.RStO_GroupBox_MDicke.ResumeLayout(False)
        Me.RStO_GroupBox_MDicke.PerformLayout()
        Me.RStO_GroupBox_MMDicken.ResumeLayout(False)
        Me.RStO_GroupBox_MMDicken.PerformLayout()
        Me.RStO_GroupBox_ADicke.ResumeLayout(False)
        Me.RStO_GroupBox_ADicke.PerformLayout()
        Me.Panel_3_Konstruktionsaufbau.ResumeLayout(False)
        Me.RStO_GroupBox_Vorschau.ResumeLayout(False)
        CType(Me.RStO_PicBox_Vorschau, ComponentModel.ISupportInitialize).EndInit()
        Me.RStO_GroupBox_KAufbau.ResumeLayout(False)
        Me.RStO_GroupBox_KAufbau.PerformLayout()
        Me.Panel_1b_BZahl_Methode2.ResumeLayout(False)
        Me.TableLayoutPanel_RStO_2a.ResumeLayout(False)
        Me.Panel_RStO_2a1.ResumeLayout(False)
        Me.Panel_RStO_2a1.PerformLayout()
        Me.RSTO_Panel_EDTA.ResumeLayout(False)
        Me.RStO_Panel_EDTA_Manuell.ResumeLayout(False)
        Me.RStO_Panel_EDTA_Manuell.PerformLayout()
        CType(Me.RStO_Num_LK, ComponentModel.ISupportInitialize).EndInit()
        Me.RStO_Panel_EDTA_ALK.ResumeLayout(False)
        Me.RStO_Panel_EDTA_ALK.PerformLayout()
        Me.Panel_RStO_2a2.ResumeLayout(False)
        CType(Me.RStO_DataGrid_EDTA, ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_RStO_2a3.ResumeLayout(False)
        Me.Panel_RStO_2a3.PerformLayout()
        Me.Panel_0_Startansicht.ResumeLayout(False)
        Me.Panel_0_Startansicht.PerformLayout()
        Me.Panel_Menue.ResumeLayout(False)
        CType(Me.PicBox_Help, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_open, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Print, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Save, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_New, ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Back, ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
