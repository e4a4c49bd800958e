' Sets up the structural-analysis form when it loads and gives its labels, grid headers and
' tooltips text in the active language. The load handler first shows the module picture and
' project name, then hides every work panel behind an empty panel. It then writes German text
' (index 1) or English text (index 2) and refills the temperature-profile list. Last, it loads the
' RDO09 and nct parameter sets through AD_KuV. The two hover handlers read the same language
' index, so a tooltip follows whatever language the labels use.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Math
Imports AD_0

Partial Public Class F_ANA_main_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form is shown. Text is only set for Prog_SPN_index 1 or 2; any other
    ''' value leaves the designer texts in place, but the parameter loading at the end still runs.
    ''' </summary>
    Private Sub F_ANA_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Reads a fixed cell of the shared Prog_Modul_Pic table, as the trailing note asks every
        ' main dialog to do on load.
        PicBox_Modul.Image = Prog_Modul_Pic(10, 2) 'In jedem Dialog Main(Mainmenü) und Load einsetzen!
        Main_txt_Proj_akt.Text = Prog_Projekt_Name

        ' Resets the view before any text is set, so the form always opens on the empty panel with
        ' the five numbered buttons hidden.
        SELVALIO_OBF_ausblenden()

        Select Case Prog_SPN_index
            Case 1

                Me.Text = "Strukturanalyse"

                ' label_Proj.Text is assigned twice in this branch; only the later value is what
                ' the user sees.
                label_Proj.Text = "Analyse Projektdatei:"
                Main_label_MDB.Text = "Materialdatenbank:"
                label_Proj.Text = "Projektdatei:"
                ' The two checks are separate Ifs, so a Prog_Nutzer_Mod other than 1 or 2 leaves
                ' both the mode text and its picture unchanged.
                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standardanwender"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Experte"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                GroupBox_KAufbau.Text = "Konstruktionsaufbau"
                Label_Dicke_OBB.Text = "Mindestdicke des frostsicheren Oberbaus:"
                Button_KAufbau_Bearbeiten.Text = "Konstruktionsaufbau bearbeiten"
                DataGrid_KAufbau.Columns.Item(0).HeaderText = "Schicht.-Nr."
                DataGrid_KAufbau.Columns.Item(1).HeaderText = "Mat.-Zuord."
                DataGrid_KAufbau.Columns.Item(2).HeaderText = "Kennung"
                DataGrid_KAufbau.Columns.Item(3).HeaderText = "Dicke [mm]"
                DataGrid_Schichtenverbund.Columns.Item(0).HeaderText = "Schicht.-Verb."

                GroupBox_Vorschau.Text = "Vorschau"
                Button_SubBearbeiten.Text = "Subschichtenmodell bearbeiten"
                DataGrid_Subschichten.Columns.Item(0).HeaderText = "Schicht.-Nr."
                DataGrid_Subschichten.Columns.Item(1).HeaderText = "Mat.-Zuord."
                DataGrid_Subschichten.Columns.Item(2).HeaderText = "Kennung"
                DataGrid_Subschichten.Columns.Item(3).HeaderText = "Dicke [mm]"
                DataGrid_Subschichten.Columns.Item(4).HeaderText = "S Dicke [mm]"
                DataGrid_Subschichten.Columns.Item(5).HeaderText = "Verb.-Faktor"
                DataGrid_Subschichten.Columns.Item(6).HeaderText = "Querdehnz."

                GroupBox_TempProfil.Text = "Temperaturprofil"
                Label_TProfil.Text = "Temperaturprofil nach:"
                ' Clearing the selection and then the items lets the list be rebuilt on every load
                ' without duplicate entries. The trailing numbers give each entry's position in
                ' the list.
                Combo_TProfil.SelectedIndex = -1
                Combo_TProfil.Items.Clear()
                Combo_TProfil.Items.Add("RDO Asphalt XX (ncT's)")   '0
                Combo_TProfil.Items.Add("RDO Asphalt 09")           '1
                Combo_TProfil.Items.Add("T konstant")               '2
                Label_TOF.Text = "Oberflächentemperatur:"
                Label_Auswahl_TProfil.Text = "Auswahl T.-Profil:"
                ' Only the selection is reset here; the items of this second combo box are not
                ' touched.
                Combo_Auswahl_TProfil.SelectedIndex = -1

                ANA_DataGrid_TProfil.Columns.Item(0).HeaderText = "S.-Nr."
                ANA_DataGrid_TProfil.Columns.Item(1).HeaderText = "Mat.-Zuord."
                ANA_DataGrid_TProfil.Columns.Item(2).HeaderText = "Kennung"
                ' This replaces the "Temperaturprofil" caption set a few lines above, so the group
                ' box shows this text.
                GroupBox_TempProfil.Text = "T.-Profil aktualisieren"

            ' Mirrors case 1 with English text. The grid columns are addressed by the same
            ' indices, so both branches must keep the same column order.
            Case 2

                Me.Text = "Structural analysis"

                label_Proj.Text = "Analysis project file:"
                Main_label_MDB.Text = "Material database:"
                label_Proj.Text = "Project file:"

                If Prog_Nutzer_Mod = 1 Then
                    Main_txt_BMod.Text = "Standard User"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 1)
                End If
                If Prog_Nutzer_Mod = 2 Then
                    Main_txt_BMod.Text = "Expert"
                    Main_PicBox_BMod.Image = Prog_Modul_Pic(0, 2)
                End If

                GroupBox_KAufbau.Text = "Construction design"
                Label_Dicke_OBB.Text = "Min. thickness of frost-resistant structure:"
                Button_KAufbau_Bearbeiten.Text = "Edit construction design"
                DataGrid_KAufbau.Columns.Item(0).HeaderText = "Layer.-Nr."
                DataGrid_KAufbau.Columns.Item(1).HeaderText = "Mat.-assign."
                DataGrid_KAufbau.Columns.Item(2).HeaderText = "Type"
                DataGrid_KAufbau.Columns.Item(3).HeaderText = "Thick. [mm]"
                DataGrid_Schichtenverbund.Columns.Item(0).HeaderText = "Layer bond"

                GroupBox_Vorschau.Text = "Preview"
                Button_SubBearbeiten.Text = "Edit sublayer model"
                DataGrid_Subschichten.Columns.Item(0).HeaderText = "Layer.-Nr."
                DataGrid_Subschichten.Columns.Item(1).HeaderText = "Mat.-assign."
                DataGrid_Subschichten.Columns.Item(2).HeaderText = "Type"
                DataGrid_Subschichten.Columns.Item(3).HeaderText = "Thick. [mm]"
                DataGrid_Subschichten.Columns.Item(4).HeaderText = "S Thick. [mm]"
                DataGrid_Subschichten.Columns.Item(5).HeaderText = "Bond factor"
                DataGrid_Subschichten.Columns.Item(6).HeaderText = "Poi. ratio"

                GroupBox_TempProfil.Text = "Temperature gradient"
                Label_TProfil.Text = "T.-gradient according to:"
                ' The English list is added in the same order as the German one, so an entry keeps
                ' the same index in either language.
                Combo_TProfil.SelectedIndex = -1
                Combo_TProfil.Items.Clear()
                Combo_TProfil.Items.Add("RDO Asphalt XX (ncT's)")   '0
                Combo_TProfil.Items.Add("RDO Asphalt 09")           '1
                Combo_TProfil.Items.Add("T constant")               '2
                Label_TOF.Text = "Surface temperature:"
                Label_Auswahl_TProfil.Text = "Select T.-gradient:"
                Combo_Auswahl_TProfil.SelectedIndex = -1

                ANA_DataGrid_TProfil.Columns.Item(0).HeaderText = "L.-Nr."
                ANA_DataGrid_TProfil.Columns.Item(1).HeaderText = "Mat.-assign."
                ANA_DataGrid_TProfil.Columns.Item(2).HeaderText = "Type"
                ' As in the German branch, this overwrites the caption set earlier in this case.
                GroupBox_TempProfil.Text = "Refresh T.-gradient"
        End Select
        '--------------------------------------------------------------------------
        AD_KuV.AD_KuV_main.KuV_RDO09_para_laden()
        ' Runs after the Select for every language value. The RDO09 set is loaded before the nct
        ' set.
        AD_KuV.AD_KuV_main.KuV_nct_para_laden()
    End Sub
    ''' <summary>
    ''' Hides the five numbered buttons and the five work panels and shows only Panel_Leer. The load
    ''' handler calls this before any other panel is shown.
    ''' </summary>
    Sub SELVALIO_OBF_ausblenden()
        Button1.Visible = False
        Button2.Visible = False
        Button3.Visible = False
        Button4.Visible = False
        Button5.Visible = False

        Panel_Leer.Visible = True

        Panel_1_KAufbau.Visible = False
        Panel_2_SubSModell.Visible = False
        Panel_3_TempVerlauf.Visible = False
        Panel_4a_OFM_FEM3D.Visible = False
        Panel_5a_Modell_FEM3D.Visible = False

    End Sub
    ''' <summary>
    ''' Shows the tooltip on the shared tt control each time the pointer rests on the back picture.
    ''' </summary>
    Private Sub PicBox_Back_MOver(ByVal sender As Object, ByVal e As EventArgs) Handles PicBox_Back.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
            Case 2
                tt.Show("back to modul selection", PicBox_Back)
            ' Unlike the load handler, which sets no text for other index values, this falls back
            ' to the German text.
            Case Else
                tt.Show("zurück zur Modulauswahl", PicBox_Back)
        End Select
    End Sub
    ''' <summary>
    ''' Works like the back-button tooltip, with the same German fallback for index values other
    ''' than 1 or 2.
    ''' </summary>
    Private Sub PicBox_New_MOver(ByVal sender As Object, ByVal e As EventArgs) Handles PicBox_New.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("neue Berechnungsdatei", PicBox_New)
            Case 2
                tt.Show("new file for calculation", PicBox_New)
            Case Else
                tt.Show("neue Berechnungsdatei", PicBox_New)
        End Select
    End Sub

End Class
