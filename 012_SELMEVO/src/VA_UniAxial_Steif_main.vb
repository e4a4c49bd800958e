' Prepares the form for the uniaxial stiffness evaluation: it reveals the five navigation buttons,
' three tab controls and toolbox, sets German or English captions, and resets the charts. A
' 25-entry label/unit table (temp_Col_ZK) is built once. It then feeds three places: the vertical
' result grid, the transposed summary grid and the shared array VA_AWG_ZF_Erg. Two kinds of stored
' settings are initialised only when empty: the LW range table and the column flags in
' VA_AWG_ZF_Erg_Ansicht. Finally the load routine opens panel 1 through
' VA_UniAxial_Steifigkeiten_GUI_Ansicht. That routine keeps a two-slot previous/current panel
' record in VA_Panel_Ansicht, which the load routine resets beforehand.
Imports System.Windows.Forms.DataVisualization.Charting

Partial Module VA_UniAxial_Steif_main

#Region "UniAxial_Steifigkeiten_Form_load + GUI - Ansicht "
    '**********************************************************************************************************************
    '**********************************************************************************************************************
    '********* Steifigkeiten   **********************
    '********* Einleitung / laden VA_Form_Steifigkeiten   ********************
    '**********************************************************************************************************************

    'Prozedur zum Laden aller Einleitungs Start- und Initialisierungswerte beim Prozedur_Start
    Public Sub VA_UniAxial_Steifigkeiten_Form_load(ByRef F_VA_main As F_VA_main_)
        'Initialisierungswerte für neuen Prüfkörper / neue Datenauswertung
        Dim temp_Col_ZK(,) As String = New String(25, 2) {}

        ' Called before any control is touched here, so every visibility, color and caption set
        ' below is applied after it and takes precedence for these controls.
        Call SELMEVO_OBF_Steuerung.SELMEVO_OBF_Elemente_ausblenden(F_VA_main)

        'Alle Button / TabControl / Panel Toolbox setzen
        F_VA_main.Button1.Visible = True
        ' All five buttons start Gainsboro; the LightGreen highlight of the active one is applied
        ' later by VA_UniAxial_Steifigkeiten_GUI_Ansicht when panel 1 is opened at the end of this
        ' routine.
        F_VA_main.Button1.BackColor = Drawing.Color.Gainsboro
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Drawing.Color.Gainsboro
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Drawing.Color.Gainsboro
        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = Drawing.Color.Gainsboro
        F_VA_main.Button5.Visible = True
        F_VA_main.Button5.BackColor = Drawing.Color.Gainsboro
        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.TabControl_3.Visible = True
        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True


        F_VA_main.StB_Button_HK_Para_uebernehmen.Enabled = False

        'Sprache einstellen
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1 'Deutsch
                '#########################################
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"
                F_VA_main.Button4.Text = "Grenzmodul"
                F_VA_main.Button5.Text = "Hauptkurve"

                F_VA_main.TabControl_1.TabPages.Item(0).Text = "vertikale Kraft"
                F_VA_main.TabControl_1.TabPages.Item(1).Text = "Regressionsparameter"
                F_VA_main.Chart1.ChartAreas.Item(0).AxisY.Title = "Kraft F [N]"
                F_VA_main.Chart1.ChartAreas.Item(0).AxisX.Title = "Zeit t [s]"
                ' Clearing the series on each load removes curves of a previously evaluated data
                ' set before a new one is read in.
                F_VA_main.Chart1.Series.Clear()


                F_VA_main.TabControl_2.TabPages.Item(0).Text = "vertikale Verformung"
                F_VA_main.TabControl_2.TabPages.Item(1).Text = "Regressionsparameter"
                F_VA_main.Chart2.ChartAreas.Item(0).AxisY.Title = "Verformung s(v) [mm]"
                F_VA_main.Chart2.ChartAreas.Item(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages.Item(0).Text = "horizontale Verformung"
                F_VA_main.TabControl_3.TabPages.Item(1).Text = "Regressionsparameter"
                F_VA_main.Chart3.ChartAreas.Item(0).AxisY.Title = "Verformung s(h) [mm]"
                F_VA_main.Chart3.ChartAreas.Item(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart3.Series.Clear()
                'Ergebniszusammenfassung Chart
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisY2.Enabled = AxisEnabled.True
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisY.Title = "Verformung s(v) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisY2.Title = "Kraft F [N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()

                'Ergebniszusammenfassung Grid
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(2).HeaderText = "Einheit"

                ' temp_Col_ZK is indexed from 1 to 25 in the first dimension, with the label in
                ' column 1 and the unit in column 2. Index 0 in either dimension is never filled,
                ' and every loop below starts at 1.
                temp_Col_ZK(1, 1) = "PK-Bez."
                temp_Col_ZK(1, 2) = "[-]"
                temp_Col_ZK(2, 1) = "T"
                temp_Col_ZK(2, 2) = "[°C]"
                temp_Col_ZK(3, 1) = "f"
                temp_Col_ZK(3, 2) = "[Hz]"

                ' VA_AWG_config(3, 2) selects the specimen geometry. With 1 only height and
                ' diameter are used, and row 6 gets an empty label with unit [-]. With 2, rows 4
                ' to 6 hold length, width and height. Any other value leaves rows 4 to 6 as
                ' Nothing.
                If AD_0.Mod_5.VA_AWG_config(3, 2) = 1 Then
                    temp_Col_ZK(4, 1) = "PK.-Höhe"
                    temp_Col_ZK(4, 2) = "[mm]"
                    temp_Col_ZK(5, 1) = "PK.-Durchm."
                    temp_Col_ZK(5, 2) = "[mm]"
                    temp_Col_ZK(6, 1) = ""
                    temp_Col_ZK(6, 2) = "[-]"
                End If

                If AD_0.Mod_5.VA_AWG_config(3, 2) = 2 Then
                    temp_Col_ZK(4, 1) = "PK Länge"
                    temp_Col_ZK(4, 2) = "[mm]"
                    temp_Col_ZK(5, 1) = "PK Breite"
                    temp_Col_ZK(5, 2) = "[mm]"
                    temp_Col_ZK(6, 1) = "PK Höhe"
                    temp_Col_ZK(6, 2) = "[mm]"
                End If


                ' Rows 7 to 25 are the same for both geometries.
                temp_Col_ZK(7, 1) = "MB vertikal"
                temp_Col_ZK(7, 2) = "[mm]"

                temp_Col_ZK(8, 1) = "Raumdichte"
                temp_Col_ZK(8, 2) = "[g/cm³]"

                temp_Col_ZK(9, 1) = "LW-Bereich"
                temp_Col_ZK(9, 2) = "[-]"

                temp_Col_ZK(10, 1) = "ΔF"
                temp_Col_ZK(10, 2) = "[N]"

                temp_Col_ZK(11, 1) = "R² (F)"
                temp_Col_ZK(11, 2) = "[-]"

                temp_Col_ZK(12, 1) = "Δs(v)"
                temp_Col_ZK(12, 2) = "[mm]"

                temp_Col_ZK(13, 1) = "R² (sv)"
                temp_Col_ZK(13, 2) = "[-]"

                temp_Col_ZK(14, 1) = "Δs(h)"
                temp_Col_ZK(14, 2) = "[mm]"

                temp_Col_ZK(15, 1) = "R² (sh)"
                temp_Col_ZK(15, 2) = "[-]"

                temp_Col_ZK(16, 1) = "σ(u)"
                temp_Col_ZK(16, 2) = "[N/mm²]"

                temp_Col_ZK(17, 1) = "σ(o)"
                temp_Col_ZK(17, 2) = "[N/mm²]"

                temp_Col_ZK(18, 1) = "Δσ(v)"
                temp_Col_ZK(18, 2) = "[N/mm²]"

                temp_Col_ZK(19, 1) = "ε(v)"
                temp_Col_ZK(19, 2) = "[‰]"

                temp_Col_ZK(20, 1) = "ε(h)"
                temp_Col_ZK(20, 2) = "[‰]"

                temp_Col_ZK(21, 1) = "μ"
                temp_Col_ZK(21, 2) = "[-]"

                temp_Col_ZK(22, 1) = "E-Modul"
                temp_Col_ZK(22, 2) = "[N/mm²]"

                temp_Col_ZK(23, 1) = "ε(pl,h)"
                temp_Col_ZK(23, 2) = "[‰/LW]"

                temp_Col_ZK(24, 1) = "δ(1)"
                temp_Col_ZK(24, 2) = "[rad]"

                temp_Col_ZK(25, 1) = "δ(2)"
                temp_Col_ZK(25, 2) = "[rad]"
                '#########################################
            Case 2 'Englisch
                '#########################################
                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"
                F_VA_main.Button4.Text = "Modulus limits"
                F_VA_main.Button5.Text = "Mastercurve"

                F_VA_main.TabControl_1.TabPages.Item(0).Text = "Vertical load"
                F_VA_main.TabControl_1.TabPages.Item(1).Text = "Regression parameters"
                F_VA_main.Chart1.ChartAreas.Item(0).AxisY.Title = "Load F [N]"
                F_VA_main.Chart1.ChartAreas.Item(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart1.Series.Clear()


                F_VA_main.TabControl_2.TabPages.Item(0).Text = "Vertical deformation"
                F_VA_main.TabControl_2.TabPages.Item(1).Text = "Regression parameters"
                F_VA_main.Chart2.ChartAreas.Item(0).AxisY.Title = "Deformation s(v) [mm]"
                F_VA_main.Chart2.ChartAreas.Item(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages.Item(0).Text = "Horizontal deformation"
                F_VA_main.TabControl_3.TabPages.Item(1).Text = "Regression parameters"
                F_VA_main.Chart3.ChartAreas.Item(0).AxisY.Title = "Deformation s(h) [mm]"
                F_VA_main.Chart3.ChartAreas.Item(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart3.Series.Clear()
                'Ergebniszusammenfassung Chart
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisY2.Enabled = AxisEnabled.True
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisY.Title = "Deformation s(v) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisY2.Title = "Load F [N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas.Item(0).AxisX.Title = "Time t [s]"

                F_VA_main.VA_AWT_chart_Erg.Series.Clear()

                'Ergebniszusammenfassung Grid
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns.Item(2).HeaderText = "Unit"

                ' The English branch must keep the same row order as the German one. The row index
                ' alone ties a label to its grid row, to its column in the summary grid and to its
                ' flag in VA_AWG_ZF_Erg_Ansicht.
                temp_Col_ZK(1, 1) = "TS Name"
                temp_Col_ZK(1, 2) = "[-]"
                temp_Col_ZK(2, 1) = "T"
                temp_Col_ZK(2, 2) = "[°C]"
                temp_Col_ZK(3, 1) = "f"
                temp_Col_ZK(3, 2) = "[Hz]"

                If AD_0.Mod_5.VA_AWG_config(3, 2) = 1 Then
                    temp_Col_ZK(4, 1) = "TS.-height"
                    temp_Col_ZK(4, 2) = "[mm]"
                    temp_Col_ZK(5, 1) = "TS.-diameter"
                    temp_Col_ZK(5, 2) = "[mm]"
                    temp_Col_ZK(6, 1) = ""
                    temp_Col_ZK(6, 2) = "[-]"
                End If

                If AD_0.Mod_5.VA_AWG_config(3, 2) = 2 Then
                    temp_Col_ZK(4, 1) = "TS Length"
                    temp_Col_ZK(4, 2) = "[mm]"
                    temp_Col_ZK(5, 1) = "TS Width"
                    temp_Col_ZK(5, 2) = "[mm]"
                    temp_Col_ZK(6, 1) = "TS Height"
                    temp_Col_ZK(6, 2) = "[mm]"
                End If

                temp_Col_ZK(7, 1) = "MB vertical"
                temp_Col_ZK(7, 2) = "[mm]"

                temp_Col_ZK(8, 1) = "Bulk density"
                temp_Col_ZK(8, 2) = "[g/cm³]"

                temp_Col_ZK(9, 1) = "LC-range"
                temp_Col_ZK(9, 2) = "[-]"

                temp_Col_ZK(10, 1) = "ΔF"
                temp_Col_ZK(10, 2) = "[N]"

                temp_Col_ZK(11, 1) = "R² (F)"
                temp_Col_ZK(11, 2) = "[-]"

                temp_Col_ZK(12, 1) = "Δs(v)"
                temp_Col_ZK(12, 2) = "[mm]"

                temp_Col_ZK(13, 1) = "R² (sv)"
                temp_Col_ZK(13, 2) = "[-]"

                temp_Col_ZK(14, 1) = "Δs(h)"
                temp_Col_ZK(14, 2) = "[mm]"

                temp_Col_ZK(15, 1) = "R² (sh)"
                temp_Col_ZK(15, 2) = "[-]"

                temp_Col_ZK(16, 1) = "σ(u)"
                temp_Col_ZK(16, 2) = "[N/mm²]"

                temp_Col_ZK(17, 1) = "σ(o)"
                temp_Col_ZK(17, 2) = "[N/mm²]"

                temp_Col_ZK(18, 1) = "Δσ(v)"
                temp_Col_ZK(18, 2) = "[N/mm²]"

                temp_Col_ZK(19, 1) = "ε(v)"
                temp_Col_ZK(19, 2) = "[‰]"

                temp_Col_ZK(20, 1) = "ε(h)"
                temp_Col_ZK(20, 2) = "[‰]"

                temp_Col_ZK(21, 1) = "μ"
                temp_Col_ZK(21, 2) = "[-]"

                temp_Col_ZK(22, 1) = "E-Modul"
                temp_Col_ZK(22, 2) = "[N/mm²]"

                temp_Col_ZK(23, 1) = "ε(pl,h)"
                temp_Col_ZK(23, 2) = "[‰/LW]"

                temp_Col_ZK(24, 1) = "δ(1)"
                temp_Col_ZK(24, 2) = "[rad]"

                temp_Col_ZK(25, 1) = "δ(2)"
                temp_Col_ZK(25, 2) = "[rad]"
                '#########################################
        End Select

        'Initialisierungswerte für neuen Prüfkörper / neue Datenauswertung nur bei Programmstart
        If AD_0.Mod_5.VA_MWD_LW_Bereich(0, 0) = 0 Then
            ' The 7 by 4 array stores the number of used rows (6) in (0, 0). Rows 1 to 6 each
            ' carry three values in columns 1 to 3. Column 0 of those rows and the rest of row 0
            ' stay Nothing.
            AD_0.Mod_5.VA_MWD_LW_Bereich = New Object(6, 3) {}
            AD_0.Mod_5.VA_MWD_LW_Bereich(0, 0) = 6
            AD_0.Mod_5.VA_MWD_LW_Bereich(1, 1) = 10
            AD_0.Mod_5.VA_MWD_LW_Bereich(1, 2) = 98
            AD_0.Mod_5.VA_MWD_LW_Bereich(1, 3) = 102
            AD_0.Mod_5.VA_MWD_LW_Bereich(2, 1) = 5
            AD_0.Mod_5.VA_MWD_LW_Bereich(2, 2) = 93
            AD_0.Mod_5.VA_MWD_LW_Bereich(2, 3) = 97
            AD_0.Mod_5.VA_MWD_LW_Bereich(3, 1) = 3
            AD_0.Mod_5.VA_MWD_LW_Bereich(3, 2) = 43
            AD_0.Mod_5.VA_MWD_LW_Bereich(3, 3) = 47
            AD_0.Mod_5.VA_MWD_LW_Bereich(4, 1) = 1
            AD_0.Mod_5.VA_MWD_LW_Bereich(4, 2) = 13
            AD_0.Mod_5.VA_MWD_LW_Bereich(4, 3) = 17
            AD_0.Mod_5.VA_MWD_LW_Bereich(5, 1) = 0.3
            AD_0.Mod_5.VA_MWD_LW_Bereich(5, 2) = 8
            AD_0.Mod_5.VA_MWD_LW_Bereich(5, 3) = 12
            AD_0.Mod_5.VA_MWD_LW_Bereich(6, 1) = 0.1
            AD_0.Mod_5.VA_MWD_LW_Bereich(6, 2) = 3
            AD_0.Mod_5.VA_MWD_LW_Bereich(6, 3) = 7

        End If


        'Vorgabewerte für Start- und Initialisierungswerte
        F_VA_main.StB_Check_Frequenz.Checked = True
        F_VA_main.StB_Check_Temperatur.Checked = True
        F_VA_main.StB_CheckLWBereich.Checked = True
        F_VA_main.StB_Check_Tuf_TP.Checked = True

        'Allgemeine Datensatz initialisieren / Setzen Header

        'Zusammenfassung allgemeine Daten, Initialisierung ZF - Grid
        'Spaltentitel einlesen
        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 25

        ' Columns 0 and 2 become gray, read-only label and unit cells. Column 1 is cleared so no
        ' value from a previous specimen remains; it is not made read-only here.
        For j = 1 To 25
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(j - 1).Cells(0).Value = temp_Col_ZK(j, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(j - 1).Cells(0).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(j - 1).Cells(0).ReadOnly = True

            F_VA_main.VA_AWT_DataGrid_Erg.Rows(j - 1).Cells(1).Value = Nothing

            F_VA_main.VA_AWT_DataGrid_Erg.Rows(j - 1).Cells(2).Value = temp_Col_ZK(j, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(j - 1).Cells(2).Style.BackColor = Drawing.Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(j - 1).Cells(2).ReadOnly = True
        Next

        ' Reallocated on every load, so any results stored in it are discarded. (0, 2) holds the
        ' column count 25, row 1 the labels and row 2 the units, each at columns 1 to 25.
        AD_0.Mod_5.VA_AWG_ZF_Erg = New Object(2, 25) {}

        AD_0.Mod_5.VA_AWG_ZF_Erg(0, 2) = 25

        ' Setzen Header Grid
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 25

        For j = 1 To 25
            AD_0.Mod_5.VA_AWG_ZF_Erg(1, j) = temp_Col_ZK(j, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(j - 1).Value = temp_Col_ZK(j, 1)

            AD_0.Mod_5.VA_AWG_ZF_Erg(2, j) = temp_Col_ZK(j, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(j - 1).Value = temp_Col_ZK(j, 2)
        Next


        'Sichtbarkeit der Spalten im Grid
        If AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(0) <> 25 Then
            AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht = New Integer(25) {}
            AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(0) = 25
            For j = 1 To 25
                AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(j) = 0
            Next
        End If

        ' Forced to 1 on every load: name, temperature and frequency, then the geometry rows. If
        ' an earlier load used geometry 2, flag 6 keeps 1 under geometry 1, because nothing here
        ' clears it.
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(1) = 1
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(2) = 1
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(3) = 1


        If AD_0.Mod_5.VA_AWG_config(3, 2) = 1 Then
            AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(4) = 1
            AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(5) = 1
        End If

        If AD_0.Mod_5.VA_AWG_config(3, 2) = 2 Then
            AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(4) = 1
            AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(5) = 1
            AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(6) = 1
        End If

        ' Also forced to 1 regardless of earlier settings. Flag 24 is the δ(1) entry.
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(10) = 1 'ΔF 
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(18) = 1 'Δσ(v)
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(19) = 1 ' ε(v) 
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(22) = 1 ' E-Modul
        AD_0.Mod_5.VA_AWG_ZF_Erg_Ansicht(24) = 1


        ' Runs after the labels, units and flags are all written, so the summary grid reflects the
        ' state set up above.
        Call SELMEVO_Daten.VA_AWG_ZF_Ansicht(0, 0, F_VA_main)

        ' VA_UniAxial_Steifigkeiten_GUI_Ansicht copies slot 2 into slot 1 before hiding the panel
        ' found there. Putting 0 in slot 2 makes that copy 0, which matches no Case, so nothing is
        ' hidden and only panel 1 is shown. Panels 2 to 5 keep whatever visibility they had.
        AD_0.Mod_5.VA_Panel_Ansicht(2) = 0
        AD_0.Mod_5.VA_Panel_Ansicht(1) = 0
        Call VA_UniAxial_Steifigkeiten_GUI_Ansicht(F_VA_main, 1)

        'Buttons / Menue

        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False

    End Sub


    'Ansicht_GUI_Steifigkeit  Steuerung ein / ausblenden 
    Public Sub VA_UniAxial_Steifigkeiten_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, ByVal temp_Panael_neu As Integer)

        ' Turns VA_Panel_Ansicht into a two-slot record: slot 1 receives the panel shown until now
        ' and slot 2 the requested one. Values 1 to 5 correspond to Button1 to Button5.
        AD_0.Mod_5.VA_Panel_Ansicht(1) = AD_0.Mod_5.VA_Panel_Ansicht(2)
        AD_0.Mod_5.VA_Panel_Ansicht(2) = temp_Panael_neu

        ' Hides the previous panel and its toolbox sub-panel and returns its button to Gainsboro.
        ' For example, pressing Button3 while on panel 1 gives slots (1, 3): Panel_Versuchsdaten
        ' is hidden here and Panel_Zusammenfassung shown below. A previous value of 0 or outside 1
        ' to 5 hides nothing.
        Select Case AD_0.Mod_5.VA_Panel_Ansicht(1)

            Case 1
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = Drawing.Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False


            Case 2
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False
                F_VA_main.Button2.BackColor = Drawing.Color.Gainsboro

            Case 3
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = Drawing.Color.Gainsboro

            Case 4
                F_VA_main.Panel_SZSV_Grenzmodul.Visible = False
                F_VA_main.StB_Panel_GM.Visible = False
                F_VA_main.Button4.BackColor = Drawing.Color.Gainsboro

            Case 5

                F_VA_main.Panel_SZSV_Hauptkurve.Visible = False
                F_VA_main.StB_Panel_HK.Visible = False
                F_VA_main.Button5.BackColor = Drawing.Color.Gainsboro

        End Select

        ' Shows the requested panel and toolbox sub-panel, sets the shared toolbox label and marks
        ' the button LightGreen. The label texts are German whatever the language index.
        ' Requesting the panel already shown hides it above and shows it again here, so it ends
        ' visible. A value outside 1 to 5 shows nothing, while the previous panel is already
        ' hidden.
        Select Case AD_0.Mod_5.VA_Panel_Ansicht(2)

            Case 1
                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"
                F_VA_main.Button1.BackColor = Drawing.Color.LightGreen

            Case 2
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = Drawing.Color.LightGreen

            Case 3
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Drawing.Color.LightGreen

            Case 4
                F_VA_main.Panel_SZSV_Grenzmodul.Visible = True
                F_VA_main.StB_Panel_GM.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Grenzmodul)"
                F_VA_main.Button4.BackColor = Drawing.Color.LightGreen

            Case 5

                F_VA_main.Panel_SZSV_Hauptkurve.Visible = True
                F_VA_main.StB_Panel_HK.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Hauptkurve)"
                F_VA_main.Button5.BackColor = Drawing.Color.LightGreen

        End Select
    End Sub
#End Region
End Module
