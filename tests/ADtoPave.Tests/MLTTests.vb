Imports AD_MLT

' The multilayer solver that every design calculation takes its stresses and strains from.
Public Class MLTTests

    ' Layer rows: thickness, E, nu, bond (the last layer is the half-space).
    Private Shared Function Aufbau(ParamArray L()() As Double) As Double(,)
        Dim A(L.Length, 5) As Double
        A(0, 0) = L.Length
        For i = 1 To L.Length
            A(i, 0) = 5 : A(i, 1) = i
            For k = 0 To 3 : A(i, k + 2) = L(i - 1)(k) : Next
        Next
        Return A
    End Function

    Private Shared Function Rechnen(A(,) As Double, z() As Double, ByRef Extra(,) As Object) As Double(,,)
        Dim Last(1, 7) As Double
        Last(0, 0) = 1 : Last(1, 0) = 7 : Last(1, 1) = 1 : Last(1, 2) = 0.7 : Last(1, 3) = 150
        Dim P(z.Length, 5) As Double
        P(0, 0) = z.Length
        For i = 1 To z.Length
            P(i, 0) = 5 : P(i, 1) = 1 : P(i, 4) = z(i - 1)
        Next
        Dim Erg(z.Length, 1, 15) As Double
        ReDim Extra(z.Length, 21)
        Extra(0, 0) = 1
        Dim Status As Integer
        Assert.Equal(0, AD_MLT_Main.AD_MLT_calc(Erg, A, Last, P, Status, Extra))
        Return Erg
    End Function

    <Fact>
    Public Sub Half_space_gives_the_closed_form_deflection_and_surface_pressure()
        Dim Ex(,) As Object = Nothing
        Dim Erg = Rechnen(Aufbau({0, 100, 0.35, 0}), {0, 150}, Ex)
        ' centre deflection 2 p a (1 - nu²) / E, pressure -p under the load
        Assert.Equal(2 * 0.7 * 150 * (1 - 0.35 ^ 2) / 100, Erg(1, 1, 3), 4)
        Assert.Equal(-0.7, Erg(1, 1, 6), 4)
        ' Boussinesq on the axis: sigma z = -p (1 - z³ / (a² + z²)^1.5)
        Assert.Equal(-0.7 * (1 - 150.0 ^ 3 / (2 * 150.0 ^ 2) ^ 1.5), Erg(2, 1, 6), 4)
        Assert.Equal(CDbl(Erg(2, 1, 6)), CDbl(Ex(2, 3)), 6)
    End Sub

    <Fact>
    Public Sub Equal_moduli_in_all_layers_give_the_half_space()
        Dim Ex1(,) As Object = Nothing, Ex3(,) As Object = Nothing
        Dim Eins = Rechnen(Aufbau({0, 100, 0.35, 0}), {0, 120, 250}, Ex1)
        Dim Drei = Rechnen(Aufbau({100, 100, 0.35, 0}, {100, 100, 0.35, 0}, {0, 100, 0.35, 0}), {0, 120, 250}, Ex3)
        For p = 1 To 3
            For k = 1 To 12
                Assert.Equal(Eins(p, 1, k), Drei(p, 1, k), 5)
            Next
        Next
    End Sub

    <Fact>
    Public Sub Stiff_top_layer_spreads_the_load_and_a_loose_bond_weakens_it()
        Dim Ex(,) As Object = Nothing
        Dim Hs = Rechnen(Aufbau({0, 100, 0.35, 0}), {0, 199.9}, Ex)
        Dim Verbund = Rechnen(Aufbau({200, 5000, 0.35, 0}, {0, 100, 0.35, 0}), {0, 199.9}, Ex)
        Dim Lose = Rechnen(Aufbau({200, 5000, 0.35, 1000}, {0, 100, 0.35, 0}), {0, 199.9}, Ex)
        ' the stiff layer takes the stress off the subgrade and deflects less
        Assert.True(Math.Abs(Verbund(2, 1, 6)) < Math.Abs(Hs(2, 1, 6)) / 2)
        Assert.True(Verbund(1, 1, 3) < Hs(1, 1, 3) / 2)
        ' without bond it deflects more and is stretched more at its bottom
        Assert.True(Lose(1, 1, 3) > Verbund(1, 1, 3))
        Assert.True(Lose(2, 1, 10) > Verbund(2, 1, 10))
        Assert.True(Verbund(2, 1, 10) > 0)
    End Sub

    <Fact>
    Public Sub Invalid_input_is_refused_with_its_code()
        Dim Erg(1, 1, 15) As Double, Status As Integer
        Dim Last(1, 7) As Double
        Last(0, 0) = 1 : Last(1, 2) = 0.7 : Last(1, 3) = 0
        Dim P(1, 5) As Double
        P(0, 0) = 1 : P(1, 1) = 1
        Assert.Equal(2, AD_MLT_Main.AD_MLT_calc(Erg, Aufbau({0, 100, 0.35, 0}), Last, P, Status, Nothing))
        Assert.Equal(2, Status)
        Dim Leer(0, 5) As Double
        Assert.Equal(1, AD_MLT_Main.AD_MLT_calc(Erg, Leer, Last, P, Status, Nothing))
    End Sub

End Class
