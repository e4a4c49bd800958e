Imports AD_0
Imports AD_DatVerw
Imports SELMEVO
Imports QUADAVAN

''' <summary>
''' Fills the grids of F_PV_Main and deletes the folders behind their rows under Prog_Projekt_Pfad.
''' Texts follow Prog_SPN_index: 1 is German, 2 is English.
''' </summary>
Module PV_Verwaltung
    ''' <summary>
    ''' Modal: returns only after F_PV_Main is closed.
    ''' </summary>
    Public Sub PV_VW_starten()

        '**********************************************************************
        'sichtbar machen der Form

        F_PV_Main.ShowDialog()

    End Sub

    ''' <summary>
    ''' Rebuilds DataGrid_MDB from MDB_Auswahl_Erstellen. The array holds the count in (0, 0), and
    ''' from index 1 one entry per row: name in column 1, standard in column 2, type code in column
    ''' 3.
    ''' </summary>
    Public Sub PV_MDB_anzeigen()

        'Array für die MDB-Auswahl
        Dim DALRODOR_Selection_Array(1, 1) As Object
        Dim Anz_MDB As Integer
        'Defaultwerte für Löschoption entsprechend der Sprache einrichten
        Dim M_Del(2) As String
        ' Any Prog_SPN_index other than 1 or 2 leaves both labels Nothing, so the button cells
        ' stay blank.
        Select Case Prog_SPN_index
            Case 1
                M_Del(1) = "löschen"
                M_Del(2) = "-"
            Case 2
                M_Del(1) = "delete"
                M_Del(2) = "-"
        End Select

        'Material-Datenbank Auswahl; ergibt alle MDBs in Array
        '************************************************************************
        DALRODOR_DatV.MDB_Auswahl_Erstellen(DALRODOR_Selection_Array, Anz_MDB)


        'Ausgabe der MDB`s als Verwaltung mit Editieroptionen
        '**********************************************************************

        'Löschen der Anzeigeflächen
        F_PV_Main.DataGrid_MDB.RowCount = 0

        'Ausgabe MDB`s im DataGrid

        'Nur wenn anz_mdb <> 0
        If DALRODOR_Selection_Array(0, 0) <> 0 Then

            ' The grid was emptied just before, so these rows are new and carry no colours from an
            ' earlier call. Array row i goes to grid row i - 1, so array rows 1 to 3 fill grid
            ' rows 0 to 2.
            F_PV_Main.DataGrid_MDB.RowCount = DALRODOR_Selection_Array(0, 0)

            For i = 1 To DALRODOR_Selection_Array(0, 0) Step 1

                'MDB- Name
                F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(0).Value = DALRODOR_Selection_Array(i, 1)

                'Bildungsvorschrift für MDB
                F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(1).Value = DALRODOR_Selection_Array(i, 3)
                ' Only type codes 1 to 4 get a colour; any other code keeps the default
                ' background.
                Select Case DALRODOR_Selection_Array(i, 3)
                    Case 1
                        F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(1).Style.BackColor = Color.GreenYellow
                    Case 2
                        F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(1).Style.BackColor = Color.Beige
                    Case 3
                        F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(1).Style.BackColor = Color.SandyBrown
                    Case 4
                        F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(1).Style.BackColor = Color.LavenderBlush
                End Select

                'Ausrichtung (Art der Normung)
                F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(2).Value = DALRODOR_Selection_Array(i, 2)

                'Button löschen
                ' RDO Material kann man nicht löschen
                If DALRODOR_Selection_Array(i, 1) = "PMS" Or DALRODOR_Selection_Array(i, 1) = "RDO2017_Kali" Then
                    ' These two names must stay the same as the ones refused in PV_MDB_loeschen.
                    ' Here the button only shows "-"; the refusal itself happens there.
                    CType(F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(3), DataGridViewButtonCell).Value = M_Del(2)
                    CType(F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(3), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                Else
                    CType(F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(3), DataGridViewButtonCell).Value = M_Del(1)
                    CType(F_PV_Main.DataGrid_MDB.Rows(i - 1).Cells(3), DataGridViewButtonCell).Style.BackColor = Color.LightPink
                End If

            Next i

        End If

    End Sub

    ''' <summary>
    ''' After confirmation, removes the folder Material\&lt;name&gt; under Prog_Projekt_Pfad with
    ''' all its content. The two protected databases only get a notice.
    ''' </summary>
    Public Sub PV_MDB_loeschen(temp_MDB_Name As String)

        'Löschen einer MDB inkl. der verwendeten Zeitspeicherdateien
        '======================================================================

        'Variable für den Pfad der zu löschenden MDB
        Dim pfad_MDB_del As String

        'Form für Sicherheitsabfrage
        Dim F_AD_Hinweis As New F_AD_Hinweis_

        'Löschen der RDO-Materialdatei möglichst nicht !
        If temp_MDB_Name = "RDO2017_Kali" Or temp_MDB_Name = "PMS" Then

            ' This check blocks deletion of the protected databases whatever the grid cell shows.
            Select Case Prog_SPN_index
                Case 1
                    F_AD_Hinweis.TextBox.Text = "Die Materialdatenbank: " & temp_MDB_Name & " kann nicht gelöscht werden!"
                Case 2
                    F_AD_Hinweis.TextBox.Text = "The material database: " & temp_MDB_Name & " can not be deleted!"
            End Select

            F_AD_Hinweis.ShowDialog()

        Else

        'Vor Löschvorgang wird noch einmal ein Hinweis aufgerufen
            Select Case Prog_SPN_index
                Case 1
                    F_AD_Hinweis.TextBox.Text = "Soll die Materialdatenbank: " & temp_MDB_Name & " gelöscht werden?"
                Case 2
                    F_AD_Hinweis.TextBox.Text = "Delete the material database: " & temp_MDB_Name & " ?"
            End Select

            ' Reset first so that a 1 left by an earlier dialog cannot count as consent. Deletion
            ' runs only if the dialog leaves Prog_Abfrage at 1.
            Prog_Abfrage = 0
            F_AD_Hinweis.ShowDialog()

            ' Prog_Projekt_Pfad must end with a backslash: with "D:\Projekt\" and name "ABC" the
            ' path is "D:\Projekt\Material\ABC".
            If Prog_Abfrage = 1 Then
                'Zusammensetzen des Pfades zur zu löschenden MDB
                pfad_MDB_del = Prog_Projekt_Pfad & "Material\" & temp_MDB_Name

                'MDB am Speicherort löschen
                If System.IO.Directory.Exists(pfad_MDB_del) Then
                    ' Recursive, so every file and subfolder goes too. A folder that no longer
                    ' exists is skipped without error.
                    System.IO.Directory.Delete(pfad_MDB_del, True)
                End If
                ' Lets pending window messages be processed before returning.
                System.Windows.Forms.Application.DoEvents()

            End If

    End If

        F_AD_Hinweis.Dispose()

    End Sub

    ''' <summary>
    ''' Fills DataGrid_VA from SELMEVO_AWG_Auswahl_erstellen. Columns 2, 3 and 4 of each entry are
    ''' codes used directly as indices into the text arrays below.
    ''' </summary>
    Public Sub PV_VA_anzeigen()

        '--------------------------------------------------------------------------------------------------------------------
        'Variablen Deklaration
        '--------------------------------------------------------------------------------------------------------------------

        Dim VA_Selection_Array(1, 1) As Object

        'Textarrays bereitstellen
        'Arrays für mit Kurzbezeichnung
        Dim SV_Art_t(8) As String
        ' Index 0 of each text array is never filled, so code 0 shows an empty cell. A code above
        ' 8, 7 or 2 throws IndexOutOfRangeException.
        Dim SV_Modus_t(7) As String
        Dim Kennungen_t(2) As String
        Dim del_str_t(2) As String

        Dim VA_Anz As Integer = 0

        'Auswahl der vorhandenen Versuchsauswertungen
        AD_DatVerw.SELMEVO_DatV.SELMEVO_AWG_Auswahl_erstellen(VA_Selection_Array, VA_Anz)

        'Ausgabe der vorhandenen VA als Übersichtsliste mit Editiermöglichkeit
        '------------------------------------------------------------------------------------------------------------------

        If VA_Anz <= 0 Then

            'Textarrays sprachabhängig füllen
            Select Case Prog_SPN_index
                ' With codes 7, 6 and 2 an entry reads "Abkühlversuch", "kryog. Spannung",
                ' "prismatisch" here and "TSRST", "cryog. stress", "prismatic" in English.
                Case 1
                    SV_Art_t(1) = "Spaltzug-SV"
                    SV_Art_t(2) = "Zug-/Druck Uniaxial"
                    SV_Art_t(3) = "Zug-/Druck Triaxial"
                    SV_Art_t(4) = "zykl. S.-Verb."
                    SV_Art_t(5) = "DSV"
                    SV_Art_t(6) = "SEV"
                    SV_Art_t(7) = "Abkühlversuch"
                    SV_Art_t(8) = "4PB"
                    SV_Modus_t(1) = "Steifigkeit"
                    SV_Modus_t(2) = "Ermüdung (ER)"
                    SV_Modus_t(3) = "plastisch (MW)"
                    SV_Modus_t(4) = "plastisch (MIN)"
                    SV_Modus_t(5) = "Schersteifigkeit"
                    SV_Modus_t(6) = "kryog. Spannung"
                    SV_Modus_t(7) = "Zugfestigkeit"
                    Kennungen_t(1) = "zylindrisch"
                    Kennungen_t(2) = "prismatisch"

                    del_str_t(1) = "löschen"

                Case 2
                    SV_Art_t(1) = "ITT"
                    SV_Art_t(2) = "Uniaxial"
                    SV_Art_t(3) = "Triaxial"
                    SV_Art_t(4) = "zykl. SVerb."
                    ' "DSV", "SEV" and "4PB" are the same in both languages.
                    SV_Art_t(5) = "DSV"
                    SV_Art_t(6) = "SEV"
                    SV_Art_t(7) = "TSRST"
                    SV_Art_t(8) = "4PB"
                    SV_Modus_t(1) = "Stiffness"
                    SV_Modus_t(2) = "Fatigue (ER)"
                    SV_Modus_t(3) = "plastic (AV)"
                    SV_Modus_t(4) = "plastic (MIN)"
                    SV_Modus_t(5) = "Shearstiffness"
                    SV_Modus_t(6) = "cryog. stress"
                    SV_Modus_t(7) = "tensile strength"
                    Kennungen_t(1) = "cylindrical"
                    Kennungen_t(2) = "prismatic"

                    del_str_t(1) = "delete"
            End Select

            'Vorbereiten der Anzeigegitter
            '---------------------------------------------------------------
            'Anzahl der Spalten im Ergebnisgitter, in dem die Dateien angezeigt werden, einstellen

            F_PV_Main.DataGrid_VA.RowCount = VA_Selection_Array(0, 0)

            ' Rows come from VA_Selection_Array(0, 0), not from VA_Anz. Setting RowCount trims or
            ' extends the rows of an earlier call, and their cells are then overwritten.
            For i = 1 To VA_Selection_Array(0, 0) Step 1

                'Name der VA anzeigen
                F_PV_Main.DataGrid_VA.Rows(i - 1).Cells(0).Value = VA_Selection_Array(i, 1)

                'Der Methode entsprechende Bezeichnung aufrufen und einstellen
                F_PV_Main.DataGrid_VA.Rows(i - 1).Cells(1).Value = SV_Art_t(VA_Selection_Array(i, 2))

                'Berechnungsart
                F_PV_Main.DataGrid_VA.Rows(i - 1).Cells(2).Value = SV_Modus_t(VA_Selection_Array(i, 3))

                'Probenkennung
                F_PV_Main.DataGrid_VA.Rows(i - 1).Cells(3).Value = Kennungen_t(VA_Selection_Array(i, 4))

                'Löschebutton aufbringen
                F_PV_Main.DataGrid_VA.Rows(i - 1).Cells(4).Value = del_str_t(1)
                F_PV_Main.DataGrid_VA.Rows(i - 1).Cells(4).Style.BackColor = Color.LightPink


            Next i

        End If

    End Sub

    ''' <summary>
    ''' After confirmation, removes Versuche\&lt;name&gt; under Prog_Projekt_Pfad with all its
    ''' content. Test evaluations have no protected names.
    ''' </summary>
    Public Sub PV_VA_loeschen(temp_VA_Name As String)

        'Löschen einer VA inkl. der verwendeten Dateien
        '======================================================================

        'Variable für den Pfad der zu löschenden VA
        Dim pfad_VA_del As String

        'Form für Sicherheitsabfrage
        Dim F_AD_Hinweis As New F_AD_Hinweis_

        'Vor Löschvorgang wird noch einmal ein Hinweis aufgerufen

        Select Case Prog_SPN_index
            Case 1
                F_AD_Hinweis.TextBox.Text = "Soll die Versuchsauswertung: " & temp_VA_Name & " gelöscht werden?"
            Case 2
                F_AD_Hinweis.TextBox.Text = "Delete the test interpretation: " & temp_VA_Name & " ?"
        End Select

        ' As in PV_MDB_loeschen, the reset means only this dialog's answer of 1 leads to deletion.
        Prog_Abfrage = 0
        F_AD_Hinweis.ShowDialog()

        If Prog_Abfrage = 1 Then
            'Zusammensetzen des Pfades zur zu löschenden VA
            pfad_VA_del = Prog_Projekt_Pfad & "Versuche\" & temp_VA_Name

            'VA am Speicherort löschen
            If System.IO.Directory.Exists(pfad_VA_del) Then
                ' Recursive delete; a missing folder is skipped without error.
                System.IO.Directory.Delete(pfad_VA_del, True)
            End If
            System.Windows.Forms.Application.DoEvents()

        End If

        F_AD_Hinweis.Dispose()

    End Sub

    ''' <summary>
    ''' Fills DataGrid_RDO_RSO. Entry column 2 is RDO (1) or RSO (2), column 3 is deterministic (1)
    ''' or probabilistic (2), and column 4 is the method, where only 1 is handled.
    ''' </summary>
    Public Sub PV_RDO_RSO_anzeigen()

        'RDO_RSO_Auswahl Array soll von der Funktion RDO_RSO_Auswahl ermittelt werden
        Dim RDO_RSO_Selection_Array(1, 4) As Object

        'Vorbereitung der Anzeigen
        Dim RDO_RSO_Art(5) As String


        'Anzeigetexte abhängig von der Sprachversion mit Werten versehen
        Select Case Prog_SPN_index
            ' Index 3 is the button label and index 5 the probabilistic text; index 4 is not used
            ' in this method.
            Case 1
                RDO_RSO_Art(1) = "deterministisch"
                RDO_RSO_Art(2) = "Mehrschichtentheorie"
                RDO_RSO_Art(3) = "löschen"
                RDO_RSO_Art(4) = "öffnen"
                RDO_RSO_Art(5) = "probabilistisch"

            Case 2
                RDO_RSO_Art(1) = "deterministic"
                RDO_RSO_Art(2) = "Multi-Layer-Theory"
                RDO_RSO_Art(3) = "delete"
                RDO_RSO_Art(4) = "open"
                RDO_RSO_Art(5) = "probabilistic"
        End Select

        'Auswahl der vorhandenen RDO oder RSO
        'RDO_RSO_Auswahl(q,k)
        'q= 0: kein Item; q<>0: einmal vorhanden oder auch mehrfach vorhanden;
        'k= 0: RDO, ansonst RSO
        'String ausgegeben wird dabei der Knotenname aufgerufen von der XML-Datei

        AD_DatVerw.QUADAVAN_DV.RDO_RSO_Auswahl(RDO_RSO_Selection_Array)

        'setzen der Anzahl der RDO_RSO Formen Dateien im Anzeigegitter
        F_PV_Main.DataGrid_RDO_RSO.RowCount = RDO_RSO_Selection_Array(0, 0)

        'Alle im Tool vorhandenen RDO_RSO Dateien anzeigen
        '--------------------------------------------------------------------------

        For i = 1 To RDO_RSO_Selection_Array(0, 0) Step 1

            'Anzeigen des Namens der RDO_RSO Form im Datagrid
            F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(0).Value = RDO_RSO_Selection_Array(i, 1)
            F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(0).ReadOnly = True

            'Ermitteln der Art der RDO oder RSO
            'Bisher nur als ganz normaler RDO-ALT (1),
            'RSO Formen (2),
            'RDO version P(2)-Form (?).
            If RDO_RSO_Selection_Array(i, 2) = 1 Then
                'Eintragen der Zugehörigkeit in die liste
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(1).Value = "RDO Asphalt"
                'Farbe einstellen
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(1).Style.BackColor = Color.Yellow
                'sperren der Zelle
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(1).ReadOnly = True
            End If

            ' A code other than 1 or 2 leaves the cell blank and editable, since ReadOnly is set
            ' only inside these branches. "RDO Asphalt" and "RSO Asphalt" are not translated.
            If RDO_RSO_Selection_Array(i, 2) = 2 Then
                'Eintragen der Zugehörigkeit in die liste
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(1).Value = "RSO Asphalt"
                'Farbe einstellen
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(1).Style.BackColor = Color.Orange
                'sperren der Zelle
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(1).ReadOnly = True
            End If
            'Anzeigen des Art
            '1= deterministisch; 2= probabilistisch
            'Auch hier wieder die Unterschiede deutlich machen
            If RDO_RSO_Selection_Array(i, 3) = 1 Then
                'Eintragen der Art
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(2).Value = RDO_RSO_Art(1)
                'sperren der Zelle und Farbe einstellen
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(2).ReadOnly = True
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(2).Style.BackColor = Color.LightGreen
            End If

            If RDO_RSO_Selection_Array(i, 3) = 2 Then
                'Eintragen der Art
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(2).Value = RDO_RSO_Art(5)
                'sperren der Zelle und Farbe einstellen
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(2).ReadOnly = True
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(2).Style.BackColor = Color.LightBlue
            End If
            'Anzeigen der Berechnungsart
            '1= Mehrschichtentheorie
            If RDO_RSO_Selection_Array(i, 4) = 1 Then
                'Eintragen der Art
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(3).Value = RDO_RSO_Art(2)
                'sperren der Zelle
                F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(3).ReadOnly = True
            End If

            'Positionierung des Buttons, der das Löschen ermöglicht
            'Button nur anzeigen, nicht ausführen
            '-------------------------------------------------------------
            CType(F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(4), DataGridViewButtonCell).Value = RDO_RSO_Art(3)

            'Farbe einstellen
            CType(F_PV_Main.DataGrid_RDO_RSO.Rows(i - 1).Cells(4), DataGridViewButtonCell).Style.BackColor = Color.LightPink


        Next i

    End Sub

    ''' <summary>
    ''' Deletes one calculation folder after confirmation. temp_Nr is the 1-based entry number in
    ''' the list from RDO_RSO_Auswahl and must point to the same entry as temp_Dat_Name, so the list
    ''' must not have changed since the grid was filled.
    ''' </summary>
    Public Sub PV_RDO_RSO_loeschen(temp_Dat_Name As String, temp_Nr As Integer)

        'RDO_RSO_Auswahl Array soll von der Funktion RDO_RSO_Auswahl ermittelt werden
        Dim RDO_RSO_Selection_Array(1, 4) As Object

        'Variable für den Datei-Pfad der zu löschenden RDO
        Dim pfad_RDO_del As String

        'Form für Sicherheitsabfrage
        Dim F_AD_Hinweis As New F_AD_Hinweis_

        'Vor Löschvorgang wird noch einmal ein Hinweis aufgerufen

        Select Case Prog_SPN_index
            Case 1
                F_AD_Hinweis.TextBox.Text = "Soll die Berechnung: " & temp_Dat_Name & " gelöscht werden?"
            Case 2
                F_AD_Hinweis.TextBox.Text = "Delete the calculation file: " & temp_Dat_Name & " ?"
        End Select

        ' Reset before the dialog. The list is read again only after consent, so a cancel touches
        ' no files.
        Prog_Abfrage = 0
        F_AD_Hinweis.ShowDialog()

        If Prog_Abfrage = 1 Then

            'RDO_RSO_Auswahl(q,k)
            'q= 0: kein Item; q<>0: einmal vorhanden oder auch mehrfach vorhanden;
            'k= 0: RDO, ansonst RSO
            'String ausgegeben wird dabei der Knotenname aufgerufen von der XML-Datei

            AD_DatVerw.QUADAVAN_DV.RDO_RSO_Auswahl(RDO_RSO_Selection_Array)

            'Um den Dateinamen für die Löschbefehle zu erhalten
            'RDO_RSO_Selection_Array(temp_Nr, 3)=1 für "RDO"
            If RDO_RSO_Selection_Array(temp_Nr, 3) = 1 Then

                'Löschen der Konfigurationsdaten der RDO
                '--------------------------------------------------------------------

                'RDO Form löschen hier! Weil öfters aufgerufen (zwecks Zeit)
                'Zusammensetzen des Pfades zur zu löschenden RDO-Datei
                pfad_RDO_del = Prog_Projekt_Pfad & "RDO\" & temp_Dat_Name

                'RDO-Datei am Speicherort löschen
                If System.IO.Directory.Exists(pfad_RDO_del) Then

                    ' Code 1 in column 3 places the folder under RDO\. The delete is recursive,
                    ' and a missing folder is skipped.
                    System.IO.Directory.Delete(pfad_RDO_del, True)

                End If
                System.Windows.Forms.Application.DoEvents()

            End If

            'Löschen der Konfigurationsdaten der RSO
            'RDO_RSO_Selection_Array(temp_Nr, 3)=2 für "RSO"
            If RDO_RSO_Selection_Array(temp_Nr, 3) = 2 Then

                'Zusammensetzen des Pfades zur zu löschenden RDO-Datei
                pfad_RDO_del = Prog_Projekt_Pfad & "RDO-P\" & temp_Dat_Name

                'RDO-Datei am Speicherort löschen
                If System.IO.Directory.Exists(pfad_RDO_del) Then

                    ' Code 2 places it under RDO-P\. With any other code nothing is deleted.
                    System.IO.Directory.Delete(pfad_RDO_del, True)

                End If
                System.Windows.Forms.Application.DoEvents()

            End If

        End If

        F_AD_Hinweis.Dispose()

    End Sub

End Module
