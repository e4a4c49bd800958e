''' <summary>
''' Material laws of the asphalt layers: stiffness modulus functions of the material database
''' (type 1 master curve, type 2 polynomial, types 3/4 linearised master curve), the
''' probabilistic class values, cryogenic stress, temperatures in the pavement, the permanent
''' deformation parameters, Poisson's ratio and the material costs of a structure.
''' MDB stiffness columns: type 1 Emin, Emax, z1, z0, T0, m; type 2 a1 .. a6; types 3/4 Emin,
''' Emax, A1, A2, B, Tr (columns 3 .. 8).
''' </summary>
Public Class Func_1

#Region "E-Modul"

    ''' <summary>
    ''' Type 1 master curve of the absolute modulus at temperature T [°C] and frequency f [Hz]:
    ''' E = Emin + (Emax - Emin) / (1 + exp(z1 · x + z0)) with the reduced frequency
    ''' x = lg f + m · (1/(T + 273.15) - 1/(T0 + 273.15)) / ln 10 (Func_2.Prob_xi_MasterE).
    ''' </summary>
    Public Shared Function E_Modul_Typ1(ByVal temp_Emin As Double, ByVal temp_Emax As Double, ByVal temp_T As Double, ByVal temp_f As Double,
                                        ByVal temp_T0 As Double, ByVal temp_m As Double, ByVal temp_z1 As Double, ByVal temp_z0 As Double) As Double

        Dim x As Double = Func_2.Prob_xi_MasterE(temp_m, temp_T, temp_T0, temp_f)
        Return E_Modul_Typ1_fkorr(temp_Emin, temp_Emax, x, temp_z1, temp_z0)

    End Function

    ''' <summary>
    ''' Type 1 master curve over the reduced frequency x = lg(f · aT):
    ''' E = Emin + (Emax - Emin) / (1 + exp(z1 · x + z0)).
    ''' </summary>
    Public Shared Function E_Modul_Typ1_fkorr(ByVal temp_Emin As Double, ByVal temp_Emax As Double, ByVal temp_x As Double,
                                              ByVal temp_z1 As Double, ByVal temp_z0 As Double) As Double

        Return Func_2.Prob_E_MasterE_Rueck(temp_Emin, temp_Emax, temp_z1 * temp_x + temp_z0)

    End Function

    ''' <summary>
    ''' Type 2 stiffness-temperature function, the polynomial of 5th degree fitted to the support
    ''' points (highest power first, as Func_3.func_poly):
    ''' E = a1·T^5 + a2·T^4 + a3·T^3 + a4·T^2 + a5·T + a6, T in °C. It has no frequency.
    ''' </summary>
    Public Shared Function E_Modul_polynom(ByVal temp_a1 As Double, ByVal temp_a2 As Double, ByVal temp_a3 As Double, ByVal temp_a4 As Double,
                                           ByVal temp_a5 As Double, ByVal temp_a6 As Double, ByVal temp_T As Double) As Double

        Return ((((temp_a1 * temp_T + temp_a2) * temp_T + temp_a3) * temp_T + temp_a4) * temp_T + temp_a5) * temp_T + temp_a6

    End Function

    ''' <summary>
    ''' Types 3/4, the linearised master curve fitted as ln((Emax - Emin)/(E - Emin) - 1) =
    ''' A1 · y + A2 · lg f + B with y = (1/(T + 273.15) - 1/(Tr + 273.15)) / ln 10:
    ''' E = Emin + (Emax - Emin) / (1 + exp(A1 · y + A2 · lg f + B)). It equals type 1 with
    ''' m = A1/A2, z1 = A2, z0 = B.
    ''' </summary>
    Public Shared Function E_Modul_Typ3(ByVal temp_Tr As Double, ByVal temp_Emin As Double, ByVal temp_Emax As Double, ByVal temp_A1 As Double,
                                        ByVal temp_A2 As Double, ByVal temp_B As Double, ByVal temp_f As Double, ByVal temp_T As Double) As Double

        Dim y As Double = (1 / (temp_T + 273.15) - 1 / (temp_Tr + 273.15)) / Math.Log(10)
        Return Func_2.Prob_E_MasterE_Rueck(temp_Emin, temp_Emax, temp_A1 * y + temp_A2 * Math.Log10(temp_f) + temp_B)

    End Function

    ''' <summary>
    ''' Types 3/4 over the reduced frequency x = lg(f · aT):
    ''' E = Emin + (Emax - Emin) / (1 + exp(A2 · x + B)). A1 only enters through the shift aT.
    ''' </summary>
    Public Shared Function E_Modul_lin_Typ3_fkorr(ByVal temp_Emin As Double, ByVal temp_Emax As Double, ByVal temp_A1 As Double,
                                                  ByVal temp_A2 As Double, ByVal temp_B As Double, ByVal temp_x As Double) As Double

        Return Func_2.Prob_E_MasterE_Rueck(temp_Emin, temp_Emax, temp_A2 * temp_x + temp_B)

    End Function

    ''' <summary>
    ''' Modulus of an asphalt layer in the probabilistic design. temp_Schicht is the layer row
    ''' in Prob_Mat_Diskr and Prob_Gen_Mat_MasterE, temp_Klasse the class of its master curve in
    ''' this structure variant, temp_MDB_Nr the material row in MDB_Daten_Steif.
    ''' A discretised layer (Prob_Mat_Diskr columns 3 = 1 and 4 &gt; 1) takes the middle of the
    ''' class band of the regression: with x the reduced frequency, the class bounds j are
    ''' z1·x + z0 -/+ sigma_R · Prob_Mat_koj(n, x, x_mittel, Summe, F(j)) (minus below the
    ''' median), as the discretisation preview draws them. Any other layer gives the mean curve
    ''' of its MDB type (1, 2 or 3/4).
    ''' </summary>
    Public Shared Function E_Modul_ASP_prob(ByVal temp_Schicht As Integer, ByVal temp_T As Double, ByVal temp_f As Double,
                                            ByVal temp_Klasse As Integer, ByVal temp_MDB_Nr As Integer,
                                            ByVal temp_MDB_Daten_Steif(,) As Object, ByVal temp_Prob_Mat_Diskr(,) As Object,
                                            ByVal temp_Prob_Gen_Mat_MasterE(,,) As Object) As Double

        Dim Typ As Integer = CInt(temp_MDB_Daten_Steif(0, 1))
        Dim p(8) As Double
        For i As Integer = 3 To 8
            p(i) = Wert(temp_MDB_Daten_Steif(temp_MDB_Nr, i))
        Next

        ' Parameter der Hauptkurve: Emin, Emax, z1, z0, T0, m
        Dim MW(6) As Double
        Select Case Typ
            Case 1
                MW(1) = p(3) : MW(2) = p(4) : MW(3) = p(5) : MW(4) = p(6) : MW(5) = p(7) : MW(6) = p(8)
            Case 3, 4
                MW(1) = p(3) : MW(2) = p(4) : MW(3) = p(6) : MW(4) = p(7) : MW(5) = p(8) : MW(6) = p(5) / p(6)
            Case 2
                Return E_Modul_polynom(p(3), p(4), p(5), p(6), p(7), p(8), temp_T)
            Case Else
                Return 0
        End Select

        ' Klassenband nur bei diskretisierten Schichten
        Dim k As Integer = 0
        Dim diskret As Boolean = False
        If temp_Prob_Mat_Diskr IsNot Nothing AndAlso temp_Prob_Gen_Mat_MasterE IsNot Nothing AndAlso
           temp_Schicht <= temp_Prob_Mat_Diskr.GetUpperBound(0) AndAlso temp_Schicht <= temp_Prob_Gen_Mat_MasterE.GetUpperBound(0) Then
            k = CInt(Wert(temp_Prob_Gen_Mat_MasterE(temp_Schicht, 0, 2)))
            diskret = Wert(temp_Prob_Mat_Diskr(temp_Schicht, 3)) = 1 And Wert(temp_Prob_Mat_Diskr(temp_Schicht, 4)) <> 1 And
                      k > 1 And temp_Klasse >= 1 And temp_Klasse <= k
        End If

        If Not diskret Then
            If Typ = 1 Then Return E_Modul_Typ1(p(3), p(4), temp_T, temp_f, p(7), p(8), p(5), p(6))
            Return E_Modul_Typ3(p(8), p(3), p(4), p(5), p(6), p(7), temp_f, temp_T)
        End If

        Dim x As Double = Func_2.Prob_xi_MasterE(MW(6), temp_T, MW(5), temp_f)
        Dim y_Mitte As Double = Klassen_Mitte(MW(3) * x + MW(4), x, temp_Prob_Gen_Mat_MasterE, temp_Schicht, temp_Klasse, k)
        Return Func_2.Prob_E_MasterE_Rueck(MW(1), MW(2), y_Mitte)

    End Function

#End Region

#Region "Ermüdung, Kälte"

    ''' <summary>
    ''' Allowed load cycles of a discretised fatigue function: for the lg strains Z(1 .. Z(0))
    ''' gives lg N in Z_mod(1 .. Z(0)), the middle of class temp_Klasse of the band around
    ''' lg N = ErmPara(1) · lg eps + ErmPara(2). The band is built as the fatigue preview draws
    ''' it, from Prob_Gen_Mat_Erm(layer, 0, 2 .. 6) (classes, n, x_mittel, Summe, sigma_R) and the
    ''' F quantiles in row 2. Without classes the line itself is taken.
    ''' </summary>
    Public Shared Sub N_Erm_prob(ByRef temp_Z() As Double, ByVal temp_Prob_Gen_Mat_Erm(,,) As Object, ByVal temp_Schicht As Integer,
                                 ByVal temp_ErmPara() As Double, ByVal temp_Klasse As Integer, ByRef temp_Z_mod() As Double)

        Dim n As Integer = CInt(temp_Z(0))
        If temp_Z_mod Is Nothing OrElse temp_Z_mod.GetUpperBound(0) < n Then ReDim Preserve temp_Z_mod(n)

        Dim k As Integer = 0
        If temp_Prob_Gen_Mat_Erm IsNot Nothing AndAlso temp_Schicht <= temp_Prob_Gen_Mat_Erm.GetUpperBound(0) Then
            k = CInt(Wert(temp_Prob_Gen_Mat_Erm(temp_Schicht, 0, 2)))
        End If

        For i As Integer = 1 To n
            Dim y As Double = temp_ErmPara(1) * temp_Z(i) + temp_ErmPara(2)
            If k > 1 And temp_Klasse >= 1 And temp_Klasse <= k Then
                temp_Z_mod(i) = Klassen_Mitte(y, temp_Z(i), temp_Prob_Gen_Mat_Erm, temp_Schicht, temp_Klasse, k)
            Else
                temp_Z_mod(i) = y
            End If
        Next

    End Sub

    ''' <summary>
    ''' Cryogenic tensile stress [N/mm²] at T [°C] when no cooling test is stored (the five Kälte
    ''' coefficients are all 1). Approximation of restrained thermal shrinkage: the stress starts
    ''' at the stress-free temperature T0 = +10 °C and grows with the square of the cooling,
    ''' sigma = alpha · eta · E(-20 °C) · (T0 - T)² / (2 · (T0 + 20)), alpha = 2·10^-5 1/K, eta = 1/3
    ''' for relaxation. E(-20 °C) = 25000 N/mm² gives 2.5 N/mm² at -20 °C; 0 at T0 and above.
    ''' </summary>
    Public Shared Function Sigma_kryo(ByVal temp_E_m20 As Double, ByVal temp_T As Double) As Double

        Const alpha_T As Double = 0.00002
        Const eta As Double = 1.0 / 3.0
        Const T0 As Double = 10.0

        If temp_T >= T0 Then Return 0
        Return alpha_T * eta * temp_E_m20 * (T0 - temp_T) ^ 2 / (2 * (T0 + 20))

    End Function

#End Region

#Region "Temperatur"

    ''' <summary>
    ''' Temperature at depth s [cm] for the ncT profile temp_Profil (row of Para_ncT_TG, 1 .. 12):
    ''' T = T0 + k1·s + k2·s² + k3·s³ + k4·s^4 + k5·s^5 with k1 .. k5 in columns 1 .. 5, the
    ''' polynomial of 5th degree that is 0 at the surface. T0 is the surface temperature.
    ''' </summary>
    Public Shared Function Func_T_ncT(ByVal temp_Profil As Integer, ByVal temp_T0 As Double, ByVal temp_s As Double, ByVal temp_Para_ncT_TG(,) As Double) As Double

        Dim dT As Double = 0
        For i As Integer = 5 To 1 Step -1
            dT = (dT + temp_Para_ncT_TG(temp_Profil, i)) * temp_s
        Next
        Return temp_T0 + dT

    End Function

    ''' <summary>
    ''' Temperature at depth z [mm] after the logarithmic gradient of the RDO Asphalt 09 with the
    ''' parameter a of the surface temperature class: T = T_OF + a · lg(z/10 + 1) (z/10 in cm).
    ''' </summary>
    Public Shared Function Func_T_RDO(ByVal temp_a As Double, ByVal temp_T_OF As Double, ByVal temp_z As Double) As Double

        If temp_z <= 0 Then Return temp_T_OF
        Return temp_T_OF + temp_a * Math.Log10(temp_z / 10 + 1)

    End Function

#End Region

#Region "Verformung, Querdehnzahl"

    ''' <summary>
    ''' Parameters of the impulse creep curve eps_pl = k1 · lg(N + 1)^k2 (Func_3.func_ImKK) for the
    ''' load temp_Wert, from the material's SPP columns: k1 = sign(load) · (A · |load| + A0) with
    ''' temp_Sigma = (A, A0) (columns 4, 5), k2 = B + B1 · |load| with temp_MC = (B, B1) (columns 6,
    ''' 7). The lab fit gives A and B only (A0 = B1 = 0): k1 grows linearly with the strain, k2 stays.
    ''' The plastic strain thus takes the sign of its load, as the SPP prognosis expects when it adds
    ''' up the strains of both directions.
    ''' </summary>
    Public Shared Sub Func_Para_ImKK(ByVal temp_Sigma() As Double, ByVal temp_MC() As Double, ByVal temp_Wert As Double, ByRef temp_Para() As Double)

        If temp_Para Is Nothing OrElse temp_Para.GetUpperBound(0) < 2 Then ReDim Preserve temp_Para(2)
        Dim x As Double = Math.Abs(temp_Wert)
        temp_Para(1) = Math.Sign(temp_Wert) * (temp_Sigma(1) * x + temp_Sigma(2))
        temp_Para(2) = temp_MC(1) + temp_MC(2) * x

    End Sub

    ''' <summary>
    ''' Poisson's ratio of asphalt at T [°C] after Witczak:
    ''' mu = 0.15 + 0.35 / (1 + exp(3.1849 - 0.04233 · T[°F])). About 0.30 at 20 °C, 0.17 at -10 °C.
    ''' </summary>
    Public Shared Function Func_QDZ_Witzack(ByVal temp_T As Double) As Double

        Dim T_F As Double = temp_T * 9 / 5 + 32
        Return 0.15 + 0.35 / (1 + Math.Exp(3.1849 - 0.04233 * T_F))

    End Function

#End Region

#Region "Kosten"

    ''' <summary>
    ''' Material costs [€/m²] of the structure temp_Aufbau (row 0: (0, 0) layer count; row i: 2
    ''' material name, 3 code, 4 thickness [mm]) with the cost table of the material database
    ''' (1 name, 2 code, 3 bulk density [g/cm³], 4 costs [€/t], for Boden [€/m²] of the subgrade).
    ''' A layer costs density · thickness/1000 · costs. temp_Error = 1 if a material is missing in
    ''' the table; then temp_Kosten is 0.
    ''' </summary>
    Public Shared Sub Func_KAufbau_Kosten(ByVal temp_Aufbau(,) As Object, ByRef temp_Kosten As Double, ByRef temp_Error As Integer,
                                          ByVal temp_MDB_Daten_Kosten(,) As Object, ByVal temp_MDB_Daten_Steif(,) As Object)

        temp_Kosten = 0
        If temp_Aufbau Is Nothing OrElse temp_MDB_Daten_Kosten Is Nothing Then
            temp_Error = 1
            Exit Sub
        End If

        Dim Summe As Double = 0
        Dim n_Mat As Integer = temp_MDB_Daten_Kosten.GetUpperBound(0)

        For i As Integer = 1 To CInt(Wert(temp_Aufbau(0, 0)))
            Dim Mat_Name As String = CStr(If(temp_Aufbau(i, 2), ""))
            Dim Kennung As String = CStr(If(temp_Aufbau(i, 3), ""))

            ' Material in der Kostentabelle suchen (Name, sonst Name aus der Steifigkeitstabelle)
            Dim nr As Integer = 0
            For j As Integer = 1 To n_Mat
                Dim Name_j As String = CStr(If(temp_MDB_Daten_Kosten(j, 1), ""))
                If Name_j = "" AndAlso temp_MDB_Daten_Steif IsNot Nothing AndAlso j <= temp_MDB_Daten_Steif.GetUpperBound(0) Then
                    Name_j = CStr(If(temp_MDB_Daten_Steif(j, 1), ""))
                End If
                If Name_j = Mat_Name Then nr = j : Exit For
            Next
            If nr = 0 Then
                temp_Error = 1
                Exit Sub
            End If

            If Kennung = "Boden" Then
                Summe += Wert(temp_MDB_Daten_Kosten(nr, 4))
            Else
                Summe += Wert(temp_MDB_Daten_Kosten(nr, 3)) * Wert(temp_Aufbau(i, 4)) / 1000 * Wert(temp_MDB_Daten_Kosten(nr, 4))
            End If
        Next

        temp_Kosten = Summe

    End Sub

#End Region

#Region "intern"

    ''' <summary>
    ''' Middle of class j of the regression band around y at x, from the generated class data
    ''' (row 0: 2 classes, 3 n, 4 x_mittel, 5 Summe (xi - x_mittel)², 6 sigma_R; row 2: F(0 .. k)).
    ''' </summary>
    Private Shared Function Klassen_Mitte(ByVal y As Double, ByVal x As Double, ByVal temp_Gen(,,) As Object, ByVal temp_Schicht As Integer,
                                          ByVal temp_Klasse As Integer, ByVal k As Integer) As Double

        Dim n As Integer = CInt(Wert(temp_Gen(temp_Schicht, 0, 3)))
        Dim x_Mittel As Double = Wert(temp_Gen(temp_Schicht, 0, 4))
        Dim Summe As Double = Wert(temp_Gen(temp_Schicht, 0, 5))
        Dim sigma_R As Double = Wert(temp_Gen(temp_Schicht, 0, 6))

        Dim Grenze(1) As Double
        For b As Integer = 0 To 1
            Dim j As Integer = temp_Klasse - 1 + b
            Dim koj As Double = Func_2.Prob_Mat_koj(n, x, x_Mittel, Summe, Wert(temp_Gen(temp_Schicht, 2, j)))
            If j < k / 2 Then
                Grenze(b) = y - sigma_R * koj
            Else
                Grenze(b) = y + sigma_R * koj
            End If
        Next
        Return (Grenze(0) + Grenze(1)) / 2

    End Function

    Private Shared Function Wert(ByVal temp_Obj As Object) As Double
        If temp_Obj Is Nothing OrElse IsDBNull(temp_Obj) Then Return 0
        If TypeOf temp_Obj Is String Then
            Dim d As Double
            If Double.TryParse(CStr(temp_Obj).Replace(","c, "."c), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, d) Then Return d
            Return 0
        End If
        Return CDbl(temp_Obj)
    End Function

#End Region

End Class
