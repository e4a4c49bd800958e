<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RSO_SDicke_AWT_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_SDicke_AWT_))
        Dim ChartArea11 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend11 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series11 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.DatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenEinlesenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatenSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswertungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AusführenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Label_DiaAuswahl = New System.Windows.Forms.Label()
        Me.SDicke_Combo_Dia = New System.Windows.Forms.ComboBox()
        Me.Label_Quantil = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_SDicke_Quantil = New System.Windows.Forms.Label()
        Me.txt_Quantil = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txt_SDicke_MinQuantil = New System.Windows.Forms.TextBox()
        Me.Label_gelDatei = New System.Windows.Forms.Label()
        Me.SDicke_txt_Datei = New System.Windows.Forms.TextBox()
        Me.Label_AnzErfP = New System.Windows.Forms.Label()
        Me.SDicke_txt_Anzah_ErfP = New System.Windows.Forms.TextBox()
        Me.Button_uebernehmen = New System.Windows.Forms.Button()
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.Label98 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.SDicke_txt_StandAbw = New System.Windows.Forms.TextBox()
        Me.Label_StandAbw = New System.Windows.Forms.Label()
        Me.SDicke_txt_MittelW = New System.Windows.Forms.TextBox()
        Me.Label_mittlSDicke = New System.Windows.Forms.Label()
        Me.Chart_SDicke = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label_Chart = New System.Windows.Forms.Label()
        Me.Button_Ausw_Loeschen = New System.Windows.Forms.Button()
        Me.SDicke_AusW_DataGrid_ErfP = New System.Windows.Forms.DataGridView()
        Me.Column14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_AuswAnzErfP = New System.Windows.Forms.Label()
        Me.SDicke_num_anzP = New System.Windows.Forms.NumericUpDown()
        Me.Label_RSO_Datei = New System.Windows.Forms.Label()
        Me.TextBox_RSO_Name = New System.Windows.Forms.TextBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.Chart_SDicke, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SDicke_AusW_DataGrid_ErfP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SDicke_num_anzP, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenToolStripMenuItem, Me.AuswertungToolStripMenuItem, Me.HilfeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(947, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'DatenToolStripMenuItem
        '
        Me.DatenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatenEinlesenToolStripMenuItem, Me.DatenSpeichernToolStripMenuItem})
        Me.DatenToolStripMenuItem.Name = "DatenToolStripMenuItem"
        Me.DatenToolStripMenuItem.Size = New System.Drawing.Size(50, 20)
        Me.DatenToolStripMenuItem.Text = "Daten"
        '
        'DatenEinlesenToolStripMenuItem
        '
        Me.DatenEinlesenToolStripMenuItem.Image = CType(resources.GetObject("DatenEinlesenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatenEinlesenToolStripMenuItem.Name = "DatenEinlesenToolStripMenuItem"
        Me.DatenEinlesenToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.DatenEinlesenToolStripMenuItem.Text = "Daten einlesen"
        '
        'DatenSpeichernToolStripMenuItem
        '
        Me.DatenSpeichernToolStripMenuItem.Image = CType(resources.GetObject("DatenSpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DatenSpeichernToolStripMenuItem.Name = "DatenSpeichernToolStripMenuItem"
        Me.DatenSpeichernToolStripMenuItem.Size = New System.Drawing.Size(159, 22)
        Me.DatenSpeichernToolStripMenuItem.Text = "Daten speichern"
        '
        'AuswertungToolStripMenuItem
        '
        Me.AuswertungToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AusführenToolStripMenuItem})
        Me.AuswertungToolStripMenuItem.Name = "AuswertungToolStripMenuItem"
        Me.AuswertungToolStripMenuItem.Size = New System.Drawing.Size(83, 20)
        Me.AuswertungToolStripMenuItem.Text = "Auswertung"
        '
        'AusführenToolStripMenuItem
        '
        Me.AusführenToolStripMenuItem.Image = CType(resources.GetObject("AusführenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AusführenToolStripMenuItem.Name = "AusführenToolStripMenuItem"
        Me.AusführenToolStripMenuItem.Size = New System.Drawing.Size(188, 22)
        Me.AusführenToolStripMenuItem.Text = "Stichprobe auswerten"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'Label_DiaAuswahl
        '
        Me.Label_DiaAuswahl.AutoSize = True
        Me.Label_DiaAuswahl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DiaAuswahl.Location = New System.Drawing.Point(508, 335)
        Me.Label_DiaAuswahl.Name = "Label_DiaAuswahl"
        Me.Label_DiaAuswahl.Size = New System.Drawing.Size(139, 16)
        Me.Label_DiaAuswahl.TabIndex = 77
        Me.Label_DiaAuswahl.Text = "Diagrammdarstellung :"
        '
        'SDicke_Combo_Dia
        '
        Me.SDicke_Combo_Dia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.SDicke_Combo_Dia.FormattingEnabled = True
        Me.SDicke_Combo_Dia.Items.AddRange(New Object() {"kumm. Wahrscheinlichkeit", "Schichtdicke"})
        Me.SDicke_Combo_Dia.Location = New System.Drawing.Point(651, 332)
        Me.SDicke_Combo_Dia.Name = "SDicke_Combo_Dia"
        Me.SDicke_Combo_Dia.Size = New System.Drawing.Size(265, 24)
        Me.SDicke_Combo_Dia.TabIndex = 76
        '
        'Label_Quantil
        '
        Me.Label_Quantil.AutoSize = True
        Me.Label_Quantil.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Quantil.Location = New System.Drawing.Point(510, 497)
        Me.Label_Quantil.Name = "Label_Quantil"
        Me.Label_Quantil.Size = New System.Drawing.Size(82, 16)
        Me.Label_Quantil.TabIndex = 75
        Me.Label_Quantil.Text = "Min.-Quantil:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(738, 501)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 16)
        Me.Label5.TabIndex = 74
        Me.Label5.Text = "[%]"
        '
        'Label_SDicke_Quantil
        '
        Me.Label_SDicke_Quantil.AutoSize = True
        Me.Label_SDicke_Quantil.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SDicke_Quantil.Location = New System.Drawing.Point(510, 468)
        Me.Label_SDicke_Quantil.Name = "Label_SDicke_Quantil"
        Me.Label_SDicke_Quantil.Size = New System.Drawing.Size(133, 16)
        Me.Label_SDicke_Quantil.TabIndex = 73
        Me.Label_SDicke_Quantil.Text = "S.-Dicke Min.-Quantil:"
        '
        'txt_Quantil
        '
        Me.txt_Quantil.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_Quantil.Location = New System.Drawing.Point(651, 494)
        Me.txt_Quantil.Name = "txt_Quantil"
        Me.txt_Quantil.ReadOnly = True
        Me.txt_Quantil.Size = New System.Drawing.Size(48, 23)
        Me.txt_Quantil.TabIndex = 72
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(738, 468)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 71
        Me.Label3.Text = "[mm]"
        '
        'txt_SDicke_MinQuantil
        '
        Me.txt_SDicke_MinQuantil.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_SDicke_MinQuantil.Location = New System.Drawing.Point(651, 465)
        Me.txt_SDicke_MinQuantil.Name = "txt_SDicke_MinQuantil"
        Me.txt_SDicke_MinQuantil.ReadOnly = True
        Me.txt_SDicke_MinQuantil.Size = New System.Drawing.Size(81, 23)
        Me.txt_SDicke_MinQuantil.TabIndex = 70
        '
        'Label_gelDatei
        '
        Me.Label_gelDatei.AutoSize = True
        Me.Label_gelDatei.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_gelDatei.Location = New System.Drawing.Point(12, 97)
        Me.Label_gelDatei.Name = "Label_gelDatei"
        Me.Label_gelDatei.Size = New System.Drawing.Size(102, 16)
        Me.Label_gelDatei.TabIndex = 68
        Me.Label_gelDatei.Text = "geladene Datei :"
        '
        'SDicke_txt_Datei
        '
        Me.SDicke_txt_Datei.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDicke_txt_Datei.Location = New System.Drawing.Point(15, 116)
        Me.SDicke_txt_Datei.Name = "SDicke_txt_Datei"
        Me.SDicke_txt_Datei.ReadOnly = True
        Me.SDicke_txt_Datei.Size = New System.Drawing.Size(196, 23)
        Me.SDicke_txt_Datei.TabIndex = 67
        '
        'Label_AnzErfP
        '
        Me.Label_AnzErfP.AutoSize = True
        Me.Label_AnzErfP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AnzErfP.Location = New System.Drawing.Point(508, 439)
        Me.Label_AnzErfP.Name = "Label_AnzErfP"
        Me.Label_AnzErfP.Size = New System.Drawing.Size(122, 16)
        Me.Label_AnzErfP.TabIndex = 66
        Me.Label_AnzErfP.Text = "Anzahl Erf.-Punkte :"
        '
        'SDicke_txt_Anzah_ErfP
        '
        Me.SDicke_txt_Anzah_ErfP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDicke_txt_Anzah_ErfP.Location = New System.Drawing.Point(651, 436)
        Me.SDicke_txt_Anzah_ErfP.Name = "SDicke_txt_Anzah_ErfP"
        Me.SDicke_txt_Anzah_ErfP.ReadOnly = True
        Me.SDicke_txt_Anzah_ErfP.Size = New System.Drawing.Size(81, 23)
        Me.SDicke_txt_Anzah_ErfP.TabIndex = 65
        '
        'Button_uebernehmen
        '
        Me.Button_uebernehmen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_uebernehmen.Location = New System.Drawing.Point(15, 452)
        Me.Button_uebernehmen.Name = "Button_uebernehmen"
        Me.Button_uebernehmen.Size = New System.Drawing.Size(142, 29)
        Me.Button_uebernehmen.TabIndex = 64
        Me.Button_uebernehmen.Text = "übernehmen"
        Me.Button_uebernehmen.UseVisualStyleBackColor = True
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_abbrechen.Location = New System.Drawing.Point(15, 487)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(142, 29)
        Me.Button_abbrechen.TabIndex = 63
        Me.Button_abbrechen.Text = "abbrechen"
        Me.Button_abbrechen.UseVisualStyleBackColor = True
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label98.Location = New System.Drawing.Point(738, 381)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(40, 16)
        Me.Label98.TabIndex = 62
        Me.Label98.Text = "[mm]"
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label104.Location = New System.Drawing.Point(738, 410)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(40, 16)
        Me.Label104.TabIndex = 61
        Me.Label104.Text = "[mm]"
        '
        'SDicke_txt_StandAbw
        '
        Me.SDicke_txt_StandAbw.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDicke_txt_StandAbw.Location = New System.Drawing.Point(651, 407)
        Me.SDicke_txt_StandAbw.Name = "SDicke_txt_StandAbw"
        Me.SDicke_txt_StandAbw.ReadOnly = True
        Me.SDicke_txt_StandAbw.Size = New System.Drawing.Size(81, 23)
        Me.SDicke_txt_StandAbw.TabIndex = 60
        '
        'Label_StandAbw
        '
        Me.Label_StandAbw.AutoSize = True
        Me.Label_StandAbw.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StandAbw.Location = New System.Drawing.Point(508, 410)
        Me.Label_StandAbw.Name = "Label_StandAbw"
        Me.Label_StandAbw.Size = New System.Drawing.Size(137, 16)
        Me.Label_StandAbw.TabIndex = 59
        Me.Label_StandAbw.Text = "Standardabweichung :"
        '
        'SDicke_txt_MittelW
        '
        Me.SDicke_txt_MittelW.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDicke_txt_MittelW.Location = New System.Drawing.Point(651, 378)
        Me.SDicke_txt_MittelW.Name = "SDicke_txt_MittelW"
        Me.SDicke_txt_MittelW.ReadOnly = True
        Me.SDicke_txt_MittelW.Size = New System.Drawing.Size(81, 23)
        Me.SDicke_txt_MittelW.TabIndex = 58
        '
        'Label_mittlSDicke
        '
        Me.Label_mittlSDicke.AutoSize = True
        Me.Label_mittlSDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_mittlSDicke.Location = New System.Drawing.Point(508, 381)
        Me.Label_mittlSDicke.Name = "Label_mittlSDicke"
        Me.Label_mittlSDicke.Size = New System.Drawing.Size(120, 16)
        Me.Label_mittlSDicke.TabIndex = 57
        Me.Label_mittlSDicke.Text = "mittl. Schichtdicke :"
        '
        'Chart_SDicke
        '
        ChartArea11.AxisX.Title = "Schichtdicke [mm]"
        ChartArea11.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea11.AxisY.Title = "kum. Wahrscheinlichkeit"
        ChartArea11.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea11.Name = "ChartArea1"
        Me.Chart_SDicke.ChartAreas.Add(ChartArea11)
        Me.Chart_SDicke.Cursor = System.Windows.Forms.Cursors.Hand
        Legend11.DockedToChartArea = "ChartArea1"
        Legend11.Docking = System.Windows.Forms.DataVisualization.Charting.Docking.Left
        Legend11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend11.IsTextAutoFit = False
        Legend11.Name = "Legend1"
        Legend11.TitleFont = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Chart_SDicke.Legends.Add(Legend11)
        Me.Chart_SDicke.Location = New System.Drawing.Point(511, 61)
        Me.Chart_SDicke.Name = "Chart_SDicke"
        Series11.BorderWidth = 2
        Series11.ChartArea = "ChartArea1"
        Series11.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series11.Color = System.Drawing.Color.Blue
        Series11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Series11.Legend = "Legend1"
        Series11.Name = "Wahr.-Vert."
        Me.Chart_SDicke.Series.Add(Series11)
        Me.Chart_SDicke.Size = New System.Drawing.Size(405, 265)
        Me.Chart_SDicke.TabIndex = 56
        Me.Chart_SDicke.Text = "Chart1"
        '
        'Label_Chart
        '
        Me.Label_Chart.AutoSize = True
        Me.Label_Chart.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Chart.Location = New System.Drawing.Point(508, 42)
        Me.Label_Chart.Name = "Label_Chart"
        Me.Label_Chart.Size = New System.Drawing.Size(141, 16)
        Me.Label_Chart.TabIndex = 55
        Me.Label_Chart.Text = "Schichtdickenverteilung"
        '
        'Button_Ausw_Loeschen
        '
        Me.Button_Ausw_Loeschen.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Ausw_Loeschen.Location = New System.Drawing.Point(15, 216)
        Me.Button_Ausw_Loeschen.Name = "Button_Ausw_Loeschen"
        Me.Button_Ausw_Loeschen.Size = New System.Drawing.Size(196, 29)
        Me.Button_Ausw_Loeschen.TabIndex = 54
        Me.Button_Ausw_Loeschen.Text = "Auswahl löschen"
        Me.Button_Ausw_Loeschen.UseVisualStyleBackColor = True
        '
        'SDicke_AusW_DataGrid_ErfP
        '
        Me.SDicke_AusW_DataGrid_ErfP.AllowDrop = True
        Me.SDicke_AusW_DataGrid_ErfP.AllowUserToAddRows = False
        Me.SDicke_AusW_DataGrid_ErfP.AllowUserToResizeColumns = False
        Me.SDicke_AusW_DataGrid_ErfP.AllowUserToResizeRows = False
        Me.SDicke_AusW_DataGrid_ErfP.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.SDicke_AusW_DataGrid_ErfP.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.SDicke_AusW_DataGrid_ErfP.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.SDicke_AusW_DataGrid_ErfP.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.SDicke_AusW_DataGrid_ErfP.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column14, Me.Column15})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.SDicke_AusW_DataGrid_ErfP.DefaultCellStyle = DataGridViewCellStyle2
        Me.SDicke_AusW_DataGrid_ErfP.Location = New System.Drawing.Point(239, 42)
        Me.SDicke_AusW_DataGrid_ErfP.Name = "SDicke_AusW_DataGrid_ErfP"
        Me.SDicke_AusW_DataGrid_ErfP.RowHeadersVisible = False
        Me.SDicke_AusW_DataGrid_ErfP.RowHeadersWidth = 30
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.SDicke_AusW_DataGrid_ErfP.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.SDicke_AusW_DataGrid_ErfP.Size = New System.Drawing.Size(247, 475)
        Me.SDicke_AusW_DataGrid_ErfP.TabIndex = 53
        '
        'Column14
        '
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column14.DefaultCellStyle = DataGridViewCellStyle4
        Me.Column14.HeaderText = "Nr."
        Me.Column14.Name = "Column14"
        Me.Column14.Width = 60
        '
        'Column15
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Column15.DefaultCellStyle = DataGridViewCellStyle5
        Me.Column15.HeaderText = "Asphalt.-Dicke [mm]"
        Me.Column15.Name = "Column15"
        Me.Column15.Width = 150
        '
        'Label_AuswAnzErfP
        '
        Me.Label_AuswAnzErfP.AutoSize = True
        Me.Label_AuswAnzErfP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AuswAnzErfP.Location = New System.Drawing.Point(12, 42)
        Me.Label_AuswAnzErfP.Name = "Label_AuswAnzErfP"
        Me.Label_AuswAnzErfP.Size = New System.Drawing.Size(159, 16)
        Me.Label_AuswAnzErfP.TabIndex = 52
        Me.Label_AuswAnzErfP.Text = "Anzahl Erfassungspunkte :"
        '
        'SDicke_num_anzP
        '
        Me.SDicke_num_anzP.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SDicke_num_anzP.Location = New System.Drawing.Point(15, 61)
        Me.SDicke_num_anzP.Maximum = New Decimal(New Integer() {30000, 0, 0, 0})
        Me.SDicke_num_anzP.Name = "SDicke_num_anzP"
        Me.SDicke_num_anzP.Size = New System.Drawing.Size(196, 23)
        Me.SDicke_num_anzP.TabIndex = 51
        '
        'Label_RSO_Datei
        '
        Me.Label_RSO_Datei.AutoSize = True
        Me.Label_RSO_Datei.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RSO_Datei.Location = New System.Drawing.Point(12, 151)
        Me.Label_RSO_Datei.Name = "Label_RSO_Datei"
        Me.Label_RSO_Datei.Size = New System.Drawing.Size(75, 16)
        Me.Label_RSO_Datei.TabIndex = 79
        Me.Label_RSO_Datei.Text = "RSO Datei :"
        '
        'TextBox_RSO_Name
        '
        Me.TextBox_RSO_Name.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_RSO_Name.Location = New System.Drawing.Point(15, 170)
        Me.TextBox_RSO_Name.Name = "TextBox_RSO_Name"
        Me.TextBox_RSO_Name.ReadOnly = True
        Me.TextBox_RSO_Name.Size = New System.Drawing.Size(196, 23)
        Me.TextBox_RSO_Name.TabIndex = 78
        '
        'F_RSO_SDicke_AWT_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(947, 565)
        Me.Controls.Add(Me.Label_RSO_Datei)
        Me.Controls.Add(Me.TextBox_RSO_Name)
        Me.Controls.Add(Me.Label_DiaAuswahl)
        Me.Controls.Add(Me.SDicke_Combo_Dia)
        Me.Controls.Add(Me.Label_Quantil)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_SDicke_Quantil)
        Me.Controls.Add(Me.txt_Quantil)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txt_SDicke_MinQuantil)
        Me.Controls.Add(Me.Label_gelDatei)
        Me.Controls.Add(Me.SDicke_txt_Datei)
        Me.Controls.Add(Me.Label_AnzErfP)
        Me.Controls.Add(Me.SDicke_txt_Anzah_ErfP)
        Me.Controls.Add(Me.Button_uebernehmen)
        Me.Controls.Add(Me.Button_abbrechen)
        Me.Controls.Add(Me.Label98)
        Me.Controls.Add(Me.Label104)
        Me.Controls.Add(Me.SDicke_txt_StandAbw)
        Me.Controls.Add(Me.Label_StandAbw)
        Me.Controls.Add(Me.SDicke_txt_MittelW)
        Me.Controls.Add(Me.Label_mittlSDicke)
        Me.Controls.Add(Me.Chart_SDicke)
        Me.Controls.Add(Me.Label_Chart)
        Me.Controls.Add(Me.Button_Ausw_Loeschen)
        Me.Controls.Add(Me.SDicke_AusW_DataGrid_ErfP)
        Me.Controls.Add(Me.Label_AuswAnzErfP)
        Me.Controls.Add(Me.SDicke_num_anzP)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RSO_SDicke_AWT_"
        Me.Text = "F_RSO_SDicke_AWT"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.Chart_SDicke, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SDicke_AusW_DataGrid_ErfP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.SDicke_num_anzP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents DatenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuswertungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label_DiaAuswahl As System.Windows.Forms.Label
    Friend WithEvents SDicke_Combo_Dia As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Quantil As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label_SDicke_Quantil As System.Windows.Forms.Label
    Friend WithEvents txt_Quantil As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txt_SDicke_MinQuantil As System.Windows.Forms.TextBox
    Friend WithEvents Label_gelDatei As System.Windows.Forms.Label
    Friend WithEvents SDicke_txt_Datei As System.Windows.Forms.TextBox
    Friend WithEvents Label_AnzErfP As System.Windows.Forms.Label
    Friend WithEvents SDicke_txt_Anzah_ErfP As System.Windows.Forms.TextBox
    Friend WithEvents Button_uebernehmen As System.Windows.Forms.Button
    Friend WithEvents Button_abbrechen As System.Windows.Forms.Button
    Friend WithEvents Label98 As System.Windows.Forms.Label
    Friend WithEvents Label104 As System.Windows.Forms.Label
    Friend WithEvents SDicke_txt_StandAbw As System.Windows.Forms.TextBox
    Friend WithEvents Label_StandAbw As System.Windows.Forms.Label
    Friend WithEvents SDicke_txt_MittelW As System.Windows.Forms.TextBox
    Friend WithEvents Label_mittlSDicke As System.Windows.Forms.Label
    Friend WithEvents Chart_SDicke As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_Chart As System.Windows.Forms.Label
    Friend WithEvents Button_Ausw_Loeschen As System.Windows.Forms.Button
    Friend WithEvents SDicke_AusW_DataGrid_ErfP As System.Windows.Forms.DataGridView
    Friend WithEvents Label_AuswAnzErfP As System.Windows.Forms.Label
    Friend WithEvents SDicke_num_anzP As System.Windows.Forms.NumericUpDown
    Friend WithEvents DatenEinlesenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DatenSpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AusführenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Column14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label_RSO_Datei As Label
    Friend WithEvents TextBox_RSO_Name As TextBox
End Class
