<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_Datei_neu_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_Datei_neu_))
        Me.Label_Bez = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Label_BerMethode = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label_Mat = New System.Windows.Forms.Label()
        Me.ComboBox_Mat = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_Bez
        '
        Me.Label_Bez.AutoSize = True
        Me.Label_Bez.Location = New System.Drawing.Point(12, 19)
        Me.Label_Bez.Name = "Label_Bez"
        Me.Label_Bez.Size = New System.Drawing.Size(163, 16)
        Me.Label_Bez.TabIndex = 0
        Me.Label_Bez.Text = "Bezeichnung/Dateiname :"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(200, 16)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(260, 23)
        Me.TextBox1.TabIndex = 1
        '
        'Label_BerMethode
        '
        Me.Label_BerMethode.AutoSize = True
        Me.Label_BerMethode.Location = New System.Drawing.Point(12, 53)
        Me.Label_BerMethode.Name = "Label_BerMethode"
        Me.Label_BerMethode.Size = New System.Drawing.Size(142, 16)
        Me.Label_BerMethode.TabIndex = 2
        Me.Label_BerMethode.Text = "Berechnungsmethode :"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"Mehrschichtentheorie", "Finite Elemente Methode (3D)"})
        Me.ComboBox1.Location = New System.Drawing.Point(200, 50)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(260, 24)
        Me.ComboBox1.TabIndex = 3
        '
        'Label_Mat
        '
        Me.Label_Mat.AutoSize = True
        Me.Label_Mat.Location = New System.Drawing.Point(12, 87)
        Me.Label_Mat.Name = "Label_Mat"
        Me.Label_Mat.Size = New System.Drawing.Size(127, 16)
        Me.Label_Mat.TabIndex = 4
        Me.Label_Mat.Text = "Materialdatenbank :"
        '
        'ComboBox_Mat
        '
        Me.ComboBox_Mat.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Mat.FormattingEnabled = True
        Me.ComboBox_Mat.Location = New System.Drawing.Point(200, 84)
        Me.ComboBox_Mat.Name = "ComboBox_Mat"
        Me.ComboBox_Mat.Size = New System.Drawing.Size(260, 24)
        Me.ComboBox_Mat.TabIndex = 5
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(238, 128)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(108, 28)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(352, 128)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(108, 28)
        Me.Button_Abbrechen.TabIndex = 7
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_ANA_Datei_neu_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(474, 170)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.ComboBox_Mat)
        Me.Controls.Add(Me.Label_Mat)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Label_BerMethode)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label_Bez)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_ANA_Datei_neu_"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Neue Analyse"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Bez As System.Windows.Forms.Label
    Public WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_BerMethode As System.Windows.Forms.Label
    Public WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label_Mat As System.Windows.Forms.Label
    Public WithEvents ComboBox_Mat As System.Windows.Forms.ComboBox
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
End Class
