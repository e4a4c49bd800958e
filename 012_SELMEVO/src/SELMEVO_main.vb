''' <summary>
''' Creates a new main form and shows it modally, blocking until closed.
''' </summary>
Public Class SELMEVO_main
    Public Shared Sub SELMEVO_Start()
        Dim FormAutomatisierung As New F_VA_main_
        FormAutomatisierung.ShowDialog()
    End Sub
End Class
