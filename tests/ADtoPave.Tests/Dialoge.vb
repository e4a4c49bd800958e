Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Windows.Forms

' What the tests share: one thread for all windows (WinForms under Mono wants one), answers to the
' modal dialogs that a job opens, and the controls and handlers of a window by name.
Friend Module Dialoge

    Private ReadOnly Auftraege As New Concurrent.BlockingCollection(Of Action)
    Private Faden As Threading.Thread
    Private ReadOnly Uhren As New List(Of Timer)
    Private Fehler As Exception

    ''' <summary>Runs a test's steps on the one window thread, as the program's start has set it up.</summary>
    Public Sub Fenster(ByVal Auftrag As Action)
        SyncLock Auftraege
            If Faden Is Nothing Then
                Faden = New Threading.Thread(Sub()
                                                 AD_0.Mod_Dialoge.Dialoge_freigeben_einrichten()
                                                 For Each a In Auftraege.GetConsumingEnumerable()
                                                     a()
                                                 Next
                                             End Sub)
                Faden.IsBackground = True
                Faden.SetApartmentState(Threading.ApartmentState.STA)
                Faden.Start()
            End If
        End SyncLock
        Dim Fehler As Exception = Nothing
        Dim Fertig As New Threading.ManualResetEventSlim
        Auftraege.Add(Sub()
                          Try
                              Auftrag()
                          Catch ex As Exception
                              Fehler = ex
                          Finally
                              ' libgdiplus frees fonts unsafely when the finalizer does it while this thread
                              ' draws: the test's garbage is collected here, while no window works
                              GC.Collect()
                              GC.WaitForPendingFinalizers()
                              Fertig.Set()
                          End Try
                      End Sub)
        If Not Fertig.Wait(TimeSpan.FromSeconds(120)) Then
            ' a window still waits: close them all on the window thread, so the next test can run
            For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                f.BeginInvoke(New Action(Sub()
                                             For Each g As Form In Application.OpenForms.Cast(Of Form).ToList()
                                                 g.Close()
                                             Next
                                         End Sub))
                Exit For
            Next
            Fertig.Wait(TimeSpan.FromSeconds(30))
            Throw New TimeoutException("the window steps did not end within two minutes")
        End If
        If Fehler IsNot Nothing Then ExceptionDispatchInfo.Capture(Fehler).Throw()
    End Sub

    ''' <summary>Once a form whose type name ends with Typ is shown, hands it to Antwort (a timer of its own per answer).</summary>
    Public Sub Beantworten(ByVal Typ As String, ByVal Antwort As Action(Of Form))
        Dim Uhr As New Timer With {.Interval = 100}
        AddHandler Uhr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                                     If f.Visible AndAlso f.GetType().Name.EndsWith(Typ) Then
                                         Uhr.Stop()
                                         Uhr.Dispose()
                                         Antwort(f)
                                         Return
                                     End If
                                 Next
                             End Sub
        Uhr.Start()
    End Sub

    Public Sub Beantworten(Of T As Form)(ByVal Antwort As Action(Of T))
        Beantworten(GetType(T).Name, Sub(f) Antwort(DirectCast(f, T)))
    End Sub

    ''' <summary>Answers the window or dialog whose type name ends with Typ once it is shown; a failing step
    ''' closes it and fails the test that Starten runs, and so does a dialog still open a second after its steps.</summary>
    Public Sub Im(ByVal Typ As String, ByVal Schritte As Action(Of Form))
        Dim Uhr As New Timer With {.Interval = 100}
        Uhren.Add(Uhr)
        AddHandler Uhr.Tick, Sub()
                                 Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name.EndsWith(Typ))
                                 If f Is Nothing Then Return
                                 Uhr.Stop()
                                 ' the tick may come before the window thread went idle with the dialog shown: the
                                 ' idle moment a person always leaves first, in which the program notes its dialogs to
                                 ' give their windows back once hidden (AD_0.Mod_Dialoge), else left disabled
                                 Application.RaiseIdle(EventArgs.Empty)
                                 ' a shared window (F_AD_Error) that the next step shows again counts as closed
                                 Dim Zu = False
                                 Dim Weg As EventHandler = Sub() If Not f.Visible Then Zu = True
                                 AddHandler f.VisibleChanged, Weg
                                 Try
                                     Schritte(f)
                                     ' a dialog that refuses the answer fails the test instead of hanging it
                                     Dim Nach As New Timer With {.Interval = 1000}
                                     Uhren.Add(Nach)
                                     AddHandler Nach.Tick, Sub()
                                                               Nach.Stop()
                                                               RemoveHandler f.VisibleChanged, Weg
                                                               If Zu OrElse Not f.Visible Then Return
                                                               If Fehler Is Nothing Then Fehler = New Exception(Typ & " blieb nach der Antwort offen")
                                                               f.Close()
                                                           End Sub
                                     Nach.Start()
                                 Catch ex As Exception
                                     If Fehler Is Nothing Then Fehler = If(TryCast(ex, TargetInvocationException)?.InnerException, ex)
                                     If f.Visible Then f.Close()
                                 End Try
                             End Sub
        Uhr.Start()
    End Sub

    ''' <summary>Runs Starter on the window thread (it opens the windows). A job still waiting after 60 s on a
    ''' window no step answers fails with the windows open and where it waits; they are closed.</summary>
    Public Sub Starten(ByVal Starter As Action)
        Fehler = Nothing
        Fenster(Sub()
                    Dim Wache As New Timer With {.Interval = 60000}
                    Uhren.Add(Wache)
                    AddHandler Wache.Tick, Sub()
                                               Wache.Stop()
                                               Dim Offen = Application.OpenForms.Cast(Of Form).ToList()
                                               Dim Namen = Offen.Select(Function(x) If(x.GetType().Name = "MessageBoxForm", "MessageBox " & CStr(Feld(x, "msgbox_text")), x.GetType().Name))
                                               Fehler = New TimeoutException("still open: " & String.Join(", ", Namen) & vbLf & Environment.StackTrace, Fehler)
                                               For Each x In Enumerable.Reverse(Offen) : x.Close() : Next
                                           End Sub
                    Wache.Start()
                    Try
                        Starter()
                    Finally
                        For Each u In Uhren : u.Stop() : u.Dispose() : Next
                        Uhren.Clear()
                    End Try
                End Sub)
        If Fehler IsNot Nothing Then ExceptionDispatchInfo.Capture(Fehler).Throw()
    End Sub

    ''' <summary>A member (control, field or property) of an object by its name, also where it is Friend or Private.</summary>
    Public Function Feld(ByVal o As Object, ByVal Name As String) As Object
        Dim t = o.GetType()
        While t IsNot Nothing
            Dim fi = t.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            Dim pi = t.GetProperty(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase Or BindingFlags.DeclaredOnly)
            If pi IsNot Nothing Then Return pi.GetValue(o)
            t = t.BaseType
        End While
        Throw New ArgumentException("no member " & Name)
    End Function

    ''' <summary>Clicks a button, menu item or picture box as the user would.</summary>
    Public Sub Klick(ByVal o As Object)
        If TypeOf o Is ToolStripItem Then
            DirectCast(o, ToolStripItem).PerformClick()
        ElseIf TypeOf o Is Button Then
            DirectCast(o, Button).PerformClick()
        Else
            GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(o, New Object() {EventArgs.Empty})
        End If
    End Sub

End Module
