' Loads a saved RSO calculation into the shared arrays of AD_0.Mod_1 and AD_0.Mod_3, shows it on
' F_RDO_Main, writes it back, and handles clicks in the material discretisation grid. Loading runs
' in a fixed order: project data, material database, optional variable traffic data, GUI filling,
' failure results, and then, if the user agrees, fatigue status results. Each read reports failure
' through an integer passed by reference, and any value above zero ends the load. Saving needs the
' project name that loading stores. Releasing a layer in the grid is checked against the
' probabilistic columns of MDB_Daten_prob.
Option Strict Off
Option Explicit On

Imports System.Object
Imports VB = Microsoft.VisualBasic
Imports System.IO
Imports System.Drawing.Color

Partial Module AD_RSO_A_Main

    ''' <summary>
    ''' On every failure, control jumps to E_Exit so that the status box and progress bar are reset.
    ''' Only the first read raises its own error, 201.
    ''' </summary>
    Public Sub RSO_A_Datei_oeffnen(ByVal temp_Dat_Name As String)

        Dim i As Integer

        ' The hint dialog is created at the start but is shown only when a fatigue status result
        ' file exists.
        Dim temp_Hinweis As New AD_0.F_AD_Hinweis_


        'DTV - Datei
        Dim temp_DTV_variabel()

        'Löschen
        RSO_A_GUI_loeschen()

        AD_0.Mod_0.Prog_txt_Statusbox = ""

        ' Prog_SPN_index selects the language, 1 for German and 2 for English. Any other value
        ' leaves the status text empty.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                AD_0.Mod_0.Prog_txt_Statusbox = "Datei wird geöffnet!" & vbNewLine
                AD_0.Mod_0.Prog_txt_Statusbox = AD_0.Mod_0.Prog_txt_Statusbox & "Dateiname: " & temp_Dat_Name & vbNewLine
            Case 2
                AD_0.Mod_0.Prog_txt_Statusbox = "File will be opened!" & vbNewLine
                AD_0.Mod_0.Prog_txt_Statusbox = AD_0.Mod_0.Prog_txt_Statusbox & "File name: " & temp_Dat_Name & vbNewLine
        End Select

        F_RDO_Main.Statusbox.Text = AD_0.Mod_0.Prog_txt_Statusbox
        ' PeachPuff marks the box as busy until E_Exit sets it back to WhiteSmoke.
        F_RDO_Main.Statusbox.BackColor = PeachPuff
        F_RDO_Main.ProgressBar1.Value = 0
        ' Refresh repaints the box now, before the long file reads block the form.
        F_RDO_Main.Statusbox.Refresh()


        'DTV_1
        i = 0

        'Daten einlesen
        QUADAVAN.QUADAVAN_DV.RSO_A_Datei_Daten_einlesen(temp_Dat_Name, AD_0.Mod_1.Prog_Aufbau, AD_0.Mod_1.Prog_Ber_Methode, AD_0.Mod_1.Prob_Mat_Diskr, AD_0.Mod_1.Prob_SDicke_Diskr, AD_0.Mod_1.Prog_BerPunkte, AD_0.Mod_1.Prog_Para_KontaktSp, AD_0.Mod_1.Prog_Para_BerOpt, AD_0.Mod_1.Prog_Para_VB, AD_0.Mod_1.Prog_Para_RDO_RSO, i)

        'Fehlerabfrage
        If i > 0 Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(201, AD_0.Mod_0.Prog_SPN_index)
            GoTo E_Exit
        End If


        'Dateiname generieren
        AD_0.Mod_1.Prog_RDO_RSO_Name = temp_Dat_Name
        ' The name stored here is the one RSO_A_speichern requires to be non-empty.
        F_RDO_Main.Main_txt_Proj_akt.Text = temp_Dat_Name

        '#################################################################################################################################
        'Materialdatenbank laden

        'Materialdatenbank öffnen --> m_MDB_neu = 1 --> MDB_Daten_Kosten mit ausgeben
        AD_DatVerw.DALRODOR_DatV.MDB_oeffnen(1, AD_0.Mod_1.Prog_Para_RDO_RSO(8), AD_0.Mod_3.MDB_Daten_Steif, AD_0.Mod_3.MDB_Daten_Ermued, AD_0.Mod_3.MDB_Daten_Kaelte, AD_0.Mod_3.MDB_Daten_Kosten, AD_0.Mod_3.MDB_Daten_prob, i)

        'Name der Datenbank
        AD_0.Mod_3.MDB_Name = AD_0.Mod_1.Prog_Para_RDO_RSO(8)

        'Fehlerabfrage
        If i > 0 Then
            GoTo E_Exit
        End If

        ' MDB_Name comes from element 8 of Prog_Para_RDO_RSO, which the project read filled, so
        ' the database step depends on that read having succeeded.
        F_RDO_Main.Main_txt_MDB.Text = AD_0.Mod_3.MDB_Name
        F_RDO_Main.ProgressBar1.Value = 25

        'Variante: DTV_variabel einlesen
        If AD_0.Mod_1.Prog_Para_VB(1) = -1 Then
            ' The variable traffic file is read only when Prog_Para_VB(1) is -1, which is the
            ' Visual Basic value of True.
            QUADAVAN.QUADAVAN_DV.RDO_A_txt_DTV_variabel_öffnen(temp_Dat_Name, AD_0.Mod_1.Prog_DTV_variabel, AD_0.Mod_1.Prog_Ber_Methode, i)
            'Fehlerabfrage
            If i > 0 Then
                GoTo E_Exit
            End If
        End If

        'Aufbau laden
        RDO_RSO_Aufbau_laden()

        'Netzplan laden
        RDO_RSO_NP_laden()

        'DTV Eingänge abfüllen
        RDO_A_GUI_fuellen()

        'RSO Eingänge abfüllen
        RSO_A_GUI_fuellen()


        'Fehlerabfrage
        If i > 0 Then
            ' None of the four loading calls above receive i, so this check only repeats the
            ' outcome of the last read.
            GoTo E_Exit
        End If

        F_RDO_Main.ProgressBar1.Value = 75

        ' DoEvents lets the form repaint and handle pending input before the next file read.
        My.Application.DoEvents()

        ' DTV_1 Ergebnisse einlesen und efüllen
        QUADAVAN.QUADAVAN_DV.RSO_A_AusfallW_einlesen(temp_Dat_Name, AD_0.Mod_1.Prob_AusfWGes, i)

        'Fehlerabfrage
        If i > 0 Then
            GoTo E_Exit
        End If

        ' RSO Ergebnisse einlesen
        RSO_A_Erg_AusfallW_darstellen()

        'ErmStatus -->     Abfrage ob vorhanden 
        '                   vorhanden --> Abfrage ob einladen
        '                       - einladen

        If File.Exists(AD_0.Mod_0.Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name & "\" & temp_Dat_Name & "_ErmStatus.ERG") = True Then

            'E.Ergebnisse laden abfragen
            AD_0.Mod_0.Prog_Abfrage = 0

            Select Case AD_0.Mod_0.Prog_SPN_index
                Case 1
                    temp_Hinweis.TextBox.Text = "Sollen die Einzelergebnisse des Ermüdungsstatus geladen werden?"
                Case 2
                    temp_Hinweis.TextBox.Text = "Should the individual results of the fatigue state be loaded?"
            End Select

            temp_Hinweis.ShowDialog()

            ' Prog_Abfrage is reset to 0 before the dialog, so results load only if the dialog
            ' sets it to 1.
            If AD_0.Mod_0.Prog_Abfrage = 1 Then

                QUADAVAN.QUADAVAN_DV.RSO_A_ErmStatus_einlesen(temp_Dat_Name, AD_0.Mod_1.Prob_ErmStatus, AD_0.Mod_1.Prog_Para_RDO_RSO, i)

                'Einladen der IDs der Erm-Elemente

                QUADAVAN.QUADAVAN_DV.RSO_A_ID_KAufbau_einlesen(temp_Dat_Name, AD_0.Mod_1.Prob_ID_KAufbau, i)

                ' Both reads share i, so a failure in either one skips generation. Generation
                ' builds the construction, then the master matrix, then the fatigue matrix, and
                ' then the selection list.
                If i = 0 Then

                    'Konstruktion generieren
                    RSO_Gen_Konstruktion()

                    'ASP-Matrix Master erzeugen
                    RSO_Gen_MasterE_ASP()

                    'ASP-Matrix Ermüdung erzeugen
                    RSO_Gen_Erm_ASP()

                    'Einzelergebisse vorlegen
                    RSO_A_Erg_Einzel_Auswahl_laden()

                End If

            End If

        End If

        'Statusbox
        AD_0.Mod_0.Prog_txt_Statusbox = "Substanzbewertung geladen: " & temp_Dat_Name & " geladen!" & vbNewLine
        ' This text replaces the earlier status lines instead of extending them, and it is in
        ' German for every language index.
        F_RDO_Main.Statusbox.Text = AD_0.Mod_0.Prog_txt_Statusbox


' This point is reached both on success and after every failure jump, so the busy colour and the
' progress bar are always reset.
E_Exit:

        F_RDO_Main.Statusbox.BackColor = WhiteSmoke
        F_RDO_Main.ProgressBar1.Value = 0
        F_RDO_Main.Statusbox.Refresh()

    End Sub

    ''' <summary>
    ''' Writes the current project back under Prog_RDO_RSO_Name. If no project has been opened,
    ''' error 210 is raised and nothing is written.
    ''' </summary>
    Public Sub RSO_A_speichern()

        Dim i As Integer

        If AD_0.Mod_1.Prog_RDO_RSO_Name = "" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(210, AD_0.Mod_0.Prog_SPN_index)
            Exit Sub
        End If


        'DTV_1
        'Eingabedaten einlesen
        RDO_A_Eingangsdaten(1, i)

        'DTV_1
        i = 0

        'Daten schreiben
        QUADAVAN.QUADAVAN_DV.RSO_A_txt_schreiben(AD_0.Mod_1.Prog_RDO_RSO_Name, AD_0.Mod_1.Prog_Aufbau, AD_0.Mod_1.Prog_Ber_Methode, AD_0.Mod_1.Prog_BerPunkte, AD_0.Mod_1.Prog_Para_KontaktSp, AD_0.Mod_1.Prog_Para_BerOpt, AD_0.Mod_1.Prog_Para_VB, AD_0.Mod_1.Prog_Para_RDO_RSO, AD_0.Mod_1.Prob_Mat_Diskr, AD_0.Mod_1.Prob_SDicke_Diskr, i)

        'Fehlerabfrage
        If i > 0 Then
            ' A failed write leaves the status box unchanged.
            Exit Sub
        End If

        'DTV_variabel
        If AD_0.Mod_1.Prog_DTV_variabel(0, 0) > 0 Then
            ' Element (0, 0) is treated as the row count, as with MDB_Daten_Steif. With zero rows
            ' no traffic file is written.
            QUADAVAN.QUADAVAN_DV.RDO_A_txt_DTV_schreiben(AD_0.Mod_1.Prog_RDO_RSO_Name, AD_0.Mod_1.Prog_DTV_variabel, AD_0.Mod_1.Prog_Ber_Methode, i)
        End If

        Dim temp_speichern As String

        ' This message appears even if the traffic write set i, because i is not checked again.
        temp_speichern = "RSO Berechnung: " & AD_0.Mod_1.Prog_RDO_RSO_Name & " angelegt!" & vbNewLine & vbNewLine

        '*******************************************************************************************************


        F_RDO_Main.Statusbox.Text = temp_speichern

    End Sub

    ''' <summary>
    ''' Dispatches a grid click by column: 7 goes to release, 8 to parameters and 9 to preview, and
    ''' other columns do nothing. Grid rows count from 0 while layers count from 1, so row 0 becomes
    ''' layer 1.
    ''' </summary>
    Sub RSO_Diskr_Mat_bearbeiten(ByVal colNumber As Integer, ByVal rowNumber As Integer)

        Dim temp_Schicht_Nr As Integer

        'Material freigeben
        If colNumber = 7 Then

            temp_Schicht_Nr = rowNumber + 1

            'Material freigeben
            RSO_Diskr_Mat_freigeben(temp_Schicht_Nr)

        End If

        'Material Parameter ZTV_prob
        If colNumber = 8 Then

            temp_Schicht_Nr = rowNumber + 1

            RSO_Diskr_Mat_Parameter(temp_Schicht_Nr)

        End If

        'Vorschaubild laden
        If colNumber = 9 Then

            temp_Schicht_Nr = rowNumber + 1

            RSO_Diskr_Mat_Vorschau_laden(temp_Schicht_Nr)

        End If

    End Sub

    ''' <summary>
    ''' Toggles the release flag in column 7 for one layer. Layer numbers below 1 are ignored.
    ''' </summary>
    Sub RSO_Diskr_Mat_freigeben(ByVal temp_Schicht_Nr As Integer)

        Dim temp_Mat_Typ As String
        Dim temp_Punkt As Integer
        Dim i As Object

        'Mat_typ
        If temp_Schicht_Nr >= 1 Then

            'Materialtyp festlegen
            temp_Mat_Typ = F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(1).Value

            ' Rows 1 up to the count held in (0, 0) are scanned for the material name from column
            ' 1. The last match wins. With no match, temp_Punkt stays 0, so row 0 of
            ' MDB_Daten_prob is the one checked.
            For i = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0) Step 1
                If AD_0.Mod_3.MDB_Daten_Steif(i, 1) = temp_Mat_Typ Then
                    temp_Punkt = i
                End If
            Next i

            '####################################################################################################################################################################

            If F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "NO" Then

                'Asphalt
                ' Asphaltsteifigkeit gegeben, Schichtdicke gegeben
                If (AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 1 Or AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 4) AndAlso (AD_0.Mod_3.MDB_Daten_prob(temp_Punkt, 2) = 0 And AD_0.Mod_3.MDB_Daten_prob(temp_Punkt, 4) = 0) Then
                    ' Release is refused with error 250 when the type code in MDB_Daten_Steif(0,
                    ' 1) is 1 or 4 and prob columns 2 and 4 of the material are both zero. For
                    ' example, values 0 and 0.3 pass.
                    AD_Error.E_RDO_RSO.E_RDO_RSO_Error(250, AD_0.Mod_0.Prog_SPN_index)
                    GoTo E_Exit
                End If

                'Gebundene Schicht
                If AD_0.Mod_3.MDB_Daten_Steif(0, 1) = 3 AndAlso (AD_0.Mod_3.MDB_Daten_prob(temp_Punkt, 1) = 0 And AD_0.Mod_3.MDB_Daten_prob(temp_Punkt, 5) = 0) Then
                    ' For type code 3 the same rule applies, using prob columns 1 and 5.
                    AD_Error.E_RDO_RSO.E_RDO_RSO_Error(250, AD_0.Mod_0.Prog_SPN_index)
                    GoTo E_Exit
                End If

                ' On release, column 8 becomes green and editable while column 9 stays locked.
                ' Both start at NO.
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "YES"

                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Style.BackColor = LightGreen
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).ReadOnly = False
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Value = "NO"
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Style.BackColor = White
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).ReadOnly = True
                F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "NO"
            Else
                ' A column 7 value other than YES or NO leaves the row unchanged.
                If F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "YES" Then
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(7).Value = "NO"
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Style.BackColor = White
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).ReadOnly = True
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(8).Value = "NO"
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Style.BackColor = White
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).ReadOnly = True
                    F_RDO_Main.Prob_DataGrid_Material_Diskr.Rows(temp_Schicht_Nr - 1).Cells(9).Value = "NO"
                    ' Withdrawing release also resets the layer in Prob_Mat_Diskr: entries 3 and 6
                    ' go to 0 and entries 4 and 7 go to 1.
                    AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 3) = 0
                    AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 4) = 1
                    AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 6) = 0
                    AD_0.Mod_1.Prob_Mat_Diskr(temp_Schicht_Nr, 7) = 1

                End If
            End If

' Both refusal paths jump here, which skips every grid change.
E_Exit:

        End If

    End Sub


End Module
