<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MDB_Material_Para_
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
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Material_Para_))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.MDB_MWD_Button_Steif_Eingabe = New System.Windows.Forms.Button()
        Me.MDB_MWD_Button_Steif = New System.Windows.Forms.Button()
        Me.MDB_MWD_txt_Steif = New System.Windows.Forms.TextBox()
        Me.MDB_MWD_label_Steif = New System.Windows.Forms.Label()
        Me.Label_SteifD = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Steif = New System.Windows.Forms.DataGridView()
        Me.Bezeichnung = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.MDB_MWD_Button_Erm = New System.Windows.Forms.Button()
        Me.MDB_MWD_txt_Erm = New System.Windows.Forms.TextBox()
        Me.MDB_MWD_label_Erm = New System.Windows.Forms.Label()
        Me.Label_ErmD = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Erm = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.MDB_txt_Kaelte = New System.Windows.Forms.TextBox()
        Me.MDB_check_Kaelte = New System.Windows.Forms.CheckBox()
        Me.Label_KaelteD = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Kaelte = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.Label_KostenP = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_Kosten = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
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
        Me.MDB_MWD_Button_ImKK = New System.Windows.Forms.Button()
        Me.MDB_MWD_txt_ImKK = New System.Windows.Forms.TextBox()
        Me.MDB_MWD_label_ImKK = New System.Windows.Forms.Label()
        Me.Label_ImKK_Modell = New System.Windows.Forms.Label()
        Me.MDB_DataGrid_ImKK = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_MatBez = New System.Windows.Forms.Label()
        Me.MDB_TextBox_MatBez = New System.Windows.Forms.TextBox()
        Me.MDB_combo_MatK = New System.Windows.Forms.ComboBox()
        Me.Label_Kennung = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.MDB_MWD_Button_Kaelte_Eingabe = New System.Windows.Forms.Button()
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
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.AllowDrop = True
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
        Me.TabControl1.TabIndex = 132
        '
        'TabPage1
        '
        Me.TabPage1.AllowDrop = True
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.MDB_MWD_Button_Steif_Eingabe)
        Me.TabPage1.Controls.Add(Me.MDB_MWD_Button_Steif)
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
        'MDB_MWD_Button_Steif_Eingabe
        '
        Me.MDB_MWD_Button_Steif_Eingabe.Location = New System.Drawing.Point(418, 22)
        Me.MDB_MWD_Button_Steif_Eingabe.Name = "MDB_MWD_Button_Steif_Eingabe"
        Me.MDB_MWD_Button_Steif_Eingabe.Size = New System.Drawing.Size(155, 27)
        Me.MDB_MWD_Button_Steif_Eingabe.TabIndex = 13
        Me.MDB_MWD_Button_Steif_Eingabe.Text = "Eingabe Stützstellen"
        Me.MDB_MWD_Button_Steif_Eingabe.UseVisualStyleBackColor = True
        Me.MDB_MWD_Button_Steif_Eingabe.Visible = False
        '
        'MDB_MWD_Button_Steif
        '
        Me.MDB_MWD_Button_Steif.Location = New System.Drawing.Point(411, 255)
        Me.MDB_MWD_Button_Steif.Name = "MDB_MWD_Button_Steif"
        Me.MDB_MWD_Button_Steif.Size = New System.Drawing.Size(48, 23)
        Me.MDB_MWD_Button_Steif.TabIndex = 12
        Me.MDB_MWD_Button_Steif.Text = "..."
        Me.MDB_MWD_Button_Steif.UseVisualStyleBackColor = True
        Me.MDB_MWD_Button_Steif.Visible = False
        '
        'MDB_MWD_txt_Steif
        '
        Me.MDB_MWD_txt_Steif.Enabled = False
        Me.MDB_MWD_txt_Steif.Location = New System.Drawing.Point(112, 255)
        Me.MDB_MWD_txt_Steif.Name = "MDB_MWD_txt_Steif"
        Me.MDB_MWD_txt_Steif.Size = New System.Drawing.Size(293, 23)
        Me.MDB_MWD_txt_Steif.TabIndex = 11
        '
        'MDB_MWD_label_Steif
        '
        Me.MDB_MWD_label_Steif.AutoSize = True
        Me.MDB_MWD_label_Steif.Location = New System.Drawing.Point(6, 258)
        Me.MDB_MWD_label_Steif.Name = "MDB_MWD_label_Steif"
        Me.MDB_MWD_label_Steif.Size = New System.Drawing.Size(101, 16)
        Me.MDB_MWD_label_Steif.TabIndex = 10
        Me.MDB_MWD_label_Steif.Text = "Versuchsdaten :"
        '
        'Label_SteifD
        '
        Me.Label_SteifD.AutoSize = True
        Me.Label_SteifD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SteifD.Location = New System.Drawing.Point(6, 3)
        Me.Label_SteifD.Name = "Label_SteifD"
        Me.Label_SteifD.Size = New System.Drawing.Size(102, 16)
        Me.Label_SteifD.TabIndex = 9
        Me.Label_SteifD.Text = "Steifigkeitsdaten"
        '
        'MDB_DataGrid_Steif
        '
        Me.MDB_DataGrid_Steif.AllowDrop = True
        Me.MDB_DataGrid_Steif.AllowUserToAddRows = False
        Me.MDB_DataGrid_Steif.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Steif.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_Steif.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Steif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Steif.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Steif.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.MDB_DataGrid_Steif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Steif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Bezeichnung, Me.Column1, Me.Column2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MDB_DataGrid_Steif.DefaultCellStyle = DataGridViewCellStyle2
        Me.MDB_DataGrid_Steif.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Steif.Name = "MDB_DataGrid_Steif"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Steif.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        Me.MDB_DataGrid_Steif.RowHeadersVisible = False
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MDB_DataGrid_Steif.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.MDB_DataGrid_Steif.Size = New System.Drawing.Size(380, 165)
        Me.MDB_DataGrid_Steif.TabIndex = 1
        '
        'Bezeichnung
        '
        Me.Bezeichnung.HeaderText = "Bezeichnung"
        Me.Bezeichnung.Name = "Bezeichnung"
        Me.Bezeichnung.Width = 150
        '
        'Column1
        '
        Me.Column1.HeaderText = "Wert"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Einheit"
        Me.Column2.Name = "Column2"
        '
        'TabPage2
        '
        Me.TabPage2.AllowDrop = True
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.MDB_MWD_Button_Erm)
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
        'MDB_MWD_Button_Erm
        '
        Me.MDB_MWD_Button_Erm.Location = New System.Drawing.Point(411, 255)
        Me.MDB_MWD_Button_Erm.Name = "MDB_MWD_Button_Erm"
        Me.MDB_MWD_Button_Erm.Size = New System.Drawing.Size(48, 23)
        Me.MDB_MWD_Button_Erm.TabIndex = 133
        Me.MDB_MWD_Button_Erm.Text = "..."
        Me.MDB_MWD_Button_Erm.UseVisualStyleBackColor = True
        Me.MDB_MWD_Button_Erm.Visible = False
        '
        'MDB_MWD_txt_Erm
        '
        Me.MDB_MWD_txt_Erm.Enabled = False
        Me.MDB_MWD_txt_Erm.Location = New System.Drawing.Point(112, 255)
        Me.MDB_MWD_txt_Erm.Name = "MDB_MWD_txt_Erm"
        Me.MDB_MWD_txt_Erm.Size = New System.Drawing.Size(293, 23)
        Me.MDB_MWD_txt_Erm.TabIndex = 132
        '
        'MDB_MWD_label_Erm
        '
        Me.MDB_MWD_label_Erm.AutoSize = True
        Me.MDB_MWD_label_Erm.Location = New System.Drawing.Point(6, 258)
        Me.MDB_MWD_label_Erm.Name = "MDB_MWD_label_Erm"
        Me.MDB_MWD_label_Erm.Size = New System.Drawing.Size(101, 16)
        Me.MDB_MWD_label_Erm.TabIndex = 131
        Me.MDB_MWD_label_Erm.Text = "Versuchsdaten :"
        '
        'Label_ErmD
        '
        Me.Label_ErmD.AutoSize = True
        Me.Label_ErmD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ErmD.Location = New System.Drawing.Point(6, 3)
        Me.Label_ErmD.Name = "Label_ErmD"
        Me.Label_ErmD.Size = New System.Drawing.Size(104, 16)
        Me.Label_ErmD.TabIndex = 11
        Me.Label_ErmD.Text = "Ermüdungsdaten"
        '
        'MDB_DataGrid_Erm
        '
        Me.MDB_DataGrid_Erm.AllowDrop = True
        Me.MDB_DataGrid_Erm.AllowUserToAddRows = False
        Me.MDB_DataGrid_Erm.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Erm.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_Erm.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Erm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Erm.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Erm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle5
        Me.MDB_DataGrid_Erm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Erm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle6.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle6.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle6.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MDB_DataGrid_Erm.DefaultCellStyle = DataGridViewCellStyle6
        Me.MDB_DataGrid_Erm.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Erm.Name = "MDB_DataGrid_Erm"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle7.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle7.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle7.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Erm.RowHeadersDefaultCellStyle = DataGridViewCellStyle7
        Me.MDB_DataGrid_Erm.RowHeadersVisible = False
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MDB_DataGrid_Erm.RowsDefaultCellStyle = DataGridViewCellStyle8
        Me.MDB_DataGrid_Erm.Size = New System.Drawing.Size(383, 165)
        Me.MDB_DataGrid_Erm.TabIndex = 10
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Width = 150
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'TabPage3
        '
        Me.TabPage3.AllowDrop = True
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.MDB_MWD_Button_Kaelte_Eingabe)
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
        Me.MDB_txt_Kaelte.Enabled = False
        Me.MDB_txt_Kaelte.Location = New System.Drawing.Point(27, 219)
        Me.MDB_txt_Kaelte.Multiline = True
        Me.MDB_txt_Kaelte.Name = "MDB_txt_Kaelte"
        Me.MDB_txt_Kaelte.Size = New System.Drawing.Size(260, 44)
        Me.MDB_txt_Kaelte.TabIndex = 13
        Me.MDB_txt_Kaelte.Text = "kryogene Spannungen in Abhängigkeit des E-Moduls bei T=-20°C berechnen"
        '
        'MDB_check_Kaelte
        '
        Me.MDB_check_Kaelte.AutoSize = True
        Me.MDB_check_Kaelte.Location = New System.Drawing.Point(9, 193)
        Me.MDB_check_Kaelte.Name = "MDB_check_Kaelte"
        Me.MDB_check_Kaelte.Size = New System.Drawing.Size(478, 20)
        Me.MDB_check_Kaelte.TabIndex = 12
        Me.MDB_check_Kaelte.Text = "kryogene Spannung berechnen (Alternativlösung bei fehlenden Versuchsdaten)"
        Me.MDB_check_Kaelte.UseVisualStyleBackColor = True
        '
        'Label_KaelteD
        '
        Me.Label_KaelteD.AutoSize = True
        Me.Label_KaelteD.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_KaelteD.Location = New System.Drawing.Point(6, 3)
        Me.Label_KaelteD.Name = "Label_KaelteD"
        Me.Label_KaelteD.Size = New System.Drawing.Size(89, 16)
        Me.Label_KaelteD.TabIndex = 11
        Me.Label_KaelteD.Text = "Kälteverhalten"
        '
        'MDB_DataGrid_Kaelte
        '
        Me.MDB_DataGrid_Kaelte.AllowDrop = True
        Me.MDB_DataGrid_Kaelte.AllowUserToAddRows = False
        Me.MDB_DataGrid_Kaelte.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Kaelte.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_Kaelte.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Kaelte.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Kaelte.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Kaelte.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle9
        Me.MDB_DataGrid_Kaelte.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Kaelte.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn4, Me.DataGridViewTextBoxColumn5, Me.DataGridViewTextBoxColumn6})
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MDB_DataGrid_Kaelte.DefaultCellStyle = DataGridViewCellStyle10
        Me.MDB_DataGrid_Kaelte.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Kaelte.Name = "MDB_DataGrid_Kaelte"
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Kaelte.RowHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.MDB_DataGrid_Kaelte.RowHeadersVisible = False
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MDB_DataGrid_Kaelte.RowsDefaultCellStyle = DataGridViewCellStyle12
        Me.MDB_DataGrid_Kaelte.Size = New System.Drawing.Size(371, 165)
        Me.MDB_DataGrid_Kaelte.TabIndex = 10
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.Width = 150
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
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
        Me.Label_KostenP.Size = New System.Drawing.Size(106, 16)
        Me.Label_KostenP.TabIndex = 11
        Me.Label_KostenP.Text = "Kostenparameter"
        '
        'MDB_DataGrid_Kosten
        '
        Me.MDB_DataGrid_Kosten.AllowDrop = True
        Me.MDB_DataGrid_Kosten.AllowUserToAddRows = False
        Me.MDB_DataGrid_Kosten.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_Kosten.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_Kosten.AllowUserToResizeRows = False
        Me.MDB_DataGrid_Kosten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_Kosten.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Kosten.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle13
        Me.MDB_DataGrid_Kosten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_Kosten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn7, Me.DataGridViewTextBoxColumn8, Me.DataGridViewTextBoxColumn9})
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MDB_DataGrid_Kosten.DefaultCellStyle = DataGridViewCellStyle14
        Me.MDB_DataGrid_Kosten.Location = New System.Drawing.Point(9, 22)
        Me.MDB_DataGrid_Kosten.Name = "MDB_DataGrid_Kosten"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle15.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle15.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_Kosten.RowHeadersDefaultCellStyle = DataGridViewCellStyle15
        Me.MDB_DataGrid_Kosten.RowHeadersVisible = False
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MDB_DataGrid_Kosten.RowsDefaultCellStyle = DataGridViewCellStyle16
        Me.MDB_DataGrid_Kosten.Size = New System.Drawing.Size(376, 165)
        Me.MDB_DataGrid_Kosten.TabIndex = 10
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.Width = 150
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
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
        Me.Label_Prob.Size = New System.Drawing.Size(145, 16)
        Me.Label_Prob.TabIndex = 249
        Me.Label_Prob.Text = "Statistische Kenngrößen"
        '
        'MDB_DataGrid_ProbErm
        '
        Me.MDB_DataGrid_ProbErm.AllowUserToAddRows = False
        Me.MDB_DataGrid_ProbErm.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_ProbErm.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_ProbErm.AllowUserToResizeRows = False
        Me.MDB_DataGrid_ProbErm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_ProbErm.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_ProbErm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_ProbErm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        Me.MDB_DataGrid_ProbErm.Location = New System.Drawing.Point(289, 59)
        Me.MDB_DataGrid_ProbErm.Name = "MDB_DataGrid_ProbErm"
        Me.MDB_DataGrid_ProbErm.RowHeadersVisible = False
        Me.MDB_DataGrid_ProbErm.Size = New System.Drawing.Size(237, 147)
        Me.MDB_DataGrid_ProbErm.TabIndex = 248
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
        Me.MDB_DataGrid_ProbSteif.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_ProbSteif.AllowUserToResizeRows = False
        Me.MDB_DataGrid_ProbSteif.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_ProbSteif.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.MDB_DataGrid_ProbSteif.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_ProbSteif.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7, Me.Column8})
        Me.MDB_DataGrid_ProbSteif.Location = New System.Drawing.Point(9, 59)
        Me.MDB_DataGrid_ProbSteif.Name = "MDB_DataGrid_ProbSteif"
        Me.MDB_DataGrid_ProbSteif.RowHeadersVisible = False
        Me.MDB_DataGrid_ProbSteif.Size = New System.Drawing.Size(237, 147)
        Me.MDB_DataGrid_ProbSteif.TabIndex = 247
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
        Me.Label_ProbErm.Size = New System.Drawing.Size(188, 16)
        Me.Label_ProbErm.TabIndex = 246
        Me.Label_ProbErm.Text = "linearisierte Ermüdungsfunktion"
        '
        'Label_ProbSteif
        '
        Me.Label_ProbSteif.AutoSize = True
        Me.Label_ProbSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ProbSteif.Location = New System.Drawing.Point(6, 40)
        Me.Label_ProbSteif.Name = "Label_ProbSteif"
        Me.Label_ProbSteif.Size = New System.Drawing.Size(143, 16)
        Me.Label_ProbSteif.TabIndex = 245
        Me.Label_ProbSteif.Text = "linearisierte Hauptkurve"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.MDB_MWD_Button_ImKK)
        Me.TabPage6.Controls.Add(Me.MDB_MWD_txt_ImKK)
        Me.TabPage6.Controls.Add(Me.MDB_MWD_label_ImKK)
        Me.TabPage6.Controls.Add(Me.Label_ImKK_Modell)
        Me.TabPage6.Controls.Add(Me.MDB_DataGrid_ImKK)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Size = New System.Drawing.Size(600, 284)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ImKK Modell"
        '
        'MDB_MWD_Button_ImKK
        '
        Me.MDB_MWD_Button_ImKK.Location = New System.Drawing.Point(418, 255)
        Me.MDB_MWD_Button_ImKK.Name = "MDB_MWD_Button_ImKK"
        Me.MDB_MWD_Button_ImKK.Size = New System.Drawing.Size(48, 23)
        Me.MDB_MWD_Button_ImKK.TabIndex = 17
        Me.MDB_MWD_Button_ImKK.Text = "..."
        Me.MDB_MWD_Button_ImKK.UseVisualStyleBackColor = True
        Me.MDB_MWD_Button_ImKK.Visible = False
        '
        'MDB_MWD_txt_ImKK
        '
        Me.MDB_MWD_txt_ImKK.Enabled = False
        Me.MDB_MWD_txt_ImKK.Location = New System.Drawing.Point(119, 255)
        Me.MDB_MWD_txt_ImKK.Name = "MDB_MWD_txt_ImKK"
        Me.MDB_MWD_txt_ImKK.Size = New System.Drawing.Size(293, 23)
        Me.MDB_MWD_txt_ImKK.TabIndex = 16
        '
        'MDB_MWD_label_ImKK
        '
        Me.MDB_MWD_label_ImKK.AutoSize = True
        Me.MDB_MWD_label_ImKK.Location = New System.Drawing.Point(13, 258)
        Me.MDB_MWD_label_ImKK.Name = "MDB_MWD_label_ImKK"
        Me.MDB_MWD_label_ImKK.Size = New System.Drawing.Size(101, 16)
        Me.MDB_MWD_label_ImKK.TabIndex = 15
        Me.MDB_MWD_label_ImKK.Text = "Versuchsdaten :"
        '
        'Label_ImKK_Modell
        '
        Me.Label_ImKK_Modell.AutoSize = True
        Me.Label_ImKK_Modell.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ImKK_Modell.Location = New System.Drawing.Point(13, 6)
        Me.Label_ImKK_Modell.Name = "Label_ImKK_Modell"
        Me.Label_ImKK_Modell.Size = New System.Drawing.Size(264, 16)
        Me.Label_ImKK_Modell.TabIndex = 14
        Me.Label_ImKK_Modell.Text = "Modellparameter zum Verformungsverhalten"
        '
        'MDB_DataGrid_ImKK
        '
        Me.MDB_DataGrid_ImKK.AllowDrop = True
        Me.MDB_DataGrid_ImKK.AllowUserToAddRows = False
        Me.MDB_DataGrid_ImKK.AllowUserToDeleteRows = False
        Me.MDB_DataGrid_ImKK.AllowUserToResizeColumns = False
        Me.MDB_DataGrid_ImKK.AllowUserToResizeRows = False
        Me.MDB_DataGrid_ImKK.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MDB_DataGrid_ImKK.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle17.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle17.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle17.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle17.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle17.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_ImKK.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle17
        Me.MDB_DataGrid_ImKK.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.MDB_DataGrid_ImKK.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn15})
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.MDB_DataGrid_ImKK.DefaultCellStyle = DataGridViewCellStyle18
        Me.MDB_DataGrid_ImKK.Location = New System.Drawing.Point(16, 25)
        Me.MDB_DataGrid_ImKK.Name = "MDB_DataGrid_ImKK"
        DataGridViewCellStyle19.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle19.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle19.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle19.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle19.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle19.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.MDB_DataGrid_ImKK.RowHeadersDefaultCellStyle = DataGridViewCellStyle19
        Me.MDB_DataGrid_ImKK.RowHeadersVisible = False
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.MDB_DataGrid_ImKK.RowsDefaultCellStyle = DataGridViewCellStyle20
        Me.MDB_DataGrid_ImKK.Size = New System.Drawing.Size(380, 165)
        Me.MDB_DataGrid_ImKK.TabIndex = 13
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Bezeichnung"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.Width = 150
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Wert"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Einheit"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        '
        'Label_MatBez
        '
        Me.Label_MatBez.AutoSize = True
        Me.Label_MatBez.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MatBez.Location = New System.Drawing.Point(12, 9)
        Me.Label_MatBez.Name = "Label_MatBez"
        Me.Label_MatBez.Size = New System.Drawing.Size(154, 16)
        Me.Label_MatBez.TabIndex = 134
        Me.Label_MatBez.Text = "Bezeichnung für Material:"
        '
        'MDB_TextBox_MatBez
        '
        Me.MDB_TextBox_MatBez.Location = New System.Drawing.Point(15, 28)
        Me.MDB_TextBox_MatBez.Name = "MDB_TextBox_MatBez"
        Me.MDB_TextBox_MatBez.Size = New System.Drawing.Size(246, 23)
        Me.MDB_TextBox_MatBez.TabIndex = 135
        '
        'MDB_combo_MatK
        '
        Me.MDB_combo_MatK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.MDB_combo_MatK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MDB_combo_MatK.FormattingEnabled = True
        Me.MDB_combo_MatK.Items.AddRange(New Object() {"ADS", "ABS", "ATS", "FSS", "ToB", "HGT", "Boden", "All_Mat"})
        Me.MDB_combo_MatK.Location = New System.Drawing.Point(275, 28)
        Me.MDB_combo_MatK.Name = "MDB_combo_MatK"
        Me.MDB_combo_MatK.Size = New System.Drawing.Size(87, 24)
        Me.MDB_combo_MatK.TabIndex = 136
        '
        'Label_Kennung
        '
        Me.Label_Kennung.AutoSize = True
        Me.Label_Kennung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Kennung.Location = New System.Drawing.Point(272, 9)
        Me.Label_Kennung.Name = "Label_Kennung"
        Me.Label_Kennung.Size = New System.Drawing.Size(62, 16)
        Me.Label_Kennung.TabIndex = 137
        Me.Label_Kennung.Text = "Kennung:"
        '
        'Button_OK
        '
        Me.Button_OK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_OK.Location = New System.Drawing.Point(434, 394)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(139, 27)
        Me.Button_OK.TabIndex = 138
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Abbrechen.Location = New System.Drawing.Point(254, 394)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(139, 27)
        Me.Button_Abbrechen.TabIndex = 139
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'MDB_MWD_Button_Kaelte_Eingabe
        '
        Me.MDB_MWD_Button_Kaelte_Eingabe.Location = New System.Drawing.Point(418, 22)
        Me.MDB_MWD_Button_Kaelte_Eingabe.Name = "MDB_MWD_Button_Kaelte_Eingabe"
        Me.MDB_MWD_Button_Kaelte_Eingabe.Size = New System.Drawing.Size(155, 27)
        Me.MDB_MWD_Button_Kaelte_Eingabe.TabIndex = 14
        Me.MDB_MWD_Button_Kaelte_Eingabe.Text = "Eingabe Stützstellen"
        Me.MDB_MWD_Button_Kaelte_Eingabe.UseVisualStyleBackColor = True
        Me.MDB_MWD_Button_Kaelte_Eingabe.Visible = False
        '
        'F_MDB_Material_Para_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(628, 437)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_Kennung)
        Me.Controls.Add(Me.MDB_combo_MatK)
        Me.Controls.Add(Me.MDB_TextBox_MatBez)
        Me.Controls.Add(Me.Label_MatBez)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_Material_Para_"
        Me.Text = "F_MDB_Material_neu_"
        Me.TabControl1.ResumeLayout(False)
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
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents MDB_MWD_txt_Steif As System.Windows.Forms.TextBox
    Public WithEvents MDB_MWD_label_Steif As System.Windows.Forms.Label
    Friend WithEvents Label_SteifD As System.Windows.Forms.Label
    Public WithEvents MDB_DataGrid_Steif As System.Windows.Forms.DataGridView
    Friend WithEvents Bezeichnung As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents MDB_MWD_txt_Erm As System.Windows.Forms.TextBox
    Friend WithEvents MDB_MWD_label_Erm As System.Windows.Forms.Label
    Friend WithEvents Label_ErmD As System.Windows.Forms.Label
    Public WithEvents MDB_DataGrid_Erm As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Public WithEvents MDB_txt_Kaelte As System.Windows.Forms.TextBox
    Public WithEvents MDB_check_Kaelte As System.Windows.Forms.CheckBox
    Friend WithEvents Label_KaelteD As System.Windows.Forms.Label
    Public WithEvents MDB_DataGrid_Kaelte As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label_KostenP As System.Windows.Forms.Label
    Public WithEvents MDB_DataGrid_Kosten As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Label_MatBez As System.Windows.Forms.Label
    Public WithEvents MDB_TextBox_MatBez As System.Windows.Forms.TextBox
    Public WithEvents MDB_combo_MatK As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Kennung As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents Label_Prob As System.Windows.Forms.Label
    Public WithEvents MDB_DataGrid_ProbErm As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents MDB_DataGrid_ProbSteif As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label_ProbErm As System.Windows.Forms.Label
    Friend WithEvents Label_ProbSteif As System.Windows.Forms.Label
    Public WithEvents MDB_MWD_Button_Steif As System.Windows.Forms.Button
    Public WithEvents MDB_MWD_Button_Erm As System.Windows.Forms.Button
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Public WithEvents MDB_MWD_Button_ImKK As System.Windows.Forms.Button
    Public WithEvents MDB_MWD_txt_ImKK As System.Windows.Forms.TextBox
    Public WithEvents MDB_MWD_label_ImKK As System.Windows.Forms.Label
    Friend WithEvents Label_ImKK_Modell As System.Windows.Forms.Label
    Public WithEvents MDB_DataGrid_ImKK As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Public WithEvents MDB_MWD_Button_Steif_Eingabe As System.Windows.Forms.Button
    Public WithEvents MDB_MWD_Button_Kaelte_Eingabe As System.Windows.Forms.Button
End Class
