Partial Public Class F_RDO_Main
    Inherits System.Windows.Forms.Form


#Region "Deklarationen"

#End Region ' Deklarationen

End Class
