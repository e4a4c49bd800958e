<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AD_Chart_AOption_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AD_Chart_AOption_))
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.Skallierung = New System.Windows.Forms.TabPage()
        Me.CheckBox_yHilfsgitter = New System.Windows.Forms.CheckBox()
        Me.CheckBox_xHilfsgitter = New System.Windows.Forms.CheckBox()
        Me.xMin_txt = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.yInt_txt = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.xMax_txt = New System.Windows.Forms.TextBox()
        Me.xInt_txt = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.yMin_txt = New System.Windows.Forms.TextBox()
        Me.yMax_txt = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Beschriftung = New System.Windows.Forms.TabPage()
        Me.TextBox_yAT = New System.Windows.Forms.TextBox()
        Me.TextBox_xAT = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Num_Legende = New System.Windows.Forms.NumericUpDown()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Num_AT_y = New System.Windows.Forms.NumericUpDown()
        Me.Num_AT_x = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.pix = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Num_AB_y = New System.Windows.Forms.NumericUpDown()
        Me.Num_AB_x = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.Skallierung.SuspendLayout()
        Me.Beschriftung.SuspendLayout()
        CType(Me.Num_Legende, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_AT_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_AT_x, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_AB_y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Num_AB_x, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Skallierung)
        Me.TabControl1.Controls.Add(Me.Beschriftung)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(262, 377)
        Me.TabControl1.TabIndex = 17
        '
        'Skallierung
        '
        Me.Skallierung.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Skallierung.Controls.Add(Me.CheckBox_yHilfsgitter)
        Me.Skallierung.Controls.Add(Me.CheckBox_xHilfsgitter)
        Me.Skallierung.Controls.Add(Me.xMin_txt)
        Me.Skallierung.Controls.Add(Me.Label8)
        Me.Skallierung.Controls.Add(Me.Label1)
        Me.Skallierung.Controls.Add(Me.yInt_txt)
        Me.Skallierung.Controls.Add(Me.Label2)
        Me.Skallierung.Controls.Add(Me.Label7)
        Me.Skallierung.Controls.Add(Me.xMax_txt)
        Me.Skallierung.Controls.Add(Me.xInt_txt)
        Me.Skallierung.Controls.Add(Me.Label3)
        Me.Skallierung.Controls.Add(Me.Button1)
        Me.Skallierung.Controls.Add(Me.Label6)
        Me.Skallierung.Controls.Add(Me.Label4)
        Me.Skallierung.Controls.Add(Me.yMin_txt)
        Me.Skallierung.Controls.Add(Me.yMax_txt)
        Me.Skallierung.Controls.Add(Me.Label5)
        Me.Skallierung.Location = New System.Drawing.Point(4, 22)
        Me.Skallierung.Name = "Skallierung"
        Me.Skallierung.Padding = New System.Windows.Forms.Padding(3)
        Me.Skallierung.Size = New System.Drawing.Size(254, 351)
        Me.Skallierung.TabIndex = 0
        Me.Skallierung.Text = "Skallierung"
        '
        'CheckBox_yHilfsgitter
        '
        Me.CheckBox_yHilfsgitter.AutoSize = True
        Me.CheckBox_yHilfsgitter.Location = New System.Drawing.Point(49, 259)
        Me.CheckBox_yHilfsgitter.Name = "CheckBox_yHilfsgitter"
        Me.CheckBox_yHilfsgitter.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox_yHilfsgitter.TabIndex = 16
        Me.CheckBox_yHilfsgitter.Text = "Hilfsgitterlinien"
        Me.CheckBox_yHilfsgitter.UseVisualStyleBackColor = True
        '
        'CheckBox_xHilfsgitter
        '
        Me.CheckBox_xHilfsgitter.AutoSize = True
        Me.CheckBox_xHilfsgitter.Location = New System.Drawing.Point(49, 114)
        Me.CheckBox_xHilfsgitter.Name = "CheckBox_xHilfsgitter"
        Me.CheckBox_xHilfsgitter.Size = New System.Drawing.Size(96, 17)
        Me.CheckBox_xHilfsgitter.TabIndex = 15
        Me.CheckBox_xHilfsgitter.Text = "Hilfsgitterlinien"
        Me.CheckBox_xHilfsgitter.UseVisualStyleBackColor = True
        '
        'xMin_txt
        '
        Me.xMin_txt.Location = New System.Drawing.Point(49, 27)
        Me.xMin_txt.Name = "xMin_txt"
        Me.xMin_txt.Size = New System.Drawing.Size(108, 21)
        Me.xMin_txt.TabIndex = 1
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 233)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(28, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Int :"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "x-Achse"
        '
        'yInt_txt
        '
        Me.yInt_txt.Location = New System.Drawing.Point(49, 230)
        Me.yInt_txt.Name = "yInt_txt"
        Me.yInt_txt.Size = New System.Drawing.Size(108, 21)
        Me.yInt_txt.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 30)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Min :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 88)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(28, 13)
        Me.Label7.TabIndex = 12
        Me.Label7.Text = "Int :"
        '
        'xMax_txt
        '
        Me.xMax_txt.Location = New System.Drawing.Point(49, 56)
        Me.xMax_txt.Name = "xMax_txt"
        Me.xMax_txt.Size = New System.Drawing.Size(108, 21)
        Me.xMax_txt.TabIndex = 3
        '
        'xInt_txt
        '
        Me.xInt_txt.Location = New System.Drawing.Point(49, 85)
        Me.xInt_txt.Name = "xInt_txt"
        Me.xInt_txt.Size = New System.Drawing.Size(108, 21)
        Me.xInt_txt.TabIndex = 11
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 59)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Max :"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(92, 298)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(65, 27)
        Me.Button1.TabIndex = 10
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(6, 148)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(46, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "y-Achse"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 204)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(34, 13)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Max :"
        '
        'yMin_txt
        '
        Me.yMin_txt.Location = New System.Drawing.Point(49, 172)
        Me.yMin_txt.Name = "yMin_txt"
        Me.yMin_txt.Size = New System.Drawing.Size(108, 21)
        Me.yMin_txt.TabIndex = 6
        '
        'yMax_txt
        '
        Me.yMax_txt.Location = New System.Drawing.Point(49, 201)
        Me.yMax_txt.Name = "yMax_txt"
        Me.yMax_txt.Size = New System.Drawing.Size(108, 21)
        Me.yMax_txt.TabIndex = 8
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 175)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(30, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Min :"
        '
        'Beschriftung
        '
        Me.Beschriftung.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Beschriftung.Controls.Add(Me.TextBox_yAT)
        Me.Beschriftung.Controls.Add(Me.TextBox_xAT)
        Me.Beschriftung.Controls.Add(Me.Label18)
        Me.Beschriftung.Controls.Add(Me.Num_Legende)
        Me.Beschriftung.Controls.Add(Me.Label19)
        Me.Beschriftung.Controls.Add(Me.Label20)
        Me.Beschriftung.Controls.Add(Me.Button2)
        Me.Beschriftung.Controls.Add(Me.Label13)
        Me.Beschriftung.Controls.Add(Me.Label14)
        Me.Beschriftung.Controls.Add(Me.Label15)
        Me.Beschriftung.Controls.Add(Me.Num_AT_y)
        Me.Beschriftung.Controls.Add(Me.Num_AT_x)
        Me.Beschriftung.Controls.Add(Me.Label16)
        Me.Beschriftung.Controls.Add(Me.Label17)
        Me.Beschriftung.Controls.Add(Me.Label12)
        Me.Beschriftung.Controls.Add(Me.pix)
        Me.Beschriftung.Controls.Add(Me.Label11)
        Me.Beschriftung.Controls.Add(Me.Num_AB_y)
        Me.Beschriftung.Controls.Add(Me.Num_AB_x)
        Me.Beschriftung.Controls.Add(Me.Label10)
        Me.Beschriftung.Controls.Add(Me.Label9)
        Me.Beschriftung.Location = New System.Drawing.Point(4, 22)
        Me.Beschriftung.Name = "Beschriftung"
        Me.Beschriftung.Padding = New System.Windows.Forms.Padding(3)
        Me.Beschriftung.Size = New System.Drawing.Size(254, 351)
        Me.Beschriftung.TabIndex = 1
        Me.Beschriftung.Text = "Beschriftung"
        '
        'TextBox_yAT
        '
        Me.TextBox_yAT.Location = New System.Drawing.Point(9, 207)
        Me.TextBox_yAT.Name = "TextBox_yAT"
        Me.TextBox_yAT.Size = New System.Drawing.Size(231, 21)
        Me.TextBox_yAT.TabIndex = 21
        '
        'TextBox_xAT
        '
        Me.TextBox_xAT.Location = New System.Drawing.Point(9, 149)
        Me.TextBox_xAT.Name = "TextBox_xAT"
        Me.TextBox_xAT.Size = New System.Drawing.Size(231, 21)
        Me.TextBox_xAT.TabIndex = 20
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(137, 266)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 13)
        Me.Label18.TabIndex = 19
        Me.Label18.Text = "pt"
        '
        'Num_Legende
        '
        Me.Num_Legende.Location = New System.Drawing.Point(74, 264)
        Me.Num_Legende.Name = "Num_Legende"
        Me.Num_Legende.Size = New System.Drawing.Size(57, 21)
        Me.Num_Legende.TabIndex = 18
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(6, 266)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(35, 13)
        Me.Label19.TabIndex = 17
        Me.Label19.Text = "Nr.1 :"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 241)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(55, 13)
        Me.Label20.TabIndex = 16
        Me.Label20.Text = "Legende :"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(91, 298)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(65, 27)
        Me.Button2.TabIndex = 15
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(137, 180)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 14
        Me.Label13.Text = "pt"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(137, 122)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(17, 13)
        Me.Label14.TabIndex = 13
        Me.Label14.Text = "pt"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 180)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(53, 13)
        Me.Label15.TabIndex = 12
        Me.Label15.Text = "y-Achse :"
        '
        'Num_AT_y
        '
        Me.Num_AT_y.Location = New System.Drawing.Point(74, 178)
        Me.Num_AT_y.Name = "Num_AT_y"
        Me.Num_AT_y.Size = New System.Drawing.Size(57, 21)
        Me.Num_AT_y.TabIndex = 11
        '
        'Num_AT_x
        '
        Me.Num_AT_x.Location = New System.Drawing.Point(74, 120)
        Me.Num_AT_x.Name = "Num_AT_x"
        Me.Num_AT_x.Size = New System.Drawing.Size(57, 21)
        Me.Num_AT_x.TabIndex = 10
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 122)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(53, 13)
        Me.Label16.TabIndex = 9
        Me.Label16.Text = "x-Achse :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 97)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(67, 13)
        Me.Label17.TabIndex = 8
        Me.Label17.Text = "Achsentitel :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(137, 57)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 13)
        Me.Label12.TabIndex = 7
        Me.Label12.Text = "pt"
        '
        'pix
        '
        Me.pix.AutoSize = True
        Me.pix.Location = New System.Drawing.Point(137, 28)
        Me.pix.Name = "pix"
        Me.pix.Size = New System.Drawing.Size(17, 13)
        Me.pix.TabIndex = 6
        Me.pix.Text = "pt"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 57)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 13)
        Me.Label11.TabIndex = 5
        Me.Label11.Text = "y-Achse :"
        '
        'Num_AB_y
        '
        Me.Num_AB_y.Location = New System.Drawing.Point(74, 55)
        Me.Num_AB_y.Name = "Num_AB_y"
        Me.Num_AB_y.Size = New System.Drawing.Size(57, 21)
        Me.Num_AB_y.TabIndex = 4
        '
        'Num_AB_x
        '
        Me.Num_AB_x.Location = New System.Drawing.Point(74, 26)
        Me.Num_AB_x.Name = "Num_AB_x"
        Me.Num_AB_x.Size = New System.Drawing.Size(57, 21)
        Me.Num_AB_x.TabIndex = 3
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 28)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(53, 13)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "x-Achse :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 3)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 13)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Achsenbeschriftung :"
        '
        'F_AD_Chart_AOption_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(262, 377)
        Me.Controls.Add(Me.TabControl1)
        Me.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "F_AD_Chart_AOption_"
        Me.Text = "F_AD_Chart_AOption"
        Me.TabControl1.ResumeLayout(False)
        Me.Skallierung.ResumeLayout(False)
        Me.Skallierung.PerformLayout()
        Me.Beschriftung.ResumeLayout(False)
        Me.Beschriftung.PerformLayout()
        CType(Me.Num_Legende, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_AT_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_AT_x, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_AB_y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Num_AB_x, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Skallierung As System.Windows.Forms.TabPage
    Friend WithEvents CheckBox_yHilfsgitter As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_xHilfsgitter As System.Windows.Forms.CheckBox
    Friend WithEvents xMin_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents yInt_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents xMax_txt As System.Windows.Forms.TextBox
    Friend WithEvents xInt_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents yMin_txt As System.Windows.Forms.TextBox
    Friend WithEvents yMax_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Beschriftung As System.Windows.Forms.TabPage
    Friend WithEvents TextBox_yAT As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_xAT As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Num_Legende As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Num_AT_y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_AT_x As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents pix As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Num_AB_y As System.Windows.Forms.NumericUpDown
    Friend WithEvents Num_AB_x As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
End Class
