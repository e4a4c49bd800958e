' Drives the PMS workflow. It opens the PMS main dialog, and it saves and reopens named PMS
' projects as subfolders of "PMS\" under Prog_Projekt_Pfad. It turns PMS layer rows into the
' layer, point and month arrays the calculation reads, and it starts deterministic or
' probabilistic runs on a background thread while the UI thread polls progress. State is shared
' through module-level globals such as PMS_Name, PMS_EinDaten, PMS_AusDaten, the MDB_Daten_*
' arrays and the Prog_Para_* arrays. Callers reset Prog_Abfrage before each ShowDialog and read it
' afterwards as the dialog's answer. A run needs PMS_EinDaten filled, the material database opened
' and the ALK/TOF distributions read, all done in AD_PMS_Berechnungen_start, before the worker
' routine starts.
Imports AD_0
Imports QUADAVAN
Imports AD_KuV
Imports AD_DatVerw

Module AD_PMS_main
    Public Sub AD_PMS_laden()
        ' Clearing the project name makes the next AD_PMS_Datei_speichern treat the data as a new
        ' project and ask for a name.
        Mod_1.PMS_Name = ""

        ' The input grid is emptied before the modal main form opens, so no rows from an earlier
        ' session remain visible.
        F_PMS_Main.DataGrid_EinDaten_PMS.RowCount = 0

        F_PMS_Main.ShowDialog()

    End Sub


    ''' <summary>
    ''' Speichern der PMS Eingabedaten
    ''' </summary>
    Public Sub AD_PMS_Datei_speichern(temp_index As Integer, ByRef temp_Error As Integer)

        ' A temp_index of 1 means "save as new project"; any other value saves into the project
        ' named by PMS_Name.
        Dim temp_Projekt_Name As String
        Dim temp_Projekt_Pfad As String
        Dim temp_Projekt_Datei As String

        ' The confirmation form is created fresh on each call, so its text box starts empty before
        ' the overwrite message is built.
        Dim F_AD_Hinweis As New F_AD_Hinweis_

        ' With no open project every call becomes a save-as-new; temp_index is ByVal, so the
        ' caller's variable keeps its value.
        If PMS_Name = "" Then temp_index = 1

        ' The path is built by plain concatenation, so Prog_Projekt_Pfad must end with a directory
        ' separator for "PMS\" to become a subfolder.
        temp_Projekt_Pfad = Prog_Projekt_Pfad & "PMS\"

        If temp_index = 1 Then       '=neue Projekt

            temp_Projekt_Name = ""
            'Frage nach Name des neuen Projektes
            Prog_Abfrage = 0
            ' Only an answer of exactly 1 continues; closing the dialog any other way leaves
            ' Prog_Abfrage at 0 and nothing is saved.
            F_PMS_neu.ShowDialog()
            If Prog_Abfrage <> 1 Then Exit Sub

            ' The typed name is used unchanged as the folder name. An empty name makes
            ' temp_Projekt_Datei equal the PMS folder itself, which exists, so the overwrite
            ' prompt appears.
            temp_Projekt_Name = F_PMS_neu.TextBox1.Text

            'Prüfen ob Ordner existiert
            If IO.Directory.Exists(temp_Projekt_Pfad) = True Then
                temp_Projekt_Datei = temp_Projekt_Pfad & temp_Projekt_Name
                ' For an existing project folder the user must confirm overwriting. Cancelling
                ' exits before PMS_Name changes, so the previous project stays current.
                If IO.Directory.Exists(temp_Projekt_Datei) = True Then
                    'Projekt existiert bereits
                    F_AD_Hinweis.TextBox.Text = "PMS Datei: " & temp_Projekt_Name & " existiert bereits! " & ControlChars.NewLine
                    F_AD_Hinweis.TextBox.Text = F_AD_Hinweis.TextBox.Text & "Mit OK werden alle Daten überschrieben!"

                    Prog_Abfrage = 0
                    F_AD_Hinweis.ShowDialog()
                    If Prog_Abfrage <> 1 Then Exit Sub
                Else
                    'Projektordner anlegen
                    IO.Directory.CreateDirectory(temp_Projekt_Datei)
                End If
            Else
                'Projektordner anlegen
                IO.Directory.CreateDirectory(temp_Projekt_Pfad)
                temp_Projekt_Datei = temp_Projekt_Pfad & temp_Projekt_Name
                IO.Directory.CreateDirectory(temp_Projekt_Datei)
            End If

            ' PMS_Name is set only after the folder exists or overwriting was confirmed. Later
            ' saves write straight to this project without asking again.
            PMS_Name = temp_Projekt_Name

        End If

        'Speichern der Daten in Projekt Datei
        QUADAVAN_DV.PMS_EinDaten_speichern(PMS_Name, PMS_EinDaten)

        ' The current-project label is refreshed on every save, including saves into an already
        ' open project.
        F_PMS_Main.Main_txt_Proj_akt.Text = PMS_Name

    End Sub



    ''' <summary>
    ''' laden gespeicherter PMS Projekt
    ''' </summary>
    Public Sub AD_PMS_Datei_oeffnen(ByRef temp_Error As Integer)

        Dim temp_Projekt_Pfad As String
        Dim temp_Projekt_Datei(1) As String
        Dim temp_Projekt_Name As String
        Dim Lenght As Integer
        Dim i As Integer = 0

        ' The PMS folder is created if missing, so the following GetDirectories call finds an
        ' empty folder instead of a missing path.
        temp_Projekt_Pfad = Prog_Projekt_Pfad & "PMS\"
        If IO.Directory.Exists(temp_Projekt_Pfad) = False Then IO.Directory.CreateDirectory(temp_Projekt_Pfad)

        'Datei Grid befüllen
        temp_Projekt_Datei = IO.Directory.GetDirectories(temp_Projekt_Pfad)
        Dim Dir As New System.IO.DirectoryInfo(temp_Projekt_Pfad)
        Dim Dateien As System.IO.FileInfo() = Dir.GetFiles("*.PMD")

        ' The check counts project subfolders, not .PMD files. A folder without .PMD files passes
        ' the check but adds no row. Prog_SPN_index selects the German (1) or English (2) message;
        ' other values show nothing but still return error 1.
        If temp_Projekt_Datei.Count < 1 Then
            Select Case Prog_SPN_index
                Case 1
                    MessageBox.Show("Keine PMS Datei vorhanden!")
                Case 2
                    MessageBox.Show("No existing PMS file!")
            End Select
            temp_Error = 1
            Exit Sub
        End If

        ' Receives the model number stored with the results; it is used only if the results load
        ' without error.
        Dim temp_Modell As Integer

        ' Every .PMD file in every project subfolder becomes one grid row. The counter i runs on
        ' across folders, so row i-1 holds the i-th file found overall.
        For Each Datei_0 In temp_Projekt_Datei

            Dim Dir_0 As New System.IO.DirectoryInfo(Datei_0)
            Dim Dateien_0 As System.IO.FileInfo() = Dir_0.GetFiles("*.PMD")

            For Each Datei In Dateien_0

                Lenght = Len(Datei.Name)
                ' The last four characters are cut off to get the project name, e.g. "Strasse.PMD"
                ' (11 characters) keeps Mid(…,1,7) = "Strasse".
                temp_Projekt_Name = Mid(Datei.Name, 1, Lenght - 4)

                i += 1
                F_PMS_Datei_oeffnen.DataGrid_Datei.RowCount = i
                F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Value = temp_Projekt_Name
                F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).ReadOnly = True

                ' The row of the currently open project gets a salmon "geöffnet" button and a
                ' selected name cell. Every other row gets a gray "öffnen" button, and the button
                ' cells are deselected.
                If PMS_Name = temp_Projekt_Name Then
                    CType(F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2), DataGridViewButtonCell).Value = "geöffnet"
                    CType(F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                    F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(0).Selected = True
                    F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Selected = False
                Else
                    CType(F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2), DataGridViewButtonCell).Value = "öffnen"
                    CType(F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2), DataGridViewButtonCell).Style.BackColor = Color.LightGray
                    F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(i - 1).Cells(2).Selected = False
                End If

            Next

        Next Datei_0

        ' -1 marks "nothing chosen". After the dialog closes, any other value is taken as the
        ' zero-based grid row of the chosen project.
        Prog_Abfrage = -1
        F_PMS_Datei_oeffnen.ShowDialog()
        If Prog_Abfrage = -1 Then
            temp_Error = 1
            Exit Sub
        Else
            ' The project name is read back from the grid's name cell of that row, i.e. the file
            ' name without ".PMD".
            temp_Projekt_Name = F_PMS_Datei_oeffnen.DataGrid_Datei.Rows(Prog_Abfrage).Cells(0).Value
            F_PMS_Datei_oeffnen.Close()
        End If

        ' PMS_Name is set before loading because the loaders receive it as the project to read. If
        ' the input data fail to load, it is reset to "" so the next save asks for a new name.
        PMS_Name = temp_Projekt_Name
        temp_Error = 0         '0= Datei erfolgreich geöffnet
        'Datei lesen
        QUADAVAN_DV.PMS_EinDaten_einlesen(PMS_Name, PMS_EinDaten, temp_Error)
        If temp_Error = 0 Then
            F_PMS_Main.Main_txt_Proj_akt.Text = PMS_Name
            temp_Error = 0
            ' Results are read only after the inputs loaded without error. Only when they also
            ' load is Prog_Ber_Methode(1) replaced by the stored model, which later selects the
            ' deterministic or probabilistic branch; a failed result load still keeps the project
            ' open.
            QUADAVAN_DV.PMS_AusDaten_einlesen(PMS_Name, PMS_AusDaten, temp_Error, temp_Modell)
            If temp_Error = 0 Then
                Prog_Ber_Methode(1) = temp_Modell
            End If
        Else
            PMS_Name = ""
        End If

    End Sub


    ''' <summary>
    ''' Funktion zur Erstellung des Aufbaus aus PMS Daten
    ''' </summary>
    Sub AD_PMS_EinDaten_KAufbau(temp_PMS_Aufbau() As Object, ByRef temp_Dat_KAufbau() As Object)

        ' The output has 37 slots: slot 0 holds the layer count, and layer k uses slots (k-1)*3+1
        ' for the code, +2 for the thickness times ten and +3 for the condition. With 12 layers at
        ' most, slot 36 is the last one used.
        temp_Dat_KAufbau = New Object(36) {}

        Dim temp_subsch As String
        Dim temp_Wert_d As Double
        Dim temp_Wert_i As Integer

        Dim temp_index As Integer = 0
        Dim temp_i As Integer = 1
        Do
            ' Input layer k uses four slots starting at (k-1)*4+1: name, thickness, condition and
            ' class. For example, layer 2 reads slots 5 to 8 and writes slots 4 to 6. Reading
            ' stops at the first empty name or after 12 layers, so the input array needs at least
            ' 49 elements.
            temp_subsch = temp_PMS_Aufbau((temp_i - 1) * 4 + 1)
            If temp_subsch = "" Then Exit Do

            'Mächtigkeit
            temp_Wert_d = Func_2.Str2Val(temp_PMS_Aufbau((temp_i - 1) * 4 + 2))
            ' Str2Val only tests whether the thickness is positive; the raw entry is what gets
            ' converted. The value times ten is rounded by CInt with banker's rounding, e.g. 4.5
            ' gives 45 and 0.25 gives 2. Both branches advance temp_index, so output layer k
            ' always matches input layer k.
            If temp_Wert_d > 0 Then
                temp_Wert_d = temp_PMS_Aufbau((temp_i - 1) * 4 + 2)
                temp_index += 1
                temp_Dat_KAufbau((temp_index - 1) * 3 + 2) = CInt(temp_Wert_d * 10)
            Else
                temp_index += 1
                temp_Dat_KAufbau((temp_index - 1) * 3 + 2) = 0
            End If

            'Kennung
            temp_subsch = temp_PMS_Aufbau((temp_i - 1) * 4 + 1)
            ' An empty class entry defaults to 1; any other entry is converted to Integer on
            ' assignment.
            If temp_PMS_Aufbau((temp_i - 1) * 4 + 4) = "" Then temp_Wert_i = 1 Else temp_Wert_i = temp_PMS_Aufbau((temp_i - 1) * 4 + 4)

            temp_Dat_KAufbau((temp_index - 1) * 3 + 1) = AD_PMS_Kennung(temp_subsch, temp_Wert_i)

            'Zustand
            temp_Wert_i = Func_2.Str2Val(temp_PMS_Aufbau((temp_i - 1) * 4 + 3))
            ' The Str2Val result is rounded when assigned to the Integer, so a parsed value of 0.5
            ' or less counts as not positive and stores 0. A positive value stores CInt of the raw
            ' entry.
            If temp_Wert_i > 0 Then
                temp_Dat_KAufbau((temp_index - 1) * 3 + 3) = CInt(temp_PMS_Aufbau((temp_i - 1) * 4 + 3))
            Else
                temp_Dat_KAufbau((temp_index - 1) * 3 + 3) = 0
            End If

            'Zeiger 1. Zeile der Dat_Aufbau um i erhöhen
            temp_i += 1

        Loop While temp_i <= 12

        'Anzahl aktive Ausführung in 1. Zeile, 0. Spalte des Dat_Aufbau eintragen
        temp_Dat_KAufbau(0) = temp_index

    End Sub


    ''' <summary>
    ''' zur Bestimmung der Kennung des Bauweisenelementes aus dem Text der PMS - Bauweise
    ''' </summary>
    Public Function AD_PMS_Kennung(PMS_Bez As String, temp_Kl As Integer) As String

        ' A name that matches none of the lists below returns "". The codes in the lists are all
        ' different, so at most one If block assigns a value.
        Dim temp_Kennung As String = ""

        If PMS_Bez = "DB" Or _
            PMS_Bez = "AB" Or _
            PMS_Bez = "GA" Or _
            PMS_Bez = "SMA" Or _
            PMS_Bez = "ABR" Or _
            PMS_Bez = "UAB" Then

            ' Classes 1 to 3 map to their own code; any other class, including 0 or negative
            ' values, falls back to class 1.
            Select Case temp_Kl
                Case 1 : temp_Kennung = "ADS_1"
                Case 2 : temp_Kennung = "ADS_2"
                Case 3 : temp_Kennung = "ADS_3"
                Case Else : temp_Kennung = "ADS_1"
            End Select

        End If

        If PMS_Bez = "ABB" Or _
            PMS_Bez = "ARB" Then

            Select Case temp_Kl
                Case 1 : temp_Kennung = "ABS_1"
                Case 2 : temp_Kennung = "ABS_2"
                Case 3 : temp_Kennung = "ABS_3"
                Case Else : temp_Kennung = "ABS_1"
            End Select

        End If

        If PMS_Bez = "TDS" Or _
            PMS_Bez = "BGK" Or _
            PMS_Bez = "BRK" Then

            ' This group accepts classes 1 to 9 and falls back to class 1 for anything else.
            Select Case temp_Kl
                Case 1 : temp_Kennung = "ATS_1"
                Case 2 : temp_Kennung = "ATS_2"
                Case 3 : temp_Kennung = "ATS_3"
                Case 4 : temp_Kennung = "ATS_4"
                Case 5 : temp_Kennung = "ATS_5"
                Case 6 : temp_Kennung = "ATS_6"
                Case 7 : temp_Kennung = "ATS_7"
                Case 8 : temp_Kennung = "ATS_8"
                Case 9 : temp_Kennung = "ATS_9"
                Case Else : temp_Kennung = "ATS_1"
            End Select

        End If

        If PMS_Bez = "HGK" Or _
            PMS_Bez = "HRK" Or _
            PMS_Bez = "UZB" Then

            ' From here on, each matching name maps to one fixed code, and the class argument is
            ' ignored.
            temp_Kennung = "HGT"

        End If

        If PMS_Bez = "UMK" Then
            temp_Kennung = "TS_1000"
        End If

        If PMS_Bez = "UPF" Then
            temp_Kennung = "TS_400"
        End If

        If PMS_Bez = "VFS" Then
            temp_Kennung = "VFS"
        End If

        If PMS_Bez = "GBS" Or _
            PMS_Bez = "AFS" Then

            temp_Kennung = "STS_150"

        End If

        If PMS_Bez = "KIG" Or _
            PMS_Bez = "KIS" Then

            temp_Kennung = "KTS_150"

        End If

        If PMS_Bez = "PKL" Or _
            PMS_Bez = "GSB" Then

            temp_Kennung = "ToB_150"

        End If

        If PMS_Bez = "URC" Then
            temp_Kennung = "ToB_120"
        End If


        If PMS_Bez = "FGB" Or _
            PMS_Bez = "FKI" Or _
            PMS_Bez = "FRC" Then

            temp_Kennung = "FSS_120"

        End If

        If PMS_Bez = "UNF" Then
            temp_Kennung = "Boden_15"
        End If

        If PMS_Bez = "UFS" Then
            temp_Kennung = "Boden_45"
        End If

        If PMS_Bez = "UVF" Then
            temp_Kennung = "Boden_80"
        End If

        Return temp_Kennung

    End Function

    ''' <summary>
    ''' Start aller PMS Berechnungen
    ''' </summary>
    Public Sub AD_PMS_Berechnungen_start(ByRef temp_Error As Integer)

        ' Without input rows nothing is calculated, and temp_Error keeps whatever value the caller
        ' passed.
        If F_PMS_Main.DataGrid_EinDaten_PMS.RowCount = 0 Then Exit Sub
        ' Moving the current cell to the first cell ends any edit still open in the input grid
        ' before the data are used.
        F_PMS_Main.DataGrid_EinDaten_PMS.CurrentCell = F_PMS_Main.DataGrid_EinDaten_PMS.Rows(0).Cells(0)

        Dim temp_MDB_Name As String
        Dim temp_RDO_Verfahren As Integer

        Prog_Abfrage = 0
        F_RDO_RSO_Datei_neu.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        End If

        temp_MDB_Name = F_RDO_RSO_Datei_neu.ComboBox_Mat.SelectedItem
        ' SelectedIndex is zero-based, so the first method entry becomes 1, which runs the
        ' deterministic branch below, and the second becomes 2, which runs the probabilistic
        ' branch.
        temp_RDO_Verfahren = F_RDO_RSO_Datei_neu.ComboBox_Verf.SelectedIndex + 1
        F_RDO_RSO_Datei_neu.Close()

        temp_Error = 0
        ' The material database fills the MDB_Daten_* arrays; AD_PMS_Berechnung_KAufbau later
        ' looks up layer types in MDB_Daten_Steif. MDB_Name is updated only when the open
        ' succeeds.
        DALRODOR_DatV.MDB_oeffnen(1, temp_MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, temp_Error)
        If temp_Error <> 0 Then Exit Sub
        MDB_Name = temp_MDB_Name

        ' The distributions are read before the ALK list is built; the loop below treats
        ' H_ALK(0,0,0) as the entry count and H_ALK(j,0,0) as the j-th name.
        AD_KuV_main.KuV_Verteilung_ALK_einlesen()
        AD_KuV_main.KuV_Verteilung_TOF_einlesen()

        'ALK einlesen
        F_PMS_ALK_Auswahl.ComboBox_ALK.Items.Clear()
        For j = 1 To H_ALK(0, 0, 0)
            F_PMS_ALK_Auswahl.ComboBox_ALK.Items.Add(H_ALK(j, 0, 0))
        Next

        Prog_Abfrage = 0
        F_PMS_ALK_Auswahl.ShowDialog()
        If Prog_Abfrage <> 1 Then
            temp_Error = 1
            Exit Sub
        Else
            ' Slot 5 keeps the chosen ALK name and slot 6 its one-based position in the list.
            Prog_Para_BerOpt(5) = F_PMS_ALK_Auswahl.ComboBox_ALK.SelectedItem
            Prog_Para_BerOpt(6) = F_PMS_ALK_Auswahl.ComboBox_ALK.SelectedIndex + 1
        End If
        F_PMS_ALK_Auswahl.Close()

        'Temporäre Festlegung
        Prog_Ber_Methode(0) = 2            'Bew.(1=DET; 2=PROB)
        ' The method chosen in the dialog replaces any model value loaded by AD_PMS_Datei_oeffnen.
        Prog_Ber_Methode(1) = temp_RDO_Verfahren
        Prog_Ber_Methode(2) = 1

        ' These fixed settings overwrite whatever the shared parameter arrays held before, on
        ' every run started here.
        Prog_Para_KontaktSp(1) = 1      'Kontaktraum einschalten
        Prog_Para_KontaktSp(2) = 150    'Kontaktraummächtigkeit

        Prog_Modell_Para_SubSchichten(1) = 10
        Prog_Modell_Para_SubSchichten(2) = 10
        Prog_Modell_Para_SubSchichten(3) = 20
        Prog_Modell_Para_SubSchichten(4) = 0
        Prog_Modell_Para_SubSchichten(5) = 0
        Prog_Modell_Para_SubSchichten(6) = 0

        Prog_Para_BerOpt(1) = 2
        ' A value of 1 in slot 2 is the condition under which AD_PMS_ncT_Zuordnung builds its
        ' month table, and that routine reads slot 4 as its H_T_ncT index.
        Prog_Para_BerOpt(2) = 1

        Prog_Para_BerOpt(3) = Nothing
        Prog_Para_BerOpt(4) = Nothing

        Prog_Para_BerOpt(7) = 0
        Prog_Para_BerOpt(8) = 10
        Prog_Para_BerOpt(9) = 1
        Prog_Para_BerOpt(10) = 0
        Prog_Para_BerOpt(11) = 0
        Prog_Para_BerOpt(12) = 9.81
        Prog_Para_BerOpt(13) = 1
        Prog_Para_BerOpt(14) = 0
        Prog_Para_BerOpt(15) = 0

        Prog_Para_RDO_RSO(1) = 1
        Prog_Para_RDO_RSO(3) = 1
        Prog_Para_RDO_RSO(4) = 1
        Prog_Para_RDO_RSO(5) = 1
        Prog_Para_RDO_RSO(6) = 100
        ' A default of 10; the probabilistic branch replaces it with the user's entry.
        Prog_Para_RDO_RSO(7) = 10       'Anzahl Ausführungswahrscheinlichkeiten als Kopfdatum
        Prog_Para_RDO_RSO(8) = temp_MDB_Name

        'Vorbereitung des Feldes AusDaten für den Austausch der Daten (= Identisch mit Eingabe)
        PMS_AusDaten = New Object(PMS_EinDaten(0, 0), 11) {}
        ' The result array has one row per input row plus header row 0, with columns 0 to 11.
        ' Copying the count into (0,0) gives the display loops their row count.
        PMS_AusDaten(0, 0) = PMS_EinDaten(0, 0)

        ' Only the values 1 and 2 start a calculation; any other value returns without results.
        Select Case Prog_Ber_Methode(1)
            Case 1
                AD_PMS_Berechnung_det()
            Case 2
                AD_PMS_Berechnung_prob()
        End Select

    End Sub


    ''' <summary>
    ''' Start der deterministischen Berechnungen
    ''' </summary>
    Public Sub AD_PMS_Berechnung_det()

        Dim temp_Text2 As String

        ' Start and end begin equal, so the first displayed duration is 0 minutes.
        Dim temp_Time_Beginn As DateTime = DateTime.Now
        Dim temp_Time_Ende As DateTime = DateTime.Now

        F_AD_Progress_mitText.Time_Beginn.Text = DateTime.Now.ToShortTimeString
        F_AD_Progress_mitText.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Time_Beginn, temp_Time_Ende)
        F_AD_Progress_mitText.ProgressBar.Value = 0
        ' Progress is reset before the worker starts; the polling loop below copies PMS_Progress
        ' into the bar.
        PMS_Progress = 0
        F_AD_Progress_mitText.Status.Text = "0"
        F_AD_Progress_mitText.Show()

        temp_Text2 = ""

        Select Case Prog_SPN_index
            Case 1 : temp_Text2 = "PMS Berechnung gestartet!" & ControlChars.NewLine & "Anzahl: " & PMS_EinDaten(0, 0)
            Case 2 : temp_Text2 = "Calculations in process!" & ControlChars.NewLine & "Count: " & PMS_EinDaten(0, 0)
        End Select
        F_AD_Progress_mitText.TextBox_Status.Text = temp_Text2
        F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
        F_AD_Progress_mitText.TextBox_Status.Refresh()
        ' DoEvents lets the progress form paint its start text before the worker thread takes
        ' over.
        My.Application.DoEvents()

        ' Prog_Abort is cleared first; if it becomes 1 while the loop polls, the worker thread is
        ' aborted.
        Prog_Abort = 0
        Dim temp_Thread_AP As System.Threading.Thread
        temp_Thread_AP = New System.Threading.Thread(AddressOf AD_PMS_Berechnung_thread)
        ' As a background thread the worker does not keep the process alive when the application
        ' exits.
        temp_Thread_AP.IsBackground = True
        temp_Thread_AP.Start()

        ' The UI thread polls with DoEvents until the worker ends. ProgressBar.Value must stay
        ' within the bar's Minimum..Maximum or it throws. The status text shows the rounded value,
        ' e.g. 37.6 shows as "38".
        Do
            F_AD_Progress_mitText.ProgressBar.Value = PMS_Progress
            F_AD_Progress_mitText.Status.Text = Math.Round(PMS_Progress, 0)

            temp_Time_Ende = DateTime.Now
            F_AD_Progress_mitText.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Time_Beginn, temp_Time_Ende)

            My.Application.DoEvents()
            If Prog_Abort = 1 Then temp_Thread_AP.Abort()

        Loop While temp_Thread_AP.IsAlive = True

        'Ergebnisausgabe
        F_PMS_Main.DataGrid_ErgDaten_PMS.RowCount = PMS_AusDaten(0, 0)
        ' Column 5 of the shared result grid shows "Erm.-Status" here and "Ausfall.-W." in the
        ' probabilistic branch.
        F_PMS_Main.DataGrid_ErgDaten_PMS.Columns(4).HeaderText = "Erm.-Status"

        ' Result columns 1 to 10 fill grid cells 0 to 9. Column 11 equal to 1 colours the first
        ' cell red. Otherwise column 4 that is empty, 0 or at least 100 gives yellow, e.g. 100 is
        ' yellow while 45 is white.
        For j = 1 To PMS_AusDaten(0, 0)
            For i = 1 To 10
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(i - 1).Value = PMS_AusDaten(j, i)
            Next
            If PMS_AusDaten(j, 11) = 1 Then
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(0).Style.BackColor = Color.Red
            ElseIf PMS_AusDaten(j, 4) = Nothing Or PMS_AusDaten(j, 4) = 0 Or PMS_AusDaten(j, 4) >= 100 Then
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(0).Style.BackColor = Color.Yellow
            Else
                F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(0).Style.BackColor = Color.White
            End If

        Next

        ' The last argument is 1 for deterministic results and 2 in the probabilistic branch.
        QUADAVAN_DV.PMS_AusDaten_speichern(1, PMS_Name, PMS_AusDaten, 1)

        F_AD_Progress_mitText.Close()
        ' The main form's own progress bar is reset after the progress form closes.
        F_PMS_Main.ProgressBar1.Value = 0

    End Sub


    ''' <summary>
    ''' Start der probabilistischen Berechnungen
    ''' </summary>
    Public Sub AD_PMS_Berechnung_prob()

        Dim temp_Text2 As String
        Dim temp_ausfw, temp_klSteif, temp_klErm As Integer

        Prog_Abfrage = 0
        ' Parameters are asked first; any answer but 1 skips the run, but the progress form is
        ' still closed and the bar reset at the end.
        F_PMS_ParaProb.ShowDialog()

        If Prog_Abfrage = 1 Then

            ' The text is converted implicitly to Integer, so a non-numeric entry throws an
            ' InvalidCastException.
            temp_ausfw = F_PMS_ParaProb.TextBox_AusfW.Text
            Prog_Para_RDO_RSO(7) = temp_ausfw             'Anzahl Ausführungswahrscheinlichkeiten als Kopfdatum

            temp_klSteif = F_PMS_ParaProb.ComboBox_AnzKlSteif.SelectedItem
            ' PMS_KlAnz(1) and PMS_KlAnz(2) take the two class counts chosen in the dialog.
            PMS_KlAnz(1) = temp_klSteif

            temp_klErm = F_PMS_ParaProb.ComboBox_AnzKlErm.SelectedItem
            PMS_KlAnz(2) = temp_klErm

            F_PMS_ParaProb.Close()

            Dim temp_Time_Beginn As DateTime = DateTime.Now
            Dim temp_Time_Ende As DateTime = DateTime.Now

            F_AD_Progress_mitText.Time_Beginn.Text = DateTime.Now.ToShortTimeString
            F_AD_Progress_mitText.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Time_Beginn, temp_Time_Ende)
            F_AD_Progress_mitText.ProgressBar.Value = 0
            PMS_Progress = 0
            F_AD_Progress_mitText.Status.Text = "0"
            F_AD_Progress_mitText.Show()

            temp_Text2 = ""

            Select Case Prog_SPN_index
                Case 1 : temp_Text2 = "PMS Berechnung gestartet!" & ControlChars.NewLine & "Anzahl: " & PMS_EinDaten(0, 0)
                Case 2 : temp_Text2 = "Calculations in process!" & ControlChars.NewLine & "Count: " & PMS_EinDaten(0, 0)
            End Select
            F_AD_Progress_mitText.TextBox_Status.Text = temp_Text2
            F_AD_Progress_mitText.TextBox_Status.ScrollToCaret()
            F_AD_Progress_mitText.TextBox_Status.Refresh()
            My.Application.DoEvents()

            Prog_Abort = 0
            Dim temp_Thread_AP As System.Threading.Thread
            ' Same polling pattern as the deterministic run, but with the probabilistic worker
            ' routine.
            temp_Thread_AP = New System.Threading.Thread(AddressOf AD_PMS_Berechnung_prob_thread)
            temp_Thread_AP.IsBackground = True
            temp_Thread_AP.Start()

            Do
                F_AD_Progress_mitText.ProgressBar.Value = PMS_Progress
                F_AD_Progress_mitText.Status.Text = Math.Round(PMS_Progress, 0)

                temp_Time_Ende = DateTime.Now
                F_AD_Progress_mitText.Time_Dauer.Text = DateDiff(DateInterval.Minute, temp_Time_Beginn, temp_Time_Ende)

                My.Application.DoEvents()
                If Prog_Abort = 1 Then temp_Thread_AP.Abort()
            Loop While temp_Thread_AP.IsAlive = True

            'Ergebnisausgabe
            F_PMS_Main.DataGrid_ErgDaten_PMS.RowCount = PMS_AusDaten(0, 0)
            F_PMS_Main.DataGrid_ErgDaten_PMS.Columns(4).HeaderText = "Ausfall.-W."

            For j = 1 To PMS_AusDaten(0, 0)
                For i = 1 To 10
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(i - 1).Value = PMS_AusDaten(j, i)
                Next
                If PMS_AusDaten(j, 11) = 1 Then
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(0).Style.BackColor = Color.Red
                ElseIf PMS_AusDaten(j, 4) = Nothing Or PMS_AusDaten(j, 4) = 0 Or PMS_AusDaten(j, 4) >= 100 Then
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(0).Style.BackColor = Color.Yellow
                Else
                    F_PMS_Main.DataGrid_ErgDaten_PMS.Rows(j - 1).Cells(0).Style.BackColor = Color.White
                End If

            Next

            QUADAVAN_DV.PMS_AusDaten_speichern(1, PMS_Name, PMS_AusDaten, 2)

        End If

        F_AD_Progress_mitText.Close()
        F_PMS_Main.ProgressBar1.Value = 0

    End Sub


    ''' <summary>
    ''' Funktion zur Erstellung des Aufbaus
    ''' </summary>
    Sub AD_PMS_Berechnung_KAufbau(temp_akt_Ber As Integer, ByRef temp_Aufbau(,) As Object)

        ' Column 12 of the input row holds the layer count; layer k then uses columns 12+(k-1)*3+1
        ' for its name and +2 for its thickness. With 3 layers, the last name sits in column 19.
        Dim temp_Nrp As Integer = PMS_EinDaten(temp_akt_Ber, 12)
        Dim temp_subsch As String = PMS_EinDaten(temp_akt_Ber, 12 + ((temp_Nrp - 1) * 3 + 1))

        ' If the last layer is one of the three Boden codes, the layer count is kept. Otherwise an
        ' extra bottom row is appended, so 3 layers become 4 rows.
        If temp_subsch = "Boden_45" Or _
            temp_subsch = "Boden_15" Or _
            temp_subsch = "Boden_80" Then

            ' Rows 1..n each hold one layer in columns 1 to 7, and row 0 repeats the row count in
            ' columns 0 and 1.
            ReDim temp_Aufbau(temp_Nrp, 7) : temp_Aufbau(0, 0) = temp_Nrp : temp_Aufbau(0, 1) = temp_Nrp

        Else

            ReDim temp_Aufbau(temp_Nrp + 1, 7) : temp_Aufbau(0, 0) = temp_Nrp + 1 : temp_Aufbau(0, 1) = temp_Nrp + 1 : temp_Nrp = temp_Nrp + 1

        End If

        ' Running sum of thicknesses; for example, thicknesses 40 and 120 give bottom depths 40
        ' and 160.
        Dim temp_Schicht_uK As Double = 0
        Dim temp_i As Integer

        For temp_i = 1 To temp_Nrp

            'aktuelle Schicht no
            temp_Aufbau(temp_i, 1) = temp_i

            ' Every row but the last gets its name and type from the first MDB_Daten_Steif row
            ' whose column 1 matches the name. A name without a match leaves columns 2 and 3 empty
            ' but still adds its thickness.
            If temp_i < temp_Nrp Then

                'Bezeichnung Ausführung
                temp_subsch = PMS_EinDaten(temp_akt_Ber, 12 + ((temp_i - 1) * 3 + 1))
                For j = 1 To MDB_Daten_Steif(0, 0)
                    If MDB_Daten_Steif(j, 1) = temp_subsch Then temp_Aufbau(temp_i, 2) = temp_subsch : temp_Aufbau(temp_i, 3) = MDB_Daten_Steif(j, 2) : Exit For
                Next

                'Mächtigkeit
                temp_Aufbau(temp_i, 4) = PMS_EinDaten(temp_akt_Ber, 12 + ((temp_i - 1) * 3 + 2))
                temp_Schicht_uK = temp_Schicht_uK + temp_Aufbau(temp_i, 4)

                'Schichtunterkante
                temp_Aufbau(temp_i, 5) = temp_Schicht_uK

            End If

            ' The last row gets no thickness or bottom depth. For an appended row its name column
            ' lies past the given layers, and an empty name there becomes "Boden_45".
            If temp_i = temp_Nrp Then


                temp_subsch = PMS_EinDaten(temp_akt_Ber, 12 + ((temp_i - 1) * 3 + 1))
                If temp_subsch = "" Then temp_subsch = "Boden_45"

                For j = 1 To MDB_Daten_Steif(0, 0)
                    If MDB_Daten_Steif(j, 1) = temp_subsch Then temp_Aufbau(temp_i, 2) = temp_subsch : temp_Aufbau(temp_i, 3) = MDB_Daten_Steif(j, 2) : Exit For
                Next

                'Schichttyp
                temp_Aufbau(temp_i, 7) = 0.5

            End If
        Next


        'Schichttyp
        temp_Nrp = temp_Aufbau(0, 0)
        ' Each row is compared with the row below it. If both types are in the ADS/ABS/ATS group,
        ' column 6 is 0, otherwise 1000. The last row keeps column 6 empty and column 7 at 0.5,
        ' and types outside the listed groups leave column 7 empty.
        For j = 1 To temp_Nrp - 1
            If (temp_Aufbau(j, 3) = "ADS" Or temp_Aufbau(j, 3) = "ABS" Or temp_Aufbau(j, 3) = "ATS") And _
            (temp_Aufbau(j + 1, 3) = "ADS" Or temp_Aufbau(j + 1, 3) = "ABS" Or temp_Aufbau(j + 1, 3) = "ATS") Then
                temp_Aufbau(j, 6) = 0 : Else : temp_Aufbau(j, 6) = 1000
            End If
            If (temp_Aufbau(j, 3) = "ADS" Or temp_Aufbau(j, 3) = "ABS" Or temp_Aufbau(j, 3) = "ATS") Then temp_Aufbau(j, 7) = 0.35
            If (temp_Aufbau(j, 3) = "FSS" Or temp_Aufbau(j, 3) = "ToB") Then temp_Aufbau(j, 7) = 0.5
            If temp_Aufbau(j, 3) = "HGT" Then temp_Aufbau(j, 7) = 0.25
        Next j

    End Sub

    Sub AD_PMS_Berechnung_NP(temp_akt_Ber As Integer, ByRef temp_BerPunkte(,) As Object)

        'Bestimmung des Berechnungspunktes (Berechnungsebene)
        Dim temp As String

        ' The layer number is read from column 49, and the name is taken from that layer's name
        ' column in the layer block starting at 12.
        Dim temp_Nrp As Integer = PMS_EinDaten(temp_akt_Ber, 49)
        Dim temp_subsch As String = PMS_EinDaten(temp_akt_Ber, 12 + ((temp_Nrp - 1) * 3 + 1))
        Dim temp_subsch_schicht As Integer = 0

        ' The search runs from row Prog_Aufbau(0,0) up to row 1, so for a repeated name the
        ' deepest match wins. With no match the index stays 0.
        For i = 0 To Prog_Aufbau(0, 0) - 1
            If Prog_Aufbau(Prog_Aufbau(0, 0) - i, 2) = temp_subsch Then
                temp_subsch_schicht = Prog_Aufbau(0, 0) - i : Exit For
            End If
        Next

        ' With no match the index stays 0, so the type is read from the header row 0.
        temp = Prog_Aufbau(temp_subsch_schicht, 3)
        If temp = "ADS" Or temp = "ABS" Or temp = "ATS" Then

            ' For an ADS/ABS/ATS layer exactly one point is set. Row 1 holds the layer index,
            ' zeros in columns 2 and 3, the layer's bottom depth from Prog_Aufbau column 5, and
            ' the label "ASP".
            ReDim temp_BerPunkte(1, 5) : temp_BerPunkte(0, 0) = 1 : temp_BerPunkte(0, 1) = 0 : temp_BerPunkte(0, 2) = 0 : temp_BerPunkte(1, 1) = temp_subsch_schicht : temp_BerPunkte(1, 2) = 0 : temp_BerPunkte(1, 3) = 0 : temp_BerPunkte(1, 4) = Prog_Aufbau(temp_subsch_schicht, 5) : temp_BerPunkte(1, 5) = "ASP"


        Else

            ' Any other type yields a point count of 0 in row 0, and no point row is filled.
            ReDim temp_BerPunkte(1, 5) : temp_BerPunkte(0, 0) = 0

        End If

    End Sub

    Public Sub AD_PMS_ncT_Zuordnung()

        ' The table is built only when slot 2 is 1; otherwise Prog_TOF_zuord keeps its previous
        ' contents.
        If Prog_Para_BerOpt(2) = 1 Then
            Dim anzT_ncT As Integer = H_T_ncT(Prog_Para_BerOpt(4), 1, 0)
            ' Twelve months times the item count gives the row count, e.g. 3 items give 36 rows.
            Dim anzT As Integer = anzT_ncT * 12
            Prog_TOF_zuord = New Object(anzT, 3) {}
            Dim temp_n As Integer
            Prog_TOF_zuord(0, 0) = anzT
            'Array mit Themenindex ncT und Monat
            anzT = 0
            ' Months form the outer loop, so row (j-1)*n+i holds month j and item i, e.g. with n =
            ' 3, month 2 and item 1 land in row 4. Column 3 takes the value from H_T_ncT(…,0,i).
            For j = 1 To 12
                For i = 1 To anzT_ncT
                    anzT += 1
                    Prog_TOF_zuord(anzT, 1) = j
                    Prog_TOF_zuord(anzT, 2) = i
                    Prog_TOF_zuord(anzT, 3) = H_T_ncT(Prog_Para_BerOpt(4), 0, i)
                Next
            Next
        End If

    End Sub

End Module
