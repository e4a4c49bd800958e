' Turns the raw measurement table VA_MWD_Rohdaten into the processed table VA_MWD_Daten for the
' pump selected in VA_PM_config, using sample values from VA_MWD_PKDat. One config value decides
' which raw pressure columns are averaged. A start and an end reference built from those same
' columns decide whether the curve is sign-inverted. Rows are copied in order until a sharp drop
' in column 4 ends the scan, and summary values at the maximum of column 4 are stored in column 0.
' All three source arrays must be filled before the call, since VA_MWD_Daten is rebuilt from
' scratch.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports AD_0.modAllgemein
Imports AD_0.Mod_5

Imports AD_Grafik.modGrafik
Imports AD_Grafik.Mod_Serie

Imports AD_0.modErrTrap
Imports AD_MatLib1.AD_MatLib1_modVektor
Imports AD_MatLib1.AD_MatLib1_modLineareAlgebra

Partial Module SELMEVO_Daten

    ''' <summary>
    ''' Works only on module-level arrays. Row 0 of the raw table holds the row count in column 0,
    ''' and data rows start at 1.
    ''' </summary>
    Public Sub VA_MWD_Daten_aufbereiten_ZugF()
        Dim i As Long
        Dim n_i As Object
        Dim n_akt As Integer
        Dim Delta_Druck(3), Temp_Druck_MWD, Temp_Druck_Start, Scalar As Double
        Dim Masse_PK As Double
        Dim Fliessdruck_Mod1, Hub_PK, Durchmesser_PK, Flaeche_PK As Double
        Dim Ref_Druck_Pumpenstart, Ref_Druck_Pumpenstart_i As Double
        Dim ZugF As Integer
        Dim ZugF_max As Double
        Dim Druck_max As Double
        Dim Fliessdruck_max As Double
        Dim Ref_Druck_Pumpenstart_akt As Double

        n_akt = VA_PM_config(0, 3)                                      'Pumpe wählen

        Masse_PK = VA_MWD_PKDat(3)
        Hub_PK = VA_MWD_PKDat(5)
        Durchmesser_PK = VA_MWD_PKDat(4)
        ' The area is the product of entries 5 and 4, so a zero in either makes the later
        ' divisions by Flaeche_PK give infinity or NaN instead of raising an error.
        Flaeche_PK = Hub_PK * Durchmesser_PK

        i = VA_MWD_Rohdaten(0, 0)
        ' Sized to the full raw row count even though rows may be skipped. The summary writes to
        ' rows 1 to 5 of column 0 need at least five raw rows.
        ReDim VA_MWD_Daten(i, 5)                                        'Arraygröße für Daten festlegen und Löschen

        ' Mode 1 averages three column differences (15-18, 16-19, 17-20). Modes 2 and 4 average
        ' columns 15-16, modes 3 and 5 columns 15-17, and mode 7 columns 15-18. Any other value
        ' leaves both references at 0.
        If VA_PM_config(n_akt, 5) = 1 Then                              'Differenz ermitteln
            'SV 1
            Delta_Druck(1) = 0
            Delta_Druck(1) = VA_MWD_Rohdaten(1, 15) - VA_MWD_Rohdaten(1, 18)
            'SV 2
            Delta_Druck(2) = 0
            Delta_Druck(2) = VA_MWD_Rohdaten(1, 16) - VA_MWD_Rohdaten(1, 19)
            'SV 3
            Delta_Druck(3) = 0
            Delta_Druck(3) = VA_MWD_Rohdaten(1, 17) - VA_MWD_Rohdaten(1, 20)

            ' This reference from the first data row is later subtracted from every processed
            ' pressure.
            Ref_Druck_Pumpenstart = (Delta_Druck(1) + Delta_Druck(2) + Delta_Druck(3)) / 3

            'SV 1
            Delta_Druck(1) = 0
            ' The comparison value comes from row i-1, the second-to-last raw row.
            Delta_Druck(1) = VA_MWD_Rohdaten(i - 1, 15) - VA_MWD_Rohdaten(i - 1, 18)
            'SV 2
            Delta_Druck(2) = 0
            Delta_Druck(2) = VA_MWD_Rohdaten(i - 1, 16) - VA_MWD_Rohdaten(i - 1, 19)
            'SV 3
            Delta_Druck(3) = 0
            Delta_Druck(3) = VA_MWD_Rohdaten(i - 1, 17) - VA_MWD_Rohdaten(i - 1, 20)

            Ref_Druck_Pumpenstart_akt = (Delta_Druck(1) + Delta_Druck(2) + Delta_Druck(3)) / 3
        End If
        If VA_PM_config(n_akt, 5) = 2 Or VA_PM_config(n_akt, 5) = 4 Then                              'Differenz ermitteln
            'SV 1
            Ref_Druck_Pumpenstart = (VA_MWD_Rohdaten(1, 15) + VA_MWD_Rohdaten(1, 16)) / 2

            Ref_Druck_Pumpenstart_akt = (VA_MWD_Rohdaten(i - 1, 15) + VA_MWD_Rohdaten(i - 1, 16)) / 2

        End If
        If VA_PM_config(n_akt, 5) = 3 Or VA_PM_config(n_akt, 5) = 5 Then                              'Differenz ermitteln
            'Referenzdruck Pumpenstart bestimmen
            Ref_Druck_Pumpenstart = (VA_MWD_Rohdaten(1, 15) + VA_MWD_Rohdaten(1, 16) + VA_MWD_Rohdaten(1, 17)) / 3
            Ref_Druck_Pumpenstart_akt = (VA_MWD_Rohdaten(i - 1, 15) + VA_MWD_Rohdaten(i - 1, 16) + VA_MWD_Rohdaten(i - 1, 17)) / 3
        End If
        If VA_PM_config(n_akt, 5) = 7 Then                                              'Differenz ermitteln

            'Druck am Pumpenstart
            Ref_Druck_Pumpenstart = (VA_MWD_Rohdaten(1, 15) + VA_MWD_Rohdaten(1, 16) + VA_MWD_Rohdaten(1, 17) + VA_MWD_Rohdaten(1, 18)) / 4
            'Druck am Ende der Messung
            Ref_Druck_Pumpenstart_akt = (VA_MWD_Rohdaten(i - 1, 15) + VA_MWD_Rohdaten(i - 1, 16) + VA_MWD_Rohdaten(i - 1, 17) + VA_MWD_Rohdaten(i - 1, 18)) / 4
        End If

        ' If the pressure ends lower than it started, ZugF=1 flips the sign so the curve rises.
        ' For example, start 50 and end 30 give ZugF=1.
        If Ref_Druck_Pumpenstart > Ref_Druck_Pumpenstart_akt Then
            ZugF = 1
        Else
            ZugF = 0
        End If
        ZugF_max = Ref_Druck_Pumpenstart
        ' Starting at 0 means the drop check cannot stop the scan before a positive maximum
        ' exists.
        Fliessdruck_max = 0
        i = 0
        ' The loop runs over the raw count from row 0, while i counts only kept rows, so output
        ' rows stay packed without gaps.
        For n_i = 1 To VA_MWD_Rohdaten(0, 0)                                            'Messdaten aufbereiten
            ' Rows with column 4 at or below zero are skipped and get no output row.
            If VA_MWD_Rohdaten(n_i, 4) > 0 Then                                         'nur einschalten ignorieren
                If VA_MWD_Rohdaten(n_i, 4) > 1000 Then                                  'Verbesserte Erkennung von nicht eingeschalteten oder unplausiblen Probenehmer
                    ' Above 1000, a value below two thirds of the running maximum ends the whole
                    ' scan. With maximum 3000 and value 1900, 2850 < 3000, so processing stops
                    ' there.
                    If VA_MWD_Rohdaten(n_i, 4) * 1.5 < Fliessdruck_max Then
                        Exit For
                    End If
                End If
                i = i + 1
                VA_MWD_Daten(i, 1) = VA_MWD_Rohdaten(n_i, 4)                            'Messzeit übernehmen

                If VA_PM_config(n_akt, 5) = 1 Then
                    Delta_Druck(1) = 0
                    Delta_Druck(1) = VA_MWD_Rohdaten(n_i, 15) - VA_MWD_Rohdaten(n_i, 18)

                    Delta_Druck(2) = 0
                    Delta_Druck(2) = VA_MWD_Rohdaten(n_i, 16) - VA_MWD_Rohdaten(n_i, 19)

                    Delta_Druck(3) = 0
                    Delta_Druck(3) = VA_MWD_Rohdaten(n_i, 17) - VA_MWD_Rohdaten(n_i, 20)

                    VA_MWD_Daten(i, 2) = (Delta_Druck(1) + Delta_Druck(2) + Delta_Druck(3)) / 3
                End If

                'mit Druck arbeiten die auf 0 abgezogen
                If VA_PM_config(n_akt, 5) = 2 Or VA_PM_config(n_akt, 5) = 4 Then 'Differenzdruck ermitteln
                    VA_MWD_Daten(i, 2) = (VA_MWD_Rohdaten(n_i, 15) + VA_MWD_Rohdaten(n_i, 16)) / 2
                End If

                If VA_PM_config(n_akt, 5) = 3 Or VA_PM_config(n_akt, 5) = 5 Then 'Differenzdruck ermitteln
                    VA_MWD_Daten(i, 2) = (VA_MWD_Rohdaten(n_i, 15) + VA_MWD_Rohdaten(n_i, 16) + VA_MWD_Rohdaten(n_i, 17)) / 3
                End If

                If VA_PM_config(n_akt, 5) = 7 Then      'Differenzdruck ermitteln vor dem Bypass an der Pumpe
                    VA_MWD_Daten(i, 2) = (VA_MWD_Rohdaten(n_i, 15) + VA_MWD_Rohdaten(n_i, 16) + VA_MWD_Rohdaten(n_i, 17) + VA_MWD_Rohdaten(n_i, 18)) / 4
                End If

                ' Zeroes the curve on the start reference. With start 50 and current 40, ZugF=1
                ' gives -(40-50)=10, otherwise 40-50=-10.
                If ZugF = 1 Then
                    VA_MWD_Daten(i, 2) = -(VA_MWD_Daten(i, 2) - ZugF_max)
                Else
                    VA_MWD_Daten(i, 2) = VA_MWD_Daten(i, 2) - ZugF_max
                End If

                ' Column 4 offsets the zeroed pressure by Masse_PK, and column 3 divides column 1
                ' by the area.
                VA_MWD_Daten(i, 4) = VA_MWD_Daten(i, 2) + Masse_PK
                VA_MWD_Daten(i, 3) = VA_MWD_Daten(i, 1) / Flaeche_PK
                ' The strict comparison keeps the first row that reaches the maximum, and columns
                ' 3 and 2 of that row are remembered for the summary.
                If VA_MWD_Daten(i, 1) > Fliessdruck_max Then               'Bestimme Zeit, Fliessdruck = max Druck bis zum Start
                    Fliessdruck_max = VA_MWD_Daten(i, 1)
                    Temp_Druck_Start = VA_MWD_Daten(i, 3)
                    Temp_Druck_MWD = VA_MWD_Daten(i, 2)
                End If
            End If
        Next n_i


        ' Row 0 column 0 holds the number of kept rows, matching the raw table layout.
        VA_MWD_Daten(0, 0) = i

        'Ergebniswerte sichern

        VA_MWD_Daten(1, 0) = Fliessdruck_max
        ' Entries 2 and 3 both end up as the maximum divided by Flaeche_PK, one computed here and
        ' one taken from the captured row.
        VA_MWD_Daten(2, 0) = Fliessdruck_max / Flaeche_PK
        VA_MWD_Daten(3, 0) = Temp_Druck_Start
        ' The captured pressure is divided by Masse_PK and scaled by 1000, so a Masse_PK of 0
        ' gives infinity or NaN here.
        VA_MWD_Daten(4, 0) = Temp_Druck_MWD / Masse_PK * 1000
        VA_MWD_Daten(5, 0) = Temp_Druck_MWD


    End Sub

End Module
