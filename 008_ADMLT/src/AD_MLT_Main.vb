Imports MathNet.Numerics

''' <summary>
''' Multilayer theory (Mehrschichtentheorie, "MLT_DLL"): displacements, stresses and strains of a
''' linear-elastic layered half-space under uniform circular loads (Burmister). All layers but the
''' last have a thickness; the last layer is the half-space. For each Hankel parameter m the Love
''' stress function of every layer is written with exponentially scaled terms, exp(-m * distance
''' to the layer bottom) and exp(-m * distance to the layer top), so thick layers cannot overflow.
''' The layer coefficients follow from the surface and interface conditions, the fields are
''' integrated over m with Gauss-Legendre panels, and the loads are superposed.
''' </summary>
Public Class AD_MLT_Main

    Private Shared ReadOnly MLT_GL_x As Double() = New Integration.GaussLegendreRule(-1, 1, 8).Abscissas
    Private Shared ReadOnly MLT_GL_w As Double() = New Integration.GaussLegendreRule(-1, 1, 8).Weights

    ''' <summary>
    ''' Solves the layered system for all points and loads. All arrays keep the count in (0,0) and
    ''' the number of used columns in (i,0); units are mm, MPa.
    ''' Aufbau(i): 1 no., 2 thickness, 3 E modulus, 4 Poisson's ratio, 5 bond of the interface
    ''' below layer i as shear-spring compliance [mm/MPa] (0 = full bond, 0.035 = reduced,
    ''' 1000 = no bond): the slip of the upper layer against the lower one is -bond * tau_rz.
    ''' Last(l): 1 no., 2 contact pressure, 3 radius, 4 x, 5 y.
    ''' Punkte(p): 1 layer, 2 x, 3 y, 4 z (depth below the surface).
    ''' Erg(p, l, k) per point and load in the load's cylinder coordinates r/t/z (z downwards,
    ''' tension positive): 1-3 u r/t/z, 4-6 sigma r/t/z, 7-9 tau tz/rz/rt, 10-12 eps r/t/z,
    ''' 13-15 eps tz/rz/rt (tensor).
    ''' Extra(p, k), only when Extra(0,0) = 1, all loads superposed in x/y/z: 1-6 sigma
    ''' xx/yy/zz/yz/xz/xy, 7-12 eps xx/yy/zz/yz/xz/xy, 13-15 u x/y/z, 16-21 = 0.
    ''' Returns 0 on success (also in Status): 1 invalid layer, 2 invalid load, 3 invalid point,
    ''' 4 singular system, 9 any other error.
    ''' </summary>
    Public Shared Function AD_MLT_calc(ByRef MLT_Erg(,,) As Double, ByVal MLT_Aufbau(,) As Double, ByVal MLT_Last(,) As Double,
                                       ByVal MLT_Punkte(,) As Double, ByRef MLT_Status As Integer, ByRef MLT_Extra(,) As Object) As Integer
        Dim Fehler As Integer
        Try
            Fehler = MLT_rechnen(MLT_Erg, MLT_Aufbau, MLT_Last, MLT_Punkte, MLT_Extra)
        Catch ex As Exception
            Fehler = 9
        End Try
        MLT_Status = Fehler
        Return Fehler
    End Function

    Private Shared Function MLT_rechnen(MLT_Erg(,,) As Double, MLT_Aufbau(,) As Double, MLT_Last(,) As Double,
                                        MLT_Punkte(,) As Double, MLT_Extra(,) As Object) As Integer
        Dim S As New MLT_Schichtsystem
        Dim n As Integer = CInt(MLT_Aufbau(0, 0))
        If n < 1 Then Return 1
        If Not S.Einrichten(MLT_Aufbau, n) Then Return 1

        Dim nL As Integer = CInt(MLT_Last(0, 0))
        Dim nP As Integer = CInt(MLT_Punkte(0, 0))
        For l As Integer = 1 To nL
            If MLT_Last(l, 3) <= 0 Then Return 2
        Next

        Dim mitExtra As Boolean = False
        If MLT_Extra IsNot Nothing Then
            If MLT_Extra(0, 0) IsNot Nothing Then mitExtra = (CDbl(MLT_Extra(0, 0)) = 1)
        End If

        ' Integrals per load: uz, ur, sigma z, tau rz, sigma r, sigma t
        Dim Integral(nL, 5) As Double
        Dim r(nL), cosL(nL), sinL(nL) As Double
        Dim F(6) As Double

        For p As Integer = 1 To nP
            Dim xP As Double = MLT_Punkte(p, 2)
            Dim yP As Double = MLT_Punkte(p, 3)
            Dim z As Double = MLT_Punkte(p, 4)
            If z < 0 Then Return 3
            Dim j As Integer = S.Schicht_finden(CInt(MLT_Punkte(p, 1)), z)
            Dim nu As Double = S.Nu(j)
            Dim Oberfl As Boolean = (j = 1 And z <= 0.001)
            If Oberfl Then z = 0
            ' Halbraum: points in layer 1 above its bottom take the homogeneous half-space of
            ' layer 1 out of the integrand and add it directly (closed form at the surface, the
            ' disc integral of Boussinesq below); what is left decays like exp(-m(2 h1 - z)).
            Dim Halbraum As Boolean = (j = 1 And (n = 1 Or z < S.zU(1)))

            Dim RA_max As Double = 0
            For l As Integer = 1 To nL
                Dim dx As Double = xP - MLT_Last(l, 4)
                Dim dy As Double = yP - MLT_Last(l, 5)
                r(l) = Math.Sqrt(dx * dx + dy * dy)
                If r(l) > 0.000001 Then
                    cosL(l) = dx / r(l) : sinL(l) = dy / r(l)
                Else
                    r(l) = 0 : cosL(l) = 1 : sinL(l) = 0
                End If
                RA_max = Math.Max(RA_max, r(l) + MLT_Last(l, 3))
                For k As Integer = 0 To 5
                    Integral(l, k) = 0
                Next
            Next

            ' Hankel integral over m in Gauss panels: at most half a period of J(m (r + a)) wide,
            ' finer near m = 0; it ends where exp(-m z), or exp(-m (2 h1 - z)) without the
            ' half-space, is negligible.
            If nL > 0 And n > 1 Then
                Dim Abkl As Double = If(Halbraum, 2 * S.Dicke(1) - z, z)
                Dim m_max As Double = 30 / Abkl
                Dim w_Osz As Double = Math.PI / RA_max
                Dim w_min As Double = 0.5 / Math.Max(Math.Max(z, S.zO(n)), RA_max)
                If w_min > w_Osz Then w_min = w_Osz
                Dim m0 As Double = 0
                Dim Panel As Integer = 0
                Do While m0 < m_max And Panel < 200000
                    Dim w As Double = Math.Min(w_Osz, Math.Max(w_min, 0.25 * m0))
                    For g As Integer = 0 To MLT_GL_x.Length - 1
                        Dim m As Double = m0 + w * (1 + MLT_GL_x(g)) / 2
                        Dim Wg As Double = w / 2 * MLT_GL_w(g)
                        If Not S.Loesen(m) Then Return 4
                        S.Feld(j, m, z, F)
                        If Halbraum Then S.Feld_Halbraum(m, z, F)
                        For l As Integer = 1 To nL
                            Dim a As Double = MLT_Last(l, 3)
                            Dim wl As Double = Wg * MLT_Last(l, 2) * a * SpecialFunctions.BesselJ(1, m * a)
                            If wl = 0 Then Continue For
                            Dim mr As Double = m * r(l)
                            Dim J0r As Double = 1
                            Dim J1r As Double = 0
                            Dim J1r_mr As Double = 0.5
                            If r(l) > 0 Then
                                J0r = SpecialFunctions.BesselJ(0, mr)
                                J1r = SpecialFunctions.BesselJ(1, mr)
                                J1r_mr = J1r / mr
                            End If
                            Integral(l, 0) += wl * F(2) / m * J0r
                            Integral(l, 1) += wl * F(3) / m * J1r
                            Integral(l, 2) += wl * F(0) * J0r
                            Integral(l, 3) += wl * F(1) * J1r
                            Integral(l, 4) += wl * (F(4) * J0r - F(5) * J1r_mr)
                            Integral(l, 5) += wl * (F(6) * J0r + F(5) * J1r_mr)
                        Next
                    Next
                    m0 += w
                    Panel += 1
                Loop
            End If

            If Halbraum Then
                For l As Integer = 1 To nL
                    If Oberfl Then
                        MLT_Halbraum_Oberfl(MLT_Last(l, 2), MLT_Last(l, 3), r(l), S.Nu(1), S.G(1), Integral, l)
                    Else
                        MLT_Halbraum_Tiefe(MLT_Last(l, 2), MLT_Last(l, 3), r(l), z, S.Nu(1), S.EM(1), Integral, l)
                    End If
                Next
            End If

            Dim Ex(15) As Double
            For l As Integer = 1 To nL
                Dim uz As Double = Integral(l, 0), ur As Double = Integral(l, 1)
                Dim sz As Double = Integral(l, 2), trz As Double = Integral(l, 3)
                Dim sr As Double = Integral(l, 4), st As Double = Integral(l, 5)
                Dim er As Double = (sr - nu * (st + sz)) / S.EM(j)
                Dim et As Double = (st - nu * (sr + sz)) / S.EM(j)
                Dim ez As Double = (sz - nu * (sr + st)) / S.EM(j)
                Dim erz As Double = trz / (2 * S.G(j))

                MLT_Erg(p, l, 1) = ur : MLT_Erg(p, l, 2) = 0 : MLT_Erg(p, l, 3) = uz
                MLT_Erg(p, l, 4) = sr : MLT_Erg(p, l, 5) = st : MLT_Erg(p, l, 6) = sz
                MLT_Erg(p, l, 7) = 0 : MLT_Erg(p, l, 8) = trz : MLT_Erg(p, l, 9) = 0
                MLT_Erg(p, l, 10) = er : MLT_Erg(p, l, 11) = et : MLT_Erg(p, l, 12) = ez
                MLT_Erg(p, l, 13) = 0 : MLT_Erg(p, l, 14) = erz : MLT_Erg(p, l, 15) = 0

                ' r/t into x/y, summed over the loads
                Dim cs As Double = cosL(l), sn As Double = sinL(l)
                Ex(1) += sr * cs * cs + st * sn * sn
                Ex(2) += sr * sn * sn + st * cs * cs
                Ex(3) += sz
                Ex(4) += trz * sn
                Ex(5) += trz * cs
                Ex(6) += (sr - st) * sn * cs
                Ex(7) += er * cs * cs + et * sn * sn
                Ex(8) += er * sn * sn + et * cs * cs
                Ex(9) += ez
                Ex(10) += erz * sn
                Ex(11) += erz * cs
                Ex(12) += (er - et) * sn * cs
                Ex(13) += ur * cs
                Ex(14) += ur * sn
                Ex(15) += uz
            Next
            If mitExtra Then
                For k As Integer = 1 To Math.Min(21, MLT_Extra.GetUpperBound(1))
                    MLT_Extra(p, k) = If(k <= 15, Ex(k), 0.0)
                Next
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Adds the surface values of a homogeneous half-space (layer 1) under a circular load p,
    ''' radius a, at distance r to Integral(l, 0..5); at r = a the mean of both sides, as the integrals
    ''' give it.
    ''' </summary>
    Private Shared Sub MLT_Halbraum_Oberfl(p As Double, a As Double, r As Double, nu As Double, G As Double, Integral(,) As Double, l As Integer)
        Dim Rand As Boolean = Math.Abs(r - a) <= 0.000000001 * a
        If r < a And Not Rand Then
            Integral(l, 2) += -p
            Integral(l, 4) += -(1 + 2 * nu) * p / 2
            Integral(l, 5) += -(1 + 2 * nu) * p / 2
        ElseIf Rand Then
            Integral(l, 2) += -p / 2
            Integral(l, 4) += -nu * p
            Integral(l, 5) += -p / 2
        Else
            Integral(l, 4) += (1 - 2 * nu) * p * a * a / (2 * r * r)
            Integral(l, 5) += -(1 - 2 * nu) * p * a * a / (2 * r * r)
        End If
        If r <= a Then
            Integral(l, 1) += -(1 - 2 * nu) * p * r / (4 * G)
            Integral(l, 0) += (1 - nu) / G * p * a * 2 / Math.PI * MLT_Ellip_E(r / a)
        Else
            Dim k As Double = a / r
            Integral(l, 1) += -(1 - 2 * nu) * p * a * a / (4 * G * r)
            Integral(l, 0) += (1 - nu) / G * p * r * 2 / Math.PI * (MLT_Ellip_E(k) - (1 - k * k) * MLT_Ellip_K(k))
        End If
    End Sub

    ''' <summary>
    ''' Adds the values of a homogeneous half-space (layer 1) under a circular load p, radius a, at
    ''' distance d and depth z > 0 to Integral(l, 0..5): the Boussinesq point load integrated over
    ''' the disc, in closed form along each ray from the point and numerically over the ray angle.
    ''' </summary>
    Private Shared Sub MLT_Halbraum_Tiefe(p As Double, a As Double, d As Double, z As Double, nu As Double, EM As Double, Integral(,) As Double, l As Integer)
        Dim G1(5), G2(5), Summe(5) As Double
        Dim Innen As Boolean = d < a
        Dim beta As Double = If(Innen, 0, Math.Asin(a / d))
        Dim t0 As Double = If(Innen, 0, -Math.PI / 2)
        Dim nPan As Integer = CInt(Math.Min(2048, Math.Max(16, 8 * a / (z + Math.Abs(a - d)))))
        Dim w As Double = If(Innen, 2 * Math.PI, Math.PI) / nPan
        For Pan As Integer = 0 To nPan - 1
            For g As Integer = 0 To MLT_GL_x.Length - 1
                Dim t As Double = t0 + w * (Pan + (1 + MLT_GL_x(g)) / 2)
                Dim dpsi As Double = w / 2 * MLT_GL_w(g)
                Dim cs, sn, S1, S2 As Double
                If Innen Then
                    cs = Math.Cos(t) : sn = Math.Sin(t)
                    S1 = 0 : S2 = -d * cs + Math.Sqrt(a * a - d * d * sn * sn)
                Else
                    Dim chi As Double = beta * Math.Sin(t)
                    dpsi *= beta * Math.Cos(t)
                    cs = -Math.Cos(chi) : sn = -Math.Sin(chi)
                    Dim Wurzel As Double = Math.Sqrt(Math.Max(0, a * a - d * d * sn * sn))
                    S1 = -d * cs - Wurzel : S2 = -d * cs + Wurzel
                End If
                MLT_Boussinesq_Strahl(S1, z, nu, EM, G1)
                MLT_Boussinesq_Strahl(S2, z, nu, EM, G2)
                Summe(0) += dpsi * (G2(0) - G1(0))
                Summe(1) -= dpsi * (G2(1) - G1(1)) * cs
                Summe(2) += dpsi * (G2(2) - G1(2))
                Summe(3) -= dpsi * (G2(3) - G1(3)) * cs
                Summe(4) += dpsi * ((G2(4) - G1(4)) * cs * cs + (G2(5) - G1(5)) * sn * sn)
                Summe(5) += dpsi * ((G2(4) - G1(4)) * sn * sn + (G2(5) - G1(5)) * cs * cs)
            Next
        Next
        For k As Integer = 0 To 5
            Integral(l, k) += p * Summe(k)
        Next
    End Sub

    ''' <summary>
    ''' Integral over 0..s of the Boussinesq point-load fields (unit load at horizontal distance s,
    ''' depth z) times s: 0 uz, 1 ur, 2 sigma z, 3 tau rz, 4 sigma r, 5 sigma t.
    ''' </summary>
    Private Shared Sub MLT_Boussinesq_Strahl(s As Double, z As Double, nu As Double, EM As Double, G() As Double)
        Dim rho As Double = Math.Sqrt(s * s + z * z)
        Dim ash As Double = Math.Log((s + rho) / z)
        Dim fu As Double = (1 + nu) / (2 * Math.PI * EM)
        G(0) = fu * (2 * (1 - nu) * rho - z * z / rho)
        G(1) = fu * (z * ash - z * s / rho - (1 - 2 * nu) * (s - z * ash))
        G(2) = z ^ 3 / (2 * Math.PI * rho ^ 3)
        G(3) = -s ^ 3 / (2 * Math.PI * rho ^ 3)
        G(4) = ((1 - 2 * nu) * Math.Log(rho + z) + 3 * z / rho - z ^ 3 / rho ^ 3) / (2 * Math.PI)
        G(5) = (1 - 2 * nu) * (-z / rho - Math.Log(rho + z)) / (2 * Math.PI)
    End Sub

    ''' <summary>Complete elliptic integral of the first kind K(k) (arithmetic-geometric mean).</summary>
    Private Shared Function MLT_Ellip_K(k As Double) As Double
        Dim a As Double = 1, b As Double = Math.Sqrt(1 - k * k)
        Do While Math.Abs(a - b) > 0.000000000000001 * a
            Dim a1 As Double = (a + b) / 2
            b = Math.Sqrt(a * b) : a = a1
        Loop
        Return Math.PI / (2 * a)
    End Function

    ''' <summary>Complete elliptic integral of the second kind E(k) (arithmetic-geometric mean).</summary>
    Private Shared Function MLT_Ellip_E(k As Double) As Double
        If k >= 1 Then Return 1
        Dim a As Double = 1, b As Double = Math.Sqrt(1 - k * k), c As Double = k
        Dim Summe As Double = k * k / 2, f As Double = 0.5
        Do While Math.Abs(c) > 0.000000000000001
            c = (a - b) / 2
            Dim a1 As Double = (a + b) / 2
            b = Math.Sqrt(a * b) : a = a1
            f *= 2
            Summe += f * c * c
        Loop
        Return Math.PI / (2 * a) * (1 - Summe)
    End Function

    ''' <summary>
    ''' The layered system for one Hankel parameter m. Layer i above the half-space has the stress
    ''' function phi = (A e^(-mt) + B mt e^(-mt) + C e^(-ms) + D ms e^(-ms)) / m^3 with t the
    ''' distance to its bottom and s to its top; the half-space has C and D only. The load is
    ''' sigma z = -J0(mr) at the surface.
    ''' </summary>
    Private Class MLT_Schichtsystem
        Public n As Integer
        Public Dicke(), EM(), Nu(), G(), AK(), zO(), zU() As Double
        Private NGl As Integer
        Private Mat(,), Rhs(), Koeff(), d(3) As Double
        Private Eref As Double

        Public Function Einrichten(Aufbau(,) As Double, Anzahl As Integer) As Boolean
            n = Anzahl
            ReDim Dicke(n), EM(n), Nu(n), G(n), AK(n), zO(n), zU(n)
            For i As Integer = 1 To n
                Dicke(i) = Aufbau(i, 2) : EM(i) = Aufbau(i, 3) : Nu(i) = Aufbau(i, 4) : AK(i) = Aufbau(i, 5)
                If EM(i) <= 0 Or Nu(i) <= -1 Or Nu(i) > 0.5 Then Return False
                If i < n And (Dicke(i) <= 0 Or AK(i) < 0) Then Return False
                G(i) = EM(i) / (2 * (1 + Nu(i)))
                zO(i) = If(i = 1, 0, zU(i - 1))
                zU(i) = If(i < n, zO(i) + Dicke(i), Double.MaxValue)
            Next
            Eref = EM(1)
            NGl = 4 * n - 2
            ReDim Mat(NGl - 1, NGl - 1), Rhs(NGl - 1), Koeff(NGl - 1)
            Return True
        End Function

        ''' <summary>The point's layer as given when z lies in it, otherwise the layer at depth z.</summary>
        Public Function Schicht_finden(Schicht As Integer, z As Double) As Integer
            If Schicht >= 1 And Schicht <= n Then
                If z >= zO(Schicht) - 0.001 And z <= zU(Schicht) + 0.001 Then Return Schicht
            End If
            For i As Integer = 1 To n
                If z <= zU(i) Then Return i
            Next
            Return n
        End Function

        Private Function Spalte(i As Integer, k As Integer) As Integer
            If i < n Then Return 4 * (i - 1) + k
            Return 4 * (n - 1) + k - 2
        End Function

        ' d(0..3) = phi and its z-derivatives, each divided by m^k, of basis function k of layer i
        Private Sub Basis(i As Integer, k As Integer, m As Double, z As Double)
            If k < 2 Then
                Dim x As Double = m * (zU(i) - z)
                Dim E As Double = Math.Exp(-x)
                If k = 0 Then
                    d(0) = E : d(1) = E : d(2) = E : d(3) = E
                Else
                    d(0) = x * E : d(1) = -(1 - x) * E : d(2) = -(2 - x) * E : d(3) = -(3 - x) * E
                End If
            Else
                Dim x As Double = m * (z - zO(i))
                Dim E As Double = Math.Exp(-x)
                If k = 2 Then
                    d(0) = E : d(1) = -E : d(2) = E : d(3) = -E
                Else
                    d(0) = x * E : d(1) = (1 - x) * E : d(2) = -(2 - x) * E : d(3) = (3 - x) * E
                End If
            End If
        End Sub

        ' F: 0 sigma z, 1 tau rz, 2 m*uz, 3 m*ur, 4/5 sigma r = F4*J0 - F5*J1/(mr), 6 sigma t = F6*J0 + F5*J1/(mr)
        Private Sub Felder(i As Integer, F() As Double)
            Dim v As Double = Nu(i)
            F(0) = (1 - v) * d(3) - (2 - v) * d(1)
            F(1) = v * d(2) + (1 - v) * d(0)
            F(2) = ((1 - 2 * v) * d(2) - 2 * (1 - v) * d(0)) / (2 * G(i))
            F(3) = d(1) / (2 * G(i))
            F(4) = v * d(3) + (1 - v) * d(1)
            F(5) = d(1)
            F(6) = v * (d(3) - d(1))
        End Sub

        Public Function Loesen(m As Double) As Boolean
            Dim Fk(6) As Double
            Array.Clear(Mat, 0, Mat.Length)
            Array.Clear(Rhs, 0, Rhs.Length)
            ' surface: sigma z = -1, tau rz = 0
            For k As Integer = 0 To 3
                If n = 1 And k < 2 Then Continue For
                Basis(1, k, m, 0) : Felder(1, Fk)
                Mat(0, Spalte(1, k)) = Fk(0)
                Mat(1, Spalte(1, k)) = Fk(1)
            Next
            Rhs(0) = -1
            ' interface below layer i: sigma z, tau rz, uz continuous; ur slips by -AK * tau rz
            For i As Integer = 1 To n - 1
                Dim Zl As Integer = 2 + 4 * (i - 1)
                For Seite As Integer = 0 To 1
                    Dim ii As Integer = i + Seite
                    Dim sg As Double = If(Seite = 0, 1, -1)
                    For k As Integer = 0 To 3
                        If ii = n And k < 2 Then Continue For
                        Basis(ii, k, m, zU(i)) : Felder(ii, Fk)
                        Dim Sp As Integer = Spalte(ii, k)
                        Mat(Zl, Sp) = sg * Fk(0)
                        Mat(Zl + 1, Sp) = sg * Fk(1)
                        Mat(Zl + 2, Sp) = sg * Eref * Fk(2)
                        Mat(Zl + 3, Sp) = sg * Eref * Fk(3)
                        If Seite = 0 Then Mat(Zl + 3, Sp) += Eref * AK(i) * m * Fk(1)
                    Next
                Next
            Next
            Return Gauss(Mat, Rhs, Koeff, NGl)
        End Function

        ''' <summary>Fields (see Felder) at depth z in layer i from the last solution.</summary>
        Public Sub Feld(i As Integer, m As Double, z As Double, F() As Double)
            Dim Fk(6) As Double
            Array.Clear(F, 0, 7)
            For k As Integer = 0 To 3
                If i = n And k < 2 Then Continue For
                Dim c As Double = Koeff(Spalte(i, k))
                Basis(i, k, m, z) : Felder(i, Fk)
                For q As Integer = 0 To 6
                    F(q) += c * Fk(q)
                Next
            Next
        End Sub

        ''' <summary>Subtracts the fields of the homogeneous half-space of layer 1 (C = -2 nu, D = -1) at depth z.</summary>
        Public Sub Feld_Halbraum(m As Double, z As Double, F() As Double)
            Dim Fk(6) As Double
            For k As Integer = 2 To 3
                Basis(1, k, m, z) : Felder(1, Fk)
                Dim c As Double = If(k = 2, -2 * Nu(1), -1)
                For q As Integer = 0 To 6
                    F(q) -= c * Fk(q)
                Next
            Next
        End Sub

        ' Gaussian elimination with row equilibration and partial pivoting
        Private Shared Function Gauss(A(,) As Double, b() As Double, x() As Double, N As Integer) As Boolean
            For i As Integer = 0 To N - 1
                Dim mx As Double = 0
                For k As Integer = 0 To N - 1
                    mx = Math.Max(mx, Math.Abs(A(i, k)))
                Next
                If mx = 0 Then Return False
                For k As Integer = 0 To N - 1
                    A(i, k) /= mx
                Next
                b(i) /= mx
            Next
            For k As Integer = 0 To N - 1
                Dim piv As Integer = k
                For i As Integer = k + 1 To N - 1
                    If Math.Abs(A(i, k)) > Math.Abs(A(piv, k)) Then piv = i
                Next
                If Math.Abs(A(piv, k)) < 1.0E-300 Then Return False
                If piv <> k Then
                    For q As Integer = k To N - 1
                        Dim t As Double = A(k, q) : A(k, q) = A(piv, q) : A(piv, q) = t
                    Next
                    Dim tb As Double = b(k) : b(k) = b(piv) : b(piv) = tb
                End If
                For i As Integer = k + 1 To N - 1
                    Dim f As Double = A(i, k) / A(k, k)
                    If f <> 0 Then
                        For q As Integer = k To N - 1
                            A(i, q) -= f * A(k, q)
                        Next
                        b(i) -= f * b(k)
                    End If
                Next
            Next
            For i As Integer = N - 1 To 0 Step -1
                Dim s As Double = b(i)
                For q As Integer = i + 1 To N - 1
                    s -= A(i, q) * x(q)
                Next
                x(i) = s / A(i, i)
                If Double.IsNaN(x(i)) Or Double.IsInfinity(x(i)) Then Return False
            Next
            Return True
        End Function
    End Class

End Class
