' Drives the asphalt variant of the pavement check. It runs the multilayer tool to get stresses
' per computation point, then evaluates fatigue and the cost for each point. It can repeatedly
' thicken the deepest ATS layer until the worst fatigue value meets a limit, derives a minimum
' thickness from form selections, and prepares print data. The routines share data only through
' module-level arrays (Prog_*, MLT_*, ZALDETEC_*), so call order matters. The stress step must
' fill Prog_Daten_Ber before the fatigue step reads it, and each thickness pass rewrites
' Prog_Aufbau and Prog_BerPunkte before rerunning both steps and the file outputs.
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Mod_4
Imports AD_0.Func_2
Imports AD_MLT
Imports AD_MLT.AD_MLT_DET
Imports AD_DatVerw
Imports DALRODOR
Imports AD_Modell
Imports AD_Print


Module QUADAVAN_Asphalt_Ber

    ''' <summary>
    ''' Runs the multilayer tool and moves its results into the Prog arrays. Element (0, 0, 0) holds
    ''' the number of BK-TuE combinations. A second pass for HGT fills only
    ''' Prog_Daten_Ber_HGT.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Berechnung_Beanspruchungen_thread()

        ' Integer initialised from False, i.e. 0, so the first pass runs without HGT.
        Dim temp_HGT As Integer = False
        ' ----------------------------------------------------------------------------------------------
        ' Multilayertool initiieren
        AD_MLT.AD_MLT_DET.AD_MLT_det(Prog_Aufbau, Prog_Para_KontaktSp, Prog_BerPunkte, Prog_SModul_MDB, temp_HGT, Prog_Para_BerOpt,
                              MDB_Daten_Steif, Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, Prog_TOF_zuord, Prog_ID)

        ' BK - TuE - Kombinationen zu berechnen
        Dim temp_BK_anzahl As Long = MLT_Daten_Ber(0, 0, 0)

        ' In Datenfeldern speichern
        ReDim Prog_Daten_Ber(temp_BK_anzahl, Prog_BerPunkte(0, 0), 20)
        Prog_Daten_Ber(0, 0, 0) = MLT_Daten_Ber(0, 0, 0)
        ' Array assignment copies the reference, so Prog_Daten_Ber now uses MLT_Daten_Ber's array
        ' and bounds. The ReDim of MLT_Daten_Ber below allocates a new array, which is why the
        ' results survive the de-initialisation.
        Prog_Daten_Ber = MLT_Daten_Ber

        ' MLT_Daten_Ber_TuE is not re-dimensioned in this pass, so both names share the array
        ' until the HGT pass gives MLT_Daten_Ber_TuE a new one.
        Prog_Daten_Ber_TuE = MLT_Daten_Ber_TuE

        ' Extras
        ReDim Prog_Daten_Ber_Extra(temp_BK_anzahl, Prog_BerPunkte(0, 0), 21)
        ' Same reference hand-over for the extra results; the shape then comes from
        ' MLT_Daten_Ber_extra.
        Prog_Daten_Ber_Extra = MLT_Daten_Ber_extra

        ' Felder de - initialisieren
        ReDim MLT_Daten_Ber(0, 0, 0)
        ' Shrinking the tool arrays to single cells drops their data while the Prog names keep the
        ' results.
        ReDim MLT_Daten_Ber_10t(0, 0, 0)

        ReDim MLT_Daten_Ber_extra(0, 0, 0)
        ReDim MLT_Daten_Ber_extra_10t(0, 0, 0)

        ' bei HGT - berechnen
        If Prog_BerPunkte(0, 2) = 1 Then
            ' Prog_BerPunkte(0, 2) = 1 flags an HGT run, and the tool is called again with the
            ' flag set.
            temp_HGT = 1

            ' ----------------------------------------------------------------------------------------------
            ' Multilayertool initiieren
            AD_MLT.AD_MLT_DET.AD_MLT_det(Prog_Aufbau, Prog_Para_KontaktSp, Prog_BerPunkte, Prog_SModul_MDB, temp_HGT, Prog_Para_BerOpt,
                                  MDB_Daten_Steif, Para_ncT_TG, Para_RDO09_TG, H_ALK, H_T_ncT, H_T_RDO, Prog_TOF_zuord, Prog_ID)

            ' BK - TuE - Kombinationen zu berechnen
            Dim temp_BK_anzahl_HGT As Long = MLT_Daten_Ber(0, 0, 0)

            ' In Datenfeldern speichern
            ReDim Prog_Daten_Ber_HGT(temp_BK_anzahl_HGT, Prog_BerPunkte(0, 0), 20)
            Prog_Daten_Ber_HGT(0, 0, 0) = MLT_Daten_Ber(0, 0, 0)
            ' Reference hand-over as in the first pass; the ReDim below detaches MLT_Daten_Ber
            ' again.
            Prog_Daten_Ber_HGT = MLT_Daten_Ber

            ' Felder de - initialisieren
            ReDim MLT_Daten_Ber(0, 0, 0)
            ReDim MLT_Daten_Ber_TuE(1, 1, 1, 1)
        End If

    End Sub

    ''' <summary>
    ''' Runs the fatigue evaluation on the stored stress arrays and then the cost for each
    ''' computation point. It must follow QUADAVAN_Asphalt_Berechnung_Beanspruchungen_thread, whose
    ''' Prog_Daten_Ber* arrays are its input.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Erm_Thread()

        Dim Local_Error As Integer

        ' ----------------------------------------------------------------------------------------------
        ' Asphalt - Berechnung durchführen
        QUADAVAN_Erm.QUADAVAN_NZ_berechnen(Prog_Daten_Ber, Prog_Daten_Ber_Extra, Prog_Daten_Ber_HGT, Prog_DTV_variabel, Prog_Para_VB, H_ALK, H_T_ncT, H_T_RDO, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte,
                                       Prog_Para_RDO_RSO, Prog_Para_BerOpt, Prog_BerPunkte, Prog_RDO_Erg, Local_Error)

        ' Prog_Error takes only the fatigue step's code. Local_Error is reused by the cost calls
        ' afterwards, and those calls do not change Prog_Error.
        Prog_Error = Local_Error

        ' geschätzte Kosten des Aufbaus je Nachweispunkt (wie im Variantenvergleich)
        If Local_Error = 0 Then
            ' Points are numbered 1 to Prog_BerPunkte(0, 0); each call receives column 3 of row 0
            ' of Prog_RDO_Erg for point i.
            For i = 1 To Prog_BerPunkte(0, 0)
                Func_KAufbau_Kosten(Prog_Aufbau, Prog_RDO_Erg(0, i, 3), Local_Error, MDB_Daten_Kosten, MDB_Daten_Steif)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Asks for a maximum fatigue status and starts the automatic thickness adjustment. This
    ''' happens only when row 0 of Prog_RDO_Erg has some point with column 1 above zero and some
    ''' point with column 2 above zero, not necessarily the same point. Errors here or raised by the
    ''' adjustment end at Error_raus and show a message.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Schichtdickenanpassung_manuell()

        Dim temp_i As Integer
        Dim temp_j As Integer
        Dim temp_form As New F_RDO_Asphalt_SDicke_anpassen_

        On Error GoTo Error_raus

        ' With no computation points the routine does nothing.
        If Prog_BerPunkte(0, 0) <> 0 Then
            temp_i = 0
            temp_j = 0

            For i = 1 To Prog_BerPunkte(0, 0)

                If Prog_RDO_Erg(0, i, 1) > 0 Then
                    temp_i = 1
                End If
                If Prog_RDO_Erg(0, i, 2) > 0 Then
                    temp_j = 1
                End If

            Next

            ' mit OK bestätigen - wenn es Ermüdung gibt bei pos. + negativ
            ' Dialog für Bestätigung öffnen

            If (temp_j <> 0) And (temp_i = 1) Then
                ' Cleared before the dialog opens so that only a value set while it is open can
                ' trigger the adjustment; any value other than 1 skips it.
                Prog_Abfrage = 0
                temp_form.TextBox.Text = ("Mit OK wird eine Schichtdickenanpassung der Asphalttragschicht durchgeführt! " & "Bitte den maximal erlaubten Ermüdungsstatus angeben! ")
                Prog_Abfrage = 0
                temp_form.ShowDialog()

                ' wenn temp_Abfrage = - 1 - keine Anpassung

                If Prog_Abfrage = 1 Then
                    Dim temp_maxErmStatus As Integer
                    ' Implicit String-to-Integer conversion; text that is not a number raises an
                    ' error that is caught at Error_raus.
                    temp_maxErmStatus = temp_form.TextBox_ErmStatus.Text

                    ' The limit is stored in slot 7 of the parameter array and is also passed
                    ' directly.
                    Prog_Para_RDO_RSO(7) = temp_maxErmStatus

                    temp_form.Close()

                    ' Aufruf der Schichdicken - Anpassung

                    QUADAVAN_Asphalt_Schichtdickenanpassung(1, temp_maxErmStatus)

                End If
            End If
        End If


Error_raus:
        ' Normal completion also falls through to this label; Err.Number is 0 then, so no message
        ' appears.
        If Err.Number <> 0 Then
            MsgBox("Fehler bei der Schichtdickenanpassung: " & Err.Description)
        End If

    End Sub

    ''' <summary>
    ''' Repeats +10 thickness steps on the deepest ATS layer, each followed by a full recalculation.
    ''' It stops when the largest column 5 value in row Prog_Para_RDO_RSO(6) of Prog_RDO_Erg is at
    ''' most temp_maxErmStatus, or after 50 passes. Each pass rebuilds the model and points from
    ''' copies taken at the start, so the added thickness is cumulative (pass k adds k*10) and not
    ''' compounded. Errors close the progress form and are raised again to the caller.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Schichtdickenanpassung(ByVal temp_index As Integer, ByVal temp_maxErmStatus As Integer)


        ' nutzt die Schichtdicken - Anpassung ohne Nachfrage
        ' Vorgehensweise
        ' automatische Anpassung bis es keine Ermüdung mehr gibt -
        ' während der Anpassung auf die Ausgangsdicken zurücksetzen

        ' Progress Bar anzeigen - wegen der Zeitdauer
        Dim temp_form As New AD_0.F_AD_ProgressBar_
        Dim i As Integer
        Dim temp_cc As Integer = 0

        On Error GoTo Ausgabe_fehler

        temp_form.Label_ProgBar.Text = ("Anpassung Schichtdicke")
        temp_form.ProgBar.Value = 0
        temp_form.Show()
        ' Lets the progress form paint before the long, blocking loop.
        Application.DoEvents()


        Dim temp_Typ_sbl As String

        Dim temp_Aufbau(1, 7) As Object
        Dim temp_anz_schichten As Integer

        ' The first pass counts runs of consecutive rows with the same column 2 value; each run
        ' becomes one layer.
        temp_anz_schichten = 1
        temp_Typ_sbl = Prog_Aufbau(1, 2)
        For i = 2 To Prog_Aufbau(0, 0)
            If temp_Typ_sbl <> Prog_Aufbau(i, 2) Then
                temp_anz_schichten = temp_anz_schichten + 1
                temp_Typ_sbl = Prog_Aufbau(i, 2)
            End If
        Next

        ReDim temp_Aufbau(temp_anz_schichten, 7)
        temp_anz_schichten = 1
        temp_Typ_sbl = Prog_Aufbau(1, 2)


        For j = 1 To 7
            temp_Aufbau(1, j) = Prog_Aufbau(1, j)
        Next

        ' A new layer copies columns 2-7 of its first row and gets its layer number in column 1.
        ' Further rows in the run add their column 4 thickness, set column 5 to the running sum
        ' and overwrite column 6. Example: column 2 values A, A, B, C, C with thicknesses 40, 40,
        ' 100, 150, 150 give layers of 80, 100 and 300.
        For i = 2 To Prog_Aufbau(0, 0)
            If temp_Typ_sbl <> Prog_Aufbau(i, 2) Then
                temp_anz_schichten = temp_anz_schichten + 1
                temp_Aufbau(temp_anz_schichten, 1) = temp_anz_schichten

                For j = 2 To 7
                    temp_Aufbau(temp_anz_schichten, j) = Prog_Aufbau(i, j)
                Next

                temp_Typ_sbl = Prog_Aufbau(i, 2)

            Else
                temp_Aufbau(temp_anz_schichten, 4) = temp_Aufbau(temp_anz_schichten, 4) + Prog_Aufbau(i, 4)
                temp_Aufbau(temp_anz_schichten, 5) = temp_Aufbau(temp_anz_schichten, 4)
                temp_Aufbau(temp_anz_schichten, 6) = Prog_Aufbau(i, 6)

            End If
        Next

        ' Column 5 becomes the cumulative bottom depth for layers 2 to n-1; in the example layer 2
        ' ends at 80 + 100 = 180. The last layer is set to 0 just below.
        For i = 2 To (temp_anz_schichten - 1)
            temp_Aufbau(i, 5) = temp_Aufbau(i, 4) + temp_Aufbau(i - 1, 5)
        Next

        temp_Aufbau(temp_anz_schichten, 5) = 0

        temp_Aufbau(0, 0) = temp_anz_schichten
        temp_Aufbau(0, 1) = temp_anz_schichten

        ' Depth to the bottom of the second-to-last layer (180 in the example), kept as the fixed
        ' total for the FSS step.
        Dim temp_Hoehe_Aufbau As Double = temp_Aufbau(temp_Aufbau(0, 0) - 1, 5)

        ' The original points are kept so that each pass shifts them from their starting depths.
        Dim temp_BerPunkte(Prog_BerPunkte(0, 0), 5) As Object
        For i = 1 To Prog_BerPunkte(0, 0)
            For j = 1 To 5
                temp_BerPunkte(i, j) = Prog_BerPunkte(i, j)
            Next
        Next
        temp_BerPunkte(0, 0) = Prog_BerPunkte(0, 0)
        temp_BerPunkte(0, 1) = Prog_BerPunkte(0, 1)
        temp_BerPunkte(0, 2) = Prog_BerPunkte(0, 2)

        ' Iterationsindex - temp_i
        Dim temp_i_ind, temp_row_rso As Integer
        Dim temp_add_Dicke As Integer
        temp_i_ind = 1
        ' Row of Prog_RDO_Erg whose column 5 values are compared with the limit.
        temp_row_rso = Prog_Para_RDO_RSO(6)
        temp_add_Dicke = 0

        ' bei Asphalt die Tragschicht

        Dim temp_Aufbau_Dicke(1, 7) As Object
        Dim temp_BerPunkte_Dicke(1, 5) As Object
        Dim index As Integer  ' letzte Tragschicht im negativen Ermüdungsbereich identifizieren
        Dim index_zeile As Integer
        ' Scans from the bottom, so the deepest ATS layer is chosen. If none exists, index_zeile
        ' stays 0 and no layer receives the added thickness.
        For index = temp_Aufbau(0, 0) To 1 Step -1
            If temp_Aufbau(index, 3) = "ATS" Then
                index_zeile = index
                Exit For
            End If
        Next
        ' Sub-layer parameters get default values only while slot 0 is still 0; the model
        ' generator below receives them.
        If Prog_Modell_Para_SubSchichten(0) = 0 Then
            Prog_Modell_Para_SubSchichten(0) = 1
            Prog_Modell_Para_SubSchichten(1) = 10
            Prog_Modell_Para_SubSchichten(2) = 10
            Prog_Modell_Para_SubSchichten(3) = 20
            Prog_Modell_Para_SubSchichten(4) = 0
            Prog_Modell_Para_SubSchichten(5) = 0
            Prog_Modell_Para_SubSchichten(6) = 0
        End If
Ausgabe_negativ:
        ' Pass counter, used for the 50-pass stop condition and for the progress bar.
        temp_cc = temp_cc + 1
        ' Rückverfolgung, wenn die negative Ermüdung größer als die erlaubten Schritt wieder zurück
        Dim temp_Dim_zw(2) As Object
        temp_Dim_zw(1) = Prog_RDO_Erg(temp_row_rso, 1, 5)
        temp_Dim_zw(2) = 1


        ' Takes the largest column 5 value over all points. Example: 0.8, 1.3, 0.9 with a limit of
        ' 1 gives 1.3, so the base gains another 10. A maximum of 1 or less ends the loop without
        ' further change.
        If Prog_BerPunkte(0, 0) > 1 Then
            For i = 1 To Prog_BerPunkte(0, 0)
                If temp_Dim_zw(1) < Prog_RDO_Erg(temp_row_rso, i, 5) Then
                    temp_Dim_zw(1) = Prog_RDO_Erg(temp_row_rso, i, 5)
                    temp_Dim_zw(2) = i
                End If
            Next
        End If
        ' es gibt eine zu große negative Ermüdung - jetzt wird die Schichtdicke der Asphalttragschicht erhöht
        If temp_Dim_zw(1) > temp_maxErmStatus Then
            temp_add_Dicke = temp_add_Dicke + 10
        Else
            temp_i_ind = 0
            GoTo Ausgabe_raus
        End If

        ' es muß der Aufbau angepasst werden ( dazu wird aus den Feldern 
        ' - temp_Aufbau - ein kleinerer Aufbau zusammengesetzt, wenn die Dicken verändert werden. 

        Dim temp_Aufbau_angepasst(temp_Aufbau(0, 0), 7) As Object
        temp_Aufbau_angepasst(0, 0) = temp_Aufbau(0, 0)
        temp_Aufbau_angepasst(0, 1) = temp_Aufbau(0, 0)
        ' Aufbau übergeben 
        ' bis zur ersten Schicht alles übertragen - weil die Untere
        ' nicht verändert wird
        For i = 1 To temp_Aufbau(0, 0)

            ' Both branches copy all seven columns. From the ATS layer downward, the added
            ' thickness is applied and column 5 depths are rebuilt from the layer above, except
            ' for the last layer. Example: an ATS of 100 below depth 40 ends at 140; with 20 added
            ' it ends at 160, and every deeper bottom moves by 20.
            If i < (index_zeile) Then
                ' alle Daten werden vor der ersten Schicht - chronologisch behandelt übernehmen

                For j = 1 To 7
                    temp_Aufbau_angepasst(i, j) = temp_Aufbau(i, j)
                Next
            Else
                ' alle Daten werden nach der ersten Schicht - chronologisch behandelt übernehmen
                For j = 1 To 7
                    temp_Aufbau_angepasst(i, j) = temp_Aufbau(i, j)
                Next

                ' jetzt die Veränderung einbauen
                If i = (index_zeile) Then
                    temp_Aufbau_angepasst(i, 4) = temp_Aufbau_angepasst(i, 4) + temp_add_Dicke
                End If

                If i < temp_Aufbau(0, 0) Then
                    temp_Aufbau_angepasst(i, 5) = temp_Aufbau_angepasst(i - 1, 5) + temp_Aufbau_angepasst(i, 4)
                End If

            End If
        Next

        ' neuen Aufbau erzeugen
        Dim index_bbl As Integer
        index_bbl = 0
        ' If no FSS layer is found, the loop leaves index_bbl at 0 and the block below is skipped.
        For index_bbl = temp_Aufbau_angepasst(0, 0) To 1 Step -1
            If temp_Aufbau_angepasst(index_bbl, 3) = "FSS" Then
                Exit For
            End If
        Next
        If index_bbl > 0 Then
            Dim temp_fssStaerke As Double
            ' FSS absorbs the added thickness so its bottom stays at temp_Hoehe_Aufbau, but it
            ' never becomes thinner than 250. Example: total 700 and a layer above ending at 420
            ' give 280. If that layer ends at 460, the 240 is raised to 250, so FSS ends at 710.
            temp_fssStaerke = temp_Hoehe_Aufbau - temp_Aufbau_angepasst(index_bbl - 1, 5)
            If temp_fssStaerke >= 250 Then
                temp_Aufbau_angepasst(index_bbl, 4) = temp_fssStaerke
                temp_Aufbau_angepasst(index_bbl, 5) = temp_Aufbau_angepasst(index_bbl - 1, 5) + temp_Aufbau_angepasst(index_bbl, 4)
            Else
                temp_fssStaerke = 250
                temp_Aufbau_angepasst(index_bbl, 4) = temp_fssStaerke
                temp_Aufbau_angepasst(index_bbl, 5) = temp_Aufbau_angepasst(index_bbl - 1, 5) + temp_Aufbau_angepasst(index_bbl, 4)
            End If
        End If

        ' Modell neu initiieren

        AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(temp_Aufbau_angepasst, Prog_Aufbau, Prog_Modell_Para_SubSchichten)

        ' The header records the number of merged layers after the model is rebuilt into
        ' Prog_Aufbau, which the point mapping below reads.
        Prog_Aufbau(0, 1) = temp_Aufbau(0, 0)

        ' BerPunkte neu initiieren

        Dim temp_Hoehe_TSS As Double = temp_Aufbau(index_zeile, 5)

        ' Points at or below the unadjusted ATS bottom depth (temp_Hoehe_TSS) are moved down by
        ' temp_add_Dicke and re-linked to a row of Prog_Aufbau. Points above it keep their row and
        ' depth.
        ReDim temp_BerPunkte_Dicke(temp_BerPunkte(0, 0), 5)
        For i = 1 To temp_BerPunkte(0, 0)
            For j = 1 To 5
                temp_BerPunkte_Dicke(i, j) = temp_BerPunkte(i, j)
            Next
        Next

        temp_BerPunkte_Dicke(0, 0) = temp_BerPunkte(0, 0)
        temp_BerPunkte_Dicke(0, 1) = temp_BerPunkte(0, 1)
        temp_BerPunkte_Dicke(0, 2) = temp_BerPunkte(0, 2)

        For i = 1 To temp_BerPunkte(0, 0)
            If temp_BerPunkte(i, 4) >= temp_Hoehe_TSS Then
                temp_BerPunkte_Dicke(i, 4) = temp_BerPunkte_Dicke(i, 4) + temp_add_Dicke
                For j = 1 To Prog_Aufbau(0, 0)
                    ' ASP links to the row whose bottom depth equals the point depth; a point at
                    ' 180 with 20 added links to the row ending at 200.
                    If temp_BerPunkte_Dicke(i, 5) = "ASP" Then
                        If Prog_Aufbau(j, 5) = temp_BerPunkte_Dicke(i, 4) Then
                            temp_BerPunkte_Dicke(i, 1) = j
                        End If
                    End If

                    ' HGT links to the row whose top, the bottom of the row above, equals the
                    ' point depth.
                    If temp_BerPunkte_Dicke(i, 5) = "HGT" Then
                        If Prog_Aufbau(j - 1, 5) = temp_BerPunkte_Dicke(i, 4) Then
                            temp_BerPunkte_Dicke(i, 1) = j
                        End If
                    End If
                    ' Planum always takes the last row and is placed at that row's top.
                    If temp_BerPunkte_Dicke(i, 5) = "Planum" Then
                        If j = Prog_Aufbau(0, 0) Then
                            temp_BerPunkte_Dicke(i, 1) = j
                            temp_BerPunkte_Dicke(i, 4) = Prog_Aufbau(j - 1, 5)
                        End If
                    End If
                    ' SoB on the second-to-last row takes that row whenever its top is at or above
                    ' the point, and moves the point to that top. On other rows the top must match
                    ' exactly.
                    If temp_BerPunkte_Dicke(i, 5) = "SoB" Then
                        If j = (Prog_Aufbau(0, 0) - 1) Then
                            If Prog_Aufbau(j - 1, 5) <= temp_BerPunkte_Dicke(i, 4) Then
                                temp_BerPunkte_Dicke(i, 1) = j
                                temp_BerPunkte_Dicke(i, 4) = Prog_Aufbau(j - 1, 5)
                            End If
                        Else
                            If Prog_Aufbau(j - 1, 5) = temp_BerPunkte_Dicke(i, 4) Then
                                temp_BerPunkte_Dicke(i, 1) = j
                            End If
                        End If
                    End If
                Next
            End If
        Next

        ' Replaces the global points used by the file writers and calculations below.
        Prog_BerPunkte = temp_BerPunkte_Dicke

        ' nach der Änderung - wieder Werte neu berechnen
        Dim temp_Fall As Integer
        temp_Fall = 0

        temp_Fall = 0
        'Asphaltzuordnung und Berechnungspunkte in Datei schreiben
        ' Erstellen der Schichten
        QUADAVAN_DV.RDO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB,
                                      Prog_Para_RDO_RSO, temp_Fall)

        Prog_Tool_Status = 19
        ' ----------------------------------------------------------------------
        ' Moduli MDB anpassen
        DALRODOR_SModul.MDB_SModul_anpassen(temp_Fall, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)

        Prog_Tool_Status = 1

        ' Recalculates stresses and then fatigue; the next limit check reads Prog_RDO_Erg after
        ' these calls.
        QUADAVAN_Asphalt_Berechnung_Beanspruchungen_thread()

        ' Ausgabe Ergebnis - Extras
        QUADAVAN_DV.RDO_A_Beansp_ausgeben(Prog_RDO_RSO_Name, Prog_BerPunkte, Prog_Daten_Ber, Prog_Daten_Ber_HGT, Prog_Para_BerOpt, False)

        QUADAVAN_DV.RDO_A_ID_ausgeben(Prog_RDO_RSO_Name, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Daten_Ber, Prog_Para_BerOpt, Prog_ID)

        ' Ausgabe Ergebnis - Extras Teileinflüsse
        If Prog_Para_BerOpt(14) = 0 Then
            QUADAVAN_DV.RDO_A_TuE_ausgeben(Prog_RDO_RSO_Name, Prog_Daten_Ber_TuE, Prog_Para_BerOpt, Prog_TOF_zuord, Prog_Aufbau)
        End If

        QUADAVAN_Asphalt_Erm_Thread()

        ' Ausgabe Ergebnis - Extras
        QUADAVAN_DV.RDO_A_Erg_ausgeben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, Prog_BerPunkte, Prog_Para_BerOpt, Prog_RDO_Erg)

        ' Percentage of the 50-pass cap; pass 10 shows 20.
        temp_form.ProgBar.Value = CInt((((temp_cc / 50) * 100)))
        Application.DoEvents()


        ' temp_i_ind is only reset before the jump at the limit check, so the loop ends once
        ' the largest fatigue value is within temp_maxErmStatus or after 50 passes.
        If temp_i_ind = 1 And temp_cc < 50 Then
            GoTo Ausgabe_negativ
        End If

Ausgabe_raus:
        temp_form.Close()
        Exit Sub

Ausgabe_fehler:
        temp_form.Close()
        ' Re-raised after the form is closed; the manual entry point catches it and shows a
        ' message.
        Err.Raise(Err.Number, Err.Source, Err.Description)

    End Sub

    ''' <summary>
    ''' Sets a base thickness from the two selections and shows it, then adds five values read from
    ''' text boxes and shows the sum as the minimum thickness. Combinations not listed, or an empty
    ''' selection, give a base of 0.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_RStO_MDicke_fsOB_berechnen(ByVal F_RDO_Asphalt As F_RDO_Asphalt_main_)

        Dim temp_BKL As String = ""
        Dim temp_FEK As String = ""

        If F_RDO_Asphalt.RStO_Combo_BKL.SelectedIndex <> -1 Then
            temp_BKL = F_RDO_Asphalt.RStO_Combo_BKL.SelectedItem
        End If
        If F_RDO_Asphalt.RStO_Combo_FEK.SelectedIndex <> -1 Then
            temp_FEK = F_RDO_Asphalt.RStO_Combo_FEK.SelectedItem
        End If

        Dim temp_Min_Dicke As Integer = 0
        Dim temp_first As Integer = 0

        If Not temp_BKL = "" And Not temp_FEK = "" Then

            If temp_FEK = "F2" Then

                If temp_BKL = "BK100" Or temp_BKL = "BK32" Or temp_BKL = "BK10" Then
                    temp_Min_Dicke = 55
                End If

                If temp_BKL = "BK3,2" Or temp_BKL = "BK1,8" Or temp_BKL = "BK1,0" Then
                    temp_Min_Dicke = 50
                End If

                If temp_BKL = "BK0,3" Then
                    temp_Min_Dicke = 40
                End If

            End If

            If temp_FEK = "F3" Then

                If temp_BKL = "BK100" Or temp_BKL = "BK32" Or temp_BKL = "BK10" Then
                    temp_Min_Dicke = 65
                End If

                If temp_BKL = "BK3,2" Or temp_BKL = "BK1,8" Or temp_BKL = "BK1,0" Then
                    temp_Min_Dicke = 60
                End If

                If temp_BKL = "BK0,3" Then
                    temp_Min_Dicke = 50
                End If

            End If

        End If

        F_RDO_Asphalt.RStO_txt_ADicke.Text = temp_Min_Dicke

        Dim temp_Aufbau(5) As Integer

        temp_Aufbau(1) = Str2Val(F_RDO_Asphalt.RStO_txt_FZone_Wert.Text)
        temp_Aufbau(2) = Str2Val(F_RDO_Asphalt.RStO_txt_Grad_Wert.Text)
        temp_Aufbau(3) = Str2Val(F_RDO_Asphalt.RStO_txt_Rand_Wert.Text)
        temp_Aufbau(4) = Str2Val(F_RDO_Asphalt.RStO_txt_Wasser_Wert.Text)
        temp_Aufbau(5) = Str2Val(F_RDO_Asphalt.RStO_txt_KlimaU_Wert.Text)

        temp_Aufbau(0) = 0
        For i = 1 To 5
            temp_Aufbau(0) = temp_Aufbau(0) + temp_Aufbau(i)
        Next

        ' Example: F3 with BK3,2 gives 60; with the five values 5, 0, 0, 0, 5 the minimum
        ' thickness shown becomes 70.
        temp_Min_Dicke = temp_Min_Dicke + temp_Aufbau(0)
        F_RDO_Asphalt.RStO_txt_MinDicke.Text = temp_Min_Dicke

    End Sub

    ''' <summary>
    ''' Does nothing without a project name. Grid columns 1 and 2 are copied into 1-based rows of
    ''' ZALDETEC_RDO_Mat, with the row count in (0, 0).
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Drucken(ByVal F_RDO_Asphalt As F_RDO_Asphalt_main_)

        Dim temp_Zeilen As Integer = 0

        If Prog_RDO_RSO_Name = "" Then
            Exit Sub
        End If

        ' Grid row i - 1 fills matrix row i, and column 1 gets the running number.
        temp_Zeilen = F_RDO_Asphalt.DataGrid_KAufbau.RowCount

        ReDim ZALDETEC_RDO_Mat(temp_Zeilen, 3)

        ZALDETEC_RDO_Mat(0, 0) = temp_Zeilen

        For i = 1 To temp_Zeilen
            ZALDETEC_RDO_Mat(i, 1) = i
            ZALDETEC_RDO_Mat(i, 2) = F_RDO_Asphalt.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
            ZALDETEC_RDO_Mat(i, 3) = F_RDO_Asphalt.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
        Next

        ' Allgemeine Angaben
        AD_RStO_BZahl.QUADAVAN_AUE(ZALDETEC_AUE)

        P_Dok_Print.Dok_Print_RDO_RSO_Det()

    End Sub

    ''' <summary>
    ''' Same steps as QUADAVAN_Asphalt_Drucken but for the detail form. Both overwrite the shared
    ''' ZALDETEC_RDO_Mat before the same print call.
    ''' </summary>
    Public Sub AD_RSO_Asphalt_det_Drucken(ByVal F_RDO_Asphalt As F_RSO_Asphalt_det_)

        Dim temp_Zeilen As Integer = 0

        If Prog_RDO_RSO_Name = "" Then
            Exit Sub
        End If

        temp_Zeilen = F_RDO_Asphalt.DataGrid_KAufbau.RowCount

        ReDim ZALDETEC_RDO_Mat(temp_Zeilen, 3)

        ZALDETEC_RDO_Mat(0, 0) = temp_Zeilen

        For i = 1 To temp_Zeilen
            ZALDETEC_RDO_Mat(i, 1) = i
            ZALDETEC_RDO_Mat(i, 2) = F_RDO_Asphalt.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value
            ZALDETEC_RDO_Mat(i, 3) = F_RDO_Asphalt.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
        Next

        ' Allgemeine Angaben
        AD_RStO_BZahl.QUADAVAN_AUE(ZALDETEC_AUE)

        P_Dok_Print.Dok_Print_RDO_RSO_Det()

    End Sub

End Module
