<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_SPP_main_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_SPP_main_))
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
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
        Me.VisualisierungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarzustellendeGrößeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KumPlastischeVertikaleDehnungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KumPlastischeHorizontaleDehnungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ElastischeVertikaleDehnungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HorizontaleElastischeDehnungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerspektiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlsBitmapSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_SPP_Main = New System.Windows.Forms.Panel()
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
        Me.Panel_3_KuV = New System.Windows.Forms.Panel()
        Me.GroupBox_ALK = New System.Windows.Forms.GroupBox()
        Me.Label_ALK = New System.Windows.Forms.Label()
        Me.Combo_H_ALK = New System.Windows.Forms.ComboBox()
        Me.GroupBox_TOF = New System.Windows.Forms.GroupBox()
        Me.Label_Auswahl_TOF = New System.Windows.Forms.Label()
        Me.Combo_ncT_RDO = New System.Windows.Forms.ComboBox()
        Me.Label_TOF = New System.Windows.Forms.Label()
        Me.Combo_H_TOF = New System.Windows.Forms.ComboBox()
        Me.GroupBox_VBel = New System.Windows.Forms.GroupBox()
        Me.Label217 = New System.Windows.Forms.Label()
        Me.Label216 = New System.Windows.Forms.Label()
        Me.TextBox_DTVSV = New System.Windows.Forms.TextBox()
        Me.Button_DTV = New System.Windows.Forms.Button()
        Me.Label215 = New System.Windows.Forms.Label()
        Me.Label214 = New System.Windows.Forms.Label()
        Me.TextBox_fA = New System.Windows.Forms.TextBox()
        Me.Button_fa = New System.Windows.Forms.Button()
        Me.Label213 = New System.Windows.Forms.Label()
        Me.Label212 = New System.Windows.Forms.Label()
        Me.TextBox_f1 = New System.Windows.Forms.TextBox()
        Me.Button_f1 = New System.Windows.Forms.Button()
        Me.Label211 = New System.Windows.Forms.Label()
        Me.Label210 = New System.Windows.Forms.Label()
        Me.TextBox_f2 = New System.Windows.Forms.TextBox()
        Me.Button_f2 = New System.Windows.Forms.Button()
        Me.Label209 = New System.Windows.Forms.Label()
        Me.Label208 = New System.Windows.Forms.Label()
        Me.TextBox_f3 = New System.Windows.Forms.TextBox()
        Me.Button_f3 = New System.Windows.Forms.Button()
        Me.Label207 = New System.Windows.Forms.Label()
        Me.Label206 = New System.Windows.Forms.Label()
        Me.TextBox_fz = New System.Windows.Forms.TextBox()
        Me.Button_fz = New System.Windows.Forms.Button()
        Me.Button_DTV_variabel = New System.Windows.Forms.Button()
        Me.Label_JdVerkF = New System.Windows.Forms.Label()
        Me.TextBox_JdVerkF = New System.Windows.Forms.TextBox()
        Me.GroupBox_ND = New System.Windows.Forms.GroupBox()
        Me.Label317 = New System.Windows.Forms.Label()
        Me.TextBox_ND = New System.Windows.Forms.TextBox()
        Me.Label_ND_Jahre = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Panel_4_PrognosePara = New System.Windows.Forms.Panel()
        Me.GroupBox_Beansp = New System.Windows.Forms.GroupBox()
        Me.Label_Beansp = New System.Windows.Forms.Label()
        Me.Combo_Beansp = New System.Windows.Forms.ComboBox()
        Me.GroupBox_Paketgröße = New System.Windows.Forms.GroupBox()
        Me.Label_Paket = New System.Windows.Forms.Label()
        Me.TextBox_maxPaket = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox_AnzBerD = New System.Windows.Forms.TextBox()
        Me.GroupBox_Jahreszeiten = New System.Windows.Forms.GroupBox()
        Me.DataGrid_Jahreszeiten = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_5_Ergebnis = New System.Windows.Forms.Panel()
        Me.Label_Erg_Einzeldarstellung = New System.Windows.Forms.Label()
        Me.Label_Erg_Jahr = New System.Windows.Forms.Label()
        Me.ComboBox_Erg_ND = New System.Windows.Forms.ComboBox()
        Me.Label_Erg_nachND = New System.Windows.Forms.Label()
        Me.Label_Spurrinnentiefe = New System.Windows.Forms.Label()
        Me.Label_Erg_ProgSpurrinne = New System.Windows.Forms.Label()
        Me.TextBox_Erg_ProgSpurrinne = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TabControl_Erg = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel_Erg1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label_Erg1 = New System.Windows.Forms.Label()
        Me.ComboBox_Erg1 = New System.Windows.Forms.ComboBox()
        Me.Chart1 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel_Erg2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_Erg2 = New System.Windows.Forms.ComboBox()
        Me.Chart2 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel_Erg3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Chart3 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel7 = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Chart4 = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Chart_maxSpR = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Panel_6_Visualisierung = New System.Windows.Forms.Panel()
        Me.PicBox_SPP = New System.Windows.Forms.PictureBox()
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
        CType(Me.DataGrid_Jahreszeiten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Chart_maxSpR, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_SPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.Panel_Menue.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel_SPP_Main.SuspendLayout()
        Me.Panel_1_KAufbau.SuspendLayout()
        Me.GroupBox_KAufbau.SuspendLayout()
        Me.GroupBox_Vorschau.SuspendLayout()
        Me.Panel_2_SubSModell.SuspendLayout()
        Me.Panel_3_KuV.SuspendLayout()
        Me.GroupBox_ALK.SuspendLayout()
        Me.GroupBox_TOF.SuspendLayout()
        Me.GroupBox_VBel.SuspendLayout()
        Me.GroupBox_ND.SuspendLayout()
        Me.Panel_4_PrognosePara.SuspendLayout()
        Me.GroupBox_Beansp.SuspendLayout()
        Me.GroupBox_Paketgröße.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox_Jahreszeiten.SuspendLayout()
        Me.Panel_5_Ergebnis.SuspendLayout()
        Me.TabControl_Erg.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel_Erg1.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel_Erg2.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TableLayoutPanel_Erg3.SuspendLayout()
        Me.Panel6.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.Panel7.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel_6_Visualisierung.SuspendLayout()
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
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.BerechnungToolStripMenuItem, Me.VisualisierungToolStripMenuItem})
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
        'VisualisierungToolStripMenuItem
        '
        Me.VisualisierungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DarzustellendeGrößeToolStripMenuItem, Me.PerspektiveToolStripMenuItem, Me.AlsBitmapSpeichernToolStripMenuItem})
        Me.VisualisierungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.VisualisierungToolStripMenuItem.Text = "Visualisierung"
        Me.VisualisierungToolStripMenuItem.Name = "VisualisierungToolStripMenuItem"
        '
        'DarzustellendeGrößeToolStripMenuItem
        '
        Me.DarzustellendeGrößeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KumPlastischeVertikaleDehnungToolStripMenuItem, Me.KumPlastischeHorizontaleDehnungToolStripMenuItem, Me.ElastischeVertikaleDehnungToolStripMenuItem, Me.HorizontaleElastischeDehnungToolStripMenuItem})
        Me.DarzustellendeGrößeToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.DarzustellendeGrößeToolStripMenuItem.Text = "darzustellende Größe"
        Me.DarzustellendeGrößeToolStripMenuItem.Name = "DarzustellendeGrößeToolStripMenuItem"
        '
        'KumPlastischeVertikaleDehnungToolStripMenuItem
        '
        Me.KumPlastischeVertikaleDehnungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.KumPlastischeVertikaleDehnungToolStripMenuItem.Text = "kum. plastische vertikale Dehnung"
        Me.KumPlastischeVertikaleDehnungToolStripMenuItem.Name = "KumPlastischeVertikaleDehnungToolStripMenuItem"
        '
        'KumPlastischeHorizontaleDehnungToolStripMenuItem
        '
        Me.KumPlastischeHorizontaleDehnungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.KumPlastischeHorizontaleDehnungToolStripMenuItem.Text = "kum. plastische horizontale Dehnung"
        Me.KumPlastischeHorizontaleDehnungToolStripMenuItem.Name = "KumPlastischeHorizontaleDehnungToolStripMenuItem"
        '
        'ElastischeVertikaleDehnungToolStripMenuItem
        '
        Me.ElastischeVertikaleDehnungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.ElastischeVertikaleDehnungToolStripMenuItem.Text = "elastische vertikale Dehnung"
        Me.ElastischeVertikaleDehnungToolStripMenuItem.Name = "ElastischeVertikaleDehnungToolStripMenuItem"
        '
        'HorizontaleElastischeDehnungToolStripMenuItem
        '
        Me.HorizontaleElastischeDehnungToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.HorizontaleElastischeDehnungToolStripMenuItem.Text = "horizontale elastische Dehnung"
        Me.HorizontaleElastischeDehnungToolStripMenuItem.Name = "HorizontaleElastischeDehnungToolStripMenuItem"
        '
        'PerspektiveToolStripMenuItem
        '
        Me.PerspektiveToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.PerspektiveToolStripMenuItem.Text = "Perspektive"
        Me.PerspektiveToolStripMenuItem.Name = "PerspektiveToolStripMenuItem"
        '
        'AlsBitmapSpeichernToolStripMenuItem
        '
        Me.AlsBitmapSpeichernToolStripMenuItem.Size = New System.Drawing.Size(250, 22)
        Me.AlsBitmapSpeichernToolStripMenuItem.Text = "als Bitmap speichern"
        Me.AlsBitmapSpeichernToolStripMenuItem.Name = "AlsBitmapSpeichernToolStripMenuItem"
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
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_SPP_Main, 1, 0)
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
        'Button6
        '
        Me.Button6.BackColor = System.Drawing.Color.Gainsboro
        Me.Button6.Location = New System.Drawing.Point(9, 205)
        Me.Button6.Size = New System.Drawing.Size(182, 31)
        Me.Button6.Text = "Visualisierung"
        Me.Button6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button6.Name = "Button6"
        Me.Button6.TabIndex = 13
        '
        'Button5
        '
        Me.Button5.BackColor = System.Drawing.Color.Gainsboro
        Me.Button5.Location = New System.Drawing.Point(9, 168)
        Me.Button5.Size = New System.Drawing.Size(182, 31)
        Me.Button5.Text = "Ergebnis"
        Me.Button5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button5.Name = "Button5"
        Me.Button5.TabIndex = 14
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4.Location = New System.Drawing.Point(9, 131)
        Me.Button4.Size = New System.Drawing.Size(182, 31)
        Me.Button4.Text = "Prognoseparameter"
        Me.Button4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button4.Name = "Button4"
        Me.Button4.TabIndex = 15
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3.Location = New System.Drawing.Point(9, 94)
        Me.Button3.Size = New System.Drawing.Size(182, 31)
        Me.Button3.Text = "Klima und Verkehr"
        Me.Button3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button3.Name = "Button3"
        Me.Button3.TabIndex = 16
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
        Me.Button2.TabIndex = 17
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
        Me.Button1.TabIndex = 18
        '
        'Panel_SPP_Main
        '
        Me.Panel_SPP_Main.Controls.Add(Me.Panel_1_KAufbau)
        Me.Panel_SPP_Main.Controls.Add(Me.Panel_2_SubSModell)
        Me.Panel_SPP_Main.Controls.Add(Me.Panel_3_KuV)
        Me.Panel_SPP_Main.Controls.Add(Me.Panel_4_PrognosePara)
        Me.Panel_SPP_Main.Controls.Add(Me.Panel_5_Ergebnis)
        Me.Panel_SPP_Main.Controls.Add(Me.Panel_6_Visualisierung)
        Me.Panel_SPP_Main.Controls.Add(Me.Panel_Leer)
        Me.Panel_SPP_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_SPP_Main.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_SPP_Main.Name = "Panel_SPP_Main"
        Me.Panel_SPP_Main.TabIndex = 19
        '
        'Panel_1_KAufbau
        '
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_KAufbau)
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_Vorschau)
        Me.Panel_1_KAufbau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_1_KAufbau.Name = "Panel_1_KAufbau"
        Me.Panel_1_KAufbau.TabIndex = 20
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
        Me.GroupBox_KAufbau.TabIndex = 21
        '
        'Label_Dicke_OBB
        '
        Me.Label_Dicke_OBB.AutoSize = True
        Me.Label_Dicke_OBB.Location = New System.Drawing.Point(10, 28)
        Me.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
        Me.Label_Dicke_OBB.Name = "Label_Dicke_OBB"
        Me.Label_Dicke_OBB.TabIndex = 22
        '
        'TextBox_Dicke_OBB
        '
        Me.TextBox_Dicke_OBB.Location = New System.Drawing.Point(300, 25)
        Me.TextBox_Dicke_OBB.Size = New System.Drawing.Size(60, 23)
        Me.TextBox_Dicke_OBB.Name = "TextBox_Dicke_OBB"
        Me.TextBox_Dicke_OBB.TabIndex = 23
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.Location = New System.Drawing.Point(365, 28)
        Me.Label315.Text = "[cm]"
        Me.Label315.Name = "Label315"
        Me.Label315.TabIndex = 24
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
        Me.DataGrid_KAufbau.TabIndex = 25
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
        Me.DataGrid_Schichtenverbund.TabIndex = 26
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
        Me.Button_KAufbau_Bearbeiten.TabIndex = 27
        '
        'GroupBox_Vorschau
        '
        Me.GroupBox_Vorschau.Controls.Add(Me.Picbox_Vorschau)
        Me.GroupBox_Vorschau.Location = New System.Drawing.Point(600, 10)
        Me.GroupBox_Vorschau.Size = New System.Drawing.Size(380, 440)
        Me.GroupBox_Vorschau.Text = "Vorschau"
        Me.GroupBox_Vorschau.Name = "GroupBox_Vorschau"
        Me.GroupBox_Vorschau.TabIndex = 28
        '
        'Picbox_Vorschau
        '
        Me.Picbox_Vorschau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Picbox_Vorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Picbox_Vorschau.Name = "Picbox_Vorschau"
        Me.Picbox_Vorschau.TabIndex = 29
        Me.Picbox_Vorschau.TabStop = False
        '
        'Panel_2_SubSModell
        '
        Me.Panel_2_SubSModell.Controls.Add(Me.DataGrid_Subschichten)
        Me.Panel_2_SubSModell.Controls.Add(Me.Button_SubBearbeiten)
        Me.Panel_2_SubSModell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_2_SubSModell.Name = "Panel_2_SubSModell"
        Me.Panel_2_SubSModell.TabIndex = 30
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
        Me.DataGrid_Subschichten.TabIndex = 31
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
        Me.Button_SubBearbeiten.TabIndex = 32
        '
        'Panel_3_KuV
        '
        Me.Panel_3_KuV.Controls.Add(Me.GroupBox_ALK)
        Me.Panel_3_KuV.Controls.Add(Me.GroupBox_TOF)
        Me.Panel_3_KuV.Controls.Add(Me.GroupBox_VBel)
        Me.Panel_3_KuV.Controls.Add(Me.GroupBox_ND)
        Me.Panel_3_KuV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_3_KuV.Name = "Panel_3_KuV"
        Me.Panel_3_KuV.TabIndex = 33
        '
        'GroupBox_ALK
        '
        Me.GroupBox_ALK.Controls.Add(Me.Label_ALK)
        Me.GroupBox_ALK.Controls.Add(Me.Combo_H_ALK)
        Me.GroupBox_ALK.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox_ALK.Size = New System.Drawing.Size(460, 60)
        Me.GroupBox_ALK.Text = "Achslastkollektive"
        Me.GroupBox_ALK.Name = "GroupBox_ALK"
        Me.GroupBox_ALK.TabIndex = 34
        '
        'Label_ALK
        '
        Me.Label_ALK.AutoSize = True
        Me.Label_ALK.Location = New System.Drawing.Point(10, 28)
        Me.Label_ALK.Text = "Auswahl:"
        Me.Label_ALK.Name = "Label_ALK"
        Me.Label_ALK.TabIndex = 35
        '
        'Combo_H_ALK
        '
        Me.Combo_H_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_H_ALK.FormattingEnabled = True
        Me.Combo_H_ALK.Location = New System.Drawing.Point(220, 25)
        Me.Combo_H_ALK.Size = New System.Drawing.Size(220, 24)
        Me.Combo_H_ALK.Name = "Combo_H_ALK"
        Me.Combo_H_ALK.TabIndex = 36
        '
        'GroupBox_TOF
        '
        Me.GroupBox_TOF.Controls.Add(Me.Label_Auswahl_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_ncT_RDO)
        Me.GroupBox_TOF.Controls.Add(Me.Label_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_H_TOF)
        Me.GroupBox_TOF.Location = New System.Drawing.Point(10, 80)
        Me.GroupBox_TOF.Size = New System.Drawing.Size(460, 95)
        Me.GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
        Me.GroupBox_TOF.Name = "GroupBox_TOF"
        Me.GroupBox_TOF.TabIndex = 37
        '
        'Label_Auswahl_TOF
        '
        Me.Label_Auswahl_TOF.AutoSize = True
        Me.Label_Auswahl_TOF.Location = New System.Drawing.Point(10, 28)
        Me.Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
        Me.Label_Auswahl_TOF.Name = "Label_Auswahl_TOF"
        Me.Label_Auswahl_TOF.TabIndex = 38
        '
        'Combo_ncT_RDO
        '
        Me.Combo_ncT_RDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ncT_RDO.FormattingEnabled = True
        Me.Combo_ncT_RDO.Location = New System.Drawing.Point(220, 25)
        Me.Combo_ncT_RDO.Size = New System.Drawing.Size(220, 24)
        Me.Combo_ncT_RDO.Name = "Combo_ncT_RDO"
        Me.Combo_ncT_RDO.TabIndex = 39
        '
        'Label_TOF
        '
        Me.Label_TOF.AutoSize = True
        Me.Label_TOF.Location = New System.Drawing.Point(10, 60)
        Me.Label_TOF.Text = "Auswahl:"
        Me.Label_TOF.Name = "Label_TOF"
        Me.Label_TOF.TabIndex = 40
        '
        'Combo_H_TOF
        '
        Me.Combo_H_TOF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_H_TOF.FormattingEnabled = True
        Me.Combo_H_TOF.Location = New System.Drawing.Point(220, 57)
        Me.Combo_H_TOF.Size = New System.Drawing.Size(220, 24)
        Me.Combo_H_TOF.Name = "Combo_H_TOF"
        Me.Combo_H_TOF.TabIndex = 41
        '
        'GroupBox_VBel
        '
        Me.GroupBox_VBel.Controls.Add(Me.Label217)
        Me.GroupBox_VBel.Controls.Add(Me.Label216)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_DTVSV)
        Me.GroupBox_VBel.Controls.Add(Me.Button_DTV)
        Me.GroupBox_VBel.Controls.Add(Me.Label215)
        Me.GroupBox_VBel.Controls.Add(Me.Label214)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_fA)
        Me.GroupBox_VBel.Controls.Add(Me.Button_fa)
        Me.GroupBox_VBel.Controls.Add(Me.Label213)
        Me.GroupBox_VBel.Controls.Add(Me.Label212)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f1)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f1)
        Me.GroupBox_VBel.Controls.Add(Me.Label211)
        Me.GroupBox_VBel.Controls.Add(Me.Label210)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f2)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f2)
        Me.GroupBox_VBel.Controls.Add(Me.Label209)
        Me.GroupBox_VBel.Controls.Add(Me.Label208)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f3)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f3)
        Me.GroupBox_VBel.Controls.Add(Me.Label207)
        Me.GroupBox_VBel.Controls.Add(Me.Label206)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_fz)
        Me.GroupBox_VBel.Controls.Add(Me.Button_fz)
        Me.GroupBox_VBel.Controls.Add(Me.Button_DTV_variabel)
        Me.GroupBox_VBel.Controls.Add(Me.Label_JdVerkF)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_JdVerkF)
        Me.GroupBox_VBel.Location = New System.Drawing.Point(10, 185)
        Me.GroupBox_VBel.Size = New System.Drawing.Size(460, 250)
        Me.GroupBox_VBel.Text = "Verkehrsbelastung"
        Me.GroupBox_VBel.Name = "GroupBox_VBel"
        Me.GroupBox_VBel.TabIndex = 42
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Location = New System.Drawing.Point(10, 28)
        Me.Label217.Text = "DTV(SV) :"
        Me.Label217.Name = "Label217"
        Me.Label217.TabIndex = 43
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(22, 34)
        Me.Label216.Text = "[Fz/24h]"
        Me.Label216.Name = "Label216"
        Me.Label216.TabIndex = 44
        '
        'TextBox_DTVSV
        '
        Me.TextBox_DTVSV.Location = New System.Drawing.Point(120, 25)
        Me.TextBox_DTVSV.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_DTVSV.Name = "TextBox_DTVSV"
        Me.TextBox_DTVSV.TabIndex = 45
        '
        'Button_DTV
        '
        Me.Button_DTV.Location = New System.Drawing.Point(230, 24)
        Me.Button_DTV.Size = New System.Drawing.Size(30, 25)
        Me.Button_DTV.Text = "..."
        Me.Button_DTV.UseVisualStyleBackColor = True
        Me.Button_DTV.Name = "Button_DTV"
        Me.Button_DTV.TabIndex = 46
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Location = New System.Drawing.Point(10, 58)
        Me.Label215.Text = "f    :"
        Me.Label215.Name = "Label215"
        Me.Label215.TabIndex = 47
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Location = New System.Drawing.Point(22, 64)
        Me.Label214.Text = "A"
        Me.Label214.Name = "Label214"
        Me.Label214.TabIndex = 48
        '
        'TextBox_fA
        '
        Me.TextBox_fA.Location = New System.Drawing.Point(120, 55)
        Me.TextBox_fA.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_fA.Name = "TextBox_fA"
        Me.TextBox_fA.TabIndex = 49
        '
        'Button_fa
        '
        Me.Button_fa.Location = New System.Drawing.Point(230, 54)
        Me.Button_fa.Size = New System.Drawing.Size(30, 25)
        Me.Button_fa.Text = "..."
        Me.Button_fa.UseVisualStyleBackColor = True
        Me.Button_fa.Name = "Button_fa"
        Me.Button_fa.TabIndex = 50
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Location = New System.Drawing.Point(10, 88)
        Me.Label213.Text = "f    :"
        Me.Label213.Name = "Label213"
        Me.Label213.TabIndex = 51
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Location = New System.Drawing.Point(22, 94)
        Me.Label212.Text = "1"
        Me.Label212.Name = "Label212"
        Me.Label212.TabIndex = 52
        '
        'TextBox_f1
        '
        Me.TextBox_f1.Location = New System.Drawing.Point(120, 85)
        Me.TextBox_f1.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_f1.Name = "TextBox_f1"
        Me.TextBox_f1.TabIndex = 53
        '
        'Button_f1
        '
        Me.Button_f1.Location = New System.Drawing.Point(230, 84)
        Me.Button_f1.Size = New System.Drawing.Size(30, 25)
        Me.Button_f1.Text = "..."
        Me.Button_f1.UseVisualStyleBackColor = True
        Me.Button_f1.Name = "Button_f1"
        Me.Button_f1.TabIndex = 54
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Location = New System.Drawing.Point(10, 118)
        Me.Label211.Text = "f    :"
        Me.Label211.Name = "Label211"
        Me.Label211.TabIndex = 55
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Location = New System.Drawing.Point(22, 124)
        Me.Label210.Text = "2"
        Me.Label210.Name = "Label210"
        Me.Label210.TabIndex = 56
        '
        'TextBox_f2
        '
        Me.TextBox_f2.Location = New System.Drawing.Point(120, 115)
        Me.TextBox_f2.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_f2.Name = "TextBox_f2"
        Me.TextBox_f2.TabIndex = 57
        '
        'Button_f2
        '
        Me.Button_f2.Location = New System.Drawing.Point(230, 114)
        Me.Button_f2.Size = New System.Drawing.Size(30, 25)
        Me.Button_f2.Text = "..."
        Me.Button_f2.UseVisualStyleBackColor = True
        Me.Button_f2.Name = "Button_f2"
        Me.Button_f2.TabIndex = 58
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Location = New System.Drawing.Point(10, 148)
        Me.Label209.Text = "f    :"
        Me.Label209.Name = "Label209"
        Me.Label209.TabIndex = 59
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Location = New System.Drawing.Point(22, 154)
        Me.Label208.Text = "3"
        Me.Label208.Name = "Label208"
        Me.Label208.TabIndex = 60
        '
        'TextBox_f3
        '
        Me.TextBox_f3.Location = New System.Drawing.Point(120, 145)
        Me.TextBox_f3.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_f3.Name = "TextBox_f3"
        Me.TextBox_f3.TabIndex = 61
        '
        'Button_f3
        '
        Me.Button_f3.Location = New System.Drawing.Point(230, 144)
        Me.Button_f3.Size = New System.Drawing.Size(30, 25)
        Me.Button_f3.Text = "..."
        Me.Button_f3.UseVisualStyleBackColor = True
        Me.Button_f3.Name = "Button_f3"
        Me.Button_f3.TabIndex = 62
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Location = New System.Drawing.Point(10, 178)
        Me.Label207.Text = "p    :"
        Me.Label207.Name = "Label207"
        Me.Label207.TabIndex = 63
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Location = New System.Drawing.Point(22, 184)
        Me.Label206.Text = "Z"
        Me.Label206.Name = "Label206"
        Me.Label206.TabIndex = 64
        '
        'TextBox_fz
        '
        Me.TextBox_fz.Location = New System.Drawing.Point(120, 175)
        Me.TextBox_fz.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_fz.Name = "TextBox_fz"
        Me.TextBox_fz.TabIndex = 65
        '
        'Button_fz
        '
        Me.Button_fz.Location = New System.Drawing.Point(230, 174)
        Me.Button_fz.Size = New System.Drawing.Size(30, 25)
        Me.Button_fz.Text = "..."
        Me.Button_fz.UseVisualStyleBackColor = True
        Me.Button_fz.Name = "Button_fz"
        Me.Button_fz.TabIndex = 66
        '
        'Button_DTV_variabel
        '
        Me.Button_DTV_variabel.Location = New System.Drawing.Point(270, 24)
        Me.Button_DTV_variabel.Size = New System.Drawing.Size(160, 25)
        Me.Button_DTV_variabel.Text = "DTV(SV) variabel"
        Me.Button_DTV_variabel.UseVisualStyleBackColor = True
        Me.Button_DTV_variabel.Name = "Button_DTV_variabel"
        Me.Button_DTV_variabel.TabIndex = 67
        '
        'Label_JdVerkF
        '
        Me.Label_JdVerkF.AutoSize = True
        Me.Label_JdVerkF.Location = New System.Drawing.Point(10, 215)
        Me.Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe :"
        Me.Label_JdVerkF.Name = "Label_JdVerkF"
        Me.Label_JdVerkF.TabIndex = 68
        '
        'TextBox_JdVerkF
        '
        Me.TextBox_JdVerkF.Location = New System.Drawing.Point(220, 212)
        Me.TextBox_JdVerkF.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_JdVerkF.Name = "TextBox_JdVerkF"
        Me.TextBox_JdVerkF.TabIndex = 69
        '
        'GroupBox_ND
        '
        Me.GroupBox_ND.Controls.Add(Me.Label317)
        Me.GroupBox_ND.Controls.Add(Me.TextBox_ND)
        Me.GroupBox_ND.Controls.Add(Me.Label_ND_Jahre)
        Me.GroupBox_ND.Controls.Add(Me.TextBox1)
        Me.GroupBox_ND.Location = New System.Drawing.Point(480, 10)
        Me.GroupBox_ND.Size = New System.Drawing.Size(330, 60)
        Me.GroupBox_ND.Text = "Nutzungsdauer"
        Me.GroupBox_ND.Name = "GroupBox_ND"
        Me.GroupBox_ND.TabIndex = 70
        '
        'Label317
        '
        Me.Label317.AutoSize = True
        Me.Label317.Location = New System.Drawing.Point(10, 28)
        Me.Label317.Text = "N :"
        Me.Label317.Name = "Label317"
        Me.Label317.TabIndex = 71
        '
        'TextBox_ND
        '
        Me.TextBox_ND.Location = New System.Drawing.Point(60, 25)
        Me.TextBox_ND.Size = New System.Drawing.Size(72, 23)
        Me.TextBox_ND.Text = "30"
        Me.TextBox_ND.Name = "TextBox_ND"
        Me.TextBox_ND.TabIndex = 72
        '
        'Label_ND_Jahre
        '
        Me.Label_ND_Jahre.AutoSize = True
        Me.Label_ND_Jahre.Location = New System.Drawing.Point(140, 28)
        Me.Label_ND_Jahre.Text = "[Jahre]"
        Me.Label_ND_Jahre.Name = "Label_ND_Jahre"
        Me.Label_ND_Jahre.TabIndex = 73
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(200, 25)
        Me.TextBox1.Size = New System.Drawing.Size(100, 23)
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.TabIndex = 74
        '
        'Panel_4_PrognosePara
        '
        Me.Panel_4_PrognosePara.Controls.Add(Me.GroupBox_Beansp)
        Me.Panel_4_PrognosePara.Controls.Add(Me.GroupBox_Paketgröße)
        Me.Panel_4_PrognosePara.Controls.Add(Me.GroupBox1)
        Me.Panel_4_PrognosePara.Controls.Add(Me.GroupBox_Jahreszeiten)
        Me.Panel_4_PrognosePara.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_4_PrognosePara.Name = "Panel_4_PrognosePara"
        Me.Panel_4_PrognosePara.TabIndex = 75
        '
        'GroupBox_Beansp
        '
        Me.GroupBox_Beansp.Controls.Add(Me.Label_Beansp)
        Me.GroupBox_Beansp.Controls.Add(Me.Combo_Beansp)
        Me.GroupBox_Beansp.Location = New System.Drawing.Point(10, 10)
        Me.GroupBox_Beansp.Size = New System.Drawing.Size(460, 60)
        Me.GroupBox_Beansp.Text = "maßgebende Beanspruchung"
        Me.GroupBox_Beansp.Name = "GroupBox_Beansp"
        Me.GroupBox_Beansp.TabIndex = 76
        '
        'Label_Beansp
        '
        Me.Label_Beansp.AutoSize = True
        Me.Label_Beansp.Location = New System.Drawing.Point(10, 28)
        Me.Label_Beansp.Text = "Auswahl:"
        Me.Label_Beansp.Name = "Label_Beansp"
        Me.Label_Beansp.TabIndex = 77
        '
        'Combo_Beansp
        '
        Me.Combo_Beansp.Items.AddRange(New Object() {"Dehnungen (x, y)", "Hauptspannungen (Mohr)"})
        Me.Combo_Beansp.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Beansp.FormattingEnabled = True
        Me.Combo_Beansp.Location = New System.Drawing.Point(220, 25)
        Me.Combo_Beansp.Size = New System.Drawing.Size(220, 24)
        Me.Combo_Beansp.Name = "Combo_Beansp"
        Me.Combo_Beansp.TabIndex = 78
        '
        'GroupBox_Paketgröße
        '
        Me.GroupBox_Paketgröße.Controls.Add(Me.Label_Paket)
        Me.GroupBox_Paketgröße.Controls.Add(Me.TextBox_maxPaket)
        Me.GroupBox_Paketgröße.Controls.Add(Me.Label1)
        Me.GroupBox_Paketgröße.Location = New System.Drawing.Point(480, 10)
        Me.GroupBox_Paketgröße.Size = New System.Drawing.Size(330, 60)
        Me.GroupBox_Paketgröße.Text = "Lastpakete"
        Me.GroupBox_Paketgröße.Name = "GroupBox_Paketgröße"
        Me.GroupBox_Paketgröße.TabIndex = 79
        '
        'Label_Paket
        '
        Me.Label_Paket.AutoSize = True
        Me.Label_Paket.Location = New System.Drawing.Point(10, 28)
        Me.Label_Paket.Text = "max. Paketgröße :"
        Me.Label_Paket.Name = "Label_Paket"
        Me.Label_Paket.TabIndex = 80
        '
        'TextBox_maxPaket
        '
        Me.TextBox_maxPaket.Location = New System.Drawing.Point(140, 25)
        Me.TextBox_maxPaket.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_maxPaket.Text = "10000"
        Me.TextBox_maxPaket.Name = "TextBox_maxPaket"
        Me.TextBox_maxPaket.TabIndex = 81
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(250, 28)
        Me.Label1.Text = "[Üb]"
        Me.Label1.Name = "Label1"
        Me.Label1.TabIndex = 82
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.TextBox_AnzBerD)
        Me.GroupBox1.Location = New System.Drawing.Point(820, 10)
        Me.GroupBox1.Size = New System.Drawing.Size(200, 60)
        Me.GroupBox1.Text = "Berechnungsdurchläufe"
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabIndex = 83
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(10, 28)
        Me.Label8.Text = "Anzahl :"
        Me.Label8.Name = "Label8"
        Me.Label8.TabIndex = 84
        '
        'TextBox_AnzBerD
        '
        Me.TextBox_AnzBerD.Location = New System.Drawing.Point(80, 25)
        Me.TextBox_AnzBerD.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_AnzBerD.Text = "1"
        Me.TextBox_AnzBerD.Name = "TextBox_AnzBerD"
        Me.TextBox_AnzBerD.TabIndex = 85
        '
        'GroupBox_Jahreszeiten
        '
        Me.GroupBox_Jahreszeiten.Controls.Add(Me.DataGrid_Jahreszeiten)
        Me.GroupBox_Jahreszeiten.Location = New System.Drawing.Point(10, 80)
        Me.GroupBox_Jahreszeiten.Size = New System.Drawing.Size(1010, 200)
        Me.GroupBox_Jahreszeiten.Text = "Zuordnung der Oberflächentemperaturen zu Jahreszeiten [%]"
        Me.GroupBox_Jahreszeiten.Name = "GroupBox_Jahreszeiten"
        Me.GroupBox_Jahreszeiten.TabIndex = 86
        '
        'DataGrid_Jahreszeiten
        '
        Me.DataGrid_Jahreszeiten.AllowUserToAddRows = False
        Me.DataGrid_Jahreszeiten.AllowUserToDeleteRows = False
        Me.DataGrid_Jahreszeiten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Jahreszeiten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column4, Me.Column5, Me.Column6, Me.Column7, Me.Column8, Me.Column9, Me.Column10, Me.Column11, Me.Column12, Me.Column13, Me.Column14, Me.Column15})
        Me.DataGrid_Jahreszeiten.RowHeadersVisible = False
        Me.DataGrid_Jahreszeiten.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGrid_Jahreszeiten.Name = "DataGrid_Jahreszeiten"
        Me.DataGrid_Jahreszeiten.TabIndex = 87
        '
        'Column1
        '
        Me.Column1.HeaderText = "TOF [°C]"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 90
        '
        'Column2
        '
        Me.Column2.HeaderText = ""
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 55
        '
        'Column4
        '
        Me.Column4.HeaderText = ""
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 55
        '
        'Column5
        '
        Me.Column5.HeaderText = ""
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 55
        '
        'Column6
        '
        Me.Column6.HeaderText = ""
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 55
        '
        'Column7
        '
        Me.Column7.HeaderText = ""
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 55
        '
        'Column8
        '
        Me.Column8.HeaderText = ""
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 55
        '
        'Column9
        '
        Me.Column9.HeaderText = ""
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 55
        '
        'Column10
        '
        Me.Column10.HeaderText = ""
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 55
        '
        'Column11
        '
        Me.Column11.HeaderText = ""
        Me.Column11.Name = "Column11"
        Me.Column11.Width = 55
        '
        'Column12
        '
        Me.Column12.HeaderText = ""
        Me.Column12.Name = "Column12"
        Me.Column12.Width = 55
        '
        'Column13
        '
        Me.Column13.HeaderText = ""
        Me.Column13.Name = "Column13"
        Me.Column13.Width = 55
        '
        'Column14
        '
        Me.Column14.HeaderText = ""
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 55
        '
        'Column15
        '
        Me.Column15.HeaderText = ""
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 55
        '
        'Panel_5_Ergebnis
        '
        Me.Panel_5_Ergebnis.Controls.Add(Me.Label_Erg_Einzeldarstellung)
        Me.Panel_5_Ergebnis.Controls.Add(Me.Label_Erg_Jahr)
        Me.Panel_5_Ergebnis.Controls.Add(Me.ComboBox_Erg_ND)
        Me.Panel_5_Ergebnis.Controls.Add(Me.Label_Erg_nachND)
        Me.Panel_5_Ergebnis.Controls.Add(Me.Label_Spurrinnentiefe)
        Me.Panel_5_Ergebnis.Controls.Add(Me.Label_Erg_ProgSpurrinne)
        Me.Panel_5_Ergebnis.Controls.Add(Me.TextBox_Erg_ProgSpurrinne)
        Me.Panel_5_Ergebnis.Controls.Add(Me.Label6)
        Me.Panel_5_Ergebnis.Controls.Add(Me.TabControl_Erg)
        Me.Panel_5_Ergebnis.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_5_Ergebnis.Name = "Panel_5_Ergebnis"
        Me.Panel_5_Ergebnis.TabIndex = 88
        '
        'Label_Erg_Einzeldarstellung
        '
        Me.Label_Erg_Einzeldarstellung.AutoSize = True
        Me.Label_Erg_Einzeldarstellung.Location = New System.Drawing.Point(10, 10)
        Me.Label_Erg_Einzeldarstellung.Text = "Ergebnisdarstellung"
        Me.Label_Erg_Einzeldarstellung.Name = "Label_Erg_Einzeldarstellung"
        Me.Label_Erg_Einzeldarstellung.TabIndex = 89
        '
        'Label_Erg_Jahr
        '
        Me.Label_Erg_Jahr.AutoSize = True
        Me.Label_Erg_Jahr.Location = New System.Drawing.Point(10, 40)
        Me.Label_Erg_Jahr.Text = "Jahr:"
        Me.Label_Erg_Jahr.Name = "Label_Erg_Jahr"
        Me.Label_Erg_Jahr.TabIndex = 90
        '
        'ComboBox_Erg_ND
        '
        Me.ComboBox_Erg_ND.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Erg_ND.FormattingEnabled = True
        Me.ComboBox_Erg_ND.Location = New System.Drawing.Point(60, 37)
        Me.ComboBox_Erg_ND.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_Erg_ND.Name = "ComboBox_Erg_ND"
        Me.ComboBox_Erg_ND.TabIndex = 91
        '
        'Label_Erg_nachND
        '
        Me.Label_Erg_nachND.AutoSize = True
        Me.Label_Erg_nachND.Location = New System.Drawing.Point(150, 40)
        Me.Label_Erg_nachND.Text = "nach Nutzungsjahren"
        Me.Label_Erg_nachND.Name = "Label_Erg_nachND"
        Me.Label_Erg_nachND.TabIndex = 92
        '
        'Label_Spurrinnentiefe
        '
        Me.Label_Spurrinnentiefe.AutoSize = True
        Me.Label_Spurrinnentiefe.Location = New System.Drawing.Point(330, 40)
        Me.Label_Spurrinnentiefe.Text = "Spurrinnentiefe"
        Me.Label_Spurrinnentiefe.Name = "Label_Spurrinnentiefe"
        Me.Label_Spurrinnentiefe.TabIndex = 93
        '
        'Label_Erg_ProgSpurrinne
        '
        Me.Label_Erg_ProgSpurrinne.AutoSize = True
        Me.Label_Erg_ProgSpurrinne.Location = New System.Drawing.Point(450, 40)
        Me.Label_Erg_ProgSpurrinne.Text = "prognostiziert :"
        Me.Label_Erg_ProgSpurrinne.Name = "Label_Erg_ProgSpurrinne"
        Me.Label_Erg_ProgSpurrinne.TabIndex = 94
        '
        'TextBox_Erg_ProgSpurrinne
        '
        Me.TextBox_Erg_ProgSpurrinne.Location = New System.Drawing.Point(560, 37)
        Me.TextBox_Erg_ProgSpurrinne.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_Erg_ProgSpurrinne.ReadOnly = True
        Me.TextBox_Erg_ProgSpurrinne.Name = "TextBox_Erg_ProgSpurrinne"
        Me.TextBox_Erg_ProgSpurrinne.TabIndex = 95
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(665, 40)
        Me.Label6.Text = "[mm]"
        Me.Label6.Name = "Label6"
        Me.Label6.TabIndex = 96
        '
        'TabControl_Erg
        '
        Me.TabControl_Erg.Controls.Add(Me.TabPage1)
        Me.TabControl_Erg.Controls.Add(Me.TabPage2)
        Me.TabControl_Erg.Controls.Add(Me.TabPage3)
        Me.TabControl_Erg.Controls.Add(Me.TabPage4)
        Me.TabControl_Erg.Controls.Add(Me.TabPage5)
        Me.TabControl_Erg.Location = New System.Drawing.Point(10, 70)
        Me.TabControl_Erg.Size = New System.Drawing.Size(1010, 420)
        Me.TabControl_Erg.Name = "TabControl_Erg"
        Me.TabControl_Erg.TabIndex = 97
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel_Erg1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Text = "kum. plast. Dehnung"
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.TabIndex = 98
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Erg1
        '
        Me.TableLayoutPanel_Erg1.Controls.Add(Me.Panel4, 0, 0)
        Me.TableLayoutPanel_Erg1.Controls.Add(Me.Chart1, 0, 1)
        Me.TableLayoutPanel_Erg1.ColumnCount = 1
        Me.TableLayoutPanel_Erg1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Erg1.RowCount = 2
        Me.TableLayoutPanel_Erg1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Erg1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel_Erg1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Erg1.Name = "TableLayoutPanel_Erg1"
        Me.TableLayoutPanel_Erg1.TabIndex = 99
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.Label_Erg1)
        Me.Panel4.Controls.Add(Me.ComboBox_Erg1)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Name = "Panel4"
        Me.Panel4.TabIndex = 100
        '
        'Label_Erg1
        '
        Me.Label_Erg1.AutoSize = True
        Me.Label_Erg1.Location = New System.Drawing.Point(5, 10)
        Me.Label_Erg1.Text = "Schicht-Nr.:"
        Me.Label_Erg1.Name = "Label_Erg1"
        Me.Label_Erg1.TabIndex = 101
        '
        'ComboBox_Erg1
        '
        Me.ComboBox_Erg1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Erg1.FormattingEnabled = True
        Me.ComboBox_Erg1.Location = New System.Drawing.Point(150, 7)
        Me.ComboBox_Erg1.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox_Erg1.Name = "ComboBox_Erg1"
        Me.ComboBox_Erg1.TabIndex = 102
        '
        'Chart1
        '
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.Title = "Abstand [mm]"
        ChartArea1.AxisY.MinorGrid.Enabled = True
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisY.Title = "kum. pl. Dehnung [‰]"
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend1)
        Me.Chart1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart1.Name = "Chart1"
        Me.Chart1.TabIndex = 103
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel_Erg2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Text = "plast. Verschiebung"
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.TabIndex = 104
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Erg2
        '
        Me.TableLayoutPanel_Erg2.Controls.Add(Me.Panel5, 0, 0)
        Me.TableLayoutPanel_Erg2.Controls.Add(Me.Chart2, 0, 1)
        Me.TableLayoutPanel_Erg2.ColumnCount = 1
        Me.TableLayoutPanel_Erg2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Erg2.RowCount = 2
        Me.TableLayoutPanel_Erg2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Erg2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel_Erg2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Erg2.Name = "TableLayoutPanel_Erg2"
        Me.TableLayoutPanel_Erg2.TabIndex = 105
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.Label2)
        Me.Panel5.Controls.Add(Me.ComboBox_Erg2)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Name = "Panel5"
        Me.Panel5.TabIndex = 106
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 10)
        Me.Label2.Text = "Schicht-Nr.:"
        Me.Label2.Name = "Label2"
        Me.Label2.TabIndex = 107
        '
        'ComboBox_Erg2
        '
        Me.ComboBox_Erg2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Erg2.FormattingEnabled = True
        Me.ComboBox_Erg2.Location = New System.Drawing.Point(150, 7)
        Me.ComboBox_Erg2.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox_Erg2.Name = "ComboBox_Erg2"
        Me.ComboBox_Erg2.TabIndex = 108
        '
        'Chart2
        '
        ChartArea2.AxisX.MinorGrid.Enabled = True
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisX.Title = "Abstand [mm]"
        ChartArea2.AxisY.MinorGrid.Enabled = True
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisY.Title = "Verschiebung [mm]"
        ChartArea2.Name = "ChartArea1"
        Me.Chart2.ChartAreas.Add(ChartArea2)
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Name = "Legend1"
        Me.Chart2.Legends.Add(Legend2)
        Me.Chart2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart2.Name = "Chart2"
        Me.Chart2.TabIndex = 109
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.TableLayoutPanel_Erg3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Text = "Diagramm 3"
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.TabIndex = 110
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel_Erg3
        '
        Me.TableLayoutPanel_Erg3.Controls.Add(Me.Panel6, 0, 0)
        Me.TableLayoutPanel_Erg3.Controls.Add(Me.Chart3, 0, 1)
        Me.TableLayoutPanel_Erg3.ColumnCount = 1
        Me.TableLayoutPanel_Erg3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_Erg3.RowCount = 2
        Me.TableLayoutPanel_Erg3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Erg3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel_Erg3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_Erg3.Name = "TableLayoutPanel_Erg3"
        Me.TableLayoutPanel_Erg3.TabIndex = 111
        '
        'Panel6
        '
        Me.Panel6.Controls.Add(Me.Label4)
        Me.Panel6.Controls.Add(Me.ComboBox2)
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel6.Name = "Panel6"
        Me.Panel6.TabIndex = 112
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(5, 10)
        Me.Label4.Text = "Auswahl:"
        Me.Label4.Name = "Label4"
        Me.Label4.TabIndex = 113
        '
        'ComboBox2
        '
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(150, 7)
        Me.ComboBox2.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.TabIndex = 114
        '
        'Chart3
        '
        ChartArea3.AxisX.MinorGrid.Enabled = True
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.Title = "Abstand [mm]"
        ChartArea3.AxisY.MinorGrid.Enabled = True
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisY.Title = ""
        ChartArea3.Name = "ChartArea1"
        Me.Chart3.ChartAreas.Add(ChartArea3)
        Legend3.DockedToChartArea = "ChartArea1"
        Legend3.Name = "Legend1"
        Me.Chart3.Legends.Add(Legend3)
        Me.Chart3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart3.Name = "Chart3"
        Me.Chart3.TabIndex = 115
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Text = "Diagramm 4"
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.TabIndex = 116
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Controls.Add(Me.Panel7, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Chart4, 0, 1)
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel5.RowCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.TabIndex = 117
        '
        'Panel7
        '
        Me.Panel7.Controls.Add(Me.Label5)
        Me.Panel7.Controls.Add(Me.ComboBox3)
        Me.Panel7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel7.Name = "Panel7"
        Me.Panel7.TabIndex = 118
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 10)
        Me.Label5.Text = "Auswahl:"
        Me.Label5.Name = "Label5"
        Me.Label5.TabIndex = 119
        '
        'ComboBox3
        '
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(150, 7)
        Me.ComboBox3.Size = New System.Drawing.Size(100, 24)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.TabIndex = 120
        '
        'Chart4
        '
        ChartArea4.AxisX.MinorGrid.Enabled = True
        ChartArea4.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisX.Title = "Abstand [mm]"
        ChartArea4.AxisY.MinorGrid.Enabled = True
        ChartArea4.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea4.AxisY.Title = ""
        ChartArea4.Name = "ChartArea1"
        Me.Chart4.ChartAreas.Add(ChartArea4)
        Legend4.DockedToChartArea = "ChartArea1"
        Legend4.Name = "Legend1"
        Me.Chart4.Legends.Add(Legend4)
        Me.Chart4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart4.Name = "Chart4"
        Me.Chart4.TabIndex = 121
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Chart_maxSpR)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Text = "max. Spurrinnentiefe"
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.TabIndex = 122
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Chart_maxSpR
        '
        ChartArea5.AxisX.MinorGrid.Enabled = True
        ChartArea5.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisX.Title = "Jahr"
        ChartArea5.AxisY.MinorGrid.Enabled = True
        ChartArea5.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisY.Title = "Spurrinnentiefe [mm]"
        ChartArea5.Name = "ChartArea1"
        Me.Chart_maxSpR.ChartAreas.Add(ChartArea5)
        Legend5.DockedToChartArea = "ChartArea1"
        Legend5.Name = "Legend1"
        Me.Chart_maxSpR.Legends.Add(Legend5)
        Me.Chart_maxSpR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Chart_maxSpR.Name = "Chart_maxSpR"
        Me.Chart_maxSpR.TabIndex = 123
        '
        'Panel_6_Visualisierung
        '
        Me.Panel_6_Visualisierung.Controls.Add(Me.PicBox_SPP)
        Me.Panel_6_Visualisierung.AutoScroll = True
        Me.Panel_6_Visualisierung.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_6_Visualisierung.Name = "Panel_6_Visualisierung"
        Me.Panel_6_Visualisierung.TabIndex = 124
        '
        'PicBox_SPP
        '
        Me.PicBox_SPP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox_SPP.Name = "PicBox_SPP"
        Me.PicBox_SPP.TabIndex = 125
        Me.PicBox_SPP.TabStop = False
        '
        'Panel_Leer
        '
        Me.Panel_Leer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Leer.Name = "Panel_Leer"
        Me.Panel_Leer.TabIndex = 126
        '
        'Panel_Status
        '
        Me.Panel_Status.Controls.Add(Me.Main_label_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_PicBox_BMod)
        Me.Panel_Status.Controls.Add(Me.Main_txt_BMod)
        Me.Panel_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Status.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Status.Name = "Panel_Status"
        Me.Panel_Status.TabIndex = 127
        '
        'Main_label_BMod
        '
        Me.Main_label_BMod.AutoSize = True
        Me.Main_label_BMod.Location = New System.Drawing.Point(3, 4)
        Me.Main_label_BMod.Text = "Benutzermodus:"
        Me.Main_label_BMod.Name = "Main_label_BMod"
        Me.Main_label_BMod.TabIndex = 128
        '
        'Main_PicBox_BMod
        '
        Me.Main_PicBox_BMod.Location = New System.Drawing.Point(110, 2)
        Me.Main_PicBox_BMod.Size = New System.Drawing.Size(20, 20)
        Me.Main_PicBox_BMod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Me.Main_PicBox_BMod.TabIndex = 129
        Me.Main_PicBox_BMod.TabStop = False
        '
        'Main_txt_BMod
        '
        Me.Main_txt_BMod.AutoSize = True
        Me.Main_txt_BMod.Location = New System.Drawing.Point(135, 4)
        Me.Main_txt_BMod.Text = "Standardanwender"
        Me.Main_txt_BMod.Name = "Main_txt_BMod"
        Me.Main_txt_BMod.TabIndex = 130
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
        Me.TableLayoutPanel_Status.TabIndex = 131
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicBox_Modul)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 132
        '
        'PicBox_Modul
        '
        Me.PicBox_Modul.Location = New System.Drawing.Point(95, 9)
        Me.PicBox_Modul.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_Modul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Modul.Name = "PicBox_Modul"
        Me.PicBox_Modul.TabIndex = 133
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
        Me.TableLayoutPanel2.TabIndex = 134
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.label_Proj)
        Me.Panel2.Controls.Add(Me.Main_txt_Proj_akt)
        Me.Panel2.Controls.Add(Me.Main_label_MDB)
        Me.Panel2.Controls.Add(Me.Main_txt_MDB)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 135
        '
        'label_Proj
        '
        Me.label_Proj.AutoSize = True
        Me.label_Proj.Location = New System.Drawing.Point(3, 3)
        Me.label_Proj.Text = "Projektdatei:"
        Me.label_Proj.Name = "label_Proj"
        Me.label_Proj.TabIndex = 136
        '
        'Main_txt_Proj_akt
        '
        Me.Main_txt_Proj_akt.Location = New System.Drawing.Point(3, 25)
        Me.Main_txt_Proj_akt.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_Proj_akt.ReadOnly = True
        Me.Main_txt_Proj_akt.Text = "-keine Datei geladen-"
        Me.Main_txt_Proj_akt.Name = "Main_txt_Proj_akt"
        Me.Main_txt_Proj_akt.TabIndex = 137
        '
        'Main_label_MDB
        '
        Me.Main_label_MDB.AutoSize = True
        Me.Main_label_MDB.Location = New System.Drawing.Point(3, 54)
        Me.Main_label_MDB.Text = "Materialdatenbank:"
        Me.Main_label_MDB.Name = "Main_label_MDB"
        Me.Main_label_MDB.TabIndex = 138
        '
        'Main_txt_MDB
        '
        Me.Main_txt_MDB.Location = New System.Drawing.Point(3, 76)
        Me.Main_txt_MDB.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_MDB.ReadOnly = True
        Me.Main_txt_MDB.Text = "-keine MDB geladen-"
        Me.Main_txt_MDB.Name = "Main_txt_MDB"
        Me.Main_txt_MDB.TabIndex = 139
        '
        'Panel_Statusbox
        '
        Me.Panel_Statusbox.Controls.Add(Me.Label109)
        Me.Panel_Statusbox.Controls.Add(Me.Statusbox)
        Me.Panel_Statusbox.Controls.Add(Me.Label3)
        Me.Panel_Statusbox.Controls.Add(Me.ProgressBar1)
        Me.Panel_Statusbox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Statusbox.Name = "Panel_Statusbox"
        Me.Panel_Statusbox.TabIndex = 140
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(3, 3)
        Me.Label109.Text = "Statusbox:"
        Me.Label109.Name = "Label109"
        Me.Label109.TabIndex = 141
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
        Me.Statusbox.TabIndex = 142
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 258)
        Me.Label3.Text = "Status:"
        Me.Label3.Name = "Label3"
        Me.Label3.TabIndex = 143
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 277)
        Me.ProgressBar1.Size = New System.Drawing.Size(220, 15)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.TabIndex = 144
        '
        'F_SPP_main_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1425, 700)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Prognose Spurrinnenbildung"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_SPP_main_"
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
        CType(Me.DataGrid_Jahreszeiten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_maxSpR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_SPP, System.ComponentModel.ISupportInitialize).EndInit()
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
        Me.Panel_6_Visualisierung.ResumeLayout(False)
        Me.Panel_6_Visualisierung.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.Panel7.ResumeLayout(False)
        Me.Panel7.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Panel6.ResumeLayout(False)
        Me.Panel6.PerformLayout()
        Me.TableLayoutPanel_Erg3.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.TableLayoutPanel_Erg2.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.TableLayoutPanel_Erg1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabControl_Erg.ResumeLayout(False)
        Me.Panel_5_Ergebnis.ResumeLayout(False)
        Me.Panel_5_Ergebnis.PerformLayout()
        Me.GroupBox_Jahreszeiten.ResumeLayout(False)
        Me.GroupBox_Jahreszeiten.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox_Paketgröße.ResumeLayout(False)
        Me.GroupBox_Paketgröße.PerformLayout()
        Me.GroupBox_Beansp.ResumeLayout(False)
        Me.GroupBox_Beansp.PerformLayout()
        Me.Panel_4_PrognosePara.ResumeLayout(False)
        Me.Panel_4_PrognosePara.PerformLayout()
        Me.GroupBox_ND.ResumeLayout(False)
        Me.GroupBox_ND.PerformLayout()
        Me.GroupBox_VBel.ResumeLayout(False)
        Me.GroupBox_VBel.PerformLayout()
        Me.GroupBox_TOF.ResumeLayout(False)
        Me.GroupBox_TOF.PerformLayout()
        Me.GroupBox_ALK.ResumeLayout(False)
        Me.GroupBox_ALK.PerformLayout()
        Me.Panel_3_KuV.ResumeLayout(False)
        Me.Panel_3_KuV.PerformLayout()
        Me.Panel_2_SubSModell.ResumeLayout(False)
        Me.Panel_2_SubSModell.PerformLayout()
        Me.GroupBox_Vorschau.ResumeLayout(False)
        Me.GroupBox_Vorschau.PerformLayout()
        Me.GroupBox_KAufbau.ResumeLayout(False)
        Me.GroupBox_KAufbau.PerformLayout()
        Me.Panel_1_KAufbau.ResumeLayout(False)
        Me.Panel_1_KAufbau.PerformLayout()
        Me.Panel_SPP_Main.ResumeLayout(False)
        Me.Panel_SPP_Main.PerformLayout()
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
    Friend WithEvents Button6 As Button
    Friend WithEvents Button5 As Button
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel_SPP_Main As Panel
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
    Friend WithEvents Panel_Leer As Panel
    Friend WithEvents Panel_6_Visualisierung As Panel
    Friend WithEvents PicBox_SPP As PictureBox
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
    Friend WithEvents Panel_Menue As Panel
    Friend WithEvents PicBox_Help As PictureBox
    Friend WithEvents PicBox_open As PictureBox
    Friend WithEvents PicBox_Print As PictureBox
    Friend WithEvents PicBox_Calc As PictureBox
    Friend WithEvents PicBox_Save As PictureBox
    Friend WithEvents PicBox_New As PictureBox
    Friend WithEvents PicBox_Back As PictureBox
    Friend WithEvents Panel_3_KuV As Panel
    Friend WithEvents GroupBox_ND As GroupBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label_ND_Jahre As Label
    Friend WithEvents TextBox_ND As TextBox
    Friend WithEvents Label317 As Label
    Friend WithEvents GroupBox_VBel As GroupBox
    Friend WithEvents Label_JdVerkF As Label
    Friend WithEvents TextBox_JdVerkF As TextBox
    Friend WithEvents Button_DTV_variabel As Button
    Friend WithEvents Button_DTV As Button
    Friend WithEvents Button_fz As Button
    Friend WithEvents Button_f3 As Button
    Friend WithEvents Button_f2 As Button
    Friend WithEvents Button_f1 As Button
    Friend WithEvents Button_fa As Button
    Friend WithEvents Label206 As Label
    Friend WithEvents TextBox_fz As TextBox
    Friend WithEvents Label207 As Label
    Friend WithEvents Label208 As Label
    Friend WithEvents TextBox_f3 As TextBox
    Friend WithEvents Label209 As Label
    Friend WithEvents Label210 As Label
    Friend WithEvents TextBox_f2 As TextBox
    Friend WithEvents Label211 As Label
    Friend WithEvents Label212 As Label
    Friend WithEvents TextBox_f1 As TextBox
    Friend WithEvents Label213 As Label
    Friend WithEvents Label214 As Label
    Friend WithEvents TextBox_fA As TextBox
    Friend WithEvents Label215 As Label
    Friend WithEvents Label216 As Label
    Friend WithEvents TextBox_DTVSV As TextBox
    Friend WithEvents Label217 As Label
    Friend WithEvents GroupBox_TOF As GroupBox
    Friend WithEvents Label_Auswahl_TOF As Label
    Friend WithEvents Label_TOF As Label
    Friend WithEvents Combo_ncT_RDO As ComboBox
    Friend WithEvents Combo_H_TOF As ComboBox
    Friend WithEvents GroupBox_ALK As GroupBox
    Friend WithEvents Label_ALK As Label
    Friend WithEvents Combo_H_ALK As ComboBox
    Friend WithEvents Panel_5_Ergebnis As Panel
    Friend WithEvents Chart1 As DataVisualization.Charting.Chart
    Friend WithEvents Chart4 As DataVisualization.Charting.Chart
    Friend WithEvents Chart3 As DataVisualization.Charting.Chart
    Friend WithEvents Chart2 As DataVisualization.Charting.Chart
    Friend WithEvents Label_Erg_Einzeldarstellung As Label
    Friend WithEvents VisualisierungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DarzustellendeGrößeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KumPlastischeVertikaleDehnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents KumPlastischeHorizontaleDehnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AlsBitmapSpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button4 As Button
    Friend WithEvents Panel_4_PrognosePara As Panel
    Friend WithEvents GroupBox_Beansp As GroupBox
    Friend WithEvents Label_Beansp As Label
    Friend WithEvents Combo_Beansp As ComboBox
    Friend WithEvents GroupBox_Jahreszeiten As GroupBox
    Friend WithEvents DataGrid_Jahreszeiten As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column4 As DataGridViewTextBoxColumn
    Friend WithEvents Column5 As DataGridViewTextBoxColumn
    Friend WithEvents Column6 As DataGridViewTextBoxColumn
    Friend WithEvents Column7 As DataGridViewTextBoxColumn
    Friend WithEvents Column8 As DataGridViewTextBoxColumn
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column10 As DataGridViewTextBoxColumn
    Friend WithEvents Column11 As DataGridViewTextBoxColumn
    Friend WithEvents Column12 As DataGridViewTextBoxColumn
    Friend WithEvents Column13 As DataGridViewTextBoxColumn
    Friend WithEvents Column14 As DataGridViewTextBoxColumn
    Friend WithEvents Column15 As DataGridViewTextBoxColumn
    Friend WithEvents GroupBox_Paketgröße As GroupBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_maxPaket As TextBox
    Friend WithEvents Label_Paket As Label
    Friend WithEvents TabControl_Erg As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TableLayoutPanel_Erg1 As TableLayoutPanel
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Label_Erg1 As Label
    Friend WithEvents ComboBox_Erg1 As ComboBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanel_Erg2 As TableLayoutPanel
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents ComboBox_Erg2 As ComboBox
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents TableLayoutPanel_Erg3 As TableLayoutPanel
    Friend WithEvents Panel6 As Panel
    Friend WithEvents Label4 As Label
    Friend WithEvents ComboBox2 As ComboBox
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents Panel7 As Panel
    Friend WithEvents Label5 As Label
    Friend WithEvents ComboBox3 As ComboBox
    Friend WithEvents Label_Spurrinnentiefe As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_Erg_ProgSpurrinne As TextBox
    Friend WithEvents Label_Erg_ProgSpurrinne As Label
    Friend WithEvents Label_Erg_Jahr As Label
    Friend WithEvents ComboBox_Erg_ND As ComboBox
    Friend WithEvents Label_Erg_nachND As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Chart_maxSpR As DataVisualization.Charting.Chart
    Friend WithEvents ElastischeVertikaleDehnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HorizontaleElastischeDehnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PerspektiveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents TextBox_AnzBerD As TextBox
    Friend WithEvents Label8 As Label
    Private tt As ToolTip
End Class
