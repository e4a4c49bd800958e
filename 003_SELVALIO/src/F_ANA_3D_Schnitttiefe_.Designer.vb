<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_3D_Schnitttiefe_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_3D_Schnitttiefe_))
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ANA2_Text_Schnitttiefe = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_BlickR = New System.Windows.Forms.ComboBox()
        Me.ANA2_Text_BlickR = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ANA2_Combo_Schnittebene = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(53, 115)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(103, 28)
        Me.Button2.TabIndex = 19
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(180, 115)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(103, 28)
        Me.Button1.TabIndex = 18
        Me.Button1.Text = "Abbrechen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(204, 74)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 16)
        Me.Label4.TabIndex = 17
        Me.Label4.Text = "[%]"
        '
        'ANA2_Text_Schnitttiefe
        '
        Me.ANA2_Text_Schnitttiefe.Location = New System.Drawing.Point(111, 71)
        Me.ANA2_Text_Schnitttiefe.Name = "ANA2_Text_Schnitttiefe"
        Me.ANA2_Text_Schnitttiefe.Size = New System.Drawing.Size(87, 23)
        Me.ANA2_Text_Schnitttiefe.TabIndex = 16
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(18, 74)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 16)
        Me.Label3.TabIndex = 15
        Me.Label3.Text = "Schnitttiefe:"
        '
        'ANA2_Combo_BlickR
        '
        Me.ANA2_Combo_BlickR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_BlickR.FormattingEnabled = True
        Me.ANA2_Combo_BlickR.Items.AddRange(New Object() {"positiv", "negativ"})
        Me.ANA2_Combo_BlickR.Location = New System.Drawing.Point(204, 42)
        Me.ANA2_Combo_BlickR.Name = "ANA2_Combo_BlickR"
        Me.ANA2_Combo_BlickR.Size = New System.Drawing.Size(103, 24)
        Me.ANA2_Combo_BlickR.TabIndex = 14
        '
        'ANA2_Text_BlickR
        '
        Me.ANA2_Text_BlickR.Location = New System.Drawing.Point(111, 42)
        Me.ANA2_Text_BlickR.Name = "ANA2_Text_BlickR"
        Me.ANA2_Text_BlickR.ReadOnly = True
        Me.ANA2_Text_BlickR.Size = New System.Drawing.Size(87, 23)
        Me.ANA2_Text_BlickR.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 45)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 16)
        Me.Label2.TabIndex = 12
        Me.Label2.Text = "Blickrichtung:"
        '
        'ANA2_Combo_Schnittebene
        '
        Me.ANA2_Combo_Schnittebene.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_Schnittebene.FormattingEnabled = True
        Me.ANA2_Combo_Schnittebene.Items.AddRange(New Object() {"x-y-Ebene", "x-z-Ebene", "y-z-Ebene"})
        Me.ANA2_Combo_Schnittebene.Location = New System.Drawing.Point(111, 12)
        Me.ANA2_Combo_Schnittebene.Name = "ANA2_Combo_Schnittebene"
        Me.ANA2_Combo_Schnittebene.Size = New System.Drawing.Size(196, 24)
        Me.ANA2_Combo_Schnittebene.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(18, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(87, 16)
        Me.Label1.TabIndex = 10
        Me.Label1.Text = "Schnittebene:"
        '
        'F_ANA_3D_Schnitttiefe_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(333, 159)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.ANA2_Text_Schnitttiefe)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.ANA2_Combo_BlickR)
        Me.Controls.Add(Me.ANA2_Text_BlickR)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ANA2_Combo_Schnittebene)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_3D_Schnitttiefe_"
        Me.Text = "Schnitttiefe"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ANA2_Text_Schnitttiefe As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ANA2_Combo_BlickR As System.Windows.Forms.ComboBox
    Friend WithEvents ANA2_Text_BlickR As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ANA2_Combo_Schnittebene As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
