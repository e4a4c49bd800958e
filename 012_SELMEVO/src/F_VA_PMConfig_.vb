' Lets the user pick a testing-machine configuration from a global or local list, shows its
' settings read-only, and offers edit, add, delete and copy actions on it. Choosing a scope in
' Combo_PM_local_global loads that scope's configurations into Combo_PM_Bez. Choosing an entry
' there first builds the measurement grid rows (VA_config_tab_erstellen) and then fills in their
' values (VA_PM_config_tab_fuellen). Row 0 of the VA_PM_config table carries state between calls:
' columns 1–3 hold the confirmed selection and columns 4–6 pass scope, name and position to the
' edit, add, delete and copy routines. Prog_SPN_index picks German (1) or English (2) texts
' throughout.
Imports System.Windows.Forms
Imports AD_0

Public Class F_VA_PMConfig_
    ''' <summary>
    ''' A single ToolTip is reused by all four icon hover handlers, so each Show call replaces
    ''' whatever text was shown before.
    ''' </summary>
    Dim tt As New ToolTip
    ''' <summary>
    ''' Language values other than 1 or 2 match no case, so the designer texts stay as they are; the
    ''' selection restore at the end runs either way.
    ''' </summary>
    Private Sub F_VA_PMConfig__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Auswahl der Prüfmaschinenkonfiguration"
                Label_PM_local_global.Text = "PM Konfiguration:"

                Label_PMConfig.Text = "Konfigurationsauswahl:"
                Label_Trennzeichen.Text = "Trennzeichen in txt-Datei:"
                Label_VDabZ.Text = "Versuchsdaten ab Zeile:"
                Label_AnzSp.Text = "Anzahl Spalten:"
                Label_MBvert.Text = "Messbasis Vertikalmesssystem:"
                Label_MBhoriz.Text = "Messbasis Horizontalmessystem:"
                VA_PM_Wille_check.Text = "Geosys Version 8.7.8.9 und höher"
                ' Item position decides the stored scope number: position 0 (global) becomes 1 and
                ' position 1 (local) becomes 2, because the handlers use SelectedIndex + 1.
                Combo_PM_local_global.Items.Clear()
                Combo_PM_local_global.Items.Add("global")
                Combo_PM_local_global.Items.Add("lokal")
                ' The order of the separator items must stay the same in both languages, because
                ' fuellen selects by position: stored value 1 is Tab, 2 Semicolon, 3 Comma and 4
                ' Space.
                VA_PM_TZei_combo.Items.Clear()
                VA_PM_TZei_combo.Items.Add("Tabulator")
                VA_PM_TZei_combo.Items.Add("Semikolon")
                VA_PM_TZei_combo.Items.Add("Komma")
                VA_PM_TZei_combo.Items.Add("Leerzeichen")
                ' This grid always has two rows whose name cells are locked; only cell 1 (File
                ' Index) is later written by fuellen or cleared by the checkbox handler.
                VA_PM_DataGrid_Wille.Columns(0).HeaderText = "Datenbezeichnung"
                VA_PM_DataGrid_Wille.Columns(1).HeaderText = "File Index"
                VA_PM_DataGrid_Wille.RowCount = 2
                VA_PM_DataGrid_Wille.Rows(0).Cells(0).Value = "Probekörperdaten"
                VA_PM_DataGrid_Wille.Rows(0).Cells(0).ReadOnly = True
                VA_PM_DataGrid_Wille.Rows(1).Cells(0).Value = "Versuchsdaten"
                VA_PM_DataGrid_Wille.Rows(1).Cells(0).ReadOnly = True
                VA_PM_DataGrid.Columns(0).HeaderText = "Messgröße"
                VA_PM_DataGrid.Columns(1).HeaderText = "Einheit"
                VA_PM_DataGrid.Columns(2).HeaderText = "Spalte in txt"
                VA_PM_DataGrid.Columns(3).HeaderText = "Korr.-Faktor"
            Case 2
                Me.Text = "Testing device selection"
                Label_PM_local_global.Text = "TD configuration:"
                Label_PMConfig.Text = "Select configuration:"
                Label_Trennzeichen.Text = "Separator in txt-File:"
                Label_VDabZ.Text = "Test data at row:"
                Label_AnzSp.Text = "Number columns:"
                Label_MBvert.Text = "Measurement base vertical:"
                Label_MBhoriz.Text = "Measurement base horizontal:"
                VA_PM_Wille_check.Text = "Geosys Version 8.7.8.9 or greater"
                Combo_PM_local_global.Items.Clear()
                Combo_PM_local_global.Items.Add("global")
                Combo_PM_local_global.Items.Add("local")
                VA_PM_TZei_combo.Items.Clear()
                VA_PM_TZei_combo.Items.Add("Tab stop")
                VA_PM_TZei_combo.Items.Add("Semicolon")
                VA_PM_TZei_combo.Items.Add("Comma")
                VA_PM_TZei_combo.Items.Add("Space")
                VA_PM_DataGrid_Wille.Columns(0).HeaderText = "Data name"
                VA_PM_DataGrid_Wille.Columns(1).HeaderText = "File Index"
                VA_PM_DataGrid_Wille.RowCount = 2
                VA_PM_DataGrid_Wille.Rows(0).Cells(0).Value = "Test samples data"
                VA_PM_DataGrid_Wille.Rows(0).Cells(0).ReadOnly = True
                VA_PM_DataGrid_Wille.Rows(1).Cells(0).Value = "Test data"
                VA_PM_DataGrid_Wille.Rows(1).Cells(0).ReadOnly = True
                VA_PM_DataGrid.Columns(0).HeaderText = "Measured value"
                VA_PM_DataGrid.Columns(1).HeaderText = "Unit"
                VA_PM_DataGrid.Columns(2).HeaderText = "Col. in txt"
                VA_PM_DataGrid.Columns(3).HeaderText = "Corr.-Factor"
        End Select
        ' A nonzero VA_PM_config(0, 3) marks an earlier confirmed selection. The scope must be set
        ' first, because its SelectedIndexChanged handler fills Combo_PM_Bez; only then does the
        ' entry index exist. Example: (0,1)=2 and (0,3)=3 select "local" and then its third entry.
        If VA_PM_config(0, 3) <> 0 Then
            Combo_PM_local_global.SelectedIndex = VA_PM_config(0, 1) - 1
            Combo_PM_Bez.SelectedIndex = VA_PM_config(0, 3) - 1
        End If
    End Sub
    ''' <summary>
    ''' Each hover handler shows the German text for any language value except 2.
    ''' </summary>
    Private Sub PicBox_PMCEdit_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_PMCEdit.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("bearbeiten", PicBox_PMCEdit)
            Case 2
                tt.Show("Edit", PicBox_PMCEdit)
            Case Else
                tt.Show("bearbeiten", PicBox_PMCEdit)
        End Select
    End Sub
    Private Sub PicBox_PMCNew_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_PMCNew.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("hinzufügen", PicBox_PMCNew)
            Case 2
                tt.Show("Add", PicBox_PMCNew)
            Case Else
                tt.Show("hinzufügen", PicBox_PMCNew)
        End Select
    End Sub
    Private Sub PicBox_PMCDel_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_PMCDelete.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("löschen", PicBox_PMCDelete)
            Case 2
                tt.Show("Delete", PicBox_PMCDelete)
            Case Else
                tt.Show("löschen", PicBox_PMCDelete)
        End Select
    End Sub
    Private Sub PicBox_PMCCopy_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_PMCCopy.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("kopieren", PicBox_PMCCopy)
            Case 2
                tt.Show("Copy", PicBox_PMCCopy)
            Case Else
                tt.Show("kopieren", PicBox_PMCCopy)
        End Select
    End Sub
    ''' <summary>
    ''' Reloads the configuration list for the chosen scope and keeps any earlier confirmed
    ''' selection in row 0 of VA_PM_config.
    ''' </summary>
    Private Sub Combo_PM_local_global_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_PM_local_global.SelectedIndexChanged
        Dim temp_n, temp_3 As Integer
        Dim temp_w(3), z As Object
        ' Keep a copy of the confirmed selection before the load. When nothing was confirmed,
        ' temp_w(3) stays Nothing, and the later "> 0" test is then false.
        If VA_PM_config(0, 3) > 0 Then
            temp_w(1) = VA_PM_config(0, 1)
            temp_w(2) = VA_PM_config(0, 2)
            temp_w(3) = VA_PM_config(0, 3)
        End If
        ' A cleared scope combo (SelectedIndex -1) gives 0, and the method then does nothing.
        temp_n = Combo_PM_local_global.SelectedIndex + 1
        If temp_n <> 0 Then
            temp_3 = 0
            ' A nonzero temp_3 after the call means loading failed. If an entry was selected,
            ' resetting it fires the Bez handler with 0, which empties the grid and the fields
            ' before the list is cleared.
            VA_config_oeffnen(temp_n, temp_3)
            If temp_3 <> 0 Then
                Combo_PM_Bez.SelectedIndex = -1
                Combo_PM_Bez.Items.Clear()
                Exit Sub
            End If
            ' The list is rebuilt only when this second load also returns 0 in temp_3.
            VA_config_Zuord_oeffnen(temp_n, temp_3)
            If temp_3 = 0 Then
                Combo_PM_Bez.Items.Clear()
                ' VA_PM_config(0, 0) holds the entry count, and rows 1 to count hold each name in
                ' column 1. Combo position p therefore maps to table row p + 1.
                For z = 1 To VA_PM_config(0, 0)
                    Combo_PM_Bez.Items.Add(VA_PM_config(z, 1))
                Next
                ' Selecting the first entry fires Combo_PM_Bez_SelectedIndexChanged, which builds
                ' and fills the grid for table row 1.
                If VA_PM_config(0, 0) > 0 Then
                    Combo_PM_Bez.SelectedIndex = 0
                End If
                ' The saved row-0 values are written back only when the reloaded scope is the one
                ' they belong to. Switching to the other scope leaves row 0 as the load left it.
                If temp_w(3) > 0 Then
                    If temp_w(1) = temp_n Then
                        VA_PM_config(0, 1) = temp_w(1)
                        VA_PM_config(0, 2) = temp_w(2)
                        VA_PM_config(0, 3) = temp_w(3)
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' The order matters: erstellen sets the grid's row count and names, and fuellen writes into
    ''' those rows by index. Calling fuellen first would address rows that do not exist yet. With no
    ''' entry selected, temp_m is 0 and both methods take their clearing branch.
    ''' </summary>
    Private Sub Combo_PM_Bez_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_PM_Bez.SelectedIndexChanged
        Dim temp_m As Integer
        temp_m = Combo_PM_Bez.SelectedIndex + 1
        VA_config_tab_erstellen(temp_m)
        VA_PM_config_tab_fuellen(temp_m)
    End Sub
    ''' <summary>
    ''' Builds the read-only grid rows (name, unit, blank column, factor 1) for one configuration.
    ''' The layout comes from its vertical system code in column 5 and its horizontal system code in
    ''' column 7. A configuration number of 0 just empties the grid.
    ''' </summary>
    Public Sub VA_config_tab_erstellen(ByVal temp_PMC_Nr As Integer)
        Dim temp_n(8), temp_ND, temp_s As Integer
        Dim temp_data1(1, 5) As Object
        If temp_PMC_Nr = 0 Then
            VA_PM_DataGrid.RowCount = 0
            Exit Sub
        End If
        ' Row count is 4 fixed rows plus the rows for the vertical code (1→7, 2/4→2, 3/5→3, 6→4,
        ' 7→4) plus the rows for the horizontal code (1→9, 2/4→2, 3/5→3, 6→2). Example: vertical 3
        ' with horizontal 1 gives 4 + 3 + 9 = 16. Any other code adds no rows.
        temp_ND = 4
        temp_n(5) = VA_PM_config(temp_PMC_Nr, 5)
        temp_n(7) = VA_PM_config(temp_PMC_Nr, 7)
        If temp_n(5) > 0 Then
            If temp_n(5) = 1 Then
                temp_ND = temp_ND + 7
            End If
            If (temp_n(5) = 2 Or temp_n(5) = 4) Then
                temp_ND = temp_ND + 2
            End If
            If (temp_n(5) = 3 Or temp_n(5) = 5) Then
                temp_ND = temp_ND + 3
            End If
            If temp_n(5) = 6 Then
                temp_ND = temp_ND + 4
            End If
            If temp_n(5) = 7 Then
                temp_ND = temp_ND + 4
            End If
        End If
        If temp_n(7) > 0 Then
            If temp_n(7) = 1 Then
                temp_ND = temp_ND + 9
            End If
            If (temp_n(7) = 2 Or temp_n(7) = 4) Then
                temp_ND = temp_ND + 2
            End If
            If (temp_n(7) = 3 Or temp_n(7) = 5) Then
                temp_ND = temp_ND + 3
            End If
            If temp_n(7) = 6 Then
                temp_ND = temp_ND + 2
            End If
        End If
        ' Indices are 1-based, so row 0 and column 0 stay unused. Columns are: 1 name, 2 unit, 3
        ' column-in-file text (blank here), 4 correction factor (default 1), 5 colour group (1
        ' general, 2 vertical, 3 horizontal).
        ReDim temp_data1(temp_ND, 5)
        ' For language values other than 1 or 2, the first row's name stays Nothing.
        Select Case Prog_SPN_index
            Case 1
                temp_data1(1, 1) = "Zeit"
            Case 2
                temp_data1(1, 1) = "Time"
        End Select
        ' Rows 1 to 4 are the same for every configuration, and fuellen maps them to slots 1–4.
        temp_data1(1, 2) = "[s]"
        temp_data1(1, 3) = ""
        temp_data1(1, 4) = 1
        temp_data1(1, 5) = 1
        temp_data1(2, 1) = "N"
        temp_data1(2, 2) = "[-]"
        temp_data1(2, 3) = ""
        temp_data1(2, 4) = 1
        temp_data1(2, 5) = 1
        temp_data1(3, 1) = "T"
        temp_data1(3, 2) = "[°C]"
        temp_data1(3, 3) = ""
        temp_data1(3, 4) = 1
        temp_data1(3, 5) = 1
        temp_data1(4, 1) = "F"
        temp_data1(4, 2) = "[N]"
        temp_data1(4, 3) = ""
        temp_data1(4, 4) = 1
        temp_data1(4, 5) = 1
        temp_s = 4
        ' Vertical code 1 adds one pressure row in the general colour and six displacement rows.
        ' The preset text written into VA_PM_vert_txt here is replaced by fuellen when both run
        ' from the Bez handler.
        If temp_n(5) = 1 Then
            VA_PM_vert_txt.Text = "142,24"
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "p"
            temp_data1(temp_s, 2) = "[bar]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 1
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "h4AO"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "h4BO"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "h4CO"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "h4AU"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "h4BU"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "h4CU"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
        End If
        ' Codes 2 and 4 share one layout of two vertical rows, and codes 3 and 5 share one of
        ' three; only the stored code differs.
        If (temp_n(5) = 2 Or temp_n(5) = 4) Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 1"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 2"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
        End If
        If (temp_n(5) = 3 Or temp_n(5) = 5) Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 1"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 2"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 3"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
        End If
        ' Vertical code 6 puts pressure and frequency in the general colour group (1) ahead of its
        ' two vertical rows. fuellen must read its slots in this same order.
        If temp_n(5) = 6 Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "Normaldruck"
            temp_data1(temp_s, 2) = "[kPa]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 1
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "Frequenz"
            temp_data1(temp_s, 2) = "[Hz]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 1
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 1"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 2"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
        End If
        ' Vertical code 7 has four vertical rows, matching slots 15–18 in fuellen.
        If temp_n(5) = 7 Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 1"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 2"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 3"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "vertikal 4"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 2
        End If
        ' Horizontal rows always come after all vertical rows, and fuellen relies on that order.
        ' Code 1 adds nine rows in group 3.
        If temp_n(7) = 1 Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r1A"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r1B"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r1C"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r2A"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r2B"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r2C"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r3A"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r3B"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "r3C"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
        End If
        If (temp_n(7) = 2 Or temp_n(7) = 4) Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "radial 1"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "radial 2"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
        End If
        If (temp_n(7) = 3 Or temp_n(7) = 5) Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "radial 1"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "radial 2"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "radial 3"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
        End If
        If temp_n(7) = 6 Then
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "horizontal 1"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
            temp_s = temp_s + 1
            temp_data1(temp_s, 1) = "horizontal 2"
            temp_data1(temp_s, 2) = "[mm]"
            temp_data1(temp_s, 3) = ""
            temp_data1(temp_s, 4) = 1
            temp_data1(temp_s, 5) = 3
        End If
        ' For every listed code, temp_s ends equal to temp_ND. The grid is 0-based, so table row z
        ' goes to grid row z - 1.
        VA_PM_DataGrid.RowCount = temp_s
        Dim z, s As Integer
        For z = 1 To temp_s
            ' Only columns 1–4 are copied; column 5 only picks the colour.
            For s = 1 To 4
                VA_PM_DataGrid.Rows(z - 1).Cells(s - 1).Value = temp_data1(z, s)
            Next
            ' Only the name and unit cells are coloured, which groups rows visually as general,
            ' vertical or horizontal.
            If temp_data1(z, 5) = 1 Then
                VA_PM_DataGrid.Rows(z - 1).Cells(0).Style.BackColor = Color.Beige
                VA_PM_DataGrid.Rows(z - 1).Cells(1).Style.BackColor = Color.Beige
            End If
            If temp_data1(z, 5) = 2 Then
                VA_PM_DataGrid.Rows(z - 1).Cells(0).Style.BackColor = Color.LightBlue
                VA_PM_DataGrid.Rows(z - 1).Cells(1).Style.BackColor = Color.LightBlue
            End If
            If temp_data1(z, 5) = 3 Then
                VA_PM_DataGrid.Rows(z - 1).Cells(0).Style.BackColor = Color.LightGreen
                VA_PM_DataGrid.Rows(z - 1).Cells(1).Style.BackColor = Color.LightGreen
            End If
            ' Every cell is read-only, so the grid only displays values; changes go through the
            ' edit action.
            VA_PM_DataGrid.Rows(z - 1).Cells(0).ReadOnly = True
            VA_PM_DataGrid.Rows(z - 1).Cells(1).ReadOnly = True
            VA_PM_DataGrid.Rows(z - 1).Cells(2).ReadOnly = True
            VA_PM_DataGrid.Rows(z - 1).Cells(3).ReadOnly = True
        Next
    End Sub
    ''' <summary>
    ''' Writes the stored settings and column mappings of one configuration into the fields and into
    ''' the grid rows made by VA_config_tab_erstellen. That method must have run first for the same
    ''' number, or the row indices here would not exist or would not match. Number 0 clears the
    ''' fields instead.
    ''' </summary>
    Public Sub VA_PM_config_tab_fuellen(ByVal temp_config_nr As Integer)
        If temp_config_nr = 0 Then
            VA_PM_TZei_combo.SelectedIndex = -1
            VA_PM_DaZ_txt.Text = ""
            VA_PM_ASp_txt.Text = ""
            VA_PM_vert_txt.Text = ""
            VA_PM_horiz_txt.Text = ""
            ' The clearing branch leaves one empty grid row, whereas erstellen(0) leaves none.
            VA_PM_DataGrid.RowCount = 1
            VA_PM_Wille_check.Checked = False
        End If
        If temp_config_nr > 0 Then
            ' The checkbox is enabled only while its value is set, and then locked. Setting
            ' Checked fires VA_PM_Wille_check_CheckedChanged, which clears both File Index cells
            ' when it turns off.
            VA_PM_Wille_check.Enabled = True
            If VA_PM_config(temp_config_nr, 9) = 1 Then
                VA_PM_Wille_check.Checked = True
                VA_PM_DataGrid_Wille.Rows(0).Cells(1).Value = VA_PM_config(temp_config_nr, 10)
                VA_PM_DataGrid_Wille.Rows(1).Cells(1).Value = VA_PM_config(temp_config_nr, 11)
            Else
                VA_PM_Wille_check.Checked = False
            End If
            VA_PM_Wille_check.Enabled = False
            ' The stored separator number is 1-based, so 1 selects item 0 (Tab).
            VA_PM_TZei_combo.SelectedIndex = VA_PM_config(temp_config_nr, 2) - 1
            VA_PM_TZei_combo.Enabled = False
            VA_PM_DaZ_txt.Text = VA_PM_config(temp_config_nr, 3)
            VA_PM_DaZ_txt.ReadOnly = True
            VA_PM_ASp_txt.Text = VA_PM_config(temp_config_nr, 4)
            VA_PM_ASp_txt.ReadOnly = True
            ' A stored base of 0 shows as an empty box rather than "0"; the same applies to the
            ' horizontal base below.
            If VA_PM_config(temp_config_nr, 6) = 0 Then
                VA_PM_vert_txt.Text = Nothing
            Else
                VA_PM_vert_txt.Text = VA_PM_config(temp_config_nr, 6)
            End If
            VA_PM_vert_txt.ReadOnly = True
            If VA_PM_config(temp_config_nr, 8) = 0 Then
                VA_PM_horiz_txt.Text = Nothing
            Else
                VA_PM_horiz_txt.Text = VA_PM_config(temp_config_nr, 8)
            End If
            VA_PM_horiz_txt.ReadOnly = True
            ' VA_PM_config_Zuordnung(config, slot, 1) is the file column and (config, slot, 2) the
            ' correction factor. Grid rows 1–4 always use slots 1–4.
            For z As Integer = 1 To 4
                VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, z, 1)
                VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, z, 2)
            Next
            ' z1 counts the grid rows filled so far. The blocks below follow erstellen's row
            ' order, so each value lands next to its name.
            Dim z1 As Integer = 4
            ' Vertical code 1 maps the pressure row to slot 5 and the six displacement rows to
            ' slots 15–20, i.e. grid rows 5 to 11.
            If VA_PM_config(temp_config_nr, 5) = 1 Then
                z1 = z1 + 1
                VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 1)
                VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 2)
                For v1 As Integer = 1 To 6
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 2)
                Next
            End If
            ' Vertical blocks read slots starting at 15. Example: code 3 fills grid rows 5–7 from
            ' slots 15–17.
            If VA_PM_config(temp_config_nr, 5) = 2 Or VA_PM_config(temp_config_nr, 5) = 4 Then
                For v1 As Integer = 1 To 2
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 2)
                Next
            End If
            If VA_PM_config(temp_config_nr, 5) = 3 Or VA_PM_config(temp_config_nr, 5) = 5 Then
                For v1 As Integer = 1 To 3
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 2)
                Next
            End If
            ' Code 6 is not in slot order: pressure comes from slot 5, frequency from slot 17, and
            ' its two vertical rows from slots 15 and 16. This matches erstellen's row order.
            If VA_PM_config(temp_config_nr, 5) = 6 Then
                z1 = z1 + 1
                VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 1)
                VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 2)

                z1 = z1 + 1
                VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 17, 1)
                VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 17, 2)

                For v1 As Integer = 1 To 2
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 2)
                Next
            End If
            If VA_PM_config(temp_config_nr, 5) = 7 Then
                For v1 As Integer = 1 To 4
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + v1, 2)
                Next
            End If
            ' Horizontal blocks read slots starting at 6 and continue after the last vertical row.
            ' Example: vertical 2 with horizontal 3 fills grid rows 7–9 from slots 6–8.
            If VA_PM_config(temp_config_nr, 7) = 1 Then
                For v1 As Integer = 1 To 9
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 2)
                Next
            End If
            If VA_PM_config(temp_config_nr, 7) = 2 Or VA_PM_config(temp_config_nr, 7) = 4 Then
                For v1 As Integer = 1 To 2
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 2)
                Next
            End If
            If VA_PM_config(temp_config_nr, 7) = 3 Or VA_PM_config(temp_config_nr, 7) = 5 Then
                For v1 As Integer = 1 To 3
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 2)
                Next
            End If
            If VA_PM_config(temp_config_nr, 7) = 6 Then
                For v1 As Integer = 1 To 2
                    z1 = z1 + 1
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 1)
                    VA_PM_DataGrid.Rows(z1 - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + v1, 2)
                Next
            End If
        End If
    End Sub
    ''' <summary>
    ''' Both branches leave the file-index grid read-only. Unchecking also clears its two File Index
    ''' cells; fuellen relies on this when it sets the box to unchecked.
    ''' </summary>
    Private Sub VA_PM_Wille_check_CheckedChanged(sender As Object, e As EventArgs) Handles VA_PM_Wille_check.CheckedChanged
        If VA_PM_Wille_check.Checked = True Then
            VA_PM_DataGrid_Wille.ReadOnly = True
        Else
            VA_PM_DataGrid_Wille.ReadOnly = True
            VA_PM_DataGrid_Wille.Rows(0).Cells(1).Value = Nothing
            VA_PM_DataGrid_Wille.Rows(1).Cells(1).Value = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Nothing happens unless both a scope and an entry are selected. Only then is the choice
    ''' stored in row 0, Prog_Abfrage set to 1 and the form closed.
    ''' </summary>
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        If Combo_PM_local_global.SelectedIndex >= 0 Then
            If Combo_PM_Bez.SelectedIndex >= 0 Then
                VA_PM_config(0, 1) = Combo_PM_local_global.SelectedIndex + 1
                ' Column 2 keeps the entry's name next to its 1-based position in column 3, and
                ' Load uses that position to restore the selection.
                VA_PM_config(0, 2) = Combo_PM_Bez.SelectedItem
                VA_PM_config(0, 3) = Combo_PM_Bez.SelectedIndex + 1
                Prog_Abfrage = 1
                Me.Close()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Passes the current scope, name and position to VA_PM_Config_bearbeiten through
    ''' VA_PM_config(0, 4..6), then refreshes the display when the result is 0.
    ''' </summary>
    Private Sub PicBox_PMCEdit_Click(sender As Object, e As EventArgs) Handles PicBox_PMCEdit.Click
        Dim F_VA_PMConfig_bearbeiten_ As New F_VA_PMConfig_bearbeiten_
        Dim temp_n_old, temp_3_old As Integer
        Dim temp_t_old As String
        temp_n_old = Combo_PM_local_global.SelectedIndex + 1
        temp_t_old = Combo_PM_Bez.SelectedItem
        temp_3_old = Combo_PM_Bez.SelectedIndex + 1
        ' With no entry selected there is nothing to edit.
        If temp_3_old = 0 Then
            Exit Sub
        End If
        VA_PM_config(0, 4) = temp_n_old
        VA_PM_config(0, 5) = temp_t_old
        VA_PM_config(0, 6) = temp_3_old
        Dim temp_Erg As Integer = 0
        VA_PM_Config_bearbeiten(temp_Erg)
        ' Setting the index to -1 and back makes SelectedIndexChanged fire even though the
        ' position is unchanged, so the grid is rebuilt from the edited data.
        If temp_Erg = 0 Then
            Combo_PM_Bez.SelectedIndex = -1
            Combo_PM_Bez.SelectedIndex = temp_3_old - 1
        End If
    End Sub
    ''' <summary>
    ''' Starts VA_PM_Config_hinzufuegen for the current scope and, on success, selects the entry
    ''' whose scope and position the routine leaves in VA_PM_config(0, 4) and (0, 6).
    ''' </summary>
    Private Sub PicBox_PMCNew_Click(sender As Object, e As EventArgs) Handles PicBox_PMCNew.Click
        Dim temp_3_old, temp_n As Integer
        Dim temp_w(3) As Object
        ' Saved so the confirmed selection can be put back if adding fails.
        If VA_PM_config(0, 3) > 0 Then
            temp_w(1) = VA_PM_config(0, 1)
            temp_w(2) = VA_PM_config(0, 2)
            temp_w(3) = VA_PM_config(0, 3)
        End If
        temp_n = Combo_PM_local_global.SelectedIndex + 1
        temp_3_old = Combo_PM_Bez.SelectedIndex + 1
        ' A scope is required, but no entry needs to be selected.
        If temp_n = 0 Then
            Exit Sub
        End If
        VA_PM_config(0, 4) = temp_n
        ' An empty name and position 0 tell the add routine that no existing entry is its source.
        VA_PM_config(0, 5) = ""
        VA_PM_config(0, 6) = 0
        Dim temp_Erg As Integer = 0
        VA_PM_Config_hinzufuegen(temp_Erg)
        ' On a nonzero result the saved selection is restored and the list reloaded. If nothing
        ' was saved, the temp_w values are Nothing, which counts as 0 in the arithmetic, so both
        ' combos end at -1.
        If temp_Erg <> 0 Then
            VA_PM_config(0, 1) = temp_w(1)
            VA_PM_config(0, 2) = temp_w(2)
            VA_PM_config(0, 3) = temp_w(3)
            Combo_PM_local_global.SelectedIndex = -1
            Combo_PM_local_global.SelectedIndex = temp_w(1) - 1
            Combo_PM_Bez.SelectedIndex = temp_w(3) - 1
            Exit Sub
        End If
        ' On success, the scope and position to show are read back from row 0, columns 4 and 6,
        ' whatever the add routine left there.
        temp_w(1) = VA_PM_config(0, 4)
        temp_w(2) = VA_PM_config(0, 5)
        temp_w(3) = VA_PM_config(0, 6)
        ' Each -1 reset forces its change event: first the scope list reloads to include the new
        ' entry, then the grid is rebuilt for it.
        Combo_PM_local_global.SelectedIndex = -1
        Combo_PM_local_global.SelectedIndex = temp_w(1) - 1
        Combo_PM_Bez.SelectedIndex = -1
        Combo_PM_Bez.SelectedIndex = temp_w(3) - 1
    End Sub
    ''' <summary>
    ''' Passes the selected entry to VA_PM_Config_loeschen and, when it returns 0, reloads the scope
    ''' list.
    ''' </summary>
    Private Sub PicBox_PMCDelete_Click(sender As Object, e As EventArgs) Handles PicBox_PMCDelete.Click
        Dim temp_n_old, temp_3_old As Integer
        Dim temp_t_old As String
        Dim temp_w(3) As Object

        temp_n_old = Combo_PM_local_global.SelectedIndex + 1
        temp_t_old = Combo_PM_Bez.SelectedItem
        temp_3_old = Combo_PM_Bez.SelectedIndex + 1
        If temp_3_old = 0 Then
            Exit Sub
        End If
        VA_PM_config(0, 4) = temp_n_old
        VA_PM_config(0, 5) = temp_t_old
        VA_PM_config(0, 6) = temp_3_old
        Dim temp_Erg As Integer = 0
        VA_PM_Config_loeschen(temp_Erg)
        ' After reloading the scope, the first remaining entry is selected; when the count in
        ' VA_PM_config(0, 0) is 0, the selection is cleared instead.
        If temp_Erg = 0 Then
            temp_w(1) = temp_n_old
            Combo_PM_local_global.SelectedIndex = -1
            Combo_PM_local_global.SelectedIndex = temp_w(1) - 1
            If VA_PM_config(0, 0) > 0 Then
                Combo_PM_Bez.SelectedIndex = 0
            Else
                Combo_PM_Bez.SelectedIndex = -1
            End If
        End If
    End Sub
    ''' <summary>
    ''' Works like the add action, but passes the selected entry as the source for
    ''' VA_PM_Config_kopieren, and it needs an entry to be selected.
    ''' </summary>
    Private Sub PicBox_PMCCopy_Click(sender As Object, e As EventArgs) Handles PicBox_PMCCopy.Click
        Dim temp_n_old, temp_3_old As Integer
        Dim temp_t_old As String
        Dim temp_w(3) As Object
        If VA_PM_config(0, 3) > 0 Then
            temp_w(1) = VA_PM_config(0, 1)
            temp_w(2) = VA_PM_config(0, 2)
            temp_w(3) = VA_PM_config(0, 3)
        End If
        temp_n_old = Combo_PM_local_global.SelectedIndex + 1
        temp_t_old = Combo_PM_Bez.SelectedItem
        temp_3_old = Combo_PM_Bez.SelectedIndex + 1
        If temp_3_old = 0 Then
            Exit Sub
        End If
        VA_PM_config(0, 4) = temp_n_old
        VA_PM_config(0, 5) = temp_t_old
        VA_PM_config(0, 6) = temp_3_old
        Dim temp_Erg As Integer = 0
        VA_PM_Config_kopieren(temp_Erg)
        ' A nonzero result restores the selection saved before the call, reloading the list the
        ' same way the add action does.
        If temp_Erg <> 0 Then
            VA_PM_config(0, 1) = temp_w(1)
            VA_PM_config(0, 2) = temp_w(2)
            VA_PM_config(0, 3) = temp_w(3)
            Combo_PM_local_global.SelectedIndex = -1
            Combo_PM_local_global.SelectedIndex = temp_w(1) - 1
            Combo_PM_Bez.SelectedIndex = temp_w(3) - 1
            Exit Sub
        End If
        ' On success, the scope and position in VA_PM_config(0, 4) and (0, 6) decide which entry
        ' is shown. The -1 resets force both the list reload and the grid rebuild.
        temp_w(1) = VA_PM_config(0, 4)
        temp_w(2) = VA_PM_config(0, 5)
        temp_w(3) = VA_PM_config(0, 6)
        Combo_PM_local_global.SelectedIndex = -1
        Combo_PM_local_global.SelectedIndex = temp_w(1) - 1
        Combo_PM_Bez.SelectedIndex = -1
        Combo_PM_Bez.SelectedIndex = temp_w(3) - 1
    End Sub
End Class
