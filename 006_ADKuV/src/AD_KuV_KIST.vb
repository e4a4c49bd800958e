' Maps an east/north coordinate pair to zone values from a fixed 1 km raster, and converts between
' geodetic latitude/longitude and transverse Mercator grid coordinates. The zone lookup loads the
' raster on first use from a text grid into the shared KuV_Kist_Zonen array. Cell (0, 0) of that
' array serves as a loaded flag: 0 means not yet read or failed, 1 means read. A lookup returns
' one cell, or the two or four cells that meet when a point lies exactly on a kilometre line. The
' conversion function does not use the raster and works only from series coefficients for three
' ellipsoids.
Option Strict On
Option Explicit On
Imports System.Windows.Forms
Imports AD_0

Public Class AD_KuV_KIST

    ''' <summary>
    ''' Zone bestimmen für KuV-System Nr. 2
    ''' </summary>
    Public Shared Sub AD_KuV_KIST_Zone_bestimmen(ByVal temp_Koord() As Double, ByRef temp_Zone() As Integer, ByRef temp_Error As Integer)

        Dim temp_Ost_min, temp_Nord_min As Long
        Dim temp_Ost_ueber, temp_Nord_ueber As Double
        Dim temp_Ost_int, temp_Nord_int As Integer
        Dim temp_Ost(2) As Integer
        Dim temp_Nord(2) As Integer

        ' Lower-left origin of the raster, in the units of temp_Koord (metres, given the later
        ' division by 1000). The raster spans 654000 east and 866000 north, so it has 654 by 866
        ' one-kilometre cells.
        temp_Ost_min = 3280414
        temp_Nord_min = 5237500

        ' Reads the raster on first use. A failed read leaves the flag at 0, so the next call
        ' tries again, and the error code is passed back with temp_Zone untouched.
        If Kuv_Kist_Zonen(0, 0) = 0 Then
            AD_KuV_KIST_Zone_txt_einlesen(temp_Error)
            If temp_Error <> 0 Then Exit Sub
        End If

        ' UMRECHNUNG AUF km ****************************************************
        If temp_Koord(1) <= temp_Ost_min Or temp_Koord(1) >= temp_Ost_min + 654000 Then
            ' A point on or beyond the raster edge yields a count of 0 in temp_Zone(0) and no
            ' zones.
            temp_Zone(0) = 0
            temp_Zone(1) = 0
            temp_Zone(2) = 0
            temp_Zone(3) = 0
            temp_Zone(4) = 0
            Exit Sub
        End If

        If temp_Koord(2) <= temp_Nord_min Or temp_Koord(2) >= temp_Nord_min + 866000 Then
            temp_Zone(0) = 0
            temp_Zone(1) = 0
            temp_Zone(2) = 0
            temp_Zone(3) = 0
            temp_Zone(4) = 0
            Exit Sub
        End If

        ' ueber keeps the fractional km offset and int the truncated whole km; the two are equal
        ' only when the offset is an exact multiple of 1000. Example: an east offset of 1500.5
        ' gives 1.5005 and 1, so the point lies in cell 2; an offset of 2000 gives 2.0 and 2, so
        ' the point sits on the line between cells 2 and 3.
        temp_Ost_ueber = (temp_Koord(1) - temp_Ost_min) / 1000
        temp_Nord_ueber = (temp_Koord(2) - temp_Nord_min) / 1000

        temp_Ost_int = CInt(CLng(Fix(temp_Koord(1) - temp_Ost_min)) \ 1000)
        temp_Nord_int = CInt(CLng(Fix(temp_Koord(2) - temp_Nord_min)) \ 1000)

        ' Index 0 holds how many cells (1 or 2) this axis touches. Cell indices are 1-based, so a
        ' point strictly inside km k belongs to index k + 1.
        If temp_Ost_ueber = temp_Ost_int Then
            temp_Ost(0) = 2
            temp_Ost(1) = temp_Ost_int
            temp_Ost(2) = temp_Ost_int + 1
        Else
            temp_Ost(0) = 1
            temp_Ost(1) = temp_Ost_int + 1
        End If

        If temp_Nord_ueber = temp_Nord_int Then
            temp_Nord(0) = 2
            temp_Nord(1) = temp_Nord_int
            temp_Nord(2) = temp_Nord_int + 1
        Else
            temp_Nord(0) = 1
            temp_Nord(1) = temp_Nord_int + 1
        End If

        ' temp_Zone(0) receives the cell count (1, 2 or 4) and the following entries the zone
        ' values, looked up as (north, east). Entries beyond that count are not written and keep
        ' whatever the caller's array held, so the array needs at least five elements.
        If temp_Ost(0) = 1 And temp_Nord(0) = 1 Then
            temp_Zone(0) = 1

            temp_Zone(1) = Kuv_Kist_Zonen(temp_Nord(1), temp_Ost(1))
        End If

        If temp_Ost(0) = 2 And temp_Nord(0) = 1 Then
            temp_Zone(0) = 2

            temp_Zone(1) = Kuv_Kist_Zonen(temp_Nord(1), temp_Ost(1))
            temp_Zone(2) = Kuv_Kist_Zonen(temp_Nord(1), temp_Ost(2))
        End If

        If temp_Ost(0) = 1 And temp_Nord(0) = 2 Then
            temp_Zone(0) = 2

            temp_Zone(1) = Kuv_Kist_Zonen(temp_Nord(1), temp_Ost(1))
            temp_Zone(2) = Kuv_Kist_Zonen(temp_Nord(2), temp_Ost(1))
        End If

        ' On a corner, entries 1 to 4 are the cells at lower east and lower north, lower east and
        ' upper north, upper east and lower north, then upper east and upper north.
        If temp_Ost(0) = 2 And temp_Nord(0) = 2 Then
            temp_Zone(0) = 4

            temp_Zone(1) = Kuv_Kist_Zonen(temp_Nord(1), temp_Ost(1))
            temp_Zone(2) = Kuv_Kist_Zonen(temp_Nord(2), temp_Ost(1))
            temp_Zone(3) = Kuv_Kist_Zonen(temp_Nord(1), temp_Ost(2))
            temp_Zone(4) = Kuv_Kist_Zonen(temp_Nord(2), temp_Ost(2))
        End If

    End Sub

    ''' <summary>
    ''' Zonen-Feld von KuV-System Nr. 2 einlesen
    ''' </summary>
    Public Shared Sub AD_KuV_KIST_Zone_txt_einlesen(ByRef temp_Error As Integer)

        Dim I As Integer
        Dim datei, temp_Zeile, temp_Zeichen As String
        Dim temp_Teil(1) As String
        Dim nummer As Integer
        Dim Spalte As Integer
        Dim Temp_Ort As Integer
        Dim Kontrolle, N As Integer
        Dim temp_Hilf_Integer As Integer
        Dim temp_Hilf_Long As Long

        ' ReDim discards earlier contents, so every reload starts from an all-zero raster. Row 0
        ' and column 0 are never filled from the file, which leaves cell (0, 0) free for the flag.
        ReDim KuV_Kist_Zonen(866, 654)
        KuV_Kist_Zonen(0, 0) = 0
        ' Any runtime error from here on jumps to Error1. This includes CByte overflowing on a
        ' value outside 0–255 and CInt failing on an empty field.
        On Error GoTo Error1

        datei = Prog_Projekt_Pfad & "Verkehr\Kist-Zonen.asc"

        temp_Error = 0

        ' nummer goes through a Long because OpenFileFI takes that parameter by reference as Long.
        temp_Hilf_Long = CLng(nummer)
        OpenFileFI(datei, temp_Hilf_Long, temp_Teil, temp_Error)
        nummer = CInt(temp_Hilf_Long)

        ' Only error code 3 is reported to the user; other codes return silently with temp_Error
        ' set.
        If temp_Error > 0 Then
            If temp_Error = 3 Then
                MessageBox.Show("KIST-Zonen Karte nicht gefunden!")
            End If
            Exit Sub
        End If

        ' Data rows are read from temp_Teil(7) onwards, so entries up to index 6 are skipped as
        ' header.
        Kontrolle = 6
        For I = 1 To 866
            temp_Zeile = temp_Teil(Kontrolle + I)
            temp_Zeichen = ""
            N = 1

            ' Values are separated by single spaces. The scan leaves N one past the space, so the
            ' first value is the N - 2 characters before it.
            While temp_Zeichen <> " "
                temp_Zeichen = Mid$(temp_Zeile, N, 1)
                N = N + 1
            End While
            temp_Hilf_Integer = CInt(Mid$(temp_Zeile, 1, N - 2))
            ' -1 marks a cell without a zone and is stored as 0.
            If temp_Hilf_Integer = -1 Then
                KuV_Kist_Zonen(867 - I, 1) = CByte(0)
            Else
                KuV_Kist_Zonen(867 - I, 1) = CByte(temp_Hilf_Integer)
            End If

            ' Temp_Ort remembers where the field starts; once N has stepped past the closing
            ' space, the field length is N - Temp_Ort - 1.
            Temp_Ort = N
            temp_Zeichen = ""
            While temp_Zeichen <> " "
                temp_Zeichen = Mid$(temp_Zeile, N, 1)
                N = N + 1
            End While

            temp_Hilf_Integer = CInt(Mid$(temp_Zeile, Temp_Ort, N - Temp_Ort - 1))
            If temp_Hilf_Integer = -1 Then
                KuV_Kist_Zonen(867 - I, 2) = CByte(0)
            Else
                KuV_Kist_Zonen(867 - I, 2) = CByte(temp_Hilf_Integer)
            End If

            ' Columns 3 to 653 repeat the same scan. The last column has no trailing space to
            ' search for, so it is read separately from the rest of the line.
            For Spalte = 3 To 653
                Temp_Ort = N
                temp_Zeichen = ""
                While temp_Zeichen <> " "
                    temp_Zeichen = Mid$(temp_Zeile, N, 1)
                    N = N + 1
                End While

                temp_Hilf_Integer = CInt(Mid$(temp_Zeile, Temp_Ort, N - Temp_Ort - 1))
                If temp_Hilf_Integer = -1 Then
                    KuV_Kist_Zonen(867 - I, Spalte) = CByte(0)
                Else
                    KuV_Kist_Zonen(867 - I, Spalte) = CByte(temp_Hilf_Integer)
                End If
            Next

            temp_Hilf_Integer = CInt(Mid$(temp_Zeile, N, 10))
            If temp_Hilf_Integer = -1 Then
                KuV_Kist_Zonen(867 - I, 654) = CByte(0)
            Else
                KuV_Kist_Zonen(867 - I, 654) = CByte(temp_Hilf_Integer)
            End If

        Next I
        ' The flag is set only after all 866 rows have been parsed.
        KuV_Kist_Zonen(0, 0) = 1

        Exit Sub

Error1:
        ' On error the flag is reset, so the partly filled raster is treated as not loaded and is
        ' read again on the next lookup.
        KuV_Kist_Zonen(0, 0) = 0
        temp_Error = 1
        Exit Sub

    End Sub

    ''' <summary>
    ''' k selects the direction. Values 1 and 2 take geo (radians, geo(1) latitude, geo(2)
    ''' longitude) to gk (gk(1) easting, gk(2) northing); values 3 and 4 go back. Values 1 and 3 use
    ''' 3° strips, 2 and 4 use 6° strips with scale 0.9996 when f is 0. ie selects row 1–3 of each
    ''' table. f is overwritten with its default, and geo to grid returns the strip used in m. The
    ''' function always returns 0.
    ''' </summary>
    Public Shared Function AD_KuV_KIST_umgeo(ByRef geo() As Double, ByRef gk() As Double, ByRef m As Integer, ByRef ie As Integer, ByRef f As Double, ByRef k As Integer, ByRef M_PI As Double) As Integer
        Dim i, np As Integer
        Dim l As Double
        Dim a(4, 7), n(4, 9) As Double
        Dim A0(4), B0(4), C0(4), D0(4), E0(4), V(9), U(8) As Double
        Dim eta, eta2, thh, r, lam, ekgk2, tan, cos, Ut, Ut2, QK, QK2, Vt, VVt, N2, FF, FFi As Double
        Dim ekgeo1, ekgeo2, ith, L0, dL, rho, rhoG As Double
        Dim hilf As Double

        'Diese Funktion rechnet zwischen Geodaetischen Positionen und den
        '17_Gaus-Krueger- Koordinaten um. Sie ist modifiziert fuer diese Anwendung.
        'PAR_0: Pointer auf ein Feld der Laenge 3,geo[1]=Breite[Bogen], geo[2]=Laenge[Bogen]
        '     : alles immer in Bogen-Mass
        'PAR_1: Pointer auf ein Feld der Laenge 3,gk[1]=Rechtswert gk[2]=Hochwert
        'PAR_2: Meridianstreifen 0 bedeutet automatische Bestimmung
        'PAR_3: Zugehoeriger Ellipsoid: 1=Bessel,2=International 1924 (Hayford),3=Krassowski
        'PAR_4: Maszstabsfaktor in Meridianstreifenmitte  Default=1
        'PAR_5: Klartextparameter:1Geo->33 2Geo->34 3GK->31 4GK->32

        '     : Default fuer fact ist 0.9996 bei UTM.

        'Koeffizienten fuer die Abbildung GK->Geo

        a(0, 0) = 3
        ' Each row ie holds one ellipsoid's series coefficients; column 0 and row 0 store term
        ' counts that the computations never read.
        a(1, 0) = 6
        a(2, 0) = 6
        a(3, 0) = 6

        a(1, 1) = -0.00831729565
        a(2, 1) = -0.00837809325
        a(3, 1) = -0.0083412741

        a(1, 2) = 0.00424914906
        a(2, 2) = 0.00428127367
        a(3, 2) = 0.0042618171

        a(1, 3) = -0.00113566119
        a(2, 3) = -0.00114523986
        a(3, 3) = -0.00113943676

        a(1, 4) = 0.00022976983
        a(2, 4) = 0.00023219707
        a(3, 4) = 0.00023072578

        a(1, 5) = -0.0000436398
        a(2, 5) = -0.00004421222
        a(3, 5) = -0.00004386509

        a(1, 6) = 0.00000562025
        a(2, 6) = 0.00000570244
        a(3, 6) = 0.00000565258

        ' B0 normalises the northing, and A0 scales the footpoint series into arc seconds.
        A0(0) = 3
        A0(1) = 325632.08677
        A0(2) = 325643.97199
        A0(3) = 325636.77435

        B0(0) = 3
        B0(1) = 10000855.7646
        B0(2) = 10002288.299
        B0(3) = 10002137.4975

        'Koeffizienten fuer die Abbildung Geo->GK
        n(0, 0) = 3
        n(1, 0) = 8
        n(2, 0) = 8
        n(3, 0) = 8

        n(1, 1) = 0.99000516549
        n(2, 1) = 0.98993296185
        n(3, 1) = 0.98997668705

        n(1, 2) = 0.008151877938
        n(2, 2) = 0.0082102685622
        n(3, 2) = 0.0081749091392

        n(1, 3) = -0.0039221108266
        n(2, 3) = -0.0039494704523
        n(3, 3) = -0.0039329038231

        n(1, 4) = 0.00082843879042
        n(2, 4) = 0.00083353057797
        n(3, 4) = 0.00083044951882

        n(1, 5) = -0.000064236106314
        n(2, 5) = -0.000064237399184
        n(3, 5) = -0.000064239617031

        n(1, 6) = -0.000010427152396
        n(2, 6) = -0.000010648511806
        n(3, 6) = -0.00001051133419

        n(1, 7) = 0.000003869475328
        n(2, 7) = 0.000003924855339
        n(3, 7) = 0.000003889354594

        n(1, 8) = -0.000000453094290
        n(2, 8) = -0.000000458801179
        n(3, 8) = -0.000000454836541

        '*******************************************
        'Ellipsoide:     1  Bessel 1841
        '                2  International 1924 (Hayford)
        '                3  Krassowski
        'C0 = c*Pi/2, D0 = Polkruemmungsradius c, E0 = Quadrat der zweiten Exzentrizitaet
        C0(0) = 3
        C0(1) = 10051190.877
        C0(2) = 10052996.9157
        C0(3) = 10052623.5275

        D0(0) = 3
        D0(1) = 6398786.8476
        D0(2) = 6399936.6081
        D0(3) = 6399698.9018

        E0(0) = 3
        E0(1) = 0.006719218798
        E0(2) = 0.0067681701972
        E0(3) = 0.006738525415

        ' rho converts radians to arc seconds (648000 = 180 · 3600), and rhoG converts radians to
        ' degrees.
        rho = 648000.0 / M_PI
        rhoG = 180.0 / M_PI

        If (f = 0) Then
            f = 1
            If (k = 2) Or (k = 4) Then f = 0.9996
        End If

        'Vorgehensweise:
        'Je nach Koordinatentyp die Umrechnung vornehmen.
        'Die Fallunterscheidung GK->Geo erfolgt
        If (k >= 3) Then
            'PAR_5 ist 3 oder 4(einer der beiden GK-Typen).
            'Also Umrechnung GK->Geo.
            gk(1) = (gk(1) - 500000.0) / f
            ' gk is changed in place here and restored at the end, so the caller gets back its own
            ' values up to rounding.
            gk(2) = gk(2) / f
            ' eta is the northing as a fraction of B0. The odd polynomial in eta gives the
            ' footpoint latitude thh in arc seconds, which rho turns into radians.
            eta = gk(2) / B0(ie)
            eta2 = eta * eta
            thh = A0(ie) * eta * ((((((a(ie, 6) * eta2 + a(ie, 5)) * eta2 + a(ie, 4)) * eta2 + a(ie, 3)) * eta2 + a(ie, 2)) * eta2 + a(ie, 1)) * eta2 + 1.0)
            thh = thh / rho
            tan = System.Math.Tan(thh)
            cos = System.Math.Cos(thh)
            Ut = tan * tan
            Ut2 = Ut * Ut
            QK = cos * cos * E0(ie)
            N2 = 1.0 + QK
            ' FF is the transverse radius of curvature: polar radius D0 divided by sqrt(1 + e'²
            ' cos²).
            FF = D0(ie) / System.Math.Sqrt(N2)
            QK2 = QK * QK
            Vt = Ut * QK
            VVt = Ut * QK2
            FFi = 1.0 / FF

            r = gk(1)

            ' V(i) starts as (x / FF)^i / i!, built incrementally. The following lines multiply in
            ' each term's latitude-dependent factor and sign.
            V(1) = FFi * r
            For i = 2 To 8
                V(i) = V(i - 1) * V(1) / i
            Next

            V(2) = -V(2) * N2
            V(3) = -V(3) * (N2 + 2.0 * Ut)
            V(4) = V(4) * (5.0 + 3.0 * Ut + 6.0 * QK - 6.0 * Vt - 3.0 * QK2 - 9.0 * VVt)
            V(5) = V(5) * (5.0 + 28.0 * Ut + 24.0 * Ut2 + 6.0 * QK + 8.0 * Vt)
            V(6) = -V(6) * (61.0 + 90.0 * Ut + 45.0 * Ut2 + 107.0 * QK - 162.0 * Vt - 45.0 * Ut2 * QK)
            V(7) = -V(7) * (61.0 + 662.0 * Ut + 1320.0 * Ut2 + 720.0 * Ut2 * Ut)
            V(8) = V(8) * (1385.0 + 3633.0 * Ut + 4095.0 * Ut2 + 1575.0 * Ut2 * Ut)

            ekgeo1 = 0.0
            ekgeo2 = 0.0
            ' Odd terms sum to the longitude offset times cos; even terms sum to the latitude
            ' correction that is later scaled by tan.
            For i = 1 To 4
                ekgeo1 = ekgeo1 + V(2 * i - 1)
                ekgeo2 = ekgeo2 + V(2 * i)
            Next

            If k = 3 Then
                ' Central meridian of strip m: m · 3° for 3° strips, m · 6 − 183° for 6° strips,
                ' so m = 32 gives 9°. For k above 4, hilf stays 0.
                hilf = CDbl(m * 3) / rhoG
            End If
            If k = 4 Then
                hilf = CDbl(m * 6 - 183) / rhoG
            End If
            geo(1) = ekgeo2 * tan + thh
            geo(2) = ekgeo1 / cos + hilf
            gk(1) = gk(1) * f + 500000.0
            gk(2) = gk(2) * f
        Else
            'PAR_5 ist 1 oder 2(ein Geo.-Typ)
            'Also Umrechnung Geo->GK.
            If (k = 2) Or (k = 4) Then
                ' For 6° strips, longitude 9.5° gives 9.5 / 6 + 31 = 32.58, so strip 32 with
                ' central meridian (1 · 6 + 3) = 9°. A nonzero m overrides the computed strip.
                l = Int(geo(2) * rhoG / 6.0 + 31.0)
                If Not (m = 0) Then l = m
                L0 = ((l - 31.0) * 6.0 + 3.0) / rhoG
                dL = 6.0 / rhoG
                np = 1
            Else
                ' For 3° strips, 9.5° gives (9.5 + 1.5) / 3 = 3.67, so strip 3 with central
                ' meridian 9°.
                l = Int((geo(2) * rhoG + 1.5) / 3.0)
                If Not (m = 0) Then l = m
                L0 = l * 3.0 / rhoG
                dL = 3.0 / rhoG
                np = 2
            End If
            ' eta is latitude as a fraction of a quarter circle. The Horner sum in eta², times C0,
            ' gives the meridian arc length from the equator.
            eta = 2.0 * geo(1) / M_PI
            eta2 = eta * eta
            ekgk2 = n(ie, 8) * eta2
            ekgk2 = (ekgk2 + n(ie, 7)) * eta2
            ekgk2 = (ekgk2 + n(ie, 6)) * eta2
            ekgk2 = (ekgk2 + n(ie, 5)) * eta2
            ekgk2 = (ekgk2 + n(ie, 4)) * eta2
            ekgk2 = (ekgk2 + n(ie, 3)) * eta2
            ekgk2 = (ekgk2 + n(ie, 2)) * eta2
            ekgk2 = (ekgk2 + n(ie, 1)) * eta
            ekgk2 = C0(ie) * ekgk2
            thh = geo(1)
            lam = geo(2) - L0
            tan = System.Math.Tan(thh)
            cos = System.Math.Cos(thh)
            Ut = tan * tan
            Ut2 = Ut * Ut
            QK = cos * cos * E0(ie)
            N2 = 1.0 + QK
            FF = D0(ie) / System.Math.Sqrt(N2)
            QK2 = QK * QK
            Vt = Ut * QK
            VVt = Ut * QK2
            ' V(i) = cos^i / i!, multiplied below by ellipsoid factors and, in the loop, by powers
            ' of lam.
            V(1) = cos
            For i = 2 To 8
                V(i) = V(i - 1) * cos / i
            Next
            U(1) = V(1)
            U(3) = V(3) * 2.0 * (1.0 + 3.0 * QK + 2.0 * QK2)
            U(5) = V(5) * 8.0 * (2.0 - Ut + 15.0 * (QK - Vt))
            U(7) = V(7) * 16.0 * (17.0 - 26.0 * Ut + 2.0 * Ut2)

            V(3) = V(3) * (N2 - Ut)
            V(4) = V(4) * (5.0 - Ut + 9.0 * QK + 4.0 * QK2)
            V(5) = V(5) * (5.0 - 18.0 * Ut + Ut2 + 14.0 * QK - 58.0 * Vt)
            V(6) = V(6) * (61.0 - 58.0 * Ut + Ut2 + 270.0 * QK - 330.0 * Vt)
            V(7) = V(7) * (61.0 - 479.0 * Ut + 179.0 * Ut2 - Ut2 * Ut)
            V(8) = V(8) * (1385.0 - 3111.0 * Ut + 543.0 * Ut2 - Ut2 * Ut)

            ekgeo1 = 0.0
            ekgeo2 = 0.0
            ith = 0.0
            r = lam
            ' Odd powers of lam build the easting and even powers the northing correction. r
            ' advances two powers per pass, up to lam^8.
            For i = 1 To 4
                ekgeo1 = ekgeo1 + V(2 * i - 1) * r
                ith = ith + U(2 * i - 1) * r
                r = r * lam
                ekgeo2 = ekgeo2 + V(2 * i) * r
                r = r * lam
            Next

            ' The easting gets a false easting of 500000 with no strip prefix, and both values are
            ' scaled by f.
            gk(1) = ekgeo1 * FF * f + 500000.0
            gk(2) = (ekgeo2 * FF * tan + ekgk2) * f
            m = CInt(l)

        End If

        Return 0
    End Function

End Class
