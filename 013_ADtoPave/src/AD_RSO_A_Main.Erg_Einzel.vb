' Loads and then draws the single-result view of the main form. The first routine fills three
' grids from the global problem arrays: the layer grid, the fatigue-point grid and the
' asphalt-thickness grid. Each row gets a combo box of variant indices and a column showing the
' value that belongs to the chosen index. The second routine reads the chosen indices and finds
' the matching combination ID in Prob_ID_KAufbau. It then plots Prob_ErmStatus for that ID over
' Prog_Para_RDO_RSO(6) sections. The loading routine must run first, because the drawing routine
' reads the combo box values it sets up.
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Reflection
Imports AD_0

Module AD_RSO_A_Main

    ''' <summary>
    ''' Builds one MasterE row per layer, Prog_Aufbau(0,0) rows in all, and adds one Erm row and one
    ''' SDicke row when calculation points exist; every combo box starts on "1", so the value
    ''' columns first show variant 1.
    ''' </summary>
    Public Sub RSO_A_Erg_Einzel_Auswahl_laden()
        '####################################################################################
        'Vorbereiten des Darstellen der Einzelergebnisse
        'Erzeugen der von der Erf_Man_Mat
        '####################################################################################
        'Angabe von DatagridMasterE
        F_RDO_Main.Prob_Erg_DataGrid_MasterE.RowCount = Prog_Aufbau(0, 0)
        Dim K1, K2 As Integer

        For I = 1 To Prog_Aufbau(0, 0)
            F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(0).Value = I
            F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(1).Value = Prob_Mat_Diskr(I, 2)
            F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(2).Value = Prog_Aufbau(I, 3)
            ' Items are cleared before refilling so that loading again does not append duplicate
            ' entries.
            DirectCast(F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3), DataGridViewComboBoxCell).Items.Clear()
            'Befüllen Combobox 4
            If Prob_Mat_Diskr(I, 3) = 1 Then
                'Diskrete Variablen
                'Sonderfall Dickenbemessung
                For K1 = 1 To Prob_Mat_Diskr(I, 4)
                    ' When Prob_Mat_Diskr(I,3) is 1 the layer has Prob_Mat_Diskr(I,4) discrete
                    ' variants, and the user may pick any of them; a count of 3 gives one entry
                    ' each for 1, 2 and 3.
                    DirectCast(F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3), DataGridViewComboBoxCell).Items.Add(Str2ValStr(CStr(K1)))
                Next
                ' A combo box cell's value must match one of its items, so variant 1 is
                ' preselected here.
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3).Value = "1"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3).ReadOnly = False
                ' Column 4 shows the layer's value for variant 1; RSO_A_Erg_Einzel_darstellen
                ' later replaces it with the value of the selected variant.
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(4).Value = Prob_Gen_Mat_MasterE(I, 1, 1)
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(4).ReadOnly = True
            Else
                ' Continuous layers get the single fixed entry "1" and a locked cell, and column 4
                ' shows 1 instead of a looked-up value.
                DirectCast(F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3), DataGridViewComboBoxCell).Items.Add("1")
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3).Value = "1"
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3).ReadOnly = True
                'Kontinuierliche Variablen  
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(4).Value = 1
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(4).ReadOnly = True

            End If
        Next
        'Angabe von DatagridErm
        F_RDO_Main.Prob_Erg_DataGrid_Erm.RowCount = Prog_BerPunkte(0, 0)

        ' Without calculation points the Erm and SDicke rows are never filled, and
        ' RSO_A_Erg_Einzel_darstellen exits on the same condition.
        If Prog_BerPunkte(0, 0) <> 0 Then
            ' Prog_BerPunkte(0,3) selects how the fatigue layer is found, and K2 ends up as the
            ' layer row whose material data fill the Erm row; in mode 0 Prog_BerPunkte(1,1)
            ' already is that layer.
            If Prog_BerPunkte(0, 3) = 0 Then
                'Sonderfall Ermuedung Material wird angepasst wenn Tragfaehigkeit ermittelt wird
                K2 = Prog_BerPunkte(1, 1)
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(0).Value = K2
            End If

            ' In mode 1 Prog_BerPunkte(1,1) is a layer of Prob_Gen_Aufbau, and its material name
            ' at index 2 is searched for in Prog_Aufbau.
            If Prog_BerPunkte(0, 3) = 1 Then
                'Sonderfall hier wird die Tragfaehigkeit fuer Schicht n bestimmt
                K1 = Prog_BerPunkte(1, 1)
                Dim Mat As String = Prob_Gen_Aufbau(1, K1, 2)
                ' The last layer with that material is taken, as in the fatigue calculation.
                For I = 1 To Prog_Aufbau(0, 0)
                    ' The loop does not stop at the first match, so if the same material sits in
                    ' layers 2 and 4, K2 becomes 4.
                    If Mat = Prog_Aufbau(I, 2) Then
                        K2 = I
                    End If
                Next
                'Ermittlung der Materialnummer hier auch noch Schichtdicke durchfuehren
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(0).Value = K1
            End If
            ' Only row 0 is filled, from the first calculation point. The Erm row takes
            ' discreteness and variant count from Prob_Mat_Diskr columns 6 and 7, not from columns
            ' 3 and 4 as the MasterE rows do.
            F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(1).Value = Prob_Mat_Diskr(K2, 2)
            F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(2).Value = Prog_Aufbau(K2, 3)
            DirectCast(F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3), DataGridViewComboBoxCell).Items.Clear()
            'Befuellen Combobox 4
            If Prob_Mat_Diskr(K2, 6) = 1 Then
                'Diskrete Variablen
                For K1 = 1 To Prob_Mat_Diskr(K2, 7)
                    DirectCast(F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3), DataGridViewComboBoxCell).Items.Add(Str2ValStr(CStr(K1)))
                Next
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value = "1"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).ReadOnly = False
                ' Fatigue value of variant 1 for layer K2.
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = Prob_Gen_Mat_Erm(K2, 1, 1)
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).ReadOnly = True
            Else
                'Kontinuierliche Variablen
                DirectCast(F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3), DataGridViewComboBoxCell).Items.Add("1")
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value = "1"
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).ReadOnly = True
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = 1
                F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).ReadOnly = True
            End If

            'Angabe von DatagridSDicke
            F_RDO_Main.Prob_Erg_DataGrid_SDicke.RowCount = 1
            ' SDicke always has a single asphalt row whose settings come from row 1 of
            ' Prob_SDicke_Diskr.
            F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(0).Value = "Asphalt"
            DirectCast(F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Clear()
            If Prob_SDicke_Diskr(1, 2) = 1 Then
                '######################################
                'Bemessung von Asphaltdicken als Ausgangswerte hier als diskrete Variablen
                For K1 = 1 To Prob_SDicke_Diskr(1, 3)
                    DirectCast(F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add(Str2ValStr(CStr(K1)))
                Next
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value = "1"
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).ReadOnly = False
                ' Prob_Gen_Aufbau(1,0,0) is the thickness of variant 1; the drawing routine reads
                ' Prob_Gen_Aufbau(K2,0,0) for the selected variant K2.
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = Prob_Gen_Aufbau(1, 0, 0)
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).ReadOnly = True
            Else
                'Kontinuierliche Variablen
                DirectCast(F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add("1")
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value = "1"
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).ReadOnly = True
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = 1
                F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).ReadOnly = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' Turns the three combo box selections into a combination ID and draws that ID's fatigue state
    ''' for the chosen Erm variant as a line chart, then refreshes the value columns of all three
    ''' grids.
    ''' </summary>
    Public Sub RSO_A_Erg_Einzel_darstellen()
        '####################################################################################
        'Durchfuehren der Einzeldarstellungen
        '####################################################################################
        Dim P1(Prog_Aufbau(0, 0)) As Integer
        Dim IN1 As Integer

        Dim P2((Prog_Aufbau(0, 0))) As Integer
        Dim IN2 As Integer
        Dim P1P2(1, 2) As Double
        ' Without calculation points the Erm grid has no row 0 to read below.
        If Prog_BerPunkte(0, 0) = 0 Then
            Exit Sub
        End If
        ' IN1 is the selected asphalt-thickness variant.
        IN1 = Str2Val(F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value)
        'Vom Nutzer ausgewaehlte Kombination ID
        For I = 1 To Prog_Aufbau(0, 0)
            ' P2(I) holds the selected variant of layer I, parsed from the combo box text with
            ' Str2Val.
            P2(I) = Str2Val(F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3).Value)
        Next
        'Ausgewaehlter ID Punkt
        IN2 = Str2Val(F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value)
        Dim IDvari As Long
        Dim Count As Integer
        IDvari = 0
        ' Takes the first combination whose entries 1 to n-1 equal P2 and whose entry n equals
        ' IN1, where n is Prog_Aufbau(0,0); P2(n) is never compared. With n=3, P2=(2,1,x) and
        ' IN1=3, a row (2,1,3) reaches Count 3 and becomes IDvari.
        For II1 = 1 To (Prob_ID_KAufbau(0, 0))
            Count = 0
            For I = 1 To (Prog_Aufbau(0, 0) - 1) 'Aufbau enhält immer Untergrund, solte in einer Sondervarible abgelegt werden dadurch Reduzierung um eins
                If Prob_ID_KAufbau(II1, I) = P2(I) Then
                    Count = Count + 1
                End If
            Next
            If Prob_ID_KAufbau(II1, (Prog_Aufbau(0, 0))) = IN1 Then
                Count = Count + 1
            End If
            ' If no row matches, IDvari stays 0 and the chart reads Prob_ErmStatus at ID 0.
            If Count = Prog_Aufbau(0, 0) Then
                IDvari = II1
                Exit For
            End If
        Next
        ' Holds one chart point per section, Prog_Para_RDO_RSO(6) of them; index 0 of P1P2 is not
        ' used.
        ReDim P1P2(Prog_Para_RDO_RSO(6), 2)
        'Prob_ErmStatus (Abschnitte,ID,Schicht)
        'Prob_ID_KAufbau (ID,Aufbau)
        'Prog_Aufbau(Schicht,Material)

        For II = 1 To Prog_Para_RDO_RSO(6)
            P1P2(II, 1) = II
            ' The fatigue state is scaled by 100, so a stored 0.35 plots as 35.
            P1P2(II, 2) = Prob_ErmStatus(II, IDvari, IN2) * 100
        Next
        ' The series is cleared and recreated on each call so that earlier selections do not stay
        ' in the chart.
        F_RDO_Main.Prob_Chart_Erg_einzel.Series.Clear()
        F_RDO_Main.Prob_Chart_Erg_einzel.Series.Add(CStr(0))
        F_RDO_Main.Prob_Chart_Erg_einzel.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        F_RDO_Main.Prob_Chart_Erg_einzel.Series(0).BorderWidth = 2
        F_RDO_Main.Prob_Chart_Erg_einzel.Series(0).Color = Color.Blue
        ' The series label follows Prog_SPN_index, with German text for 1 and English for 2; any
        ' other value keeps the name "0".
        Select Case Prog_SPN_index
            Case 1
                F_RDO_Main.Prob_Chart_Erg_einzel.Series(0).Name = "ErmStatus"
            Case 2
                F_RDO_Main.Prob_Chart_Erg_einzel.Series(0).Name = "Fatigue state"
        End Select
        ' The line starts at the origin, before the first section.
        F_RDO_Main.Prob_Chart_Erg_einzel.Series(0).Points.AddXY(0, 0)
        For II = 1 To Prog_Para_RDO_RSO(6)
            F_RDO_Main.Prob_Chart_Erg_einzel.Series(0).Points.AddXY(P1P2(II, 1), P1P2(II, 2))
        Next
        F_RDO_Main.Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Minimum = 0
        ' The X axis runs from the origin to the last section, matching the plotted points.
        F_RDO_Main.Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Maximum = Prog_Para_RDO_RSO(6)

        Dim K1, K2 As Integer
        F_RDO_Main.Prob_Erg_txt_IDVaria.Text = IDvari
        For I = 1 To Prog_Aufbau(0, 0)
            If Prob_Mat_Diskr(I, 3) = 1 Then
                'Diskrete Variablen
                K2 = Str2Val(F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(3).Value)
                ' Column 4 now shows the value of the selected variant K2 for layer I.
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(4).Value = Prob_Gen_Mat_MasterE(I, 1, K2)
            Else
                'Kontinuierliche Variablen
                F_RDO_Main.Prob_Erg_DataGrid_MasterE.Rows(I - 1).Cells(4).Value = 1
            End If
        Next

        ' Uses the same layer search as the loading routine with the roles swapped: here K1 is the
        ' layer row and K2 the Prob_Gen_Aufbau layer.
        If Prog_BerPunkte(0, 3) = 0 Then
            K1 = Prog_BerPunkte(1, 1)
        End If
        If Prog_BerPunkte(0, 3) = 1 Then
            Dim Mat As String
            K2 = Prog_BerPunkte(1, 1)
            Mat = Prob_Gen_Aufbau(1, K2, 2)
            For I = 1 To Prog_Aufbau(0, 0)
                If Mat = Prog_Aufbau(I, 2) Then
                    K1 = I
                End If
            Next
            'Ermittlung der Materialnummer hier auch noch Schichtdicke durchfuehren
        End If

        ' Reads Prob_Mat_Diskr column 6, as the loading routine does for the Erm row, so the two
        ' routines must stay consistent.
        If Prob_Mat_Diskr(K1, 6) = 1 Then
            '##################################################################################
            K2 = Str2Val(F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value)
            F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = Prob_Gen_Mat_Erm(K1, 1, K2)
        Else
            F_RDO_Main.Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = 1
        End If
        If Prob_SDicke_Diskr(1, 2) = 1 Then
            '#######################################################################
            'Materialauswahl fuer Ermuedungsberechnungen soll in Schleife geloest werden
            'Funktionen von angenommenen Schichtdicken
            K2 = Str2Val(F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value)
            ' Thickness of the selected variant K2, taken from the same array the loading routine
            ' reads for variant 1.
            F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = Prob_Gen_Aufbau(K2, 0, 0)
        Else
            'Kontinuierliche Variablen
            F_RDO_Main.Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = 1
        End If
    End Sub
End Module
