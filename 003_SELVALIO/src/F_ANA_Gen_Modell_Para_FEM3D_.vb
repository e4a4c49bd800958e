' Shows and edits the settings of a 3D finite-element model in a dialog, with the data kept in
' shared arrays. These are the model size in x, y and z, the mesh degree, a surface label, the
' grid spacing and the support conditions for six sides. On load, SELVALIO_Modell_Para_setzen
' copies the stored values into the controls. The six SelectedIndexChanged handlers enable, clear
' or prefill each side's three input boxes and unit labels. The OK button writes everything back
' and sets Prog_Abfrage to 1, while the cancel button only sets Prog_Abfrage to 0 and closes the
' dialog.
Imports AD_0

Public Class F_ANA_Gen_Modell_Para_FEM3D_
    Private Sub F_ANA_Gen_Modell_Para_FEM3D__Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The title follows the language index in Mod_0: 1 gives the German text and 2 the English
        ' one. Any other value leaves the title set in the designer.
        Select Case Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "ADtoPave - Modellparameter FEM3D"
            Case 2
                Me.Text = "ADtoPave - Modell parameter FEM3D"
        End Select


        ' The controls are refilled from the shared arrays on every load, so reopening the dialog
        ' shows the values from the last confirmed OK.
        SELVALIO_Modell_Para_setzen()
    End Sub

    ''' <summary>
    ''' Copies the shared arrays into the controls, treating a stored 0 as not yet set so the
    ''' designer default stays. Combo boxes get their SelectedIndex before the matching text boxes
    ''' get their Text. Setting a combo fires its SelectedIndexChanged handler, which may blank the
    ''' boxes or write "0" or a default into them, so the stored value assigned afterwards is what
    ''' stays visible.
    ''' </summary>
    Public Sub SELVALIO_Modell_Para_setzen()
        ' Modellgeometrie
        If ANA_Modell_Para(1) <> 0 Then ANA2_txt_xMass.Text = ANA_Modell_Para(1)
        ' The z extent is stored at index 3. The OK check requires z > 0.
        If ANA_Modell_Para(2) <> 0 Then ANA2_txt_yMass.Text = ANA_Modell_Para(2)
        If ANA_Modell_Para(3) <> 0 Then ANA2_txt_zMass.Text = ANA_Modell_Para(3)
        ' Grad der Vermaschung
        If ANA_Modell_Para(4) <> 0 Then ANA2_combo_GradVerm.SelectedIndex = ANA_Modell_Para(4) - 1
        ' Bezeichnung OBF
        If ANA_Modell_Para(0) <> Nothing Then ANA2_txt_OBFMod_Bez.Text = ANA_Modell_Para(0)

        ' Raster
        If ANA_Raster_Mod_Koord(0, 0, 0) <> 0 Then
            ' The spacing is stored in metres and the combo holds centimetre strings. Multiplying
            ' by 100 and converting to String lets SelectedItem match an item, for example 0.2
            ' becomes "20". The grid holds the cell size, the list entry times 3 for mittel and
            ' times 9 for grob, so that factor is taken off again: 0.6 at mittel shows "20".
            Dim ausg As String = ANA_Raster_Mod_Koord(0, 0, 0) * 100 / 3 ^ (ANA_Modell_Para(4) - 1)
            ' If the mesh degree at index 4 is still 0, the exponent is -1 and the division by 3 ^
            ' -1 triples the value, so 0.2 would look for "60". The Double is turned into a String
            ' with the current culture, so a fractional result only matches an item written with
            ' the same decimal separator.
            ANA2_combo_Raster.SelectedItem = ausg
        End If


        ' Randbedingungen
        If ANA_Modell_Para_Rand(0, 0, 0) <> 0 Then
            ' Rand 1
            If ANA_Modell_Para_Rand(1, 1, 1) <> 0 Then ANA2_Combo_R1.SelectedIndex = ANA_Modell_Para_Rand(1, 1, 1) - 1
            ' Index (side, 2, axis) holds the value for axis 1 = x, 2 = y and 3 = z, and 1111
            ' marks a box that was empty when OK was pressed. That marker is turned back into an
            ' empty box here, so a real input of 1111 would also come back empty.
            If ANA_Modell_Para_Rand(1, 2, 1) = 1111 Then
                ANA2_txt_R1_x.Text = ""
            Else
                ' Any other number is shown as the text of the stored value, which also covers the
                ' 0 stored for a fixed side.
                ANA2_txt_R1_x.Text = ANA_Modell_Para_Rand(1, 2, 1)
            End If
            If ANA_Modell_Para_Rand(1, 2, 2) = 1111 Then
                ANA2_txt_R1_y.Text = ""
            Else
                ANA2_txt_R1_y.Text = ANA_Modell_Para_Rand(1, 2, 2)
            End If
            If ANA_Modell_Para_Rand(1, 2, 3) = 1111 Then
                ANA2_txt_R1_z.Text = ""
            Else
                ANA2_txt_R1_z.Text = ANA_Modell_Para_Rand(1, 2, 3)
            End If
            ' Rand 2
            If ANA_Modell_Para_Rand(2, 1, 1) <> 0 Then ANA2_combo_R2.SelectedIndex = ANA_Modell_Para_Rand(2, 1, 1) - 1
            ' Side 2 follows the same layout and the same 1111 rule as side 1.
            If ANA_Modell_Para_Rand(2, 2, 1) = 1111 Then
                ANA2_txt_R2_x.Text = ""
            Else
                ANA2_txt_R2_x.Text = ANA_Modell_Para_Rand(2, 2, 1)
            End If
            If ANA_Modell_Para_Rand(2, 2, 2) = 1111 Then
                ANA2_txt_R2_y.Text = ""
            Else
                ANA2_txt_R2_y.Text = ANA_Modell_Para_Rand(2, 2, 2)
            End If
            If ANA_Modell_Para_Rand(2, 2, 3) = 1111 Then
                ANA2_txt_R2_z.Text = ""
            Else
                ANA2_txt_R2_z.Text = ANA_Modell_Para_Rand(2, 2, 3)
            End If
            ' Rand 3
            If ANA_Modell_Para_Rand(3, 1, 1) <> 0 Then ANA2_Combo_R3.SelectedIndex = ANA_Modell_Para_Rand(3, 1, 1) - 1
            ' Side 3 is restored the same way. Only (side, 1, 1) is read as the type, although OK
            ' writes the type to (side, 1, 2) and (side, 1, 3) as well.
            If ANA_Modell_Para_Rand(3, 2, 1) = 1111 Then
                ANA2_txt_R3_x.Text = ""
            Else
                ANA2_txt_R3_x.Text = ANA_Modell_Para_Rand(3, 2, 1)
            End If
            If ANA_Modell_Para_Rand(3, 2, 2) = 1111 Then
                ANA2_txt_R3_y.Text = ""
            Else
                ANA2_txt_R3_y.Text = ANA_Modell_Para_Rand(3, 2, 2)
            End If
            If ANA_Modell_Para_Rand(3, 2, 3) = 1111 Then
                ANA2_txt_R3_z.Text = ""
            Else
                ANA2_txt_R3_z.Text = ANA_Modell_Para_Rand(3, 2, 3)
            End If
            ' Rand 4
            If ANA_Modell_Para_Rand(4, 1, 1) <> 0 Then ANA2_Combo_R4.SelectedIndex = ANA_Modell_Para_Rand(4, 1, 1) - 1
            If ANA_Modell_Para_Rand(4, 2, 1) = 1111 Then
                ANA2_txt_R4_x.Text = ""
            Else
                ANA2_txt_R4_x.Text = ANA_Modell_Para_Rand(4, 2, 1)
            End If
            If ANA_Modell_Para_Rand(4, 2, 2) = 1111 Then
                ANA2_txt_R4_y.Text = ""
            Else
                ANA2_txt_R4_y.Text = ANA_Modell_Para_Rand(4, 2, 2)
            End If
            If ANA_Modell_Para_Rand(4, 2, 3) = 1111 Then
                ANA2_txt_R4_z.Text = ""
            Else
                ANA2_txt_R4_z.Text = ANA_Modell_Para_Rand(4, 2, 3)
            End If
            ' Rand 5
            If ANA_Modell_Para_Rand(5, 1, 1) <> 0 Then ANA2_Combo_R5.SelectedIndex = ANA_Modell_Para_Rand(5, 1, 1) - 1
            ' The side 5 combo assignment just above runs ANA2_Combo_R5_SelectedIndexChanged,
            ' which searches MDB_Daten_Steif. That data must therefore be loaded before the dialog
            ' opens, even though the stored values set here replace anything the handler put into
            ' the boxes.
            If ANA_Modell_Para_Rand(5, 2, 1) = 1111 Then
                ANA2_txt_R5_x.Text = ""
            Else
                ANA2_txt_R5_x.Text = ANA_Modell_Para_Rand(5, 2, 1)
            End If
            If ANA_Modell_Para_Rand(5, 2, 2) = 1111 Then
                ANA2_txt_R5_y.Text = ""
            Else
                ANA2_txt_R5_y.Text = ANA_Modell_Para_Rand(5, 2, 2)
            End If
            If ANA_Modell_Para_Rand(5, 2, 3) = 1111 Then
                ANA2_txt_R5_z.Text = ""
            Else
                ANA2_txt_R5_z.Text = ANA_Modell_Para_Rand(5, 2, 3)
            End If
            ' Rand 6
            If ANA_Modell_Para_Rand(6, 1, 1) <> 0 Then ANA2_Combo_R6.SelectedIndex = ANA_Modell_Para_Rand(6, 1, 1) - 1
            ' Side 6 is the last block and is only restored when the flag at (0, 0, 0) was set by
            ' an earlier OK.
            If ANA_Modell_Para_Rand(6, 2, 1) = 1111 Then
                ANA2_txt_R6_x.Text = ""
            Else
                ANA2_txt_R6_x.Text = ANA_Modell_Para_Rand(6, 2, 1)
            End If
            If ANA_Modell_Para_Rand(6, 2, 2) = 1111 Then
                ANA2_txt_R6_y.Text = ""
            Else
                ANA2_txt_R6_y.Text = ANA_Modell_Para_Rand(6, 2, 2)
            End If
            If ANA_Modell_Para_Rand(6, 2, 3) = 1111 Then
                ANA2_txt_R6_z.Text = ""
            Else
                ANA2_txt_R6_z.Text = ANA_Modell_Para_Rand(6, 2, 3)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the dialog back into the shared arrays. Every size must be greater than 0 and the
    ''' surface label must not be empty, otherwise the handler returns and the dialog stays open.
    ''' The x, y and z sizes are stored before the check, and the mesh degree before the label
    ''' check, so a rejected attempt still leaves those entries changed.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Modellgeometrie
        ANA_Modell_Para(1) = Str2Val(ANA2_txt_xMass.Text)
        ANA_Modell_Para(2) = Str2Val(ANA2_txt_yMass.Text)
        ' With Or, all three comparisons are evaluated. A size of 0, a negative size or anything
        ' Str2Val turns into 0 keeps the dialog open without a message.
        ANA_Modell_Para(3) = Str2Val(ANA2_txt_zMass.Text)

        ' Abbruch bei Fehleingabe
        If ANA_Modell_Para(1) <= 0 Or ANA_Modell_Para(2) <= 0 Or ANA_Modell_Para(3) <= 0 Then

        Else
            ' Grad der Vermaschung
            ANA_Modell_Para(4) = ANA2_combo_GradVerm.SelectedIndex + 1
            ' Bezeichnung OBF
            Dim OBF_text = ANA2_txt_OBFMod_Bez.Text
            ' An empty label ends the handler here. The dialog stays open, Prog_Abfrage is not
            ' set, and the grid and support data are not written.
            If OBF_text = "" Then Exit Sub Else ANA_Modell_Para(0) = OBF_text
            ' Raster
            ANA_Raster_Mod_Koord(0, 0, 0) = Str2Val(ANA2_combo_Raster.SelectedItem) / 100
            ' Randbedingungen
            ANA_Modell_Para_Rand(0, 0, 0) = 1
            ' Rand 1
            ANA_Modell_Para_Rand(1, 1, 1) = ANA2_Combo_R1.SelectedIndex + 1
            ' The type index plus 1 is stored three times, at (side, 1, 1), (side, 1, 2) and
            ' (side, 1, 3), one copy per axis. An empty box is saved as the 1111 marker, so the
            ' loader can show it empty again, while any other text goes through Str2Val.
            Dim Txt = ANA2_txt_R1_x.Text
            If Txt = "" Then ANA_Modell_Para_Rand(1, 2, 1) = 1111 Else ANA_Modell_Para_Rand(1, 2, 1) = Str2Val(ANA2_txt_R1_x.Text)
            ' Same pattern for the y axis of side 1, with the same type copied to (1, 1, 2).
            ANA_Modell_Para_Rand(1, 1, 2) = ANA2_Combo_R1.SelectedIndex + 1
            Txt = ANA2_txt_R1_y.Text
            If Txt = "" Then ANA_Modell_Para_Rand(1, 2, 2) = 1111 Else ANA_Modell_Para_Rand(1, 2, 2) = Str2Val(ANA2_txt_R1_y.Text)
            ' z axis of side 1. After these three pairs, all six entries of side 1 are set.
            ANA_Modell_Para_Rand(1, 1, 3) = ANA2_Combo_R1.SelectedIndex + 1
            Txt = ANA2_txt_R1_z.Text
            If Txt = "" Then ANA_Modell_Para_Rand(1, 2, 3) = 1111 Else ANA_Modell_Para_Rand(1, 2, 3) = Str2Val(ANA2_txt_R1_z.Text)
            ' Rand 2
            ANA_Modell_Para_Rand(2, 1, 1) = ANA2_combo_R2.SelectedIndex + 1
            ' Sides 2 to 6 repeat the side 1 pattern exactly, each with its own combo and boxes,
            ' so a change to the storage layout must be made in all six blocks and in the loader.
            Txt = ANA2_txt_R2_x.Text
            If Txt = "" Then ANA_Modell_Para_Rand(2, 2, 1) = 1111 Else ANA_Modell_Para_Rand(2, 2, 1) = Str2Val(ANA2_txt_R2_x.Text)
            ANA_Modell_Para_Rand(2, 1, 2) = ANA2_combo_R2.SelectedIndex + 1
            Txt = ANA2_txt_R2_y.Text
            If Txt = "" Then ANA_Modell_Para_Rand(2, 2, 2) = 1111 Else ANA_Modell_Para_Rand(2, 2, 2) = Str2Val(ANA2_txt_R2_y.Text)
            ANA_Modell_Para_Rand(2, 1, 3) = ANA2_combo_R2.SelectedIndex + 1
            Txt = ANA2_txt_R2_z.Text
            If Txt = "" Then ANA_Modell_Para_Rand(2, 2, 3) = 1111 Else ANA_Modell_Para_Rand(2, 2, 3) = Str2Val(ANA2_txt_R2_z.Text)
            ' Rand 3
            ANA_Modell_Para_Rand(3, 1, 1) = ANA2_Combo_R3.SelectedIndex + 1
            Txt = ANA2_txt_R3_x.Text
            If Txt = "" Then ANA_Modell_Para_Rand(3, 2, 1) = 1111 Else ANA_Modell_Para_Rand(3, 2, 1) = Str2Val(ANA2_txt_R3_x.Text)
            ANA_Modell_Para_Rand(3, 1, 2) = ANA2_Combo_R3.SelectedIndex + 1
            Txt = ANA2_txt_R3_y.Text
            If Txt = "" Then ANA_Modell_Para_Rand(3, 2, 2) = 1111 Else ANA_Modell_Para_Rand(3, 2, 2) = Str2Val(ANA2_txt_R3_y.Text)
            ANA_Modell_Para_Rand(3, 1, 3) = ANA2_Combo_R3.SelectedIndex + 1
            Txt = ANA2_txt_R3_z.Text
            If Txt = "" Then ANA_Modell_Para_Rand(3, 2, 3) = 1111 Else ANA_Modell_Para_Rand(3, 2, 3) = Str2Val(ANA2_txt_R3_z.Text)
            ' Rand 4
            ANA_Modell_Para_Rand(4, 1, 1) = ANA2_Combo_R4.SelectedIndex + 1
            Txt = ANA2_txt_R4_x.Text
            If Txt = "" Then ANA_Modell_Para_Rand(4, 2, 1) = 1111 Else ANA_Modell_Para_Rand(4, 2, 1) = Str2Val(ANA2_txt_R4_x.Text)
            ANA_Modell_Para_Rand(4, 1, 2) = ANA2_Combo_R4.SelectedIndex + 1
            Txt = ANA2_txt_R4_y.Text
            If Txt = "" Then ANA_Modell_Para_Rand(4, 2, 2) = 1111 Else ANA_Modell_Para_Rand(4, 2, 2) = Str2Val(ANA2_txt_R4_y.Text)
            ANA_Modell_Para_Rand(4, 1, 3) = ANA2_Combo_R4.SelectedIndex + 1
            Txt = ANA2_txt_R4_z.Text
            If Txt = "" Then ANA_Modell_Para_Rand(4, 2, 3) = 1111 Else ANA_Modell_Para_Rand(4, 2, 3) = Str2Val(ANA2_txt_R4_z.Text)
            ' Rand 5
            ANA_Modell_Para_Rand(5, 1, 1) = ANA2_Combo_R5.SelectedIndex + 1
            Txt = ANA2_txt_R5_x.Text
            ' For side 5, the default filled in by its handler ends up stored here unless the user
            ' cleared the box.
            If Txt = "" Then ANA_Modell_Para_Rand(5, 2, 1) = 1111 Else ANA_Modell_Para_Rand(5, 2, 1) = Str2Val(ANA2_txt_R5_x.Text)
            ANA_Modell_Para_Rand(5, 1, 2) = ANA2_Combo_R5.SelectedIndex + 1
            Txt = ANA2_txt_R5_y.Text
            If Txt = "" Then ANA_Modell_Para_Rand(5, 2, 2) = 1111 Else ANA_Modell_Para_Rand(5, 2, 2) = Str2Val(ANA2_txt_R5_y.Text)
            ANA_Modell_Para_Rand(5, 1, 3) = ANA2_Combo_R5.SelectedIndex + 1
            Txt = ANA2_txt_R5_z.Text
            If Txt = "" Then ANA_Modell_Para_Rand(5, 2, 3) = 1111 Else ANA_Modell_Para_Rand(5, 2, 3) = Str2Val(ANA2_txt_R5_z.Text)
            ' Rand 6
            ANA_Modell_Para_Rand(6, 1, 1) = ANA2_Combo_R6.SelectedIndex + 1
            Txt = ANA2_txt_R6_x.Text
            If Txt = "" Then ANA_Modell_Para_Rand(6, 2, 1) = 1111 Else ANA_Modell_Para_Rand(6, 2, 1) = Str2Val(ANA2_txt_R6_x.Text)
            ANA_Modell_Para_Rand(6, 1, 2) = ANA2_Combo_R6.SelectedIndex + 1
            Txt = ANA2_txt_R6_y.Text
            If Txt = "" Then ANA_Modell_Para_Rand(6, 2, 2) = 1111 Else ANA_Modell_Para_Rand(6, 2, 2) = Str2Val(ANA2_txt_R6_y.Text)
            ANA_Modell_Para_Rand(6, 1, 3) = ANA2_Combo_R6.SelectedIndex + 1
            Txt = ANA2_txt_R6_z.Text
            If Txt = "" Then ANA_Modell_Para_Rand(6, 2, 3) = 1111 Else ANA_Modell_Para_Rand(6, 2, 3) = Str2Val(ANA2_txt_R6_z.Text)
            ' Prog_Abfrage = 1 is set only on this path, after all arrays are written, so the code
            ' that opens the dialog can tell a confirmed OK from a cancel.
            Prog_Abfrage = 1
            Me.Close()
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        ' Cancel writes none of the arrays. Only the flag changes to 0 before the dialog closes,
        ' so the stored model data stays as it was.
        Prog_Abfrage = 0
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the side 1 boxes to fit the chosen support type. Index 0 clears and locks all three
    ''' boxes and blanks the units. Index 1 locks them at "0" with the unit mm. Index 2 unlocks them
    ''' with the unit N/mm², and index 3 unlocks them with the unit mm.
    ''' </summary>
    Private Sub ANA2_Combo_R1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_R1.SelectedIndexChanged
        If ANA2_Combo_R1.SelectedIndex = 0 Then
            ANA2_txt_R1_x.Text = ""
            ANA2_txt_R1_x.Enabled = False
            ANA2_Label_R1_Einheit_x.Text = ""
            ANA2_txt_R1_y.Text = ""
            ANA2_txt_R1_y.Enabled = False
            ANA2_Label_R1_Einheit_y.Text = ""
            ANA2_txt_R1_z.Text = ""
            ANA2_txt_R1_z.Enabled = False
            ANA2_Label_R1_Einheit_z.Text = ""
        End If
        ' Index 1 writes "0" into every axis, and OK later stores that as 0 rather than as the
        ' 1111 marker.
        If ANA2_Combo_R1.SelectedIndex = 1 Then
            ANA2_txt_R1_x.Text = "0"
            ANA2_txt_R1_x.Enabled = False
            ANA2_Label_R1_Einheit_x.Text = "[mm]"
            ANA2_txt_R1_y.Text = "0"
            ANA2_txt_R1_y.Enabled = False
            ANA2_Label_R1_Einheit_y.Text = "[mm]"
            ANA2_txt_R1_z.Text = "0"
            ANA2_txt_R1_z.Enabled = False
            ANA2_Label_R1_Einheit_z.Text = "[mm]"
        End If
        ' Indices 2 and 3 only unlock the boxes and keep their text. Switching from index 1
        ' therefore leaves "0" in place, and switching between 2 and 3 keeps the old numbers under
        ' the new unit.
        If ANA2_Combo_R1.SelectedIndex = 2 Then
            ANA2_txt_R1_x.Enabled = True
            ANA2_Label_R1_Einheit_x.Text = "[N/mm²]"
            ANA2_txt_R1_y.Enabled = True
            ANA2_Label_R1_Einheit_y.Text = "[N/mm²]"
            ANA2_txt_R1_z.Enabled = True
            ANA2_Label_R1_Einheit_z.Text = "[N/mm²]"
        End If
        If ANA2_Combo_R1.SelectedIndex = 3 Then
            ANA2_txt_R1_x.Enabled = True
            ANA2_Label_R1_Einheit_x.Text = "[mm]"
            ANA2_txt_R1_y.Enabled = True
            ANA2_Label_R1_Einheit_y.Text = "[mm]"
            ANA2_txt_R1_z.Enabled = True
            ANA2_Label_R1_Einheit_z.Text = "[mm]"
        End If
    End Sub

    ''' <summary>
    ''' Same four cases as side 1, applied to the side 2 controls.
    ''' </summary>
    Private Sub ANA2_combo_R2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_combo_R2.SelectedIndexChanged
        If ANA2_combo_R2.SelectedIndex = 0 Then
            ANA2_txt_R2_x.Text = ""
            ANA2_txt_R2_x.Enabled = False
            ANA2_Label_R2_Einheit_x.Text = ""
            ANA2_txt_R2_y.Text = ""
            ANA2_txt_R2_y.Enabled = False
            ANA2_Label_R2_Einheit_y.Text = ""
            ANA2_txt_R2_z.Text = ""
            ANA2_txt_R2_z.Enabled = False
            ANA2_Label_R2_Einheit_z.Text = ""
        End If
        If ANA2_combo_R2.SelectedIndex = 1 Then
            ANA2_txt_R2_x.Text = "0"
            ANA2_txt_R2_x.Enabled = False
            ANA2_Label_R2_Einheit_x.Text = "[mm]"
            ANA2_txt_R2_y.Text = "0"
            ANA2_txt_R2_y.Enabled = False
            ANA2_Label_R2_Einheit_y.Text = "[mm]"
            ANA2_txt_R2_z.Text = "0"
            ANA2_txt_R2_z.Enabled = False
            ANA2_Label_R2_Einheit_z.Text = "[mm]"
        End If
        If ANA2_combo_R2.SelectedIndex = 2 Then
            ANA2_txt_R2_x.Enabled = True
            ANA2_Label_R2_Einheit_x.Text = "[N/mm²]"
            ANA2_txt_R2_y.Enabled = True
            ANA2_Label_R2_Einheit_y.Text = "[N/mm²]"
            ANA2_txt_R2_z.Enabled = True
            ANA2_Label_R2_Einheit_z.Text = "[N/mm²]"
        End If
        If ANA2_combo_R2.SelectedIndex = 3 Then
            ANA2_txt_R2_x.Enabled = True
            ANA2_Label_R2_Einheit_x.Text = "[mm]"
            ANA2_txt_R2_y.Enabled = True
            ANA2_Label_R2_Einheit_y.Text = "[mm]"
            ANA2_txt_R2_z.Enabled = True
            ANA2_Label_R2_Einheit_z.Text = "[mm]"
        End If
    End Sub

    ''' <summary>
    ''' Same four cases as side 1, applied to the side 3 controls.
    ''' </summary>
    Private Sub ANA2_Combo_R3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_R3.SelectedIndexChanged
        If ANA2_Combo_R3.SelectedIndex = 0 Then
            ANA2_txt_R3_x.Text = ""
            ANA2_txt_R3_x.Enabled = False
            ANA2_Label_R3_Einheit_x.Text = ""
            ANA2_txt_R3_y.Text = ""
            ANA2_txt_R3_y.Enabled = False
            ANA2_Label_R3_Einheit_y.Text = ""
            ANA2_txt_R3_z.Text = ""
            ANA2_txt_R3_z.Enabled = False
            ANA2_Label_R3_Einheit_z.Text = ""
        End If
        If ANA2_Combo_R3.SelectedIndex = 1 Then
            ANA2_txt_R3_x.Text = "0"
            ANA2_txt_R3_x.Enabled = False
            ANA2_Label_R3_Einheit_x.Text = "[mm]"
            ANA2_txt_R3_y.Text = "0"
            ANA2_txt_R3_y.Enabled = False
            ANA2_Label_R3_Einheit_y.Text = "[mm]"
            ANA2_txt_R3_z.Text = "0"
            ANA2_txt_R3_z.Enabled = False
            ANA2_Label_R3_Einheit_z.Text = "[mm]"
        End If
        If ANA2_Combo_R3.SelectedIndex = 2 Then
            ANA2_txt_R3_x.Enabled = True
            ANA2_Label_R3_Einheit_x.Text = "[N/mm²]"
            ANA2_txt_R3_y.Enabled = True
            ANA2_Label_R3_Einheit_y.Text = "[N/mm²]"
            ANA2_txt_R3_z.Enabled = True
            ANA2_Label_R3_Einheit_z.Text = "[N/mm²]"
        End If
        If ANA2_Combo_R3.SelectedIndex = 3 Then
            ANA2_txt_R3_x.Enabled = True
            ANA2_Label_R3_Einheit_x.Text = "[mm]"
            ANA2_txt_R3_y.Enabled = True
            ANA2_Label_R3_Einheit_y.Text = "[mm]"
            ANA2_txt_R3_z.Enabled = True
            ANA2_Label_R3_Einheit_z.Text = "[mm]"
        End If
    End Sub

    ''' <summary>
    ''' Same four cases as side 1, applied to the side 4 controls.
    ''' </summary>
    Private Sub ANA2_Combo_R4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_R4.SelectedIndexChanged
        If ANA2_Combo_R4.SelectedIndex = 0 Then
            ANA2_txt_R4_x.Text = ""
            ANA2_txt_R4_x.Enabled = False
            ANA2_label_R4_Einheit_x.Text = ""
            ANA2_txt_R4_y.Text = ""
            ANA2_txt_R4_y.Enabled = False
            ANA2_label_R4_Einheit_y.Text = ""
            ANA2_txt_R4_z.Text = ""
            ANA2_txt_R4_z.Enabled = False
            ANA2_label_R4_Einheit_z.Text = ""
        End If
        If ANA2_Combo_R4.SelectedIndex = 1 Then
            ANA2_txt_R4_x.Text = "0"
            ANA2_txt_R4_x.Enabled = False
            ANA2_label_R4_Einheit_x.Text = "[mm]"
            ANA2_txt_R4_y.Text = "0"
            ANA2_txt_R4_y.Enabled = False
            ANA2_label_R4_Einheit_y.Text = "[mm]"
            ANA2_txt_R4_z.Text = "0"
            ANA2_txt_R4_z.Enabled = False
            ANA2_label_R4_Einheit_z.Text = "[mm]"
        End If
        If ANA2_Combo_R4.SelectedIndex = 2 Then
            ANA2_txt_R4_x.Enabled = True
            ANA2_label_R4_Einheit_x.Text = "[N/mm²]"
            ANA2_txt_R4_y.Enabled = True
            ANA2_label_R4_Einheit_y.Text = "[N/mm²]"
            ANA2_txt_R4_z.Enabled = True
            ANA2_label_R4_Einheit_z.Text = "[N/mm²]"
        End If
        If ANA2_Combo_R4.SelectedIndex = 3 Then
            ANA2_txt_R4_x.Enabled = True
            ANA2_label_R4_Einheit_x.Text = "[mm]"
            ANA2_txt_R4_y.Enabled = True
            ANA2_label_R4_Einheit_y.Text = "[mm]"
            ANA2_txt_R4_z.Enabled = True
            ANA2_label_R4_Einheit_z.Text = "[mm]"
        End If
    End Sub

    ''' <summary>
    ''' Side 5 handler. It works like the others, but for index 2, marked federgelagert, it fills
    ''' any empty box with a default derived from a stiffness table. The table lookup runs first on
    ''' every change of the selection, including index 0, 1 and 3, where the value is not used.
    ''' </summary>
    Private Sub ANA2_Combo_R5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_R5.SelectedIndexChanged
        ' Festhaltekraft suchen
        Dim Wert_f As Double
        ' g is read from ANA_Aufbau(0, 0) and used as a row of ANA_Aufbau, whose column 2 is the
        ' key searched for in column 1 of MDB_Daten_Steif.
        Dim g As Integer = ANA_Aufbau(0, 0)
        Dim i = 1
        ' The search starts at row 1 and stops at the first row whose key matches. It has no upper
        ' limit, so it assumes that a matching row exists.
        Do While ANA_Aufbau(g, 2) <> MDB_Daten_Steif(i, 1)
            i = i + 1
        Loop
        ' Column 3 of the matching row is the value the spring default is derived from.
        Wert_f = MDB_Daten_Steif(i, 3)
        If ANA2_Combo_R5.SelectedIndex = 0 Then
            ANA2_txt_R5_x.Text = ""
            ANA2_txt_R5_x.Enabled = False
            ANA2_label_R5_Einheit_x.Text = ""
            ANA2_txt_R5_y.Text = ""
            ANA2_txt_R5_y.Enabled = False
            ANA2_label_R5_Einheit_y.Text = ""
            ANA2_txt_R5_z.Text = ""
            ANA2_txt_R5_z.Enabled = False
            ANA2_label_R5_Einheit_z.Text = ""
        End If
        If ANA2_Combo_R5.SelectedIndex = 1 Then
            ANA2_txt_R5_x.Text = "0"
            ANA2_txt_R5_x.Enabled = False
            ANA2_label_R5_Einheit_x.Text = "[mm]"
            ANA2_txt_R5_y.Text = "0"
            ANA2_txt_R5_y.Enabled = False
            ANA2_label_R5_Einheit_y.Text = "[mm]"
            ANA2_txt_R5_z.Text = "0"
            ANA2_txt_R5_z.Enabled = False
            ANA2_label_R5_Einheit_z.Text = "[mm]"
        End If
        If ANA2_Combo_R5.SelectedIndex = 2 Then
            ANA2_txt_R5_x.Enabled = True
            ANA2_label_R5_Einheit_x.Text = "[N/mm²]"
            ANA2_txt_R5_y.Enabled = True
            ANA2_label_R5_Einheit_y.Text = "[N/mm²]"
            ANA2_txt_R5_z.Enabled = True
            ANA2_label_R5_Einheit_z.Text = "[N/mm²]"
            ' federgelagert
            If ANA2_txt_R5_x.Text = "" Then
                ' The default is Wert_f / 1250 with six decimals. For example, Wert_f = 2500 gives
                ' 2 and shows "2.000000", or "2,000000" under a culture that uses a decimal comma.
                ' Boxes that already hold text are left unchanged.
                ANA2_txt_R5_x.Text = (Wert_f / 1250).ToString("f6")
            End If
            If ANA2_txt_R5_y.Text = "" Then
                ANA2_txt_R5_y.Text = (Wert_f / 1250).ToString("f6")
            End If
            If ANA2_txt_R5_z.Text = "" Then
                ANA2_txt_R5_z.Text = (Wert_f / 1250).ToString("f6")
            End If
        End If
        ' Index 3 only unlocks the boxes with the unit mm. A default written earlier under index 2
        ' stays in them.
        If ANA2_Combo_R5.SelectedIndex = 3 Then
            ANA2_txt_R5_x.Enabled = True
            ANA2_label_R5_Einheit_x.Text = "[mm]"
            ANA2_txt_R5_y.Enabled = True
            ANA2_label_R5_Einheit_y.Text = "[mm]"
            ANA2_txt_R5_z.Enabled = True
            ANA2_label_R5_Einheit_z.Text = "[mm]"
        End If
    End Sub

    ''' <summary>
    ''' Same four cases as side 1, applied to the side 6 controls, with no default filled in for
    ''' index 2.
    ''' </summary>
    Private Sub ANA2_Combo_R6_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ANA2_Combo_R6.SelectedIndexChanged
        If ANA2_Combo_R6.SelectedIndex = 0 Then
            ANA2_txt_R6_x.Text = ""
            ANA2_txt_R6_x.Enabled = False
            ANA2_label_R6_Einheit_x.Text = ""
            ANA2_txt_R6_y.Text = ""
            ANA2_txt_R6_y.Enabled = False
            ANA2_label_R6_Einheit_y.Text = ""
            ANA2_txt_R6_z.Text = ""
            ANA2_txt_R6_z.Enabled = False
            ANA2_label_R6_Einheit_z.Text = ""
        End If
        If ANA2_Combo_R6.SelectedIndex = 1 Then
            ANA2_txt_R6_x.Text = "0"
            ANA2_txt_R6_x.Enabled = False
            ANA2_label_R6_Einheit_x.Text = "[mm]"
            ANA2_txt_R6_y.Text = "0"
            ANA2_txt_R6_y.Enabled = False
            ANA2_label_R6_Einheit_y.Text = "[mm]"
            ANA2_txt_R6_z.Text = "0"
            ANA2_txt_R6_z.Enabled = False
            ANA2_label_R6_Einheit_z.Text = "[mm]"
        End If
        If ANA2_Combo_R6.SelectedIndex = 2 Then
            ANA2_txt_R6_x.Enabled = True
            ANA2_label_R6_Einheit_x.Text = "[N/mm²]"
            ANA2_txt_R6_y.Enabled = True
            ANA2_label_R6_Einheit_y.Text = "[N/mm²]"
            ANA2_txt_R6_z.Enabled = True
            ANA2_label_R6_Einheit_z.Text = "[N/mm²]"
        End If
        If ANA2_Combo_R6.SelectedIndex = 3 Then
            ANA2_txt_R6_x.Enabled = True
            ANA2_label_R6_Einheit_x.Text = "[mm]"
            ANA2_txt_R6_y.Enabled = True
            ANA2_label_R6_Einheit_y.Text = "[mm]"
            ANA2_txt_R6_z.Enabled = True
            ANA2_label_R6_Einheit_z.Text = "[mm]"
        End If
    End Sub

End Class
