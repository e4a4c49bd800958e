' Prepares the main test-evaluation form and switches between its five work panels. The load
' routine first hides form elements, then shows the navigation buttons and tab controls. It labels
' buttons, tabs, charts and grids in German or English according to Prog_SPN_index. It seeds a
' default six-row table in VA_MWD_LW_Bereich, fills the 22-row result grid and the transposed
' two-row summary grid from one label/unit array, sets the default summary columns, and opens
' panel 1. The panel routine keeps the previous panel in VA_Panel_Ansicht(1) and the current one
' in VA_Panel_Ansicht(2); load clears both first, so its first switch hides nothing.
Option Explicit On
Imports AD_0.Mod_0
Imports AD_0.Mod_5
Imports System.Drawing


Imports System.Math
Imports Microsoft

Partial Module VA_SZSV_Steif_main
    ''' <summary>
    ''' Rebuilds the form's labels and tables on every call. The result values are emptied each
    ''' time, but VA_MWD_LW_Bereich and the summary column selection can survive from an earlier
    ''' load.
    ''' </summary>
    Public Sub VA_SZSV_Steifigkeiten_Form_load(ByRef F_VA_main As F_VA_main_)

        'Prozedur für das Laden der Form Versuchsauswertung (Main)

        'Definitionen Lokale Variablen
        Dim temp_Bez(,) As String
        ' Indices 1 to 22 and 1 to 2 are used, leaving row 0 and column 0 empty. Column 1 holds
        ' the display label and column 2 the unit string, so row Zl serves as one result quantity
        ' in both grids below.
        ReDim temp_Bez(22, 2)

        ' Called before any control is made visible, so the Visible settings that follow are
        ' applied after it.
        SELMEVO_OBF_Elemente_ausblenden(F_VA_main)

        ' All five navigation buttons start in neutral Gainsboro; the panel switch later paints
        ' only the active one LightGreen and resets the one it leaves.
        F_VA_main.Button1.Visible = True
        F_VA_main.Button1.BackColor = Color.Gainsboro
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Color.Gainsboro
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Color.Gainsboro
        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = Color.Gainsboro
        F_VA_main.Button5.Visible = True
        F_VA_main.Button5.BackColor = Color.Gainsboro


        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.TabControl_3.Visible = True

        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True

        ' Starts disabled together with the step buttons disabled at the end of this routine.
        F_VA_main.StB_Button_HK_Para_uebernehmen.Enabled = False

        'für die Programmierung der Labels 

        Select Case Prog_SPN_index
            ' Any Prog_SPN_index other than 1 or 2 matches no case, so no texts are set and every
            ' temp_Bez entry stays Nothing, which leaves the label and unit cells of both grids
            ' empty.
            Case 1 ' Deutsch
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"
                F_VA_main.Button4.Text = "Grenzmodul"
                F_VA_main.Button5.Text = "Hauptkurve"

                F_VA_main.TabControl_1.TabPages(0).Text = "vertikale Kraft"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regressionsparameter"

                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                ' Only the series are cleared, so plotted data from a previous load disappears
                ' while the axis titles set just above remain.
                F_VA_main.Chart1.Series.Clear()

                F_VA_main.TabControl_2.TabPages(0).Text = "horizontale Verformung"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regressionsparameter"

                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Verformung s(h) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages(0).Text = "vertikale Verformung"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regressionsparameter"

                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Verformung s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.Chart3.Series.Clear()

                ' The result chart shows two quantities over time, with horizontal deformation on
                ' the primary Y axis and force on the secondary Y2 axis, which is switched on
                ' here.
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Verformung s(h) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Title = "Kraft F [N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Zeit t [s]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()

                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Einheit"

                ' The row number is the key shared by both grids and VA_AWG_ZF_Erg_Ansicht; for
                ' example, index 7 is the LW range and index 19 the E-modulus in either language.
                temp_Bez(1, 1) = "PK-Bez." : temp_Bez(1, 2) = "[-]"
                temp_Bez(2, 1) = "T" : temp_Bez(2, 2) = "[°C]"
                temp_Bez(3, 1) = "f" : temp_Bez(3, 2) = "[Hz]"
                temp_Bez(4, 1) = "PK.-Höhe" : temp_Bez(4, 2) = "[mm]"
                temp_Bez(5, 1) = "PK.-Durchm." : temp_Bez(5, 2) = "[mm]"
                temp_Bez(6, 1) = "Raumdichte" : temp_Bez(6, 2) = "[g/cm³]"
                temp_Bez(7, 1) = "LW-Bereich" : temp_Bez(7, 2) = "[-]"
                temp_Bez(8, 1) = "ΔF" : temp_Bez(8, 2) = "[N]"
                temp_Bez(9, 1) = "R² (F)" : temp_Bez(9, 2) = "[-]"
                temp_Bez(10, 1) = "Δs(v)" : temp_Bez(10, 2) = "[mm]"
                temp_Bez(11, 1) = "R² (sv)" : temp_Bez(11, 2) = "[-]"
                temp_Bez(12, 1) = "Δs(h)" : temp_Bez(12, 2) = "[mm]"
                temp_Bez(13, 1) = "R² (sh)" : temp_Bez(13, 2) = "[-]"
                temp_Bez(14, 1) = "σ(u)" : temp_Bez(14, 2) = "[N/mm²]"
                temp_Bez(15, 1) = "σ(o)" : temp_Bez(15, 2) = "[N/mm²]"
                temp_Bez(16, 1) = "Δσ(h)" : temp_Bez(16, 2) = "[N/mm²]"
                temp_Bez(17, 1) = "μ" : temp_Bez(17, 2) = "[-]"
                temp_Bez(18, 1) = "ε(h)" : temp_Bez(18, 2) = "[‰]"
                temp_Bez(19, 1) = "E-Modul" : temp_Bez(19, 2) = "[N/mm²]"
                temp_Bez(20, 1) = "ε(pl,h)" : temp_Bez(20, 2) = "[‰/LW]"
                temp_Bez(21, 1) = "δ(1)" : temp_Bez(21, 2) = "[rad]"
                temp_Bez(22, 1) = "δ(2)" : temp_Bez(22, 2) = "[rad]"


            ' Same 22 indices and the same units as the German case, so the tables keep one layout
            ' whatever the language.
            Case 2
                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"
                F_VA_main.Button4.Text = "Modulus limits"
                F_VA_main.Button5.Text = "Mastercurve"

                F_VA_main.TabControl_1.TabPages(0).Text = "Vertical load"
                F_VA_main.TabControl_1.TabPages(1).Text = "Regression parameters"

                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart1.Series.Clear()

                F_VA_main.TabControl_2.TabPages(0).Text = "Horizontal deformation"
                F_VA_main.TabControl_2.TabPages(1).Text = "Regression parameters"

                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "Deformation s(h) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart2.Series.Clear()

                F_VA_main.TabControl_3.TabPages(0).Text = "Vertical deformation"
                F_VA_main.TabControl_3.TabPages(1).Text = "Regression parameters"

                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Deformation s(v) [mm]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.Chart3.Series.Clear()

                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.True
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "Deformation s(h) [mm]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Title = "Load F [N]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Time t [s]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()

                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Unit"


                temp_Bez(1, 1) = "TS Name" : temp_Bez(1, 2) = "[-]"
                temp_Bez(2, 1) = "T" : temp_Bez(2, 2) = "[°C]"
                temp_Bez(3, 1) = "f" : temp_Bez(3, 2) = "[Hz]"
                temp_Bez(4, 1) = "TS.-height" : temp_Bez(4, 2) = "[mm]"
                temp_Bez(5, 1) = "TS.-diameter" : temp_Bez(5, 2) = "[mm]"
                temp_Bez(6, 1) = "Bulk density" : temp_Bez(6, 2) = "[g/cm³]"
                temp_Bez(7, 1) = "LC-range" : temp_Bez(7, 2) = "[-]"
                temp_Bez(8, 1) = "ΔF" : temp_Bez(8, 2) = "[N]"
                temp_Bez(9, 1) = "R² (F)" : temp_Bez(9, 2) = "[-]"
                temp_Bez(10, 1) = "Δs(v)" : temp_Bez(10, 2) = "[mm]"
                temp_Bez(11, 1) = "R² (sv)" : temp_Bez(11, 2) = "[-]"
                temp_Bez(12, 1) = "Δs(h)" : temp_Bez(12, 2) = "[mm]"
                temp_Bez(13, 1) = "R² (sh)" : temp_Bez(13, 2) = "[-]"
                temp_Bez(14, 1) = "σ(u)" : temp_Bez(14, 2) = "[N/mm²]"
                temp_Bez(15, 1) = "σ(o)" : temp_Bez(15, 2) = "[N/mm²]"
                temp_Bez(16, 1) = "Δσ(h)" : temp_Bez(16, 2) = "[N/mm²]"
                temp_Bez(17, 1) = "μ" : temp_Bez(17, 2) = "[-]"
                temp_Bez(18, 1) = "ε(h)" : temp_Bez(18, 2) = "[‰]"
                temp_Bez(19, 1) = "E-Modul" : temp_Bez(19, 2) = "[N/mm²]"
                temp_Bez(20, 1) = "ε(pl,h)" : temp_Bez(20, 2) = "[‰/LW]"
                temp_Bez(21, 1) = "δ(1)" : temp_Bez(21, 2) = "[rad]"
                temp_Bez(22, 1) = "δ(2)" : temp_Bez(22, 2) = "[rad]"


        End Select


        ' Row 0, column 0 holds the number of filled rows, so 0 means the table has not been set
        ' up yet; once it holds 6, later loads keep whatever the table contains.
        If VA_MWD_LW_Bereich(0, 0) = 0 Then

            ' Creates 7 by 4 slots, but only column 0 of row 0 and columns 1 to 3 of rows 1 to 6
            ' are written. In each row, column 2 is smaller than column 3, for example 98 and 102
            ' in row 1. Column 1 falls from 10 in row 1 to 0.1 in row 6.
            ReDim VA_MWD_LW_Bereich(6, 3)
            VA_MWD_LW_Bereich(0, 0) = 6

            VA_MWD_LW_Bereich(1, 1) = 10 : VA_MWD_LW_Bereich(1, 2) = 98 : VA_MWD_LW_Bereich(1, 3) = 102
            VA_MWD_LW_Bereich(2, 1) = 5 : VA_MWD_LW_Bereich(2, 2) = 93 : VA_MWD_LW_Bereich(2, 3) = 97
            VA_MWD_LW_Bereich(3, 1) = 3 : VA_MWD_LW_Bereich(3, 2) = 43 : VA_MWD_LW_Bereich(3, 3) = 47
            VA_MWD_LW_Bereich(4, 1) = 1 : VA_MWD_LW_Bereich(4, 2) = 13 : VA_MWD_LW_Bereich(4, 3) = 17
            VA_MWD_LW_Bereich(5, 1) = 0.3 : VA_MWD_LW_Bereich(5, 2) = 8 : VA_MWD_LW_Bereich(5, 3) = 12
            VA_MWD_LW_Bereich(6, 1) = 0.1 : VA_MWD_LW_Bereich(6, 2) = 3 : VA_MWD_LW_Bereich(6, 3) = 7
        End If

        ' These four check boxes are set to checked on every load, whatever state they had before.
        F_VA_main.StB_Check_Frequenz.Checked = True
        F_VA_main.StB_Check_Temperatur.Checked = True
        F_VA_main.StB_CheckLWBereich.Checked = True
        F_VA_main.StB_Check_Tuf_TP.Checked = True


        'Erstellen der Tabelle zur Auswertung 
        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 22

        ' Maps the 1-based label array to 0-based grid rows, for example Zl = 19 fills row 18 with
        ' "E-Modul" and "[N/mm²]". Label and unit cells are grey and read-only, so only the value
        ' column can be edited; setting it to Nothing empties results from an earlier evaluation.
        For Zl = 1 To 22
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zl - 1).Cells(0).Value = temp_Bez(Zl, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zl - 1).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zl - 1).Cells(0).ReadOnly = True

            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zl - 1).Cells(1).Value = Nothing

            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zl - 1).Cells(2).Value = temp_Bez(Zl, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zl - 1).Cells(2).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows(Zl - 1).Cells(2).ReadOnly = True

        Next Zl

        ' Row 0 is a header row where (0, 2) stores the column count 22, and rows 1 and 2 mirror
        ' the label and unit rows of the summary grid. The summary grid is transposed against the
        ' result grid, with 2 rows of 22 columns instead of 22 rows of 3 columns.
        ReDim VA_AWG_ZF_Erg(2, 22)
        VA_AWG_ZF_Erg(0, 2) = 22
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 22


        ' Eintragen der Beschriftung aus dem Cell Value "Cells[ ]" invertiert.

        For Zl = 1 To 22
            ' Index Zl goes to grid column Zl - 1, with the label in grid row 0 and array row 1.
            VA_AWG_ZF_Erg(1, Zl) = temp_Bez(Zl, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows.Item(0).Cells(Zl - 1).Value = temp_Bez(Zl, 1)

            ' The unit goes to grid row 1 and array row 2, keeping array and grid in the same
            ' column order.
            VA_AWG_ZF_Erg(2, Zl) = temp_Bez(Zl, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows.Item(1).Cells(Zl - 1).Value = temp_Bez(Zl, 2)
        Next Zl


        'Prüfung ob  Muster zu Anzahl Ziele passen 
        '  True =  Analyse übertragen 
        '  False = Neue Anzahl wird definiert und Muster aufgebaut 

        If Not VA_AWG_ZF_Erg_Ansicht(0) = 22 Then
            ' Index 0 stores the entry count; only when it differs from 22 is the array rebuilt
            ' with every flag set to Nothing. Otherwise earlier flags are kept and only the
            ' defaults below are applied over them.
            ReDim VA_AWG_ZF_Erg_Ansicht(22)
            VA_AWG_ZF_Erg_Ansicht(0) = 22

            For Zl = 1 To 22
                VA_AWG_ZF_Erg_Ansicht(Zl) = Nothing
            Next Zl

        End If

        ' Default - Ansicht Ziele 
        '  Bezeichnung Druckkörper, Temperatur, Frequenz, LW-Bereich 

        VA_AWG_ZF_Erg_Ansicht(1) = 1
        ' Together with index 1, flags 1, 2, 3, 7, 16, 17, 18, 19 and 22 are set to 1 on every
        ' load. With the German labels these are specimen name, T, f, LW range, Δσ(h), μ, ε(h),
        ' E-modulus and δ(2).
        VA_AWG_ZF_Erg_Ansicht(2) = 1
        VA_AWG_ZF_Erg_Ansicht(3) = 1
        VA_AWG_ZF_Erg_Ansicht(7) = 1
        VA_AWG_ZF_Erg_Ansicht(16) = 1
        VA_AWG_ZF_Erg_Ansicht(17) = 1
        VA_AWG_ZF_Erg_Ansicht(18) = 1
        VA_AWG_ZF_Erg_Ansicht(19) = 1
        VA_AWG_ZF_Erg_Ansicht(22) = 1

        ' Anzeigen der Tabelle 
        VA_AWG_ZF_Ansicht(0, 0, F_VA_main)


        'Aktives Panel festlegen - nur Controls dieses Panels aktiv 
        VA_Panel_Ansicht(2) = Nothing ' VA_Panel_Ansicht(2) = (neu) neu ist noch nicht definiert.
        ' With both entries cleared, the following switch to panel 1 reads an old index of
        ' Nothing, which is 0 for an Integer comparison. It matches no case and hides nothing.
        VA_Panel_Ansicht(1) = Nothing ' VA_Panel_Ansicht(1) = alt ist noch nicht definiert.


        'IN DIESER ZEILE WIRD DIE OBERFLÄCHE WEITERENTWICKELT ! 

        VA_SZSV_Steifigkeiten_GUI_Ansicht(F_VA_main, 1)


        ' After load only the file-read step is available; the data, regression, evaluation,
        ' take-over and GM buttons start disabled.
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False


    End Sub

    ''' <summary>
    ''' Trace: with panel 2 current, a call with 3 stores 2 as old and 3 as new, hides the
    ''' evaluation panel and its toolbox, and shows the summary panel. A value outside 1 to 5 still
    ''' hides the old panel and is stored as current, but shows nothing. Passing the current panel
    ''' again hides and then re-shows it, so it stays visible.
    ''' </summary>
    Public Sub VA_SZSV_Steifigkeiten_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, temp_Panael_neu As Integer)
        '******************************************************************************************
        'Beschreibung:  Prozedur zur Auswahl des zu  nutzenden panels.  
        '               Übergabe P ist Zahl 1-5 und wird in Index(2) abgelegt.
        '               bei Aufruf der Prozedur wird Index(1)= Index (2) kopiert. Index (2) wird neu beschrieben.
        '               für den Wechsel der Ansicht werden 2 Schritte durchgeführt.
        '               1. alle offenen Panel werden invisible.
        '               2. Neues Panel wird visible = True
        '******************************************************************************************
        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        ' The old index must be copied before this line overwrites entry 2; swapping the two lines
        ' would make both cases below act on the new panel.
        VA_Panel_Ansicht(2) = temp_Panael_neu

        ' Resets the old panel's button to Gainsboro and hides both its main panel and its toolbox
        ' sub-panel, so only one pair stays visible.
        Select Case VA_Panel_Ansicht(1) ' Fallauswahl  nach dem alten Panel 

            Case 1
                ' Einblenden Versuchsdaten
                'Panel Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False


            Case 2
                'Panel Auswertung
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False
                F_VA_main.Button2.BackColor = Color.Gainsboro


            Case 3
                'Panel Ergebniszusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = Color.Gainsboro


            Case 4
                'Panel Grenzmodul
                F_VA_main.Panel_SZSV_Grenzmodul.Visible = False
                F_VA_main.StB_Panel_GM.Visible = False
                F_VA_main.Button4.BackColor = Color.Gainsboro

            Case 5
                'Panel Hauptkurve
                F_VA_main.Panel_SZSV_Hauptkurve.Visible = False
                F_VA_main.StB_Panel_HK.Visible = False
                F_VA_main.Button5.BackColor = Color.Gainsboro


        End Select

        ' Shows the chosen panel with its toolbox sub-panel and marks its button LightGreen. This
        ' runs after the hide step, so choosing the same panel again leaves it visible.
        Select Case VA_Panel_Ansicht(2) ' Fallauswahl  nach dem neuen Panel 

            Case 1
                ' Einblenden Versuchsdaten
                'Panel Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                ' The toolbox caption is a fixed German string here and is not taken from the
                ' language case in the load routine.
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"
                F_VA_main.Button1.BackColor = Color.LightGreen

            Case 2
                'Panel Auswertung
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = Color.LightGreen

            Case 3
                'Panel Ergebniszusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Color.LightGreen


            Case 4
                'Panel Grenzmodul
                F_VA_main.Panel_SZSV_Grenzmodul.Visible = True
                F_VA_main.StB_Panel_GM.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Grenzmodul)"
                F_VA_main.Button4.BackColor = Color.LightGreen

            Case 5
                'Panel Hauptkurve
                F_VA_main.Panel_SZSV_Hauptkurve.Visible = True
                F_VA_main.StB_Panel_HK.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Hauptkurve)"
                F_VA_main.Button5.BackColor = Color.LightGreen


        End Select


    End Sub


End Module
