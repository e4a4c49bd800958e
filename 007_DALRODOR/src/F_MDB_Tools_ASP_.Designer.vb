<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label_MatBez As System.Windows.Forms.Label
    Friend WithEvents MDB_Combo_Mat_Bez As System.Windows.Forms.ComboBox
    Friend WithEvents MDB_ASP_DataGrid_kryo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MDB_ASP_DataGrid_Erm As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents MDB_ASP_DataGrid_Steif As System.Windows.Forms.DataGridView
    Friend WithEvents Column6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label_KaeltePara As System.Windows.Forms.Label
    Friend WithEvents Label_ErmPara As System.Windows.Forms.Label
    Friend WithEvents Label_SteifPara As System.Windows.Forms.Label
    Friend WithEvents Label_AMischgutArt As System.Windows.Forms.Label
    Friend WithEvents MDB_Combo_Mat_MGA As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents MDB_Button_akt As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_x As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_E As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_f As System.Windows.Forms.TextBox
    Friend WithEvents Label_FSteif As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_T As System.Windows.Forms.TextBox
    Friend WithEvents Label_TSteif As System.Windows.Forms.Label
    Friend WithEvents Label_EWSteif As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents MDB_txt_F_ASP As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label_ETF As System.Windows.Forms.Label
    Friend WithEvents MDB_Chart2_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents MDB_Chart1_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_Hauptkurve As System.Windows.Forms.Label
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents MDB_Button_akt_Erm As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_Erm_NMakro As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_Erm_elAnfD As System.Windows.Forms.TextBox
    Friend WithEvents Label_elAnfD As System.Windows.Forms.Label
    Friend WithEvents Label_EWErm As System.Windows.Forms.Label
    Friend WithEvents MDB_Chart3_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents Label_ErmF As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_kryo_f As System.Windows.Forms.TextBox
    Friend WithEvents Label_fKaelte As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label_kryoDehn As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_kryo_eps As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents MDB_Button_akt_kryo As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_kryo_E As System.Windows.Forms.TextBox
    Friend WithEvents Label_kryoSp As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_kryo_sigma As System.Windows.Forms.TextBox
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_txt_kryo_T As System.Windows.Forms.TextBox
    Friend WithEvents Label_TKaelte As System.Windows.Forms.Label
    Friend WithEvents Label_EWKaelte As System.Windows.Forms.Label
    Friend WithEvents Label_KaelteV As System.Windows.Forms.Label
    Friend WithEvents MDB_Chart4_ASP As System.Windows.Forms.DataVisualization.Charting.Chart
    Friend WithEvents MDB_ASP_DataGrid_StSt_Steif As System.Windows.Forms.DataGridView
    Friend WithEvents Column1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Column9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label_Stuetzstellen_ET As System.Windows.Forms.Label
    Friend WithEvents MDB_ASP_DataGrid_StSt_kryo As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Label_Stuetzstellen_kryo As System.Windows.Forms.Label
End Class
