<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AD_ModIcons_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_AD_ModIcons_))
        Me.PicBox_BMod_Experte = New System.Windows.Forms.PictureBox()
        Me.PicBox_BMod_Standard = New System.Windows.Forms.PictureBox()
        Me.PicBox_BHB_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_BHB_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_SPP_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_SPP_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_ANA_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_ANA_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Beton_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Beton_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RSO_Asphalt_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RSO_Asphalt_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Asphalt_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Asphalt_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RStO_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RStO_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_KlimaDA_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_KlimaDA_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_KuV_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_KuV_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_ASD_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_ASD_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_MDB_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_MDB_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_VA_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_VA_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_PV_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_PV_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Asphalt_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_RStO_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RSO_Asphalt_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_KlimaDA_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_KuV_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_ASD_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_MDB_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_VA_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_PV_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_ANA_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_PMS_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_PMS_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_PMS_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_PKDaten_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_PKDaten_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_PKDaten_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_SPP_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Asphalt_QS_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Asphalt_QS_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_RDO_Asphalt_QS_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_AirField_aktiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_AirField_aktiviert = New System.Windows.Forms.PictureBox()
        Me.PicBox_AirField_passiv = New System.Windows.Forms.PictureBox()
        Me.PicBox_Status_korrekt = New System.Windows.Forms.PictureBox()
        Me.PicBox_Status_falsch = New System.Windows.Forms.PictureBox()
        Me.PicBox_Status_undefiniert = New System.Windows.Forms.PictureBox()
        CType(Me.PicBox_BMod_Experte, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_BMod_Standard, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_BHB_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_BHB_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_SPP_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_SPP_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ANA_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ANA_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Beton_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Beton_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RSO_Asphalt_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RSO_Asphalt_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Asphalt_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Asphalt_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RStO_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RStO_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_KlimaDA_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_KlimaDA_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_KuV_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_KuV_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ASD_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ASD_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MDB_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MDB_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_VA_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_VA_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PV_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PV_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Asphalt_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RStO_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RSO_Asphalt_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_KlimaDA_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_KuV_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ASD_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_MDB_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_VA_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PV_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_ANA_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PMS_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PMS_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PMS_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PKDaten_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PKDaten_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_PKDaten_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_SPP_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Asphalt_QS_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Asphalt_QS_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_RDO_Asphalt_QS_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AirField_aktiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AirField_aktiviert, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_AirField_passiv, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Status_korrekt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Status_falsch, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_Status_undefiniert, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBox_BMod_Experte
        '
        Me.PicBox_BMod_Experte.Image = CType(resources.GetObject("PicBox_BMod_Experte.Image"), System.Drawing.Image)
        Me.PicBox_BMod_Experte.Location = New System.Drawing.Point(1036, 586)
        Me.PicBox_BMod_Experte.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBox_BMod_Experte.Name = "PicBox_BMod_Experte"
        Me.PicBox_BMod_Experte.Size = New System.Drawing.Size(16, 16)
        Me.PicBox_BMod_Experte.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox_BMod_Experte.TabIndex = 55
        Me.PicBox_BMod_Experte.TabStop = False
        '
        'PicBox_BMod_Standard
        '
        Me.PicBox_BMod_Standard.Image = CType(resources.GetObject("PicBox_BMod_Standard.Image"), System.Drawing.Image)
        Me.PicBox_BMod_Standard.Location = New System.Drawing.Point(1011, 586)
        Me.PicBox_BMod_Standard.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBox_BMod_Standard.Name = "PicBox_BMod_Standard"
        Me.PicBox_BMod_Standard.Size = New System.Drawing.Size(16, 16)
        Me.PicBox_BMod_Standard.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox_BMod_Standard.TabIndex = 54
        Me.PicBox_BMod_Standard.TabStop = False
        '
        'PicBox_BHB_aktiviert
        '
        Me.PicBox_BHB_aktiviert.Image = CType(resources.GetObject("PicBox_BHB_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_BHB_aktiviert.Location = New System.Drawing.Point(138, 93)
        Me.PicBox_BHB_aktiviert.Name = "PicBox_BHB_aktiviert"
        Me.PicBox_BHB_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_BHB_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_BHB_aktiviert.TabIndex = 53
        Me.PicBox_BHB_aktiviert.TabStop = False
        '
        'PicBox_BHB_aktiv
        '
        Me.PicBox_BHB_aktiv.Image = CType(resources.GetObject("PicBox_BHB_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_BHB_aktiv.Location = New System.Drawing.Point(138, 12)
        Me.PicBox_BHB_aktiv.Name = "PicBox_BHB_aktiv"
        Me.PicBox_BHB_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_BHB_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_BHB_aktiv.TabIndex = 52
        Me.PicBox_BHB_aktiv.TabStop = False
        '
        'PicBox_SPP_passiv
        '
        Me.PicBox_SPP_passiv.Image = CType(resources.GetObject("PicBox_SPP_passiv.Image"), System.Drawing.Image)
        Me.PicBox_SPP_passiv.Location = New System.Drawing.Point(642, 440)
        Me.PicBox_SPP_passiv.Name = "PicBox_SPP_passiv"
        Me.PicBox_SPP_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_SPP_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_SPP_passiv.TabIndex = 51
        Me.PicBox_SPP_passiv.TabStop = False
        '
        'PicBox_SPP_aktiv
        '
        Me.PicBox_SPP_aktiv.Image = CType(resources.GetObject("PicBox_SPP_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_SPP_aktiv.Location = New System.Drawing.Point(642, 278)
        Me.PicBox_SPP_aktiv.Name = "PicBox_SPP_aktiv"
        Me.PicBox_SPP_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_SPP_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_SPP_aktiv.TabIndex = 50
        Me.PicBox_SPP_aktiv.TabStop = False
        '
        'PicBox_ANA_passiv
        '
        Me.PicBox_ANA_passiv.Image = CType(resources.GetObject("PicBox_ANA_passiv.Image"), System.Drawing.Image)
        Me.PicBox_ANA_passiv.Location = New System.Drawing.Point(516, 440)
        Me.PicBox_ANA_passiv.Name = "PicBox_ANA_passiv"
        Me.PicBox_ANA_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_ANA_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ANA_passiv.TabIndex = 49
        Me.PicBox_ANA_passiv.TabStop = False
        '
        'PicBox_ANA_aktiv
        '
        Me.PicBox_ANA_aktiv.Image = CType(resources.GetObject("PicBox_ANA_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_ANA_aktiv.Location = New System.Drawing.Point(516, 278)
        Me.PicBox_ANA_aktiv.Name = "PicBox_ANA_aktiv"
        Me.PicBox_ANA_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_ANA_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ANA_aktiv.TabIndex = 48
        Me.PicBox_ANA_aktiv.TabStop = False
        '
        'PicBox_RDO_Beton_passiv
        '
        Me.PicBox_RDO_Beton_passiv.Image = CType(resources.GetObject("PicBox_RDO_Beton_passiv.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Beton_passiv.Location = New System.Drawing.Point(390, 440)
        Me.PicBox_RDO_Beton_passiv.Name = "PicBox_RDO_Beton_passiv"
        Me.PicBox_RDO_Beton_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Beton_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Beton_passiv.TabIndex = 47
        Me.PicBox_RDO_Beton_passiv.TabStop = False
        '
        'PicBox_RDO_Beton_aktiv
        '
        Me.PicBox_RDO_Beton_aktiv.Image = CType(resources.GetObject("PicBox_RDO_Beton_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Beton_aktiv.Location = New System.Drawing.Point(390, 278)
        Me.PicBox_RDO_Beton_aktiv.Name = "PicBox_RDO_Beton_aktiv"
        Me.PicBox_RDO_Beton_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Beton_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Beton_aktiv.TabIndex = 46
        Me.PicBox_RDO_Beton_aktiv.TabStop = False
        '
        'PicBox_RSO_Asphalt_passiv
        '
        Me.PicBox_RSO_Asphalt_passiv.Image = CType(resources.GetObject("PicBox_RSO_Asphalt_passiv.Image"), System.Drawing.Image)
        Me.PicBox_RSO_Asphalt_passiv.Location = New System.Drawing.Point(264, 440)
        Me.PicBox_RSO_Asphalt_passiv.Name = "PicBox_RSO_Asphalt_passiv"
        Me.PicBox_RSO_Asphalt_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RSO_Asphalt_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RSO_Asphalt_passiv.TabIndex = 45
        Me.PicBox_RSO_Asphalt_passiv.TabStop = False
        '
        'PicBox_RSO_Asphalt_aktiv
        '
        Me.PicBox_RSO_Asphalt_aktiv.Image = CType(resources.GetObject("PicBox_RSO_Asphalt_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_RSO_Asphalt_aktiv.Location = New System.Drawing.Point(264, 278)
        Me.PicBox_RSO_Asphalt_aktiv.Name = "PicBox_RSO_Asphalt_aktiv"
        Me.PicBox_RSO_Asphalt_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RSO_Asphalt_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RSO_Asphalt_aktiv.TabIndex = 44
        Me.PicBox_RSO_Asphalt_aktiv.TabStop = False
        '
        'PicBox_RDO_Asphalt_passiv
        '
        Me.PicBox_RDO_Asphalt_passiv.Image = CType(resources.GetObject("PicBox_RDO_Asphalt_passiv.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Asphalt_passiv.Location = New System.Drawing.Point(138, 440)
        Me.PicBox_RDO_Asphalt_passiv.Name = "PicBox_RDO_Asphalt_passiv"
        Me.PicBox_RDO_Asphalt_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Asphalt_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Asphalt_passiv.TabIndex = 43
        Me.PicBox_RDO_Asphalt_passiv.TabStop = False
        '
        'PicBox_RDO_Asphalt_aktiv
        '
        Me.PicBox_RDO_Asphalt_aktiv.Image = CType(resources.GetObject("PicBox_RDO_Asphalt_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Asphalt_aktiv.Location = New System.Drawing.Point(138, 278)
        Me.PicBox_RDO_Asphalt_aktiv.Name = "PicBox_RDO_Asphalt_aktiv"
        Me.PicBox_RDO_Asphalt_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Asphalt_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Asphalt_aktiv.TabIndex = 42
        Me.PicBox_RDO_Asphalt_aktiv.TabStop = False
        '
        'PicBox_RStO_passiv
        '
        Me.PicBox_RStO_passiv.Image = CType(resources.GetObject("PicBox_RStO_passiv.Image"), System.Drawing.Image)
        Me.PicBox_RStO_passiv.Location = New System.Drawing.Point(12, 440)
        Me.PicBox_RStO_passiv.Name = "PicBox_RStO_passiv"
        Me.PicBox_RStO_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RStO_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RStO_passiv.TabIndex = 41
        Me.PicBox_RStO_passiv.TabStop = False
        '
        'PicBox_RStO_aktiviert
        '
        Me.PicBox_RStO_aktiviert.Image = CType(resources.GetObject("PicBox_RStO_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_RStO_aktiviert.Location = New System.Drawing.Point(12, 359)
        Me.PicBox_RStO_aktiviert.Name = "PicBox_RStO_aktiviert"
        Me.PicBox_RStO_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RStO_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RStO_aktiviert.TabIndex = 40
        Me.PicBox_RStO_aktiviert.TabStop = False
        '
        'PicBox_KlimaDA_passiv
        '
        Me.PicBox_KlimaDA_passiv.Image = CType(resources.GetObject("PicBox_KlimaDA_passiv.Image"), System.Drawing.Image)
        Me.PicBox_KlimaDA_passiv.Location = New System.Drawing.Point(768, 174)
        Me.PicBox_KlimaDA_passiv.Name = "PicBox_KlimaDA_passiv"
        Me.PicBox_KlimaDA_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_KlimaDA_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KlimaDA_passiv.TabIndex = 39
        Me.PicBox_KlimaDA_passiv.TabStop = False
        '
        'PicBox_KlimaDA_aktiv
        '
        Me.PicBox_KlimaDA_aktiv.Image = CType(resources.GetObject("PicBox_KlimaDA_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_KlimaDA_aktiv.Location = New System.Drawing.Point(768, 12)
        Me.PicBox_KlimaDA_aktiv.Name = "PicBox_KlimaDA_aktiv"
        Me.PicBox_KlimaDA_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_KlimaDA_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KlimaDA_aktiv.TabIndex = 38
        Me.PicBox_KlimaDA_aktiv.TabStop = False
        '
        'PicBox_KuV_passiv
        '
        Me.PicBox_KuV_passiv.Image = CType(resources.GetObject("PicBox_KuV_passiv.Image"), System.Drawing.Image)
        Me.PicBox_KuV_passiv.Location = New System.Drawing.Point(642, 174)
        Me.PicBox_KuV_passiv.Name = "PicBox_KuV_passiv"
        Me.PicBox_KuV_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_KuV_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KuV_passiv.TabIndex = 37
        Me.PicBox_KuV_passiv.TabStop = False
        '
        'PicBox_KuV_aktiv
        '
        Me.PicBox_KuV_aktiv.Image = CType(resources.GetObject("PicBox_KuV_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_KuV_aktiv.Location = New System.Drawing.Point(642, 12)
        Me.PicBox_KuV_aktiv.Name = "PicBox_KuV_aktiv"
        Me.PicBox_KuV_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_KuV_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KuV_aktiv.TabIndex = 36
        Me.PicBox_KuV_aktiv.TabStop = False
        '
        'PicBox_ASD_passiv
        '
        Me.PicBox_ASD_passiv.Image = CType(resources.GetObject("PicBox_ASD_passiv.Image"), System.Drawing.Image)
        Me.PicBox_ASD_passiv.Location = New System.Drawing.Point(516, 174)
        Me.PicBox_ASD_passiv.Name = "PicBox_ASD_passiv"
        Me.PicBox_ASD_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_ASD_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ASD_passiv.TabIndex = 35
        Me.PicBox_ASD_passiv.TabStop = False
        '
        'PicBox_ASD_aktiv
        '
        Me.PicBox_ASD_aktiv.Image = CType(resources.GetObject("PicBox_ASD_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_ASD_aktiv.Location = New System.Drawing.Point(516, 12)
        Me.PicBox_ASD_aktiv.Name = "PicBox_ASD_aktiv"
        Me.PicBox_ASD_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_ASD_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ASD_aktiv.TabIndex = 34
        Me.PicBox_ASD_aktiv.TabStop = False
        '
        'PicBox_MDB_passiv
        '
        Me.PicBox_MDB_passiv.Image = CType(resources.GetObject("PicBox_MDB_passiv.Image"), System.Drawing.Image)
        Me.PicBox_MDB_passiv.Location = New System.Drawing.Point(390, 174)
        Me.PicBox_MDB_passiv.Name = "PicBox_MDB_passiv"
        Me.PicBox_MDB_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_MDB_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MDB_passiv.TabIndex = 33
        Me.PicBox_MDB_passiv.TabStop = False
        '
        'PicBox_MDB_aktiv
        '
        Me.PicBox_MDB_aktiv.Image = CType(resources.GetObject("PicBox_MDB_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_MDB_aktiv.Location = New System.Drawing.Point(390, 12)
        Me.PicBox_MDB_aktiv.Name = "PicBox_MDB_aktiv"
        Me.PicBox_MDB_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_MDB_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MDB_aktiv.TabIndex = 32
        Me.PicBox_MDB_aktiv.TabStop = False
        '
        'PicBox_VA_passiv
        '
        Me.PicBox_VA_passiv.Image = CType(resources.GetObject("PicBox_VA_passiv.Image"), System.Drawing.Image)
        Me.PicBox_VA_passiv.Location = New System.Drawing.Point(264, 174)
        Me.PicBox_VA_passiv.Name = "PicBox_VA_passiv"
        Me.PicBox_VA_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_VA_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_VA_passiv.TabIndex = 31
        Me.PicBox_VA_passiv.TabStop = False
        '
        'PicBox_VA_aktiv
        '
        Me.PicBox_VA_aktiv.Image = CType(resources.GetObject("PicBox_VA_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_VA_aktiv.Location = New System.Drawing.Point(264, 12)
        Me.PicBox_VA_aktiv.Name = "PicBox_VA_aktiv"
        Me.PicBox_VA_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_VA_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_VA_aktiv.TabIndex = 30
        Me.PicBox_VA_aktiv.TabStop = False
        '
        'PicBox_PV_passiv
        '
        Me.PicBox_PV_passiv.Image = CType(resources.GetObject("PicBox_PV_passiv.Image"), System.Drawing.Image)
        Me.PicBox_PV_passiv.Location = New System.Drawing.Point(12, 174)
        Me.PicBox_PV_passiv.Name = "PicBox_PV_passiv"
        Me.PicBox_PV_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PV_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PV_passiv.TabIndex = 29
        Me.PicBox_PV_passiv.TabStop = False
        '
        'PicBox_PV_aktiv
        '
        Me.PicBox_PV_aktiv.Image = CType(resources.GetObject("PicBox_PV_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_PV_aktiv.Location = New System.Drawing.Point(12, 12)
        Me.PicBox_PV_aktiv.Name = "PicBox_PV_aktiv"
        Me.PicBox_PV_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PV_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PV_aktiv.TabIndex = 28
        Me.PicBox_PV_aktiv.TabStop = False
        '
        'PicBox_RDO_Asphalt_aktiviert
        '
        Me.PicBox_RDO_Asphalt_aktiviert.Image = CType(resources.GetObject("PicBox_RDO_Asphalt_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Asphalt_aktiviert.Location = New System.Drawing.Point(138, 359)
        Me.PicBox_RDO_Asphalt_aktiviert.Name = "PicBox_RDO_Asphalt_aktiviert"
        Me.PicBox_RDO_Asphalt_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Asphalt_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Asphalt_aktiviert.TabIndex = 56
        Me.PicBox_RDO_Asphalt_aktiviert.TabStop = False
        '
        'PicBox_RStO_aktiv
        '
        Me.PicBox_RStO_aktiv.Image = CType(resources.GetObject("PicBox_RStO_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_RStO_aktiv.Location = New System.Drawing.Point(12, 278)
        Me.PicBox_RStO_aktiv.Name = "PicBox_RStO_aktiv"
        Me.PicBox_RStO_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RStO_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RStO_aktiv.TabIndex = 57
        Me.PicBox_RStO_aktiv.TabStop = False
        '
        'PicBox_RSO_Asphalt_aktiviert
        '
        Me.PicBox_RSO_Asphalt_aktiviert.Image = CType(resources.GetObject("PicBox_RSO_Asphalt_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_RSO_Asphalt_aktiviert.Location = New System.Drawing.Point(264, 359)
        Me.PicBox_RSO_Asphalt_aktiviert.Name = "PicBox_RSO_Asphalt_aktiviert"
        Me.PicBox_RSO_Asphalt_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RSO_Asphalt_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RSO_Asphalt_aktiviert.TabIndex = 58
        Me.PicBox_RSO_Asphalt_aktiviert.TabStop = False
        '
        'PicBox_KlimaDA_aktiviert
        '
        Me.PicBox_KlimaDA_aktiviert.Image = CType(resources.GetObject("PicBox_KlimaDA_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_KlimaDA_aktiviert.Location = New System.Drawing.Point(768, 93)
        Me.PicBox_KlimaDA_aktiviert.Name = "PicBox_KlimaDA_aktiviert"
        Me.PicBox_KlimaDA_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_KlimaDA_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KlimaDA_aktiviert.TabIndex = 59
        Me.PicBox_KlimaDA_aktiviert.TabStop = False
        '
        'PicBox_KuV_aktiviert
        '
        Me.PicBox_KuV_aktiviert.Image = CType(resources.GetObject("PicBox_KuV_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_KuV_aktiviert.Location = New System.Drawing.Point(642, 93)
        Me.PicBox_KuV_aktiviert.Name = "PicBox_KuV_aktiviert"
        Me.PicBox_KuV_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_KuV_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_KuV_aktiviert.TabIndex = 60
        Me.PicBox_KuV_aktiviert.TabStop = False
        '
        'PicBox_ASD_aktiviert
        '
        Me.PicBox_ASD_aktiviert.Image = CType(resources.GetObject("PicBox_ASD_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_ASD_aktiviert.Location = New System.Drawing.Point(516, 93)
        Me.PicBox_ASD_aktiviert.Name = "PicBox_ASD_aktiviert"
        Me.PicBox_ASD_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_ASD_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ASD_aktiviert.TabIndex = 61
        Me.PicBox_ASD_aktiviert.TabStop = False
        '
        'PicBox_MDB_aktiviert
        '
        Me.PicBox_MDB_aktiviert.Image = CType(resources.GetObject("PicBox_MDB_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_MDB_aktiviert.Location = New System.Drawing.Point(390, 93)
        Me.PicBox_MDB_aktiviert.Name = "PicBox_MDB_aktiviert"
        Me.PicBox_MDB_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_MDB_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_MDB_aktiviert.TabIndex = 62
        Me.PicBox_MDB_aktiviert.TabStop = False
        '
        'PicBox_VA_aktiviert
        '
        Me.PicBox_VA_aktiviert.Image = CType(resources.GetObject("PicBox_VA_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_VA_aktiviert.Location = New System.Drawing.Point(264, 93)
        Me.PicBox_VA_aktiviert.Name = "PicBox_VA_aktiviert"
        Me.PicBox_VA_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_VA_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_VA_aktiviert.TabIndex = 63
        Me.PicBox_VA_aktiviert.TabStop = False
        '
        'PicBox_PV_aktiviert
        '
        Me.PicBox_PV_aktiviert.Image = CType(resources.GetObject("PicBox_PV_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_PV_aktiviert.Location = New System.Drawing.Point(12, 93)
        Me.PicBox_PV_aktiviert.Name = "PicBox_PV_aktiviert"
        Me.PicBox_PV_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PV_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PV_aktiviert.TabIndex = 64
        Me.PicBox_PV_aktiviert.TabStop = False
        '
        'PicBox_ANA_aktiviert
        '
        Me.PicBox_ANA_aktiviert.Image = CType(resources.GetObject("PicBox_ANA_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_ANA_aktiviert.Location = New System.Drawing.Point(516, 359)
        Me.PicBox_ANA_aktiviert.Name = "PicBox_ANA_aktiviert"
        Me.PicBox_ANA_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_ANA_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_ANA_aktiviert.TabIndex = 65
        Me.PicBox_ANA_aktiviert.TabStop = False
        '
        'PicBox_PMS_aktiviert
        '
        Me.PicBox_PMS_aktiviert.Image = CType(resources.GetObject("PicBox_PMS_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_PMS_aktiviert.Location = New System.Drawing.Point(768, 359)
        Me.PicBox_PMS_aktiviert.Name = "PicBox_PMS_aktiviert"
        Me.PicBox_PMS_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PMS_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PMS_aktiviert.TabIndex = 68
        Me.PicBox_PMS_aktiviert.TabStop = False
        '
        'PicBox_PMS_passiv
        '
        Me.PicBox_PMS_passiv.Image = CType(resources.GetObject("PicBox_PMS_passiv.Image"), System.Drawing.Image)
        Me.PicBox_PMS_passiv.Location = New System.Drawing.Point(768, 440)
        Me.PicBox_PMS_passiv.Name = "PicBox_PMS_passiv"
        Me.PicBox_PMS_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PMS_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PMS_passiv.TabIndex = 67
        Me.PicBox_PMS_passiv.TabStop = False
        '
        'PicBox_PMS_aktiv
        '
        Me.PicBox_PMS_aktiv.Image = CType(resources.GetObject("PicBox_PMS_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_PMS_aktiv.Location = New System.Drawing.Point(768, 278)
        Me.PicBox_PMS_aktiv.Name = "PicBox_PMS_aktiv"
        Me.PicBox_PMS_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PMS_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PMS_aktiv.TabIndex = 66
        Me.PicBox_PMS_aktiv.TabStop = False
        '
        'PicBox_PKDaten_aktiviert
        '
        Me.PicBox_PKDaten_aktiviert.Image = CType(resources.GetObject("PicBox_PKDaten_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_PKDaten_aktiviert.Location = New System.Drawing.Point(894, 93)
        Me.PicBox_PKDaten_aktiviert.Name = "PicBox_PKDaten_aktiviert"
        Me.PicBox_PKDaten_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PKDaten_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PKDaten_aktiviert.TabIndex = 71
        Me.PicBox_PKDaten_aktiviert.TabStop = False
        '
        'PicBox_PKDaten_passiv
        '
        Me.PicBox_PKDaten_passiv.Image = CType(resources.GetObject("PicBox_PKDaten_passiv.Image"), System.Drawing.Image)
        Me.PicBox_PKDaten_passiv.Location = New System.Drawing.Point(894, 174)
        Me.PicBox_PKDaten_passiv.Name = "PicBox_PKDaten_passiv"
        Me.PicBox_PKDaten_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PKDaten_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PKDaten_passiv.TabIndex = 70
        Me.PicBox_PKDaten_passiv.TabStop = False
        '
        'PicBox_PKDaten_aktiv
        '
        Me.PicBox_PKDaten_aktiv.Image = CType(resources.GetObject("PicBox_PKDaten_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_PKDaten_aktiv.Location = New System.Drawing.Point(894, 12)
        Me.PicBox_PKDaten_aktiv.Name = "PicBox_PKDaten_aktiv"
        Me.PicBox_PKDaten_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_PKDaten_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_PKDaten_aktiv.TabIndex = 69
        Me.PicBox_PKDaten_aktiv.TabStop = False
        '
        'PicBox_SPP_aktiviert
        '
        Me.PicBox_SPP_aktiviert.Image = CType(resources.GetObject("PicBox_SPP_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_SPP_aktiviert.Location = New System.Drawing.Point(642, 359)
        Me.PicBox_SPP_aktiviert.Name = "PicBox_SPP_aktiviert"
        Me.PicBox_SPP_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_SPP_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_SPP_aktiviert.TabIndex = 72
        Me.PicBox_SPP_aktiviert.TabStop = False
        '
        'PicBox_RDO_Asphalt_QS_aktiviert
        '
        Me.PicBox_RDO_Asphalt_QS_aktiviert.Image = CType(resources.GetObject("PicBox_RDO_Asphalt_QS_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Asphalt_QS_aktiviert.Location = New System.Drawing.Point(894, 359)
        Me.PicBox_RDO_Asphalt_QS_aktiviert.Name = "PicBox_RDO_Asphalt_QS_aktiviert"
        Me.PicBox_RDO_Asphalt_QS_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Asphalt_QS_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Asphalt_QS_aktiviert.TabIndex = 75
        Me.PicBox_RDO_Asphalt_QS_aktiviert.TabStop = False
        '
        'PicBox_RDO_Asphalt_QS_passiv
        '
        Me.PicBox_RDO_Asphalt_QS_passiv.Image = CType(resources.GetObject("PicBox_RDO_Asphalt_QS_passiv.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Asphalt_QS_passiv.Location = New System.Drawing.Point(894, 440)
        Me.PicBox_RDO_Asphalt_QS_passiv.Name = "PicBox_RDO_Asphalt_QS_passiv"
        Me.PicBox_RDO_Asphalt_QS_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Asphalt_QS_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Asphalt_QS_passiv.TabIndex = 74
        Me.PicBox_RDO_Asphalt_QS_passiv.TabStop = False
        '
        'PicBox_RDO_Asphalt_QS_aktiv
        '
        Me.PicBox_RDO_Asphalt_QS_aktiv.Image = CType(resources.GetObject("PicBox_RDO_Asphalt_QS_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_RDO_Asphalt_QS_aktiv.Location = New System.Drawing.Point(894, 278)
        Me.PicBox_RDO_Asphalt_QS_aktiv.Name = "PicBox_RDO_Asphalt_QS_aktiv"
        Me.PicBox_RDO_Asphalt_QS_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_RDO_Asphalt_QS_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_RDO_Asphalt_QS_aktiv.TabIndex = 73
        Me.PicBox_RDO_Asphalt_QS_aktiv.TabStop = False
        '
        'PicBox_AirField_aktiv
        '
        Me.PicBox_AirField_aktiv.Image = CType(resources.GetObject("PicBox_AirField_aktiv.Image"), System.Drawing.Image)
        Me.PicBox_AirField_aktiv.Location = New System.Drawing.Point(1020, 12)
        Me.PicBox_AirField_aktiv.Name = "PicBox_AirField_aktiv"
        Me.PicBox_AirField_aktiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_AirField_aktiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AirField_aktiv.TabIndex = 76
        Me.PicBox_AirField_aktiv.TabStop = False
        '
        'PicBox_AirField_aktiviert
        '
        Me.PicBox_AirField_aktiviert.Image = CType(resources.GetObject("PicBox_AirField_aktiviert.Image"), System.Drawing.Image)
        Me.PicBox_AirField_aktiviert.Location = New System.Drawing.Point(1020, 93)
        Me.PicBox_AirField_aktiviert.Name = "PicBox_AirField_aktiviert"
        Me.PicBox_AirField_aktiviert.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_AirField_aktiviert.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AirField_aktiviert.TabIndex = 77
        Me.PicBox_AirField_aktiviert.TabStop = False
        '
        'PicBox_AirField_passiv
        '
        Me.PicBox_AirField_passiv.Image = CType(resources.GetObject("PicBox_AirField_passiv.Image"), System.Drawing.Image)
        Me.PicBox_AirField_passiv.Location = New System.Drawing.Point(1020, 174)
        Me.PicBox_AirField_passiv.Name = "PicBox_AirField_passiv"
        Me.PicBox_AirField_passiv.Size = New System.Drawing.Size(120, 75)
        Me.PicBox_AirField_passiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_AirField_passiv.TabIndex = 78
        Me.PicBox_AirField_passiv.TabStop = False
        '
        'PicBox_Status_korrekt
        '
        Me.PicBox_Status_korrekt.Image = CType(resources.GetObject("PicBox_Status_korrekt.Image"), System.Drawing.Image)
        Me.PicBox_Status_korrekt.Location = New System.Drawing.Point(936, 586)
        Me.PicBox_Status_korrekt.Name = "PicBox_Status_korrekt"
        Me.PicBox_Status_korrekt.Size = New System.Drawing.Size(16, 16)
        Me.PicBox_Status_korrekt.TabIndex = 79
        Me.PicBox_Status_korrekt.TabStop = False
        '
        'PicBox_Status_falsch
        '
        Me.PicBox_Status_falsch.Image = CType(resources.GetObject("PicBox_Status_falsch.Image"), System.Drawing.Image)
        Me.PicBox_Status_falsch.Location = New System.Drawing.Point(906, 586)
        Me.PicBox_Status_falsch.Name = "PicBox_Status_falsch"
        Me.PicBox_Status_falsch.Size = New System.Drawing.Size(16, 16)
        Me.PicBox_Status_falsch.TabIndex = 80
        Me.PicBox_Status_falsch.TabStop = False
        '
        'PicBox_Status_undefiniert
        '
        Me.PicBox_Status_undefiniert.Image = CType(resources.GetObject("PicBox_Status_undefiniert.Image"), System.Drawing.Image)
        Me.PicBox_Status_undefiniert.Location = New System.Drawing.Point(872, 586)
        Me.PicBox_Status_undefiniert.Name = "PicBox_Status_undefiniert"
        Me.PicBox_Status_undefiniert.Size = New System.Drawing.Size(16, 16)
        Me.PicBox_Status_undefiniert.TabIndex = 81
        Me.PicBox_Status_undefiniert.TabStop = False
        '
        'F_AD_ModIcons_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1293, 689)
        Me.Controls.Add(Me.PicBox_Status_undefiniert)
        Me.Controls.Add(Me.PicBox_Status_falsch)
        Me.Controls.Add(Me.PicBox_Status_korrekt)
        Me.Controls.Add(Me.PicBox_AirField_passiv)
        Me.Controls.Add(Me.PicBox_AirField_aktiviert)
        Me.Controls.Add(Me.PicBox_AirField_aktiv)
        Me.Controls.Add(Me.PicBox_RDO_Asphalt_QS_aktiviert)
        Me.Controls.Add(Me.PicBox_RDO_Asphalt_QS_passiv)
        Me.Controls.Add(Me.PicBox_RDO_Asphalt_QS_aktiv)
        Me.Controls.Add(Me.PicBox_SPP_aktiviert)
        Me.Controls.Add(Me.PicBox_PKDaten_aktiviert)
        Me.Controls.Add(Me.PicBox_PKDaten_passiv)
        Me.Controls.Add(Me.PicBox_PKDaten_aktiv)
        Me.Controls.Add(Me.PicBox_PMS_aktiviert)
        Me.Controls.Add(Me.PicBox_PMS_passiv)
        Me.Controls.Add(Me.PicBox_PMS_aktiv)
        Me.Controls.Add(Me.PicBox_ANA_aktiviert)
        Me.Controls.Add(Me.PicBox_PV_aktiviert)
        Me.Controls.Add(Me.PicBox_VA_aktiviert)
        Me.Controls.Add(Me.PicBox_MDB_aktiviert)
        Me.Controls.Add(Me.PicBox_ASD_aktiviert)
        Me.Controls.Add(Me.PicBox_KuV_aktiviert)
        Me.Controls.Add(Me.PicBox_KlimaDA_aktiviert)
        Me.Controls.Add(Me.PicBox_RSO_Asphalt_aktiviert)
        Me.Controls.Add(Me.PicBox_RStO_aktiv)
        Me.Controls.Add(Me.PicBox_RDO_Asphalt_aktiviert)
        Me.Controls.Add(Me.PicBox_BMod_Experte)
        Me.Controls.Add(Me.PicBox_BMod_Standard)
        Me.Controls.Add(Me.PicBox_BHB_aktiviert)
        Me.Controls.Add(Me.PicBox_BHB_aktiv)
        Me.Controls.Add(Me.PicBox_SPP_passiv)
        Me.Controls.Add(Me.PicBox_SPP_aktiv)
        Me.Controls.Add(Me.PicBox_ANA_passiv)
        Me.Controls.Add(Me.PicBox_ANA_aktiv)
        Me.Controls.Add(Me.PicBox_RDO_Beton_passiv)
        Me.Controls.Add(Me.PicBox_RDO_Beton_aktiv)
        Me.Controls.Add(Me.PicBox_RSO_Asphalt_passiv)
        Me.Controls.Add(Me.PicBox_RSO_Asphalt_aktiv)
        Me.Controls.Add(Me.PicBox_RDO_Asphalt_passiv)
        Me.Controls.Add(Me.PicBox_RDO_Asphalt_aktiv)
        Me.Controls.Add(Me.PicBox_RStO_passiv)
        Me.Controls.Add(Me.PicBox_RStO_aktiviert)
        Me.Controls.Add(Me.PicBox_KlimaDA_passiv)
        Me.Controls.Add(Me.PicBox_KlimaDA_aktiv)
        Me.Controls.Add(Me.PicBox_KuV_passiv)
        Me.Controls.Add(Me.PicBox_KuV_aktiv)
        Me.Controls.Add(Me.PicBox_ASD_passiv)
        Me.Controls.Add(Me.PicBox_ASD_aktiv)
        Me.Controls.Add(Me.PicBox_MDB_passiv)
        Me.Controls.Add(Me.PicBox_MDB_aktiv)
        Me.Controls.Add(Me.PicBox_VA_passiv)
        Me.Controls.Add(Me.PicBox_VA_aktiv)
        Me.Controls.Add(Me.PicBox_PV_passiv)
        Me.Controls.Add(Me.PicBox_PV_aktiv)
        Me.Name = "F_AD_ModIcons_"
        Me.Text = "F_AD_ModIcons_"
        CType(Me.PicBox_BMod_Experte, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_BMod_Standard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_BHB_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_BHB_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_SPP_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_SPP_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ANA_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ANA_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Beton_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Beton_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RSO_Asphalt_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RSO_Asphalt_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Asphalt_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Asphalt_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RStO_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RStO_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_KlimaDA_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_KlimaDA_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_KuV_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_KuV_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ASD_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ASD_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MDB_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MDB_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_VA_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_VA_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PV_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PV_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Asphalt_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RStO_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RSO_Asphalt_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_KlimaDA_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_KuV_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ASD_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_MDB_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_VA_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PV_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_ANA_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PMS_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PMS_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PMS_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PKDaten_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PKDaten_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_PKDaten_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_SPP_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Asphalt_QS_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Asphalt_QS_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_RDO_Asphalt_QS_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AirField_aktiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AirField_aktiviert, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_AirField_passiv, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Status_korrekt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Status_falsch, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_Status_undefiniert, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PicBox_BMod_Experte As Windows.Forms.PictureBox
    Friend WithEvents PicBox_BMod_Standard As Windows.Forms.PictureBox
    Friend WithEvents PicBox_BHB_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_BHB_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_SPP_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_SPP_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_ANA_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_ANA_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Beton_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Beton_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RSO_Asphalt_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RSO_Asphalt_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Asphalt_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Asphalt_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RStO_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RStO_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_KlimaDA_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_KlimaDA_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_KuV_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_KuV_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_ASD_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_ASD_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_MDB_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_MDB_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_VA_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_VA_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PV_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PV_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Asphalt_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RStO_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RSO_Asphalt_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_KlimaDA_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_KuV_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_ASD_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_MDB_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_VA_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PV_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_ANA_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PMS_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PMS_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PMS_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PKDaten_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PKDaten_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_PKDaten_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_SPP_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Asphalt_QS_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Asphalt_QS_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_RDO_Asphalt_QS_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_AirField_aktiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_AirField_aktiviert As Windows.Forms.PictureBox
    Friend WithEvents PicBox_AirField_passiv As Windows.Forms.PictureBox
    Friend WithEvents PicBox_Status_korrekt As Windows.Forms.PictureBox
    Friend WithEvents PicBox_Status_falsch As Windows.Forms.PictureBox
    Friend WithEvents PicBox_Status_undefiniert As Windows.Forms.PictureBox
End Class
