''' <summary>
''' Dialog form for viewing and entering material parameters. On load, it switches the captions, tab
''' titles and grid headers to German or English according to a shared language index. When a
''' material type is picked in the combo box, several name/value/unit grids are reshaped for that
''' kind of material; for the three asphalt types, the stiffness rows also depend on a curve code
''' held in the shared array AD_0.Mod_3.MDB_Daten_Steif. Further buttons copy a test-data file into
''' the project's material folder or open a support-point sub-dialog whose values are copied into
''' the stiffness or cold-behaviour grid. OK and those buttons all share the global flag
''' AD_0.Mod_0.Prog_Abfrage, which signals whether a dialog was confirmed.
''' </summary>
Public Class F_MDB_Material_Para_

    ''' <summary>
    ''' Runs once when the form loads. It only sets display texts and never touches grid contents or
    ''' row counts, so the combo handler below can shape the grids independently of the language
    ''' chosen.
    ''' </summary>
    Private Sub F_MDB_Material_Para__Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Prog_SPN_index 1 selects German and 2 selects English. Any other value falls to the
        ' empty Case Else, so every caption keeps the text set in the designer.
        Select Case AD_0.Mod_0.Prog_SPN_index

            Case 1 'gewählt ist deutsch 'linguistische Anpassung deutsch bei Aufruf
                Label_MatBez.Text = "Bezeichnung für Material:"
                Label_Kennung.Text = "Kennung:"

                ' Tab indices 0 to 5 are addressed directly, so the tab control must hold at least
                ' six pages; a missing page would throw when the form loads.
                TabControl1.TabPages(0).Text = "Steifigkeitsdaten"
                TabControl1.TabPages(1).Text = "Ermüdungsdaten"
                TabControl1.TabPages(2).Text = "Kälteverhalten"
                TabControl1.TabPages(3).Text = "Kostenparameter"
                TabControl1.TabPages(4).Text = "Prob.-Para."
                TabControl1.TabPages(5).Text = "ImKK Modell"

                Label_SteifD.Text = "Steifigkeitsparameter:"

                ' Every parameter grid uses the same three-column layout: column 0 is the name,
                ' column 1 the value and column 2 the unit. The combo handler relies on this when
                ' it greys out columns 0 and 2 and leaves column 1 editable.
                MDB_DataGrid_Steif.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Steif.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Steif.Columns(2).HeaderText = "Einheit"

                MDB_MWD_label_Steif.Text = "Versuchsdaten:"

                Label_ErmD.Text = "Ermüdungsparameter:"
                MDB_DataGrid_Erm.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Erm.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Erm.Columns(2).HeaderText = "Einheit"

                MDB_MWD_label_Erm.Text = "Versuchsdaten:"

                Label_KaelteD.Text = "Kälteverhalten:"

                MDB_DataGrid_Kaelte.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Kaelte.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Kaelte.Columns(2).HeaderText = "Einheit"

                ' This check box and its explanation text are shown only for the asphalt
                ' materials; the combo handler hides them for every other material.
                MDB_check_Kaelte.Text = "kryogene Spannung berechnen (Alternativlösung bei fehlenden Versuchsdaten)"
                MDB_txt_Kaelte.Text = "kryogene Spannungen in Abhängigkeit des E-Moduls bei T=-20°C berechnen"

                Label_KostenP.Text = "Kostenparameter:"

                MDB_DataGrid_Kosten.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_Kosten.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_Kosten.Columns(2).HeaderText = "Einheit"

                Label_Prob.Text = "Statistische Kenngrößen:"

                Label_ProbSteif.Text = "linearisierte Hauptkurve:"
                Label_ProbErm.Text = "linearisierte Ermüdungsfunktion:"

                MDB_DataGrid_ProbSteif.Columns(0).HeaderText = "Bez."
                MDB_DataGrid_ProbSteif.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_ProbSteif.Columns(2).HeaderText = "Einheit"

                MDB_DataGrid_ProbErm.Columns(0).HeaderText = "Bez."
                MDB_DataGrid_ProbErm.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_ProbErm.Columns(2).HeaderText = "Einheit"


                Label_ImKK_Modell.Text = "Modellparameter zum Verformungsverhalten:"

                MDB_DataGrid_ImKK.Columns(0).HeaderText = "Bezeichnung"
                MDB_DataGrid_ImKK.Columns(1).HeaderText = "Wert"
                MDB_DataGrid_ImKK.Columns(2).HeaderText = "Einheit"

                MDB_MWD_label_ImKK.Text = "Versuchsdaten:"

                Button_Abbrechen.Text = "Abbrechen"

            Case 2 'gewählt ist englisch 'linguistische Anpassung englisch bei Aufruf

                Label_MatBez.Text = "Name for material:"
                Label_Kennung.Text = "Type:"

                ' Only tab pages 0 to 4 are renamed in English, so page 5 keeps its designer
                ' caption in this case.
                TabControl1.TabPages(0).Text = "Stiffness para."
                TabControl1.TabPages(1).Text = "Fatigue para."
                TabControl1.TabPages(2).Text = "Behaviour at low T."
                TabControl1.TabPages(3).Text = "Cost para."
                TabControl1.TabPages(4).Text = "Prob.-para."

                Label_SteifD.Text = "Stiffness parameters:"

                MDB_DataGrid_Steif.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Steif.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Steif.Columns(2).HeaderText = "Unit"

                MDB_MWD_label_Steif.Text = "Test results:"

                Label_ErmD.Text = "Fatigue parameters:"
                MDB_DataGrid_Erm.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Erm.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Erm.Columns(2).HeaderText = "Unit"

                MDB_MWD_label_Erm.Text = "Test results:"

                Label_KaelteD.Text = "Behaviour at low temperature:"

                MDB_DataGrid_Kaelte.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Kaelte.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Kaelte.Columns(2).HeaderText = "Unit"

                MDB_check_Kaelte.Text = "Calc. cryogenic stress (alternative solution for missing test data)"
                MDB_txt_Kaelte.Text = "calc. cryogenic stresses in dependency on stiffness at T=-20°C"

                Label_KostenP.Text = "Cost parameters:"

                MDB_DataGrid_Kosten.Columns(0).HeaderText = "Name"
                MDB_DataGrid_Kosten.Columns(1).HeaderText = "Value"
                MDB_DataGrid_Kosten.Columns(2).HeaderText = "Unit"

                Label_Prob.Text = "Statistical parameters:"

                Label_ProbSteif.Text = "linearised Mastercurve:"
                ' Sets the caption of the label above the fatigue statistics grid in the
                ' probability tab.
                Label_ProbErm.Text = "linearised fatigue fanction:"

                MDB_DataGrid_ProbSteif.Columns(0).HeaderText = "Name"
                MDB_DataGrid_ProbSteif.Columns(1).HeaderText = "Value"
                MDB_DataGrid_ProbSteif.Columns(2).HeaderText = "Unit"

                MDB_DataGrid_ProbErm.Columns(0).HeaderText = "Name"
                MDB_DataGrid_ProbErm.Columns(1).HeaderText = "Value"
                MDB_DataGrid_ProbErm.Columns(2).HeaderText = "Unit"

                Label_ImKK_Modell.Text = "Model parameters for deformation behaviour:"

                MDB_DataGrid_ImKK.Columns(0).HeaderText = "Name"
                MDB_DataGrid_ImKK.Columns(1).HeaderText = "Value"
                MDB_DataGrid_ImKK.Columns(2).HeaderText = "Unit"

                MDB_MWD_label_ImKK.Text = "Test results:"

                Button_Abbrechen.Text = "Cancel"

            ' No texts are changed here, so the designer captions remain as they are.
            Case Else ' Meldung wenn nicht gewählt wurde bisher nur weil hier was stehen sollte

        End Select

    End Sub

    ''' <summary>
    ''' Rebuilds the grid layouts whenever another material type is selected. Each material string
    ''' has its own independent If block, so an item that matches none of them leaves every grid as
    ''' the previous selection left it. Only row counts, names, units and read-only colouring are
    ''' set here. Column 1 (the value) is never written, so values in rows that survive a RowCount
    ''' change stay in place.
    ''' </summary>
    Private Sub MDB_combo_MatK_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_combo_MatK.SelectedIndexChanged

        'Form-Parameter deklarieren
        Dim Neues_Material As String = ""

        ' SelectedIndex is -1 when no item is selected. In that case the empty Then branch runs
        ' and nothing is changed.
        If MDB_combo_MatK.SelectedIndex < 0 Then 'wenn nichts ausgewählt wird null zurück gegeben, dass ist unmöglich!

        Else

            'hier sind alle Schnittstellen zu Änderungen welche auf die ,...,AN Material zugreifen, 
            'da die ,...,AN Material und die übergebenden Material hier nicht über einander kopiert werden sind sie sicher ;-)

            'den gewählten Eigenschaftstring abfragen und dann Funktion starten
            Neues_Material = CType(MDB_combo_MatK.SelectedItem, String)

            ' Asphalt branch. The stiffness grid is shaped from the curve code in
            ' MDB_Daten_Steif(0, 1). After that, the fatigue, cold-behaviour, cost and ImKK grids
            ' are filled the same way for all three types, whatever the curve code is.
            If Neues_Material = "ADS" Or Neues_Material = "ABS" Or Neues_Material = "ATS" Then


                ' Curve code 1 gives six rows with E_min, E_max, z₁, z₀, T₀ and Φ. Codes 2, 3 and
                ' 4 are tested in separate Ifs below, so exactly one layout applies. For any other
                ' code, the stiffness grid keeps its previous shape and labels.
                If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 1 Then 'wenn alte Kurve Momentenkrümmungslinie
                    '1 Zeilen sichtbar
                    MDB_DataGrid_Steif.RowCount = 6
                    '2 Zeile "grau"
                    For j = 1 To 6
                        ' Column 0 (name) and column 2 (unit) are made read-only and grey in each
                        ' row, so the user can only edit column 1 (value).
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(0).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(2).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                    Next

                    '1 Zeile Beschreibungen)
                    MDB_DataGrid_Steif.Rows(0).Cells(0).Value = "E_min"
                    ' The units are stored in the cells as display text, including the brackets,
                    ' and are not interpreted anywhere in this form.
                    MDB_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
                    MDB_DataGrid_Steif.Rows(1).Cells(0).Value = "E_max"
                    MDB_DataGrid_Steif.Rows(1).Cells(2).Value = "[N/mm²]"

                    MDB_DataGrid_Steif.Rows(2).Cells(0).Value = "z₁"
                    MDB_DataGrid_Steif.Rows(2).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(3).Cells(0).Value = "z₀"
                    MDB_DataGrid_Steif.Rows(3).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(4).Cells(0).Value = "T₀"
                    MDB_DataGrid_Steif.Rows(4).Cells(2).Value = "[°C]"
                    ' "Φ"c is a Char literal, so this cell's Value is a Char rather than a String.
                    ' Code that compares cell values to strings must allow for this.
                    MDB_DataGrid_Steif.Rows(5).Cells(0).Value = "Φ"c
                    MDB_DataGrid_Steif.Rows(5).Cells(2).Value = "[-]"

                    'Versuchsdaten
                    If MDB_MWD_Button_Steif.Visible = True Then
                        ' The test-data button is enabled only if it is visible; its visibility is
                        ' decided outside this handler. Unlike codes 2 and 3, code 1 leaves the
                        ' test-data text box unchanged.
                        MDB_MWD_Button_Steif.Enabled = True
                    End If

                End If

                ' Curve code 2 gives six dimensionless coefficients a₁ to a₆. The test-data button
                ' is not enabled in this case, and the text box is set to "keine".
                If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 2 Then 'wenn alte Kurve Spannungs-Dehnungslinie
                    '1 Zeile sichtbar
                    MDB_DataGrid_Steif.RowCount = 6
                    '2 Zeile "grau"
                    For j = 1 To 6
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(0).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(2).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                    Next
                    '1 Zeile Beschreibungen
                    MDB_DataGrid_Steif.Rows(0).Cells(0).Value = "a₁"
                    ' All six coefficient rows in this layout carry the unit "[-]".
                    MDB_DataGrid_Steif.Rows(0).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(1).Cells(0).Value = "a₂"
                    MDB_DataGrid_Steif.Rows(1).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(2).Cells(0).Value = "a₃"
                    MDB_DataGrid_Steif.Rows(2).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(3).Cells(0).Value = "a₄"
                    MDB_DataGrid_Steif.Rows(3).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(4).Cells(0).Value = "a₅"
                    MDB_DataGrid_Steif.Rows(4).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(5).Cells(0).Value = "a₆"
                    MDB_DataGrid_Steif.Rows(5).Cells(2).Value = "[-]"

                    'Liegen keine Versuchsdaten für ADS,ABS und ATS vor? -> Textbox mit "keine" füllen
                    MDB_MWD_txt_Steif.Text = "keine"

                End If

                ' Codes 3 and 4 share the same six stiffness labels: E_min, E_max, b₁₂, b₁₁, b₀
                ' and Tᵣ. Only code 3 also fills the two statistics grids in the probability tab.
                If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 4 Or AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 3 Then 'wenn alte Kurve Welle_1/Klamm-Linie
                    '1 Zeilen sichtbar
                    MDB_DataGrid_Steif.RowCount = 6
                    '2 Zeile "grau"
                    For j = 1 To 6
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(0).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(2).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                    Next
                    '1 Zeile Beschreibungen

                    MDB_DataGrid_Steif.Rows(0).Cells(0).Value = "E_min"
                    MDB_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
                    MDB_DataGrid_Steif.Rows(1).Cells(0).Value = "E_max"
                    MDB_DataGrid_Steif.Rows(1).Cells(2).Value = "[N/mm²]"

                    ' The labels b₁₂, b₁₁ and b₀ are written in this order into rows 2 to 4.
                    MDB_DataGrid_Steif.Rows(2).Cells(0).Value = "b₁₂"
                    MDB_DataGrid_Steif.Rows(2).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(3).Cells(0).Value = "b₁₁"
                    MDB_DataGrid_Steif.Rows(3).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(4).Cells(0).Value = "b₀"
                    MDB_DataGrid_Steif.Rows(4).Cells(2).Value = "[-]"
                    MDB_DataGrid_Steif.Rows(5).Cells(0).Value = "Tᵣ"
                    MDB_DataGrid_Steif.Rows(5).Cells(2).Value = "[°C]"

                    'Prob.-Para.

                    If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 3 Then 'Wird nur hier geändert weil bei Welle_1 diese bei der biherigen Löschroutine raus fliegen würden

                        'Spaltenüberschrift mitkopieren obwohl derzeit bei einzeln 3 Werte gefordert sind als Nonsens belassen, falls irgendwann diese Kenngrößen auch benötigt werden
                        '1 Zeile sichtbar
                        MDB_DataGrid_ProbSteif.RowCount = 4
                        '1 Zeile Bezeichner
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(0).Value = "n"
                        ' In the statistics grids, each of the four rows is greyed cell by cell
                        ' instead of in a loop, but the effect is the same: name and unit are
                        ' read-only and only the value is editable.
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(2).Style.BackColor = Color.LightGray
                        '2 Zeile Bezeichner
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(0).Value = "σᵣ"
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(2).Style.BackColor = Color.LightGray
                        '3 Zeile Bezeichner
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(0).Value = "ẋ"c
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(2).Style.BackColor = Color.LightGray
                        '4 Zeile Bezeichner
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(0).Value = "Σ(xᵢ-ẋ)²"
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                        '----Tabelle
                        'Spaltenüberschrift mitkopieren obwohl derzeit bei einzeln 3 Werte gefordert sind als Nonsens belassen, falls irgendwann diese Kenngrößen auch benötigt werden
                        '1 Zeile sichtbar
                        MDB_DataGrid_ProbErm.RowCount = 4
                        '1 Zeile Bezeichner
                        MDB_DataGrid_ProbErm.Rows(0).Cells(0).Value = "n"
                        ' The fatigue statistics grid gets the same four labels as the stiffness
                        ' one: n, σᵣ, ẋ and Σ(xᵢ-ẋ)².
                        MDB_DataGrid_ProbErm.Rows(0).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(0).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbErm.Rows(0).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(0).Cells(2).Style.BackColor = Color.LightGray
                        '2 Zeile Bezeichner
                        MDB_DataGrid_ProbErm.Rows(1).Cells(0).Value = "σᵣ"
                        MDB_DataGrid_ProbErm.Rows(1).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(1).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbErm.Rows(1).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(1).Cells(2).Style.BackColor = Color.LightGray
                        '3 Zeile Bezeichner
                        MDB_DataGrid_ProbErm.Rows(2).Cells(0).Value = "ẋ"c
                        MDB_DataGrid_ProbErm.Rows(2).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(2).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbErm.Rows(2).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(2).Cells(2).Style.BackColor = Color.LightGray
                        '4 Zeile Bezeichner
                        MDB_DataGrid_ProbErm.Rows(3).Cells(0).Value = "Σ(xᵢ-ẋ)²"
                        MDB_DataGrid_ProbErm.Rows(3).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(3).Cells(2).Value = "[-]"
                        MDB_DataGrid_ProbErm.Rows(3).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                        'Liegen keine Versuchsdaten für Welle_1 vor? -> Textbox mit "keine" füllen
                        MDB_MWD_txt_Steif.Text = "keine"

                    End If

                End If

                '----Tabelle
                'Ermüdung
                '2 Zeilen sichtbar
                MDB_DataGrid_Erm.RowCount = 2
                '2 Zeile "grau"
                For j = 1 To 2
                    ' The fatigue grid always gets two rows, k and n, for every asphalt type. This
                    ' replaces the zero-row state that the non-asphalt branches leave behind.
                    MDB_DataGrid_Erm.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Erm.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Erm.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Erm.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                '2 Zeile Bezeichnungen)
                MDB_DataGrid_Erm.Rows(0).Cells(0).Value = "k"
                MDB_DataGrid_Erm.Rows(0).Cells(2).Value = "[-]"
                MDB_DataGrid_Erm.Rows(1).Cells(0).Value = "n"
                MDB_DataGrid_Erm.Rows(1).Cells(2).Value = "[-]"


                '----
                'Versuchsdaten Button einschalten
                If MDB_MWD_Button_Erm.Visible = True Then
                    ' This re-enables the fatigue test-data button, which the non-asphalt branches
                    ' disable, provided it is visible.
                    MDB_MWD_Button_Erm.Enabled = True
                End If

                '----Tabelle
                'Kälteverhalten
                '5 Zeilen sichtbar
                MDB_DataGrid_Kaelte.RowCount = 5
                '1 Zeile "grau"
                For j = 1 To 5
                    ' The cold-behaviour grid gets five rows, b₁ to b₅. This matches the five
                    ' values that MDB_MWD_Button_Kaelte_Eingabe_Click copies into it.
                    MDB_DataGrid_Kaelte.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kaelte.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kaelte.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kaelte.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                '2 Zeilen Bezeichnungen)
                MDB_DataGrid_Kaelte.Rows(0).Cells(0).Value = "b₁"
                MDB_DataGrid_Kaelte.Rows(0).Cells(2).Value = "[-]"
                MDB_DataGrid_Kaelte.Rows(1).Cells(0).Value = "b₂"
                MDB_DataGrid_Kaelte.Rows(1).Cells(2).Value = "[-]"
                MDB_DataGrid_Kaelte.Rows(2).Cells(0).Value = "b₃"
                MDB_DataGrid_Kaelte.Rows(2).Cells(2).Value = "[-]"
                MDB_DataGrid_Kaelte.Rows(3).Cells(0).Value = "b₄"
                MDB_DataGrid_Kaelte.Rows(3).Cells(2).Value = "[-]"
                MDB_DataGrid_Kaelte.Rows(4).Cells(0).Value = "b₅"
                MDB_DataGrid_Kaelte.Rows(4).Cells(2).Value = "[-]"

                ' The cryogenic-stress alternative is offered only for asphalt, so these two
                ' controls are made visible again here after other materials have hidden them.
                MDB_check_Kaelte.Visible = True
                MDB_txt_Kaelte.Visible = True

                '----Tabelle
                'Kosten
                MDB_DataGrid_Kosten.RowCount = 3
                '1 Zeile "grau"
                For j = 1 To 3
                    ' The cost grid has three rows for asphalt, FSS/ToB, HGT and Boden; only
                    ' All_Mat clears it.
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next

                '2 Zeilen Bezeichnungen)
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = "Raumdichte"
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = "[g/cm³]"
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = "Kosten"
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = "[€/t]"
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = "Mindesteinbaudicke"
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = "[mm]"

                '----Tabelle
                'Prob.-Para.
                'Ermüdung
                'ImKK_Modell
                '2 Zeile sichtbar
                MDB_DataGrid_ImKK.RowCount = 2
                '1 Zeile "grau"
                For j = 1 To 2
                    ' The ImKK model grid gets two rows, A and B, and only in this asphalt branch.
                    ' Every other material sets it to zero rows.
                    MDB_DataGrid_ImKK.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_ImKK.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_ImKK.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_ImKK.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next

                '2 Zeilen Bezeichnungen)
                MDB_DataGrid_ImKK.Rows(0).Cells(0).Value = "A"
                MDB_DataGrid_ImKK.Rows(0).Cells(2).Value = "[-]"
                MDB_DataGrid_ImKK.Rows(1).Cells(0).Value = "B"
                MDB_DataGrid_ImKK.Rows(1).Cells(2).Value = "[-]"

                'Versuchsdaten
                If MDB_MWD_Button_ImKK.Visible = True Then
                    ' This enables the ImKK test-data button only when it is visible, matching the
                    ' other two test-data buttons.
                    MDB_MWD_Button_ImKK.Enabled = True
                End If

                '----
            End If 'If Neues_Material = "ADS" Or Neues_Material = "ABS" Or Neues_Material = "ATS" Then


            ' FSS and ToB show three stiffness values: EV2, ES and max. ES. The fatigue,
            ' cold-behaviour and ImKK grids are emptied, and their test-data buttons are disabled.
            If Neues_Material = "FSS" Or Neues_Material = "ToB" Then

                '----Tabelle
                'Steifigkeit
                '2 Zeilen sichtbar
                MDB_DataGrid_Steif.RowCount = 3
                '2 Zeile "grau"
                For j = 1 To 3
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                '2 Zeile Beschreibungen

                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = "EV2"
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
                MDB_DataGrid_Steif.Rows(1).Cells(0).Value = "ES"
                MDB_DataGrid_Steif.Rows(1).Cells(2).Value = "[N/mm²]"
                MDB_DataGrid_Steif.Rows(2).Cells(0).Value = "max. ES"
                MDB_DataGrid_Steif.Rows(2).Cells(2).Value = "[N/mm²]"

                'Versuchsdaten
                If MDB_MWD_Button_Steif.Visible = True Then
                    ' Like every disable below, this happens only if the button is visible. A
                    ' hidden button keeps whatever Enabled state it had.
                    MDB_MWD_Button_Steif.Enabled = False
                End If

                '----Tabelle
                'Ermüdung
                '0 Zeilen sichtbar
                MDB_DataGrid_Erm.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_Erm.Visible = True Then
                    MDB_MWD_Button_Erm.Enabled = False
                End If

                '----Tabelle
                'Kälteverhalten
                '0 Zeilen sichtbar
                MDB_DataGrid_Kaelte.RowCount = 0

                ' This hides the cryogenic-stress option, because non-asphalt materials have no
                ' cold-behaviour data.
                MDB_check_Kaelte.Visible = False
                MDB_txt_Kaelte.Visible = False

                '----Tabelle
                'ImKK-Modell
                '0 Zeilen sichtbar
                MDB_DataGrid_ImKK.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_ImKK.Visible = True Then
                    MDB_MWD_Button_ImKK.Enabled = False
                End If

                '----Tabelle
                'Kosten
                MDB_DataGrid_Kosten.RowCount = 3
                '1 Zeile "grau"
                For j = 1 To 3
                    ' The cost grid uses the same three rows and units as in the asphalt branch.
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next

                '2 Zeilen Bezeichnungen)
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = "Raumdichte"
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = "[g/cm³]"
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = "Kosten"
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = "[€/t]"
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = "Mindesteinbaudicke"
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = "[mm]"


                '----
            End If 'If Neues_Material = "FSS" Or Neues_Material = "ToB" Then


            '----------------------------------------------------------------------------------------------------------------------
            'Schichtmaterial NICHT asphaltbasiert

            If Neues_Material = "HGT" Then

                '----Tabelle
                'Steifigkeit
                '2 Zeilen sichtbar
                MDB_DataGrid_Steif.RowCount = 2
                '2 Zeile "grau"
                For j = 1 To 2
                    ' HGT shows two stiffness rows, E_ATS and E_HGT. All other grids except cost
                    ' are cleared, as in the FSS/ToB branch.
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                '2 Zeile Beschreibungen

                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = "E_ATS"
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
                MDB_DataGrid_Steif.Rows(1).Cells(0).Value = "E_HGT"
                MDB_DataGrid_Steif.Rows(1).Cells(2).Value = "[N/mm²]"

                'Versuchsdaten
                If MDB_MWD_Button_Steif.Visible = True Then
                    MDB_MWD_Button_Steif.Enabled = False
                End If

                '----Tabelle
                'Ermüdung
                '0 Zeilen sichtbar
                MDB_DataGrid_Erm.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_Erm.Visible = True Then
                    MDB_MWD_Button_Erm.Enabled = False
                End If

                '----Tabelle
                'Kälteverhalten
                '0 Zeilen sichtbar
                MDB_DataGrid_Kaelte.RowCount = 0

                ' The cold-behaviour check box and its text are hidden together, so neither is
                ' left showing without the other.
                MDB_check_Kaelte.Visible = False
                MDB_txt_Kaelte.Visible = False

                '----Tabelle
                'ImKK Modell
                '0 Zeilen sichtbar
                MDB_DataGrid_ImKK.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_ImKK.Visible = True Then
                    MDB_MWD_Button_ImKK.Enabled = False
                End If

                '----Tabelle
                'Kosten
                MDB_DataGrid_Kosten.RowCount = 3
                '1 Zeile "grau"
                For j = 1 To 3
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next

                '2 Zeilen Bezeichnungen)
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = "Raumdichte"
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = "[g/cm³]"
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = "Kosten"
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = "[€/t]"
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = "Mindesteinbaudicke"
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = "[mm]"

                '----
            End If 'If Neues_Material = "HGT" Then

            ' Boden has a single stiffness row, EV2. The labels are written before the cells are
            ' greyed, but the order has no effect because neither step depends on the other.
            If Neues_Material = "Boden" Then

                '----Tabelle
                'Steifigkeit
                '1 Zeilen sichtbar
                MDB_DataGrid_Steif.RowCount = 1
                '1 Zeile Beschreibungen
                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = "EV2"
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
                '2 Zeile "grau"
                MDB_DataGrid_Steif.Rows(0).Cells(0).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                MDB_DataGrid_Steif.Rows(0).Cells(2).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                'Versuchsdaten
                If MDB_MWD_Button_Steif.Visible = True Then
                    ' The stiffness test-data button is disabled here, as in every non-asphalt
                    ' branch.
                    MDB_MWD_Button_Steif.Enabled = False
                End If

                '----Tabelle
                'Ermüdung
                '0 Zeilen sichtbar
                MDB_DataGrid_Erm.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_Erm.Visible = True Then
                    MDB_MWD_Button_Erm.Enabled = False
                End If

                '----Tabelle
                'Kälteverhalten
                '0 Zeilen sichtbar
                MDB_DataGrid_Kaelte.RowCount = 0
                MDB_check_Kaelte.Visible = False
                MDB_txt_Kaelte.Visible = False


                '----Tabelle
                'ImKK Modell
                '0 Zeilen sichtbar
                MDB_DataGrid_ImKK.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_ImKK.Visible = True Then
                    MDB_MWD_Button_ImKK.Enabled = False
                End If

                '----Tabelle
                'Kosten
                MDB_DataGrid_Kosten.RowCount = 3
                '1 Zeile "grau"    
                For j = 1 To 3
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(j - 1).Cells(2).Style.BackColor = Color.LightGray
                Next

                '2 Zeilen Bezeichnungen)
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = ""
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = ""
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = "Kosten für Planum"
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = "[€/m²]"
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = ""
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = ""

                '----
            End If

            ' All_Mat keeps only one stiffness row, E, and clears every other grid, including the
            ' cost grid, which no other branch clears.
            If Neues_Material = "All_Mat" Then

                '----Tabelle
                'Steifigkeit
                '1 Zeilen sichtbar
                MDB_DataGrid_Steif.RowCount = 1
                '1 Zeile Beschreibungen
                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = "E"
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = "[N/mm²]"
                '1 Zeile "grau"
                MDB_DataGrid_Steif.Rows(0).Cells(0).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                MDB_DataGrid_Steif.Rows(0).Cells(2).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                'Versuchsdaten
                If MDB_MWD_Button_Steif.Visible = True Then
                    MDB_MWD_Button_Steif.Enabled = False
                End If

                '----Tabelle
                'Ermüdung
                '0 Zeilen sichtbar
                MDB_DataGrid_Erm.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_Erm.Visible = True Then
                    MDB_MWD_Button_Erm.Enabled = False
                End If

                '----Tabelle
                'Kälteverhalten
                '0 Zeilen sichtbar
                MDB_DataGrid_Kaelte.RowCount = 0
                MDB_check_Kaelte.Visible = False
                MDB_txt_Kaelte.Visible = False

                '----Tabelle
                'Kosten
                '0 Zeilen sichtbar
                MDB_DataGrid_Kosten.RowCount = 0

                '----Tabelle
                'ImKK Modell
                '0 Zeilen sichtbar
                MDB_DataGrid_ImKK.RowCount = 0

                '----
                'Versuchsdaten Button ausschalten
                If MDB_MWD_Button_ImKK.Visible = True Then
                    MDB_MWD_Button_ImKK.Enabled = False
                End If

                '----
            End If


        End If

    End Sub

    ''' <summary>
    ''' Closes the form without touching Prog_Abfrage, so the flag keeps whatever value it had
    ''' before.
    ''' </summary>
    Private Sub Button_Abbrechen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click
        ' Schliessen des Fensters

        Me.Close()

    End Sub

    ''' <summary>
    ''' Sets the shared flag to 1 just before closing. The two support-point handlers below test
    ''' this same flag after their sub-dialog returns, so the value must be set before Close.
    ''' </summary>
    Private Sub Button_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_OK.Click
        'Kontrollabruf zur weiteren Vorgangsabfrage (siehe Prog_Abfrage = 1 im Hauptprogramm)

        AD_0.Mod_0.Prog_Abfrage = 1

        ' Cancel closes the form too and never sets Prog_Abfrage, so only OK leaves it at 1. A
        ' modal dialog is not disposed on Close (Hide would leave the owner disabled on Mono).
        Me.Close()

    End Sub

    ''' <summary>
    ''' Asks for a test-data file and copies it into the current material's folder, named after the
    ''' material name in MDB_TextBox_MatBez with the suffix "_Steif". Only on a successful copy is
    ''' that name, without its extension, written into the stiffness test-data text box.
    ''' </summary>
    Private Sub MDB_MWD_Button_Steif_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MDB_MWD_Button_Steif.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim datenmessung_pfad = ""
        Dim neu_name = ""
        Dim neu_pfad = ""


        'Öffnen Dialog mit allen Daten

        With OpenFileDialog1
            ' Both .TXT and .AZF files can be chosen, but the copy at the target always gets the
            ' .AZF extension.
            .Filter = "Versuchsdaten (*.TXT;*.AZF)|*.TXT;*.AZF"

            ' The dialog's result is not checked. A cancelled dialog leaves FileName empty, which
            ' the following test treats as "no file chosen".
            .ShowDialog()
            If .FileName <> "" Then
                datenmessung_pfad = .FileName
            End If

        End With

        'Abfrage auf Daten
        If datenmessung_pfad <> "" Then
            ' Name der Datei
            neu_name = MDB_TextBox_MatBez.Text.ToString + "_Steif"

            'neuer Pfad
            neu_pfad = AD_0.Mod_0.Prog_Projekt_Pfad + "Material\" + AD_0.Mod_3.MDB_Name + "\"

            ' Kopieren der Datei
            Try
                ' The target path is built by simple concatenation, so Prog_Projekt_Pfad must
                ' already end with a separator. For example, the material name "AC" and MDB_Name
                ' "M" give Prog_Projekt_Pfad + "Material\M\AC_Steif.AZF". Passing True overwrites
                ' an existing file of that name.
                My.Computer.FileSystem.CopyFile(datenmessung_pfad, neu_pfad + neu_name + ".AZF", True)
            Catch ex As Exception
                ' On any copy error the message is shown and the handler returns before the text
                ' box is updated, so the box keeps its old content.
                MessageBox.Show("Fehler beim Kopieren der Datei!")
                Exit Sub
            End Try

            'Datei in Pfad eintragen
            MDB_MWD_txt_Steif.Text = neu_name

        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the stiffness handler but uses the suffix "_Erm" and fills the fatigue
    ''' test-data text box.
    ''' </summary>
    Private Sub MDB_MWD_Button_Erm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles MDB_MWD_Button_Erm.Click
        Dim OpenFileDialog1 As New OpenFileDialog
        Dim datenmessung_pfad = ""
        Dim neu_name = ""
        Dim neu_pfad = ""

        'Öffnen Dialog mit allen Daten
        With OpenFileDialog1
            .Filter = "Versuchsdaten (*.TXT;*.AZF)|*.TXT;*.AZF"

            .ShowDialog()
            If .FileName <> "" Then
                datenmessung_pfad = .FileName
            End If

        End With

        'Abfrage auf Daten
        If datenmessung_pfad <> "" Then
            ' Name der Datei
            neu_name = MDB_TextBox_MatBez.Text.ToString + "_Erm"

            'neuer Pfad
            neu_pfad = AD_0.Mod_0.Prog_Projekt_Pfad + "Material\" + AD_0.Mod_3.MDB_Name + "\"

            ' Kopieren der Datei
            Try
                ' This copies into the same material folder and also overwrites an existing file.
                ' Only the suffix tells the fatigue and stiffness copies apart.
                My.Computer.FileSystem.CopyFile(datenmessung_pfad, neu_pfad + neu_name + ".AZF", True)
            Catch ex As Exception
                MessageBox.Show("Fehler beim Kopieren der Datei!")
                Exit Sub
            End Try

            'Datei in Pfad eintragen
            MDB_MWD_txt_Erm.Text = neu_name

        End If

    End Sub

    Private Sub MDB_MWD_Button_ImKK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_MWD_Button_ImKK.Click

    End Sub

    ''' <summary>
    ''' Opens the support-point sub-dialog for stiffness. The shared flag is reset to 0 first, so
    ''' only a confirmation inside the sub-dialog that sets it to 1 leads to the copy. The sub-form
    ''' is still read after ShowDialog returns, and only disposed at the end.
    ''' </summary>
    Private Sub MDB_MWD_Button_Steif_Eingabe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_MWD_Button_Steif_Eingabe.Click

        Dim F_Stuetzstellen_ADS As New F_MDB_Material_Para_Stuetzstellen_
        ' This array has indices 0 to 6. Only indices 1 to 6 are used, so loop index i matches
        ' grid row i - 1.
        Dim Ein_Vektor_Steif(6) As Double

        F_Stuetzstellen_ADS.Text = "Steifigkeit"

        ' Aufruf der Stützstellen-Eingabe
        AD_0.Mod_0.Prog_Abfrage = 0
        ' Because the sub-dialog is modal, execution waits here until it closes.
        F_Stuetzstellen_ADS.ShowDialog()

        ' Übertragen der Eingaben in das Grid
        If AD_0.Mod_0.Prog_Abfrage = 1 Then

            Try
                ' Übertragen der Abfrage in Vektor
                For i = 1 To 6
                    ' The cell value is converted implicitly to Double. An empty cell (Nothing)
                    ' becomes 0, while non-numeric text, or a grid with fewer than six rows,
                    ' throws and goes to the Catch.
                    Ein_Vektor_Steif(i) = F_Stuetzstellen_ADS.DataGrid_Para.Rows(i - 1).Cells(1).Value
                Next

            Catch ex As Exception
                ' Any conversion or row error skips the copy entirely, so the stiffness grid stays
                ' unchanged.
                MessageBox.Show("Fehler in Paremeterübergabe!")
                GoTo fertig
            End Try

            ' Übertragen des Einlesevektors in das Grid
            For i = 1 To Math.Min(6, MDB_DataGrid_Steif.RowCount)
                MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value = Ein_Vektor_Steif(i)
            Next

        End If

' This label is reached both normally and through the GoTo from the error path. The modal sub-form
' is not disposed when it closes, so it is disposed explicitly here.
fertig:
        F_Stuetzstellen_ADS.Close()
        F_Stuetzstellen_ADS.Dispose()

    End Sub

    ''' <summary>
    ''' Same procedure as the stiffness entry but with five values for the cold-behaviour grid. The
    ''' array again has indices 0 to 6; only 1 to 5 are filled, and 0 and 6 are unused.
    ''' </summary>
    Private Sub MDB_MWD_Button_Kaelte_Eingabe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MDB_MWD_Button_Kaelte_Eingabe.Click

        Dim F_Stuetzstellen_Kaelte As New F_MDB_Material_Para_Stuetzstellen_
        Dim Ein_Vektor_Kaelte(6) As Double

        F_Stuetzstellen_Kaelte.Text = "Kaelte"

        ' Aufruf der Stützstellen-Eingabe
        AD_0.Mod_0.Prog_Abfrage = 0
        F_Stuetzstellen_Kaelte.ShowDialog()

        ' Übertragen der Eingaben in das Grid
        If AD_0.Mod_0.Prog_Abfrage = 1 Then

            Try
                ' Übertragen der Abfrage in Vektor
                For i = 1 To 5
                    ' The sub-dialog grid must have at least five rows. Fewer rows, or a value
                    ' that cannot be converted, goes to the Catch, and nothing is written.
                    Ein_Vektor_Kaelte(i) = F_Stuetzstellen_Kaelte.DataGrid_Para.Rows(i - 1).Cells(1).Value
                Next

            Catch ex As Exception
                MessageBox.Show("Fehler in Paremeterübergabe!")
                GoTo fertig
            End Try

            ' Übertragen des Einlesevektors in das Grid
            For i = 1 To Math.Min(5, MDB_DataGrid_Kaelte.RowCount)
                MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value = Ein_Vektor_Kaelte(i)
            Next

        End If

' Both the normal path and the error path end here, where the sub-form is closed and disposed.
fertig:
        F_Stuetzstellen_Kaelte.Close()
        F_Stuetzstellen_Kaelte.Dispose()

    End Sub
End Class
