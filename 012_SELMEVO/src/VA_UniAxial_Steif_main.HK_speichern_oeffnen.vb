' Saves and reloads the stiffness fitting results of the current test to and from a file keyed by
' VA_AWG_config(0, 0). Data moves between the two grids of F_VA_main and one two-dimensional
' Object array whose layout both routines share. Row 0 holds the measurement count in column 0 and
' the parameter count in column 1. Rows 1 onward hold measurement values in columns 1 to 4 and a
' 1/0 selection flag in column 5, while column 0 of those rows holds parameter values. Saving
' writes this through VA_AWG_HK_speichern. Opening reads it back through VA_AWG_HK_einlesen,
' refills the grids, checks R² and passes the selected points to VA_UniAxial_Steifigkeiten_HK_Dia.
Imports AD_0.Mod_0
Imports AD_0.Mod_5
Imports AD_0.Mod_6
Imports AD_0.STB_1
Imports AD_DatVerw.SELMEVO_DatV
Imports AD_Error.E_VA
Imports AD_Grafik.ZGC
Imports AD_MatLib1.ADmatg
Imports AD_Print.P_CAD
Imports AD_Print.P_Go
Imports AD_Print.P_VA001
Imports SELMEVO.LS_AWG_reg

Partial Module VA_UniAxial_Steif_main


#Region "Steifigkeiten Main"

    ''' <summary>
    ''' Copies both grids into the shared array layout and writes it out; the grids themselves are
    ''' only read.
    ''' </summary>
    Sub VA_UniAxial_Steifigkeiten_HK_speichern(ByRef F_VA_main As F_VA_main_)

        Dim AWG_HK_Werte(1, 5) As Object
        Dim Anzahl_Offset_Messwerte As Integer
        Dim Anzahl_Parameter As Integer

        ' When either grid has no rows, neither branch runs and the initial 2-by-6 array with
        ' unset entries is passed to VA_AWG_HK_speichern as it is.
        If F_VA_main.VA_AWT_DataGrid_MasterE.RowCount <> 0 Then
            If F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount <> 0 Then
                Anzahl_Offset_Messwerte = F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
                Anzahl_Parameter = F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount
                ' Measurements and parameters share array rows but use different columns, so the
                ' array needs as many rows as the longer grid; e.g. 10 measurement rows and 7
                ' parameter rows give ReDim (10, 5), rows 0 to 10, with column 0 left unset in
                ' rows 8 to 10.
                If Anzahl_Offset_Messwerte >= Anzahl_Parameter Then
                    ReDim AWG_HK_Werte(Anzahl_Offset_Messwerte, 5)
                Else
                    ReDim AWG_HK_Werte(Anzahl_Parameter, 5)
                End If
                ' Row 0 stores both counts so the reading side knows how many rows of each kind
                ' are valid.
                AWG_HK_Werte(0, 0) = Anzahl_Offset_Messwerte
                AWG_HK_Werte(0, 1) = Anzahl_Parameter

                ' Grid rows are zero-based while array rows start at 1, hence the Mess_i - 1
                ' offset.
                For Mess_i = 1 To Anzahl_Offset_Messwerte
                    AWG_HK_Werte(Mess_i, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(0).Value
                    AWG_HK_Werte(Mess_i, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(1).Value
                    AWG_HK_Werte(Mess_i, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(2).Value
                    AWG_HK_Werte(Mess_i, 4) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(3).Value
                    ' The checkbox state is stored as 1 or 0 so the opening routine can test it
                    ' with = 1.
                    If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(4).Value = True Then
                        AWG_HK_Werte(Mess_i, 5) = 1
                    Else
                        AWG_HK_Werte(Mess_i, 5) = 0
                    End If
                Next Mess_i
                ' Only the value column (cell 1) of the parameter grid is stored; labels and units
                ' are rebuilt when opening.
                For Para_i = 1 To Anzahl_Parameter
                    AWG_HK_Werte(Para_i, 0) = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(Para_i - 1).Cells(1).Value
                Next Para_i
            End If
        End If
        VA_AWG_HK_speichern(VA_AWG_config(0, 0), AWG_HK_Werte)
    End Sub

    ''' <summary>
    ''' Grids and chart are cleared first, so a failed read, a count mismatch or a zero count leaves
    ''' them empty and the two buttons unchanged.
    ''' </summary>
    Sub VA_UniAxial_Steifigkeiten_HK_oeffnen(ByRef F_VA_main As F_VA_main_)

        Dim AWG_HK_Werte(1, 5) As Object
        ' AWG_HK_OfM collects only the selected points, packed from row 1 onward, using columns 1
        ' to 3.
        Dim AWG_HK_OfM(1, 3) As Double
        Dim AWG_HK_init_Ges_Para(3) As Double

        Dim fehler As Integer
        Dim Anzahl_Messwerte As Integer
        Dim Anzahl_Para_Ber As Integer

        Dim min_Grenze, max_Grenze, nullstand, Faktor As Double

        Dim R2_Wert As Double

        Dim Text As String

        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 0
        F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()

        ' Steifigkeitswerte in diesem Projekt bestimmt ?
        Text = Prog_Projekt_Pfad & "Versuche\" & VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".HKB"

        ' fehler is reset before the read; any nonzero value it returns skips all filling.
        fehler = 0
        Call VA_AWG_HK_einlesen(Text, AWG_HK_Werte, fehler)

        ' Filling continues only when the read succeeded and the stored measurement count equals
        ' VA_AWG_ZF_Erg(0, 1).
        If fehler = 0 Then
            ' Datei ist vorhanden
            If Not (AWG_HK_Werte(0, 0) <> VA_AWG_ZF_Erg(0, 1)) Then
                Anzahl_Messwerte = AWG_HK_Werte(0, 0)
                If Anzahl_Messwerte <> 0 Then
                    ' Sized to the full measurement count as an upper bound for the selected
                    ' points; rows past Anzahl_Para_Ber stay zero.
                    ReDim AWG_HK_OfM(Anzahl_Messwerte, 3)
                    If CInt(AWG_HK_Werte(0, 1)) <> 0 Then
                        ' Es wurden Parameter in der HK errechnet
                        Anzahl_Para_Ber = 0
                        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
                        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = Anzahl_Messwerte
                        For Mess_i = 1 To Anzahl_Messwerte
                            ' Columns 0 to 3 are made read-only while the checkbox in column 4
                            ' stays editable, so only the selection can be changed in the grid.
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(0).Value = AWG_HK_Werte(Mess_i, 1)
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(0).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(1).Value = AWG_HK_Werte(Mess_i, 2)
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(1).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(2).Value = AWG_HK_Werte(Mess_i, 3)
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(2).ReadOnly = True
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(3).Value = AWG_HK_Werte(Mess_i, 4)
                            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(3).ReadOnly = True
                            If AWG_HK_Werte(Mess_i, 5) = 1 Then
                                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(4).Value = True
                                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(4).ReadOnly = False
                                ' Selected rows are packed consecutively: with 5 rows and checks
                                ' on rows 2 and 4, OfM rows 1 and 2 receive stored columns 2 to 4,
                                ' Anzahl_Para_Ber ends at 2, and stored column 1 is not copied.
                                Anzahl_Para_Ber = Anzahl_Para_Ber + 1
                                AWG_HK_OfM(Anzahl_Para_Ber, 1) = AWG_HK_Werte(Mess_i, 2)
                                AWG_HK_OfM(Anzahl_Para_Ber, 2) = AWG_HK_Werte(Mess_i, 3)
                                AWG_HK_OfM(Anzahl_Para_Ber, 3) = AWG_HK_Werte(Mess_i, 4)
                            Else
                                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(4).Value = False
                                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(Mess_i - 1).Cells(4).ReadOnly = False
                            End If
                        Next Mess_i

                        ' Rows 1 to 7 of column 0 are read in the order the parameter grid had
                        ' when saved, so the file must hold at least seven rows below row 0; row 1
                        ' is shown as T₀, row 2 as Emin, row 3 as Emax, row 4 as Φ, row 5 as z₁,
                        ' row 6 as z₀, row 7 as R².
                        min_Grenze = AWG_HK_Werte(1, 0)
                        max_Grenze = AWG_HK_Werte(2, 0)
                        nullstand = AWG_HK_Werte(3, 0)
                        Faktor = AWG_HK_Werte(4, 0)
                        ' z₁ and z₀ go into elements 2 and 3 of AWG_HK_init_Ges_Para; elements 0
                        ' and 1 stay zero.
                        AWG_HK_init_Ges_Para(2) = AWG_HK_Werte(5, 0)
                        AWG_HK_init_Ges_Para(3) = AWG_HK_Werte(6, 0)

                        R2_Wert = AWG_HK_Werte(7, 0)

                        ' The parameter grid always gets seven rows of label, value and unit
                        ' cells, with label and unit cells greyed.
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 7
                        ' Tref
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(0).Value = "T₀"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(1).Value = min_Grenze
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(2).Value = "[°C]"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray
                        ' Emin
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(0).Value = "Emin"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                        ' Math.Round without a mode rounds halves to even, so the grid shows whole
                        ' numbers while the chart call later gets the unrounded values.
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(1).Value = Math.Round(max_Grenze, 0)
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(2).Value = "[N\mm²]"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray
                        ' Emax
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(0).Value = "Emax"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(1).Value = Math.Round(nullstand, 0)
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(2).Value = "[N\mm²]"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray
                        ' Phi
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(0).Value = "Φ"c
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(1).Value = Math.Round(Faktor, 0)
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(2).Value = "[-]"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray
                        ' z1
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(0).Value = "z₁"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
                        ' z values are shown with eight decimals since they are small factors that
                        ' whole-number rounding would erase.
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(1).Value = Math.Round(AWG_HK_init_Ges_Para(2), 8)
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(2).Value = "[-]"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray
                        ' z0
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(0).Value = "z₀"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(0).Style.BackColor = Color.LightGray
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(1).Value = Math.Round(AWG_HK_init_Ges_Para(3), 8)
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(2).Value = "[-]"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(2).Style.BackColor = Color.LightGray
                        ' R²
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(0).Value = "R²"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(0).Style.BackColor = Color.LightGray
                        ' "n3" gives three decimals with the current culture's separators, so this
                        ' cell holds text rather than a number.
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Value = R2_Wert.ToString("n3")
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(2).Value = "[-]"
                        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(2).Style.BackColor = Color.LightGray
                        ' An R² of 0.7 or less, e.g. 0.65, turns the value cell red and raises
                        ' error 311; grid and chart are still filled.
                        If R2_Wert <= 0.7 Then
                            ' Fehlermeldung Parameter
                            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Style.BackColor = Color.Red
                            Call E_VA_Error(311, Prog_SPN_index)
                        Else
                            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Style.BackColor = Color.White
                        End If

                        ' Anzahl_Para_Ber limits the chart to the packed rows of AWG_HK_OfM, and
                        ' the parameters are passed in the argument order this routine expects.
                        Call VA_UniAxial_Steifigkeiten_HK_Dia(F_VA_main, Anzahl_Para_Ber, AWG_HK_OfM, nullstand, max_Grenze, AWG_HK_init_Ges_Para, Faktor, min_Grenze)

                        ' Both buttons are enabled only on this complete loading path.
                        F_VA_main.StB_Button_HK_bestimmen.Enabled = True
                        F_VA_main.StB_Button_HK_Para_uebernehmen.Enabled = True
                    End If
                End If
            End If
        End If
    End Sub


#End Region

End Module
