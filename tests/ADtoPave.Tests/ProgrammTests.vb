Imports System.IO
Imports System.IO.Compression
Imports System.Reflection
Imports System.Windows.Forms
Imports AD_0

' What ProgrammTests and InstallerTests share: the program's Friend modules and default forms by
' reflection (My.Forms' default instances belong to the thread that asks: ask on the window thread),
' and answers to Mono's file and folder dialogs.
Friend Module PV_Hilfe

    ''' <summary>
    ''' The program's assembly, taken from the main window's type: Rufe looks up "ADtoPave." plus a
    ''' module name in it, and Haupt reads the default forms from it.
    ''' </summary>
    Public ReadOnly Prog As Assembly = GetType(ADtoPave.F_AD_Main).Assembly

    ''' <summary>The default instance My.Forms.&lt;Name&gt; of a program (My.Forms is Friend there).</summary>
    Public Function Standardform(ByVal a As Assembly, ByVal Name As String) As Form
        ' The generated My.MyProject class is found by the end of its full name. Its Forms
        ' property is static and non-public, so it is read with GetValue(Nothing). First throws if
        ' the assembly has no such class.
        Dim Formen = a.GetTypes().First(Function(t) t.FullName.EndsWith(".My.MyProject")).GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
        ' Feld reads the member called Name from the forms collection, for example "F_AD_Main",
        ' and the result is cast to Form.
        Return CType(Feld(Formen, Name), Form)
    End Function

    ''' <summary>
    ''' Every test that touches the main window calls this inside Fenster, so it gets the window
    ''' thread's default instance of F_AD_Main.
    ''' </summary>
    Public Function Haupt() As Form
        Return Standardform(Prog, "F_AD_Main")
    End Function

    ''' <summary>Calls a routine of a Friend module (the program's by name, another part's by its type) or a Private handler of a form.</summary>
    Public Function Rufe(ByVal Ziel As Object, ByVal Name As String, ParamArray Werte() As Object) As Object
        ' The target type is picked in one of three ways. A Type is used as given. A String such
        ' as "PV_Main" becomes Prog.GetType("ADtoPave.PV_Main"). Any other object, such as a form,
        ' gives its runtime type. If the string names no type, t is Nothing and the next line
        ' throws.
        Dim t = If(TypeOf Ziel Is Type, CType(Ziel, Type), If(TypeOf Ziel Is String, Prog.GetType("ADtoPave." & CStr(Ziel)), Ziel.GetType()))
        ' Static and instance, public and non-public flags are all set, so this finds both module
        ' routines and a form's private handlers such as Main_Modul_starten. An overloaded name
        ' throws AmbiguousMatchException.
        Dim m = t.GetMethod(Name, BindingFlags.Static Or BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic)
        Try
            ' Module members are Shared, so a string target is invoked with no instance. A form is
            ' passed as the instance. The values in Werte must match the method's parameters, for
            ' example the single 1 for PV_speichern.
            Return m.Invoke(If(TypeOf Ziel Is String, Nothing, Ziel), Werte)
        Catch ex As TargetInvocationException
            ' Throws the program's own exception again with its original stack trace, so a failing
            ' test reports that exception rather than the reflection wrapper.
            Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(ex.InnerException).Throw()
            ' Never reached, because the line above always throws. It only gives the function a
            ' return value on this path.
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Feld's result is cast to Control, so a member that is not a control throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function Steuerelement(ByVal f As Object, ByVal Name As String) As Control
        Return CType(Feld(f, Name), Control)
    End Function

    ''' <summary>Answers Mono's Open / Save As dialog with a file path.</summary>
    Public Sub Datei_waehlen(ByVal f As Form, ByVal Pfad As String)
        ' Holds every control of the dialog, the form itself included, in depth-first order.
        Dim Alle = New List(Of Control)
        ' Sammeln calls itself for each child control, so nested panels are searched to any depth.
        Dim Sammeln As Action(Of Control) = Sub(c)
                                               Alle.Add(c)
                                               For Each k As Control In c.Controls
                                                   Sammeln(k)
                                               Next
                                           End Sub
        Sammeln(f)
        ' The file-name box is the first control whose type is exactly ComboBox and whose text has
        ' no "(*.". The file-type filter box, whose text carries a pattern such as "(*.ADP)", is
        ' skipped that way.
        Alle.First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso Not c.Text.Contains("(*.")).Text = Pfad
        ' The button's mnemonic ampersand is removed before the comparison, so "&Open" counts as
        ' "Open". Clicking it takes the path typed in the box, as a user's click would.
        CType(Alle.First(Function(c) TypeOf c Is Button AndAlso {"Open", "Save"}.Contains(c.Text.Replace("&", ""))), Button).PerformClick()
    End Sub

    ''' <summary>Answers Mono's Browse For Folder dialog with a folder.</summary>
    Public Sub Ordner_waehlen(ByVal f As Form, ByVal Pfad As String)
        ' The folder dialog's form keeps the FolderBrowserDialog in its field "owner". The path is
        ' set there and then the form's accept button is pressed, as after a user's choice.
        CType(Feld(f, "owner"), FolderBrowserDialog).SelectedPath = Pfad
        CType(f.AcceptButton, Button).PerformClick()
    End Sub

End Module

' 013_ADtoPave: the start that ends at the refused licence, and the project jobs behind it, driven
' through the main window's menu handlers and the routines they call.
Public Class ProgrammTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder under the temp path, named with a GUID in "N" format
    ''' (32 hex digits, no hyphens). The trailing separator lets file and folder names be appended
    ''' directly, as in Basis &amp; "Neu". Dispose deletes this folder.
    ''' </summary>
    Private ReadOnly Basis As String = Path.Combine(Path.GetTempPath(), "ADtoPave_PV_" & Guid.NewGuid().ToString("N")) & Path.DirectorySeparatorChar
    ''' <summary>
    ''' The settings folder. The user-data test reads Firmen_Adresse.txt and Firmen_Logo.BLD from
    ''' here.
    ''' </summary>
    Private ReadOnly Einst As String = Basis & "appdata/Einstellungen/"
    ''' <summary>
    ''' The seven folders a project holds. The new-project and Save As tests check that each one
    ''' exists.
    ''' </summary>
    Private Shared ReadOnly Unterordner As String() = {"Versuche", "RDO", "RDO-P", "RStO", "Verkehr", "Material", "Analyse"}

    ''' <summary>The state PV_Programm_load leaves behind a passed licence check, with the
    ''' settings folder in the temp folder and no project open.</summary>
    Public Sub New()
        ' CreateDirectory also makes the appdata folder above it.
        Directory.CreateDirectory(Einst)
        Prog_AppDataPfad_global(1) = 1
        ' Element 2 points the program's app data at the temp folder, and element 3 at the
        ' Vorlageprojekt folder beside the test binaries. The terms-of-use test copies NB.txt from
        ' there.
        Prog_AppDataPfad_global(2) = Basis & "appdata"
        Prog_AppDataPfad_global(3) = Path.Combine(AppContext.BaseDirectory, "Vorlageprojekt") & Path.DirectorySeparatorChar
        ' 0 is the value without an open project. The tests that make, open or import a project
        ' expect 1 afterwards.
        Prog_Status = 0
        ' The settings are loaded first, so PV_Nutzermodus gets the Prog_Nutzer_Mod they hold. The
        ' language test shows that PV_Programm_Einst_laden sets that value.
        Fenster(Sub()
                    Rufe("PV_Main", "PV_Programm_Einst_laden")
                    AD_ModIcons_load()
                    Rufe("PV_Main", "PV_Modul_Auswahl_laden")
                    Rufe("PV_Main", "PV_Nutzermodus", Prog_Nutzer_Mod)
                    Rufe("PV_Main", "PV_SPN_Menue")
                End Sub)
    End Sub

    ''' <summary>
    ''' Cleanup errors are ignored, for example a file the program still holds open, so they cannot
    ''' fail a test that has already passed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            Directory.Delete(Basis, True)
        Catch
        End Try
    End Sub

    ''' <summary>A project made as a new one is (PV_speichern(1)): folders, templates and project file.</summary>
    Private Function Projekt(ByVal Name As String) As String
        ' The project folder ends with a separator. Tests compare Prog_Projekt_Pfad with this
        ' returned value, and the open test expects the same form back from PV_oeffnen.
        Prog_Projekt_Pfad = Basis & Name & Path.DirectorySeparatorChar
        Prog_Projekt_Name = Name
        ' The open test reads this description back from the project file.
        Prog_Projekt_Beschreibung = "Erste Zeile"
        ' a new project has no material database open
        AD_0.Mod_3.MDB_Name = ""
        ' For example, Projekt("Strasse") leaves Basis/Strasse/ holding the subfolders, the
        ' templates and Strasse.ADP, all made by the program's save routine.
        Fenster(Sub() Rufe("PV_Main", "PV_speichern", 1))
        Return Prog_Projekt_Pfad
    End Function

    ''' <summary>Clicks a menu item of the main window (by exact name: Mono's IgnoreCase lookup in Feld misses the Ö items).</summary>
    Private Sub Menue(ByVal Name As String)
        ' In VB, controls declared WithEvents are exposed as properties, so the menu item is read
        ' through GetProperty. Haupt() must run on the window thread, so every caller wraps Menue
        ' in Fenster.
        Klick(GetType(ADtoPave.F_AD_Main).GetProperty(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Haupt()))
    End Sub

    ''' <summary>The project name the main window shows (its default instance belongs to the window thread).</summary>
    Private Function Name_angezeigt() As String
        ' The label is read on the window thread, and the text leaves the lambda through the
        ' captured variable s.
        Dim s = ""
        Fenster(Sub() s = Steuerelement(Haupt(), "Main_Label_PV_Name2").Text)
        Return s
    End Function

    <Fact>
    Public Sub Start_ends_at_the_refused_licence_check()
        Dim Main As Form = Nothing
        ' Set before the window loads. The assertion below checks that the value is still 5, which
        ' shows the start stopped before its later steps.
        Prog_Status = 5
        Fenster(Sub()
                    Main = Haupt()
                    Main.Show()
                    ' Main.IsDisposed below depends on this message being processed here.
                    Application.DoEvents()          ' takes the quit that Application.Exit posts
                End Sub)
        ' Licence status 0, with every module flag 0: the check refused everything.
        Assert.Equal(0, Prog_Liz_Status)
        Assert.All(Prog_Liz_Modul, Sub(x) Assert.Equal(0, x))
        Assert.True(Main.IsDisposed)
        ' nothing behind the check ran: no title from the licence, no start state
        Assert.Equal("ADtoPave", Main.Text)
        Assert.Equal(5, Prog_Status)
        ' Prog_Status is process-wide, so it goes back to the value the constructor sets.
        Prog_Status = 0
    End Sub

    <Fact>
    Public Sub Terms_of_use_show_NB_txt_and_only_acceptance_keeps_the_program()
        ' PV_Prog_NB reads NB.txt beside the running exe: here the test host, so it is laid there for the test
        Dim NB = Path.Combine(Application.StartupPath, "Vorlageprojekt", "NB.txt")
        ' Gelegt is True only when the test lays NB.txt itself. The Finally block then deletes
        ' only in that case.
        Dim Gelegt = Not File.Exists(NB)
        If Gelegt Then
            Directory.CreateDirectory(Path.GetDirectoryName(NB))
            ' The file comes from the template folder the constructor set as element 3.
            File.Copy(Prog_AppDataPfad_global(3) & "NB.txt", NB)
        End If
        Try
            Dim Text = ""
            Dim Zeuge As Form = Nothing
            Fenster(Sub()
                        ' The answer to F_AD_NB is registered before PV_Prog_NB opens the window.
                        ' It records the text shown and accepts.
                        Beantworten("F_AD_NB", Sub(f)
                                                   Text = Steuerelement(f, "TextBox1").Text
                                                   Klick(Feld(f, "Button_OK"))
                                               End Sub)
                        Rufe("PV_Main", "PV_Prog_NB")
                        ' Accepting leaves 1 in Prog_Abfrage. Declining, below, leaves 2.
                        Assert.Equal(1, Prog_Abfrage)
                        ' declining ends the program: every window closes
                        Zeuge = New Form
                        Zeuge.Show()
                        Beantworten("F_AD_NB", Sub(f) Klick(Feld(f, "Button_Abbrechen")))
                        Rufe("PV_Main", "PV_Prog_NB")
                        Application.DoEvents()
                    End Sub)
            ' The text box begins with the heading of NB.txt, so the file's content was shown.
            Assert.StartsWith("Nutzungsbedingungen", Text)
            Assert.Equal(2, Prog_Abfrage)
            Assert.True(Zeuge.IsDisposed)
        Finally
            If Gelegt Then Directory.Delete(Path.GetDirectoryName(NB), True)
        End Try
    End Sub

    <Fact>
    Public Sub New_project_creates_folders_templates_and_project_file()
        Dim Ordner = Basis & "Neu" & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ordner)
        Fenster(Sub()
                    Beantworten("F_PV_anlegen", Sub(f)
                                                    Steuerelement(f, "PV_Name_txt").Text = "Strasse"
                                                    Steuerelement(f, "PV_Ordner_txt").Text = Ordner
                                                    Steuerelement(f, "PV_Beschr_txt").Text = "B 27"
                                                    Klick(Feld(f, "Button_OK"))
                                                End Sub)
                    ' The New menu opens F_PV_anlegen, and the registered answer fills in the
                    ' name, folder and description and presses OK.
                    Menue("NeuToolStripMenuItem")
                End Sub)
        Assert.All(Unterordner, Sub(d) Assert.True(Directory.Exists(Ordner & d), d))
        ' The traffic templates each new project receives in its Verkehr folder.
        For Each d In {"Para_ncT.txt", "Para_Temp_RDO.txt", "Verteilung_ALK.HAL", "Verteilung_T_ncT.HNC", "Verteilung_T_RDO.HRD", "Kist-Zonen.asc"}
            Assert.True(File.Exists(Ordner & "Verkehr/" & d), d)
        Next
        Assert.True(File.Exists(Ordner & "Material/Beispiel/Beispiel.MDB"))
        Dim Zeilen = File.ReadAllLines(Ordner & "Strasse.ADP")
        ' The project file has 9 lines. Index 3 holds the version line, index 5 "Projektname:"
        ' plus the name, and index 7 the description.
        Assert.Equal(9, Zeilen.Length)
        Assert.Equal({"ADtoPave-Version:2018.01.025", "Projektname:Strasse", "B 27"}, {Zeilen(3), Zeilen(5), Zeilen(7)})
        Assert.Equal(1, Prog_Status)
        ' The main window shows the new project's name.
        Assert.Equal("Strasse", Name_angezeigt())
    End Sub

    <Fact>
    Public Sub New_project_overwrites_an_existing_project_once_the_overwrite_is_confirmed()
        ' A project called Strasse already exists in the folder, so the same name in the dialog is
        ' an overwrite.
        Dim Ordner = Projekt("Strasse")
        Dim Hinweise As New List(Of String)
        Fenster(Sub()
                    Beantworten("F_PV_anlegen", Sub(f)
                                                    Steuerelement(f, "PV_Name_txt").Text = "Strasse"
                                                    Steuerelement(f, "PV_Ordner_txt").Text = Ordner
                                                    Steuerelement(f, "PV_Beschr_txt").Text = "ueberschrieben"
                                                    ' every hint is confirmed, for as long as OK runs
                                                    Dim Uhr As New Timer With {.Interval = 100}
                                                    AddHandler Uhr.Tick, Sub()
                                                                             ' ToList takes a snapshot first, because confirming
                                                                             ' a hint closes it and changes Application.OpenForms
                                                                             ' during the loop.
                                                                             For Each h In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.GetType().Name.EndsWith("F_AD_Hinweis_")).ToList()
                                                                                 Hinweise.Add(Steuerelement(h, "TextBox").Text)
                                                                                 Klick(Feld(h, "Button_OK"))
                                                                             Next
                                                                         End Sub
                                                    Uhr.Start()
                                                    Klick(Feld(f, "Button_OK"))
                                                    Uhr.Dispose()
                                                    ' If the form is still open after OK, Cancel closes
                                                    ' it, so the menu call can return.
                                                    If f.Visible Then Klick(Feld(f, "Button_Abbrechen"))
                                                End Sub)
                    Menue("NeuToolStripMenuItem")
                End Sub)
        ' Exactly one hint appeared: the question whether to overwrite the existing project.
        Assert.Equal(1, Hinweise.Count)
        Assert.Contains("existiert bereits", Hinweise(0))
        ' 1 is the confirmed answer, and it is what lets the project be written again.
        Assert.Equal(1, Prog_Abfrage)
        ' Index 7 is the description line, so the overwrite wrote the new project file.
        Assert.Equal("ueberschrieben", File.ReadAllLines(Ordner & "Strasse.ADP")(7))
    End Sub

    <Fact>
    Public Sub Save_rewrites_the_description_in_the_project_file()
        Dim Ordner = Projekt("Strasse")
        ' Saving writes the current global description, so this change must end up at index 7 of
        ' the file.
        Prog_Projekt_Beschreibung = "Zweite Fassung"
        Fenster(Sub() Menue("SpeichernToolStripMenuItem"))
        Dim Zeilen = File.ReadAllLines(Ordner & "Strasse.ADP")
        Assert.Equal(9, Zeilen.Length)
        Assert.Equal("Zweite Fassung", Zeilen(7))
    End Sub

    <Fact>
    Public Sub Save_as_copies_the_project_and_switches_to_the_copy()
        Dim Quelle = Projekt("Strasse")
        Dim Ziel = Basis & "Kopie" & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ziel)
        Fenster(Sub()
                    ' cancelled: the dialog's preset name is no target, the project stays
                    Beantworten("DialogForm", Sub(f) CType(f.CancelButton, Button).PerformClick())
                    Menue("SpeichernUnterToolStripMenuItem")
                    Assert.Equal(Quelle, Prog_Projekt_Pfad)
                    ' The chosen file's folder becomes the project folder and its name the project
                    ' name: Kopie.ADP gives project Kopie in Basis/Kopie/.
                    Beantworten("DialogForm", Sub(f) Datei_waehlen(f, Ziel & "Kopie.ADP"))
                    Menue("SpeichernUnterToolStripMenuItem")
                End Sub)
        Assert.All(Unterordner, Sub(d) Assert.True(Directory.Exists(Ziel & d), d))
        Assert.True(File.Exists(Ziel & "Verkehr/Verteilung_ALK.HAL"))
        Assert.True(File.Exists(Ziel & "Material/Beispiel/Beispiel.MDB"))
        ' Index 5 is the name line of the copy's project file.
        Assert.Equal("Projektname:Kopie", File.ReadAllLines(Ziel & "Kopie.ADP")(5))
        Assert.Equal(Ziel, Prog_Projekt_Pfad)
        Assert.Equal("Kopie", Prog_Projekt_Name)
        Assert.Equal("Kopie", Name_angezeigt())
    End Sub

    ' A project without one of the seven subfolders, as an earlier version left it: the others are copied.
    <Fact>
    Public Sub Save_as_copies_a_project_that_lacks_a_subfolder()
        Dim Quelle = Projekt("Alt")
        ' Removes one of the seven folders from the source, so the copy meets a missing folder.
        Directory.Delete(Quelle & "RDO-P", True)
        Dim Ziel = Basis & "Neu" & Path.DirectorySeparatorChar
        Directory.CreateDirectory(Ziel)
        Fenster(Sub()
                    Beantworten("DialogForm", Sub(f) Datei_waehlen(f, Ziel & "Neu.ADP"))
                    Menue("SpeichernUnterToolStripMenuItem")
                End Sub)
        Assert.True(Directory.Exists(Ziel & "Analyse"))
        Assert.Equal(Ziel, Prog_Projekt_Pfad)
    End Sub

    <Fact>
    Public Sub Backup_export_zips_the_project_folder()
        Projekt("Strasse")
        ' No trailing separator here, so the zip's path is built with Path.Combine.
        Dim Ziel = Basis & "Sicherung"
        Directory.CreateDirectory(Ziel)
        Fenster(Sub()
                    Beantworten("DialogForm", Sub(f) Ordner_waehlen(f, Ziel))
                    ' This is the backup export item. Its name carries a 1 to set it apart from
                    ' the Save item.
                    Menue("SpeichernToolStripMenuItem1")
                End Sub)
        ' The archive is named after the project, so Strasse gives Strasse.zip.
        Using z = ZipFile.OpenRead(Path.Combine(Ziel, "Strasse.zip"))
            ' The separators in entry names are normalised to "/", so the checks hold whichever
            ' separator the archive uses.
            Dim Namen = z.Entries.Select(Function(e) e.FullName.Replace("\", "/")).ToList()
            Assert.Contains("Strasse.ADP", Namen)
            Assert.Contains("Verkehr/Para_ncT.txt", Namen)
            Assert.Contains("Material/Beispiel/Beispiel.MDB", Namen)
        End Using
    End Sub

    ' Backup import as the user does it: the archive, the warning confirmed, the target folder.
    Private Sub Importieren(ByVal Zip As String, ByVal Ziel As String)
        ' The answers are nested so that each is registered before the next window opens. The file
        ' dialog picks the archive, its answer prepares the answer to the warning, and that one
        ' prepares the answer to the folder dialog before OK.
        Beantworten("DialogForm", Sub(f)
                                      Beantworten("F_AD_Hinweis_", Sub(h)
                                                                       Beantworten("DialogForm", Sub(g) Ordner_waehlen(g, Ziel))
                                                                       Klick(Feld(h, "Button_OK"))
                                                                   End Sub)
                                      Datei_waehlen(f, Zip)
                                  End Sub)
        ' The item's name contains "Ö", so the exact lookup in Menue is needed.
        Menue("ÖffnenToolStripMenuItem1")
    End Sub

    <Fact>
    Public Sub Backup_import_empties_the_folder_extracts_and_opens_the_project()
        Dim Quelle = Projekt("Strasse")
        Dim Zip = Basis & "Strasse.zip"
        ' Entries are relative to the project folder, so Strasse.ADP sits at the archive's root.
        ZipFile.CreateFromDirectory(Quelle, Zip)
        Dim Ziel = Basis & "Import"
        ' An old subfolder and file in the target. They must be gone afterwards, because the
        ' import empties the folder.
        Directory.CreateDirectory(Ziel & "/alt")
        File.WriteAllText(Ziel & "/alt.txt", "x")
        ' Cleared so that the name and status asserted below can only come from the import.
        Prog_Projekt_Name = ""
        Prog_Status = 0
        Fenster(Sub()
                    Importieren(Zip, Ziel)
                    Application.DoEvents()          ' PV_oeffnen's Application.Exit
                End Sub)
        Assert.False(File.Exists(Ziel & "/alt.txt"))
        Assert.False(Directory.Exists(Ziel & "/alt"))
        Assert.True(File.Exists(Ziel & "/Verkehr/Para_ncT.txt"))
        Assert.Equal("Strasse", Prog_Projekt_Name)
        ' Ziel has no trailing separator, so both sides are compared without one.
        Assert.Equal(Ziel, Prog_Projekt_Pfad.TrimEnd("/"c, "\"c))
        Assert.Equal(1, Prog_Status)
    End Sub

    ' The folder chosen for the import holds the archive: it is refused, and the archive stays.
    <Fact>
    Public Sub Backup_import_into_the_folder_of_its_archive_keeps_the_archive()
        Dim Quelle = Projekt("Strasse")
        Dim Ziel = Basis & "Import"
        Dim Zip = Ziel & "/Strasse.zip"
        Directory.CreateDirectory(Ziel)
        ZipFile.CreateFromDirectory(Quelle, Zip)
        Dim Gemeldet = False
        Fenster(Sub()
                    ' MessageBoxForm is Mono's message box. The answer only records that the
                    ' refusal was shown and closes it.
                    Beantworten("MessageBoxForm", Sub(m)
                                                      Gemeldet = True
                                                      m.Close()
                                                  End Sub)
                    Importieren(Zip, Ziel)
                End Sub)
        Assert.True(Gemeldet)
        Assert.True(File.Exists(Zip))
        ' The open project is still the source, so the refused import switched to nothing.
        Assert.Equal(Quelle, Prog_Projekt_Pfad)
    End Sub

    <Fact>
    Public Sub Open_reads_name_folder_version_and_description()
        Dim Ordner = Projekt("Strasse")
        Prog_Projekt_Name = ""
        Prog_Projekt_Pfad = ""
        Prog_Projekt_Beschreibung = ""
        Prog_Status = 0
        Fenster(Sub()
                    ' Cleared so that the name checked at the end must be one that PV_oeffnen set.
                    Steuerelement(Haupt(), "Main_Label_PV_Name2").Text = ""
                    ' The project file is passed straight to PV_oeffnen, with no file dialog.
                    Rufe("PV_Main", "PV_oeffnen", 2, Ordner & "Strasse.ADP")
                    Application.DoEvents()          ' PV_oeffnen's Application.Exit
                End Sub)
        Assert.Equal("Strasse", Prog_Projekt_Name)
        Assert.Equal(Ordner, Prog_Projekt_Pfad)
        ' Only the text matters here, so trailing whitespace the read may leave is trimmed.
        Assert.Equal("Erste Zeile", Prog_Projekt_Beschreibung.TrimEnd())
        Assert.Equal("2018.01.025", Prog_Projekt_ADtoPave_Version)
        Assert.Equal(1, Prog_Status)
        Assert.Equal("Strasse", Name_angezeigt())
    End Sub

    <Fact>
    Public Sub Language_and_user_mode_change_the_texts_and_are_kept_in_the_settings()
        Fenster(Sub()
                    ' The texts switch to English at once: the menu, a group box and the user-mode
                    ' label.
                    Menue("EnglishToolStripMenuItem")
                    Assert.Equal("Project", CType(Feld(Haupt(), "ProjektToolStripMenuItem"), ToolStripItem).Text)
                    Assert.Equal("General", Steuerelement(Haupt(), "GroupBox_Allg").Text)
                    Assert.Equal("Standard User", Steuerelement(Haupt(), "Main_txt_BMod").Text)
                    Menue("ExperteToolStripMenuItem")
                    Assert.Equal("Expert", Steuerelement(Haupt(), "Main_txt_BMod").Text)
                    ' Both globals are overwritten before the reload. Values of 2 after it can
                    ' only come from the settings that English and Expert stored.
                    Prog_SPN_index = 1
                    Prog_Nutzer_Mod = 1
                    Rufe("PV_Main", "PV_Programm_Einst_laden")
                    Assert.Equal({2, 2}, {Prog_SPN_index, Prog_Nutzer_Mod})
                    Menue("DeutschToolStripMenuItem")
                    Menue("StandardanwenderToolStripMenuItem")
                    Assert.Equal("Projekt", CType(Feld(Haupt(), "ProjektToolStripMenuItem"), ToolStripItem).Text)
                    Assert.Equal("Standardanwender", Steuerelement(Haupt(), "Main_txt_BMod").Text)
                    Rufe("PV_Main", "PV_Programm_Einst_laden")
                    ' After German and Standardanwender the settings hold 1 and 1, so each menu
                    ' choice is written through.
                    Assert.Equal({1, 1}, {Prog_SPN_index, Prog_Nutzer_Mod})
                End Sub)
    End Sub

    <Fact>
    Public Sub User_data_store_address_and_logo_and_read_them_back()
        Dim Png = Basis & "logo.png"
        ' A 20 by 10 bitmap saved as PNG is the logo file the dialog picks.
        Using b As New Drawing.Bitmap(20, 10)
            b.Save(Png, Drawing.Imaging.ImageFormat.Png)
        End Using
        Dim Gelesen = ""
        Dim Logo_gelesen = False
        Fenster(Sub()
                    Beantworten("F_PV_Nutzerdaten", Sub(f)
                                                        Steuerelement(f, "Text_Bearbeiter").Text = "Firma Muster" & vbCrLf & "Strasse 1"
                                                        ' The file dialog's answer is registered before
                                                        ' PicBox_Add opens that dialog.
                                                        Beantworten("DialogForm", Sub(d) Datei_waehlen(d, Png))
                                                        Klick(Feld(f, "PicBox_Add"))
                                                        Klick(Feld(f, "Button_OK"))
                                                    End Sub)
                    Menue("NutzerdatenToolStripMenuItem")
                    ' Checked between the two openings: OK stored the logo in the settings folder.
                    Assert.True(File.Exists(Einst & "Firmen_Logo.BLD"))
                    Beantworten("F_PV_Nutzerdaten", Sub(f)
                                                        ' The second opening shows what was read back from
                                                        ' the settings, and then deletes the logo.
                                                        Gelesen = Steuerelement(f, "Text_Bearbeiter").Text
                                                        Logo_gelesen = CType(Feld(f, "PicBox_Logo"), PictureBox).Image IsNot Nothing
                                                        Klick(Feld(f, "PicBox_Del"))
                                                        Klick(Feld(f, "Button_OK"))
                                                    End Sub)
                    Menue("NutzerdatenToolStripMenuItem")
                End Sub)
        ' The two lines typed in the address box are stored as two lines of Firmen_Adresse.txt.
        Assert.Equal({"Firma Muster", "Strasse 1"}, File.ReadAllLines(Einst & "Firmen_Adresse.txt"))
        Assert.Equal("Firma Muster" & vbCrLf & "Strasse 1" & vbCrLf, Gelesen)   ' read from the file: each line ends with a break
        Assert.True(Logo_gelesen)
        Assert.False(File.Exists(Einst & "Firmen_Logo.BLD"))
    End Sub

    ' The percentile window: a calculation with its boxes left empty is reported.
    <Fact>
    Public Sub Percentile_window_reports_empty_input()
        Dim Meldungen As New List(Of String)
        Fenster(Sub()
                    ' A new instance rather than the default one. Using disposes it after both
                    ' buttons.
                    Using f As New ADtoPave.F_Percentil_test
                        f.Show()
                        For Each Knopf In {"Button_StdNV_Percentil", "Button_FVert_Percentil"}
                            ' Registered anew before each click, since each empty calculation
                            ' shows its own message box.
                            Beantworten("MessageBoxForm", Sub(d)
                                                              Meldungen.Add(CStr(Feld(d, "msgbox_text")))
                                                              d.Close()
                                                          End Sub)
                            Klick(Feld(f, Knopf))
                        Next
                    End Using
                End Sub)
        Assert.Equal({"Fehlerhafte Eingangsdaten!", "Fehlerhafte Eingangsdaten!"}, Meldungen)
    End Sub

    ''' <summary>A project with two material databases (PMS among them), a test evaluation and an RDO calculation.</summary>
    Private Function Verwaltung() As String
        Dim Ordner = Projekt("Verw")
        Directory.CreateDirectory(Ordner & "Material/PMS")
        ' The PMS database is a copy of the example database. The management window may not delete
        ' it.
        File.Copy(Ordner & "Material/Beispiel/Beispiel.MDB", Ordner & "Material/PMS/PMS.MDB")
        Directory.CreateDirectory(Ordner & "Versuche/Serie1")
        ' An evaluation file with its header and index lines, joined with CRLF.
        File.WriteAllText(Ordner & "Versuche/Serie1/Serie1.AWC", String.Join(vbCrLf, "----", "Versuchsauswahl : Serie1", "----", "", "Index :1", "", "Index :2", "", "Index :1", ""))
        Directory.CreateDirectory(Ordner & "RDO/Calc1")
        File.WriteAllText(Ordner & "RDO/Calc1/Calc1.DIM", String.Join(vbCrLf, "----", "RDO", "Berechnungsverfahren :1", "----", ""))
        Return Ordner
    End Function

    ''' <summary>Clicks the cell of a grid row (as its CellContentClick reports it).</summary>
    Private Sub Zelle(ByVal f As Form, ByVal Grid As String, ByVal Spalte As Integer, ByVal Name As String)
        Dim g = CType(Feld(f, Grid), DataGridView)
        ' The row whose first cell equals Name. First throws if the grid has no such row.
        Dim Zeile = g.Rows.Cast(Of DataGridViewRow).First(Function(r) CStr(r.Cells(0).Value) = Name).Index
        ' OnCellContentClick is protected, so it is called by reflection. That raises
        ' CellContentClick for the given column and row, as a click on the cell's content would.
        GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(g, {New DataGridViewCellEventArgs(Spalte, Zeile)})
    End Sub

    Private Function Reihen(ByVal f As Form, ByVal Grid As String) As Integer
        Return CType(Feld(f, Grid), DataGridView).RowCount
    End Function

    <Fact>
    Public Sub Project_management_lists_the_project_data_and_deletes_a_confirmed_database()
        Dim Ordner = Verwaltung()
        Dim Anzahl As Integer() = Nothing
        Fenster(Sub()
                    Beantworten("F_PV_Main", Sub(f)
                                                 ' The counts before any deletion: two databases, one
                                                 ' evaluation and one calculation.
                                                 Anzahl = {Reihen(f, "DataGrid_MDB"), Reihen(f, "DataGrid_VA"), Reihen(f, "DataGrid_RDO_RSO")}
                                                 ' Confirms the delete question raised by clicking
                                                 ' column 3 of Beispiel's row.
                                                 Beantworten("F_AD_Hinweis_", Sub(h) Klick(Feld(h, "Button_OK")))
                                                 Zelle(f, "DataGrid_MDB", 3, "Beispiel")
                                                 ' Appends the database count after the confirmed
                                                 ' delete, so the expected array is {2, 1, 1, 1}.
                                                 Anzahl = Anzahl.Concat({Reihen(f, "DataGrid_MDB")}).ToArray()
                                                 Klick(Feld(f, "Button_Schliessen"))
                                             End Sub)
                    Rufe("PV_Verwaltung", "PV_VW_starten")
                End Sub)
        Assert.Equal({2, 1, 1, 1}, Anzahl)
        Assert.False(Directory.Exists(Ordner & "Material/Beispiel"))
    End Sub

    <Fact>
    Public Sub Project_management_keeps_the_PMS_database_and_what_is_not_confirmed()
        Dim Ordner = Verwaltung()
        Dim Hinweise As New List(Of String)
        ' Builds an answer that records the hint's text and then presses the named button.
        Dim Antwort = Function(Knopf As String) New Action(Of Form)(Sub(h)
                                                                        Hinweise.Add(Steuerelement(h, "TextBox").Text)
                                                                        Klick(Feld(h, Knopf))
                                                                    End Sub)
        Fenster(Sub()
                    Beantworten("F_PV_Main", Sub(f)
                                                 ' OK is pressed on the PMS hint too, yet the
                                                 ' database stays, and that hint says it cannot be
                                                 ' deleted.
                                                 Beantworten("F_AD_Hinweis_", Antwort("Button_OK"))
                                                 Zelle(f, "DataGrid_MDB", 3, "PMS")
                                                 Beantworten("F_AD_Hinweis_", Antwort("Button_Abbrechen"))
                                                 Zelle(f, "DataGrid_VA", 4, "Serie1")
                                                 Beantworten("F_AD_Hinweis_", Antwort("Button_Abbrechen"))
                                                 Zelle(f, "DataGrid_RDO_RSO", 4, "Calc1")
                                                 ' Closed directly, so the window goes without the
                                                 ' Schliessen button.
                                                 f.Close()
                                             End Sub)
                    Rufe("PV_Verwaltung", "PV_VW_starten")
                End Sub)
        Assert.Equal(3, Hinweise.Count)
        Assert.Contains("kann nicht gelöscht werden", Hinweise(0))
        Assert.True(Directory.Exists(Ordner & "Material/PMS"))
        Assert.True(File.Exists(Ordner & "Versuche/Serie1/Serie1.AWC"))
        Assert.True(File.Exists(Ordner & "RDO/Calc1/Calc1.DIM"))
    End Sub

    ''' <summary>Runs Starten on the window thread and closes each window it opens modally (after
    ''' Antwort, if given), naming them in the order they opened.</summary>
    Private Function Module_oeffnen(ByVal Starten As Action, Optional ByVal Antwort As Action(Of Form) = Nothing) As List(Of String)
        Dim Offen As New List(Of String)
        Fenster(Sub()
                    ' As in the overwrite test, a Timer on the window thread sees modal windows
                    ' while Starten waits for them. Closing each one lets Starten go on to the
                    ' next module.
                    Dim Uhr As New Timer With {.Interval = 200}
                    AddHandler Uhr.Tick, Sub()
                                             ' Only visible modal forms are listed. ToList takes a
                                             ' snapshot because Close changes OpenForms.
                                             For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.Modal).ToList()
                                                 Offen.Add(f.GetType().Name)
                                                 If Antwort IsNot Nothing Then Antwort(f)
                                                 f.Close()
                                             Next
                                         End Sub
                    Uhr.Start()
                    Try
                        Starten()
                    Finally
                        ' Disposed even when Starten throws, so no further ticks close later
                        ' windows.
                        Uhr.Dispose()
                    End Try
                End Sub)
        Return Offen
    End Function

    <Fact>
    Public Sub Module_boxes_open_their_module_windows()
        Projekt("Module")
        Dim Offen = Module_oeffnen(Sub()
                                       ' Eleven module numbers, and the assertion below lists
                                       ' eleven window types in the same order. For example, 7
                                       ' opens F_RDO_Asphalt_main_ and 13 opens
                                       ' F_RDO_Asphalt_Q_main_.
                                       For Each n In {1, 2, 4, 6, 7, 8, 10, 11, 13, 19, 23}
                                           Rufe(Haupt(), "Main_Modul_starten", n)
                                       Next
                                   End Sub)
        Assert.Equal({"F_VA_main_", "F_MDB_Main_", "F_KuV_main_", "F_RStO_main_", "F_RDO_Asphalt_main_", "F_RSO_Auswahl_Verfahren_",
                      "F_ANA_main_", "F_SPP_main_", "F_RDO_Asphalt_Q_main_", "F_PMS_Asphalt_main_", "F_AirField_Main_"}, Offen)
    End Sub

    <Fact>
    Public Sub Module_hand_over_opens_the_cross_section_window_with_the_handed_file()
        Projekt("Module")
        Dim Uebernommen = ""
        Dim Offen = Module_oeffnen(Sub() Rufe(Haupt(), "Main_Modul_starten", 7),
                                   Sub(f)
                                       ' what the RDO window sets when a cross-section file is chosen in it
                                       If TypeOf f Is QUADAVAN.F_RDO_Asphalt_main_ Then Mod_1.Prog_Modul_Wechsel = {1, "Q1", 3, 1}
                                       ' Inside the cross-section window, element 0 reads 0 and
                                       ' the name is "Q1", which gives "0Q1".
                                       If TypeOf f Is QUADAVAN.F_RDO_Asphalt_Q_main_ Then Uebernommen = CStr(Mod_1.Prog_Modul_Wechsel(0)) & Mod_1.Prog_RDO_RSO_Name
                                   End Sub)
        ' Only the first two windows matter: the handed file opened the cross-section window right
        ' after the RDO one.
        Assert.Equal({"F_RDO_Asphalt_main_", "F_RDO_Asphalt_Q_main_"}, Offen.Take(2))
        Assert.Equal("0Q1", Uebernommen)
    End Sub

End Class
