' Part of the chart stand-in (see Chart.vb): the distributions of Chart.DataManipulator.Statistics
' that the program uses, computed by MathNet.Numerics.
Imports MathNet.Numerics.Distributions

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Class StatisticFormula

        ''' <summary>The z whose standard normal cumulative probability is probability (the inverse of NormalDistribution).</summary>
        Public Function InverseNormalDistribution(ByVal probability As Double) As Double
            CheckProbability(probability)
            Return Normal.InvCDF(0.0, 1.0, probability)
        End Function

        ''' <summary>The standard normal cumulative probability of zValue, P(Z &lt;= zValue).</summary>
        Public Function NormalDistribution(ByVal zValue As Double) As Double
            If Double.IsNaN(zValue) Then Throw New ArgumentOutOfRangeException("zValue")
            Return Normal.CDF(0.0, 1.0, zValue)
        End Function

        ''' <summary>
        ''' The F value whose upper-tail probability is probability, P(F &gt; x) = probability, for an F
        ''' distribution with these degrees of freedom (as FINV in a spreadsheet).
        ''' </summary>
        Public Function InverseFDistribution(ByVal probability As Double, ByVal firstDegreeOfFreedom As Integer, ByVal secondDegreeOfFreedom As Integer) As Double
            CheckProbability(probability)
            If firstDegreeOfFreedom <= 0 Then Throw New ArgumentOutOfRangeException("firstDegreeOfFreedom", "The degrees of freedom must be positive.")
            If secondDegreeOfFreedom <= 0 Then Throw New ArgumentOutOfRangeException("secondDegreeOfFreedom", "The degrees of freedom must be positive.")
            Return FisherSnedecor.InvCDF(firstDegreeOfFreedom, secondDegreeOfFreedom, 1.0 - probability)
        End Function

        Private Shared Sub CheckProbability(ByVal probability As Double)
            If Double.IsNaN(probability) OrElse probability < 0.0 OrElse probability > 1.0 Then
                Throw New ArgumentOutOfRangeException("probability", "The probability must lie between 0 and 1.")
            End If
        End Sub

    End Class

End Namespace
