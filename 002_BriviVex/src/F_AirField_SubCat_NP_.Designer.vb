<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AirField_SubCat_NP_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AirField_SubCat_NP_))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox_SubCat = New System.Windows.Forms.ComboBox()
        Me.ComboBox_mNP = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Subgrade Category :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 54)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(115, 16)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "maßgebender NP :"
        '
        'ComboBox_SubCat
        '
        Me.ComboBox_SubCat.FormattingEnabled = True
        Me.ComboBox_SubCat.Items.AddRange(New Object() {"A", "B", "C", "D"})
        Me.ComboBox_SubCat.Location = New System.Drawing.Point(152, 21)
        Me.ComboBox_SubCat.Name = "ComboBox_SubCat"
        Me.ComboBox_SubCat.Size = New System.Drawing.Size(96, 24)
        Me.ComboBox_SubCat.TabIndex = 2
        '
        'ComboBox_mNP
        '
        Me.ComboBox_mNP.FormattingEnabled = True
        Me.ComboBox_mNP.Location = New System.Drawing.Point(152, 51)
        Me.ComboBox_mNP.Name = "ComboBox_mNP"
        Me.ComboBox_mNP.Size = New System.Drawing.Size(96, 24)
        Me.ComboBox_mNP.TabIndex = 3
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(74, 115)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(116, 27)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(245, 115)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(116, 27)
        Me.Button_Abbrechen.TabIndex = 5
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_AirField_SubCat_NP_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(465, 171)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.ComboBox_mNP)
        Me.Controls.Add(Me.ComboBox_SubCat)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_AirField_SubCat_NP_"
        Me.Text = "Subgrade Category & Nachweispunkt"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ComboBox_SubCat As System.Windows.Forms.ComboBox
    Friend WithEvents ComboBox_mNP As System.Windows.Forms.ComboBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
