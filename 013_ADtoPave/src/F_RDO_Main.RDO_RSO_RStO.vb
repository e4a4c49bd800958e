' Handles the main form's events for the airfield and road pavement tools by forwarding them to
' module routines and modal dialog forms, which exchange data with this form through shared module
' state rather than parameters. Most dialog handlers reset Prog_Abfrage to 0, show the dialog
' modally and act only on the value it holds afterwards: 1 for accept, or an option number for the
' RStO condition dialogs, while 0 means nothing is taken over. Loader calls use Prog_Abort the
' same way and end the handler when it is nonzero. Values travel in the arrays Prog_Para_VB,
' Prog_Para_RDO_RSO and Prog_DTV_variabel, and Prog_Tool_Status and Prog_Nutzer_Mod decide which
' views and controls are filled or locked.
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_2
Imports AD_0.Func_2
Imports AD_Error

Partial Public Class F_RDO_Main
    Inherits System.Windows.Forms.Form


    '////////////////////////////////////////////////////////////////////////////////////
    '//      
    '//  AirportDesign
    '//
    '////////////////////////////////////////////////////////////////////////////////////

#Region "AD - Allgemein"

    '****************************************************************************************************
    '*   beta Ausgabe   
    '**************************************************************************************************** 
    Private Sub Button6_Click(sender As Object, e As EventArgs) Handles Button6.Click

        ' Prog_Tool_Status chooses which view routine receives view code 6, and any status other
        ' than 1, 3 or 13 leaves the click without effect. Status 13 also redraws the
        ' cross-section diagram with argument 1.
        Select Case AD_0.Mod_0.Prog_Tool_Status
            Case 1
                Call QUADAVAN_A_Main.RDO_A_GUI_Ansicht(6)
            Case 3
                Call AD_RSO_A_Main.RSO_A_GUI_Ansicht(6)
            Case 13
                Call QUADAVAN_A_Querschnitt.RDO_A_Querschnitt_GUI_Ansicht(6)
                Call QUADAVAN_A_Querschnitt.RDO_A_Q_Diagramm_darstellen(1)
        End Select

    End Sub

#End Region

#Region "Me.AD - RDO"

    '****************************************************************************************************
    '*   Haupfahrgestell anpassen   
    '**************************************************************************************************** 
    Private Sub Combo_ncT_RDO_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_ncT_RDO.SelectedIndexChanged


        Dim S_Index As Integer

        ' SelectedIndex is -1 when nothing is selected, so S_Index becomes 0 and the handler
        ' stops. Otherwise 1 means RDO and 2 means ncT.
        S_Index = Combo_ncT_RDO.SelectedIndex + 1
        If S_Index = 0 Then Exit Sub

        ' The three dependent combos are emptied before refilling so that items do not pile up
        ' over repeated selection changes. Setting SelectedIndex to -1 first can raise their own
        ' SelectedIndexChanged handlers with no selection, which the TV handler ignores.
        Combo_H_TOF.SelectedIndex = -1             'ComboBox H_TOF leeren
        Combo_H_TOF.Items.Clear()
        RDO_Combo_SpG_TV.SelectedIndex = -1        'Combobox SpG_TV leeren
        RDO_Combo_SpG_TV.Items.Clear()
        RDO_Combo_SpG_TOF.SelectedIndex = -1        'Combobox SpG_TOF leeren
        RDO_Combo_SpG_TOF.Items.Clear()


        Dim TEXT As String
        Dim i As Integer
        Dim j As Integer

        Select Case S_Index                      'ComboBox H_TOF anpassen an Zeilen im Matrix Haupfahrgestell
            Case 1 'RDO
                ' Element (0,0) of H_T_RDO holds the row count and column 14 of rows 1 to n holds
                ' the entry text. A count of 0 leaves Combo_H_TOF empty.
                For i = 1 To H_T_RDO(0, 0)      'ComboBox H_TOF anpassen an Zeilen im Matrix RDO
                    Combo_H_TOF.Items.Add(H_T_RDO(i, 14))
                Next i

                ' Only tool status 1 fills the stress combos. For any other status only
                ' Combo_H_TOF is filled, and both SpG combos stay empty after the clearing above.
                If Prog_Tool_Status <> 1 Then Exit Sub

                'Combobox SpG_TV und SpG_TOF - anpassen
                For i = 1 To 13                 'SpG_TV für RDO = 1 bis 13, SpG_TOF ab -12,5 im Abstand von 5
                    TEXT = "RDO_" & i
                    RDO_Combo_SpG_TV.Items.Add(TEXT)
                    ' TEXT is a String, so the Double is converted to text using the current
                    ' culture. Example: i = 1 gives -12.5 and i = 13 gives -12.5 + 12 * 5 = 47.5,
                    ' giving 13 entries spaced by 5.
                    TEXT = -12.5 + ((i - 1) * 5)
                    RDO_Combo_SpG_TOF.Items.Add(TEXT)
                Next i

                ' In user mode 1 the TV combo is locked on its last entry, RDO_13 at index 12.
                ' Setting that index raises the TV change handler, which in RDO mode selects the
                ' TOF entry with the same index.
                If Prog_Nutzer_Mod = 1 Then
                    RDO_Combo_SpG_TV.Enabled = False                  ' TV immer großer 3 (Mid Size Aircraft)
                    RDO_Combo_SpG_TV.SelectedIndex = 13 - 1
                    RDO_Combo_SpG_TOF.Enabled = False                 ' TOF immer = 0
                End If

                If Prog_Nutzer_Mod = 2 Then                           'Combobox SpG anpassen
                    RDO_Combo_SpG_TV.Enabled = True
                    RDO_Combo_SpG_TOF.Enabled = False

                    ' The list was cleared above, so the index is -1 here and the default RDO_13
                    ' is selected. This again makes the TV handler select the matching TOF entry.
                    If RDO_Combo_SpG_TV.SelectedIndex = -1 Then RDO_Combo_SpG_TV.SelectedIndex = 13 - 1
                End If


            Case 2 'ncT

                'ComboBox H_TOF anpassen an Zeilen im Matrix Haupfahrgestell
                For i = 1 To H_T_ncT(0, 0, 0)
                    ' For ncT the row count sits in element (0,0,0) and the entry text of each row
                    ' in column (i,0,0).
                    Combo_H_TOF.Items.Add(H_T_ncT(i, 0, 0))
                Next i

                ' As for RDO, the stress combos are only filled in tool status 1.
                If Prog_Tool_Status <> 1 Then Exit Sub

                'Combobox SpG_TV - anpassen
                For i = 1 To 12                 'Combobox SpG_TV für ncT =  1 bis 12
                    ' ncT offers 12 TV entries while TOF keeps 13, so the TV and TOF indexes are
                    ' not paired the way they are for RDO.
                    TEXT = "ncT_" & i
                    RDO_Combo_SpG_TV.Items.Add(TEXT)
                Next i

                'Combobox SpG_TOF - anpassen
                For j = 1 To 13              'Combobox SpG_TOF ab -12,5 im Abstand von 5
                    TEXT = -12.5 + ((j - 1) * 5)
                    RDO_Combo_SpG_TOF.Items.Add(TEXT)
                Next j

                If Prog_Nutzer_Mod = 1 Then                                      ' EasyMode   TV immer größer 3 (Mid Size Aircraft)
                    RDO_Combo_SpG_TV.Enabled = False
                    ' Here the TV change handler leaves TOF alone because Combo_ncT_RDO is on
                    ' index 1. TOF is therefore set explicitly to its last entry: j = 13 gives
                    ' index 12.
                    RDO_Combo_SpG_TV.SelectedIndex = 12 - 1
                    RDO_Combo_SpG_TOF.Enabled = False                     ' TOF immer = 0
                    j = RDO_Combo_SpG_TOF.Items.Count
                    RDO_Combo_SpG_TOF.SelectedIndex = j - 1
                End If
                If Prog_Nutzer_Mod = 2 Then                                      'Combobox SpG anpassen
                    RDO_Combo_SpG_TV.Enabled = True
                    ' Unlike RDO, mode 2 for ncT leaves TOF open for the user, with the last entry
                    ' preselected.
                    RDO_Combo_SpG_TOF.Enabled = True
                    If RDO_Combo_SpG_TV.SelectedIndex = -1 Then RDO_Combo_SpG_TV.SelectedIndex = 12 - 1
                    j = RDO_Combo_SpG_TOF.Items.Count
                    RDO_Combo_SpG_TOF.SelectedIndex = j - 1
                End If

        End Select

    End Sub

#End Region

#Region "Me.AD - KAufbau"
    '*Konstruktionsaufbau bearbeiten                       
    Private Sub Button_KAufbau_Bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_KAufbau_Bearbeiten.Click

        ' Without a selected RDO/RSO name, error 210 is reported with the current Prog_SPN_index
        ' and nothing is loaded.
        If Prog_RDO_RSO_Name = "" Then                'Fehlermeldung
            Call E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If

        ' Prog_Abort is cleared before the loader runs. A nonzero value afterwards ends the
        ' handler, so the result routines below run only when loading was not aborted.
        Prog_Abort = 0
        Call Mod_Konstruktionsaufbau.Mod_Konstruktion_laden()                     'Laden und Bearbeiten
        If Prog_Abort <> 0 Then Exit Sub

        ' On success the finished construction is processed first, and the stored results are
        ' deleted afterwards.
        Call QUADAVAN_RSO_main.RDO_RSO_Konstruktion_fertig()                        'Ergebnisse verarbeiten und laden
        Call QUADAVAN_RSO_main.RDO_RSO_Erg_loeschen()

    End Sub

    Private Sub Button_MDicke_RStO_Click(sender As Object, e As EventArgs) Handles Button_MDicke_RStO.Click

        ' The minimum-thickness panel replaces the construction panel on the same form.
        Me.Panel_1_KAufbau.Visible = False
        Me.Panel_RStO_3.Visible = True

    End Sub

#End Region

#Region "Me.AD - RDO_RSO"

    Private Sub Button_SubBearbeiten_Click(sender As Object, e As EventArgs) Handles Button_SubBearbeiten.Click

        ' This uses the same name check and error 210 as the construction button.
        If Prog_RDO_RSO_Name = "" Then                'Fehlermeldung
            Call E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If

        ' The calculation model is taken over only when the loader leaves Prog_Abort at 0.
        Prog_Abort = 0
        Call Mod_Konstruktionsaufbau.Mod_BerModell_laden()
        If Prog_Abort <> 0 Then Exit Sub

        Call QUADAVAN_RSO_main.RDO_RSO_Berechnungsmodell_uebernehmen()

    End Sub

    Private Sub Button_NP_bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_NP_bearbeiten.Click           ' Befestigungsaufbau bearbeiten


        'Befestigungsaufbau vorhanden?
        If Prog_Aufbau(0, 0) > 0 Then

            Prog_Abort = 0
            Call Mod_Nachweispunkte.Auswahl_Nachweispunkte()
            If Prog_Abort <> 0 Then Exit Sub

            Call QUADAVAN_RSO_main.RDO_RSO_NP_laden()

        End If

    End Sub


    Private Sub Picbox_Vorschau_Click(sender As Object, e As EventArgs) Handles Picbox_Vorschau.Click


        Call QUADAVAN_RSO_main.RDO_RSO_Bef_Aufbau_darstellen(2)

    End Sub

    Private Sub Combo_NP_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_NP.SelectedIndexChanged


        ' The combo index is 0-based and the output routine receives it 1-based. An empty
        ' selection therefore passes 0.
        Call QUADAVAN_A_Main.RDO_A_Ergebnisausgabe(Combo_NP.SelectedIndex + 1)

    End Sub

#End Region

#Region "Me.AD - RDO_RSO_Spannungen"

    Private Sub RDO_Button_SpG_Ber_Click(sender As Object, e As EventArgs) Handles RDO_Button_SpG_Ber.Click

        Call QUADAVAN_A_Main.RDO_A_SpG_Berechnung()

    End Sub

    Private Sub RDO_Combo_SpG_TV_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RDO_Combo_SpG_TV.SelectedIndexChanged

        Dim S_Index As Integer
        Dim VW As Integer

        ' In RDO mode the TOF combo follows the TV combo index for index, both for user changes
        ' and for the indexes set in Combo_ncT_RDO_SelectedIndexChanged. A cleared TV list gives
        ' VW = 0 and leaves TOF unchanged.
        If Me.Combo_ncT_RDO.SelectedIndex = 0 Then                         'RDO
            VW = RDO_Combo_SpG_TV.SelectedIndex + 1
            If VW > 0 Then
                Me.RDO_Combo_SpG_TOF.SelectedIndex = VW - 1
            End If
        End If

        S_Index = Combo_ncT_RDO.SelectedIndex               'ncT

    End Sub


    Private Sub Button_DTV_variabel_Click(sender As Object, e As EventArgs) Handles Button_DTV_variabel.Click

        'StartWerte
        If Me.TextBox_JdVerkF.Text <> Nothing Then
            Dim Wert As Integer = Me.TextBox_JdVerkF.Text
            ' The year value is kept in two places: Prog_DTV_variabel(0,1) for the
            ' variable-traffic dialog and Prog_Para_VB(9).
            Prog_DTV_variabel(0, 1) = Wert
            Prog_Para_VB(9) = Wert
            ' An empty or non-numeric ND box is read as 0.
            Dim ND As Integer = Str2Val(Me.TextBox_ND.Text)
            If ND > 0 Then
                Prog_DTV_variabel(0, 0) = ND
            Else : Prog_DTV_variabel(0, 0) = 0
            End If
        Else : Prog_DTV_variabel(0, 1) = Nothing
            ' Without a year value the year entry is set to Nothing and the year count ND to 0
            ' before the dialog opens.
            Prog_DTV_variabel(0, 0) = 0
        End If

        Prog_Abfrage = 0
        F_RStO_DTV_variabel.ShowDialog()

        If Prog_Abfrage = 1 Then
            ' An accepted dialog with a year count above 0 switches to variable traffic. The fixed
            ' DTV and factor boxes are cleared and disabled, and ND is shown read-only. Example:
            ' ND = 20 makes TextBox_ND show 20 and locks it.
            If Prog_DTV_variabel(0, 0) > 0 Then
                Me.TextBox_DTVSV.Text = ""
                Me.TextBox_DTVSV.Enabled = False
                Me.TextBox_fA.Text = ""
                Me.TextBox_fA.Enabled = False
                Me.TextBox_f1.Text = ""
                Me.TextBox_f1.Enabled = False
                Me.TextBox_f2.Text = ""
                Me.TextBox_f2.Enabled = False
                Me.TextBox_f3.Text = ""
                Me.TextBox_f3.Enabled = False
                Me.TextBox_fz.Text = ""
                Me.TextBox_fz.Enabled = False
                Me.TextBox_ND.Text = Prog_DTV_variabel(0, 0)
                Me.TextBox_ND.ReadOnly = True
            Else
                ' With a year count of 0 the fixed-traffic boxes are enabled again. Their old text
                ' is kept because it was not cleared here.
                Me.TextBox_DTVSV.Enabled = True
                Me.TextBox_fA.Enabled = True
                Me.TextBox_f1.Enabled = True
                Me.TextBox_f2.Enabled = True
                Me.TextBox_f3.Enabled = True
                Me.TextBox_fz.Enabled = True
                Me.TextBox_ND.ReadOnly = False
            End If
        End If


    End Sub

    Private Sub Button_DTV_Click(sender As Object, e As EventArgs) Handles Button_DTV.Click

        Prog_Abfrage = 0
        ' The DTV dialog opens only while the DTV box is enabled, that is, outside
        ' variable-traffic mode as set by Button_DTV_variabel_Click.
        If Me.TextBox_DTVSV.Enabled = True Then
            F_RStO_DTV.ShowDialog()

            If Prog_Abfrage = 1 Then
                ' Accepting a fixed DTV ends variable mode by zeroing the year count. The value is
                ' shown from Prog_Para_VB(1), and the factor boxes and ND are unlocked.
                Prog_DTV_variabel(0, 0) = 0
                Me.TextBox_DTVSV.Text = Prog_Para_VB(1)
                Me.TextBox_fA.Enabled = True
                Me.TextBox_f1.Enabled = True
                Me.TextBox_f2.Enabled = True
                Me.TextBox_f3.Enabled = True
                Me.TextBox_fz.Enabled = True
                Me.TextBox_ND.ReadOnly = False
            End If
        End If

    End Sub

    Private Sub Button_fa_Click(sender As Object, e As EventArgs) Handles Button_fa.Click

        Prog_Abfrage = 0
        If Me.TextBox_fA.Enabled = True Then
            F_RStO_fA.ShowDialog()
            If Prog_Abfrage = 1 Then
                ' Prog_Para_VB(2) holds fA. An accepted value of 0 leaves the previous text in the
                ' box.
                If Prog_Para_VB(2) <> 0 Then Me.TextBox_fA.Text = Prog_Para_VB(2)
            End If
        End If

    End Sub

    Private Sub Button_f1_Click(sender As Object, e As EventArgs) Handles Button_f1.Click

        Prog_Abfrage = 0
        If Me.TextBox_f1.Enabled = True Then
            F_RStO_f1.ShowDialog()
            If Prog_Abfrage = 1 Then
                ' Prog_Para_VB slots 3, 4, 5 and 6 hold f1, f2, f3 and fz, and each of these is
                ' shown whenever its dialog is accepted.
                Me.TextBox_f1.Text = Prog_Para_VB(3)
            End If
        End If

    End Sub


    Private Sub Button_f2_Click(sender As Object, e As EventArgs) Handles Button_f2.Click

        Prog_Abfrage = 0
        If Me.TextBox_f2.Enabled = True Then
            F_RStO_f2.ShowDialog()
            If Prog_Abfrage = 1 Then
                Me.TextBox_f2.Text = Prog_Para_VB(4)
            End If
        End If

    End Sub

    Private Sub Button_f3_Click(sender As Object, e As EventArgs) Handles Button_f3.Click

        Prog_Abfrage = 0
        If Me.TextBox_f3.Enabled = True Then
            F_RStO_f3.ShowDialog()
            If Prog_Abfrage = 1 Then
                Me.TextBox_f3.Text = Prog_Para_VB(5)
            End If
        End If

    End Sub

    Private Sub Button_fz_Click(sender As Object, e As EventArgs) Handles Button_fz.Click

        Prog_Abfrage = 0
        If Me.TextBox_fz.Enabled = True Then
            F_RStO_fz.ShowDialog()
            If Prog_Abfrage = 1 Then
                Me.TextBox_fz.Text = Prog_Para_VB(6)
            End If
        End If

    End Sub

    Private Sub Button_F_ASP_Click(sender As Object, e As EventArgs) Handles Button_F_ASP.Click

        ' The F_ASP button and the shift-factor button both run the same determination, because
        ' both values are set together by it.
        Call RDO_RSO_AF_bestimmen()

    End Sub

    Private Sub Button_Shiftfaktor_Click(sender As Object, e As EventArgs) Handles Button_Shiftfaktor.Click

        Call RDO_RSO_AF_bestimmen()

    End Sub

    Public Sub RDO_RSO_AF_bestimmen()

        ' Prog_Abfrage is cleared before the call, and the results below are applied only when it
        ' is 1 afterwards.
        Prog_Abfrage = 0

        Dim ASP As Double
        Dim AF_ANP As Integer
        ' Slot 9 of Prog_Para_RDO_RSO holds the build-up form index, which is 1 for flexible and 2
        ' for rigid in the branches below.
        Dim ACN_Aufbau As Integer = Prog_Para_RDO_RSO(9)      'Index Aufbauform
        Dim AF As Integer

        ' ASP and AF start at 0. After the call they are stored together with the returned AF_ANP.
        AF_ANP = QUADAVAN.QUADAVAN_RSO_Tools.QUADAVAN_RSO_AF_Aufbau(0, Prog_Aufbau, ASP, Prog_Ber_Methode, ACN_Aufbau, AF)  'Verformung Fundament Aufbau

        If Prog_Abfrage = 1 Then             'OK
            If Prog_Ber_Methode(0) = 1 Then            'Bemessung mit vorgegebener Plattendruckversuche
                ' For a flexible build-up, F is taken from ASP and stored in slot 1, and slot 2 is
                ' fixed at 1500.
                If ACN_Aufbau = 1 Then                 'Flexible Aufbauten
                    Me.Label_F_ASP1.Text = "F       :"
                    Me.Label_F_ASP2.Text = "ASP"
                    Me.Label_Shiftfaktor.Text = "Shiftfaktor :"
                    Me.Button_F_ASP.Enabled = True
                    Me.TextBox_F_ASP.Enabled = True
                    Prog_Para_RDO_RSO(1) = ASP
                    Me.TextBox_F_ASP.Text = Prog_Para_RDO_RSO(1)
                    Prog_Para_RDO_RSO(2) = 1500
                    Me.TextBox_Shiftfaktor.Text = Prog_Para_RDO_RSO(2)
                End If

                ' For a rigid build-up, F is fixed at 1 and its controls are disabled. Slot 2
                ' holds AF_ANP, and its label is renamed to AF.
                If ACN_Aufbau = 2 Then  '  starre Aufbauten
                    Me.Label_F_ASP1.Text = "---"
                    Me.Label_F_ASP2.Text = ""
                    Me.Label_Shiftfaktor.Text = "AF :"
                    Me.Button_F_ASP.Enabled = False
                    Me.TextBox_F_ASP.Enabled = False
                    Me.TextBox_F_ASP.Text = "1"
                    Prog_Para_RDO_RSO(1) = 1
                    Prog_Para_RDO_RSO(2) = AF_ANP
                    Me.TextBox_Shiftfaktor.Text = Prog_Para_RDO_RSO(2)
                End If
            End If

            ' For the ACN method F is always 1 and slot 2 holds AF_ANP. Only the 3-digit variant,
            ' where Prog_Ber_Methode(1) = 2, also stores AF in slot 7 and shows it as the maximum
            ' deflection.
            If Prog_Ber_Methode(0) = 2 Then             'Bemessung nach ACN             
                Prog_Para_RDO_RSO(1) = 1
                Prog_Para_RDO_RSO(2) = AF_ANP
                Me.TextBox_Shiftfaktor.Text = Prog_Para_RDO_RSO(2)
                If Prog_Ber_Methode(1) = 2 Then                          '  3 digit   
                    Prog_Para_RDO_RSO(7) = AF
                    Me.Prob_TextBox_maxAusW.Text = Prog_Para_RDO_RSO(7)
                End If
            End If

        End If

    End Sub

    Private Sub Button_F_Boden_Click(sender As Object, e As EventArgs) Handles Button_F_Boden.Click
        Dim F_Boden As Single

        Prog_Abfrage = 0
        ' Each factor button uses the same pattern: clear Prog_Abfrage, run the tool and store the
        ' Single result only on accept. F_Boden goes to slot 5, F_SoB to slot 3 and F_HGT to slot
        ' 4.
        F_Boden = QUADAVAN.QUADAVAN_RSO_Tools.QUADAVAN_RSO_AF_Planum()

        If Prog_Abfrage = 1 Then
            Prog_Para_RDO_RSO(5) = F_Boden
            Me.TextBox_F_Boden.Text = Prog_Para_RDO_RSO(5)
        End If

    End Sub

    Private Sub Button_F_SoB_Click(sender As Object, e As EventArgs) Handles Button_F_SoB.Click


        Dim F_SoB As Single

        Prog_Abfrage = 0
        F_SoB = QUADAVAN.QUADAVAN_RSO_Tools.QUADAVAN_RSO_AF_SoB()

        If Prog_Abfrage = 1 Then
            Prog_Para_RDO_RSO(3) = F_SoB
            Me.TextBox_F_SoB.Text = Prog_Para_RDO_RSO(3)
        End If

    End Sub


    Private Sub Button_F_HGT_Click(sender As Object, e As EventArgs) Handles Button_F_HGT.Click

        Dim F_HGT As Single

        Prog_Abfrage = 0
        F_HGT = QUADAVAN.QUADAVAN_RSO_Tools.QUADAVAN_RSO_AF_HGT()

        If Prog_Abfrage = 1 Then
            Prog_Para_RDO_RSO(4) = F_HGT
            Me.TextBox_F_HGT.Text = Prog_Para_RDO_RSO(4)
        End If

    End Sub


#End Region

#Region "Me.AD - RStO"

    Private Sub RStO_Combo_BKL_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_BKL.SelectedIndexChanged

        ' A change of either class combo recalculates the minimum thickness right away.
        Call AD_RStO_Main.RStO_MDicke_fsOB_berechnen()

    End Sub

    Private Sub RStO_Combo_FEK_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RStO_Combo_FEK.SelectedIndexChanged

        Call AD_RStO_Main.RStO_MDicke_fsOB_berechnen()

    End Sub

    Private Sub RStO_Button_FZone_Click(sender As Object, e As EventArgs) Handles RStO_Button_FZone.Click

        Prog_Abfrage = 0
        F_RStO_Frostzone.ShowDialog()

        ' The dialog returns an option number. 0 leaves both boxes and the thickness unchanged,
        ' while 1 to 3 set a value together with its class label, for example option 2 gives 5,0
        ' and 1.2.
        If Prog_Abfrage = 0 Then Exit Sub
        If Prog_Abfrage = 1 Then                '<= 2m
            RStO_txt_FZone_Wert.Text = 0
            RStO_txt_FZone.Text = "1.1"
        End If

        If Prog_Abfrage = 2 Then                '5m
            ' The values are written as text with a decimal comma, the same way as in the other
            ' condition handlers.
            RStO_txt_FZone_Wert.Text = "5,0"
            RStO_txt_FZone.Text = "1.2"
        End If

        If Prog_Abfrage = 3 Then                '> 5m
            RStO_txt_FZone_Wert.Text = "15,0"
            RStO_txt_FZone.Text = "1.3"
        End If

        Call AD_RStO_Main.RStO_MDicke_fsOB_berechnen()
    End Sub

    Private Sub RStO_Button_KlimaU_Click(sender As Object, e As EventArgs) Handles RStO_Button_KlimaU.Click

        Prog_Abfrage = 0
        F_RStO_KlimaU.ShowDialog()

        If Prog_Abfrage = 0 Then Exit Sub
        If Prog_Abfrage = 1 Then
            RStO_txt_KlimaU_Wert.Text = "5,0"
            RStO_txt_KlimaU.Text = "2.1"
        End If

        If Prog_Abfrage = 2 Then
            RStO_txt_KlimaU_Wert.Text = "0"
            RStO_txt_KlimaU.Text = "2.2"
        End If

        If Prog_Abfrage = 3 Then
            RStO_txt_KlimaU_Wert.Text = "-5,0"
            RStO_txt_KlimaU.Text = "2.3"
        End If
        ' Every accepted condition dialog ends with the same thickness recalculation.
        Call AD_RStO_Main.RStO_MDicke_fsOB_berechnen()
    End Sub

    Private Sub RStO_Button_Wasser_Click(sender As Object, e As EventArgs) Handles RStO_Button_Wasser.Click

        Prog_Abfrage = 0
        F_RStO_WV.ShowDialog()

        If Prog_Abfrage = 0 Then Exit Sub
        ' The water dialog has only two options, so a returned 3 changes no box but still triggers
        ' the recalculation.
        If Prog_Abfrage = 1 Then
            RStO_txt_Wasser_Wert.Text = "0"
            RStO_txt_Wasser.Text = "3.1"
        End If

        If Prog_Abfrage = 2 Then
            RStO_txt_Wasser_Wert.Text = "5,0"
            RStO_txt_Wasser.Text = "3.2"
        End If
        Call AD_RStO_Main.RStO_MDicke_fsOB_berechnen()

    End Sub

    Private Sub RStO_Button_Grad_Click(sender As Object, e As EventArgs) Handles RStO_Button_Grad.Click

        Prog_Abfrage = 0
        F_RStO_LageGrad.ShowDialog()

        If Prog_Abfrage = 0 Then Exit Sub
        If Prog_Abfrage = 1 Then
            RStO_txt_Grad_Wert.Text = "5,0"
            RStO_txt_Grad.Text = "4.1"
        End If

        If Prog_Abfrage = 2 Then
            RStO_txt_Grad_Wert.Text = "0"
            RStO_txt_Grad.Text = "4.2"
        End If

        If Prog_Abfrage = 3 Then
            RStO_txt_Grad_Wert.Text = "-5,0"
            RStO_txt_Grad.Text = "4.3"
        End If
        Call AD_RStO_Main.RStO_MDicke_fsOB_berechnen()
    End Sub

    Private Sub RStO_Button_Rand_Click(sender As Object, e As EventArgs) Handles RStO_Button_Rand.Click

        Prog_Abfrage = 0
        F_RStO_Rand.ShowDialog()

        If Prog_Abfrage = 0 Then Exit Sub
        ' The edge dialog also has only two options, 5.1 with value 0 and 5.2 with value -5,0.
        If Prog_Abfrage = 1 Then
            RStO_txt_Rand_Wert.Text = "0"
            RStO_txt_Rand.Text = "5.1"
        End If

        If Prog_Abfrage = 2 Then
            RStO_txt_Rand_Wert.Text = "-5,0"
            RStO_txt_Rand.Text = "5.2"
        End If

        Call AD_RStO_Main.RStO_MDicke_fsOB_berechnen()
    End Sub

    Private Sub RStO_Button_MDuebernehmen_Click(sender As Object, e As EventArgs) Handles RStO_Button_MDuebernehmen.Click

        Dim ZZ As Integer


        ' The computed minimum thickness goes to the airfield thickness box in tool status 1 or to
        ' the RStO frost-protection box in status 6. ZZ is an Integer, so a whole number is passed
        ' on.
        If Prog_Tool_Status = 1 Then
            ZZ = Str2Val(RStO_txt_MinDicke.Text)
            TextBox_Dicke_OBB.Text = ZZ
            Call QUADAVAN_A_Main.RDO_A_GUI_Ansicht(1)
        End If

        If Prog_Tool_Status = 6 Then
            ZZ = Str2Val(RStO_txt_MinDicke.Text)
            RSTO_txt_Dicke_FSO.Text = ZZ
            Call AD_RStO_Main.RStO_GUI_Ansicht(4)
        End If

    End Sub

    Private Sub RStO_button_DTVSV_Click(sender As Object, e As EventArgs) Handles RStO_button_DTVSV.Click
        Prog_Abfrage = 0
        F_RStO_DTV.ShowDialog()

        ' The RStO variant of accepting a fixed DTV also re-enables the DTV box itself and the qbm
        ' box, which only this tool has.
        If Prog_Abfrage = 1 Then
            Prog_DTV_variabel(0, 0) = 0

            RStO_txt_DTVSV.Text = Prog_Para_VB(1)
            RStO_txt_DTVSV.Enabled = True
            RStO_txt_fa.Enabled = True
            RStO_txt_f1.Enabled = True
            RStO_txt_f2.Enabled = True
            RStO_txt_f3.Enabled = True
            RStO_txt_fz.Enabled = True
            RStO_txt_qbm.Enabled = True
            RStO_txt_ND.ReadOnly = False
        End If


    End Sub

    Private Sub RStO_Button_DTV_variabel_Click(sender As Object, e As EventArgs) Handles RStO_Button_DTV_variabel.Click

        Dim VW As Integer

        'StartWerte
        If RStO_txt_ND.Text <> Nothing Then
            VW = RStO_txt_ND.Text
            Prog_DTV_variabel(0, 0) = VW
        Else : Prog_DTV_variabel(0, 0) = Nothing
        End If

        If RStO_txt_JdVF.Text <> Nothing Then
            VW = RStO_txt_JdVF.Text
            Prog_DTV_variabel(0, 1) = VW
        Else : Prog_DTV_variabel(0, 1) = Nothing
        End If

        Prog_Abfrage = 0
        F_RStO_DTV_variabel.ShowDialog()

        If Prog_Abfrage = 1 Then
            ' This is the same switch as in Button_DTV_variabel_Click, extended by the qbm box.
            If Prog_DTV_variabel(0, 0) > 0 Then
                RStO_txt_DTVSV.Text = "" : RStO_txt_DTVSV.Enabled = False
                RStO_txt_fa.Text = "" : RStO_txt_fa.Enabled = False
                RStO_txt_f1.Text = "" : RStO_txt_f1.Enabled = False
                RStO_txt_f2.Text = "" : RStO_txt_f2.Enabled = False
                RStO_txt_f3.Text = "" : RStO_txt_f3.Enabled = False
                RStO_txt_fz.Text = "" : RStO_txt_fz.Enabled = False
                RStO_txt_qbm.Text = "" : RStO_txt_qbm.Enabled = False
                RStO_txt_ND.Text = Prog_DTV_variabel(0, 0)
                RStO_txt_ND.ReadOnly = True
            Else
                RStO_txt_DTVSV.Enabled = True
                RStO_txt_fa.Enabled = True
                RStO_txt_f1.Enabled = True
                RStO_txt_f2.Enabled = True
                RStO_txt_f3.Enabled = True
                RStO_txt_fz.Enabled = True
                RStO_txt_qbm.Enabled = True
                RStO_txt_ND.ReadOnly = False
            End If
        End If

    End Sub

    Private Sub RStO_button_fa_Click(sender As Object, e As EventArgs) Handles RStO_button_fa.Click

        ' Disabled factor boxes mean variable-traffic mode, so the dialog is not shown at all.
        If RStO_txt_fa.Enabled = False Then Exit Sub        '# Abbruch 
        Prog_Abfrage = 0
        F_RStO_fA.ShowDialog()
        If Prog_Abfrage = 1 Then
            If Prog_Para_VB(2) <> 0 Then RStO_txt_fa.Text = Prog_Para_VB(2)
        End If


    End Sub

    Private Sub RStO_button_qbm_Click(sender As Object, e As EventArgs) Handles RStO_button_qbm.Click
        If RStO_txt_qbm.Enabled = False Then Exit Sub   '# Abbruch 
        Prog_Abfrage = 0
        F_RStO_qBM.ShowDialog()
        If Prog_Abfrage = 1 Then
            ' Prog_Para_VB(8) holds qbm.
            RStO_txt_qbm.Text = Prog_Para_VB(8)
        End If

        Return
    End Sub

    Private Sub RStO_button_f1_Click(sender As Object, e As EventArgs) Handles RStO_button_f1.Click

        If RStO_txt_f1.Enabled = False Then Exit Sub        '# Abbruch 
        Prog_Abfrage = 0
        F_RStO_f1.ShowDialog()
        If Prog_Abfrage = 1 Then
            ' f1 is shown from Prog_Para_VB(3), the same slot as in the airfield handler.
            RStO_txt_f1.Text = Prog_Para_VB(3)
        End If

    End Sub

#End Region

End Class
