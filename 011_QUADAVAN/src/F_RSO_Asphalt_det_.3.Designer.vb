Partial Class F_RSO_Asphalt_det_
    Inherits System.Windows.Forms.Form

End Class
