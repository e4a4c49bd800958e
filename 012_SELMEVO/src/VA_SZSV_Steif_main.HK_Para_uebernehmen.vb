' Imports one stiffness material into a material database file and writes the chosen master-curve
' points to a text file. The user first picks a database file (or it is taken directly when only
' one is flagged), which is opened into the shared MDB_Daten_* arrays. The user then picks an
' existing material or names a new one, and confirms an overwrite if that name already exists. A
' parameter dialog, pre-filled from the main form's master parameter grid and the database values,
' is shown next; on OK the material is written into the arrays (grown by one row for a new
' material), the AZF file is written and the database is saved. Each dialog's result is read from
' the shared Prog_Abfrage, which is cleared before every ShowDialog; temp_Error returns 0 on
' success and 1 on cancel or an unsupported type, or passes on the code from the called routines.
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_0.Func_2

Partial Module VA_SZSV_Steif_main

#Region "VA_SZSV_HK_Para_uebernehmen: Material übernehmen"
    ''' *******************************************************************************************************************
    ''' ! Prozedur: SZSV_HK_Para_uebernehmen                                                                              !
    ''' * Übernahme von hinzu- bzw. überschreibenden Materialien aus dem MDB-Dateinordner (extern) bzw. erstellen
    ''' *  eines neuen Materials
    ''' *
    ''' Übergabe-Parameter:
    ''' i/o temp_Error      i4 Error = 0: OK
    ''' *******************************************************************************************************************
    Public Sub VA_SZSV_HK_Para_uebernehmen(ByRef F_VA_main As F_VA_main_, ByRef temp_Error As Integer)

        ''' ****************************************************************************************************************
        ''' Variablendefinition (Deklaration und Reservierung)
        ''' ****************************************************************************************************************
        ''' @ angefordert, intern
        ''' @ l1                        interne Schleifen-Laufvariablen
        ''' @ temp_AK                  interne Laufvariable
        ''' @ temp_MatBez               temporäre Bezeichnung des gerade zu importierenden Materials
        ''' @ Neu_Mat_Bez                Material Bezeichnung
        ''' @ temp_index               temporäres Material Index für Suchabläufe
        ''' @ HKP_Load_Kennz            Import Kennzeichnung der Parameter
        ''' @ temp_MDB_Index           temporäres MatDB Index für Suchabläufe
        ''' @ temp_MDBMat_anzahlA      temoräre Anzahl der Formulareinträge (1-5, 1-5,..)
        ''' ***************************************************************************************************************
        ''' ***************************************************************************************************************
        ''' @ MDB_Auswahl              Liste der verfügbaren MDB-Dateien
        Dim MDB_Auswahl(1, 3)
        ''' @ temp_Kanaele             @0: einzeulesender Kanal; @temp_Kanaele(0,0): Anzahl gewählter Kanäle
        Dim temp_Kanaele(,) As Integer

        Dim anzahl As Integer
        ''' @ l1 interne Schleifen-Laufvariablen
        Dim l1
        ''' @ temp_MDBMat_anzahlA      Anzahl an MDB-Materialien
        Dim temp_MDBMat_anzahlA As Integer
        ' Holds the name of the chosen database file, not a material name: it becomes MDB_Name and
        ' is used as the folder name of the output file.
        Dim temp_MatBez As String
        ' Target row in the MDB_Daten_* arrays: 1..count for an existing material, count+1 for a
        ' new one, where count is MDB_Daten_Steif(0, 0).
        Dim temp_Mat_Index As Integer
        ''' @ temp_AK                  interne Laufvariable
        Dim temp_AK, temp_MatYN As Integer
        ''' @ Neu_Mat_Bez                Material Bezeichnung
        Dim Neu_Mat_Bez, HKP_Load_Kennz As String

        ''' @ temp_index               temporäres Material Index für Suchabläufe
        Dim temp_index As Integer
        ''' @ temp_MDB_Index           temporäres MatDB Index für Suchabläufe
        Dim temp_MDB_Index As Integer
        ''' @ temp_MDBMat_anzahlB      Anzahl der Materialien bei der Erweiterung der Datensätze
        Dim temp_MDBMat_anzahlB As Integer

        ''' @ MDBDateiDatInfo          Werkstofftyp des Materials
        Dim MDBDateiDatInfo As String
        ''' @ Neu_Mat_Abfrage            temporäre Variable für die Abfrage zur Neuen Material Bezeichnung
        Dim Neu_Mat_Abfrage As Integer

        ''' @ MDB_Open_Form             Formular für die Datei-Auswahl aus Datenbank
        Dim MDB_Open_Form As New AD_DatVerw.F_MDB_Open_
        ''' @ Mat_Auswahl_Form          Formular für die Auswahl des Materials
        Dim Mat_Auswahl_Form As New AD_DatVerw.F_MDB_Mat_neu_VA_
        ''' @ Mat_Neu_Form              Formular für das Aufrufen der Eingabe der Material Bezeichnung
        Dim Mat_Neu_Form As New AD_DatVerw.F_MDB_Material_neu_
        ''' @ Mat_Hinweis_Form          Formular für den Hinweis auf ein bereits vorhandenes Material
        Dim Mat_Hinweis_Form As New AD_DatVerw.F_MDB_Mat_Hinweis_
        ''' @ Mat_Para_Form             Formular für die Materialparameter
        Dim Mat_Para_Form As New AD_DatVerw.F_MDB_Material_Para_

        ' Reset first so that every early exit that does not set a code reports success.
        temp_Error = 0
        ' Fills MDB_Auswahl: the code below reads row 0, column 0 as the number of files, column 1
        ' as the file name, column 2 as a display value, and column 3 as a flag where only 1 makes
        ' the file selectable.
        Call AD_DatVerw.DALRODOR_DatV.MDB_Auswahl_Erstellen(MDB_Auswahl, temp_Error)

        ' If building the list failed, its error code is returned unchanged and nothing else runs.
        If temp_Error = 0 Then
            ''' Anzahl an MDB-Dateien überprüfen (grösser 0?)
            If MDB_Auswahl(0, 0) = 0 Then
                ' Reports the error through E_VA_Error with the language index; temp_Error stays 0
                ' on this path, so callers see no error code.
                Call AD_Error.E_VA.E_VA_Error(320, Prog_SPN_index)
            Else

                ' First pass only counts the flagged files, so the grid can be sized before it is
                ' filled.
                temp_MDBMat_anzahlA = 0
                For l1 = 1 To MDB_Auswahl(0, 0)
                    If MDB_Auswahl(l1, 3) = 1 Then
                        temp_MDBMat_anzahlA = temp_MDBMat_anzahlA + 1
                    End If
                Next l1

                ' Files exist but none has flag 1: same report as an empty list, and temp_Error
                ' again stays 0.
                If temp_MDBMat_anzahlA = 0 Then
                    Call AD_Error.E_VA.E_VA_Error(320, Prog_SPN_index)
                Else

                    ''' Im Falle von genau einer verfügbaren MDB-Datei erfolgt deren Ladevorgang direkt
                    ''' sofern sie auch Steifigkeitsdaten enthält.
                    If temp_MDBMat_anzahlA = 1 Then

                        ' Finds the single flagged file and jumps to label aa, which skips the
                        ' selection grid and its dialog. Example: count 3 with flags 0, 1, 0 gives
                        ' temp_index 2, and that file's name is loaded directly.
                        For l1 = 1 To MDB_Auswahl(0, 0)
                            If MDB_Auswahl(l1, 3) = 1 Then
                                temp_index = l1
                                temp_MatBez = MDB_Auswahl(temp_index, 1)
                                GoTo aa
                            End If

                        Next l1
                    End If

                    ''' Dimensionierung des Dateneingabe-Grids für die einzelnen Materialien
                    MDB_Open_Form.DataGrid_Datei.RowCount = temp_MDBMat_anzahlA

                    ''' Eintragung der Dateien und ihrer Kurzbezeichnung
                    temp_MDBMat_anzahlA = 0
                    ' Second pass fills the grid compactly, so grid rows do not match MDB_Auswahl
                    ' rows. Example: flags set on files 2 and 5 put them in grid rows 0 and 1.
                    For l1 = 1 To MDB_Auswahl(0, 0)
                        If MDB_Auswahl(l1, 3) = 1 Then
                            temp_MDBMat_anzahlA = temp_MDBMat_anzahlA + 1
                            ' Column 0 holds the file name, which is read back after the dialog.
                            ' Column 1 holds the flag, always 1 here and marked green. Column 2
                            ' holds the display value from MDB_Auswahl column 2.
                            MDB_Open_Form.DataGrid_Datei.Rows(temp_MDBMat_anzahlA - 1).Cells(0).Value = MDB_Auswahl(l1, 1)
                            MDB_Open_Form.DataGrid_Datei.Rows(temp_MDBMat_anzahlA - 1).Cells(1).Value = MDB_Auswahl(l1, 3)
                            MDB_Open_Form.DataGrid_Datei.Rows(temp_MDBMat_anzahlA - 1).Cells(1).Style.BackColor = Color.GreenYellow
                            MDB_Open_Form.DataGrid_Datei.Rows(temp_MDBMat_anzahlA - 1).Cells(2).Value = MDB_Auswahl(l1, 2)
                            ' Prog_SPN_index selects the language: 1 gives German texts and 2
                            ' gives English. Any other value leaves the button text unset.
                            Select Case Prog_SPN_index
                                Case 1
                                    CType(MDB_Open_Form.DataGrid_Datei.Rows(temp_MDBMat_anzahlA - 1).Cells(3), DataGridViewButtonCell).Value = "öffnen"
                                Case 2
                                    CType(MDB_Open_Form.DataGrid_Datei.Rows(temp_MDBMat_anzahlA - 1).Cells(3), DataGridViewButtonCell).Value = "open"
                            End Select

                        End If
                    Next l1

                    ' Prog_Abfrage is the dialog result. It stays 0 on cancel, and otherwise the
                    ' code reads it as a 1-based row number of the file grid.
                    Prog_Abfrage = 0
                    MDB_Open_Form.ShowDialog()
                    If Prog_Abfrage = 0 Then
                        temp_Error = 1
                        GoTo ende
                    End If
                    ' Example: Prog_Abfrage 2 selects grid row 1, whose column 0 holds the file
                    ' name.
                    temp_MatBez = MDB_Open_Form.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value
' Both paths meet here with temp_MatBez set: the direct path for a single flagged file and the
' path through the selection dialog.
aa:
                    ' The code below reads all five arrays passed here, so it relies on this call
                    ' having filled them. A nonzero error ends the procedure with that code.
                    Call AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, temp_MatBez, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Error)
                    If temp_Error <> 0 Then GoTo ende

                    MDB_Name = temp_MatBez
                    Mat_Auswahl_Form.TextBox_MDB_Bez.Text = MDB_Name
                    ' Row 0 of MDB_Daten_Steif is a header: (0, 0) is the material count and (0,
                    ' 1) is the value shown as the file type here and later tested against 1 and
                    ' 4.
                    Mat_Auswahl_Form.TextBox_MDB_Typ.Text = MDB_Daten_Steif(0, 1)
                    ' The selection is cleared before the items, so the combo is rebuilt from
                    ' scratch on every call.
                    Mat_Auswahl_Form.Combo_Mat_Auswahl.SelectedIndex = -1
                    Mat_Auswahl_Form.Combo_Mat_Auswahl.Items.Clear()
                    Select Case Prog_SPN_index
                        Case 1
                            Mat_Auswahl_Form.Combo_Mat_Auswahl.Items.Add("neues Material")
                        Case 2
                            Mat_Auswahl_Form.Combo_Mat_Auswahl.Items.Add("new material")
                    End Select

                    ' Entry 0 is always "new material", and material k from row k is added as
                    ' entry k. The combo index therefore equals the row index in the arrays.
                    If MDB_Daten_Steif(0, 0) > 0 Then
                        For l1 = 1 To MDB_Daten_Steif(0, 0)
                            Mat_Auswahl_Form.Combo_Mat_Auswahl.Items.Add(MDB_Daten_Steif(l1, 1))
                        Next
                    End If
                    ' Pre-selects "new material"; with an empty database it is also the only
                    ' entry.
                    Mat_Auswahl_Form.Combo_Mat_Auswahl.SelectedIndex = 0
                    Prog_Abfrage = 0
                    Mat_Auswahl_Form.ShowDialog()
                    If Prog_Abfrage = 1 Then
                        ' The index is read before Close. Example: with three materials, choosing
                        ' entry 2 gives temp_MatYN 2, the second material row; 0 means a new
                        ' material.
                        temp_MatYN = Mat_Auswahl_Form.Combo_Mat_Auswahl.SelectedIndex
                        Mat_Auswahl_Form.Close()

                        If temp_MatYN = 0 Then
                            ''' Für das upcoming Neu-Material wird Name sowie Kurzbezeichnung definiert
                            ''' Neumaterial-Abfrage Bezeichnung festlegen
                            Select Case Prog_SPN_index
                                Case 1
                                    Mat_Neu_Form.Text = "Material hinzufügen"
                                Case 2
                                    Mat_Neu_Form.Text = "Add material"
                            End Select

                            ''' Eingabeformular für die Neue Material Bezeichnung aufrufen, um sicher zu gehen,
                            ''' dass die Material Bezeichnung auch wirklich eingetragen wurde.
                            Prog_Abfrage = 0
                            ' The new name is asked for in a separate dialog, and only an OK
                            ' (Prog_Abfrage 1) continues.
                            Mat_Neu_Form.ShowDialog()
                            If Prog_Abfrage = 1 Then
                                Neu_Mat_Bez = Mat_Neu_Form.TextBox_MatBez.Text
                                Mat_Neu_Form.Close()

                                ''' Überprüfen ob Neue Materialbezeichnung bereits in Verwendung => Überschreiben
                                temp_index = 0
                                ' Searches the existing rows for an exact name match and leaves at
                                ' the first hit. With a count of 0 the loop body never runs and
                                ' temp_index stays 0.
                                For l1 = 1 To MDB_Daten_Steif(0, 0)
                                    If MDB_Daten_Steif(l1, 1) = Neu_Mat_Bez Then
                                        temp_index = l1
                                        GoTo bb
                                    End If
                                Next l1

' temp_index > 0 means the typed name already exists, and that row is overwritten only after the
' user confirms.
bb:                             If temp_index > 0 Then

                                    Select Case Prog_SPN_index
                                        Case 1
                                            ' The warning text is built in the chosen language and
                                            ' names the duplicate material.
                                            Mat_Hinweis_Form.TextBox.Text = "Es existiert bereits ein Material mit der " &
                                                    "Bezeichnung: " & Neu_Mat_Bez & "! " &
                                                    "Mit OK werden sämtliche Daten überschrieben!"
                                        Case 2
                                            Mat_Hinweis_Form.TextBox.Text = "A material with name:  " &
                                                    Neu_Mat_Bez & " already exists! " &
                                                    "With OK all existing data will be deleted!"
                                    End Select

                                    Prog_Abfrage = 0
                                    Mat_Hinweis_Form.ShowDialog()
                                    ' On OK the existing row becomes the target, so all its data
                                    ' is replaced later. Cancel ends the procedure with temp_Error
                                    ' 1.
                                    If Prog_Abfrage = 1 Then
                                        temp_Mat_Index = temp_index

                                    Else
                                        temp_Error = 1
                                        GoTo ende
                                    End If
                                Else
                                    ' A unique name targets one row past the end. Example: three
                                    ' stored materials give index 4, which later triggers the
                                    ' resize of all arrays.
                                    temp_Mat_Index = MDB_Daten_Steif(0, 0) + 1
                                End If

                            Else
                                temp_Error = 1
                                GoTo ende
                            End If
                        Else
                            ' An existing material is edited in place, and its name is taken from
                            ' column 1 of its row.
                            temp_Mat_Index = temp_MatYN
                            Neu_Mat_Bez = MDB_Daten_Steif(temp_Mat_Index, 1)
                        End If

                        Select Case Prog_SPN_index
                            Case 1
                                Mat_Para_Form.Text = "Materialparameter"
                            Case 2
                                Mat_Para_Form.Text = "Material parameter"
                        End Select

                        ' The name is shown read-only, so the name fixed by the earlier dialogs
                        ' cannot change in the parameter dialog.
                        Mat_Para_Form.MDB_TextBox_MatBez.Text = Neu_Mat_Bez
                        Mat_Para_Form.MDB_TextBox_MatBez.ReadOnly = True
                        ' Key built from the file and material name. Example: file "X" and
                        ' material "Y" give "X_Y_Steif". It is shown in the dialog and also used
                        ' as the AZF file name.
                        HKP_Load_Kennz = MDB_Name & "_" & Neu_Mat_Bez & "_" & "Steif"
                        ' An index above the stored count can only come from the new-material
                        ' path, so this branch fills just the stiffness grid and leaves the other
                        ' tabs at the form's defaults.
                        If temp_Mat_Index > CInt(MDB_Daten_Steif(0, 0)) Then

                            ''' Bei Wahl eines Neuen Werkstoffes wird der Werkstofftyp ADS vorbelegt
                            MDBDateiDatInfo = "ADS"

                            ' A new material starts with type "ADS", one of the three types
                            ' accepted when the dialog is confirmed.
                            Mat_Para_Form.MDB_combo_MatK.SelectedItem = MDBDateiDatInfo
                            ' Stiffness rows 0..5 take column 1 of master parameter rows 1, 2, 4,
                            ' 5, 0 and 3 in that order. They are read-only because their values
                            ' come from the main form, not from user input.
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(0).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(1).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(2).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(2).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(3).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(3).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(4).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(4).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(5).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(5).Cells(1).ReadOnly = True

                            ' Pre-fills the field with the key, so its value is not "keine" unless
                            ' the user changes it, and that field decides the header written at
                            ' save time.
                            Mat_Para_Form.MDB_MWD_txt_Steif.Text = HKP_Load_Kennz

                        Else

                            ''' ******************************************************************************************************************
                            ''' Bei Wahl eines Materials aus bereits eingelesener Materialdatenbank wird der Werkstyp aus den MDB-Daten definiert
                            ''' ******************************************************************************************************************

                            MDBDateiDatInfo = MDB_Daten_Steif(temp_Mat_Index, 2)
                            ' The existing-material branch uses the same mapping from the master
                            ' grid; the type comes from column 2 of the material's row.
                            Mat_Para_Form.MDB_combo_MatK.SelectedItem = MDBDateiDatInfo
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(1).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(0).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(1).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(2).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(1).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(2).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(4).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(2).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(3).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(5).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(3).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(4).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(0).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(4).Cells(1).ReadOnly = True
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(5).Cells(1).Value = F_VA_main.VA_AWT_DataGrid_MasterE_Para.Rows(3).Cells(1).Value
                            Mat_Para_Form.MDB_DataGrid_Steif.Rows(5).Cells(1).ReadOnly = True

                            Mat_Para_Form.MDB_MWD_txt_Steif.Text = HKP_Load_Kennz


                            ''' *************************************************************************************************
                            ''' MATERIALSTUFE: Ermüdung
                            ''' *************************************************************************************************
                            ''' Es erfolgt immer die Übernahme der ZSV-Daten in die Import-Datagrids
                            For temp_AK = 1 To 2
                                ' Fatigue columns 3 and 4 go to grid rows 0 and 1, and a stored 0
                                ' is shown as an empty cell.
                                If MDB_Daten_Ermued(temp_Mat_Index, temp_AK + 2) <> 0 Then
                                    Mat_Para_Form.MDB_DataGrid_Erm.Rows(temp_AK - 1).Cells(1).Value = MDB_Daten_Ermued(temp_Mat_Index, temp_AK + 2)
                                Else
                                    Mat_Para_Form.MDB_DataGrid_Erm.Rows(temp_AK - 1).Cells(1).Value = Nothing
                                End If
                                Mat_Para_Form.MDB_DataGrid_Erm.Rows(temp_AK - 1).Cells(1).ReadOnly = True
                            Next

                            ' The extra text is shown only when header value (0, 1) is 1 or 4.
                            ' Column 4 of MDB_Daten_prob equal to 1 selects the text from column
                            ' 5, and any other value shows "keine".
                            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                                If MDB_Daten_prob(temp_Mat_Index, 4) = 1 Then
                                    Mat_Para_Form.MDB_MWD_txt_Erm.Text = MDB_Daten_prob(temp_Mat_Index, 5)
                                Else
                                    Mat_Para_Form.MDB_MWD_txt_Erm.Text = "keine"

                                End If

                            End If

                            ''' *************************************************************************************************
                            ''' MATERIALSTUFE: Kältemechanik
                            ''' *************************************************************************************************
                            Mat_Para_Form.MDB_check_Kaelte.Visible = True
                            ' Both cold-mechanics controls are made visible for existing materials
                            ' only. For a new material they keep the form's default state.
                            Mat_Para_Form.MDB_txt_Kaelte.Visible = True

                            ' Only cold values of exactly 1 in columns 3..7 are counted. Five of them
                            ' choose the AWT branch. Any other values show the database
                            ' values.
                            temp_MDB_Index = 0
                            For temp_AK = 1 To 5
                                If MDB_Daten_Kaelte(temp_Mat_Index, temp_AK + 2) = 1 Then temp_MDB_Index = temp_MDB_Index + 1
                            Next
                            ' Example: stored values 1, 1, 1, 1, 1 give a count of 5, blank cells
                            ' and a checked box. Values 1, 1, 0.9, 1, 1 give 4, so the stored
                            ' values are shown instead.
                            If temp_MDB_Index = 5 Then
                                ''' Übernahme von K-Beiwerten aus AWT
                                For temp_AK = 1 To 5
                                    ' In this branch the cells are blanked, not filled with the
                                    ' stored 1 values.
                                    Mat_Para_Form.MDB_DataGrid_Kaelte.Rows(temp_AK - 1).Cells(1).Value = ""
                                    Mat_Para_Form.MDB_DataGrid_Kaelte.Rows(temp_AK - 1).Cells(1).ReadOnly = True
                                Next

                                Mat_Para_Form.MDB_check_Kaelte.Checked = True
                            Else
                                ''' Übernahme von K-Beiwerten aus Datenbank
                                Mat_Para_Form.MDB_check_Kaelte.Checked = False
                                ' In the database branch the box is unchecked and disabled so the
                                ' user cannot switch to the other branch. In the other branch
                                ' Enabled is left unchanged.
                                Mat_Para_Form.MDB_check_Kaelte.Enabled = False
                                For temp_AK = 1 To 5
                                    Mat_Para_Form.MDB_DataGrid_Kaelte.Rows(temp_AK - 1).Cells(1).Value = MDB_Daten_Kaelte(temp_Mat_Index, temp_AK + 2)
                                    Mat_Para_Form.MDB_DataGrid_Kaelte.Rows(temp_AK - 1).Cells(1).ReadOnly = True
                                Next
                            End If

                            ''' *************************************************************************************************
                            ''' MATERIALSTUFE: LKM => Kosten
                            ''' *************************************************************************************************
                            For temp_AK = 1 To 3
                                ' Cost columns 3..5 go to grid rows 0..2, and a stored 0 is shown
                                ' as an empty string.
                                If MDB_Daten_Kosten(temp_Mat_Index, temp_AK + 2) <> 0 Then
                                    Mat_Para_Form.MDB_DataGrid_Kosten.Rows(temp_AK - 1).Cells(1).Value = MDB_Daten_Kosten(temp_Mat_Index, temp_AK + 2)
                                Else
                                    Mat_Para_Form.MDB_DataGrid_Kosten.Rows(temp_AK - 1).Cells(1).Value = ""
                                End If
                                Mat_Para_Form.MDB_DataGrid_Kosten.Rows(temp_AK - 1).Cells(1).ReadOnly = True
                            Next
                        End If

                        Prog_Abfrage = 0
                        ' The dialog always opens on its first tab, regardless of which tab was
                        ' last shown.
                        Mat_Para_Form.TabControl1.SelectTab(0)
                        Mat_Para_Form.ShowDialog()

                        ''' Die nachfolgenden Ablenkungen zur Festerlegung des Zeimessen-Index für das Grid-Einlesen erfolgt
                        ''' wenn die Prog_Abfrage auch den Wert "1" hat; dann ist das Formular Materialeigenschaften ok;
                        ''' ist dies nicht der Fall, wird der nachfolgende Code-Teil nicht ausgeführt
                        If Prog_Abfrage = 1 Then

                            ' The type is read back from the dialog, because the user may change
                            ' the pre-selected value.
                            MDBDateiDatInfo = Mat_Para_Form.MDB_combo_MatK.SelectedItem
                            ' Only ADS, ABS and ATS lead to saving. Any other item skips the
                            ' arrays, the AZF file and MDB_speichern, and sets temp_Error 1.
                            If MDBDateiDatInfo = "ADS" Or MDBDateiDatInfo = "ABS" Or MDBDateiDatInfo = "ATS" Then

                                ''' Überprüfen, ob Material bereits vorhanden ist, d.h. Index kleiner gleich Anzahl Steifigkeitsdaten
                                If temp_Mat_Index <= CInt(MDB_Daten_Steif(0, 0)) Then

                                Else

                                    ''' Index größer Anzahl Steifigkeitsdaten => "Neues Material"
                                    ''' Reservierung der temporären Daten-Classe; Ladedaten
                                    ''' Es wird der Index für das "temporäre Klassismoduldatenfeld" Steif neu berechnet und definiert;
                                    ''' temp_Mat_Index definiert.
                                    temp_MDBMat_anzahlB = MDB_Daten_Steif(0, 0)
                                    ' An existing material needs no resize, so the enclosing If
                                    ' branch is empty. For a new one, every data row 1..n of the
                                    ' five arrays is first copied into temporary arrays, because
                                    ' ReDim without Preserve below clears the originals.
                                    Dim MDB_Daten_Steif_temp(temp_MDBMat_anzahlB, 8), MDB_Daten_Ermued_temp(temp_MDBMat_anzahlB, 4), MDB_Daten_Kaelte_temp(temp_MDBMat_anzahlB, 7),
                                            MDB_Daten_Kosten_temp(temp_MDBMat_anzahlB, 5)
                                    ' Holds the copy of MDB_Daten_prob. It is declared with one
                                    ' row and then re-dimensioned to n rows, the same row count as
                                    ' the other temporary arrays.
                                    Dim MDB_Daten_Steif_temp_x(1, 8)
                                    ReDim MDB_Daten_Steif_temp_x(temp_MDBMat_anzahlB, 8)
                                    For temp_AK = 1 To temp_MDBMat_anzahlB
                                        For temp_MDB_Index = 1 To 8
                                            MDB_Daten_Steif_temp(temp_AK, temp_MDB_Index) = MDB_Daten_Steif(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 4
                                            MDB_Daten_Ermued_temp(temp_AK, temp_MDB_Index) = MDB_Daten_Ermued(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 7
                                            MDB_Daten_Kaelte_temp(temp_AK, temp_MDB_Index) = MDB_Daten_Kaelte(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 5
                                            MDB_Daten_Kosten_temp(temp_AK, temp_MDB_Index) = MDB_Daten_Kosten(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 8
                                            MDB_Daten_Steif_temp_x(temp_AK, temp_MDB_Index) = MDB_Daten_prob(temp_AK, temp_MDB_Index)
                                        Next

                                    Next

                                    ''' Originaldaten werden aufgelöst; auf neuen Datensatzindex berechnen und auf alten Werkstoffstyp setzen;
                                    MDB_Daten_Steif_temp(0, 0) = temp_MDBMat_anzahlB
                                    ' Saves the header type before the arrays are cleared. Only
                                    ' header cells (0, 0) and (0, 1) are carried over, and column
                                    ' 0 of data rows is never copied.
                                    MDB_Daten_Steif_temp(0, 1) = MDB_Daten_Steif(0, 1)

                                    ''' Daten auf zweiten temporären Datensatz übertragen: +1 für neue Steifigkeitsdaten
                                    temp_MDBMat_anzahlB = temp_MDBMat_anzahlB + 1
                                    ' Each array grows by one row. Example: n = 3 gives rows 0..4,
                                    ' where rows 1..3 are refilled below and row 4 stays empty for
                                    ' the new material.
                                    ReDim MDB_Daten_Steif(temp_MDBMat_anzahlB, 8), MDB_Daten_Ermued(temp_MDBMat_anzahlB, 4), MDB_Daten_Kaelte(temp_MDBMat_anzahlB, 7),
                                            MDB_Daten_Kosten(temp_MDBMat_anzahlB, 5)
                                    ' The second ReDim sets the final size of MDB_Daten_prob to
                                    ' n+1 rows by 9 columns (0..8).
                                    ReDim MDB_Daten_prob(1, 8)
                                    ReDim MDB_Daten_prob(temp_MDBMat_anzahlB, 8)

                                    ''' Übertragung vorhandener Daten = totale Anzahl -1
                                    For temp_AK = 1 To temp_MDBMat_anzahlB - 1
                                        ' Restores rows 1..n column by column, with the same
                                        ' column ranges that were copied out above.
                                        For temp_MDB_Index = 1 To 8
                                            MDB_Daten_Steif(temp_AK, temp_MDB_Index) = MDB_Daten_Steif_temp(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 4
                                            MDB_Daten_Ermued(temp_AK, temp_MDB_Index) = MDB_Daten_Ermued_temp(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 7
                                            MDB_Daten_Kaelte(temp_AK, temp_MDB_Index) = MDB_Daten_Kaelte_temp(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 5
                                            MDB_Daten_Kosten(temp_AK, temp_MDB_Index) = MDB_Daten_Kosten_temp(temp_AK, temp_MDB_Index)
                                        Next
                                        For temp_MDB_Index = 1 To 8
                                            MDB_Daten_prob(temp_AK, temp_MDB_Index) = MDB_Daten_Steif_temp_x(temp_AK, temp_MDB_Index)
                                        Next

                                    Next
                                    ' The header count now includes the new row, so temp_Mat_Index
                                    ' (count+1 before the resize) points inside the array.
                                    MDB_Daten_Steif(0, 0) = temp_MDBMat_anzahlB
                                    MDB_Daten_Steif(0, 1) = MDB_Daten_Steif_temp(0, 1)

                                End If

                                ''' Übergabe von Einzelparametern
                                ''' Überschreiben der Bezeichnung und Werkstofftyp
                                ''' Bei neuem Material wurde zuvor der Parameterindex = temp_Mat_Index um einen Datensatz erweitert
                                temp_index = temp_Mat_Index
                                ' Runs for a new and an existing material alike, because
                                ' temp_index is the target row in both cases.
                                If MDBDateiDatInfo = "ADS" Or MDBDateiDatInfo = "ABS" Or MDBDateiDatInfo = "ATS" Then
                                    ' Name and type go to columns 1 and 2 of the target row, which
                                    ' overwrites them when an existing material is replaced.
                                    MDB_Daten_Steif(temp_index, 1) = Neu_Mat_Bez
                                    MDB_Daten_Steif(temp_index, 2) = MDBDateiDatInfo

                                    ''' Datensatzweise Daten übertragen
                                    For temp_AK = 1 To 6
                                        ' Stiffness grid rows 0..5 are converted with Str2Val and
                                        ' stored in columns 3..8 of the target row.
                                        MDB_Daten_Steif(temp_index, temp_AK + 2) = Str2Val(Mat_Para_Form.MDB_DataGrid_Steif.Rows(temp_AK - 1).Cells(1).Value)
                                    Next


                                    ''' Für den Erweiterungsfall wird der Index temp_index herangezogen
                                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then

                                        ''' Es wird geprüft, ob eine Auslegung von WS-Proben vorgenommen werden soll
                                        If Mat_Para_Form.MDB_MWD_txt_Steif.Text = "keine" Then


                                            ''' Übergabe von Kopfdaten
                                            MDB_Daten_prob(temp_index, 1) = MDB_Daten_Steif(temp_index, 1)
                                            ' When the field reads "keine", the header gets flag 0
                                            ' and the text "keine". Otherwise it gets flag 1 and
                                            ' the field's text, in columns 2 and 3 of the
                                            ' material's MDB_Daten_prob row.
                                            MDB_Daten_prob(temp_index, 2) = 0
                                            MDB_Daten_prob(temp_index, 3) = "keine"

                                        Else
                                            ''' Übergabe von Kopfdaten
                                            MDB_Daten_prob(temp_index, 1) = MDB_Daten_Steif(temp_index, 1)
                                            MDB_Daten_prob(temp_index, 2) = 1
                                            MDB_Daten_prob(temp_index, 3) = Mat_Para_Form.MDB_MWD_txt_Steif.Text

                                        End If
                                    End If
                                End If


                                ''' *********************************************************************************************
                                ''' Einlesen der gewählten Masterkurven-Daten: T, f und E-Modul
                                ''' *********************************************************************************************

                                Dim ENG_Zug_Versuchsdaten(1, 3) As Double
                                ' Two passes over the master grid: the first counts the rows whose
                                ' column 4 checkbox is True, and the second fills the array sized
                                ' by that count.
                                Dim temp_Dia_Anzahl As Integer = 0

                                For temp_AK = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount
                                    If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(temp_AK - 1).Cells(4).Value = True Then
                                        temp_Dia_Anzahl = temp_Dia_Anzahl + 1
                                    End If
                                Next

                                ' Resizes to count rows (1-based), and row 0 stays unused.
                                ' Example: 5 grid rows with 3 checked give data rows 1..3.
                                ReDim ENG_Zug_Versuchsdaten(temp_Dia_Anzahl, 3)

                                temp_Dia_Anzahl = 0

                                For temp_AK = 1 To F_VA_main.VA_AWT_DataGrid_MasterE.RowCount

                                    If F_VA_main.VA_AWT_DataGrid_MasterE.Rows(temp_AK - 1).Cells(4).Value = True Then
                                        temp_Dia_Anzahl = temp_Dia_Anzahl + 1
                                        ' Columns 1, 2 and 3 of each checked row are stored in
                                        ' that order, matching the T, f and E-Modul header written
                                        ' below.
                                        ENG_Zug_Versuchsdaten(temp_Dia_Anzahl, 1) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(temp_AK - 1).Cells(1).Value
                                        ENG_Zug_Versuchsdaten(temp_Dia_Anzahl, 2) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(temp_AK - 1).Cells(2).Value
                                        ENG_Zug_Versuchsdaten(temp_Dia_Anzahl, 3) = F_VA_main.VA_AWT_DataGrid_MasterE.Rows(temp_AK - 1).Cells(3).Value
                                    End If

                                Next

                                Dim temp_Stringline_ENG(1), temp_String_ENG As String
                                ReDim temp_Stringline_ENG(7 + temp_Dia_Anzahl)

                                temp_Stringline_ENG(1) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
                                temp_Stringline_ENG(2) = "Anzahl Spalten: 3" & vbNewLine
                                temp_Stringline_ENG(3) = "Anzahl Zeilen: " & temp_Dia_Anzahl & vbNewLine
                                temp_Stringline_ENG(4) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine
                                temp_Stringline_ENG(5) = "T" & vbTab & "f" & vbTab & "E-Modul" & vbNewLine
                                temp_Stringline_ENG(6) = "[°C]" & vbTab & "[Hz]" & vbTab & "[N/mm²]" & vbNewLine
                                temp_Stringline_ENG(7) = "-----------------------------------------------------------------------------------------------------------------" & vbNewLine

                                Dim Steif_aktz(), Steif_akt_string As String, temp_Stringline_x As Integer, temp_Steifstring_x As Integer


                                ' Data lines start after the seven header lines, and
                                ' temp_Stringline_x ends as the index of the last line to write.
                                temp_Stringline_x = 7
                                For temp_AK = 1 To temp_Dia_Anzahl
                                    temp_Stringline_x = temp_Stringline_x + 1

                                    ' Each Double is turned into text by implicit conversion, so
                                    ' the decimal separator follows the current culture. Fields
                                    ' are tab-separated, and every line ends with vbNewLine.
                                    Steif_akt_string = ENG_Zug_Versuchsdaten(temp_AK, 1)
                                    Steif_akt_string = Steif_akt_string & vbTab & ENG_Zug_Versuchsdaten(temp_AK, 2)
                                    Steif_akt_string = Steif_akt_string & vbTab & ENG_Zug_Versuchsdaten(temp_AK, 3) & vbNewLine
                                    temp_Stringline_ENG(temp_Stringline_x) = Steif_akt_string

                                Next


                                Dim steifgkt_Daten_filename As String, FileNr1 As Integer
                                steifgkt_Daten_filename = Prog_Projekt_Pfad & "Material\" & temp_MatBez & "\" & HKP_Load_Kennz & ".AZF"
                                ' FreeFile returns an unused file number for this file's handle.
                                FileNr1 = FreeFile()
                                ' OpenMode.Output creates the file or empties an existing one, so
                                ' a repeated import of the same key replaces the file.
                                FileOpen(FileNr1, steifgkt_Daten_filename, OpenMode.Output)

                                ' Print adds no line break of its own; each string already ends
                                ' with vbNewLine, which gives one line per array entry.
                                For Temp_zeile As Integer = 1 To temp_Stringline_x
                                    Print(FileNr1, temp_Stringline_ENG(Temp_zeile))
                                Next


                                FileClose(FileNr1)

                                ' The database is saved with the current header type and count and
                                ' all five arrays. No Try block is used, so an exception from the
                                ' file writing leaves this Sub before the save.
                                Call AD_DatVerw.DALRODOR_DatV.MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)

                            Else
                                ' The type chosen in the dialog was not ADS, ABS or ATS, so neither
                                ' the file nor the database is written.
                                temp_Error = 1
                            End If

                        Else
                            ' Parameter dialog cancelled: nothing is written, and the arrays keep
                            ' the state loaded from the file.
                            temp_Error = 1
                        End If

                    Else
                        ' Material selection cancelled or closed without OK.
                        temp_Error = 1
                    End If

                End If
            End If

        End If
' Common exit for all GoTo ende jumps. temp_Error is 1 after a cancel, or holds the code returned
' by MDB_oeffnen.
ende:


    End Sub

#End Region 'VA_SZSV_HK_Para_uebernehmen: Material übernehmen

End Module
