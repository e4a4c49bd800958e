<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RSO_SDicke_MinQuantil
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_SDicke_MinQuantil))
        Me.Prob_Button_OK = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label_statSich = New System.Windows.Forms.Label()
        Me.Prob_txt_statSH = New System.Windows.Forms.TextBox()
        Me.Label_MinQuantil = New System.Windows.Forms.Label()
        Me.Prob_txt_MinQuantil = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'Prob_Button_OK
        '
        Me.Prob_Button_OK.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Prob_Button_OK.Location = New System.Drawing.Point(117, 91)
        Me.Prob_Button_OK.Name = "Prob_Button_OK"
        Me.Prob_Button_OK.Size = New System.Drawing.Size(142, 29)
        Me.Prob_Button_OK.TabIndex = 44
        Me.Prob_Button_OK.Text = "OK"
        Me.Prob_Button_OK.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(220, 38)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(30, 16)
        Me.Label3.TabIndex = 43
        Me.Label3.Text = "[%]"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(220, 9)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(30, 16)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "[%]"
        '
        'Label_statSich
        '
        Me.Label_statSich.AutoSize = True
        Me.Label_statSich.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_statSich.Location = New System.Drawing.Point(12, 38)
        Me.Label_statSich.Name = "Label_statSich"
        Me.Label_statSich.Size = New System.Drawing.Size(141, 16)
        Me.Label_statSich.TabIndex = 41
        Me.Label_statSich.Text = "statistische Sicherheit :"
        '
        'Prob_txt_statSH
        '
        Me.Prob_txt_statSH.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_txt_statSH.Location = New System.Drawing.Point(159, 35)
        Me.Prob_txt_statSH.Name = "Prob_txt_statSH"
        Me.Prob_txt_statSH.ReadOnly = True
        Me.Prob_txt_statSH.Size = New System.Drawing.Size(55, 23)
        Me.Prob_txt_statSH.TabIndex = 40
        Me.Prob_txt_statSH.Text = "95"
        '
        'Label_MinQuantil
        '
        Me.Label_MinQuantil.AutoSize = True
        Me.Label_MinQuantil.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MinQuantil.Location = New System.Drawing.Point(12, 9)
        Me.Label_MinQuantil.Name = "Label_MinQuantil"
        Me.Label_MinQuantil.Size = New System.Drawing.Size(125, 16)
        Me.Label_MinQuantil.TabIndex = 39
        Me.Label_MinQuantil.Text = "Mindestquantilwert :"
        '
        'Prob_txt_MinQuantil
        '
        Me.Prob_txt_MinQuantil.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Prob_txt_MinQuantil.Location = New System.Drawing.Point(159, 6)
        Me.Prob_txt_MinQuantil.Name = "Prob_txt_MinQuantil"
        Me.Prob_txt_MinQuantil.Size = New System.Drawing.Size(55, 23)
        Me.Prob_txt_MinQuantil.TabIndex = 38
        Me.Prob_txt_MinQuantil.Text = "10"
        '
        'F_RSO_SDicke_MinQuantil
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(378, 132)
        Me.Controls.Add(Me.Prob_Button_OK)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label_statSich)
        Me.Controls.Add(Me.Prob_txt_statSH)
        Me.Controls.Add(Me.Label_MinQuantil)
        Me.Controls.Add(Me.Prob_txt_MinQuantil)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RSO_SDicke_MinQuantil"
        Me.Text = "Mindestquantil für Schichtdickenauswertung"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Prob_Button_OK As Button
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents Label_statSich As Label
    Friend WithEvents Prob_txt_statSH As TextBox
    Friend WithEvents Label_MinQuantil As Label
    Friend WithEvents Prob_txt_MinQuantil As TextBox
End Class
