<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RStO_DTV_variabel_bearbeiten_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RStO_DTV_variabel_bearbeiten_))
        Me.TabControl_DTV = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Button_Abbruch = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.CheckBox_Zuwachs_Jahr1 = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_DTV_Zuwachs = New System.Windows.Forms.Label()
        Me.TextBox_DTV_Zuwachs = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBox_DTV_Start = New System.Windows.Forms.TextBox()
        Me.Label_DTV_Start = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Button_Prog_uebernehmen = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button_Prog_berechnen = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TextBox_DTV_Steigerung_Prognose = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TextBox_DTV_Jahr_Y = New System.Windows.Forms.TextBox()
        Me.TextBox_Jahr_Y = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_DTV_Jahr_X = New System.Windows.Forms.TextBox()
        Me.TextBox_Jahr_X = New System.Windows.Forms.TextBox()
        Me.TabControl_DTV.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl_DTV
        '
        Me.TabControl_DTV.Controls.Add(Me.TabPage1)
        Me.TabControl_DTV.Controls.Add(Me.TabPage2)
        Me.TabControl_DTV.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl_DTV.Location = New System.Drawing.Point(0, 0)
        Me.TabControl_DTV.Name = "TabControl_DTV"
        Me.TabControl_DTV.SelectedIndex = 0
        Me.TabControl_DTV.Size = New System.Drawing.Size(394, 243)
        Me.TabControl_DTV.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Button_Abbruch)
        Me.TabPage1.Controls.Add(Me.Button_OK)
        Me.TabPage1.Controls.Add(Me.CheckBox_Zuwachs_Jahr1)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.Label_DTV_Zuwachs)
        Me.TabPage1.Controls.Add(Me.TextBox_DTV_Zuwachs)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.TextBox_DTV_Start)
        Me.TabPage1.Controls.Add(Me.Label_DTV_Start)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(386, 214)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "DTV(SV)"
        '
        'Button_Abbruch
        '
        Me.Button_Abbruch.Location = New System.Drawing.Point(209, 156)
        Me.Button_Abbruch.Name = "Button_Abbruch"
        Me.Button_Abbruch.Size = New System.Drawing.Size(121, 29)
        Me.Button_Abbruch.TabIndex = 8
        Me.Button_Abbruch.Text = "Abbrechen"
        Me.Button_Abbruch.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(59, 156)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(121, 29)
        Me.Button_OK.TabIndex = 7
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'CheckBox_Zuwachs_Jahr1
        '
        Me.CheckBox_Zuwachs_Jahr1.AutoSize = True
        Me.CheckBox_Zuwachs_Jahr1.Location = New System.Drawing.Point(147, 84)
        Me.CheckBox_Zuwachs_Jahr1.Name = "CheckBox_Zuwachs_Jahr1"
        Me.CheckBox_Zuwachs_Jahr1.Size = New System.Drawing.Size(150, 20)
        Me.CheckBox_Zuwachs_Jahr1.TabIndex = 6
        Me.CheckBox_Zuwachs_Jahr1.Text = "Steigerung ab 1. Jahr"
        Me.CheckBox_Zuwachs_Jahr1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(283, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.Label2.TabIndex = 5
        Me.Label2.Text = "[%]"
        '
        'Label_DTV_Zuwachs
        '
        Me.Label_DTV_Zuwachs.AutoSize = True
        Me.Label_DTV_Zuwachs.Location = New System.Drawing.Point(8, 58)
        Me.Label_DTV_Zuwachs.Name = "Label_DTV_Zuwachs"
        Me.Label_DTV_Zuwachs.Size = New System.Drawing.Size(133, 16)
        Me.Label_DTV_Zuwachs.TabIndex = 4
        Me.Label_DTV_Zuwachs.Text = "Steigerung DTV(SV) :"
        '
        'TextBox_DTV_Zuwachs
        '
        Me.TextBox_DTV_Zuwachs.Location = New System.Drawing.Point(147, 55)
        Me.TextBox_DTV_Zuwachs.Name = "TextBox_DTV_Zuwachs"
        Me.TextBox_DTV_Zuwachs.Size = New System.Drawing.Size(130, 23)
        Me.TextBox_DTV_Zuwachs.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(283, 29)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(47, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "[Kfz/d]"
        '
        'TextBox_DTV_Start
        '
        Me.TextBox_DTV_Start.Location = New System.Drawing.Point(147, 26)
        Me.TextBox_DTV_Start.Name = "TextBox_DTV_Start"
        Me.TextBox_DTV_Start.Size = New System.Drawing.Size(130, 23)
        Me.TextBox_DTV_Start.TabIndex = 1
        '
        'Label_DTV_Start
        '
        Me.Label_DTV_Start.AutoSize = True
        Me.Label_DTV_Start.Location = New System.Drawing.Point(8, 29)
        Me.Label_DTV_Start.Name = "Label_DTV_Start"
        Me.Label_DTV_Start.Size = New System.Drawing.Size(67, 16)
        Me.Label_DTV_Start.TabIndex = 0
        Me.Label_DTV_Start.Text = "DTV(SV) :"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage2.Controls.Add(Me.Button_Prog_uebernehmen)
        Me.TabPage2.Controls.Add(Me.Label8)
        Me.TabPage2.Controls.Add(Me.Button_Prog_berechnen)
        Me.TabPage2.Controls.Add(Me.Label7)
        Me.TabPage2.Controls.Add(Me.TextBox_DTV_Steigerung_Prognose)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.TextBox_DTV_Jahr_Y)
        Me.TabPage2.Controls.Add(Me.TextBox_Jahr_Y)
        Me.TabPage2.Controls.Add(Me.Label4)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.TextBox_DTV_Jahr_X)
        Me.TabPage2.Controls.Add(Me.TextBox_Jahr_X)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(386, 214)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Prognosedaten"
        '
        'Button_Prog_uebernehmen
        '
        Me.Button_Prog_uebernehmen.Location = New System.Drawing.Point(258, 146)
        Me.Button_Prog_uebernehmen.Name = "Button_Prog_uebernehmen"
        Me.Button_Prog_uebernehmen.Size = New System.Drawing.Size(93, 23)
        Me.Button_Prog_uebernehmen.TabIndex = 16
        Me.Button_Prog_uebernehmen.Text = "übernehmen"
        Me.Button_Prog_uebernehmen.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(222, 120)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(30, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "[%]"
        '
        'Button_Prog_berechnen
        '
        Me.Button_Prog_berechnen.Location = New System.Drawing.Point(258, 117)
        Me.Button_Prog_berechnen.Name = "Button_Prog_berechnen"
        Me.Button_Prog_berechnen.Size = New System.Drawing.Size(93, 23)
        Me.Button_Prog_berechnen.TabIndex = 14
        Me.Button_Prog_berechnen.Text = "berechnen"
        Me.Button_Prog_berechnen.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 120)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(133, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Steigerung DTV(SV) :"
        '
        'TextBox_DTV_Steigerung_Prognose
        '
        Me.TextBox_DTV_Steigerung_Prognose.Location = New System.Drawing.Point(161, 117)
        Me.TextBox_DTV_Steigerung_Prognose.Name = "TextBox_DTV_Steigerung_Prognose"
        Me.TextBox_DTV_Steigerung_Prognose.Size = New System.Drawing.Size(55, 23)
        Me.TextBox_DTV_Steigerung_Prognose.TabIndex = 12
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(266, 25)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 16)
        Me.Label6.TabIndex = 11
        Me.Label6.Text = "DTV(SV)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(184, 25)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.TabIndex = 10
        Me.Label5.Text = "Jahr"
        '
        'TextBox_DTV_Jahr_Y
        '
        Me.TextBox_DTV_Jahr_Y.Location = New System.Drawing.Point(251, 73)
        Me.TextBox_DTV_Jahr_Y.Name = "TextBox_DTV_Jahr_Y"
        Me.TextBox_DTV_Jahr_Y.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_DTV_Jahr_Y.TabIndex = 9
        '
        'TextBox_Jahr_Y
        '
        Me.TextBox_Jahr_Y.Location = New System.Drawing.Point(161, 73)
        Me.TextBox_Jahr_Y.Name = "TextBox_Jahr_Y"
        Me.TextBox_Jahr_Y.Size = New System.Drawing.Size(84, 23)
        Me.TextBox_Jahr_Y.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 76)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(124, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "DTV(SV) im Jahr Y :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 47)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(125, 16)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "DTV(SV) im Jahr X :"
        '
        'TextBox_DTV_Jahr_X
        '
        Me.TextBox_DTV_Jahr_X.Location = New System.Drawing.Point(251, 44)
        Me.TextBox_DTV_Jahr_X.Name = "TextBox_DTV_Jahr_X"
        Me.TextBox_DTV_Jahr_X.Size = New System.Drawing.Size(100, 23)
        Me.TextBox_DTV_Jahr_X.TabIndex = 5
        '
        'TextBox_Jahr_X
        '
        Me.TextBox_Jahr_X.Location = New System.Drawing.Point(161, 44)
        Me.TextBox_Jahr_X.Name = "TextBox_Jahr_X"
        Me.TextBox_Jahr_X.Size = New System.Drawing.Size(84, 23)
        Me.TextBox_Jahr_X.TabIndex = 4
        '
        'F_RStO_DTV_variabel_bearbeiten_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(394, 243)
        Me.Controls.Add(Me.TabControl_DTV)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RStO_DTV_variabel_bearbeiten_"
        Me.Text = "F_RStO_DTV_variabel_bearbeiten_"
        Me.TabControl_DTV.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl_DTV As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Button_Abbruch As Button
    Friend WithEvents Button_OK As Button
    Friend WithEvents CheckBox_Zuwachs_Jahr1 As CheckBox
    Friend WithEvents Label2 As Label
    Friend WithEvents Label_DTV_Zuwachs As Label
    Friend WithEvents TextBox_DTV_Zuwachs As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_DTV_Start As TextBox
    Friend WithEvents Label_DTV_Start As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Button_Prog_uebernehmen As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Button_Prog_berechnen As Button
    Friend WithEvents Label7 As Label
    Friend WithEvents TextBox_DTV_Steigerung_Prognose As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents TextBox_DTV_Jahr_Y As TextBox
    Friend WithEvents TextBox_Jahr_Y As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents TextBox_DTV_Jahr_X As TextBox
    Friend WithEvents TextBox_Jahr_X As TextBox
End Class
