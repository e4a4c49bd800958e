''' <summary>
''' State of the installer shared by F_ADtoPave_Installer and AD_Installation_Start.
''' </summary>
Module AD_globVar
    ''' <summary>Language of the pages: 1 = German, 2 = English.</summary>
    Public AD_SPN_index As Integer = 1
    ''' <summary>Page state: 0 start, 1 choice, 2-4 installation, 10-11 update, 20-21 update of a USB stick, 50 ready, 51 copying.</summary>
    Public AD_Inst_Index As Integer
    ''' <summary>1 = the installer runs as uninstaller.</summary>
    Public AD_Uninstall As Integer
    ''' <summary>Result of the licence key check: only 1 counts as passed.</summary>
    Public pruef_key As Integer
    ''' <summary>Target folder of the chosen kind (installation, update or USB stick).</summary>
    Public AD_Inst_Pfad As String = ""
End Module
