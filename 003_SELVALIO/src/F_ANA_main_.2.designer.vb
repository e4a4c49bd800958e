Partial Class F_ANA_main_
    Inherits System.Windows.Forms.Form

End Class
