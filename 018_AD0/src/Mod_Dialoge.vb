''' <summary>
''' Mono's ShowDialog disables the other open windows and gives them back only when the dialog is
''' closed, not when it is hidden, as the program's dialogs do (Me.Hide). So, as .NET does, once a
''' dialog is hidden the newest dialog still shown is enabled again, and with no dialog shown every
''' window. The order of the dialogs is the order in which they were seen shown. The program's start
''' calls this once.
''' </summary>
Public Module Mod_Dialoge

    Private Dialoge_eingerichtet As Boolean
    Private ReadOnly Dialoge_offen As New List(Of Form)
    Private ReadOnly Dialoge_bekannt As New HashSet(Of Form)

    Public Sub Dialoge_freigeben_einrichten()
        If Dialoge_eingerichtet Then Exit Sub
        Dialoge_eingerichtet = True
        AddHandler Application.Idle, AddressOf Dialoge_freigeben
    End Sub

    Private Sub Dialoge_freigeben(ByVal sender As Object, ByVal e As EventArgs)
        Dialoge_offen.RemoveAll(Function(f) f.IsDisposed OrElse Not (f.Visible AndAlso f.Modal))
        Dialoge_bekannt.RemoveWhere(Function(f) f.IsDisposed)
        For Each f As Form In Application.OpenForms
            If f.Visible AndAlso f.Modal AndAlso Not Dialoge_offen.Contains(f) Then
                Dialoge_offen.Add(f)
                ' hidden: give the windows back at once, not only at the next idle moment
                If Dialoge_bekannt.Add(f) Then AddHandler f.VisibleChanged, AddressOf Dialoge_freigeben
            End If
        Next
        If Dialoge_offen.Count > 0 Then
            Dim Dialog As Form = Dialoge_offen(Dialoge_offen.Count - 1)
            If Not Dialog.Enabled Then Dialog.Enabled = True
        Else
            For Each f As Form In Application.OpenForms
                If Not f.Enabled Then f.Enabled = True
            Next
        End If
    End Sub

End Module
