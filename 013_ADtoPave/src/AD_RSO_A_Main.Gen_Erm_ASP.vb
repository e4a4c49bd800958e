' Fills Prob_Gen_Mat_Erm with per-row material results for every row of Prog_Aufbau whose column 3
' is ADS, ABS or ATS. Its third dimension is sized from the largest Prob_Mat_Diskr column 7 value.
' For each such row it finds the stiffness entry by name. It then stores either single-layer
' defaults or the results of RSO_Diskr_Mat_VD_einlesen followed by Prob_Diskr_Mat_Kl_W_Erm, which
' must run in that order.
Imports AD_0
Imports QUADAVAN

Partial Module AD_RSO_A_Main


    Sub RSO_Gen_Erm_ASP()

        Dim Tmp_Aufbau As String
        Dim Ind_Steif, Ind_Schicht_End As Integer
        Dim w(1), Ew, Me_1, Me_2 As Double
        Dim Grenz_NP_Wert1(1) As Double
        Dim Abbruch_Mat_Diskr(1, 1) As Object
        Dim Mat_Diskr_V(1) As Double
        Dim Max_m As Integer

        '---- Ermittlung des maximalen Index für m im Fall von ABS, ADS oder ATS 
        Max_m = 0
        For i = 1 To Prog_Aufbau(0, 0)
            If Prob_Mat_Diskr(i, 7) > Max_m Then Max_m = Prob_Mat_Diskr(i, 7)
        Next

        ' Keeps the third dimension at least 6 wide, because plane 0 is written up to index 6; for
        ' example, a largest m of 4 gives 7, while 6 or more is kept as is.
        If Max_m < 6 Then Max_m = 7

        ' ReDim without Preserve clears any earlier contents, so rows not handled below stay
        ' empty.
        ReDim Prob_Gen_Mat_Erm(Prog_Aufbau(0, 0), 3, Max_m)  ' Maximal möglicher Index von m ist 6 bei diskreten Materialien

        For k = 1 To Prog_Aufbau(0, 0)
            If Prog_Aufbau(k, 3) = "ADS" Or Prog_Aufbau(k, 3) = "ABS" Or Prog_Aufbau(k, 3) = "ATS" Then

                ' Only rows with column 6 equal to 1 and column 7 other than 1 get the full
                ' evaluation; every other ADS/ABS/ATS row gets the single-layer defaults.
                If Prob_Mat_Diskr(k, 6) = 1 AndAlso Not (Prob_Mat_Diskr(k, 7) = 1) Then


                    Tmp_Aufbau = Prog_Aufbau(k, 2)


                    ' Data type 1 or 4 matches the name against MDB_Daten_prob, type 3 against
                    ' MDB_Daten_Steif; if names repeat, the last match wins.
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For j = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_prob(j, 1) = Tmp_Aufbau Then Ind_Steif = j
                        Next j
                    End If
                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For j = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_Steif(j, 1) = Tmp_Aufbau Then Ind_Steif = j
                        Next j
                    End If


                    Me_1 = 0 : Me_2 = 0 : Ew = 0
                    w(1) = 1
                    Grenz_NP_Wert1(0) = 0 : Grenz_NP_Wert1(1) = 0
                    ' A zero in the checked column skips reading and keeps the defaults set just
                    ' above: one layer, weight 1, limits 0.
                    If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(Ind_Steif, 4) = 0 Then
                        Ind_Schicht_End = 1
                        Abbruch_Mat_Diskr(0, 1) = 0
                    ElseIf MDB_Daten_Steif(0, 1) = 3 AndAlso (MDB_Daten_prob(Ind_Steif, 5) = 0) Then
                        Ind_Schicht_End = 1
                        Abbruch_Mat_Diskr(0, 1) = 0
                    Else



                        RSO_Diskr_Mat_VD_einlesen(2, MDB_Name, Ind_Steif, MDB_Daten_Steif, MDB_Daten_prob, MDB_Daten_Ermued, Abbruch_Mat_Diskr, Mat_Diskr_V, Prog_Error)
                        ' Exit For leaves the k loop here, so the remaining rows keep their
                        ' cleared state.
                        If Prog_Error > 0 Then Exit For


                        Prob_Diskr_Mat_Kl_W_Erm(k, Mat_Diskr_V, Abbruch_Mat_Diskr, w, Ew, Me_1, Me_2, Grenz_NP_Wert1, Ind_Schicht_End, Prog_Error)
                        If Prog_Error > 0 Then Exit For
                    End If

                    ' Plane 0 holds name, layer count, abort flag, Me_1, Me_2 and Ew in slots 1 to
                    ' 6; plane 1 holds the weights from index 1; plane 2 holds the limit values
                    ' from index 0.
                    Prob_Gen_Mat_Erm(k, 0, 1) = Tmp_Aufbau


                    Prob_Gen_Mat_Erm(k, 0, 2) = Ind_Schicht_End

                    Prob_Gen_Mat_Erm(k, 0, 3) = Abbruch_Mat_Diskr(0, 1)


                    Prob_Gen_Mat_Erm(k, 0, 4) = Me_1
                    Prob_Gen_Mat_Erm(k, 0, 5) = Me_2
                    Prob_Gen_Mat_Erm(k, 0, 6) = Ew

                    For m = 1 To Ind_Schicht_End
                        Prob_Gen_Mat_Erm(k, 1, m) = w(m)
                    Next m
                    For m = 0 To Ind_Schicht_End
                        Prob_Gen_Mat_Erm(k, 2, m) = Grenz_NP_Wert1(m)
                    Next m
                Else

                    Tmp_Aufbau = Prog_Aufbau(k, 2)


                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For j = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_prob(j, 1) = Tmp_Aufbau Then Ind_Steif = j
                        Next j
                    End If
                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For j = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_Steif(j, 1) = Tmp_Aufbau Then Ind_Steif = j
                        Next j
                    End If


                    ' Uses the same plane layout as the evaluated branch, filled with one layer,
                    ' weight 1 and zero values.
                    Prob_Gen_Mat_Erm(k, 0, 1) = Tmp_Aufbau

                    Prob_Gen_Mat_Erm(k, 0, 2) = 1

                    Prob_Gen_Mat_Erm(k, 0, 3) = 0
                    Prob_Gen_Mat_Erm(k, 0, 4) = 0
                    Prob_Gen_Mat_Erm(k, 0, 5) = 0
                    Prob_Gen_Mat_Erm(k, 1, 1) = 1
                    Prob_Gen_Mat_Erm(k, 2, 1) = 0

                End If
            End If
        Next k

    End Sub

End Module
