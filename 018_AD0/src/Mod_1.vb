''' <summary>
''' Every member is Shared, so the whole program holds one copy and every form reading or writing
''' these sees the same values. VB bounds are upper indices, so (1, 7) gives 2 × 8 elements.
''' </summary>
Public Class Mod_1

    ' ########################################## Steuerung Variablen
    Public Shared Prog_Modul_Wechsel(3) As Object
    Public Shared Prog_RDO_Panel_Ansicht(2) As Integer

    ' ########################################## RDO_RSO Variablen
    Public Shared Prog_RDO_RSO_Name As String
    ''' <summary>
    ''' Object array: unset slots stay Nothing, while the Double and Integer arrays start at 0.
    ''' </summary>
    Public Shared Prog_Para_RDO_RSO(9) As Object
    Public Shared Prog_RDO_Pruef(10) As Integer
    Public Shared Prog_Ber_Methode(2) As Integer
    ''' <summary>
    ''' Same 2 × 8 shape as RStO_Aufbau, ANA_Aufbau, SPP_Aufbau and AirField_Aufbau; keep them equal
    ''' if rows are copied between modules index for index.
    ''' </summary>
    Public Shared Prog_Aufbau(1, 7) As Object
    Public Shared Prog_Modell_Para_SubSchichten(6) As Object
    Public Shared Prog_Para_KontaktSp(3) As Object
    Public Shared Prog_BerPunkte(1, 5) As Object
    Public Shared Prog_SModul_MDB(1) As Double
    ''' <summary>
    ''' 17 options (0–16). ANA_Para_BerOpt has 16, and SPP_Para_BerOpt and AirField_Para_BerOpt have
    ''' 18, so an index-for-index copy must stop at the shorter bound.
    ''' </summary>
    Public Shared Prog_Para_BerOpt(16) As Object
    Public Shared Prog_TOF_zuord(1, 1) As Object
    Public Shared Prog_Para_VB(9) As Object
    Public Shared Prog_DTV_variabel(1, 6) As Object
    ' Eingabe- und Ergebniswerte Tabelle1 Spannungssumme überstich und Differenzwerte Grossknotenanalyse
    ' Spalte 1 (links)  : Knotenpunktnummern
    ' Spalte 2          : zugehörige Knotentemperaturen bei 100 Jahren
    ' Spalte 3          : zgh. 100 Jahre Überstichsummen der Größtknotenanalysewerte für Rückverformung in Richtung Anfangszustand
    ' Spalte 4          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewette für Seitliche Rückverformung)
    ' Spalte 5          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewette für Setzungen)
    Public Shared Prog_Daten_Ber(1, 1, 20) As Object          ' Werte für die Berechnung 
    ''' <summary>
    ''' Same 2 × 2 × 21 shape as Prog_Daten_Ber and Prog_Daten_Ber_HGT. The column list above counts
    ''' from 1, but the array counts from 0.
    ''' </summary>
    Public Shared Prog_Daten_Ber_Extra(1, 1, 20) As Object    ' Temperaturen, die ausserhalb der Tabellenwerte liegen werden in der Berechnung als Minimaltemperatur angesetzt.
                                                              ' Eingabe, welche Werte aus der Tabelle berücksichtigt werden (Checkliste)
    Public Shared Prog_Daten_Ber_HGT(1, 1, 20) As Object
    ' Berechnung, Plattengröße aus tatsächlichen Abmessungen abgeleitet: hier werden noch geringe Korrekturen erforderlich, weil im Programm als Quadrat (unendlich) berechnet.
    Public Shared Prog_RDO_Erg(1, 1, 5) As Double
    Public Shared Prog_ID(1, 3) As Object
    ''' <summary>
    ''' Four dimensions of bound 1 give 16 elements.
    ''' </summary>
    Public Shared Prog_Daten_Ber_TuE(1, 1, 1, 1) As Object
    Public Shared Prog_SpG_Erg(1, 8) As Object

    ' ########################################## Prob Variablen
    Public Shared Prob_Mat_Diskr(1, 8) As Object
    Public Shared Prob_SDicke_Diskr(1, 10) As Object
    ''' <summary>
    ''' The last dimension has 8 slots, like the columns of Prog_Aufbau.
    ''' </summary>
    Public Shared Prob_Gen_Aufbau(1, 1, 7) As Object
    Public Shared Prob_Gen_Mat_MasterE(1, 1, 1) As Object
    Public Shared Prob_Gen_Mat_Erm(1, 1, 1) As Object
    Public Shared Prob_ID_KAufbau(1, 1) As Integer
    ''' <summary>
    ''' Double, so cells not yet computed read as 0, not Nothing.
    ''' </summary>
    Public Shared Prob_ErmStatus(1, 1, 1) As Double
    Public Shared Prob_ErmStatus_Norm(1, 1) As Double
    Public Shared Prob_AusfW(1, 1, 1) As Double
    Public Shared Prob_AusfWGes(1) As Double

    ' ########################################## RStO Variablen
    Public Shared RStO_Name As String
    Public Shared RStO_Aufbau(1, 7) As Object
    ''' <summary>
    ''' 13 slots (0–12), the same length as ZALDETEC_RStO_BZahl.
    ''' </summary>
    Public Shared RStO_Para_M12(12) As Object
    ' RStO 12: Tafel 4: Je Schicht 2 Zeilen Spalten
    ' Spalte (von links): 1: SSNummer, 2: SSSchicht, 3: Schichtart, 4: SSDicke, 5: Zugehörige Platte %, 6: BetoninPlatte%,
    '      7: SB-Masse, 7.100 °C erforderliche Masse %, 9: E_Mod 48H, 10: E_Mod 192H,11: Thermischer Ausdehnungskoeffizient, 12: theoretische Masse Beton
    Public Shared RStO_Para_M22(13) As Object
    ''' <summary>
    ''' 3 × 5 elements, one row more than ZALDETEC_RStO_EDTA (2 × 5).
    ''' </summary>
    Public Shared RStO_EDTA(2, 4) As Object
    ''' <summary>
    ''' 15 slots, the same length as ZALDETEC_RStO_MinDicke.
    ''' </summary>
    Public Shared RStO_MinDicke(14) As Object

    ' ########################################## PMS Variablen
    Public Shared PMS_Name As String
    ''' <summary>
    ''' 2 × 52 elements.
    ''' </summary>
    Public Shared PMS_EinDaten(1, 51) As Object
    ' 0: Entlastungszeit 
    Public Shared PMS_BerPara(1) As Object  ' 0: Name, 1: Kriechkoeff. Kc
    Public Shared PMS_KlAnz(3) As Integer
    Public Shared PMS_AusDaten(1, 11) As Object   ' Ausgabe Diagramme Max. Raddruck als Funktion des Entlastungszeitpunkts
    Public Shared PMS_Progress As Integer

    ' ########################################## RStO Variablen

    Public Shared RStO_KAufbau(4) As Object

    ' ##########################################################################################################################
    ' ############################################ RDO_Q Variablen (Spannung unter Rad am Modellrand, SetzungDifferenzModellrand, Loken)

    Public Shared RDO_Q_KoordKn(1, 3) As Integer
    ''' <summary>
    ''' Same shape as SPP_ElNrZuord. RDO_Q_KoordKn likewise matches SPP_KoordKn.
    ''' </summary>
    Public Shared RDO_Q_ElNrZuord(1, 5) As Integer
    ' Eingabe- und Ergebniswerte Tabelle1 Spannungssumme überstich, Arbeitsfläche und Differenzwerte Grossknotenanalyse
    ' Spalte 1 (links)  : Knotenpunktnummern
    ' Spalte 2          : zugehörige Knotentemperaturen bei 100 Jahren
    ' Spalte 3          : zgh. 100 Jahre Überstichsummen der Größtknotenanalysewerte für Rückverformung in Richtung Anfangszustand
    ' Spalte 4          : zgh. 100 Jahre Werte für Arbeitsfläche aus Integratin der Zugbereiche (Zubereich wachsend, abnehmend) für anzusetzende Masse Kaufbau 
    ' Spalte 5          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewerte für Seitliche Rückverformung)
    ' Spalte 6          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewette für Setzungen)
    ' Temperaturabhängige Kaufbauwerte

    Public Shared RDO_Q_Daten_Ber_10t(1, 1, 18) As Object          ' Werte für die Berechnung 
    Public Shared RDO_Q_Daten_T(1, 1) As Object

    Public Shared RDO_Q_AF(3) As Integer
    Public Shared RDO_Q_Skala_Optionen(6) As Object
    Public Shared RDO_Q_Gen_QV(1, 4) As Object

    ' ##########################################################################################################################
    ' Abmessungen unverformtes Randfeld
    ' Spalte 1: x (0); Spalte 2: y (1), Spalte 3: z (Linearkoeffizient_z * x, z = unveränderte Randfeldlänge, x = 0), 4: Nr KSB-Gruppe, 5: Schichtnummer KSB
    Public Shared RDO_Erg_QV(1, 1, 5) As Double

End Class
