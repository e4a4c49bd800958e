<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_f1_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_f1_))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label_14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox11 = New System.Windows.Forms.TextBox()
        Me.RadioButton11 = New System.Windows.Forms.RadioButton()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.RadioButton6 = New System.Windows.Forms.RadioButton()
        Me.TextBox7 = New System.Windows.Forms.TextBox()
        Me.RadioButton7 = New System.Windows.Forms.RadioButton()
        Me.TextBox8 = New System.Windows.Forms.TextBox()
        Me.RadioButton8 = New System.Windows.Forms.RadioButton()
        Me.TextBox9 = New System.Windows.Forms.TextBox()
        Me.RadioButton9 = New System.Windows.Forms.RadioButton()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.RadioButton10 = New System.Windows.Forms.RadioButton()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.RadioButton5 = New System.Windows.Forms.RadioButton()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Label_42 = New System.Windows.Forms.Label()
        Me.Label_41 = New System.Windows.Forms.Label()
        Me.Label_32 = New System.Windows.Forms.Label()
        Me.Label_31 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label_2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_13 = New System.Windows.Forms.Label()
        Me.Label_12 = New System.Windows.Forms.Label()
        Me.Label_11 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(381, 300)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(76, 28)
        Me.Button1.TabIndex = 120
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(270, 99)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 16)
        Me.Label18.TabIndex = 119
        Me.Label18.Text = "-"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(56, 98)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(15, 16)
        Me.Label17.TabIndex = 118
        Me.Label17.Text = "1"
        '
        'Label_14
        '
        Me.Label_14.AutoSize = True
        Me.Label_14.Location = New System.Drawing.Point(56, 244)
        Me.Label_14.Name = "Label_14"
        Me.Label_14.Size = New System.Drawing.Size(74, 16)
        Me.Label_14.TabIndex = 117
        Me.Label_14.Text = "6 und mehr"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(56, 214)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(15, 16)
        Me.Label15.TabIndex = 116
        Me.Label15.Text = "5"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(56, 186)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(15, 16)
        Me.Label14.TabIndex = 115
        Me.Label14.Text = "4"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(56, 156)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(15, 16)
        Me.Label13.TabIndex = 114
        Me.Label13.Text = "3"
        '
        'TextBox11
        '
        Me.TextBox11.Location = New System.Drawing.Point(419, 241)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(38, 23)
        Me.TextBox11.TabIndex = 113
        Me.TextBox11.Text = "0,85"
        '
        'RadioButton11
        '
        Me.RadioButton11.AutoSize = True
        Me.RadioButton11.Location = New System.Drawing.Point(399, 246)
        Me.RadioButton11.Name = "RadioButton11"
        Me.RadioButton11.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton11.TabIndex = 112
        Me.RadioButton11.TabStop = True
        Me.RadioButton11.UseVisualStyleBackColor = True
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(419, 97)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(38, 23)
        Me.TextBox6.TabIndex = 111
        Me.TextBox6.Text = "1,00"
        '
        'RadioButton6
        '
        Me.RadioButton6.AutoSize = True
        Me.RadioButton6.Location = New System.Drawing.Point(399, 101)
        Me.RadioButton6.Name = "RadioButton6"
        Me.RadioButton6.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton6.TabIndex = 110
        Me.RadioButton6.TabStop = True
        Me.RadioButton6.UseVisualStyleBackColor = True
        '
        'TextBox7
        '
        Me.TextBox7.Location = New System.Drawing.Point(419, 126)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(38, 23)
        Me.TextBox7.TabIndex = 109
        Me.TextBox7.Text = "1,00"
        '
        'RadioButton7
        '
        Me.RadioButton7.AutoSize = True
        Me.RadioButton7.Location = New System.Drawing.Point(399, 131)
        Me.RadioButton7.Name = "RadioButton7"
        Me.RadioButton7.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton7.TabIndex = 108
        Me.RadioButton7.TabStop = True
        Me.RadioButton7.UseVisualStyleBackColor = True
        '
        'TextBox8
        '
        Me.TextBox8.Location = New System.Drawing.Point(419, 154)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(38, 23)
        Me.TextBox8.TabIndex = 107
        Me.TextBox8.Text = "0,90"
        '
        'RadioButton8
        '
        Me.RadioButton8.AutoSize = True
        Me.RadioButton8.Location = New System.Drawing.Point(399, 159)
        Me.RadioButton8.Name = "RadioButton8"
        Me.RadioButton8.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton8.TabIndex = 106
        Me.RadioButton8.TabStop = True
        Me.RadioButton8.UseVisualStyleBackColor = True
        '
        'TextBox9
        '
        Me.TextBox9.Location = New System.Drawing.Point(419, 181)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(38, 23)
        Me.TextBox9.TabIndex = 105
        Me.TextBox9.Text = "0,85"
        '
        'RadioButton9
        '
        Me.RadioButton9.AutoSize = True
        Me.RadioButton9.Location = New System.Drawing.Point(399, 186)
        Me.RadioButton9.Name = "RadioButton9"
        Me.RadioButton9.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton9.TabIndex = 104
        Me.RadioButton9.TabStop = True
        Me.RadioButton9.UseVisualStyleBackColor = True
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(419, 211)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(38, 23)
        Me.TextBox10.TabIndex = 103
        Me.TextBox10.Text = "0,85"
        '
        'RadioButton10
        '
        Me.RadioButton10.AutoSize = True
        Me.RadioButton10.Location = New System.Drawing.Point(399, 217)
        Me.RadioButton10.Name = "RadioButton10"
        Me.RadioButton10.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton10.TabIndex = 102
        Me.RadioButton10.TabStop = True
        Me.RadioButton10.UseVisualStyleBackColor = True
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(273, 241)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(38, 23)
        Me.TextBox5.TabIndex = 101
        Me.TextBox5.Text = "0,45"
        '
        'RadioButton5
        '
        Me.RadioButton5.AutoSize = True
        Me.RadioButton5.Location = New System.Drawing.Point(253, 246)
        Me.RadioButton5.Name = "RadioButton5"
        Me.RadioButton5.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton5.TabIndex = 100
        Me.RadioButton5.TabStop = True
        Me.RadioButton5.UseVisualStyleBackColor = True
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(273, 212)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(38, 23)
        Me.TextBox4.TabIndex = 99
        Me.TextBox4.Text = "0,50"
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(253, 217)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton4.TabIndex = 98
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(273, 183)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(38, 23)
        Me.TextBox3.TabIndex = 97
        Me.TextBox3.Text = "0,50"
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(253, 188)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton3.TabIndex = 96
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(273, 154)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(38, 23)
        Me.TextBox2.TabIndex = 95
        Me.TextBox2.Text = "0,50"
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(253, 159)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton2.TabIndex = 94
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(273, 125)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(38, 23)
        Me.TextBox1.TabIndex = 93
        Me.TextBox1.Text = "0,50"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(253, 130)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(14, 13)
        Me.RadioButton1.TabIndex = 92
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Label_42
        '
        Me.Label_42.AutoSize = True
        Me.Label_42.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_42.Location = New System.Drawing.Point(405, 57)
        Me.Label_42.Name = "Label_42"
        Me.Label_42.Size = New System.Drawing.Size(66, 16)
        Me.Label_42.TabIndex = 91
        Me.Label_42.Text = "getrennt"
        '
        'Label_41
        '
        Me.Label_41.AutoSize = True
        Me.Label_41.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_41.Location = New System.Drawing.Point(367, 41)
        Me.Label_41.Name = "Label_41"
        Me.Label_41.Size = New System.Drawing.Size(151, 16)
        Me.Label_41.TabIndex = 90
        Me.Label_41.Text = "für jede Fahrtrichtung"
        '
        'Label_32
        '
        Me.Label_32.AutoSize = True
        Me.Label_32.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_32.Location = New System.Drawing.Point(221, 57)
        Me.Label_32.Name = "Label_32"
        Me.Label_32.Size = New System.Drawing.Size(112, 16)
        Me.Label_32.TabIndex = 89
        Me.Label_32.Text = "Fahrtrichtungen"
        '
        'Label_31
        '
        Me.Label_31.AutoSize = True
        Me.Label_31.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_31.Location = New System.Drawing.Point(245, 41)
        Me.Label_31.Name = "Label_31"
        Me.Label_31.Size = New System.Drawing.Size(66, 16)
        Me.Label_31.TabIndex = 88
        Me.Label_31.Text = "in beiden"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(310, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 87
        Me.Label7.Text = "1"
        '
        'Label_2
        '
        Me.Label_2.AutoSize = True
        Me.Label_2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_2.Location = New System.Drawing.Point(258, 9)
        Me.Label_2.Name = "Label_2"
        Me.Label_2.Size = New System.Drawing.Size(242, 16)
        Me.Label_2.TabIndex = 86
        Me.Label_2.Text = "Faktor f   bei Erfassung des DTV(SV)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(56, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 16)
        Me.Label4.TabIndex = 85
        Me.Label4.Text = "2"
        '
        'Label_13
        '
        Me.Label_13.AutoSize = True
        Me.Label_13.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_13.Location = New System.Drawing.Point(12, 41)
        Me.Label_13.Name = "Label_13"
        Me.Label_13.Size = New System.Drawing.Size(85, 16)
        Me.Label_13.TabIndex = 84
        Me.Label_13.Text = "erfasst sind"
        '
        'Label_12
        '
        Me.Label_12.AutoSize = True
        Me.Label_12.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_12.Location = New System.Drawing.Point(12, 25)
        Me.Label_12.Name = "Label_12"
        Me.Label_12.Size = New System.Drawing.Size(154, 16)
        Me.Label_12.TabIndex = 83
        Me.Label_12.Text = "die durch den DTV(SV)"
        '
        'Label_11
        '
        Me.Label_11.AutoSize = True
        Me.Label_11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_11.Location = New System.Drawing.Point(12, 9)
        Me.Label_11.Name = "Label_11"
        Me.Label_11.Size = New System.Drawing.Size(143, 16)
        Me.Label_11.TabIndex = 82
        Me.Label_11.Text = "Zahl der Fahrstreifen"
        '
        'F_RStO_f1_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(536, 340)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label_14)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox11)
        Me.Controls.Add(Me.RadioButton11)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.RadioButton6)
        Me.Controls.Add(Me.TextBox7)
        Me.Controls.Add(Me.RadioButton7)
        Me.Controls.Add(Me.TextBox8)
        Me.Controls.Add(Me.RadioButton8)
        Me.Controls.Add(Me.TextBox9)
        Me.Controls.Add(Me.RadioButton9)
        Me.Controls.Add(Me.TextBox10)
        Me.Controls.Add(Me.RadioButton10)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.RadioButton5)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label_42)
        Me.Controls.Add(Me.Label_41)
        Me.Controls.Add(Me.Label_32)
        Me.Controls.Add(Me.Label_31)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label_2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label_13)
        Me.Controls.Add(Me.Label_12)
        Me.Controls.Add(Me.Label_11)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RStO_f1_"
        Me.Text = "F_RStO_f1_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button1 As Button
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents Label_14 As Label
    Friend WithEvents Label15 As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents TextBox11 As TextBox
    Friend WithEvents RadioButton11 As RadioButton
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents RadioButton6 As RadioButton
    Friend WithEvents TextBox7 As TextBox
    Friend WithEvents RadioButton7 As RadioButton
    Friend WithEvents TextBox8 As TextBox
    Friend WithEvents RadioButton8 As RadioButton
    Friend WithEvents TextBox9 As TextBox
    Friend WithEvents RadioButton9 As RadioButton
    Friend WithEvents TextBox10 As TextBox
    Friend WithEvents RadioButton10 As RadioButton
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents RadioButton5 As RadioButton
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents RadioButton4 As RadioButton
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents Label_42 As Label
    Friend WithEvents Label_41 As Label
    Friend WithEvents Label_32 As Label
    Friend WithEvents Label_31 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label_2 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label_13 As Label
    Friend WithEvents Label_12 As Label
    Friend WithEvents Label_11 As Label
End Class
