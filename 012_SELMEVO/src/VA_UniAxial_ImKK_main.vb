' Evaluates uniaxial impulse creep tests in the main form. It labels and resets the form's charts
' and grids, splits the cycle-by-cycle record VA_MWD_Daten_long into load stages by jumps in
' maximum force, and turns each chosen stage into a permanent-strain curve fitted as
' A·(log10(N+1))^B. It adds an elastic strain from a sine fit over four consecutive cycles near
' the stage end. Accepted stages go as one 18-value record into the shared summary VA_AWG_ZF_Erg,
' whose column k matches result-grid row k - 1 and label temp_Bez(k), and their curves are stored
' under the stage name. The model routines read those curves back, fit log10(ε(pl)/ε(el)) against
' log10(log10(N+1)) to get one A and B for the series, then plot, compare, save and reopen the
' model, and can write A and B into a material database entry; dialogs report their outcome
' through Prog_Abfrage, where the code treats 0 as a cancel.
Imports AD_0
Imports AD_1
Imports AD_DatVerw
Imports AD_Error

''' <summary>
''' Every routine here takes the main form ByRef and writes straight into its controls. Results pass
''' between routines through shared arrays such as VA_MWD_Para, VA_MWD_Daten_long, VA_MWD_Daten,
''' VA_AWG_ZF_Erg and VA_Panel_Ansicht, and through the values left in the form's grids. The order
''' in which these routines are called therefore matters: the evaluation needs the 18-row result
''' grid built by the load routine, and the model routines need the summary filled by accepted
''' evaluations.
''' </summary>
Module VA_UniAxial_ImKK_main
    '********************************************************************************
    '*     UniAxial_ImKK 
    '*                          
    '*     Vorbereiten der GUI + Testen der Messdaten
    '*      
    '*     Projekt  : ADS
    '*     Modul    : VA_UniAxial_ImKK_main     
    '*     Erstellt : 07.10.2020 (VB.Net)
    '*     Update   : 09.08.2024 (Auswertung n.i.O)
    '* 09.08.2024 Get_Impulskraftkurve n.i.o.: geänderte Messdaten (andere Kraft)
    '********************************************************************************

    Public Sub VA_UniAxial_ImKK_Form_load(ByRef F_VA_main As F_VA_main_)
        'Vorgehensweise:
        '************************************************************************
        ' Bestimmung des statischen Ziels:
        ' -1. Erstellen der Impulskriechkurve vorgegebener Lastwechselbereich
        ' -2. Permanente Dehnung bestimmen
        ' -3. Impulskriechkurve regression
        ' -4. Elastische Dehnung bestimmen
        '-------------------------------------------------------------------------
        ' Erstellen der Impulskriechkurve vorgegebener Lastwechselbereich:
        ' - Messdaten filtern
        ' - per regression interpolieren 
        '-------------------------------------------------------------------------
        ' Bestimmen der elastischen Dehnung:
        '*** Ziel der el Bestimmung = reine el Verschiebung Kraft/Verformung
        Dim temp_Bez(18, 2) As String
        ' Runs before the visibility switches that follow, so those switches are applied on top of
        ' the hidden state this call leaves behind.
        SELMEVO_OBF_Steuerung.SELMEVO_OBF_Elemente_ausblenden(F_VA_main)
        ' ---------------------------------------------------------------------
        ' Buttons sichtbar schalten:
        F_VA_main.Button1.Visible = True
        ' Buttons 1 to 5 select panels 1 to 5 in VA_UniAxial_ImKK_GUI_Ansicht. Gainsboro marks an
        ' inactive button and that routine paints the active one LightGreen, so all five start
        ' inactive here until panel 1 is shown at the end of this routine.
        F_VA_main.Button1.BackColor = Color.Gainsboro
        F_VA_main.Button2.Visible = True
        F_VA_main.Button2.BackColor = Color.Gainsboro
        F_VA_main.Button3.Visible = True
        F_VA_main.Button3.BackColor = Color.Gainsboro
        F_VA_main.Button4.Visible = True
        F_VA_main.Button4.BackColor = Color.Gainsboro
        F_VA_main.Button5.Visible = True
        F_VA_main.Button5.BackColor = Color.Gainsboro
        '**************************************************************************
        '*** 06.11.2020 (Update)
        '*** sichtbar schalten der passenden TabControl:
        F_VA_main.TabControl_1.Visible = True
        F_VA_main.TabControl_2.Visible = True
        F_VA_main.TabControl_3.Visible = True
        F_VA_main.TabControl_4.Visible = True
        F_VA_main.Panel_Toolbox.Visible = True
        F_VA_main.StB_Panel_TB.Visible = True
        '***
        '*** automatisches schalten der Kontrollkästchen nach übernahme der AWG
        If VA_AWG_config(1, 2) = 2 Then
            ' Configuration value 2 in VA_AWG_config(1, 2) hides the third and fourth tab controls
            ' again right after they were shown. Those are the support-pressure and
            ' horizontal-deformation pages in the German captions, leaving the vertical force and
            ' vertical deformation pages.
            F_VA_main.TabControl_3.Visible = False
            F_VA_main.TabControl_4.Visible = False
        End If
        ' ---------------------------------------------------------------------
        ' Die Felder des Toolboxpanel initial sichtbar schalten
        F_VA_main.StB_Button_ErmF_Para_uebernehmen.Enabled = False
        ' ---------------------------------------------------------------------
        F_VA_main.DatenaufbereitungToolStripMenuItem.Visible = True
        ' Prog_SPN_index picks the caption language: 1 German, 2 English. Any other value leaves
        ' the designer captions in place and leaves temp_Bez empty, so the 18 result-grid rows and
        ' the summary header filled further down get no names or units.
        Select Case Prog_SPN_index
            Case 1 ' Deutsch
                F_VA_main.Button1.Text = "Versuchsdaten"
                F_VA_main.Button2.Text = "Auswertung"
                F_VA_main.Button3.Text = "Ergebniszusammenfassung"
                F_VA_main.Button4.Text = "Impulskriechkurve"
                F_VA_main.Button5.Text = "Impulskriechfunktion"
                '
                F_VA_main.TabControl_1.TabPages.Item(0).Text = "vertikale Kraft"
                F_VA_main.TabControl_1.TabPages.Item(1).Text = "Regressionsparameter"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                ' Clearing the series here removes the plots of an earlier test, so a reload does
                ' not show old curves next to new ones.
                F_VA_main.Chart1.Series.Clear()
                '
                F_VA_main.TabControl_2.TabPages.Item(0).Text = "plastische Verformung vertikal"
                F_VA_main.TabControl_2.TabPages.Item(1).Text = "Regressionsparameter"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "pl. Verformung s(vert) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.Chart2.Series.Clear()
                '
                F_VA_main.TabControl_3.TabPages.Item(0).Text = "Stützdruck p"
                F_VA_main.TabControl_3.TabPages.Item(1).Text = "Regressionsparameter"
                F_VA_main.Chart3.ChartAreas(0).AxisY.Title = "Stützdruck p [kPa]"
                F_VA_main.Chart3.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.Chart3.Series.Clear()
                '
                F_VA_main.TabControl_4.TabPages.Item(0).Text = "plastische Verformung horizontal"
                F_VA_main.TabControl_4.TabPages.Item(1).Text = "Regressionsparameter"
                F_VA_main.Chart4.ChartAreas(0).AxisY.Title = "pl. Verformung s(horiz) [mm]"
                F_VA_main.Chart4.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.Chart4.Series.Clear()
                '***Beschriftung der Auswertungsgroessen
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "plastische Dehnung ε(pl) [‰]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Belastungszyklen N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                ' The secondary Y axis of the result chart is switched off; the measured and
                ' regression series that VA_UniAxial_ImKK_Auswertung adds to this chart both use
                ' the primary axis.
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.False
                '****Beschriftung des GridView
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Darst.-Grösse"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Wert"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Einheit"
                '****Beschriftung der Auswertungsgroessen
                temp_Bez(1, 1) = "PK-Bez."
                temp_Bez(1, 2) = "[-]"
                temp_Bez(2, 1) = "PK.-Höhe"
                temp_Bez(2, 2) = "[mm]"
                temp_Bez(3, 1) = "PK.-Durchm."
                temp_Bez(3, 2) = "[mm]"
                temp_Bez(4, 1) = "Raumdichte"
                temp_Bez(4, 2) = "[g/cm³]"
                temp_Bez(5, 1) = "T"
                temp_Bez(5, 2) = "[°C]"
                temp_Bez(6, 1) = "f"
                temp_Bez(6, 2) = "[Hz]"
                '                         
                temp_Bez(7, 1) = "LW-Bereich"
                temp_Bez(7, 2) = "[-]"
                temp_Bez(8, 1) = "F(Min)"
                temp_Bez(8, 2) = "[N]"
                temp_Bez(9, 1) = "F(Max)"
                temp_Bez(9, 2) = "[N]"
                temp_Bez(10, 1) = "ΔF"
                temp_Bez(10, 2) = "[N]"
                '                         
                temp_Bez(11, 1) = "σ(Min)"
                temp_Bez(11, 2) = "[N/mm²]"
                temp_Bez(12, 1) = "σ(Max)"
                temp_Bez(12, 2) = "[N/mm²]"
                temp_Bez(13, 1) = "Δσ"
                temp_Bez(13, 2) = "[N/mm²]"
                '
                temp_Bez(14, 1) = "ε(el)"
                temp_Bez(14, 2) = "[‰]"
                ' Entry 14 takes the elastic strain from the sine fit, entry 15 the stage length
                ' in cycles and entry 16 the last permanent-strain value of the stage curve.
                ' Entries 17 and 18 take the two parameters of the fitted creep curve.
                temp_Bez(15, 1) = "N(Ende)"
                temp_Bez(15, 2) = "[-]"
                temp_Bez(16, 1) = "ε(pl,Ende)"
                temp_Bez(16, 2) = "[‰]"
                '
                temp_Bez(17, 1) = "A"
                temp_Bez(17, 2) = "[-]"
                temp_Bez(18, 1) = "B"
                temp_Bez(18, 2) = "[-]"
                '
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title = "plastische Dehnung ε(pl) [‰]"
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
                F_VA_main.VA_LabelChart_AbkV_ZF.Text = "Impulskriechkurve"
                F_VA_main.VA_LabelDataGrid_AbkV_ZF.Text = "Probekörper :"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(0).HeaderText = "N [-]"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(1).HeaderText = "ε(pl) [‰]"
                ' The selection is reset before the items are removed, so no selected item points
                ' into a list that is being emptied. VA_UniAxial_ImKK_EinzelErg_darstellen with
                ' index 0 fills this list again from the summary.
                F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
                F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0
                '****initialisieren GridView Impulskriechkurve:
                F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = 0
                ' The specimen table of the model page was emptied just above.
                ' VA_UniAxial_ImKK_Daten or VA_UniAxial_ImKK_Modellparameter_oeffnen fill it
                ' again, from the summary or from a saved model.
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(0).HeaderText = "Pk.-Bez."
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(3).HeaderText = "ε(el) [‰]"
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(4).HeaderText = "Auswahl"
                '****initialisieren Auswertung
                F_VA_main.VA_AWT_Chart_ParaA.Series.Clear()
                F_VA_main.VA_AWT_Chart_ParaB.Series.Clear()
                F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount = 0
                '****
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisY.Title = "plastische Dehnung ε(pl) [‰]"
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series.Clear()
            ' The English branch sets the same controls as the German one, except the captions of
            ' the third and fourth tab controls and their charts, which keep the text they already
            ' have.
            Case 2 ' English
                F_VA_main.Button1.Text = "Test data"
                F_VA_main.Button2.Text = "Interpretation"
                F_VA_main.Button3.Text = "Result summary"
                F_VA_main.Button4.Text = "Creep curve"
                F_VA_main.Button5.Text = "Creep function"
                '
                F_VA_main.TabControl_1.TabPages.Item(0).Text = "Vertical load"
                F_VA_main.TabControl_1.TabPages.Item(1).Text = "Regression parameters"
                F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]"
                F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.Chart1.Series.Clear()
                '
                F_VA_main.TabControl_2.TabPages.Item(0).Text = "Creep rate"
                F_VA_main.TabControl_2.TabPages.Item(1).Text = "Regression parameters"
                F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "perm. deformation s(vert) [mm]"
                F_VA_main.Chart2.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
                F_VA_main.Chart2.Series.Clear()
                '
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Title = "permanent Strain ε(perm) [‰]"
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Title = "Load cycles N [-]"
                F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY2.Enabled = DataVisualization.Charting.AxisEnabled.False
                '****Beschriftung des GridView
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(0).HeaderText = "Name"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(1).HeaderText = "Value"
                F_VA_main.VA_AWT_DataGrid_Erg.Columns(2).HeaderText = "Unit"
                '****Beschriftung der Auswertungsgroessen
                temp_Bez(1, 1) = "TS Name"
                temp_Bez(1, 2) = "[-]"
                temp_Bez(2, 1) = "TS Heigth"
                temp_Bez(2, 2) = "[mm]"
                temp_Bez(3, 1) = "TS.-diameter"
                temp_Bez(3, 2) = "[mm]"
                temp_Bez(4, 1) = "Bulk density"
                temp_Bez(4, 2) = "[g/cm³]"
                temp_Bez(5, 1) = "T"
                temp_Bez(5, 2) = "[°C]"
                temp_Bez(6, 1) = "f"
                temp_Bez(6, 2) = "[Hz]"
                '                         
                temp_Bez(7, 1) = "LC range"
                temp_Bez(7, 2) = "[-]"
                temp_Bez(8, 1) = "F(Min)"
                temp_Bez(8, 2) = "[N]"
                temp_Bez(9, 1) = "F(Max)"
                temp_Bez(9, 2) = "[N]"
                temp_Bez(10, 1) = "ΔF"
                temp_Bez(10, 2) = "[N]"
                '                         
                temp_Bez(11, 1) = "σ(Min)"
                temp_Bez(11, 2) = "[N/mm²]"
                temp_Bez(12, 1) = "σ(Max)"
                temp_Bez(12, 2) = "[N/mm²]"
                temp_Bez(13, 1) = "Δσ"
                temp_Bez(13, 2) = "[N/mm²]"
                '
                temp_Bez(14, 1) = "ε(el)"
                temp_Bez(14, 2) = "[‰]"
                temp_Bez(15, 1) = "N(End)"
                temp_Bez(15, 2) = "[-]"
                temp_Bez(16, 1) = "ε(perm,End)"
                temp_Bez(16, 2) = "[‰]"
                '
                temp_Bez(17, 1) = "A"
                temp_Bez(17, 2) = "[-]"
                temp_Bez(18, 1) = "B"
                temp_Bez(18, 2) = "[-]"
                '
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Title = "permanent strain ε(perm) [‰]"
                F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Title = "load cycle N [-]"
                F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
                F_VA_main.VA_LabelChart_AbkV_ZF.Text = "Creep curve"
                F_VA_main.VA_LabelDataGrid_AbkV_ZF.Text = "Test sample :"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(0).HeaderText = "N [-]"
                F_VA_main.VA_DataGridAbkV_ZF.Columns(1).HeaderText = "ε(pl) [‰]"
                F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
                F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0
                '****initialisieren GridView Impulskriechkurve:
                F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = 0
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(0).HeaderText = "TS Name"
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(1).HeaderText = "T [°C]"
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(2).HeaderText = "f [Hz]"
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(3).HeaderText = "ε(el) [‰]"
                F_VA_main.VA_AWT_DataGrid_ImKK.Columns(4).HeaderText = "Select"
                '****initialisieren Auswertung
                F_VA_main.VA_AWT_Chart_ParaA.Series.Clear()
                F_VA_main.VA_AWT_Chart_ParaB.Series.Clear()
                F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount = 0
                '****
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisY.Title = "permanent strain ε(perm) [‰]"
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisX.Title = "load cycle N [-]"
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series.Clear()
        End Select
        '
        If VA_MWD_LW_Bereich(0, 0) = 0 Then
            ' With no cycle range defined (count 0 in element (0, 0)), one default entry is
            ' created: count 1, column 1 set to 10, columns 2 and 3 set to Nothing. An existing
            ' set of ranges is kept when the form is loaded again.
            ReDim VA_MWD_LW_Bereich(1, 3)
            VA_MWD_LW_Bereich(0, 0) = 1
            VA_MWD_LW_Bereich(1, 1) = 10
            VA_MWD_LW_Bereich(1, 2) = Nothing
            VA_MWD_LW_Bereich(1, 3) = Nothing
        End If

        '****sichtbar schalten der Kontrollkästchen:
        '*** 06.05.2021
        F_VA_main.StB_Check_Frequenz.Checked = True
        F_VA_main.StB_Check_Temperatur.Checked = True
        F_VA_main.StB_CheckLWBereich.Checked = False
        ' Frequency and temperature filters start checked with 10 and 30, while the cycle-range
        ' filter starts unchecked. The integers become the text "10" and "30" when assigned to
        ' Text.
        F_VA_main.StB_TextBox_Frequenz.Text = 10
        F_VA_main.StB_TextBox_Temperatur.Text = 30
        '****
        ' Veränderung 29.03.2021
        '****---------------------------------------------------------------------------
        '* Befüllung Ergebniszusammenfassung
        '* VA_AWG_UniAxial_ImKK
        '* 18 Zeilen
        '* Spalten: 0: Name, 1: Wert, 2 Einheit
        '*** initialisieren des DG Erg
        '*** Name der Para in 1. Spalte
        '*** Einheiten in 3-te Spalte
        F_VA_main.VA_AWT_DataGrid_Erg.RowCount = 18
        ' Grid row i - 1 gets the name and unit of temp_Bez(i) in grey, read-only cells. The value
        ' column is left blank and is not made read-only. The evaluation writes into column 1 by
        ' the same row numbers, and VA_UniAxial_ImKK_Daten_uebernehmen copies that column in row
        ' order.
        For i = 1 To 18
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(0).Value = temp_Bez(i, 1)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(1).Value = Nothing
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(2).Value = temp_Bez(i, 2)
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(2).Style.BackColor = Color.LightGray
            F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(2).ReadOnly = True
        Next
        ' ReDim throws away any results already collected, so loading the form starts a new
        ' summary. Row 1 gets the names and row 2 the units. Result j goes into row 2 + j, which
        ' is why the readers use index 2 + i. Element (0, 2) holds the column count 18, while the
        ' result count in (0, 1) is left at the default the ReDim gives it.
        ReDim VA_AWG_ZF_Erg(2, 18) '*** (Zeilen,Spalten)
        VA_AWG_ZF_Erg(0, 2) = 18
        '** Bezeichnung der Zusammenfassung
        '******************************************************************************
        F_VA_main.VA_AWT_DataGrid_ErgZF.RowCount = 2
        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = 18
        ' The summary header is laid out transposed: two rows (names, units) across 18 columns,
        ' one column per quantity, mirroring rows 1 and 2 of VA_AWG_ZF_Erg.
        For i = 1 To 18
            VA_AWG_ZF_Erg(1, i) = temp_Bez(i, 1)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(i - 1).Value = temp_Bez(i, 1)
            VA_AWG_ZF_Erg(2, i) = temp_Bez(i, 2)
            F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(i - 1).Value = temp_Bez(i, 2)
        Next
        ' VA_AWG_ZF_Erg_Ansicht holds a 0 or 1 flag per summary quantity, with its size 18 in
        ' element 0. It is rebuilt only when that size marker is not 18, so flags set earlier
        ' survive a reload. The defaults set indices 4, 7, 8, 9, 11, 12, 15 and 16 to 0: density,
        ' cycle-range start, F(Min), F(Max), σ(Min), σ(Max), N(Ende) and ε(pl,Ende).
        If VA_AWG_ZF_Erg_Ansicht(0) <> 18 Then
            ReDim VA_AWG_ZF_Erg_Ansicht(18)
            VA_AWG_ZF_Erg_Ansicht(0) = 18
            For i = 1 To 18
                VA_AWG_ZF_Erg_Ansicht(i) = 1
            Next
            VA_AWG_ZF_Erg_Ansicht(4) = 0
            VA_AWG_ZF_Erg_Ansicht(7) = 0
            VA_AWG_ZF_Erg_Ansicht(8) = 0
            VA_AWG_ZF_Erg_Ansicht(9) = 0
            VA_AWG_ZF_Erg_Ansicht(11) = 0
            VA_AWG_ZF_Erg_Ansicht(12) = 0
            VA_AWG_ZF_Erg_Ansicht(15) = 0
            VA_AWG_ZF_Erg_Ansicht(16) = 0
            '*** eingabefelder die ausgeblendet werden sollen werden auf 0 gesetzt
        End If
        VA_AWG_ZF_Ansicht(0, 0, F_VA_main)
        '
        VA_Panel_Ansicht(2) = 0
        VA_Panel_Ansicht(1) = 0
        ' Both panel entries were zeroed just above. VA_UniAxial_ImKK_GUI_Ansicht copies entry 2
        ' into entry 1 and hides the panel numbered there. Because 0 matches no case, nothing is
        ' hidden, and panel 1 (test data) is shown with its button turned green.
        VA_UniAxial_ImKK_GUI_Ansicht(F_VA_main, 1)
        '****sichtbar schalten der Buttons:
        F_VA_main.StB_Button_DateiEinlesen.Enabled = True
        ' Start state of the toolbox: reading a file is enabled, while reading out, regression,
        ' evaluation, taking over data and the last button start disabled.
        F_VA_main.StB_Button_DatenAuslesen.Enabled = False
        F_VA_main.StB_Button_Regression.Enabled = False
        F_VA_main.StB_Button_Auswertung.Enabled = False
        F_VA_main.StB_Button_Daten_uebernehmen.Enabled = False
        F_VA_main.StB_Button_GM_bestimmen.Enabled = False
        '
    End Sub

    ''' <summary>
    ''' Switches the visible page. VA_Panel_Ansicht(2) holds the current panel and (1) the previous
    ''' one. The new number is pushed in, then the previous panel and its toolbox are hidden and its
    ''' button greyed. The new panel and toolbox are shown, the toolbox caption is set and its
    ''' button turns LightGreen. Example: going from panel 1 to panel 2 leaves (1) = 1 and (2) = 2,
    ''' hides Panel_Versuchsdaten and shows Panel_Auswertung.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_GUI_Ansicht(ByRef F_VA_main As F_VA_main_, ByVal temp_Panael_neu As Integer)
        '*** alte ungültig schalten, neue Ansicht sichtbar sichtbar schalten
        VA_Panel_Ansicht(1) = VA_Panel_Ansicht(2)
        VA_Panel_Ansicht(2) = temp_Panael_neu
        ' Selecting the panel that is already current still ends with it visible: it is hidden
        ' here and shown again in the second step. A number outside 1 to 5, such as the 0 used by
        ' the load routine, hides nothing.
        Select Case VA_Panel_Ansicht(1)
            Case 1 ' Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = False
                F_VA_main.Button1.BackColor = Color.Gainsboro
                F_VA_main.StB_Panel_VD.Visible = False
            Case 2 ' Auswertung
                F_VA_main.Panel_Auswertung.Visible = False
                F_VA_main.StB_Panel_AWT.Visible = False
                F_VA_main.Button2.BackColor = Color.Gainsboro
            ' Panels 3 and 4 share StB_Panel_ErgZF, so switching between them hides that toolbox
            ' here and shows it again in the second step.
            Case 3 ' Zusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button3.BackColor = Color.Gainsboro
            Case 4 ' Hystereseparameter
                F_VA_main.Panel_TSRST_Zusammenfassung.Visible = False
                F_VA_main.StB_Panel_ErgZF.Visible = False
                F_VA_main.Button4.BackColor = Color.Gainsboro
            Case 5 ' ImKK_Modell
                F_VA_main.Panel_ImKK_Modell.Visible = False
                F_VA_main.StB_Panel_HK.Visible = False
                F_VA_main.Button5.BackColor = Color.Gainsboro
        End Select
        ' 
        '********************
        '****
        Select Case VA_Panel_Ansicht(2)
            Case 1 ' Versuchsdaten
                F_VA_main.Panel_Versuchsdaten.Visible = True
                F_VA_main.StB_Panel_VD.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Versuchsdaten)"
                F_VA_main.Button1.BackColor = Color.LightGreen
                Exit Sub
            Case 2 ' Auswertung
                F_VA_main.Panel_Auswertung.Visible = True
                F_VA_main.StB_Panel_AWT.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Auswertung)"
                F_VA_main.Button2.BackColor = Color.LightGreen
                Exit Sub
            Case 3 ' Zusammenfassung
                F_VA_main.Panel_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button3.BackColor = Color.LightGreen
                Exit Sub
            Case 4 ' Hystereseparameter
                F_VA_main.Panel_TSRST_Zusammenfassung.Visible = True
                F_VA_main.StB_Panel_ErgZF.Visible = True ' Panel Scrollbar
                F_VA_main.StB_Label.Text = "Toolbox (Ergebnis ZF)"
                F_VA_main.Button4.BackColor = Color.LightGreen
            Case 5 ' ImKK_Modell
                F_VA_main.Panel_ImKK_Modell.Visible = True
                F_VA_main.StB_Panel_HK.Visible = True
                F_VA_main.StB_Label.Text = "Toolbox (ImKK Modell)"
                F_VA_main.Button5.BackColor = Color.LightGreen
        End Select
    End Sub

    ''' <summary>
    ''' Fills the measurement charts. Index 1 works on the cycle record VA_MWD_Daten_long: it blanks
    ''' the first twelve result values, resets the regression-parameter grids and plots force
    ''' minimum and maximum over the selected cycle range, plus vertical permanent deformation.
    ''' Index 2 works on the detailed record VA_MWD_Daten and plots force and column 7 against
    ''' column 1, with axis limits derived from the data. Any other index changes nothing.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_DIA_MWD(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        ' 1. anzeige zusamenfassung
        ' 2. Versuchsdaten
        '***
        Dim i As Integer
        Dim temp_Arr_dbl(2) As Double
        Dim temp_Arr_dbl2(2) As Double
        Dim temp_li_start, temp_li_ende, temp_time1 As Long

        If temp_index = 1 Then
            '*** Befüllen des GridView zur darstellung der ausgewerteten Größen
            '*** zusammenfassung
            For i = 1 To 12
                ' Only result rows 0 to 11 are blanked. Δσ in row 12 and the elastic strain,
                ' N(Ende), ε(pl,Ende), A and B in rows 13 to 17 keep their values.
                F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.VA_AWT_chart_Erg.Series.Clear()
        End If
        '***
        If temp_index = 1 Then
            Dim temp_PK_ausgeben As Integer '0: kein D.- ausgabe 1: Messdaten darstellen
            'SPN einstellen nach Messung T_index
            '******************************
            temp_PK_ausgeben = VA_PM_config(0, 3)
            temp_Arr_dbl(1) = 1000
            temp_Arr_dbl(2) = 0
            '
            temp_li_start = 0
            temp_li_ende = 0

            ' VA_MWD_Para(5) and (6) are the lower and upper cycle numbers of the range to show
            ' and evaluate. A missing lower bound becomes 0. A missing or zero upper bound becomes
            ' the cycle number of the last row, whose index is the row count in
            ' VA_MWD_Daten_long(0, 0), so by default the whole record is used. The same bounds
            ' restrict the stage search in VA_UniAxial_ImKK_Auswertung.
            If VA_MWD_Para(5) = Nothing Then
                VA_MWD_Para(5) = 0
            End If
            'Lastwechselbereich setzen
            If VA_MWD_Para(6) = 0 Or VA_MWD_Para(6) = Nothing Then
                VA_MWD_Para(6) = VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0), 1)
            End If
            '****
            For i = 1 To VA_MWD_Daten_long(0, 0)
                ' Finds the first and last row index whose cycle number lies in the range. The
                ' force plot below runs over every row between these two indices, so it treats the
                ' record as ordered by cycle number. With no row in range, both indices stay 0.
                temp_time1 = VA_MWD_Daten_long(i, 1)
                If temp_time1 >= VA_MWD_Para(5) And temp_time1 <= VA_MWD_Para(6) Then
                    If temp_li_start = 0 Then
                        temp_li_start = i
                    End If
                    temp_li_ende = i
                End If
            Next
            '***
            F_VA_main.DataGrid_RegPara_1.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_1.Rows.Item(i - 1).Cells(0).Value = "a(" & i & ")"
                F_VA_main.DataGrid_RegPara_1.Rows.Item(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_1.Rows.Item(i - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_1.Rows.Item(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_1.Rows.Item(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_1.Rows.Item(6).Cells(1).Value = Nothing
            '****darstellung Chart Messdaten Kraft vs. N
            F_VA_main.Chart1.Series.Clear()
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = 0
            ' X axis end: the cycle number of the row before the last, integer-divided by 1000,
            ' plus one, times 1000, which rounds up to the next full thousand. Example: 23456 \
            ' 1000 = 23, plus 1 is 24, giving 24000; an exact 24000 gives 25000. Math.Round has
            ' nothing to round, because \ already yields a whole number.
            temp_Arr_dbl2(2) = Math.Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0) - 1, 1) \ 1000 + 1, 0) * 1000
            '
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_Arr_dbl2(2)
            ' Series.Add with the numbers 0 and 1 creates series named "0" and "1". They are
            ' renamed per language below, and the code addresses them by position.
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()
            '***
            F_VA_main.Chart1.Series.Add(1)
            F_VA_main.Chart1.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(1).BorderWidth = 2
            F_VA_main.Chart1.Series(1).Points.Clear()
            Select Case Prog_SPN_index
                Case 1 ' Dekutsch 
                    F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Kraft F [N]"
                    F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Lastwechsel N [-]"
                    F_VA_main.Chart1.Series.Item(0).Name = "Kraft F_Min"
                    F_VA_main.Chart1.Series.Item(1).Name = "Kraft F_Max"
                Case 2 ' English
                    F_VA_main.Chart1.Series.Item(0).Name = "Load F_Min"
                    F_VA_main.Chart1.Series.Item(1).Name = "Load F_Max"
                    F_VA_main.Chart1.ChartAreas(0).AxisY.Title = "Load F [N]"
                    F_VA_main.Chart1.ChartAreas(0).AxisX.Title = "Load cycle N [-]"
            End Select
            ' Series 0 gets column 2 and series 1 column 3 of each row from the first to the last
            ' matching index. The stage search later uses the absolute value of column 3 as a
            ' stage's force level.
            For i = temp_li_start To temp_li_ende
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten_long(i, 1), VA_MWD_Daten_long(i, 2))
                F_VA_main.Chart1.Series(1).Points.AddXY(VA_MWD_Daten_long(i, 1), VA_MWD_Daten_long(i, 3))
            Next
            '***
            F_VA_main.DataGrid_RegPara_2.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_2.Rows.Item(i - 1).Cells(0).Value = "a(" & i & ")"
                F_VA_main.DataGrid_RegPara_2.Rows.Item(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_2.Rows.Item(i - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_2.Rows.Item(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows.Item(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(6).Cells(1).Value = Nothing
            '***
            F_VA_main.Chart2.Series.Clear()
            ' The limits 1000 and 0 from temp_Arr_dbl are set here and then replaced a few lines
            ' below by 0 and the rounded cycle maximum.
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = temp_Arr_dbl(1)
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_Arr_dbl(2)
            ' Regression grid 2 was just given the seven-row coefficient layout and is now rebuilt
            ' with six rows: A, B, three unnamed rows and R². This second layout is the one that
            ' remains.
            F_VA_main.DataGrid_RegPara_2.RowCount = 6
            F_VA_main.DataGrid_RegPara_2.Rows.Item(0).Cells(0).Value = "A"
            F_VA_main.DataGrid_RegPara_2.Rows.Item(0).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(0).Cells(1).Value = Nothing
            F_VA_main.DataGrid_RegPara_2.Rows.Item(1).Cells(0).Value = "B"
            F_VA_main.DataGrid_RegPara_2.Rows.Item(1).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(1).Cells(1).Value = Nothing
            F_VA_main.DataGrid_RegPara_2.Rows.Item(2).Cells(0).Value = ""
            F_VA_main.DataGrid_RegPara_2.Rows.Item(2).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(2).Cells(1).Value = Nothing
            F_VA_main.DataGrid_RegPara_2.Rows.Item(3).Cells(0).Value = ""
            F_VA_main.DataGrid_RegPara_2.Rows.Item(3).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(3).Cells(1).Value = Nothing
            F_VA_main.DataGrid_RegPara_2.Rows.Item(4).Cells(0).Value = ""
            F_VA_main.DataGrid_RegPara_2.Rows.Item(4).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(4).Cells(1).Value = Nothing
            F_VA_main.DataGrid_RegPara_2.Rows.Item(5).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_2.Rows.Item(5).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_2.Rows.Item(5).Cells(1).Value = Nothing
            '******************************************************************************************************
            '*** plastische Verf
            F_VA_main.Chart2.Series.Clear()
            F_VA_main.Chart2.ChartAreas(0).AxisX.Minimum = 0
            ' Both axes of the deformation chart start at 0. The X end uses the same round-up to
            ' the next thousand as the force chart.
            F_VA_main.Chart2.ChartAreas(0).AxisY.Minimum = 0
            temp_Arr_dbl2(2) = Math.Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0) - 1, 1) \ 1000 + 1, 0) * 1000
            F_VA_main.Chart2.ChartAreas(0).AxisX.Maximum = temp_Arr_dbl2(2)
            F_VA_main.Chart2.Series.Add(0)
            F_VA_main.Chart2.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart2.Series(0).BorderWidth = 2
            F_VA_main.Chart2.Series(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1 ' Dekutsch 
                    F_VA_main.Chart2.Series.Item(0).Name = "kum.pl.Verf.vertikal"
                    F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "pl. Verformung s(vert) [mm]"
                Case 2 ' English
                    F_VA_main.Chart2.Series.Item(0).Name = "cum.perm.def.vertical"
                    F_VA_main.Chart2.ChartAreas(0).AxisY.Title = "perm. deformation s(vert) [mm]"
            End Select
            ' Unlike the force chart, every row is plotted here, regardless of the cycle range in
            ' VA_MWD_Para(5) and (6). Column 10 holds the cumulative vertical permanent
            ' deformation named in the series title.
            For i = 1 To VA_MWD_Daten_long(0, 0)
                F_VA_main.Chart2.Series(0).Points.AddXY(VA_MWD_Daten_long(i, 1), VA_MWD_Daten_long(i, 10))
            Next
            '***
            F_VA_main.DataGrid_RegPara_4.RowCount = 7
            For i = 1 To 6
                F_VA_main.DataGrid_RegPara_4.Rows.Item(i - 1).Cells(0).Value = "a(" & i & ")"
                F_VA_main.DataGrid_RegPara_4.Rows.Item(i - 1).Cells(0).Style.BackColor = Color.LightGray
                F_VA_main.DataGrid_RegPara_4.Rows.Item(i - 1).Cells(1).Value = Nothing
            Next
            F_VA_main.DataGrid_RegPara_4.Rows.Item(6).Cells(0).Value = "R²"
            F_VA_main.DataGrid_RegPara_4.Rows.Item(6).Cells(0).Style.BackColor = Color.LightGray
            F_VA_main.DataGrid_RegPara_4.Rows.Item(6).Cells(1).Value = Nothing
            '***
            F_VA_main.Chart4.Series.Clear()
            F_VA_main.Chart4.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.Chart4.ChartAreas(0).AxisY.Minimum = 0
            temp_Arr_dbl2(2) = Math.Round(VA_MWD_Daten_long(VA_MWD_Daten_long(0, 0) - 1, 1) \ 1000 + 1, 0) * 1000
            F_VA_main.Chart4.ChartAreas(0).AxisX.Maximum = temp_Arr_dbl2(2)
        End If
        '******************************************************************************************************
        If temp_index = 2 Then
            'SPN einstellen nach Messung
            '******************************
            temp_Arr_dbl(1) = 1000
            temp_Arr_dbl(2) = 0
            ' Skalierung x-Achse
            For i = 1 To VA_MWD_Daten(0, 0)
                If temp_Arr_dbl(2) < VA_MWD_Daten(i, 1) Then
                    temp_Arr_dbl(2) = (Math.Round(VA_MWD_Daten(i, 1) * 10) + 1) / 10
                End If
                If temp_Arr_dbl(1) > VA_MWD_Daten(i, 1) Then
                    temp_Arr_dbl(1) = (Math.Round(VA_MWD_Daten(i, 1) * 10) - 1) / 10
                End If
            Next
            '
            F_VA_main.Chart1.Series.Clear()
            F_VA_main.Chart1.Series.Add(0)
            F_VA_main.Chart1.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart1.Series(0).BorderWidth = 2
            F_VA_main.Chart1.Series(0).Points.Clear()
            Select Case Prog_SPN_index
                Case 1 ' Dekutsch 
                    F_VA_main.Chart1.Series.Item(0).Name = "Kraft"
                Case 2 ' English
                    F_VA_main.Chart1.Series.Item(0).Name = "Load"
            End Select
            F_VA_main.Chart1.ChartAreas(0).AxisX.Minimum = temp_Arr_dbl(1)
            F_VA_main.Chart1.ChartAreas(0).AxisX.Maximum = temp_Arr_dbl(2)
            '
            For i = 1 To VA_MWD_Daten(0, 0)
                ' Column 4 of VA_MWD_Daten is plotted as force against column 1, within the limits
                ' found above.
                F_VA_main.Chart1.Series(0).Points.AddXY(VA_MWD_Daten(i, 1), VA_MWD_Daten(i, 4))
            Next
            ' s_v
            F_VA_main.Chart3.Series.Clear()
            F_VA_main.Chart3.Series.Add(0)
            F_VA_main.Chart3.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.Chart3.Series(0).BorderWidth = 2
            F_VA_main.Chart3.Series(0).Points.Clear()
            F_VA_main.Chart3.Series.Item(0).Name = "s(v)"
            '
            temp_Arr_dbl2(1) = 1000
            temp_Arr_dbl2(2) = -1000
            ' Skalierung y-Achse
            For i = 1 To VA_MWD_Daten(0, 0)
                If temp_Arr_dbl2(2) < VA_MWD_Daten(i, 7) Then
                    temp_Arr_dbl2(2) = (Math.Round(VA_MWD_Daten(i, 7) * 1000) + 1) / 1000
                End If
                If temp_Arr_dbl2(1) > VA_MWD_Daten(i, 7) Then
                    temp_Arr_dbl2(1) = (Math.Round(VA_MWD_Daten(i, 7) * 1000) - 1) / 1000
                End If
            Next
            F_VA_main.Chart3.ChartAreas(0).AxisY.Minimum = temp_Arr_dbl2(1)
            F_VA_main.Chart3.ChartAreas(0).AxisY.Maximum = temp_Arr_dbl2(2)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Minimum = temp_Arr_dbl(1)
            F_VA_main.Chart3.ChartAreas(0).AxisX.Maximum = temp_Arr_dbl(2)
            For j = 1 To VA_MWD_Daten(0, 0)
                F_VA_main.Chart3.Series(0).Points.AddXY(VA_MWD_Daten(j, 1), VA_MWD_Daten(j, 7))
            Next
        End If
        '
    End Sub

    ''' <summary>
    ''' temp_error arrives ByVal and serves only as a local status for the fit and preparation
    ''' calls, so failures surface as message boxes, not to the caller. Stages are evaluated in
    ''' ascending order. Each stage after the first ticked one continues from the A, B and stage
    ''' length that the previous stage left in the result grid, so those grid rows carry data
    ''' between stages and are not only display.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Auswertung(ByVal temp_error As Integer, ByRef F_VA_main As F_VA_main_)
        '****
        ' Obere Kraftgrenzen bestimmen => Anzahl der Lastwechselbereiche!
        ' Differenz zwischen Minimaler und Maximaler Kraft des gewählten LW-Bereichs
        '   Der Bereich wird bei DataGrid_LS gelistet
        '   Der Bereich wird größer 1001 LW akzeptiert
        'Vorgehensweise: 
        ' 1. Anzahl der LW-Bereiche finden
        ' 2. Darstellung der Kraftbereiche GridView
        ' 3. Auswahl der Laststufen
        ' 4. Aufbereiten der MWD jeder Laststufe ohne Offsets und Regression der Impulskriechkurve
        ' 5. Bestimmung der el. Dehnung
        '****
        Dim i_el As Integer
        Dim temp_offset As Double
        Dim temp_stand As Long
        Dim temp_Eps_t1 As Double
        Dim temp_F_VA_ImKK_LTW As New F_VA_UniAxial_ImKK_Laststufen
        Dim temp_F_Dif, temp_F_Max As Double
        Dim temp_li_count As Integer
        ' temp_Bereiche(k, 1..3) holds stage k's first cycle, last cycle and the absolute
        ' difference of columns 7 and 6 at its first row. Room exists for 20 stages; a 21st raises
        ' an index exception. Row 0 receives the end cycle of in-range rows that precede the first
        ' stage.
        Dim temp_Bereiche(20, 3) As Double
        Dim temp_le_min As Double
        '***
        '*** die Bereiche welche größer 1001 LW Sind werden akzeptiert
        temp_le_min = VA_MWD_Settings(1)
        temp_F_Max = 0
        temp_li_count = 0
        For i = 1 To VA_MWD_Daten_long(0, 0)
            temp_stand = VA_MWD_Daten_long(i, 1)
            If temp_stand >= VA_MWD_Para(5) And temp_stand <= VA_MWD_Para(6) Then
                '*** Lastwechselbereichbedingung erfüllt
                temp_F_Dif = Math.Abs(VA_MWD_Daten_long(i, 3))
                ' Example with tolerance 100: rows 1 to 5000 near 1000 N open stage 1 at N = 1,
                ' since 1000 > 0 + 100. At N = 5001 a force of 1500 exceeds 1100, which opens
                ' stage 2 and closes stage 1 at 5000. Leading rows whose |force| stays within the
                ' tolerance of 0 belong to no stage, because the reference starts at 0.
                If temp_F_Dif > temp_F_Max + temp_le_min Or temp_F_Dif < temp_F_Max - temp_le_min Then
                    temp_li_count = temp_li_count + 1
                    temp_F_Max = Math.Abs(VA_MWD_Daten_long(i, 3))
                    temp_Bereiche(temp_li_count, 1) = temp_stand
                    ' Column 3 of the stage is taken from the stage's first row only, and appears
                    ' rounded in the stage list as information for the user.
                    temp_Eps_t1 = Math.Abs(VA_MWD_Daten_long(i, 7) - VA_MWD_Daten_long(i, 6))
                    temp_Bereiche(temp_li_count, 3) = temp_Eps_t1
                    If temp_li_count > 1 Then
                        temp_Bereiche(temp_li_count - 1, 2) = temp_stand - 1
                    End If
                End If
                ' Every in-range row moves the current stage's end forward, so the end becomes the
                ' last row before the next jump or before the range limit.
                temp_Bereiche(temp_li_count, 2) = temp_stand
            End If
        Next
        ' No jump beyond the tolerance inside the cycle range means no stage, and the routine
        ' stops before any dialog opens.
        If temp_li_count = 0 Then
            MessageBox.Show("Kein Lastwechselbereich gefunden!")
            Exit Sub
        End If
        temp_F_VA_ImKK_LTW.DataGrid_LS.RowCount = temp_li_count
        For i = 1 To temp_li_count
            temp_F_VA_ImKK_LTW.DataGrid_LS.Rows.Item(i - 1).Cells(0).Value = i
            temp_F_VA_ImKK_LTW.DataGrid_LS.Rows.Item(i - 1).Cells(1).Value = temp_Bereiche(i, 1)
            temp_F_VA_ImKK_LTW.DataGrid_LS.Rows.Item(i - 1).Cells(2).Value = temp_Bereiche(i, 2)
            temp_F_VA_ImKK_LTW.DataGrid_LS.Rows.Item(i - 1).Cells(3).Value = Math.Round(temp_Bereiche(i, 3), 3)
            ' Stages spanning more than 1001 cycles from first to last are pre-ticked, and the
            ' user may change any tick. Example: 1 to 5000 gives 4999 and is ticked; 5001 to 5900
            ' gives 899 and is not.
            If temp_Bereiche(i, 2) - temp_Bereiche(i, 1) > 1001 Then
                '*** Der angegebene LW-Bereich wird akzeptiert
                temp_F_VA_ImKK_LTW.DataGrid_LS.Rows.Item(i - 1).Cells(4).Value = True
            Else
                temp_F_VA_ImKK_LTW.DataGrid_LS.Rows.Item(i - 1).Cells(4).Value = False
            End If
        Next
        '****anzeigen der LastwechselBereiche => Auswahl von Laststufen
        '***
        Prog_Abfrage = 0
        temp_F_VA_ImKK_LTW.ShowDialog() ' ******
        If Prog_Abfrage = 0 Then
            Exit Sub ' <- hier abbruch
        End If
        '***************************************************************
        Dim temp_arr_Daten(1, 6) As Double
        Dim temp_arr_La_Para(4) As Double
        Dim temp_t1, temp_i_t1 As Long
        ' Only ticked stages are evaluated, in stage order. i_el counts them, so it is 1 for the
        ' first ticked stage even when that is stage 2. The first ticked stage takes its
        ' deformation directly from the record; later ones are placed on the curve fitted for the
        ' stage before.
        For i_LS = 1 To temp_li_count
            If temp_F_VA_ImKK_LTW.DataGrid_LS.Rows.Item(i_LS - 1).Cells(4).Value = True Then
                i_el = i_el + 1
                Dim temp_dbl1, temp_dbl2 As Double
                Dim temp_String As String
                Dim temp_Daten_Eps_pl() As Double
                Dim temp_Para_W, temp_Para_A As Double
                Dim temp_N_Ende, temp_N_akt As Long
                Dim temp_double1 As Double
                If i_el = 1 Then
                    temp_t1 = temp_Bereiche(i_LS, 1)
                    temp_i_t1 = temp_Bereiche(i_LS, 2)
                    '*** Offset bestimmen:
                    If temp_t1 > VA_MWD_Daten_long(1, 1) Then
                        For i = 1 To VA_MWD_Daten_long(0, 0)
                            If temp_t1 = VA_MWD_Daten_long(i, 1) Then
                                ' The offset removes deformation built up before the stage. With s
                                ' as column 11, s(i-1) + (s(i) - s(i-1)) - (s(i+2) - s(i+1))
                                ' equals s(i) minus the increment between the next two rows.
                                ' Example: s(i) = 2.0, s(i+1) = 2.3, s(i+2) = 2.4 gives 2.0 - 0.1
                                ' = 1.9. A stage starting at or before the first row's cycle, or
                                ' one with no row at exactly its start cycle, keeps offset 0.
                                temp_offset = VA_MWD_Daten_long(i - 1, 11) + (VA_MWD_Daten_long(i, 11) - VA_MWD_Daten_long(i - 1, 11)) - (VA_MWD_Daten_long(i + 2, 11) - VA_MWD_Daten_long(i + 1, 11))
                                Exit For
                            End If
                        Next
                    Else
                        temp_offset = 0
                    End If
                    ' The upper bound is the stage's cycle count, so this relies on at most one row
                    ' per cycle number within the stage.
                    ReDim temp_arr_Daten(temp_i_t1 - temp_t1 + 1, 6)
                    For i = 1 To VA_MWD_Daten_long(0, 0)
                        If VA_MWD_Daten_long(i, 1) >= temp_t1 And VA_MWD_Daten_long(i, 1) <= temp_i_t1 Then
                            ' temp_arr_Daten(0, 0) counts the collected rows. Column 1 gets the
                            ' cycle relative to the stage start, beginning at 1, and column 2 gets
                            ' the offset-corrected deformation from column 11. The force and
                            ' column 6/7 sums become stage means below.
                            temp_arr_Daten(0, 0) = temp_arr_Daten(0, 0) + 1
                            temp_arr_Daten(temp_arr_Daten(0, 0), 1) = VA_MWD_Daten_long(i, 1) - temp_t1 + 1
                            temp_arr_Daten(temp_arr_Daten(0, 0), 2) = VA_MWD_Daten_long(i, 11) - temp_offset 's_vert
                            temp_arr_La_Para(1) = temp_arr_La_Para(1) + VA_MWD_Daten_long(i, 2) 'Mittelwert
                            temp_arr_La_Para(2) = temp_arr_La_Para(2) + VA_MWD_Daten_long(i, 3) 'Mittelwert
                            temp_arr_La_Para(3) = temp_arr_La_Para(3) + VA_MWD_Daten_long(i, 6)
                            temp_arr_La_Para(4) = temp_arr_La_Para(4) + VA_MWD_Daten_long(i, 7)
                        End If
                    Next
                    '***
                    temp_arr_La_Para(1) = temp_arr_La_Para(1) / temp_arr_Daten(0, 0)
                    temp_arr_La_Para(2) = temp_arr_La_Para(2) / temp_arr_Daten(0, 0)
                    temp_arr_La_Para(3) = temp_arr_La_Para(3) / temp_arr_Daten(0, 0)
                    temp_arr_La_Para(4) = temp_arr_La_Para(4) / temp_arr_Daten(0, 0)
                Else
                    'hier werden alle weiteren erwünschten Lastwechselbereiche ausgewertet
                    '*** es müssen alle Werte mit VA_MWD_Daten_long(i, 1) >= temp_t1 And VA_MWD_Daten_long(i, 1) <= temp_i_t1
                    '*** ausgelesen und gemittelt werden.
                    temp_t1 = temp_Bereiche(i_LS, 1)
                    temp_i_t1 = temp_Bereiche(i_LS, 2)
                    ReDim temp_arr_Daten(temp_i_t1 - temp_t1 + 1, 6)
                    ReDim temp_arr_La_Para(4)
                    temp_arr_Daten(0, 0) = 0
                    '
                    For i = 1 To VA_MWD_Daten_long(0, 0)
                        If VA_MWD_Daten_long(i, 1) >= temp_t1 And VA_MWD_Daten_long(i, 1) <= temp_i_t1 Then
                            temp_arr_Daten(0, 0) = temp_arr_Daten(0, 0) + 1
                            temp_arr_Daten(temp_arr_Daten(0, 0), 1) = VA_MWD_Daten_long(i, 1) - temp_t1 + 1
                            temp_arr_La_Para(1) = temp_arr_La_Para(1) + VA_MWD_Daten_long(i, 2) 'Mittelwert
                            temp_arr_La_Para(2) = temp_arr_La_Para(2) + VA_MWD_Daten_long(i, 3) 'Mittelwert
                            temp_arr_La_Para(3) = temp_arr_La_Para(3) + VA_MWD_Daten_long(i, 6)
                            temp_arr_La_Para(4) = temp_arr_La_Para(4) + VA_MWD_Daten_long(i, 7)
                        End If
                    Next
                    '****
                    '*** bestimmung der Parameter für die Laststufe
                    temp_arr_La_Para(1) = temp_arr_La_Para(1) / temp_arr_Daten(0, 0)
                    temp_arr_La_Para(2) = temp_arr_La_Para(2) / temp_arr_Daten(0, 0)
                    temp_arr_La_Para(3) = temp_arr_La_Para(3) / temp_arr_Daten(0, 0)
                    temp_arr_La_Para(4) = temp_arr_La_Para(4) / temp_arr_Daten(0, 0)
                    '***
                    ReDim temp_Daten_Eps_pl(temp_arr_Daten(0, 0))
                    ' Rows 16, 17 and 14 of the result grid hold A, B and the stage length written
                    ' by the previous ticked stage, with A and B rounded to six decimals.
                    ' temp_Para_W receives A and temp_Para_A receives B. The previous stage must
                    ' have completed its evaluation for these values to belong to it.
                    temp_Para_W = F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(16).Cells(1).Value
                    temp_Para_A = F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(17).Cells(1).Value
                    temp_N_Ende = F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(14).Cells(1).Value
                    ' The offset starts as the previous stage's fitted curve at its last cycle,
                    ' A·(log10(N_Ende + 1))^B. Example: A = 0.5, B = 0.8 and N_Ende = 9999 give
                    ' 0.5·4^0.8 ≈ 1.52.
                    temp_offset = temp_Para_W * (Math.Log10(temp_N_Ende + 1)) ^ temp_Para_A
                    temp_arr_Daten(0, 0) = 0
                    For i = 1 To VA_MWD_Daten_long(0, 0)
                        If VA_MWD_Daten_long(i, 1) >= temp_t1 And VA_MWD_Daten_long(i, 1) <= temp_i_t1 Then
                            temp_arr_Daten(0, 0) = temp_arr_Daten(0, 0) + 1
                            If temp_arr_Daten(0, 0) = 1 Then
                                ' At the first collected row, the deformation of the row just
                                ' before the stage, column 11 of row i - 1, is subtracted from the
                                ' offset once. All rows of the stage then use that fixed offset.
                                temp_offset = temp_offset - VA_MWD_Daten_long(i - 1, 11)
                            End If
                            ' Each row is placed on the previous curve at N_Ende plus its relative
                            ' cycle. Its strain is column 11 minus the previous curve's value
                            ' there minus the offset. The stored curve value is the fitted curve
                            ' at the relative cycle plus that strain, which restarts the stage at
                            ' cycle 1 on the previous fit.
                            temp_N_akt = temp_N_Ende + temp_arr_Daten(temp_arr_Daten(0, 0), 1)
                            temp_double1 = temp_Para_W * (Math.Log10(temp_N_akt + 1)) ^ temp_Para_A
                            temp_Daten_Eps_pl(temp_arr_Daten(0, 0)) = VA_MWD_Daten_long(i, 11) - temp_double1 - temp_offset
                            temp_arr_Daten(temp_arr_Daten(0, 0), 2) = temp_Para_W * (Math.Log10(temp_arr_Daten(temp_arr_Daten(0, 0), 1) + 1)) ^ temp_Para_A + temp_Daten_Eps_pl(temp_arr_Daten(0, 0))
                        End If
                    Next
                End If

                '****
                ' Abzug des Wertes irreversibler Verformung für Lastwechsel 1
                temp_dbl1 = 0
                ' Replaces the first cycle by a straight start through zero. The mean increment
                ' over rows 2 to 6 is (s(6) - s(2)) / 4. Row 1 is set to it, and rows 2 onward are
                ' lowered by s(2) - 2·mean, so row 2 becomes twice the mean. Example: s(2) = 0.50
                ' and s(6) = 0.58 give mean 0.02 and shift 0.46, hence row 1 = 0.02, row 2 = 0.04
                ' and row 6 = 0.12. The stage needs at least six collected rows for these reads.
                For i = 2 To 5
                    temp_dbl1 = temp_dbl1 + (temp_arr_Daten(i + 1, 2) - temp_arr_Daten(i, 2))
                Next
                temp_dbl1 = temp_dbl1 / 4
                temp_dbl2 = temp_arr_Daten(2, 2) - temp_dbl1 * 2
                temp_arr_Daten(1, 2) = temp_dbl1
                For i = 2 To temp_arr_Daten(0, 0)
                    temp_arr_Daten(i, 2) = temp_arr_Daten(i, 2) - temp_dbl2
                Next
                Dim temp_Arr_dbl2(2) As Double
                '****darstellung der versuchsdaten Lastwechselbereich
                If i_el >= 1 Then
                    '*** Darstellung in den Grafiken im Ergebnis-bereich
                    VA_UniAxial_ImKK_GUI_Ansicht(F_VA_main, 2)
                    '***
                    F_VA_main.VA_AWT_chart_Erg.Series.Clear()
                    ' Drawing starts right after the switch to the evaluation panel, so each
                    ' stage's chart and values are on screen when the confirmation dialog opens.
                    ' The chart is rebuilt for every stage.
                    F_VA_main.VA_AWT_chart_Erg.Series.Add(0)
                    F_VA_main.VA_AWT_chart_Erg.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.VA_AWT_chart_Erg.Series(0).BorderWidth = 2
                    F_VA_main.VA_AWT_chart_Erg.Series(0).Points.Clear()
                    F_VA_main.VA_AWT_chart_Erg.Series(0).Name = "Versuchsdaten"

                    F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Minimum = 0
                    F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Minimum = 0

                    ' Axis ends: Y is the last strain rounded plus 1, and X is the stage length
                    ' rounded up to the next multiple of 5000. Example: 12345 cycles and a last
                    ' strain of 3.6 give X = (12345 \ 5000 + 1)·5000 = 15000 and Y = 4 + 1 = 5.
                    ' Math.Round rounds halves to even, so a last strain of 2.5 gives Y = 3.
                    temp_Arr_dbl2(2) = Math.Round(temp_arr_Daten(temp_arr_Daten(0, 0), 2)) + 1
                    temp_Arr_dbl2(1) = Math.Round(temp_arr_Daten(temp_arr_Daten(0, 0), 1) \ 5000 + 1, 0) * 5000
                    F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisY.Maximum = temp_Arr_dbl2(2)
                    F_VA_main.VA_AWT_chart_Erg.ChartAreas(0).AxisX.Maximum = temp_Arr_dbl2(1)
                    For i = 1 To temp_arr_Daten(0, 0)
                        F_VA_main.VA_AWT_chart_Erg.Series(0).Points.AddXY(temp_arr_Daten(i, 1), temp_arr_Daten(i, 2))
                    Next
                    '*** übertragen in die Tabelle
                    If temp_li_count > 1 Then
                        ' When the record holds more than one stage, the specimen name from
                        ' VA_MWD_PKDat(1) gets "_LS" plus i_el, the count of ticked stages so far.
                        ' Example: stages 1 to 3 found with 2 and 3 ticked gives names ending _LS1
                        ' and _LS2. This name keys the stored curve and the summary row that the
                        ' model routines look up.
                        temp_String = VA_MWD_PKDat(1) & "_LS" & i_el
                    Else
                        temp_String = VA_MWD_PKDat(1)
                    End If
                    ' Grid rows follow temp_Bez: name, then height from PKDat(3), diameter from
                    ' PKDat(4), density from PKDat(2), temperature from VA_MWD_Para(2) and
                    ' frequency from VA_MWD_Para(1).
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(0).Cells(1).Value = temp_String
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(1).Cells(1).Value = VA_MWD_PKDat(3)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(2).Cells(1).Value = VA_MWD_PKDat(4)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(3).Cells(1).Value = VA_MWD_PKDat(2)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(4).Cells(1).Value = VA_MWD_Para(2) 'T_index
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(5).Cells(1).Value = VA_MWD_Para(1) 'F_index
                    'temp_DG (7 bis 9 Kraft)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(7).Cells(1).Value = Math.Round(temp_arr_La_Para(1), 1)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(8).Cells(1).Value = Math.Round(temp_arr_La_Para(2), 1)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(9).Cells(1).Value = Math.Round(temp_arr_La_Para(2) - temp_arr_La_Para(1), 1)
                    'temp_DG (10 bis 12 Spannung)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(10).Cells(1).Value = Math.Round(temp_arr_La_Para(3), 3)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(11).Cells(1).Value = Math.Round(temp_arr_La_Para(4), 3)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(12).Cells(1).Value = Math.Round(temp_arr_La_Para(4) - temp_arr_La_Para(3), 3)
                    'Lastwechselbereich
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(14).Cells(1).Value = temp_arr_Daten(temp_arr_Daten(0, 0), 1)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(15).Cells(1).Value = Math.Round(temp_arr_Daten(temp_arr_Daten(0, 0), 2), 4)

                    '*** Der log. Wert wird über Regression Bestimmt:
                    Dim temp_Daten(temp_arr_Daten(0, 0), 2) As Double
                    Dim temp_Para_AWT(3) As Double
                    '***
                    '*****übertragen der Messdaten in das temp_Daten Feld
                    For i = 1 To temp_arr_Daten(0, 0)
                        temp_Daten(i, 1) = temp_arr_Daten(i, 1)
                        temp_Daten(i, 2) = temp_arr_Daten(i, 2)
                    Next
                    temp_Daten(0, 0) = temp_arr_Daten(0, 0)
                    '**** Auswertung Statisch
                    temp_error = 0
                    Call SELMEVO_Reg_ImKK(temp_Daten, 9, temp_Para_AWT, temp_error)
                    If temp_error <> 0 Then
                        MessageBox.Show("Fehler bei Bestimmung der Parameter für die Impulskriechkurve!")
                        Exit Sub
                    End If
                    ' Fit parameters 1 and 2 go to rows 16 and 17 as A and B, rounded to six
                    ' decimals. The next stage reads these rounded values, while the regression
                    ' series below uses the unrounded ones.
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(16).Cells(1).Value = Math.Round(temp_Para_AWT(1), 6)
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(17).Cells(1).Value = Math.Round(temp_Para_AWT(2), 6)
                    '***Darstellung der Regression im Chart
                    F_VA_main.VA_AWT_chart_Erg.Series.Add(1)
                    F_VA_main.VA_AWT_chart_Erg.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
                    F_VA_main.VA_AWT_chart_Erg.Series(1).BorderWidth = 2
                    F_VA_main.VA_AWT_chart_Erg.Series(1).Points.Clear()
                    F_VA_main.VA_AWT_chart_Erg.Series(1).Name = "Regression"
                    For i = 1 To temp_arr_Daten(0, 0)
                        ' The regression series evaluates A·(log10(N + 1))^B at the same relative
                        ' cycles as the measured series, so the two curves share their X values.
                        F_VA_main.VA_AWT_chart_Erg.Series(1).Points.AddXY(temp_arr_Daten(i, 1), temp_Para_AWT(1) * ((Math.Log10((temp_arr_Daten(i, 1) + 1))) ^ temp_Para_AWT(2)))
                    Next
                    '******************************************************************************************************
                    '*** Bestimmung der el Dehnung mit bezug auf den lezten auszuwertenden Kraft- bzgl Lastwechselbereich
                    Dim temp_i_start, temp_i_ende As Long
                    Dim temp_gefunden As Boolean = False
                    ' The window for the elastic strain starts at the first row whose N lies at
                    ' most 500 cycles before the stage's end and whose row three further on is
                    ' exactly three cycles later, so four consecutive cycles of the stage are
                    ' recorded. Example: a stage ending at 20000 with rows 19500 to 19503 present
                    ' gives VA_MWD_Para(3) = 19500 and VA_MWD_Para(4) = 19503. Without such rows
                    ' the stage is not evaluated further, as after a failed fit.
                    temp_i_ende = temp_Bereiche(i_LS, 2)
                    ' The loop stops three rows before the end so that row i + 3 exists. It scans
                    ' the whole record and takes the first row that passes both tests.
                    For i = 1 To VA_MWD_Daten_long(0, 0) - 3
                        temp_i_start = VA_MWD_Daten_long(i, 1)
                        If temp_i_start >= temp_i_ende - 500 And temp_i_start + 3 <= temp_i_ende Then
                            If VA_MWD_Daten_long(i + 3, 1) = temp_i_start + 3 Then
                                VA_MWD_Para(3) = temp_i_start
                                VA_MWD_Para(4) = temp_i_start + 3
                                temp_gefunden = True
                                Exit For
                            End If
                        End If
                    Next
                    If Not temp_gefunden Then
                        MessageBox.Show("Lastwechselbereich für elastische Dehnung nicht gefunden!")
                        Exit Sub
                    End If
                    ' VA_MWD_Para(3) and (4), just set to the four-cycle window, must be in place
                    ' before this call. VA_MWD_Daten is read right after it. A non-zero status
                    ' only shows a message, and the fit then runs on whatever VA_MWD_Daten holds.
                    temp_error = 0
                    Call VA_MWD_Daten_aufbereiten_multi(temp_error)
                    If temp_error <> 0 Then
                        MessageBox.Show("Fehler beim Aufbereiten der Messdaten zur Bestimmung der elastischen Dehnung!")
                    End If
                    ' Column 1 of the detailed data becomes the fit's abscissa and column 7 its
                    ' deformation, the same columns that index 2 of VA_UniAxial_ImKK_DIA_MWD
                    ' plots.
                    Dim sin_N(VA_MWD_Daten(0, 0)) As Double
                    Dim sin_s_v(VA_MWD_Daten(0, 0)) As Double

                    For i = 1 To VA_MWD_Daten(0, 0)
                        sin_N(i) = VA_MWD_Daten(i, 1)
                        sin_s_v(i) = VA_MWD_Daten(i, 7)
                    Next
                    ' sin_Para elements 1 to 7 start at 0 before the fit.
                    Dim sin_Para(7) As Double

                    For i = 1 To 7
                        sin_Para(i) = 0
                    Next

                    ' The sine fit gets the frequency from VA_MWD_Para(1). Elastic strain in ‰ is
                    ' twice the magnitude of sin_Para(2), divided by VA_MWD_Daten_long(0, 3),
                    ' times 1000. Example: sin_Para(2) = -0.005 and a divisor of 100 give 0.01 /
                    ' 100 · 1000 = 0.1 ‰, stored with four decimals in row 13.
                    Call SELMEVO_Reg_sin(sin_N, sin_s_v, 2, 0, VA_MWD_Para(1), sin_Para, temp_error)
                    Dim sin_Epsel As Double
                    sin_Epsel = Math.Abs(2 * sin_Para(2)) / VA_MWD_Daten_long(0, 3) * 1000

                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(13).Cells(1).Value = Math.Round(sin_Epsel, 4)

                    ' Row 6 (cycle range) receives the first cycle of the elastic-strain window,
                    ' not the stage start.
                    F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(6).Cells(1).Value = VA_MWD_Para(3) 'i_t1

                    ' frage ob diese übernommen werden sollen => DataGrid Ergebnisliste
                    Prog_Abfrage = 0
                    ' The same dialog opens again as an accept question. Declining ends the whole
                    ' evaluation: later stages are skipped, the dialog is not closed and the
                    ' summary panel is not shown. Accepting hands the stage name and its curve to
                    ' VA_UniAxial_ImKK_Daten_uebernehmen.
                    temp_F_VA_ImKK_LTW.ShowDialog()
                    If Prog_Abfrage = 0 Then
                        Exit Sub
                    Else
                        Call VA_UniAxial_ImKK_Daten_uebernehmen(temp_error, F_VA_main, temp_String, temp_Daten)
                    End If
                End If
            End If
        Next
        ' After the loop the summary panel is shown and the dialog closed; this also happens when
        ' no stage was ticked.
        VA_UniAxial_ImKK_GUI_Ansicht(F_VA_main, 3)
        temp_F_VA_ImKK_LTW.Close()
    End Sub

    ''' <summary>
    ''' Adds the current result grid as one summary record. temp_Daten(0) holds the row count and
    ''' temp_Daten(k) the value of grid row k - 1, so element k lines up with summary column k and
    ''' label temp_Bez(k). The record goes to VA_AWG_ZF_hinzufuegen, VA_AWG_ZF_Ansicht is called
    ''' with 0 and -1, and the curve is stored under VA_AWG_config(0, 0) and the stage name, the key
    ''' that VA_AWG_UniAxial_ImKK_ErgE_einlesen uses to read it back.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Daten_uebernehmen(ByVal temp_error As Integer, ByRef F_VA_main As F_VA_main_, ByVal temp_PK_LS_Bez As String, ByVal temp_Daten_ImKK(,) As Double)
        Dim temp_Daten(1) As Object
        Dim i_temp As Integer
        i_temp = F_VA_main.VA_AWT_DataGrid_Erg.RowCount
        ReDim temp_Daten(i_temp)
        temp_Daten(0) = i_temp
        For i = 1 To i_temp
            temp_Daten(i) = F_VA_main.VA_AWT_DataGrid_Erg.Rows.Item(i - 1).Cells(1).Value
        Next
        Call VA_AWG_ZF_hinzufuegen(temp_Daten)
        Call VA_AWG_ZF_Ansicht(0, -1, F_VA_main)
        Call VA_AWG_UniAxial_ImKK_ErgE_speichern(VA_AWG_config(0, 0), temp_PK_LS_Bez, temp_Daten_ImKK)
    End Sub

    ''' <summary>
    ''' Index 0 refills the specimen list from the summary names and re-selects the previous choice
    ''' if that name is still present. Index 1 reads the stored curve of the selected specimen and
    ''' shows it with its regression and as a table. List position k - 1 corresponds to summary row
    ''' 2 + k.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_EinzelErg_darstellen(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_)
        'temp_Index = 0 Einlesen der TS_Namen in ComboBox
        Dim temp_TS As String
        Dim temp_Vorhanden As Integer
        Dim temp_ImKK(1, 2) As Double
        Dim temp_Error As Integer
        Dim temp_int(2) As Double
        If temp_index = 0 Then
            temp_TS = ""
            ' The current selection is saved before the list is cleared, because clearing it
            ' removes the selection.
            If F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex > -1 Then
                temp_TS = F_VA_main.VA_ComboBox_AbkV_ZF.SelectedItem
            End If
            '**
            F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1
            F_VA_main.VA_ComboBox_AbkV_ZF.Items.Clear()
            temp_Vorhanden = 0
            For i = 1 To VA_AWG_ZF_Erg(0, 1)
                F_VA_main.VA_ComboBox_AbkV_ZF.Items.Add(VA_AWG_ZF_Erg(2 + i, 1)) 'TS.Bez.
                'Wird die letzte gewählte TS hier gefunden, ist kein neues einlesen erforderlich!
                If temp_TS = VA_AWG_ZF_Erg(2 + i, 1) Then
                    temp_Vorhanden = 1
                End If
            Next
            F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
            F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0
            If temp_Vorhanden = 1 Then 'Die TS war vorhanden, Einlesen wird simuliert!
                ' Setting SelectedItem by value puts the selection back on the same name in the
                ' rebuilt list.
                F_VA_main.VA_ComboBox_AbkV_ZF.SelectedItem = temp_TS
            End If
        End If
        '
        If temp_index = 1 Then
            ' Without a selection there is no name to look up, so index 1 leaves the cleared chart
            ' and table as they are.
            If F_VA_main.VA_ComboBox_AbkV_ZF.SelectedIndex = -1 Then
                Exit Sub
            End If
            'Anlegen einer Tabelle und eines Kurvenblattes für die ImKK Kurve
            F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
            F_VA_main.VA_DataGridAbkV_ZF.RowCount = 0
            temp_TS = F_VA_main.VA_ComboBox_AbkV_ZF.SelectedItem
            temp_Error = 0
            ' The curve comes back with its point count in (0, 0), relative cycles in column 1 and
            ' permanent strain in column 2, the same layout the evaluation hands over for storing.
            Call VA_AWG_UniAxial_ImKK_ErgE_einlesen(VA_AWG_config(0, 0), temp_TS, temp_ImKK, temp_Error)
            If temp_Error <> 0 Then
                MessageBox.Show("Fehler beim Einlesen der Impulskriechkurve!")
                Exit Sub
            End If
            F_VA_main.VA_ChartAbkV_ZF.Series.Clear()
            F_VA_main.VA_ChartAbkV_ZF.Series.Add(0)
            F_VA_main.VA_ChartAbkV_ZF.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_ChartAbkV_ZF.Series(0).BorderWidth = 2
            F_VA_main.VA_ChartAbkV_ZF.Series(0).Points.Clear()
            F_VA_main.VA_ChartAbkV_ZF.Series(0).Name = "Versuchsdaten"

            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Minimum = 0
            ' Same axis rule as in the evaluation: Y up to the rounded last strain plus one, X up
            ' to the next multiple of 5000 above the last cycle.
            temp_int(2) = Math.Round(temp_ImKK(temp_ImKK(0, 0), 2)) + 1
            temp_int(1) = Math.Round(temp_ImKK(temp_ImKK(0, 0), 1) \ 5000 + 1, 0) * 5000
            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisY.Maximum = temp_int(2)
            F_VA_main.VA_ChartAbkV_ZF.ChartAreas(0).AxisX.Maximum = temp_int(1)
            For i = 1 To temp_ImKK(0, 0)
                F_VA_main.VA_ChartAbkV_ZF.Series(0).Points.AddXY(temp_ImKK(i, 1), temp_ImKK(i, 2))
            Next
            '*** hinzufügen Daten aus der Tabelle
            Dim temp_Error_para_A, temp_Error_para_B As Double
            ' A and B come from summary columns 17 and 18 of the first row with this name. If no
            ' row matches, both stay 0 and the regression series lies on zero, since 0·x^0 is 0.
            For i = 1 To VA_AWG_ZF_Erg(0, 1)
                If temp_TS = VA_AWG_ZF_Erg(2 + i, 1) Then
                    temp_Error_para_A = VA_AWG_ZF_Erg(2 + i, 17)
                    temp_Error_para_B = VA_AWG_ZF_Erg(2 + i, 18)
                    Exit For
                End If
            Next
            F_VA_main.VA_ChartAbkV_ZF.Series.Add(1)
            F_VA_main.VA_ChartAbkV_ZF.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_ChartAbkV_ZF.Series(1).BorderWidth = 2
            F_VA_main.VA_ChartAbkV_ZF.Series(1).Points.Clear()
            F_VA_main.VA_ChartAbkV_ZF.Series(1).Name = "Regression"
            For i = 1 To temp_ImKK(0, 0)
                F_VA_main.VA_ChartAbkV_ZF.Series(1).Points.AddXY(temp_ImKK(i, 1), temp_Error_para_A * ((Math.Log10((temp_ImKK(i, 1) + 1))) ^ temp_Error_para_B))
            Next
            ' Datengrid ausfüllen
            F_VA_main.VA_DataGridAbkV_ZF.RowCount = temp_ImKK(0, 0)
            For i = 1 To temp_ImKK(0, 0)
                F_VA_main.VA_DataGridAbkV_ZF.Rows.Item(i - 1).Cells(0).Value = temp_ImKK(i, 1)
                F_VA_main.VA_DataGridAbkV_ZF.Rows.Item(i - 1).Cells(1).Value = temp_ImKK(i, 2)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds the specimen table of the model page from the summary. Each stored result gets one
    ''' row with name, temperature (column 5), frequency (column 6) and elastic strain (column 14),
    ''' all read-only, plus an editable tick that starts set. The ticks decide which specimens the
    ''' model fit and its charts use. The routine also fills the comparison list and clears earlier
    ''' model results.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Daten(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        '*** die Tabelle mit den Daten der Versuchszusammenfassung aktualisieren
        If VA_AWG_ZF_Erg(0, 1) <= 3 Then
            '*** es liegen keine Daten vor!
            temp_Error = 1
            ' With three stored results or fewer in VA_AWG_ZF_Erg(0, 1), the table is left as it
            ' is and temp_Error becomes 1. At least four results are needed to build it.
            Exit Sub
        End If
        '*** initialisieren und befülen der Tabelle:
        F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = 0
        ' Setting the row count to 0 first discards old rows and their tick states before the new
        ' count applies.
        F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = VA_AWG_ZF_Erg(0, 1)
        '*** initialisieren comboBox
        F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.SelectedIndex = -1
        F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.Items.Clear()
        For i = 1 To VA_AWG_ZF_Erg(0, 1)
            ' Table row i - 1 shows summary row 2 + i, in the same order as the comparison list
            ' filled alongside it.
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(0).Value = VA_AWG_ZF_Erg(2 + i, 1) '.Bez. 1 => 3
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.Items.Add(VA_AWG_ZF_Erg(2 + i, 1))
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(1).Value = VA_AWG_ZF_Erg(2 + i, 5) 'Temp °C
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(2).Value = VA_AWG_ZF_Erg(2 + i, 6) 'Frequenz [Hz]
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(2).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(3).Value = VA_AWG_ZF_Erg(2 + i, 14) 'Epsel [‰]
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(3).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = True
            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).ReadOnly = False
        Next
        '***
        F_VA_main.VA_AWT_Chart_ParaA.Series.Clear()
        F_VA_main.VA_AWT_Chart_ParaB.Series.Clear()
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount = 0
        '*** Anzeigeoptionen:
        F_VA_main.TabControl_ImKK_Modell.SelectTab(0)
    End Sub

    ''' <summary>
    ''' Plots the model inputs. Index 0 draws the ticked specimens as points, A against elastic
    ''' strain on one chart and B against elastic strain on the other. Index 1 reads A and B from
    ''' the model parameter grid and adds the model: a line through the origin with slope A on the A
    ''' chart and a flat line at B on the B chart.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Dia_Modell(ByVal temp_index As Integer, ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim j As Object
        '
        Dim temp_Werte(1, 3) As Double 'ε(el), Para_A, Para_B
        '
        If temp_index = 0 Then
            F_VA_main.VA_AWT_Chart_ParaA.Series.Clear()
            F_VA_main.VA_AWT_Chart_ParaB.Series.Clear()
            If F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = 0 Then
                Exit Sub
            End If
            Dim temp_rowcount As Integer
            temp_rowcount = F_VA_main.VA_AWT_DataGrid_ImKK.RowCount
            '*** werden die Datenpunkte für die Grafik bestimmt
            Dim temp_int_1 As Integer
            Dim temp_String As String
            temp_int_1 = 0
            ' Two passes over the table: the first counts ticked rows to size temp_Werte, the
            ' second fills it, with the count in (0, 0).
            For i = 1 To temp_rowcount
                If F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = True Then
                    temp_int_1 = temp_int_1 + 1
                End If
            Next
            '
            ReDim temp_Werte(temp_int_1, 3)
            temp_Werte(0, 0) = temp_int_1
            temp_int_1 = 0

            For i = 1 To temp_rowcount 'Bestimmen der Datenmenge
                If F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = True Then
                    temp_int_1 = temp_int_1 + 1
                    temp_String = F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(0).Value
                    ' This lookup has no early exit, so with duplicate names the last matching
                    ' summary row wins. An unmatched name leaves zeros and plots a point at the
                    ' origin.
                    For j = 1 To VA_AWG_ZF_Erg(0, 1)
                        ' Values come from summary row 2 + j, the row with the table row's name.
                        If VA_AWG_ZF_Erg(2 + j, 1) = temp_String Then
                            temp_Werte(temp_int_1, 1) = VA_AWG_ZF_Erg(2 + j, 14) 'Eps(el) Bezug auf 100 LW
                            temp_Werte(temp_int_1, 2) = VA_AWG_ZF_Erg(2 + j, 17)
                            temp_Werte(temp_int_1, 3) = VA_AWG_ZF_Erg(2 + j, 18)
                        End If
                    Next
                End If
            Next
            '****darstellung werte
            F_VA_main.VA_AWT_Chart_ParaA.Series.Add(0)
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).BorderWidth = 1
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).Color = Color.Blue
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).MarkerSize = 10
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).MarkerBorderWidth = 1
            ' BubbleMaxSize limits the largest bubble, given in percent of the chart area, so the
            ' markers stay small.
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).CustomProperties = "BubbleMaxSize=2" ' <- Kreisgröße
            F_VA_main.VA_AWT_Chart_ParaA.Legends(0).Docking = DataVisualization.Charting.Docking.Top
            F_VA_main.VA_AWT_Chart_ParaA.Series(0).Name = "VD"
            Select Case Prog_SPN_index
                Case 1 ' Deutsch
                    F_VA_main.VA_AWT_Chart_ParaA.ChartAreas(0).AxisY.Title = "Parameter A [-]"
                    F_VA_main.VA_AWT_Chart_ParaA.ChartAreas(0).AxisX.Title = "elastische Dehnung ε(el) [‰]"
                Case 2 ' English
                    F_VA_main.VA_AWT_Chart_ParaA.ChartAreas(0).AxisY.Title = "Parameter A [-]"
                    F_VA_main.VA_AWT_Chart_ParaA.ChartAreas(0).AxisX.Title = "permanent strain ε(el) [‰]"
            End Select
            For i = 1 To temp_Werte(0, 0)
                F_VA_main.VA_AWT_Chart_ParaA.Series(0).Points.AddXY(temp_Werte(i, 1), temp_Werte(i, 2))
            Next
            '*** Parameter B
            F_VA_main.VA_AWT_Chart_ParaB.Series.Add(0)
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Bubble
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).BorderWidth = 1
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).Color = Color.Blue
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).MarkerStyle = DataVisualization.Charting.MarkerStyle.Diamond
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).MarkerSize = 10
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).MarkerBorderWidth = 1
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).CustomProperties = "BubbleMaxSize=2" ' <- Kreisgröße
            F_VA_main.VA_AWT_Chart_ParaB.Legends(0).Docking = DataVisualization.Charting.Docking.Top
            F_VA_main.VA_AWT_Chart_ParaB.Series(0).Name = "VD"
            Select Case Prog_SPN_index
                Case 1 ' Deutsch
                    F_VA_main.VA_AWT_Chart_ParaB.ChartAreas(0).AxisY.Title = "Parameter B [-]"
                    F_VA_main.VA_AWT_Chart_ParaB.ChartAreas(0).AxisX.Title = "elastische Dehnung ε(el) [‰]"
                Case 2 ' English
                    F_VA_main.VA_AWT_Chart_ParaB.ChartAreas(0).AxisY.Title = "Parameter B [-]"
                    F_VA_main.VA_AWT_Chart_ParaB.ChartAreas(0).AxisX.Title = "permanent strain ε(el) [‰]"
            End Select
            For i = 1 To temp_Werte(0, 0)
                F_VA_main.VA_AWT_Chart_ParaB.Series(0).Points.AddXY(temp_Werte(i, 1), temp_Werte(i, 3))
            Next
        End If
        '***
        If temp_index = 1 Then
            '*** zeichnen der Gerade
            Dim temp_Para_A, temp_Para_B As Double
            ' Index 1 needs the model grid to hold A and B in rows 0 and 1, and needs the point
            ' series from an earlier index-0 call, because the new line is addressed as Series(1),
            ' the second series.
            temp_Para_A = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(1).Value
            temp_Para_B = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(1).Value
            '***
            F_VA_main.VA_AWT_Chart_ParaA.Series.Add(1)
            F_VA_main.VA_AWT_Chart_ParaA.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_Chart_ParaA.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_Chart_ParaA.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_Chart_ParaA.Series(1).Name = "Regression"
            ' Two points define each straight line: A·ε(el) at ε(el) = 0.01 and 0.5. Example: A =
            ' 0.5 gives (0.01, 0.005) and (0.5, 0.25). B does not depend on ε(el) in this model,
            ' so its line is flat over the same range.
            F_VA_main.VA_AWT_Chart_ParaA.Series(1).Points.AddXY(0.01, 0.01 * temp_Para_A)
            F_VA_main.VA_AWT_Chart_ParaA.Series(1).Points.AddXY(0.5, 0.5 * temp_Para_A)
            '***
            F_VA_main.VA_AWT_Chart_ParaB.Series.Add(1)
            F_VA_main.VA_AWT_Chart_ParaB.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_Chart_ParaB.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_Chart_ParaB.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_Chart_ParaB.Series(1).Name = "Regression"
            F_VA_main.VA_AWT_Chart_ParaB.Series(1).Points.AddXY(0.01, temp_Para_B)
            F_VA_main.VA_AWT_Chart_ParaB.Series(1).Points.AddXY(0.5, temp_Para_B)
        End If

    End Sub

    ''' <summary>
    ''' Fits one A and B for all ticked specimens. Each curve point becomes x = log10(log10(N + 1))
    ''' and y = log10(ε(pl) / ε(el)), using the specimen's elastic strain. Reg_Poly with argument 1
    ''' fits a straight line, whose first two parameters are used as slope and intercept, and the
    ''' line is converted to A = 10^intercept and B = slope. This is the model ε(pl) =
    ''' A·ε(el)·(log10(N + 1))^B that VA_UniAxial_ImKK_Vergleich draws.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Modellparameter_bestimmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        '
        Dim temp_string As String
        Dim temp_Daten_2(1, 2) As Double
        Dim temp_Werte(1, 2) As Object 'TS.Bez., Eps(el)
        '
        If F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = 0 Then
            Exit Sub
        End If
        Dim temp_rowcount As Integer
        temp_rowcount = F_VA_main.VA_AWT_DataGrid_ImKK.RowCount

        '*** werden die Datenpunkte für die Grafik bestimmt
        Dim temp_int_1 As Integer
        temp_int_1 = 0
        ' The first pass counts ticked rows. temp_Werte then holds name and elastic strain per
        ' ticked row, with the count in (0, 0).
        For i = 1 To temp_rowcount
            If F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = True Then
                temp_int_1 = temp_int_1 + 1
            End If
        Next
        '
        ReDim temp_Werte(temp_int_1, 2) '
        temp_Werte(0, 0) = temp_int_1
        temp_int_1 = 0

        For i = 1 To temp_rowcount 'Bestimmen der Datenmenge
            If F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = True Then
                temp_int_1 = temp_int_1 + 1
                temp_string = F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(0).Value
                temp_Werte(temp_int_1, 1) = temp_string 'TS.Bez.
                For j = 1 To VA_AWG_ZF_Erg(0, 1)
                    ' As in the chart routine, ε(el) is taken from the summary row with the
                    ' table row's name.
                    If VA_AWG_ZF_Erg(2 + j, 1) = temp_string Then
                        temp_Werte(temp_int_1, 2) = VA_AWG_ZF_Erg(2 + j, 14) 'Eps(el) Bezug auf 100 LW
                        Exit For
                    End If
                Next

            End If
        Next
        '*** einlesen aller Versuchsdaten
        Dim temp_Arr_Eps(), temp_Arr_N() As Double
        Dim temp_int_2 As Long
        Dim temp_dbl, temp_Eps_pl_30Hz, temp_Eps_t1_30Hz As Double
        temp_int_2 = 0

        ' Each curve is read twice. This first pass only sums the point counts, so that both
        ' arrays can be sized once. A read error stops the routine with a message.
        For i = 1 To temp_Werte(0, 0)
            temp_string = temp_Werte(i, 1) 'TS-Bez. 
            temp_Error = 0
            Call VA_AWG_UniAxial_ImKK_ErgE_einlesen(VA_AWG_config(0, 0), temp_string, temp_Daten_2, temp_Error)
            If temp_Error <> 0 Then
                Call MessageBox.Show("Fehler beim Einlesen der Einzeldaten!")
                Exit Sub
            End If
            '*** bestimmen der Anzahl gesamtdaten
            temp_int_2 = temp_int_2 + temp_Daten_2(0, 0)
        Next
        '*** einlesen aller Versuchsdaten 
        ReDim temp_Arr_Eps(temp_int_2)
        ReDim temp_Arr_N(temp_int_2)
        temp_int_2 = 0
        ' The second pass appends the points of each ticked specimen, one curve after another, in
        ' table order.
        For i = 1 To temp_Werte(0, 0)
            temp_string = temp_Werte(i, 1) 'TS-Bez. 
            Call VA_AWG_UniAxial_ImKK_ErgE_einlesen(VA_AWG_config(0, 0), temp_string, temp_Daten_2, temp_Error)
            '****
            For j = 1 To temp_Daten_2(0, 0)
                temp_int_2 = temp_int_2 + 1
                temp_Eps_pl_30Hz = temp_Werte(i, 2) 'Eps(el)
                temp_dbl = temp_Daten_2(j, 2)
                ' Example for a point at relative cycle 1 with ε(pl) = 0.02 and ε(el) = 0.1: y =
                ' log10(0.2) ≈ -0.699 and x = log10(log10(2)) = log10(0.301) ≈ -0.521. A zero or
                ' negative strain ratio gives negative infinity or NaN for that point, and the
                ' regression receives it as it is.
                temp_Arr_Eps(temp_int_2) = Math.Log10((temp_dbl) / temp_Eps_pl_30Hz)
                temp_Eps_t1_30Hz = Math.Log10((temp_Daten_2(j, 1) + 1))
                temp_Arr_N(temp_int_2) = Math.Log10((temp_Eps_t1_30Hz))
            Next

        Next
        '*** regresion darüber legen
        Dim temp_Para_AWT(3) As Double
        ReDim temp_Para_AWT(3)
        Dim temp_Arr_calc(temp_int_2) As Double
        Dim temp_Para_gerade(3) As Double
        ' The straight line is evaluated back at each x to give temp_Arr_calc, and R_quad compares
        ' it with the measured y values to give R² in element 0.
        Call Reg_Poly(temp_int_2, 1, temp_Arr_N, temp_Arr_Eps, temp_Para_AWT)
        ReDim temp_Arr_calc(temp_int_2)
        For i = 1 To temp_int_2
            temp_Arr_calc(i) = temp_Para_AWT(1) * temp_Arr_N(i) + temp_Para_AWT(2)
        Next
        temp_Para_AWT(0) = R_quad(temp_Arr_Eps, temp_Arr_calc, temp_int_2)
        ' Reorders the parameters: element 3 briefly holds the slope, element 1 becomes
        ' 10^intercept (A) and element 2 the slope (B). Example: intercept -0.3 and slope 0.8 give
        ' A ≈ 0.501 and B = 0.8.
        temp_Para_AWT(3) = temp_Para_AWT(1)
        temp_Para_AWT(1) = 10 ^ temp_Para_AWT(2)
        temp_Para_AWT(2) = temp_Para_AWT(3)

        '*** in gerade einfügen
        temp_Para_gerade(1) = temp_Para_AWT(1)
        temp_Para_gerade(2) = temp_Para_AWT(2)
        temp_Para_gerade(3) = temp_Para_AWT(0)

        ' A & B in Grid_View aufnehmen
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount = 3
        ' The model grid gets A and B rounded to four decimals and R² rounded to three. The chart,
        ' comparison, save and database routines read A and B back from rows 0 and 1, column 1.
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(0).Value = "A"
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(1).Value = Math.Round(temp_Para_gerade(1), 4)
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(2).Style.BackColor = Color.LightGray
        '*** Para_B
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(0).Value = "B"
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(1).Value = Math.Round(temp_Para_gerade(2), 4)
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(2).Style.BackColor = Color.LightGray
        '**** Reg R² in Grid-View aufnehmen
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(0).Value = "R²"
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(1).Value = Math.Round(temp_Para_gerade(3), 3)
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(2).Style.BackColor = Color.LightGray
        '****
        F_VA_main.TabControl_ImKK_Modell.SelectTab(3)
    End Sub

    ''' <summary>
    ''' Draws the stored curve of the specimen picked in the comparison list, together with the
    ''' model prediction A·ε(el)·(log10(N + 1))^B. A and B come from the model grid and ε(el) from
    ''' the specimen's summary row. The chart is cleared first, so an empty selection or a zero A or
    ''' B leaves it blank.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Vergleich(ByRef F_VA_main As F_VA_main_)
        '
        Dim temp_string As String
        Dim temp_Werte(1, 2) As Double
        Dim temp_Error As Integer
        Dim temp_Arr_axe(2) As Double
        Dim Temp_Para_A, Temp_Para_B As Double
        '
        F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series.Clear()
        '
        If F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.SelectedIndex <> -1 Then
            '*** die Parameter A & B werden aus der Tabelle ausgelesen
            Temp_Para_A = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(1).Value
            Temp_Para_B = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(1).Value
            ' Reading rows 0 and 1 requires a filled model grid; the cell values are converted to
            ' Double, and a zero parameter ends the routine before any file is read.
            If Temp_Para_A = 0 Or Temp_Para_B = 0 Then
                Exit Sub
            End If
            temp_string = F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.SelectedItem
            '****
            temp_Error = 0
            Call VA_AWG_UniAxial_ImKK_ErgE_einlesen(VA_AWG_config(0, 0), temp_string, temp_Werte, temp_Error)
            If temp_Error <> 0 Then
                MessageBox.Show("Fehler beim Einlesen der Impulskriechkurve!")
                Exit Sub
            End If
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series.Add(0)
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(0).BorderWidth = 2
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(0).Color = Color.Blue
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(0).Points.Clear()
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(0).Name = "Versuchsdaten"
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisX.Minimum = 0
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisY.Minimum = 0
            ' Axis ends follow the rule used for the single curves: rounded last strain plus one,
            ' and the next multiple of 5000 above the last cycle.
            temp_Arr_axe(2) = Math.Round(temp_Werte(temp_Werte(0, 0), 2)) + 1
            temp_Arr_axe(1) = Math.Round(temp_Werte(temp_Werte(0, 0), 1) \ 5000 + 1, 0) * 5000
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisY.Maximum = temp_Arr_axe(2)
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.ChartAreas(0).AxisX.Maximum = temp_Arr_axe(1)
            For i = 1 To temp_Werte(0, 0)
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(0).Points.AddXY(temp_Werte(i, 1), temp_Werte(i, 2))
            Next
            '*** hinzufügen Daten aus der Tabelle
            Dim temp_Error_pl As Double
            ' Elastic strain comes from summary column 14 of the first row with this name. If no
            ' row matches it stays 0, and the model line lies on zero.
            For i = 1 To VA_AWG_ZF_Erg(0, 1)
                If temp_string = VA_AWG_ZF_Erg(2 + i, 1) Then
                    temp_Error_pl = VA_AWG_ZF_Erg(2 + i, 14)
                    Exit For
                End If
            Next
            '****
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series.Add(1)
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(1).ChartType = DataVisualization.Charting.SeriesChartType.Line
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(1).BorderWidth = 2
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(1).BorderDashStyle = DataVisualization.Charting.ChartDashStyle.Dot
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(1).Color = Color.Red
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(1).Points.Clear()
            F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(1).Name = "Regression"
            For i = 1 To temp_Werte(0, 0)
                ' Example: A = 0.5, ε(el) = 0.1 ‰, B = 0.8 and N = 9999 give 0.5·0.1·4^0.8 ≈ 0.152
                ' ‰.
                F_VA_main.VA_AWT_ImKK_Chart_Vergleich.Series(1).Points.AddXY(temp_Werte(i, 1), Temp_Para_A * temp_Error_pl * ((Math.Log10((temp_Werte(i, 1) + 1))) ^ Temp_Para_B))
            Next
        End If
    End Sub

    ''' <summary>
    ''' Packs the model page into one array. Row 0 holds the table row count in (0, 0) and the
    ''' parameter row count in (0, 1). Table row i - 1 goes to row i, with name, temperature,
    ''' frequency and elastic strain in columns 1 to 4 and 1 or 0 for the tick in column 5. Column 0
    ''' of rows 1 to 3 takes A, B and R². The array is sized to the larger count, so 5 specimens and
    ''' 3 parameter rows give ReDim (5, 5).
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Modellparameter_speichern(ByRef F_VA_main As F_VA_main_)
        Dim temp_Werte(1, 5) As Object
        If F_VA_main.VA_AWT_DataGrid_ImKK.RowCount <> 0 Then
            If F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount <> 0 Then
                Dim temp_rowcount_Tab, temp_rowcount_Para As Integer
                temp_rowcount_Tab = F_VA_main.VA_AWT_DataGrid_ImKK.RowCount
                temp_rowcount_Para = F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount
                If temp_rowcount_Tab >= temp_rowcount_Para Then
                    ReDim temp_Werte(temp_rowcount_Tab, 5)
                Else
                    ReDim temp_Werte(temp_rowcount_Para, 5)
                End If
                temp_Werte(0, 0) = temp_rowcount_Tab
                temp_Werte(0, 1) = temp_rowcount_Para
                For i = 1 To temp_rowcount_Tab
                    temp_Werte(i, 1) = F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(0).Value
                    temp_Werte(i, 2) = F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(1).Value
                    temp_Werte(i, 3) = F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(2).Value
                    temp_Werte(i, 4) = F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(3).Value
                    If F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = True Then
                        temp_Werte(i, 5) = 1
                    Else
                        temp_Werte(i, 5) = 0
                    End If
                Next
                For i = 1 To temp_rowcount_Para
                    temp_Werte(i, 0) = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(i - 1).Cells(1).Value
                Next

            End If
        End If
        ' This call runs even when either grid is empty; the file then receives the initial (1, 5)
        ' array with nothing filled in.
        Call VA_AWG_UniAxial_ImKK_Modell_speichern(VA_AWG_config(0, 0), temp_Werte)
    End Sub

    ''' <summary>
    ''' Restores a saved model from the .IKM file named after VA_AWG_config(0, 0), in its folder
    ''' under the Versuche folder of the project path. The model page is cleared first. It is
    ''' refilled only when the file reads without error, its table row count equals the current
    ''' summary count, that count is not zero and parameter rows exist. The array layout is the one
    ''' VA_UniAxial_ImKK_Modellparameter_speichern writes.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Modellparameter_oeffnen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim temp_Werte(1, 5) As Object
        Dim i, temp_i_1 As Integer
        Dim i_temp As String
        '****ausleeren des Fensters
        F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = 0
        ' Chart löschen
        F_VA_main.VA_AWT_Chart_ParaA.Series.Clear()
        F_VA_main.VA_AWT_Chart_ParaB.Series.Clear()
        F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount = 0
        '***
        i_temp = Prog_Projekt_Pfad & "Versuche\" & VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".IKM" 'Impulskriechmodell
        temp_Error = 0
        Call VA_AWG_UniAxial_ImKK_Modell_einlesen(i_temp, temp_Werte, temp_Error)
        If temp_Error = 0 Then
            ' Equal counts are the check that the saved table still fits the current summary; the
            ' names themselves are not compared.
            If temp_Werte(0, 0) = VA_AWG_ZF_Erg(0, 1) Then
                temp_i_1 = temp_Werte(0, 0)
                If temp_i_1 <> 0 Then
                    If CInt(temp_Werte(0, 1)) <> 0 Then ' Modellparameter wurden bestimmt!
                        F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = 0
                        F_VA_main.VA_AWT_DataGrid_ImKK.RowCount = temp_i_1
                        For i = 1 To temp_i_1
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(0).Value = temp_Werte(i, 1)
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(0).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(1).Value = temp_Werte(i, 2)
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(1).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(2).Value = temp_Werte(i, 3)
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(2).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(3).Value = temp_Werte(i, 4)
                            F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(3).ReadOnly = True
                            ' A stored 1 restores a ticked box and any other value an unticked
                            ' one; both stay editable.
                            If temp_Werte(i, 5) = 1 Then
                                F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = True
                                F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).ReadOnly = False
                            Else
                                F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).Value = False
                                F_VA_main.VA_AWT_DataGrid_ImKK.Rows.Item(i - 1).Cells(4).ReadOnly = False
                            End If
                        Next
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.RowCount = 3
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(0).Value = "A"
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(0).Style.BackColor = Color.LightGray
                        ' A, B and R² come from column 0 of rows 1, 2 and 3, where the save
                        ' routine put them.
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(1).Value = temp_Werte(1, 0)
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(2).Value = "[-]"
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(2).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(0).Value = "B"
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(0).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(1).Value = temp_Werte(2, 0)
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(2).Value = "[-]"
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(2).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(0).Value = "R²"
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(0).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(1).Value = temp_Werte(3, 0)
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(2).Value = "[-]"
                        F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(2).Cells(2).Style.BackColor = Color.LightGray
                        '****anzeigen Punktwolke & Regression
                        Call VA_UniAxial_ImKK_Dia_Modell(0, F_VA_main, temp_Error)
                        Call VA_UniAxial_ImKK_Dia_Modell(1, F_VA_main, temp_Error)
                        '****
                        F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.SelectedIndex = -1
                        F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.Items.Clear()

                        ' The comparison list is refilled from the summary names, in summary
                        ' order.
                        For j = 1 To VA_AWG_ZF_Erg(0, 1)
                            F_VA_main.VA_AWT_ImKK_ComboBox_Vergleich.Items.Add(VA_AWG_ZF_Erg(2 + j, 1)) 'TS.Bez.
                        Next

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the model parameters A and B into a material database. It lists the databases and
    ''' keeps those of type 1, lets the user pick one, then pick an existing material or enter a new
    ''' name. It shows the material form on its ImKK tab with A and B filled in and locked, and
    ''' saves. After each dialog, an answer other than confirmation ends the routine with temp_Error
    ''' = 1.
    ''' </summary>
    Public Sub VA_UniAxial_ImKK_Para_uebernehmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        'F_MDB_Open files aufrufen
        '06.05.2021 angepasst an die neue Programmversion (AD_DatVerw)
        '22.08.2024 Anpassung Übertragung Modellparameter an UniAxial-ImKK;
        '1. Liste der vorhandenen Materialien erstellen
        '2. Liste anzeigen & eintrag erstellen (es gibt schon ein Material)
        Dim temp_MatNr As Integer
        Dim temp_Bez(1, 3) As Object
        Dim tempI1, temp_MatAuswahl As Integer
        Dim temp_MDB_Bez, temp_MatGruppe, temp_MatKlasse As String
        Dim temp_Form As New F_MDB_Open_
        Dim temp_Form_2 As New F_MDB_Mat_neu_VA_
        Dim temp_Form_Mat_Gruppe As New F_MDB_Material_neu_
        Dim temp_Form_Existing As New F_MDB_Mat_Hinweis_
        Dim temp_Form_Material As New F_MDB_Material_Para_
        temp_Error = 0
        Call MDB_Auswahl_Erstellen(temp_Bez, temp_Error)
        If temp_Error = 0 Then
            ' temp_Bez(0, 0) is the number of databases found. With none, error 320 is shown and
            ' the routine returns with temp_Error still 0.
            If temp_Bez(0, 0) = 0 Then ' <- es ist kein Versuch vorhanden (Kopie)
                Call E_VA_Error(320, Prog_SPN_index)
                Exit Sub
            End If
            'Liste liegt vor: anzeige Message-Box mit Liste der Materialien
            tempI1 = 0
            For i = 1 To temp_Bez(0, 0)
                ' Column 3 holds the database type. Type 1 entries are counted first in tempI1,
                ' and only they are offered.
                If temp_Bez(i, 3) = 1 Then 'Kaltasphalttragschicht
                    tempI1 = tempI1 + 1
                End If
            Next
            If tempI1 = 0 Then ' Keine Kaltasphalttragschicht vorhanden!
                Call E_VA_Error(320, Prog_SPN_index)
                Exit Sub
            End If
            ' A single type-1 database is taken without asking; with several, the list dialog is
            ' filled with them.
            If tempI1 = 1 Then
                For i = 1 To temp_Bez(0, 0)
                    If temp_Bez(i, 3) = 1 Then 'Kaltasphalttragschicht
                        temp_MDB_Bez = temp_Bez(i, 1)
                        Exit For
                    End If
                Next
            Else
                ' Liste für Kaltasphaltschichten füllen
                temp_Form.DataGrid_Datei.RowCount = tempI1
                tempI1 = 0
                For i = 1 To temp_Bez(0, 0)
                    If temp_Bez(i, 3) = 1 Then 'Kaltasphalttragschicht
                        tempI1 = tempI1 + 1
                        temp_Form.DataGrid_Datei.Rows.Item(tempI1 - 1).Cells(0).Value = temp_Bez(i, 1)
                        temp_Form.DataGrid_Datei.Rows.Item(tempI1 - 1).Cells(1).Value = temp_Bez(i, 3)
                        temp_Form.DataGrid_Datei.Rows.Item(tempI1 - 1).Cells(1).Style.BackColor = Color.GreenYellow
                        temp_Form.DataGrid_Datei.Rows.Item(tempI1 - 1).Cells(2).Value = temp_Bez(i, 2)
                        Select Case Prog_SPN_index
                            Case 1 ' Deutsch
                                CType(temp_Form.DataGrid_Datei.Rows.Item(tempI1 - 1).Cells(3), DataGridViewButtonCell).Value = "öffnen"
                            Case 2 ' English
                                CType(temp_Form.DataGrid_Datei.Rows.Item(tempI1 - 1).Cells(3), DataGridViewButtonCell).Value = "open"
                        End Select
                    End If
                Next
                'Formular anzeigen, Liste aller Materialien vorhanden
                'auswählen eines Materials! kann nur von diesem Formular erfolgen
                Prog_Abfrage = 0
                temp_Form.ShowDialog()
                If Prog_Abfrage = 0 Then
                    temp_Error = 1
                    Exit Sub
                End If
                ' Prog_Abfrage is used as the 1-based row of the chosen list entry, hence the
                ' minus one.
                temp_MDB_Bez = temp_Form.DataGrid_Datei.Rows.Item(Prog_Abfrage - 1).Cells(0).Value
            End If
            ' Opening the chosen database refills the shared MDB_Daten arrays, and MDB_Daten_SPP
            ' is read after it. At the end all of them are written back.
            Call MDB_oeffnen(1, temp_MDB_Bez, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Error)
            If temp_Error <> 0 Then Exit Sub
            MDB_Name = temp_MDB_Bez
            Call MDB_SPP_einlesen(MDB_Name, MDB_Daten_Steif, MDB_Daten_SPP)
            '**************************************************************
            'Körperdaten
            'Materialdaten
            temp_Form_2.TextBox_MDB_Bez.Text = MDB_Name
            temp_Form_2.TextBox_MDB_Typ.Text = MDB_Daten_Steif(0, 1)
            ' Combo index 0 is the new-material entry and index k from 1 up is material k in
            ' MDB_Daten_Steif, so the selected index doubles as the material row.
            temp_Form_2.Combo_Mat_Auswahl.SelectedIndex = -1
            temp_Form_2.Combo_Mat_Auswahl.Items.Clear()
            Select Case Prog_SPN_index
                Case 1 ' Deutsch
                    temp_Form_2.Combo_Mat_Auswahl.Items.Add("neues Material")
                Case 2 ' English
                    temp_Form_2.Combo_Mat_Auswahl.Items.Add("new material")
            End Select
            If MDB_Daten_Steif(0, 0) > 0 Then
                '*** die Materialbezeichnungen in die Liste übernehmen
                For i = 1 To MDB_Daten_Steif(0, 0)
                    temp_Form_2.Combo_Mat_Auswahl.Items.Add(MDB_Daten_Steif(i, 1))
                Next
            End If
            temp_Form_2.Combo_Mat_Auswahl.SelectedIndex = 0
            Prog_Abfrage = 0
            temp_Form_2.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
            temp_MatAuswahl = temp_Form_2.Combo_Mat_Auswahl.SelectedIndex
            temp_Form_2.Close()
            '***
            If temp_MatAuswahl = 0 Then ' es soll ein neues Material hinzugefügt werden!
                '******************************Name Material eingeben!
                Select Case Prog_SPN_index
                    Case 1 'Deutsch 
                        temp_Form_Mat_Gruppe.Text = "Material hinzufügen"
                    Case 2 ' English
                        temp_Form_Mat_Gruppe.Text = "Add material"
                End Select
                Prog_Abfrage = 0
                temp_Form_Mat_Gruppe.ShowDialog()
                If Prog_Abfrage <> 1 Then
                    temp_Error = 1
                    Exit Sub
                End If
                temp_MatGruppe = temp_Form_Mat_Gruppe.TextBox_MatBez.Text
                ' Wird kein abbruch durchgeführt, gilt die bezeichnung des Materials als erteilt!
                temp_Form_Mat_Gruppe.Close()
                'temp_MatNr neu setzen und prüfen, ob bezeichnung schon existiert!
                'wenn ja, mit OK wird das Material überschrieben!
                'wenn nein, ein neuer Name wird vergeben und mit ok wird ein neues Material angelegt,
                '.....wenn abbruch, kein neues Material eingeben!
                temp_MatNr = 0
                For i = 1 To MDB_Daten_Steif(0, 0) 'Überprüfung ob Name schon vorhanden
                    ' Names are compared as exact strings, and the first match is taken.
                    If MDB_Daten_Steif(i, 1) = temp_MatGruppe Then '
                        temp_MatNr = i ' Existing material
                        Exit For
                    End If
                Next i
                '*** Hinweis bei existierendem Material:
                If temp_MatNr > 0 Then
                    Select Case Prog_SPN_index
                        Case 1 ' Deutsch
                            temp_Form_Existing.TextBox.Text = "Es existiert bereits ein Material mit der Bezeichnung: " & temp_MatGruppe & "! Mit OK werden sämtliche Daten überschrieben!"
                        Case 2 ' English
                            temp_Form_Existing.TextBox.Text = "A material with name:  " & temp_MatGruppe & " already exists! With OK all existing data will be deleted!"
                    End Select
                    Prog_Abfrage = 0
                    temp_Form_Existing.ShowDialog()
                    If Prog_Abfrage <> 1 Then
                        temp_Error = 1
                        Exit Sub
                    End If
                    temp_MatAuswahl = temp_MatNr
                Else
                    temp_MatAuswahl = MDB_Daten_Steif(0, 0) + 1
                End If
            Else
                ' An existing material keeps its stored name, and its row serves as both the
                ' selection and the material number.
                temp_MatGruppe = MDB_Daten_Steif(temp_MatAuswahl, 1)
                temp_MatNr = temp_MatAuswahl
            End If
            'Material überschreiben bzw ein neues Material anlegen...
            Select Case Prog_SPN_index
                Case 1 ' Deutsch
                    temp_Form_Material.Text = "Materialparameter"
                Case 2 ' English
                    temp_Form_Material.Text = "Material parameter"
            End Select
            temp_Form_Material.MDB_TextBox_MatBez.Text = temp_MatGruppe
            'ADS,ABS oder ATS muss vergeben werden, da der steifemodul vergeben werden muss.
            temp_Form_Material.MDB_TextBox_MatBez.ReadOnly = True
            ' A row above the current count means a new material: class ADS is preset and only A
            ' and B are filled in. For an existing material, its class, six stiffness values,
            ' test-data text, fatigue, cold and cost values are shown read-only as stored.
            If temp_MatAuswahl > CInt(MDB_Daten_Steif(0, 0)) Then
                temp_MatKlasse = "ADS"
                temp_Form_Material.MDB_combo_MatK.SelectedItem = temp_MatKlasse
                ' A and B are copied from the model grid as displayed and locked, so the form
                ' passes them back unchanged.
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(1).Value
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(0).Cells(1).ReadOnly = True
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(1).Value
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(1).Cells(1).ReadOnly = True
            Else
                temp_MatKlasse = MDB_Daten_Steif(temp_MatAuswahl, 2)
                temp_Form_Material.MDB_combo_MatK.SelectedItem = temp_MatKlasse
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(0).Cells(1).Value
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(0).Cells(1).ReadOnly = True
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_ImKK_Para.Rows.Item(1).Cells(1).Value
                temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(1).Cells(1).ReadOnly = True

                'Datengrid Steifemodul
                For i = 1 To 6
                    temp_Form_Material.MDB_DataGrid_Steif.Rows.Item(i - 1).Cells(1).Value = MDB_Daten_Steif(temp_MatAuswahl, 2 + i)
                    temp_Form_Material.MDB_DataGrid_Steif.Rows.Item(i - 1).Cells(1).ReadOnly = True
                Next
                'MWD
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then ' Kaltasphalt Tragschicht & Tragschicht mit Bitumenemulsion
                    If MDB_Daten_prob(temp_MatAuswahl, 2) = 1 Then
                        temp_Form_Material.MDB_MWD_txt_Steif.Text = MDB_Daten_prob(temp_MatAuswahl, 3)
                    Else
                        temp_Form_Material.MDB_MWD_txt_Steif.Text = "keine"
                    End If
                End If
                '
                'Panel Ermüdung
                For i = 1 To 2
                    ' Fatigue values from columns 3 and 4 are shown when non-zero; zero leaves the
                    ' cell empty.
                    If MDB_Daten_Ermued(temp_MatNr, i + 2) <> 0 Then
                        temp_Form_Material.MDB_DataGrid_Erm.Rows.Item(i - 1).Cells(1).Value = MDB_Daten_Ermued(temp_MatNr, i + 2)
                    Else
                        temp_Form_Material.MDB_DataGrid_Erm.Rows.Item(i - 1).Cells(1).Value = Nothing
                    End If
                    temp_Form_Material.MDB_DataGrid_Erm.Rows.Item(i - 1).Cells(1).ReadOnly = True
                Next
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then ' Kaltasphalt Tragschicht & Tragschicht mit Bitumenemulsion
                    If MDB_Daten_prob(temp_MatNr, 4) = 1 Then
                        'MDB_Daten_prob(temp_MatNr, 5) => Z Wert
                        temp_Form_Material.MDB_MWD_txt_Erm.Text = MDB_Daten_prob(temp_MatNr, 5)
                    Else
                        temp_Form_Material.MDB_MWD_txt_Erm.Text = "keine"
                    End If
                End If

                '*************************************************************
                temp_Form_Material.MDB_check_Kaelte.Visible = True
                temp_Form_Material.MDB_txt_Kaelte.Visible = True
                'Testen ob vorher definiert
                Dim temp_i_Mat As Integer
                temp_i_Mat = 0
                ' Counts how many of the five cold values equal 1. When all five do, the cells
                ' stay empty and the box is ticked; otherwise the stored values are shown and the
                ' box is locked unticked.
                For i = 1 To 5
                    If MDB_Daten_Kaelte(temp_MatNr, i + 2) = 1 Then temp_i_Mat = temp_i_Mat + 1
                Next
                If temp_i_Mat = 5 Then 'Kälteparameter sind zu bestimmen
                    For i = 1 To 5
                        temp_Form_Material.MDB_DataGrid_Kaelte.Rows.Item(i - 1).Cells(1).Value = ""
                        temp_Form_Material.MDB_DataGrid_Kaelte.Rows.Item(i - 1).Cells(1).ReadOnly = True
                    Next
                    temp_Form_Material.MDB_check_Kaelte.Checked = True
                Else
                    'Wert wird eingestellt und anschließen gesperrt
                    temp_Form_Material.MDB_check_Kaelte.Checked = False
                    temp_Form_Material.MDB_check_Kaelte.Enabled = False
                    For i = 1 To 5
                        temp_Form_Material.MDB_DataGrid_Kaelte.Rows.Item(i - 1).Cells(1).Value = MDB_Daten_Kaelte(temp_MatNr, i + 2)
                        temp_Form_Material.MDB_DataGrid_Kaelte.Rows.Item(i - 1).Cells(1).ReadOnly = True
                    Next
                End If
                '********************************************
                '*** Kosten:
                '********************************************
                For i = 1 To 3
                    ' Cost values from columns 3 to 5 are shown when non-zero; zero shows as an
                    ' empty cell.
                    If MDB_Daten_Kosten(temp_MatNr, i + 2) <> 0 Then
                        temp_Form_Material.MDB_DataGrid_Kosten.Rows.Item(i - 1).Cells(1).Value = MDB_Daten_Kosten(temp_MatNr, i + 2)
                    Else
                        temp_Form_Material.MDB_DataGrid_Kosten.Rows.Item(i - 1).Cells(1).Value = ""
                    End If
                    temp_Form_Material.MDB_DataGrid_Kosten.Rows.Item(i - 1).Cells(1).ReadOnly = True
                Next
            End If
            Prog_Abfrage = 0
            ' Opens the material form on tab index 5, the ImKK tab; the class chosen there is read
            ' back afterwards.
            temp_Form_Material.TabControl1.SelectTab(5) 'ImKK
            temp_Form_Material.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
            '*** Materialgruppe abfragen: ADS, ABS, ATS:
            temp_MatKlasse = temp_Form_Material.MDB_combo_MatK.SelectedItem
            If temp_MatKlasse <> "ADS" And temp_MatKlasse <> "ABS" And temp_MatKlasse <> "ATS" Then
                ' The class tested here is the one picked in the dialog, before a new row is added.
                temp_Error = 1 'Es sind nicht alle Parameter für die Modellbildung vorhanden!
                Exit Sub
            End If
            ' A new material needs one more row in each material array. ReDim Preserve can only
            ' change the last dimension, so the rows are copied to temporary arrays, the arrays
            ' are re-created with count + 1 rows, and the data is copied back. Rows and columns
            ' from 1 up are carried over, plus the count and type in MDB_Daten_Steif(0, 0) and (0,
            ' 1); row 0 and column 0 of the other arrays start empty.
            If temp_MatAuswahl > CInt(MDB_Daten_Steif(0, 0)) Then 'neues Material => hinzufügen!
                'Vergrößern der Datenfelder und alle Werte übertragen!
                Dim count_max As Integer
                Dim temp_Daten_1(,) As Object
                Dim temp_Daten_2(,) As Object
                Dim temp_Daten_3(,) As Object
                Dim temp_Daten_4(,) As Object
                Dim temp_Daten_5(,) As Object
                Dim temp_Daten_6(,) As Object

                count_max = MDB_Daten_Steif(0, 0)
                ReDim temp_Daten_1(count_max, 8)
                ReDim temp_Daten_2(count_max, 4)
                ReDim temp_Daten_3(count_max, 7)
                ReDim temp_Daten_4(count_max, 5)
                ReDim temp_Daten_5(1, 8)
                ReDim temp_Daten_5(count_max, 8)
                ReDim temp_Daten_6(count_max, 8)
                'Datenfeld zwischenspeichern
                For i = 1 To count_max
                    For j = 1 To 8
                        temp_Daten_1(i, j) = MDB_Daten_Steif(i, j)
                    Next
                    For j = 1 To 4
                        temp_Daten_2(i, j) = MDB_Daten_Ermued(i, j)
                    Next
                    For j = 1 To 7
                        temp_Daten_3(i, j) = MDB_Daten_Kaelte(i, j)
                    Next
                    For j = 1 To 5
                        temp_Daten_4(i, j) = MDB_Daten_Kosten(i, j)
                    Next
                    For j = 1 To 8
                        temp_Daten_5(i, j) = MDB_Daten_prob(i, j)
                    Next
                    For j = 1 To 8
                        temp_Daten_6(i, j) = MDB_Daten_SPP(i, j)
                    Next
                Next
                temp_Daten_1(0, 0) = count_max
                temp_Daten_1(0, 1) = MDB_Daten_Steif(0, 1)
                '
                'MDB_Daten anpassen
                count_max = count_max + 1
                ReDim MDB_Daten_Steif(count_max, 8)
                ReDim MDB_Daten_Ermued(count_max, 4)
                ReDim MDB_Daten_Kaelte(count_max, 7)
                ReDim MDB_Daten_Kosten(count_max, 5)
                ReDim MDB_Daten_prob(1, 8)
                ReDim MDB_Daten_prob(count_max, 8)
                ReDim MDB_Daten_SPP(count_max, 8)
                'Übertragung der Daten in die MDB-Arrays nach varibler Vergrößerung
                For i = 1 To count_max - 1
                    For j = 1 To 8
                        MDB_Daten_Steif(i, j) = temp_Daten_1(i, j)
                    Next
                    For j = 1 To 4
                        MDB_Daten_Ermued(i, j) = temp_Daten_2(i, j)
                    Next
                    For j = 1 To 7
                        MDB_Daten_Kaelte(i, j) = temp_Daten_3(i, j)
                    Next
                    For j = 1 To 5
                        MDB_Daten_Kosten(i, j) = temp_Daten_4(i, j)
                    Next
                    For j = 1 To 8
                        MDB_Daten_prob(i, j) = temp_Daten_5(i, j)
                    Next
                    For j = 1 To 8
                        MDB_Daten_SPP(i, j) = temp_Daten_6(i, j)
                    Next
                Next
                ' The count is raised to include the new row, so the save below writes it.
                MDB_Daten_Steif(0, 0) = count_max
                MDB_Daten_Steif(0, 1) = temp_Daten_1(0, 1)
            End If
            temp_MatNr = temp_MatAuswahl
            ' Name, class and the two parameters go into the target row. SPP column 3 is set to 1,
            ' column 4 takes A and column 6 takes B, both parsed from the form's cells with
            ' Str2Val.
            If temp_MatKlasse = "ADS" Or temp_MatKlasse = "ABS" Or temp_MatKlasse = "ATS" Then
                MDB_Daten_Steif(temp_MatNr, 1) = temp_MatGruppe
                MDB_Daten_Steif(temp_MatNr, 2) = temp_MatKlasse
                MDB_Daten_SPP(temp_MatNr, 3) = 1 'Regression 0: Linear; 1: Kraft_Fkt
                MDB_Daten_SPP(temp_MatNr, 4) = Str2Val(temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(0).Cells(1).Value) 'Para_A
                MDB_Daten_SPP(temp_MatNr, 6) = Str2Val(temp_Form_Material.MDB_DataGrid_ImKK.Rows.Item(1).Cells(1).Value) 'Para_B
            End If
            'Neue Abspeicherung => alle Datensaetze
            Call MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)
            ' Together with the database save just above, this writes the whole material set and
            ' its SPP table back under MDB_Name, including the materials that were not changed.
            Call MDB_SPP_speichern(MDB_Name, MDB_Daten_Steif, MDB_Daten_SPP)
            '*****end Modul Datenbank
        End If

    End Sub


End Module
