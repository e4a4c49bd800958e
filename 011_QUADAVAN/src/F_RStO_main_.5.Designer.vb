Partial Class F_RStO_main_
    Inherits System.Windows.Forms.Form

End Class
