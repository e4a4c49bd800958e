' Lets the user set discretisation parameters for one "Asphaltpaket" entry in a modal dialog,
' stores them in the shared Prob_SDicke_Diskr array and recomputes the class values shown in the
' main grid. RSO_Diskr_SDicke_Parameter fills the dialog from that array or from defaults. It
' reads the dialog back only when Prog_Abfrage is 1 after the dialog closes, then calls one of two
' AD_RSO_Prob routines chosen by the method flag in Prob_SDicke_Diskr(0, 1). Status cells 5 and 6
' of the main grid hold "OK" or "NO", and RSO_Diskr_SDicke_Vorschau needs cell 5 to be "OK" before
' it loads a preview.
Imports AD_0
Imports QUADAVAN

Partial Module AD_RSO_A_Main

    ''' <summary>
    ''' Takes a 1-based row number, but only the YES/NO check reads row temp_Nr - 1; every value
    ''' written back goes to row 0 of the main grid.
    ''' </summary>
    Public Sub RSO_Diskr_SDicke_Parameter(temp_Nr As Integer)
        Dim temp_Zeige_Formular As Integer
        Dim temp_Absatz(20) As String

        ' Builds the twenty class counts offered in the combo box: the odd numbers 1 to 19 here,
        ' then 31 to 91 in steps of ten, then 101, 201 and 301. Every choice is odd, so (count +
        ' 1) / 2 further down is a whole index, e.g. 21 gives 11.
        For i = 1 To 10
            temp_Absatz(i) = AD_0.Str2ValStr(i * 2 - 1)
        Next
        temp_Absatz(11) = "31"
        temp_Absatz(12) = "41"
        temp_Absatz(13) = "51"
        temp_Absatz(14) = "61"
        temp_Absatz(15) = "71"
        temp_Absatz(16) = "81"
        temp_Absatz(17) = "91"
        temp_Absatz(18) = "101"
        temp_Absatz(19) = "201"
        temp_Absatz(20) = "301"

        ' "NO" in cell 4 suppresses the dialog and "YES" shows it; any other value leaves the
        ' Integer at its default 0, so the dialog is shown then too.
        If F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "NO" Then temp_Zeige_Formular = 1
        If F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "YES" Then temp_Zeige_Formular = 0
        If temp_Zeige_Formular = 0 Then
            F_RSO_Diskr_SDicke.Parameter.RowCount = 1
            F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(0).Value = "Asphaltpaket"
            F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(0).ReadOnly = True

            ' The item list is cleared before refilling, so repeated calls do not add the choices
            ' twice.
            Dim var_T_Lagen_Cell = DirectCast(F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell)
            var_T_Lagen_Cell.Items.Clear()
            For j = 1 To 20
                var_T_Lagen_Cell.Items.Add(temp_Absatz(j))
            Next

            ' A method flag of 0 means none is chosen yet; it is copied from Prog_Ber_Methode(0)
            ' when that is 1 or 2, otherwise it stays 0 and neither method branch below touches
            ' cell 4.
            If Prob_SDicke_Diskr(0, 1) = 0 Then
                If Prog_Ber_Methode(0) = 1 Then Prob_SDicke_Diskr(0, 1) = 1
                If Prog_Ber_Methode(0) = 2 Then Prob_SDicke_Diskr(0, 1) = 2
            End If
            ' Flag (1, 2) = 1 marks stored settings as valid, so they are shown again; the
            ' fractions kept in (1, 4) and (1, 8) are multiplied by 100 for display and divided by
            ' 100 when read back.
            If Prob_SDicke_Diskr(1, 2) = 1 Then
                F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(1).Value = AD_0.Str2ValStr(Prob_SDicke_Diskr(1, 3))
                F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(2).Value = Prob_SDicke_Diskr(1, 4) * 100
                F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value = Prob_SDicke_Diskr(1, 5)
                ' Method 1 does not use cell 4, so it is fixed at 0 and locked; method 2 makes it
                ' editable.
                If Prob_SDicke_Diskr(0, 1) = 1 Then
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = 0
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = True
                End If
                If Prob_SDicke_Diskr(0, 1) = 2 Then
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = Prob_SDicke_Diskr(1, 8) * 100
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = False
                End If
            Else
                ' Without valid stored settings the dialog starts at 3 classes and 0.1 in cell 2,
                ' which is not scaled by 100, so if it is confirmed unchanged it is stored as
                ' 0.001; method 1 also gets 15 in cell 3, while method 2 keeps the stored (1, 5)
                ' and (1, 8).
                F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(1).Value = "3"
                F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(2).Value = 0.1
                If Prob_SDicke_Diskr(0, 1) = 1 Then
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value = 15
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = 0
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = True
                End If
                If Prob_SDicke_Diskr(0, 1) = 2 Then
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value = Prob_SDicke_Diskr(1, 5)
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = Prob_SDicke_Diskr(1, 8) * 100
                    F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = False
                End If
            End If
            ' Prog_Abfrage is cleared before the modal dialog opens, so an old value cannot cause
            ' the input to be applied; only a value of 1 after ShowDialog returns leads into the
            ' block below.
            Prog_Abfrage = 0
            F_RSO_Diskr_SDicke.ShowDialog()


            If Prog_Abfrage = 1 Then
                Dim temp_Zeile As Integer
                Dim temp_Koordinaten(,) As Double
                Dim temp_NW() As Double

                ReDim temp_NW(1)

                Prob_SDicke_Diskr(1, 1) = F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(0).Value
                Prob_SDicke_Diskr(1, 3) = AD_0.Str2Val(F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(1).Value)
                Prob_SDicke_Diskr(1, 4) = AD_0.Str2Val(F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(2).Value) / 100
                ' At least one class marks the entry valid and unlocks status cells 5 and 6;
                ' otherwise the entry is marked invalid, cell 4 is set to "NO" and cells 5 and 6
                ' are locked.
                If Prob_SDicke_Diskr(1, 3) >= 1 Then
                    Prob_SDicke_Diskr(1, 2) = 1


                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = False
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "OK"
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.Green

                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = False
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "OK"
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.Green

                Else
                    Prob_SDicke_Diskr(1, 2) = 0

                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).Value = "NO"

                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = True
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White

                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = True
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White
                End If
                Prob_SDicke_Diskr(1, 5) = AD_0.Str2Val(F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value)
                Prob_SDicke_Diskr(1, 8) = AD_0.Str2Val(F_RSO_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value) / 100
                Dim temp_Wert1 As Double
                Dim temp_Wert2 As Double
                ' Method 1 takes its input value from cell 1 of the main grid, method 2 from cell
                ' 2.
                temp_Wert1 = AD_0.Str2Val(F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value)
                temp_Wert2 = AD_0.Str2Val(F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value)

                ' Results are read from these arrays after the calculation, so the called routine
                ' fills them.
                ReDim temp_Koordinaten(1, 1)
                ReDim temp_NW(1)                ' Untere Grenze Achsenskalierung / Obere Grenze Achsenskalierung

                ' temp_Zeile is reset because a value above 0 after the calculation counts as
                ' failure: error 251 is raised and nothing more is written.
                temp_Zeile = 0
                If Prob_SDicke_Diskr(0, 1) = 1 Then
                    AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_1a(Prob_SDicke_Diskr(1, 5), temp_Wert1, Prob_SDicke_Diskr(1, 4), Prob_SDicke_Diskr(1, 3), temp_Koordinaten, temp_NW, temp_Zeile)
                End If
                If Prob_SDicke_Diskr(0, 1) = 2 Then
                    AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_2(Prob_SDicke_Diskr(1, 5), temp_Wert2, Prob_SDicke_Diskr(1, 4), Prob_SDicke_Diskr(1, 3), Prob_SDicke_Diskr(1, 8), Prob_SDicke_Diskr(1, 9), temp_Koordinaten, temp_NW, temp_Zeile)
                End If
                If temp_Zeile > 0 Then
                    AD_Error.E_RDO_RSO_Error(251, Prog_SPN_index)
                    Exit Sub
                Else
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).Value = Prob_SDicke_Diskr(1, 5)
                    ' The middle entry of row 1 of the result becomes (1, 6) and cell 2; with 3
                    ' classes the index is (3 + 1) / 2 = 2. The first entry, rounded to a whole
                    ' number, goes to cell 1 and to (1, 10).
                    Prob_SDicke_Diskr(1, 6) = temp_Koordinaten(1, (Prob_SDicke_Diskr(1, 3) + 1) / 2)
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value = Prob_SDicke_Diskr(1, 6)
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value = Math.Round(temp_Koordinaten(1, 1), 0)
                    Prob_SDicke_Diskr(1, 10) = Math.Round(temp_Koordinaten(1, 1), 0)

                    ' These status values replace the ones set right after the dialog, so a
                    ' computed middle value of 0 or below marks the entry "NO" even when the class
                    ' count was valid.
                    If Prob_SDicke_Diskr(1, 6) > 0 Then
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "OK"
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.Green
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "OK"
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.Green

                    Else
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
                        F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White
                    End If

                    ' For a valid entry the calculation runs again with the computed value as
                    ' input; the parentheses pass a copy, so that argument stays unchanged while
                    ' the same call refills temp_Koordinaten.
                    If Prob_SDicke_Diskr(1, 2) = 1 Then
                        If Prob_SDicke_Diskr(0, 1) = 1 Then
                            AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_1a(Prob_SDicke_Diskr(1, 5), (temp_Koordinaten(1, 1)), Prob_SDicke_Diskr(1, 4), Prob_SDicke_Diskr(1, 3), temp_Koordinaten, temp_NW, temp_Zeile)
                        End If
                        If Prob_SDicke_Diskr(0, 1) = 2 Then
                            AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_2(Prob_SDicke_Diskr(1, 5), (Prob_SDicke_Diskr(1, 6)), Prob_SDicke_Diskr(1, 4), Prob_SDicke_Diskr(1, 3), Prob_SDicke_Diskr(1, 8), Prob_SDicke_Diskr(1, 9), temp_Koordinaten, temp_NW, temp_Zeile)
                        End If
                        ' Going by the existing note, temp_NW holds the lower and upper axis
                        ' bounds; a lower bound above the upper one raises error 252, and the
                        ' stored values are kept.
                        If temp_NW(1) > temp_NW(2) Then
                            AD_Error.E_RDO_RSO_Error(252, Prog_SPN_index)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Loads the preview for a 1-based row only when its status cell 5 reads "OK"; "NO" or any
    ''' other value raises error 253.
    ''' </summary>
    Public Sub RSO_Diskr_SDicke_Vorschau(temp_Nr As Integer)
        Dim temp_Zeige_Lade_Formular As Integer
        temp_Zeige_Lade_Formular = 0
        If F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "OK" Then temp_Zeige_Lade_Formular = 1
        If F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "NO" Then temp_Zeige_Lade_Formular = 0

        If temp_Zeige_Lade_Formular = 0 Then
            AD_Error.E_RDO_RSO_Error(253, Prog_SPN_index)
        Else
            ' Prog_Abfrage is set to 2 before the loader is called with the row number and the
            ' whole Prob_SDicke_Diskr array.
            Prog_Abfrage = 2

            AD_RSO_Prob.Prob_Diskr_SDicke_Vorschau_laden(temp_Nr, Prob_SDicke_Diskr)
        End If
    End Sub
End Module
