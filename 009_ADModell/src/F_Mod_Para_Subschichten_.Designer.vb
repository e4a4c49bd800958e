<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Mod_Para_Subschichten_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Mod_Para_Subschichten_))
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TextBox6 = New System.Windows.Forms.TextBox()
        Me.Label_HGT = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TextBox5 = New System.Windows.Forms.TextBox()
        Me.Label_ToB = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TextBox4 = New System.Windows.Forms.TextBox()
        Me.Label_FSS = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label_ATS = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label_ABS = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_max_Dicke = New System.Windows.Forms.Label()
        Me.Label_ADS = New System.Windows.Forms.Label()
        Me.Label_SchichtKennung = New System.Windows.Forms.Label()
        Me.SuspendLayout
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(145, 260)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(96, 32)
        Me.Button_OK.TabIndex = 62
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = true
        '
        'Label13
        '
        Me.Label13.AutoSize = true
        Me.Label13.Location = New System.Drawing.Point(304, 200)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(30, 16)
        Me.Label13.TabIndex = 61
        Me.Label13.Text = "mm"
        '
        'TextBox6
        '
        Me.TextBox6.Location = New System.Drawing.Point(219, 197)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.ReadOnly = true
        Me.TextBox6.Size = New System.Drawing.Size(79, 23)
        Me.TextBox6.TabIndex = 60
        Me.TextBox6.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_HGT
        '
        Me.Label_HGT.AutoSize = true
        Me.Label_HGT.Location = New System.Drawing.Point(55, 200)
        Me.Label_HGT.Name = "Label_HGT"
        Me.Label_HGT.Size = New System.Drawing.Size(32, 16)
        Me.Label_HGT.TabIndex = 59
        Me.Label_HGT.Text = "HGT"
        '
        'Label11
        '
        Me.Label11.AutoSize = true
        Me.Label11.Location = New System.Drawing.Point(304, 171)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 16)
        Me.Label11.TabIndex = 58
        Me.Label11.Text = "mm"
        '
        'TextBox5
        '
        Me.TextBox5.Location = New System.Drawing.Point(219, 168)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.ReadOnly = true
        Me.TextBox5.Size = New System.Drawing.Size(79, 23)
        Me.TextBox5.TabIndex = 57
        Me.TextBox5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_ToB
        '
        Me.Label_ToB.AutoSize = true
        Me.Label_ToB.Location = New System.Drawing.Point(55, 171)
        Me.Label_ToB.Name = "Label_ToB"
        Me.Label_ToB.Size = New System.Drawing.Size(30, 16)
        Me.Label_ToB.TabIndex = 56
        Me.Label_ToB.Text = "ToB"
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(304, 142)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(30, 16)
        Me.Label9.TabIndex = 55
        Me.Label9.Text = "mm"
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(219, 139)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = true
        Me.TextBox4.Size = New System.Drawing.Size(79, 23)
        Me.TextBox4.TabIndex = 54
        Me.TextBox4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_FSS
        '
        Me.Label_FSS.AutoSize = true
        Me.Label_FSS.Location = New System.Drawing.Point(55, 142)
        Me.Label_FSS.Name = "Label_FSS"
        Me.Label_FSS.Size = New System.Drawing.Size(31, 16)
        Me.Label_FSS.TabIndex = 53
        Me.Label_FSS.Text = "FSS"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(304, 113)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(30, 16)
        Me.Label7.TabIndex = 52
        Me.Label7.Text = "mm"
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(219, 110)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(79, 23)
        Me.TextBox3.TabIndex = 51
        Me.TextBox3.Text = "20"
        Me.TextBox3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_ATS
        '
        Me.Label_ATS.AutoSize = true
        Me.Label_ATS.Location = New System.Drawing.Point(55, 113)
        Me.Label_ATS.Name = "Label_ATS"
        Me.Label_ATS.Size = New System.Drawing.Size(32, 16)
        Me.Label_ATS.TabIndex = 50
        Me.Label_ATS.Text = "ATS"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(304, 84)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 16)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "mm"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(219, 81)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(79, 23)
        Me.TextBox2.TabIndex = 48
        Me.TextBox2.Text = "10"
        Me.TextBox2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_ABS
        '
        Me.Label_ABS.AutoSize = true
        Me.Label_ABS.Location = New System.Drawing.Point(55, 84)
        Me.Label_ABS.Name = "Label_ABS"
        Me.Label_ABS.Size = New System.Drawing.Size(31, 16)
        Me.Label_ABS.TabIndex = 47
        Me.Label_ABS.Text = "ABS"
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(304, 55)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 16)
        Me.Label4.TabIndex = 46
        Me.Label4.Text = "mm"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(219, 52)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(79, 23)
        Me.TextBox1.TabIndex = 45
        Me.TextBox1.Text = "10"
        Me.TextBox1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label_max_Dicke
        '
        Me.Label_max_Dicke.AutoSize = true
        Me.Label_max_Dicke.Location = New System.Drawing.Point(186, 11)
        Me.Label_max_Dicke.Name = "Label_max_Dicke"
        Me.Label_max_Dicke.Size = New System.Drawing.Size(155, 16)
        Me.Label_max_Dicke.TabIndex = 44
        Me.Label_max_Dicke.Text = "max. Dicke für Subschicht"
        '
        'Label_ADS
        '
        Me.Label_ADS.AutoSize = true
        Me.Label_ADS.Location = New System.Drawing.Point(55, 55)
        Me.Label_ADS.Name = "Label_ADS"
        Me.Label_ADS.Size = New System.Drawing.Size(32, 16)
        Me.Label_ADS.TabIndex = 43
        Me.Label_ADS.Text = "ADS"
        '
        'Label_SchichtKennung
        '
        Me.Label_SchichtKennung.AutoSize = true
        Me.Label_SchichtKennung.Location = New System.Drawing.Point(24, 11)
        Me.Label_SchichtKennung.Name = "Label_SchichtKennung"
        Me.Label_SchichtKennung.Size = New System.Drawing.Size(103, 16)
        Me.Label_SchichtKennung.TabIndex = 42
        Me.Label_SchichtKennung.Text = "Schicht-Kennung"
        '
        'F_Mod_Para_Subschichten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225,Byte),Integer), CType(CType(237,Byte),Integer), CType(CType(255,Byte),Integer))
        Me.ClientSize = New System.Drawing.Size(364, 302)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.TextBox6)
        Me.Controls.Add(Me.Label_HGT)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TextBox5)
        Me.Controls.Add(Me.Label_ToB)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TextBox4)
        Me.Controls.Add(Me.Label_FSS)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label_ATS)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TextBox2)
        Me.Controls.Add(Me.Label_ABS)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_max_Dicke)
        Me.Controls.Add(Me.Label_ADS)
        Me.Controls.Add(Me.Label_SchichtKennung)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_Mod_Para_Subschichten"
        Me.Text = "F_Mod_Para_Subschichten"
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub

    Friend WithEvents Button_OK As Button
    Friend WithEvents Label13 As Label
    Friend WithEvents TextBox6 As TextBox
    Friend WithEvents Label_HGT As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox5 As TextBox
    Friend WithEvents Label_ToB As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents TextBox4 As TextBox
    Friend WithEvents Label_FSS As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents Label_ATS As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents Label_ABS As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents Label_max_Dicke As Label
    Friend WithEvents Label_ADS As Label
    Friend WithEvents Label_SchichtKennung As Label
End Class
