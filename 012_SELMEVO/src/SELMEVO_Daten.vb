' Fills selection dialogs and a results grid from module-level data, and reshapes a loaded table
' of intermediate results into the shared VA_AWG_ZF_Erg array. VA_AWG_Auswahl lists the entries
' built by SELMEVO_DatV.SELMEVO_AWG_Auswahl_erstellen and returns the chosen name.
' VA_AWG_ZF_pruefen rebuilds VA_AWG_ZF_Erg with the incoming rows, in the 22- or 25-column layout
' selected by VA_AWG_config. VA_AWG_ZF_Ansicht draws VA_AWG_ZF_Erg into the main form grid,
' showing only the columns flagged in VA_AWG_ZF_Erg_Ansicht. The dialogs report back through the
' shared Prog_Abfrage, which is reset to 0 before each ShowDialog, and Option Strict Off lets
' Object-typed counters and cells index arrays and convert implicitly.
Option Strict Off
Option Explicit On

Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_5
Imports AD_0.Mod_6

Partial Module SELMEVO_Daten
    '------------------------------------------------------------------------------------------------------
    Sub VA_AWG_Auswahl(ByRef temp_AWG_Name As String, ByRef temp_Error As Integer)
        '------------------------------------------------------------------------------------------------------
        Dim F_VA_AWG_open As F_VA_AWG_open_
        ' Shows a dialog listing the entries in AWG_Liste and, on a pick, puts its name into
        ' temp_AWG_Name; temp_Error ends at 1 when the dialog closes without a pick. AWG_Liste(0,
        ' 0) holds the entry count, and row i holds the name in column 1 and three numeric codes
        ' in columns 2 to 4.
        Dim AWG_Liste(,) As Object
        ' The codes from AWG_Liste index these label arrays directly, so element 0 stays unused
        ' and the array bounds must cover the largest stored code.
        Dim VA_AWG_Verf(), VA_AWG_Prüfung(), VA_AWG_PK_Geo(), VA_AWG_Datei_Sat() As String
        Dim i As Object

        F_VA_AWG_open = New F_VA_AWG_open_
        ' These sizes are placeholders; the fill call below may redimension AWG_Liste through its
        ' ByRef parameter.
        ReDim AWG_Liste(1, 1) : ReDim VA_AWG_Verf(8) : ReDim VA_AWG_Prüfung(8)
        ReDim VA_AWG_PK_Geo(2) : ReDim VA_AWG_Datei_Sat(2)
        temp_Error = 0

        ' Any positive temp_Error from the list builder skips the dialog entirely, and the form is
        ' only disposed.
        SELMEVO_DatV.SELMEVO_AWG_Auswahl_erstellen(AWG_Liste, temp_Error)
        If temp_Error <= 0 Then
            ' Prog_SPN_index selects German (1) or English (2) labels for the same codes; any
            ' other value leaves every label unset.
            Select Case Prog_SPN_index

                'SPA---------------------------------------------------------------------------------------------
                Case 1
                    VA_AWG_Verf(1) = "Spaltzug-SV"
                    VA_AWG_Verf(2) = "Zug-/Druck Uniaxial"
                    VA_AWG_Verf(3) = "Zug-/Druck Triaxial"
                    VA_AWG_Verf(4) = "zykl. S.-Verb."
                    VA_AWG_Verf(5) = "DSV"
                    VA_AWG_Verf(6) = "SEV"
                    VA_AWG_Verf(7) = "Kälteeigenschaften"
                    VA_AWG_Verf(8) = "4PB-PR"
                    VA_AWG_Prüfung(1) = "Steifigkeit"
                    VA_AWG_Prüfung(2) = "Ermüdung (ER)"
                    VA_AWG_Prüfung(3) = "plastisch (MW)"
                    VA_AWG_Prüfung(4) = "plastisch (MIN)"
                    VA_AWG_Prüfung(5) = "Schersteifigkeit"
                    VA_AWG_Prüfung(6) = "TSRST Abkühlversuch"
                    VA_AWG_Prüfung(7) = "UTST Zugversuch"
                    VA_AWG_PK_Geo(1) = "zylindrisch"
                    VA_AWG_PK_Geo(2) = "prismatisch"
                    VA_AWG_Datei_Sat(1) = "öffnen"
                    VA_AWG_Datei_Sat(2) = "geöffnet"
                    '----------------------------------------------------------------------------
                    '--------------------------------------

                    'XLS---------------------------------------------------------------------------------------------
                Case 2
                    VA_AWG_Verf(1) = "ITT"
                    VA_AWG_Verf(2) = "Uniaxial"
                    VA_AWG_Verf(3) = "Triaxial"
                    VA_AWG_Verf(4) = "zykl. SVerb."
                    VA_AWG_Verf(5) = "DSV"
                    VA_AWG_Verf(6) = "SEV"
                    VA_AWG_Verf(7) = "Low-temp. prop."
                    VA_AWG_Verf(8) = "4PB-PR"
                    VA_AWG_Prüfung(1) = "Stiffness"
                    VA_AWG_Prüfung(2) = "Fatigue (ER)"
                    VA_AWG_Prüfung(3) = "plastic (AV)"
                    VA_AWG_Prüfung(4) = "plastic (MIN)"
                    VA_AWG_Prüfung(5) = "Shearstiffness"
                    VA_AWG_Prüfung(6) = "cryog. stress"
                    VA_AWG_Prüfung(7) = "tensile strength"
                    VA_AWG_PK_Geo(1) = "cylindrical"
                    VA_AWG_PK_Geo(2) = "prismatic"
                    VA_AWG_Datei_Sat(1) = "open"
                    VA_AWG_Datei_Sat(2) = "opened"
                    '------------------------------------------------------------------------------
                    '--------------------------------------
            End Select
            'XLS-------------------------------------

            F_VA_AWG_open.DataGrid_Datei.RowCount = CInt(AWG_Liste(0, 0))
            ' Grid rows are zero-based while list entries start at 1, hence the i - 1 row index
            ' throughout.
            For i = 1 To AWG_Liste(0, 0)
                F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(0).Value = AWG_Liste(i, 1)
                ' The stored code is turned into text by array lookup, e.g. a code of 5 in column
                ' 2 shows "DSV" in either language.
                F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(1).Value = VA_AWG_Verf(AWG_Liste(i, 2))
                F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(2).Value = VA_AWG_Prüfung(AWG_Liste(i, 3))
                F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(3).Value = VA_AWG_PK_Geo(AWG_Liste(i, 4))
                ' The entry whose name equals VA_AWG_config(0, 0) is marked as already opened and
                ' tinted; all others read "open" in gray.
                If VA_AWG_config(0, 0) = AWG_Liste(i, 1) Then
                    F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(4).Value = VA_AWG_Datei_Sat(2)
                    F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(4).Style.BackColor = Color.LightSalmon
                Else
                    F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(4).Value = VA_AWG_Datei_Sat(1)
                    F_VA_AWG_open.DataGrid_Datei.Rows(i - 1).Cells(4).Style.BackColor = Color.LightGray
                End If
            Next i

            ' The dialog is expected to set Prog_Abfrage to the 1-based row the user picked;
            ' leaving it at 0 means cancel.
            Prog_Abfrage = 0
            F_VA_AWG_open.ShowDialog()
            ' On a single-line If, every colon-separated statement belongs to the condition, so
            ' only a cancel sets the error, disposes and leaves.
            If Prog_Abfrage = 0 Then temp_Error = 1 : F_VA_AWG_open.Dispose() : Exit Sub

            ' Prog_Abfrage 3, for example, reads the name from grid row 2, the third listed entry.
            temp_AWG_Name = F_VA_AWG_open.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value
        End If
        F_VA_AWG_open.Dispose()


    End Sub

    '------------------------------------------------------------------------------------------------------
    Sub VA_AWG_ZF_Ansicht(ByVal temp_index As Integer, temp_Zeile_aktiv As Integer, ByRef F_VA_main As F_VA_main_)
        '------------------------------------------------------------------------------------------------------
        Dim F_VA_ZF_Ansicht_Auswahl As F_VA_ZF_Ansicht_Auswahl_
        ' Redraws VA_AWT_DataGrid_ErgZF on the main form from VA_AWG_ZF_Erg, whose row 1 holds
        ' column names, row 2 a second header line and rows 3 onward the data, with (0, 1) the
        ' data row count and (0, 2) the column count. VA_AWG_ZF_Erg_Ansicht(0) holds the column
        ' count and element i flags column i as shown (1) or hidden. The grid must already have at
        ' least (0, 1) + 2 rows, as only ColumnCount is set here.
        Dim i, j As Integer
        Dim k, l As Object

        F_VA_ZF_Ansicht_Auswahl = New F_VA_ZF_Ansicht_Auswahl_
        ' With no columns recorded there is nothing to show, so the grid is left exactly as it
        ' was.
        If VA_AWG_ZF_Erg_Ansicht(0) = 0 Then F_VA_ZF_Ansicht_Auswahl.Dispose() : Exit Sub

        ' Only temp_index 1 opens the column chooser; other values redraw with the flags already
        ' stored.
        If temp_index = 1 Then
            F_VA_ZF_Ansicht_Auswahl.DataGrid.RowCount = VA_AWG_ZF_Erg_Ansicht(0)
            For i = 1 To VA_AWG_ZF_Erg_Ansicht(0)
                F_VA_ZF_Ansicht_Auswahl.DataGrid.Rows(i - 1).Cells(0).Value = VA_AWG_ZF_Erg(1, i)
                If VA_AWG_ZF_Erg_Ansicht(i) = 1 Then
                    F_VA_ZF_Ansicht_Auswahl.DataGrid.Rows(i - 1).Cells(1).Value = True
                Else
                    F_VA_ZF_Ansicht_Auswahl.DataGrid.Rows(i - 1).Cells(1).Value = False
                End If
            Next i

            Prog_Abfrage = 0
            F_VA_ZF_Ansicht_Auswahl.ShowDialog()
            ' Anything but Prog_Abfrage 1 is treated as cancel and returns before the grid is
            ' touched, keeping the old flags.
            If Prog_Abfrage <> 1 Then F_VA_ZF_Ansicht_Auswahl.Dispose() : Exit Sub

            ' The ticked check boxes are written back into the shared flags, so later redraws keep
            ' this choice.
            For i = 1 To VA_AWG_ZF_Erg_Ansicht(0)
                If F_VA_ZF_Ansicht_Auswahl.DataGrid.Rows(i - 1).Cells(1).Value = True Then
                    VA_AWG_ZF_Erg_Ansicht(i) = 1
                Else
                    VA_AWG_ZF_Erg_Ansicht(i) = 0
                End If
            Next i
        End If
        F_VA_ZF_Ansicht_Auswahl.Dispose()

        ' A first pass counts the shown columns so the grid width is set before any cell is
        ' written.
        j = 0
        For i = 1 To VA_AWG_ZF_Erg_Ansicht(0)
            If VA_AWG_ZF_Erg_Ansicht(i) = 1 Then j = j + 1
        Next i

        F_VA_main.VA_AWT_DataGrid_ErgZF.ColumnCount = j

        j = 0
        ' Hidden columns are skipped and j only advances for shown ones, packing them to the left:
        ' flags 1, 0, 1 give two grid columns holding source columns 1 and 3.
        For i = 1 To VA_AWG_ZF_Erg_Ansicht(0)
            If VA_AWG_ZF_Erg_Ansicht(i) = 1 Then
                j = j + 1
                ' Grid rows 0 and 1 carry the two header lines, gray and locked against editing.
                F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(j - 1).Value = VA_AWG_ZF_Erg(1, i)
                F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(j - 1).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(0).Cells(j - 1).ReadOnly = True
                F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(j - 1).Value = VA_AWG_ZF_Erg(2, i)
                F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(j - 1).Style.BackColor = Color.LightGray
                F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(1).Cells(j - 1).ReadOnly = True
            End If
        Next i


        ' VA_AWT_Num1 mirrors the data row count, or 0 when there is no data.
        F_VA_main.VA_AWT_Num1.Value = 0
        If VA_AWG_ZF_Erg(0, 1) <> 0 Then
            F_VA_main.VA_AWT_Num1.Value = VA_AWG_ZF_Erg(0, 1)
            For l = 1 To VA_AWG_ZF_Erg(0, 1)
                j = 0
                ' This loop runs to VA_AWG_ZF_Erg(0, 2) while the header loop above runs to
                ' VA_AWG_ZF_Erg_Ansicht(0), so both counts must agree for data to land under the
                ' right header.
                For k = 1 To VA_AWG_ZF_Erg(0, 2)
                    If VA_AWG_ZF_Erg_Ansicht(k) = 1 Then
                        j = j + 1
                        ' Data row l sits in array row 2 + l and grid row l + 1, because grid rows
                        ' 0 and 1 are headers; data row 1 lands in grid row 2.
                        F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(l + 1).Cells(j - 1).Value = VA_AWG_ZF_Erg(2 + l, k)
                        F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(l + 1).Cells(j - 1).Style.BackColor = Color.White
                    End If
                Next k
            Next l
            ' temp_Zeile_aktiv -1 moves to the last data row and 0 to the first; with 3 data rows,
            ' -1 selects grid row 4.
            If temp_Zeile_aktiv = -1 Or temp_Zeile_aktiv = 0 Then
                If temp_Zeile_aktiv = -1 Then F_VA_main.VA_AWT_DataGrid_ErgZF.CurrentCell = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(VA_AWG_ZF_Erg(0, 1) + 1).Cells(0)
                If temp_Zeile_aktiv = 0 Then F_VA_main.VA_AWT_DataGrid_ErgZF.CurrentCell = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(2).Cells(0)
            Else
                ' Any other value is taken as a 1-based data row number, so 2 selects grid row 3.
                F_VA_main.VA_AWT_DataGrid_ErgZF.CurrentCell = F_VA_main.VA_AWT_DataGrid_ErgZF.Rows(temp_Zeile_aktiv + 1).Cells(0)
            End If
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------
    Sub VA_AWG_ZF_pruefen(ByRef temp_VA_AWG_ZF_Erg As Object(,))
        '------------------------------------------------------------------------------------------------------
        Dim VA_AWG_ZF_Erg_Kopf() As Object
        ' Copies the table in temp_VA_AWG_ZF_Erg, laid out like VA_AWG_ZF_Erg with counts in row
        ' 0, into VA_AWG_ZF_Erg when VA_AWG_config(1, 2) is 1. VA_AWG_config(2, 2) 1 selects the
        ' 22-column layout and 2 the 25-column one; with any other setting VA_AWG_ZF_Erg is not
        ' changed.
        Dim VA_AWG_ZF_Erg_umg(,) As Object
        Dim temp_AWG_index, temp_ZF_anzahl, i, j, n, m As Integer
        Dim k As Object
        Dim temp_dbl As Double

        ReDim VA_AWG_ZF_Erg_Kopf(1) : ReDim VA_AWG_ZF_Erg_umg(1, 2)
        ' The incoming data row count sets the height of the rebuilt array; its column count
        ' decides between positional and name-based copying.
        temp_AWG_index = temp_VA_AWG_ZF_Erg(0, 1) : temp_ZF_anzahl = temp_VA_AWG_ZF_Erg(0, 2)

        'PB-ZF:
        '-----------------------------------------------------------------------------
        If VA_AWG_config(1, 2) = 1 And VA_AWG_config(2, 2) = 1 Then
            ' When the incoming table has exactly 22 columns, its columns are assumed to be in
            ' target order and are copied by position.
            If temp_ZF_anzahl = 22 Then
                ' A plain ReDim clears the array and ReDim Preserve can only change the last
                ' dimension, so both header rows and the column count are saved here before
                ' VA_AWG_ZF_Erg is resized for the new row count, then put back.
                ReDim VA_AWG_ZF_Erg_umg(2, 22)
                For i = 1 To 22
                    VA_AWG_ZF_Erg_umg(1, i) = VA_AWG_ZF_Erg(1, i)
                    VA_AWG_ZF_Erg_umg(2, i) = VA_AWG_ZF_Erg(2, i)
                Next i
                VA_AWG_ZF_Erg_umg(0, 2) = VA_AWG_ZF_Erg(0, 2)

                ReDim VA_AWG_ZF_Erg(temp_AWG_index + 2, 22)

                For i = 1 To 22
                    VA_AWG_ZF_Erg(1, i) = VA_AWG_ZF_Erg_umg(1, i)
                    VA_AWG_ZF_Erg(2, i) = VA_AWG_ZF_Erg_umg(2, i)
                Next i
                VA_AWG_ZF_Erg(0, 2) = VA_AWG_ZF_Erg_umg(0, 2)
                VA_AWG_ZF_Erg(0, 1) = temp_AWG_index

                For i = 1 To temp_AWG_index
                    ' Columns 1 and 7 are copied as they are; every other column is converted to
                    ' Double.
                    VA_AWG_ZF_Erg(2 + i, 1) = temp_VA_AWG_ZF_Erg(2 + i, 1)
                    For j = 2 To 6
                        ' An entry that is Nothing also compares equal to "" in Visual Basic, so
                        ' missing and blank cells both become Nothing.
                        If temp_VA_AWG_ZF_Erg(2 + i, j) = "" Then
                            VA_AWG_ZF_Erg(2 + i, j) = Nothing
                        Else
                            ' The implicit conversion parses text with the current culture; unlike
                            ' the 25-column branch, a non-numeric entry here raises an exception
                            ' to the caller.
                            temp_dbl = temp_VA_AWG_ZF_Erg(2 + i, j)
                            VA_AWG_ZF_Erg(2 + i, j) = temp_dbl
                        End If
                    Next j
                    VA_AWG_ZF_Erg(2 + i, 7) = temp_VA_AWG_ZF_Erg(2 + i, 7)
                    For j = 8 To 22
                        If temp_VA_AWG_ZF_Erg(2 + i, j) = "" Then
                            VA_AWG_ZF_Erg(2 + i, j) = Nothing
                        Else
                            temp_dbl = temp_VA_AWG_ZF_Erg(2 + i, j)
                            VA_AWG_ZF_Erg(2 + i, j) = temp_dbl
                        End If
                    Next j
                Next i
            Else
                ' For any other column count, each target column is found by matching these fixed
                ' names against row 1 of the incoming table.
                ReDim VA_AWG_ZF_Erg_Kopf(22)
                VA_AWG_ZF_Erg_Kopf(1) = "PK-Bez." : VA_AWG_ZF_Erg_Kopf(2) = "T" : VA_AWG_ZF_Erg_Kopf(3) = "f"
                VA_AWG_ZF_Erg_Kopf(4) = "PK.-Höhe" : VA_AWG_ZF_Erg_Kopf(5) = "PK.-Durchm." : VA_AWG_ZF_Erg_Kopf(6) = "Raumdichte"
                VA_AWG_ZF_Erg_Kopf(7) = "LW-Bereich" : VA_AWG_ZF_Erg_Kopf(8) = "delta F"
                VA_AWG_ZF_Erg_Kopf(9) = "R² (F)" : VA_AWG_ZF_Erg_Kopf(10) = "delta_s_vert" : VA_AWG_ZF_Erg_Kopf(11) = "R² (s_vert)" : VA_AWG_ZF_Erg_Kopf(12) = "delta_s_rad"
                VA_AWG_ZF_Erg_Kopf(13) = "R² (s_rad)" : VA_AWG_ZF_Erg_Kopf(14) = "sigma_u" : VA_AWG_ZF_Erg_Kopf(15) = "sigma_o"
                VA_AWG_ZF_Erg_Kopf(16) = "delta_sig_horiz" : VA_AWG_ZF_Erg_Kopf(17) = "mueh_W" : VA_AWG_ZF_Erg_Kopf(18) = "eps_horiz"
                VA_AWG_ZF_Erg_Kopf(19) = "E-Modul" : VA_AWG_ZF_Erg_Kopf(20) = "eps_pl_horiz"
                VA_AWG_ZF_Erg_Kopf(21) = "Ph.-Versch.1" : VA_AWG_ZF_Erg_Kopf(22) = "Ph.-Versch.2"
                ReDim VA_AWG_ZF_Erg_umg(2, 22)
                '-------------------------------------------
                For i = 1 To 22
                    VA_AWG_ZF_Erg_umg(1, i) = VA_AWG_ZF_Erg(1, i)
                    VA_AWG_ZF_Erg_umg(2, i) = VA_AWG_ZF_Erg(2, i)
                Next i
                VA_AWG_ZF_Erg_umg(0, 2) = VA_AWG_ZF_Erg(0, 2)

                ' The header rows written back come from the previous VA_AWG_ZF_Erg, not from the
                ' name list, which assumes it already had at least 22 columns.
                ReDim VA_AWG_ZF_Erg(temp_AWG_index + 2, 22)

                For i = 1 To 22
                    VA_AWG_ZF_Erg(1, i) = VA_AWG_ZF_Erg_umg(1, i)
                    VA_AWG_ZF_Erg(2, i) = VA_AWG_ZF_Erg_umg(2, i)
                Next i
                VA_AWG_ZF_Erg(0, 2) = VA_AWG_ZF_Erg_umg(0, 2)
                VA_AWG_ZF_Erg(0, 1) = temp_AWG_index

                ' Values matched by name are copied unconverted; a target column whose name is
                ' absent stays Nothing, and if a name appears twice the rightmost match wins.
                For n = 1 To temp_AWG_index
                    For m = 1 To 22
                        For k = 1 To temp_VA_AWG_ZF_Erg(0, 2)
                            If VA_AWG_ZF_Erg_Kopf(m) = temp_VA_AWG_ZF_Erg(1, k) Then
                                VA_AWG_ZF_Erg(2 + n, m) = temp_VA_AWG_ZF_Erg(2 + n, k)
                            End If
                        Next k
                    Next m
                Next n
            End If
        End If

        'PB-EV:
        '----------------------------------------------------------------------------------
        If VA_AWG_config(1, 2) = 1 And VA_AWG_config(2, 2) = 2 Then
            ' Same positional path as the 22-column case, for the 25-column layout, which adds
            ' three columns after the first 22.
            If temp_ZF_anzahl = 25 Then
                ReDim VA_AWG_ZF_Erg_umg(2, 25)
                For i = 1 To 25
                    VA_AWG_ZF_Erg_umg(1, i) = VA_AWG_ZF_Erg(1, i)
                    VA_AWG_ZF_Erg_umg(2, i) = VA_AWG_ZF_Erg(2, i)
                Next i
                VA_AWG_ZF_Erg_umg(0, 2) = VA_AWG_ZF_Erg(0, 2)

                ReDim VA_AWG_ZF_Erg(temp_AWG_index + 2, 25)

                For i = 1 To 25
                    VA_AWG_ZF_Erg(1, i) = VA_AWG_ZF_Erg_umg(1, i)
                    VA_AWG_ZF_Erg(2, i) = VA_AWG_ZF_Erg_umg(2, i)
                Next i
                VA_AWG_ZF_Erg(0, 2) = VA_AWG_ZF_Erg_umg(0, 2)
                VA_AWG_ZF_Erg(0, 1) = temp_AWG_index

                For i = 1 To temp_AWG_index
                    VA_AWG_ZF_Erg(2 + i, 1) = temp_VA_AWG_ZF_Erg(2 + i, 1)
                    For j = 2 To 6
                        If temp_VA_AWG_ZF_Erg(2 + i, j) = "" Then
                            VA_AWG_ZF_Erg(2 + i, j) = Nothing
                        Else
                            ' Here a value that cannot be converted to Double is stored as Nothing
                            ' instead of stopping the import.
                            Try
                                temp_dbl = temp_VA_AWG_ZF_Erg(2 + i, j)
                                VA_AWG_ZF_Erg(2 + i, j) = temp_dbl
                            Catch ex As Exception
                                VA_AWG_ZF_Erg(2 + i, j) = Nothing
                            End Try
                        End If
                    Next j
                    ' Column 7 is again kept unconverted.
                    VA_AWG_ZF_Erg(2 + i, 7) = temp_VA_AWG_ZF_Erg(2 + i, 7)
                    For j = 8 To 25
                        If temp_VA_AWG_ZF_Erg(2 + i, j) = "" Then
                            VA_AWG_ZF_Erg(2 + i, j) = Nothing
                        Else
                            Try
                                temp_dbl = temp_VA_AWG_ZF_Erg(2 + i, j)
                                VA_AWG_ZF_Erg(2 + i, j) = temp_dbl
                            Catch ex As Exception
                                VA_AWG_ZF_Erg(2 + i, j) = Nothing
                            End Try

                        End If
                    Next j
                Next i
            Else
                ' The first 22 names match the 22-column layout, so only the last three columns
                ' are new.
                ReDim VA_AWG_ZF_Erg_Kopf(25)
                VA_AWG_ZF_Erg_Kopf(1) = "PK-Bez." : VA_AWG_ZF_Erg_Kopf(2) = "T" : VA_AWG_ZF_Erg_Kopf(3) = "f"
                VA_AWG_ZF_Erg_Kopf(4) = "PK.-Höhe" : VA_AWG_ZF_Erg_Kopf(5) = "PK.-Durchm." : VA_AWG_ZF_Erg_Kopf(6) = "Raumdichte"
                VA_AWG_ZF_Erg_Kopf(7) = "LW-Bereich" : VA_AWG_ZF_Erg_Kopf(8) = "delta F"
                VA_AWG_ZF_Erg_Kopf(9) = "R² (F)" : VA_AWG_ZF_Erg_Kopf(10) = "delta_s_vert" : VA_AWG_ZF_Erg_Kopf(11) = "R² (s_vert)" : VA_AWG_ZF_Erg_Kopf(12) = "delta_s_rad"
                VA_AWG_ZF_Erg_Kopf(13) = "R² (s_rad)" : VA_AWG_ZF_Erg_Kopf(14) = "sigma_u" : VA_AWG_ZF_Erg_Kopf(15) = "sigma_o"
                VA_AWG_ZF_Erg_Kopf(16) = "delta_sig_horiz" : VA_AWG_ZF_Erg_Kopf(17) = "mueh_W" : VA_AWG_ZF_Erg_Kopf(18) = "eps_horiz"
                VA_AWG_ZF_Erg_Kopf(19) = "E-Modul" : VA_AWG_ZF_Erg_Kopf(20) = "eps_pl_horiz"
                VA_AWG_ZF_Erg_Kopf(21) = "Ph.-Versch.1" : VA_AWG_ZF_Erg_Kopf(22) = "Ph.-Versch.2"
                VA_AWG_ZF_Erg_Kopf(23) = "N_makro" : VA_AWG_ZF_Erg_Kopf(24) = "R² (ER)" : VA_AWG_ZF_Erg_Kopf(25) = "N_Ende"
                ReDim VA_AWG_ZF_Erg_umg(2, 25)
                '-------------------------------------------
                For i = 1 To 25
                    VA_AWG_ZF_Erg_umg(1, i) = VA_AWG_ZF_Erg(1, i)
                    VA_AWG_ZF_Erg_umg(2, i) = VA_AWG_ZF_Erg(2, i)
                Next i
                VA_AWG_ZF_Erg_umg(0, 2) = VA_AWG_ZF_Erg(0, 2)

                ReDim VA_AWG_ZF_Erg(temp_AWG_index + 2, 25)

                For i = 1 To 25
                    VA_AWG_ZF_Erg(1, i) = VA_AWG_ZF_Erg_umg(1, i)
                    VA_AWG_ZF_Erg(2, i) = VA_AWG_ZF_Erg_umg(2, i)
                Next i
                VA_AWG_ZF_Erg(0, 2) = VA_AWG_ZF_Erg_umg(0, 2)
                VA_AWG_ZF_Erg(0, 1) = temp_AWG_index

                ' As in the 22-column branch, copying is by header name and unmatched target
                ' columns stay Nothing.
                For n = 1 To temp_AWG_index
                    For m = 1 To 25
                        For k = 1 To temp_VA_AWG_ZF_Erg(0, 2)
                            If VA_AWG_ZF_Erg_Kopf(m) = temp_VA_AWG_ZF_Erg(1, k) Then
                                VA_AWG_ZF_Erg(2 + n, m) = temp_VA_AWG_ZF_Erg(2 + n, k)
                            End If
                        Next k
                    Next m
                Next n
            End If
        End If

    End Sub


End Module
