<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ADtoPave_Installer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ADtoPave_Installer))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_Navigation = New System.Windows.Forms.Panel()
        Me.PicBox_ENG = New System.Windows.Forms.PictureBox()
        Me.PicBox_GER = New System.Windows.Forms.PictureBox()
        Me.Button_zurueck = New System.Windows.Forms.Button()
        Me.Button_abbrechen = New System.Windows.Forms.Button()
        Me.Button_weiter = New System.Windows.Forms.Button()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel_OBF = New System.Windows.Forms.Panel()
        Me.Panel_Start = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PicBox_Logo = New System.Windows.Forms.PictureBox()
        Me.Label_Willkommen = New System.Windows.Forms.Label()
        Me.Panel_Status = New System.Windows.Forms.Panel()
        Me.Label_Status = New System.Windows.Forms.Label()
        Me.ProgressBar_Status = New System.Windows.Forms.ProgressBar()
        Me.Panel_Inst1 = New System.Windows.Forms.Panel()
        Me.Radio_Liz_nein = New System.Windows.Forms.RadioButton()
        Me.Radio_Liz_ja = New System.Windows.Forms.RadioButton()
        Me.TextBox_Lizenzvereinbarung = New System.Windows.Forms.TextBox()
        Me.Label_NB = New System.Windows.Forms.Label()
        Me.Panel_Uninst = New System.Windows.Forms.Panel()
        Me.TextBox_Uninst_Pfad = New System.Windows.Forms.TextBox()
        Me.TextBox3 = New System.Windows.Forms.TextBox()
        Me.TextBox_Uninst_Version = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Panel_Update_USB = New System.Windows.Forms.Panel()
        Me.Button_USBsuchen = New System.Windows.Forms.Button()
        Me.TextBox_USB_Laufwerk = New System.Windows.Forms.TextBox()
        Me.Label_LW_USB = New System.Windows.Forms.Label()
        Me.Panel_Update = New System.Windows.Forms.Panel()
        Me.Button_Update_Verzeichnis = New System.Windows.Forms.Button()
        Me.TextBox_Update_Verzeichnis = New System.Windows.Forms.TextBox()
        Me.Label_InstVerzUn = New System.Windows.Forms.Label()
        Me.Panel_Inst2 = New System.Windows.Forms.Panel()
        Me.Label_Liz_pruef_OK = New System.Windows.Forms.Label()
        Me.Button_Liz_pruef = New System.Windows.Forms.Button()
        Me.Button_Inst_Verzeichnis = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TextBox_InstK_4 = New System.Windows.Forms.TextBox()
        Me.TextBox_InstK_3 = New System.Windows.Forms.TextBox()
        Me.TextBox_InstK_2 = New System.Windows.Forms.TextBox()
        Me.TextBox_InstK_1 = New System.Windows.Forms.TextBox()
        Me.Label_lizKey = New System.Windows.Forms.Label()
        Me.TextBox_Inst_Name = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label_Lizensierung = New System.Windows.Forms.Label()
        Me.TextBox_Inst_Verzeichnis = New System.Windows.Forms.TextBox()
        Me.Label_Inst_Verzeichnis = New System.Windows.Forms.Label()
        Me.Panel_Ende = New System.Windows.Forms.Panel()
        Me.Label_Ende = New System.Windows.Forms.Label()
        Me.Panel_Auswahl = New System.Windows.Forms.Panel()
        Me.TextBox_Inst3 = New System.Windows.Forms.TextBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.TextBox_Inst2 = New System.Windows.Forms.TextBox()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Label_Inst1 = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Radio_Stick = New System.Windows.Forms.RadioButton()
        Me.Radio_Update = New System.Windows.Forms.RadioButton()
        Me.Radio_Installation = New System.Windows.Forms.RadioButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel_Navigation.SuspendLayout()
        CType(Me.PicBox_ENG, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicBox_GER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel_OBF.SuspendLayout()
        Me.Panel_Start.SuspendLayout()
        CType(Me.PicBox_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_Status.SuspendLayout()
        Me.Panel_Inst1.SuspendLayout()
        Me.Panel_Uninst.SuspendLayout()
        Me.Panel_Update_USB.SuspendLayout()
        Me.Panel_Update.SuspendLayout()
        Me.Panel_Inst2.SuspendLayout()
        Me.Panel_Ende.SuspendLayout()
        Me.Panel_Auswahl.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel_Navigation, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(684, 441)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'Panel_Navigation
        '
        Me.Panel_Navigation.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panel_Navigation.Controls.Add(Me.PicBox_ENG)
        Me.Panel_Navigation.Controls.Add(Me.PicBox_GER)
        Me.Panel_Navigation.Controls.Add(Me.Button_zurueck)
        Me.Panel_Navigation.Controls.Add(Me.Button_abbrechen)
        Me.Panel_Navigation.Controls.Add(Me.Button_weiter)
        Me.Panel_Navigation.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Navigation.Location = New System.Drawing.Point(0, 391)
        Me.Panel_Navigation.Margin = New System.Windows.Forms.Padding(0)
        Me.Panel_Navigation.Name = "Panel_Navigation"
        Me.Panel_Navigation.Size = New System.Drawing.Size(684, 50)
        Me.Panel_Navigation.TabIndex = 0
        '
        'PicBox_ENG
        '
        Me.PicBox_ENG.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_ENG.Image = CType(resources.GetObject("PicBox_ENG.Image"), System.Drawing.Image)
        Me.PicBox_ENG.Location = New System.Drawing.Point(84, 11)
        Me.PicBox_ENG.Name = "PicBox_ENG"
        Me.PicBox_ENG.Size = New System.Drawing.Size(28, 28)
        Me.PicBox_ENG.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox_ENG.TabIndex = 4
        Me.PicBox_ENG.TabStop = False
        '
        'PicBox_GER
        '
        Me.PicBox_GER.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PicBox_GER.Image = CType(resources.GetObject("PicBox_GER.Image"), System.Drawing.Image)
        Me.PicBox_GER.Location = New System.Drawing.Point(34, 11)
        Me.PicBox_GER.Name = "PicBox_GER"
        Me.PicBox_GER.Size = New System.Drawing.Size(28, 28)
        Me.PicBox_GER.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox_GER.TabIndex = 3
        Me.PicBox_GER.TabStop = False
        '
        'Button_zurueck
        '
        Me.Button_zurueck.Location = New System.Drawing.Point(404, 11)
        Me.Button_zurueck.Name = "Button_zurueck"
        Me.Button_zurueck.Size = New System.Drawing.Size(85, 28)
        Me.Button_zurueck.TabIndex = 2
        Me.Button_zurueck.Text = "zurück"
        Me.Button_zurueck.UseVisualStyleBackColor = True
        '
        'Button_abbrechen
        '
        Me.Button_abbrechen.Location = New System.Drawing.Point(495, 11)
        Me.Button_abbrechen.Name = "Button_abbrechen"
        Me.Button_abbrechen.Size = New System.Drawing.Size(85, 28)
        Me.Button_abbrechen.TabIndex = 1
        Me.Button_abbrechen.Text = "abbrechen"
        Me.Button_abbrechen.UseVisualStyleBackColor = True
        '
        'Button_weiter
        '
        Me.Button_weiter.Location = New System.Drawing.Point(586, 11)
        Me.Button_weiter.Name = "Button_weiter"
        Me.Button_weiter.Size = New System.Drawing.Size(85, 28)
        Me.Button_weiter.TabIndex = 0
        Me.Button_weiter.Text = "weiter"
        Me.Button_weiter.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 480.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel_OBF, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(678, 385)
        Me.TableLayoutPanel2.TabIndex = 1
        '
        'Panel_OBF
        '
        Me.Panel_OBF.Controls.Add(Me.Panel_Update)
        Me.Panel_OBF.Controls.Add(Me.Panel_Start)
        Me.Panel_OBF.Controls.Add(Me.Panel_Status)
        Me.Panel_OBF.Controls.Add(Me.Panel_Inst1)
        Me.Panel_OBF.Controls.Add(Me.Panel_Uninst)
        Me.Panel_OBF.Controls.Add(Me.Panel_Update_USB)
        Me.Panel_OBF.Controls.Add(Me.Panel_Inst2)
        Me.Panel_OBF.Controls.Add(Me.Panel_Ende)
        Me.Panel_OBF.Controls.Add(Me.Panel_Auswahl)
        Me.Panel_OBF.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_OBF.Location = New System.Drawing.Point(208, 10)
        Me.Panel_OBF.Margin = New System.Windows.Forms.Padding(10)
        Me.Panel_OBF.Name = "Panel_OBF"
        Me.Panel_OBF.Size = New System.Drawing.Size(460, 365)
        Me.Panel_OBF.TabIndex = 4
        '
        'Panel_Start
        '
        Me.Panel_Start.BackColor = System.Drawing.Color.White
        Me.Panel_Start.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Start.Controls.Add(Me.Label2)
        Me.Panel_Start.Controls.Add(Me.Label1)
        Me.Panel_Start.Controls.Add(Me.PicBox_Logo)
        Me.Panel_Start.Controls.Add(Me.Label_Willkommen)
        Me.Panel_Start.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Start.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Start.Margin = New System.Windows.Forms.Padding(10)
        Me.Panel_Start.Name = "Panel_Start"
        Me.Panel_Start.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Start.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(198, 160)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 14)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Analysing and Design Tool for Pavements"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(198, 144)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(109, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "ADtoPave 2025"
        '
        'PicBox_Logo
        '
        Me.PicBox_Logo.Image = CType(resources.GetObject("PicBox_Logo.Image"), System.Drawing.Image)
        Me.PicBox_Logo.Location = New System.Drawing.Point(23, 144)
        Me.PicBox_Logo.Margin = New System.Windows.Forms.Padding(0)
        Me.PicBox_Logo.Name = "PicBox_Logo"
        Me.PicBox_Logo.Size = New System.Drawing.Size(163, 78)
        Me.PicBox_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBox_Logo.TabIndex = 1
        Me.PicBox_Logo.TabStop = False
        '
        'Label_Willkommen
        '
        Me.Label_Willkommen.AutoSize = True
        Me.Label_Willkommen.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Willkommen.Location = New System.Drawing.Point(19, 83)
        Me.Label_Willkommen.Name = "Label_Willkommen"
        Me.Label_Willkommen.Size = New System.Drawing.Size(422, 23)
        Me.Label_Willkommen.TabIndex = 0
        Me.Label_Willkommen.Text = "Willkommen zur Installation von ADtoPave"
        '
        'Panel_Status
        '
        Me.Panel_Status.BackColor = System.Drawing.Color.White
        Me.Panel_Status.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Status.Controls.Add(Me.Label_Status)
        Me.Panel_Status.Controls.Add(Me.ProgressBar_Status)
        Me.Panel_Status.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Status.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Status.Name = "Panel_Status"
        Me.Panel_Status.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Status.TabIndex = 20
        '
        'Label_Status
        '
        Me.Label_Status.AutoSize = True
        Me.Label_Status.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Status.Location = New System.Drawing.Point(20, 120)
        Me.Label_Status.Name = "Label_Status"
        Me.Label_Status.Size = New System.Drawing.Size(265, 16)
        Me.Label_Status.TabIndex = 1
        Me.Label_Status.Text = "Installation wird durchgeführt ! Bitte warten !"
        '
        'ProgressBar_Status
        '
        Me.ProgressBar_Status.Location = New System.Drawing.Point(23, 147)
        Me.ProgressBar_Status.Name = "ProgressBar_Status"
        Me.ProgressBar_Status.Size = New System.Drawing.Size(407, 24)
        Me.ProgressBar_Status.TabIndex = 0
        '
        'Panel_Inst1
        '
        Me.Panel_Inst1.BackColor = System.Drawing.Color.White
        Me.Panel_Inst1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Inst1.Controls.Add(Me.Radio_Liz_nein)
        Me.Panel_Inst1.Controls.Add(Me.Radio_Liz_ja)
        Me.Panel_Inst1.Controls.Add(Me.TextBox_Lizenzvereinbarung)
        Me.Panel_Inst1.Controls.Add(Me.Label_NB)
        Me.Panel_Inst1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Inst1.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Inst1.Name = "Panel_Inst1"
        Me.Panel_Inst1.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Inst1.TabIndex = 9
        '
        'Radio_Liz_nein
        '
        Me.Radio_Liz_nein.AutoSize = True
        Me.Radio_Liz_nein.Location = New System.Drawing.Point(23, 324)
        Me.Radio_Liz_nein.Name = "Radio_Liz_nein"
        Me.Radio_Liz_nein.Size = New System.Drawing.Size(244, 18)
        Me.Radio_Liz_nein.TabIndex = 6
        Me.Radio_Liz_nein.TabStop = True
        Me.Radio_Liz_nein.Text = "Ich lehne die Nutzungsbedingungen ab."
        Me.Radio_Liz_nein.UseVisualStyleBackColor = True
        '
        'Radio_Liz_ja
        '
        Me.Radio_Liz_ja.AutoSize = True
        Me.Radio_Liz_ja.Location = New System.Drawing.Point(23, 300)
        Me.Radio_Liz_ja.Name = "Radio_Liz_ja"
        Me.Radio_Liz_ja.Size = New System.Drawing.Size(253, 18)
        Me.Radio_Liz_ja.TabIndex = 5
        Me.Radio_Liz_ja.TabStop = True
        Me.Radio_Liz_ja.Text = "Ich akzeptiere die Nutzungsbedingungen."
        Me.Radio_Liz_ja.UseVisualStyleBackColor = True
        '
        'TextBox_Lizenzvereinbarung
        '
        Me.TextBox_Lizenzvereinbarung.Location = New System.Drawing.Point(23, 33)
        Me.TextBox_Lizenzvereinbarung.Margin = New System.Windows.Forms.Padding(0)
        Me.TextBox_Lizenzvereinbarung.Multiline = True
        Me.TextBox_Lizenzvereinbarung.Name = "TextBox_Lizenzvereinbarung"
        Me.TextBox_Lizenzvereinbarung.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_Lizenzvereinbarung.Size = New System.Drawing.Size(413, 252)
        Me.TextBox_Lizenzvereinbarung.TabIndex = 4
        Me.TextBox_Lizenzvereinbarung.Text = "- Hier muss noch Text rein !!! -"
        '
        'Label_NB
        '
        Me.Label_NB.AutoSize = True
        Me.Label_NB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_NB.Location = New System.Drawing.Point(20, 11)
        Me.Label_NB.Name = "Label_NB"
        Me.Label_NB.Size = New System.Drawing.Size(151, 16)
        Me.Label_NB.TabIndex = 3
        Me.Label_NB.Text = "Nutzungsbedingungen"
        '
        'Panel_Uninst
        '
        Me.Panel_Uninst.BackColor = System.Drawing.Color.White
        Me.Panel_Uninst.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Uninst.Controls.Add(Me.TextBox_Uninst_Pfad)
        Me.Panel_Uninst.Controls.Add(Me.TextBox3)
        Me.Panel_Uninst.Controls.Add(Me.TextBox_Uninst_Version)
        Me.Panel_Uninst.Controls.Add(Me.Label11)
        Me.Panel_Uninst.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Uninst.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Uninst.Name = "Panel_Uninst"
        Me.Panel_Uninst.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Uninst.TabIndex = 21
        '
        'TextBox_Uninst_Pfad
        '
        Me.TextBox_Uninst_Pfad.Enabled = False
        Me.TextBox_Uninst_Pfad.Location = New System.Drawing.Point(25, 102)
        Me.TextBox_Uninst_Pfad.Name = "TextBox_Uninst_Pfad"
        Me.TextBox_Uninst_Pfad.Size = New System.Drawing.Size(385, 22)
        Me.TextBox_Uninst_Pfad.TabIndex = 23
        Me.TextBox_Uninst_Pfad.Text = "C:\Program Files\ADtoPave"
        '
        'TextBox3
        '
        Me.TextBox3.BackColor = System.Drawing.Color.White
        Me.TextBox3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox3.Location = New System.Drawing.Point(25, 179)
        Me.TextBox3.Multiline = True
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(385, 89)
        Me.TextBox3.TabIndex = 22
        Me.TextBox3.Text = "Soll die installierte Programm Version von ADtoPave von diesem Computer vollständi" &
    "g deinstalliert werden?  " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mit Fortsetzen des Uninsta" &
    "llers werden alle Programmkomponenten endgültig entfernt!"
        '
        'TextBox_Uninst_Version
        '
        Me.TextBox_Uninst_Version.Enabled = False
        Me.TextBox_Uninst_Version.Location = New System.Drawing.Point(25, 65)
        Me.TextBox_Uninst_Version.Name = "TextBox_Uninst_Version"
        Me.TextBox_Uninst_Version.Size = New System.Drawing.Size(385, 22)
        Me.TextBox_Uninst_Version.TabIndex = 21
        Me.TextBox_Uninst_Version.Text = "C:\Program Files\ADtoPave"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(22, 43)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(205, 16)
        Me.Label11.TabIndex = 20
        Me.Label11.Text = "gefundene Programm Version:"
        '
        'Panel_Update_USB
        '
        Me.Panel_Update_USB.BackColor = System.Drawing.Color.White
        Me.Panel_Update_USB.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Update_USB.Controls.Add(Me.Button_USBsuchen)
        Me.Panel_Update_USB.Controls.Add(Me.TextBox_USB_Laufwerk)
        Me.Panel_Update_USB.Controls.Add(Me.Label_LW_USB)
        Me.Panel_Update_USB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Update_USB.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Update_USB.Name = "Panel_Update_USB"
        Me.Panel_Update_USB.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Update_USB.TabIndex = 7
        '
        'Button_USBsuchen
        '
        Me.Button_USBsuchen.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_USBsuchen.Location = New System.Drawing.Point(347, 74)
        Me.Button_USBsuchen.Name = "Button_USBsuchen"
        Me.Button_USBsuchen.Size = New System.Drawing.Size(84, 22)
        Me.Button_USBsuchen.TabIndex = 23
        Me.Button_USBsuchen.Text = "suchen..."
        Me.Button_USBsuchen.UseVisualStyleBackColor = True
        '
        'TextBox_USB_Laufwerk
        '
        Me.TextBox_USB_Laufwerk.Enabled = False
        Me.TextBox_USB_Laufwerk.Location = New System.Drawing.Point(28, 74)
        Me.TextBox_USB_Laufwerk.Name = "TextBox_USB_Laufwerk"
        Me.TextBox_USB_Laufwerk.Size = New System.Drawing.Size(271, 22)
        Me.TextBox_USB_Laufwerk.TabIndex = 22
        Me.TextBox_USB_Laufwerk.Text = "C:\Program Files\ADtoPave 2025"
        '
        'Label_LW_USB
        '
        Me.Label_LW_USB.AutoSize = True
        Me.Label_LW_USB.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_LW_USB.Location = New System.Drawing.Point(25, 52)
        Me.Label_LW_USB.Name = "Label_LW_USB"
        Me.Label_LW_USB.Size = New System.Drawing.Size(218, 16)
        Me.Label_LW_USB.TabIndex = 21
        Me.Label_LW_USB.Text = "USB-Stick gefunden in Laufwerk:"
        '
        'Panel_Update
        '
        Me.Panel_Update.BackColor = System.Drawing.Color.White
        Me.Panel_Update.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Update.Controls.Add(Me.Button_Update_Verzeichnis)
        Me.Panel_Update.Controls.Add(Me.TextBox_Update_Verzeichnis)
        Me.Panel_Update.Controls.Add(Me.Label_InstVerzUn)
        Me.Panel_Update.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Update.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Update.Name = "Panel_Update"
        Me.Panel_Update.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Update.TabIndex = 20
        '
        'Button_Update_Verzeichnis
        '
        Me.Button_Update_Verzeichnis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Update_Verzeichnis.Location = New System.Drawing.Point(344, 57)
        Me.Button_Update_Verzeichnis.Name = "Button_Update_Verzeichnis"
        Me.Button_Update_Verzeichnis.Size = New System.Drawing.Size(84, 22)
        Me.Button_Update_Verzeichnis.TabIndex = 20
        Me.Button_Update_Verzeichnis.Text = "ändern..."
        Me.Button_Update_Verzeichnis.UseVisualStyleBackColor = True
        '
        'TextBox_Update_Verzeichnis
        '
        Me.TextBox_Update_Verzeichnis.Location = New System.Drawing.Point(25, 57)
        Me.TextBox_Update_Verzeichnis.Name = "TextBox_Update_Verzeichnis"
        Me.TextBox_Update_Verzeichnis.Size = New System.Drawing.Size(271, 22)
        Me.TextBox_Update_Verzeichnis.TabIndex = 19
        Me.TextBox_Update_Verzeichnis.Text = "C:\Program Files\ADtoPave 2025"
        '
        'Label_InstVerzUn
        '
        Me.Label_InstVerzUn.AutoSize = True
        Me.Label_InstVerzUn.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_InstVerzUn.Location = New System.Drawing.Point(22, 35)
        Me.Label_InstVerzUn.Name = "Label_InstVerzUn"
        Me.Label_InstVerzUn.Size = New System.Drawing.Size(166, 16)
        Me.Label_InstVerzUn.TabIndex = 18
        Me.Label_InstVerzUn.Text = "Installationsverzeichnis:"
        '
        'Panel_Inst2
        '
        Me.Panel_Inst2.BackColor = System.Drawing.Color.White
        Me.Panel_Inst2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Inst2.Controls.Add(Me.Label_Liz_pruef_OK)
        Me.Panel_Inst2.Controls.Add(Me.Button_Liz_pruef)
        Me.Panel_Inst2.Controls.Add(Me.Button_Inst_Verzeichnis)
        Me.Panel_Inst2.Controls.Add(Me.Label8)
        Me.Panel_Inst2.Controls.Add(Me.Label7)
        Me.Panel_Inst2.Controls.Add(Me.Label6)
        Me.Panel_Inst2.Controls.Add(Me.TextBox_InstK_4)
        Me.Panel_Inst2.Controls.Add(Me.TextBox_InstK_3)
        Me.Panel_Inst2.Controls.Add(Me.TextBox_InstK_2)
        Me.Panel_Inst2.Controls.Add(Me.TextBox_InstK_1)
        Me.Panel_Inst2.Controls.Add(Me.Label_lizKey)
        Me.Panel_Inst2.Controls.Add(Me.TextBox_Inst_Name)
        Me.Panel_Inst2.Controls.Add(Me.Label4)
        Me.Panel_Inst2.Controls.Add(Me.Label_Lizensierung)
        Me.Panel_Inst2.Controls.Add(Me.TextBox_Inst_Verzeichnis)
        Me.Panel_Inst2.Controls.Add(Me.Label_Inst_Verzeichnis)
        Me.Panel_Inst2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Inst2.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Inst2.Name = "Panel_Inst2"
        Me.Panel_Inst2.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Inst2.TabIndex = 7
        '
        'Label_Liz_pruef_OK
        '
        Me.Label_Liz_pruef_OK.AutoSize = True
        Me.Label_Liz_pruef_OK.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Liz_pruef_OK.Location = New System.Drawing.Point(300, 227)
        Me.Label_Liz_pruef_OK.Name = "Label_Liz_pruef_OK"
        Me.Label_Liz_pruef_OK.Size = New System.Drawing.Size(24, 16)
        Me.Label_Liz_pruef_OK.TabIndex = 19
        Me.Label_Liz_pruef_OK.Text = "OK"
        '
        'Button_Liz_pruef
        '
        Me.Button_Liz_pruef.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Liz_pruef.Location = New System.Drawing.Point(342, 224)
        Me.Button_Liz_pruef.Name = "Button_Liz_pruef"
        Me.Button_Liz_pruef.Size = New System.Drawing.Size(84, 22)
        Me.Button_Liz_pruef.TabIndex = 18
        Me.Button_Liz_pruef.Text = "Key prüfen..."
        Me.Button_Liz_pruef.UseVisualStyleBackColor = True
        '
        'Button_Inst_Verzeichnis
        '
        Me.Button_Inst_Verzeichnis.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button_Inst_Verzeichnis.Location = New System.Drawing.Point(342, 41)
        Me.Button_Inst_Verzeichnis.Name = "Button_Inst_Verzeichnis"
        Me.Button_Inst_Verzeichnis.Size = New System.Drawing.Size(84, 22)
        Me.Button_Inst_Verzeichnis.TabIndex = 17
        Me.Button_Inst_Verzeichnis.Text = "ändern..."
        Me.Button_Inst_Verzeichnis.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(244, 227)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(13, 16)
        Me.Label8.TabIndex = 16
        Me.Label8.Text = "-"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(186, 227)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 16)
        Me.Label7.TabIndex = 15
        Me.Label7.Text = "-"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(106, 227)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(13, 16)
        Me.Label6.TabIndex = 14
        Me.Label6.Text = "-"
        '
        'TextBox_InstK_4
        '
        Me.TextBox_InstK_4.Location = New System.Drawing.Point(263, 225)
        Me.TextBox_InstK_4.Name = "TextBox_InstK_4"
        Me.TextBox_InstK_4.Size = New System.Drawing.Size(31, 22)
        Me.TextBox_InstK_4.TabIndex = 13
        '
        'TextBox_InstK_3
        '
        Me.TextBox_InstK_3.Location = New System.Drawing.Point(205, 225)
        Me.TextBox_InstK_3.Name = "TextBox_InstK_3"
        Me.TextBox_InstK_3.Size = New System.Drawing.Size(31, 22)
        Me.TextBox_InstK_3.TabIndex = 12
        '
        'TextBox_InstK_2
        '
        Me.TextBox_InstK_2.Location = New System.Drawing.Point(125, 225)
        Me.TextBox_InstK_2.Name = "TextBox_InstK_2"
        Me.TextBox_InstK_2.Size = New System.Drawing.Size(55, 22)
        Me.TextBox_InstK_2.TabIndex = 11
        '
        'TextBox_InstK_1
        '
        Me.TextBox_InstK_1.Location = New System.Drawing.Point(23, 225)
        Me.TextBox_InstK_1.Name = "TextBox_InstK_1"
        Me.TextBox_InstK_1.Size = New System.Drawing.Size(77, 22)
        Me.TextBox_InstK_1.TabIndex = 10
        '
        'Label_lizKey
        '
        Me.Label_lizKey.AutoSize = True
        Me.Label_lizKey.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_lizKey.Location = New System.Drawing.Point(20, 206)
        Me.Label_lizKey.Name = "Label_lizKey"
        Me.Label_lizKey.Size = New System.Drawing.Size(73, 16)
        Me.Label_lizKey.TabIndex = 9
        Me.Label_lizKey.Text = "Lizenz-Key:"
        '
        'TextBox_Inst_Name
        '
        Me.TextBox_Inst_Name.Location = New System.Drawing.Point(23, 163)
        Me.TextBox_Inst_Name.Name = "TextBox_Inst_Name"
        Me.TextBox_Inst_Name.Size = New System.Drawing.Size(271, 22)
        Me.TextBox_Inst_Name.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 144)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 16)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Name:"
        '
        'Label_Lizensierung
        '
        Me.Label_Lizensierung.AutoSize = True
        Me.Label_Lizensierung.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Lizensierung.Location = New System.Drawing.Point(20, 104)
        Me.Label_Lizensierung.Name = "Label_Lizensierung"
        Me.Label_Lizensierung.Size = New System.Drawing.Size(94, 16)
        Me.Label_Lizensierung.TabIndex = 6
        Me.Label_Lizensierung.Text = "Lizensierung:"
        '
        'TextBox_Inst_Verzeichnis
        '
        Me.TextBox_Inst_Verzeichnis.Enabled = False
        Me.TextBox_Inst_Verzeichnis.Location = New System.Drawing.Point(23, 41)
        Me.TextBox_Inst_Verzeichnis.Name = "TextBox_Inst_Verzeichnis"
        Me.TextBox_Inst_Verzeichnis.Size = New System.Drawing.Size(271, 22)
        Me.TextBox_Inst_Verzeichnis.TabIndex = 5
        Me.TextBox_Inst_Verzeichnis.Text = "C:\Program Files\ADtoPave 2025"
        '
        'Label_Inst_Verzeichnis
        '
        Me.Label_Inst_Verzeichnis.AutoSize = True
        Me.Label_Inst_Verzeichnis.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Inst_Verzeichnis.Location = New System.Drawing.Point(20, 19)
        Me.Label_Inst_Verzeichnis.Name = "Label_Inst_Verzeichnis"
        Me.Label_Inst_Verzeichnis.Size = New System.Drawing.Size(166, 16)
        Me.Label_Inst_Verzeichnis.TabIndex = 4
        Me.Label_Inst_Verzeichnis.Text = "Installationsverzeichnis:"
        '
        'Panel_Ende
        '
        Me.Panel_Ende.BackColor = System.Drawing.Color.White
        Me.Panel_Ende.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Ende.Controls.Add(Me.Label_Ende)
        Me.Panel_Ende.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Ende.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Ende.Name = "Panel_Ende"
        Me.Panel_Ende.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Ende.TabIndex = 2
        '
        'Label_Ende
        '
        Me.Label_Ende.AutoSize = True
        Me.Label_Ende.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label_Ende.Location = New System.Drawing.Point(119, 147)
        Me.Label_Ende.Name = "Label_Ende"
        Me.Label_Ende.Size = New System.Drawing.Size(230, 16)
        Me.Label_Ende.TabIndex = 0
        Me.Label_Ende.Text = "Installation erfolgreich abgeschlossen !"
        '
        'Panel_Auswahl
        '
        Me.Panel_Auswahl.BackColor = System.Drawing.Color.White
        Me.Panel_Auswahl.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel_Auswahl.Controls.Add(Me.TextBox_Inst3)
        Me.Panel_Auswahl.Controls.Add(Me.PictureBox3)
        Me.Panel_Auswahl.Controls.Add(Me.TextBox_Inst2)
        Me.Panel_Auswahl.Controls.Add(Me.PictureBox2)
        Me.Panel_Auswahl.Controls.Add(Me.Label_Inst1)
        Me.Panel_Auswahl.Controls.Add(Me.PictureBox1)
        Me.Panel_Auswahl.Controls.Add(Me.Radio_Stick)
        Me.Panel_Auswahl.Controls.Add(Me.Radio_Update)
        Me.Panel_Auswahl.Controls.Add(Me.Radio_Installation)
        Me.Panel_Auswahl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel_Auswahl.Location = New System.Drawing.Point(0, 0)
        Me.Panel_Auswahl.Name = "Panel_Auswahl"
        Me.Panel_Auswahl.Size = New System.Drawing.Size(460, 365)
        Me.Panel_Auswahl.TabIndex = 4
        '
        'TextBox_Inst3
        '
        Me.TextBox_Inst3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Inst3.Location = New System.Drawing.Point(122, 249)
        Me.TextBox_Inst3.Multiline = True
        Me.TextBox_Inst3.Name = "TextBox_Inst3"
        Me.TextBox_Inst3.Size = New System.Drawing.Size(305, 82)
        Me.TextBox_Inst3.TabIndex = 8
        Me.TextBox_Inst3.Text = "Update eines vorhandenen USB-Sticks durchführen. Es werden sämtliche Programmdate" &
    "ien auf dem USB-Stick durch die neue Version ersetzt. Die Lizensierungsdaten auf" &
    " dem USB-Stick bleiben erhalten."
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = CType(resources.GetObject("PictureBox3.Image"), System.Drawing.Image)
        Me.PictureBox3.Location = New System.Drawing.Point(23, 225)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 7
        Me.PictureBox3.TabStop = False
        '
        'TextBox_Inst2
        '
        Me.TextBox_Inst2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_Inst2.Location = New System.Drawing.Point(125, 147)
        Me.TextBox_Inst2.Multiline = True
        Me.TextBox_Inst2.Name = "TextBox_Inst2"
        Me.TextBox_Inst2.Size = New System.Drawing.Size(302, 43)
        Me.TextBox_Inst2.TabIndex = 6
        Me.TextBox_Inst2.Text = "Update einer breits installierten ADtoPave Version durchführen. Es werden sämtlic" &
    "he Programmdateien durch die neue Version ersetzt."
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(23, 123)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 5
        Me.PictureBox2.TabStop = False
        '
        'Label_Inst1
        '
        Me.Label_Inst1.AutoSize = True
        Me.Label_Inst1.Location = New System.Drawing.Point(122, 41)
        Me.Label_Inst1.Name = "Label_Inst1"
        Me.Label_Inst1.Size = New System.Drawing.Size(224, 14)
        Me.Label_Inst1.TabIndex = 4
        Me.Label_Inst1.Text = "Erstinstallation von ADtoPave ausführen"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(23, 20)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(60, 60)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 3
        Me.PictureBox1.TabStop = False
        '
        'Radio_Stick
        '
        Me.Radio_Stick.AutoSize = True
        Me.Radio_Stick.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio_Stick.Location = New System.Drawing.Point(106, 225)
        Me.Radio_Stick.Name = "Radio_Stick"
        Me.Radio_Stick.Size = New System.Drawing.Size(132, 18)
        Me.Radio_Stick.TabIndex = 2
        Me.Radio_Stick.TabStop = True
        Me.Radio_Stick.Text = "Update USB-Stick"
        Me.Radio_Stick.UseVisualStyleBackColor = True
        '
        'Radio_Update
        '
        Me.Radio_Update.AutoSize = True
        Me.Radio_Update.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio_Update.Location = New System.Drawing.Point(106, 123)
        Me.Radio_Update.Name = "Radio_Update"
        Me.Radio_Update.Size = New System.Drawing.Size(69, 18)
        Me.Radio_Update.TabIndex = 1
        Me.Radio_Update.TabStop = True
        Me.Radio_Update.Text = "Update"
        Me.Radio_Update.UseVisualStyleBackColor = True
        '
        'Radio_Installation
        '
        Me.Radio_Installation.AutoSize = True
        Me.Radio_Installation.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Radio_Installation.Location = New System.Drawing.Point(106, 20)
        Me.Radio_Installation.Name = "Radio_Installation"
        Me.Radio_Installation.Size = New System.Drawing.Size(95, 18)
        Me.Radio_Installation.TabIndex = 0
        Me.Radio_Installation.TabStop = True
        Me.Radio_Installation.Text = "Installation"
        Me.Radio_Installation.UseVisualStyleBackColor = True
        '
        'F_ADtoPave_Installer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ClientSize = New System.Drawing.Size(684, 441)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.DoubleBuffered = True
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximumSize = New System.Drawing.Size(700, 480)
        Me.MinimumSize = New System.Drawing.Size(700, 480)
        Me.Name = "F_ADtoPave_Installer"
        Me.Text = "ADtoPave Installation"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel_Navigation.ResumeLayout(False)
        CType(Me.PicBox_ENG, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicBox_GER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel_OBF.ResumeLayout(False)
        Me.Panel_Start.ResumeLayout(False)
        Me.Panel_Start.PerformLayout()
        CType(Me.PicBox_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_Status.ResumeLayout(False)
        Me.Panel_Status.PerformLayout()
        Me.Panel_Inst1.ResumeLayout(False)
        Me.Panel_Inst1.PerformLayout()
        Me.Panel_Uninst.ResumeLayout(False)
        Me.Panel_Uninst.PerformLayout()
        Me.Panel_Update_USB.ResumeLayout(False)
        Me.Panel_Update_USB.PerformLayout()
        Me.Panel_Update.ResumeLayout(False)
        Me.Panel_Update.PerformLayout()
        Me.Panel_Inst2.ResumeLayout(False)
        Me.Panel_Inst2.PerformLayout()
        Me.Panel_Ende.ResumeLayout(False)
        Me.Panel_Ende.PerformLayout()
        Me.Panel_Auswahl.ResumeLayout(False)
        Me.Panel_Auswahl.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents Panel_Navigation As Panel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel_Start As Panel
    Friend WithEvents Label2 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents PicBox_Logo As PictureBox
    Friend WithEvents Label_Willkommen As Label
    Friend WithEvents Button_zurueck As Button
    Friend WithEvents Button_abbrechen As Button
    Friend WithEvents Button_weiter As Button
    Friend WithEvents Panel_OBF As Panel
    Friend WithEvents Panel_Auswahl As Panel
    Friend WithEvents Radio_Stick As RadioButton
    Friend WithEvents Radio_Update As RadioButton
    Friend WithEvents Radio_Installation As RadioButton
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents TextBox_Inst3 As TextBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents TextBox_Inst2 As TextBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Label_Inst1 As Label
    Friend WithEvents Panel_Inst1 As Panel
    Friend WithEvents Radio_Liz_nein As RadioButton
    Friend WithEvents Radio_Liz_ja As RadioButton
    Friend WithEvents TextBox_Lizenzvereinbarung As TextBox
    Friend WithEvents Label_NB As Label
    Friend WithEvents Panel_Inst2 As Panel
    Friend WithEvents Label_Inst_Verzeichnis As Label
    Friend WithEvents Label_Lizensierung As Label
    Friend WithEvents TextBox_Inst_Verzeichnis As TextBox
    Friend WithEvents Label_lizKey As Label
    Friend WithEvents TextBox_Inst_Name As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Button_Inst_Verzeichnis As Button
    Friend WithEvents Label8 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents Label6 As Label
    Friend WithEvents TextBox_InstK_4 As TextBox
    Friend WithEvents TextBox_InstK_3 As TextBox
    Friend WithEvents TextBox_InstK_2 As TextBox
    Friend WithEvents TextBox_InstK_1 As TextBox
    Friend WithEvents Button_Liz_pruef As Button
    Friend WithEvents Label_Liz_pruef_OK As Label
    Friend WithEvents Panel_Ende As Panel
    Friend WithEvents Label_Ende As Label
    Friend WithEvents Panel_Status As Panel
    Friend WithEvents Label_Status As Label
    Friend WithEvents ProgressBar_Status As ProgressBar
    Friend WithEvents Panel_Update As Panel
    Friend WithEvents Button_Update_Verzeichnis As Button
    Friend WithEvents TextBox_Update_Verzeichnis As TextBox
    Friend WithEvents Label_InstVerzUn As Label
    Friend WithEvents Panel_Update_USB As Panel
    Friend WithEvents Button_USBsuchen As Button
    Friend WithEvents TextBox_USB_Laufwerk As TextBox
    Friend WithEvents Label_LW_USB As Label
    Friend WithEvents Panel_Uninst As Panel
    Friend WithEvents TextBox_Uninst_Version As TextBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TextBox3 As TextBox
    Friend WithEvents TextBox_Uninst_Pfad As TextBox
    Friend WithEvents PicBox_ENG As PictureBox
    Friend WithEvents PicBox_GER As PictureBox
End Class
