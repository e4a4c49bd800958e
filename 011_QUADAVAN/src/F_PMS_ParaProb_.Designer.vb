<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PMS_ParaProb_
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
        Me.Label_AusfW = New System.Windows.Forms.Label()
        Me.TextBox_AusfW = New System.Windows.Forms.TextBox()
        Me.Label_AnzKlSteif = New System.Windows.Forms.Label()
        Me.ComboBox_AnzKlSteif = New System.Windows.Forms.ComboBox()
        Me.Label_AnzKlErm = New System.Windows.Forms.Label()
        Me.ComboBox_AnzKlErm = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_AusfW
        '
        Me.Label_AusfW.AutoSize = True
        Me.Label_AusfW.Location = New System.Drawing.Point(16, 18)
        Me.Label_AusfW.Name = "Label_AusfW"
        Me.Label_AusfW.Size = New System.Drawing.Size(230, 16)
        Me.Label_AusfW.TabIndex = 0
        Me.Label_AusfW.Text = "max. zul. Ausfallwahrscheinlichkeit [%] :"
        '
        'TextBox_AusfW
        '
        Me.TextBox_AusfW.Location = New System.Drawing.Point(290, 15)
        Me.TextBox_AusfW.Name = "TextBox_AusfW"
        Me.TextBox_AusfW.Size = New System.Drawing.Size(80, 23)
        Me.TextBox_AusfW.TabIndex = 1
        Me.TextBox_AusfW.Text = "10"
        '
        'Label_AnzKlSteif
        '
        Me.Label_AnzKlSteif.AutoSize = True
        Me.Label_AnzKlSteif.Location = New System.Drawing.Point(16, 51)
        Me.Label_AnzKlSteif.Name = "Label_AnzKlSteif"
        Me.Label_AnzKlSteif.Size = New System.Drawing.Size(230, 16)
        Me.Label_AnzKlSteif.TabIndex = 2
        Me.Label_AnzKlSteif.Text = "Anzahl Klassen Steifigkeit :"
        '
        'ComboBox_AnzKlSteif
        '
        Me.ComboBox_AnzKlSteif.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_AnzKlSteif.FormattingEnabled = True
        Me.ComboBox_AnzKlSteif.Items.AddRange(New Object() {1, 3, 5, 7, 9})
        Me.ComboBox_AnzKlSteif.Location = New System.Drawing.Point(290, 48)
        Me.ComboBox_AnzKlSteif.Name = "ComboBox_AnzKlSteif"
        Me.ComboBox_AnzKlSteif.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_AnzKlSteif.TabIndex = 3
        '
        'Label_AnzKlErm
        '
        Me.Label_AnzKlErm.AutoSize = True
        Me.Label_AnzKlErm.Location = New System.Drawing.Point(16, 84)
        Me.Label_AnzKlErm.Name = "Label_AnzKlErm"
        Me.Label_AnzKlErm.Size = New System.Drawing.Size(230, 16)
        Me.Label_AnzKlErm.TabIndex = 4
        Me.Label_AnzKlErm.Text = "Anzahl Klassen Ermüdung :"
        '
        'ComboBox_AnzKlErm
        '
        Me.ComboBox_AnzKlErm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_AnzKlErm.FormattingEnabled = True
        Me.ComboBox_AnzKlErm.Items.AddRange(New Object() {1, 3, 5, 7, 9})
        Me.ComboBox_AnzKlErm.Location = New System.Drawing.Point(290, 81)
        Me.ComboBox_AnzKlErm.Name = "ComboBox_AnzKlErm"
        Me.ComboBox_AnzKlErm.Size = New System.Drawing.Size(80, 24)
        Me.ComboBox_AnzKlErm.TabIndex = 5
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(70, 125)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(110, 28)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(210, 125)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(110, 28)
        Me.Button_Abbrechen.TabIndex = 7
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_PMS_ParaProb_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(394, 170)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.ComboBox_AnzKlErm)
        Me.Controls.Add(Me.Label_AnzKlErm)
        Me.Controls.Add(Me.ComboBox_AnzKlSteif)
        Me.Controls.Add(Me.Label_AnzKlSteif)
        Me.Controls.Add(Me.TextBox_AusfW)
        Me.Controls.Add(Me.Label_AusfW)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_PMS_ParaProb_"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Parameter der probabilistischen Berechnung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_AusfW As Label
    Friend WithEvents TextBox_AusfW As TextBox
    Friend WithEvents Label_AnzKlSteif As Label
    Friend WithEvents ComboBox_AnzKlSteif As ComboBox
    Friend WithEvents Label_AnzKlErm As Label
    Friend WithEvents ComboBox_AnzKlErm As ComboBox
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
