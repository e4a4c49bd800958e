<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RDO_F_Planum_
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
        Me.Label_Hinweis = New System.Windows.Forms.Label()
        Me.RadioButton1 = New System.Windows.Forms.RadioButton()
        Me.RadioButton2 = New System.Windows.Forms.RadioButton()
        Me.RadioButton3 = New System.Windows.Forms.RadioButton()
        Me.Button_uebernehmen = New System.Windows.Forms.Button()
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Hinweis
        '
        Me.Label_Hinweis.AutoSize = True
        Me.Label_Hinweis.Location = New System.Drawing.Point(24, 20)
        Me.Label_Hinweis.Name = "Label_Hinweis"
        Me.Label_Hinweis.Size = New System.Drawing.Size(300, 16)
        Me.Label_Hinweis.TabIndex = 0
        Me.Label_Hinweis.Text = "Sicherheitsbedürfnis für Boden / Planum:"
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Location = New System.Drawing.Point(40, 50)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(200, 20)
        Me.RadioButton1.TabIndex = 1
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "hoch (F = 2,5)"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(40, 80)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(200, 20)
        Me.RadioButton2.TabIndex = 2
        Me.RadioButton2.TabStop = True
        Me.RadioButton2.Text = "mittel (F = 2,0)"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'RadioButton3
        '
        Me.RadioButton3.AutoSize = True
        Me.RadioButton3.Location = New System.Drawing.Point(40, 110)
        Me.RadioButton3.Name = "RadioButton3"
        Me.RadioButton3.Size = New System.Drawing.Size(200, 20)
        Me.RadioButton3.TabIndex = 3
        Me.RadioButton3.TabStop = True
        Me.RadioButton3.Text = "niedrig (F = 1,5)"
        Me.RadioButton3.UseVisualStyleBackColor = True
        '
        'Button_uebernehmen
        '
        Me.Button_uebernehmen.Location = New System.Drawing.Point(85, 150)
        Me.Button_uebernehmen.Name = "Button_uebernehmen"
        Me.Button_uebernehmen.Size = New System.Drawing.Size(96, 28)
        Me.Button_uebernehmen.TabIndex = 4
        Me.Button_uebernehmen.Text = "übernehmen"
        Me.Button_uebernehmen.UseVisualStyleBackColor = True
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.Location = New System.Drawing.Point(229, 150)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(96, 28)
        Me.Button_abbrechen.TabIndex = 5
        Me.Button_abbrechen.Text = "abbrechen"
        Me.Button_abbrechen.UseVisualStyleBackColor = True
        '
        'F_RDO_F_Planum_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(410, 200)
        Me.Controls.Add(Me.Button_abbrechen)
        Me.Controls.Add(Me.Button_uebernehmen)
        Me.Controls.Add(Me.RadioButton3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.Label_Hinweis)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_RDO_F_Planum_"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sicherheitsbeiwert Planum"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Hinweis As Label
    Friend WithEvents RadioButton1 As RadioButton
    Friend WithEvents RadioButton2 As RadioButton
    Friend WithEvents RadioButton3 As RadioButton
    Friend WithEvents Button_uebernehmen As Button
    Friend WithEvents Button_abbrechen As Button
End Class
