''' <summary>
''' Declares a form class that adds no members or handlers of its own in this code.
''' </summary>
Public Class F_RStO_B_anzeigen
End Class
