<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_RSO_Auswahl_AF_ASP_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_RSO_Auswahl_AF_ASP_))
        Me.Button_SBei = New System.Windows.Forms.Button()
        Me.Button_AF = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Button_SBei
        '
        Me.Button_SBei.Location = New System.Drawing.Point(38, 35)
        Me.Button_SBei.Name = "Button_SBei"
        Me.Button_SBei.Size = New System.Drawing.Size(371, 34)
        Me.Button_SBei.TabIndex = 0
        Me.Button_SBei.Text = "Sicherheitsbeiwerte nach RDO Asphalt 09"
        Me.Button_SBei.UseVisualStyleBackColor = True
        '
        'Button_AF
        '
        Me.Button_AF.Location = New System.Drawing.Point(38, 84)
        Me.Button_AF.Name = "Button_AF"
        Me.Button_AF.Size = New System.Drawing.Size(371, 34)
        Me.Button_AF.TabIndex = 1
        Me.Button_AF.Text = "Anpassungsfaktoren nach RDO Asphalt 09/24"
        Me.Button_AF.UseVisualStyleBackColor = True
        '
        'F_RSO_Auswahl_AF_ASP_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(451, 166)
        Me.Controls.Add(Me.Button_AF)
        Me.Controls.Add(Me.Button_SBei)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_RSO_Auswahl_AF_ASP_"
        Me.Text = "F_RSO_Auswahl_AF_ASP_"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents Button_SBei As Button
    Friend WithEvents Button_AF As Button
End Class
