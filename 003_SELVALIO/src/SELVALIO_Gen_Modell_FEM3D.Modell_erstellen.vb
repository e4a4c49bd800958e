' Splits an axis-aligned raster cell into six quadrilateral faces, using one of two mirror-image
' patterns. It also fills per-layer material parameters from the analysis grid and drives the 3D
' model generation. SELVALIO_Gen_FEM3D_Modell_erstellen first calls the material routine and then
' the interface step. It then empties or creates the output folder and runs
' SELVALIO_Gen_FEM3D_Modell_erstellen_Thread in the background while polling module-wide state.
' Prog_Abort, Prog_Abfrage, Prog_Progress and Prog_txt_Statusbox gate each stage and carry
' progress from the worker to the status form, while the two subdivision routines read and write
' only their arguments.
Imports AD_0
Imports MELSADEX
Imports VELTEVIA

Partial Module SELVALIO_Gen_Modell_FEM3D
    ''' <summary>
    ''' Divides the cell into thirds and keeps two full third-cells: the one at the corner opposite
    ''' corner 1 and the centre one. Larger quadrilaterals fill the rest. In thirds from corner 1,
    ''' the top and right edges get nodes at 0, 2 and 3, and the left and bottom edges only at 0 and
    ''' 3.
    ''' </summary>
    Public Sub SELVALIO_Gen_Modell_OBF_verfeinern_T8(ByRef temp_Raster_Koord_neu(,,) As Double, temp_Raster_Koord(,) As Double, _
                                                   ByRef temp_OBF_anz As Integer)
        ' Only corner 1, the x of corner 4 and the y of corner 2 are read, so the cell must be a
        ' rectangle with corner 2 along Y and corner 4 along X from corner 1. A width of 6 gives a
        ' third of 2, so the only offsets used are 0, 2, 4 and 6.
        Dim temp_Breite_X_Raster As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1)
        Dim temp_Breite_Y_Raster As Double = temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)

        ' ReDim without Preserve drops whatever the caller passed and zeroes every entry. The
        ' layout is face 1..6, corner 1..4, coordinate 1 = x / 2 = y. Index 0 of the first two
        ' dimensions stays unused except (1,0,0).
        ReDim temp_Raster_Koord_neu(6, 4, 2)
        Dim temp_Breite_X_Raster_teil As Double = temp_Breite_X_Raster / 3
        Dim temp_Breite_Y_Raster_teil As Double = temp_Breite_Y_Raster / 3

        temp_OBF_anz = 0

        '11. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 1 is the far-corner third-cell, from (2,2) to (3,3) in thirds. Every face lists its
        ' corners in the same rotation as the input cell.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2

        '12. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 2 is the centre third-cell, from (1,1) to (2,2).
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil

        '21. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 3 runs from the centre cell's top-left corner to the cell's top-left corner: (1,2),
        ' (0,3), (2,3), (2,2), an area of 1.5 third-cells.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2

        '22. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 4 is the left strip: (0,0), (0,3), (1,2), (1,1), an area of 2.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil

        '31. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 5 is the bottom strip: (0,0), (1,1), (2,1), (3,0), an area of 2.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2)

        '32. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 6 lies on the right below face 1: (2,1), (2,2), (3,2), (3,0), an area of 1.5. The
        ' areas 1 + 1 + 1.5 + 2 + 2 + 1.5 add up to the 9 third-cells of the whole cell.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2)


        ' The count 6 is returned in the ByRef argument and also stored as a Double in slot
        ' (1,0,0), so the array carries its own face count.
        temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz
    End Sub


    ''' <summary>
    ''' Takes the same input and gives the same output layout and count as
    ''' SELVALIO_Gen_Modell_OBF_verfeinern_T8, but mirrored. The full third-cells are the one at
    ''' corner 1 and the centre one. In thirds, the left and bottom edges get nodes at 0, 1 and 3,
    ''' and the top and right edges keep only 0 and 3.
    ''' </summary>
    Public Sub SELVALIO_Gen_Modell_OBF_verfeinern_T9(ByRef temp_Raster_Koord_neu(,,) As Double, temp_Raster_Koord(,) As Double, _
                                                   ByRef temp_OBF_anz As Integer)
        Dim temp_Breite_X_Raster As Double = temp_Raster_Koord(4, 1) - temp_Raster_Koord(1, 1)
        Dim temp_Breite_Y_Raster As Double = temp_Raster_Koord(2, 2) - temp_Raster_Koord(1, 2)

        ReDim temp_Raster_Koord_neu(6, 4, 2)
        Dim temp_Breite_X_Raster_teil As Double = temp_Breite_X_Raster / 3
        Dim temp_Breite_Y_Raster_teil As Double = temp_Breite_Y_Raster / 3

        temp_OBF_anz = 0
        '11. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 1 is the third-cell at corner 1, from (0,0) to (1,1).
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2)

        '12. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 2 is the centre third-cell, from (1,1) to (2,2).
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil

        '21. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 3 is the left strip: (0,1), (0,3), (1,2), (1,1), an area of 1.5.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil

        '22. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 4 is the top strip: (1,2), (0,3), (3,3), (2,2), an area of 2.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2

        '31. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 5 is the right strip: (2,1), (2,2), (3,3), (3,0), an area of 2.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2)

        '32. Raster
        temp_OBF_anz = temp_OBF_anz + 1
        ' Face 6 is the bottom strip: (1,0), (1,1), (2,1), (3,0), an area of 1.5. Together the six
        ' faces again make 9 third-cells.
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 1, 2) = temp_Raster_Koord(1, 2)
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 2, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 2
        temp_Raster_Koord_neu(temp_OBF_anz, 3, 2) = temp_Raster_Koord(1, 2) + temp_Breite_Y_Raster_teil
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 1) = temp_Raster_Koord(1, 1) + temp_Breite_X_Raster_teil * 3
        temp_Raster_Koord_neu(temp_OBF_anz, 4, 2) = temp_Raster_Koord(1, 2)

        temp_Raster_Koord_neu(1, 0, 0) = temp_OBF_anz
    End Sub

    ''' <summary>
    ''' Each stage runs only when the previous one left the shared flags as expected. The status
    ''' form is closed on every path, even when it was never shown.
    ''' </summary>
    Public Sub SELVALIO_Gen_FEM3D_Modell_erstellen(ByRef F_ANA_main As F_ANA_main_)
        'FEModel erstellen
        Dim temp_FEM3D_R_Anzahl(99) As Integer
        Dim temp_zuweisung_get(1) As Integer
        Dim txt_msgbox As String

        Dim Frm As F_VELTEVIA_Status_ = New F_VELTEVIA_Status_

        ' Resetting Prog_Abort first keeps an abort left over from an earlier run from blocking
        ' this one.
        Prog_Abort = 0
        Prog_Abort = 0


        Call SELVALIO_Gen_3D_Modell_Material(F_ANA_main)
        ' Only the value 1 stops the run here. The polling loop below, however, aborts the thread
        ' for any value above 0.
        If Prog_Abort <> 1 Then



            ' Because of this reset, only a value of 1 left by SELVALIO_Gen_3D_Modell_Interface
            ' lets the folder be touched and the worker start.
            Prog_Abfrage = 0
            Call SELVALIO_Gen_3D_Modell_Interface()
            If Prog_Abfrage = 1 Then

                ' With ANA_Name "A1" this becomes Prog_Projekt_Pfad followed by
                ' Analyse\A1\A1_VELTEVIA, so Prog_Projekt_Pfad must end with a path separator.
                Dim Pfad As String = (Prog_Projekt_Pfad & "Analyse\" & ANA_Name & "\" & ANA_Name & "_VELTEVIA")
                If IO.Directory.Exists(Pfad) = True Then
                    ' Only files directly in the folder are deleted; subfolders and their contents
                    ' stay. CreateDirectory also creates missing parent folders.
                    For Each sFile As String In IO.Directory.GetFiles(Pfad)
                        System.IO.File.Delete(sFile)
                    Next
                Else
                    IO.Directory.CreateDirectory(Pfad)
                End If

                Prog_txt_Statusbox = "Generierung läuft! (Subschichten)"

                '---------------------------------------------------------------------------------------------------------------
                ' Thread ... Berechnung 
                '--------------------------------------------------------------------------------------------------------------
                Dim Thread As System.Threading.Thread = New System.Threading.Thread(AddressOf SELVALIO_Gen_FEM3D_Modell_erstellen_Thread)

                ' The form is shown and filled before the thread starts, so the first status text
                ' appears at once.
                Frm.Show()
                Frm.TextBox1.Text = Prog_txt_Statusbox
                txt_msgbox = Prog_txt_Statusbox
                Frm.Refresh()

                ' As a background thread it does not keep the process alive if the application
                ' exits while it runs.
                Thread.IsBackground = True
                Thread.Start()

                ' The loop polls on the calling thread without waiting, so the form is redrawn
                ' only through the explicit Refresh calls inside it.
                Do
                    ' The bar moves only in steps of ten: at Prog_Progress 37 nothing changes, and
                    ' at 40 it shows 40. Prog_Progress must stay within the bar's Minimum and
                    ' Maximum, or the ProgressBar assignment throws.
                    If Prog_Progress Mod 10 = 0 Then
                        Frm.ProgressBar1.Value = Prog_Progress
                        ' txt_msgbox holds the last text shown, so the box is rewritten only when
                        ' the worker changes Prog_txt_Statusbox.
                        If txt_msgbox <> Prog_txt_Statusbox Then
                            Frm.TextBox1.Text = Prog_txt_Statusbox
                            txt_msgbox = Prog_txt_Statusbox
                        End If
                        Frm.Refresh()
                        Frm.Activate()
                        Frm.ProgressBar1.Refresh()
                    End If
                    ' Abort is repeated on each pass while the thread is still alive. The loop
                    ' ends only once the thread has stopped.
                    If (Prog_Abort > 0) Then
                        Thread.Abort()
                    End If
                Loop While Thread.IsAlive()
            End If
        End If

        Frm.ProgressBar1.Value = 0
        Frm.Close()


    End Sub

    ''' <summary>
    ''' Writes one material entry per layer. The count comes from ANA_Aufbau(0,0), the E-modulus
    ''' from column 4 of ANA_DataGrid_TProfil, and MaPar column 4 from column 7 of ANA_Aufbau.
    ''' </summary>
    Public Sub SELVALIO_Gen_3D_Modell_Material(ByVal F_ANA_main As F_ANA_main_)
        Dim p As Object
        Dim temp_EModul As Double
        Dim temp_Querdehnzahl As Double

        ' ReDim without Preserve resets every SMa entry to 0, so only layers reached by the loop
        ' end up as 1. MaPar is not redimensioned here, so it must already have at least
        ' ANA_Aufbau(0,0) - 1 rows and 8 columns.
        ReDim SMa(MaxMate)

        'Material
        For p = 1 To ANA_Aufbau(0, 0) - 1
            ' p runs from 1 to ANA_Aufbau(0,0) - 1. With ANA_Aufbau(0,0) = 4, layers 1 to 3 are
            ' filled from grid rows 0 to 2, and at 1 or less the body never runs. Because p is an
            ' Object, indexing and arithmetic are late-bound.
            SMa(p) = 1
            ' Grid rows are zero-based, so row p - 1 belongs to layer p, and the grid needs at
            ' least ANA_Aufbau(0,0) - 1 rows. The cell's Object value is converted implicitly to
            ' Double.
            temp_EModul = F_ANA_main.ANA_DataGrid_TProfil.Rows(p - 1).Cells(4).Value
            ' The E-modulus is scaled by 1000, so 5000 in the grid becomes 5000000. MaPar is not
            ' cleared here, so rows beyond the current layer count keep their earlier values.
            MaPar(p, 1) = temp_EModul * 1000
            temp_Querdehnzahl = ANA_Aufbau(p, 7)
            MaPar(p, 4) = temp_Querdehnzahl
            ' Both flags are set to 0 for every layer written, whatever they held before.
            MaPar(p, 7) = 0 ' Is_Kreisprofil
            MaPar(p, 8) = 0 ' Is_Ersatzprofil (abz begr, abm begr)

        Next p


    End Sub

End Module
