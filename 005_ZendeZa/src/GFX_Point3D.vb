' Holds a mutable 3D point and produces rotated or screen-mapped copies of it. Every transform
' reads X, Y and Z and returns a new point, leaving the original unchanged. Rotations take whole
' degrees and can be chained, for example RotateX then RotateY. The result can then be mapped to
' view coordinates, either with perspective through Project or with a fixed scale through
' GFX_Koord_Transform.
Imports System.Math

Public Class GFX_Point3D

    Protected m_x As Double
    Protected m_y As Double
    Protected m_z As Double

    Public Sub New(ByVal x As Double, ByVal y As Double, ByVal z As Double)
        Me.X = x
        Me.Y = y
        Me.Z = z
    End Sub

    Public Property X As Double
        Get
            Return m_x
        End Get
        Set(ByVal Value As Double)
            m_x = Value
        End Set
    End Property

    Public Property Y As Double
        Get
            Return m_y
        End Get
        Set(ByVal Value As Double)
            m_y = Value
        End Set
    End Property

    Public Property Z As Double
        Get
            Return m_z
        End Get
        Set(ByVal Value As Double)
            m_z = Value
        End Set
    End Property

    ''' <summary>Rotiert den Punkt im Raum um die X-Achse</summary>
    Public Function GFX_RotateX(ByVal angle As Integer) As GFX_Point3D

        Dim rad, cosa, sina, q1, q2 As Double
        ' Degrees become radians; angle 90 gives PI/2, so cosa is 0 and sina is 1.
        rad = angle * PI / 180
        cosa = Cos(rad)
        sina = Sin(rad)
        ' Rotation in the Y-Z plane with X fixed; at angle 90, point (0,1,0) becomes (0,0,1).
        q1 = Y * cosa - Z * sina
        q2 = Y * sina + Z * cosa
        Return New GFX_Point3D(X, q1, q2)
    End Function

    ''' <summary>Rotiert den Punkt im Raum um die Y-Achse</summary>
    Public Function GFX_RotateY(ByVal angle As Integer) As GFX_Point3D

        Dim rad, cosa, sina, q1, q2 As Double
        rad = angle * PI / 180
        cosa = Cos(rad)
        sina = Sin(rad)
        ' Rotation in the Z-X plane with Y fixed; at angle 90, point (1,0,0) becomes (0,0,-1).
        q2 = Z * cosa - X * sina
        q1 = Z * sina + X * cosa
        Return New GFX_Point3D(q1, Y, q2)
    End Function

    ''' <summary>Rotiert den Punkt im Raum um die Z-Achse</summary>
    Public Function GFX_RotateZ(ByVal angle As Integer) As GFX_Point3D

        Dim rad, cosa, sina, q1, q2 As Double
        rad = angle * PI / 180
        cosa = Cos(rad)
        sina = Sin(rad)
        ' Rotation in the X-Y plane with Z fixed; at angle 90, point (1,0,0) becomes (0,1,0).
        q1 = X * cosa - Y * sina
        q2 = X * sina + Y * cosa
        Return New GFX_Point3D(q1, q2, Z)
    End Function

    Public Function Project(ByVal viewWidth, ByVal viewHeight, ByVal fov, ByVal viewDistance)

        Dim factor, projX, projY As Double
        ' The scale shrinks as Z grows; fov 256, viewDistance 4 and Z 0 give factor 64.
        factor = fov / (viewDistance + Z)
        ' Adding half the view size puts the origin at the view centre, so X 1 with factor 64
        ' lands 64 right of centre; Z is passed through unchanged.
        projX = X * factor + viewWidth / 2
        projY = Y * factor + viewHeight / 2
        Return New GFX_Point3D(projX, projY, Z)

    End Function

    Public Function GFX_Koord_Transform(ByVal viewWidth, ByVal viewHeight, ByVal fov, ByVal viewDistance)

        Dim factor, projX, projY As Double
        ' Unlike Project, the scale ignores Z and viewDistance, so depth does not change the size;
        ' fov 10 maps X 1 to 10 right of centre.
        factor = fov
        projX = X * factor + viewWidth / 2
        projY = Y * factor + viewHeight / 2
        Return New GFX_Point3D(projX, projY, Z)

    End Function

End Class
