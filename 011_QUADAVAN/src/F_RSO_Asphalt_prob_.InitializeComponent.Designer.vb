Partial Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_Asphalt_prob_))
        TableLayoutPanel1 = New TableLayoutPanel()
        TableLayoutPanel_Status = New TableLayoutPanel()
        Panel1 = New Panel()
        PicBox_Modul = New PictureBox()
        TableLayoutPanel2 = New TableLayoutPanel()
        Panel2 = New Panel()
        Main_TextBox_RDO_Version = New TextBox()
        Main_Label_RDO_Version = New Label()
        Main_txt_Proj_akt = New TextBox()
        Main_label_Proj_akt = New Label()
        Main_txt_MDB = New TextBox()
        Main_label_MDB = New Label()
        Panel_Statusbox = New Panel()
        Label3 = New Label()
        ProgressBar1 = New ProgressBar()
        Label109 = New Label()
        Statusbox = New TextBox()
        TableLayoutPanel3 = New TableLayoutPanel()
        Panel_Status = New Panel()
        Main_txt_BMod = New Label()
        Main_PicBox_BMod = New PictureBox()
        Main_label_BMod = New Label()
        MenuStrip1 = New MenuStrip()
        DateiToolStripMenuItem = New ToolStripMenuItem()
        NeuToolStripMenuItem = New ToolStripMenuItem()
        ÖffnenToolStripMenuItem = New ToolStripMenuItem()
        SpeichernToolStripMenuItem = New ToolStripMenuItem()
        SpeichernUnterToolStripMenuItem = New ToolStripMenuItem()
        BerechnungToolStripMenuItem = New ToolStripMenuItem()
        BerechnungDurchführenToolStripMenuItem = New ToolStripMenuItem()
        BerechnungsparameterToolStripMenuItem = New ToolStripMenuItem()
        AusgabeToolStripMenuItem = New ToolStripMenuItem()
        BerichtDruckenToolStripMenuItem = New ToolStripMenuItem()
        TableLayoutPanel4 = New TableLayoutPanel()
        Panel3 = New Panel()
        Button10 = New Button()
        Button9 = New Button()
        Button8 = New Button()
        Button7 = New Button()
        Button6 = New Button()
        Button5 = New Button()
        Button4 = New Button()
        Button3 = New Button()
        Button2 = New Button()
        Button1 = New Button()
        Panel_RSO_Main = New Panel()
        Panel_0_Startansicht = New Panel()
        Label11 = New Label()
        Label10 = New Label()
        Label9 = New Label()
        Label8 = New Label()
        Label5 = New Label()
        Label4 = New Label()
        Label_Start_0 = New Label()
        Label_Start_3 = New Label()
        Label_Start_2 = New Label()
        Label_Start_1 = New Label()
        Panel_2_Disk_SDicke = New Panel()
        Prob_GroupBox_AuswSDicke = New GroupBox()
        Prob_TextBox_DatSDicke = New TextBox()
        Prog_Label_DatSDicke = New Label()
        Prob_Button_SDicke = New Button()
        Prob_GroupBox_DiskrSDicke = New GroupBox()
        Prob_DataGrid_SDicke_Diskr = New DataGridView()
        DataGridViewTextBoxColumn86 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn89 = New DataGridViewTextBoxColumn()
        Column37 = New DataGridViewTextBoxColumn()
        Column38 = New DataGridViewTextBoxColumn()
        DataGridViewButtonColumn1 = New DataGridViewButtonColumn()
        DataGridViewButtonColumn2 = New DataGridViewButtonColumn()
        DataGridViewButtonColumn3 = New DataGridViewButtonColumn()
        Panel_9_ProbErg = New Panel()
        Prob_GroupBox_ErgProb = New GroupBox()
        Prob_DataGrid_Erg_EDaten = New DataGridView()
        DataGridViewTextBoxColumn16 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn18 = New DataGridViewTextBoxColumn()
        Prob_Chart_Erg = New DataVisualization.Charting.Chart()
        Prob_Label_AusfW = New Label()
        Prob_DataGrid_Erg = New DataGridView()
        DataGridViewTextBoxColumn87 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn88 = New DataGridViewTextBoxColumn()
        Panel_10_ProbErgEinzel = New Panel()
        Prob_Erg_txt_IDVaria = New TextBox()
        Prob_Label_IDKAufbau = New Label()
        Prob_Button_EinzAW_aktualisieren = New Button()
        Prob_Chart_Erg_einzel = New DataVisualization.Charting.Chart()
        Prob_Label_ErmStatus = New Label()
        Prob_GroupBox_AusDErm = New GroupBox()
        Prob_Erg_DataGrid_Erm = New DataGridView()
        DataGridViewTextBoxColumn93 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn94 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn95 = New DataGridViewTextBoxColumn()
        DataGridViewComboBoxColumn9 = New DataGridViewComboBoxColumn()
        Column41 = New DataGridViewTextBoxColumn()
        Prob_GroupBoxAusDSDicke = New GroupBox()
        Prob_Erg_DataGrid_SDicke = New DataGridView()
        DataGridViewTextBoxColumn97 = New DataGridViewTextBoxColumn()
        Column39 = New DataGridViewComboBoxColumn()
        Column42 = New DataGridViewTextBoxColumn()
        Prob_GroupBox_AusDSteif = New GroupBox()
        Prob_Erg_DataGrid_MasterE = New DataGridView()
        DataGridViewTextBoxColumn90 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn91 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn92 = New DataGridViewTextBoxColumn()
        DataGridViewButtonColumn4 = New DataGridViewComboBoxColumn()
        Column40 = New DataGridViewTextBoxColumn()
        Panel_7_Nutzungsdauer = New Panel()
        GroupBox_maxAusfW = New GroupBox()
        NumUpDown_AusfW = New NumericUpDown()
        TextBox2 = New TextBox()
        Prob_Label_maxAusWE = New Label()
        Label_maxAusfW = New Label()
        GroupBox_ND = New GroupBox()
        TextBox1 = New TextBox()
        Label_ND_Jahre = New Label()
        TextBox_ND = New TextBox()
        Label317 = New Label()
        Panel_4_NP = New Panel()
        CheckBox_NP_Sub_ADS_ABS = New CheckBox()
        Label_NP_Sub_ADS_ABS = New Label()
        DataGrid_NP = New DataGridView()
        Column4 = New DataGridViewTextBoxColumn()
        DataGridViewComboBoxColumn3 = New DataGridViewComboBoxColumn()
        DataGridViewTextBoxColumn7 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn8 = New DataGridViewTextBoxColumn()
        DataGridViewComboBoxColumn4 = New DataGridViewComboBoxColumn()
        Column1 = New DataGridViewTextBoxColumn()
        Column2 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn9 = New DataGridViewTextBoxColumn()
        Column5 = New DataGridViewTextBoxColumn()
        Button_NP_bearbeiten = New Button()
        Panel_8_Anpassungsfaktoren = New Panel()
        GroupBox_RDO_Q_Beanspr = New GroupBox()
        RDO_Q_ComboBox_Beanspr = New ComboBox()
        Label17 = New Label()
        GroupBox_ParaRDO_A = New GroupBox()
        Combo_ADS_Bauweise = New ComboBox()
        TextBox_ADS_AF = New TextBox()
        Label_F_ADS = New Label()
        Combo_ABS_Bauweise = New ComboBox()
        TextBox_ABS_AF = New TextBox()
        Label_F_ABS = New Label()
        Label_Nachweis = New Label()
        Combo_SichBeiWert_Boden = New ComboBox()
        Combo_SichBeiWert_HGT = New ComboBox()
        Label_SBed = New Label()
        Combo_SichBeiWert_SoB = New ComboBox()
        Label_SB = New Label()
        Label_Bauweise = New Label()
        Combo_ASP_Bauweise = New ComboBox()
        Label_AF = New Label()
        TextBox_F_Boden = New TextBox()
        Label_F_Boden1 = New Label()
        TextBox_F_HGT = New TextBox()
        Label_F_HGT1 = New Label()
        TextBox_F_SoB = New TextBox()
        Label_F_SoB1 = New Label()
        TextBox_ASP_AF = New TextBox()
        Label_F_ASP1 = New Label()
        Panel_5_Verkehr = New Panel()
        GroupBox_ALK_Diagramm = New GroupBox()
        Chart_H_ALK = New DataVisualization.Charting.Chart()
        GroupBox_ALK = New GroupBox()
        Label_ALK = New Label()
        Combo_H_ALK = New ComboBox()
        GroupBox_VBel = New GroupBox()
        Label1 = New Label()
        Label_JdVerkF = New Label()
        TextBox_JdVerkF = New TextBox()
        Button_DTV_variabel = New Button()
        Button_DTV = New Button()
        Button_fz = New Button()
        Button_f3 = New Button()
        Button_f2 = New Button()
        Button_f1 = New Button()
        Button_fa = New Button()
        Label206 = New Label()
        TextBox_fz = New TextBox()
        Label207 = New Label()
        Label208 = New Label()
        TextBox_f3 = New TextBox()
        Label209 = New Label()
        Label210 = New Label()
        TextBox_f2 = New TextBox()
        Label211 = New Label()
        Label212 = New Label()
        TextBox_f1 = New TextBox()
        Label213 = New Label()
        Label214 = New Label()
        TextBox_fA = New TextBox()
        Label215 = New Label()
        Label216 = New Label()
        TextBox_DTVSV = New TextBox()
        Label217 = New Label()
        Panel_3_Disk_Mat = New Panel()
        Prob_GroupBox_DiskrMat = New GroupBox()
        Prob_DataGrid_Material_Diskr = New DataGridView()
        DataGridViewTextBoxColumn83 = New DataGridViewTextBoxColumn()
        DataGridViewComboBoxColumn8 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn84 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn85 = New DataGridViewTextBoxColumn()
        Column34 = New DataGridViewTextBoxColumn()
        Column36 = New DataGridViewTextBoxColumn()
        Column31 = New DataGridViewTextBoxColumn()
        Column32 = New DataGridViewButtonColumn()
        Column33 = New DataGridViewButtonColumn()
        Column35 = New DataGridViewButtonColumn()
        Panel_1_KAufbau = New Panel()
        GroupBox_Vorschau = New GroupBox()
        Picbox_Vorschau = New PictureBox()
        GroupBox_KAufbau = New GroupBox()
        Button_MDicke_RStO = New Button()
        DataGrid_Schichtenverbund = New DataGridView()
        Column3 = New DataGridViewComboBoxColumn()
        Button_KAufbau_Bearbeiten = New Button()
        Label315 = New Label()
        DataGrid_KAufbau = New DataGridView()
        DataGridViewTextBoxColumn12 = New DataGridViewTextBoxColumn()
        DataGridViewComboBoxColumn2 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn13 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn14 = New DataGridViewTextBoxColumn()
        TextBox_Dicke_OBB = New TextBox()
        Label_Dicke_OBB = New Label()
        Panel_6_Temperaturzone = New Panel()
        GroupBox1 = New GroupBox()
        Chart_H_TOF = New DataVisualization.Charting.Chart()
        GroupBox_TOF = New GroupBox()
        Label_Auswahl_TOF = New Label()
        Label_TOF = New Label()
        Combo_ncT_RDO = New ComboBox()
        Combo_H_TOF = New ComboBox()
        Panel_XX_BerModell = New Panel()
        DataGrid_Subschichten = New DataGridView()
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        DataGridViewComboBoxColumn1 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
        Button_SubBearbeiten = New Button()
        Panel_XX_DimErg = New Panel()
        GroupBox_Erg = New GroupBox()
        DataGrid_Erg_Eingangsdaten = New DataGridView()
        Column6 = New DataGridViewTextBoxColumn()
        Column7 = New DataGridViewTextBoxColumn()
        TextBox_AW_NP = New TextBox()
        Combo_NP = New ComboBox()
        Label_Erg_Ausgabe_NP = New Label()
        Label_Erg_Ermüdungsstatus = New Label()
        Chart_Erg = New DataVisualization.Charting.Chart()
        DataGrid_Erg = New DataGridView()
        DataGridViewTextBoxColumn10 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn11 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn15 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn17 = New DataGridViewTextBoxColumn()
        Panel_RStO_MinDicke = New Panel()
        RStO_GroupBox_MDicke = New GroupBox()
        RStO_Button_MDuebernehmen = New Button()
        Label295 = New Label()
        RStO_txt_MinDicke = New TextBox()
        RStO_Label_MinDicke = New Label()
        RStO_GroupBox_MMDicken = New GroupBox()
        RStO_Combo_Grad = New ComboBox()
        RStO_Combo_Wasser = New ComboBox()
        RStO_Combo_KlimaU = New ComboBox()
        RStO_Combo_FZone = New ComboBox()
        RStO_Combo_Rand = New ComboBox()
        RStO_Label_Zeile = New Label()
        Label6 = New Label()
        RStO_txt_KlimaU_Wert = New TextBox()
        Label293 = New Label()
        RStO_txt_Rand_Wert = New TextBox()
        Label292 = New Label()
        RStO_txt_Wasser_Wert = New TextBox()
        Label291 = New Label()
        RStO_txt_Grad_Wert = New TextBox()
        Label290 = New Label()
        RStO_txt_FZone_Wert = New TextBox()
        RStO_Label_MMDicke = New Label()
        RStO_Label_KlimaU = New Label()
        RStO_Label_Rand = New Label()
        RStO_Label_Wasser = New Label()
        RStO_Label_Grad = New Label()
        RStO_Label_FZone = New Label()
        RStO_GroupBox_ADicke = New GroupBox()
        Label7 = New Label()
        RStO_Combo_FEK = New ComboBox()
        RStO_Label_ADicke = New Label()
        RStO_txt_ADicke = New TextBox()
        RStO_Label_FEK = New Label()
        RStO_Combo_BKL = New ComboBox()
        RStO_Label_BKL = New Label()
        RStO_Label_Mindestdicke = New Label()
        Panel_Menue = New Panel()
        PicBox_Help = New PictureBox()
        PicBox_open = New PictureBox()
        PicBox_Print = New PictureBox()
        PicBox_Calc = New PictureBox()
        PicBox_Save = New PictureBox()
        PicBox_New = New PictureBox()
        PicBox_Back = New PictureBox()
        TableLayoutPanel1.SuspendLayout()
        TableLayoutPanel_Status.SuspendLayout()
        Panel1.SuspendLayout()
        CType(PicBox_Modul, ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel2.SuspendLayout()
        Panel2.SuspendLayout()
        Panel_Statusbox.SuspendLayout()
        TableLayoutPanel3.SuspendLayout()
        Panel_Status.SuspendLayout()
        CType(Main_PicBox_BMod, ComponentModel.ISupportInitialize).BeginInit()
        MenuStrip1.SuspendLayout()
        TableLayoutPanel4.SuspendLayout()
        Panel3.SuspendLayout()
        Panel_RSO_Main.SuspendLayout()
        Panel_0_Startansicht.SuspendLayout()
        Panel_2_Disk_SDicke.SuspendLayout()
        Prob_GroupBox_AuswSDicke.SuspendLayout()
        Prob_GroupBox_DiskrSDicke.SuspendLayout()
        CType(Prob_DataGrid_SDicke_Diskr, ComponentModel.ISupportInitialize).BeginInit()
        Panel_9_ProbErg.SuspendLayout()
        Prob_GroupBox_ErgProb.SuspendLayout()
        CType(Prob_DataGrid_Erg_EDaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(Prob_Chart_Erg, ComponentModel.ISupportInitialize).BeginInit()
        CType(Prob_DataGrid_Erg, ComponentModel.ISupportInitialize).BeginInit()
        Panel_10_ProbErgEinzel.SuspendLayout()
        CType(Prob_Chart_Erg_einzel, ComponentModel.ISupportInitialize).BeginInit()
        Prob_GroupBox_AusDErm.SuspendLayout()
        CType(Prob_Erg_DataGrid_Erm, ComponentModel.ISupportInitialize).BeginInit()
        Prob_GroupBoxAusDSDicke.SuspendLayout()
        CType(Prob_Erg_DataGrid_SDicke, ComponentModel.ISupportInitialize).BeginInit()
        Prob_GroupBox_AusDSteif.SuspendLayout()
        CType(Prob_Erg_DataGrid_MasterE, ComponentModel.ISupportInitialize).BeginInit()
        Panel_7_Nutzungsdauer.SuspendLayout()
        GroupBox_maxAusfW.SuspendLayout()
        CType(NumUpDown_AusfW, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox_ND.SuspendLayout()
        Panel_4_NP.SuspendLayout()
        CType(DataGrid_NP, ComponentModel.ISupportInitialize).BeginInit()
        Panel_8_Anpassungsfaktoren.SuspendLayout()
        GroupBox_RDO_Q_Beanspr.SuspendLayout()
        GroupBox_ParaRDO_A.SuspendLayout()
        Panel_5_Verkehr.SuspendLayout()
        GroupBox_ALK_Diagramm.SuspendLayout()
        CType(Chart_H_ALK, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox_ALK.SuspendLayout()
        GroupBox_VBel.SuspendLayout()
        Panel_3_Disk_Mat.SuspendLayout()
        Prob_GroupBox_DiskrMat.SuspendLayout()
        CType(Prob_DataGrid_Material_Diskr, ComponentModel.ISupportInitialize).BeginInit()
        Panel_1_KAufbau.SuspendLayout()
        GroupBox_Vorschau.SuspendLayout()
        CType(Picbox_Vorschau, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox_KAufbau.SuspendLayout()
        CType(DataGrid_Schichtenverbund, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGrid_KAufbau, ComponentModel.ISupportInitialize).BeginInit()
        Panel_6_Temperaturzone.SuspendLayout()
        GroupBox1.SuspendLayout()
        CType(Chart_H_TOF, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox_TOF.SuspendLayout()
        Panel_XX_BerModell.SuspendLayout()
        CType(DataGrid_Subschichten, ComponentModel.ISupportInitialize).BeginInit()
        Panel_XX_DimErg.SuspendLayout()
        GroupBox_Erg.SuspendLayout()
        CType(DataGrid_Erg_Eingangsdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(Chart_Erg, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGrid_Erg, ComponentModel.ISupportInitialize).BeginInit()
        Panel_RStO_MinDicke.SuspendLayout()
        RStO_GroupBox_MDicke.SuspendLayout()
        RStO_GroupBox_MMDicken.SuspendLayout()
        RStO_GroupBox_ADicke.SuspendLayout()
        Panel_Menue.SuspendLayout()
        CType(PicBox_Help, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_open, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Print, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Calc, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Save, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_New, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Back, ComponentModel.ISupportInitialize).BeginInit()
        SuspendLayout()
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 230F))
        TableLayoutPanel1.Controls.Add(TableLayoutPanel_Status, 1, 0)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel3, 0, 0)
        TableLayoutPanel1.Dock = DockStyle.Fill
        TableLayoutPanel1.Location = New Point(0, 0)
        TableLayoutPanel1.Margin = New Padding(0)
        TableLayoutPanel1.Name = "TableLayoutPanel1"
        TableLayoutPanel1.RowCount = 1
        TableLayoutPanel1.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.Size = New Size(1425, 643)
        TableLayoutPanel1.TabIndex = 3
        ' 
        ' TableLayoutPanel_Status
        ' 
        TableLayoutPanel_Status.ColumnCount = 1
        TableLayoutPanel_Status.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel_Status.Controls.Add(Panel1, 0, 0)
        TableLayoutPanel_Status.Controls.Add(TableLayoutPanel2, 0, 1)
        TableLayoutPanel_Status.Dock = DockStyle.Fill
        TableLayoutPanel_Status.Location = New Point(1195, 0)
        TableLayoutPanel_Status.Margin = New Padding(0)
        TableLayoutPanel_Status.Name = "TableLayoutPanel_Status"
        TableLayoutPanel_Status.RowCount = 3
        TableLayoutPanel_Status.RowStyles.Add(New RowStyle(SizeType.Absolute, 100F))
        TableLayoutPanel_Status.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel_Status.RowStyles.Add(New RowStyle(SizeType.Absolute, 25F))
        TableLayoutPanel_Status.Size = New Size(230, 643)
        TableLayoutPanel_Status.TabIndex = 1
        ' 
        ' Panel1
        ' 
        Panel1.Controls.Add(PicBox_Modul)
        Panel1.Dock = DockStyle.Fill
        Panel1.Location = New Point(3, 3)
        Panel1.Name = "Panel1"
        Panel1.Size = New Size(224, 94)
        Panel1.TabIndex = 0
        ' 
        ' PicBox_Modul
        ' 
        PicBox_Modul.Image = CType(resources.GetObject("PicBox_Modul.Image"), Image)
        PicBox_Modul.Location = New Point(95, 9)
        PicBox_Modul.Name = "PicBox_Modul"
        PicBox_Modul.Size = New Size(120, 75)
        PicBox_Modul.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Modul.TabIndex = 15
        PicBox_Modul.TabStop = False
        ' 
        ' TableLayoutPanel2
        ' 
        TableLayoutPanel2.ColumnCount = 1
        TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel2.Controls.Add(Panel2, 0, 0)
        TableLayoutPanel2.Controls.Add(Panel_Statusbox, 0, 2)
        TableLayoutPanel2.Dock = DockStyle.Fill
        TableLayoutPanel2.Location = New Point(0, 100)
        TableLayoutPanel2.Margin = New Padding(0)
        TableLayoutPanel2.Name = "TableLayoutPanel2"
        TableLayoutPanel2.RowCount = 3
        TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Absolute, 250F))
        TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel2.RowStyles.Add(New RowStyle(SizeType.Absolute, 300F))
        TableLayoutPanel2.Size = New Size(230, 518)
        TableLayoutPanel2.TabIndex = 1
        ' 
        ' Panel2
        ' 
        Panel2.Controls.Add(Main_TextBox_RDO_Version)
        Panel2.Controls.Add(Main_Label_RDO_Version)
        Panel2.Controls.Add(Main_txt_Proj_akt)
        Panel2.Controls.Add(Main_label_Proj_akt)
        Panel2.Controls.Add(Main_txt_MDB)
        Panel2.Controls.Add(Main_label_MDB)
        Panel2.Dock = DockStyle.Fill
        Panel2.Location = New Point(3, 3)
        Panel2.Name = "Panel2"
        Panel2.Size = New Size(224, 244)
        Panel2.TabIndex = 1
        ' 
        ' Main_TextBox_RDO_Version
        ' 
        Main_TextBox_RDO_Version.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_TextBox_RDO_Version.Location = New Point(3, 76)
        Main_TextBox_RDO_Version.Name = "Main_TextBox_RDO_Version"
        Main_TextBox_RDO_Version.ReadOnly = True
        Main_TextBox_RDO_Version.Size = New Size(220, 23)
        Main_TextBox_RDO_Version.TabIndex = 18
        Main_TextBox_RDO_Version.Text = "-undefiniert-"
        ' 
        ' Main_Label_RDO_Version
        ' 
        Main_Label_RDO_Version.AutoSize = True
        Main_Label_RDO_Version.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_Label_RDO_Version.Location = New Point(3, 54)
        Main_Label_RDO_Version.Margin = New Padding(3)
        Main_Label_RDO_Version.Name = "Main_Label_RDO_Version"
        Main_Label_RDO_Version.Size = New Size(91, 16)
        Main_Label_RDO_Version.TabIndex = 17
        Main_Label_RDO_Version.Text = "RDO Ausgabe:"
        ' 
        ' Main_txt_Proj_akt
        ' 
        Main_txt_Proj_akt.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_txt_Proj_akt.Location = New Point(3, 25)
        Main_txt_Proj_akt.Name = "Main_txt_Proj_akt"
        Main_txt_Proj_akt.ReadOnly = True
        Main_txt_Proj_akt.Size = New Size(220, 23)
        Main_txt_Proj_akt.TabIndex = 16
        Main_txt_Proj_akt.Text = "-keine RDO Datei geladen-"
        ' 
        ' Main_label_Proj_akt
        ' 
        Main_label_Proj_akt.AutoSize = True
        Main_label_Proj_akt.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_label_Proj_akt.Location = New Point(3, 3)
        Main_label_Proj_akt.Margin = New Padding(3)
        Main_label_Proj_akt.Name = "Main_label_Proj_akt"
        Main_label_Proj_akt.Size = New Size(110, 16)
        Main_label_Proj_akt.TabIndex = 15
        Main_label_Proj_akt.Text = "RDO Projektdatei:"
        ' 
        ' Main_txt_MDB
        ' 
        Main_txt_MDB.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_txt_MDB.Location = New Point(3, 127)
        Main_txt_MDB.Name = "Main_txt_MDB"
        Main_txt_MDB.ReadOnly = True
        Main_txt_MDB.Size = New Size(220, 23)
        Main_txt_MDB.TabIndex = 14
        Main_txt_MDB.Text = "-keine MDB geladen-"
        ' 
        ' Main_label_MDB
        ' 
        Main_label_MDB.AutoSize = True
        Main_label_MDB.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_label_MDB.Location = New Point(3, 105)
        Main_label_MDB.Margin = New Padding(3)
        Main_label_MDB.Name = "Main_label_MDB"
        Main_label_MDB.Size = New Size(118, 16)
        Main_label_MDB.TabIndex = 13
        Main_label_MDB.Text = "Materialdatenbank:"
        ' 
        ' Panel_Statusbox
        ' 
        Panel_Statusbox.Controls.Add(Label3)
        Panel_Statusbox.Controls.Add(ProgressBar1)
        Panel_Statusbox.Controls.Add(Label109)
        Panel_Statusbox.Controls.Add(Statusbox)
        Panel_Statusbox.Dock = DockStyle.Fill
        Panel_Statusbox.Location = New Point(3, 221)
        Panel_Statusbox.Name = "Panel_Statusbox"
        Panel_Statusbox.Size = New Size(224, 294)
        Panel_Statusbox.TabIndex = 0
        ' 
        ' Label3
        ' 
        Label3.AutoSize = True
        Label3.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label3.Location = New Point(3, 258)
        Label3.Margin = New Padding(3, 3, 0, 0)
        Label3.Name = "Label3"
        Label3.Size = New Size(49, 16)
        Label3.TabIndex = 13
        Label3.Text = "Status:"
        ' 
        ' ProgressBar1
        ' 
        ProgressBar1.Location = New Point(3, 277)
        ProgressBar1.Name = "ProgressBar1"
        ProgressBar1.Size = New Size(220, 15)
        ProgressBar1.TabIndex = 12
        ' 
        ' Label109
        ' 
        Label109.AutoSize = True
        Label109.Font = New Font("Tahoma", 9.75F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Label109.Location = New Point(3, 3)
        Label109.Margin = New Padding(3, 3, 0, 0)
        Label109.Name = "Label109"
        Label109.Size = New Size(69, 16)
        Label109.TabIndex = 10
        Label109.Text = "Statusbox:"
        ' 
        ' Statusbox
        ' 
        Statusbox.BackColor = Color.WhiteSmoke
        Statusbox.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Statusbox.Location = New Point(1, 22)
        Statusbox.Multiline = True
        Statusbox.Name = "Statusbox"
        Statusbox.ReadOnly = True
        Statusbox.ScrollBars = ScrollBars.Vertical
        Statusbox.Size = New Size(220, 230)
        Statusbox.TabIndex = 9
        ' 
        ' TableLayoutPanel3
        ' 
        TableLayoutPanel3.ColumnCount = 1
        TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel3.Controls.Add(Panel_Status, 0, 3)
        TableLayoutPanel3.Controls.Add(MenuStrip1, 0, 0)
        TableLayoutPanel3.Controls.Add(TableLayoutPanel4, 0, 2)
        TableLayoutPanel3.Controls.Add(Panel_Menue, 0, 1)
        TableLayoutPanel3.Dock = DockStyle.Fill
        TableLayoutPanel3.Location = New Point(0, 0)
        TableLayoutPanel3.Margin = New Padding(0)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = 4
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Absolute, 25F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Absolute, 40F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel3.RowStyles.Add(New RowStyle(SizeType.Absolute, 25F))
        TableLayoutPanel3.Size = New Size(1195, 643)
        TableLayoutPanel3.TabIndex = 2
        ' 
        ' Panel_Status
        ' 
        Panel_Status.Controls.Add(Main_txt_BMod)
        Panel_Status.Controls.Add(Main_PicBox_BMod)
        Panel_Status.Controls.Add(Main_label_BMod)
        Panel_Status.Dock = DockStyle.Fill
        Panel_Status.Location = New Point(0, 618)
        Panel_Status.Margin = New Padding(0)
        Panel_Status.Name = "Panel_Status"
        Panel_Status.Size = New Size(1195, 25)
        Panel_Status.TabIndex = 3
        ' 
        ' Main_txt_BMod
        ' 
        Main_txt_BMod.AutoSize = True
        Main_txt_BMod.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_txt_BMod.Location = New Point(115, 6)
        Main_txt_BMod.Name = "Main_txt_BMod"
        Main_txt_BMod.Size = New Size(56, 13)
        Main_txt_BMod.TabIndex = 3
        Main_txt_BMod.Text = "Anwender"
        ' 
        ' Main_PicBox_BMod
        ' 
        Main_PicBox_BMod.Image = CType(resources.GetObject("Main_PicBox_BMod.Image"), Image)
        Main_PicBox_BMod.Location = New Point(96, 4)
        Main_PicBox_BMod.Margin = New Padding(0)
        Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Main_PicBox_BMod.Size = New Size(16, 16)
        Main_PicBox_BMod.TabIndex = 2
        Main_PicBox_BMod.TabStop = False
        ' 
        ' Main_label_BMod
        ' 
        Main_label_BMod.AutoSize = True
        Main_label_BMod.Font = New Font("Tahoma", 8.25F, FontStyle.Regular, GraphicsUnit.Point, CByte(0))
        Main_label_BMod.Location = New Point(8, 6)
        Main_label_BMod.Name = "Main_label_BMod"
        Main_label_BMod.Size = New Size(85, 13)
        Main_label_BMod.TabIndex = 1
        Main_label_BMod.Text = "Benutzermodus:"
        ' 
        ' MenuStrip1
        ' 
        MenuStrip1.Items.AddRange(New ToolStripItem() {DateiToolStripMenuItem, BerechnungToolStripMenuItem, AusgabeToolStripMenuItem})
        MenuStrip1.Location = New Point(0, 0)
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.Size = New Size(1195, 24)
        MenuStrip1.TabIndex = 0
        MenuStrip1.Text = "MenuStrip1"
        ' 
        ' DateiToolStripMenuItem
        ' 
        DateiToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {NeuToolStripMenuItem, ÖffnenToolStripMenuItem, SpeichernToolStripMenuItem, SpeichernUnterToolStripMenuItem})
        DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        DateiToolStripMenuItem.Size = New Size(46, 20)
        DateiToolStripMenuItem.Text = "Datei"
        ' 
        ' NeuToolStripMenuItem
        ' 
        NeuToolStripMenuItem.Image = CType(resources.GetObject("NeuToolStripMenuItem.Image"), Image)
        NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        NeuToolStripMenuItem.Size = New Size(157, 22)
        NeuToolStripMenuItem.Text = "Neu"
        ' 
        ' ÖffnenToolStripMenuItem
        ' 
        ÖffnenToolStripMenuItem.Image = CType(resources.GetObject("ÖffnenToolStripMenuItem.Image"), Image)
        ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        ÖffnenToolStripMenuItem.Size = New Size(157, 22)
        ÖffnenToolStripMenuItem.Text = "Öffnen"
        ' 
        ' SpeichernToolStripMenuItem
        ' 
        SpeichernToolStripMenuItem.Image = CType(resources.GetObject("SpeichernToolStripMenuItem.Image"), Image)
        SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        SpeichernToolStripMenuItem.Size = New Size(157, 22)
        SpeichernToolStripMenuItem.Text = "Speichern"
        ' 
        ' SpeichernUnterToolStripMenuItem
        ' 
        SpeichernUnterToolStripMenuItem.Image = CType(resources.GetObject("SpeichernUnterToolStripMenuItem.Image"), Image)
        SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        SpeichernUnterToolStripMenuItem.Size = New Size(157, 22)
        SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
        ' 
        ' BerechnungToolStripMenuItem
        ' 
        BerechnungToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {BerechnungDurchführenToolStripMenuItem, BerechnungsparameterToolStripMenuItem})
        BerechnungToolStripMenuItem.Name = "BerechnungToolStripMenuItem"
        BerechnungToolStripMenuItem.Size = New Size(83, 20)
        BerechnungToolStripMenuItem.Text = "Berechnung"
        ' 
        ' BerechnungDurchführenToolStripMenuItem
        ' 
        BerechnungDurchführenToolStripMenuItem.Image = CType(resources.GetObject("BerechnungDurchführenToolStripMenuItem.Image"), Image)
        BerechnungDurchführenToolStripMenuItem.Name = "BerechnungDurchführenToolStripMenuItem"
        BerechnungDurchführenToolStripMenuItem.Size = New Size(207, 22)
        BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
        ' 
        ' BerechnungsparameterToolStripMenuItem
        ' 
        BerechnungsparameterToolStripMenuItem.Image = CType(resources.GetObject("BerechnungsparameterToolStripMenuItem.Image"), Image)
        BerechnungsparameterToolStripMenuItem.Name = "BerechnungsparameterToolStripMenuItem"
        BerechnungsparameterToolStripMenuItem.Size = New Size(207, 22)
        BerechnungsparameterToolStripMenuItem.Text = "Berechnungsparameter"
        ' 
        ' AusgabeToolStripMenuItem
        ' 
        AusgabeToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {BerichtDruckenToolStripMenuItem})
        AusgabeToolStripMenuItem.Name = "AusgabeToolStripMenuItem"
        AusgabeToolStripMenuItem.Size = New Size(65, 20)
        AusgabeToolStripMenuItem.Text = "Ausgabe"
        ' 
        ' BerichtDruckenToolStripMenuItem
        ' 
        BerichtDruckenToolStripMenuItem.Image = CType(resources.GetObject("BerichtDruckenToolStripMenuItem.Image"), Image)
        BerichtDruckenToolStripMenuItem.Name = "BerichtDruckenToolStripMenuItem"
        BerichtDruckenToolStripMenuItem.Size = New Size(157, 22)
        BerichtDruckenToolStripMenuItem.Text = "Bericht drucken"
        ' 
        ' TableLayoutPanel4
        ' 
        TableLayoutPanel4.ColumnCount = 2
        TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 200F))
        TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel4.Controls.Add(Panel3, 0, 0)
        TableLayoutPanel4.Controls.Add(Panel_RSO_Main, 1, 0)
        TableLayoutPanel4.Dock = DockStyle.Fill
        TableLayoutPanel4.Location = New Point(0, 65)
        TableLayoutPanel4.Margin = New Padding(0)
        TableLayoutPanel4.Name = "TableLayoutPanel4"
        TableLayoutPanel4.RowCount = 2
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Percent, 100F))
        TableLayoutPanel4.RowStyles.Add(New RowStyle(SizeType.Absolute, 20F))
        TableLayoutPanel4.Size = New Size(1195, 553)
        TableLayoutPanel4.TabIndex = 1
        ' 
        ' Panel3
        ' 
        Panel3.Controls.Add(Button10)
        Panel3.Controls.Add(Button9)
        Panel3.Controls.Add(Button8)
        Panel3.Controls.Add(Button7)
        Panel3.Controls.Add(Button6)
        Panel3.Controls.Add(Button5)
        Panel3.Controls.Add(Button4)
        Panel3.Controls.Add(Button3)
        Panel3.Controls.Add(Button2)
        Panel3.Controls.Add(Button1)
        Panel3.Dock = DockStyle.Fill
        Panel3.Location = New Point(3, 3)
        Panel3.Name = "Panel3"
        Panel3.Size = New Size(194, 527)
        Panel3.TabIndex = 0
        ' 
        ' Button10
        ' 
        Button10.BackColor = Color.Gainsboro
        Button10.Image = CType(resources.GetObject("Button10.Image"), Image)
        Button10.ImageAlign = ContentAlignment.MiddleRight
        Button10.Location = New Point(9, 352)
        Button10.Name = "Button10"
        Button10.Size = New Size(182, 31)
        Button10.TabIndex = 9
        Button10.Text = "Button10"
        Button10.TextAlign = ContentAlignment.MiddleLeft
        Button10.UseVisualStyleBackColor = False
        ' 
        ' Button9
        ' 
        Button9.BackColor = Color.Gainsboro
        Button9.Image = CType(resources.GetObject("Button9.Image"), Image)
        Button9.ImageAlign = ContentAlignment.MiddleRight
        Button9.Location = New Point(9, 315)
        Button9.Name = "Button9"
        Button9.Size = New Size(182, 31)
        Button9.TabIndex = 8
        Button9.Text = "Button9"
        Button9.TextAlign = ContentAlignment.MiddleLeft
        Button9.UseVisualStyleBackColor = False
        ' 
        ' Button8
        ' 
        Button8.BackColor = Color.Gainsboro
        Button8.Image = CType(resources.GetObject("Button8.Image"), Image)
        Button8.ImageAlign = ContentAlignment.MiddleRight
        Button8.Location = New Point(9, 278)
        Button8.Name = "Button8"
        Button8.Size = New Size(182, 31)
        Button8.TabIndex = 7
        Button8.Text = "Button8"
        Button8.TextAlign = ContentAlignment.MiddleLeft
        Button8.UseVisualStyleBackColor = False
        ' 
        ' Button7
        ' 
        Button7.BackColor = Color.Gainsboro
        Button7.Image = CType(resources.GetObject("Button7.Image"), Image)
        Button7.ImageAlign = ContentAlignment.MiddleRight
        Button7.Location = New Point(9, 242)
        Button7.Name = "Button7"
        Button7.Size = New Size(182, 31)
        Button7.TabIndex = 6
        Button7.Text = "Button7"
        Button7.TextAlign = ContentAlignment.MiddleLeft
        Button7.UseVisualStyleBackColor = False
        ' 
        ' Button6
        ' 
        Button6.BackColor = Color.Gainsboro
        Button6.Image = CType(resources.GetObject("Button6.Image"), Image)
        Button6.ImageAlign = ContentAlignment.MiddleRight
        Button6.Location = New Point(9, 205)
        Button6.Name = "Button6"
        Button6.Size = New Size(182, 31)
        Button6.TabIndex = 5
        Button6.Text = "Button6"
        Button6.TextAlign = ContentAlignment.MiddleLeft
        Button6.UseVisualStyleBackColor = False
        ' 
        ' Button5
        ' 
        Button5.BackColor = Color.Gainsboro
        Button5.Image = CType(resources.GetObject("Button5.Image"), Image)
        Button5.ImageAlign = ContentAlignment.MiddleRight
        Button5.Location = New Point(9, 168)
        Button5.Name = "Button5"
        Button5.Size = New Size(182, 31)
        Button5.TabIndex = 4
        Button5.Text = "Button5"
        Button5.TextAlign = ContentAlignment.MiddleLeft
        Button5.UseVisualStyleBackColor = False
        ' 
        ' Button4
        ' 
        Button4.BackColor = Color.Gainsboro
        Button4.Image = CType(resources.GetObject("Button4.Image"), Image)
        Button4.ImageAlign = ContentAlignment.MiddleRight
        Button4.Location = New Point(9, 131)
        Button4.Name = "Button4"
        Button4.Size = New Size(182, 31)
        Button4.TabIndex = 3
        Button4.Text = "Button4"
        Button4.TextAlign = ContentAlignment.MiddleLeft
        Button4.UseVisualStyleBackColor = False
        ' 
        ' Button3
        ' 
        Button3.BackColor = Color.Gainsboro
        Button3.Image = CType(resources.GetObject("Button3.Image"), Image)
        Button3.ImageAlign = ContentAlignment.MiddleRight
        Button3.Location = New Point(9, 94)
        Button3.Name = "Button3"
        Button3.Size = New Size(182, 31)
        Button3.TabIndex = 2
        Button3.Text = "Button3"
        Button3.TextAlign = ContentAlignment.MiddleLeft
        Button3.UseVisualStyleBackColor = False
        ' 
        ' Button2
        ' 
        Button2.BackColor = Color.Gainsboro
        Button2.Image = CType(resources.GetObject("Button2.Image"), Image)
        Button2.ImageAlign = ContentAlignment.MiddleRight
        Button2.Location = New Point(9, 57)
        Button2.Name = "Button2"
        Button2.Size = New Size(182, 31)
        Button2.TabIndex = 1
        Button2.Text = "Button2"
        Button2.TextAlign = ContentAlignment.MiddleLeft
        Button2.UseVisualStyleBackColor = False
        ' 
        ' Button1
        ' 
        Button1.BackColor = Color.LightGreen
        Button1.ForeColor = SystemColors.ControlText
        Button1.Image = CType(resources.GetObject("Button1.Image"), Image)
        Button1.ImageAlign = ContentAlignment.MiddleRight
        Button1.Location = New Point(9, 20)
        Button1.Name = "Button1"
        Button1.Size = New Size(182, 31)
        Button1.TabIndex = 0
        Button1.Text = "Button1"
        Button1.TextAlign = ContentAlignment.MiddleLeft
        Button1.UseVisualStyleBackColor = False
        ' 
        ' Panel_RSO_Main
        ' 
        Panel_RSO_Main.Controls.Add(Panel_3_Disk_Mat)
        Panel_RSO_Main.Controls.Add(Panel_0_Startansicht)
        Panel_RSO_Main.Controls.Add(Panel_2_Disk_SDicke)
        Panel_RSO_Main.Controls.Add(Panel_9_ProbErg)
        Panel_RSO_Main.Controls.Add(Panel_10_ProbErgEinzel)
        Panel_RSO_Main.Controls.Add(Panel_7_Nutzungsdauer)
        Panel_RSO_Main.Controls.Add(Panel_4_NP)
        Panel_RSO_Main.Controls.Add(Panel_8_Anpassungsfaktoren)
        Panel_RSO_Main.Controls.Add(Panel_5_Verkehr)
        Panel_RSO_Main.Controls.Add(Panel_1_KAufbau)
        Panel_RSO_Main.Controls.Add(Panel_6_Temperaturzone)
        Panel_RSO_Main.Controls.Add(Panel_XX_BerModell)
        Panel_RSO_Main.Controls.Add(Panel_XX_DimErg)
        Panel_RSO_Main.Controls.Add(Panel_RStO_MinDicke)
        Panel_RSO_Main.Dock = DockStyle.Fill
        Panel_RSO_Main.Location = New Point(200, 0)
        Panel_RSO_Main.Margin = New Padding(0)
        Panel_RSO_Main.Name = "Panel_RSO_Main"
        Panel_RSO_Main.Size = New Size(995, 533)
        Panel_RSO_Main.TabIndex = 1
        ' 
        ' Panel_0_Startansicht
        ' 
        Panel_0_Startansicht.BorderStyle = BorderStyle.Fixed3D
        Panel_0_Startansicht.Controls.Add(Label11)
        Panel_0_Startansicht.Controls.Add(Label10)
        Panel_0_Startansicht.Controls.Add(Label9)
        Panel_0_Startansicht.Controls.Add(Label8)
        Panel_0_Startansicht.Controls.Add(Label5)
        Panel_0_Startansicht.Controls.Add(Label4)
        Panel_0_Startansicht.Controls.Add(Label_Start_0)
        Panel_0_Startansicht.Controls.Add(Label_Start_3)
        Panel_0_Startansicht.Controls.Add(Label_Start_2)
        Panel_0_Startansicht.Controls.Add(Label_Start_1)
        Panel_0_Startansicht.Dock = DockStyle.Fill
        Panel_0_Startansicht.Location = New Point(0, 0)
        Panel_0_Startansicht.Name = "Panel_0_Startansicht"
        Panel_0_Startansicht.Size = New Size(995, 533)
        Panel_0_Startansicht.TabIndex = 124
        ' 
        ' Label11
        ' 
        Label11.AutoSize = True
        Label11.Location = New Point(69, 110)
        Label11.Name = "Label11"
        Label11.Size = New Size(250, 16)
        Label11.TabIndex = 25
        Label11.Text = "4- maßgebenden Nachweispunkt festlegen"
        ' 
        ' Label10
        ' 
        Label10.AutoSize = True
        Label10.Location = New Point(69, 89)
        Label10.Name = "Label10"
        Label10.Size = New Size(218, 16)
        Label10.TabIndex = 24
        Label10.Text = "3- Diskretisierung Materialparameter"
        ' 
        ' Label9
        ' 
        Label9.AutoSize = True
        Label9.Location = New Point(69, 217)
        Label9.Name = "Label9"
        Label9.Size = New Size(135, 16)
        Label9.TabIndex = 23
        Label9.Text = "9- Berechnung starten"
        ' 
        ' Label8
        ' 
        Label8.AutoSize = True
        Label8.Location = New Point(69, 196)
        Label8.Name = "Label8"
        Label8.Size = New Size(337, 16)
        Label8.TabIndex = 22
        Label8.Text = "8- Anpassungsfaktoren und Sicherheitsbeiwerte festlegen"
        ' 
        ' Label5
        ' 
        Label5.AutoSize = True
        Label5.Location = New Point(69, 173)
        Label5.Name = "Label5"
        Label5.Size = New Size(242, 16)
        Label5.TabIndex = 21
        Label5.Text = "7- rechnerische Nutzungsdauer festlegen"
        ' 
        ' Label4
        ' 
        Label4.AutoSize = True
        Label4.Location = New Point(69, 150)
        Label4.Name = "Label4"
        Label4.Size = New Size(175, 16)
        Label4.TabIndex = 20
        Label4.Text = "6- Temperaturzone festlegen"
        ' 
        ' Label_Start_0
        ' 
        Label_Start_0.AutoSize = True
        Label_Start_0.Location = New Point(69, 28)
        Label_Start_0.Name = "Label_Start_0"
        Label_Start_0.Size = New Size(473, 16)
        Label_Start_0.TabIndex = 18
        Label_Start_0.Text = "0- Berechnungsdatei neu anlegen oder eine vorhandene Berechnungsdatei öffnen"
        ' 
        ' Label_Start_3
        ' 
        Label_Start_3.AutoSize = True
        Label_Start_3.Location = New Point(69, 130)
        Label_Start_3.Name = "Label_Start_3"
        Label_Start_3.Size = New Size(186, 16)
        Label_Start_3.TabIndex = 17
        Label_Start_3.Text = "5- Verkehrsbelastung festlegen"
        ' 
        ' Label_Start_2
        ' 
        Label_Start_2.AutoSize = True
        Label_Start_2.Location = New Point(69, 70)
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
    End Sub
End Class
