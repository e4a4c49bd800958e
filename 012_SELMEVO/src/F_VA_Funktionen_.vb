''' <summary>
''' Empty class with no members, fields or methods of its own.
''' </summary>
Public Class F_VA_Funktionen_

End Class
