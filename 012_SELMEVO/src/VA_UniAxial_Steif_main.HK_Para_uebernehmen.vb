' Takes the stiffness parameters and the temperature/frequency/modulus table from the main
' analysis form and stores them as a material in one of the project's material databases. The user
' passes through a chain of modal dialogs: choose a database (skipped when only one is usable),
' choose an existing material or create a new one, confirm overwriting a same-named material, then
' review the parameters. Each dialog reports its outcome through the shared Prog_Abfrage value,
' and an unexpected value sets temp_Error to 1 and leaves. On confirmation the in-memory database
' arrays are grown if needed and updated, the checked table rows go to an AZF text file, and
' MDB_speichern persists the arrays.
Imports System.Data.OleDb
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Func_0
Imports AD_0.Func_2
Imports AD_0.Mod_3
Imports AD_DatVerw
Imports AD_DatVerw.DALRODOR_DatV
Imports AD_Print

Imports AD_Error.E_VA
Imports AD_Grafik.Mod_Grafik

Partial Module VA_UniAxial_Steif_main

    ''' <summary>
    ''' temp_Error is reset to 0 and stays 0 only when the whole dialog chain is confirmed and the
    ''' data are written; a missing database, any cancelled dialog, a failed MDB_oeffnen or an
    ''' unaccepted material code leaves it non-zero, and nothing is saved in those cases.
    ''' </summary>
    Public Sub VA_UniAxial_Steifigkeiten_HK_Para_uebernehmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)
        Dim i_Anzahl_Mat_MDB As Integer
        Dim Name_Ext_MDB As String
        ' Filled by MDB_Auswahl_Erstellen; row 0 column 0 holds the number of database entries,
        ' and for each entry row j column 1 is its name, column 2 a further value shown in the
        ' grid, and column 3 a flag where 1 marks an entry offered for selection.
        Dim Get_Data_Mat(1, 3) As Object 'Matrixarray
        Dim Mat_Temp_Zeiger_Datensatz As Integer
        Dim MDB_temp_Index_MatNr As Integer
        Dim MatBez As String
        Dim Mat_Kenn As String
        Dim MDB_Name_temp As String
        Dim F_MDB_Open_drucken As New F_MDB_Open_
        Dim F_MDB_Mat_neu_VA As New F_MDB_Mat_neu_VA_
        Dim F_MDB_Material_neu = New F_MDB_Material_neu_
        Dim F_MDB_Mat_Hinweis As New F_MDB_Mat_Hinweis_
        Dim F_MDB_Material_Para As New F_MDB_Material_Para_

        temp_Error = 0
        Call MDB_Auswahl_Erstellen(Get_Data_Mat, temp_Error)
        If temp_Error = 0 Then
            ' With no entries at all, error 320 is reported in the current program language and
            ' the routine ends through the final End Ifs.
            If Get_Data_Mat(0, 0) = 0 Then
                Call E_VA_Error(320, Prog_SPN_index)
                temp_Error = 1
            Else
                i_Anzahl_Mat_MDB = 0
                ' Counts only the entries flagged 1; e.g. three entries flagged 1, 0, 1 give a
                ' count of 2, so the selection grid gets two rows.
                For j = 1 To Get_Data_Mat(0, 0)
                    If Get_Data_Mat(j, 3) = 1 Then
                        i_Anzahl_Mat_MDB = i_Anzahl_Mat_MDB + 1
                    End If
                Next
                If i_Anzahl_Mat_MDB = 0 Then
                    Call E_VA_Error(320, Prog_SPN_index)
                    temp_Error = 1
                    Exit Sub
                ElseIf i_Anzahl_Mat_MDB = 1 Then
                    For j = 1 To Get_Data_Mat(0, 0)
                        If Get_Data_Mat(j, 3) = 1 Then
                            Name_Ext_MDB = Get_Data_Mat(j, 1)
                            GoTo Span_Ende
                        End If
                    Next
                End If
                ' The counter is reused as the next free grid row, so grid row k holds the k-th
                ' flagged entry rather than the entry's position in Get_Data_Mat.
                F_MDB_Open_drucken.DataGrid_Datei.RowCount = i_Anzahl_Mat_MDB
                i_Anzahl_Mat_MDB = 0
                For i = 1 To Get_Data_Mat(0, 0)
                    If Get_Data_Mat(i, 3) = 1 Then
                        i_Anzahl_Mat_MDB = i_Anzahl_Mat_MDB + 1
                        F_MDB_Open_drucken.DataGrid_Datei.Rows(i_Anzahl_Mat_MDB - 1).Cells(0).Value = Get_Data_Mat(i, 1)
                        F_MDB_Open_drucken.DataGrid_Datei.Rows(i_Anzahl_Mat_MDB - 1).Cells(1).Value = Get_Data_Mat(i, 3)
                        F_MDB_Open_drucken.DataGrid_Datei.Rows(i_Anzahl_Mat_MDB - 1).Cells(1).Style.BackColor = Color.GreenYellow
                        F_MDB_Open_drucken.DataGrid_Datei.Rows(i_Anzahl_Mat_MDB - 1).Cells(2).Value = Get_Data_Mat(i, 2)
                        ' Prog_SPN_index selects the UI language, 1 German and 2 English; the same
                        ' switch recurs for every caption below.
                        Select Case Prog_SPN_index
                            Case 1
                                CType(F_MDB_Open_drucken.DataGrid_Datei.Rows(i_Anzahl_Mat_MDB - 1).Cells(3), DataGridViewButtonCell).Value = "öffnen"
                            Case 2
                                CType(F_MDB_Open_drucken.DataGrid_Datei.Rows(i_Anzahl_Mat_MDB - 1).Cells(3), DataGridViewButtonCell).Value = "open"
                        End Select
                    End If
                Next
                ' Prog_Abfrage is cleared before the dialog so that closing it without a choice
                ' leaves 0, read as cancel.
                Prog_Abfrage = 0
                F_MDB_Open_drucken.ShowDialog()
                If Prog_Abfrage = 0 Then
                    temp_Error = 1
                    Exit Sub
                Else
                    ' A non-zero Prog_Abfrage is the 1-based number of the chosen grid row, hence
                    ' the minus one when reading the database name from column 0.
                    Name_Ext_MDB = F_MDB_Open_drucken.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value
                End If
Span_Ende:
                ' Loads the chosen database into the shared arrays MDB_Daten_Steif, _Ermued,
                ' _Kaelte, _Kosten and _prob; in MDB_Daten_Steif row 0 carries the header, column
                ' 0 the material count and column 1 the database type shown as its type text.
                Call MDB_oeffnen(1, Name_Ext_MDB, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Error)
                If temp_Error <> 0 Then Exit Sub
                MDB_Name = Name_Ext_MDB
                F_MDB_Mat_neu_VA.TextBox_MDB_Bez.Text = MDB_Name
                F_MDB_Mat_neu_VA.TextBox_MDB_Typ.Text = MDB_Daten_Steif(0, 1)
                F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.SelectedIndex = -1
                ' The list is rebuilt from scratch: index 0 is always the new-material entry, and
                ' existing materials follow in the order of MDB_Daten_Steif, so combo index i
                ' equals database row i.
                F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Clear()
                Select Case Prog_SPN_index
                    Case 1
                        F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Add("neues Material")
                    Case 2
                        F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Add("new material")

                End Select

                If MDB_Daten_Steif(0, 0) > 0 Then
                    For i = 1 To MDB_Daten_Steif(0, 0)
                        F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.Items.Add(MDB_Daten_Steif(i, 1))
                    Next
                End If
                ' Preselecting index 0 makes creating a new material the default choice.
                F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.SelectedIndex = 0

                Prog_Abfrage = 0
                F_MDB_Mat_neu_VA.ShowDialog()
                If Prog_Abfrage <> 1 Then
                    temp_Error = 1
                    Exit Sub
                End If

                ' The index is read before Close so the selection is still available; 0 means a
                ' new material, any other value is directly the database row.
                MDB_temp_Index_MatNr = F_MDB_Mat_neu_VA.Combo_Mat_Auswahl.SelectedIndex
                F_MDB_Mat_neu_VA.Close()
                If MDB_temp_Index_MatNr = 0 Then
                    'neues Material
                    Select Case Prog_SPN_index
                        Case 1
                            F_MDB_Material_neu.Text = "Material hinzufügen"
                        Case 2
                            F_MDB_Material_neu.Text = "Add material"
                    End Select

                    Prog_Abfrage = 0
                    F_MDB_Material_neu.ShowDialog()
                    If Prog_Abfrage <> 1 Then
                        temp_Error = 1
                        Exit Sub
                    End If
                    MatBez = F_MDB_Material_neu.TextBox_MatBez.Text
                    F_MDB_Material_neu.Close()

                    ' Looks for an existing material with exactly the entered name; the first
                    ' match wins and its row is kept for overwriting.
                    Mat_Temp_Zeiger_Datensatz = 0
                    For j = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(j, 1) = MatBez Then
                            Mat_Temp_Zeiger_Datensatz = CInt(j)
                            Exit For
                        End If
                    Next
                    If Mat_Temp_Zeiger_Datensatz > 0 Then
                        ' Material existiert bereits! => Vorhandene Daten werden überschrieben
                        Select Case Prog_SPN_index
                            Case 1
                                F_MDB_Mat_Hinweis.TextBox.Text = "Es existiert bereits ein Material mit der Bezeichnung: " + MatBez + "! Mit OK werden sämtliche Daten überschrieben!"
                            Case 2
                                F_MDB_Mat_Hinweis.TextBox.Text = "A material with name:  " + MatBez + " already exists! With OK all existing data will be deleted!"
                        End Select
                        Prog_Abfrage = 0
                        F_MDB_Mat_Hinweis.ShowDialog()
                        If Prog_Abfrage <> 1 Then
                            temp_Error = 1
                            Exit Sub
                        End If
                        ' After confirmation the existing row is reused, so no array growth
                        ' happens later.
                        MDB_temp_Index_MatNr = Mat_Temp_Zeiger_Datensatz
                    Else
                        ' A new name gets the row one past the current count; e.g. with 3
                        ' materials the new row is 4, which the later count comparison recognises
                        ' as needing growth.
                        MDB_temp_Index_MatNr = MDB_Daten_Steif(0, 0) + 1
                    End If
                Else
                    MatBez = MDB_Daten_Steif(MDB_temp_Index_MatNr, 1)
                End If

                Select Case Prog_SPN_index
                    Case 1
                        F_MDB_Material_Para.Text = "Materialparameter"
                    Case 2
                        F_MDB_Material_Para.Text = "Material parameter"
                End Select

                F_MDB_Material_Para.MDB_TextBox_MatBez.Text = MatBez
                F_MDB_Material_Para.MDB_TextBox_MatBez.ReadOnly = True

                ' Derived file/record name, e.g. database X and material Y give X_Y_Steif; it also
                ' names the AZF file written below.
                MDB_Name_temp = MDB_Name + "_" + MatBez + "_Steif"

                ' A row beyond the current count means the material does not exist yet, so only
                ' the stiffness tab is filled and the material code starts as ADS.
                If MDB_temp_Index_MatNr > CInt(MDB_Daten_Steif(0, 0)) Then
                    Mat_Kenn = "ADS"
                    F_MDB_Material_Para.MDB_combo_MatK.SelectedItem = Mat_Kenn
                    ' The six stiffness rows are filled from the main form's parameter grid in a
                    ' fixed order: rows 0 to 5 take source rows 1, 2, 4, 5, 0 and 3, and the cells
                    ' are locked so the values can only be carried over unchanged.
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(0).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(1).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(2).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(2).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(3).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(3).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(4).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(4).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(5).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(5).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_MWD_txt_Steif.Text = MDB_Name_temp

                Else
                    ' For an existing material its stored code preselects the combo, and the other
                    ' tabs are filled from the loaded arrays for that row, all read-only.
                    Mat_Kenn = MDB_Daten_Steif(MDB_temp_Index_MatNr, 2)
                    F_MDB_Material_Para.MDB_combo_MatK.SelectedItem = Mat_Kenn
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(0).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(1).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(2).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(2).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(3).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(3).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(4).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(4).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(5).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(1).Value
                    F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(5).Cells(1).ReadOnly = True
                    F_MDB_Material_Para.MDB_MWD_txt_Steif.Text = MDB_Name_temp

                    For j = 1 To 2
                        ' Fatigue values sit in columns 3 and 4; a stored 0 is displayed as an
                        ' empty cell.
                        If MDB_Daten_Ermued(MDB_temp_Index_MatNr, j + 2) <> 0 Then
                            F_MDB_Material_Para.MDB_DataGrid_Erm.Rows(j - 1).Cells(1).Value = MDB_Daten_Ermued(MDB_temp_Index_MatNr, j + 2)
                        Else
                            F_MDB_Material_Para.MDB_DataGrid_Erm.Rows(j - 1).Cells(1).Value = Nothing
                        End If
                        F_MDB_Material_Para.MDB_DataGrid_Erm.Rows(j - 1).Cells(1).ReadOnly = True
                    Next

                    ' Database types 1 and 4 carry an extra record in MDB_Daten_prob; column 4
                    ' equal to 1 means a file name is stored in column 5, otherwise the text keine
                    ' is shown.
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        If MDB_Daten_prob(MDB_temp_Index_MatNr, 4) = 1 Then
                            F_MDB_Material_Para.MDB_MWD_txt_Erm.Text = MDB_Daten_prob(MDB_temp_Index_MatNr, 5)
                        Else
                            F_MDB_Material_Para.MDB_MWD_txt_Erm.Text = "keine"
                        End If
                    End If

                    F_MDB_Material_Para.MDB_check_Kaelte.Visible = True
                    F_MDB_Material_Para.MDB_txt_Kaelte.Visible = True
                    Dim i_Kaelte As Integer
                    i_Kaelte = 0
                    ' Counts how many of the five low-temperature columns 3 to 7 equal 1; all five
                    ' equal to 1 is the stored marker for no data.
                    For j = 1 To 5
                        If MDB_Daten_Kaelte(MDB_temp_Index_MatNr, j + 2) = 1 Then i_Kaelte = i_Kaelte + 1
                    Next
                    ' With the no-data marker the cells are blanked and the check box is ticked;
                    ' otherwise the stored values are shown and the check box is unticked and
                    ' disabled so it cannot be switched.
                    If i_Kaelte = 5 Then 'Kennzeichen für keine Daten
                        For j = 1 To 5
                            F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows(j - 1).Cells(1).Value = ""
                            F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows(j - 1).Cells(1).ReadOnly = True
                        Next
                        F_MDB_Material_Para.MDB_check_Kaelte.Checked = True
                    Else
                        F_MDB_Material_Para.MDB_check_Kaelte.Checked = False
                        F_MDB_Material_Para.MDB_check_Kaelte.Enabled = False
                        For j = 1 To 5
                            F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows(j - 1).Cells(1).Value = MDB_Daten_Kaelte(MDB_temp_Index_MatNr, j + 2)
                            F_MDB_Material_Para.MDB_DataGrid_Kaelte.Rows(j - 1).Cells(1).ReadOnly = True
                        Next
                    End If

                    For j = 1 To 3
                        ' Cost values sit in columns 3 to 5; a stored 0 is displayed as an empty
                        ' string.
                        If MDB_Daten_Kosten(MDB_temp_Index_MatNr, j + 2) <> 0 Then
                            F_MDB_Material_Para.MDB_DataGrid_Kosten.Rows(j - 1).Cells(1).Value = MDB_Daten_Kosten(MDB_temp_Index_MatNr, j + 2)
                        Else
                            F_MDB_Material_Para.MDB_DataGrid_Kosten.Rows(j - 1).Cells(1).Value = ""
                        End If

                        F_MDB_Material_Para.MDB_DataGrid_Kosten.Rows(j - 1).Cells(1).ReadOnly = True
                    Next
                End If

                Prog_Abfrage = 0
                ' The dialog always opens on its first tab, the stiffness page.
                F_MDB_Material_Para.TabControl1.SelectTab(0)
                F_MDB_Material_Para.ShowDialog()
                If Prog_Abfrage <> 1 Then
                    temp_Error = 1
                    Exit Sub
                End If
                ' Übergabe Daten in Materialdatenbank Dynamikmodul
                ' The code is taken from the dialog now, so a changed selection is what is checked
                ' and stored.
                Mat_Kenn = F_MDB_Material_Para.MDB_combo_MatK.SelectedItem
                ' Only the codes ADS, ABS and ATS are stored; any other selection ends without
                ' saving and with temp_Error set.
                If (Not (Mat_Kenn = "ADS")) And (Not (Mat_Kenn = "ABS")) And (Not (Mat_Kenn = "ATS")) Then
                    temp_Error = 1
                    Exit Sub
                End If

                ' Growing a database row: ReDim without Preserve clears the shared arrays, so
                ' every existing row is first copied into temporaries and then copied back into
                ' arrays one row larger; e.g. 3 materials become arrays with rows 0 to 4 and a
                ' count of 4.
                If MDB_temp_Index_MatNr > CInt(MDB_Daten_Steif(0, 0)) Then
                    ' neues Material
                    Dim i_ma As Integer
                    i_ma = MDB_Daten_Steif(0, 0)
                    Dim temp_Mat_Steif_Daten(,) As Object = New Object(i_ma, 8) {}
                    Dim temp_Mat_Ermued_Daten(,) As Object = New Object(i_ma, 4) {}
                    Dim temp_Mat_Kaelte_Daten(,) As Object = New Object(i_ma, 7) {}
                    Dim temp_Mat_Kosten_Daten(,) As Object = New Object(i_ma, 5) {}
                    Dim temp_Mat_prob_Daten(,) As Object = New Object(1, 8) {}

                    ReDim temp_Mat_prob_Daten(i_ma, 8)


                    For i = 1 To i_ma
                        For j = 1 To 8
                            temp_Mat_Steif_Daten(i, j) = MDB_Daten_Steif(i, j)
                        Next
                        For j = 1 To 4
                            temp_Mat_Ermued_Daten(i, j) = MDB_Daten_Ermued(i, j)
                        Next
                        For j = 1 To 7
                            temp_Mat_Kaelte_Daten(i, j) = MDB_Daten_Kaelte(i, j)
                        Next
                        For j = 1 To 5
                            temp_Mat_Kosten_Daten(i, j) = MDB_Daten_Kosten(i, j)
                        Next
                        For j = 1 To 8
                            temp_Mat_prob_Daten(i, j) = MDB_Daten_prob(i, j)
                        Next
                    Next

                    ' The header is parked in the temporary steif array because the ReDim below
                    ' wipes row 0, and it is restored after the copy back.
                    temp_Mat_Steif_Daten(0, 0) = i_ma
                    temp_Mat_Steif_Daten(0, 1) = MDB_Daten_Steif(0, 1)

                    i_ma = i_ma + 1
                    ReDim MDB_Daten_Steif(i_ma, 8)
                    ReDim MDB_Daten_Ermued(i_ma, 4)
                    ReDim MDB_Daten_Kaelte(i_ma, 7)
                    ReDim MDB_Daten_Kosten(i_ma, 5)
                    ReDim MDB_Daten_prob(1, 8)
                    ReDim MDB_Daten_prob(i_ma, 8)

                    ' Copies back rows 1 to the old count only; the new last row stays empty until
                    ' it is filled below.
                    For i = 1 To i_ma - 1
                        For j = 1 To 8
                            MDB_Daten_Steif(i, j) = temp_Mat_Steif_Daten(i, j)
                        Next
                        For j = 1 To 4
                            MDB_Daten_Ermued(i, j) = temp_Mat_Ermued_Daten(i, j)
                        Next
                        For j = 1 To 7
                            MDB_Daten_Kaelte(i, j) = temp_Mat_Kaelte_Daten(i, j)
                        Next
                        For j = 1 To 5
                            MDB_Daten_Kosten(i, j) = temp_Mat_Kosten_Daten(i, j)
                        Next

                        For j = 1 To 8
                            MDB_Daten_prob(i, j) = temp_Mat_prob_Daten(i, j)
                        Next
                    Next
                    MDB_Daten_Steif(0, 0) = i_ma
                    MDB_Daten_Steif(0, 1) = temp_Mat_Steif_Daten(0, 1)
                End If

                ' From here the target row is either the reused row of an existing material or the
                ' newly added last row.
                Mat_Temp_Zeiger_Datensatz = MDB_temp_Index_MatNr

                If (Mat_Kenn = "ADS") Or (Mat_Kenn = "ABS") Or (Mat_Kenn = "ATS") Then

                    MDB_Daten_Steif(Mat_Temp_Zeiger_Datensatz, 1) = MatBez
                    MDB_Daten_Steif(Mat_Temp_Zeiger_Datensatz, 2) = Mat_Kenn
                    For j = 1 To 6
                        ' Columns 3 to 8 receive the six stiffness values in grid order, converted
                        ' from the cell contents by Str2Val.
                        MDB_Daten_Steif(Mat_Temp_Zeiger_Datensatz, j + 2) = Str2Val(F_MDB_Material_Para.MDB_DataGrid_Steif.Rows(j - 1).Cells(1).Value)
                    Next

                    ' For database types 1 and 4 the prob record stores the material name, a flag
                    ' and a text; the text keine gives flag 0 and keine, any other text gives flag
                    ' 1 and that text, which was prefilled with the derived name above.
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        If F_MDB_Material_Para.MDB_MWD_txt_Steif.Text = "keine" Then
                            MDB_Daten_prob(Mat_Temp_Zeiger_Datensatz, 1) = MDB_Daten_Steif(Mat_Temp_Zeiger_Datensatz, 1)
                            MDB_Daten_prob(Mat_Temp_Zeiger_Datensatz, 2) = 0
                            MDB_Daten_prob(Mat_Temp_Zeiger_Datensatz, 3) = "keine"
                        Else
                            MDB_Daten_prob(Mat_Temp_Zeiger_Datensatz, 1) = MDB_Daten_Steif(Mat_Temp_Zeiger_Datensatz, 1)
                            MDB_Daten_prob(Mat_Temp_Zeiger_Datensatz, 2) = 1
                            MDB_Daten_prob(Mat_Temp_Zeiger_Datensatz, 3) = F_MDB_Material_Para.MDB_MWD_txt_Steif.Text
                        End If
                    End If
                End If

                Dim hilf As Integer
                Dim Master_E_Daten(,) As Double = New Double(1, 3) {}
                hilf = 0

                ' Two passes over the main form's table: the first counts rows whose column 4 is
                ' ticked to size the array, the second copies their columns 1 to 3; row 0 of
                ' Master_E_Daten stays unused.
                For i = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
                    If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).Value = True Then
                        hilf = hilf + 1
                    End If
                Next
                ReDim Master_E_Daten(hilf, 3)
                hilf = 0
                For i = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
                    If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(4).Value = True Then
                        hilf = hilf + 1
                        Master_E_Daten(hilf, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(1).Value
                        Master_E_Daten(hilf, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(2).Value
                        Master_E_Daten(hilf, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(i - 1).Cells(3).Value
                    End If
                Next

                'schreiben AZF-Datei
                Dim htext As String
                Dim pos_zaehl As Integer
                Dim i_AZF_Para As Integer
                Dim schreibe_Text(1) As String
                ' Index 0 is unused; seven header lines occupy 1 to 7 and each ticked table row
                ' follows, e.g. 3 ticked rows need indices up to 10.
                ReDim schreibe_Text(7 + hilf)
                schreibe_Text(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
                schreibe_Text(2) = "Anzahl Spalten: 3" & vbNewLine
                ' The header records the number of data rows, which equals the count of ticked
                ' rows.
                schreibe_Text(3) = "Anzahl Zeilen: " & CStr(hilf) & vbNewLine
                schreibe_Text(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
                schreibe_Text(5) = "T" & vbTab & "f" & vbTab & "E-Modul" & vbNewLine
                schreibe_Text(6) = "[°C]" & vbTab & "[Hz]" & vbTab & "[N/mm²]" & vbNewLine
                schreibe_Text(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine


                ' Starts at the last header line, so the first data line lands at index 8 and
                ' pos_zaehl ends at 7 plus the number of rows, the last index written.
                pos_zaehl = 2 + 5
                For i_AZF_Para = 1 To hilf
                    pos_zaehl = pos_zaehl + 1
                    htext = CStr(Master_E_Daten(i_AZF_Para, 1))
                    htext = htext & vbTab & CStr(Master_E_Daten(i_AZF_Para, 2))
                    ' Each data line holds temperature, frequency and modulus separated by tabs
                    ' and ends with a line break.
                    htext = htext & vbTab & CStr(Master_E_Daten(i_AZF_Para, 3)) & vbNewLine
                    schreibe_Text(pos_zaehl) = htext
                Next

                ' The AZF file goes into the project's Material folder, in a subfolder named after
                ' the chosen database, under the derived material name; OpenMode.Output replaces
                ' any existing file of that name.
                Dim AZF_i As String = Prog_Projekt_Pfad + "Material\" + Name_Ext_MDB + "\" + MDB_Name_temp + ".AZF"
                Dim i_datei As Integer

                ' FreeFile supplies an unused file number for the classic VB file functions used
                ' to write the lines.
                i_datei = FreeFile()
                FileOpen(i_datei, AZF_i, OpenMode.Output)

                For i = 1 To pos_zaehl
                    ' Each text already ends in vbNewLine, so the lines are printed as they are,
                    ' in index order.
                    Print(i_datei, schreibe_Text(i))
                Next i

                FileClose(i_datei)

                ' Writes the updated arrays back to the database under its name, passing the type
                ' and material count from row 0 of MDB_Daten_Steif.
                MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)
            End If
        End If
    End Sub


End Module
