Imports AD_1

' AD_1.Func_2's probabilities, as the probabilistic RSO and PMS evaluations use them (through the chart stand-in's statistics).
Public Class StatisticsTests

    <Fact>
    Public Sub Normal_and_F_distributions_give_the_table_values()
        Assert.Equal(1.959964, Func_2.Prob_StandardNormInv(0.975), 5)
        Assert.Equal(0.975002, Func_2.Prob_StandardNormVert(1.96), 5)
        Assert.Equal(3.708265, Func_2.Prob_FNormInv(0.05, 3, 10), 5)
    End Sub

End Class
