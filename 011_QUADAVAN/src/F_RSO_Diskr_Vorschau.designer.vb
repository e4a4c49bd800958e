<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RSO_Diskr_Vorschau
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
        Dim ChartArea2 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend2 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series2 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_Diskr_Vorschau))
        Me.Prob_Vorschau_label_Dia2 = New System.Windows.Forms.Label()
        Me.Prob_Mat_txt_SNr = New System.Windows.Forms.TextBox()
        Me.Prob_Vorschau_label_SchichtNr = New System.Windows.Forms.Label()
        Me.Prob_Mat_MasterE_combo = New System.Windows.Forms.ComboBox()
        Me.Prob_Mat_Erm_combo = New System.Windows.Forms.ComboBox()
        Me.Label_Darst_Dia1 = New System.Windows.Forms.Label()
        Me.Label_Darst_Dia2 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Prob_Mat_Erm_label2_UnterW = New System.Windows.Forms.Label()
        Me.Label_UnterW_Dia2 = New System.Windows.Forms.Label()
        Me.Prob_Mat_Erm_txt_UnterW = New System.Windows.Forms.TextBox()
        Me.Prob_Mat_Erm_txt_Klassen = New System.Windows.Forms.TextBox()
        Me.Label_AnzKlassen_Dia2 = New System.Windows.Forms.Label()
        Me.Prob_Vorschau_chart_Erm = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_UnterW_Dia1 = New System.Windows.Forms.Label()
        Me.Prob_Mat_MasterE_txt_UnterW = New System.Windows.Forms.TextBox()
        Me.Prob_Mat_MasterE_txt_Klassen = New System.Windows.Forms.TextBox()
        Me.Label_AnzKlassen_Dia1 = New System.Windows.Forms.Label()
        Me.Prob_Mat_txt_Bez = New System.Windows.Forms.TextBox()
        Me.Prob_Vorschau_label_Bez = New System.Windows.Forms.Label()
        Me.Prob_Vorschau_label_Dia1 = New System.Windows.Forms.Label()
        Me.Prob_Vorschau_chart_MasterE = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Prob_Mat_txt_Nr = New System.Windows.Forms.TextBox()
        CType(Me.Prob_Vorschau_chart_Erm, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Prob_Vorschau_chart_MasterE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Prob_Vorschau_label_Dia2
        '
        Me.Prob_Vorschau_label_Dia2.AutoSize = True
        Me.Prob_Vorschau_label_Dia2.Location = New System.Drawing.Point(497, 62)
        Me.Prob_Vorschau_label_Dia2.Name = "Prob_Vorschau_label_Dia2"
        Me.Prob_Vorschau_label_Dia2.Size = New System.Drawing.Size(121, 16)
        Me.Prob_Vorschau_label_Dia2.TabIndex = 45
        Me.Prob_Vorschau_label_Dia2.Text = "Ermüdungsfunktion"
        '
        'Prob_Mat_txt_SNr
        '
        Me.Prob_Mat_txt_SNr.Location = New System.Drawing.Point(580, 19)
        Me.Prob_Mat_txt_SNr.Name = "Prob_Mat_txt_SNr"
        Me.Prob_Mat_txt_SNr.ReadOnly = True
        Me.Prob_Mat_txt_SNr.Size = New System.Drawing.Size(109, 22)
        Me.Prob_Mat_txt_SNr.TabIndex = 44
        '
        'Prob_Vorschau_label_SchichtNr
        '
        Me.Prob_Vorschau_label_SchichtNr.AutoSize = True
        Me.Prob_Vorschau_label_SchichtNr.Location = New System.Drawing.Point(494, 22)
        Me.Prob_Vorschau_label_SchichtNr.Name = "Prob_Vorschau_label_SchichtNr"
        Me.Prob_Vorschau_label_SchichtNr.Size = New System.Drawing.Size(78, 16)
        Me.Prob_Vorschau_label_SchichtNr.TabIndex = 43
        Me.Prob_Vorschau_label_SchichtNr.Text = "Schicht-Nr. :"
        '
        'Prob_Mat_MasterE_combo
        '
        Me.Prob_Mat_MasterE_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Prob_Mat_MasterE_combo.FormattingEnabled = True
        Me.Prob_Mat_MasterE_combo.Items.AddRange(New Object() {"Masterkurve (linearisiert)", "Klassenwahrscheinlichkeitsverteilung", "Steifigkeitsmodul-Temperatur-Funktion", "Masterkurve"})
        Me.Prob_Mat_MasterE_combo.Location = New System.Drawing.Point(120, 401)
        Me.Prob_Mat_MasterE_combo.Name = "Prob_Mat_MasterE_combo"
        Me.Prob_Mat_MasterE_combo.Size = New System.Drawing.Size(345, 24)
        Me.Prob_Mat_MasterE_combo.TabIndex = 42
        '
        'Prob_Mat_Erm_combo
        '
        Me.Prob_Mat_Erm_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Prob_Mat_Erm_combo.FormattingEnabled = True
        Me.Prob_Mat_Erm_combo.Items.AddRange(New Object() {"Ermüdungsfunktion", "Klassenwahrscheinlichkeitsverteilung"})
        Me.Prob_Mat_Erm_combo.Location = New System.Drawing.Point(602, 401)
        Me.Prob_Mat_Erm_combo.Name = "Prob_Mat_Erm_combo"
        Me.Prob_Mat_Erm_combo.Size = New System.Drawing.Size(345, 24)
        Me.Prob_Mat_Erm_combo.TabIndex = 41
        '
        'Label_Darst_Dia1
        '
        Me.Label_Darst_Dia1.AutoSize = True
        Me.Label_Darst_Dia1.Location = New System.Drawing.Point(12, 404)
        Me.Label_Darst_Dia1.Name = "Label_Darst_Dia1"
        Me.Label_Darst_Dia1.Size = New System.Drawing.Size(82, 16)
        Me.Label_Darst_Dia1.TabIndex = 40
        Me.Label_Darst_Dia1.Text = "Darstellung :"
        '
        'Label_Darst_Dia2
        '
        Me.Label_Darst_Dia2.AutoSize = True
        Me.Label_Darst_Dia2.Location = New System.Drawing.Point(494, 404)
        Me.Label_Darst_Dia2.Name = "Label_Darst_Dia2"
        Me.Label_Darst_Dia2.Size = New System.Drawing.Size(82, 16)
        Me.Label_Darst_Dia2.TabIndex = 39
        Me.Label_Darst_Dia2.Text = "Darstellung :"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(841, 511)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 27)
        Me.Button1.TabIndex = 38
        Me.Button1.Text = "schließen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Prob_Mat_Erm_label2_UnterW
        '
        Me.Prob_Mat_Erm_label2_UnterW.AutoSize = True
        Me.Prob_Mat_Erm_label2_UnterW.Location = New System.Drawing.Point(695, 484)
        Me.Prob_Mat_Erm_label2_UnterW.Name = "Prob_Mat_Erm_label2_UnterW"
        Me.Prob_Mat_Erm_label2_UnterW.Size = New System.Drawing.Size(28, 16)
        Me.Prob_Mat_Erm_label2_UnterW.TabIndex = 37
        Me.Prob_Mat_Erm_label2_UnterW.Text = "[%]"
        '
        'Label_UnterW_Dia2
        '
        Me.Label_UnterW_Dia2.AutoSize = True
        Me.Label_UnterW_Dia2.Location = New System.Drawing.Point(491, 484)
        Me.Label_UnterW_Dia2.Name = "Label_UnterW_Dia2"
        Me.Label_UnterW_Dia2.Size = New System.Drawing.Size(69, 16)
        Me.Label_UnterW_Dia2.TabIndex = 36
        Me.Label_UnterW_Dia2.Text = "Unter.-W. :"
        '
        'Prob_Mat_Erm_txt_UnterW
        '
        Me.Prob_Mat_Erm_txt_UnterW.Location = New System.Drawing.Point(602, 481)
        Me.Prob_Mat_Erm_txt_UnterW.Name = "Prob_Mat_Erm_txt_UnterW"
        Me.Prob_Mat_Erm_txt_UnterW.ReadOnly = True
        Me.Prob_Mat_Erm_txt_UnterW.Size = New System.Drawing.Size(87, 22)
        Me.Prob_Mat_Erm_txt_UnterW.TabIndex = 35
        '
        'Prob_Mat_Erm_txt_Klassen
        '
        Me.Prob_Mat_Erm_txt_Klassen.Location = New System.Drawing.Point(602, 452)
        Me.Prob_Mat_Erm_txt_Klassen.Name = "Prob_Mat_Erm_txt_Klassen"
        Me.Prob_Mat_Erm_txt_Klassen.ReadOnly = True
        Me.Prob_Mat_Erm_txt_Klassen.Size = New System.Drawing.Size(87, 22)
        Me.Prob_Mat_Erm_txt_Klassen.TabIndex = 34
        '
        'Label_AnzKlassen_Dia2
        '
        Me.Label_AnzKlassen_Dia2.AutoSize = True
        Me.Label_AnzKlassen_Dia2.Location = New System.Drawing.Point(491, 455)
        Me.Label_AnzKlassen_Dia2.Name = "Label_AnzKlassen_Dia2"
        Me.Label_AnzKlassen_Dia2.Size = New System.Drawing.Size(105, 16)
        Me.Label_AnzKlassen_Dia2.TabIndex = 33
        Me.Label_AnzKlassen_Dia2.Text = "Anzahl Klassen :"
        '
        'Prob_Vorschau_chart_Erm
        '
        ChartArea2.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisX.MinorGrid.Enabled = True
        ChartArea2.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisX.Title = "elast. Anfangsdehnzung"
        ChartArea2.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea2.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea2.AxisY.MinorGrid.Enabled = True
        ChartArea2.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea2.AxisY.Title = "Lastwechselzahl N [-]"
        ChartArea2.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea2.Name = "ChartArea1"
        ChartArea2.Position.Auto = False
        ChartArea2.Position.Height = 100.0!
        ChartArea2.Position.Width = 100.0!
        Me.Prob_Vorschau_chart_Erm.ChartAreas.Add(ChartArea2)
        Legend2.DockedToChartArea = "ChartArea1"
        Legend2.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend2.IsTextAutoFit = False
        Legend2.Name = "Legend1"
        Legend2.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.Prob_Vorschau_chart_Erm.Legends.Add(Legend2)
        Me.Prob_Vorschau_chart_Erm.Location = New System.Drawing.Point(497, 91)
        Me.Prob_Vorschau_chart_Erm.Name = "Prob_Vorschau_chart_Erm"
        Series2.ChartArea = "ChartArea1"
        Series2.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series2.Legend = "Legend1"
        Series2.Name = "Series1"
        Me.Prob_Vorschau_chart_Erm.Series.Add(Series2)
        Me.Prob_Vorschau_chart_Erm.Size = New System.Drawing.Size(450, 300)
        Me.Prob_Vorschau_chart_Erm.TabIndex = 32
        Me.Prob_Vorschau_chart_Erm.Text = "Chart1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(213, 484)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(28, 16)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "[%]"
        '
        'Label_UnterW_Dia1
        '
        Me.Label_UnterW_Dia1.AutoSize = True
        Me.Label_UnterW_Dia1.Location = New System.Drawing.Point(12, 484)
        Me.Label_UnterW_Dia1.Name = "Label_UnterW_Dia1"
        Me.Label_UnterW_Dia1.Size = New System.Drawing.Size(69, 16)
        Me.Label_UnterW_Dia1.TabIndex = 30
        Me.Label_UnterW_Dia1.Text = "Unter.-W. :"
        '
        'Prob_Mat_MasterE_txt_UnterW
        '
        Me.Prob_Mat_MasterE_txt_UnterW.Location = New System.Drawing.Point(120, 481)
        Me.Prob_Mat_MasterE_txt_UnterW.Name = "Prob_Mat_MasterE_txt_UnterW"
        Me.Prob_Mat_MasterE_txt_UnterW.ReadOnly = True
        Me.Prob_Mat_MasterE_txt_UnterW.Size = New System.Drawing.Size(87, 22)
        Me.Prob_Mat_MasterE_txt_UnterW.TabIndex = 29
        '
        'Prob_Mat_MasterE_txt_Klassen
        '
        Me.Prob_Mat_MasterE_txt_Klassen.Location = New System.Drawing.Point(120, 452)
        Me.Prob_Mat_MasterE_txt_Klassen.Name = "Prob_Mat_MasterE_txt_Klassen"
        Me.Prob_Mat_MasterE_txt_Klassen.ReadOnly = True
        Me.Prob_Mat_MasterE_txt_Klassen.Size = New System.Drawing.Size(87, 22)
        Me.Prob_Mat_MasterE_txt_Klassen.TabIndex = 28
        '
        'Label_AnzKlassen_Dia1
        '
        Me.Label_AnzKlassen_Dia1.AutoSize = True
        Me.Label_AnzKlassen_Dia1.Location = New System.Drawing.Point(12, 455)
        Me.Label_AnzKlassen_Dia1.Name = "Label_AnzKlassen_Dia1"
        Me.Label_AnzKlassen_Dia1.Size = New System.Drawing.Size(105, 16)
        Me.Label_AnzKlassen_Dia1.TabIndex = 27
        Me.Label_AnzKlassen_Dia1.Text = "Anzahl Klassen :"
        '
        'Prob_Mat_txt_Bez
        '
        Me.Prob_Mat_txt_Bez.Location = New System.Drawing.Point(152, 19)
        Me.Prob_Mat_txt_Bez.Name = "Prob_Mat_txt_Bez"
        Me.Prob_Mat_txt_Bez.ReadOnly = True
        Me.Prob_Mat_txt_Bez.Size = New System.Drawing.Size(313, 22)
        Me.Prob_Mat_txt_Bez.TabIndex = 26
        '
        'Prob_Vorschau_label_Bez
        '
        Me.Prob_Vorschau_label_Bez.AutoSize = True
        Me.Prob_Vorschau_label_Bez.Location = New System.Drawing.Point(12, 22)
        Me.Prob_Vorschau_label_Bez.Name = "Prob_Vorschau_label_Bez"
        Me.Prob_Vorschau_label_Bez.Size = New System.Drawing.Size(138, 16)
        Me.Prob_Vorschau_label_Bez.TabIndex = 25
        Me.Prob_Vorschau_label_Bez.Text = "Materialbezeichnung :"
        '
        'Prob_Vorschau_label_Dia1
        '
        Me.Prob_Vorschau_label_Dia1.AutoSize = True
        Me.Prob_Vorschau_label_Dia1.Location = New System.Drawing.Point(15, 62)
        Me.Prob_Vorschau_label_Dia1.Name = "Prob_Vorschau_label_Dia1"
        Me.Prob_Vorschau_label_Dia1.Size = New System.Drawing.Size(82, 16)
        Me.Prob_Vorschau_label_Dia1.TabIndex = 24
        Me.Prob_Vorschau_label_Dia1.Text = "Masterkurve"
        '
        'Prob_Vorschau_chart_MasterE
        '
        ChartArea1.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisX.MinorGrid.Enabled = True
        ChartArea1.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisX.Title = "fkorr"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea1.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea1.AxisY.MinorGrid.Enabled = True
        ChartArea1.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea1.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        ChartArea1.Position.Auto = False
        ChartArea1.Position.Height = 100.0!
        ChartArea1.Position.Width = 100.0!
        Me.Prob_Vorschau_chart_MasterE.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.Prob_Vorschau_chart_MasterE.Legends.Add(Legend1)
        Me.Prob_Vorschau_chart_MasterE.Location = New System.Drawing.Point(15, 91)
        Me.Prob_Vorschau_chart_MasterE.Name = "Prob_Vorschau_chart_MasterE"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.Prob_Vorschau_chart_MasterE.Series.Add(Series1)
        Me.Prob_Vorschau_chart_MasterE.Size = New System.Drawing.Size(450, 300)
        Me.Prob_Vorschau_chart_MasterE.TabIndex = 23
        Me.Prob_Vorschau_chart_MasterE.Text = "Chart1"
        '
        'Prob_Mat_txt_Nr
        '
        Me.Prob_Mat_txt_Nr.Location = New System.Drawing.Point(152, 47)
        Me.Prob_Mat_txt_Nr.Name = "Prob_Mat_txt_Nr"
        Me.Prob_Mat_txt_Nr.ReadOnly = True
        Me.Prob_Mat_txt_Nr.Size = New System.Drawing.Size(67, 22)
        Me.Prob_Mat_txt_Nr.TabIndex = 46
        Me.Prob_Mat_txt_Nr.Visible = False
        '
        'F_RSO_Diskr_Vorschau
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(958, 545)
        Me.Controls.Add(Me.Prob_Mat_txt_Nr)
        Me.Controls.Add(Me.Prob_Vorschau_label_Dia2)
        Me.Controls.Add(Me.Prob_Mat_txt_SNr)
        Me.Controls.Add(Me.Prob_Vorschau_label_SchichtNr)
        Me.Controls.Add(Me.Prob_Mat_MasterE_combo)
        Me.Controls.Add(Me.Prob_Mat_Erm_combo)
        Me.Controls.Add(Me.Label_Darst_Dia1)
        Me.Controls.Add(Me.Label_Darst_Dia2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Prob_Mat_Erm_label2_UnterW)
        Me.Controls.Add(Me.Label_UnterW_Dia2)
        Me.Controls.Add(Me.Prob_Mat_Erm_txt_UnterW)
        Me.Controls.Add(Me.Prob_Mat_Erm_txt_Klassen)
        Me.Controls.Add(Me.Label_AnzKlassen_Dia2)
        Me.Controls.Add(Me.Prob_Vorschau_chart_Erm)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_UnterW_Dia1)
        Me.Controls.Add(Me.Prob_Mat_MasterE_txt_UnterW)
        Me.Controls.Add(Me.Prob_Mat_MasterE_txt_Klassen)
        Me.Controls.Add(Me.Label_AnzKlassen_Dia1)
        Me.Controls.Add(Me.Prob_Mat_txt_Bez)
        Me.Controls.Add(Me.Prob_Vorschau_label_Bez)
        Me.Controls.Add(Me.Prob_Vorschau_label_Dia1)
        Me.Controls.Add(Me.Prob_Vorschau_chart_MasterE)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "F_RSO_Diskr_Vorschau"
        Me.Text = "F_RSO_Diskr_Vorschau"
        CType(Me.Prob_Vorschau_chart_Erm, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Prob_Vorschau_chart_MasterE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Prob_Vorschau_label_Dia2 As Label
    Friend WithEvents Prob_Mat_txt_SNr As TextBox
    Friend WithEvents Prob_Vorschau_label_SchichtNr As Label
    Friend WithEvents Prob_Mat_MasterE_combo As ComboBox
    Friend WithEvents Prob_Mat_Erm_combo As ComboBox
    Friend WithEvents Label_Darst_Dia1 As Label
    Friend WithEvents Label_Darst_Dia2 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents Prob_Mat_Erm_label2_UnterW As Label
    Friend WithEvents Label_UnterW_Dia2 As Label
    Friend WithEvents Prob_Mat_Erm_txt_UnterW As TextBox
    Friend WithEvents Prob_Mat_Erm_txt_Klassen As TextBox
    Friend WithEvents Label_AnzKlassen_Dia2 As Label
    Friend WithEvents Prob_Vorschau_chart_Erm As DataVisualization.Charting.Chart
    Friend WithEvents Label5 As Label
    Friend WithEvents Label_UnterW_Dia1 As Label
    Friend WithEvents Prob_Mat_MasterE_txt_UnterW As TextBox
    Friend WithEvents Prob_Mat_MasterE_txt_Klassen As TextBox
    Friend WithEvents Label_AnzKlassen_Dia1 As Label
    Friend WithEvents Prob_Mat_txt_Bez As TextBox
    Friend WithEvents Prob_Vorschau_label_Bez As Label
    Friend WithEvents Prob_Vorschau_label_Dia1 As Label
    Friend WithEvents Prob_Vorschau_chart_MasterE As DataVisualization.Charting.Chart
    Friend WithEvents Prob_Mat_txt_Nr As TextBox
End Class
