''' <summary>
''' Shared like Mod_1. KuV_Kist_Zonen is allocated with the class: 867 × 655 = 567,885 bytes,
''' whether or not it is used.
''' </summary>
Public Class Mod_2

    ' ######################################### Kistenmodell
    Public Shared KuV_Abfrage As Integer
    Public Shared KuV_Panel_Ansicht(2) As Integer
    ''' <summary>
    ''' 13 × 8 Doubles.
    ''' </summary>
    Public Shared Para_ncT_TG(12, 7) As Double
    Public Shared Para_RDO09_TG(13) As Double
    Public Shared H_ALK(1, 1, 2) As Object
    Public Shared H_T_RDO(1, 14) As Object
    ''' <summary>
    ''' The middle dimension has 13 slots, as many as the rows of Para_ncT_TG.
    ''' </summary>
    Public Shared H_T_ncT(1, 12, 17) As Object
    ' Eingabe- und Ergebniswerte Tabelle1 Spannungssumme überstich und Differenzwerte Grossknotenanalyse
    ' Spalte 1 (links)  : Knotenpunktnummern
    ' Spalte 2          : zugehörige Knotentemperaturen bei 100 Jahren
    ' Spalte 3          : zgh. 100 Jahre Überstichsummen der Größtknotenanalysewerte für Rückverformung in Richtung Anfangszustand
    ' Spalte 4          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewette für Seitliche Rückverformung)
    ' Spalte 5          : zgh. 100 Jahre Differenzen abs(Überstichsumme-k*Überstichsumme der Grobknotenanalysewette für Setzungen)

    Public Shared KuV_Kist_Zonen(866, 654) As Byte ' Ausschnitt, soweit nicht in schraffierten Zonen

End Class
