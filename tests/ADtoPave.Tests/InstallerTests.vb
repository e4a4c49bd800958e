Imports System.IO
Imports System.Windows.Forms

' 020_ADtoPaveInstaller: its pages up to the refused licence key in both languages, the folder
' choice and the update that copies the program files, driven through its buttons.
Public Class InstallerTests

    ''' <summary>
    ''' The installer's assembly, reached through the type of its main form so that its Friend types
    ''' can be found by name with reflection.
    ''' </summary>
    Private Shared ReadOnly Inst As Reflection.Assembly = GetType(ADtoPave_Installer.F_ADtoPave_Installer).Assembly

    ''' <summary>A value of the installer's Friend module AD_globVar.</summary>
    Private Shared Function Glob(ByVal Name As String) As Object
        ' Reads a Shared field by name with no instance and returns it boxed, so tests compare it
        ' against plain Integer values. A wrong type or field name makes GetType or GetField
        ' return Nothing, and the call then fails with a NullReferenceException.
        Return Inst.GetType("ADtoPave_Installer.AD_globVar").GetField(Name).GetValue(Nothing)
    End Function

    ''' <summary>Shows the installer's main form as its start does, runs Schritte on it and closes it
    ''' through its cancel button.</summary>
    Private Shared Sub Installer(ByVal Schritte As Action(Of Form))
        Fenster(Sub()
                    Dim f = Standardform(Inst, "F_ADtoPave_Installer")
                    ' Show and not ShowDialog, because Show returns at once and Schritte can then
                    ' drive the open form.
                    f.Show()
                    Try
                        Schritte(f)
                    Finally
                        ' Cancel is clicked in Finally, so the form is closed even when an
                        ' assertion in Schritte fails and no window is left open for the next
                        ' test.
                        Klick(Feld(f, "Button_abbrechen"))
                    End Try
                    ' This is reached only when Schritte returned normally. It shows that cancel
                    ' disposes the form rather than only hiding it.
                    Assert.True(f.IsDisposed)
                End Sub)
    End Sub

    ''' <summary>
    ''' Wahl names a radio button that is checked before the click, because the page reads its
    ''' choice when "weiter" is clicked. Nothing means a plain click.
    ''' </summary>
    Private Shared Sub Weiter(ByVal f As Form, Optional ByVal Wahl As String = Nothing)
        If Wahl IsNot Nothing Then CType(Feld(f, Wahl), RadioButton).Checked = True
        Klick(Feld(f, "Button_weiter"))
    End Sub

    ''' <summary>
    ''' Control.Visible also reads False when a parent panel is hidden, so this checks what is
    ''' actually shown.
    ''' </summary>
    Private Shared Function Sichtbar(ByVal f As Form, ByVal Name As String) As Boolean
        Return Steuerelement(f, Name).Visible
    End Function

    <Fact>
    Public Sub Pages_lead_to_the_licence_page_in_both_languages_after_consent()
        ' The run goes through the start page (index 0), the choice page (1) and the licence page
        ' (2) to the key page (3). The language is switched on the way to check that each page's
        ' texts follow the flag clicked.
        Installer(Sub(f)
                      Assert.Equal(0, Glob("AD_Inst_Index"))
                      Assert.Equal("Willkommen zur Installation von ADtoPave", Steuerelement(f, "Label_Willkommen").Text)
                      ' English is chosen on the start page. Every text checked from here on is
                      ' English until PicBox_GER is clicked on the licence page.
                      Klick(Feld(f, "PicBox_ENG"))
                      Assert.Equal("Welcome to the installation of ADtoPave", Steuerelement(f, "Label_Willkommen").Text)
                      Assert.Equal("next", Steuerelement(f, "Button_weiter").Text)
                      Weiter(f)
                      Assert.Equal(1, Glob("AD_Inst_Index"))
                      Assert.True(Sichtbar(f, "Panel_Auswahl") And Not Sichtbar(f, "Panel_Start"))
                      Assert.Equal("Run the first installation of ADtoPave", Steuerelement(f, "Label_Inst1").Text)
                      Weiter(f, "Radio_Installation")
                      Assert.Equal(2, Glob("AD_Inst_Index"))
                      Assert.Equal("Terms of use", Steuerelement(f, "Label_NB").Text)
                      ' weiter only after consent
                      Assert.False(Steuerelement(f, "Button_weiter").Enabled)
                      ' Only the consent radio enables "weiter". Checking "nein" afterwards
                      ' disables it again.
                      CType(Feld(f, "Radio_Liz_ja"), RadioButton).Checked = True
                      Assert.True(Steuerelement(f, "Button_weiter").Enabled)
                      CType(Feld(f, "Radio_Liz_nein"), RadioButton).Checked = True
                      Assert.False(Steuerelement(f, "Button_weiter").Enabled)
                      ' The language is switched on the licence page itself, so the current page's
                      ' texts change without leaving it.
                      Klick(Feld(f, "PicBox_GER"))
                      Assert.Equal("Nutzungsbedingungen", Steuerelement(f, "Label_NB").Text)
                      Assert.Equal("weiter", Steuerelement(f, "Button_weiter").Text)
                      Weiter(f, "Radio_Liz_ja")
                      Assert.Equal(3, Glob("AD_Inst_Index"))
                      Assert.True(Sichtbar(f, "Panel_Inst2") And Not Sichtbar(f, "Panel_Inst1"))
                      Assert.Equal("Lizenz-Key:", Steuerelement(f, "Label_lizKey").Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub Licence_key_is_refused_and_the_licence_page_cannot_be_left()
        Installer(Sub(f)
                      Weiter(f)
                      Weiter(f, "Radio_Installation")
                      Weiter(f, "Radio_Liz_ja")
                      Assert.False(Sichtbar(f, "Label_Liz_pruef_OK"))
                      Assert.False(Steuerelement(f, "Button_weiter").Enabled)
                      ' A name and four key blocks that the installer must refuse. The test
                      ' expects pruef_key to stay 0 after the check.
                      Steuerelement(f, "TextBox_Inst_Name").Text = "Muster"
                      For i = 1 To 4
                          Steuerelement(f, "TextBox_InstK_" & i).Text = "ABCD"
                      Next
                      Klick(Feld(f, "Button_Liz_pruef"))
                      Assert.Equal(0, Glob("pruef_key"))
                      Assert.False(Sichtbar(f, "Label_Liz_pruef_OK"))
                      Assert.False(Steuerelement(f, "Button_weiter").Enabled)
                      ' not even an enabled weiter leaves the page without the checked key
                      Steuerelement(f, "Button_weiter").Enabled = True
                      ' This is a plain click with no radio choice. The index staying at 3 shows
                      ' that the page's own handler refuses the step and does not rely on the
                      ' button's state.
                      Weiter(f)
                      Assert.Equal(3, Glob("AD_Inst_Index"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Folder_choice_takes_the_folder_chosen_in_the_dialog()
        ' The separator is trimmed here and in the assertion, so the comparison holds whether or
        ' not the dialog returns a trailing separator.
        Dim Ziel = Path.GetTempPath().TrimEnd(Path.DirectorySeparatorChar)
        Installer(Sub(f)
                      Weiter(f)
                      Weiter(f, "Radio_Installation")
                      Weiter(f, "Radio_Liz_ja")
                      ' This is set up before the click, because the folder dialog that the button
                      ' opens is modal and the click does not return until the dialog is closed.
                      Beantworten("DialogForm", Sub(d) Ordner_waehlen(d, Ziel))
                      Klick(Feld(f, "Button_Inst_Verzeichnis"))
                      Assert.Equal(Ziel, Steuerelement(f, "TextBox_Inst_Verzeichnis").Text.TrimEnd(Path.DirectorySeparatorChar))
                  End Sub)
    End Sub

    <Fact>
    Public Sub Update_copies_the_program_files_into_the_given_folder()
        ' The "N" format gives 32 hex digits with no hyphens, so each run gets its own target
        ' folder.
        Dim Ziel = Path.Combine(Path.GetTempPath(), "ADtoPave_Update_" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Ziel)
        Try
            Installer(Sub(f)
                          Weiter(f)
                          ' The update choice moves the index from 1 straight to 10. The next two
                          ' clicks go to 50, the status that names the target, and to 51, the end
                          ' page.
                          Weiter(f, "Radio_Update")
                          Assert.Equal(10, Glob("AD_Inst_Index"))
                          Assert.True(Sichtbar(f, "Panel_Update"))
                          Steuerelement(f, "TextBox_Update_Verzeichnis").Text = Ziel
                          Weiter(f)
                          Assert.Equal(50, Glob("AD_Inst_Index"))
                          Assert.Contains(Ziel, Steuerelement(f, "Label_Status").Text)
                          Weiter(f)
                          Assert.Equal(51, Glob("AD_Inst_Index"))
                          Assert.True(Sichtbar(f, "Panel_Ende"))
                          Assert.Equal("Installation erfolgreich abgeschlossen !", Steuerelement(f, "Label_Ende").Text)
                      End Sub)
            ' the installer copies the folder it runs from: here the test host's
            Dim Quelle = Application.StartupPath
            ' Each file below Quelle, with its relative path, must exist under Ziel.
            ' Substring(Quelle.Length + 1) strips the folder and its separator, so with Quelle
            ' "/x/bin" the file "/x/bin/a/b.dll" is looked for as Ziel + "a/b.dll".
            Assert.All(Directory.GetFiles(Quelle, "*", SearchOption.AllDirectories),
                       Sub(d) Assert.True(File.Exists(Path.Combine(Ziel, d.Substring(Quelle.Length + 1))), d))
        Finally
            ' The folder is deleted recursively in Finally, so it is removed even when the
            ' installer or an assertion fails.
            Directory.Delete(Ziel, True)
        End Try
    End Sub

End Class
