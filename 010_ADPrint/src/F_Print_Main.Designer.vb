<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Print_Main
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
        Me.Label_Projekt = New System.Windows.Forms.Label()
        Me.Text_Projekt = New System.Windows.Forms.TextBox()
        Me.Label_Bearbeiter = New System.Windows.Forms.Label()
        Me.Text_Bearbeiter = New System.Windows.Forms.TextBox()
        Me.Label_Datum = New System.Windows.Forms.Label()
        Me.TextDatum = New System.Windows.Forms.TextBox()
        Me.CheckBox_Logo = New System.Windows.Forms.CheckBox()
        Me.PicBox_Logo = New System.Windows.Forms.PictureBox()
        Me.Label_Printer = New System.Windows.Forms.Label()
        Me.Combo_Printer_Auswahl = New System.Windows.Forms.ComboBox()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        CType(Me.PicBox_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_Projekt
        '
        Me.Label_Projekt.AutoSize = True
        Me.Label_Projekt.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Projekt.Location = New System.Drawing.Point(12, 9)
        Me.Label_Projekt.Name = "Label_Projekt"
        Me.Label_Projekt.Size = New System.Drawing.Size(62, 16)
        Me.Label_Projekt.TabIndex = 0
        Me.Label_Projekt.Text = "Projekt:"
        '
        'Text_Projekt
        '
        Me.Text_Projekt.Location = New System.Drawing.Point(12, 28)
        Me.Text_Projekt.Multiline = True
        Me.Text_Projekt.Name = "Text_Projekt"
        Me.Text_Projekt.Size = New System.Drawing.Size(406, 100)
        Me.Text_Projekt.TabIndex = 1
        '
        'Label_Bearbeiter
        '
        Me.Label_Bearbeiter.AutoSize = True
        Me.Label_Bearbeiter.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Bearbeiter.Location = New System.Drawing.Point(12, 138)
        Me.Label_Bearbeiter.Name = "Label_Bearbeiter"
        Me.Label_Bearbeiter.Size = New System.Drawing.Size(86, 16)
        Me.Label_Bearbeiter.TabIndex = 2
        Me.Label_Bearbeiter.Text = "Bearbeiter:"
        '
        'Text_Bearbeiter
        '
        Me.Text_Bearbeiter.Location = New System.Drawing.Point(12, 157)
        Me.Text_Bearbeiter.Multiline = True
        Me.Text_Bearbeiter.Name = "Text_Bearbeiter"
        Me.Text_Bearbeiter.Size = New System.Drawing.Size(406, 120)
        Me.Text_Bearbeiter.TabIndex = 3
        '
        'Label_Datum
        '
        Me.Label_Datum.AutoSize = True
        Me.Label_Datum.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Datum.Location = New System.Drawing.Point(12, 290)
        Me.Label_Datum.Name = "Label_Datum"
        Me.Label_Datum.Size = New System.Drawing.Size(50, 16)
        Me.Label_Datum.TabIndex = 4
        Me.Label_Datum.Text = "Datum:"
        '
        'TextDatum
        '
        Me.TextDatum.Location = New System.Drawing.Point(110, 287)
        Me.TextDatum.Name = "TextDatum"
        Me.TextDatum.Size = New System.Drawing.Size(130, 23)
        Me.TextDatum.TabIndex = 5
        '
        'CheckBox_Logo
        '
        Me.CheckBox_Logo.AutoSize = True
        Me.CheckBox_Logo.Location = New System.Drawing.Point(12, 323)
        Me.CheckBox_Logo.Name = "CheckBox_Logo"
        Me.CheckBox_Logo.Size = New System.Drawing.Size(132, 20)
        Me.CheckBox_Logo.TabIndex = 6
        Me.CheckBox_Logo.Text = "Firmenlogo drucken"
        Me.CheckBox_Logo.UseVisualStyleBackColor = True
        '
        'PicBox_Logo
        '
        Me.PicBox_Logo.BackColor = System.Drawing.Color.White
        Me.PicBox_Logo.Location = New System.Drawing.Point(268, 287)
        Me.PicBox_Logo.Name = "PicBox_Logo"
        Me.PicBox_Logo.Size = New System.Drawing.Size(150, 150)
        Me.PicBox_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.PicBox_Logo.TabIndex = 7
        Me.PicBox_Logo.TabStop = False
        '
        'Label_Printer
        '
        Me.Label_Printer.AutoSize = True
        Me.Label_Printer.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Printer.Location = New System.Drawing.Point(12, 455)
        Me.Label_Printer.Name = "Label_Printer"
        Me.Label_Printer.Size = New System.Drawing.Size(60, 16)
        Me.Label_Printer.TabIndex = 8
        Me.Label_Printer.Text = "Drucker:"
        '
        'Combo_Printer_Auswahl
        '
        Me.Combo_Printer_Auswahl.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Combo_Printer_Auswahl.FormattingEnabled = True
        Me.Combo_Printer_Auswahl.Location = New System.Drawing.Point(110, 452)
        Me.Combo_Printer_Auswahl.Name = "Combo_Printer_Auswahl"
        Me.Combo_Printer_Auswahl.Size = New System.Drawing.Size(308, 24)
        Me.Combo_Printer_Auswahl.TabIndex = 9
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(298, 494)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(120, 30)
        Me.Button_OK.TabIndex = 10
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(172, 494)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(120, 30)
        Me.Button_Abbrechen.TabIndex = 11
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'F_Print_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(430, 536)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Combo_Printer_Auswahl)
        Me.Controls.Add(Me.Label_Printer)
        Me.Controls.Add(Me.PicBox_Logo)
        Me.Controls.Add(Me.CheckBox_Logo)
        Me.Controls.Add(Me.TextDatum)
        Me.Controls.Add(Me.Label_Datum)
        Me.Controls.Add(Me.Text_Bearbeiter)
        Me.Controls.Add(Me.Label_Bearbeiter)
        Me.Controls.Add(Me.Text_Projekt)
        Me.Controls.Add(Me.Label_Projekt)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_Print_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ergebnisbericht drucken"
        CType(Me.PicBox_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label_Projekt As Label
    Friend WithEvents Text_Projekt As TextBox
    Friend WithEvents Label_Bearbeiter As Label
    Friend WithEvents Text_Bearbeiter As TextBox
    Friend WithEvents Label_Datum As Label
    Friend WithEvents TextDatum As TextBox
    Friend WithEvents CheckBox_Logo As CheckBox
    Friend WithEvents PicBox_Logo As PictureBox
    Friend WithEvents Label_Printer As Label
    Friend WithEvents Combo_Printer_Auswahl As ComboBox
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
End Class
