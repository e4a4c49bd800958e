<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_3D_FSkala_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_3D_FSkala_))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_Interpol = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_Farbverlauf = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_Farbe = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ANA2_txt_GrenzW = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(234, 261)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(116, 30)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "Abbrechen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(86, 261)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(116, 30)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 147)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 16)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "Flächeninterpolation:"
        '
        'ANA2_Combo_Interpol
        '
        Me.ANA2_Combo_Interpol.AutoCompleteCustomSource.AddRange(New String() {"Opt. 1 - rot-gelb-grün", "Opt. 2 - blau-türkis-grün-gelb-rot"})
        Me.ANA2_Combo_Interpol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_Interpol.FormattingEnabled = True
        Me.ANA2_Combo_Interpol.Items.AddRange(New Object() {"nur Eckknoten", "Eckknoten und Zwischenknoten"})
        Me.ANA2_Combo_Interpol.Location = New System.Drawing.Point(157, 144)
        Me.ANA2_Combo_Interpol.Name = "ANA2_Combo_Interpol"
        Me.ANA2_Combo_Interpol.Size = New System.Drawing.Size(259, 24)
        Me.ANA2_Combo_Interpol.TabIndex = 16
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 116)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(190, 16)
        Me.Label4.TabIndex = 15
        Me.Label4.Text = "Optionen für Flächendarstellung"
        '
        'ANA2_Combo_Farbverlauf
        '
        Me.ANA2_Combo_Farbverlauf.AutoCompleteCustomSource.AddRange(New String() {"kontinuierlich", "diskret"})
        Me.ANA2_Combo_Farbverlauf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_Farbverlauf.FormattingEnabled = True
        Me.ANA2_Combo_Farbverlauf.Items.AddRange(New Object() {"kontinuierlich", "diskretisiert"})
        Me.ANA2_Combo_Farbverlauf.Location = New System.Drawing.Point(157, 67)
        Me.ANA2_Combo_Farbverlauf.Name = "ANA2_Combo_Farbverlauf"
        Me.ANA2_Combo_Farbverlauf.Size = New System.Drawing.Size(259, 24)
        Me.ANA2_Combo_Farbverlauf.TabIndex = 14
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 70)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 16)
        Me.Label3.TabIndex = 13
        Me.Label3.Text = "Farbverlauf:"
        '
        'ANA2_Combo_Farbe
        '
        Me.ANA2_Combo_Farbe.AutoCompleteCustomSource.AddRange(New String() {"Opt. 1 - rot-gelb-grün", "Opt. 2 - blau-türkis-grün-gelb-rot"})
        Me.ANA2_Combo_Farbe.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_Farbe.FormattingEnabled = True
        Me.ANA2_Combo_Farbe.Items.AddRange(New Object() {"Opt. 1 (rot-gelb-grün)", "Opt. 2 (blau-türkis-grün-gelb-rot)"})
        Me.ANA2_Combo_Farbe.Location = New System.Drawing.Point(157, 37)
        Me.ANA2_Combo_Farbe.Name = "ANA2_Combo_Farbe"
        Me.ANA2_Combo_Farbe.Size = New System.Drawing.Size(259, 24)
        Me.ANA2_Combo_Farbe.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(139, 16)
        Me.Label2.TabIndex = 11
        Me.Label2.Text = "Farbgebung der Skala:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(253, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Optionen für Legende und Skaleneinteilung"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 186)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(262, 16)
        Me.Label6.TabIndex = 20
        Me.Label6.Text = "Optionen für Grenzwert der Skaleneinteilung"
        '
        'ANA2_txt_GrenzW
        '
        Me.ANA2_txt_GrenzW.Location = New System.Drawing.Point(157, 210)
        Me.ANA2_txt_GrenzW.Name = "ANA2_txt_GrenzW"
        Me.ANA2_txt_GrenzW.Size = New System.Drawing.Size(113, 23)
        Me.ANA2_txt_GrenzW.TabIndex = 21
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(14, 213)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(76, 16)
        Me.Label7.TabIndex = 22
        Me.Label7.Text = "Grenzwert :"
        '
        'F_ANA_3D_FSkala_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(436, 305)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ANA2_txt_GrenzW)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ANA2_Combo_Interpol)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ANA2_Combo_Farbverlauf)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ANA2_Combo_Farbe)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_3D_FSkala_"
        Me.Text = "Farbskala"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ANA2_Combo_Interpol As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ANA2_Combo_Farbverlauf As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ANA2_Combo_Farbe As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_GrenzW As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label

End Class
