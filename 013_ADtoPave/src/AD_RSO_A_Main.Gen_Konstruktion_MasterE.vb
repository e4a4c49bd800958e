' Builds the probabilistic input for a layered construction in two passes over the shared layer
' table Prog_Aufbau. RSO_Gen_Konstruktion splits one layer thickness into weighted values. For
' each value it moves the thickness difference between the ATS row and the FSS row and stores one
' generated model structure in Prob_Gen_Aufbau. RSO_Gen_MasterE_ASP fills Prob_Gen_Mat_MasterE
' with stiffness classes for each layer. Probabilistic ADS, ABS and ATS layers get classes taken
' from the material database, and all other layers get a single class of weight 1. Both methods
' report failure through Prog_Error and stop at the first positive value.
Imports ADtoPave.AD_0.Mod_0
Imports ADtoPave.AD_0.Mod_1
Imports ADtoPave.AD_0.Mod_2
Imports ADtoPave.AD_0.Mod_3
Imports ADtoPave.AD_0.Mod_90
Imports ADtoPave.AD_0.Mod_92
Imports ADtoPave.AD_0.Mod_98
Imports Microsoft.VisualBasic.ControlChars

Partial Module AD_RSO_A_Main

    ''' <summary>
    ''' Loops over the discretized thicknesses from the last to the first, so the first pass (i
    ''' equal to the count) sizes Prob_Gen_Aufbau. Each pass rebuilds the layer table from
    ''' Prog_Aufbau and not from the previous pass, so shifts never add up across passes.
    ''' </summary>
    Sub RSO_Gen_Konstruktion()

        Dim Zaehler_Anzahl_Loesungen_Prob As Integer
        Dim Zaehler_ATS As Object
        Dim Position_ATS As Integer
        Dim Zaehler_FSS As Object
        Dim Position_FSS As Integer
        Dim Fixierte_Schichtdicke As Double
        Dim ATS_max_Dicke As Double
        Dim ATS_min_Dicke As Double
        Dim differenz As Double
        Dim Erh_Schichtdicke As Double
        Dim delta_Schichtdicke As Double
        Dim lambda1(1, 1) As Double
        Dim lambda2(1) As Double
        Dim Schichtaufbau(1, 7)
        Dim Temp_Konstr_Aufbau_generiert(1, 7)

        ' Default sub-layer counts are applied while slot 0 is zero. Slot 0 itself is not set
        ' here, so the defaults are applied again on each call until something else sets it.
        If Prog_Modell_Para_SubSchichten(0) = 0 Then
            Prog_Modell_Para_SubSchichten(1) = 10 ' AC
            Prog_Modell_Para_SubSchichten(2) = 10 ' CTB
            Prog_Modell_Para_SubSchichten(3) = 20 ' Rest
            Prog_Modell_Para_SubSchichten(4) = 0 ' Zyklen
            Prog_Modell_Para_SubSchichten(5) = 0 ' LastSch
            Prog_Modell_Para_SubSchichten(6) = 0  ' Steifigkeit ' ANPASSUNG 22.08.23

        End If

        ' A stored count of 0 is written back as 1, which makes the test below take the
        ' single-solution path.
        Zaehler_Anzahl_Loesungen_Prob = CInt(Prob_SDicke_Diskr(1, 3))
        If Zaehler_Anzahl_Loesungen_Prob = 0 Then Prob_SDicke_Diskr(1, 3) = 1

        ' Single solution: no discretization is run, differenz stays 0, and the unchanged
        ' structure gets weight 1.
        If Prob_SDicke_Diskr(1, 2) = 0 Or Prob_SDicke_Diskr(1, 3) = 1 Then
            Zaehler_Anzahl_Loesungen_Prob = 1
            lambda2(1) = 1
        Else
            delta_Schichtdicke = CDbl(Prob_SDicke_Diskr(1, 10))

            ' Prob_SDicke_Diskr(0, 1) selects the discretization routine. The loop below then
            ' reads lambda1(1, k) as the thickness values and lambda2(k) as their weights, for k =
            ' 1 to the count.
            If Prob_SDicke_Diskr(0, 1) = 1 Then
                Call QUADAVAN.AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_1a(CDbl(Prob_SDicke_Diskr(1, 5)),
                                               delta_Schichtdicke,
                                               CDbl(Prob_SDicke_Diskr(1, 4)),
                                               CInt(Prob_SDicke_Diskr(1, 3)),
                                               lambda1, lambda2, Prog_Error)
            End If

            If Prob_SDicke_Diskr(0, 1) = 2 Then
                Call QUADAVAN.AD_RSO_Prob.Prob_Diskr_Kl_W_SDicke_2(CDbl(Prob_SDicke_Diskr(1, 5)),
                                              CDbl(Prob_SDicke_Diskr(1, 6)),
                                              CDbl(Prob_SDicke_Diskr(1, 4)),
                                              CInt(Prob_SDicke_Diskr(1, 3)),
                                              CDbl(Prob_SDicke_Diskr(1, 8)),
                                              CInt(Prob_SDicke_Diskr(1, 9)),
                                              lambda1, lambda2, Prog_Error)
            End If

            If Prog_Error > 0 Then Exit Sub
        End If

        For i = Zaehler_Anzahl_Loesungen_Prob To 1 Step -1

            If Zaehler_Anzahl_Loesungen_Prob <> 1 Then
                ' Values are rounded to whole numbers, e.g. 22.4 becomes 22. Math.Round defaults
                ' to banker's rounding, so 22.5 also becomes 22.
                Erh_Schichtdicke = System.Math.Round(lambda1(1, i))
            End If

            ' With selector 0 the ATS row is found by scanning upward from the last row, so the
            ' ATS row with the highest index wins. Otherwise the row index is taken directly from
            ' Prob_SDicke_Diskr(0, 2).
            If Prob_SDicke_Diskr(0, 2) = 0 Then
                For Zaehler_ATS = Prog_Aufbau(0, 0) To 1 Step -1
                    If Prog_Aufbau(Zaehler_ATS, 3) = "ATS" Then
                        Position_ATS = Zaehler_ATS
                        Exit For
                    End If
                Next Zaehler_ATS
            Else
                Position_ATS = CInt(Prob_SDicke_Diskr(0, 2))
            End If

            ' Reset on each pass. It stays 0 when no FSS row exists, and then no row takes up the
            ' change in thickness.
            Position_FSS = 0
            For Zaehler_FSS = Prog_Aufbau(0, 0) To 1 Step -1
                If Prog_Aufbau(Zaehler_FSS, 3) = "FSS" Then
                    Position_FSS = Zaehler_FSS
                    Exit For
                End If
            Next Zaehler_FSS

            If Position_FSS <> 0 Then
                Fixierte_Schichtdicke = CDbl(Prog_Aufbau(Position_FSS, 4))
            End If

            ATS_max_Dicke = CDbl(Prog_Aufbau(Position_ATS, 5))
            ATS_min_Dicke = CDbl(Prog_Aufbau(Position_ATS, 4))

            If Zaehler_Anzahl_Loesungen_Prob = 1 Then
                differenz = 0
            Else
                ' Worked example: a value of 22 and an ATS column-5 value of 20 give differenz =
                ' 2. With ATS column 4 at 18 and FSS column 4 at 30, the rebuilt rows get 20 and
                ' 28, so their sum stays 48.
                differenz = Erh_Schichtdicke - ATS_max_Dicke
            End If

            '*********************************** Umwandeln der Aufbaumatrix ****************************************
            ReDim Schichtaufbau(CInt(Prog_Aufbau(0, 0)), 7)
            ' The row count is kept in slot (0, 0), as in Prog_Aufbau.
            Schichtaufbau(0, 0) = Prog_Aufbau(0, 0)

            ' Column 5 is rebuilt as a running sum of column 4: the previous row's column 5 plus
            ' this row's column 4. Row 0 column 5 is never set, so the sum starts at the first
            ' row's column 4.
            For Zaehler_Aufbau = 1 To Prog_Aufbau(0, 0) Step +1
                If Zaehler_Aufbau = Position_ATS Or Zaehler_Aufbau = Position_FSS Then
                    Schichtaufbau(Zaehler_Aufbau, 1) = Prog_Aufbau(Zaehler_Aufbau, 1)
                    Schichtaufbau(Zaehler_Aufbau, 2) = Prog_Aufbau(Zaehler_Aufbau, 2)
                    Schichtaufbau(Zaehler_Aufbau, 3) = Prog_Aufbau(Zaehler_Aufbau, 3)
                    If Zaehler_Aufbau = Position_ATS Then
                        Schichtaufbau(Zaehler_Aufbau, 4) = Prog_Aufbau(Zaehler_Aufbau, 4) + differenz
                        Schichtaufbau(Zaehler_Aufbau, 5) = Schichtaufbau(Zaehler_Aufbau - 1, 5) + Schichtaufbau(Zaehler_Aufbau, 4)
                    End If
                    If Zaehler_Aufbau = Position_FSS AndAlso Position_FSS <> 0 Then
                        ' The FSS row loses exactly what the ATS row gains.
                        Schichtaufbau(Zaehler_Aufbau, 4) = Prog_Aufbau(Zaehler_Aufbau, 4) - differenz
                        Schichtaufbau(Zaehler_Aufbau, 5) = Schichtaufbau(Zaehler_Aufbau - 1, 5) + Schichtaufbau(Zaehler_Aufbau, 4)
                    End If
                    Schichtaufbau(Zaehler_Aufbau, 6) = Prog_Aufbau(Zaehler_Aufbau, 6)
                    Schichtaufbau(Zaehler_Aufbau, 7) = Prog_Aufbau(Zaehler_Aufbau, 7)
                Else
                    For Zaehler_j = 1 To 7 Step +1
                        Schichtaufbau(Zaehler_Aufbau, Zaehler_j) = Prog_Aufbau(Zaehler_Aufbau, Zaehler_j)
                    Next Zaehler_j
                    Schichtaufbau(Zaehler_Aufbau, 5) = Schichtaufbau(Zaehler_Aufbau - 1, 5) + Schichtaufbau(Zaehler_Aufbau, 4)
                End If
            Next Zaehler_Aufbau
            '*********************************************************************************************************

            Mod_Konstruktionsaufbau.Mod_BerModell_generieren(1, Schichtaufbau, Temp_Konstr_Aufbau_generiert)

            ' The first pass sizes the result by its generated row count. Later passes write into
            ' that size, so they must not generate more rows.
            If i = Zaehler_Anzahl_Loesungen_Prob Then
                ReDim Prob_Gen_Aufbau(Zaehler_Anzahl_Loesungen_Prob, Temp_Konstr_Aufbau_generiert(0, 0), 7)
            End If

            For Zaehler_Aufbau_Temp = 1 To Temp_Konstr_Aufbau_generiert(0, 0) Step 1
                For Zaehler_Aufbau_Temp_j = 1 To 7 Step 1
                    Prob_Gen_Aufbau(i, Zaehler_Aufbau_Temp, Zaehler_Aufbau_Temp_j) = Temp_Konstr_Aufbau_generiert(Zaehler_Aufbau_Temp, Zaehler_Aufbau_Temp_j)
                Next Zaehler_Aufbau_Temp_j
            Next Zaehler_Aufbau_Temp

            ' Header of each solution: slot 1 holds its row count and slot 0 its weight.
            Prob_Gen_Aufbau(i, 0, 1) = Temp_Konstr_Aufbau_generiert(0, 0)
            Prob_Gen_Aufbau(i, 0, 0) = lambda2(i)

        Next i

Ende:
    End Sub

    ''' <summary>
    ''' For every layer row, writes a header in slice 0 (name, class count, then values from the
    ''' material routines in slots 3 to 6). It writes class weights in slice 1 starting at index 1
    ''' and the class list in slice 2 starting at index 0.
    ''' </summary>
    Sub RSO_Gen_MasterE_ASP()
        Dim zeile As Integer
        Dim Bet_Z As Integer
        Dim Max_Schichtnummer As Integer
        Dim MatName As String
        Dim MP(1) As Double
        Dim Guete As Double
        Dim BezSti As Double
        Dim Sti_mean As Double
        Dim Faktor(1) As Double
        Dim Anz_Klasse As Integer
        Dim TG_Aufbau_Schicht(1, 1) As Object
        Dim Mat_Klassenliste As Double() = New Double(1) {}

        ' The third dimension is sized by the largest value in Prob_Mat_Diskr column 4, with a
        ' minimum of 7 so header slots 1 to 6 fit.
        For i = 1 To Prog_Aufbau(0, 0)
            If Prob_Mat_Diskr(i, 4) > Max_Schichtnummer Then Max_Schichtnummer = CInt(Prob_Mat_Diskr(i, 4))
        Next
        If Max_Schichtnummer < 7 Then Max_Schichtnummer = 7
        ReDim Prob_Gen_Mat_MasterE(Prog_Aufbau(0, 0), 3, Max_Schichtnummer)

        For i = 1 To Prog_Aufbau(0, 0) Step +1
            If Prog_Aufbau(i, 3) = "ADS" Or Prog_Aufbau(i, 3) = "ABS" Or Prog_Aufbau(i, 3) = "ATS" Then

                ' Column 3 equal to 1 marks the layer as probabilistic. A column 4 value of 1 is
                ' handled like the deterministic case below.
                If Prob_Mat_Diskr(i, 3) = 1 AndAlso Prob_Mat_Diskr(i, 4) <> 1 Then

                    MatName = Prog_Aufbau(i, 2)
                    'Mat_Nr (zeile):
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For Zaehler = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_prob(Zaehler, 1) = MatName Then
                                zeile = Zaehler
                            End If
                        Next
                    End If
                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For Zaehler7 = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_Steif(Zaehler7, 1) = MatName Then
                                zeile = Zaehler7
                            End If
                        Next
                    End If

                    ' A zero in the database flag column gives a single class: MP(1) = 1 as its
                    ' weight and an all-zero class list.
                    If (MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4) AndAlso MDB_Daten_prob(zeile, 2) = 0 Then ' Then Erster probabilistischer schritt
                        Anz_Klasse = 1
                        TG_Aufbau_Schicht(0, 1) = 0
                        MP = New Double(1) {0, 1}
                        Mat_Klassenliste = New Double(1) {}
                        BezSti = 0
                        Sti_mean = 0
                        Guete = 0
                    ElseIf MDB_Daten_Steif(0, 1) = 3 AndAlso MDB_Daten_prob(zeile, 1) = 0 Then
                        Anz_Klasse = 1
                        TG_Aufbau_Schicht(0, 1) = 0
                        MP = New Double(1) {0, 1}
                        Mat_Klassenliste = New Double(1) {}
                        BezSti = 0
                        Sti_mean = 0
                        Guete = 0
                    Else
                        ' Reads the material's distribution data, then discretizes it into
                        ' Anz_Klasse classes. An error leaves the loop, so later layers keep unset
                        ' entries.
                        Call QUADAVAN.QUADAVAN_DV.RSO_Diskr_Mat_VD_einlesen(1, MDB_Name, zeile, MDB_Daten_Steif, MDB_Daten_prob, MDB_Daten_Ermued, TG_Aufbau_Schicht, Faktor,
                                                        Prog_Error)
                        If Prog_Error > 0 Then Exit For
                        Call QUADAVAN.AD_RSO_Prob.Prob_Diskr_Mat_Kl_W_MasterE(i, Faktor, TG_Aufbau_Schicht,
                                                         MP, Guete, BezSti, Sti_mean, Mat_Klassenliste, Anz_Klasse, Prog_Error)
                        If Prog_Error > 0 Then Exit For
                    End If


                    Prob_Gen_Mat_MasterE(i, 0, 1) = MatName
                    Prob_Gen_Mat_MasterE(i, 0, 2) = Anz_Klasse
                    Prob_Gen_Mat_MasterE(i, 0, 3) = TG_Aufbau_Schicht(0, 1)
                    Prob_Gen_Mat_MasterE(i, 0, 4) = BezSti
                    Prob_Gen_Mat_MasterE(i, 0, 5) = Sti_mean
                    Prob_Gen_Mat_MasterE(i, 0, 6) = Guete

                    ' Weights start at index 1 and the class list at index 0, so the list has one
                    ' more entry than there are classes. Anz_Klasse must not exceed
                    ' Max_Schichtnummer.
                    For Bet_Z = 1 To Anz_Klasse
                        Prob_Gen_Mat_MasterE(i, 1, Bet_Z) = MP(Bet_Z)
                    Next Bet_Z

                    For Bet_Z = 0 To Anz_Klasse
                        Prob_Gen_Mat_MasterE(i, 2, Bet_Z) = Mat_Klassenliste(Bet_Z)
                    Next Bet_Z

                Else

                    MatName = Prog_Aufbau(i, 2)
                    If MDB_Daten_Steif(0, 1) = 1 Or MDB_Daten_Steif(0, 1) = 4 Then
                        For Zaehler = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_prob(Zaehler, 1) = MatName Then
                                zeile = Zaehler
                            End If
                        Next
                    End If
                    If MDB_Daten_Steif(0, 1) = 3 Then
                        For Zaehler7 = 1 To MDB_Daten_Steif(0, 0)
                            If MDB_Daten_Steif(Zaehler7, 1) = MatName Then
                                zeile = Zaehler7
                            End If
                        Next
                    End If

                    Prob_Gen_Mat_MasterE(i, 0, 1) = MatName
                    ' Deterministic entry: one class of weight 1. Slot 6 (Guete) is not written.
                    Prob_Gen_Mat_MasterE(i, 0, 2) = 1
                    Prob_Gen_Mat_MasterE(i, 0, 3) = 0
                    Prob_Gen_Mat_MasterE(i, 0, 4) = 0
                    Prob_Gen_Mat_MasterE(i, 0, 5) = 0
                    Prob_Gen_Mat_MasterE(i, 1, 1) = 1
                    Prob_Gen_Mat_MasterE(i, 2, 1) = 0

                End If
            Else

                ' Layers other than ADS, ABS and ATS get the same one-class entry.
                MatName = Prog_Aufbau(i, 2)
                Prob_Gen_Mat_MasterE(i, 0, 1) = MatName
                Prob_Gen_Mat_MasterE(i, 0, 2) = 1
                Prob_Gen_Mat_MasterE(i, 0, 3) = 0
                Prob_Gen_Mat_MasterE(i, 0, 4) = 0
                Prob_Gen_Mat_MasterE(i, 0, 5) = 0
                Prob_Gen_Mat_MasterE(i, 1, 1) = 1
                Prob_Gen_Mat_MasterE(i, 2, 1) = 0

            End If

        Next i


    End Sub
End Module
