Partial Class F_RDO_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim ChartArea8 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label300.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label300.Location = New System.Drawing.Point(287, 152)
        Me.Label300.Name = "Label300"
        Me.Label300.Size = New System.Drawing.Size(9, 10)
        Me.Label300.TabIndex = 49
        Me.Label300.Text = "2"
        Me.RStO_txt_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_f2.Location = New System.Drawing.Point(335, 141)
        Me.RStO_txt_f2.Name = "RStO_txt_f2"
        Me.RStO_txt_f2.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_f2.TabIndex = 48
        Me.Label301.AutoSize = True
        Me.Label301.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label301.Location = New System.Drawing.Point(279, 144)
        Me.Label301.Name = "Label301"
        Me.Label301.Size = New System.Drawing.Size(33, 16)
        Me.Label301.TabIndex = 47
        Me.Label301.Text = "f    :"
        Me.Label302.AutoSize = True
        Me.Label302.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label302.Location = New System.Drawing.Point(287, 123)
        Me.Label302.Name = "Label302"
        Me.Label302.Size = New System.Drawing.Size(9, 10)
        Me.Label302.TabIndex = 46
        Me.Label302.Text = "1"
        Me.RStO_txt_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_f1.Location = New System.Drawing.Point(335, 112)
        Me.RStO_txt_f1.Name = "RStO_txt_f1"
        Me.RStO_txt_f1.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_f1.TabIndex = 45
        Me.Label303.AutoSize = True
        Me.Label303.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label303.Location = New System.Drawing.Point(279, 115)
        Me.Label303.Name = "Label303"
        Me.Label303.Size = New System.Drawing.Size(33, 16)
        Me.Label303.TabIndex = 44
        Me.Label303.Text = "f    :"
        Me.Label304.AutoSize = True
        Me.Label304.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label304.Location = New System.Drawing.Point(287, 65)
        Me.Label304.Name = "Label304"
        Me.Label304.Size = New System.Drawing.Size(10, 10)
        Me.Label304.TabIndex = 43
        Me.Label304.Text = "A"
        Me.RStO_txt_fa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_fa.Location = New System.Drawing.Point(335, 54)
        Me.RStO_txt_fa.Name = "RStO_txt_fa"
        Me.RStO_txt_fa.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_fa.TabIndex = 42
        Me.Label305.AutoSize = True
        Me.Label305.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label305.Location = New System.Drawing.Point(279, 57)
        Me.Label305.Name = "Label305"
        Me.Label305.Size = New System.Drawing.Size(33, 16)
        Me.Label305.TabIndex = 41
        Me.Label305.Text = "f    :"
        Me.Label306.AutoSize = True
        Me.Label306.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label306.Location = New System.Drawing.Point(34, 56)
        Me.Label306.Name = "Label306"
        Me.Label306.Size = New System.Drawing.Size(20, 10)
        Me.Label306.TabIndex = 40
        Me.Label306.Text = "(SV)"
        Me.RStO_txt_DTVSV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_DTVSV.Location = New System.Drawing.Point(80, 54)
        Me.RStO_txt_DTVSV.Name = "RStO_txt_DTVSV"
        Me.RStO_txt_DTVSV.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_DTVSV.TabIndex = 39
        Me.Label307.AutoSize = True
        Me.Label307.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label307.Location = New System.Drawing.Point(6, 57)
        Me.Label307.Name = "Label307"
        Me.Label307.Size = New System.Drawing.Size(57, 16)
        Me.Label307.TabIndex = 38
        Me.Label307.Text = "DTV     :"
        '
        'Panel_RStO_2
        '
        Me.Panel_RStO_2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_RStO_2.Controls.Add(Me.TableLayoutPanel_RStO_2a)
        Me.Panel_RStO_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RStO_2.Location = New System.Drawing.Point(0, 0)
        Me.Panel_RStO_2.Name = "Panel_RStO_2"
        Me.Panel_RStO_2.Size = New System.Drawing.Size(834, 572)
        Me.Panel_RStO_2.TabIndex = 118
        '
        'TableLayoutPanel_RStO_2a
        '
        Me.TableLayoutPanel_RStO_2a.ColumnCount = 1
        Me.TableLayoutPanel_RStO_2a.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_RStO_2a.Controls.Add(Me.Panel_RStO_2a1, 0, 0)
        Me.TableLayoutPanel_RStO_2a.Controls.Add(Me.Panel_RStO_2a2, 0, 1)
        Me.TableLayoutPanel_RStO_2a.Controls.Add(Me.Panel_RStO_2a3, 0, 2)
        Me.TableLayoutPanel_RStO_2a.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel_RStO_2a.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel_RStO_2a.Name = "TableLayoutPanel_RStO_2a"
        Me.TableLayoutPanel_RStO_2a.RowCount = 3
        Me.TableLayoutPanel_RStO_2a.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 195.0!))
        Me.TableLayoutPanel_RStO_2a.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 125.0!))
        Me.TableLayoutPanel_RStO_2a.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel_RStO_2a.Size = New System.Drawing.Size(830, 568)
        Me.TableLayoutPanel_RStO_2a.TabIndex = 0
        '
        'Panel_RStO_2a1
        '
        Me.Panel_RStO_2a1.Controls.Add(Me.RSTO_Panel_EDTA)
        Me.Panel_RStO_2a1.Controls.Add(Me.RStO_Button_DTA_ALK)
        Me.Panel_RStO_2a1.Controls.Add(Me.RStO_Button_DTA_manuell)
        Me.Panel_RStO_2a1.Controls.Add(Me.RStO_Label_Meth22)
        Me.Panel_RStO_2a1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RStO_2a1.Location = New System.Drawing.Point(3, 3)
        Me.Panel_RStO_2a1.Name = "Panel_RStO_2a1"
        Me.Panel_RStO_2a1.Size = New System.Drawing.Size(824, 189)
        Me.Panel_RStO_2a1.TabIndex = 0
        '
        'RSTO_Panel_EDTA
        '
        Me.RSTO_Panel_EDTA.Controls.Add(Me.RStO_Panel_EDTA_ALK)
        Me.RSTO_Panel_EDTA.Controls.Add(Me.RStO_Panel_EDTA_Manuell)
        Me.RSTO_Panel_EDTA.Location = New System.Drawing.Point(3, 82)
        Me.RSTO_Panel_EDTA.Name = "RSTO_Panel_EDTA"
        Me.RSTO_Panel_EDTA.Size = New System.Drawing.Size(711, 97)
        Me.RSTO_Panel_EDTA.TabIndex = 121
        '
        'RStO_Panel_EDTA_ALK
        '
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_Button_EDTA_fA)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label4)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label5)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_ComboBox_EDTA_ALK)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_txt_fA_DTA)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label16)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_Button_EDTA_DTV)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label1)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.RStO_txt_DTVSV_DTA)
        Me.RStO_Panel_EDTA_ALK.Controls.Add(Me.Label2)
        Me.RStO_Panel_EDTA_ALK.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RStO_Panel_EDTA_ALK.Location = New System.Drawing.Point(0, 0)
        Me.RStO_Panel_EDTA_ALK.Name = "RStO_Panel_EDTA_ALK"
        Me.RStO_Panel_EDTA_ALK.Size = New System.Drawing.Size(711, 97)
        Me.RStO_Panel_EDTA_ALK.TabIndex = 0
        '
        'RStO_Button_EDTA_fA
        '
        Me.RStO_Button_EDTA_fA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_EDTA_fA.Location = New System.Drawing.Point(332, 70)
        Me.RStO_Button_EDTA_fA.Name = "RStO_Button_EDTA_fA"
        Me.RStO_Button_EDTA_fA.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_EDTA_fA.TabIndex = 125
        Me.RStO_Button_EDTA_fA.Text = "..."
        Me.RStO_Button_EDTA_fA.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(73, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 16)
        Me.Label4.TabIndex = 67
        Me.Label4.Text = "Achslastkollektiv :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(151, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(10, 10)
        Me.Label5.TabIndex = 124
        Me.Label5.Text = "A"
        '
        'RStO_ComboBox_EDTA_ALK
        '
        Me.RStO_ComboBox_EDTA_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RStO_ComboBox_EDTA_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_ComboBox_EDTA_ALK.FormattingEnabled = True
        Me.RStO_ComboBox_EDTA_ALK.Location = New System.Drawing.Point(199, 40)
        Me.RStO_ComboBox_EDTA_ALK.Name = "RStO_ComboBox_EDTA_ALK"
        Me.RStO_ComboBox_EDTA_ALK.Size = New System.Drawing.Size(266, 24)
        Me.RStO_ComboBox_EDTA_ALK.TabIndex = 66
        '
        'RStO_txt_fA_DTA
        '
        Me.RStO_txt_fA_DTA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_fA_DTA.Location = New System.Drawing.Point(199, 70)
        Me.RStO_txt_fA_DTA.Name = "RStO_txt_fA_DTA"
        Me.RStO_txt_fA_DTA.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_fA_DTA.TabIndex = 123
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(143, 73)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(33, 16)
        Me.Label16.TabIndex = 122
        Me.Label16.Text = "f    :"
        '
        'RStO_Button_EDTA_DTV
        '
        Me.RStO_Button_EDTA_DTV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_EDTA_DTV.Location = New System.Drawing.Point(332, 10)
        Me.RStO_Button_EDTA_DTV.Name = "RStO_Button_EDTA_DTV"
        Me.RStO_Button_EDTA_DTV.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_EDTA_DTV.TabIndex = 65
        Me.RStO_Button_EDTA_DTV.Text = "..."
        Me.RStO_Button_EDTA_DTV.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(153, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(20, 10)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "(SV)"
        '
        'RStO_txt_DTVSV_DTA
        '
        Me.RStO_txt_DTVSV_DTA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_DTVSV_DTA.Location = New System.Drawing.Point(199, 10)
        Me.RStO_txt_DTVSV_DTA.Name = "RStO_txt_DTVSV_DTA"
        Me.RStO_txt_DTVSV_DTA.Size = New System.Drawing.Size(124, 23)
        Me.RStO_txt_DTVSV_DTA.TabIndex = 63
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(125, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 16)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "DTV     :"
        '
        'RStO_Panel_EDTA_Manuell
        '
        Me.RStO_Panel_EDTA_Manuell.Controls.Add(Me.RStO_Label_Anz_LK)
        Me.RStO_Panel_EDTA_Manuell.Controls.Add(Me.RStO_Num_LK)
        Me.RStO_Panel_EDTA_Manuell.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RStO_Panel_EDTA_Manuell.Location = New System.Drawing.Point(0, 0)
        Me.RStO_Panel_EDTA_Manuell.Name = "RStO_Panel_EDTA_Manuell"
        Me.RStO_Panel_EDTA_Manuell.Size = New System.Drawing.Size(711, 97)
        Me.RStO_Panel_EDTA_Manuell.TabIndex = 0
        '
        'RStO_Label_Anz_LK
        '
        Me.RStO_Label_Anz_LK.AutoSize = True
        Me.RStO_Label_Anz_LK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Anz_LK.Location = New System.Drawing.Point(9, 29)
        Me.RStO_Label_Anz_LK.Name = "RStO_Label_Anz_LK"
        Me.RStO_Label_Anz_LK.Size = New System.Drawing.Size(124, 16)
        Me.RStO_Label_Anz_LK.TabIndex = 114
        Me.RStO_Label_Anz_LK.Text = "Anzahl Lastklassen :"
        '
        'RStO_Num_LK
        '
        Me.RStO_Num_LK.Location = New System.Drawing.Point(173, 25)
        Me.RStO_Num_LK.Name = "RStO_Num_LK"
        Me.RStO_Num_LK.Size = New System.Drawing.Size(66, 23)
        Me.RStO_Num_LK.TabIndex = 113
        '
        'RStO_Button_DTA_ALK
        '
        Me.RStO_Button_DTA_ALK.BackColor = System.Drawing.Color.Gainsboro
        Me.RStO_Button_DTA_ALK.Location = New System.Drawing.Point(202, 43)
        Me.RStO_Button_DTA_ALK.Name = "RStO_Button_DTA_ALK"
        Me.RStO_Button_DTA_ALK.Size = New System.Drawing.Size(182, 31)
        Me.RStO_Button_DTA_ALK.TabIndex = 120
        Me.RStO_Button_DTA_ALK.Text = "DTA über ALK"
        Me.RStO_Button_DTA_ALK.UseVisualStyleBackColor = False
        '
        'RStO_Button_DTA_manuell
        '
        Me.RStO_Button_DTA_manuell.BackColor = System.Drawing.Color.Gainsboro
        Me.RStO_Button_DTA_manuell.Location = New System.Drawing.Point(12, 43)
        Me.RStO_Button_DTA_manuell.Name = "RStO_Button_DTA_manuell"
        Me.RStO_Button_DTA_manuell.Size = New System.Drawing.Size(182, 31)
        Me.RStO_Button_DTA_manuell.TabIndex = 119
        Me.RStO_Button_DTA_manuell.Text = "DTA manuell eingeben"
        Me.RStO_Button_DTA_manuell.UseVisualStyleBackColor = False
        '
        'RStO_Label_Meth22
        '
        Me.RStO_Label_Meth22.AutoSize = True
        Me.RStO_Label_Meth22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Meth22.Location = New System.Drawing.Point(12, 19)
        Me.RStO_Label_Meth22.Name = "RStO_Label_Meth22"
        Me.RStO_Label_Meth22.Size = New System.Drawing.Size(350, 16)
        Me.RStO_Label_Meth22.TabIndex = 118
        Me.RStO_Label_Meth22.Text = "Bestimmung der dim.-rel. Beanspr. B nach Methode 2"
        '
        'Panel_RStO_2a2
        '
        Me.Panel_RStO_2a2.Controls.Add(Me.RStO_DataGrid_EDTA)
        Me.Panel_RStO_2a2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RStO_2a2.Location = New System.Drawing.Point(15, 200)
        Me.Panel_RStO_2a2.Margin = New System.Windows.Forms.Padding(15, 5, 3, 3)
        Me.Panel_RStO_2a2.Name = "Panel_RStO_2a2"
        Me.Panel_RStO_2a2.Size = New System.Drawing.Size(812, 117)
        Me.Panel_RStO_2a2.TabIndex = 1
        '
        'RStO_DataGrid_EDTA
        '
        Me.RStO_DataGrid_EDTA.AllowUserToAddRows = False
        Me.RStO_DataGrid_EDTA.AllowUserToDeleteRows = False
        Me.RStO_DataGrid_EDTA.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.RStO_DataGrid_EDTA.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.RStO_DataGrid_EDTA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.RStO_DataGrid_EDTA.ColumnHeadersVisible = False
        Me.RStO_DataGrid_EDTA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column8, Me.Column9, Me.Column10})
        Me.RStO_DataGrid_EDTA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RStO_DataGrid_EDTA.Location = New System.Drawing.Point(0, 0)
        Me.RStO_DataGrid_EDTA.Name = "RStO_DataGrid_EDTA"
        Me.RStO_DataGrid_EDTA.RowHeadersVisible = False
        Me.RStO_DataGrid_EDTA.Size = New System.Drawing.Size(812, 117)
        Me.RStO_DataGrid_EDTA.TabIndex = 113
        '
        'Column8
        '
        Me.Column8.HeaderText = "Column8"
        Me.Column8.Name = "Column8"
        '
        'Column9
        '
        Me.Column9.HeaderText = "Column9"
        Me.Column9.Name = "Column9"
        '
        'Column10
        '
        Me.Column10.HeaderText = "Column10"
        Me.Column10.Name = "Column10"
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
        Me.Panel_RStO_2a3.Controls.Add(Me.Label8)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_fz_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label9)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label10)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_f3_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label11)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label12)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_f2_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label13)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label14)
        Me.Panel_RStO_2a3.Controls.Add(Me.RStO_TextBox_f1_M22)
        Me.Panel_RStO_2a3.Controls.Add(Me.Label15)
        Me.Panel_RStO_2a3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RStO_2a3.Location = New System.Drawing.Point(3, 323)
        Me.Panel_RStO_2a3.Name = "Panel_RStO_2a3"
        Me.Panel_RStO_2a3.Size = New System.Drawing.Size(824, 242)
        Me.Panel_RStO_2a3.TabIndex = 2
        '
        'RStO_Label_JdVF_M22
        '
        Me.RStO_Label_JdVF_M22.AutoSize = True
        Me.RStO_Label_JdVF_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_JdVF_M22.Location = New System.Drawing.Point(44, 125)
        Me.RStO_Label_JdVF_M22.Name = "RStO_Label_JdVF_M22"
        Me.RStO_Label_JdVF_M22.Size = New System.Drawing.Size(166, 16)
        Me.RStO_Label_JdVF_M22.TabIndex = 78
        Me.RStO_Label_JdVF_M22.Text = "Jahr der Verkehrsfreigabe :"
        '
        'RStO_Button_ber_M22
        '
        Me.RStO_Button_ber_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_ber_M22.Location = New System.Drawing.Point(335, 185)
        Me.RStO_Button_ber_M22.Name = "RStO_Button_ber_M22"
        Me.RStO_Button_ber_M22.Size = New System.Drawing.Size(90, 23)
        Me.RStO_Button_ber_M22.TabIndex = 133
        Me.RStO_Button_ber_M22.Text = "berechnen"
        Me.RStO_Button_ber_M22.UseVisualStyleBackColor = True
        '
        'RStO_txt_JdVF_M22
        '
        Me.RStO_txt_JdVF_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_JdVF_M22.Location = New System.Drawing.Point(236, 122)
        Me.RStO_txt_JdVF_M22.Name = "RStO_txt_JdVF_M22"
        Me.RStO_txt_JdVF_M22.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_JdVF_M22.TabIndex = 77
        '
        'RStO_Label_ND_M22
        '
        Me.RStO_Label_ND_M22.AutoSize = True
        Me.RStO_Label_ND_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_ND_M22.Location = New System.Drawing.Point(43, 157)
        Me.RStO_Label_ND_M22.Name = "RStO_Label_ND_M22"
        Me.RStO_Label_ND_M22.Size = New System.Drawing.Size(151, 16)
        Me.RStO_Label_ND_M22.TabIndex = 132
        Me.RStO_Label_ND_M22.Text = "Nutzungsdauer  [Jahre] :"
        '
        'RStO_TextBox_ND_M22
        '
        Me.RStO_TextBox_ND_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_TextBox_ND_M22.Location = New System.Drawing.Point(236, 152)
        Me.RStO_TextBox_ND_M22.Name = "RStO_TextBox_ND_M22"
        Me.RStO_TextBox_ND_M22.Size = New System.Drawing.Size(90, 23)
        Me.RStO_TextBox_ND_M22.TabIndex = 131
        Me.RStO_TextBox_ND_M22.Text = "30"
        '
        'RStO_Label_zuBKL_M22
        '
        Me.RStO_Label_zuBKL_M22.AutoSize = True
        Me.RStO_Label_zuBKL_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_zuBKL_M22.Location = New System.Drawing.Point(43, 215)
        Me.RStO_Label_zuBKL_M22.Name = "RStO_Label_zuBKL_M22"
        Me.RStO_Label_zuBKL_M22.Size = New System.Drawing.Size(180, 16)
        Me.RStO_Label_zuBKL_M22.TabIndex = 130
        Me.RStO_Label_zuBKL_M22.Text = "zugehörige Belastungsklasse :"
        '
        'RStO_TextBox_BK_M22
        '
        Me.RStO_TextBox_BK_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_TextBox_BK_M22.Location = New System.Drawing.Point(236, 210)
        Me.RStO_TextBox_BK_M22.Name = "RStO_TextBox_BK_M22"
        Me.RStO_TextBox_BK_M22.ReadOnly = True
        Me.RStO_TextBox_BK_M22.Size = New System.Drawing.Size(90, 23)
        Me.RStO_TextBox_BK_M22.TabIndex = 129
        '
        'RStO_Label_BZahl_M22
        '
        Me.RStO_Label_BZahl_M22.AutoSize = True
        Me.RStO_Label_BZahl_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_BZahl_M22.Location = New System.Drawing.Point(43, 186)
        Me.RStO_Label_BZahl_M22.Name = "RStO_Label_BZahl_M22"
        Me.RStO_Label_BZahl_M22.Size = New System.Drawing.Size(57, 16)
        Me.RStO_Label_BZahl_M22.TabIndex = 128
        Me.RStO_Label_BZahl_M22.Text = "B-Zahl  :"
        '
        'RStO_TextBox_BZahl_M22
        '
        Me.RStO_TextBox_BZahl_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_TextBox_BZahl_M22.Location = New System.Drawing.Point(164, 183)
        Me.RStO_TextBox_BZahl_M22.Name = "RStO_TextBox_BZahl_M22"
        Me.RStO_TextBox_BZahl_M22.ReadOnly = True
        Me.RStO_TextBox_BZahl_M22.Size = New System.Drawing.Size(162, 23)
        Me.RStO_TextBox_BZahl_M22.TabIndex = 127
        '
        'RStO_Button_fz_M22
        '
        Me.RStO_Button_fz_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_fz_M22.Location = New System.Drawing.Point(335, 92)
        Me.RStO_Button_fz_M22.Name = "RStO_Button_fz_M22"
        Me.RStO_Button_fz_M22.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_fz_M22.TabIndex = 126
        Me.RStO_Button_fz_M22.Text = "..."
        Me.RStO_Button_fz_M22.UseVisualStyleBackColor = True
        '
        'RStO_Button_f3_M22
        '
        Me.RStO_Button_f3_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_f3_M22.Location = New System.Drawing.Point(335, 63)
        Me.RStO_Button_f3_M22.Name = "RStO_Button_f3_M22"
        Me.RStO_Button_f3_M22.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_f3_M22.TabIndex = 125
        Me.RStO_Button_f3_M22.Text = "..."
        Me.RStO_Button_f3_M22.UseVisualStyleBackColor = True
        '
        'RStO_Button_f2_M22
        '
        Me.RStO_Button_f2_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_f2_M22.Location = New System.Drawing.Point(335, 34)
        Me.RStO_Button_f2_M22.Name = "RStO_Button_f2_M22"
        Me.RStO_Button_f2_M22.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_f2_M22.TabIndex = 124
        Me.RStO_Button_f2_M22.Text = "..."
        Me.RStO_Button_f2_M22.UseVisualStyleBackColor = True
        '
        'RStO_Button_f1_M22
        '
        Me.RStO_Button_f1_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_f1_M22.Location = New System.Drawing.Point(335, 3)
        Me.RStO_Button_f1_M22.Name = "RStO_Button_f1_M22"
        Me.RStO_Button_f1_M22.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_f1_M22.TabIndex = 123
        Me.RStO_Button_f1_M22.Text = "..."
        Me.RStO_Button_f1_M22.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(155, 103)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(9, 10)
        Me.Label8.TabIndex = 122
        Me.Label8.Text = "Z"
        '
        'RStO_TextBox_fz_M22
        '
        Me.RStO_TextBox_fz_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_TextBox_fz_M22.Location = New System.Drawing.Point(202, 92)
        Me.RStO_TextBox_fz_M22.Name = "RStO_TextBox_fz_M22"
        Me.RStO_TextBox_fz_M22.Size = New System.Drawing.Size(124, 23)
        Me.RStO_TextBox_fz_M22.TabIndex = 121
        Me.RStO_TextBox_fz_M22.Text = "0"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(145, 95)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(36, 16)
        Me.Label9.TabIndex = 120
        Me.Label9.Text = "p    :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(154, 74)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(9, 10)
        Me.Label10.TabIndex = 119
        Me.Label10.Text = "3"
        '
        'RStO_TextBox_f3_M22
        '
        Me.RStO_TextBox_f3_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_TextBox_f3_M22.Location = New System.Drawing.Point(202, 63)
        Me.RStO_TextBox_f3_M22.Name = "RStO_TextBox_f3_M22"
        Me.RStO_TextBox_f3_M22.Size = New System.Drawing.Size(124, 23)
        Me.RStO_TextBox_f3_M22.TabIndex = 118
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(146, 66)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(33, 16)
        Me.Label11.TabIndex = 117
        Me.Label11.Text = "f    :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(154, 45)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(9, 10)
        Me.Label12.TabIndex = 116
        Me.Label12.Text = "2"
        '
        'RStO_TextBox_f2_M22
        '
        Me.RStO_TextBox_f2_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_TextBox_f2_M22.Location = New System.Drawing.Point(202, 34)
        Me.RStO_TextBox_f2_M22.Name = "RStO_TextBox_f2_M22"
        Me.RStO_TextBox_f2_M22.Size = New System.Drawing.Size(124, 23)
        Me.RStO_TextBox_f2_M22.TabIndex = 115
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(146, 37)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(33, 16)
        Me.Label13.TabIndex = 114
        Me.Label13.Text = "f    :"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(154, 16)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(9, 10)
        Me.Label14.TabIndex = 113
        Me.Label14.Text = "1"
        '
        'RStO_TextBox_f1_M22
        '
        Me.RStO_TextBox_f1_M22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_TextBox_f1_M22.Location = New System.Drawing.Point(202, 5)
        Me.RStO_TextBox_f1_M22.Name = "RStO_TextBox_f1_M22"
        Me.RStO_TextBox_f1_M22.Size = New System.Drawing.Size(124, 23)
        Me.RStO_TextBox_f1_M22.TabIndex = 112
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(146, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(33, 16)
        Me.Label15.TabIndex = 111
        Me.Label15.Text = "f    :"
        '
        'Panel_5_DimErg
        '
        Me.Panel_5_DimErg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_5_DimErg.Controls.Add(Me.GroupBox_Erg)
        Me.Panel_5_DimErg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_5_DimErg.Location = New System.Drawing.Point(0, 0)
        Me.Panel_5_DimErg.Name = "Panel_5_DimErg"
        Me.Panel_5_DimErg.Size = New System.Drawing.Size(834, 572)
        Me.Panel_5_DimErg.TabIndex = 17
        '
        'GroupBox_Erg
        '
        Me.GroupBox_Erg.Controls.Add(Me.DataGrid_Erg_Eingangsdaten)
        Me.GroupBox_Erg.Controls.Add(Me.TextBox_AW_NP)
        Me.GroupBox_Erg.Controls.Add(Me.Combo_NP)
        Me.GroupBox_Erg.Controls.Add(Me.Label_Erg_Ausgabe_NP)
        Me.GroupBox_Erg.Controls.Add(Me.Label_Erg_Ermüdungsstatus)
        Me.GroupBox_Erg.Controls.Add(Me.Chart_Erg)
        Me.GroupBox_Erg.Controls.Add(Me.DataGrid_Erg)
        Me.GroupBox_Erg.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Erg.Location = New System.Drawing.Point(9, 21)
        Me.GroupBox_Erg.Name = "GroupBox_Erg"
        Me.GroupBox_Erg.Size = New System.Drawing.Size(815, 544)
        Me.GroupBox_Erg.TabIndex = 0
        Me.GroupBox_Erg.TabStop = False
        Me.GroupBox_Erg.Text = "Ergebnis der Dimensionierungsberechnung"
        '
        'DataGrid_Erg_Eingangsdaten
        '
        Me.DataGrid_Erg_Eingangsdaten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_Erg_Eingangsdaten.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_Erg_Eingangsdaten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Erg_Eingangsdaten.ColumnHeadersVisible = False
        Me.DataGrid_Erg_Eingangsdaten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column6, Me.Column7})
        Me.DataGrid_Erg_Eingangsdaten.Location = New System.Drawing.Point(403, 327)
        Me.DataGrid_Erg_Eingangsdaten.Name = "DataGrid_Erg_Eingangsdaten"
        Me.DataGrid_Erg_Eingangsdaten.RowHeadersVisible = False
        Me.DataGrid_Erg_Eingangsdaten.Size = New System.Drawing.Size(405, 192)
        Me.DataGrid_Erg_Eingangsdaten.TabIndex = 28
        '
        'Column6
        '
        Me.Column6.HeaderText = "Column6"
        Me.Column6.Name = "Column6"
        Me.Column6.Width = 180
        '
        'Column7
        '
        Me.Column7.HeaderText = "Column7"
        Me.Column7.Name = "Column7"
        Me.Column7.Width = 220
        '
        'TextBox_AW_NP
        '
        Me.TextBox_AW_NP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_AW_NP.Location = New System.Drawing.Point(296, 24)
        Me.TextBox_AW_NP.Name = "TextBox_AW_NP"
        Me.TextBox_AW_NP.ReadOnly = True
        Me.TextBox_AW_NP.Size = New System.Drawing.Size(89, 23)
        Me.TextBox_AW_NP.TabIndex = 27
        '
        'Combo_NP
        '
        Me.Combo_NP.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_NP.FormattingEnabled = True
        Me.Combo_NP.Location = New System.Drawing.Point(201, 24)
        Me.Combo_NP.Name = "Combo_NP"
        Me.Combo_NP.Size = New System.Drawing.Size(89, 24)
        Me.Combo_NP.TabIndex = 26
        '
        'Label_Erg_Ausgabe_NP
        '
        Me.Label_Erg_Ausgabe_NP.AutoSize = True
        Me.Label_Erg_Ausgabe_NP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Erg_Ausgabe_NP.Location = New System.Drawing.Point(6, 27)
        Me.Label_Erg_Ausgabe_NP.Name = "Label_Erg_Ausgabe_NP"
        Me.Label_Erg_Ausgabe_NP.Size = New System.Drawing.Size(171, 16)
        Me.Label_Erg_Ausgabe_NP.TabIndex = 25
        Me.Label_Erg_Ausgabe_NP.Text = "Ausgabe für Nachweispunkt:"
        '
        'Label_Erg_Ermüdungsstatus
        '
        Me.Label_Erg_Ermüdungsstatus.AutoSize = True
        Me.Label_Erg_Ermüdungsstatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Erg_Ermüdungsstatus.Location = New System.Drawing.Point(405, 29)
        Me.Label_Erg_Ermüdungsstatus.Name = "Label_Erg_Ermüdungsstatus"
        Me.Label_Erg_Ermüdungsstatus.Size = New System.Drawing.Size(106, 16)
        Me.Label_Erg_Ermüdungsstatus.TabIndex = 9
        Me.Label_Erg_Ermüdungsstatus.Text = "Ermüdungsstatus"
        '
        'Chart_Erg
        '
        ChartArea8.AxisX.Title = "Nutzungszeitraum [Jahre]"
        ChartArea8.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea8.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea8.Name = "ChartArea1"
        Me.Chart_Erg.ChartAreas.Add(ChartArea8)
        Me.Chart_Erg.Cursor = System.Windows.Forms.Cursors.Hand
        Legend6.DockedToChartArea = "ChartArea1"
        Legend6.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend6.IsTextAutoFit = False
        Legend6.Name = "Legend1"
        Legend6.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart_Erg.Legends.Add(Legend6)
        Me.Chart_Erg.Location = New System.Drawing.Point(403, 56)
        Me.Chart_Erg.Name = "Chart_Erg"
        Series6.BorderWidth = 2
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Color = System.Drawing.Color.Blue
        Series6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series6.Legend = "Legend1"
        Series6.Name = "Ermüdungsstatus"
        Me.Chart_Erg.Series.Add(Series6)
        Me.Chart_Erg.Size = New System.Drawing.Size(405, 265)
        Me.Chart_Erg.TabIndex = 8
        Me.Chart_Erg.Text = "Chart1"
        '
        'DataGrid_Erg
        '
        Me.DataGrid_Erg.AllowUserToAddRows = False
        Me.DataGrid_Erg.AllowUserToDeleteRows = False
        Me.DataGrid_Erg.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_Erg.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle11
        Me.DataGrid_Erg.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Erg.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn10, Me.DataGridViewTextBoxColumn11, Me.DataGridViewTextBoxColumn15, Me.DataGridViewTextBoxColumn17})
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle12.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle12.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_Erg.DefaultCellStyle = DataGridViewCellStyle12
        Me.DataGrid_Erg.Location = New System.Drawing.Point(9, 56)
        Me.DataGrid_Erg.Name = "DataGrid_Erg"
        Me.DataGrid_Erg.RowHeadersVisible = False
        Me.DataGrid_Erg.Size = New System.Drawing.Size(388, 463)
        Me.DataGrid_Erg.TabIndex = 1
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.HeaderText = "Nutz.-Jahr"
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn10.Width = 70
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.HeaderText = "Achsübergänge"
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        Me.DataGridViewTextBoxColumn11.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.HeaderText = "Summe AÜ"
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.HeaderText = "Erm.-Status"
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        Me.DataGridViewTextBoxColumn17.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn17.Width = 80
        '
        'Panel_RStO_4
        '
        Me.Panel_RStO_4.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_RStO_4.Controls.Add(Me.RStO_GroupBox_Vorschau)
        Me.Panel_RStO_4.Controls.Add(Me.RStO_GroupBox_KAufbau)
        Me.Panel_RStO_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RStO_4.Location = New System.Drawing.Point(0, 0)
        Me.Panel_RStO_4.Name = "Panel_RStO_4"
        Me.Panel_RStO_4.Size = New System.Drawing.Size(834, 572)
        Me.Panel_RStO_4.TabIndex = 76
        '
        'RStO_GroupBox_Vorschau
        '
        Me.RStO_GroupBox_Vorschau.Controls.Add(Me.RStO_PicBox_Vorschau)
        Me.RStO_GroupBox_Vorschau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_GroupBox_Vorschau.Location = New System.Drawing.Point(12, 188)
        Me.RStO_GroupBox_Vorschau.Name = "RStO_GroupBox_Vorschau"
        Me.RStO_GroupBox_Vorschau.Padding = New System.Windows.Forms.Padding(0)
        Me.RStO_GroupBox_Vorschau.Size = New System.Drawing.Size(312, 371)
        Me.RStO_GroupBox_Vorschau.TabIndex = 28
        Me.RStO_GroupBox_Vorschau.TabStop = False
        Me.RStO_GroupBox_Vorschau.Text = "Vorschau"
        '
        'RStO_PicBox_Vorschau
        '
        Me.RStO_PicBox_Vorschau.Location = New System.Drawing.Point(3, 16)
        Me.RStO_PicBox_Vorschau.Name = "RStO_PicBox_Vorschau"
        Me.RStO_PicBox_Vorschau.Size = New System.Drawing.Size(306, 352)
        Me.RStO_PicBox_Vorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.RStO_PicBox_Vorschau.TabIndex = 0
        Me.RStO_PicBox_Vorschau.TabStop = False
        '
        'RStO_GroupBox_KAufbau
        '
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.Label117)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_MDicke_KAufbau)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_txt_Dicke_FSO)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_Combo_Auswahl_wKS)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_wKS)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_BKL_KAufbau)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_Combo_Auswahl_BK)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RSTO_Combo_Auswahl_BW)
        Me.RStO_GroupBox_KAufbau.Controls.Add(Me.RStO_Label_Bauweise)
        Me.RStO_GroupBox_KAufbau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_GroupBox_KAufbau.Location = New System.Drawing.Point(12, 21)
        Me.RStO_GroupBox_KAufbau.Name = "RStO_GroupBox_KAufbau"
        Me.RStO_GroupBox_KAufbau.Size = New System.Drawing.Size(570, 157)
        Me.RStO_GroupBox_KAufbau.TabIndex = 27
        Me.RStO_GroupBox_KAufbau.TabStop = False
        Me.RStO_GroupBox_KAufbau.Text = "Konstruktionsaufbau"
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label117.Location = New System.Drawing.Point(290, 113)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(25, 16)
        Me.Label117.TabIndex = 40
        Me.Label117.Text = "cm"
        '
        'RStO_Label_MDicke_KAufbau
        '
        Me.RStO_Label_MDicke_KAufbau.AutoSize = True
        Me.RStO_Label_MDicke_KAufbau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_MDicke_KAufbau.Location = New System.Drawing.Point(6, 113)
        Me.RStO_Label_MDicke_KAufbau.Name = "RStO_Label_MDicke_KAufbau"
        Me.RStO_Label_MDicke_KAufbau.Size = New System.Drawing.Size(143, 16)
        Me.RStO_Label_MDicke_KAufbau.TabIndex = 39
        Me.RStO_Label_MDicke_KAufbau.Text = "Mindestdicke Oberbau :"
        '
        'RSTO_txt_Dicke_FSO
        '
        Me.RSTO_txt_Dicke_FSO.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSTO_txt_Dicke_FSO.Location = New System.Drawing.Point(176, 110)
        Me.RSTO_txt_Dicke_FSO.Name = "RSTO_txt_Dicke_FSO"
        Me.RSTO_txt_Dicke_FSO.ReadOnly = True
        Me.RSTO_txt_Dicke_FSO.Size = New System.Drawing.Size(108, 23)
        Me.RSTO_txt_Dicke_FSO.TabIndex = 38
        '
        'RSTO_Combo_Auswahl_wKS
        '
        Me.RSTO_Combo_Auswahl_wKS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RSTO_Combo_Auswahl_wKS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSTO_Combo_Auswahl_wKS.FormattingEnabled = True
        Me.RSTO_Combo_Auswahl_wKS.Items.AddRange(New Object() {"nur Frostschutzschicht ", "hydraulisch geb. Tragschicht auf Frostschutzschicht ", "Schottertragschicht auf Frostschutzschicht", "Kiestragschicht auf Frostschutzschicht", "STS oder KTS auf frostunempf. Material", "Dränbetontragschicht auf Frostschutzschicht"})
        Me.RSTO_Combo_Auswahl_wKS.Location = New System.Drawing.Point(176, 80)
        Me.RSTO_Combo_Auswahl_wKS.Name = "RSTO_Combo_Auswahl_wKS"
        Me.RSTO_Combo_Auswahl_wKS.Size = New System.Drawing.Size(388, 24)
        Me.RSTO_Combo_Auswahl_wKS.TabIndex = 29
        '
        'RStO_Label_wKS
        '
        Me.RStO_Label_wKS.AutoSize = True
        Me.RStO_Label_wKS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_wKS.Location = New System.Drawing.Point(6, 83)
        Me.RStO_Label_wKS.Name = "RStO_Label_wKS"
        Me.RStO_Label_wKS.Size = New System.Drawing.Size(164, 16)
        Me.RStO_Label_wKS.TabIndex = 28
        Me.RStO_Label_wKS.Text = "weitere Konstr.-Schichten :"
        '
        'RStO_Label_BKL_KAufbau
        '
        Me.RStO_Label_BKL_KAufbau.AutoSize = True
        Me.RStO_Label_BKL_KAufbau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_BKL_KAufbau.Location = New System.Drawing.Point(6, 53)
        Me.RStO_Label_BKL_KAufbau.Name = "RStO_Label_BKL_KAufbau"
        Me.RStO_Label_BKL_KAufbau.Size = New System.Drawing.Size(113, 16)
        Me.RStO_Label_BKL_KAufbau.TabIndex = 27
        Me.RStO_Label_BKL_KAufbau.Text = "Belastungsklasse :"
        '
        'RSTO_Combo_Auswahl_BK
        '
        Me.RSTO_Combo_Auswahl_BK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RSTO_Combo_Auswahl_BK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSTO_Combo_Auswahl_BK.FormattingEnabled = True
        Me.RSTO_Combo_Auswahl_BK.Items.AddRange(New Object() {"BK100", "BK32", "BK10", "BK3,2", "BK1,8", "BK1,0", "BK0,3"})
        Me.RSTO_Combo_Auswahl_BK.Location = New System.Drawing.Point(176, 50)
        Me.RSTO_Combo_Auswahl_BK.Name = "RSTO_Combo_Auswahl_BK"
        Me.RSTO_Combo_Auswahl_BK.Size = New System.Drawing.Size(108, 24)
        Me.RSTO_Combo_Auswahl_BK.TabIndex = 26
        '
        'RSTO_Combo_Auswahl_BW
        '
        Me.RSTO_Combo_Auswahl_BW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RSTO_Combo_Auswahl_BW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RSTO_Combo_Auswahl_BW.FormattingEnabled = True
        Me.RSTO_Combo_Auswahl_BW.Items.AddRange(New Object() {"mit Asphaltdecke (Tafel 1) auf F1-Böden", "mit Betondecke (Tafel 2) auf F1-Böden", "mit Pflasterdecke (Tafel 3) auf F1-Böden", "mit Asphaltdecke (Tafel 1) auf F2- und F3-Untergrund/Unterbau", "mit Betondecke (Tafel 2) auf F2- und F3-Untergrund/Unterbau", "mit Pflasterdecke (Tafel 3) auf F2- und F3-Untergrund/Unterbau", "mit vollgeb. Oberbau auf F2- und F3-Untergrund/Unterbau"})
        Me.RSTO_Combo_Auswahl_BW.Location = New System.Drawing.Point(176, 20)
        Me.RSTO_Combo_Auswahl_BW.Name = "RSTO_Combo_Auswahl_BW"
        Me.RSTO_Combo_Auswahl_BW.Size = New System.Drawing.Size(388, 24)
        Me.RSTO_Combo_Auswahl_BW.TabIndex = 25
        '
        'RStO_Label_Bauweise
        '
        Me.RStO_Label_Bauweise.AutoSize = True
        Me.RStO_Label_Bauweise.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Bauweise.Location = New System.Drawing.Point(6, 23)
        Me.RStO_Label_Bauweise.Name = "RStO_Label_Bauweise"
        Me.RStO_Label_Bauweise.Size = New System.Drawing.Size(71, 16)
        Me.RStO_Label_Bauweise.TabIndex = 24
        Me.RStO_Label_Bauweise.Text = "Bauweise :"
        '
        'Panel_RStO_3
        '
        Me.Panel_RStO_3.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_RStO_3.Controls.Add(Me.RStO_GroupBox_MDicke)
        Me.Panel_RStO_3.Controls.Add(Me.RStO_GroupBox_MMDicken)
        Me.Panel_RStO_3.Controls.Add(Me.RStO_GroupBox_ADicke)
        Me.Panel_RStO_3.Controls.Add(Me.RStO_Label_Mindestdicke)
        Me.Panel_RStO_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RStO_3.Location = New System.Drawing.Point(0, 0)
        Me.Panel_RStO_3.Name = "Panel_RStO_3"
        Me.Panel_RStO_3.Size = New System.Drawing.Size(834, 572)
        Me.Panel_RStO_3.TabIndex = 0
        '
        'RStO_GroupBox_MDicke
        '
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.RStO_Button_MDuebernehmen)
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.Label295)
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.RStO_txt_MinDicke)
        Me.RStO_GroupBox_MDicke.Controls.Add(Me.RStO_Label_MinDicke)
        Me.RStO_GroupBox_MDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_GroupBox_MDicke.Location = New System.Drawing.Point(15, 416)
        Me.RStO_GroupBox_MDicke.Name = "RStO_GroupBox_MDicke"
        Me.RStO_GroupBox_MDicke.Size = New System.Drawing.Size(710, 87)
        Me.RStO_GroupBox_MDicke.TabIndex = 75
        Me.RStO_GroupBox_MDicke.TabStop = False
        Me.RStO_GroupBox_MDicke.Text = "Mindestdicke des frostsicheren Oberbaus"
        '
        'RStO_Button_MDuebernehmen
        '
        Me.RStO_Button_MDuebernehmen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_MDuebernehmen.Location = New System.Drawing.Point(546, 34)
        Me.RStO_Button_MDuebernehmen.Name = "RStO_Button_MDuebernehmen"
        Me.RStO_Button_MDuebernehmen.Size = New System.Drawing.Size(112, 24)
        Me.RStO_Button_MDuebernehmen.TabIndex = 70
        Me.RStO_Button_MDuebernehmen.Text = "übernehmen"
        Me.RStO_Button_MDuebernehmen.UseVisualStyleBackColor = True
        '
        'Label295
        '
        Me.Label295.AutoSize = True
        Me.Label295.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label295.Location = New System.Drawing.Point(492, 37)
        Me.Label295.Name = "Label295"
        Me.Label295.Size = New System.Drawing.Size(25, 16)
        Me.Label295.TabIndex = 69
        Me.Label295.Text = "cm"
        '
        'RStO_txt_MinDicke
        '
        Me.RStO_txt_MinDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_MinDicke.Location = New System.Drawing.Point(396, 34)
        Me.RStO_txt_MinDicke.Name = "RStO_txt_MinDicke"
        Me.RStO_txt_MinDicke.ReadOnly = True
        Me.RStO_txt_MinDicke.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_MinDicke.TabIndex = 68
        '
        'RStO_Label_MinDicke
        '
        Me.RStO_Label_MinDicke.AutoSize = True
        Me.RStO_Label_MinDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_MinDicke.Location = New System.Drawing.Point(287, 37)
        Me.RStO_Label_MinDicke.Name = "RStO_Label_MinDicke"
        Me.RStO_Label_MinDicke.Size = New System.Drawing.Size(90, 16)
        Me.RStO_Label_MinDicke.TabIndex = 67
        Me.RStO_Label_MinDicke.Text = "Mindestdicke :"
        '
        'RStO_GroupBox_MMDicken
        '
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
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Button_KlimaU)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_KlimaU)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Button_Rand)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_Rand)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_Rand)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Button_Wasser)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_Wasser)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_Wasser)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Button_Grad)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_Grad)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_Grad)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Button_FZone)
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_txt_FZone)
    End Sub

End Class
