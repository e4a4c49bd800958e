<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_Gen_Modell_Para_FEM3D_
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(F_ANA_Gen_Modell_Para_FEM3D_))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_OBFMod_Bez = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ANA2_combo_GradVerm = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ANA2_txt_zMass = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_yMass = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_xMass = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.ANA2_Label_R1_Einheit_z = New System.Windows.Forms.Label()
        Me.ANA2_Label_R1_Einheit_y = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R1_y = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_R1_z = New System.Windows.Forms.TextBox()
        Me.ANA2_Label_R1_Einheit_x = New System.Windows.Forms.Label()
        Me.ANA2_Label_R1 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R1_x = New System.Windows.Forms.TextBox()
        Me.ANA2_Combo_R1 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ANA2_Label_R2_Einheit_z = New System.Windows.Forms.Label()
        Me.ANA2_Label_R2_Einheit_y = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R2_y = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_R2_z = New System.Windows.Forms.TextBox()
        Me.ANA2_Label_R2_Einheit_x = New System.Windows.Forms.Label()
        Me.ANA2_Label_R2 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R2_x = New System.Windows.Forms.TextBox()
        Me.ANA2_combo_R2 = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.ANA2_Label_R3_Einheit_z = New System.Windows.Forms.Label()
        Me.ANA2_Label_R3_Einheit_y = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R3_y = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_R3_z = New System.Windows.Forms.TextBox()
        Me.ANA2_Label_R3_Einheit_x = New System.Windows.Forms.Label()
        Me.ANA2_Label_R3 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R3_x = New System.Windows.Forms.TextBox()
        Me.ANA2_Combo_R3 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.ANA2_label_R4_Einheit_z = New System.Windows.Forms.Label()
        Me.ANA2_label_R4_Einheit_y = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R4_y = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_R4_z = New System.Windows.Forms.TextBox()
        Me.ANA2_label_R4_Einheit_x = New System.Windows.Forms.Label()
        Me.ANA2_label_R4 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R4_x = New System.Windows.Forms.TextBox()
        Me.ANA2_Combo_R4 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.ANA2_label_R5_Einheit_z = New System.Windows.Forms.Label()
        Me.ANA2_label_R5_Einheit_y = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R5_y = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_R5_z = New System.Windows.Forms.TextBox()
        Me.ANA2_label_R5_Einheit_x = New System.Windows.Forms.Label()
        Me.ANA2_label_R5 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R5_x = New System.Windows.Forms.TextBox()
        Me.ANA2_Combo_R5 = New System.Windows.Forms.ComboBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.ANA2_label_R6_Einheit_z = New System.Windows.Forms.Label()
        Me.ANA2_label_R6_Einheit_y = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R6_y = New System.Windows.Forms.TextBox()
        Me.ANA2_txt_R6_z = New System.Windows.Forms.TextBox()
        Me.ANA2_label_R6_Einheit_x = New System.Windows.Forms.Label()
        Me.ANA2_label_R6 = New System.Windows.Forms.Label()
        Me.ANA2_txt_R6_x = New System.Windows.Forms.TextBox()
        Me.ANA2_Combo_R6 = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ANA2_combo_Raster = New System.Windows.Forms.ComboBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage9.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.TabPage7.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.TabControl1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 1)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(708, 418)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage9)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(702, 362)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage9
        '
        Me.TabPage9.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage9.Controls.Add(Me.ANA2_combo_Raster)
        Me.TabPage9.Controls.Add(Me.Label21)
        Me.TabPage9.Controls.Add(Me.Label20)
        Me.TabPage9.Controls.Add(Me.Label16)
        Me.TabPage9.Controls.Add(Me.TextBox2)
        Me.TabPage9.Controls.Add(Me.ANA2_txt_OBFMod_Bez)
        Me.TabPage9.Controls.Add(Me.Label15)
        Me.TabPage9.Controls.Add(Me.ANA2_combo_GradVerm)
        Me.TabPage9.Controls.Add(Me.Label9)
        Me.TabPage9.Location = New System.Drawing.Point(4, 25)
        Me.TabPage9.Name = "TabPage9"
        Me.TabPage9.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage9.Size = New System.Drawing.Size(694, 333)
        Me.TabPage9.TabIndex = 2
        Me.TabPage9.Text = "Modellparameter"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(303, 50)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(35, 16)
        Me.Label21.TabIndex = 16
        Me.Label21.Text = "[cm]"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(6, 50)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(206, 16)
        Me.Label20.TabIndex = 15
        Me.Label20.Text = "Rastermass der Belastungsfläche :"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(6, 113)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(57, 16)
        Me.Label16.TabIndex = 13
        Me.Label16.Text = "Hinweis:"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(9, 132)
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(376, 111)
        Me.TextBox2.TabIndex = 12
        '
        'ANA2_txt_OBFMod_Bez
        '
        Me.ANA2_txt_OBFMod_Bez.Location = New System.Drawing.Point(178, 18)
        Me.ANA2_txt_OBFMod_Bez.Name = "ANA2_txt_OBFMod_Bez"
        Me.ANA2_txt_OBFMod_Bez.Size = New System.Drawing.Size(207, 23)
        Me.ANA2_txt_OBFMod_Bez.TabIndex = 3
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 21)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(166, 16)
        Me.Label15.TabIndex = 2
        Me.Label15.Text = "Bezeichung für OBF-Modell:"
        '
        'ANA2_combo_GradVerm
        '
        Me.ANA2_combo_GradVerm.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_combo_GradVerm.FormattingEnabled = True
        Me.ANA2_combo_GradVerm.Items.AddRange(New Object() {"fein", "mittel", "grob"})
        Me.ANA2_combo_GradVerm.Location = New System.Drawing.Point(178, 76)
        Me.ANA2_combo_GradVerm.Name = "ANA2_combo_GradVerm"
        Me.ANA2_combo_GradVerm.Size = New System.Drawing.Size(207, 24)
        Me.ANA2_combo_GradVerm.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 79)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(145, 16)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Grad der Vermaschung:"
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage1.Controls.Add(Me.Label8)
        Me.TabPage1.Controls.Add(Me.TextBox1)
        Me.TabPage1.Controls.Add(Me.PictureBox1)
        Me.TabPage1.Controls.Add(Me.Label6)
        Me.TabPage1.Controls.Add(Me.Label5)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ANA2_txt_zMass)
        Me.TabPage1.Controls.Add(Me.ANA2_txt_yMass)
        Me.TabPage1.Controls.Add(Me.ANA2_txt_xMass)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(694, 333)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Modellgeometrie"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 132)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 16)
        Me.Label8.TabIndex = 11
        Me.Label8.Text = "Hinweis:"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(9, 151)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(326, 84)
        Me.TextBox1.TabIndex = 10
        Me.TextBox1.Text = "Die Modellgeometrie ist in Metern anzugeben. Die Ausdehnung in z-Richtung ergibt " &
    "sich anhand des Konstruktionsaufbaus."
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(399, 6)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(250, 150)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 9
        Me.PictureBox1.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(258, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(29, 16)
        Me.Label6.TabIndex = 8
        Me.Label6.Text = "[m]"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(258, 81)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 16)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "[m]"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(258, 23)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 16)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "[m]"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 81)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(147, 16)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Ausdehnung z-Richtung:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(147, 16)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Ausdehnung y-Richtung:"
        '
        'ANA2_txt_zMass
        '
        Me.ANA2_txt_zMass.Location = New System.Drawing.Point(159, 78)
        Me.ANA2_txt_zMass.Name = "ANA2_txt_zMass"
        Me.ANA2_txt_zMass.Size = New System.Drawing.Size(93, 23)
        Me.ANA2_txt_zMass.TabIndex = 3
        '
        'ANA2_txt_yMass
        '
        Me.ANA2_txt_yMass.Location = New System.Drawing.Point(159, 49)
        Me.ANA2_txt_yMass.Name = "ANA2_txt_yMass"
        Me.ANA2_txt_yMass.Size = New System.Drawing.Size(93, 23)
        Me.ANA2_txt_yMass.TabIndex = 2
        '
        'ANA2_txt_xMass
        '
        Me.ANA2_txt_xMass.Location = New System.Drawing.Point(159, 20)
        Me.ANA2_txt_xMass.Name = "ANA2_txt_xMass"
        Me.ANA2_txt_xMass.Size = New System.Drawing.Size(93, 23)
        Me.ANA2_txt_xMass.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 23)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(147, 16)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Ausdehnung x-Richtung:"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(694, 333)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Randparameter"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 250.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.TabControl2, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.PictureBox2, 1, 0)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(688, 327)
        Me.TableLayoutPanel2.TabIndex = 0
        '
        'TabControl2
        '
        Me.TabControl2.Controls.Add(Me.TabPage3)
        Me.TabControl2.Controls.Add(Me.TabPage4)
        Me.TabControl2.Controls.Add(Me.TabPage5)
        Me.TabControl2.Controls.Add(Me.TabPage6)
        Me.TabControl2.Controls.Add(Me.TabPage7)
        Me.TabControl2.Controls.Add(Me.TabPage8)
        Me.TabControl2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl2.Location = New System.Drawing.Point(3, 3)
        Me.TabControl2.Name = "TabControl2"
        Me.TabControl2.SelectedIndex = 0
        Me.TabControl2.Size = New System.Drawing.Size(432, 321)
        Me.TabControl2.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage3.Controls.Add(Me.ANA2_Label_R1_Einheit_z)
        Me.TabPage3.Controls.Add(Me.ANA2_Label_R1_Einheit_y)
        Me.TabPage3.Controls.Add(Me.Label19)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label17)
        Me.TabPage3.Controls.Add(Me.ANA2_txt_R1_y)
        Me.TabPage3.Controls.Add(Me.ANA2_txt_R1_z)
        Me.TabPage3.Controls.Add(Me.ANA2_Label_R1_Einheit_x)
        Me.TabPage3.Controls.Add(Me.ANA2_Label_R1)
        Me.TabPage3.Controls.Add(Me.ANA2_txt_R1_x)
        Me.TabPage3.Controls.Add(Me.ANA2_Combo_R1)
        Me.TabPage3.Controls.Add(Me.Label7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(424, 292)
        Me.TabPage3.TabIndex = 0
        Me.TabPage3.Text = "Rand R1"
        '
        'ANA2_Label_R1_Einheit_z
        '
        Me.ANA2_Label_R1_Einheit_z.AutoSize = True
        Me.ANA2_Label_R1_Einheit_z.Location = New System.Drawing.Point(226, 138)
        Me.ANA2_Label_R1_Einheit_z.Name = "ANA2_Label_R1_Einheit_z"
        Me.ANA2_Label_R1_Einheit_z.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R1_Einheit_z.TabIndex = 11
        Me.ANA2_Label_R1_Einheit_z.Text = "[Einheit]"
        '
        'ANA2_Label_R1_Einheit_y
        '
        Me.ANA2_Label_R1_Einheit_y.AutoSize = True
        Me.ANA2_Label_R1_Einheit_y.Location = New System.Drawing.Point(226, 109)
        Me.ANA2_Label_R1_Einheit_y.Name = "ANA2_Label_R1_Einheit_y"
        Me.ANA2_Label_R1_Einheit_y.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R1_Einheit_y.TabIndex = 10
        Me.ANA2_Label_R1_Einheit_y.Text = "[Einheit]"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(35, 138)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(73, 16)
        Me.Label19.TabIndex = 9
        Me.Label19.Text = "z-Richtung:"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(35, 109)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(73, 16)
        Me.Label18.TabIndex = 8
        Me.Label18.Text = "y-Richtung:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(35, 80)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(73, 16)
        Me.Label17.TabIndex = 7
        Me.Label17.Text = "x-Richtung:"
        '
        'ANA2_txt_R1_y
        '
        Me.ANA2_txt_R1_y.Location = New System.Drawing.Point(114, 106)
        Me.ANA2_txt_R1_y.Name = "ANA2_txt_R1_y"
        Me.ANA2_txt_R1_y.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R1_y.TabIndex = 6
        '
        'ANA2_txt_R1_z
        '
        Me.ANA2_txt_R1_z.Location = New System.Drawing.Point(114, 135)
        Me.ANA2_txt_R1_z.Name = "ANA2_txt_R1_z"
        Me.ANA2_txt_R1_z.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R1_z.TabIndex = 5
        '
        'ANA2_Label_R1_Einheit_x
        '
        Me.ANA2_Label_R1_Einheit_x.AutoSize = True
        Me.ANA2_Label_R1_Einheit_x.Location = New System.Drawing.Point(226, 80)
        Me.ANA2_Label_R1_Einheit_x.Name = "ANA2_Label_R1_Einheit_x"
        Me.ANA2_Label_R1_Einheit_x.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R1_Einheit_x.TabIndex = 4
        Me.ANA2_Label_R1_Einheit_x.Text = "[Einheit]"
        '
        'ANA2_Label_R1
        '
        Me.ANA2_Label_R1.AutoSize = True
        Me.ANA2_Label_R1.Location = New System.Drawing.Point(6, 51)
        Me.ANA2_Label_R1.Name = "ANA2_Label_R1"
        Me.ANA2_Label_R1.Size = New System.Drawing.Size(73, 16)
        Me.ANA2_Label_R1.TabIndex = 3
        Me.ANA2_Label_R1.Text = "Parameter:"
        '
        'ANA2_txt_R1_x
        '
        Me.ANA2_txt_R1_x.Location = New System.Drawing.Point(114, 77)
        Me.ANA2_txt_R1_x.Name = "ANA2_txt_R1_x"
        Me.ANA2_txt_R1_x.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R1_x.TabIndex = 2
        '
        'ANA2_Combo_R1
        '
        Me.ANA2_Combo_R1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_R1.FormattingEnabled = True
        Me.ANA2_Combo_R1.Items.AddRange(New Object() {"frei verschieblich", "unverschieblich", "federgelagert", "vorg. Verschiebung"})
        Me.ANA2_Combo_R1.Location = New System.Drawing.Point(114, 18)
        Me.ANA2_Combo_R1.Name = "ANA2_Combo_R1"
        Me.ANA2_Combo_R1.Size = New System.Drawing.Size(159, 24)
        Me.ANA2_Combo_R1.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(6, 21)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(102, 16)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Randparameter:"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage4.Controls.Add(Me.ANA2_Label_R2_Einheit_z)
        Me.TabPage4.Controls.Add(Me.ANA2_Label_R2_Einheit_y)
        Me.TabPage4.Controls.Add(Me.Label22)
        Me.TabPage4.Controls.Add(Me.Label23)
        Me.TabPage4.Controls.Add(Me.Label24)
        Me.TabPage4.Controls.Add(Me.ANA2_txt_R2_y)
        Me.TabPage4.Controls.Add(Me.ANA2_txt_R2_z)
        Me.TabPage4.Controls.Add(Me.ANA2_Label_R2_Einheit_x)
        Me.TabPage4.Controls.Add(Me.ANA2_Label_R2)
        Me.TabPage4.Controls.Add(Me.ANA2_txt_R2_x)
        Me.TabPage4.Controls.Add(Me.ANA2_combo_R2)
        Me.TabPage4.Controls.Add(Me.Label10)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(424, 292)
        Me.TabPage4.TabIndex = 1
        Me.TabPage4.Text = "Rand R2"
        '
        'ANA2_Label_R2_Einheit_z
        '
        Me.ANA2_Label_R2_Einheit_z.AutoSize = True
        Me.ANA2_Label_R2_Einheit_z.Location = New System.Drawing.Point(226, 138)
        Me.ANA2_Label_R2_Einheit_z.Name = "ANA2_Label_R2_Einheit_z"
        Me.ANA2_Label_R2_Einheit_z.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R2_Einheit_z.TabIndex = 20
        Me.ANA2_Label_R2_Einheit_z.Text = "[Einheit]"
        '
        'ANA2_Label_R2_Einheit_y
        '
        Me.ANA2_Label_R2_Einheit_y.AutoSize = True
        Me.ANA2_Label_R2_Einheit_y.Location = New System.Drawing.Point(226, 109)
        Me.ANA2_Label_R2_Einheit_y.Name = "ANA2_Label_R2_Einheit_y"
        Me.ANA2_Label_R2_Einheit_y.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R2_Einheit_y.TabIndex = 19
        Me.ANA2_Label_R2_Einheit_y.Text = "[Einheit]"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(35, 138)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(73, 16)
        Me.Label22.TabIndex = 18
        Me.Label22.Text = "z-Richtung:"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(35, 109)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(73, 16)
        Me.Label23.TabIndex = 17
        Me.Label23.Text = "y-Richtung:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(35, 80)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(73, 16)
        Me.Label24.TabIndex = 16
        Me.Label24.Text = "x-Richtung:"
        '
        'ANA2_txt_R2_y
        '
        Me.ANA2_txt_R2_y.Location = New System.Drawing.Point(114, 106)
        Me.ANA2_txt_R2_y.Name = "ANA2_txt_R2_y"
        Me.ANA2_txt_R2_y.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R2_y.TabIndex = 15
        '
        'ANA2_txt_R2_z
        '
        Me.ANA2_txt_R2_z.Location = New System.Drawing.Point(114, 135)
        Me.ANA2_txt_R2_z.Name = "ANA2_txt_R2_z"
        Me.ANA2_txt_R2_z.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R2_z.TabIndex = 14
        '
        'ANA2_Label_R2_Einheit_x
        '
        Me.ANA2_Label_R2_Einheit_x.AutoSize = True
        Me.ANA2_Label_R2_Einheit_x.Location = New System.Drawing.Point(226, 80)
        Me.ANA2_Label_R2_Einheit_x.Name = "ANA2_Label_R2_Einheit_x"
        Me.ANA2_Label_R2_Einheit_x.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R2_Einheit_x.TabIndex = 9
        Me.ANA2_Label_R2_Einheit_x.Text = "[Einheit]"
        '
        'ANA2_Label_R2
        '
        Me.ANA2_Label_R2.AutoSize = True
        Me.ANA2_Label_R2.Location = New System.Drawing.Point(6, 51)
        Me.ANA2_Label_R2.Name = "ANA2_Label_R2"
        Me.ANA2_Label_R2.Size = New System.Drawing.Size(73, 16)
        Me.ANA2_Label_R2.TabIndex = 8
        Me.ANA2_Label_R2.Text = "Parameter:"
        '
        'ANA2_txt_R2_x
        '
        Me.ANA2_txt_R2_x.Location = New System.Drawing.Point(114, 77)
        Me.ANA2_txt_R2_x.Name = "ANA2_txt_R2_x"
        Me.ANA2_txt_R2_x.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R2_x.TabIndex = 7
        '
        'ANA2_combo_R2
        '
        Me.ANA2_combo_R2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_combo_R2.FormattingEnabled = True
        Me.ANA2_combo_R2.Items.AddRange(New Object() {"frei verschieblich", "unverschieblich", "federgelagert", "vorg. Verschiebung"})
        Me.ANA2_combo_R2.Location = New System.Drawing.Point(114, 18)
        Me.ANA2_combo_R2.Name = "ANA2_combo_R2"
        Me.ANA2_combo_R2.Size = New System.Drawing.Size(159, 24)
        Me.ANA2_combo_R2.TabIndex = 6
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 21)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(102, 16)
        Me.Label10.TabIndex = 5
        Me.Label10.Text = "Randparameter:"
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.ANA2_Label_R3_Einheit_z)
        Me.TabPage5.Controls.Add(Me.ANA2_Label_R3_Einheit_y)
        Me.TabPage5.Controls.Add(Me.Label25)
        Me.TabPage5.Controls.Add(Me.Label26)
        Me.TabPage5.Controls.Add(Me.Label27)
        Me.TabPage5.Controls.Add(Me.ANA2_txt_R3_y)
        Me.TabPage5.Controls.Add(Me.ANA2_txt_R3_z)
        Me.TabPage5.Controls.Add(Me.ANA2_Label_R3_Einheit_x)
        Me.TabPage5.Controls.Add(Me.ANA2_Label_R3)
        Me.TabPage5.Controls.Add(Me.ANA2_txt_R3_x)
        Me.TabPage5.Controls.Add(Me.ANA2_Combo_R3)
        Me.TabPage5.Controls.Add(Me.Label11)
        Me.TabPage5.Location = New System.Drawing.Point(4, 25)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(424, 292)
        Me.TabPage5.TabIndex = 2
        Me.TabPage5.Text = "Rand R3"
        '
        'ANA2_Label_R3_Einheit_z
        '
        Me.ANA2_Label_R3_Einheit_z.AutoSize = True
        Me.ANA2_Label_R3_Einheit_z.Location = New System.Drawing.Point(226, 138)
        Me.ANA2_Label_R3_Einheit_z.Name = "ANA2_Label_R3_Einheit_z"
        Me.ANA2_Label_R3_Einheit_z.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R3_Einheit_z.TabIndex = 29
        Me.ANA2_Label_R3_Einheit_z.Text = "[Einheit]"
        '
        'ANA2_Label_R3_Einheit_y
        '
        Me.ANA2_Label_R3_Einheit_y.AutoSize = True
        Me.ANA2_Label_R3_Einheit_y.Location = New System.Drawing.Point(226, 109)
        Me.ANA2_Label_R3_Einheit_y.Name = "ANA2_Label_R3_Einheit_y"
        Me.ANA2_Label_R3_Einheit_y.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R3_Einheit_y.TabIndex = 28
        Me.ANA2_Label_R3_Einheit_y.Text = "[Einheit]"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(35, 138)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(73, 16)
        Me.Label25.TabIndex = 27
        Me.Label25.Text = "z-Richtung:"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(35, 109)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(73, 16)
        Me.Label26.TabIndex = 26
        Me.Label26.Text = "y-Richtung:"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(35, 80)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(73, 16)
        Me.Label27.TabIndex = 25
        Me.Label27.Text = "x-Richtung:"
        '
        'ANA2_txt_R3_y
        '
        Me.ANA2_txt_R3_y.Location = New System.Drawing.Point(114, 106)
        Me.ANA2_txt_R3_y.Name = "ANA2_txt_R3_y"
        Me.ANA2_txt_R3_y.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R3_y.TabIndex = 24
        '
        'ANA2_txt_R3_z
        '
        Me.ANA2_txt_R3_z.Location = New System.Drawing.Point(114, 135)
        Me.ANA2_txt_R3_z.Name = "ANA2_txt_R3_z"
        Me.ANA2_txt_R3_z.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R3_z.TabIndex = 23
        '
        'ANA2_Label_R3_Einheit_x
        '
        Me.ANA2_Label_R3_Einheit_x.AutoSize = True
        Me.ANA2_Label_R3_Einheit_x.Location = New System.Drawing.Point(226, 80)
        Me.ANA2_Label_R3_Einheit_x.Name = "ANA2_Label_R3_Einheit_x"
        Me.ANA2_Label_R3_Einheit_x.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_Label_R3_Einheit_x.TabIndex = 14
        Me.ANA2_Label_R3_Einheit_x.Text = "[Einheit]"
        '
        'ANA2_Label_R3
        '
        Me.ANA2_Label_R3.AutoSize = True
        Me.ANA2_Label_R3.Location = New System.Drawing.Point(6, 51)
        Me.ANA2_Label_R3.Name = "ANA2_Label_R3"
        Me.ANA2_Label_R3.Size = New System.Drawing.Size(73, 16)
        Me.ANA2_Label_R3.TabIndex = 13
        Me.ANA2_Label_R3.Text = "Parameter:"
        '
        'ANA2_txt_R3_x
        '
        Me.ANA2_txt_R3_x.Location = New System.Drawing.Point(114, 77)
        Me.ANA2_txt_R3_x.Name = "ANA2_txt_R3_x"
        Me.ANA2_txt_R3_x.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R3_x.TabIndex = 12
        '
        'ANA2_Combo_R3
        '
        Me.ANA2_Combo_R3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_R3.FormattingEnabled = True
        Me.ANA2_Combo_R3.Items.AddRange(New Object() {"frei verschieblich", "unverschieblich", "federgelagert", "vorg. Verschiebung"})
        Me.ANA2_Combo_R3.Location = New System.Drawing.Point(114, 18)
        Me.ANA2_Combo_R3.Name = "ANA2_Combo_R3"
        Me.ANA2_Combo_R3.Size = New System.Drawing.Size(159, 24)
        Me.ANA2_Combo_R3.TabIndex = 11
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 21)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(102, 16)
        Me.Label11.TabIndex = 10
        Me.Label11.Text = "Randparameter:"
        '
        'TabPage6
        '
        Me.TabPage6.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage6.Controls.Add(Me.ANA2_label_R4_Einheit_z)
        Me.TabPage6.Controls.Add(Me.ANA2_label_R4_Einheit_y)
        Me.TabPage6.Controls.Add(Me.Label28)
        Me.TabPage6.Controls.Add(Me.Label29)
        Me.TabPage6.Controls.Add(Me.Label30)
        Me.TabPage6.Controls.Add(Me.ANA2_txt_R4_y)
        Me.TabPage6.Controls.Add(Me.ANA2_txt_R4_z)
        Me.TabPage6.Controls.Add(Me.ANA2_label_R4_Einheit_x)
        Me.TabPage6.Controls.Add(Me.ANA2_label_R4)
        Me.TabPage6.Controls.Add(Me.ANA2_txt_R4_x)
        Me.TabPage6.Controls.Add(Me.ANA2_Combo_R4)
        Me.TabPage6.Controls.Add(Me.Label12)
        Me.TabPage6.Location = New System.Drawing.Point(4, 25)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(424, 292)
        Me.TabPage6.TabIndex = 3
        Me.TabPage6.Text = "Rand R4"
        '
        'ANA2_label_R4_Einheit_z
        '
        Me.ANA2_label_R4_Einheit_z.AutoSize = True
        Me.ANA2_label_R4_Einheit_z.Location = New System.Drawing.Point(226, 138)
        Me.ANA2_label_R4_Einheit_z.Name = "ANA2_label_R4_Einheit_z"
        Me.ANA2_label_R4_Einheit_z.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R4_Einheit_z.TabIndex = 38
        Me.ANA2_label_R4_Einheit_z.Text = "[Einheit]"
        '
        'ANA2_label_R4_Einheit_y
        '
        Me.ANA2_label_R4_Einheit_y.AutoSize = True
        Me.ANA2_label_R4_Einheit_y.Location = New System.Drawing.Point(226, 109)
        Me.ANA2_label_R4_Einheit_y.Name = "ANA2_label_R4_Einheit_y"
        Me.ANA2_label_R4_Einheit_y.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R4_Einheit_y.TabIndex = 37
        Me.ANA2_label_R4_Einheit_y.Text = "[Einheit]"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(35, 138)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(73, 16)
        Me.Label28.TabIndex = 36
        Me.Label28.Text = "z-Richtung:"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(35, 109)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(73, 16)
        Me.Label29.TabIndex = 35
        Me.Label29.Text = "y-Richtung:"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(35, 80)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(73, 16)
        Me.Label30.TabIndex = 34
        Me.Label30.Text = "x-Richtung:"
        '
        'ANA2_txt_R4_y
        '
        Me.ANA2_txt_R4_y.Location = New System.Drawing.Point(114, 106)
        Me.ANA2_txt_R4_y.Name = "ANA2_txt_R4_y"
        Me.ANA2_txt_R4_y.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R4_y.TabIndex = 33
        '
        'ANA2_txt_R4_z
        '
        Me.ANA2_txt_R4_z.Location = New System.Drawing.Point(114, 135)
        Me.ANA2_txt_R4_z.Name = "ANA2_txt_R4_z"
        Me.ANA2_txt_R4_z.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R4_z.TabIndex = 32
        '
        'ANA2_label_R4_Einheit_x
        '
        Me.ANA2_label_R4_Einheit_x.AutoSize = True
        Me.ANA2_label_R4_Einheit_x.Location = New System.Drawing.Point(226, 80)
        Me.ANA2_label_R4_Einheit_x.Name = "ANA2_label_R4_Einheit_x"
        Me.ANA2_label_R4_Einheit_x.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R4_Einheit_x.TabIndex = 14
        Me.ANA2_label_R4_Einheit_x.Text = "[Einheit]"
        '
        'ANA2_label_R4
        '
        Me.ANA2_label_R4.AutoSize = True
        Me.ANA2_label_R4.Location = New System.Drawing.Point(6, 51)
        Me.ANA2_label_R4.Name = "ANA2_label_R4"
        Me.ANA2_label_R4.Size = New System.Drawing.Size(73, 16)
        Me.ANA2_label_R4.TabIndex = 13
        Me.ANA2_label_R4.Text = "Parameter:"
        '
        'ANA2_txt_R4_x
        '
        Me.ANA2_txt_R4_x.Location = New System.Drawing.Point(114, 77)
        Me.ANA2_txt_R4_x.Name = "ANA2_txt_R4_x"
        Me.ANA2_txt_R4_x.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R4_x.TabIndex = 12
        '
        'ANA2_Combo_R4
        '
        Me.ANA2_Combo_R4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_R4.FormattingEnabled = True
        Me.ANA2_Combo_R4.Items.AddRange(New Object() {"frei verschieblich", "unverschieblich", "federgelagert", "vorg. Verschiebung"})
        Me.ANA2_Combo_R4.Location = New System.Drawing.Point(114, 18)
        Me.ANA2_Combo_R4.Name = "ANA2_Combo_R4"
        Me.ANA2_Combo_R4.Size = New System.Drawing.Size(159, 24)
        Me.ANA2_Combo_R4.TabIndex = 11
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 21)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 16)
        Me.Label12.TabIndex = 10
        Me.Label12.Text = "Randparameter:"
        '
        'TabPage7
        '
        Me.TabPage7.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage7.Controls.Add(Me.ANA2_label_R5_Einheit_z)
        Me.TabPage7.Controls.Add(Me.ANA2_label_R5_Einheit_y)
        Me.TabPage7.Controls.Add(Me.Label31)
        Me.TabPage7.Controls.Add(Me.Label32)
        Me.TabPage7.Controls.Add(Me.Label33)
        Me.TabPage7.Controls.Add(Me.ANA2_txt_R5_y)
        Me.TabPage7.Controls.Add(Me.ANA2_txt_R5_z)
        Me.TabPage7.Controls.Add(Me.ANA2_label_R5_Einheit_x)
        Me.TabPage7.Controls.Add(Me.ANA2_label_R5)
        Me.TabPage7.Controls.Add(Me.ANA2_txt_R5_x)
        Me.TabPage7.Controls.Add(Me.ANA2_Combo_R5)
        Me.TabPage7.Controls.Add(Me.Label13)
        Me.TabPage7.Location = New System.Drawing.Point(4, 25)
        Me.TabPage7.Name = "TabPage7"
        Me.TabPage7.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage7.Size = New System.Drawing.Size(424, 292)
        Me.TabPage7.TabIndex = 4
        Me.TabPage7.Text = "Rand R5"
        '
        'ANA2_label_R5_Einheit_z
        '
        Me.ANA2_label_R5_Einheit_z.AutoSize = True
        Me.ANA2_label_R5_Einheit_z.Location = New System.Drawing.Point(226, 138)
        Me.ANA2_label_R5_Einheit_z.Name = "ANA2_label_R5_Einheit_z"
        Me.ANA2_label_R5_Einheit_z.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R5_Einheit_z.TabIndex = 47
        Me.ANA2_label_R5_Einheit_z.Text = "[Einheit]"
        '
        'ANA2_label_R5_Einheit_y
        '
        Me.ANA2_label_R5_Einheit_y.AutoSize = True
        Me.ANA2_label_R5_Einheit_y.Location = New System.Drawing.Point(226, 109)
        Me.ANA2_label_R5_Einheit_y.Name = "ANA2_label_R5_Einheit_y"
        Me.ANA2_label_R5_Einheit_y.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R5_Einheit_y.TabIndex = 46
        Me.ANA2_label_R5_Einheit_y.Text = "[Einheit]"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(35, 138)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(73, 16)
        Me.Label31.TabIndex = 45
        Me.Label31.Text = "z-Richtung:"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(35, 109)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(73, 16)
        Me.Label32.TabIndex = 44
        Me.Label32.Text = "y-Richtung:"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(35, 80)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(73, 16)
        Me.Label33.TabIndex = 43
        Me.Label33.Text = "x-Richtung:"
        '
        'ANA2_txt_R5_y
        '
        Me.ANA2_txt_R5_y.Location = New System.Drawing.Point(114, 106)
        Me.ANA2_txt_R5_y.Name = "ANA2_txt_R5_y"
        Me.ANA2_txt_R5_y.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R5_y.TabIndex = 42
        '
        'ANA2_txt_R5_z
        '
        Me.ANA2_txt_R5_z.Location = New System.Drawing.Point(114, 135)
        Me.ANA2_txt_R5_z.Name = "ANA2_txt_R5_z"
        Me.ANA2_txt_R5_z.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R5_z.TabIndex = 41
        '
        'ANA2_label_R5_Einheit_x
        '
        Me.ANA2_label_R5_Einheit_x.AutoSize = True
        Me.ANA2_label_R5_Einheit_x.Location = New System.Drawing.Point(226, 80)
        Me.ANA2_label_R5_Einheit_x.Name = "ANA2_label_R5_Einheit_x"
        Me.ANA2_label_R5_Einheit_x.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R5_Einheit_x.TabIndex = 19
        Me.ANA2_label_R5_Einheit_x.Text = "[Einheit]"
        '
        'ANA2_label_R5
        '
        Me.ANA2_label_R5.AutoSize = True
        Me.ANA2_label_R5.Location = New System.Drawing.Point(6, 51)
        Me.ANA2_label_R5.Name = "ANA2_label_R5"
        Me.ANA2_label_R5.Size = New System.Drawing.Size(73, 16)
        Me.ANA2_label_R5.TabIndex = 18
        Me.ANA2_label_R5.Text = "Parameter:"
        '
        'ANA2_txt_R5_x
        '
        Me.ANA2_txt_R5_x.Location = New System.Drawing.Point(114, 77)
        Me.ANA2_txt_R5_x.Name = "ANA2_txt_R5_x"
        Me.ANA2_txt_R5_x.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R5_x.TabIndex = 17
        '
        'ANA2_Combo_R5
        '
        Me.ANA2_Combo_R5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_R5.FormattingEnabled = True
        Me.ANA2_Combo_R5.Items.AddRange(New Object() {"frei verschieblich", "unverschieblich", "federgelagert", "vorg. Verschiebung"})
        Me.ANA2_Combo_R5.Location = New System.Drawing.Point(114, 18)
        Me.ANA2_Combo_R5.Name = "ANA2_Combo_R5"
        Me.ANA2_Combo_R5.Size = New System.Drawing.Size(159, 24)
        Me.ANA2_Combo_R5.TabIndex = 16
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 21)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(102, 16)
        Me.Label13.TabIndex = 15
        Me.Label13.Text = "Randparameter:"
        '
        'TabPage8
        '
        Me.TabPage8.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.TabPage8.Controls.Add(Me.ANA2_label_R6_Einheit_z)
        Me.TabPage8.Controls.Add(Me.ANA2_label_R6_Einheit_y)
        Me.TabPage8.Controls.Add(Me.Label34)
        Me.TabPage8.Controls.Add(Me.Label35)
        Me.TabPage8.Controls.Add(Me.Label36)
        Me.TabPage8.Controls.Add(Me.ANA2_txt_R6_y)
        Me.TabPage8.Controls.Add(Me.ANA2_txt_R6_z)
        Me.TabPage8.Controls.Add(Me.ANA2_label_R6_Einheit_x)
        Me.TabPage8.Controls.Add(Me.ANA2_label_R6)
        Me.TabPage8.Controls.Add(Me.ANA2_txt_R6_x)
        Me.TabPage8.Controls.Add(Me.ANA2_Combo_R6)
        Me.TabPage8.Controls.Add(Me.Label14)
        Me.TabPage8.Location = New System.Drawing.Point(4, 25)
        Me.TabPage8.Name = "TabPage8"
        Me.TabPage8.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage8.Size = New System.Drawing.Size(424, 292)
        Me.TabPage8.TabIndex = 5
        Me.TabPage8.Text = "Rand R6"
        '
        'ANA2_label_R6_Einheit_z
        '
        Me.ANA2_label_R6_Einheit_z.AutoSize = True
        Me.ANA2_label_R6_Einheit_z.Location = New System.Drawing.Point(226, 138)
        Me.ANA2_label_R6_Einheit_z.Name = "ANA2_label_R6_Einheit_z"
        Me.ANA2_label_R6_Einheit_z.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R6_Einheit_z.TabIndex = 56
        Me.ANA2_label_R6_Einheit_z.Text = "[Einheit]"
        '
        'ANA2_label_R6_Einheit_y
        '
        Me.ANA2_label_R6_Einheit_y.AutoSize = True
        Me.ANA2_label_R6_Einheit_y.Location = New System.Drawing.Point(226, 109)
        Me.ANA2_label_R6_Einheit_y.Name = "ANA2_label_R6_Einheit_y"
        Me.ANA2_label_R6_Einheit_y.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R6_Einheit_y.TabIndex = 55
        Me.ANA2_label_R6_Einheit_y.Text = "[Einheit]"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(35, 138)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(73, 16)
        Me.Label34.TabIndex = 54
        Me.Label34.Text = "z-Richtung:"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(35, 109)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(73, 16)
        Me.Label35.TabIndex = 53
        Me.Label35.Text = "y-Richtung:"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(35, 80)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(73, 16)
        Me.Label36.TabIndex = 52
        Me.Label36.Text = "x-Richtung:"
        '
        'ANA2_txt_R6_y
        '
        Me.ANA2_txt_R6_y.Location = New System.Drawing.Point(114, 106)
        Me.ANA2_txt_R6_y.Name = "ANA2_txt_R6_y"
        Me.ANA2_txt_R6_y.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R6_y.TabIndex = 51
        '
        'ANA2_txt_R6_z
        '
        Me.ANA2_txt_R6_z.Location = New System.Drawing.Point(114, 135)
        Me.ANA2_txt_R6_z.Name = "ANA2_txt_R6_z"
        Me.ANA2_txt_R6_z.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R6_z.TabIndex = 50
        '
        'ANA2_label_R6_Einheit_x
        '
        Me.ANA2_label_R6_Einheit_x.AutoSize = True
        Me.ANA2_label_R6_Einheit_x.Location = New System.Drawing.Point(226, 80)
        Me.ANA2_label_R6_Einheit_x.Name = "ANA2_label_R6_Einheit_x"
        Me.ANA2_label_R6_Einheit_x.Size = New System.Drawing.Size(56, 16)
        Me.ANA2_label_R6_Einheit_x.TabIndex = 24
        Me.ANA2_label_R6_Einheit_x.Text = "[Einheit]"
        '
        'ANA2_label_R6
        '
        Me.ANA2_label_R6.AutoSize = True
        Me.ANA2_label_R6.Location = New System.Drawing.Point(6, 51)
        Me.ANA2_label_R6.Name = "ANA2_label_R6"
        Me.ANA2_label_R6.Size = New System.Drawing.Size(73, 16)
        Me.ANA2_label_R6.TabIndex = 23
        Me.ANA2_label_R6.Text = "Parameter:"
        '
        'ANA2_txt_R6_x
        '
        Me.ANA2_txt_R6_x.Location = New System.Drawing.Point(114, 77)
        Me.ANA2_txt_R6_x.Name = "ANA2_txt_R6_x"
        Me.ANA2_txt_R6_x.Size = New System.Drawing.Size(106, 23)
        Me.ANA2_txt_R6_x.TabIndex = 22
        '
        'ANA2_Combo_R6
        '
        Me.ANA2_Combo_R6.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_Combo_R6.FormattingEnabled = True
        Me.ANA2_Combo_R6.Items.AddRange(New Object() {"frei verschieblich", "unverschieblich", "federgelagert", "vorg. Verschiebung"})
        Me.ANA2_Combo_R6.Location = New System.Drawing.Point(114, 18)
        Me.ANA2_Combo_R6.Name = "ANA2_Combo_R6"
        Me.ANA2_Combo_R6.Size = New System.Drawing.Size(159, 24)
        Me.ANA2_Combo_R6.TabIndex = 21
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 21)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(102, 16)
        Me.Label14.TabIndex = 20
        Me.Label14.Text = "Randparameter:"
        '
        'PictureBox2
        '
        Me.PictureBox2.Image = CType(resources.GetObject("PictureBox2.Image"), System.Drawing.Image)
        Me.PictureBox2.Location = New System.Drawing.Point(441, 3)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(240, 150)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Button2)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 371)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(702, 44)
        Me.Panel1.TabIndex = 2
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(349, 6)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(122, 29)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Abbrechen"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(185, 6)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(122, 29)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "OK"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'ANA2_combo_Raster
        '
        Me.ANA2_combo_Raster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ANA2_combo_Raster.FormattingEnabled = True
        Me.ANA2_combo_Raster.Items.AddRange(New Object() {"1", "2", "4", "10", "20", "50"})
        Me.ANA2_combo_Raster.Location = New System.Drawing.Point(218, 46)
        Me.ANA2_combo_Raster.Name = "ANA2_combo_Raster"
        Me.ANA2_combo_Raster.Size = New System.Drawing.Size(79, 24)
        Me.ANA2_combo_Raster.TabIndex = 33
        '
        'F_ANA_Gen_Modell_Para_FEM3D_
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(708, 418)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "F_ANA_Gen_Modell_Para_FEM3D_"
        Me.Text = "F_ANA_Gen_Modell_Para_FEM3D_"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage9.ResumeLayout(False)
        Me.TabPage9.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.TabPage6.PerformLayout()
        Me.TabPage7.ResumeLayout(False)
        Me.TabPage7.PerformLayout()
        Me.TabPage8.ResumeLayout(False)
        Me.TabPage8.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage9 As TabPage
    Friend WithEvents Label21 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents Label16 As Label
    Friend WithEvents TextBox2 As TextBox
    Friend WithEvents ANA2_txt_OBFMod_Bez As TextBox
    Friend WithEvents Label15 As Label
    Friend WithEvents ANA2_combo_GradVerm As ComboBox
    Friend WithEvents Label9 As Label
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label8 As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents Label6 As Label
    Friend WithEvents Label5 As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents ANA2_txt_zMass As TextBox
    Friend WithEvents ANA2_txt_yMass As TextBox
    Friend WithEvents ANA2_txt_xMass As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents ANA2_Label_R1_Einheit_z As Label
    Friend WithEvents ANA2_Label_R1_Einheit_y As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label17 As Label
    Friend WithEvents ANA2_txt_R1_y As TextBox
    Friend WithEvents ANA2_txt_R1_z As TextBox
    Friend WithEvents ANA2_Label_R1_Einheit_x As Label
    Friend WithEvents ANA2_Label_R1 As Label
    Friend WithEvents ANA2_txt_R1_x As TextBox
    Friend WithEvents ANA2_Combo_R1 As ComboBox
    Friend WithEvents Label7 As Label
    Friend WithEvents TabPage4 As TabPage
    Friend WithEvents ANA2_Label_R2_Einheit_z As Label
    Friend WithEvents ANA2_Label_R2_Einheit_y As Label
    Friend WithEvents Label22 As Label
    Friend WithEvents Label23 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents ANA2_txt_R2_y As TextBox
    Friend WithEvents ANA2_txt_R2_z As TextBox
    Friend WithEvents ANA2_Label_R2_Einheit_x As Label
    Friend WithEvents ANA2_Label_R2 As Label
    Friend WithEvents ANA2_txt_R2_x As TextBox
    Friend WithEvents ANA2_combo_R2 As ComboBox
    Friend WithEvents Label10 As Label
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents ANA2_Label_R3_Einheit_z As Label
    Friend WithEvents ANA2_Label_R3_Einheit_y As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents ANA2_txt_R3_y As TextBox
    Friend WithEvents ANA2_txt_R3_z As TextBox
    Friend WithEvents ANA2_Label_R3_Einheit_x As Label
    Friend WithEvents ANA2_Label_R3 As Label
    Friend WithEvents ANA2_txt_R3_x As TextBox
    Friend WithEvents ANA2_Combo_R3 As ComboBox
    Friend WithEvents Label11 As Label
    Friend WithEvents TabPage6 As TabPage
    Friend WithEvents ANA2_label_R4_Einheit_z As Label
    Friend WithEvents ANA2_label_R4_Einheit_y As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents ANA2_txt_R4_y As TextBox
    Friend WithEvents ANA2_txt_R4_z As TextBox
    Friend WithEvents ANA2_label_R4_Einheit_x As Label
    Friend WithEvents ANA2_label_R4 As Label
    Friend WithEvents ANA2_txt_R4_x As TextBox
    Friend WithEvents ANA2_Combo_R4 As ComboBox
    Friend WithEvents Label12 As Label
    Friend WithEvents TabPage7 As TabPage
    Friend WithEvents ANA2_label_R5_Einheit_z As Label
    Friend WithEvents ANA2_label_R5_Einheit_y As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents ANA2_txt_R5_y As TextBox
    Friend WithEvents ANA2_txt_R5_z As TextBox
    Friend WithEvents ANA2_label_R5_Einheit_x As Label
    Friend WithEvents ANA2_label_R5 As Label
    Friend WithEvents ANA2_txt_R5_x As TextBox
    Friend WithEvents ANA2_Combo_R5 As ComboBox
    Friend WithEvents Label13 As Label
    Friend WithEvents TabPage8 As TabPage
    Friend WithEvents ANA2_label_R6_Einheit_z As Label
    Friend WithEvents ANA2_label_R6_Einheit_y As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents ANA2_txt_R6_y As TextBox
    Friend WithEvents ANA2_txt_R6_z As TextBox
    Friend WithEvents ANA2_label_R6_Einheit_x As Label
    Friend WithEvents ANA2_label_R6 As Label
    Friend WithEvents ANA2_txt_R6_x As TextBox
    Friend WithEvents ANA2_Combo_R6 As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents ANA2_combo_Raster As ComboBox
End Class
