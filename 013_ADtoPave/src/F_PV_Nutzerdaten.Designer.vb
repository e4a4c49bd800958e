<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PV_Nutzerdaten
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PV_Nutzerdaten))
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.PicBox_Logo = New System.Windows.Forms.PictureBox()
        Me.LabelLogo = New System.Windows.Forms.Label()
        Me.Text_Bearbeiter = New System.Windows.Forms.TextBox()
        Me.Label_Adr = New System.Windows.Forms.Label()
        Me.PicBox_Add = New System.Windows.Forms.PictureBox()
        Me.PicBox_Del = New System.Windows.Forms.PictureBox()
        CType(Me.PicBox_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Add, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Del, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(298, 434)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(120, 30)
        Me.Button_OK.TabIndex = 18
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'PicBox_Logo
        '
        Me.PicBox_Logo.BackColor = System.Drawing.Color.White
        Me.PicBox_Logo.Location = New System.Drawing.Point(12, 247)
        Me.PicBox_Logo.Name = "PicBox_Logo"
        Me.PicBox_Logo.Size = New System.Drawing.Size(150, 150)
        Me.PicBox_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicBox_Logo.TabIndex = 16
        Me.PicBox_Logo.TabStop = False
        '
        'LabelLogo
        '
        Me.LabelLogo.AutoSize = True
        Me.LabelLogo.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelLogo.Location = New System.Drawing.Point(12, 228)
        Me.LabelLogo.Name = "LabelLogo"
        Me.LabelLogo.Size = New System.Drawing.Size(82, 16)
        Me.LabelLogo.TabIndex = 15
        Me.LabelLogo.Text = "Firmenlogo:"
        '
        'Text_Bearbeiter
        '
        Me.Text_Bearbeiter.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Text_Bearbeiter.Location = New System.Drawing.Point(12, 28)
        Me.Text_Bearbeiter.Multiline = True
        Me.Text_Bearbeiter.Name = "Text_Bearbeiter"
        Me.Text_Bearbeiter.Size = New System.Drawing.Size(406, 179)
        Me.Text_Bearbeiter.TabIndex = 14
        '
        'Label_Adr
        '
        Me.Label_Adr.AutoSize = True
        Me.Label_Adr.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Adr.Location = New System.Drawing.Point(12, 9)
        Me.Label_Adr.Name = "Label_Adr"
        Me.Label_Adr.Size = New System.Drawing.Size(228, 16)
        Me.Label_Adr.TabIndex = 13
        Me.Label_Adr.Text = "Firmenbezeichnung und Anschrift:"
        '
        'PicBox_Add
        '
        Me.PicBox_Add.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Add.Image = CType(resources.GetObject("PicBox_Add.Image"), System.Drawing.Image)
        Me.PicBox_Add.Location = New System.Drawing.Point(215, 247)
        Me.PicBox_Add.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Add.Name = "PicBox_Add"
        Me.PicBox_Add.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Add.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Add.TabIndex = 20
        Me.PicBox_Add.TabStop = False
        '
        'PicBox_Del
        '
        Me.PicBox_Del.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Del.Image = CType(resources.GetObject("PicBox_Del.Image"), System.Drawing.Image)
        Me.PicBox_Del.Location = New System.Drawing.Point(258, 247)
        Me.PicBox_Del.Margin = New System.Windows.Forms.Padding(15, 3, 3, 3)
        Me.PicBox_Del.Name = "PicBox_Del"
        Me.PicBox_Del.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Del.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Del.TabIndex = 21
        Me.PicBox_Del.TabStop = False
        '
        'F_PV_Nutzerdaten
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 476)
        Me.Controls.Add(Me.PicBox_Del)
        Me.Controls.Add(Me.PicBox_Add)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.PicBox_Logo)
        Me.Controls.Add(Me.LabelLogo)
        Me.Controls.Add(Me.Text_Bearbeiter)
        Me.Controls.Add(Me.Label_Adr)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_PV_Nutzerdaten"
        Me.Text = "Nutzerdaten"
        CType(Me.PicBox_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Add, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Del, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button_OK As Button
    Friend WithEvents PicBox_Logo As PictureBox
    Friend WithEvents LabelLogo As Label
    Friend WithEvents Text_Bearbeiter As TextBox
    Friend WithEvents Label_Adr As Label
    Friend WithEvents PicBox_Add As PictureBox
    Friend WithEvents PicBox_Del As PictureBox
End Class
