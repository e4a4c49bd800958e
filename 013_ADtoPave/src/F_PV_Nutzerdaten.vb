' Form for editing the company address text and logo kept in the Einstellungen subfolder of the
' path in Prog_AppDataPfad_global(2). On load it sets captions for the language index and fills
' the text box and picture box from the saved files. OK writes the address back, and the picture
' boxes copy in or delete the logo file. Only the load path checks Prog_AppDataPfad_global(1) and
' calls PV_Projektpfad_global, so the other methods rely on Load having run first.
Imports AD_Grafik
Imports AD_Grafik.AD_Grafik_Tools
Imports DALRODOR
Imports AD_0.Mod_0

Public Class F_PV_Nutzerdaten
    ''' <summary>
    ''' One ToolTip instance is shared by both hover handlers, so each Show replaces whatever tip is
    ''' currently showing.
    ''' </summary>
    Dim tt As New ToolTip

    Private Sub F_PV_Nutzerdaten_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Index 1 gives German captions and 2 gives English; any other value keeps the designer
        ' captions, while the tooltip handlers below fall back to German.
        Select Case Prog_SPN_index
            Case 1 'CH
                Me.Text = "Nutzerdaten"
                Label_Adr.Text = "Firmenname und Anschrift"
                LabelLogo.Text = "Firmenlogo"
            Case 2 'UK
                Me.Text = "User data"
                Label_Adr.Text = "Company name and adress"
                LabelLogo.Text = "Company logo"
        End Select
        Nutzerdaten_laden()
    End Sub

    Private Sub PicBox_Add_MOver(sender As Object, e As EventArgs) Handles PicBox_Add.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Logo hinzufügen", PicBox_Add)
            Case 2
                tt.Show("Add logo", PicBox_Add)
            Case Else
                tt.Show("Logo hinzufügen", PicBox_Add)
        End Select
    End Sub

    Private Sub PicBox_Del_MOver(sender As Object, e As EventArgs) Handles PicBox_Del.MouseHover
        Select Case Prog_SPN_index
            Case 1
                tt.Show("Logo löschen", PicBox_Del)
            Case 2
                tt.Show("Delete logo", PicBox_Del)
            Case Else
                tt.Show("Logo löschen", PicBox_Del)
        End Select
    End Sub

    Private Sub PicBox_Add_Click(sender As Object, e As EventArgs) Handles PicBox_Add.Click
        NutzerDaten_LogoLaden()
    End Sub

    Private Sub PicBox_Del_Click(sender As Object, e As EventArgs) Handles PicBox_Del.Click
        Nutzerdaten_Logo_loeschen()
    End Sub

    Private Sub Button_OK_Click(sender As Object, e As EventArgs) Handles Button_OK.Click
        NutzerDaten_AdresseSpeichern()
        Me.Close()
    End Sub

#Region "Nutzerdaten laden"
    Sub Nutzerdaten_laden()
        '----------------------------
        ' Einstellungen - Logo einlesen
        '----------------------------
        Dim BitMapMisc = New Bitmap(150, 150)
        Dim StreamMisc As System.IO.FileStream

        ' When element 1 is 0 the path is treated as not yet set, so PV_Projektpfad_global is
        ' called before element 2 is used to build the file paths.
        If Prog_AppDataPfad_global(1) = 0 Then
            PV_Projektpfad_global()
        End If

        Dim pfad_et = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"
        If IO.File.Exists(pfad_et) Then
            'Datei öffnen und in Stringvariable einstellen
            Dim dats As Integer = FreeFile()
            Dim zeile As String = ""
            Dim inhalt As String = ""

            FileOpen(dats, pfad_et, OpenMode.Input)

            ' Each line gets vbNewLine appended, so the text always ends with a line break: a file
            ' holding "A" and "B" gives "A", newline, "B", newline.
            Do While Not EOF(dats)
                zeile = LineInput(dats)
                inhalt = inhalt & zeile & vbNewLine
            Loop
            FileClose(dats)

            Text_Bearbeiter.Text = inhalt
        End If

        pfad_et = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"
        If IO.File.Exists(pfad_et) Then
            StreamMisc = New System.IO.FileStream(pfad_et, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ' The decoded image is copied into a new Bitmap so the stream can be closed without
            ' the image depending on it, which also releases the file.
            BitMapMisc = New Bitmap(Bitmap.FromStream(StreamMisc))
            StreamMisc.Close()

            ' Only the displayed copy is scaled into the 150 by 150 box; the stored file is left
            ' as it is.
            PicBox_Logo.Image = AD_Grafik_AutoSizeImage(BitMapMisc, 150, 150, False)
        End If
    End Sub
    Sub Nutzerdaten_Logo_loeschen()
        ' The picture is cleared before the delete, so the box is empty even if deleting fails.
        PicBox_Logo.Image = Nothing

        Dim pfad_et = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD"

        Try
            If IO.File.Exists(pfad_et) Then
                IO.File.Delete(pfad_et)
            End If
        Catch ex As Exception
            MessageBox.Show("Fehler beim Löschen des Logos!")
        End Try
    End Sub
    Sub NutzerDaten_AdresseSpeichern()
        '----------------------------
        ' Einstellungen - Adresse speichern
        '----------------------------
        Dim inhalt As String = ""
        inhalt = Text_Bearbeiter.Text
        ' Empty text skips the write, so clearing the box leaves the previously saved address file
        ' in place.
        If inhalt <> "" Then
            Dim dats As Integer = FreeFile()

            Dim txtCaption As String = Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Adresse.txt"

            ' Output mode overwrites the file, and Print writes the text without adding a further
            ' line break.
            FileOpen(dats, txtCaption, OpenMode.Output)
            Print(dats, inhalt)
            FileClose(dats)
        End If
    End Sub
    Sub NutzerDaten_LogoLaden()
        '----------------------------
        ' Einstellungen - Logo einlesen
        '----------------------------
        Dim openFD_LogoDatei = New OpenFileDialog
        Dim BitMapMisc = New Bitmap(150, 150)
        Dim StreamMisc As System.IO.FileStream

        Dim filename As String = ""

        With openFD_LogoDatei
            .Filter = "Bilddatei (*.bmp;*.jpg;*.png)|*.bmp;*.jpg;*.png"
            .ShowDialog()
            ' A cancelled dialog leaves FileName empty, so nothing is loaded or copied.
            If .FileName <> "" Then
                filename = .FileName
            End If
        End With

        If Not filename = "" Then
            Try
                StreamMisc = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
                ' The inner Finally closes the stream even when decoding fails; the outer Catch
                ' then shows the message and the copy below is skipped.
                Try
                    BitMapMisc = New Bitmap(Bitmap.FromStream(StreamMisc))
                Finally
                    StreamMisc.Close()
                End Try

                PicBox_Logo.Image = AD_Grafik_AutoSizeImage(BitMapMisc, 150, 150, False)

                ' The chosen file is copied unchanged and overwrites any existing logo; it is
                ' always stored under the .BLD name, and the next load decodes it from its
                ' contents.
                My.Computer.FileSystem.CopyFile(filename, Prog_AppDataPfad_global(2) & "\Einstellungen\" & "Firmen_Logo.BLD", True)
            Catch ex As Exception
                MessageBox.Show("Fehler beim Einlesen der Bilddatei!")
            End Try
        End If
    End Sub

#End Region

End Class
