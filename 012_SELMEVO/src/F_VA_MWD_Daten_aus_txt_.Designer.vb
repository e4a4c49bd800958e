<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class F_VA_MWD_Daten_aus_txt_
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_MWD_Daten_aus_txt_))
        Me.TextBox_KopfDat = New System.Windows.Forms.TextBox()
        Me.Label_KopfDat = New System.Windows.Forms.Label()
        Me.DataGrid_MWD = New System.Windows.Forms.DataGridView()
        Me.Button_OK = New System.Windows.Forms.Button()
        Me.Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Label_Para = New System.Windows.Forms.Label()
        Me.Button_Serie = New System.Windows.Forms.Button()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        CType(Me.DataGrid_MWD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TextBox_KopfDat
        '
        Me.TextBox_KopfDat.BackColor = System.Drawing.Color.White
        Me.TextBox_KopfDat.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_KopfDat.Location = New System.Drawing.Point(12, 39)
        Me.TextBox_KopfDat.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.TextBox_KopfDat.Multiline = True
        Me.TextBox_KopfDat.Name = "TextBox_KopfDat"
        Me.TextBox_KopfDat.ReadOnly = True
        Me.TextBox_KopfDat.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox_KopfDat.Size = New System.Drawing.Size(671, 400)
        Me.TextBox_KopfDat.TabIndex = 0
        '
        'Label_KopfDat
        '
        Me.Label_KopfDat.AutoSize = True
        Me.Label_KopfDat.Location = New System.Drawing.Point(9, 19)
        Me.Label_KopfDat.Name = "Label_KopfDat"
        Me.Label_KopfDat.Size = New System.Drawing.Size(177, 16)
        Me.Label_KopfDat.TabIndex = 2
        Me.Label_KopfDat.Text = "Kopfdaten der Versuchsdatei:"
        '
        'DataGrid_MWD
        '
        Me.DataGrid_MWD.AllowUserToAddRows = False
        Me.DataGrid_MWD.AllowUserToDeleteRows = False
        Me.DataGrid_MWD.AllowUserToResizeColumns = False
        Me.DataGrid_MWD.AllowUserToResizeRows = False
        Me.DataGrid_MWD.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid_MWD.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid_MWD.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_MWD.ColumnHeadersVisible = False
        Me.DataGrid_MWD.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.DataGrid_MWD.Location = New System.Drawing.Point(689, 39)
        Me.DataGrid_MWD.Name = "DataGrid_MWD"
        Me.DataGrid_MWD.RowHeadersVisible = False
        Me.DataGrid_MWD.Size = New System.Drawing.Size(339, 333)
        Me.DataGrid_MWD.TabIndex = 3
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(894, 460)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(112, 31)
        Me.Button_OK.TabIndex = 4
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'Button_Abbrechen
        '
        Me.Button_Abbrechen.Location = New System.Drawing.Point(732, 460)
        Me.Button_Abbrechen.Name = "Button_Abbrechen"
        Me.Button_Abbrechen.Size = New System.Drawing.Size(112, 31)
        Me.Button_Abbrechen.TabIndex = 5
        Me.Button_Abbrechen.Text = "Abbrechen"
        Me.Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Label_Para
        '
        Me.Label_Para.AutoSize = True
        Me.Label_Para.Location = New System.Drawing.Point(686, 19)
        Me.Label_Para.Name = "Label_Para"
        Me.Label_Para.Size = New System.Drawing.Size(125, 16)
        Me.Label_Para.TabIndex = 6
        Me.Label_Para.Text = "Versuchsparameter:"
        '
        'Button_Serie
        '
        Me.Button_Serie.Location = New System.Drawing.Point(544, 460)
        Me.Button_Serie.Name = "Button_Serie"
        Me.Button_Serie.Size = New System.Drawing.Size(136, 31)
        Me.Button_Serie.TabIndex = 7
        Me.Button_Serie.Text = "Serienauswertung"
        Me.Button_Serie.UseVisualStyleBackColor = True
        '
        'Column1
        '
        Me.Column1.HeaderText = "Column1"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 170
        '
        'Column2
        '
        Me.Column2.HeaderText = "Column2"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Column3"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 60
        '
        'F_VA_MWD_Daten_aus_txt_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1048, 503)
        Me.Controls.Add(Me.Button_Serie)
        Me.Controls.Add(Me.Label_Para)
        Me.Controls.Add(Me.Button_Abbrechen)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.DataGrid_MWD)
        Me.Controls.Add(Me.Label_KopfDat)
        Me.Controls.Add(Me.TextBox_KopfDat)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_MWD_Daten_aus_txt_"
        Me.Text = "F_VA_MWD_Daten_aus_txt_"
        CType(Me.DataGrid_MWD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents TextBox_KopfDat As TextBox
    Friend WithEvents Label_KopfDat As Label
    Friend WithEvents DataGrid_MWD As DataGridView
    Friend WithEvents Button_OK As Button
    Friend WithEvents Button_Abbrechen As Button
    Friend WithEvents Label_Para As Label
    Friend WithEvents Button_Serie As Button
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
End Class
