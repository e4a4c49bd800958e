<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_Gen_Belastung_Eingabe_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_Gen_Belastung_Eingabe_))
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ANA_txt_Bez = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ANA2_label_Gew_Einheit = New System.Windows.Forms.Label()
        Me.ANA_txt_Gew = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ANA_combo_Gew = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.ANA2_label_zWert = New System.Windows.Forms.Label()
        Me.ANA2_label_yWert = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ANA_txt_zWert = New System.Windows.Forms.TextBox()
        Me.ANA_txt_yWert = New System.Windows.Forms.TextBox()
        Me.ANA2_label_xWert = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ANA_ComboBelAusw = New System.Windows.Forms.ComboBox()
        Me.ANA_txt_xWert = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ANA_txt_yKoord = New System.Windows.Forms.TextBox()
        Me.ANA_txt_xKoord = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ANA_txt_RNr = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_Loeschen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(18, 15)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(84, 16)
        Me.Label11.TabIndex = 55
        Me.Label11.Text = "Bezeichnung:"
        '
        'ANA_txt_Bez
        '
        Me.ANA_txt_Bez.Location = New System.Drawing.Point(154, 12)
        Me.ANA_txt_Bez.Name = "ANA_txt_Bez"
        Me.ANA_txt_Bez.ReadOnly = True
        Me.ANA_txt_Bez.Size = New System.Drawing.Size(141, 23)
        Me.ANA_txt_Bez.TabIndex = 54
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(18, 191)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(119, 16)
        Me.Label12.TabIndex = 53
        Me.Label12.Text = "Gewichtungsbezug:"
        '
        'ANA2_label_Gew_Einheit
        '
        Me.ANA2_label_Gew_Einheit.AutoSize = True
        Me.ANA2_label_Gew_Einheit.Location = New System.Drawing.Point(266, 191)
        Me.ANA2_label_Gew_Einheit.Name = "ANA2_label_Gew_Einheit"
        Me.ANA2_label_Gew_Einheit.Size = New System.Drawing.Size(23, 16)
        Me.ANA2_label_Gew_Einheit.TabIndex = 52
        Me.ANA2_label_Gew_Einheit.Text = "[-]"
        '
        'ANA_txt_Gew
        '
        Me.ANA_txt_Gew.Location = New System.Drawing.Point(154, 188)
        Me.ANA_txt_Gew.Name = "ANA_txt_Gew"
        Me.ANA_txt_Gew.ReadOnly = True
        Me.ANA_txt_Gew.Size = New System.Drawing.Size(106, 23)
        Me.ANA_txt_Gew.TabIndex = 51
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 161)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(114, 16)
        Me.Label8.TabIndex = 50
        Me.Label8.Text = "Index Gewichtung:"
        '
        'ANA_combo_Gew
        '
        Me.ANA_combo_Gew.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA_combo_Gew.FormattingEnabled = True
        Me.ANA_combo_Gew.Items.AddRange(New Object() {"nein", "ja"})
        Me.ANA_combo_Gew.Location = New System.Drawing.Point(154, 158)
        Me.ANA_combo_Gew.Name = "ANA_combo_Gew"
        Me.ANA_combo_Gew.Size = New System.Drawing.Size(106, 24)
        Me.ANA_combo_Gew.TabIndex = 49
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(21, 315)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(81, 24)
        Me.Button_OK.TabIndex = 48
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(251, 315)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(81, 24)
        Me.Button_Abbrechen.TabIndex = 47
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'ANA2_label_zWert
        '
        Me.ANA2_label_zWert.AutoSize = True
        Me.ANA2_label_zWert.Location = New System.Drawing.Point(266, 278)
        Me.ANA2_label_zWert.Name = "ANA2_label_zWert"
        Me.ANA2_label_zWert.Size = New System.Drawing.Size(23, 16)
        Me.ANA2_label_zWert.TabIndex = 46
        Me.ANA2_label_zWert.Text = "[-]"
        '
        'ANA2_label_yWert
        '
        Me.ANA2_label_yWert.AutoSize = True
        Me.ANA2_label_yWert.Location = New System.Drawing.Point(266, 249)
        Me.ANA2_label_yWert.Name = "ANA2_label_yWert"
        Me.ANA2_label_yWert.Size = New System.Drawing.Size(23, 16)
        Me.ANA2_label_yWert.TabIndex = 45
        Me.ANA2_label_yWert.Text = "[-]"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(18, 278)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(52, 16)
        Me.Label10.TabIndex = 44
        Me.Label10.Text = "z-Wert:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(18, 249)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(52, 16)
        Me.Label9.TabIndex = 43
        Me.Label9.Text = "y-Wert:"
        '
        'ANA_txt_zWert
        '
        Me.ANA_txt_zWert.Location = New System.Drawing.Point(154, 275)
        Me.ANA_txt_zWert.Name = "ANA_txt_zWert"
        Me.ANA_txt_zWert.Size = New System.Drawing.Size(106, 23)
        Me.ANA_txt_zWert.TabIndex = 42
        '
        'ANA_txt_yWert
        '
        Me.ANA_txt_yWert.Location = New System.Drawing.Point(154, 246)
        Me.ANA_txt_yWert.Name = "ANA_txt_yWert"
        Me.ANA_txt_yWert.Size = New System.Drawing.Size(106, 23)
        Me.ANA_txt_yWert.TabIndex = 41
        '
        'ANA2_label_xWert
        '
        Me.ANA2_label_xWert.AutoSize = True
        Me.ANA2_label_xWert.Location = New System.Drawing.Point(266, 220)
        Me.ANA2_label_xWert.Name = "ANA2_label_xWert"
        Me.ANA2_label_xWert.Size = New System.Drawing.Size(23, 16)
        Me.ANA2_label_xWert.TabIndex = 40
        Me.ANA2_label_xWert.Text = "[-]"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(18, 220)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 16)
        Me.Label7.TabIndex = 39
        Me.Label7.Text = "x-Wert:"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 131)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(112, 16)
        Me.Label6.TabIndex = 38
        Me.Label6.Text = "Art der Belastung:"
        '
        'ANA_ComboBelAusw
        '
        Me.ANA_ComboBelAusw.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA_ComboBelAusw.FormattingEnabled = True
        Me.ANA_ComboBelAusw.Items.AddRange(New Object() {"Spannung", "Verschiebung"})
        Me.ANA_ComboBelAusw.Location = New System.Drawing.Point(154, 128)
        Me.ANA_ComboBelAusw.Name = "ANA_ComboBelAusw"
        Me.ANA_ComboBelAusw.Size = New System.Drawing.Size(141, 24)
        Me.ANA_ComboBelAusw.TabIndex = 37
        '
        'ANA_txt_xWert
        '
        Me.ANA_txt_xWert.Location = New System.Drawing.Point(154, 217)
        Me.ANA_txt_xWert.Name = "ANA_txt_xWert"
        Me.ANA_txt_xWert.Size = New System.Drawing.Size(106, 23)
        Me.ANA_txt_xWert.TabIndex = 36
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(107, 16)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "y-Koord. Punkt 1:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(266, 102)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 16)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "[m]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(266, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 16)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "[m]"
        '
        'ANA_txt_yKoord
        '
        Me.ANA_txt_yKoord.Location = New System.Drawing.Point(154, 99)
        Me.ANA_txt_yKoord.Name = "ANA_txt_yKoord"
        Me.ANA_txt_yKoord.ReadOnly = True
        Me.ANA_txt_yKoord.Size = New System.Drawing.Size(106, 23)
        Me.ANA_txt_yKoord.TabIndex = 32
        '
        'ANA_txt_xKoord
        '
        Me.ANA_txt_xKoord.Location = New System.Drawing.Point(154, 70)
        Me.ANA_txt_xKoord.Name = "ANA_txt_xKoord"
        Me.ANA_txt_xKoord.ReadOnly = True
        Me.ANA_txt_xKoord.Size = New System.Drawing.Size(106, 23)
        Me.ANA_txt_xKoord.TabIndex = 31
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 73)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(107, 16)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "x-Koord. Punkt 1:"
        '
        'ANA_txt_RNr
        '
        Me.ANA_txt_RNr.Location = New System.Drawing.Point(154, 41)
        Me.ANA_txt_RNr.Name = "ANA_txt_RNr"
        Me.ANA_txt_RNr.ReadOnly = True
        Me.ANA_txt_RNr.Size = New System.Drawing.Size(141, 23)
        Me.ANA_txt_RNr.TabIndex = 29
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(130, 16)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Raster Belastung Nr.:"
        '
        'Button_Loeschen
        '
        Me.Button_Loeschen.Location = New System.Drawing.Point(134, 315)
        Me.Button_Loeschen.Name = "Button_Loeschen"
        Me.Button_Loeschen.Size = New System.Drawing.Size(81, 24)
        Me.Button_Loeschen.TabIndex = 56
        Me.Button_Loeschen.Text = "Löschen"
        Me.Button_Loeschen.UseVisualStyleBackColor = True
        '
        'F_ANA_Gen_Belastung_Eingabe_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(344, 357)
        Me.Controls.Add(Me.Button_Loeschen)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.ANA_txt_Bez)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.ANA2_label_Gew_Einheit)
        Me.Controls.Add(Me.ANA_txt_Gew)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.ANA_combo_Gew)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.ANA2_label_zWert)
        Me.Controls.Add(Me.ANA2_label_yWert)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.ANA_txt_zWert)
        Me.Controls.Add(Me.ANA_txt_yWert)
        Me.Controls.Add(Me.ANA2_label_xWert)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ANA_ComboBelAusw)
        Me.Controls.Add(Me.ANA_txt_xWert)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ANA_txt_yKoord)
        Me.Controls.Add(Me.ANA_txt_xKoord)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ANA_txt_RNr)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_Gen_Belastung_Eingabe_"
        Me.Text = "F_ANA_Gen_Belastung_Eingabe_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label11 As Label
    Friend WithEvents ANA_txt_Bez As TextBox
    Friend WithEvents Label12 As Label
    Friend WithEvents ANA2_label_Gew_Einheit As Label
    Friend WithEvents ANA_txt_Gew As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents ANA_combo_Gew As ComboBox
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
    Friend WithEvents ANA2_label_zWert As Label
    Friend WithEvents ANA2_label_yWert As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents ANA_txt_zWert As TextBox
    Friend WithEvents ANA_txt_yWert As TextBox
    Friend WithEvents ANA2_label_xWert As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents ANA_ComboBelAusw As ComboBox
    Friend WithEvents ANA_txt_xWert As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents ANA_txt_yKoord As TextBox
    Friend WithEvents ANA_txt_xKoord As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ANA_txt_RNr As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Button_Loeschen As Button
End Class
