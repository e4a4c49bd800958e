Imports System.Windows.Forms.DataVisualization.Charting
Partial Class F_VA_main_
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.   
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_main_))
        '
        'StB_Check_Phasenwinkel
        '
        StB_Check_Phasenwinkel.Margin = New System.Windows.Forms.Padding(1)
        StB_Check_Phasenwinkel.Name = "StB_Check_Phasenwinkel"
        StB_Check_Phasenwinkel.Size = New System.Drawing.Size(166, 20)
        StB_Check_Phasenwinkel.TabIndex = 10
        StB_Check_Phasenwinkel.Text = "Korrektur Phasenwinkel:"
        StB_Check_Phasenwinkel.UseVisualStyleBackColor = True
        '
        'StB_Check_Tuf_TP
        '
        StB_Check_Tuf_TP.AutoSize = True
        StB_Check_Tuf_TP.Location = New System.Drawing.Point(6, 50)
        StB_Check_Tuf_TP.Margin = New System.Windows.Forms.Padding(1)
        StB_Check_Tuf_TP.Name = "StB_Check_Tuf_TP"
        StB_Check_Tuf_TP.Size = New System.Drawing.Size(171, 20)
        StB_Check_Tuf_TP.TabIndex = 9
        StB_Check_Tuf_TP.Text = "T und f nach TP Spaltzug"
        StB_Check_Tuf_TP.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Label1.AutoSize = True
        Label1.Location = New System.Drawing.Point(156, 74)
        Label1.Name = "Label1"
        Label1.Size = New System.Drawing.Size(32, 16)
        Label1.TabIndex = 8
        Label1.Text = "[°C]"
        '
        'StB_TextBox_Tmax
        '
        StB_TextBox_Tmax.Enabled = False
        StB_TextBox_Tmax.Location = New System.Drawing.Point(97, 71)
        StB_TextBox_Tmax.Margin = New System.Windows.Forms.Padding(1)
        StB_TextBox_Tmax.Name = "StB_TextBox_Tmax"
        StB_TextBox_Tmax.Size = New System.Drawing.Size(55, 23)
        StB_TextBox_Tmax.TabIndex = 7
        '
        'StB_Check_Tmax
        '
        StB_Check_Tmax.AutoSize = True
        StB_Check_Tmax.Location = New System.Drawing.Point(6, 73)
        StB_Check_Tmax.Margin = New System.Windows.Forms.Padding(1)
        StB_Check_Tmax.Name = "StB_Check_Tmax"
        StB_Check_Tmax.Size = New System.Drawing.Size(85, 20)
        StB_Check_Tmax.TabIndex = 6
        StB_Check_Tmax.Text = "T max <="
        StB_Check_Tmax.UseVisualStyleBackColor = True
        '
        'StB_Button_GM_Daten
        '
        StB_Button_GM_Daten.Location = New System.Drawing.Point(16, 179)
        StB_Button_GM_Daten.Name = "StB_Button_GM_Daten"
        StB_Button_GM_Daten.Size = New System.Drawing.Size(161, 25)
        StB_Button_GM_Daten.TabIndex = 5
        StB_Button_GM_Daten.Text = "Daten übertragen"
        StB_Button_GM_Daten.UseVisualStyleBackColor = True
        '
        'StB_Panel_AWT
        '
        StB_Panel_AWT.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StB_Panel_AWT.Controls.Add(StB_Button_Daten_uebernehmen)
        StB_Panel_AWT.Controls.Add(StB_Button_Auswertung)
        StB_Panel_AWT.Dock = DockStyle.Fill
        StB_Panel_AWT.Location = New System.Drawing.Point(0, 0)
        StB_Panel_AWT.Name = "StB_Panel_AWT"
        StB_Panel_AWT.Size = New System.Drawing.Size(192, 322)
        StB_Panel_AWT.TabIndex = 20
        '
        'StB_Button_Daten_uebernehmen
        '
        StB_Button_Daten_uebernehmen.Location = New System.Drawing.Point(24, 84)
        StB_Button_Daten_uebernehmen.Name = "StB_Button_Daten_uebernehmen"
        StB_Button_Daten_uebernehmen.Size = New System.Drawing.Size(139, 25)
        StB_Button_Daten_uebernehmen.TabIndex = 2
        StB_Button_Daten_uebernehmen.Text = "Daten übernehmen"
        StB_Button_Daten_uebernehmen.UseVisualStyleBackColor = True
        '
        'StB_Button_Auswertung
        '
        StB_Button_Auswertung.Location = New System.Drawing.Point(24, 53)
        StB_Button_Auswertung.Name = "StB_Button_Auswertung"
        StB_Button_Auswertung.Size = New System.Drawing.Size(139, 25)
        StB_Button_Auswertung.TabIndex = 1
        StB_Button_Auswertung.Text = "Auswertung"
        StB_Button_Auswertung.UseVisualStyleBackColor = True
        '
        'StB_Panel_ErmF
        '
        StB_Panel_ErmF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StB_Panel_ErmF.Controls.Add(StB_Button_ErmF_Para_uebernehmen)
        StB_Panel_ErmF.Controls.Add(Label5)
        StB_Panel_ErmF.Controls.Add(StB_TextBox_ErmF_f)
        StB_Panel_ErmF.Controls.Add(StB_Check_ErmF_f)
        StB_Panel_ErmF.Controls.Add(Label4)
        StB_Panel_ErmF.Controls.Add(StB_TextBox_ErmF_T)
        StB_Panel_ErmF.Controls.Add(StB_Check_ErmF_T)
        StB_Panel_ErmF.Controls.Add(StB_Button_ErmF_bestimmen)
        StB_Panel_ErmF.Controls.Add(StB_Button_ErmF_Daten)
        StB_Panel_ErmF.Dock = DockStyle.Fill
        StB_Panel_ErmF.Location = New System.Drawing.Point(0, 0)
        StB_Panel_ErmF.Name = "StB_Panel_ErmF"
        StB_Panel_ErmF.Size = New System.Drawing.Size(192, 322)
        StB_Panel_ErmF.TabIndex = 16
        '
        'StB_Button_ErmF_Para_uebernehmen
        '
        StB_Button_ErmF_Para_uebernehmen.Location = New System.Drawing.Point(16, 215)
        StB_Button_ErmF_Para_uebernehmen.Name = "StB_Button_ErmF_Para_uebernehmen"
        StB_Button_ErmF_Para_uebernehmen.Size = New System.Drawing.Size(161, 40)
        StB_Button_ErmF_Para_uebernehmen.TabIndex = 24
        StB_Button_ErmF_Para_uebernehmen.Text = "Parameter in MDB übernehmen"
        StB_Button_ErmF_Para_uebernehmen.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Label5.AutoSize = True
        Label5.Location = New System.Drawing.Point(135, 116)
        Label5.Name = "Label5"
        Label5.Size = New System.Drawing.Size(32, 16)
        Label5.TabIndex = 23
        Label5.Text = "[Hz]"
        '
        'StB_TextBox_ErmF_f
        '
        StB_TextBox_ErmF_f.Enabled = False
        StB_TextBox_ErmF_f.Location = New System.Drawing.Point(66, 113)
        StB_TextBox_ErmF_f.Margin = New System.Windows.Forms.Padding(1)
        StB_TextBox_ErmF_f.Name = "StB_TextBox_ErmF_f"
        StB_TextBox_ErmF_f.Size = New System.Drawing.Size(65, 23)
        StB_TextBox_ErmF_f.TabIndex = 22
        '
        'StB_Check_ErmF_f
        '
        StB_Check_ErmF_f.AutoSize = True
        StB_Check_ErmF_f.Location = New System.Drawing.Point(16, 115)
        StB_Check_ErmF_f.Margin = New System.Windows.Forms.Padding(1)
        StB_Check_ErmF_f.Name = "StB_Check_ErmF_f"
        StB_Check_ErmF_f.Size = New System.Drawing.Size(44, 20)
        StB_Check_ErmF_f.TabIndex = 21
        StB_Check_ErmF_f.Text = "f ="
        StB_Check_ErmF_f.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Label4.AutoSize = True
        Label4.Location = New System.Drawing.Point(135, 86)
        Label4.Name = "Label4"
        Label4.Size = New System.Drawing.Size(32, 16)
        Label4.TabIndex = 20
        Label4.Text = "[°C]"
        '
        'StB_TextBox_ErmF_T
        '
        StB_TextBox_ErmF_T.Enabled = False
        StB_TextBox_ErmF_T.Location = New System.Drawing.Point(66, 83)
        StB_TextBox_ErmF_T.Margin = New System.Windows.Forms.Padding(1)
        StB_TextBox_ErmF_T.Name = "StB_TextBox_ErmF_T"
        StB_TextBox_ErmF_T.Size = New System.Drawing.Size(65, 23)
        StB_TextBox_ErmF_T.TabIndex = 19
        '
        'StB_Check_ErmF_T
        '
        StB_Check_ErmF_T.AutoSize = True
        StB_Check_ErmF_T.Location = New System.Drawing.Point(16, 85)
        StB_Check_ErmF_T.Margin = New System.Windows.Forms.Padding(1)
        StB_Check_ErmF_T.Name = "StB_Check_ErmF_T"
        StB_Check_ErmF_T.Size = New System.Drawing.Size(48, 20)
        StB_Check_ErmF_T.TabIndex = 18
        StB_Check_ErmF_T.Text = "T ="
        StB_Check_ErmF_T.UseVisualStyleBackColor = True
        '
        'StB_Button_ErmF_bestimmen
        '
        StB_Button_ErmF_bestimmen.Location = New System.Drawing.Point(16, 184)
        StB_Button_ErmF_bestimmen.Name = "StB_Button_ErmF_bestimmen"
        StB_Button_ErmF_bestimmen.Size = New System.Drawing.Size(161, 25)
        StB_Button_ErmF_bestimmen.TabIndex = 17
        StB_Button_ErmF_bestimmen.Text = "Parameter bestimmen"
        StB_Button_ErmF_bestimmen.UseVisualStyleBackColor = True
        '
        'StB_Button_ErmF_Daten
        '
        StB_Button_ErmF_Daten.Location = New System.Drawing.Point(16, 153)
        StB_Button_ErmF_Daten.Name = "StB_Button_ErmF_Daten"
        StB_Button_ErmF_Daten.Size = New System.Drawing.Size(161, 25)
        StB_Button_ErmF_Daten.TabIndex = 16
        StB_Button_ErmF_Daten.Text = "Daten übertragen"
        StB_Button_ErmF_Daten.UseVisualStyleBackColor = True
        '
        'StB_Panel_TSRST_VD
        '
        StB_Panel_TSRST_VD.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StB_Panel_TSRST_VD.Controls.Add(StB_Button_DatenUebernehmen_AbkV)
        StB_Panel_TSRST_VD.Controls.Add(StB_Button_DatenEinlesen_AbkV)
        StB_Panel_TSRST_VD.Dock = DockStyle.Fill
        StB_Panel_TSRST_VD.Location = New System.Drawing.Point(0, 0)
        StB_Panel_TSRST_VD.Name = "StB_Panel_TSRST_VD"
        StB_Panel_TSRST_VD.Size = New System.Drawing.Size(192, 322)
        StB_Panel_TSRST_VD.TabIndex = 0
        '
        'StB_Button_DatenUebernehmen_AbkV
        '
        StB_Button_DatenUebernehmen_AbkV.Location = New System.Drawing.Point(16, 81)
        StB_Button_DatenUebernehmen_AbkV.Name = "StB_Button_DatenUebernehmen_AbkV"
        StB_Button_DatenUebernehmen_AbkV.Size = New System.Drawing.Size(161, 25)
        StB_Button_DatenUebernehmen_AbkV.TabIndex = 3
        StB_Button_DatenUebernehmen_AbkV.Text = "Ergebnis übernehmen"
        StB_Button_DatenUebernehmen_AbkV.UseVisualStyleBackColor = True
        '
        'StB_Button_DatenEinlesen_AbkV
        '
        StB_Button_DatenEinlesen_AbkV.Location = New System.Drawing.Point(16, 50)
        StB_Button_DatenEinlesen_AbkV.Name = "StB_Button_DatenEinlesen_AbkV"
        StB_Button_DatenEinlesen_AbkV.Size = New System.Drawing.Size(161, 25)
        StB_Button_DatenEinlesen_AbkV.TabIndex = 2
        StB_Button_DatenEinlesen_AbkV.Text = "Datei einlesen"
        StB_Button_DatenEinlesen_AbkV.UseVisualStyleBackColor = True
        '
        'StB_Panel_TSRST_Para
        '
        StB_Panel_TSRST_Para.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StB_Panel_TSRST_Para.Controls.Add(StB_Button_TSRST_Para_uebernehmen)
        StB_Panel_TSRST_Para.Controls.Add(StB_Button_TSRST_Para_bestimmen)
        StB_Panel_TSRST_Para.Controls.Add(StB_Button_TSRST_Daten)
        StB_Panel_TSRST_Para.Dock = DockStyle.Fill
        StB_Panel_TSRST_Para.Location = New System.Drawing.Point(0, 0)
        StB_Panel_TSRST_Para.Name = "StB_Panel_TSRST_Para"
        StB_Panel_TSRST_Para.Size = New System.Drawing.Size(192, 322)
        StB_Panel_TSRST_Para.TabIndex = 21
        '
        'StB_Button_TSRST_Para_uebernehmen
        '
        StB_Button_TSRST_Para_uebernehmen.Location = New System.Drawing.Point(16, 164)
        StB_Button_TSRST_Para_uebernehmen.Name = "StB_Button_TSRST_Para_uebernehmen"
        StB_Button_TSRST_Para_uebernehmen.Size = New System.Drawing.Size(161, 40)
        StB_Button_TSRST_Para_uebernehmen.TabIndex = 25
        StB_Button_TSRST_Para_uebernehmen.Text = "Parameter in MDB übernehmen"
        StB_Button_TSRST_Para_uebernehmen.UseVisualStyleBackColor = True
        '
        'StB_Button_TSRST_Para_bestimmen
        '
        StB_Button_TSRST_Para_bestimmen.Location = New System.Drawing.Point(16, 115)
        StB_Button_TSRST_Para_bestimmen.Name = "StB_Button_TSRST_Para_bestimmen"
        StB_Button_TSRST_Para_bestimmen.Size = New System.Drawing.Size(161, 25)
        StB_Button_TSRST_Para_bestimmen.TabIndex = 15
        StB_Button_TSRST_Para_bestimmen.Text = "Parameter bestimmen"
        StB_Button_TSRST_Para_bestimmen.UseVisualStyleBackColor = True
        '
        'StB_Button_TSRST_Daten
        '
        StB_Button_TSRST_Daten.Location = New System.Drawing.Point(16, 84)
        StB_Button_TSRST_Daten.Name = "StB_Button_TSRST_Daten"
        StB_Button_TSRST_Daten.Size = New System.Drawing.Size(161, 25)
        StB_Button_TSRST_Daten.TabIndex = 14
        StB_Button_TSRST_Daten.Text = "Daten übertragen"
        StB_Button_TSRST_Daten.UseVisualStyleBackColor = True
        '
        'StB_Panel_UTST_ZugFR_Para
        '
        StB_Panel_UTST_ZugFR_Para.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StB_Panel_UTST_ZugFR_Para.Controls.Add(StB_TextBox_UTST_ZugFR_AbkV)
        StB_Panel_UTST_ZugFR_Para.Controls.Add(StB_Button_UTST_ZugFR_bestimmen)
        StB_Panel_UTST_ZugFR_Para.Controls.Add(StB_Button_UTST_ZugFR_AbkVladen)
        StB_Panel_UTST_ZugFR_Para.Dock = DockStyle.Fill
        StB_Panel_UTST_ZugFR_Para.Location = New System.Drawing.Point(0, 0)
        StB_Panel_UTST_ZugFR_Para.Name = "StB_Panel_UTST_ZugFR_Para"
        StB_Panel_UTST_ZugFR_Para.Size = New System.Drawing.Size(192, 322)
        StB_Panel_UTST_ZugFR_Para.TabIndex = 26
        '
        'StB_TextBox_UTST_ZugFR_AbkV
        '
        StB_TextBox_UTST_ZugFR_AbkV.Enabled = False
        StB_TextBox_UTST_ZugFR_AbkV.Location = New System.Drawing.Point(16, 105)
        StB_TextBox_UTST_ZugFR_AbkV.Name = "StB_TextBox_UTST_ZugFR_AbkV"
        StB_TextBox_UTST_ZugFR_AbkV.Size = New System.Drawing.Size(161, 23)
        StB_TextBox_UTST_ZugFR_AbkV.TabIndex = 28
        '
        'StB_Button_UTST_ZugFR_bestimmen
        '
        StB_Button_UTST_ZugFR_bestimmen.Location = New System.Drawing.Point(16, 166)
        StB_Button_UTST_ZugFR_bestimmen.Name = "StB_Button_UTST_ZugFR_bestimmen"
        StB_Button_UTST_ZugFR_bestimmen.Size = New System.Drawing.Size(161, 40)
        StB_Button_UTST_ZugFR_bestimmen.TabIndex = 27
        StB_Button_UTST_ZugFR_bestimmen.Text = "Zugfestigkeitsreserve bestimmen"
        StB_Button_UTST_ZugFR_bestimmen.UseVisualStyleBackColor = True
        '
        'StB_Button_UTST_ZugFR_AbkVladen
        '
        StB_Button_UTST_ZugFR_AbkVladen.Location = New System.Drawing.Point(16, 69)
        StB_Button_UTST_ZugFR_AbkVladen.Name = "StB_Button_UTST_ZugFR_AbkVladen"
        StB_Button_UTST_ZugFR_AbkVladen.Size = New System.Drawing.Size(161, 25)
        StB_Button_UTST_ZugFR_AbkVladen.TabIndex = 26
        StB_Button_UTST_ZugFR_AbkVladen.Text = "Abkühlversuch laden"
        StB_Button_UTST_ZugFR_AbkVladen.UseVisualStyleBackColor = True
        '
        'StB_Panel_ErgZF
        '
        StB_Panel_ErgZF.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        StB_Panel_ErgZF.Dock = DockStyle.Fill
        StB_Panel_ErgZF.Location = New System.Drawing.Point(0, 0)
        StB_Panel_ErgZF.Name = "StB_Panel_ErgZF"
        StB_Panel_ErgZF.Size = New System.Drawing.Size(192, 322)
        StB_Panel_ErgZF.TabIndex = 20
        '
        'Panel_Menue
        '
        Panel_Menue.Controls.Add(PicBox_Help)
        Panel_Menue.Controls.Add(PicBox_open)
        Panel_Menue.Controls.Add(PicBox_Print)
        Panel_Menue.Controls.Add(PicBox_PMConfig)
        Panel_Menue.Controls.Add(PicBox_Save)
        Panel_Menue.Controls.Add(PicBox_New)
        Panel_Menue.Controls.Add(PicBox_Back)
        Panel_Menue.Dock = DockStyle.Fill
        Panel_Menue.Location = New System.Drawing.Point(3, 28)
        Panel_Menue.Name = "Panel_Menue"
        Panel_Menue.Size = New System.Drawing.Size(1028, 34)
        Panel_Menue.TabIndex = 2
        '
        'PicBox_Help
        '
        PicBox_Help.Cursor = System.Windows.Forms.Cursors.Hand
        PicBox_Help.Image = CType(resources.GetObject("PicBox_Help.Image"), System.Drawing.Image)
        PicBox_Help.Location = New System.Drawing.Point(415, 6)
        PicBox_Help.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        PicBox_Help.Name = "PicBox_Help"
        PicBox_Help.Size = New System.Drawing.Size(25, 25)
        PicBox_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicBox_Help.TabIndex = 6
        PicBox_Help.TabStop = False
        '
        'PicBox_open
        '
        PicBox_open.Cursor = System.Windows.Forms.Cursors.Hand
        PicBox_open.Image = CType(resources.GetObject("PicBox_open.Image"), System.Drawing.Image)
        PicBox_open.Location = New System.Drawing.Point(243, 6)
        PicBox_open.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        PicBox_open.Name = "PicBox_open"
        PicBox_open.Size = New System.Drawing.Size(25, 25)
        PicBox_open.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicBox_open.TabIndex = 5
        PicBox_open.TabStop = False
        '
        'PicBox_Print
        '
        PicBox_Print.Cursor = System.Windows.Forms.Cursors.Hand
        PicBox_Print.Image = CType(resources.GetObject("PicBox_Print.Image"), System.Drawing.Image)
        PicBox_Print.Location = New System.Drawing.Point(372, 6)
        PicBox_Print.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        PicBox_Print.Name = "PicBox_Print"
        PicBox_Print.Size = New System.Drawing.Size(25, 25)
        PicBox_Print.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicBox_Print.TabIndex = 4
        PicBox_Print.TabStop = False
        '
        'PicBox_PMConfig
        '
        PicBox_PMConfig.Cursor = System.Windows.Forms.Cursors.Hand
        PicBox_PMConfig.Image = CType(resources.GetObject("PicBox_PMConfig.Image"), System.Drawing.Image)
        PicBox_PMConfig.Location = New System.Drawing.Point(329, 6)
        PicBox_PMConfig.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        PicBox_PMConfig.Name = "PicBox_PMConfig"
        PicBox_PMConfig.Size = New System.Drawing.Size(25, 25)
        PicBox_PMConfig.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicBox_PMConfig.TabIndex = 3
        PicBox_PMConfig.TabStop = False
        '
        'PicBox_Save
        '
        PicBox_Save.Cursor = System.Windows.Forms.Cursors.Hand
        PicBox_Save.Image = CType(resources.GetObject("PicBox_Save.Image"), System.Drawing.Image)
        PicBox_Save.Location = New System.Drawing.Point(286, 6)
        PicBox_Save.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        PicBox_Save.Name = "PicBox_Save"
        PicBox_Save.Size = New System.Drawing.Size(25, 25)
        PicBox_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicBox_Save.TabIndex = 2
        PicBox_Save.TabStop = False
        '
        'PicBox_New
        '
        PicBox_New.Cursor = System.Windows.Forms.Cursors.Hand
        PicBox_New.Image = CType(resources.GetObject("PicBox_New.Image"), System.Drawing.Image)
        PicBox_New.Location = New System.Drawing.Point(200, 6)
        PicBox_New.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        PicBox_New.Name = "PicBox_New"
        PicBox_New.Size = New System.Drawing.Size(25, 25)
        PicBox_New.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicBox_New.TabIndex = 1
        PicBox_New.TabStop = False
        '
        'PicBox_Back
        '
        PicBox_Back.Cursor = System.Windows.Forms.Cursors.Hand
        PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), System.Drawing.Image)
        PicBox_Back.Location = New System.Drawing.Point(9, 6)
        PicBox_Back.Name = "PicBox_Back"
        PicBox_Back.Size = New System.Drawing.Size(25, 25)
        PicBox_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        PicBox_Back.TabIndex = 0
        PicBox_Back.TabStop = False
        '
        'F_VA_main_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1264, 682)
        Me.Controls.Add(TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_main_"
        Me.Text = "ADtoPave - Versuchsauswertung"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        TableLayoutPanel1.ResumeLayout(False)
        TableLayoutPanel_Status.ResumeLayout(False)
        Panel1.ResumeLayout(False)
        CType(PicBox_Modul, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel2.ResumeLayout(False)
        Panel_Statusbox.ResumeLayout(False)
        Panel_Statusbox.PerformLayout()
        Panel2.ResumeLayout(False)
        Panel2.PerformLayout()
        TableLayoutPanel3.ResumeLayout(False)
        TableLayoutPanel3.PerformLayout()
        Panel_Status.ResumeLayout(False)
        Panel_Status.PerformLayout()
        CType(Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).EndInit()
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        TableLayoutPanel4.ResumeLayout(False)
        Panel_VA_Main.ResumeLayout(False)
        Panel_SZSV_ErmFunktion.ResumeLayout(False)
        TabControl_SZSV_ErmFunktion.ResumeLayout(False)
        TabPage7.ResumeLayout(False)
        CType(VA_AWT_DataGrid_Erm, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage8.ResumeLayout(False)
        CType(VA_AWT_Chart_Erm, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage9.ResumeLayout(False)
        CType(VA_AWT_DataGrid_Erm_Para, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_ImKK_Modell.ResumeLayout(False)
        TabControl_ImKK_Modell.ResumeLayout(False)
        TabPage20.ResumeLayout(False)
        CType(VA_AWT_DataGrid_ImKK, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage23.ResumeLayout(False)
        CType(VA_AWT_Chart_ParaA, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage25.ResumeLayout(False)
        CType(VA_AWT_Chart_ParaB, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage24.ResumeLayout(False)
        CType(VA_AWT_DataGrid_ImKK_Para, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage26.ResumeLayout(False)
        TabPage26.PerformLayout()
        CType(VA_AWT_ImKK_Chart_Vergleich, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_Versuchsdaten.ResumeLayout(False)
        TabControl_4.ResumeLayout(False)
        TabPage41.ResumeLayout(False)
        CType(Chart4, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage42.ResumeLayout(False)
        CType(DataGrid_RegPara_4, System.ComponentModel.ISupportInitialize).EndInit()
        TabControl_3.ResumeLayout(False)
        TabPage31.ResumeLayout(False)
        CType(Chart3, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage32.ResumeLayout(False)
        CType(DataGrid_RegPara_3, System.ComponentModel.ISupportInitialize).EndInit()
        TabControl_2.ResumeLayout(False)
        TabPage21.ResumeLayout(False)
        CType(Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage22.ResumeLayout(False)
        CType(DataGrid_RegPara_2, System.ComponentModel.ISupportInitialize).EndInit()
        TabControl_1.ResumeLayout(False)
        TabPage11.ResumeLayout(False)
        CType(Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage12.ResumeLayout(False)
        CType(DataGrid_RegPara_1, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_TSRST_VD.ResumeLayout(False)
        CType(VA_DataGrid_AbkV_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        TabControl_AbkV.ResumeLayout(False)
        TabPage10.ResumeLayout(False)
        CType(VA_ChartAbkV_VD, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage13.ResumeLayout(False)
        CType(VA_DataGridAbkV_VD, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_Zusammenfassung.ResumeLayout(False)
        Table_Zusammenfassung.ResumeLayout(False)
        VA_Panel_ZF.ResumeLayout(False)
        CType(VA_AWT_DataGrid_ErgZF, System.ComponentModel.ISupportInitialize).EndInit()
        VA_Panel_ZF_oben.ResumeLayout(False)
        VA_Panel_ZF_oben.PerformLayout()
        CType(VA_PicBox_Ansicht, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_PicBox_paste, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_PicBox_copy, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_PicBox_oben, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_PicBox_unten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_PicBox_loeschen, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_AWT_Num1, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_TSRST_Zusammenfassung.ResumeLayout(False)
        Panel_TSRST_Zusammenfassung.PerformLayout()
        CType(VA_DataGridAbkV_ZF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_ChartAbkV_ZF, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_DSV_Zusammenfassung.ResumeLayout(False)
        Panel_DSV_Zusammenfassung.PerformLayout()
        CType(VA_DSV_Chart2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_DSV_DataGrid_ParaImKK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_DSV_Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_SZSV_Hauptkurve.ResumeLayout(False)
        TabControl_SZSV_MasterE.ResumeLayout(False)
        TabPage4.ResumeLayout(False)
        CType(VA_AWT_DataGrid_MasterE, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage5.ResumeLayout(False)
        CType(VA_AWT_Chart_MasterE, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage6.ResumeLayout(False)
        CType(VA_AWT_DataGrid_MasterE_Para, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_Auswertung.ResumeLayout(False)
        CType(VA_AWT_chart_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_AWT_DataGrid_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_SZSV_Grenzmodul.ResumeLayout(False)
        TabControl_SZSV_GrenzM.ResumeLayout(False)
        TabPage1.ResumeLayout(False)
        CType(VA_AWT_DataGrid_GrenzM, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage2.ResumeLayout(False)
        CType(VA_AWT_chart_GrenzM, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage3.ResumeLayout(False)
        CType(VA_AWT_DataGrid_GrenzM_Para, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_TSRST_Para.ResumeLayout(False)
        VA_AWT_TabControl_TSRST.ResumeLayout(False)
        TabPage14.ResumeLayout(False)
        CType(VA_AWT_DataGrid_TSRST, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage15.ResumeLayout(False)
        CType(VA_AWT_Chart_TSRST, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage16.ResumeLayout(False)
        CType(VA_AWT_DataGrid_TSRST_Para, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_UTST_ZugFR_Para.ResumeLayout(False)
        Panel_UTST_ZugFR_Para.PerformLayout()
        CType(VA_AWT_DataGrid_UTST_ZugFR, System.ComponentModel.ISupportInitialize).EndInit()
        CType(VA_AWT_Chart_UTST_ZugFR, System.ComponentModel.ISupportInitialize).EndInit()
        Panel_UTST_Para.ResumeLayout(False)
        VA_AWT_TabControl_UTST.ResumeLayout(False)
        TabPage17.ResumeLayout(False)
        CType(VA_AWT_DataGrid_UTST, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage18.ResumeLayout(False)
        CType(VA_AWT_Chart_UTST, System.ComponentModel.ISupportInitialize).EndInit()
        TabPage19.ResumeLayout(False)
        CType(VA_AWT_DataGrid_UTST_Para, System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel5.ResumeLayout(False)
        Panel3.ResumeLayout(False)
        Panel_Toolbox.ResumeLayout(False)
        StB_Panel_TB.ResumeLayout(False)
        StB_Panel_TB.PerformLayout()
        CType(StB_PicBox_close, System.ComponentModel.ISupportInitialize).EndInit()
        StB_Panel_VD.ResumeLayout(False)
        StB_Panel_VD.PerformLayout()
        StB_Panel_HK.ResumeLayout(False)
        StB_Panel_GM.ResumeLayout(False)
        StB_Panel_GM.PerformLayout()
        StB_Panel_AWT.ResumeLayout(False)
        StB_Panel_ErmF.ResumeLayout(False)
        StB_Panel_ErmF.PerformLayout()
        StB_Panel_TSRST_VD.ResumeLayout(False)
        StB_Panel_TSRST_Para.ResumeLayout(False)
        StB_Panel_UTST_ZugFR_Para.ResumeLayout(False)
        StB_Panel_UTST_ZugFR_Para.PerformLayout()
        Panel_Menue.ResumeLayout(False)
        CType(PicBox_Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Print, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_PMConfig, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_New, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PicBox_Back, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
