<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MDB_VD_Anzeige_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_MDB_VD_Anzeige_))
        Me.DataGrid = New System.Windows.Forms.DataGridView()
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label_MatBez = New System.Windows.Forms.Label()
        Me.TextBox_MatBez = New System.Windows.Forms.TextBox()
        Me.Label_AnzDat = New System.Windows.Forms.Label()
        Me.TextBox_AnzDat = New System.Windows.Forms.TextBox()
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGrid
        '
        Me.DataGrid.AllowUserToAddRows = False
        Me.DataGrid.AllowUserToDeleteRows = False
        Me.DataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGrid.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.DataGrid.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column4, Me.Column1, Me.Column2, Me.Column3})
        Me.DataGrid.Location = New System.Drawing.Point(12, 83)
        Me.DataGrid.Name = "DataGrid"
        Me.DataGrid.RowHeadersVisible = False
        Me.DataGrid.Size = New System.Drawing.Size(442, 427)
        Me.DataGrid.TabIndex = 0
        '
        'Column4
        '
        Me.Column4.HeaderText = "Nr."
        Me.Column4.Name = "Column4"
        Me.Column4.Width = 60
        '
        'Column1
        '
        Me.Column1.HeaderText = "Temperatur [°C]"
        Me.Column1.Name = "Column1"
        Me.Column1.Width = 110
        '
        'Column2
        '
        Me.Column2.HeaderText = "Frequenz [Hz]"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 110
        '
        'Column3
        '
        Me.Column3.HeaderText = "E-Modul [N/mm²]"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 120
        '
        'Label_MatBez
        '
        Me.Label_MatBez.AutoSize = True
        Me.Label_MatBez.Location = New System.Drawing.Point(12, 18)
        Me.Label_MatBez.Name = "Label_MatBez"
        Me.Label_MatBez.Size = New System.Drawing.Size(134, 16)
        Me.Label_MatBez.TabIndex = 1
        Me.Label_MatBez.Text = "Material Bezeichnung:"
        '
        'TextBox_MatBez
        '
        Me.TextBox_MatBez.Location = New System.Drawing.Point(162, 15)
        Me.TextBox_MatBez.Name = "TextBox_MatBez"
        Me.TextBox_MatBez.Size = New System.Drawing.Size(209, 23)
        Me.TextBox_MatBez.TabIndex = 2
        '
        'Label_AnzDat
        '
        Me.Label_AnzDat.AutoSize = True
        Me.Label_AnzDat.Location = New System.Drawing.Point(12, 47)
        Me.Label_AnzDat.Name = "Label_AnzDat"
        Me.Label_AnzDat.Size = New System.Drawing.Size(88, 16)
        Me.Label_AnzDat.TabIndex = 3
        Me.Label_AnzDat.Text = "Anzahl Daten:"
        '
        'TextBox_AnzDat
        '
        Me.TextBox_AnzDat.Location = New System.Drawing.Point(162, 44)
        Me.TextBox_AnzDat.Name = "TextBox_AnzDat"
        Me.TextBox_AnzDat.Size = New System.Drawing.Size(103, 23)
        Me.TextBox_AnzDat.TabIndex = 4
        '
        'F_MDB_VD_Anzeige_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(466, 522)
        Me.Controls.Add(Me.TextBox_AnzDat)
        Me.Controls.Add(Me.Label_AnzDat)
        Me.Controls.Add(Me.TextBox_MatBez)
        Me.Controls.Add(Me.Label_MatBez)
        Me.Controls.Add(Me.DataGrid)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_MDB_VD_Anzeige_"
        Me.Text = "F_MDB_VD_Anzeige_"
        CType(Me.DataGrid, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGrid As System.Windows.Forms.DataGridView
    Friend WithEvents Label_MatBez As System.Windows.Forms.Label
    Friend WithEvents TextBox_MatBez As System.Windows.Forms.TextBox
    Friend WithEvents Label_AnzDat As System.Windows.Forms.Label
    Friend WithEvents TextBox_AnzDat As System.Windows.Forms.TextBox
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
End Class
