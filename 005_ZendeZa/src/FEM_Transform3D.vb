Imports System.Math

''' <summary>
''' Colours of the result views: the legend colour of a value, the pixels of one element face
''' coloured by its interpolated nodal values, and the test whether a screen point lies in a face.
''' Scale options (the *_Skala_Optionen of the modules): (1) colours 1 = red-yellow-green,
''' 2 = blue-cyan-green-yellow-red; (2) 1 = continuous, 2 = in classes; (3) 1 = corner nodes only,
''' 2 = corner and mid-side nodes. The legend runs from -legMax to +legMax.
''' </summary>
Public Class FEM_Transform3D

    ''' <summary>Number of colour classes of the discretised scale.</summary>
    Private Const Anz_Klassen As Integer = 10
    ''' <summary>More pixels than this for one face count as an overflow: nothing is drawn.</summary>
    Private Const Max_Pixel As Integer = 4000000

    ''' <summary>
    ''' Writes the legend colour of temp_Wert to temp_RGB(temp_Index, 1 .. 3), each 0 .. 255.
    ''' Values beyond ±temp_legMax take the end colours.
    ''' </summary>
    Public Shared Sub FEM3D_Farbwert(ByVal temp_Farbe As Integer, ByVal temp_Verlauf As Integer, ByVal temp_Index As Integer,
                                     ByRef temp_RGB(,) As Integer, ByVal temp_legMax As Double, ByVal temp_Wert As Double)

        If temp_RGB Is Nothing OrElse temp_RGB.GetUpperBound(0) < temp_Index OrElse temp_RGB.GetUpperBound(1) < 3 Then
            ReDim temp_RGB(temp_Index, 3)
        End If

        Dim r, g, b As Integer
        Farbe_berechnen(temp_Farbe, temp_Verlauf, temp_legMax, temp_Wert, r, g, b)
        temp_RGB(temp_Index, 1) = r
        temp_RGB(temp_Index, 2) = g
        temp_RGB(temp_Index, 3) = b

    End Sub

    ''' <summary>
    ''' Rasterises one element face given by its four screen corners temp_Ecken(0 .. 3, 1 .. 2)
    ''' (x, y, in order around the face). Every pixel inside gets the value interpolated from the
    ''' nodal values temp_Werte (0 .. 3 corners; 4 .. 7 mid-side nodes of the edges 0-1, 1-2, 2-3,
    ''' 3-0, used with option (3) = 2) and its legend colour. Returns the pixels in
    ''' temp_Pixel(1 .. n, 1 .. 2), their colours in temp_RGB(1 .. n, 1 .. 3) and n in temp_Anzahl.
    ''' temp_Aussetzen = 1 means: draw nothing (degenerate face, no pixel inside, a value that is
    ''' no number, or too many pixels).
    ''' </summary>
    Public Shared Sub FEM3D_Pixel_Element(ByVal temp_Farbe As Integer, ByVal temp_Verlauf As Integer, ByRef temp_Anzahl As Integer,
                                          ByVal temp_Ecken(,) As Integer, ByRef temp_Pixel(,) As Integer, ByVal temp_Werte() As Double,
                                          ByRef temp_RGB(,) As Integer, ByVal temp_legMax As Double, ByRef temp_Aussetzen As Integer,
                                          ByVal temp_Interpol As Integer)

        Dim i As Integer
        Dim px(3), py(3) As Double

        temp_Anzahl = 0
        ReDim temp_Pixel(0, 2)
        ReDim temp_RGB(0, 3)

        For i = 0 To 3
            px(i) = temp_Ecken(i, 1)
            py(i) = temp_Ecken(i, 2)
        Next

        ' Knotenwerte prüfen
        Dim mit_Zwischenknoten As Boolean = temp_Interpol = 2 AndAlso temp_Werte.GetUpperBound(0) >= 7
        Dim n_Werte As Integer = If(mit_Zwischenknoten, 7, 3)
        For i = 0 To n_Werte
            If Double.IsNaN(temp_Werte(i)) OrElse Double.IsInfinity(temp_Werte(i)) Then
                temp_Aussetzen = 1
                Exit Sub
            End If
        Next

        ' Fläche und Rahmen
        Dim Flaeche As Double = 0
        For i = 0 To 3
            Dim j As Integer = (i + 1) Mod 4
            Flaeche += px(i) * py(j) - px(j) * py(i)
        Next
        If Abs(Flaeche) < 0.5 Then
            temp_Aussetzen = 1
            Exit Sub
        End If

        Dim minx As Integer = CInt(Floor(Min(Min(px(0), px(1)), Min(px(2), px(3)))))
        Dim maxx As Integer = CInt(Ceiling(Max(Max(px(0), px(1)), Max(px(2), px(3)))))
        Dim miny As Integer = CInt(Floor(Min(Min(py(0), py(1)), Min(py(2), py(3)))))
        Dim maxy As Integer = CInt(Ceiling(Max(Max(py(0), py(1)), Max(py(2), py(3)))))
        If CLng(maxx - minx + 1) * CLng(maxy - miny + 1) > Max_Pixel Then
            temp_Aussetzen = 1
            Exit Sub
        End If

        ' Pixel innerhalb der Fläche sammeln
        Dim Liste As New List(Of Integer())
        Dim Pkt(2) As Integer
        For y As Integer = miny To maxy
            For x As Integer = minx To maxx
                Pkt(1) = x : Pkt(2) = y
                If FEM3D_Punkt_Polygon(Pkt, temp_Ecken) Then Liste.Add(New Integer() {x, y})
            Next
        Next
        If Liste.Count = 0 Then
            temp_Aussetzen = 1
            Exit Sub
        End If

        temp_Anzahl = Liste.Count
        ReDim temp_Pixel(temp_Anzahl, 2)
        ReDim temp_RGB(temp_Anzahl, 3)

        Dim xi, eta, Wert As Double
        Dim r, g, b As Integer
        For i = 1 To temp_Anzahl
            temp_Pixel(i, 1) = Liste(i - 1)(0)
            temp_Pixel(i, 2) = Liste(i - 1)(1)
            Lokale_Koordinaten(px, py, temp_Pixel(i, 1), temp_Pixel(i, 2), xi, eta)
            Wert = Wert_interpolieren(temp_Werte, xi, eta, mit_Zwischenknoten)
            Farbe_berechnen(temp_Farbe, temp_Verlauf, temp_legMax, Wert, r, g, b)
            temp_RGB(i, 1) = r
            temp_RGB(i, 2) = g
            temp_RGB(i, 3) = b
        Next

    End Sub

    ''' <summary>
    ''' True if the point temp_Pkt(1 .. 2) (x, y) lies inside the face temp_Polygon(0 .. 3, 1 .. 2)
    ''' or on its border (even-odd rule).
    ''' </summary>
    Public Shared Function FEM3D_Punkt_Polygon(ByVal temp_Pkt() As Integer, ByVal temp_Polygon(,) As Integer) As Boolean

        Dim x As Double = temp_Pkt(1)
        Dim y As Double = temp_Pkt(2)
        Dim innen As Boolean = False
        Dim n As Integer = temp_Polygon.GetUpperBound(0) + 1

        For i As Integer = 0 To n - 1
            Dim j As Integer = (i + n - 1) Mod n
            Dim xi As Double = temp_Polygon(i, 1), yi As Double = temp_Polygon(i, 2)
            Dim xj As Double = temp_Polygon(j, 1), yj As Double = temp_Polygon(j, 2)

            ' Punkt auf der Kante
            Dim Kreuz As Double = (xj - xi) * (y - yi) - (yj - yi) * (x - xi)
            If Kreuz = 0 AndAlso x >= Min(xi, xj) AndAlso x <= Max(xi, xj) AndAlso y >= Min(yi, yj) AndAlso y <= Max(yi, yj) Then
                Return True
            End If

            If (yi > y) <> (yj > y) Then
                Dim x_Schnitt As Double = xi + (y - yi) * (xj - xi) / (yj - yi)
                If x < x_Schnitt Then innen = Not innen
            End If
        Next

        Return innen

    End Function

    ' ########################################## intern

    ''' <summary>
    ''' Local coordinates (xi, eta) in -1 .. 1 of a screen point in the bilinear face, corners
    ''' 0 (-1,-1), 1 (1,-1), 2 (1,1), 3 (-1,1); Newton iteration from the centre.
    ''' </summary>
    Private Shared Sub Lokale_Koordinaten(ByVal px() As Double, ByVal py() As Double, ByVal x As Double, ByVal y As Double,
                                          ByRef xi As Double, ByRef eta As Double)

        xi = 0 : eta = 0
        For it As Integer = 1 To 20
            Dim N0 As Double = (1 - xi) * (1 - eta) / 4, N1 As Double = (1 + xi) * (1 - eta) / 4
            Dim N2 As Double = (1 + xi) * (1 + eta) / 4, N3 As Double = (1 - xi) * (1 + eta) / 4
            Dim fx As Double = N0 * px(0) + N1 * px(1) + N2 * px(2) + N3 * px(3) - x
            Dim fy As Double = N0 * py(0) + N1 * py(1) + N2 * py(2) + N3 * py(3) - y

            ' Ableitungen nach xi und eta
            Dim dx_dxi As Double = (-(1 - eta) * px(0) + (1 - eta) * px(1) + (1 + eta) * px(2) - (1 + eta) * px(3)) / 4
            Dim dy_dxi As Double = (-(1 - eta) * py(0) + (1 - eta) * py(1) + (1 + eta) * py(2) - (1 + eta) * py(3)) / 4
            Dim dx_deta As Double = (-(1 - xi) * px(0) - (1 + xi) * px(1) + (1 + xi) * px(2) + (1 - xi) * px(3)) / 4
            Dim dy_deta As Double = (-(1 - xi) * py(0) - (1 + xi) * py(1) + (1 + xi) * py(2) + (1 - xi) * py(3)) / 4

            Dim det As Double = dx_dxi * dy_deta - dx_deta * dy_dxi
            If Abs(det) < 0.000000000001 Then Exit For
            Dim d_xi As Double = (fx * dy_deta - fy * dx_deta) / det
            Dim d_eta As Double = (fy * dx_dxi - fx * dy_dxi) / det
            xi -= d_xi
            eta -= d_eta
            xi = Max(-1.5, Min(1.5, xi))
            eta = Max(-1.5, Min(1.5, eta))
            If Abs(d_xi) < 0.000001 And Abs(d_eta) < 0.000001 Then Exit For
        Next
        xi = Max(-1, Min(1, xi))
        eta = Max(-1, Min(1, eta))

    End Sub

    ''' <summary>
    ''' Bilinear interpolation of the corner values or, with mid-side nodes, the 8-node
    ''' serendipity shape functions.
    ''' </summary>
    Private Shared Function Wert_interpolieren(ByVal w() As Double, ByVal xi As Double, ByVal eta As Double, ByVal mit_Zwischenknoten As Boolean) As Double

        If Not mit_Zwischenknoten Then
            Return ((1 - xi) * (1 - eta) * w(0) + (1 + xi) * (1 - eta) * w(1) + (1 + xi) * (1 + eta) * w(2) + (1 - xi) * (1 + eta) * w(3)) / 4
        End If

        Dim Summe As Double
        Summe = (1 - xi) * (1 - eta) * (-xi - eta - 1) / 4 * w(0)
        Summe += (1 + xi) * (1 - eta) * (xi - eta - 1) / 4 * w(1)
        Summe += (1 + xi) * (1 + eta) * (xi + eta - 1) / 4 * w(2)
        Summe += (1 - xi) * (1 + eta) * (-xi + eta - 1) / 4 * w(3)
        Summe += (1 - xi * xi) * (1 - eta) / 2 * w(4)
        Summe += (1 + xi) * (1 - eta * eta) / 2 * w(5)
        Summe += (1 - xi * xi) * (1 + eta) / 2 * w(6)
        Summe += (1 - xi) * (1 - eta * eta) / 2 * w(7)
        Return Summe

    End Function

    ''' <summary>
    ''' Legend colour: t = (value + legMax) / (2 legMax) in 0 .. 1, in classes the middle of its
    ''' class; then the colour ramp of option (1).
    ''' </summary>
    Private Shared Sub Farbe_berechnen(ByVal temp_Farbe As Integer, ByVal temp_Verlauf As Integer, ByVal temp_legMax As Double, ByVal temp_Wert As Double,
                                       ByRef r As Integer, ByRef g As Integer, ByRef b As Integer)

        Dim t As Double
        If Double.IsNaN(temp_Wert) Then
            t = 0.5
        ElseIf temp_legMax <= 0 OrElse Double.IsNaN(temp_legMax) Then
            t = If(temp_Wert > 0, 1.0, If(temp_Wert < 0, 0.0, 0.5))
        Else
            t = (temp_Wert + temp_legMax) / (2 * temp_legMax)
        End If
        t = Max(0, Min(1, t))

        If temp_Verlauf = 2 Then
            Dim k As Integer = Min(Anz_Klassen - 1, CInt(Floor(t * Anz_Klassen)))
            t = (k + 0.5) / Anz_Klassen
        End If

        Dim rr, gg, bb As Double
        If temp_Farbe = 1 Then
            ' rot - gelb - grün
            If t < 0.5 Then
                rr = 255 : gg = 255 * t / 0.5 : bb = 0
            Else
                rr = 255 * (1 - t) / 0.5 : gg = 255 : bb = 0
            End If
        Else
            ' blau - türkis - grün - gelb - rot
            Dim s As Double = t * 4
            If s < 1 Then
                rr = 0 : gg = 255 * s : bb = 255
            ElseIf s < 2 Then
                rr = 0 : gg = 255 : bb = 255 * (2 - s)
            ElseIf s < 3 Then
                rr = 255 * (s - 2) : gg = 255 : bb = 0
            Else
                rr = 255 : gg = 255 * (4 - s) : bb = 0
            End If
        End If

        r = CInt(Max(0, Min(255, Round(rr))))
        g = CInt(Max(0, Min(255, Round(gg))))
        b = CInt(Max(0, Min(255, Round(bb))))

    End Sub

End Class
