Partial Class F_MDB_Main_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Main_))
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
        Me.Main_label_MDB = New System.Windows.Forms.Label()
        Me.Main_txt_MDB = New System.Windows.Forms.TextBox()
        Me.Main_label_MDBTyp = New System.Windows.Forms.Label()
        Me.Main_txt_MDBTyp = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Status = New System.Windows.Forms.Panel()
        Me.Main_txt_BMod = New System.Windows.Forms.Label()
        Me.Main_PicBox_BMod = New System.Windows.Forms.PictureBox()
        Me.Main_label_BMod = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsFürAsphaltToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaterialvergleichToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Panel_MDB_Main = New System.Windows.Forms.Panel()
        Me.Panel_1 = New System.Windows.Forms.Panel()
        Me.Label_Uebersicht = New System.Windows.Forms.Label()
        Me.MDB_DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column4 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Panel_2 = New System.Windows.Forms.Panel()
        Me.Label_MatAusw = New System.Windows.Forms.Label()
        Me.MDB_combo_MatA = New System.Windows.Forms.ComboBox()
        Me.Label_Kennung = New System.Windows.Forms.Label()
        Me.MDB_text_Kennung = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MDB_Button_DateiSteif = New System.Windows.Forms.Button()
        Me.MDB_MWD_txt_Steif = New System.Windows.Forms.TextBox()
        Me.MDB_MWD_label_Steif = New System.Windows.Forms.Label()
        Me.Label_SteifD = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Steif = New System.Windows.Forms.DataGridView()
        Me.Bezeichnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.MDB_Button_DateiErm = New System.Windows.Forms.Button()
        Me.MDB_MWD_txt_Erm = New System.Windows.Forms.TextBox()
        Me.MDB_MWD_label_Erm = New System.Windows.Forms.Label()
        Me.Label_ErmD = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Erm = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.MDB_txt_Kaelte = New System.Windows.Forms.TextBox()
        Me.MDB_check_Kaelte = New System.Windows.Forms.CheckBox()
        Me.Label_KaelteD = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Kaelte = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label_KostenP = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Kosten = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Label_Prob = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_ProbErm = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MDB_DataGrid_ProbSteif = New System.Windows.Forms.DataGridView()
        Me.Column6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_ProbErm = New System.Windows.Forms.Label()
        Me.Label_ProbSteif = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.MDB_Button_DateiImKK = New System.Windows.Forms.Button()
        Me.MDB_MWD_txt_ImKK = New System.Windows.Forms.TextBox()
        Me.MDB_MWD_label_ImKK = New System.Windows.Forms.Label()
        Me.Label_ImKK_Modell = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_ImKK = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_3 = New System.Windows.Forms.Panel()
        Me.Label_RREV2 = New System.Windows.Forms.Label()
        Me.Label_RREV2AnzS = New System.Windows.Forms.Label()
        Me.MDB_Num_SModul = New System.Windows.Forms.NumericUpDown()
        Me.MDB_Button_Ber_SModul = New System.Windows.Forms.Button()
        Me.MDB_DataGrid_SModul = New System.Windows.Forms.DataGridView()
        Me.Column9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column26 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Column10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Schichtenverbund = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel_Menue = New System.Windows.Forms.Panel()
        Me.PicBox_Back = New System.Windows.Forms.PictureBox()
        Me.PicBox_MDBNew = New System.Windows.Forms.PictureBox()
        Me.PicBox_MDBopen = New System.Windows.Forms.PictureBox()
        Me.PicBox_MDBSave = New System.Windows.Forms.PictureBox()
        Me.PicBox_MatSort = New System.Windows.Forms.PictureBox()
        Me.PicBox_MatImport = New System.Windows.Forms.PictureBox()
        Me.PicBox_MatNew = New System.Windows.Forms.PictureBox()
        Me.PicBox_MatEdit = New System.Windows.Forms.PictureBox()
        Me.PicBox_MatCopy = New System.Windows.Forms.PictureBox()
        Me.PicBox_MatDelete = New System.Windows.Forms.PictureBox()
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
        Me.Panel_MDB_Main.SuspendLayout()
        Me.Panel_1.SuspendLayout()
        CType(Me.MDB_DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.MDB_DataGrid_Steif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.MDB_DataGrid_Erm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.MDB_DataGrid_Kaelte, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.MDB_DataGrid_Kosten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.MDB_DataGrid_ProbErm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_DataGrid_ProbSteif, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        CType(Me.MDB_DataGrid_ImKK, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_3.SuspendLayout()
        CType(Me.MDB_Num_SModul, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MDB_DataGrid_SModul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Menue.SuspendLayout()
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MDBNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MDBopen, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MDBSave, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MatSort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MatImport, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MatNew, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MatEdit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MatCopy, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MatDelete, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1264, 682)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'TableLayoutPanel_Status
        '
        Me.TableLayoutPanel_Status.ColumnCount = 1
        Me.TableLayoutPanel_Status.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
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
        Me.Panel1.Size = New System.Drawing.Size(224, 94)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.TabIndex = 1
        '
        'PicBox_Modul
        '
        Me.PicBox_Modul.Location = New System.Drawing.Point(95, 9)
        Me.PicBox_Modul.Name = "PicBox_Modul"
        Me.PicBox_Modul.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_Modul.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Modul.TabIndex = 2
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
        Me.Panel_Statusbox.Size = New System.Drawing.Size(224, 294)
        Me.Panel_Statusbox.Name = "Panel_Statusbox"
        Me.Panel_Statusbox.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(3, 258)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Status:"
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(3, 277)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(220, 15)
        Me.ProgressBar1.TabIndex = 5
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label109.Location = New System.Drawing.Point(3, 3)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(69, 16)
        Me.Label109.TabIndex = 6
        Me.Label109.Text = "Statusbox:"
        '
        'Statusbox
        '
        Me.Statusbox.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Statusbox.Location = New System.Drawing.Point(1, 22)
        Me.Statusbox.Name = "Statusbox"
        Me.Statusbox.ReadOnly = True
        Me.Statusbox.Size = New System.Drawing.Size(220, 23)
        Me.Statusbox.TabIndex = 7
        Me.Statusbox.BackColor = System.Drawing.Color.WhiteSmoke
        Me.Statusbox.Multiline = True
        Me.Statusbox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.Statusbox.Size = New System.Drawing.Size(220, 230)
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.Main_txt_MDBTyp)
        Me.Panel2.Controls.Add(Me.Main_label_MDBTyp)
        Me.Panel2.Controls.Add(Me.Main_txt_MDB)
        Me.Panel2.Controls.Add(Me.Main_label_MDB)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Size = New System.Drawing.Size(224, 144)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.TabIndex = 8
        '
        'Main_label_MDB
        '
        Me.Main_label_MDB.AutoSize = True
        Me.Main_label_MDB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_MDB.Location = New System.Drawing.Point(3, 3)
        Me.Main_label_MDB.Name = "Main_label_MDB"
        Me.Main_label_MDB.Size = New System.Drawing.Size(118, 16)
        Me.Main_label_MDB.TabIndex = 9
        Me.Main_label_MDB.Text = "Materialdatenbank:"
        '
        'Main_txt_MDB
        '
        Me.Main_txt_MDB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_MDB.Location = New System.Drawing.Point(3, 25)
        Me.Main_txt_MDB.Name = "Main_txt_MDB"
        Me.Main_txt_MDB.ReadOnly = True
        Me.Main_txt_MDB.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_MDB.TabIndex = 10
        Me.Main_txt_MDB.Text = "-keine MDB geladen-"
        '
        'Main_label_MDBTyp
        '
        Me.Main_label_MDBTyp.AutoSize = True
        Me.Main_label_MDBTyp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_MDBTyp.Location = New System.Drawing.Point(3, 55)
        Me.Main_label_MDBTyp.Name = "Main_label_MDBTyp"
        Me.Main_label_MDBTyp.Size = New System.Drawing.Size(137, 16)
        Me.Main_label_MDBTyp.TabIndex = 11
        Me.Main_label_MDBTyp.Text = "Materialdatenbanktyp:"
        '
        'Main_txt_MDBTyp
        '
        Me.Main_txt_MDBTyp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_MDBTyp.Location = New System.Drawing.Point(3, 77)
        Me.Main_txt_MDBTyp.Name = "Main_txt_MDBTyp"
        Me.Main_txt_MDBTyp.ReadOnly = True
        Me.Main_txt_MDBTyp.Size = New System.Drawing.Size(220, 23)
        Me.Main_txt_MDBTyp.TabIndex = 12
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
        Me.Panel_Status.Size = New System.Drawing.Size(1034, 25)
        Me.Panel_Status.Name = "Panel_Status"
        Me.Panel_Status.TabIndex = 13
        '
        'Main_txt_BMod
        '
        Me.Main_txt_BMod.AutoSize = True
        Me.Main_txt_BMod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_BMod.Location = New System.Drawing.Point(115, 6)
        Me.Main_txt_BMod.Name = "Main_txt_BMod"
        Me.Main_txt_BMod.Size = New System.Drawing.Size(56, 13)
        Me.Main_txt_BMod.TabIndex = 14
        Me.Main_txt_BMod.Text = "Anwender"
        '
        'Main_PicBox_BMod
        '
        Me.Main_PicBox_BMod.Location = New System.Drawing.Point(96, 4)
        Me.Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Me.Main_PicBox_BMod.Size = New System.Drawing.Size(16, 16)
        Me.Main_PicBox_BMod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Main_PicBox_BMod.TabIndex = 15
        Me.Main_PicBox_BMod.TabStop = False
        '
        'Main_label_BMod
        '
        Me.Main_label_BMod.AutoSize = True
        Me.Main_label_BMod.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_BMod.Location = New System.Drawing.Point(8, 6)
        Me.Main_label_BMod.Name = "Main_label_BMod"
        Me.Main_label_BMod.Size = New System.Drawing.Size(85, 13)
        Me.Main_label_BMod.TabIndex = 16
        Me.Main_label_BMod.Text = "Benutzermodus:"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.ToolsToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1034, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.NeuToolStripMenuItem.Text = "MDB Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.ÖffnenToolStripMenuItem.Text = "MDB Öffnen"
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SpeichernToolStripMenuItem.Text = "MDB Speichern"
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.Size = New System.Drawing.Size(190, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "MDB Speichern unter"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolsFürAsphaltToolStripMenuItem, Me.MaterialvergleichToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'ToolsFürAsphaltToolStripMenuItem
        '
        Me.ToolsFürAsphaltToolStripMenuItem.Name = "ToolsFürAsphaltToolStripMenuItem"
        Me.ToolsFürAsphaltToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ToolsFürAsphaltToolStripMenuItem.Text = "Tools für Asphalt"
        '
        'MaterialvergleichToolStripMenuItem
        '
        Me.MaterialvergleichToolStripMenuItem.Name = "MaterialvergleichToolStripMenuItem"
        Me.MaterialvergleichToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.MaterialvergleichToolStripMenuItem.Text = "Materialvergleich"
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_MDB_Main, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 65)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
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
        Me.Panel3.Size = New System.Drawing.Size(194, 586)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.TabIndex = 17
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(9, 94)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(182, 31)
        Me.Button3.TabIndex = 18
        Me.Button3.Text = "Schichtmodul"
        Me.Button3.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(9, 57)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(182, 31)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "MDB bearbeiten"
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.UseVisualStyleBackColor = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(9, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(182, 31)
        Me.Button1.TabIndex = 20
        Me.Button1.Text = "Materialübersicht"
        Me.Button1.BackColor = System.Drawing.Color.LightGreen
        Me.Button1.UseVisualStyleBackColor = False
        '
        'Panel_MDB_Main
        '
        Me.Panel_MDB_Main.Controls.Add(Me.Panel_3)
        Me.Panel_MDB_Main.Controls.Add(Me.Panel_2)
        Me.Panel_MDB_Main.Controls.Add(Me.Panel_1)
        Me.Panel_MDB_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_MDB_Main.Location = New System.Drawing.Point(200, 0)
        Me.Panel_MDB_Main.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_MDB_Main.Size = New System.Drawing.Size(834, 592)
        Me.Panel_MDB_Main.Name = "Panel_MDB_Main"
        Me.Panel_MDB_Main.TabIndex = 21
        '
        'Panel_1
        '
        Me.Panel_1.Controls.Add(Me.MDB_DataGrid)
        Me.Panel_1.Controls.Add(Me.Label_Uebersicht)
        Me.Panel_1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_1.Location = New System.Drawing.Point(0, 0)
        Me.Panel_1.Size = New System.Drawing.Size(834, 592)
        Me.Panel_1.Name = "Panel_1"
        Me.Panel_1.TabIndex = 22
        '
        'Label_Uebersicht
        '
        Me.Label_Uebersicht.AutoSize = True
        Me.Label_Uebersicht.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Uebersicht.Location = New System.Drawing.Point(9, 9)
        Me.Label_Uebersicht.Name = "Label_Uebersicht"
        Me.Label_Uebersicht.Size = New System.Drawing.Size(112, 16)
        Me.Label_Uebersicht.TabIndex = 23
        Me.Label_Uebersicht.Text = "Materialübersicht"
        '
        'MDB_DataGrid
        '
        Me.MDB_DataGrid.AllowUserToAddRows = False
        Me.MDB_DataGrid.AllowUserToDeleteRows = False
        Me.MDB_DataGrid.AllowUserToResizeRows = False
        Me.MDB_DataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3, Me.Column4, Me.Column5})
        Me.MDB_DataGrid.Location = New System.Drawing.Point(12, 32)
        Me.MDB_DataGrid.Name = "MDB_DataGrid"
        Me.MDB_DataGrid.RowHeadersVisible = False
        Me.MDB_DataGrid.Size = New System.Drawing.Size(620, 520)
        Me.MDB_DataGrid.TabIndex = 24
        '
        'Column1
        '
        Me.Column1.HeaderText = "Mat.-Nr."
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 70
        '
        'Column2
        '
        Me.Column2.HeaderText = "Bezeichnung"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 230
        '
        'Column3
        '
        Me.Column3.HeaderText = "Kennung"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 100
        '
        'Column4
        '
        Me.Column4.HeaderText = "Stichprobe"
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 90
        '
        'Column5
        '
        Me.Column5.HeaderText = "Vorschau"
        Me.Column5.Name = "Column5"
        Me.Column5.Width = 100
        Me.Column5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Column5.Text = "Vorschau"
        Me.Column5.UseColumnTextForButtonValue = True
        '
        'Panel_2
        '
        Me.Panel_2.Controls.Add(Me.TabControl1)
        Me.Panel_2.Controls.Add(Me.MDB_text_Kennung)
        Me.Panel_2.Controls.Add(Me.Label_Kennung)
        Me.Panel_2.Controls.Add(Me.MDB_combo_MatA)
        Me.Panel_2.Controls.Add(Me.Label_MatAusw)
        Me.Panel_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_2.Location = New System.Drawing.Point(0, 0)
        Me.Panel_2.Size = New System.Drawing.Size(834, 592)
        Me.Panel_2.Name = "Panel_2"
        Me.Panel_2.TabIndex = 25
        '
        'Label_MatAusw
        '
        Me.Label_MatAusw.AutoSize = True
        Me.Label_MatAusw.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MatAusw.Location = New System.Drawing.Point(9, 9)
        Me.Label_MatAusw.Name = "Label_MatAusw"
        Me.Label_MatAusw.Size = New System.Drawing.Size(154, 16)
        Me.Label_MatAusw.TabIndex = 26
        Me.Label_MatAusw.Text = "Bezeichnung für Material:"
        '
        'MDB_combo_MatA
        '
        Me.MDB_combo_MatA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MDB_combo_MatA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_combo_MatA.FormattingEnabled = True
        Me.MDB_combo_MatA.Location = New System.Drawing.Point(12, 28)
        Me.MDB_combo_MatA.Name = "MDB_combo_MatA"
        Me.MDB_combo_MatA.Size = New System.Drawing.Size(250, 24)
        Me.MDB_combo_MatA.TabIndex = 27
        '
        'Label_Kennung
        '
        Me.Label_Kennung.AutoSize = True
        Me.Label_Kennung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Kennung.Location = New System.Drawing.Point(272, 9)
        Me.Label_Kennung.Name = "Label_Kennung"
        Me.Label_Kennung.Size = New System.Drawing.Size(62, 16)
        Me.Label_Kennung.TabIndex = 28
        Me.Label_Kennung.Text = "Kennung:"
        '
        'MDB_text_Kennung
        '
        Me.MDB_text_Kennung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_text_Kennung.Location = New System.Drawing.Point(275, 28)
        Me.MDB_text_Kennung.Name = "MDB_text_Kennung"
        Me.MDB_text_Kennung.ReadOnly = True
        Me.MDB_text_Kennung.Size = New System.Drawing.Size(87, 23)
        Me.MDB_text_Kennung.TabIndex = 29
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabControl1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TabControl1.Location = New System.Drawing.Point(12, 65)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(608, 313)
        Me.TabControl1.TabIndex = 30
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.MDB_Button_DateiSteif)
        Me.TabPage1.Controls.Add(Me.MDB_MWD_txt_Steif)
        Me.TabPage1.Controls.Add(Me.MDB_MWD_label_Steif)
        Me.TabPage1.Controls.Add(Me.Label_SteifD)
        Me.TabPage1.Controls.Add(Me.MDB_DataGrid_Steif)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(600, 284)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Steifigkeitsdaten"
        '
        'MDB_Button_DateiSteif
        '
        Me.MDB_Button_DateiSteif.Location = New System.Drawing.Point(411, 255)
        Me.MDB_Button_DateiSteif.Name = "MDB_Button_DateiSteif"
        Me.MDB_Button_DateiSteif.Size = New System.Drawing.Size(48, 23)
        Me.MDB_Button_DateiSteif.TabIndex = 31
        Me.MDB_Button_DateiSteif.Text = "..."
        Me.MDB_Button_DateiSteif.Visible = False
        Me.MDB_Button_DateiSteif.UseVisualStyleBackColor = True
        '
        'MDB_MWD_txt_Steif
        '
        Me.MDB_MWD_txt_Steif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_MWD_txt_Steif.Location = New System.Drawing.Point(112, 255)
        Me.MDB_MWD_txt_Steif.Name = "MDB_MWD_txt_Steif"
        Me.MDB_MWD_txt_Steif.ReadOnly = True
        Me.MDB_MWD_txt_Steif.Size = New System.Drawing.Size(293, 23)
        Me.MDB_MWD_txt_Steif.TabIndex = 32
        '
        'MDB_MWD_label_Steif
        '
        Me.MDB_MWD_label_Steif.AutoSize = True
        Me.MDB_MWD_label_Steif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_MWD_label_Steif.Location = New System.Drawing.Point(6, 258)
        Me.MDB_MWD_label_Steif.Name = "MDB_MWD_label_Steif"
        Me.MDB_MWD_label_Steif.Size = New System.Drawing.Size(97, 16)
        Me.MDB_MWD_label_Steif.TabIndex = 33
        Me.MDB_MWD_label_Steif.Text = "Versuchsdaten:"
        '
        'Label_SteifD
        '
        Me.Label_SteifD.AutoSize = True
        Me.Label_SteifD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SteifD.Location = New System.Drawing.Point(6, 3)
        Me.Label_SteifD.Name = "Label_SteifD"
        Me.Label_SteifD.Size = New System.Drawing.Size(135, 16)
        Me.Label_SteifD.TabIndex = 34
        Me.Label_SteifD.Text = "Steifigkeitsparameter:"
        '
        'MDB_DataGrid_Steif
        '
        Me.MDB_DataGrid_Steif.AllowUserToAddRows = False
        Me.MDB_DataGrid_Steif.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Steif.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Steif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Steif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_Steif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Steif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Bezeichnung, Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2})
        Me.MDB_DataGrid_Steif.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Steif.Name = "MDB_DataGrid_Steif"
        Me.MDB_DataGrid_Steif.RowHeadersVisible = False
        Me.MDB_DataGrid_Steif.Size = New System.Drawing.Size(380, 165)
        Me.MDB_DataGrid_Steif.TabIndex = 35
        '
        'Bezeichnung
        '
        Me.Bezeichnung.HeaderText = "Bezeichnung"
        Me.Bezeichnung.Name = "Bezeichnung"
        Me.Bezeichnung.Width = 150
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.MDB_Button_DateiErm)
        Me.TabPage2.Controls.Add(Me.MDB_MWD_txt_Erm)
        Me.TabPage2.Controls.Add(Me.MDB_MWD_label_Erm)
        Me.TabPage2.Controls.Add(Me.Label_ErmD)
        Me.TabPage2.Controls.Add(Me.MDB_DataGrid_Erm)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(600, 284)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Ermüdungsdaten"
        '
        'MDB_Button_DateiErm
        '
        Me.MDB_Button_DateiErm.Location = New System.Drawing.Point(411, 255)
        Me.MDB_Button_DateiErm.Name = "MDB_Button_DateiErm"
        Me.MDB_Button_DateiErm.Size = New System.Drawing.Size(48, 23)
        Me.MDB_Button_DateiErm.TabIndex = 36
        Me.MDB_Button_DateiErm.Text = "..."
        Me.MDB_Button_DateiErm.Visible = False
        Me.MDB_Button_DateiErm.UseVisualStyleBackColor = True
        '
        'MDB_MWD_txt_Erm
        '
        Me.MDB_MWD_txt_Erm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_MWD_txt_Erm.Location = New System.Drawing.Point(112, 255)
        Me.MDB_MWD_txt_Erm.Name = "MDB_MWD_txt_Erm"
        Me.MDB_MWD_txt_Erm.ReadOnly = True
        Me.MDB_MWD_txt_Erm.Size = New System.Drawing.Size(293, 23)
        Me.MDB_MWD_txt_Erm.TabIndex = 37
        '
        'MDB_MWD_label_Erm
        '
        Me.MDB_MWD_label_Erm.AutoSize = True
        Me.MDB_MWD_label_Erm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_MWD_label_Erm.Location = New System.Drawing.Point(6, 258)
        Me.MDB_MWD_label_Erm.Name = "MDB_MWD_label_Erm"
        Me.MDB_MWD_label_Erm.Size = New System.Drawing.Size(97, 16)
        Me.MDB_MWD_label_Erm.TabIndex = 38
        Me.MDB_MWD_label_Erm.Text = "Versuchsdaten:"
        '
        'Label_ErmD
        '
        Me.Label_ErmD.AutoSize = True
        Me.Label_ErmD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ErmD.Location = New System.Drawing.Point(6, 3)
        Me.Label_ErmD.Name = "Label_ErmD"
        Me.Label_ErmD.Size = New System.Drawing.Size(134, 16)
        Me.Label_ErmD.TabIndex = 39
        Me.Label_ErmD.Text = "Ermüdungsparameter:"
        '
        'MDB_DataGrid_Erm
        '
        Me.MDB_DataGrid_Erm.AllowUserToAddRows = False
        Me.MDB_DataGrid_Erm.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Erm.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Erm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Erm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_Erm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Erm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3, Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5})
        Me.MDB_DataGrid_Erm.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Erm.Name = "MDB_DataGrid_Erm"
        Me.MDB_DataGrid_Erm.RowHeadersVisible = False
        Me.MDB_DataGrid_Erm.Size = New System.Drawing.Size(380, 165)
        Me.MDB_DataGrid_Erm.TabIndex = 40
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Width = 150
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.MDB_txt_Kaelte)
        Me.TabPage3.Controls.Add(Me.MDB_check_Kaelte)
        Me.TabPage3.Controls.Add(Me.Label_KaelteD)
        Me.TabPage3.Controls.Add(Me.MDB_DataGrid_Kaelte)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(600, 284)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Kälteverhalten"
        '
        'MDB_txt_Kaelte
        '
        Me.MDB_txt_Kaelte.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_txt_Kaelte.Location = New System.Drawing.Point(27, 219)
        Me.MDB_txt_Kaelte.Name = "MDB_txt_Kaelte"
        Me.MDB_txt_Kaelte.ReadOnly = True
        Me.MDB_txt_Kaelte.Size = New System.Drawing.Size(540, 23)
        Me.MDB_txt_Kaelte.TabIndex = 41
        Me.MDB_txt_Kaelte.Enabled = False
        '
        'MDB_check_Kaelte
        '
        Me.MDB_check_Kaelte.AutoSize = True
        Me.MDB_check_Kaelte.Enabled = False
        Me.MDB_check_Kaelte.Location = New System.Drawing.Point(9, 196)
        Me.MDB_check_Kaelte.Name = "MDB_check_Kaelte"
        Me.MDB_check_Kaelte.Size = New System.Drawing.Size(450, 20)
        Me.MDB_check_Kaelte.TabIndex = 42
        Me.MDB_check_Kaelte.Text = "kryogene Spannung berechnen"
        Me.MDB_check_Kaelte.UseVisualStyleBackColor = True
        '
        'Label_KaelteD
        '
        Me.Label_KaelteD.AutoSize = True
        Me.Label_KaelteD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_KaelteD.Location = New System.Drawing.Point(6, 3)
        Me.Label_KaelteD.Name = "Label_KaelteD"
        Me.Label_KaelteD.Size = New System.Drawing.Size(98, 16)
        Me.Label_KaelteD.TabIndex = 43
        Me.Label_KaelteD.Text = "Kälteverhalten:"
        '
        'MDB_DataGrid_Kaelte
        '
        Me.MDB_DataGrid_Kaelte.AllowUserToAddRows = False
        Me.MDB_DataGrid_Kaelte.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Kaelte.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Kaelte.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Kaelte.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_Kaelte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Kaelte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn6, Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8})
        Me.MDB_DataGrid_Kaelte.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Kaelte.Name = "MDB_DataGrid_Kaelte"
        Me.MDB_DataGrid_Kaelte.RowHeadersVisible = False
        Me.MDB_DataGrid_Kaelte.Size = New System.Drawing.Size(380, 165)
        Me.MDB_DataGrid_Kaelte.TabIndex = 44
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.Width = 150
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.Label_KostenP)
        Me.TabPage4.Controls.Add(Me.MDB_DataGrid_Kosten)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(600, 284)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Kostenparameter"
        '
        'Label_KostenP
        '
        Me.Label_KostenP.AutoSize = True
        Me.Label_KostenP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_KostenP.Location = New System.Drawing.Point(6, 3)
        Me.Label_KostenP.Name = "Label_KostenP"
        Me.Label_KostenP.Size = New System.Drawing.Size(110, 16)
        Me.Label_KostenP.TabIndex = 45
        Me.Label_KostenP.Text = "Kostenparameter:"
        '
        'MDB_DataGrid_Kosten
        '
        Me.MDB_DataGrid_Kosten.AllowUserToAddRows = False
        Me.MDB_DataGrid_Kosten.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Kosten.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Kosten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Kosten.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_Kosten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Kosten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn9, Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11})
        Me.MDB_DataGrid_Kosten.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Kosten.Name = "MDB_DataGrid_Kosten"
        Me.MDB_DataGrid_Kosten.RowHeadersVisible = False
        Me.MDB_DataGrid_Kosten.Size = New System.Drawing.Size(380, 165)
        Me.MDB_DataGrid_Kosten.TabIndex = 46
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.Width = 150
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.Label_Prob)
        Me.TabPage5.Controls.Add(Me.MDB_DataGrid_ProbErm)
        Me.TabPage5.Controls.Add(Me.MDB_DataGrid_ProbSteif)
        Me.TabPage5.Controls.Add(Me.Label_ProbErm)
        Me.TabPage5.Controls.Add(Me.Label_ProbSteif)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(600, 284)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Prob.-Para."
        '
        'Label_Prob
        '
        Me.Label_Prob.AutoSize = True
        Me.Label_Prob.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Prob.Location = New System.Drawing.Point(6, 13)
        Me.Label_Prob.Name = "Label_Prob"
        Me.Label_Prob.Size = New System.Drawing.Size(149, 16)
        Me.Label_Prob.TabIndex = 47
        Me.Label_Prob.Text = "Statistische Kenngrößen:"
        '
        'MDB_DataGrid_ProbErm
        '
        Me.MDB_DataGrid_ProbErm.AllowUserToAddRows = False
        Me.MDB_DataGrid_ProbErm.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_ProbErm.AllowUserToResizeRows = False
        Me.MDB_DataGrid_ProbErm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_ProbErm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_ProbErm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_ProbErm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.MDB_DataGrid_ProbErm.Location = New System.Drawing.Point(289, 59)
        Me.MDB_DataGrid_ProbErm.Name = "MDB_DataGrid_ProbErm"
        Me.MDB_DataGrid_ProbErm.RowHeadersVisible = False
        Me.MDB_DataGrid_ProbErm.Size = New System.Drawing.Size(237, 147)
        Me.MDB_DataGrid_ProbErm.TabIndex = 48
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Bez."
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.Width = 70
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.Width = 110
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.Width = 50
        '
        'MDB_DataGrid_ProbSteif
        '
        Me.MDB_DataGrid_ProbSteif.AllowUserToAddRows = False
        Me.MDB_DataGrid_ProbSteif.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_ProbSteif.AllowUserToResizeRows = False
        Me.MDB_DataGrid_ProbSteif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_ProbSteif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_ProbSteif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_ProbSteif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8})
        Me.MDB_DataGrid_ProbSteif.Location = New System.Drawing.Point(9, 59)
        Me.MDB_DataGrid_ProbSteif.Name = "MDB_DataGrid_ProbSteif"
        Me.MDB_DataGrid_ProbSteif.RowHeadersVisible = False
        Me.MDB_DataGrid_ProbSteif.Size = New System.Drawing.Size(237, 147)
        Me.MDB_DataGrid_ProbSteif.TabIndex = 49
        '
        'Column6
        '
        Me.Column6.HeaderText = "Bez."
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 70
        '
        'Column7
        '
        Me.Column7.HeaderText = "Wert"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 110
        '
        'Column8
        '
        Me.Column8.HeaderText = "Einheit"
        Me.Column8.Name = "Column8"
        Me.Column8.Width = 50
        '
        'Label_ProbErm
        '
        Me.Label_ProbErm.AutoSize = True
        Me.Label_ProbErm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ProbErm.Location = New System.Drawing.Point(286, 40)
        Me.Label_ProbErm.Name = "Label_ProbErm"
        Me.Label_ProbErm.Size = New System.Drawing.Size(192, 16)
        Me.Label_ProbErm.TabIndex = 50
        Me.Label_ProbErm.Text = "linearisierte Ermüdungsfunktion:"
        '
        'Label_ProbSteif
        '
        Me.Label_ProbSteif.AutoSize = True
        Me.Label_ProbSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ProbSteif.Location = New System.Drawing.Point(6, 40)
        Me.Label_ProbSteif.Name = "Label_ProbSteif"
        Me.Label_ProbSteif.Size = New System.Drawing.Size(147, 16)
        Me.Label_ProbSteif.TabIndex = 51
        Me.Label_ProbSteif.Text = "linearisierte Hauptkurve:"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.MDB_Button_DateiImKK)
        Me.TabPage6.Controls.Add(Me.MDB_MWD_txt_ImKK)
        Me.TabPage6.Controls.Add(Me.MDB_MWD_label_ImKK)
        Me.TabPage6.Controls.Add(Me.Label_ImKK_Modell)
        Me.TabPage6.Controls.Add(Me.MDB_DataGrid_ImKK)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(600, 284)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ImKK Modell"
        '
        'MDB_Button_DateiImKK
        '
        Me.MDB_Button_DateiImKK.Location = New System.Drawing.Point(418, 255)
        Me.MDB_Button_DateiImKK.Name = "MDB_Button_DateiImKK"
        Me.MDB_Button_DateiImKK.Size = New System.Drawing.Size(48, 23)
        Me.MDB_Button_DateiImKK.TabIndex = 52
        Me.MDB_Button_DateiImKK.Text = "..."
        Me.MDB_Button_DateiImKK.Visible = False
        Me.MDB_Button_DateiImKK.UseVisualStyleBackColor = True
        '
        'MDB_MWD_txt_ImKK
        '
        Me.MDB_MWD_txt_ImKK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_MWD_txt_ImKK.Location = New System.Drawing.Point(119, 255)
        Me.MDB_MWD_txt_ImKK.Name = "MDB_MWD_txt_ImKK"
        Me.MDB_MWD_txt_ImKK.ReadOnly = True
        Me.MDB_MWD_txt_ImKK.Size = New System.Drawing.Size(293, 23)
        Me.MDB_MWD_txt_ImKK.TabIndex = 53
        '
        'MDB_MWD_label_ImKK
        '
        Me.MDB_MWD_label_ImKK.AutoSize = True
        Me.MDB_MWD_label_ImKK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_MWD_label_ImKK.Location = New System.Drawing.Point(13, 258)
        Me.MDB_MWD_label_ImKK.Name = "MDB_MWD_label_ImKK"
        Me.MDB_MWD_label_ImKK.Size = New System.Drawing.Size(97, 16)
        Me.MDB_MWD_label_ImKK.TabIndex = 54
        Me.MDB_MWD_label_ImKK.Text = "Versuchsdaten:"
        '
        'Label_ImKK_Modell
        '
        Me.Label_ImKK_Modell.AutoSize = True
        Me.Label_ImKK_Modell.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ImKK_Modell.Location = New System.Drawing.Point(13, 6)
        Me.Label_ImKK_Modell.Name = "Label_ImKK_Modell"
        Me.Label_ImKK_Modell.Size = New System.Drawing.Size(268, 16)
        Me.Label_ImKK_Modell.TabIndex = 55
        Me.Label_ImKK_Modell.Text = "Modellparameter zum Verformungsverhalten:"
        '
        'MDB_DataGrid_ImKK
        '
        Me.MDB_DataGrid_ImKK.AllowUserToAddRows = False
        Me.MDB_DataGrid_ImKK.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_ImKK.AllowUserToResizeRows = False
        Me.MDB_DataGrid_ImKK.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_ImKK.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_ImKK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_ImKK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn16, Me.DataGridViewTextBoxColumn17})
        Me.MDB_DataGrid_ImKK.Location = New System.Drawing.Point(16, 25)
        Me.MDB_DataGrid_ImKK.Name = "MDB_DataGrid_ImKK"
        Me.MDB_DataGrid_ImKK.RowHeadersVisible = False
        Me.MDB_DataGrid_ImKK.Size = New System.Drawing.Size(380, 165)
        Me.MDB_DataGrid_ImKK.TabIndex = 56
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.Width = 150
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        '
        'Panel_3
        '
        Me.Panel_3.Controls.Add(Me.MDB_DataGrid_SModul)
        Me.Panel_3.Controls.Add(Me.MDB_Button_Ber_SModul)
        Me.Panel_3.Controls.Add(Me.MDB_Num_SModul)
        Me.Panel_3.Controls.Add(Me.Label_RREV2AnzS)
        Me.Panel_3.Controls.Add(Me.Label_RREV2)
        Me.Panel_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_3.Location = New System.Drawing.Point(0, 0)
        Me.Panel_3.Size = New System.Drawing.Size(834, 592)
        Me.Panel_3.Name = "Panel_3"
        Me.Panel_3.TabIndex = 57
        '
        'Label_RREV2
        '
        Me.Label_RREV2.AutoSize = True
        Me.Label_RREV2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RREV2.Location = New System.Drawing.Point(9, 9)
        Me.Label_RREV2.Name = "Label_RREV2"
        Me.Label_RREV2.Size = New System.Drawing.Size(580, 16)
        Me.Label_RREV2.TabIndex = 58
        Me.Label_RREV2.Text = "Bestimmung des Schichtmoduls über Rückrechnung des EV2-Wertes von ungebundenen Schichten"
        '
        'Label_RREV2AnzS
        '
        Me.Label_RREV2AnzS.AutoSize = True
        Me.Label_RREV2AnzS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RREV2AnzS.Location = New System.Drawing.Point(9, 42)
        Me.Label_RREV2AnzS.Name = "Label_RREV2AnzS"
        Me.Label_RREV2AnzS.Size = New System.Drawing.Size(110, 16)
        Me.Label_RREV2AnzS.TabIndex = 59
        Me.Label_RREV2AnzS.Text = "Anzahl Schichten:"
        '
        'MDB_Num_SModul
        '
        Me.MDB_Num_SModul.Location = New System.Drawing.Point(130, 40)
        Me.MDB_Num_SModul.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.MDB_Num_SModul.Name = "MDB_Num_SModul"
        Me.MDB_Num_SModul.Size = New System.Drawing.Size(60, 23)
        Me.MDB_Num_SModul.TabIndex = 60
        '
        'MDB_Button_Ber_SModul
        '
        Me.MDB_Button_Ber_SModul.Location = New System.Drawing.Point(560, 36)
        Me.MDB_Button_Ber_SModul.Name = "MDB_Button_Ber_SModul"
        Me.MDB_Button_Ber_SModul.Size = New System.Drawing.Size(200, 28)
        Me.MDB_Button_Ber_SModul.TabIndex = 61
        Me.MDB_Button_Ber_SModul.Text = "Schichtmodul berechnen"
        Me.MDB_Button_Ber_SModul.UseVisualStyleBackColor = True
        '
        'MDB_DataGrid_SModul
        '
        Me.MDB_DataGrid_SModul.AllowUserToAddRows = False
        Me.MDB_DataGrid_SModul.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_SModul.AllowUserToResizeRows = False
        Me.MDB_DataGrid_SModul.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_SModul.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_SModul.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_SModul.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column9, Me.Column25, Me.Column26, Me.Column10, Me.Column23, Me.Column24, Me.Column27, Me.Schichtenverbund})
        Me.MDB_DataGrid_SModul.Location = New System.Drawing.Point(12, 75)
        Me.MDB_DataGrid_SModul.Name = "MDB_DataGrid_SModul"
        Me.MDB_DataGrid_SModul.RowHeadersVisible = False
        Me.MDB_DataGrid_SModul.Size = New System.Drawing.Size(800, 300)
        Me.MDB_DataGrid_SModul.TabIndex = 62
        '
        'Column9
        '
        Me.Column9.HeaderText = "Schicht-Nr."
        Me.Column9.Name = "Column9"
        Me.Column9.Width = 70
        Me.Column9.ReadOnly = True
        '
        'Column25
        '
        Me.Column25.HeaderText = "Bezeichnung"
        Me.Column25.Name = "Column25"
        Me.Column25.Width = 150
        '
        'Column26
        '
        Me.Column26.HeaderText = "Kennung"
        Me.Column26.Name = "Column26"
        Me.Column26.Width = 80
        '
        'Column10
        '
        Me.Column10.HeaderText = "EV2-Wert [N/mm²]"
        Me.Column10.Name = "Column10"
        Me.Column10.Width = 100
        '
        'Column23
        '
        Me.Column23.HeaderText = "Schichtdicke [mm]"
        Me.Column23.Name = "Column23"
        Me.Column23.Width = 100
        '
        'Column24
        '
        Me.Column24.HeaderText = "Schichtmodul [N/mm²]"
        Me.Column24.Name = "Column24"
        Me.Column24.Width = 110
        '
        'Column27
        '
        Me.Column27.HeaderText = "Querdehnzahl"
        Me.Column27.Name = "Column27"
        Me.Column27.Width = 90
        '
        'Schichtenverbund
        '
        Me.Schichtenverbund.HeaderText = "Schichten- verbund"
        Me.Schichtenverbund.Name = "Schichtenverbund"
        Me.Schichtenverbund.Width = 90
        '
        'Panel_Menue
        '
        Me.Panel_Menue.Controls.Add(Me.PicBox_MatDelete)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MatCopy)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MatEdit)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MatNew)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MatImport)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MatSort)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MDBSave)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MDBopen)
        Me.Panel_Menue.Controls.Add(Me.PicBox_MDBNew)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Back)
        Me.Panel_Menue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Menue.Location = New System.Drawing.Point(3, 28)
        Me.Panel_Menue.Size = New System.Drawing.Size(1028, 34)
        Me.Panel_Menue.Name = "Panel_Menue"
        Me.Panel_Menue.TabIndex = 63
        '
        'PicBox_Back
        '
        Me.PicBox_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), System.Drawing.Image)
        Me.PicBox_Back.Location = New System.Drawing.Point(9, 6)
        Me.PicBox_Back.Name = "PicBox_Back"
        Me.PicBox_Back.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Back.TabIndex = 64
        Me.PicBox_Back.TabStop = False
        '
        'PicBox_MDBNew
        '
        Me.PicBox_MDBNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MDBNew.Image = CType(resources.GetObject("PicBox_MDBNew.Image"), System.Drawing.Image)
        Me.PicBox_MDBNew.Location = New System.Drawing.Point(69, 6)
        Me.PicBox_MDBNew.Name = "PicBox_MDBNew"
        Me.PicBox_MDBNew.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MDBNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MDBNew.TabIndex = 65
        Me.PicBox_MDBNew.TabStop = False
        '
        'PicBox_MDBopen
        '
        Me.PicBox_MDBopen.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MDBopen.Image = CType(resources.GetObject("PicBox_MDBopen.Image"), System.Drawing.Image)
        Me.PicBox_MDBopen.Location = New System.Drawing.Point(109, 6)
        Me.PicBox_MDBopen.Name = "PicBox_MDBopen"
        Me.PicBox_MDBopen.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MDBopen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MDBopen.TabIndex = 66
        Me.PicBox_MDBopen.TabStop = False
        '
        'PicBox_MDBSave
        '
        Me.PicBox_MDBSave.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MDBSave.Image = CType(resources.GetObject("PicBox_MDBSave.Image"), System.Drawing.Image)
        Me.PicBox_MDBSave.Location = New System.Drawing.Point(149, 6)
        Me.PicBox_MDBSave.Name = "PicBox_MDBSave"
        Me.PicBox_MDBSave.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MDBSave.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MDBSave.TabIndex = 67
        Me.PicBox_MDBSave.TabStop = False
        '
        'PicBox_MatSort
        '
        Me.PicBox_MatSort.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MatSort.Image = CType(resources.GetObject("PicBox_MatSort.Image"), System.Drawing.Image)
        Me.PicBox_MatSort.Location = New System.Drawing.Point(209, 6)
        Me.PicBox_MatSort.Name = "PicBox_MatSort"
        Me.PicBox_MatSort.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MatSort.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MatSort.TabIndex = 68
        Me.PicBox_MatSort.TabStop = False
        '
        'PicBox_MatImport
        '
        Me.PicBox_MatImport.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MatImport.Image = CType(resources.GetObject("PicBox_MatImport.Image"), System.Drawing.Image)
        Me.PicBox_MatImport.Location = New System.Drawing.Point(249, 6)
        Me.PicBox_MatImport.Name = "PicBox_MatImport"
        Me.PicBox_MatImport.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MatImport.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MatImport.TabIndex = 69
        Me.PicBox_MatImport.TabStop = False
        '
        'PicBox_MatNew
        '
        Me.PicBox_MatNew.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MatNew.Image = CType(resources.GetObject("PicBox_MatNew.Image"), System.Drawing.Image)
        Me.PicBox_MatNew.Location = New System.Drawing.Point(289, 6)
        Me.PicBox_MatNew.Name = "PicBox_MatNew"
        Me.PicBox_MatNew.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MatNew.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MatNew.TabIndex = 70
        Me.PicBox_MatNew.TabStop = False
        '
        'PicBox_MatEdit
        '
        Me.PicBox_MatEdit.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MatEdit.Image = CType(resources.GetObject("PicBox_MatEdit.Image"), System.Drawing.Image)
        Me.PicBox_MatEdit.Location = New System.Drawing.Point(329, 6)
        Me.PicBox_MatEdit.Name = "PicBox_MatEdit"
        Me.PicBox_MatEdit.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MatEdit.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MatEdit.TabIndex = 71
        Me.PicBox_MatEdit.TabStop = False
        '
        'PicBox_MatCopy
        '
        Me.PicBox_MatCopy.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MatCopy.Image = CType(resources.GetObject("PicBox_MatCopy.Image"), System.Drawing.Image)
        Me.PicBox_MatCopy.Location = New System.Drawing.Point(369, 6)
        Me.PicBox_MatCopy.Name = "PicBox_MatCopy"
        Me.PicBox_MatCopy.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MatCopy.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MatCopy.TabIndex = 72
        Me.PicBox_MatCopy.TabStop = False
        '
        'PicBox_MatDelete
        '
        Me.PicBox_MatDelete.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_MatDelete.Image = CType(resources.GetObject("PicBox_MatDelete.Image"), System.Drawing.Image)
        Me.PicBox_MatDelete.Location = New System.Drawing.Point(409, 6)
        Me.PicBox_MatDelete.Name = "PicBox_MatDelete"
        Me.PicBox_MatDelete.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_MatDelete.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MatDelete.TabIndex = 73
        Me.PicBox_MatDelete.TabStop = False
        '
        'F_MDB_Main_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1264, 682)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "F_MDB_Main_"
        Me.Text = "ADtoPave - Materialdatenbank"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel_Status.ResumeLayout(False)
        Me.TableLayoutPanel_Status.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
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
        Me.TableLayoutPanel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel_MDB_Main.ResumeLayout(False)
        Me.Panel_MDB_Main.PerformLayout()
        Me.Panel_1.ResumeLayout(False)
        Me.Panel_1.PerformLayout()
        CType(Me.MDB_DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_2.ResumeLayout(False)
        Me.Panel_2.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabControl1.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.MDB_DataGrid_Steif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(Me.MDB_DataGrid_Erm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.MDB_DataGrid_Kaelte, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.MDB_DataGrid_Kosten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.MDB_DataGrid_ProbErm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_DataGrid_ProbSteif, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        CType(Me.MDB_DataGrid_ImKK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_3.ResumeLayout(False)
        Me.Panel_3.PerformLayout()
        CType(Me.MDB_Num_SModul, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MDB_DataGrid_SModul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Menue.ResumeLayout(False)
        Me.Panel_Menue.PerformLayout()
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MDBNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MDBopen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MDBSave, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MatSort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MatImport, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MatNew, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MatEdit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MatCopy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MatDelete, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents Main_txt_MDB As TextBox
    Friend WithEvents Main_label_MDB As Label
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
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel_MDB_Main As Panel
    Friend WithEvents Panel_2 As Panel
    Friend WithEvents Panel_1 As Panel
    Friend WithEvents Panel_Menue As Panel
    Friend WithEvents PicBox_MatNew As PictureBox
    Friend WithEvents PicBox_MDBopen As PictureBox
    Friend WithEvents PicBox_MatEdit As PictureBox
    Friend WithEvents PicBox_MDBSave As PictureBox
    Friend WithEvents PicBox_MDBNew As PictureBox
    Friend WithEvents PicBox_Back As PictureBox
    Friend WithEvents Main_txt_MDBTyp As TextBox
    Friend WithEvents Main_label_MDBTyp As Label
    Friend WithEvents MDB_DataGrid As DataGridView
    Friend WithEvents Label_Uebersicht As Label
    Friend WithEvents PicBox_MatCopy As PictureBox
    Friend WithEvents PicBox_MatDelete As PictureBox
    Friend WithEvents ToolsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolsFürAsphaltToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MaterialvergleichToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button3 As Button
    Friend WithEvents Panel_3 As Panel
    Friend WithEvents Label_RREV2AnzS As Label
    Friend WithEvents MDB_Num_SModul As NumericUpDown
    Friend WithEvents MDB_DataGrid_SModul As DataGridView
    Friend WithEvents Column9 As DataGridViewTextBoxColumn
    Friend WithEvents Column25 As DataGridViewTextBoxColumn
    Friend WithEvents Column26 As DataGridViewComboBoxColumn
End Class
