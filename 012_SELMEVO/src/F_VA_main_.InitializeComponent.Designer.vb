Partial Class F_VA_main_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_main_))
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
        Me.Main_txt_AWG_2 = New System.Windows.Forms.TextBox()
        Me.Main_txt_PM = New System.Windows.Forms.TextBox()
        Me.Main_label_PM = New System.Windows.Forms.Label()
        Me.Main_txt_AWT_Datei = New System.Windows.Forms.TextBox()
        Me.Main_label_AWT_Datei = New System.Windows.Forms.Label()
        Me.Main_txt_AWG_1 = New System.Windows.Forms.TextBox()
        Me.Main_label_AWG = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Status = New System.Windows.Forms.Panel()
        Me.Main_txt_BMod = New System.Windows.Forms.Label()
        Me.Main_PicBox_BMod = New System.Windows.Forms.PictureBox()
        Me.Main_label_BMod = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeueAuswertungsserieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswertungsserieÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswertungsserieSpiechernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrüfmaschinenkonfigurationToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LastwechselbereichToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenaufbereitungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusgabeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErgebnisberichtDruckenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZusammenfassungExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_VA_Main = New System.Windows.Forms.Panel()
        Me.Panel_SZSV_ErmFunktion = New System.Windows.Forms.Panel()
        Me.TabControl_SZSV_ErmFunktion = New System.Windows.Forms.TabControl()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_Erm = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn2 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_Chart_Erm = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_Erm_Para = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_ImKK_Modell = New System.Windows.Forms.Panel()
        Me.TabControl_ImKK_Modell = New System.Windows.Forms.TabControl()
        Me.TabPage20 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_ImKK = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn46 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn47 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn48 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn49 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn5 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPage23 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_Chart_ParaA = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage25 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_Chart_ParaB = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage24 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_ImKK_Para = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn50 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn51 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn52 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage26 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_ImKK_ComboBox_Vergleich = New System.Windows.Forms.ComboBox()
        Me.VA_AWT_ImKK_Label_Vergleich = New System.Windows.Forms.Label()
        Me.VA_AWT_ImKK_Chart_Vergleich = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_Versuchsdaten = New System.Windows.Forms.Panel()
        Me.TabControl_4 = New System.Windows.Forms.TabControl()
        Me.TabPage41 = New System.Windows.Forms.TabPage()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage42 = New System.Windows.Forms.TabPage()
        Me.DataGrid_RegPara_4 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl_3 = New System.Windows.Forms.TabControl()
        Me.TabPage31 = New System.Windows.Forms.TabPage()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage32 = New System.Windows.Forms.TabPage()
        Me.DataGrid_RegPara_3 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl_2 = New System.Windows.Forms.TabControl()
        Me.TabPage21 = New System.Windows.Forms.TabPage()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage22 = New System.Windows.Forms.TabPage()
        Me.DataGrid_RegPara_2 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl_1 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage12 = New System.Windows.Forms.TabPage()
        Me.DataGrid_RegPara_1 = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_TSRST_VD = New System.Windows.Forms.Panel()
        Me.VA_DataGrid_AbkV_Erg = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabControl_AbkV = New System.Windows.Forms.TabControl()
        Me.TabPage10 = New System.Windows.Forms.TabPage()
        Me.VA_ChartAbkV_VD = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage13 = New System.Windows.Forms.TabPage()
        Me.VA_DataGridAbkV_VD = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Zusammenfassung = New System.Windows.Forms.Panel()
        Me.Table_Zusammenfassung = New System.Windows.Forms.TableLayoutPanel()
        Me.VA_Panel_ZF = New System.Windows.Forms.Panel()
        Me.VA_AWT_DataGrid_ErgZF = New System.Windows.Forms.DataGridView()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VA_Panel_ZF_oben = New System.Windows.Forms.Panel()
        Me.VA_PicBox_Ansicht = New System.Windows.Forms.PictureBox()
        Me.VA_PicBox_paste = New System.Windows.Forms.PictureBox()
        Me.VA_PicBox_copy = New System.Windows.Forms.PictureBox()
        Me.VA_PicBox_oben = New System.Windows.Forms.PictureBox()
        Me.VA_PicBox_unten = New System.Windows.Forms.PictureBox()
        Me.VA_PicBox_loeschen = New System.Windows.Forms.PictureBox()
        Me.Label_ZF_AnzDat = New System.Windows.Forms.Label()
        Me.VA_AWT_Num1 = New System.Windows.Forms.NumericUpDown()
        Me.Panel_TSRST_Zusammenfassung = New System.Windows.Forms.Panel()
        Me.VA_ComboBox_AbkV_ZF = New System.Windows.Forms.ComboBox()
        Me.VA_LabelDataGrid_AbkV_ZF = New System.Windows.Forms.Label()
        Me.VA_LabelChart_AbkV_ZF = New System.Windows.Forms.Label()
        Me.VA_DataGridAbkV_ZF = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VA_ChartAbkV_ZF = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_DSV_Zusammenfassung = New System.Windows.Forms.Panel()
        Me.VA_DSV_Button_AWT = New System.Windows.Forms.Button()
        Me.VA_DSV_LabelChart_2 = New System.Windows.Forms.Label()
        Me.VA_DSV_Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.VA_DSV_ComboBox_PK = New System.Windows.Forms.ComboBox()
        Me.VA_DSV_Label_PK = New System.Windows.Forms.Label()
        Me.VA_DSV_LabelChart_1 = New System.Windows.Forms.Label()
        Me.VA_DSV_DataGrid_ParaImKK = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn44 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn45 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VA_DSV_Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_SZSV_Hauptkurve = New System.Windows.Forms.Panel()
        Me.TabControl_SZSV_MasterE = New System.Windows.Forms.TabControl()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_MasterE = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn36 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn37 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn38 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn1 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_Chart_MasterE = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_MasterE_Para = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Auswertung = New System.Windows.Forms.Panel()
        Me.VA_AWT_chart_Erg = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.VA_AWT_DataGrid_Erg = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_SZSV_Grenzmodul = New System.Windows.Forms.Panel()
        Me.TabControl_SZSV_GrenzM = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_GrenzM = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column19 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_chart_GrenzM = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_GrenzM_Para = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn39 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn40 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn41 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_TSRST_Para = New System.Windows.Forms.Panel()
        Me.VA_AWT_TabControl_TSRST = New System.Windows.Forms.TabControl()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_TSRST = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPage15 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_Chart_TSRST = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage16 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_TSRST_Para = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_UTST_ZugFR_Para = New System.Windows.Forms.Panel()
        Me.VA_AWT_DataGrid_UTST_ZugFR = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn42 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn43 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.VA_AWT_Label_UTST_ZugFR = New System.Windows.Forms.Label()
        Me.VA_AWT_Chart_UTST_ZugFR = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_UTST_Para = New System.Windows.Forms.Panel()
        Me.VA_AWT_TabControl_UTST = New System.Windows.Forms.TabControl()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_UTST = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewCheckBoxColumn4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.TabPage18 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_Chart_UTST = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage19 = New System.Windows.Forms.TabPage()
        Me.VA_AWT_DataGrid_UTST_Para = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_leer = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_Toolbox = New System.Windows.Forms.Panel()
        Me.StB_Panel_TB = New System.Windows.Forms.Panel()
        Me.StB_PicBox_close = New System.Windows.Forms.PictureBox()
        Me.StB_Label = New System.Windows.Forms.Label()
        Me.StB_Panel_VD = New System.Windows.Forms.Panel()
        Me.StB_Button_Auswertung_VD = New System.Windows.Forms.Button()
        Me.StB_Button_Regression = New System.Windows.Forms.Button()
        Me.StB_Label_LWL2 = New System.Windows.Forms.Label()
        Me.StB_Label_LWL1 = New System.Windows.Forms.Label()
        Me.StB_TextBox_LWL2 = New System.Windows.Forms.TextBox()
        Me.StB_TextBox_LWL1 = New System.Windows.Forms.TextBox()
        Me.StB_CheckLWLBereich = New System.Windows.Forms.CheckBox()
        Me.StB_Label_LW2 = New System.Windows.Forms.Label()
        Me.StB_Label_LW1 = New System.Windows.Forms.Label()
        Me.StB_TextBox_LW2 = New System.Windows.Forms.TextBox()
        Me.StB_TextBox_LW1 = New System.Windows.Forms.TextBox()
        Me.StB_CheckLWBereich = New System.Windows.Forms.CheckBox()
        Me.StB_Check_Temperatur = New System.Windows.Forms.CheckBox()
        Me.StB_Label_T_E = New System.Windows.Forms.Label()
        Me.StB_TextBox_Temperatur = New System.Windows.Forms.TextBox()
        Me.StB_Label_PF_E = New System.Windows.Forms.Label()
        Me.StB_TextBox_Frequenz = New System.Windows.Forms.TextBox()
        Me.StB_Check_Frequenz = New System.Windows.Forms.CheckBox()
        Me.StB_Button_DatenAuslesen = New System.Windows.Forms.Button()
        Me.StB_Button_DateiEinlesen = New System.Windows.Forms.Button()
        Me.StB_Panel_HK = New System.Windows.Forms.Panel()
        Me.StB_Button_HK_Para_uebernehmen = New System.Windows.Forms.Button()
        Me.StB_Button_HK_bestimmen = New System.Windows.Forms.Button()
        Me.StB_Button_HK_Daten = New System.Windows.Forms.Button()
        Me.StB_Panel_GM = New System.Windows.Forms.Panel()
        Me.StB_Button_GM_bestimmen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.StB_TextBox_Phasenwinkel = New System.Windows.Forms.TextBox()
        Me.StB_Check_Phasenwinkel = New System.Windows.Forms.CheckBox()
        Me.StB_Check_Tuf_TP = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StB_TextBox_Tmax = New System.Windows.Forms.TextBox()
        Me.StB_Check_Tmax = New System.Windows.Forms.CheckBox()
        Me.StB_Button_GM_Daten = New System.Windows.Forms.Button()
        Me.StB_Panel_AWT = New System.Windows.Forms.Panel()
        Me.StB_Button_Daten_uebernehmen = New System.Windows.Forms.Button()
        Me.StB_Button_Auswertung = New System.Windows.Forms.Button()
        Me.StB_Panel_ErmF = New System.Windows.Forms.Panel()
        Me.StB_Button_ErmF_Para_uebernehmen = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.StB_TextBox_ErmF_f = New System.Windows.Forms.TextBox()
        Me.StB_Check_ErmF_f = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.StB_TextBox_ErmF_T = New System.Windows.Forms.TextBox()
        Me.StB_Check_ErmF_T = New System.Windows.Forms.CheckBox()
        Me.StB_Button_ErmF_bestimmen = New System.Windows.Forms.Button()
        Me.StB_Button_ErmF_Daten = New System.Windows.Forms.Button()
        Me.StB_Panel_TSRST_VD = New System.Windows.Forms.Panel()
        Me.StB_Button_DatenUebernehmen_AbkV = New System.Windows.Forms.Button()
        Me.StB_Button_DatenEinlesen_AbkV = New System.Windows.Forms.Button()
        Me.StB_Panel_TSRST_Para = New System.Windows.Forms.Panel()
        Me.StB_Button_TSRST_Para_uebernehmen = New System.Windows.Forms.Button()
        Me.StB_Button_TSRST_Para_bestimmen = New System.Windows.Forms.Button()
        Me.StB_Button_TSRST_Daten = New System.Windows.Forms.Button()
        Me.StB_Panel_UTST_ZugFR_Para = New System.Windows.Forms.Panel()
        Me.StB_TextBox_UTST_ZugFR_AbkV = New System.Windows.Forms.TextBox()
        Me.StB_Button_UTST_ZugFR_bestimmen = New System.Windows.Forms.Button()
        Me.StB_Button_UTST_ZugFR_AbkVladen = New System.Windows.Forms.Button()
        Me.StB_Panel_ErgZF = New System.Windows.Forms.Panel()
        Me.Panel_Menue = New System.Windows.Forms.Panel()
        Me.PicBox_Help = New System.Windows.Forms.PictureBox()
        Me.PicBox_open = New System.Windows.Forms.PictureBox()
        Me.PicBox_Print = New System.Windows.Forms.PictureBox()
        Me.PicBox_PMConfig = New System.Windows.Forms.PictureBox()
        Me.PicBox_Save = New System.Windows.Forms.PictureBox()
        Me.PicBox_New = New System.Windows.Forms.PictureBox()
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
        Me.Panel_VA_Main.SuspendLayout()
        Me.Panel_SZSV_ErmFunktion.SuspendLayout()
        Me.TabControl_SZSV_ErmFunktion.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_Erm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage8.SuspendLayout()
        CType(Me.VA_AWT_Chart_Erm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_Erm_Para, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_ImKK_Modell.SuspendLayout()
        Me.TabControl_ImKK_Modell.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_ImKK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage23.SuspendLayout()
        CType(Me.VA_AWT_Chart_ParaA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage25.SuspendLayout()
        CType(Me.VA_AWT_Chart_ParaB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage24.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_ImKK_Para, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage26.SuspendLayout()
        CType(Me.VA_AWT_ImKK_Chart_Vergleich, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Versuchsdaten.SuspendLayout()
        Me.TabControl_4.SuspendLayout()
        Me.TabPage41.SuspendLayout()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage42.SuspendLayout()
        CType(Me.DataGrid_RegPara_4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_3.SuspendLayout()
        Me.TabPage31.SuspendLayout()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage32.SuspendLayout()
        CType(Me.DataGrid_RegPara_3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_2.SuspendLayout()
        Me.TabPage21.SuspendLayout()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage22.SuspendLayout()
        CType(Me.DataGrid_RegPara_2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_1.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage12.SuspendLayout()
        CType(Me.DataGrid_RegPara_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TSRST_VD.SuspendLayout()
        CType(Me.VA_DataGrid_AbkV_Erg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl_AbkV.SuspendLayout()
        Me.TabPage10.SuspendLayout()
        CType(Me.VA_ChartAbkV_VD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage13.SuspendLayout()
        CType(Me.VA_DataGridAbkV_VD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Zusammenfassung.SuspendLayout()
        Me.Table_Zusammenfassung.SuspendLayout()
        Me.VA_Panel_ZF.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_ErgZF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.VA_Panel_ZF_oben.SuspendLayout()
        CType(Me.VA_PicBox_Ansicht, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PicBox_paste, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PicBox_copy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PicBox_oben, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PicBox_unten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_PicBox_loeschen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_AWT_Num1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TSRST_Zusammenfassung.SuspendLayout()
        CType(Me.VA_DataGridAbkV_ZF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_ChartAbkV_ZF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_DSV_Zusammenfassung.SuspendLayout()
        CType(Me.VA_DSV_Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_DSV_DataGrid_ParaImKK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_DSV_Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_SZSV_Hauptkurve.SuspendLayout()
        Me.TabControl_SZSV_MasterE.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_MasterE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.VA_AWT_Chart_MasterE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_MasterE_Para, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Auswertung.SuspendLayout()
        CType(Me.VA_AWT_chart_Erg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_AWT_DataGrid_Erg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_SZSV_Grenzmodul.SuspendLayout()
        Me.TabControl_SZSV_GrenzM.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_GrenzM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.VA_AWT_chart_GrenzM, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_GrenzM_Para, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_TSRST_Para.SuspendLayout()
        Me.VA_AWT_TabControl_TSRST.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_TSRST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage15.SuspendLayout()
        CType(Me.VA_AWT_Chart_TSRST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage16.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_TSRST_Para, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_UTST_ZugFR_Para.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_UTST_ZugFR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_AWT_Chart_UTST_ZugFR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_UTST_Para.SuspendLayout()
        Me.VA_AWT_TabControl_UTST.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_UTST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage18.SuspendLayout()
        CType(Me.VA_AWT_Chart_UTST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage19.SuspendLayout()
        CType(Me.VA_AWT_DataGrid_UTST_Para, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_Toolbox.SuspendLayout()
        Me.StB_Panel_TB.SuspendLayout()
        CType(Me.StB_PicBox_close, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StB_Panel_VD.SuspendLayout()
        Me.StB_Panel_HK.SuspendLayout()
        Me.StB_Panel_GM.SuspendLayout()
        Me.StB_Panel_AWT.SuspendLayout()
        Me.StB_Panel_ErmF.SuspendLayout()
        Me.StB_Panel_TSRST_VD.SuspendLayout()
        Me.StB_Panel_TSRST_Para.SuspendLayout()
        Me.StB_Panel_UTST_ZugFR_Para.SuspendLayout()
        Me.Panel_Menue.SuspendLayout()
        CType(Me.PicBox_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Print, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PMConfig, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_New, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.TabIndex = 1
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
        Me.PicBox_Modul.BackColor = System.Drawing.Color.Transparent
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
        Me.TableLayoutPanel2.Controls.Add(Me.Panel_Statusbox, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(0, 100)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 3
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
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
        Me.ProgressBar1.MarqueeAnimationSpeed = 10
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
        Me.Panel2.Controls.Add(Me.Main_txt_AWG_2)
        Me.Panel2.Controls.Add(Me.Main_txt_PM)
        Me.Panel2.Controls.Add(Me.Main_label_PM)
        Me.Panel2.Controls.Add(Me.Main_txt_AWT_Datei)
        Me.Panel2.Controls.Add(Me.Main_label_AWT_Datei)
        Me.Panel2.Controls.Add(Me.Main_txt_AWG_1)
        Me.Panel2.Controls.Add(Me.Main_label_AWG)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(224, 194)
        Me.Panel2.TabIndex = 1
        '
        'Main_txt_AWG_2
        '
        Me.Main_txt_AWG_2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_AWG_2.Location = New System.Drawing.Point(3, 156)
        Me.Main_txt_AWG_2.Name = "Main_txt_AWG_2"
        Me.Main_txt_AWG_2.ReadOnly = True
        Me.Main_txt_AWG_2.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_AWG_2.TabIndex = 19
        Me.Main_txt_AWG_2.Text = "-keine-"
        '
        'Main_txt_PM
        '
        Me.Main_txt_PM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_PM.Location = New System.Drawing.Point(3, 76)
        Me.Main_txt_PM.Name = "Main_txt_PM"
        Me.Main_txt_PM.ReadOnly = True
        Me.Main_txt_PM.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_PM.TabIndex = 18
        Me.Main_txt_PM.Text = "-keine-"
        '
        'Main_label_PM
        '
        Me.Main_label_PM.AutoSize = True
        Me.Main_label_PM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_PM.Location = New System.Drawing.Point(3, 54)
        Me.Main_label_PM.Margin = New System.Windows.Forms.Padding(3)
        Me.Main_label_PM.Name = "Main_label_PM"
        Me.Main_label_PM.Size = New System.Drawing.Size(149, 16)
        Me.Main_label_PM.TabIndex = 17
        Me.Main_label_PM.Text = "PM Konfiguration (lokal):"
        '
        'Main_txt_AWT_Datei
        '
        Me.Main_txt_AWT_Datei.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_AWT_Datei.Location = New System.Drawing.Point(3, 25)
        Me.Main_txt_AWT_Datei.Name = "Main_txt_AWT_Datei"
        Me.Main_txt_AWT_Datei.ReadOnly = True
        Me.Main_txt_AWT_Datei.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_AWT_Datei.TabIndex = 16
        Me.Main_txt_AWT_Datei.Text = "-keine-"
        '
        'Main_label_AWT_Datei
        '
        Me.Main_label_AWT_Datei.AutoSize = True
        Me.Main_label_AWT_Datei.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_AWT_Datei.Location = New System.Drawing.Point(3, 3)
        Me.Main_label_AWT_Datei.Margin = New System.Windows.Forms.Padding(3)
        Me.Main_label_AWT_Datei.Name = "Main_label_AWT_Datei"
        Me.Main_label_AWT_Datei.Size = New System.Drawing.Size(115, 16)
        Me.Main_label_AWT_Datei.TabIndex = 15
        Me.Main_label_AWT_Datei.Text = "Auswertungsdatei:"
        '
        'Main_txt_AWG_1
        '
        Me.Main_txt_AWG_1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_AWG_1.Location = New System.Drawing.Point(3, 127)
        Me.Main_txt_AWG_1.Name = "Main_txt_AWG_1"
        Me.Main_txt_AWG_1.ReadOnly = True
        Me.Main_txt_AWG_1.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_AWG_1.TabIndex = 14
        Me.Main_txt_AWG_1.Text = "-keine-"
        '
        'Main_label_AWG
        '
        Me.Main_label_AWG.AutoSize = True
        Me.Main_label_AWG.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_AWG.Location = New System.Drawing.Point(3, 105)
        Me.Main_label_AWG.Margin = New System.Windows.Forms.Padding(3)
        Me.Main_label_AWG.Name = "Main_label_AWG"
        Me.Main_label_AWG.Size = New System.Drawing.Size(162, 16)
        Me.Main_label_AWG.TabIndex = 13
        Me.Main_label_AWG.Text = "Versuchsauswahl und -art:"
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
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestToolStripMenuItem, Me.EinstellungenToolStripMenuItem, Me.AusgabeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1034, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeueAuswertungsserieToolStripMenuItem, Me.AuswertungsserieÖffnenToolStripMenuItem, Me.AuswertungsserieSpiechernToolStripMenuItem})
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.TestToolStripMenuItem.Text = "Datei"
        '
        'NeueAuswertungsserieToolStripMenuItem
        '
        Me.NeueAuswertungsserieToolStripMenuItem.Image = CType(resources.GetObject("NeueAuswertungsserieToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NeueAuswertungsserieToolStripMenuItem.Name = "NeueAuswertungsserieToolStripMenuItem"
        Me.NeueAuswertungsserieToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.NeueAuswertungsserieToolStripMenuItem.Text = "neue Auswertungsserie"
        '
        'AuswertungsserieÖffnenToolStripMenuItem
        '
        Me.AuswertungsserieÖffnenToolStripMenuItem.Image = CType(resources.GetObject("AuswertungsserieÖffnenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AuswertungsserieÖffnenToolStripMenuItem.Name = "AuswertungsserieÖffnenToolStripMenuItem"
        Me.AuswertungsserieÖffnenToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.AuswertungsserieÖffnenToolStripMenuItem.Text = "Auswertungsserie öffnen"
        '
        'AuswertungsserieSpiechernToolStripMenuItem
        '
        Me.AuswertungsserieSpiechernToolStripMenuItem.Image = CType(resources.GetObject("AuswertungsserieSpiechernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AuswertungsserieSpiechernToolStripMenuItem.Name = "AuswertungsserieSpiechernToolStripMenuItem"
        Me.AuswertungsserieSpiechernToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.AuswertungsserieSpiechernToolStripMenuItem.Text = "Auswertungsserie speichern"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrüfmaschinenkonfigurationToolStripMenuItem, Me.LastwechselbereichToolStripMenuItem, Me.DatenaufbereitungToolStripMenuItem})
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(90, 20)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'PrüfmaschinenkonfigurationToolStripMenuItem
        '
        Me.PrüfmaschinenkonfigurationToolStripMenuItem.Image = CType(resources.GetObject("PrüfmaschinenkonfigurationToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrüfmaschinenkonfigurationToolStripMenuItem.Name = "PrüfmaschinenkonfigurationToolStripMenuItem"
        Me.PrüfmaschinenkonfigurationToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.PrüfmaschinenkonfigurationToolStripMenuItem.Text = "Prüfmaschinenkonfiguration"
        '
        'LastwechselbereichToolStripMenuItem
        '
        Me.LastwechselbereichToolStripMenuItem.Image = CType(resources.GetObject("LastwechselbereichToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LastwechselbereichToolStripMenuItem.Name = "LastwechselbereichToolStripMenuItem"
        Me.LastwechselbereichToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.LastwechselbereichToolStripMenuItem.Text = "Lastwechselbereich"
        '
        'DatenaufbereitungToolStripMenuItem
        '
        Me.DatenaufbereitungToolStripMenuItem.Image = CType(resources.GetObject("DatenaufbereitungToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatenaufbereitungToolStripMenuItem.Name = "DatenaufbereitungToolStripMenuItem"
        Me.DatenaufbereitungToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.DatenaufbereitungToolStripMenuItem.Text = "Datenaufbereitung"
        '
        'AusgabeToolStripMenuItem
        '
        Me.AusgabeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ErgebnisberichtDruckenToolStripMenuItem, Me.ZusammenfassungExportierenToolStripMenuItem})
        Me.AusgabeToolStripMenuItem.Name = "AusgabeToolStripMenuItem"
        Me.AusgabeToolStripMenuItem.Size = New System.Drawing.Size(65, 20)
        Me.AusgabeToolStripMenuItem.Text = "Ausgabe"
        '
        'ErgebnisberichtDruckenToolStripMenuItem
        '
        Me.ErgebnisberichtDruckenToolStripMenuItem.Image = CType(resources.GetObject("ErgebnisberichtDruckenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ErgebnisberichtDruckenToolStripMenuItem.Name = "ErgebnisberichtDruckenToolStripMenuItem"
        Me.ErgebnisberichtDruckenToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ErgebnisberichtDruckenToolStripMenuItem.Text = "Ergebnisbericht drucken"
        '
        'ZusammenfassungExportierenToolStripMenuItem
        '
        Me.ZusammenfassungExportierenToolStripMenuItem.Image = CType(resources.GetObject("ZusammenfassungExportierenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZusammenfassungExportierenToolStripMenuItem.Name = "ZusammenfassungExportierenToolStripMenuItem"
        Me.ZusammenfassungExportierenToolStripMenuItem.Size = New System.Drawing.Size(237, 22)
        Me.ZusammenfassungExportierenToolStripMenuItem.Text = "Zusammenfassung exportieren"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_VA_Main, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.TableLayoutPanel5, 0, 0)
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
        'Panel_VA_Main
        '
        Me.Panel_VA_Main.Controls.Add(Me.Panel_Zusammenfassung)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_SZSV_ErmFunktion)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_ImKK_Modell)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_Versuchsdaten)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_TSRST_VD)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_TSRST_Zusammenfassung)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_DSV_Zusammenfassung)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_SZSV_Hauptkurve)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_Auswertung)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_SZSV_Grenzmodul)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_TSRST_Para)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_UTST_ZugFR_Para)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_UTST_Para)
        Me.Panel_VA_Main.Controls.Add(Me.Panel_leer)
        Me.Panel_VA_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_VA_Main.Location = New System.Drawing.Point(200, 0)
        Me.Panel_VA_Main.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_VA_Main.Name = "Panel_VA_Main"
        Me.Panel_VA_Main.Size = New System.Drawing.Size(834, 572)
        Me.Panel_VA_Main.TabIndex = 1
        '
        'Panel_SZSV_ErmFunktion
        '
        Me.Panel_SZSV_ErmFunktion.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_SZSV_ErmFunktion.Controls.Add(Me.TabControl_SZSV_ErmFunktion)
        Me.Panel_SZSV_ErmFunktion.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_SZSV_ErmFunktion.Location = New System.Drawing.Point(0, 0)
        Me.Panel_SZSV_ErmFunktion.Name = "Panel_SZSV_ErmFunktion"
        Me.Panel_SZSV_ErmFunktion.Size = New System.Drawing.Size(834, 572)
        Me.Panel_SZSV_ErmFunktion.TabIndex = 0
        '
        'TabControl_SZSV_ErmFunktion
        '
        Me.TabControl_SZSV_ErmFunktion.Controls.Add(Me.TabPage7)
        Me.TabControl_SZSV_ErmFunktion.Controls.Add(Me.TabPage8)
        Me.TabControl_SZSV_ErmFunktion.Controls.Add(Me.TabPage9)
        Me.TabControl_SZSV_ErmFunktion.Location = New System.Drawing.Point(6, 18)
        Me.TabControl_SZSV_ErmFunktion.Name = "TabControl_SZSV_ErmFunktion"
        Me.TabControl_SZSV_ErmFunktion.SelectedIndex = 0
        Me.TabControl_SZSV_ErmFunktion.Size = New System.Drawing.Size(819, 539)
        Me.TabControl_SZSV_ErmFunktion.TabIndex = 32
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.VA_AWT_DataGrid_Erm)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(811, 510)
        Me.TabPage7.TabIndex = 0
        Me.TabPage7.Text = "Versuchsdaten"
        '
        'VA_AWT_DataGrid_Erm
        '
        Me.VA_AWT_DataGrid_Erm.AllowDrop = True
        Me.VA_AWT_DataGrid_Erm.AllowUserToAddRows = False
        Me.VA_AWT_DataGrid_Erm.AllowUserToDeleteRows = False
        Me.VA_AWT_DataGrid_Erm.AllowUserToResizeColumns = False
        Me.VA_AWT_DataGrid_Erm.AllowUserToResizeRows = False
        Me.VA_AWT_DataGrid_Erm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_AWT_DataGrid_Erm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_AWT_DataGrid_Erm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_AWT_DataGrid_Erm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.Column3, Me.DataGridViewCheckBoxColumn2})
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub

End Class
