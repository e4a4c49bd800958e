''' <summary>
''' Keeps shared block data in fixed-size arrays and Integer counters, sized from MaxBlock, MaxBLE
''' and Mod_1.MaxElKn. Visual Basic bounds are inclusive upper indices, so BListe(MaxBlock, 23)
''' holds 100 by 24 entries and BZo holds 100000 by 3. The arrays are allocated with the class's
''' shared fields, and all callers share one copy.
''' </summary>
Public Class Mod_4
    ''' <summary>
    ''' Only BListe and Block are sized from this constant; the block arrays in Mod_1 use a literal
    ''' 99, so changing MaxBlock alone does not resize them.
    ''' </summary>
    Public Const MaxBlock As Integer = 99
    '# Aktueller Block
    Public Shared iBlock As Integer
    Public Shared BPa As Integer
    Public Shared iForm As Integer
    '# Blockfeldnummer
    Public Shared BAuf As Integer
    '# Blockanzahl
    Public Shared BAnz As Integer
    Public Shared BAnzE As Integer
    Public Shared BStFe As Integer
    Public Shared BKMNr As Integer
    ''' <summary>
    ''' With the +6 added at each use, the line arrays get rows 0 to 506, which is 507 rows of 4
    ''' columns for MaxBLE = 500.
    ''' </summary>
    Public Const MaxBLE As Integer = 500
    ''' <summary>
    ''' BL, BV, BF, BT and BW each come as five Integer scalars and share their letter with the BLL,
    ''' BVL, BFL, BTL and BWL array groups below.
    ''' </summary>
    Public Shared BL1 As Integer
    Public Shared BL2 As Integer
    Public Shared BL3 As Integer
    Public Shared BL4 As Integer
    Public Shared BL5 As Integer
    Public Shared BV1 As Integer
    Public Shared BV2 As Integer
    Public Shared BV3 As Integer
    Public Shared BV4 As Integer
    Public Shared BV5 As Integer
    Public Shared BF1 As Integer
    Public Shared BF2 As Integer
    Public Shared BF3 As Integer
    Public Shared BF4 As Integer
    Public Shared BF5 As Integer
    Public Shared BT1 As Integer
    Public Shared BT2 As Integer
    Public Shared BT3 As Integer
    Public Shared BT4 As Integer
    Public Shared BT5 As Integer
    Public Shared BW1 As Integer
    Public Shared BW2 As Integer
    Public Shared BW3 As Integer
    Public Shared BW4 As Integer
    Public Shared BW5 As Integer
    Public Shared KgNum As Integer
    Public Shared KlNum As Integer
    Public Shared FdNum As Integer
    Public Shared BgNum As Integer
    Public Shared VgNum As Integer
    Public Shared ZoNum As Integer
    Public Shared ZuNum As Integer
    '# -------------------------------------------------------------------------
    Public Const Pfadlaenge1 As Integer = 255 '# Maximale Zeichenkettenlänge für den Pfadnamen der Ein- und Ausgabedateien
    Public Shared IFile As String 'Eingabedatei
    Public Shared EFile As String 'Ausgabedatei
    Public Shared BListe(MaxBlock, 23) As Integer
    Public Shared Block(MaxBlock) As Integer
    Public Shared BZo(Mod_1.MaxElKn, 2) As Integer
    Public Shared BKn(Mod_1.MaxElKn, 2) As Integer
    Public Shared BKi(Mod_1.MaxElKn) As Integer
    Public Shared BEi(Mod_1.MaxElKn) As Integer
    Public Shared BPar(50) As Double
    Public Shared BMat(50) As Integer
    Public Shared BSka(3) As Integer
    Public Shared BFei(150) As Integer
    Public Shared BLoe(150) As Integer
    '# Block Liniendaten
    Public Shared BLL(MaxBLE + 6, 3) As Double
    Public Shared BLE(MaxBLE + 6, 3) As Integer
    Public Shared BLZ(MaxBLE + 6, 3) As Integer
    '# Block Flächendaten
    Public Shared BVL(156, 3) As Double
    Public Shared BVE(156, 3) As Integer
    Public Shared BVZ(156, 3) As Integer
    Public Shared BFL(156, 3) As Double
    Public Shared BFE(156, 3) As Integer
    Public Shared BFZ(156, 3) As Integer
    Public Shared BTL(156, 3) As Double
    Public Shared BTE(156, 3) As Integer
    Public Shared BTZ(156, 3) As Integer
    Public Shared BWL(156, 3) As Double
    Public Shared BWE(156, 3) As Integer
    Public Shared BWZ(156, 3) As Integer
    Public Shared D_ext(23) As String '# Erweiterung einer Datei
    Public Shared BFor(9) As String
    Public Shared TIS_NForm(1, 1) As Integer
End Class
