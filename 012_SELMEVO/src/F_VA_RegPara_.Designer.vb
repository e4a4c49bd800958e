<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_RegPara_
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
        Me.Label_Kurve = New System.Windows.Forms.Label()
        Me.Label_Funktion = New System.Windows.Forms.Label()
        Me.Label_Startwerte = New System.Windows.Forms.Label()
        Me.CheckBox_Reg1 = New System.Windows.Forms.CheckBox()
        Me.Combo_Fkt1 = New System.Windows.Forms.ComboBox()
        Me.CheckBox_MW1 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Reg2 = New System.Windows.Forms.CheckBox()
        Me.Combo_Fkt2 = New System.Windows.Forms.ComboBox()
        Me.CheckBox_MW2 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Reg3 = New System.Windows.Forms.CheckBox()
        Me.Combo_Fkt3 = New System.Windows.Forms.ComboBox()
        Me.CheckBox_MW3 = New System.Windows.Forms.CheckBox()
        Me.CheckBox_Reg4 = New System.Windows.Forms.CheckBox()
        Me.Combo_Fkt4 = New System.Windows.Forms.ComboBox()
        Me.CheckBox_MW4 = New System.Windows.Forms.CheckBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Kurve
        '
        Me.Label_Kurve.AutoSize = True
        Me.Label_Kurve.Location = New System.Drawing.Point(12, 12)
        Me.Label_Kurve.Name = "Label_Kurve"
        Me.Label_Kurve.Size = New System.Drawing.Size(120, 16)
        Me.Label_Kurve.TabIndex = 0
        Me.Label_Kurve.Text = "Regression für"
        '
        'Label_Funktion
        '
        Me.Label_Funktion.AutoSize = True
        Me.Label_Funktion.Location = New System.Drawing.Point(200, 12)
        Me.Label_Funktion.Name = "Label_Funktion"
        Me.Label_Funktion.Size = New System.Drawing.Size(120, 16)
        Me.Label_Funktion.TabIndex = 1
        Me.Label_Funktion.Text = "Regressionsfunktion"
        '
        'Label_Startwerte
        '
        Me.Label_Startwerte.AutoSize = True
        Me.Label_Startwerte.Location = New System.Drawing.Point(480, 12)
        Me.Label_Startwerte.Name = "Label_Startwerte"
        Me.Label_Startwerte.Size = New System.Drawing.Size(120, 16)
        Me.Label_Startwerte.TabIndex = 2
        Me.Label_Startwerte.Text = "nur Startwerte"
        '
        'CheckBox_Reg1
        '
        Me.CheckBox_Reg1.AutoSize = True
        Me.CheckBox_Reg1.Location = New System.Drawing.Point(12, 42)
        Me.CheckBox_Reg1.Name = "CheckBox_Reg1"
        Me.CheckBox_Reg1.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox_Reg1.TabIndex = 3
        Me.CheckBox_Reg1.UseVisualStyleBackColor = True
        '
        'Combo_Fkt1
        '
        Me.Combo_Fkt1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Fkt1.FormattingEnabled = True
        Me.Combo_Fkt1.Location = New System.Drawing.Point(200, 40)
        Me.Combo_Fkt1.Name = "Combo_Fkt1"
        Me.Combo_Fkt1.Size = New System.Drawing.Size(260, 24)
        Me.Combo_Fkt1.TabIndex = 4
        '
        'CheckBox_MW1
        '
        Me.CheckBox_MW1.AutoSize = True
        Me.CheckBox_MW1.Location = New System.Drawing.Point(480, 42)
        Me.CheckBox_MW1.Name = "CheckBox_MW1"
        Me.CheckBox_MW1.Size = New System.Drawing.Size(20, 20)
        Me.CheckBox_MW1.TabIndex = 5
        Me.CheckBox_MW1.UseVisualStyleBackColor = True
        '
        'CheckBox_Reg2
        '
        Me.CheckBox_Reg2.AutoSize = True
        Me.CheckBox_Reg2.Location = New System.Drawing.Point(12, 78)
        Me.CheckBox_Reg2.Name = "CheckBox_Reg2"
        Me.CheckBox_Reg2.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox_Reg2.TabIndex = 6
        Me.CheckBox_Reg2.UseVisualStyleBackColor = True
        '
        'Combo_Fkt2
        '
        Me.Combo_Fkt2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Fkt2.FormattingEnabled = True
        Me.Combo_Fkt2.Location = New System.Drawing.Point(200, 76)
        Me.Combo_Fkt2.Name = "Combo_Fkt2"
        Me.Combo_Fkt2.Size = New System.Drawing.Size(260, 24)
        Me.Combo_Fkt2.TabIndex = 7
        '
        'CheckBox_MW2
        '
        Me.CheckBox_MW2.AutoSize = True
        Me.CheckBox_MW2.Location = New System.Drawing.Point(480, 78)
        Me.CheckBox_MW2.Name = "CheckBox_MW2"
        Me.CheckBox_MW2.Size = New System.Drawing.Size(20, 20)
        Me.CheckBox_MW2.TabIndex = 8
        Me.CheckBox_MW2.UseVisualStyleBackColor = True
        '
        'CheckBox_Reg3
        '
        Me.CheckBox_Reg3.AutoSize = True
        Me.CheckBox_Reg3.Location = New System.Drawing.Point(12, 114)
        Me.CheckBox_Reg3.Name = "CheckBox_Reg3"
        Me.CheckBox_Reg3.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox_Reg3.TabIndex = 9
        Me.CheckBox_Reg3.UseVisualStyleBackColor = True
        '
        'Combo_Fkt3
        '
        Me.Combo_Fkt3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Fkt3.FormattingEnabled = True
        Me.Combo_Fkt3.Location = New System.Drawing.Point(200, 112)
        Me.Combo_Fkt3.Name = "Combo_Fkt3"
        Me.Combo_Fkt3.Size = New System.Drawing.Size(260, 24)
        Me.Combo_Fkt3.TabIndex = 10
        '
        'CheckBox_MW3
        '
        Me.CheckBox_MW3.AutoSize = True
        Me.CheckBox_MW3.Location = New System.Drawing.Point(480, 114)
        Me.CheckBox_MW3.Name = "CheckBox_MW3"
        Me.CheckBox_MW3.Size = New System.Drawing.Size(20, 20)
        Me.CheckBox_MW3.TabIndex = 11
        Me.CheckBox_MW3.UseVisualStyleBackColor = True
        '
        'CheckBox_Reg4
        '
        Me.CheckBox_Reg4.AutoSize = True
        Me.CheckBox_Reg4.Location = New System.Drawing.Point(12, 150)
        Me.CheckBox_Reg4.Name = "CheckBox_Reg4"
        Me.CheckBox_Reg4.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox_Reg4.TabIndex = 12
        Me.CheckBox_Reg4.UseVisualStyleBackColor = True
        '
        'Combo_Fkt4
        '
        Me.Combo_Fkt4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Fkt4.FormattingEnabled = True
        Me.Combo_Fkt4.Location = New System.Drawing.Point(200, 148)
        Me.Combo_Fkt4.Name = "Combo_Fkt4"
        Me.Combo_Fkt4.Size = New System.Drawing.Size(260, 24)
        Me.Combo_Fkt4.TabIndex = 13
        '
        'CheckBox_MW4
        '
        Me.CheckBox_MW4.AutoSize = True
        Me.CheckBox_MW4.Location = New System.Drawing.Point(480, 150)
        Me.CheckBox_MW4.Name = "CheckBox_MW4"
        Me.CheckBox_MW4.Size = New System.Drawing.Size(20, 20)
        Me.CheckBox_MW4.TabIndex = 14
        Me.CheckBox_MW4.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(354, 190)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(120, 30)
        Me.Button_Abbrechen.TabIndex = 15
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(480, 190)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(120, 30)
        Me.Button_OK.TabIndex = 16
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'F_VA_RegPara_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(612, 232)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.CheckBox_MW1)
        Me.Controls.Add(Me.Combo_Fkt1)
        Me.Controls.Add(Me.CheckBox_Reg1)
        Me.Controls.Add(Me.CheckBox_MW2)
        Me.Controls.Add(Me.Combo_Fkt2)
        Me.Controls.Add(Me.CheckBox_Reg2)
        Me.Controls.Add(Me.CheckBox_MW3)
        Me.Controls.Add(Me.Combo_Fkt3)
        Me.Controls.Add(Me.CheckBox_Reg3)
        Me.Controls.Add(Me.CheckBox_MW4)
        Me.Controls.Add(Me.Combo_Fkt4)
        Me.Controls.Add(Me.CheckBox_Reg4)
        Me.Controls.Add(Me.Label_Startwerte)
        Me.Controls.Add(Me.Label_Funktion)
        Me.Controls.Add(Me.Label_Kurve)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_VA_RegPara_"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Versuchsauswertung - Regressionsparameter"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Kurve As Label
    Friend WithEvents Label_Funktion As Label
    Friend WithEvents Label_Startwerte As Label
    Friend WithEvents CheckBox_Reg1 As CheckBox
    Friend WithEvents Combo_Fkt1 As ComboBox
    Friend WithEvents CheckBox_MW1 As CheckBox
    Friend WithEvents CheckBox_Reg2 As CheckBox
    Friend WithEvents Combo_Fkt2 As ComboBox
    Friend WithEvents CheckBox_MW2 As CheckBox
    Friend WithEvents CheckBox_Reg3 As CheckBox
    Friend WithEvents Combo_Fkt3 As ComboBox
    Friend WithEvents CheckBox_MW3 As CheckBox
    Friend WithEvents CheckBox_Reg4 As CheckBox
    Friend WithEvents Combo_Fkt4 As ComboBox
    Friend WithEvents CheckBox_MW4 As CheckBox
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
