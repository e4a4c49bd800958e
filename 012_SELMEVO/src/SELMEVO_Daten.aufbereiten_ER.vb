Imports System.Math
Imports AD_0.Mod_5

Partial Module SELMEVO_Daten


    ''' <summary>
    ''' Splits VA_MWD_Rohdaten into runs of equal column-2 value, starting at the chosen start
    ''' sample. It writes one row per kept run to VA_MWD_Daten_long: column 1 run value, 2 column-4
    ''' span, 3 temperature span, 4 pressure span, 5 Vh, 6 pseudo_wert, 7 mean temperature, 8 scaled
    ''' T_min.
    ''' </summary>
    Public Sub VA_MWD_Daten_aufbereiten_ER(ByRef temp_Error As Integer, ByRef F_VA_main As F_VA_main_)
        'prozessmodell wird aus c_1 berechnet, Prozessmodelle, die auf T basieren werden aus delta_T berechnet sonst wie under aber mit delta_T
        Dim pm_pos As Integer
        Dim i As Long
        Dim n_seq(2) As Integer
        Dim wiederholung_x(1) As Double
        Dim E(1) As Double
        Dim T_PK_lo_SI, T_PK_up_SI, Ti_PK_lo_SI, Ti_PK_up_SI, A_PK_SI, delta_c As Double
        Dim T_PK_lo, T_PK_up, p_h, prozessmodell, pm_faktor, Vh, pseudo_wert As Double
        Dim pseudo_i As ULong
        Dim n_mess, n_mess_spez, snr_alt As Long
        Dim T_O, T_max, T_min, Tm, p_inst, tau_h, p_emin, p_emax As Double

        'Aufbereitung der MWD-Daten_alt unter Berücksichtigung der PK-spez. Datei
        '----------------------------------------------------------------------------------
        'loop_n: die Schleifen werden nach lfd. Nummer verschachtelt n1, m1, m2, n2, m3, n3,...nn, mn

        '-----------------------'NR_AWG Flow

        If VA_AWG_config(3, 2) = 1 Then 'Kreisrohe
            T_PK_lo_SI = VA_MWD_PKDat(3) ' minimum ID T         
            T_PK_up_SI = VA_MWD_PKDat(4) ' maximum ID T
        End If
        If VA_AWG_config(3, 2) = 2 Then 'Rechtecksrohre
            Ti_PK_lo_SI = VA_MWD_PKDat(4) ' minimum ID T 
            Ti_PK_up_SI = VA_MWD_PKDat(5) ' maximum ID i
            T_PK_lo_SI = VA_MWD_PKDat(3)
        End If
        '----------------------------------------------------------------------------
        'Bestimmung des Referenzprozessmodells
        '------------------------------------------------------------------------------------------------------
        'Ermittlung des Referenzprozessmodells aus dem Messbereich der Temperaturmessung (über die Messzeit)
        'prozessmodell in [°C]
        pm_pos = VA_PM_config(0, 3)

        Select Case VA_PM_config(pm_pos, 5)
            Case Is = 2 '"alpha_T_delta_T_m"
                ' The offset comes from the first sample (row 1), so modes 2 and 3 measure later
                ' temperatures relative to it. Example: 20 and 22 give 21, so a later 24 and 26
                ' yields tau_h 4.
                prozessmodell = (VA_MWD_Rohdaten(1, 15) + VA_MWD_Rohdaten(1, 16)) / 2
            Case Is = 3 '"alpha_T_delta_T_bar"
                prozessmodell = (VA_MWD_Rohdaten(1, 15) + VA_MWD_Rohdaten(1, 16) + VA_MWD_Rohdaten(1, 17)) / 3
        End Select
        '---------------------------------------------------------------------------
        'Festlegung der Temperatur für die dynamische Berechnung der Viskosität
        '----------------------------------------------------------------------------
        pm_pos = VA_PM_config(0, 3)
        If VA_PM_config(pm_pos, 5) = 4 Or VA_PM_config(pm_pos, 5) = 5 Then
            If VA_PM_config(pm_pos, 5) = 4 Then
                ReDim wiederholung_x(2)
                ' Example: offset 10 with 20 and 22 gives T_O = 31.
                wiederholung_x(1) = VA_PM_config(pm_pos, 6) + VA_MWD_Rohdaten(1, 15)
                wiederholung_x(2) = VA_PM_config(pm_pos, 6) + VA_MWD_Rohdaten(1, 16)
                T_O = (wiederholung_x(1) + wiederholung_x(2)) / 2
            End If

            If VA_PM_config(pm_pos, 5) = 5 Then
                ReDim wiederholung_x(3)
                wiederholung_x(1) = VA_PM_config(pm_pos, 6) + VA_MWD_Rohdaten(1, 15)
                wiederholung_x(2) = VA_PM_config(pm_pos, 6) + VA_MWD_Rohdaten(1, 16)
                wiederholung_x(3) = VA_PM_config(pm_pos, 6) + VA_MWD_Rohdaten(1, 17)
                T_O = (wiederholung_x(1) + wiederholung_x(2) + wiederholung_x(3)) / 3
            End If
        End If
        If VA_PM_config(pm_pos, 5) = 2 Or VA_PM_config(pm_pos, 5) = 3 Then ' Temperatur für die Berechnung der Viskosität bestimmen
            If VA_PM_config(pm_pos, 5) = 2 Then
                ReDim wiederholung_x(2)
                ' Because prozessmodell is the mean of the same row-1 columns, this reduces to
                ' T_PK_lo_SI in modes 2 and 3, so T_O there is the value from PKDat(3).
                T_O = T_PK_lo_SI + (VA_MWD_Rohdaten(1, 15) + VA_MWD_Rohdaten(1, 16)) / 2 - prozessmodell
            End If
            If VA_PM_config(pm_pos, 5) = 3 Then
                ReDim wiederholung_x(3)
                T_O = T_PK_lo_SI + (VA_MWD_Rohdaten(1, 15) + VA_MWD_Rohdaten(1, 16) + VA_MWD_Rohdaten(1, 17)) / 3 - prozessmodell
            End If
        End If

        '----------------------------------------------------------------------------------------------
        ' Bestimmen der Anzahl der Sequenzen (i++) mit selber Pseudogenauigkeit
        i = 0
        n_seq(1) = 0
        n_seq(2) = 0
        n_mess = 2
        p_h = n_mess
        pseudo_i = 0
        For i1 = 1 To VA_MWD_Rohdaten(0, 0)
            If VA_MWD_Rohdaten(i1, 2) >= n_mess Then
                pseudo_i = pseudo_i + 1 ' Länge der gesamten MWD_Zeitreihe aufaddieren
                ' i counts only changes of column 2 among samples of at least 2. A leading run of
                ' value 2 adds no change because p_h starts at 2.
                If p_h = VA_MWD_Rohdaten(i1, 2) Then
                    n_seq(1) = n_seq(1) + 1
                Else
                    p_h = VA_MWD_Rohdaten(i1, 2)
                    i = i + 1 'Anzahl der Sequenzen mit unterschiedlicher Pseudogenaigkeit
                    n_seq(1) = 1 ' mindestenz 1 Punkt
                End If
            End If
        Next
        ' Achtung hier konnte es zu 'Überläufe' bei dicht beieinander liegenden Messpunkten kommen. "Abschneideeffekt"
        n_seq(1) = pseudo_i \ Max(i, 1) - 10 ' Berücksichtigung des Filterzeitraumes
        ' Row 0 holds the stored-run count and T_O, and rows 1 to snr_alt hold the runs. A run is kept
        ' only with more than n_seq(1) samples, the mean run length less 10. For example, 100
        ' samples over 4 changes gives 25 - 10 = 15, so a run needs at least 16 samples.
        ReDim VA_MWD_Daten_long(VA_MWD_Rohdaten(0, 0), 8)

        '-----------------------------------------------------------------------------------------------------------

        'Zeitpunkt für termin. Aufbereitung finden, ab dem die Daten der MWD-Rohdaten Pseudogenauig 2 sind

        If VA_MWD_Para(5) = Nothing Or VA_MWD_Para(6) = 0 Then ' wenn die Filterfunktion = 0 ist 
            'Falls bei einer Zeitreihe alle Pseudogenauigkeiten 1 sind, ergibt sich sonst das Problem, dass bis zur letzten Sequenz wartet wird.
            'Schleife soll bis zum ersten Komplettzyklus laufen
            For i1 = 1 To VA_MWD_Rohdaten(0, 0)
                ' The first sample above 1 sets the start value, so a series beginning with 1
                ' waits only until the first higher value.
                If VA_MWD_Rohdaten(i1, 2) > 1 Then
                    n_mess = VA_MWD_Rohdaten(i1, 2) 'Starmesswert
                    Exit For
                End If
            Next
            ' Falls die erste pseudogenauigkeit nicht wertmäßig dem Mittelwert der Messung entspricht
            If n_mess < VA_MWD_Rohdaten(1, 2) Then n_mess = VA_MWD_Rohdaten(1, 2)
            For i1 = 1 To VA_MWD_Rohdaten(0, 0)
                ' The start index is the first sample carrying n_mess, and the main loop begins
                ' there.
                If n_mess = VA_MWD_Rohdaten(i1, 2) Then
                    n_mess_spez = i1 'Startposition im Rohdatenfile
                    Exit For
                End If
            Next

        Else 'Filterfunktion soll berücksichtig werden
            n_mess = VA_MWD_Para(5) 'von der Nutzeroberfläche auf VA_MWD_Rohdaten umgesetzt
            'Startposition der termin. Integration im Rohdatenfile
            For i1 = 1 To VA_MWD_Rohdaten(0, 0)
                If n_mess = VA_MWD_Rohdaten(i1, 2) Then
                    n_mess_spez = i1
                    Exit For
                End If
            Next
        End If

        'Temperaturwerte ermitteln
        'es erfolgt eine Mittelung der Temperaturmesswerte
        If VA_PM_config(pm_pos, 7) = 2 Then '2=instationär 
            p_inst = VA_MWD_Rohdaten(n_mess_spez, 6) + VA_MWD_Rohdaten(n_mess_spez, 7)
            p_emax = p_inst
            p_emin = p_inst
        End If

        Select Case VA_PM_config(pm_pos, 5)
            Case Is = 2 '"alpha_T_delta_T_m"
                tau_h = (VA_MWD_Rohdaten(n_mess_spez, 15) + VA_MWD_Rohdaten(n_mess_spez, 16)) / 2 ' Zeitkonstante Anfangswert
                T_max = tau_h - prozessmodell
                T_min = tau_h - prozessmodell
            Case Is = 3 '"alpha_T_delta_T_bar"
                tau_h = (VA_MWD_Rohdaten(n_mess_spez, 15) + VA_MWD_Rohdaten(n_mess_spez, 16) + VA_MWD_Rohdaten(n_mess_spez, 17)) / 3 ' Zeitkonstante Anfangswert
                T_max = tau_h - prozessmodell
                T_min = tau_h - prozessmodell
            Case Is = 4 '"alpha_T_delta_T_Rep2"
                tau_h = (VA_MWD_Rohdaten(n_mess_spez, 15) + VA_MWD_Rohdaten(n_mess_spez, 16)) / 2 ' Zeitkonstante Anfangswert
                T_max = tau_h
                T_min = tau_h
            Case Is = 5 '"alpha_T_delta_T_Rep3"
                tau_h = (VA_MWD_Rohdaten(n_mess_spez, 15) + VA_MWD_Rohdaten(n_mess_spez, 16) + VA_MWD_Rohdaten(n_mess_spez, 17)) / 3 ' Zeitkonstante Anfangswert
                T_max = tau_h
                T_min = tau_h
        End Select
        ' The run state starts from the start sample, whose column-2 value equals p_h, so that
        ' sample is also the first member of the first run.
        p_h = VA_MWD_Rohdaten(n_mess_spez, 2) ' Pseudogenauigkeit des Anfangswerte
        T_PK_lo = VA_MWD_Rohdaten(n_mess_spez, 4) ' MWD_Wert im Zeitpunkt der Pseudogenauigkeit n_mess
        T_PK_up = VA_MWD_Rohdaten(n_mess_spez, 4)
        Vh = 0
        pseudo_wert = 0
        Tm = 0
        n_mess = 0
        n_seq(2) = 0
        snr_alt = 0
        For i1 = n_mess_spez To VA_MWD_Rohdaten(0, 0) 'bis zum Ende der Zeitreihe
            ' VA_MWD_Para(6) also selects the start rule above. When positive, processing ends
            ' once the current run value exceeds it.
            If VA_MWD_Para(6) > 0 Then 'wenn ein Wert eingetragen ist und dieser nicht überschritten wird bis zu dieser Stelle starten
                If p_h > VA_MWD_Para(6) Then Exit For
            End If

            'Ermittlung gleicher Pseudogenauigkeit bis zu einer höheren Pseudogenauigkeit
            If p_h = VA_MWD_Rohdaten(i1, 2) Then 'gleiche Gewichtung
                ' T_PK_lo collects the largest and T_PK_up the smallest column-4 value, so T_PK_lo
                ' - T_PK_up is the run's non-negative span.
                If T_PK_lo < VA_MWD_Rohdaten(i1, 4) Then T_PK_lo = VA_MWD_Rohdaten(i1, 4)
                If T_PK_up > VA_MWD_Rohdaten(i1, 4) Then T_PK_up = VA_MWD_Rohdaten(i1, 4)

                'Berechnung des prozessmodell 
                If VA_PM_config(pm_pos, 7) = 2 Then '2=instationär - der Druckverlauf ändert sich
                    p_inst = VA_MWD_Rohdaten(i1, 6) + VA_MWD_Rohdaten(i1, 7)
                End If
                ' Outside the transient mode p_inst stays at its initial 0, so p_emax - p_emin is
                ' 0.
                If p_emax < p_inst Then p_emax = p_inst
                If p_emin > p_inst Then p_emin = p_inst


                'Berechnung der Viskosität
                Select Case VA_PM_config(pm_pos, 5)
                    Case Is = 2 '"alpha_T_delta_T_m"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16)) / 2 - prozessmodell ' Zeitkonstante Anfangswert 
                        'genaue Berechnung der Viskosität kann erst wenn Wert nicht mehr verhandelt wird wiederholt werden)  
                    Case Is = 3 '"alpha_T_delta_T_bar"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16) + VA_MWD_Rohdaten(i1, 17)) / 3 - prozessmodell ' Zeitkonstante Anfangswert
                    Case Is = 4 '"alpha_T_delta_T_Rep2"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16)) / 2 ' Zeitkonstante Anfangswert
                    Case Is = 5 '"alpha_T_delta_T_Rep3"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16) + VA_MWD_Rohdaten(i1, 17)) / 3 ' Zeitkonstante Anfangswert
                End Select
                If T_max < tau_h Then T_max = tau_h
                If T_min > tau_h Then T_min = tau_h

                n_mess = p_h
                n_seq(2) = n_seq(2) + 1
                Tm = Tm + VA_MWD_Rohdaten(i1, 3)
            Else 'wenn Satz mit niedrigerer Pseudogenaigkeit auftritt.
                ' A run is closed only when a sample with a different column-2 value arrives, so
                ' the run still open when the loop ends is never written. Runs with n_seq(2) not
                ' above n_seq(1) are dropped, but the state below is reset either way.
                If n_seq(2) > n_seq(1) Then
                    snr_alt = snr_alt + 1
                    VA_MWD_Daten_long(snr_alt, 1) = n_mess ' Druckindex der Messreihe
                    VA_MWD_Daten_long(snr_alt, 2) = T_PK_lo - T_PK_up 'PK-spez.Kennfeld
                    If T_min >= 0 Then
                        VA_MWD_Daten_long(snr_alt, 3) = T_max - T_min
                    Else
                        VA_MWD_Daten_long(snr_alt, 3) = System.Math.Abs(T_max - T_min)
                    End If
                    VA_MWD_Daten_long(snr_alt, 4) = p_emax - p_emin
                    VA_MWD_Daten_long(snr_alt, 7) = Tm / n_seq(2)
                    'Für den Spezialfall bei dem Temperatur<>Laufindex (sin-Funktion) kommen soll, kann fixe Temperatur aus VA_MWD_PARA eingegeben werden
                    If VA_AWG_config(1, 2) = 1 Then
                        'statische Berechnung
                        If F_VA_main.StB_Check_Temperatur.Checked Then
                            ' This is set before pm_faktor, so the fixed temperature from
                            ' VA_MWD_Para(2) also drives the factor.
                            VA_MWD_Daten_long(snr_alt, 7) = VA_MWD_Para(2)
                        End If

                        ' This is a logistic factor between 0.15 and 0.5 over the run temperature
                        ' converted from °C to °F. Example: 20 °C is 68 °F, exp(3.1849 - 2.878) ≈
                        ' 1.359, so pm_faktor ≈ 0.15 + 0.35 / 2.359 ≈ 0.298.
                        pm_faktor = 0.15 + (0.35 / (1 + System.Math.Exp(3.1849 - 0.04233 * ((1.8 * VA_MWD_Daten_long(snr_alt, 7)) + 32))))

                        Vh = (VA_MWD_Daten_long(snr_alt, 2) * (0.274 + pm_faktor)) / (T_PK_lo_SI * VA_MWD_Daten_long(snr_alt, 4))
                    End If
                    If VA_AWG_config(1, 2) = 2 Then
                        'Dynamische Betrachtung:  
                        'VA_MWD_Daten_long(3) = P_alpha, VA_MWD_Daten_long(4) = delta_p  --> Dynamisch

                        'Querschnittsfläche Umrechnung ID -> SI-Einheit (Kreis- oder Kanalstreichung)
                        If VA_AWG_config(3, 2) = 1 Then A_PK_SI = PI / 4 * (T_PK_up_SI) ^ 2
                        ' Circular pipes use T_PK_up_SI as the diameter: d = 0.05 gives π/4 ·
                        ' 0.0025 ≈ 0.00196. Rectangular pipes multiply the side values from
                        ' PKDat(4) and PKDat(5).
                        If VA_AWG_config(3, 2) = 2 Then A_PK_SI = Ti_PK_lo_SI * Ti_PK_up_SI

                        'Rechenwert der Viskosität durch die Fahrweise/Spiegel etc. verzerrt wird
                        Dim eta_rechen_p_h As Double = (T_PK_lo - T_PK_up) / A_PK_SI
                        ' Phelikal,alpha, Phelikal,delta_p
                        If VA_PM_config(pm_pos, 5) = 2 Or VA_PM_config(pm_pos, 5) = 3 Then
                            delta_c = VA_MWD_Daten_long(snr_alt, 3) / T_O
                        End If
                        If VA_PM_config(pm_pos, 5) = 4 Or VA_PM_config(pm_pos, 5) = 5 Then
                            delta_c = VA_MWD_Daten_long(snr_alt, 3) / T_O
                        End If

                        Vh = eta_rechen_p_h / delta_c ' verzerrtet oder weiterverrechnet. 
                    End If


                    ' A zero pressure span, zero T_PK_lo_SI or zero delta_c makes Vh Infinity or
                    ' NaN in Double. Both fail this test, so such runs store 0 in columns 5 and 6.
                    If Vh < 1000000 And Vh > 0 Then
                        VA_MWD_Daten_long(snr_alt, 5) = Vh
                        ' Example: Vh = 500 at run value 3 gives 1.5.
                        pseudo_wert = Vh * n_mess / 1000  ' / 1000 wegen [mjP/kP]         
                        VA_MWD_Daten_long(snr_alt, 6) = pseudo_wert
                    Else '   Annahme: keine Pseudogenaigkeit
                        VA_MWD_Daten_long(snr_alt, 5) = 0
                        VA_MWD_Daten_long(snr_alt, 6) = 0
                    End If

                    ' This column is written even when Vh is rejected.
                    VA_MWD_Daten_long(snr_alt, 8) = T_min / T_PK_lo_SI * 1000
                End If
                p_h = VA_MWD_Rohdaten(i1, 2)
                ' Temperatur
                T_PK_lo = VA_MWD_Rohdaten(i1, 4)
                T_PK_up = VA_MWD_Rohdaten(i1, 4)

                'Druck
                If VA_PM_config(pm_pos, 7) = 2 Then '2=instationär - der Druckverlauf ändert sich
                    p_inst = VA_MWD_Rohdaten(i1, 6) + VA_MWD_Rohdaten(i1, 7)
                    p_emax = p_inst
                    p_emin = p_inst ' ermöglicht, dass die termin. Änderung je Ergebnis bestimmt werden kann
                End If
                ' Every mode restarts T_max and T_min per run, as at the start sample.
                Select Case VA_PM_config(pm_pos, 5)
                    Case Is = 2 '"alpha_T_delta_T_m"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16)) / 2 - prozessmodell ' Zeitkonstante Anfangswert 
                        T_max = tau_h
                        T_min = tau_h
                    Case Is = 3 '"alpha_T_delta_T_bar"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16) + VA_MWD_Rohdaten(i1, 17)) / 3 - prozessmodell ' Zeitkonstante Anfangswert
                        T_max = tau_h
                        T_min = tau_h
                    Case Is = 4 '"alpha_T_delta_T_Rep2"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16)) / 2 ' Zeitkonstante Anfangswert
                        T_max = tau_h
                        T_min = tau_h
                    Case Is = 5 '"alpha_T_delta_T_Rep3"
                        tau_h = (VA_MWD_Rohdaten(i1, 15) + VA_MWD_Rohdaten(i1, 16) + VA_MWD_Rohdaten(i1, 17)) / 3 ' Zeitkonstante Anfangswert
                        T_max = tau_h
                        T_min = tau_h
                End Select

                'Werte zurücksetzen          
                Vh = 0
                pseudo_wert = 0
                Tm = VA_MWD_Rohdaten(i1, 3)
                n_mess = 0

                n_seq(2) = 1
            End If
        Next
        ' Readers take the valid row count from here. ReDim cleared the array, so rows beyond
        ' snr_alt stay zero.
        VA_MWD_Daten_long(0, 0) = snr_alt
        VA_MWD_Daten_long(0, 3) = T_O 'Temp.mittelwert
    End Sub


End Module
