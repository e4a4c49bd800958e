<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_Gen_Belastung_neu_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_Gen_Belastung_neu_))
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ANA2_txt_Gew = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_Gew = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ANA2_combo_Raster = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ANA2_txt_yLaenge = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_xBreite = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ANA2_txt_Bez = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(303, 260)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 16)
        Me.Label13.TabIndex = 43
        Me.Label13.Text = "[kN]"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(90, 260)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 16)
        Me.Label12.TabIndex = 42
        Me.Label12.Text = "Gewichtungsbezug:"
        '
        'ANA2_txt_Gew
        '
        Me.ANA2_txt_Gew.Location = New System.Drawing.Point(218, 257)
        Me.ANA2_txt_Gew.Name = "ANA2_txt_Gew"
        Me.ANA2_txt_Gew.Size = New System.Drawing.Size(76, 23)
        Me.ANA2_txt_Gew.TabIndex = 41
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(78, 230)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(134, 16)
        Me.Label11.TabIndex = 40
        Me.Label11.Text = "Index für Gewichtung:"
        '
        'ANA2_Combo_Gew
        '
        Me.ANA2_Combo_Gew.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_Gew.FormattingEnabled = True
        Me.ANA2_Combo_Gew.Items.AddRange(New Object() {"nein", "ja"})
        Me.ANA2_Combo_Gew.Location = New System.Drawing.Point(218, 227)
        Me.ANA2_Combo_Gew.Name = "ANA2_Combo_Gew"
        Me.ANA2_Combo_Gew.Size = New System.Drawing.Size(79, 24)
        Me.ANA2_Combo_Gew.TabIndex = 39
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(12, 193)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(201, 16)
        Me.Label10.TabIndex = 38
        Me.Label10.Text = "Gewichtung der Belastungsfläche:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(370, 312)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(101, 26)
        Me.Button2.TabIndex = 37
        Me.Button2.Text = "Abbrechen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(196, 312)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(101, 26)
        Me.Button1.TabIndex = 36
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(370, 84)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(267, 83)
        Me.TextBox3.TabIndex = 35
        Me.TextBox3.Text = "Die Geometrie der Belastungsfläche muss ganzzahlig teilbar zum Rastermaß sein !"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(367, 55)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(57, 16)
        Me.Label9.TabIndex = 34
        Me.Label9.Text = "Hinweis:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(303, 146)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 16)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "[cm]"
        '
        'ANA2_combo_Raster
        '
        Me.ANA2_combo_Raster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_combo_Raster.FormattingEnabled = True
        Me.ANA2_combo_Raster.Items.AddRange(New Object() {"1", "2", "4", "10", "20", "50"})
        Me.ANA2_combo_Raster.Location = New System.Drawing.Point(218, 143)
        Me.ANA2_combo_Raster.Name = "ANA2_combo_Raster"
        Me.ANA2_combo_Raster.Size = New System.Drawing.Size(79, 24)
        Me.ANA2_combo_Raster.TabIndex = 32
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(132, 146)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 16)
        Me.Label7.TabIndex = 31
        Me.Label7.Text = "Rastermass:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(303, 117)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(35, 16)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "[cm]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(303, 88)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "[cm]"
        '
        'ANA2_txt_yLaenge
        '
        Me.ANA2_txt_yLaenge.Location = New System.Drawing.Point(221, 114)
        Me.ANA2_txt_yLaenge.Name = "ANA2_txt_yLaenge"
        Me.ANA2_txt_yLaenge.Size = New System.Drawing.Size(76, 23)
        Me.ANA2_txt_yLaenge.TabIndex = 28
        '
        'ANA2_txt_xBreite
        '
        Me.ANA2_txt_xBreite.Location = New System.Drawing.Point(221, 85)
        Me.ANA2_txt_xBreite.Name = "ANA2_txt_xBreite"
        Me.ANA2_txt_xBreite.Size = New System.Drawing.Size(76, 23)
        Me.ANA2_txt_xBreite.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(90, 117)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(125, 16)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Länge in y-Richutng:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(91, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(124, 16)
        Me.Label3.TabIndex = 25
        Me.Label3.Text = "Breite in x-Richtung:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(153, 16)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Geometrie für x-y-Ebene:"
        '
        'ANA2_txt_Bez
        '
        Me.ANA2_txt_Bez.Location = New System.Drawing.Point(221, 6)
        Me.ANA2_txt_Bez.Name = "ANA2_txt_Bez"
        Me.ANA2_txt_Bez.Size = New System.Drawing.Size(232, 23)
        Me.ANA2_txt_Bez.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(203, 16)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Bezeichnung für Belastungsfläche:"
        '
        'F_ANA_Gen_Belastung_neu_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(645, 350)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ANA2_txt_Gew)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ANA2_Combo_Gew)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TextBox3)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ANA2_combo_Raster)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.ANA2_txt_yLaenge)
        Me.Controls.Add(Me.ANA2_txt_xBreite)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ANA2_txt_Bez)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_Gen_Belastung_neu_"
        Me.Text = "F_ANA_Gen_Belastung_neu_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_Gew As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ANA2_Combo_Gew As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents TextBox3 As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents ANA2_combo_Raster As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_yLaenge As System.Windows.Forms.TextBox
    Friend WithEvents ANA2_txt_xBreite As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_Bez As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
