<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AirField_QV_Vorschau_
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
        Dim ChartArea5 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series5 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea6 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series6 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AirField_QV_Vorschau_))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_Button_schliessen = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_KlBreite = New System.Windows.Forms.TextBox()
        Me.Label_KlBreite = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_StandAbw = New System.Windows.Forms.TextBox()
        Me.Label_StandAbw = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_UnterW = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_UnterW = New System.Windows.Forms.TextBox()
        Me.RDO_Q_Vorschau_QV_txt_AnzKl = New System.Windows.Forms.TextBox()
        Me.Label_AnzKlassen = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_label_Dia2 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.RDO_Q_Vorschau_label_Dia1 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion = New System.Windows.Forms.DataVisualization.Charting.Chart()
        CType(Me.RDO_Q_Vorschau_QV_chart_KlassenWahr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RDO_Q_Vorschau_QV_chart_VertFunktion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(248, 474)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "[mm]"
        '
        'RDO_Q_Vorschau_QV_txt_Abst1Kl
        '
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.Location = New System.Drawing.Point(155, 471)
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.Name = "RDO_Q_Vorschau_QV_txt_Abst1Kl"
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.TabIndex = 82
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 474)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 81
        Me.Label2.Text = "Abst. 1. Klasse :"
        '
        'RDO_Q_Vorschau_QV_Button_schliessen
        '
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Location = New System.Drawing.Point(838, 434)
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Name = "RDO_Q_Vorschau_QV_Button_schliessen"
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Size = New System.Drawing.Size(106, 27)
        Me.RDO_Q_Vorschau_QV_Button_schliessen.TabIndex = 80
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Text = "schließen"
        Me.RDO_Q_Vorschau_QV_Button_schliessen.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(248, 387)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "[mm]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(248, 358)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.TabIndex = 78
        Me.Label3.Text = "[mm]"
        '
        'RDO_Q_Vorschau_QV_txt_KlBreite
        '
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.Location = New System.Drawing.Point(155, 355)
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.Name = "RDO_Q_Vorschau_QV_txt_KlBreite"
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.TabIndex = 77
        '
        'Label_KlBreite
        '
        Me.Label_KlBreite.AutoSize = True
        Me.Label_KlBreite.Location = New System.Drawing.Point(12, 358)
        Me.Label_KlBreite.Name = "Label_KlBreite"
        Me.Label_KlBreite.Size = New System.Drawing.Size(93, 16)
        Me.Label_KlBreite.TabIndex = 76
        Me.Label_KlBreite.Text = "Klassenbreite :"
        '
        'RDO_Q_Vorschau_QV_txt_StandAbw
        '
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.Location = New System.Drawing.Point(155, 384)
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.Name = "RDO_Q_Vorschau_QV_txt_StandAbw"
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.TabIndex = 75
        '
        'Label_StandAbw
        '
        Me.Label_StandAbw.AutoSize = True
        Me.Label_StandAbw.Location = New System.Drawing.Point(12, 387)
        Me.Label_StandAbw.Name = "Label_StandAbw"
        Me.Label_StandAbw.Size = New System.Drawing.Size(137, 16)
        Me.Label_StandAbw.TabIndex = 74
        Me.Label_StandAbw.Text = "Standardabweichung :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(248, 416)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 16)
        Me.Label5.TabIndex = 73
        Me.Label5.Text = "[%]"
        '
        'Label_UnterW
        '
        Me.Label_UnterW.AutoSize = True
        Me.Label_UnterW.Location = New System.Drawing.Point(12, 416)
        Me.Label_UnterW.Name = "Label_UnterW"
        Me.Label_UnterW.Size = New System.Drawing.Size(73, 16)
        Me.Label_UnterW.TabIndex = 72
        Me.Label_UnterW.Text = "Unter.-W. :"
        '
        'RDO_Q_Vorschau_QV_txt_UnterW
        '
        Me.RDO_Q_Vorschau_QV_txt_UnterW.Location = New System.Drawing.Point(155, 413)
        Me.RDO_Q_Vorschau_QV_txt_UnterW.Name = "RDO_Q_Vorschau_QV_txt_UnterW"
        Me.RDO_Q_Vorschau_QV_txt_UnterW.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_UnterW.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_UnterW.TabIndex = 71
        '
        'RDO_Q_Vorschau_QV_txt_AnzKl
        '
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.Location = New System.Drawing.Point(155, 442)
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.Name = "RDO_Q_Vorschau_QV_txt_AnzKl"
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.TabIndex = 70
        '
        'Label_AnzKlassen
        '
        Me.Label_AnzKlassen.AutoSize = True
        Me.Label_AnzKlassen.Location = New System.Drawing.Point(12, 445)
        Me.Label_AnzKlassen.Name = "Label_AnzKlassen"
        Me.Label_AnzKlassen.Size = New System.Drawing.Size(102, 16)
        Me.Label_AnzKlassen.TabIndex = 69
        Me.Label_AnzKlassen.Text = "Anzahl Klassen :"
        '
        'RDO_Q_Vorschau_label_Dia2
        '
        Me.RDO_Q_Vorschau_label_Dia2.AutoSize = True
        Me.RDO_Q_Vorschau_label_Dia2.Location = New System.Drawing.Point(494, 9)
        Me.RDO_Q_Vorschau_label_Dia2.Name = "RDO_Q_Vorschau_label_Dia2"
        Me.RDO_Q_Vorschau_label_Dia2.Size = New System.Drawing.Size(169, 16)
        Me.RDO_Q_Vorschau_label_Dia2.TabIndex = 68
        Me.RDO_Q_Vorschau_label_Dia2.Text = "Klassenwahrscheinlichkeiten"
        '
        'RDO_Q_Vorschau_QV_chart_KlassenWahr
        '
        ChartArea5.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea5.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea5.AxisX.MinorGrid.Enabled = True
        ChartArea5.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisX.Title = "elast. Anfangsdehnzung"
        ChartArea5.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea5.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea5.AxisY.MinorGrid.Enabled = True
        ChartArea5.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea5.AxisY.Title = "Lastwechselzahl N [-]"
        ChartArea5.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea5.Name = "ChartArea1"
        ChartArea5.Position.Auto = False
        ChartArea5.Position.Height = 100.0!
        ChartArea5.Position.Width = 100.0!
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas.Add(ChartArea5)
        Legend5.DockedToChartArea = "ChartArea1"
        Legend5.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend5.IsTextAutoFit = False
        Legend5.Name = "Legend1"
        Legend5.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Legends.Add(Legend5)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Location = New System.Drawing.Point(494, 38)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Name = "RDO_Q_Vorschau_QV_chart_KlassenWahr"
        Series5.ChartArea = "ChartArea1"
        Series5.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series5.Legend = "Legend1"
        Series5.Name = "Series1"
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Add(Series5)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Size = New System.Drawing.Size(450, 300)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.TabIndex = 67
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Text = "Chart1"
        '
        'RDO_Q_Vorschau_label_Dia1
        '
        Me.RDO_Q_Vorschau_label_Dia1.AutoSize = True
        Me.RDO_Q_Vorschau_label_Dia1.Location = New System.Drawing.Point(12, 9)
        Me.RDO_Q_Vorschau_label_Dia1.Name = "RDO_Q_Vorschau_label_Dia1"
        Me.RDO_Q_Vorschau_label_Dia1.Size = New System.Drawing.Size(117, 16)
        Me.RDO_Q_Vorschau_label_Dia1.TabIndex = 66
        Me.RDO_Q_Vorschau_label_Dia1.Text = "Verteilungsfunktion"
        '
        'RDO_Q_Vorschau_QV_chart_VertFunktion
        '
        ChartArea6.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea6.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea6.AxisX.MinorGrid.Enabled = True
        ChartArea6.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea6.AxisX.Title = "fkorr"
        ChartArea6.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea6.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea6.AxisY.MinorGrid.Enabled = True
        ChartArea6.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea6.AxisY.Title = "absoluter E-Modul |E| [N/mm²]"
        ChartArea6.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea6.Name = "ChartArea1"
        ChartArea6.Position.Auto = False
        ChartArea6.Position.Height = 100.0!
        ChartArea6.Position.Width = 100.0!
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas.Add(ChartArea6)
        Legend6.DockedToChartArea = "ChartArea1"
        Legend6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend6.IsTextAutoFit = False
        Legend6.Name = "Legend1"
        Legend6.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Legends.Add(Legend6)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Location = New System.Drawing.Point(12, 38)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Name = "RDO_Q_Vorschau_QV_chart_VertFunktion"
        Series6.ChartArea = "ChartArea1"
        Series6.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series6.Legend = "Legend1"
        Series6.Name = "Series1"
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Add(Series6)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Size = New System.Drawing.Size(450, 300)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.TabIndex = 65
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Text = "Chart1"
        '
        'F_AirField_QV_Vorschau_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(966, 510)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_txt_Abst1Kl)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_Button_schliessen)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_txt_KlBreite)
        Me.Controls.Add(Me.Label_KlBreite)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_txt_StandAbw)
        Me.Controls.Add(Me.Label_StandAbw)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label_UnterW)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_txt_UnterW)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_txt_AnzKl)
        Me.Controls.Add(Me.Label_AnzKlassen)
        Me.Controls.Add(Me.RDO_Q_Vorschau_label_Dia2)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_chart_KlassenWahr)
        Me.Controls.Add(Me.RDO_Q_Vorschau_label_Dia1)
        Me.Controls.Add(Me.RDO_Q_Vorschau_QV_chart_VertFunktion)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_AirField_QV_Vorschau_"
        Me.Text = "F_AirField_QV_Vorschau_"
        CType(Me.RDO_Q_Vorschau_QV_chart_KlassenWahr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RDO_Q_Vorschau_QV_chart_VertFunktion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_Abst1Kl As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents RDO_Q_Vorschau_QV_Button_schliessen As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_KlBreite As TextBox
    Friend WithEvents Label_KlBreite As Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_StandAbw As TextBox
    Friend WithEvents Label_StandAbw As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label_UnterW As Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_UnterW As TextBox
    Friend WithEvents RDO_Q_Vorschau_QV_txt_AnzKl As TextBox
    Friend WithEvents Label_AnzKlassen As Label
    Friend WithEvents RDO_Q_Vorschau_label_Dia2 As Label
    Friend WithEvents RDO_Q_Vorschau_QV_chart_KlassenWahr As DataVisualization.Charting.Chart
    Friend WithEvents RDO_Q_Vorschau_label_Dia1 As Label
    Friend WithEvents RDO_Q_Vorschau_QV_chart_VertFunktion As DataVisualization.Charting.Chart
End Class
