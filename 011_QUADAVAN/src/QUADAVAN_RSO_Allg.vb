' Builds and shows a file-picker dialog listing the calculation files of the current project, then
' hands the chosen file back through three ByRef parameters. It scans each subfolder of the
' project's RDO folder for .DIM files and each subfolder of RDO-P for .PRB files. Each file is
' read with OpenFileFI, and one character of its fourth returned string serves as a type code that
' decides, together with Prog_TOOL status Prog_Tool_Status, whether a grid row is added and with
' which label. Each row holds the name, the method label, the calculation type, the model and an
' open button that marks the file named in Prog_RDO_RSO_Name. After ShowDialog, the shared
' Prog_Abfrage and F_RDO_RSO_Datei_oeffnen_.temp_Cell decide which row is read back and mapped to
' numeric codes.
Imports System
Imports System.IO
Imports System.Windows.Forms
Imports System.Windows.Forms.DatagridView
Imports System.Drawing
Imports System.Math
Imports AD_0
Imports AD_DatVerw


Public Class QUADAVAN_RSO_Allg


    ''' <summary>
    ''' The parameters are written only when the dialog ends with Prog_Abfrage = 1. temp_Datei_Name
    ''' gets the row's file name, temp_BVerf gets 1, 2 or 3 for the RDO, RSO and RDO (Q) labels, and
    ''' temp_Verf gets 1 or 2 for deterministic or probabilistic. In every other case the caller's
    ''' values stay as they were, so a caller can preset them to detect a cancel.
    ''' </summary>
    Public Shared Sub QUADAVAN_Datei_Auswahl_oeffnen(ByRef temp_Datei_Name As String, _
                                                   ByRef temp_BVerf As Integer, ByRef temp_Verf As Integer)


        Dim Inhalt As Long
        Dim Datei_String() As String = New String(1) {}
        Dim Pfad As String
        Dim Zeile As Integer
        Dim Dateiname As String
        Dim Zeichen_Anzahl As Integer
        Dim test As Integer

        Dim Fehler_Nummer_aus_Function As Integer
        Dim Form_Datei_oeffnen As New F_RDO_RSO_Datei_oeffnen_
        Dim Aktive_Spalte As Integer
        Dim temp_Merkmal As String
        ' Index 0 is unused. Entries 1 to 5 hold the localized texts written into columns 2 to 4,
        ' and the read-back at the end compares column 2 against both language variants of entries
        ' 1 and 5.
        Dim Prog_Sprache(5) As String


        ' A Prog_SPN_index other than 1 or 2 leaves every entry Nothing, so rows get empty texts
        ' and temp_Verf is never set.
        Select Case Prog_SPN_index
            Case 1
                Prog_Sprache(1) = "deterministisch"
                Prog_Sprache(2) = "Mehrschichtentheorie"
                Prog_Sprache(3) = "geöffnet"
                Prog_Sprache(4) = "öffnen"
                Prog_Sprache(5) = "probabilistisch"
            Case 2
                Prog_Sprache(1) = "deterministic"
                Prog_Sprache(2) = "Multi-Layer-Theory"
                Prog_Sprache(3) = "opend"
                Prog_Sprache(4) = "open"
                Prog_Sprache(5) = "probabilistic"
        End Select

        ' The Try has no Catch. A missing RDO or RDO-P folder, or a type character that cannot be
        ' converted, raises an exception to the caller, while Finally still disposes the dialog.
        Try
        With Form_Datei_oeffnen
            ' The grid is emptied first. Zeile then counts the added rows, and each addition grows
            ' RowCount by one, so the new row sits at index Zeile - 1.
            .DataGrid_Datei.RowCount = 0
            Zeile = 0
            '-------------------------------------------------------------------------------
            'Suche der DIM-Files
            '-----------------------------------------------------------------------------
            Pfad = Prog_Projekt_Pfad & "RDO\"

            ' Only the direct subfolders of RDO are scanned, one level deep; a .DIM file lying
            ' directly in RDO itself gets no row.
            Dim s() As String = System.IO.Directory.GetDirectories(Pfad)
            Dim ddir As System.IO.DirectoryInfo
            Dim dir As System.IO.DirectoryInfo
            Dim fi As System.IO.FileInfo

            ddir = New System.IO.DirectoryInfo(Pfad)
            ddir.GetFiles("*.DIM")

            For Each deleteFolder As String In s
                dir = New System.IO.DirectoryInfo(deleteFolder)
                For Each fi In dir.GetFiles("*.DIM")
                    ' Cuts the four-character extension. For "ABC.DIM" the length is 7 and
                    ' Mid(..., 1, 3) gives "ABC", which is shown in column 0, compared with
                    ' Prog_RDO_RSO_Name and used to rebuild the full path.
                    Zeichen_Anzahl = Len(fi.Name)
                    Dateiname = Mid(fi.Name, 1, Zeichen_Anzahl - 4)

                    Pfad = deleteFolder & "\" & Dateiname & ".DIM"
                    Fehler_Nummer_aus_Function = 0
                    ' Every listed file is read. A file that reports an error is skipped and the
                    ' scan goes on with the next file.
                    OpenFileFI(Pfad, Inhalt, Datei_String, Fehler_Nummer_aus_Function)
                    If Fehler_Nummer_aus_Function > 0 Then Continue For
                    ' Takes character 23 of the fourth returned string as a one-digit type code.
                    ' The implicit String-to-Integer conversion throws if that character is not a
                    ' digit or is missing, for example when the string is shorter than 23
                    ' characters.
                    test = Mid(Datei_String(3), 23, 1)
                    ' Codes 0, 1 and 3 belong to the RDO branch and are listed only when
                    ' Prog_Tool_Status is 1 or 13. Code 2 is handled by the RSO test below, and
                    ' any other code adds no row.
                    If (test = 1 Or test = 0 Or test = 3) Then
                        '..Suche nach RDO-Asphalt
                        If ((Prog_Tool_Status = 1 Or Prog_Tool_Status = 13) And (test = 1 Or test = 0)) Then
                            ' Code 0 or 1 gives a yellow "RDO Asphalt" row; after the dialog, this
                            ' exact text is mapped to temp_BVerf = 1.
                            Zeile = Zeile + 1

                            .DataGrid_Datei.RowCount = Zeile
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Value = Dateiname
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).ReadOnly = True

                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Value = "RDO Asphalt"
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Style.BackColor = Color.Yellow
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).ReadOnly = True

                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Value = Prog_Sprache(1)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).ReadOnly = True
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Style.BackColor = Color.LightGreen
                            '---------------------------------------------------------
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).Value = Prog_Sprache(2)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).ReadOnly = True

                            ' The file whose name equals Prog_RDO_RSO_Name is marked as already
                            ' open: its button gets the salmon colour and the Prog_Sprache(3)
                            ' text, and its name cell is selected. Every other row gets the grey
                            ' open button.
                            If Prog_RDO_RSO_Name = Dateiname Then
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                       DataGridViewButtonCell).Value = Prog_Sprache(3)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                           DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Selected = True
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            Else
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                       DataGridViewButtonCell).Value = Prog_Sprache(4)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                           DataGridViewButtonCell).Style.BackColor = Color.LightGray
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            End If
                        End If 'Prog_Tool_Status = 1
                        '..Suche nach RDO-Asphalt SF
                        If ((Prog_Tool_Status = 1 Or Prog_Tool_Status = 13) And test = 3) Then
                            ' Code 3 gives an orange "RDO Asphalt (Q)" row, mapped back to
                            ' temp_BVerf = 3; the label must stay identical to the comparison made
                            ' after the dialog.
                            Zeile = Zeile + 1

                            .DataGrid_Datei.RowCount = Zeile
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Value = Dateiname
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).ReadOnly = True

                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Value = "RDO Asphalt (Q)"
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Style.BackColor = Color.Orange
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).ReadOnly = True
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Value = Prog_Sprache(1)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).ReadOnly = True
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Style.BackColor = Color.LightGreen
                            '---------------------------------------------------------
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).Value = Prog_Sprache(2)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).ReadOnly = True

                            If Prog_RDO_RSO_Name = Dateiname Then
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                       DataGridViewButtonCell).Value = Prog_Sprache(3)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                           DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Selected = True
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            Else
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                                                  DataGridViewButtonCell).Value = Prog_Sprache(4)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                             DataGridViewButtonCell).Style.BackColor = Color.LightGray
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            End If
                        End If 'Prog_Tool_Status = 1 And test = 3
                    End If
                    '..Suche nach RSO-Asphalt
                    If test = 2 Then
                        ' Code 2 is listed only for tool status 2 or 3 and is labelled "RSO
                        ' Asphalt", which maps back to temp_BVerf = 2.
                        If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then

                            Zeile = Zeile + 1

                            .DataGrid_Datei.RowCount = Zeile
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Value = Dateiname
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).ReadOnly = True

                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Value = "RSO Asphalt"
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Style.BackColor = Color.Orange
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).ReadOnly = True
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Value = Prog_Sprache(1)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).ReadOnly = True
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Style.BackColor = Color.LightGreen
                            '---------------------------------------------------------

                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).Value = Prog_Sprache(2)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).ReadOnly = True
                            '---------------------------------------------------------
                            If Prog_RDO_RSO_Name = Dateiname Then
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                       DataGridViewButtonCell).Value = Prog_Sprache(3)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                             DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Selected = True
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            Else
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                       DataGridViewButtonCell).Value = Prog_Sprache(4)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                             DataGridViewButtonCell).Style.BackColor = Color.LightGray
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            End If
                        End If 'Prog_Tool_Status= 2 or 3 (RSO)
                    End If  'RSO
                Next
            Next
            '-------------------------------------------------------------------------------
            'Suche der PRB-Files
            '-----------------------------------------------------------------------------
            Dim sP() As String = System.IO.Directory.GetDirectories(Prog_Projekt_Pfad & "RDO-P\")

            ' Same one-level scan over the subfolders of RDO-P, this time for .PRB files. These
            ' rows get the probabilistic text in column 2 on a light blue background, so the
            ' read-back sets temp_Verf = 2.
            For Each deleteFolder As String In sP
                Dim dirP As System.IO.DirectoryInfo
                Dim fiP As System.IO.FileInfo
                dirP = New System.IO.DirectoryInfo(deleteFolder)

                For Each fiP In dirP.GetFiles("*.PRB")
                    Zeichen_Anzahl = Len(fiP.Name)
                    Dateiname = Mid(fiP.Name, 1, Zeichen_Anzahl - 4)

                    Pfad = deleteFolder & "\" & Dateiname & ".PRB"
                    Fehler_Nummer_aus_Function = 0
                    OpenFileFI(Pfad, Inhalt, Datei_String, Fehler_Nummer_aus_Function)
                    ' As in the .DIM scan, a file whose read reports an error is skipped without a
                    ' row.
                    If Fehler_Nummer_aus_Function > 0 Then Continue For
                    test = Mid(Datei_String(3), 23, 1)
                    ' Unlike the .DIM scan, code 1 is accepted here only for tool status 1, not
                    ' 13, and codes 0 and 3 add no row.
                    If (test = 1 AndAlso Prog_Tool_Status = 1) Then
                        '..Suche nach RDO-Asphalt-Probabilistik
                        Zeile = Zeile + 1
                        .DataGrid_Datei.RowCount = Zeile
                        '_____Datei__________________________________________
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Value = Dateiname
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(0).ReadOnly = True
                        '_____Verfahren______________________________________
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Value = "RDO Asphalt"
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Style.BackColor = Color.Yellow
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(1).ReadOnly = True
                        '_____Berechnungsart_________________________________
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Value = Prog_Sprache(5)
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(2).ReadOnly = True
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Style.BackColor = Color.LightBlue
                        '_____Berechnungsmodel______________________________
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(3).Value = Prog_Sprache(2)
                        .DataGrid_Datei.Rows(Zeile - 1).Cells(3).ReadOnly = True

                        If Prog_RDO_RSO_Name = Dateiname Then
                            DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                              DataGridViewButtonCell).Value = Prog_Sprache(3)
                            DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                            DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Selected = True
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                        Else
                            DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                                DataGridViewButtonCell).Value = Prog_Sprache(4)
                            DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                                DataGridViewButtonCell).Style.BackColor = Color.LightGray
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                        End If
                    End If

                    '..Suche nach RSO-Asphalt-Probabilistik

                    If test = 2 Then
                        ' Code 2 with tool status 2 or 3 gives a probabilistic RSO row with the
                        ' same label as the deterministic one; only column 2 tells the two apart.
                        If Prog_Tool_Status = 2 Or Prog_Tool_Status = 3 Then
                            Zeile = Zeile + 1
                            .DataGrid_Datei.RowCount = Zeile
                            '_____Datei__________________________________________
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Value = Dateiname
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(0).ReadOnly = True
                            '_____Verfahren______________________________________
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Value = "RSO Asphalt"
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).Style.BackColor = Color.Orange
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(1).ReadOnly = True
                            '_____Berechnungsart_________________________________
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Value = Prog_Sprache(5)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).ReadOnly = True
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(2).Style.BackColor = Color.LightBlue
                            '_____Berechnungsmodel______________________________
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).Value = Prog_Sprache(2)
                            .DataGrid_Datei.Rows(Zeile - 1).Cells(3).ReadOnly = True
                            '-----------------------------------------------------
                            If Prog_RDO_RSO_Name = Dateiname Then
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                        DataGridViewButtonCell).Value = Prog_Sprache(3)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                           DataGridViewButtonCell).Style.BackColor = Color.LightSalmon
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(0).Selected = True
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            Else
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                        DataGridViewButtonCell).Value = Prog_Sprache(4)
                                DirectCast(.DataGrid_Datei.Rows(Zeile - 1).Cells(4), _
                                        DataGridViewButtonCell).Style.BackColor = Color.LightGray
                                .DataGrid_Datei.Rows(Zeile - 1).Cells(4).Selected = False
                            End If
                        End If
                    End If 'RSO
                Next
            Next
            '----------------------------------------------------------------------------
            Prog_Abfrage = 0
            ' Prog_Abfrage is reset to 0 just before this call, so a dialog closed without setting
            ' it counts as no choice. ShowDialog blocks until the dialog closes, and only a value
            ' of 1 afterwards leads to reading a row back.
            .ShowDialog()
            '------------------------------------------------------------

            If Prog_Abfrage = 1 Then
                ' temp_Cell(1) is used as the row index into DataGrid_Datei. The grid can still be
                ' read here because a form shown with ShowDialog is only hidden by closing, and
                ' this one is disposed only in Finally.
                Aktive_Spalte = F_RDO_RSO_Datei_oeffnen_.temp_Cell(1)
                temp_Merkmal = F_RDO_RSO_Datei_oeffnen_.temp_Cell(2)
                temp_Datei_Name = .DataGrid_Datei.Rows(Aktive_Spalte).Cells(0).Value
                ' The row's texts are read back rather than kept in a separate list, so the labels
                ' written above and the comparisons below must match exactly.
                Dim test_value As String = .DataGrid_Datei.Rows(Aktive_Spalte).Cells(1).Value
                temp_Merkmal = .DataGrid_Datei.Rows(Aktive_Spalte).Cells(2).Value

                ' A label other than these three leaves temp_BVerf unchanged.
                If test_value = "RDO Asphalt" Then temp_BVerf = 1
                If test_value = "RSO Asphalt" Then temp_BVerf = 2
                If test_value = "RDO Asphalt (Q)" Then temp_BVerf = 3

                ' Both language variants are compared, so the mapping works whichever language
                ' filled the grid. A Nothing text from an unknown language matches neither and
                ' leaves temp_Verf unchanged.
                If temp_Merkmal = "deterministisch" Or temp_Merkmal = "deterministic" Then temp_Verf = 1
                If temp_Merkmal = "probabilistisch" Or temp_Merkmal = "probabilistic" Then temp_Verf = 2
                .Close()
            End If
        End With
        Finally
            ' Runs on every path, including exceptions from the folder scan or from the type-code
            ' conversion.
            Form_Datei_oeffnen.Dispose()
        End Try
        Exit Sub

    End Sub


End Class
