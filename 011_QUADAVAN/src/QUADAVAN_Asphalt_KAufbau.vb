' Moves a pavement layer structure between the layer grids of two forms (F_RDO_Asphalt_main_ and
' F_RSO_Asphalt_det_) and the shared array Prog_Aufbau, whose row 0 holds counts and whose later
' rows hold one layer or sub-layer each. The two ..._Konstruktion_fertig entry points run in a
' fixed order. They fill the layer grid and draw a preview bitmap, then derive bond and per-class
' values. AD_Mod_SubSModell_generieren then splits the layers into sub-layers, and the sub-layer
' grid becomes the content of Prog_Aufbau. QUADAVAN_Asphalt_Aufbau_laden runs the other way,
' merging stored sub-layers back into layers. Several methods reallocate Prog_Aufbau, so whichever
' ran last decides whether its rows are layers or sub-layers, and readers rely on row 0 column 0
' for the row count.
Imports AD_0
Imports AD_Grafik

Module QUADAVAN_Asphalt_KAufbau

    ''' <summary>
    ''' Builds the full structure from temp_Aufbau, whose row 0 column 1 holds the layer count and
    ''' whose rows 1 onward hold number, designation, class, thickness and bond text in columns 1 to
    ''' 5. The grid is filled and the second-to-last thickness adjusted first. The array is then
    ''' rebuilt from that grid, sub-layers are generated, copied and taken over, and the minimum
    ''' thicknesses are checked. A count of 0 or less leaves every grid and Prog_Aufbau untouched.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Konstruktion_fertig(ByRef temp_Aufbau(,) As Object, ByRef F_RDO_Asphalt_main As F_RDO_Asphalt_main_)
        Dim I_SZ As Integer
        ' temp_dummy receives the generated sub-layers; only its row 0 column 0 count and columns
        ' 1 to 7 of the following rows are read back.
        Dim temp_dummy(1, 7)
        I_SZ = CInt(temp_Aufbau(0, 1))
        If I_SZ > 0 Then
            QUADAVAN_Asphalt_Konstruktion_uebernehmen(temp_Aufbau, F_RDO_Asphalt_main)
            QUADAVAN_Asphalt_Bef_Aufbau_darstellen(1, F_RDO_Asphalt_main)

            ' A first element of 0 marks the sub-layer parameters as unset, so the default set is
            ' written only then and parameters already set are kept.
            If Prog_Modell_Para_SubSchichten(0) = 0 Then
                Prog_Modell_Para_SubSchichten(0) = 1
                Prog_Modell_Para_SubSchichten(1) = 10
                Prog_Modell_Para_SubSchichten(2) = 10
                Prog_Modell_Para_SubSchichten(3) = 20
                Prog_Modell_Para_SubSchichten(4) = 0
                Prog_Modell_Para_SubSchichten(5) = 0

                Prog_Modell_Para_SubSchichten(6) = 0
            End If
            ' The count is read again from the grid, not from the input, because the grid now
            ' carries the values written by QUADAVAN_Asphalt_Konstruktion_uebernehmen, including
            ' the recomputed second-to-last thickness.
            I_SZ = F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
            ' ReDim on the ByRef parameter replaces the caller's array, so afterwards the caller
            ' sees numeric bond values in column 6, and column 5 stays empty.
            ReDim temp_Aufbau(I_SZ, 7)
            temp_Aufbau(0, 0) = I_SZ
            temp_Aufbau(0, 1) = I_SZ

            For I_LF = 1 To I_SZ
                temp_Aufbau(I_LF, 1) = I_LF
                temp_Aufbau(I_LF, 2) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value
                temp_Aufbau(I_LF, 3) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value

                ' An empty class is looked up by designation in MDB_Daten_Steif; the loop does not
                ' stop at a match, so with duplicate designations the last matching row wins, and
                ' with no match the class stays empty.
                If temp_Aufbau(I_LF, 3) = "" Then
                    For I_LF2 = 1 To Mod_3.MDB_Daten_Steif(0, 0)
                        If Mod_3.MDB_Daten_Steif(I_LF2, 1) = temp_Aufbau(I_LF, 2) Then
                            temp_Aufbau(I_LF, 3) = Mod_3.MDB_Daten_Steif(I_LF2, 2)
                        End If
                    Next I_LF2
                End If


                temp_Aufbau(I_LF, 4) = Str2Val(F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value)

                ' The bond grid has one row fewer than the layer grid, so the last layer gets no
                ' bond value. "100 %" maps to 0, "abgemindert" to 0.035, and "0 %" or an empty
                ' cell both map to 1000; any other text leaves column 6 empty.
                If I_LF < I_SZ Then
                    Select Case CStr(F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value)
                        Case "100 %"
                            temp_Aufbau(I_LF, 6) = 0
                        Case "abgemindert"
                            temp_Aufbau(I_LF, 6) = 0.035
                        Case "0 %"
                            temp_Aufbau(I_LF, 6) = 1000
                        Case ""
                            temp_Aufbau(I_LF, 6) = 1000
                    End Select
                End If
                ' Column 7 is set by class: ADS, ABS and ATS give 0.35, FSS, ToB and Boden give
                ' 0.5, HGT gives 0.25, and any other class leaves it empty. These tests read the
                ' grid cell, not column 3, so a class filled in from MDB_Daten_Steif above is not
                ' seen here.
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ADS" Then
                    temp_Aufbau(I_LF, 7) = 0.35
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ABS" Then
                    temp_Aufbau(I_LF, 7) = 0.35
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ATS" Then
                    temp_Aufbau(I_LF, 7) = 0.35
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "FSS" Then
                    temp_Aufbau(I_LF, 7) = 0.5
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ToB" Then
                    temp_Aufbau(I_LF, 7) = 0.5
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "HGT" Then
                    temp_Aufbau(I_LF, 7) = 0.25
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "Boden" Then
                    temp_Aufbau(I_LF, 7) = 0.5
                End If
            Next I_LF
            ' The generator reads the layers, the parameter set and the numeric bond values, and
            ' writes its result into temp_dummy.
            AD_Modell.AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(temp_Aufbau, temp_dummy, Prog_Modell_Para_SubSchichten)
            ' The generated count sizes the sub-layer grid before its rows are written; columns 1
            ' to 7 of each generated row go to cells 0 to 6.
            F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount = temp_dummy(0, 0)
            For I_LF = 1 To temp_dummy(0, 0)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(0).Value = temp_dummy(I_LF, 1)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(1).Value = temp_dummy(I_LF, 2)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value = temp_dummy(I_LF, 3)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = temp_dummy(I_LF, 4)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(4).Value = temp_dummy(I_LF, 5)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(5).Value = temp_dummy(I_LF, 6)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(6).Value = temp_dummy(I_LF, 7)
            Next I_LF
            ' The take-over replaces Prog_Aufbau with the sub-layers and clears computation
            ' points; the minimum-thickness check then works on the layer grid, which still holds
            ' whole layers.
            QUADAVAN_Asphalt_SubSModell_uebernehmen(F_RDO_Asphalt_main)
            QUADAVAN_Asphalt_MinDicke_pruefen(F_RDO_Asphalt_main)
        End If
    End Sub

    ''' <summary>
    ''' Writes each input layer into the layer grid, the bond grid and a freshly allocated
    ''' Prog_Aufbau, so any earlier content of Prog_Aufbau is lost. Column 5 of the input appears as
    ''' bond text in the grid but is not stored in Prog_Aufbau. Finally the second-to-last layer's
    ''' thickness is fitted to the total from TextBox_Dicke_OBB.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Konstruktion_uebernehmen(ByRef temp_Aufbau(,) As Object, ByRef F_RDO_Asphalt_main As F_RDO_Asphalt_main_)
        Dim I_SZ As Integer
        Dim D_OBB As Double
        Dim D_OB As Double
        Dim S_Mat As String

        I_SZ = temp_Aufbau(0, 1)
        F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount = I_SZ
        ' With a single layer there is no interface, and the bond grid's row count is left as it
        ' was.
        If I_SZ > 1 Then
            F_RDO_Asphalt_main.DataGrid_Schichtenverbund.RowCount = I_SZ - 1
        End If
        ReDim Prog_Aufbau(I_SZ, 7)
        For I_LF = 1 To I_SZ
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(0).Value = temp_Aufbau(I_LF, 1)
            Prog_Aufbau(I_LF, 1) = temp_Aufbau(I_LF, 1)

            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value = temp_Aufbau(I_LF, 2)
            Prog_Aufbau(I_LF, 2) = temp_Aufbau(I_LF, 2)

            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = temp_Aufbau(I_LF, 3)
            Prog_Aufbau(I_LF, 3) = temp_Aufbau(I_LF, 3)
            S_Mat = temp_Aufbau(I_LF, 3)
            ' Mat_Color supplies the background colour of the class cell for the given class text.
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)

            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = temp_Aufbau(I_LF, 4)
            Prog_Aufbau(I_LF, 4) = Str2Val(temp_Aufbau(I_LF, 4))

            ' A Boden layer has no thickness of its own: its cell is blanked and 0 is stored, so
            ' it adds nothing to sums over column 4.
            If temp_Aufbau(I_LF, 3) = "Boden" Then
                F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = ""
                Prog_Aufbau(I_LF, 4) = 0
            End If
            If I_LF < I_SZ Then
                F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = temp_Aufbau(I_LF, 5)
            End If
        Next I_LF
        Prog_Aufbau(0, 0) = I_SZ
        Prog_Aufbau(0, 1) = I_SZ
        ' The text box value is multiplied by 10 to compare with the layer thicknesses; an empty
        ' or zero entry falls back to 800 and the box shows 80.
        D_OBB = Str2Val(F_RDO_Asphalt_main.TextBox_Dicke_OBB.Text) * 10
        If D_OBB = 0 Then
            D_OBB = 800
            F_RDO_Asphalt_main.TextBox_Dicke_OBB.Text = "80"
        End If
        D_OB = 0
        ' Sums only layers 1 to I_SZ-2, leaving out the second-to-last and the last layer; with
        ' two layers the loop body never runs and the sum stays 0.
        For I_LF = 1 To I_SZ - 2
            D_OB = D_OB + Prog_Aufbau(I_LF, 4)
        Next I_LF


        ' If the second-to-last layer is ATS, or the layers above reach the total, its entered
        ' thickness is kept and the text box is recomputed from the sum. Otherwise that layer takes
        ' what remains of the total. Example: total 800 and layers above summing to 340 give 460. A
        ' single layer has no such layer.
        If I_SZ > 1 Then
            If Prog_Aufbau(I_SZ - 1, 3) = "ATS" Or D_OB >= D_OBB Then
                F_RDO_Asphalt_main.TextBox_Dicke_OBB.Text = (D_OB + Prog_Aufbau(I_SZ - 1, 4)) / 10
            Else
                Prog_Aufbau(I_SZ - 1, 4) = D_OBB - D_OB
                ' Only in this branch is the total stored, in column 5 of the fitted layer.
                Prog_Aufbau(I_SZ - 1, 5) = D_OBB
            End If
            ' Grid row I_SZ-2 is the second-to-last layer, so the grid shows the kept or fitted
            ' thickness; QUADAVAN_Asphalt_Konstruktion_fertig rebuilds its array from this cell.
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_SZ - 2).Cells(3).Value = Prog_Aufbau(I_SZ - 1, 4)
        End If


    End Sub

    ''' <summary>
    ''' Draws the layer grid as a bitmap with AD_Grafik_Bef_Aufbau, passing the row count in row 0
    ''' column 0 and the summed thickness in row 0 column 4. A temp_index of 2 selects drawing mode
    ''' 2, any other value mode 1. Without a structure name the preview is cleared and nothing is
    ''' saved; otherwise the bitmap is saved under the project path and shown.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Bef_Aufbau_darstellen(temp_index As Integer, ByRef F_RDO_Asphalt_main As F_RDO_Asphalt_main_)
        Dim I_SZ As Integer
        Dim a_Aufbau(1, 4)
        Dim d_Verf_Dicke As Double
        Dim bm As Bitmap
        Dim S_PfadOrdner As String
        ' Returns at once when Prog_Aufbau holds no rows, leaving the preview as it was.
        If Prog_Aufbau(0, 0) = 0 Then Exit Sub
        I_SZ = F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
        ReDim a_Aufbau(I_SZ, 4)
        For I_LF = 1 To I_SZ
            a_Aufbau(I_LF, 1) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(0).Value
            a_Aufbau(I_LF, 2) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value
            a_Aufbau(I_LF, 3) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value
            a_Aufbau(I_LF, 4) = Str2Val(F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value)
            ' Thicknesses are summed from the grid text through Str2Val, so the total matches what
            ' the grid shows, not Prog_Aufbau.
            d_Verf_Dicke = d_Verf_Dicke + a_Aufbau(I_LF, 4)
        Next I_LF
        a_Aufbau(0, 0) = I_SZ
        a_Aufbau(0, 4) = d_Verf_Dicke
        If temp_index = 2 Then
            bm = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(a_Aufbau, 2)
        Else
            bm = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(a_Aufbau, 1)
        End If
        S_PfadOrdner = Prog_Projekt_Pfad

        ' The bitmap is drawn even when no name is set, but only a named structure gets it saved
        ' and displayed.
        If Prog_RDO_RSO_Name = "" Then
            F_RDO_Asphalt_main.Picbox_Vorschau.Image = Nothing
            Exit Sub
        Else
            ' The file sits in a folder named after the structure inside RDO under the project
            ' path, with the same name plus .bmp; backslashes are turned into forward slashes
            ' before Bitmap.Save is called.
            S_PfadOrdner = Prog_Projekt_Pfad & "RDO\" & Prog_RDO_RSO_Name & "\" & Prog_RDO_RSO_Name & ".bmp"
        End If
        bm.Save(S_PfadOrdner.Replace("\", "/"))
        F_RDO_Asphalt_main.Picbox_Vorschau.Image = bm
    End Sub

    ''' <summary>
    ''' Makes the sub-layer grid the content of Prog_Aufbau: row 0 column 0 gets the sub-layer count
    ''' and column 1 the layer count. Each sub-layer row takes number, designation, class and four
    ''' numeric values from cells 0 to 6. The grid is then locked for editing, and the computation
    ''' points, the NP grid and element 3 of Prog_RDO_Pruef are reset.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_SubSModell_uebernehmen(ByRef F_RDO_Asphalt_main As F_RDO_Asphalt_main_)
        Dim I_Mat_Count As Integer
        Dim I_SZ_subscht As Integer
        Dim I_SZ As Integer
        Dim S_Mat As String

        I_SZ = F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
        I_SZ_subscht = F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount
        ReDim Prog_Aufbau(I_SZ_subscht, 7)

        Prog_Aufbau(0, 0) = I_SZ_subscht
        Prog_Aufbau(0, 1) = I_SZ

        For I_LF = 1 To I_SZ_subscht
            Prog_Aufbau(I_LF, 1) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(0).Value)
            Prog_Aufbau(I_LF, 2) = F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(1).Value
            Prog_Aufbau(I_LF, 3) = F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value
            ' A missing class is filled from MDB_Daten_Steif in both the array and the grid cell,
            ' so the colour set below matches; the last matching designation wins.
            If Prog_Aufbau(I_LF, 3) = "" Then
                For I_Mat_Count = 1 To Mod_3.MDB_Daten_Steif(0, 0)
                    If Mod_3.MDB_Daten_Steif(I_Mat_Count, 1) = Prog_Aufbau(I_LF, 2) Then
                        Prog_Aufbau(I_LF, 3) = Mod_3.MDB_Daten_Steif(I_Mat_Count, 2)
                        F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value = Prog_Aufbau(I_LF, 3)
                    End If

                Next I_Mat_Count
            End If
            S_Mat = F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value
            F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)


            Prog_Aufbau(I_LF, 4) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value)
            Prog_Aufbau(I_LF, 5) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(4).Value)
            Prog_Aufbau(I_LF, 6) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(5).Value)
            Prog_Aufbau(I_LF, 7) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(6).Value)
            ' Boden sub-layers store thickness 0 and show an empty cell, matching the layer grid.
            If Prog_Aufbau(I_LF, 3) = "Boden" Then
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = ""
                Prog_Aufbau(I_LF, 4) = 0
            End If
        Next I_LF

        F_RDO_Asphalt_main.DataGrid_Subschichten.Enabled = True


        ' Every cell is made read-only while the grid stays enabled.
        For I_LF = 1 To F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount
            For I_LF2 = 1 To F_RDO_Asphalt_main.DataGrid_Subschichten.ColumnCount
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(I_LF2 - 1).ReadOnly = True
            Next I_LF2
        Next I_LF
        ' The reallocated array keeps one empty data row with count 0, so no computation point
        ' survives a new sub-layer model; the NP grid is emptied with it.
        ReDim Prog_BerPunkte(1, 5)
        Prog_BerPunkte(0, 0) = 0
        F_RDO_Asphalt_main.DataGrid_NP.RowCount = 0
        Prog_RDO_Pruef(3) = 0
    End Sub

    ''' <summary>
    ''' Rebuilds the layer grid and bond grid from the sub-layers in Prog_Aufbau by merging runs of
    ''' consecutive sub-layers with the same designation, then redraws the preview and refills the
    ''' sub-layer grid. Example: sub-layers A 40, A 40, B 100 become layer 1 = A 80 and layer 2 = B
    ''' 100, and layer 1's bond is column 6 of sub-layer 2. Adjacent layers with the same
    ''' designation come back as one layer. Prog_Aufbau keeps the sub-layers; only row 0 column 1
    ''' changes.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Aufbau_laden(ByRef F_RDO_Asphalt_main As F_RDO_Asphalt_main_)
        Dim I_Kaufbau As Integer
        Dim a_Aufbau(1, 5)
        Dim S_Mat As String
        Dim I_LF As Integer
        Dim I_LF2 As Integer
        Dim S_Verb As String
        Dim S_Mat_Aufbau As String

        ' With no sub-layers stored nothing is loaded and every grid keeps its content.
        If Prog_Aufbau(0, 0) = 0 Then Exit Sub
        ReDim a_Aufbau(Prog_Aufbau(0, 0), 5)
        S_Mat_Aufbau = Prog_Aufbau(1, 2)
        I_Kaufbau = 1
        ' The first layer copies columns 1 to 4 of the first sub-layer, including its number.
        For I_LF2 = 1 To 4
            a_Aufbau(1, I_LF2) = Prog_Aufbau(1, I_LF2)
        Next I_LF2

        For I_LF = 2 To Prog_Aufbau(0, 0)
            ' Each sub-layer is compared only with the one before it; on a change a new layer
            ' starts, and the previous layer closes with the bond value of its last sub-layer.
            If Prog_Aufbau(I_LF, 2) = Prog_Aufbau(I_LF - 1, 2) Then
                a_Aufbau(I_Kaufbau, 4) = a_Aufbau(I_Kaufbau, 4) + Prog_Aufbau(I_LF, 4)
            Else
                I_Kaufbau = I_Kaufbau + 1
                S_Mat_Aufbau = Prog_Aufbau(I_LF, 2)
                a_Aufbau(I_Kaufbau, 1) = I_Kaufbau
                For I_LF2 = 2 To 4
                    a_Aufbau(I_Kaufbau, I_LF2) = Prog_Aufbau(I_LF, I_LF2)
                Next I_LF2
                ' The bond is set only on a change, so the last layer never gets one.
                a_Aufbau(I_Kaufbau - 1, 5) = Prog_Aufbau(I_LF - 1, 6)

            End If
        Next I_LF
        Prog_Aufbau(0, 1) = I_Kaufbau

        ' Both grids are set to 0 rows first so no rows from an earlier structure remain.
        F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount = 0
        F_RDO_Asphalt_main.DataGrid_Schichtenverbund.RowCount = 0
        F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount = I_Kaufbau
        If I_Kaufbau > 1 Then
            F_RDO_Asphalt_main.DataGrid_Schichtenverbund.RowCount = I_Kaufbau - 1
        End If
        For I_LF = 1 To I_Kaufbau
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(0).Value = a_Aufbau(I_LF, 1)
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value = a_Aufbau(I_LF, 2)
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = a_Aufbau(I_LF, 3)
            S_Mat = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value

            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = a_Aufbau(I_LF, 4)
            ' A thickness of 0, as stored for Boden, shows as an empty cell.
            If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = 0 Then
                F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = ""
            End If
            If I_LF < I_Kaufbau Then
                ' Bond values map back to text as the reverse of
                ' QUADAVAN_Asphalt_Konstruktion_fertig: 0 to "100 %", 0.035 to "abgemindert", 1000
                ' to "0 %", and any other value leaves the cell empty. An empty bond and "0 %"
                ' were both stored as 1000, so both come back as "0 %".
                If a_Aufbau(I_LF, 5) = 0 Then
                    S_Verb = "100 %"
                    F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = S_Verb
                End If
                If a_Aufbau(I_LF, 5) = 0.035 Then
                    S_Verb = "abgemindert"
                    F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = S_Verb
                End If
                If a_Aufbau(I_LF, 5) = 1000 Then
                    S_Verb = "0 %"
                    F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = S_Verb
                End If

            End If
        Next I_LF

        F_RDO_Asphalt_main.DataGrid_KAufbau.Enabled = True

        ' The layer grid stays enabled but every cell becomes read-only, as does the single bond
        ' column below.
        For I_LF = 1 To F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
            For I_LF2 = 1 To F_RDO_Asphalt_main.DataGrid_KAufbau.ColumnCount
                F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(I_LF2 - 1).ReadOnly = True
            Next I_LF2
        Next I_LF

        F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Enabled = True

        For I_LF = 1 To F_RDO_Asphalt_main.DataGrid_Schichtenverbund.RowCount

            F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).ReadOnly = True

        Next I_LF

        ' The total is read from column 5 of the second-to-last sub-layer and divided by 10; with
        ' one sub-layer the index is 0, the header row.
        F_RDO_Asphalt_main.TextBox_Dicke_OBB.Text = Prog_Aufbau(Prog_Aufbau(0, 0) - 1, 5) / 10

        ' The preview is drawn from the layer grid just filled, so it shows merged layers, not
        ' sub-layers.
        QUADAVAN_Asphalt_Bef_Aufbau_darstellen(1, F_RDO_Asphalt_main)

        ' Cleared before resizing so no rows of an earlier model remain.
        F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount = 0
        F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount = Prog_Aufbau(0, 0)

        For I_LF = 1 To Prog_Aufbau(0, 0)

            ' Cell 0 gets the running index, not the stored sub-layer number; cells 1 to 6 take
            ' columns 2 to 7.
            F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(0).Value = I_LF

            For I_LF2 = 2 To 7
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(I_LF2 - 1).Value = Prog_Aufbau(I_LF, I_LF2)
            Next I_LF2
            S_Mat = F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value
            F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)

            ' A zero thickness shows as an empty cell, as in the layer grid.
            If F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = 0 Then
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = ""
            End If
        Next I_LF

        F_RDO_Asphalt_main.DataGrid_Subschichten.Enabled = True


        For I_LF = 1 To F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount
            For I_LF2 = 1 To F_RDO_Asphalt_main.DataGrid_Subschichten.ColumnCount
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(I_LF2 - 1).ReadOnly = True
            Next I_LF2
        Next I_LF

    End Sub

    ''' <summary>
    ''' Checks each layer except the last against a minimum thickness and shows a modal notice for
    ''' each layer that falls short, one after another. The material row is the first match of the
    ''' designation in column 1 of MDB_Daten_Kosten, and its column 5 holds the minimum. The search
    ''' runs over as many rows as MDB_Daten_Steif(0, 0) counts. The notice is German for
    ''' Prog_SPN_index 1, English for 2, and empty for any other value.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_MinDicke_pruefen(ByRef F_RDO_Asphalt_main As F_RDO_Asphalt_main_)
        Dim temp_aufbau(1, 4)
        Dim I_KAufbau As Integer
        Dim I_LF As Integer
        Dim S_Mat As String
        Dim D_Dicke As Double
        Dim I_Mat As Integer
        Dim S_Text As String

        Dim F_Hinweis As New F_AD_Hinweis_

        I_KAufbau = F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
        ReDim temp_aufbau(I_KAufbau, 4)

        For I_LF = 1 To I_KAufbau
            For I_LF2 = 1 To 4
                ' Grid cells 0 to 3 go to columns 1 to 4, so column 2 is the designation and
                ' column 4 the shown thickness.
                temp_aufbau(I_LF, I_LF2) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(I_LF2 - 1).Value
            Next I_LF2
        Next I_LF

        For I_LF = 1 To I_KAufbau - 1
            S_Mat = temp_aufbau(I_LF, 2)
            I_Mat = 0
            For I_LF2 = 1 To Mod_3.MDB_Daten_Steif(0, 0)
                If Mod_3.MDB_Daten_Kosten(I_LF2, 1) = S_Mat Then
                    I_Mat = I_LF2
                    Exit For
                End If
            Next I_LF2
            ' Example: a minimum of 40 with a thickness of 35 shows the notice, a thickness of 40
            ' does not.
            D_Dicke = temp_aufbau(I_LF, 4)
            ' A minimum of 0 means the material has no minimum; a material not found has none either.
            If I_Mat > 0 AndAlso Mod_3.MDB_Daten_Kosten(I_Mat, 5) <> 0 Then
                If D_Dicke < Mod_3.MDB_Daten_Kosten(I_Mat, 5) Then
                    S_Text = ""
                    Select Case Prog_SPN_index
                        Case 1
                            S_Text = "Mindestschichtdicke unterschritten" & vbCrLf
                            S_Text = S_Text & "Schicht-Nr.: " & CStr(I_LF) & vbCrLf
                            S_Text = S_Text & "Material-Bez.: " & S_Mat & vbCrLf
                        Case 2
                            S_Text = "Minimum layer thickness to low" & vbCrLf
                            S_Text = S_Text & "Layer-Nr.: " & CStr(I_LF) & vbCrLf
                            S_Text = S_Text & "Material name: " & S_Mat & vbCrLf
                    End Select
                    ' The same dialog instance is reused; each ShowDialog blocks until it is
                    ' closed.
                    F_Hinweis.TextBox.Text = S_Text
                    F_Hinweis.ShowDialog()
                End If
            End If
        Next I_LF
    End Sub

    ''' <summary>
    ''' Same sequence as QUADAVAN_Asphalt_Konstruktion_fertig for F_RSO_Asphalt_det_, calling the
    ''' RSO counterparts; both must stay in step, and unlike it no minimum-thickness check runs at
    ''' the end.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_Konstruktion_fertig(ByRef temp_Aufbau(,) As Object, ByRef F_RDO_Asphalt_main As F_RSO_Asphalt_det_)
        Dim I_SZ As Integer
        Dim temp_dummy(1, 7)
        I_SZ = CInt(temp_Aufbau(0, 1))
        If I_SZ > 0 Then
            AD_RSO_Asphalt_det_Konstruktion_uebernehmen(temp_Aufbau, F_RDO_Asphalt_main)
            AD_RSO_Asphalt_det_Bef_Aufbau_darstellen(1, F_RDO_Asphalt_main)

            If Prog_Modell_Para_SubSchichten(0) = 0 Then
                Prog_Modell_Para_SubSchichten(0) = 1
                Prog_Modell_Para_SubSchichten(1) = 10
                Prog_Modell_Para_SubSchichten(2) = 10
                Prog_Modell_Para_SubSchichten(3) = 20
                Prog_Modell_Para_SubSchichten(4) = 0
                Prog_Modell_Para_SubSchichten(5) = 0

                Prog_Modell_Para_SubSchichten(6) = 0
            End If
            ' Read again from the grid so the fitted second-to-last thickness is used.
            I_SZ = F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
            ReDim temp_Aufbau(I_SZ, 7)
            temp_Aufbau(0, 0) = I_SZ
            temp_Aufbau(0, 1) = I_SZ

            For I_LF = 1 To I_SZ
                temp_Aufbau(I_LF, 1) = I_LF
                temp_Aufbau(I_LF, 2) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value

                temp_Aufbau(I_LF, 3) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value


                ' Empty class filled from MDB_Daten_Steif, last match winning.
                If temp_Aufbau(I_LF, 3) = "" Then
                    For I_LF2 = 1 To Mod_3.MDB_Daten_Steif(0, 0)
                        If Mod_3.MDB_Daten_Steif(I_LF2, 1) = temp_Aufbau(I_LF, 2) Then
                            temp_Aufbau(I_LF, 3) = Mod_3.MDB_Daten_Steif(I_LF2, 2)
                        End If
                    Next I_LF2
                End If


                temp_Aufbau(I_LF, 4) = Str2Val(F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value)

                If I_LF < I_SZ Then
                    ' Same bond mapping: 0, 0.035, and 1000 for "0 %" or an empty cell.
                    Select Case CStr(F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value)
                        Case "100 %"
                            temp_Aufbau(I_LF, 6) = 0
                        Case "abgemindert"
                            temp_Aufbau(I_LF, 6) = 0.035
                        Case "0 %"
                            temp_Aufbau(I_LF, 6) = 1000
                        Case ""
                            temp_Aufbau(I_LF, 6) = 1000
                    End Select
                End If
                ' Same per-class values as in the RDO version, again tested on the grid cell.
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ADS" Then
                    temp_Aufbau(I_LF, 7) = 0.35
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ABS" Then
                    temp_Aufbau(I_LF, 7) = 0.35
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ATS" Then
                    temp_Aufbau(I_LF, 7) = 0.35
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "FSS" Then
                    temp_Aufbau(I_LF, 7) = 0.5
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "ToB" Then
                    temp_Aufbau(I_LF, 7) = 0.5
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "HGT" Then
                    temp_Aufbau(I_LF, 7) = 0.25
                End If
                If F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = "Boden" Then
                    temp_Aufbau(I_LF, 7) = 0.5
                End If
            Next I_LF
            AD_Modell.AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(temp_Aufbau, temp_dummy, Prog_Modell_Para_SubSchichten)
            ' The generated sub-layers fill the detail form's grid in the same column order.
            F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount = temp_dummy(0, 0)
            For I_LF = 1 To temp_dummy(0, 0)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(0).Value = temp_dummy(I_LF, 1)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(1).Value = temp_dummy(I_LF, 2)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value = temp_dummy(I_LF, 3)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = temp_dummy(I_LF, 4)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(4).Value = temp_dummy(I_LF, 5)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(5).Value = temp_dummy(I_LF, 6)
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(6).Value = temp_dummy(I_LF, 7)
            Next I_LF
            ' The sequence ends with the take-over; the layers are not checked against minimum
            ' thicknesses here.
            AD_RSO_Asphalt_det_SubSModell_uebernehmen(F_RDO_Asphalt_main)
        End If
    End Sub

    ''' <summary>
    ''' Same as QUADAVAN_Asphalt_Konstruktion_uebernehmen for the RSO detail form. The thickness rule
    ''' here must stay in step with it.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_Konstruktion_uebernehmen(ByRef temp_Aufbau(,) As Object, ByRef F_RDO_Asphalt_main As F_RSO_Asphalt_det_)
        Dim I_SZ As Integer
        Dim D_OBB As Double
        Dim D_OB As Double
        Dim S_Mat As String

        I_SZ = temp_Aufbau(0, 1)
        F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount = I_SZ
        If I_SZ > 1 Then
            F_RDO_Asphalt_main.DataGrid_Schichtenverbund.RowCount = I_SZ - 1
        End If
        ReDim Prog_Aufbau(I_SZ, 7)
        For I_LF = 1 To I_SZ
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(0).Value = temp_Aufbau(I_LF, 1)
            Prog_Aufbau(I_LF, 1) = temp_Aufbau(I_LF, 1)

            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value = temp_Aufbau(I_LF, 2)
            Prog_Aufbau(I_LF, 2) = temp_Aufbau(I_LF, 2)

            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value = temp_Aufbau(I_LF, 3)
            Prog_Aufbau(I_LF, 3) = temp_Aufbau(I_LF, 3)
            S_Mat = temp_Aufbau(I_LF, 3)
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)

            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = temp_Aufbau(I_LF, 4)
            Prog_Aufbau(I_LF, 4) = Str2Val(temp_Aufbau(I_LF, 4))

            If temp_Aufbau(I_LF, 3) = "Boden" Then
                F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value = ""
                Prog_Aufbau(I_LF, 4) = 0
            End If
            If I_LF < I_SZ Then
                F_RDO_Asphalt_main.DataGrid_Schichtenverbund.Rows(I_LF - 1).Cells(0).Value = temp_Aufbau(I_LF, 5)
            End If
        Next I_LF
        Prog_Aufbau(0, 0) = I_SZ
        Prog_Aufbau(0, 1) = I_SZ
        ' Same default: 0 or an empty box gives 800 and the text 80.
        D_OBB = Str2Val(F_RDO_Asphalt_main.TextBox_Dicke_OBB.Text) * 10
        If D_OBB = 0 Then
            D_OBB = 800
            F_RDO_Asphalt_main.TextBox_Dicke_OBB.Text = "80"
        End If
        D_OB = 0
        ' Same partial sum over layers 1 to I_SZ-2.
        For I_LF = 1 To I_SZ - 2
            D_OB = D_OB + Prog_Aufbau(I_LF, 4)
        Next I_LF


        ' An ATS layer, or one below layers that reach the total, keeps its thickness and recomputes
        ' the text box. Any other layer fills the remaining total, for example 800 - 340 = 460. A
        ' single layer has no layer to fill.
        If I_SZ > 1 Then
            If Prog_Aufbau(I_SZ - 1, 3) = "ATS" Or D_OB >= D_OBB Then
                F_RDO_Asphalt_main.TextBox_Dicke_OBB.Text = (D_OB + Prog_Aufbau(I_SZ - 1, 4)) / 10
            Else
                Prog_Aufbau(I_SZ - 1, 4) = D_OBB - D_OB
                Prog_Aufbau(I_SZ - 1, 5) = D_OBB
            End If
            ' Writes the kept or fitted thickness back to grid row I_SZ-2.
            F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_SZ - 2).Cells(3).Value = Prog_Aufbau(I_SZ - 1, 4)
        End If


    End Sub

    ''' <summary>
    ''' Same as QUADAVAN_Asphalt_Bef_Aufbau_darstellen for F_RSO_Asphalt_det_, including the bitmap
    ''' path inside the RDO folder.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_Bef_Aufbau_darstellen(temp_index As Integer, ByRef F_RDO_Asphalt_main As F_RSO_Asphalt_det_)
        Dim I_SZ As Integer
        Dim a_Aufbau(1, 4)
        Dim d_Verf_Dicke As Double
        Dim bm As Bitmap
        Dim S_PfadOrdner As String
        If Prog_Aufbau(0, 0) = 0 Then Exit Sub
        I_SZ = F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
        ReDim a_Aufbau(I_SZ, 4)
        For I_LF = 1 To I_SZ
            a_Aufbau(I_LF, 1) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(0).Value
            a_Aufbau(I_LF, 2) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(1).Value
            a_Aufbau(I_LF, 3) = F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(2).Value
            a_Aufbau(I_LF, 4) = Str2Val(F_RDO_Asphalt_main.DataGrid_KAufbau.Rows(I_LF - 1).Cells(3).Value)
            d_Verf_Dicke = d_Verf_Dicke + a_Aufbau(I_LF, 4)
        Next I_LF
        a_Aufbau(0, 0) = I_SZ
        a_Aufbau(0, 4) = d_Verf_Dicke
        If temp_index = 2 Then
            bm = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(a_Aufbau, 2)
        Else
            bm = AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(a_Aufbau, 1)
        End If
        S_PfadOrdner = Prog_Projekt_Pfad

        ' Without a name the preview is cleared and no file is written.
        If Prog_RDO_RSO_Name = "" Then
            F_RDO_Asphalt_main.Picbox_Vorschau.Image = Nothing
            Exit Sub
        Else
            S_PfadOrdner = Prog_Projekt_Pfad & "RDO\" & Prog_RDO_RSO_Name & "\" & Prog_RDO_RSO_Name & ".bmp"
        End If
        bm.Save(S_PfadOrdner.Replace("\", "/"))
        F_RDO_Asphalt_main.Picbox_Vorschau.Image = bm
    End Sub

    ''' <summary>
    ''' Same as QUADAVAN_Asphalt_SubSModell_uebernehmen for the detail form; it replaces the shared
    ''' Prog_Aufbau and also resets the shared Prog_BerPunkte and element 3 of Prog_RDO_Pruef.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_SubSModell_uebernehmen(ByRef F_RDO_Asphalt_main As F_RSO_Asphalt_det_)
        Dim I_Mat_Count As Integer
        Dim I_SZ_subscht As Integer
        Dim I_SZ As Integer
        Dim S_Mat As String

        I_SZ = F_RDO_Asphalt_main.DataGrid_KAufbau.RowCount
        I_SZ_subscht = F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount
        ReDim Prog_Aufbau(I_SZ_subscht, 7)

        Prog_Aufbau(0, 0) = I_SZ_subscht
        Prog_Aufbau(0, 1) = I_SZ

        For I_LF = 1 To I_SZ_subscht
            Prog_Aufbau(I_LF, 1) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(0).Value)
            Prog_Aufbau(I_LF, 2) = F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(1).Value
            Prog_Aufbau(I_LF, 3) = F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value
            ' Empty class filled from MDB_Daten_Steif in array and grid, last match winning.
            If Prog_Aufbau(I_LF, 3) = "" Then
                For I_Mat_Count = 1 To Mod_3.MDB_Daten_Steif(0, 0)
                    If Mod_3.MDB_Daten_Steif(I_Mat_Count, 1) = Prog_Aufbau(I_LF, 2) Then
                        Prog_Aufbau(I_LF, 3) = Mod_3.MDB_Daten_Steif(I_Mat_Count, 2)
                        F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value = Prog_Aufbau(I_LF, 3)
                    End If

                Next I_Mat_Count
            End If
            S_Mat = F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Value
            F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(2).Style.BackColor = Mat_Color(S_Mat)


            Prog_Aufbau(I_LF, 4) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value)
            Prog_Aufbau(I_LF, 5) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(4).Value)
            Prog_Aufbau(I_LF, 6) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(5).Value)
            Prog_Aufbau(I_LF, 7) = Str2Val(F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(6).Value)
            ' Boden sub-layers store thickness 0 and show an empty cell.
            If Prog_Aufbau(I_LF, 3) = "Boden" Then
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(3).Value = ""
                Prog_Aufbau(I_LF, 4) = 0
            End If
        Next I_LF

        F_RDO_Asphalt_main.DataGrid_Subschichten.Enabled = True


        For I_LF = 1 To F_RDO_Asphalt_main.DataGrid_Subschichten.RowCount
            For I_LF2 = 1 To F_RDO_Asphalt_main.DataGrid_Subschichten.ColumnCount
                F_RDO_Asphalt_main.DataGrid_Subschichten.Rows(I_LF - 1).Cells(I_LF2 - 1).ReadOnly = True
            Next I_LF2
        Next I_LF
        ' Computation points are emptied and the NP grid cleared, as in the RDO version.
        ReDim Prog_BerPunkte(1, 5)
        Prog_BerPunkte(0, 0) = 0
        F_RDO_Asphalt_main.DataGrid_NP.RowCount = 0
        Prog_RDO_Pruef(3) = 0
    End Sub


End Module
