''' <summary>
''' Lets the user open a second material database and copy chosen materials from it into the one
''' currently loaded in AD_0.Mod_3. The shared MDB_*_EXT arrays hold the external data, filled by
''' DALRODOR_DatV.MDB_oeffnen. In every table, row 0 is a header: (0,0) holds the row count and
''' (0,1) the database type, and materials sit in rows 1 to (0,0). Copying is refused when the two
''' types differ. Otherwise the loaded arrays are rebuilt, the selected rows are appended under
''' unique names, referenced .AZF files are copied into the project folder, and MDB_Load_Overview
''' redraws the grid.
''' </summary>
Public Class F_MDB_Import_
    ''' <summary>
    ''' Folder of the external database including its trailing separator, split from the chosen file
    ''' name by MDB_Button_LadenExt_Click; also the base for the .AZF source paths.
    ''' </summary>
    Public Shared MDB_Pfad_EXT As String
    ''' <summary>
    ''' File name of the external database without its extension; shown in MDB_txt_Bez_ext.
    ''' </summary>
    Public Shared MDB_Name_EXT As String
    ''' <summary>
    ''' External table arrays share the header layout of the loaded tables: row 0 holds the count
    ''' and type, and column 1 of each data row holds the material name used for matching.
    ''' </summary>
    Public Shared MDB_Daten_Steif_EXT(1, 8) As Object
    Public Shared MDB_Daten_Ermued_EXT(1, 4) As Object
    Public Shared MDB_Daten_Kaelte_EXT(1, 7) As Object
    Public Shared MDB_Daten_Kosten_EXT(1, 5) As Object
    Public Shared MDB_Daten_prob_EXT(1, 8) As Object
    ''' <summary>
    ''' Not passed to MDB_oeffnen; it is only re-dimensioned to the external row count, so its cells
    ''' stay Nothing when they are copied across.
    ''' </summary>
    Public Shared MDB_Daten_SPP_EXT(1, 8) As Object

    Private Sub F_MDB_Import__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Value 1 selects German texts and 2 English; any other value keeps the designer texts.
        Select Case AD_0.Mod_0.Prog_SPN_index

            Case 1      ' deutsch

                MDB_Label_Bez.Text = "geladene MDB :"
                MDB_Label_Typ.Text = "Datenbanktyp :"
                MDB_Label_Bez_ext.Text = "externe MDB laden :"
                MDB_Label_Typ_ext.Text = "Datenbanktyp :"
                MDB_Label_kopieren.Text = "Daten kopieren :"
                MDB_Button_beenden.Text = "Beenden"
                MDB_DataGrid.Columns(0).HeaderText = "Mat.-Nr."
                MDB_DataGrid.Columns(1).HeaderText = "Bezeichnung"
                MDB_DataGrid.Columns(2).HeaderText = "Kennung"
                MDB_DataGrid.Columns(3).HeaderText = "Stichprobe"
                MDB_DataGrid_ext.Columns(0).HeaderText = "Mat.-Nr."
                MDB_DataGrid_ext.Columns(1).HeaderText = "Bezeichnung"
                MDB_DataGrid_ext.Columns(2).HeaderText = "Kennung"
                MDB_DataGrid_ext.Columns(3).HeaderText = "Stichprobe"

            Case 2      ' english

                MDB_Label_Bez.Text = "loaded MDB :"
                MDB_Label_Typ.Text = "Database type :"
                MDB_Label_Bez_ext.Text = "load external MDB :"
                MDB_Label_Typ_ext.Text = "Database type :"
                MDB_Label_kopieren.Text = "Copy data :"
                MDB_Button_beenden.Text = "Close"
                MDB_DataGrid.Columns(0).HeaderText = "Mat.-Nr."
                MDB_DataGrid.Columns(1).HeaderText = "Name"
                MDB_DataGrid.Columns(2).HeaderText = "Type"
                MDB_DataGrid.Columns(3).HeaderText = "Sample"
                MDB_DataGrid_ext.Columns(0).HeaderText = "Mat.-Nr."
                MDB_DataGrid_ext.Columns(1).HeaderText = "Name"
                MDB_DataGrid_ext.Columns(2).HeaderText = "Type"
                MDB_DataGrid_ext.Columns(3).HeaderText = "Sample"

        End Select

        ' Runs after the captions are set, so the loaded database is listed as soon as the form
        ' opens.
        MDB_Load_Overview()

    End Sub

    ''' <summary>
    ''' Rebuilds MDB_DataGrid from the shared AD_0.Mod_3 arrays: one read-only row per material,
    ''' with grid row r-1 showing data row r. It is called on load and again after each copy so the
    ''' grid reflects the enlarged tables.
    ''' </summary>
    Sub MDB_Load_Overview()

        Dim MDB_i As Object

        MDB_txt_Bez.Text = AD_0.Mod_3.MDB_Name
        MDB_txt_Typ.Text = AD_0.Mod_3.MDB_Daten_Steif(0, 1)

        ' The row count comes from the header cell (0,0); when it is 0 the loop below does not run
        ' and the grid is empty.
        MDB_DataGrid.RowCount = AD_0.Mod_3.MDB_Daten_Steif(0, 0)
        For MDB_i = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0)
            MDB_DataGrid.Rows(MDB_i - 1).Cells(0).Value = MDB_i
            MDB_DataGrid.Rows(MDB_i - 1).Cells(0).ReadOnly = True
            MDB_DataGrid.Rows(MDB_i - 1).Cells(0).Style.BackColor = Color.LightGray
            MDB_DataGrid.Rows(MDB_i - 1).Cells(1).Value = AD_0.Mod_3.MDB_Daten_Steif(MDB_i, 1)
            MDB_DataGrid.Rows(MDB_i - 1).Cells(1).ReadOnly = True
            MDB_DataGrid.Rows(MDB_i - 1).Cells(2).Value = AD_0.Mod_3.MDB_Daten_Steif(MDB_i, 2)
            MDB_DataGrid.Rows(MDB_i - 1).Cells(2).ReadOnly = True
            ' The type cell's background comes from Mat_Color, applied to the same value that is
            ' displayed in that cell.
            MDB_DataGrid.Rows(MDB_i - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(AD_0.Mod_3.MDB_Daten_Steif(MDB_i, 2))

            ' The sample checkbox can only be ticked for database types 1 and 4; for those, it is
            ' ticked when prob column 2 or 4 is nonzero, the same columns the copy code later
            ' tests for 1 before copying .AZF files.
            If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 1 Or AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 4 Then
                If AD_0.Mod_3.MDB_Daten_prob(MDB_i, 2) <> 0 Or AD_0.Mod_3.MDB_Daten_prob(MDB_i, 4) <> 0 Then
                    MDB_DataGrid.Rows(MDB_i - 1).Cells(3).Value = True      ' oder 1 bei Checkbox == "True" 
                Else
                    MDB_DataGrid.Rows(MDB_i - 1).Cells(3).Value = False      ' oder 0 bei Checkbox == "False"
                End If
            Else
                MDB_DataGrid.Rows(MDB_i - 1).Cells(3).Value = False      ' oder 0 bei Checkbox == "False"
            End If

            MDB_DataGrid.Rows(MDB_i - 1).Cells(3).ReadOnly = True

        Next

    End Sub


    ''' <summary>
    ''' Picks an external .MDB file, opens it into the *_EXT arrays and lists it in
    ''' MDB_DataGrid_ext. A cancelled dialog leaves FileName empty, and nothing changes.
    ''' </summary>
    Private Sub MDB_Button_LadenExt_Click(sender As Object, e As EventArgs) Handles MDB_Button_LadenExt.Click

        Dim dia_oeffnen As OpenFileDialog = New OpenFileDialog()
        Dim ext_Temp_1_Pfad As String = ""
        Dim MDB_Typ_1 As Integer
        Dim Bez_Len, i As Integer
        Dim Buch(0 To 0) As String

        With dia_oeffnen
            .Filter = "Materialdatenbank (*.MDB)|*.MDB"
            .ShowDialog()
            If .FileName <> "" Then ext_Temp_1_Pfad = .FileName
        End With

        If ext_Temp_1_Pfad <> "" Then

            ' Scans backwards from the second-to-last character until it finds a separator. For
            ' "C:\x\ab.MDB" (length 11), i reaches 6 at the '\' in position 5, so the path becomes
            ' "C:\x\" and the name "ab.MDB".
            Bez_Len = Len(ext_Temp_1_Pfad)
            i = 0
            Do While Buch(0) <> "\" And Buch(0) <> "/"
                i = i + 1
                Buch(0) = Mid$(ext_Temp_1_Pfad, Bez_Len - i, 1)
            Loop
            MDB_Pfad_EXT = Mid$(ext_Temp_1_Pfad, 1, Bez_Len - i)
            MDB_Name_EXT = Mid$(ext_Temp_1_Pfad, Bez_Len - i + 1, Bez_Len)
            Bez_Len = Len(MDB_Name_EXT)
            ' Drops the last four characters, which is the ".MDB" extension enforced by the dialog
            ' filter, turning "ab.MDB" into "ab".
            MDB_Name_EXT = Mid$(MDB_Name_EXT, 1, Bez_Len - 4)

            ' MDB_oeffnen receives the folder and name without an extension.
            ext_Temp_1_Pfad = MDB_Pfad_EXT & MDB_Name_EXT
            MDB_Typ_1 = 0

            ' MDB_Typ_1 starts at 0 and is passed along; the external grid is filled only if it is
            ' still 0 afterwards.
            Call AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(2, ext_Temp_1_Pfad, MDB_Daten_Steif_EXT, MDB_Daten_Ermued_EXT, MDB_Daten_Kaelte_EXT, MDB_Daten_Kosten_EXT, MDB_Daten_prob_EXT, MDB_Typ_1)

            If MDB_Typ_1 = 0 Then
                ' Gives MDB_Daten_SPP_EXT one row per external material so that the copy loop can
                ' index it with any external row number.
                ReDim MDB_Daten_SPP_EXT(0 To MDB_Daten_Steif_EXT(0, 0), 0 To 8)

                MDB_txt_Bez_ext.Text = MDB_Name_EXT
                MDB_txt_Typ_ext.Text = MDB_Daten_Steif_EXT(0, 1)

                ' The listing mirrors MDB_Load_Overview, only reading the external arrays.
                MDB_DataGrid_ext.RowCount = MDB_Daten_Steif_EXT(0, 0)
                For i = 1 To MDB_Daten_Steif_EXT(0, 0)
                    MDB_DataGrid_ext.Rows(i - 1).Cells(0).Value = i
                    MDB_DataGrid_ext.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_ext.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_ext.Rows(i - 1).Cells(1).Value = MDB_Daten_Steif_EXT(i, 1)
                    MDB_DataGrid_ext.Rows(i - 1).Cells(1).ReadOnly = True
                    MDB_DataGrid_ext.Rows(i - 1).Cells(2).Value = MDB_Daten_Steif_EXT(i, 2)
                    MDB_DataGrid_ext.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_ext.Rows(i - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(MDB_Daten_Steif_EXT(i, 2))

                    ' Same checkbox rule as the loaded grid: types 1 and 4 only, ticked when prob
                    ' column 2 or 4 is nonzero.
                    If MDB_Daten_Steif_EXT(0, 1) = 1 Or MDB_Daten_Steif_EXT(0, 1) = 4 Then
                        If MDB_Daten_prob_EXT(i, 2) <> 0 Or MDB_Daten_prob_EXT(i, 4) <> 0 Then
                            MDB_DataGrid_ext.Rows(i - 1).Cells(3).Value = True      ' oder 1 bei Checkbox == "True" 
                        Else
                            MDB_DataGrid_ext.Rows(i - 1).Cells(3).Value = False      ' oder 0 bei Checkbox == "False"
                        End If
                    Else
                        MDB_DataGrid_ext.Rows(i - 1).Cells(3).Value = False      ' oder 0 bei Checkbox == "False"
                    End If

                    MDB_DataGrid_ext.Rows(i - 1).Cells(3).ReadOnly = True

                Next

            End If

        End If

    End Sub

    ''' <summary>
    ''' Appends the selected external rows to the loaded tables. ReDim without Preserve clears the
    ''' shared arrays, so the existing rows are first saved to local arrays and then written back.
    ''' The new rows go after the old ones: external row r becomes loaded row zeilen_alt + i.
    ''' </summary>
    Private Sub MDB_PicBox_kopieren_Click(sender As Object, e As EventArgs) Handles MDB_PicBox_kopieren.Click

        Dim i, rowcount As Integer
        Dim MDB_kop_selind(0 To 1) As Integer
        Dim kop_Ind As Integer
        Dim MDB_Daten_Steif(,) As Object
        Dim MDB_Daten_Ermued(,) As Object
        Dim MDB_Daten_Kaelte(,) As Object
        Dim MDB_Daten_Kosten(,) As Object
        Dim MDB_Daten_prob(,) As Object
        Dim MDB_Daten_SPP(,) As Object
        Dim zeilen_alt As Integer
        Dim Versuch_Z As String
        Dim kop_Z As Integer
        Dim such_i, such_j As Object
        Dim MDB_Pfad_1, MDB_Pfad_2, Pfad_1 As String

        ' Before any external database is loaded, this cell is Nothing, which compares equal to 0,
        ' so the click does nothing.
        If MDB_Daten_Steif_EXT(0, 0) = 0 Then Exit Sub
        If MDB_DataGrid_ext.RowCount = 0 Then Exit Sub

        ' Datenbanktyp prüfen
        ' ********************************************************************
        If AD_0.Mod_3.MDB_Daten_Steif(0, 1) <> MDB_Daten_Steif_EXT(0, 1) Then
            ' The type check runs before anything is modified, so a mismatch leaves both databases
            ' unchanged.
            Select Case AD_0.Mod_0.Prog_SPN_index
                Case 1
                    MessageBox.Show("Falscher Datenbanktyp für Import!")
                Case 2
                    MessageBox.Show("Wrong database type for import!")
            End Select
            Exit Sub
        End If
        ' ********************************************************************

        ' Überprüfen, welche Zeilen ausgewählt sind
        ' ********************************************************************
        kop_Ind = 0
        ' A row counts as selected when its number cell or its name cell is selected; selections
        ' in the other columns are ignored. The first pass only counts, to size the index array.
        rowcount = MDB_DataGrid_ext.RowCount
        For i = 1 To rowcount
            If MDB_DataGrid_ext.Rows(i - 1).Cells(0).Selected = True Or MDB_DataGrid_ext.Rows(i - 1).Cells(1).Selected = True Then
                kop_Ind = kop_Ind + 1
            End If
        Next
        If kop_Ind = 0 Then Exit Sub

        ' Index 0 holds the count, and entries 1 to kop_Ind hold the 1-based grid row numbers in
        ' ascending order.
        ReDim MDB_kop_selind(0 To kop_Ind)
        MDB_kop_selind(0) = kop_Ind

        kop_Ind = 0
        For i = 1 To rowcount
            If MDB_DataGrid_ext.Rows(i - 1).Cells(0).Selected = True Or MDB_DataGrid_ext.Rows(i - 1).Cells(1).Selected = True Then
                kop_Ind = kop_Ind + 1
                MDB_kop_selind(kop_Ind) = i
            End If
        Next
        ' ********************************************************************


        ' Temporäres Aufkopieren der "alten" Daten
        ' ********************************************************************
        zeilen_alt = AD_0.Mod_3.MDB_Daten_Steif(0, 0)
        ' The local copies have the same column widths as the shared arrays. Only columns 1 and up
        ' of the data rows are copied.
        ReDim MDB_Daten_Steif(0 To zeilen_alt, 0 To 8)
        ReDim MDB_Daten_Ermued(0 To zeilen_alt, 0 To 4)
        ReDim MDB_Daten_Kaelte(0 To zeilen_alt, 0 To 7)
        ReDim MDB_Daten_Kosten(0 To zeilen_alt, 0 To 5)
        ReDim MDB_Daten_SPP(0 To zeilen_alt, 0 To 8)
        ' prob keeps a two-row placeholder when the type is 2; for any other type it is sized like
        ' the other tables.
        ReDim MDB_Daten_prob(0 To 1, 0 To 8)
        If AD_0.Mod_3.MDB_Daten_Steif(0, 1) <> 2 Then ReDim MDB_Daten_prob(0 To zeilen_alt, 0 To 8)

        For i = 1 To zeilen_alt
            For kop_Z = 1 To 8
                MDB_Daten_Steif(i, kop_Z) = AD_0.Mod_3.MDB_Daten_Steif(i, kop_Z)
            Next
            For kop_Z = 1 To 4
                MDB_Daten_Ermued(i, kop_Z) = AD_0.Mod_3.MDB_Daten_Ermued(i, kop_Z)
            Next
            For kop_Z = 1 To 7
                MDB_Daten_Kaelte(i, kop_Z) = AD_0.Mod_3.MDB_Daten_Kaelte(i, kop_Z)
            Next
            For kop_Z = 1 To 5
                MDB_Daten_Kosten(i, kop_Z) = AD_0.Mod_3.MDB_Daten_Kosten(i, kop_Z)
            Next
            If AD_0.Mod_3.MDB_Daten_Steif(0, 1) <> 2 Then
                For kop_Z = 1 To 8
                    MDB_Daten_prob(i, kop_Z) = AD_0.Mod_3.MDB_Daten_prob(i, kop_Z)
                Next
            End If
            For kop_Z = 1 To 8
                MDB_Daten_SPP(i, kop_Z) = AD_0.Mod_3.MDB_Daten_SPP(i, kop_Z)
            Next
        Next


        ' Neue Datenkopien erstellen
        ' ********************************************************************
        MDB_Daten_Steif(0, 0) = zeilen_alt
        MDB_Daten_Steif(0, 1) = AD_0.Mod_3.MDB_Daten_Steif(0, 1)
        ' Enlarges every shared table by the number of selected rows; this also clears all cells,
        ' which is why the copies above were needed.
        ReDim AD_0.Mod_3.MDB_Daten_Steif(0 To zeilen_alt + kop_Ind, 0 To 8)
        ReDim AD_0.Mod_3.MDB_Daten_Ermued(0 To zeilen_alt + kop_Ind, 0 To 4)
        ReDim AD_0.Mod_3.MDB_Daten_Kaelte(0 To zeilen_alt + kop_Ind, 0 To 7)
        ReDim AD_0.Mod_3.MDB_Daten_Kosten(0 To zeilen_alt + kop_Ind, 0 To 5)
        ReDim AD_0.Mod_3.MDB_Daten_prob(0 To 1, 0 To 8)
        ReDim AD_0.Mod_3.MDB_Daten_SPP(0 To zeilen_alt + kop_Ind, 0 To 8)
        If MDB_Daten_Steif(0, 1) <> 2 Then ReDim AD_0.Mod_3.MDB_Daten_prob(0 To zeilen_alt + kop_Ind, 0 To 8)

        For i = 1 To zeilen_alt
            For kop_Z = 1 To 8
                AD_0.Mod_3.MDB_Daten_Steif(i, kop_Z) = MDB_Daten_Steif(i, kop_Z)
            Next
            For kop_Z = 1 To 4
                AD_0.Mod_3.MDB_Daten_Ermued(i, kop_Z) = MDB_Daten_Ermued(i, kop_Z)
            Next
            For kop_Z = 1 To 7
                AD_0.Mod_3.MDB_Daten_Kaelte(i, kop_Z) = MDB_Daten_Kaelte(i, kop_Z)
            Next
            For kop_Z = 1 To 5
                AD_0.Mod_3.MDB_Daten_Kosten(i, kop_Z) = MDB_Daten_Kosten(i, kop_Z)
            Next
            If MDB_Daten_Steif(0, 1) <> 2 Then
                For kop_Z = 1 To 8
                    AD_0.Mod_3.MDB_Daten_prob(i, kop_Z) = MDB_Daten_prob(i, kop_Z)
                Next
            End If
            For kop_Z = 1 To 8
                AD_0.Mod_3.MDB_Daten_SPP(i, kop_Z) = MDB_Daten_SPP(i, kop_Z)
            Next
        Next

        ' The count is raised before the name search, so that search also sees the rows appended
        ' earlier in this same loop, and duplicates within one import are renamed as well.
        AD_0.Mod_3.MDB_Daten_Steif(0, 0) = zeilen_alt + kop_Ind
        AD_0.Mod_3.MDB_Daten_Steif(0, 1) = MDB_Daten_Steif(0, 1)
        ' ********************************************************************

        ' Neue Daten aus externer MDB aufkopieren
        ' ********************************************************************
        For i = 1 To kop_Ind
            ' rowcount is reused here as the external data row to copy, taken from the selection
            ' list.
            rowcount = MDB_kop_selind(i)

            ' ********************************************************************
            ' Prüfen, ob die Tabellennamen doppelt vorhanen sind und evt. ergänzen
            Versuch_Z = CStr(MDB_Daten_Steif_EXT(rowcount, 1))
            ' For each loaded row whose name equals the candidate, it finds the smallest n for
            ' which candidate_n is unused. Example: if "A" and "A_1" exist, an imported "A"
            ' becomes "A_2". The outer loop keeps going with the new name, so later rows are
            ' compared against it.
            For such_i = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0)
                If Versuch_Z = AD_0.Mod_3.MDB_Daten_Steif(such_i, 1) Then
                    Dim valid As Integer = 1
                    Dim versuch_Mode As Integer = 0

                    While valid = 1
                        versuch_Mode = versuch_Mode + 1
                        valid = 0
                        For such_j = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0)
                            If Versuch_Z & "_" & versuch_Mode = AD_0.Mod_3.MDB_Daten_Steif(such_j, 1) Then
                                valid = 1
                                Exit For
                            End If
                        Next
                    End While
                    Versuch_Z = Versuch_Z & "_" & versuch_Mode
                End If
            Next
            ' ********************************************************************

            ' Daten aufkopieren
            ' ********************************************************************
            For kop_Z = 2 To 8
                AD_0.Mod_3.MDB_Daten_Steif(zeilen_alt + i, kop_Z) = MDB_Daten_Steif_EXT(rowcount, kop_Z)
            Next
            AD_0.Mod_3.MDB_Daten_Steif(zeilen_alt + i, 1) = Versuch_Z

            For kop_Z = 2 To 4
                AD_0.Mod_3.MDB_Daten_Ermued(zeilen_alt + i, kop_Z) = MDB_Daten_Ermued_EXT(rowcount, kop_Z)
            Next
            AD_0.Mod_3.MDB_Daten_Ermued(zeilen_alt + i, 1) = Versuch_Z

            For kop_Z = 2 To 7
                AD_0.Mod_3.MDB_Daten_Kaelte(zeilen_alt + i, kop_Z) = MDB_Daten_Kaelte_EXT(rowcount, kop_Z)
            Next
            AD_0.Mod_3.MDB_Daten_Kaelte(zeilen_alt + i, 1) = Versuch_Z

            For kop_Z = 2 To 5
                AD_0.Mod_3.MDB_Daten_Kosten(zeilen_alt + i, kop_Z) = MDB_Daten_Kosten_EXT(rowcount, kop_Z)
            Next
            AD_0.Mod_3.MDB_Daten_Kosten(zeilen_alt + i, 1) = Versuch_Z

            For kop_Z = 2 To 8
                AD_0.Mod_3.MDB_Daten_SPP(zeilen_alt + i, kop_Z) = MDB_Daten_SPP_EXT(rowcount, kop_Z)
            Next
            AD_0.Mod_3.MDB_Daten_SPP(zeilen_alt + i, 1) = Versuch_Z

            ' For type 2 no prob rows exist. For type 3 the whole external prob row is copied,
            ' including its original name and file columns. Other types get the new name, and
            ' their .AZF files are copied.
            If AD_0.Mod_3.MDB_Daten_Steif(0, 1) <> 2 Then

                If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 3 Then
                    For kop_Z = 1 To 8
                        AD_0.Mod_3.MDB_Daten_prob(zeilen_alt + i, kop_Z) = MDB_Daten_prob_EXT(rowcount, kop_Z)
                    Next
                Else
                    For kop_Z = 2 To 8
                        AD_0.Mod_3.MDB_Daten_prob(zeilen_alt + i, kop_Z) = MDB_Daten_prob_EXT(rowcount, kop_Z)
                    Next
                    AD_0.Mod_3.MDB_Daten_prob(zeilen_alt + i, 1) = Versuch_Z

                    ' A flag of 1 in column 2 means column 3 names an .AZF file in the external
                    ' folder. It is copied to the project's Material\<loaded MDB name>\ folder as
                    ' <new name>_Steif.AZF, and column 3 is repointed to it. If either path check
                    ' fails, nothing is copied and column 3 keeps the external name.
                    If MDB_Daten_prob_EXT(rowcount, 2) = 1 Then
                        MDB_Pfad_1 = CStr(MDB_Daten_prob_EXT(rowcount, 3))
                        MDB_Pfad_2 = MDB_Pfad_EXT & MDB_Pfad_1 & ".AZF"
                        Pfad_1 = AD_0.Mod_0.Prog_Projekt_Pfad & "Material\" & AD_0.Mod_3.MDB_Name & "\" & Versuch_Z & "_Steif.AZF"
                        If Pfad_in_Ordner(MDB_Pfad_EXT, MDB_Pfad_2) AndAlso Pfad_in_Ordner(AD_0.Mod_0.Prog_Projekt_Pfad & "Material\" & AD_0.Mod_3.MDB_Name & "\", Pfad_1) Then
                            FileCopy(MDB_Pfad_2, Pfad_1)
                            AD_0.Mod_3.MDB_Daten_prob(zeilen_alt + i, 3) = Versuch_Z & "_Steif"
                        End If
                    End If
                    ' Same handling for the fatigue file: flag in column 4, name in column 5,
                    ' saved as <new name>_Erm.AZF.
                    If MDB_Daten_prob_EXT(rowcount, 4) = 1 Then
                        MDB_Pfad_1 = CStr(MDB_Daten_prob_EXT(rowcount, 5))
                        MDB_Pfad_2 = MDB_Pfad_EXT & MDB_Pfad_1 & ".AZF"
                        Pfad_1 = AD_0.Mod_0.Prog_Projekt_Pfad & "Material\" & AD_0.Mod_3.MDB_Name & "\" & Versuch_Z & "_Erm.AZF"
                        If Pfad_in_Ordner(MDB_Pfad_EXT, MDB_Pfad_2) AndAlso Pfad_in_Ordner(AD_0.Mod_0.Prog_Projekt_Pfad & "Material\" & AD_0.Mod_3.MDB_Name & "\", Pfad_1) Then
                            FileCopy(MDB_Pfad_2, Pfad_1)
                            AD_0.Mod_3.MDB_Daten_prob(zeilen_alt + i, 5) = Versuch_Z & "_Erm"
                        End If
                    End If
                End If

            End If
            ' ********************************************************************

        Next

        ' Anzeige der aktualisierten MDB
        MDB_Load_Overview()
        ' ********************************************************************

    End Sub

    ''' <summary>
    ''' True when Pfad resolves to a location inside folder Basis. Both paths are expanded by
    ''' GetFullPath, so ".." segments are resolved first, and Basis gets exactly one trailing
    ''' separator. With Basis "C:\db", "C:\db\x.AZF" passes, while "C:\db2\x.AZF" and
    ''' "C:\db\..\x.AZF" fail. An empty Basis means the current directory, and the prefix comparison
    ''' ignores case.
    ''' </summary>
    Private Shared Function Pfad_in_Ordner(Basis As String, Pfad As String) As Boolean
        Dim basisVoll As String = System.IO.Path.GetFullPath(If(String.IsNullOrEmpty(Basis), ".", Basis).Replace("\"c, IO.Path.DirectorySeparatorChar)).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
        Dim pfadVoll As String = System.IO.Path.GetFullPath(Pfad.Replace("\"c, IO.Path.DirectorySeparatorChar))
        Return pfadVoll.StartsWith(basisVoll, StringComparison.OrdinalIgnoreCase)
    End Function

    Private Sub MDB_Button_beenden_Click(sender As Object, e As EventArgs) Handles MDB_Button_beenden.Click

        ' MDB_Abfrage is set to 1 before the form closes; it is read elsewhere.
        AD_0.Mod_3.MDB_Abfrage = 1
        Me.Close()

    End Sub

End Class
