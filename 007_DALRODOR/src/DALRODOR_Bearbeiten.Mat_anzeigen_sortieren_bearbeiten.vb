' Works on the material database tables (stiffness, fatigue, frost, cost, test and SPP arrays),
' which are shared module-level state indexed by the same row number per material. One routine
' looks a material up by name, reads a test-data file for its master curve or fatigue function and
' lists it in a grid dialog. Another regroups the rows of all these tables by layer category in a
' fixed order, moving them together so one row index keeps describing one material. The third
' fills the edit dialog from the tables according to the category and hands the values on for
' storing only when the dialog reports acceptance. Row 0 of the stiffness table carries the
' material count in column 0 and a mode flag in column 1 that decides whether the test table has
' per-material rows and how it is shown.
Imports System.IO
Imports VB = Microsoft.VisualBasic
Imports AD_0
Imports AD_DatVerw

Partial Module DALRODOR_Bearbeiten

    ''' <summary>
    ''' Shows the test data behind one material: temp_index 1 lists the master curve (temperature,
    ''' frequency, modulus), 2 lists the fatigue function (strain, cycle count). For any other
    ''' temp_index neither branch runs and the dialog opens with an unprepared grid and a count of
    ''' 0.
    ''' </summary>
    Public Sub MDB_VD_anzeigen(temp_index As Integer, temp_MatBez As String)
        Dim DataGrid As New F_MDB_VD_Anzeige_
        Dim AZF(,) As Object = New Object(1, 1) {}      'Datenfeld für Einlesen der Auftragszusatzfile Versuchsdaten einzelner Proben
        Dim AnzP As Integer                             'Anzahl der gelesenen Parameterzeilen
        Dim AnzZ As Integer                             'Anzahl der gelesenen Datenzeilen
        Dim Error_Code As Integer                       'Fehlerc0de für Einlesen
        Dim Testdat As String                           'Dateiname
        Dim z As Integer
        Dim Index_Temp As Integer
        Dim Index_Freq As Integer
        Dim Index_E_Mo As Integer
        Dim temp_Temp As Double
        Dim temp_Freq As Double
        Dim temp_E_Mo As Double
        Dim Index_eps_horiz As Integer
        Dim Index_N_makro As Integer
        Dim temp_eps_horiz As Double
        Dim temp_N_makro As Long
        Dim z_ As Object
        Dim temp_MDB_index As Integer = 0               'Index

        ' With mode flag 2 the test table has no per-material rows (the sort routine sizes it 1 by
        ' 8), so there are no file names to look up and the routine returns without a dialog.
        If MDB_Daten_Steif(0, 1) = 2 Then
            Exit Sub
        End If

        ' Linear search over rows 1 to the count in (0,0); column 1 holds the material name and
        ' the first matching row wins. Index 0 is kept as the "not found" marker, which is safe
        ' because data rows start at 1.
        For z_ = 1 To MDB_Daten_Steif(0, 0)
            If temp_MatBez = MDB_Daten_Steif(z_, 1) Then
                temp_MDB_index = z_
                Exit For
            End If
        Next
        ' An unknown name ends the routine silently, without a dialog or error code.
        If temp_MDB_index = 0 Then
            Exit Sub
        End If
        If temp_index = 1 Then 'VD Hauptkurve
            ' Column 3 of the test table holds the base name of the master-curve file; the edit
            ' routine shows the same column when column 2 equals 1.
            Testdat = MDB_Daten_prob(temp_MDB_index, 3)      'Testdat= Dateiname der Hauptkurve
            ' No separator is added before "Material\", so Prog_Projekt_Pfad must already end with
            ' one; for a base name K1 the result is the project path followed by Material\, the
            ' database name, \K1.AZF.
            Testdat = Prog_Projekt_Pfad & "Material\" & MDB_Name & "\" & Testdat & ".AZF"
            If Not File.Exists(Testdat) Then
                Exit Sub
            End If
            Error_Code = 0                                      'Einlesen der Daten
            ' The reader fills AZF with a header layout: row 0 holds the counts, row 1 the
            ' parameter names per column, and the data records start at row 3. A missing file or a
            ' non-zero error code ends the routine without showing anything.
            AD_DatVerw.SELMEVO_DatV.VA_AWT_ZF_oeffnen(Testdat, AZF, Error_Code)
            If Error_Code <> 0 Then
                Exit Sub
            End If
            AnzP = AZF(0, 1)                                    'AnzP=Anzahl der Datenzeilen
            AnzZ = AZF(0, 2)                                    'AnzZ=Anzahl der Datens?tze
            ' Columns are found by their name in row 1, so column order in the file does not
            ' matter; if a name occurs twice the last column wins, and a name that is absent
            ' leaves its index at 0.
            For z = 1 To AnzZ                                   'Index der Parameter suchen
                If AZF(1, z) = "T" Then
                    Index_Temp = z
                End If
                If AZF(1, z) = "f" Then
                    Index_Freq = z
                End If
                If AZF(1, z) = "E-Modul" Then
                    Index_E_Mo = z
                End If
            Next
            DataGrid.DataGrid.ColumnCount = 4                   'Datagrid vorbereiten
            DataGrid.DataGrid.RowCount = AnzP
            ' Only language indexes 1 and 2 set captions; any other value leaves the designer
            ' defaults.
            Select Case Prog_SPN_index
                Case 1  'GER
                    DataGrid.Text = "Versuchsdaten Hauptkurve"
                    DataGrid.DataGrid.Columns(0).HeaderText = "Nr."
                    DataGrid.DataGrid.Columns(1).HeaderText = "Temperatur [°C]"
                    DataGrid.DataGrid.Columns(2).HeaderText = "Frequenz [Hz]"
                    DataGrid.DataGrid.Columns(3).HeaderText = "E-Modul [N/mm²]"
                Case 2  'ENG
                    DataGrid.Text = "Test data Mastercurve"
                    DataGrid.DataGrid.Columns(0).HeaderText = "Nr."
                    DataGrid.DataGrid.Columns(1).HeaderText = "Temperature [°C]"
                    DataGrid.DataGrid.Columns(2).HeaderText = "Frequency [Hz]"
                    DataGrid.DataGrid.Columns(3).HeaderText = "E-Modul [N/mm²]"

            End Select
            ' Grid rows are zero-based while data starts at AZF row 3, hence the two offsets: z =
            ' 1 reads AZF row 3 and writes grid row 0 with number 1.
            For z = 1 To AnzP                                   'Ausgabe der Datens?tze
                temp_Temp = AZF(z + 2, Index_Temp)
                temp_Freq = AZF(z + 2, Index_Freq)
                temp_E_Mo = AZF(z + 2, Index_E_Mo)
                DataGrid.DataGrid.Rows(z - 1).Cells(0).Value = z
                DataGrid.DataGrid.Rows(z - 1).Cells(1).Value = temp_Temp
                DataGrid.DataGrid.Rows(z - 1).Cells(2).Value = temp_Freq
                DataGrid.DataGrid.Rows(z - 1).Cells(3).Value = temp_E_Mo
            Next
        End If

        ' Same scheme as the master curve, but the file name comes from column 5 of the test table
        ' and the columns looked up are eps_horiz and N_makro.
        If temp_index = 2 Then 'VD Ermüdungsfunktion
            Testdat = MDB_Daten_prob(temp_MDB_index, 5)      'Testdat= Dateiname der Ermüdungsfunktion
            Testdat = Prog_Projekt_Pfad & "Material\" & MDB_Name & "\" & Testdat & ".AZF"
            If Not File.Exists(Testdat) Then
                Exit Sub
            End If

            AD_DatVerw.SELMEVO_DatV.VA_AWT_ZF_oeffnen(Testdat, AZF, Error_Code)        'Einlesen der Daten
            If Error_Code <> 0 Then
                Exit Sub
            End If
            AnzP = AZF(0, 1)                                    'AnzP=Anzahl der Datenzeilen
            AnzZ = AZF(0, 2)                                    'AnzZ=Anzahl der Datens?tze
            For z = 1 To AnzZ                                   'Index der Parameter suchen
                If AZF(1, z) = "eps_horiz" Then
                    Index_eps_horiz = z
                End If
                If AZF(1, z) = "N_makro" Then
                    Index_N_makro = z
                End If
            Next
            DataGrid.DataGrid.ColumnCount = 3                   'Datagrid vorbereiten
            DataGrid.DataGrid.RowCount = AnzP
            Select Case Prog_SPN_index
                Case 1  'GER
                    DataGrid.Text = "Versuchsdaten Ermüdungsfunktion"
                    DataGrid.DataGrid.Columns(0).HeaderText = "Nr."
                    DataGrid.DataGrid.Columns(1).HeaderText = "el. Anf. Dehn. [‰]"
                    DataGrid.DataGrid.Columns(2).HeaderText = "N_Makro [-]"
                Case 2  'ENG
                    DataGrid.Text = "Test data fatigue function"
                    DataGrid.DataGrid.Columns(0).HeaderText = "Nr."
                    DataGrid.DataGrid.Columns(1).HeaderText = "elast. strain [‰]"
                    DataGrid.DataGrid.Columns(2).HeaderText = "N_Makro [-]"
            End Select
            For z = 1 To AnzP                                   'Ausgabe der Datens?tze
                temp_eps_horiz = AZF(z + 2, Index_eps_horiz)
                ' temp_N_makro is a Long, so the assignment from Object rounds a fractional cycle
                ' count to a whole number before it is shown.
                temp_N_makro = AZF(z + 2, Index_N_makro)
                DataGrid.DataGrid.Rows(z - 1).Cells(0).Value = z
                DataGrid.DataGrid.Rows(z - 1).Cells(1).Value = temp_eps_horiz
                DataGrid.DataGrid.Rows(z - 1).Cells(2).Value = temp_N_makro
            Next
        End If

        ' AnzP is the record count of whichever branch ran, shown next to the material name.
        DataGrid.TextBox_MatBez.Text = temp_MatBez
        DataGrid.TextBox_AnzDat.Text = AnzP
        ' Modal display only; nothing entered in this dialog is read back into the tables.
        DataGrid.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reorders every row of the stiffness, fatigue, frost, cost, test and SPP tables by the
    ''' category in stiffness column 2, in the fixed order below, copying matching rows of all
    ''' tables together so their indexes stay aligned. temp_error is not assigned here.
    ''' </summary>
    Public Sub MDB_Mat_sortieren(ByRef temp_error As Integer)
        Dim Schicht_namen(8) As String
        Dim n_schichten As Integer
        Dim z As Integer, z_ As Integer, x As Integer
        Dim MDB_sort_Steif(,) As Object                  '2 dimensionales Datenfeld
        Dim MDB_sort_Erm(,) As Object                  '2 dimensionales Datenfeld
        Dim MDB_sort_Kaelte(,) As Object                  '2 dimensionales Datenfeld
        Dim MDB_sort_Kosten(,) As Object                  '2 dimensionales Datenfeld
        Dim MDB_sort_Prob(,) As Object                  '2 dimensionales Datenfeld
        Dim MDB_sort_SPP(,) As Object                  '2 dimensionales Datenfeld
        Dim n_steif As Integer

        ' With no materials the tables are left untouched.
        n_schichten = MDB_Daten_Steif(0, 0)                 'Anzahl der Schichten aus Schichttabelle
        If n_schichten = 0 Then
            Exit Sub
        End If

        ' Position in this array is the sort order; element 0 is unused so the loop can start at
        ' 1.
        Schicht_namen(1) = "ADS"
        Schicht_namen(2) = "ABS"
        Schicht_namen(3) = "ATS"
        Schicht_namen(4) = "FSS"
        Schicht_namen(5) = "ToB"
        Schicht_namen(6) = "HGT"
        Schicht_namen(7) = "Boden"
        Schicht_namen(8) = "All_Mat"

        ' Working copies take the current contents; the second bound of each ReDim is the highest
        ' used column of that table, and column 0 is not copied.
        ReDim MDB_sort_Steif(n_schichten, 8)
        ReDim MDB_sort_Erm(n_schichten, 4)
        ReDim MDB_sort_Kaelte(n_schichten, 7)
        ReDim MDB_sort_Kosten(n_schichten, 5)
        ReDim MDB_sort_SPP(n_schichten, 8)
        ' Under mode flag 2 the test table is only a 1 by 8 placeholder, so it is neither copied
        ' nor rebuilt to full size.
        ReDim MDB_sort_Prob(1, 8)
        If MDB_Daten_Steif(0, 1) <> 2 Then
            ReDim MDB_sort_Prob(n_schichten, 8)
        End If
        For z = 1 To n_schichten
            For z_ = 1 To 8
                MDB_sort_Steif(z, z_) = MDB_Daten_Steif(z, z_)
            Next
            For z_ = 1 To 4
                MDB_sort_Erm(z, z_) = MDB_Daten_Ermued(z, z_)
            Next
            For z_ = 1 To 7
                MDB_sort_Kaelte(z, z_) = MDB_Daten_Kaelte(z, z_)
            Next
            For z_ = 1 To 5
                MDB_sort_Kosten(z, z_) = MDB_Daten_Kosten(z, z_)
            Next
            If MDB_Daten_Steif(0, 1) <> 2 Then
                For z_ = 1 To 8
                    MDB_sort_Prob(z, z_) = MDB_Daten_prob(z, z_)
                Next
            End If
            For z_ = 1 To 8
                MDB_sort_SPP(z, z_) = MDB_Daten_SPP(z, z_)
            Next
        Next

        MDB_sort_Steif(0, 0) = n_schichten
        MDB_sort_Steif(0, 1) = MDB_Daten_Steif(0, 1)                 'NICHT sortieren
        ' ReDim without Preserve clears the live tables; only the count and mode flag of stiffness
        ' row 0 are restored, so row 0 of the other tables and every column 0 start empty.
        ReDim MDB_Daten_Steif(n_schichten, 8)
        ReDim MDB_Daten_Ermued(n_schichten, 4)
        ReDim MDB_Daten_Kaelte(n_schichten, 7)
        ReDim MDB_Daten_Kosten(n_schichten, 5)
        ReDim MDB_Daten_SPP(n_schichten, 8)
        ReDim MDB_Daten_prob(1, 8)
        If MDB_sort_Steif(0, 1) <> 2 Then
            ReDim MDB_Daten_prob(n_schichten, 8)
        End If
        MDB_Daten_Steif(0, 0) = n_schichten                              'Anzahl der Schichten aus Schichttabelle
        MDB_Daten_Steif(0, 1) = MDB_sort_Steif(0, 1)                     'NICHT sortieren
        n_steif = 0                                                                              'ES WIRD SORTIERT
        ' The outer loop walks the categories and the inner loop the old rows in their old order,
        ' so within a category the original order is kept. Example: old rows HGT, ADS, ADS, Boden
        ' come out as old rows 2, 3, 1, 4.
        For z = 1 To 8
            For z_ = 1 To n_schichten
                ' A row whose category matches none of the eight names is never copied, so n_steif
                ' ends below n_schichten and the tail rows stay empty while (0,0) still holds
                ' n_schichten.
                If Schicht_namen(z) = MDB_sort_Steif(z_, 2) Then
                    n_steif = n_steif + 1
                    For x = 1 To 8
                        MDB_Daten_Steif(n_steif, x) = MDB_sort_Steif(z_, x)
                    Next
                    For x = 1 To 4
                        MDB_Daten_Ermued(n_steif, x) = MDB_sort_Erm(z_, x)
                    Next
                    For x = 1 To 7
                        MDB_Daten_Kaelte(n_steif, x) = MDB_sort_Kaelte(z_, x)
                    Next
                    For x = 1 To 5
                        MDB_Daten_Kosten(n_steif, x) = MDB_sort_Kosten(z_, x)
                    Next
                    If MDB_sort_Steif(0, 1) <> 2 Then
                        For x = 1 To 8
                            MDB_Daten_prob(n_steif, x) = MDB_sort_Prob(z_, x)
                        Next
                    End If
                    For x = 1 To 8
                        MDB_Daten_SPP(n_steif, x) = MDB_sort_SPP(z_, x)
                    Next
                End If
            Next
        Next
    End Sub

    ''' <summary>
    ''' Opens the edit dialog for one material, prefilled according to its category, and sets
    ''' temp_Error to 1 when the name is unknown or any runtime error occurs.
    ''' </summary>
    Public Sub MDB_Mat_bearbeiten(temp_MatBez As String, ByRef temp_Error As Integer)
        Dim MDB_Para As New F_MDB_Material_Para_
        Dim z As Integer
        Dim MDB_Mat_index As Integer
        Dim MDB_Mat_K As String
        Dim n_steif_arr As Integer

        ' Any runtime error, including a grid row index the form does not provide, jumps to ERROR_
        ' and skips the dialog and the write-back.
        On Error GoTo ERROR_

        MDB_Para.MDB_MWD_Button_Steif_Eingabe.Visible = False
        MDB_Para.MDB_MWD_Button_Kaelte_Eingabe.Visible = False
        Select Case Prog_SPN_index
            Case 1
                MDB_Para.Text = "Material bearbeiten"
            Case 2
                MDB_Para.Text = "Edit material"
        End Select

        MDB_Mat_index = 0
        MDB_Mat_K = ""
        ' Same name lookup as in the display routine; the category from column 2 decides which
        ' grids are filled below.
        For z = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(z, 1) = temp_MatBez Then
                MDB_Mat_index = z
                MDB_Mat_K = MDB_Daten_Steif(z, 2)
                Exit For
            End If
        Next
        If MDB_Mat_index = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        Select Case Prog_SPN_index
            Case 1
                MDB_Para.Text = "Material bearbeiten"
            Case 2
                MDB_Para.Text = "Edit material"
        End Select
        ' The name box is made read-only, so editing cannot change the key used to find the row
        ' again.
        MDB_Para.MDB_combo_MatK.SelectedItem = MDB_Mat_K
        MDB_Para.MDB_TextBox_MatBez.Text = temp_MatBez
        MDB_Para.MDB_TextBox_MatBez.ReadOnly = True
        ' Asphalt layers: six stiffness values come from stiffness columns 3 to 8, then test,
        ' fatigue, frost, cost and SPP data follow.
        If MDB_Mat_K = "ADS" Or MDB_Mat_K = "ABS" Or MDB_Mat_K = "ATS" Then
            For z = 1 To 6
                MDB_Para.MDB_DataGrid_Steif.Rows(z - 1).Cells(1).Value = MDB_Daten_Steif(MDB_Mat_index, (z + 2))
            Next
            ' Mode flag 3 shows raw test values: test columns 1 to 4 for stiffness here, columns 5
            ' to 8 for fatigue further down.
            If MDB_Daten_Steif(0, 1) = 3 Then
                For z = 1 To 4
                    MDB_Para.MDB_DataGrid_ProbSteif.Rows(z - 1).Cells(1).Value = MDB_Daten_prob(MDB_Mat_index, z)
                Next
            End If
            ' Mode flags 1 and 4 show a file name instead: column 2 equal to 1 means column 3
            ' holds the master-curve file, otherwise "keine" (none) is shown; columns 4 and 5 play
            ' the same role for fatigue.
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(MDB_Mat_index, 2) = 1 Then
                    MDB_Para.MDB_MWD_txt_Steif.Text = MDB_Daten_prob(MDB_Mat_index, 3)
                Else
                    MDB_Para.MDB_MWD_txt_Steif.Text = "keine"
                End If
            End If
            ' Mode flag 2 only reveals the stiffness input button; no test values are shown.
            If MDB_Daten_Steif(0, 1) = 2 Then
                MDB_Para.MDB_MWD_Button_Steif_Eingabe.Visible = True
            End If
            For z = 1 To 2
                ' A fatigue value of 0 is shown as an empty cell rather than as zero.
                If MDB_Daten_Ermued(MDB_Mat_index, z + 2) <> 0 Then
                    MDB_Para.MDB_DataGrid_Erm.Rows(z - 1).Cells(1).Value = MDB_Daten_Ermued(MDB_Mat_index, z + 2)
                Else
                    MDB_Para.MDB_DataGrid_Erm.Rows(z - 1).Cells(1).Value = Nothing
                End If
            Next
            If MDB_Daten_Steif(0, 1) = 3 Then
                For z = 1 To 4
                    MDB_Para.MDB_DataGrid_ProbErm.Rows(z - 1).Cells(1).Value = MDB_Daten_prob(MDB_Mat_index, (4 + z))
                Next
            End If
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(MDB_Mat_index, 4) = 1 Then
                    MDB_Para.MDB_MWD_txt_Erm.Text = MDB_Daten_prob(MDB_Mat_index, 5)
                Else
                    MDB_Para.MDB_MWD_txt_Erm.Text = "keine"
                End If
            End If
            MDB_Para.MDB_check_Kaelte.Visible = True
            MDB_Para.MDB_txt_Kaelte.Visible = True
            n_steif_arr = 0
            ' Frost values of exactly 1 are counted. Five of them, 1,1,1,1,1, tick the
            ' checkbox and leave the cells blank. Non-numeric entries raise an error here.
            For z = 1 To 5
                If MDB_Daten_Kaelte(MDB_Mat_index, z + 2) = 1 Then n_steif_arr = n_steif_arr + 1
            Next
            ' The checkbox decides between the five-ones case and showing each stored frost value.
            If n_steif_arr = 5 Then
                For z = 1 To 5
                    MDB_Para.MDB_DataGrid_Kaelte.Rows(z - 1).Cells(1).Value = ""
                Next
                MDB_Para.MDB_check_Kaelte.Checked = True
            Else
                MDB_Para.MDB_check_Kaelte.Checked = False
                For z = 1 To 5
                    MDB_Para.MDB_DataGrid_Kaelte.Rows(z - 1).Cells(1).Value = MDB_Daten_Kaelte(MDB_Mat_index, z + 2)
                Next
            End If
            MDB_Para.MDB_MWD_Button_Kaelte_Eingabe.Visible = True
            For z = 1 To 3
                ' Cost columns 3 to 5 fill rows 0 to 2; zero becomes an empty string.
                If MDB_Daten_Kosten(MDB_Mat_index, z + 2) <> 0 Then
                    MDB_Para.MDB_DataGrid_Kosten.Rows(z - 1).Cells(1).Value = MDB_Daten_Kosten(MDB_Mat_index, z + 2)
                Else
                    MDB_Para.MDB_DataGrid_Kosten.Rows(z - 1).Cells(1).Value = ""
                End If
            Next
            MDB_Para.MDB_DataGrid_ImKK.Rows(0).Cells(1).Value = Nothing
            MDB_Para.MDB_DataGrid_ImKK.Rows(1).Cells(1).Value = Nothing
            ' Column 3 equal to 1 marks the material for this grid; columns 4 and 6 fill its two
            ' rows, and a value equal to Nothing under VB comparison leaves the cell empty.
            If MDB_Daten_SPP(MDB_Mat_index, 3) = 1 Then                                                             'Material in KK?
                If MDB_Daten_SPP(MDB_Mat_index, 4) <> Nothing Then                                          'Material Alt
                    MDB_Para.MDB_DataGrid_ImKK.Rows(0).Cells(1).Value = MDB_Daten_SPP(MDB_Mat_index, 4)
                Else
                    MDB_Para.MDB_DataGrid_ImKK.Rows(0).Cells(1).Value = Nothing
                End If
                If MDB_Daten_SPP(MDB_Mat_index, 6) <> Nothing Then                                          'Material Alt
                    MDB_Para.MDB_DataGrid_ImKK.Rows(1).Cells(1).Value = MDB_Daten_SPP(MDB_Mat_index, 6)
                Else
                    MDB_Para.MDB_DataGrid_ImKK.Rows(1).Cells(1).Value = Nothing
                End If
            End If
            MDB_Para.MDB_MWD_txt_ImKK.Text = ""
        End If
        ' Unbound layers: three stiffness values from columns 3 to 5 and the same three cost rows
        ' as the asphalt case.
        If MDB_Mat_K = "FSS" Or MDB_Mat_K = "ToB" Then
            For z = 1 To 3
                MDB_Para.MDB_DataGrid_Steif.Rows(z - 1).Cells(1).Value = MDB_Daten_Steif(MDB_Mat_index, (z + 2))
            Next
            For z = 1 To 3
                If MDB_Daten_Kosten(MDB_Mat_index, z + 2) <> 0 Then
                    MDB_Para.MDB_DataGrid_Kosten.Rows(z - 1).Cells(1).Value = MDB_Daten_Kosten(MDB_Mat_index, z + 2)
                Else
                    MDB_Para.MDB_DataGrid_Kosten.Rows(z - 1).Cells(1).Value = ""
                End If
            Next
        End If
        ' HGT uses two stiffness values, columns 3 and 4.
        If MDB_Mat_K = "HGT" Then
            For z = 1 To 2
                MDB_Para.MDB_DataGrid_Steif.Rows(z - 1).Cells(1).Value = MDB_Daten_Steif(MDB_Mat_index, (z + 2))
            Next
            For z = 1 To 3
                If MDB_Daten_Kosten(MDB_Mat_index, z + 2) <> 0 Then
                    MDB_Para.MDB_DataGrid_Kosten.Rows(z - 1).Cells(1).Value = MDB_Daten_Kosten(MDB_Mat_index, z + 2)
                Else
                    MDB_Para.MDB_DataGrid_Kosten.Rows(z - 1).Cells(1).Value = ""
                End If
            Next
        End If
        ' Boden has one stiffness value; its first cost row is always blank and the second comes
        ' from cost column 4, blank when 0.
        If MDB_Mat_K = "Boden" Then
            MDB_Para.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = MDB_Daten_Steif(MDB_Mat_index, 3)
            MDB_Para.MDB_DataGrid_Kosten.Rows(0).Cells(1).Value = ""
            If MDB_Daten_Kosten(MDB_Mat_index, 4) <> 0 Then
                MDB_Para.MDB_DataGrid_Kosten.Rows(1).Cells(1).Value = MDB_Daten_Kosten(MDB_Mat_index, 4)
            Else
                MDB_Para.MDB_DataGrid_Kosten.Rows(1).Cells(1).Value = ""
            End If

        End If
        ' All_Mat fills only its single stiffness value; no cost grid is filled.
        If MDB_Mat_K = "All_Mat" Then
            MDB_Para.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = MDB_Daten_Steif(MDB_Mat_index, 3)
        End If
        ' Prog_Abfrage is cleared first so a leftover 1 cannot trigger the write-back; only a 1
        ' after the dialog closes passes the form and the row index to MDB_Mat_Para_uebernehmen.
        Prog_Abfrage = 0
        MDB_Para.MDB_MWD_Button_Steif.Visible = True
        MDB_Para.MDB_MWD_Button_Erm.Visible = True
        MDB_Para.ShowDialog()
        If Prog_Abfrage = 1 Then
            Call MDB_Mat_Para_uebernehmen(0, MDB_Mat_index, MDB_Para)
        End If
        Exit Sub
' Reached only through On Error; temp_Error is the sole signal the caller gets.
ERROR_:
        temp_Error = 1
    End Sub

End Module
