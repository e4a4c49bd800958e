' Manages the response-point grid of the F_Nachweispunkte dialog, using the layer table
' Prog_Aufbau and the stored points in Prog_BerPunkte. Auswahl_Nachweispunkte loads the stored
' points into the grid and opens the dialog. NP_aendern resizes the grid to the count control. The
' ATS, Boden, HGT and FSS methods each append one point at a fixed layer face, and
' Auswahl_NP_Standarduser calls them in order to seed defaults. Prog_Tool_Status picks the layer
' source: 2 or lower uses Prog_Aufbau; 3 may instead use the model from Mod_BerModell_generieren,
' and that choice is stored in Prog_BerPunkte(0,3) so later calls read the same table.
' Auswahl_Nachweispunkte_aktualisieren recomputes depths and labels after a layer or side changes,
' and Auswahl_Nachweispunkte_SubSModell_anzeigen ends by calling it.
Imports AD_0

Module Mod_Nachweispunkte
    ''' <summary>
    ''' Fills the point grid from stored data, then opens F_Nachweispunkte modally. A runtime error
    ''' jumps to Ende, which sets the count to 0 and still opens the dialog, so the dialog opens on
    ''' both paths. Grid columns used across the module: 0 row number, 1 layer index as Str text, 2
    ''' and 3 layer columns 2 and 3, 4 side label, 5 and 6 two values, 7 depth, 8 point label.
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte()
        Dim i As Integer
        Dim z As Integer
        Dim m As Integer
        ' NPmat is indexed by layer number. BEP_mat is indexed by point number, with columns 1-5
        ' holding the layer index, the three values shown in grid cells 5-7 (column 4 is the
        ' depth) and the label.
        Dim NPmat(1, 7) As Object
        Dim temp_NPmat(1, 7) As Object
        Dim BEP_mat(1, 6) As Object
        Dim mark_mat(2) As Integer
        Dim z_lok As Double

        ' The handler stays active for the whole method, including the grid writes in the loop
        ' below.
        On Error GoTo Ende:

        ' Punktdaten aus Schichtenaufbau zuweisen
        If Prog_Tool_Status <= 2 Then
            ' Schichten-Nummer in integer wandeln
            z = CInt(Prog_Aufbau(0, 0))
            ' Vorhandene BEP und Schichten - Array skalieren
            i = CInt(Prog_BerPunkte(0, 0))

            ' Schichtendaten auslesen
            ReDim NPmat(z, 7)
            ' Prog_Aufbau(0,0) and Prog_BerPunkte(0,0) hold the row counts; data rows start at 1,
            ' so row 0 and column 0 of the new arrays are left Nothing.
            ReDim BEP_mat(i, 6)

            ' Schichten 
            For k = 1 To z
                For l = 1 To 7
                    NPmat(k, l) = Prog_Aufbau(k, l)
                Next
            Next

            ' BEP
            For k = 1 To i
                ' Only point columns 1-5 are copied here; column 6 of BEP_mat stays unused on this
                ' path.
                For l = 1 To 5
                    BEP_mat(k, l) = Prog_BerPunkte(k, l)
                Next
            Next

            ' Ausgewähltes BEP vorgeben
            mark_mat(1) = Prog_BerPunkte(0, 1)
        End If

        ' Punktdaten aus Schichtenaufbau (und ggf. mit Strukturen) zuweisen
        If Prog_Tool_Status = 3 Then
            ' Vorhandene BEP skalieren
            i = CInt(Prog_BerPunkte(0, 0))

            ' With status 3 the checkbox decides whether points refer to the plain layer table or
            ' to the generated model. The choice is written to Prog_BerPunkte(0,3) as 0 or 1, and
            ' NP_aendern and Auswahl_Nachweispunkte_aktualisieren read it later to pick the same
            ' table.
            If Not F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Checked Then

                ' Flag 0: this branch copies the plain table exactly as the status 2 path does.
                Prog_BerPunkte(0, 3) = 0

                ' Schichten-Nummer in integer wandeln
                m = CInt(Prog_Aufbau(0, 0))

                ' Schichtendaten auslesen
                ReDim NPmat(m, 7)
                ReDim BEP_mat(i, 6)

                ' Schichten 
                For k = 1 To m
                    For l = 1 To 7
                        NPmat(k, l) = Prog_Aufbau(k, l)
                    Next
                Next

                ' BEP
                For k = 1 To i
                    For l = 1 To 5
                        BEP_mat(k, l) = Prog_BerPunkte(k, l)
                    Next
                Next

                ' Ausgewähltes BEP vorgeben
                mark_mat(1) = Prog_BerPunkte(0, 1)
            End If

            If F_RDO_Main.CheckBox_NP_Sub_ADS_ABS.Checked = True Then

                ' Mod_BerModell_generieren receives 1 and the layer table, and its result is read
                ' back from temp_NPmat, whose (0,0) entry gives the number of generated rows.
                Prog_BerPunkte(0, 3) = 1

                ' Schichtendaten bestimmen
                Mod_BerModell_generieren(1, Prog_Aufbau, temp_NPmat)

                ' Schichten-Nummer in integer wandeln
                ReDim NPmat(CInt(temp_NPmat(0, 0)), 7)
                ReDim BEP_mat(i, 6)

                ' Schichtendaten auslesen
                NPmat = temp_NPmat
                ' Array assignment makes NPmat and BEP_mat refer to temp_NPmat and Prog_BerPunkte
                ' themselves. The arrays from the ReDims above are replaced, and every column,
                ' including column 6, comes along.
                BEP_mat = Prog_BerPunkte

                ' Ausgewähltes BEP vorgeben
                mark_mat(1) = Prog_BerPunkte(0, 1)
            End If
        End If

        ' Ausgabe der vorhandenen BEP
        F_Nachweispunkte.NP_Num_BEPunkte.Value = i
        ' Grid row s-1 shows point s. Rows 0 to i-1 must exist once the count is set, because an
        ' out-of-range row raises an error that jumps to Ende and resets the count to 0.
        For s = 1 To i
            ' A layer index of 0 counts as unset and leaves cell 1 blank. Otherwise the index is
            ' formatted with Str, like the combo items built in NP_aendern.
            If BEP_mat(s, 1) <> 0 Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(1).Value = Str(BEP_mat(s, 1))
            End If
            ' Layer columns 2 and 3 are looked up through the point's layer index; empty text
            ' leaves those cells as they were.
            If NPmat(BEP_mat(s, 1), 2) <> "" Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(2).Value = NPmat(BEP_mat(s, 1), 2)
            End If
            If NPmat(BEP_mat(s, 1), 3) <> "" Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(3).Value = NPmat(BEP_mat(s, 1), 3)
            End If
            ' Cells 5-7 take point columns 2-4 unconverted; column 4 is the depth that the side
            ' tests below compare.
            F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(5).Value = BEP_mat(s, 2)
            F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(6).Value = BEP_mat(s, 3)
            F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(7).Value = BEP_mat(s, 4)
            If BEP_mat(s, 5) <> "" Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(8).Value = BEP_mat(s, 5)
            End If
            z_lok = BEP_mat(s, 4)
            ' The stored depth decides the side label. Column 5 is the depth of the layer
            ' underside and column 4 its thickness: with 0.30 and 0.10, a depth of 0.20 reads
            ' Oberseite and 0.30 reads Unterseite. The top is compared in Decimal; a depth
            ' matching neither leaves cell 4 unset. With zero thickness both match and
            ' Unterseite wins because it is checked later.
            If CDec(z_lok) = CDec(NPmat(BEP_mat(s, 1), 5)) - CDec(NPmat(BEP_mat(s, 1), 4)) Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4).Value = "Oberseite"
            End If
            If z_lok = NPmat(BEP_mat(s, 1), 5) Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4).Value = "Unterseite"
            End If
            ' A "Planum" point shows Oberseite whatever the depth tests gave, because it is
            ' checked last. The Boden point stores the underside depth of the layer above, which
            ' the top test on its own layer need not match.
            If BEP_mat(s, 5) = "Planum" Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4).Value = "Oberseite"
            End If
        Next

        ' The normal path skips the reset at Ende. The method returns only after the modal dialog
        ' closes.
        GoTo Ende1:
Ende:
        F_Nachweispunkte.NP_Num_BEPunkte.Value = 0
Ende1:
        F_Nachweispunkte.ShowDialog()
    End Sub
    ''' <summary>
    ''' Brings the grid's row count in line with the count control; with status 3 the count is
    ''' capped at 1 and written back to the control. Lowering RowCount truncates. Existing rows keep
    ''' their values and combo items, and only appended rows get item lists and a row number.
    ''' Example: 2 rows and a count of 4 initialise rows 3 and 4 (indexes 2 and 3).
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte_NP_aendern()
        Dim Ende As Integer
        Dim n As Integer
        Dim aufbau_lok(1, 7) As Object
        Dim temp_mat(1, 7) As Object

        ' Aktuelle Anzahl der Berechnungspunkte
        Ende = CInt(F_Nachweispunkte.NP_Num_BEPunkte.Value)

        ' BEP bei Berechnungsmodell limitieren
        If Prog_Tool_Status = 3 Then
            If Ende > 1 Then
                F_Nachweispunkte.NP_Num_BEPunkte.Value = 1
                Ende = 1
            End If
        End If

        ' Anzahl der Berechnungspunkte anpassen
        If Prog_Tool_Status <= 2 Then
            ' When n equals the count, setting RowCount changes nothing; when n is larger, the
            ' surplus rows are dropped.
            n = F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount
            If n >= Ende Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount = Ende
            End If
            If n < Ende Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount = Ende
                ' The cell 1 items are Str texts of layer column 1, so values that other methods
                ' write to cell 1 with Str can match an item. The cell 4 items are the two side
                ' labels used throughout.
                For s = n + 1 To Ende
                    CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                    For u = 1 To Prog_Aufbau(0, 0)
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(Str(Prog_Aufbau(u, 1)))
                    Next
                    CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Clear()
                    CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Oberseite")
                    CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Unterseite")
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(0).Value = s
                Next
            End If
        End If

        ' Anzahl der Berechnungspunkte anpassen
        If Prog_Tool_Status = 3 Then
            n = F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount
            If n >= Ende Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount = Ende
            End If
            If n < Ende Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount = Ende
                ' Prog_BerPunkte(0,3) chooses the layer list: 0 takes Prog_Aufbau, 1 takes the
                ' generated model, counted by temp_mat(0,0).
                If Prog_BerPunkte(0, 3) = 0 Then
                    For s = n + 1 To Ende
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                        For u = 1 To Prog_Aufbau(0, 0)
                            CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(Str(Prog_Aufbau(u, 1)))
                        Next
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Clear()
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Oberseite")
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Unterseite")
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(0).Value = s
                    Next
                End If
                If Prog_BerPunkte(0, 3) = 1 Then
                    ' Schichtendaten aus Vorschub ermitteln (Ergebnis in temp matrix)
                    Call Mod_BerModell_generieren(1, Prog_Aufbau, temp_mat)
                    For s = n + 1 To Ende
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                        For u = 1 To temp_mat(0, 0)
                            CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(Str(temp_mat(u, 1)))
                        Next
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Clear()
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Oberseite")
                        CType(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Unterseite")
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(s - 1).Cells(0).Value = s
                    Next
                End If
            End If

        End If

    End Sub
    ''' <summary>
    ''' Appends a point at the underside of an ATS layer unless an equal point already exists, for
    ''' any status of 3 or lower. The scan reads rows Prog_Aufbau(0,0)-1 down to 0, so the last
    ''' layer is skipped and the match nearest the bottom wins. Example: 5 layers with ATS in rows 2
    ''' and 3 give m = 3. With no match, or a match only in row 0, m stays 0 and the not-found
    ''' message shows.
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte_ATS()
        Dim m As Integer
        Dim m_lok As Integer
        Dim temp_mat(1, 7) As Object

        Dim n As Integer
        Dim kh6lok, kh7lok, kh8lok As Object
        Dim kh2lok As String

        If Prog_Tool_Status <= 3 Then
            m = 0
            ' Ermittlung, ob bereits ATS ausgebildet wurde im Aufbau
            For i = 1 To Prog_Aufbau(0, 0)
                If Prog_Aufbau(Prog_Aufbau(0, 0) - i, 3) = "ATS" Then
                    m = Prog_Aufbau(0, 0) - i
                    Exit For
                End If
            Next

            If m <> 0 Then
                ' Ermittlung bereits existierender BEP
                n = CInt(F_Nachweispunkte.NP_Num_BEPunkte.Value)
                ' A row counts as the same point when cells 5 and 6 give 0 through Str2Val, cell 7
                ' equals the layer's underside depth and cell 2 equals layer column 2. Such a row
                ' is selected, a message in the language set by Prog_SPN_index is shown (1 German,
                ' 2 English, any other value none), and nothing is added.
                For j = 1 To n
                    kh6lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(5).Value))
                    kh7lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(6).Value))
                    kh8lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(7).Value))
                    kh2lok = CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(2).Value)
                    If kh6lok = 0 And kh7lok = 0 Then
                        If kh8lok = Prog_Aufbau(m, 5) Then
                            If kh2lok = Prog_Aufbau(m, 2) Then
                                ' Aktuelle Zeile selektieren
                                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(j - 1).Cells(0).Selected = True
                                Select Case Prog_SPN_index
                                    Case 1
                                        MessageBox.Show("Nachweispunkt bereits vorhanden!")
                                    Case 2
                                        MessageBox.Show("Response point already exists!")
                                End Select
                                Exit Sub
                            End If
                        End If
                    End If
                Next j

                ' Nachweispunkt - Daten neu setzen
                n = n + 1
                ' Raising the count control by one comes first; the writes to row n-1 below assume
                ' the grid then has n rows.
                F_Nachweispunkte.NP_Num_BEPunkte.Value = n
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(0).Value = n
                ' With the generated model active, the grid indexes the generated table, so the
                ' lowest ATS layer is looked up there.
                m_lok = m
                If Prog_Tool_Status = 3 And Prog_BerPunkte(0, 3) = 1 Then
                    Call Mod_BerModell_generieren(1, Prog_Aufbau, temp_mat)
                    For u = CInt(temp_mat(0, 0)) To 1 Step -1
                        If temp_mat(u, 3) = "ATS" Then
                            m_lok = u
                            Exit For
                        End If
                    Next
                End If
                ' When the generated model is active, cell 1 takes its index, while cells 2, 3 and
                ' 7 still come from Prog_Aufbau row m.
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(1).Value = Str(m_lok)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(2).Value = Prog_Aufbau(m, 2)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(3).Value = Prog_Aufbau(m, 3)
                ' Cells 5 and 6 are set to 0, cell 7 to the underside depth, the label to "ASP"
                ' and the side to Unterseite; these are exactly the values the duplicate test
                ' compares.
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(5).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(6).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(7).Value = Prog_Aufbau(m, 5)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(8).Value = "ASP"
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(4).Value = "Unterseite"
                Exit Sub
            End If
        End If

        ' Reached when the status is above 3 or no ATS layer was found.
        Select Case Prog_SPN_index
            Case 1
                MessageBox.Show("Nachweispunkt nicht gefunden!")

            Case 2
                MessageBox.Show("Response point not found!")

        End Select

    End Sub
    ''' <summary>
    ''' Only for status 2 or lower, and only when the last layer's type is "Boden". The point sits
    ''' on top of that layer at the underside depth of the layer above, Prog_Aufbau(m-1,5), used
    ''' both in the duplicate test and in cell 7. Example: with 4 layers and row 3 at 0.70, the
    ''' point gets depth 0.70, label "Planum" and side Oberseite.
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte_Boden()
        Dim m As Integer
        Dim n As Integer
        Dim kh6lok, kh7lok, kh8lok As Object
        Dim kh2lok As String

        If Prog_Tool_Status <= 2 Then
            ' Ermittlung, ob bereits Planumsbettung ausgebildet wurde im Aufbau
            If Prog_Aufbau(Prog_Aufbau(0, 0), 3) = "Boden" Then
                m = Prog_Aufbau(0, 0)
                ' Ermittlung bereits existierender BEP
                n = CInt(F_Nachweispunkte.NP_Num_BEPunkte.Value)
                For j = 1 To n
                    kh6lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(5).Value))
                    kh7lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(6).Value))
                    kh8lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(7).Value))
                    kh2lok = CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(2).Value)
                    If kh6lok = 0 And kh7lok = 0 Then
                        ' The depth compared is that of the layer above, so it matches what this
                        ' method writes to cell 7.
                        If kh8lok = Prog_Aufbau(m - 1, 5) Then
                            If kh2lok = Prog_Aufbau(m, 2) Then
                                ' Aktuelle Zeile selektieren
                                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(j - 1).Cells(0).Selected = True
                                Select Case Prog_SPN_index
                                    Case 1
                                        MessageBox.Show("Nachweispunkt bereits vorhanden!")
                                    Case 2
                                        MessageBox.Show("Response point already exists!")
                                End Select
                                Exit Sub
                            End If
                        End If
                    End If
                Next

                ' Nachweispunkt - Daten neu setzen
                n = n + 1
                F_Nachweispunkte.NP_Num_BEPunkte.Value = n
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(0).Value = n
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(1).Value = Str(m)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(2).Value = Prog_Aufbau(m, 2)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(3).Value = Prog_Aufbau(m, 3)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(5).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(6).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(7).Value = Prog_Aufbau(m - 1, 5)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(8).Value = "Planum"
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(4).Value = "Oberseite"
                Exit Sub
            End If
        End If

        ' Reached when the status is above 2 or the last layer is not "Boden".
        Select Case Prog_SPN_index
            Case 1
                MessageBox.Show("Nachweispunkt nicht gefunden!")

            Case 2
                MessageBox.Show("Response point not found!")

        End Select

    End Sub
    ''' <summary>
    ''' Appends a point at the underside (column 5) of an HGT layer, labelled "HGT" with side
    ''' Unterseite, after the same duplicate test as the ATS method; only for status 2 or lower.
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte_HGT()


        Dim m As Integer
        Dim n As Integer
        Dim kh6lok, kh7lok, kh8lok As Object
        Dim kh2lok As String

        If Prog_Tool_Status <= 2 Then
            ' Ermittlung, ob bereits Hydraulisch gebundene Tragschicht ausgebildet wurde im Aufbau
            m = 0
            ' Unlike the ATS search, this scan runs from row 1 and stops at the first match, so
            ' the HGT layer with the smallest index is taken.
            For i = 1 To Prog_Aufbau(0, 0)
                If Prog_Aufbau(i, 3) = "HGT" Then
                    m = i
                    Exit For
                End If
            Next

            If m <> 0 Then
                ' Ermittlung bereits existierender BEP
                n = CInt(F_Nachweispunkte.NP_Num_BEPunkte.Value)
                For j = 1 To n
                    kh6lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(5).Value))
                    kh7lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(6).Value))
                    kh8lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(7).Value))
                    kh2lok = CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(2).Value)
                    If kh6lok = 0 And kh7lok = 0 Then
                        If kh8lok = Prog_Aufbau(m, 5) Then
                            If kh2lok = Prog_Aufbau(m, 2) Then
                                ' Aktuelle Zeile selektieren
                                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(j - 1).Cells(0).Selected = True
                                Select Case Prog_SPN_index
                                    Case 1
                                        MessageBox.Show("Nachweispunkt bereits vorhanden!")
                                    Case 2
                                        MessageBox.Show("Response point already exists!")
                                End Select
                                Exit Sub
                            End If
                        End If
                    End If
                Next j


                ' Nachweispunkt - Daten neu setzen
                n = n + 1
                F_Nachweispunkte.NP_Num_BEPunkte.Value = n
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(0).Value = n
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(1).Value = Str(m)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(2).Value = Prog_Aufbau(m, 2)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(3).Value = Prog_Aufbau(m, 3)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(5).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(6).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(7).Value = Prog_Aufbau(m, 5)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(8).Value = "HGT"
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(4).Value = "Unterseite"
                Exit Sub
            End If
        End If

        Select Case Prog_SPN_index
            Case 1
                MessageBox.Show("Nachweispunkt nicht gefunden!")

            Case 2
                MessageBox.Show("Response point not found!")

        End Select

    End Sub
    ''' <summary>
    ''' Appends a point on top of the first FSS layer by index, labelled "SoB" with side Oberseite;
    ''' only for status 2 or lower. The depth is the underside of the layer above,
    ''' Prog_Aufbau(m-1,5).
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte_FSS()
        Dim m As Integer
        Dim n As Integer
        Dim kh6lok, kh7lok, kh8lok As Object
        Dim kh2lok As String

        If Prog_Tool_Status <= 2 Then
            ' Ermittlung, ob bereits Frostschutzschicht ausgebildet wurde im Aufbau
            m = 0
            For i = 1 To Prog_Aufbau(0, 0)
                If Prog_Aufbau(i, 3) = "FSS" Then
                    m = i
                    Exit For
                End If
            Next

            If m <> 0 Then
                ' Ermittlung bereits existierender BEP
                n = CInt(F_Nachweispunkte.NP_Num_BEPunkte.Value)
                For j = 1 To n
                    kh6lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(5).Value))
                    kh7lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(6).Value))
                    kh8lok = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(7).Value))
                    kh2lok = CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(j - 1).Cells(2).Value)
                    If kh6lok = 0 And kh7lok = 0 Then
                        ' Comparing against the layer above matches the depth written to cell 7
                        ' below, so a repeated call finds its own earlier point.
                        If kh8lok = Prog_Aufbau(m - 1, 5) Then
                            If kh2lok = Prog_Aufbau(m, 2) Then
                                ' Aktuelle Zeile selektieren
                                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(j - 1).Cells(0).Selected = True
                                Select Case Prog_SPN_index
                                    Case 1
                                        MessageBox.Show("Nachweispunkt bereits vorhanden!")
                                    Case 2
                                        MessageBox.Show("Response point already exists!")
                                End Select
                                Exit Sub
                            End If
                        End If
                    End If
                Next

                ' Nachweispunkt - Daten neu setzen
                n = n + 1
                F_Nachweispunkte.NP_Num_BEPunkte.Value = n
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(0).Value = n
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(1).Value = Str(m)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(2).Value = Prog_Aufbau(m, 2)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(3).Value = Prog_Aufbau(m, 3)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(5).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(6).Value = 0
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(7).Value = Prog_Aufbau(m - 1, 5)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(8).Value = "SoB"
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(n - 1).Cells(4).Value = "Oberseite"
                Exit Sub
            End If
        End If

        Select Case Prog_SPN_index
            Case 1
                MessageBox.Show("Nachweispunkt nicht gefunden!")

            Case 2
                MessageBox.Show("Response point not found!")

        End Select

    End Sub
    ''' <summary>
    ''' Recomputes cells 2, 3, 7 and 8 of every grid row from the layer index in cell 1 and the side
    ''' in cell 4; cells 0, 1, 4, 5 and 6 are left alone. The source is Prog_Aufbau for status 2 or
    ''' lower, or for status 3 with flag 0, and the generated model for flag 1; any other status
    ''' changes nothing.
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte_aktualisieren()
        Dim aufbau_lok(1, 7) As Object
        Dim k As Integer
        Dim z_lok As Double
        Dim pos_lok As String
        Dim b As Integer

        pos_lok = ""
        b = F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount

        If Prog_Tool_Status <= 2 Then
            For n = 1 To b
                ' Cell 1 holds Str-formatted text, so it is converted back to a row index through
                ' Str2Val.
                k = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(1).Value))
                pos_lok = Prog_Aufbau(k, 3)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(2).Value = Prog_Aufbau(k, 2)
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(3).Value = Prog_Aufbau(k, 3)
                If F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(4).Value = "Oberseite" Then
                    ' The top is the underside minus the thickness, e.g. column 5 = 0.50 and
                    ' column 4 = 0.15 give 0.35. For the last layer, the top is taken as the
                    ' underside of the layer above, which is the same depth the Boden method
                    ' writes.
                    z_lok = Prog_Aufbau(k, 5) - Prog_Aufbau(k, 4)
                    ' Spezialfall für Unterkante des Untergrundes
                    If k = Prog_Aufbau(0, 0) Then
                        z_lok = Prog_Aufbau(k - 1, 5)
                    End If
                End If
                ' Spezialfall für Boden bei UK
                If F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(4).Value = "Unterseite" Then
                    z_lok = Prog_Aufbau(k, 5)
                End If
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(7).Value = z_lok
                ' Labels by layer type: ADS, ABS and ATS give "ASP"; FSS and ToB give "SoB"; Boden
                ' gives "Planum"; HGT gives "HGT". Any other type leaves cell 8 as it was.
                If pos_lok = "ADS" Or pos_lok = "ABS" Or pos_lok = "ATS" Then
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "ASP"
                End If
                If pos_lok = "FSS" Or pos_lok = "ToB" Then
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "SoB"
                End If
                If pos_lok = "Boden" Then
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "Planum"
                End If
                If pos_lok = "HGT" Then
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "HGT"
                End If

            Next
        End If

        If Prog_Tool_Status = 3 Then
            If Prog_BerPunkte(0, 3) = 0 Then
                For n = 1 To b
                    k = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(1).Value))
                    pos_lok = Prog_Aufbau(k, 3)
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(2).Value = Prog_Aufbau(k, 2)
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(3).Value = Prog_Aufbau(k, 3)
                    If F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(4).Value = "Oberseite" Then
                        z_lok = Prog_Aufbau(k, 5) - Prog_Aufbau(k, 4)
                        ' Spezialfall für Unterkante des Untergrundes
                        If k = Prog_Aufbau(0, 0) Then
                            z_lok = Prog_Aufbau(k - 1, 5)
                        End If
                    End If
                    ' Spezialfall für Boden bei UK
                    If F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(4).Value = "Unterseite" Then
                        z_lok = Prog_Aufbau(k, 5)
                    End If
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(7).Value = z_lok
                    If pos_lok = "ADS" Or pos_lok = "ABS" Or pos_lok = "ATS" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "ASP"
                    End If
                    If pos_lok = "FSS" Or pos_lok = "ToB" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "SoB"
                    End If
                    If pos_lok = "Boden" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "Planum"
                    End If
                    If pos_lok = "HGT" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "HGT"
                    End If
                Next
            End If

            If Prog_BerPunkte(0, 3) = 1 Then
                ' Schichtendaten bestimmen
                Call Mod_BerModell_generieren(1, Prog_Aufbau, aufbau_lok)
                ' Allgemeine Informationen zuweisen
                For n = 1 To b
                    ' With flag 1 the generated table is rebuilt on each call, and aufbau_lok(0,0)
                    ' gives its last row for the last-layer rule.
                    k = Str2Val(CStr(F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(1).Value))
                    pos_lok = aufbau_lok(k, 3)
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(2).Value = aufbau_lok(k, 2)
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(3).Value = aufbau_lok(k, 3)
                    If F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(4).Value = "Oberseite" Then
                        z_lok = aufbau_lok(k, 5) - aufbau_lok(k, 4)
                        ' Spezialfall für Unterkante des Untergrundes
                        If k = aufbau_lok(0, 0) Then
                            z_lok = aufbau_lok(k - 1, 5)
                        End If
                    End If
                    ' Spezialfall für Boden bei UK
                    If F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(4).Value = "Unterseite" Then
                        z_lok = aufbau_lok(k, 5)
                    End If
                    F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(7).Value = z_lok
                    If pos_lok = "ADS" Or pos_lok = "ABS" Or pos_lok = "ATS" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "ASP"
                    End If
                    If pos_lok = "FSS" Or pos_lok = "ToB" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "SoB"
                    End If
                    If pos_lok = "Boden" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "Planum"
                    End If
                    If pos_lok = "HGT" Then
                        F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(n - 1).Cells(8).Value = "HGT"
                    End If

                Next
            End If
        End If

    End Sub
    ''' <summary>
    ''' Moves the selected grid point to another layer. It lists the layers in F_NP_Modell_Auswahl,
    ''' reads the pick from Prog_Abfrage, sets the layer index and side, zeroes cells 5 and 6, then
    ''' calls Auswahl_Nachweispunkte_aktualisieren. Only the first row whose cell 0 is selected
    ''' counts; with none selected the method returns at once.
    ''' </summary>
    Public Sub Auswahl_Nachweispunkte_SubSModell_anzeigen()
        Dim kfh As Integer
        Dim m As Integer
        Dim aufbau_lok(1, 7) As Object
        Dim z As Integer
        Dim neue_Pos As String

        ' Welche Zeile ist ausgewählt
        z = 0
        For j = 1 To F_Nachweispunkte.NP_DataGrid_BE_Punkte.RowCount
            If F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows(j - 1).Cells(0).Selected = True Then
                z = j
                GoTo Ende
            End If
        Next
        If z = 0 Then GoTo Ende1
Ende:
        ' Abfrage Schichtenaufbau
        If Prog_Tool_Status <= 2 Then
            ' The layer table is copied only for status 2 or lower; otherwise m stays 0 and the
            ' chooser grid gets no rows.
            m = CInt(Prog_Aufbau(0, 0))
            ReDim aufbau_lok(m, 7)
            For j = 1 To m
                For k = 1 To 7
                    aufbau_lok(j, k) = Prog_Aufbau(j, k)
                Next
            Next
        End If

        ' Übertragen der Schichtenstruktur
        F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.RowCount = m
        For j = 1 To m
            For k = 1 To 5
                ' Cells 0-4 of the chooser show layer columns 1-5, and the type cell is coloured
                ' per type code; any other code keeps the default colour.
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(k - 1).Value = aufbau_lok(j, k)
            Next
            If F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Value = "ADS" Then
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Style.BackColor = Color.LemonChiffon
            End If
            If F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Value = "ABS" Then
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Style.BackColor = Color.Khaki
            End If
            If F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Value = "ATS" Then
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Style.BackColor = Color.DarkKhaki
            End If
            If F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Value = "ToB" Then
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Style.BackColor = Color.SaddleBrown
            End If
            If F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Value = "FSS" Then
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Style.BackColor = Color.Olive
            End If
            If F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Value = "HGT" Then
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Style.BackColor = Color.SeaGreen
            End If
            If F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Value = "Boden" Then
                F_NP_Modell_Auswahl.NP_DataGridView_SubSchichten.Rows.Item(j - 1).Cells(2).Style.BackColor = Color.DarkOliveGreen
            End If

        Next
        ' Prog_Abfrage is cleared before the modal dialog opens. A non-zero value afterwards is
        ' read as the chosen layer row, while 0 leaves the point unchanged.
        Prog_Abfrage = 0
        F_NP_Modell_Auswahl.ShowDialog()

        If Prog_Abfrage <> 0 Then
            kfh = Prog_Abfrage
            neue_Pos = CStr(aufbau_lok(kfh, 3))

            ' Cleared after reading, so the shared value is 0 again once the pick has been
            ' handled.
            Prog_Abfrage = 0

            F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(z - 1).Cells(1).Value = Str(kfh)
            ' The side follows the new layer's type: Unterseite for ADS, ABS, ATS and HGT,
            ' Oberseite for Boden, FSS and ToB. Any other type keeps the old side.
            If neue_Pos = "ADS" Or neue_Pos = "ABS" Or neue_Pos = "ATS" Or neue_Pos = "HGT" Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(z - 1).Cells(4).Value = "Unterseite"
            End If

            If neue_Pos = "Boden" Or neue_Pos = "FSS" Or neue_Pos = "ToB" Then
                F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(z - 1).Cells(4).Value = "Oberseite"
            End If

            F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(z - 1).Cells(5).Value = 0
            F_Nachweispunkte.NP_DataGrid_BE_Punkte.Rows.Item(z - 1).Cells(6).Value = 0

            ' This must come after cells 1 and 4 are set, since the depth and label are derived
            ' from them.
            Call Auswahl_Nachweispunkte_aktualisieren()
        End If

Ende1:

    End Sub
    ''' <summary>
    ''' Seeds default points when the layer table is non-empty and Prog_BerPunkte holds no points.
    ''' The ATS point is added first under any status that method accepts; HGT, FSS and Boden points
    ''' follow, in that order, only for status 1. These loops only decide whether to call; each
    ''' called method repeats its own search and duplicate test.
    ''' </summary>
    Public Sub Auswahl_NP_Standarduser()
        If Not Prog_Aufbau(0, 0) = 0 Then
            If Not Prog_BerPunkte(0, 0) > 0 Then
                For s = 1 To Prog_Aufbau(0, 0)
                    ' Same scan as the ATS method, from row Prog_Aufbau(0,0)-1 down to row 0; Exit
                    ' For limits it to one call.
                    If Prog_Aufbau(Prog_Aufbau(0, 0) - s, 3) = "ATS" Then
                        ' Automatisches Setzen des Nachweispunktes unter der Asphalttragschicht
                        Call Auswahl_Nachweispunkte_ATS()
                        Exit For
                    End If
                Next s

                ' The grid rows are appended in call order, so the point order depends on the
                ' sequence below.
                If Prog_Tool_Status = 1 Then
                    For s = 1 To Prog_Aufbau(0, 0)
                        If Prog_Aufbau(s, 3) = "HGT" Then
                            ' Automatisches Setzen des Nachweispunktes über der Tragschicht
                            Call Auswahl_Nachweispunkte_HGT()
                            Exit For
                        End If
                    Next

                    ' Setzen des Schutzschichtnachweises (Alt: unter Hydraulisch gebunder TS, Möglich: unter Aufbau(0,0))
                    For s = 1 To Prog_Aufbau(0, 0)
                        If Prog_Aufbau(s, 3) = "FSS" Then
                            ' Automatisches Setzen des Nachweispunktes unter Frostschutzschicht
                            Call Auswahl_Nachweispunkte_FSS()
                            Exit For
                        End If
                    Next
                    ' Setzen des Schutzschichtnachweises (Hier: unter Aufbau(0,0))
                    If Prog_Aufbau(Prog_Aufbau(0, 0), 3) = "Boden" Then
                        ' Automatisches Setzen des Nachweispunktes unter Planumsbettung
                        Call Auswahl_Nachweispunkte_Boden()
                    End If
                End If
            End If
        End If
    End Sub

End Module
