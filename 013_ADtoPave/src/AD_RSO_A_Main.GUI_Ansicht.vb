' Switches the main form between six numbered views and resets the form for an empty project.
' RSO_A_GUI_Ansicht keeps the previous and current view numbers in Prog_RDO_Panel_Ansicht, hides
' the old view's panel and greys its button, then shows the new panel and marks its button light
' green. RSO_A_GUI_loeschen empties project text fields, grids, charts and the shared arrays
' Prog_Aufbau and Prog_BerPunkte before selecting view 1.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0

Partial Module AD_RSO_A_Main

    '*************************************************************
    Public Sub RSO_A_GUI_Ansicht(ByVal temp_Panel_neu As Integer)

        ' Slot 1 receives the view shown so far and slot 2 the requested one. Example: with view 3
        ' showing, a call with 5 gives (1)=3 and (2)=5, so panel 3 is hidden and panel 5 shown. If
        ' the same view is requested again, it is hidden and then shown, so it stays visible.
        Prog_RDO_Panel_Ansicht(1) = Prog_RDO_Panel_Ansicht(2)
        Prog_RDO_Panel_Ansicht(2) = temp_Panel_neu

        ' Panel_RStO_3 has no number in either Select, so it is hidden on every switch.
        F_RDO_Main.Panel_RStO_3.Visible = False

        ' A number outside 1 to 6 matches no Case, so nothing is hidden here.
        Select Case Prog_RDO_Panel_Ansicht(1)
            Case 1
                F_RDO_Main.Panel_1_KAufbau.Visible = False
                F_RDO_Main.Button1.BackColor = Color.Gainsboro
            Case 2
                F_RDO_Main.Panel_ProbPara.Visible = False
                F_RDO_Main.Button2.BackColor = Color.Gainsboro
            Case 3
                F_RDO_Main.Panel_3_NP.Visible = False
                F_RDO_Main.Button3.BackColor = Color.Gainsboro
            Case 4
                F_RDO_Main.Panel_4_DimPara.Visible = False
                F_RDO_Main.Button4.BackColor = Color.Gainsboro
            Case 5
                F_RDO_Main.Panel_ProbErg.Visible = False
                F_RDO_Main.Button5.BackColor = Color.Gainsboro
            Case 6
                F_RDO_Main.Panel_ProbErgEinzel.Visible = False
                F_RDO_Main.Button6.BackColor = Color.Gainsboro
        End Select

        Select Case Prog_RDO_Panel_Ansicht(2)
            Case 1
                F_RDO_Main.Panel_1_KAufbau.Visible = True
                F_RDO_Main.Button1.BackColor = Color.LightGreen
            Case 2
                F_RDO_Main.Panel_ProbPara.Visible = True
                F_RDO_Main.Button2.BackColor = Color.LightGreen
            Case 3
                F_RDO_Main.Panel_3_NP.Visible = True
                F_RDO_Main.Button3.BackColor = Color.LightGreen
            Case 4
                F_RDO_Main.Panel_4_DimPara.Visible = True
                F_RDO_Main.Button4.BackColor = Color.LightGreen
            Case 5
                F_RDO_Main.Panel_ProbErg.Visible = True
                F_RDO_Main.Button5.BackColor = Color.LightGreen
            Case 6
                F_RDO_Main.Panel_ProbErgEinzel.Visible = True
                F_RDO_Main.Button6.BackColor = Color.LightGreen
        End Select

    End Sub
    '*************************************************************
    Public Sub RSO_A_GUI_loeschen()

        F_RDO_Main.Main_txt_MDB.Text = ""
        F_RDO_Main.Main_txt_Proj_akt.Text = ""
        Prog_RDO_RSO_Name = ""

        ' Bounds (1, 7) give two rows of eight slots. Only row 0 gets values below.
        Prog_Aufbau = New Object(1, 7) {}
        Prog_Aufbau(0, 0) = 0    'Kennzeichen für Löschung 
        Prog_Aufbau(0, 1) = 0    'Länge

        F_RDO_Main.DataGrid_KAufbau.RowCount = 0
        F_RDO_Main.DataGrid_Schichtenverbund.RowCount = 0
        ' The thickness box gets the default "80" rather than being left empty.
        F_RDO_Main.TextBox_Dicke_OBB.Text = "80"
        F_RDO_Main.Picbox_Vorschau.Image = Nothing

        F_RDO_Main.Prob_DataGrid_Material_Diskr.RowCount = 0
        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.RowCount = 0

        Prog_BerPunkte = New Object(1, 5) {}
        Prog_BerPunkte(0, 0) = 0    'Kennzeichen für Löschung 
        F_RDO_Main.DataGrid_NP.RowCount = 0
        F_RDO_Main.Combo_NP.Items.Clear()
        F_RDO_Main.Combo_NP.SelectedIndex = -1

        Prog_Modell_Para_SubSchichten(0) = 0

        ' Rows 0 to 4 are kept and only their second cell reset to "-", so the grid must already
        ' hold at least five rows.
        F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(0).Cells(1).Value = "-"
        F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(1).Cells(1).Value = "-"
        F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(2).Cells(1).Value = "-"
        F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(3).Cells(1).Value = "-"
        F_RDO_Main.Prob_DataGrid_Erg_EDaten.Rows(4).Cells(1).Value = "-"

        F_RDO_Main.Prob_Erg_DataGrid_MasterE.RowCount = 0
        F_RDO_Main.Prob_Erg_DataGrid_Erm.RowCount = 0
        F_RDO_Main.Prob_Erg_DataGrid_SDicke.RowCount = 0
        F_RDO_Main.Prob_Chart_Erg.Series.Clear()
        F_RDO_Main.Prob_Chart_Erg_einzel.Series.Clear()

        ' Panels setzen
        RDO_A_GUI_Ansicht(1)

    End Sub

End Module
