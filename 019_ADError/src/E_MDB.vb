''' <summary>
''' Error messages of the material database (MDB, codes 2xx of DALRODOR).
''' </summary>
Public Module E_MDB

    ''' <summary>
    ''' Shows an MDB error in F_AD_Error. 203: the material database could not be read or
    ''' written. temp_SPN 1 = German, 2 = English.
    ''' </summary>
    Public Sub E_MDB_Error(ByVal temp_Code As Integer, ByVal temp_SPN As Integer)

        Dim txt_D As String
        Dim txt_E As String

        Select Case temp_Code
            Case 203
                txt_D = "Die Materialdatenbank konnte nicht gelesen bzw. geschrieben werden. Bitte die Dateien der Materialdatenbank prüfen."
                txt_E = "The material database could not be read or written. Please check the files of the material database."
            Case Else
                txt_D = "Unbekannter Fehler in der Materialdatenbank."
                txt_E = "Unknown error in the material database."
        End Select

        F_AD_Error_zeigen(temp_Code, temp_SPN, txt_D, txt_E)

    End Sub

End Module
