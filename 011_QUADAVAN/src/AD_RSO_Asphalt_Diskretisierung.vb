' Handles clicks in two grids of the asphalt probabilistic form: the layer-thickness grid and the
' per-layer material grid. In each grid, a click on one of three columns toggles the row's enable
' flag, opens a parameter dialog, or starts a preview. The settings are stored in the shared
' arrays Mod_1.Prob_SDicke_Diskr and Mod_1.Prob_Mat_Diskr, and the global Prog_Abfrage is checked
' after each modal dialog. The generator methods then turn those settings, together with the
' database arrays MDB_Daten_Steif and MDB_Daten_prob, into per-case layer structures in
' Prob_Gen_Aufbau and per-layer curve data in Prob_Gen_Mat_MasterE and Prob_Gen_Mat_Erm. A row
' must be enabled before its dialog opens, and its status cell must read "OK" before a preview
' runs.
Imports AD_0
Imports AD_Error
Imports AD_DatVerw
Imports AD_Modell

''' <summary>
''' Holds only Shared subs and has no instance state; all data lives in Mod_1 and in module-level
''' globals such as Prog_Abfrage, Prog_Error and Prog_SPN_index.
''' </summary>
Public Class AD_RSO_Asphalt_Diskretisierung

    '***********************************************************************************************************************
    'AD_RSO_Asphalt_Diskr_SDicke                                                                                            *
    '***********************************************************************************************************************

    Public Shared Sub AD_RSO_Asphalt_Diskr_SDicke_bearbeiten(ByVal colNumber As Integer, ByVal rowNumber As Integer,
                                                             ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)

        ' Routes a click in the thickness grid by zero-based column: 4 toggles the row, 5 opens
        ' parameters, 6 previews; other columns do nothing. The row index is passed on plus one
        ' because the handlers and the Mod_1 arrays count rows from 1, so a click on row 0, column
        ' 5 calls the parameter handler with 1.
        If colNumber = 4 Then
            Call AD_RSO_Asphalt_Diskr_SDicke_freigeben(rowNumber + 1, F_RSO_Asphalt)
        End If

        If colNumber = 5 Then
            Call AD_RSO_Asphalt_Diskr_SDicke_Parameter(rowNumber + 1, F_RSO_Asphalt)
        End If

        If colNumber = 6 Then
            Call AD_RSO_Asphalt_Diskr_SDicke_Vorschau(rowNumber + 1, F_RSO_Asphalt)
        End If

    End Sub
    ''' <summary>
    ''' Toggles column 4 of one row between "NO" and "YES". Enabling unlocks the parameter cell
    ''' (column 5, light green) and keeps the preview cell (column 6) locked, so parameters come
    ''' first. Disabling locks both cells again and resets that row's stored settings.
    ''' </summary>
    Public Shared Sub AD_RSO_Asphalt_Diskr_SDicke_freigeben(ByVal temp_Nr As Integer,
                                                            ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)

        ' A number below 1, as from a row index of -1, changes nothing.
        If temp_Nr >= 1 Then

            ' A column-4 value that is neither exactly "NO" nor "YES" matches neither branch and
            ' leaves the row unchanged.
            If F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "NO" Then
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "YES"
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Style.BackColor = Color.LightGreen
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).ReadOnly = False
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "NO"
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Style.BackColor = Color.White
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).ReadOnly = True
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Value = "NO"

            ElseIf F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "YES" Then
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "NO"
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Style.BackColor = Color.White
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).ReadOnly = True
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "NO"
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Style.BackColor = Color.White
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).ReadOnly = True
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Value = "NO"

                ' Disabling sets row temp_Nr of Prob_SDicke_Diskr to flag 0 in column 2 and count
                ' 1 in column 3. AD_RSO_Asphalt_Gen_Konstruktion treats either of these values as
                ' the single-case path with unchanged thicknesses.
                Mod_1.Prob_SDicke_Diskr(temp_Nr, 2) = 0
                Mod_1.Prob_SDicke_Diskr(temp_Nr, 3) = 1

            End If

        End If

    End Sub
    ''' <summary>
    ''' Fills the thickness dialog for an enabled row, either from stored settings or from defaults,
    ''' and shows it modally. On confirmation it writes the values back to Prob_SDicke_Diskr and
    ''' runs one of two discretisation routines, chosen by the method selector. It then shows the
    ''' results in the main grid. The read-back and the result cells always use Prob_SDicke_Diskr
    ''' row 1 and main-grid row 0, whatever temp_Nr is.
    ''' </summary>
    Public Shared Sub AD_RSO_Asphalt_Diskr_SDicke_Parameter(ByVal temp_Nr As Integer,
                                                            ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)
        Dim error_integer As Integer
        Dim Str_Anz_Int As String() = New String(20) {}

        Dim F_RSO_Asphalt_Diskr_SDicke As New F_RSO_Asphalt_Diskr_SDicke_
        Dim temp_TL1 As Double
        Dim temp_TL4 As Double
        Dim temp_Sdicke(,) As Double
        Dim temp_Error As Integer
        Dim temp_Masterkurven_Güte() As Double
        Dim k As Integer

        ' Fills slots 1 to 20 of the combo choices; slot 0 is never set. Slots 1 to 10 hold the
        ' odd numbers 1, 3, ..., 19 from k*2-1 (k = 4 gives 7), passed through Str2ValStr. Slots
        ' 11 to 20 hold 31 to 101 in steps of 10, then 201 and 301. Every choice is odd, which the
        ' middle-index step after the calculation relies on.
        For k = 1 To 10
            Str_Anz_Int(k) = Func_2.Str2ValStr(CStr(k * 2 - 1))
        Next

        Str_Anz_Int(11) = "31"
        Str_Anz_Int(12) = "41"
        Str_Anz_Int(13) = "51"
        Str_Anz_Int(14) = "61"
        Str_Anz_Int(15) = "71"
        Str_Anz_Int(16) = "81"
        Str_Anz_Int(17) = "91"
        Str_Anz_Int(18) = "101"
        Str_Anz_Int(19) = "201"
        Str_Anz_Int(20) = "301"


        ' error_integer starts as 0 because it is an Integer, so only "NO" blocks the dialog; any
        ' unrecognised value in column 4 lets it open.
        If F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "NO" Then
            error_integer = 1
        End If
        If F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "YES" Then
            error_integer = 0
        End If

        If error_integer = 0 Then
            F_RSO_Asphalt_Diskr_SDicke.Parameter.RowCount = 1

            F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(0).Value = "Asphaltpaket"
            F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(0).ReadOnly = True

            ' The combo items are cleared and then refilled, so the cell offers exactly these 20
            ' strings. The counts assigned to the cell below go through the same Str2ValStr
            ' formatting so that they can match one of the items.
            CType(F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Clear()
            For k = 1 To 20
                CType(F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add(Str_Anz_Int(k))
            Next

            ' Prob_SDicke_Diskr(0,1) is the method selector used by every later branch. While it
            ' is still 0 it is copied from Prog_Ber_Methode(0) when that is 1 or 2. Any other
            ' value leaves the selector at 0, and then neither method branch fills or locks dialog
            ' column 4.
            If Mod_1.Prob_SDicke_Diskr(0, 1) = 0 Then
                If Mod_1.Prog_Ber_Methode(0) = 1 Then Mod_1.Prob_SDicke_Diskr(0, 1) = 1
                If Mod_1.Prog_Ber_Methode(0) = 2 Then Mod_1.Prob_SDicke_Diskr(0, 1) = 2
            End If

            ' Flag (1,2) = 1 means an earlier confirmation stored a count of at least 1, so the
            ' dialog is refilled from row 1. Percentages are stored as fractions and shown
            ' multiplied by 100, so a stored 0.05 appears as 5.
            If Mod_1.Prob_SDicke_Diskr(1, 2) = 1 Then

                F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(1).Value = Func_2.Str2ValStr(CStr(Mod_1.Prob_SDicke_Diskr(1, 3)))

                F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(2).Value = Mod_1.Prob_SDicke_Diskr(1, 4) * 100

                F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value = Mod_1.Prob_SDicke_Diskr(1, 5)

                If Mod_1.Prob_SDicke_Diskr(0, 1) = 1 Then
                    ' Method 1 shows 0 and locks the fourth value because the method-1 routine
                    ' below receives no column-8 value.
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = 0
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = True
                End If

                If Mod_1.Prob_SDicke_Diskr(0, 1) = 2 Then
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = Mod_1.Prob_SDicke_Diskr(1, 8) * 100
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = False
                End If

            Else
                ' Defaults on a first visit: count "3" and a percentage of 0.1, which is stored as
                ' 0.001 after the division by 100. Method 1 also proposes 15 in column 3, while
                ' method 2 keeps whatever row 1 already holds.
                F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(1).Value = "3"
                F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(2).Value = 0.1

                If Mod_1.Prob_SDicke_Diskr(0, 1) = 1 Then
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value = 15
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = 0
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = True
                End If

                If Mod_1.Prob_SDicke_Diskr(0, 1) = 2 Then
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value = Mod_1.Prob_SDicke_Diskr(1, 5)
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value = Mod_1.Prob_SDicke_Diskr(1, 8) * 100
                    F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).ReadOnly = False
                End If

            End If

            ' Cleared before the dialog so that only a value set while the dialog was open counts
            ' as confirmation; the results are taken over only when it reads 1 afterwards.
            Prog_Abfrage = 0
            F_RSO_Asphalt_Diskr_SDicke.ShowDialog()

            If Prog_Abfrage = 1 Then
                Dim temp_F_RSO_Spalt_Spalt(1) As Double

                ' Column 1 of row 1 receives the read-only label text from the dialog's first
                ' cell.
                Mod_1.Prob_SDicke_Diskr(1, 1) = F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(0).Value

                Mod_1.Prob_SDicke_Diskr(1, 3) = Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(1).Value, String))

                ' The percentage entered in the dialog is stored as a fraction, so an entry of 10
                ' becomes 0.1.
                Mod_1.Prob_SDicke_Diskr(1, 4) = Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(2).Value, String)) / 100

                ' A count of 1 or more marks row 1 as configured and turns both status cells green
                ' with "OK". A smaller count disables the row in the grid and clears the flag, but
                ' the code below still stores columns 5 and 8 and runs the routine.
                If Mod_1.Prob_SDicke_Diskr(1, 3) >= 1 Then
                    Mod_1.Prob_SDicke_Diskr(1, 2) = 1
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = False
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "OK"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.Green
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = False
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "OK"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.Green
                Else
                    Mod_1.Prob_SDicke_Diskr(1, 2) = 0

                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(4).Value = "NO"

                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).ReadOnly = True
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).ReadOnly = True
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White

                End If


                ' Columns 5 and 8 are read after the status branch; column 8 is divided by 100 in
                ' the same way as column 4.
                Mod_1.Prob_SDicke_Diskr(1, 5) = Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(3).Value, String))

                Mod_1.Prob_SDicke_Diskr(1, 8) = Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_SDicke.Parameter.Rows(0).Cells(4).Value, String)) / 100

                ' Main-grid columns 1 and 2 of row 0 supply the thickness input. temp_TL1 goes to
                ' method 1 and temp_TL4 to method 2.
                temp_TL1 = Func_2.Str2Val(CType(F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value, String))
                temp_TL4 = Func_2.Str2Val(CType(F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value, String))
                ReDim temp_Sdicke(1, 1)
                ReDim temp_Masterkurven_Güte(1)
                ' temp_Error is cleared so that only a failure reported by this call stops the
                ' handler.
                temp_Error = 0

                If Mod_1.Prob_SDicke_Diskr(0, 1) = 1 Then Call AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_1a(Mod_1.Prob_SDicke_Diskr(1, 5), temp_TL1, Mod_1.Prob_SDicke_Diskr(1, 4), Mod_1.Prob_SDicke_Diskr(1, 3), temp_Sdicke, temp_Masterkurven_Güte, temp_Error)
                If Mod_1.Prob_SDicke_Diskr(0, 1) = 2 Then Call AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_2(Mod_1.Prob_SDicke_Diskr(1, 5), temp_TL4, Mod_1.Prob_SDicke_Diskr(1, 4), Mod_1.Prob_SDicke_Diskr(1, 3), Mod_1.Prob_SDicke_Diskr(1, 8), CInt(Mod_1.Prob_SDicke_Diskr(1, 9)), temp_Sdicke, temp_Masterkurven_Güte, temp_Error)

                ' On failure the handler shows message 251 and returns. The dialog values already
                ' written to row 1 stay stored, but the main-grid result cells are not updated.
                If temp_Error > 0 Then
                    Call E_RDO_RSO.E_RDO_RSO_Error(251, Prog_SPN_index)
                    Exit Sub
                End If

                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(3).Value = Mod_1.Prob_SDicke_Diskr(1, 5)

                ' Takes the middle entry of the result: for an odd count n, (n + 1) / 2 is a whole
                ' index, so n = 7 gives 4 and n = 1 gives 1. That entry goes to (1,6) and grid
                ' column 2. The first entry, rounded to a whole number, goes to grid column 1 and
                ' to (1,10), which AD_RSO_Asphalt_Gen_Konstruktion uses as the total thickness.
                Mod_1.Prob_SDicke_Diskr(1, 6) = temp_Sdicke(1, CInt((Mod_1.Prob_SDicke_Diskr(1, 3) + 1) / 2))
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(2).Value = Mod_1.Prob_SDicke_Diskr(1, 6)
                F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(1).Value = Math.Round(temp_Sdicke(1, 1), 0)
                Mod_1.Prob_SDicke_Diskr(1, 10) = Math.Round(temp_Sdicke(1, 1), 0)

                ' The status cells show "OK" only when the middle value is positive; zero or a
                ' negative value turns them back to "NO".
                If Mod_1.Prob_SDicke_Diskr(1, 6) > 0 Then
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "OK"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.Green
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "OK"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.Green
                Else
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Value = "NO"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(5).Style.BackColor = Color.White
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Value = "NO"
                    F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(0).Cells(6).Style.BackColor = Color.White
                End If

                ' For a configured row the chosen routine runs a second time with the results as
                ' input: method 1 gets the first entry instead of temp_TL1, and method 2 gets the
                ' middle value (1,6) instead of temp_TL4. Message 252 is shown when Güte entry 1
                ' exceeds entry 2; temp_Error is not checked after this second call.
                If Mod_1.Prob_SDicke_Diskr(1, 2) = 1 Then
                    If Mod_1.Prob_SDicke_Diskr(0, 1) = 1 Then
                        Call AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_1a(Mod_1.Prob_SDicke_Diskr(1, 5), temp_Sdicke(1, 1), Mod_1.Prob_SDicke_Diskr(1, 4), Mod_1.Prob_SDicke_Diskr(1, 3), temp_Sdicke, temp_Masterkurven_Güte, temp_Error)
                    End If

                    If Mod_1.Prob_SDicke_Diskr(0, 1) = 2 Then
                        Call AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_2(Mod_1.Prob_SDicke_Diskr(1, 5), Mod_1.Prob_SDicke_Diskr(1, 6), Mod_1.Prob_SDicke_Diskr(1, 4), Mod_1.Prob_SDicke_Diskr(1, 3), Mod_1.Prob_SDicke_Diskr(1, 8), CInt(Mod_1.Prob_SDicke_Diskr(1, 9)), temp_Sdicke, temp_Masterkurven_Güte, temp_Error)
                    End If

                    If temp_Masterkurven_Güte(1) > temp_Masterkurven_Güte(2) Then Call E_RDO_RSO.E_RDO_RSO_Error(252, Prog_SPN_index)
                End If


            End If

        End If


    End Sub
    ''' <summary>
    ''' Checks the parameter cell (column 5), not the preview cell. Only "OK" leads on; "NO" or any
    ''' other value leaves error_integer at 0 and shows message 253.
    ''' </summary>
    Public Shared Sub AD_RSO_Asphalt_Diskr_SDicke_Vorschau(ByVal temp_Nr As Integer,
                                                           ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)

        Dim error_integer As Integer = 0


        If F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "OK" Then error_integer = 1
        If F_RSO_Asphalt.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "NO" Then error_integer = 0


        If error_integer = 0 Then
            Call E_RDO_RSO.E_RDO_RSO_Error(253, Prog_SPN_index)
            Exit Sub
        End If

        ' Prog_Abfrage is set to 2 here, while the material preview sets 1. The loader then
        ' receives the row number and the whole Prob_SDicke_Diskr array.
        Prog_Abfrage = 2
        Call AD_RSO_Prob.Prob_Diskr_SDicke_Vorschau_laden(temp_Nr, Mod_1.Prob_SDicke_Diskr)

    End Sub

    '***********************************************************************************************************************
    'AD_RSO_Asphalt_Diskr_Mat                                                                                               *
    '***********************************************************************************************************************

    Public Shared Sub AD_RSO_Asphalt_Diskr_Mat_bearbeiten(ByVal colNumber As Integer, ByVal rowNumber As Integer,
                                                          ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)


        ' Same routing as the thickness grid, but on zero-based columns 7 (toggle), 8 (parameters)
        ' and 9 (preview); the row index becomes a one-based layer number.
        If colNumber = 7 Then
            Call AD_RSO_Asphalt_Diskr_Mat_freigeben(rowNumber + 1, F_RSO_Asphalt)
        End If

        If colNumber = 8 Then
            Call AD_RSO_Asphalt_Diskr_Mat_Parameter(rowNumber + 1, F_RSO_Asphalt)
        End If

        If colNumber = 9 Then
            Call AD_RSO_Asphalt_Diskr_Mat_Vorschau_laden(rowNumber + 1, F_RSO_Asphalt)
        End If


    End Sub
    ''' <summary>
    ''' Toggles column 7 of one material row. Before enabling, it looks up the layer's stiffness
    ''' entry and refuses with message 250 when the probabilistic table has no data for it.
    ''' Disabling locks the parameter and preview cells and resets the stored settings.
    ''' </summary>
    Public Shared Sub AD_RSO_Asphalt_Diskr_Mat_freigeben(ByVal temp_Schicht_Nr As Integer,
                                                         ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)

        Dim str_check_index As String
        Dim steifigkeits_Nr As Integer

        If temp_Schicht_Nr >= 1 Then

            ' The lookup scans MDB_Daten_Steif rows 1 to the count held in (0,0) and compares
            ' column 1 with the text of grid column 1. The last match wins; with no match
            ' steifigkeits_Nr stays 0, so row 0 of MDB_Daten_prob is tested.
            str_check_index = CStr(F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value)

            For i = 1 To MDB_Daten_Steif(0, 0)
                If MDB_Daten_Steif(i, 1) = str_check_index Then
                    steifigkeits_Nr = i
                End If
            Next i


            If F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "NO" Then

                ' MDB_Daten_Steif(0,1) selects the table layout. Layouts 1 and 4 test
                ' MDB_Daten_prob columns 2 and 4; layout 3 tests columns 1 and 5. These are the
                ' columns the parameter dialog checks for its master-curve row and its fatigue
                ' row. Enabling is refused only when both are 0, so layout 3 with column 1 = 0 and
                ' column 5 = 2 may still be enabled. Any other layout value passes both checks.
                If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso (MDB_Daten_prob(steifigkeits_Nr, 2) = 0 And MDB_Daten_prob(steifigkeits_Nr, 4) = 0) Then
                    Call E_RDO_RSO.E_RDO_RSO_Error(250, Prog_SPN_index)
                    Exit Sub
                End If

                If MDB_Daten_Steif(0, 1) = 3 AndAlso (MDB_Daten_prob(steifigkeits_Nr, 1) = 0 And MDB_Daten_prob(steifigkeits_Nr, 5) = 0) Then
                    Call E_RDO_RSO.E_RDO_RSO_Error(250, Prog_SPN_index)
                    Exit Sub
                End If

                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "YES"
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Style.BackColor = Color.LightGreen
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).ReadOnly = False
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Value = "NO"

                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Style.BackColor = Color.White
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).ReadOnly = True
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "NO"

            ElseIf F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "YES" Then
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "NO"
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Style.BackColor = Color.White
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).ReadOnly = True
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Value = "NO"

                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Style.BackColor = Color.White
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).ReadOnly = True
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "NO"

                ' Columns 3 and 6 are the configured flags of the master-curve and fatigue
                ' settings, and columns 4 and 7 are their counts. Flag 0 with count 1 sends the
                ' layer down the non-discrete path in AD_RSO_Gen_MasterE_ASP and
                ' AD_RSO_Gen_Erm_ASP.
                Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 0
                Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 4) = 1
                Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 0
                Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 7) = 1

            End If
        End If


    End Sub
    ''' <summary>
    ''' Fills a two-row parameter dialog (master curve, fatigue function) for an enabled material
    ''' row. The counts offered depend on whether the database has data for the layer's stiffness
    ''' entry. On confirmation the settings are stored in Prob_Mat_Diskr for the layer number shown
    ''' in the dialog.
    ''' </summary>
    Public Shared Sub AD_RSO_Asphalt_Diskr_Mat_Parameter(ByVal temp_Schicht_Nr As Integer,
                                                         ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)

        Dim F_RSO_Asphalt_Diskr_Mat As New F_RSO_Asphalt_Diskr_Mat_
        Dim error_integer As Integer
        Dim str_check_index As String
        Dim steifigkeits_Nr As Integer
        Dim str_temp As String
        Dim k As Integer
        Dim Str_Anz_Int As String() = New String(20) {}

        For k = 1 To 10
            Str_Anz_Int(k) = Func_2.Str2ValStr(CStr(k * 2 - 1))
        Next

        Str_Anz_Int(11) = "31"
        Str_Anz_Int(12) = "41"
        Str_Anz_Int(13) = "51"
        Str_Anz_Int(14) = "61"
        Str_Anz_Int(15) = "71"
        Str_Anz_Int(16) = "81"
        Str_Anz_Int(17) = "91"
        Str_Anz_Int(18) = "101"
        Str_Anz_Int(19) = "201"
        Str_Anz_Int(20) = "301"


        ' As in the thickness handler, error_integer starts at 0, so only "NO" keeps the dialog
        ' closed.
        If F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "NO" Then error_integer = 1
        If F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "YES" Then error_integer = 0

        ' Same last-match scan as in the toggle handler, leaving 0 when nothing matches. The scan
        ' runs even when the dialog will not open.
        str_check_index = CStr(F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value)

        For i = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(i, 1) = str_check_index Then
                steifigkeits_Nr = i
            End If
        Next i


        If error_integer = 0 Then
            ' The single material row copies main-grid columns 0 to 2 and locks them; column 0 is
            ' later read back as the layer number.
            F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.RowCount = 1

            F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.Rows(0).Cells(0).Value = F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(0).Value
            F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.Rows(0).Cells(0).ReadOnly = True

            F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.Rows(0).Cells(1).Value = F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value
            F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.Rows(0).Cells(1).ReadOnly = True

            F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.Rows(0).Cells(2).Value = F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(2).Value
            F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.Rows(0).Cells(2).ReadOnly = True


            F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.RowCount = 2

            ' Prog_SPN_index picks German (1) or English (2) labels; any other value leaves the
            ' label empty.
            Select Case Prog_SPN_index
                Case 1
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(0).Value = "Hauptkurve"
                Case 2
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(0).Value = "Mastercurve"
            End Select
            F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(0).ReadOnly = True

            ' Without master-curve data for this entry, the count list holds only "1" and both
            ' cells are locked, with the percentage cleared. Otherwise all 20 choices are offered,
            ' both cells are unlocked, and the cells are prefilled from Prob_Mat_Diskr columns 3
            ' to 5.
            If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(steifigkeits_Nr, 2) = 0 Then
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add("1")
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value = "1"
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).ReadOnly = True

                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).ReadOnly = True
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value = ""
            ElseIf MDB_Daten_Steif(0, 1) = 3 AndAlso MDB_Daten_prob(steifigkeits_Nr, 1) = 0 Then
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add("1")
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value = "1"
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).ReadOnly = True

                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).ReadOnly = True
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value = ""
            Else
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                For k = 1 To 20
                    CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Add(Str_Anz_Int(k))
                Next
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).ReadOnly = False
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).ReadOnly = False

                ' Flag 0 gives the defaults count "1" and percentage 1. Otherwise the stored count
                ' is shown as formatted text and the stored fraction multiplied by 100, so 0.02
                ' appears as 2.
                If Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 0 Then
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value = "1"
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value = 1
                Else
                    str_temp = Func_2.Str2ValStr(CStr(Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 4)))
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value = str_temp
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value = Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 5) * 100
                End If
            End If

            Select Case Prog_SPN_index
                Case 1
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(0).Value = "Ermüdungsfunktion"
                Case 2
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(0).Value = "Fatigue function"
            End Select
            F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(0).ReadOnly = True

            ' The fatigue row follows the same rules, using database columns 4 (layouts 1 and 4)
            ' or 5 (layout 3) and Prob_Mat_Diskr columns 6 to 8.
            If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(steifigkeits_Nr, 4) = 0 Then
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Add("1")
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value = "1"
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).ReadOnly = True

                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).ReadOnly = True
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value = ""
            ElseIf MDB_Daten_Steif(0, 1) = 3 AndAlso MDB_Daten_prob(steifigkeits_Nr, 5) = 0 Then
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Add("1")
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value = "1"
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).ReadOnly = True

                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).ReadOnly = True
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value = ""
            Else
                CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                For k = 1 To 20
                    CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Add(Str_Anz_Int(k))
                Next
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).ReadOnly = False
                F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).ReadOnly = False

                If Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 0 Then
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value = "1"
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value = 1
                Else
                    str_temp = Func_2.Str2ValStr(CStr(Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 7)))
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value = str_temp
                    F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value = Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 8) * 100
                End If
            End If

            Prog_Abfrage = 0
            F_RSO_Asphalt_Diskr_Mat.ShowDialog()

            If Prog_Abfrage = 1 Then
                ' Every write below is indexed by the number in the dialog's first cell, which was
                ' copied from main-grid column 0, and not by the clicked row.
                temp_Schicht_Nr = CInt(Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Material.Rows(0).Cells(0).Value, String)))

                ' A non-empty list marks the setting configured (1). It stores the count through
                ' Str2Val and CStr, and the percentage as a fraction, so 5 becomes 0.05. A locked
                ' single-item list still stores count 1, so the generators later treat that layer
                ' as non-discrete.
                If CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Count = 0 Then
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 0
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 4) = 0
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 5) = 0
                Else
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 1

                    str_temp = CStr(Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value, String)))
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 4) = str_temp

                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 5) = Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value, String)) / 100
                End If

                If CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Count = 0 Then
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 0
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 7) = 0
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 8) = 0
                Else
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 1

                    str_temp = CStr(Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value, String)))
                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 7) = str_temp

                    Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 8) = Func_2.Str2Val(CType(F_RSO_Asphalt_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value, String)) / 100
                End If

                ' After any confirmation both status cells turn green with "OK", whatever counts
                ' were chosen, which unlocks the preview for this layer.
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).ReadOnly = False
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Value = "OK"
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Style.BackColor = Color.Green
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).ReadOnly = False
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "OK"
                F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Style.BackColor = Color.Green

                F_RSO_Asphalt_Diskr_Mat.Close()

            End If

        End If


    End Sub
    ''' <summary>
    ''' Runs only when the preview cell (column 9) reads "OK"; otherwise it shows message 253. It
    ''' finds the material index i_Mat with the same last-match scan (0 if none) and then calls the
    ''' loader. A positive error from the loader shows message 251.
    ''' </summary>
    Public Shared Sub AD_RSO_Asphalt_Diskr_Mat_Vorschau_laden(ByVal temp_Schicht_Nr As Integer,
                                                              ByRef F_RSO_Asphalt As F_RSO_Asphalt_prob_)
        Dim error_integer As Integer

        error_integer = 0

        If F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "OK" Then error_integer = 1
        If F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "NO" Then error_integer = 0

        If error_integer = 0 Then
            Call E_RDO_RSO.E_RDO_RSO_Error(253, Prog_SPN_index)
            Exit Sub
        End If

        Dim temp_str As String = CStr(F_RSO_Asphalt.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value)

        Dim i_Mat As Integer
        Dim temp_error_integer As Integer
        For i = 1 To MDB_Daten_Steif(0, 0)
            If MDB_Daten_Steif(i, 1) = temp_str Then i_Mat = CInt(i)
        Next i

        ' The current layer count from Prog_Aufbau(0,0) is copied into Prob_Mat_Diskr(0,0) before
        ' the call, so that cell matches the structure at call time.
        Mod_1.Prob_Mat_Diskr(0, 0) = Mod_1.Prog_Aufbau(0, 0)

        Prog_Abfrage = 1
        Call AD_RSO_Prob.Prob_Diskr_Mat_Vorschau_laden(temp_Schicht_Nr, temp_str, i_Mat, temp_error_integer)
        If temp_error_integer > 0 Then E_RDO_RSO.E_RDO_RSO_Error(251, Prog_SPN_index)

    End Sub


    ''' <summary>
    ''' Builds one sub-layer structure per thickness case into Prob_Gen_Aufbau(case, sublayer,
    ''' field). When the thickness row is not configured or has count 1, there is a single case with
    ''' the original thicknesses. Otherwise the discretisation routine runs again with (1,10) as the
    ''' thickness. Each case's total thickness is then reached by thickening the ATS layer and
    ''' thinning the FSS layer by the same amount.
    ''' </summary>
    Public Shared Sub AD_RSO_Asphalt_Gen_Konstruktion()

        Dim Dicke_Gesamt As Double
        Dim temp_i_Gen As Integer
        Dim i_ATS As Integer
        Dim i_FSS As Integer
        Dim Dicke_ATS As Double
        Dim Dicke_FSS As Double
        Dim Dicke_Rest As Double
        Dim Dicke_missing As Double
        Dim temp_Sdicke(1) As Double
        Dim temp_Masterkurven_Güte(1, 1) As Double
        Dim Aufbau_temp(1, 7) As Object
        Dim Aufbau_Gen(1, 7) As Object

        ' The defaults go into slots 1 to 6 only; slot 0 stays 0, so they are rewritten on every
        ' call until something else sets slot 0.
        If Mod_1.Prog_Modell_Para_SubSchichten(0) = 0 Then ' für den Fall, dass die Subschichtung noch nicht geladen wurde (wird benötigt um wenn keine Subschichten generiert werden sollen trotzdem Materialeigenschaften zu laden!)
            Mod_1.Prog_Modell_Para_SubSchichten(1) = 10
            Mod_1.Prog_Modell_Para_SubSchichten(2) = 10
            Mod_1.Prog_Modell_Para_SubSchichten(3) = 20
            Mod_1.Prog_Modell_Para_SubSchichten(4) = 0
            Mod_1.Prog_Modell_Para_SubSchichten(5) = 0
            Mod_1.Prog_Modell_Para_SubSchichten(6) = 0
        End If

        temp_i_Gen = CInt(Mod_1.Prob_SDicke_Diskr(1, 3))

        ' A stored count of 0 is rewritten as 1, which then takes the single-case branch, so
        ' temp_i_Gen ends up as 1 rather than 0.
        If temp_i_Gen = 0 Then Mod_1.Prob_SDicke_Diskr(1, 3) = 1

        If Mod_1.Prob_SDicke_Diskr(1, 2) = 0 Or Mod_1.Prob_SDicke_Diskr(1, 3) = 1 Then
            temp_i_Gen = 1
            ' In the single case temp_Sdicke(1) = 1 becomes the case value stored in
            ' Prob_Gen_Aufbau(1,0,0).
            temp_Sdicke(1) = 1

        Else
            Dicke_Gesamt = Mod_1.Prob_SDicke_Diskr(1, 10)

            ' In these calls the two-dimensional array temp_Masterkurven_Güte takes the position
            ' that receives the thickness results in the parameter handler, so its row 1 supplies
            ' each case's total thickness below. temp_Sdicke receives the per-case values stored
            ' at (case,0,0).
            If Mod_1.Prob_SDicke_Diskr(0, 1) = 1 Then Call AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_1a(Mod_1.Prob_SDicke_Diskr(1, 5), Mod_1.Prob_SDicke_Diskr(1, 10), Mod_1.Prob_SDicke_Diskr(1, 4), Mod_1.Prob_SDicke_Diskr(1, 3), temp_Masterkurven_Güte, temp_Sdicke, Prog_Error)
            If Mod_1.Prob_SDicke_Diskr(0, 1) = 2 Then Call AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_2(Mod_1.Prob_SDicke_Diskr(1, 5), Mod_1.Prob_SDicke_Diskr(1, 6), Mod_1.Prob_SDicke_Diskr(1, 4), Mod_1.Prob_SDicke_Diskr(1, 3), Mod_1.Prob_SDicke_Diskr(1, 8), CInt(Mod_1.Prob_SDicke_Diskr(1, 9)), temp_Masterkurven_Güte, temp_Sdicke, Prog_Error)
            ' Prog_Error is global; leaving here skips the generation, so Prob_Gen_Aufbau keeps
            ' its earlier contents.
            If Prog_Error > 0 Then Exit Sub
        End If


        ' Runs from the last case down to 1. The ReDim on the first pass (case temp_i_Gen)
        ' therefore sizes the sub-layer dimension from that case, and later cases must fit within
        ' it.
        For i_zaehler = temp_i_Gen To 1 Step -1

            If temp_i_Gen <> 1 Then
                Dicke_Gesamt = System.Math.Round(temp_Masterkurven_Güte(1, i_zaehler))
            End If

            ' Prob_SDicke_Diskr(0,2) can name the ATS layer directly. When it is 0, the downward
            ' search takes the highest-numbered layer whose type is "ATS".
            If Mod_1.Prob_SDicke_Diskr(0, 2) = 0 Then
                For j = Mod_1.Prog_Aufbau(0, 0) To 1 Step -1
                    If Mod_1.Prog_Aufbau(j, 3) = "ATS" Then
                        i_ATS = j
                        Exit For
                    End If
                Next

            Else
                i_ATS = Mod_1.Prob_SDicke_Diskr(0, 2)
            End If

            ' Reset on each pass; it ends as the highest-numbered "FSS" layer, or 0 when there is
            ' none, in which case no layer is thinned.
            i_FSS = 0

            For j = Mod_1.Prog_Aufbau(0, 0) To 1 Step -1
                If Mod_1.Prog_Aufbau(j, 3) = "FSS" Then
                    i_FSS = j
                    Exit For
                End If
            Next

            If i_FSS <> 0 Then
                Dicke_FSS = Mod_1.Prog_Aufbau(i_FSS, 4)
            End If

            ' In Prog_Aufbau, column 4 is a layer's thickness and column 5 the running sum of
            ' thicknesses down to that layer, as the rebuild below computes them. So Dicke_ATS is
            ' the depth at the bottom of the ATS layer.
            Dicke_ATS = Mod_1.Prog_Aufbau(i_ATS, 5)
            Dicke_Rest = Mod_1.Prog_Aufbau(i_ATS, 4)

            If temp_i_Gen = 1 Then
                Dicke_missing = 0
            Else
                ' Example: case total 30 with the ATS bottom at 26 gives 4. ATS grows by 4 and FSS
                ' shrinks by 4, so the depths of the layers below FSS stay the same.
                Dicke_missing = Dicke_Gesamt - Dicke_ATS
            End If

            ' Row 0 keeps only the layer count. Its column 5 is never set, so the first layer's
            ' running depth adds to an empty Object, which Visual Basic arithmetic treats as 0.
            ReDim Aufbau_temp(Mod_1.Prog_Aufbau(0, 0), 7)
            Aufbau_temp(0, 0) = Mod_1.Prog_Aufbau(0, 0)

            For j = 1 To Mod_1.Prog_Aufbau(0, 0)
                ' ATS and FSS take the adjusted thickness and a recomputed depth; every other
                ' layer is copied field by field and only its depth is recomputed, so all depths
                ' stay consistent after the shift.
                If j = i_ATS Or j = i_FSS Then
                    Aufbau_temp(j, 1) = Mod_1.Prog_Aufbau(j, 1)
                    Aufbau_temp(j, 2) = Mod_1.Prog_Aufbau(j, 2)
                    Aufbau_temp(j, 3) = Mod_1.Prog_Aufbau(j, 3)

                    If j = i_ATS Then
                        Aufbau_temp(j, 4) = Mod_1.Prog_Aufbau(j, 4) + Dicke_missing
                        Aufbau_temp(j, 5) = Aufbau_temp(j - 1, 5) + Aufbau_temp(j, 4)
                    End If

                    If j = i_FSS Then
                        If i_FSS <> 0 Then
                            Aufbau_temp(j, 4) = Mod_1.Prog_Aufbau(j, 4) - Dicke_missing
                            Aufbau_temp(j, 5) = Aufbau_temp(j - 1, 5) + Aufbau_temp(j, 4)
                        End If
                    End If

                    Aufbau_temp(j, 6) = Mod_1.Prog_Aufbau(j, 6)
                    Aufbau_temp(j, 7) = Mod_1.Prog_Aufbau(j, 7)

                Else
                    For k = 1 To 7
                        Aufbau_temp(j, k) = Mod_1.Prog_Aufbau(j, k)
                    Next
                    Aufbau_temp(j, 5) = Aufbau_temp(j - 1, 5) + Aufbau_temp(j, 4)
                End If
            Next


            ' Expands the adjusted structure into sub-layers using the six sub-layer parameters;
            ' Aufbau_Gen(0,0) returns the number of rows produced.
            Call AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(Aufbau_temp, Aufbau_Gen, Mod_1.Prog_Modell_Para_SubSchichten)

            ' ReDim without Preserve clears all earlier cases once per call, sized as (cases,
            ' sub-layers of the first processed case, 7).
            If i_zaehler = temp_i_Gen Then ReDim Mod_1.Prob_Gen_Aufbau(temp_i_Gen, CInt(Aufbau_Gen(0, 0)), 7)

            For s = 1 To Aufbau_Gen(0, 0)
                For k = 1 To 7
                    Mod_1.Prob_Gen_Aufbau(i_zaehler, s, k) = Aufbau_Gen(s, k)
                Next k
            Next s

            ' Header row of each case: (case,0,1) holds its sub-layer count and (case,0,0) its
            ' value from temp_Sdicke.
            Mod_1.Prob_Gen_Aufbau(i_zaehler, 0, 1) = Aufbau_Gen(0, 0)

            Mod_1.Prob_Gen_Aufbau(i_zaehler, 0, 0) = temp_Sdicke(i_zaehler)

        Next i_zaehler

    End Sub
    ''' <summary>
    ''' Fills Prob_GenMat_MasterE(layer, part, index) for every layer of Prog_Aufbau. Part 0 is a
    ''' header: stiffness index, point count, a value and three further values. Part 1 holds the
    ''' values from Error_integer_MasterE and part 2 those from Temperatur_MasterE. Only layers of
    ''' type ADS, ABS or ATS with a configured count other than 1 read database data; all others get
    ''' one default point.
    ''' </summary>
    Public Shared Sub AD_RSO_Gen_MasterE_ASP()

        Dim temp_steifigkeitsindex As String
        Dim i_steifigkeitindex As Integer
        Dim Anz_Punkte As Integer
        Dim Error_integer_MasterE(1) As Double
        Dim Error_integer_Mat_dicke As Double
        Dim Error_integer_Mat_Abminderung As Double
        Dim Error_integer_Mat_Spannung As Double
        Dim Temperatur_MasterE(1) As Double
        Dim MasterE_temp(1, 1) As Object
        Dim EigFr_temp(1) As Double
        Dim temp_Anz_Schichten As Integer

        temp_Anz_Schichten = 0

        'Speicher für die Anzahl an Datenpunkten, welcher vom Masterkurvenverlauf benötigt wird  
        For j = 1 To Mod_1.Prog_Aufbau(0, 0) Step 1
            If Mod_1.Prob_Mat_Diskr(j, 4) > temp_Anz_Schichten Then temp_Anz_Schichten = Mod_1.Prob_Mat_Diskr(j, 4)
        Next j
        ' The third dimension must reach index 6 because header item (layer,0,6) is written below,
        ' so counts under 7 are raised to 7. Point counts returned later must not exceed this
        ' bound.
        If temp_Anz_Schichten < 7 Then temp_Anz_Schichten = 7

        ' ReDim without Preserve discards the results of any earlier call before the layers are
        ' filled.
        ReDim Mod_1.Prob_Gen_Mat_MasterE(Mod_1.Prog_Aufbau(0, 0), 3, temp_Anz_Schichten)


        For i_zaehler = 1 To Mod_1.Prog_Aufbau(0, 0)

            If Mod_1.Prog_Aufbau(i_zaehler, 3) = "ADS" Or Mod_1.Prog_Aufbau(i_zaehler, 3) = "ABS" Or Mod_1.Prog_Aufbau(i_zaehler, 3) = "ATS" Then ' Vorgehensweise für tragende Schichten (wird benötigt, so dass keine tragende Schicht übersprungen wird)

                If Mod_1.Prob_Mat_Diskr(i_zaehler, 3) = 1 AndAlso Mod_1.Prob_Mat_Diskr(i_zaehler, 4) <> 1 Then ' Für diskrete Materialien (es wird versucht die Daten aus der MDB-Datenbank abzuspeichern)

                    ' The lookup runs on MDB_Daten_prob column 1 for layouts 1 and 4 and on
                    ' MDB_Daten_Steif column 1 for layout 3, and the last match wins.
                    ' i_steifigkeitindex is not reset per layer, so with no match it keeps the
                    ' previous layer's value (0 before any match).
                    temp_steifigkeitsindex = CStr(Mod_1.Prog_Aufbau(i_zaehler, 2))
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_prob(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_Steif(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    ' Without data for this layout, a single point of weight 1 and value 0 is stored
                    ' and nothing is read from the database.
                    Error_integer_MasterE = New Double(1) {0, 1} : Temperatur_MasterE = New Double(1) {}
                    Error_integer_Mat_dicke = 0 : Error_integer_Mat_Abminderung = 0 : Error_integer_Mat_Spannung = 0
                    If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(i_steifigkeitindex, 2) = 0 Then
                        Anz_Punkte = 1
                        MasterE_temp(0, 1) = 0

                    ElseIf MDB_Daten_Steif(0, 1) = 3 AndAlso MDB_Daten_prob(i_steifigkeitindex, 1) = 0 Then
                        Anz_Punkte = 1
                        MasterE_temp(0, 1) = 0

                    Else
                        ' Reads data kind 1 for this entry into MasterE_temp and EigFr_temp, then
                        ' lets the routine fill the point arrays and Anz_Punkte. A positive
                        ' Prog_Error ends the whole layer loop, so later layers keep their empty
                        ' ReDim values and the caller sees Prog_Error.
                        Call QUADAVAN_DV.RSO_Diskr_Mat_VD_einlesen(1, MDB_Name, i_steifigkeitindex, MDB_Daten_Steif, MDB_Daten_prob, MDB_Daten_Ermued, MasterE_temp, EigFr_temp, Prog_Error)

                        If Prog_Error > 0 Then Exit For

                        Call AD_RSO_Prob.Prob_Diskr_Mat_Kl_W_MasterE(i_zaehler, EigFr_temp, MasterE_temp, Error_integer_MasterE, Error_integer_Mat_dicke, Error_integer_Mat_Abminderung, Error_integer_Mat_Spannung, Temperatur_MasterE, Anz_Punkte, Prog_Error)

                        If Prog_Error > 0 Then Exit For

                    End If

                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 1) = temp_steifigkeitsindex
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 2) = Anz_Punkte
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 3) = MasterE_temp(0, 1)
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 4) = Error_integer_Mat_Abminderung
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 5) = Error_integer_Mat_Spannung
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 6) = Error_integer_Mat_dicke


                    ' Part 1 is filled from index 1 and part 2 from index 0, so Temperatur_MasterE
                    ' must hold Anz_Punkte + 1 entries.
                    For j = 1 To Anz_Punkte
                        Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 1, j) = Error_integer_MasterE(j)
                    Next j

                    For j = 0 To Anz_Punkte
                        Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 2, j) = Temperatur_MasterE(j)
                    Next j

                Else ' Für die nicht diskrete Materialien (es werden nur die Data in die entsprechende Variable gespeichert, ohne Abminderung etc.
                    temp_steifigkeitsindex = CStr(Mod_1.Prog_Aufbau(i_zaehler, 2))

                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_prob(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_Steif(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    'Speicherung als allgemeiner Datenspeicher
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 1) = temp_steifigkeitsindex
                    ' One default point: count 1, zero header values, weight 1 in part 1 and 0 in
                    ' part 2. Header item 6 is left as the ReDim set it.
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 2) = 1
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 3) = 0
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 4) = 0
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 5) = 0
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 1, 1) = 1
                    Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 2, 1) = 0
                End If

            Else ' Für die nicht tragende Schichten

                ' Layers of every other type get the same single default point, so no layer is
                ' left without a header.
                temp_steifigkeitsindex = CStr(Mod_1.Prog_Aufbau(i_zaehler, 2))

                'Speicherung als allgemeiner Datenspeicher
                Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 1) = temp_steifigkeitsindex
                Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 2) = 1
                Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 3) = 0
                Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 4) = 0
                Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 0, 5) = 0
                Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 1, 1) = 1
                Mod_1.Prob_Gen_Mat_MasterE(i_zaehler, 2, 1) = 0
            End If

        Next i_zaehler

    End Sub
    ''' <summary>
    ''' Fills Prob_Gen_Mat_Erm in the same layout as the master-curve generator, but from the
    ''' fatigue settings in Prob_Mat_Diskr columns 6 and 7 and with data kind 2. Layers whose type
    ''' is not ADS, ABS or ATS get no entries here and keep the empty values from the ReDim.
    ''' </summary>
    Public Shared Sub AD_RSO_Gen_Erm_ASP()

        Dim temp_steifigkeitsindex As String
        Dim i_steifigkeitindex As Integer
        Dim Anz_Punkte As Integer
        Dim Error_integer_Erm(1) As Double
        Dim Error_integer_Mat_dicke As Double
        Dim Error_integer_Mat_Abminderung As Double
        Dim Error_integer_Mat_Spannung As Double
        Dim Temperatur_Erm(1) As Double
        Dim Erm_temp(1, 1) As Object
        Dim EigFr_temp(1) As Double
        Dim temp_Anz_Schichten As Integer

        temp_Anz_Schichten = 0

        'Speicher für die Anzahl an Datenpunkten, welcher vom Masterkurvenverlauf benötigt wird  
        For j = 1 To Mod_1.Prog_Aufbau(0, 0) Step 1
            If Mod_1.Prob_Mat_Diskr(j, 7) > temp_Anz_Schichten Then temp_Anz_Schichten = Mod_1.Prob_Mat_Diskr(j, 7)
        Next j
        ' A largest count below 6 becomes 7; a count of exactly 6 is kept, which still covers
        ' header index 6.
        If temp_Anz_Schichten < 6 Then temp_Anz_Schichten = 7

        ReDim Mod_1.Prob_Gen_Mat_Erm(Mod_1.Prog_Aufbau(0, 0), 3, temp_Anz_Schichten)


        For i_zaehler = 1 To Mod_1.Prog_Aufbau(0, 0)

            If Mod_1.Prog_Aufbau(i_zaehler, 3) = "ADS" Or Mod_1.Prog_Aufbau(i_zaehler, 3) = "ABS" Or Mod_1.Prog_Aufbau(i_zaehler, 3) = "ATS" Then ' Vorgehensweise für tragende Schichten (wird benötigt, so dass keine tragende Schicht übersprungen wird)

                If Mod_1.Prob_Mat_Diskr(i_zaehler, 6) = 1 AndAlso Mod_1.Prob_Mat_Diskr(i_zaehler, 7) <> 1 Then ' Für diskrete Materialien (es wird versucht die Daten aus der MDB-Datenbank abzuspeichern)

                    ' Same lookup as in the master-curve generator, including keeping the previous
                    ' layer's index when nothing matches.
                    temp_steifigkeitsindex = CStr(Mod_1.Prog_Aufbau(i_zaehler, 2))
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_prob(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_Steif(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    ' Layouts 1 and 4 test prob column 4, layout 3 tests column 5. Without data a
                    ' single point of weight 1 and value 0 is stored.
                    Error_integer_Erm = New Double(1) {0, 1} : Temperatur_Erm = New Double(1) {}
                    Error_integer_Mat_dicke = 0 : Error_integer_Mat_Abminderung = 0 : Error_integer_Mat_Spannung = 0
                    If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(i_steifigkeitindex, 4) = 0 Then
                        Anz_Punkte = 1
                        Erm_temp(0, 1) = 0

                    ElseIf MDB_Daten_Steif(0, 1) = 3 AndAlso MDB_Daten_prob(i_steifigkeitindex, 5) = 0 Then
                        Anz_Punkte = 1
                        Erm_temp(0, 1) = 0

                    Else
                        ' Data kind 2 is read here; an error ends the layer loop early, as in the
                        ' master-curve generator.
                        Call QUADAVAN_DV.RSO_Diskr_Mat_VD_einlesen(2, MDB_Name, i_steifigkeitindex, MDB_Daten_Steif, MDB_Daten_prob, MDB_Daten_Ermued, Erm_temp, EigFr_temp, Prog_Error)

                        If Prog_Error > 0 Then Exit For

                        Call AD_RSO_Prob.Prob_Diskr_Mat_Kl_W_Erm(i_zaehler, EigFr_temp, Erm_temp, Error_integer_Erm, Error_integer_Mat_dicke, Error_integer_Mat_Abminderung, Error_integer_Mat_Spannung, Temperatur_Erm, Anz_Punkte, Prog_Error)

                        If Prog_Error > 0 Then Exit For

                    End If

                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 1) = temp_steifigkeitsindex
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 2) = Anz_Punkte
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 3) = Erm_temp(0, 1)
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 4) = Error_integer_Mat_Abminderung
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 5) = Error_integer_Mat_Spannung
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 6) = Error_integer_Mat_dicke

                    For j = 1 To Anz_Punkte
                        Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 1, j) = Error_integer_Erm(j)
                    Next j

                    ' As for the master curve, Temperatur_Erm must supply indices 0 to Anz_Punkte.
                    For j = 0 To Anz_Punkte
                        Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 2, j) = Temperatur_Erm(j)
                    Next j

                Else ' Für die nicht diskrete Materialien (es werden nur die Data in die entsprechende Variable gespeichert, ohne Abminderung etc.

                    temp_steifigkeitsindex = CStr(Mod_1.Prog_Aufbau(i_zaehler, 2))

                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_prob(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                            If MDB_Daten_Steif(i, 1) = temp_steifigkeitsindex Then i_steifigkeitindex = i
                        Next i
                    End If

                    'Speicherung als allgemeiner Datenspeicher
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 1) = temp_steifigkeitsindex
                    ' Non-discrete load-bearing layers get one default point: count 1, weight 1
                    ' and value 0.
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 2) = 1
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 3) = 0
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 4) = 0
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 0, 5) = 0
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 1, 1) = 1
                    Mod_1.Prob_Gen_Mat_Erm(i_zaehler, 2, 1) = 0

                End If

            End If

        Next i_zaehler

    End Sub

End Class
