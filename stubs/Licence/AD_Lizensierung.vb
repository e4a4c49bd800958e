' Licence stand-in (stubs/Licence): compiled into 020_ADtoPaveInstaller in place of the installer's
' licence key check, which asks a licence that can't be had here. It ALWAYS refuses: pruef_key stays 0
' whatever name and key are given, so the licence page of the installer can't be passed.

''' <summary>
''' Stand-in for the installer's licence key check. Always refuses: AD_globVar.pruef_key = 0.
''' </summary>
Module AD_Lizensierung
    Public Sub INST_CHECK_KEY(temp_Name As String, temp_Key As String)
        AD_globVar.pruef_key = 0
    End Sub
End Module
