' Lets the user edit a table of response points for a layered structure, and writes the table back
' to the shared array Prog_BerPunkte when OK is pressed. Layer data come from the shared array
' Prog_Aufbau: row 0 column 0 holds the layer count, and rows 1 to n hold per-layer values,
' including the layer code in column 3 and a z value in column 5. Each layer button appends one
' point at x = y = 0 after a duplicate check. Changing the point count resizes the grid through
' the ValueChanged handler, and Aktualisieren recomputes each row from its layer number and face.
' A right click opens a second dialog for picking a layer, and the globals Prog_SPN_index,
' Prog_Nutzer_Mod and Prog_Tool_Status decide which texts, options and buttons appear.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D
Imports System.Math
Imports AD_0.Mod_0
Imports AD_0.Mod_1
Imports AD_0.Mod_2
Imports AD_0.Mod_3
Imports AD_0.Mod_4
Imports AD_0.Mod_5
Imports AD_0.Mod_Debug
Imports AD_0.Func_0
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports AD_0.Func_3
Imports AD_0.Func_4

Public Class F_RDO_Asphalt_Nachweispunkte_

    'Oberfläche mit Tooltip versehen
    Dim tt As New ToolTip()

    ''' <summary>
    ''' All three hover handlers share the one ToolTip field. Prog_SPN_index 1 gives German text and
    ''' 2 gives English text; any other value shows no tip.
    ''' </summary>
    Private Sub Button_ATS_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles NP_Button_ATS.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Asphalttragschicht", NP_Button_ATS)
            Case 2
                tt.Show("Asphalt base course", NP_Button_ATS)
        End Select
    End Sub
    ''' <summary>
    ''' Works the same way as the ATS hover handler, for the FSS button.
    ''' </summary>
    Private Sub Button_FSS_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles NP_Button_FSS.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Frostschutzschicht", NP_Button_FSS)
            Case 2
                tt.Show("Frost protection layer", NP_Button_FSS)
        End Select
    End Sub

    ''' <summary>
    ''' Works the same way as the ATS hover handler, for the Boden button.
    ''' </summary>
    Private Sub Button_Boden_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles NP_Button_Boden.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Boden", NP_Button_Boden)
            Case 2
                tt.Show("Subground", NP_Button_Boden)
        End Select
    End Sub

    ''' <summary>
    ''' The grid columns keep a fixed meaning throughout the form: 0 point number, 1 layer number, 2
    ''' material assignment, 3 layer code, 4 face ("Oberseite" or "Unterseite"), 5 to 7 x, y and z,
    ''' and 8 proof type. Only the captions are localised here.
    ''' </summary>
    Private Sub F_RDO_Asphalt_Nachweispunkte__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Select Case Prog_SPN_index
            Case 1
                Me.Text = "Nachweispunkte"
                NP_DataGrid_BE_Punkte.Columns(0).HeaderText = "NP-Nr."
                NP_DataGrid_BE_Punkte.Columns(1).HeaderText = "Schicht.-Nr."
                NP_DataGrid_BE_Punkte.Columns(2).HeaderText = "Mat.-Zuord."
                NP_DataGrid_BE_Punkte.Columns(3).HeaderText = "Kennung"
                NP_DataGrid_BE_Punkte.Columns(4).HeaderText = "Ber.-Schicht"
                NP_DataGrid_BE_Punkte.Columns(5).HeaderText = "x-Koord."
                NP_DataGrid_BE_Punkte.Columns(6).HeaderText = "y-Koord."
                NP_DataGrid_BE_Punkte.Columns(7).HeaderText = "z-Koord."
                NP_DataGrid_BE_Punkte.Columns(8).HeaderText = "Nachweis"
                NP_Label_Anzahl_NP.Text = "Anzahl Nachweispunkte:"
                NP_Label_NP_setzen.Text = "NP setzen für:"
                NP_Label_Optionen.Text = "Optionen für NP Asphalt:"
                NP_Check_Opt_horizDehn.Text = "horiz. Zugdehn."
                NP_Check_Opt_vertDehn.Text = "vert. Zugdehn."
                NP_Check_Opt_Hauptdehnung.Text = "max. Haupt.-Dehn."
                NP_Button_Abbrechen.Text = "Abbrechen"
                NP_Button_aktualisieren.Text = "Aktualisieren"
                NP_Button_OK.Text = "OK"
            Case 2
                Me.Text = "Response points"
                NP_DataGrid_BE_Punkte.Columns(0).HeaderText = "RP-Nr."
                NP_DataGrid_BE_Punkte.Columns(1).HeaderText = "Layer.-Nr."
                NP_DataGrid_BE_Punkte.Columns(2).HeaderText = "Mat.-assign."
                NP_DataGrid_BE_Punkte.Columns(3).HeaderText = "Type"
                NP_DataGrid_BE_Punkte.Columns(4).HeaderText = "Cal.-Layer"
                NP_DataGrid_BE_Punkte.Columns(5).HeaderText = "x-Koord."
                NP_DataGrid_BE_Punkte.Columns(6).HeaderText = "y-Koord."
                NP_DataGrid_BE_Punkte.Columns(7).HeaderText = "z-Koord."
                NP_DataGrid_BE_Punkte.Columns(8).HeaderText = "Proof"
                NP_Label_Anzahl_NP.Text = "Number of response points:"
                NP_Label_NP_setzen.Text = "Set RP for:"
                NP_Label_Optionen.Text = "Options for RP Asphalt:"
                NP_Check_Opt_horizDehn.Text = "horiz. strains"
                NP_Check_Opt_vertDehn.Text = "vert. strains"
                NP_Check_Opt_Hauptdehnung.Text = "max. princ. strain"
                NP_Button_Abbrechen.Text = "Cancel"
                NP_Button_aktualisieren.Text = "Update"
                NP_Button_OK.Text = "OK"
        End Select

        ' In user mode 1 the strain options are hidden, and only the horizontal option is ticked,
        ' so OK stores option 0. In mode 2 the tick is restored from Prog_BerPunkte(0, 1).
        Select Case Prog_Nutzer_Mod
            Case 1
                NP_Label_Optionen.Visible = False
                NP_Check_Opt_horizDehn.Visible = False
                NP_Check_Opt_vertDehn.Visible = False
                NP_Check_Opt_horizDehn.Checked = True
                NP_Check_Opt_Hauptdehnung.Visible = False
            Case 2
                NP_Label_Optionen.Visible = True
                NP_Check_Opt_horizDehn.Visible = True
                NP_Check_Opt_vertDehn.Visible = True
                NP_Check_Opt_Hauptdehnung.Visible = True
                ' The stored option values are 0 for horizontal, 1 for vertical and 2 for maximum
                ' principal strain, matching what OK writes back.
                If Prog_BerPunkte(0, 1) = 0 Then NP_Check_Opt_horizDehn.Checked = True
                If Prog_BerPunkte(0, 1) = 1 Then NP_Check_Opt_vertDehn.Checked = True
                If Prog_BerPunkte(0, 1) = 2 Then NP_Check_Opt_Hauptdehnung.Checked = True
        End Select

        ' Tool status 1 allows points on every layer kind. The two branches are independent Ifs,
        ' so any status other than 1, 2 or 3 leaves the designer's Enabled states unchanged.
        If Prog_Tool_Status = 1 Then
            NP_Button_ATS.Enabled = True
            NP_Button_Boden.Enabled = True
            NP_Button_HGT.Enabled = True
            NP_Button_FSS.Enabled = True

        End If

        ' Status 2 and 3 allow only the ATS button. Under status 3 a value of 1 in
        ' Prog_BerPunkte(0, 3) turns that button off as well.
        If Prog_Tool_Status = 3 Or Prog_Tool_Status = 2 Then
            NP_Button_ATS.Enabled = True
            NP_Button_Boden.Enabled = False
            NP_Button_HGT.Enabled = False
            NP_Button_FSS.Enabled = False
            If (Prog_Tool_Status = 3) And (Prog_BerPunkte(0, 3) = 1) Then
                NP_Button_ATS.Enabled = False
            End If
        End If

        ' Pre-fills the standard points for mode 1 users, but only when no points are stored yet
        ' (see the checks in QUADAVAN_Asphalt_Auswahl_NP_Standarduser).
        If Prog_Nutzer_Mod = 1 Then QUADAVAN_Asphalt_Auswahl_NP_Standarduser()

    End Sub

    ''' <summary>
    ''' This also fires when the add methods set Value in code, which is how the grid gets the new
    ''' row before they write into it.
    ''' </summary>
    Private Sub NP_Num_BEPunkte_ValueChanged(sender As Object, e As EventArgs) Handles NP_Num_BEPunkte.ValueChanged
        QUADAVAN_Asphalt_Auswahl_Nachweispunkte_NP_aendern()
    End Sub

    Private Sub NP_Button_ATS_Click(sender As Object, e As EventArgs) Handles NP_Button_ATS.Click
        QUADAVAN_Asphalt_Auswahl_Nachweispunkte_ATS()
    End Sub

    Private Sub NP_Button_Boden_Click(sender As Object, e As EventArgs) Handles NP_Button_Boden.Click
        QUADAVAN_Asphalt_Auswahl_Nachweispunkte_Boden()
    End Sub

    Private Sub NP_Button_FSS_Click(sender As Object, e As EventArgs) Handles NP_Button_FSS.Click
        QUADAVAN_Asphalt_Auswahl_Nachweispunkte_FSS()
    End Sub

    Private Sub NP_Button_HGT_Click(sender As Object, e As EventArgs) Handles NP_Button_HGT.Click
        QUADAVAN_Asphalt_Auswahl_Nachweispunkte_HGT()
    End Sub

    Private Sub NP_Button_aktualisieren_Click(sender As Object, e As EventArgs) Handles NP_Button_aktualisieren.Click
        QUADAVAN_Asphalt_Auswahl_Nachweispunkte_aktualisieren()
    End Sub

    ''' <summary>
    ''' Grid rows 0 to n-1 become array rows 1 to n, and row 0 of the array holds the header values.
    ''' </summary>
    Private Sub NP_Button_OK_Click(sender As Object, e As EventArgs) Handles NP_Button_OK.Click
        Dim AnzBerPkt As Int32, ZHzPkt As Int32, i As Int32
        AnzBerPkt = NP_Num_BEPunkte.Value
        ' ReDim without Preserve clears the whole array, so the value in (0, 3) is saved first and
        ' restored below. Without that step the ATS lock used in Load would be lost.
        ZHzPkt = Prog_BerPunkte(0, 3)

        ReDim Prog_BerPunkte(AnzBerPkt, 6)
        Prog_BerPunkte(0, 0) = AnzBerPkt
        For i = 1 To AnzBerPkt
            'Haupteigenschaften Berechnungspunkt
            Prog_BerPunkte(i, 1) = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(1).Value)
            ' Columns 2 to 4 get x, y and z converted through Str2Val. Column 5 takes the proof
            ' text from grid column 8 as it is.
            Prog_BerPunkte(i, 2) = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(5).Value)
            Prog_BerPunkte(i, 3) = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(6).Value)
            Prog_BerPunkte(i, 4) = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value)
            Prog_BerPunkte(i, 5) = NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(8).Value
        Next

        ' Defaults to 0, so in mode 2 with all three boxes unticked the horizontal option is
        ' stored.
        Prog_BerPunkte(0, 1) = 0
        'Option für horiz. Zugdehnung festlegen 
        If Prog_Nutzer_Mod = 1 Then Prog_BerPunkte(0, 1) = 0

        If Prog_Nutzer_Mod = 2 Then
            If NP_Check_Opt_horizDehn.Checked = True Then Prog_BerPunkte(0, 1) = 0
            If NP_Check_Opt_vertDehn.Checked = True Then Prog_BerPunkte(0, 1) = 1
            If NP_Check_Opt_Hauptdehnung.Checked = True Then Prog_BerPunkte(0, 1) = 2
        End If


        ' Restores the value saved before the ReDim.
        Prog_BerPunkte(0, 3) = ZHzPkt

        ' OK leaves Prog_Abort untouched; only Abbrechen sets it.
        Me.Close()
    End Sub

    ''' <summary>
    ''' The three option boxes act as a radio group. Clearing the other boxes raises their
    ''' CheckedChanged events, but those do nothing when unchecked, so there is no recursion.
    ''' Unticking the checked box leaves none ticked.
    ''' </summary>
    Private Sub NP_Check_Opt_horizDehn_CheckedChanged(sender As Object, e As EventArgs) Handles NP_Check_Opt_horizDehn.CheckedChanged
        If NP_Check_Opt_horizDehn.Checked = True Then
            NP_Check_Opt_vertDehn.Checked = False
            NP_Check_Opt_Hauptdehnung.Checked = False
        End If
    End Sub

    Private Sub NP_Check_Opt_vertDehn_CheckedChanged(sender As Object, e As EventArgs) Handles NP_Check_Opt_vertDehn.CheckedChanged
        If NP_Check_Opt_vertDehn.Checked = True Then
            NP_Check_Opt_horizDehn.Checked = False
            NP_Check_Opt_Hauptdehnung.Checked = False
        End If
    End Sub

    Private Sub NP_Check_Opt_Hauptdehnung_CheckedChanged(sender As Object, e As EventArgs) Handles NP_Check_Opt_Hauptdehnung.CheckedChanged
        If NP_Check_Opt_Hauptdehnung.Checked = True Then
            NP_Check_Opt_horizDehn.Checked = False
            NP_Check_Opt_vertDehn.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Only a right button release opens the layer picker, and the picker acts on the first row
    ''' whose number cell is selected.
    ''' </summary>
    Private Sub DataGrid_BE_Mouse_Up(sender As Object, e As MouseEventArgs) Handles NP_DataGrid_BE_Punkte.MouseUp
        Dim tmpbutton As MouseButtons
        tmpbutton = e.Button

        If e.Button = MouseButtons.Right Then
            QUADAVAN_Asphalt_Auswahl_Nachweispunkte_SubSModell_anzeigen()
        End If

    End Sub

    ''' <summary>
    ''' Sets the shared abort flag so the caller can tell a cancel from OK; the grid is not copied
    ''' to Prog_BerPunkte.
    ''' </summary>
    Private Sub NP_Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles NP_Button_Abbrechen.Click
        Prog_Abort = 1
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a bottom-face ASP point at x = y = 0 for an ATS layer, unless an identical point
    ''' already exists.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_ATS()
        Dim i, SuchIndex, AnzBerPunkte As Int32, iSchicht, z_koord, x_koord, y_koord As Object, tmpBerechnungsebene As String
        SuchIndex = 0
        ' The search runs downward from index n-1 to 0 and stops at the first ATS found. For
        ' example, with n = 5 it checks rows 4, 3, 2, 1, 0, so the ATS with the highest such index
        ' wins, and row n itself is never tested.
        For iSchicht = 1 To Prog_Aufbau(0, 0)
            If Prog_Aufbau(Prog_Aufbau(0, 0) - iSchicht, 3) = "ATS" Then SuchIndex = Prog_Aufbau(0, 0) - iSchicht : Exit For
        Next

        ' SuchIndex 0 means no ATS was found, and the method only shows the "not found" message.
        If SuchIndex <> 0 Then
            'Anzahl der Nachweispunkte ab dem nächsten freien Platz in das Datagrid eintragen, Ber.-Punkte vorhanden = 0,0,z
            AnzBerPunkte = NP_Num_BEPunkte.Value
            For i = 1 To AnzBerPunkte
                x_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(5).Value)
                y_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(6).Value)
                z_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value)
                tmpBerechnungsebene = NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(2).Value
                ' A point counts as a duplicate when x and y are 0, z equals the layer's column 5
                ' and the material matches column 2. The existing row is then selected and nothing
                ' is added.
                If x_koord = 0 And y_koord = 0 AndAlso z_koord = Prog_Aufbau(SuchIndex, 5) AndAlso tmpBerechnungsebene = Prog_Aufbau(SuchIndex, 2) Then
                    NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(0).Selected = True
                    Select Case Prog_SPN_index
                        Case 1 : MessageBox.Show("Nachweispunkt bereits vorhanden!")
                        Case 2 : MessageBox.Show("Response point already exists!")
                    End Select

                    Exit Sub
                End If
            Next
            ' Raising Value runs QUADAVAN_Asphalt_Auswahl_Nachweispunkte_NP_aendern, which adds
            ' the grid row and fills its combo items.
            AnzBerPunkte += 1
            NP_Num_BEPunkte.Value = AnzBerPunkte
            ' Reads Value back because NP_aendern may have reset it. Under tool status 3 the count
            ' is forced to 1, so going from 1 to 2 falls back to 1, and the new ATS data then
            ' overwrite row 0.
            AnzBerPunkte = NP_Num_BEPunkte.Value
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(0).Value = AnzBerPunkte
            ' Str gives positive numbers a leading space, which matches the layer number items
            ' that NP_aendern adds to the combo cell.
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(1).Value = Str(SuchIndex)
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(2).Value = Prog_Aufbau(SuchIndex, 2)
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(3).Value = Prog_Aufbau(SuchIndex, 3)
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(5).Value = 0
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(6).Value = 0
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(7).Value = Prog_Aufbau(SuchIndex, 5)
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(8).Value = "ASP"
            NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(4).Value = "Unterseite"
        Else
            Select Case Prog_SPN_index
                Case 1 : MessageBox.Show("Nachweispunkt nicht gefunden!")
                Case 2 : MessageBox.Show("Response point not found!")
            End Select
        End If

    End Sub

    ''' <summary>
    ''' Adds a top-face Planum point for the Boden layer, which must be the last layer, row n.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_Boden()

        'Ab 5.01 
        ' Wenn Subgrund vorhnaden speichern nur als Oberseite mit Planum (5.01 neu!)

        Dim i, SuchIndex, AnzBerPunkte As Int32, z_koord, x_koord, y_koord As Object, tmpBerechnungsebene As String
        ' Only the last layer is checked, so a Boden layer in any other position is reported as
        ' not found.
        If Prog_Aufbau(Prog_Aufbau(0, 0), 3) <> "Boden" Then
            Select Case Prog_SPN_index
                Case 1 : MessageBox.Show("Nachweispunkt nicht gefunden!")
                Case 2 : MessageBox.Show("Response point not found!")
            End Select
            Exit Sub
        End If

        ' The point belongs to layer n, but its z is column 5 of layer n-1. For example, with 4
        ' layers the z value is taken from Prog_Aufbau(3, 5).
        SuchIndex = Prog_Aufbau(0, 0)

        'Anzahl der Nachweispunkte ab dem nächsten freien Platz in das Datagrid eintragen    

        AnzBerPunkte = NP_Num_BEPunkte.Value

        'Prüfen ob Punkt bereits festgelegt wurde 
        For i = 1 To AnzBerPunkte
            x_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(5).Value)
            y_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(6).Value)
            z_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value)
            tmpBerechnungsebene = NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(2).Value
            ' The duplicate test uses the same z value from the layer above that is written below,
            ' so a repeated click is detected.
            If x_koord = 0 And y_koord = 0 AndAlso z_koord = Prog_Aufbau(SuchIndex - 1, 5) AndAlso tmpBerechnungsebene = Prog_Aufbau(SuchIndex, 2) Then
                NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(0).Selected = True
                Select Case Prog_SPN_index
                    Case 1 : MessageBox.Show("Nachweispunkt bereits vorhanden!")
                    Case 2 : MessageBox.Show("Response point already exists!")
                End Select
                Exit Sub
            End If
        Next
        ' Unlike the ATS method, Value is not read back here, so the row index assumes the count
        ' was not reduced by NP_aendern.
        AnzBerPunkte += 1
        NP_Num_BEPunkte.Value = AnzBerPunkte
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(0).Value = AnzBerPunkte
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(1).Value = Str(SuchIndex)
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(2).Value = Prog_Aufbau(SuchIndex, 2)
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(3).Value = Prog_Aufbau(SuchIndex, 3)
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(5).Value = 0
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(6).Value = 0
        ' The top face of the last layer takes its z from the layer above, which keeps it
        ' consistent with the last-layer special case in Aktualisieren.
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(7).Value = Prog_Aufbau(SuchIndex - 1, 5)
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(8).Value = "Planum"
        NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(4).Value = "Oberseite"
    End Sub

    ''' <summary>
    ''' Adds a bottom-face HGT point at the first HGT layer, searching from index 1 upward.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_HGT()
        Dim i, SuchIndex, AnzBerPunkte As Int32, iSchicht, z_koord, x_koord, y_koord As Object, tmpBerechnungsebene As String


        ' Tool status 3 or higher always ends in the "not found" message, even if an HGT layer
        ' exists.
        If Prog_Tool_Status < 3 Then

            SuchIndex = 0
            For iSchicht = 1 To Prog_Aufbau(0, 0)
                ' Searching upward from 1 means the lowest-index HGT layer is used when there are
                ' several.
                If Prog_Aufbau(iSchicht, 3) = "HGT" Then SuchIndex = iSchicht : Exit For
            Next

            If SuchIndex <> 0 Then
                'Anzahl der Nachweispunkte ab dem nächsten freien Platz in das Datagrid eintragen    

                AnzBerPunkte = NP_Num_BEPunkte.Value

                'Prüfen ob Punkt bereits festgelegt wurde 
                For i = 1 To AnzBerPunkte
                    x_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(5).Value)
                    y_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(6).Value)
                    z_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value)
                    tmpBerechnungsebene = NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(2).Value
                    ' For a bottom face the z value is the layer's own column 5, both in this
                    ' duplicate test and in the new row.
                    If x_koord = 0 And y_koord = 0 AndAlso z_koord = Prog_Aufbau(SuchIndex, 5) AndAlso tmpBerechnungsebene = Prog_Aufbau(SuchIndex, 2) Then
                        NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(0).Selected = True
                        Select Case Prog_SPN_index
                            Case 1 : MessageBox.Show("Nachweispunkt bereits vorhanden!")
                            Case 2 : MessageBox.Show("Response point already exists!")
                        End Select
                        Exit Sub
                    End If
                Next
                AnzBerPunkte += 1
                NP_Num_BEPunkte.Value = AnzBerPunkte
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(0).Value = AnzBerPunkte
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(1).Value = Str(SuchIndex)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(2).Value = Prog_Aufbau(SuchIndex, 2)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(3).Value = Prog_Aufbau(SuchIndex, 3)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(5).Value = 0
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(6).Value = 0
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(7).Value = Prog_Aufbau(SuchIndex, 5)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(8).Value = "HGT"
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(4).Value = "Unterseite"
                ' Leaves early so the "not found" message below only runs when no HGT layer was
                ' located.
                Exit Sub
            End If
        End If

        ' Reached when the tool status is 3 or higher, or when no HGT layer exists.
        Select Case Prog_SPN_index
            Case 1 : MessageBox.Show("Nachweispunkt nicht gefunden!")
            Case 2 : MessageBox.Show("Response point not found!")
        End Select
    End Sub

    ''' <summary>
    ''' Adds a top-face SoB point for the first FSS layer, with z taken from the layer above it.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_FSS()
        Dim i, SuchIndex, AnzBerPunkte As Int32, iSchicht, z_koord, x_koord, y_koord As Object, tmpBerechnungsebene As String


        If Prog_Tool_Status < 3 Then

            SuchIndex = 0
            For iSchicht = 1 To Prog_Aufbau(0, 0)
                ' The lowest-index FSS layer is used. If it is at index 1, the z lookups below
                ' read row 0 of Prog_Aufbau.
                If Prog_Aufbau(iSchicht, 3) = "FSS" Then SuchIndex = iSchicht : Exit For
            Next
            If SuchIndex <> 0 Then
                'Anzahl der Nachweispunkte ab dem nächsten freien Platz in das Datagrid eintragen    

                AnzBerPunkte = NP_Num_BEPunkte.Value

                'Prüfen ob Punkt bereits festgelegt wurde 
                For i = 1 To AnzBerPunkte
                    x_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(5).Value)
                    y_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(6).Value)
                    z_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value)
                    tmpBerechnungsebene = NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(2).Value
                    ' The z value used for the comparison is column 5 of layer SuchIndex-1, the
                    ' same value written into the new row.
                    If x_koord = 0 And y_koord = 0 AndAlso z_koord = Prog_Aufbau(SuchIndex - 1, 5) AndAlso tmpBerechnungsebene = Prog_Aufbau(SuchIndex, 2) Then
                        NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(0).Selected = True
                        Select Case Prog_SPN_index
                            Case 1 : MessageBox.Show("Nachweispunkt bereits vorhanden!")
                            Case 2 : MessageBox.Show("Response point already exists!")
                        End Select
                        Exit Sub
                    End If
                Next
                AnzBerPunkte += 1
                NP_Num_BEPunkte.Value = AnzBerPunkte
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(0).Value = AnzBerPunkte
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(1).Value = Str(SuchIndex)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(2).Value = Prog_Aufbau(SuchIndex, 2)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(3).Value = Prog_Aufbau(SuchIndex, 3)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(5).Value = 0
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(6).Value = 0
                ' Uses the z of the layer above, while Aktualisieren computes a top face as column
                ' 5 minus column 4 of the layer itself. Pressing Aktualisieren can therefore
                ' change this value when the two differ.
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(7).Value = Prog_Aufbau(SuchIndex - 1, 5)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(8).Value = "SoB"
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(4).Value = "Oberseite"
                Exit Sub
            End If
        End If

        Select Case Prog_SPN_index
            Case 1 : MessageBox.Show("Nachweispunkt nicht gefunden!")
            Case 2 : MessageBox.Show("Response point not found!")
        End Select

    End Sub
    ''' <summary>
    ''' In this form it is called only from QUADAVAN_Asphalt_Auswahl_NP_Standarduser; like FSS it sets
    ''' a top-face point with proof SoB.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_ToB()
        ' Matches the FSS method step by step except for the layer code it searches for.
        Dim i, SuchIndex, AnzBerPunkte As Int32, iSchicht, z_koord, x_koord, y_koord As Object, tmpBerechnungsebene As String


        If Prog_Tool_Status < 3 Then

            SuchIndex = 0
            For iSchicht = 1 To Prog_Aufbau(0, 0)
                ' Picks the lowest-index ToB layer.
                If Prog_Aufbau(iSchicht, 3) = "ToB" Then SuchIndex = iSchicht : Exit For
            Next
            If SuchIndex <> 0 Then
                'Anzahl der Nachweispunkte ab dem nächsten freien Platz in das Datagrid eintragen    

                AnzBerPunkte = NP_Num_BEPunkte.Value

                'Prüfen ob Punkt bereits festgelegt wurde 
                For i = 1 To AnzBerPunkte
                    x_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(5).Value)
                    y_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(6).Value)
                    z_koord = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value)
                    tmpBerechnungsebene = NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(2).Value
                    ' The duplicate test compares with column 5 of the layer above, as the FSS
                    ' method does.
                    If x_koord = 0 And y_koord = 0 AndAlso z_koord = Prog_Aufbau(SuchIndex - 1, 5) AndAlso tmpBerechnungsebene = Prog_Aufbau(SuchIndex, 2) Then
                        NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(0).Selected = True
                        Select Case Prog_SPN_index
                            Case 1 : MessageBox.Show("Nachweispunkt bereits vorhanden!")
                            Case 2 : MessageBox.Show("Response point already exists!")
                        End Select
                        Exit Sub
                    End If
                Next
                AnzBerPunkte += 1
                NP_Num_BEPunkte.Value = AnzBerPunkte
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(0).Value = AnzBerPunkte
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(1).Value = Str(SuchIndex)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(2).Value = Prog_Aufbau(SuchIndex, 2)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(3).Value = Prog_Aufbau(SuchIndex, 3)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(5).Value = 0
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(6).Value = 0
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(7).Value = Prog_Aufbau(SuchIndex - 1, 5)
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(8).Value = "SoB"
                NP_DataGrid_BE_Punkte.Rows(AnzBerPunkte - 1).Cells(4).Value = "Oberseite"
                Exit Sub
            End If
        End If

        Select Case Prog_SPN_index
            Case 1 : MessageBox.Show("Nachweispunkt nicht gefunden!")
            Case 2 : MessageBox.Show("Response point not found!")
        End Select

    End Sub

    ''' <summary>
    ''' Keeps the grid row count equal to the spin box value. Existing rows keep their contents when
    ''' the grid grows, and rows are dropped from the end when it shrinks.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_NP_aendern()
        Dim NachweisSchicht(1, 7), PrevSchicht(1, 7) As Object
        Dim AnzBerPunkte As Int32, AnzBerPunktetmp As Int32, i As Int32, j As Object

        'Ablaufbeschreibung
        ' Neue Anzahl an gewählten Berechnungsschichten einlesen

        AnzBerPunkte = NP_Num_BEPunkte.Value

        ' Tool status 3 allows a single point. Setting Value here raises ValueChanged again, and
        ' that nested call returns after resizing to 1.
        If Prog_Tool_Status = 3 AndAlso AnzBerPunkte > 1 Then
            NP_Num_BEPunkte.Value = 1
            AnzBerPunkte = 1
        End If

        ' The old row count tells which rows are new and still need their combo items.
        AnzBerPunktetmp = NP_DataGrid_BE_Punkte.RowCount

        ' Setting RowCount to a smaller number drops rows from the end, so the points entered last
        ' are lost.
        If AnzBerPunktetmp >= AnzBerPunkte Then
            'Berechnungstabelle auf neue Anzahl reduzieren
            NP_DataGrid_BE_Punkte.RowCount = AnzBerPunkte
        End If
        If AnzBerPunktetmp < AnzBerPunkte Then
            NP_DataGrid_BE_Punkte.RowCount = AnzBerPunkte
            ' Only new rows are set up, so edits in existing rows survive a resize.
            For i = (AnzBerPunktetmp + 1) To AnzBerPunkte

                CType(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(1), DataGridViewComboBoxCell).Items.Clear()
                For j = 1 To Prog_Aufbau(0, 0)
                    ' The items are built with Str, giving the leading space that the
                    ' Str(SuchIndex) values written by the add methods must match.
                    CType(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(1), DataGridViewComboBoxCell).Items.Add(Str(Prog_Aufbau(j, 1)))
                Next

                CType(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4), DataGridViewComboBoxCell).Items.Clear()
                CType(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Oberseite")
                CType(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4), DataGridViewComboBoxCell).Items.Add("Unterseite")
                ' New rows are numbered from 1 in column 0. Columns 2, 3 and 5 to 8 stay empty
                ' until a layer button or Aktualisieren fills them.
                NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(0).Value = i

            Next
        End If

    End Sub

    ''' <summary>
    ''' Rebuilds every row from its layer number in column 1. Material and code are copied from
    ''' Prog_Aufbau, z comes from the chosen face, and the proof type comes from the layer code.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_aktualisieren()
        Dim NachweisSchicht(1, 7), PrevSchicht(1, 7) As Object
        Dim z_NP As Double, i As Int32, Index As Int32, tmpSchichtBez As String

        tmpSchichtBez = ""

        'Zeile ändern Modul (Aktualisiert x,y,z Koordinate in Abhängigkeit der Index-Nr.  (0,0,1) festgelegt durch 1 als x- bzw.y-Koord.
        For i = 1 To NP_DataGrid_BE_Punkte.RowCount
            ' An empty or unparsable layer cell goes through Str2Val, and the result is used
            ' directly as an index into Prog_Aufbau.
            Index = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(1).Value)
            tmpSchichtBez = Prog_Aufbau(Index, 3)
            NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(2).Value = Prog_Aufbau(Index, 2)
            ' z_NP starts from the row's current z, so a row whose column 4 holds neither face
            ' keeps its z.
            NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(3).Value = Prog_Aufbau(Index, 3)
            ' For "Oberseite" the z value is column 5 minus column 4 of the layer itself. For
            ' example, with 12 and 4 the result is 8. For "Unterseite" it is column 5 alone.
            z_NP = Str2Val(NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value)

            'new 6.01
            If NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4).Value = "Oberseite" Then

                'Berechnungsebene=oben, Planum, HGT,FSS           !--> neu 6.01
                z_NP = Prog_Aufbau(Index, 5) - Prog_Aufbau(Index, 4)

                ' The last layer is a special case: its top face takes column 5 of the layer
                ' above, matching the Boden method.
                If Index = Prog_Aufbau(0, 0) Then z_NP = Prog_Aufbau(Index - 1, 5)

            End If

            'Wenn Unterseite ist, Berechnungsebene=unten (ohne Planum)       
            If NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(4).Value = "Unterseite" Then z_NP = Prog_Aufbau(Index, 5)
            'set value z_NP
            NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(7).Value = z_NP

            ' The codes ADS, ABS and ATS map to ASP, FSS and ToB map to SoB, Boden maps to Planum
            ' and HGT maps to HGT. Any other code leaves column 8 as it was.
            If tmpSchichtBez = "ADS" Or tmpSchichtBez = "ABS" Or tmpSchichtBez = "ATS" Then NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(8).Value = "ASP"
            If tmpSchichtBez = "FSS" Or tmpSchichtBez = "ToB" Then NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(8).Value = "SoB"
            If tmpSchichtBez = "Boden" Then NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(8).Value = "Planum"
            If tmpSchichtBez = "HGT" Then NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(8).Value = "HGT"


        Next

    End Sub

    ''' <summary>
    ''' Opens the layer picker for the selected row and, if a layer is chosen, rewrites that row's
    ''' layer, face and x/y, then recomputes it.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_Nachweispunkte_SubSModell_anzeigen()
        Dim ActRow, i, AnzSchichten As Int32, NachweisSchicht(,) As Object = New Object(1, 7) {}, Index As Int32, KennBezeichnung As String, F_NP_Auswahl As New F_RDO_Asphalt_NP_Modell_Auswahl_

        'First declare and initialize interior variables
        ActRow = 0
        ' Only a selected cell in column 0 counts. The first such row wins, and GoTo skips the
        ' "nothing selected" exit.
        For i = 1 To NP_DataGrid_BE_Punkte.RowCount
            'New 6.01
            If NP_DataGrid_BE_Punkte.Rows(i - 1).Cells(0).Selected = True Then
                ActRow = i
                GoTo label1
            End If
        Next
        ' The picker form was already created in the declaration, so it is disposed before
        ' leaving.
        If ActRow = 0 Then F_NP_Auswahl.Dispose() : Exit Sub

label1:
        ' Layer rows are copied only under tool status below 3. Otherwise AnzSchichten stays 0,
        ' and the picker opens with an empty table.
        If Prog_Tool_Status < 3 Then
            AnzSchichten = Prog_Aufbau(0, 0)
            ReDim NachweisSchicht(AnzSchichten, 7)

            For i = 1 To AnzSchichten
                Dim j As Int32
                For j = 1 To 7
                    NachweisSchicht(i, j) = Prog_Aufbau(i, j)
                Next j
            Next i

        End If


        ' The picker shows columns 1 to 5 of each layer, so the layer code lands in its column 2,
        ' which is then coloured.
        F_NP_Auswahl.NP_DataGridView_SubSchichten.RowCount = AnzSchichten
        For i = 1 To AnzSchichten
            Dim j As Int32
            For j = 1 To 5
                F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(j - 1).Value = NachweisSchicht(i, j)
            Next j
            'Gekennzeichnete Schichten farblich markieren
            If F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Value = "ADS" Then F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Style.BackColor = Color.LemonChiffon
            ' Each layer code gets its own background colour; ADS is coloured in the preceding
            ' line, and unknown codes stay uncoloured.
            If F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Value = "ABS" Then F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Style.BackColor = Color.Khaki
            If F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Value = "ATS" Then F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Style.BackColor = Color.DarkKhaki
            If F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Value = "ToB" Then F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Style.BackColor = Color.SaddleBrown
            If F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Value = "FSS" Then F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Style.BackColor = Color.Olive
            If F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Value = "HGT" Then F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Style.BackColor = Color.SeaGreen
            If F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Value = "Boden" Then F_NP_Auswahl.NP_DataGridView_SubSchichten.Rows(i - 1).Cells(2).Style.BackColor = Color.DarkOliveGreen
        Next

        'Variable auf 0 setzen (Abbruchbedingung, nach Anzeige des Fomrulars muss eine neue Eingabe getätigt werden
        Prog_Abfrage = 0

        ' The picker is modal. The code after it relies on Prog_Abfrage holding the chosen layer
        ' index, with 0 meaning nothing was chosen.
        F_NP_Auswahl.ShowDialog()
        F_NP_Auswahl.Dispose()
        'Variablen aus Unterformulardie update überprüfen
        If Prog_Abfrage <> 0 Then
            ' The index is used both for NachweisSchicht and for column 1 of the row, so it must
            ' be a valid layer row.
            Index = Prog_Abfrage
            KennBezeichnung = NachweisSchicht(Index, 3)
            Prog_Abfrage = 0
            ' Str keeps the leading-space format of the combo items.
            NP_DataGrid_BE_Punkte.Rows(ActRow - 1).Cells(1).Value = Str(Index)
            ' Layers coded ADS, ABS, ATS or HGT get a bottom face, and Boden, FSS or ToB get a top
            ' face, matching the add buttons. Any other code keeps the previous face.
            If KennBezeichnung = "ADS" Or KennBezeichnung = "ABS" Or KennBezeichnung = "ATS" Or KennBezeichnung = "HGT" Then
                NP_DataGrid_BE_Punkte.Rows(ActRow - 1).Cells(4).Value = "Unterseite"

            End If

            If KennBezeichnung = "Boden" Or KennBezeichnung = "FSS" Or KennBezeichnung = "ToB" Then
                NP_DataGrid_BE_Punkte.Rows(ActRow - 1).Cells(4).Value = "Oberseite"

            End If

            ' The chosen point is moved back to x = y = 0; z is recomputed by the call below.
            NP_DataGrid_BE_Punkte.Rows(ActRow - 1).Cells(5).Value = 0
            NP_DataGrid_BE_Punkte.Rows(ActRow - 1).Cells(6).Value = 0

            ' Recomputes every row, not only the edited one.
            QUADAVAN_Asphalt_Auswahl_Nachweispunkte_aktualisieren()
        End If

    End Sub

    ''' <summary>
    ''' Builds the default points when none exist yet: the ATS point always, and the HGT, ToB, FSS
    ''' and Boden points only under tool status 1, in that order, which fixes their order in the
    ''' grid.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Auswahl_NP_Standarduser()
        Dim i As Object
        'Checken welche Standardpunkte math. ermittelt werden können und entsprechendes Update durchführen

        'standard ASP:--------------------------------------------------------------------
        'ATS: 0,0,z_oben=0,z_unten=-Dicke
        If Prog_Aufbau(0, 0) = 0 Then Exit Sub
        ' Stored points are never overwritten; a non-zero count in Prog_BerPunkte(0, 0) skips all
        ' defaults.
        If Prog_BerPunkte(0, 0) > 0 Then Exit Sub


        'ATS: 0,0,z_oben=0,z_unten=-Dicke
        For i = 1 To Prog_Aufbau(0, 0)
            ' This loop runs over the same indices as the ATS method's search and only decides
            ' whether to call it; the called method repeats the search and adds at most one point.
            If Prog_Aufbau(Prog_Aufbau(0, 0) - i, 3) = "ATS" Then QUADAVAN_Asphalt_Auswahl_Nachweispunkte_ATS() : Exit For
        Next

        ' Under tool status 2 or 3 only the ATS default is created, matching the buttons enabled
        ' in Load.
        If Prog_Tool_Status = 1 Then

            'standard HGT----------------------------------------------------------------
            For i = 1 To Prog_Aufbau(0, 0)
                ' Exit For limits each layer kind to one call, even if several layers share the
                ' code.
                If Prog_Aufbau(i, 3) = "HGT" Then QUADAVAN_Asphalt_Auswahl_Nachweispunkte_HGT() : Exit For
            Next

            'ToB: 0,0, Oberseite mit Planum 
            For i = 1 To Prog_Aufbau(0, 0)
                ' This calls the ToB method, which has no button on this form and exists for these
                ' defaults.
                If Prog_Aufbau(i, 3) = "ToB" Then QUADAVAN_Asphalt_Auswahl_Nachweispunkte_ToB() : Exit For
            Next

            'standard FSS -------------------------------------------------------------------
            For i = 1 To Prog_Aufbau(0, 0)
                ' FSS and ToB points both get the proof type SoB, so a structure with both layers
                ' gets two SoB rows.
                If Prog_Aufbau(i, 3) = "FSS" Then QUADAVAN_Asphalt_Auswahl_Nachweispunkte_FSS() : Exit For
            Next

            'standard Boden(z_oben=0, z_unten=............
            If Prog_Aufbau(Prog_Aufbau(0, 0), 3) = "Boden" Then QUADAVAN_Asphalt_Auswahl_Nachweispunkte_Boden()
        End If
    End Sub

End Class
