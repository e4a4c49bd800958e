''' <summary>
''' Shared state for the airfield module; one copy serves all forms.
''' </summary>
Public Class Mod_8

    ' ################################################################################ AirField
    Public Shared AirField_Name As String
    Public Shared AirField_Ber_Methode As Integer
    Public Shared AirField_Panel_Ansicht(2) As Integer
    Public Shared AirField_Aufbau(1, 7) As Object
    Public Shared AirField_Modell_Para_SubSchichten(6) As Object
    ''' <summary>
    ''' 18 options, as in SPP_Para_BerOpt.
    ''' </summary>
    Public Shared AirField_Para_BerOpt(17) As Object
    Public Shared AirField_Para_VB(9) As Object
    Public Shared AirField_SModul_MDB(1) As Double
    ''' <summary>
    ''' Four columns (0–3) for the three names listed.
    ''' </summary>
    Public Shared AirField_Aircraft_VB(1, 3) As Object ' Radlast, Caspage, Tirepressure
    Public Shared AirField_TOF_zuord(1, 1) As Object
    Public Shared AirField_Daten_T(1, 1, 2) As Object ' Jahr, Normaltemperatur, Maximumtemperatur
    ''' <summary>
    ''' Ten slots in the last dimension, one for each name listed.
    ''' </summary>
    Public Shared AirField_AirCraft_Daten(1, 1, 9) As Object  ' Klasse, Beschreibung, Abfertigungskosten, Joch_1, Joch_2, Joch_3, Einmal_1, Einmal_2, Einmal_3, Radabstand
    Public Shared AirField_AirCraft_Traffic(1, 5) As Object  ' AirCraft, Klasse, Anzahl/Tag, Anzahl/Jahr, Anzahl_Jahr_Monat, R/V
    Public Shared AirField_KoordKn(1, 3) As Integer
    Public Shared AirField_ElNrZuord(1, 5) As Integer
    ''' <summary>
    ''' Four dimensions: 2 × 2 × 2 × 19 elements.
    ''' </summary>
    Public Shared AirField_Daten_Ber_AirCraft(1, 1, 1, 18) As Object          ' AirCraft, Spurbreite, Temperatur
    ''' <summary>
    ''' Seven Doubles for indices 0–6. The plate and track counts (indices 5 and 6) are stored as
    ''' Double as well.
    ''' </summary>
    Public Shared AirField_AF(6) As Double ' 0-->blank, 1-->fel, 2--> länge, 3--> breite, 4--> AF in m2, 5--> Platten, 6--> Spuren (Anzahl Rad-induzierte Spuren)

    Public Shared AirField_Skala_Optionen(9) As Object
    Public Shared AirField_Gen_QV(1, 4) As Object

    ' ##########################################################################################################################
    ' Abmessungen unverformtes Randfeld
    ' Spalte 1: x (0); Spalte 2: y (1), Spalte 3: z (Linearkoeffizient_z * x, z = unveränderte Randfeldlänge, x = 0), 4: Nr KSB-Gruppe, 5: Schichtnummer KSB
    Public Shared AirField_RDO_Erg(1, 1, 5) As Double

    ''' <summary>
    ''' Same 2 × 2 × 6 Double shape as AirField_RDO_Erg, RDO_Erg_QV and Prog_RDO_Erg.
    ''' </summary>
    Public Shared AirField_RDO_Erg_QV(1, 1, 5) As Double

    ''' <summary>
    ''' 13 columns (0–12), one for each name listed after the declaration.
    ''' </summary>
    Public Shared AirField_Para_ACR(1, 12) As Object ' AirCraft, Clasa, Ausbau, Luftfahrzeugkategorie, beschreibung, Abfertigungskosten, Jochübertragung_1, Jochübertragung_2, Jochübertragung_3, Einmalübertragung_1, Einmalübertragung_2, Einmalübertragung_3, Radabstand

End Class
