' Picks an integer AF, and a few factors, either from modal dialogs or from built-in tables.
' QUADAVAN_RSO_AF_Aufbau is the entry point. With temp_index 0 it asks the user and writes their
' choices back through its ByRef arguments. With 1 or 10 it scans the rows of temp_Aufbau for
' marker strings and reads the result from a table filled by QUADAVAN_RSO_AF_harmonisiert or
' AD_PMS_AF. AD_PMS_AF_prob fills a wider table set with a three-level table. Every dialog
' exchange uses the shared Prog_Abfrage flag: it is reset to 0 before the dialog and read as 1 for
' confirmation.
Imports System.Math
Imports System.Object
Imports System.Windows.Forms.VisualStyles
Imports System.Windows.Forms
Imports System.Security.Cryptography
Imports AD_0

''' <summary>
''' Has only shared members and no fields; the only state carried between calls is Prog_Abfrage and
''' whatever the caller keeps in the ByRef arguments.
''' </summary>
Public Class QUADAVAN_RSO_AF

    ''' <summary>
    ''' Returns the AF, or 0 when the user cancels, when no branch applies or when the chosen table
    ''' entry is 0. temp_index picks the mode: 0 is interactive, 1 is the harmonised table and 10 is
    ''' the detailed ROU table; any other value returns 0. temp_Ber_Methode must have at least three
    ''' elements for modes 1 and 10. temp_BK is an output in mode 0 and an input to the column
    ''' choice in mode 10. temp_RDO_neu_alt keeps the selection-dialog answer for later calls.
    ''' </summary>
    Public Shared Function QUADAVAN_RSO_AF_Aufbau(ByVal temp_index As Integer, ByVal temp_Aufbau(,) As Object,
                                                ByRef temp_BK As Double, ByVal temp_Ber_Methode() As Integer,
                                                ByRef temp_RDO_neu_alt As Integer, ByRef temp_max_AusfW As Integer) As Integer

        ' All five dialogs are created up front, whichever branch runs, so the common exit can
        ' dispose each one unconditionally; a form shown with ShowDialog is not disposed when it
        ' closes.
        Dim F_RSO_AF_det As New F_RSO_AF_det_
        Dim F_RSO_AF_prob As New F_RSO_AF_prob_
        Dim F_RSO_Auswahl_AF_ASP As New F_RSO_Auswahl_AF_ASP_
        Dim F_RDO_F_ASP As New F_RDO_F_ASP_
        Dim F_RDO_AF_harmonisiert As New F_RDO_AF_harmonisiert_

        ' i is an Object because the loop bound temp_Aufbau(0, 0) is itself an Object; ir holds
        ' the 1-based combo choice.
        Dim i As Object, ir As Integer
        ' Default result, so every path that assigns nothing, including each cancel, returns 0.
        QUADAVAN_RSO_AF_Aufbau = 0


        ' Interactive mode. The block for temp_Ber_Methode(1) = 1 and the block for 2 below
        ' exclude each other because both test the same element; any other value shows no dialog
        ' and returns 0.
        If temp_index = 0 Then
            'Betriebsplanung anderung Nr.: 3.4
            If temp_Ber_Methode(1) = 1 Then
                ' Only when temp_Ber_Methode(0) is 1 can the user choose between the ASP dialog
                ' (1) and the harmonised dialog (2); any other value forces 2 and skips the
                ' choice.
                If temp_Ber_Methode(0) = 1 Then
                    ' A nonzero temp_RDO_neu_alt from an earlier call is reused, so the selection
                    ' dialog appears only while it is still 0.
                    If temp_RDO_neu_alt = 0 Then
                        ' Reset before ShowDialog so a value left by an earlier dialog cannot be
                        ' taken as this dialog's answer.
                        Prog_Abfrage = 0
                        F_RSO_Auswahl_AF_ASP.ShowDialog()
                        ' Still 0 means the selection dialog was closed without a choice, and the
                        ' function returns 0. Otherwise the value becomes the branch number tested
                        ' next, so only 1 or 2 leads anywhere.
                        If Prog_Abfrage = 0 Then
                            GoTo Exit_QUADAVAN_RSO_AF_Aufbau
                        Else
                            temp_RDO_neu_alt = Prog_Abfrage
                        End If
                    End If
                Else
                    temp_RDO_neu_alt = 2
                End If

                ' ASP branch. A confirmed dialog sets temp_BK from the checked radio button and
                ' fixes the result at 1500. If no button is checked, temp_BK keeps its value and
                ' the result stays 0. If more than one were checked, the last test would win.
                If temp_RDO_neu_alt = 1 Then
                    Prog_Abfrage = 0
                    F_RDO_F_ASP.ShowDialog()
                    If Prog_Abfrage = 1 Then
                        If F_RDO_F_ASP.RadioButton1.Checked = True Then
                            temp_BK = 2.1
                            QUADAVAN_RSO_AF_Aufbau = 1500
                        End If
                        If F_RDO_F_ASP.RadioButton2.Checked = True Then
                            temp_BK = 1.1
                            QUADAVAN_RSO_AF_Aufbau = 1500
                        End If
                        If F_RDO_F_ASP.RadioButton3.Checked = True Then
                            temp_BK = 0.6
                            QUADAVAN_RSO_AF_Aufbau = 1500
                        End If
                        F_RDO_F_ASP.Close()
                    Else
                        GoTo Exit_QUADAVAN_RSO_AF_Aufbau
                    End If
                End If

                ' The typed Text_AF value becomes the result. temp_Ber_Methode(0) decides which
                ' dialog is shown: 1 shows the harmonised one, 2 the detailed one, and any other
                ' value shows neither and returns 0.
                If temp_RDO_neu_alt = 2 Then
                    If temp_Ber_Methode(0) = 1 Then
                        Prog_Abfrage = 0
                        F_RDO_AF_harmonisiert.ShowDialog()
                        If Prog_Abfrage = 1 Then
                            ' CInt throws InvalidCastException on empty or non-numeric text and
                            ' rounds a fractional entry to the nearest integer, with halves going
                            ' to the even neighbour.
                            QUADAVAN_RSO_AF_Aufbau = CInt(F_RDO_AF_harmonisiert.Text_AF.Text)
                            F_RDO_AF_harmonisiert.Close()
                        Else
                            QUADAVAN_RSO_AF_Aufbau = 0
                            GoTo Exit_QUADAVAN_RSO_AF_Aufbau
                        End If
                    End If

                    ' Detailed dialog, with the same conversion and cancel behaviour as the
                    ' harmonised one above.
                    If temp_Ber_Methode(0) = 2 Then
                        Prog_Abfrage = 0
                        F_RSO_AF_det.ShowDialog()
                        If Prog_Abfrage = 1 Then
                            QUADAVAN_RSO_AF_Aufbau = CInt(F_RSO_AF_det.Text_AF.Text)
                            F_RSO_AF_det.Close()
                        Else
                            QUADAVAN_RSO_AF_Aufbau = 0
                            GoTo Exit_QUADAVAN_RSO_AF_Aufbau
                        End If
                    End If
                End If
            End If

            ' Probabilistic dialog. The typed AF is returned and the Combo_AusfW selection sets
            ' temp_max_AusfW; cancelling returns 0 and leaves temp_max_AusfW untouched.
            If temp_Ber_Methode(1) = 2 Then
                Prog_Abfrage = 0
                F_RSO_AF_prob.ShowDialog()
                If Prog_Abfrage = 1 Then
                    QUADAVAN_RSO_AF_Aufbau = CInt(F_RSO_AF_prob.Text_AF.Text)
                    ' SelectedIndex is 0-based and -1 when nothing is selected. So ir is 1 to 3
                    ' for the first three entries, mapped to 10, 15 and 20, and 0 with no
                    ' selection. Any ir other than 1 to 3 leaves the caller's temp_max_AusfW as it
                    ' was.
                    ir = F_RSO_AF_prob.Combo_AusfW.SelectedIndex + 1
                    If ir = 1 Then
                        temp_max_AusfW = 10
                    End If
                    If ir = 2 Then
                        temp_max_AusfW = 15
                    End If
                    If ir = 3 Then
                        temp_max_AusfW = 20
                    End If
                    F_RSO_AF_prob.Close()
                Else
                    QUADAVAN_RSO_AF_Aufbau = 0
                    GoTo Exit_QUADAVAN_RSO_AF_Aufbau
                End If
            End If

        End If

        ' Harmonised table mode: no dialog, only the marker scan and a lookup.
        If temp_index = 1 Then ''----------------------------------------- harmonisiert


            ' Declared with six elements, but QUADAVAN_RSO_AF_harmonisiert re-dimensions it
            ' through ByRef anyway.
            Dim temp_AF(5) As Integer

            ' Requires temp_Ber_Methode(0) = 2 and temp_Ber_Methode(2) = 1; otherwise the result
            ' stays 0.
            If temp_Ber_Methode(0) = 2 And temp_Ber_Methode(2) = 1 Then 'RSO_Verfahren_deterministisch
                ' temp_Ber_Methode(1) is passed as the table set (1 FOS, 2 ROU) and the procedure
                ' is fixed at 2. Any other set leaves all entries 0, and so does the result.
                Call QUADAVAN_RSO_AF_harmonisiert(temp_AF, temp_Ber_Methode(1), 2)
                Dim comp1, comp2, comp3, comp4 As Integer
                comp1 = 0
                comp2 = 0
                comp3 = 0
                comp4 = 0
                ' temp_Aufbau(0, 0) holds the number of rows, scanned from 1; with 0 rows the loop
                ' never runs and all flags stay 0. Column 3 is tested for FSS, HGT and ToB, and
                ' for HGT rows column 2 then separates HGT from VFS. Each flag records only
                ' whether a marker appears anywhere, and the comparisons are late-bound on Object.
                For i = 1 To temp_Aufbau(0, 0)
                    If temp_Aufbau(i, 3) = "FSS" Then
                        comp1 = 1
                    End If
                    If temp_Aufbau(i, 3) = "HGT" Then
                        If temp_Aufbau(i, 2) = "HGT" Then
                            comp2 = 1
                        End If
                        If temp_Aufbau(i, 2) = "VFS" Then
                            comp3 = 1
                        End If

                    End If
                    If temp_Aufbau(i, 3) = "ToB" Then
                        comp4 = 1
                    End If
                Next

                ' Later assignments override earlier ones. This gives the priority HGT/HGT, then
                ' HGT/VFS, then ToB, then FSS alone, and index 5 only when no marker appears.
                ' Example: rows FSS and ToB with set 1 give comp1 = 1 and comp4 = 1, so only the
                ' ToB test fires and the result is temp_AF(4) = 3000.
                If comp1 = 1 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                    QUADAVAN_RSO_AF_Aufbau = temp_AF(1)
                End If

                If comp2 = 1 Then
                    QUADAVAN_RSO_AF_Aufbau = temp_AF(2)
                End If

                If comp2 = 0 And comp3 = 1 Then
                    QUADAVAN_RSO_AF_Aufbau = temp_AF(3)
                End If

                If comp2 = 0 And comp3 = 0 And comp4 = 1 Then
                    QUADAVAN_RSO_AF_Aufbau = temp_AF(4)
                End If

                If comp1 = 0 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                    QUADAVAN_RSO_AF_Aufbau = temp_AF(5)
                End If

            End If

        End If

        ' Detailed ROU mode. AD_PMS_AF is asked for set 2 with temp_Ber_Methode(1) as the
        ' procedure, and 1 is the only procedure it fills for that set.
        If temp_index = 10 Then ''----------------------------------------- richit

            Dim temp_AF(8, 7) As Integer
            Call AD_PMS_AF(temp_AF, 2, temp_Ber_Methode(1))


            ' Requires temp_Ber_Methode to hold 2, 1, 1 in elements 0 to 2; any other combination
            ' returns 0. The marker scan below works exactly as in mode 1.
            If temp_Ber_Methode(0) = 2 And temp_Ber_Methode(1) = 1 And temp_Ber_Methode(2) = 1 Then 'RSO_Verfahren_deterministisch

                Dim comp1, comp2, comp3, comp4 As Integer
                comp1 = 0
                comp2 = 0
                comp3 = 0
                comp4 = 0
                For i = 1 To temp_Aufbau(0, 0)
                    If temp_Aufbau(i, 3) = "FSS" Then
                        comp1 = 1
                    End If
                    If temp_Aufbau(i, 3) = "HGT" Then
                        If temp_Aufbau(i, 2) = "HGT" Then
                            comp2 = 1
                        End If
                        If temp_Aufbau(i, 2) = "VFS" Then
                            comp3 = 1
                        End If

                    End If
                    If temp_Aufbau(i, 3) = "ToB" Then
                        comp4 = 1
                    End If
                Next

                ' temp_BK chooses the column: exactly 100 gives column 1, exactly 32 gives column
                ' 2, and any value up to 10 gives column 3. Other values, such as 50, match no
                ' block and return 0. Rows are 1 for FSS alone, 2 for HGT/HGT, 3 for HGT/VFS, 6
                ' for ToB and 8 for none, with the same override priority as mode 1. Example:
                ' temp_BK = 32 with a ToB row and no HGT returns temp_AF(6, 2) = 4116.
                If temp_BK = 100 Then

                    If comp1 = 1 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(1, 1)
                    End If

                    If comp2 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(2, 1)
                    End If

                    If comp2 = 0 And comp3 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(3, 1)
                    End If

                    If comp2 = 0 And comp3 = 0 And comp4 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(6, 1)
                    End If

                    If comp1 = 0 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(8, 1)
                    End If

                End If

                If temp_BK = 32 Then

                    If comp1 = 1 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(1, 2)
                    End If

                    If comp2 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(2, 2)
                    End If

                    If comp2 = 0 And comp3 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(3, 2)
                    End If

                    If comp2 = 0 And comp3 = 0 And comp4 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(6, 2)
                    End If

                    If comp1 = 0 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(8, 2)
                    End If

                End If
                ' This column also covers the values the ASP dialog writes (2.1, 1.1 and 0.6), as
                ' well as 0 and negative values.
                If temp_BK <= 10 Then

                    If comp1 = 1 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(1, 3)
                    End If

                    If comp2 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(2, 3)
                    End If

                    If comp2 = 0 And comp3 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(3, 3)
                    End If

                    If comp2 = 0 And comp3 = 0 And comp4 = 1 Then
                        QUADAVAN_RSO_AF_Aufbau = 2641
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(6, 3)
                    End If

                    If comp1 = 0 And comp2 = 0 And comp3 = 0 And comp4 = 0 Then
                        QUADAVAN_RSO_AF_Aufbau = temp_AF(8, 3)
                    End If

                End If

            End If

        End If

' Common exit for every path, including the cancels reached by GoTo: disposes the five dialogs and
' returns the current result.
Exit_QUADAVAN_RSO_AF_Aufbau:
        F_RSO_AF_det.Dispose()
        F_RSO_AF_prob.Dispose()
        F_RSO_Auswahl_AF_ASP.Dispose()
        F_RDO_F_ASP.Dispose()
        F_RDO_AF_harmonisiert.Dispose()
        Return QUADAVAN_RSO_AF_Aufbau


    End Function

    ''' <summary>
    ''' Fills temp_AF (rows 1 to 8, columns 1 to 7) for set temp_RDO_RSO (1 FOS, 2 ROU). For ROU
    ''' procedure 2 only, it fills temp_AF_prob instead, which has a third index from 1 to 3. Row
    ''' and column 0 are never written. The ROU procedure 1 values differ from those AD_PMS_AF loads
    ''' (3805 here against 1867 at (1, 1)), so the two subs are not interchangeable.
    ''' </summary>
    Public Shared Sub AD_PMS_AF_prob(ByRef temp_AF(,) As Integer, ByRef temp_AF_prob(,,) As Integer, ByVal temp_RDO_RSO As Integer, ByVal temp_Verfahren As Integer)

        ' ReDim without Preserve throws away whatever the caller passed and fills with zeros, so
        ' every entry not listed below, and every uncovered combination, reads as 0.
        ReDim temp_AF(8, 7)
        ReDim temp_AF_prob(8, 7, 3)
        ' FOS table, identical to the one AD_PMS_AF loads for set 1; temp_Verfahren is not
        ' consulted here.
        If temp_RDO_RSO = 1 Then 'FOS

            temp_AF(1, 1) = 1436
            temp_AF(1, 2) = 1046
            temp_AF(1, 3) = 798
            temp_AF(1, 4) = 793
            temp_AF(1, 5) = 841
            temp_AF(1, 6) = 0
            temp_AF(1, 7) = 0

            temp_AF(2, 1) = 6460
            temp_AF(2, 2) = 4807
            temp_AF(2, 3) = 2275
            temp_AF(2, 4) = 0
            temp_AF(2, 5) = 0
            temp_AF(2, 6) = 0
            temp_AF(2, 7) = 0

            temp_AF(3, 1) = 3118
            temp_AF(3, 2) = 2364
            temp_AF(3, 3) = 1798
            temp_AF(3, 4) = 1012
            temp_AF(3, 5) = 1438
            temp_AF(3, 6) = 0
            temp_AF(3, 7) = 0

            temp_AF(4, 1) = 2725
            temp_AF(4, 2) = 2008
            temp_AF(4, 3) = 1457
            temp_AF(4, 4) = 738
            temp_AF(4, 5) = 1925
            temp_AF(4, 6) = 0
            temp_AF(4, 7) = 0

            temp_AF(5, 1) = 3666
            temp_AF(5, 2) = 2916
            temp_AF(5, 3) = 2415
            temp_AF(5, 4) = 1550
            temp_AF(5, 5) = 2875
            temp_AF(5, 6) = 0
            temp_AF(5, 7) = 0

            temp_AF(6, 1) = 3892
            temp_AF(6, 2) = 3166
            temp_AF(6, 3) = 2699
            temp_AF(6, 4) = 1745
            temp_AF(6, 5) = 3424
            temp_AF(6, 6) = 0
            temp_AF(6, 7) = 0

            temp_AF(7, 1) = 3488
            temp_AF(7, 2) = 2807
            temp_AF(7, 3) = 2331
            temp_AF(7, 4) = 1331
            temp_AF(7, 5) = 2341
            temp_AF(7, 6) = 0
            temp_AF(7, 7) = 0

            temp_AF(8, 1) = 186
            temp_AF(8, 2) = 117
            temp_AF(8, 3) = 78
            temp_AF(8, 4) = 39
            temp_AF(8, 5) = 33
            temp_AF(8, 6) = 0
            temp_AF(8, 7) = 0

        End If

        ' For set 2, nothing is filled unless temp_Verfahren is 1 or 2.
        If temp_RDO_RSO = 2 Then        'ROU

            ' In this ROU procedure 1 table, rows 1 and 3 to 8 use all seven columns, unlike the
            ' FOS table, whose columns 6 and 7 are zero.
            If temp_Verfahren = 1 Then
                temp_AF(1, 1) = 3805
                temp_AF(1, 2) = 2634
                temp_AF(1, 3) = 1885
                temp_AF(1, 4) = 1636
                temp_AF(1, 5) = 1634
                temp_AF(1, 6) = 1471
                temp_AF(1, 7) = 1282

                temp_AF(2, 1) = 12770
                temp_AF(2, 2) = 8299
                temp_AF(2, 3) = 3592
                temp_AF(2, 4) = 0
                temp_AF(2, 5) = 0
                temp_AF(2, 6) = 0
                temp_AF(2, 7) = 0

                temp_AF(3, 1) = 6811
                temp_AF(3, 2) = 4611
                temp_AF(3, 3) = 3009
                temp_AF(3, 4) = 1515
                temp_AF(3, 5) = 1691
                temp_AF(3, 6) = 1183
                temp_AF(3, 7) = 394

                temp_AF(4, 1) = 5365
                temp_AF(4, 2) = 3506
                temp_AF(4, 3) = 2169
                temp_AF(4, 4) = 1028
                temp_AF(4, 5) = 2082
                temp_AF(4, 6) = 1476
                temp_AF(4, 7) = 474

                temp_AF(5, 1) = 9208
                temp_AF(5, 2) = 6681
                temp_AF(5, 3) = 4903
                temp_AF(5, 4) = 2757
                temp_AF(5, 5) = 4112
                temp_AF(5, 6) = 3466
                temp_AF(5, 7) = 1704

                temp_AF(6, 1) = 9994
                temp_AF(6, 2) = 7428
                temp_AF(6, 3) = 5627
                temp_AF(6, 4) = 3222
                temp_AF(6, 5) = 5126
                temp_AF(6, 6) = 4510
                temp_AF(6, 7) = 2333

                temp_AF(7, 1) = 7935
                temp_AF(7, 2) = 5749
                temp_AF(7, 3) = 4143
                temp_AF(7, 4) = 2184
                temp_AF(7, 5) = 3043
                temp_AF(7, 6) = 2449
                temp_AF(7, 7) = 1053

                temp_AF(8, 1) = 764
                temp_AF(8, 2) = 491
                temp_AF(8, 3) = 330
                temp_AF(8, 4) = 165
                temp_AF(8, 5) = 142
                temp_AF(8, 6) = 223
                temp_AF(8, 7) = 186
            End If

            ' Procedure 2 fills only temp_AF_prob, and temp_AF stays all zero. Row 2 has values
            ' only in columns 1 to 3, at every level of the third index.
            If temp_Verfahren = 2 Then
                temp_AF_prob(1, 1, 1) = 7317
                temp_AF_prob(1, 2, 1) = 4777
                temp_AF_prob(1, 3, 1) = 3099
                temp_AF_prob(1, 4, 1) = 2636
                temp_AF_prob(1, 5, 1) = 3055
                temp_AF_prob(1, 6, 1) = 2698
                temp_AF_prob(1, 7, 1) = 2171
                temp_AF_prob(1, 1, 2) = 5415
                temp_AF_prob(1, 2, 2) = 3529
                temp_AF_prob(1, 3, 2) = 2362
                temp_AF_prob(1, 4, 2) = 2052
                temp_AF_prob(1, 5, 2) = 2161
                temp_AF_prob(1, 6, 2) = 1863
                temp_AF_prob(1, 7, 2) = 1523
                temp_AF_prob(1, 1, 3) = 4286
                temp_AF_prob(1, 2, 3) = 2896
                temp_AF_prob(1, 3, 3) = 2038
                temp_AF_prob(1, 4, 3) = 1750
                temp_AF_prob(1, 5, 3) = 1746
                temp_AF_prob(1, 6, 3) = 1596
                temp_AF_prob(1, 7, 3) = 1420

                temp_AF_prob(2, 1, 1) = 21429
                temp_AF_prob(2, 2, 1) = 13761
                temp_AF_prob(2, 3, 1) = 6024
                temp_AF_prob(2, 4, 1) = 0
                temp_AF_prob(2, 5, 1) = 0
                temp_AF_prob(2, 6, 1) = 0
                temp_AF_prob(2, 7, 1) = 0
                temp_AF_prob(2, 1, 2) = 16484
                temp_AF_prob(2, 2, 2) = 9494
                temp_AF_prob(2, 3, 2) = 4673
                temp_AF_prob(2, 4, 2) = 0
                temp_AF_prob(2, 5, 2) = 0
                temp_AF_prob(2, 6, 2) = 0
                temp_AF_prob(2, 7, 2) = 0
                temp_AF_prob(2, 1, 3) = 14286
                temp_AF_prob(2, 2, 3) = 10638
                temp_AF_prob(2, 3, 3) = 4076
                temp_AF_prob(2, 4, 3) = 0
                temp_AF_prob(2, 5, 3) = 0
                temp_AF_prob(2, 6, 3) = 0
                temp_AF_prob(2, 7, 3) = 0

                temp_AF_prob(3, 1, 1) = 12000
                temp_AF_prob(3, 2, 1) = 7614
                temp_AF_prob(3, 3, 1) = 4902
                temp_AF_prob(3, 4, 1) = 2508
                temp_AF_prob(3, 5, 1) = 3138
                temp_AF_prob(3, 6, 1) = 2315
                temp_AF_prob(3, 7, 1) = 781
                temp_AF_prob(3, 1, 2) = 9259
                temp_AF_prob(3, 2, 2) = 5952
                temp_AF_prob(3, 3, 2) = 3836
                temp_AF_prob(3, 4, 2) = 1946
                temp_AF_prob(3, 5, 2) = 2467
                temp_AF_prob(3, 6, 2) = 1814
                temp_AF_prob(3, 7, 2) = 609
                temp_AF_prob(3, 1, 3) = 7653
                temp_AF_prob(3, 2, 3) = 5155
                temp_AF_prob(3, 3, 3) = 3425
                temp_AF_prob(3, 4, 3) = 1748
                temp_AF_prob(3, 5, 3) = 2080
                temp_AF_prob(3, 6, 3) = 1532
                temp_AF_prob(3, 7, 3) = 520

                temp_AF_prob(4, 1, 1) = 10274
                temp_AF_prob(4, 2, 1) = 6494
                temp_AF_prob(4, 3, 1) = 4167
                temp_AF_prob(4, 4, 1) = 2013
                temp_AF_prob(4, 5, 1) = 4839
                temp_AF_prob(4, 6, 1) = 3731
                temp_AF_prob(4, 7, 1) = 923
                temp_AF_prob(4, 1, 2) = 7895
                temp_AF_prob(4, 2, 2) = 5051
                temp_AF_prob(4, 3, 2) = 3233
                temp_AF_prob(4, 4, 2) = 1524
                temp_AF_prob(4, 5, 2) = 3686
                temp_AF_prob(4, 6, 2) = 2913
                temp_AF_prob(4, 7, 2) = 717
                temp_AF_prob(4, 1, 3) = 6637
                temp_AF_prob(4, 2, 3) = 4451
                temp_AF_prob(4, 3, 3) = 2874
                temp_AF_prob(4, 4, 3) = 1388
                temp_AF_prob(4, 5, 3) = 3326
                temp_AF_prob(4, 6, 3) = 2560
                temp_AF_prob(4, 7, 3) = 619

                temp_AF_prob(5, 1, 1) = 16129
                temp_AF_prob(5, 2, 1) = 10714
                temp_AF_prob(5, 3, 1) = 7463
                temp_AF_prob(5, 4, 1) = 4360
                temp_AF_prob(5, 5, 1) = 6912
                temp_AF_prob(5, 6, 1) = 5929
                temp_AF_prob(5, 7, 1) = 3012
                temp_AF_prob(5, 1, 2) = 12000
                temp_AF_prob(5, 2, 2) = 8242
                temp_AF_prob(5, 3, 2) = 5882
                temp_AF_prob(5, 4, 2) = 3472
                temp_AF_prob(5, 5, 2) = 5085
                temp_AF_prob(5, 6, 2) = 4335
                temp_AF_prob(5, 7, 2) = 2203
                temp_AF_prob(5, 1, 3) = 9868
                temp_AF_prob(5, 2, 3) = 7075
                temp_AF_prob(5, 3, 3) = 5155
                temp_AF_prob(5, 4, 3) = 3006
                temp_AF_prob(5, 5, 3) = 4478
                temp_AF_prob(5, 6, 3) = 3866
                temp_AF_prob(5, 7, 3) = 2022

                temp_AF_prob(6, 1, 1) = 18072
                temp_AF_prob(6, 2, 1) = 12295
                temp_AF_prob(6, 3, 1) = 8721
                temp_AF_prob(6, 4, 1) = 5034
                temp_AF_prob(6, 5, 1) = 8721
                temp_AF_prob(6, 6, 1) = 7692
                temp_AF_prob(6, 7, 1) = 4110
                temp_AF_prob(6, 1, 2) = 13393
                temp_AF_prob(6, 2, 2) = 9317
                temp_AF_prob(6, 3, 2) = 6787
                temp_AF_prob(6, 4, 2) = 3979
                temp_AF_prob(6, 5, 2) = 6276
                temp_AF_prob(6, 6, 2) = 5357
                temp_AF_prob(6, 7, 2) = 2890
                temp_AF_prob(6, 1, 3) = 10949
                temp_AF_prob(6, 2, 3) = 8021
                temp_AF_prob(6, 3, 3) = 6000
                temp_AF_prob(6, 4, 3) = 3464
                temp_AF_prob(6, 5, 3) = 5597
                temp_AF_prob(6, 6, 3) = 5000
                temp_AF_prob(6, 7, 3) = 2737

                temp_AF_prob(7, 1, 1) = 13889
                temp_AF_prob(7, 2, 1) = 9259
                temp_AF_prob(7, 3, 1) = 6494
                temp_AF_prob(7, 4, 1) = 3464
                temp_AF_prob(7, 5, 1) = 5226
                temp_AF_prob(7, 6, 1) = 4249
                temp_AF_prob(7, 7, 1) = 2508
                temp_AF_prob(7, 1, 2) = 10490
                temp_AF_prob(7, 2, 2) = 7246
                temp_AF_prob(7, 3, 2) = 5068
                temp_AF_prob(7, 4, 2) = 2727
                temp_AF_prob(7, 5, 2) = 3906
                temp_AF_prob(7, 6, 2) = 3138
                temp_AF_prob(7, 7, 2) = 1873
                temp_AF_prob(7, 1, 3) = 8721
                temp_AF_prob(7, 2, 3) = 6250
                temp_AF_prob(7, 3, 3) = 4412
                temp_AF_prob(7, 4, 3) = 2400
                temp_AF_prob(7, 5, 3) = 3464
                temp_AF_prob(7, 6, 3) = 2874
                temp_AF_prob(7, 7, 3) = 1693

                temp_AF_prob(8, 1, 1) = 1923
                temp_AF_prob(8, 2, 1) = 1168
                temp_AF_prob(8, 3, 1) = 712
                temp_AF_prob(8, 4, 1) = 361
                temp_AF_prob(8, 5, 1) = 297
                temp_AF_prob(8, 6, 1) = 487
                temp_AF_prob(8, 7, 1) = 377
                temp_AF_prob(8, 1, 2) = 1223
                temp_AF_prob(8, 2, 2) = 770
                temp_AF_prob(8, 3, 2) = 490
                temp_AF_prob(8, 4, 2) = 246
                temp_AF_prob(8, 5, 2) = 212
                temp_AF_prob(8, 6, 2) = 333
                temp_AF_prob(8, 7, 2) = 257
                temp_AF_prob(8, 1, 3) = 949
                temp_AF_prob(8, 2, 3) = 587
                temp_AF_prob(8, 3, 3) = 375
                temp_AF_prob(8, 4, 3) = 183
                temp_AF_prob(8, 5, 3) = 155
                temp_AF_prob(8, 6, 3) = 233
                temp_AF_prob(8, 7, 3) = 192
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills temp_AF(8, 7) for set temp_RDO_RSO. Set 1 (FOS) ignores temp_Verfahren, and set 2
    ''' (ROU) is filled only for procedure 1. Any other combination leaves the freshly
    ''' re-dimensioned array all zero, so every lookup by the caller returns 0. Row 2 has zeros in
    ''' columns 4 to 7, and both sets have zeros in columns 6 and 7.
    ''' </summary>
    Public Shared Sub AD_PMS_AF(ByRef temp_AF(,) As Integer, ByVal temp_RDO_RSO As Integer, ByVal temp_Verfahren As Integer)

        '25.10.2016 erstellt
        '26.10.2016 temp_Verfahren variable gemacht

        ReDim temp_AF(8, 7)
        ' In the table comment below, the column headed 0 is array column 1, and so on to the one
        ' headed 6, which is column 7; rows V1 to V7 and ToB are array rows 1 to 8.
        If temp_RDO_RSO = 1 Then 'FOS

            temp_AF(1, 1) = 1436
            temp_AF(1, 2) = 1046
            temp_AF(1, 3) = 798
            temp_AF(1, 4) = 793
            temp_AF(1, 5) = 841
            temp_AF(1, 6) = 0
            temp_AF(1, 7) = 0

            temp_AF(2, 1) = 6460
            temp_AF(2, 2) = 4807
            temp_AF(2, 3) = 2275
            temp_AF(2, 4) = 0
            temp_AF(2, 5) = 0
            temp_AF(2, 6) = 0
            temp_AF(2, 7) = 0

            temp_AF(3, 1) = 3118
            temp_AF(3, 2) = 2364
            temp_AF(3, 3) = 1798
            temp_AF(3, 4) = 1012
            temp_AF(3, 5) = 1438
            temp_AF(3, 6) = 0
            temp_AF(3, 7) = 0

            temp_AF(4, 1) = 2725
            temp_AF(4, 2) = 2008
            temp_AF(4, 3) = 1457
            temp_AF(4, 4) = 738
            temp_AF(4, 5) = 1925
            temp_AF(4, 6) = 0
            temp_AF(4, 7) = 0

            temp_AF(5, 1) = 3666
            temp_AF(5, 2) = 2916
            temp_AF(5, 3) = 2415
            temp_AF(5, 4) = 1550
            temp_AF(5, 5) = 2875
            temp_AF(5, 6) = 0
            temp_AF(5, 7) = 0

            temp_AF(6, 1) = 3892
            temp_AF(6, 2) = 3166
            temp_AF(6, 3) = 2699
            temp_AF(6, 4) = 1745
            temp_AF(6, 5) = 3424
            temp_AF(6, 6) = 0
            temp_AF(6, 7) = 0

            temp_AF(7, 1) = 3488
            temp_AF(7, 2) = 2807
            temp_AF(7, 3) = 2331
            temp_AF(7, 4) = 1331
            temp_AF(7, 5) = 2341
            temp_AF(7, 6) = 0
            temp_AF(7, 7) = 0

            temp_AF(8, 1) = 186
            temp_AF(8, 2) = 117
            temp_AF(8, 3) = 78
            temp_AF(8, 4) = 39
            temp_AF(8, 5) = 33
            temp_AF(8, 6) = 0
            temp_AF(8, 7) = 0

        End If

        'FOS
        '   QUY	0	    1	    2	    3	    4	    5	    6	    7
        'V1	1436	1046	798	    793	    841	    0	    0	    0
        'V2	6460	4807	2275	0	    0	    0	    0	    0
        'V3	3118	2364	1798	1012	1438	0	    0	    0
        'V4	2725	2008	1457	738	    1925	0	    0	    0
        'V5	3666	2916	2415	1550	2875	0	    0	    0
        'V6	3892	3166	2699	1745	3424	0	    0	    0
        'V7	3488	2807	2331	1331	2341	0	    0	    0
        'ToB	186	    117	    78	    39	    33	    0	    0	    0

        If temp_RDO_RSO = 2 Then        'ROU

            ' Each ROU entry is the FOS entry times 1.3, rounded to the nearest integer: 1436 ×
            ' 1.3 = 1866.8 gives 1867, and 186 × 1.3 = 241.8 gives 242. Changing one table does
            ' not change the other.
            If temp_Verfahren = 1 Then
                temp_AF(1, 1) = 1867
                temp_AF(1, 2) = 1360
                temp_AF(1, 3) = 1037
                temp_AF(1, 4) = 1031
                temp_AF(1, 5) = 1093
                temp_AF(1, 6) = 0
                temp_AF(1, 7) = 0

                temp_AF(2, 1) = 8398
                temp_AF(2, 2) = 6249
                temp_AF(2, 3) = 2958
                temp_AF(2, 4) = 0
                temp_AF(2, 5) = 0
                temp_AF(2, 6) = 0
                temp_AF(2, 7) = 0

                temp_AF(3, 1) = 4053
                temp_AF(3, 2) = 3073
                temp_AF(3, 3) = 2337
                temp_AF(3, 4) = 1316
                temp_AF(3, 5) = 1869
                temp_AF(3, 6) = 0
                temp_AF(3, 7) = 0

                temp_AF(4, 1) = 3543
                temp_AF(4, 2) = 2610
                temp_AF(4, 3) = 1894
                temp_AF(4, 4) = 959
                temp_AF(4, 5) = 2503
                temp_AF(4, 6) = 0
                temp_AF(4, 7) = 0

                temp_AF(5, 1) = 4766
                temp_AF(5, 2) = 3791
                temp_AF(5, 3) = 3140
                temp_AF(5, 4) = 2015
                temp_AF(5, 5) = 3738
                temp_AF(5, 6) = 0
                temp_AF(5, 7) = 0

                temp_AF(6, 1) = 5060
                temp_AF(6, 2) = 4116
                temp_AF(6, 3) = 3509
                temp_AF(6, 4) = 2269
                temp_AF(6, 5) = 4451
                temp_AF(6, 6) = 0
                temp_AF(6, 7) = 0

                temp_AF(7, 1) = 4534
                temp_AF(7, 2) = 3649
                temp_AF(7, 3) = 3030
                temp_AF(7, 4) = 1730
                temp_AF(7, 5) = 3043
                temp_AF(7, 6) = 0
                temp_AF(7, 7) = 0

                temp_AF(8, 1) = 242
                temp_AF(8, 2) = 152
                temp_AF(8, 3) = 101
                temp_AF(8, 4) = 51
                temp_AF(8, 5) = 43
                temp_AF(8, 6) = 0
                temp_AF(8, 7) = 0
            End If

        End If

    End Sub

    ''' <summary>
    ''' Fills the five-entry table temp_AF(1 to 5) for set temp_RDO_RSO; QUADAVAN_RSO_AF_Aufbau maps
    ''' its marker scan onto these indices and takes 5 when no marker is found. Entry 0 stays 0, and
    ''' an unknown set leaves all entries 0.
    ''' </summary>
    Public Shared Sub QUADAVAN_RSO_AF_harmonisiert(ByRef temp_AF() As Integer, ByVal temp_RDO_RSO As Integer, ByVal temp_Verfahren As Integer)

        '25.10.2016 erstellt

        ReDim temp_AF(5)
        ' The FOS values do not depend on temp_Verfahren.
        If temp_RDO_RSO = 1 Then 'FOS harmonisiert
            'No.   Index Verteilertyp (VT)
            '1 FSS (ohne Höhengrenzwert)
            '2 FSS + VT: HGT (186 mm)
            '3 FSS + VT: VFS (96 mm)
            '4 FSS + ToB (186 mm)
            '5 FSS + Höhengrenzwert (186 mm) + VFS (96 mm)
            temp_AF(1) = 1100
            temp_AF(2) = 4500
            temp_AF(3) = 1500
            temp_AF(4) = 3000
            temp_AF(5) = 100

        End If


        ' As in AD_PMS_AF, each ROU value is the FOS value times 1.3 (1100 gives 1430, 100 gives
        ' 130). Procedures 1 and 2 load the same numbers, so temp_Verfahren only needs to be 1 or
        ' 2; any other value leaves zeros.
        If temp_RDO_RSO = 2 Then 'ROU harmonisiert
            'No.   Index Verteilertyp (VT)
            '1 FSS (ohne Höhengrenzwert)
            '2 FSS + VT: HGT (186 mm)
            '3 FSS + VT: VFS (96 mm)
            '4 FSS + ToB (186 mm)
            '5 FSS + Höhengrenzwert (186 mm) + VFS (96 mm)

            If temp_Verfahren = 1 Then  'deterministisch
                temp_AF(1) = 1430
                temp_AF(2) = 5850
                temp_AF(3) = 1950
                temp_AF(4) = 3900
                temp_AF(5) = 130

            End If

            If temp_Verfahren = 2 Then 'probabilistisch
                temp_AF(1) = 1430
                temp_AF(2) = 5850
                temp_AF(3) = 1950
                temp_AF(4) = 3900
                temp_AF(5) = 130

            End If
        End If

    End Sub

    ''' <summary>
    ''' Asks F_RDO_F_SoB for one of three options and returns 1.5, 1.2 or 1.0. Returns 0.0 on
    ''' cancel, and also when confirmed with no radio button checked, because the function value
    ''' starts at 0.
    ''' </summary>
    Public Shared Function QUADAVAN_RSO_AF_SoB() As Double

        Dim F_RDO_F_SoB As New F_RDO_F_SoB_
        ' Reset so that only this dialog's confirmation (Prog_Abfrage = 1) is read after it
        ' closes.
        Prog_Abfrage = 0
        F_RDO_F_SoB.ShowDialog()
        If Prog_Abfrage = 1 Then
            If F_RDO_F_SoB.RadioButton1.Checked = True Then
                QUADAVAN_RSO_AF_SoB = 1.5
            End If
            If F_RDO_F_SoB.RadioButton2.Checked = True Then
                QUADAVAN_RSO_AF_SoB = 1.2
            End If
            If F_RDO_F_SoB.RadioButton3.Checked = True Then
                QUADAVAN_RSO_AF_SoB = 1.0
            End If
            F_RDO_F_SoB.Close()
        Else
            QUADAVAN_RSO_AF_SoB = 0.0
        End If
    End Function

    ''' <summary>
    ''' Same pattern as QUADAVAN_RSO_AF_SoB with the factors 2.5, 2.0 and 1.5; 0.0 means cancel or
    ''' no selection.
    ''' </summary>
    Public Shared Function QUADAVAN_RSO_AF_Planum() As Double

        Dim F_RDO_F_Planum As New F_RDO_F_Planum_
        Prog_Abfrage = 0
        F_RDO_F_Planum.ShowDialog()
        If Prog_Abfrage = 1 Then
            If F_RDO_F_Planum.RadioButton1.Checked = True Then
                QUADAVAN_RSO_AF_Planum = 2.5
            End If
            If F_RDO_F_Planum.RadioButton2.Checked = True Then
                QUADAVAN_RSO_AF_Planum = 2.0
            End If
            If F_RDO_F_Planum.RadioButton3.Checked = True Then
                QUADAVAN_RSO_AF_Planum = 1.5
            End If
            F_RDO_F_Planum.Close()
        Else
            QUADAVAN_RSO_AF_Planum = 0.0
        End If
    End Function

    ''' <summary>
    ''' Same pattern with the factors 2.5, 1.5 and 1.0. Every real factor is at least 1.0, so a
    ''' return of 0.0 can only mean cancel or no selection.
    ''' </summary>
    Public Shared Function QUADAVAN_RSO_AF_HGT() As Double

        Dim F_RDO_F_HGT As New F_RDO_F_HGT_
        Prog_Abfrage = 0
        F_RDO_F_HGT.ShowDialog()
        If Prog_Abfrage = 1 Then
            If F_RDO_F_HGT.RadioButton1.Checked = True Then
                QUADAVAN_RSO_AF_HGT = 2.5
            End If
            If F_RDO_F_HGT.RadioButton2.Checked = True Then
                QUADAVAN_RSO_AF_HGT = 1.5
            End If
            If F_RDO_F_HGT.RadioButton3.Checked = True Then
                QUADAVAN_RSO_AF_HGT = 1.0
            End If
            F_RDO_F_HGT.Close()
        Else
            QUADAVAN_RSO_AF_HGT = 0.0
        End If
    End Function


End Class
