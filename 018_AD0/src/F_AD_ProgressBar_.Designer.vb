<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_AD_ProgressBar_
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.Label_ProgBar = New System.Windows.Forms.Label()
        Me.ProgBar = New System.Windows.Forms.ProgressBar()
        Me.SuspendLayout()
        '
        'Label_ProgBar
        '
        Me.Label_ProgBar.AutoSize = True
        Me.Label_ProgBar.BackColor = System.Drawing.Color.Transparent
        Me.Label_ProgBar.Location = New System.Drawing.Point(12, 14)
        Me.Label_ProgBar.Name = "Label_ProgBar"
        Me.Label_ProgBar.Size = New System.Drawing.Size(0, 16)
        Me.Label_ProgBar.TabIndex = 0
        '
        'ProgBar
        '
        Me.ProgBar.Location = New System.Drawing.Point(12, 42)
        Me.ProgBar.MarqueeAnimationSpeed = 30
        Me.ProgBar.Name = "ProgBar"
        Me.ProgBar.Size = New System.Drawing.Size(376, 23)
        Me.ProgBar.TabIndex = 1
        '
        'F_AD_ProgressBar_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(400, 80)
        Me.Controls.Add(Me.ProgBar)
        Me.Controls.Add(Me.Label_ProgBar)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_AD_ProgressBar_"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADtoPave"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Public WithEvents Label_ProgBar As System.Windows.Forms.Label
    Public WithEvents ProgBar As System.Windows.Forms.ProgressBar
End Class
