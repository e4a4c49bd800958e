<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RDO_Q_QV_Vorschau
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
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_Q_QV_Vorschau))
        Me.RDO_Q_Vorschau_label_Dia2 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.RDO_Q_Vorschau_label_Dia1 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label_UnterW = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_UnterW = New System.Windows.Forms.TextBox()
        Me.RDO_Q_Vorschau_QV_txt_AnzKl = New System.Windows.Forms.TextBox()
        Me.Label_AnzKlassen = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_StandAbw = New System.Windows.Forms.TextBox()
        Me.Label_StandAbw = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_KlBreite = New System.Windows.Forms.TextBox()
        Me.Label_KlBreite = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_Button_schliessen = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.RDO_Q_Vorschau_QV_chart_KlassenWahr, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RDO_Q_Vorschau_QV_chart_VertFunktion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'RDO_Q_Vorschau_label_Dia2
        '
        Me.RDO_Q_Vorschau_label_Dia2.AutoSize = True
        Me.RDO_Q_Vorschau_label_Dia2.Location = New System.Drawing.Point(494, 18)
        Me.RDO_Q_Vorschau_label_Dia2.Name = "RDO_Q_Vorschau_label_Dia2"
        Me.RDO_Q_Vorschau_label_Dia2.Size = New System.Drawing.Size(169, 16)
        Me.RDO_Q_Vorschau_label_Dia2.TabIndex = 49
        Me.RDO_Q_Vorschau_label_Dia2.Text = "Klassenwahrscheinlichkeiten"
        '
        'RDO_Q_Vorschau_QV_chart_KlassenWahr
        '
        ChartArea3.AxisX.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisX.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisX.MinorGrid.Enabled = True
        ChartArea3.AxisX.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisX.Title = "elast. Anfangsdehnzung"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.AxisY.LabelAutoFitMaxFontSize = 8
        ChartArea3.AxisY.LabelAutoFitMinFontSize = 8
        ChartArea3.AxisY.MinorGrid.Enabled = True
        ChartArea3.AxisY.MinorGrid.LineColor = System.Drawing.Color.DarkGray
        ChartArea3.AxisY.Title = "Lastwechselzahl N [-]"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea3.Name = "ChartArea1"
        ChartArea3.Position.Auto = False
        ChartArea3.Position.Height = 100.0!
        ChartArea3.Position.Width = 100.0!
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.ChartAreas.Add(ChartArea3)
        Legend3.DockedToChartArea = "ChartArea1"
        Legend3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend3.IsTextAutoFit = False
        Legend3.Name = "Legend1"
        Legend3.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Legends.Add(Legend3)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Location = New System.Drawing.Point(494, 47)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Name = "RDO_Q_Vorschau_QV_chart_KlassenWahr"
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Legend = "Legend1"
        Series3.Name = "Series1"
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Series.Add(Series3)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Size = New System.Drawing.Size(450, 300)
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.TabIndex = 48
        Me.RDO_Q_Vorschau_QV_chart_KlassenWahr.Text = "Chart1"
        '
        'RDO_Q_Vorschau_label_Dia1
        '
        Me.RDO_Q_Vorschau_label_Dia1.AutoSize = True
        Me.RDO_Q_Vorschau_label_Dia1.Location = New System.Drawing.Point(12, 18)
        Me.RDO_Q_Vorschau_label_Dia1.Name = "RDO_Q_Vorschau_label_Dia1"
        Me.RDO_Q_Vorschau_label_Dia1.Size = New System.Drawing.Size(117, 16)
        Me.RDO_Q_Vorschau_label_Dia1.TabIndex = 47
        Me.RDO_Q_Vorschau_label_Dia1.Text = "Verteilungsfunktion"
        '
        'RDO_Q_Vorschau_QV_chart_VertFunktion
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
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.ChartAreas.Add(ChartArea1)
        Legend1.DockedToChartArea = "ChartArea1"
        Legend1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Legend1.IsTextAutoFit = False
        Legend1.Name = "Legend1"
        Legend1.TableStyle = System.Windows.Forms.DataVisualization.Charting.LegendTableStyle.Tall
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Legends.Add(Legend1)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Location = New System.Drawing.Point(12, 47)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Name = "RDO_Q_Vorschau_QV_chart_VertFunktion"
        Series1.ChartArea = "ChartArea1"
        Series1.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Series.Add(Series1)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Size = New System.Drawing.Size(450, 300)
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.TabIndex = 46
        Me.RDO_Q_Vorschau_QV_chart_VertFunktion.Text = "Chart1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(248, 425)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 16)
        Me.Label5.TabIndex = 54
        Me.Label5.Text = "[%]"
        '
        'Label_UnterW
        '
        Me.Label_UnterW.AutoSize = True
        Me.Label_UnterW.Location = New System.Drawing.Point(12, 425)
        Me.Label_UnterW.Name = "Label_UnterW"
        Me.Label_UnterW.Size = New System.Drawing.Size(73, 16)
        Me.Label_UnterW.TabIndex = 53
        Me.Label_UnterW.Text = "Unter.-W. :"
        '
        'RDO_Q_Vorschau_QV_txt_UnterW
        '
        Me.RDO_Q_Vorschau_QV_txt_UnterW.Location = New System.Drawing.Point(155, 422)
        Me.RDO_Q_Vorschau_QV_txt_UnterW.Name = "RDO_Q_Vorschau_QV_txt_UnterW"
        Me.RDO_Q_Vorschau_QV_txt_UnterW.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_UnterW.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_UnterW.TabIndex = 52
        '
        'RDO_Q_Vorschau_QV_txt_AnzKl
        '
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.Location = New System.Drawing.Point(155, 451)
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.Name = "RDO_Q_Vorschau_QV_txt_AnzKl"
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_AnzKl.TabIndex = 51
        '
        'Label_AnzKlassen
        '
        Me.Label_AnzKlassen.AutoSize = True
        Me.Label_AnzKlassen.Location = New System.Drawing.Point(12, 454)
        Me.Label_AnzKlassen.Name = "Label_AnzKlassen"
        Me.Label_AnzKlassen.Size = New System.Drawing.Size(102, 16)
        Me.Label_AnzKlassen.TabIndex = 50
        Me.Label_AnzKlassen.Text = "Anzahl Klassen :"
        '
        'RDO_Q_Vorschau_QV_txt_StandAbw
        '
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.Location = New System.Drawing.Point(155, 393)
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.Name = "RDO_Q_Vorschau_QV_txt_StandAbw"
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_StandAbw.TabIndex = 56
        '
        'Label_StandAbw
        '
        Me.Label_StandAbw.AutoSize = True
        Me.Label_StandAbw.Location = New System.Drawing.Point(12, 396)
        Me.Label_StandAbw.Name = "Label_StandAbw"
        Me.Label_StandAbw.Size = New System.Drawing.Size(137, 16)
        Me.Label_StandAbw.TabIndex = 55
        Me.Label_StandAbw.Text = "Standardabweichung :"
        '
        'RDO_Q_Vorschau_QV_txt_KlBreite
        '
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.Location = New System.Drawing.Point(155, 364)
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.Name = "RDO_Q_Vorschau_QV_txt_KlBreite"
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_KlBreite.TabIndex = 58
        '
        'Label_KlBreite
        '
        Me.Label_KlBreite.AutoSize = True
        Me.Label_KlBreite.Location = New System.Drawing.Point(12, 367)
        Me.Label_KlBreite.Name = "Label_KlBreite"
        Me.Label_KlBreite.Size = New System.Drawing.Size(93, 16)
        Me.Label_KlBreite.TabIndex = 57
        Me.Label_KlBreite.Text = "Klassenbreite :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(248, 367)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(35, 16)
        Me.Label3.TabIndex = 59
        Me.Label3.Text = "[cm]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(248, 396)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(35, 16)
        Me.Label4.TabIndex = 60
        Me.Label4.Text = "[cm]"
        '
        'RDO_Q_Vorschau_QV_Button_schliessen
        '
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Location = New System.Drawing.Point(838, 443)
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Name = "RDO_Q_Vorschau_QV_Button_schliessen"
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Size = New System.Drawing.Size(106, 27)
        Me.RDO_Q_Vorschau_QV_Button_schliessen.TabIndex = 61
        Me.RDO_Q_Vorschau_QV_Button_schliessen.Text = "schließen"
        Me.RDO_Q_Vorschau_QV_Button_schliessen.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(248, 483)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 16)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "[cm]"
        '
        'RDO_Q_Vorschau_QV_txt_Abst1Kl
        '
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.Location = New System.Drawing.Point(155, 480)
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.Name = "RDO_Q_Vorschau_QV_txt_Abst1Kl"
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.ReadOnly = True
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.Size = New System.Drawing.Size(87, 23)
        Me.RDO_Q_Vorschau_QV_txt_Abst1Kl.TabIndex = 63
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 483)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(101, 16)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Abst. 1. Klasse :"
        '
        'F_RDO_Q_QV_Vorschau
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(961, 516)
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
        Me.Name = "F_RDO_Q_QV_Vorschau"
        Me.Text = "Vorschau Querverteilung SV"
        CType(Me.RDO_Q_Vorschau_QV_chart_KlassenWahr, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RDO_Q_Vorschau_QV_chart_VertFunktion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RDO_Q_Vorschau_label_Dia2 As System.Windows.Forms.Label
    Friend WithEvents RDO_Q_Vorschau_QV_chart_KlassenWahr As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents RDO_Q_Vorschau_label_Dia1 As System.Windows.Forms.Label
    Friend WithEvents RDO_Q_Vorschau_QV_chart_VertFunktion As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label_UnterW As System.Windows.Forms.Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_UnterW As System.Windows.Forms.TextBox
    Friend WithEvents RDO_Q_Vorschau_QV_txt_AnzKl As System.Windows.Forms.TextBox
    Friend WithEvents Label_AnzKlassen As System.Windows.Forms.Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_StandAbw As System.Windows.Forms.TextBox
    Friend WithEvents Label_StandAbw As System.Windows.Forms.Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_KlBreite As System.Windows.Forms.TextBox
    Friend WithEvents Label_KlBreite As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents RDO_Q_Vorschau_QV_Button_schliessen As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RDO_Q_Vorschau_QV_txt_Abst1Kl As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
