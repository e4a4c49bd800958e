<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_Mod_KAufbau_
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
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_Mod_KAufbau_))
        Me.Mod_Button_SDickeAusw = New System.Windows.Forms.Button()
        Me.Mod_Button_Abbrechen = New System.Windows.Forms.Button()
        Me.Mod_Button_OK = New System.Windows.Forms.Button()
        Me.Mod_DataGrid_Schichtenverbund = New System.Windows.Forms.DataGridView()
        Me.Column3 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.Mod_Label_AnzahlSchichten = New System.Windows.Forms.Label()
        Me.Mod_DataGrid_Schichten = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewComboBoxColumn2 = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mod_num_anzBef = New System.Windows.Forms.NumericUpDown()
        CType(Me.Mod_DataGrid_Schichtenverbund, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mod_DataGrid_Schichten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Mod_num_anzBef, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Mod_Button_SDickeAusw
        '
        Me.Mod_Button_SDickeAusw.Location = New System.Drawing.Point(330, 16)
        Me.Mod_Button_SDickeAusw.Name = "Mod_Button_SDickeAusw"
        Me.Mod_Button_SDickeAusw.Size = New System.Drawing.Size(213, 32)
        Me.Mod_Button_SDickeAusw.TabIndex = 33
        Me.Mod_Button_SDickeAusw.Text = "Schichtdickenauswertung"
        Me.Mod_Button_SDickeAusw.UseVisualStyleBackColor = True
        '
        'Mod_Button_Abbrechen
        '
        Me.Mod_Button_Abbrechen.Location = New System.Drawing.Point(349, 485)
        Me.Mod_Button_Abbrechen.Name = "Mod_Button_Abbrechen"
        Me.Mod_Button_Abbrechen.Size = New System.Drawing.Size(114, 32)
        Me.Mod_Button_Abbrechen.TabIndex = 32
        Me.Mod_Button_Abbrechen.Text = "Abbrechen"
        Me.Mod_Button_Abbrechen.UseVisualStyleBackColor = True
        '
        'Mod_Button_OK
        '
        Me.Mod_Button_OK.Location = New System.Drawing.Point(124, 485)
        Me.Mod_Button_OK.Name = "Mod_Button_OK"
        Me.Mod_Button_OK.Size = New System.Drawing.Size(114, 32)
        Me.Mod_Button_OK.TabIndex = 31
        Me.Mod_Button_OK.Text = "OK"
        Me.Mod_Button_OK.UseVisualStyleBackColor = True
        '
        'Mod_DataGrid_Schichtenverbund
        '
        Me.Mod_DataGrid_Schichtenverbund.AllowUserToAddRows = False
        Me.Mod_DataGrid_Schichtenverbund.AllowUserToDeleteRows = False
        Me.Mod_DataGrid_Schichtenverbund.AllowUserToResizeColumns = False
        Me.Mod_DataGrid_Schichtenverbund.AllowUserToResizeRows = False
        Me.Mod_DataGrid_Schichtenverbund.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Mod_DataGrid_Schichtenverbund.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Mod_DataGrid_Schichtenverbund.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Mod_DataGrid_Schichtenverbund.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column3})
        Me.Mod_DataGrid_Schichtenverbund.Location = New System.Drawing.Point(441, 67)
        Me.Mod_DataGrid_Schichtenverbund.Name = "Mod_DataGrid_Schichtenverbund"
        Me.Mod_DataGrid_Schichtenverbund.RowHeadersVisible = False
        Me.Mod_DataGrid_Schichtenverbund.Size = New System.Drawing.Size(129, 399)
        Me.Mod_DataGrid_Schichtenverbund.TabIndex = 30
        '
        'Column3
        '
        Me.Column3.HeaderText = "Schicht.-Verb."
        Me.Column3.Items.AddRange(New Object() {"100 %", "abgemindert", "0 %"})
        Me.Column3.Name = "Column3"
        Me.Column3.Resizable = System.Windows.Forms.DataGridViewTriState.[False]
        '
        'Mod_Label_AnzahlSchichten
        '
        Me.Mod_Label_AnzahlSchichten.AutoSize = True
        Me.Mod_Label_AnzahlSchichten.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mod_Label_AnzahlSchichten.Location = New System.Drawing.Point(14, 24)
        Me.Mod_Label_AnzahlSchichten.Name = "Mod_Label_AnzahlSchichten"
        Me.Mod_Label_AnzahlSchichten.Size = New System.Drawing.Size(184, 16)
        Me.Mod_Label_AnzahlSchichten.TabIndex = 28
        Me.Mod_Label_AnzahlSchichten.Text = "Anzahl Befestigungsschichten :"
        '
        'Mod_DataGrid_Schichten
        '
        Me.Mod_DataGrid_Schichten.AllowUserToAddRows = False
        Me.Mod_DataGrid_Schichten.AllowUserToDeleteRows = False
        Me.Mod_DataGrid_Schichten.AllowUserToResizeColumns = False
        Me.Mod_DataGrid_Schichten.AllowUserToResizeRows = False
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.Mod_DataGrid_Schichten.AlternatingRowsDefaultCellStyle = DataGridViewCellStyle7
        Me.Mod_DataGrid_Schichten.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Mod_DataGrid_Schichten.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle8.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle8.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle8.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Mod_DataGrid_Schichten.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle8
        Me.Mod_DataGrid_Schichten.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.Mod_DataGrid_Schichten.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn12, Me.DataGridViewComboBoxColumn2, Me.DataGridViewTextBoxColumn13, Me.DataGridViewTextBoxColumn14})
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle9.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle9.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle9.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle9.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Mod_DataGrid_Schichten.DefaultCellStyle = DataGridViewCellStyle9
        Me.Mod_DataGrid_Schichten.Location = New System.Drawing.Point(17, 57)
        Me.Mod_DataGrid_Schichten.Name = "Mod_DataGrid_Schichten"
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle10.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle10.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Mod_DataGrid_Schichten.RowHeadersDefaultCellStyle = DataGridViewCellStyle10
        Me.Mod_DataGrid_Schichten.RowHeadersVisible = False
        Me.Mod_DataGrid_Schichten.Size = New System.Drawing.Size(418, 409)
        Me.Mod_DataGrid_Schichten.TabIndex = 29
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.HeaderText = "Schicht.-Nr."
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn12.Width = 80
        '
        'DataGridViewComboBoxColumn2
        '
        Me.DataGridViewComboBoxColumn2.HeaderText = "Mat.-Zuord."
        Me.DataGridViewComboBoxColumn2.Name = "DataGridViewComboBoxColumn2"
        Me.DataGridViewComboBoxColumn2.Width = 140
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.HeaderText = "Kennung"
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DataGridViewTextBoxColumn13.Width = 70
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.None
        Me.DataGridViewTextBoxColumn14.HeaderText = "Dicke [mm]"
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Mod_num_anzBef
        '
        Me.Mod_num_anzBef.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Mod_num_anzBef.Location = New System.Drawing.Point(204, 22)
        Me.Mod_num_anzBef.Name = "Mod_num_anzBef"
        Me.Mod_num_anzBef.Size = New System.Drawing.Size(34, 23)
        Me.Mod_num_anzBef.TabIndex = 27
        '
        'F_Mod_KAufbau_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(584, 532)
        Me.Controls.Add(Me.Mod_Button_SDickeAusw)
        Me.Controls.Add(Me.Mod_Button_Abbrechen)
        Me.Controls.Add(Me.Mod_Button_OK)
        Me.Controls.Add(Me.Mod_DataGrid_Schichtenverbund)
        Me.Controls.Add(Me.Mod_Label_AnzahlSchichten)
        Me.Controls.Add(Me.Mod_DataGrid_Schichten)
        Me.Controls.Add(Me.Mod_num_anzBef)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_Mod_KAufbau_"
        Me.Text = "F_Mod_KAufbau_"
        CType(Me.Mod_DataGrid_Schichtenverbund, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mod_DataGrid_Schichten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Mod_num_anzBef, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Mod_Button_SDickeAusw As System.Windows.Forms.Button
    Friend WithEvents Mod_Button_Abbrechen As System.Windows.Forms.Button
    Friend WithEvents Mod_Button_OK As System.Windows.Forms.Button
    Friend WithEvents Mod_DataGrid_Schichtenverbund As System.Windows.Forms.DataGridView
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents Mod_Label_AnzahlSchichten As System.Windows.Forms.Label
    Friend WithEvents Mod_DataGrid_Schichten As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Mod_num_anzBef As System.Windows.Forms.NumericUpDown
End Class
