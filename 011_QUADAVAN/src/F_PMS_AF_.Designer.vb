<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PMS_AF_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PMS_AF_))
        Me.TextBox_ADS_AF = New System.Windows.Forms.TextBox()
        Me.Label_F_ADS = New System.Windows.Forms.Label()
        Me.TextBox_ABS_AF = New System.Windows.Forms.TextBox()
        Me.Label_F_ABS = New System.Windows.Forms.Label()
        Me.Label_Nachweis = New System.Windows.Forms.Label()
        Me.Label_SB = New System.Windows.Forms.Label()
        Me.Label_AF = New System.Windows.Forms.Label()
        Me.TextBox_F_Boden = New System.Windows.Forms.TextBox()
        Me.Label_F_Boden1 = New System.Windows.Forms.Label()
        Me.TextBox_F_HGT = New System.Windows.Forms.TextBox()
        Me.Label_F_HGT1 = New System.Windows.Forms.Label()
        Me.TextBox_F_SoB = New System.Windows.Forms.TextBox()
        Me.Label_F_SoB1 = New System.Windows.Forms.Label()
        Me.TextBox_ASP_AF = New System.Windows.Forms.TextBox()
        Me.Label_F_ASP1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'TextBox_ADS_AF
        '
        Me.TextBox_ADS_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ADS_AF.Location = New System.Drawing.Point(185, 40)
        Me.TextBox_ADS_AF.Name = "TextBox_ADS_AF"
        Me.TextBox_ADS_AF.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_ADS_AF.TabIndex = 62
        Me.TextBox_ADS_AF.Text = "1100"
        '
        'Label_F_ADS
        '
        Me.Label_F_ADS.AutoSize = True
        Me.Label_F_ADS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ADS.Location = New System.Drawing.Point(12, 46)
        Me.Label_F_ADS.Name = "Label_F_ADS"
        Me.Label_F_ADS.Size = New System.Drawing.Size(120, 16)
        Me.Label_F_ADS.TabIndex = 61
        Me.Label_F_ADS.Text = "Asphaltdeckschicht:"
        '
        'TextBox_ABS_AF
        '
        Me.TextBox_ABS_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ABS_AF.Location = New System.Drawing.Point(185, 68)
        Me.TextBox_ABS_AF.Name = "TextBox_ABS_AF"
        Me.TextBox_ABS_AF.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_ABS_AF.TabIndex = 60
        Me.TextBox_ABS_AF.Text = "1100"
        '
        'Label_F_ABS
        '
        Me.Label_F_ABS.AutoSize = True
        Me.Label_F_ABS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ABS.Location = New System.Drawing.Point(12, 74)
        Me.Label_F_ABS.Name = "Label_F_ABS"
        Me.Label_F_ABS.Size = New System.Drawing.Size(130, 16)
        Me.Label_F_ABS.TabIndex = 59
        Me.Label_F_ABS.Text = "Asphaltbinderschicht:"
        '
        'Label_Nachweis
        '
        Me.Label_Nachweis.AutoSize = True
        Me.Label_Nachweis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Nachweis.Location = New System.Drawing.Point(12, 18)
        Me.Label_Nachweis.Name = "Label_Nachweis"
        Me.Label_Nachweis.Size = New System.Drawing.Size(98, 16)
        Me.Label_Nachweis.TabIndex = 58
        Me.Label_Nachweis.Text = "Nachweis für ..."
        '
        'Label_SB
        '
        Me.Label_SB.AutoSize = True
        Me.Label_SB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SB.Location = New System.Drawing.Point(183, 134)
        Me.Label_SB.Name = "Label_SB"
        Me.Label_SB.Size = New System.Drawing.Size(114, 16)
        Me.Label_SB.TabIndex = 57
        Me.Label_SB.Text = "Sicherheitsbeiwert"
        '
        'Label_AF
        '
        Me.Label_AF.AutoSize = True
        Me.Label_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_AF.Location = New System.Drawing.Point(183, 17)
        Me.Label_AF.Name = "Label_AF"
        Me.Label_AF.Size = New System.Drawing.Size(109, 16)
        Me.Label_AF.TabIndex = 56
        Me.Label_AF.Text = "Anpassungsfaktor"
        '
        'TextBox_F_Boden
        '
        Me.TextBox_F_Boden.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_Boden.Location = New System.Drawing.Point(185, 211)
        Me.TextBox_F_Boden.Name = "TextBox_F_Boden"
        Me.TextBox_F_Boden.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_Boden.TabIndex = 55
        '
        'Label_F_Boden1
        '
        Me.Label_F_Boden1.AutoSize = True
        Me.Label_F_Boden1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_Boden1.Location = New System.Drawing.Point(12, 214)
        Me.Label_F_Boden1.Name = "Label_F_Boden1"
        Me.Label_F_Boden1.Size = New System.Drawing.Size(103, 16)
        Me.Label_F_Boden1.TabIndex = 54
        Me.Label_F_Boden1.Text = "Boden / Planum:"
        '
        'TextBox_F_HGT
        '
        Me.TextBox_F_HGT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_HGT.Location = New System.Drawing.Point(185, 182)
        Me.TextBox_F_HGT.Name = "TextBox_F_HGT"
        Me.TextBox_F_HGT.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_HGT.TabIndex = 53
        '
        'Label_F_HGT1
        '
        Me.Label_F_HGT1.AutoSize = True
        Me.Label_F_HGT1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_HGT1.Location = New System.Drawing.Point(12, 185)
        Me.Label_F_HGT1.Name = "Label_F_HGT1"
        Me.Label_F_HGT1.Size = New System.Drawing.Size(122, 16)
        Me.Label_F_HGT1.TabIndex = 52
        Me.Label_F_HGT1.Text = "HGT / Verfestigung:"
        '
        'TextBox_F_SoB
        '
        Me.TextBox_F_SoB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_F_SoB.Location = New System.Drawing.Point(185, 153)
        Me.TextBox_F_SoB.Name = "TextBox_F_SoB"
        Me.TextBox_F_SoB.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_F_SoB.TabIndex = 51
        '
        'Label_F_SoB1
        '
        Me.Label_F_SoB1.AutoSize = True
        Me.Label_F_SoB1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_SoB1.Location = New System.Drawing.Point(12, 156)
        Me.Label_F_SoB1.Name = "Label_F_SoB1"
        Me.Label_F_SoB1.Size = New System.Drawing.Size(167, 16)
        Me.Label_F_SoB1.TabIndex = 50
        Me.Label_F_SoB1.Text = "Schichten ohne Bindemittel:"
        '
        'TextBox_ASP_AF
        '
        Me.TextBox_ASP_AF.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_ASP_AF.Location = New System.Drawing.Point(185, 97)
        Me.TextBox_ASP_AF.Name = "TextBox_ASP_AF"
        Me.TextBox_ASP_AF.Size = New System.Drawing.Size(124, 23)
        Me.TextBox_ASP_AF.TabIndex = 49
        Me.TextBox_ASP_AF.Text = "1100"
        '
        'Label_F_ASP1
        '
        Me.Label_F_ASP1.AutoSize = True
        Me.Label_F_ASP1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_F_ASP1.Location = New System.Drawing.Point(12, 103)
        Me.Label_F_ASP1.Name = "Label_F_ASP1"
        Me.Label_F_ASP1.Size = New System.Drawing.Size(117, 16)
        Me.Label_F_ASP1.TabIndex = 48
        Me.Label_F_ASP1.Text = "Asphalttragschicht:"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(121, 266)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 30)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'F_PMS_AF_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(332, 318)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox_ADS_AF)
        Me.Controls.Add(Me.Label_F_ADS)
        Me.Controls.Add(Me.TextBox_ABS_AF)
        Me.Controls.Add(Me.Label_F_ABS)
        Me.Controls.Add(Me.Label_Nachweis)
        Me.Controls.Add(Me.Label_SB)
        Me.Controls.Add(Me.Label_AF)
        Me.Controls.Add(Me.TextBox_F_Boden)
        Me.Controls.Add(Me.Label_F_Boden1)
        Me.Controls.Add(Me.TextBox_F_HGT)
        Me.Controls.Add(Me.Label_F_HGT1)
        Me.Controls.Add(Me.TextBox_F_SoB)
        Me.Controls.Add(Me.Label_F_SoB1)
        Me.Controls.Add(Me.TextBox_ASP_AF)
        Me.Controls.Add(Me.Label_F_ASP1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_PMS_AF_"
        Me.Text = "Anpassungsfaktoren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox_ADS_AF As TextBox
    Friend WithEvents Label_F_ADS As Label
    Friend WithEvents TextBox_ABS_AF As TextBox
    Friend WithEvents Label_F_ABS As Label
    Friend WithEvents Label_Nachweis As Label
    Friend WithEvents Label_SB As Label
    Friend WithEvents Label_AF As Label
    Friend WithEvents TextBox_F_Boden As TextBox
    Friend WithEvents Label_F_Boden1 As Label
    Friend WithEvents TextBox_F_HGT As TextBox
    Friend WithEvents Label_F_HGT1 As Label
    Friend WithEvents TextBox_F_SoB As TextBox
    Friend WithEvents Label_F_SoB1 As Label
    Friend WithEvents TextBox_ASP_AF As TextBox
    Friend WithEvents Label_F_ASP1 As Label
    Friend WithEvents Button1 As Button
End Class
