<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_3D_Perspektive_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_3D_Perspektive_))
        Me.ANA2_button_Schnitttiefe = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ANA2_txt_Ueberh = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ANA2_txt_Skal = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ANA2_txt_DrehZ = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_DrehY = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ANA2_txt_DrehX = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'ANA2_button_Schnitttiefe
        '
        Me.ANA2_button_Schnitttiefe.Location = New System.Drawing.Point(281, 92)
        Me.ANA2_button_Schnitttiefe.Name = "ANA2_button_Schnitttiefe"
        Me.ANA2_button_Schnitttiefe.Size = New System.Drawing.Size(182, 27)
        Me.ANA2_button_Schnitttiefe.TabIndex = 42
        Me.ANA2_button_Schnitttiefe.Text = "Schnitttiefe zurücksetzen"
        Me.ANA2_button_Schnitttiefe.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(261, 149)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(110, 27)
        Me.Button2.TabIndex = 41
        Me.Button2.Text = "OK"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(104, 149)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(110, 27)
        Me.Button1.TabIndex = 40
        Me.Button1.Text = "Abbrechen"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(278, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 16)
        Me.Label2.TabIndex = 39
        Me.Label2.Text = "Überhöhung:"
        '
        'ANA2_txt_Ueberh
        '
        Me.ANA2_txt_Ueberh.Location = New System.Drawing.Point(394, 63)
        Me.ANA2_txt_Ueberh.Name = "ANA2_txt_Ueberh"
        Me.ANA2_txt_Ueberh.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_Ueberh.TabIndex = 38
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(278, 37)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 16)
        Me.Label1.TabIndex = 37
        Me.Label1.Text = "Skallierung:"
        '
        'ANA2_txt_Skal
        '
        Me.ANA2_txt_Skal.Location = New System.Drawing.Point(394, 34)
        Me.ANA2_txt_Skal.Name = "ANA2_txt_Skal"
        Me.ANA2_txt_Skal.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_Skal.TabIndex = 36
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 95)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 16)
        Me.Label8.TabIndex = 35
        Me.Label8.Text = "Drehung z-Achse:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 66)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 16)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "Drehung y-Achse:"
        '
        'ANA2_txt_DrehZ
        '
        Me.ANA2_txt_DrehZ.Location = New System.Drawing.Point(128, 92)
        Me.ANA2_txt_DrehZ.Name = "ANA2_txt_DrehZ"
        Me.ANA2_txt_DrehZ.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_DrehZ.TabIndex = 33
        '
        'ANA2_txt_DrehY
        '
        Me.ANA2_txt_DrehY.Location = New System.Drawing.Point(128, 63)
        Me.ANA2_txt_DrehY.Name = "ANA2_txt_DrehY"
        Me.ANA2_txt_DrehY.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_DrehY.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 37)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 31
        Me.Label6.Text = "Drehung x-Achse:"
        '
        'ANA2_txt_DrehX
        '
        Me.ANA2_txt_DrehX.Location = New System.Drawing.Point(128, 34)
        Me.ANA2_txt_DrehX.Name = "ANA2_txt_DrehX"
        Me.ANA2_txt_DrehX.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_DrehX.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 9)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Ansichtsparameter:"
        '
        'F_ANA_3D_Perspektive_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(478, 188)
        Me.Controls.Add(Me.ANA2_button_Schnitttiefe)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.ANA2_txt_Ueberh)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ANA2_txt_Skal)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.ANA2_txt_DrehZ)
        Me.Controls.Add(Me.ANA2_txt_DrehY)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.ANA2_txt_DrehX)
        Me.Controls.Add(Me.Label5)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_3D_Perspektive_"
        Me.Text = "Perspektive"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ANA2_button_Schnitttiefe As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents ANA2_txt_Ueberh As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ANA2_txt_Skal As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents ANA2_txt_DrehZ As TextBox
    Friend WithEvents ANA2_txt_DrehY As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents ANA2_txt_DrehX As TextBox
    Friend WithEvents Label5 As Label
End Class
