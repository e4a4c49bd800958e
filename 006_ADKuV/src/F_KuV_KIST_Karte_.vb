''' <summary>
''' Declares no members or event handlers; the class body is empty.
''' </summary>
Public Class F_KuV_KIST_Karte_

End Class
