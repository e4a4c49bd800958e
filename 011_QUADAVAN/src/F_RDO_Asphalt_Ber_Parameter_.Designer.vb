<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RDO_Asphalt_Ber_Parameter_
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
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich. Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_Asphalt_Ber_Parameter_))
        Me.GroupBox_BerErm = New System.Windows.Forms.GroupBox()
        Me.CheckBox_NW_HGT = New System.Windows.Forms.CheckBox()
        Me.CheckBox_TErm = New System.Windows.Forms.CheckBox()
        Me.GroupBox_Optimierung = New System.Windows.Forms.GroupBox()
        Me.Check_keineZwE = New System.Windows.Forms.CheckBox()
        Me.Check_BerBeschl = New System.Windows.Forms.CheckBox()
        Me.Button_Standardwerte = New System.Windows.Forms.Button()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.GroupBox_BerSteif = New System.Windows.Forms.GroupBox()
        Me.TextBox_g = New System.Windows.Forms.TextBox()
        Me.check_g = New System.Windows.Forms.CheckBox()
        Me.Check_kryo = New System.Windows.Forms.CheckBox()
        Me.Check_Ber_Frequ_Asp = New System.Windows.Forms.CheckBox()
        Me.Check_SModul_ToB = New System.Windows.Forms.CheckBox()
        Me.Label197 = New System.Windows.Forms.Label()
        Me.TextBox_Frequenz = New System.Windows.Forms.TextBox()
        Me.GroupBox_QDZ = New System.Windows.Forms.GroupBox()
        Me.Label_QDZ = New System.Windows.Forms.Label()
        Me.Combo_QDZ = New System.Windows.Forms.ComboBox()
        Me.GroupBox_Bel_Para = New System.Windows.Forms.GroupBox()
        Me.DIM_label_Sig = New System.Windows.Forms.Label()
        Me.Label200 = New System.Windows.Forms.Label()
        Me.TextBox_Sig = New System.Windows.Forms.TextBox()
        Me.TextBox_R = New System.Windows.Forms.TextBox()
        Me.Radio_Sigkonstant = New System.Windows.Forms.RadioButton()
        Me.Radio_Rkonstant = New System.Windows.Forms.RadioButton()
        Me.Label_Kontaktspannung = New System.Windows.Forms.Label()
        Me.GroupBox_BerErm.SuspendLayout()
        Me.GroupBox_Optimierung.SuspendLayout()
        Me.GroupBox_BerSteif.SuspendLayout()
        Me.GroupBox_QDZ.SuspendLayout()
        Me.GroupBox_Bel_Para.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox_BerErm
        '
        Me.GroupBox_BerErm.Controls.Add(Me.CheckBox_NW_HGT)
        Me.GroupBox_BerErm.Controls.Add(Me.CheckBox_TErm)
        Me.GroupBox_BerErm.Location = New System.Drawing.Point(12, 344)
        Me.GroupBox_BerErm.Name = "GroupBox_BerErm"
        Me.GroupBox_BerErm.Size = New System.Drawing.Size(657, 96)
        Me.GroupBox_BerErm.TabIndex = 29
        Me.GroupBox_BerErm.TabStop = False
        Me.GroupBox_BerErm.Text = "Berechnungsoptionen Ermüdung"
        '
        'CheckBox_NW_HGT
        '
        Me.CheckBox_NW_HGT.AutoSize = True
        Me.CheckBox_NW_HGT.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_NW_HGT.Location = New System.Drawing.Point(162, 58)
        Me.CheckBox_NW_HGT.Name = "CheckBox_NW_HGT"
        Me.CheckBox_NW_HGT.Size = New System.Drawing.Size(465, 20)
        Me.CheckBox_NW_HGT.TabIndex = 6
        Me.CheckBox_NW_HGT.Text = "Nachweis HGT nach RDO 09/21 durchführen (wenn deaktiviert nach RDO 09)"
        Me.CheckBox_NW_HGT.UseVisualStyleBackColor = True
        '
        'CheckBox_TErm
        '
        Me.CheckBox_TErm.AutoSize = True
        Me.CheckBox_TErm.Enabled = False
        Me.CheckBox_TErm.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CheckBox_TErm.Location = New System.Drawing.Point(162, 32)
        Me.CheckBox_TErm.Name = "CheckBox_TErm"
        Me.CheckBox_TErm.Size = New System.Drawing.Size(395, 20)
        Me.CheckBox_TErm.TabIndex = 5
        Me.CheckBox_TErm.Text = "Temperaturabhängigkeit der Ermüdungsfunktion berücksichtigen"
        Me.CheckBox_TErm.UseVisualStyleBackColor = True
        '
        'GroupBox_Optimierung
        '
        Me.GroupBox_Optimierung.Controls.Add(Me.Check_keineZwE)
        Me.GroupBox_Optimierung.Controls.Add(Me.Check_BerBeschl)
        Me.GroupBox_Optimierung.Location = New System.Drawing.Point(12, 446)
        Me.GroupBox_Optimierung.Name = "GroupBox_Optimierung"
        Me.GroupBox_Optimierung.Size = New System.Drawing.Size(657, 84)
        Me.GroupBox_Optimierung.TabIndex = 28
        Me.GroupBox_Optimierung.TabStop = False
        Me.GroupBox_Optimierung.Text = "Optimierungsoptionen"
        '
        'Check_keineZwE
        '
        Me.Check_keineZwE.AutoSize = True
        Me.Check_keineZwE.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_keineZwE.Location = New System.Drawing.Point(162, 48)
        Me.Check_keineZwE.Name = "Check_keineZwE"
        Me.Check_keineZwE.Size = New System.Drawing.Size(232, 20)
        Me.Check_keineZwE.TabIndex = 6
        Me.Check_keineZwE.Text = "Zwischenergebnisse nicht ausgeben"
        Me.Check_keineZwE.UseVisualStyleBackColor = True
        '
        'Check_BerBeschl
        '
        Me.Check_BerBeschl.AutoSize = True
        Me.Check_BerBeschl.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_BerBeschl.Location = New System.Drawing.Point(162, 22)
        Me.Check_BerBeschl.Name = "Check_BerBeschl"
        Me.Check_BerBeschl.Size = New System.Drawing.Size(193, 20)
        Me.Check_BerBeschl.TabIndex = 5
        Me.Check_BerBeschl.Text = "Berechnungen beschleunigen"
        Me.Check_BerBeschl.UseVisualStyleBackColor = True
        '
        'Button_Standardwerte
        '
        Me.Button_Standardwerte.Location = New System.Drawing.Point(12, 553)
        Me.Button_Standardwerte.Name = "Button_Standardwerte"
        Me.Button_Standardwerte.Size = New System.Drawing.Size(219, 30)
        Me.Button_Standardwerte.TabIndex = 27
        Me.Button_Standardwerte.Text = "Button1"
        Me.Button_Standardwerte.UseVisualStyleBackColor = True
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.Location = New System.Drawing.Point(562, 553)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(108, 30)
        Me.Button_Schliessen.TabIndex = 26
        Me.Button_Schliessen.Text = "Button1"
        Me.Button_Schliessen.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(448, 553)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(108, 30)
        Me.Button_OK.TabIndex = 25
        Me.Button_OK.Text = "Button1"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'GroupBox_BerSteif
        '
        Me.GroupBox_BerSteif.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_BerSteif.Controls.Add(Me.TextBox_g)
        Me.GroupBox_BerSteif.Controls.Add(Me.check_g)
        Me.GroupBox_BerSteif.Controls.Add(Me.Check_kryo)
        Me.GroupBox_BerSteif.Controls.Add(Me.Check_Ber_Frequ_Asp)
        Me.GroupBox_BerSteif.Controls.Add(Me.Check_SModul_ToB)
        Me.GroupBox_BerSteif.Controls.Add(Me.Label197)
        Me.GroupBox_BerSteif.Controls.Add(Me.TextBox_Frequenz)
        Me.GroupBox_BerSteif.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_BerSteif.Location = New System.Drawing.Point(12, 208)
        Me.GroupBox_BerSteif.Name = "GroupBox_BerSteif"
        Me.GroupBox_BerSteif.Size = New System.Drawing.Size(658, 130)
        Me.GroupBox_BerSteif.TabIndex = 24
        Me.GroupBox_BerSteif.TabStop = False
        Me.GroupBox_BerSteif.Text = "Berechnungsoptionen der Steifigkeiten"
        '
        'TextBox_g
        '
        Me.TextBox_g.Enabled = False
        Me.TextBox_g.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_g.Location = New System.Drawing.Point(404, 99)
        Me.TextBox_g.Name = "TextBox_g"
        Me.TextBox_g.Size = New System.Drawing.Size(88, 23)
        Me.TextBox_g.TabIndex = 14
        Me.TextBox_g.Text = "9,81"
        '
        'check_g
        '
        Me.check_g.AutoSize = True
        Me.check_g.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.check_g.Location = New System.Drawing.Point(162, 102)
        Me.check_g.Name = "check_g"
        Me.check_g.Size = New System.Drawing.Size(236, 20)
        Me.check_g.TabIndex = 13
        Me.check_g.Text = "Normfallbeschleunigung g anpassen "
        Me.check_g.UseVisualStyleBackColor = True
        '
        'Check_kryo
        '
        Me.Check_kryo.AutoSize = True
        Me.Check_kryo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_kryo.Location = New System.Drawing.Point(162, 76)
        Me.Check_kryo.Name = "Check_kryo"
        Me.Check_kryo.Size = New System.Drawing.Size(369, 20)
        Me.Check_kryo.TabIndex = 4
        Me.Check_kryo.Text = "Berücksichtigung der kryogenen Zugdehnungen deaktivieren"
        Me.Check_kryo.UseVisualStyleBackColor = True
        '
        'Check_Ber_Frequ_Asp
        '
        Me.Check_Ber_Frequ_Asp.AutoSize = True
        Me.Check_Ber_Frequ_Asp.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_Ber_Frequ_Asp.Location = New System.Drawing.Point(162, 24)
        Me.Check_Ber_Frequ_Asp.Name = "Check_Ber_Frequ_Asp"
        Me.Check_Ber_Frequ_Asp.Size = New System.Drawing.Size(330, 20)
        Me.Check_Ber_Frequ_Asp.TabIndex = 12
        Me.Check_Ber_Frequ_Asp.Text = "Berechnungsfrequenz der Asphaltschichten anpassen"
        Me.Check_Ber_Frequ_Asp.UseVisualStyleBackColor = True
        '
        'Check_SModul_ToB
        '
        Me.Check_SModul_ToB.AutoSize = True
        Me.Check_SModul_ToB.Checked = True
        Me.Check_SModul_ToB.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Check_SModul_ToB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_SModul_ToB.Location = New System.Drawing.Point(162, 50)
        Me.Check_SModul_ToB.Name = "Check_SModul_ToB"
        Me.Check_SModul_ToB.Size = New System.Drawing.Size(450, 20)
        Me.Check_SModul_ToB.TabIndex = 11
        Me.Check_SModul_ToB.Text = "Schichtmodul der ToB und FSS über Schichtdicke und EV2-Wert anpassen"
        Me.Check_SModul_ToB.UseVisualStyleBackColor = True
        '
        'Label197
        '
        Me.Label197.AutoSize = True
        Me.Label197.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label197.Location = New System.Drawing.Point(558, 25)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(22, 16)
        Me.Label197.TabIndex = 10
        Me.Label197.Text = "Hz"
        '
        'TextBox_Frequenz
        '
        Me.TextBox_Frequenz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Frequenz.Location = New System.Drawing.Point(512, 22)
        Me.TextBox_Frequenz.Name = "TextBox_Frequenz"
        Me.TextBox_Frequenz.Size = New System.Drawing.Size(40, 23)
        Me.TextBox_Frequenz.TabIndex = 9
        Me.TextBox_Frequenz.Text = "10"
        '
        'GroupBox_QDZ
        '
        Me.GroupBox_QDZ.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_QDZ.Controls.Add(Me.Label_QDZ)
        Me.GroupBox_QDZ.Controls.Add(Me.Combo_QDZ)
        Me.GroupBox_QDZ.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_QDZ.Location = New System.Drawing.Point(12, 129)
        Me.GroupBox_QDZ.Name = "GroupBox_QDZ"
        Me.GroupBox_QDZ.Size = New System.Drawing.Size(658, 73)
        Me.GroupBox_QDZ.TabIndex = 23
        Me.GroupBox_QDZ.TabStop = False
        Me.GroupBox_QDZ.Text = "Querdehnzahl"
        '
        'Label_QDZ
        '
        Me.Label_QDZ.AutoSize = True
        Me.Label_QDZ.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_QDZ.Location = New System.Drawing.Point(7, 30)
        Me.Label_QDZ.Name = "Label_QDZ"
        Me.Label_QDZ.Size = New System.Drawing.Size(124, 16)
        Me.Label_QDZ.TabIndex = 8
        Me.Label_QDZ.Text = "Art der Berechnung:"
        '
        'Combo_QDZ
        '
        Me.Combo_QDZ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_QDZ.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Combo_QDZ.FormattingEnabled = True
        Me.Combo_QDZ.Items.AddRange(New Object() {"nach Witzack", "aus Tabelle Befestigungsaufbau"})
        Me.Combo_QDZ.Location = New System.Drawing.Point(162, 27)
        Me.Combo_QDZ.Name = "Combo_QDZ"
        Me.Combo_QDZ.Size = New System.Drawing.Size(250, 24)
        Me.Combo_QDZ.TabIndex = 1
        '
        'GroupBox_Bel_Para
        '
        Me.GroupBox_Bel_Para.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GroupBox_Bel_Para.Controls.Add(Me.DIM_label_Sig)
        Me.GroupBox_Bel_Para.Controls.Add(Me.Label200)
        Me.GroupBox_Bel_Para.Controls.Add(Me.TextBox_Sig)
        Me.GroupBox_Bel_Para.Controls.Add(Me.TextBox_R)
        Me.GroupBox_Bel_Para.Controls.Add(Me.Radio_Sigkonstant)
        Me.GroupBox_Bel_Para.Controls.Add(Me.Radio_Rkonstant)
        Me.GroupBox_Bel_Para.Controls.Add(Me.Label_Kontaktspannung)
        Me.GroupBox_Bel_Para.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Bel_Para.Location = New System.Drawing.Point(12, 12)
        Me.GroupBox_Bel_Para.Name = "GroupBox_Bel_Para"
        Me.GroupBox_Bel_Para.Size = New System.Drawing.Size(658, 111)
        Me.GroupBox_Bel_Para.TabIndex = 22
        Me.GroupBox_Bel_Para.TabStop = False
        Me.GroupBox_Bel_Para.Text = "Belastungsparameter"
        '
        'DIM_label_Sig
        '
        Me.DIM_label_Sig.AutoSize = True
        Me.DIM_label_Sig.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.DIM_label_Sig.Location = New System.Drawing.Point(382, 70)
        Me.DIM_label_Sig.Name = "DIM_label_Sig"
        Me.DIM_label_Sig.Size = New System.Drawing.Size(32, 16)
        Me.DIM_label_Sig.TabIndex = 11
        Me.DIM_label_Sig.Text = "MPa"
        '
        'Label200
        '
        Me.Label200.AutoSize = True
        Me.Label200.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label200.Location = New System.Drawing.Point(382, 41)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(30, 16)
        Me.Label200.TabIndex = 10
        Me.Label200.Text = "mm"
        '
        'TextBox_Sig
        '
        Me.TextBox_Sig.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Sig.Location = New System.Drawing.Point(310, 67)
        Me.TextBox_Sig.Name = "TextBox_Sig"
        Me.TextBox_Sig.Size = New System.Drawing.Size(66, 23)
        Me.TextBox_Sig.TabIndex = 9
        Me.TextBox_Sig.Text = "0,8"
        '
        'TextBox_R
        '
        Me.TextBox_R.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_R.Location = New System.Drawing.Point(310, 38)
        Me.TextBox_R.Name = "TextBox_R"
        Me.TextBox_R.Size = New System.Drawing.Size(66, 23)
        Me.TextBox_R.TabIndex = 8
        Me.TextBox_R.Text = "150"
        '
        'Radio_Sigkonstant
        '
        Me.Radio_Sigkonstant.AutoSize = True
        Me.Radio_Sigkonstant.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio_Sigkonstant.Location = New System.Drawing.Point(164, 68)
        Me.Radio_Sigkonstant.Name = "Radio_Sigkonstant"
        Me.Radio_Sigkonstant.Size = New System.Drawing.Size(114, 20)
        Me.Radio_Sigkonstant.TabIndex = 7
        Me.Radio_Sigkonstant.Text = "Sigma konstant"
        Me.Radio_Sigkonstant.UseVisualStyleBackColor = True
        '
        'Radio_Rkonstant
        '
        Me.Radio_Rkonstant.AutoSize = True
        Me.Radio_Rkonstant.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio_Rkonstant.Location = New System.Drawing.Point(164, 39)
        Me.Radio_Rkonstant.Name = "Radio_Rkonstant"
        Me.Radio_Rkonstant.Size = New System.Drawing.Size(86, 20)
        Me.Radio_Rkonstant.TabIndex = 6
        Me.Radio_Rkonstant.Text = "R konstant"
        Me.Radio_Rkonstant.UseVisualStyleBackColor = True
        '
        'Label_Kontaktspannung
        '
        Me.Label_Kontaktspannung.AutoSize = True
        Me.Label_Kontaktspannung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Kontaktspannung.Location = New System.Drawing.Point(160, 19)
        Me.Label_Kontaktspannung.Name = "Label_Kontaktspannung"
        Me.Label_Kontaktspannung.Size = New System.Drawing.Size(247, 16)
        Me.Label_Kontaktspannung.TabIndex = 5
        Me.Label_Kontaktspannung.Text = "Berechnung der Radkontaktspannung mit:"
        '
        'F_RDO_Asphalt_Ber_Parameter_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(687, 597)
        Me.Controls.Add(Me.GroupBox_BerErm)
        Me.Controls.Add(Me.GroupBox_Optimierung)
        Me.Controls.Add(Me.Button_Standardwerte)
        Me.Controls.Add(Me.Button_Schliessen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.GroupBox_BerSteif)
        Me.Controls.Add(Me.GroupBox_QDZ)
        Me.Controls.Add(Me.GroupBox_Bel_Para)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RDO_Asphalt_Ber_Parameter_"
        Me.Text = "F_RDO_Asphalt_Ber_Parameter_"
        Me.GroupBox_BerErm.ResumeLayout(False)
        Me.GroupBox_BerErm.PerformLayout()
        Me.GroupBox_Optimierung.ResumeLayout(False)
        Me.GroupBox_Optimierung.PerformLayout()
        Me.GroupBox_BerSteif.ResumeLayout(False)
        Me.GroupBox_BerSteif.PerformLayout()
        Me.GroupBox_QDZ.ResumeLayout(False)
        Me.GroupBox_QDZ.PerformLayout()
        Me.GroupBox_Bel_Para.ResumeLayout(False)
        Me.GroupBox_Bel_Para.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents GroupBox_BerErm As GroupBox
    Friend WithEvents CheckBox_NW_HGT As CheckBox
    Friend WithEvents CheckBox_TErm As CheckBox
    Friend WithEvents GroupBox_Optimierung As GroupBox
    Friend WithEvents Check_keineZwE As CheckBox
    Friend WithEvents Check_BerBeschl As CheckBox
    Friend WithEvents Button_Standardwerte As Button
    Friend WithEvents Button_Schliessen As Button
    Friend WithEvents Button_OK As Button
    Friend WithEvents GroupBox_BerSteif As GroupBox
    Friend WithEvents TextBox_g As TextBox
    Friend WithEvents check_g As CheckBox
    Friend WithEvents Check_kryo As CheckBox
    Friend WithEvents Check_Ber_Frequ_Asp As CheckBox
    Friend WithEvents Check_SModul_ToB As CheckBox
    Friend WithEvents Label197 As Label
    Friend WithEvents TextBox_Frequenz As TextBox
    Friend WithEvents GroupBox_QDZ As GroupBox
    Friend WithEvents Label_QDZ As Label
    Friend WithEvents Combo_QDZ As ComboBox
    Friend WithEvents GroupBox_Bel_Para As GroupBox
    Friend WithEvents DIM_label_Sig As Label
    Friend WithEvents Label200 As Label
    Friend WithEvents TextBox_Sig As TextBox
    Friend WithEvents TextBox_R As TextBox
    Friend WithEvents Radio_Sigkonstant As RadioButton
    Friend WithEvents Radio_Rkonstant As RadioButton
    Friend WithEvents Label_Kontaktspannung As Label
End Class
