<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_AD_Main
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
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ProgrammToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EinstellungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpracheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeutschToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnglishToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BenutzermodusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StandardanwenderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExperteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NutzerdatenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BeendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjektToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NeuToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernUnterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BackupToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ÖffnenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpeichernToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NutzungsbedingungenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HilfeToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GroupBox_Allg = New System.Windows.Forms.GroupBox()
        Me.GroupBox_KuV = New System.Windows.Forms.GroupBox()
        Me.GroupBox_Versuche = New System.Windows.Forms.GroupBox()
        Me.GroupBox_DIM = New System.Windows.Forms.GroupBox()
        Me.GroupBox_ANA = New System.Windows.Forms.GroupBox()
        Me.Main_PicBox_PV = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_BHB = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_KuV = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_KlimaDA = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_VA = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_PKDaten = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_MDB = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_ASD = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_RStO = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_RDO_Asphalt = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_RDO_Asphalt_Querschnitt = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_RSO_Asphalt = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_PMS = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_RDO_AirField = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_ANA = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_SPP = New System.Windows.Forms.PictureBox()
        Me.Main_PicBox_BMod = New System.Windows.Forms.PictureBox()
        Me.Main_label_BMod = New System.Windows.Forms.Label()
        Me.Main_txt_BMod = New System.Windows.Forms.Label()
        Me.Main_Label_PV_Name = New System.Windows.Forms.Label()
        Me.Main_Label_PV_Name2 = New System.Windows.Forms.Label()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox_Allg.SuspendLayout()
        Me.GroupBox_KuV.SuspendLayout()
        Me.GroupBox_Versuche.SuspendLayout()
        Me.GroupBox_DIM.SuspendLayout()
        Me.GroupBox_ANA.SuspendLayout()
        CType(Me.Main_PicBox_PV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_BHB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_KuV, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_KlimaDA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_VA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_PKDaten, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_MDB, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_ASD, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_RStO, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_RDO_Asphalt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_RDO_Asphalt_Querschnitt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_RSO_Asphalt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_PMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_RDO_AirField, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_ANA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_SPP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProgrammToolStripMenuItem, Me.ProjektToolStripMenuItem, Me.HilfeToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(834, 24)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ProgrammToolStripMenuItem
        '
        Me.ProgrammToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EinstellungenToolStripMenuItem, Me.BeendenToolStripMenuItem})
        Me.ProgrammToolStripMenuItem.Name = "ProgrammToolStripMenuItem"
        Me.ProgrammToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ProgrammToolStripMenuItem.Text = "Programm"
        '
        'EinstellungenToolStripMenuItem
        '
        Me.EinstellungenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpracheToolStripMenuItem, Me.BenutzermodusToolStripMenuItem, Me.NutzerdatenToolStripMenuItem})
        Me.EinstellungenToolStripMenuItem.Name = "EinstellungenToolStripMenuItem"
        Me.EinstellungenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EinstellungenToolStripMenuItem.Text = "Einstellungen"
        '
        'SpracheToolStripMenuItem
        '
        Me.SpracheToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DeutschToolStripMenuItem, Me.EnglishToolStripMenuItem})
        Me.SpracheToolStripMenuItem.Name = "SpracheToolStripMenuItem"
        Me.SpracheToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SpracheToolStripMenuItem.Text = "Sprache"
        '
        'DeutschToolStripMenuItem
        '
        Me.DeutschToolStripMenuItem.Name = "DeutschToolStripMenuItem"
        Me.DeutschToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.DeutschToolStripMenuItem.Text = "Deutsch"
        '
        'EnglishToolStripMenuItem
        '
        Me.EnglishToolStripMenuItem.Name = "EnglishToolStripMenuItem"
        Me.EnglishToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.EnglishToolStripMenuItem.Text = "English"
        '
        'BenutzermodusToolStripMenuItem
        '
        Me.BenutzermodusToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StandardanwenderToolStripMenuItem, Me.ExperteToolStripMenuItem})
        Me.BenutzermodusToolStripMenuItem.Name = "BenutzermodusToolStripMenuItem"
        Me.BenutzermodusToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BenutzermodusToolStripMenuItem.Text = "Benutzermodus"
        '
        'StandardanwenderToolStripMenuItem
        '
        Me.StandardanwenderToolStripMenuItem.Name = "StandardanwenderToolStripMenuItem"
        Me.StandardanwenderToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.StandardanwenderToolStripMenuItem.Text = "Standardanwender"
        '
        'ExperteToolStripMenuItem
        '
        Me.ExperteToolStripMenuItem.Name = "ExperteToolStripMenuItem"
        Me.ExperteToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ExperteToolStripMenuItem.Text = "Experte"
        '
        'NutzerdatenToolStripMenuItem
        '
        Me.NutzerdatenToolStripMenuItem.Name = "NutzerdatenToolStripMenuItem"
        Me.NutzerdatenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NutzerdatenToolStripMenuItem.Text = "Nutzerdaten"
        '
        'BeendenToolStripMenuItem
        '
        Me.BeendenToolStripMenuItem.Name = "BeendenToolStripMenuItem"
        Me.BeendenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BeendenToolStripMenuItem.Text = "Beenden"
        '
        'ProjektToolStripMenuItem
        '
        Me.ProjektToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NeuToolStripMenuItem, Me.ÖffnenToolStripMenuItem, Me.SpeichernToolStripMenuItem, Me.SpeichernUnterToolStripMenuItem, Me.BackupToolStripMenuItem})
        Me.ProjektToolStripMenuItem.Name = "ProjektToolStripMenuItem"
        Me.ProjektToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ProjektToolStripMenuItem.Text = "Projekt"
        '
        'NeuToolStripMenuItem
        '
        Me.NeuToolStripMenuItem.Name = "NeuToolStripMenuItem"
        Me.NeuToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NeuToolStripMenuItem.Text = "Neu"
        '
        'ÖffnenToolStripMenuItem
        '
        Me.ÖffnenToolStripMenuItem.Name = "ÖffnenToolStripMenuItem"
        Me.ÖffnenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.ÖffnenToolStripMenuItem.Text = "Öffnen"
        '
        'SpeichernToolStripMenuItem
        '
        Me.SpeichernToolStripMenuItem.Name = "SpeichernToolStripMenuItem"
        Me.SpeichernToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SpeichernToolStripMenuItem.Text = "Speichern"
        '
        'SpeichernUnterToolStripMenuItem
        '
        Me.SpeichernUnterToolStripMenuItem.Name = "SpeichernUnterToolStripMenuItem"
        Me.SpeichernUnterToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.SpeichernUnterToolStripMenuItem.Text = "Speichern unter"
        '
        'BackupToolStripMenuItem
        '
        Me.BackupToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ÖffnenToolStripMenuItem1, Me.SpeichernToolStripMenuItem1})
        Me.BackupToolStripMenuItem.Name = "BackupToolStripMenuItem"
        Me.BackupToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.BackupToolStripMenuItem.Text = "Backup"
        '
        'ÖffnenToolStripMenuItem1
        '
        Me.ÖffnenToolStripMenuItem1.Name = "ÖffnenToolStripMenuItem1"
        Me.ÖffnenToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.ÖffnenToolStripMenuItem1.Text = "Öffnen (Import)"
        '
        'SpeichernToolStripMenuItem1
        '
        Me.SpeichernToolStripMenuItem1.Name = "SpeichernToolStripMenuItem1"
        Me.SpeichernToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.SpeichernToolStripMenuItem1.Text = "Speichern (Export)"
        '
        'HilfeToolStripMenuItem
        '
        Me.HilfeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InfoToolStripMenuItem, Me.NutzungsbedingungenToolStripMenuItem, Me.HilfeToolStripMenuItem1})
        Me.HilfeToolStripMenuItem.Name = "HilfeToolStripMenuItem"
        Me.HilfeToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.HilfeToolStripMenuItem.Text = "Hilfe"
        '
        'InfoToolStripMenuItem
        '
        Me.InfoToolStripMenuItem.Name = "InfoToolStripMenuItem"
        Me.InfoToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.InfoToolStripMenuItem.Text = "Info"
        '
        'NutzungsbedingungenToolStripMenuItem
        '
        Me.NutzungsbedingungenToolStripMenuItem.Name = "NutzungsbedingungenToolStripMenuItem"
        Me.NutzungsbedingungenToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.NutzungsbedingungenToolStripMenuItem.Text = "Nutzungsbedingungen"
        '
        'HilfeToolStripMenuItem1
        '
        Me.HilfeToolStripMenuItem1.Name = "HilfeToolStripMenuItem1"
        Me.HilfeToolStripMenuItem1.Size = New System.Drawing.Size(180, 22)
        Me.HilfeToolStripMenuItem1.Text = "Hilfe"
        '
        'GroupBox_Allg
        '
        Me.GroupBox_Allg.Controls.Add(Me.Main_PicBox_PV)
        Me.GroupBox_Allg.Controls.Add(Me.Main_PicBox_BHB)
        Me.GroupBox_Allg.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Allg.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox_Allg.Name = "GroupBox_Allg"
        Me.GroupBox_Allg.Size = New System.Drawing.Size(270, 105)
        Me.GroupBox_Allg.TabIndex = 1
        Me.GroupBox_Allg.TabStop = False
        Me.GroupBox_Allg.Text = "Allgemeines"
        '
        'Main_PicBox_PV
        '
        Me.Main_PicBox_PV.Location = New System.Drawing.Point(10, 22)
        Me.Main_PicBox_PV.Name = "Main_PicBox_PV"
        Me.Main_PicBox_PV.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_PV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_PV.TabIndex = 2
        Me.Main_PicBox_PV.TabStop = False
        '
        'Main_PicBox_BHB
        '
        Me.Main_PicBox_BHB.Location = New System.Drawing.Point(140, 22)
        Me.Main_PicBox_BHB.Name = "Main_PicBox_BHB"
        Me.Main_PicBox_BHB.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_BHB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_BHB.TabIndex = 3
        Me.Main_PicBox_BHB.TabStop = False
        '
        'GroupBox_KuV
        '
        Me.GroupBox_KuV.Controls.Add(Me.Main_PicBox_KuV)
        Me.GroupBox_KuV.Controls.Add(Me.Main_PicBox_KlimaDA)
        Me.GroupBox_KuV.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_KuV.Location = New System.Drawing.Point(292, 35)
        Me.GroupBox_KuV.Name = "GroupBox_KuV"
        Me.GroupBox_KuV.Size = New System.Drawing.Size(270, 105)
        Me.GroupBox_KuV.TabIndex = 4
        Me.GroupBox_KuV.TabStop = False
        Me.GroupBox_KuV.Text = "Klima und Verkehr"
        '
        'Main_PicBox_KuV
        '
        Me.Main_PicBox_KuV.Location = New System.Drawing.Point(10, 22)
        Me.Main_PicBox_KuV.Name = "Main_PicBox_KuV"
        Me.Main_PicBox_KuV.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_KuV.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_KuV.TabIndex = 5
        Me.Main_PicBox_KuV.TabStop = False
        '
        'Main_PicBox_KlimaDA
        '
        Me.Main_PicBox_KlimaDA.Location = New System.Drawing.Point(140, 22)
        Me.Main_PicBox_KlimaDA.Name = "Main_PicBox_KlimaDA"
        Me.Main_PicBox_KlimaDA.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_KlimaDA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_KlimaDA.TabIndex = 6
        Me.Main_PicBox_KlimaDA.TabStop = False
        '
        'GroupBox_Versuche
        '
        Me.GroupBox_Versuche.Controls.Add(Me.Main_PicBox_VA)
        Me.GroupBox_Versuche.Controls.Add(Me.Main_PicBox_PKDaten)
        Me.GroupBox_Versuche.Controls.Add(Me.Main_PicBox_MDB)
        Me.GroupBox_Versuche.Controls.Add(Me.Main_PicBox_ASD)
        Me.GroupBox_Versuche.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_Versuche.Location = New System.Drawing.Point(12, 150)
        Me.GroupBox_Versuche.Name = "GroupBox_Versuche"
        Me.GroupBox_Versuche.Size = New System.Drawing.Size(530, 105)
        Me.GroupBox_Versuche.TabIndex = 7
        Me.GroupBox_Versuche.TabStop = False
        Me.GroupBox_Versuche.Text = "Versuchsauswertung und Materialdatenbank"
        '
        'Main_PicBox_VA
        '
        Me.Main_PicBox_VA.Location = New System.Drawing.Point(10, 22)
        Me.Main_PicBox_VA.Name = "Main_PicBox_VA"
        Me.Main_PicBox_VA.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_VA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_VA.TabIndex = 8
        Me.Main_PicBox_VA.TabStop = False
        '
        'Main_PicBox_PKDaten
        '
        Me.Main_PicBox_PKDaten.Location = New System.Drawing.Point(140, 22)
        Me.Main_PicBox_PKDaten.Name = "Main_PicBox_PKDaten"
        Me.Main_PicBox_PKDaten.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_PKDaten.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_PKDaten.TabIndex = 9
        Me.Main_PicBox_PKDaten.TabStop = False
        '
        'Main_PicBox_MDB
        '
        Me.Main_PicBox_MDB.Location = New System.Drawing.Point(270, 22)
        Me.Main_PicBox_MDB.Name = "Main_PicBox_MDB"
        Me.Main_PicBox_MDB.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_MDB.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_MDB.TabIndex = 10
        Me.Main_PicBox_MDB.TabStop = False
        '
        'Main_PicBox_ASD
        '
        Me.Main_PicBox_ASD.Location = New System.Drawing.Point(400, 22)
        Me.Main_PicBox_ASD.Name = "Main_PicBox_ASD"
        Me.Main_PicBox_ASD.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_ASD.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_ASD.TabIndex = 11
        Me.Main_PicBox_ASD.TabStop = False
        '
        'GroupBox_DIM
        '
        Me.GroupBox_DIM.Controls.Add(Me.Main_PicBox_RStO)
        Me.GroupBox_DIM.Controls.Add(Me.Main_PicBox_RDO_Asphalt)
        Me.GroupBox_DIM.Controls.Add(Me.Main_PicBox_RDO_Asphalt_Querschnitt)
        Me.GroupBox_DIM.Controls.Add(Me.Main_PicBox_RSO_Asphalt)
        Me.GroupBox_DIM.Controls.Add(Me.Main_PicBox_PMS)
        Me.GroupBox_DIM.Controls.Add(Me.Main_PicBox_RDO_AirField)
        Me.GroupBox_DIM.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_DIM.Location = New System.Drawing.Point(12, 265)
        Me.GroupBox_DIM.Name = "GroupBox_DIM"
        Me.GroupBox_DIM.Size = New System.Drawing.Size(790, 105)
        Me.GroupBox_DIM.TabIndex = 12
        Me.GroupBox_DIM.TabStop = False
        Me.GroupBox_DIM.Text = "Dimensionierung und Substanzbewertung"
        '
        'Main_PicBox_RStO
        '
        Me.Main_PicBox_RStO.Location = New System.Drawing.Point(10, 22)
        Me.Main_PicBox_RStO.Name = "Main_PicBox_RStO"
        Me.Main_PicBox_RStO.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_RStO.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_RStO.TabIndex = 13
        Me.Main_PicBox_RStO.TabStop = False
        '
        'Main_PicBox_RDO_Asphalt
        '
        Me.Main_PicBox_RDO_Asphalt.Location = New System.Drawing.Point(140, 22)
        Me.Main_PicBox_RDO_Asphalt.Name = "Main_PicBox_RDO_Asphalt"
        Me.Main_PicBox_RDO_Asphalt.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_RDO_Asphalt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_RDO_Asphalt.TabIndex = 14
        Me.Main_PicBox_RDO_Asphalt.TabStop = False
        '
        'Main_PicBox_RDO_Asphalt_Querschnitt
        '
        Me.Main_PicBox_RDO_Asphalt_Querschnitt.Location = New System.Drawing.Point(270, 22)
        Me.Main_PicBox_RDO_Asphalt_Querschnitt.Name = "Main_PicBox_RDO_Asphalt_Querschnitt"
        Me.Main_PicBox_RDO_Asphalt_Querschnitt.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_RDO_Asphalt_Querschnitt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_RDO_Asphalt_Querschnitt.TabIndex = 15
        Me.Main_PicBox_RDO_Asphalt_Querschnitt.TabStop = False
        '
        'Main_PicBox_RSO_Asphalt
        '
        Me.Main_PicBox_RSO_Asphalt.Location = New System.Drawing.Point(400, 22)
        Me.Main_PicBox_RSO_Asphalt.Name = "Main_PicBox_RSO_Asphalt"
        Me.Main_PicBox_RSO_Asphalt.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_RSO_Asphalt.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_RSO_Asphalt.TabIndex = 16
        Me.Main_PicBox_RSO_Asphalt.TabStop = False
        '
        'Main_PicBox_PMS
        '
        Me.Main_PicBox_PMS.Location = New System.Drawing.Point(530, 22)
        Me.Main_PicBox_PMS.Name = "Main_PicBox_PMS"
        Me.Main_PicBox_PMS.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_PMS.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_PMS.TabIndex = 17
        Me.Main_PicBox_PMS.TabStop = False
        '
        'Main_PicBox_RDO_AirField
        '
        Me.Main_PicBox_RDO_AirField.Location = New System.Drawing.Point(660, 22)
        Me.Main_PicBox_RDO_AirField.Name = "Main_PicBox_RDO_AirField"
        Me.Main_PicBox_RDO_AirField.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_RDO_AirField.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_RDO_AirField.TabIndex = 18
        Me.Main_PicBox_RDO_AirField.TabStop = False
        '
        'GroupBox_ANA
        '
        Me.GroupBox_ANA.Controls.Add(Me.Main_PicBox_ANA)
        Me.GroupBox_ANA.Controls.Add(Me.Main_PicBox_SPP)
        Me.GroupBox_ANA.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox_ANA.Location = New System.Drawing.Point(12, 380)
        Me.GroupBox_ANA.Name = "GroupBox_ANA"
        Me.GroupBox_ANA.Size = New System.Drawing.Size(270, 105)
        Me.GroupBox_ANA.TabIndex = 19
        Me.GroupBox_ANA.TabStop = False
        Me.GroupBox_ANA.Text = "Analyse"
        '
        'Main_PicBox_ANA
        '
        Me.Main_PicBox_ANA.Location = New System.Drawing.Point(10, 22)
        Me.Main_PicBox_ANA.Name = "Main_PicBox_ANA"
        Me.Main_PicBox_ANA.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_ANA.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_ANA.TabIndex = 20
        Me.Main_PicBox_ANA.TabStop = False
        '
        'Main_PicBox_SPP
        '
        Me.Main_PicBox_SPP.Location = New System.Drawing.Point(140, 22)
        Me.Main_PicBox_SPP.Name = "Main_PicBox_SPP"
        Me.Main_PicBox_SPP.Size = New System.Drawing.Size(120, 75)
        Me.Main_PicBox_SPP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_SPP.TabIndex = 21
        Me.Main_PicBox_SPP.TabStop = False
        '
        'Main_PicBox_BMod
        '
        Me.Main_PicBox_BMod.Location = New System.Drawing.Point(12, 503)
        Me.Main_PicBox_BMod.Name = "Main_PicBox_BMod"
        Me.Main_PicBox_BMod.Size = New System.Drawing.Size(16, 16)
        Me.Main_PicBox_BMod.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Main_PicBox_BMod.TabIndex = 22
        Me.Main_PicBox_BMod.TabStop = False
        '
        'Main_label_BMod
        '
        Me.Main_label_BMod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_label_BMod.Location = New System.Drawing.Point(34, 503)
        Me.Main_label_BMod.Name = "Main_label_BMod"
        Me.Main_label_BMod.Size = New System.Drawing.Size(110, 16)
        Me.Main_label_BMod.TabIndex = 23
        Me.Main_label_BMod.Text = "Benutzermodus:"
        '
        'Main_txt_BMod
        '
        Me.Main_txt_BMod.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_txt_BMod.Location = New System.Drawing.Point(150, 503)
        Me.Main_txt_BMod.Name = "Main_txt_BMod"
        Me.Main_txt_BMod.Size = New System.Drawing.Size(160, 16)
        Me.Main_txt_BMod.TabIndex = 24
        Me.Main_txt_BMod.Text = "Standardanwender"
        '
        'Main_Label_PV_Name
        '
        Me.Main_Label_PV_Name.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Label_PV_Name.Location = New System.Drawing.Point(330, 503)
        Me.Main_Label_PV_Name.Name = "Main_Label_PV_Name"
        Me.Main_Label_PV_Name.Size = New System.Drawing.Size(100, 16)
        Me.Main_Label_PV_Name.TabIndex = 25
        Me.Main_Label_PV_Name.Text = "Projektname:"
        '
        'Main_Label_PV_Name2
        '
        Me.Main_Label_PV_Name2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Main_Label_PV_Name2.Location = New System.Drawing.Point(436, 503)
        Me.Main_Label_PV_Name2.Name = "Main_Label_PV_Name2"
        Me.Main_Label_PV_Name2.Size = New System.Drawing.Size(380, 16)
        Me.Main_Label_PV_Name2.TabIndex = 26
        Me.Main_Label_PV_Name2.Text = ""
        '
        'F_AD_Main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(834, 530)
        Me.Controls.Add(Me.Main_Label_PV_Name2)
        Me.Controls.Add(Me.Main_Label_PV_Name)
        Me.Controls.Add(Me.Main_txt_BMod)
        Me.Controls.Add(Me.Main_label_BMod)
        Me.Controls.Add(Me.Main_PicBox_BMod)
        Me.Controls.Add(Me.GroupBox_ANA)
        Me.Controls.Add(Me.GroupBox_DIM)
        Me.Controls.Add(Me.GroupBox_Versuche)
        Me.Controls.Add(Me.GroupBox_KuV)
        Me.Controls.Add(Me.GroupBox_Allg)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "F_AD_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ADtoPave"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox_Allg.ResumeLayout(False)
        Me.GroupBox_KuV.ResumeLayout(False)
        Me.GroupBox_Versuche.ResumeLayout(False)
        Me.GroupBox_DIM.ResumeLayout(False)
        Me.GroupBox_ANA.ResumeLayout(False)
        CType(Me.Main_PicBox_PV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_BHB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_KuV, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_KlimaDA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_VA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_PKDaten, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_MDB, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_ASD, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_RStO, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_RDO_Asphalt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_RDO_Asphalt_Querschnitt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_RSO_Asphalt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_PMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_RDO_AirField, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_ANA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_SPP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Main_PicBox_BMod, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ProgrammToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EinstellungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpracheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeutschToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EnglishToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BenutzermodusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StandardanwenderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExperteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NutzerdatenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BeendenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProjektToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BackupToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NutzungsbedingungenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HilfeToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GroupBox_Allg As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_KuV As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_Versuche As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_DIM As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_ANA As System.Windows.Forms.GroupBox
    Friend WithEvents Main_PicBox_PV As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_BHB As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_KuV As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_KlimaDA As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_VA As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_PKDaten As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_MDB As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_ASD As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_RStO As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_RDO_Asphalt As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_RDO_Asphalt_Querschnitt As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_RSO_Asphalt As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_PMS As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_RDO_AirField As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_ANA As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_SPP As System.Windows.Forms.PictureBox
    Friend WithEvents Main_PicBox_BMod As System.Windows.Forms.PictureBox
    Friend WithEvents Main_label_BMod As System.Windows.Forms.Label
    Friend WithEvents Main_txt_BMod As System.Windows.Forms.Label
    Friend WithEvents Main_Label_PV_Name As System.Windows.Forms.Label
    Friend WithEvents Main_Label_PV_Name2 As System.Windows.Forms.Label
End Class
