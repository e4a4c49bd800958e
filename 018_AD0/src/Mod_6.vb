''' <summary>
''' Shared state for the analysis module: a name, status and calculation-method integers, panel and
''' display options, model and boundary parameters, three 2 × 2 Double matrices, raster and model
''' load ranges as Double coordinate arrays, and reusable bitmap and PictureBox objects. Every
''' member is Shared, so all code that uses this class reads and writes the same single copy.
''' </summary>
Public Class Mod_6

    ' *********************************************************** ANALYSE **************************************************
#Region "Mod 6"
    Public Shared ANA_Mod_Status As Integer

    Public Shared ANA_Name As String
    Public Shared ANA_Ber_Methode As Integer

    Public Shared ANA_Raster_Bel_Name As String

    Public Shared ANA_Elemente_Darst(1) As Integer
    Public Shared ANA_Daten_laden As Integer
    Public Shared ANA_Ele_Auswahl_index As Integer
    Public Shared ANA_Panel_Ansicht(2) As Integer

    Public Shared MLT_KV(1, 1) As Double
    Public Shared MLT_De(1, 1) As Double
    Public Shared MLT_Sp(1, 1) As Double

    Public Shared ANA_Aufbau(1, 7) As Object
    Public Shared ANA_Para_BerOpt(15) As Object

    Public Shared ANA_Modell_Para_SubSchichten(6) As Object
    ''' <summary>
    ''' Declared with no As clause, so its five elements are Object, as are the 7 × 3 × 4 elements
    ''' of ANA_Modell_Para_Rand.
    ''' </summary>
    Public Shared ANA_Modell_Para(4)
    Public Shared ANA_Modell_Para_Rand(6, 2, 3)
    Public Shared ANA_Modell_3D_BlockNr(1) As Integer
    Public Shared ANA_Modell_3D_Interface(1, 3) As Object

    Public Shared ANA_Skala_Optionen(4) As Object
    Public Shared ANA_Schnitt_Optionen(3) As Object
    Public Shared ANA_AWinkel(3) As Integer
    Public Shared ANA_AOptionen(6) As Integer
    Public Shared ANA_Kompo(3) As Object
    Public Shared ANA_Auswahl_Schicht(1) As Integer

    Public Shared ANA_Mat_EModul(1) As Integer

    ' Temporäre Rasterbildmatrix (welche Felder werden nach Anwendung des Rasters belegt, welcher Wert = 0.1 bzw. 1.0)
    Public Shared ANA_Raster_Bel(1, 7) As Double
    ''' <summary>
    ''' Same 2 × 5 × 3 shape as ANA_Raster_Mod_Koord.
    ''' </summary>
    Public Shared ANA_Raster_Bel_Koord(1, 4, 2) As Double
    Public Shared ANA_Mod_Bel(1, 2) As Double                 ' Belasteter Bereich Modell (von/bis)
    Public Shared ANA_Raster_Mod_Bel(1, 3) As Double          ' Belasteter Bereich Rasterbild: von/bis in Modellkoordinaten
    Public Shared ANA_Raster_Mod_Koord(1, 4, 2) As Double
    Public Shared ANA_V_XYZ(1, 3) As Double
    Public Shared ANA_Mod_Move_index(4) As Integer
    Public Shared ANA_Mod_M_Pos(2) As Integer
    ''' <summary>
    ''' The 10 × 10 bitmap is built when the class is first used, so the field is not Nothing before
    ''' other code assigns it.
    ''' </summary>
    Public Shared ANA_temp_b As Bitmap = New Bitmap(10, 10) ' Deklarieren und initialisieren

    ''' <summary>
    ''' Both PictureBox instances are created once, with no parent control, and are shared by every
    ''' caller.
    ''' </summary>
    Public Shared ANA_temp_PicBox As PictureBox = New PictureBox
    Public Shared ANA_temp_PicBox_2 As PictureBox = New PictureBox

#End Region
End Class
