<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Percentil_test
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
        Me.TextBox_StdNV_W = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TextBox_StdNV_Percentil = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Button_StdNV_Percentil = New System.Windows.Forms.Button()
        Me.Button_FVert_Percentil = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox_FVert_Percentil = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_FVert_W = New System.Windows.Forms.TextBox()
        Me.TextBox_FVert_FreihG1 = New System.Windows.Forms.TextBox()
        Me.TextBox_FVert_FreihG2 = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'TextBox_StdNV_W
        '
        Me.TextBox_StdNV_W.Location = New System.Drawing.Point(132, 52)
        Me.TextBox_StdNV_W.Name = "TextBox_StdNV_W"
        Me.TextBox_StdNV_W.Size = New System.Drawing.Size(92, 23)
        Me.TextBox_StdNV_W.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(239, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Percentile der Standardnormalverteilung"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 55)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(114, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Wahrscheinlichkeit"
        '
        'TextBox_StdNV_Percentil
        '
        Me.TextBox_StdNV_Percentil.Location = New System.Drawing.Point(313, 52)
        Me.TextBox_StdNV_Percentil.Name = "TextBox_StdNV_Percentil"
        Me.TextBox_StdNV_Percentil.Size = New System.Drawing.Size(118, 23)
        Me.TextBox_StdNV_Percentil.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(250, 55)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(57, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Percentil"
        '
        'Button_StdNV_Percentil
        '
        Me.Button_StdNV_Percentil.Location = New System.Drawing.Point(458, 52)
        Me.Button_StdNV_Percentil.Name = "Button_StdNV_Percentil"
        Me.Button_StdNV_Percentil.Size = New System.Drawing.Size(179, 23)
        Me.Button_StdNV_Percentil.TabIndex = 5
        Me.Button_StdNV_Percentil.Text = "berechnen"
        Me.Button_StdNV_Percentil.UseVisualStyleBackColor = True
        '
        'Button_FVert_Percentil
        '
        Me.Button_FVert_Percentil.Location = New System.Drawing.Point(458, 178)
        Me.Button_FVert_Percentil.Name = "Button_FVert_Percentil"
        Me.Button_FVert_Percentil.Size = New System.Drawing.Size(179, 23)
        Me.Button_FVert_Percentil.TabIndex = 11
        Me.Button_FVert_Percentil.Text = "berechnen"
        Me.Button_FVert_Percentil.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(250, 181)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 16)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "Percentil"
        '
        'TextBox_FVert_Percentil
        '
        Me.TextBox_FVert_Percentil.Location = New System.Drawing.Point(313, 178)
        Me.TextBox_FVert_Percentil.Name = "TextBox_FVert_Percentil"
        Me.TextBox_FVert_Percentil.Size = New System.Drawing.Size(118, 23)
        Me.TextBox_FVert_Percentil.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 181)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(114, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Wahrscheinlichkeit"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 147)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(161, 16)
        Me.Label6.TabIndex = 7
        Me.Label6.Text = "Percentile der F-Verteilung"
        '
        'TextBox_FVert_W
        '
        Me.TextBox_FVert_W.Location = New System.Drawing.Point(132, 178)
        Me.TextBox_FVert_W.Name = "TextBox_FVert_W"
        Me.TextBox_FVert_W.Size = New System.Drawing.Size(92, 23)
        Me.TextBox_FVert_W.TabIndex = 6
        '
        'TextBox_FVert_FreihG1
        '
        Me.TextBox_FVert_FreihG1.Location = New System.Drawing.Point(132, 207)
        Me.TextBox_FVert_FreihG1.Name = "TextBox_FVert_FreihG1"
        Me.TextBox_FVert_FreihG1.Size = New System.Drawing.Size(92, 23)
        Me.TextBox_FVert_FreihG1.TabIndex = 12
        '
        'TextBox_FVert_FreihG2
        '
        Me.TextBox_FVert_FreihG2.Location = New System.Drawing.Point(132, 236)
        Me.TextBox_FVert_FreihG2.Name = "TextBox_FVert_FreihG2"
        Me.TextBox_FVert_FreihG2.Size = New System.Drawing.Size(92, 23)
        Me.TextBox_FVert_FreihG2.TabIndex = 13
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 210)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 16)
        Me.Label7.TabIndex = 14
        Me.Label7.Text = "Freiheitsgrad 1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 239)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(94, 16)
        Me.Label8.TabIndex = 15
        Me.Label8.Text = "Freiheitsgrad 2"
        '
        'F_Percentil_test
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(671, 555)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TextBox_FVert_FreihG2)
        Me.Controls.Add(Me.TextBox_FVert_FreihG1)
        Me.Controls.Add(Me.Button_FVert_Percentil)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TextBox_FVert_Percentil)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TextBox_FVert_W)
        Me.Controls.Add(Me.Button_StdNV_Percentil)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TextBox_StdNV_Percentil)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TextBox_StdNV_W)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_Percentil_test"
        Me.Text = "F_Percentil_test"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox_StdNV_W As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TextBox_StdNV_Percentil As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents Button_StdNV_Percentil As Button
    Friend WithEvents Button_FVert_Percentil As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TextBox_FVert_Percentil As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_FVert_W As TextBox
    Friend WithEvents TextBox_FVert_FreihG1 As TextBox
    Friend WithEvents TextBox_FVert_FreihG2 As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label8 As Label
End Class
