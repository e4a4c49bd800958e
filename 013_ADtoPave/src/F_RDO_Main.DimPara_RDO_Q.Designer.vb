Partial Class F_RDO_Main
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_Main))
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Me.InTabelleAusgebenToolStripMenuItem.Text = "in Tabelle ausgeben"
        Me.ModelldarstellungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BerechnungsmodellToolStripMenuItem, Me.GespiegeltesModellToolStripMenuItem, Me.GrafikAusgebenToolStripMenuItem})
        Me.ModelldarstellungToolStripMenuItem.Image = CType(resources.GetObject("ModelldarstellungToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ModelldarstellungToolStripMenuItem.Name = "ModelldarstellungToolStripMenuItem"
        Me.ModelldarstellungToolStripMenuItem.Size = New System.Drawing.Size(195, 22)
        Me.ModelldarstellungToolStripMenuItem.Text = "Modelldarstellung"
        Me.BerechnungsmodellToolStripMenuItem.Image = CType(resources.GetObject("BerechnungsmodellToolStripMenuItem.Image"), System.Drawing.Image)
        Me.BerechnungsmodellToolStripMenuItem.Name = "BerechnungsmodellToolStripMenuItem"
        Me.BerechnungsmodellToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BerechnungsmodellToolStripMenuItem.Text = "Berechnungsmodell"
        Me.GespiegeltesModellToolStripMenuItem.Image = CType(resources.GetObject("GespiegeltesModellToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GespiegeltesModellToolStripMenuItem.Name = "GespiegeltesModellToolStripMenuItem"
        Me.GespiegeltesModellToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GespiegeltesModellToolStripMenuItem.Text = "gespiegeltes Modell"
        Me.GrafikAusgebenToolStripMenuItem.Image = CType(resources.GetObject("GrafikAusgebenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.GrafikAusgebenToolStripMenuItem.Name = "GrafikAusgebenToolStripMenuItem"
        Me.GrafikAusgebenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.GrafikAusgebenToolStripMenuItem.Text = "Grafik ausgeben"

        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Panel3, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Panel_RDO_Main, 1, 0)
        Me.TableLayoutPanel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(0, 65)
        Me.TableLayoutPanel4.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(1034, 592)
        Me.TableLayoutPanel4.TabIndex = 1

        Me.Panel3.Controls.Add(Me.Button6)
        Me.Panel3.Controls.Add(Me.Button5)
        Me.Panel3.Controls.Add(Me.Button4)
        Me.Panel3.Controls.Add(Me.Button3)
        Me.Panel3.Controls.Add(Me.Button2)
        Me.Panel3.Controls.Add(Me.Button1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(3, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(194, 566)
        Me.Panel3.TabIndex = 0
        Me.Button6.BackColor = System.Drawing.Color.Gainsboro
        Me.Button6.Location = New System.Drawing.Point(9, 205)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(182, 31)
        Me.Button6.TabIndex = 5
        Me.Button6.Text = "Button6"
        Me.Button6.UseVisualStyleBackColor = False
        Me.Button5.BackColor = System.Drawing.Color.Gainsboro
        Me.Button5.Location = New System.Drawing.Point(9, 168)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(182, 31)
        Me.Button5.TabIndex = 4
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = False
        Me.Button4.BackColor = System.Drawing.Color.Gainsboro
        Me.Button4.Location = New System.Drawing.Point(9, 131)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(182, 31)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = False
        Me.Button3.BackColor = System.Drawing.Color.Gainsboro
        Me.Button3.Location = New System.Drawing.Point(9, 94)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(182, 31)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = False
        Me.Button2.BackColor = System.Drawing.Color.Gainsboro
        Me.Button2.Location = New System.Drawing.Point(9, 57)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(182, 31)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button1.BackColor = System.Drawing.Color.LightGreen
        Me.Button1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button1.Location = New System.Drawing.Point(9, 20)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(182, 31)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = False

        Me.Panel_RDO_Main.Controls.Add(Me.Panel_6_RDO_Q_Diagramm)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_4_DimPara)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_5_RDO_Q_Erg)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_3_RDO_Q_NP)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_ProbErgEinzel)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_ProbPara)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_1_KAufbau)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_ProbErg)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_3_NP)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_2_BerModell)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_6_Spurrinne)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_RStO_1)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_RStO_2)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_5_DimErg)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_RStO_4)
        Me.Panel_RDO_Main.Controls.Add(Me.Panel_RStO_3)
        Me.Panel_RDO_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_RDO_Main.Location = New System.Drawing.Point(200, 0)
        Me.Panel_RDO_Main.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_RDO_Main.Name = "Panel_RDO_Main"
        Me.Panel_RDO_Main.Size = New System.Drawing.Size(834, 572)
        Me.Panel_RDO_Main.TabIndex = 1
        Me.Panel_4_DimPara.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_4_DimPara.Controls.Add(Me.Prob_GroupBox_maxAusW)
        Me.Panel_4_DimPara.Controls.Add(Me.GroupBox_ND)
        Me.Panel_4_DimPara.Controls.Add(Me.GroupBox_ParaRDO_A)
        Me.Panel_4_DimPara.Controls.Add(Me.GroupBox_VBel)
        Me.Panel_4_DimPara.Controls.Add(Me.GroupBox_TOF)
        Me.Panel_4_DimPara.Controls.Add(Me.GroupBox_ALK)
        Me.Panel_4_DimPara.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_4_DimPara.Location = New System.Drawing.Point(0, 0)
        Me.Panel_4_DimPara.Name = "Panel_4_DimPara"
        Me.Panel_4_DimPara.Size = New System.Drawing.Size(834, 572)
        Me.Panel_4_DimPara.TabIndex = 9
        Me.Prob_GroupBox_maxAusW.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Prob_GroupBox_maxAusW.Controls.Add(Me.TextBox2)
        Me.Prob_GroupBox_maxAusW.Controls.Add(Me.Prob_Label_maxAusWE)
        Me.Prob_GroupBox_maxAusW.Controls.Add(Me.Prob_TextBox_maxAusW)
        Me.Prob_GroupBox_maxAusW.Controls.Add(Me.Prob_Label_maxAusW)
        Me.Prob_GroupBox_maxAusW.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Prob_GroupBox_maxAusW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_GroupBox_maxAusW.Location = New System.Drawing.Point(344, 498)
        Me.Prob_GroupBox_maxAusW.Name = "Prob_GroupBox_maxAusW"
        Me.Prob_GroupBox_maxAusW.Size = New System.Drawing.Size(320, 61)
        Me.Prob_GroupBox_maxAusW.TabIndex = 17
        Me.Prob_GroupBox_maxAusW.TabStop = False
        Me.Prob_GroupBox_maxAusW.Text = "max. zul. Ausfallwahrscheinlichkeit"
        Me.TextBox2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox2.Location = New System.Drawing.Point(504, 22)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(124, 23)
        Me.TextBox2.TabIndex = 8
        Me.TextBox2.Text = "30"
        Me.Prob_Label_maxAusWE.AutoSize = True
        Me.Prob_Label_maxAusWE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_maxAusWE.Location = New System.Drawing.Point(273, 25)
        Me.Prob_Label_maxAusWE.Name = "Prob_Label_maxAusWE"
        Me.Prob_Label_maxAusWE.Size = New System.Drawing.Size(30, 16)
        Me.Prob_Label_maxAusWE.TabIndex = 7
        Me.Prob_Label_maxAusWE.Text = "[%]"
        Me.Prob_TextBox_maxAusW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_TextBox_maxAusW.Location = New System.Drawing.Point(190, 22)
        Me.Prob_TextBox_maxAusW.Name = "Prob_TextBox_maxAusW"
        Me.Prob_TextBox_maxAusW.Size = New System.Drawing.Size(65, 23)
        Me.Prob_TextBox_maxAusW.TabIndex = 6
        Me.Prob_TextBox_maxAusW.Text = "10"
        Me.Prob_Label_maxAusW.AutoSize = True
        Me.Prob_Label_maxAusW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_Label_maxAusW.Location = New System.Drawing.Point(27, 25)
        Me.Prob_Label_maxAusW.Name = "Prob_Label_maxAusW"
        Me.Prob_Label_maxAusW.Size = New System.Drawing.Size(142, 16)
        Me.Prob_Label_maxAusW.TabIndex = 5
        Me.Prob_Label_maxAusW.Text = "max. zul. Ausf.-Wahr. :"
        Me.GroupBox_ND.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_ND.Controls.Add(Me.TextBox1)
        Me.GroupBox_ND.Controls.Add(Me.Label_ND_Jahre)
        Me.GroupBox_ND.Controls.Add(Me.TextBox_ND)
        Me.GroupBox_ND.Controls.Add(Me.Label317)
        Me.GroupBox_ND.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ND.Location = New System.Drawing.Point(6, 498)
        Me.GroupBox_ND.Name = "GroupBox_ND"
        Me.GroupBox_ND.Size = New System.Drawing.Size(293, 61)
        Me.GroupBox_ND.TabIndex = 16
        Me.GroupBox_ND.TabStop = False
        Me.GroupBox_ND.Text = "Nutzungsdauer"
        Me.TextBox1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(504, 22)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(124, 23)
        Me.TextBox1.TabIndex = 8
        Me.TextBox1.Text = "30"
        Me.Label_ND_Jahre.AutoSize = True
        Me.Label_ND_Jahre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ND_Jahre.Location = New System.Drawing.Point(222, 25)
        Me.Label_ND_Jahre.Name = "Label_ND_Jahre"
        Me.Label_ND_Jahre.Size = New System.Drawing.Size(49, 16)
        Me.Label_ND_Jahre.TabIndex = 7
        Me.Label_ND_Jahre.Text = "[Jahre]"
        Me.TextBox_ND.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ND.Location = New System.Drawing.Point(83, 22)
        Me.TextBox_ND.Name = "TextBox_ND"
        Me.TextBox_ND.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_ND.TabIndex = 6
        Me.TextBox_ND.Text = "30"
        Me.Label317.AutoSize = True
        Me.Label317.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label317.Location = New System.Drawing.Point(27, 25)
        Me.Label317.Name = "Label317"
        Me.Label317.Size = New System.Drawing.Size(25, 16)
        Me.Label317.TabIndex = 5
        Me.Label317.Text = "N :"
        Me.GroupBox_ParaRDO_A.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_Boden2)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Button_F_Boden)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_F_Boden)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_Boden1)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_HGT2)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Button_F_HGT)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_F_HGT)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_HGT1)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_SoB2)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_ASP2)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Button_F_SoB)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_F_SoB)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_SoB1)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Button_Shiftfaktor)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Button_F_ASP)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_Shiftfaktor)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_Shiftfaktor)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.TextBox_F_ASP)
        Me.GroupBox_ParaRDO_A.Controls.Add(Me.Label_F_ASP1)
        Me.GroupBox_ParaRDO_A.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_ParaRDO_A.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ParaRDO_A.Location = New System.Drawing.Point(6, 375)
        Me.GroupBox_ParaRDO_A.Name = "GroupBox_ParaRDO_A"
        Me.GroupBox_ParaRDO_A.Size = New System.Drawing.Size(658, 117)
        Me.GroupBox_ParaRDO_A.TabIndex = 14
        Me.GroupBox_ParaRDO_A.TabStop = False
        Me.GroupBox_ParaRDO_A.Text = "Parameter der RDO"
        Me.Label_F_Boden2.AutoSize = True
        Me.Label_F_Boden2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_Boden2.Location = New System.Drawing.Point(290, 91)
        Me.Label_F_Boden2.Name = "Label_F_Boden2"
        Me.Label_F_Boden2.Size = New System.Drawing.Size(37, 13)
        Me.Label_F_Boden2.TabIndex = 30
        Me.Label_F_Boden2.Text = "Boden"
        Me.Button_F_Boden.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_F_Boden.Location = New System.Drawing.Point(468, 80)
        Me.Button_F_Boden.Name = "Button_F_Boden"
        Me.Button_F_Boden.Size = New System.Drawing.Size(34, 23)
        Me.Button_F_Boden.TabIndex = 33
        Me.Button_F_Boden.Text = "..."
        Me.Button_F_Boden.UseVisualStyleBackColor = True
        Me.TextBox_F_Boden.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_Boden.Location = New System.Drawing.Point(338, 80)
        Me.TextBox_F_Boden.Name = "TextBox_F_Boden"
        Me.TextBox_F_Boden.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_Boden.TabIndex = 32
        Me.Label_F_Boden1.AutoSize = True
        Me.Label_F_Boden1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_Boden1.Location = New System.Drawing.Point(282, 83)
        Me.Label_F_Boden1.Name = "Label_F_Boden1"
        Me.Label_F_Boden1.Size = New System.Drawing.Size(56, 16)
        Me.Label_F_Boden1.TabIndex = 31
        Me.Label_F_Boden1.Text = "F         :"
        Me.Label_F_HGT2.AutoSize = True
        Me.Label_F_HGT2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_HGT2.Location = New System.Drawing.Point(290, 62)
        Me.Label_F_HGT2.Name = "Label_F_HGT2"
        Me.Label_F_HGT2.Size = New System.Drawing.Size(27, 13)
        Me.Label_F_HGT2.TabIndex = 26
        Me.Label_F_HGT2.Text = "HGT"
        Me.Button_F_HGT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_F_HGT.Location = New System.Drawing.Point(468, 51)
        Me.Button_F_HGT.Name = "Button_F_HGT"
        Me.Button_F_HGT.Size = New System.Drawing.Size(34, 23)
        Me.Button_F_HGT.TabIndex = 29
        Me.Button_F_HGT.Text = "..."
        Me.Button_F_HGT.UseVisualStyleBackColor = True
        Me.TextBox_F_HGT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_HGT.Location = New System.Drawing.Point(338, 51)
        Me.TextBox_F_HGT.Name = "TextBox_F_HGT"
        Me.TextBox_F_HGT.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_HGT.TabIndex = 28
        Me.Label_F_HGT1.AutoSize = True
        Me.Label_F_HGT1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_HGT1.Location = New System.Drawing.Point(282, 54)
        Me.Label_F_HGT1.Name = "Label_F_HGT1"
        Me.Label_F_HGT1.Size = New System.Drawing.Size(56, 16)
        Me.Label_F_HGT1.TabIndex = 27
        Me.Label_F_HGT1.Text = "F         :"
        Me.Label_F_SoB2.AutoSize = True
        Me.Label_F_SoB2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_SoB2.Location = New System.Drawing.Point(290, 33)
        Me.Label_F_SoB2.Name = "Label_F_SoB2"
        Me.Label_F_SoB2.Size = New System.Drawing.Size(25, 13)
        Me.Label_F_SoB2.TabIndex = 19
        Me.Label_F_SoB2.Text = "SoB"
        Me.Label_F_ASP2.AutoSize = True
        Me.Label_F_ASP2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ASP2.Location = New System.Drawing.Point(21, 33)
        Me.Label_F_ASP2.Name = "Label_F_ASP2"
        Me.Label_F_ASP2.Size = New System.Drawing.Size(26, 13)
        Me.Label_F_ASP2.TabIndex = 18
        Me.Label_F_ASP2.Text = "ASP"
        Me.Button_F_SoB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_F_SoB.Location = New System.Drawing.Point(468, 22)
        Me.Button_F_SoB.Name = "Button_F_SoB"
        Me.Button_F_SoB.Size = New System.Drawing.Size(34, 23)
        Me.Button_F_SoB.TabIndex = 25
        Me.Button_F_SoB.Text = "..."
        Me.Button_F_SoB.UseVisualStyleBackColor = True
        Me.TextBox_F_SoB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_SoB.Location = New System.Drawing.Point(338, 22)
        Me.TextBox_F_SoB.Name = "TextBox_F_SoB"
        Me.TextBox_F_SoB.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_SoB.TabIndex = 24
        Me.Label_F_SoB1.AutoSize = True
        Me.Label_F_SoB1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_SoB1.Location = New System.Drawing.Point(282, 25)
        Me.Label_F_SoB1.Name = "Label_F_SoB1"
        Me.Label_F_SoB1.Size = New System.Drawing.Size(56, 16)
        Me.Label_F_SoB1.TabIndex = 23
        Me.Label_F_SoB1.Text = "F         :"
        Me.Button_Shiftfaktor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Shiftfaktor.Location = New System.Drawing.Point(213, 51)
        Me.Button_Shiftfaktor.Name = "Button_Shiftfaktor"
        Me.Button_Shiftfaktor.Size = New System.Drawing.Size(34, 23)
        Me.Button_Shiftfaktor.TabIndex = 22
        Me.Button_Shiftfaktor.Text = "..."
        Me.Button_Shiftfaktor.UseVisualStyleBackColor = True
        Me.Button_F_ASP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_F_ASP.Location = New System.Drawing.Point(213, 22)
        Me.Button_F_ASP.Name = "Button_F_ASP"
        Me.Button_F_ASP.Size = New System.Drawing.Size(34, 23)
        Me.Button_F_ASP.TabIndex = 21
        Me.Button_F_ASP.Text = "..."
        Me.Button_F_ASP.UseVisualStyleBackColor = True
        Me.TextBox_Shiftfaktor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Shiftfaktor.Location = New System.Drawing.Point(83, 51)
        Me.TextBox_Shiftfaktor.Name = "TextBox_Shiftfaktor"
        Me.TextBox_Shiftfaktor.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_Shiftfaktor.TabIndex = 9
        Me.TextBox_Shiftfaktor.Text = "1500"
        Me.Label_Shiftfaktor.AutoSize = True
        Me.Label_Shiftfaktor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Shiftfaktor.Location = New System.Drawing.Point(9, 54)
        Me.Label_Shiftfaktor.Name = "Label_Shiftfaktor"
        Me.Label_Shiftfaktor.Size = New System.Drawing.Size(72, 16)
        Me.Label_Shiftfaktor.TabIndex = 8
        Me.Label_Shiftfaktor.Text = "Shiftfaktor:"
        Me.TextBox_F_ASP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_ASP.Location = New System.Drawing.Point(83, 22)
        Me.TextBox_F_ASP.Name = "TextBox_F_ASP"
        Me.TextBox_F_ASP.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_ASP.TabIndex = 6
        Me.Label_F_ASP1.AutoSize = True
        Me.Label_F_ASP1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ASP1.Location = New System.Drawing.Point(9, 25)
        Me.Label_F_ASP1.Name = "Label_F_ASP1"
        Me.Label_F_ASP1.Size = New System.Drawing.Size(48, 16)
        Me.Label_F_ASP1.TabIndex = 5
        Me.Label_F_ASP1.Text = "F       :"
        Me.GroupBox_VBel.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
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
        Me.GroupBox_VBel.Location = New System.Drawing.Point(6, 194)
        Me.GroupBox_VBel.Name = "GroupBox_VBel"
        Me.GroupBox_VBel.Size = New System.Drawing.Size(658, 175)
        Me.GroupBox_VBel.TabIndex = 12
        Me.GroupBox_VBel.TabStop = False
        Me.GroupBox_VBel.Text = "Verkehrsbelastung"
        Me.Label_JdVerkF.AutoSize = True
        Me.Label_JdVerkF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_JdVerkF.Location = New System.Drawing.Point(9, 91)
        Me.Label_JdVerkF.Name = "Label_JdVerkF"
        Me.Label_JdVerkF.Size = New System.Drawing.Size(166, 16)
        Me.Label_JdVerkF.TabIndex = 78
        Me.Label_JdVerkF.Text = "Jahr der Verkehrsfreigabe :"
        Me.TextBox_JdVerkF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_JdVerkF.Location = New System.Drawing.Point(83, 114)
        Me.TextBox_JdVerkF.Name = "TextBox_JdVerkF"
        Me.TextBox_JdVerkF.Size = New System.Drawing.Size(90, 23)
        Me.TextBox_JdVerkF.TabIndex = 77
        Me.Button_DTV_variabel.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DTV_variabel.Location = New System.Drawing.Point(83, 54)
        Me.Button_DTV_variabel.Name = "Button_DTV_variabel"
        Me.Button_DTV_variabel.Size = New System.Drawing.Size(124, 23)
        Me.Button_DTV_variabel.TabIndex = 26
        Me.Button_DTV_variabel.Text = "DTV(SV) variabel"
        Me.Button_DTV_variabel.UseVisualStyleBackColor = True
        Me.Button_DTV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_DTV.Location = New System.Drawing.Point(213, 22)
        Me.Button_DTV.Name = "Button_DTV"
        Me.Button_DTV.Size = New System.Drawing.Size(34, 23)
        Me.Button_DTV.TabIndex = 25
        Me.Button_DTV.Text = "..."
        Me.Button_DTV.UseVisualStyleBackColor = True
        Me.Button_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_fz.Location = New System.Drawing.Point(471, 138)
        Me.Button_fz.Name = "Button_fz"
        Me.Button_fz.Size = New System.Drawing.Size(34, 23)
        Me.Button_fz.TabIndex = 24
        Me.Button_fz.Text = "..."
        Me.Button_fz.UseVisualStyleBackColor = True
        Me.Button_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_f3.Location = New System.Drawing.Point(471, 109)
        Me.Button_f3.Name = "Button_f3"
        Me.Button_f3.Size = New System.Drawing.Size(34, 23)
        Me.Button_f3.TabIndex = 23
        Me.Button_f3.Text = "..."
        Me.Button_f3.UseVisualStyleBackColor = True
        Me.Button_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_f2.Location = New System.Drawing.Point(471, 80)
        Me.Button_f2.Name = "Button_f2"
        Me.Button_f2.Size = New System.Drawing.Size(34, 23)
        Me.Button_f2.TabIndex = 22
        Me.Button_f2.Text = "..."
        Me.Button_f2.UseVisualStyleBackColor = True
        Me.Button_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_f1.Location = New System.Drawing.Point(471, 49)
        Me.Button_f1.Name = "Button_f1"
        Me.Button_f1.Size = New System.Drawing.Size(34, 23)
        Me.Button_f1.TabIndex = 21
        Me.Button_f1.Text = "..."
        Me.Button_f1.UseVisualStyleBackColor = True
        Me.Button_fa.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_fa.Location = New System.Drawing.Point(471, 22)
        Me.Button_fa.Name = "Button_fa"
        Me.Button_fa.Size = New System.Drawing.Size(34, 23)
        Me.Button_fa.TabIndex = 20
        Me.Button_fa.Text = "..."
        Me.Button_fa.UseVisualStyleBackColor = True
        Me.Label206.AutoSize = True
        Me.Label206.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(292, 150)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(9, 10)
        Me.Label206.TabIndex = 19
        Me.Label206.Text = "Z"
        Me.TextBox_fz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_fz.Location = New System.Drawing.Point(338, 138)
        Me.TextBox_fz.Name = "TextBox_fz"
        Me.TextBox_fz.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_fz.TabIndex = 18
        Me.Label207.AutoSize = True
        Me.Label207.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(282, 141)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(36, 16)
        Me.Label207.TabIndex = 17
        Me.Label207.Text = "p    :"
        Me.Label208.AutoSize = True
        Me.Label208.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label208.Location = New System.Drawing.Point(290, 120)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(9, 10)
        Me.Label208.TabIndex = 16
        Me.Label208.Text = "3"
        Me.TextBox_f3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_f3.Location = New System.Drawing.Point(338, 109)
        Me.TextBox_f3.Name = "TextBox_f3"
        Me.TextBox_f3.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_f3.TabIndex = 15
        Me.Label209.AutoSize = True
        Me.Label209.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label209.Location = New System.Drawing.Point(282, 112)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(33, 16)
        Me.Label209.TabIndex = 14
        Me.Label209.Text = "f    :"
        Me.Label210.AutoSize = True
        Me.Label210.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(290, 91)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(9, 10)
        Me.Label210.TabIndex = 13
        Me.Label210.Text = "2"
        Me.TextBox_f2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_f2.Location = New System.Drawing.Point(338, 80)
        Me.TextBox_f2.Name = "TextBox_f2"
        Me.TextBox_f2.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_f2.TabIndex = 12
        Me.Label211.AutoSize = True
        Me.Label211.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label211.Location = New System.Drawing.Point(282, 83)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(33, 16)
        Me.Label211.TabIndex = 11
        Me.Label211.Text = "f    :"
        Me.Label212.AutoSize = True
        Me.Label212.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label212.Location = New System.Drawing.Point(290, 62)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(9, 10)
        Me.Label212.TabIndex = 10
        Me.Label212.Text = "1"
        Me.TextBox_f1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_f1.Location = New System.Drawing.Point(338, 51)
        Me.TextBox_f1.Name = "TextBox_f1"
        Me.TextBox_f1.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_f1.TabIndex = 9
        Me.Label213.AutoSize = True
        Me.Label213.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label213.Location = New System.Drawing.Point(282, 54)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(33, 16)
        Me.Label213.TabIndex = 8
        Me.Label213.Text = "f    :"
        Me.Label214.AutoSize = True
        Me.Label214.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.Location = New System.Drawing.Point(290, 33)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(10, 10)
        Me.Label214.TabIndex = 7
        Me.Label214.Text = "A"
        Me.TextBox_fA.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_fA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_fA.Location = New System.Drawing.Point(338, 22)
        Me.TextBox_fA.Name = "TextBox_fA"
        Me.TextBox_fA.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_fA.TabIndex = 6
        Me.Label215.AutoSize = True
        Me.Label215.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label215.Location = New System.Drawing.Point(282, 25)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(33, 16)
        Me.Label215.TabIndex = 5
        Me.Label215.Text = "f    :"
        Me.Label216.AutoSize = True
        Me.Label216.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label216.Location = New System.Drawing.Point(37, 24)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(20, 10)
        Me.Label216.TabIndex = 4
        Me.Label216.Text = "(SV)"
        Me.TextBox_DTVSV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_DTVSV.Location = New System.Drawing.Point(83, 22)
        Me.TextBox_DTVSV.Name = "TextBox_DTVSV"
        Me.TextBox_DTVSV.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_DTVSV.TabIndex = 3
        Me.Label217.AutoSize = True
        Me.Label217.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label217.Location = New System.Drawing.Point(9, 25)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(57, 16)
        Me.Label217.TabIndex = 2
        Me.Label217.Text = "DTV     :"
        Me.GroupBox_TOF.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_TOF.Controls.Add(Me.Label_Auswahl_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Label_TOF)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_ncT_RDO)
        Me.GroupBox_TOF.Controls.Add(Me.Combo_H_TOF)
        Me.GroupBox_TOF.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_TOF.Location = New System.Drawing.Point(6, 95)
        Me.GroupBox_TOF.Name = "GroupBox_TOF"
        Me.GroupBox_TOF.Size = New System.Drawing.Size(658, 93)
        Me.GroupBox_TOF.TabIndex = 10
        Me.GroupBox_TOF.TabStop = False
        Me.GroupBox_TOF.Text = "Häufigkeitsverteilung der Oberflächentemperaturen"
        Me.Label_Auswahl_TOF.AutoSize = True
        Me.Label_Auswahl_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Auswahl_TOF.Location = New System.Drawing.Point(6, 28)
        Me.Label_Auswahl_TOF.Name = "Label_Auswahl_TOF"
        Me.Label_Auswahl_TOF.Size = New System.Drawing.Size(151, 16)
        Me.Label_Auswahl_TOF.TabIndex = 11
        Me.Label_Auswahl_TOF.Text = "Temperaturverlauf nach:"
        Me.Label_TOF.AutoSize = True
        Me.Label_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_TOF.Location = New System.Drawing.Point(6, 57)
        Me.Label_TOF.Name = "Label_TOF"
        Me.Label_TOF.Size = New System.Drawing.Size(61, 16)
        Me.Label_TOF.TabIndex = 0
        Me.Label_TOF.Text = "Auswahl:"
        Me.Combo_ncT_RDO.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_ncT_RDO.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_ncT_RDO.FormattingEnabled = True
        Me.Combo_ncT_RDO.Location = New System.Drawing.Point(204, 25)
        Me.Combo_ncT_RDO.Name = "Combo_ncT_RDO"
        Me.Combo_ncT_RDO.Size = New System.Drawing.Size(142, 24)
        Me.Combo_ncT_RDO.TabIndex = 12
        Me.Combo_H_TOF.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_H_TOF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_H_TOF.FormattingEnabled = True
        Me.Combo_H_TOF.Location = New System.Drawing.Point(83, 55)
        Me.Combo_H_TOF.Name = "Combo_H_TOF"
        Me.Combo_H_TOF.Size = New System.Drawing.Size(263, 24)
        Me.Combo_H_TOF.TabIndex = 1
        Me.GroupBox_ALK.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_ALK.Controls.Add(Me.Label_ALK)
        Me.GroupBox_ALK.Controls.Add(Me.Combo_H_ALK)
        Me.GroupBox_ALK.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ALK.Location = New System.Drawing.Point(6, 18)
        Me.GroupBox_ALK.Name = "GroupBox_ALK"
        Me.GroupBox_ALK.Size = New System.Drawing.Size(658, 71)
        Me.GroupBox_ALK.TabIndex = 8
        Me.GroupBox_ALK.TabStop = False
        Me.GroupBox_ALK.Text = "Häufigkeitsverteilung der Achslastklassen"
        Me.Label_ALK.AutoSize = True
        Me.Label_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_ALK.Location = New System.Drawing.Point(6, 32)
        Me.Label_ALK.Name = "Label_ALK"
        Me.Label_ALK.Size = New System.Drawing.Size(61, 16)
        Me.Label_ALK.TabIndex = 0
        Me.Label_ALK.Text = "Auswahl:"
        Me.Combo_H_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_H_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_H_ALK.FormattingEnabled = True
        Me.Combo_H_ALK.Location = New System.Drawing.Point(83, 29)
        Me.Combo_H_ALK.Name = "Combo_H_ALK"
        Me.Combo_H_ALK.Size = New System.Drawing.Size(266, 24)
        Me.Combo_H_ALK.TabIndex = 1
        Me.Panel_6_RDO_Q_Diagramm.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.Label26)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.RDO_A_Q_TextBox_TiefeOK)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.RDO_A_Q_ComboBox_AuswSubS_OU)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.Label23)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.Label24)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.RDO_A_Q_TextBox_Material)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.RDO_A_Q_ComboBox_AuswSubS)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.Label25)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.RDO_A_Q_Button_ChartAktualisieren)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.RDO_A_Q_Chart_ErmStatus)
        Me.Panel_6_RDO_Q_Diagramm.Controls.Add(Me.Label22)
        Me.Panel_6_RDO_Q_Diagramm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_6_RDO_Q_Diagramm.Location = New System.Drawing.Point(0, 0)
        Me.Panel_6_RDO_Q_Diagramm.Name = "Panel_6_RDO_Q_Diagramm"
        Me.Panel_6_RDO_Q_Diagramm.Size = New System.Drawing.Size(834, 572)
        Me.Panel_6_RDO_Q_Diagramm.TabIndex = 119
        Me.Label26.AutoSize = True
        Me.Label26.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label26.Location = New System.Drawing.Point(15, 511)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(100, 16)
        Me.Label26.TabIndex = 56
        Me.Label26.Text = "Tiefe ab OK OF:"
        Me.RDO_A_Q_TextBox_TiefeOK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_A_Q_TextBox_TiefeOK.Location = New System.Drawing.Point(159, 509)
        Me.RDO_A_Q_TextBox_TiefeOK.Name = "RDO_A_Q_TextBox_TiefeOK"
        Me.RDO_A_Q_TextBox_TiefeOK.ReadOnly = True
        Me.RDO_A_Q_TextBox_TiefeOK.Size = New System.Drawing.Size(66, 23)
        Me.RDO_A_Q_TextBox_TiefeOK.TabIndex = 55
        Me.RDO_A_Q_TextBox_TiefeOK.Text = "15"
        Me.RDO_A_Q_ComboBox_AuswSubS_OU.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RDO_A_Q_ComboBox_AuswSubS_OU.FormattingEnabled = True
        Me.RDO_A_Q_ComboBox_AuswSubS_OU.Items.AddRange(New Object() {"Oberseite", "Unterseite"})
        Me.RDO_A_Q_ComboBox_AuswSubS_OU.Location = New System.Drawing.Point(247, 452)
        Me.RDO_A_Q_ComboBox_AuswSubS_OU.Name = "RDO_A_Q_ComboBox_AuswSubS_OU"
        Me.RDO_A_Q_ComboBox_AuswSubS_OU.Size = New System.Drawing.Size(118, 24)
        Me.RDO_A_Q_ComboBox_AuswSubS_OU.TabIndex = 54
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(15, 487)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(92, 16)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "Material-Bez. :"
        Me.Label24.AutoSize = True
        Me.Label24.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label24.Location = New System.Drawing.Point(231, 511)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(35, 16)
        Me.Label24.TabIndex = 51
        Me.Label24.Text = "[cm]"
        Me.RDO_A_Q_TextBox_Material.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_A_Q_TextBox_Material.Location = New System.Drawing.Point(159, 484)
        Me.RDO_A_Q_TextBox_Material.Name = "RDO_A_Q_TextBox_Material"
        Me.RDO_A_Q_TextBox_Material.ReadOnly = True
        Me.RDO_A_Q_TextBox_Material.Size = New System.Drawing.Size(206, 23)
        Me.RDO_A_Q_TextBox_Material.TabIndex = 49
        Me.RDO_A_Q_TextBox_Material.Text = "15"
        Me.RDO_A_Q_ComboBox_AuswSubS.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RDO_A_Q_ComboBox_AuswSubS.FormattingEnabled = True
        Me.RDO_A_Q_ComboBox_AuswSubS.Items.AddRange(New Object() {"0", "1", "2", "5", "10"})
        Me.RDO_A_Q_ComboBox_AuswSubS.Location = New System.Drawing.Point(158, 452)
        Me.RDO_A_Q_ComboBox_AuswSubS.Name = "RDO_A_Q_ComboBox_AuswSubS"
        Me.RDO_A_Q_ComboBox_AuswSubS.Size = New System.Drawing.Size(67, 24)
        Me.RDO_A_Q_ComboBox_AuswSubS.TabIndex = 50
        Me.Label25.AutoSize = True
        Me.Label25.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label25.Location = New System.Drawing.Point(15, 455)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(126, 16)
        Me.Label25.TabIndex = 48
        Me.Label25.Text = "Subschichtnummer :"
        Me.RDO_A_Q_Button_ChartAktualisieren.Location = New System.Drawing.Point(669, 444)
        Me.RDO_A_Q_Button_ChartAktualisieren.Name = "RDO_A_Q_Button_ChartAktualisieren"
        Me.RDO_A_Q_Button_ChartAktualisieren.Size = New System.Drawing.Size(153, 25)
        Me.RDO_A_Q_Button_ChartAktualisieren.TabIndex = 47
        Me.RDO_A_Q_Button_ChartAktualisieren.Text = "aktualisieren"
        Me.RDO_A_Q_Button_ChartAktualisieren.UseVisualStyleBackColor = True
        ChartArea2.AxisX.MaximumAutoSize = 100!
        ChartArea2.AxisX.Title = "Position [cm]"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.Title = "Ermüdungsstatus [%]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        Me.RDO_A_Q_Chart_ErmStatus.ChartAreas.Add(ChartArea2)
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.Name = "Legend1"
        Legend2.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RDO_A_Q_Chart_ErmStatus.Legends.Add(Legend2)
        Me.RDO_A_Q_Chart_ErmStatus.Location = New System.Drawing.Point(18, 28)
        Me.RDO_A_Q_Chart_ErmStatus.Name = "RDO_A_Q_Chart_ErmStatus"
        Series2.BorderWidth = 2
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Color = System.Drawing.Color.Blue
        Series2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series2.Legend = "Legend1"
        Series2.Name = "Ermüdungsstatus"
        Me.RDO_A_Q_Chart_ErmStatus.Series.Add(Series2)
        Me.RDO_A_Q_Chart_ErmStatus.Size = New System.Drawing.Size(806, 408)
        Me.RDO_A_Q_Chart_ErmStatus.TabIndex = 46
        Me.RDO_A_Q_Chart_ErmStatus.Text = "Chart1"
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(15, 10)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(106, 16)
        Me.Label22.TabIndex = 45
        Me.Label22.Text = "Ermüdungsstatus"
        Me.Panel_5_RDO_Q_Erg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_5_RDO_Q_Erg.Controls.Add(Me.PicBox_RDO_Q_Erg)
        Me.Panel_5_RDO_Q_Erg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_5_RDO_Q_Erg.Location = New System.Drawing.Point(0, 0)
        Me.Panel_5_RDO_Q_Erg.Name = "Panel_5_RDO_Q_Erg"
        Me.Panel_5_RDO_Q_Erg.Size = New System.Drawing.Size(834, 572)
        Me.Panel_5_RDO_Q_Erg.TabIndex = 0
        Me.PicBox_RDO_Q_Erg.BackColor = System.Drawing.Color.White
        Me.PicBox_RDO_Q_Erg.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox_RDO_Q_Erg.Location = New System.Drawing.Point(0, 0)
        Me.PicBox_RDO_Q_Erg.Name = "PicBox_RDO_Q_Erg"
        Me.PicBox_RDO_Q_Erg.Size = New System.Drawing.Size(830, 568)
        Me.PicBox_RDO_Q_Erg.TabIndex = 0
        Me.PicBox_RDO_Q_Erg.TabStop = False
        Me.Panel_3_RDO_Q_NP.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_3_RDO_Q_NP.Controls.Add(Me.GroupBox_RDO_Q_QV)
        Me.Panel_3_RDO_Q_NP.Controls.Add(Me.GroupBox_RDO_Q_Beanspr)
        Me.Panel_3_RDO_Q_NP.Controls.Add(Me.GroupBox_RDO_Q_AF)
        Me.Panel_3_RDO_Q_NP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_3_RDO_Q_NP.Location = New System.Drawing.Point(0, 0)
        Me.Panel_3_RDO_Q_NP.Name = "Panel_3_RDO_Q_NP"
        Me.Panel_3_RDO_Q_NP.Size = New System.Drawing.Size(834, 572)
        Me.Panel_3_RDO_Q_NP.TabIndex = 18
        Me.GroupBox_RDO_Q_QV.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_QV_Button_Vorschau)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_QV_Button_uebernehmen)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.Label20)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_TextBox_QV_UnterWahr)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_Label_QV_UnterWahr)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_TextBox_QV_AnzKl)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_Label_QV_AnzKl)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.Label21)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_Label_QV_StandAbw)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.Label19)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_TextBox_QV_StandAbw)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_QV_ComboBox_KlBreite)
        Me.GroupBox_RDO_Q_QV.Controls.Add(Me.RDO_Q_Label_QV_KlBreite)
        Me.GroupBox_RDO_Q_QV.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.GroupBox_RDO_Q_QV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_RDO_Q_QV.Location = New System.Drawing.Point(12, 233)
        Me.GroupBox_RDO_Q_QV.Name = "GroupBox_RDO_Q_QV"
        Me.GroupBox_RDO_Q_QV.Size = New System.Drawing.Size(658, 149)
        Me.GroupBox_RDO_Q_QV.TabIndex = 17
        Me.GroupBox_RDO_Q_QV.TabStop = False
        Me.GroupBox_RDO_Q_QV.Text = "Berücksichtigung Querverteilung SV"
        Me.RDO_Q_QV_Button_Vorschau.Location = New System.Drawing.Point(374, 56)
        Me.RDO_Q_QV_Button_Vorschau.Name = "RDO_Q_QV_Button_Vorschau"
        Me.RDO_Q_QV_Button_Vorschau.Size = New System.Drawing.Size(115, 26)
        Me.RDO_Q_QV_Button_Vorschau.TabIndex = 23
        Me.RDO_Q_QV_Button_Vorschau.Text = "Vorschau"
        Me.RDO_Q_QV_Button_Vorschau.UseVisualStyleBackColor = True
        Me.RDO_Q_QV_Button_uebernehmen.Location = New System.Drawing.Point(374, 24)
        Me.RDO_Q_QV_Button_uebernehmen.Name = "RDO_Q_QV_Button_uebernehmen"
        Me.RDO_Q_QV_Button_uebernehmen.Size = New System.Drawing.Size(115, 26)
        Me.RDO_Q_QV_Button_uebernehmen.TabIndex = 22
        Me.RDO_Q_QV_Button_uebernehmen.Text = "übernehmen"
        Me.RDO_Q_QV_Button_uebernehmen.UseVisualStyleBackColor = True
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(225, 90)
    End Sub


End Class
