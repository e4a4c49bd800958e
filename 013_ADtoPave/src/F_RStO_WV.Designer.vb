<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_WV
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_WV))
        Me.Label_R22 = New System.Windows.Forms.Label()
        Me.Label_R21 = New System.Windows.Forms.Label()
        Me.Label_R12 = New System.Windows.Forms.Label()
        Me.Label_R11 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_Zeile = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_MMDicke = New System.Windows.Forms.Label()
        Me.Label_WV = New System.Windows.Forms.Label()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Label_R22
        '
        Me.Label_R22.AutoSize = True
        Me.Label_R22.Location = New System.Drawing.Point(140, 172)
        Me.Label_R22.Name = "Label_R22"
        Me.Label_R22.Size = New System.Drawing.Size(174, 16)
        Me.Label_R22.TabIndex = 61
        Me.Label_R22.Text = "höher als 1,5m unter Planum"
        '
        'Label_R21
        '
        Me.Label_R21.AutoSize = True
        Me.Label_R21.Location = New System.Drawing.Point(140, 153)
        Me.Label_R21.Name = "Label_R21"
        Me.Label_R21.Size = New System.Drawing.Size(142, 16)
        Me.Label_R21.TabIndex = 60
        Me.Label_R21.Text = "dauernd oder zeitweise"
        '
        'Label_R12
        '
        Me.Label_R12.AutoSize = True
        Me.Label_R12.Location = New System.Drawing.Point(141, 90)
        Me.Label_R12.Name = "Label_R12"
        Me.Label_R12.Size = New System.Drawing.Size(117, 16)
        Me.Label_R12.TabIndex = 59
        Me.Label_R12.Text = "1,5m unter Planum"
        '
        'Label_R11
        '
        Me.Label_R11.AutoSize = True
        Me.Label_R11.Location = New System.Drawing.Point(141, 71)
        Me.Label_R11.Name = "Label_R11"
        Me.Label_R11.Size = New System.Drawing.Size(172, 16)
        Me.Label_R11.TabIndex = 58
        Me.Label_R11.Text = "wasser bis in eine Tiefe von "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(234, 214)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 57
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(27, 134)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(26, 16)
        Me.Label5.TabIndex = 56
        Me.Label5.Text = "3.2"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(27, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 16)
        Me.Label4.TabIndex = 55
        Me.Label4.Text = "3.1"
        '
        'Label_Zeile
        '
        Me.Label_Zeile.AutoSize = True
        Me.Label_Zeile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Zeile.Location = New System.Drawing.Point(22, 20)
        Me.Label_Zeile.Name = "Label_Zeile"
        Me.Label_Zeile.Size = New System.Drawing.Size(37, 16)
        Me.Label_Zeile.TabIndex = 54
        Me.Label_Zeile.Text = "Zeile"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(385, 131)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(51, 23)
        Me.TextBox2.TabIndex = 53
        Me.TextBox2.Text = "5,0"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(385, 49)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(51, 23)
        Me.TextBox1.TabIndex = 52
        Me.TextBox1.Text = "0,0"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_MMDicke
        '
        Me.Label_MMDicke.AutoSize = True
        Me.Label_MMDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MMDicke.Location = New System.Drawing.Point(329, 20)
        Me.Label_MMDicke.Name = "Label_MMDicke"
        Me.Label_MMDicke.Size = New System.Drawing.Size(196, 16)
        Me.Label_MMDicke.TabIndex = 51
        Me.Label_MMDicke.Text = "Mehr- oder Minderdicke [cm]"
        '
        'Label_WV
        '
        Me.Label_WV.AutoSize = True
        Me.Label_WV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_WV.Location = New System.Drawing.Point(92, 20)
        Me.Label_WV.Name = "Label_WV"
        Me.Label_WV.Size = New System.Drawing.Size(137, 16)
        Me.Label_WV.TabIndex = 50
        Me.Label_WV.Text = "Wasserverhältnisse"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(124, 132)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(190, 20)
        Me.RadioButton2.TabIndex = 49
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Grund- und Schichtenwasser"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(124, 50)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(181, 20)
        Me.RadioButton1.TabIndex = 48
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "kein Grund- und Schichten-"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'F_RStO_WV
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(541, 259)
        Me.Controls.Add(Me.Label_R22)
        Me.Controls.Add(Me.Label_R21)
        Me.Controls.Add(Me.Label_R12)
        Me.Controls.Add(Me.Label_R11)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label_Zeile)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_MMDicke)
        Me.Controls.Add(Me.Label_WV)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "F_RStO_WV"
        Me.Text = "Wasserverhältnisse im Untergrund"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_R22 As System.Windows.Forms.Label
    Friend WithEvents Label_R21 As System.Windows.Forms.Label
    Friend WithEvents Label_R12 As System.Windows.Forms.Label
    Friend WithEvents Label_R11 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label_Zeile As System.Windows.Forms.Label
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_MMDicke As System.Windows.Forms.Label
    Friend WithEvents Label_WV As System.Windows.Forms.Label
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
End Class
