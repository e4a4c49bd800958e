Partial Class F_MDB_Tools_ASP_
    Inherits System.Windows.Forms.Form

End Class
