Partial Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

End Class
