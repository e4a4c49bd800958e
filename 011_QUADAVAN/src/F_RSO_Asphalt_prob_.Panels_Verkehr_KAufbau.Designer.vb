Partial Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle61 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle62 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle63 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle64 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle65 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle66 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle67 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle68 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.RDO_Q_ComboBox_Beanspr.Items.AddRange(New Object() {"Dehnungen in Koordinatenrichtung", "Hauptdehnungen"})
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
        'GroupBox_ParaRDO_A
        '
        Me.GroupBox_ParaRDO_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Combo_ADS_Bauweise)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_ADS_AF)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_ADS)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Combo_ABS_Bauweise)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_ABS_AF)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_ABS)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_Nachweis)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Combo_SichBeiWert_Boden)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Combo_SichBeiWert_HGT)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_SBed)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Combo_SichBeiWert_SoB)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_SB)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_Bauweise)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Combo_ASP_Bauweise)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_AF)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_F_Boden)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_Boden1)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_F_HGT)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_HGT1)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_F_SoB)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_SoB1)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_ASP_AF)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_ASP1)
        Me.GroupBox_ParaRDO_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_ParaRDO_A.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ParaRDO_A.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox_ParaRDO_A.Name = "GroupBox_ParaRDO_A"
        Me.GroupBox_ParaRDO_A.Size = New System.Drawing.Size(681, 289)
        Me.GroupBox_ParaRDO_A.TabIndex = 15
        Me.GroupBox_ParaRDO_A.TabStop = False
        Me.GroupBox_ParaRDO_A.Text = "Anpassungsfaktoren und Sicherheitsbeiwerte"
        '
        'Combo_ADS_Bauweise
        '
        Me.Combo_ADS_Bauweise.Enabled = False
        Me.Combo_ADS_Bauweise.FormattingEnabled = True
        Me.Combo_ADS_Bauweise.Location = New System.Drawing.Point(321, 63)
        Me.Combo_ADS_Bauweise.Name = "Combo_ADS_Bauweise"
        Me.Combo_ADS_Bauweise.Size = New System.Drawing.Size(346, 24)
        Me.Combo_ADS_Bauweise.TabIndex = 48
        '
        'TextBox_ADS_AF
        '
        Me.TextBox_ADS_AF.Enabled = False
        Me.TextBox_ADS_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ADS_AF.Location = New System.Drawing.Point(182, 63)
        Me.TextBox_ADS_AF.Name = "TextBox_ADS_AF"
        Me.TextBox_ADS_AF.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_ADS_AF.TabIndex = 47
        '
        'Label_F_ADS
        '
        Me.Label_F_ADS.AutoSize = True
        Me.Label_F_ADS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ADS.Location = New System.Drawing.Point(9, 69)
        Me.Label_F_ADS.Name = "Label_F_ADS"
        Me.Label_F_ADS.Size = New System.Drawing.Size(120, 16)
        Me.Label_F_ADS.TabIndex = 46
        Me.Label_F_ADS.Text = "Asphaltdeckschicht:"
        '
        'Combo_ABS_Bauweise
        '
        Me.Combo_ABS_Bauweise.Enabled = False
        Me.Combo_ABS_Bauweise.FormattingEnabled = True
        Me.Combo_ABS_Bauweise.Location = New System.Drawing.Point(321, 91)
        Me.Combo_ABS_Bauweise.Name = "Combo_ABS_Bauweise"
        Me.Combo_ABS_Bauweise.Size = New System.Drawing.Size(346, 24)
        Me.Combo_ABS_Bauweise.TabIndex = 45
        '
        'TextBox_ABS_AF
        '
        Me.TextBox_ABS_AF.Enabled = False
        Me.TextBox_ABS_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ABS_AF.Location = New System.Drawing.Point(182, 91)
        Me.TextBox_ABS_AF.Name = "TextBox_ABS_AF"
        Me.TextBox_ABS_AF.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_ABS_AF.TabIndex = 44
        '
        'Label_F_ABS
        '
        Me.Label_F_ABS.AutoSize = True
        Me.Label_F_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ABS.Location = New System.Drawing.Point(9, 97)
        Me.Label_F_ABS.Name = "Label_F_ABS"
        Me.Label_F_ABS.Size = New System.Drawing.Size(130, 16)
        Me.Label_F_ABS.TabIndex = 43
        Me.Label_F_ABS.Text = "Asphaltbinderschicht:"
        '
        'Label_Nachweis
        '
        Me.Label_Nachweis.AutoSize = True
        Me.Label_Nachweis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Nachweis.Location = New System.Drawing.Point(9, 41)
        Me.Label_Nachweis.Name = "Label_Nachweis"
        Me.Label_Nachweis.Size = New System.Drawing.Size(98, 16)
        Me.Label_Nachweis.TabIndex = 42
        Me.Label_Nachweis.Text = "Nachweis für ..."
        '
        'Combo_SichBeiWert_Boden
        '
        Me.Combo_SichBeiWert_Boden.Enabled = False
        Me.Combo_SichBeiWert_Boden.FormattingEnabled = True
        Me.Combo_SichBeiWert_Boden.Location = New System.Drawing.Point(321, 234)
        Me.Combo_SichBeiWert_Boden.Name = "Combo_SichBeiWert_Boden"
        Me.Combo_SichBeiWert_Boden.Size = New System.Drawing.Size(144, 24)
        Me.Combo_SichBeiWert_Boden.TabIndex = 41
        '
        'Combo_SichBeiWert_HGT
        '
        Me.Combo_SichBeiWert_HGT.Enabled = False
        Me.Combo_SichBeiWert_HGT.FormattingEnabled = True
        Me.Combo_SichBeiWert_HGT.Location = New System.Drawing.Point(321, 205)
        Me.Combo_SichBeiWert_HGT.Name = "Combo_SichBeiWert_HGT"
        Me.Combo_SichBeiWert_HGT.Size = New System.Drawing.Size(144, 24)
        Me.Combo_SichBeiWert_HGT.TabIndex = 40
        '
        'Label_SBed
        '
        Me.Label_SBed.AutoSize = True
        Me.Label_SBed.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SBed.Location = New System.Drawing.Point(322, 157)
        Me.Label_SBed.Name = "Label_SBed"
        Me.Label_SBed.Size = New System.Drawing.Size(120, 16)
        Me.Label_SBed.TabIndex = 39
        Me.Label_SBed.Text = "Sicherheitsbedürnis"
        '
        'Combo_SichBeiWert_SoB
        '
        Me.Combo_SichBeiWert_SoB.Enabled = False
        Me.Combo_SichBeiWert_SoB.FormattingEnabled = True
        Me.Combo_SichBeiWert_SoB.Location = New System.Drawing.Point(321, 175)
        Me.Combo_SichBeiWert_SoB.Name = "Combo_SichBeiWert_SoB"
        Me.Combo_SichBeiWert_SoB.Size = New System.Drawing.Size(144, 24)
        Me.Combo_SichBeiWert_SoB.TabIndex = 38
        '
        'Label_SB
        '
        Me.Label_SB.AutoSize = True
        Me.Label_SB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SB.Location = New System.Drawing.Point(180, 157)
        Me.Label_SB.Name = "Label_SB"
        Me.Label_SB.Size = New System.Drawing.Size(114, 16)
        Me.Label_SB.TabIndex = 37
        Me.Label_SB.Text = "Sicherheitsbeiwert"
        '
        'Label_Bauweise
        '
        Me.Label_Bauweise.AutoSize = True
        Me.Label_Bauweise.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bauweise.Location = New System.Drawing.Point(322, 41)
        Me.Label_Bauweise.Name = "Label_Bauweise"
        Me.Label_Bauweise.Size = New System.Drawing.Size(62, 16)
        Me.Label_Bauweise.TabIndex = 36
        Me.Label_Bauweise.Text = "Bauweise"
        '
        'Combo_ASP_Bauweise
        '
        Me.Combo_ASP_Bauweise.FormattingEnabled = True
        Me.Combo_ASP_Bauweise.Location = New System.Drawing.Point(321, 120)
        Me.Combo_ASP_Bauweise.Name = "Combo_ASP_Bauweise"
        Me.Combo_ASP_Bauweise.Size = New System.Drawing.Size(346, 24)
        Me.Combo_ASP_Bauweise.TabIndex = 35
        '
        'Label_AF
        '
        Me.Label_AF.AutoSize = True
        Me.Label_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AF.Location = New System.Drawing.Point(180, 40)
        Me.Label_AF.Name = "Label_AF"
        Me.Label_AF.Size = New System.Drawing.Size(109, 16)
        Me.Label_AF.TabIndex = 34
        Me.Label_AF.Text = "Anpassungsfaktor"
        '
        'TextBox_F_Boden
        '
        Me.TextBox_F_Boden.Enabled = False
        Me.TextBox_F_Boden.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_Boden.Location = New System.Drawing.Point(182, 234)
        Me.TextBox_F_Boden.Name = "TextBox_F_Boden"
        Me.TextBox_F_Boden.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_Boden.TabIndex = 32
        '
        'Label_F_Boden1
        '
        Me.Label_F_Boden1.AutoSize = True
        Me.Label_F_Boden1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_Boden1.Location = New System.Drawing.Point(9, 237)
        Me.Label_F_Boden1.Name = "Label_F_Boden1"
        Me.Label_F_Boden1.Size = New System.Drawing.Size(103, 16)
        Me.Label_F_Boden1.TabIndex = 31
        Me.Label_F_Boden1.Text = "Boden / Planum:"
        '
        'TextBox_F_HGT
        '
        Me.TextBox_F_HGT.Enabled = False
        Me.TextBox_F_HGT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_HGT.Location = New System.Drawing.Point(182, 205)
        Me.TextBox_F_HGT.Name = "TextBox_F_HGT"
        Me.TextBox_F_HGT.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_HGT.TabIndex = 28
        '
        'Label_F_HGT1
        '
        Me.Label_F_HGT1.AutoSize = True
        Me.Label_F_HGT1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_HGT1.Location = New System.Drawing.Point(9, 208)
        Me.Label_F_HGT1.Name = "Label_F_HGT1"
        Me.Label_F_HGT1.Size = New System.Drawing.Size(122, 16)
        Me.Label_F_HGT1.TabIndex = 27
        Me.Label_F_HGT1.Text = "HGT / Verfestigung:"
        '
        'TextBox_F_SoB
        '
        Me.TextBox_F_SoB.Enabled = False
        Me.TextBox_F_SoB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_SoB.Location = New System.Drawing.Point(182, 176)
        Me.TextBox_F_SoB.Name = "TextBox_F_SoB"
        Me.TextBox_F_SoB.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_SoB.TabIndex = 24
        '
        'Label_F_SoB1
        '
        Me.Label_F_SoB1.AutoSize = True
        Me.Label_F_SoB1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_SoB1.Location = New System.Drawing.Point(9, 179)
        Me.Label_F_SoB1.Name = "Label_F_SoB1"
        Me.Label_F_SoB1.Size = New System.Drawing.Size(167, 16)
        Me.Label_F_SoB1.TabIndex = 23
        Me.Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
        '
        'TextBox_ASP_AF
        '
        Me.TextBox_ASP_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ASP_AF.Location = New System.Drawing.Point(182, 120)
        Me.TextBox_ASP_AF.Name = "TextBox_ASP_AF"
        Me.TextBox_ASP_AF.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_ASP_AF.TabIndex = 9
        Me.TextBox_ASP_AF.Text = "1100"
        '
        'Label_F_ASP1
        '
        Me.Label_F_ASP1.AutoSize = True
        Me.Label_F_ASP1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ASP1.Location = New System.Drawing.Point(9, 126)
        Me.Label_F_ASP1.Name = "Label_F_ASP1"
        Me.Label_F_ASP1.Size = New System.Drawing.Size(117, 16)
        Me.Label_F_ASP1.TabIndex = 5
        Me.Label_F_ASP1.Text = "Asphalttragschicht:"
        '
        'Panel_5_Verkehr
        '
        Me.Panel_5_Verkehr.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_5_Verkehr.Controls.Add(Me.GroupBox_ALK_Diagramm)
        Me.Panel_5_Verkehr.Controls.Add(Me.GroupBox_ALK)
        Me.Panel_5_Verkehr.Controls.Add(Me.GroupBox_VBel)
        Me.Panel_5_Verkehr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_5_Verkehr.Location = New System.Drawing.Point(0, 0)
        Me.Panel_5_Verkehr.Name = "Panel_5_Verkehr"
        Me.Panel_5_Verkehr.Size = New System.Drawing.Size(995, 533)
        Me.Panel_5_Verkehr.TabIndex = 120
        '
        'GroupBox_ALK_Diagramm
        '
        Me.GroupBox_ALK_Diagramm.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_ALK_Diagramm.Controls.Add(Me.Chart_H_ALK)
        Me.GroupBox_ALK_Diagramm.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_ALK_Diagramm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ALK_Diagramm.Location = New System.Drawing.Point(6, 279)
        Me.GroupBox_ALK_Diagramm.Name = "GroupBox_ALK_Diagramm"
        Me.GroupBox_ALK_Diagramm.Size = New System.Drawing.Size(658, 335)
        Me.GroupBox_ALK_Diagramm.TabIndex = 15
        Me.GroupBox_ALK_Diagramm.TabStop = False
        Me.GroupBox_ALK_Diagramm.Text = "Diagramm Häufigkeitsverteilung der Achslastklassen"
        '
        'Chart_H_ALK
        '
        ChartArea1.AxisX.MaximumAutoSize = 100.0!
        ChartArea1.AxisX.Title = "Achslastklasse"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.MaximumAutoSize = 100.0!
        ChartArea1.AxisY.Title = "rel. Häufigkeit [%]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 94.0!
        ChartArea1.Position.Width = 94.0!
        ChartArea1.Position.X = 3.0!
        ChartArea1.Position.Y = 3.0!
        Me.Chart_H_ALK.ChartAreas.Add(ChartArea1)
        Me.Chart_H_ALK.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chart_H_ALK.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Name = "Legend1"
        Me.Chart_H_ALK.Legends.Add(Legend1)
        Me.Chart_H_ALK.Location = New System.Drawing.Point(3, 19)
        Me.Chart_H_ALK.Name = "Chart_H_ALK"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Chart_H_ALK.Series.Add(Series1)
        Me.Chart_H_ALK.Size = New System.Drawing.Size(652, 313)
        Me.Chart_H_ALK.TabIndex = 4
        Me.Chart_H_ALK.Text = "Chart1"
        '
        'GroupBox_ALK
        '
        Me.GroupBox_ALK.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_ALK.Controls.Add(Me.Label_ALK)
        Me.GroupBox_ALK.Controls.Add(Me.Combo_H_ALK)
        Me.GroupBox_ALK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ALK.Location = New System.Drawing.Point(6, 202)
        Me.GroupBox_ALK.Name = "GroupBox_ALK"
        Me.GroupBox_ALK.Size = New System.Drawing.Size(658, 71)
        Me.GroupBox_ALK.TabIndex = 14
        Me.GroupBox_ALK.TabStop = False
        Me.GroupBox_ALK.Text = "Häufigkeitsverteilung der Achslastklassen"
        '
        'Label_ALK
        '
        Me.Label_ALK.AutoSize = True
        Me.Label_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ALK.Location = New System.Drawing.Point(6, 32)
        Me.Label_ALK.Name = "Label_ALK"
        Me.Label_ALK.Size = New System.Drawing.Size(61, 16)
        Me.Label_ALK.TabIndex = 0
        Me.Label_ALK.Text = "Auswahl:"
        '
        'Combo_H_ALK
        '
        Me.Combo_H_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_H_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_H_ALK.FormattingEnabled = True
        Me.Combo_H_ALK.Location = New System.Drawing.Point(83, 29)
        Me.Combo_H_ALK.Name = "Combo_H_ALK"
        Me.Combo_H_ALK.Size = New System.Drawing.Size(266, 24)
        Me.Combo_H_ALK.TabIndex = 1
        '
        'GroupBox_VBel
        '
        Me.GroupBox_VBel.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_VBel.Controls.Add(Me.Label1)
        Me.GroupBox_VBel.Controls.Add(Me.Label_JdVerkF)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_JdVerkF)
        Me.GroupBox_VBel.Controls.Add(Me.Button_DTV_variabel)
        Me.GroupBox_VBel.Controls.Add(Me.Button_DTV)
        Me.GroupBox_VBel.Controls.Add(Me.Button_fz)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f3)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f2)
        Me.GroupBox_VBel.Controls.Add(Me.Button_f1)
        Me.GroupBox_VBel.Controls.Add(Me.Button_fa)
        Me.GroupBox_VBel.Controls.Add(Me.Label206)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_fz)
        Me.GroupBox_VBel.Controls.Add(Me.Label207)
        Me.GroupBox_VBel.Controls.Add(Me.Label208)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f3)
        Me.GroupBox_VBel.Controls.Add(Me.Label209)
        Me.GroupBox_VBel.Controls.Add(Me.Label210)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f2)
        Me.GroupBox_VBel.Controls.Add(Me.Label211)
        Me.GroupBox_VBel.Controls.Add(Me.Label212)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_f1)
        Me.GroupBox_VBel.Controls.Add(Me.Label213)
        Me.GroupBox_VBel.Controls.Add(Me.Label214)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_fA)
        Me.GroupBox_VBel.Controls.Add(Me.Label215)
        Me.GroupBox_VBel.Controls.Add(Me.Label216)
        Me.GroupBox_VBel.Controls.Add(Me.TextBox_DTVSV)
        Me.GroupBox_VBel.Controls.Add(Me.Label217)
        Me.GroupBox_VBel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_VBel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_VBel.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox_VBel.Name = "GroupBox_VBel"
        Me.GroupBox_VBel.Size = New System.Drawing.Size(658, 175)
        Me.GroupBox_VBel.TabIndex = 13
        Me.GroupBox_VBel.TabStop = False
        Me.GroupBox_VBel.Text = "Verkehrsbelastung"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.Color.Gray
        Me.Label1.Location = New System.Drawing.Point(179, 117)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "(optional)"
        '
        'Label_JdVerkF
        '
        Me.Label_JdVerkF.AutoSize = True
        Me.Label_JdVerkF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_JdVerkF.Location = New System.Drawing.Point(9, 91)
        Me.Label_JdVerkF.Name = "Label_JdVerkF"
        Me.Label_JdVerkF.Size = New System.Drawing.Size(166, 16)
        Me.Label_JdVerkF.TabIndex = 78
        Me.Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe :"
        '
        'TextBox_JdVerkF
        '
        Me.TextBox_JdVerkF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_JdVerkF.Location = New System.Drawing.Point(83, 114)
        Me.TextBox_JdVerkF.Name = "TextBox_JdVerkF"
        Me.TextBox_JdVerkF.Size = New System.Drawing.Size(90, 23)
        Me.TextBox_JdVerkF.TabIndex = 77
        '
        'Button_DTV_variabel
        '
        Me.Button_DTV_variabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DTV_variabel.Location = New System.Drawing.Point(83, 54)
        Me.Button_DTV_variabel.Name = "Button_DTV_variabel"
        Me.Button_DTV_variabel.Size = New System.Drawing.Size(124, 23)
        Me.Button_DTV_variabel.TabIndex = 26
        Me.Button_DTV_variabel.Text = "DTV(SV) variabel"
        Me.Button_DTV_variabel.UseVisualStyleBackColor = True
        '
        'Button_DTV
        '
        Me.Button_DTV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DTV.Location = New System.Drawing.Point(213, 22)
        Me.Button_DTV.Name = "Button_DTV"
        Me.Button_DTV.Size = New System.Drawing.Size(34, 23)
        Me.Button_DTV.TabIndex = 25
        Me.Button_DTV.Text = "..."
        Me.Button_DTV.UseVisualStyleBackColor = True
        '
        'Button_fz
        '
        Me.Button_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_fz.Location = New System.Drawing.Point(471, 138)
        Me.Button_fz.Name = "Button_fz"
        Me.Button_fz.Size = New System.Drawing.Size(34, 23)
        Me.Button_fz.TabIndex = 24
        Me.Button_fz.Text = "..."
        Me.Button_fz.UseVisualStyleBackColor = True
        '
        'Button_f3
        '
        Me.Button_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_f3.Location = New System.Drawing.Point(471, 109)
        Me.Button_f3.Name = "Button_f3"
        Me.Button_f3.Size = New System.Drawing.Size(34, 23)
        Me.Button_f3.TabIndex = 23
        Me.Button_f3.Text = "..."
        Me.Button_f3.UseVisualStyleBackColor = True
        '
        'Button_f2
        '
        Me.Button_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_f2.Location = New System.Drawing.Point(471, 80)
        Me.Button_f2.Name = "Button_f2"
        Me.Button_f2.Size = New System.Drawing.Size(34, 23)
        Me.Button_f2.TabIndex = 22
        Me.Button_f2.Text = "..."
        Me.Button_f2.UseVisualStyleBackColor = True
        '
        'Button_f1
        '
        Me.Button_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_f1.Location = New System.Drawing.Point(471, 49)
        Me.Button_f1.Name = "Button_f1"
        Me.Button_f1.Size = New System.Drawing.Size(34, 23)
        Me.Button_f1.TabIndex = 21
        Me.Button_f1.Text = "..."
        Me.Button_f1.UseVisualStyleBackColor = True
        '
        'Button_fa
        '
        Me.Button_fa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_fa.Location = New System.Drawing.Point(471, 22)
        Me.Button_fa.Name = "Button_fa"
        Me.Button_fa.Size = New System.Drawing.Size(34, 23)
        Me.Button_fa.TabIndex = 20
        Me.Button_fa.Text = "..."
        Me.Button_fa.UseVisualStyleBackColor = True
        '
        'Label206
        '
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(292, 150)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(9, 10)
        Me.Label206.TabIndex = 19
        Me.Label206.Text = "Z"
        '
        'TextBox_fz
        '
        Me.TextBox_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_fz.Location = New System.Drawing.Point(338, 138)
        Me.TextBox_fz.Name = "TextBox_fz"
        Me.TextBox_fz.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_fz.TabIndex = 18
        '
        'Label207
        '
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(282, 141)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(36, 16)
        Me.Label207.TabIndex = 17
        Me.Label207.Text = "p    :"
        '
        'Label208
        '
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(290, 120)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(9, 10)
        Me.Label208.TabIndex = 16
        Me.Label208.Text = "3"
        '
        'TextBox_f3
        '
        Me.TextBox_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_f3.Location = New System.Drawing.Point(338, 109)
        Me.TextBox_f3.Name = "TextBox_f3"
        Me.TextBox_f3.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_f3.TabIndex = 15
        '
        'Label209
        '
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.Location = New System.Drawing.Point(282, 112)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(33, 16)
        Me.Label209.TabIndex = 14
        Me.Label209.Text = "f    :"
        '
        'Label210
        '
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(290, 91)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(9, 10)
        Me.Label210.TabIndex = 13
        Me.Label210.Text = "2"
        '
        'TextBox_f2
        '
        Me.TextBox_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_f2.Location = New System.Drawing.Point(338, 80)
        Me.TextBox_f2.Name = "TextBox_f2"
        Me.TextBox_f2.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_f2.TabIndex = 12
        '
        'Label211
        '
        Me.Label211.AutoSize = True
        Me.Label211.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label211.Location = New System.Drawing.Point(282, 83)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(33, 16)
        Me.Label211.TabIndex = 11
        Me.Label211.Text = "f    :"
        '
        'Label212
        '
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label212.Location = New System.Drawing.Point(290, 62)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(9, 10)
        Me.Label212.TabIndex = 10
        Me.Label212.Text = "1"
        '
        'TextBox_f1
        '
        Me.TextBox_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_f1.Location = New System.Drawing.Point(338, 51)
        Me.TextBox_f1.Name = "TextBox_f1"
        Me.TextBox_f1.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_f1.TabIndex = 9
        '
        'Label213
        '
        Me.Label213.AutoSize = True
        Me.Label213.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.Location = New System.Drawing.Point(282, 54)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(33, 16)
        Me.Label213.TabIndex = 8
        Me.Label213.Text = "f    :"
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.Location = New System.Drawing.Point(290, 33)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(10, 10)
        Me.Label214.TabIndex = 7
        Me.Label214.Text = "A"
        '
        'TextBox_fA
        '
        Me.TextBox_fA.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_fA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_fA.Location = New System.Drawing.Point(338, 22)
        Me.TextBox_fA.Name = "TextBox_fA"
        Me.TextBox_fA.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_fA.TabIndex = 6
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.Location = New System.Drawing.Point(282, 25)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(33, 16)
        Me.Label215.TabIndex = 5
        Me.Label215.Text = "f    :"
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label216.Location = New System.Drawing.Point(37, 24)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(20, 10)
        Me.Label216.TabIndex = 4
        Me.Label216.Text = "(SV)"
        '
        'TextBox_DTVSV
        '
        Me.TextBox_DTVSV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_DTVSV.Location = New System.Drawing.Point(83, 22)
        Me.TextBox_DTVSV.Name = "TextBox_DTVSV"
        Me.TextBox_DTVSV.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_DTVSV.TabIndex = 3
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.Location = New System.Drawing.Point(9, 25)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(57, 16)
        Me.Label217.TabIndex = 2
        Me.Label217.Text = "DTV     :"
        '
        'Panel_3_Disk_Mat
        '
        Me.Panel_3_Disk_Mat.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_3_Disk_Mat.Controls.Add(Me.Prob_GroupBox_DiskrMat)
        Me.Panel_3_Disk_Mat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_3_Disk_Mat.Location = New System.Drawing.Point(0, 0)
        Me.Panel_3_Disk_Mat.Name = "Panel_3_Disk_Mat"
        Me.Panel_3_Disk_Mat.Size = New System.Drawing.Size(995, 533)
        Me.Panel_3_Disk_Mat.TabIndex = 125
        '
        'Prob_GroupBox_DiskrMat
        '
        Me.Prob_GroupBox_DiskrMat.Controls.Add(Me.Prob_DataGrid_Material_Diskr)
        Me.Prob_GroupBox_DiskrMat.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_DiskrMat.Location = New System.Drawing.Point(9, 21)
        Me.Prob_GroupBox_DiskrMat.Name = "Prob_GroupBox_DiskrMat"
        Me.Prob_GroupBox_DiskrMat.Size = New System.Drawing.Size(818, 283)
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
        DataGridViewCellStyle61.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Prob_DataGrid_Material_Diskr.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle61
        Me.Prob_DataGrid_Material_Diskr.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_DataGrid_Material_Diskr.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle62.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle62.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle62.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle62.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle62.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle62.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle62.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_Material_Diskr.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle62
        Me.Prob_DataGrid_Material_Diskr.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Prob_DataGrid_Material_Diskr.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn83, Me.DataGridViewComboBoxColumn8, Me.DataGridViewTextBoxColumn84, Me.DataGridViewTextBoxColumn85, Me.Column34, Me.Column36, Me.Column31, Me.Column32, Me.Column33, Me.Column35})
        DataGridViewCellStyle63.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle63.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle63.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle63.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle63.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle63.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle63.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Prob_DataGrid_Material_Diskr.DefaultCellStyle = DataGridViewCellStyle63
        Me.Prob_DataGrid_Material_Diskr.Location = New System.Drawing.Point(6, 22)
        Me.Prob_DataGrid_Material_Diskr.Name = "Prob_DataGrid_Material_Diskr"
        DataGridViewCellStyle64.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle64.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle64.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle64.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle64.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle64.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle64.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Prob_DataGrid_Material_Diskr.RowHeadersDefaultCellStyle = DataGridViewCellStyle64
        Me.Prob_DataGrid_Material_Diskr.RowHeadersVisible = False
        Me.Prob_DataGrid_Material_Diskr.Size = New System.Drawing.Size(785, 252)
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
        Me.Panel_1_KAufbau.Size = New System.Drawing.Size(995, 533)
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
        DataGridViewCellStyle65.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DataGrid_KAufbau.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle65
        Me.DataGrid_KAufbau.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_KAufbau.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle66.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle66.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle66.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle66.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle66.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle66.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle66.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_KAufbau.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle66
        Me.DataGrid_KAufbau.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_KAufbau.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        DataGridViewCellStyle67.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle67.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle67.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle67.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle67.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle67.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle67.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGrid_KAufbau.DefaultCellStyle = DataGridViewCellStyle67
        Me.DataGrid_KAufbau.Location = New System.Drawing.Point(9, 123)
        Me.DataGrid_KAufbau.Name = "DataGrid_KAufbau"
        Me.DataGrid_KAufbau.ReadOnly = True
        DataGridViewCellStyle68.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle68.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle68.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle68.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle68.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle68.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle68.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGrid_KAufbau.RowHeadersDefaultCellStyle = DataGridViewCellStyle68
        Me.DataGrid_KAufbau.RowHeadersVisible = False
        Me.DataGrid_KAufbau.Size = New System.Drawing.Size(418, 407)
        Me.DataGrid_KAufbau.TabIndex = 5
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Schicht.-Nr."
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.AllCells
        Me.DataGridViewComboBoxColumn2.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn2.MinimumWidth = 140
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.ReadOnly = True
        Me.DataGridViewComboBoxColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewComboBoxColumn2.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewComboBoxColumn2.Width = 140
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 70
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn14.HeaderText = "Dicke [mm]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TextBox_Dicke_OBB
        '
        Me.TextBox_Dicke_OBB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Dicke_OBB.Location = New System.Drawing.Point(259, 24)
        Me.TextBox_Dicke_OBB.Name = "TextBox_Dicke_OBB"
        Me.TextBox_Dicke_OBB.Size = New System.Drawing.Size(40, 23)
        Me.TextBox_Dicke_OBB.TabIndex = 10
        Me.TextBox_Dicke_OBB.Text = "80"
        Me.TextBox_Dicke_OBB.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_Dicke_OBB
        '
        Me.Label_Dicke_OBB.AutoSize = True
        Me.Label_Dicke_OBB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Dicke_OBB.Location = New System.Drawing.Point(6, 27)
        Me.Label_Dicke_OBB.Name = "Label_Dicke_OBB"
        Me.Label_Dicke_OBB.Size = New System.Drawing.Size(247, 16)
        Me.Label_Dicke_OBB.TabIndex = 9
        Me.Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
        '
        'Panel_6_Temperaturzone
        '
        Me.Panel_6_Temperaturzone.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_6_Temperaturzone.Controls.Add(Me.GroupBox1)
        Me.Panel_6_Temperaturzone.Controls.Add(Me.GroupBox_TOF)
        Me.Panel_6_Temperaturzone.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_6_Temperaturzone.Location = New System.Drawing.Point(0, 0)
        Me.Panel_6_Temperaturzone.Name = "Panel_6_Temperaturzone"
        Me.Panel_6_Temperaturzone.Size = New System.Drawing.Size(995, 533)
        Me.Panel_6_Temperaturzone.TabIndex = 122
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.Chart_H_TOF)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(6, 120)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(658, 335)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Diagramm Häufigkeitsverteilung der Temperaturprofile"
        '
        'Chart_H_TOF
        '
        ChartArea2.AxisX.Title = "TOF [°C]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Title = "Häufigkeit [%]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        Me.Chart_H_TOF.ChartAreas.Add(ChartArea2)
        Me.Chart_H_TOF.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Chart_H_TOF.Dock = System.Windows.Forms.DockStyle.Fill
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Name = "Legend1"
        Me.Chart_H_TOF.Legends.Add(Legend2)
        Me.Chart_H_TOF.Location = New System.Drawing.Point(3, 19)
        Me.Chart_H_TOF.Name = "Chart_H_TOF"
        Series2.ChartArea = "ChartArea1"
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Chart_H_TOF.Series.Add(Series2)
        Me.Chart_H_TOF.Size = New System.Drawing.Size(652, 313)
        Me.Chart_H_TOF.TabIndex = 4
        Me.Chart_H_TOF.Text = "Chart1"
        '
        'GroupBox_TOF
        '
        Me.GroupBox_TOF.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_TOF.Controls.Add(Me.Label_Auswahl_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Label_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_ncT_RDO)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_H_TOF)
        Me.GroupBox_TOF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_TOF.Location = New System.Drawing.Point(6, 21)
        Me.GroupBox_TOF.Name = "GroupBox_TOF"
        Me.GroupBox_TOF.Size = New System.Drawing.Size(658, 93)
        Me.GroupBox_TOF.TabIndex = 11
        Me.GroupBox_TOF.TabStop = False
        Me.GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
        '
        'Label_Auswahl_TOF
        '
        Me.Label_Auswahl_TOF.AutoSize = True
        Me.Label_Auswahl_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Auswahl_TOF.Location = New System.Drawing.Point(6, 28)
        Me.Label_Auswahl_TOF.Name = "Label_Auswahl_TOF"
        Me.Label_Auswahl_TOF.Size = New System.Drawing.Size(151, 16)
        Me.Label_Auswahl_TOF.TabIndex = 11
        Me.Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
        '
        'Label_TOF
        '
        Me.Label_TOF.AutoSize = True
        Me.Label_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TOF.Location = New System.Drawing.Point(6, 57)
        Me.Label_TOF.Name = "Label_TOF"
    End Sub

End Class
