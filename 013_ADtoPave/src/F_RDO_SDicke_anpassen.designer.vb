<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_RDO_SDicke_anpassen
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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

    'Hinweis: Die folgende Prozedur ist für den Windows-Formular-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RDO_SDicke_anpassen))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.TextBox = New System.Windows.Forms.TextBox()
        Me.TextBox_ErmStatus = New System.Windows.Forms.TextBox()
        Me.Label_ErmStatus = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbruch = New System.Windows.Forms.Button()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 13)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(82, 86)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 19
        Me.PictureBox1.TabStop = False
        '
        'TextBox
        '
        Me.TextBox.BackColor = System.Drawing.Color.White
        Me.TextBox.Location = New System.Drawing.Point(121, 13)
        Me.TextBox.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox.Multiline = True
        Me.TextBox.Name = "TextBox"
        Me.TextBox.ReadOnly = True
        Me.TextBox.Size = New System.Drawing.Size(473, 115)
        Me.TextBox.TabIndex = 20
        '
        'TextBox_ErmStatus
        '
        Me.TextBox_ErmStatus.Location = New System.Drawing.Point(295, 154)
        Me.TextBox_ErmStatus.Name = "TextBox_ErmStatus"
        Me.TextBox_ErmStatus.Size = New System.Drawing.Size(88, 23)
        Me.TextBox_ErmStatus.TabIndex = 21
        '
        'Label_ErmStatus
        '
        Me.Label_ErmStatus.AutoSize = True
        Me.Label_ErmStatus.Location = New System.Drawing.Point(118, 157)
        Me.Label_ErmStatus.Name = "Label_ErmStatus"
        Me.Label_ErmStatus.Size = New System.Drawing.Size(171, 16)
        Me.Label_ErmStatus.TabIndex = 22
        Me.Label_ErmStatus.Text = "max. zul. Ermüdungsstatus :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(389, 157)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(30, 16)
        Me.Label1.TabIndex = 23
        Me.Label1.Text = "[%]"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(155, 221)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(105, 30)
        Me.Button_OK.TabIndex = 24
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbruch
        '
        Me.Button_Abbruch.Location = New System.Drawing.Point(392, 221)
        Me.Button_Abbruch.Name = "Button_Abbruch"
        Me.Button_Abbruch.Size = New System.Drawing.Size(105, 30)
        Me.Button_Abbruch.TabIndex = 25
        Me.Button_Abbruch.Text = "Abbrechen"
        Me.Button_Abbruch.UseVisualStyleBackColor = True
        '
        'F_RDO_SDicke_anpassen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(618, 263)
        Me.Controls.Add(Me.Button_Abbruch)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label_ErmStatus)
        Me.Controls.Add(Me.TextBox_ErmStatus)
        Me.Controls.Add(Me.TextBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RDO_SDicke_anpassen"
        Me.Text = "Schichtdickenanpassung Asphalttragschicht"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Public WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_ErmStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label_ErmStatus As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbruch As System.Windows.Forms.Button
End Class
