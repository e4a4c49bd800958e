''' <summary>
''' Formula sheet of the lab test reports. The PrintPage routines only create it.
''' </summary>
Public Class F_ZALDETEC_VA_Formeln_

End Class
