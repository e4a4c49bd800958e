Partial Class F_RDO_Main
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        Dim ChartArea9 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend9 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series9 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle45 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle46 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(30, 16)
        Me.Label20.TabIndex = 21
        Me.Label20.Text = "[%]"
        '
        'RDO_Q_TextBox_QV_UnterWahr
        '
        Me.RDO_Q_TextBox_QV_UnterWahr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_TextBox_QV_UnterWahr.Location = New System.Drawing.Point(153, 85)
        Me.RDO_Q_TextBox_QV_UnterWahr.Name = "RDO_Q_TextBox_QV_UnterWahr"
        Me.RDO_Q_TextBox_QV_UnterWahr.Size = New System.Drawing.Size(66, 23)
        Me.RDO_Q_TextBox_QV_UnterWahr.TabIndex = 20
        Me.RDO_Q_TextBox_QV_UnterWahr.Text = "1"
        '
        'RDO_Q_Label_QV_UnterWahr
        '
        Me.RDO_Q_Label_QV_UnterWahr.AutoSize = True
        Me.RDO_Q_Label_QV_UnterWahr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_Label_QV_UnterWahr.Location = New System.Drawing.Point(9, 88)
        Me.RDO_Q_Label_QV_UnterWahr.Name = "RDO_Q_Label_QV_UnterWahr"
        Me.RDO_Q_Label_QV_UnterWahr.Size = New System.Drawing.Size(73, 16)
        Me.RDO_Q_Label_QV_UnterWahr.TabIndex = 19
        Me.RDO_Q_Label_QV_UnterWahr.Text = "Unter.-W. :"
        '
        'RDO_Q_TextBox_QV_AnzKl
        '
        Me.RDO_Q_TextBox_QV_AnzKl.Enabled = False
        Me.RDO_Q_TextBox_QV_AnzKl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_TextBox_QV_AnzKl.Location = New System.Drawing.Point(153, 114)
        Me.RDO_Q_TextBox_QV_AnzKl.Name = "RDO_Q_TextBox_QV_AnzKl"
        Me.RDO_Q_TextBox_QV_AnzKl.Size = New System.Drawing.Size(66, 23)
        Me.RDO_Q_TextBox_QV_AnzKl.TabIndex = 18
        '
        'RDO_Q_Label_QV_AnzKl
        '
        Me.RDO_Q_Label_QV_AnzKl.AutoSize = True
        Me.RDO_Q_Label_QV_AnzKl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_Label_QV_AnzKl.Location = New System.Drawing.Point(9, 117)
        Me.RDO_Q_Label_QV_AnzKl.Name = "RDO_Q_Label_QV_AnzKl"
        Me.RDO_Q_Label_QV_AnzKl.Size = New System.Drawing.Size(102, 16)
        Me.RDO_Q_Label_QV_AnzKl.TabIndex = 17
        Me.RDO_Q_Label_QV_AnzKl.Text = "Anzahl Klassen :"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(225, 59)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 16)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "[cm]"
        '
        'RDO_Q_Label_QV_StandAbw
        '
        Me.RDO_Q_Label_QV_StandAbw.AutoSize = True
        Me.RDO_Q_Label_QV_StandAbw.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_Label_QV_StandAbw.Location = New System.Drawing.Point(9, 59)
        Me.RDO_Q_Label_QV_StandAbw.Name = "RDO_Q_Label_QV_StandAbw"
        Me.RDO_Q_Label_QV_StandAbw.Size = New System.Drawing.Size(137, 16)
        Me.RDO_Q_Label_QV_StandAbw.TabIndex = 15
        Me.RDO_Q_Label_QV_StandAbw.Text = "Standardabweichung :"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(225, 27)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 16)
        Me.Label19.TabIndex = 14
        Me.Label19.Text = "[cm]"
        '
        'RDO_Q_TextBox_QV_StandAbw
        '
        Me.RDO_Q_TextBox_QV_StandAbw.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_TextBox_QV_StandAbw.Location = New System.Drawing.Point(153, 56)
        Me.RDO_Q_TextBox_QV_StandAbw.Name = "RDO_Q_TextBox_QV_StandAbw"
        Me.RDO_Q_TextBox_QV_StandAbw.Size = New System.Drawing.Size(66, 23)
        Me.RDO_Q_TextBox_QV_StandAbw.TabIndex = 13
        Me.RDO_Q_TextBox_QV_StandAbw.Text = "15"
        '
        'RDO_Q_QV_ComboBox_KlBreite
        '
        Me.RDO_Q_QV_ComboBox_KlBreite.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RDO_Q_QV_ComboBox_KlBreite.FormattingEnabled = True
        Me.RDO_Q_QV_ComboBox_KlBreite.Items.AddRange(New Object() {"0", "1", "2", "5", "10"})
        Me.RDO_Q_QV_ComboBox_KlBreite.Location = New System.Drawing.Point(152, 24)
        Me.RDO_Q_QV_ComboBox_KlBreite.Name = "RDO_Q_QV_ComboBox_KlBreite"
        Me.RDO_Q_QV_ComboBox_KlBreite.Size = New System.Drawing.Size(67, 24)
        Me.RDO_Q_QV_ComboBox_KlBreite.TabIndex = 13
        '
        'RDO_Q_Label_QV_KlBreite
        '
        Me.RDO_Q_Label_QV_KlBreite.AutoSize = True
        Me.RDO_Q_Label_QV_KlBreite.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_Label_QV_KlBreite.Location = New System.Drawing.Point(9, 27)
        Me.RDO_Q_Label_QV_KlBreite.Name = "RDO_Q_Label_QV_KlBreite"
        Me.RDO_Q_Label_QV_KlBreite.Size = New System.Drawing.Size(93, 16)
        Me.RDO_Q_Label_QV_KlBreite.TabIndex = 12
        Me.RDO_Q_Label_QV_KlBreite.Text = "Klassenbreite :"
        '
        'GroupBox_RDO_Q_Beanspr
        '
        Me.GroupBox_RDO_Q_Beanspr.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_RDO_Q_Beanspr.Controls.Add(Me.RDO_Q_ComboBox_Beanspr)
        Me.GroupBox_RDO_Q_Beanspr.Controls.Add(Me.Label17)
        Me.GroupBox_RDO_Q_Beanspr.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_RDO_Q_Beanspr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_RDO_Q_Beanspr.Location = New System.Drawing.Point(12, 154)
        Me.GroupBox_RDO_Q_Beanspr.Name = "GroupBox_RDO_Q_Beanspr"
        Me.GroupBox_RDO_Q_Beanspr.Size = New System.Drawing.Size(658, 70)
        Me.GroupBox_RDO_Q_Beanspr.TabIndex = 16
        Me.GroupBox_RDO_Q_Beanspr.TabStop = False
        Me.GroupBox_RDO_Q_Beanspr.Text = "maßgebende Beanspruchung"
        '
        'RDO_Q_ComboBox_Beanspr
        '
        Me.RDO_Q_ComboBox_Beanspr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RDO_Q_ComboBox_Beanspr.FormattingEnabled = True
        Me.RDO_Q_ComboBox_Beanspr.Items.AddRange(New Object() {"Dehnungen in Koordinatenrcihtung", "Hauptdehnungen"})
        Me.RDO_Q_ComboBox_Beanspr.Location = New System.Drawing.Point(193, 24)
        Me.RDO_Q_ComboBox_Beanspr.Name = "RDO_Q_ComboBox_Beanspr"
        Me.RDO_Q_ComboBox_Beanspr.Size = New System.Drawing.Size(296, 24)
        Me.RDO_Q_ComboBox_Beanspr.TabIndex = 13
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(9, 27)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(182, 16)
        Me.Label17.TabIndex = 12
        Me.Label17.Text = "maßgebende Beanspruchung :"
        '
        'GroupBox_RDO_Q_AF
        '
        Me.GroupBox_RDO_Q_AF.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_Label_AF_ATS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_Label_AF_ABS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_TextBox_AF_ATS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_TextBox_AF_ABS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_TextBox_AF_ADS)
        Me.GroupBox_RDO_Q_AF.Controls.Add(Me.RDO_Q_Label_AF_ADS)
        Me.GroupBox_RDO_Q_AF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_RDO_Q_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_RDO_Q_AF.Location = New System.Drawing.Point(12, 25)
        Me.GroupBox_RDO_Q_AF.Name = "GroupBox_RDO_Q_AF"
        Me.GroupBox_RDO_Q_AF.Size = New System.Drawing.Size(658, 119)
        Me.GroupBox_RDO_Q_AF.TabIndex = 15
        Me.GroupBox_RDO_Q_AF.TabStop = False
        Me.GroupBox_RDO_Q_AF.Text = "Anpassungsfaktoren"
        '
        'RDO_Q_Label_AF_ATS
        '
        Me.RDO_Q_Label_AF_ATS.AutoSize = True
        Me.RDO_Q_Label_AF_ATS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_Label_AF_ATS.Location = New System.Drawing.Point(9, 82)
        Me.RDO_Q_Label_AF_ATS.Name = "RDO_Q_Label_AF_ATS"
        Me.RDO_Q_Label_AF_ATS.Size = New System.Drawing.Size(121, 16)
        Me.RDO_Q_Label_AF_ATS.TabIndex = 12
        Me.RDO_Q_Label_AF_ATS.Text = "Asphalttragschicht :"
        '
        'RDO_Q_Label_AF_ABS
        '
        Me.RDO_Q_Label_AF_ABS.AutoSize = True
        Me.RDO_Q_Label_AF_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_Label_AF_ABS.Location = New System.Drawing.Point(9, 52)
        Me.RDO_Q_Label_AF_ABS.Name = "RDO_Q_Label_AF_ABS"
        Me.RDO_Q_Label_AF_ABS.Size = New System.Drawing.Size(134, 16)
        Me.RDO_Q_Label_AF_ABS.TabIndex = 11
        Me.RDO_Q_Label_AF_ABS.Text = "Asphaltbinderschicht :"
        '
        'RDO_Q_TextBox_AF_ATS
        '
        Me.RDO_Q_TextBox_AF_ATS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_TextBox_AF_ATS.Location = New System.Drawing.Point(149, 79)
        Me.RDO_Q_TextBox_AF_ATS.Name = "RDO_Q_TextBox_AF_ATS"
        Me.RDO_Q_TextBox_AF_ATS.Size = New System.Drawing.Size(124, 23)
        Me.RDO_Q_TextBox_AF_ATS.TabIndex = 10
        Me.RDO_Q_TextBox_AF_ATS.Text = "1100"
        '
        'RDO_Q_TextBox_AF_ABS
        '
        Me.RDO_Q_TextBox_AF_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_TextBox_AF_ABS.Location = New System.Drawing.Point(149, 49)
        Me.RDO_Q_TextBox_AF_ABS.Name = "RDO_Q_TextBox_AF_ABS"
        Me.RDO_Q_TextBox_AF_ABS.Size = New System.Drawing.Size(124, 23)
        Me.RDO_Q_TextBox_AF_ABS.TabIndex = 9
        Me.RDO_Q_TextBox_AF_ABS.Text = "1100"
        '
        'RDO_Q_TextBox_AF_ADS
        '
        Me.RDO_Q_TextBox_AF_ADS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_TextBox_AF_ADS.Location = New System.Drawing.Point(149, 20)
        Me.RDO_Q_TextBox_AF_ADS.Name = "RDO_Q_TextBox_AF_ADS"
        Me.RDO_Q_TextBox_AF_ADS.Size = New System.Drawing.Size(124, 23)
        Me.RDO_Q_TextBox_AF_ADS.TabIndex = 6
        Me.RDO_Q_TextBox_AF_ADS.Text = "1100"
        '
        'RDO_Q_Label_AF_ADS
        '
        Me.RDO_Q_Label_AF_ADS.AutoSize = True
        Me.RDO_Q_Label_AF_ADS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_Q_Label_AF_ADS.Location = New System.Drawing.Point(9, 25)
        Me.RDO_Q_Label_AF_ADS.Name = "RDO_Q_Label_AF_ADS"
        Me.RDO_Q_Label_AF_ADS.Size = New System.Drawing.Size(124, 16)
        Me.RDO_Q_Label_AF_ADS.TabIndex = 5
        Me.RDO_Q_Label_AF_ADS.Text = "Asphaltdeckschicht :"
        '
        'Panel_ProbErgEinzel
        '
        Me.Panel_ProbErgEinzel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_Erg_txt_IDVaria)
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_Label_IDKAufbau)
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_Button_EinzAW_aktualisieren)
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_Chart_Erg_einzel)
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_Label_ErmStatus)
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_GroupBox_AusDErm)
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_GroupBoxAusDSDicke)
        Me.Panel_ProbErgEinzel.Controls.Add(Me.Prob_GroupBox_AusDSteif)
        Me.Panel_ProbErgEinzel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ProbErgEinzel.Location = New System.Drawing.Point(0, 0)
        Me.Panel_ProbErgEinzel.Name = "Panel_ProbErgEinzel"
        Me.Panel_ProbErgEinzel.Size = New System.Drawing.Size(834, 572)
        Me.Panel_ProbErgEinzel.TabIndex = 29
        '
        'Prob_Erg_txt_IDVaria
        '
        Me.Prob_Erg_txt_IDVaria.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Erg_txt_IDVaria.Location = New System.Drawing.Point(518, 350)
        Me.Prob_Erg_txt_IDVaria.Name = "Prob_Erg_txt_IDVaria"
        Me.Prob_Erg_txt_IDVaria.ReadOnly = True
        Me.Prob_Erg_txt_IDVaria.Size = New System.Drawing.Size(52, 23)
        Me.Prob_Erg_txt_IDVaria.TabIndex = 49
        '
        'Prob_Label_IDKAufbau
        '
        Me.Prob_Label_IDKAufbau.AutoSize = True
        Me.Prob_Label_IDKAufbau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_IDKAufbau.Location = New System.Drawing.Point(414, 353)
        Me.Prob_Label_IDKAufbau.Name = "Prob_Label_IDKAufbau"
        Me.Prob_Label_IDKAufbau.Size = New System.Drawing.Size(89, 16)
        Me.Prob_Label_IDKAufbau.TabIndex = 48
        Me.Prob_Label_IDKAufbau.Text = "ID K.-Aufbau :"
        '
        'Prob_Button_EinzAW_aktualisieren
        '
        Me.Prob_Button_EinzAW_aktualisieren.Location = New System.Drawing.Point(417, 317)
        Me.Prob_Button_EinzAW_aktualisieren.Name = "Prob_Button_EinzAW_aktualisieren"
        Me.Prob_Button_EinzAW_aktualisieren.Size = New System.Drawing.Size(153, 25)
        Me.Prob_Button_EinzAW_aktualisieren.TabIndex = 47
        Me.Prob_Button_EinzAW_aktualisieren.Text = "aktualisieren"
        Me.Prob_Button_EinzAW_aktualisieren.UseVisualStyleBackColor = True
        '
        'Prob_Chart_Erg_einzel
        '
        ChartArea9.AxisX.MaximumAutoSize = 100.0!
        ChartArea9.AxisX.Title = "Nutzungszeitraum [Jahre]"
        ChartArea9.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea9.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea9.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea9.Name = "ChartArea1"
        Me.Prob_Chart_Erg_einzel.ChartAreas.Add(ChartArea9)
        Legend9.DockedToChartArea = "ChartArea1"
        Legend9.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend9.IsTextAutoFit = False
        Legend9.Name = "Legend1"
        Legend9.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Chart_Erg_einzel.Legends.Add(Legend9)
        Me.Prob_Chart_Erg_einzel.Location = New System.Drawing.Point(417, 39)
        Me.Prob_Chart_Erg_einzel.Name = "Prob_Chart_Erg_einzel"
        Series9.BorderWidth = 2
        Series9.ChartArea = "ChartArea1"
        Series9.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series9.Color = System.Drawing.Color.Blue
        Series9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series9.Legend = "Legend1"
        Series9.Name = "Ermüdungsstatus"
        Me.Prob_Chart_Erg_einzel.Series.Add(Series9)
        Me.Prob_Chart_Erg_einzel.Size = New System.Drawing.Size(405, 265)
        Me.Prob_Chart_Erg_einzel.TabIndex = 46
        Me.Prob_Chart_Erg_einzel.Text = "Chart1"
        '
        'Prob_Label_ErmStatus
        '
        Me.Prob_Label_ErmStatus.AutoSize = True
        Me.Prob_Label_ErmStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_ErmStatus.Location = New System.Drawing.Point(414, 21)
        Me.Prob_Label_ErmStatus.Name = "Prob_Label_ErmStatus"
        Me.Prob_Label_ErmStatus.Size = New System.Drawing.Size(106, 16)
        Me.Prob_Label_ErmStatus.TabIndex = 45
        Me.Prob_Label_ErmStatus.Text = "Ermüdungsstatus"
        '
        'Prob_GroupBox_AusDErm
        '
        Me.Prob_GroupBox_AusDErm.Controls.Add(Me.Prob_Erg_DataGrid_Erm)
        Me.Prob_GroupBox_AusDErm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_AusDErm.Location = New System.Drawing.Point(6, 276)
        Me.Prob_GroupBox_AusDErm.Name = "Prob_GroupBox_AusDErm"
        Me.Prob_GroupBox_AusDErm.Size = New System.Drawing.Size(396, 132)
        Me.Prob_GroupBox_AusDErm.TabIndex = 6
        Me.Prob_GroupBox_AusDErm.TabStop = False
        Me.Prob_GroupBox_AusDErm.Text = "Auswahl Diskretisierung der Ermüdungsfunktion"
        '
        'Prob_Erg_DataGrid_Erm
        '
        Me.Prob_Erg_DataGrid_Erm.AllowUserToAddRows = False
        Me.Prob_Erg_DataGrid_Erm.AllowUserToDeleteRows = False
        Me.Prob_Erg_DataGrid_Erm.AllowUserToResizeColumns = False
        Me.Prob_Erg_DataGrid_Erm.AllowUserToResizeRows = False
        DataGridViewCellStyle17.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_Erg_DataGrid_Erm.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle17
        Me.Prob_Erg_DataGrid_Erm.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_Erg_DataGrid_Erm.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle18.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle18.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle18.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle18.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle18.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle18.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle18.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_Erm.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle18
        Me.Prob_Erg_DataGrid_Erm.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_Erg_DataGrid_Erm.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn93, Me.DataGridViewTextBoxColumn94, Me.DataGridViewTextBoxColumn95, Me.DataGridViewComboBoxColumn9, Me.Column41})
        DataGridViewCellStyle20.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle20.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle20.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle20.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle20.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle20.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_Erg_DataGrid_Erm.DefaultCellStyle = DataGridViewCellStyle20
        Me.Prob_Erg_DataGrid_Erm.Location = New System.Drawing.Point(6, 22)
        Me.Prob_Erg_DataGrid_Erm.Name = "Prob_Erg_DataGrid_Erm"
        DataGridViewCellStyle21.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle21.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle21.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle21.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle21.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle21.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle21.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_Erm.RowHeadersDefaultCellStyle = DataGridViewCellStyle21
        Me.Prob_Erg_DataGrid_Erm.RowHeadersVisible = False
        Me.Prob_Erg_DataGrid_Erm.Size = New System.Drawing.Size(384, 98)
        Me.Prob_Erg_DataGrid_Erm.TabIndex = 6
        '
        'DataGridViewTextBoxColumn93
        '
        Me.DataGridViewTextBoxColumn93.Frozen = True
        Me.DataGridViewTextBoxColumn93.HeaderText = "S.-Nr."
        Me.DataGridViewTextBoxColumn93.Name = "DataGridViewTextBoxColumn93"
        Me.DataGridViewTextBoxColumn93.ReadOnly = True
        Me.DataGridViewTextBoxColumn93.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn93.Width = 50
        '
        'DataGridViewTextBoxColumn94
        '
        Me.DataGridViewTextBoxColumn94.Frozen = True
        Me.DataGridViewTextBoxColumn94.HeaderText = "Mat.-Zuord."
        Me.DataGridViewTextBoxColumn94.Name = "DataGridViewTextBoxColumn94"
        Me.DataGridViewTextBoxColumn94.ReadOnly = True
        Me.DataGridViewTextBoxColumn94.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn94.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn95
        '
        Me.DataGridViewTextBoxColumn95.Frozen = True
        Me.DataGridViewTextBoxColumn95.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn95.Name = "DataGridViewTextBoxColumn95"
        Me.DataGridViewTextBoxColumn95.ReadOnly = True
        Me.DataGridViewTextBoxColumn95.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn95.Width = 65
        '
        'DataGridViewComboBoxColumn9
        '
        Me.DataGridViewComboBoxColumn9.Frozen = True
        Me.DataGridViewComboBoxColumn9.HeaderText = "Klasse"
        Me.DataGridViewComboBoxColumn9.Name = "DataGridViewComboBoxColumn9"
        Me.DataGridViewComboBoxColumn9.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn9.Width = 50
        '
        'Column41
        '
        DataGridViewCellStyle22.Format = "N4"
        DataGridViewCellStyle22.NullValue = Nothing
        Me.Column41.DefaultCellStyle = DataGridViewCellStyle22
        Me.Column41.Frozen = True
        Me.Column41.HeaderText = "Kl.-Wahr."
        Me.Column41.Name = "Column41"
        Me.Column41.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column41.Width = 80
        '
        'Prob_GroupBoxAusDSDicke
        '
        Me.Prob_GroupBoxAusDSDicke.Controls.Add(Me.Prob_Erg_DataGrid_SDicke)
        Me.Prob_GroupBoxAusDSDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBoxAusDSDicke.Location = New System.Drawing.Point(6, 414)
        Me.Prob_GroupBoxAusDSDicke.Name = "Prob_GroupBoxAusDSDicke"
        Me.Prob_GroupBoxAusDSDicke.Size = New System.Drawing.Size(396, 143)
        Me.Prob_GroupBoxAusDSDicke.TabIndex = 5
        Me.Prob_GroupBoxAusDSDicke.TabStop = False
        Me.Prob_GroupBoxAusDSDicke.Text = "Auswahl Diskretisierung der Schichtdicken"
        '
        'Prob_Erg_DataGrid_SDicke
        '
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToAddRows = False
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToDeleteRows = False
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToResizeColumns = False
        Me.Prob_Erg_DataGrid_SDicke.AllowUserToResizeRows = False
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_Erg_DataGrid_SDicke.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle23
        Me.Prob_Erg_DataGrid_SDicke.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_Erg_DataGrid_SDicke.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle24.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle24.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle24.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_SDicke.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        Me.Prob_Erg_DataGrid_SDicke.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_Erg_DataGrid_SDicke.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn97, Me.Column39, Me.Column42})
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_Erg_DataGrid_SDicke.DefaultCellStyle = DataGridViewCellStyle26
        Me.Prob_Erg_DataGrid_SDicke.Location = New System.Drawing.Point(6, 22)
        Me.Prob_Erg_DataGrid_SDicke.Name = "Prob_Erg_DataGrid_SDicke"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle27.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle27.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle27.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle27.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_SDicke.RowHeadersDefaultCellStyle = DataGridViewCellStyle27
        Me.Prob_Erg_DataGrid_SDicke.RowHeadersVisible = False
        Me.Prob_Erg_DataGrid_SDicke.Size = New System.Drawing.Size(361, 103)
        Me.Prob_Erg_DataGrid_SDicke.TabIndex = 7
        '
        'DataGridViewTextBoxColumn97
        '
        Me.DataGridViewTextBoxColumn97.Frozen = True
        Me.DataGridViewTextBoxColumn97.HeaderText = "Schicht.-Bez."
        Me.DataGridViewTextBoxColumn97.Name = "DataGridViewTextBoxColumn97"
        Me.DataGridViewTextBoxColumn97.ReadOnly = True
        Me.DataGridViewTextBoxColumn97.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn97.Width = 120
        '
        'Column39
        '
        Me.Column39.HeaderText = "Klasse"
        Me.Column39.Name = "Column39"
        '
        'Column42
        '
        DataGridViewCellStyle28.Format = "N4"
        DataGridViewCellStyle28.NullValue = Nothing
        Me.Column42.DefaultCellStyle = DataGridViewCellStyle28
        Me.Column42.HeaderText = "Kl.-Wahr."
        Me.Column42.Name = "Column42"
        Me.Column42.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Prob_GroupBox_AusDSteif
        '
        Me.Prob_GroupBox_AusDSteif.Controls.Add(Me.Prob_Erg_DataGrid_MasterE)
        Me.Prob_GroupBox_AusDSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_AusDSteif.Location = New System.Drawing.Point(6, 21)
        Me.Prob_GroupBox_AusDSteif.Name = "Prob_GroupBox_AusDSteif"
        Me.Prob_GroupBox_AusDSteif.Size = New System.Drawing.Size(396, 249)
        Me.Prob_GroupBox_AusDSteif.TabIndex = 4
        Me.Prob_GroupBox_AusDSteif.TabStop = False
        Me.Prob_GroupBox_AusDSteif.Text = "Auswahl Diskretisierung der Steifigkeiten"
        '
        'Prob_Erg_DataGrid_MasterE
        '
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToAddRows = False
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToDeleteRows = False
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToResizeColumns = False
        Me.Prob_Erg_DataGrid_MasterE.AllowUserToResizeRows = False
        DataGridViewCellStyle29.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_Erg_DataGrid_MasterE.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle29
        Me.Prob_Erg_DataGrid_MasterE.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_Erg_DataGrid_MasterE.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle30.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle30.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle30.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle30.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle30.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle30.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle30.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_MasterE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle30
        Me.Prob_Erg_DataGrid_MasterE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_Erg_DataGrid_MasterE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn90, Me.DataGridViewTextBoxColumn91, Me.DataGridViewTextBoxColumn92, Me.DataGridViewButtonColumn4, Me.Column40})
        DataGridViewCellStyle32.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle32.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle32.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle32.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle32.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle32.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_Erg_DataGrid_MasterE.DefaultCellStyle = DataGridViewCellStyle32
        Me.Prob_Erg_DataGrid_MasterE.Location = New System.Drawing.Point(6, 22)
        Me.Prob_Erg_DataGrid_MasterE.Name = "Prob_Erg_DataGrid_MasterE"
        DataGridViewCellStyle33.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle33.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle33.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_Erg_DataGrid_MasterE.RowHeadersDefaultCellStyle = DataGridViewCellStyle33
        Me.Prob_Erg_DataGrid_MasterE.RowHeadersVisible = False
        Me.Prob_Erg_DataGrid_MasterE.Size = New System.Drawing.Size(384, 221)
        Me.Prob_Erg_DataGrid_MasterE.TabIndex = 6
        '
        'DataGridViewTextBoxColumn90
        '
        Me.DataGridViewTextBoxColumn90.Frozen = True
        Me.DataGridViewTextBoxColumn90.HeaderText = "S.-Nr."
        Me.DataGridViewTextBoxColumn90.Name = "DataGridViewTextBoxColumn90"
        Me.DataGridViewTextBoxColumn90.ReadOnly = True
        Me.DataGridViewTextBoxColumn90.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn90.Width = 50
        '
        'DataGridViewTextBoxColumn91
        '
        Me.DataGridViewTextBoxColumn91.Frozen = True
        Me.DataGridViewTextBoxColumn91.HeaderText = "Mat.-Zuord."
        Me.DataGridViewTextBoxColumn91.Name = "DataGridViewTextBoxColumn91"
        Me.DataGridViewTextBoxColumn91.ReadOnly = True
        Me.DataGridViewTextBoxColumn91.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn91.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn92
        '
        Me.DataGridViewTextBoxColumn92.Frozen = True
        Me.DataGridViewTextBoxColumn92.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn92.Name = "DataGridViewTextBoxColumn92"
        Me.DataGridViewTextBoxColumn92.ReadOnly = True
        Me.DataGridViewTextBoxColumn92.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn92.Width = 65
        '
        'DataGridViewButtonColumn4
        '
        Me.DataGridViewButtonColumn4.HeaderText = "Klasse"
        Me.DataGridViewButtonColumn4.Name = "DataGridViewButtonColumn4"
        Me.DataGridViewButtonColumn4.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn4.Width = 50
        '
        'Column40
        '
        DataGridViewCellStyle34.Format = "N4"
        DataGridViewCellStyle34.NullValue = Nothing
        Me.Column40.DefaultCellStyle = DataGridViewCellStyle34
        Me.Column40.HeaderText = "Kl.-Wahr."
        Me.Column40.Name = "Column40"
        Me.Column40.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column40.Width = 80
        '
        'Panel_ProbPara
        '
        Me.Panel_ProbPara.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_ProbPara.Controls.Add(Me.Prob_GroupBox_DiskrSDicke)
        Me.Panel_ProbPara.Controls.Add(Me.Prob_GroupBox_DiskrMat)
        Me.Panel_ProbPara.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_ProbPara.Location = New System.Drawing.Point(0, 0)
        Me.Panel_ProbPara.Name = "Panel_ProbPara"
        Me.Panel_ProbPara.Size = New System.Drawing.Size(834, 572)
        Me.Panel_ProbPara.TabIndex = 29
        '
        'Prob_GroupBox_DiskrSDicke
        '
        Me.Prob_GroupBox_DiskrSDicke.Controls.Add(Me.Prob_DataGrid_SDicke_Diskr)
        Me.Prob_GroupBox_DiskrSDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_DiskrSDicke.Location = New System.Drawing.Point(9, 286)
        Me.Prob_GroupBox_DiskrSDicke.Name = "Prob_GroupBox_DiskrSDicke"
        Me.Prob_GroupBox_DiskrSDicke.Size = New System.Drawing.Size(818, 188)
        Me.Prob_GroupBox_DiskrSDicke.TabIndex = 2
        Me.Prob_GroupBox_DiskrSDicke.TabStop = False
        Me.Prob_GroupBox_DiskrSDicke.Text = "Diskretisierung der Schichtdicken"
        '
        'Prob_DataGrid_SDicke_Diskr
        '
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToAddRows = False
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToDeleteRows = False
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToResizeColumns = False
        Me.Prob_DataGrid_SDicke_Diskr.AllowUserToResizeRows = False
        DataGridViewCellStyle35.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_DataGrid_SDicke_Diskr.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle35
        Me.Prob_DataGrid_SDicke_Diskr.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_DataGrid_SDicke_Diskr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle36.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle36.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle36.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle36.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_SDicke_Diskr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle36
        Me.Prob_DataGrid_SDicke_Diskr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_DataGrid_SDicke_Diskr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn86, Me.DataGridViewTextBoxColumn89, Me.Column37, Me.Column38, Me.DataGridViewButtonColumn1, Me.DataGridViewButtonColumn2, Me.DataGridViewButtonColumn3})
        DataGridViewCellStyle38.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle38.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle38.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle38.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle38.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle38.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle38.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_DataGrid_SDicke_Diskr.DefaultCellStyle = DataGridViewCellStyle38
        Me.Prob_DataGrid_SDicke_Diskr.Location = New System.Drawing.Point(6, 22)
        Me.Prob_DataGrid_SDicke_Diskr.Name = "Prob_DataGrid_SDicke_Diskr"
        DataGridViewCellStyle39.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle39.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle39.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle39.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle39.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle39.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle39.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_SDicke_Diskr.RowHeadersDefaultCellStyle = DataGridViewCellStyle39
        Me.Prob_DataGrid_SDicke_Diskr.RowHeadersVisible = False
        Me.Prob_DataGrid_SDicke_Diskr.Size = New System.Drawing.Size(770, 115)
        Me.Prob_DataGrid_SDicke_Diskr.TabIndex = 7
        '
        'DataGridViewTextBoxColumn86
        '
        Me.DataGridViewTextBoxColumn86.Frozen = True
        Me.DataGridViewTextBoxColumn86.HeaderText = "Schicht.-Bez."
        Me.DataGridViewTextBoxColumn86.Name = "DataGridViewTextBoxColumn86"
        Me.DataGridViewTextBoxColumn86.ReadOnly = True
        Me.DataGridViewTextBoxColumn86.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn86.Width = 120
        '
        'DataGridViewTextBoxColumn89
        '
        Me.DataGridViewTextBoxColumn89.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn89.HeaderText = "Min.-Dicke [mm]"
        Me.DataGridViewTextBoxColumn89.Name = "DataGridViewTextBoxColumn89"
        Me.DataGridViewTextBoxColumn89.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn89.Width = 130
        '
        'Column37
        '
        DataGridViewCellStyle40.Format = "N0"
        DataGridViewCellStyle40.NullValue = Nothing
        Me.Column37.DefaultCellStyle = DataGridViewCellStyle40
        Me.Column37.HeaderText = "Mittelwert [mm]"
        Me.Column37.Name = "Column37"
        Me.Column37.Width = 130
        '
        'Column38
        '
        Me.Column38.HeaderText = "Stand.-Abw."
        Me.Column38.Name = "Column38"
        '
        'DataGridViewButtonColumn1
        '
        Me.DataGridViewButtonColumn1.HeaderText = "Diskr."
        Me.DataGridViewButtonColumn1.Name = "DataGridViewButtonColumn1"
        Me.DataGridViewButtonColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewButtonColumn1.Width = 70
        '
        'DataGridViewButtonColumn2
        '
        Me.DataGridViewButtonColumn2.HeaderText = "Parameter"
        Me.DataGridViewButtonColumn2.Name = "DataGridViewButtonColumn2"
        Me.DataGridViewButtonColumn2.Width = 90
        '
        'DataGridViewButtonColumn3
        '
        Me.DataGridViewButtonColumn3.HeaderText = "Vorschau"
        Me.DataGridViewButtonColumn3.Name = "DataGridViewButtonColumn3"
        Me.DataGridViewButtonColumn3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridViewButtonColumn3.Width = 90
        '
        'Prob_GroupBox_DiskrMat
        '
        Me.Prob_GroupBox_DiskrMat.Controls.Add(Me.Prob_DataGrid_Material_Diskr)
        Me.Prob_GroupBox_DiskrMat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_DiskrMat.Location = New System.Drawing.Point(9, 21)
        Me.Prob_GroupBox_DiskrMat.Name = "Prob_GroupBox_DiskrMat"
        Me.Prob_GroupBox_DiskrMat.Size = New System.Drawing.Size(818, 249)
        Me.Prob_GroupBox_DiskrMat.TabIndex = 1
        Me.Prob_GroupBox_DiskrMat.TabStop = False
        Me.Prob_GroupBox_DiskrMat.Text = "Diskretisierung der Materialeigenschaften"
        '
        'Prob_DataGrid_Material_Diskr
        '
        Me.Prob_DataGrid_Material_Diskr.AllowUserToAddRows = False
        Me.Prob_DataGrid_Material_Diskr.AllowUserToDeleteRows = False
        Me.Prob_DataGrid_Material_Diskr.AllowUserToResizeColumns = False
        Me.Prob_DataGrid_Material_Diskr.AllowUserToResizeRows = False
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_DataGrid_Material_Diskr.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle41
        Me.Prob_DataGrid_Material_Diskr.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_DataGrid_Material_Diskr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_Material_Diskr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle42
        Me.Prob_DataGrid_Material_Diskr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_DataGrid_Material_Diskr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn83, Me.DataGridViewComboBoxColumn8, Me.DataGridViewTextBoxColumn84, Me.DataGridViewTextBoxColumn85, Me.Column34, Me.Column36, Me.Column31, Me.Column32, Me.Column33, Me.Column35})
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle44.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle44.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle44.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle44.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_DataGrid_Material_Diskr.DefaultCellStyle = DataGridViewCellStyle44
        Me.Prob_DataGrid_Material_Diskr.Location = New System.Drawing.Point(6, 22)
        Me.Prob_DataGrid_Material_Diskr.Name = "Prob_DataGrid_Material_Diskr"
        DataGridViewCellStyle45.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle45.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle45.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle45.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle45.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle45.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle45.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_Material_Diskr.RowHeadersDefaultCellStyle = DataGridViewCellStyle45
        Me.Prob_DataGrid_Material_Diskr.RowHeadersVisible = False
        Me.Prob_DataGrid_Material_Diskr.Size = New System.Drawing.Size(785, 221)
        Me.Prob_DataGrid_Material_Diskr.TabIndex = 6
        '
        'DataGridViewTextBoxColumn83
        '
        Me.DataGridViewTextBoxColumn83.Frozen = True
        Me.DataGridViewTextBoxColumn83.HeaderText = "S.-Nr."
        Me.DataGridViewTextBoxColumn83.Name = "DataGridViewTextBoxColumn83"
        Me.DataGridViewTextBoxColumn83.ReadOnly = True
        Me.DataGridViewTextBoxColumn83.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn83.Width = 50
        '
        'DataGridViewComboBoxColumn8
        '
        Me.DataGridViewComboBoxColumn8.Frozen = True
        Me.DataGridViewComboBoxColumn8.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn8.Name = "DataGridViewComboBoxColumn8"
        Me.DataGridViewComboBoxColumn8.ReadOnly = True
        Me.DataGridViewComboBoxColumn8.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn8.Width = 120
        '
        'DataGridViewTextBoxColumn84
        '
        Me.DataGridViewTextBoxColumn84.Frozen = True
        Me.DataGridViewTextBoxColumn84.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn84.Name = "DataGridViewTextBoxColumn84"
        Me.DataGridViewTextBoxColumn84.ReadOnly = True
        Me.DataGridViewTextBoxColumn84.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn84.Width = 65
        '
        'DataGridViewTextBoxColumn85
        '
        Me.DataGridViewTextBoxColumn85.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn85.HeaderText = "Dicke [mm]"
        Me.DataGridViewTextBoxColumn85.Name = "DataGridViewTextBoxColumn85"
        Me.DataGridViewTextBoxColumn85.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn85.Width = 80
        '
        'Column34
        '
        Me.Column34.HeaderText = "Ges.-Dicke [mm]"
        Me.Column34.Name = "Column34"
        Me.Column34.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column34.Width = 110
        '
        'Column36
        '
        Me.Column36.HeaderText = "QDZ"
        Me.Column36.Name = "Column36"
        Me.Column36.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column36.Width = 50
        '
        'Column31
        '
        Me.Column31.HeaderText = "Verb.-Fak."
        Me.Column31.Name = "Column31"
        Me.Column31.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.Column31.Width = 70
        '
        'Column32
        '
        Me.Column32.HeaderText = "Diskr."
        Me.Column32.Name = "Column32"
        Me.Column32.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Column32.Width = 60
        '
        'Column33
        '
        Me.Column33.HeaderText = "Parameter"
        Me.Column33.Name = "Column33"
        Me.Column33.Width = 70
        '
        'Column35
        '
        Me.Column35.HeaderText = "Vorschau"
        Me.Column35.Name = "Column35"
        Me.Column35.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Column35.Width = 70
        '
        'Panel_1_KAufbau
        '
        Me.Panel_1_KAufbau.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_Vorschau)
        Me.Panel_1_KAufbau.Controls.Add(Me.GroupBox_KAufbau)
        Me.Panel_1_KAufbau.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_1_KAufbau.Location = New System.Drawing.Point(0, 0)
        Me.Panel_1_KAufbau.Name = "Panel_1_KAufbau"
        Me.Panel_1_KAufbau.Size = New System.Drawing.Size(834, 572)
        Me.Panel_1_KAufbau.TabIndex = 16
        '
        'GroupBox_Vorschau
        '
        Me.GroupBox_Vorschau.Controls.Add(Me.Picbox_Vorschau)
        Me.GroupBox_Vorschau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Vorschau.Location = New System.Drawing.Point(580, 21)
        Me.GroupBox_Vorschau.Name = "GroupBox_Vorschau"
        Me.GroupBox_Vorschau.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox_Vorschau.Size = New System.Drawing.Size(244, 306)
        Me.GroupBox_Vorschau.TabIndex = 16
        Me.GroupBox_Vorschau.TabStop = False
        Me.GroupBox_Vorschau.Text = "Vorschau"
        '
        'Picbox_Vorschau
        '
        Me.Picbox_Vorschau.BackColor = System.Drawing.Color.White
        Me.Picbox_Vorschau.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Picbox_Vorschau.Location = New System.Drawing.Point(3, 16)
        Me.Picbox_Vorschau.Name = "Picbox_Vorschau"
        Me.Picbox_Vorschau.Size = New System.Drawing.Size(238, 287)
        Me.Picbox_Vorschau.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.Picbox_Vorschau.TabIndex = 0
        Me.Picbox_Vorschau.TabStop = False
        '
        'GroupBox_KAufbau
        '
        Me.GroupBox_KAufbau.Controls.Add(Me.Button_MDicke_RStO)
        Me.GroupBox_KAufbau.Controls.Add(Me.DataGrid_Schichtenverbund)
        Me.GroupBox_KAufbau.Controls.Add(Me.Button_KAufbau_Bearbeiten)
        Me.GroupBox_KAufbau.Controls.Add(Me.Label315)
        Me.GroupBox_KAufbau.Controls.Add(Me.DataGrid_KAufbau)
        Me.GroupBox_KAufbau.Controls.Add(Me.TextBox_Dicke_OBB)
        Me.GroupBox_KAufbau.Controls.Add(Me.Label_Dicke_OBB)
        Me.GroupBox_KAufbau.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_KAufbau.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox_KAufbau.Name = "GroupBox_KAufbau"
        Me.GroupBox_KAufbau.Size = New System.Drawing.Size(568, 538)
        Me.GroupBox_KAufbau.TabIndex = 15
        Me.GroupBox_KAufbau.TabStop = False
        Me.GroupBox_KAufbau.Text = "Konstruktionsaufbau"
        '
        'Button_MDicke_RStO
        '
        Me.Button_MDicke_RStO.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_MDicke_RStO.Location = New System.Drawing.Point(356, 21)
        Me.Button_MDicke_RStO.Name = "Button_MDicke_RStO"
        Me.Button_MDicke_RStO.Size = New System.Drawing.Size(206, 29)
        Me.Button_MDicke_RStO.TabIndex = 15
        Me.Button_MDicke_RStO.Text = "Min.-Dicke nach RStO bestimmen"
        Me.Button_MDicke_RStO.UseVisualStyleBackColor = True
        '
        'DataGrid_Schichtenverbund
        '
        Me.DataGrid_Schichtenverbund.AllowUserToAddRows = False
        Me.DataGrid_Schichtenverbund.AllowUserToDeleteRows = False
        Me.DataGrid_Schichtenverbund.AllowUserToResizeColumns = False
        Me.DataGrid_Schichtenverbund.AllowUserToResizeRows = False
        Me.DataGrid_Schichtenverbund.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_Schichtenverbund.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_Schichtenverbund.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_Schichtenverbund.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3})
        Me.DataGrid_Schichtenverbund.Location = New System.Drawing.Point(433, 133)
        Me.DataGrid_Schichtenverbund.Name = "DataGrid_Schichtenverbund"
        Me.DataGrid_Schichtenverbund.ReadOnly = True
        Me.DataGrid_Schichtenverbund.RowHeadersVisible = False
        Me.DataGrid_Schichtenverbund.Size = New System.Drawing.Size(129, 397)
        Me.DataGrid_Schichtenverbund.TabIndex = 12
        '
        'Column3
        '
        Me.Column3.HeaderText = "Schicht.-Verb."
        Me.Column3.Items.AddRange(New Object() {"100 %", "abgemindert", "0 %"})
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Button_KAufbau_Bearbeiten
        '
        Me.Button_KAufbau_Bearbeiten.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_KAufbau_Bearbeiten.Location = New System.Drawing.Point(9, 86)
        Me.Button_KAufbau_Bearbeiten.Name = "Button_KAufbau_Bearbeiten"
        Me.Button_KAufbau_Bearbeiten.Size = New System.Drawing.Size(216, 29)
        Me.Button_KAufbau_Bearbeiten.TabIndex = 8
        Me.Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
        Me.Button_KAufbau_Bearbeiten.UseVisualStyleBackColor = True
        '
        'Label315
        '
        Me.Label315.AutoSize = True
        Me.Label315.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label315.Location = New System.Drawing.Point(305, 27)
        Me.Label315.Name = "Label315"
        Me.Label315.Size = New System.Drawing.Size(25, 16)
        Me.Label315.TabIndex = 11
        Me.Label315.Text = "cm"
        '
        'DataGrid_KAufbau
        '
        Me.DataGrid_KAufbau.AllowUserToAddRows = False
        Me.DataGrid_KAufbau.AllowUserToDeleteRows = False
        Me.DataGrid_KAufbau.AllowUserToResizeColumns = False
        Me.DataGrid_KAufbau.AllowUserToResizeRows = False
        DataGridViewCellStyle46.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid_KAufbau.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle46
        Me.DataGrid_KAufbau.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_KAufbau.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle48.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle48.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle48.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle48.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_KAufbau.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle48
        Me.DataGrid_KAufbau.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_KAufbau.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
    End Sub

End Class
