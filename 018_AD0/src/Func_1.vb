''' <summary>
''' Shared helpers for the screens: the material colours of the layer tables and the cubic spline
''' of the lab test charts. A Module, so callers reach the members unqualified and as
''' AD_0.Func_1.X.
''' </summary>
Public Module Func_1

    ' ########################################## Materialfarben

    ''' <summary>
    ''' Back colour of a layer cell for a material code, the same colours the verification point
    ''' tables use: ADS LemonChiffon, ABS Khaki, ATS DarkKhaki, ToB SaddleBrown, FSS Olive, HGT
    ''' SeaGreen, Boden DarkOliveGreen. A suffix after "_" or a blank is ignored ("Boden_45" is
    ''' Boden); anything else, Nothing included, stays White.
    ''' </summary>
    Public Function Mat_Color(ByVal temp_Mat As Object) As Color

        If temp_Mat Is Nothing OrElse IsDBNull(temp_Mat) Then Return Color.White

        Dim temp_Kennung As String = CStr(temp_Mat).Trim()
        Dim pos As Integer = temp_Kennung.IndexOfAny(New Char() {"_"c, " "c})
        If pos > 0 Then temp_Kennung = temp_Kennung.Substring(0, pos)

        Select Case temp_Kennung.ToUpperInvariant()
            Case "ADS"
                Return Color.LemonChiffon
            Case "ABS"
                Return Color.Khaki
            Case "ATS"
                Return Color.DarkKhaki
            Case "TOB"
                Return Color.SaddleBrown
            Case "FSS"
                Return Color.Olive
            Case "HGT"
                Return Color.SeaGreen
            Case "BODEN"
                Return Color.DarkOliveGreen
            Case Else
                Return Color.White
        End Select

    End Function

    ' ########################################## Spline

    ''' <summary>
    ''' Natural cubic spline through the points (temp_x(i), temp_y(i)), i = 1 .. n, x rising.
    ''' Fills temp_P(i) with the second derivative at point i (0 at both ends) and temp_U(i) with
    ''' the width x(i + 1) - x(i) of segment i. temp_P and temp_U must reach index n.
    ''' </summary>
    Public Sub AD_SetPandU(ByVal n As Integer, ByRef temp_P() As Double, ByRef temp_U() As Double, ByVal temp_x() As Double, ByVal temp_y() As Double)

        Dim i As Integer
        Dim d(n), w(n) As Double

        If n < 2 Then Exit Sub

        For i = 1 To n - 1
            temp_U(i) = temp_x(i + 1) - temp_x(i)
        Next
        For i = 2 To n - 1
            d(i) = 2 * (temp_x(i + 1) - temp_x(i - 1))
            w(i) = 6 * ((temp_y(i + 1) - temp_y(i)) / temp_U(i) - (temp_y(i) - temp_y(i - 1)) / temp_U(i - 1))
        Next

        ' Tridiagonales System: Vorwärtselimination
        For i = 2 To n - 2
            w(i + 1) = w(i + 1) - w(i) * temp_U(i) / d(i)
            d(i + 1) = d(i + 1) - temp_U(i) * temp_U(i) / d(i)
        Next

        ' Rückwärtseinsetzen, natürliche Randbedingung
        temp_P(1) = 0
        temp_P(n) = 0
        For i = n - 1 To 2 Step -1
            temp_P(i) = (w(i) - temp_U(i) * temp_P(i + 1)) / d(i)
        Next

    End Sub

    ''' <summary>
    ''' Value of the spline set up by AD_SetPandU at temp_v in segment i (between x(i) and
    ''' x(i + 1)).
    ''' </summary>
    Public Function AD_getCurvePoint(ByVal i As Integer, ByVal temp_v As Double, ByVal temp_P() As Double, ByVal temp_U() As Double, ByVal temp_x() As Double, ByVal temp_y() As Double) As Double

        If temp_U(i) = 0 Then Return temp_y(i)

        Dim t As Double = (temp_v - temp_x(i)) / temp_U(i)
        Return t * temp_y(i + 1) + (1 - t) * temp_y(i) +
               temp_U(i) * temp_U(i) * ((t * t * t - t) * temp_P(i + 1) + ((1 - t) ^ 3 - (1 - t)) * temp_P(i)) / 6

    End Function

End Module
