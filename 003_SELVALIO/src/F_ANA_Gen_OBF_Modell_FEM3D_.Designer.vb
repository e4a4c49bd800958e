<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_Gen_OBF_Modell_FEM3D_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_Gen_OBF_Modell_FEM3D_))
        Me.PicBox_OBF = New System.Windows.Forms.PictureBox()
        Me.Panel_Steuerung = New System.Windows.Forms.Panel()
        Me.Panel_Vernetzung = New System.Windows.Forms.Panel()
        Me.Label_Hinweis_Verf = New System.Windows.Forms.Label()
        Me.Label_Muster = New System.Windows.Forms.Label()
        Me.ComboBox_Muster = New System.Windows.Forms.ComboBox()
        Me.Button_Verfeinern = New System.Windows.Forms.Button()
        Me.Panel_MLT = New System.Windows.Forms.Panel()
        Me.Label_Radius = New System.Windows.Forms.Label()
        Me.TextBox_Radius = New System.Windows.Forms.TextBox()
        Me.Label_Fx = New System.Windows.Forms.Label()
        Me.TextBox_Fx = New System.Windows.Forms.TextBox()
        Me.Label_Fy = New System.Windows.Forms.Label()
        Me.TextBox_Fy = New System.Windows.Forms.TextBox()
        Me.Label_Fz = New System.Windows.Forms.Label()
        Me.TextBox_Fz = New System.Windows.Forms.TextBox()
        Me.Panel_Belastung = New System.Windows.Forms.Panel()
        Me.Label_Hinweis_Bel = New System.Windows.Forms.Label()
        Me.Button_oben = New System.Windows.Forms.Button()
        Me.Button_links = New System.Windows.Forms.Button()
        Me.Button_rechts = New System.Windows.Forms.Button()
        Me.Button_unten = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.PicBox_OBF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Steuerung.SuspendLayout()
        Me.Panel_Vernetzung.SuspendLayout()
        Me.Panel_MLT.SuspendLayout()
        Me.Panel_Belastung.SuspendLayout()
        Me.SuspendLayout()
        '
        'PicBox_OBF
        '
        Me.PicBox_OBF.BackColor = System.Drawing.Color.White
        Me.PicBox_OBF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox_OBF.Location = New System.Drawing.Point(0, 0)
        Me.PicBox_OBF.Name = "PicBox_OBF"
        Me.PicBox_OBF.Size = New System.Drawing.Size(760, 561)
        Me.PicBox_OBF.TabIndex = 0
        Me.PicBox_OBF.TabStop = False
        '
        'Panel_Steuerung
        '
        Me.Panel_Steuerung.Controls.Add(Me.Panel_Vernetzung)
        Me.Panel_Steuerung.Controls.Add(Me.Panel_MLT)
        Me.Panel_Steuerung.Controls.Add(Me.Panel_Belastung)
        Me.Panel_Steuerung.Controls.Add(Me.Button_OK)
        Me.Panel_Steuerung.Controls.Add(Me.Button_Abbrechen)
        Me.Panel_Steuerung.Dock = System.Windows.Forms.DockStyle.Right
        Me.Panel_Steuerung.Location = New System.Drawing.Point(760, 0)
        Me.Panel_Steuerung.Name = "Panel_Steuerung"
        Me.Panel_Steuerung.Size = New System.Drawing.Size(224, 561)
        Me.Panel_Steuerung.TabIndex = 1
        '
        'Panel_Vernetzung
        '
        Me.Panel_Vernetzung.Controls.Add(Me.Label_Hinweis_Verf)
        Me.Panel_Vernetzung.Controls.Add(Me.Label_Muster)
        Me.Panel_Vernetzung.Controls.Add(Me.ComboBox_Muster)
        Me.Panel_Vernetzung.Controls.Add(Me.Button_Verfeinern)
        Me.Panel_Vernetzung.Location = New System.Drawing.Point(6, 330)
        Me.Panel_Vernetzung.Name = "Panel_Vernetzung"
        Me.Panel_Vernetzung.Size = New System.Drawing.Size(212, 150)
        Me.Panel_Vernetzung.TabIndex = 2
        '
        'Label_Hinweis_Verf
        '
        Me.Label_Hinweis_Verf.Location = New System.Drawing.Point(3, 3)
        Me.Label_Hinweis_Verf.Name = "Label_Hinweis_Verf"
        Me.Label_Hinweis_Verf.Size = New System.Drawing.Size(206, 50)
        Me.Label_Hinweis_Verf.TabIndex = 0
        Me.Label_Hinweis_Verf.Text = "Linksklick: Rasterelement wählen, dann das Muster der Teilung."
        '
        'Label_Muster
        '
        Me.Label_Muster.AutoSize = True
        Me.Label_Muster.Location = New System.Drawing.Point(3, 64)
        Me.Label_Muster.Name = "Label_Muster"
        Me.Label_Muster.Size = New System.Drawing.Size(52, 16)
        Me.Label_Muster.TabIndex = 1
        Me.Label_Muster.Text = "Muster:"
        '
        'ComboBox_Muster
        '
        Me.ComboBox_Muster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Muster.FormattingEnabled = True
        Me.ComboBox_Muster.Items.AddRange(New Object() {"T1", "T2", "T3", "T4", "T5", "T6", "T7", "T8", "T9"})
        Me.ComboBox_Muster.Location = New System.Drawing.Point(80, 61)
        Me.ComboBox_Muster.Name = "ComboBox_Muster"
        Me.ComboBox_Muster.Size = New System.Drawing.Size(129, 24)
        Me.ComboBox_Muster.TabIndex = 2
        '
        'Button_Verfeinern
        '
        Me.Button_Verfeinern.Location = New System.Drawing.Point(3, 100)
        Me.Button_Verfeinern.Name = "Button_Verfeinern"
        Me.Button_Verfeinern.Size = New System.Drawing.Size(206, 28)
        Me.Button_Verfeinern.TabIndex = 3
        Me.Button_Verfeinern.Text = "Verfeinern"
        Me.Button_Verfeinern.UseVisualStyleBackColor = True
        '
        'Panel_MLT
        '
        Me.Panel_MLT.Controls.Add(Me.Label_Radius)
        Me.Panel_MLT.Controls.Add(Me.TextBox_Radius)
        Me.Panel_MLT.Controls.Add(Me.Label_Fx)
        Me.Panel_MLT.Controls.Add(Me.TextBox_Fx)
        Me.Panel_MLT.Controls.Add(Me.Label_Fy)
        Me.Panel_MLT.Controls.Add(Me.TextBox_Fy)
        Me.Panel_MLT.Controls.Add(Me.Label_Fz)
        Me.Panel_MLT.Controls.Add(Me.TextBox_Fz)
        Me.Panel_MLT.Location = New System.Drawing.Point(6, 190)
        Me.Panel_MLT.Name = "Panel_MLT"
        Me.Panel_MLT.Size = New System.Drawing.Size(212, 130)
        Me.Panel_MLT.TabIndex = 1
        '
        'Label_Radius
        '
        Me.Label_Radius.AutoSize = True
        Me.Label_Radius.Location = New System.Drawing.Point(3, 6)
        Me.Label_Radius.Name = "Label_Radius"
        Me.Label_Radius.Size = New System.Drawing.Size(76, 16)
        Me.Label_Radius.TabIndex = 0
        Me.Label_Radius.Text = "Radius [m]:"
        '
        'TextBox_Radius
        '
        Me.TextBox_Radius.Location = New System.Drawing.Point(110, 3)
        Me.TextBox_Radius.Name = "TextBox_Radius"
        Me.TextBox_Radius.Size = New System.Drawing.Size(99, 23)
        Me.TextBox_Radius.TabIndex = 1
        '
        'Label_Fx
        '
        Me.Label_Fx.AutoSize = True
        Me.Label_Fx.Location = New System.Drawing.Point(3, 37)
        Me.Label_Fx.Name = "Label_Fx"
        Me.Label_Fx.Size = New System.Drawing.Size(51, 16)
        Me.Label_Fx.TabIndex = 2
        Me.Label_Fx.Text = "x-Wert:"
        '
        'TextBox_Fx
        '
        Me.TextBox_Fx.Location = New System.Drawing.Point(110, 34)
        Me.TextBox_Fx.Name = "TextBox_Fx"
        Me.TextBox_Fx.Size = New System.Drawing.Size(99, 23)
        Me.TextBox_Fx.TabIndex = 3
        '
        'Label_Fy
        '
        Me.Label_Fy.AutoSize = True
        Me.Label_Fy.Location = New System.Drawing.Point(3, 68)
        Me.Label_Fy.Name = "Label_Fy"
        Me.Label_Fy.Size = New System.Drawing.Size(51, 16)
        Me.Label_Fy.TabIndex = 4
        Me.Label_Fy.Text = "y-Wert:"
        '
        'TextBox_Fy
        '
        Me.TextBox_Fy.Location = New System.Drawing.Point(110, 65)
        Me.TextBox_Fy.Name = "TextBox_Fy"
        Me.TextBox_Fy.Size = New System.Drawing.Size(99, 23)
        Me.TextBox_Fy.TabIndex = 5
        '
        'Label_Fz
        '
        Me.Label_Fz.AutoSize = True
        Me.Label_Fz.Location = New System.Drawing.Point(3, 99)
        Me.Label_Fz.Name = "Label_Fz"
        Me.Label_Fz.Size = New System.Drawing.Size(51, 16)
        Me.Label_Fz.TabIndex = 6
        Me.Label_Fz.Text = "z-Wert:"
        '
        'TextBox_Fz
        '
        Me.TextBox_Fz.Location = New System.Drawing.Point(110, 96)
        Me.TextBox_Fz.Name = "TextBox_Fz"
        Me.TextBox_Fz.Size = New System.Drawing.Size(99, 23)
        Me.TextBox_Fz.TabIndex = 7
        '
        'Panel_Belastung
        '
        Me.Panel_Belastung.Controls.Add(Me.Label_Hinweis_Bel)
        Me.Panel_Belastung.Controls.Add(Me.Button_oben)
        Me.Panel_Belastung.Controls.Add(Me.Button_links)
        Me.Panel_Belastung.Controls.Add(Me.Button_rechts)
        Me.Panel_Belastung.Controls.Add(Me.Button_unten)
        Me.Panel_Belastung.Location = New System.Drawing.Point(6, 12)
        Me.Panel_Belastung.Name = "Panel_Belastung"
        Me.Panel_Belastung.Size = New System.Drawing.Size(212, 170)
        Me.Panel_Belastung.TabIndex = 0
        '
        'Label_Hinweis_Bel
        '
        Me.Label_Hinweis_Bel.Location = New System.Drawing.Point(3, 3)
        Me.Label_Hinweis_Bel.Name = "Label_Hinweis_Bel"
        Me.Label_Hinweis_Bel.Size = New System.Drawing.Size(206, 64)
        Me.Label_Hinweis_Bel.TabIndex = 0
        Me.Label_Hinweis_Bel.Text = "Linksklick: Belastung setzen, Rechtsklick: weitere Belastung, Pfeile: verschieben."
        '
        'Button_oben
        '
        Me.Button_oben.Location = New System.Drawing.Point(84, 72)
        Me.Button_oben.Name = "Button_oben"
        Me.Button_oben.Size = New System.Drawing.Size(44, 28)
        Me.Button_oben.TabIndex = 1
        Me.Button_oben.Text = "↑"
        Me.Button_oben.UseVisualStyleBackColor = True
        '
        'Button_links
        '
        Me.Button_links.Location = New System.Drawing.Point(34, 104)
        Me.Button_links.Name = "Button_links"
        Me.Button_links.Size = New System.Drawing.Size(44, 28)
        Me.Button_links.TabIndex = 2
        Me.Button_links.Text = "←"
        Me.Button_links.UseVisualStyleBackColor = True
        '
        'Button_rechts
        '
        Me.Button_rechts.Location = New System.Drawing.Point(134, 104)
        Me.Button_rechts.Name = "Button_rechts"
        Me.Button_rechts.Size = New System.Drawing.Size(44, 28)
        Me.Button_rechts.TabIndex = 3
        Me.Button_rechts.Text = "→"
        Me.Button_rechts.UseVisualStyleBackColor = True
        '
        'Button_unten
        '
        Me.Button_unten.Location = New System.Drawing.Point(84, 136)
        Me.Button_unten.Name = "Button_unten"
        Me.Button_unten.Size = New System.Drawing.Size(44, 28)
        Me.Button_unten.TabIndex = 4
        Me.Button_unten.Text = "↓"
        Me.Button_unten.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_OK.Location = New System.Drawing.Point(6, 522)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(102, 28)
        Me.Button_OK.TabIndex = 3
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button_Abbrechen.Location = New System.Drawing.Point(116, 522)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(102, 28)
        Me.Button_Abbrechen.TabIndex = 4
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_ANA_Gen_OBF_Modell_FEM3D_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(984, 561)
        Me.Controls.Add(Me.PicBox_OBF)
        Me.Controls.Add(Me.Panel_Steuerung)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ANA_Gen_OBF_Modell_FEM3D_"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Oberflächenmodell"
        CType(Me.PicBox_OBF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Steuerung.ResumeLayout(False)
        Me.Panel_Vernetzung.ResumeLayout(False)
        Me.Panel_Vernetzung.PerformLayout()
        Me.Panel_MLT.ResumeLayout(False)
        Me.Panel_MLT.PerformLayout()
        Me.Panel_Belastung.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public WithEvents PicBox_OBF As System.Windows.Forms.PictureBox
    Friend WithEvents Panel_Steuerung As System.Windows.Forms.Panel
    Friend WithEvents Panel_Vernetzung As System.Windows.Forms.Panel
    Friend WithEvents Label_Hinweis_Verf As System.Windows.Forms.Label
    Friend WithEvents Label_Muster As System.Windows.Forms.Label
    Friend WithEvents ComboBox_Muster As System.Windows.Forms.ComboBox
    Friend WithEvents Button_Verfeinern As System.Windows.Forms.Button
    Friend WithEvents Panel_MLT As System.Windows.Forms.Panel
    Friend WithEvents Label_Radius As System.Windows.Forms.Label
    Friend WithEvents TextBox_Radius As System.Windows.Forms.TextBox
    Friend WithEvents Label_Fx As System.Windows.Forms.Label
    Friend WithEvents TextBox_Fx As System.Windows.Forms.TextBox
    Friend WithEvents Label_Fy As System.Windows.Forms.Label
    Friend WithEvents TextBox_Fy As System.Windows.Forms.TextBox
    Friend WithEvents Label_Fz As System.Windows.Forms.Label
    Friend WithEvents TextBox_Fz As System.Windows.Forms.TextBox
    Friend WithEvents Panel_Belastung As System.Windows.Forms.Panel
    Friend WithEvents Label_Hinweis_Bel As System.Windows.Forms.Label
    Friend WithEvents Button_oben As System.Windows.Forms.Button
    Friend WithEvents Button_links As System.Windows.Forms.Button
    Friend WithEvents Button_rechts As System.Windows.Forms.Button
    Friend WithEvents Button_unten As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
