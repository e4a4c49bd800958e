''' <summary>
''' Declares a public class with no members of its own, so only its implicit parameterless
''' constructor exists.
''' </summary>
Public Class F_AD_ModIcons_


End Class
