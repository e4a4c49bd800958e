<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RDO_AF_harmonisiert_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_AF_harmonisiert_))
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.Button_uebernehmen = New System.Windows.Forms.Button()
        Me.Text_AF = New System.Windows.Forms.TextBox()
        Me.Label_AF = New System.Windows.Forms.Label()
        Me.Label_Aufbau = New System.Windows.Forms.Label()
        Me.Combo_Aufbau = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.Location = New System.Drawing.Point(229, 133)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(96, 28)
        Me.Button_abbrechen.TabIndex = 21
        Me.Button_abbrechen.Text = "abbrechen"
        Me.Button_abbrechen.UseVisualStyleBackColor = True
        '
        'Button_uebernehmen
        '
        Me.Button_uebernehmen.Location = New System.Drawing.Point(85, 133)
        Me.Button_uebernehmen.Name = "Button_uebernehmen"
        Me.Button_uebernehmen.Size = New System.Drawing.Size(96, 28)
        Me.Button_uebernehmen.TabIndex = 20
        Me.Button_uebernehmen.Text = "übernehmen"
        Me.Button_uebernehmen.UseVisualStyleBackColor = True
        '
        'Text_AF
        '
        Me.Text_AF.Location = New System.Drawing.Point(12, 87)
        Me.Text_AF.Name = "Text_AF"
        Me.Text_AF.ReadOnly = True
        Me.Text_AF.Size = New System.Drawing.Size(160, 22)
        Me.Text_AF.TabIndex = 19
        '
        'Label_AF
        '
        Me.Label_AF.AutoSize = True
        Me.Label_AF.Location = New System.Drawing.Point(9, 70)
        Me.Label_AF.Name = "Label_AF"
        Me.Label_AF.Size = New System.Drawing.Size(129, 14)
        Me.Label_AF.TabIndex = 18
        Me.Label_AF.Text = "Anpassungsfaktor AF :"
        '
        'Label_Aufbau
        '
        Me.Label_Aufbau.AutoSize = True
        Me.Label_Aufbau.Location = New System.Drawing.Point(9, 14)
        Me.Label_Aufbau.Name = "Label_Aufbau"
        Me.Label_Aufbau.Size = New System.Drawing.Size(144, 14)
        Me.Label_Aufbau.TabIndex = 17
        Me.Label_Aufbau.Text = "Asphalttragschicht auf ..."
        '
        'Combo_Aufbau
        '
        Me.Combo_Aufbau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Aufbau.FormattingEnabled = True
        Me.Combo_Aufbau.Items.AddRange(New Object() {"Frostschutzschicht", "hydr. geb. Tragschicht und FSS", "Verfestigung und Schicht aus frostun. Mat. (weit oder interm. gestuft)", "Verfestigung und Schicht aus frostun. Mat. (enggestuft)", "Schottertragschicht und Frostschutzschicht", "Kiestragschicht und Frostschutzschicht", "Kies- oder Schottertragschicht und Schicht aus frostun. Mat.", "vollgebundener Oberbau"})
        Me.Combo_Aufbau.Location = New System.Drawing.Point(12, 33)
        Me.Combo_Aufbau.Name = "Combo_Aufbau"
        Me.Combo_Aufbau.Size = New System.Drawing.Size(379, 22)
        Me.Combo_Aufbau.TabIndex = 16
        '
        'F_RDO_AF_harmonisiert_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(414, 180)
        Me.Controls.Add(Me.Button_abbrechen)
        Me.Controls.Add(Me.Button_uebernehmen)
        Me.Controls.Add(Me.Text_AF)
        Me.Controls.Add(Me.Label_AF)
        Me.Controls.Add(Me.Label_Aufbau)
        Me.Controls.Add(Me.Combo_Aufbau)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_RDO_AF_harmonisiert_"
        Me.Text = "F_RDO_AF_harmonisiert_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_abbrechen As Button
    Friend WithEvents Button_uebernehmen As Button
    Friend WithEvents Text_AF As TextBox
    Friend WithEvents Label_AF As Label
    Friend WithEvents Label_Aufbau As Label
    Friend WithEvents Combo_Aufbau As ComboBox
End Class
