Imports AD_0

''' <summary>
''' Main window of ADtoPave. The default instance is the main form, because PV_Main writes to
''' F_AD_Main. Load runs the start sequence; the menu and the module boxes call the routines of
''' PV_Main, PV_Verwaltung, PV_Nutzerdaten and the starters of the modules.
''' </summary>
Public Class F_AD_Main

    '---------------------------------------------------------------------------------
    'Programmstart
    '---------------------------------------------------------------------------------
    Private Sub F_AD_Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        PV_Prog_Variablen_reset()                   'Variablen zurücksetzen

        F_AD_Start.Show()                           'Startbild zeigen, solange die Lizenz geprüft wird
        F_AD_Start.Refresh()
        AD_Security.AD_Lizenz_check()               'Lizenz prüfen
        F_AD_Start.Close()

        ' Without a valid licence PV_Programm_load ends the program and returns at once.
        PV_Programm_load()
        If (Prog_Liz_Status = 0) Then
            Exit Sub
        End If

        PV_Prog_NB()                                'Nutzungsbedingungen: ohne Zustimmung wird das Programm beendet

    End Sub

    '---------------------------------------------------------------------------------
    'Menü Programm
    '---------------------------------------------------------------------------------
    Private Sub DeutschToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeutschToolStripMenuItem.Click
        Prog_SPN_index = 1
        PV_SPN_Menue()
        PV_Nutzermodus(Prog_Nutzer_Mod)
        PV_Programm_Einst_speichern()
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EnglishToolStripMenuItem.Click
        Prog_SPN_index = 2
        PV_SPN_Menue()
        PV_Nutzermodus(Prog_Nutzer_Mod)
        PV_Programm_Einst_speichern()
    End Sub

    Private Sub StandardanwenderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles StandardanwenderToolStripMenuItem.Click
        PV_Nutzermodus(1)
        PV_Programm_Einst_speichern()
    End Sub

    Private Sub ExperteToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExperteToolStripMenuItem.Click
        PV_Nutzermodus(2)
        PV_Programm_Einst_speichern()
    End Sub

    Private Sub NutzerdatenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NutzerdatenToolStripMenuItem.Click
        PV_Nutzerdaten_Form_laden()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Me.Close()
    End Sub

    '---------------------------------------------------------------------------------
    'Menü Projekt
    '---------------------------------------------------------------------------------
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        Dim fm_anlegen As New F_PV_anlegen

        ' F_PV_anlegen sets Name, Pfad and Beschreibung and Prog_Abfrage = 1 only for an accepted project.
        Prog_Abfrage = 0
        fm_anlegen.ShowDialog()
        If (Prog_Abfrage = 1) Then
            PV_speichern(1)                         'Verzeichnisse, Vorlagedateien und Projektdatei anlegen
            PV_Modul_Auswahl_laden()
        End If
    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        PV_oeffnen(1, "")
        PV_Modul_Auswahl_laden()
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click
        If (Prog_Status > 0) Then
            PV_speichern(2)
        End If
    End Sub

    Private Sub SpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        PV_speichern_unter()
    End Sub

    Private Sub ÖffnenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem1.Click
        PV_ZIP_import()                             'Backup importieren
        PV_Modul_Auswahl_laden()
    End Sub

    Private Sub SpeichernToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem1.Click
        PV_ZIP_export()                             'Backup exportieren
    End Sub

    '---------------------------------------------------------------------------------
    'Menü Hilfe
    '---------------------------------------------------------------------------------
    Private Sub InfoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InfoToolStripMenuItem.Click
        F_AD_Start.ShowDialog()
    End Sub

    Private Sub NutzungsbedingungenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NutzungsbedingungenToolStripMenuItem.Click
        PV_Prog_NB()
    End Sub

    '---------------------------------------------------------------------------------
    'Modulschaltflächen: nur lizensierte Module und nur bei geöffnetem Projekt
    '---------------------------------------------------------------------------------
    Private Sub Main_PicBox_PV_Click(sender As Object, e As EventArgs) Handles Main_PicBox_PV.Click
        If (Prog_Liz_Modul(0) = 1) And (Prog_Status > 0) Then
            PV_VW_starten()                         'Projektverwaltung
            PV_Modul_Auswahl_laden()
        End If
    End Sub

    Private Sub Main_PicBox_Modul_Click(sender As Object, e As EventArgs) Handles Main_PicBox_VA.Click, Main_PicBox_MDB.Click, Main_PicBox_KuV.Click,
            Main_PicBox_RStO.Click, Main_PicBox_RDO_Asphalt.Click, Main_PicBox_RDO_Asphalt_Querschnitt.Click, Main_PicBox_RSO_Asphalt.Click,
            Main_PicBox_ANA.Click, Main_PicBox_SPP.Click, Main_PicBox_PMS.Click, Main_PicBox_RDO_AirField.Click
        Dim temp_modul As Integer

        ' The licence slot of each box is the row of its images in Prog_Modul_Pic.
        If sender Is Main_PicBox_VA Then temp_modul = 1
        If sender Is Main_PicBox_MDB Then temp_modul = 2
        If sender Is Main_PicBox_KuV Then temp_modul = 4
        If sender Is Main_PicBox_RStO Then temp_modul = 6
        If sender Is Main_PicBox_RDO_Asphalt Then temp_modul = 7
        If sender Is Main_PicBox_RSO_Asphalt Then temp_modul = 8
        If sender Is Main_PicBox_ANA Then temp_modul = 10
        If sender Is Main_PicBox_SPP Then temp_modul = 11
        If sender Is Main_PicBox_RDO_Asphalt_Querschnitt Then temp_modul = 13
        If sender Is Main_PicBox_PMS Then temp_modul = 19
        If sender Is Main_PicBox_RDO_AirField Then temp_modul = 23

        If (Prog_Liz_Modul(temp_modul) = 1) And (Prog_Status > 0) Then
            Main_Modul_starten(temp_modul)
        End If
    End Sub

    ''' <summary>
    ''' Opens the module of the given licence slot and, once its window closes, the module it
    ''' hands over to through Prog_Modul_Wechsel: (0) = 1 pending, (2) = 1 RDO, 2 RSO with (3) = 1
    ''' deterministic / 2 probabilistic, 3 RDO cross-section. The opened window clears (0).
    ''' </summary>
    Private Sub Main_Modul_starten(temp_modul As Integer)

        Mod_1.Prog_Modul_Wechsel(0) = 0
        Select Case temp_modul
            Case 1
                SELMEVO.SELMEVO_main.SELMEVO_Start()
            Case 2
                DALRODOR.DALRODOR_Main.MDB_Starten()
            Case 4
                AD_KuV.AD_KuV_main.KuV_Starten()
            Case 6
                QUADAVAN.AD_RStO_main.RStO_Starten()
            Case 7
                QUADAVAN.QUADAVAN_Asphalt_main.RDO_Asphalt_Starten()
            Case 8
                QUADAVAN.AD_RSO_Asphalt_main.AD_RSO_Asphalt_Starten(0)
            Case 10
                SELVALIO.SELVALIO_main.ANA_Starten()
            Case 11
                VELLATO.VELLATO_main.SPP_Starten()
            Case 13
                QUADAVAN.QUADAVAN_Asphalt_Q_main.RDO_Asphalt_Q_Starten()
            Case 19
                QUADAVAN.AD_PMS_Asphalt_main.PMS_Asphalt_Starten()
            Case 23
                Main_AirField_starten()
        End Select

        'Modulwechsel
        Do While (Mod_1.Prog_Modul_Wechsel(0) = 1)
            Select Case Mod_1.Prog_Modul_Wechsel(2)
                Case 1
                    QUADAVAN.QUADAVAN_Asphalt_main.RDO_Asphalt_Starten()
                Case 2
                    QUADAVAN.AD_RSO_Asphalt_main.AD_RSO_Asphalt_Starten(1)
                Case 3
                    QUADAVAN.QUADAVAN_Asphalt_Q_main.RDO_Asphalt_Q_Starten()
                Case Else
                    Mod_1.Prog_Modul_Wechsel(0) = 0
            End Select
        Loop

        PV_Modul_Auswahl_laden()

    End Sub

    ''' <summary>
    ''' AirField has no starter of its own: its window opens here.
    ''' </summary>
    Private Sub Main_AirField_starten()
        Dim fm_AirField As New BriviVex.F_AirField_Main_
        Prog_Tool_Status = 23
        fm_AirField.ShowDialog()
    End Sub

End Class
