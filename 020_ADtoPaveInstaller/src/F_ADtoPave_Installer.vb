''' <summary>
''' Runs the installer wizard, whose current step is the shared integer AD_globVar.AD_Inst_Index.
''' The Next and Back handlers only change that index and then call
''' AD_Installation_Start.AD_Inst_Abfolge, which shows the screen for it. From the selection step
''' (1) the wizard branches into full installation (2 licence agreement, 3 licensing, 4), update
''' (10, 11) or USB stick (20, 21), and 50 advances to 51. The language index AD_SPN_index (1
''' German, 2 English) is set by the flag pictures, which redraw the current screen or, in uninstall
''' mode (AD_Uninstall = 1), call AD_Uninstaller. The licensing step can only be passed once the key
''' check has made Label_Liz_pruef_OK visible.
''' </summary>
Public Class F_ADtoPave_Installer
    Private Sub F_ADtoPave_Installer_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The language is reset before AD_Inst_Start so the start window is always drawn with
        ' index 1, whatever an earlier session left in the shared variable.
        AD_globVar.AD_SPN_index = 1 'Reset der Sprachenboxen einstellungen auf index 1 als Standard
        AD_Installation_Start.AD_Inst_Start()   'Aufruf des Startfensters für die gewählte Installationsart
    End Sub

    Private Sub F_ADtoPave_Installer_Close(sender As Object, e As EventArgs) Handles Me.Closed

        If AD_globVar.AD_Uninstall = 1 Then
        End If
    End Sub

    ''' <summary>
    ''' Each block ends with Exit Sub, so one click makes at most one step. Example: at index 1 with
    ''' Radio_Installation checked, the index becomes 2 and the licence screen is shown; without
    ''' Exit Sub the index-2 block below would run in the same click and could jump straight on to
    ''' 3.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button_weiter.Click
        If AD_globVar.AD_Inst_Index = 0 Then        'Start der Installation
            AD_globVar.AD_Inst_Index = AD_globVar.AD_Inst_Index + 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 1 Then        'Auswahlfenster für die Installationsart
            ' If none of the three options is checked, the index stays 1 and AD_Inst_Abfolge
            ' simply redraws the selection screen.
            If Me.Radio_Installation.Checked = True Then AD_globVar.AD_Inst_Index = 2
            If Me.Radio_Update.Checked = True Then AD_globVar.AD_Inst_Index = 10
            If Me.Radio_Stick.Checked = True Then AD_globVar.AD_Inst_Index = 20
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 2 Then        'Bedingung bei Installation-> Lizenzvereinbarung zustimmen
            ' Without the "yes" answer the index stays 2 and nothing is redrawn, so the click has
            ' no effect.
            If Me.Radio_Liz_ja.Checked = True Then
                AD_globVar.AD_Inst_Index = 3
                AD_Installation_Start.AD_Inst_Abfolge()
            End If
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 3 Then        'Bedingung für Installation -> Lizensierung
            ' The visible label is the only record of a successful key check here; it is set or
            ' hidden in Button_Liz_pruef_Click.
            If Me.Label_Liz_pruef_OK.Visible = True Then
                AD_globVar.AD_Inst_Index = 4
                AD_Installation_Start.AD_Inst_Abfolge()
            End If
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 10 Then       'Bedingung bei Update -> Auswahl Verzeichnis
            AD_globVar.AD_Inst_Index = 11
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 20 Then       'Bedingung bei Update USB-Stick -> Auswahl Verzeichnis
            AD_globVar.AD_Inst_Index = 21
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        ' No handler in this form sets index 50; when it holds, Next moves on to 51.
        If AD_globVar.AD_Inst_Index = 50 Then       'Start Installation des gewählten Verzeichnisses
            AD_globVar.AD_Inst_Index = 51
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Back from any step of the three branches returns to the selection step 1. At 0, 1, 50, 51 or
    ''' any other index the click does nothing.
    ''' </summary>
    Private Sub Button_zurueck_Click(sender As Object, e As EventArgs) Handles Button_zurueck.Click
        If AD_globVar.AD_Inst_Index = 2 Then        'zurück zum Auswahlfenster - Index1
            AD_globVar.AD_Inst_Index = 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 3 Then        'zurück zum Auswahlfenster - Index1
            AD_globVar.AD_Inst_Index = 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 4 Then        'zurück zum Auswahlfenster - Index1
            AD_globVar.AD_Inst_Index = 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 10 Then        'zurück zum Auswahlfenster - Index1
            AD_globVar.AD_Inst_Index = 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 11 Then        'zurück zum Auswahlfenster - Index1
            AD_globVar.AD_Inst_Index = 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 20 Then        'zurück zum Auswahlfenster - Index1
            AD_globVar.AD_Inst_Index = 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If
        If AD_globVar.AD_Inst_Index = 21 Then        'zurück zum Auswahlfenster - Index1
            AD_globVar.AD_Inst_Index = 1
            AD_Installation_Start.AD_Inst_Abfolge()
            Exit Sub
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button_abbrechen.Click
        AD_Installation_Start.AD_Inst_abbrechen()
    End Sub



    ''' <summary>
    ''' Only Radio_Liz_ja is wired here; when the two buttons share a container, choosing
    ''' Radio_Liz_nein unchecks Radio_Liz_ja and so still reaches this handler, which then disables
    ''' Next.
    ''' </summary>
    Private Sub Radio_Liz_ja_CheckedChanged(sender As Object, e As EventArgs) Handles Radio_Liz_ja.CheckedChanged
        If Me.Radio_Liz_ja.Checked = True Then
            Me.Button_weiter.Enabled = True
        End If

        If Me.Radio_Liz_nein.Checked = True Then
            Me.Button_weiter.Enabled = False
        End If
    End Sub

    Private Sub Button_Inst_Verzeichnis_Click(sender As Object, e As EventArgs) Handles Button_Inst_Verzeichnis.Click
        ' Argument 1 picks the installation path; the update button passes 2.
        AD_Installation_Start.AD_Inst_Pfad_aendern(1)
    End Sub

    Private Sub Button_Liz_pruef_Click(sender As Object, e As EventArgs) Handles Button_Liz_pruef.Click
        Dim Varname As String
        Dim Varkey As String

        Varname = TextBox_Inst_Name.Text
        ' The four key boxes are joined with hyphens, so parts a, b, c, d give "a-b-c-d".
        Varkey = TextBox_InstK_1.Text & "-" & TextBox_InstK_2.Text & "-" & TextBox_InstK_3.Text & "-" & TextBox_InstK_4.Text

        ' Reset first, because INST_CHECK_KEY reports success by setting pruef_key to 1; a success
        ' left over from an earlier check would otherwise be accepted.
        AD_globVar.pruef_key = 0

        AD_Lizensierung.INST_CHECK_KEY(Varname, Varkey)
        ' Any value other than 1 hides the label and disables Next, so a failed re-check also
        ' cancels an earlier success.
        If AD_globVar.pruef_key = 1 Then
            Me.Label_Liz_pruef_OK.Visible = True
            Me.Button_weiter.Enabled = True
        Else
            Me.Label_Liz_pruef_OK.Visible = False
            Me.Button_weiter.Enabled = False
        End If


    End Sub

    Private Sub Button_Update_Verzeichnis_Click(sender As Object, e As EventArgs) Handles Button_Update_Verzeichnis.Click
        AD_Installation_Start.AD_Inst_Pfad_aendern(2)
    End Sub

    Private Sub Button_USBsuchen_Click(sender As Object, e As EventArgs) Handles Button_USBsuchen.Click
        AD_Installation_Start.AD_USB_suchen()
    End Sub

    Private Sub PicBox_GER_Click(sender As Object, e As EventArgs) Handles PicBox_GER.Click
        AD_globVar.AD_SPN_index = 1

        ' The two modes are tested separately; if AD_Uninstall is neither 0 nor 1, only the
        ' language changes.
        If AD_globVar.AD_Uninstall = 0 Then
            'prüfen ob Click vor Start der Installation auf die Box Deutsch platziert wurde
            If AD_globVar.AD_Inst_Index = 0 Then
                ' Before the wizard starts (index 0) the start window is redrawn; later the
                ' current step is redrawn in the new language without changing the index.
                AD_Installation_Start.AD_Inst_Start()
            Else
                ' es wird die Box Deutsch während der Installation angeklickt
                AD_Installation_Start.AD_Inst_Abfolge()
            End If
        End If

        If AD_globVar.AD_Uninstall = 1 Then
            AD_Installation_Start.AD_Uninstaller(1)
        End If
    End Sub

    Private Sub PicBox_ENG_Click(sender As Object, e As EventArgs) Handles PicBox_ENG.Click

        ' Same flow as the German picture, with language index 2.
        AD_globVar.AD_SPN_index = 2

        If AD_globVar.AD_Uninstall = 0 Then
            'prüfen ob Click vor Start der Installation auf die Box Englisch platziert wurde
            If AD_globVar.AD_Inst_Index = 0 Then
                AD_Installation_Start.AD_Inst_Start()
            Else
                ' es wird die Box Englisch während der Installation angeklickt
                AD_Installation_Start.AD_Inst_Abfolge()
            End If
        End If

        If AD_globVar.AD_Uninstall = 1 Then
            AD_Installation_Start.AD_Uninstaller(1)
        End If
    End Sub
End Class
