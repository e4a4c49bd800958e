''' <summary>
''' Chart window form that translates its title and menu captions when it loads, then hands every
''' menu command to a shared routine in AD_Chart_Tools, passing itself so that routine works on this
''' form. The language comes from AD_0.Mod_0.Prog_SPN_index, where 1 selects German and 2 selects
''' English. The six window-size items each send a fixed code from 1 to 6 to AD_Chart_Fenster.
''' </summary>
Public Class F_AD_Chart_main_
    Private Sub F_AD_Chart_main__Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Only indexes 1 and 2 are handled, and there is no Case Else, so any other value keeps
        ' the designer captions. The size submenu items are never relabelled here in either
        ' language.
        Select Case AD_0.Mod_0.Prog_SPN_index
            Case 1 '= deutsch
                Me.Text = "ADtoPave - Diagrammdarstellung"
                DateiToolStripMenuItem.Text = "Datei"
                DiagrammSpeichernUnterToolStripMenuItem.Text = "Diagramm speichern unter"
                SeriendatenAusgebenToolStripMenuItem.Text = "Seriendaten ausgeben"
                OptionenToolStripMenuItem.Text = "Optionen"
                AchsoptionenToolStripMenuItem.Text = "Achsoptionen"
                DarstellungsoptionenToolStripMenuItem.Text = "Darstellungsoptionen"
                FenstergrößeToolStripMenuItem.Text = "Fenstergröße"

            Case 2 '= englisch
                Me.Text = "ADtoPave - Chart"
                DateiToolStripMenuItem.Text = "File"
                DiagrammSpeichernUnterToolStripMenuItem.Text = "Save as"
                SeriendatenAusgebenToolStripMenuItem.Text = "Export series data"
                OptionenToolStripMenuItem.Text = "Options"
                AchsoptionenToolStripMenuItem.Text = "Axis options"
                DarstellungsoptionenToolStripMenuItem.Text = "Display options"
                FenstergrößeToolStripMenuItem.Text = "Window size"
        End Select
    End Sub

    Private Sub DiagrammSpeichernUnterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DiagrammSpeichernUnterToolStripMenuItem.Click
        ' Saving and exporting each get only this form, so the helper must find the chart and its
        ' data through it.
        AD_Chart_Tools.AD_Chart_speichern(Me)
    End Sub

    Private Sub SeriendatenAusgebenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SeriendatenAusgebenToolStripMenuItem.Click
        AD_Chart_Tools.AD_Chart_Daten_ausgeben(Me)
    End Sub

    Private Sub X768ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles X768ToolStripMenuItem.Click
        ' The three named size items send codes 1, 2 and 3, and AD_Chart_Fenster alone decides
        ' what each code does.
        AD_Chart_Tools.AD_Chart_Fenster(Me, 1)
    End Sub

    Private Sub X600ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles X600ToolStripMenuItem.Click
        AD_Chart_Tools.AD_Chart_Fenster(Me, 2)
    End Sub

    Private Sub X480ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles X480ToolStripMenuItem.Click
        AD_Chart_Tools.AD_Chart_Fenster(Me, 3)
    End Sub

    ''' <summary>
    ''' These generically named items carry on with codes 4, 5 and 6, so changing a code changes
    ''' which size that item selects.
    ''' </summary>
    Private Sub ToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        AD_Chart_Tools.AD_Chart_Fenster(Me, 4)
    End Sub

    Private Sub ToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        AD_Chart_Tools.AD_Chart_Fenster(Me, 5)
    End Sub

    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        AD_Chart_Tools.AD_Chart_Fenster(Me, 6)
    End Sub

    Private Sub AchsoptionenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AchsoptionenToolStripMenuItem.Click
        ' Axis options and display options use separate loaders, and each one receives this form.
        AD_Chart_Tools.AD_Chart_AOpt_laden(Me)
    End Sub

    Private Sub DarstellungsoptionenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DarstellungsoptionenToolStripMenuItem.Click
        AD_Chart_Tools.AD_Chart_DOpt_laden(Me)
    End Sub
End Class
