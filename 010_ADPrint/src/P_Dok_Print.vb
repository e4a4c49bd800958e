Imports AD_Print.P_ZALDETEC_VA_DSV
Imports AD_Print.P_ZALDETEC_VA_PKDaten
Imports AD_Print.P_ZALDETEC_VA_SZSV
Imports AD_Print.P_ZALDETEC_VA_TSRST
Imports AD_Print.P_ZALDETEC_VA_UTST
Imports AD_Print.P_ZALDETEC_VA_zSEV

''' <summary>
''' Shared entry points, one per printout. Each one only hands off to its module's print routine.
''' </summary>
Public Class P_Dok_Print

    ''' <summary>
    ''' No Try block wraps any of these calls, so an exception thrown by a print routine reaches the
    ''' caller of its entry point unchanged.
    ''' </summary>
    Public Shared Sub Dok_Print_RDO_RSO_Det()

        P_ZALDETEC_RDO_RSO_Det.DruckRoutine_RDO_RSO_Det()

    End Sub
    ''' <summary>
    ''' The entry points differ only in which print routine they run, so a caller picks the printout
    ''' by picking the method.
    ''' </summary>
    Public Shared Sub Dok_Print_RDO_RSO_Prob()

        P_ZALDETEC_RDO_RSO_Prob.DruckRoutine_RDO_RSO_Prob()

    End Sub

    Public Shared Sub Dok_Print_RStO()

        P_ZALDETEC_RStO.DruckRoutine_RStO()

    End Sub
    Public Shared Sub Dok_Print_PKDaten()

        P_ZALDETEC_VA_PKDaten.DruckRoutine_VA_PKDaten()

    End Sub
    ''' <summary>
    ''' temp_index is passed through unchanged.
    ''' </summary>
    Public Shared Sub Dok_Print_SZSV(ByVal temp_index As Integer)

        ' This is the only entry point that takes an argument, and no range check happens here, so
        ' any integer reaches the print routine as given.
        P_ZALDETEC_VA_SZSV.DruckRoutine_VA_SZSV(temp_index)

    End Sub
    Public Shared Sub Dok_Print_zSEV()

        P_ZALDETEC_VA_zSEV.DruckRoutine_VA_zSEV()

    End Sub

    Public Shared Sub Dok_Print_TSRST()

        P_ZALDETEC_VA_TSRST.DruckRoutine_VA_TSRST()

    End Sub
    Public Shared Sub Dok_Print_UTST()

        P_ZALDETEC_VA_UTST.DruckRoutine_VA_UTST()

    End Sub

    Public Shared Sub Dok_Print_DSV()

        ' Every entry point is a Sub, so the caller gets no result showing whether a printout was
        ' produced.
        P_ZALDETEC_VA_DSV.DruckRoutine_VA_DSV()

    End Sub

    End Class
