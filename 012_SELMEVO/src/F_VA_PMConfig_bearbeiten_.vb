' Edits one measurement configuration for test-data text files: the field separator, the first
' data row, the column count, the vertical and horizontal measuring systems with their optional
' measurement bases, and, for each quantity, its source column and correction factor. On load the
' form sets its texts by Prog_SPN_index and then reads the shared arrays VA_PM_config and
' VA_PM_config_Zuordnung. VA_config_tab_erstellen derives the grid rows from the two
' measuring-system combos. Only after that does VA_PM_config_tab_fuellen write the stored columns
' and factors into those rows by position, so the build must come before the fill. The result
' leaves the form only through Prog_Abfrage; the form writes nothing back into the arrays.
Imports System.ComponentModel
Imports AD_0.Mod_0
Imports AD_0.Mod_5

Public Class F_VA_PMConfig_bearbeiten_

    Private Sub F_VA_PMConfig__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Übersetzung der Programmelemente
        Select Case Prog_SPN_index
            ' Case 1 sets German texts and case 2 English ones; any other value of Prog_SPN_index
            ' leaves the designer texts and the combo lists unchanged.
            Case 1
                Me.Label_PM_local_global.Text = "PM Konfiguration:"
                Me.Label_PMConfig.Text = "Bezeichnung:"
                Me.Label_Trennzeichen.Text = "Trennzeichen in txt-Datei:"
                Me.Label_VDabZ.Text = "Versuchsdaten ab Zeile:"
                Me.Label_AnzSp.Text = "Anzahl Spalten:"
                Me.Label_VertMess.Text = "Vertikalmesssystem:"
                Me.Label_MBvert.Text = "Messbasis:"
                Me.Label_HorMess.Text = "Horizontalmesssystem:"
                Me.Label_MBhoriz.Text = "Messbasis"
                Me.VA_PM_Wille_check.Text = "Geosys Version 8.7.8.9 und höher"
                Me.Button_Abbrechen.Text = "Abbrechen"
                'Drop-down-Listen
                Me.Combo_PM_local_global.Items.Clear()
                ' Item order encodes stored values: stored number n selects item n-1, so code 1 is
                ' global and code 2 is local in both languages.
                Me.Combo_PM_local_global.Items.Add("global")
                Me.Combo_PM_local_global.Items.Add("lokal")

                Me.VA_PM_TZei_combo.Items.Clear()
                ' Stored separator codes 1 to 4 map to tab, semicolon, comma and space through
                ' SelectedIndex = code - 1 in VA_PM_config_tab_fuellen.
                Me.VA_PM_TZei_combo.Items.Add("Tabulator")
                Me.VA_PM_TZei_combo.Items.Add("Semikolon")
                Me.VA_PM_TZei_combo.Items.Add("Komma")
                Me.VA_PM_TZei_combo.Items.Add("Leerzeichen")


                Me.VA_PM_vert_combo.Items.Clear()
                ' Item position plus one is the vertical code that both VA_config_tab_erstellen
                ' and VA_PM_config_tab_fuellen branch on: 1 triax, 2/4 two transducers, 3/5 three,
                ' 6 cyclic, 7 four. Both language branches must keep this order. Positions 3 and 4
                ' (codes 4 and 5) are the entries with a measurement base and enable the base text
                ' box.
                Me.VA_PM_vert_combo.Items.Add("Magnetmesssystem (Triax)")
                Me.VA_PM_vert_combo.Items.Add("2 Wegaufnehmer (ohne Messbasis)")
                Me.VA_PM_vert_combo.Items.Add("3 Wegaufnehmer (ohne Messbasis)")
                Me.VA_PM_vert_combo.Items.Add("2 Wegaufnehmer (mit Messbasis)")
                Me.VA_PM_vert_combo.Items.Add("3 Wegaufnehmer (mit Messbasis)")
                Me.VA_PM_vert_combo.Items.Add("2 Wegaufnehmer (zykl. SVerb.)")
                Me.VA_PM_vert_combo.Items.Add("4 Wegaufnehmer (ohne Messbasis)")

                Me.VA_PM_horiz_combo.Items.Clear()
                ' Same scheme for horizontal: code 1 adds nine radial rows, codes 2/4 add two,
                ' codes 3/5 add three and code 6 adds two horizontal rows.
                Me.VA_PM_horiz_combo.Items.Add("9 Wegaufnehmer (Triax)")
                Me.VA_PM_horiz_combo.Items.Add("2 Wegaufnehmer (ohne Messbasis)")
                Me.VA_PM_horiz_combo.Items.Add("3 Wegaufnehmer (ohne Messbasis)")
                Me.VA_PM_horiz_combo.Items.Add("2 Wegaufnehmer (mit Messbasis)")
                Me.VA_PM_horiz_combo.Items.Add("3 Wegaufnehmer (mit Messbasis)")
                Me.VA_PM_horiz_combo.Items.Add("2 Wegaufnehmer (zykl. SV)")

                'Wille-DataGrid
                Me.VA_PM_DataGrid_Wille.Columns(0).HeaderText = "Datenbezeichnung"
                Me.VA_PM_DataGrid_Wille.Columns(1).HeaderText = "File Index"
                ' Two fixed rows; only column 1, the file index, can be edited, and only while
                ' VA_PM_Wille_check is ticked.
                Me.VA_PM_DataGrid_Wille.RowCount = 2
                Me.VA_PM_DataGrid_Wille.Rows(0).Cells(0).Value = "Probekörperdaten"
                Me.VA_PM_DataGrid_Wille.Rows(0).Cells(0).ReadOnly = True
                Me.VA_PM_DataGrid_Wille.Rows(1).Cells(0).Value = "Versuchsdaten"
                Me.VA_PM_DataGrid_Wille.Rows(1).Cells(0).ReadOnly = True

                'Spaltenbezeichnungen
                Me.VA_PM_DataGrid.Columns(0).HeaderText = "Messgröße"
                ' Columns 2 and 3 are the editable ones; they hold the text-file column and the
                ' correction factor of each quantity.
                Me.VA_PM_DataGrid.Columns(1).HeaderText = "Einheit"
                Me.VA_PM_DataGrid.Columns(2).HeaderText = "Spalte in txt"
                Me.VA_PM_DataGrid.Columns(3).HeaderText = "Korr.-Faktor"
            Case 2
                Me.Label_PM_local_global.Text = "TD configuration:"
                Me.Label_PMConfig.Text = "Name:"
                Me.Label_Trennzeichen.Text = "Separator in txt-File:"
                Me.Label_VDabZ.Text = "Test data at row:"
                Me.Label_AnzSp.Text = "Number columns:"
                Me.Label_VertMess.Text = "Vertical meas. system:"
                Me.Label_MBvert.Text = "Meas.base:"
                Me.Label_HorMess.Text = "Horizontal meas. system:"
                Me.Label_MBhoriz.Text = "Meas.base:"
                Me.VA_PM_Wille_check.Text = "Geosys Version 8.7.8.9 or greater"
                Me.Button_Abbrechen.Text = "Cancel"
                'Drop-down-Listen
                Me.Combo_PM_local_global.Items.Clear()
                Me.Combo_PM_local_global.Items.Add("global")
                Me.Combo_PM_local_global.Items.Add("local")

                Me.VA_PM_TZei_combo.Items.Clear()
                Me.VA_PM_TZei_combo.Items.Add("Tab stop")
                Me.VA_PM_TZei_combo.Items.Add("Semicolon")
                Me.VA_PM_TZei_combo.Items.Add("Comma")
                Me.VA_PM_TZei_combo.Items.Add("Space")


                Me.VA_PM_vert_combo.Items.Clear()
                Me.VA_PM_vert_combo.Items.Add("Magnet meas. system (Triax)")
                Me.VA_PM_vert_combo.Items.Add("2 LDTV (without m.-base)")
                Me.VA_PM_vert_combo.Items.Add("3 LDTV (without m.-base)")
                Me.VA_PM_vert_combo.Items.Add("2 LDTV (with meas.base)")
                Me.VA_PM_vert_combo.Items.Add("3 LDTV (with meas.base)")
                Me.VA_PM_vert_combo.Items.Add("2 LDTV (cycl. layer bond)")
                Me.VA_PM_vert_combo.Items.Add("4 LDTV (without m.-base)")

                Me.VA_PM_horiz_combo.Items.Clear()
                Me.VA_PM_horiz_combo.Items.Add("9 LDTV (Triax)")
                Me.VA_PM_horiz_combo.Items.Add("2 LDTV (without m.-base)")
                Me.VA_PM_horiz_combo.Items.Add("3 LDTV (without m.-base)")
                Me.VA_PM_horiz_combo.Items.Add("2 LDTV (with meas.base)")
                Me.VA_PM_horiz_combo.Items.Add("3 LDTV (with meas.base)")
                Me.VA_PM_horiz_combo.Items.Add("2 LDTV (cycl. layer bond)")

                'Wille-DataGrid
                Me.VA_PM_DataGrid_Wille.Columns(0).HeaderText = "Data name"
                Me.VA_PM_DataGrid_Wille.Columns(1).HeaderText = "File Index"
                Me.VA_PM_DataGrid_Wille.RowCount = 2
                Me.VA_PM_DataGrid_Wille.Rows(0).Cells(0).Value = "Test samples data"
                Me.VA_PM_DataGrid_Wille.Rows(0).Cells(0).ReadOnly = True
                Me.VA_PM_DataGrid_Wille.Rows(1).Cells(0).Value = "Test data"
                Me.VA_PM_DataGrid_Wille.Rows(1).Cells(0).ReadOnly = True

                'Spaltenbezeichnungen
                Me.VA_PM_DataGrid.Columns(0).HeaderText = "Measured value"
                Me.VA_PM_DataGrid.Columns(1).HeaderText = "Unit"
                Me.VA_PM_DataGrid.Columns(2).HeaderText = "Col. in txt"
                Me.VA_PM_DataGrid.Columns(3).HeaderText = "Corr.-Factor"

        End Select

        'PM-config datagrid befüllen
        Me.Combo_PM_local_global.SelectedIndex = VA_PM_config(0, 4) - 1
        ' Row 0 of VA_PM_config is a header. Column 4 holds the global/local code, column 5 the
        ' name and column 6 the number of the configuration row being edited, 0 for none. A code
        ' of 0 in column 4 gives SelectedIndex -1, meaning no selection.
        Me.TextBox_PM_Bez.Text = VA_PM_config(0, 5)

            ' With no configuration selected, the combos stay unselected and the grid is not
            ' built; the fill call below then resets the inputs to the empty state.
            If VA_PM_config(0, 6) > 0 Then
                ' Setting SelectedIndex raises SelectedIndexChanged, which already rebuilds the
                ' grid. This first rebuild runs while the horizontal combo has no selection yet,
                ' so the next assignment triggers a second rebuild with both parts.
                Me.VA_PM_vert_combo.SelectedIndex = VA_PM_config(VA_PM_config(0, 6), 5) - 1
                Me.VA_PM_horiz_combo.SelectedIndex = VA_PM_config(VA_PM_config(0, 6), 7) - 1
                ' This extra rebuild keeps the grid matched to both codes even when an assignment
                ' left the index unchanged and so raised no event.
                Call VA_config_tab_erstellen()
            End If

        ' Must run after the grid is built, because it writes into rows by position and expects
        ' exactly the rows VA_config_tab_erstellen created for the stored codes.
        Call VA_PM_config_tab_fuellen(VA_PM_config(0, 6))
    End Sub

    ''' <summary>
    ''' Builds the quantity list for the current combo selections in two passes. The first pass
    ''' counts rows to size config_tab; the second fills each row with name, unit, an empty column
    ''' text, factor 1 and a colour group. The result is then copied into VA_PM_DataGrid. Row 0 and
    ''' column 0 of config_tab stay unused, so table row j maps to grid row j-1.
    ''' </summary>
    Public Sub VA_config_tab_erstellen()
        Dim i As Integer
        ' Only slots 5 and 7 are used; they hold the vertical and horizontal codes (combo index +
        ' 1, so 0 when nothing is selected).
        Dim anz_messgr(0 To 8) As Object

        Dim config_tab(0 To 1, 0 To 5) As Object

        'Ermittlung der Anzahl Datenspalten
        i = 4
        ' Counting starts from the four rows that are always present (time, N, T, F). Example:
        ' vertical code 4 with horizontal code 1 gives 4 + 2 + 9 = 15 rows.
        anz_messgr(5) = Me.VA_PM_vert_combo.SelectedIndex + 1
        anz_messgr(7) = Me.VA_PM_horiz_combo.SelectedIndex + 1

        If anz_messgr(5) > 0 Then
            ' Code 1 counts seven rows: the pressure p plus six height readings.
            If anz_messgr(5) = 1 Then i = i + 7
            If anz_messgr(5) = 2 Or anz_messgr(5) = 4 Then i = i + 2
            If anz_messgr(5) = 3 Or anz_messgr(5) = 5 Then i = i + 3
            If anz_messgr(5) = 6 Then i = i + 4
            'neu Mufe
            If anz_messgr(5) = 7 Then i = i + 4
            'neu Mufe
        End If

        ' The increments here and above must equal the rows added in the second pass; a row added
        ' there but not counted here runs past the end of config_tab.
        If anz_messgr(7) > 0 Then
            If anz_messgr(7) = 1 Then i = i + 9
            If anz_messgr(7) = 2 Or anz_messgr(7) = 4 Then i = i + 2
            If anz_messgr(7) = 3 Or anz_messgr(7) = 5 Then i = i + 3
            If anz_messgr(7) = 6 Then i = i + 2
        End If

        ' ReDim without Preserve drops the earlier contents, which is harmless because config_tab
        ' is local and still empty.
        ReDim config_tab(0 To i, 0 To 5)

        ' Only the time label is localized; every other quantity name is the same in both
        ' languages. With any other Prog_SPN_index this name stays Nothing.
        Select Case Prog_SPN_index
            Case 1
                config_tab(1, 1) = "Zeit"
            Case 2
                config_tab(1, 1) = "Time"
        End Select

        ' Column 3, the text-file column, starts empty in every row; the user fills it in, or
        ' VA_PM_config_tab_fuellen does from stored data.
        config_tab(1, 2) = "[s]"
        config_tab(1, 3) = ""
        ' Column 4 is the default correction factor 1. Column 5 is the colour group: 1 beige for
        ' general quantities, 2 light blue for vertical ones, 3 light green for radial or
        ' horizontal ones.
        config_tab(1, 4) = 1
        config_tab(1, 5) = 1

        config_tab(2, 1) = "N"
        config_tab(2, 2) = "[-]"
        config_tab(2, 3) = ""
        config_tab(2, 4) = 1
        config_tab(2, 5) = 1

        config_tab(3, 1) = "T"
        config_tab(3, 2) = "[°C]"
        config_tab(3, 3) = ""
        config_tab(3, 4) = 1
        config_tab(3, 5) = 1

        config_tab(4, 1) = "F"
        config_tab(4, 2) = "[N]"
        config_tab(4, 3) = ""
        config_tab(4, 4) = 1
        config_tab(4, 5) = 1

        ' Reset so that the second pass places rows one after another from row 5, right after the
        ' four fixed rows.
        i = 4
        'X-Wegaufnehmer
        '9 WA
        If anz_messgr(5) = 1 Then
            ' Vertical code 1 writes this fixed value into the vertical base text box on every
            ' rebuild. When the form loads, VA_PM_config_tab_fuellen runs afterwards and replaces
            ' it with the stored value, or with an empty box for 0.
            Me.VA_PM_vert_txt.Text = "142,24"
            i = i + 1
            ' p belongs to group 1 although it sits in the vertical block, so it shows in beige
            ' like the fixed quantities.
            config_tab(i, 1) = "p"
            config_tab(i, 2) = "[bar]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 1

            i = i + 1
            ' The six height rows map to stored slots 15 to 20 in VA_PM_config_tab_fuellen, in
            ' this order.
            config_tab(i, 1) = "h4AO"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "hBAO"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "h4CO"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "h4AU"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "h4BU"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "h4CU"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

        End If
        '2/4 WA
        If anz_messgr(5) = 2 Or anz_messgr(5) = 4 Then
            ' Codes 2 and 4 produce identical rows; they differ only in whether the measurement
            ' base text box is enabled.
            i = i + 1
            config_tab(i, 1) = "vertikal 1"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "vertikal 2"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

        End If
        '3/5 WA
        If anz_messgr(5) = 3 Or anz_messgr(5) = 5 Then
            i = i + 1
            config_tab(i, 1) = "vertikal 1"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "vertikal 2"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "vertikal 3"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

        End If

        'ermüdung 2-fach
        If anz_messgr(5) = 6 Then
            ' Code 6 puts Normaldruck and Frequenz before the two vertical displacements;
            ' VA_PM_config_tab_fuellen reads these rows from slots 5, 17, 15 and 16 in that order.
            i = i + 1
            config_tab(i, 1) = "Normaldruck"
            config_tab(i, 2) = "[kPa]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 1

            i = i + 1
            config_tab(i, 1) = "Frequenz"
            config_tab(i, 2) = "[Hz]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 1

            i = i + 1
            config_tab(i, 1) = "vertikal 1"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "vertikal 2"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

        End If

        'Muffenprüfung
        If anz_messgr(5) = 7 Then
            ' Code 7 adds four vertical displacements, matching the increment of 4 in the first
            ' pass.
            i = i + 1
            config_tab(i, 1) = "vertikal 1"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "vertikal 2"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "vertikal 3"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2

            i = i + 1
            config_tab(i, 1) = "vertikal 4"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 2
        End If



        'R-Wegaufnehmer
        '9 WA
        If anz_messgr(7) = 1 Then
            ' Horizontal rows always follow all vertical rows, and VA_PM_config_tab_fuellen relies
            ' on this order when it continues its row counter.
            i = i + 1
            config_tab(i, 1) = "r1A"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r1B"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r1C"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r2A"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r2B"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r2C"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r3A"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r3B"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "r3C"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

        End If
        '2/4 WA
        If anz_messgr(7) = 2 Or anz_messgr(7) = 4 Then
            i = i + 1
            config_tab(i, 1) = "radial 1"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "radial 2"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

        End If
        '3/5 WA
        If anz_messgr(7) = 3 Or anz_messgr(7) = 5 Then
            i = i + 1
            config_tab(i, 1) = "radial 1"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "radial 2"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "radial 3"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

        End If

        '2 horiz WA
        If anz_messgr(7) = 6 Then
            ' Code 6 uses the names horizontal 1 and 2 instead of radial, but keeps colour group 3
            ' and the same storage slots 6 and 7.
            i = i + 1
            config_tab(i, 1) = "horizontal 1"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3

            i = i + 1
            config_tab(i, 1) = "horizontal 2"
            config_tab(i, 2) = "[mm]"
            config_tab(i, 3) = ""
            config_tab(i, 4) = 1
            config_tab(i, 5) = 3


        End If


        'Endausgabe
        Me.VA_PM_DataGrid.RowCount = i

        ' RowCount = i adds or removes grid rows to fit. Each rebuild rewrites all four value
        ' columns, so column numbers and factors the user has entered fall back to empty and 1.
        For j As Integer = 1 To i
            For k As Integer = 1 To 4
                Me.VA_PM_DataGrid.Rows(j - 1).Cells(k - 1).Value = config_tab(j, k)
            Next

            ' A group code other than 1 to 3 would leave the default cell colour.
            If config_tab(j, 5) = 1 Then
                Me.VA_PM_DataGrid.Rows(j - 1).Cells(0).Style.BackColor = Color.Beige
                Me.VA_PM_DataGrid.Rows(j - 1).Cells(1).Style.BackColor = Color.Beige
            End If

            If config_tab(j, 5) = 2 Then
                Me.VA_PM_DataGrid.Rows(j - 1).Cells(0).Style.BackColor = Color.LightBlue
                Me.VA_PM_DataGrid.Rows(j - 1).Cells(1).Style.BackColor = Color.LightBlue
            End If

            If config_tab(j, 5) = 3 Then
                Me.VA_PM_DataGrid.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGreen
                Me.VA_PM_DataGrid.Rows(j - 1).Cells(1).Style.BackColor = Color.LightGreen
            End If

            ' Name and unit are locked; only the column and factor cells stay editable.
            Me.VA_PM_DataGrid.Rows(j - 1).Cells(0).ReadOnly = True
            Me.VA_PM_DataGrid.Rows(j - 1).Cells(1).ReadOnly = True
        Next

    End Sub
    ''' <summary>
    ''' Loads the stored settings of configuration row temp_config_nr into the form; a value of 0
    ''' clears the inputs instead. The grid must already hold the rows VA_config_tab_erstellen
    ''' produces for the stored codes in columns 5 and 7, because values are written by row
    ''' position.
    ''' </summary>
    Public Sub VA_PM_config_tab_fuellen(ByVal temp_config_nr As Integer)

        If temp_config_nr = 0 Then
            Me.VA_PM_TZei_combo.SelectedIndex = -1
            Me.VA_PM_DaZ_txt.Text = ""
            Me.VA_PM_ASp_txt.Text = ""
            Me.VA_PM_vert_txt.Text = ""
            Me.VA_PM_horiz_txt.Text = ""
            ' A single empty row stays below the threshold that Button_OK_Click checks, so OK
            ' cannot be accepted in this state.
            Me.VA_PM_DataGrid.RowCount = 1
            Me.VA_PM_Wille_check.Checked = False
        End If

        If temp_config_nr > 0 Then
            Me.VA_PM_Wille_check.Enabled = True
            ' Column 9 equal to 1 means the two file indices in columns 10 and 11 are in use.
            ' Ticking the box raises CheckedChanged, which makes the small grid editable before
            ' the values are written.
            If VA_PM_config(temp_config_nr, 9) = 1 Then
                Me.VA_PM_Wille_check.Checked = True
                Me.VA_PM_DataGrid_Wille.Rows(0).Cells(1).Value = VA_PM_config(temp_config_nr, 10)
                Me.VA_PM_DataGrid_Wille.Rows(1).Cells(1).Value = VA_PM_config(temp_config_nr, 11)
            Else
                Me.VA_PM_Wille_check.Checked = False
            End If
            ' Stored codes are 1-based; a stored 0 gives -1, which clears the selection.
            Me.VA_PM_TZei_combo.SelectedIndex = VA_PM_config(temp_config_nr, 2) - 1
            Me.VA_PM_DaZ_txt.Text = VA_PM_config(temp_config_nr, 3)
            Me.VA_PM_ASp_txt.Text = VA_PM_config(temp_config_nr, 4)
            ' A stored base of 0 shows as an empty box rather than the digit 0; the horizontal
            ' base below works the same way.
            If VA_PM_config(temp_config_nr, 6) = 0 Then
                Me.VA_PM_vert_txt.Text = Nothing
            Else
                Me.VA_PM_vert_txt.Text = VA_PM_config(temp_config_nr, 6)
            End If
            If VA_PM_config(temp_config_nr, 8) = 0 Then
                Me.VA_PM_horiz_txt.Text = Nothing
            Else
                Me.VA_PM_horiz_txt.Text = VA_PM_config(temp_config_nr, 8)
            End If
            Dim z As Integer
            ' VA_PM_config_Zuordnung(nr, slot, 1) is the text-file column and (nr, slot, 2) the
            ' correction factor. Slots 1 to 4 belong to the four fixed quantities in grid rows 0
            ' to 3.
            For vtxt_zehler As Integer = 1 To 4
                Me.VA_PM_DataGrid.Rows(vtxt_zehler - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, vtxt_zehler, 1)
                Me.VA_PM_DataGrid.Rows(vtxt_zehler - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, vtxt_zehler, 2)
            Next
            ' z counts the grid rows filled so far; each block below advances it by the number of
            ' rows VA_config_tab_erstellen created for the same code.
            z = 4

            '9-fach Triax
            If VA_PM_config(temp_config_nr, 5) = 1 Then
                ' Triax case: p comes from slot 5 and the six heights from slots 15 to 20, filling
                ' grid rows 4 to 10.
                z = z + 1
                Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 1)
                Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 2)
                For vtxt_zehler As Integer = 1 To 6
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 2)
                Next

            End If

            '2 und 4 WA
            If VA_PM_config(temp_config_nr, 5) = 2 Or VA_PM_config(temp_config_nr, 5) = 4 Then
                ' Vertical displacements are stored from slot 15 upward, so two transducers use
                ' slots 15 and 16.
                For vtxt_zehler As Integer = 1 To 2
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 2)
                Next
            End If

            '3 und 5 WA
            If VA_PM_config(temp_config_nr, 5) = 3 Or VA_PM_config(temp_config_nr, 5) = 5 Then
                ' Three transducers use slots 15 to 17, for codes 3 and 5 alike.
                For vtxt_zehler As Integer = 1 To 3
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 2)
                Next
            End If

            'Ermüdungsversuch-2-fach
            If VA_PM_config(temp_config_nr, 5) = 6 Then
                ' Normaldruck comes from slot 5 and Frequenz from slot 17, then the two
                ' displacements from slots 15 and 16. Slot 17 therefore means frequency here but
                ' vertical 3 for codes 3, 5 and 7.
                z = z + 1
                Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 1)
                Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5, 2)
                z = z + 1
                Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 17, 1)
                Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 17, 2)
                For vtxt_zehler As Integer = 1 To 2
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 2)
                Next
            End If

            'Muffenprüfung
            If VA_PM_config(temp_config_nr, 5) = 7 Then

                ' Four displacements use slots 15 to 18.
                For vtxt_zehler As Integer = 1 To 4
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 14 + vtxt_zehler, 2)
                Next
            End If
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>


            '9-fach Triax
            If VA_PM_config(temp_config_nr, 7) = 1 Then

                ' Radial and horizontal values are stored from slot 6 upward, with slots 6 to 14
                ' for the nine triax transducers. They continue the grid after the last vertical
                ' row.
                For vtxt_zehler As Integer = 1 To 9
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 2)
                Next
            End If

            '2 und 4 WA
            If VA_PM_config(temp_config_nr, 7) = 2 Or VA_PM_config(temp_config_nr, 7) = 4 Then

                For vtxt_zehler As Integer = 1 To 2
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 2)
                Next
            End If

            '3 und 5 WA
            If VA_PM_config(temp_config_nr, 7) = 3 Or VA_PM_config(temp_config_nr, 7) = 5 Then

                For vtxt_zehler As Integer = 1 To 3
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 2)
                Next
            End If

            '2 WA horizontal
            If VA_PM_config(temp_config_nr, 7) = 6 Then

                ' Code 6 uses slots 6 and 7, the same as the two-transducer codes.
                For vtxt_zehler As Integer = 1 To 2
                    z = z + 1
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(2).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 1)
                    Me.VA_PM_DataGrid.Rows(z - 1).Cells(3).Value = VA_PM_config_Zuordnung(temp_config_nr, 5 + vtxt_zehler, 2)
                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Unticking clears both file index cells, so those values are lost even if the box is ticked
    ''' again.
    ''' </summary>
    Private Sub VA_PM_Wille_check_CheckedChanged(sender As Object, e As EventArgs) Handles VA_PM_Wille_check.CheckedChanged
        If Me.VA_PM_Wille_check.Checked = True Then
            Me.VA_PM_DataGrid_Wille.ReadOnly = False
        Else
            Me.VA_PM_DataGrid_Wille.ReadOnly = True
            Me.VA_PM_DataGrid_Wille.Rows(0).Cells(1).Value = Nothing
            Me.VA_PM_DataGrid_Wille.Rows(1).Cells(1).Value = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Only the two entries with a measurement base (indices 3 and 4) enable the base text box; its
    ''' content is kept when the box is disabled.
    ''' </summary>
    Private Sub VA_PM_vert_combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VA_PM_vert_combo.SelectedIndexChanged
        Me.VA_PM_vert_txt.Enabled = False
        If Me.VA_PM_vert_combo.SelectedIndex = 3 Then Me.VA_PM_vert_txt.Enabled = True
        If Me.VA_PM_vert_combo.SelectedIndex = 4 Then Me.VA_PM_vert_txt.Enabled = True
        ' Rebuilding here resets every grid row, including any column and factor entries the user
        ' has already made.
        Call VA_config_tab_erstellen()
    End Sub

    Private Sub VA_PM_horiz_combo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles VA_PM_horiz_combo.SelectedIndexChanged
        Me.VA_PM_horiz_txt.Enabled = False
        If Me.VA_PM_horiz_combo.SelectedIndex = 3 Then Me.VA_PM_horiz_txt.Enabled = True
        If Me.VA_PM_horiz_combo.SelectedIndex = 4 Then Me.VA_PM_horiz_txt.Enabled = True
        ' The same reset happens for a horizontal change; the vertical rows are rebuilt too, from
        ' the current vertical selection.
        Call VA_config_tab_erstellen()
    End Sub

    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        ' Prog_Abfrage carries the result out of the form: 0 here for cancel, 1 from
        ' Button_OK_Click.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' The click is accepted only when the grid was built (the empty state has one row, any
        ' built table at least four) and a name is given. Otherwise it does nothing and shows no
        ' message. Closing a dialog only hides it and leaves its entered values in place.
        If Me.VA_PM_DataGrid.RowCount > 2 AndAlso Not Me.TextBox_PM_Bez.Text = "" Then
            Prog_Abfrage = 1
            Me.Close()
        End If
    End Sub

End Class
