<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RSO_SDicke_Zuord_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_SDicke_Zuord_))
        Me.Prob_PicBox_Tab0 = New System.Windows.Forms.PictureBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label_Zuord2 = New System.Windows.Forms.Label()
        Me.Label_Zuord1 = New System.Windows.Forms.Label()
        CType(Me.Prob_PicBox_Tab0, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Prob_PicBox_Tab0
        '
        Me.Prob_PicBox_Tab0.Cursor = System.Windows.Forms.Cursors.Help
        Me.Prob_PicBox_Tab0.Image = CType(resources.GetObject("Prob_PicBox_Tab0.Image"), System.Drawing.Image)
        Me.Prob_PicBox_Tab0.Location = New System.Drawing.Point(12, 12)
        Me.Prob_PicBox_Tab0.Name = "Prob_PicBox_Tab0"
        Me.Prob_PicBox_Tab0.Size = New System.Drawing.Size(16, 16)
        Me.Prob_PicBox_Tab0.TabIndex = 46
        Me.Prob_PicBox_Tab0.TabStop = False
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(110, 91)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(98, 28)
        Me.Button_OK.TabIndex = 45
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(239, 91)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(98, 28)
        Me.Button_Abbrechen.TabIndex = 44
        Me.Button_Abbrechen.Text = "abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(303, 39)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(57, 24)
        Me.ComboBox1.TabIndex = 43
        '
        'Label_Zuord2
        '
        Me.Label_Zuord2.AutoSize = True
        Me.Label_Zuord2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Zuord2.Location = New System.Drawing.Point(368, 42)
        Me.Label_Zuord2.Name = "Label_Zuord2"
        Me.Label_Zuord2.Size = New System.Drawing.Size(68, 16)
        Me.Label_Zuord2.TabIndex = 42
        Me.Label_Zuord2.Text = "anrechnen"
        '
        'Label_Zuord1
        '
        Me.Label_Zuord1.AutoSize = True
        Me.Label_Zuord1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Zuord1.Location = New System.Drawing.Point(21, 42)
        Me.Label_Zuord1.Name = "Label_Zuord1"
        Me.Label_Zuord1.Size = New System.Drawing.Size(276, 16)
        Me.Label_Zuord1.TabIndex = 41
        Me.Label_Zuord1.Text = "mittl. Gesamtschichtdicke auf Schichtnummer :"
        '
        'F_RSO_SDicke_Zuord_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(446, 145)
        Me.Controls.Add(Me.Prob_PicBox_Tab0)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label_Zuord2)
        Me.Controls.Add(Me.Label_Zuord1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RSO_SDicke_Zuord_"
        Me.Text = "F_RSO_SDicke_Zuord_"
        CType(Me.Prob_PicBox_Tab0, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Prob_PicBox_Tab0 As System.Windows.Forms.PictureBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Zuord2 As System.Windows.Forms.Label
    Friend WithEvents Label_Zuord1 As System.Windows.Forms.Label
End Class
