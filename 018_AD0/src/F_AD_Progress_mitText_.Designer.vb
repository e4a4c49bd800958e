<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AD_Progress_mitText_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AD_Progress_mitText_))
        Me.ProgressBar = New System.Windows.Forms.ProgressBar()
        Me.Status = New System.Windows.Forms.Label()
        Me.Time_Ende = New System.Windows.Forms.Label()
        Me.Time_Dauer = New System.Windows.Forms.Label()
        Me.Time_Beginn = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_Ende = New System.Windows.Forms.Label()
        Me.Label_Dauer = New System.Windows.Forms.Label()
        Me.Label_Beginn = New System.Windows.Forms.Label()
        Me.TextBox_Status = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'ProgressBar
        '
        Me.ProgressBar.Location = New System.Drawing.Point(12, 280)
        Me.ProgressBar.Name = "ProgressBar"
        Me.ProgressBar.Size = New System.Drawing.Size(660, 20)
        Me.ProgressBar.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar.TabIndex = 13
        '
        'Status
        '
        Me.Status.AutoSize = True
        Me.Status.Location = New System.Drawing.Point(573, 255)
        Me.Status.Name = "Status"
        Me.Status.Size = New System.Drawing.Size(29, 16)
        Me.Status.TabIndex = 20
        Me.Status.Text = "100"
        '
        'Time_Ende
        '
        Me.Time_Ende.AutoSize = True
        Me.Time_Ende.Location = New System.Drawing.Point(80, 255)
        Me.Time_Ende.Name = "Time_Ende"
        Me.Time_Ende.Size = New System.Drawing.Size(13, 16)
        Me.Time_Ende.TabIndex = 23
        Me.Time_Ende.Text = "-"
        '
        'Time_Dauer
        '
        Me.Time_Dauer.AutoSize = True
        Me.Time_Dauer.Location = New System.Drawing.Point(80, 239)
        Me.Time_Dauer.Name = "Time_Dauer"
        Me.Time_Dauer.Size = New System.Drawing.Size(13, 16)
        Me.Time_Dauer.TabIndex = 22
        Me.Time_Dauer.Text = "-"
        '
        'Time_Beginn
        '
        Me.Time_Beginn.AutoSize = True
        Me.Time_Beginn.Location = New System.Drawing.Point(80, 223)
        Me.Time_Beginn.Name = "Time_Beginn"
        Me.Time_Beginn.Size = New System.Drawing.Size(13, 16)
        Me.Time_Beginn.TabIndex = 21
        Me.Time_Beginn.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(642, 255)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(30, 16)
        Me.Label6.TabIndex = 19
        Me.Label6.Text = "[%]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(167, 239)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(39, 16)
        Me.Label5.TabIndex = 18
        Me.Label5.Text = "[min]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(518, 255)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "Status:"
        '
        'Label_Ende
        '
        Me.Label_Ende.AutoSize = True
        Me.Label_Ende.Location = New System.Drawing.Point(12, 255)
        Me.Label_Ende.Name = "Label_Ende"
        Me.Label_Ende.Size = New System.Drawing.Size(41, 16)
        Me.Label_Ende.TabIndex = 16
        Me.Label_Ende.Text = "Ende:"
        '
        'Label_Dauer
        '
        Me.Label_Dauer.AutoSize = True
        Me.Label_Dauer.Location = New System.Drawing.Point(12, 239)
        Me.Label_Dauer.Name = "Label_Dauer"
        Me.Label_Dauer.Size = New System.Drawing.Size(47, 16)
        Me.Label_Dauer.TabIndex = 15
        Me.Label_Dauer.Text = "Dauer:"
        '
        'Label_Beginn
        '
        Me.Label_Beginn.AutoSize = True
        Me.Label_Beginn.Location = New System.Drawing.Point(12, 223)
        Me.Label_Beginn.Name = "Label_Beginn"
        Me.Label_Beginn.Size = New System.Drawing.Size(51, 16)
        Me.Label_Beginn.TabIndex = 14
        Me.Label_Beginn.Text = "Beginn:"
        '
        'TextBox_Status
        '
        Me.TextBox_Status.Location = New System.Drawing.Point(12, 12)
        Me.TextBox_Status.Multiline = True
        Me.TextBox_Status.Name = "TextBox_Status"
        Me.TextBox_Status.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Status.Size = New System.Drawing.Size(660, 208)
        Me.TextBox_Status.TabIndex = 12
        '
        'F_AD_Progress_mitText_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(684, 315)
        Me.Controls.Add(Me.ProgressBar)
        Me.Controls.Add(Me.Status)
        Me.Controls.Add(Me.Time_Ende)
        Me.Controls.Add(Me.Time_Dauer)
        Me.Controls.Add(Me.Time_Beginn)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label_Ende)
        Me.Controls.Add(Me.Label_Dauer)
        Me.Controls.Add(Me.Label_Beginn)
        Me.Controls.Add(Me.TextBox_Status)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_AD_Progress_mitText_"
        Me.Text = "ADtoPave - Status"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents ProgressBar As System.Windows.Forms.ProgressBar
    Public WithEvents Status As System.Windows.Forms.Label
    Public WithEvents Time_Ende As System.Windows.Forms.Label
    Public WithEvents Time_Dauer As System.Windows.Forms.Label
    Public WithEvents Time_Beginn As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label_Ende As System.Windows.Forms.Label
    Public WithEvents Label_Dauer As System.Windows.Forms.Label
    Public WithEvents Label_Beginn As System.Windows.Forms.Label
    Public WithEvents TextBox_Status As System.Windows.Forms.TextBox
End Class
