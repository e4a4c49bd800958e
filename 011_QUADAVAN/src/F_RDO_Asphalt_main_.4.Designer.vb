Partial Class F_RDO_Asphalt_main_
    Inherits System.Windows.Forms.Form

End Class
