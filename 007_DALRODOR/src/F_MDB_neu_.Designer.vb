<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MDB_neu_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_neu_))
        Me.Label_MDB_Bez = New System.Windows.Forms.Label()
        Me.TextBox_MDB_Bez = New System.Windows.Forms.TextBox()
        Me.Label_MDB_Typ = New System.Windows.Forms.Label()
        Me.ComboBox_MDB_Typ = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label_MDB_Bez
        '
        Me.Label_MDB_Bez.AutoSize = True
        Me.Label_MDB_Bez.Location = New System.Drawing.Point(12, 21)
        Me.Label_MDB_Bez.Name = "Label_MDB_Bez"
        Me.Label_MDB_Bez.Size = New System.Drawing.Size(178, 16)
        Me.Label_MDB_Bez.TabIndex = 0
        Me.Label_MDB_Bez.Text = "Bezeichnung der MDB :"
        '
        'TextBox_MDB_Bez
        '
        Me.TextBox_MDB_Bez.Location = New System.Drawing.Point(196, 18)
        Me.TextBox_MDB_Bez.Name = "TextBox_MDB_Bez"
        Me.TextBox_MDB_Bez.Size = New System.Drawing.Size(277, 23)
        Me.TextBox_MDB_Bez.TabIndex = 1
        '
        'Label_MDB_Typ
        '
        Me.Label_MDB_Typ.AutoSize = True
        Me.Label_MDB_Typ.Location = New System.Drawing.Point(12, 55)
        Me.Label_MDB_Typ.Name = "Label_MDB_Typ"
        Me.Label_MDB_Typ.Size = New System.Drawing.Size(67, 16)
        Me.Label_MDB_Typ.TabIndex = 2
        Me.Label_MDB_Typ.Text = "MDB Typ :"
        '
        'ComboBox_MDB_Typ
        '
        Me.ComboBox_MDB_Typ.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_MDB_Typ.FormattingEnabled = True
        Me.ComboBox_MDB_Typ.Items.AddRange(New Object() {"1 - GMW", "2 - Polynom", "3 - GMW (lin. Polynom)", "4 - GMW (Temperatur)"})
        Me.ComboBox_MDB_Typ.Location = New System.Drawing.Point(196, 52)
        Me.ComboBox_MDB_Typ.Name = "ComboBox_MDB_Typ"
        Me.ComboBox_MDB_Typ.Size = New System.Drawing.Size(277, 24)
        Me.ComboBox_MDB_Typ.TabIndex = 3
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(264, 100)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(142, 30)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(87, 100)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(142, 30)
        Me.Button_Abbrechen.TabIndex = 5
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_MDB_neu_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 150)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.ComboBox_MDB_Typ)
        Me.Controls.Add(Me.Label_MDB_Typ)
        Me.Controls.Add(Me.TextBox_MDB_Bez)
        Me.Controls.Add(Me.Label_MDB_Bez)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_neu_"
        Me.Text = "Neue Materialdatenbank"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_MDB_Bez As Label
    Public WithEvents TextBox_MDB_Bez As TextBox
    Friend WithEvents Label_MDB_Typ As Label
    Public WithEvents ComboBox_MDB_Typ As ComboBox
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
