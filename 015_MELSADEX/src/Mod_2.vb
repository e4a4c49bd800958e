Public Class Mod_2
    Public Shared FehlerNr As Integer
    Public Shared ADFEM_txt_statusbox As String

    Public Shared Prog_thread_ID As Integer 'Werden wir später benötigen, wenn das Kopieren ind as Temp-Verzeichnis abgeschafft ist
    Public Shared Dat_Pfad As String
    Public Shared Dat_Name As String      'ist Adfem.inp
    Public Shared Dat_Pfad_gesamt As String

    ''' <summary>
    ''' Run time is Date_Ende minus Date_Begin. These are wall-clock values, so a clock change
    ''' during a run shifts the result.
    ''' </summary>
    Public Shared Date_Begin As Date 'für die Laufzeitberechnung, zu Beginn
    Public Shared Date_Ende As Date  'für die Laufzeitberechnung, am Ende
    Public Shared Date_Mitte As Date 'für die Laufzeitberechnung, wenn gerade ein anderes Programm aufgerufen wird (z.B.5000)
    ''' <summary>
    ''' Bound 15 gives 16 slots, 0 to 15, the same as Dat_Log_Len.
    ''' </summary>
    Public Shared Dat_Log(15) As String 'Kopie aus Mod_9 für die Log_Datei
    Public Shared Dat_Log_Len(15) As Long 'Kopie aus Mod_9 für die Log_Datei

End Class
