Partial Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea7 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend7 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series7 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend8 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series8 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Tools_ASP_))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label_MatBez = New System.Windows.Forms.Label()
        Me.MDB_Combo_Mat_Bez = New System.Windows.Forms.ComboBox()
        Me.MDB_ASP_DataGrid_kryo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDB_ASP_DataGrid_Erm = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDB_ASP_DataGrid_Steif = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_KaeltePara = New System.Windows.Forms.Label()
        Me.Label_ErmPara = New System.Windows.Forms.Label()
        Me.Label_SteifPara = New System.Windows.Forms.Label()
        Me.Label_AMischgutArt = New System.Windows.Forms.Label()
        Me.MDB_Combo_Mat_MGA = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MDB_Button_akt = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_x = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_E = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_f = New System.Windows.Forms.TextBox()
        Me.Label_FSteif = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_T = New System.Windows.Forms.TextBox()
        Me.Label_TSteif = New System.Windows.Forms.Label()
        Me.Label_EWSteif = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.MDB_txt_F_ASP = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label_ETF = New System.Windows.Forms.Label()
        Me.MDB_Chart2_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.MDB_Chart1_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_Hauptkurve = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.MDB_Button_akt_Erm = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_Erm_NMakro = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_Erm_elAnfD = New System.Windows.Forms.TextBox()
        Me.Label_elAnfD = New System.Windows.Forms.Label()
        Me.Label_EWErm = New System.Windows.Forms.Label()
        Me.MDB_Chart3_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_ErmF = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_kryo_f = New System.Windows.Forms.TextBox()
        Me.Label_fKaelte = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label_kryoDehn = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_kryo_eps = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.MDB_Button_akt_kryo = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_kryo_E = New System.Windows.Forms.TextBox()
        Me.Label_kryoSp = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_kryo_sigma = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.MDB_ASP_txt_kryo_T = New System.Windows.Forms.TextBox()
        Me.Label_TKaelte = New System.Windows.Forms.Label()
        Me.Label_EWKaelte = New System.Windows.Forms.Label()
        Me.Label_KaelteV = New System.Windows.Forms.Label()
        Me.MDB_Chart4_ASP = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.MDB_ASP_DataGrid_StSt_Steif = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_Stuetzstellen_ET = New System.Windows.Forms.Label()
        Me.MDB_ASP_DataGrid_StSt_kryo = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_Stuetzstellen_kryo = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.MDB_ASP_DataGrid_kryo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_ASP_DataGrid_Erm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_ASP_DataGrid_Steif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.MDB_Chart2_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_Chart1_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.MDB_Chart3_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.MDB_Chart4_ASP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_ASP_DataGrid_StSt_Steif, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_ASP_DataGrid_StSt_kryo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 300.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1185, 640)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label_MatBez)
        Me.Panel1.Controls.Add(Me.MDB_Combo_Mat_Bez)
        Me.Panel1.Controls.Add(Me.MDB_ASP_DataGrid_kryo)
        Me.Panel1.Controls.Add(Me.MDB_ASP_DataGrid_Erm)
        Me.Panel1.Controls.Add(Me.MDB_ASP_DataGrid_Steif)
        Me.Panel1.Controls.Add(Me.Label_KaeltePara)
        Me.Panel1.Controls.Add(Me.Label_ErmPara)
        Me.Panel1.Controls.Add(Me.Label_SteifPara)
        Me.Panel1.Controls.Add(Me.Label_AMischgutArt)
        Me.Panel1.Controls.Add(Me.MDB_Combo_Mat_MGA)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(300, 640)
        Me.Panel1.TabIndex = 0
        '
        'Label_MatBez
        '
        Me.Label_MatBez.AutoSize = True
        Me.Label_MatBez.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MatBez.Location = New System.Drawing.Point(12, 74)
        Me.Label_MatBez.Name = "Label_MatBez"
        Me.Label_MatBez.Size = New System.Drawing.Size(110, 16)
        Me.Label_MatBez.TabIndex = 74
        Me.Label_MatBez.Text = "Materialauswahl :"
        '
        'MDB_Combo_Mat_Bez
        '
        Me.MDB_Combo_Mat_Bez.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MDB_Combo_Mat_Bez.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Combo_Mat_Bez.Location = New System.Drawing.Point(14, 93)
        Me.MDB_Combo_Mat_Bez.Name = "MDB_Combo_Mat_Bez"
        Me.MDB_Combo_Mat_Bez.Size = New System.Drawing.Size(242, 24)
        Me.MDB_Combo_Mat_Bez.TabIndex = 73
        '
        'MDB_ASP_DataGrid_kryo
        '
        Me.MDB_ASP_DataGrid_kryo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_kryo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_ASP_DataGrid_kryo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_kryo.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_kryo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn27, Me.DataGridViewTextBoxColumn28, Me.DataGridViewTextBoxColumn29})
        Me.MDB_ASP_DataGrid_kryo.Location = New System.Drawing.Point(14, 432)
        Me.MDB_ASP_DataGrid_kryo.AllowUserToAddRows = False
        Me.MDB_ASP_DataGrid_kryo.Name = "MDB_ASP_DataGrid_kryo"
        Me.MDB_ASP_DataGrid_kryo.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_kryo.Size = New System.Drawing.Size(262, 170)
        Me.MDB_ASP_DataGrid_kryo.TabIndex = 71
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.Frozen = True
        Me.DataGridViewTextBoxColumn27.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn27.Width = 70
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.Frozen = True
        Me.DataGridViewTextBoxColumn28.HeaderText = "Column7"
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.Width = 120
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.Frozen = True
        Me.DataGridViewTextBoxColumn29.HeaderText = "Column8"
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.Width = 60
        '
        'MDB_ASP_DataGrid_Erm
        '
        Me.MDB_ASP_DataGrid_Erm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_Erm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_ASP_DataGrid_Erm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_Erm.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_Erm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17})
        Me.MDB_ASP_DataGrid_Erm.Location = New System.Drawing.Point(12, 337)
        Me.MDB_ASP_DataGrid_Erm.AllowUserToAddRows = False
        Me.MDB_ASP_DataGrid_Erm.Name = "MDB_ASP_DataGrid_Erm"
        Me.MDB_ASP_DataGrid_Erm.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_Erm.Size = New System.Drawing.Size(262, 72)
        Me.MDB_ASP_DataGrid_Erm.TabIndex = 70
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.Frozen = True
        Me.DataGridViewTextBoxColumn15.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewTextBoxColumn15.Width = 70
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.Frozen = True
        Me.DataGridViewTextBoxColumn16.HeaderText = "Column7"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.Width = 120
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.Frozen = True
        Me.DataGridViewTextBoxColumn17.HeaderText = "Column8"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.Width = 60
        '
        'MDB_ASP_DataGrid_Steif
        '
        Me.MDB_ASP_DataGrid_Steif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_Steif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_ASP_DataGrid_Steif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_Steif.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_Steif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8})
        Me.MDB_ASP_DataGrid_Steif.Location = New System.Drawing.Point(12, 147)
        Me.MDB_ASP_DataGrid_Steif.AllowUserToAddRows = False
        Me.MDB_ASP_DataGrid_Steif.Name = "MDB_ASP_DataGrid_Steif"
        Me.MDB_ASP_DataGrid_Steif.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_Steif.Size = New System.Drawing.Size(262, 168)
        Me.MDB_ASP_DataGrid_Steif.TabIndex = 69
        '
        'Column6
        '
        Me.Column6.Frozen = True
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column6.Width = 70
        '
        'Column7
        '
        Me.Column7.Frozen = True
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 120
        '
        'Column8
        '
        Me.Column8.Frozen = True
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 60
        '
        'Label_KaeltePara
        '
        Me.Label_KaeltePara.AutoSize = True
        Me.Label_KaeltePara.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_KaeltePara.Location = New System.Drawing.Point(11, 413)
        Me.Label_KaeltePara.Name = "Label_KaeltePara"
        Me.Label_KaeltePara.Size = New System.Drawing.Size(177, 16)
        Me.Label_KaeltePara.TabIndex = 68
        Me.Label_KaeltePara.Text = "Parameter Kälteverhalten"
        '
        'Label_ErmPara
        '
        Me.Label_ErmPara.AutoSize = True
        Me.Label_ErmPara.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ErmPara.Location = New System.Drawing.Point(8, 318)
        Me.Label_ErmPara.Name = "Label_ErmPara"
        Me.Label_ErmPara.Size = New System.Drawing.Size(205, 16)
        Me.Label_ErmPara.TabIndex = 67
        Me.Label_ErmPara.Text = "Parameter Ermüdungsfunktion"
        '
        'Label_SteifPara
        '
        Me.Label_SteifPara.AutoSize = True
        Me.Label_SteifPara.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SteifPara.Location = New System.Drawing.Point(9, 128)
        Me.Label_SteifPara.Name = "Label_SteifPara"
        Me.Label_SteifPara.Size = New System.Drawing.Size(164, 16)
        Me.Label_SteifPara.TabIndex = 66
        Me.Label_SteifPara.Text = "Parameter Masterkurve"
        '
        'Label_AMischgutArt
        '
        Me.Label_AMischgutArt.AutoSize = True
        Me.Label_AMischgutArt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AMischgutArt.Location = New System.Drawing.Point(11, 26)
        Me.Label_AMischgutArt.Name = "Label_AMischgutArt"
        Me.Label_AMischgutArt.Size = New System.Drawing.Size(126, 16)
        Me.Label_AMischgutArt.TabIndex = 65
        Me.Label_AMischgutArt.Text = "Asphaltmischgutart :"
        '
        'MDB_Combo_Mat_MGA
        '
        Me.MDB_Combo_Mat_MGA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MDB_Combo_Mat_MGA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Combo_Mat_MGA.Items.AddRange(New Object() {"Asphaltdeckschicht", "Asphaltbinderschicht", "Asphalttragschicht"})
        Me.MDB_Combo_Mat_MGA.Location = New System.Drawing.Point(14, 45)
        Me.MDB_Combo_Mat_MGA.Name = "MDB_Combo_Mat_MGA"
        Me.MDB_Combo_Mat_MGA.Size = New System.Drawing.Size(242, 24)
        Me.MDB_Combo_Mat_MGA.TabIndex = 64
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TabControl1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(300, 0)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(885, 640)
        Me.Panel2.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(885, 640)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.MDB_ASP_DataGrid_StSt_Steif)
        Me.TabPage1.Controls.Add(Me.Label_Stuetzstellen_ET)
        Me.TabPage1.Controls.Add(Me.MDB_Button_akt)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.MDB_ASP_txt_x)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.MDB_ASP_txt_E)
        Me.TabPage1.Controls.Add(Me.Label10)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.MDB_ASP_txt_f)
        Me.TabPage1.Controls.Add(Me.Label_FSteif)
        Me.TabPage1.Controls.Add(Me.MDB_ASP_txt_T)
        Me.TabPage1.Controls.Add(Me.Label_TSteif)
        Me.TabPage1.Controls.Add(Me.Label_EWSteif)
        Me.TabPage1.Controls.Add(Me.Label20)
        Me.TabPage1.Controls.Add(Me.MDB_txt_F_ASP)
        Me.TabPage1.Controls.Add(Me.Label19)
        Me.TabPage1.Controls.Add(Me.Label_ETF)
        Me.TabPage1.Controls.Add(Me.MDB_Chart2_ASP)
        Me.TabPage1.Controls.Add(Me.MDB_Chart1_ASP)
        Me.TabPage1.Controls.Add(Me.Label_Hauptkurve)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(877, 611)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Steifigkeit"
        '
        'MDB_Button_akt
        '
        Me.MDB_Button_akt.Location = New System.Drawing.Point(9, 565)
        Me.MDB_Button_akt.Name = "MDB_Button_akt"
        Me.MDB_Button_akt.Size = New System.Drawing.Size(145, 23)
        Me.MDB_Button_akt.TabIndex = 81
        Me.MDB_Button_akt.Text = "Aktualisieren"
        Me.MDB_Button_akt.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(467, 529)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 16)
        Me.Label6.TabIndex = 80
        Me.Label6.Text = "[-]"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(467, 500)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 16)
        Me.Label8.TabIndex = 79
        Me.Label8.Text = "[N/mm²]"
        '
        'MDB_ASP_txt_x
        '
        Me.MDB_ASP_txt_x.Location = New System.Drawing.Point(362, 526)
        Me.MDB_ASP_txt_x.Name = "MDB_ASP_txt_x"
        Me.MDB_ASP_txt_x.ReadOnly = True
        Me.MDB_ASP_txt_x.Size = New System.Drawing.Size(99, 23)
        Me.MDB_ASP_txt_x.TabIndex = 78
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(295, 529)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(61, 16)
        Me.Label9.TabIndex = 77
        Me.Label9.Text = "x* (T,f) :"
        '
        'MDB_ASP_txt_E
        '
        Me.MDB_ASP_txt_E.Location = New System.Drawing.Point(362, 497)
        Me.MDB_ASP_txt_E.Name = "MDB_ASP_txt_E"
        Me.MDB_ASP_txt_E.ReadOnly = True
        Me.MDB_ASP_txt_E.Size = New System.Drawing.Size(99, 23)
        Me.MDB_ASP_txt_E.TabIndex = 76
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(242, 500)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(114, 16)
        Me.Label10.TabIndex = 75
        Me.Label10.Text = "abs. E-Modul |E| :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(160, 529)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "[Hz]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(160, 500)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.TabIndex = 73
        Me.Label4.Text = "[°C]"
        '
        'MDB_ASP_txt_f
        '
        Me.MDB_ASP_txt_f.Location = New System.Drawing.Point(97, 526)
        Me.MDB_ASP_txt_f.Name = "MDB_ASP_txt_f"
        Me.MDB_ASP_txt_f.Size = New System.Drawing.Size(57, 23)
        Me.MDB_ASP_txt_f.TabIndex = 72
        '
        'Label_FSteif
        '
        Me.Label_FSteif.AutoSize = True
        Me.Label_FSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_FSteif.Location = New System.Drawing.Point(6, 529)
        Me.Label_FSteif.Name = "Label_FSteif"
        Me.Label_FSteif.Size = New System.Drawing.Size(70, 16)
        Me.Label_FSteif.TabIndex = 71
        Me.Label_FSteif.Text = "Frequenz :"
        '
        'MDB_ASP_txt_T
        '
        Me.MDB_ASP_txt_T.Location = New System.Drawing.Point(97, 497)
        Me.MDB_ASP_txt_T.Name = "MDB_ASP_txt_T"
        Me.MDB_ASP_txt_T.Size = New System.Drawing.Size(57, 23)
        Me.MDB_ASP_txt_T.TabIndex = 70
        '
        'Label_TSteif
        '
        Me.Label_TSteif.AutoSize = True
        Me.Label_TSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TSteif.Location = New System.Drawing.Point(6, 500)
        Me.Label_TSteif.Name = "Label_TSteif"
        Me.Label_TSteif.Size = New System.Drawing.Size(85, 16)
        Me.Label_TSteif.TabIndex = 69
        Me.Label_TSteif.Text = "Temperatur :"
        '
        'Label_EWSteif
        '
        Me.Label_EWSteif.AutoSize = True
        Me.Label_EWSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EWSteif.Location = New System.Drawing.Point(6, 471)
        Me.Label_EWSteif.Name = "Label_EWSteif"
        Me.Label_EWSteif.Size = New System.Drawing.Size(148, 16)
        Me.Label_EWSteif.TabIndex = 68
        Me.Label_EWSteif.Text = "Einzelwertdarstellung"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(840, 17)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(22, 16)
        Me.Label20.TabIndex = 36
        Me.Label20.Text = "Hz"
        '
        'MDB_txt_F_ASP
        '
        Me.MDB_txt_F_ASP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_txt_F_ASP.Location = New System.Drawing.Point(797, 14)
        Me.MDB_txt_F_ASP.Name = "MDB_txt_F_ASP"
        Me.MDB_txt_F_ASP.ReadOnly = True
        Me.MDB_txt_F_ASP.Size = New System.Drawing.Size(40, 23)
        Me.MDB_txt_F_ASP.TabIndex = 35
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(770, 17)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(21, 16)
        Me.Label19.TabIndex = 34
        Me.Label19.Text = "f="
        '
        'Label_ETF
        '
        Me.Label_ETF.AutoSize = True
        Me.Label_ETF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ETF.Location = New System.Drawing.Point(439, 20)
        Me.Label_ETF.Name = "Label_ETF"
        Me.Label_ETF.Size = New System.Drawing.Size(231, 16)
        Me.Label_ETF.TabIndex = 33
        Me.Label_ETF.Text = "Steifigkeitsmodul-Temperatur-Funktion"
        '
        'MDB_Chart2_ASP
        '
        ChartArea5.AxisX.IsLabelAutoFit = False
        ChartArea5.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisX.Title = "T [°C]"
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.IsLabelAutoFit = False
        ChartArea5.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea5.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea5.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.Name = "ChartArea1"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 100.0!
        ChartArea5.Position.Width = 100.0!
        Me.MDB_Chart2_ASP.ChartAreas.Add(ChartArea5)
        Me.MDB_Chart2_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend5.DockedToChartArea = "ChartArea1"
        Legend5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend5.IsTextAutoFit = False
        Legend5.Name = "Legend1"
        Legend5.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart2_ASP.Legends.Add(Legend5)
        Me.MDB_Chart2_ASP.Location = New System.Drawing.Point(442, 39)
        Me.MDB_Chart2_ASP.Name = "MDB_Chart2_ASP"
        Me.MDB_Chart2_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series5.BorderWidth = 2
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Color = System.Drawing.Color.Blue
        Series5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series5.Legend = "Legend1"
        Series5.Name = "E-T-Funktion"
        Me.MDB_Chart2_ASP.Series.Add(Series5)
        Me.MDB_Chart2_ASP.Size = New System.Drawing.Size(420, 300)
        Me.MDB_Chart2_ASP.TabIndex = 32
        Me.MDB_Chart2_ASP.Text = "Chart2_ADS"
        '
        'MDB_Chart1_ASP
        '
        ChartArea6.AxisX.IsLabelAutoFit = False
        ChartArea6.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea6.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea6.AxisX.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisX.Title = "x* (T,f) [-]"
        ChartArea6.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.IsLabelAutoFit = False
        ChartArea6.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea6.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea6.AxisY.LabelStyle.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea6.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.Name = "ChartArea1"
        ChartArea6.Position.Auto = False
        ChartArea6.Position.Height = 100.0!
        ChartArea6.Position.Width = 100.0!
        Me.MDB_Chart1_ASP.ChartAreas.Add(ChartArea6)
        Me.MDB_Chart1_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend6.DockedToChartArea = "ChartArea1"
        Legend6.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend6.IsTextAutoFit = False
        Legend6.Name = "Legend1"
        Legend6.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart1_ASP.Legends.Add(Legend6)
        Me.MDB_Chart1_ASP.Location = New System.Drawing.Point(9, 39)
        Me.MDB_Chart1_ASP.Name = "MDB_Chart1_ASP"
        Me.MDB_Chart1_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series6.BorderWidth = 2
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Blue
        Series6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series6.Legend = "Legend1"
        Series6.Name = "E-Modul"
        Me.MDB_Chart1_ASP.Series.Add(Series6)
        Me.MDB_Chart1_ASP.Size = New System.Drawing.Size(420, 300)
        Me.MDB_Chart1_ASP.TabIndex = 31
        Me.MDB_Chart1_ASP.Text = "Chart1_ADS"
        '
        'Label_Hauptkurve
        '
        Me.Label_Hauptkurve.AutoSize = True
        Me.Label_Hauptkurve.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Hauptkurve.Location = New System.Drawing.Point(6, 20)
        Me.Label_Hauptkurve.Name = "Label_Hauptkurve"
        Me.Label_Hauptkurve.Size = New System.Drawing.Size(72, 16)
        Me.Label_Hauptkurve.TabIndex = 30
        Me.Label_Hauptkurve.Text = "Hauptkurve"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.MDB_Button_akt_Erm)
        Me.TabPage2.Controls.Add(Me.Label14)
        Me.TabPage2.Controls.Add(Me.MDB_ASP_txt_Erm_NMakro)
        Me.TabPage2.Controls.Add(Me.Label17)
        Me.TabPage2.Controls.Add(Me.Label23)
        Me.TabPage2.Controls.Add(Me.MDB_ASP_txt_Erm_elAnfD)
        Me.TabPage2.Controls.Add(Me.Label_elAnfD)
        Me.TabPage2.Controls.Add(Me.Label_EWErm)
        Me.TabPage2.Controls.Add(Me.MDB_Chart3_ASP)
        Me.TabPage2.Controls.Add(Me.Label_ErmF)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(877, 611)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Ermüdung"
        '
        'MDB_Button_akt_Erm
        '
        Me.MDB_Button_akt_Erm.Location = New System.Drawing.Point(65, 464)
        Me.MDB_Button_akt_Erm.Name = "MDB_Button_akt_Erm"
        Me.MDB_Button_akt_Erm.Size = New System.Drawing.Size(157, 23)
        Me.MDB_Button_akt_Erm.TabIndex = 95
        Me.MDB_Button_akt_Erm.Text = "Aktualisieren"
        Me.MDB_Button_akt_Erm.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(495, 417)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(36, 16)
        Me.Label14.TabIndex = 93
        Me.Label14.Text = "[LW]"
        '
        'MDB_ASP_txt_Erm_NMakro
        '
        Me.MDB_ASP_txt_Erm_NMakro.Location = New System.Drawing.Point(390, 414)
        Me.MDB_ASP_txt_Erm_NMakro.Name = "MDB_ASP_txt_Erm_NMakro"
        Me.MDB_ASP_txt_Erm_NMakro.ReadOnly = True
        Me.MDB_ASP_txt_Erm_NMakro.Size = New System.Drawing.Size(99, 23)
        Me.MDB_ASP_txt_Erm_NMakro.TabIndex = 90
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(317, 417)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 16)
        Me.Label17.TabIndex = 89
        Me.Label17.Text = "N_Makro :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(228, 417)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(64, 16)
        Me.Label23.TabIndex = 87
        Me.Label23.Text = "[promille]"
        '
        'MDB_ASP_txt_Erm_elAnfD
        '
        Me.MDB_ASP_txt_Erm_elAnfD.Location = New System.Drawing.Point(125, 414)
        Me.MDB_ASP_txt_Erm_elAnfD.Name = "MDB_ASP_txt_Erm_elAnfD"
        Me.MDB_ASP_txt_Erm_elAnfD.Size = New System.Drawing.Size(97, 23)
        Me.MDB_ASP_txt_Erm_elAnfD.TabIndex = 84
        '
        'Label_elAnfD
        '
        Me.Label_elAnfD.AutoSize = True
        Me.Label_elAnfD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_elAnfD.Location = New System.Drawing.Point(6, 417)
        Me.Label_elAnfD.Name = "Label_elAnfD"
        Me.Label_elAnfD.Size = New System.Drawing.Size(113, 16)
        Me.Label_elAnfD.TabIndex = 83
        Me.Label_elAnfD.Text = "elast. Anf.-Dehn. :"
        '
        'Label_EWErm
        '
        Me.Label_EWErm.AutoSize = True
        Me.Label_EWErm.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EWErm.Location = New System.Drawing.Point(6, 388)
        Me.Label_EWErm.Name = "Label_EWErm"
        Me.Label_EWErm.Size = New System.Drawing.Size(148, 16)
        Me.Label_EWErm.TabIndex = 82
        Me.Label_EWErm.Text = "Einzelwertdarstellung"
        '
        'MDB_Chart3_ASP
        '
        ChartArea7.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea7.AxisX.Title = "elastische Anfangsdehnung"
        ChartArea7.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea7.AxisY.LabelStyle.Format = "#,###,0"
        ChartArea7.AxisY.Title = "Lastwechselzahl N_Makro"
        ChartArea7.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea7.Name = "ChartArea1"
        ChartArea7.Position.Auto = False
        ChartArea7.Position.Height = 100.0!
        ChartArea7.Position.Width = 100.0!
        Me.MDB_Chart3_ASP.ChartAreas.Add(ChartArea7)
        Me.MDB_Chart3_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend7.DockedToChartArea = "ChartArea1"
        Legend7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend7.IsTextAutoFit = False
        Legend7.Name = "Legend1"
        Legend7.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart3_ASP.Legends.Add(Legend7)
        Me.MDB_Chart3_ASP.Location = New System.Drawing.Point(9, 39)
        Me.MDB_Chart3_ASP.Name = "MDB_Chart3_ASP"
        Me.MDB_Chart3_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series7.BorderWidth = 2
        Series7.ChartArea = "ChartArea1"
        Series7.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series7.Color = System.Drawing.Color.Blue
        Series7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series7.Legend = "Legend1"
        Series7.Name = "Ermüdungsfunktion"
        Me.MDB_Chart3_ASP.Series.Add(Series7)
        Me.MDB_Chart3_ASP.Size = New System.Drawing.Size(420, 300)
        Me.MDB_Chart3_ASP.TabIndex = 41
        Me.MDB_Chart3_ASP.Text = "Chart3_ADS"
        '
        'Label_ErmF
        '
        Me.Label_ErmF.AutoSize = True
        Me.Label_ErmF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ErmF.Location = New System.Drawing.Point(6, 20)
        Me.Label_ErmF.Name = "Label_ErmF"
        Me.Label_ErmF.Size = New System.Drawing.Size(117, 16)
        Me.Label_ErmF.TabIndex = 40
        Me.Label_ErmF.Text = "Ermüdungsfunktion"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.MDB_ASP_DataGrid_StSt_kryo)
        Me.TabPage3.Controls.Add(Me.Label_Stuetzstellen_kryo)
        Me.TabPage3.Controls.Add(Me.Label33)
        Me.TabPage3.Controls.Add(Me.MDB_ASP_txt_kryo_f)
        Me.TabPage3.Controls.Add(Me.Label_fKaelte)
        Me.TabPage3.Controls.Add(Me.Label30)
        Me.TabPage3.Controls.Add(Me.Label_kryoDehn)
        Me.TabPage3.Controls.Add(Me.MDB_ASP_txt_kryo_eps)
        Me.TabPage3.Controls.Add(Me.Label12)
        Me.TabPage3.Controls.Add(Me.MDB_Button_akt_kryo)
        Me.TabPage3.Controls.Add(Me.Label15)
        Me.TabPage3.Controls.Add(Me.MDB_ASP_txt_kryo_E)
        Me.TabPage3.Controls.Add(Me.Label_kryoSp)
        Me.TabPage3.Controls.Add(Me.MDB_ASP_txt_kryo_sigma)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.Label29)
        Me.TabPage3.Controls.Add(Me.MDB_ASP_txt_kryo_T)
        Me.TabPage3.Controls.Add(Me.Label_TKaelte)
        Me.TabPage3.Controls.Add(Me.Label_EWKaelte)
        Me.TabPage3.Controls.Add(Me.Label_KaelteV)
        Me.TabPage3.Controls.Add(Me.MDB_Chart4_ASP)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(877, 611)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Kälteverhalten"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(160, 526)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(32, 16)
        Me.Label33.TabIndex = 102
        Me.Label33.Text = "[Hz]"
        '
        'MDB_ASP_txt_kryo_f
        '
        Me.MDB_ASP_txt_kryo_f.Location = New System.Drawing.Point(97, 523)
        Me.MDB_ASP_txt_kryo_f.Name = "MDB_ASP_txt_kryo_f"
        Me.MDB_ASP_txt_kryo_f.Size = New System.Drawing.Size(57, 23)
        Me.MDB_ASP_txt_kryo_f.TabIndex = 101
        Me.MDB_ASP_txt_kryo_f.Text = "10"
        '
        'Label_fKaelte
        '
        Me.Label_fKaelte.AutoSize = True
        Me.Label_fKaelte.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_fKaelte.Location = New System.Drawing.Point(6, 526)
        Me.Label_fKaelte.Name = "Label_fKaelte"
        Me.Label_fKaelte.Size = New System.Drawing.Size(70, 16)
        Me.Label_fKaelte.TabIndex = 100
        Me.Label_fKaelte.Text = "Frequenz :"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.Location = New System.Drawing.Point(467, 555)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(64, 16)
        Me.Label30.TabIndex = 99
        Me.Label30.Text = "[promille]"
        '
        'Label_kryoDehn
        '
        Me.Label_kryoDehn.AutoSize = True
        Me.Label_kryoDehn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_kryoDehn.Location = New System.Drawing.Point(250, 555)
        Me.Label_kryoDehn.Name = "Label_kryoDehn"
        Me.Label_kryoDehn.Size = New System.Drawing.Size(106, 16)
        Me.Label_kryoDehn.TabIndex = 98
        Me.Label_kryoDehn.Text = "kryog. Dehnung :"
        '
        'MDB_ASP_txt_kryo_eps
        '
        Me.MDB_ASP_txt_kryo_eps.Location = New System.Drawing.Point(362, 552)
        Me.MDB_ASP_txt_kryo_eps.Name = "MDB_ASP_txt_kryo_eps"
        Me.MDB_ASP_txt_kryo_eps.ReadOnly = True
        Me.MDB_ASP_txt_kryo_eps.Size = New System.Drawing.Size(99, 23)
        Me.MDB_ASP_txt_kryo_eps.TabIndex = 97
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(467, 497)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(59, 16)
        Me.Label12.TabIndex = 96
        Me.Label12.Text = "[N/mm²]"
        '
        'MDB_Button_akt_kryo
        '
        Me.MDB_Button_akt_kryo.Location = New System.Drawing.Point(9, 568)
        Me.MDB_Button_akt_kryo.Name = "MDB_Button_akt_kryo"
        Me.MDB_Button_akt_kryo.Size = New System.Drawing.Size(145, 23)
        Me.MDB_Button_akt_kryo.TabIndex = 95
        Me.MDB_Button_akt_kryo.Text = "Aktualisieren"
        Me.MDB_Button_akt_kryo.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(467, 526)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(59, 16)
        Me.Label15.TabIndex = 93
        Me.Label15.Text = "[N/mm²]"
        '
        'MDB_ASP_txt_kryo_E
        '
        Me.MDB_ASP_txt_kryo_E.Location = New System.Drawing.Point(362, 523)
        Me.MDB_ASP_txt_kryo_E.Name = "MDB_ASP_txt_kryo_E"
        Me.MDB_ASP_txt_kryo_E.ReadOnly = True
        Me.MDB_ASP_txt_kryo_E.Size = New System.Drawing.Size(99, 23)
        Me.MDB_ASP_txt_kryo_E.TabIndex = 92
        '
        'Label_kryoSp
        '
        Me.Label_kryoSp.AutoSize = True
        Me.Label_kryoSp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_kryoSp.Location = New System.Drawing.Point(243, 497)
        Me.Label_kryoSp.Name = "Label_kryoSp"
        Me.Label_kryoSp.Size = New System.Drawing.Size(113, 16)
        Me.Label_kryoSp.TabIndex = 91
        Me.Label_kryoSp.Text = "kryog. Spannung :"
        '
        'MDB_ASP_txt_kryo_sigma
        '
        Me.MDB_ASP_txt_kryo_sigma.Location = New System.Drawing.Point(362, 494)
        Me.MDB_ASP_txt_kryo_sigma.Name = "MDB_ASP_txt_kryo_sigma"
        Me.MDB_ASP_txt_kryo_sigma.ReadOnly = True
        Me.MDB_ASP_txt_kryo_sigma.Size = New System.Drawing.Size(99, 23)
        Me.MDB_ASP_txt_kryo_sigma.TabIndex = 90
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(242, 526)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(114, 16)
        Me.Label24.TabIndex = 89
        Me.Label24.Text = "abs. E-Modul |E| :"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.Location = New System.Drawing.Point(160, 497)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(32, 16)
        Me.Label29.TabIndex = 87
        Me.Label29.Text = "[°C]"
        '
        'MDB_ASP_txt_kryo_T
        '
        Me.MDB_ASP_txt_kryo_T.Location = New System.Drawing.Point(97, 494)
        Me.MDB_ASP_txt_kryo_T.Name = "MDB_ASP_txt_kryo_T"
        Me.MDB_ASP_txt_kryo_T.Size = New System.Drawing.Size(57, 23)
        Me.MDB_ASP_txt_kryo_T.TabIndex = 84
        '
        'Label_TKaelte
        '
        Me.Label_TKaelte.AutoSize = True
        Me.Label_TKaelte.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TKaelte.Location = New System.Drawing.Point(6, 497)
        Me.Label_TKaelte.Name = "Label_TKaelte"
        Me.Label_TKaelte.Size = New System.Drawing.Size(85, 16)
        Me.Label_TKaelte.TabIndex = 83
        Me.Label_TKaelte.Text = "Temperatur :"
        '
        'Label_EWKaelte
        '
        Me.Label_EWKaelte.AutoSize = True
        Me.Label_EWKaelte.Font = New System.Drawing.Font("Tahoma", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_EWKaelte.Location = New System.Drawing.Point(6, 468)
        Me.Label_EWKaelte.Name = "Label_EWKaelte"
        Me.Label_EWKaelte.Size = New System.Drawing.Size(148, 16)
        Me.Label_EWKaelte.TabIndex = 82
        Me.Label_EWKaelte.Text = "Einzelwertdarstellung"
        '
        'Label_KaelteV
        '
        Me.Label_KaelteV.AutoSize = True
        Me.Label_KaelteV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_KaelteV.Location = New System.Drawing.Point(6, 20)
        Me.Label_KaelteV.Name = "Label_KaelteV"
        Me.Label_KaelteV.Size = New System.Drawing.Size(89, 16)
        Me.Label_KaelteV.TabIndex = 43
        Me.Label_KaelteV.Text = "Kälteverhalten"
        '
        'MDB_Chart4_ASP
        '
        ChartArea8.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea8.AxisX.Title = "Temperatur [°C]"
        ChartArea8.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea8.AxisY.Title = "kryogene Spannung [N/mm²]"
        ChartArea8.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.Name = "ChartArea1"
        ChartArea8.Position.Auto = False
        ChartArea8.Position.Height = 100.0!
        ChartArea8.Position.Width = 100.0!
        Me.MDB_Chart4_ASP.ChartAreas.Add(ChartArea8)
        Me.MDB_Chart4_ASP.Cursor = System.Windows.Forms.Cursors.Hand
        Legend8.DockedToChartArea = "ChartArea1"
        Legend8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend8.IsTextAutoFit = False
        Legend8.Name = "Legend1"
        Legend8.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_Chart4_ASP.Legends.Add(Legend8)
        Me.MDB_Chart4_ASP.Location = New System.Drawing.Point(9, 39)
        Me.MDB_Chart4_ASP.Name = "MDB_Chart4_ASP"
        Me.MDB_Chart4_ASP.Padding = New System.Windows.Forms.Padding(3)
        Series8.BorderWidth = 2
        Series8.ChartArea = "ChartArea1"
        Series8.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series8.Color = System.Drawing.Color.Blue
        Series8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series8.Legend = "Legend1"
        Series8.Name = "T-kryog.Sp.-Funktion"
        Me.MDB_Chart4_ASP.Series.Add(Series8)
        Me.MDB_Chart4_ASP.Size = New System.Drawing.Size(420, 300)
        Me.MDB_Chart4_ASP.TabIndex = 42
        Me.MDB_Chart4_ASP.Text = "Chart1"
        '
        'MDB_ASP_DataGrid_StSt_Steif
        '
        Me.MDB_ASP_DataGrid_StSt_Steif.AllowUserToAddRows = False
        Me.MDB_ASP_DataGrid_StSt_Steif.AllowUserToDeleteRows = False
        Me.MDB_ASP_DataGrid_StSt_Steif.AllowUserToResizeColumns = False
        Me.MDB_ASP_DataGrid_StSt_Steif.AllowUserToResizeRows = False
        Me.MDB_ASP_DataGrid_StSt_Steif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_StSt_Steif.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_ASP_DataGrid_StSt_Steif.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.MDB_ASP_DataGrid_StSt_Steif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_StSt_Steif.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_StSt_Steif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.Column9})
        Me.MDB_ASP_DataGrid_StSt_Steif.Location = New System.Drawing.Point(9, 380)
        Me.MDB_ASP_DataGrid_StSt_Steif.Name = "MDB_ASP_DataGrid_StSt_Steif"
        Me.MDB_ASP_DataGrid_StSt_Steif.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_StSt_Steif.Size = New System.Drawing.Size(802, 71)
        Me.MDB_ASP_DataGrid_StSt_Steif.TabIndex = 83
        '
        'Column1
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.Column1.DefaultCellStyle = DataGridViewCellStyle9
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 80
        '
        'Column2
        '
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column2.DefaultCellStyle = DataGridViewCellStyle1
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 80
        '
        'Column3
        '
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column3.DefaultCellStyle = DataGridViewCellStyle2
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 80
        '
        'Column4
        '
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column4.DefaultCellStyle = DataGridViewCellStyle3
        Me.Column4.HeaderText = "Column4"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 80
        '
        'Column5
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column5.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column5.HeaderText = "Column5"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 80
        '
        'DataGridViewTextBoxColumn1
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn1.DefaultCellStyle = DataGridViewCellStyle10
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 80
        '
        'DataGridViewTextBoxColumn2
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn2.DefaultCellStyle = DataGridViewCellStyle11
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column7"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 80
        '
        'DataGridViewTextBoxColumn3
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGridViewTextBoxColumn3.HeaderText = "Column8"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 80
        '
        'Column9
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column9.DefaultCellStyle = DataGridViewCellStyle13
        Me.Column9.HeaderText = "Column9"
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 80
        '
        'Label_Stuetzstellen_ET
        '
        Me.Label_Stuetzstellen_ET.AutoSize = True
        Me.Label_Stuetzstellen_ET.Location = New System.Drawing.Point(6, 352)
        Me.Label_Stuetzstellen_ET.Name = "Label_Stuetzstellen_ET"
        Me.Label_Stuetzstellen_ET.Size = New System.Drawing.Size(176, 16)
        Me.Label_Stuetzstellen_ET.TabIndex = 82
        Me.Label_Stuetzstellen_ET.Text = "Stützstellen für E-T-Funktion:"
        '
        'MDB_ASP_DataGrid_StSt_kryo
        '
        Me.MDB_ASP_DataGrid_StSt_kryo.AllowUserToAddRows = False
        Me.MDB_ASP_DataGrid_StSt_kryo.AllowUserToDeleteRows = False
        Me.MDB_ASP_DataGrid_StSt_kryo.AllowUserToResizeColumns = False
        Me.MDB_ASP_DataGrid_StSt_kryo.AllowUserToResizeRows = False
        Me.MDB_ASP_DataGrid_StSt_kryo.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_ASP_DataGrid_StSt_kryo.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_ASP_DataGrid_StSt_kryo.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle6
        Me.MDB_ASP_DataGrid_StSt_kryo.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_ASP_DataGrid_StSt_kryo.ColumnHeadersVisible = False
        Me.MDB_ASP_DataGrid_StSt_kryo.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn12})
        Me.MDB_ASP_DataGrid_StSt_kryo.Location = New System.Drawing.Point(9, 381)
        Me.MDB_ASP_DataGrid_StSt_kryo.Name = "MDB_ASP_DataGrid_StSt_kryo"
        Me.MDB_ASP_DataGrid_StSt_kryo.RowHeadersVisible = False
        Me.MDB_ASP_DataGrid_StSt_kryo.Size = New System.Drawing.Size(802, 71)
        Me.MDB_ASP_DataGrid_StSt_kryo.TabIndex = 104
        '
        'DataGridViewTextBoxColumn4
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle7
        Me.DataGridViewTextBoxColumn4.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 80
        '
        'DataGridViewTextBoxColumn5
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn5.DefaultCellStyle = DataGridViewCellStyle8
        Me.DataGridViewTextBoxColumn5.HeaderText = "Column2"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.Width = 80
        '
        'DataGridViewTextBoxColumn6
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn6.DefaultCellStyle = DataGridViewCellStyle14
        Me.DataGridViewTextBoxColumn6.HeaderText = "Column3"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 80
        '
        'DataGridViewTextBoxColumn7
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle15
        Me.DataGridViewTextBoxColumn7.HeaderText = "Column4"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 80
        '
        'DataGridViewTextBoxColumn8
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewTextBoxColumn8.HeaderText = "Column5"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.Width = 80
        '
        'DataGridViewTextBoxColumn9
        '
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle17
        Me.DataGridViewTextBoxColumn9.HeaderText = "Column6"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 80
        '
        'DataGridViewTextBoxColumn10
        '
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle18
        Me.DataGridViewTextBoxColumn10.HeaderText = "Column7"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 80
        '
        'DataGridViewTextBoxColumn11
        '
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle19
        Me.DataGridViewTextBoxColumn11.HeaderText = "Column8"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.Width = 80
        '
        'DataGridViewTextBoxColumn12
        '
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle20
        Me.DataGridViewTextBoxColumn12.HeaderText = "Column9"
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'Label_Stuetzstellen_kryo
        '
        Me.Label_Stuetzstellen_kryo.AutoSize = True
        Me.Label_Stuetzstellen_kryo.Location = New System.Drawing.Point(6, 353)
        Me.Label_Stuetzstellen_kryo.Name = "Label_Stuetzstellen_kryo"
        Me.Label_Stuetzstellen_kryo.Size = New System.Drawing.Size(211, 16)
        Me.Label_Stuetzstellen_kryo.TabIndex = 103
        Me.Label_Stuetzstellen_kryo.Text = "Stützstellen für kryogene Spannung"
        '
        'F_MDB_Tools_ASP_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1185, 640)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_Tools_ASP_"
        Me.Text = "F_MDB_Tools_ASP_"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.MDB_ASP_DataGrid_kryo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_ASP_DataGrid_Erm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_ASP_DataGrid_Steif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.MDB_Chart2_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_Chart1_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.MDB_Chart3_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.MDB_Chart4_ASP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_ASP_DataGrid_StSt_Steif, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_ASP_DataGrid_StSt_kryo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
