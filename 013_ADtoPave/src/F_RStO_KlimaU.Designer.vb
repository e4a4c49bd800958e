<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_KlimaU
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_KlimaU))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label_R3 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.Label_R1 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_Zeile = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_MMDicke = New System.Windows.Forms.Label()
        Me.Label_KlimaU = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(293, 241)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 74
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label_R3
        '
        Me.Label_R3.AutoSize = True
        Me.Label_R3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_R3.Location = New System.Drawing.Point(143, 189)
        Me.Label_R3.Name = "Label_R3"
        Me.Label_R3.Size = New System.Drawing.Size(230, 16)
        Me.Label_R3.TabIndex = 73
        Me.Label_R3.Text = "seitlicher Bebauung entlang der Straße"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(31, 168)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(26, 16)
        Me.Label8.TabIndex = 72
        Me.Label8.Text = "2.3"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(539, 165)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(51, 22)
        Me.TextBox3.TabIndex = 71
        Me.TextBox3.Text = "-5,0"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton3.Location = New System.Drawing.Point(127, 166)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(269, 20)
        Me.RadioButton3.TabIndex = 70
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "günstige Klimaeinflüsse bei geschlossener "
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(31, 112)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(26, 16)
        Me.Label7.TabIndex = 69
        Me.Label7.Text = "2.2"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(539, 109)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(51, 22)
        Me.TextBox2.TabIndex = 68
        Me.TextBox2.Text = "0,0"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton2.Location = New System.Drawing.Point(127, 110)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(212, 20)
        Me.RadioButton2.TabIndex = 67
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "keine besonderen Klimaeinflüsse"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label_R1
        '
        Me.Label_R1.AutoSize = True
        Me.Label_R1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_R1.Location = New System.Drawing.Point(143, 77)
        Me.Label_R1.Name = "Label_R1"
        Me.Label_R1.Size = New System.Drawing.Size(198, 16)
        Me.Label_R1.TabIndex = 66
        Me.Label_R1.Text = "oder in Kammlagen von Gebirgen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(31, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(26, 16)
        Me.Label4.TabIndex = 65
        Me.Label4.Text = "2.1"
        '
        'Label_Zeile
        '
        Me.Label_Zeile.AutoSize = True
        Me.Label_Zeile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Zeile.Location = New System.Drawing.Point(26, 24)
        Me.Label_Zeile.Name = "Label_Zeile"
        Me.Label_Zeile.Size = New System.Drawing.Size(37, 16)
        Me.Label_Zeile.TabIndex = 64
        Me.Label_Zeile.Text = "Zeile"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(539, 53)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(51, 22)
        Me.TextBox1.TabIndex = 63
        Me.TextBox1.Text = "5,0"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_MMDicke
        '
        Me.Label_MMDicke.AutoSize = True
        Me.Label_MMDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MMDicke.Location = New System.Drawing.Point(434, 24)
        Me.Label_MMDicke.Name = "Label_MMDicke"
        Me.Label_MMDicke.Size = New System.Drawing.Size(196, 16)
        Me.Label_MMDicke.TabIndex = 62
        Me.Label_MMDicke.Text = "Mehr- oder Minderdicke [cm]"
        '
        'Label_KlimaU
        '
        Me.Label_KlimaU.AutoSize = True
        Me.Label_KlimaU.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_KlimaU.Location = New System.Drawing.Point(107, 24)
        Me.Label_KlimaU.Name = "Label_KlimaU"
        Me.Label_KlimaU.Size = New System.Drawing.Size(126, 16)
        Me.Label_KlimaU.TabIndex = 61
        Me.Label_KlimaU.Text = "Klimaunterschiede"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButton1.Location = New System.Drawing.Point(127, 54)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(293, 20)
        Me.RadioButton1.TabIndex = 60
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "ungünstige Klimaeinflüsse z.B. durch Nordhang"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'F_RStO_KlimaU
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(662, 290)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label_R3)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.Label_R1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label_Zeile)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_MMDicke)
        Me.Controls.Add(Me.Label_KlimaU)
        Me.Controls.Add(Me.RadioButton1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "F_RStO_KlimaU"
        Me.Text = "kleinräumige Klimaunterschiede"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As Button
    Friend WithEvents Label_R3 As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents Label_R1 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label_Zeile As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label_MMDicke As Label
    Friend WithEvents Label_KlimaU As Label
    Friend WithEvents RadioButton1 As RadioButton
End Class
