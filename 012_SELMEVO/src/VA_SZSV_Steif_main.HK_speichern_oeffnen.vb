' Saves and restores two grids of a fitted master curve: the list of tests, each with a selection
' checkbox, and the fitted parameters. Saving packs both grids into one two-dimensional array. Row
' 0 holds the two row counts, column 0 holds the parameter values and columns 1 to 5 hold the test
' rows. SELMEVO_DatV then writes that array. Opening reads the same layout back from an .HKB file
' in the project folder, rebuilds both grids, collects the checked tests, colours the fit-quality
' cell and redraws the chart through VA_SZSV_HK_Dia, so both methods must agree on the array
' layout.
Imports System.ComponentModel
Imports System.Windows.Forms
Imports AD_0.Mod_0
Imports AD_0.Mod_5
Imports AD_DatVerw
Imports AD_Error
Imports AD_MatLib1
Partial Module VA_SZSV_Steif_main

#Region "speichern"
    ''' <summary>
    ''' If either grid has no rows, nothing is copied and the initial 2-by-6 array with empty cells
    ''' is still passed on for saving.
    ''' </summary>
    Public Sub VA_SZSV_HK_speichern(ByRef F_VA_main As F_VA_main_)
        Dim aw_Dat(1, 5)
        Dim i As Integer
        Dim anz_V As Integer
        Dim anz_P As Integer
        If F_VA_main.VA_AWT_DataGrid_MasterE.RowCount <> 0 AndAlso F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount <> 0 Then
            anz_V = F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
            anz_P = F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount
            ' The array is sized to the larger of the two counts so both loops fit. For example, 3
            ' tests and 7 parameters give bounds (7, 5), and rows 4 to 7 then carry only column 0.
            If anz_V >= anz_P Then
                ReDim aw_Dat(anz_V, 5)
            Else
                ReDim aw_Dat(anz_P, 5)
            End If

            aw_Dat(0, 0) = anz_V
            aw_Dat(0, 1) = anz_P

            ' Grid rows are zero-based, but array rows start at 1 because row 0 holds the counts.
            For i = 1 To anz_V
                aw_Dat(i, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(0).Value
                aw_Dat(i, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(1).Value
                aw_Dat(i, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(2).Value
                aw_Dat(i, 4) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(3).Value
                ' The checkbox is stored as 1 or 0, and opening tests for exactly 1 to restore the
                ' tick.
                If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).Value = True Then
                    aw_Dat(i, 5) = 1
                Else
                    aw_Dat(i, 5) = 0
                End If
            Next
            For i = 1 To anz_P
                ' Only the value cell of each parameter row is stored; opening rebuilds the
                ' labels, units and colours.
                aw_Dat(i, 0) = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(i - 1).Cells(1).Value
            Next
        End If

        ' Abspeichern
        SELMEVO_DatV.VA_AWG_HK_speichern(VA_AWG_config(0, 0), aw_Dat)
    End Sub
#End Region
#Region "öffnen"
    ''' <summary>
    ''' The grids and chart are cleared first. A read error, a count mismatch or a zero count
    ''' therefore leaves them empty, and the buttons at the end stay as they were.
    ''' </summary>
    Public Sub VA_SZSV_HK_oeffnen(ByRef F_VA_main As F_VA_main_)
        Dim n As Integer
        Dim anz_V As Integer
        Dim anz_Vs As Integer
        Dim i As Integer
        Dim aw_Dat(1, 5)
        Dim aw_Erg(1, 3) As Double
        Dim k As Double
        Dim Ep2 As Double
        Dim Ep1 As Double
        Dim Em_1 As Double
        Dim Em_2 As Double
        Dim Pfad_Filename As String
        Dim K_Erg(3) As Double

        ' Clear Datagrid_HK
        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 0
        ' Clear Diagramm_HK
        F_VA_main.VA_AWT_Chart_MasterE.Series.Clear()
        ' Einlesen
        Pfad_Filename = Prog_Projekt_Pfad & "Versuche\" & VA_AWG_config(0, 0) & "\" & VA_AWG_config(0, 0) & ".HKB"
        ' The reader sets n, and any value other than 0 is taken as a failed read.
        n = 0
        SELMEVO_DatV.VA_AWG_HK_einlesen(Pfad_Filename, aw_Dat, n)
        If n <> 0 Then
            Exit Sub
        End If

        ' Namen checken
        If aw_Dat(0, 0) <> VA_AWG_ZF_Erg(0, 1) Then
            Exit Sub
        End If

        anz_V = aw_Dat(0, 0)
        If anz_V = 0 Then
            Exit Sub
        End If
        ' aw_Erg has room for every test but is filled only with the checked ones, packed from
        ' index 1.
        ReDim aw_Erg(anz_V, 3)
        ' anz_Vs first guards against a file with no parameters. It is then reset and reused to
        ' count the checked tests.
        anz_Vs = aw_Dat(0, 1)
        If anz_Vs = 0 Then
            Exit Sub
        End If
        ' Daten raussuchen und eintragen
        anz_Vs = 0
        ' Setting the count to 0 first removes all old rows, so every row is created fresh.
        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = 0
        F_VA_main.VA_AWT_DataGrid_MasterE.RowCount = anz_V
        For i = 1 To anz_V
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(0).Value = aw_Dat(i, 1)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(0).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(1).Value = aw_Dat(i, 2)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(1).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(2).Value = aw_Dat(i, 3)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(2).ReadOnly = True
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(3).Value = aw_Dat(i, 4)
            F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(3).ReadOnly = True
            ' With 4 tests where only rows 2 and 4 are checked, aw_Erg(1, ...) gets test 2 and
            ' aw_Erg(2, ...) gets test 4, and anz_Vs ends at 2. Only the checkbox stays editable.
            If aw_Dat(i, 5) = 1 Then
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).Value = True
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).ReadOnly = False
                anz_Vs = anz_Vs + 1
                aw_Erg(anz_Vs, 1) = aw_Dat(i, 2)
                aw_Erg(anz_Vs, 2) = aw_Dat(i, 3)
                aw_Erg(anz_Vs, 3) = aw_Dat(i, 4)
            Else
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).Value = False
                F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).ReadOnly = False
            End If
        Next
        ' Parameter Datagrid
        Ep2 = aw_Dat(1, 0)
        ' Column 0 positions 1 to 7 map to parameter rows 0 to 6 in the order the save loop wrote
        ' them, so the file must hold at least seven parameter entries.
        Ep1 = aw_Dat(2, 0)
        Em_1 = aw_Dat(3, 0)
        Em_2 = aw_Dat(4, 0)

        K_Erg(2) = aw_Dat(5, 0)
        K_Erg(3) = aw_Dat(6, 0)

        k = aw_Dat(7, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.RowCount = 7

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(0).Value = "T₀"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(1).Value = Ep2
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(2).Value = "[°C]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(0).Value = "Emin"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(0).Style.BackColor = Color.LightGray
        ' Emin and Emax are shown rounded to whole numbers, the z values to 8 decimals, and the R²
        ' row as text with three decimals.
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(1).Value = Math.Round(Ep1, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(2).Value = "[N\mm²]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(0).Value = "Emax"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(1).Value = Math.Round(Em_1, 0)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(2).Value = "[N\mm²]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(0).Value = "Φ"c
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(1).Value = Em_2
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(0).Value = "z₁"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(1).Value = Math.Round(K_Erg(2), 8)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(0).Value = "z₀"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(1).Value = Math.Round(K_Erg(3), 8)
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(2).Style.BackColor = Color.LightGray

        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(0).Value = "R²"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(0).Style.BackColor = Color.LightGray
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Value = k.ToString("n3")
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(2).Value = "[-]"
        F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(2).Style.BackColor = Color.LightGray

        ' An R² of 0.65 marks the cell red and raises error 311. An R² of 0.85 sets it back to
        ' white, so a previous red mark does not persist.
        If k <= 0.7 Then
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Style.BackColor = Color.Red
            E_VA_Error(311, Prog_SPN_index) 'VA_SZSV_HKbestimmungAusgabe: Die Kriechkurven passen nicht zu einer Parabel. Die Ergebnisse weichen sehr stark von den Messdaten ab.
        Else
            F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(6).Cells(1).Style.BackColor = Color.White
        End If

        ' Diagramm zeichnen
        VA_SZSV_HK_Dia(F_VA_main, anz_Vs, aw_Erg, Em_1, Ep1, K_Erg, Em_2, Ep2)

        ' InfoFeld
        F_VA_main.StB_Button_HK_bestimmen.Enabled = True
        ' These buttons are enabled only after a complete load.
        F_VA_main.StB_Button_HK_Para_uebernehmen.Enabled = True

    End Sub
#End Region
End Module
