' Adds, deletes and copies material entries held in parallel module-level tables. Row 0 of the
' stiffness table stores the entry count in column 0 and a mode flag in column 1, and rows 1 to
' the count each hold one material, identified by the name in column 1. Each routine opens modal
' dialogs in turn and reads the shared Prog_Abfrage after each one, going on only when it equals
' 1. Adding and copying collect values in the parameter form and pass it to
' MDB_Mat_Para_uebernehmen, either as a new entry or to overwrite a row found by name. Deleting
' rebuilds all six tables without the chosen row. Errors and most cancellations set the ByRef
' temp_Error to 1, and it is never set back to 0 here, so callers must initialise it.
Imports AD_0

Partial Module DALRODOR_Bearbeiten


    ''' <summary>
    ''' Asks for a name, confirms an overwrite if that name exists, then shows an empty parameter
    ''' form. temp_MatBez is cleared first and holds the entered name once the name dialog is
    ''' confirmed, even if a later step is cancelled.
    ''' </summary>
    Public Sub MDB_Mat_hinzufuegen(ByRef temp_MatBez As String, ByRef temp_Error As Integer)

        Dim f_mdb_neu_mat As New AD_DatVerw.F_MDB_Material_neu_
        Dim f_hinweis As New AD_DatVerw.F_MDB_Mat_Hinweis_
        Dim f_para As New AD_DatVerw.F_MDB_Material_Para_

        ' Any runtime error from here on, in the dialogs or in the final transfer, jumps to
        ' Fehler, which only sets temp_Error.
        On Error GoTo Fehler

        temp_MatBez = ""
        ' Reset before each dialog so that a 1 left over from an earlier dialog is not taken as
        ' confirmation; only a 1 written while the dialog is open counts.
        Prog_Abfrage = 0

        ' Index 1 selects German captions and 2 English; any other value keeps the form's own
        ' caption.
        Select Case Prog_SPN_index
            Case 1
                f_mdb_neu_mat.Text = "Material hinzufügen"
            Case 2
                f_mdb_neu_mat.Text = "Add New material"
        End Select

        f_mdb_neu_mat.TextBox_MatBez.Text = ""
        f_mdb_neu_mat.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        temp_MatBez = f_mdb_neu_mat.TextBox_MatBez.Text

        Dim exi_id As Integer
        exi_id = 0
        Dim j As Object
        ' Linear search over rows 1 to the count in (0,0), where the first row whose column 1
        ' equals the name wins; with no entries or no match exi_id stays 0 and a new entry is
        ' created.
        For j = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(j, 1) = temp_MatBez Then
                exi_id = j
                Exit For
            End If
        Next

        ' A match means the later transfer will overwrite that row, so the user must confirm
        ' first.
        If exi_id > 0 Then
            Select Case Prog_SPN_index
                Case 1
                    f_hinweis.TextBox.Text = "Es existiert bereits ein Material mit der Bezeichnung: " & temp_MatBez & "! Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    f_hinweis.TextBox.Text = "A material with name:  " & temp_MatBez & " already exists! With OK all existing data will be deleted!"
            End Select

            Prog_Abfrage = 0
            f_hinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
        End If


        Select Case Prog_SPN_index
            Case 1
                f_para.Text = "Material hinzufügen"
            Case 2
                f_para.Text = "Add New material"
        End Select

        ' A new material starts at the first class in the combo with no MWD data, and the name is
        ' locked so it cannot differ from the one checked for duplicates above.
        f_para.MDB_combo_MatK.SelectedIndex = 0

        f_para.MDB_TextBox_MatBez.Text = temp_MatBez
        f_para.MDB_TextBox_MatBez.ReadOnly = True

        f_para.MDB_MWD_txt_Steif.Text = "keine"
        f_para.MDB_MWD_txt_Erm.Text = "keine"

        f_para.MDB_MWD_Button_Steif.Visible = True
        f_para.MDB_MWD_Button_Erm.Visible = True

        Prog_Abfrage = 0
        f_para.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        ' Mode 1 with id 0 adds a row; mode 0 with exi_id writes over the row found by the name
        ' search.
        If exi_id = 0 Then
            Call MDB_Mat_Para_uebernehmen(1, 0, f_para)
        Else
            Call MDB_Mat_Para_uebernehmen(0, exi_id, f_para)
        End If

        Exit Sub
Fehler:
        temp_Error = 1
    End Sub

    ''' <summary>
    ''' Removes the row whose column 1 equals temp_MatBez from all six tables after a confirmation.
    ''' An unknown name or a cancel sets temp_Error to 1 and leaves the tables untouched. No error
    ''' handler is set here, so runtime errors reach the caller.
    ''' </summary>
    Public Sub MDB_Mat_loeschen(ByVal temp_MatBez As String, ByRef temp_Error As Integer)
        Dim f_hinweis As New AD_DatVerw.F_MDB_Mat_Hinweis_
        Dim j As Object
        Dim del_id As Integer

        del_id = 0
        For j = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(j, 1) = temp_MatBez Then
                del_id = j
                Exit For
            End If
        Next

        If del_id = 0 Then
            temp_Error = 1
            Exit Sub
        End If

        Select Case Prog_SPN_index
            Case 1
                f_hinweis.TextBox.Text = "Soll das Material: " & temp_MatBez & " tatsächlich gelöscht werden? "
            Case 2
                f_hinweis.TextBox.Text = "Should the material:  " & temp_MatBez & " be deleted? "
        End Select

        Prog_Abfrage = 0
        f_hinweis.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        Dim i, cnt_Mat As Integer
        Dim tmp_MDB_Daten_Steif(,), tmp_MDB_Daten_Ermued(,), tmp_MDB_Daten_Kaelte(,), tmp_MDB_Daten_Kosten(,), tmp_MDB_Daten_prob(,), tmp_MDB_Daten_SPP(,) As Object

        ' The copies use the current count so that row indices stay unchanged while the globals
        ' are rebuilt.
        cnt_Mat = MDB_Daten_Steif(0, 0)

        ReDim tmp_MDB_Daten_Steif(cnt_Mat, 8)
        ReDim tmp_MDB_Daten_Ermued(cnt_Mat, 4)
        ReDim tmp_MDB_Daten_Kaelte(cnt_Mat, 7)
        ReDim tmp_MDB_Daten_Kosten(cnt_Mat, 5)
        ' The probability table has one row per material only when the mode flag in (0,1) is not
        ' 2; in mode 2 it is a one-row placeholder that is neither copied nor rebuilt.
        ReDim tmp_MDB_Daten_prob(1, 8)
        ReDim tmp_MDB_Daten_SPP(cnt_Mat, 8)


        If MDB_Daten_Steif(0, 1) <> 2 Then
            ReDim tmp_MDB_Daten_prob(cnt_Mat, 8)
        End If

        ' Columns start at 1, so column 0 of each material row is not carried over.
        For i = 1 To cnt_Mat
            Dim j1 As Integer
            For j1 = 1 To 8
                tmp_MDB_Daten_Steif(i, j1) = MDB_Daten_Steif(i, j1)
            Next
            Dim j2 As Integer
            For j2 = 1 To 4
                tmp_MDB_Daten_Ermued(i, j2) = MDB_Daten_Ermued(i, j2)
            Next
            Dim j3 As Integer
            For j3 = 1 To 7
                tmp_MDB_Daten_Kaelte(i, j3) = MDB_Daten_Kaelte(i, j3)
            Next
            Dim j4 As Integer
            For j4 = 1 To 5
                tmp_MDB_Daten_Kosten(i, j4) = MDB_Daten_Kosten(i, j4)
            Next


            If MDB_Daten_Steif(0, 1) <> 2 Then
                Dim j5 As Integer
                For j5 = 1 To 8
                    tmp_MDB_Daten_prob(i, j5) = MDB_Daten_prob(i, j5)
                Next
            End If

            Dim j6 As Integer
            For j6 = 1 To 8
                tmp_MDB_Daten_SPP(i, j6) = MDB_Daten_SPP(i, j6)
            Next

        Next

        ' Only the count and mode flag of header row 0 are kept. The count is saved before it is
        ' decremented because it bounds the copy-back loop below.
        tmp_MDB_Daten_Steif(0, 0) = cnt_Mat

        tmp_MDB_Daten_Steif(0, 1) = MDB_Daten_Steif(0, 1)

        cnt_Mat = cnt_Mat - 1

        ' ReDim without Preserve empties the global tables, which is why every row was copied out
        ' first; if one material existed before the delete, the tables shrink to the header row
        ' only.
        ReDim MDB_Daten_Steif(cnt_Mat, 8)
        ReDim MDB_Daten_Ermued(cnt_Mat, 4)
        ReDim MDB_Daten_Kaelte(cnt_Mat, 7)
        ReDim MDB_Daten_Kosten(cnt_Mat, 5)
        ReDim MDB_Daten_SPP(cnt_Mat, 8)
        ReDim MDB_Daten_prob(1, 8)

        If tmp_MDB_Daten_Steif(0, 1) <> 2 Then
            ReDim MDB_Daten_prob(cnt_Mat, 8)
        End If

        Dim cnt As Integer
        cnt = 0

        ' Example: with 3 materials and del_id 2, rows 1 and 3 move to rows 1 and 2, and cnt ends
        ' at 2.
        For j = 1 To tmp_MDB_Daten_Steif(0, 0)
            If del_id <> j Then
                cnt = cnt + 1

                Dim j1 As Integer
                For j1 = 1 To 8
                    MDB_Daten_Steif(cnt, j1) = tmp_MDB_Daten_Steif(j, j1)
                Next
                Dim j2 As Integer
                For j2 = 1 To 4
                    MDB_Daten_Ermued(cnt, j2) = tmp_MDB_Daten_Ermued(j, j2)
                Next
                Dim j3 As Integer
                For j3 = 1 To 7
                    MDB_Daten_Kaelte(cnt, j3) = tmp_MDB_Daten_Kaelte(j, j3)
                Next
                Dim j4 As Integer
                For j4 = 1 To 5
                    MDB_Daten_Kosten(cnt, j4) = tmp_MDB_Daten_Kosten(j, j4)
                Next


                If tmp_MDB_Daten_Steif(0, 1) <> 2 Then
                    Dim j5 As Integer
                    For j5 = 1 To 8
                        MDB_Daten_prob(cnt, j5) = tmp_MDB_Daten_prob(j, j5)
                    Next
                End If

                Dim j6 As Integer
                For j6 = 1 To 8
                    MDB_Daten_SPP(cnt, j6) = tmp_MDB_Daten_SPP(j, j6)
                Next
            End If
        Next

        MDB_Daten_Steif(0, 0) = cnt
        MDB_Daten_Steif(0, 1) = tmp_MDB_Daten_Steif(0, 1)


        ' MDB_Abfrage is set to 1 only on this completed path.
        MDB_Abfrage = 1

    End Sub

    ''' <summary>
    ''' Copies the material named by temp_MatBez on entry to a new name asked from the user, and
    ''' prefills the parameter form from the source row according to the class in its column 2. On
    ''' success temp_MatBez returns the new name.
    ''' </summary>
    Public Sub MDB_Mat_kopieren(ByRef temp_MatBez As String, ByRef temp_Error As Integer)

        Dim f_mdb_neu_mat As New AD_DatVerw.F_MDB_Material_neu_
        Dim f_hinweis As New AD_DatVerw.F_MDB_Mat_Hinweis_
        Dim f_para As New AD_DatVerw.F_MDB_Material_Para_

        On Error GoTo Fehler

        Dim MatBez As String = ""
        Dim Q_MatBez As String
        Prog_Abfrage = 0

        Select Case Prog_SPN_index
            Case 1
                f_mdb_neu_mat.Text = "Material kopieren"
            Case 2
                f_mdb_neu_mat.Text = "Copy material"
        End Select

        f_mdb_neu_mat.TextBox_MatBez.Text = ""
        f_mdb_neu_mat.ShowDialog()

        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        MatBez = f_mdb_neu_mat.TextBox_MatBez.Text

        Dim exi_id As Integer
        exi_id = 0
        Dim j As Object
        ' Same duplicate search as when adding, but for the target name.
        For j = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(j, 1) = MatBez Then
                exi_id = j
                Exit For
            End If
        Next

        If exi_id > 0 Then
            Select Case Prog_SPN_index
                Case 1
                    f_hinweis.TextBox.Text = "Es existiert bereits ein Material mit der Bezeichnung: " & MatBez & "! Mit OK werden sämtliche Daten überschrieben!"
                Case 2
                    f_hinweis.TextBox.Text = "A material with name:  " & MatBez & " already exists! With OK all existing data will be deleted!"
            End Select

            Prog_Abfrage = 0
            f_hinweis.ShowDialog()
            If Prog_Abfrage <> 1 Then
                temp_Error = 1
                Exit Sub
            End If
        End If

        Q_MatBez = "" ' Beispielmaterial laden

        Dim i As Object
        Dim q_id As Integer

        ' Looks up the source by the incoming name; if nothing matches, q_id stays 0 and Q_MatBez
        ' stays empty, so none of the class branches below fill any cells.
        For i = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(i, 1) = temp_MatBez Then
                q_id = i
                Q_MatBez = MDB_Daten_Steif(i, 2)
                Exit For
            End If
        Next

        Select Case Prog_SPN_index
            Case 1
                f_para.Text = "Material kopieren"
            Case 2
                f_para.Text = "Copy material"
        End Select

        ' The combo is set by item text, so the class string must match one of its entries
        ' exactly.
        f_para.MDB_combo_MatK.SelectedItem = Q_MatBez

        f_para.MDB_TextBox_MatBez.Text = MatBez
        f_para.MDB_TextBox_MatBez.ReadOnly = True


        ' Classes ADS, ABS and ATS carry the full data set: six stiffness values from columns 3 to
        ' 8, plus fatigue, frost and cost values.
        If Q_MatBez = "ADS" Or Q_MatBez = "ABS" Or Q_MatBez = "ATS" Then

            Dim j1 As Integer
            For j1 = 1 To 6
                f_para.MDB_DataGrid_Steif.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Steif(q_id, j1 + 2)
            Next

            ' Mode 3 shows probability values in grids, columns 1 to 4 for stiffness and 5 to 8
            ' for fatigue. Modes 1 and 4 instead check a flag in column 2 or 4, which shows the
            ' text in column 3 or 5 when it is 1 and otherwise 'keine'.
            If MDB_Daten_Steif(0, 1) = 3 Then
                For j1 = 1 To 4
                    f_para.MDB_DataGrid_ProbSteif.Rows(j1 - 1).Cells(1).Value = MDB_Daten_prob(q_id, j1)
                Next

            End If

            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(q_id, 2) = 1 Then
                    f_para.MDB_MWD_txt_Steif.Text = MDB_Daten_prob(q_id, 3)
                Else
                    f_para.MDB_MWD_txt_Steif.Text = "keine"
                End If
            End If


            ' A fatigue value of 0 shows as an empty cell rather than as 0.
            For j1 = 1 To 2
                If MDB_Daten_Ermued(q_id, j1 + 2) <> 0 Then
                    f_para.MDB_DataGrid_Erm.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Ermued(q_id, j1 + 2)
                Else
                    f_para.MDB_DataGrid_Erm.Rows(j1 - 1).Cells(1).Value = Nothing
                End If
            Next

            If MDB_Daten_Steif(0, 1) = 3 Then
                For j1 = 1 To 4
                    f_para.MDB_DataGrid_ProbErm.Rows(j1 - 1).Cells(1).Value = MDB_Daten_prob(q_id, 4 + j1)
                Next
            End If

            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                If MDB_Daten_prob(q_id, 4) = 1 Then
                    f_para.MDB_MWD_txt_Erm.Text = MDB_Daten_prob(q_id, 5)
                Else
                    f_para.MDB_MWD_txt_Erm.Text = "keine"
                End If
            End If

            f_para.MDB_check_Kaelte.Visible = True
            f_para.MDB_txt_Kaelte.Visible = True

            ' Counts how many of frost columns 3 to 7 equal 1.
            Dim Kälte_total As Integer
            Kälte_total = 0
            For j1 = 1 To 5
                If MDB_Daten_Kaelte(q_id, j1 + 2) = 1 Then Kälte_total = Kälte_total + 1
            Next

            ' Five frost entries of exactly 1 are shown as the
            ' checked box with empty cells. Any other entries show the single values.
            If Kälte_total = 5 Then
                For j1 = 1 To 5
                    f_para.MDB_DataGrid_Kaelte.Rows(j1 - 1).Cells(1).Value = ""
                Next
                f_para.MDB_check_Kaelte.Checked = True
            Else
                f_para.MDB_check_Kaelte.Checked = False
                For j1 = 1 To 5
                    f_para.MDB_DataGrid_Kaelte.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Kaelte(q_id, j1 + 2)
                Next
            End If

            ' Cost columns 3 to 5 fill three rows, and a 0 is shown as an empty string.
            For j1 = 1 To 3
                If MDB_Daten_Kosten(q_id, j1 + 2) <> 0 Then
                    f_para.MDB_DataGrid_Kosten.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Kosten(q_id, j1 + 2)
                Else
                    f_para.MDB_DataGrid_Kosten.Rows(j1 - 1).Cells(1).Value = ""
                End If
            Next

        End If

        ' FSS and ToB use three stiffness values, locked against editing in the form, plus costs.
        If Q_MatBez = "FSS" Or Q_MatBez = "ToB" Then

            Dim j1 As Integer
            For j1 = 1 To 3
                f_para.MDB_DataGrid_Steif.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Steif(q_id, j1 + 2)
                f_para.MDB_DataGrid_Steif.Rows(j1 - 1).Cells(1).ReadOnly = True
            Next


            For j1 = 1 To 3
                If MDB_Daten_Kosten(q_id, j1 + 2) <> 0 Then
                    f_para.MDB_DataGrid_Kosten.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Kosten(q_id, j1 + 2)
                Else
                    f_para.MDB_DataGrid_Kosten.Rows(j1 - 1).Cells(1).Value = ""
                End If
            Next

        End If


        ' HGT uses two stiffness values plus the three cost rows.
        If Q_MatBez = "HGT" Then

            Dim j1 As Integer
            For j1 = 1 To 2
                f_para.MDB_DataGrid_Steif.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Steif(q_id, j1 + 2)
            Next


            For j1 = 1 To 3
                If MDB_Daten_Kosten(q_id, j1 + 2) <> 0 Then
                    f_para.MDB_DataGrid_Kosten.Rows(j1 - 1).Cells(1).Value = MDB_Daten_Kosten(q_id, j1 + 2)
                Else
                    f_para.MDB_DataGrid_Kosten.Rows(j1 - 1).Cells(1).Value = ""
                End If
            Next

        End If

        ' Boden uses one stiffness value; its first cost row stays empty and the second shows cost
        ' column 4.
        If Q_MatBez = "Boden" Then

            f_para.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = MDB_Daten_Steif(q_id, 3)
            f_para.MDB_DataGrid_Kosten.Rows(0).Cells(1).Value = ""
            If MDB_Daten_Kosten(q_id, 4) <> 0 Then
                f_para.MDB_DataGrid_Kosten.Rows(1).Cells(1).Value = MDB_Daten_Kosten(q_id, 4)
            Else
                f_para.MDB_DataGrid_Kosten.Rows(1).Cells(1).Value = ""
            End If

        End If

        ' All_Mat carries only a single stiffness value.
        If Q_MatBez = "All_Mat" Then

            f_para.MDB_DataGrid_Steif.Rows(0).Cells(1).Value = MDB_Daten_Steif(q_id, 3)

        End If

        Prog_Abfrage = 0
        f_para.ShowDialog()

        ' A cancel here returns with temp_Error unchanged and temp_MatBez still holding the source
        ' name.
        If Prog_Abfrage <> 1 Then
            Exit Sub
        End If

        ' Mode 1 with id 0 adds a row; mode 0 with exi_id overwrites the row that has the target
        ' name.
        If exi_id = 0 Then
            Call MDB_Mat_Para_uebernehmen(1, 0, f_para)
        Else
            Call MDB_Mat_Para_uebernehmen(0, exi_id, f_para)
        End If

        ' The caller gets the new name only after the transfer has run.
        temp_MatBez = MatBez

        Exit Sub
Fehler:
        temp_Error = 1
    End Sub

End Module
