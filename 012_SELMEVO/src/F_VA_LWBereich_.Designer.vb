<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_VA_LWBereich_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_VA_LWBereich_))
        Me.VA_Num_AnzahlLWB = New System.Windows.Forms.NumericUpDown()
        Me.VA_datagrid_LWBereich = New System.Windows.Forms.DataGridView()
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label = New System.Windows.Forms.Label()
        Me.Button_OK = New System.Windows.Forms.Button()
        CType(Me.VA_Num_AnzahlLWB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.VA_datagrid_LWBereich, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'VA_Num_AnzahlLWB
        '
        Me.VA_Num_AnzahlLWB.Location = New System.Drawing.Point(386, 38)
        Me.VA_Num_AnzahlLWB.Name = "VA_Num_AnzahlLWB"
        Me.VA_Num_AnzahlLWB.Size = New System.Drawing.Size(50, 23)
        Me.VA_Num_AnzahlLWB.TabIndex = 4
        '
        'VA_datagrid_LWBereich
        '
        Me.VA_datagrid_LWBereich.AllowUserToAddRows = False
        Me.VA_datagrid_LWBereich.AllowUserToDeleteRows = False
        Me.VA_datagrid_LWBereich.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.VA_datagrid_LWBereich.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.VA_datagrid_LWBereich.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.VA_datagrid_LWBereich.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Column2, Me.Column3})
        Me.VA_datagrid_LWBereich.Location = New System.Drawing.Point(12, 38)
        Me.VA_datagrid_LWBereich.Name = "VA_datagrid_LWBereich"
        Me.VA_datagrid_LWBereich.RowHeadersVisible = False
        Me.VA_datagrid_LWBereich.Size = New System.Drawing.Size(368, 272)
        Me.VA_datagrid_LWBereich.TabIndex = 3
        '
        'Column1
        '
        Me.Column1.HeaderText = "Frequenz"
        Me.Column1.Name = "Column1"
        '
        'Column2
        '
        Me.Column2.HeaderText = "LW Beginn"
        Me.Column2.Name = "Column2"
        Me.Column2.Width = 120
        '
        'Column3
        '
        Me.Column3.HeaderText = "LW Ende"
        Me.Column3.Name = "Column3"
        Me.Column3.Width = 120
        '
        'Label
        '
        Me.Label.AutoSize = True
        Me.Label.Location = New System.Drawing.Point(12, 19)
        Me.Label.Name = "Label"
        Me.Label.Size = New System.Drawing.Size(290, 16)
        Me.Label.TabIndex = 5
        Me.Label.Text = "Zuordnung von Frequenz und Lastwechselbereich"
        '
        'Button_OK
        '
        Me.Button_OK.Location = New System.Drawing.Point(180, 329)
        Me.Button_OK.Name = "Button_OK"
        Me.Button_OK.Size = New System.Drawing.Size(99, 28)
        Me.Button_OK.TabIndex = 6
        Me.Button_OK.Text = "OK"
        Me.Button_OK.UseVisualStyleBackColor = True
        '
        'F_VA_LWBereich_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(458, 369)
        Me.Controls.Add(Me.Button_OK)
        Me.Controls.Add(Me.Label)
        Me.Controls.Add(Me.VA_Num_AnzahlLWB)
        Me.Controls.Add(Me.VA_datagrid_LWBereich)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_VA_LWBereich_"
        Me.Text = "Versuchsauswertung - Lastwechselbereich"
        CType(Me.VA_Num_AnzahlLWB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.VA_datagrid_LWBereich, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents VA_Num_AnzahlLWB As NumericUpDown
    Friend WithEvents VA_datagrid_LWBereich As DataGridView
    Friend WithEvents Column1 As DataGridViewTextBoxColumn
    Friend WithEvents Column2 As DataGridViewTextBoxColumn
    Friend WithEvents Column3 As DataGridViewTextBoxColumn
    Friend WithEvents Label As Label
    Friend WithEvents Button_OK As Button
End Class
