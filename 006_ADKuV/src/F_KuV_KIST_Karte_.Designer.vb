<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_KuV_KIST_Karte_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_KuV_KIST_Karte_))
        Me.PicBox_KIST = New System.Windows.Forms.PictureBox()
        CType(Me.PicBox_KIST, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBox_KIST
        '
        Me.PicBox_KIST.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox_KIST.Image = CType(resources.GetObject("PicBox_KIST.Image"), System.Drawing.Image)
        Me.PicBox_KIST.Location = New System.Drawing.Point(0, 0)
        Me.PicBox_KIST.Name = "PicBox_KIST"
        Me.PicBox_KIST.Size = New System.Drawing.Size(681, 585)
        Me.PicBox_KIST.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KIST.TabIndex = 0
        Me.PicBox_KIST.TabStop = False
        '
        'F_KuV_KIST_Karte_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(681, 585)
        Me.Controls.Add(Me.PicBox_KIST)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_KuV_KIST_Karte_"
        Me.Text = "KIST-Zonen Karte Deutschland"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.PicBox_KIST, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PicBox_KIST As System.Windows.Forms.PictureBox
End Class
