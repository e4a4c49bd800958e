Partial Class F_AirField_Main_
    Inherits System.Windows.Forms.Form

End Class
