<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_ANA_main_
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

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

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel_Status As TableLayoutPanel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents PicBox_Modul As PictureBox
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Panel_Statusbox As Panel
    Friend WithEvents Label3 As Label
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents Label109 As Label
    Friend WithEvents Statusbox As TextBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents Main_txt_Proj_akt As TextBox
    Friend WithEvents label_Proj As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents Panel_Status As Panel
    Friend WithEvents Main_txt_BMod As Label
    Friend WithEvents Main_PicBox_BMod As PictureBox
    Friend WithEvents Main_label_BMod As Label
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents Button3 As Button
    Friend WithEvents Button2 As Button
    Friend WithEvents Button1 As Button
    Friend WithEvents Panel_ANA_Main As Panel
    Friend WithEvents Panel_Leer As Panel
    Friend WithEvents Panel_Menue As Panel
    Friend WithEvents PicBox_Back As PictureBox
    Friend WithEvents PicBox_Help As PictureBox
    Friend WithEvents PicBox_open As PictureBox
    Friend WithEvents PicBox_Print As PictureBox
    Friend WithEvents PicBox_Calc As PictureBox
    Friend WithEvents PicBox_Save As PictureBox
    Friend WithEvents PicBox_New As PictureBox
    Friend WithEvents DateiToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents NeuToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ÖffnenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpeichernToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SpeichernUnterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungDurchführenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BerechnungsparameterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Panel_1_KAufbau As Panel
    Friend WithEvents GroupBox_Vorschau As GroupBox
    Friend WithEvents Picbox_Vorschau As PictureBox
    Friend WithEvents GroupBox_KAufbau As GroupBox
    Friend WithEvents DataGrid_Schichtenverbund As DataGridView
    Friend WithEvents Column3 As DataGridViewComboBoxColumn
    Friend WithEvents Button_KAufbau_Bearbeiten As Button
    Friend WithEvents Label315 As Label
    Friend WithEvents DataGrid_KAufbau As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents TextBox_Dicke_OBB As TextBox
    Friend WithEvents Label_Dicke_OBB As Label
    Friend WithEvents Main_txt_MDB As TextBox
    Friend WithEvents Main_label_MDB As Label
    Friend WithEvents Panel_2_SubSModell As Panel
    Friend WithEvents DataGrid_Subschichten As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewComboBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents Button_SubBearbeiten As Button
    Friend WithEvents Panel_3_TempVerlauf As Panel
    Friend WithEvents GroupBox_TempProfil As GroupBox
    Friend WithEvents Label_TOF As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TextBox_TOF As TextBox
    Friend WithEvents Combo_Auswahl_TProfil As ComboBox
    Friend WithEvents Label_TProfil As Label
    Friend WithEvents Label_Auswahl_TProfil As Label
    Friend WithEvents Combo_TProfil As ComboBox
    Friend WithEvents ANA_DataGrid_TProfil As DataGridView
    Friend WithEvents DataGridViewTextBoxColumn59 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn60 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn61 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As DataGridViewTextBoxColumn
    Friend WithEvents Button_TProfil_aktualisieren As Button
    Friend WithEvents Button4 As Button
    Friend WithEvents Panel_4a_OFM_FEM3D As Panel
    Friend WithEvents GenerierungModellToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BelastungGenerierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ModellparameterToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents BelastungEinfügenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents PicBox_OBF As PictureBox
    Friend WithEvents OBFModellVernetzenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Button5 As Button
    Friend WithEvents Panel_5a_Modell_FEM3D As Panel
    Friend WithEvents PicBox_FEM3D As PictureBox
    Friend WithEvents ModellGenerierenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents ErgebnisdarstellungToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents DAusgabeToolStripMenuItem As ToolStripMenuItem

    Private tt As New ToolTip()

End Class
