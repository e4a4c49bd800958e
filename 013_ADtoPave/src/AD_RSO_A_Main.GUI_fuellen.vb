' Fills the two discretisation grids and a text box on the main RDO form from module-level arrays.
' The main input is the layer array Prog_Aufbau, whose element (0,0) holds the layer count and
' whose rows 1 to that count hold one layer each. The saved flags in Prob_Mat_Diskr and
' Prob_SDicke_Diskr decide which cells read YES/OK or NO and which stay editable. The material
' grid is filled first and also copies layer columns 1 and 2 into Prob_Mat_Diskr. A search over
' layer types then picks the row index that the single-row thickness grid reads its fallback value
' from.
Imports System.Media
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.Serialization
Imports AD_0.Func_0
Imports AD_0.Func_1
Imports AD_0.Mod_1
Imports AD_0.Mod_2
Imports AD_1.Form_RDO_Main
Imports SELVALIO.Ana
Imports AD_Print.Print

Partial Module AD_RSO_A_Main

    ''' <summary>
    ''' Reads the form and arrays as they stand and writes no result except the grid contents and
    ''' Prob_Mat_Diskr columns 1 and 2, so the arrays must be loaded before this is called.
    ''' </summary>
    Sub RSO_A_GUI_fuellen()
        F_RDO_Main.Prob_TextBox_maxAusW.Text = Prog_Para_RDO_RSO(7)

        ' Grid rows are 0-based while Prog_Aufbau rows start at 1, so layer rr goes to grid row rr
        ' - 1.
        F_RDO_Main.Prob_DataGrid_Material_Diskr.RowCount = Prog_Aufbau(0, 0)
        For rr = 1 To Prog_Aufbau(0, 0)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(0).Value = Prog_Aufbau(rr, 1)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(0).ReadOnly = True
            ' Column 1 and column 2 are copied into Prob_Mat_Diskr as well as shown, keeping that
            ' array's identity columns in step with the layer array.
            Prob_Mat_Diskr(rr, 1) = Prog_Aufbau(rr, 1)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(1).Value = Prog_Aufbau(rr, 2)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(1).ReadOnly = True
            Prob_Mat_Diskr(rr, 2) = Prog_Aufbau(rr, 2)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(2).Value = Prog_Aufbau(rr, 3)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(2).ReadOnly = True
            ' The layer type in column 3 picks the cell colour through Mat_Color.
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(2).Style.BackColor = Mat_Color(Prog_Aufbau(rr, 3))
            ' The last layer gets empty, read-only cells 3 and 4 instead of Prog_Aufbau columns 4
            ' and 5; for 3 layers, rows 1 and 2 show values and row 3 shows blanks.
            If rr < Prog_Aufbau(0, 0) Then
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(3).Value = Prog_Aufbau(rr, 4)
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(3).ReadOnly = True
            Else
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(3).Value = ""
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(3).ReadOnly = True
            End If

            If rr < Prog_Aufbau(0, 0) Then
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(4).Value = Prog_Aufbau(rr, 5)
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(4).ReadOnly = True
            Else
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(4).Value = ""
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(4).ReadOnly = True
            End If

            ' The two editable cells take Prog_Aufbau columns 7 and 6 in that crossed order,
            ' column 7 into cell 5 and column 6 into cell 6.
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(5).Value = Prog_Aufbau(rr, 7)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(5).ReadOnly = False
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(6).Value = Prog_Aufbau(rr, 6)
            F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(6).ReadOnly = False

            ' A positive value in either Prob_Mat_Diskr column 3 or column 6 marks the layer as
            ' active, which opens cells 8 and 9 for editing with green OK; otherwise they show NO
            ' on white and are locked, while cell 7 stays editable in both cases so the user can
            ' switch.
            If Prob_Mat_Diskr(rr, 3) > 0 Or Prob_Mat_Diskr(rr, 6) > 0 Then
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(7).Value = "YES"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(7).ReadOnly = False

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(8).ReadOnly = False
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(8).Value = "OK"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(8).Style.BackColor = Color.Green

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(9).ReadOnly = False
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(9).Value = "OK"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(9).Style.BackColor = Color.Green
            Else
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(7).Value = "NO"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(7).ReadOnly = False

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(8).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(8).Value = "NO"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(8).Style.BackColor = Color.White

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(9).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(9).Value = "NO"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(rr - 1).Cells(9).Style.BackColor = Color.White
            End If
        Next

        Dim Mat_For_Schicht_EBasis As Integer
        Dim Schicht_EBasis As Integer

        ' Walks upward from the second-to-last layer to layer 1 and stops at the first ADS, ABS or
        ' ATS type, so the last layer is never chosen; with 4 layers where 1 and 2 match, rows 3,
        ' 2 are checked and 2 is taken.
        For rr = 1 To Prog_Aufbau(0, 0) - 1
            Mat_For_Schicht_EBasis = Prog_Aufbau(0, 0) - rr
            ' If no layer matches, Schicht_EBasis keeps its initial 0 and the reads below use row
            ' 0 of Prog_Aufbau.
            If Prog_Aufbau(Mat_For_Schicht_EBasis, 3) = "ADS" Or
                               Prog_Aufbau(Mat_For_Schicht_EBasis, 3) = "ABS" Or
                               Prog_Aufbau(Mat_For_Schicht_EBasis, 3) = "ATS" Then
                Schicht_EBasis = Mat_For_Schicht_EBasis
                Exit For
            End If
        Next rr

        ' The thickness grid always has exactly one row, labelled with a fixed text in cell 0.
        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.RowCount = 1
        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(0).Value = "Asphaltpaket"
        ' Prob_SDicke_Diskr(1, 2) = 1 switches this row on and shows YES in the editable cell 4.
        If Prob_SDicke_Diskr(1, 2) = 1 Then

            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).Value = "YES"
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).ReadOnly = False

            ' A non-zero Prob_SDicke_Diskr(1, 6) means saved values exist; they fill cells 2 and
            ' 3, and cells 5 and 6 turn green and editable.
            If Prob_SDicke_Diskr(1, 6) <> 0 Then
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = False
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "OK"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.Green
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = False
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "OK"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.Green

                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value = Prob_SDicke_Diskr(1, 6)
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).Value = Prob_SDicke_Diskr(1, 5)
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).ReadOnly = True

                ' Prob_SDicke_Diskr(0, 1) chooses the source of cell 1: 1 takes column 5 of the
                ' layer found above, 2 takes the stored value at (1, 10) or a blank when it is not
                ' positive, and any other value leaves cell 1 as it was.
                If Prob_SDicke_Diskr(0, 1) = 1 Then
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value = Prog_Aufbau(Schicht_EBasis, 5)
                End If

                If Prob_SDicke_Diskr(0, 1) = 2 Then
                    If Prob_SDicke_Diskr(1, 10) > 0 Then
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value = Prob_SDicke_Diskr(1, 10)
                    Else
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value = ""
                    End If
                End If
            Else
                ' Without saved values, cell 2 falls back to column 5 of the found layer and cell
                ' 3 is set to 0, with cells 5 and 6 locked as NO.
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White

                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value = Prog_Aufbau(Schicht_EBasis, 5)
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).Value = 0
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).ReadOnly = True
            End If
        Else
            ' When the row is switched off, cell 4 shows NO but stays editable, and cells 2 and 3
            ' get the same fallback as the branch without saved values.
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).Value = "NO"
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).ReadOnly = False
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = True
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = True
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value = Prog_Aufbau(Schicht_EBasis, 5)
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).ReadOnly = True
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).Value = 0
            F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).ReadOnly = True
        End If

    End Sub

End Module
