Partial Class F_SPP_main_
    Inherits System.Windows.Forms.Form

End Class
