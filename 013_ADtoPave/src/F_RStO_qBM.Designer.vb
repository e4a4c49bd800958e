<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_qBM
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_qBM))
        Me.combo_H_ALK = New System.Windows.Forms.ComboBox()
        Me.Label_Auswahl = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.RadioButton4 = New System.Windows.Forms.RadioButton()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label123 = New System.Windows.Forms.Label()
        Me.Label_Faktor = New System.Windows.Forms.Label()
        Me.Label_SK = New System.Windows.Forms.Label()
        Me.Label_radio2 = New System.Windows.Forms.Label()
        Me.Label_radio2a = New System.Windows.Forms.Label()
        Me.Label_radio3 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'combo_H_ALK
        '
        Me.combo_H_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.combo_H_ALK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.combo_H_ALK.FormattingEnabled = True
        Me.combo_H_ALK.Items.AddRange(New Object() {"Bk100", "Bk32", "Bk10", "Bk3,2", "Bk1,8", "Bk1,0", "Bk0,3"})
        Me.combo_H_ALK.Location = New System.Drawing.Point(112, 239)
        Me.combo_H_ALK.Name = "combo_H_ALK"
        Me.combo_H_ALK.Size = New System.Drawing.Size(259, 24)
        Me.combo_H_ALK.TabIndex = 55
        '
        'Label_Auswahl
        '
        Me.Label_Auswahl.AutoSize = True
        Me.Label_Auswahl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Auswahl.Location = New System.Drawing.Point(41, 242)
        Me.Label_Auswahl.Name = "Label_Auswahl"
        Me.Label_Auswahl.Size = New System.Drawing.Size(65, 16)
        Me.Label_Auswahl.TabIndex = 54
        Me.Label_Auswahl.Text = "Auswahl :"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(320, 210)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(51, 23)
        Me.TextBox4.TabIndex = 53
        '
        'RadioButton4
        '
        Me.RadioButton4.AutoSize = True
        Me.RadioButton4.Location = New System.Drawing.Point(26, 211)
        Me.RadioButton4.Name = "RadioButton4"
        Me.RadioButton4.Size = New System.Drawing.Size(153, 20)
        Me.RadioButton4.TabIndex = 52
        Me.RadioButton4.TabStop = True
        Me.RadioButton4.Text = "aus Achslastverteilung"
        Me.RadioButton4.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(162, 288)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(80, 28)
        Me.Button_OK.TabIndex = 51
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(26, 136)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(171, 20)
        Me.RadioButton3.TabIndex = 50
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "Landes- und Kreisstraßen"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(26, 67)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(110, 20)
        Me.RadioButton2.TabIndex = 49
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "Bundesstraßen"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(26, 38)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(134, 20)
        Me.RadioButton1.TabIndex = 48
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Bundesautobahnen"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(320, 135)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(51, 23)
        Me.TextBox3.TabIndex = 47
        Me.TextBox3.Text = "0,23"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(320, 66)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(51, 23)
        Me.TextBox2.TabIndex = 46
        Me.TextBox2.Text = "0,25"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(320, 37)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(51, 23)
        Me.TextBox1.TabIndex = 45
        Me.TextBox1.Text = "0,33"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.Font = New System.Drawing.Font("Tahoma", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label123.Location = New System.Drawing.Point(373, 27)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(17, 10)
        Me.Label123.TabIndex = 44
        Me.Label123.Text = "Bm"
        '
        'Label_Faktor
        '
        Me.Label_Faktor.AutoSize = True
        Me.Label_Faktor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Faktor.Location = New System.Drawing.Point(317, 18)
        Me.Label_Faktor.Name = "Label_Faktor"
        Me.Label_Faktor.Size = New System.Drawing.Size(61, 16)
        Me.Label_Faktor.TabIndex = 43
        Me.Label_Faktor.Text = "Faktor q"
        '
        'Label_SK
        '
        Me.Label_SK.AutoSize = True
        Me.Label_SK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SK.Location = New System.Drawing.Point(23, 18)
        Me.Label_SK.Name = "Label_SK"
        Me.Label_SK.Size = New System.Drawing.Size(100, 16)
        Me.Label_SK.TabIndex = 42
        Me.Label_SK.Text = "Straßenklasse"
        '
        'Label_radio2
        '
        Me.Label_radio2.AutoSize = True
        Me.Label_radio2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_radio2.Location = New System.Drawing.Point(41, 90)
        Me.Label_radio2.Name = "Label_radio2"
        Me.Label_radio2.Size = New System.Drawing.Size(221, 16)
        Me.Label_radio2.TabIndex = 56
        Me.Label_radio2.Text = "bzw. Landes- und Kreisstraßen sowie"
        '
        'Label_radio2a
        '
        Me.Label_radio2a.AutoSize = True
        Me.Label_radio2a.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_radio2a.Location = New System.Drawing.Point(41, 111)
        Me.Label_radio2a.Name = "Label_radio2a"
        Me.Label_radio2a.Size = New System.Drawing.Size(234, 16)
        Me.Label_radio2a.TabIndex = 57
        Me.Label_radio2a.Text = "kommunale Straßen mit SV-Anteil >4%"
        '
        'Label_radio3
        '
        Me.Label_radio3.AutoSize = True
        Me.Label_radio3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_radio3.Location = New System.Drawing.Point(41, 159)
        Me.Label_radio3.Name = "Label_radio3"
        Me.Label_radio3.Size = New System.Drawing.Size(274, 16)
        Me.Label_radio3.TabIndex = 58
        Me.Label_radio3.Text = "bzw. kommunale Straßen mit SV-Anteil <=4%"
        '
        'F_RStO_qBM
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(427, 330)
        Me.Controls.Add(Me.Label_radio3)
        Me.Controls.Add(Me.Label_radio2a)
        Me.Controls.Add(Me.Label_radio2)
        Me.Controls.Add(Me.combo_H_ALK)
        Me.Controls.Add(Me.Label_Auswahl)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.RadioButton4)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label123)
        Me.Controls.Add(Me.Label_Faktor)
        Me.Controls.Add(Me.Label_SK)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RStO_qBM"
        Me.Text = "Lastkollektivquotient"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents combo_H_ALK As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Auswahl As System.Windows.Forms.Label
    Friend WithEvents TextBox4 As System.Windows.Forms.TextBox
    Friend WithEvents RadioButton4 As System.Windows.Forms.RadioButton
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents RadioButton3 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label123 As System.Windows.Forms.Label
    Friend WithEvents Label_Faktor As System.Windows.Forms.Label
    Friend WithEvents Label_SK As System.Windows.Forms.Label
    Friend WithEvents Label_radio2 As System.Windows.Forms.Label
    Friend WithEvents Label_radio2a As System.Windows.Forms.Label
    Friend WithEvents Label_radio3 As System.Windows.Forms.Label
End Class
