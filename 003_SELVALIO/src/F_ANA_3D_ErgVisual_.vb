' Provides the window for viewing 3D analysis results, where menu entries and mouse clicks change
' shared module-level settings and then ask the drawing routines to render again. Most handlers
' write one value into a global array (ANA_Kompo, ANA_AWinkel, ANA_AOptionen) and then call
' SELVALIO_3D_Darstellung_akt(0, Me); the view-mode entries call SELVALIO_3D_Darstellung_start
' instead. Settings dialogs share one pattern: fill the dialog from the globals, reset
' Prog_Abfrage to 0, show it modally, and redraw only if Prog_Abfrage is 1 afterwards. One diagram
' form is held for the life of this window and is shared between the diagram menu entry and the
' mouse handler.
Imports AD_0

Public Class F_ANA_3D_ErgVisual_
    ''' <summary>
    ''' Held as a field rather than created per click, so the mouse handler can feed element picks
    ''' into the same diagram form that the diagram menu entry resets and opens.
    ''' </summary>
    Public F_ANA_3D_Diagramm As New F_ANA_3D_Diagramm_

    ''' <summary>
    ''' Menu captions are set in code so that the Greek letters σ, τ and ε appear in the labels. The
    ''' window title depends on the language index.
    ''' </summary>
    Private Sub F_ANA_3D_ErgVisual__Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Sig1ToolStripMenuItem.Text = "Spannung σ(x)"
        Sig2ToolStripMenuItem.Text = "Spannung σ(y)"
        Sig3ToolStripMenuItem.Text = "Spannung σ(z)"

        Sig4ToolStripMenuItem.Text = "Schubspannung τ(xy)"
        Sig5ToolStripMenuItem.Text = "Schubspannung τ(xz)"
        Sig6ToolStripMenuItem.Text = "Schubspannung τ(yz)"

        Sig11ToolStripMenuItem.Text = "Hauptspannung σ(1)"
        Sig22ToolStripMenuItem.Text = "Hauptspannung σ(2)"
        Sig33ToolStripMenuItem.Text = "Hauptspannung σ(3)"

        Eps1ToolStripMenuItem.Text = "Dehnung ε(x)"
        Eps2ToolStripMenuItem.Text = "Dehnung ε(y)"
        Eps3ToolStripMenuItem.Text = "Dehnung ε(z)"

        Eps4ToolStripMenuItem.Text = "Verzerrung ε(xy)"
        Eps5ToolStripMenuItem.Text = "Verzerrung ε(xz)"
        Eps6ToolStripMenuItem.Text = "verzerrung ε(yz)"

        Eps11ToolStripMenuItem.Text = "Hauptdehnung ε(1)"
        Eps22ToolStripMenuItem.Text = "Hauptdehnung ε(2)"
        Eps33ToolStripMenuItem.Text = "Hauptdehnung ε(3)"

        V1ToolStripMenuItem.Text = "x-Richtung"
        V2ToolStripMenuItem.Text = "y-Richtung"
        V3ToolStripMenuItem.Text = "z-Richtung"

        'Basissprachauswahl 
        Select Case Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "ADtoPave - 3D Strukturanalyse"
            Case 2
                Me.Text = "ADtoPave - 3D Structure analysis"
        End Select
    End Sub

    Private Sub PicBox_Back_Click(sender As System.Object, e As System.EventArgs) Handles PicBox_Back.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The four view-mode entries store 1, 2, 3 or 4 in ANA_AOptionen(6) and then go through the
    ''' _start routine, not _akt, so this option is read when display is started.
    ''' </summary>
    Private Sub DDarstellungToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DDarstellungToolStripMenuItem.Click
        ANA_AOptionen(6) = 1
        SELVALIO_3D_Darstellung_start(Me)
    End Sub

    Private Sub DXAchseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DXAchseToolStripMenuItem.Click
        ANA_AOptionen(6) = 2
        SELVALIO_3D_Darstellung_start(Me)
    End Sub

    Private Sub DYAchseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DYAchseToolStripMenuItem.Click
        ANA_AOptionen(6) = 3
        SELVALIO_3D_Darstellung_start(Me)
    End Sub

    Private Sub DZAchseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DZAchseToolStripMenuItem.Click
        ANA_AOptionen(6) = 4
        SELVALIO_3D_Darstellung_start(Me)
    End Sub

    ''' <summary>
    ''' Each result entry stores a component code in ANA_Kompo(0) and redraws. Going by the captions
    ''' set in Load, -101 to -103 are the x/y/z directions, -1 to -9 the stresses, shear stresses
    ''' and principal stresses, and -51 to -59 the matching strains.
    ''' </summary>
    Private Sub V1ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles V1ToolStripMenuItem.Click
        ANA_Kompo(0) = -101
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub V2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles V2ToolStripMenuItem.Click
        ANA_Kompo(0) = -102
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub V3ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles V3ToolStripMenuItem.Click
        ANA_Kompo(0) = -103
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Normal stresses take codes -1 to -3 and shear stresses -4 to -6, in the order of the
    ''' captions set in Load.
    ''' </summary>
    Private Sub Sig1ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig1ToolStripMenuItem.Click
        ANA_Kompo(0) = -1
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Sig2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig2ToolStripMenuItem.Click
        ANA_Kompo(0) = -2
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Sig3ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig3ToolStripMenuItem.Click
        ANA_Kompo(0) = -3
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Sig4ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig4ToolStripMenuItem.Click
        ANA_Kompo(0) = -4
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Sig5ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig5ToolStripMenuItem.Click
        ANA_Kompo(0) = -5
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Sig6ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig6ToolStripMenuItem.Click
        ANA_Kompo(0) = -6
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub
    ''' <summary>
    ''' Principal stresses continue the stress sequence with -7 to -9 rather than using a separate
    ''' range.
    ''' </summary>
    Private Sub Sig11ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig11ToolStripMenuItem.Click
        ANA_Kompo(0) = -7
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Sig22ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig22ToolStripMenuItem.Click
        ANA_Kompo(0) = -8
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Sig33ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Sig33ToolStripMenuItem.Click
        ANA_Kompo(0) = -9
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Strain codes mirror the stress codes offset by -50, so ε(x) is -51 where σ(x) is -1.
    ''' </summary>
    Private Sub Eps1ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps1ToolStripMenuItem.Click
        ANA_Kompo(0) = -51
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps2ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps2ToolStripMenuItem.Click
        ANA_Kompo(0) = -52
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps3ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps3ToolStripMenuItem.Click
        ANA_Kompo(0) = -53
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps4ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps4ToolStripMenuItem.Click
        ANA_Kompo(0) = -54
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps5ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps5ToolStripMenuItem.Click
        ANA_Kompo(0) = -55
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps6ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps6ToolStripMenuItem.Click
        ANA_Kompo(0) = -56
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps11ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps11ToolStripMenuItem.Click
        ANA_Kompo(0) = -57
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps22ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps22ToolStripMenuItem.Click
        ANA_Kompo(0) = -58
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub Eps33ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles Eps33ToolStripMenuItem.Click
        ANA_Kompo(0) = -59
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' The depth dialog is prefilled only when a section plane is already set
    ''' (ANA_Schnitt_Optionen(1) &gt; 0). Otherwise its controls keep their designer defaults.
    ''' </summary>
    Private Sub SchnittiefeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchnittiefeToolStripMenuItem.Click
        Dim F_ANA_3D_Schnitttiefe As New F_ANA_3D_Schnitttiefe_
        If ANA_Schnitt_Optionen(1) > 0 Then
            ' The stored options are 1-based while SelectedIndex is 0-based, hence the -1. A
            ' stored plane of 2 selects the second combo entry.
            F_ANA_3D_Schnitttiefe.ANA2_Combo_Schnittebene.SelectedIndex = ANA_Schnitt_Optionen(1) - 1
            F_ANA_3D_Schnitttiefe.ANA2_Combo_BlickR.SelectedIndex = ANA_Schnitt_Optionen(2) - 1
            ' The stored depth is shown multiplied by 100, so a stored 0.25 appears as 25 in the
            ' text box.
            F_ANA_3D_Schnitttiefe.ANA2_Text_Schnitttiefe.Text = ANA_Schnitt_Optionen(3) * 100
        End If
        ' Reset before showing so that a 1 left over from an earlier dialog cannot trigger a
        ' redraw. Only the dialog setting it to 1 causes one.
        Prog_Abfrage = 0
        F_ANA_3D_Schnitttiefe.ShowDialog()
        If Prog_Abfrage = 1 Then
            SELVALIO_3D_Darstellung_akt(0, Me)
        End If
        F_ANA_3D_Schnitttiefe.Dispose()
    End Sub

    ''' <summary>
    ''' The perspective dialog is prefilled with the three rotation angles, the scale
    ''' ANA_AOptionen(1) and ANA_AOptionen(5).
    ''' </summary>
    Private Sub PerspektiveToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PerspektiveToolStripMenuItem.Click
        Dim F_ANA_3D_Perspektive As New F_ANA_3D_Perspektive_
        F_ANA_3D_Perspektive.ANA2_txt_DrehX.Text = ANA_AWinkel(1)
        F_ANA_3D_Perspektive.ANA2_txt_DrehY.Text = ANA_AWinkel(2)
        F_ANA_3D_Perspektive.ANA2_txt_DrehZ.Text = ANA_AWinkel(3)
        F_ANA_3D_Perspektive.ANA2_txt_Skal.Text = ANA_AOptionen(1)
        F_ANA_3D_Perspektive.ANA2_txt_Ueberh.Text = ANA_AOptionen(5)

        ' The section-depth button inside the perspective dialog is enabled only when a section
        ' plane exists, the same test used for prefilling the depth dialog.
        If ANA_Schnitt_Optionen(1) > 0 Then
            F_ANA_3D_Perspektive.ANA2_button_Schnitttiefe.Enabled = True
        Else
            F_ANA_3D_Perspektive.ANA2_button_Schnitttiefe.Enabled = False
        End If

        Prog_Abfrage = 0
        F_ANA_3D_Perspektive.ShowDialog()
        If Prog_Abfrage = 1 Then
            SELVALIO_3D_Darstellung_akt(0, Me)
        End If
        F_ANA_3D_Perspektive.Dispose()
    End Sub

    Private Sub SkalaUndFarbgebungToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SkalaUndFarbgebungToolStripMenuItem.Click
        Dim F_ANA_3D_FSkala As New F_ANA_3D_FSkala_
        ' All three colour-scale options are stored 1-based and mapped to 0-based combo indices. A
        ' stored value of 0 would give index -1, which clears the selection.
        F_ANA_3D_FSkala.ANA2_Combo_Farbe.SelectedIndex = ANA_Skala_Optionen(1) - 1
        F_ANA_3D_FSkala.ANA2_Combo_Farbverlauf.SelectedIndex = ANA_Skala_Optionen(2) - 1
        F_ANA_3D_FSkala.ANA2_Combo_Interpol.SelectedIndex = ANA_Skala_Optionen(3) - 1
        Prog_Abfrage = 0
        F_ANA_3D_FSkala.ShowDialog()
        If Prog_Abfrage = 1 Then
            SELVALIO_3D_Darstellung_akt(0, Me)
        End If
        F_ANA_3D_FSkala.Dispose()
    End Sub

    Private Sub DarzustellendeSchichtenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DarzustellendeSchichtenToolStripMenuItem.Click
        Dim F_ANA_3D_Schichten As New F_ANA_3D_Schichten_
        Dim Materialart As String
        ' Row 0 of ANA_Aufbau holds a count in column 0, and the grid gets that count minus one
        ' rows. For example, ANA_Aufbau(0, 0) = 4 gives rows for layers 1 to 3.
        F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.RowCount = ANA_Aufbau(0, 0) - 1

        For i = 1 To ANA_Aufbau(0, 0) - 1
            ' Grid rows are 0-based while layer rows in ANA_Aufbau and ANA_Auswahl_Schicht start
            ' at 1, so layer i goes into row i - 1.
            F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.Rows.Item(i - 1).Cells(0).Value = i
            F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.Rows.Item(i - 1).Cells(0).ReadOnly = True
            F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.Rows.Item(i - 1).Cells(1).Value = ANA_Aufbau(i, 3)

            ' The value in column 3 is shown as text and also passed to Mat_Color as a String to
            ' pick the cell's background colour.
            Materialart = ANA_Aufbau(i, 3)
            F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.Rows.Item(i - 1).Cells(1).Style.BackColor = Mat_Color(Materialart)
            F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.Rows.Item(i - 1).Cells(1).ReadOnly = True

            ' Only the values 0 and 1 set the checkbox. Any other value leaves the cell's value
            ' untouched.
            If ANA_Auswahl_Schicht(i) = 0 Then
                F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.Rows.Item(i - 1).Cells(2).Value = False
            End If
            If ANA_Auswahl_Schicht(i) = 1 Then
                F_ANA_3D_Schichten.ANA2_DataGrid_Schichten.Rows.Item(i - 1).Cells(2).Value = True
            End If
        Next
        Prog_Abfrage = 0
        F_ANA_3D_Schichten.ShowDialog()
        If Prog_Abfrage = 1 Then
            SELVALIO_3D_Darstellung_akt(0, Me)
        End If
        F_ANA_3D_Schichten.Dispose()
    End Sub

    ''' <summary>
    ''' Redraws with the current global settings without changing any of them.
    ''' </summary>
    Private Sub DarstellungAktualisierenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DarstellungAktualisierenToolStripMenuItem.Click
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Each rotate entry changes one angle by 10 and then redraws. Values are wrapped back into 0
    ''' to 360.
    ''' </summary>
    Private Sub XAchseLinksDrehenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles XAchseLinksDrehenToolStripMenuItem.Click
        ANA_AWinkel(1) = ANA_AWinkel(1) + 10
        ' The test is > 360, so 360 itself is kept. 355 + 10 = 365 wraps to 5.
        If ANA_AWinkel(1) > 360 Then
            ANA_AWinkel(1) = ANA_AWinkel(1) - 360
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub XAchseRechtsDrehenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles XAchseRechtsDrehenToolStripMenuItem.Click
        ANA_AWinkel(1) = ANA_AWinkel(1) - 10
        ' 5 - 10 = -5 wraps to 355. An angle of exactly 0 stays at 0.
        If ANA_AWinkel(1) < 0 Then
            ANA_AWinkel(1) = ANA_AWinkel(1) + 360
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Same wrap rule as the x-axis, applied to ANA_AWinkel(2).
    ''' </summary>
    Private Sub YAchsePositivDerhenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles YAchsePositivDerhenToolStripMenuItem.Click
        ANA_AWinkel(2) = ANA_AWinkel(2) + 10
        If ANA_AWinkel(2) > 360 Then
            ANA_AWinkel(2) = ANA_AWinkel(2) - 360
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub YAchseNegativDrehenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles YAchseNegativDrehenToolStripMenuItem.Click
        ANA_AWinkel(2) = ANA_AWinkel(2) - 10
        If ANA_AWinkel(2) < 0 Then
            ANA_AWinkel(2) = ANA_AWinkel(2) + 360
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Same wrap rule, applied to ANA_AWinkel(3).
    ''' </summary>
    Private Sub ZAchsePositivDrehenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZAchsePositivDrehenToolStripMenuItem.Click
        ANA_AWinkel(3) = ANA_AWinkel(3) + 10
        If ANA_AWinkel(3) > 360 Then
            ANA_AWinkel(3) = ANA_AWinkel(3) - 360
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub ZAchseNegativDrehenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ZAchseNegativDrehenToolStripMenuItem.Click
        ANA_AWinkel(3) = ANA_AWinkel(3) - 10
        If ANA_AWinkel(3) < 0 Then
            ANA_AWinkel(3) = ANA_AWinkel(3) + 360
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' The scale grows in steps of 50 with no upper limit.
    ''' </summary>
    Private Sub VergrößernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VergrößernToolStripMenuItem.Click
        ANA_AOptionen(1) = ANA_AOptionen(1) + 50
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub VerkleinernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerkleinernToolStripMenuItem.Click
        ' The scale is clamped to at least 1. From 30, one step gives -20, which becomes 1, and
        ' the next enlarge step gives 51.
        ANA_AOptionen(1) = ANA_AOptionen(1) - 50
        If ANA_AOptionen(1) <= 0 Then
            ANA_AOptionen(1) = 1
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' The viewing distance ANA_AOptionen(2) changes in steps of 1.
    ''' </summary>
    Private Sub AnsichtsabstandVergrößernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnsichtsabstandVergrößernToolStripMenuItem.Click
        ANA_AOptionen(2) = ANA_AOptionen(2) + 1
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub AnsichtsabstandVerkleinernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AnsichtsabstandVerkleinernToolStripMenuItem.Click
        ' The distance is clamped so it never drops below 2. From 2, a step gives 1, which is
        ' reset to 2.
        ANA_AOptionen(2) = ANA_AOptionen(2) - 1
        If ANA_AOptionen(2) <= 1 Then
            ANA_AOptionen(2) = 2
        End If
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Horizontal shift ANA_AOptionen(3) moves by 50 per click with no bounds. Left subtracts and
    ''' right adds.
    ''' </summary>
    Private Sub LinksSchiebenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LinksSchiebenToolStripMenuItem.Click
        ANA_AOptionen(3) = ANA_AOptionen(3) - 50
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub RechtsSchiebenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RechtsSchiebenToolStripMenuItem.Click
        ANA_AOptionen(3) = ANA_AOptionen(3) + 50
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Vertical shift ANA_AOptionen(4) moves by 50 per click. Up subtracts and down adds, following
    ''' screen coordinates where y grows downward.
    ''' </summary>
    Private Sub HochSchiebenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles HochSchiebenToolStripMenuItem.Click
        ANA_AOptionen(4) = ANA_AOptionen(4) - 50
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    Private Sub RunterSchiebenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles RunterSchiebenToolStripMenuItem.Click
        ANA_AOptionen(4) = ANA_AOptionen(4) + 50
        SELVALIO_3D_Darstellung_akt(0, Me)
    End Sub

    ''' <summary>
    ''' Unlike the other dialogs, this handler writes the results back itself, reading both text
    ''' boxes only when Prog_Abfrage is 1.
    ''' </summary>
    Private Sub VerschiebungAllgemeinToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerschiebungAllgemeinToolStripMenuItem.Click
        Dim F_ANA_3D_Verschiebung As New F_ANA_3D_Verschiebung_

        F_ANA_3D_Verschiebung.TextBox_vert.Text = ANA_AOptionen(4)
        F_ANA_3D_Verschiebung.TextBox_horiz.Text = ANA_AOptionen(3)

        Prog_Abfrage = 0
        F_ANA_3D_Verschiebung.ShowDialog()
        If Prog_Abfrage = 1 Then
            ' The text is converted implicitly to the array's element type, so text that cannot be
            ' converted raises an exception here, before the redraw.
            ANA_AOptionen(4) = F_ANA_3D_Verschiebung.TextBox_vert.Text
            ANA_AOptionen(3) = F_ANA_3D_Verschiebung.TextBox_horiz.Text

            SELVALIO_3D_Darstellung_akt(0, Me)
        End If
        F_ANA_3D_Verschiebung.Close()
        F_ANA_3D_Verschiebung.Dispose()
    End Sub

    ''' <summary>
    ''' The shared diagram form is reset each time it is opened from the menu: grid rows, chart
    ''' series, combo items and texts are cleared, the combos are disabled, and only the
    ''' element-pick button is enabled.
    ''' </summary>
    Private Sub DiagrammdarstellungToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DiagrammdarstellungToolStripMenuItem.Click
        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = 0
        F_ANA_3D_Diagramm.ANA2_Chart.Series.Clear()
        F_ANA_3D_Diagramm.ANA2_Combo_AW1.Items.Clear()
        F_ANA_3D_Diagramm.ANA2_Combo_AW1.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Combo_AW2.Items.Clear()
        F_ANA_3D_Diagramm.ANA2_Combo_AW2.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Text_AW1.Text = ""
        F_ANA_3D_Diagramm.ANA2_Text_AW2.Text = ""
        F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Items.Clear()
        F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Combo_Kompo.SelectedIndex = -1
        F_ANA_3D_Diagramm.ANA2_Combo_Kompo.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Button_loeschen.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Button_ElA.Enabled = True

        ' A form that is already visible cannot be shown with ShowDialog, which raises an
        ' exception, so it is hidden first. It can be visible after a right-click shows it
        ' modelessly.
        If F_ANA_3D_Diagramm.Visible Then
            F_ANA_3D_Diagramm.Hide()
        End If
        F_ANA_3D_Diagramm.ShowDialog()
    End Sub

    ''' <summary>
    ''' The mouse position and button are routed by ANA_Ele_Auswahl_index. Index 0 shows the result
    ''' of the clicked element, and index 1 means element picking for the diagram. Other index
    ''' values make clicks do nothing.
    ''' </summary>
    Private Sub Pic_Box_Mouse_Up(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles PicBox.MouseUp
        Dim x_Punkt As Integer
        Dim y_Punkt As Integer
        x_Punkt = e.X
        y_Punkt = e.Y
        If e.Button = Windows.Forms.MouseButtons.Left Then
            If ANA_Ele_Auswahl_index = 0 Then
                SELVALIO_3D_Element_Erg_darstellen(0, x_Punkt, y_Punkt, Me)
            End If
            If ANA_Ele_Auswahl_index = 1 Then
                ' The click coordinates are passed along with both forms so the pick can be
                ' written into the shared diagram form.
                SELVALIO_3D_Diagramm_El_Auswahl(x_Punkt, y_Punkt, Me, F_ANA_3D_Diagramm)
            End If
        End If

        ' A right click ends picking for the diagram: the diagram data is prepared and the form is
        ' shown modelessly and brought to the front, so this window stays usable.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            If ANA_Ele_Auswahl_index = 1 Then
                SELVALIO_3D_Diagramm_aufbereiten(0, F_ANA_3D_Diagramm)
                F_ANA_3D_Diagramm.Show()
                F_ANA_3D_Diagramm.Activate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saving the view receives this form, while both file exports are called without arguments and
    ''' work only from module-level data.
    ''' </summary>
    Private Sub DarstellungAlsBildSpeichernToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DarstellungAlsBildSpeichernToolStripMenuItem.Click
        SELVALIO_3D_Grafik_speichern(Me)
    End Sub

    Private Sub ErgebnisseInVTKDateiExportierenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ErgebnisseInVTKDateiExportierenToolStripMenuItem.Click
        SELVALIO_Export_VTK()
    End Sub
    Private Sub ErgebnisseInTXTDateiExportierenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ErgebnisseInTXTDateiExportierenToolStripMenuItem.Click
        SELVALIO_Export_Daten_txt()
    End Sub
End Class
