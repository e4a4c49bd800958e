''' <summary>
''' Shared fields holding the material database state: a name, a query integer, a three-slot panel
''' view array, and six Object tables, each declared with two rows.
''' </summary>
Public Class Mod_3

    ' ########################################## Materialdatenbank
    Public Shared MDB_Name As String
    Public Shared MDB_Abfrage As Integer
    Public Shared MDB_Panel_Ansicht(2) As Integer
    Public Shared MDB_Daten_Steif(1, 8) As Object
    Public Shared MDB_Daten_Kaelte(1, 7) As Object
    Public Shared MDB_Daten_Ermued(1, 4) As Object
    Public Shared MDB_Daten_prob(1, 8) As Object
    Public Shared MDB_Daten_Kosten(1, 5) As Object
    Public Shared MDB_Daten_SPP(1, 8) As Object

End Class
