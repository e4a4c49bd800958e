''' <summary>
''' Builds year-by-year tables of projected values and their totals over a planning period, and maps
''' a number onto a class label. AD_RStO_BZahl_M12 and QUADAVAN_AUE either grow one starting value
''' by a fixed yearly factor or, when the shared table AD_0.Mod_1.Prog_DTV_variabel has a non-zero
''' count in (0, 0), copy each period's values from that table. AD_RStO_BZahl_M22 grows a starting
''' value taken from the passed DTA array. Each fills a ByRef Object array in which rows 1 to the
''' planning period hold one period each and row 0 holds the grand total, raw in column 0 and
''' divided by one million as N1 text in column 1. The growth modes are chosen by the shared flag
''' AD_0.Mod_1.Prog_Para_VB(7), so it must be set before these methods run. AD_RStO_BK turns a
''' number into a class string using fixed thresholds.
''' </summary>
Public Class AD_RStO_BZahl
    ''' <summary>
    ''' Fills temp_BZahl with one row per planning year: year index, growth factor, value, Para(2),
    ''' the rounded product of value and Para(2), Para(3), Para(4), Para(5), Para(6), 365, and the
    ''' year's product as N2 text in columns 1 to 11. Only entries 1 to 7, 9 and 12 of
    ''' temp_BZahl_Para are read. The mode comes from the shared Prog_Para_VB(7) and
    ''' Prog_DTV_variabel(0, 0), not from the parameter array.
    ''' </summary>
    Public Shared Sub AD_RStO_BZahl_M12(ByVal temp_BZahl_Para As Object(), ByRef temp_BZahl As Object(,))                         'Stand 02.06.2019    ID0041

        '   Eing.    Function = Benötigte Parameter für Berechnung der Meßreihe 
        '        Prog_DTV_variabel(0,1)              =  Anzahl Meßreihe dim.1)(Intervall-Relation)
        '        Prog_DTV_variabel(1-x,1)               Intervall dim1)(Intervall-Relation)
        '        Prog_DTV_variabel(1,2-4)                DTV
        '        Prog_DTV_variabel(1-x,2-4)             KFZ
        '        Prog_DTV_variabel(0,6)              =  Tagesverkehr Faktor
        '   Ausgabe  temp_BZahl
        '            temp.BEZ_Zahl_PG    Zahl Befahrungen je T 
        '            temp_BZahl_Para(0)  Anzahl Meßreihe dim.1)(Intervall-Relation)
        '            temp_BZahl_Para(1)  Tagesverkehr dim.1)(Intervall-Relation)
        '            temp_BZahl_Para(1,1)  DTV                                                     
        '            temp_BZahl_Para(2)  Anteil FZ
        '            temp_BZahl_Para(3)  Daueranlagengröße
        '            temp_BZahl_Para(4)  Prog_Para.VB(2)     Anteil LBZ rechts        
        '            temp_BZahl_Para(5)  Prog_Para.VB(3)     Anteil LBZ links          
        '            temp_BZahl_Para(6)  Prog_Para.VB(4)     Anteil Überm.Str.        
        '            temp_BZahl_Para(7)  Prog_Para.VB(5)     Relation DTV-Jahr (1,02 = 2% Steigerung)                
        '            temp_BZahl_Para(8)  Prog_Para.VB(6)     nutzungsdauer Achsen                    
        '            temp_BZahl_Para(9)  Prog_Para.VB(7)     Planungszeitraum                    
        '            temp_BZahl_Para(10) Prog_Para.VB(8)     Auswahl Berechnung DTV(0 / 1)                    
        '            temp_BZahl_Para(11) Prog_Para_VB(9)     Windows Status done
        '            temp_BZahl_Para(12) Prog_Para_VB(10)    Start Zählung

        Dim temp_P_Zeit, temp_Zaehler As Double
        Dim temp_DTV, temp_Wert As Double
        Dim temp_F_LBZ_R, temp_F_LBZ_L, temp_A_Breit, temp_Ü_Str As Double
        Dim temp_Anw_FZ, temp_Faktor_Jahr As Double
        ' temp_BZahl_PG is one year's product and temp_BZahl_Ges is the running sum of those
        ' products, which ends up in row 0.
        Dim temp_BZahl_PG, temp_BZahl_Ges As Double
        ' Carries the current year's grown value; each year multiplies the previous row's column 3
        ' instead of raising the factor to a power, so the two-decimal rounding compounds year by
        ' year.
        Dim temp_Faktor_Jahr12 As Double

        ' Sets the last row index; it stays a Double and is converted implicitly wherever it
        ' serves as an array bound or loop limit.
        temp_P_Zeit = temp_BZahl_Para(9)                                        'Planungszeitraum Prog.Para_PG>>(7)
        Dim temp_Intervall As Integer = CInt(temp_BZahl_Para(12))

        ' 0 is treated as 1, so a start of 5 labels rows 5, 6, 7 and a start of 0 labels them 1,
        ' 2, 3.
        If temp_Intervall = 0 Then
            temp_Intervall = 1
        End If

        ' ReDim without Preserve discards whatever the caller passed. Row 0 is reserved for
        ' totals; mode 0 writes row 1 unconditionally, so it needs a planning period of at least
        ' 1.
        ReDim temp_BZahl(temp_P_Zeit, 11)
        ' Both accumulators are reset on every call, so totals never carry over between calls.
        temp_BZahl_PG = 0d
        temp_BZahl_Ges = 0d

        ' A zero count selects the growth modes driven by the parameter array; any other value
        ' switches to the per-period table below, which must then hold rows 1 to temp_P_Zeit.
        If AD_0.Mod_1.Prog_DTV_variabel(0, 0) = 0 Then
            ' Late-bound conversion from Object to Double; a non-numeric entry raises
            ' InvalidCastException here.
            temp_DTV = temp_BZahl_Para(1)                                       'DTV    Eing.Para.
            temp_A_Breit = temp_BZahl_Para(2)
            temp_F_LBZ_R = temp_BZahl_Para(4)                                    'Anteil LBZ rechts        
            temp_F_LBZ_L = temp_BZahl_Para(5)                                    'Anteil LBZ links          
            temp_Ü_Str = temp_BZahl_Para(6)                                      'Anteil Überm.Str.        
            ' Added to 1 to form each later year's multiplier, so 0.02 gives 1.02 per year.
            temp_Faktor_Jahr = temp_BZahl_Para(7)                                'Faktor Anzahl Jahr-Zuwachs               
            temp_Anw_FZ = temp_BZahl_Para(3)                                      '% FZ

            ' Mode 0 keeps the first year at factor 1.0 and starts growth in year 2. If
            ' Prog_Para_VB(7) is neither 0 nor 1, neither block runs and the array is left sized
            ' but empty.
            If AD_0.Mod_1.Prog_Para_VB(7) = 0 Then
                temp_BZahl(1, 1) = temp_Intervall                                  'Start Angabe Zählung ...ID0010                     
                temp_BZahl(1, 2) = 1.0
                temp_Faktor_Jahr12 = temp_DTV
                temp_BZahl(1, 3) = temp_Faktor_Jahr12
                temp_BZahl(1, 4) = temp_BZahl_Para(2)                              'A_Breit ID1008                      
                ' Column 5 scales the value by Para(2) and rounds it to 2 decimals, e.g. 1000 ×
                ' 0.1 = 100.00.
                temp_Wert = Math.Round(temp_Faktor_Jahr12 * temp_BZahl_Para(2), 2)
                temp_BZahl(1, 5) = temp_Wert
                temp_BZahl(1, 6) = temp_Anw_FZ                                     'Daueranlage
                temp_BZahl(1, 7) = temp_BZahl_Para(4)                              'Faktor LBZ-Rechts
                temp_BZahl(1, 8) = temp_BZahl_Para(5)                              'Faktor LBZ-links                       
                temp_BZahl(1, 9) = temp_BZahl_Para(6)                              'Faktor Überm.Str.                 
                temp_BZahl(1, 10) = 365                                          'Tage        
                ' Uses the rounded column 5 and the 365 from column 10; with 100.00, Para(3) = 1,
                ' Para(4) = 0.5 and Para(5), Para(6) = 1 this gives 365 × 100 × 0.5 = 18250.
                temp_BZahl_PG = temp_BZahl(1, 10) * temp_BZahl(1, 5) * temp_Anw_FZ * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str
                ' Column 11 holds culture-dependent N2 text, while the unrounded Double goes into
                ' the running total.
                temp_BZahl(1, 11) = temp_BZahl_PG.ToString("N2")
                temp_BZahl_Ges = temp_BZahl_Ges + temp_BZahl_PG

                'Plan_Zeitraum
                For temp_Zaehler = 2 To temp_P_Zeit Step 1

                    temp_BZahl(temp_Zaehler, 1) = temp_Intervall + (temp_Zaehler - 1)

                    temp_BZahl(temp_Zaehler, 2) = 1 + temp_Faktor_Jahr                                  'Faktor Jahr 

                    ' Each year grows the previous row's column 3: 1000 with factor 1.02 gives
                    ' 1020.00 in year 2 and round(1020 × 1.02, 2) = 1040.40 in year 3. The
                    ' ascending loop makes sure the previous row is written first.
                    temp_Faktor_Jahr12 = Math.Round(temp_BZahl(temp_Zaehler - 1, 3) * temp_BZahl(temp_Zaehler, 2), 2)            'Berechnung DTV
                    temp_BZahl(temp_Zaehler, 3) = temp_Faktor_Jahr12

                    temp_BZahl(temp_Zaehler, 4) = temp_BZahl_Para(2)                                           'A_Breit
                    temp_Wert = Math.Round(temp_Faktor_Jahr12 * temp_BZahl_Para(2), 2)
                    temp_BZahl(temp_Zaehler, 5) = temp_Wert

                    temp_BZahl(temp_Zaehler, 6) = temp_Anw_FZ                                                  'Daueranlage
                    temp_BZahl(temp_Zaehler, 7) = temp_BZahl_Para(4)                                           'Faktor LBZ-Rechts
                    temp_BZahl(temp_Zaehler, 8) = temp_BZahl_Para(5)                                           'Faktor LBZ-links                       
                    temp_BZahl(temp_Zaehler, 9) = temp_BZahl_Para(6)                                           'Faktor Überm.Str.                 
                    temp_BZahl(temp_Zaehler, 10) = 365                                                      'Tage        
                    temp_BZahl_PG = (temp_BZahl(temp_Zaehler, 10) * temp_BZahl(temp_Zaehler, 5) * temp_Anw_FZ * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str)
                    temp_BZahl(temp_Zaehler, 11) = temp_BZahl_PG.ToString("N2")
                    temp_BZahl_Ges = temp_BZahl_Ges + temp_BZahl_PG

                Next temp_Zaehler

                ' Row 0 holds the grand total: column 0 as a raw Double, column 1 divided by one
                ' million as N1 text, e.g. 2,345,678 becomes 2.3 with culture-dependent
                ' separators.
                temp_BZahl(0, 0) = temp_BZahl_Ges
                temp_Wert = temp_BZahl_Ges / 1000000d
                temp_BZahl(0, 1) = temp_Wert.ToString("N1")

            End If

            'AZ_ab
            If AD_0.Mod_1.Prog_Para_VB(7) = 1 Then

                ' Mode 1 applies growth already in the first year, so every row sits one factor
                ' above mode 0; with 1000 and 1.02, row 1 is 1020.00 instead of 1000.
                For temp_Zaehler = 1 To temp_P_Zeit Step 1

                    temp_BZahl(temp_Zaehler, 1) = temp_Intervall + (temp_Zaehler - 1)

                    temp_BZahl(temp_Zaehler, 2) = 1 + temp_Faktor_Jahr                   'Faktor Jahr

                    'Berechnung DTV
                    If temp_Zaehler = 1 Then
                        ' Row 1 has no row above it, so it grows the parameter value directly;
                        ' later rows chain from column 3 of the previous row.
                        temp_Faktor_Jahr12 = Math.Round(temp_DTV * temp_BZahl(temp_Zaehler, 2), 2)
                        temp_BZahl(temp_Zaehler, 3) = temp_Faktor_Jahr12
                    Else
                        temp_Faktor_Jahr12 = Math.Round(temp_BZahl(temp_Zaehler - 1, 3) * temp_BZahl(temp_Zaehler, 2), 2)
                        temp_BZahl(temp_Zaehler, 3) = temp_Faktor_Jahr12
                    End If

                    temp_BZahl(temp_Zaehler, 4) = temp_BZahl_Para(2)                                           'A_Breit
                    temp_Wert = Math.Round(temp_Faktor_Jahr12 * temp_BZahl_Para(2), 2)
                    temp_BZahl(temp_Zaehler, 5) = temp_Wert

                    temp_BZahl(temp_Zaehler, 6) = temp_Anw_FZ                                                  'Daueranlage
                    temp_BZahl(temp_Zaehler, 7) = temp_BZahl_Para(4)                                           'Faktor LBZ-Rechts
                    temp_BZahl(temp_Zaehler, 8) = temp_BZahl_Para(5)                                           'Faktor LBZ-links                       
                    temp_BZahl(temp_Zaehler, 9) = temp_BZahl_Para(6)                                           'Faktor    ID0029                   
                    temp_BZahl(temp_Zaehler, 10) = 365                                                       'Tage        
                    temp_BZahl_PG = (temp_BZahl(temp_Zaehler, 10) * temp_BZahl(temp_Zaehler, 5) * temp_Anw_FZ * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str)
                    temp_BZahl(temp_Zaehler, 11) = temp_BZahl_PG.ToString("N2")

                    temp_BZahl_Ges = temp_BZahl_Ges + temp_BZahl_PG

                Next temp_Zaehler

                temp_BZahl(0, 0) = temp_BZahl_Ges
                temp_Wert = temp_BZahl_Ges / 1000000d
                temp_BZahl(0, 1) = temp_Wert.ToString("N1")

            End If

        Else

            'DTV-Überlagerung
            temp_BZahl_PG = 0d
            ' In table mode each period copies row temp_Zaehler of Prog_DTV_variabel, columns 1 to
            ' 6, and no growth factor is applied. The table must hold at least temp_P_Zeit rows
            ' after its header row 0.
            For temp_Zaehler = 1 To temp_P_Zeit Step 1

                ' Uses the same offset year index as the growth modes.
                temp_BZahl(temp_Zaehler, 1) = temp_Intervall + (temp_Zaehler - 1)

                temp_DTV = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 1)
                temp_BZahl(temp_Zaehler, 3) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 1)
                ' Column 2 is the ratio to the previous period rounded to 3 decimals, e.g. 1050
                ' after 1000 gives 1.05; the first period has no predecessor and is left as
                ' Nothing.
                If temp_Zaehler = 1 Then
                    temp_BZahl(temp_Zaehler, 2) = Nothing
                Else
                    temp_BZahl(temp_Zaehler, 2) = Math.Round(temp_BZahl(temp_Zaehler, 3) / temp_BZahl(temp_Zaehler - 1, 3), 3)
                End If
                temp_BZahl(temp_Zaehler, 4) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 2)                                           'A_Breit
                ' Column 5 is rounded for display, but the product below multiplies the unrounded
                ' table values, so column 11 can differ slightly from a value recomputed from
                ' columns 5 to 10.
                temp_Wert = Math.Round(temp_DTV * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 2), 2)
                temp_BZahl(temp_Zaehler, 5) = temp_Wert

                ' When Prog_Tool_Status is 1, every period uses the single Para(3) value in column
                ' 6; otherwise each period takes its own table column 6. The product reads column
                ' 6 back, so the choice made here feeds the total.
                If AD_0.Mod_0.Prog_Tool_Status = 1 Then
                    temp_BZahl(temp_Zaehler, 6) = temp_BZahl_Para(3)                                                                'Daueranlage
                Else
                    temp_BZahl(temp_Zaehler, 6) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 6)                                           'Daueranlage
                End If
                temp_BZahl(temp_Zaehler, 7) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 3)                                           'Faktor LBZ-Rechts
                temp_BZahl(temp_Zaehler, 8) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 4)                                           'Faktor LBZ-links                       
                temp_BZahl(temp_Zaehler, 9) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 5)                                           'Faktor Überm.Str.                 
                temp_BZahl(temp_Zaehler, 10) = 365                                                       'Tage        
                ' 365 × table column 1 × table column 2 × column 6 × table columns 3, 4 and 5;
                ' e.g. 365 × 1000 × 0.1 × 1 × 0.5 × 1 × 1 = 18250.
                temp_BZahl_PG = (365 * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 1) * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 2) * temp_BZahl(temp_Zaehler, 6) *
                    AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 3) * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 4) * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 5))

                ' Summed before formatting, so the N2 rounding in column 11 does not affect the
                ' total.
                temp_BZahl_Ges = temp_BZahl_Ges + temp_BZahl_PG
                temp_BZahl(temp_Zaehler, 11) = temp_BZahl_PG.ToString("N2")

            Next temp_Zaehler

            temp_BZahl(0, 0) = temp_BZahl_Ges
            temp_BZahl(0, 1) = (temp_BZahl_Ges / 1000000d).ToString("N1")

        End If

    End Sub

    ''' <summary>
    ''' Uses the same row layout as AD_RStO_BZahl_M12 but fills only columns 1, 2, 5 and 7 to 11.
    ''' The start value is temp_DTA(0, 1), column 1 is the bare row number, values round to 3
    ''' decimals, and the yearly product leaves out the Para(2) and Para(3) multipliers. There is no
    ''' table mode here.
    ''' </summary>
    Public Shared Sub AD_RStO_BZahl_M22(ByVal temp_BZahl_Para As Object(), ByVal temp_DTA As Object(,), ByRef temp_BZahl As Object(,))                         'Stand 26.11.2018    ID0003

        '   Eing.    temp_DTA    =  DTA-Daten ab dim.2(Anzahl Strich)  und dim1(Anum)
        '   Eing.    temp_BZahl_Para                Zahl Befahrungen je T 
        '            temp.BEZ_Zahl_PG    Zahl Befahrungen je Tag nach Achsenzahl
        '   Ausgabe  temp_BZahl
        '            temp.BEZ_Zahl_PG    Zahl Befahrungen je T 
        '            temp_BZahl_Para(0)  Anzahl Meßreihe dim.1)(Intervall-Relation)
        '            temp_BZahl_Para(1)  Tagesverkehr dim.1)(Intervall-Relation)
        '            temp_BZahl_Para(1,1)  DTV                                                     
        '            temp_BZahl_Para(2)  Anteil FZ
        '            temp_BZahl_Para(3)  Daueranlagengröße
        '            temp_BZahl_Para(4)  Prog_Para.VB(2)     Anteil LBZ rechts        
        '            temp_BZahl_Para(5)  Prog_Para.VB(3)     Anteil LBZ links          
        '            temp_BZahl_Para(6)  Prog_Para.VB(4)     Anteil Überm.Str.        
        '            temp_BZahl_Para(7)  Prog_Para.VB(5)     Relation DTV-Jahr (1,02 = 2% Steigerung)                
        '            temp_BZahl_Para(8)  Prog_Para.VB(6)     nutzungsdauer Achsen                    
        '            temp_BZahl_Para(9)  Prog_Para.VB(7)     Planungszeitraum                    
        '            temp_BZahl_Para(10) Prog_Para.VB(8)     Auswahl Berechnung DTV(0 / 1)                    
        '            temp_BZahl_Para(11) Prog_Para_VB(9)     Windows Status done

        Dim temp_Zaehler As Double
        Dim temp_Wert As Double
        Dim temp_F_LBZ_R, temp_F_LBZ_L, temp_Ü_Str As Double
        Dim temp_Faktor_Jahr As Double
        Dim temp_BZahl_PG, temp_BZahl_Ges As Double

        ' Para(4) to Para(7) and Para(9) are the only parameter entries read.
        temp_F_LBZ_R = temp_BZahl_Para(4)
        temp_F_LBZ_L = temp_BZahl_Para(5)
        temp_Ü_Str = temp_BZahl_Para(6)
        temp_Faktor_Jahr = temp_BZahl_Para(7)

        Dim temp_P_Zeit As Double = temp_BZahl_Para(9)                                        'Planungszeitraum Prog.Para_PG>>(7)
        ' ReDim discards the caller's array. Mode 0 writes row 1 directly, so it needs a planning
        ' period of at least 1; temp_BZahl_Ges starts at the Double default of 0.
        ReDim temp_BZahl(temp_P_Zeit, 11)

        ' Mode 0 keeps the first year at factor 1.0; the mode 1 block below grows it already in
        ' row 1. Any other flag value leaves the array empty.
        If AD_0.Mod_1.Prog_Para_VB(7) = 0 Then
            temp_BZahl(1, 1) = 1
            temp_BZahl(1, 2) = 1.0
            ' Rounded to 3 decimals; with 250.5 and Para(4) to Para(6) all 1, row 1's product is
            ' 365 × 250.5 = 91432.5.
            temp_Wert = Math.Round(temp_DTA(0, 1) * temp_BZahl(1, 2), 3)          'DTV->> DTA
            temp_BZahl(1, 5) = temp_Wert
            temp_BZahl(1, 7) = temp_BZahl_Para(4)                                  'Faktor LBZ-Rechts
            temp_BZahl(1, 8) = temp_BZahl_Para(5)                                  'Faktor LBZ-links                       
            temp_BZahl(1, 9) = temp_BZahl_Para(6)                                  'Faktor Überm.Str.                 
            temp_BZahl(1, 10) = 365                                             'Tage        
            temp_BZahl_PG = (365 * temp_Wert * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str)
            temp_BZahl(1, 11) = temp_BZahl_PG.ToString("N2")
            temp_BZahl_Ges = temp_BZahl_Ges + temp_BZahl_PG

            'Plan_Zeitraum
            For temp_Zaehler = 2 To temp_P_Zeit Step 1

                ' The year column holds the plain row number, not an offset start value as in the
                ' other methods.
                temp_BZahl(temp_Zaehler, 1) = temp_Zaehler

                temp_BZahl(temp_Zaehler, 2) = 1 + temp_Faktor_Jahr   'Faktor Jahr 
                ' Chains from the previous row's column 5: 250.5 with growth 0.01 gives
                ' round(250.5 × 1.01, 3) = 253.005 in year 2.
                temp_Wert = Math.Round(temp_BZahl(temp_Zaehler - 1, 5) * temp_BZahl(temp_Zaehler, 2), 3)            'Berechnung DTA
                temp_BZahl(temp_Zaehler, 5) = temp_Wert
                temp_BZahl(temp_Zaehler, 7) = temp_BZahl_Para(4)                                               'Faktor LBZ-Rechts
                temp_BZahl(temp_Zaehler, 8) = temp_BZahl_Para(5)                                               'Faktor LBZ-links                       
                temp_BZahl(temp_Zaehler, 9) = temp_BZahl_Para(6)                                               'Faktor Überm.Str.                 
                temp_BZahl(temp_Zaehler, 10) = 365                                                          'Tage        
                temp_BZahl_PG = (365 * temp_Wert * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str)
                temp_BZahl(temp_Zaehler, 11) = temp_BZahl_PG.ToString("N2")

                temp_BZahl_Ges = temp_BZahl_Ges + temp_BZahl_PG

            Next temp_Zaehler

            temp_BZahl(0, 0) = temp_BZahl_Ges
            temp_BZahl(0, 1) = (temp_BZahl_Ges / 1000000d).ToString("N1")

        End If

        'AZ_ab
        If AD_0.Mod_1.Prog_Para_VB(7) = 1 Then

            ' Mode 1 grows the DTA start already in row 1, so every row sits one factor above mode
            ' 0.
            For temp_Zaehler = 1 To temp_P_Zeit Step 1

                temp_BZahl(temp_Zaehler, 1) = temp_Zaehler

                temp_BZahl(temp_Zaehler, 2) = 1 + temp_Faktor_Jahr   'Faktor Jahr

                'Berechnung DTA
                If temp_Zaehler = 1 Then
                    ' With 250.5 and growth 0.01, row 1 here is already 253.005.
                    temp_Wert = Math.Round(temp_DTA(0, 1) * temp_BZahl(temp_Zaehler, 2), 3)            'Berechnung DTA
                    temp_BZahl(temp_Zaehler, 5) = temp_Wert
                Else
                    temp_Wert = Math.Round(temp_BZahl(temp_Zaehler - 1, 5) * temp_BZahl(temp_Zaehler, 2), 3)            'Berechnung DTA
                    temp_BZahl(temp_Zaehler, 5) = temp_Wert
                End If

                temp_BZahl(temp_Zaehler, 7) = temp_BZahl_Para(4)                                               'Faktor LBZ-Rechts
                temp_BZahl(temp_Zaehler, 8) = temp_BZahl_Para(5)                                               'Faktor LBZ-links                       
                temp_BZahl(temp_Zaehler, 9) = temp_BZahl_Para(6)                                               'Faktor Überm.Str.                 
                temp_BZahl(temp_Zaehler, 10) = 365                                                          'Tage        
                temp_BZahl_PG = (365 * temp_Wert * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str)
                temp_BZahl(temp_Zaehler, 11) = temp_BZahl_PG.ToString("N2")
                temp_BZahl_Ges = temp_BZahl_Ges + temp_BZahl_PG

            Next temp_Zaehler

            ' Row 0, column 0 holds the unformatted sum of all yearly products.
            temp_BZahl(0, 0) = temp_BZahl_Ges
            ' As in mode 0, row 0, column 1 holds the total in millions formatted N1.
            temp_BZahl(0, 1) = (temp_BZahl_Ges / 1000000d).ToString("N1")

        End If

    End Sub

    ''' <summary>
    ''' Runs the same growth and table modes as AD_RStO_BZahl_M12, but every input comes from shared
    ''' state. The start value, factors and growth come from Prog_Para_VB(1) to (6), the year-index
    ''' start from Prog_Para_VB(9), and the array size from Prog_Para_RDO_RSO(6). Columns 1 to 9
    ''' hold the year index, growth factor, value, Prog_Para_VB(2) to (5), 365, and the product as
    ''' N2 text.
    ''' </summary>
    Public Shared Sub QUADAVAN_AUE(ByRef temp_AUE_Zahl As Object(,))

        Dim temp_Zaehler As Double
        Dim temp_DTV As Double
        Dim temp_F_LBZ_R, temp_F_LBZ_L, temp_Ü_Str As Double
        Dim temp_Anzahl_Jahr, temp_D_Anlagen As Double
        Dim temp_AUE_Zahl_pG, temp_AUE_Zahl_Ges As Double
        Dim temp_Faktor_Jahr12 As Double

        ' Only sizes the array; table mode later replaces the loop limit with the table's own
        ' count.
        Dim P_Zeit As Double = AD_0.Mod_1.Prog_Para_RDO_RSO(6)                                        'Planungszeitraum Prog.Para_PG>>(7)
        Dim temp_Intervall As Integer

        ' 0 is treated as 1, as in AD_RStO_BZahl_M12.
        temp_Intervall = CInt(AD_0.Mod_1.Prog_Para_VB(9))

        If temp_Intervall = 0 Then
            temp_Intervall = 1
        End If

        ReDim temp_AUE_Zahl(P_Zeit, 9)                                         'dim.1 = Zeit  dim.2 = Eig_Strich_Gefahren
        temp_AUE_Zahl_pG = 0d
        temp_AUE_Zahl_Ges = 0d

        If AD_0.Mod_1.Prog_DTV_variabel(0, 0) = 0 Then

            ' CDbl raises InvalidCastException on non-numeric entries; Prog_Para_VB(6) is added to
            ' 1 to form the yearly growth factor.
            temp_DTV = CDbl(AD_0.Mod_1.Prog_Para_VB(1))                                       'DTV    Eing.Para.
            temp_F_LBZ_R = CDbl(AD_0.Mod_1.Prog_Para_VB(2))                                 'Anteil LBZ rechts        
            temp_F_LBZ_L = CDbl(AD_0.Mod_1.Prog_Para_VB(3))                                 'Anteil LBZ links          
            temp_Ü_Str = CDbl(AD_0.Mod_1.Prog_Para_VB(4))                                    'Anteil Überm.Str.        
            temp_D_Anlagen = CDbl(AD_0.Mod_1.Prog_Para_VB(5))                               'Daueranlagengröße
            temp_Anzahl_Jahr = CDbl(AD_0.Mod_1.Prog_Para_VB(6))                              'Faktor Anzahl Jahr-Zuwachs                 

            If AD_0.Mod_1.Prog_Para_VB(7) = 0 Then
                temp_AUE_Zahl(1, 1) = temp_Intervall
                temp_AUE_Zahl(1, 2) = 1.0
                temp_Faktor_Jahr12 = temp_DTV
                temp_AUE_Zahl(1, 3) = temp_Faktor_Jahr12
                temp_AUE_Zahl(1, 4) = temp_F_LBZ_R                              'Faktor LBZ-Rechts
                temp_AUE_Zahl(1, 5) = temp_F_LBZ_L                              'Faktor LBZ-links                       
                temp_AUE_Zahl(1, 6) = temp_Ü_Str                                'Faktor Überm.Str.                 
                temp_AUE_Zahl(1, 7) = temp_D_Anlagen                            'Daueranlagengröße                 
                temp_AUE_Zahl(1, 8) = 365                                       'Tage        
                ' No Para(2)-style scaling column is used; the product multiplies column 3
                ' directly by the four factors and 365, e.g. 1000 × 0.5 × 1 × 1 × 1 × 365 =
                ' 182500.
                temp_AUE_Zahl_pG = (temp_Faktor_Jahr12) * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str * temp_D_Anlagen * 365
                temp_AUE_Zahl(1, 9) = temp_AUE_Zahl_pG.ToString("N2")
                temp_AUE_Zahl_Ges = temp_AUE_Zahl_Ges + temp_AUE_Zahl_pG

                'Plan_Zeitraum
                For temp_Zaehler = 2 To P_Zeit Step 1

                    temp_AUE_Zahl(temp_Zaehler, 1) = temp_Intervall + (temp_Zaehler - 1)

                    temp_AUE_Zahl(temp_Zaehler, 2) = 1 + temp_Anzahl_Jahr                    'Faktor Jahr
                    ' Chains from the previous row exactly as the other methods do: 1000 with
                    ' growth 0.02 gives 1020.00, then 1040.40.
                    temp_Faktor_Jahr12 = Math.Round(temp_AUE_Zahl(temp_Zaehler - 1, 3) * temp_AUE_Zahl(temp_Zaehler, 2), 2)            'Berechnung DTV
                    temp_AUE_Zahl(temp_Zaehler, 3) = temp_Faktor_Jahr12
                    temp_AUE_Zahl(temp_Zaehler, 4) = temp_F_LBZ_R                              'Faktor LBZ-Rechts
                    temp_AUE_Zahl(temp_Zaehler, 5) = temp_F_LBZ_L                              'Faktor LBZ-links                       
                    temp_AUE_Zahl(temp_Zaehler, 6) = temp_Ü_Str                                'Faktor Überm.Str.                 
                    temp_AUE_Zahl(temp_Zaehler, 7) = temp_D_Anlagen                            'Daueranlagengröße                 
                    temp_AUE_Zahl(temp_Zaehler, 8) = 365                                       'Tage        
                    temp_AUE_Zahl_pG = (temp_Faktor_Jahr12) * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str * temp_D_Anlagen * 365
                    temp_AUE_Zahl(temp_Zaehler, 9) = temp_AUE_Zahl_pG.ToString("N2")
                    ' Summed unformatted, so the N2 text in column 9 does not affect the total.
                    temp_AUE_Zahl_Ges = temp_AUE_Zahl_Ges + temp_AUE_Zahl_pG

                Next temp_Zaehler

                temp_AUE_Zahl(0, 0) = temp_AUE_Zahl_Ges
                Dim temp_0 As Double = temp_AUE_Zahl_Ges / 1000000d
                temp_AUE_Zahl(0, 1) = temp_0.ToString("N1")

            End If

            'AZ_ab
            If AD_0.Mod_1.Prog_Para_VB(7) = 1 Then

                ' Mode 1 grows already in the first row, so row 1 holds 1020.00 where mode 0 holds
                ' 1000.
                For temp_Zaehler = 1 To P_Zeit Step 1

                    temp_AUE_Zahl(temp_Zaehler, 1) = temp_Intervall + (temp_Zaehler - 1)
                    temp_AUE_Zahl(temp_Zaehler, 2) = 1 + temp_Anzahl_Jahr                    'Faktor Jahr
                    'Berechnung DTV
                    If temp_Zaehler = 1 Then
                        temp_Faktor_Jahr12 = Math.Round(temp_DTV * temp_AUE_Zahl(temp_Zaehler, 2), 2)            'Berechnung DTV
                        temp_AUE_Zahl(temp_Zaehler, 3) = temp_Faktor_Jahr12
                    Else
                        temp_Faktor_Jahr12 = Math.Round(temp_AUE_Zahl(temp_Zaehler - 1, 3) * temp_AUE_Zahl(temp_Zaehler, 2), 2)            'Berechnung DTV
                        temp_AUE_Zahl(temp_Zaehler, 3) = temp_Faktor_Jahr12
                    End If

                    temp_AUE_Zahl(temp_Zaehler, 4) = temp_F_LBZ_R
                    temp_AUE_Zahl(temp_Zaehler, 5) = temp_F_LBZ_L
                    temp_AUE_Zahl(temp_Zaehler, 6) = temp_Ü_Str
                    temp_AUE_Zahl(temp_Zaehler, 7) = temp_D_Anlagen
                    temp_AUE_Zahl(temp_Zaehler, 8) = 365                                       'Tage        
                    temp_AUE_Zahl_pG = (temp_Faktor_Jahr12) * temp_F_LBZ_R * temp_F_LBZ_L * temp_Ü_Str * temp_D_Anlagen * 365
                    temp_AUE_Zahl(temp_Zaehler, 9) = temp_AUE_Zahl_pG.ToString("N2")
                    temp_AUE_Zahl_Ges = temp_AUE_Zahl_Ges + temp_AUE_Zahl_pG

                Next temp_Zaehler

                temp_AUE_Zahl(0, 0) = temp_AUE_Zahl_Ges
                Dim temp_0 As Double = temp_AUE_Zahl_Ges / 1000000d
                temp_AUE_Zahl(0, 1) = temp_0.ToString("N1")

            End If

        Else

            'DTV-Überlagerung
            temp_AUE_Zahl_pG = 0d
            temp_AUE_Zahl_Ges = 0d
            ' The loop runs over the number of table periods, but the array was sized from
            ' Prog_Para_RDO_RSO(6). The table must not hold more periods than that, or the row
            ' index runs past the upper bound.
            P_Zeit = AD_0.Mod_1.Prog_DTV_variabel(0, 0)                   'Anzahl von DTV-Zeiträumen innerhalb Zeitintervall
            'Plan_Zeitraum
            For temp_Zaehler = 1 To P_Zeit Step 1

                ' Copies each period from Prog_DTV_variabel, with column 3 from table column 1 and
                ' columns 4 to 7 from table columns 2 to 5. If the array is larger than the table
                ' count, the rows beyond that count stay empty.
                temp_AUE_Zahl(temp_Zaehler, 1) = temp_Intervall + (temp_Zaehler - 1)
                temp_DTV = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 1)

                temp_AUE_Zahl(temp_Zaehler, 3) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 1)
                If temp_Zaehler = 1 Then
                    temp_AUE_Zahl(temp_Zaehler, 2) = Nothing
                Else
                    ' Ratio to the previous period, rounded to 4 decimals here and to 3 in
                    ' AD_RStO_BZahl_M12; 1050 after 1000 gives 1.05, and row 1 stays Nothing.
                    temp_AUE_Zahl(temp_Zaehler, 2) = Math.Round(temp_AUE_Zahl(temp_Zaehler, 3) / temp_AUE_Zahl(temp_Zaehler - 1, 3), 4)
                End If

                temp_AUE_Zahl(temp_Zaehler, 4) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 2)
                temp_AUE_Zahl(temp_Zaehler, 5) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 3)
                temp_AUE_Zahl(temp_Zaehler, 6) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 4)
                temp_AUE_Zahl(temp_Zaehler, 7) = AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 5)
                temp_AUE_Zahl(temp_Zaehler, 8) = 365                                       'Tage        
                ' Product of table columns 1 to 5 and 365; unlike AD_RStO_BZahl_M12 there is no
                ' Prog_Tool_Status switch. For example, 1000 × 0.5 × 1 × 1 × 1 × 365 = 182500.
                temp_AUE_Zahl_pG = (temp_DTV * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 2) * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 3) * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 4)) * AD_0.Mod_1.Prog_DTV_variabel(temp_Zaehler, 5) * 365
                temp_AUE_Zahl(temp_Zaehler, 9) = temp_AUE_Zahl_pG.ToString("N2")

                temp_AUE_Zahl_Ges = temp_AUE_Zahl_Ges + temp_AUE_Zahl_pG
            Next temp_Zaehler

            temp_AUE_Zahl(0, 0) = temp_AUE_Zahl_Ges
            temp_AUE_Zahl(0, 1) = (temp_AUE_Zahl_Ges / 1000000d).ToString("N1")

        End If

    End Sub

    ''' <summary>
    ''' Maps B_Zahl onto one of seven labels by ranges whose upper bound is inclusive: 3,200,000
    ''' gives BK3,2 while 3,200,001 gives BK10. Any value of 300,000 or less, including zero and
    ''' negatives, gives BK0,3. The ranges do not overlap and leave no gaps, so exactly one
    ''' assignment runs; only NaN matches none and leaves temp_BK as the caller passed it.
    ''' </summary>
    Public Shared Sub AD_RStO_BK(ByVal B_Zahl As Double, ByRef temp_BK As String)

        If B_Zahl > 32000000.0 Then
            temp_BK = "BK100"
        End If
        ' Every If is evaluated even after a match; their order does not matter because the ranges
        ' are disjoint.
        If B_Zahl > 10000000.0 And B_Zahl <= 32000000.0 Then
            temp_BK = "BK32"
        End If
        If B_Zahl > 3200000.0 And B_Zahl <= 10000000.0 Then
            temp_BK = "BK10"
        End If
        If B_Zahl > 1800000.0 And B_Zahl <= 3200000.0 Then
            temp_BK = "BK3,2"
        End If
        If B_Zahl > 1000000.0 And B_Zahl <= 1800000.0 Then
            temp_BK = "BK1,8"
        End If
        If B_Zahl > 300000.0 And B_Zahl <= 1000000.0 Then
            temp_BK = "BK1,0"
        End If
        If B_Zahl <= 300000.0 Then
            temp_BK = "BK0,3"
        End If

    End Sub

End Class
