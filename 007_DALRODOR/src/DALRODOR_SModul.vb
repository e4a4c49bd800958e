' Fits the stiffness of FSS and ToB layers so that a layered-system calculation reproduces each
' layer's target EV2, then writes the results back to the material table. MDB_SModul_anpassen
' gathers the FSS/ToB layer groups in the rows before the last row of temp_Aufbau. It then fits
' them one at a time, starting next to that last row, by calling MDB_EV2_SModul_anpassen, which
' searches the top layer's modulus through repeated AD_MLT_calc runs. Each fitted value replaces
' its target in Q_V2_Vergleich, so the next, larger stack builds on it. Results are held in
' temp_SModul_MDB, indexed by MDB_Daten_Steif row, and are saved only when temp_Error stays 0.
Imports AD_0.Mod_0
Imports AD_0.Mod_3
Imports AD_DatVerw.DALRODOR_DatV


Public Class DALRODOR_SModul

    ''' <summary>
    ''' The return value doubles as the trial modulus of layer 1. Each pass runs two load cases and
    ''' derives EV2 from the difference in deflection. The pass returns 100000 after 10000 passes
    ''' without a match. It returns EV2 with temp_Error = 1 when AD_MLT_calc reports an error or a
    ''' runtime error occurs.
    ''' </summary>
    Public Shared Function MDB_EV2_SModul_anpassen(ByVal SModul_Schichten_Anz As Integer, ByVal SModul_Aufbau As Double(,), ByVal EV2 As Double, ByRef temp_Error As Integer) As Double

        Dim Schicht As Integer
        Dim EV2_ber, Spannung, Radius, Einsenk_1, Einsenk_Diff As Double
        Dim Zaehler As Integer
        Dim MLT_Fehler As Integer
        Dim MLT_Aufbau(SModul_Schichten_Anz, 5) As Double
        Dim MLT_Last(1, 7) As Double
        Dim MLT_Ergebnis(1, 1, 15) As Double
        Dim MLT_Info(1, 20) As Object
        Dim MLT_Punkte(1, 5) As Double

        On Error GoTo Fehler_EV2

        EV2_ber = 0
        Zaehler = 0
        MDB_EV2_SModul_anpassen = EV2
        Do While EV2_ber <> EV2
            Zaehler = Zaehler + 1
            If Zaehler = 10000 Then
                MDB_EV2_SModul_anpassen = 100000
                Exit Do
            End If

            ' The trial moves by 10 while the computed EV2 is more than 5 away, otherwise by 1.
            ' The step comes before any calculation: with EV2 = 120 the first pass sees EV2_ber =
            ' 0, so 0 + 5 < 120 and the first tested value is 130.
            If EV2_ber - 5 > EV2 Or EV2_ber + 5 < EV2 Then
                If EV2_ber > EV2 Then MDB_EV2_SModul_anpassen = MDB_EV2_SModul_anpassen - 10
                If EV2_ber < EV2 Then MDB_EV2_SModul_anpassen = MDB_EV2_SModul_anpassen + 10
            Else
                If EV2_ber > EV2 Then MDB_EV2_SModul_anpassen = MDB_EV2_SModul_anpassen - 1
                If EV2_ber < EV2 Then MDB_EV2_SModul_anpassen = MDB_EV2_SModul_anpassen + 1
            End If

            Spannung = 0.15
            Radius = 150

            ' Row 0 holds the layer count. Each layer row holds 5, the layer index, the thickness
            ' from column 1, the modulus, and columns 2 and 3 of SModul_Aufbau.
            MLT_Aufbau(0, 0) = SModul_Schichten_Anz
            For Schicht = 1 To SModul_Schichten_Anz
                MLT_Aufbau(Schicht, 0) = 5
                MLT_Aufbau(Schicht, 1) = Schicht
                MLT_Aufbau(Schicht, 2) = SModul_Aufbau(Schicht, 1)
                If Schicht = 1 Then
                    ' Only layer 1 takes the trial value; deeper layers keep their given modulus
                    ' from column 4.
                    MLT_Aufbau(Schicht, 3) = MDB_EV2_SModul_anpassen
                Else
                    MLT_Aufbau(Schicht, 3) = SModul_Aufbau(Schicht, 4)
                End If
                MLT_Aufbau(Schicht, 4) = SModul_Aufbau(Schicht, 2)
                MLT_Aufbau(Schicht, 5) = SModul_Aufbau(Schicht, 3)
            Next

            ' A single load with value 0.15 and radius 150, evaluated at one point at offset 0.
            MLT_Last(0, 0) = 1
            MLT_Last(1, 0) = 7
            MLT_Last(1, 1) = 1
            MLT_Last(1, 2) = Spannung
            MLT_Last(1, 3) = Math.Round(Radius)
            MLT_Last(1, 4) = 0
            MLT_Last(1, 5) = 0
            MLT_Last(1, 6) = 0
            MLT_Last(1, 7) = 0

            MLT_Punkte(0, 0) = 1
            MLT_Punkte(1, 0) = 5
            MLT_Punkte(1, 1) = 1
            MLT_Punkte(1, 2) = 0
            MLT_Punkte(1, 3) = 0
            MLT_Punkte(1, 4) = 0
            MLT_Punkte(1, 5) = 0

            MLT_Fehler = 0
            AD_MLT.AD_MLT_Main.AD_MLT_calc(MLT_Ergebnis, MLT_Aufbau, MLT_Last, MLT_Punkte, MLT_Fehler, MLT_Info)
            If MLT_Fehler <> 0 Then GoTo Fehler_EV2
            ' The deflection under the first load is kept so that the second run can be taken
            ' relative to it.
            Einsenk_1 = MLT_Ergebnis(1, 1, 3)

            Spannung = 0.35
            Radius = 150

            ' The second run reuses the same layer structure and points; only the load value
            ' changes to 0.35.
            MLT_Last(0, 0) = 1
            MLT_Last(1, 0) = 7
            MLT_Last(1, 1) = 1
            MLT_Last(1, 2) = Spannung
            MLT_Last(1, 3) = Math.Round(Radius)
            MLT_Last(1, 4) = 0
            MLT_Last(1, 5) = 0
            MLT_Last(1, 6) = 0
            MLT_Last(1, 7) = 0

            MLT_Fehler = 0
            AD_MLT.AD_MLT_Main.AD_MLT_calc(MLT_Ergebnis, MLT_Aufbau, MLT_Last, MLT_Punkte, MLT_Fehler, MLT_Info)
            If MLT_Fehler <> 0 Then GoTo Fehler_EV2
            Einsenk_Diff = MLT_Ergebnis(1, 1, 3) - Einsenk_1

            ' With radius 150, 1.5 × 150 × 0.2 = 45, and multiplying by 4/π gives about 57.3. A
            ' deflection difference of 0.5 therefore yields an EV2_ber of about 114.6.
            EV2_ber = 1.5 * Radius * (0.35 - 0.15) / Einsenk_Diff * (4 / Math.PI)

            ' The values are compared after rounding, because steps of 1 seldom land the double
            ' result exactly on EV2.
            If Math.Round(EV2_ber) = Math.Round(EV2) Then Exit Do
        Loop

        Exit Function

' On failure the caller gets the target EV2 back unchanged, together with the error flag.
Fehler_EV2:
        temp_Error = 1
        MDB_EV2_SModul_anpassen = EV2

    End Function

    ''' <summary>
    ''' Option 9 of temp_Para_BerOpt selects the mode. A value of 1 fits moduli via EV2, and a value
    ''' of 0 copies the stored values from column 4. In both modes the results are committed to
    ''' MDB_Daten_Steif column 7 and saved.
    ''' </summary>
    Public Shared Sub MDB_SModul_anpassen(ByRef temp_Error As Integer, ByVal temp_Para_BerOpt As Object, ByRef temp_SModul_MDB As Double(), ByVal temp_Aufbau As Object(,))

        Dim ii As Integer, xx As Object

        Dim SModul_Vergleich(20, 5) As Double
        Dim Q_V2_Vergleich(1, 4) As Double
        Dim Q_V2_keep As Double
        Dim SModul_akt As String
        Dim Schlei_temp As Integer
        Dim F_MDB_Hinweis_SModul As New F_MDB_Hinweis_SModul_

        If temp_Para_BerOpt(9) = 1 Then

            ' The array has one slot per MDB_Daten_Steif row. Slot 0 records the mode: 1 for
            ' fitted values, 2 for copied values.
            ReDim temp_SModul_MDB(MDB_Daten_Steif(0, 0))
            temp_SModul_MDB(0) = 1

            ' Ermitteln der Schubmodule, welche nach EV2 angepasst werden

            Schlei_temp = 0
            SModul_akt = ""
            ' Walks rows count−1 down to 1; the last row is handled separately as the base of
            ' every fit.
            For xx = 1 To temp_Aufbau(0, 0) - 1 Step 1
                ii = 1
                ' Finds the material row by name. The index ii is used afterwards for type, target
                ' and result slot.
                Do Until temp_Aufbau(temp_Aufbau(0, 0) - xx, 2) = MDB_Daten_Steif(ii, 1)
                    ii = ii + 1
                Loop
                If MDB_Daten_Steif(ii, 2) = "FSS" Then
                    ' Adjacent rows of the same material merge into one group whose thicknesses
                    ' are summed. For example, two consecutive 10-thick rows of one FSS material
                    ' become a single group of thickness 20.
                    If SModul_akt <> MDB_Daten_Steif(ii, 1) Then
                        SModul_akt = MDB_Daten_Steif(ii, 1)
                        Schlei_temp = Schlei_temp + 1
                        SModul_Vergleich(Schlei_temp, 1) = temp_Aufbau(temp_Aufbau(0, 0) - xx, 4)
                        SModul_Vergleich(Schlei_temp, 2) = temp_Aufbau(temp_Aufbau(0, 0) - xx, 7)
                        SModul_Vergleich(Schlei_temp, 3) = temp_Aufbau(temp_Aufbau(0, 0) - xx, 6)
                        SModul_Vergleich(Schlei_temp, 4) = MDB_Daten_Steif(ii, 3)
                        SModul_Vergleich(Schlei_temp, 5) = ii
                    Else
                        SModul_Vergleich(Schlei_temp, 1) = SModul_Vergleich(Schlei_temp, 1) + temp_Aufbau(temp_Aufbau(0, 0) - xx, 4)
                    End If
                End If
                If MDB_Daten_Steif(ii, 2) = "ToB" Then
                    If SModul_akt <> MDB_Daten_Steif(ii, 1) Then
                        SModul_akt = MDB_Daten_Steif(ii, 1)
                        Schlei_temp = Schlei_temp + 1
                        SModul_Vergleich(Schlei_temp, 1) = temp_Aufbau(temp_Aufbau(0, 0) - xx, 4)
                        SModul_Vergleich(Schlei_temp, 2) = temp_Aufbau(temp_Aufbau(0, 0) - xx, 7)
                        SModul_Vergleich(Schlei_temp, 3) = temp_Aufbau(temp_Aufbau(0, 0) - xx, 6)
                        SModul_Vergleich(Schlei_temp, 4) = MDB_Daten_Steif(ii, 3)
                        SModul_Vergleich(Schlei_temp, 5) = ii
                    Else
                        SModul_Vergleich(Schlei_temp, 1) = SModul_Vergleich(Schlei_temp, 1) + temp_Aufbau(temp_Aufbau(0, 0) - xx, 4)
                    End If
                End If
                ' Collection stops at the first layer of type ADS, ABS, ATS or HGT, so only the
                ' FSS/ToB run next to the last row is fitted.
                If MDB_Daten_Steif(ii, 2) = "ADS" Or MDB_Daten_Steif(ii, 2) = "ABS" Or MDB_Daten_Steif(ii, 2) = "ATS" Or MDB_Daten_Steif(ii, 2) = "HGT" Then Exit For
            Next

            If Schlei_temp > 0 Then
                ' Reverses the collected order, so Q_V2_Vergleich follows temp_Aufbau row order.
                ' The row after the last group holds the base layer.
                ReDim Q_V2_Vergleich(Schlei_temp + 1, 5)
                For i = 1 To Schlei_temp Step 1
                    For k = 1 To 5
                        Q_V2_Vergleich(i, k) = SModul_Vergleich(Schlei_temp - (i - 1), k)
                    Next
                Next
                ii = 1
                Do Until temp_Aufbau(temp_Aufbau(0, 0), 2) = MDB_Daten_Steif(ii, 1)
                    ii = ii + 1
                Loop
                Q_V2_Vergleich(Schlei_temp + 1, 1) = temp_Aufbau(temp_Aufbau(0, 0), 4)
                Q_V2_Vergleich(Schlei_temp + 1, 2) = temp_Aufbau(temp_Aufbau(0, 0), 7)
                Q_V2_Vergleich(Schlei_temp + 1, 3) = temp_Aufbau(temp_Aufbau(0, 0), 6)
                Q_V2_Vergleich(Schlei_temp + 1, 4) = MDB_Daten_Steif(ii, 3)

                'Anpassen von EV2
                For i = 1 To Schlei_temp Step 1
                    ' Pass i builds a stack of the i groups nearest the base, plus the base
                    ' itself. With Schlei_temp = 3, pass 1 uses Q rows 3 and 4, and pass 3 uses
                    ' rows 1 to 4.
                    ReDim SModul_Vergleich(i + 1, 5)

                    For ii = 1 To i Step 1
                        SModul_Vergleich(ii, 1) = Q_V2_Vergleich(Schlei_temp - (i - ii), 1)
                        SModul_Vergleich(ii, 2) = Q_V2_Vergleich(Schlei_temp - (i - ii), 2)
                        SModul_Vergleich(ii, 3) = Q_V2_Vergleich(Schlei_temp - (i - ii), 3)
                        SModul_Vergleich(ii, 4) = Q_V2_Vergleich(Schlei_temp - (i - ii), 4)
                        SModul_Vergleich(ii, 5) = Q_V2_Vergleich(Schlei_temp - (i - ii), 5)
                    Next
                    For k = 1 To 4
                        SModul_Vergleich(i + 1, k) = Q_V2_Vergleich(Schlei_temp + 1, k)
                    Next

                    temp_Error = 0
                    ' The target EV2 is column 4 of the stack's top group, taken from
                    ' MDB_Daten_Steif column 3. Only that top group's modulus is varied.
                    Q_V2_keep = MDB_EV2_SModul_anpassen(i + 1, SModul_Vergleich, SModul_Vergleich(1, 4), temp_Error)
                    If temp_Error > 0 Then GoTo Fehler_Ausgang

                    ii = SModul_Vergleich(1, 5)
                    Dim S_Modul_temp As Double
                    If MDB_Daten_Steif(ii, 2) = "FSS" Or MDB_Daten_Steif(ii, 2) = "ToB" Then
                        ' The cap comes from column 5 when it is positive, otherwise 150 for FSS
                        ' and 250 for ToB. With these defaults the non-convergence value of 100000
                        ' always exceeds the cap.
                        If MDB_Daten_Steif(ii, 5) > 0 Then
                            S_Modul_temp = MDB_Daten_Steif(ii, 5)
                        Else
                            If MDB_Daten_Steif(ii, 2) = "FSS" Then S_Modul_temp = 150
                            If MDB_Daten_Steif(ii, 2) = "ToB" Then S_Modul_temp = 250
                        End If

                        If Q_V2_keep > S_Modul_temp Then

                            ' In these tool states the cap is applied without asking.
                            If Prog_Tool_Status = 19 Or Prog_Tool_Status = 9 Or Prog_Tool_Status = 11 Then

                                temp_SModul_MDB(ii) = S_Modul_temp
                            Else
                                ' Prog_Abfrage is reset before the dialog. If it is still 0
                                ' afterwards, the run aborts with an error; 1 keeps the computed
                                ' value and 2 keeps the cap.
                                Prog_Abfrage = 0
                                F_MDB_Hinweis_SModul.Hinw_txt_MatBez.Text = MDB_Daten_Steif(ii, 1)
                                F_MDB_Hinweis_SModul.Hinw_txt_MatKen.Text = MDB_Daten_Steif(ii, 2)
                                F_MDB_Hinweis_SModul.Hinw_txt_SDicke.Text = SModul_Vergleich(1, 1)
                                F_MDB_Hinweis_SModul.Hinw_txt_SModul_Ber.Text = Q_V2_keep
                                F_MDB_Hinweis_SModul.Hinw_txt_SModul_Kor.Text = S_Modul_temp

                                F_MDB_Hinweis_SModul.ShowDialog()

                                If Prog_Abfrage = 1 Then temp_SModul_MDB(ii) = Q_V2_keep
                                If Prog_Abfrage = 2 Then temp_SModul_MDB(ii) = S_Modul_temp
                                If Prog_Abfrage = 0 Then
                                    temp_Error = 1
                                    GoTo Fehler_Ausgang
                                End If

                            End If

                            ' Writing the chosen modulus back means the next, larger stack uses it
                            ' for this group instead of its EV2 target.
                            Q_V2_Vergleich(Schlei_temp - (i - 1), 4) = temp_SModul_MDB(ii)
                        Else
                            temp_SModul_MDB(ii) = Q_V2_keep
                            Q_V2_Vergleich(Schlei_temp - (i - 1), 4) = Q_V2_keep
                        End If

                    End If

                    ' A non-positive fit aborts before any result is saved.
                    If Q_V2_keep <= 0 Then
                        temp_Error = 1
                        GoTo Fehler_Ausgang
                    End If

                Next

            End If

        End If

        If temp_Para_BerOpt(9) = 0 Then

            ReDim temp_SModul_MDB(MDB_Daten_Steif(0, 0))
            temp_SModul_MDB(0) = 2

            ' Copies the stored column-4 value for every FSS/ToB row in the structure, with no
            ' calculation.
            For xx = 1 To temp_Aufbau(0, 0) Step 1
                ii = 1
                Do Until temp_Aufbau(xx, 2) = MDB_Daten_Steif(ii, 1)
                    ii = ii + 1
                Loop
                If MDB_Daten_Steif(ii, 2) = "FSS" Then
                    temp_SModul_MDB(ii) = MDB_Daten_Steif(ii, 4)
                End If
                If MDB_Daten_Steif(ii, 2) = "ToB" Then
                    temp_SModul_MDB(ii) = MDB_Daten_Steif(ii, 4)
                End If
            Next


        End If

' Normal completion also reaches this label, so the dialog is always disposed.
Fehler_Ausgang:

        F_MDB_Hinweis_SModul.Dispose()

        If temp_Error = 0 Then
            For i = 1 To MDB_Daten_Steif(0, 0) Step 1
                ' Zero entries are skipped, so rows not fitted or copied keep their existing
                ' column-7 value.
                If (MDB_Daten_Steif(i, 2) = "FSS" Or MDB_Daten_Steif(i, 2) = "ToB") AndAlso temp_SModul_MDB(i) <> 0 Then
                    MDB_Daten_Steif(i, 7) = temp_SModul_MDB(i)
                End If
            Next

            MDB_speichern(MDB_Name, MDB_Daten_Steif(0, 1), MDB_Daten_Steif(0, 0), MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob)
        End If

    End Sub

End Class
