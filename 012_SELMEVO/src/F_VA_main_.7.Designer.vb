Partial Class F_VA_main_
    Inherits System.Windows.Forms.Form

End Class
