<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PV_anlegen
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_PV_anlegen))
        Me.PV_Beschr_txt = New System.Windows.Forms.TextBox()
        Me.Label_PV_Beschreibung = New System.Windows.Forms.Label()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Pfad = New System.Windows.Forms.Button()
        Me.PV_Ordner_txt = New System.Windows.Forms.TextBox()
        Me.Label_PV_Pfad = New System.Windows.Forms.Label()
        Me.PV_Name_txt = New System.Windows.Forms.TextBox()
        Me.Label_PV_Name = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'PV_Beschr_txt
        '
        Me.PV_Beschr_txt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PV_Beschr_txt.Location = New System.Drawing.Point(19, 102)
        Me.PV_Beschr_txt.MaxLength = 25
        Me.PV_Beschr_txt.Multiline = True
        Me.PV_Beschr_txt.Name = "PV_Beschr_txt"
        Me.PV_Beschr_txt.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.PV_Beschr_txt.Size = New System.Drawing.Size(433, 102)
        Me.PV_Beschr_txt.TabIndex = 30
        '
        'Label_PV_Beschreibung
        '
        Me.Label_PV_Beschreibung.AutoSize = True
        Me.Label_PV_Beschreibung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_PV_Beschreibung.Location = New System.Drawing.Point(16, 83)
        Me.Label_PV_Beschreibung.Name = "Label_PV_Beschreibung"
        Me.Label_PV_Beschreibung.Size = New System.Drawing.Size(129, 16)
        Me.Label_PV_Beschreibung.TabIndex = 29
        Me.Label_PV_Beschreibung.Text = "Projektbeschreibung:"
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Abbrechen.Location = New System.Drawing.Point(259, 221)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(93, 29)
        Me.Button_Abbrechen.TabIndex = 28
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(111, 221)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(93, 29)
        Me.Button_OK.TabIndex = 27
        Me.Button_OK.Text = "Ok"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Pfad
        '
        Me.Button_Pfad.Location = New System.Drawing.Point(423, 42)
        Me.Button_Pfad.Name = "Button_Pfad"
        Me.Button_Pfad.Size = New System.Drawing.Size(29, 20)
        Me.Button_Pfad.TabIndex = 26
        Me.Button_Pfad.Text = "..."
        Me.Button_Pfad.UseVisualStyleBackColor = True
        '
        'PV_Ordner_txt
        '
        Me.PV_Ordner_txt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PV_Ordner_txt.Location = New System.Drawing.Point(123, 41)
        Me.PV_Ordner_txt.Name = "PV_Ordner_txt"
        Me.PV_Ordner_txt.Size = New System.Drawing.Size(294, 23)
        Me.PV_Ordner_txt.TabIndex = 25
        '
        'Label_PV_Pfad
        '
        Me.Label_PV_Pfad.AutoSize = True
        Me.Label_PV_Pfad.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_PV_Pfad.Location = New System.Drawing.Point(16, 44)
        Me.Label_PV_Pfad.Name = "Label_PV_Pfad"
        Me.Label_PV_Pfad.Size = New System.Drawing.Size(83, 16)
        Me.Label_PV_Pfad.TabIndex = 24
        Me.Label_PV_Pfad.Text = "Speicherort :"
        '
        'PV_Name_txt
        '
        Me.PV_Name_txt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.PV_Name_txt.Location = New System.Drawing.Point(123, 12)
        Me.PV_Name_txt.MaxLength = 25
        Me.PV_Name_txt.Name = "PV_Name_txt"
        Me.PV_Name_txt.Size = New System.Drawing.Size(294, 23)
        Me.PV_Name_txt.TabIndex = 23
        '
        'Label_PV_Name
        '
        Me.Label_PV_Name.AutoSize = True
        Me.Label_PV_Name.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_PV_Name.Location = New System.Drawing.Point(16, 15)
        Me.Label_PV_Name.Name = "Label_PV_Name"
        Me.Label_PV_Name.Size = New System.Drawing.Size(89, 16)
        Me.Label_PV_Name.TabIndex = 22
        Me.Label_PV_Name.Text = "Projektname :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'F_PV_anlegen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(464, 262)
        Me.Controls.Add(Me.PV_Beschr_txt)
        Me.Controls.Add(Me.Label_PV_Beschreibung)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Button_Pfad)
        Me.Controls.Add(Me.PV_Ordner_txt)
        Me.Controls.Add(Me.Label_PV_Pfad)
        Me.Controls.Add(Me.PV_Name_txt)
        Me.Controls.Add(Me.Label_PV_Name)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximumSize = New System.Drawing.Size(480, 300)
        Me.MinimumSize = New System.Drawing.Size(480, 300)
        Me.Name = "F_PV_anlegen"
        Me.Text = "neues Projekt anlegen"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents PV_Beschr_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label_PV_Beschreibung As System.Windows.Forms.Label
    Friend WithEvents Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents Button_OK As System.Windows.Forms.Button
    Friend WithEvents Button_Pfad As System.Windows.Forms.Button
    Friend WithEvents PV_Ordner_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label_PV_Pfad As System.Windows.Forms.Label
    Friend WithEvents PV_Name_txt As System.Windows.Forms.TextBox
    Friend WithEvents Label_PV_Name As System.Windows.Forms.Label
End Class
