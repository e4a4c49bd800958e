Partial Class F_VA_main_
    Inherits System.Windows.Forms.Form

#Region "Vom Windows Form-Designer benötigt."

#Region "Objektvariablendeklaration"
#End Region

#End Region
End Class
