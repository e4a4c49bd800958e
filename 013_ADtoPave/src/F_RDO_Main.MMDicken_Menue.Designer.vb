Partial Class F_RDO_Main
    Inherits System.Windows.Forms.Form

    'This call is required by the designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_Main))
        Me.RStO_GroupBox_MMDicken.Controls.Add(Me.RStO_Label_FZone)
        Me.RStO_GroupBox_MMDicken.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_GroupBox_MMDicken.Location = New System.Drawing.Point(15, 188)
        Me.RStO_GroupBox_MMDicken.Name = "RStO_GroupBox_MMDicken"
        Me.RStO_GroupBox_MMDicken.Size = New System.Drawing.Size(709, 221)
        Me.RStO_GroupBox_MMDicken.TabIndex = 74
        Me.RStO_GroupBox_MMDicken.TabStop = False
        Me.RStO_GroupBox_MMDicken.Text = "Mehr- oder Minderdicken infolge örtlicher Verhältnisse"
        '
        'RStO_Label_Zeile
        '
        Me.RStO_Label_Zeile.AutoSize = True
        Me.RStO_Label_Zeile.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Zeile.Location = New System.Drawing.Point(206, 25)
        Me.RStO_Label_Zeile.Name = "RStO_Label_Zeile"
        Me.RStO_Label_Zeile.Size = New System.Drawing.Size(35, 16)
        Me.RStO_Label_Zeile.TabIndex = 67
        Me.RStO_Label_Zeile.Text = "Zeile"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(493, 87)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(25, 16)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "cm"
        '
        'RStO_txt_KlimaU_Wert
        '
        Me.RStO_txt_KlimaU_Wert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_KlimaU_Wert.Location = New System.Drawing.Point(397, 84)
        Me.RStO_txt_KlimaU_Wert.Name = "RStO_txt_KlimaU_Wert"
        Me.RStO_txt_KlimaU_Wert.ReadOnly = True
        Me.RStO_txt_KlimaU_Wert.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_KlimaU_Wert.TabIndex = 65
        '
        'Label293
        '
        Me.Label293.AutoSize = True
        Me.Label293.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label293.Location = New System.Drawing.Point(492, 174)
        Me.Label293.Name = "Label293"
        Me.Label293.Size = New System.Drawing.Size(25, 16)
        Me.Label293.TabIndex = 64
        Me.Label293.Text = "cm"
        '
        'RStO_txt_Rand_Wert
        '
        Me.RStO_txt_Rand_Wert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_Rand_Wert.Location = New System.Drawing.Point(396, 171)
        Me.RStO_txt_Rand_Wert.Name = "RStO_txt_Rand_Wert"
        Me.RStO_txt_Rand_Wert.ReadOnly = True
        Me.RStO_txt_Rand_Wert.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_Rand_Wert.TabIndex = 63
        '
        'Label292
        '
        Me.Label292.AutoSize = True
        Me.Label292.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label292.Location = New System.Drawing.Point(493, 116)
        Me.Label292.Name = "Label292"
        Me.Label292.Size = New System.Drawing.Size(25, 16)
        Me.Label292.TabIndex = 62
        Me.Label292.Text = "cm"
        '
        'RStO_txt_Wasser_Wert
        '
        Me.RStO_txt_Wasser_Wert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_Wasser_Wert.Location = New System.Drawing.Point(397, 113)
        Me.RStO_txt_Wasser_Wert.Name = "RStO_txt_Wasser_Wert"
        Me.RStO_txt_Wasser_Wert.ReadOnly = True
        Me.RStO_txt_Wasser_Wert.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_Wasser_Wert.TabIndex = 61
        '
        'Label291
        '
        Me.Label291.AutoSize = True
        Me.Label291.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label291.Location = New System.Drawing.Point(493, 145)
        Me.Label291.Name = "Label291"
        Me.Label291.Size = New System.Drawing.Size(25, 16)
        Me.Label291.TabIndex = 60
        Me.Label291.Text = "cm"
        '
        'RStO_txt_Grad_Wert
        '
        Me.RStO_txt_Grad_Wert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_Grad_Wert.Location = New System.Drawing.Point(397, 142)
        Me.RStO_txt_Grad_Wert.Name = "RStO_txt_Grad_Wert"
        Me.RStO_txt_Grad_Wert.ReadOnly = True
        Me.RStO_txt_Grad_Wert.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_Grad_Wert.TabIndex = 59
        '
        'Label290
        '
        Me.Label290.AutoSize = True
        Me.Label290.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label290.Location = New System.Drawing.Point(493, 58)
        Me.Label290.Name = "Label290"
        Me.Label290.Size = New System.Drawing.Size(25, 16)
        Me.Label290.TabIndex = 58
        Me.Label290.Text = "cm"
        '
        'RStO_txt_FZone_Wert
        '
        Me.RStO_txt_FZone_Wert.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_FZone_Wert.Location = New System.Drawing.Point(397, 55)
        Me.RStO_txt_FZone_Wert.Name = "RStO_txt_FZone_Wert"
        Me.RStO_txt_FZone_Wert.ReadOnly = True
        Me.RStO_txt_FZone_Wert.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_FZone_Wert.TabIndex = 57
        '
        'RStO_Label_MMDicke
        '
        Me.RStO_Label_MMDicke.AutoSize = True
        Me.RStO_Label_MMDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_MMDicke.Location = New System.Drawing.Point(393, 25)
        Me.RStO_Label_MMDicke.Name = "RStO_Label_MMDicke"
        Me.RStO_Label_MMDicke.Size = New System.Drawing.Size(151, 16)
        Me.RStO_Label_MMDicke.TabIndex = 56
        Me.RStO_Label_MMDicke.Text = "Mehr- oder Minderdicken"
        '
        'RStO_Label_KlimaU
        '
        Me.RStO_Label_KlimaU.AutoSize = True
        Me.RStO_Label_KlimaU.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_KlimaU.Location = New System.Drawing.Point(6, 87)
        Me.RStO_Label_KlimaU.Name = "RStO_Label_KlimaU"
        Me.RStO_Label_KlimaU.Size = New System.Drawing.Size(117, 16)
        Me.RStO_Label_KlimaU.TabIndex = 55
        Me.RStO_Label_KlimaU.Text = "Klimaunterschiede:"
        '
        'RStO_Button_KlimaU
        '
        Me.RStO_Button_KlimaU.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_KlimaU.Location = New System.Drawing.Point(305, 84)
        Me.RStO_Button_KlimaU.Name = "RStO_Button_KlimaU"
        Me.RStO_Button_KlimaU.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_KlimaU.TabIndex = 54
        Me.RStO_Button_KlimaU.Text = "..."
        Me.RStO_Button_KlimaU.UseVisualStyleBackColor = True
        '
        'RStO_txt_KlimaU
        '
        Me.RStO_txt_KlimaU.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_KlimaU.Location = New System.Drawing.Point(209, 84)
        Me.RStO_txt_KlimaU.Name = "RStO_txt_KlimaU"
        Me.RStO_txt_KlimaU.ReadOnly = True
        Me.RStO_txt_KlimaU.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_KlimaU.TabIndex = 53
        '
        'RStO_Button_Rand
        '
        Me.RStO_Button_Rand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_Rand.Location = New System.Drawing.Point(305, 171)
        Me.RStO_Button_Rand.Name = "RStO_Button_Rand"
        Me.RStO_Button_Rand.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_Rand.TabIndex = 52
        Me.RStO_Button_Rand.Text = "..."
        Me.RStO_Button_Rand.UseVisualStyleBackColor = True
        '
        'RStO_txt_Rand
        '
        Me.RStO_txt_Rand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_Rand.Location = New System.Drawing.Point(209, 171)
        Me.RStO_txt_Rand.Name = "RStO_txt_Rand"
        Me.RStO_txt_Rand.ReadOnly = True
        Me.RStO_txt_Rand.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_Rand.TabIndex = 51
        '
        'RStO_Label_Rand
        '
        Me.RStO_Label_Rand.AutoSize = True
        Me.RStO_Label_Rand.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Rand.Location = New System.Drawing.Point(6, 174)
        Me.RStO_Label_Rand.Name = "RStO_Label_Rand"
        Me.RStO_Label_Rand.Size = New System.Drawing.Size(183, 16)
        Me.RStO_Label_Rand.TabIndex = 50
        Me.RStO_Label_Rand.Text = "Ausführung der Randbereiche:"
        '
        'RStO_Button_Wasser
        '
        Me.RStO_Button_Wasser.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_Wasser.Location = New System.Drawing.Point(305, 113)
        Me.RStO_Button_Wasser.Name = "RStO_Button_Wasser"
        Me.RStO_Button_Wasser.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_Wasser.TabIndex = 49
        Me.RStO_Button_Wasser.Text = "..."
        Me.RStO_Button_Wasser.UseVisualStyleBackColor = True
        '
        'RStO_txt_Wasser
        '
        Me.RStO_txt_Wasser.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_Wasser.Location = New System.Drawing.Point(209, 113)
        Me.RStO_txt_Wasser.Name = "RStO_txt_Wasser"
        Me.RStO_txt_Wasser.ReadOnly = True
        Me.RStO_txt_Wasser.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_Wasser.TabIndex = 48
        '
        'RStO_Label_Wasser
        '
        Me.RStO_Label_Wasser.AutoSize = True
        Me.RStO_Label_Wasser.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Wasser.Location = New System.Drawing.Point(6, 116)
        Me.RStO_Label_Wasser.Name = "RStO_Label_Wasser"
        Me.RStO_Label_Wasser.Size = New System.Drawing.Size(124, 16)
        Me.RStO_Label_Wasser.TabIndex = 47
        Me.RStO_Label_Wasser.Text = "Wasserverhältnisse:"
        '
        'RStO_Button_Grad
        '
        Me.RStO_Button_Grad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_Grad.Location = New System.Drawing.Point(305, 142)
        Me.RStO_Button_Grad.Name = "RStO_Button_Grad"
        Me.RStO_Button_Grad.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_Grad.TabIndex = 46
        Me.RStO_Button_Grad.Text = "..."
        Me.RStO_Button_Grad.UseVisualStyleBackColor = True
        '
        'RStO_txt_Grad
        '
        Me.RStO_txt_Grad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_Grad.Location = New System.Drawing.Point(209, 142)
        Me.RStO_txt_Grad.Name = "RStO_txt_Grad"
        Me.RStO_txt_Grad.ReadOnly = True
        Me.RStO_txt_Grad.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_Grad.TabIndex = 45
        '
        'RStO_Label_Grad
        '
        Me.RStO_Label_Grad.AutoSize = True
        Me.RStO_Label_Grad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Grad.Location = New System.Drawing.Point(6, 145)
        Me.RStO_Label_Grad.Name = "RStO_Label_Grad"
        Me.RStO_Label_Grad.Size = New System.Drawing.Size(122, 16)
        Me.RStO_Label_Grad.TabIndex = 44
        Me.RStO_Label_Grad.Text = "Lage der Gradiente:"
        '
        'RStO_Button_FZone
        '
        Me.RStO_Button_FZone.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Button_FZone.Location = New System.Drawing.Point(305, 55)
        Me.RStO_Button_FZone.Name = "RStO_Button_FZone"
        Me.RStO_Button_FZone.Size = New System.Drawing.Size(34, 23)
        Me.RStO_Button_FZone.TabIndex = 43
        Me.RStO_Button_FZone.Text = "..."
        Me.RStO_Button_FZone.UseVisualStyleBackColor = True
        '
        'RStO_txt_FZone
        '
        Me.RStO_txt_FZone.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_FZone.Location = New System.Drawing.Point(209, 55)
        Me.RStO_txt_FZone.Name = "RStO_txt_FZone"
        Me.RStO_txt_FZone.ReadOnly = True
        Me.RStO_txt_FZone.Size = New System.Drawing.Size(90, 23)
        Me.RStO_txt_FZone.TabIndex = 42
        '
        'RStO_Label_FZone
        '
        Me.RStO_Label_FZone.AutoSize = True
        Me.RStO_Label_FZone.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_FZone.Location = New System.Drawing.Point(6, 58)
        Me.RStO_Label_FZone.Name = "RStO_Label_FZone"
        Me.RStO_Label_FZone.Size = New System.Drawing.Size(104, 16)
        Me.RStO_Label_FZone.TabIndex = 41
        Me.RStO_Label_FZone.Text = "Frosteinwirkung:"
        '
        'RStO_GroupBox_ADicke
        '
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.Label7)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Combo_FEK)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Label_ADicke)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_txt_ADicke)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Label_FEK)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Combo_BKL)
        Me.RStO_GroupBox_ADicke.Controls.Add(Me.RStO_Label_BKL)
        Me.RStO_GroupBox_ADicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_GroupBox_ADicke.Location = New System.Drawing.Point(15, 52)
        Me.RStO_GroupBox_ADicke.Name = "RStO_GroupBox_ADicke"
        Me.RStO_GroupBox_ADicke.Size = New System.Drawing.Size(709, 130)
        Me.RStO_GroupBox_ADicke.TabIndex = 73
        Me.RStO_GroupBox_ADicke.TabStop = False
        Me.RStO_GroupBox_ADicke.Text = "Ausgangswerte für die Bestimmung der Mindestdicke"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(492, 94)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(25, 16)
        Me.Label7.TabIndex = 59
        Me.Label7.Text = "cm"
        '
        'RStO_Combo_FEK
        '
        Me.RStO_Combo_FEK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RStO_Combo_FEK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Combo_FEK.FormattingEnabled = True
        Me.RStO_Combo_FEK.Items.AddRange(New Object() {"F2", "F3"})
        Me.RStO_Combo_FEK.Location = New System.Drawing.Point(249, 61)
        Me.RStO_Combo_FEK.Name = "RStO_Combo_FEK"
        Me.RStO_Combo_FEK.Size = New System.Drawing.Size(90, 24)
        Me.RStO_Combo_FEK.TabIndex = 32
        '
        'RStO_Label_ADicke
        '
        Me.RStO_Label_ADicke.AutoSize = True
        Me.RStO_Label_ADicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_ADicke.Location = New System.Drawing.Point(6, 94)
        Me.RStO_Label_ADicke.Name = "RStO_Label_ADicke"
        Me.RStO_Label_ADicke.Size = New System.Drawing.Size(282, 16)
        Me.RStO_Label_ADicke.TabIndex = 31
        Me.RStO_Label_ADicke.Text = "Ausgangsdicke entsprechend Belastungsklasse :"
        '
        'RStO_txt_ADicke
        '
        Me.RStO_txt_ADicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_txt_ADicke.Location = New System.Drawing.Point(397, 91)
        Me.RStO_txt_ADicke.Name = "RStO_txt_ADicke"
        Me.RStO_txt_ADicke.ReadOnly = True
        Me.RStO_txt_ADicke.Size = New System.Drawing.Size(89, 23)
        Me.RStO_txt_ADicke.TabIndex = 29
        '
        'RStO_Label_FEK
        '
        Me.RStO_Label_FEK.AutoSize = True
        Me.RStO_Label_FEK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_FEK.Location = New System.Drawing.Point(6, 65)
        Me.RStO_Label_FEK.Name = "RStO_Label_FEK"
        Me.RStO_Label_FEK.Size = New System.Drawing.Size(172, 16)
        Me.RStO_Label_FEK.TabIndex = 27
        Me.RStO_Label_FEK.Text = "Frostempfindlichkeitsklasse :"
        '
        'RStO_Combo_BKL
        '
        Me.RStO_Combo_BKL.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.RStO_Combo_BKL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Combo_BKL.FormattingEnabled = True
        Me.RStO_Combo_BKL.Items.AddRange(New Object() {"BK100", "BK32", "BK10", "BK3,2", "BK1,8", "BK1,0", "BK0,3"})
        Me.RStO_Combo_BKL.Location = New System.Drawing.Point(249, 31)
        Me.RStO_Combo_BKL.Name = "RStO_Combo_BKL"
        Me.RStO_Combo_BKL.Size = New System.Drawing.Size(90, 24)
        Me.RStO_Combo_BKL.TabIndex = 26
        '
        'RStO_Label_BKL
        '
        Me.RStO_Label_BKL.AutoSize = True
        Me.RStO_Label_BKL.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_BKL.Location = New System.Drawing.Point(6, 37)
        Me.RStO_Label_BKL.Name = "RStO_Label_BKL"
        Me.RStO_Label_BKL.Size = New System.Drawing.Size(113, 16)
        Me.RStO_Label_BKL.TabIndex = 25
        Me.RStO_Label_BKL.Text = "Belastungsklasse :"
        '
        'RStO_Label_Mindestdicke
        '
        Me.RStO_Label_Mindestdicke.AutoSize = True
        Me.RStO_Label_Mindestdicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RStO_Label_Mindestdicke.Location = New System.Drawing.Point(21, 21)
        Me.RStO_Label_Mindestdicke.Name = "RStO_Label_Mindestdicke"
        Me.RStO_Label_Mindestdicke.Size = New System.Drawing.Size(384, 16)
        Me.RStO_Label_Mindestdicke.TabIndex = 72
        Me.RStO_Label_Mindestdicke.Text = "Bestimmung der Mindestdicke des frostsicheren Oberbaus"
        '
        'Panel_Menue
        '
        Me.Panel_Menue.Controls.Add(Me.PicBox_Help)
        Me.Panel_Menue.Controls.Add(Me.PicBox_open)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Print)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Calc)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Save)
        Me.Panel_Menue.Controls.Add(Me.PicBox_New)
        Me.Panel_Menue.Controls.Add(Me.PicBox_Back)
        Me.Panel_Menue.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Menue.Location = New System.Drawing.Point(3, 28)
        Me.Panel_Menue.Name = "Panel_Menue"
        Me.Panel_Menue.Size = New System.Drawing.Size(1028, 34)
        Me.Panel_Menue.TabIndex = 2
        '
        'PicBox_Help
        '
        Me.PicBox_Help.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Help.Image = CType(resources.GetObject("PicBox_Help.Image"), System.Drawing.Image)
        Me.PicBox_Help.Location = New System.Drawing.Point(415, 6)
        Me.PicBox_Help.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Help.Name = "PicBox_Help"
        Me.PicBox_Help.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Help.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Help.TabIndex = 6
        Me.PicBox_Help.TabStop = False
        '
        'PicBox_open
        '
        Me.PicBox_open.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_open.Image = CType(resources.GetObject("PicBox_open.Image"), System.Drawing.Image)
        Me.PicBox_open.Location = New System.Drawing.Point(243, 6)
        Me.PicBox_open.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_open.Name = "PicBox_open"
        Me.PicBox_open.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_open.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_open.TabIndex = 5
        Me.PicBox_open.TabStop = False
        '
        'PicBox_Print
        '
        Me.PicBox_Print.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Print.Image = CType(resources.GetObject("PicBox_Print.Image"), System.Drawing.Image)
        Me.PicBox_Print.Location = New System.Drawing.Point(372, 6)
        Me.PicBox_Print.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Print.Name = "PicBox_Print"
        Me.PicBox_Print.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Print.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Print.TabIndex = 4
        Me.PicBox_Print.TabStop = False
        '
        'PicBox_Calc
        '
        Me.PicBox_Calc.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Calc.Image = CType(resources.GetObject("PicBox_Calc.Image"), System.Drawing.Image)
        Me.PicBox_Calc.Location = New System.Drawing.Point(329, 6)
        Me.PicBox_Calc.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Calc.Name = "PicBox_Calc"
        Me.PicBox_Calc.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Calc.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Calc.TabIndex = 3
        Me.PicBox_Calc.TabStop = False
        '
        'PicBox_Save
        '
        Me.PicBox_Save.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Save.Image = CType(resources.GetObject("PicBox_Save.Image"), System.Drawing.Image)
        Me.PicBox_Save.Location = New System.Drawing.Point(286, 6)
        Me.PicBox_Save.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Save.Name = "PicBox_Save"
        Me.PicBox_Save.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Save.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Save.TabIndex = 2
        Me.PicBox_Save.TabStop = False
        '
        'PicBox_New
        '
        Me.PicBox_New.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_New.Image = CType(resources.GetObject("PicBox_New.Image"), System.Drawing.Image)
        Me.PicBox_New.Location = New System.Drawing.Point(200, 6)
        Me.PicBox_New.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_New.Name = "PicBox_New"
        Me.PicBox_New.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_New.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_New.TabIndex = 1
        Me.PicBox_New.TabStop = False
        '
        'PicBox_Back
        '
        Me.PicBox_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), System.Drawing.Image)
        Me.PicBox_Back.Location = New System.Drawing.Point(9, 6)
        Me.PicBox_Back.Name = "PicBox_Back"
        Me.PicBox_Back.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Back.TabIndex = 0
        Me.PicBox_Back.TabStop = False
        '
        'F_RDO_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1264, 682)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RDO_Main"
        Me.Text = "ADtoPave - RDO Asphalt"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel_Status.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicBox_Modul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel_Statusbox.ResumeLayout(False)
        Me.Panel_Statusbox.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.Panel_Status.ResumeLayout(False)
        Me.Panel_Status.PerformLayout()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel_RDO_Main.ResumeLayout(False)
        Me.Panel_4_DimPara.ResumeLayout(False)
        Me.Prob_GroupBox_maxAusW.ResumeLayout(False)
        Me.Prob_GroupBox_maxAusW.PerformLayout()
        Me.GroupBox_ND.ResumeLayout(False)
        Me.GroupBox_ND.PerformLayout()
        Me.GroupBox_ParaRDO_A.ResumeLayout(False)
        Me.GroupBox_ParaRDO_A.PerformLayout()
        Me.GroupBox_VBel.ResumeLayout(False)
        Me.GroupBox_VBel.PerformLayout()
        Me.GroupBox_TOF.ResumeLayout(False)
        Me.GroupBox_TOF.PerformLayout()
        Me.GroupBox_ALK.ResumeLayout(False)
        Me.GroupBox_ALK.PerformLayout()
        Me.Panel_6_RDO_Q_Diagramm.ResumeLayout(False)
        Me.Panel_6_RDO_Q_Diagramm.PerformLayout()
        CType(Me.RDO_A_Q_Chart_ErmStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_5_RDO_Q_Erg.ResumeLayout(False)
        CType(Me.PicBox_RDO_Q_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_3_RDO_Q_NP.ResumeLayout(False)
        Me.GroupBox_RDO_Q_QV.ResumeLayout(False)
        Me.GroupBox_RDO_Q_QV.PerformLayout()
        Me.GroupBox_RDO_Q_Beanspr.ResumeLayout(False)
        Me.GroupBox_RDO_Q_Beanspr.PerformLayout()
        Me.GroupBox_RDO_Q_AF.ResumeLayout(False)
        Me.GroupBox_RDO_Q_AF.PerformLayout()
        Me.Panel_ProbErgEinzel.ResumeLayout(False)
        Me.Panel_ProbErgEinzel.PerformLayout()
        CType(Me.Prob_Chart_Erg_einzel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prob_GroupBox_AusDErm.ResumeLayout(False)
        CType(Me.Prob_Erg_DataGrid_Erm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prob_GroupBoxAusDSDicke.ResumeLayout(False)
        CType(Me.Prob_Erg_DataGrid_SDicke, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prob_GroupBox_AusDSteif.ResumeLayout(False)
        CType(Me.Prob_Erg_DataGrid_MasterE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ProbPara.ResumeLayout(False)
        Me.Prob_GroupBox_DiskrSDicke.ResumeLayout(False)
        CType(Me.Prob_DataGrid_SDicke_Diskr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Prob_GroupBox_DiskrMat.ResumeLayout(False)
        CType(Me.Prob_DataGrid_Material_Diskr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_1_KAufbau.ResumeLayout(False)
        Me.GroupBox_Vorschau.ResumeLayout(False)
        CType(Me.Picbox_Vorschau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_KAufbau.ResumeLayout(False)
        Me.GroupBox_KAufbau.PerformLayout()
        CType(Me.DataGrid_Schichtenverbund, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_KAufbau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_ProbErg.ResumeLayout(False)
        Me.Prob_GroupBox_ErgProb.ResumeLayout(False)
        Me.Prob_GroupBox_ErgProb.PerformLayout()
        CType(Me.Prob_DataGrid_Erg_EDaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Prob_Chart_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Prob_DataGrid_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_3_NP.ResumeLayout(False)
        Me.Panel_3_NP.PerformLayout()
        CType(Me.DataGrid_NP, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_2_BerModell.ResumeLayout(False)
        CType(Me.DataGrid_Subschichten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_6_Spurrinne.ResumeLayout(False)
        Me.Panel_6_Spurrinne.PerformLayout()
        CType(Me.RDO_DataGrid_SpG, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_RStO_1.ResumeLayout(False)
        Me.Panel_RStO_1.PerformLayout()
        Me.Panel_RStO_2.ResumeLayout(False)
        Me.TableLayoutPanel_RStO_2a.ResumeLayout(False)
        Me.Panel_RStO_2a1.ResumeLayout(False)
        Me.Panel_RStO_2a1.PerformLayout()
        Me.RSTO_Panel_EDTA.ResumeLayout(False)
        Me.RStO_Panel_EDTA_ALK.ResumeLayout(False)
        Me.RStO_Panel_EDTA_ALK.PerformLayout()
        Me.RStO_Panel_EDTA_Manuell.ResumeLayout(False)
        Me.RStO_Panel_EDTA_Manuell.PerformLayout()
        CType(Me.RStO_Num_LK, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_RStO_2a2.ResumeLayout(False)
        CType(Me.RStO_DataGrid_EDTA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_RStO_2a3.ResumeLayout(False)
        Me.Panel_RStO_2a3.PerformLayout()
        Me.Panel_5_DimErg.ResumeLayout(False)
        Me.GroupBox_Erg.ResumeLayout(False)
        Me.GroupBox_Erg.PerformLayout()
        CType(Me.DataGrid_Erg_Eingangsdaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Chart_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_Erg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_RStO_4.ResumeLayout(False)
        Me.RStO_GroupBox_Vorschau.ResumeLayout(False)
        CType(Me.RStO_PicBox_Vorschau, System.ComponentModel.ISupportInitialize).EndInit()
        Me.RStO_GroupBox_KAufbau.ResumeLayout(False)
        Me.RStO_GroupBox_KAufbau.PerformLayout()
        Me.Panel_RStO_3.ResumeLayout(False)
        Me.Panel_RStO_3.PerformLayout()
        Me.RStO_GroupBox_MDicke.ResumeLayout(False)
        Me.RStO_GroupBox_MDicke.PerformLayout()
        Me.RStO_GroupBox_MMDicken.ResumeLayout(False)
        Me.RStO_GroupBox_MMDicken.PerformLayout()
        Me.RStO_GroupBox_ADicke.ResumeLayout(False)
        Me.RStO_GroupBox_ADicke.PerformLayout()
        Me.Panel_Menue.ResumeLayout(False)
        CType(Me.PicBox_Help, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_open, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Print, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Calc, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Save, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_New, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
