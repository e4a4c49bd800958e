''' <summary>
''' Shared state for the Vertiefter Ausbau module. Arrays declared As Object start as Nothing.
''' </summary>
Public Class Mod_5

#Region "Mod 5"
    ' ######################################################## Vertiefter Ausbau
    Public Shared VA_Abfrage As Integer
    Public Shared VA_Panel_Ansicht(2) As Integer

    Public Shared VA_MWD_Settings(1) As Object
    Public Shared VA_MWD_LW_Bereich(1, 3) As Object
    Public Shared VA_MWD_Para(7) As Object
    Public Shared VA_MWD_PKDat(5) As Object
    Public Shared VA_MWD_PK4PB(6) As Object
    Public Shared VA_MWD_Rohdaten(1, 20) As Object

    Public Shared VA_MWD_Daten(1, 7) As Double

    ''' <summary>
    ''' One column more than VA_MWD_Data (2 × 9 against 2 × 8); both hold Doubles.
    ''' </summary>
    Public Shared VA_MWD_Daten_long(1, 8) As Double

    ''' <summary>
    ''' Five rows each, matching the first bound of VA_AWG_config.
    ''' </summary>
    Public Shared VA_Reg_Koeff(4, 7) As Object        ' Ergebnis Rohdaten jedes Koeffizienten
    Public Shared VA_Reg_Para(4, 3) As Object         ' Ergebnis Rohdaten jedes Koeffizienten
    ''' <summary>
    ''' Integer slots: a value with a fraction is rounded on storing, so 2.6 becomes 3.
    ''' </summary>
    Public Shared VA_Reg_GM_HK(3) As Integer          ' ob es Grenzmasse gibt und ob Grenzmass Minimum (0) oder Maximum (1)

    ' m_Reg_GM_HK = "Integer (Gesamtzahl) -1/0/1: keine Grenzmasse/Grenzmasse als Minimum/Grenzmass als Maximum, Integer Minimum , Integer Maximum, Double x in 100 Jahren "
    Public Shared VA_PM_config(1, 11) As Object
    Public Shared VA_PM_config_Zuordnung(1, 20, 2) As Object

    ' Alle Parameter für die Polynomial-Regression als Array
    ' Indexnummer = "Integer (Gesamtzahl) DAV-Seite, Integer Nummer betrachteter Parameter, String Parameter-Name bzw, Laufindex der Verformungswerme , Double Wert Verformung in x Jahren"
    Public Shared VA_AWG_config(4, 2) As Object
    Public Shared VA_AWG_ZF_Erg(1, 2) As Object
    ''' <summary>
    ''' Same 2 × 3 shape as VA_AWG_ZF_Erg, so it can hold an element-for-element copy.
    ''' </summary>
    Public Shared VA_AWG_ZF_Erg_copy(1, 2) As Object
    Public Shared VA_AWG_ZF_Erg_Ansicht(1) As Integer
#End Region
End Class
