<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_DTV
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_DTV))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label122 = New System.Windows.Forms.Label()
        Me.Label_DTVSV = New System.Windows.Forms.Label()
        Me.TextBox_DTVSV = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_SV = New System.Windows.Forms.TextBox()
        Me.Label_SVAnteil = New System.Windows.Forms.Label()
        Me.Label_Kfz = New System.Windows.Forms.Label()
        Me.TextBox_DTV = New System.Windows.Forms.TextBox()
        Me.Label_DTV = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(329, 97)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(67, 26)
        Me.Button1.TabIndex = 32
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label122.Location = New System.Drawing.Point(51, 97)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(20, 10)
        Me.Label122.TabIndex = 31
        Me.Label122.Text = "(SV)"
        '
        'Label_DTVSV
        '
        Me.Label_DTVSV.AutoSize = True
        Me.Label_DTVSV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DTVSV.Location = New System.Drawing.Point(23, 98)
        Me.Label_DTVSV.Name = "Label_DTVSV"
        Me.Label_DTVSV.Size = New System.Drawing.Size(57, 16)
        Me.Label_DTVSV.TabIndex = 30
        Me.Label_DTVSV.Text = "DTV     :"
        '
        'TextBox_DTVSV
        '
        Me.TextBox_DTVSV.Location = New System.Drawing.Point(86, 95)
        Me.TextBox_DTVSV.Name = "TextBox_DTVSV"
        Me.TextBox_DTVSV.ReadOnly = True
        Me.TextBox_DTVSV.Size = New System.Drawing.Size(90, 23)
        Me.TextBox_DTVSV.TabIndex = 29
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(183, 44)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(20, 16)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "%"
        '
        'TextBox_SV
        '
        Me.TextBox_SV.Location = New System.Drawing.Point(87, 41)
        Me.TextBox_SV.Name = "TextBox_SV"
        Me.TextBox_SV.Size = New System.Drawing.Size(90, 23)
        Me.TextBox_SV.TabIndex = 27
        '
        'Label_SVAnteil
        '
        Me.Label_SVAnteil.AutoSize = True
        Me.Label_SVAnteil.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SVAnteil.Location = New System.Drawing.Point(15, 44)
        Me.Label_SVAnteil.Name = "Label_SVAnteil"
        Me.Label_SVAnteil.Size = New System.Drawing.Size(66, 16)
        Me.Label_SVAnteil.TabIndex = 26
        Me.Label_SVAnteil.Text = "SV-Anteil:"
        '
        'Label_Kfz
        '
        Me.Label_Kfz.AutoSize = True
        Me.Label_Kfz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Kfz.Location = New System.Drawing.Point(182, 15)
        Me.Label_Kfz.Name = "Label_Kfz"
        Me.Label_Kfz.Size = New System.Drawing.Size(51, 16)
        Me.Label_Kfz.TabIndex = 25
        Me.Label_Kfz.Text = "Kfz/24h"
        '
        'TextBox_DTV
        '
        Me.TextBox_DTV.Location = New System.Drawing.Point(86, 12)
        Me.TextBox_DTV.Name = "TextBox_DTV"
        Me.TextBox_DTV.Size = New System.Drawing.Size(90, 23)
        Me.TextBox_DTV.TabIndex = 24
        '
        'Label_DTV
        '
        Me.Label_DTV.AutoSize = True
        Me.Label_DTV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_DTV.Location = New System.Drawing.Point(37, 15)
        Me.Label_DTV.Name = "Label_DTV"
        Me.Label_DTV.Size = New System.Drawing.Size(37, 16)
        Me.Label_DTV.TabIndex = 23
        Me.Label_DTV.Text = "DTV:"
        '
        'F_RStO_DTV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(418, 139)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label122)
        Me.Controls.Add(Me.Label_DTVSV)
        Me.Controls.Add(Me.TextBox_DTVSV)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox_SV)
        Me.Controls.Add(Me.Label_SVAnteil)
        Me.Controls.Add(Me.Label_Kfz)
        Me.Controls.Add(Me.TextBox_DTV)
        Me.Controls.Add(Me.Label_DTV)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RStO_DTV"
        Me.Text = "F_RStO_DTV"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label122 As System.Windows.Forms.Label
    Friend WithEvents Label_DTVSV As System.Windows.Forms.Label
    Friend WithEvents TextBox_DTVSV As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SV As System.Windows.Forms.TextBox
    Friend WithEvents Label_SVAnteil As System.Windows.Forms.Label
    Friend WithEvents Label_Kfz As System.Windows.Forms.Label
    Friend WithEvents TextBox_DTV As System.Windows.Forms.TextBox
    Friend WithEvents Label_DTV As System.Windows.Forms.Label
End Class
