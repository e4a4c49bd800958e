<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AirField_Main_
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AirField_Main_))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerechnungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerechnungDurchführenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerechnungsparameterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlugzeugmusterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FlugzeugmusterBearbeitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisualisierungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkallierungLegendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MINMAXErmüdungsstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarstellenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InTabelleAusgebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ModelldarstellungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerechnungsmodellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GespiegeltesModellToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrafikAusgebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErgebnisdarstellungToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswahlFlugzeugtypToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.JahrFürErgebnisausgabeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MitQuerverteilungToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OhneQuerverteilungToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Panel_Menue = New System.Windows.Forms.Panel()
        Me.PicBox_Back = New System.Windows.Forms.PictureBox()
        Me.PicBox_New = New System.Windows.Forms.PictureBox()
        Me.PicBox_open = New System.Windows.Forms.PictureBox()
        Me.PicBox_Save = New System.Windows.Forms.PictureBox()
        Me.PicBox_Calc = New System.Windows.Forms.PictureBox()
        Me.PicBox_Print = New System.Windows.Forms.PictureBox()
        Me.PicBox_Help = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_AirField_Main = New System.Windows.Forms.Panel()
        Me.Panel_1_KAufbau = New System.Windows.Forms.Panel()
        Me.GroupBox_KAufbau = New System.Windows.Forms.GroupBox()
        Me.Label_Dicke_OBB = New System.Windows.Forms.Label()
        Me.TextBox_Dicke_OBB = New System.Windows.Forms.TextBox()
        Me.Label315 = New System.Windows.Forms.Label()
        Me.DataGrid_KAufbau = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_Schichtenverbund = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Button_KAufbau_Bearbeiten = New System.Windows.Forms.Button()
        Me.GroupBox_Vorschau = New System.Windows.Forms.GroupBox()
        Me.Picbox_Vorschau = New System.Windows.Forms.PictureBox()
        Me.Panel_2_SubSModell = New System.Windows.Forms.Panel()
        Me.DataGrid_Subschichten = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_SubBearbeiten = New System.Windows.Forms.Button()
        Me.Panel_3_Klima = New System.Windows.Forms.Panel()
        Me.GroupBox_TOF = New System.Windows.Forms.GroupBox()
        Me.Label_Auswahl_TOF = New System.Windows.Forms.Label()
        Me.Combo_ncT_RDO = New System.Windows.Forms.ComboBox()
        Me.Label_TOF = New System.Windows.Forms.Label()
        Me.Combo_H_TOF = New System.Windows.Forms.ComboBox()
        Me.GroupBox_ND = New System.Windows.Forms.GroupBox()
        Me.Label_rechnND = New System.Windows.Forms.Label()
        Me.TextBox_ND = New System.Windows.Forms.TextBox()
        Me.Label_ND_Jahre = New System.Windows.Forms.Label()
        Me.Label_JdVerkF = New System.Windows.Forms.Label()
        Me.TextBox_JdVerkF = New System.Windows.Forms.TextBox()
        Me.GroupBox_Beansp = New System.Windows.Forms.GroupBox()
        Me.Label_Beansp = New System.Windows.Forms.Label()
        Me.Combo_Beansp = New System.Windows.Forms.ComboBox()
        Me.GroupBox_RDO_Q_AF = New System.Windows.Forms.GroupBox()
        Me.RDO_Q_Label_AF_ADS = New System.Windows.Forms.Label()
        Me.RDO_TextBox_AF_ADS = New System.Windows.Forms.TextBox()
        Me.RDO_Q_Label_AF_ABS = New System.Windows.Forms.Label()
        Me.RDO_TextBox_AF_ABS = New System.Windows.Forms.TextBox()
        Me.RDO_Q_Label_AF_ATS = New System.Windows.Forms.Label()
        Me.RDO_TextBox_AF_ATS = New System.Windows.Forms.TextBox()
        Me.Label_F_SoB1 = New System.Windows.Forms.Label()
        Me.TextBox_F_SoB = New System.Windows.Forms.TextBox()
        Me.Label_F_SoB2 = New System.Windows.Forms.Label()
        Me.Button_F_SoB = New System.Windows.Forms.Button()
        Me.Label_F_HGT1 = New System.Windows.Forms.Label()
        Me.TextBox_F_HGT = New System.Windows.Forms.TextBox()
        Me.Label_F_HGT2 = New System.Windows.Forms.Label()
        Me.Button_F_HGT = New System.Windows.Forms.Button()
        Me.Label_F_Boden1 = New System.Windows.Forms.Label()
        Me.TextBox_F_Boden = New System.Windows.Forms.TextBox()
        Me.Label_F_Boden2 = New System.Windows.Forms.Label()
        Me.Button_F_Boden = New System.Windows.Forms.Button()
        Me.Panel_4_AircraftTraffic = New System.Windows.Forms.Panel()
        Me.GroupBox_AircraftTraffic = New System.Windows.Forms.GroupBox()
        Me.DataGrid_Aircraft_Traffic = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_AircraftTraffic_bearbeiten = New System.Windows.Forms.Button()
        Me.Panel_5_Visualisierung = New System.Windows.Forms.Panel()
        Me.PicBox_AirField = New System.Windows.Forms.PictureBox()
        Me.Panel_6_ErgebnisDiagramm = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.AirField_ComboBox_AuswSubS = New System.Windows.Forms.ComboBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.AirField_TextBox_Material = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.AirField_TextBox_TiefeOK = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.AirField_ComboBox_AuswSubS_OU = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ComboBox_EleBreite = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.AirField_Button_ChartAktualisieren = New System.Windows.Forms.Button()
        Me.AirField_Chart_ErmStatus = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_7_ACR_NP = New System.Windows.Forms.Panel()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_SubCat = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_mgNP = New System.Windows.Forms.TextBox()
        Me.Button_NP_berechnen = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.DataGridView_Erg_ErmStatus = New System.Windows.Forms.DataGridView()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.DataGridView_Erg_ErmStatus_Aircraft = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_8_ACR_PCR = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button_AirCraft_Types = New System.Windows.Forms.Button()
        Me.Button_ACR_PCR_bestimmen = New System.Windows.Forms.Button()
        Me.DataGrid_ACR_PCR = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Leer = New System.Windows.Forms.Panel()
        Me.Panel_Status = New System.Windows.Forms.Panel()
        Me.Main_label_BMod = New System.Windows.Forms.Label()
        Me.Main_PicBox_BMod = New System.Windows.Forms.PictureBox()
        Me.Main_txt_BMod = New System.Windows.Forms.Label()
        Me.TableLayoutPanel_Status = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PicBox_Modul = New System.Windows.Forms.PictureBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.label_Proj = New System.Windows.Forms.Label()
        Me.Main_txt_Proj_akt = New System.Windows.Forms.TextBox()
        Me.Main_label_MDB = New System.Windows.Forms.Label()
        Me.Main_txt_MDB = New System.Windows.Forms.TextBox()
        Me.Panel_Statusbox = New System.Windows.Forms.Panel()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.Statusbox = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.tt = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_New, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_open, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Save, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Calc, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Print, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Help, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_KAufbau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Schichtenverbund, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Picbox_Vorschau, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Subschichten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_Aircraft_Traffic, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AirField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AirField_Chart_ErmStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_Erg_ErmStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGridView_Erg_ErmStatus_Aircraft, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_ACR_PCR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel_Menue.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_AirField_Main.SuspendLayout()
        Me.Panel_1_KAufbau.SuspendLayout()
        Me.GroupBox_KAufbau.SuspendLayout()
        Me.GroupBox_Vorschau.SuspendLayout()
        Me.Panel_2_SubSModell.SuspendLayout()
        Me.Panel_3_Klima.SuspendLayout()
        Me.GroupBox_TOF.SuspendLayout()
        Me.GroupBox_ND.SuspendLayout()
        Me.GroupBox_Beansp.SuspendLayout()
        Me.GroupBox_RDO_Q_AF.SuspendLayout()
        Me.Panel_4_AircraftTraffic.SuspendLayout()
        Me.GroupBox_AircraftTraffic.SuspendLayout()
        Me.Panel_5_Visualisierung.SuspendLayout()
        Me.Panel_6_ErgebnisDiagramm.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel_7_ACR_NP.SuspendLayout()
        Me.Panel_8_ACR_PCR.SuspendLayout()
        Me.Panel_Leer.SuspendLayout()
        Me.Panel_Status.SuspendLayout()
        Me.TableLayoutPanel_Status.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel_Statusbox.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel3, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel_Status, 1, 0)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 230.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Controls.Add(Me.MenuStrip1, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Menue, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.TableLayoutPanel4, 0, 2)
        Me.TableLayoutPanel3.Controls.Add(Me.Panel_Status, 0, 3)
        Me.TableLayoutPanel3.ColumnCount = 1
        Me.TableLayoutPanel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel3.RowCount = 4
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 25.0!))
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.TabIndex = 1
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.BerechnungToolStripMenuItem, Me.FlugzeugmusterToolStripMenuItem, Me.VisualisierungToolStripMenuItem, Me.ErgebnisdarstellungToolStripMenuItem1})
        Me.MenuStrip1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.TabIndex = 2
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem})
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.DateiToolStripMenuItem.Text = "Datei"
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Image = CType(resources.GetObject("NeuToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Image = CType(resources.GetObject("ÖffnenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Image = CType(resources.GetObject("SpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SpeichernToolStripMenuItem.Text = "Speichern"
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Image = CType(resources.GetObject("SpeichernUnterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SpeichernUnterToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        '
        'BerechnungToolStripMenuItem
        '
        Me.BerechnungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BerechnungDurchführenToolStripMenuItem, Me.BerechnungsparameterToolStripMenuItem})
        Me.BerechnungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.BerechnungToolStripMenuItem.Text = "Berechnung"
        Me.BerechnungToolStripMenuItem.Name = "BerechnungToolStripMenuItem"
        '
        'BerechnungDurchführenToolStripMenuItem
        '
        Me.BerechnungDurchführenToolStripMenuItem.Image = CType(resources.GetObject("BerechnungDurchführenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BerechnungDurchführenToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.BerechnungDurchführenToolStripMenuItem.Text = "Berechnung durchführen"
        Me.BerechnungDurchführenToolStripMenuItem.Name = "BerechnungDurchführenToolStripMenuItem"
        '
        'BerechnungsparameterToolStripMenuItem
        '
        Me.BerechnungsparameterToolStripMenuItem.Image = CType(resources.GetObject("BerechnungsparameterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BerechnungsparameterToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.BerechnungsparameterToolStripMenuItem.Text = "Berechnungsparameter"
        Me.BerechnungsparameterToolStripMenuItem.Name = "BerechnungsparameterToolStripMenuItem"
        '
        'FlugzeugmusterToolStripMenuItem
        '
        Me.FlugzeugmusterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FlugzeugmusterBearbeitenToolStripMenuItem})
        Me.FlugzeugmusterToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.FlugzeugmusterToolStripMenuItem.Text = "Flugzeugmuster"
        Me.FlugzeugmusterToolStripMenuItem.Name = "FlugzeugmusterToolStripMenuItem"
        '
        'FlugzeugmusterBearbeitenToolStripMenuItem
        '
        Me.FlugzeugmusterBearbeitenToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.FlugzeugmusterBearbeitenToolStripMenuItem.Text = "Flugzeugmuster bearbeiten"
        Me.FlugzeugmusterBearbeitenToolStripMenuItem.Name = "FlugzeugmusterBearbeitenToolStripMenuItem"
        '
        'VisualisierungToolStripMenuItem
        '
        Me.VisualisierungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SkallierungLegendeToolStripMenuItem, Me.MINMAXErmüdungsstatusToolStripMenuItem, Me.ModelldarstellungToolStripMenuItem})
        Me.VisualisierungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.VisualisierungToolStripMenuItem.Text = "Visualisierung"
        Me.VisualisierungToolStripMenuItem.Name = "VisualisierungToolStripMenuItem"
        '
        'SkallierungLegendeToolStripMenuItem
        '
        Me.SkallierungLegendeToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.SkallierungLegendeToolStripMenuItem.Text = "Skalierung Legende"
        Me.SkallierungLegendeToolStripMenuItem.Name = "SkallierungLegendeToolStripMenuItem"
        '
        'MINMAXErmüdungsstatusToolStripMenuItem
        '
        Me.MINMAXErmüdungsstatusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DarstellenToolStripMenuItem, Me.InTabelleAusgebenToolStripMenuItem})
        Me.MINMAXErmüdungsstatusToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.MINMAXErmüdungsstatusToolStripMenuItem.Text = "MIN/MAX Ermüdungsstatus"
        Me.MINMAXErmüdungsstatusToolStripMenuItem.Name = "MINMAXErmüdungsstatusToolStripMenuItem"
        '
        'DarstellenToolStripMenuItem
        '
        Me.DarstellenToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.DarstellenToolStripMenuItem.Text = "darstellen"
        Me.DarstellenToolStripMenuItem.Name = "DarstellenToolStripMenuItem"
        '
        'InTabelleAusgebenToolStripMenuItem
        '
        Me.InTabelleAusgebenToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.InTabelleAusgebenToolStripMenuItem.Text = "in Tabelle ausgeben"
        Me.InTabelleAusgebenToolStripMenuItem.Name = "InTabelleAusgebenToolStripMenuItem"
        '
        'ModelldarstellungToolStripMenuItem
        '
        Me.ModelldarstellungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BerechnungsmodellToolStripMenuItem, Me.GespiegeltesModellToolStripMenuItem, Me.GrafikAusgebenToolStripMenuItem})
        Me.ModelldarstellungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ModelldarstellungToolStripMenuItem.Text = "Modelldarstellung"
        Me.ModelldarstellungToolStripMenuItem.Name = "ModelldarstellungToolStripMenuItem"
        '
        'BerechnungsmodellToolStripMenuItem
        '
        Me.BerechnungsmodellToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.BerechnungsmodellToolStripMenuItem.Text = "Berechnungsmodell"
        Me.BerechnungsmodellToolStripMenuItem.Name = "BerechnungsmodellToolStripMenuItem"
        '
        'GespiegeltesModellToolStripMenuItem
        '
        Me.GespiegeltesModellToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.GespiegeltesModellToolStripMenuItem.Text = "gespiegeltes Modell"
        Me.GespiegeltesModellToolStripMenuItem.Name = "GespiegeltesModellToolStripMenuItem"
        '
        'GrafikAusgebenToolStripMenuItem
        '
        Me.GrafikAusgebenToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.GrafikAusgebenToolStripMenuItem.Text = "Grafik ausgeben"
        Me.GrafikAusgebenToolStripMenuItem.Name = "GrafikAusgebenToolStripMenuItem"
        '
        'ErgebnisdarstellungToolStripMenuItem1
        '
        Me.ErgebnisdarstellungToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AuswahlFlugzeugtypToolStripMenuItem, Me.JahrFürErgebnisausgabeToolStripMenuItem, Me.OptionenToolStripMenuItem})
        Me.ErgebnisdarstellungToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.ErgebnisdarstellungToolStripMenuItem1.Text = "Ergebnisdarstellung"
        Me.ErgebnisdarstellungToolStripMenuItem1.Name = "ErgebnisdarstellungToolStripMenuItem1"
        '
        'AuswahlFlugzeugtypToolStripMenuItem
        '
        Me.AuswahlFlugzeugtypToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.AuswahlFlugzeugtypToolStripMenuItem.Text = "Auswahl Flugzeugtyp"
        Me.AuswahlFlugzeugtypToolStripMenuItem.Name = "AuswahlFlugzeugtypToolStripMenuItem"
        '
        'JahrFürErgebnisausgabeToolStripMenuItem
        '
        Me.JahrFürErgebnisausgabeToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.JahrFürErgebnisausgabeToolStripMenuItem.Text = "Jahr für Ergebnisausgabe"
        Me.JahrFürErgebnisausgabeToolStripMenuItem.Name = "JahrFürErgebnisausgabeToolStripMenuItem"
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MitQuerverteilungToolStripMenuItem1, Me.OhneQuerverteilungToolStripMenuItem1})
        Me.OptionenToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.OptionenToolStripMenuItem.Text = "Optionen"
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        '
        'MitQuerverteilungToolStripMenuItem1
        '
        Me.MitQuerverteilungToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.MitQuerverteilungToolStripMenuItem1.Text = "mit Querverteilung"
        Me.MitQuerverteilungToolStripMenuItem1.Name = "MitQuerverteilungToolStripMenuItem1"
        '
        'OhneQuerverteilungToolStripMenuItem1
        '
        Me.OhneQuerverteilungToolStripMenuItem1.Size = New System.Drawing.Size(250, 22)
        Me.OhneQuerverteilungToolStripMenuItem1.Text = "ohne Querverteilung"
        Me.OhneQuerverteilungToolStripMenuItem1.Name = "OhneQuerverteilungToolStripMenuItem1"
        '
        'Panel_Menue
        '
        Me.Panel_Menue.Controls.Add(Me.PicBox_Back)
        Me.Panel_Menue.Controls.Add(Me.PicBox_New)
        Me.Panel_Menue.Controls.Add(Me.PicBox_open)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Save)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Calc)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Print)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Help)
        Me.Panel_Menue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Menue.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Menue.Name = "Panel_Menue"
        Me.Panel_Menue.TabIndex = 3
        '
        'PicBox_Back
        '
        Me.PicBox_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), System.Drawing.Image)
        Me.PicBox_Back.Location = New System.Drawing.Point(5, 3)
        Me.PicBox_Back.Size = New System.Drawing.Size(34, 34)
        Me.PicBox_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Back.Name = "PicBox_Back"
        Me.PicBox_Back.TabIndex = 4
        Me.PicBox_Back.TabStop = False
        '
        'PicBox_New
        '
        Me.PicBox_New.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_New.Image = CType(resources.GetObject("PicBox_New.Image"), System.Drawing.Image)
        Me.PicBox_New.Location = New System.Drawing.Point(45, 3)
        Me.PicBox_New.Size = New System.Drawing.Size(34, 34)
        Me.PicBox_New.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_New.Name = "PicBox_New"
        Me.PicBox_New.TabIndex = 5
        Me.PicBox_New.TabStop = False
        '
        'PicBox_open
        '
        Me.PicBox_open.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_open.Image = CType(resources.GetObject("PicBox_open.Image"), System.Drawing.Image)
        Me.PicBox_open.Location = New System.Drawing.Point(85, 3)
        Me.PicBox_open.Size = New System.Drawing.Size(34, 34)
        Me.PicBox_open.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_open.Name = "PicBox_open"
        Me.PicBox_open.TabIndex = 6
        Me.PicBox_open.TabStop = False
        '
        'PicBox_Save
        '
        Me.PicBox_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Save.Image = CType(resources.GetObject("PicBox_Save.Image"), System.Drawing.Image)
        Me.PicBox_Save.Location = New System.Drawing.Point(125, 3)
        Me.PicBox_Save.Size = New System.Drawing.Size(34, 34)
        Me.PicBox_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Save.Name = "PicBox_Save"
        Me.PicBox_Save.TabIndex = 7
        Me.PicBox_Save.TabStop = False
        '
        'PicBox_Calc
        '
        Me.PicBox_Calc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Calc.Image = CType(resources.GetObject("PicBox_Calc.Image"), System.Drawing.Image)
        Me.PicBox_Calc.Location = New System.Drawing.Point(165, 3)
        Me.PicBox_Calc.Size = New System.Drawing.Size(34, 34)
        Me.PicBox_Calc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Calc.Name = "PicBox_Calc"
        Me.PicBox_Calc.TabIndex = 8
        Me.PicBox_Calc.TabStop = False
        '
        'PicBox_Print
        '
        Me.PicBox_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Print.Image = CType(resources.GetObject("PicBox_Print.Image"), System.Drawing.Image)
        Me.PicBox_Print.Location = New System.Drawing.Point(205, 3)
        Me.PicBox_Print.Size = New System.Drawing.Size(34, 34)
        Me.PicBox_Print.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Print.Name = "PicBox_Print"
        Me.PicBox_Print.TabIndex = 9
        Me.PicBox_Print.TabStop = False
        '
        'PicBox_Help
        '
        Me.PicBox_Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Help.Image = CType(resources.GetObject("PicBox_Help.Image"), System.Drawing.Image)
        Me.PicBox_Help.Location = New System.Drawing.Point(245, 3)
        Me.PicBox_Help.Size = New System.Drawing.Size(34, 34)
        Me.PicBox_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Help.Name = "PicBox_Help"
        Me.PicBox_Help.TabIndex = 10
        Me.PicBox_Help.TabStop = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_AirField_Main, 1, 0)
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.TabIndex = 11
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Button8)
        Me.Panel3.Controls.Add(Me.Button7)
        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 12
        '
        'Button8
        '
        Me.Button8.BackColor = System.Drawing.Color.Gainsboro
        Me.Button8.Location = New System.Drawing.Point(9, 279)
        Me.Button8.Size = New System.Drawing.Size(182, 31)
        Me.Button8.Text = "ACR-PCR"
        Me.Button8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button8.UseVisualStyleBackColor = False
        Me.Button8.Name = "Button8"
        Me.Button8.TabIndex = 13
        '
        'Button7
        '
        Me.Button7.BackColor = System.Drawing.Color.Gainsboro
        Me.Button7.Location = New System.Drawing.Point(9, 242)
        Me.Button7.Size = New System.Drawing.Size(182, 31)
        Me.Button7.Text = "Nachweispunkt"
        Me.Button7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button7.UseVisualStyleBackColor = False
        Me.Button7.Name = "Button7"
        Me.Button7.TabIndex = 14
        '
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Gainsboro
        Me.Button6.Location = New System.Drawing.Point(9, 205)
        Me.Button6.Size = New System.Drawing.Size(182, 31)
        Me.Button6.Text = "Ergebnisdiagramm"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 15
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gainsboro
        Me.Button5.Location = New System.Drawing.Point(9, 168)
        Me.Button5.Size = New System.Drawing.Size(182, 31)
        Me.Button5.Text = "Visualisierung"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 16
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4.Location = New System.Drawing.Point(9, 131)
        Me.Button4.Size = New System.Drawing.Size(182, 31)
        Me.Button4.Text = "Flugverkehr"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 17
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3.Location = New System.Drawing.Point(9, 94)
        Me.Button3.Size = New System.Drawing.Size(182, 31)
        Me.Button3.Text = "Klima"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 18
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.Location = New System.Drawing.Point(9, 57)
        Me.Button2.Size = New System.Drawing.Size(182, 31)
        Me.Button2.Text = "Subschichtenmodell"
        Me.Button2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Name = "Button2"
        Me.Button2.TabIndex = 19
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Gainsboro
        Me.Button1.Location = New System.Drawing.Point(9, 20)
        Me.Button1.Size = New System.Drawing.Size(182, 31)
        Me.Button1.Text = "Konstruktionsaufbau"
        Me.Button1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button1.UseVisualStyleBackColor = False
        Me.Button1.Name = "Button1"
        Me.Button1.TabIndex = 20
        '
        'Panel_AirField_Main
        '
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_1_KAufbau)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_2_SubSModell)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_3_Klima)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_4_AircraftTraffic)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_5_Visualisierung)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_6_ErgebnisDiagramm)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_7_ACR_NP)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_8_ACR_PCR)
        Me.Panel_AirField_Main.Controls.Add(Me.Panel_Leer)
        Me.Panel_AirField_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_AirField_Main.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_AirField_Main.Name = "Panel_AirField_Main"
        Me.Panel_AirField_Main.TabIndex = 21
        '
        'Panel_1_KAufbau
        '
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_KAufbau)
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_Vorschau)
        Me.Panel_1_KAufbau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_1_KAufbau.Name = "Panel_1_KAufbau"
        Me.Panel_1_KAufbau.TabIndex = 22
        '
        'GroupBox_KAufbau
        '
        Me.GroupBox_KAufbau.Controls.Add(Me.Label_Dicke_OBB)
        Me.GroupBox_KAufbau.Controls.Add(Me.TextBox_Dicke_OBB)
        Me.GroupBox_KAufbau.Controls.Add(Me.Label315)
        Me.GroupBox_KAufbau.Controls.Add(Me.DataGrid_KAufbau)
        Me.GroupBox_KAufbau.Controls.Add(Me.DataGrid_Schichtenverbund)
        Me.GroupBox_KAufbau.Controls.Add(Me.Button_KAufbau_Bearbeiten)
        Me.GroupBox_KAufbau.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox_KAufbau.Size = New System.Drawing.Size(580, 440)
        Me.GroupBox_KAufbau.Text = "Konstruktionsaufbau"
        Me.GroupBox_KAufbau.Name = "GroupBox_KAufbau"
        Me.GroupBox_KAufbau.TabIndex = 23
        '
        'Label_Dicke_OBB
        '
        Me.Label_Dicke_OBB.AutoSize = True
        Me.Label_Dicke_OBB.Location = New System.Drawing.Point(10, 28)
        Me.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
        Me.Label_Dicke_OBB.Name = "Label_Dicke_OBB"
        Me.Label_Dicke_OBB.TabIndex = 24
        '
        'TextBox_Dicke_OBB
        '
        Me.TextBox_Dicke_OBB.Location = New System.Drawing.Point(300, 25)
        Me.TextBox_Dicke_OBB.Size = New System.Drawing.Size(60, 23)
        Me.TextBox_Dicke_OBB.Name = "TextBox_Dicke_OBB"
        Me.TextBox_Dicke_OBB.TabIndex = 25
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.Location = New System.Drawing.Point(365, 28)
        Me.Label315.Text = "[cm]"
        Me.Label315.Name = "Label315"
        Me.Label315.TabIndex = 26
        '
        'DataGrid_KAufbau
        '
        Me.DataGrid_KAufbau.AllowUserToAddRows = False
        Me.DataGrid_KAufbau.AllowUserToDeleteRows = False
        Me.DataGrid_KAufbau.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_KAufbau.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.DataGrid_KAufbau.RowHeadersVisible = False
        Me.DataGrid_KAufbau.Location = New System.Drawing.Point(10, 60)
        Me.DataGrid_KAufbau.Size = New System.Drawing.Size(420, 320)
        Me.DataGrid_KAufbau.Name = "DataGrid_KAufbau"
        Me.DataGrid_KAufbau.TabIndex = 27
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
        Me.DataGrid_Schichtenverbund.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Schichtenverbund.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3})
        Me.DataGrid_Schichtenverbund.RowHeadersVisible = False
        Me.DataGrid_Schichtenverbund.Location = New System.Drawing.Point(440, 80)
        Me.DataGrid_Schichtenverbund.Size = New System.Drawing.Size(130, 300)
        Me.DataGrid_Schichtenverbund.Name = "DataGrid_Schichtenverbund"
        Me.DataGrid_Schichtenverbund.TabIndex = 28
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
        Me.Button_KAufbau_Bearbeiten.Location = New System.Drawing.Point(10, 395)
        Me.Button_KAufbau_Bearbeiten.Size = New System.Drawing.Size(260, 30)
        Me.Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
        Me.Button_KAufbau_Bearbeiten.UseVisualStyleBackColor = True
        Me.Button_KAufbau_Bearbeiten.Name = "Button_KAufbau_Bearbeiten"
        Me.Button_KAufbau_Bearbeiten.TabIndex = 29
        '
        'GroupBox_Vorschau
        '
        Me.GroupBox_Vorschau.Controls.Add(Me.Picbox_Vorschau)
        Me.GroupBox_Vorschau.Location = New System.Drawing.Point(600, 10)
        Me.GroupBox_Vorschau.Size = New System.Drawing.Size(380, 440)
        Me.GroupBox_Vorschau.Text = "Vorschau"
        Me.GroupBox_Vorschau.Name = "GroupBox_Vorschau"
        Me.GroupBox_Vorschau.TabIndex = 30
        '
        'Picbox_Vorschau
        '
        Me.Picbox_Vorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picbox_Vorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Picbox_Vorschau.Name = "Picbox_Vorschau"
        Me.Picbox_Vorschau.TabIndex = 31
        Me.Picbox_Vorschau.TabStop = False
        '
        'Panel_2_SubSModell
        '
        Me.Panel_2_SubSModell.Controls.Add(Me.DataGrid_Subschichten)
        Me.Panel_2_SubSModell.Controls.Add(Me.Button_SubBearbeiten)
        Me.Panel_2_SubSModell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_2_SubSModell.Name = "Panel_2_SubSModell"
        Me.Panel_2_SubSModell.TabIndex = 32
        '
        'DataGrid_Subschichten
        '
        Me.DataGrid_Subschichten.AllowUserToAddRows = False
        Me.DataGrid_Subschichten.AllowUserToDeleteRows = False
        Me.DataGrid_Subschichten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Subschichten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewComboBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        Me.DataGrid_Subschichten.RowHeadersVisible = False
        Me.DataGrid_Subschichten.Location = New System.Drawing.Point(10, 10)
        Me.DataGrid_Subschichten.Size = New System.Drawing.Size(760, 400)
        Me.DataGrid_Subschichten.Name = "DataGrid_Subschichten"
        Me.DataGrid_Subschichten.TabIndex = 33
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
        Me.Button_SubBearbeiten.Location = New System.Drawing.Point(10, 420)
        Me.Button_SubBearbeiten.Size = New System.Drawing.Size(260, 30)
        Me.Button_SubBearbeiten.Text = "Subschichtenmodell bearbeiten"
        Me.Button_SubBearbeiten.UseVisualStyleBackColor = True
        Me.Button_SubBearbeiten.Name = "Button_SubBearbeiten"
        Me.Button_SubBearbeiten.TabIndex = 34
        '
        'Panel_3_Klima
        '
        Me.Panel_3_Klima.Controls.Add(Me.GroupBox_TOF)
        Me.Panel_3_Klima.Controls.Add(Me.GroupBox_ND)
        Me.Panel_3_Klima.Controls.Add(Me.GroupBox_Beansp)
        Me.Panel_3_Klima.Controls.Add(Me.GroupBox_RDO_Q_AF)
        Me.Panel_3_Klima.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_3_Klima.Name = "Panel_3_Klima"
        Me.Panel_3_Klima.TabIndex = 35
        '
        'GroupBox_TOF
        '
        Me.GroupBox_TOF.Controls.Add(Me.Label_Auswahl_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_ncT_RDO)
        Me.GroupBox_TOF.Controls.Add(Me.Label_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_H_TOF)
        Me.GroupBox_TOF.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox_TOF.Size = New System.Drawing.Size(460, 95)
        Me.GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
        Me.GroupBox_TOF.Name = "GroupBox_TOF"
        Me.GroupBox_TOF.TabIndex = 36
        '
        'Label_Auswahl_TOF
        '
        Me.Label_Auswahl_TOF.AutoSize = True
        Me.Label_Auswahl_TOF.Location = New System.Drawing.Point(10, 28)
        Me.Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
        Me.Label_Auswahl_TOF.Name = "Label_Auswahl_TOF"
        Me.Label_Auswahl_TOF.TabIndex = 37
        '
        'Combo_ncT_RDO
        '
        Me.Combo_ncT_RDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ncT_RDO.FormattingEnabled = True
        Me.Combo_ncT_RDO.Location = New System.Drawing.Point(220, 25)
        Me.Combo_ncT_RDO.Size = New System.Drawing.Size(220, 24)
        Me.Combo_ncT_RDO.Name = "Combo_ncT_RDO"
        Me.Combo_ncT_RDO.TabIndex = 38
        '
        'Label_TOF
        '
        Me.Label_TOF.AutoSize = True
        Me.Label_TOF.Location = New System.Drawing.Point(10, 60)
        Me.Label_TOF.Text = "Auswahl:"
        Me.Label_TOF.Name = "Label_TOF"
        Me.Label_TOF.TabIndex = 39
        '
        'Combo_H_TOF
        '
        Me.Combo_H_TOF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_H_TOF.FormattingEnabled = True
        Me.Combo_H_TOF.Location = New System.Drawing.Point(220, 57)
        Me.Combo_H_TOF.Size = New System.Drawing.Size(220, 24)
        Me.Combo_H_TOF.Name = "Combo_H_TOF"
        Me.Combo_H_TOF.TabIndex = 40
        '
        'GroupBox_ND
        '
        Me.GroupBox_ND.Controls.Add(Me.Label_rechnND)
        Me.GroupBox_ND.Controls.Add(Me.TextBox_ND)
        Me.GroupBox_ND.Controls.Add(Me.Label_ND_Jahre)
        Me.GroupBox_ND.Controls.Add(Me.Label_JdVerkF)
        Me.GroupBox_ND.Controls.Add(Me.TextBox_JdVerkF)
        Me.GroupBox_ND.Location = New System.Drawing.Point(10, 115)
        Me.GroupBox_ND.Size = New System.Drawing.Size(460, 90)
        Me.GroupBox_ND.Text = "Nutzungsdauer"
        Me.GroupBox_ND.Name = "GroupBox_ND"
        Me.GroupBox_ND.TabIndex = 41
        '
        'Label_rechnND
        '
        Me.Label_rechnND.AutoSize = True
        Me.Label_rechnND.Location = New System.Drawing.Point(10, 28)
        Me.Label_rechnND.Text = "N :"
        Me.Label_rechnND.Name = "Label_rechnND"
        Me.Label_rechnND.TabIndex = 42
        '
        'TextBox_ND
        '
        Me.TextBox_ND.Location = New System.Drawing.Point(60, 25)
        Me.TextBox_ND.Size = New System.Drawing.Size(72, 23)
        Me.TextBox_ND.Text = "20"
        Me.TextBox_ND.Name = "TextBox_ND"
        Me.TextBox_ND.TabIndex = 43
        '
        'Label_ND_Jahre
        '
        Me.Label_ND_Jahre.AutoSize = True
        Me.Label_ND_Jahre.Location = New System.Drawing.Point(140, 28)
        Me.Label_ND_Jahre.Text = "[Jahre]"
        Me.Label_ND_Jahre.Name = "Label_ND_Jahre"
        Me.Label_ND_Jahre.TabIndex = 44
        '
        'Label_JdVerkF
        '
        Me.Label_JdVerkF.AutoSize = True
        Me.Label_JdVerkF.Location = New System.Drawing.Point(10, 60)
        Me.Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe :"
        Me.Label_JdVerkF.Name = "Label_JdVerkF"
        Me.Label_JdVerkF.TabIndex = 45
        '
        'TextBox_JdVerkF
        '
        Me.TextBox_JdVerkF.Location = New System.Drawing.Point(220, 57)
        Me.TextBox_JdVerkF.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_JdVerkF.Name = "TextBox_JdVerkF"
        Me.TextBox_JdVerkF.TabIndex = 46
        '
        'GroupBox_Beansp
        '
        Me.GroupBox_Beansp.Controls.Add(Me.Label_Beansp)
        Me.GroupBox_Beansp.Controls.Add(Me.Combo_Beansp)
        Me.GroupBox_Beansp.Location = New System.Drawing.Point(10, 215)
        Me.GroupBox_Beansp.Size = New System.Drawing.Size(460, 60)
        Me.GroupBox_Beansp.Text = "maßgebende Beanspruchung"
        Me.GroupBox_Beansp.Name = "GroupBox_Beansp"
        Me.GroupBox_Beansp.TabIndex = 47
        '
        'Label_Beansp
        '
        Me.Label_Beansp.AutoSize = True
        Me.Label_Beansp.Location = New System.Drawing.Point(10, 28)
        Me.Label_Beansp.Text = "Auswahl:"
        Me.Label_Beansp.Name = "Label_Beansp"
        Me.Label_Beansp.TabIndex = 48
        '
        'Combo_Beansp
        '
        Me.Combo_Beansp.Items.AddRange(New Object() {"max. Dehnung", "Hauptdehnung"})
        Me.Combo_Beansp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Beansp.FormattingEnabled = True
        Me.Combo_Beansp.Location = New System.Drawing.Point(220, 25)
        Me.Combo_Beansp.Size = New System.Drawing.Size(220, 24)
        Me.Combo_Beansp.Name = "Combo_Beansp"
        Me.Combo_Beansp.TabIndex = 49
        '
        'GroupBox_RDO_Q_AF
        '
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_Label_AF_ADS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_TextBox_AF_ADS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_Label_AF_ABS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_TextBox_AF_ABS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_Label_AF_ATS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_TextBox_AF_ATS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Label_F_SoB1)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.TextBox_F_SoB)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Label_F_SoB2)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Button_F_SoB)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Label_F_HGT1)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.TextBox_F_HGT)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Label_F_HGT2)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Button_F_HGT)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Label_F_Boden1)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.TextBox_F_Boden)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Label_F_Boden2)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.Button_F_Boden)
        Me.GroupBox_RDO_Q_AF.Location = New System.Drawing.Point(480, 10)
        Me.GroupBox_RDO_Q_AF.Size = New System.Drawing.Size(380, 200)
        Me.GroupBox_RDO_Q_AF.Text = "Anpassungsfaktoren"
        Me.GroupBox_RDO_Q_AF.Name = "GroupBox_RDO_Q_AF"
        Me.GroupBox_RDO_Q_AF.TabIndex = 50
        '
        'RDO_Q_Label_AF_ADS
        '
        Me.RDO_Q_Label_AF_ADS.AutoSize = True
        Me.RDO_Q_Label_AF_ADS.Location = New System.Drawing.Point(10, 28)
        Me.RDO_Q_Label_AF_ADS.Text = "Anpassungsfaktor ADS :"
        Me.RDO_Q_Label_AF_ADS.Name = "RDO_Q_Label_AF_ADS"
        Me.RDO_Q_Label_AF_ADS.TabIndex = 51
        '
        'RDO_TextBox_AF_ADS
        '
        Me.RDO_TextBox_AF_ADS.Location = New System.Drawing.Point(200, 25)
        Me.RDO_TextBox_AF_ADS.Size = New System.Drawing.Size(80, 23)
        Me.RDO_TextBox_AF_ADS.Text = "1"
        Me.RDO_TextBox_AF_ADS.Name = "RDO_TextBox_AF_ADS"
        Me.RDO_TextBox_AF_ADS.TabIndex = 52
        '
        'RDO_Q_Label_AF_ABS
        '
        Me.RDO_Q_Label_AF_ABS.AutoSize = True
        Me.RDO_Q_Label_AF_ABS.Location = New System.Drawing.Point(10, 58)
        Me.RDO_Q_Label_AF_ABS.Text = "Anpassungsfaktor ABS :"
        Me.RDO_Q_Label_AF_ABS.Name = "RDO_Q_Label_AF_ABS"
        Me.RDO_Q_Label_AF_ABS.TabIndex = 53
        '
        'RDO_TextBox_AF_ABS
        '
        Me.RDO_TextBox_AF_ABS.Location = New System.Drawing.Point(200, 55)
        Me.RDO_TextBox_AF_ABS.Size = New System.Drawing.Size(80, 23)
        Me.RDO_TextBox_AF_ABS.Text = "1"
        Me.RDO_TextBox_AF_ABS.Name = "RDO_TextBox_AF_ABS"
        Me.RDO_TextBox_AF_ABS.TabIndex = 54
        '
        'RDO_Q_Label_AF_ATS
        '
        Me.RDO_Q_Label_AF_ATS.AutoSize = True
        Me.RDO_Q_Label_AF_ATS.Location = New System.Drawing.Point(10, 88)
        Me.RDO_Q_Label_AF_ATS.Text = "Anpassungsfaktor ATS :"
        Me.RDO_Q_Label_AF_ATS.Name = "RDO_Q_Label_AF_ATS"
        Me.RDO_Q_Label_AF_ATS.TabIndex = 55
        '
        'RDO_TextBox_AF_ATS
        '
        Me.RDO_TextBox_AF_ATS.Location = New System.Drawing.Point(200, 85)
        Me.RDO_TextBox_AF_ATS.Size = New System.Drawing.Size(80, 23)
        Me.RDO_TextBox_AF_ATS.Text = "1"
        Me.RDO_TextBox_AF_ATS.Name = "RDO_TextBox_AF_ATS"
        Me.RDO_TextBox_AF_ATS.TabIndex = 56
        '
        'Label_F_SoB1
        '
        Me.Label_F_SoB1.AutoSize = True
        Me.Label_F_SoB1.Location = New System.Drawing.Point(10, 28)
        Me.Label_F_SoB1.Text = "Sicherheitsbeiwert SoB :"
        Me.Label_F_SoB1.Name = "Label_F_SoB1"
        Me.Label_F_SoB1.TabIndex = 57
        '
        'TextBox_F_SoB
        '
        Me.TextBox_F_SoB.Location = New System.Drawing.Point(200, 25)
        Me.TextBox_F_SoB.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_F_SoB.ReadOnly = True
        Me.TextBox_F_SoB.Text = "1,5"
        Me.TextBox_F_SoB.Name = "TextBox_F_SoB"
        Me.TextBox_F_SoB.TabIndex = 58
        '
        'Label_F_SoB2
        '
        Me.Label_F_SoB2.AutoSize = True
        Me.Label_F_SoB2.Location = New System.Drawing.Point(285, 28)
        Me.Label_F_SoB2.Text = "[-]"
        Me.Label_F_SoB2.Name = "Label_F_SoB2"
        Me.Label_F_SoB2.TabIndex = 59
        '
        'Button_F_SoB
        '
        Me.Button_F_SoB.Location = New System.Drawing.Point(320, 24)
        Me.Button_F_SoB.Size = New System.Drawing.Size(30, 25)
        Me.Button_F_SoB.Text = "..."
        Me.Button_F_SoB.UseVisualStyleBackColor = True
        Me.Button_F_SoB.Name = "Button_F_SoB"
        Me.Button_F_SoB.TabIndex = 60
        '
        'Label_F_HGT1
        '
        Me.Label_F_HGT1.AutoSize = True
        Me.Label_F_HGT1.Location = New System.Drawing.Point(10, 58)
        Me.Label_F_HGT1.Text = "Sicherheitsbeiwert HGT :"
        Me.Label_F_HGT1.Name = "Label_F_HGT1"
        Me.Label_F_HGT1.TabIndex = 61
        '
        'TextBox_F_HGT
        '
        Me.TextBox_F_HGT.Location = New System.Drawing.Point(200, 55)
        Me.TextBox_F_HGT.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_F_HGT.ReadOnly = True
        Me.TextBox_F_HGT.Text = "1,5"
        Me.TextBox_F_HGT.Name = "TextBox_F_HGT"
        Me.TextBox_F_HGT.TabIndex = 62
        '
        'Label_F_HGT2
        '
        Me.Label_F_HGT2.AutoSize = True
        Me.Label_F_HGT2.Location = New System.Drawing.Point(285, 58)
        Me.Label_F_HGT2.Text = "[-]"
        Me.Label_F_HGT2.Name = "Label_F_HGT2"
        Me.Label_F_HGT2.TabIndex = 63
        '
        'Button_F_HGT
        '
        Me.Button_F_HGT.Location = New System.Drawing.Point(320, 54)
        Me.Button_F_HGT.Size = New System.Drawing.Size(30, 25)
        Me.Button_F_HGT.Text = "..."
        Me.Button_F_HGT.UseVisualStyleBackColor = True
        Me.Button_F_HGT.Name = "Button_F_HGT"
        Me.Button_F_HGT.TabIndex = 64
        '
        'Label_F_Boden1
        '
        Me.Label_F_Boden1.AutoSize = True
        Me.Label_F_Boden1.Location = New System.Drawing.Point(10, 88)
        Me.Label_F_Boden1.Text = "Sicherheitsbeiwert Boden :"
        Me.Label_F_Boden1.Name = "Label_F_Boden1"
        Me.Label_F_Boden1.TabIndex = 65
        '
        'TextBox_F_Boden
        '
        Me.TextBox_F_Boden.Location = New System.Drawing.Point(200, 85)
        Me.TextBox_F_Boden.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_F_Boden.ReadOnly = True
        Me.TextBox_F_Boden.Text = "2"
        Me.TextBox_F_Boden.Name = "TextBox_F_Boden"
        Me.TextBox_F_Boden.TabIndex = 66
        '
        'Label_F_Boden2
        '
        Me.Label_F_Boden2.AutoSize = True
        Me.Label_F_Boden2.Location = New System.Drawing.Point(285, 88)
        Me.Label_F_Boden2.Text = "[-]"
        Me.Label_F_Boden2.Name = "Label_F_Boden2"
        Me.Label_F_Boden2.TabIndex = 67
        '
        'Button_F_Boden
        '
        Me.Button_F_Boden.Location = New System.Drawing.Point(320, 84)
        Me.Button_F_Boden.Size = New System.Drawing.Size(30, 25)
        Me.Button_F_Boden.Text = "..."
        Me.Button_F_Boden.UseVisualStyleBackColor = True
        Me.Button_F_Boden.Name = "Button_F_Boden"
        Me.Button_F_Boden.TabIndex = 68
        '
        'Panel_4_AircraftTraffic
        '
        Me.Panel_4_AircraftTraffic.Controls.Add(Me.GroupBox_AircraftTraffic)
        Me.Panel_4_AircraftTraffic.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_4_AircraftTraffic.Name = "Panel_4_AircraftTraffic"
        Me.Panel_4_AircraftTraffic.TabIndex = 69
        '
        'GroupBox_AircraftTraffic
        '
        Me.GroupBox_AircraftTraffic.Controls.Add(Me.DataGrid_Aircraft_Traffic)
        Me.GroupBox_AircraftTraffic.Controls.Add(Me.Button_AircraftTraffic_bearbeiten)
        Me.GroupBox_AircraftTraffic.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox_AircraftTraffic.Size = New System.Drawing.Size(900, 440)
        Me.GroupBox_AircraftTraffic.Text = "Flugverkehr"
        Me.GroupBox_AircraftTraffic.Name = "GroupBox_AircraftTraffic"
        Me.GroupBox_AircraftTraffic.TabIndex = 70
        '
        'DataGrid_Aircraft_Traffic
        '
        Me.DataGrid_Aircraft_Traffic.AllowUserToAddRows = False
        Me.DataGrid_Aircraft_Traffic.AllowUserToDeleteRows = False
        Me.DataGrid_Aircraft_Traffic.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Aircraft_Traffic.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4, Me.Column5, Me.Column6, Me.Column7})
        Me.DataGrid_Aircraft_Traffic.RowHeadersVisible = False
        Me.DataGrid_Aircraft_Traffic.Location = New System.Drawing.Point(10, 25)
        Me.DataGrid_Aircraft_Traffic.Size = New System.Drawing.Size(880, 360)
        Me.DataGrid_Aircraft_Traffic.Name = "DataGrid_Aircraft_Traffic"
        Me.DataGrid_Aircraft_Traffic.TabIndex = 71
        '
        'Column1
        '
        Me.Column1.HeaderText = "Nr."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 50
        '
        'Column2
        '
        Me.Column2.HeaderText = "Bez. Flugzeug"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 200
        '
        'Column4
        '
        Me.Column4.HeaderText = "WTC [-]"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 110
        '
        'Column5
        '
        Me.Column5.HeaderText = "max. Gewicht [kg]"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 140
        '
        'Column6
        '
        Me.Column6.HeaderText = "jährl. Bewegung [N/a]"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 160
        '
        'Column7
        '
        Me.Column7.HeaderText = "Stnd.-Abw. QV [mm]"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 150
        '
        'Button_AircraftTraffic_bearbeiten
        '
        Me.Button_AircraftTraffic_bearbeiten.Location = New System.Drawing.Point(10, 395)
        Me.Button_AircraftTraffic_bearbeiten.Size = New System.Drawing.Size(260, 30)
        Me.Button_AircraftTraffic_bearbeiten.Text = "Flugverkehr bearbeiten"
        Me.Button_AircraftTraffic_bearbeiten.UseVisualStyleBackColor = True
        Me.Button_AircraftTraffic_bearbeiten.Name = "Button_AircraftTraffic_bearbeiten"
        Me.Button_AircraftTraffic_bearbeiten.TabIndex = 72
        '
        'Panel_5_Visualisierung
        '
        Me.Panel_5_Visualisierung.Controls.Add(Me.PicBox_AirField)
        Me.Panel_5_Visualisierung.AutoScroll = True
        Me.Panel_5_Visualisierung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_5_Visualisierung.Name = "Panel_5_Visualisierung"
        Me.Panel_5_Visualisierung.TabIndex = 73
        '
        'PicBox_AirField
        '
        Me.PicBox_AirField.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox_AirField.Name = "PicBox_AirField"
        Me.PicBox_AirField.TabIndex = 74
        Me.PicBox_AirField.TabStop = False
        '
        'Panel_6_ErgebnisDiagramm
        '
        Me.Panel_6_ErgebnisDiagramm.Controls.Add(Me.GroupBox1)
        Me.Panel_6_ErgebnisDiagramm.Controls.Add(Me.AirField_Chart_ErmStatus)
        Me.Panel_6_ErgebnisDiagramm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_6_ErgebnisDiagramm.Name = "Panel_6_ErgebnisDiagramm"
        Me.Panel_6_ErgebnisDiagramm.TabIndex = 75
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.AirField_ComboBox_AuswSubS)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.AirField_TextBox_Material)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.AirField_TextBox_TiefeOK)
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.AirField_ComboBox_AuswSubS_OU)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.ComboBox_EleBreite)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.AirField_Button_ChartAktualisieren)
        Me.GroupBox1.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox1.Size = New System.Drawing.Size(260, 440)
        Me.GroupBox1.Text = "Auswahl"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 76
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(10, 28)
        Me.Label25.Text = "Subschicht-Nr.:"
        Me.Label25.Name = "Label25"
        Me.Label25.TabIndex = 77
        '
        'AirField_ComboBox_AuswSubS
        '
        Me.AirField_ComboBox_AuswSubS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AirField_ComboBox_AuswSubS.FormattingEnabled = True
        Me.AirField_ComboBox_AuswSubS.Location = New System.Drawing.Point(130, 25)
        Me.AirField_ComboBox_AuswSubS.Size = New System.Drawing.Size(110, 24)
        Me.AirField_ComboBox_AuswSubS.Name = "AirField_ComboBox_AuswSubS"
        Me.AirField_ComboBox_AuswSubS.TabIndex = 78
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(10, 60)
        Me.Label23.Text = "Material:"
        Me.Label23.Name = "Label23"
        Me.Label23.TabIndex = 79
        '
        'AirField_TextBox_Material
        '
        Me.AirField_TextBox_Material.Location = New System.Drawing.Point(130, 57)
        Me.AirField_TextBox_Material.Size = New System.Drawing.Size(110, 23)
        Me.AirField_TextBox_Material.ReadOnly = True
        Me.AirField_TextBox_Material.Name = "AirField_TextBox_Material"
        Me.AirField_TextBox_Material.TabIndex = 80
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(10, 92)
        Me.Label22.Text = "Tiefe OK:"
        Me.Label22.Name = "Label22"
        Me.Label22.TabIndex = 81
        '
        'AirField_TextBox_TiefeOK
        '
        Me.AirField_TextBox_TiefeOK.Location = New System.Drawing.Point(130, 89)
        Me.AirField_TextBox_TiefeOK.Size = New System.Drawing.Size(80, 23)
        Me.AirField_TextBox_TiefeOK.ReadOnly = True
        Me.AirField_TextBox_TiefeOK.Name = "AirField_TextBox_TiefeOK"
        Me.AirField_TextBox_TiefeOK.TabIndex = 82
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(215, 92)
        Me.Label26.Text = "[mm]"
        Me.Label26.Name = "Label26"
        Me.Label26.TabIndex = 83
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(10, 124)
        Me.Label24.Text = "Lage:"
        Me.Label24.Name = "Label24"
        Me.Label24.TabIndex = 84
        '
        'AirField_ComboBox_AuswSubS_OU
        '
        Me.AirField_ComboBox_AuswSubS_OU.Items.AddRange(New Object() {"oben", "unten"})
        Me.AirField_ComboBox_AuswSubS_OU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.AirField_ComboBox_AuswSubS_OU.FormattingEnabled = True
        Me.AirField_ComboBox_AuswSubS_OU.Location = New System.Drawing.Point(130, 121)
        Me.AirField_ComboBox_AuswSubS_OU.Size = New System.Drawing.Size(110, 24)
        Me.AirField_ComboBox_AuswSubS_OU.Name = "AirField_ComboBox_AuswSubS_OU"
        Me.AirField_ComboBox_AuswSubS_OU.TabIndex = 85
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 156)
        Me.Label1.Text = "Elementbreite:"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 86
        '
        'ComboBox_EleBreite
        '
        Me.ComboBox_EleBreite.Items.AddRange(New Object() {"10", "20", "50"})
        Me.ComboBox_EleBreite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_EleBreite.FormattingEnabled = True
        Me.ComboBox_EleBreite.Location = New System.Drawing.Point(130, 153)
        Me.ComboBox_EleBreite.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_EleBreite.Name = "ComboBox_EleBreite"
        Me.ComboBox_EleBreite.TabIndex = 87
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(215, 156)
        Me.Label7.Text = "[mm]"
        Me.Label7.Name = "Label7"
        Me.Label7.TabIndex = 88
        '
        'AirField_Button_ChartAktualisieren
        '
        Me.AirField_Button_ChartAktualisieren.Location = New System.Drawing.Point(10, 190)
        Me.AirField_Button_ChartAktualisieren.Size = New System.Drawing.Size(230, 30)
        Me.AirField_Button_ChartAktualisieren.Text = "Diagramm aktualisieren"
        Me.AirField_Button_ChartAktualisieren.UseVisualStyleBackColor = True
        Me.AirField_Button_ChartAktualisieren.Name = "AirField_Button_ChartAktualisieren"
        Me.AirField_Button_ChartAktualisieren.TabIndex = 89
        '
        'AirField_Chart_ErmStatus
        '
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.Title = "Querschnitt [mm]"
        ChartArea1.AxisY.MinorGrid.Enabled = True
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea1.Name = "ChartArea1"
        Me.AirField_Chart_ErmStatus.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Name = "Legend1"
        Me.AirField_Chart_ErmStatus.Legends.Add(Legend1)
        Me.AirField_Chart_ErmStatus.Location = New System.Drawing.Point(280, 10)
        Me.AirField_Chart_ErmStatus.Size = New System.Drawing.Size(700, 440)
        Me.AirField_Chart_ErmStatus.Name = "AirField_Chart_ErmStatus"
        Me.AirField_Chart_ErmStatus.TabIndex = 90
        '
        'Panel_7_ACR_NP
        '
        Me.Panel_7_ACR_NP.Controls.Add(Me.Label8)
        Me.Panel_7_ACR_NP.Controls.Add(Me.TextBox_SubCat)
        Me.Panel_7_ACR_NP.Controls.Add(Me.Label6)
        Me.Panel_7_ACR_NP.Controls.Add(Me.TextBox_mgNP)
        Me.Panel_7_ACR_NP.Controls.Add(Me.Button_NP_berechnen)
        Me.Panel_7_ACR_NP.Controls.Add(Me.Label2)
        Me.Panel_7_ACR_NP.Controls.Add(Me.DataGridView_Erg_ErmStatus)
        Me.Panel_7_ACR_NP.Controls.Add(Me.Label4)
        Me.Panel_7_ACR_NP.Controls.Add(Me.DataGridView_Erg_ErmStatus_Aircraft)
        Me.Panel_7_ACR_NP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_7_ACR_NP.Name = "Panel_7_ACR_NP"
        Me.Panel_7_ACR_NP.TabIndex = 91
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 15)
        Me.Label8.Text = "Subgrade Category :"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 92
        '
        'TextBox_SubCat
        '
        Me.TextBox_SubCat.Location = New System.Drawing.Point(160, 12)
        Me.TextBox_SubCat.Size = New System.Drawing.Size(60, 23)
        Me.TextBox_SubCat.ReadOnly = True
        Me.TextBox_SubCat.Name = "TextBox_SubCat"
        Me.TextBox_SubCat.TabIndex = 93
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(240, 15)
        Me.Label6.Text = "maßgebender NP :"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 94
        '
        'TextBox_mgNP
        '
        Me.TextBox_mgNP.Location = New System.Drawing.Point(370, 12)
        Me.TextBox_mgNP.Size = New System.Drawing.Size(60, 23)
        Me.TextBox_mgNP.ReadOnly = True
        Me.TextBox_mgNP.Name = "TextBox_mgNP"
        Me.TextBox_mgNP.TabIndex = 95
        '
        'Button_NP_berechnen
        '
        Me.Button_NP_berechnen.Location = New System.Drawing.Point(460, 8)
        Me.Button_NP_berechnen.Size = New System.Drawing.Size(250, 30)
        Me.Button_NP_berechnen.Text = "maßgebenden Nachweispunkt bestimmen"
        Me.Button_NP_berechnen.UseVisualStyleBackColor = True
        Me.Button_NP_berechnen.Name = "Button_NP_berechnen"
        Me.Button_NP_berechnen.TabIndex = 96
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 50)
        Me.Label2.Text = "maximaler Ermüdungsstatus je Schicht (Flugzeugkollektiv)"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 97
        '
        'DataGridView_Erg_ErmStatus
        '
        Me.DataGridView_Erg_ErmStatus.AllowUserToAddRows = False
        Me.DataGridView_Erg_ErmStatus.AllowUserToDeleteRows = False
        Me.DataGridView_Erg_ErmStatus.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Erg_ErmStatus.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16})
        Me.DataGridView_Erg_ErmStatus.RowHeadersVisible = False
        Me.DataGridView_Erg_ErmStatus.Location = New System.Drawing.Point(10, 70)
        Me.DataGridView_Erg_ErmStatus.Size = New System.Drawing.Size(900, 170)
        Me.DataGridView_Erg_ErmStatus.ReadOnly = True
        Me.DataGridView_Erg_ErmStatus.Name = "DataGridView_Erg_ErmStatus"
        Me.DataGridView_Erg_ErmStatus.TabIndex = 98
        '
        'Column8
        '
        Me.Column8.HeaderText = "NP-Nr."
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Mat.-Bez."
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 150
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "SubS.-Nr."
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 80
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "x-Koord. [mm]"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 100
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "z-Koord. [mm]"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 100
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Erm.-Status [%]"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 110
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 250)
        Me.Label4.Text = "Ermüdungsstatus der Flugzeugtypen im maßgebenden Nachweispunkt"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 99
        '
        'DataGridView_Erg_ErmStatus_Aircraft
        '
        Me.DataGridView_Erg_ErmStatus_Aircraft.AllowUserToAddRows = False
        Me.DataGridView_Erg_ErmStatus_Aircraft.AllowUserToDeleteRows = False
        Me.DataGridView_Erg_ErmStatus_Aircraft.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_Erg_ErmStatus_Aircraft.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn17, Me.DataGridViewTextBoxColumn18, Me.DataGridViewTextBoxColumn19, Me.DataGridViewTextBoxColumn21, Me.Column12, Me.Column15, Me.Column16})
        Me.DataGridView_Erg_ErmStatus_Aircraft.RowHeadersVisible = False
        Me.DataGridView_Erg_ErmStatus_Aircraft.Location = New System.Drawing.Point(10, 270)
        Me.DataGridView_Erg_ErmStatus_Aircraft.Size = New System.Drawing.Size(900, 170)
        Me.DataGridView_Erg_ErmStatus_Aircraft.ReadOnly = True
        Me.DataGridView_Erg_ErmStatus_Aircraft.Name = "DataGridView_Erg_ErmStatus_Aircraft"
        Me.DataGridView_Erg_ErmStatus_Aircraft.TabIndex = 100
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "NP-Nr."
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 60
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Aircraft"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 150
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.HeaderText = "Erm.-Status AC [%]"
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.Width = 120
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.HeaderText = "Flugbewegungen [N/a]"
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.Width = 130
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.HeaderText = "x-Koord. (NP) [mm]"
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.Width = 120
        '
        'Column12
        '
        Me.Column12.HeaderText = "Erm.-Status (NP) [%]"
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 120
        '
        'Column15
        '
        Me.Column15.HeaderText = "Anteil [%]"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 80
        '
        'Column16
        '
        Me.Column16.HeaderText = "WTC [-]"
        Me.Column16.Name = "Column16"
        Me.Column16.Width = 90
        '
        'Panel_8_ACR_PCR
        '
        Me.Panel_8_ACR_PCR.Controls.Add(Me.Label5)
        Me.Panel_8_ACR_PCR.Controls.Add(Me.Button_AirCraft_Types)
        Me.Panel_8_ACR_PCR.Controls.Add(Me.Button_ACR_PCR_bestimmen)
        Me.Panel_8_ACR_PCR.Controls.Add(Me.DataGrid_ACR_PCR)
        Me.Panel_8_ACR_PCR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_8_ACR_PCR.Name = "Panel_8_ACR_PCR"
        Me.Panel_8_ACR_PCR.TabIndex = 101
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(10, 15)
        Me.Label5.Text = "ACR-PCR"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 102
        '
        'Button_AirCraft_Types
        '
        Me.Button_AirCraft_Types.Location = New System.Drawing.Point(120, 8)
        Me.Button_AirCraft_Types.Size = New System.Drawing.Size(220, 30)
        Me.Button_AirCraft_Types.Text = "Flugzeugtypen (ACR)"
        Me.Button_AirCraft_Types.UseVisualStyleBackColor = True
        Me.Button_AirCraft_Types.Name = "Button_AirCraft_Types"
        Me.Button_AirCraft_Types.TabIndex = 103
        '
        'Button_ACR_PCR_bestimmen
        '
        Me.Button_ACR_PCR_bestimmen.Location = New System.Drawing.Point(350, 8)
        Me.Button_ACR_PCR_bestimmen.Size = New System.Drawing.Size(220, 30)
        Me.Button_ACR_PCR_bestimmen.Text = "ACR-PCR bestimmen"
        Me.Button_ACR_PCR_bestimmen.UseVisualStyleBackColor = True
        Me.Button_ACR_PCR_bestimmen.Name = "Button_ACR_PCR_bestimmen"
        Me.Button_ACR_PCR_bestimmen.TabIndex = 104
        '
        'DataGrid_ACR_PCR
        '
        Me.DataGrid_ACR_PCR.AllowUserToAddRows = False
        Me.DataGrid_ACR_PCR.AllowUserToDeleteRows = False
        Me.DataGrid_ACR_PCR.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_ACR_PCR.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column10, Me.DataGridViewTextBoxColumn23, Me.Column11, Me.Column13, Me.Column14})
        Me.DataGrid_ACR_PCR.RowHeadersVisible = False
        Me.DataGrid_ACR_PCR.Location = New System.Drawing.Point(10, 50)
        Me.DataGrid_ACR_PCR.Size = New System.Drawing.Size(900, 390)
        Me.DataGrid_ACR_PCR.ReadOnly = True
        Me.DataGrid_ACR_PCR.Name = "DataGrid_ACR_PCR"
        Me.DataGrid_ACR_PCR.TabIndex = 105
        '
        'Column9
        '
        Me.Column9.HeaderText = "Aircraft"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 150
        '
        'Column10
        '
        Me.Column10.HeaderText = "Erm.-Status (AC) [%]"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 130
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.HeaderText = "FB aus Traffic"
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.Width = 120
        '
        'Column11
        '
        Me.Column11.HeaderText = "aequiv. FB"
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 120
        '
        'Column13
        '
        Me.Column13.HeaderText = "AC Weight (ACR) [kg]"
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 150
        '
        'Column14
        '
        Me.Column14.HeaderText = "ACR/PCR"
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 120
        '
        'Panel_Leer
        '
        Me.Panel_Leer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Leer.Name = "Panel_Leer"
        Me.Panel_Leer.TabIndex = 106
        '
        'Panel_Status
        '
        Me.Panel_Status.Controls.Add(Me.Main_label_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_PicBox_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_txt_BMod)
        Me.Panel_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Status.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Status.Name = "Panel_Status"
        Me.Panel_Status.TabIndex = 107
        '
        'Main_label_BMod
        '
        Me.Main_label_BMod.AutoSize = True
        Me.Main_label_BMod.Location = New System.Drawing.Point(3, 4)
        Me.Main_label_BMod.Text = "Benutzermodus:"
        Me.Main_label_BMod.Name = "Main_label_BMod"
        Me.Main_label_BMod.TabIndex = 108
        '
        'Main_PicBox_BMod
        '
        Me.Main_PicBox_BMod.Location = New System.Drawing.Point(110, 2)
        Me.Main_PicBox_BMod.Size = New System.Drawing.Size(20, 20)
        Me.Main_PicBox_BMod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Me.Main_PicBox_BMod.TabIndex = 109
        Me.Main_PicBox_BMod.TabStop = False
        '
        'Main_txt_BMod
        '
        Me.Main_txt_BMod.AutoSize = True
        Me.Main_txt_BMod.Location = New System.Drawing.Point(135, 4)
        Me.Main_txt_BMod.Text = "Standardanwender"
        Me.Main_txt_BMod.Name = "Main_txt_BMod"
        Me.Main_txt_BMod.TabIndex = 110
        '
        'TableLayoutPanel_Status
        '
        Me.TableLayoutPanel_Status.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel_Status.Controls.Add(Me.TableLayoutPanel2, 0, 1)
        Me.TableLayoutPanel_Status.ColumnCount = 1
        Me.TableLayoutPanel_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Status.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel_Status.RowCount = 2
        Me.TableLayoutPanel_Status.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Status.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.TableLayoutPanel_Status.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Status.Name = "TableLayoutPanel_Status"
        Me.TableLayoutPanel_Status.TabIndex = 111
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicBox_Modul)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 112
        '
        'PicBox_Modul
        '
        Me.PicBox_Modul.Location = New System.Drawing.Point(95, 9)
        Me.PicBox_Modul.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_Modul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Modul.Name = "PicBox_Modul"
        Me.PicBox_Modul.TabIndex = 113
        Me.PicBox_Modul.TabStop = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Panel_Statusbox, 0, 1)
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 110.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.TabIndex = 114
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.label_Proj)
        Me.Panel2.Controls.Add(Me.Main_txt_Proj_akt)
        Me.Panel2.Controls.Add(Me.Main_label_MDB)
        Me.Panel2.Controls.Add(Me.Main_txt_MDB)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 115
        '
        'label_Proj
        '
        Me.label_Proj.AutoSize = True
        Me.label_Proj.Location = New System.Drawing.Point(3, 3)
        Me.label_Proj.Text = "Projektdatei:"
        Me.label_Proj.Name = "label_Proj"
        Me.label_Proj.TabIndex = 116
        '
        'Main_txt_Proj_akt
        '
        Me.Main_txt_Proj_akt.Location = New System.Drawing.Point(3, 25)
        Me.Main_txt_Proj_akt.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_Proj_akt.ReadOnly = True
        Me.Main_txt_Proj_akt.Text = "-keine Datei geladen-"
        Me.Main_txt_Proj_akt.Name = "Main_txt_Proj_akt"
        Me.Main_txt_Proj_akt.TabIndex = 117
        '
        'Main_label_MDB
        '
        Me.Main_label_MDB.AutoSize = True
        Me.Main_label_MDB.Location = New System.Drawing.Point(3, 54)
        Me.Main_label_MDB.Text = "Materialdatenbank:"
        Me.Main_label_MDB.Name = "Main_label_MDB"
        Me.Main_label_MDB.TabIndex = 118
        '
        'Main_txt_MDB
        '
        Me.Main_txt_MDB.Location = New System.Drawing.Point(3, 76)
        Me.Main_txt_MDB.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_MDB.ReadOnly = True
        Me.Main_txt_MDB.Text = "-keine MDB geladen-"
        Me.Main_txt_MDB.Name = "Main_txt_MDB"
        Me.Main_txt_MDB.TabIndex = 119
        '
        'Panel_Statusbox
        '
        Me.Panel_Statusbox.Controls.Add(Me.Label109)
        Me.Panel_Statusbox.Controls.Add(Me.Statusbox)
        Me.Panel_Statusbox.Controls.Add(Me.Label3)
        Me.Panel_Statusbox.Controls.Add(Me.ProgressBar1)
        Me.Panel_Statusbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Statusbox.Name = "Panel_Statusbox"
        Me.Panel_Statusbox.TabIndex = 120
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(3, 3)
        Me.Label109.Text = "Statusbox:"
        Me.Label109.Name = "Label109"
        Me.Label109.TabIndex = 121
        '
        'Statusbox
        '
        Me.Statusbox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Statusbox.Location = New System.Drawing.Point(1, 22)
        Me.Statusbox.Multiline = True
        Me.Statusbox.ReadOnly = True
        Me.Statusbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Statusbox.Size = New System.Drawing.Size(220, 230)
        Me.Statusbox.Name = "Statusbox"
        Me.Statusbox.TabIndex = 122
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 258)
        Me.Label3.Text = "Status:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 123
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 277)
        Me.ProgressBar1.Size = New System.Drawing.Size(220, 15)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.TabIndex = 124
        '
        'F_AirField_Main_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1425, 700)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADtoPave - AirField"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AirField_Main_"
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_New, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Calc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Print, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_KAufbau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Schichtenverbund, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Picbox_Vorschau, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Subschichten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Aircraft_Traffic, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AirField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AirField_Chart_ErmStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_Erg_ErmStatus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGridView_Erg_ErmStatus_Aircraft, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_ACR_PCR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Statusbox.ResumeLayout(False)
        Me.Panel_Statusbox.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TableLayoutPanel_Status.ResumeLayout(False)
        Me.Panel_Status.ResumeLayout(False)
        Me.Panel_Status.PerformLayout()
        Me.Panel_Leer.ResumeLayout(False)
        Me.Panel_Leer.PerformLayout()
        Me.Panel_8_ACR_PCR.ResumeLayout(False)
        Me.Panel_8_ACR_PCR.PerformLayout()
        Me.Panel_7_ACR_NP.ResumeLayout(False)
        Me.Panel_7_ACR_NP.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel_6_ErgebnisDiagramm.ResumeLayout(False)
        Me.Panel_6_ErgebnisDiagramm.PerformLayout()
        Me.Panel_5_Visualisierung.ResumeLayout(False)
        Me.Panel_5_Visualisierung.PerformLayout()
        Me.GroupBox_AircraftTraffic.ResumeLayout(False)
        Me.GroupBox_AircraftTraffic.PerformLayout()
        Me.Panel_4_AircraftTraffic.ResumeLayout(False)
        Me.Panel_4_AircraftTraffic.PerformLayout()
        Me.GroupBox_RDO_Q_AF.ResumeLayout(False)
        Me.GroupBox_RDO_Q_AF.PerformLayout()
        Me.GroupBox_Beansp.ResumeLayout(False)
        Me.GroupBox_Beansp.PerformLayout()
        Me.GroupBox_ND.ResumeLayout(False)
        Me.GroupBox_ND.PerformLayout()
        Me.GroupBox_TOF.ResumeLayout(False)
        Me.GroupBox_TOF.PerformLayout()
        Me.Panel_3_Klima.ResumeLayout(False)
        Me.Panel_3_Klima.PerformLayout()
        Me.Panel_2_SubSModell.ResumeLayout(False)
        Me.Panel_2_SubSModell.PerformLayout()
        Me.GroupBox_Vorschau.ResumeLayout(False)
        Me.GroupBox_Vorschau.PerformLayout()
        Me.GroupBox_KAufbau.ResumeLayout(False)
        Me.GroupBox_KAufbau.PerformLayout()
        Me.Panel_1_KAufbau.ResumeLayout(False)
        Me.Panel_1_KAufbau.PerformLayout()
        Me.Panel_AirField_Main.ResumeLayout(False)
        Me.Panel_AirField_Main.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel_Menue.ResumeLayout(False)
        Me.Panel_Menue.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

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
    Friend WithEvents Main_txt_MDB As TextBox
    Friend WithEvents Main_label_MDB As Label
    Friend WithEvents Main_txt_Proj_akt As TextBox
    Friend WithEvents label_Proj As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel_Status As Panel
    Friend WithEvents Main_txt_BMod As Label
    Friend WithEvents Main_PicBox_BMod As PictureBox
    Friend WithEvents Main_label_BMod As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungDurchführenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungsparameterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button4 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel_AirField_Main As Panel
    Friend WithEvents Panel_3_Klima As Panel
    Friend WithEvents GroupBox_TOF As GroupBox
    Friend WithEvents Label_Auswahl_TOF As Label
    Friend WithEvents Label_TOF As Label
    Friend WithEvents Combo_ncT_RDO As ComboBox
    Friend WithEvents Combo_H_TOF As ComboBox
    Friend WithEvents Panel_4_AircraftTraffic As Panel
    Friend WithEvents GroupBox_AircraftTraffic As GroupBox
    Friend WithEvents DataGrid_Aircraft_Traffic As DataGridView
    Friend WithEvents Panel_6_ErgebnisDiagramm As Panel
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
    Friend WithEvents Panel_5_Visualisierung As Panel
    Friend WithEvents PicBox_AirField As PictureBox
    Friend WithEvents Panel_Leer As Panel
    Friend WithEvents Panel_Menue As Panel
    Friend WithEvents PicBox_Help As PictureBox
    Friend WithEvents PicBox_open As PictureBox
    Friend WithEvents PicBox_Print As PictureBox
    Friend WithEvents PicBox_Calc As PictureBox
    Friend WithEvents PicBox_Save As PictureBox
    Friend WithEvents PicBox_New As PictureBox
    Friend WithEvents PicBox_Back As PictureBox
    Friend WithEvents GroupBox_ND As GroupBox
    Friend WithEvents Label_JdVerkF As Label
    Friend WithEvents TextBox_JdVerkF As TextBox
    Friend WithEvents Label_ND_Jahre As Label
    Friend WithEvents TextBox_ND As TextBox
    Friend WithEvents Label_rechnND As Label
    Friend WithEvents GroupBox_Beansp As GroupBox
    Friend WithEvents Label_Beansp As Label
    Friend WithEvents Combo_Beansp As ComboBox
    Friend WithEvents Button_AircraftTraffic_bearbeiten As Button
    Friend WithEvents VisualisierungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SkallierungLegendeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModelldarstellungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungsmodellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GespiegeltesModellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GrafikAusgebenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FlugzeugmusterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FlugzeugmusterBearbeitenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox_RDO_Q_AF As GroupBox
    Friend WithEvents RDO_Q_Label_AF_ATS As Label
    Friend WithEvents RDO_Q_Label_AF_ABS As Label
    Friend WithEvents RDO_TextBox_AF_ATS As TextBox
    Friend WithEvents RDO_TextBox_AF_ABS As TextBox
    Friend WithEvents RDO_TextBox_AF_ADS As TextBox
    Friend WithEvents RDO_Q_Label_AF_ADS As Label
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents ComboBox_EleBreite As ComboBox
    Friend WithEvents AirField_ComboBox_AuswSubS_OU As ComboBox
    Friend WithEvents Label23 As Label
    Friend WithEvents AirField_TextBox_Material As TextBox
    Friend WithEvents AirField_ComboBox_AuswSubS As ComboBox
    Friend WithEvents Label25 As Label
    Friend WithEvents AirField_Button_ChartAktualisieren As Button
    Friend WithEvents AirField_Chart_ErmStatus As DataVisualization.Charting.Chart
    Friend WithEvents Label22 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents AirField_TextBox_TiefeOK As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Button7 As Button
    Friend WithEvents Panel_7_ACR_NP As Panel
    Friend WithEvents Label_F_Boden2 As Label
    Friend WithEvents Button_F_Boden As Button
    Friend WithEvents TextBox_F_Boden As TextBox
    Friend WithEvents Label_F_Boden1 As Label
    Friend WithEvents Label_F_HGT2 As Label
    Friend WithEvents Button_F_HGT As Button
    Friend WithEvents TextBox_F_HGT As TextBox
    Friend WithEvents Label_F_HGT1 As Label
    Friend WithEvents Label_F_SoB2 As Label
    Friend WithEvents Button_F_SoB As Button
    Friend WithEvents TextBox_F_SoB As TextBox
    Friend WithEvents Label_F_SoB1 As Label
    Friend WithEvents DataGridView_Erg_ErmStatus_Aircraft As DataGridView
    Friend WithEvents Label4 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents DataGridView_Erg_ErmStatus As DataGridView
    Friend WithEvents Button_NP_berechnen As Button
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents Button8 As Button
    Friend WithEvents Panel_8_ACR_PCR As Panel
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Button_ACR_PCR_bestimmen As Button
    Friend WithEvents DataGrid_ACR_PCR As DataGridView
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_mgNP As TextBox
    Friend WithEvents TextBox_SubCat As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Button_AirCraft_Types As Button
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents Column16 As DataGridViewTextBoxColumn
    Friend WithEvents ErgebnisdarstellungToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents AuswahlFlugzeugtypToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OptionenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MitQuerverteilungToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents OhneQuerverteilungToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents MINMAXErmüdungsstatusToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DarstellenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents InTabelleAusgebenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents JahrFürErgebnisausgabeToolStripMenuItem As ToolStripMenuItem
    Private tt As ToolTip
End Class
