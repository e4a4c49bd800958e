' Licence stand-in (stubs/Licence): compiled into 013_ADtoPave in place of the program's licence check,
' which asks a licence that can't be had here. It ALWAYS refuses: no licence status, no module slot,
' no key, setting or start option passes it. PV_Programm_load therefore ends the program at its start.

''' <summary>
''' Stand-in for the licence check of the program. Always refuses: Prog_Liz_Status = 0 and every
''' slot of Prog_Liz_Modul = 0.
''' </summary>
Module AD_Security
    Public Sub AD_Lizenz_check()
        Prog_Liz_Status = 0
        For temp_i As Integer = 0 To UBound(Prog_Liz_Modul)
            Prog_Liz_Modul(temp_i) = 0
        Next
    End Sub
End Module
