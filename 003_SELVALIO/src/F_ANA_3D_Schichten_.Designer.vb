<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_3D_Schichten_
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
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_3D_Schichten_))
        Me.ANA2_Button_Abbrechen = New System.Windows.Forms.Button()
        Me.ANA2_Button_OK = New System.Windows.Forms.Button()
        Me.ANA2_DataGrid_Schichten = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.ANA2_DataGrid_Schichten, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ANA2_Button_Abbrechen
        '
        Me.ANA2_Button_Abbrechen.Location = New System.Drawing.Point(201, 369)
        Me.ANA2_Button_Abbrechen.Name = "ANA2_Button_Abbrechen"
        Me.ANA2_Button_Abbrechen.Size = New System.Drawing.Size(89, 25)
        Me.ANA2_Button_Abbrechen.TabIndex = 7
        Me.ANA2_Button_Abbrechen.Text = "Abbrechen"
        Me.ANA2_Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'ANA2_Button_OK
        '
        Me.ANA2_Button_OK.Location = New System.Drawing.Point(84, 369)
        Me.ANA2_Button_OK.Name = "ANA2_Button_OK"
        Me.ANA2_Button_OK.Size = New System.Drawing.Size(89, 25)
        Me.ANA2_Button_OK.TabIndex = 6
        Me.ANA2_Button_OK.Text = "OK"
        Me.ANA2_Button_OK.UseVisualStyleBackColor = True
        '
        'ANA2_DataGrid_Schichten
        '
        Me.ANA2_DataGrid_Schichten.AllowUserToAddRows = False
        Me.ANA2_DataGrid_Schichten.AllowUserToDeleteRows = False
        Me.ANA2_DataGrid_Schichten.AllowUserToResizeColumns = False
        Me.ANA2_DataGrid_Schichten.AllowUserToResizeRows = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ANA2_DataGrid_Schichten.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle1
        Me.ANA2_DataGrid_Schichten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ANA2_DataGrid_Schichten.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ANA2_DataGrid_Schichten.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle2
        Me.ANA2_DataGrid_Schichten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.ANA2_DataGrid_Schichten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.ANA2_DataGrid_Schichten.Location = New System.Drawing.Point(12, 28)
        Me.ANA2_DataGrid_Schichten.Name = "ANA2_DataGrid_Schichten"
        Me.ANA2_DataGrid_Schichten.RowHeadersVisible = False
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.ANA2_DataGrid_Schichten.RowsDefaultCellStyle = DataGridViewCellStyle3
        Me.ANA2_DataGrid_Schichten.Size = New System.Drawing.Size(337, 335)
        Me.ANA2_DataGrid_Schichten.TabIndex = 5
        '
        'Column1
        '
        Me.Column1.HeaderText = "Schicht.-Nr."
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "Mat.-Kennung"
        Me.Column2.Name = "Column2"
        '
        'Column3
        '
        Me.Column3.HeaderText = "Auswahl"
        Me.Column3.Name = "Column3"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(237, 16)
        Me.Label1.TabIndex = 4
        Me.Label1.Text = "Auswahl der darzustellenden Schichten:"
        '
        'F_ANA_3D_Schichten_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(366, 406)
        Me.Controls.Add(Me.ANA2_Button_Abbrechen)
        Me.Controls.Add(Me.ANA2_Button_OK)
        Me.Controls.Add(Me.ANA2_DataGrid_Schichten)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_3D_Schichten_"
        Me.Text = "Auswahl Schichten"
        CType(Me.ANA2_DataGrid_Schichten, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents ANA2_Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents ANA2_Button_OK As System.Windows.Forms.Button
    Friend WithEvents ANA2_DataGrid_Schichten As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
