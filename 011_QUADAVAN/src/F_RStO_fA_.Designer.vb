<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_fA_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_fA_))
        Me.Label_radio2a = New System.Windows.Forms.Label()
        Me.Label_radio3 = New System.Windows.Forms.Label()
        Me.Label_radio2 = New System.Windows.Forms.Label()
        Me.Label_radio1 = New System.Windows.Forms.Label()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label_Faktor = New System.Windows.Forms.Label()
        Me.Label_StraKlasse = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_radio2a
        '
        Me.Label_radio2a.AutoSize = True
        Me.Label_radio2a.Location = New System.Drawing.Point(31, 118)
        Me.Label_radio2a.Name = "Label_radio2a"
        Me.Label_radio2a.Size = New System.Drawing.Size(234, 16)
        Me.Label_radio2a.TabIndex = 48
        Me.Label_radio2a.Text = "kommunale Straßen mit SV-Anteil >4%"
        '
        'Label_radio3
        '
        Me.Label_radio3.AutoSize = True
        Me.Label_radio3.Location = New System.Drawing.Point(31, 178)
        Me.Label_radio3.Name = "Label_radio3"
        Me.Label_radio3.Size = New System.Drawing.Size(274, 16)
        Me.Label_radio3.TabIndex = 47
        Me.Label_radio3.Text = "bzw. kommunale Straßen mit SV-Anteil <=4%"
        '
        'Label_radio2
        '
        Me.Label_radio2.AutoSize = True
        Me.Label_radio2.Location = New System.Drawing.Point(31, 98)
        Me.Label_radio2.Name = "Label_radio2"
        Me.Label_radio2.Size = New System.Drawing.Size(221, 16)
        Me.Label_radio2.TabIndex = 46
        Me.Label_radio2.Text = "bzw. Landes- und Kreisstraßen sowie"
        '
        'Label_radio1
        '
        Me.Label_radio1.AutoSize = True
        Me.Label_radio1.Location = New System.Drawing.Point(31, 49)
        Me.Label_radio1.Name = "Label_radio1"
        Me.Label_radio1.Size = New System.Drawing.Size(0, 16)
        Me.Label_radio1.TabIndex = 45
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(15, 157)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(171, 20)
        Me.RadioButton3.TabIndex = 44
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Landes- und Kreisstraßen"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(15, 78)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton2.TabIndex = 43
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Bundesstraßen"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(15, 29)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(134, 20)
        Me.RadioButton1.TabIndex = 42
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Bundesautobahnen"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(360, 223)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(80, 28)
        Me.Button1.TabIndex = 41
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(389, 156)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(51, 23)
        Me.TextBox3.TabIndex = 40
        Me.TextBox3.Text = "3,3"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(389, 77)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(51, 23)
        Me.TextBox2.TabIndex = 39
        Me.TextBox2.Text = "4,0"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(389, 28)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(51, 23)
        Me.TextBox1.TabIndex = 38
        Me.TextBox1.Text = "4,5"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(439, 18)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(10, 10)
        Me.Label123.TabIndex = 37
        Me.Label123.Text = "A"
        '
        'Label_Faktor
        '
        Me.Label_Faktor.AutoSize = True
        Me.Label_Faktor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Faktor.Location = New System.Drawing.Point(386, 9)
        Me.Label_Faktor.Name = "Label_Faktor"
        Me.Label_Faktor.Size = New System.Drawing.Size(58, 16)
        Me.Label_Faktor.TabIndex = 36
        Me.Label_Faktor.Text = "Faktor f"
        '
        'Label_StraKlasse
        '
        Me.Label_StraKlasse.AutoSize = True
        Me.Label_StraKlasse.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_StraKlasse.Location = New System.Drawing.Point(12, 9)
        Me.Label_StraKlasse.Name = "Label_StraKlasse"
        Me.Label_StraKlasse.Size = New System.Drawing.Size(100, 16)
        Me.Label_StraKlasse.TabIndex = 35
        Me.Label_StraKlasse.Text = "Straßenklasse"
        '
        'F_RStO_fA_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(472, 269)
        Me.Controls.Add(Me.Label_radio2a)
        Me.Controls.Add(Me.Label_radio3)
        Me.Controls.Add(Me.Label_radio2)
        Me.Controls.Add(Me.Label_radio1)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label123)
        Me.Controls.Add(Me.Label_Faktor)
        Me.Controls.Add(Me.Label_StraKlasse)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RStO_fA_"
        Me.Text = "F_RStO_fA_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_radio2a As Windows.Forms.Label
    Friend WithEvents Label_radio3 As Windows.Forms.Label
    Friend WithEvents Label_radio2 As Windows.Forms.Label
    Friend WithEvents Label_radio1 As Windows.Forms.Label
    Friend WithEvents RadioButton3 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As Windows.Forms.RadioButton
    Friend WithEvents Button1 As Windows.Forms.Button
    Friend WithEvents TextBox3 As Windows.Forms.TextBox
    Friend WithEvents TextBox2 As Windows.Forms.TextBox
    Friend WithEvents TextBox1 As Windows.Forms.TextBox
    Friend WithEvents Label123 As Windows.Forms.Label
    Friend WithEvents Label_Faktor As Windows.Forms.Label
    Friend WithEvents Label_StraKlasse As Windows.Forms.Label
End Class
