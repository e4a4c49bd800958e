' Prepares the asphalt tools form when it loads. It first switches every caption, tab title and
' the mix-type list to German or English, then builds two small input grids. Each grid has a grey,
' read-only caption column and a row of fixed temperatures, and leaves the second row open for the
' user to type the matching stiffness modulus or cryogenic stress values. The language index is
' not declared in this class, and MDB_ParaBeschriftung_setzen is called only after the labels and
' grids are in place. The Imports line lets module members be named here without qualification.
Imports AD_0.Mod_0

Partial Public Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Runs on each form load. The captions are set before the grids are built, and nothing here
    ''' fills the data cells of row 1 in either grid.
    ''' </summary>
    Private Sub F_MDB_Tools_ASP__Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Only 1 (German) and 2 (English) are handled. Any other value skips the whole Select, so
        ' the form keeps its designer captions and combo items.
        Select Case Prog_SPN_index

            Case 1
                Me.Text = "Tools für Asphalt"
                Label_AMischgutArt.Text = "Asphaltmischgutart:"
                Label_MatBez.Text = "Materialauswahl:"
                Label_SteifPara.Text = "Parameter Hauptkurve"
                Label_ErmPara.Text = "Parameter Ermüdungsfunktion"
                Label_KaeltePara.Text = "Parameter Kälteverhalten"
                ' Tab pages are addressed by position, so stiffness, fatigue and low temperature
                ' must stay at indices 0, 1 and 2. With fewer than three pages, the load throws.
                TabControl1.TabPages.Item(0).Text = "Steifigkeit"
                TabControl1.TabPages.Item(1).Text = "Ermüdung"
                TabControl1.TabPages.Item(2).Text = "Kälteverhalten"

                Label_EWSteif.Text = "Einzelwertdarstellung"
                Label_FSteif.Text = "Frequenz:"
                Label_TSteif.Text = "Temperatur:"
                Label_Hauptkurve.Text = "Hauptkurve"
                Label_ETF.Text = "Steifigkeitsmodul-Temperatur-Funktion"
                Label_ErmF.Text = "Ermüdungsfunktion"
                Label_EWErm.Text = "Einzelwertdarstellung"
                Label_elAnfD.Text = "elast. Anf.-Dehn."
                Label_KaelteV.Text = "Kälteverhalten"
                Label_EWKaelte.Text = "Einzelwertdarstellung"
                Label_TKaelte.Text = "Temperatur:"
                Label_fKaelte.Text = "Frequenz:"
                Label_kryoSp.Text = "kryog. Spannung:"
                Label_kryoDehn.Text = "kryog. Dehnung:"

                ' The list is cleared before filling so a repeated load does not add duplicates.
                ' Both language cases add the three layers in the same order, so indices 0, 1 and
                ' 2 mean surface, binder and base layer whichever language is active.
                MDB_Combo_Mat_MGA.Items.Clear()
                MDB_Combo_Mat_MGA.Items.Add("Asphaltdeckschicht")
                MDB_Combo_Mat_MGA.Items.Add("Asphaltbinderschicht")
                MDB_Combo_Mat_MGA.Items.Add("Asphalttragschicht")

                Label_Stuetzstellen_ET.Text = "Stützstellen für E-T-Funktion"
                Label_Stuetzstellen_kryo.Text = "Stützstellen für kryogene Spannung"

            ' English counterpart of case 1. It sets the same controls as case 1, so changing the
            ' index changes all these captions together.
            Case 2
                Me.Text = "Tools for asphalt"
                Label_AMischgutArt.Text = "Asphalt mix type:"
                Label_MatBez.Text = "Material selection:"
                Label_SteifPara.Text = "Parameter mastercurve"
                Label_ErmPara.Text = "Parameter fatigue function"
                Label_KaeltePara.Text = "Parameter behaviour at low temperature"
                TabControl1.TabPages.Item(0).Text = "Stiffness"
                TabControl1.TabPages.Item(1).Text = "Fatigue"
                TabControl1.TabPages.Item(2).Text = "Behaviour at low temperature"

                Label_EWSteif.Text = "Single value calculation"
                Label_FSteif.Text = "Frequency:"
                Label_TSteif.Text = "Temperature:"
                Label_Hauptkurve.Text = "Mastercurve"
                Label_ETF.Text = "Steffnessmodulus-Temperature-Function"
                Label_ErmF.Text = "Fatigue function"
                Label_EWErm.Text = "Single value calculationg"
                Label_elAnfD.Text = "elast.strain"
                Label_KaelteV.Text = "Behaviour at low temperature"
                Label_EWKaelte.Text = "Single value calculation"
                Label_TKaelte.Text = "Temperature:"
                Label_fKaelte.Text = "Frequency:"
                Label_kryoSp.Text = "cryog. stress:"
                Label_kryoDehn.Text = "cryog. strain:"

                ' Same order as the German list, so code that compares SelectedIndex rather than
                ' the item text keeps working after a language switch.
                MDB_Combo_Mat_MGA.Items.Clear()
                MDB_Combo_Mat_MGA.Items.Add("Asphalt surface layer")
                MDB_Combo_Mat_MGA.Items.Add("Asphalt binder layer")
                MDB_Combo_Mat_MGA.Items.Add("Asphalt base layer")

                Label_Stuetzstellen_ET.Text = "Support points for E-T-Function"
                Label_Stuetzstellen_kryo.Text = "Support points for cryogenic stress"

        End Select

        'Tabelle erstellen für Steifigkeit (CTIPCREEP)
        MDB_ASP_DataGrid_StSt_Steif.RowCount = 2
        ' Column 0 holds the row captions and columns 1 to 8 hold eight fixed temperatures from
        ' -20 to 50 °C. Row 0 is the temperature row and row 1 takes the stiffness modulus for
        ' each temperature.
        MDB_ASP_DataGrid_StSt_Steif.ColumnCount = 9
        'Tabelle Temperatur
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(0).Value = "T [°C]"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        ' Caption cells are grey and read-only, leaving the data cells of row 1 as the only ones
        ' meant for input.
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(0).ReadOnly = True
        'Tabelle Kriechmodul
        MDB_ASP_DataGrid_StSt_Steif.Rows(1).Cells(0).Value = "E [N/mm²]"
        MDB_ASP_DataGrid_StSt_Steif.Rows(1).Cells(0).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(1).Cells(0).ReadOnly = True
        'bearbeiten der Tabellengröße
        MDB_ASP_DataGrid_StSt_Steif.Columns(0).Width = 80
        ' Each temperature cell gets the same grey, read-only treatment as the captions. The
        ' values are stored as strings, so code reading them must parse them. The spacing is
        ' uneven: 10 °C steps from -20 to 10, 5 °C steps up to 20, then 15 °C steps to 50.
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(1).Value = "-20"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(1).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(1).ReadOnly = True
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(2).Value = "-10"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(2).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(2).ReadOnly = True
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(3).Value = "0"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(3).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(3).ReadOnly = True
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(4).Value = "10"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(4).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(4).ReadOnly = True
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(5).Value = "15"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(5).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(5).ReadOnly = True
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(6).Value = "20"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(6).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(6).ReadOnly = True
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(7).Value = "35"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(7).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(7).ReadOnly = True
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(8).Value = "50"
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(8).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_Steif.Rows(0).Cells(8).ReadOnly = True

        'Tabelle erstellen für Kälteverhalten (kryog. Spannung/Stützstellen für kryog. Spannung)
        MDB_ASP_DataGrid_StSt_kryo.RowCount = 2
        ' A caption column plus seven temperatures from -20 to 20 °C. Row 1 takes the cryogenic
        ' stress at each of them.
        MDB_ASP_DataGrid_StSt_kryo.ColumnCount = 8
        'Tabelle Temperatur
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(0).Value = "T [°C]"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(0).ReadOnly = True
        'Tabelle kryogene Spannung
        MDB_ASP_DataGrid_StSt_kryo.Rows(1).Cells(0).Value = "σ(cry) [N/mm²]"
        MDB_ASP_DataGrid_StSt_kryo.Rows(1).Cells(0).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(1).Cells(0).ReadOnly = True
        'bearbeiten der Tabellengröße
        MDB_ASP_DataGrid_StSt_kryo.Columns(0).Width = 100
        ' The steps are 5 °C from -20 to 5, then one jump of 15 °C to 20 in column 7, the only
        ' wider interval in this grid.
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(1).Value = "-20"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(1).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(1).ReadOnly = True
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(2).Value = "-15"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(2).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(2).ReadOnly = True
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(3).Value = "-10"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(3).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(3).ReadOnly = True
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(4).Value = "-5"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(4).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(4).ReadOnly = True
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(5).Value = "0"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(5).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(5).ReadOnly = True
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(6).Value = "5"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(6).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(6).ReadOnly = True
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(7).Value = "20"
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(7).Style.BackColor = Color.LightGray
        MDB_ASP_DataGrid_StSt_kryo.Rows(0).Cells(7).ReadOnly = True

        ' Called last, after the language branch and both grid setups, so nothing above overwrites
        ' what it sets.
        MDB_ParaBeschriftung_setzen()

    End Sub

End Class
