Imports System.IO
Imports AD_0

''' <summary>
''' PMS batch: one input row per network section (PMS\name\name.PMD), the calculation of all
''' sections (RSO det or prob, or RDO cross-section) and one result row per section (name.PMA).
''' </summary>
Public Class F_PMS_Asphalt_main_

    ''' <summary>
    ''' Header texts for input columns 1..12. Their order matches the column numbers the calculation
    ''' reads, e.g. 4 = zone, 5 = DTV(SV), 11 = load class.
    ''' </summary>
    Private ReadOnly PMS_Spalten_Ein() As String = {"ID Nr", "GK Hochwert", "GK Rechtswert", "KIST-Zone", "DTV(SV)", "Zunahme SV", "f1", "f2", "f3", "fA",
                                                    "Belastungsklasse", "Anz. Schichten"}
    ''' <summary>
    ''' Header texts for PMS_AusDaten columns 1..10 in fill order. The error flag in column 11 has
    ''' no header and falls outside a 10-column grid.
    ''' </summary>
    Private ReadOnly PMS_Spalten_Erg() As String = {"ID Nr", "Schicht-Nr. NP", "Nachweis", "ND [Jahre]", "Erm.-Status", "Baujahr", "Jahr Zustandserf.",
                                                    "RND [Jahre]", "KIST-Zone", "AF"}

    Private Sub F_PMS_Asphalt_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' 54 input columns: 12 head fields, 12 layers (name, thickness, year built), NP layer,
        ' year of the condition survey, a manual AF and the lateral distribution of the
        ' cross-section method (class width, standard deviation, lower probability).
        DataGrid_EinDaten_PMS.ColumnCount = 54
        ' Columns 13..48 cycle through name, thickness and year built per layer. Example: i = 17
        ' gives (17 - 13) Mod 3 = 1 → "Dicke [mm] " and 4 \ 3 + 1 = 2, so the header is "Dicke
        ' [mm] 2". Values of i from 49 to 51 match neither branch; those columns are labelled
        ' below.
        For i = 1 To 51
            If i <= 12 Then
                DataGrid_EinDaten_PMS.Columns(i - 1).HeaderText = PMS_Spalten_Ein(i - 1)
            ElseIf i <= 48 Then
                DataGrid_EinDaten_PMS.Columns(i - 1).HeaderText = {"Schicht ", "Dicke [mm] ", "Baujahr "}((i - 13) Mod 3) & ((i - 13) \ 3 + 1)
            End If
        Next
        DataGrid_EinDaten_PMS.Columns(48).HeaderText = "Schicht-Nr. NP"
        DataGrid_EinDaten_PMS.Columns(49).HeaderText = "Jahr Zustandserf."
        DataGrid_EinDaten_PMS.Columns(50).HeaderText = "AF"
        DataGrid_EinDaten_PMS.Columns(51).HeaderText = "QV Klassenbreite [cm]"
        DataGrid_EinDaten_PMS.Columns(52).HeaderText = "QV Standardabw. [cm]"
        DataGrid_EinDaten_PMS.Columns(53).HeaderText = "QV Unterschreitungswahr."
        ' Starts with the 10-column result layout until a file with method 3 is created or opened.
        PMS_Ergebnisspalten(10)
        PMS_Name = ""
        Main_txt_Proj_akt.Text = "-keine PMS Datei geladen-"
    End Sub

    ''' <summary>
    ''' Clears all result rows. Only the first ten columns get header text; the extra columns of the
    ''' 52-column cross-section layout keep their default headers.
    ''' </summary>
    Private Sub PMS_Ergebnisspalten(ByVal temp_Anzahl As Integer)
        DataGrid_ErgDaten_PMS.RowCount = 0
        DataGrid_ErgDaten_PMS.ColumnCount = temp_Anzahl
        For i = 1 To Math.Min(temp_Anzahl, 10)
            DataGrid_ErgDaten_PMS.Columns(i - 1).HeaderText = PMS_Spalten_Erg(i - 1)
        Next
    End Sub

    Private Sub PMS_Verfahren_anzeigen()
        Dim temp_Text As String = ""
        Select Case Prog_Ber_Methode(0)
            Case 1 : temp_Text = "RDO (Dimensionierung)"
            Case 2 : temp_Text = "RSO (Substanzbewertung)"
            Case 3 : temp_Text = "RDO (Querschnitt)"
        End Select
        ' The procedure suffix is shown only for method 2, where procedure 2 means probabilistic
        ' and any other value deterministic.
        If Prog_Ber_Methode(0) = 2 Then temp_Text &= If(Prog_Ber_Methode(1) = 2, ", probabilistisch", ", deterministisch")
        Main_txt_Verfahren.Text = temp_Text
        Main_txt_MDB.Text = Prog_Para_RDO_RSO(8)
        Main_txt_Proj_akt.Text = PMS_Name
    End Sub

    ''' <summary>
    ''' Grid → PMS_EinDaten (rows with an ID only).
    ''' </summary>
    Private Sub PMS_EinDaten_uebernehmen()
        ' Works in two passes. The first counts rows with a non-empty ID to size PMS_EinDaten, and
        ' the second copies them. Rows without an ID and the new-row placeholder are dropped, so
        ' array row numbers can differ from grid row numbers.
        Dim n As Integer = 0
        For Each temp_Zeile As DataGridViewRow In DataGrid_EinDaten_PMS.Rows
            If Not temp_Zeile.IsNewRow AndAlso CStr(temp_Zeile.Cells(0).Value) <> "" Then n += 1
        Next
        ReDim PMS_EinDaten(n, 54)
        PMS_EinDaten(0, 0) = n
        n = 0
        For Each temp_Zeile As DataGridViewRow In DataGrid_EinDaten_PMS.Rows
            If Not temp_Zeile.IsNewRow AndAlso CStr(temp_Zeile.Cells(0).Value) <> "" Then
                n += 1
                For j = 1 To 54
                    Dim temp_Wert As Object = temp_Zeile.Cells(j - 1).Value
                    ' Layer names and the KIST zone are text, every other field a number.
                    If j = 4 Or (j >= 13 And j <= 48 And (j - 13) Mod 3 = 0) Then
                        PMS_EinDaten(n, j) = CStr(temp_Wert)
                    Else
                        PMS_EinDaten(n, j) = Str2Val(temp_Wert)
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Rebuilds the grid from PMS_EinDaten, mapping array columns 1..54 to cells 0..53.
    ''' </summary>
    Private Sub PMS_EinDaten_anzeigen()
        DataGrid_EinDaten_PMS.Rows.Clear()
        For i = 1 To PMS_EinDaten(0, 0)
            Dim temp_Werte(53) As Object
            For j = 1 To 54
                temp_Werte(j - 1) = PMS_EinDaten(i, j)
            Next
            DataGrid_EinDaten_PMS.Rows.Add(temp_Werte)
        Next
    End Sub

    ''' <summary>
    ''' New PMS file: name, calculation method, procedure and material database from
    ''' F_RDO_RSO_Datei_neu_ (tool status 19), then the folder PMS\name\ and its .PMS/.PMD.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click
        Dim F_Neu As New AD_DatVerw.F_RDO_RSO_Datei_neu_
        Dim temp_Error As Integer = 0

        ' Only a value of 1 after the dialog continues; any other value leaves the current file
        ' and settings unchanged.
        Prog_Abfrage = 0
        F_Neu.ShowDialog()
        If Prog_Abfrage <> 1 Then Exit Sub
        PMS_Name = F_Neu.TextBox_Name.Text
        ' Combo indices are zero-based, while Prog_Ber_Methode stores one-based values.
        Prog_Ber_Methode(0) = F_Neu.ComboBox_Ber_nach.SelectedIndex + 1
        Prog_Ber_Methode(1) = F_Neu.ComboBox_Verf.SelectedIndex + 1
        Prog_Ber_Methode(2) = F_Neu.ComboBox_BerMethode.SelectedIndex + 1
        Prog_Para_RDO_RSO(8) = CType(F_Neu.ComboBox_Mat.SelectedItem, String)
        F_Neu.Close()

        Directory.CreateDirectory(Prog_Projekt_Pfad & "PMS\" & PMS_Name & "\")
        ' The grid is cleared before being taken over, so the new .PMD is written with zero
        ' sections.
        DataGrid_EinDaten_PMS.Rows.Clear()
        ' The cross-section method (3) gets 52 result columns; the other methods get 10.
        PMS_Ergebnisspalten(If(Prog_Ber_Methode(0) = 3, 52, 10))
        PMS_EinDaten_uebernehmen()
        AD_DatVerw.QUADAVAN_DV.PMS_txt_schreiben(PMS_Name, Prog_Ber_Methode, Prog_Para_RDO_RSO, temp_Error)
        AD_DatVerw.QUADAVAN_DV.PMS_EinDaten_speichern(PMS_Name, PMS_EinDaten)
        PMS_Verfahren_anzeigen()
    End Sub

    ''' <summary>
    ''' Opens a PMS file from PMS\: settings (.PMS), input rows (.PMD) and, if calculated, results (.PMA).
    ''' </summary>
    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click
        Dim F_Auswahl As New F_PMS_Datei_oeffnen_
        Dim temp_Error As Integer = 0
        Dim temp_Verf As Integer
        Dim i As Integer = 0

        ' Creating the PMS folder first ensures GetDirectories has a folder to list in a new
        ' project.
        Directory.CreateDirectory(Prog_Projekt_Pfad & "PMS\")
        For Each temp_Ordner As String In Directory.GetDirectories(Prog_Projekt_Pfad & "PMS\")
            ' Each .PMD in any subfolder becomes one selectable row, named without its
            ' four-character extension.
            For Each temp_Datei As FileInfo In New DirectoryInfo(temp_Ordner).GetFiles("*.PMD")
                i += 1
                F_Auswahl.DataGrid_Datei.RowCount = i
                F_Auswahl.DataGrid_Datei.Rows(i - 1).Cells(0).Value = Mid(temp_Datei.Name, 1, Len(temp_Datei.Name) - 4)
                F_Auswahl.DataGrid_Datei.Rows(i - 1).Cells(2).Value = "öffnen"
            Next
        Next
        If i = 0 Then
            MessageBox.Show("Keine PMS Datei vorhanden!")
            Exit Sub
        End If
        ' A value still negative after the dialog means cancel; otherwise it is used as the row
        ' index of the chosen file.
        Prog_Abfrage = -1
        F_Auswahl.ShowDialog()
        If Prog_Abfrage < 0 Then Exit Sub
        PMS_Name = F_Auswahl.DataGrid_Datei.Rows(Prog_Abfrage).Cells(0).Value
        F_Auswahl.Close()

        AD_DatVerw.QUADAVAN_DV.PMS_txt_einlesen(PMS_Name, Prog_Ber_Methode, Prog_Para_RDO_RSO, temp_Error)
        ' An error from reading the settings is discarded. Only a failed input-data read aborts
        ' the opening and clears PMS_Name.
        temp_Error = 0
        AD_DatVerw.QUADAVAN_DV.PMS_EinDaten_einlesen(PMS_Name, PMS_EinDaten, temp_Error)
        If temp_Error > 0 Then
            PMS_Name = ""
            Exit Sub
        End If
        PMS_EinDaten_anzeigen()
        PMS_Ergebnisspalten(If(Prog_Ber_Methode(0) = 3, 52, 10))
        ' Results are loaded only when a .PMA exists. The reader is chosen by method because
        ' cross-section result rows are wider.
        If File.Exists(Prog_Projekt_Pfad & "PMS\" & PMS_Name & "\" & PMS_Name & ".PMA") Then
            If Prog_Ber_Methode(0) = 3 Then
                AD_DatVerw.QUADAVAN_DV.PMS_AusDaten_RDO_Q_einlesen(PMS_Name, PMS_AusDaten, temp_Error, temp_Verf)
            Else
                AD_DatVerw.QUADAVAN_DV.PMS_AusDaten_einlesen(PMS_Name, PMS_AusDaten, temp_Error, temp_Verf)
            End If
            If temp_Error = 0 Then
                DataGrid_ErgDaten_PMS.RowCount = PMS_AusDaten(0, 0)
                For m = 1 To PMS_AusDaten(0, 0)
                    ' Copies as many columns as the grid has (10 or 52) from PMS_AusDaten columns
                    ' 1..n.
                    For f = 1 To DataGrid_ErgDaten_PMS.ColumnCount
                        DataGrid_ErgDaten_PMS.Rows(m - 1).Cells(f - 1).Value = PMS_AusDaten(m, f)
                    Next
                Next
            End If
        End If
        PMS_Verfahren_anzeigen()
    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click
        Dim temp_Error As Integer = 0
        ' Without a created or opened file, error 210 is raised and nothing is written.
        If PMS_Name = "" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        PMS_EinDaten_uebernehmen()
        AD_DatVerw.QUADAVAN_DV.PMS_txt_schreiben(PMS_Name, Prog_Ber_Methode, Prog_Para_RDO_RSO, temp_Error)
        AD_DatVerw.QUADAVAN_DV.PMS_EinDaten_speichern(PMS_Name, PMS_EinDaten)
        MessageBox.Show("Daten gespeichert!")
    End Sub

    Private Sub BerechnungDurchführenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BerechnungDurchführenToolStripMenuItem.Click
        Dim temp_Error As Integer = 0
        If PMS_Name = "" Then
            AD_Error.E_RDO_RSO.E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If
        ' The grid is taken over and saved first, so the calculation reads the current input. The
        ' result grid is then emptied with the method's column count before
        ' AD_PMS_Berechnungen_start runs.
        PMS_EinDaten_uebernehmen()
        AD_DatVerw.QUADAVAN_DV.PMS_EinDaten_speichern(PMS_Name, PMS_EinDaten)
        PMS_Ergebnisspalten(If(Prog_Ber_Methode(0) = 3, 52, 10))
        AD_PMS_Berechnungen_start(temp_Error, Me)
    End Sub

End Class
