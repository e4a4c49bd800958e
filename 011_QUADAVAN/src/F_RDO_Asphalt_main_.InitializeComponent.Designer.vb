Partial Class F_RDO_Asphalt_main_
    Inherits System.Windows.Forms.Form

    'Form überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_Asphalt_main_))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        TableLayoutPanel1 = New TableLayoutPanel()
        TableLayoutPanel_Status = New TableLayoutPanel()
        Panel1 = New Panel()
        PicBox_Modul = New PictureBox()
        TableLayoutPanel2 = New TableLayoutPanel()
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
        ApassungSchichtdickeATSToolStripMenuItem = New ToolStripMenuItem()
        BerechnungsparameterToolStripMenuItem = New ToolStripMenuItem()
        AusgabeToolStripMenuItem = New ToolStripMenuItem()
        BerichtDruckenToolStripMenuItem = New ToolStripMenuItem()
        VariantenvergleichToolStripMenuItem = New ToolStripMenuItem()
        VisualisierungToolStripMenuItem = New ToolStripMenuItem()
        SkallierungLegendeToolStripMenuItem = New ToolStripMenuItem()
        MINMAXErmüdungsstatusToolStripMenuItem = New ToolStripMenuItem()
        DarstellenToolStripMenuItem = New ToolStripMenuItem()
        InTabelleAusgebenToolStripMenuItem = New ToolStripMenuItem()
        ModelldarstellungToolStripMenuItem = New ToolStripMenuItem()
        BerechnungsmodellToolStripMenuItem = New ToolStripMenuItem()
        GespiegeltesModellToolStripMenuItem = New ToolStripMenuItem()
        GrafikAusgebenToolStripMenuItem = New ToolStripMenuItem()
        TableLayoutPanel4 = New TableLayoutPanel()
        Panel3 = New Panel()
        Button6 = New Button()
        Button5 = New Button()
        Button4 = New Button()
        Button3 = New Button()
        Button2 = New Button()
        Button1 = New Button()
        Panel_RDO_Main = New Panel()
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
        Panel_6_Nutzungsdauer = New Panel()
        GroupBox_maxErmStatus = New GroupBox()
        TextBox2 = New TextBox()
        Prob_Label_maxAusWE = New Label()
        Label_maxErmStatus = New Label()
        GroupBox_ND = New GroupBox()
        TextBox1 = New TextBox()
        Label_ND_Jahre = New Label()
        TextBox_ND = New TextBox()
        Label317 = New Label()
        Panel_5_RDO_Q_Erg = New Panel()
        PicBox_RDO_Q_Erg = New PictureBox()
        Panel_3_NP = New Panel()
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
        Panel_9_Spurrinne = New Panel()
        RDO_Button_SpG_Ber = New Button()
        Label65 = New Label()
        Label53 = New Label()
        DIM_txt_SpG_AL = New TextBox()
        Label_RDO_SR_AL = New Label()
        Label_RDO_SR_TVerlauf = New Label()
        RDO_Combo_SpG_TOF = New ComboBox()
        Label_RDO_SR_TOF = New Label()
        RDO_Combo_SpG_TV = New ComboBox()
        RDO_DataGrid_SpG = New DataGridView()
        DataGridViewTextBoxColumn59 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn60 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn61 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn63 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn64 = New DataGridViewTextBoxColumn()
        Column44 = New DataGridViewTextBoxColumn()
        Column45 = New DataGridViewTextBoxColumn()
        Column46 = New DataGridViewTextBoxColumn()
        Panel_8_DimErg = New Panel()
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
        Panel_4_Verkehr = New Panel()
        GroupBox_ALK = New GroupBox()
        Label_ALK = New Label()
        Combo_H_ALK = New ComboBox()
        GroupBox_VBel = New GroupBox()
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
        Panel_7_Anpassungsfaktoren = New Panel()
        Panel_5_Temperaturzone = New Panel()
        GroupBox_TOF = New GroupBox()
        Label_Auswahl_TOF = New Label()
        Label_TOF = New Label()
        Combo_ncT_RDO = New ComboBox()
        Combo_H_TOF = New ComboBox()
        GroupBox_ParaRDO_A = New GroupBox()
        TextBox_F_Boden = New TextBox()
        Label_F_Boden1 = New Label()
        TextBox_F_HGT = New TextBox()
        Label_F_HGT1 = New Label()
        TextBox_F_SoB = New TextBox()
        Label_F_SoB1 = New Label()
        TextBox_ASP_AF = New TextBox()
        Label_F_ASP1 = New Label()
        NumUpDown_ErmStatus = New NumericUpDown()
        Button7 = New Button()
        Panel_0_Startansicht = New Panel()
        Label_Start_3 = New Label()
        Label_Start_2 = New Label()
        Label_Start_1 = New Label()
        Label_Start_0 = New Label()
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
        GroupBox_ALK_Diagramm = New GroupBox()
        Chart_H_ALK = New DataVisualization.Charting.Chart()
        Label1 = New Label()
        GroupBox1 = New GroupBox()
        Chart_H_TOF = New DataVisualization.Charting.Chart()
        Combo_SichBeiWert_Boden = New ComboBox()
        Combo_SichBeiWert_HGT = New ComboBox()
        Label_SBed = New Label()
        Combo_SichBeiWert_SoB = New ComboBox()
        Label_SB = New Label()
        Label_Bauweise = New Label()
        Combo_ASP_Bauweise = New ComboBox()
        Label_AF = New Label()
        Label_Nachweis = New Label()
        Button9 = New Button()
        Button8 = New Button()
        Label9 = New Label()
        Label8 = New Label()
        Label5 = New Label()
        Label4 = New Label()
        Label2 = New Label()
        RStO_Combo_FZone = New ComboBox()
        RStO_Combo_Rand = New ComboBox()
        RStO_Combo_KlimaU = New ComboBox()
        RStO_Combo_Wasser = New ComboBox()
        RStO_Combo_Grad = New ComboBox()
        Panel_2_BerModell = New Panel()
        TableLayoutPanel5 = New TableLayoutPanel()
        Panel4 = New Panel()
        Panel5 = New Panel()
        Button_SubBearbeiten = New Button()
        DataGrid_Subschichten = New DataGridView()
        DataGridViewTextBoxColumn1 = New DataGridViewTextBoxColumn()
        DataGridViewComboBoxColumn1 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn2 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn3 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn4 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn5 = New DataGridViewTextBoxColumn()
        DataGridViewTextBoxColumn6 = New DataGridViewTextBoxColumn()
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
        Panel_RDO_Main.SuspendLayout()
        Panel_0_Startansicht.SuspendLayout()
        Panel_6_Nutzungsdauer.SuspendLayout()
        GroupBox_maxErmStatus.SuspendLayout()
        CType(NumUpDown_ErmStatus, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox_ND.SuspendLayout()
        Panel_3_NP.SuspendLayout()
        CType(DataGrid_NP, ComponentModel.ISupportInitialize).BeginInit()
        Panel_7_Anpassungsfaktoren.SuspendLayout()
        GroupBox_ParaRDO_A.SuspendLayout()
        Panel_4_Verkehr.SuspendLayout()
        GroupBox_ALK_Diagramm.SuspendLayout()
        GroupBox_ALK.SuspendLayout()
        GroupBox_VBel.SuspendLayout()
        Panel_1_KAufbau.SuspendLayout()
        GroupBox_Vorschau.SuspendLayout()
        CType(Picbox_Vorschau, ComponentModel.ISupportInitialize).BeginInit()
        GroupBox_KAufbau.SuspendLayout()
        CType(DataGrid_Schichtenverbund, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGrid_KAufbau, ComponentModel.ISupportInitialize).BeginInit()
        Panel_5_Temperaturzone.SuspendLayout()
        GroupBox1.SuspendLayout()
        GroupBox_TOF.SuspendLayout()
        Panel_2_BerModell.SuspendLayout()
        CType(DataGrid_Subschichten, ComponentModel.ISupportInitialize).BeginInit()
        Panel_8_DimErg.SuspendLayout()
        GroupBox_Erg.SuspendLayout()
        CType(DataGrid_Erg_Eingangsdaten, ComponentModel.ISupportInitialize).BeginInit()
        CType(DataGrid_Erg, ComponentModel.ISupportInitialize).BeginInit()
        Panel_RStO_MinDicke.SuspendLayout()
        RStO_GroupBox_MDicke.SuspendLayout()
        RStO_GroupBox_MMDicken.SuspendLayout()
        RStO_GroupBox_ADicke.SuspendLayout()
        Panel_5_RDO_Q_Erg.SuspendLayout()
        CType(PicBox_RDO_Q_Erg, ComponentModel.ISupportInitialize).BeginInit()
        Panel_9_Spurrinne.SuspendLayout()
        CType(RDO_DataGrid_SpG, ComponentModel.ISupportInitialize).BeginInit()
        Panel_Menue.SuspendLayout()
        CType(PicBox_Help, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_open, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Print, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Calc, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Save, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_New, ComponentModel.ISupportInitialize).BeginInit()
        CType(PicBox_Back, ComponentModel.ISupportInitialize).BeginInit()
        TableLayoutPanel5.SuspendLayout()
        Panel5.SuspendLayout()
        Panel4.SuspendLayout()
        SuspendLayout()
        ' 
        ' TableLayoutPanel1
        ' 
        TableLayoutPanel1.Controls.Add(TableLayoutPanel_Status, 1, 0)
        TableLayoutPanel1.Controls.Add(TableLayoutPanel3, 0, 0)
        TableLayoutPanel1.ColumnCount = 2
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
        TableLayoutPanel1.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 230F))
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
        TableLayoutPanel_Status.Controls.Add(Panel1, 0, 0)
        TableLayoutPanel_Status.Controls.Add(TableLayoutPanel2, 0, 1)
        TableLayoutPanel_Status.ColumnCount = 1
        TableLayoutPanel_Status.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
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
        TableLayoutPanel2.Controls.Add(Panel2, 0, 0)
        TableLayoutPanel2.Controls.Add(Panel_Statusbox, 0, 2)
        TableLayoutPanel2.ColumnCount = 1
        TableLayoutPanel2.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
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
        TableLayoutPanel3.Controls.Add(Panel_Status, 0, 3)
        TableLayoutPanel3.Controls.Add(MenuStrip1, 0, 0)
        TableLayoutPanel3.Controls.Add(TableLayoutPanel4, 0, 2)
        TableLayoutPanel3.Controls.Add(Panel_Menue, 0, 1)
        TableLayoutPanel3.ColumnCount = 1
        TableLayoutPanel3.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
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
        MenuStrip1.Items.AddRange(New ToolStripItem() {DateiToolStripMenuItem, BerechnungToolStripMenuItem, AusgabeToolStripMenuItem, VisualisierungToolStripMenuItem})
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
        BerechnungToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {BerechnungDurchführenToolStripMenuItem, ApassungSchichtdickeATSToolStripMenuItem, BerechnungsparameterToolStripMenuItem})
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
        ' ApassungSchichtdickeATSToolStripMenuItem
        ' 
        ApassungSchichtdickeATSToolStripMenuItem.Size = New Size(250, 22)
        ApassungSchichtdickeATSToolStripMenuItem.Text = "Anpassung Schichtdicke ATS"
        ApassungSchichtdickeATSToolStripMenuItem.Name = "ApassungSchichtdickeATSToolStripMenuItem"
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
        AusgabeToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {BerichtDruckenToolStripMenuItem, VariantenvergleichToolStripMenuItem})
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
        ' VariantenvergleichToolStripMenuItem
        ' 
        VariantenvergleichToolStripMenuItem.Image = CType(resources.GetObject("VariantenvergleichToolStripMenuItem.Image"), Image)
        VariantenvergleichToolStripMenuItem.Name = "VariantenvergleichToolStripMenuItem"
        VariantenvergleichToolStripMenuItem.Size = New Size(172, 22)
        VariantenvergleichToolStripMenuItem.Text = "Variantenvergleich"
        ' 
        ' VisualisierungToolStripMenuItem
        ' 
        VisualisierungToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {SkallierungLegendeToolStripMenuItem, MINMAXErmüdungsstatusToolStripMenuItem, ModelldarstellungToolStripMenuItem})
        VisualisierungToolStripMenuItem.Size = New Size(250, 22)
        VisualisierungToolStripMenuItem.Text = "Visualisierung"
        VisualisierungToolStripMenuItem.Name = "VisualisierungToolStripMenuItem"
        ' 
        ' SkallierungLegendeToolStripMenuItem
        ' 
        SkallierungLegendeToolStripMenuItem.Size = New Size(250, 22)
        SkallierungLegendeToolStripMenuItem.Text = "Skalierung Legende"
        SkallierungLegendeToolStripMenuItem.Name = "SkallierungLegendeToolStripMenuItem"
        ' 
        ' MINMAXErmüdungsstatusToolStripMenuItem
        ' 
        MINMAXErmüdungsstatusToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {DarstellenToolStripMenuItem, InTabelleAusgebenToolStripMenuItem})
        MINMAXErmüdungsstatusToolStripMenuItem.Size = New Size(250, 22)
        MINMAXErmüdungsstatusToolStripMenuItem.Text = "MIN/MAX Ermüdungsstatus"
        MINMAXErmüdungsstatusToolStripMenuItem.Name = "MINMAXErmüdungsstatusToolStripMenuItem"
        ' 
        ' DarstellenToolStripMenuItem
        ' 
        DarstellenToolStripMenuItem.Size = New Size(250, 22)
        DarstellenToolStripMenuItem.Text = "darstellen"
        DarstellenToolStripMenuItem.Name = "DarstellenToolStripMenuItem"
        ' 
        ' InTabelleAusgebenToolStripMenuItem
        ' 
        InTabelleAusgebenToolStripMenuItem.Size = New Size(250, 22)
        InTabelleAusgebenToolStripMenuItem.Text = "in Tabelle ausgeben"
        InTabelleAusgebenToolStripMenuItem.Name = "InTabelleAusgebenToolStripMenuItem"
        ' 
        ' ModelldarstellungToolStripMenuItem
        ' 
        ModelldarstellungToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {BerechnungsmodellToolStripMenuItem, GespiegeltesModellToolStripMenuItem, GrafikAusgebenToolStripMenuItem})
        ModelldarstellungToolStripMenuItem.Image = CType(resources.GetObject("ModelldarstellungToolStripMenuItem.Image"), System.Drawing.Image)
        ModelldarstellungToolStripMenuItem.Name = "ModelldarstellungToolStripMenuItem"
        ModelldarstellungToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        ModelldarstellungToolStripMenuItem.Text = "Modelldarstellung"
        ModelldarstellungToolStripMenuItem.Size = New Size(250, 22)
        ' 
        ' BerechnungsmodellToolStripMenuItem
        ' 
        BerechnungsmodellToolStripMenuItem.Image = CType(resources.GetObject("BerechnungsmodellToolStripMenuItem.Image"), System.Drawing.Image)
        BerechnungsmodellToolStripMenuItem.Name = "BerechnungsmodellToolStripMenuItem"
        BerechnungsmodellToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        BerechnungsmodellToolStripMenuItem.Text = "Berechnungsmodell"
        ' 
        ' GespiegeltesModellToolStripMenuItem
        ' 
        GespiegeltesModellToolStripMenuItem.Image = CType(resources.GetObject("GespiegeltesModellToolStripMenuItem.Image"), System.Drawing.Image)
        GespiegeltesModellToolStripMenuItem.Name = "GespiegeltesModellToolStripMenuItem"
        GespiegeltesModellToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        GespiegeltesModellToolStripMenuItem.Text = "gespiegeltes Modell"
        ' 
        ' GrafikAusgebenToolStripMenuItem
        ' 
        GrafikAusgebenToolStripMenuItem.Image = CType(resources.GetObject("GrafikAusgebenToolStripMenuItem.Image"), System.Drawing.Image)
        GrafikAusgebenToolStripMenuItem.Name = "GrafikAusgebenToolStripMenuItem"
        GrafikAusgebenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        GrafikAusgebenToolStripMenuItem.Text = "Grafik ausgeben"
        ' 
        ' TableLayoutPanel4
        ' 
        TableLayoutPanel4.Controls.Add(Panel3, 0, 0)
        TableLayoutPanel4.Controls.Add(Panel_RDO_Main, 1, 0)
        TableLayoutPanel4.ColumnCount = 2
        TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Absolute, 200F))
        TableLayoutPanel4.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100F))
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
        ' Panel_RDO_Main
        ' 
        Panel_RDO_Main.Controls.Add(Panel_0_Startansicht)
        Panel_RDO_Main.Controls.Add(Panel_6_Nutzungsdauer)
        Panel_RDO_Main.Controls.Add(Panel_3_NP)
        Panel_RDO_Main.Controls.Add(Panel_7_Anpassungsfaktoren)
        Panel_RDO_Main.Controls.Add(Panel_4_Verkehr)
        Panel_RDO_Main.Controls.Add(Panel_1_KAufbau)
        Panel_RDO_Main.Controls.Add(Panel_5_Temperaturzone)
        Panel_RDO_Main.Controls.Add(Panel_2_BerModell)
        Panel_RDO_Main.Controls.Add(Panel_8_DimErg)
        Panel_RDO_Main.Controls.Add(Panel_RStO_MinDicke)
        Panel_RDO_Main.Controls.Add(Panel_5_RDO_Q_Erg)
        Panel_RDO_Main.Controls.Add(Panel_9_Spurrinne)
        Panel_RDO_Main.Dock = DockStyle.Fill
        Panel_RDO_Main.Location = New Point(200, 0)
        Panel_RDO_Main.Margin = New Padding(0)
        Panel_RDO_Main.Name = "Panel_RDO_Main"
        Panel_RDO_Main.Size = New Size(995, 533)
        Panel_RDO_Main.TabIndex = 1
        ' 
        ' Panel_0_Startansicht
        ' 
        Panel_0_Startansicht.Controls.Add(Label9)
        Panel_0_Startansicht.Controls.Add(Label8)
        Panel_0_Startansicht.Controls.Add(Label5)
        Panel_0_Startansicht.Controls.Add(Label4)
        Panel_0_Startansicht.Controls.Add(Label_Start_0)
        Panel_0_Startansicht.Controls.Add(Label_Start_3)
        Panel_0_Startansicht.Controls.Add(Label_Start_2)
        Panel_0_Startansicht.Controls.Add(Label_Start_1)
        Panel_0_Startansicht.BorderStyle = BorderStyle.Fixed3D
        Panel_0_Startansicht.Dock = DockStyle.Fill
        Panel_0_Startansicht.Location = New Point(0, 0)
        Panel_0_Startansicht.Name = "Panel_0_Startansicht"
        Panel_0_Startansicht.Size = New Size(995, 533)
        Panel_0_Startansicht.TabIndex = 124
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
        Label_Start_2.Name = "Label_Start_2"
        Label_Start_2.Size = New System.Drawing.Size(186, 16)
        Label_Start_2.TabIndex = 16
        Label_Start_2.Text = "2- Diskretisierung Schichtdicke "
        ' 
        ' Label_Start_1
        ' 
        Label_Start_1.AutoSize = True
        Label_Start_1.Location = New System.Drawing.Point(69, 49)
        Label_Start_1.Name = "Label_Start_1"
        Label_Start_1.Size = New System.Drawing.Size(195, 16)
        Label_Start_1.TabIndex = 15
        Label_Start_1.Text = "1- Konstruktionsaufbau festlegen"
        ' 
        ' Panel_6_Nutzungsdauer
        ' 
        Panel_6_Nutzungsdauer.Controls.Add(GroupBox_maxErmStatus)
        Panel_6_Nutzungsdauer.Controls.Add(GroupBox_ND)
        Panel_6_Nutzungsdauer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_6_Nutzungsdauer.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_6_Nutzungsdauer.Location = New System.Drawing.Point(0, 0)
        Panel_6_Nutzungsdauer.Name = "Panel_6_Nutzungsdauer"
        Panel_6_Nutzungsdauer.Size = New System.Drawing.Size(995, 533)
        Panel_6_Nutzungsdauer.TabIndex = 9
        ' 
        ' GroupBox_maxErmStatus
        ' 
        GroupBox_maxErmStatus.Controls.Add(NumUpDown_ErmStatus)
        GroupBox_maxErmStatus.Controls.Add(TextBox2)
        GroupBox_maxErmStatus.Controls.Add(Prob_Label_maxAusWE)
        GroupBox_maxErmStatus.Controls.Add(Label_maxErmStatus)
        GroupBox_maxErmStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox_maxErmStatus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox_maxErmStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_maxErmStatus.Location = New System.Drawing.Point(6, 88)
        GroupBox_maxErmStatus.Name = "GroupBox_maxErmStatus"
        GroupBox_maxErmStatus.Size = New System.Drawing.Size(320, 61)
        GroupBox_maxErmStatus.TabIndex = 17
        GroupBox_maxErmStatus.TabStop = False
        GroupBox_maxErmStatus.Text = "max. zul. Ausfallwahrscheinlichkeit"
        ' 
        ' NumUpDown_ErmStatus
        ' 
        NumUpDown_ErmStatus.Location = New System.Drawing.Point(153, 22)
        NumUpDown_ErmStatus.Name = "NumUpDown_ErmStatus"
        NumUpDown_ErmStatus.Size = New System.Drawing.Size(72, 23)
        NumUpDown_ErmStatus.TabIndex = 18
        NumUpDown_ErmStatus.Value = New Decimal(New Integer() {100, 0, 0, 0})
        ' 
        ' TextBox2
        ' 
        TextBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox2.Location = New System.Drawing.Point(504, 22)
        TextBox2.Name = "TextBox2"
        TextBox2.Size = New System.Drawing.Size(124, 23)
        TextBox2.TabIndex = 8
        TextBox2.Text = "30"
        ' 
        ' Prob_Label_maxAusWE
        ' 
        Prob_Label_maxAusWE.AutoSize = True
        Prob_Label_maxAusWE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Prob_Label_maxAusWE.Location = New System.Drawing.Point(231, 24)
        Prob_Label_maxAusWE.Name = "Prob_Label_maxAusWE"
        Prob_Label_maxAusWE.Size = New System.Drawing.Size(30, 16)
        Prob_Label_maxAusWE.TabIndex = 7
        Prob_Label_maxAusWE.Text = "[%]"
        ' 
        ' Label_maxErmStatus
        ' 
        Label_maxErmStatus.AutoSize = True
        Label_maxErmStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_maxErmStatus.Location = New System.Drawing.Point(27, 25)
        Label_maxErmStatus.Name = "Label_maxErmStatus"
        Label_maxErmStatus.Size = New System.Drawing.Size(114, 16)
        Label_maxErmStatus.TabIndex = 5
        Label_maxErmStatus.Text = "max. Ausf.-Wahr.:"
        ' 
        ' GroupBox_ND
        ' 
        GroupBox_ND.Controls.Add(TextBox1)
        GroupBox_ND.Controls.Add(Label_ND_Jahre)
        GroupBox_ND.Controls.Add(TextBox_ND)
        GroupBox_ND.Controls.Add(Label317)
        GroupBox_ND.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox_ND.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_ND.Location = New System.Drawing.Point(6, 21)
        GroupBox_ND.Name = "GroupBox_ND"
        GroupBox_ND.Size = New System.Drawing.Size(320, 61)
        GroupBox_ND.TabIndex = 16
        GroupBox_ND.TabStop = False
        GroupBox_ND.Text = "rechnerische Nutzungsdauer"
        ' 
        ' TextBox1
        ' 
        TextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox1.Location = New System.Drawing.Point(504, 22)
        TextBox1.Name = "TextBox1"
        TextBox1.Size = New System.Drawing.Size(124, 23)
        TextBox1.TabIndex = 8
        TextBox1.Text = "30"
        ' 
        ' Label_ND_Jahre
        ' 
        Label_ND_Jahre.AutoSize = True
        Label_ND_Jahre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_ND_Jahre.Location = New System.Drawing.Point(231, 25)
        Label_ND_Jahre.Name = "Label_ND_Jahre"
        Label_ND_Jahre.Size = New System.Drawing.Size(49, 16)
        Label_ND_Jahre.TabIndex = 7
        Label_ND_Jahre.Text = "[Jahre]"
        ' 
        ' TextBox_ND
        ' 
        TextBox_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_ND.Location = New System.Drawing.Point(153, 22)
        TextBox_ND.Name = "TextBox_ND"
        TextBox_ND.Size = New System.Drawing.Size(72, 23)
        TextBox_ND.TabIndex = 6
        TextBox_ND.Text = "30"
        ' 
        ' Label317
        ' 
        Label317.AutoSize = True
        Label317.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label317.Location = New System.Drawing.Point(27, 25)
        Label317.Name = "Label317"
        Label317.Size = New System.Drawing.Size(25, 16)
        Label317.TabIndex = 5
        Label317.Text = "N :"
        ' 
        ' Panel_3_NP
        ' 
        Panel_3_NP.Controls.Add(DataGrid_NP)
        Panel_3_NP.Controls.Add(Button_NP_bearbeiten)
        Panel_3_NP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_3_NP.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_3_NP.Location = New System.Drawing.Point(0, 0)
        Panel_3_NP.Name = "Panel_3_NP"
        Panel_3_NP.Size = New System.Drawing.Size(995, 533)
        Panel_3_NP.TabIndex = 129
        ' 
        ' DataGrid_NP
        ' 
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGrid_NP.Columns.AddRange(New DataGridViewColumn() {Column4, DataGridViewComboBoxColumn3, DataGridViewTextBoxColumn7, DataGridViewTextBoxColumn8, DataGridViewComboBoxColumn4, Column1, Column2, DataGridViewTextBoxColumn9, Column5})
        DataGrid_NP.AllowUserToAddRows = False
        DataGrid_NP.AllowUserToDeleteRows = False
        DataGrid_NP.AllowUserToResizeColumns = False
        DataGrid_NP.AllowUserToResizeRows = False
        DataGrid_NP.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle5
        DataGrid_NP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_NP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGrid_NP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        DataGrid_NP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_NP.DefaultCellStyle = DataGridViewCellStyle7
        DataGrid_NP.Location = New System.Drawing.Point(9, 58)
        DataGrid_NP.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        DataGrid_NP.Name = "DataGrid_NP"
        DataGrid_NP.RowHeadersDefaultCellStyle = DataGridViewCellStyle8
        DataGrid_NP.RowHeadersVisible = False
        DataGrid_NP.ShowEditingIcon = False
        DataGrid_NP.Size = New System.Drawing.Size(755, 438)
        DataGrid_NP.TabIndex = 7
        ' 
        ' Column4
        ' 
        Column4.HeaderText = "NP-Nr."
        Column4.Name = "Column4"
        Column4.Width = 50
        ' 
        ' DataGridViewComboBoxColumn3
        ' 
        DataGridViewComboBoxColumn3.HeaderText = "Schicht.-Nr."
        DataGridViewComboBoxColumn3.MaxDropDownItems = 100
        DataGridViewComboBoxColumn3.Name = "DataGridViewComboBoxColumn3"
        DataGridViewComboBoxColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewComboBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewComboBoxColumn3.Width = 80
        ' 
        ' DataGridViewTextBoxColumn7
        ' 
        DataGridViewTextBoxColumn7.HeaderText = "Mat.-Zuord."
        DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        DataGridViewTextBoxColumn7.ReadOnly = True
        DataGridViewTextBoxColumn7.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn7.Width = 140
        ' 
        ' DataGridViewTextBoxColumn8
        ' 
        DataGridViewTextBoxColumn8.HeaderText = "Kennung"
        DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        DataGridViewTextBoxColumn8.ReadOnly = True
        DataGridViewTextBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewTextBoxColumn8.Width = 70
        ' 
        ' DataGridViewComboBoxColumn4
        ' 
        DataGridViewComboBoxColumn4.HeaderText = "Ber.-Schicht"
        DataGridViewComboBoxColumn4.Name = "DataGridViewComboBoxColumn4"
        DataGridViewComboBoxColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewComboBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        DataGridViewComboBoxColumn4.Width = 90
        ' 
        ' Column1
        ' 
        Column1.HeaderText = "x-Koord."
        Column1.Name = "Column1"
        Column1.Width = 60
        ' 
        ' Column2
        ' 
        Column2.HeaderText = "y-Koord."
        Column2.Name = "Column2"
        Column2.Width = 60
        ' 
        ' DataGridViewTextBoxColumn9
        ' 
        DataGridViewTextBoxColumn9.HeaderText = "z-Koord."
        DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        DataGridViewTextBoxColumn9.ReadOnly = True
        DataGridViewTextBoxColumn9.Width = 60
        ' 
        ' Column5
        ' 
        Column5.HeaderText = "Nachweis"
        Column5.Name = "Column5"
        Column5.ReadOnly = True
        Column5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Column5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        ' 
        ' Button_NP_bearbeiten
        ' 
        Button_NP_bearbeiten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_NP_bearbeiten.Location = New System.Drawing.Point(9, 21)
        Button_NP_bearbeiten.Name = "Button_NP_bearbeiten"
        Button_NP_bearbeiten.Size = New System.Drawing.Size(195, 31)
        Button_NP_bearbeiten.TabIndex = 8
        Button_NP_bearbeiten.Text = "Nachweispunkte bearbeiten"
        Button_NP_bearbeiten.UseVisualStyleBackColor = True
        ' 
        ' Panel_7_Anpassungsfaktoren
        ' 
        Panel_7_Anpassungsfaktoren.Controls.Add(GroupBox_ParaRDO_A)
        Panel_7_Anpassungsfaktoren.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_7_Anpassungsfaktoren.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_7_Anpassungsfaktoren.Location = New System.Drawing.Point(0, 0)
        Panel_7_Anpassungsfaktoren.Name = "Panel_7_Anpassungsfaktoren"
        Panel_7_Anpassungsfaktoren.Size = New System.Drawing.Size(995, 533)
        Panel_7_Anpassungsfaktoren.TabIndex = 123
        ' 
        ' GroupBox_ParaRDO_A
        ' 
        GroupBox_ParaRDO_A.Controls.Add(Label_Nachweis)
        GroupBox_ParaRDO_A.Controls.Add(Combo_SichBeiWert_Boden)
        GroupBox_ParaRDO_A.Controls.Add(Combo_SichBeiWert_HGT)
        GroupBox_ParaRDO_A.Controls.Add(Label_SBed)
        GroupBox_ParaRDO_A.Controls.Add(Combo_SichBeiWert_SoB)
        GroupBox_ParaRDO_A.Controls.Add(Label_SB)
        GroupBox_ParaRDO_A.Controls.Add(Label_Bauweise)
        GroupBox_ParaRDO_A.Controls.Add(Combo_ASP_Bauweise)
        GroupBox_ParaRDO_A.Controls.Add(Label_AF)
        GroupBox_ParaRDO_A.Controls.Add(TextBox_F_Boden)
        GroupBox_ParaRDO_A.Controls.Add(Label_F_Boden1)
        GroupBox_ParaRDO_A.Controls.Add(TextBox_F_HGT)
        GroupBox_ParaRDO_A.Controls.Add(Label_F_HGT1)
        GroupBox_ParaRDO_A.Controls.Add(TextBox_F_SoB)
        GroupBox_ParaRDO_A.Controls.Add(Label_F_SoB1)
        GroupBox_ParaRDO_A.Controls.Add(TextBox_ASP_AF)
        GroupBox_ParaRDO_A.Controls.Add(Label_F_ASP1)
        GroupBox_ParaRDO_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox_ParaRDO_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox_ParaRDO_A.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_ParaRDO_A.Location = New System.Drawing.Point(6, 21)
        GroupBox_ParaRDO_A.Name = "GroupBox_ParaRDO_A"
        GroupBox_ParaRDO_A.Size = New System.Drawing.Size(681, 289)
        GroupBox_ParaRDO_A.TabIndex = 15
        GroupBox_ParaRDO_A.TabStop = False
        GroupBox_ParaRDO_A.Text = "Anpassungsfaktoren und Sicherheitsbeiwerte"
        ' 
        ' Label_Nachweis
        ' 
        Label_Nachweis.AutoSize = True
        Label_Nachweis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Nachweis.Location = New System.Drawing.Point(9, 41)
        Label_Nachweis.Name = "Label_Nachweis"
        Label_Nachweis.Size = New System.Drawing.Size(98, 16)
        Label_Nachweis.TabIndex = 42
        Label_Nachweis.Text = "Nachweis für ..."
        ' 
        ' Combo_SichBeiWert_Boden
        ' 
        Combo_SichBeiWert_Boden.Enabled = False
        Combo_SichBeiWert_Boden.FormattingEnabled = True
        Combo_SichBeiWert_Boden.Location = New System.Drawing.Point(321, 234)
        Combo_SichBeiWert_Boden.Name = "Combo_SichBeiWert_Boden"
        Combo_SichBeiWert_Boden.Size = New System.Drawing.Size(144, 24)
        Combo_SichBeiWert_Boden.TabIndex = 41
        ' 
        ' Combo_SichBeiWert_HGT
        ' 
        Combo_SichBeiWert_HGT.Enabled = False
        Combo_SichBeiWert_HGT.FormattingEnabled = True
        Combo_SichBeiWert_HGT.Location = New System.Drawing.Point(321, 205)
        Combo_SichBeiWert_HGT.Name = "Combo_SichBeiWert_HGT"
        Combo_SichBeiWert_HGT.Size = New System.Drawing.Size(144, 24)
        Combo_SichBeiWert_HGT.TabIndex = 40
        ' 
        ' Label_SBed
        ' 
        Label_SBed.AutoSize = True
        Label_SBed.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_SBed.Location = New System.Drawing.Point(322, 157)
        Label_SBed.Name = "Label_SBed"
        Label_SBed.Size = New System.Drawing.Size(120, 16)
        Label_SBed.TabIndex = 39
        Label_SBed.Text = "Sicherheitsbedürnis"
        ' 
        ' Combo_SichBeiWert_SoB
        ' 
        Combo_SichBeiWert_SoB.Enabled = False
        Combo_SichBeiWert_SoB.FormattingEnabled = True
        Combo_SichBeiWert_SoB.Location = New System.Drawing.Point(321, 175)
        Combo_SichBeiWert_SoB.Name = "Combo_SichBeiWert_SoB"
        Combo_SichBeiWert_SoB.Size = New System.Drawing.Size(144, 24)
        Combo_SichBeiWert_SoB.TabIndex = 38
        ' 
        ' Label_SB
        ' 
        Label_SB.AutoSize = True
        Label_SB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_SB.Location = New System.Drawing.Point(180, 157)
        Label_SB.Name = "Label_SB"
        Label_SB.Size = New System.Drawing.Size(114, 16)
        Label_SB.TabIndex = 37
        Label_SB.Text = "Sicherheitsbeiwert"
        ' 
        ' Label_Bauweise
        ' 
        Label_Bauweise.AutoSize = True
        Label_Bauweise.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Bauweise.Location = New System.Drawing.Point(322, 41)
        Label_Bauweise.Name = "Label_Bauweise"
        Label_Bauweise.Size = New System.Drawing.Size(62, 16)
        Label_Bauweise.TabIndex = 36
        Label_Bauweise.Text = "Bauweise"
        ' 
        ' Combo_ASP_Bauweise
        ' 
        Combo_ASP_Bauweise.FormattingEnabled = True
        Combo_ASP_Bauweise.Location = New System.Drawing.Point(321, 120)
        Combo_ASP_Bauweise.Name = "Combo_ASP_Bauweise"
        Combo_ASP_Bauweise.Size = New System.Drawing.Size(346, 24)
        Combo_ASP_Bauweise.TabIndex = 35
        ' 
        ' Label_AF
        ' 
        Label_AF.AutoSize = True
        Label_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_AF.Location = New System.Drawing.Point(180, 40)
        Label_AF.Name = "Label_AF"
        Label_AF.Size = New System.Drawing.Size(109, 16)
        Label_AF.TabIndex = 34
        Label_AF.Text = "Anpassungsfaktor"
        ' 
        ' TextBox_F_Boden
        ' 
        TextBox_F_Boden.Enabled = False
        TextBox_F_Boden.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_F_Boden.Location = New System.Drawing.Point(182, 234)
        TextBox_F_Boden.Name = "TextBox_F_Boden"
        TextBox_F_Boden.Size = New System.Drawing.Size(124, 23)
        TextBox_F_Boden.TabIndex = 32
        ' 
        ' Label_F_Boden1
        ' 
        Label_F_Boden1.AutoSize = True
        Label_F_Boden1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_F_Boden1.Location = New System.Drawing.Point(9, 237)
        Label_F_Boden1.Name = "Label_F_Boden1"
        Label_F_Boden1.Size = New System.Drawing.Size(103, 16)
        Label_F_Boden1.TabIndex = 31
        Label_F_Boden1.Text = "Boden / Planum:"
        ' 
        ' TextBox_F_HGT
        ' 
        TextBox_F_HGT.Enabled = False
        TextBox_F_HGT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_F_HGT.Location = New System.Drawing.Point(182, 205)
        TextBox_F_HGT.Name = "TextBox_F_HGT"
        TextBox_F_HGT.Size = New System.Drawing.Size(124, 23)
        TextBox_F_HGT.TabIndex = 28
        ' 
        ' Label_F_HGT1
        ' 
        Label_F_HGT1.AutoSize = True
        Label_F_HGT1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_F_HGT1.Location = New System.Drawing.Point(9, 208)
        Label_F_HGT1.Name = "Label_F_HGT1"
        Label_F_HGT1.Size = New System.Drawing.Size(122, 16)
        Label_F_HGT1.TabIndex = 27
        Label_F_HGT1.Text = "HGT / Verfestigung:"
        ' 
        ' TextBox_F_SoB
        ' 
        TextBox_F_SoB.Enabled = False
        TextBox_F_SoB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_F_SoB.Location = New System.Drawing.Point(182, 176)
        TextBox_F_SoB.Name = "TextBox_F_SoB"
        TextBox_F_SoB.Size = New System.Drawing.Size(124, 23)
        TextBox_F_SoB.TabIndex = 24
        ' 
        ' Label_F_SoB1
        ' 
        Label_F_SoB1.AutoSize = True
        Label_F_SoB1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_F_SoB1.Location = New System.Drawing.Point(9, 179)
        Label_F_SoB1.Name = "Label_F_SoB1"
        Label_F_SoB1.Size = New System.Drawing.Size(167, 16)
        Label_F_SoB1.TabIndex = 23
        Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
        ' 
        ' TextBox_ASP_AF
        ' 
        TextBox_ASP_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_ASP_AF.Location = New System.Drawing.Point(182, 120)
        TextBox_ASP_AF.Name = "TextBox_ASP_AF"
        TextBox_ASP_AF.Size = New System.Drawing.Size(124, 23)
        TextBox_ASP_AF.TabIndex = 9
        TextBox_ASP_AF.Text = "1100"
        ' 
        ' Label_F_ASP1
        ' 
        Label_F_ASP1.AutoSize = True
        Label_F_ASP1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_F_ASP1.Location = New System.Drawing.Point(9, 126)
        Label_F_ASP1.Name = "Label_F_ASP1"
        Label_F_ASP1.Size = New System.Drawing.Size(117, 16)
        Label_F_ASP1.TabIndex = 5
        Label_F_ASP1.Text = "Asphalttragschicht:"
        ' 
        ' Panel_4_Verkehr
        ' 
        Panel_4_Verkehr.Controls.Add(GroupBox_ALK_Diagramm)
        Panel_4_Verkehr.Controls.Add(GroupBox_ALK)
        Panel_4_Verkehr.Controls.Add(GroupBox_VBel)
        Panel_4_Verkehr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_4_Verkehr.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_4_Verkehr.Location = New System.Drawing.Point(0, 0)
        Panel_4_Verkehr.Name = "Panel_4_Verkehr"
        Panel_4_Verkehr.Size = New System.Drawing.Size(995, 533)
        Panel_4_Verkehr.TabIndex = 120
        ' 
        ' GroupBox_ALK_Diagramm
        ' 
        GroupBox_ALK_Diagramm.Controls.Add(Chart_H_ALK)
        GroupBox_ALK_Diagramm.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox_ALK_Diagramm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox_ALK_Diagramm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_ALK_Diagramm.Location = New System.Drawing.Point(6, 279)
        GroupBox_ALK_Diagramm.Name = "GroupBox_ALK_Diagramm"
        GroupBox_ALK_Diagramm.Size = New System.Drawing.Size(658, 335)
        GroupBox_ALK_Diagramm.TabIndex = 15
        GroupBox_ALK_Diagramm.TabStop = False
        GroupBox_ALK_Diagramm.Text = "Diagramm Häufigkeitsverteilung der Achslastklassen"
        ' 
        ' Chart_H_ALK
        ' 
        ChartArea2.AxisX.MaximumAutoSize = 100.0!
        ChartArea2.AxisX.Title = "Achslastklasse"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.MaximumAutoSize = 100.0!
        ChartArea2.AxisY.Title = "rel. Häufigkeit [%]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 94.0!
        ChartArea2.Position.Width = 94.0!
        ChartArea2.Position.X = 3.0!
        ChartArea2.Position.Y = 3.0!
        ChartArea3.AxisX.Title = "TOF [°C]"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.Title = "Häufigkeit [%]"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.Name = "ChartArea1"
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Name = "Legend1"
        Legend3.DockedToChartArea = "ChartArea1"
        Legend3.Name = "Legend1"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Series3.ChartArea = "ChartArea1"
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Chart_H_ALK.ChartAreas.Add(ChartArea2)
        Chart_H_ALK.Cursor = System.Windows.Forms.Cursors.Hand
        Chart_H_ALK.Dock = System.Windows.Forms.DockStyle.Fill
        Chart_H_ALK.Legends.Add(Legend2)
        Chart_H_ALK.Location = New System.Drawing.Point(3, 19)
        Chart_H_ALK.Name = "Chart_H_ALK"
        Chart_H_ALK.Series.Add(Series2)
        Chart_H_ALK.Size = New System.Drawing.Size(652, 313)
        Chart_H_ALK.TabIndex = 4
        Chart_H_ALK.Text = "Chart1"
        ' 
        ' GroupBox_ALK
        ' 
        GroupBox_ALK.Controls.Add(Label_ALK)
        GroupBox_ALK.Controls.Add(Combo_H_ALK)
        GroupBox_ALK.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox_ALK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_ALK.Location = New System.Drawing.Point(6, 202)
        GroupBox_ALK.Name = "GroupBox_ALK"
        GroupBox_ALK.Size = New System.Drawing.Size(658, 71)
        GroupBox_ALK.TabIndex = 14
        GroupBox_ALK.TabStop = False
        GroupBox_ALK.Text = "Häufigkeitsverteilung der Achslastklassen"
        ' 
        ' Label_ALK
        ' 
        Label_ALK.AutoSize = True
        Label_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_ALK.Location = New System.Drawing.Point(6, 32)
        Label_ALK.Name = "Label_ALK"
        Label_ALK.Size = New System.Drawing.Size(61, 16)
        Label_ALK.TabIndex = 0
        Label_ALK.Text = "Auswahl:"
        ' 
        ' Combo_H_ALK
        ' 
        Combo_H_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Combo_H_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Combo_H_ALK.FormattingEnabled = True
        Combo_H_ALK.Location = New System.Drawing.Point(83, 29)
        Combo_H_ALK.Name = "Combo_H_ALK"
        Combo_H_ALK.Size = New System.Drawing.Size(266, 24)
        Combo_H_ALK.TabIndex = 1
        ' 
        ' GroupBox_VBel
        ' 
        GroupBox_VBel.Controls.Add(Label1)
        GroupBox_VBel.Controls.Add(Label_JdVerkF)
        GroupBox_VBel.Controls.Add(TextBox_JdVerkF)
        GroupBox_VBel.Controls.Add(Button_DTV_variabel)
        GroupBox_VBel.Controls.Add(Button_DTV)
        GroupBox_VBel.Controls.Add(Button_fz)
        GroupBox_VBel.Controls.Add(Button_f3)
        GroupBox_VBel.Controls.Add(Button_f2)
        GroupBox_VBel.Controls.Add(Button_f1)
        GroupBox_VBel.Controls.Add(Button_fa)
        GroupBox_VBel.Controls.Add(Label206)
        GroupBox_VBel.Controls.Add(TextBox_fz)
        GroupBox_VBel.Controls.Add(Label207)
        GroupBox_VBel.Controls.Add(Label208)
        GroupBox_VBel.Controls.Add(TextBox_f3)
        GroupBox_VBel.Controls.Add(Label209)
        GroupBox_VBel.Controls.Add(Label210)
        GroupBox_VBel.Controls.Add(TextBox_f2)
        GroupBox_VBel.Controls.Add(Label211)
        GroupBox_VBel.Controls.Add(Label212)
        GroupBox_VBel.Controls.Add(TextBox_f1)
        GroupBox_VBel.Controls.Add(Label213)
        GroupBox_VBel.Controls.Add(Label214)
        GroupBox_VBel.Controls.Add(TextBox_fA)
        GroupBox_VBel.Controls.Add(Label215)
        GroupBox_VBel.Controls.Add(Label216)
        GroupBox_VBel.Controls.Add(TextBox_DTVSV)
        GroupBox_VBel.Controls.Add(Label217)
        GroupBox_VBel.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox_VBel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox_VBel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_VBel.Location = New System.Drawing.Point(6, 21)
        GroupBox_VBel.Name = "GroupBox_VBel"
        GroupBox_VBel.Size = New System.Drawing.Size(658, 175)
        GroupBox_VBel.TabIndex = 13
        GroupBox_VBel.TabStop = False
        GroupBox_VBel.Text = "Verkehrsbelastung"
        ' 
        ' Label1
        ' 
        Label1.AutoSize = True
        Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label1.ForeColor = System.Drawing.Color.Gray
        Label1.Location = New System.Drawing.Point(179, 117)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(63, 16)
        Label1.TabIndex = 2
        Label1.Text = "(optional)"
        ' 
        ' Label_JdVerkF
        ' 
        Label_JdVerkF.AutoSize = True
        Label_JdVerkF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_JdVerkF.Location = New System.Drawing.Point(9, 91)
        Label_JdVerkF.Name = "Label_JdVerkF"
        Label_JdVerkF.Size = New System.Drawing.Size(166, 16)
        Label_JdVerkF.TabIndex = 78
        Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe :"
        ' 
        ' TextBox_JdVerkF
        ' 
        TextBox_JdVerkF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_JdVerkF.Location = New System.Drawing.Point(83, 114)
        TextBox_JdVerkF.Name = "TextBox_JdVerkF"
        TextBox_JdVerkF.Size = New System.Drawing.Size(90, 23)
        TextBox_JdVerkF.TabIndex = 77
        ' 
        ' Button_DTV_variabel
        ' 
        Button_DTV_variabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_DTV_variabel.Location = New System.Drawing.Point(83, 54)
        Button_DTV_variabel.Name = "Button_DTV_variabel"
        Button_DTV_variabel.Size = New System.Drawing.Size(124, 23)
        Button_DTV_variabel.TabIndex = 26
        Button_DTV_variabel.Text = "DTV(SV) variabel"
        Button_DTV_variabel.UseVisualStyleBackColor = True
        ' 
        ' Button_DTV
        ' 
        Button_DTV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_DTV.Location = New System.Drawing.Point(213, 22)
        Button_DTV.Name = "Button_DTV"
        Button_DTV.Size = New System.Drawing.Size(34, 23)
        Button_DTV.TabIndex = 25
        Button_DTV.Text = "..."
        Button_DTV.UseVisualStyleBackColor = True
        ' 
        ' Button_fz
        ' 
        Button_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_fz.Location = New System.Drawing.Point(471, 138)
        Button_fz.Name = "Button_fz"
        Button_fz.Size = New System.Drawing.Size(34, 23)
        Button_fz.TabIndex = 24
        Button_fz.Text = "..."
        Button_fz.UseVisualStyleBackColor = True
        ' 
        ' Button_f3
        ' 
        Button_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_f3.Location = New System.Drawing.Point(471, 109)
        Button_f3.Name = "Button_f3"
        Button_f3.Size = New System.Drawing.Size(34, 23)
        Button_f3.TabIndex = 23
        Button_f3.Text = "..."
        Button_f3.UseVisualStyleBackColor = True
        ' 
        ' Button_f2
        ' 
        Button_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_f2.Location = New System.Drawing.Point(471, 80)
        Button_f2.Name = "Button_f2"
        Button_f2.Size = New System.Drawing.Size(34, 23)
        Button_f2.TabIndex = 22
        Button_f2.Text = "..."
        Button_f2.UseVisualStyleBackColor = True
        ' 
        ' Button_f1
        ' 
        Button_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_f1.Location = New System.Drawing.Point(471, 49)
        Button_f1.Name = "Button_f1"
        Button_f1.Size = New System.Drawing.Size(34, 23)
        Button_f1.TabIndex = 21
        Button_f1.Text = "..."
        Button_f1.UseVisualStyleBackColor = True
        ' 
        ' Button_fa
        ' 
        Button_fa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_fa.Location = New System.Drawing.Point(471, 22)
        Button_fa.Name = "Button_fa"
        Button_fa.Size = New System.Drawing.Size(34, 23)
        Button_fa.TabIndex = 20
        Button_fa.Text = "..."
        Button_fa.UseVisualStyleBackColor = True
        ' 
        ' Label206
        ' 
        Label206.AutoSize = True
        Label206.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label206.Location = New System.Drawing.Point(292, 150)
        Label206.Name = "Label206"
        Label206.Size = New System.Drawing.Size(9, 10)
        Label206.TabIndex = 19
        Label206.Text = "Z"
        ' 
        ' TextBox_fz
        ' 
        TextBox_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_fz.Location = New System.Drawing.Point(338, 138)
        TextBox_fz.Name = "TextBox_fz"
        TextBox_fz.Size = New System.Drawing.Size(124, 23)
        TextBox_fz.TabIndex = 18
        ' 
        ' Label207
        ' 
        Label207.AutoSize = True
        Label207.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label207.Location = New System.Drawing.Point(282, 141)
        Label207.Name = "Label207"
        Label207.Size = New System.Drawing.Size(36, 16)
        Label207.TabIndex = 17
        Label207.Text = "p    :"
        ' 
        ' Label208
        ' 
        Label208.AutoSize = True
        Label208.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label208.Location = New System.Drawing.Point(290, 120)
        Label208.Name = "Label208"
        Label208.Size = New System.Drawing.Size(9, 10)
        Label208.TabIndex = 16
        Label208.Text = "3"
        ' 
        ' TextBox_f3
        ' 
        TextBox_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_f3.Location = New System.Drawing.Point(338, 109)
        TextBox_f3.Name = "TextBox_f3"
        TextBox_f3.Size = New System.Drawing.Size(124, 23)
        TextBox_f3.TabIndex = 15
        ' 
        ' Label209
        ' 
        Label209.AutoSize = True
        Label209.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label209.Location = New System.Drawing.Point(282, 112)
        Label209.Name = "Label209"
        Label209.Size = New System.Drawing.Size(33, 16)
        Label209.TabIndex = 14
        Label209.Text = "f    :"
        ' 
        ' Label210
        ' 
        Label210.AutoSize = True
        Label210.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label210.Location = New System.Drawing.Point(290, 91)
        Label210.Name = "Label210"
        Label210.Size = New System.Drawing.Size(9, 10)
        Label210.TabIndex = 13
        Label210.Text = "2"
        ' 
        ' TextBox_f2
        ' 
        TextBox_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_f2.Location = New System.Drawing.Point(338, 80)
        TextBox_f2.Name = "TextBox_f2"
        TextBox_f2.Size = New System.Drawing.Size(124, 23)
        TextBox_f2.TabIndex = 12
        ' 
        ' Label211
        ' 
        Label211.AutoSize = True
        Label211.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label211.Location = New System.Drawing.Point(282, 83)
        Label211.Name = "Label211"
        Label211.Size = New System.Drawing.Size(33, 16)
        Label211.TabIndex = 11
        Label211.Text = "f    :"
        ' 
        ' Label212
        ' 
        Label212.AutoSize = True
        Label212.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label212.Location = New System.Drawing.Point(290, 62)
        Label212.Name = "Label212"
        Label212.Size = New System.Drawing.Size(9, 10)
        Label212.TabIndex = 10
        Label212.Text = "1"
        ' 
        ' TextBox_f1
        ' 
        TextBox_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_f1.Location = New System.Drawing.Point(338, 51)
        TextBox_f1.Name = "TextBox_f1"
        TextBox_f1.Size = New System.Drawing.Size(124, 23)
        TextBox_f1.TabIndex = 9
        ' 
        ' Label213
        ' 
        Label213.AutoSize = True
        Label213.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label213.Location = New System.Drawing.Point(282, 54)
        Label213.Name = "Label213"
        Label213.Size = New System.Drawing.Size(33, 16)
        Label213.TabIndex = 8
        Label213.Text = "f    :"
        ' 
        ' Label214
        ' 
        Label214.AutoSize = True
        Label214.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label214.Location = New System.Drawing.Point(290, 33)
        Label214.Name = "Label214"
        Label214.Size = New System.Drawing.Size(10, 10)
        Label214.TabIndex = 7
        Label214.Text = "A"
        ' 
        ' TextBox_fA
        ' 
        TextBox_fA.BackColor = System.Drawing.SystemColors.Window
        TextBox_fA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_fA.Location = New System.Drawing.Point(338, 22)
        TextBox_fA.Name = "TextBox_fA"
        TextBox_fA.Size = New System.Drawing.Size(124, 23)
        TextBox_fA.TabIndex = 6
        ' 
        ' Label215
        ' 
        Label215.AutoSize = True
        Label215.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label215.Location = New System.Drawing.Point(282, 25)
        Label215.Name = "Label215"
        Label215.Size = New System.Drawing.Size(33, 16)
        Label215.TabIndex = 5
        Label215.Text = "f    :"
        ' 
        ' Label216
        ' 
        Label216.AutoSize = True
        Label216.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label216.Location = New System.Drawing.Point(37, 24)
        Label216.Name = "Label216"
        Label216.Size = New System.Drawing.Size(20, 10)
        Label216.TabIndex = 4
        Label216.Text = "(SV)"
        ' 
        ' TextBox_DTVSV
        ' 
        TextBox_DTVSV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_DTVSV.Location = New System.Drawing.Point(83, 22)
        TextBox_DTVSV.Name = "TextBox_DTVSV"
        TextBox_DTVSV.Size = New System.Drawing.Size(124, 23)
        TextBox_DTVSV.TabIndex = 3
        ' 
        ' Label217
        ' 
        Label217.AutoSize = True
        Label217.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label217.Location = New System.Drawing.Point(9, 25)
        Label217.Name = "Label217"
        Label217.Size = New System.Drawing.Size(57, 16)
        Label217.TabIndex = 2
        Label217.Text = "DTV     :"
        ' 
        ' Panel_1_KAufbau
        ' 
        Panel_1_KAufbau.Controls.Add(GroupBox_Vorschau)
        Panel_1_KAufbau.Controls.Add(GroupBox_KAufbau)
        Panel_1_KAufbau.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_1_KAufbau.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_1_KAufbau.Location = New System.Drawing.Point(0, 0)
        Panel_1_KAufbau.Name = "Panel_1_KAufbau"
        Panel_1_KAufbau.Size = New System.Drawing.Size(995, 533)
        Panel_1_KAufbau.TabIndex = 16
        ' 
        ' GroupBox_Vorschau
        ' 
        GroupBox_Vorschau.Controls.Add(Picbox_Vorschau)
        GroupBox_Vorschau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_Vorschau.Location = New System.Drawing.Point(580, 21)
        GroupBox_Vorschau.Name = "GroupBox_Vorschau"
        GroupBox_Vorschau.Padding = New System.Windows.Forms.Padding(0)
        GroupBox_Vorschau.Size = New System.Drawing.Size(244, 306)
        GroupBox_Vorschau.TabIndex = 16
        GroupBox_Vorschau.TabStop = False
        GroupBox_Vorschau.Text = "Vorschau"
        ' 
        ' Picbox_Vorschau
        ' 
        Picbox_Vorschau.BackColor = System.Drawing.Color.White
        Picbox_Vorschau.Cursor = System.Windows.Forms.Cursors.Hand
        Picbox_Vorschau.Location = New System.Drawing.Point(3, 16)
        Picbox_Vorschau.Name = "Picbox_Vorschau"
        Picbox_Vorschau.Size = New System.Drawing.Size(238, 287)
        Picbox_Vorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Picbox_Vorschau.TabIndex = 0
        Picbox_Vorschau.TabStop = False
        ' 
        ' GroupBox_KAufbau
        ' 
        GroupBox_KAufbau.Controls.Add(Button_MDicke_RStO)
        GroupBox_KAufbau.Controls.Add(DataGrid_Schichtenverbund)
        GroupBox_KAufbau.Controls.Add(Button_KAufbau_Bearbeiten)
        GroupBox_KAufbau.Controls.Add(Label315)
        GroupBox_KAufbau.Controls.Add(DataGrid_KAufbau)
        GroupBox_KAufbau.Controls.Add(TextBox_Dicke_OBB)
        GroupBox_KAufbau.Controls.Add(Label_Dicke_OBB)
        GroupBox_KAufbau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_KAufbau.Location = New System.Drawing.Point(6, 21)
        GroupBox_KAufbau.Name = "GroupBox_KAufbau"
        GroupBox_KAufbau.Size = New System.Drawing.Size(568, 538)
        GroupBox_KAufbau.TabIndex = 15
        GroupBox_KAufbau.TabStop = False
        GroupBox_KAufbau.Text = "Konstruktionsaufbau"
        ' 
        ' Button_MDicke_RStO
        ' 
        Button_MDicke_RStO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_MDicke_RStO.Location = New System.Drawing.Point(356, 21)
        Button_MDicke_RStO.Name = "Button_MDicke_RStO"
        Button_MDicke_RStO.Size = New System.Drawing.Size(206, 29)
        Button_MDicke_RStO.TabIndex = 15
        Button_MDicke_RStO.Text = "Min.-Dicke nach RStO bestimmen"
        Button_MDicke_RStO.UseVisualStyleBackColor = True
        ' 
        ' DataGrid_Schichtenverbund
        ' 
        DataGrid_Schichtenverbund.Columns.AddRange(New DataGridViewColumn() {Column3})
        DataGrid_Schichtenverbund.AllowUserToAddRows = False
        DataGrid_Schichtenverbund.AllowUserToDeleteRows = False
        DataGrid_Schichtenverbund.AllowUserToResizeColumns = False
        DataGrid_Schichtenverbund.AllowUserToResizeRows = False
        DataGrid_Schichtenverbund.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_Schichtenverbund.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGrid_Schichtenverbund.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_Schichtenverbund.Location = New System.Drawing.Point(433, 133)
        DataGrid_Schichtenverbund.Name = "DataGrid_Schichtenverbund"
        DataGrid_Schichtenverbund.ReadOnly = True
        DataGrid_Schichtenverbund.RowHeadersVisible = False
        DataGrid_Schichtenverbund.Size = New System.Drawing.Size(129, 397)
        DataGrid_Schichtenverbund.TabIndex = 12
        ' 
        ' Column3
        ' 
        Column3.HeaderText = "Schicht.-Verb."
        Column3.Items.AddRange(New Object() {"100 %", "abgemindert", "0 %"})
        Column3.Name = "Column3"
        Column3.ReadOnly = True
        Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        ' 
        ' Button_KAufbau_Bearbeiten
        ' 
        Button_KAufbau_Bearbeiten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Button_KAufbau_Bearbeiten.Location = New System.Drawing.Point(9, 86)
        Button_KAufbau_Bearbeiten.Name = "Button_KAufbau_Bearbeiten"
        Button_KAufbau_Bearbeiten.Size = New System.Drawing.Size(216, 29)
        Button_KAufbau_Bearbeiten.TabIndex = 8
        Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
        Button_KAufbau_Bearbeiten.UseVisualStyleBackColor = True
        ' 
        ' Label315
        ' 
        Label315.AutoSize = True
        Label315.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label315.Location = New System.Drawing.Point(305, 27)
        Label315.Name = "Label315"
        Label315.Size = New System.Drawing.Size(25, 16)
        Label315.TabIndex = 11
        Label315.Text = "cm"
        ' 
        ' DataGrid_KAufbau
        ' 
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGrid_KAufbau.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn12, DataGridViewComboBoxColumn2, DataGridViewTextBoxColumn13, DataGridViewTextBoxColumn14})
        DataGrid_KAufbau.AllowUserToAddRows = False
        DataGrid_KAufbau.AllowUserToDeleteRows = False
        DataGrid_KAufbau.AllowUserToResizeColumns = False
        DataGrid_KAufbau.AllowUserToResizeRows = False
        DataGrid_KAufbau.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        DataGrid_KAufbau.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_KAufbau.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGrid_KAufbau.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        DataGrid_KAufbau.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_KAufbau.DefaultCellStyle = DataGridViewCellStyle3
        DataGrid_KAufbau.Location = New System.Drawing.Point(9, 123)
        DataGrid_KAufbau.Name = "DataGrid_KAufbau"
        DataGrid_KAufbau.ReadOnly = True
        DataGrid_KAufbau.RowHeadersDefaultCellStyle = DataGridViewCellStyle4
        DataGrid_KAufbau.RowHeadersVisible = False
        DataGrid_KAufbau.Size = New System.Drawing.Size(418, 407)
        DataGrid_KAufbau.TabIndex = 5
        ' 
        ' DataGridViewTextBoxColumn12
        ' 
        DataGridViewTextBoxColumn12.HeaderText = "Schicht.-Nr."
        DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        DataGridViewTextBoxColumn12.ReadOnly = True
        DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn12.Width = 80
        ' 
        ' DataGridViewComboBoxColumn2
        ' 
        DataGridViewComboBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        DataGridViewComboBoxColumn2.HeaderText = "Mat.-Zuord."
        DataGridViewComboBoxColumn2.MinimumWidth = 140
        DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        DataGridViewComboBoxColumn2.ReadOnly = True
        DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewComboBoxColumn2.Width = 140
        ' 
        ' DataGridViewTextBoxColumn13
        ' 
        DataGridViewTextBoxColumn13.HeaderText = "Kennung"
        DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        DataGridViewTextBoxColumn13.ReadOnly = True
        DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn13.Width = 70
        ' 
        ' DataGridViewTextBoxColumn14
        ' 
        DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn14.HeaderText = "Dicke [mm]"
        DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        DataGridViewTextBoxColumn14.ReadOnly = True
        DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        ' 
        ' TextBox_Dicke_OBB
        ' 
        TextBox_Dicke_OBB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        TextBox_Dicke_OBB.Location = New System.Drawing.Point(259, 24)
        TextBox_Dicke_OBB.Name = "TextBox_Dicke_OBB"
        TextBox_Dicke_OBB.Size = New System.Drawing.Size(40, 23)
        TextBox_Dicke_OBB.TabIndex = 10
        TextBox_Dicke_OBB.Text = "80"
        TextBox_Dicke_OBB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        ' 
        ' Label_Dicke_OBB
        ' 
        Label_Dicke_OBB.AutoSize = True
        Label_Dicke_OBB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Dicke_OBB.Location = New System.Drawing.Point(6, 27)
        Label_Dicke_OBB.Name = "Label_Dicke_OBB"
        Label_Dicke_OBB.Size = New System.Drawing.Size(247, 16)
        Label_Dicke_OBB.TabIndex = 9
        Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
        ' 
        ' Panel_5_Temperaturzone
        ' 
        Panel_5_Temperaturzone.Controls.Add(GroupBox1)
        Panel_5_Temperaturzone.Controls.Add(GroupBox_TOF)
        Panel_5_Temperaturzone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_5_Temperaturzone.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_5_Temperaturzone.Location = New System.Drawing.Point(0, 0)
        Panel_5_Temperaturzone.Name = "Panel_5_Temperaturzone"
        Panel_5_Temperaturzone.Size = New System.Drawing.Size(995, 533)
        Panel_5_Temperaturzone.TabIndex = 122
        ' 
        ' GroupBox1
        ' 
        GroupBox1.Controls.Add(Chart_H_TOF)
        GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox1.Location = New System.Drawing.Point(6, 120)
        GroupBox1.Name = "GroupBox1"
        GroupBox1.Size = New System.Drawing.Size(658, 335)
        GroupBox1.TabIndex = 16
        GroupBox1.TabStop = False
        GroupBox1.Text = "Diagramm Häufigkeitsverteilung der Temperaturprofile"
        ' 
        ' Chart_H_TOF
        ' 
        Chart_H_TOF.ChartAreas.Add(ChartArea3)
        Chart_H_TOF.Cursor = System.Windows.Forms.Cursors.Hand
        Chart_H_TOF.Dock = System.Windows.Forms.DockStyle.Fill
        Chart_H_TOF.Legends.Add(Legend3)
        Chart_H_TOF.Location = New System.Drawing.Point(3, 19)
        Chart_H_TOF.Name = "Chart_H_TOF"
        Chart_H_TOF.Series.Add(Series3)
        Chart_H_TOF.Size = New System.Drawing.Size(652, 313)
        Chart_H_TOF.TabIndex = 4
        Chart_H_TOF.Text = "Chart1"
        ' 
        ' GroupBox_TOF
        ' 
        GroupBox_TOF.Controls.Add(Label_Auswahl_TOF)
        GroupBox_TOF.Controls.Add(Label_TOF)
        GroupBox_TOF.Controls.Add(Combo_ncT_RDO)
        GroupBox_TOF.Controls.Add(Combo_H_TOF)
        GroupBox_TOF.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        GroupBox_TOF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        GroupBox_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox_TOF.Location = New System.Drawing.Point(6, 21)
        GroupBox_TOF.Name = "GroupBox_TOF"
        GroupBox_TOF.Size = New System.Drawing.Size(658, 93)
        GroupBox_TOF.TabIndex = 11
        GroupBox_TOF.TabStop = False
        GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
        ' 
        ' Label_Auswahl_TOF
        ' 
        Label_Auswahl_TOF.AutoSize = True
        Label_Auswahl_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_Auswahl_TOF.Location = New System.Drawing.Point(6, 28)
        Label_Auswahl_TOF.Name = "Label_Auswahl_TOF"
        Label_Auswahl_TOF.Size = New System.Drawing.Size(151, 16)
        Label_Auswahl_TOF.TabIndex = 11
        Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
        ' 
        ' Label_TOF
        ' 
        Label_TOF.AutoSize = True
        Label_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_TOF.Location = New System.Drawing.Point(6, 57)
        Label_TOF.Name = "Label_TOF"
        Label_TOF.Size = New System.Drawing.Size(61, 16)
        Label_TOF.TabIndex = 0
        Label_TOF.Text = "Auswahl:"
        ' 
        ' Combo_ncT_RDO
        ' 
        Combo_ncT_RDO.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_ncT_RDO.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Combo_ncT_RDO.FormattingEnabled = True
        Combo_ncT_RDO.Location = New Point(204, 25)
        Combo_ncT_RDO.Name = "Combo_ncT_RDO"
        Combo_ncT_RDO.Size = New Size(142, 24)
        Combo_ncT_RDO.TabIndex = 12
        ' 
        ' Combo_H_TOF
        ' 
        Combo_H_TOF.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_H_TOF.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Combo_H_TOF.FormattingEnabled = True
        Combo_H_TOF.Location = New Point(83, 55)
        Combo_H_TOF.Name = "Combo_H_TOF"
        Combo_H_TOF.Size = New Size(263, 24)
        Combo_H_TOF.TabIndex = 1
        ' 
        ' Panel_2_BerModell
        ' 
        Panel_2_BerModell.Controls.Add(DataGrid_Subschichten)
        Panel_2_BerModell.Controls.Add(Button_SubBearbeiten)
        Panel_2_BerModell.BorderStyle = BorderStyle.Fixed3D
        Panel_2_BerModell.Dock = DockStyle.Fill
        Panel_2_BerModell.Location = New Point(0, 0)
        Panel_2_BerModell.Name = "Panel_2_BerModell"
        Panel_2_BerModell.Size = New Size(995, 533)
        Panel_2_BerModell.TabIndex = 16
        ' 
        ' DataGrid_Subschichten
        ' 
        DataGridViewCellStyle16.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = SystemColors.Control
        DataGridViewCellStyle17.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = DataGridViewTriState.True
        DataGridViewCellStyle18.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = SystemColors.Window
        DataGridViewCellStyle18.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = DataGridViewTriState.[False]
        DataGridViewCellStyle19.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = SystemColors.Control
        DataGridViewCellStyle19.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = DataGridViewTriState.True
        DataGrid_Subschichten.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn1, DataGridViewComboBoxColumn1, DataGridViewTextBoxColumn2, DataGridViewTextBoxColumn3, DataGridViewTextBoxColumn4, DataGridViewTextBoxColumn5, DataGridViewTextBoxColumn6})
        DataGrid_Subschichten.AllowDrop = True
        DataGrid_Subschichten.AllowUserToAddRows = False
        DataGrid_Subschichten.AllowUserToDeleteRows = False
        DataGrid_Subschichten.AllowUserToResizeColumns = False
        DataGrid_Subschichten.AllowUserToResizeRows = False
        DataGrid_Subschichten.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle16
        DataGrid_Subschichten.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_Subschichten.BorderStyle = BorderStyle.None
        DataGrid_Subschichten.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        DataGrid_Subschichten.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_Subschichten.DefaultCellStyle = DataGridViewCellStyle18
        DataGrid_Subschichten.Location = New Point(12, 58)
        DataGrid_Subschichten.Name = "DataGrid_Subschichten"
        DataGrid_Subschichten.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        DataGrid_Subschichten.RowHeadersVisible = False
        DataGrid_Subschichten.Size = New Size(712, 507)
        DataGrid_Subschichten.TabIndex = 5
        ' 
        ' DataGridViewTextBoxColumn1
        ' 
        DataGridViewTextBoxColumn1.HeaderText = "Schicht.-Nr."
        DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        DataGridViewTextBoxColumn1.ReadOnly = True
        DataGridViewTextBoxColumn1.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn1.Width = 80
        ' 
        ' DataGridViewComboBoxColumn1
        ' 
        DataGridViewComboBoxColumn1.HeaderText = "Mat.-Zuord."
        DataGridViewComboBoxColumn1.Name = "DataGridViewComboBoxColumn1"
        DataGridViewComboBoxColumn1.Resizable = DataGridViewTriState.[True]
        DataGridViewComboBoxColumn1.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewComboBoxColumn1.Width = 140
        ' 
        ' DataGridViewTextBoxColumn2
        ' 
        DataGridViewTextBoxColumn2.HeaderText = "Kennung"
        DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        DataGridViewTextBoxColumn2.ReadOnly = True
        DataGridViewTextBoxColumn2.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn2.Width = 70
        ' 
        ' DataGridViewTextBoxColumn3
        ' 
        DataGridViewTextBoxColumn3.AutoSizeMode = DataGridViewAutoSizeColumnMode.None
        DataGridViewTextBoxColumn3.HeaderText = "Dicke [mm]"
        DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        DataGridViewTextBoxColumn3.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn4
        ' 
        DataGridViewTextBoxColumn4.HeaderText = "S Dicke [mm]"
        DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        DataGridViewTextBoxColumn4.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn5
        ' 
        DataGridViewTextBoxColumn5.HeaderText = "Verb.-Faktor"
        DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        DataGridViewTextBoxColumn5.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn6
        ' 
        DataGridViewTextBoxColumn6.HeaderText = "Querdehnz."
        DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        DataGridViewTextBoxColumn6.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn6.Width = 80
        ' 
        ' Button_SubBearbeiten
        ' 
        Button_SubBearbeiten.Font = New Font("Tahoma", 8.25!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Button_SubBearbeiten.Location = New Point(9, 21)
        Button_SubBearbeiten.Name = "Button_SubBearbeiten"
        Button_SubBearbeiten.Size = New Size(195, 31)
        Button_SubBearbeiten.TabIndex = 6
        Button_SubBearbeiten.Text = "Berechnungsmodell bearbeiten"
        Button_SubBearbeiten.UseVisualStyleBackColor = True
        ' 
        ' Panel_8_DimErg
        ' 
        Panel_8_DimErg.Controls.Add(GroupBox_Erg)
        Panel_8_DimErg.BorderStyle = BorderStyle.Fixed3D
        Panel_8_DimErg.Dock = DockStyle.Fill
        Panel_8_DimErg.Location = New Point(0, 0)
        Panel_8_DimErg.Name = "Panel_8_DimErg"
        Panel_8_DimErg.Size = New Size(995, 533)
        Panel_8_DimErg.TabIndex = 17
        ' 
        ' GroupBox_Erg
        ' 
        GroupBox_Erg.Controls.Add(DataGrid_Erg_Eingangsdaten)
        GroupBox_Erg.Controls.Add(TextBox_AW_NP)
        GroupBox_Erg.Controls.Add(Combo_NP)
        GroupBox_Erg.Controls.Add(Label_Erg_Ausgabe_NP)
        GroupBox_Erg.Controls.Add(Label_Erg_Ermüdungsstatus)
        GroupBox_Erg.Controls.Add(Chart_Erg)
        GroupBox_Erg.Controls.Add(DataGrid_Erg)
        GroupBox_Erg.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        GroupBox_Erg.Location = New Point(9, 21)
        GroupBox_Erg.Name = "GroupBox_Erg"
        GroupBox_Erg.Size = New Size(815, 544)
        GroupBox_Erg.TabIndex = 0
        GroupBox_Erg.TabStop = False
        GroupBox_Erg.Text = "Ergebnis der Dimensionierungsberechnung"
        ' 
        ' DataGrid_Erg_Eingangsdaten
        ' 
        DataGrid_Erg_Eingangsdaten.Columns.AddRange(New DataGridViewColumn() {Column6, Column7})
        DataGrid_Erg_Eingangsdaten.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_Erg_Eingangsdaten.BorderStyle = BorderStyle.None
        DataGrid_Erg_Eingangsdaten.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_Erg_Eingangsdaten.ColumnHeadersVisible = False
        DataGrid_Erg_Eingangsdaten.Location = New Point(403, 327)
        DataGrid_Erg_Eingangsdaten.AllowUserToAddRows = False
        DataGrid_Erg_Eingangsdaten.Name = "DataGrid_Erg_Eingangsdaten"
        DataGrid_Erg_Eingangsdaten.RowHeadersVisible = False
        DataGrid_Erg_Eingangsdaten.Size = New Size(405, 192)
        DataGrid_Erg_Eingangsdaten.TabIndex = 28
        ' 
        ' Column6
        ' 
        Column6.HeaderText = "Column6"
        Column6.Name = "Column6"
        Column6.Width = 180
        ' 
        ' Column7
        ' 
        Column7.HeaderText = "Column7"
        Column7.Name = "Column7"
        Column7.Width = 220
        ' 
        ' TextBox_AW_NP
        ' 
        TextBox_AW_NP.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        TextBox_AW_NP.Location = New Point(296, 24)
        TextBox_AW_NP.Name = "TextBox_AW_NP"
        TextBox_AW_NP.ReadOnly = True
        TextBox_AW_NP.Size = New Size(89, 23)
        TextBox_AW_NP.TabIndex = 27
        ' 
        ' Combo_NP
        ' 
        Combo_NP.DropDownStyle = ComboBoxStyle.DropDownList
        Combo_NP.FormattingEnabled = True
        Combo_NP.Location = New Point(201, 24)
        Combo_NP.Name = "Combo_NP"
        Combo_NP.Size = New Size(89, 24)
        Combo_NP.TabIndex = 26
        ' 
        ' Label_Erg_Ausgabe_NP
        ' 
        Label_Erg_Ausgabe_NP.AutoSize = True
        Label_Erg_Ausgabe_NP.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label_Erg_Ausgabe_NP.Location = New Point(6, 27)
        Label_Erg_Ausgabe_NP.Name = "Label_Erg_Ausgabe_NP"
        Label_Erg_Ausgabe_NP.Size = New Size(171, 16)
        Label_Erg_Ausgabe_NP.TabIndex = 25
        Label_Erg_Ausgabe_NP.Text = "Ausgabe für Nachweispunkt:"
        ' 
        ' Label_Erg_Ermüdungsstatus
        ' 
        Label_Erg_Ermüdungsstatus.AutoSize = True
        Label_Erg_Ermüdungsstatus.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label_Erg_Ermüdungsstatus.Location = New Point(405, 29)
        Label_Erg_Ermüdungsstatus.Name = "Label_Erg_Ermüdungsstatus"
        Label_Erg_Ermüdungsstatus.Size = New Size(106, 16)
        Label_Erg_Ermüdungsstatus.TabIndex = 9
        Label_Erg_Ermüdungsstatus.Text = "Ermüdungsstatus"
        ' 
        ' Chart_Erg
        ' 
        ChartArea1.AxisX.Title = "Nutzungszeitraum [Jahre]"
        ChartArea1.AxisX.TitleFont = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea1.AxisY.TitleFont = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TitleFont = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        Series1.BorderWidth = 2
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Color = Color.Blue
        Series1.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Series1.Legend = "Legend1"
        Series1.Name = "Ermüdungsstatus"
        Chart_Erg.ChartAreas.Add(ChartArea1)
        Chart_Erg.Cursor = Cursors.Hand
        Chart_Erg.Legends.Add(Legend1)
        Chart_Erg.Location = New Point(403, 56)
        Chart_Erg.Name = "Chart_Erg"
        Chart_Erg.Series.Add(Series1)
        Chart_Erg.Size = New Size(405, 265)
        Chart_Erg.TabIndex = 8
        Chart_Erg.Text = "Chart1"
        ' 
        ' DataGrid_Erg
        ' 
        DataGridViewCellStyle14.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = SystemColors.Control
        DataGridViewCellStyle14.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = DataGridViewTriState.True
        DataGridViewCellStyle15.Alignment = DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = SystemColors.Window
        DataGridViewCellStyle15.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = SystemColors.ControlText
        DataGridViewCellStyle15.SelectionBackColor = SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = DataGridViewTriState.[False]
        DataGrid_Erg.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn10, DataGridViewTextBoxColumn11, DataGridViewTextBoxColumn15, DataGridViewTextBoxColumn17})
        DataGrid_Erg.AllowUserToAddRows = False
        DataGrid_Erg.AllowUserToDeleteRows = False
        DataGrid_Erg.BackgroundColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGrid_Erg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle14
        DataGrid_Erg.ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGrid_Erg.DefaultCellStyle = DataGridViewCellStyle15
        DataGrid_Erg.Location = New Point(9, 56)
        DataGrid_Erg.Name = "DataGrid_Erg"
        DataGrid_Erg.RowHeadersVisible = False
        DataGrid_Erg.Size = New Size(388, 463)
        DataGrid_Erg.TabIndex = 1
        ' 
        ' DataGridViewTextBoxColumn10
        ' 
        DataGridViewTextBoxColumn10.HeaderText = "Nutz.-Jahr"
        DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        DataGridViewTextBoxColumn10.ReadOnly = True
        DataGridViewTextBoxColumn10.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn10.Width = 70
        ' 
        ' DataGridViewTextBoxColumn11
        ' 
        DataGridViewTextBoxColumn11.HeaderText = "Achsübergänge"
        DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        DataGridViewTextBoxColumn11.ReadOnly = True
        DataGridViewTextBoxColumn11.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn15
        ' 
        DataGridViewTextBoxColumn15.HeaderText = "Summe AÜ"
        DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        DataGridViewTextBoxColumn15.ReadOnly = True
        DataGridViewTextBoxColumn15.SortMode = DataGridViewColumnSortMode.NotSortable
        ' 
        ' DataGridViewTextBoxColumn17
        ' 
        DataGridViewTextBoxColumn17.HeaderText = "Erm.-Status"
        DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        DataGridViewTextBoxColumn17.ReadOnly = True
        DataGridViewTextBoxColumn17.SortMode = DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn17.Width = 80
        ' 
        ' Panel_RStO_MinDicke
        ' 
        Panel_RStO_MinDicke.Controls.Add(RStO_GroupBox_MDicke)
        Panel_RStO_MinDicke.Controls.Add(RStO_GroupBox_MMDicken)
        Panel_RStO_MinDicke.Controls.Add(RStO_GroupBox_ADicke)
        Panel_RStO_MinDicke.Controls.Add(RStO_Label_Mindestdicke)
        Panel_RStO_MinDicke.BorderStyle = BorderStyle.Fixed3D
        Panel_RStO_MinDicke.Dock = DockStyle.Fill
        Panel_RStO_MinDicke.Location = New Point(0, 0)
        Panel_RStO_MinDicke.Name = "Panel_RStO_MinDicke"
        Panel_RStO_MinDicke.Size = New Size(995, 533)
        Panel_RStO_MinDicke.TabIndex = 0
        ' 
        ' RStO_GroupBox_MDicke
        ' 
        RStO_GroupBox_MDicke.Controls.Add(RStO_Button_MDuebernehmen)
        RStO_GroupBox_MDicke.Controls.Add(Label295)
        RStO_GroupBox_MDicke.Controls.Add(RStO_txt_MinDicke)
        RStO_GroupBox_MDicke.Controls.Add(RStO_Label_MinDicke)
        RStO_GroupBox_MDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_GroupBox_MDicke.Location = New Point(15, 416)
        RStO_GroupBox_MDicke.Name = "RStO_GroupBox_MDicke"
        RStO_GroupBox_MDicke.Size = New Size(710, 87)
        RStO_GroupBox_MDicke.TabIndex = 75
        RStO_GroupBox_MDicke.TabStop = False
        RStO_GroupBox_MDicke.Text = "Mindestdicke des frostsicheren Oberbaus"
        ' 
        ' RStO_Button_MDuebernehmen
        ' 
        RStO_Button_MDuebernehmen.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Button_MDuebernehmen.Location = New Point(546, 34)
        RStO_Button_MDuebernehmen.Name = "RStO_Button_MDuebernehmen"
        RStO_Button_MDuebernehmen.Size = New Size(112, 24)
        RStO_Button_MDuebernehmen.TabIndex = 70
        RStO_Button_MDuebernehmen.Text = "übernehmen"
        RStO_Button_MDuebernehmen.UseVisualStyleBackColor = True
        ' 
        ' Label295
        ' 
        Label295.AutoSize = True
        Label295.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label295.Location = New Point(492, 37)
        Label295.Name = "Label295"
        Label295.Size = New Size(25, 16)
        Label295.TabIndex = 69
        Label295.Text = "cm"
        ' 
        ' RStO_txt_MinDicke
        ' 
        RStO_txt_MinDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_MinDicke.Location = New Point(396, 34)
        RStO_txt_MinDicke.Name = "RStO_txt_MinDicke"
        RStO_txt_MinDicke.ReadOnly = True
        RStO_txt_MinDicke.Size = New Size(90, 23)
        RStO_txt_MinDicke.TabIndex = 68
        ' 
        ' RStO_Label_MinDicke
        ' 
        RStO_Label_MinDicke.AutoSize = True
        RStO_Label_MinDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_MinDicke.Location = New Point(287, 37)
        RStO_Label_MinDicke.Name = "RStO_Label_MinDicke"
        RStO_Label_MinDicke.Size = New Size(90, 16)
        RStO_Label_MinDicke.TabIndex = 67
        RStO_Label_MinDicke.Text = "Mindestdicke :"
        ' 
        ' RStO_GroupBox_MMDicken
        ' 
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_Grad)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_Wasser)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_KlimaU)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_FZone)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Combo_Rand)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Zeile)
        RStO_GroupBox_MMDicken.Controls.Add(Label6)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_KlimaU_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label293)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_Rand_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label292)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_Wasser_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label291)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_Grad_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(Label290)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_txt_FZone_Wert)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_MMDicke)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_KlimaU)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Rand)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Wasser)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_Grad)
        RStO_GroupBox_MMDicken.Controls.Add(RStO_Label_FZone)
        RStO_GroupBox_MMDicken.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_GroupBox_MMDicken.Location = New Point(15, 188)
        RStO_GroupBox_MMDicken.Name = "RStO_GroupBox_MMDicken"
        RStO_GroupBox_MMDicken.Size = New Size(709, 221)
        RStO_GroupBox_MMDicken.TabIndex = 74
        RStO_GroupBox_MMDicken.TabStop = False
        RStO_GroupBox_MMDicken.Text = "Mehr- oder Minderdicken infolge örtlicher Verhältnisse"
        ' 
        ' RStO_Combo_Grad
        ' 
        RStO_Combo_Grad.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_Grad.FormattingEnabled = True
        RStO_Combo_Grad.Items.AddRange(New Object() {"(4.1) Einschnitt, Anschnitt", "(4.2) Geländehöhe bis Damm <=2,0m", "(4.3) Damm >2,0m"})
        RStO_Combo_Grad.Location = New Point(195, 142)
        RStO_Combo_Grad.Name = "RStO_Combo_Grad"
        RStO_Combo_Grad.Size = New Size(194, 22)
        RStO_Combo_Grad.TabIndex = 72
        ' 
        ' RStO_Combo_Wasser
        ' 
        RStO_Combo_Wasser.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_Wasser.FormattingEnabled = True
        RStO_Combo_Wasser.Items.AddRange(New Object() {"(3.1) kein Grund- und Schichtenwasser bis 1,5m", "(3.2) Grund- und Schichtenwasser höher als 1,5m"})
        RStO_Combo_Wasser.Location = New Point(195, 113)
        RStO_Combo_Wasser.Name = "RStO_Combo_Wasser"
        RStO_Combo_Wasser.Size = New Size(194, 22)
        RStO_Combo_Wasser.TabIndex = 71
        ' 
        ' RStO_Combo_KlimaU
        ' 
        RStO_Combo_KlimaU.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_KlimaU.FormattingEnabled = True
        RStO_Combo_KlimaU.Items.AddRange(New Object() {"(2.1) ungünstige Klimaeinflüsse", "(2.2) keine besonderen Klimaeinflüsse", "(2.3) günstige Klimaeinflüsse"})
        RStO_Combo_KlimaU.Location = New Point(195, 83)
        RStO_Combo_KlimaU.Name = "RStO_Combo_KlimaU"
        RStO_Combo_KlimaU.Size = New Size(194, 22)
        RStO_Combo_KlimaU.TabIndex = 70
        ' 
        ' RStO_Combo_FZone
        ' 
        RStO_Combo_FZone.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_FZone.FormattingEnabled = True
        RStO_Combo_FZone.Items.AddRange(New Object() {"(1.1) Zone I", "(1.2) Zone II", "(1.3) Zone III"})
        RStO_Combo_FZone.Location = New Point(195, 55)
        RStO_Combo_FZone.Name = "RStO_Combo_FZone"
        RStO_Combo_FZone.Size = New Size(194, 22)
        RStO_Combo_FZone.TabIndex = 69
        ' 
        ' RStO_Combo_Rand
        ' 
        RStO_Combo_Rand.Font = New Font("Tahoma", 9.0!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_Rand.FormattingEnabled = True
        RStO_Combo_Rand.Items.AddRange(New Object() {"(5.1) Entwässerung über Mulden, Gräben, Böschungen", "(5.2) Entwässerung über Rinnen und Abläufe"})
        RStO_Combo_Rand.Location = New Point(195, 170)
        RStO_Combo_Rand.Name = "RStO_Combo_Rand"
        RStO_Combo_Rand.Size = New Size(194, 22)
        RStO_Combo_Rand.TabIndex = 68
        ' 
        ' RStO_Label_Zeile
        ' 
        RStO_Label_Zeile.AutoSize = True
        RStO_Label_Zeile.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Zeile.Location = New Point(206, 25)
        RStO_Label_Zeile.Name = "RStO_Label_Zeile"
        RStO_Label_Zeile.Size = New Size(35, 16)
        RStO_Label_Zeile.TabIndex = 67
        RStO_Label_Zeile.Text = "Zeile"
        ' 
        ' Label6
        ' 
        Label6.AutoSize = True
        Label6.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label6.Location = New Point(493, 87)
        Label6.Name = "Label6"
        Label6.Size = New Size(25, 16)
        Label6.TabIndex = 66
        Label6.Text = "cm"
        ' 
        ' RStO_txt_KlimaU_Wert
        ' 
        RStO_txt_KlimaU_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_KlimaU_Wert.Location = New Point(397, 84)
        RStO_txt_KlimaU_Wert.Name = "RStO_txt_KlimaU_Wert"
        RStO_txt_KlimaU_Wert.ReadOnly = True
        RStO_txt_KlimaU_Wert.Size = New Size(90, 23)
        RStO_txt_KlimaU_Wert.TabIndex = 65
        ' 
        ' Label293
        ' 
        Label293.AutoSize = True
        Label293.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label293.Location = New Point(492, 174)
        Label293.Name = "Label293"
        Label293.Size = New Size(25, 16)
        Label293.TabIndex = 64
        Label293.Text = "cm"
        ' 
        ' RStO_txt_Rand_Wert
        ' 
        RStO_txt_Rand_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_Rand_Wert.Location = New Point(396, 171)
        RStO_txt_Rand_Wert.Name = "RStO_txt_Rand_Wert"
        RStO_txt_Rand_Wert.ReadOnly = True
        RStO_txt_Rand_Wert.Size = New Size(90, 23)
        RStO_txt_Rand_Wert.TabIndex = 63
        ' 
        ' Label292
        ' 
        Label292.AutoSize = True
        Label292.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label292.Location = New Point(493, 116)
        Label292.Name = "Label292"
        Label292.Size = New Size(25, 16)
        Label292.TabIndex = 62
        Label292.Text = "cm"
        ' 
        ' RStO_txt_Wasser_Wert
        ' 
        RStO_txt_Wasser_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_Wasser_Wert.Location = New Point(397, 113)
        RStO_txt_Wasser_Wert.Name = "RStO_txt_Wasser_Wert"
        RStO_txt_Wasser_Wert.ReadOnly = True
        RStO_txt_Wasser_Wert.Size = New Size(90, 23)
        RStO_txt_Wasser_Wert.TabIndex = 61
        ' 
        ' Label291
        ' 
        Label291.AutoSize = True
        Label291.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label291.Location = New Point(493, 145)
        Label291.Name = "Label291"
        Label291.Size = New Size(25, 16)
        Label291.TabIndex = 60
        Label291.Text = "cm"
        ' 
        ' RStO_txt_Grad_Wert
        ' 
        RStO_txt_Grad_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_Grad_Wert.Location = New Point(397, 142)
        RStO_txt_Grad_Wert.Name = "RStO_txt_Grad_Wert"
        RStO_txt_Grad_Wert.ReadOnly = True
        RStO_txt_Grad_Wert.Size = New Size(90, 23)
        RStO_txt_Grad_Wert.TabIndex = 59
        ' 
        ' Label290
        ' 
        Label290.AutoSize = True
        Label290.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label290.Location = New Point(493, 58)
        Label290.Name = "Label290"
        Label290.Size = New Size(25, 16)
        Label290.TabIndex = 58
        Label290.Text = "cm"
        ' 
        ' RStO_txt_FZone_Wert
        ' 
        RStO_txt_FZone_Wert.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_FZone_Wert.Location = New Point(397, 55)
        RStO_txt_FZone_Wert.Name = "RStO_txt_FZone_Wert"
        RStO_txt_FZone_Wert.ReadOnly = True
        RStO_txt_FZone_Wert.Size = New Size(90, 23)
        RStO_txt_FZone_Wert.TabIndex = 57
        ' 
        ' RStO_Label_MMDicke
        ' 
        RStO_Label_MMDicke.AutoSize = True
        RStO_Label_MMDicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_MMDicke.Location = New Point(393, 25)
        RStO_Label_MMDicke.Name = "RStO_Label_MMDicke"
        RStO_Label_MMDicke.Size = New Size(151, 16)
        RStO_Label_MMDicke.TabIndex = 56
        RStO_Label_MMDicke.Text = "Mehr- oder Minderdicken"
        ' 
        ' RStO_Label_KlimaU
        ' 
        RStO_Label_KlimaU.AutoSize = True
        RStO_Label_KlimaU.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_KlimaU.Location = New Point(6, 87)
        RStO_Label_KlimaU.Name = "RStO_Label_KlimaU"
        RStO_Label_KlimaU.Size = New Size(117, 16)
        RStO_Label_KlimaU.TabIndex = 55
        RStO_Label_KlimaU.Text = "Klimaunterschiede:"
        ' 
        ' RStO_Label_Rand
        ' 
        RStO_Label_Rand.AutoSize = True
        RStO_Label_Rand.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Rand.Location = New Point(6, 174)
        RStO_Label_Rand.Name = "RStO_Label_Rand"
        RStO_Label_Rand.Size = New Size(183, 16)
        RStO_Label_Rand.TabIndex = 50
        RStO_Label_Rand.Text = "Ausführung der Randbereiche:"
        ' 
        ' RStO_Label_Wasser
        ' 
        RStO_Label_Wasser.AutoSize = True
        RStO_Label_Wasser.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Wasser.Location = New Point(6, 116)
        RStO_Label_Wasser.Name = "RStO_Label_Wasser"
        RStO_Label_Wasser.Size = New Size(124, 16)
        RStO_Label_Wasser.TabIndex = 47
        RStO_Label_Wasser.Text = "Wasserverhältnisse:"
        ' 
        ' RStO_Label_Grad
        ' 
        RStO_Label_Grad.AutoSize = True
        RStO_Label_Grad.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Grad.Location = New Point(6, 145)
        RStO_Label_Grad.Name = "RStO_Label_Grad"
        RStO_Label_Grad.Size = New Size(122, 16)
        RStO_Label_Grad.TabIndex = 44
        RStO_Label_Grad.Text = "Lage der Gradiente:"
        ' 
        ' RStO_Label_FZone
        ' 
        RStO_Label_FZone.AutoSize = True
        RStO_Label_FZone.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_FZone.Location = New Point(6, 58)
        RStO_Label_FZone.Name = "RStO_Label_FZone"
        RStO_Label_FZone.Size = New Size(104, 16)
        RStO_Label_FZone.TabIndex = 41
        RStO_Label_FZone.Text = "Frosteinwirkung:"
        ' 
        ' RStO_GroupBox_ADicke
        ' 
        RStO_GroupBox_ADicke.Controls.Add(Label7)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Combo_FEK)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Label_ADicke)
        RStO_GroupBox_ADicke.Controls.Add(RStO_txt_ADicke)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Label_FEK)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Combo_BKL)
        RStO_GroupBox_ADicke.Controls.Add(RStO_Label_BKL)
        RStO_GroupBox_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_GroupBox_ADicke.Location = New Point(15, 52)
        RStO_GroupBox_ADicke.Name = "RStO_GroupBox_ADicke"
        RStO_GroupBox_ADicke.Size = New Size(709, 130)
        RStO_GroupBox_ADicke.TabIndex = 73
        RStO_GroupBox_ADicke.TabStop = False
        RStO_GroupBox_ADicke.Text = "Ausgangswerte für die Bestimmung der Mindestdicke"
        ' 
        ' Label7
        ' 
        Label7.AutoSize = True
        Label7.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Label7.Location = New Point(492, 94)
        Label7.Name = "Label7"
        Label7.Size = New Size(25, 16)
        Label7.TabIndex = 59
        Label7.Text = "cm"
        ' 
        ' RStO_Combo_FEK
        ' 
        RStO_Combo_FEK.DropDownStyle = ComboBoxStyle.DropDownList
        RStO_Combo_FEK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_FEK.FormattingEnabled = True
        RStO_Combo_FEK.Items.AddRange(New Object() {"F2", "F3"})
        RStO_Combo_FEK.Location = New Point(249, 61)
        RStO_Combo_FEK.Name = "RStO_Combo_FEK"
        RStO_Combo_FEK.Size = New Size(90, 24)
        RStO_Combo_FEK.TabIndex = 32
        ' 
        ' RStO_Label_ADicke
        ' 
        RStO_Label_ADicke.AutoSize = True
        RStO_Label_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_ADicke.Location = New Point(6, 94)
        RStO_Label_ADicke.Name = "RStO_Label_ADicke"
        RStO_Label_ADicke.Size = New Size(282, 16)
        RStO_Label_ADicke.TabIndex = 31
        RStO_Label_ADicke.Text = "Ausgangsdicke entsprechend Belastungsklasse :"
        ' 
        ' RStO_txt_ADicke
        ' 
        RStO_txt_ADicke.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_txt_ADicke.Location = New Point(397, 91)
        RStO_txt_ADicke.Name = "RStO_txt_ADicke"
        RStO_txt_ADicke.ReadOnly = True
        RStO_txt_ADicke.Size = New Size(89, 23)
        RStO_txt_ADicke.TabIndex = 29
        ' 
        ' RStO_Label_FEK
        ' 
        RStO_Label_FEK.AutoSize = True
        RStO_Label_FEK.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_FEK.Location = New Point(6, 65)
        RStO_Label_FEK.Name = "RStO_Label_FEK"
        RStO_Label_FEK.Size = New Size(172, 16)
        RStO_Label_FEK.TabIndex = 27
        RStO_Label_FEK.Text = "Frostempfindlichkeitsklasse :"
        ' 
        ' RStO_Combo_BKL
        ' 
        RStO_Combo_BKL.DropDownStyle = ComboBoxStyle.DropDownList
        RStO_Combo_BKL.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Combo_BKL.FormattingEnabled = True
        RStO_Combo_BKL.Items.AddRange(New Object() {"BK100", "BK32", "BK10", "BK3,2", "BK1,8", "BK1,0", "BK0,3"})
        RStO_Combo_BKL.Location = New Point(249, 31)
        RStO_Combo_BKL.Name = "RStO_Combo_BKL"
        RStO_Combo_BKL.Size = New Size(90, 24)
        RStO_Combo_BKL.TabIndex = 26
        ' 
        ' RStO_Label_BKL
        ' 
        RStO_Label_BKL.AutoSize = True
        RStO_Label_BKL.Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_BKL.Location = New Point(6, 37)
        RStO_Label_BKL.Name = "RStO_Label_BKL"
        RStO_Label_BKL.Size = New Size(113, 16)
        RStO_Label_BKL.TabIndex = 25
        RStO_Label_BKL.Text = "Belastungsklasse :"
        ' 
        ' RStO_Label_Mindestdicke
        ' 
        RStO_Label_Mindestdicke.AutoSize = True
        RStO_Label_Mindestdicke.Font = New Font("Tahoma", 9.75!, FontStyle.Bold, GraphicsUnit.Point, CType(0, Byte))
        RStO_Label_Mindestdicke.Location = New Point(21, 21)
        RStO_Label_Mindestdicke.Name = "RStO_Label_Mindestdicke"
        RStO_Label_Mindestdicke.Size = New Size(384, 16)
        RStO_Label_Mindestdicke.TabIndex = 72
        RStO_Label_Mindestdicke.Text = "Bestimmung der Mindestdicke des frostsicheren Oberbaus"
        ' 
        ' Panel_5_RDO_Q_Erg
        ' 
        Panel_5_RDO_Q_Erg.Controls.Add(PicBox_RDO_Q_Erg)
        Panel_5_RDO_Q_Erg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_5_RDO_Q_Erg.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_5_RDO_Q_Erg.Location = New System.Drawing.Point(0, 0)
        Panel_5_RDO_Q_Erg.Name = "Panel_5_RDO_Q_Erg"
        Panel_5_RDO_Q_Erg.Size = New System.Drawing.Size(834, 572)
        Panel_5_RDO_Q_Erg.TabIndex = 0
        ' 
        ' PicBox_RDO_Q_Erg
        ' 
        PicBox_RDO_Q_Erg.BackColor = System.Drawing.Color.White
        PicBox_RDO_Q_Erg.Dock = System.Windows.Forms.DockStyle.Fill
        PicBox_RDO_Q_Erg.Location = New System.Drawing.Point(0, 0)
        PicBox_RDO_Q_Erg.Name = "PicBox_RDO_Q_Erg"
        PicBox_RDO_Q_Erg.Size = New System.Drawing.Size(830, 568)
        PicBox_RDO_Q_Erg.TabIndex = 0
        PicBox_RDO_Q_Erg.TabStop = False
        ' 
        ' Panel_9_Spurrinne
        ' 
        Panel_9_Spurrinne.Controls.Add(RDO_Button_SpG_Ber)
        Panel_9_Spurrinne.Controls.Add(Label65)
        Panel_9_Spurrinne.Controls.Add(Label53)
        Panel_9_Spurrinne.Controls.Add(DIM_txt_SpG_AL)
        Panel_9_Spurrinne.Controls.Add(Label_RDO_SR_AL)
        Panel_9_Spurrinne.Controls.Add(Label_RDO_SR_TVerlauf)
        Panel_9_Spurrinne.Controls.Add(RDO_Combo_SpG_TOF)
        Panel_9_Spurrinne.Controls.Add(Label_RDO_SR_TOF)
        Panel_9_Spurrinne.Controls.Add(RDO_Combo_SpG_TV)
        Panel_9_Spurrinne.Controls.Add(RDO_DataGrid_SpG)
        Panel_9_Spurrinne.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Panel_9_Spurrinne.Dock = System.Windows.Forms.DockStyle.Fill
        Panel_9_Spurrinne.Location = New System.Drawing.Point(0, 0)
        Panel_9_Spurrinne.Name = "Panel_9_Spurrinne"
        Panel_9_Spurrinne.Size = New System.Drawing.Size(834, 572)
        Panel_9_Spurrinne.TabIndex = 9
        ' 
        ' RDO_Button_SpG_Ber
        ' 
        RDO_Button_SpG_Ber.Enabled = False
        RDO_Button_SpG_Ber.Location = New System.Drawing.Point(642, 32)
        RDO_Button_SpG_Ber.Name = "RDO_Button_SpG_Ber"
        RDO_Button_SpG_Ber.Size = New System.Drawing.Size(143, 31)
        RDO_Button_SpG_Ber.TabIndex = 51
        RDO_Button_SpG_Ber.Text = "Berechnung starten"
        RDO_Button_SpG_Ber.UseVisualStyleBackColor = True
        ' 
        ' Label65
        ' 
        Label65.AutoSize = True
        Label65.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label65.Location = New System.Drawing.Point(279, 54)
        Label65.Name = "Label65"
        Label65.Size = New System.Drawing.Size(32, 16)
        Label65.TabIndex = 64
        Label65.Text = "[°C]"
        ' 
        ' Label53
        ' 
        Label53.AutoSize = True
        Label53.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label53.Location = New System.Drawing.Point(523, 25)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(22, 16)
        Label53.TabIndex = 63
        Label53.Text = "[t]"
        ' 
        ' DIM_txt_SpG_AL
        ' 
        DIM_txt_SpG_AL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DIM_txt_SpG_AL.Location = New System.Drawing.Point(411, 22)
        DIM_txt_SpG_AL.Name = "DIM_txt_SpG_AL"
        DIM_txt_SpG_AL.ReadOnly = True
        DIM_txt_SpG_AL.Size = New System.Drawing.Size(106, 23)
        DIM_txt_SpG_AL.TabIndex = 62
        DIM_txt_SpG_AL.Text = "11,5"
        ' 
        ' Label_RDO_SR_AL
        ' 
        Label_RDO_SR_AL.AutoSize = True
        Label_RDO_SR_AL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_RDO_SR_AL.Location = New System.Drawing.Point(340, 25)
        Label_RDO_SR_AL.Name = "Label_RDO_SR_AL"
        Label_RDO_SR_AL.Size = New System.Drawing.Size(64, 16)
        Label_RDO_SR_AL.TabIndex = 61
        Label_RDO_SR_AL.Text = "Achslast :"
        ' 
        ' Label_RDO_SR_TVerlauf
        ' 
        Label_RDO_SR_TVerlauf.AutoSize = True
        Label_RDO_SR_TVerlauf.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_RDO_SR_TVerlauf.Location = New System.Drawing.Point(9, 24)
        Label_RDO_SR_TVerlauf.Name = "Label_RDO_SR_TVerlauf"
        Label_RDO_SR_TVerlauf.Size = New System.Drawing.Size(100, 16)
        Label_RDO_SR_TVerlauf.TabIndex = 60
        Label_RDO_SR_TVerlauf.Text = "Temp.-Verlauf :"
        ' 
        ' RDO_Combo_SpG_TOF
        ' 
        RDO_Combo_SpG_TOF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        RDO_Combo_SpG_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RDO_Combo_SpG_TOF.FormattingEnabled = True
        RDO_Combo_SpG_TOF.Location = New System.Drawing.Point(115, 50)
        RDO_Combo_SpG_TOF.Name = "RDO_Combo_SpG_TOF"
        RDO_Combo_SpG_TOF.Size = New System.Drawing.Size(158, 24)
        RDO_Combo_SpG_TOF.TabIndex = 58
        ' 
        ' Label_RDO_SR_TOF
        ' 
        Label_RDO_SR_TOF.AutoSize = True
        Label_RDO_SR_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label_RDO_SR_TOF.Location = New System.Drawing.Point(9, 53)
        Label_RDO_SR_TOF.Name = "Label_RDO_SR_TOF"
        Label_RDO_SR_TOF.Size = New System.Drawing.Size(61, 16)
        Label_RDO_SR_TOF.TabIndex = 57
        Label_RDO_SR_TOF.Text = "für TOF :"
        ' 
        ' RDO_Combo_SpG_TV
        ' 
        RDO_Combo_SpG_TV.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        RDO_Combo_SpG_TV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        RDO_Combo_SpG_TV.FormattingEnabled = True
        RDO_Combo_SpG_TV.Location = New System.Drawing.Point(115, 21)
        RDO_Combo_SpG_TV.Name = "RDO_Combo_SpG_TV"
        RDO_Combo_SpG_TV.Size = New System.Drawing.Size(158, 24)
        RDO_Combo_SpG_TV.TabIndex = 56
        ' 
        ' RDO_DataGrid_SpG
        ' 
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        RDO_DataGrid_SpG.Columns.AddRange(New DataGridViewColumn() {DataGridViewTextBoxColumn59, DataGridViewTextBoxColumn60, DataGridViewTextBoxColumn61, DataGridViewTextBoxColumn63, DataGridViewTextBoxColumn64, Column44, Column45, Column46})
        RDO_DataGrid_SpG.AllowDrop = True
        RDO_DataGrid_SpG.AllowUserToAddRows = False
        RDO_DataGrid_SpG.AllowUserToDeleteRows = False
        RDO_DataGrid_SpG.AllowUserToResizeColumns = False
        RDO_DataGrid_SpG.AllowUserToResizeRows = False
        RDO_DataGrid_SpG.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle9
        RDO_DataGrid_SpG.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        RDO_DataGrid_SpG.BorderStyle = System.Windows.Forms.BorderStyle.None
        RDO_DataGrid_SpG.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle10
        RDO_DataGrid_SpG.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        RDO_DataGrid_SpG.DefaultCellStyle = DataGridViewCellStyle11
        RDO_DataGrid_SpG.Location = New System.Drawing.Point(9, 97)
        RDO_DataGrid_SpG.Name = "RDO_DataGrid_SpG"
        RDO_DataGrid_SpG.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        RDO_DataGrid_SpG.RowHeadersVisible = False
        RDO_DataGrid_SpG.Size = New System.Drawing.Size(820, 468)
        RDO_DataGrid_SpG.TabIndex = 44
        ' 
        ' DataGridViewTextBoxColumn59
        ' 
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewTextBoxColumn59.DefaultCellStyle = DataGridViewCellStyle13
        DataGridViewTextBoxColumn59.HeaderText = "S.-Nr."
        DataGridViewTextBoxColumn59.Name = "DataGridViewTextBoxColumn59"
        DataGridViewTextBoxColumn59.ReadOnly = True
        DataGridViewTextBoxColumn59.Width = 70
        ' 
        ' DataGridViewTextBoxColumn60
        ' 
        DataGridViewTextBoxColumn60.HeaderText = "Mat.-Zuord."
        DataGridViewTextBoxColumn60.Name = "DataGridViewTextBoxColumn60"
        DataGridViewTextBoxColumn60.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        DataGridViewTextBoxColumn60.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        DataGridViewTextBoxColumn60.Width = 140
        ' 
        ' DataGridViewTextBoxColumn61
        ' 
        DataGridViewTextBoxColumn61.HeaderText = "Kennung"
        DataGridViewTextBoxColumn61.Name = "DataGridViewTextBoxColumn61"
        DataGridViewTextBoxColumn61.ReadOnly = True
        DataGridViewTextBoxColumn61.Width = 70
        ' 
        ' DataGridViewTextBoxColumn63
        ' 
        DataGridViewTextBoxColumn63.HeaderText = "T [°C]"
        DataGridViewTextBoxColumn63.Name = "DataGridViewTextBoxColumn63"
        DataGridViewTextBoxColumn63.Width = 60
        ' 
        ' DataGridViewTextBoxColumn64
        ' 
        DataGridViewTextBoxColumn64.HeaderText = "E-Modul [N/mm²]"
        DataGridViewTextBoxColumn64.Name = "DataGridViewTextBoxColumn64"
        DataGridViewTextBoxColumn64.Width = 120
        ' 
        ' Column44
        ' 
        Column44.HeaderText = "Sig_1 [N/mm²]"
        Column44.Name = "Column44"
        Column44.Width = 105
        ' 
        ' Column45
        ' 
        Column45.HeaderText = "Sig_2 [N/mm²]"
        Column45.Name = "Column45"
        Column45.Width = 105
        ' 
        ' Column46
        ' 
        Column46.HeaderText = "Sig_Dev [N/mm²]"
        Column46.Name = "Column46"
        Column46.Width = 115
        ' 
        ' Panel_Menue
        ' 
        Panel_Menue.Controls.Add(PicBox_Help)
        Panel_Menue.Controls.Add(PicBox_open)
        Panel_Menue.Controls.Add(PicBox_Print)
        Panel_Menue.Controls.Add(PicBox_Calc)
        Panel_Menue.Controls.Add(PicBox_Save)
        Panel_Menue.Controls.Add(PicBox_New)
        Panel_Menue.Controls.Add(PicBox_Back)
        Panel_Menue.Dock = DockStyle.Fill
        Panel_Menue.Location = New Point(3, 28)
        Panel_Menue.Name = "Panel_Menue"
        Panel_Menue.Size = New Size(1189, 34)
        Panel_Menue.TabIndex = 2
        ' 
        ' PicBox_Help
        ' 
        PicBox_Help.Cursor = Cursors.Hand
        PicBox_Help.Image = CType(resources.GetObject("PicBox_Help.Image"), Image)
        PicBox_Help.Location = New Point(415, 6)
        PicBox_Help.Margin = New Padding(15, 3, 3, 3)
        PicBox_Help.Name = "PicBox_Help"
        PicBox_Help.Size = New Size(25, 25)
        PicBox_Help.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Help.TabIndex = 6
        PicBox_Help.TabStop = False
        ' 
        ' PicBox_open
        ' 
        PicBox_open.Cursor = Cursors.Hand
        PicBox_open.Image = CType(resources.GetObject("PicBox_open.Image"), Image)
        PicBox_open.Location = New Point(243, 6)
        PicBox_open.Margin = New Padding(15, 3, 3, 3)
        PicBox_open.Name = "PicBox_open"
        PicBox_open.Size = New Size(25, 25)
        PicBox_open.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_open.TabIndex = 5
        PicBox_open.TabStop = False
        ' 
        ' PicBox_Print
        ' 
        PicBox_Print.Cursor = Cursors.Hand
        PicBox_Print.Image = CType(resources.GetObject("PicBox_Print.Image"), Image)
        PicBox_Print.Location = New Point(372, 6)
        PicBox_Print.Margin = New Padding(15, 3, 3, 3)
        PicBox_Print.Name = "PicBox_Print"
        PicBox_Print.Size = New Size(25, 25)
        PicBox_Print.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Print.TabIndex = 4
        PicBox_Print.TabStop = False
        ' 
        ' PicBox_Calc
        ' 
        PicBox_Calc.Cursor = Cursors.Hand
        PicBox_Calc.Image = CType(resources.GetObject("PicBox_Calc.Image"), Image)
        PicBox_Calc.Location = New Point(329, 6)
        PicBox_Calc.Margin = New Padding(15, 3, 3, 3)
        PicBox_Calc.Name = "PicBox_Calc"
        PicBox_Calc.Size = New Size(25, 25)
        PicBox_Calc.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Calc.TabIndex = 3
        PicBox_Calc.TabStop = False
        ' 
        ' PicBox_Save
        ' 
        PicBox_Save.Cursor = Cursors.Hand
        PicBox_Save.Image = CType(resources.GetObject("PicBox_Save.Image"), Image)
        PicBox_Save.Location = New Point(286, 6)
        PicBox_Save.Margin = New Padding(15, 3, 3, 3)
        PicBox_Save.Name = "PicBox_Save"
        PicBox_Save.Size = New Size(25, 25)
        PicBox_Save.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Save.TabIndex = 2
        PicBox_Save.TabStop = False
        ' 
        ' PicBox_New
        ' 
        PicBox_New.Cursor = Cursors.Hand
        PicBox_New.Image = CType(resources.GetObject("PicBox_New.Image"), Image)
        PicBox_New.Location = New Point(200, 6)
        PicBox_New.Margin = New Padding(15, 3, 3, 3)
        PicBox_New.Name = "PicBox_New"
        PicBox_New.Size = New Size(25, 25)
        PicBox_New.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_New.TabIndex = 1
        PicBox_New.TabStop = False
        ' 
        ' PicBox_Back
        ' 
        PicBox_Back.Cursor = Cursors.Hand
        PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), Image)
        PicBox_Back.Location = New Point(9, 6)
        PicBox_Back.Name = "PicBox_Back"
        PicBox_Back.Size = New Size(25, 25)
        PicBox_Back.SizeMode = PictureBoxSizeMode.Zoom
        PicBox_Back.TabIndex = 0
        PicBox_Back.TabStop = False
        ' 
        ' Label2
        ' 
        Label2.AutoSize = True
        Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label2.Location = New System.Drawing.Point(125, 13)
        Label2.Name = "Label2"
        Label2.Size = New System.Drawing.Size(57, 16)
        Label2.TabIndex = 62
        Label2.Text = "DTV     :"
        ' 
        ' TableLayoutPanel5
        ' 
        TableLayoutPanel5.Controls.Add(Panel5, 0, 0)
        TableLayoutPanel5.ColumnCount = 1
        TableLayoutPanel5.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100.0!))
        TableLayoutPanel5.Dock = DockStyle.Fill
        TableLayoutPanel5.Location = New Point(0, 0)
        TableLayoutPanel5.Name = "TableLayoutPanel5"
        TableLayoutPanel5.RowCount = 2
        TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Absolute, 180.0!))
        TableLayoutPanel5.RowStyles.Add(New RowStyle(SizeType.Percent, 100.0!))
        TableLayoutPanel5.Size = New Size(980, 570)
        TableLayoutPanel5.TabIndex = 0
        ' 
        ' Panel5
        ' 
        Panel5.Dock = DockStyle.Fill
        Panel5.Location = New Point(3, 3)
        Panel5.Name = "Panel5"
        Panel5.Size = New Size(974, 174)
        Panel5.TabIndex = 0
        ' 
        ' Panel4
        ' 
        Panel4.Dock = DockStyle.Fill
        Panel4.Location = New Point(0, 0)
        Panel4.Margin = New Padding(0)
        Panel4.Name = "Panel4"
        Panel4.Size = New Size(880, 384)
        Panel4.TabIndex = 0
        ' 
        ' F_RDO_Asphalt_main_
        ' 
        AutoScaleDimensions = New SizeF(7.0!, 16.0!)
        AutoScaleMode = AutoScaleMode.Font
        BackColor = Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        ClientSize = New Size(1425, 643)
        Controls.Add(TableLayoutPanel1)
        Font = New Font("Tahoma", 9.75!, FontStyle.Regular, GraphicsUnit.Point, CType(0, Byte))
        Icon = CType(resources.GetObject("$this.Icon"), Icon)
        Margin = New Padding(3, 4, 3, 4)
        Name = "F_RDO_Asphalt_main_"
        Text = "F_RDO_Asphalt_main_"
        WindowState = FormWindowState.Maximized
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel1.PerformLayout()
        TableLayoutPanel_Status.ResumeLayout(False)
        TableLayoutPanel_Status.PerformLayout()
        Panel1.ResumeLayout(False)
        Panel1.PerformLayout()
        CType(PicBox_Modul, ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel2.ResumeLayout(False)
        TableLayoutPanel2.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        Panel_Statusbox.ResumeLayout(False)
        Panel_Statusbox.PerformLayout()
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        Panel_Status.ResumeLayout(False)
        Panel_Status.PerformLayout()
        CType(Main_PicBox_BMod, ComponentModel.ISupportInitialize).EndInit()
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        TableLayoutPanel4.ResumeLayout(False)
        TableLayoutPanel4.PerformLayout()
        Panel3.ResumeLayout(False)
        Panel3.PerformLayout()
        Panel_RDO_Main.ResumeLayout(False)
        Panel_RDO_Main.PerformLayout()
        Panel_0_Startansicht.ResumeLayout(False)
        Panel_0_Startansicht.PerformLayout()
        Panel_6_Nutzungsdauer.ResumeLayout(False)
        Panel_6_Nutzungsdauer.PerformLayout()
        GroupBox_maxErmStatus.ResumeLayout(False)
        GroupBox_maxErmStatus.PerformLayout()
        CType(NumUpDown_ErmStatus, ComponentModel.ISupportInitialize).EndInit()
        GroupBox_ND.ResumeLayout(False)
        GroupBox_ND.PerformLayout()
        Panel_3_NP.ResumeLayout(False)
        Panel_3_NP.PerformLayout()
        CType(DataGrid_NP, ComponentModel.ISupportInitialize).EndInit()
        Panel_7_Anpassungsfaktoren.ResumeLayout(False)
        Panel_7_Anpassungsfaktoren.PerformLayout()
        GroupBox_ParaRDO_A.ResumeLayout(False)
        GroupBox_ParaRDO_A.PerformLayout()
        Panel_4_Verkehr.ResumeLayout(False)
        Panel_4_Verkehr.PerformLayout()
        GroupBox_ALK_Diagramm.ResumeLayout(False)
        GroupBox_ALK_Diagramm.PerformLayout()
        GroupBox_ALK.ResumeLayout(False)
        GroupBox_ALK.PerformLayout()
        GroupBox_VBel.ResumeLayout(False)
        GroupBox_VBel.PerformLayout()
        Panel_1_KAufbau.ResumeLayout(False)
        Panel_1_KAufbau.PerformLayout()
        GroupBox_Vorschau.ResumeLayout(False)
        GroupBox_Vorschau.PerformLayout()
        CType(Picbox_Vorschau, ComponentModel.ISupportInitialize).EndInit()
        GroupBox_KAufbau.ResumeLayout(False)
        GroupBox_KAufbau.PerformLayout()
        CType(DataGrid_Schichtenverbund, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGrid_KAufbau, ComponentModel.ISupportInitialize).EndInit()
        Panel_5_Temperaturzone.ResumeLayout(False)
        Panel_5_Temperaturzone.PerformLayout()
        GroupBox1.ResumeLayout(False)
        GroupBox1.PerformLayout()
        GroupBox_TOF.ResumeLayout(False)
        GroupBox_TOF.PerformLayout()
        Panel_2_BerModell.ResumeLayout(False)
        Panel_2_BerModell.PerformLayout()
        CType(DataGrid_Subschichten, ComponentModel.ISupportInitialize).EndInit()
        Panel_8_DimErg.ResumeLayout(False)
        Panel_8_DimErg.PerformLayout()
        GroupBox_Erg.ResumeLayout(False)
        GroupBox_Erg.PerformLayout()
        CType(DataGrid_Erg_Eingangsdaten, ComponentModel.ISupportInitialize).EndInit()
        CType(DataGrid_Erg, ComponentModel.ISupportInitialize).EndInit()
        Panel_RStO_MinDicke.ResumeLayout(False)
        Panel_RStO_MinDicke.PerformLayout()
        RStO_GroupBox_MDicke.ResumeLayout(False)
        RStO_GroupBox_MDicke.PerformLayout()
        RStO_GroupBox_MMDicken.ResumeLayout(False)
        RStO_GroupBox_MMDicken.PerformLayout()
        RStO_GroupBox_ADicke.ResumeLayout(False)
        RStO_GroupBox_ADicke.PerformLayout()
        Panel_5_RDO_Q_Erg.ResumeLayout(False)
        Panel_5_RDO_Q_Erg.PerformLayout()
        CType(PicBox_RDO_Q_Erg, ComponentModel.ISupportInitialize).EndInit()
        Panel_9_Spurrinne.ResumeLayout(False)
        Panel_9_Spurrinne.PerformLayout()
        CType(RDO_DataGrid_SpG, ComponentModel.ISupportInitialize).EndInit()
        Panel_Menue.ResumeLayout(False)
        Panel_Menue.PerformLayout()
        CType(PicBox_Help, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_open, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Print, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Calc, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Save, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_New, ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Back, ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel5.ResumeLayout(False)
        TableLayoutPanel5.PerformLayout()
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        Panel4.ResumeLayout(False)
        Panel4.PerformLayout()
        ResumeLayout(False)
        PerformLayout()

    End Sub

End Class
