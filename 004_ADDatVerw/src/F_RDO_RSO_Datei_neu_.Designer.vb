<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RDO_RSO_Datei_neu_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_RSO_Datei_neu_))
        Me.Label_Mat = New System.Windows.Forms.Label()
        Me.ComboBox_Mat = New System.Windows.Forms.ComboBox()
        Me.Label_BerMethode = New System.Windows.Forms.Label()
        Me.ComboBox_BerMethode = New System.Windows.Forms.ComboBox()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Label_Verfahren = New System.Windows.Forms.Label()
        Me.ComboBox_Verf = New System.Windows.Forms.ComboBox()
        Me.Label_Ber_nach = New System.Windows.Forms.Label()
        Me.Label_Oberbau = New System.Windows.Forms.Label()
        Me.ComboBox_Oberbau = New System.Windows.Forms.ComboBox()
        Me.ComboBox_Ber_nach = New System.Windows.Forms.ComboBox()
        Me.TextBox_Name = New System.Windows.Forms.TextBox()
        Me.Label_Bez = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Label_Mat
        '
        Me.Label_Mat.AutoSize = True
        Me.Label_Mat.Location = New System.Drawing.Point(16, 164)
        Me.Label_Mat.Name = "Label_Mat"
        Me.Label_Mat.Size = New System.Drawing.Size(122, 16)
        Me.Label_Mat.TabIndex = 50
        Me.Label_Mat.Text = "Materialdatenbank :"
        '
        'ComboBox_Mat
        '
        Me.ComboBox_Mat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Mat.FormattingEnabled = True
        Me.ComboBox_Mat.Items.AddRange(New Object() {"Multi Layer Theory", "3D FEM"})
        Me.ComboBox_Mat.Location = New System.Drawing.Point(180, 161)
        Me.ComboBox_Mat.Name = "ComboBox_Mat"
        Me.ComboBox_Mat.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox_Mat.TabIndex = 49
        '
        'Label_BerMethode
        '
        Me.Label_BerMethode.AutoSize = True
        Me.Label_BerMethode.Location = New System.Drawing.Point(16, 134)
        Me.Label_BerMethode.Name = "Label_BerMethode"
        Me.Label_BerMethode.Size = New System.Drawing.Size(140, 16)
        Me.Label_BerMethode.TabIndex = 48
        Me.Label_BerMethode.Text = "Berechnungsmethode :"
        '
        'ComboBox_BerMethode
        '
        Me.ComboBox_BerMethode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_BerMethode.FormattingEnabled = True
        Me.ComboBox_BerMethode.Items.AddRange(New Object() {"Multi Layer Theory", "3D FEM"})
        Me.ComboBox_BerMethode.Location = New System.Drawing.Point(180, 131)
        Me.ComboBox_BerMethode.Name = "ComboBox_BerMethode"
        Me.ComboBox_BerMethode.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox_BerMethode.TabIndex = 47
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(255, 210)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(125, 28)
        Me.Button_Abbrechen.TabIndex = 46
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(89, 210)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(125, 28)
        Me.Button_OK.TabIndex = 45
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Label_Verfahren
        '
        Me.Label_Verfahren.AutoSize = True
        Me.Label_Verfahren.Location = New System.Drawing.Point(16, 104)
        Me.Label_Verfahren.Name = "Label_Verfahren"
        Me.Label_Verfahren.Size = New System.Drawing.Size(78, 16)
        Me.Label_Verfahren.TabIndex = 44
        Me.Label_Verfahren.Text = "Verfahren : "
        '
        'ComboBox_Verf
        '
        Me.ComboBox_Verf.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Verf.FormattingEnabled = True
        Me.ComboBox_Verf.Items.AddRange(New Object() {"deterministisch", "probabilistisch"})
        Me.ComboBox_Verf.Location = New System.Drawing.Point(180, 101)
        Me.ComboBox_Verf.Name = "ComboBox_Verf"
        Me.ComboBox_Verf.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox_Verf.TabIndex = 43
        '
        'Label_Ber_nach
        '
        Me.Label_Ber_nach.AutoSize = True
        Me.Label_Ber_nach.Location = New System.Drawing.Point(16, 74)
        Me.Label_Ber_nach.Name = "Label_Ber_nach"
        Me.Label_Ber_nach.Size = New System.Drawing.Size(115, 16)
        Me.Label_Ber_nach.TabIndex = 42
        Me.Label_Ber_nach.Text = "Berechnung nach :"
        '
        'Label_Oberbau
        '
        Me.Label_Oberbau.AutoSize = True
        Me.Label_Oberbau.Location = New System.Drawing.Point(16, 44)
        Me.Label_Oberbau.Name = "Label_Oberbau"
        Me.Label_Oberbau.Size = New System.Drawing.Size(70, 16)
        Me.Label_Oberbau.TabIndex = 41
        Me.Label_Oberbau.Text = "Oberbau : "
        '
        'ComboBox_Oberbau
        '
        Me.ComboBox_Oberbau.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Oberbau.FormattingEnabled = True
        Me.ComboBox_Oberbau.Items.AddRange(New Object() {"Asphaltbauweise", "Betonbauweise"})
        Me.ComboBox_Oberbau.Location = New System.Drawing.Point(180, 41)
        Me.ComboBox_Oberbau.Name = "ComboBox_Oberbau"
        Me.ComboBox_Oberbau.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox_Oberbau.TabIndex = 40
        '
        'ComboBox_Ber_nach
        '
        Me.ComboBox_Ber_nach.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Ber_nach.FormattingEnabled = True
        Me.ComboBox_Ber_nach.Items.AddRange(New Object() {"RDO (Dimensionierung)", "RSO (Substanzbewertung)"})
        Me.ComboBox_Ber_nach.Location = New System.Drawing.Point(180, 71)
        Me.ComboBox_Ber_nach.Name = "ComboBox_Ber_nach"
        Me.ComboBox_Ber_nach.Size = New System.Drawing.Size(200, 24)
        Me.ComboBox_Ber_nach.TabIndex = 39
        '
        'TextBox_Name
        '
        Me.TextBox_Name.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_Name.Location = New System.Drawing.Point(180, 12)
        Me.TextBox_Name.MaxLength = 25
        Me.TextBox_Name.Name = "TextBox_Name"
        Me.TextBox_Name.Size = New System.Drawing.Size(279, 23)
        Me.TextBox_Name.TabIndex = 38
        '
        'Label_Bez
        '
        Me.Label_Bez.AutoSize = True
        Me.Label_Bez.Location = New System.Drawing.Point(16, 15)
        Me.Label_Bez.Name = "Label_Bez"
        Me.Label_Bez.Size = New System.Drawing.Size(158, 16)
        Me.Label_Bez.TabIndex = 37
        Me.Label_Bez.Text = "Bezeichnung/Dateiname : "
        '
        'F_RDO_RSO_Datei_neu_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(494, 262)
        Me.Controls.Add(Me.Label_Mat)
        Me.Controls.Add(Me.ComboBox_Mat)
        Me.Controls.Add(Me.Label_BerMethode)
        Me.Controls.Add(Me.ComboBox_BerMethode)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_Verfahren)
        Me.Controls.Add(Me.ComboBox_Verf)
        Me.Controls.Add(Me.Label_Ber_nach)
        Me.Controls.Add(Me.Label_Oberbau)
        Me.Controls.Add(Me.ComboBox_Oberbau)
        Me.Controls.Add(Me.ComboBox_Ber_nach)
        Me.Controls.Add(Me.TextBox_Name)
        Me.Controls.Add(Me.Label_Bez)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RDO_RSO_Datei_neu_"
        Me.Text = "F_RDO_RSO_Datei_neu_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents Label_Mat As Label
    Public WithEvents ComboBox_Mat As ComboBox
    Friend WithEvents Label_BerMethode As Label
    Public WithEvents ComboBox_BerMethode As ComboBox
    Friend WithEvents Button_Abbrechen As Button
    Friend WithEvents Button_OK As Button
    Friend WithEvents Label_Verfahren As Label
    Public WithEvents ComboBox_Verf As ComboBox
    Friend WithEvents Label_Ber_nach As Label
    Friend WithEvents Label_Oberbau As Label
    Friend WithEvents ComboBox_Oberbau As ComboBox
    Public WithEvents ComboBox_Ber_nach As ComboBox
    Public WithEvents TextBox_Name As TextBox
    Friend WithEvents Label_Bez As Label
End Class
