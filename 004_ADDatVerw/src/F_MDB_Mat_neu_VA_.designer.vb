<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MDB_Mat_neu_VA_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_Mat_neu_VA_))
        Me.Label_MDB_Bez = New System.Windows.Forms.Label()
        Me.TextBox_MDB_Bez = New System.Windows.Forms.TextBox()
        Me.Label_MDB_Typ = New System.Windows.Forms.Label()
        Me.TextBox_MDB_Typ = New System.Windows.Forms.TextBox()
        Me.Combo_Mat_Auswahl = New System.Windows.Forms.ComboBox()
        Me.Label_Mat_Auswahl = New System.Windows.Forms.Label()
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
        Me.Label_MDB_Bez.Text = "geladene Materialdatenbank :"
        '
        'TextBox_MDB_Bez
        '
        Me.TextBox_MDB_Bez.Enabled = False
        Me.TextBox_MDB_Bez.Location = New System.Drawing.Point(196, 18)
        Me.TextBox_MDB_Bez.Name = "TextBox_MDB_Bez"
        Me.TextBox_MDB_Bez.Size = New System.Drawing.Size(277, 23)
        Me.TextBox_MDB_Bez.TabIndex = 1
        '
        'Label_MDB_Typ
        '
        Me.Label_MDB_Typ.AutoSize = True
        Me.Label_MDB_Typ.Location = New System.Drawing.Point(12, 50)
        Me.Label_MDB_Typ.Name = "Label_MDB_Typ"
        Me.Label_MDB_Typ.Size = New System.Drawing.Size(67, 16)
        Me.Label_MDB_Typ.TabIndex = 2
        Me.Label_MDB_Typ.Text = "MDB Typ :"
        '
        'TextBox_MDB_Typ
        '
        Me.TextBox_MDB_Typ.Enabled = False
        Me.TextBox_MDB_Typ.Location = New System.Drawing.Point(196, 47)
        Me.TextBox_MDB_Typ.Name = "TextBox_MDB_Typ"
        Me.TextBox_MDB_Typ.Size = New System.Drawing.Size(90, 23)
        Me.TextBox_MDB_Typ.TabIndex = 3
        '
        'Combo_Mat_Auswahl
        '
        Me.Combo_Mat_Auswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Mat_Auswahl.FormattingEnabled = True
        Me.Combo_Mat_Auswahl.Location = New System.Drawing.Point(196, 98)
        Me.Combo_Mat_Auswahl.Name = "Combo_Mat_Auswahl"
        Me.Combo_Mat_Auswahl.Size = New System.Drawing.Size(277, 24)
        Me.Combo_Mat_Auswahl.TabIndex = 4
        '
        'Label_Mat_Auswahl
        '
        Me.Label_Mat_Auswahl.AutoSize = True
        Me.Label_Mat_Auswahl.Location = New System.Drawing.Point(12, 101)
        Me.Label_Mat_Auswahl.Name = "Label_Mat_Auswahl"
        Me.Label_Mat_Auswahl.Size = New System.Drawing.Size(110, 16)
        Me.Label_Mat_Auswahl.TabIndex = 5
        Me.Label_Mat_Auswahl.Text = "Materialauswahl :"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(264, 190)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(142, 30)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(87, 190)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(142, 30)
        Me.Button_Abbrechen.TabIndex = 7
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_MDB_Mat_neu_VA_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(500, 242)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label_Mat_Auswahl)
        Me.Controls.Add(Me.Combo_Mat_Auswahl)
        Me.Controls.Add(Me.TextBox_MDB_Typ)
        Me.Controls.Add(Me.Label_MDB_Typ)
        Me.Controls.Add(Me.TextBox_MDB_Bez)
        Me.Controls.Add(Me.Label_MDB_Bez)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_Mat_neu_VA_"
        Me.Text = "F_MDB_Mat_neu_VA_"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_MDB_Bez As Label
    Public WithEvents TextBox_MDB_Bez As TextBox
    Friend WithEvents Label_MDB_Typ As Label
    Public WithEvents TextBox_MDB_Typ As TextBox
    Public WithEvents Combo_Mat_Auswahl As ComboBox
    Friend WithEvents Label_Mat_Auswahl As Label
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
