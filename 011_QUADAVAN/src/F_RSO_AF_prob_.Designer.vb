<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RSO_AF_prob_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_AF_prob_))
        Me.Label_zulAusfW = New System.Windows.Forms.Label()
        Me.Combo_AusfW = New System.Windows.Forms.ComboBox()
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.Button_uebernehmen = New System.Windows.Forms.Button()
        Me.Text_AF = New System.Windows.Forms.TextBox()
        Me.Label_AF = New System.Windows.Forms.Label()
        Me.Combo_BK = New System.Windows.Forms.ComboBox()
        Me.Label_BKl = New System.Windows.Forms.Label()
        Me.Label_Aufbau = New System.Windows.Forms.Label()
        Me.Combo_Aufbau = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Label_zulAusfW
        '
        Me.Label_zulAusfW.AutoSize = True
        Me.Label_zulAusfW.Location = New System.Drawing.Point(9, 117)
        Me.Label_zulAusfW.Name = "Label_zulAusfW"
        Me.Label_zulAusfW.Size = New System.Drawing.Size(215, 16)
        Me.Label_zulAusfW.TabIndex = 27
        Me.Label_zulAusfW.Text = "max. zul. Ausfallwahrscheinlichkeit :"
        '
        'Combo_AusfW
        '
        Me.Combo_AusfW.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_AusfW.FormattingEnabled = True
        Me.Combo_AusfW.Items.AddRange(New Object() {"10 %", "15 %", "20 %"})
        Me.Combo_AusfW.Location = New System.Drawing.Point(12, 136)
        Me.Combo_AusfW.Name = "Combo_AusfW"
        Me.Combo_AusfW.Size = New System.Drawing.Size(161, 24)
        Me.Combo_AusfW.TabIndex = 26
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.Location = New System.Drawing.Point(224, 235)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(96, 28)
        Me.Button_abbrechen.TabIndex = 25
        Me.Button_abbrechen.Text = "abbrechen"
        Me.Button_abbrechen.UseVisualStyleBackColor = True
        '
        'Button_uebernehmen
        '
        Me.Button_uebernehmen.Location = New System.Drawing.Point(77, 235)
        Me.Button_uebernehmen.Name = "Button_uebernehmen"
        Me.Button_uebernehmen.Size = New System.Drawing.Size(96, 28)
        Me.Button_uebernehmen.TabIndex = 24
        Me.Button_uebernehmen.Text = "übernehmen"
        Me.Button_uebernehmen.UseVisualStyleBackColor = True
        '
        'Text_AF
        '
        Me.Text_AF.Location = New System.Drawing.Point(12, 188)
        Me.Text_AF.Name = "Text_AF"
        Me.Text_AF.ReadOnly = True
        Me.Text_AF.Size = New System.Drawing.Size(160, 23)
        Me.Text_AF.TabIndex = 23
        '
        'Label_AF
        '
        Me.Label_AF.AutoSize = True
        Me.Label_AF.Location = New System.Drawing.Point(9, 169)
        Me.Label_AF.Name = "Label_AF"
        Me.Label_AF.Size = New System.Drawing.Size(137, 16)
        Me.Label_AF.TabIndex = 22
        Me.Label_AF.Text = "Anpassungsfaktor AF :"
        '
        'Combo_BK
        '
        Me.Combo_BK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_BK.FormattingEnabled = True
        Me.Combo_BK.Items.AddRange(New Object() {"Bk 100", "Bk 32", "Bk 10", "Bk 3,2", "Bk 1,8", "Bk 1", "Bk 0,3"})
        Me.Combo_BK.Location = New System.Drawing.Point(12, 84)
        Me.Combo_BK.Name = "Combo_BK"
        Me.Combo_BK.Size = New System.Drawing.Size(161, 24)
        Me.Combo_BK.TabIndex = 21
        '
        'Label_BKl
        '
        Me.Label_BKl.AutoSize = True
        Me.Label_BKl.Location = New System.Drawing.Point(9, 65)
        Me.Label_BKl.Name = "Label_BKl"
        Me.Label_BKl.Size = New System.Drawing.Size(113, 16)
        Me.Label_BKl.TabIndex = 20
        Me.Label_BKl.Text = "Belastungsklasse :"
        '
        'Label_Aufbau
        '
        Me.Label_Aufbau.AutoSize = True
        Me.Label_Aufbau.Location = New System.Drawing.Point(9, 13)
        Me.Label_Aufbau.Name = "Label_Aufbau"
        Me.Label_Aufbau.Size = New System.Drawing.Size(150, 16)
        Me.Label_Aufbau.TabIndex = 19
        Me.Label_Aufbau.Text = "Asphalttragschicht auf ..."
        '
        'Combo_Aufbau
        '
        Me.Combo_Aufbau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Aufbau.FormattingEnabled = True
        Me.Combo_Aufbau.Items.AddRange(New Object() {"Frostschutzschicht", "hydr. geb. Tragschicht und FSS", "Verfestigung und Schicht aus frostun. Mat. (weit oder interm. gestuft)", "Verfestigung und Schicht aus frostun. Mat. (enggestuft)", "Schottertragschicht und Frostschutzschicht", "Kiestragschicht und Frostschutzschicht", "Kies- oder Schottertragschicht und Schicht aus frostun. Mat.", "vollgebundener Oberbau"})
        Me.Combo_Aufbau.Location = New System.Drawing.Point(12, 32)
        Me.Combo_Aufbau.Name = "Combo_Aufbau"
        Me.Combo_Aufbau.Size = New System.Drawing.Size(379, 24)
        Me.Combo_Aufbau.TabIndex = 18
        '
        'F_RSO_AF_prob_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(411, 289)
        Me.Controls.Add(Me.Label_zulAusfW)
        Me.Controls.Add(Me.Combo_AusfW)
        Me.Controls.Add(Me.Button_abbrechen)
        Me.Controls.Add(Me.Button_uebernehmen)
        Me.Controls.Add(Me.Text_AF)
        Me.Controls.Add(Me.Label_AF)
        Me.Controls.Add(Me.Combo_BK)
        Me.Controls.Add(Me.Label_BKl)
        Me.Controls.Add(Me.Label_Aufbau)
        Me.Controls.Add(Me.Combo_Aufbau)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RSO_AF_prob_"
        Me.Text = "F_RSO_AF_prob_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_zulAusfW As Label
    Friend WithEvents Combo_AusfW As ComboBox
    Friend WithEvents Button_abbrechen As Button
    Friend WithEvents Button_uebernehmen As Button
    Friend WithEvents Text_AF As TextBox
    Friend WithEvents Label_AF As Label
    Friend WithEvents Combo_BK As ComboBox
    Friend WithEvents Label_BKl As Label
    Friend WithEvents Label_Aufbau As Label
    Friend WithEvents Combo_Aufbau As ComboBox
End Class
