' Rebuilds the analysis grid of the 3D diagram form so that each element listed in column 0 gets
' three consecutive rows, provided the selections match one of the handled cases. Each of those
' rows holds the element number, the absolute value of one ElPar entry and three KnKLS values
' looked up through that entry. The quantity code read from the first row's second cell picks one
' of six blocks. Within that block, the two combo selections set the chart's X-axis title and
' choose which three ElPar columns are read. Element numbers are copied out of the grid before it
' is resized, because writing the tripled rows overwrites the original ones. As side effects, the
' two selection combos are disabled and the component combo is enabled.
Imports MELSADEX

Partial Module SELVALIO_3D_Visualisierung


    ''' <summary>
    ''' Needs the grid to hold at least one row, since Rows(0) is read unconditionally, and column 0
    ''' of each row must convert to an Integer element number. Selections outside the handled cases
    ''' still change the combos' enabled states and triple the row count, but fill no rows.
    ''' </summary>
    Sub SELVALIO_3D_Diagramm_T3(ByRef F_ANA_3D_Diagramm As F_ANA_3D_Diagramm_)
        ' a1 holds the current element number and a2 the displayed magnitude; ie, le and i are the
        ' three selectors; je is the row count before tripling and ke after; mw is the offset
        ' that, added to 3, picks the ElPar column.
        Dim a1, a2, j, i, k, ie, je, ke, le, mw As Integer
        ' Only slots 1 to 3 are used, one per k, and they are overwritten for every row, so
        ' nothing carries over between rows; slot 0 stays unused.
        Dim extr(3) As Double


        ' Declared with a throwaway size and re-dimensioned once the final row count is known.
        Dim obj_(1) As Object

        ' s only carries the X-axis title text written in the branches below.
        Dim s As String = ""
        ' SelectedIndex is zero-based, so the +1 maps the first and second entries to 1 and 2, the
        ' only values the branches test; with no selection SelectedIndex is -1, le becomes 0 and
        ' no branch runs.
        le = F_ANA_3D_Diagramm.ANA2_Combo_DEbene.SelectedIndex + 1
        ' Same mapping for i: 1 takes the cases marked y-z-Ebene and 2 those marked z-x-Ebene; any
        ' other value fills no rows, although the axis title is still set.
        i = F_ANA_3D_Diagramm.ANA2_Combo_AW1.SelectedIndex + 1

        ' Both selection combos are disabled here, and this routine never turns them back on.
        F_ANA_3D_Diagramm.ANA2_Combo_AW1.Enabled = False
        F_ANA_3D_Diagramm.ANA2_Combo_DEbene.Enabled = False


        ' ie must be read before the fill loop, because the first element's first row later writes
        ' a2 into this same cell (row 0, column 1). Values 0 to 5 select the Fx, Fy, Fz, Mx, My
        ' and Mz blocks. A Nothing value converts to 0 under Visual Basic's conversion rules and
        ' so selects Fx. Any other integer leaves every row unwritten.
        ie = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(0).Cells(1).Value 'Kraft -> Balkenkräfte

        ' The component combo is enabled even when no case below matches.
        F_ANA_3D_Diagramm.ANA2_Combo_Kompo.Enabled = True


        ' je counts the rows before tripling; it fixes how many element numbers are collected and
        ' how many times the main loop runs.
        je = F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount

        ' With exactly two rows the helper is called first. The count is then read again, so obj_
        ' and the tripled size cover every row the helper leaves in the grid.
        If je = 2 Then
            SELVALIO_3D_Diagramm_T3_Elemente_ergaenzen(F_ANA_3D_Diagramm)
            ' Without this re-read, rows added by the helper would be neither collected nor given
            ' their three-row block.
            je = F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount
        End If

        ' Indices 1 to je are used, matching the 1-based j loops; index 0 stays empty.
        ReDim obj_(je)

        ' The numbers must be copied out now because the fill loop writes rows (j - 1) * 3 to (j -
        ' 1) * 3 + 2. With je = 3, element 1 overwrites rows 0 to 2, which still hold the numbers
        ' for elements 2 and 3.
        For j = 1 To je
            obj_(j) = F_ANA_3D_Diagramm.ANA2_DataGrid.Rows(j - 1).Cells(0).Value
        Next j

        ' Each element gets a block of three rows; for example, je = 4 gives ke = 12, and element
        ' j = 2 owns rows 3, 4 and 5.
        ke = je * 3
        ' Setting RowCount appends the missing rows at the end; rows 0 to je - 1 keep their old
        ' contents until the loop overwrites them.
        F_ANA_3D_Diagramm.ANA2_DataGrid.RowCount = ke

        ' At most one case matches per element, since the ie, le and i tests each compare against
        ' distinct values. The axis title is therefore written again with the same text on every
        ' pass.
        For j = 1 To je
            ' a1 comes from obj_, not from the grid, so the overwrites below cannot change which
            ' element is processed.
            a1 = obj_(j)
            'Berechnung von 3 Stellen
            If ie = 0 Then 'Fx
                ' With Fx and le = 1 the X axis is labelled with the x coordinate.
                If le = 1 Then
                    s = "x-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Fx, le 1, i 1 uses mw 1, 12 and 4, so its three rows read ElPar columns 4,
                    ' 15 and 7. Across all cases the first and third rows use mw 1 to 8 (columns 4
                    ' to 11) and the middle row uses mw 9 to 20 (columns 12 to 23).
                    If i = 1 Then 'y-z-Ebene
                        mw = 1
                        ' Every row is filled the same way: column 0 gets the element number,
                        ' column 1 the absolute ElPar entry and columns 2 to 4 the KnKLS values
                        ' for k = 1 to 3. Only the row offset 0, 1 or 2 and the value of mw differ
                        ' between the segments.
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        ' Column 1 shows the magnitude only; the KnKLS lookups below index with
                        ' the ElPar entry as stored, not with a2.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        ' extr is only a staging buffer: KnKLS(1, entry, k) goes to column 1 + k,
                        ' so k = 1 to 3 fill columns 2, 3 and 4.
                        For k = 1 To 3
                            ' The first KnKLS index is 1 in every lookup of this routine; only the
                            ' ElPar entry and k vary.
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row of the element's block, offset (j - 1) * 3 + 1, read through
                        ' ElPar column 3 + 12 = 15.
                        mw = 12
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Last row of the block, offset (j - 1) * 3 + 2, read through ElPar column
                        ' 3 + 4 = 7.
                        mw = 4
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Fx, le 1, i 2 uses mw 2, 10 and 3, that is ElPar columns 5, 13 and 6; My
                    ' with le 1 and i 1 uses the same triple and so yields identical rows.
                    If i = 2 Then 'z-x-Ebene
                        mw = 2
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row for this case: 3 + 10 gives column 13.
                        mw = 10
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 3
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

                ' With Fx and le = 2 the title switches to the y coordinate, and the ElPar columns
                ' change with it.
                If le = 2 Then
                    s = "y-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Fx, le 2, i 1 uses mw 1, 9 and 2, that is ElPar columns 4, 12 and 5, the
                    ' same triple as Fy with le 1 and i 1.
                    If i = 1 Then 'y-z-Ebene
                        mw = 1
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 9 gives column 12, the lowest column any middle row
                        ' reads.
                        mw = 9
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 2
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Fx, le 2, i 2 uses mw 4, 11 and 3, that is ElPar columns 7, 14 and 6, the
                    ' same triple as Fz with le 1 and i 1.
                    If i = 2 Then 'z-x-Ebene
                        mw = 4
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 11
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 3
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

            End If

            'Berechnung von 4 Stellen
            If ie = 1 Then 'Fy
                ' For Fy the first le setting is labelled with the y coordinate rather than x.
                If le = 1 Then
                    s = "y-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Fy, le 1, i 1 uses mw 1, 9 and 2, that is ElPar columns 4, 12 and 5.
                    If i = 1 Then 'y-z-Ebene
                        mw = 1
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 9
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 2
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Fy, le 1, i 2 uses mw 5, 13 and 6, that is ElPar columns 8, 16 and 9, the
                    ' same triple as Mz with le 2 and i 1.
                    If i = 2 Then 'z-x-Ebene
                        mw = 5
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 13 gives column 16.
                        mw = 13
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 6
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

                ' For Fy the second le setting is labelled with the z coordinate.
                If le = 2 Then
                    s = "z-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Fy, le 2, i 1 uses mw 1, 17 and 5, that is ElPar columns 4, 20 and 8, the
                    ' same triple as Mx with le 2 and i 1.
                    If i = 1 Then 'y-z-Ebene
                        mw = 1
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 17 gives column 20.
                        mw = 17
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 5
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Fy, le 2, i 2 uses mw 2, 18 and 6, that is ElPar columns 5, 21 and 9, the
                    ' same triple as My with le 2 and i 1.
                    If i = 2 Then 'z-x-Ebene
                        mw = 2
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 18 gives column 21.
                        mw = 18
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 6
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If
                End If
            End If

            'Berechnung von 5 Stellen
            If ie = 2 Then 'Fz
                ' Fz with le 1 is labelled with the y coordinate, like Fy.
                If le = 1 Then
                    s = "y-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Fz, le 1, i 1 uses mw 4, 11 and 3, that is ElPar columns 7, 14 and 6.
                    If i = 1 Then 'y-z-Ebene
                        mw = 4
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 11
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 3
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Fz, le 1, i 2 uses mw 8, 15 and 7, that is ElPar columns 11, 18 and 10, the
                    ' same triple as Mz with le 2 and i 2.
                    If i = 2 Then 'z-x-Ebene
                        mw = 8
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 15 gives column 18.
                        mw = 15
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 7
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

                ' Fz with le 2 is labelled with the z coordinate.
                If le = 2 Then
                    s = "z-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Fz, le 2, i 1 uses mw 4, 20 and 8, that is ElPar columns 7, 23 and 11;
                    ' column 23 is the highest any case reads, and Mx with le 2 and i 2 uses the
                    ' same triple.
                    If i = 1 Then 'y-z-Ebene
                        mw = 4
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 20 gives column 23.
                        mw = 20
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 8
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Fz, le 2, i 2 uses mw 3, 19 and 7, that is ElPar columns 6, 22 and 10, the
                    ' same triple as My with le 2 and i 2.
                    If i = 2 Then 'z-x-Ebene
                        mw = 3
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 19 gives column 22.
                        mw = 19
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 7
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

            End If

            'Berechnung von 8 Stellen
            If ie = 3 Then 'Mx
                ' Mx with le 1 is labelled with the x coordinate.
                If le = 1 Then
                    s = "x-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Mx, le 1, i 1 uses mw 1, 12 and 4, that is ElPar columns 4, 15 and 7, so it
                    ' fills exactly the same rows as Fx with le 1 and i 1.
                    If i = 1 Then 'y-z-Ebene
                        mw = 1
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 12
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 4
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Mx, le 1, i 2 uses mw 5, 16 and 8, that is ElPar columns 8, 19 and 11, the
                    ' same triple as Mz with le 1 and i 1.
                    If i = 2 Then 'z-x-Ebene
                        mw = 5
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 16 gives column 19.
                        mw = 16
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 8
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

                ' Mx with le 2 is labelled with the z coordinate.
                If le = 2 Then
                    s = "z-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Mx, le 2, i 1 uses mw 1, 17 and 5, that is ElPar columns 4, 20 and 8, as Fy
                    ' does with le 2 and i 1.
                    If i = 1 Then 'y-z-Ebene
                        mw = 1
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 17
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 5
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Mx, le 2, i 2 uses mw 4, 20 and 8, that is ElPar columns 7, 23 and 11, as Fz
                    ' does with le 2 and i 1.
                    If i = 2 Then 'z-x-Ebene
                        mw = 4
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 20
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 8
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

            End If

            'Berechnung von 10 Stellen
            If ie = 4 Then 'My
                ' My with le 1 is labelled with the x coordinate.
                If le = 1 Then
                    s = "x-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' My, le 1, i 1 uses mw 2, 10 and 3, that is ElPar columns 5, 13 and 6, as Fx
                    ' does with le 1 and i 2.
                    If i = 1 Then 'y-z-Ebene
                        mw = 2
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 10
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 3
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' My, le 1, i 2 uses mw 6, 14 and 7, that is ElPar columns 9, 17 and 10, the
                    ' same triple as Mz with le 1 and i 2.
                    If i = 2 Then 'z-x-Ebene
                        mw = 6
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        ' Middle row: 3 + 14 gives column 17.
                        mw = 14
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 7
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

                ' My with le 2 is labelled with the z coordinate.
                If le = 2 Then
                    s = "z-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' My, le 2, i 1 uses mw 2, 18 and 6, that is ElPar columns 5, 21 and 9, as Fy
                    ' does with le 2 and i 2.
                    If i = 1 Then 'y-z-Ebene
                        mw = 2
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 18
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 6
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' My, le 2, i 2 uses mw 3, 19 and 7, that is ElPar columns 6, 22 and 10, as Fz
                    ' does with le 2 and i 2.
                    If i = 2 Then 'z-x-Ebene
                        mw = 3
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 19
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 7
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

            End If

            'Berechnung von 13 Stellen
            If ie = 5 Then 'Mz
                ' Mz, code 5, is the highest quantity code handled; with le 1 its axis is labelled
                ' with the x coordinate.
                If le = 1 Then
                    s = "x-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Mz, le 1, i 1 uses mw 5, 16 and 8, that is ElPar columns 8, 19 and 11, as Mx
                    ' does with le 1 and i 2.
                    If i = 1 Then 'y-z-Ebene
                        mw = 5
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 16
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 8
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Mz, le 1, i 2 uses mw 6, 14 and 7, that is ElPar columns 9, 17 and 10, as My
                    ' does with le 1 and i 2.
                    If i = 2 Then 'z-x-Ebene
                        mw = 6
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 14
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 7
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

                ' Mz with le 2 is labelled with the y coordinate.
                If le = 2 Then
                    s = "y-Achse [m]"
                    F_ANA_3D_Diagramm.ANA2_Chart.ChartAreas(0).AxisX.Title = s

                    ' Mz, le 2, i 1 uses mw 5, 13 and 6, that is ElPar columns 8, 16 and 9, as Fy
                    ' does with le 1 and i 2.
                    If i = 1 Then 'y-z-Ebene
                        mw = 5
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 13
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 6
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                    ' Mz, le 2, i 2 uses mw 8, 15 and 7, that is ElPar columns 11, 18 and 10, as
                    ' Fz does with le 1 and i 2; after this case the loop moves to the next
                    ' element's three rows.
                    If i = 2 Then 'z-x-Ebene
                        mw = 8
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 15
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 1).Cells(1 + k).Value = extr(k)
                        Next k

                        mw = 7
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(0).Value = a1 'Element-Nr.
                        a2 = Math.Abs(Mod_1.ElPar(a1, 3 + mw))
                        F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1).Value = a2

                        For k = 1 To 3
                            extr(k) = Mod_1.KnKLS(1, Mod_1.ElPar(a1, 3 + mw), k)
                            F_ANA_3D_Diagramm.ANA2_DataGrid.Rows((j - 1) * 3 + 2).Cells(1 + k).Value = extr(k)
                        Next k

                    End If

                End If

            End If

        Next

    End Sub


End Module
