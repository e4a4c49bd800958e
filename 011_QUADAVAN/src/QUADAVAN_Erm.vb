' Shared progress value that the damage calculations update while running.
Partial Public Class QUADAVAN_Erm
    Public Shared ERM_Progress As Integer
End Class
