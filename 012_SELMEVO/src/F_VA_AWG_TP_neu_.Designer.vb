<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_AWG_TP_neu_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_AWG_TP_neu_))
        Me.VA_AWG_txt = New System.Windows.Forms.TextBox()
        Me.Label_Bez = New System.Windows.Forms.Label()
        Me.VA_AWG_VAusw_combo = New System.Windows.Forms.ComboBox()
        Me.Label_VersAusw = New System.Windows.Forms.Label()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Button_speichern = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'VA_AWG_txt
        '
        Me.VA_AWG_txt.Location = New System.Drawing.Point(228, 12)
        Me.VA_AWG_txt.Name = "VA_AWG_txt"
        Me.VA_AWG_txt.Size = New System.Drawing.Size(260, 23)
        Me.VA_AWG_txt.TabIndex = 30
        '
        'Label_Bez
        '
        Me.Label_Bez.AutoSize = True
        Me.Label_Bez.Location = New System.Drawing.Point(19, 15)
        Me.Label_Bez.Name = "Label_Bez"
        Me.Label_Bez.Size = New System.Drawing.Size(203, 16)
        Me.Label_Bez.TabIndex = 29
        Me.Label_Bez.Text = "Bezeichung für Auswertungsserie:"
        '
        'VA_AWG_VAusw_combo
        '
        Me.VA_AWG_VAusw_combo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_AWG_VAusw_combo.FormattingEnabled = True
        Me.VA_AWG_VAusw_combo.Items.AddRange(New Object() {"Spaltzugschwellversuch", "uniaxialer Zug-/Druckschwell-Versuch", "triaxialer Zug-/Druckschwell-Versuch", "zyklischer Schichtenverbund", "Druckschwell-Versuch (TP Teil 25 B1)", "Stempeleindringversuch (TP Teil 25)"})
        Me.VA_AWG_VAusw_combo.Location = New System.Drawing.Point(228, 51)
        Me.VA_AWG_VAusw_combo.Name = "VA_AWG_VAusw_combo"
        Me.VA_AWG_VAusw_combo.Size = New System.Drawing.Size(260, 24)
        Me.VA_AWG_VAusw_combo.TabIndex = 32
        '
        'Label_VersAusw
        '
        Me.Label_VersAusw.AutoSize = True
        Me.Label_VersAusw.Location = New System.Drawing.Point(19, 54)
        Me.Label_VersAusw.Name = "Label_VersAusw"
        Me.Label_VersAusw.Size = New System.Drawing.Size(116, 16)
        Me.Label_VersAusw.TabIndex = 31
        Me.Label_VersAusw.Text = "Versuchsauswahl :"
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(371, 108)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(86, 24)
        Me.Button_Abbrechen.TabIndex = 36
        Me.Button_Abbrechen.Text = "abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Button_speichern
        '
        Me.Button_speichern.Location = New System.Drawing.Point(268, 108)
        Me.Button_speichern.Name = "Button_speichern"
        Me.Button_speichern.Size = New System.Drawing.Size(86, 24)
        Me.Button_speichern.TabIndex = 35
        Me.Button_speichern.Text = "speichern"
        Me.Button_speichern.UseVisualStyleBackColor = True
        '
        'F_VA_AWG_TP_neu_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(523, 153)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_speichern)
        Me.Controls.Add(Me.VA_AWG_VAusw_combo)
        Me.Controls.Add(Me.Label_VersAusw)
        Me.Controls.Add(Me.VA_AWG_txt)
        Me.Controls.Add(Me.Label_Bez)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_AWG_TP_neu_"
        Me.Text = "F_VA_AWG_TP_neu_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VA_AWG_txt As TextBox
    Friend WithEvents Label_Bez As Label
    Friend WithEvents VA_AWG_VAusw_combo As ComboBox
    Friend WithEvents Label_VersAusw As Label
    Friend WithEvents Button_Abbrechen As Button
    Friend WithEvents Button_speichern As Button
End Class
