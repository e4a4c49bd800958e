''' <summary>
''' Several fields repeat the Mod_1 shapes: Aufbau, SubSchichten, Para_VB, DTV_variabel, KontaktSp,
''' TOF_zuord and SModul_MDB match the Prog_ fields, while KoordKn and ElNrZuord match the RDO_Q_
''' fields. Keep them equal if data moves between these modules.
''' </summary>
Public Class Mod_7

    ' ########################################## SPP-Modul
    Public Shared SPP_Name As String
    Public Shared SPP_Ber_Methode As Integer
    Public Shared SPP_Panel_Ansicht(2) As Integer
    Public Shared SPP_Aufbau(1, 7) As Object
    Public Shared SPP_Modell_Para_SubSchichten(6) As Object
    ''' <summary>
    ''' 18 options (0–17), one more than Prog_Para_BerOpt.
    ''' </summary>
    Public Shared SPP_Para_BerOpt(17) As Object
    Public Shared SPP_Para_VB(9) As Object
    Public Shared SPP_DTV_variabel(1, 6) As Object
    Public Shared SPP_Para_KontaktSp(3) As Object
    Public Shared SPP_TOF_zuord(1, 1) As Object
    Public Shared SPP_SModul_MDB(1) As Double

    Public Shared SPP_KoordKn(1, 3) As Integer
    Public Shared SPP_ElNrZuord(1, 5) As Integer
    ' Eingabe- und Ergebniswerte Tabelle1 Spannungssumme überstich, Arbeitsfläche und Differenzwerte Grossknotenanalyse
    ' Spalte 1 (links)  : Knotenpunktnummern
    ' Spalte 2          : zugehörige Knotentemperaturen bei 100 Jahren
    ' Spalte 3          : zgh. 100 Jahre Überstichsummen der Größtknotenanalysewerte für Rückverformung in Richtung Anfangszustand
    ' Spalte 4          : zgh. 100 Jahre Werte für Arbeitsfläche aus Integratin der Zugbereiche (Zubereich wachsend, abnehmend) für anzusetzende Masse Kaufbau 
    ' Spalte 5          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewerte für Seitliche Rückverformung)
    ' Spalte 6          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewette für Setzungen)

    Public Shared SPP_Temp_Jahreszeit(4, 13) As Double  ' Die Temperaturen innerhalb des vergangenen Jahres

    ''' <summary>
    ''' Same 2 × 2 × 19 shape as RDO_Q_Daten_Ber_10t. The column list above counts from 1, the array
    ''' from 0.
    ''' </summary>
    Public Shared SPP_Daten_Ber_10t(1, 1, 18) As Object        ' Eingabe, welche Werte aus der Temperaturtabelle berücksichtigt werden (Checkliste)
    ''' <summary>
    ''' The last dimension has 5 slots here and 3 in the displacement array below.
    ''' </summary>
    Public Shared SPP_Daten_eps_plastisch_Kn(1, 1, 4) As Object    ' Zwischenspeicher für die anhand der Temperatur berechneten DTV-Daten in der Berechnung
    Public Shared SPP_Daten_Verschiebung_plastisch_Kn(1, 1, 2) As Object    ' Zwischenspeicher für die anhand der Temperatur berechneten DTV-Daten in der Berechnung
    ''' <summary>
    ''' Two slots, one for each value named in the comment.
    ''' </summary>
    Public Shared SPP_MSPT_Statistik(1) As Object   ' Temp_Grenze, Anzahl Zeiten über der Temp_Grenze
    Public Shared SPP_AOptionen(4) As Object
    Public Shared SPP_Skala_Optionen(4) As Object

End Class
