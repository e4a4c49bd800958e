<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_PV_Main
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
        Me.Label_MDB = New System.Windows.Forms.Label()
        Me.DataGrid_MDB = New System.Windows.Forms.DataGridView()
        Me.DataGrid_MDB_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_MDB_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_MDB_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_MDB_Column4 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label_VA = New System.Windows.Forms.Label()
        Me.DataGrid_VA = New System.Windows.Forms.DataGridView()
        Me.DataGrid_VA_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_VA_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_VA_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_VA_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_VA_Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Label_RDO_RSO = New System.Windows.Forms.Label()
        Me.DataGrid_RDO_RSO = New System.Windows.Forms.DataGridView()
        Me.DataGrid_RDO_RSO_Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_RDO_RSO_Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_RDO_RSO_Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_RDO_RSO_Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGrid_RDO_RSO_Column5 = New System.Windows.Forms.DataGridViewButtonColumn()
        Me.Button_Schliessen = New System.Windows.Forms.Button()
        CType(Me.DataGrid_MDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_VA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DataGrid_RDO_RSO, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label_MDB
        '
        Me.Label_MDB.AutoSize = True
        Me.Label_MDB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_MDB.Location = New System.Drawing.Point(12, 12)
        Me.Label_MDB.Name = "Label_MDB"
        Me.Label_MDB.Size = New System.Drawing.Size(200, 16)
        Me.Label_MDB.TabIndex = 0
        Me.Label_MDB.Text = "Materialdatenbanken"
        '
        'DataGrid_MDB
        '
        Me.DataGrid_MDB.AllowUserToAddRows = False
        Me.DataGrid_MDB.AllowUserToDeleteRows = False
        Me.DataGrid_MDB.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGrid_MDB.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_MDB.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGrid_MDB_Column1, Me.DataGrid_MDB_Column2, Me.DataGrid_MDB_Column3, Me.DataGrid_MDB_Column4})
        Me.DataGrid_MDB.Location = New System.Drawing.Point(12, 32)
        Me.DataGrid_MDB.Name = "DataGrid_MDB"
        Me.DataGrid_MDB.RowHeadersVisible = False
        Me.DataGrid_MDB.Size = New System.Drawing.Size(660, 180)
        Me.DataGrid_MDB.TabIndex = 1
        '
        'DataGrid_MDB_Column1
        '
        Me.DataGrid_MDB_Column1.HeaderText = "Name"
        Me.DataGrid_MDB_Column1.Name = "DataGrid_MDB_Column1"
        Me.DataGrid_MDB_Column1.ReadOnly = True
        '
        'DataGrid_MDB_Column2
        '
        Me.DataGrid_MDB_Column2.HeaderText = "Typ"
        Me.DataGrid_MDB_Column2.Name = "DataGrid_MDB_Column2"
        Me.DataGrid_MDB_Column2.ReadOnly = True
        '
        'DataGrid_MDB_Column3
        '
        Me.DataGrid_MDB_Column3.HeaderText = "Anzahl Materialien"
        Me.DataGrid_MDB_Column3.Name = "DataGrid_MDB_Column3"
        Me.DataGrid_MDB_Column3.ReadOnly = True
        '
        'DataGrid_MDB_Column4
        '
        Me.DataGrid_MDB_Column4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGrid_MDB_Column4.HeaderText = ""
        Me.DataGrid_MDB_Column4.Name = "DataGrid_MDB_Column4"
        '
        'Label_VA
        '
        Me.Label_VA.AutoSize = True
        Me.Label_VA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_VA.Location = New System.Drawing.Point(12, 222)
        Me.Label_VA.Name = "Label_VA"
        Me.Label_VA.Size = New System.Drawing.Size(200, 16)
        Me.Label_VA.TabIndex = 2
        Me.Label_VA.Text = "Versuchsauswertungen"
        '
        'DataGrid_VA
        '
        Me.DataGrid_VA.AllowUserToAddRows = False
        Me.DataGrid_VA.AllowUserToDeleteRows = False
        Me.DataGrid_VA.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGrid_VA.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_VA.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGrid_VA_Column1, Me.DataGrid_VA_Column2, Me.DataGrid_VA_Column3, Me.DataGrid_VA_Column4, Me.DataGrid_VA_Column5})
        Me.DataGrid_VA.Location = New System.Drawing.Point(12, 242)
        Me.DataGrid_VA.Name = "DataGrid_VA"
        Me.DataGrid_VA.RowHeadersVisible = False
        Me.DataGrid_VA.Size = New System.Drawing.Size(660, 180)
        Me.DataGrid_VA.TabIndex = 3
        '
        'DataGrid_VA_Column1
        '
        Me.DataGrid_VA_Column1.HeaderText = "Name"
        Me.DataGrid_VA_Column1.Name = "DataGrid_VA_Column1"
        Me.DataGrid_VA_Column1.ReadOnly = True
        '
        'DataGrid_VA_Column2
        '
        Me.DataGrid_VA_Column2.HeaderText = "Versuchsart"
        Me.DataGrid_VA_Column2.Name = "DataGrid_VA_Column2"
        Me.DataGrid_VA_Column2.ReadOnly = True
        '
        'DataGrid_VA_Column3
        '
        Me.DataGrid_VA_Column3.HeaderText = "Modus"
        Me.DataGrid_VA_Column3.Name = "DataGrid_VA_Column3"
        Me.DataGrid_VA_Column3.ReadOnly = True
        '
        'DataGrid_VA_Column4
        '
        Me.DataGrid_VA_Column4.HeaderText = "Probenkennung"
        Me.DataGrid_VA_Column4.Name = "DataGrid_VA_Column4"
        Me.DataGrid_VA_Column4.ReadOnly = True
        '
        'DataGrid_VA_Column5
        '
        Me.DataGrid_VA_Column5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGrid_VA_Column5.HeaderText = ""
        Me.DataGrid_VA_Column5.Name = "DataGrid_VA_Column5"
        '
        'Label_RDO_RSO
        '
        Me.Label_RDO_RSO.AutoSize = True
        Me.Label_RDO_RSO.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_RDO_RSO.Location = New System.Drawing.Point(12, 432)
        Me.Label_RDO_RSO.Name = "Label_RDO_RSO"
        Me.Label_RDO_RSO.Size = New System.Drawing.Size(200, 16)
        Me.Label_RDO_RSO.TabIndex = 4
        Me.Label_RDO_RSO.Text = "Berechnungen RDO / RSO"
        '
        'DataGrid_RDO_RSO
        '
        Me.DataGrid_RDO_RSO.AllowUserToAddRows = False
        Me.DataGrid_RDO_RSO.AllowUserToDeleteRows = False
        Me.DataGrid_RDO_RSO.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DataGrid_RDO_RSO.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGrid_RDO_RSO.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGrid_RDO_RSO_Column1, Me.DataGrid_RDO_RSO_Column2, Me.DataGrid_RDO_RSO_Column3, Me.DataGrid_RDO_RSO_Column4, Me.DataGrid_RDO_RSO_Column5})
        Me.DataGrid_RDO_RSO.Location = New System.Drawing.Point(12, 452)
        Me.DataGrid_RDO_RSO.Name = "DataGrid_RDO_RSO"
        Me.DataGrid_RDO_RSO.RowHeadersVisible = False
        Me.DataGrid_RDO_RSO.Size = New System.Drawing.Size(660, 180)
        Me.DataGrid_RDO_RSO.TabIndex = 5
        '
        'DataGrid_RDO_RSO_Column1
        '
        Me.DataGrid_RDO_RSO_Column1.HeaderText = "Name"
        Me.DataGrid_RDO_RSO_Column1.Name = "DataGrid_RDO_RSO_Column1"
        Me.DataGrid_RDO_RSO_Column1.ReadOnly = True
        '
        'DataGrid_RDO_RSO_Column2
        '
        Me.DataGrid_RDO_RSO_Column2.HeaderText = "Modul"
        Me.DataGrid_RDO_RSO_Column2.Name = "DataGrid_RDO_RSO_Column2"
        Me.DataGrid_RDO_RSO_Column2.ReadOnly = True
        '
        'DataGrid_RDO_RSO_Column3
        '
        Me.DataGrid_RDO_RSO_Column3.HeaderText = "Art"
        Me.DataGrid_RDO_RSO_Column3.Name = "DataGrid_RDO_RSO_Column3"
        Me.DataGrid_RDO_RSO_Column3.ReadOnly = True
        '
        'DataGrid_RDO_RSO_Column4
        '
        Me.DataGrid_RDO_RSO_Column4.HeaderText = "Methode"
        Me.DataGrid_RDO_RSO_Column4.Name = "DataGrid_RDO_RSO_Column4"
        Me.DataGrid_RDO_RSO_Column4.ReadOnly = True
        '
        'DataGrid_RDO_RSO_Column5
        '
        Me.DataGrid_RDO_RSO_Column5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.DataGrid_RDO_RSO_Column5.HeaderText = ""
        Me.DataGrid_RDO_RSO_Column5.Name = "DataGrid_RDO_RSO_Column5"
        '
        'Button_Schliessen
        '
        Me.Button_Schliessen.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Schliessen.Location = New System.Drawing.Point(582, 640)
        Me.Button_Schliessen.Name = "Button_Schliessen"
        Me.Button_Schliessen.Size = New System.Drawing.Size(90, 28)
        Me.Button_Schliessen.TabIndex = 6
        Me.Button_Schliessen.Text = "Schließen"
        Me.Button_Schliessen.UseVisualStyleBackColor = True
        '
        'F_PV_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Schliessen
        Me.ClientSize = New System.Drawing.Size(684, 680)
        Me.Controls.Add(Me.Button_Schliessen)
        Me.Controls.Add(Me.DataGrid_RDO_RSO)
        Me.Controls.Add(Me.Label_RDO_RSO)
        Me.Controls.Add(Me.DataGrid_VA)
        Me.Controls.Add(Me.Label_VA)
        Me.Controls.Add(Me.DataGrid_MDB)
        Me.Controls.Add(Me.Label_MDB)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "F_PV_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Projektverwaltung"
        CType(Me.DataGrid_MDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_VA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DataGrid_RDO_RSO, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Label_MDB As System.Windows.Forms.Label
    Friend WithEvents DataGrid_MDB As System.Windows.Forms.DataGridView
    Friend WithEvents DataGrid_MDB_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_MDB_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_MDB_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_MDB_Column4 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label_VA As System.Windows.Forms.Label
    Friend WithEvents DataGrid_VA As System.Windows.Forms.DataGridView
    Friend WithEvents DataGrid_VA_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_VA_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_VA_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_VA_Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_VA_Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Label_RDO_RSO As System.Windows.Forms.Label
    Friend WithEvents DataGrid_RDO_RSO As System.Windows.Forms.DataGridView
    Friend WithEvents DataGrid_RDO_RSO_Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_RDO_RSO_Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_RDO_RSO_Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_RDO_RSO_Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGrid_RDO_RSO_Column5 As System.Windows.Forms.DataGridViewButtonColumn
    Friend WithEvents Button_Schliessen As System.Windows.Forms.Button
End Class
