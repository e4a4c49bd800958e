<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_Funktionen_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_Funktionen_))
        Me.VA_Pic_cos3 = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_cos2 = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_cos1 = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_cos4 = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_GM_lin = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_GM_poly = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_HK_sigmoid = New System.Windows.Forms.PictureBox()
        Me.VA_Pic_HK_sigmoid_x = New System.Windows.Forms.PictureBox()
        CType(Me.VA_Pic_cos3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_cos2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_cos1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_cos4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_GM_lin, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_GM_poly, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_HK_sigmoid, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_Pic_HK_sigmoid_x, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VA_Pic_cos3
        '
        Me.VA_Pic_cos3.BackColor = System.Drawing.Color.White
        Me.VA_Pic_cos3.Image = CType(resources.GetObject("VA_Pic_cos3.Image"), System.Drawing.Image)
        Me.VA_Pic_cos3.Location = New System.Drawing.Point(12, 200)
        Me.VA_Pic_cos3.Name = "VA_Pic_cos3"
        Me.VA_Pic_cos3.Size = New System.Drawing.Size(400, 18)
        Me.VA_Pic_cos3.TabIndex = 35
        Me.VA_Pic_cos3.TabStop = False
        '
        'VA_Pic_cos2
        '
        Me.VA_Pic_cos2.BackColor = System.Drawing.Color.White
        Me.VA_Pic_cos2.Image = CType(resources.GetObject("VA_Pic_cos2.Image"), System.Drawing.Image)
        Me.VA_Pic_cos2.Location = New System.Drawing.Point(12, 176)
        Me.VA_Pic_cos2.Name = "VA_Pic_cos2"
        Me.VA_Pic_cos2.Size = New System.Drawing.Size(400, 18)
        Me.VA_Pic_cos2.TabIndex = 36
        Me.VA_Pic_cos2.TabStop = False
        '
        'VA_Pic_cos1
        '
        Me.VA_Pic_cos1.BackColor = System.Drawing.Color.White
        Me.VA_Pic_cos1.Image = CType(resources.GetObject("VA_Pic_cos1.Image"), System.Drawing.Image)
        Me.VA_Pic_cos1.Location = New System.Drawing.Point(12, 152)
        Me.VA_Pic_cos1.Name = "VA_Pic_cos1"
        Me.VA_Pic_cos1.Size = New System.Drawing.Size(400, 18)
        Me.VA_Pic_cos1.TabIndex = 37
        Me.VA_Pic_cos1.TabStop = False
        '
        'VA_Pic_cos4
        '
        Me.VA_Pic_cos4.BackColor = System.Drawing.Color.White
        Me.VA_Pic_cos4.Image = CType(resources.GetObject("VA_Pic_cos4.Image"), System.Drawing.Image)
        Me.VA_Pic_cos4.Location = New System.Drawing.Point(12, 224)
        Me.VA_Pic_cos4.Name = "VA_Pic_cos4"
        Me.VA_Pic_cos4.Size = New System.Drawing.Size(400, 18)
        Me.VA_Pic_cos4.TabIndex = 38
        Me.VA_Pic_cos4.TabStop = False
        '
        'VA_Pic_GM_lin
        '
        Me.VA_Pic_GM_lin.BackColor = System.Drawing.Color.White
        Me.VA_Pic_GM_lin.Image = CType(resources.GetObject("VA_Pic_GM_lin.Image"), System.Drawing.Image)
        Me.VA_Pic_GM_lin.Location = New System.Drawing.Point(12, 285)
        Me.VA_Pic_GM_lin.Name = "VA_Pic_GM_lin"
        Me.VA_Pic_GM_lin.Size = New System.Drawing.Size(400, 18)
        Me.VA_Pic_GM_lin.TabIndex = 39
        Me.VA_Pic_GM_lin.TabStop = False
        '
        'VA_Pic_GM_poly
        '
        Me.VA_Pic_GM_poly.BackColor = System.Drawing.Color.White
        Me.VA_Pic_GM_poly.Image = CType(resources.GetObject("VA_Pic_GM_poly.Image"), System.Drawing.Image)
        Me.VA_Pic_GM_poly.Location = New System.Drawing.Point(12, 309)
        Me.VA_Pic_GM_poly.Name = "VA_Pic_GM_poly"
        Me.VA_Pic_GM_poly.Size = New System.Drawing.Size(400, 18)
        Me.VA_Pic_GM_poly.TabIndex = 40
        Me.VA_Pic_GM_poly.TabStop = False
        '
        'VA_Pic_HK_sigmoid
        '
        Me.VA_Pic_HK_sigmoid.Image = CType(resources.GetObject("VA_Pic_HK_sigmoid.Image"), System.Drawing.Image)
        Me.VA_Pic_HK_sigmoid.Location = New System.Drawing.Point(12, 350)
        Me.VA_Pic_HK_sigmoid.Name = "VA_Pic_HK_sigmoid"
        Me.VA_Pic_HK_sigmoid.Size = New System.Drawing.Size(224, 50)
        Me.VA_Pic_HK_sigmoid.TabIndex = 41
        Me.VA_Pic_HK_sigmoid.TabStop = False
        '
        'VA_Pic_HK_sigmoid_x
        '
        Me.VA_Pic_HK_sigmoid_x.Image = CType(resources.GetObject("VA_Pic_HK_sigmoid_x.Image"), System.Drawing.Image)
        Me.VA_Pic_HK_sigmoid_x.Location = New System.Drawing.Point(12, 406)
        Me.VA_Pic_HK_sigmoid_x.Name = "VA_Pic_HK_sigmoid_x"
        Me.VA_Pic_HK_sigmoid_x.Size = New System.Drawing.Size(265, 50)
        Me.VA_Pic_HK_sigmoid_x.TabIndex = 42
        Me.VA_Pic_HK_sigmoid_x.TabStop = False
        '
        'F_VA_Funktionen_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(747, 584)
        Me.Controls.Add(Me.VA_Pic_HK_sigmoid_x)
        Me.Controls.Add(Me.VA_Pic_HK_sigmoid)
        Me.Controls.Add(Me.VA_Pic_GM_poly)
        Me.Controls.Add(Me.VA_Pic_GM_lin)
        Me.Controls.Add(Me.VA_Pic_cos4)
        Me.Controls.Add(Me.VA_Pic_cos1)
        Me.Controls.Add(Me.VA_Pic_cos2)
        Me.Controls.Add(Me.VA_Pic_cos3)
        Me.Name = "F_VA_Funktionen_"
        Me.Text = "F_VA_Funktionen_"
        CType(Me.VA_Pic_cos3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_cos2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_cos1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_cos4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_GM_lin, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_GM_poly, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_HK_sigmoid, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_Pic_HK_sigmoid_x, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents VA_Pic_cos3 As PictureBox
    Friend WithEvents VA_Pic_cos2 As PictureBox
    Friend WithEvents VA_Pic_cos1 As PictureBox
    Friend WithEvents VA_Pic_cos4 As PictureBox
    Friend WithEvents VA_Pic_GM_lin As PictureBox
    Friend WithEvents VA_Pic_GM_poly As PictureBox
    Friend WithEvents VA_Pic_HK_sigmoid As PictureBox
    Friend WithEvents VA_Pic_HK_sigmoid_x As PictureBox
End Class
