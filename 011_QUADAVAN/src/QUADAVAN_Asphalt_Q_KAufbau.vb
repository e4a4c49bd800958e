' Builds a pavement layer structure and keeps three copies of it in step: the primary layer grid
' with its bond grid, the sublayer grid, and the shared array AD_0.Mod_1.Prog_Aufbau.
' Konstruktion_fertig handles a newly chosen construction: it writes it into the grid and shared
' array, draws the preview, reads the grid back into a layer table, has the sublayer model
' generated, then copies the sublayers into the shared array and checks minimum thicknesses.
' Aufbau_laden runs the other way, rebuilding the primary grid from stored sublayers by merging
' runs of equal names. Row 0 of each table is a header holding counts; layer rows start at 1 while
' grid rows start at 0. Each step re-dimensions Prog_Aufbau, so whether it holds primary layers or
' sublayers depends on which method ran last.
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Drawing.Drawing2D

Module QUADAVAN_Asphalt_Q_KAufbau
    ''' <summary>
    ''' temp_Aufbau holds the layer count in (0,1) and one layer per row from 1: index, name,
    ''' material class, thickness and bond text in columns 1 to 5. A count of zero or less does
    ''' nothing. The array is ByRef and re-dimensioned below, so the caller gets back the table
    ''' rebuilt from the grid, not the one it passed in.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_Konstruktion_fertig(ByRef temp_Aufbau(,) As Object, ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)
        Dim Zeilen As Integer
        Dim temp_Aufbau_neu As Object(,) = New Object(1, 7) {}
        Zeilen = temp_Aufbau(0, 1)

        If Zeilen > 0 Then

            ' Order matters: this fills the primary grid and sets Prog_Aufbau(0,0), which the
            ' drawing call checks first, and the loop below reads the grid just filled, including
            ' the fitted thickness of the second-to-last layer.
            QUADAVAN_Asphalt_Q_Konstruktion_uebernehmen(temp_Aufbau, F_RDO_Asphalt_Q_main)
            QUADAVAN_Asphalt_Q_Bef_Aufbau_darstellen(1, F_RDO_Asphalt_Q_main)

            ' A first value of 0 marks the sublayer parameters as not yet set; they then get fixed
            ' defaults before the sublayer model is generated.
            If AD_0.Mod_1.Prog_Modell_Para_SubSchichten(0) = 0 Then
                AD_0.Mod_1.Prog_Modell_Para_SubSchichten(0) = 1
                AD_0.Mod_1.Prog_Modell_Para_SubSchichten(1) = 10
                AD_0.Mod_1.Prog_Modell_Para_SubSchichten(2) = 10
                AD_0.Mod_1.Prog_Modell_Para_SubSchichten(3) = 20
                AD_0.Mod_1.Prog_Modell_Para_SubSchichten(4) = 0
                AD_0.Mod_1.Prog_Modell_Para_SubSchichten(5) = 0
                AD_0.Mod_1.Prog_Modell_Para_SubSchichten(6) = 0
            End If

            ' The table is rebuilt from the grid rather than from the input so that the fitted
            ' thickness and the grid contents are used. Column 5 stays empty here; the bond goes
            ' into column 6 as a number.
            Zeilen = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount
            ReDim temp_Aufbau(Zeilen, 7)
            temp_Aufbau(0, 0) = Zeilen
            temp_Aufbau(0, 1) = Zeilen

            For j As Integer = 1 To Zeilen
                temp_Aufbau(j, 1) = j
                temp_Aufbau(j, 2) = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(1).Value

                temp_Aufbau(j, 3) = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value

                ' An empty material class is filled from MDB_Daten_Steif by matching the layer
                ' name against column 1. The loop does not stop at a match, so the last matching
                ' row wins, and no match leaves the class empty.
                If temp_Aufbau(j, 3) = "" Then
                    For i As Object = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0)
                        If AD_0.Mod_3.MDB_Daten_Steif(i, 1) = temp_Aufbau(j, 2) Then
                            temp_Aufbau(j, 3) = AD_0.Mod_3.MDB_Daten_Steif(i, 2)
                        End If
                    Next
                End If

                temp_Aufbau(j, 4) = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(3).Value)

                ' Bond rows sit between layers, so layer j uses bond row j-1 and the bottom layer
                ' has none. "100 %" gives 0, "abgemindert" 0.035, "0 %" or an empty cell 1000; any
                ' other text leaves column 6 unset.
                If j < Zeilen Then
                    Select Case CStr(F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.Rows(j - 1).Cells(0).Value)

                        Case "100 %"
                            temp_Aufbau(j, 6) = 0
                        Case "abgemindert"
                            temp_Aufbau(j, 6) = 0.035
                        Case "0 %"
                            temp_Aufbau(j, 6) = 1000
                        Case ""
                            temp_Aufbau(j, 6) = 1000
                    End Select
                End If
                ' Column 7 gets a fixed number per material class; a class not listed here leaves
                ' it unset.
                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value = "ADS" Then
                    temp_Aufbau(j, 7) = 0.35
                End If

                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value = "ABS" Then
                    temp_Aufbau(j, 7) = 0.35
                End If
                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value = "ATS" Then
                    temp_Aufbau(j, 7) = 0.35
                End If
                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value = "FSS" Then
                    temp_Aufbau(j, 7) = 0.5
                End If
                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value = "ToB" Then
                    temp_Aufbau(j, 7) = 0.5
                End If
                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value = "HGT" Then
                    temp_Aufbau(j, 7) = 0.25
                End If
                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(j - 1).Cells(2).Value = "Boden" Then
                    temp_Aufbau(j, 7) = 0.5
                End If
            Next

            ' Modellaufbau erstellen
            AD_Modell.AD_Mod_Kaufbau_main.AD_Mod_SubSModell_generieren(temp_Aufbau, temp_Aufbau_neu, AD_0.Mod_1.Prog_Modell_Para_SubSchichten)

            ' The generator returns the sublayer count in temp_Aufbau_neu(0,0) and one sublayer
            ' per row from 1; columns 1 to 7 go to grid cells 0 to 6.
            F_RDO_Asphalt_Q_main.DataGrid_Subschichten.RowCount = temp_Aufbau_neu(0, 0)
            For m As Object = 1 To temp_Aufbau_neu(0, 0)
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(m - 1).Cells(0).Value = temp_Aufbau_neu(m, 1)
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(m - 1).Cells(1).Value = temp_Aufbau_neu(m, 2)
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(m - 1).Cells(2).Value = temp_Aufbau_neu(m, 3)
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(m - 1).Cells(3).Value = temp_Aufbau_neu(m, 4)
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(m - 1).Cells(4).Value = temp_Aufbau_neu(m, 5)
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(m - 1).Cells(5).Value = temp_Aufbau_neu(m, 6)
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(m - 1).Cells(6).Value = temp_Aufbau_neu(m, 7)
            Next

            ' Uebernahme in Para für die weitere Berechnung
            QUADAVAN_Asphalt_Q_SubSModell_uebernehmen(F_RDO_Asphalt_Q_main)

            ' Min.Dicke pruefen
            QUADAVAN_Asphalt_Q_MinDicke_pruefen(F_RDO_Asphalt_Q_main)

        End If
    End Sub
    ''' <summary>
    ''' Writes a layer table into the primary grid and bond grid and rebuilds Prog_Aufbau with the
    ''' same layers. It then fits the second-to-last layer against the total in TextBox_Dicke_OBB,
    ''' whose value times 10 is compared with the stored thicknesses.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_Konstruktion_uebernehmen(ByRef temp_Aufbau(,) As Object,
                                                         ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)

        Dim Zeilen As Integer
        Dim NO_neu As Double
        Dim NO_alt As Double
        Dim Farbe As String

        Zeilen = temp_Aufbau(0, 1)
        ' Primärstruktur neue Konstruktion übernehmen
        F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount = Zeilen

        If Zeilen > 1 Then
            F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.RowCount = Zeilen - 1
        End If

        ' ReDim without Preserve discards the previous contents, so any sublayer rows held there
        ' are gone.
        ReDim AD_0.Mod_1.Prog_Aufbau(Zeilen, 7)

        For i As Integer = 1 To Zeilen

            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 1)
            AD_0.Mod_1.Prog_Aufbau(i, 1) = temp_Aufbau(i, 1)

            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = temp_Aufbau(i, 2)
            AD_0.Mod_1.Prog_Aufbau(i, 2) = temp_Aufbau(i, 2)

            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp_Aufbau(i, 3)
            AD_0.Mod_1.Prog_Aufbau(i, 3) = temp_Aufbau(i, 3)
            Farbe = temp_Aufbau(i, 3)
            ' Mat_Color picks the background of the class cell from the class text.
            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(Farbe)

            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = temp_Aufbau(i, 4)
            AD_0.Mod_1.Prog_Aufbau(i, 4) = AD_0.Func_2.Str2Val(temp_Aufbau(i, 4))
            ' A "Boden" layer shows no thickness and counts as 0 in Prog_Aufbau, whatever the
            ' input says.
            If temp_Aufbau(i, 3) = "Boden" Then
                F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
                AD_0.Mod_1.Prog_Aufbau(i, 4) = 0
            End If

            ' Column 5 carries the bond text for the interface below layer i; the bottom layer has
            ' no bond row.
            If i < Zeilen Then F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 5)

        Next

        AD_0.Mod_1.Prog_Aufbau(0, 0) = Zeilen
        AD_0.Mod_1.Prog_Aufbau(0, 1) = Zeilen
        ' An empty or zero total falls back to 800, shown in the text box as 80.
        NO_neu = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.TextBox_Dicke_OBB.Text) * 10
        If NO_neu = 0 Then
            NO_neu = 800
            F_RDO_Asphalt_Q_main.TextBox_Dicke_OBB.Text = "80"
        End If

        NO_alt = 0
        ' Only the layers above the second-to-last one are summed; that layer is the one fitted,
        ' and the bottom layer is left out. With two rows or fewer the loop does not run and the
        ' sum stays 0.
        For i As Integer = 1 To Zeilen - 2
            NO_alt = NO_alt + AD_0.Mod_1.Prog_Aufbau(i, 4)
        Next

        ' When the second-to-last layer is ATS, or the layers above reach the total, its own
        ' thickness is kept and the total in the text box is recomputed from it. Otherwise that
        ' layer absorbs the difference. Example: text box 80 gives 800, layers above sum to 300, so
        ' the layer gets 500. A single layer has no second-to-last layer, so nothing is fitted.
        If Zeilen > 1 Then
            If AD_0.Mod_1.Prog_Aufbau(Zeilen - 1, 3) = "ATS" Or NO_alt >= NO_neu Then
                F_RDO_Asphalt_Q_main.TextBox_Dicke_OBB.Text = (NO_alt + AD_0.Mod_1.Prog_Aufbau(Zeilen - 1, 4)) / 10
            Else
                AD_0.Mod_1.Prog_Aufbau(Zeilen - 1, 4) = (NO_neu - NO_alt)
                ' Column 5 of the fitted layer keeps the total, and it is written only in this
                ' branch.
                AD_0.Mod_1.Prog_Aufbau(Zeilen - 1, 5) = (NO_neu)
            End If
            ' The row index is Zeilen - 2, the grid row of the derived layer.
            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows((Zeilen - 1) - 1).Cells(3).Value = AD_0.Mod_1.Prog_Aufbau(Zeilen - 1, 4)
        End If


    End Sub
    ''' <summary>
    ''' Draws the primary layers from the current grid content as a bitmap preview. Nothing happens
    ''' while Prog_Aufbau(0,0) is 0. temp_index 2 selects drawing mode 2; any other value selects
    ''' mode 1.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_Bef_Aufbau_darstellen(temp_index As Integer, ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)

        Dim Zeilen As Integer
        Dim temp_Aufbau(,) As Object = New Object(1, 4) {}
        Dim NO As Double
        Dim Pfad As String
        Dim myBitmap As Bitmap


        If AD_0.Mod_1.Prog_Aufbau(0, 0) = 0 Then
            Exit Sub
        Else
            Zeilen = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount
            ReDim temp_Aufbau(Zeilen, 4)

            For m As Integer = 1 To Zeilen
                temp_Aufbau(m, 1) = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(m - 1).Cells(0).Value
                temp_Aufbau(m, 2) = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(m - 1).Cells(1).Value
                temp_Aufbau(m, 3) = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(m - 1).Cells(2).Value

                ' Str2Val turns the cell content into a number; the running sum goes into header
                ' cell (0,4) and the row count into (0,0) for the drawing routine.
                temp_Aufbau(m, 4) = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(m - 1).Cells(3).Value)
                NO = NO + temp_Aufbau(m, 4)
            Next
            temp_Aufbau(0, 0) = Zeilen
            temp_Aufbau(0, 4) = NO

            If temp_index = 2 Then
                myBitmap = AD_Grafik.AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(temp_Aufbau, 2)
            Else

                myBitmap = AD_Grafik.AD_Grafik_BefAufbau.AD_Grafik_Bef_Aufbau(temp_Aufbau, 1)
            End If

            Pfad = AD_0.Mod_0.Prog_Projekt_Pfad
            ' The old image is kept and disposed only after the picture box has its new image, so
            ' the box never holds a disposed bitmap.
            Dim Vorschau_alt As Image = F_RDO_Asphalt_Q_main.Picbox_Vorschau.Image
            ' With an empty structure name the preview is cleared and the new bitmap freed.
            ' Otherwise it is saved as RDO\name\name.bmp under the project path, with backslashes
            ' turned into forward slashes, and stays in use as the preview, so it must not be
            ' disposed here.
            If AD_0.Mod_1.Prog_RDO_RSO_Name = "" Then
                F_RDO_Asphalt_Q_main.Picbox_Vorschau.Image = Nothing
                myBitmap.Dispose()
            Else
                Pfad = AD_0.Mod_0.Prog_Projekt_Pfad & "RDO\" & AD_0.Mod_1.Prog_RDO_RSO_Name & "\" & AD_0.Mod_1.Prog_RDO_RSO_Name & ".bmp"
                myBitmap.Save(Pfad.Replace("\", "/"))
                F_RDO_Asphalt_Q_main.Picbox_Vorschau.Image = myBitmap
            End If
            If Vorschau_alt IsNot Nothing Then Vorschau_alt.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Replaces Prog_Aufbau with the rows of the sublayer grid: (0,0) holds the sublayer count,
    ''' (0,1) the primary layer count, and each row takes columns 1 to 7 from grid cells 0 to 6. It
    ''' has to run after the sublayer grid is filled.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_SubSModell_uebernehmen(ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)
        Dim Aufbau_Zeilen As Integer
        Dim Subs_Zeilen As Integer

        Dim Farbe As String

        Aufbau_Zeilen = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount
        Subs_Zeilen = F_RDO_Asphalt_Q_main.DataGrid_Subschichten.RowCount

        ReDim AD_0.Mod_1.Prog_Aufbau(Subs_Zeilen, 7)
        AD_0.Mod_1.Prog_Aufbau(0, 0) = Subs_Zeilen
        AD_0.Mod_1.Prog_Aufbau(0, 1) = Aufbau_Zeilen

        For i As Integer = 1 To Subs_Zeilen
            AD_0.Mod_1.Prog_Aufbau(i, 1) = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value)
            AD_0.Mod_1.Prog_Aufbau(i, 2) = F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(1).Value
            AD_0.Mod_1.Prog_Aufbau(i, 3) = F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value

            ' Same fallback as in Konstruktion_fertig, last match wins, but the found class is
            ' also written back into the grid so the color step below uses it.
            If AD_0.Mod_1.Prog_Aufbau(i, 3) = "" Then
                For j As Integer = 1 To AD_0.Mod_3.MDB_Daten_Steif(0, 0)
                    If AD_0.Mod_3.MDB_Daten_Steif(j, 1) = AD_0.Mod_1.Prog_Aufbau(i, 2) Then
                        AD_0.Mod_1.Prog_Aufbau(i, 3) = AD_0.Mod_3.MDB_Daten_Steif(j, 2)
                        F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value = AD_0.Mod_1.Prog_Aufbau(i, 3)
                    End If
                Next

            End If
            Farbe = F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
            F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(Farbe)


            AD_0.Mod_1.Prog_Aufbau(i, 4) = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value)
            AD_0.Mod_1.Prog_Aufbau(i, 5) = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(4).Value)
            AD_0.Mod_1.Prog_Aufbau(i, 6) = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(5).Value)
            AD_0.Mod_1.Prog_Aufbau(i, 7) = AD_0.Func_2.Str2Val(F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(6).Value)
            ' "Boden" sublayers get thickness 0 and a blank cell, as in the primary grid.
            If AD_0.Mod_1.Prog_Aufbau(i, 3) = "Boden" Then
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = ""
                AD_0.Mod_1.Prog_Aufbau(i, 4) = 0

            End If
        Next

        ' The grid stays enabled while every cell is made read-only.
        F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Enabled = True
        For i As Integer = 1 To F_RDO_Asphalt_Q_main.DataGrid_Subschichten.RowCount
            For j As Integer = 1 To F_RDO_Asphalt_Q_main.DataGrid_Subschichten.ColumnCount
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(j - 1).ReadOnly = True
            Next

        Next

        ' The calculation points are reset to an empty list with count 0 whenever the sublayer
        ' model is taken over, dropping any points held for the previous structure.
        ReDim AD_0.Mod_1.Prog_BerPunkte(1, 5)
        AD_0.Mod_1.Prog_BerPunkte(0, 0) = 0

    End Sub
    ''' <summary>
    ''' Rebuilds the primary grid, bond grid, total thickness and sublayer grid from the sublayers
    ''' stored in Prog_Aufbau. Nothing happens while Prog_Aufbau(0,0) is 0.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_Aufbau_laden(ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)
        Dim temp_Aufbau(,) As Object = New Object(1, 5) {}
        Dim temp_index As Integer
        Dim Farbe As String
        Dim schb As String

        If AD_0.Mod_1.Prog_Aufbau(0, 0) = 0 Then
            Exit Sub
        Else

            ReDim temp_Aufbau(AD_0.Mod_1.Prog_Aufbau(0, 0), 5)
            ' Konstruktion aufbereiten

            Farbe = AD_0.Mod_1.Prog_Aufbau(1, 2)

            temp_index = 1
            ' The first sublayer opens the first primary layer, taking columns 1 to 4 unchanged.
            For j As Integer = 1 To 4
                temp_Aufbau(1, j) = AD_0.Mod_1.Prog_Aufbau(1, j)
            Next

            For i As Integer = 2 To AD_0.Mod_1.Prog_Aufbau(0, 0)
                ' Consecutive sublayers with the same name merge into one primary layer by adding
                ' their thicknesses; a new name opens the next layer. Example: names A, A, B with
                ' thicknesses 40, 40, 100 give A with 80 and B with 100. Grouping uses the name
                ' alone, so any run of equal names becomes one row.
                If AD_0.Mod_1.Prog_Aufbau(i, 2) = AD_0.Mod_1.Prog_Aufbau(i - 1, 2) Then
                    temp_Aufbau(temp_index, 4) = temp_Aufbau(temp_index, 4) + AD_0.Mod_1.Prog_Aufbau(i, 4)
                Else
                    temp_index = temp_index + 1
                    Farbe = AD_0.Mod_1.Prog_Aufbau(i, 2)

                    temp_Aufbau(temp_index, 1) = temp_index

                    For j As Integer = 2 To 4
                        temp_Aufbau(temp_index, j) = AD_0.Mod_1.Prog_Aufbau(i, j)
                    Next

                    ' The layer just closed takes its bond from column 6 of its last sublayer, the
                    ' one directly above the new layer.
                    temp_Aufbau(temp_index - 1, 5) = AD_0.Mod_1.Prog_Aufbau(i - 1, 6)
                End If
            Next
            ' Header (0,1) gets the primary layer count, the same slot SubSModell_uebernehmen
            ' fills.
            AD_0.Mod_1.Prog_Aufbau(0, 1) = temp_index

            ' Setting the counts to 0 first clears rows left from an earlier structure before the
            ' new rows are created.
            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount = 0
            F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.RowCount = 0

            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount = temp_index
            If temp_index > 1 Then
                F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.RowCount = temp_index - 1
            End If

            For i As Integer = 1 To temp_index

                F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(0).Value = temp_Aufbau(i, 1)

                F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(1).Value = temp_Aufbau(i, 2)

                F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value = temp_Aufbau(i, 3)
                Farbe = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Value
                F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(Farbe)
                F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = temp_Aufbau(i, 4)
                ' A thickness of 0 is shown as an empty cell, as for "Boden".
                If F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = 0 Then
                    F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(3).Value = ""
                End If

                ' Bond numbers map back to the texts read in Konstruktion_fertig; any other value
                ' leaves the cell empty. An empty cell was read there as 1000, so it comes back as
                ' "0 %".
                If i < temp_index Then
                    If temp_Aufbau(i, 5) = 0 Then

                        schb = "100 %"
                        F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = schb

                    End If
                    If temp_Aufbau(i, 5) = 0.035 Then
                        schb = "abgemindert"
                        F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = schb
                    End If
                    If temp_Aufbau(i, 5) = 1000 Then
                        schb = "0 %"
                        F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).Value = schb
                    End If
                End If

            Next

            F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Enabled = True
            For i As Integer = 1 To F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount
                For j As Integer = 1 To F_RDO_Asphalt_Q_main.DataGrid_KAufbau.ColumnCount
                    F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(j - 1).ReadOnly = True
                Next

            Next
            F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.Enabled = True
            For i As Integer = 1 To F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.RowCount
                F_RDO_Asphalt_Q_main.DataGrid_Schichtenverbund.Rows(i - 1).Cells(0).ReadOnly = True
            Next
            ' The total comes from column 5 of the second-to-last sublayer, divided by 10 to match
            ' the text box unit used in Konstruktion_uebernehmen.
            F_RDO_Asphalt_Q_main.TextBox_Dicke_OBB.Text = AD_0.Mod_1.Prog_Aufbau(AD_0.Mod_1.Prog_Aufbau(0, 0) - 1, 5) / 10

            ' The drawing reads the primary grid, so it has to follow the loop that fills it.
            QUADAVAN_Asphalt_Q_Bef_Aufbau_darstellen(1, F_RDO_Asphalt_Q_main)


            F_RDO_Asphalt_Q_main.DataGrid_Subschichten.RowCount = 0
            F_RDO_Asphalt_Q_main.DataGrid_Subschichten.RowCount = AD_0.Mod_1.Prog_Aufbau(0, 0)
            For i As Integer = 1 To AD_0.Mod_1.Prog_Aufbau(0, 0)
                ' Cell 0 is renumbered from 1 rather than taken from column 1; cells 1 to 6 take
                ' columns 2 to 7.
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(0).Value = i
                For j As Integer = 2 To 7
                    F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(j - 1).Value = AD_0.Mod_1.Prog_Aufbau(i, j)
                Next
                Farbe = F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Value
                F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(2).Style.BackColor = AD_0.Func_1.Mat_Color(Farbe)
                If F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = 0 Then
                    F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(3).Value = ""
                End If
            Next

            F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Enabled = True
            For i As Integer = 1 To F_RDO_Asphalt_Q_main.DataGrid_Subschichten.RowCount
                For j As Integer = 1 To F_RDO_Asphalt_Q_main.DataGrid_Subschichten.ColumnCount
                    F_RDO_Asphalt_Q_main.DataGrid_Subschichten.Rows(i - 1).Cells(j - 1).ReadOnly = True
                Next

            Next

        End If
    End Sub
    ''' <summary>
    ''' Warns about primary layers thinner than their minimum, taken from column 5 of the first
    ''' MDB_Daten_Kosten row whose column 1 matches the layer name. Layers with no match or a
    ''' minimum of 0 are skipped, and so is the bottom layer. Each shortfall opens its own modal
    ''' dialog, and one dialog instance serves them all.
    ''' </summary>
    Public Sub QUADAVAN_Asphalt_Q_MinDicke_pruefen(ByRef F_RDO_Asphalt_Q_main As F_RDO_Asphalt_Q_main_)

        Dim temp_Dicke(,) As Object = New Object(1, 4) {}
        Dim Zeilen As Integer
        Dim temp_Nummer As Integer
        Dim temp_Mat As String
        Dim temp_Dicke_Ist As Double
        Dim temp_Meldung As String
        Dim F_AD_Hinweis As AD_0.F_AD_Hinweis_ = New AD_0.F_AD_Hinweis_()


        Zeilen = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.RowCount
        ReDim temp_Dicke(Zeilen, 4)

        ' temp_Dicke columns 1 to 4 mirror grid cells 0 to 3: number, name, class and thickness.
        For i As Integer = 1 To Zeilen
            For j As Integer = 1 To 4
                temp_Dicke(i, j) = F_RDO_Asphalt_Q_main.DataGrid_KAufbau.Rows(i - 1).Cells(j - 1).Value
            Next
        Next

        For i As Integer = 1 To Zeilen - 1

            temp_Mat = temp_Dicke(i, 2)
            temp_Nummer = 0
            For temp_index As Object = 1 To AD_0.Mod_3.MDB_Daten_Kosten(0, 0)
                If AD_0.Mod_3.MDB_Daten_Kosten(temp_index, 1) = temp_Mat Then
                    temp_Nummer = temp_index
                    Exit For
                End If
            Next

            temp_Dicke_Ist = temp_Dicke(i, 4)
            If temp_Nummer > 0 AndAlso AD_0.Mod_3.MDB_Daten_Kosten(temp_Nummer, 5) <> 0 Then
                If temp_Dicke_Ist < AD_0.Mod_3.MDB_Daten_Kosten(temp_Nummer, 5) Then
                    temp_Meldung = ""
                    ' Prog_SPN_index 1 gives a German message and 2 an English one; any other
                    ' value shows the dialog with empty text.
                    Select Case AD_0.Mod_0.Prog_SPN_index
                        Case 1
                            temp_Meldung = "Mindestschichtdicke unterschritten" & vbNewLine
                            temp_Meldung = temp_Meldung + "Schicht-Nr.: " & CStr(i) & vbNewLine
                            temp_Meldung = temp_Meldung + "Material-Bez.: " & temp_Mat & vbNewLine
                        Case 2
                            temp_Meldung = "Minimum layer thickness to low" & vbNewLine
                            temp_Meldung = temp_Meldung + "Layer-Nr.: " & CStr(i) & vbNewLine
                            temp_Meldung = temp_Meldung + "Material name: " & temp_Mat & vbNewLine
                    End Select

                    F_AD_Hinweis.TextBox.Text = temp_Meldung
                    F_AD_Hinweis.ShowDialog()
                End If
            End If
        Next
        ' The shared dialog is disposed once after the loop, also when no message was shown.
        F_AD_Hinweis.Dispose()
    End Sub

End Module
