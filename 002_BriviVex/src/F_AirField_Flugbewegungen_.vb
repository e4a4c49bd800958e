' Keeps the list of aircraft whose traffic data belongs to the current airfield, shown in
' DataGrid_Aircraft_Traffic with number, name, class and weight columns. Adding an aircraft
' fetches the airfield's aircraft list through AD_DatVerw.BriviVex_DatV and shows it in a
' selection dialog. After the user picks a row, the code loads that aircraft's data and appends a
' read-only row. Deleting rebuilds the grid without the first selected row. The shared
' Prog_Abfrage value carries the result of both the selection dialog and this form: it is reset
' before the dialog and set to 1 when the user accepts here.
Imports AD_0.Mod_0

Public Class F_AirField_Flugbewegungen_

    ''' <summary>
    ''' One tooltip instance serves both picture-box hover handlers; for them, index 2 gives English
    ''' and any other value gives German.
    ''' </summary>
    Private tt As New ToolTip

    Private Sub PicBox_AircraftNew_Mover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_AircraftNew.MouseHover
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Flugzeug hinzufügen", PicBox_AircraftNew)
            Case 2
                tt.Show("Add aircraft", PicBox_AircraftNew)
            Case Else
                tt.Show("Flugzeug hinzufügen", PicBox_AircraftNew)
        End Select
    End Sub
    Private Sub PicBox_AircraftDelete_Mover(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_AircraftDelete.MouseHover
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                tt.Show("Flugzeug löschen", PicBox_AircraftDelete)
            Case 2
                tt.Show("Delete aircraft", PicBox_AircraftDelete)
            Case Else
                tt.Show("Flugzeug löschen", PicBox_AircraftDelete)
        End Select
    End Sub

    ''' <summary>
    ''' Only index values 1 and 2 set a title; any other value keeps the form's existing title.
    ''' </summary>
    Private Sub F_AirField_Flugbewegungen__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Sprache *****************************************************
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                Me.Text = "ADtoPave - AirField - Flugbewegungsdaten"
            Case 2
                Me.Text = "ADtoPave - AirField - Traffic data"
        End Select

    End Sub

    ''' <summary>
    ''' Adds one aircraft: the dialog lists every aircraft of AirField_Name with its class colour
    ''' and a button labelled in the current language, and the chosen name is looked up and appended
    ''' unless the grid already has it.
    ''' </summary>
    Private Sub PicBox_AircraftNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_AircraftNew.Click

        ' Hinzufügen von Flugbewegungen ausgewähler Flugzeuge
        Dim ii As Integer
        Dim jj As Object
        Dim F_AirField_AirCraft_Auswahl As New F_AirField_AirCraft_Auswahl_   ' AirCraft_Klasse "H", "M" oder "L"

        Dim b3 As Color
        Dim TextStr As String
        Dim Anz_AirCraft As Integer
        ' The code reads FB_AirCraft with its count at (0,0) and entries from index 1, and reads
        ' FS_ID at (0,0,0) name, (0,0,1) class and (0,0,2) weight.
        Dim FS_ID(1, 1, 5), FB_AirCraft(1, 2) As Object

        b3 = New Color

        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1
                TextStr = "übernehmen"
            Case 2
                TextStr = "select"
        End Select

        AD_DatVerw.BriviVex_DatV.BriviVex_AirCraft_Auswahl(AD_0.Mod_8.AirField_Name, FB_AirCraft)    ' AirCraft_Name aus AirCraftListe
        ' A count of zero means the list is empty, so the method returns without showing a dialog.
        If FB_AirCraft(0, 0) = 0 Then    ' keine Daten in AIrCraftListe
            MessageBox.Show("Keine Flugzeugdaten vorhanden!")
            Exit Sub
        End If

        ' Grid rows are 0-based while list entries start at 1, hence jj - 1; for example, list
        ' entry 1 fills grid row 0.
        F_AirField_AirCraft_Auswahl.DataGrid_AirCraft.RowCount = FB_AirCraft(0, 0)
        For jj = 1 To FB_AirCraft(0, 0)
            F_AirField_AirCraft_Auswahl.DataGrid_AirCraft.Rows(jj - 1).Cells(0).Value = FB_AirCraft(jj, 1)  ' AirCraftname einblenden
            F_AirField_AirCraft_Auswahl.DataGrid_AirCraft.Rows(jj - 1).Cells(1).Value = FB_AirCraft(jj, 2)  ' AirCraft-Klasse einblenden
            b3 = Color.LightGray
            ' Class colours are pink for Heavy, cyan for Medium and green for Light, and any other
            ' text stays light gray; the traffic grid uses the same mapping below.
            If FB_AirCraft(jj, 2) = "Heavy (H)" Then
                b3 = Color.LightPink
            End If
            If FB_AirCraft(jj, 2) = "Medium (M)" Then
                b3 = Color.LightCyan
            End If
            If FB_AirCraft(jj, 2) = "Light (L)" Then
                b3 = Color.LimeGreen
            End If
            F_AirField_AirCraft_Auswahl.DataGrid_AirCraft.Rows(jj - 1).Cells(1).Style.BackColor = b3
            CType(F_AirField_AirCraft_Auswahl.DataGrid_AirCraft.Rows(jj - 1).Cells(2), DataGridViewButtonCell).Value = TextStr
        Next jj

        ' Reset before the modal dialog so that 0 afterwards means nothing was chosen; a nonzero
        ' value is read as the 1-based row picked, so 3 reads grid row 2.
        Prog_Abfrage = 0
        F_AirField_AirCraft_Auswahl.ShowDialog()
        If Prog_Abfrage = 0 Then F_AirField_AirCraft_Auswahl.Dispose() : Exit Sub
        ' Abfrage des gewählten Flugzeugs 
        TextStr = F_AirField_AirCraft_Auswahl.DataGrid_AirCraft.Rows(Prog_Abfrage - 1).Cells(0).Value
        ' An empty name cell ends the method without adding anything.
        If TextStr = "" Then F_AirField_AirCraft_Auswahl.Dispose() : Exit Sub
        F_AirField_AirCraft_Auswahl.Close()

        ' Vorhandensein des Flugzeugs in der Projektliste abfragen **********
        Anz_AirCraft = DataGrid_Aircraft_Traffic.RowCount
        ' Compares against column 1, the name column, so each aircraft type appears at most once
        ' in the traffic grid.
        If Anz_AirCraft > 0 Then
            For ii = 1 To Anz_AirCraft  'Schleife über Zeilen 
                If DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(1).Value = TextStr Then
                    MessageBox.Show("Flugzeugtyp bereits vorhanden")
                    Exit Sub
                End If
            Next ii
        End If

        ' Flugzeugdaten Übergabe an Projektdatei
        ii = 0  ' Rückgabefahnde
        ' ii goes in as 0 and serves as the return flag; a row is added only if it is still 0
        ' afterwards.
        AD_DatVerw.BriviVex_DatV.BriviVex_AirCraft_oeffnen(AD_0.Mod_8.AirField_Name, TextStr, FS_ID, ii)
        If ii = 0 Then
            Anz_AirCraft = Anz_AirCraft + 1
            DataGrid_Aircraft_Traffic.RowCount = Anz_AirCraft

            ' Column 0 holds the running number, equal to the new row count, so it is 4 when three
            ' rows existed before.
            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(0).Value = Anz_AirCraft             ' Aircraft Nummer
            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(0).ReadOnly = True
            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(0).Style.BackColor = Color.LightGray

            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(1).Value = FS_ID(0, 0, 0)           ' AircraftName 
            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(1).ReadOnly = True

            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(2).Value = FS_ID(0, 0, 1)           ' Aircraft Klasse 
            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(2).ReadOnly = True
            b3 = Color.LightGray
            If FS_ID(0, 0, 1) = "Heavy (H)" Then
                b3 = Color.LightPink
            End If
            If FS_ID(0, 0, 1) = "Medium (M)" Then
                b3 = Color.LightCyan
            End If
            If FS_ID(0, 0, 1) = "Light (L)" Then
                b3 = Color.LimeGreen
            End If
            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(2).Style.BackColor = b3

            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(3).Value = FS_ID(0, 0, 2)           ' AircraftGewicht 
            DataGrid_Aircraft_Traffic.Rows(Anz_AirCraft - 1).Cells(3).ReadOnly = True
        End If

    End Sub

    ''' <summary>
    ''' Removes the first row that has a selected cell, scanning rows top to bottom and columns left
    ''' to right; the remaining rows are copied out, and the grid is cleared and refilled in order.
    ''' </summary>
    Private Sub PicBox_AircraftDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PicBox_AircraftDelete.Click

        Dim Anz_Flugzeuge As Integer
        Dim ii As Integer
        Dim jj As Integer
        Dim Aktive_Zeile As Integer
        Dim Anz_Spalten As Integer
        Dim TabTemp(1, 1) As Object
        Dim index_aktiv As Integer
        Dim b3 As Color

        b3 = New Color

        ' Findung der selektierten Zellen ***********************************
        Anz_Flugzeuge = DataGrid_Aircraft_Traffic.RowCount
        Anz_Spalten = DataGrid_Aircraft_Traffic.ColumnCount
        For ii = 1 To Anz_Flugzeuge     'Schleife über Zeilen 
            For jj = 1 To Anz_Spalten   'Schleife über Spalten
                If DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(jj - 1).Selected = True Then
                    Aktive_Zeile = ii
                    Exit For
                End If
            Next jj
            ' Stops at the first row found; with no selection Aktive_Zeile stays 0, no row matches
            ' it, and every row is written back unchanged.
            If Aktive_Zeile <> 0 Then Exit For
        Next ii
        '***********************************************************************

        index_aktiv = 0
        ' Indices run from 1, so row 0 and column 0 of TabTemp stay unused; for example, with
        ' three rows and row 2 selected, TabTemp row 1 takes grid row 1, row 2 takes grid row 3,
        ' and index_aktiv ends at 2.
        ReDim TabTemp(Anz_Flugzeuge, Anz_Spalten)
        For ii = 1 To Anz_Flugzeuge          'Schleife über Zeilen 
            If ii <> Aktive_Zeile Then       'Zeile nicht löschen
                index_aktiv = index_aktiv + 1
                For jj = 1 To Anz_Spalten    'Schleife über Spalten
                    TabTemp(index_aktiv, jj) = DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(jj - 1).Value
                Next jj
            End If
        Next ii

        ' Clearing all rows first drops the old cell styles and read-only flags, so they and the
        ' class colours are set again below.
        DataGrid_Aircraft_Traffic.RowCount = 0
        DataGrid_Aircraft_Traffic.RowCount = index_aktiv
        For ii = 1 To index_aktiv
            For jj = 1 To Anz_Spalten
                DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(jj - 1).Value = TabTemp(ii, jj)
            Next jj
            ' The first four columns are locked again, matching the read-only cells set when
            ' adding, and column 0 gets back its gray background.
            For jj = 1 To 4
                DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(jj - 1).ReadOnly = True
            Next jj
            DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(0).Style.BackColor = Color.LightGray
            b3 = Color.LightGray
            If DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(2).Value = "Heavy (H)" Then
                b3 = Color.LightPink
            End If
            If DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(2).Value = "Medium (M)" Then
                b3 = Color.LightCyan
            End If
            If DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(2).Value = "Light (L)" Then
                b3 = Color.LimeGreen
            End If
            DataGrid_Aircraft_Traffic.Rows(ii - 1).Cells(2).Style.BackColor = b3
        Next ii

    End Sub

    ''' <summary>
    ''' Sets Prog_Abfrage to 1 and only hides the form, so the form instance and its grid remain
    ''' available to the code that showed it.
    ''' </summary>
    Private Sub Button_AircraftTraffic_uebernehmen_Click(sender As Object, e As EventArgs) Handles Button_AircraftTraffic_uebernehmen.Click
        Prog_Abfrage = 1
        Hide()

    End Sub
End Class
