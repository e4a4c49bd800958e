Imports System.IO
Imports AD_0.Mod_0
Imports AD_0.Func_2
Imports System

Public Class F_PV_anlegen
    Private Sub F_PV_anlegen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        PV_Name_txt.Text = ""
        PV_Ordner_txt.Text = ""
        PV_Beschr_txt.Text = ""
        Select Case Prog_SPN_index
            Case 1
                'Projekt angelegen
                Me.Text = "neues Projekt anlegen"
                Label_PV_Name.Text = "Projektname :"
                Label_PV_Pfad.Text = "Speicherort :"
                Label_PV_Beschreibung.Text = "Projektbeschreibung :"
                Button_Abbrechen.Text = "Abbrechen"
                Button_OK.Text = "OK"
            Case 2
                'Projekt angelegen
                Me.Text = "create new project"
                Label_PV_Name.Text = "Project name :"
                Label_PV_Pfad.Text = "Storage location :"
                Label_PV_Beschreibung.Text = "Project describtion :"
                Button_Abbrechen.Text = "Cancel"
                Button_OK.Text = "OK"
        End Select

    End Sub

    ''' <summary>
    ''' The save dialog only picks name and folder; no file is written here.
    ''' </summary>
    Private Sub Button_Pfad_Click(sender As Object, e As EventArgs) Handles Button_Pfad.Click
        Dim Datei As String, Pfad As String, Name As String, Endung As String
        Dim FBD As New SaveFileDialog

        Datei = PV_Name_txt.Text

        Pfad = ""
        Name = ""
        Endung = ""

        With FBD
            .Filter = "Projektdatei (*.ADP)|*.ADP"
            .FileName = Datei

            If .ShowDialog() = System.Windows.Forms.DialogResult.OK AndAlso .FileName <> "" Then
                Datei = .FileName
                PV_GetFilePath(Datei, Pfad, Name, Endung)
                PV_Name_txt.Text = Name
                PV_Ordner_txt.Text = Pfad
            End If
        End With

    End Sub
    Private Sub Button_Abbrechen_Click(sender As Object, e As EventArgs) Handles Button_Abbrechen.Click
        'Abbruchsroutine
        Me.Close()

    End Sub

    ''' <summary>
    ''' Accepts the project only when a folder is given and either an existing project file is confirmed
    ''' for overwriting or the folder is empty; only then are the global project values set.
    ''' </summary>
    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        ' Projektordner anlegen
        Dim SPath As String, SPN As String, i As AD_0.F_AD_Hinweis_

        ' One hint form serves both messages.
        i = New AD_0.F_AD_Hinweis_

        SPN = PV_Name_txt.Text
        SPath = PV_Ordner_txt.Text
        ' With no folder given, OK does nothing and the form stays open.
        If (SPath <> "") Then
            'prüfen ob Projektname bereits eingegben wurde und dieser Namen noch nicht in Verwendung ist. 
            'dieser Namen muss der Gesamtname Pfad+ SPN mit der Endung ADP sein
            If System.IO.File.Exists(SPath + SPN + ".ADP") = True Then
                ' Reset first, so only a 1 set while the hint dialog is open lets the check go on.
                Prog_Abfrage = 0

                Select Case Prog_SPN_index
                    Case 1
                        'Projekt angelegen
                        i.TextBox.Text = "Die Projektdatei: " + SPN + " existiert bereits! " + vbNewLine
                        i.TextBox.Text = i.TextBox.Text + "Mit -OK- werden sämtliche Daten überschrieben!"
                    Case 2
                        'Projekt angelegen
                        i.TextBox.Text = "The project file: " + SPN + " already exists! " + vbNewLine
                        i.TextBox.Text = i.TextBox.Text + "With using the -OK- Button all data will be overwritten!"

                End Select


                i.Button_Abbrechen.Focus()
                i.ShowDialog()
                If (Prog_Abfrage <> 1) Then
                    i.Dispose()
                    Exit Sub
                End If
            End If


            ' 0 means the folder holds data; this stops unless the overwrite of an existing project
            ' file was confirmed, and leaves Prog_Abfrage at 0.
            If (System.IO.File.Exists(SPath + SPN + ".ADP") = False AndAlso IsFolderEmpty(SPath) = 0) Then
                Prog_Abfrage = 0

                Select Case Prog_SPN_index
                    Case 1
                        'Projekt angelegen
                        i.TextBox.Text = "Der Projektordner enthält bereits Daten! " + vbNewLine
                        i.TextBox.Text = i.TextBox.Text + "Bitte einen neuen Projektordner anlegen oder die vorhandenen Daten löschen!"
                    Case 2
                        'Projekt angelegen
                        i.TextBox.Text = "The project folder is not empty! " + vbNewLine
                        i.TextBox.Text = i.TextBox.Text + "Create a new project folder or delete all existing data!"
                End Select


                i.Button_Abbrechen.Focus()
                i.ShowDialog()

                Prog_Abfrage = 0
                i.Dispose()
                Exit Sub
            End If

            Prog_Abfrage = 1
            Prog_Projekt_Name = SPN
            Prog_Projekt_Pfad = SPath

            Prog_Projekt_Beschreibung = PV_Beschr_txt.Text

            Me.Close()
        End If
        i.Dispose()


    End Sub
End Class
