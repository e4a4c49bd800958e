' Drives navigation on this form: ten buttons switch which content panel is visible, while toolbar
' picture boxes and menu items forward to file, calculation and print routines. Every button click
' funnels into AD_RSO_Asphalt_prob_GUI_Ansicht with a panel number. That routine keeps a two-slot
' history in Prog_RDO_Panel_Ansicht, with slot 1 as the previous panel and slot 2 as the current
' one, so it can hide the old panel and show the new one. It then repaints each button's icon from
' the per-button codes in Prog_RDO_Pruef. Nothing changes until Prog_RDO_RSO_Name is non-empty, so
' a name must be set before navigation or icons take effect.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Partial Public Class F_RSO_Asphalt_prob_
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Passing -1 skips the panel switch and only refreshes button icons, so it can be called after
    ''' Prog_RDO_Pruef changes. Values 0 to 10 and 20 become the new current panel. Any other value
    ''' still shifts the history but shows no panel.
    ''' </summary>
    Sub AD_RSO_Asphalt_prob_GUI_Ansicht(ByVal temp_Panel_neu As Integer)
        ' With an empty name the call returns without touching panels or icons, and this includes
        ' the -1 refresh.
        If Prog_RDO_RSO_Name <> "" Then
            Dim ix As Integer
            If temp_Panel_neu <> -1 Then
                ' The history is shifted before slot 2 is written, so the old current panel
                ' becomes the previous one that the first Select hides. Reversing these two lines
                ' would lose the panel that has to be hidden.
                Prog_RDO_Panel_Ansicht(1) = Prog_RDO_Panel_Ansicht(2)
                Prog_RDO_Panel_Ansicht(2) = temp_Panel_neu
                ' Both panels are hidden on every switch, whatever the history holds, so neither
                ' stays open when another page is chosen. The start panel has no case in the hide
                ' Select below.
                Panel_RStO_MinDicke.Visible = False
                Panel_0_Startansicht.Visible = False

                ' Hides the previous panel and resets its button to neutral grey. For example,
                ' clicking Button3 while page 3 is current sets both slots to 3. The panel is
                ' hidden here and shown again below, so it ends visible and green.
                Select Case Prog_RDO_Panel_Ansicht(1)
                    Case 1 : Panel_1_KAufbau.Visible = False : Button1.BackColor = Color.Gainsboro
                    Case 2 : Panel_2_Disk_SDicke.Visible = False : Button2.BackColor = Color.Gainsboro
                    Case 3 : Panel_3_Disk_Mat.Visible = False : Button3.BackColor = Color.Gainsboro
                    Case 4 : Panel_4_NP.Visible = False : Button4.BackColor = Color.Gainsboro
                    Case 5 : Panel_5_Verkehr.Visible = False : Button5.BackColor = Color.Gainsboro
                    Case 6 : Panel_6_Temperaturzone.Visible = False : Button6.BackColor = Color.Gainsboro
                    Case 7 : Panel_7_Nutzungsdauer.Visible = False : Button7.BackColor = Color.Gainsboro
                    Case 8 : Panel_8_Anpassungsfaktoren.Visible = False : Button8.BackColor = Color.Gainsboro
                    Case 9 : Panel_9_ProbErg.Visible = False : Button9.BackColor = Color.Gainsboro
                    Case 10 : Panel_10_ProbErgEinzel.Visible = False : Button10.BackColor = Color.Gainsboro
                    ' Page 20 shares Button1 with page 1, so leaving page 20 greys Button1.
                    Case 20 : Panel_RStO_MinDicke.Visible = False : Button1.BackColor = Color.Gainsboro
                End Select

                ' Shows the new panel and marks its button green. Case 0 shows the start panel
                ' without highlighting any button.
                Select Case Prog_RDO_Panel_Ansicht(2)
                    Case 0 : Panel_0_Startansicht.Visible = True
                    Case 1 : Panel_1_KAufbau.Visible = True : Button1.BackColor = Color.LightGreen
                    Case 2 : Panel_2_Disk_SDicke.Visible = True : Button2.BackColor = Color.LightGreen
                    Case 3 : Panel_3_Disk_Mat.Visible = True : Button3.BackColor = Color.LightGreen
                    Case 4 : Panel_4_NP.Visible = True : Button4.BackColor = Color.LightGreen
                    Case 5 : Panel_5_Verkehr.Visible = True : Button5.BackColor = Color.LightGreen
                    Case 6 : Panel_6_Temperaturzone.Visible = True : Button6.BackColor = Color.LightGreen
                    Case 7 : Panel_7_Nutzungsdauer.Visible = True : Button7.BackColor = Color.LightGreen
                    Case 8 : Panel_8_Anpassungsfaktoren.Visible = True : Button8.BackColor = Color.LightGreen
                    Case 9 : Panel_9_ProbErg.Visible = True : Button9.BackColor = Color.LightGreen
                    Case 10 : Panel_10_ProbErgEinzel.Visible = True : Button10.BackColor = Color.LightGreen
                    ' For example, moving from 20 to 1 greys Button1 above and turns it green
                    ' again here, while panel 1 replaces the min-thickness panel.
                    Case 20 : Panel_RStO_MinDicke.Visible = True : Button1.BackColor = Color.LightGreen
                End Select
            End If

            ' Runs on every call, including -1, and sets each button's image from its code in
            ' Prog_RDO_Pruef. The array must therefore cover indexes 1 to 10.
            For ix = 1 To 10
                Select Case ix
                    Case 1
                        ' Codes 0, 1 and 2 select images 3, 4 and 5 from row 0 of Prog_Modul_Pic.
                        ' A code of -1, or any code not listed, leaves the current image as it is.
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button1.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button1.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button1.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 2
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button2.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button2.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button2.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 3
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button3.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button3.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button3.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 4
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button4.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button4.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button4.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 5
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button5.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button5.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button5.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 6
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button6.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button6.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button6.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 7
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button7.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button7.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button7.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 8
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button8.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button8.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button8.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 9
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button9.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button9.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button9.Image = Prog_Modul_Pic(0, 5)
                        End Select

                    Case 10
                        Select Case Prog_RDO_Pruef(ix)
                            Case -1
                            Case 0 : Button10.Image = Prog_Modul_Pic(0, 3)
                            Case 1 : Button10.Image = Prog_Modul_Pic(0, 4)
                            Case 2 : Button10.Image = Prog_Modul_Pic(0, 5)
                        End Select

                End Select
            Next

        End If
    End Sub
#Region "StandardButtons"
    ''' <summary>
    ''' Each button passes its own number, which is the same number the panel cases above use for
    ''' its page.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(1)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(2)
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(3)
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(4)
    End Sub
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(5)
    End Sub
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(6)
    End Sub
    Private Sub Button7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button7.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(7)
    End Sub
    Private Sub Button8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button8.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(8)
    End Sub
    Private Sub Button9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button9.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(9)
    End Sub
    Private Sub Button10_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button10.Click
        AD_RSO_Asphalt_prob_GUI_Ansicht(10)
    End Sub


#End Region

    ''' <summary>
    ''' Closes this form; no save routine is called on this path.
    ''' </summary>
    Private Sub PicBox_Back_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_Back.Click
        Me.Close()
    End Sub
    Private Sub PicBox_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_New.Click
        AD_RSO_Asphalt_prob_Datei_neu()
    End Sub
    Private Sub PicBox_open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_open.Click
        ' The argument 0 is the same one the open menu item passes below, so both entry points
        ' open files the same way.
        AD_RSO_Asphalt_prob_Datei_oeffnen(0)
    End Sub
    Private Sub PicBox_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_Save.Click
        AD_RSO_Asphalt_prob_speichern()
    End Sub
    Private Sub PicBox_Calc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_Calc.Click
        AD_RSO_Asphalt_prob_Berechnung_starten()
    End Sub
    Private Sub PicBox_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_Print.Click
        ' Passes this form instance to the print routine.
        AD_RSO_Asphalt_prob_Drucken(Me)
    End Sub

    ''' <summary>
    ''' The menu items mirror the toolbar pictures and call the same routines. A change to a file,
    ''' calculation or print action therefore belongs in the called routine, not in the handlers.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NeuToolStripMenuItem.Click
        AD_RSO_Asphalt_prob_Datei_neu()
    End Sub
    Private Sub ÖffnenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÖffnenToolStripMenuItem.Click
        AD_RSO_Asphalt_prob_Datei_oeffnen(0)
    End Sub
    Private Sub SpeichernToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernToolStripMenuItem.Click
        AD_RSO_Asphalt_prob_speichern()
    End Sub
    Private Sub SpeichernUnterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SpeichernUnterToolStripMenuItem.Click
        ' In this file, only this menu item calls the save-as routine; no toolbar picture does.
        AD_RSO_Asphalt_prob_speichern_unter()
    End Sub
    Private Sub BerechnungDurchführenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click
        AD_RSO_Asphalt_prob_Berechnung_starten()
    End Sub
    Private Sub BerichtDruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerichtDruckenToolStripMenuItem.Click
        AD_RSO_Asphalt_prob_Drucken(Me)
    End Sub
    Private Sub BerechnungsparameterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerechnungsparameterToolStripMenuItem.Click
        ' Shows the parameter dialog modally, so this form waits until the dialog closes. Dispose
        ' is needed because a form shown with ShowDialog is not disposed automatically when it
        ' closes.
        Dim m_F_RDO_Asphalt_Ber_Parameter As New F_RDO_Asphalt_Ber_Parameter_
        m_F_RDO_Asphalt_Ber_Parameter.ShowDialog()
        m_F_RDO_Asphalt_Ber_Parameter.Dispose()
    End Sub

End Class
