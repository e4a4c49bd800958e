' Fills the read-only material definition panel of the form each time an entry is picked in
' MDB_combo_MatA. The handler turns the list position into a row number and clears every grid,
' text box and file button it manages. It then reads the material identifier stored in column 2 of
' that row of MDB_Daten_Steif. The identifier selects one of five blocks (ADS/ABS/ATS, FSS/ToB,
' HGT, Boden, All_Mat), which size the grids and copy the row's numbers from the matching
' MDB_Daten_* arrays. Every grid shares one layout: column 0 holds the label, column 1 the value
' and column 2 the unit, and the handler only reads the arrays, never writing them.
Imports AD_DatVerw
Imports AD_0
Imports AD_1
Imports SELMEVO
Imports AD_Error
Imports AD_MLT
Imports System.Windows.Forms.DataVisualization
Imports AD_Grafik

Partial Public Class F_MDB_Main_
    Inherits Form

#Region "Allgemeine Beschreibung"

    '########################################################################################################
    '
    ' In diesem Modul werden alle Prozeduren aufbereitet, die mit der Anforderungsdatenbank zur Eingabe,
    ' Änderung, Prüfung etc von Masshaltigen Bauteilen verbunden sind.
    '
    '########################################################################################################

#End Region


#Region "MDB - Definitionen: AnforderungsDefinition/Formblatt"

    ''' <summary>
    ''' Rebuilds the whole panel on every selection change in a fixed order: clear everything, read
    ''' the identifier, then fill only the grids that identifier uses. A new grid added to this view
    ''' has to be emptied in the clearing block too. Otherwise rows from the previously chosen
    ''' material would stay on screen for identifiers that do not touch it.
    ''' </summary>
    Private Sub MDB_combo_MatA_SelectedIndexChanged(sender As Object, e As EventArgs) Handles MDB_combo_MatA.SelectedIndexChanged


        ' The combo list is zero-based, while the data arrays keep each material in rows from 1
        ' upward, so the index is shifted by one. Choosing the third entry (SelectedIndex 2) reads
        ' row 3 of every MDB_Daten_* array. With no selection SelectedIndex is -1, Matnumber
        ' becomes 0, and the If below skips all filling, so only the cleared panel remains. Row 0
        ' of MDB_Daten_Steif is never a material row; its column 1 is read further down as a
        ' switch for the label set.
        Dim Matnumber As Integer
        Matnumber = MDB_combo_MatA.SelectedIndex + 1
        ' --------------------------------------------------
        ' Alle Felder leeren
        ' --------------------------------------------------
        ' leeren
        MDB_DataGrid_Steif.RowCount = 0
        ' Setting RowCount to 0 removes every row, so each branch can size its grids anew. The
        ' file buttons are hidden here and are shown again only when a probability flag below
        ' equals 1.
        MDB_MWD_txt_Steif.Text = ""
        MDB_Button_DateiSteif.Visible = False
        MDB_DataGrid_Erm.RowCount = 0
        MDB_MWD_txt_Erm.Text = ""
        MDB_Button_DateiErm.Visible = False
        MDB_DataGrid_Kaelte.RowCount = 0
        ' Only the checked state of the cold checkbox is reset here. Its Visible and Enabled
        ' settings, and the visibility of MDB_txt_Kaelte, keep whatever the previous selection
        ' left until one of the branches below sets them.
        MDB_check_Kaelte.Checked = False
        MDB_DataGrid_Kosten.RowCount = 0
        ' The two probability grids are emptied here and are rebuilt only when the switch in
        ' MDB_Daten_Steif(0, 1) is 3 and the identifier is ADS, ABS or ATS. For every other case
        ' they stay empty.
        MDB_DataGrid_ProbSteif.RowCount = 0
        MDB_DataGrid_ProbErm.RowCount = 0
        MDB_DataGrid_ImKK.RowCount = 0
        MDB_MWD_txt_ImKK.Text = ""
        MDB_Button_DateiImKK.Visible = False

        ' --------------------------------------------------
        ' Feststellen Kennung
        ' --------------------------------------------------
        ' Steifefeld
        If Matnumber <> 0 Then
            Dim MatKennung As String
            ' CStr turns the stored identifier into the string compared against the fixed
            ' identifiers below. An identifier that matches none of them leaves all grids empty,
            ' and only the identifier box is filled.
            MatKennung = CStr(MDB_Daten_Steif(Matnumber, 2))
            ' The identifier is written and locked before any branch runs, so it is shown even
            ' when no branch matches.
            MDB_text_Kennung.Text = MatKennung
            MDB_text_Kennung.ReadOnly = True  ' nicht mehr vergeben bzw. ändern
            ' The branches are separate If blocks rather than ElseIf. Each tests different
            ' identifiers, so at most one of them runs for a given row. This first block serves
            ' three identifiers. It is the only one that fills the fatigue, cold-window, SPP and
            ' probability grids.
            If MatKennung = "ADS" Or MatKennung = "ABS" Or MatKennung = "ATS" Then
                ' Spaltenanzahl festlegen
                If MDB_Daten_Steif(0, 1) = 1 Then
                    ' The label set is chosen by MDB_Daten_Steif(0, 1), read from row 0 rather
                    ' than from the material row, so it is one setting for all materials. Value 1
                    ' gives E_min, E_max, z₁, z₀, T₀ and Φ. Value 2 gives a₁ to a₆, and values 3
                    ' and 4 give E_min, E_max, b₁₂, b₁₁, b₀ and Tᵣ. Whichever set is used, the six
                    ' numbers are later copied from columns 3 to 8 of the material row.
                    MDB_DataGrid_Steif.RowCount = 6  '6 Eingabefelder
                    ' alle Zellen zuordnen
                    Dim Steifzeile As Integer = 1
                    ' Steifzeile runs from 1 to 6 and addresses row Steifzeile - 1, so grid rows 0
                    ' to 5 are formatted. Loop Until tests after the body, which lets the sixth
                    ' row be processed before the exit. Only the label and unit columns are greyed
                    ' and locked here; the value column is locked when it is filled.
                    Do
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(0).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(2).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(2).Style.BackColor = Color.LightGray
                        Steifzeile = Steifzeile + 1
                    Loop Until Steifzeile > 6
                    ' Beschriftung festlegen
                    MDB_DataGrid_Steif.Rows(0).Cells(0).Value = ("E_min")
                    MDB_DataGrid_Steif.Rows(0).Cells(2).Value = ("[N/mm²]")
                    MDB_DataGrid_Steif.Rows(1).Cells(0).Value = ("E_max")
                    MDB_DataGrid_Steif.Rows(1).Cells(2).Value = ("[N/mm²]")
                    MDB_DataGrid_Steif.Rows(2).Cells(0).Value = ("z₁")
                    MDB_DataGrid_Steif.Rows(2).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(3).Cells(0).Value = ("z₀")
                    MDB_DataGrid_Steif.Rows(3).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(4).Cells(0).Value = ("T₀")
                    MDB_DataGrid_Steif.Rows(4).Cells(2).Value = ("[°C]")
                    ' "Φ"c is a Char literal, so this label cell receives a Char value, while the
                    ' other labels are Strings.
                    MDB_DataGrid_Steif.Rows(5).Cells(0).Value = ("Φ"c)
                    MDB_DataGrid_Steif.Rows(5).Cells(2).Value = ("[-]")
                End If
                ' Switch value 2 keeps the same six-row layout but labels the values as the
                ' coefficients a₁ to a₆, all with the unit [-].
                If MDB_Daten_Steif(0, 1) = 2 Then
                    MDB_DataGrid_Steif.RowCount = 6  '6 Eingabefelder
                    ' alle Zellen zuordnen
                    Dim Steifzeile As Integer = 1
                    Do
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(0).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(2).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(2).Style.BackColor = Color.LightGray
                        Steifzeile = Steifzeile + 1
                    Loop Until Steifzeile > 6
                    ' Beschriftung festlegen
                    MDB_DataGrid_Steif.Rows(0).Cells(0).Value = ("a₁")
                    MDB_DataGrid_Steif.Rows(0).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(1).Cells(0).Value = ("a₂")
                    MDB_DataGrid_Steif.Rows(1).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(2).Cells(0).Value = ("a₃")
                    MDB_DataGrid_Steif.Rows(2).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(3).Cells(0).Value = ("a₄")
                    MDB_DataGrid_Steif.Rows(3).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(4).Cells(0).Value = ("a₅")
                    MDB_DataGrid_Steif.Rows(4).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(5).Cells(0).Value = ("a₆")
                    MDB_DataGrid_Steif.Rows(5).Cells(2).Value = ("[-]")
                End If
                ' Values 3 and 4 share one label set. Value 3 additionally builds the two four-row
                ' probability grids inside this block.
                If MDB_Daten_Steif(0, 1) = 4 Or MDB_Daten_Steif(0, 1) = 3 Then
                    MDB_DataGrid_Steif.RowCount = 6  '6 Eingabefelder
                    ' alle Zellen zuordnen
                    Dim Steifzeile As Integer = 1
                    Do
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(0).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(2).ReadOnly = True
                        MDB_DataGrid_Steif.Rows(Steifzeile - 1).Cells(2).Style.BackColor = Color.LightGray
                        Steifzeile = Steifzeile + 1
                    Loop Until Steifzeile > 6
                    ' Beschriftung festlegen
                    MDB_DataGrid_Steif.Rows(0).Cells(0).Value = ("E_min")
                    MDB_DataGrid_Steif.Rows(0).Cells(2).Value = ("[N/mm²]")
                    MDB_DataGrid_Steif.Rows(1).Cells(0).Value = ("E_max")
                    MDB_DataGrid_Steif.Rows(1).Cells(2).Value = ("[N/mm²]")
                    MDB_DataGrid_Steif.Rows(2).Cells(0).Value = ("b₁₂")
                    MDB_DataGrid_Steif.Rows(2).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(3).Cells(0).Value = ("b₁₁")
                    MDB_DataGrid_Steif.Rows(3).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(4).Cells(0).Value = ("b₀")
                    MDB_DataGrid_Steif.Rows(4).Cells(2).Value = ("[-]")
                    MDB_DataGrid_Steif.Rows(5).Cells(0).Value = ("Tᵣ")
                    MDB_DataGrid_Steif.Rows(5).Cells(2).Value = ("[°C]")

                    ' HGT ist relevant für die Erweiterung Prosim.
                    If MDB_Daten_Steif(0, 1) = 3 Then
                        ' Both probability grids get four rows labelled n, σᵣ, ẋ and Σ(xᵢ-ẋ)², all
                        ' with unit [-]. Each cell is labelled, locked and greyed one by one
                        ' instead of in a loop. Their value cells are filled and locked later in
                        ' the separate switch-3 filling blocks.
                        MDB_DataGrid_ProbSteif.RowCount = 4
                        ' zuordnen
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(0).Value = ("n")
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                        MDB_DataGrid_ProbSteif.Rows(1).Cells(0).Value = ("σᵣ")
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(1).Cells(2).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(0).Value = ("ẋ"c)
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(2).Cells(2).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(0).Value = ("Σ(xᵢ-ẋ)²")
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbSteif.Rows(3).Cells(2).Style.BackColor = Color.LightGray

                        ' The fatigue probability grid mirrors the stiffness one row for row. It
                        ' is prepared here even though the fatigue grid itself is sized further
                        ' down.
                        MDB_DataGrid_ProbErm.RowCount = 4
                        MDB_DataGrid_ProbErm.Rows(0).Cells(0).Value = ("n")
                        MDB_DataGrid_ProbErm.Rows(0).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(0).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbErm.Rows(0).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(0).Cells(2).Style.BackColor = Color.LightGray

                        MDB_DataGrid_ProbErm.Rows(1).Cells(0).Value = ("σᵣ")
                        MDB_DataGrid_ProbErm.Rows(1).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(1).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbErm.Rows(1).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(1).Cells(2).Style.BackColor = Color.LightGray

                        MDB_DataGrid_ProbErm.Rows(2).Cells(0).Value = ("ẋ"c)
                        MDB_DataGrid_ProbErm.Rows(2).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(2).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(2).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbErm.Rows(2).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(2).Cells(2).Style.BackColor = Color.LightGray

                        MDB_DataGrid_ProbErm.Rows(3).Cells(0).Value = ("Σ(xᵢ-ẋ)²")
                        MDB_DataGrid_ProbErm.Rows(3).Cells(0).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(3).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ProbErm.Rows(3).Cells(2).Value = ("[-]")
                        MDB_DataGrid_ProbErm.Rows(3).Cells(2).ReadOnly = True
                        MDB_DataGrid_ProbErm.Rows(3).Cells(2).Style.BackColor = Color.LightGray
                    End If
                End If
                ' Eingabefelder füllen
                For i As Integer = 1 To 6
                    ' Value i (1 to 6) comes from column i + 2, so grid row 0 shows column 3 and
                    ' grid row 5 shows column 8 of the material row. Unlike the fatigue and cost
                    ' fields, a stored 0 is displayed as 0 and not as an empty cell.
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value = (MDB_Daten_Steif(Matnumber, i + 2))
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(1).ReadOnly = True
                Next
                ' HGT ist relevant für die Erweiterung Prosim.
                ' Probwerte selbst werden noch nicht benötigt!
                If MDB_Daten_Steif(0, 1) = 3 Then
                    For i As Integer = 1 To 4
                        ' Under switch value 3, the four stiffness probability values are columns
                        ' 1 to 4 of the material row in MDB_Daten_prob, and the fatigue ones
                        ' follow in columns 5 to 8. Under values 1 and 4, columns 2 to 5 are read
                        ' instead as flags and texts. What a column of MDB_Daten_prob means
                        ' therefore depends on the switch.
                        MDB_DataGrid_ProbSteif.Rows(i - 1).Cells(1).Value = (MDB_Daten_prob(Matnumber, i))
                        MDB_DataGrid_ProbSteif.Rows(i - 1).Cells(1).ReadOnly = True
                    Next
                End If
                ' Lockerungssteigungsverhalten
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                    ' Probwerte vorhanden/vergeben
                    If MDB_Daten_prob(Matnumber, 2) = 1 Then
                        ' auslesen, wenn Probwerte da sind
                        MDB_MWD_txt_Steif.Text = CStr(MDB_Daten_prob(Matnumber, 3))
                        ' Button sichtbar machen
                        MDB_Button_DateiSteif.Visible = True
                    Else
                        ' Under switch values 1 and 4, column 2 of MDB_Daten_prob equal to 1 marks
                        ' stored measured values. In that case column 3 is shown as text and the
                        ' file button becomes visible. Any other flag value shows "keine". Under
                        ' values 2 and 3 the text box keeps the empty text from the clearing step.
                        MDB_MWD_txt_Steif.Text = "keine"
                        ' Button bleibt unsichtbar
                    End If
                End If

                ' ************************************
                ' Alle Konstellationen: Ermüdungsfelder
                ' ************************************
                ' Spalten/Zeilen festlegen 2 Spalten, 2 Zeilen
                MDB_DataGrid_Erm.RowCount = 2
                ' The fatigue grid gets two rows, k and n, for each identifier of this block,
                ' whatever the value of the switch.
                For i As Integer = 1 To 2
                    MDB_DataGrid_Erm.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Erm.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Erm.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Erm.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                ' Beschriftung Reziprokes Wöhlerliniengefälle
                MDB_DataGrid_Erm.Rows(0).Cells(0).Value = ("k")
                MDB_DataGrid_Erm.Rows(0).Cells(2).Value = ("[-]")
                MDB_DataGrid_Erm.Rows(1).Cells(0).Value = ("n")
                MDB_DataGrid_Erm.Rows(1).Cells(2).Value = ("[-]")

                For i As Integer = 1 To 2
                    ' Eingabefelder füllen
                    ' Prüfen, ob Vorhanden
                    If MDB_Daten_Ermued(Matnumber, i + 2) <> 0 Then
                        ' A stored 0 counts as "no value" and is shown as an empty cell. The
                        ' values come from columns 3 and 4 of MDB_Daten_Ermued; for example, i = 2
                        ' reads column 4 into grid row 1.
                        MDB_DataGrid_Erm.Rows(i - 1).Cells(1).Value = (MDB_Daten_Ermued(Matnumber, i + 2))
                    Else
                        MDB_DataGrid_Erm.Rows(i - 1).Cells(1).Value = ("")
                    End If
                    ' The lock is set after the If, so empty fatigue cells are read-only as well.
                    MDB_DataGrid_Erm.Rows(i - 1).Cells(1).ReadOnly = True
                Next
                ' HGT ist relevant für die Erweiterung Prosim.
                ' Probwerte selbst werden noch nicht benötigt!
                If MDB_Daten_Steif(0, 1) = 3 Then
                    For i As Integer = 1 To 4
                        ' 4 + i maps grid rows 0 to 3 onto MDB_Daten_prob columns 5 to 8, right
                        ' after the four stiffness probability columns.
                        MDB_DataGrid_ProbErm.Rows(i - 1).Cells(1).Value = (MDB_Daten_prob(Matnumber, 4 + i))
                        MDB_DataGrid_ProbErm.Rows(i - 1).Cells(1).ReadOnly = True
                    Next
                End If
                ' Lockerungssteigungsverhalten
                If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                    ' Probwerte vorhanden/vergeben
                    If MDB_Daten_prob(Matnumber, 4) = 1 Then
                        ' auslesen, wenn Probwerte da sind
                        MDB_MWD_txt_Erm.Text = CStr(MDB_Daten_prob(Matnumber, 5))
                        ' Button sichtbar machen
                        MDB_Button_DateiErm.Visible = True
                    Else
                        ' The fatigue flag sits in column 4 and its text in column 5 of
                        ' MDB_Daten_prob. This follows the same pattern as the stiffness flag and
                        ' text in columns 2 and 3.
                        MDB_MWD_txt_Erm.Text = "keine"
                        ' Button bleibt unsichtbar
                    End If
                End If

                ' ************************************
                '  5 Temperaturfelder -> Kühlfenster
                ' ************************************
                MDB_DataGrid_Kaelte.RowCount = 5
                ' Beschriftung Temperaturfelder
                For i As Integer = 1 To 5
                    ' Five rows, b₁ to b₅, describe the cold window. As in the other grids, the
                    ' loop locks only the label and unit columns.
                    MDB_DataGrid_Kaelte.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kaelte.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kaelte.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kaelte.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                MDB_DataGrid_Kaelte.Rows(0).Cells(0).Value = ("b₁")
                MDB_DataGrid_Kaelte.Rows(0).Cells(2).Value = ("[-]")
                MDB_DataGrid_Kaelte.Rows(1).Cells(0).Value = ("b₂")
                MDB_DataGrid_Kaelte.Rows(1).Cells(2).Value = ("[-]")
                MDB_DataGrid_Kaelte.Rows(2).Cells(0).Value = ("b₃")
                MDB_DataGrid_Kaelte.Rows(2).Cells(2).Value = ("[-]")
                MDB_DataGrid_Kaelte.Rows(3).Cells(0).Value = ("b₄")
                MDB_DataGrid_Kaelte.Rows(3).Cells(2).Value = ("[-]")
                MDB_DataGrid_Kaelte.Rows(4).Cells(0).Value = ("b₅")
                MDB_DataGrid_Kaelte.Rows(4).Cells(2).Value = ("[-]")
                ' Checkbox sichtbar machen
                MDB_check_Kaelte.Visible = True
                ' The checkbox and its caption are made visible only in this block. The clearing
                ' step leaves their visibility untouched, which is why the other blocks hide them
                ' explicitly.
                MDB_txt_Kaelte.Visible = True
                ' Auslesen, ob Keine Temperaturabhängigkeit vorhanden, falls garkeine Daten vorhanden
                ' Daten Anforderungssteifigkeit Kälte auslesen
                Dim Kaelte_Anf As Integer
                Kaelte_Anf = 0
                For i As Integer = 1 To 5
                    If MDB_Daten_Kaelte(Matnumber, i + 2) = 1 Then Kaelte_Anf = Kaelte_Anf + 1
                Next
                ' Only stored cold values of exactly 1 are counted. Five of them, as with five
                ' entries of 1, count as no temperature dependence, and the value cells are shown
                ' empty. Values such as 1, 2, 0, 1, 1 do not take this branch.
                If Kaelte_Anf = 5 Then
                    'keine Temperaturabhängigkeit nach Datenbank
                    MDB_check_Kaelte.Checked = True
                    ' The checkbox is disabled in both outcomes, so it only displays the state
                    ' derived from the data and cannot be toggled here. Showing empty value cells
                    ' keeps the five stored ones from appearing as coefficients.
                    MDB_check_Kaelte.Enabled = False
                    For i As Integer = 1 To 5
                        MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value = ("")
                        MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).ReadOnly = True
                    Next
                Else
                    ' explizite Anforderungen vorhanden
                    MDB_check_Kaelte.Checked = False
                    MDB_check_Kaelte.Enabled = False
                    ' When fewer than five entries equal 1, all five stored values from columns 3
                    ' to 7 of MDB_Daten_Kaelte are shown unchanged, including zeros and ones.
                    For i As Integer = 1 To 5
                        ' Eingabefelder füllen
                        MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).Value = (MDB_Daten_Kaelte(Matnumber, i + 2))
                        MDB_DataGrid_Kaelte.Rows(i - 1).Cells(1).ReadOnly = True
                    Next
                End If

                ' *******************************************
                '  Kostenfelder - Raumdichte etc. definieren
                ' *******************************************
                ' Spalten/Zeilen festlegen 2 Spalten, 3 Zeilen
                MDB_DataGrid_Kosten.RowCount = 3
                ' Zeilen beschriften
                For i As Integer = 1 To 3
                    ' Three cost rows hold density, cost and minimum layer thickness, filled from
                    ' columns 3 to 5 of MDB_Daten_Kosten. The same block appears almost unchanged
                    ' in the FSS/ToB and HGT branches, so a change to the cost layout has to be
                    ' made in every copy.
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = ("Raumdichte")
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = ("[g/cm³]")
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = ("Kosten")
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = ("[€/t]")
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = ("Mindesteinbaudicke")
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = ("[mm]")
                ' Eingabefelder füllen
                For i As Integer = 1 To 3
                    ' Daten auslesen, prüfen ob vorhanden
                    If MDB_Daten_Kosten(Matnumber, i + 2) <> 0 Then
                        ' As with fatigue, a 0 in MDB_Daten_Kosten shows as an empty cell. For
                        ' example, a material with no stored density shows a blank instead of 0.
                        MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = (MDB_Daten_Kosten(Matnumber, i + 2))
                    Else
                        MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = ("")
                    End If
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).ReadOnly = True
                Next

                ' *****************************************
                ' SPP-Anforderungen
                ' *****************************************
                ' Prüfen, ob vorhanden
                If MDB_Daten_SPP(Matnumber, 3) = 1 Then
                    ' Zeilen beschriften
                    MDB_DataGrid_ImKK.RowCount = 2
                    ' The SPP grid is built only when column 3 of MDB_Daten_SPP is exactly 1.
                    ' Otherwise it keeps the zero rows from the clearing step.
                    For i As Integer = 1 To 2
                        MDB_DataGrid_ImKK.Rows(i - 1).Cells(0).ReadOnly = True
                        MDB_DataGrid_ImKK.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                        MDB_DataGrid_ImKK.Rows(i - 1).Cells(2).ReadOnly = True
                        MDB_DataGrid_ImKK.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                    Next
                    MDB_DataGrid_ImKK.Rows(0).Cells(0).Value = ("A")
                    MDB_DataGrid_ImKK.Rows(0).Cells(2).Value = ("[-]")
                    MDB_DataGrid_ImKK.Rows(1).Cells(0).Value = ("B")
                    MDB_DataGrid_ImKK.Rows(1).Cells(2).Value = ("[-]")
                    ' Eingabefelder füllen
                    If MDB_Daten_SPP(Matnumber, 4) <> 0 Then
                        ' A is read from column 4 and B from column 6 of MDB_Daten_SPP. A zero in
                        ' either one is shown as an empty cell, and each value cell is locked
                        ' whether or not it holds a value.
                        MDB_DataGrid_ImKK.Rows(0).Cells(1).Value = (MDB_Daten_SPP(Matnumber, 4))
                    Else
                        MDB_DataGrid_ImKK.Rows(0).Cells(1).Value = ("")
                    End If
                    MDB_DataGrid_ImKK.Rows(0).Cells(1).ReadOnly = True
                    ' Eingabefelder füllen
                    If MDB_Daten_SPP(Matnumber, 6) <> 0 Then
                        MDB_DataGrid_ImKK.Rows(1).Cells(1).Value = (MDB_Daten_SPP(Matnumber, 6))
                    Else
                        MDB_DataGrid_ImKK.Rows(1).Cells(1).Value = ("")
                    End If
                    MDB_DataGrid_ImKK.Rows(1).Cells(1).ReadOnly = True
                End If
            End If

            ' -------------------------------------------------------------------------
            ' ************************************
            ' FSS und ToB - Felder (immer gleich)
            ' ************************************
            If MatKennung = "FSS" Or MatKennung = "ToB" Then
                ' MDB_DataGrid_Steif zuordnen
                ' Spalten/Zeilen festlegen 3 Spalten, 3 Zeilen
                MDB_DataGrid_Steif.RowCount = 3
                ' MDB_DataGrid_Steif beschriften
                For i As Integer = 1 To 3
                    ' FSS and ToB share three stiffness rows, EV2, ES and max. ES, all in N/mm².
                    ' The switch in row 0 of MDB_Daten_Steif is not consulted for these
                    ' identifiers, so their probability grids stay empty.
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = ("EV2")
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = ("[N/mm²]")
                MDB_DataGrid_Steif.Rows(1).Cells(0).Value = ("ES")
                MDB_DataGrid_Steif.Rows(1).Cells(2).Value = ("[N/mm²]")
                MDB_DataGrid_Steif.Rows(2).Cells(0).Value = ("max. ES")
                MDB_DataGrid_Steif.Rows(2).Cells(2).Value = ("[N/mm²]")

                ' Steifefelder Daten befüllen
                For i As Integer = 1 To 3
                    ' The values come from columns 3 to 5 of the material row. A 0 is displayed as
                    ' 0 here, unlike in the cost grid below.
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value = (MDB_Daten_Steif(Matnumber, i + 2))
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(1).ReadOnly = True
                Next

                ' Ermüdungsfelder loschen, da FSS keine Ermüdungsfelder hat
                MDB_DataGrid_Erm.RowCount = 0

                ' --> Kälte zu, da kein Kälteversagen
                ' Combofeld und Checkbox deaktivieren
                MDB_check_Kaelte.Visible = False
                ' Hiding the cold checkbox and its caption is needed here because nothing else
                ' resets their visibility. An ADS, ABS or ATS material chosen just before would
                ' otherwise have left them on screen.
                MDB_txt_Kaelte.Visible = False
                MDB_DataGrid_Kaelte.RowCount = 0

                ' *******************************************
                '  Kostenfelder - Raumdichte etc. definieren
                ' *******************************************
                ' Spalten/Zeilen festlegen 2 Spalten, 3 Zeilen
                MDB_DataGrid_Kosten.RowCount = 3
                ' Zeilen beschriften
                For i As Integer = 1 To 3
                    ' This copy of the cost block uses the same columns 3 to 5 and the same rule
                    ' that shows zero as an empty cell as the first branch.
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = ("Raumdichte")
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = ("[g/cm³]")
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = ("Kosten")
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = ("[€/t]")
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = ("Mindesteinbaudicke")
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = ("[mm]")
                ' Eingabefelder füllen
                For i As Integer = 1 To 3
                    ' DAten auslesen, prüfen ob vorhanden
                    If MDB_Daten_Kosten(Matnumber, i + 2) <> 0 Then
                        MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = (MDB_Daten_Kosten(Matnumber, i + 2))
                    Else
                        MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = ("")
                    End If
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).ReadOnly = True
                Next
            End If

            ' -------------------------------------------------------------------------
            ' ************************************
            '  HGT - Felder (immer gleich)
            ' ************************************
            If MatKennung = "HGT" Then
                ' Steifefelder Tabelle
                ' Spalten/Zeilen festlegen 3 Spalten, 2 Zeilen
                MDB_DataGrid_Steif.RowCount = 2
                ' MDB_DataGrid_Steif beschriften
                For i As Integer = 1 To 2
                    ' HGT uses two stiffness rows, E_ATS and E_HGT, in N/mm². No switch value is
                    ' read for this identifier.
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next

                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = ("E_ATS")
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = ("[N/mm²]")
                MDB_DataGrid_Steif.Rows(1).Cells(0).Value = ("E_HGT")
                MDB_DataGrid_Steif.Rows(1).Cells(2).Value = ("[N/mm²]")

                ' Ermüdungsfelder loschen, da HGT keine Ermüdungsfelder hat
                MDB_DataGrid_Erm.RowCount = 0

                ' --> Kälte weg, da KLASSISCH nur max. ES!
                ' Combofeld und Checkbox deaktivieren
                MDB_DataGrid_Kaelte.RowCount = 0
                ' As for FSS and ToB, the cold controls are hidden explicitly because the clearing
                ' step does not reset their visibility.
                MDB_check_Kaelte.Visible = False
                MDB_txt_Kaelte.Visible = False

                ' Steifefelder Daten befüllen
                For i As Integer = 1 To 2
                    ' Column 3 of the material row goes to E_ATS and column 4 to E_HGT; a 0 is
                    ' shown as is.
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(1).Value = (MDB_Daten_Steif(Matnumber, i + 2))
                    MDB_DataGrid_Steif.Rows(i - 1).Cells(1).ReadOnly = True
                Next

                ' *******************************************
                '  Kostenfelder - Raumdichte etc. definieren
                ' *******************************************
                ' Spalten/Zeilen festlegen 2 Spalten, 3 Zeilen
                MDB_DataGrid_Kosten.RowCount = 3
                ' Zeilen beschriften
                For i As Integer = 1 To 3
                    ' This is the third copy of the cost layout. It reads columns 3 to 5 and has
                    ' to stay in step with the other two copies.
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = ("Raumdichte")
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = ("[g/cm³]")
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = ("Kosten")
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = ("[€/t]")
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = ("Mindesteinbaudicke")
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = ("[mm]")
                ' Eingabefelder füllen
                For i As Integer = 1 To 3
                    ' Daten auslesen, prüfen ob vorhanden
                    If MDB_Daten_Kosten(Matnumber, i + 2) <> 0 Then
                        MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = (MDB_Daten_Kosten(Matnumber, i + 2))
                    Else
                        MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).Value = ("")
                    End If
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(1).ReadOnly = True
                Next

            End If

            ' -------------------------------------------------------------------------
            ' ************************************
            '  Boden - Felder (immer gleich)
            ' ************************************
            If MatKennung = "Boden" Then
                ' alle Felder löschen, Kosten haben Sonderfall,
                ' Doppelfunktion UFS1/UFS3 - Beschriftung etwas anders

                ' *******************************************
                '  Steifefeld definieren
                ' *******************************************
                ' Spalten/Zeilen festlegen 2 Spalten, 1 Zeile
                MDB_DataGrid_Steif.RowCount = 1
                ' Zeilen beschriften
                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = ("EV2")
                ' Boden shows a single stiffness row, EV2 in N/mm², taken from column 3 of the
                ' material row.
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = ("[N/mm²]")
                MDB_DataGrid_Steif.Rows(0).Cells(0).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                MDB_DataGrid_Steif.Rows(0).Cells(2).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(2).Style.BackColor = Color.LightGray
                ' Eingabefelder füllen
                MDB_DataGrid_Steif.Rows(0).Cells(1).Value = (MDB_Daten_Steif(Matnumber, 3))
                MDB_DataGrid_Steif.Rows(0).Cells(1).ReadOnly = True

                ' Ermüdungsfelder und die ganze Kälte, da Boden keine Ermüdungs- und Kältefelder hat
                MDB_DataGrid_Erm.RowCount = 0
                ' --> Kälte zu, da kein Kälteversagen
                ' Combofeld und Checkbox deaktivieren
                MDB_DataGrid_Kaelte.RowCount = 0
                ' The cold checkbox and caption are hidden here for the same reason as in the
                ' FSS/ToB and HGT blocks.
                MDB_check_Kaelte.Visible = False
                MDB_txt_Kaelte.Visible = False

                ' *******************************************
                '  Kostenfelder - Raumdichte etc. definieren
                ' *******************************************
                ' Spalten/Zeilen festlegen 2 Spalten, 3 Zeilen
                MDB_DataGrid_Kosten.RowCount = 3
                ' Kostenzeilen beschriften
                For i As Integer = 1 To 3
                    ' The cost grid keeps three rows, matching the other materials, but only row 1
                    ' receives a label. Rows 0 and 2 get empty label and unit texts while still
                    ' being greyed and locked.
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(0).Style.BackColor = Color.LightGray
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).ReadOnly = True
                    MDB_DataGrid_Kosten.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGray
                Next
                ' Zeilen beschreiben
                MDB_DataGrid_Kosten.Rows(0).Cells(0).Value = ("")
                MDB_DataGrid_Kosten.Rows(0).Cells(2).Value = ("")

                ' Row 1 is labelled as planum cost in €/t. It is the only cost row in this block
                ' that is tied to stored data.
                MDB_DataGrid_Kosten.Rows(1).Cells(0).Value = ("Kosten für Planum")
                MDB_DataGrid_Kosten.Rows(1).Cells(2).Value = ("[€/t]")
                MDB_DataGrid_Kosten.Rows(2).Cells(0).Value = ("")
                MDB_DataGrid_Kosten.Rows(2).Cells(2).Value = ("")
                ' Eingabefelder füllen - verwende Daten des MDB_Daten_Kosten Feldes
                ' Zeile 0 leer; ist die Raumdichte für die UFS3/
                ' Bodendicke ist Kosten für die Zeile 1
                ' Bodendicke für UFS1 ist Zahl in Zeile 2
                ' Immer in Spalte 1

                MDB_DataGrid_Kosten.Rows(0).Cells(1).Value = ("")
                ' Only column 4 of MDB_Daten_Kosten is read for Boden, the column that holds
                ' Kosten for the other materials. The value cell is locked only when the stored
                ' value is non-zero; a 0 sets an empty string and leaves ReadOnly as it is. The
                ' value cells of rows 0 and 2 get no ReadOnly setting in this block.
                If MDB_Daten_Kosten(Matnumber, 4) <> 0 Then
                    MDB_DataGrid_Kosten.Rows(1).Cells(1).Value = (MDB_Daten_Kosten(Matnumber, 4))
                    MDB_DataGrid_Kosten.Rows(1).Cells(1).ReadOnly = True
                Else
                    MDB_DataGrid_Kosten.Rows(1).Cells(1).Value = ("")
                End If
            End If

            ' -------------------------------------------------------------------------
            ' ************************************
            '  All_Mat - Feld (immer gleich)
            ' ************************************
            If MatKennung = "All_Mat" Then
                ' *******************************************
                '  Steifefeld definieren
                ' *******************************************
                ' Spalten/Zeilen festlegen 2 Spalten, 1 Zeile
                MDB_DataGrid_Steif.RowCount = 1
                ' Zeilen beschriften
                MDB_DataGrid_Steif.Rows(0).Cells(0).Value = ("E")
                ' All_Mat shows one stiffness row, E in N/mm², from column 3 of the material row.
                ' Its fatigue, cold and cost grids are all left with zero rows.
                MDB_DataGrid_Steif.Rows(0).Cells(2).Value = ("[N/mm²]")
                MDB_DataGrid_Steif.Rows(0).Cells(0).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(0).Style.BackColor = Color.LightGray
                MDB_DataGrid_Steif.Rows(0).Cells(2).ReadOnly = True
                MDB_DataGrid_Steif.Rows(0).Cells(2).Style.BackColor = Color.LightGray
                ' Eingabefelder füllen
                MDB_DataGrid_Steif.Rows(0).Cells(1).Value = (MDB_Daten_Steif(Matnumber, 3))
                MDB_DataGrid_Steif.Rows(0).Cells(1).ReadOnly = True

                ' Ermüdungsfelder und die ganze Kälte, da All_Mat keine Ermüdungs- und Kältefelder hat
                MDB_DataGrid_Erm.RowCount = 0
                ' --> Kälte zu, da kein Kälteversagen
                ' Combofeld und Checkbox deaktivieren
                MDB_DataGrid_Kaelte.RowCount = 0
                ' The cold controls are hidden here too, because a previous selection may have
                ' made them visible.
                MDB_check_Kaelte.Visible = False
                MDB_txt_Kaelte.Visible = False

                ' Kostenfelder leeren
                MDB_DataGrid_Kosten.RowCount = 0

            End If
        End If
    End Sub

#End Region

End Class
