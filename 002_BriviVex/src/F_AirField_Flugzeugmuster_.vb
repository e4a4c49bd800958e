' Provides a Windows Forms aircraft manager for the current airfield (AirField_Name). It lists
' stored aircraft, shows the chosen one's data, and builds a new aircraft in three locked steps:
' general data, then landing-gear configuration, then per-wheel data. Each step's button validates
' its grid, makes it read-only and unlocks the next grid. On save, the grids are packed into a
' three-dimensional array that uses the same layout the display routine reads back. Tooltip and
' title language follow the shared Prog_SPN_index, and the shared Prog_Abfrage flag carries dialog
' and save results.
Imports AD_0.Mod_0
Imports AD_0.Mod_8
Imports AD_DatVerw.BriviVex_DatV

Public Class F_AirField_Flugzeugmuster_

    ''' <summary>
    ''' One tooltip instance is shared by all four icon hover handlers, so each Show replaces the
    ''' previous tip.
    ''' </summary>
    Dim tt As New ToolTip

    ''' <summary>
    ''' Each hover handler picks its text by Prog_SPN_index: 1 gives German, 2 gives English, and
    ''' any other value falls back to German.
    ''' </summary>
    Private Sub PicBox_AircraftEdit_Mover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_AircraftEdit.MouseHover

        Select Case Prog_SPN_index

            Case 1
                tt.Show("Flugzeug bearbeiten", PicBox_AircraftEdit)

            Case 2
                tt.Show("Edit aircraft", PicBox_AircraftEdit)

            Case Else
                tt.Show("Flugzeug bearbeiten", PicBox_AircraftEdit)

        End Select


    End Sub

    Private Sub PicBox_AircraftNew_Mover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_AircraftNew.MouseHover

        Select Case Prog_SPN_index

            Case 1
                tt.Show("Flugzeug hinzufügen", PicBox_AircraftNew)

            Case 2
                tt.Show("Add aircraft", PicBox_AircraftNew)

            Case Else
                tt.Show("Flugzeug hinzufügen", PicBox_AircraftNew)

        End Select

    End Sub

    Private Sub PicBox_AircraftDelete_Mover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_AircraftDelete.MouseHover

        Select Case Prog_SPN_index

            Case 1
                tt.Show("Flugzeug löschen", PicBox_AircraftDelete)

            Case 2
                tt.Show("Delete aircraft", PicBox_AircraftDelete)

            Case Else
                tt.Show("Flugzeug löschen", PicBox_AircraftDelete)

        End Select

    End Sub

    Private Sub PicBox_AircraftCopy_Mover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_AircraftCopy.MouseHover

        Select Case Prog_SPN_index

            Case 1
                tt.Show("Flugzeug kopieren", PicBox_AircraftCopy)

            Case 2
                tt.Show("Copy aircraft", PicBox_AircraftCopy)

            Case Else
                tt.Show("Flugzeug kopieren", PicBox_AircraftCopy)

        End Select

    End Sub

    Private Sub F_AirField_Flugzeugmuster__Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Declared small on purpose; the selection routine fills it with the count in (0,0) and
        ' aircraft names in (i,1).
        Dim AirCraft_Auswahl(1, 2) As Object

        ' Without a Case Else, any index other than 1 or 2 keeps the title set in the designer.
        Select Case Prog_SPN_index

            Case 1
                Me.Text = "ADtoPave - Aircraft Manager"

            Case 2
                Me.Text = "ADtoPave - Aircraft manager"

        End Select

        BriviVex_AirCraft_Auswahl(AirField_Name, AirCraft_Auswahl)

        ComboBox_AircraftName.Items.Clear()

        ' With a count of 0 the loop body never runs and the list stays empty.
        For i = 1 To AirCraft_Auswahl(0, 0)
            ComboBox_AircraftName.Items.Add(AirCraft_Auswahl(i, 1))
        Next

        ' No aircraft is loaded on open, because the selection handler ignores index -1.
        ComboBox_AircraftName.SelectedIndex = -1

        ' Only the selection of an aircraft or a new entry fills the grids; all editing starts
        ' locked.
        Button_AllgFlugzDaten_uebernehmen.Enabled = False
        Button_FahrwerksKonfig_uebernehmen.Enabled = False

        DataGridView_AllgFlugzDaten.ReadOnly = True
        DataGrid_FahrwerksBel.ReadOnly = True
        DataGrid_FahrwerksKonfig.ReadOnly = True

        Button_Speichern.Enabled = False

    End Sub

    Private Sub PicBox_AircraftNew_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_AircraftNew.Click

        Aircraft_anlegen()

    End Sub

    Private Sub ComboBox_AircraftName_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_AircraftName.SelectedIndexChanged

        If ComboBox_AircraftName.SelectedIndex <> -1 Then AirCraft_Daten_darstellen()

    End Sub

    Private Sub Aircraft_anlegen()

        Dim F_AirField_Bezeichnung As New F_AirField_Bezeichnung_

        Dim Aircraft_Bezeichnung As String
        Dim AnzElem As Integer
        ' The flag is reset before the dialog, so only a nonzero value after ShowDialog returns
        ' counts as confirmation; a cancelled dialog leaves 0 and nothing is created.
        Prog_Abfrage = 0
        F_AirField_Bezeichnung.ShowDialog()
        If Prog_Abfrage = 0 Then Exit Sub
        Aircraft_Bezeichnung = F_AirField_Bezeichnung.TextBox1.Text
        F_AirField_Bezeichnung.Close()

        AnzElem = ComboBox_AircraftName.Items.Count

        If AnzElem > 0 Then

            For i = 1 To AnzElem
                ' Items are compared by their ToString text, so a name equal to any listed entry
                ' is rejected before any grid is touched.
                If Aircraft_Bezeichnung = ComboBox_AircraftName.Items.Item(i - 1).ToString Then
                    MessageBox.Show("Flugzeugbezeichnung bereits vorhanden!")

                    Exit Sub
                End If
            Next

        End If

        ' Grids are emptied before the name is added and selected, because selecting raises
        ' SelectedIndexChanged and runs AirCraft_Daten_darstellen.
        DataGridView_AllgFlugzDaten.RowCount = 0
        DataGridView_AllgFlugzDaten.ReadOnly = False
        DataGridView_ACR.RowCount = 0
        DataGrid_FahrwerksKonfig.RowCount = 0
        DataGrid_FahrwerksBel.RowCount = 0
        Button_AllgFlugzDaten_uebernehmen.Enabled = True
        ComboBox_AircraftName.Items.Add(Aircraft_Bezeichnung)
        ' This selection calls the display routine for a name that may have no stored data; if the
        ' open call reports failure, that routine returns early and the rows set below stay as
        ' entered here.
        ComboBox_AircraftName.SelectedItem = Aircraft_Bezeichnung
        DataGridView_AllgFlugzDaten.RowCount = 1
        DataGridView_AllgFlugzDaten.Rows(0).Cells(0).Value = Aircraft_Bezeichnung
        DataGridView_ACR.RowCount = 1

    End Sub

    Private Sub Button_AllgFlugzDaten_uebernehmen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_AllgFlugzDaten_uebernehmen.Click

        Dim AnzFahrwerke As Integer

        ' Comparing an Object with Nothing in VB treats Nothing as the default of the other
        ' operand, so a cell holding 0 or an empty string is rejected as missing too.
        If DataGridView_AllgFlugzDaten.Rows(0).Cells(1).Value = Nothing Then
            MessageBox.Show("Bitte WTC Auswahl prüfen!")
            Exit Sub
        End If

        If DataGridView_AllgFlugzDaten.Rows(0).Cells(2).Value = Nothing Then
            MessageBox.Show("Bitte Gesamtgewicht prüfen!")
            Exit Sub
        End If

        If DataGridView_AllgFlugzDaten.Rows(0).Cells(3).Value = Nothing Then
            MessageBox.Show("Bitte Anzahl Fahrwerke prüfen!")
            Exit Sub
        End If

        AnzFahrwerke = DataGridView_AllgFlugzDaten.Rows(0).Cells(3).Value
        DataGridView_AllgFlugzDaten.ReadOnly = True
        Button_FahrwerksKonfig_uebernehmen.Enabled = True
        Button_AllgFlugzDaten_uebernehmen.Enabled = False
        DataGrid_FahrwerksKonfig.ReadOnly = False
        ' The gear grid gets one row per gear. Column 0 is pre-numbered 1..n, and the user fills
        ' in the name, axles and wheels.
        DataGrid_FahrwerksKonfig.RowCount = AnzFahrwerke

        For i = 1 To AnzFahrwerke
            DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(0).Value = i
        Next

    End Sub

    Private Sub Button_FahrwerksKonfig_uebernehmen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_FahrwerksKonfig_uebernehmen.Click

        Dim AnzFahrwerke As Integer
        Dim AnzAchsen As Integer
        Dim AnzRad As Integer
        Dim AnzRadGesamt As Integer

        AnzFahrwerke = DataGrid_FahrwerksKonfig.RowCount

        For i = 1 To AnzFahrwerke
            ' Each column is checked over all rows before the next column, so the first message
            ' names the first missing column rather than the first incomplete row.
            If DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(1).Value = Nothing Then
                MessageBox.Show("Bitte Bezeichnung Fahrwerk prüfen!")
                Exit Sub
            End If
        Next

        For i = 1 To AnzFahrwerke
            If DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(2).Value = Nothing Then
                MessageBox.Show("Bitte Anzahl Achsen prüfen!")
                Exit Sub
            End If
        Next

        For i = 1 To AnzFahrwerke
            If DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(3).Value = Nothing Then
                MessageBox.Show("Bitte Anzahl Räder prüfen!")
                Exit Sub
            End If
        Next

        DataGrid_FahrwerksKonfig.ReadOnly = True
        Button_FahrwerksKonfig_uebernehmen.Enabled = False
        Button_Speichern.Enabled = True

        DataGrid_FahrwerksBel.ReadOnly = False

        AnzRadGesamt = 0
        AnzRad = 0

        For j = 1 To AnzFahrwerke

            ' Reads column 3, the per-gear wheel count validated above, and sums it to size the
            ' wheel grid.
            AnzAchsen = DataGrid_FahrwerksKonfig.Rows(j - 1).Cells(3).Value

            AnzRadGesamt = AnzRadGesamt + AnzAchsen

            ' The grid grows cumulatively before each gear's rows are written. Example: wheel
            ' counts 2 and 4 give 2 rows, then 6 rows; rows 0–1 belong to gear 1 (wheels 1,2) and
            ' rows 2–5 to gear 2 (wheels 1–4).
            DataGrid_FahrwerksBel.RowCount = AnzRadGesamt

            For i = 1 To AnzAchsen

                AnzRad = AnzRad + 1

                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(0).Value = DataGrid_FahrwerksKonfig.Rows(j - 1).Cells(0).Value
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(1).Value = DataGrid_FahrwerksKonfig.Rows(j - 1).Cells(1).Value
                ' Column 2 is always set to 1, and column 3 numbers the wheel within its gear.
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(2).Value = 1
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(3).Value = i

            Next

        Next

    End Sub

    Private Sub Button_Abbrechen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Abbrechen.Click

        Me.Close()

    End Sub

    Private Sub Button_Speichern_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Speichern.Click

        Dim AnzFahrwerk As Integer
        Dim AnzAchsenMax As Integer
        Dim AnzRadMax As Integer
        Dim AircraftDaten(1, 1, 1) As Object
        Dim RadZaehler As Integer
        Dim AnzRad As Integer

        ' Every wheel row needs x-coordinate, contact area and contact stress; columns 0–3 were
        ' generated and are not checked.
        For i = 1 To DataGrid_FahrwerksBel.RowCount

            If DataGrid_FahrwerksBel.Rows(i - 1).Cells(4).Value = Nothing Then
                MessageBox.Show("Bitte x-Koordinate prüfen!")
                Exit Sub
            End If

            If DataGrid_FahrwerksBel.Rows(i - 1).Cells(5).Value = Nothing Then
                MessageBox.Show("Bitte Aufstandsfläche prüfen!")
                Exit Sub
            End If

            If DataGrid_FahrwerksBel.Rows(i - 1).Cells(6).Value = Nothing Then
                MessageBox.Show("Bitte Kontaktspannung prüfen!")
                Exit Sub
            End If

        Next

        AnzFahrwerk = DataGrid_FahrwerksKonfig.RowCount

        ' AnzAchsenMax and AnzRadMax start at the Integer default 0, so the maxima are at least 0.
        ' Example: axle counts 2 and 3 give 3.
        For i = 1 To AnzFahrwerk
            If CInt(DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(2).Value) > AnzAchsenMax Then AnzAchsenMax = DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(2).Value
        Next

        For i = 1 To AnzFahrwerk
            If CInt(DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(3).Value) > AnzRadMax Then AnzRadMax = DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(3).Value
        Next

        ' ReDim without Preserve discards the placeholder. Example: two gears with at most 4
        ' wheels give bounds (2,4,9), so slot 0 on each axis is free for headers.
        ReDim AircraftDaten(AnzFahrwerk, AnzRadMax, 9)

        ' Slot (0,0,*) holds the header: name, WTC, total weight, gear count, maximum axles and
        ' maximum wheels, then the four ACR cells at 6–9.
        AircraftDaten(0, 0, 0) = DataGridView_AllgFlugzDaten.Rows(0).Cells(0).Value
        AircraftDaten(0, 0, 1) = DataGridView_AllgFlugzDaten.Rows(0).Cells(1).Value
        AircraftDaten(0, 0, 2) = DataGridView_AllgFlugzDaten.Rows(0).Cells(2).Value
        AircraftDaten(0, 0, 3) = AnzFahrwerk
        AircraftDaten(0, 0, 4) = AnzAchsenMax
        AircraftDaten(0, 0, 5) = AnzRadMax

        AircraftDaten(0, 0, 6) = DataGridView_ACR.Rows(0).Cells(0).Value
        AircraftDaten(0, 0, 7) = DataGridView_ACR.Rows(0).Cells(1).Value
        AircraftDaten(0, 0, 8) = DataGridView_ACR.Rows(0).Cells(2).Value
        AircraftDaten(0, 0, 9) = DataGridView_ACR.Rows(0).Cells(3).Value

        ' RadZaehler walks the wheel grid in the same gear-then-wheel order in which it was built,
        ' so the rows must not be reordered between the steps.
        RadZaehler = 0

        For k = 1 To AnzFahrwerk
            ' Per gear, (k,0,0..2) holds name, axle count and wheel count, and (k,i,1..3) holds
            ' each wheel's values as Double; index 0 of each wheel slot stays empty.
            AircraftDaten(k, 0, 0) = DataGrid_FahrwerksKonfig.Rows(k - 1).Cells(1).Value
            AircraftDaten(k, 0, 1) = CInt(DataGrid_FahrwerksKonfig.Rows(k - 1).Cells(2).Value)
            AnzRad = DataGrid_FahrwerksKonfig.Rows(k - 1).Cells(3).Value
            AircraftDaten(k, 0, 2) = CInt(DataGrid_FahrwerksKonfig.Rows(k - 1).Cells(3).Value)
            For i = 1 To AnzRad
                RadZaehler = RadZaehler + 1
                AircraftDaten(k, i, 1) = CDbl(DataGrid_FahrwerksBel.Rows(RadZaehler - 1).Cells(4).Value)
                AircraftDaten(k, i, 2) = CDbl(DataGrid_FahrwerksBel.Rows(RadZaehler - 1).Cells(5).Value)
                AircraftDaten(k, i, 3) = CDbl(DataGrid_FahrwerksBel.Rows(RadZaehler - 1).Cells(6).Value)
            Next
        Next

        ' The packed array is also kept in the shared AirField_AirCraft_Daten before it is handed
        ' to the save routine.
        AirField_AirCraft_Daten = AircraftDaten

        Dim Abfrage As Integer

        Abfrage = 0

        Call BriviVex_AirCraft_speichern(AirField_Name, AirField_AirCraft_Daten, Abfrage)

        ' A result of 1 means the save failed; the form stays open with its data so the user can
        ' retry.
        If Abfrage = 1 Then
            MessageBox.Show("Fehler beim Speichern der Flugzeugdaten!")
            Exit Sub
        End If

        ' Prog_Abfrage is set to 1 only after a successful save, just before the form closes.
        Prog_Abfrage = 1

        Me.Close()

    End Sub

    Private Sub AirCraft_Daten_darstellen()

        Dim Name As String
        Dim AircraftDaten(1, 1, 5) As Object
        Dim Aircraft_Daten_Abfrage As Integer

        Name = ComboBox_AircraftName.SelectedItem

        Aircraft_Daten_Abfrage = 0
        ' Any nonzero result ends the routine, leaving the grids as they were; the array layout
        ' read here is the one Button_Speichern_Click writes.
        BriviVex_AirCraft_oeffnen(AirField_Name, Name, AircraftDaten, Aircraft_Daten_Abfrage)
        If Aircraft_Daten_Abfrage Then Exit Sub

        ' Displaying only fills values; ReadOnly flags and button states are left unchanged.
        DataGridView_AllgFlugzDaten.RowCount = 1

        DataGridView_AllgFlugzDaten.Rows(0).Cells(0).Value = AircraftDaten(0, 0, 0)
        DataGridView_AllgFlugzDaten.Rows(0).Cells(1).Value = AircraftDaten(0, 0, 1)
        DataGridView_AllgFlugzDaten.Rows(0).Cells(2).Value = AircraftDaten(0, 0, 2)
        DataGridView_AllgFlugzDaten.Rows(0).Cells(3).Value = AircraftDaten(0, 0, 3).ToString

        DataGridView_ACR.RowCount = 1

        DataGridView_ACR.Rows(0).Cells(0).Value = AircraftDaten(0, 0, 6)
        DataGridView_ACR.Rows(0).Cells(1).Value = AircraftDaten(0, 0, 7)
        DataGridView_ACR.Rows(0).Cells(2).Value = AircraftDaten(0, 0, 8)
        DataGridView_ACR.Rows(0).Cells(3).Value = AircraftDaten(0, 0, 9)


        DataGrid_FahrwerksKonfig.RowCount = AircraftDaten(0, 0, 3)

        For i = 1 To AircraftDaten(0, 0, 3)
            DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(0).Value = i
            DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(1).Value = AircraftDaten(i, 0, 0)
            DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(2).Value = AircraftDaten(i, 0, 1).ToString
            DataGrid_FahrwerksKonfig.Rows(i - 1).Cells(3).Value = AircraftDaten(i, 0, 2).ToString
        Next

        Dim AnzAchsen As Integer
        Dim AnzRadGes As Integer
        Dim AnzRad As Integer

        AnzAchsen = 0
        AnzRad = 0

        ' The wheel grid is rebuilt exactly as in the gear-configuration step, using the stored
        ' wheel count per gear, and then the saved wheel values are added in columns 4–6.
        For j = 1 To AircraftDaten(0, 0, 3)

            AnzRadGes = AircraftDaten(j, 0, 2)

            AnzAchsen = AnzAchsen + AnzRadGes

            DataGrid_FahrwerksBel.RowCount = AnzAchsen

            For i = 1 To AnzRadGes

                AnzRad = AnzRad + 1

                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(0).Value = DataGrid_FahrwerksKonfig.Rows(j - 1).Cells(0).Value
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(1).Value = DataGrid_FahrwerksKonfig.Rows(j - 1).Cells(1).Value
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(2).Value = 1
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(3).Value = i
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(4).Value = AircraftDaten(j, i, 1)
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(5).Value = AircraftDaten(j, i, 2)
                DataGrid_FahrwerksBel.Rows(AnzRad - 1).Cells(6).Value = AircraftDaten(j, i, 3)

            Next

        Next

    End Sub


End Class
