<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PMS_ALK_Auswahl_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PMS_ALK_Auswahl_))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label_Auswahl = New System.Windows.Forms.Label()
        Me.ComboBox_ALK = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(437, 16)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Bitte Verteilung der Achslastklassen für PMS Serienberechnung auswählen!"
        '
        'Label_Auswahl
        '
        Me.Label_Auswahl.AutoSize = True
        Me.Label_Auswahl.Location = New System.Drawing.Point(12, 47)
        Me.Label_Auswahl.Name = "Label_Auswahl"
        Me.Label_Auswahl.Size = New System.Drawing.Size(86, 16)
        Me.Label_Auswahl.TabIndex = 17
        Me.Label_Auswahl.Text = "Auswahl ALK:"
        '
        'ComboBox_ALK
        '
        Me.ComboBox_ALK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_ALK.FormattingEnabled = True
        Me.ComboBox_ALK.Location = New System.Drawing.Point(104, 44)
        Me.ComboBox_ALK.Name = "ComboBox_ALK"
        Me.ComboBox_ALK.Size = New System.Drawing.Size(294, 24)
        Me.ComboBox_ALK.TabIndex = 16
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(161, 99)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(112, 31)
        Me.Button_OK.TabIndex = 15
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'F_PMS_ALK_Auswahl_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(469, 153)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_Auswahl)
        Me.Controls.Add(Me.ComboBox_ALK)
        Me.Controls.Add(Me.Button_OK)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_PMS_ALK_Auswahl_"
        Me.Text = "F_PMS_ALK_Auswahl_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label1 As Label
    Friend WithEvents Label_Auswahl As Label
    Friend WithEvents ComboBox_ALK As ComboBox
    Friend WithEvents Button_OK As Button
End Class
