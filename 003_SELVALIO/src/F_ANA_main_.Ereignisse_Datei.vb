' Event handlers of the analysis main form pass toolbar, menu and grid-button clicks on to the
' routines that create, open, save and calculate a project, and they show German or English hover
' texts depending on Prog_SPN_index. Opening and creating a project both work through shared
' module-level state. ANA_Name, ANA_Ber_Methode, ANA_Para_BerOpt and the MDB_ data are filled here
' and then read by the GUI fill and save routines. Dialogs report their outcome through the shared
' Prog_Abfrage or Prog_Abort flags, so each caller resets the flag before ShowDialog and checks it
' afterwards. Loader routines report failure through an Anz count, and each later step runs only
' while that count is still zero.
Imports System.IO
Imports AD_0
Imports AD_DatVerw
Imports AD_Modell
Imports AD_Error

Partial Public Class F_ANA_main_
    Inherits System.Windows.Forms.Form

#Region "PICBOX EREIGNISSE"

    ''' <summary>
    ''' Prog_SPN_index selects the language of the text: 1 gives German, 2 gives English, and any
    ''' other value falls back to German. The other hover handlers below follow the same pattern.
    ''' </summary>
    Private Sub PicBox_Open_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_open.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Datei öffnen", PicBox_open)
            Case 2
                tt.Show("open file", PicBox_open)
            Case Else
                tt.Show("Datei öffnen", PicBox_open)
        End Select
    End Sub

    Private Sub PicBox_Save_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Save.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Speichern", PicBox_Save)
            Case 2
                tt.Show("save", PicBox_Save)
            Case Else
                tt.Show("Speichern", PicBox_Save)
        End Select
    End Sub

    Private Sub PicBox_Calc_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Calc.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Berechnung durchführen", PicBox_Calc)
            Case 2
                tt.Show("calculate", PicBox_Calc)
            Case Else
                tt.Show("Berechnung durchführen", PicBox_Calc)
        End Select
    End Sub

    Private Sub PicBox_Print_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Print.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Bericht drucken", PicBox_Print)
            Case 2
                tt.Show("print report", PicBox_Print)
            Case Else
                tt.Show("Bericht drucken", PicBox_Print)
        End Select
    End Sub

    Private Sub PicBox_Help_MOver(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicBox_Help.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Direkthilfe", PicBox_Help)
            Case 2
                tt.Show("Help", PicBox_Help)
            Case Else
                tt.Show("Direkthilfe", PicBox_Help)
        End Select
    End Sub

    ''' <summary>
    ''' Buttons 1 to 5 pass their own number as the view index to the view routine of the current
    ''' calculation method. Method 1 uses the multi-layer GUI and method 2 uses the FEM 3D GUI; with
    ''' any other method value the click does nothing.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click

        If ANA_Ber_Methode = 1 Then
            ANA_MLT_GUI_Ansicht(Me, 1)
        ElseIf ANA_Ber_Methode = 2 Then
            ANA_FEM3D_GUI_Ansicht(Me, 1)
        End If

    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click

        If ANA_Ber_Methode = 1 Then
            ANA_MLT_GUI_Ansicht(Me, 2)
        ElseIf ANA_Ber_Methode = 2 Then
            ANA_FEM3D_GUI_Ansicht(Me, 2)
        End If

    End Sub

    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click

        If ANA_Ber_Methode = 1 Then
            ANA_MLT_GUI_Ansicht(Me, 3)
        ElseIf ANA_Ber_Methode = 2 Then
            ANA_FEM3D_GUI_Ansicht(Me, 3)
        End If

    End Sub

    Private Sub Button4_Click(sender As Object, e As EventArgs) Handles Button4.Click

        If ANA_Ber_Methode = 1 Then
            ANA_MLT_GUI_Ansicht(Me, 4)
        ElseIf ANA_Ber_Methode = 2 Then
            ANA_FEM3D_GUI_Ansicht(Me, 4)
        End If

    End Sub

    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click

        If ANA_Ber_Methode = 1 Then
            ANA_MLT_GUI_Ansicht(Me, 5)
        ElseIf ANA_Ber_Methode = 2 Then
            ANA_FEM3D_GUI_Ansicht(Me, 5)
        End If

    End Sub

    Private Sub PicBox_Back_Click(sender As Object, e As EventArgs) Handles PicBox_Back.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The toolbar pictures and the menu entries further down call the same project routines, so
    ''' both paths behave the same way.
    ''' </summary>
    Private Sub PicBox_New_Click(sender As Object, e As EventArgs) Handles PicBox_New.Click

        SELVALIO_Datei_neu()

    End Sub

    Private Sub PicBox_open_Click(sender As Object, e As EventArgs) Handles PicBox_open.Click

        SELVALIO_Datei_oeffnen()

    End Sub

    Private Sub PicBox_Save_Click(sender As Object, e As EventArgs) Handles PicBox_Save.Click

        SELVALIO_Datei_speichern()

    End Sub

    Private Sub PicBox_Calc_Click(sender As Object, e As EventArgs) Handles PicBox_Calc.Click

        SELVALIO_Berechnung()

    End Sub

    Private Sub PicBox_Print_Click(sender As Object, e As EventArgs) Handles PicBox_Print.Click

    End Sub

    ''' <summary>
    ''' Fills the upper triangle of a 3x3 matrix with 1-based indices, leaving row and column 0 and
    ''' the lower triangle at zero. The matrix is passed to AD_math_HauptSp together with obj_max,
    ''' which is sized for indices 1 to 3, and nothing is done with either array afterwards.
    ''' </summary>
    Private Sub PicBox_Help_Click(sender As Object, e As EventArgs) Handles PicBox_Help.Click

        Dim obj_max(3) As Double
        Dim obj_mat(3, 3) As Double

        obj_mat(1, 1) = 50
        obj_mat(1, 2) = 20
        obj_mat(1, 3) = 80
        obj_mat(2, 2) = 110
        obj_mat(2, 3) = 20
        obj_mat(3, 3) = 50

        'AD_math_HauptSp
        AD_1.Func_4.AD_math_HauptSp(obj_mat, obj_max)


    End Sub

#End Region

#Region "NEU"

    ''' <summary>
    ''' These menu handlers call the same routines as the toolbar pictures in the region above.
    ''' </summary>
    Private Sub NeuToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NeuToolStripMenuItem.Click

        SELVALIO_Datei_neu()

    End Sub

    Private Sub ÖffnenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ÖffnenToolStripMenuItem.Click

        SELVALIO_Datei_oeffnen()

    End Sub

    Private Sub SpeichernToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpeichernToolStripMenuItem.Click

        SELVALIO_Datei_speichern()

    End Sub

#End Region

#Region "KAUFBAU"

    Private Sub Button_KAufbau_Bearbeiten_Click(sender As Object, e As EventArgs) Handles Button_KAufbau_Bearbeiten.Click
        ' Packs the layer table into a 1-based Object array for the edit dialog: columns 1 to 4
        ' hold the first four grid cells of each layer and column 5 holds the bond value.
        Dim ObF_KAufbau(1, 5) As Object
        Dim Counter%, Anz_S%

        ' An empty ANA_Name means no project is loaded, and in that case error 210 is reported in
        ' the current language instead.
        If ANA_Name <> "" Then
            Prog_Abort = 0

            ' The layer count comes from ANA_Aufbau(0,1) and not from the grid's row count, so
            ' DataGrid_KAufbau must hold at least that many rows.
            Anz_S = ANA_Aufbau(0, 1)

            ReDim ObF_KAufbau(Anz_S, 5)

            ' Row 0, column 1 carries the layer count into the dialog.
            ObF_KAufbau(0, 1) = Anz_S

            For Counter = 1 To Anz_S
                ObF_KAufbau(Counter, 1) = DataGrid_KAufbau.Rows(Counter - 1).Cells(0).Value
                ObF_KAufbau(Counter, 2) = DataGrid_KAufbau.Rows(Counter - 1).Cells(1).Value
                ObF_KAufbau(Counter, 3) = DataGrid_KAufbau.Rows(Counter - 1).Cells(2).Value
                ObF_KAufbau(Counter, 4) = DataGrid_KAufbau.Rows(Counter - 1).Cells(3).Value

                ' The bond grid is read only for the first Anz_S - 1 layers, so column 5 of the
                ' last layer stays empty. For example, with 3 layers, bond rows 0 and 1 are read.
                If Counter < Anz_S Then
                    ObF_KAufbau(Counter, 5) = DataGrid_Schichtenverbund.Rows(Counter - 1).Cells(0).Value
                End If
            Next

            'starte Modelldialog
            AD_Mod_KAufbau_bearbeiten(ObF_KAufbau)

            ' Prog_Abort was set to 0 before the dialog. The edited array is applied through
            ' SELVALIO_Konstruktion_fertig only if the flag is still 0 afterwards.
            If Prog_Abort = 0 Then
                SELVALIO_Konstruktion_fertig(ObF_KAufbau, Me)
            End If
        Else
            E_RDO_RSO_Error(210, Prog_SPN_index)
        End If
    End Sub

    Private Sub Picbox_Vorschau_Click(sender As Object, e As EventArgs) Handles Picbox_Vorschau.Click

        SELVALIO_Bef_Aufbau_darstellen(2, Me)

    End Sub

    ''' <summary>
    ''' Subschicht bearbeiten
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub Button_SubBearbeiten_Click(sender As Object, e As EventArgs) Handles Button_SubBearbeiten.Click
        Dim ObF_Sub(1, 7) As Object, Counter%, Anz_S%
        Dim Counter_Zeile As Object


        ' Without a loaded project the error is reported. With an empty sublayer grid the handler
        ' returns without any message.
        If ANA_Name <> "" Then
            Anz_S = DataGrid_Subschichten.RowCount

            If Anz_S = 0 Then
                Exit Sub
            End If
        Else
            E_RDO_RSO_Error(210, Prog_SPN_index)
            Exit Sub
        End If


        ReDim ObF_Sub(Anz_S, 7)

        ' Here the row count is stored in element (0,0), unlike the layer array above, which uses
        ' (0,1).
        ObF_Sub(0, 0) = Anz_S

        ' Grid cells 1 to 6 map to array columns 2 to 7. Cell 0 holds the row number, which is not
        ' read because it is regenerated when the grid is refilled.
        For Counter = 1 To Anz_S
            ObF_Sub(Counter, 2) = DataGrid_Subschichten.Rows(Counter - 1).Cells(1).Value
            ObF_Sub(Counter, 3) = DataGrid_Subschichten.Rows(Counter - 1).Cells(2).Value
            ObF_Sub(Counter, 4) = DataGrid_Subschichten.Rows(Counter - 1).Cells(3).Value
            ObF_Sub(Counter, 5) = DataGrid_Subschichten.Rows(Counter - 1).Cells(4).Value
            ObF_Sub(Counter, 6) = DataGrid_Subschichten.Rows(Counter - 1).Cells(5).Value
            ObF_Sub(Counter, 7) = DataGrid_Subschichten.Rows(Counter - 1).Cells(6).Value

        Next

        Prog_Abfrage = 0

        AD_Mod_SubSModell_bearbeiten(ObF_Sub)

        ' Only Prog_Abfrage = 1 accepts the edit. The dialog may change the count in ObF_Sub(0,0),
        ' so the grid is resized to that count before refilling. For example, 4 rows edited down
        ' to 3 give RowCount 3 and row numbers 1 to 3.
        If Prog_Abfrage = 1 Then

            DataGrid_Subschichten.RowCount = ObF_Sub(0, 0)

            For Counter_Zeile = 1 To ObF_Sub(0, 0)

                DataGrid_Subschichten.Rows(Counter_Zeile - 1).Cells(0).Value = Counter_Zeile
                DataGrid_Subschichten.Rows(Counter_Zeile - 1).Cells(1).Value = ObF_Sub(Counter_Zeile, 2)
                DataGrid_Subschichten.Rows(Counter_Zeile - 1).Cells(2).Value = ObF_Sub(Counter_Zeile, 3)
                DataGrid_Subschichten.Rows(Counter_Zeile - 1).Cells(3).Value = ObF_Sub(Counter_Zeile, 4)
                DataGrid_Subschichten.Rows(Counter_Zeile - 1).Cells(4).Value = ObF_Sub(Counter_Zeile, 5)
                DataGrid_Subschichten.Rows(Counter_Zeile - 1).Cells(5).Value = ObF_Sub(Counter_Zeile, 6)
                DataGrid_Subschichten.Rows(Counter_Zeile - 1).Cells(6).Value = ObF_Sub(Counter_Zeile, 7)

            Next

            ' Once the grid has been refilled, the sublayer model is taken over from it.
            SELVALIO_SubSModell_uebernehmen(Me)

        End If

    End Sub

#End Region

#Region "Trennprofil"

    Private Sub Combo_TProfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_TProfil.SelectedIndexChanged
        Dim Counter%, String_temp$

        ' The combo index is converted to a 1-based profile type: 1 lists ncT entries, 2 lists RDO
        ' entries, and 3 means individual input.
        Select Case (Combo_TProfil.SelectedIndex + 1)

            Case 1
                'ncT
                Combo_Auswahl_TProfil.SelectedIndex = -1
                Combo_Auswahl_TProfil.Items.Clear()
                ' Fills the list with 12 entries, "ncT_1" to "ncT_12". The TOF value remains
                ' editable by hand.
                For Counter = 1 To 12
                    String_temp$ = "ncT_" & Counter
                    Combo_Auswahl_TProfil.Items.Add(String_temp$)
                Next
                Combo_Auswahl_TProfil.Enabled = True
                TextBox_TOF.Text = ""
                TextBox_TOF.Enabled = True

            Case 2
                'rp_RDO TO about 1000 N
                Combo_Auswahl_TProfil.SelectedIndex = -1
                Combo_Auswahl_TProfil.Items.Clear()
                For Counter = 1 To 13
                    String_temp$ = "RDO_" & Counter
                    Combo_Auswahl_TProfil.Items.Add(String_temp$)
                Next
                Combo_Auswahl_TProfil.Enabled = True
                TextBox_TOF.Text = ""
                ' For type 2 the TOF box is disabled because the dependent handler computes its
                ' value from the chosen entry.
                TextBox_TOF.Enabled = False

            Case 3
                'individuell
                Combo_Auswahl_TProfil.SelectedIndex = -1
                Combo_Auswahl_TProfil.Items.Clear()
                ' Type 3 offers no list, and the TOF value is typed in directly.
                Combo_Auswahl_TProfil.Enabled = False
                TextBox_TOF.Text = ""
                TextBox_TOF.Enabled = True
        End Select
    End Sub

    Private Sub Combo_Auswahl_TProfil_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Combo_Auswahl_TProfil.SelectedIndexChanged
        Dim Counter%, temp_TOF#

        ' Only profile type 2 derives a TOF value; selections made under the other types change
        ' nothing here.
        Select Case (Combo_TProfil.SelectedIndex + 1)


            Case 2
                'rp_RDO TO about 1000 N
                Counter = Combo_Auswahl_TProfil.SelectedIndex + 1

                ' Counter is 0 when the selection has been cleared (SelectedIndex -1), and the
                ' text is then left unchanged.
                If Counter <> 0 Then
                    ' The value rises in steps of 5 from -12.5: RDO_1 gives -12.5, RDO_4 gives
                    ' 2.5, and RDO_13 gives 47.5.
                    temp_TOF = -12.5 + 5 * (Counter - 1)
                    TextBox_TOF.Text = temp_TOF

                End If

        End Select

    End Sub

    Private Sub Button_TProfil_aktualisieren_Click(sender As Object, e As EventArgs) Handles Button_TProfil_aktualisieren.Click

        SELVALIO_TProfil_berechnen(Me)


    End Sub

#End Region

#Region "Dateiänderung"


    ''' <summary>
    ''' Öffnen einer Datei und auslesen der Daten
    '''   vorher muss eventuell eine Abfrage für das speichern der vorhergehenden Datei erfolgen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SELVALIO_Datei_oeffnen()
        Dim form_auswahl As New F_ANA_Datei_open_, Anz%
        Dim Datei_Auswahl(1, 2) As Object, Daten_Code$(4), FileD_temp$
        Dim Counter As Object, MDB_temp$

        ' Sets the method and status labels in the current language. With any index other than 1
        ' or 2, all four labels stay Nothing and those cells show empty.
        Select Case Prog_SPN_index

            Case 1
                'Art
                Daten_Code$(1) = "Mehrschichtentheorie"
                Daten_Code$(2) = "Finite Elemente Methode (3D)"
                Daten_Code$(3) = "geöffnet"
                Daten_Code$(4) = "öffnen"

            Case 2
                'Art
                Daten_Code$(1) = "Multi-Layer-Theory"
                Daten_Code$(2) = "Finite Element Method (3D)"
                Daten_Code$(3) = "opend"
                Daten_Code$(4) = "open"

        End Select


        ' As the loop below reads it, Datei_Auswahl holds the file count in (0,0), each file name
        ' in column 1 and its method code (1 or 2) in column 2.
        Call SELVALIO_Auswahl(Datei_Auswahl)


        form_auswahl.DataGrid_Datei.RowCount = Datei_Auswahl(0, 0)

        For Counter = 1 To Datei_Auswahl(0, 0)

            'Füllen Datei GUI
            form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(0).Value = Datei_Auswahl(Counter, 1)

            If Datei_Auswahl(Counter, 2) = 1 Then
                form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(1).Value = Daten_Code$(1)
                form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(1).Style.BackColor = Color.LightGreen
            End If

            If Datei_Auswahl(Counter, 2) = 2 Then
                form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(1).Value = Daten_Code$(2)
                form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(1).Style.BackColor = Color.LightBlue
            End If

            ' The project that is currently loaded is marked with the "opened" label and a salmon
            ' colour, while every other row offers the open action.
            If ANA_Name = Datei_Auswahl(Counter, 1) Then
                CType(form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(2), DataGridViewButtonCell).Value = Daten_Code$(3)
                CType(form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(2), DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
            Else
                CType(form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(2), DataGridViewButtonCell).Value = Daten_Code$(4)
                CType(form_auswahl.DataGrid_Datei.Rows(Counter - 1).Cells(2), DataGridViewButtonCell).Style.BackColor = Color.LightGray
            End If

        Next

        ' The dialog writes the 1-based row number of the chosen file into Prog_Abfrage. A value
        ' of 0 means the dialog was left without a choice.
        Prog_Abfrage = 0

        form_auswahl.ShowDialog()

        If Prog_Abfrage <> 0 Then
            'datenimport
            FileD_temp$ = CStr(form_auswahl.DataGrid_Datei.Rows(Prog_Abfrage - 1).Cells(0).Value)

            If FileD_temp$ <> "" Then
                'Reset Daten
                SELVALIO_Daten_Reset()

                'Auswahl einlesen + Parameter
                SELVALIO_einlesen(FileD_temp$, ANA_Aufbau, ANA_Ber_Methode, ANA_Para_BerOpt, Anz)

                ' Anz = 0 means SELVALIO_einlesen succeeded. Only then does the name become the
                ' current project.
                If Anz = 0 Then
                    'Daten vorhanden
                    ANA_Name = FileD_temp$
                    Main_txt_Proj_akt.Text = ANA_Name

                    'MDB extra öffen
                    MDB_temp$ = ANA_Para_BerOpt(5)

                    Call MDB_oeffnen(1, MDB_temp$, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Anz)
                    ' If the database fails to open, ANA_Name and the read data are already
                    ' replaced, but the GUI is not refilled.
                    If Anz = 0 Then
                        MDB_Name = MDB_temp$
                        Main_txt_MDB.Text = MDB_Name

                        ' Both methods load the coordinates with the FEM3D routine, then the loads
                        ' and parameters with method-specific routines. Each step runs only while
                        ' the previous step left Anz at 0.
                        If ANA_Ber_Methode = 1 Then
                            'MLT
                            Call ANA_MLT_Form_load(Me)
                            SELVALIO_Mod_OBF_FEM3D_laden(ANA_Name, ANA_Raster_Mod_Koord, Anz)
                            If Anz = 0 Then
                                SELVALIO_Mod_OBF_Bel_MLT_laden(ANA_Name, ANA_Raster_Mod_Bel, Anz)
                                If Anz = 0 Then
                                    SELVALIO_Mod_Para_MLT_laden(ANA_Name, ANA_Modell_Para, ANA_Raster_Mod_Koord, Anz)
                                End If
                            End If
                        End If

                        If ANA_Ber_Methode = 2 Then
                            'FEM
                            Call ANA_FEM3D_Form_load(Me)
                            SELVALIO_Mod_OBF_FEM3D_laden(ANA_Name, ANA_Raster_Mod_Koord, Anz)

                            If Anz = 0 Then
                                SELVALIO_Mod_OBF_Bel_FEM3D_laden(ANA_Name, ANA_Raster_Mod_Bel, Anz)
                                If Anz = 0 Then
                                    SELVALIO_Mod_Para_FEM3D_laden(ANA_Name, ANA_Modell_Para, ANA_Modell_Para_Rand, ANA_Raster_Mod_Koord, Anz)
                                End If
                            End If
                        End If

                        'füllen GUI
                        Call SELVALIO_GUI_Loeschen(Me)
                        ' The GUI is cleared and refilled whenever the database opened, even if
                        ' one of the model loads above set Anz to a non-zero value.
                        Call SELVALIO_GUI_Fuellen(Me)
                        'ENDE
                    End If

                End If

            End If

        End If

    End Sub

    ''' <summary>
    '''  Anlegen eines neuen Projektes
    '''   vorher muss eventuell eine Abfrage für das speichern der vorhergehenden Datei erfolgen
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub SELVALIO_Datei_neu()
        Dim form_neu As New F_ANA_Datei_neu_, String_für_Titel$, Anz_method%
        Dim MDB$, Anz%, projektverz$, replace%, Anz_Len%
        Dim form_hinweis As New F_AD_Hinweis_

        ' The new-project dialog sets Prog_Abfrage to 1 on confirmation, and any other value skips
        ' everything.
        Prog_Abfrage = 0

        form_neu.ShowDialog()

        If Prog_Abfrage = 1 Then

            String_für_Titel$ = form_neu.TextBox1.Text
            ' The 0-based combo index becomes the calculation method, 1 or 2.
            Anz_method = form_neu.ComboBox1.SelectedIndex + 1
            MDB$ = form_neu.ComboBox_Mat.SelectedItem
            form_neu.Close()

            'Anlegen des neuen Ordners unter ANA
            projektverz$ = Prog_Projekt_Pfad & "Analyse\"

            Dim FileDir() As String = Directory.GetDirectories(projektverz$)
            Dim diInfo As New DirectoryInfo(projektverz$)
            Dim filesInfo As FileInfo()
            filesInfo = diInfo.GetFiles("*.ANA")


            ' A name clashes if any subfolder of Analyse holds a *.ANA file whose name, without
            ' its last four characters, equals the title. For example, "Test.ANA" is compared as
            ' "Test".
            For Each szDir In FileDir
                Dim info2 As New DirectoryInfo(szDir)
                Dim files As FileInfo() = info2.GetFiles("*.ANA")
                For Each fi In files
                    Anz_Len = Len(fi.Name)
                    If Mid(fi.Name, 1, Anz_Len - 4) = String_für_Titel$ Then
                        replace = 1
                    End If
                Next

            Next

            ' A folder that already carries the title also counts as a clash, even if it contains
            ' no .ANA file.
            If Directory.Exists(projektverz$ & String_für_Titel$) Then
                replace = 1
            End If

            'Warnung shift to delete
            If replace = 1 Then
                ' The warning dialog must set Prog_Abfrage to 1 to continue. Otherwise the routine
                ' returns before anything is deleted.
                Prog_Abfrage = 0

                Select Case Prog_SPN_index
                    Case 1
                        form_hinweis.TextBox.Text = "Die Datei " & String_für_Titel$ & " existiert bereits!" & vbCrLf
                        form_hinweis.TextBox.Text = form_hinweis.TextBox.Text & "Mit OK werden sämtliche Daten überschrieben!"
                    Case 2
                        form_hinweis.TextBox.Text = "The file " & String_für_Titel$ & " already exists!" & vbCrLf
                        form_hinweis.TextBox.Text = form_hinweis.TextBox.Text & "With OK all data will be deleted!"
                End Select

                form_hinweis.ShowDialog()

                If Prog_Abfrage <> 1 Then Exit Sub
            End If

            ' From this point the new name is the current project, even if a later step returns
            ' early.
            ANA_Name = String_für_Titel$

            projektverz$ = Prog_Projekt_Pfad & "Analyse\" & ANA_Name & "\"

            ' Any existing folder is removed together with all its contents, so the project starts
            ' in a fresh, empty directory.
            If Directory.Exists(projektverz$) Then
                Directory.Delete(projektverz$, True)
            End If

            Directory.CreateDirectory(projektverz$)

            'Berechnungsmethode
            ANA_Ber_Methode = Anz_method

            'Formload

            If ANA_Ber_Methode = 1 Then
                'MLT
                Call ANA_MLT_Form_load(Me)
            End If

            If ANA_Ber_Methode = 2 Then
                'FEM
                Call ANA_FEM3D_Form_load(Me)
            End If

            'Daten löschen
            SELVALIO_Daten_Reset()

            'Füllen der Felder lediglich löschen
            Call SELVALIO_GUI_Loeschen(Me)

            'MDB einlesen und oeffnen
            MDB_Name = MDB$
            ' The database name and the value 10 in ANA_Para_BerOpt(8) are assigned after
            ' SELVALIO_Daten_Reset, so the reset cannot overwrite them.
            ANA_Para_BerOpt(5) = MDB_Name
            'Berechnungsfrequenz wie beim Öffnen (SELVALIO_GUI_Fuellen)
            ANA_Para_BerOpt(8) = 10

            'MDB aktualisieren
            Call MDB_oeffnen(1, MDB_Name, MDB_Daten_Steif, MDB_Daten_Ermued, MDB_Daten_Kaelte, MDB_Daten_Kosten, MDB_Daten_prob, Anz)
            ' If the database cannot be opened, the routine returns without saving. The folder has
            ' already been created and ANA_Name already set by then.
            If Anz <> 0 Then Exit Sub

            ' The displayed database name is read back from ANA_Para_BerOpt(5), the value that is
            ' then saved with the project.
            MDB_Name = ANA_Para_BerOpt(5)
            Main_txt_MDB.Text = MDB_Name

            Main_txt_Proj_akt.Text = ANA_Name

            'speichern
            SELVALIO_speichern(ANA_Name, ANA_Ber_Methode, ANA_Aufbau, ANA_Para_BerOpt, Anz)


        End If

    End Sub
#End Region

End Class
