<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_Datei_neu_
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
        Me.Label_Bez = New System.Windows.Forms.Label()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.Label_BerMethode = New System.Windows.Forms.Label()
        Me.ComboBox_BerMethode = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Bez
        '
        Me.Label_Bez.AutoSize = True
        Me.Label_Bez.Location = New System.Drawing.Point(16, 15)
        Me.Label_Bez.Name = "Label_Bez"
        Me.Label_Bez.Size = New System.Drawing.Size(158, 16)
        Me.Label_Bez.TabIndex = 0
        Me.Label_Bez.Text = "Bezeichnung/Dateiname : "
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Location = New System.Drawing.Point(180, 12)
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(279, 23)
        Me.TextBox_Name.TabIndex = 1
        '
        'Label_BerMethode
        '
        Me.Label_BerMethode.AutoSize = True
        Me.Label_BerMethode.Location = New System.Drawing.Point(16, 47)
        Me.Label_BerMethode.Name = "Label_BerMethode"
        Me.Label_BerMethode.Size = New System.Drawing.Size(140, 16)
        Me.Label_BerMethode.TabIndex = 2
        Me.Label_BerMethode.Text = "Berechnungsmethode :"
        '
        'ComboBox_BerMethode
        '
        Me.ComboBox_BerMethode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_BerMethode.FormattingEnabled = True
        Me.ComboBox_BerMethode.Location = New System.Drawing.Point(180, 44)
        Me.ComboBox_BerMethode.Name = "ComboBox_BerMethode"
        Me.ComboBox_BerMethode.Size = New System.Drawing.Size(279, 24)
        Me.ComboBox_BerMethode.TabIndex = 3
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(89, 90)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(125, 28)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(255, 90)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(125, 28)
        Me.Button_Abbrechen.TabIndex = 5
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_RStO_Datei_neu_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(494, 140)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.ComboBox_BerMethode)
        Me.Controls.Add(Me.Label_BerMethode)
        Me.Controls.Add(Me.TextBox_Name)
        Me.Controls.Add(Me.Label_Bez)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_RStO_Datei_neu_"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "RStO Datei"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_Bez As Label
    Friend WithEvents TextBox_Name As TextBox
    Friend WithEvents Label_BerMethode As Label
    Friend WithEvents ComboBox_BerMethode As ComboBox
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
