Imports System.Windows.Forms

' Answers the modal dialogs that a job opens: a timer finds the dialog once it is shown and hands it to the test.
Friend Module Dialoge

    Public Sub Beantworten(Of T As Form)(ByVal Antwort As Action(Of T))
        Dim Uhr As New Timer With {.Interval = 50}
        AddHandler Uhr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is T AndAlso f.Visible Then
                                         Uhr.Stop()
                                         Uhr.Dispose()
                                         Antwort(DirectCast(f, T))
                                         Return
                                     End If
                                 Next
                             End Sub
        Uhr.Start()
    End Sub

    ''' <summary>A control of a form by its name, also where the form keeps it Friend.</summary>
    Public Function Feld(ByVal f As Control, ByVal Name As String) As Control
        Return f.Controls.Find(Name, True)(0)
    End Function

End Module
