' Fills and refreshes the single-result view of a probabilistic asphalt form. Three grids let the
' user pick one variant for each layer stiffness, one for the fatigue material and one for the
' asphalt thickness, and a chart plots the fatigue state of the matching variation. The loader
' must run first, because it builds the grid rows and combo lists that the display routine reads
' back by fixed row and column positions. The display routine maps the chosen indices onto a row
' of Prob_ID_KAufbau, plots Prob_ErmStatus for that row over x positions 1 to
' Prog_Para_RDO_RSO(6), and rewrites the value columns to match the picks. The refresh button
' reruns the display routine.
Imports AD_0

Partial Public Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one row per layer in the master E grid, then one fatigue row and one thickness row.
    ''' Each row gets a combo that offers variant numbers 1..n when that quantity is varied, or a
    ''' locked "1" otherwise, and its value cell starts at variant 1.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Erg_Einzel_Auswahl_laden()
        Dim i01 As Object

        'Struktur dargestellt
        Prob_Erg_DataGrid_MasterE.RowCount = Prog_Aufbau(0, 0)
        For i01 = 1 To Prog_Aufbau(0, 0)
            Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(0).Value = i01
            Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(1).Value = Prob_Mat_Diskr(i01, 2)
            Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(2).Value = Prog_Aufbau(i01, 3)

            CType(Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3), DataGridViewComboBoxCell).Items.Clear()
            ' Column 3 of Prob_Mat_Diskr flags a varied stiffness and column 4 gives its variant
            ' count. For example, a count of 3 fills the combo with 1, 2 and 3 and leaves it
            ' editable.
            If Prob_Mat_Diskr(i01, 3) = 1 Then

                For j01 = 1 To CInt(Prob_Mat_Diskr(i01, 4))
                    Dim aktStr As String = Str2ValStr(j01)

                    CType(Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3), DataGridViewComboBoxCell).Items.Add(aktStr)

                Next

                ' Preselecting "1" keeps the combo in line with the Prob_Gen_Mat_MasterE(i01, 1,
                ' 1) value shown beside it, and gives the display routine a readable value before
                ' the user picks anything.
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3).Value = "1"
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3).ReadOnly = False

                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(4).Value = Prob_Gen_Mat_MasterE(i01, 1, 1)
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(4).ReadOnly = True

            Else

                ' A fixed layer still gets the single item "1", so the cell value is a valid combo
                ' entry and reads back as variant 1.
                CType(Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3), DataGridViewComboBoxCell).Items.Add("1")
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3).Value = "1"
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3).ReadOnly = True

                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(4).Value = 1
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(4).ReadOnly = True

            End If

        Next

        'Ermüdungsfunktion
        Dim akti_PosType As Integer     '0 = Oberseite Asphalt, 1 = Unterseite Asphalt
        ' Only row 0 of this grid is filled below, whatever the row count. A count of zero skips
        ' both the fatigue and the thickness setup.
        Prob_Erg_DataGrid_Erm.RowCount = Prog_BerPunkte(0, 0)
        If Not Prog_BerPunkte(0, 0) = 0 Then
            ' Prog_BerPunkte(0, 3) selects how the position is given. With 0, Prog_BerPunkte(1, 1)
            ' is taken directly as the index; with 1, it is treated as a point ID whose layer ID
            ' is looked up in Prob_Gen_Aufbau.
            If Prog_BerPunkte(0, 3) = 0 Then

                akti_PosType = Prog_BerPunkte(1, 1)
                Prob_Erg_DataGrid_Erm.Rows(0).Cells(0).Value = akti_PosType

            End If
            If Prog_BerPunkte(0, 3) = 1 Then

                Dim akti_Punkte_ID As Integer = Prog_BerPunkte(1, 1)
                Dim akti_Layer_ID As String = Prob_Gen_Aufbau(1, akti_Punkte_ID, 2)

                ' The last layer of that material is taken, as in the calculation (AD_RSO_Erm_Status).
                For j01 = 1 To Prog_Aufbau(0, 0)
                    If akti_Layer_ID = Prog_Aufbau(j01, 2) Then
                        akti_PosType = j01
                    End If
                Next

                Prob_Erg_DataGrid_Erm.Rows(0).Cells(0).Value = akti_Punkte_ID
            End If

            'Struktur dargestellt
            Prob_Erg_DataGrid_Erm.Rows(0).Cells(1).Value = Prob_Mat_Diskr(akti_PosType, 2)
            ' If mode 1 finds no matching layer, akti_PosType stays 0, so row 0 of Prob_Mat_Diskr
            ' and Prog_Aufbau is what gets shown.
            Prob_Erg_DataGrid_Erm.Rows(0).Cells(2).Value = Prog_Aufbau(akti_PosType, 3)

            CType(Prob_Erg_DataGrid_Erm.Rows(0).Cells(3), DataGridViewComboBoxCell).Items.Clear()
            ' For fatigue, the variation flag and count sit in columns 6 and 7 of Prob_Mat_Diskr,
            ' not in columns 3 and 4 as for stiffness.
            If Prob_Mat_Diskr(akti_PosType, 6) = 1 Then


                For j01 = 1 To CInt(Prob_Mat_Diskr(akti_PosType, 7))
                    Dim aktStr As String = Str2ValStr(j01)

                    CType(Prob_Erg_DataGrid_Erm.Rows(0).Cells(3), DataGridViewComboBoxCell).Items.Add(aktStr)

                Next

                Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value = "1"
                Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).ReadOnly = False

                Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = Prob_Gen_Mat_Erm(akti_PosType, 1, 1)
                Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).ReadOnly = True

            Else
                CType(Prob_Erg_DataGrid_Erm.Rows(0).Cells(3), DataGridViewComboBoxCell).Items.Add("1")
                Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value = "1"
                Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).ReadOnly = True

                Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = 1
                Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).ReadOnly = True
            End If

            'Schichtdicke
            Prob_Erg_DataGrid_SDicke.RowCount = 1
            Prob_Erg_DataGrid_SDicke.Rows(0).Cells(0).Value = "Asphalt"
            CType(Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Clear()

            ' Thickness variation is read from row 1 of Prob_SDicke_Diskr only, with the flag in
            ' column 2 and the count in column 3, which is why this grid has the single "Asphalt"
            ' row.
            If Prob_SDicke_Diskr(1, 2) = 1 Then

                For j01 = 1 To CInt(Prob_SDicke_Diskr(1, 3))
                    Dim aktStr As String = Str2ValStr(j01)

                    CType(Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add(aktStr)

                Next

                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value = "1"
                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).ReadOnly = False

                ' The first index of Prob_Gen_Aufbau is the thickness variant. The display routine
                ' reads the same cell with the user's chosen variant instead of 1.
                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = Prob_Gen_Aufbau(1, 0, 0)
                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).ReadOnly = True

            Else
                CType(Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add("1")
                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value = "1"
                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).ReadOnly = True

                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = 1
                Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).ReadOnly = True

            End If

        End If

    End Sub

    ''' <summary>
    ''' Reads the three selections, finds the matching variation, redraws the chart and refreshes
    ''' the value columns. It relies on the rows and combos built by the loader.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_prob_Erg_Einzel_darstellen()
        Dim akti_MasterE(Prog_Aufbau(0, 0)) As Integer
        Dim akti_SDicke As Integer
        Dim akti_Erm_Matnr As Integer
        Dim akti_SS_Matnr As Integer
        Dim akti_PosType As Integer     '0 = Oberseite Asphalt, 1 = Unterseite Asphalt

        Dim IDVariChartwert As Long

        ' Without evaluation points the loader fills no first row in the fatigue and thickness grids.
        If Prog_BerPunkte(0, 0) = 0 Then Exit Sub

        'Lokale Variablen aufzählen ...
        akti_SDicke = Str2Val(Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value)

        For i01 = 1 To Prog_Aufbau(0, 0)
            ' Each layer's combo value is read back through Str2Val into akti_MasterE, which is
            ' indexed by layer from 1, so slot 0 is unused.
            akti_MasterE(i01) = Str2Val(Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3).Value)

        Next

        akti_Erm_Matnr = Str2Val(Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value)

        'Verdichten der Varitionen auf einen IDVariChartwert
        IDVariChartwert = 0
        ' Each row j01 of Prob_ID_KAufbau lists variant indices: columns 1 to N-1 hold the
        ' stiffness variant per layer and column N holds the thickness variant, where N =
        ' Prog_Aufbau(0, 0). A row is chosen only when all N entries match. For example, with N =
        ' 3, row (2, 1, 4) is picked for stiffness picks 2 and 1 on layers 1 and 2 and thickness
        ' 4; the stiffness pick of layer 3 is never compared. The first full match wins, and with
        ' no match IDVariChartwert stays 0.
        For j01 = 1 To Prob_ID_KAufbau(0, 0)

            Dim akt_ID_Layvariation As Integer = 0

            For i01 = 1 To Prog_Aufbau(0, 0) - 1
                If Prob_ID_KAufbau(j01, i01) = akti_MasterE(i01) Then
                    akt_ID_Layvariation = akt_ID_Layvariation + 1
                End If
            Next

            If Prob_ID_KAufbau(j01, Prog_Aufbau(0, 0)) = akti_SDicke Then
                akt_ID_Layvariation = akt_ID_Layvariation + 1
            End If

            If akt_ID_Layvariation = Prog_Aufbau(0, 0) Then
                IDVariChartwert = j01
                Exit For
            End If

        Next

        'Zuweisung der Varitaionswerte für die Netze
        Dim AktVariDafu(,) As Double = New Double(Prog_Para_RDO_RSO(6), 2) {}


        ' Column 1 holds the x position and column 2 holds the fatigue state for the chosen
        ' variation and fatigue material, multiplied by 100, so 0.25 plots as 25. Row 0 and column
        ' 0 stay unused.
        For j01 = 1 To Prog_Para_RDO_RSO(6)
            AktVariDafu(j01, 1) = j01
            AktVariDafu(j01, 2) = Prob_ErmStatus(j01, IDVariChartwert, akti_Erm_Matnr) * 100


        Next


        'Sichern der aktiven Darstellung
        Prob_Chart_Erg_einzel.Series.Clear()
        ' Clearing and re-adding leaves exactly one series, so each refresh replaces the curve.
        ' The name from CStr(0) is replaced below when Prog_SPN_index is 1 or 2.
        Prob_Chart_Erg_einzel.Series.Add(CStr(0))

        Prob_Chart_Erg_einzel.Series(0).ChartType = DataVisualization.Charting.SeriesChartType.Line
        Prob_Chart_Erg_einzel.Series(0).BorderWidth = 2
        Prob_Chart_Erg_einzel.Series(0).Color = Drawing.Color.Blue
        Select Case Prog_SPN_index
            Case 1
                Prob_Chart_Erg_einzel.Series(0).Name = "ErmStatus"
            Case 2
                Prob_Chart_Erg_einzel.Series(0).Name = "Fatigue state"
        End Select

        ' The leading (0, 0) point anchors the curve at the origin, which matches the axis minimum
        ' set below.
        Prob_Chart_Erg_einzel.Series(0).Points.AddXY(0.0#, 0.0#)

        For j01 = 1 To Prog_Para_RDO_RSO(6)
            Prob_Chart_Erg_einzel.Series(0).Points.AddXY(AktVariDafu(j01, 1), AktVariDafu(j01, 2))
        Next
        Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Minimum = 0.0#
        Prob_Chart_Erg_einzel.ChartAreas(0).AxisX.Maximum = Prog_Para_RDO_RSO(6)

        'Sicherung der aktuellen Variationsnummer
        Prob_Erg_txt_IDVaria.Text = CStr(IDVariChartwert)

        'Anzeigen der aktuellen ME für Schicht Asphalt
        'Master E
        For i01 = 1 To Prog_Aufbau(0, 0)
            ' This is the same branch as in the loader, but it uses the current combo choice
            ' instead of variant 1, so the value column follows the user's pick.
            If Prob_Mat_Diskr(i01, 3) = 1 Then
                akti_SS_Matnr = Str2Val(Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(3).Value)
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(4).Value = Prob_Gen_Mat_MasterE(i01, 1, akti_SS_Matnr)
            Else
                Prob_Erg_DataGrid_MasterE.Rows(i01 - 1).Cells(4).Value = 1
            End If
        Next

        'Ermüdungsfunktion

        If Prog_BerPunkte(0, 3) = 0 Then
            akti_PosType = Prog_BerPunkte(1, 1)
        End If
        ' The position is recomputed here with the same two modes rather than kept from the
        ' loader, so both routines index Prob_Mat_Diskr and Prob_Gen_Mat_Erm with the same layer.
        If Prog_BerPunkte(0, 3) = 1 Then
            Dim akti_Punkte_ID As Integer = Prog_BerPunkte(1, 1)
            Dim akti_Layer_ID As String = Prob_Gen_Aufbau(1, akti_Punkte_ID, 2)
            ' The last matching layer wins, as in the loader. With no match akti_PosType stays 0.
            For j01 = 1 To Prog_Aufbau(0, 0)
                If akti_Layer_ID = Prog_Aufbau(j01, 2) Then
                    akti_PosType = j01
                End If
            Next
        End If

        If Prob_Mat_Diskr(akti_PosType, 6) = 1 Then
            akti_SS_Matnr = Str2Val(Prob_Erg_DataGrid_Erm.Rows(0).Cells(3).Value)
            Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = Prob_Gen_Mat_Erm(akti_PosType, 1, akti_SS_Matnr)
        Else
            Prob_Erg_DataGrid_Erm.Rows(0).Cells(4).Value = 1
        End If

        'Schichtdicke
        If Prob_SDicke_Diskr(1, 2) = 1 Then
            akti_SS_Matnr = Str2Val(Prob_Erg_DataGrid_SDicke.Rows(0).Cells(1).Value)
            ' The chosen thickness variant replaces the fixed variant 1 that the loader showed.
            Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = Prob_Gen_Aufbau(akti_SS_Matnr, 0, 0)
        Else
            Prob_Erg_DataGrid_SDicke.Rows(0).Cells(2).Value = 1
        End If


    End Sub

    Private Sub Prob_Button_EinzAW_aktualisieren_Click(sender As Object, e As EventArgs) Handles Prob_Button_EinzAW_aktualisieren.Click
        ' Each click redoes the search and the redraw from the current grid selections.
        AD_RSO_Asphalt_prob_Erg_Einzel_darstellen()

    End Sub

End Class
