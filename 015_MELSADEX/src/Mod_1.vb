''' <summary>
''' Every field is Shared, so values carry over from one calculation to the next in the same process
''' unless a step resets them. All threads see the same copy.
''' </summary>
Public Class Mod_1
    '# -------------------------------------------------------------------------
    Public Const MaxMate As Integer = 99
    ''' <summary>
    ''' Arrays declared with this bound hold MaxElKn + 1 = 100000 entries, indices 0 to 99999.
    ''' Changing it also resizes BZo, BKn, BKi and BEi in Mod_4.
    ''' </summary>
    Public Const MaxElKn As Integer = 99999
    Public Const MaxPoly As Integer = 150000 '# Wert von 15000 auf 150000 geändert
    Public Const MaxStart As Integer = 10 '#  Funktionswertverlaeufe, nur für knoten, parameter
    Public Shared nknot As Integer '# Anzahl der Knoten (globale Einheit)
    Public Shared ndime As Integer '# Dimension der Struktur
    Public Shared ndofn As Integer '# Anzahl der Freiheitsgrade
    Public Const GaAnz As Integer = 3 '# Anzahl der max. Gausspunkte in je einer richtung
    Public Const MaxElaK As Integer = 20
    Public Const MaxKnaE As Integer = 20
    Public Const MaxInkr As Integer = 999
    Public Const MaxPara As Integer = 100 '# max. Anzahl möglicher Parameter
    Public Const Maxndofn As Integer = 12 '# max. Anzahl Freiheitsgrade pro Knoten
    Public Const MaxTrDa As Integer = 1000
    '# ------------------------------------------------------------------------

    '# -----------------------------eingelesene Parameter-----------------------------
    '#-allgemeine Parameter----------------------
    Public Shared BITMAP_1 As Integer
    Public Shared BITMAP_2 As Integer
    Public Shared icase As Integer '# Spannungszustand
    Public Shared Farbe As Integer '# Farbbox in der Grafik
    '# Logische Einheiten für Eingabedateien ...
    Public Shared LogNrST As Integer '#  statisch notwendiges
    Public Shared LogNrFE As Integer '#  finite Elemente
    Public Shared LogNrRE As Integer '#  Randelemente
    Public Shared LogNrKV As Integer '#  Koordinatenvektor
    Public Shared LogNrK2 As Integer '#  Druckkraftvektor
    Public Shared LogNrK3 As Integer '# Verschiebevektor
    Public Shared LogNrSK As Integer '# Steifigkeitsmatrix
    Public Shared LogNrSF As Integer '# Schleppfeder
    Public Shared LogNrSP As Integer '#   Schleppenwasserdruck
    Public Shared LogNrDE As Integer '#    Druckaufspiegelung
    Public Shared LogNrKF As Integer '#    Feldergebnisse
    Public Shared LogNrKR As Integer '#   Knotenergebnisse
    Public Shared LogNrGR As Integer '#   Kenndaten Grafik
    Public Shared LogNrGE As Integer '#   Eingabe Grafik
    Public Shared LogNrHE As Integer

    Public Shared LogNrKK As Integer '#   Kopfdaten Steifigkeitsm.
    Public Shared LogNrRL As Integer
    Public Shared LogNrLR As Integer '# Lastvektor allgemein
    Public Shared LogNrVR As Integer '# Verschiebevektor allgemein
    Public Shared LogNrKB As Integer '#  Kontrolldatei für die Statikberechnung
    Public Shared LogNrKV_old As Integer
    Public Shared LogNrK2_old As Integer
    Public Shared LogNrK3_old As Integer
    Public Shared LogNrVR_old As Integer
    Public Shared LogNrLR_old As Integer
    Public Shared LogNrKK_old As Integer
    Public Shared LogNrSK_old As Integer
    Public Shared LogNrSF_old As Integer
    Public Shared LogNrSP_old As Integer
    Public Shared LogNrDE_old As Integer
    '# --------------------------------------------
    '# Variable, die das geplottete Spannungsbild festhalten
    Public Shared iexp As Integer
    Public Shared iscol As Integer
    Public Shared ikoord As Integer
    Public Shared isperr As Integer
    '# Nullgrenze und dazugehörige Fang-Konstante für mähliche Abweichung in den Koordinaten
    Public Const [null] As Double = 0.0001
    Public Const fang As Double = 0.0001
    Public Const dnull As Double = 0.00000000001
    Public Shared det As Double '# Determinante in der Transformation
    Public Shared Tiefe As Double '# Tiefe des Grundwasserspiegels
    Public Const Pfadlaenge As Integer = 255 '# maximale Zeichenanzahl des Dateinamen für Steifigkeitsdateien und für Lastdatei
    Public Shared DFile As String '# Dateipfad der Datei, in die die Druckkraftvektoren geschrieben  und gesichert werden
    Public Shared SFile As String  '# Dateipfad der Datei, in die die Steifigkeitsmatrizen geschrieben  und gesichert werden
    Public Shared FFDFile As String '# Dateipfad der Lastdatei
    Public Shared FFSFile As String '# Dateipfad der Steifigkeitsmatrizen der finite Elemente
    Public Shared LFile As Integer
    Public Shared DExt As Boolean
    Public Shared text As String
    '# -------------------------------------------------------------------------
    Public Shared ElPar(MaxElKn, 23) As Integer '# Element-Informationen pro Element
    Public Shared KnPar(MaxElKn, 35) As Integer '# Knoten-Informationen pro Knoten
    Public Shared Pa(10237) As Integer '# Elementknotenverbindungen in einem Array
    '# Allgemeine finite Element Knoten Informationen
    Public Shared SZo(MaxElKn) As Integer
    Public Shared SGe(MaxElKn) As Integer '# Geometrie Typ
    Public Shared SKn(MaxElKn) As Integer '# Knotenzahl
    '# Allgemeine kinematische und mechanische Daten
    Public Shared SMa(MaxMate) As Integer '# Materialtype
    Public Shared SMi(MaxMate) As Integer
    Public Shared SM2(MaxMate) As Integer
    Public Shared SM4(MaxMate) As Integer
    Public Shared SM5(MaxMate) As Integer
    Public Shared SEl(396) As Integer
    Public Shared SPl(396) As Integer
    Public Shared SVe(396) As Integer
    Public Shared SVp(396) As Integer
    Public Shared SKl(MaxElKn) As Integer
    Public Shared SKs(MaxElKn) As Integer
    Public Shared SKv(MaxElKn) As Integer
    Public Shared SKf(MaxElKn) As Integer
    Public Shared SKt(MaxElKn) As Integer
    Public Shared STp(MaxElKn) As Integer
    Public Shared SFt(MaxElKn) As Integer
    Public Shared SGv(1) As Integer
    ''' <summary>
    ''' These tables and NlPar use MaxTrDa - 1 as bound, so they hold exactly 1000 entries, 0 to
    ''' 999. Index MaxTrDa is out of range here, unlike the MaxElKn tables.
    ''' </summary>
    Public Shared SZb(MaxTrDa - 1) As Integer
    Public Shared SZt(MaxTrDa - 1) As Integer
    Public Shared SZf(MaxTrDa - 1) As Integer
    Public Shared SZp(MaxTrDa - 1) As Integer
    Public Shared SZw(MaxTrDa - 1) As Integer
    '# -------------------------------------------------------------------------
    Public Shared SPa(5118) As Integer
    Public Shared SNN(MaxElKn) As Integer
    Public Shared SNK(MaxElKn) As Integer
    Public Shared SNE(MaxElKn) As Integer
    '# -------------------------------------------------------------------------
    Public Shared SKn_Block(99, MaxElKn) As Integer
    Public Shared SZo_Block(99, MaxElKn) As Integer
    ''' <summary>
    ''' 100 x 100000 x 4 Doubles is 40 million values, about 320 MB. It is allocated together with
    ''' the other shared fields when Mod_1 is initialized, not per block.
    ''' </summary>
    Public Shared KnKLS_Block(99, MaxElKn, 3) As Double
    ''' <summary>
    ''' 100 x 100000 x 24 Integers is 240 million values, about 960 MB in one array. .NET Framework
    ''' limits a single object to 2 GB by default, so larger bounds fail at allocation.
    ''' </summary>
    Public Shared ElPar_Block(99, MaxElKn, 23) As Integer
    '# -------------------------------------------------------------------------
    Public Shared Status(10) As Integer
    Public Shared r_Status(10) As Double
    Public Shared Prozess(5) As Integer
    '# -------------------------------------------------------------------------
    Public Shared UK(120, 3) As Integer
    Public Shared UZ(120) As Integer
    '# -------------------------------------------------------------------------
    Public Shared irbtot(3 * MaxElKn) As Integer
    Public Shared merknf(3 * MaxElKn) As Integer
    Public Shared fhgPos(3 * MaxElKn) As Integer

    '# -------------------------------------------------------------------------
    Public Shared PbPar(10, 8) As Integer
    Public Shared ELis(MaxPara) As Integer
    Public Shared JKOORD(3, 3) As Double
    '# Koordinatenrelevanter Vektor der finite Element und ihre Knoten
    Public Shared KnKLS(6, MaxElKn, 12) As Double
    Public Shared KnTE(5) As Double
    '# KnotenVektorKoordinaten
    Public Shared KnVKo(MaxElKn, 6) As Double
    '# ElementVektorKoordinaten
    Public Shared ElVKo(MaxElKn, 3) As Double
    '# -------------------------------------------------------------------------
    Public Shared ErPar(MaxPoly + 6, 25) As Double
    '# -------------------------------------------------------------------------
    Public Shared MaPar(MaxMate, 100) As Double
    Public Shared ItPar(MaxMate, 100) As Double
    Public Shared NlPar(MaxTrDa - 1, 15) As Double
    '# -------------------------------------------------------------------------
    Public Shared CK(74) As String
End Class
