Imports System.IO
Imports AD_0
Imports AD_DatVerw
Imports AD_Modell
#Disable Warning IDE1006 ' Benennungsstile
Partial Module AD_PMS_Asphalt_Ber

    ''' <summary>
    ''' Deterministic substance evaluation of every PMS section (as AD_PMS_Berechnung_RDO_Q_thread):
    ''' build-up and point from the input row, traffic and temperature zone, AF (column 51 or the
    ''' AD_PMS_AF table for the load class), then the RDO engine in RDO\PMS_Name_0001 etc. Result row
    ''' per section: ID, NP layer, kind, service life, fatigue state after 100 years, year built,
    ''' year of the survey, remaining life, zone, AF and the error flag.
    ''' </summary>
    Sub AD_PMS_Berechnung_thread()
        Dim PMS_Anz As Integer
        Dim PMS_akt_Modell_Pfad As String
        Dim temp_Error As Integer
        Dim temp_BK As Double
        Dim temp_0 As Integer
        Dim temp_Baujahr As Integer

        PMS_Anz = PMS_EinDaten(0, 0)
        ReDim Prog_DTV_variabel(1, 6)
        Prog_DTV_variabel(0, 0) = 0

        For i = 1 To PMS_Anz
            On Error GoTo L0
            Prog_Error = 0
            PMS_AusDaten(i, 1) = PMS_EinDaten(i, 1)
            PMS_AusDaten(i, 11) = 0

            Prog_RDO_RSO_Name = PMS_Modell_Name(i)
            PMS_akt_Modell_Pfad = Prog_Projekt_Pfad + "RDO\" + Prog_RDO_RSO_Name + "\"
            If Directory.Exists(PMS_akt_Modell_Pfad) Then
                Directory.Delete(PMS_akt_Modell_Pfad, True)
            End If
            Directory.CreateDirectory(PMS_akt_Modell_Pfad)

            'Kaufbau NEU
            AD_PMS_Berechnung_KAufbau(i, Prog_Aufbau)
            AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(Prog_Aufbau, Prog_Aufbau, Prog_Modell_Para_SubSchichten)
            AD_PMS_Berechnung_NP(i, Prog_BerPunkte)
            If Prog_BerPunkte(0, 0) = 0 Then GoTo L0

            AD_PMS_Parameter_setzen(i)

            'Anpassungsfaktor
            If Func_2.Str2Val(PMS_EinDaten(i, 51)) > 0 Then
                Prog_Para_RDO_RSO(2) = Func_2.Str2Val(PMS_EinDaten(i, 51))
            Else
                temp_BK = Func_2.Str2Val(PMS_EinDaten(i, 11))
                Prog_Para_RDO_RSO(2) = QUADAVAN_RSO_AF.QUADAVAN_RSO_AF_Aufbau(10, Prog_Aufbau, temp_BK, Prog_Ber_Methode, temp_0, temp_0)
            End If

            temp_Error = 0
            QUADAVAN_DV.RDO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt, Prog_Para_VB, Prog_Para_RDO_RSO, temp_Error)
            QUADAVAN_DV.RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, temp_Error, Prog_Ber_Methode)

            AD_PMS_ncT_Zuordnung()

            DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)
            If temp_Error > 0 Then GoTo L0

            QUADAVAN_Asphalt_Berechnung_Beanspruchungen_thread()
            QUADAVAN_Asphalt_Erm_Thread()
            If Prog_Error > 0 Then GoTo L0
            QUADAVAN_DV.RDO_A_Erg_ausgeben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, Prog_BerPunkte, Prog_Para_BerOpt, Prog_RDO_Erg)

            'Ergebnis
            temp_Baujahr = AD_PMS_Baujahr_NP(i)
            PMS_AusDaten(i, 2) = PMS_EinDaten(i, 49)
            PMS_AusDaten(i, 3) = Prog_BerPunkte(1, 5)
            PMS_AusDaten(i, 4) = Math.Round(Prog_RDO_Erg(0, 1, 1), 2)
            PMS_AusDaten(i, 5) = Math.Round(Prog_RDO_Erg(Prog_RDO_Erg(0, 0, 0), 1, 5), 2)
            AD_PMS_Ergebnis_Zeile(i, temp_Baujahr)
            GoTo L1
L0:
            'Berechnung fehlgeschlagen
            PMS_AusDaten(i, 1) = PMS_EinDaten(i, 1)
            PMS_AusDaten(i, 11) = 1
            On Error GoTo -1
L1:
            PMS_Progress = (i / PMS_Anz) * 100
        Next i
    End Sub

    ''' <summary>
    ''' Probabilistic substance evaluation of every PMS section: the layer build-up (not split
    ''' into sublayers; the discretisation does that), the classes of the F_PMS_ParaProb_ dialog
    ''' (PMS_KlAnz) for stiffness and fatigue of the asphalt layers, no thickness variation, then
    ''' the RSO-prob engine in RDO-P\PMS_Name_0001 etc. Column 5 of the result is the failure
    ''' probability after 100 years [%], column 4 the year the allowed probability is reached.
    ''' </summary>
    Sub AD_PMS_Berechnung_prob_thread()
        Dim PMS_Anz As Integer
        Dim PMS_akt_Modell_Pfad As String
        Dim temp_Error As Integer
        Dim temp_Baujahr As Integer
        Dim temp_ND As Integer

        PMS_Anz = PMS_EinDaten(0, 0)
        ReDim Prog_DTV_variabel(1, 6)
        Prog_DTV_variabel(0, 0) = 0

        For i = 1 To PMS_Anz
            On Error GoTo L0
            Prog_Error = 0
            PMS_AusDaten(i, 1) = PMS_EinDaten(i, 1)
            PMS_AusDaten(i, 11) = 0

            Prog_RDO_RSO_Name = PMS_Modell_Name(i)
            PMS_akt_Modell_Pfad = Prog_Projekt_Pfad + "RDO-P\" + Prog_RDO_RSO_Name + "\"
            If Directory.Exists(PMS_akt_Modell_Pfad) Then
                Directory.Delete(PMS_akt_Modell_Pfad, True)
            End If
            Directory.CreateDirectory(PMS_akt_Modell_Pfad)

            AD_PMS_Berechnung_KAufbau(i, Prog_Aufbau)
            AD_PMS_Berechnung_NP(i, Prog_BerPunkte)
            If Prog_BerPunkte(0, 0) = 0 Then GoTo L0

            AD_PMS_Parameter_setzen(i)

            If Func_2.Str2Val(PMS_EinDaten(i, 51)) > 0 Then
                Prog_Para_RDO_RSO(2) = Func_2.Str2Val(PMS_EinDaten(i, 51))
            Else
                Prog_Para_RDO_RSO(2) = AD_PMS_AF_prob_Aufbau(Func_2.Str2Val(PMS_EinDaten(i, 11)), Prog_Para_RDO_RSO(7))
            End If

            'Diskretisierung: Asphaltschichten mit PMS_KlAnz Klassen, Unterschreitungsw. 1 %
            ReDim Prob_Mat_Diskr(Prog_Aufbau(0, 0), 8)
            Prob_Mat_Diskr(0, 0) = Prog_Aufbau(0, 0)
            For s = 1 To Prog_Aufbau(0, 0)
                Prob_Mat_Diskr(s, 1) = Prog_Aufbau(s, 1)
                Prob_Mat_Diskr(s, 2) = Prog_Aufbau(s, 2)
                If Prog_Aufbau(s, 3) = "ADS" Or Prog_Aufbau(s, 3) = "ABS" Or Prog_Aufbau(s, 3) = "ATS" Then
                    Prob_Mat_Diskr(s, 3) = 1
                    Prob_Mat_Diskr(s, 4) = PMS_KlAnz(1)
                    Prob_Mat_Diskr(s, 5) = 0.01
                    Prob_Mat_Diskr(s, 6) = 1
                    Prob_Mat_Diskr(s, 7) = PMS_KlAnz(2)
                    Prob_Mat_Diskr(s, 8) = 0.01
                    ' Without measured data in the database only one class is possible (as F_RSO_Asphalt_Diskr_Mat_).
                    For j = 1 To MDB_Daten_Steif(0, 0)
                        If MDB_Daten_Steif(j, 1) = Prog_Aufbau(s, 2) Then
                            If MDB_Daten_prob(j, If(MDB_Daten_Steif(0, 1) = 3, 4, 2)) = 0 Then
                                Prob_Mat_Diskr(s, 4) = 1
                                Prob_Mat_Diskr(s, 5) = 0
                            End If
                            If MDB_Daten_prob(j, If(MDB_Daten_Steif(0, 1) = 3, 8, 4)) = 0 Then
                                Prob_Mat_Diskr(s, 7) = 1
                                Prob_Mat_Diskr(s, 8) = 0
                            End If
                        End If
                    Next j
                Else
                    Prob_Mat_Diskr(s, 3) = 0
                    Prob_Mat_Diskr(s, 4) = 1
                    Prob_Mat_Diskr(s, 5) = 0
                    Prob_Mat_Diskr(s, 6) = 0
                    Prob_Mat_Diskr(s, 7) = 1
                    Prob_Mat_Diskr(s, 8) = 0
                End If
            Next s
            ReDim Prob_SDicke_Diskr(1, 10)
            Prob_SDicke_Diskr(0, 0) = 1
            Prob_SDicke_Diskr(1, 1) = 1
            Prob_SDicke_Diskr(1, 2) = 0
            Prob_SDicke_Diskr(1, 3) = 1

            temp_Error = 0
            QUADAVAN_DV.RSO_A_txt_schreiben(Prog_RDO_RSO_Name, Prog_Aufbau, Prog_Ber_Methode, Prog_BerPunkte, Prog_Para_KontaktSp, Prog_Para_BerOpt,
                                            Prog_Para_VB, Prog_Para_RDO_RSO, Prob_Mat_Diskr, Prob_SDicke_Diskr, temp_Error)
            QUADAVAN_DV.RDO_A_RGW_txt_schreiben(Prog_RDO_RSO_Name, Prog_Para_RDO_RSO, temp_Error, Prog_Ber_Methode)

            AD_PMS_ncT_Zuordnung()

            AD_RSO_Asphalt_Diskretisierung.AD_RSO_Asphalt_Gen_Konstruktion()
            If Prog_Error > 0 Then GoTo L0
            AD_RSO_Asphalt_Diskretisierung.AD_RSO_Gen_MasterE_ASP()
            If Prog_Error > 0 Then GoTo L0
            AD_RSO_Asphalt_Diskretisierung.AD_RSO_Gen_Erm_ASP()
            If Prog_Error > 0 Then GoTo L0

            DALRODOR.DALRODOR_SModul.MDB_SModul_anpassen(temp_Error, Prog_Para_BerOpt, Prog_SModul_MDB, Prog_Aufbau)
            If temp_Error > 0 Then GoTo L0

            AD_RSO_Asphalt_prob_Ber_Thread()
            If Prog_Error > 0 Or AD_MLT.AD_MLT_DET.MLT_Error > 0 Then GoTo L0
            AD_RSO_Asphalt_prob_Erm_Thread()
            If Prog_Error > 0 Then GoTo L0
            AD_RSO_Asphalt_prob_AusfW_Thread()
            If Prog_Error > 0 Then GoTo L0
            QUADAVAN_DV.RSO_A_AusfallW_ausgeben(Prog_RDO_RSO_Name, Prob_AusfWGes)

            'Ergebnis: Ausfallwahrscheinlichkeit nach ND, Jahr des Erreichens der zul. Ausfallw.
            temp_ND = Prog_Para_RDO_RSO(6)
            temp_Baujahr = AD_PMS_Baujahr_NP(i)
            PMS_AusDaten(i, 2) = PMS_EinDaten(i, 49)
            PMS_AusDaten(i, 3) = Prog_BerPunkte(1, 5)
            PMS_AusDaten(i, 4) = 0
            For j = 1 To temp_ND
                If Prob_AusfWGes(j) * 100 >= Prog_Para_RDO_RSO(7) Then
                    PMS_AusDaten(i, 4) = j
                    Exit For
                End If
            Next j
            PMS_AusDaten(i, 5) = Math.Round(Prob_AusfWGes(temp_ND) * 100, 2)
            AD_PMS_Ergebnis_Zeile(i, temp_Baujahr)
            GoTo L1
L0:
            PMS_AusDaten(i, 1) = PMS_EinDaten(i, 1)
            PMS_AusDaten(i, 11) = 1
            On Error GoTo -1
L1:
            PMS_Progress = (i / PMS_Anz) * 100
        Next i
    End Sub

    ''' <summary>
    ''' AF of the probabilistic ROU table (AD_PMS_AF_prob) for the build-up in Prog_Aufbau: row by the
    ''' layers under the asphalt as in QUADAVAN_RSO_AF_Aufbau(10) (FSS 1, HGT 2, VFS 3, ToB 6, none 8),
    ''' column by the load class (Bk100 … Bk0,3 as in F_RSO_AF_prob_), third index by the allowed failure
    ''' probability 10/15/20 %.
    ''' </summary>
    Private Function AD_PMS_AF_prob_Aufbau(ByVal temp_BK As Double, ByVal temp_AusfW As Double) As Integer
        Dim temp_AF(8, 7) As Integer
        Dim temp_AF_prob(8, 7, 3) As Integer
        Dim comp(4) As Boolean
        Dim temp_Zeile, temp_Spalte, temp_W As Integer

        QUADAVAN_RSO_AF.AD_PMS_AF_prob(temp_AF, temp_AF_prob, 2, 2)
        For s = 1 To Prog_Aufbau(0, 0)
            If Prog_Aufbau(s, 3) = "FSS" Then comp(1) = True
            If Prog_Aufbau(s, 3) = "HGT" And Prog_Aufbau(s, 2) = "HGT" Then comp(2) = True
            If Prog_Aufbau(s, 3) = "HGT" And Prog_Aufbau(s, 2) = "VFS" Then comp(3) = True
            If Prog_Aufbau(s, 3) = "ToB" Then comp(4) = True
        Next s
        If comp(2) Then
            temp_Zeile = 2
        ElseIf comp(3) Then
            temp_Zeile = 3
        ElseIf comp(4) Then
            temp_Zeile = 6
        ElseIf comp(1) Then
            temp_Zeile = 1
        Else
            temp_Zeile = 8
        End If
        temp_Spalte = Array.IndexOf(New Double() {100, 32, 10, 3.2, 1.8, 1.0, 0.3}, temp_BK) + 1
        If temp_AusfW = 10 Then temp_W = 1
        If temp_AusfW = 15 Then temp_W = 2
        If temp_AusfW = 20 Then temp_W = 3
        If temp_Spalte = 0 Or temp_W = 0 Then Return 0
        Return temp_AF_prob(temp_Zeile, temp_Spalte, temp_W)
    End Function

    ''' <summary>
    ''' Model name of section temp_i: PMS name and the ID padded to four digits (as in
    ''' AD_PMS_Berechnung_RDO_Q_thread).
    ''' </summary>
    Private Function PMS_Modell_Name(ByVal temp_i As Integer) As String
        Dim PMS_akt_Modell As String = CStr(PMS_EinDaten(temp_i, 1))
        If Len(PMS_akt_Modell) < 4 Then PMS_akt_Modell = PMS_akt_Modell.PadLeft(4, "0"c)
        Return PMS_Name + "_" + PMS_akt_Modell
    End Function

    ''' <summary>
    ''' Temperature zone (column 4 against H_T_ncT) and traffic of section temp_i (as
    ''' AD_PMS_Berechnung_RDO_Q_thread): DTV(SV) col 5, fA col 10, f1-f3 col 7-9, increase col 6 [%].
    ''' </summary>
    Private Sub AD_PMS_Parameter_setzen(ByVal temp_i As Integer)
        For k = 1 To H_T_ncT(0, 0, 0)
            If H_T_ncT(k, 0, 0) = PMS_EinDaten(temp_i, 4) Then
                Prog_Para_BerOpt(3) = H_T_ncT(k, 0, 0)
                Prog_Para_BerOpt(4) = k
            End If
        Next k

        Prog_Para_VB(1) = PMS_EinDaten(temp_i, 5)
        Prog_Para_VB(2) = PMS_EinDaten(temp_i, 10)
        Prog_Para_VB(3) = PMS_EinDaten(temp_i, 7)
        Prog_Para_VB(4) = PMS_EinDaten(temp_i, 8)
        Prog_Para_VB(5) = PMS_EinDaten(temp_i, 9)
        Prog_Para_VB(6) = PMS_EinDaten(temp_i, 6) / 100
        Prog_Para_VB(7) = 0
        Prog_Para_VB(8) = 0

        Prog_Para_BerOpt(7) = 0
        Prog_Para_BerOpt(8) = 10
    End Sub

    ''' <summary>
    ''' Year built of the layer named in column 49 (its third field).
    ''' </summary>
    Private Function AD_PMS_Baujahr_NP(ByVal temp_i As Integer) As Integer
        Dim temp_S As Integer = Func_2.Str2Val(PMS_EinDaten(temp_i, 49))
        If temp_S < 1 Then Return 0
        Return Func_2.Str2Val(PMS_EinDaten(temp_i, 12 + ((temp_S - 1) * 3 + 3)))
    End Function

    ''' <summary>
    ''' Columns 6-10 of the result row: year built, year of the survey, remaining life from the
    ''' survey year (year built + service life - survey year; only with a service life), zone, AF.
    ''' </summary>
    Private Sub AD_PMS_Ergebnis_Zeile(ByVal temp_i As Integer, ByVal temp_Baujahr As Integer)
        Dim temp_Jahr As Integer = Func_2.Str2Val(PMS_EinDaten(temp_i, 50))
        PMS_AusDaten(temp_i, 6) = temp_Baujahr
        PMS_AusDaten(temp_i, 7) = temp_Jahr
        If Func_2.Str2Val(PMS_AusDaten(temp_i, 4)) > 0 Then
            PMS_AusDaten(temp_i, 8) = Math.Round(temp_Baujahr + Func_2.Str2Val(PMS_AusDaten(temp_i, 4)) - temp_Jahr, 1)
        Else
            PMS_AusDaten(temp_i, 8) = 0
        End If
        PMS_AusDaten(temp_i, 9) = PMS_EinDaten(temp_i, 4)
        PMS_AusDaten(temp_i, 10) = Prog_Para_RDO_RSO(2)
    End Sub

End Module
#Enable Warning IDE1006 ' Benennungsstile
