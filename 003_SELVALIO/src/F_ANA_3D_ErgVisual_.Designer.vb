<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_3D_ErgVisual_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_3D_ErgVisual_))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DDarstellungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DXAchseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DYAchseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DZAchseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AuswahlKomponenteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpannungSig1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sig33ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpannungSig2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps4ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps5ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps6ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps11ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps22ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Eps33ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpannungSig3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.V1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.V2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.V3ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarstellungsoptionenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SchnittiefeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PerspektiveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SkalaUndFarbgebungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarzustellendeSchichtenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarstellungAktualisierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnsichtDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XAchseLinksDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.XAchseRechtsDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YAchsePositivDerhenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.YAchseNegativDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZAchsePositivDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZAchseNegativDrehenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VergrößernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerkleinernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnsichtsabstandVergrößernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnsichtsabstandVerkleinernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LinksSchiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RechtsSchiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HochSchiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunterSchiebenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerschiebungAllgemeinToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DiagrammdarstellungToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtrasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DarstellungAlsBildSpeichernToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErgebnisseInVTKDateiExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ErgebnisseInTXTDateiExportierenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PicBox_Back = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ANA2_txt_DrehZ = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_DrehY = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ANA2_txt_DrehX = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ANA2_txt_Ueberh = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.ANA2_txt_Kompo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ANA2_txt_DEbene = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ANA2_txt_Datei = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PicBox = New System.Windows.Forms.PictureBox()
        Me.MenuStrip1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.AuswahlKomponenteToolStripMenuItem, Me.DarstellungsoptionenToolStripMenuItem, Me.DarstellungAktualisierenToolStripMenuItem, Me.AnsichtDrehenToolStripMenuItem, Me.DiagrammdarstellungToolStripMenuItem, Me.ExtrasToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1416, 24)
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DDarstellungToolStripMenuItem, Me.DXAchseToolStripMenuItem, Me.DYAchseToolStripMenuItem, Me.DZAchseToolStripMenuItem})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(127, 20)
        Me.ToolStripMenuItem1.Text = "Auswahl Darstellung"
        '
        'DDarstellungToolStripMenuItem
        '
        Me.DDarstellungToolStripMenuItem.Image = CType(resources.GetObject("DDarstellungToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DDarstellungToolStripMenuItem.Name = "DDarstellungToolStripMenuItem"
        Me.DDarstellungToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.DDarstellungToolStripMenuItem.Text = "3D Darstellung"
        '
        'DXAchseToolStripMenuItem
        '
        Me.DXAchseToolStripMenuItem.Image = CType(resources.GetObject("DXAchseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DXAchseToolStripMenuItem.Name = "DXAchseToolStripMenuItem"
        Me.DXAchseToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.DXAchseToolStripMenuItem.Text = "2D x-z-Achse"
        '
        'DYAchseToolStripMenuItem
        '
        Me.DYAchseToolStripMenuItem.Image = CType(resources.GetObject("DYAchseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DYAchseToolStripMenuItem.Name = "DYAchseToolStripMenuItem"
        Me.DYAchseToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.DYAchseToolStripMenuItem.Text = "2D y-z-Achse"
        '
        'DZAchseToolStripMenuItem
        '
        Me.DZAchseToolStripMenuItem.Image = CType(resources.GetObject("DZAchseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DZAchseToolStripMenuItem.Name = "DZAchseToolStripMenuItem"
        Me.DZAchseToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.DZAchseToolStripMenuItem.Text = "2D x-y-Achse"
        '
        'AuswahlKomponenteToolStripMenuItem
        '
        Me.AuswahlKomponenteToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpannungSig1ToolStripMenuItem, Me.SpannungSig2ToolStripMenuItem, Me.SpannungSig3ToolStripMenuItem})
        Me.AuswahlKomponenteToolStripMenuItem.Name = "AuswahlKomponenteToolStripMenuItem"
        Me.AuswahlKomponenteToolStripMenuItem.Size = New System.Drawing.Size(136, 20)
        Me.AuswahlKomponenteToolStripMenuItem.Text = "Auswahl Komponente"
        '
        'SpannungSig1ToolStripMenuItem
        '
        Me.SpannungSig1ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Sig1ToolStripMenuItem, Me.Sig2ToolStripMenuItem, Me.Sig3ToolStripMenuItem, Me.Sig4ToolStripMenuItem, Me.Sig5ToolStripMenuItem, Me.Sig6ToolStripMenuItem, Me.Sig11ToolStripMenuItem, Me.Sig22ToolStripMenuItem, Me.Sig33ToolStripMenuItem})
        Me.SpannungSig1ToolStripMenuItem.Name = "SpannungSig1ToolStripMenuItem"
        Me.SpannungSig1ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SpannungSig1ToolStripMenuItem.Text = "Spannung"
        '
        'Sig1ToolStripMenuItem
        '
        Me.Sig1ToolStripMenuItem.Name = "Sig1ToolStripMenuItem"
        Me.Sig1ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig1ToolStripMenuItem.Text = "sig 1"
        '
        'Sig2ToolStripMenuItem
        '
        Me.Sig2ToolStripMenuItem.Name = "Sig2ToolStripMenuItem"
        Me.Sig2ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig2ToolStripMenuItem.Text = "sig 2"
        '
        'Sig3ToolStripMenuItem
        '
        Me.Sig3ToolStripMenuItem.Name = "Sig3ToolStripMenuItem"
        Me.Sig3ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig3ToolStripMenuItem.Text = "sig 3"
        '
        'Sig4ToolStripMenuItem
        '
        Me.Sig4ToolStripMenuItem.Name = "Sig4ToolStripMenuItem"
        Me.Sig4ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig4ToolStripMenuItem.Text = "sig 4"
        '
        'Sig5ToolStripMenuItem
        '
        Me.Sig5ToolStripMenuItem.Name = "Sig5ToolStripMenuItem"
        Me.Sig5ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig5ToolStripMenuItem.Text = "sig 5"
        '
        'Sig6ToolStripMenuItem
        '
        Me.Sig6ToolStripMenuItem.Name = "Sig6ToolStripMenuItem"
        Me.Sig6ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig6ToolStripMenuItem.Text = "sig 6"
        '
        'Sig11ToolStripMenuItem
        '
        Me.Sig11ToolStripMenuItem.Name = "Sig11ToolStripMenuItem"
        Me.Sig11ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig11ToolStripMenuItem.Text = "sig 11"
        '
        'Sig22ToolStripMenuItem
        '
        Me.Sig22ToolStripMenuItem.Name = "Sig22ToolStripMenuItem"
        Me.Sig22ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig22ToolStripMenuItem.Text = "sig 22"
        '
        'Sig33ToolStripMenuItem
        '
        Me.Sig33ToolStripMenuItem.Name = "Sig33ToolStripMenuItem"
        Me.Sig33ToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.Sig33ToolStripMenuItem.Text = "sig 33"
        '
        'SpannungSig2ToolStripMenuItem
        '
        Me.SpannungSig2ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Eps1ToolStripMenuItem, Me.Eps2ToolStripMenuItem, Me.Eps3ToolStripMenuItem, Me.Eps4ToolStripMenuItem, Me.Eps5ToolStripMenuItem, Me.Eps6ToolStripMenuItem, Me.Eps11ToolStripMenuItem, Me.Eps22ToolStripMenuItem, Me.Eps33ToolStripMenuItem})
        Me.SpannungSig2ToolStripMenuItem.Name = "SpannungSig2ToolStripMenuItem"
        Me.SpannungSig2ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SpannungSig2ToolStripMenuItem.Text = "Dehnung"
        '
        'Eps1ToolStripMenuItem
        '
        Me.Eps1ToolStripMenuItem.Name = "Eps1ToolStripMenuItem"
        Me.Eps1ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps1ToolStripMenuItem.Text = "eps 1"
        '
        'Eps2ToolStripMenuItem
        '
        Me.Eps2ToolStripMenuItem.Name = "Eps2ToolStripMenuItem"
        Me.Eps2ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps2ToolStripMenuItem.Text = "eps 2"
        '
        'Eps3ToolStripMenuItem
        '
        Me.Eps3ToolStripMenuItem.Name = "Eps3ToolStripMenuItem"
        Me.Eps3ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps3ToolStripMenuItem.Text = "eps 3"
        '
        'Eps4ToolStripMenuItem
        '
        Me.Eps4ToolStripMenuItem.Name = "Eps4ToolStripMenuItem"
        Me.Eps4ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps4ToolStripMenuItem.Text = "eps 4"
        '
        'Eps5ToolStripMenuItem
        '
        Me.Eps5ToolStripMenuItem.Name = "Eps5ToolStripMenuItem"
        Me.Eps5ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps5ToolStripMenuItem.Text = "eps 5"
        '
        'Eps6ToolStripMenuItem
        '
        Me.Eps6ToolStripMenuItem.Name = "Eps6ToolStripMenuItem"
        Me.Eps6ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps6ToolStripMenuItem.Text = "eps 6"
        '
        'Eps11ToolStripMenuItem
        '
        Me.Eps11ToolStripMenuItem.Name = "Eps11ToolStripMenuItem"
        Me.Eps11ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps11ToolStripMenuItem.Text = "eps 11"
        '
        'Eps22ToolStripMenuItem
        '
        Me.Eps22ToolStripMenuItem.Name = "Eps22ToolStripMenuItem"
        Me.Eps22ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps22ToolStripMenuItem.Text = "eps 22"
        '
        'Eps33ToolStripMenuItem
        '
        Me.Eps33ToolStripMenuItem.Name = "Eps33ToolStripMenuItem"
        Me.Eps33ToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.Eps33ToolStripMenuItem.Text = "eps 33"
        '
        'SpannungSig3ToolStripMenuItem
        '
        Me.SpannungSig3ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.V1ToolStripMenuItem, Me.V2ToolStripMenuItem, Me.V3ToolStripMenuItem})
        Me.SpannungSig3ToolStripMenuItem.Name = "SpannungSig3ToolStripMenuItem"
        Me.SpannungSig3ToolStripMenuItem.Size = New System.Drawing.Size(146, 22)
        Me.SpannungSig3ToolStripMenuItem.Text = "Verschiebung"
        '
        'V1ToolStripMenuItem
        '
        Me.V1ToolStripMenuItem.Name = "V1ToolStripMenuItem"
        Me.V1ToolStripMenuItem.Size = New System.Drawing.Size(80, 22)
        Me.V1ToolStripMenuItem.Text = "x"
        '
        'V2ToolStripMenuItem
        '
        Me.V2ToolStripMenuItem.Name = "V2ToolStripMenuItem"
        Me.V2ToolStripMenuItem.Size = New System.Drawing.Size(80, 22)
        Me.V2ToolStripMenuItem.Text = "y"
        '
        'V3ToolStripMenuItem
        '
        Me.V3ToolStripMenuItem.Name = "V3ToolStripMenuItem"
        Me.V3ToolStripMenuItem.Size = New System.Drawing.Size(80, 22)
        Me.V3ToolStripMenuItem.Text = "z"
        '
        'DarstellungsoptionenToolStripMenuItem
        '
        Me.DarstellungsoptionenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchnittiefeToolStripMenuItem, Me.PerspektiveToolStripMenuItem, Me.SkalaUndFarbgebungToolStripMenuItem, Me.DarzustellendeSchichtenToolStripMenuItem})
        Me.DarstellungsoptionenToolStripMenuItem.Name = "DarstellungsoptionenToolStripMenuItem"
        Me.DarstellungsoptionenToolStripMenuItem.Size = New System.Drawing.Size(132, 20)
        Me.DarstellungsoptionenToolStripMenuItem.Text = "Darstellungsoptionen"
        '
        'SchnittiefeToolStripMenuItem
        '
        Me.SchnittiefeToolStripMenuItem.Image = CType(resources.GetObject("SchnittiefeToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SchnittiefeToolStripMenuItem.Name = "SchnittiefeToolStripMenuItem"
        Me.SchnittiefeToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SchnittiefeToolStripMenuItem.Text = "Schnitttiefe"
        '
        'PerspektiveToolStripMenuItem
        '
        Me.PerspektiveToolStripMenuItem.Image = CType(resources.GetObject("PerspektiveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PerspektiveToolStripMenuItem.Name = "PerspektiveToolStripMenuItem"
        Me.PerspektiveToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PerspektiveToolStripMenuItem.Text = "Perspektive"
        '
        'SkalaUndFarbgebungToolStripMenuItem
        '
        Me.SkalaUndFarbgebungToolStripMenuItem.Image = CType(resources.GetObject("SkalaUndFarbgebungToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SkalaUndFarbgebungToolStripMenuItem.Name = "SkalaUndFarbgebungToolStripMenuItem"
        Me.SkalaUndFarbgebungToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.SkalaUndFarbgebungToolStripMenuItem.Text = "Skala und Farbgebung"
        '
        'DarzustellendeSchichtenToolStripMenuItem
        '
        Me.DarzustellendeSchichtenToolStripMenuItem.Image = CType(resources.GetObject("DarzustellendeSchichtenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DarzustellendeSchichtenToolStripMenuItem.Name = "DarzustellendeSchichtenToolStripMenuItem"
        Me.DarzustellendeSchichtenToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.DarzustellendeSchichtenToolStripMenuItem.Text = "darzustellende Schichten"
        '
        'DarstellungAktualisierenToolStripMenuItem
        '
        Me.DarstellungAktualisierenToolStripMenuItem.Name = "DarstellungAktualisierenToolStripMenuItem"
        Me.DarstellungAktualisierenToolStripMenuItem.Size = New System.Drawing.Size(148, 20)
        Me.DarstellungAktualisierenToolStripMenuItem.Text = "Darstellung aktualisieren"
        '
        'AnsichtDrehenToolStripMenuItem
        '
        Me.AnsichtDrehenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.XAchseLinksDrehenToolStripMenuItem, Me.XAchseRechtsDrehenToolStripMenuItem, Me.YAchsePositivDerhenToolStripMenuItem, Me.YAchseNegativDrehenToolStripMenuItem, Me.ZAchsePositivDrehenToolStripMenuItem, Me.ZAchseNegativDrehenToolStripMenuItem, Me.VergrößernToolStripMenuItem, Me.VerkleinernToolStripMenuItem, Me.AnsichtsabstandVergrößernToolStripMenuItem, Me.AnsichtsabstandVerkleinernToolStripMenuItem, Me.LinksSchiebenToolStripMenuItem, Me.RechtsSchiebenToolStripMenuItem, Me.HochSchiebenToolStripMenuItem, Me.RunterSchiebenToolStripMenuItem, Me.VerschiebungAllgemeinToolStripMenuItem})
        Me.AnsichtDrehenToolStripMenuItem.Name = "AnsichtDrehenToolStripMenuItem"
        Me.AnsichtDrehenToolStripMenuItem.Size = New System.Drawing.Size(112, 20)
        Me.AnsichtDrehenToolStripMenuItem.Text = "Ansichtsoptionen"
        '
        'XAchseLinksDrehenToolStripMenuItem
        '
        Me.XAchseLinksDrehenToolStripMenuItem.Image = CType(resources.GetObject("XAchseLinksDrehenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.XAchseLinksDrehenToolStripMenuItem.Name = "XAchseLinksDrehenToolStripMenuItem"
        Me.XAchseLinksDrehenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.XAchseLinksDrehenToolStripMenuItem.Text = "x-Achse positiv drehen"
        '
        'XAchseRechtsDrehenToolStripMenuItem
        '
        Me.XAchseRechtsDrehenToolStripMenuItem.Image = CType(resources.GetObject("XAchseRechtsDrehenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.XAchseRechtsDrehenToolStripMenuItem.Name = "XAchseRechtsDrehenToolStripMenuItem"
        Me.XAchseRechtsDrehenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.XAchseRechtsDrehenToolStripMenuItem.Text = "x-Achse negativ drehen"
        '
        'YAchsePositivDerhenToolStripMenuItem
        '
        Me.YAchsePositivDerhenToolStripMenuItem.Image = CType(resources.GetObject("YAchsePositivDerhenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.YAchsePositivDerhenToolStripMenuItem.Name = "YAchsePositivDerhenToolStripMenuItem"
        Me.YAchsePositivDerhenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.YAchsePositivDerhenToolStripMenuItem.Text = "y-Achse positiv derhen"
        '
        'YAchseNegativDrehenToolStripMenuItem
        '
        Me.YAchseNegativDrehenToolStripMenuItem.Image = CType(resources.GetObject("YAchseNegativDrehenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.YAchseNegativDrehenToolStripMenuItem.Name = "YAchseNegativDrehenToolStripMenuItem"
        Me.YAchseNegativDrehenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.YAchseNegativDrehenToolStripMenuItem.Text = "y-Achse negativ drehen"
        '
        'ZAchsePositivDrehenToolStripMenuItem
        '
        Me.ZAchsePositivDrehenToolStripMenuItem.Image = CType(resources.GetObject("ZAchsePositivDrehenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZAchsePositivDrehenToolStripMenuItem.Name = "ZAchsePositivDrehenToolStripMenuItem"
        Me.ZAchsePositivDrehenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ZAchsePositivDrehenToolStripMenuItem.Text = "z-Achse positiv drehen"
        '
        'ZAchseNegativDrehenToolStripMenuItem
        '
        Me.ZAchseNegativDrehenToolStripMenuItem.Image = CType(resources.GetObject("ZAchseNegativDrehenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ZAchseNegativDrehenToolStripMenuItem.Name = "ZAchseNegativDrehenToolStripMenuItem"
        Me.ZAchseNegativDrehenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.ZAchseNegativDrehenToolStripMenuItem.Text = "z-Achse negativ drehen"
        '
        'VergrößernToolStripMenuItem
        '
        Me.VergrößernToolStripMenuItem.Image = CType(resources.GetObject("VergrößernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VergrößernToolStripMenuItem.Name = "VergrößernToolStripMenuItem"
        Me.VergrößernToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.VergrößernToolStripMenuItem.Text = "Vergrößern"
        '
        'VerkleinernToolStripMenuItem
        '
        Me.VerkleinernToolStripMenuItem.Image = CType(resources.GetObject("VerkleinernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerkleinernToolStripMenuItem.Name = "VerkleinernToolStripMenuItem"
        Me.VerkleinernToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.VerkleinernToolStripMenuItem.Text = "Verkleinern"
        '
        'AnsichtsabstandVergrößernToolStripMenuItem
        '
        Me.AnsichtsabstandVergrößernToolStripMenuItem.Image = CType(resources.GetObject("AnsichtsabstandVergrößernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnsichtsabstandVergrößernToolStripMenuItem.Name = "AnsichtsabstandVergrößernToolStripMenuItem"
        Me.AnsichtsabstandVergrößernToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AnsichtsabstandVergrößernToolStripMenuItem.Text = "Ansichtsabstand vergrößern"
        '
        'AnsichtsabstandVerkleinernToolStripMenuItem
        '
        Me.AnsichtsabstandVerkleinernToolStripMenuItem.Image = CType(resources.GetObject("AnsichtsabstandVerkleinernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.AnsichtsabstandVerkleinernToolStripMenuItem.Name = "AnsichtsabstandVerkleinernToolStripMenuItem"
        Me.AnsichtsabstandVerkleinernToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.AnsichtsabstandVerkleinernToolStripMenuItem.Text = "Ansichtsabstand verkleinern"
        '
        'LinksSchiebenToolStripMenuItem
        '
        Me.LinksSchiebenToolStripMenuItem.Image = CType(resources.GetObject("LinksSchiebenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.LinksSchiebenToolStripMenuItem.Name = "LinksSchiebenToolStripMenuItem"
        Me.LinksSchiebenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.LinksSchiebenToolStripMenuItem.Text = "links schieben"
        '
        'RechtsSchiebenToolStripMenuItem
        '
        Me.RechtsSchiebenToolStripMenuItem.Image = CType(resources.GetObject("RechtsSchiebenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RechtsSchiebenToolStripMenuItem.Name = "RechtsSchiebenToolStripMenuItem"
        Me.RechtsSchiebenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.RechtsSchiebenToolStripMenuItem.Text = "rechts schieben"
        '
        'HochSchiebenToolStripMenuItem
        '
        Me.HochSchiebenToolStripMenuItem.Image = CType(resources.GetObject("HochSchiebenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.HochSchiebenToolStripMenuItem.Name = "HochSchiebenToolStripMenuItem"
        Me.HochSchiebenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.HochSchiebenToolStripMenuItem.Text = "hoch schieben"
        '
        'RunterSchiebenToolStripMenuItem
        '
        Me.RunterSchiebenToolStripMenuItem.Image = CType(resources.GetObject("RunterSchiebenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.RunterSchiebenToolStripMenuItem.Name = "RunterSchiebenToolStripMenuItem"
        Me.RunterSchiebenToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.RunterSchiebenToolStripMenuItem.Text = "runter schieben"
        '
        'VerschiebungAllgemeinToolStripMenuItem
        '
        Me.VerschiebungAllgemeinToolStripMenuItem.Image = CType(resources.GetObject("VerschiebungAllgemeinToolStripMenuItem.Image"), System.Drawing.Image)
        Me.VerschiebungAllgemeinToolStripMenuItem.Name = "VerschiebungAllgemeinToolStripMenuItem"
        Me.VerschiebungAllgemeinToolStripMenuItem.Size = New System.Drawing.Size(222, 22)
        Me.VerschiebungAllgemeinToolStripMenuItem.Text = "Verschiebung allgemein"
        '
        'DiagrammdarstellungToolStripMenuItem
        '
        Me.DiagrammdarstellungToolStripMenuItem.Name = "DiagrammdarstellungToolStripMenuItem"
        Me.DiagrammdarstellungToolStripMenuItem.Size = New System.Drawing.Size(134, 20)
        Me.DiagrammdarstellungToolStripMenuItem.Text = "Diagrammdarstellung"
        '
        'ExtrasToolStripMenuItem
        '
        Me.ExtrasToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DarstellungAlsBildSpeichernToolStripMenuItem, Me.ErgebnisseInVTKDateiExportierenToolStripMenuItem, Me.ErgebnisseInTXTDateiExportierenToolStripMenuItem})
        Me.ExtrasToolStripMenuItem.Name = "ExtrasToolStripMenuItem"
        Me.ExtrasToolStripMenuItem.Size = New System.Drawing.Size(49, 20)
        Me.ExtrasToolStripMenuItem.Text = "Extras"
        '
        'DarstellungAlsBildSpeichernToolStripMenuItem
        '
        Me.DarstellungAlsBildSpeichernToolStripMenuItem.Image = CType(resources.GetObject("DarstellungAlsBildSpeichernToolStripMenuItem.Image"), System.Drawing.Image)
        Me.DarstellungAlsBildSpeichernToolStripMenuItem.Name = "DarstellungAlsBildSpeichernToolStripMenuItem"
        Me.DarstellungAlsBildSpeichernToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.DarstellungAlsBildSpeichernToolStripMenuItem.Text = "Darstellung als Bild speichern"
        '
        'ErgebnisseInVTKDateiExportierenToolStripMenuItem
        '
        Me.ErgebnisseInVTKDateiExportierenToolStripMenuItem.Image = CType(resources.GetObject("ErgebnisseInVTKDateiExportierenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ErgebnisseInVTKDateiExportierenToolStripMenuItem.Name = "ErgebnisseInVTKDateiExportierenToolStripMenuItem"
        Me.ErgebnisseInVTKDateiExportierenToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ErgebnisseInVTKDateiExportierenToolStripMenuItem.Text = "Ergebnisse in VTK Datei exportieren"
        '
        'ErgebnisseInTXTDateiExportierenToolStripMenuItem
        '
        Me.ErgebnisseInTXTDateiExportierenToolStripMenuItem.Image = CType(resources.GetObject("ErgebnisseInTXTDateiExportierenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ErgebnisseInTXTDateiExportierenToolStripMenuItem.Name = "ErgebnisseInTXTDateiExportierenToolStripMenuItem"
        Me.ErgebnisseInTXTDateiExportierenToolStripMenuItem.Size = New System.Drawing.Size(259, 22)
        Me.ErgebnisseInTXTDateiExportierenToolStripMenuItem.Text = "Ergebnisse in TXT Datei exportieren"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 200.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.PicBox, 1, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 24)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1416, 753)
        Me.TableLayoutPanel1.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.PicBox_Back)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Controls.Add(Me.ANA2_txt_DrehZ)
        Me.Panel1.Controls.Add(Me.ANA2_txt_DrehY)
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.ANA2_txt_DrehX)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.ANA2_txt_Ueberh)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.ANA2_txt_Kompo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ANA2_txt_DEbene)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.ANA2_txt_Datei)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 753)
        Me.Panel1.TabIndex = 0
        '
        'PicBox_Back
        '
        Me.PicBox_Back.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_Back.Image = CType(resources.GetObject("PicBox_Back.Image"), System.Drawing.Image)
        Me.PicBox_Back.Location = New System.Drawing.Point(15, 12)
        Me.PicBox_Back.Name = "PicBox_Back"
        Me.PicBox_Back.Size = New System.Drawing.Size(25, 25)
        Me.PicBox_Back.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PicBox_Back.TabIndex = 15
        Me.PicBox_Back.TabStop = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 373)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 16)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Drehung z-Achse:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(12, 344)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 16)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Drehung y-Achse:"
        '
        'ANA2_txt_DrehZ
        '
        Me.ANA2_txt_DrehZ.Location = New System.Drawing.Point(128, 370)
        Me.ANA2_txt_DrehZ.Name = "ANA2_txt_DrehZ"
        Me.ANA2_txt_DrehZ.ReadOnly = True
        Me.ANA2_txt_DrehZ.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_DrehZ.TabIndex = 12
        '
        'ANA2_txt_DrehY
        '
        Me.ANA2_txt_DrehY.Location = New System.Drawing.Point(128, 341)
        Me.ANA2_txt_DrehY.Name = "ANA2_txt_DrehY"
        Me.ANA2_txt_DrehY.ReadOnly = True
        Me.ANA2_txt_DrehY.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_DrehY.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(12, 315)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 16)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Drehung x-Achse:"
        '
        'ANA2_txt_DrehX
        '
        Me.ANA2_txt_DrehX.Location = New System.Drawing.Point(128, 312)
        Me.ANA2_txt_DrehX.Name = "ANA2_txt_DrehX"
        Me.ANA2_txt_DrehX.ReadOnly = True
        Me.ANA2_txt_DrehX.Size = New System.Drawing.Size(69, 23)
        Me.ANA2_txt_DrehX.TabIndex = 9
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(12, 287)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(120, 16)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Ansichtsparameter:"
        '
        'ANA2_txt_Ueberh
        '
        Me.ANA2_txt_Ueberh.Location = New System.Drawing.Point(12, 215)
        Me.ANA2_txt_Ueberh.Name = "ANA2_txt_Ueberh"
        Me.ANA2_txt_Ueberh.ReadOnly = True
        Me.ANA2_txt_Ueberh.Size = New System.Drawing.Size(185, 23)
        Me.ANA2_txt_Ueberh.TabIndex = 7
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(12, 196)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(82, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Überhöhung:"
        '
        'ANA2_txt_Kompo
        '
        Me.ANA2_txt_Kompo.Location = New System.Drawing.Point(12, 170)
        Me.ANA2_txt_Kompo.Name = "ANA2_txt_Kompo"
        Me.ANA2_txt_Kompo.ReadOnly = True
        Me.ANA2_txt_Kompo.Size = New System.Drawing.Size(185, 23)
        Me.ANA2_txt_Kompo.TabIndex = 5
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(12, 151)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Komponente:"
        '
        'ANA2_txt_DEbene
        '
        Me.ANA2_txt_DEbene.Location = New System.Drawing.Point(12, 125)
        Me.ANA2_txt_DEbene.Name = "ANA2_txt_DEbene"
        Me.ANA2_txt_DEbene.ReadOnly = True
        Me.ANA2_txt_DEbene.Size = New System.Drawing.Size(185, 23)
        Me.ANA2_txt_DEbene.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 106)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 16)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Darstellungsebene:"
        '
        'ANA2_txt_Datei
        '
        Me.ANA2_txt_Datei.Location = New System.Drawing.Point(12, 80)
        Me.ANA2_txt_Datei.Name = "ANA2_txt_Datei"
        Me.ANA2_txt_Datei.ReadOnly = True
        Me.ANA2_txt_Datei.Size = New System.Drawing.Size(185, 23)
        Me.ANA2_txt_Datei.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 61)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(85, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Analysedatei:"
        '
        'PicBox
        '
        Me.PicBox.BackColor = System.Drawing.Color.White
        Me.PicBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PicBox.Location = New System.Drawing.Point(200, 0)
        Me.PicBox.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBox.Name = "PicBox"
        Me.PicBox.Size = New System.Drawing.Size(1216, 753)
        Me.PicBox.TabIndex = 1
        Me.PicBox.TabStop = False
        '
        'F_ANA_3D_ErgVisual_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1416, 777)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_3D_ErgVisual_"
        Me.Text = "F_ANA_3D_ErgVisual_"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.PicBox_Back, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DDarstellungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DXAchseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DYAchseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DZAchseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AuswahlKomponenteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpannungSig1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpannungSig2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps4ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps5ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps6ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SpannungSig3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents V1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents V2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents V3ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarstellungsoptionenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SchnittiefeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PerspektiveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SkalaUndFarbgebungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarzustellendeSchichtenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarstellungAktualisierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnsichtDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XAchseLinksDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents XAchseRechtsDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YAchsePositivDerhenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents YAchseNegativDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZAchsePositivDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ZAchseNegativDrehenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VergrößernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerkleinernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnsichtsabstandVergrößernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AnsichtsabstandVerkleinernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LinksSchiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RechtsSchiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HochSchiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RunterSchiebenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DiagrammdarstellungToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExtrasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DarstellungAlsBildSpeichernToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_DrehZ As System.Windows.Forms.TextBox
    Friend WithEvents ANA2_txt_DrehY As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_DrehX As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_Ueberh As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_Kompo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_DEbene As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ANA2_txt_Datei As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents PicBox As System.Windows.Forms.PictureBox
    Friend WithEvents PicBox_Back As System.Windows.Forms.PictureBox
    Friend WithEvents Sig11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sig33ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps11ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps22ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Eps33ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents VerschiebungAllgemeinToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisseInVTKDateiExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ErgebnisseInTXTDateiExportierenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
