<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_MDB_Hinweis_SModul_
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

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Hinweis_SModul_))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label_korSmodul = New System.Windows.Forms.Label()
        Me.Hinw_txt_SModul_Kor = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label_berSModul = New System.Windows.Forms.Label()
        Me.Label_SDicke = New System.Windows.Forms.Label()
        Me.Hinw_txt_SModul_Ber = New System.Windows.Forms.TextBox()
        Me.Hinw_txt_SDicke = New System.Windows.Forms.TextBox()
        Me.Hinw_txt_MatKen = New System.Windows.Forms.TextBox()
        Me.Label_Bez = New System.Windows.Forms.Label()
        Me.Hinw_txt_MatBez = New System.Windows.Forms.TextBox()
        Me.Label_Mat = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(571, 149)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(240, 29)
        Me.Button2.TabIndex = 75
        Me.Button2.Text = "korrigieren"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(435, 155)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 16)
        Me.Label9.TabIndex = 74
        Me.Label9.Text = "[N/mm²]"
        '
        'Label_korSmodul
        '
        Me.Label_korSmodul.AutoSize = True
        Me.Label_korSmodul.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_korSmodul.Location = New System.Drawing.Point(166, 155)
        Me.Label_korSmodul.Name = "Label_korSmodul"
        Me.Label_korSmodul.Size = New System.Drawing.Size(150, 16)
        Me.Label_korSmodul.TabIndex = 73
        Me.Label_korSmodul.Text = "Korrektur Schichtmodul :"
        '
        'Hinw_txt_SModul_Kor
        '
        Me.Hinw_txt_SModul_Kor.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinw_txt_SModul_Kor.Location = New System.Drawing.Point(354, 152)
        Me.Hinw_txt_SModul_Kor.Name = "Hinw_txt_SModul_Kor"
        Me.Hinw_txt_SModul_Kor.Size = New System.Drawing.Size(75, 23)
        Me.Hinw_txt_SModul_Kor.TabIndex = 72
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(435, 126)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(56, 16)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "[N/mm²]"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(435, 97)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 16)
        Me.Label6.TabIndex = 70
        Me.Label6.Text = "[mm]"
        '
        'Label_berSModul
        '
        Me.Label_berSModul.AutoSize = True
        Me.Label_berSModul.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_berSModul.Location = New System.Drawing.Point(166, 126)
        Me.Label_berSModul.Name = "Label_berSModul"
        Me.Label_berSModul.Size = New System.Drawing.Size(169, 16)
        Me.Label_berSModul.TabIndex = 69
        Me.Label_berSModul.Text = "berechneter Schichtmodul :"
        '
        'Label_SDicke
        '
        Me.Label_SDicke.AutoSize = True
        Me.Label_SDicke.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_SDicke.Location = New System.Drawing.Point(166, 97)
        Me.Label_SDicke.Name = "Label_SDicke"
        Me.Label_SDicke.Size = New System.Drawing.Size(90, 16)
        Me.Label_SDicke.TabIndex = 68
        Me.Label_SDicke.Text = "Schichtdicke :"
        '
        'Hinw_txt_SModul_Ber
        '
        Me.Hinw_txt_SModul_Ber.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinw_txt_SModul_Ber.Location = New System.Drawing.Point(354, 123)
        Me.Hinw_txt_SModul_Ber.Name = "Hinw_txt_SModul_Ber"
        Me.Hinw_txt_SModul_Ber.ReadOnly = True
        Me.Hinw_txt_SModul_Ber.Size = New System.Drawing.Size(75, 23)
        Me.Hinw_txt_SModul_Ber.TabIndex = 67
        '
        'Hinw_txt_SDicke
        '
        Me.Hinw_txt_SDicke.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinw_txt_SDicke.Location = New System.Drawing.Point(354, 94)
        Me.Hinw_txt_SDicke.Name = "Hinw_txt_SDicke"
        Me.Hinw_txt_SDicke.ReadOnly = True
        Me.Hinw_txt_SDicke.Size = New System.Drawing.Size(75, 23)
        Me.Hinw_txt_SDicke.TabIndex = 66
        '
        'Hinw_txt_MatKen
        '
        Me.Hinw_txt_MatKen.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinw_txt_MatKen.Location = New System.Drawing.Point(354, 65)
        Me.Hinw_txt_MatKen.Name = "Hinw_txt_MatKen"
        Me.Hinw_txt_MatKen.ReadOnly = True
        Me.Hinw_txt_MatKen.Size = New System.Drawing.Size(75, 23)
        Me.Hinw_txt_MatKen.TabIndex = 65
        '
        'Label_Bez
        '
        Me.Label_Bez.AutoSize = True
        Me.Label_Bez.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bez.Location = New System.Drawing.Point(166, 39)
        Me.Label_Bez.Name = "Label_Bez"
        Me.Label_Bez.Size = New System.Drawing.Size(84, 16)
        Me.Label_Bez.TabIndex = 64
        Me.Label_Bez.Text = "Bezeichung :"
        '
        'Hinw_txt_MatBez
        '
        Me.Hinw_txt_MatBez.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Hinw_txt_MatBez.Location = New System.Drawing.Point(354, 36)
        Me.Hinw_txt_MatBez.Name = "Hinw_txt_MatBez"
        Me.Hinw_txt_MatBez.ReadOnly = True
        Me.Hinw_txt_MatBez.Size = New System.Drawing.Size(133, 23)
        Me.Hinw_txt_MatBez.TabIndex = 63
        '
        'Label_Mat
        '
        Me.Label_Mat.AutoSize = True
        Me.Label_Mat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Mat.Location = New System.Drawing.Point(166, 68)
        Me.Label_Mat.Name = "Label_Mat"
        Me.Label_Mat.Size = New System.Drawing.Size(62, 16)
        Me.Label_Mat.TabIndex = 62
        Me.Label_Mat.Text = "Material :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(121, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(244, 16)
        Me.Label1.TabIndex = 61
        Me.Label1.Text = "Bitte berechneten Schichtmodul prüfen ! "
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button1.Location = New System.Drawing.Point(571, 113)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(240, 29)
        Me.Button1.TabIndex = 60
        Me.Button1.Text = "ber. Schichtmodul übernehmen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(14, 14)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(70, 70)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 59
        Me.PictureBox1.TabStop = False
        '
        'F_MDB_Hinweis_SModul_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(824, 192)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label_korSmodul)
        Me.Controls.Add(Me.Hinw_txt_SModul_Kor)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label_berSModul)
        Me.Controls.Add(Me.Label_SDicke)
        Me.Controls.Add(Me.Hinw_txt_SModul_Ber)
        Me.Controls.Add(Me.Hinw_txt_SDicke)
        Me.Controls.Add(Me.Hinw_txt_MatKen)
        Me.Controls.Add(Me.Label_Bez)
        Me.Controls.Add(Me.Hinw_txt_MatBez)
        Me.Controls.Add(Me.Label_Mat)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_Hinweis_SModul_"
        Me.Text = "F_MDB_Hinweis_SModul_"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button2 As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label_korSmodul As Label
    Friend WithEvents Hinw_txt_SModul_Kor As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents Label_berSModul As Label
    Friend WithEvents Label_SDicke As Label
    Friend WithEvents Hinw_txt_SModul_Ber As TextBox
    Friend WithEvents Hinw_txt_SDicke As TextBox
    Friend WithEvents Hinw_txt_MatKen As TextBox
    Friend WithEvents Label_Bez As Label
    Friend WithEvents Hinw_txt_MatBez As TextBox
    Friend WithEvents Label_Mat As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents Button1 As Button
    Friend WithEvents PictureBox1 As PictureBox
End Class
