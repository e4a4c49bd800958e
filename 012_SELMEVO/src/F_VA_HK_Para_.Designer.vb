<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_HK_Para_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_HK_Para_))
        Me.VA_Pic_HK_sigmoid = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_HK_sigmoid_x = New System.Windows.Forms.PictureBox()
        Me.VA_Combo_HK = New System.Windows.Forms.ComboBox()
        Me.VA_Label_HK = New System.Windows.Forms.Label()
        Me.VA_TextBox_Emin = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.VA_TextBox_Emax = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.VA_Pic_HK_sigmoid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_HK_sigmoid_x, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VA_Pic_HK_sigmoid
        '
        Me.VA_Pic_HK_sigmoid.BackColor = System.Drawing.Color.White
        Me.VA_Pic_HK_sigmoid.Image = CType(resources.GetObject("VA_Pic_HK_sigmoid.Image"), System.Drawing.Image)
        Me.VA_Pic_HK_sigmoid.Location = New System.Drawing.Point(348, 30)
        Me.VA_Pic_HK_sigmoid.Name = "VA_Pic_HK_sigmoid"
        Me.VA_Pic_HK_sigmoid.Size = New System.Drawing.Size(270, 50)
        Me.VA_Pic_HK_sigmoid.TabIndex = 42
        Me.VA_Pic_HK_sigmoid.TabStop = False
        '
        'VA_Pic_HK_sigmoid_x
        '
        Me.VA_Pic_HK_sigmoid_x.BackColor = System.Drawing.Color.White
        Me.VA_Pic_HK_sigmoid_x.Image = CType(resources.GetObject("VA_Pic_HK_sigmoid_x.Image"), System.Drawing.Image)
        Me.VA_Pic_HK_sigmoid_x.Location = New System.Drawing.Point(348, 86)
        Me.VA_Pic_HK_sigmoid_x.Name = "VA_Pic_HK_sigmoid_x"
        Me.VA_Pic_HK_sigmoid_x.Size = New System.Drawing.Size(270, 50)
        Me.VA_Pic_HK_sigmoid_x.TabIndex = 43
        Me.VA_Pic_HK_sigmoid_x.TabStop = False
        '
        'VA_Combo_HK
        '
        Me.VA_Combo_HK.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.VA_Combo_HK.FormattingEnabled = True
        Me.VA_Combo_HK.Location = New System.Drawing.Point(15, 49)
        Me.VA_Combo_HK.Name = "VA_Combo_HK"
        Me.VA_Combo_HK.Size = New System.Drawing.Size(265, 24)
        Me.VA_Combo_HK.TabIndex = 44
        '
        'VA_Label_HK
        '
        Me.VA_Label_HK.AutoSize = True
        Me.VA_Label_HK.Location = New System.Drawing.Point(12, 30)
        Me.VA_Label_HK.Name = "VA_Label_HK"
        Me.VA_Label_HK.Size = New System.Drawing.Size(257, 16)
        Me.VA_Label_HK.TabIndex = 45
        Me.VA_Label_HK.Text = "Verfahren zur Bestimmung der Parameter :"
        '
        'VA_TextBox_Emin
        '
        Me.VA_TextBox_Emin.Location = New System.Drawing.Point(66, 93)
        Me.VA_TextBox_Emin.Name = "VA_TextBox_Emin"
        Me.VA_TextBox_Emin.Size = New System.Drawing.Size(104, 23)
        Me.VA_TextBox_Emin.TabIndex = 46
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 96)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 16)
        Me.Label1.TabIndex = 47
        Me.Label1.Text = "E_min:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 125)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(51, 16)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "E_max:"
        '
        'VA_TextBox_Emax
        '
        Me.VA_TextBox_Emax.Location = New System.Drawing.Point(66, 122)
        Me.VA_TextBox_Emax.Name = "VA_TextBox_Emax"
        Me.VA_TextBox_Emax.Size = New System.Drawing.Size(104, 23)
        Me.VA_TextBox_Emax.TabIndex = 48
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(176, 96)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 16)
        Me.Label3.TabIndex = 50
        Me.Label3.Text = "[N/mm²]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(176, 125)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 16)
        Me.Label4.TabIndex = 51
        Me.Label4.Text = "[N/mm²]"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(348, 194)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(134, 33)
        Me.Button_OK.TabIndex = 52
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(146, 194)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(134, 33)
        Me.Button_Abbrechen.TabIndex = 53
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_VA_HK_Para_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(630, 250)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.VA_TextBox_Emax)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.VA_TextBox_Emin)
        Me.Controls.Add(Me.VA_Label_HK)
        Me.Controls.Add(Me.VA_Combo_HK)
        Me.Controls.Add(Me.VA_Pic_HK_sigmoid_x)
        Me.Controls.Add(Me.VA_Pic_HK_sigmoid)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_HK_Para_"
        Me.Text = "Hauptkurve - Parameter"
        CType(Me.VA_Pic_HK_sigmoid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_HK_sigmoid_x, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VA_Pic_HK_sigmoid As PictureBox
    Friend WithEvents VA_Pic_HK_sigmoid_x As PictureBox
    Friend WithEvents VA_Combo_HK As ComboBox
    Friend WithEvents VA_Label_HK As Label
    Friend WithEvents VA_TextBox_Emin As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents VA_TextBox_Emax As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
