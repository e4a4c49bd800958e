<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AD_Chart_main_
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
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend1 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series1 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AD_Chart_main_))
        Me.AD_Dia_Chart = New System.Windows.Forms.DataVisualization.Charting.Chart()
        Me.AD_Dia_MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.DateiToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagrammSpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeriendatenAusgebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AchsoptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarstellungsoptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FenstergrößeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X768ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X600ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.X480ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.AD_Dia_Chart, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.AD_Dia_MenuStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'AD_Dia_Chart
        '
        ChartArea1.AxisX.MaximumAutoSize = 100.0!
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.AxisY.MaximumAutoSize = 100.0!
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.AD_Dia_Chart.ChartAreas.Add(ChartArea1)
        Me.AD_Dia_Chart.Dock = System.Windows.Forms.DockStyle.Fill
        Legend1.Name = "Legend1"
        Me.AD_Dia_Chart.Legends.Add(Legend1)
        Me.AD_Dia_Chart.Location = New System.Drawing.Point(0, 24)
        Me.AD_Dia_Chart.Margin = New System.Windows.Forms.Padding(0)
        Me.AD_Dia_Chart.Name = "AD_Dia_Chart"
        Series1.ChartArea = "ChartArea1"
        Series1.Legend = "Legend1"
        Series1.Name = "Series1"
        Me.AD_Dia_Chart.Series.Add(Series1)
        Me.AD_Dia_Chart.Size = New System.Drawing.Size(1192, 616)
        Me.AD_Dia_Chart.TabIndex = 4
        Me.AD_Dia_Chart.Text = "Chart1"
        '
        'AD_Dia_MenuStrip
        '
        Me.AD_Dia_MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DateiToolStripMenuItem, Me.OptionenToolStripMenuItem})
        Me.AD_Dia_MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.AD_Dia_MenuStrip.Name = "AD_Dia_MenuStrip"
        Me.AD_Dia_MenuStrip.Size = New System.Drawing.Size(1192, 24)
        Me.AD_Dia_MenuStrip.TabIndex = 3
        Me.AD_Dia_MenuStrip.Text = "MenuStrip1"
        '
        'DateiToolStripMenuItem
        '
        Me.DateiToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DiagrammSpeichernUnterToolStripMenuItem, Me.SeriendatenAusgebenToolStripMenuItem})
        Me.DateiToolStripMenuItem.Name = "DateiToolStripMenuItem"
        Me.DateiToolStripMenuItem.Size = New System.Drawing.Size(46, 20)
        Me.DateiToolStripMenuItem.Text = "Datei"
        '
        'DiagrammSpeichernUnterToolStripMenuItem
        '
        Me.DiagrammSpeichernUnterToolStripMenuItem.Image = CType(resources.GetObject("DiagrammSpeichernUnterToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DiagrammSpeichernUnterToolStripMenuItem.Name = "DiagrammSpeichernUnterToolStripMenuItem"
        Me.DiagrammSpeichernUnterToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.DiagrammSpeichernUnterToolStripMenuItem.Text = "Diagramm speichern unter"
        '
        'SeriendatenAusgebenToolStripMenuItem
        '
        Me.SeriendatenAusgebenToolStripMenuItem.Image = CType(resources.GetObject("SeriendatenAusgebenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SeriendatenAusgebenToolStripMenuItem.Name = "SeriendatenAusgebenToolStripMenuItem"
        Me.SeriendatenAusgebenToolStripMenuItem.Size = New System.Drawing.Size(215, 22)
        Me.SeriendatenAusgebenToolStripMenuItem.Text = "Seriendaten ausgeben"
        '
        'OptionenToolStripMenuItem
        '
        Me.OptionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AchsoptionenToolStripMenuItem, Me.DarstellungsoptionenToolStripMenuItem, Me.FenstergrößeToolStripMenuItem})
        Me.OptionenToolStripMenuItem.Name = "OptionenToolStripMenuItem"
        Me.OptionenToolStripMenuItem.Size = New System.Drawing.Size(69, 20)
        Me.OptionenToolStripMenuItem.Text = "Optionen"
        '
        'AchsoptionenToolStripMenuItem
        '
        Me.AchsoptionenToolStripMenuItem.Image = CType(resources.GetObject("AchsoptionenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AchsoptionenToolStripMenuItem.Name = "AchsoptionenToolStripMenuItem"
        Me.AchsoptionenToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.AchsoptionenToolStripMenuItem.Text = "Achsoptionen"
        '
        'DarstellungsoptionenToolStripMenuItem
        '
        Me.DarstellungsoptionenToolStripMenuItem.Image = CType(resources.GetObject("DarstellungsoptionenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DarstellungsoptionenToolStripMenuItem.Name = "DarstellungsoptionenToolStripMenuItem"
        Me.DarstellungsoptionenToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.DarstellungsoptionenToolStripMenuItem.Text = "Darstellungsoptionen"
        '
        'FenstergrößeToolStripMenuItem
        '
        Me.FenstergrößeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.X768ToolStripMenuItem, Me.X600ToolStripMenuItem, Me.X480ToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem3, Me.ToolStripMenuItem4})
        Me.FenstergrößeToolStripMenuItem.Image = CType(resources.GetObject("FenstergrößeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.FenstergrößeToolStripMenuItem.Name = "FenstergrößeToolStripMenuItem"
        Me.FenstergrößeToolStripMenuItem.Size = New System.Drawing.Size(187, 22)
        Me.FenstergrößeToolStripMenuItem.Text = "Fenstergröße"
        '
        'X768ToolStripMenuItem
        '
        Me.X768ToolStripMenuItem.Name = "X768ToolStripMenuItem"
        Me.X768ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.X768ToolStripMenuItem.Text = "1024x768"
        '
        'X600ToolStripMenuItem
        '
        Me.X600ToolStripMenuItem.Name = "X600ToolStripMenuItem"
        Me.X600ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.X600ToolStripMenuItem.Text = "1024*600"
        '
        'X480ToolStripMenuItem
        '
        Me.X480ToolStripMenuItem.Name = "X480ToolStripMenuItem"
        Me.X480ToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.X480ToolStripMenuItem.Text = "800*600"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem2.Text = "852*480"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem3.Text = "640*480"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(152, 22)
        Me.ToolStripMenuItem4.Text = "640*360"
        '
        'F_AD_Chart_main_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1192, 640)
        Me.Controls.Add(Me.AD_Dia_Chart)
        Me.Controls.Add(Me.AD_Dia_MenuStrip)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AD_Chart_main_"
        Me.Text = "F_AD_Chart_main_"
        CType(Me.AD_Dia_Chart, System.ComponentModel.ISupportInitialize).EndInit()
        Me.AD_Dia_MenuStrip.ResumeLayout(False)
        Me.AD_Dia_MenuStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents AD_Dia_Chart As DataVisualization.Charting.Chart
    Friend WithEvents AD_Dia_MenuStrip As MenuStrip
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DiagrammSpeichernUnterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SeriendatenAusgebenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OptionenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents AchsoptionenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DarstellungsoptionenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents FenstergrößeToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents X768ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents X600ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents X480ToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
End Class
