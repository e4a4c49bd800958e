''' <summary>
''' Small progress window: a text (Label_ProgBar) and a bar (ProgBar, 0 .. 100, Marquee for
''' unknown duration). Callers set both, show it modeless and close it when done.
''' </summary>
Public Class F_AD_ProgressBar_

    ''' <summary>True while the program itself closes the window.</summary>
    Private Schliessen_durch_Programm As Boolean

    ''' <summary>
    ''' Closes the window from code; this is no abort.
    ''' </summary>
    Public Shadows Sub Close()
        Schliessen_durch_Programm = True
        MyBase.Close()
    End Sub

    Private Sub F_AD_ProgressBar__FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Schließen durch den Nutzer meldet den Abbruch an die laufende Berechnung
        If Not Schliessen_durch_Programm Then Prog_Abort = 1
    End Sub

End Class
