' Edits or appends one material record in six parallel module-level tables (stiffness, fatigue,
' cold, costs, prob and SPP), taking the values from the material edit form, and opens the import,
' comparison and tool dialogs. A new record is added by copying every table into temporary arrays,
' reallocating each table one row larger and copying the rows back. The new row number is then
' filled by the same code path that overwrites an existing row. Row 0 of MDB_Daten_Steif is a
' header: (0,0) holds the material count and (0,1) holds a mode. The mode decides how
' MDB_Daten_prob is sized and which of its columns are written.
Imports AD_0

Partial Module DALRODOR_Bearbeiten

    ''' <summary>
    ''' temp_index 1 appends a row and then fills it, and temp_index 0 overwrites row temp_MatNr.
    ''' Any other value writes nothing except MDB_Abfrage. Because temp_MatNr is passed ByVal, the
    ''' row number assigned to a new material stays local to this call.
    ''' </summary>
    Sub MDB_Mat_Para_uebernehmen(ByVal temp_index As Integer, _
                                 ByVal temp_MatNr As Integer, _
                                 ByVal F_MDB_Material_bearbeiten As AD_DatVerw.F_MDB_Material_Para_)

        Dim temp_MatKurz, temp_MatBez As String

        ' allgemeine Grunddaten auslesen
        temp_MatKurz = F_MDB_Material_bearbeiten.MDB_combo_MatK.SelectedItem
        temp_MatBez = F_MDB_Material_bearbeiten.MDB_TextBox_MatBez.Text

        ' ggf. neues Material in die Datei aufnehmen
        If temp_index = 1 Then

            Dim i, j, temp_MatNr_ges As Integer
            Dim MDB_temp_Steif1(,) As Object
            Dim MDB_temp_Erm1(,) As Object
            Dim MDB_temp_Kaelt1(,) As Object
            Dim MDB_temp_Kost1(,) As Object
            Dim MDB_temp_prob1(,) As Object
            Dim MDB_temp_spp1(,) As Object

            ' Anzahl Materialien aus Datei ermitteln, um neuen Datensatz ans Ende anzufügen
            temp_MatNr_ges = MDB_Daten_Steif(0, 0)

            ' Berechnung durchführen - vorhandene Daten hochschieben
            ' temporäres Array für das Hochschieben definieren
            ReDim MDB_temp_Steif1(temp_MatNr_ges, 8)
            ReDim MDB_temp_Erm1(temp_MatNr_ges, 4)
            ReDim MDB_temp_Kaelt1(temp_MatNr_ges, 7)
            ReDim MDB_temp_Kost1(temp_MatNr_ges, 5)
            ' By default the prob table has only rows 0 and 1; it gets one row per material only
            ' when the mode is not 2.
            ReDim MDB_temp_prob1(1, 8)
            ReDim MDB_temp_spp1(temp_MatNr_ges, 8)

            If MDB_Daten_Steif(0, 1) <> 2 Then
                ReDim MDB_temp_prob1(temp_MatNr_ges, 8)
            End If

            ' Daten von der ersten bis zur letzten Zeile hochkopieren
            For j = 1 To temp_MatNr_ges

                ' Daten von MDB_Daten_Steif in temporäres Matrix hochkopieren (temp_MatNr_ges)
                For i = 1 To 8
                    MDB_temp_Steif1(j, i) = MDB_Daten_Steif(j, i)
                Next i

                ' Daten von MDB_Daten_Ermued in temporäres Matrix hochkopieren (temp_MatNr_ges)
                For i = 1 To 4
                    MDB_temp_Erm1(j, i) = MDB_Daten_Ermued(j, i)
                Next i

                ' Daten von MDB_Daten_Kaelte in temporäres Matrix hochkopieren (temp_MatNr_ges)
                For i = 1 To 7
                    MDB_temp_Kaelt1(j, i) = MDB_Daten_Kaelte(j, i)
                Next i

                ' Daten von MDB_Daten_Kosten in temporäres Matrix hochkopieren (temp_MatNr_ges)
                For i = 1 To 5
                    MDB_temp_Kost1(j, i) = MDB_Daten_Kosten(j, i)
                Next i

                ' Daten von MDB_Daten_prob in temporäres Matrix hochkopieren (temp_MatNr_ges)
                If MDB_Daten_Steif(0, 1) <> 2 Then
                    For i = 1 To 8
                        MDB_temp_prob1(j, i) = MDB_Daten_prob(j, i)
                    Next i
                End If

                ' Daten von MDB_Daten_SPP in temporäres Matrix hochkopieren (temp_MatNr_ges)
                For i = 1 To 8
                    MDB_temp_spp1(j, i) = MDB_Daten_SPP(j, i)
                Next i

            Next j

            ' The header has to be kept in the temporary array because the ReDim below clears
            ' MDB_Daten_Steif, row 0 included.
            MDB_temp_Steif1(0, 0) = temp_MatNr_ges
            MDB_temp_Steif1(0, 1) = MDB_Daten_Steif(0, 1)

            ' neuen Index vergeben (bisherige Gesamtzahl + 1
            temp_MatNr_ges = temp_MatNr_ges + 1

            ' Größe des Datensatzes um 1 vergrößern
            ReDim MDB_Daten_Steif(temp_MatNr_ges, 8)
            ReDim MDB_Daten_Ermued(temp_MatNr_ges, 4)
            ReDim MDB_Daten_Kaelte(temp_MatNr_ges, 7)
            ReDim MDB_Daten_Kosten(temp_MatNr_ges, 5)
            ReDim MDB_Daten_prob(1, 8)
            ReDim MDB_Daten_SPP(temp_MatNr_ges, 8)

            ' The mode is read from the saved header because MDB_Daten_Steif(0,1) was just cleared
            ' by the ReDim.
            If MDB_temp_Steif1(0, 1) <> 2 Then
                ReDim MDB_Daten_prob(temp_MatNr_ges, 8)
            End If

            ' Daten von der ersten bis zur vorletzten Zeile zurückkopieren
            For j = 1 To temp_MatNr_ges - 1

                ' Daten von MDB_temp_Steif1 in Matrix zurückkopieren (temp_MatNr_ges + 1)
                For i = 1 To 8
                    MDB_Daten_Steif(j, i) = MDB_temp_Steif1(j, i)
                Next i

                ' Daten von temp_erm1 in temporäres Matrix hochkopieren (temp_MatNr_ges + 1)
                For i = 1 To 4
                    MDB_Daten_Ermued(j, i) = MDB_temp_Erm1(j, i)
                Next i

                ' Daten von temp_kaelt1 in temporäres Matrix hochkopieren (temp_MatNr_ges + 1)
                For i = 1 To 7
                    MDB_Daten_Kaelte(j, i) = MDB_temp_Kaelt1(j, i)
                Next i

                ' Daten von temp_kost1 in temporäres Matrix hochkopieren (temp_MatNr_ges + 1)
                For i = 1 To 5
                    MDB_Daten_Kosten(j, i) = MDB_temp_Kost1(j, i)
                Next i

                ' Daten von MDB_temp_prob1 in Matrix zurückkopieren (temp_MatNr_ges + 1)
                If MDB_temp_Steif1(0, 1) <> 2 Then
                    For i = 1 To 8
                        MDB_Daten_prob(j, i) = MDB_temp_prob1(j, i)
                    Next i
                End If

                ' Daten von temp_SpP1 in temporäres Matrix hochkopieren (temp_MatNr_ges + 1)
                For i = 1 To 8
                    MDB_Daten_SPP(j, i) = MDB_temp_spp1(j, i)
                Next i

            Next j

            '  Material_Neu
            MDB_Daten_Steif(0, 0) = temp_MatNr_ges
            ' Restoring the header keeps (0,0) equal to the new count and preserves the mode for
            ' the fill branch and for later calls.
            MDB_Daten_Steif(0, 1) = MDB_temp_Steif1(0, 1)

            ' The new row number is handed to the fill step, and resetting temp_index lets the
            ' same call fall into that step.
            temp_MatNr = temp_MatNr_ges

            temp_index = 0

        End If


        If temp_index = 0 Then

            Dim i As Integer

            'hier werden die Werte aus den jeweiligen Parameter-Feldern in das Hauptmenü geschrieben
            ' die Daten für das MDB_DataGrid_Steif werden je nach Material unterschiedlich zugewiesen

            ' hier werden Listen mit dendazugehörigen Subroutinen geführt, die das jeweilige Material aufrufen
            ' ADS, ABS und ATS
            If temp_MatKurz = "ADS" Or temp_MatKurz = "ABS" Or temp_MatKurz = "ATS" Then

                ' Column 1 holds the description and column 2 the abbreviation; the other tables
                ' copy both from here.
                MDB_Daten_Steif(temp_MatNr, 1) = temp_MatBez
                MDB_Daten_Steif(temp_MatNr, 2) = temp_MatKurz

                ' Daten von Datanamen MDB_Para_Basis_Steif in Daten_Steif übertragen (temp_MatNr)
                For i = 1 To 6
                    ' Grid rows 0 to 5 map to stiffness columns 3 to 8, so i = 1 reads row 0 into
                    ' column 3.
                    MDB_Daten_Steif(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value)
                Next i

                ' prob-Daten und Ermüd aktualisieren
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                    If F_MDB_Material_bearbeiten.MDB_MWD_txt_Steif.Text = "keine" Then
                        MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                        MDB_Daten_prob(temp_MatNr, 2) = 0
                        MDB_Daten_prob(temp_MatNr, 3) = "keine"
                    Else
                        MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                        MDB_Daten_prob(temp_MatNr, 2) = 1
                        MDB_Daten_prob(temp_MatNr, 3) = F_MDB_Material_bearbeiten.MDB_MWD_txt_Steif.Text
                    End If
                End If

                If MDB_Daten_Steif(0, 1) = 3 Then
                    For i = 1 To 4
                        ' In mode 3 the prob layout is different: columns 1 to 4 take numeric grid
                        ' values, so column 1 holds a number here, not the material name.
                        MDB_Daten_prob(temp_MatNr, i) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_ProbSteif.Rows(i - 1).Cells(1).Value)
                    Next i
                End If

                'Ermüdung
                MDB_Daten_Ermued(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Ermued(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                For i = 1 To 2
                    ' These two fatigue values are stored as raw cell values, without Str2Val.
                    MDB_Daten_Ermued(temp_MatNr, i + 2) = F_MDB_Material_bearbeiten.MDB_DataGrid_Erm.Rows(i - 1).Cells(1).Value
                Next i

                ' Fatigue uses prob columns 4 and 5 with the same "keine" flag rule as the
                ' stiffness columns 2 and 3.
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                    If F_MDB_Material_bearbeiten.MDB_MWD_txt_Erm.Text = "keine" Then
                        MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                        MDB_Daten_prob(temp_MatNr, 4) = 0
                        MDB_Daten_prob(temp_MatNr, 5) = "keine"
                    Else
                        MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                        MDB_Daten_prob(temp_MatNr, 4) = 1
                        MDB_Daten_prob(temp_MatNr, 5) = F_MDB_Material_bearbeiten.MDB_MWD_txt_Erm.Text
                    End If
                End If

                If MDB_Daten_Steif(0, 1) = 3 Then
                    For i = 1 To 4
                        ' The four fatigue values in mode 3 go to prob columns 5 to 8; for
                        ' example, i = 4 writes column 8.
                        MDB_Daten_prob(temp_MatNr, 4 + i) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_ProbErm.Rows(i - 1).Cells(1).Value)
                    Next i
                End If

                'Kaelte
                MDB_Daten_Kaelte(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Kaelte(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)


                ' Daten von Datanamen MDB_Para_Kaelte_GridControl in Daten_Kaelte übertragen (temp_MatNr)
                If F_MDB_Material_bearbeiten.MDB_check_Kaelte.Checked = True Then
                    For i = 1 To 5
                        MDB_Daten_Kaelte(temp_MatNr, i + 2) = 1
                    Next i
                Else
                    For i = 1 To 5
                        MDB_Daten_Kaelte(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value)
                    Next i
                End If

                'Kosten
                MDB_Daten_Kosten(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Kosten(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                ' Daten von Datanamen MDB_Para_Kosten_GridControl in Daten_Kosten übertragen (temp_MatNr)
                For i = 1 To 3
                    ' Three cost grid rows fill columns 3 to 5.
                    MDB_Daten_Kosten(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value)
                Next i

                'Spp
                MDB_Daten_SPP(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_SPP(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                ' SPP column 3 is always 1 for these materials. Columns 4 and 6 take raw values
                ' from rows 0 and 1 of the ImKK grid, and columns 5, 7 and 8 are not written.
                MDB_Daten_SPP(temp_MatNr, 3) = 1
                MDB_Daten_SPP(temp_MatNr, 4) = F_MDB_Material_bearbeiten.MDB_DataGrid_ImKK.Rows(0).Cells(1).Value
                MDB_Daten_SPP(temp_MatNr, 6) = F_MDB_Material_bearbeiten.MDB_DataGrid_ImKK.Rows(1).Cells(1).Value

            End If

            ' hier werden Listen mit dendazugehörigen Subroutinen geführt, die das jeweilige Material aufrufen
            ' FSS, ToB und HGT
            If temp_MatKurz = "FSS" Or temp_MatKurz = "ToB" Or temp_MatKurz = "HGT" Then

                MDB_Daten_Steif(temp_MatNr, 1) = temp_MatBez
                MDB_Daten_Steif(temp_MatNr, 2) = temp_MatKurz

                ' Daten von Datanamen MDB_Para_Basis_Steif in Daten_Steif übertragen (temp_MatNr)
                If temp_MatKurz = "FSS" Or temp_MatKurz = "ToB" Then
                    For i = 1 To 6
                        If i <= 3 Then
                            MDB_Daten_Steif(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value)
                        Else
                            MDB_Daten_Steif(temp_MatNr, i + 2) = 0
                        End If
                    Next i
                Else
                    For i = 1 To 6
                        If i <= 2 Then
                            MDB_Daten_Steif(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value)
                        Else
                            MDB_Daten_Steif(temp_MatNr, i + 2) = 0
                        End If
                    Next i
                End If
                'Prob_Daten
                If MDB_Daten_Steif(0, 1) <> 2 Then
                    MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                    MDB_Daten_prob(temp_MatNr, 2) = 0
                    MDB_Daten_prob(temp_MatNr, 3) = "keine"
                End If

                'Ermüdung
                MDB_Daten_Ermued(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Ermued(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                For i = 1 To 2
                    MDB_Daten_Ermued(temp_MatNr, i + 2) = 0
                Next i

                'Prob_Daten Ermüdung
                If MDB_Daten_Steif(0, 1) <> 2 Then
                    MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                    MDB_Daten_prob(temp_MatNr, 4) = 0
                    MDB_Daten_prob(temp_MatNr, 5) = "keine"
                End If

                'Kaelte
                MDB_Daten_Kaelte(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Kaelte(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                For i = 1 To 5
                    MDB_Daten_Kaelte(temp_MatNr, i + 2) = 0
                Next i

                'Kosten
                MDB_Daten_Kosten(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Kosten(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                For i = 1 To 3
                    MDB_Daten_Kosten(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value)
                Next i

            End If


            ' hier werden Listen mit dendazugehörigen Subroutinen geführt, die das jeweilige Material aufrufen
            ' Boden
            If temp_MatKurz = "Boden" Or temp_MatKurz = "All_Mat" Then

                MDB_Daten_Steif(temp_MatNr, 1) = temp_MatBez
                MDB_Daten_Steif(temp_MatNr, 2) = temp_MatKurz

                ' Daten von Datanamen MDB_Para_Basis_Steif in Daten_Steif übertragen (temp_MatNr)
                For i = 1 To 6
                    If i = 1 Then
                        ' Only grid row 0 is read here, so any further rows in the stiffness grid
                        ' are ignored for these materials.
                        MDB_Daten_Steif(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value)
                    Else
                        MDB_Daten_Steif(temp_MatNr, i + 2) = 0
                    End If
                Next i


                'Prob_Daten
                If MDB_Daten_Steif(0, 1) <> 2 Then
                    MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                    MDB_Daten_prob(temp_MatNr, 2) = 0
                    MDB_Daten_prob(temp_MatNr, 3) = "keine"
                End If

                'Ermüdung
                MDB_Daten_Ermued(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Ermued(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                For i = 1 To 2
                    MDB_Daten_Ermued(temp_MatNr, i + 2) = 0
                Next i

                'Prob_Daten Ermüdung
                If MDB_Daten_Steif(0, 1) <> 2 Then
                    MDB_Daten_prob(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                    MDB_Daten_prob(temp_MatNr, 4) = 0
                    MDB_Daten_prob(temp_MatNr, 5) = "keine"
                End If

                'Kaelte
                MDB_Daten_Kaelte(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Kaelte(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                For i = 1 To 5
                    MDB_Daten_Kaelte(temp_MatNr, i + 2) = 0
                Next i

                'Kosten
                MDB_Daten_Kosten(temp_MatNr, 1) = MDB_Daten_Steif(temp_MatNr, 1)
                MDB_Daten_Kosten(temp_MatNr, 2) = MDB_Daten_Steif(temp_MatNr, 2)
                For i = 1 To 3
                    ' Costs are the only other values taken from the form for these materials,
                    ' read into columns 3 to 5 as in the other branches.
                    MDB_Daten_Kosten(temp_MatNr, i + 2) = Str2Val(F_MDB_Material_bearbeiten.MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value)
                Next i

            End If

        End If

        ' Kennzeichen, dass Daten verändert wurden, temporäre Nummer des Eintrags
        MDB_Abfrage = 1
    End Sub

    ''' <summary>
    ''' Shows the import dialog modally only when a database name is set. The form is disposed on
    ''' both paths.
    ''' </summary>
    Sub MDB_Mat_Import()

        Dim F_MDB_Import_neu As New F_MDB_Import_

        ' With no database name the dialog is never shown, and the form created above is released
        ' at once.
        If MDB_Name = "" Then
            F_MDB_Import_neu.Dispose()
            Exit Sub
        End If
        F_MDB_Import_neu.ShowDialog()
        F_MDB_Import_neu.Dispose()

    End Sub

    ''' <summary>
    ''' Fills the selection grid of the comparison dialog with only the ADS, ABS and ATS materials,
    ''' in table order, and then shows the dialog modally.
    ''' </summary>
    Sub MDB_Mat_Vergleich()
        Dim F_MDB_MatVerg As New F_MDB_MatVerg_ASP_
        Dim Mat As Integer = 0
        Dim i As Object

        ' The loop runs over data rows 1 to the header count; with a count of 0 the grid stays
        ' empty.
        For i = 1 To MDB_Daten_Steif(0, 0)

            If MDB_Daten_Steif(i, 2) = "ADS" Or MDB_Daten_Steif(i, 2) = "ABS" Or MDB_Daten_Steif(i, 2) = "ATS" Then

                Mat = Mat + 1
                ' Anzahl Reihen im DataGrid erhöhen
                F_MDB_MatVerg.DataGrid_MatAuswahl.RowCount = Mat
                F_MDB_MatVerg.DataGrid_MatAuswahl.Rows(Mat - 1).Cells(0).Value = MDB_Daten_Steif(i, 1)
                ' The cell background comes from Mat_Color keyed by the abbreviation, and the name
                ' cell is made read-only.
                F_MDB_MatVerg.DataGrid_MatAuswahl.Rows(Mat - 1).Cells(0).Style.BackColor = Mat_Color(MDB_Daten_Steif(i, 2))
                F_MDB_MatVerg.DataGrid_MatAuswahl.Rows(Mat - 1).Cells(0).ReadOnly = True
            End If

        Next i

        F_MDB_MatVerg.ShowDialog()

    End Sub

    ''' <summary>
    ''' Opens the tool dialog modally and returns after it closes.
    ''' </summary>
    Sub MDB_Tools_ASP_laden()
        Dim F_MDB_Tools_ASP As New F_MDB_Tools_ASP_
        F_MDB_Tools_ASP.ShowDialog()
    End Sub

End Module
