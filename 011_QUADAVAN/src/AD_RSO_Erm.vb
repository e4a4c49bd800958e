' Computes, for every generated pavement build ID, a year-by-year cumulative value per
' discretization class, and then turns those values into weighted failure probabilities.
' AD_RSO_Erm_Status runs AD_RSO_MinerS_ErmKl_Norm for all IDs in parallel. That function first
' gets one normalized value per class from AD_RSO_MinerS_ASP_Norm, then scales it by cumulative
' traffic in AD_RSO_MinerS_ErmKl_Jahr. AD_RSO_AusfW must be given the array that AD_RSO_Erm_Status
' produced, because it reads the header cells that sub stores at index 0. Both long-running subs
' report progress through the shared AD_RSO_Erm_Progress field.
Imports AD_1.Func_1

Public Class AD_RSO_Erm
    ''' <summary>
    ''' Percentage from 0 to 100, written by AD_RSO_Erm_Status (from worker threads) and by
    ''' AD_RSO_AusfW (once per ID).
    ''' </summary>
    Public Shared AD_RSO_Erm_Progress As Integer

    'Modul:      AD_RSO_Erm_Status
    'Quelle:     Ermittlung der Versagenswahrscheinlichkeit für Konzeptaufbau
    'Datum       16.04.2018

    Public Shared Sub AD_RSO_Erm_Status(ByVal temp_Prog_Aufbau As Object(,),
                                        ByVal temp_Prog_BerPunkte As Object(,),
                                        ByVal temp_DTV_variabel As Object(,),
                                        ByVal temp_Para_VB As Object(),
                                        ByVal temp_Prog_Para_BerOpt As Object(),
                                        ByVal temp_Prog_Para_RDO_RSO As Object(),
                                        ByVal temp_MDB_Daten_Steif As Object(,),
                                        ByVal temp_MDB_Daten_Ermued As Object(,),
                                        ByVal temp_MDB_Daten_Kaelte As Object(,),
                                        ByVal temp_Para_ncT_TG As Double(,),
                                        ByVal temp_Para_RDO09_TG As Double(),
                                        ByVal temp_H_ALK As Object(,,),
                                        ByVal temp_H_T_ncT As Object(,,),
                                        ByVal temp_H_T_RDO As Object(,),
                                        ByVal temp_Prog_TOF_zuord As Object(,),
                                        ByVal temp_Prob_Mat_Diskr As Object(,),
                                        ByVal temp_Prob_SDicke_Diskr As Object(,),
                                        ByVal temp_Prob_Gen_Mat_Erm As Object(,,),
                                        ByVal temp_Prob_Gen_Aufbau As Object(,,),
                                        ByVal temp_Prob_Gen_Mat_MasterE As Object(,,),
                                        ByVal temp_Prog_ID As Object(,),
                                        ByVal temp_Prob_ID_KAufbau As Integer(,),
                                        ByVal temp_Prog_Daten_Ber As Object(,,),
                                        ByRef temp_RSO_ErmStatus As Double(,,),
                                        ByRef temp_RSO_ErmStatus_Norm As Double(,),
                                        ByRef AD_RSO_Erm_Error As Integer)

        Dim AD_RSO_MinerS_Error As Integer

        'Performance:
        Dim RSO_ErmStatus As Double(,,) = New Double(1, 1, 1) {}
        Dim RSO_ErmStatus_Norm As Double(,) = New Double(1, 1) {}
        ' Cell (0,0) holds the number of build IDs; ID rows are numbered from 1.
        Dim Anz_ID_KAufbau As Integer = temp_Prob_ID_KAufbau(0, 0)
        Dim Anzahl_Diskr_Erm As Integer
        Dim Anz_Fertig As Integer
        ' Number of years to evaluate; it becomes the first dimension of the result arrays.
        Dim Anz_Berechnung_Erm_Kl_Prg As Integer = temp_Prog_Para_RDO_RSO(6)
        Dim SNr_DTV_TOF As Integer
        ' In mode 0 the first calculation point already stores a layer number of temp_Prog_Aufbau.
        If temp_Prog_BerPunkte(0, 3) = 0 Then
            SNr_DTV_TOF = temp_Prog_BerPunkte(1, 1)
        End If
        ' In mode 1 the point refers to a layer of the first generated build, so its material
        ' designation is matched against temp_Prog_Aufbau. If several layers share the
        ' designation, the last match wins.
        If temp_Prog_BerPunkte(0, 3) = 1 Then
            Dim Ber_P_SNr As Integer = temp_Prog_BerPunkte(1, 1)
            Dim Mat_Nr As String = temp_Prob_Gen_Aufbau(1, Ber_P_SNr, 2)
            For i = 1 To temp_Prog_Aufbau(0, 0)
                If Mat_Nr = temp_Prog_Aufbau(i, 2) Then
                    SNr_DTV_TOF = i
                End If
            Next
        End If

        ' Column 6 = 1 marks the layer as discretized, and column 7 then gives the class count;
        ' otherwise a single class is used.
        If temp_Prob_Mat_Diskr(SNr_DTV_TOF, 6) = 1 Then 'diskretisierung
            Anzahl_Diskr_Erm = temp_Prob_Mat_Diskr(SNr_DTV_TOF, 7)
        Else
            Anzahl_Diskr_Erm = 1
        End If

        ' Index 0 of each dimension is reserved, so data rows and classes run from 1.
        ReDim RSO_ErmStatus_Norm(Anz_ID_KAufbau, Anzahl_Diskr_Erm)
        ReDim RSO_ErmStatus(Anz_Berechnung_Erm_Kl_Prg, Anz_ID_KAufbau, Anzahl_Diskr_Erm)
        ' Header cells: (0,1,0) stores the ID count, (0,0,1) the class count, and (1,0,0) the
        ' layer number. AD_RSO_AusfW reads the last two back. They sit in slots that no ID or
        ' class ever writes.
        RSO_ErmStatus(0, 1, 0) = Anz_ID_KAufbau
        RSO_ErmStatus(0, 0, 1) = Anzahl_Diskr_Erm
        RSO_ErmStatus(1, 0, 0) = SNr_DTV_TOF

        'Berechnung MinerS-Wert
        Anz_Fertig = 0

        ' The upper bound of Parallel.For is exclusive, so IDs 1 to Anz_ID_KAufbau are processed.
        ' Each call writes only its own ID slice of the shared arrays.
        Parallel.For(1, Anz_ID_KAufbau + 1, Sub(i)
                                                 Dim Fehler_ID As Integer = AD_RSO_MinerS_ErmKl_Norm(i, temp_Prob_ID_KAufbau, temp_Prog_Aufbau, temp_DTV_variabel, temp_Para_VB, temp_Prog_BerPunkte, temp_Prog_Para_RDO_RSO, temp_Prog_Para_BerOpt, temp_MDB_Daten_Steif, temp_Prog_Daten_Ber, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_Prob_Mat_Diskr, temp_Prob_Gen_Mat_MasterE, temp_Prob_Gen_Mat_Erm, temp_Para_ncT_TG, temp_Para_RDO09_TG, temp_H_ALK, temp_H_T_ncT, temp_H_T_RDO, temp_Prog_TOF_zuord, temp_Prog_ID, temp_Prob_Gen_Aufbau, Anzahl_Diskr_Erm, RSO_ErmStatus, RSO_ErmStatus_Norm)
                                                 ' AD_RSO_MinerS_ErmKl_Norm returns only 0 or 1, so
                                                 ' any failure stores 1.
                                                 If Fehler_ID > 0 Then AD_RSO_MinerS_Error = Fehler_ID
                                                 Anz_Fertig += 1
                                                 ' VB "/" is floating division, and the result is
                                                 ' converted to Integer. For example, 30 of 120
                                                 ' finished gives 25.
                                                 If Anz_Fertig Mod 10 = 0 Then AD_RSO_Erm_Progress = Anz_Fertig / Anz_ID_KAufbau * 100
                                                 If AD_RSO_MinerS_Error > 0 Then i = Anz_ID_KAufbau + 1
                                             End Sub)

        'Überprüfung auf Berechnungsfehler
        If AD_RSO_MinerS_Error > 0 Then
            ' On error the ByRef result arrays are not assigned and keep whatever the caller
            ' passed in.
            AD_RSO_Erm_Error = AD_RSO_MinerS_Error
            Exit Sub
        End If

        ' Results reach the caller only after all IDs have finished without error.
        temp_RSO_ErmStatus = RSO_ErmStatus
        temp_RSO_ErmStatus_Norm = RSO_ErmStatus_Norm

    End Sub

    'Modul:      AD_RSO_MinerS_ErmKl_Norm
    'Quelle:     Ermittlung der Versagenswahrscheinlichkeit
    'Beschrieb:  Kumulieren der Versagenswahrscheinlichkeiten
    Public Shared Function AD_RSO_MinerS_ErmKl_Norm(ByVal temp_ID_KAufbau As Integer,
                                                    ByVal temp_Prob_ID_KAufbau As Integer(,),
                                                    ByVal temp_Prog_Aufbau As Object(,),
                                                    ByVal temp_DTV_variabel As Object(,),
                                                    ByVal temp_Prog_Para_VB As Object(),
                                                    ByVal temp_Prog_BerPunkte As Object(,),
                                                    ByVal temp_Prog_Para_RDO_RSO As Object(),
                                                    ByVal temp_Prog_Para_BerOpt As Object(),
                                                    ByVal temp_MDB_Daten_Steif As Object(,),
                                                    ByVal temp_Prog_Daten_Ber As Object(,,),
                                                    ByVal temp_MDB_Daten_Ermued As Object(,),
                                                    ByVal temp_MDB_Daten_Kaelte As Object(,),
                                                    ByVal temp_Prob_Mat_Diskr As Object(,),
                                                    ByVal temp_Prob_Gen_Mat_MasterE As Object(,,),
                                                    ByVal temp_Prob_Gen_Mat_Erm As Object(,,),
                                                    ByVal temp_Para_ncT_TG As Double(,),
                                                    ByVal temp_Para_RDO09_TG As Double(),
                                                    ByVal temp_H_ALK As Object(,,),
                                                    ByVal temp_H_T_ncT As Object(,,),
                                                    ByVal temp_H_T_RDO As Object(,),
                                                    ByVal temp_TOF_zuord As Object(,),
                                                    ByVal temp_Prog_ID As Object(,),
                                                    ByVal temp_Prob_Gen_Aufbau As Object(,,),
                                                    ByVal temp_Anzahl_Diskr_Erm As Integer,
                                                    ByRef AD_RSO_ErmStatus As Double(,,),
                                                    ByRef AD_RSO_ErmStatus_Norm As Double(,)) As Integer

        ' Any runtime error, including an index running past an array, jumps to the handler, which
        ' returns 1.
        On Error GoTo Fehlerbehandlung

        Dim Mat_aktuell As Object(,) = New Object(1, 1) {}
        Dim Mat_Nr As Integer, Mat_max As Integer
        Dim Ber_P_SNr As Integer, SNr_Diskr_Erm As Integer, Mat_Nr_MDB As Integer
        Dim ErmStatus_Norm As Double() = New Double(1) {}
        Dim ErmStatus As Double(,) = New Double(1, 1) {}
        Dim ErmStatus_Jahr_AP As Double() = New Double(1) {}
        Dim Mat_Bez As String

        AD_RSO_MinerS_ErmKl_Norm = 0

        'Einlesen des Aufbaus
        Mat_Nr = temp_Prob_ID_KAufbau(temp_ID_KAufbau, temp_Prog_Aufbau(0, 0))
        ' The last column of temp_Prob_ID_KAufbau holds the generated build number. Cell (build,
        ' 0, 1) of temp_Prob_Gen_Aufbau holds that build's layer count.
        Mat_max = temp_Prob_Gen_Aufbau(Mat_Nr, 0, 1)
        ' Row 0, column 0 carries the layer count, and layers 1 to Mat_max hold columns 1 to 7.
        ReDim Mat_aktuell(Mat_max, 7)
        Mat_aktuell(0, 0) = Mat_max
        For Schicht = 1 To Mat_max
            For Spalte = 1 To 7
                Mat_aktuell(Schicht, Spalte) = temp_Prob_Gen_Aufbau(Mat_Nr, Schicht, Spalte)
            Next
        Next

        Mat_Bez = ""
        ' Ber_P_SNr, SNr_Diskr_Erm, Mat_Bez and Mat_Nr_MDB are overwritten on each pass, so only
        ' the last calculation point's values reach the calls below.
        For BP = 1 To temp_Prog_BerPunkte(0, 0)
            If temp_Prog_BerPunkte(0, 3) = 0 Then
                Ber_P_SNr = temp_Prog_BerPunkte(BP, 1)
                SNr_Diskr_Erm = temp_Prog_BerPunkte(BP, 1)
                Mat_Bez = temp_Prog_Aufbau(Ber_P_SNr, 2)
                If temp_Prog_BerPunkte(BP, 5) = "ASP" Then
                    ' The search runs from the bottom layer upward, so the deepest layer with the
                    ' same designation is chosen.
                    For Schicht = Mat_max To 1 Step -1
                        If Mat_Bez = Mat_aktuell(Schicht, 2) Then
                            Ber_P_SNr = Schicht
                            Exit For
                        End If
                    Next
                Else
                    ' Only calculation points of type "ASP" are supported; any other type ends the
                    ' function with 1.
                    AD_RSO_MinerS_ErmKl_Norm = 1
                    Exit Function
                End If
            End If
            If temp_Prog_BerPunkte(0, 3) = 1 Then
                If temp_Prog_BerPunkte(BP, 5) = "ASP" Then
                    ' In mode 1 the point's layer number indexes the generated build, and
                    ' SNr_Diskr_Erm becomes the last matching layer of temp_Prog_Aufbau.
                    Ber_P_SNr = temp_Prog_BerPunkte(BP, 1)
                    Mat_Bez = Mat_aktuell(Ber_P_SNr, 2)
                    For SNr = 1 To temp_Prog_Aufbau(0, 0)
                        If Mat_Bez = temp_Prog_Aufbau(SNr, 2) Then
                            SNr_Diskr_Erm = SNr
                        End If
                    Next
                Else
                    AD_RSO_MinerS_ErmKl_Norm = 1
                    Exit Function
                End If
            End If
            ' Linear search for the material row in the stiffness table by designation. The same
            ' row index is used for the fatigue and cold tables.
            Mat_Nr_MDB = 1
            While Mat_Bez <> temp_MDB_Daten_Steif(Mat_Nr_MDB, 1)
                Mat_Nr_MDB += 1
            End While
        Next

        ' Index 0 stays unused in both arrays; classes and years start at 1.
        ReDim ErmStatus_Norm(temp_Anzahl_Diskr_Erm)
        ReDim ErmStatus(temp_Prog_Para_RDO_RSO(6), temp_Anzahl_Diskr_Erm)
        ' The norm for class Mat_Diskr must be stored before AD_RSO_MinerS_ErmKl_Jahr runs,
        ' because that function reads ErmStatus_Norm at index Mat_Diskr.
        For Mat_Diskr = 1 To temp_Anzahl_Diskr_Erm
            'Berechnung Normierung der Erm.-Wahr.
            ErmStatus_Norm(Mat_Diskr) = AD_RSO_MinerS_ASP_Norm(Mat_Diskr, temp_ID_KAufbau, temp_Prob_ID_KAufbau, temp_Prog_Aufbau, Mat_aktuell, temp_Prog_Para_BerOpt, temp_MDB_Daten_Steif, temp_MDB_Daten_Ermued, temp_MDB_Daten_Kaelte, temp_Prog_Para_RDO_RSO, temp_Prob_Mat_Diskr, temp_Prob_Gen_Mat_MasterE, temp_Prob_Gen_Mat_Erm, temp_Para_ncT_TG, temp_Para_RDO09_TG, temp_H_ALK, temp_H_T_ncT, temp_H_T_RDO, temp_TOF_zuord, temp_Prog_ID, temp_Anzahl_Diskr_Erm, temp_Prog_Daten_Ber, Ber_P_SNr, SNr_Diskr_Erm, Mat_Nr_MDB)

            'Berechnung RDO: Aufgrung PrPr-Verteilungen für Kettenlänge jedes Jahr
            ErmStatus_Jahr_AP = AD_RSO_MinerS_ErmKl_Jahr(Mat_Diskr, temp_DTV_variabel, temp_Prog_Para_RDO_RSO, temp_Prog_Para_VB, ErmStatus_Norm)

            'Für alle Jahre Update --> Erm.-Wahrscheins hat nur "Aktiviert" und kein "Kl_dE" 
            For Temp = 1 To temp_Prog_Para_RDO_RSO(6)
                ErmStatus(Temp, Mat_Diskr) = ErmStatus_Jahr_AP(Temp)
            Next
        Next

        ' Results are copied into this ID's slice only after all classes succeed. A failure
        ' therefore leaves the slice untouched.
        For Mat_Diskr = 1 To temp_Anzahl_Diskr_Erm
            AD_RSO_ErmStatus_Norm(temp_ID_KAufbau, Mat_Diskr) = ErmStatus_Norm(Mat_Diskr)
            For Temp = 1 To temp_Prog_Para_RDO_RSO(6)
                AD_RSO_ErmStatus(Temp, temp_ID_KAufbau, Mat_Diskr) = ErmStatus(Temp, Mat_Diskr)
            Next
        Next

        Exit Function

        ''Fehlerbehandlung
Fehlerbehandlung:
        ' Reached only through On Error; the caller treats 1 as a failure.
        AD_RSO_MinerS_ErmKl_Norm = 1

    End Function


    'Modul:      AD_RSO_MinerS_ASP_Norm
    'Quelle:     Ermittlung der Versagenswahrscheinlichkeit
    'Beschrieb:  Ermittlung der Erm-Wahrs. normiert für die Min. Kettenlänge
    Public Shared Function AD_RSO_MinerS_ASP_Norm(ByVal temp_Kl_Erm_act As Integer,
                                                  ByVal temp_ID_KAufbau As Integer,
                                                  ByVal temp_Prob_ID_KAufbau As Integer(,),
                                                  ByVal temp_Prog_Aufbau As Object(,),
                                                  ByVal temp_Aufbau_Sub As Object(,),
                                                  ByVal temp_Prog_Para_BerOpt As Object(),
                                                  ByVal temp_MDB_Daten_Steif As Object(,),
                                                  ByVal temp_MDB_Daten_Ermued As Object(,),
                                                  ByVal temp_MDB_Daten_Kaelte As Object(,),
                                                  ByVal temp_Prog_Para_RDO_RSO As Object(),
                                                  ByVal temp_Prob_Mat_Diskr As Object(,),
                                                  ByVal temp_Prob_Gen_Mat_MasterE As Object(,,),
                                                  ByVal temp_Prob_Gen_Mat_Erm As Object(,,),
                                                  ByVal temp_Para_ncT_TG As Double(,),
                                                  ByVal temp_Para_RDO09_TG As Double(),
                                                  ByVal temp_H_ALK As Object(,,),
                                                  ByVal temp_H_T_ncT As Object(,,),
                                                  ByVal temp_H_T_RDO As Object(,),
                                                  ByVal temp_TOF_zuord As Object(,),
                                                  ByVal temp_Prog_ID As Object(,),
                                                  ByVal temp_Anzahl_Diskr_Erm As Integer,
                                                  ByVal temp_Prog_Daten_Ber As Object(,,),
                                                  ByVal temp_Ber_P_SNr As Integer,
                                                  ByVal temp_SNr_Diskr_Erm As Integer,
                                                  ByVal temp_Mat_Nr_MDB As Integer) As Double


        ' Sums, over every entry of temp_Prog_ID, half of IB/N at design strain plus half of IB/(N
        ' at strain plus the cold increment). IB is an influence value scaled by Norm_IB, and N is
        ' the load-repetition count from the fatigue model. Mode temp_Prog_Para_BerOpt(2) picks
        ' known temperatures (1) or the RDO temperature model (2).
        Dim RSO_Modell_Kl_dE As Double, Mat_Nr_Master_ID_KAufbau As Integer

        'Performance
        Dim RSO_IB_Modell As Double
        Dim RSO_Modell_Jahr_AP As Double() = New Double(2) {}
        Dim TOF_Aktiv As Double, Temp As Double
        Dim Mat_Nr_TOF_Aktiv As Integer, Mat_Nr As Integer, T_Oberflaeche As Double
        Dim RDO09_aktiv As Double, RDO09_dE As Double
        Dim Temp_ncT_Aktiv As Double
        Dim ErmParaRDO As Double() = New Double(6) {}
        Dim MBA As Double, MBdE As Double, RSO_Modell_Summe As Double
        Dim SDicke As Double, Z As Double() = New Double(2) {}, Z_ModBild As Double() = New Double(2) {}
        Dim delta_h As Double
        Dim Norm_IB As Long = 100000
        Dim G_RDO_Aktiv As Double

        ' Selects the material variant that this build ID uses for the discretized layer.
        Mat_Nr_Master_ID_KAufbau = temp_Prob_ID_KAufbau(temp_ID_KAufbau, temp_SNr_Diskr_Erm)

        For Temp = 1 To temp_Prog_ID(0, 0)

            If temp_Prog_Para_BerOpt(2) = 1 Then
                'Bei ncT --> Temperatur ist bekannt
                TOF_Aktiv = temp_Prog_ID(Temp, 2)
                T_Oberflaeche = temp_Prog_ID(Temp, 3)

                If temp_Prog_Para_BerOpt(13) = 1 Then
                    'Wenn O-Diagnose/Prüfung einrechnen
                    Mat_Nr_TOF_Aktiv = temp_Prog_ID(Temp, 4)
                    ' When inspection is included and the table entry is 0, the entry is skipped
                    ' entirely and adds nothing to the sum.
                    If temp_H_T_ncT(temp_Prog_Para_BerOpt(4), TOF_Aktiv, temp_TOF_zuord(Mat_Nr_TOF_Aktiv, 2)) = 0 Then
                        RSO_Modell_Kl_dE = 0
                        Continue For
                    End If
                End If
            End If

            If temp_Prog_Para_BerOpt(2) = 2 Then
                'Bei RDO --> Temperatur ist unbekannt
                RDO09_aktiv = temp_Prog_ID(Temp, 2)
                T_Oberflaeche = temp_Prog_ID(Temp, 3)
            End If

            ' Column 1 of temp_Prog_ID gives the row used in temp_H_ALK below.
            Mat_Nr = temp_Prog_ID(Temp, 1)

            'Hier mit segmentspez. SIFO-Code

            If temp_Ber_P_SNr = 1 Then
                ' Depth to the middle of the layer: half the thickness (column 4) for the top
                ' layer. Otherwise the previous layer's column 5 is added, e.g. 120 + 80 / 2 =
                ' 160.
                SDicke = temp_Aufbau_Sub(temp_Ber_P_SNr, 4) / 2
            Else
                SDicke = temp_Aufbau_Sub(temp_Ber_P_SNr - 1, 5) + temp_Aufbau_Sub(temp_Ber_P_SNr, 4) / 2
            End If

            If temp_Prog_Para_BerOpt(2) = 1 Then
                ' Only in mode 1 is the depth divided by 10 (160 becomes 16) and capped at 35 for
                ' Func_T_ncT; mode 2 passes the undivided depth to Func_T_RDO.
                SDicke = SDicke / 10
                If SDicke > 35 Then
                    Temp_ncT_Aktiv = Func_T_ncT(TOF_Aktiv, T_Oberflaeche, 35, temp_Para_ncT_TG)
                Else
                    Temp_ncT_Aktiv = Func_T_ncT(TOF_Aktiv, T_Oberflaeche, SDicke, temp_Para_ncT_TG)
                End If
                ' The temperature is floored at -20, the same temperature used for the reference
                ' modulus MBA below.
                If Temp_ncT_Aktiv < -20 Then
                    Temp_ncT_Aktiv = -20
                End If
            End If
            If temp_Prog_Para_BerOpt(2) = 2 Then
                Temp_ncT_Aktiv = Func_T_RDO(temp_Para_RDO09_TG(RDO09_aktiv), T_Oberflaeche, SDicke)
            End If
            G_RDO_Aktiv = temp_Prog_Daten_Ber(temp_ID_KAufbau, Temp, 1)
            ' A nonpositive strain value contributes 0, which also keeps Math.Log10 below from
            ' receiving a nonpositive argument.
            If G_RDO_Aktiv <= 0 Then
                RSO_Modell_Kl_dE = 0
            Else
                'Ermittlung der Versagens-Erm-Wahr. im Entwurf
                If temp_Prog_Para_BerOpt(10) = 0 Then
                    ' MBdE is the modulus at the layer temperature, and MBA is the modulus at -20.
                    ' Both are read for the variant chosen above.
                    MBdE = E_Modul_ASP_prob(temp_SNr_Diskr_Erm, Temp_ncT_Aktiv, temp_Prog_Para_BerOpt(8), Mat_Nr_Master_ID_KAufbau, temp_Mat_Nr_MDB, temp_MDB_Daten_Steif, temp_Prob_Mat_Diskr, temp_Prob_Gen_Mat_MasterE)
                    MBA = E_Modul_ASP_prob(temp_SNr_Diskr_Erm, -20, temp_Prog_Para_BerOpt(8), Mat_Nr_Master_ID_KAufbau, temp_Mat_Nr_MDB, temp_MDB_Daten_Steif, temp_Prob_Mat_Diskr, temp_Prob_Gen_Mat_MasterE)
                    ' A cold increment delta_h is added only below 5 degrees, and only when option
                    ' 10 is 0.
                    If Temp_ncT_Aktiv < 5 Then
                        Dim Kaelte_vorh As Integer, Gew_Kaelte As Double() = New Double(5) {}
                        Kaelte_vorh = 0
                        For i = 1 To 5
                            Gew_Kaelte(i) = temp_MDB_Daten_Kaelte(temp_Mat_Nr_MDB, i + 2)
                            Kaelte_vorh += Gew_Kaelte(i)
                        Next
                        ' The five flag-like columns are summed. Only a total of exactly 5 selects
                        ' Sigma_kryo; any other total treats columns 3 to 7 as coefficients of a
                        ' quartic in temperature.
                        If Kaelte_vorh = 5 Then
                            delta_h = Sigma_kryo(MBA, Temp_ncT_Aktiv) / MBdE * 1000
                        Else
                            ' For example, at -10 this evaluates c3*10000 - c4*1000 + c5*100 -
                            ' c6*10 + c7, then divides by MBdE and multiplies by 1000.
                            delta_h = (temp_MDB_Daten_Kaelte(temp_Mat_Nr_MDB, 3) * Temp_ncT_Aktiv ^ 4 + temp_MDB_Daten_Kaelte(temp_Mat_Nr_MDB, 4) * Temp_ncT_Aktiv ^ 3 + temp_MDB_Daten_Kaelte(temp_Mat_Nr_MDB, 5) * Temp_ncT_Aktiv ^ 2 + temp_MDB_Daten_Kaelte(temp_Mat_Nr_MDB, 6) * Temp_ncT_Aktiv + temp_MDB_Daten_Kaelte(temp_Mat_Nr_MDB, 7)) / MBdE * 1000
                        End If
                    Else
                        delta_h = 0
                    End If
                Else
                    delta_h = 0
                End If

                ' A negative column 3 is read as the slope, with column 4 as the intercept.
                ' Otherwise column 3 is a positive constant whose log10 becomes the intercept, and
                ' column 4 is the slope.
                If temp_MDB_Daten_Ermued(temp_Mat_Nr_MDB, 3) < 0 Then
                    ErmParaRDO(1) = temp_MDB_Daten_Ermued(temp_Mat_Nr_MDB, 3)
                    ErmParaRDO(2) = temp_MDB_Daten_Ermued(temp_Mat_Nr_MDB, 4)
                Else
                    ErmParaRDO(2) = Math.Log10(temp_MDB_Daten_Ermued(temp_Mat_Nr_MDB, 3))
                    ErmParaRDO(1) = temp_MDB_Daten_Ermued(temp_Mat_Nr_MDB, 4)
                End If

                'Berechnung G_RDO bei ASP und dE

                If G_RDO_Aktiv > 0 Then

                    ' For a layer discretized into more than one class, N_Erm_prob fills Z_ModBild
                    ' from the two log strains (Z(0) is their count) for class temp_Kl_Erm_act.
                    If temp_Prob_Mat_Diskr(temp_SNr_Diskr_Erm, 6) = 1 AndAlso temp_Prob_Mat_Diskr(temp_SNr_Diskr_Erm, 7) <> 1 Then
                        Z(0) = 2
                        Z(1) = Math.Log10(G_RDO_Aktiv)
                        Z(2) = Math.Log10(G_RDO_Aktiv + delta_h)

                        N_Erm_prob(Z, temp_Prob_Gen_Mat_Erm, temp_SNr_Diskr_Erm, ErmParaRDO, temp_Kl_Erm_act, Z_ModBild)

                        ' For example, a slope of -4, an intercept of 20 and a strain of 100 give
                        ' Z = 2 and Z_ModBild = 12. N is then the parameter ratio times 10^12.
                        RSO_Modell_Jahr_AP(1) = temp_Prog_Para_RDO_RSO(2) / temp_Prog_Para_RDO_RSO(1) * 10 ^ Z_ModBild(1)
                        RSO_Modell_Jahr_AP(2) = temp_Prog_Para_RDO_RSO(2) / temp_Prog_Para_RDO_RSO(1) * 10 ^ Z_ModBild(2)

                    Else
                        Z(1) = Math.Log10(G_RDO_Aktiv)
                        Z(2) = Math.Log10(G_RDO_Aktiv + delta_h)
                        ' Without discretization the fatigue line is applied directly in log
                        ' space.
                        Z_ModBild(1) = ErmParaRDO(1) * Z(1) + ErmParaRDO(2)
                        Z_ModBild(2) = ErmParaRDO(1) * Z(2) + ErmParaRDO(2)

                        RSO_Modell_Jahr_AP(1) = temp_Prog_Para_RDO_RSO(2) / temp_Prog_Para_RDO_RSO(1) * 10 ^ Z_ModBild(1)
                        RSO_Modell_Jahr_AP(2) = temp_Prog_Para_RDO_RSO(2) / temp_Prog_Para_RDO_RSO(1) * 10 ^ Z_ModBild(2)
                    End If
                Else
                    RSO_Modell_Kl_dE = 0
                    Continue For
                End If

                'Normierung auf 1
                If temp_Prog_Para_BerOpt(2) = 1 Then
                    'Berechnung Punkt2 Norm.WK
                    RDO09_dE = 1
                    ' Row 0 of the ncT table holds the lag values as headers. The column is
                    ' found by exact equality with T_Oberflaeche.
                    While T_Oberflaeche <> temp_H_T_ncT(temp_Prog_Para_BerOpt(4), 0, RDO09_dE)
                        RDO09_dE += 1
                    End While
                    ' IB = 100000 * ALK factor * temperature factor. In mode 1 the column is
                    ' located by surface temperature; in mode 2 it comes from the RDO row.
                    RSO_IB_Modell = Norm_IB * temp_H_ALK(temp_Prog_Para_BerOpt(6), Mat_Nr, 2) *
                                    temp_H_T_ncT(temp_Prog_Para_BerOpt(4), TOF_Aktiv, RDO09_dE)
                End If

                If temp_Prog_Para_BerOpt(2) = 2 Then
                    'Berechnung Punkt2 Norm.WK
                    RSO_IB_Modell = Norm_IB * temp_H_ALK(temp_Prog_Para_BerOpt(6), Mat_Nr, 2) *
                                    temp_H_T_RDO(temp_Prog_Para_BerOpt(4), RDO09_aktiv)
                End If

                'Berechnung Norm.WK
                RSO_Modell_Kl_dE = 0.5 * RSO_IB_Modell / RSO_Modell_Jahr_AP(1) + 0.5 * RSO_IB_Modell / RSO_Modell_Jahr_AP(2)
            End If
            ' Skipped entries leave the sum unchanged; entries with nonpositive strain add 0.
            RSO_Modell_Summe += RSO_Modell_Kl_dE
        Next
        Return RSO_Modell_Summe

    End Function


    'Modul:      AD_RSO_MinerS_ErmKl_Jahr
    'Quelle:     Ermittlung der Versagenswahrscheinlichkeit
    'Beschrieb:  Kumulieren der Versagenswahrscheinlichkeiten
    Public Shared Function AD_RSO_MinerS_ErmKl_Jahr(ByVal temp_Kl_Erm_act As Integer,
                                                    ByVal temp_DTV_variabel As Object(,),
                                                    ByVal temp_Prog_Para_RDO_RSO As Object(),
                                                    ByVal temp_Prog_Para_VB As Object(),
                                                    ByVal temp_ErmStatus_Norm As Double()) As Double()

        'Performance
        Dim Anz_Berechnung_Erm_Kl_Prg As Integer = temp_Prog_Para_RDO_RSO(6)
        ' Builds a per-year series: traffic is accumulated year by year, divided by Norm_IB and
        ' multiplied by this class's norm. Because ASP_Norm multiplied by the same 100000, the
        ' factor cancels. A value reaching 1 marks the year as activated in AD_RSO_AusfW.
        Dim Ermued_Masch_VB_kl_Jahr(Anz_Berechnung_Erm_Kl_Prg) As Double
        Dim Ges_Ber_Masch As Double
        Dim Gleich_Masch_VB_A(Anz_Berechnung_Erm_Kl_Prg) As Double
        Dim alpha_k As Double, beta_k As Double, N_akt As Double, dNdt_k As Double
        Dim j_k As Double, Wert_k As Double
        Dim LVuL_Prufen(Anz_Berechnung_Erm_Kl_Prg) As Double
        Dim Norm_IB As Long = 100000

        ' These defaults from temp_Prog_Para_VB apply only when no variable traffic table is
        ' supplied.
        alpha_k = temp_Prog_Para_VB(2)
        beta_k = temp_Prog_Para_VB(3)
        N_akt = temp_Prog_Para_VB(4)
        dNdt_k = temp_Prog_Para_VB(5)
        j_k = temp_Prog_Para_VB(6)
        Wert_k = temp_Prog_Para_VB(1)

        For i = 1 To Anz_Berechnung_Erm_Kl_Prg
            ' A variable table with rows gives, per year, the daily volume (column 1) and the four
            ' factors (columns 2 to 5).
            If temp_DTV_variabel(0, 0) > 0 Then
                If i <= temp_DTV_variabel(0, 0) Then
                    Gleich_Masch_VB_A(i) = temp_DTV_variabel(i, 1)
                    alpha_k = temp_DTV_variabel(i, 2)
                    beta_k = temp_DTV_variabel(i, 3)
                    N_akt = temp_DTV_variabel(i, 4)
                    dNdt_k = temp_DTV_variabel(i, 5)
                Else
                    ' Years beyond the table's last row reuse that last row unchanged.
                    Gleich_Masch_VB_A(i) = temp_DTV_variabel(temp_DTV_variabel(0, 0), 1)
                    alpha_k = temp_DTV_variabel(temp_DTV_variabel(0, 0), 2)
                    beta_k = temp_DTV_variabel(temp_DTV_variabel(0, 0), 3)
                    N_akt = temp_DTV_variabel(temp_DTV_variabel(0, 0), 4)
                    dNdt_k = temp_DTV_variabel(temp_DTV_variabel(0, 0), 5)
                End If
                Ermued_Masch_VB_kl_Jahr(i) = Gleich_Masch_VB_A(i) * alpha_k * beta_k * N_akt * dNdt_k * 365
            Else
                ' With option 7 = 1, growth applies already in year 1. For example, 1000 at 2%
                ' gives 1020, then 1040.4; otherwise it gives 1000, then 1020.
                If temp_Prog_Para_VB(7) = 1 Then
                    If i = 1 Then
                        Gleich_Masch_VB_A(i) = Wert_k * (1 + j_k)
                    Else
                        Gleich_Masch_VB_A(i) = (Gleich_Masch_VB_A(i - 1) * (1 + j_k))
                    End If
                Else
                    If i > 1 Then
                        Gleich_Masch_VB_A(i) = Gleich_Masch_VB_A(i - 1) * (1 + j_k)
                    Else
                        Gleich_Masch_VB_A(i) = Wert_k
                    End If
                End If

                ' Yearly load = daily volume * alpha * beta * N * dNdt * 365.
                Ermued_Masch_VB_kl_Jahr(i) = Gleich_Masch_VB_A(i) * alpha_k * beta_k * N_akt * dNdt_k * 365
            End If


            Ges_Ber_Masch = Ges_Ber_Masch + Ermued_Masch_VB_kl_Jahr(i)
            ' The series is cumulative. For example, a running total of 2,000,000 with a norm of
            ' 0.75 gives 20 * 0.75 = 15.
            LVuL_Prufen(i) = Ges_Ber_Masch / Norm_IB * temp_ErmStatus_Norm(temp_Kl_Erm_act)
        Next
        ' Element 0 stays 0; years run from 1 to temp_Prog_Para_RDO_RSO(6).
        Return LVuL_Prufen

    End Function


    'Programmierung für Wiederholungsuntersuchungen
    Public Shared Sub AD_RSO_AusfW(ByVal temp_Prob_ErmStatus As Double(,,),
                                   ByVal temp_Prog_Aufbau As Object(,),
                                   ByVal temp_Prob_ID_KAufbau As Integer(,),
                                   ByVal temp_Prob_Mat_Diskr As Object(,),
                                   ByVal temp_Prog_Para_RDO_RSO As Object(),
                                   ByVal temp_Prob_Gen_Mat_MasterE As Object(,,),
                                   ByVal temp_Prob_Gen_Aufbau As Object(,,),
                                   ByVal temp_Prob_Gen_Mat_Erm As Object(,,),
                                   ByRef temp_Prob_AusfW As Double(,,),
                                   ByRef temp_Prob_AusfWGes As Double(),
                                   ByRef temp_Error As Integer)

        'Einlesen der Aufbauten, bzw. der einzelnen Materialien des Aufbaus
        Dim Anzahl_Diskr_Erm As Integer
        ' Converts the activation series into probabilities. The probability of each build ID is
        ' the build's own weight times the weight of every layer variant it uses. That probability
        ' is then multiplied by the class weight and counted in each year where the cumulative
        ' value reached 1.
        Dim Aufbau_Oberflaechen_ID(temp_Prog_Aufbau(0, 0) - 1) As Double
        Dim Mat_Nr_Aufbau_Ii As Double
        Dim Aufbau_ID(temp_Prog_Aufbau(0, 0) - 1) As Integer
        Dim Mat_Nr_Aufbau As Integer, Mat_Nr_Diskr As Integer, Mat_Nr_Starter As Integer, AktSw As Integer
        Dim AusfWahr As Double, ErmStatus As Double, AP_Kl As Double
        Dim Anz_Erm_Kl_Prg As Integer
        Dim Anz_ID_KAufbau As Long = temp_Prob_ID_KAufbau(0, 0)

        ''Bestimmung der Mat.-Nr. des Starters
        Mat_Nr_Starter = temp_Prob_ErmStatus(1, 0, 0)
        ' Header cells written by AD_RSO_Erm_Status: (1,0,0) holds the layer whose classes are
        ' weighted, and (0,0,1) holds the class count.
        Anzahl_Diskr_Erm = temp_Prob_ErmStatus(0, 0, 1)
        Anz_Erm_Kl_Prg = temp_Prog_Para_RDO_RSO(6)

        ' ReDim replaces the caller's arrays with zeroed ones, so totals accumulate from 0 on
        ' every call.
        ReDim temp_Prob_AusfW(Anz_Erm_Kl_Prg, Anz_ID_KAufbau, Anzahl_Diskr_Erm)
        ' After the loop, element 0 of the total array is set to the year count as a header.
        ReDim temp_Prob_AusfWGes(Anz_Erm_Kl_Prg)

        For ii As Long = 1 To Anz_ID_KAufbau
            'Materialbelegung der ID
            Mat_Nr_Aufbau = temp_Prob_ID_KAufbau(ii, temp_Prog_Aufbau(0, 0))

            ' Starts from the generated build's weight, stored at (build, 0, 0).
            AP_Kl = temp_Prob_Gen_Aufbau(Mat_Nr_Aufbau, 0, 0)

            ' Multiplies in the weight of the variant chosen for each layer except the last
            ' column, which holds the build number. For example, 0.2 * 0.5 * 0.4 = 0.04.
            For i = 1 To temp_Prog_Aufbau(0, 0) - 1
                Aufbau_ID(i) = temp_Prob_ID_KAufbau(ii, i)
                Aufbau_Oberflaechen_ID(i) = temp_Prob_Gen_Mat_MasterE(i, 1, Aufbau_ID(i))
                AP_Kl = AP_Kl * Aufbau_Oberflaechen_ID(i)
            Next

            ' Each class adds its weight from temp_Prob_Gen_Mat_Erm, e.g. 0.04 * 0.25 = 0.01 for a
            ' class with weight 0.25.
            For Mat_Nr_Diskr = 1 To Anzahl_Diskr_Erm
                'Materialnummer werden die Erm-Wahr. von Temp_ErmStatus entnommen
                Mat_Nr_Aufbau_Ii = temp_Prob_Gen_Mat_Erm(Mat_Nr_Starter, 1, Mat_Nr_Diskr)

                For Temp = 1 To Anz_Erm_Kl_Prg

                    ' A year counts only once the cumulative value is at least 1; earlier years
                    ' add 0.
                    If temp_Prob_ErmStatus(Temp, ii, Mat_Nr_Diskr) >= 1 Then
                        AktSw = 1
                        ErmStatus = AP_Kl * Mat_Nr_Aufbau_Ii
                    Else
                        AktSw = 0
                        ErmStatus = 0
                    End If

                    AusfWahr = AktSw * ErmStatus
                    temp_Prob_AusfW(Temp, ii, Mat_Nr_Diskr) = AusfWahr
                    temp_Prob_AusfWGes(Temp) = temp_Prob_AusfWGes(Temp) + AusfWahr
                Next
            Next
            ' Progress is updated once per build ID, reaching 100 at the last one.
            AD_RSO_Erm_Progress = ii / Anz_ID_KAufbau * 100
        Next
        'Erm_Wahr Ges
        temp_Prob_AusfWGes(0) = Anz_Erm_Kl_Prg
    End Sub

End Class
