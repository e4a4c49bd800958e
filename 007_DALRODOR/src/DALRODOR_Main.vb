''' <summary>
''' Opens the main material database dialog modally and returns when it closes.
''' </summary>
Public Class DALRODOR_Main

    Sub New()

    End Sub

    Shared Sub MDB_Starten()
        Dim F_MDB_Main As New F_MDB_Main_
        F_MDB_Main.ShowDialog()

    End Sub

End Class
