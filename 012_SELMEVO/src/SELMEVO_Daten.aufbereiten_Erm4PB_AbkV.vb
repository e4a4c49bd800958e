' Prepares measured data in two ways from the shared raw-data array VA_MWD_Rohdaten, whose cell
' (0, 0) holds the row count. The first routine groups consecutive raw rows by the number in
' column 2. It keeps only groups longer than a threshold derived from the average group size. For
' each kept group it writes half-ranges, a column-3 mean and a derived value into
' VA_MWD_Daten_long. The second routine copies columns 3 and 4 row by row into VA_MWD_Daten, adds
' column 4 divided by a product of two VA_MWD_PKDat entries, and records the row with the largest
' ratio in row 0. Both routines read module-level arrays and rebuild their output with ReDim, so
' raw data and parameters must be loaded first.
Imports AD_0.Mod_5
Imports AD_0.Mod_8
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Data.OleDb
Imports System.Runtime.InteropServices
Imports SELMEVO.F_VA_main_
Imports System.Windows.Forms
Imports AD_0.MathP
Imports AD_0.Mod_4
Imports AD_0.Mod_2
Imports AD_0.Mod_7

Partial Module SELMEVO_Daten

    ''' <summary>
    ''' Results go only to VA_MWD_Daten_long: each written row holds the group number (column 1),
    ''' the half-range of column 4 (2), the half-range of the averaged current (3), the derived
    ''' value (5) and the column-3 mean (7).
    ''' </summary>
    Public Sub VA_MWD_Daten_aufbereiten_Erm4PB(ByRef temp_Error As Integer, ByRef F_VA_main As F_VA_main_)
        Dim i As Object
        Dim Anzahl_PK As Long
        Dim MW_PK(2) As Integer


        Dim pk_min As Double
        Dim pk_max As Double
        Dim pkI_min As Double
        Dim pkI_max As Double
        Dim pk_MW As Double
        Dim Anzahl_MW As Long
        Dim S_pk As Double 'Summe Peakwert zur Mittelwertbildung
        Dim wert_zeit As Double
        Dim wert_Winkel As Double
        Dim j As Long
        Dim I_pk As Double
        Dim I_MW As Double
        Dim TP_Ansatz As Long

        If VA_AWG_config(3, 2) = 2 Then
            Dim pkpk_p = CDbl(VA_MWD_PKDat(4))
            Dim Zm_m = CDbl(VA_MWD_PKDat(5))
        End If

        '-----B berechnen-------------
        Dim C1 As Double = (12 * VA_MWD_PK4PB(1) ^ 3) / (VA_MWD_PK4PB(2) * (3 * VA_MWD_PK4PB(1) * VA_MWD_PK4PB(3) - 3 * VA_MWD_PK4PB(3) ^ 2 - VA_MWD_PK4PB(2) ^ 2))
        ' C1 and C2 share the form 12·a³ / (b·(3·a·x − 3·x² − b²)) with a = PK4PB(1) and b =
        ' PK4PB(2). C1 uses x = PK4PB(3) and C2 uses x = PK4PB(2). A zero denominator gives
        ' Infinity or NaN in Double arithmetic, not an exception.
        Dim C2 As Double = (12 * VA_MWD_PK4PB(1) ^ 3) / (VA_MWD_PK4PB(2) * (3 * VA_MWD_PK4PB(1) * VA_MWD_PK4PB(2) - 3 * VA_MWD_PK4PB(2) ^ 2 - VA_MWD_PK4PB(2) ^ 2))
        ' V_B adds PK4PB(4) to PK4PB(6), each divided by 1000, weighted by C1 over a fixed
        ' constant, by C1/C2, and by 1. It later scales the correction term in the loop.
        Dim V_B As Double = C1 / 97.40909103400242 * (VA_MWD_PK4PB(4) / 1000) + C1 / C2 * (VA_MWD_PK4PB(5) / 1000) + VA_MWD_PK4PB(6) / 1000
        '---------Phasendifferenz Nulldurchgang zu erstem Peak------------
        Dim phi_1b = 0.0

        ' A Double compared with Nothing is compared with 0, so if either regression coefficient
        ' is zero the phase offset stays 0.
        If Not (VA_Reg_Koeff(3, 3) = Nothing Or VA_Reg_Koeff(1, 3) = Nothing) Then
            phi_1b = -(VA_Reg_Koeff(3, 3) - VA_Reg_Koeff(1, 3))
        End If

        ' Folds the phase into [0, π/2]: negative values get π added and values above π/2 lose
        ' π/2. For example, −0.5 becomes 2.64 and then 1.07, while 2.0 becomes 0.43.
        If phi_1b < 0 Or phi_1b > Math.PI / 2 Then
            Do While phi_1b < 0 Or phi_1b > Math.PI / 2
                If phi_1b < 0 Then
                    phi_1b = phi_1b + Math.PI
                End If
                If phi_1b > Math.PI / 2 Then
                    phi_1b = phi_1b - Math.PI / 2
                End If
            Loop
        End If


        Dim omega_f As Double = 2 * Math.PI * VA_MWD_Para(1) '- Erregerkreisfrequenz rad/s

        Anzahl_PK = 0
        MW_PK(1) = 0 '---Mittelwert der Zeitstellung
        MW_PK(2) = 0 '---Mittelwert der Winkelstellung
        ' j = 2 makes the counting below ignore rows whose column 2 is below 2.
        j = 2


        Dim pkI_letzt As Double
        pkI_letzt = j - 1
        pk_MW = 0

        '--------------------Peak zählen-------------------------------

        For i = 1 To VA_MWD_Rohdaten(0, 0)
            ' Anzahl_PK rises only when column 2 differs from the previous qualifying row, so a
            ' repeated value that is not adjacent counts as a new peak.
            If VA_MWD_Rohdaten(i, 2) >= j Then
                pk_MW = pk_MW + 1
                If pkI_letzt = VA_MWD_Rohdaten(i, 2) Then
                    MW_PK(1) = MW_PK(1) + 1
                Else
                    pkI_letzt = VA_MWD_Rohdaten(i, 2)
                    Anzahl_PK = Anzahl_PK + 1
                    MW_PK(1) = 1
                End If
            End If
        Next i
        ' The average number of rows per peak minus 5 becomes the minimum group length; for
        ' example, 500 rows over 10 peaks gives 45. With no qualifying rows Anzahl_PK is 0, and
        ' the integer division raises DivideByZeroException.
        MW_PK(1) = pk_MW \ Anzahl_PK - 5

        ' The array is sized by peak count, but only rows 1 to Anzahl_MW are filled, and columns
        ' 4, 6 and 8 stay 0.
        ReDim VA_MWD_Daten_long(Anzahl_PK, 8)

        ' The start row is the first whose column 2 equals VA_MWD_Para(5), but only when both
        ' Para(5) and Para(6) are nonzero; otherwise it is the first row with column 2 = 2. If
        ' nothing matches, TP_Ansatz stays 0 and processing starts at row 0.
        If VA_MWD_Para(5) = Nothing Or VA_MWD_Para(6) = 0 Then
            j = 2
            For i = 1 To VA_MWD_Rohdaten(0, 0)
                If j = VA_MWD_Rohdaten(i, 2) Then
                    TP_Ansatz = i ' Merker der ersten Peakzeitstellung (Bei Rohdaten ohne Peakzählung wird die Zeitstellung der ersten Periode betrachtet !!!!!
                    Exit For
                End If
            Next i
        Else
            j = VA_MWD_Para(5)
            For i = 1 To VA_MWD_Rohdaten(0, 0)
                If j = VA_MWD_Rohdaten(i, 2) Then
                    TP_Ansatz = i ' Merker der ersten Peakzeitstellung (Bei Rohdaten ohne Peakzählung wird die Zeitstellung der ersten Periode betrachtet !!!!!
                    Exit For
                End If
            Next i
        End If

        '--------------------Peaks ermitteln-------------------------------
        Dim n_pm As Integer = VA_PM_config(0, 3)
        ' VA_PM_config(n_pm, 5) chooses the current as the mean of columns 15–16 (cases 2 and 4)
        ' or of columns 15–17 (cases 3 and 5). Any other value leaves I_pk and both extremes at 0.
        Select Case VA_PM_config(n_pm, 5)
            Case 2
                I_pk = (VA_MWD_Rohdaten(TP_Ansatz, 15) + VA_MWD_Rohdaten(TP_Ansatz, 16)) / 2
                pk_max = I_pk
                pk_min = I_pk
            Case 3
                I_pk = (VA_MWD_Rohdaten(TP_Ansatz, 15) + VA_MWD_Rohdaten(TP_Ansatz, 16) + VA_MWD_Rohdaten(TP_Ansatz, 17)) / 3
                pk_max = I_pk
                pk_min = I_pk
            Case 4
                I_pk = (VA_MWD_Rohdaten(TP_Ansatz, 15) + VA_MWD_Rohdaten(TP_Ansatz, 16)) / 2
                pk_max = I_pk
                pk_min = I_pk
            Case 5
                I_pk = (VA_MWD_Rohdaten(TP_Ansatz, 15) + VA_MWD_Rohdaten(TP_Ansatz, 16) + VA_MWD_Rohdaten(TP_Ansatz, 17)) / 3
                pk_max = I_pk
                pk_min = I_pk
        End Select

        pkI_letzt = VA_MWD_Rohdaten(TP_Ansatz, 2)
        pkI_max = VA_MWD_Rohdaten(TP_Ansatz, 4)
        pkI_min = VA_MWD_Rohdaten(TP_Ansatz, 4)
        wert_Winkel = 0
        I_MW = 0
        j = 0
        MW_PK(2) = 0
        Anzahl_MW = 0
        ' Each row either extends the current group (same column 2) or closes it and opens a new
        ' one. The last group is not followed by a differing row, so it produces no output row.
        For i = TP_Ansatz To VA_MWD_Rohdaten(0, 0)
            If VA_MWD_Para(6) > 0 Then
                ' With Para(6) > 0, processing stops once the group number passes Para(6).
                If pkI_letzt > VA_MWD_Para(6) Then
                    Exit For
                End If
            End If

            ' Within a group, the loop tracks the min and max of column 4 and of the averaged
            ' current, counts rows, and sums column 3 for its mean.
            If pkI_letzt = VA_MWD_Rohdaten(i, 2) Then
                If pkI_max < VA_MWD_Rohdaten(i, 4) Then
                    pkI_max = VA_MWD_Rohdaten(i, 4)
                End If
                If pkI_min > VA_MWD_Rohdaten(i, 4) Then
                    pkI_min = VA_MWD_Rohdaten(i, 4)
                End If
                Select Case VA_PM_config(n_pm, 5)
                    Case 2
                        I_pk = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16)) / 2
                    Case 3
                        I_pk = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16) + VA_MWD_Rohdaten(i, 17)) / 3
                    Case 4
                        I_pk = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16)) / 2
                    Case 5
                        I_pk = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16) + VA_MWD_Rohdaten(i, 17)) / 3
                End Select

                If pk_max < I_pk Then : pk_max = I_pk : End If 'Mittelwert des maximalen Stromes
                If pk_min > I_pk Then : pk_min = I_pk : End If 'Mittelwert des minimalen Stromes
                ' The group number serves as the time value. A one-row group keeps the 0 set by
                ' the reset below.
                wert_zeit = CLng(pkI_letzt)
                MW_PK(2) = MW_PK(2) + 1
                I_MW = I_MW + VA_MWD_Rohdaten(i, 3)

            Else
                ' The threshold is capped at 80 rows, so long groups are kept even when the
                ' average group size is larger.
                If MW_PK(1) > 80 Then : MW_PK(1) = 80 : End If
                ' A group is written only if it has more rows than the threshold; shorter groups
                ' are dropped without output.
                If MW_PK(2) > MW_PK(1) Then
                    Anzahl_MW = Anzahl_MW + 1
                    VA_MWD_Daten_long(Anzahl_MW, 1) = wert_zeit 'Messwertzeit
                    ' Half of max − min gives the amplitude; for example, 3.2 and −2.8 give 3.0.
                    pk_MW = Math.Abs((pkI_max - pkI_min) / 2)
                    VA_MWD_Daten_long(Anzahl_MW, 2) = pk_MW 'Mittelwert der Winkelstellung
                    S_pk = Math.Abs((pk_max - pk_min) / 2)  'Peakwerte ermitteln
                    VA_MWD_Daten_long(Anzahl_MW, 3) = S_pk 'Mittelwert des Strompeaks
                    VA_MWD_Daten_long(Anzahl_MW, 7) = I_MW / MW_PK(2) 'Temperatur 

                    ' The factor √(1 + 2·cos φ·x + x²) is the length of 1 + x·e^{iφ}. A zero pk_MW
                    ' or S_pk makes the result NaN or Infinity, and the range test below stores 0
                    ' instead.
                    Dim zwischenschritt = V_B * S_pk / pk_MW * omega_f ^ 2 * 0.001
                    wert_Winkel = 12 * pk_MW * VA_MWD_PK4PB(1) ^ 3 / (S_pk * C1 * VA_MWD_PKDat(4) * VA_MWD_PKDat(5) ^ 3) * Math.Sqrt(1 + 2 * (Math.Cos(phi_1b) * zwischenschritt) + zwischenschritt ^ 2)
                    If wert_Winkel < 1000000 And wert_Winkel > 0 Then
                        VA_MWD_Daten_long(Anzahl_MW, 5) = wert_Winkel
                    Else
                        VA_MWD_Daten_long(Anzahl_MW, 5) = 0 'Ausschluss unzulässiger Werte
                    End If


                End If
                ' The new group is reseeded from the current row, which already counts as its
                ' first row (MW_PK(2) = 1, and I_MW holds its column 3).
                pkI_letzt = VA_MWD_Rohdaten(i, 2)
                pkI_max = VA_MWD_Rohdaten(i, 4)
                pkI_min = VA_MWD_Rohdaten(i, 4)
                Select Case VA_PM_config(n_pm, 5)
                    Case 2, 4
                        I_pk = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16)) / 2
                        pk_max = I_pk
                        pk_min = I_pk
                    Case 3, 5
                        I_pk = (VA_MWD_Rohdaten(i, 15) + VA_MWD_Rohdaten(i, 16) + VA_MWD_Rohdaten(i, 17)) / 3
                        pk_max = I_pk
                        pk_min = I_pk
                End Select

                wert_Winkel = 0
                I_MW = VA_MWD_Rohdaten(i, 3)
                wert_zeit = 0
                MW_PK(2) = 1

            End If
        Next i

        '---Bestimmung der Anzahl der Messdatensätze---
        VA_MWD_Daten_long(0, 0) = Anzahl_MW '---Anstelle der statistischen Daten wird die Messdatenzahl im Feld VA_MWD_Daten_long(0,0) abgelegt

    End Sub

    ''' <summary>
    ''' Every raw row is kept, one output row each. Bk = PKDat(5)·PKDat(4), and a zero Bk gives
    ''' Infinity or NaN in column 3 rather than an exception.
    ''' </summary>
    Public Sub VA_MWD_Daten_aufbereiten_AbkV()
        Dim i As Object
        Dim Bk As Double
        Dim ZM_m2 As Double
        Dim pk_Max As Double 'Maximalwert der Peakwerte
        Dim Anzahl_MW As Long

        Dim pkpk_p As Double
        Dim Zm_m As Double

        Zm_m = VA_MWD_PKDat(5)
        pkpk_p = VA_MWD_PKDat(4)
        Bk = Zm_m * pkpk_p

        Anzahl_MW = VA_MWD_Rohdaten(0, 0)

        ReDim VA_MWD_Daten(Anzahl_MW, 4)

        VA_MWD_Daten(0, 0) = Anzahl_MW

        ' Because the maximum starts at 0, row 0 columns 1–3 are set only if some ratio is
        ' positive. On ties, the first row with the maximum is kept.
        pk_Max = 0
        For i = 1 To VA_MWD_Rohdaten(0, 0)
            VA_MWD_Daten(i, 1) = VA_MWD_Rohdaten(i, 3) '- Zeit in Sekunden
            VA_MWD_Daten(i, 2) = VA_MWD_Rohdaten(i, 4) ' - Temperatur i
            ZM_m2 = VA_MWD_Daten(i, 2) / Bk
            VA_MWD_Daten(i, 3) = ZM_m2
            If ZM_m2 > pk_Max Then
                pk_Max = ZM_m2
                VA_MWD_Daten(0, 1) = pk_Max
                VA_MWD_Daten(0, 2) = VA_MWD_Daten(i, 1)
                VA_MWD_Daten(0, 3) = VA_MWD_Daten(i, 2)
            End If
        Next i
    End Sub


End Module
