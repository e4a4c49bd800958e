' Opens a modal dialog where the user edits two discretisation parameters for one material layer,
' and can load a preview for that layer. It also toggles one row of the layer-thickness grid.
' RSO_Diskr_Mat_Parameter fills F_RSO_Diskr_Mat from the layer's row in
' F_RDO_Main.Prob_DataGrid_Material_Diskr, from MDB_Daten_Steif/MDB_Daten_prob and from
' Prob_Mat_Diskr. On accept, it writes the choices back into Prob_Mat_Diskr and marks cells 8 and
' 9 of the source row "OK". RSO_Diskr_Mat_Vorschau_laden runs only once cell 9 reads "OK", so it
' depends on an accepted parameter dialog. Prog_Abfrage is the shared flag between these routines
' and the dialog.
Imports AD_0
Imports AD_Error
Imports QUADAVAN

Partial Module AD_RSO_A_Main
    Public Sub RSO_Diskr_Mat_Parameter(ByVal temp_Schicht_Nr As Integer)


        Dim Parameter_Limit_unten As Integer
        Dim temp_Parameter_numerisch As String
        Dim temp_Parameter_name As String
        Dim temp_MDB_Nr As Integer

        ' Slots 1 to 20 hold the combo-box choices; slot 0 is never used.
        Dim temp_Parameter(20) As String


        ' The first ten choices are the odd numbers 1 to 19, passed through Str2ValStr; for
        ' example, i = 4 gives 7.
        For i = 1 To 10

            temp_Parameter(i) = Func_2.Str2ValStr(CStr(i * 2 - 1))

        Next i

        temp_Parameter(11) = "31"
        temp_Parameter(12) = "41"
        temp_Parameter(13) = "51"
        temp_Parameter(14) = "61"
        temp_Parameter(15) = "71"
        temp_Parameter(16) = "81"
        temp_Parameter(17) = "91"
        temp_Parameter(18) = "101"
        temp_Parameter(19) = "201"
        temp_Parameter(20) = "301"

        ' "NO" in cell 7 sets the limit to 1, which skips the whole dialog. "YES" or any other
        ' value leaves it at 0, the Integer default, so the dialog opens.
        If F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "NO" Then

            Parameter_Limit_unten = 1

        End If

        If F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "YES" Then

            Parameter_Limit_unten = 0

        End If


        temp_Parameter_name = CStr(F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value)

        ' The material is found by name in column 1; if several rows match, the last one wins. If
        ' none matches, temp_MDB_Nr stays 0 and the checks below read row 0 of MDB_Daten_prob.
        For r = 1 To MDB_Daten_Steif(0, 0)

            If MDB_Daten_Steif(r, 1) = temp_Parameter_name Then

                temp_MDB_Nr = r

            End If

        Next r


        If Parameter_Limit_unten = 0 Then

            ' One read-only row copies cells 0 to 2 of the layer. Cell 0 is read back after the
            ' dialog as the layer number.
            F_RSO_Diskr_Mat.DataGrid_Material.RowCount = 1

            F_RSO_Diskr_Mat.DataGrid_Material.Rows(0).Cells(0).value = F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(0).Value
            F_RSO_Diskr_Mat.DataGrid_Material.Rows(0).Cells(0).ReadOnly = True

            F_RSO_Diskr_Mat.DataGrid_Material.Rows(0).Cells(1).value = F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value
            F_RSO_Diskr_Mat.DataGrid_Material.Rows(0).Cells(1).ReadOnly = True

            F_RSO_Diskr_Mat.DataGrid_Material.Rows(0).Cells(2).value = F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(2).Value
            F_RSO_Diskr_Mat.DataGrid_Material.Rows(0).Cells(2).ReadOnly = True


            F_RSO_Diskr_Mat.DataGrid_Parameter.RowCount = 2

            ' The label language follows Prog_SPN_index: 1 gives German and 2 gives English. Any
            ' other value leaves the label empty.
            Select Case Prog_SPN_index
                Case 1
                    F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(0).Value = "Hauptkurve"
                Case 2
                    F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(0).Value = "Mastercurve"
            End Select

            F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(0).ReadOnly = True

            ' The kind code in MDB_Daten_Steif(0, 1) picks which MDB_Daten_prob column must be
            ' non-zero: kind 1 or 4 checks column 2, and kind 3 checks column 4. A zero sends the
            ' row to Error0. Other kinds skip the check.
            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then

                If MDB_Daten_prob(temp_MDB_Nr, 2) = 0 Then

                    GoTo Error0

                End If

            End If

            If MDB_Daten_Steif(0, 1) = 3 Then

                If MDB_Daten_prob(temp_MDB_Nr, 4) = 0 Then

                    GoTo Error0

                End If

            End If

            ' The list is cleared before refilling, so opening the dialog again does not duplicate
            ' the 20 choices.
            With F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0)

                CType(.Cells(1), DataGridViewComboBoxCell).Items.Clear()

                For i = 1 To 20

                    CType(.Cells(1), DataGridViewComboBoxCell).Items.Add(temp_Parameter(i))

                Next i

                .Cells(1).ReadOnly = False

                .Cells(2).ReadOnly = False
            End With

            ' Column 3 of Prob_Mat_Diskr is the on/off flag. When it is 0, the row shows the
            ' defaults "1" and 1. Otherwise it shows column 4 formatted and column 5 as a
            ' percentage; for example, 0.25 is shown as 25.
            If Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 0 Then

                F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value = "1"

                F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value = 1

                GoTo weiter00

            End If

            temp_Parameter_numerisch = Func_2.Str2ValStr(CStr(Prob_Mat_Diskr(temp_Schicht_Nr, 4)))

            F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value = temp_Parameter_numerisch

            F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value = Prob_Mat_Diskr(temp_Schicht_Nr, 5) * 100

            GoTo weiter00

' The row is locked with the single choice "1" and a blank percentage, so the user cannot change
' it.
Error0:
            With F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0)

                CType(.Cells(1), DataGridViewComboBoxCell).Items.Clear()

                CType(.Cells(1), DataGridViewComboBoxCell).Items.Add("1")

                .Cells(1).Value = "1"
                .Cells(1).ReadOnly = True
                .Cells(2).ReadOnly = True
            End With

            With F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0)
                .Cells(2).Value = ""
            End With

weiter00:

            ' The second row repeats the first row's pattern with Prob_Mat_Diskr columns 6 to 8.
            ' Its check columns are 4 (for kinds 1 and 4) and 8 (for kind 3).
            Select Case Prog_SPN_index
                Case 1
                    F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(0).Value = "Ermüdungsfunktion"
                Case 2
                    F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(0).Value = "Fatigue function"
            End Select

            F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(0).ReadOnly = True

            If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then

                If MDB_Daten_prob(temp_MDB_Nr, 4) = 0 Then

                    GoTo Error1

                End If

            End If

            If MDB_Daten_Steif(0, 1) = 3 Then

                If MDB_Daten_prob(temp_MDB_Nr, 8) = 0 Then

                    GoTo Error1

                End If

            End If


            With F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1)

                CType(.Cells(1), DataGridViewComboBoxCell).Items.Clear()


                For i = 1 To 20

                    CType(.Cells(1), DataGridViewComboBoxCell).Items.Add(temp_Parameter(i))

                Next i

                .Cells(1).ReadOnly = False

                .Cells(2).ReadOnly = False

            End With

            ' A flag of 0 in column 6 gives the defaults. Otherwise column 7 gives the choice and
            ' column 8 is scaled by 100 to a percentage.
            If Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 0 Then

                F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value = "1"

                F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value = 1

                GoTo weiter01

            End If


            temp_Parameter_numerisch = Func_2.Str2ValStr(CStr(Prob_Mat_Diskr(temp_Schicht_Nr, 7)))

            F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value = temp_Parameter_numerisch

            F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value = Prob_Mat_Diskr(temp_Schicht_Nr, 8) * 100

            GoTo weiter01

' This is the same locked state as Error0, applied to the second row.
Error1:
            With F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1)
                CType(.Cells(1), DataGridViewComboBoxCell).Items.Clear()
                CType(.Cells(1), DataGridViewComboBoxCell).Items.Add("1")
                .Cells(1).Value = "1"
                .Cells(1).ReadOnly = True
                .Cells(2).ReadOnly = True
            End With

            With F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1)
                .Cells(2).Value = ""
            End With

weiter01:

            ' The flag is reset before the modal dialog opens. The values are stored only if the
            ' dialog leaves Prog_Abfrage at 1; any other value discards the edits.
            Prog_Abfrage = 0

            F_RSO_Diskr_Mat.ShowDialog()

            If Prog_Abfrage = 1 Then

                ' The layer number is taken from the dialog's copied cell 0, so the results go
                ' back to the row that was opened.
                temp_Schicht_Nr = Func_2.Str2Val(CStr(F_RSO_Diskr_Mat.DataGrid_Material.Rows(0).Cells(0).Value))

                ' An empty choice list clears the three slots. Otherwise the flag becomes 1, the
                ' chosen value is stored as a number, and the percentage is divided by 100; for
                ' example, 25 becomes 0.25, the reverse of the scaling above.
                If CType(F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1), DataGridViewComboBoxCell).Items.Count = 0 Then

                    Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 0
                    Prob_Mat_Diskr(temp_Schicht_Nr, 4) = 0
                    Prob_Mat_Diskr(temp_Schicht_Nr, 5) = 0

                Else

                    Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 1
                    temp_Parameter_name = Func_2.Str2Val(CStr(F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(1).Value))

                    Prob_Mat_Diskr(temp_Schicht_Nr, 4) = temp_Parameter_name

                    Prob_Mat_Diskr(temp_Schicht_Nr, 5) = Func_2.Str2Val(CStr(F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(0).Cells(2).Value)) / 100

                End If

                ' The second row is stored the same way, into columns 6 to 8.
                If CType(F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1), DataGridViewComboBoxCell).Items.Count = 0 Then

                    Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 0
                    Prob_Mat_Diskr(temp_Schicht_Nr, 7) = 0
                    Prob_Mat_Diskr(temp_Schicht_Nr, 8) = 0

                Else

                    Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 1

                    temp_Parameter_name = Func_2.Str2Val(CStr(F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(1).Value))

                    Prob_Mat_Diskr(temp_Schicht_Nr, 7) = temp_Parameter_name

                    Prob_Mat_Diskr(temp_Schicht_Nr, 8) = Func_2.Str2Val(CStr(F_RSO_Diskr_Mat.DataGrid_Parameter.Rows(1).Cells(2).Value)) / 100
                End If

                ' Cells 8 and 9 of the source row are set to "OK" on green.
                ' RSO_Diskr_Mat_Vorschau_laden checks cell 9 before it runs.
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).ReadOnly = False

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Value = "OK"

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Style.BackColor = Color.Green

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).ReadOnly = False

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "OK"

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Style.BackColor = Color.Green

                F_RSO_Diskr_Mat.Close()

            End If

        End If

    End Sub


    ''' <summary>
    ''' Loads the preview for one material layer through AD_RSO_Prob.Prob_Diskr_Mat_Vorschau_laden
    ''' and reports error 251 if that call sets a positive limit error.
    ''' </summary>
    Public Sub RSO_Diskr_Mat_Vorschau_laden(ByVal temp_Schicht_Nr As Integer)

        Dim temp_Name As String
        Dim Parameter_Limit_oben As Integer
        Dim temp_MDB_Nr As Integer

        Dim temp_Limit_Error As Integer

        Parameter_Limit_oben = 0

        ' Only "OK" in cell 9 allows the preview. "NO" or any other text shows error 253 and
        ' leaves the routine.
        If F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "OK" Then

            Parameter_Limit_oben = 1

        End If

        If F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "NO" Then

            Parameter_Limit_oben = 0

        End If

        If Parameter_Limit_oben = 0 Then

            E_RDO_RSO.E_RDO_RSO_Error(253, Prog_SPN_index)

            Exit Sub

        End If

        temp_Name = CStr(F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value)
        ' The lookup is the same as in RSO_Diskr_Mat_Parameter: the last name match wins, and 0 is
        ' used if nothing matches.
        For r = 1 To MDB_Daten_Steif(0, 0)

            If MDB_Daten_Steif(r, 1) = temp_Name Then

                temp_MDB_Nr = r

            End If
        Next r
        ' Prob_Mat_Diskr(0, 0) receives Prog_Aufbau(0, 0), and Prog_Abfrage is set to 1, before
        ' the preview call.
        Prob_Mat_Diskr(0, 0) = Prog_Aufbau(0, 0)
        Prog_Abfrage = 1
        ' The parentheses pass copies of the name and index, so the callee cannot change them
        ' here. temp_Limit_Error is passed bare, starts at 0, and is tested after the call.
        AD_RSO_Prob.Prob_Diskr_Mat_Vorschau_laden(temp_Schicht_Nr, (temp_Name), (temp_MDB_Nr), temp_Limit_Error)

        If temp_Limit_Error > 0 Then

            E_RDO_RSO.E_RDO_RSO_Error(251, Prog_SPN_index)

        End If

    End Sub
    ''' <summary>
    ''' Routes a click on the thickness grid by column: 4 toggles, 5 opens the parameters and 6
    ''' shows the preview. Other columns do nothing. The zero-based row becomes a one-based number;
    ''' for example, row 0 becomes 1.
    ''' </summary>
    Public Sub RSO_Diskr_SDicke_bearbeiten(ByVal colNumber As Integer, ByVal rowNumber As Integer)

        Select Case colNumber
            Case 4
                RSO_Diskr_SDicke_freigeben(rowNumber + 1)
            Case 5
                RSO_Diskr_SDicke_Parameter(rowNumber + 1)
            Case 6
                RSO_Diskr_SDicke_Vorschau(rowNumber + 1)
        End Select

    End Sub
    ''' <summary>
    ''' Switches the row's enable cell between "NO" and "YES". A row number below 1 is ignored, so a
    ''' rowNumber of -1 does nothing here.
    ''' </summary>
    Public Sub RSO_Diskr_SDicke_freigeben(ByVal temp_Nr As Integer)

        If temp_Nr >= 1 Then

            ' Enabling unlocks only cell 5 (light green, reset to "NO"). Cell 6 stays locked until
            ' later steps change it.
            If F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "NO" Then

                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "YES"

                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Style.BackColor = Color.LightGreen

                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).ReadOnly = False
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "NO"
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Style.BackColor = Color.White

                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Value = "NO"

            Else

                ' Disabling locks and resets cells 5 and 6. It also writes 0 to column 2 and 1 to
                ' column 3 of Prob_SDicke_Diskr for this row. Any cell text other than "NO" or
                ' "YES" leaves the row unchanged.
                If F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "YES" Then

                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(4).Value = "NO"

                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Style.BackColor = Color.White
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).ReadOnly = True
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(5).Value = "NO"

                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Style.BackColor = Color.White
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).ReadOnly = True
                    F_RDO_Main.Prob_DataGrid_SDicke_Diskr.Rows(temp_Nr - 1).Cells(6).Value = "NO"

                    Prob_SDicke_Diskr(temp_Nr, 2) = 0
                    Prob_SDicke_Diskr(temp_Nr, 3) = 1

                End If

            End If

        End If

    End Sub

End Module
