''' <summary>
''' Global program state that every part reads and writes: language, dialog answers, the open project,
''' the module icons, the licence and the progress of worker threads. A Module, because callers also
''' write AD_0.X for its members.
''' </summary>
Public Module Mod_0

    ' ########################################## Programm
    ''' <summary>UI language: 1 = German, 2 = English.</summary>
    Public Prog_SPN_index As Integer = 1
    ''' <summary>Answer of the last dialog: 0 = none, 1 = OK / option 1, 2 = cancel / option 2.</summary>
    Public Prog_Abfrage As Integer
    ''' <summary>User mode: 1 = standard, 2 = expert.</summary>
    Public Prog_Nutzer_Mod As Integer = 1
    ''' <summary>0 = no project open, 1 = a project is open or saved.</summary>
    Public Prog_Status As Integer
    ''' <summary>The active module (1 RDO, 2/3 RSO det/prob, 6 RStO, 9 ANA, 11 SPP, 13 RDO cross-section, 19 PMS, 23 AirField).</summary>
    Public Prog_Tool_Status As Integer
    ''' <summary>1 = the user closed the progress window or the calculation was aborted.</summary>
    Public Prog_Abort As Integer
    ''' <summary>Error code a worker thread hands back: greater than 0 means it failed.</summary>
    Public Prog_Error As Integer
    ''' <summary>Progress of a worker thread in percent, 0 to 100.</summary>
    Public Prog_Progress As Integer
    Public Prog_txt_Statusbox As String = ""
    ''' <summary>1 = debug trace on.</summary>
    Public Prog_Fehlerverfolgung As Integer

    ' ########################################## Projekt
    ''' <summary>Project folder, ending with a separator.</summary>
    Public Prog_Projekt_Pfad As String = ""
    Public Prog_Projekt_Name As String = ""
    Public Prog_Projekt_Beschreibung As String = ""
    Public Prog_Projekt_ADtoPave_Version As String = ""
    ''' <summary>(1) source, (2) target of the copy threads.</summary>
    Public Prog_Projekt_Copy(2) As String
    ''' <summary>(1) 0/1 filled, (2) the common application data folder, (3) the template project folder.</summary>
    Public Prog_AppDataPfad_global(3) As Object

    ''' <summary>Module icons: row = module, column 0 passive, 1 active, 2 activated; row 0 user mode and status LEDs.</summary>
    Public Prog_Modul_Pic(23, 5) As Image

    ' ########################################## Lizenz
    ''' <summary>0 = no valid licence.</summary>
    Public Prog_Liz_Status As Integer
    Public Prog_Liz_Name As String = ""
    ''' <summary>"E" educational, "B" beta test, else a full licence.</summary>
    Public Prog_Liz_Art As String = ""
    Public Prog_Liz_Nr As String = ""
    ''' <summary>1 = the module in this slot is licensed.</summary>
    Public Prog_Liz_Modul(23) As Integer

    ''' <summary>
    ''' Fills Prog_Modul_Pic from the pictures of F_AD_ModIcons_. Row = module (1 VA, 2 MDB, 3 ASD,
    ''' 4 KuV, 5 KlimaDA, 6 RStO, 7 RDO_Asphalt, 8 RSO_Asphalt, 9 RDO_Beton, 10 ANA, 11 SPP, 12 PKDaten,
    ''' 13 RDO_Asphalt_QS, 19 PMS, 20 PV, 21 BHB, 23 AirField), column 0 passive, 1 active, 2 activated.
    ''' Row 0: 1 user mode standard, 2 expert; 3, 4, 5 check status undefined, correct, wrong.
    ''' </summary>
    Public Sub AD_ModIcons_load()

        Dim F As New F_AD_ModIcons_

        ' Benutzermodus und Prüfstatus
        Prog_Modul_Pic(0, 1) = F.PicBox_BMod_Standard.Image
        Prog_Modul_Pic(0, 2) = F.PicBox_BMod_Experte.Image
        Prog_Modul_Pic(0, 3) = F.PicBox_Status_undefiniert.Image
        Prog_Modul_Pic(0, 4) = F.PicBox_Status_korrekt.Image
        Prog_Modul_Pic(0, 5) = F.PicBox_Status_falsch.Image

        ' Module: passiv, aktiv, aktiviert
        Modul_Pic_setzen(1, F.PicBox_VA_passiv, F.PicBox_VA_aktiv, F.PicBox_VA_aktiviert)
        Modul_Pic_setzen(2, F.PicBox_MDB_passiv, F.PicBox_MDB_aktiv, F.PicBox_MDB_aktiviert)
        Modul_Pic_setzen(3, F.PicBox_ASD_passiv, F.PicBox_ASD_aktiv, F.PicBox_ASD_aktiviert)
        Modul_Pic_setzen(4, F.PicBox_KuV_passiv, F.PicBox_KuV_aktiv, F.PicBox_KuV_aktiviert)
        Modul_Pic_setzen(5, F.PicBox_KlimaDA_passiv, F.PicBox_KlimaDA_aktiv, F.PicBox_KlimaDA_aktiviert)
        Modul_Pic_setzen(6, F.PicBox_RStO_passiv, F.PicBox_RStO_aktiv, F.PicBox_RStO_aktiviert)
        Modul_Pic_setzen(7, F.PicBox_RDO_Asphalt_passiv, F.PicBox_RDO_Asphalt_aktiv, F.PicBox_RDO_Asphalt_aktiviert)
        Modul_Pic_setzen(8, F.PicBox_RSO_Asphalt_passiv, F.PicBox_RSO_Asphalt_aktiv, F.PicBox_RSO_Asphalt_aktiviert)
        Modul_Pic_setzen(9, F.PicBox_RDO_Beton_passiv, F.PicBox_RDO_Beton_aktiv, Nothing)
        Modul_Pic_setzen(10, F.PicBox_ANA_passiv, F.PicBox_ANA_aktiv, F.PicBox_ANA_aktiviert)
        Modul_Pic_setzen(11, F.PicBox_SPP_passiv, F.PicBox_SPP_aktiv, F.PicBox_SPP_aktiviert)
        Modul_Pic_setzen(12, F.PicBox_PKDaten_passiv, F.PicBox_PKDaten_aktiv, F.PicBox_PKDaten_aktiviert)
        Modul_Pic_setzen(13, F.PicBox_RDO_Asphalt_QS_passiv, F.PicBox_RDO_Asphalt_QS_aktiv, F.PicBox_RDO_Asphalt_QS_aktiviert)
        Modul_Pic_setzen(19, F.PicBox_PMS_passiv, F.PicBox_PMS_aktiv, F.PicBox_PMS_aktiviert)
        Modul_Pic_setzen(20, F.PicBox_PV_passiv, F.PicBox_PV_aktiv, F.PicBox_PV_aktiviert)
        Modul_Pic_setzen(21, Nothing, F.PicBox_BHB_aktiv, F.PicBox_BHB_aktiviert)
        Modul_Pic_setzen(23, F.PicBox_AirField_passiv, F.PicBox_AirField_aktiv, F.PicBox_AirField_aktiviert)

    End Sub

    Private Sub Modul_Pic_setzen(ByVal temp_Zeile As Integer, ByVal temp_passiv As PictureBox, ByVal temp_aktiv As PictureBox, ByVal temp_aktiviert As PictureBox)
        If temp_passiv IsNot Nothing Then Prog_Modul_Pic(temp_Zeile, 0) = temp_passiv.Image
        If temp_aktiv IsNot Nothing Then Prog_Modul_Pic(temp_Zeile, 1) = temp_aktiv.Image
        If temp_aktiviert IsNot Nothing Then Prog_Modul_Pic(temp_Zeile, 2) = temp_aktiviert.Image
    End Sub

End Module
