Partial Class F_RDO_Asphalt_Q_main_
    Inherits System.Windows.Forms.Form

End Class
