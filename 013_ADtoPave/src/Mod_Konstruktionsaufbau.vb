' Moves a pavement layer structure between the main form's grids and two modal dialogs, checks it,
' and splits it into the sub-layer model used for calculation. On the layer dialog path,
' Mod_Konstruktion_laden copies rows in and shows the dialog,
' Mod_Konstruktion_Schichtanzahl_aendern resizes the grids as the count changes,
' Mod_Konstruktion_prüfen validates, and Mod_Konstruktion_uebernehmen copies rows back; the model
' dialog has matching Mod_BerModell_ methods. The global Prog_Tool_Status decides which copy steps
' run at all. The stiffness table MDB_Daten_Steif supplies layer names in column 1 and material
' codes in column 2, and keeps its row count in (0, 0). Mod_BerModell_generieren slices thick
' layers of material ADS, ABS or ATS into fixed-size sub-layers and sends the result to a grid or
' to the caller's array.
Imports AD_0
Imports AD_Error.E_RDO_RSO

Module Mod_Konstruktionsaufbau
    ''' <summary>
    ''' Resets the layer dialog, fills it from the main form for the standard structure, and then
    ''' blocks in ShowDialog until the dialog closes.
    ''' </summary>
    Public Sub Mod_Konstruktion_laden()

        ' The count and both grids are cleared first, so a status outside the standard branch
        ' opens an empty dialog.
        F_Konstruktionsaufbau.Mod_num_anzBef.Value = 0
        F_Konstruktionsaufbau.Mod_DataGrid_Schichten.RowCount = 0
        F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.RowCount = 0

        ' Status values up to 3, and the value 13, count as the standard structure; any other
        ' status skips the copy.
        If Prog_Tool_Status <= 3 Or Prog_Tool_Status = 13 Then '*** Standardaufbau
            ' Prog_Aufbau(0, 1) holds the layer count stored by Mod_Konstruktion_uebernehmen, so
            ' it has to match the rows in the main grid DataGrid_KAufbau.
            Dim temp_Anz_Bef As Integer = Prog_Aufbau(0, 1)
            If temp_Anz_Bef > 0 Then
                F_Konstruktionsaufbau.Mod_num_anzBef.Value = temp_Anz_Bef
                ' The bond grid describes the joints between neighbouring layers, so it has one
                ' row fewer than the layer grid: 4 layers give 3 joint rows, and a single layer
                ' gives 0.
                F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.RowCount = temp_Anz_Bef - 1
            End If

            ' This loop writes into Mod_DataGrid_Schichten rows, yet this method sets no row count
            ' on that grid, so the grid must already hold temp_Anz_Bef rows here; with a count of
            ' 0 the loop does not run.
            For i As Integer = 1 To temp_Anz_Bef Step 1
                F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(0).Value = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value
                F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(1).Value = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
                F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(2).Value = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
                F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(3).Value = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value
                ' The last layer has no joint below it, so only rows 1 to n-1 copy a bond value.
                If i < temp_Anz_Bef Then
                    F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = F_RDO_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value
                End If
            Next

            ' Fills the locked material column and its colour from the layer names just copied.
            Mod_Konstruktion_MatKennung_setzen(1)
        End If

        F_Konstruktionsaufbau.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resizes both dialog grids to the value now in Mod_num_anzBef, keeping existing rows and
    ''' preparing only the added ones. Shrinking cuts rows from the bottom. Growing appends rows
    ''' numbered on from the old count, each with a combo box listing every name in the stiffness
    ''' table; for example, going from 2 to 4 appends rows numbered 3 and 4.
    ''' </summary>
    Public Sub Mod_Konstruktion_Schichtanzahl_aendern()

        Dim AnzZeilen_alt As Integer = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.RowCount

        Dim j As Integer
        Dim AnzZeilen_neu As Integer = CInt(F_Konstruktionsaufbau.Mod_num_anzBef.Value)

        ' A count of 0 clears both grids and ends here.
        If AnzZeilen_neu = 0 Then
            F_Konstruktionsaufbau.Mod_DataGrid_Schichten.RowCount = 0
            F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.RowCount = 0
            Exit Sub
        End If

        Dim Delta_Zeilen As Integer = AnzZeilen_neu - AnzZeilen_alt

        ' Equal counts also land here and simply reapply the same sizes.
        If Delta_Zeilen <= 0 Then
            '*** Anzahl an Befestigungsschichten nimmt ab
            F_Konstruktionsaufbau.Mod_DataGrid_Schichten.RowCount = AnzZeilen_neu
            ' Bond rows stay one fewer than layer rows, clamped at 0 for a single layer.
            If AnzZeilen_neu > 1 Then
                F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.RowCount = AnzZeilen_neu - 1
            Else
                F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.RowCount = 0
            End If
        Else
            '*** Anzahl an Befestigungsschichten steigt 

            F_Konstruktionsaufbau.Mod_DataGrid_Schichten.RowCount = AnzZeilen_neu
            If AnzZeilen_neu > 1 Then
                F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.RowCount = AnzZeilen_neu - 1
            Else
                F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.RowCount = 0
            End If

            ' Only rows from index AnzZeilen_alt onward are new, so rows already filled keep their
            ' values.
            For i As Integer = 1 To Delta_Zeilen Step 1

                F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(AnzZeilen_alt + i - 1).Cells(0).Value = AnzZeilen_alt + i

                ' Items are added per cell, so each new row gets its own list of the names
                ' MDB_Daten_Steif(j, 1) for j from 1 to the count in MDB_Daten_Steif(0, 0). The
                ' cast requires column 1 to be a combo box column.
                For j = 1 To MDB_Daten_Steif(0, 0) Step 1
                    CType(F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(AnzZeilen_alt + i - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(MDB_Daten_Steif(j, 1))
                Next j

                ' The number and material cells are filled by code, the number here and the
                ' material by Mod_Konstruktion_MatKennung_setzen, so they are locked against
                ' editing.
                F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(AnzZeilen_alt + i - 1).Cells(0).ReadOnly = True
                F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(AnzZeilen_alt + i - 1).Cells(2).ReadOnly = True

            Next i

        End If

    End Sub

    ''' <summary>
    ''' Derives each row's material code from its chosen name and colours that cell. temp_index 1
    ''' works on the layer dialog, 2 works on the model dialog's sub-layer grid, and any other value
    ''' does nothing. Rows with no name are skipped and keep their material cell as it was.
    ''' </summary>
    Public Sub Mod_Konstruktion_MatKennung_setzen(temp_index As Integer)

        Dim AnzZeilen As Integer
        Dim i As Integer
        Dim Text_Steif_Mat As String
        Dim temp_Mat As String

        If temp_index = 1 Then
            'Aufbau Stand.- und Kundenmodul
            AnzZeilen = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.RowCount
            If AnzZeilen = 0 Then
                Exit Sub
            End If

            For i = 1 To AnzZeilen Step 1
                If F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(1).Value <> Nothing Then
                    Text_Steif_Mat = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(1).Value
                    ' The scan does not stop at a match, so if a name appears more than once in
                    ' the table, the last matching row sets the material. A name missing from the
                    ' table leaves cell 2 unchanged.
                    For j = 1 To MDB_Daten_Steif(0, 0) Step 1
                        If MDB_Daten_Steif(j, 1) = Text_Steif_Mat Then
                            F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(2).Value = MDB_Daten_Steif(j, 2)
                            temp_Mat = MDB_Daten_Steif(j, 2)
                            ' Mat_Color maps the material code to the cell's background colour.
                            F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Mat)
                        End If
                    Next
                End If
            Next
        End If

        ' Applies the same lookup to the sub-layer grid of F_Berechnungsmodell.
        If temp_index = 2 Then
            'Modell in Stand.- und Kundenmodul
            AnzZeilen = F_Berechnungsmodell.DataGrid_Subschichten.RowCount
            If AnzZeilen = 0 Then
                Exit Sub
            End If

            For i = 1 To AnzZeilen Step 1
                If F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value <> Nothing Then
                    Text_Steif_Mat = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value
                    For j = 1 To MDB_Daten_Steif(0, 0) Step 1
                        If MDB_Daten_Steif(j, 1) = Text_Steif_Mat Then
                            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = MDB_Daten_Steif(j, 2)
                            temp_Mat = MDB_Daten_Steif(j, 2)
                            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = Mat_Color(temp_Mat)
                        End If
                    Next
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Validates the layer dialog in a fixed order and stops at the first failure, reporting its
    ''' error code through E_RDO_RSO_Error and setting Prog_Abort to 1. Prog_Abort is only ever set
    ''' here, never cleared.
    ''' </summary>
    Public Sub Mod_Konstruktion_prüfen()

        '*** Es sollen drei unterschiedliche Funktionen überprüft werden: 
        '*** Anzahl an Schichten and Befestiung >= 2, Befestigungsschichten aufsteigend anordnen, Steifigkeitsmodul vollständig
        '*** Existiert ein Boden
        '*** kein Schichtenverbund nach Basis

        '*** Überprüfung 1: Anzahl an Befestigung >= 1, Befestigungsschichten aufsteigend anordnen, Material des Aufbaus aus Datenbank?
        Dim AnzZeilen As Integer = CInt(F_Konstruktionsaufbau.Mod_num_anzBef.Value)

        ' The count comes from the number control, not the grid's row count; fewer than two layers
        ' fail with code 211.
        If AnzZeilen < 2 Then
            E_RDO_RSO_Error(211, Prog_SPN_index)
            Prog_Abort = 1
            Exit Sub
        End If

        ' Renumbers column 0 as 1 to n before any other check, so the numbers are set even when a
        ' later check fails.
        For i = 1 To AnzZeilen Step 1
            F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(0).Value = i
        Next

        For i = 1 To AnzZeilen Step 1
            ' CStr turns an empty cell into an empty string, which equals Nothing in a VB string
            ' comparison, so any layer without a chosen name fails with 212.
            If CStr(F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(1).Value) = Nothing Then
                E_RDO_RSO_Error(212, Prog_SPN_index)
                Prog_Abort = 1
                Exit Sub
            End If
        Next

        Dim temp_Mat As String = ""
        ' Only the last layer is looked up here; the first table row whose name matches gives its
        ' material, and Exit For stops the scan there.
        Dim Text_Steif_Mat As String = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(AnzZeilen - 1).Cells(1).Value
        For j = 1 To MDB_Daten_Steif(0, 0) Step 1
            If MDB_Daten_Steif(j, 1) = Text_Steif_Mat Then
                temp_Mat = MDB_Daten_Steif(j, 2)
                Exit For
            End If
        Next

        ' The last layer must resolve to material "Boden". A name not found in the table leaves
        ' temp_Mat empty and also fails with 218.
        If temp_Mat = "" Or temp_Mat <> "Boden" Then
            E_RDO_RSO_Error(218, Prog_SPN_index)
            Prog_Abort = 1
            Exit Sub
        End If

        ' Thickness in column 3 is checked only for layers 1 to n-2, so neither the bottom layer
        ' nor the one directly above it is tested. With n = 5, rows 1, 2 and 3 are checked; with n
        ' = 2, none are. Any value that Str2Val turns into 0 or less fails with 213.
        For i = 1 To AnzZeilen - 2 Step 1
            If Str2Val(F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(3).Value) <= 0 Then
                E_RDO_RSO_Error(213, Prog_SPN_index)
                Prog_Abort = 1
                Exit Sub
            End If
        Next

        ' Every joint row from 1 to n-1 needs a bond choice, or the check fails with code 214.
        For i = 1 To AnzZeilen - 1 Step 1
            If CStr(F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value) = Nothing Then
                E_RDO_RSO_Error(214, Prog_SPN_index)
                Prog_Abort = 1
                Exit Sub
            End If
        Next


    End Sub

    ''' <summary>
    ''' Writes the dialog's layers back to the main form for the standard structure and stores their
    ''' count in Prog_Aufbau(0, 1), which Mod_Konstruktion_laden reads the next time it runs.
    ''' </summary>
    Public Sub Mod_Konstruktion_uebernehmen()

        If Prog_Tool_Status <= 3 Or Prog_Tool_Status = 13 Then '*** Standardaufbau

            ' Clearing both main grids before resizing discards all old rows, so nothing from a
            ' longer earlier structure remains.
            F_RDO_Main.DataGrid_KAufbau.RowCount = 0
            F_RDO_Main.DataGrid_Schichtenverbund.RowCount = 0
            Dim Anz As Integer = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.RowCount
            F_RDO_Main.DataGrid_KAufbau.RowCount = Anz
            ' With a single layer, the bond grid stays at the 0 rows set by the reset above.
            If Anz > 1 Then
                F_RDO_Main.DataGrid_Schichtenverbund.RowCount = Anz - 1
            End If
            Prog_Aufbau(0, 1) = Anz

            Dim temp_Mat As String
            For i As Integer = 1 To Anz Step 1
                F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(0).Value
                F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(1).Value
                F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(2).Value

                ' A missing material code is looked up again from the layer name. As in
                ' Mod_Konstruktion_MatKennung_setzen, the last matching table row wins, and with
                ' no match the cell keeps an empty value.
                temp_Mat = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
                If temp_Mat = "" Then
                    For j = 1 To MDB_Daten_Steif(0, 0) Step 1
                        If MDB_Daten_Steif(j, 1) = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value Then
                            temp_Mat = MDB_Daten_Steif(j, 2)
                        End If
                    Next
                    F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp_Mat
                End If

                F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = F_Konstruktionsaufbau.Mod_DataGrid_Schichten.Rows(i - 1).Cells(3).Value

                If i < Anz Then
                    F_RDO_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = F_Konstruktionsaufbau.Mod_DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value
                End If

            Next i

        End If

    End Sub

    ''' <summary>
    ''' Copies the main form's sub-layer rows into the model dialog, rebuilds their material colours
    ''' and shows the dialog modally. Only cells 1 to 6 are copied; column 0, the row number, is not
    ''' written here.
    ''' </summary>
    Public Sub Mod_BerModell_laden()

        F_Berechnungsmodell.Num_Anz_SubSchichten.Value = 0
        F_Berechnungsmodell.DataGrid_Subschichten.RowCount = 0
        Dim temp_Anz As Integer = F_RDO_Main.DataGrid_Subschichten.RowCount

        If temp_Anz > 0 Then
            F_Berechnungsmodell.Num_Anz_SubSchichten.Value = temp_Anz
        End If

        ' As in Mod_Konstruktion_laden, this loop indexes DataGrid_Subschichten rows without
        ' setting that grid's row count, so the grid must already hold temp_Anz rows at this
        ' point.
        For i As Integer = 1 To temp_Anz Step 1
            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value = F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value
            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value
            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value = F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value
            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value = F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value
            F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value = F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value
        Next

        ' Cell colours are not copied with the values, so they are rebuilt from the names.
        Mod_Konstruktion_MatKennung_setzen(2)

        F_Berechnungsmodell.ShowDialog()

    End Sub

    ''' <summary>
    ''' Resizes the sub-layer grid to Num_Anz_SubSchichten, keeping existing rows and preparing the
    ''' appended ones as Mod_Konstruktion_Schichtanzahl_aendern does, but without a bond grid. It
    ''' returns without changing anything while MDB_Name is empty, because the combo lists come from
    ''' the stiffness table.
    ''' </summary>
    Public Sub Mod_BerModell_Schichtanzahl_aendern()

        If MDB_Name = "" Then
            '*** noch kein Steifigkeitsmodul definiert
            Exit Sub
        End If

        Dim j As Integer
        Dim AnzZeilen_alt As Integer = F_Berechnungsmodell.DataGrid_Subschichten.RowCount
        Dim AnzZeilen_neu As Integer = CInt(F_Berechnungsmodell.Num_Anz_SubSchichten.Value)

        If AnzZeilen_neu = 0 Then
            F_Berechnungsmodell.DataGrid_Subschichten.RowCount = 0
            Exit Sub
        End If

        Dim Delta_Zeilen As Integer = AnzZeilen_neu - AnzZeilen_alt

        If Delta_Zeilen <= 0 Then
            '*** Anzahl an Befestigungsschichten nimmt ab
            F_Berechnungsmodell.DataGrid_Subschichten.RowCount = AnzZeilen_neu
        Else
            '*** Anzahl an Befestigungsschichten steigt 
            F_Berechnungsmodell.DataGrid_Subschichten.RowCount = AnzZeilen_neu
            ' For example, going from 3 to 5 rows appends rows numbered 4 and 5, each with its own
            ' list of table names and with locked number and material cells.
            For i As Integer = 1 To Delta_Zeilen Step 1

                F_Berechnungsmodell.DataGrid_Subschichten.Rows(AnzZeilen_alt + i - 1).Cells(0).Value = AnzZeilen_alt + i

                For j = 1 To MDB_Daten_Steif(0, 0) Step 1
                    CType(F_Berechnungsmodell.DataGrid_Subschichten.Rows(AnzZeilen_alt + i - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(MDB_Daten_Steif(j, 1))
                Next j

                F_Berechnungsmodell.DataGrid_Subschichten.Rows(AnzZeilen_alt + i - 1).Cells(0).ReadOnly = True
                F_Berechnungsmodell.DataGrid_Subschichten.Rows(AnzZeilen_alt + i - 1).Cells(2).ReadOnly = True

            Next i
        End If

    End Sub

    ''' <summary>
    ''' Copies all seven columns of the model dialog back to the main form's sub-layer grid. Unlike
    ''' Mod_Konstruktion_uebernehmen, status 3 is excluded: only statuses up to 2, and 13, copy
    ''' anything.
    ''' </summary>
    Public Sub Mod_BerModell_uebernehmen()

        If Prog_Tool_Status <= 2 Or Prog_Tool_Status = 13 Then '*** Standardaufbau

            F_RDO_Main.DataGrid_Subschichten.RowCount = 0
            Dim Anz As Integer = F_Berechnungsmodell.DataGrid_Subschichten.RowCount
            F_RDO_Main.DataGrid_Subschichten.RowCount = Anz

            For i As Integer = 1 To Anz Step 1
                F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value
                F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value
                F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
                F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value
                F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value
                F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value
                F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value = F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value
            Next

        End If

    End Sub

    ''' <summary>
    ''' Builds the sub-layer model from a layer array whose columns are 1 number, 2 name, 3
    ''' material, 4 thickness, 6 bond value and 7 Poisson ratio. Layers of material ADS, ABS or ATS
    ''' that are thicker than their slice size in Prog_Modell_Para_SubSchichten(1), (2) or (3) are
    ''' cut into slices of that size plus a remainder; every other layer is copied whole. Column 5
    ''' of each sub-layer holds the running depth to its bottom. temp_index 0 sends the result to
    ''' the model dialog; otherwise the status picks the target.
    ''' </summary>
    Public Sub Mod_BerModell_generieren(temp_index As Integer, temp_Aufbau(,) As Object, ByRef temp_Aufbau_Sub(,) As Object)

        ' Work array holding sub-layers in rows 1 to 200 and columns 1 to 7; row 0 and column 0
        ' are never written.
        Dim temp_dat_Aufbau_Sub(200, 7) As Object

        Dim temp_SubSchicht_Mat(1, 2) As Object
        Dim temp_SubSchicht_EModul(1, 2) As Object
        Dim temp_SubSchicht_nue(1, 2) As Object

        Dim AnzZeilen As Integer
        Dim i As Integer
        Dim j As Integer
        Dim AnzSubSchichten As Integer

        Dim current_d As Double
        Dim cum_d As Double

        ' For statuses up to 2, and 13, the layer array is rebuilt from the main form's grids.
        ' temp_Aufbau is passed ByVal, so this ReDim replaces only the local reference and the
        ' caller's array is not filled.
        If Prog_Tool_Status <= 2 Or Prog_Tool_Status = 13 Then
            AnzZeilen = F_RDO_Main.DataGrid_KAufbau.RowCount
            ' Layers go in rows 1 to AnzZeilen; row 0 stays empty on this path.
            ReDim temp_Aufbau(AnzZeilen, 7)

            For i = 1 To AnzZeilen

                temp_Aufbau(i, 1) = i
                temp_Aufbau(i, 2) = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value   '* Name Schicht
                temp_Aufbau(i, 3) = F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value   '* Material Schicht
                ' A blank material is filled from the table by layer name, with the last match
                ' winning.
                If temp_Aufbau(i, 3) = "" Then
                    For j = 1 To MDB_Daten_Steif(0, 0) Step 1
                        If MDB_Daten_Steif(j, 1) = temp_Aufbau(i, 2) Then
                            temp_Aufbau(i, 3) = MDB_Daten_Steif(j, 2)
                        End If
                    Next
                End If
                temp_Aufbau(i, 4) = Str2Val(F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value)  '* Dicke Schicht 
                If i < AnzZeilen Then
                    ' Bond text becomes a number: "100 %" gives 0, "abgemindert" gives 0.035, and
                    ' both "0 %" and an empty cell give 1000. Any other text leaves column 6
                    ' unset, and the bottom layer never gets a value.
                    Select Case CStr(F_RDO_Main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value)    '* Shichtenverbund
                        Case "100 %" : temp_Aufbau(i, 6) = 0
                        Case "abgemindert" : temp_Aufbau(i, 6) = 0.035
                        Case "0 %" : temp_Aufbau(i, 6) = 1000
                        Case "" : temp_Aufbau(i, 6) = 1000
                    End Select
                End If
                ' The Poisson ratio is chosen by the material code in the grid's cell 2: 0.35 for
                ' ADS, ABS and ATS, 0.5 for FSS, ToB and Boden, and 0.25 for HGT. Any other code
                ' leaves column 7 unset.
                If F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ADS" Then temp_Aufbau(i, 7) = 0.35  '* Poisson-Zahl
                If F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ABS" Then temp_Aufbau(i, 7) = 0.35  '* Poisson-Zahl
                If F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ATS" Then temp_Aufbau(i, 7) = 0.35  '* Poisson-Zahl
                If F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "FSS" Then temp_Aufbau(i, 7) = 0.5   '* Poisson-Zahl
                If F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "ToB" Then temp_Aufbau(i, 7) = 0.5   '* Poisson-Zahl
                If F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "HGT" Then temp_Aufbau(i, 7) = 0.25   '* Poisson-Zahl
                If F_RDO_Main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = "Boden" Then temp_Aufbau(i, 7) = 0.5  '* Poisson-Zahl

            Next

        End If

        ' For status 3 the caller's temp_Aufbau is used as passed, with its layer count in (0, 0).
        If Prog_Tool_Status = 3 Then '*** Betriebsfestigkeitsnachweis
            ' Slice sizes are set only while the flag in element 0 is still 0: 10 for ADS, 10 for
            ' ABS and 20 for ATS, with elements 4 to 6 set to 0. Later calls keep whatever values
            ' are stored.
            If Prog_Modell_Para_SubSchichten(0) = 0 Then    '*** Berechnung der SubSchichten noch nicht durchgeführt
                Prog_Modell_Para_SubSchichten(0) = 1        '*** Berechnung durchführen
                Prog_Modell_Para_SubSchichten(1) = 10       '*** asphatingebundene Schichten
                Prog_Modell_Para_SubSchichten(2) = 10       '*** ungebundene Schichten
                Prog_Modell_Para_SubSchichten(3) = 20       '*** gebundene Schichten
                Prog_Modell_Para_SubSchichten(4) = 0        '*** frosthebungsempfindliche Schichten
                Prog_Modell_Para_SubSchichten(5) = 0        '*** Sandschicht
                Prog_Modell_Para_SubSchichten(6) = 0        '*** Geogitter
            End If
            AnzZeilen = temp_Aufbau(0, 0)
        End If
        ' Status 19 also uses the caller's array but sets no default slice sizes, so it relies on
        ' whatever Prog_Modell_Para_SubSchichten holds. Any status not handled above leaves
        ' AnzZeilen at 0, so no sub-layers are built.
        If Prog_Tool_Status = 19 Then '*** Bemessung Pflasterdecke
            AnzZeilen = temp_Aufbau(0, 0)
        End If

        ' AnzSubSchichten counts the sub-layers written so far and is also the row index of the
        ' last one.
        AnzSubSchichten = 0
        For i = 1 To AnzZeilen Step 1
            If temp_Aufbau(i, 3) = "ADS" Then
                ' A slice size of 0 turns slicing off for this material, and a layer no thicker
                ' than the size is kept whole. With size 10, a thickness of 10 gives one sub-layer
                ' and 10.5 gives two.
                If Prog_Modell_Para_SubSchichten(1) <> 0 AndAlso temp_Aufbau(i, 4) > Prog_Modell_Para_SubSchichten(1) Then
                    cum_d = 0

                    '*** Hinzufügen neue Subschichtausgangswerte
                    AnzSubSchichten = AnzSubSchichten + 1
                    For k As Integer = 1 To 7
                        temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                    Next k
                    ' Column 6 holds the bond to the layer below, so inner slices get 0, the same
                    ' value as "100 %", and only the layer's final slice receives the layer's own
                    ' value after the loop.
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = Prog_Modell_Para_SubSchichten(1)
                    If AnzSubSchichten = 1 Then
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = Prog_Modell_Para_SubSchichten(1)
                    Else
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    End If

                    ' current_d is the thickness still to place, and cum_d is the thickness
                    ' already placed within this layer.
                    current_d = temp_Aufbau(i, 4) - temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    cum_d = temp_dat_Aufbau_Sub(AnzSubSchichten, 4)

                    ' Whole slices are added while more than one slice size remains. Example: with
                    ' thickness 25, size 10 and no sub-layers yet, the first slice is 10 at depth
                    ' 10; the loop adds 10 at depth 20, leaving 5, which is not greater than 10.
                    Do While current_d > Prog_Modell_Para_SubSchichten(1)
                        '*** Hinzufügen neue Subschichtausgangswerte
                        AnzSubSchichten = AnzSubSchichten + 1
                        For k As Integer = 1 To 7
                            temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                        Next k
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = Prog_Modell_Para_SubSchichten(1)
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                        cum_d = cum_d + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                        current_d = temp_Aufbau(i, 4) - cum_d
                    Loop

                    ' The remainder becomes a thinner last slice; in the example, 5 at depth 25,
                    ' for three sub-layers. With thickness 20 the loop adds nothing, since 10 is
                    ' not greater than 10, and the remaining 10 forms the second slice.
                    If current_d > 0 Then
                        '*** Hinzufügen neue Subschichtausgangswerte
                        AnzSubSchichten = AnzSubSchichten + 1
                        For k As Integer = 1 To 7
                            temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                        Next k
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = current_d
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    End If

                    ' Whichever slice came last carries the original layer's bond value.
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = temp_Aufbau(i, 6)

                Else
                    '*** Hinzufügen neue Subschichtausgangswerte
                    AnzSubSchichten = AnzSubSchichten + 1
                    ' A layer kept whole is copied with its own bond value and thickness, and its
                    ' depth is the previous depth plus its thickness.
                    For k As Integer = 1 To 7
                        temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                    Next k
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = temp_Aufbau(i, 4)
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                End If
            End If

            ' ABS layers are sliced the same way, using the size in element 2.
            If temp_Aufbau(i, 3) = "ABS" Then
                If Prog_Modell_Para_SubSchichten(2) <> 0 AndAlso temp_Aufbau(i, 4) > Prog_Modell_Para_SubSchichten(2) Then
                    cum_d = 0

                    '*** Hinzufügen neue Subschichtausgangswerte
                    AnzSubSchichten = AnzSubSchichten + 1
                    For k As Integer = 1 To 7
                        temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                    Next k
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = Prog_Modell_Para_SubSchichten(2)
                    If AnzSubSchichten = 1 Then
                        ' The first slice gets its own slice size as depth.
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = Prog_Modell_Para_SubSchichten(2)
                    Else
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    End If

                    current_d = temp_Aufbau(i, 4) - temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    cum_d = temp_dat_Aufbau_Sub(AnzSubSchichten, 4)

                    Do While current_d > Prog_Modell_Para_SubSchichten(2)
                        '*** Hinzufügen neue Subschichtausgangswerte
                        AnzSubSchichten = AnzSubSchichten + 1
                        For k As Integer = 1 To 7
                            temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                        Next k
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = Prog_Modell_Para_SubSchichten(2)
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                        cum_d = cum_d + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                        current_d = temp_Aufbau(i, 4) - cum_d
                    Loop

                    If current_d > 0 Then
                        '*** Hinzufügen neue Subschichtausgangswerte
                        AnzSubSchichten = AnzSubSchichten + 1
                        For k As Integer = 1 To 7
                            temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                        Next k
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = current_d
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    End If

                    temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = temp_Aufbau(i, 6)

                Else
                    '*** Hinzufügen neue Subschichtausgangswerte
                    AnzSubSchichten = AnzSubSchichten + 1
                    For k As Integer = 1 To 7
                        temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                    Next k
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = temp_Aufbau(i, 4)
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                End If
            End If

            ' ATS layers are sliced the same way, using the size in element 3, which is 20 under
            ' the status 3 default.
            If temp_Aufbau(i, 3) = "ATS" Then
                If Prog_Modell_Para_SubSchichten(3) <> 0 AndAlso temp_Aufbau(i, 4) > Prog_Modell_Para_SubSchichten(3) Then
                    cum_d = 0

                    AnzSubSchichten = AnzSubSchichten + 1
                    For k As Integer = 1 To 7
                        temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                    Next k
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = Prog_Modell_Para_SubSchichten(3)
                    If AnzSubSchichten = 1 Then
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = Prog_Modell_Para_SubSchichten(3)
                    Else
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    End If

                    current_d = temp_Aufbau(i, 4) - temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    cum_d = temp_dat_Aufbau_Sub(AnzSubSchichten, 4)

                    Do While current_d > Prog_Modell_Para_SubSchichten(3)
                        AnzSubSchichten = AnzSubSchichten + 1
                        For k As Integer = 1 To 7
                            temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                        Next k
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = Prog_Modell_Para_SubSchichten(3)
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                        cum_d = cum_d + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                        current_d = temp_Aufbau(i, 4) - cum_d
                    Loop

                    If current_d > 0 Then
                        AnzSubSchichten = AnzSubSchichten + 1
                        For k As Integer = 1 To 7
                            temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                        Next k
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = 0
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = current_d
                        temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                    End If

                    temp_dat_Aufbau_Sub(AnzSubSchichten, 6) = temp_Aufbau(i, 6)

                Else
                    AnzSubSchichten = AnzSubSchichten + 1
                    For k As Integer = 1 To 7
                        temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                    Next k
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = temp_Aufbau(i, 4)
                    temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                End If
            End If

            ' Any other material, including Boden, is copied whole with all seven columns and
            ' keeps its bond value and thickness.
            If temp_Aufbau(i, 3) <> "ATS" And temp_Aufbau(i, 3) <> "ABS" And temp_Aufbau(i, 3) <> "ADS" Then
                AnzSubSchichten = AnzSubSchichten + 1
                For k As Integer = 1 To 7
                    temp_dat_Aufbau_Sub(AnzSubSchichten, k) = temp_Aufbau(i, k)
                Next k
                temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = temp_dat_Aufbau_Sub(AnzSubSchichten - 1, 5) + temp_dat_Aufbau_Sub(AnzSubSchichten, 4)
                temp_dat_Aufbau_Sub(AnzSubSchichten, 1) = AnzSubSchichten
            End If
            ' The structure's last layer has its thickness and depth set to 0 after the depth was
            ' computed; if that layer was sliced, only its final slice is zeroed.
            If i = AnzZeilen Then
                temp_dat_Aufbau_Sub(AnzSubSchichten, 4) = 0
                temp_dat_Aufbau_Sub(AnzSubSchichten, 5) = 0
            End If
        Next i

        ' temp_index 0 fills the model dialog and sets the count first. The rows written below
        ' must exist by then, the same precondition as in Mod_BerModell_laden, and column 0 is not
        ' written on this path.
        If temp_index = 0 Then
            F_Berechnungsmodell.Num_Anz_SubSchichten.Value = AnzSubSchichten
            For i = 1 To AnzSubSchichten Step 1
                F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value = temp_dat_Aufbau_Sub(i, 2)
                F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = temp_dat_Aufbau_Sub(i, 3)
                F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = temp_dat_Aufbau_Sub(i, 4)
                F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value = temp_dat_Aufbau_Sub(i, 5)
                F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value = temp_dat_Aufbau_Sub(i, 6)
                F_Berechnungsmodell.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value = temp_dat_Aufbau_Sub(i, 7)
            Next
            ' Rebuilds the material colours for the rows just written.
            Mod_Konstruktion_MatKennung_setzen(2)
        Else
            ' For statuses up to 2, and 13, the result replaces the main form's sub-layer grid in
            ' all seven columns, including the number in column 0.
            If Prog_Tool_Status <= 2 Or Prog_Tool_Status = 13 Then
                'Kein Neuberechnen der Subschichten notwendig für Vers.modul 1020 und Kundenmodul 
                F_RDO_Main.DataGrid_Subschichten.RowCount = AnzSubSchichten
                For i = 1 To AnzSubSchichten Step 1
                    F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value = temp_dat_Aufbau_Sub(i, 1)
                    F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value = temp_dat_Aufbau_Sub(i, 2)
                    F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = temp_dat_Aufbau_Sub(i, 3)
                    F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = temp_dat_Aufbau_Sub(i, 4)
                    F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value = temp_dat_Aufbau_Sub(i, 5)
                    F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value = temp_dat_Aufbau_Sub(i, 6)
                    F_RDO_Main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value = temp_dat_Aufbau_Sub(i, 7)

                Next
            End If
            ' For status 3 the result goes to temp_Aufbau_Sub, which is passed ByRef so the ReDim
            ' reaches the caller. The count goes in (0, 0), and rows 1 to n hold columns 1 to 7,
            ' the same layout as the input array.
            If Prog_Tool_Status = 3 Then '*** Bemessung Bitumenbefestigung
                ReDim temp_Aufbau_Sub(AnzSubSchichten, 7)
                temp_Aufbau_Sub(0, 0) = AnzSubSchichten
                For i = 1 To AnzSubSchichten Step 1
                    For j = 1 To 7 Step 1
                        temp_Aufbau_Sub(i, j) = temp_dat_Aufbau_Sub(i, j)
                    Next j
                Next i
            End If
            ' Status 19 receives the same output as status 3.
            If Prog_Tool_Status = 19 Then '*** Bemessung Pflasterdecke
                ReDim temp_Aufbau_Sub(AnzSubSchichten, 7)
                temp_Aufbau_Sub(0, 0) = AnzSubSchichten
                For i = 1 To AnzSubSchichten Step 1
                    For j = 1 To 7 Step 1
                        temp_Aufbau_Sub(i, j) = temp_dat_Aufbau_Sub(i, j)
                    Next j
                Next i
            End If
        End If

    End Sub


End Module
