<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_GM_RegPara_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_GM_RegPara_))
        Me.VA_combo_GM = New System.Windows.Forms.ComboBox()
        Me.VA_label_GM = New System.Windows.Forms.Label()
        Me.VA_Pic_Reg = New System.Windows.Forms.PictureBox()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        CType(Me.VA_Pic_Reg, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VA_combo_GM
        '
        Me.VA_combo_GM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_combo_GM.FormattingEnabled = True
        Me.VA_combo_GM.Items.AddRange(New Object() {"lineare Abschätzung (TP)", "Polynom 2.Grades"})
        Me.VA_combo_GM.Location = New System.Drawing.Point(12, 42)
        Me.VA_combo_GM.Name = "VA_combo_GM"
        Me.VA_combo_GM.Size = New System.Drawing.Size(260, 24)
        Me.VA_combo_GM.TabIndex = 47
        '
        'VA_label_GM
        '
        Me.VA_label_GM.AutoSize = True
        Me.VA_label_GM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.VA_label_GM.Location = New System.Drawing.Point(12, 23)
        Me.VA_label_GM.Name = "VA_label_GM"
        Me.VA_label_GM.Size = New System.Drawing.Size(267, 16)
        Me.VA_label_GM.TabIndex = 48
        Me.VA_label_GM.Text = "Variante  für Abschätzung des Grenzmoduls :"
        '
        'VA_Pic_Reg
        '
        Me.VA_Pic_Reg.BackColor = System.Drawing.Color.White
        Me.VA_Pic_Reg.Location = New System.Drawing.Point(278, 42)
        Me.VA_Pic_Reg.Name = "VA_Pic_Reg"
        Me.VA_Pic_Reg.Size = New System.Drawing.Size(250, 18)
        Me.VA_Pic_Reg.TabIndex = 49
        Me.VA_Pic_Reg.TabStop = False
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(278, 95)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(105, 30)
        Me.Button_Abbrechen.TabIndex = 51
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(423, 95)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(105, 30)
        Me.Button_OK.TabIndex = 50
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'F_VA_GM_RegPara_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(548, 137)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.VA_Pic_Reg)
        Me.Controls.Add(Me.VA_label_GM)
        Me.Controls.Add(Me.VA_combo_GM)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_GM_RegPara_"
        Me.Text = "Grenzmodul - Parameter"
        CType(Me.VA_Pic_Reg, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VA_combo_GM As ComboBox
    Friend WithEvents VA_label_GM As Label
    Friend WithEvents VA_Pic_Reg As PictureBox
    Friend WithEvents Button_Abbrechen As Button
    Friend WithEvents Button_OK As Button
End Class
