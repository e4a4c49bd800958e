Partial Class F_RDO_Main
    Inherits System.Windows.Forms.Form

End Class
