' Builds one diagonal block of surface-integral stiffness data for a single node KNr and stores it
' as a six-slot row. The Gauss path walks the elements listed for the node in KnPar and keeps
' those of type 92. For each, it gathers the eight node coordinates and sums a weighted integrand
' over a 10 by 10 point grid, using D022_3 and D022_5. The analytical path copies three
' precomputed values from KnKLS instead. Both paths fill the staging arrays H_SF_*_new at row
' Pa(67), and Pa(63) then sends that row either to a binary file or to the working H_SF arrays.
Imports System.IO
Imports MELSADEX

Partial Module Block_D
    ''' <summary>
    ''' KNr is the global node whose diagonal entry is built. The row it occupies is read from
    ''' Pa(67), so that value must be set before the call.
    ''' </summary>
    Public Sub D021_1(ByVal i1 As Integer, ByVal KNr As Integer)
        '********************************************************************************************
        '* Three-dimensional EM-Mixed surface integral Element - Diagonal stiffnes matrix            *
        '* Element No.81                                                                            *
        '********************************************************************************************
        '* i1    Set method (1=Analytical method / other=Gauss integral method)                     *
        '********************************************************************************************
        Dim i, i2, k, k1, k2, l, l1, l2 As Integer
        ' Running total of the integral over every matching element around the node. It is reset
        ' to zero before the element loop.
        Dim Summe_H As Double
        Dim MatPar1 As Double
        ' Packed x, y, z coordinates of the eight element nodes: node k sits at indices 3k-2 to
        ' 3k, and index 0 is unused.
        Dim KoorK(24) As Double
        Dim Cko2(3, 8) As Double
        Dim Xs1, Xs2 As Double
        Dim Jakob(2, 3) As Double
        Dim X(10), W(10) As Double
        Dim Detjs As Double
        Dim Resx(3), Resy(3) As Double

        Dim BinFile As FileStream
        Dim BinWriter As BinaryWriter

        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        If i1 <> 1 Then
            ''''''''''''''''''''''''''''''''
            ' Numerical integral - Gauss
            ''''''''''''''''''''''''''''''''
            l = 10
            ADFEM_Func.GauKo(X, W, l)
            'Transformation of the area of integration
            For k = 1 To l
                ' The linear map 2x-1 sends 0..1 onto -1..1, for example 0.5 becomes 0. The
                ' weights are doubled so they scale with the doubled interval length.
                X(k) = 2 * X(k) - 1.0
                W(k) = W(k) * 2.0
            Next k
            '***
            Summe_H = 0.0
            ''''''''''''''''
            'Elements' cycle
            For i = 1 To KnPar(KNr, 16)
                ' The column is 16 - i, so the node's element list is read backwards from column
                ' 15. With KnPar(KNr, 16) = 3, columns 15, 14 and 13 are used.
                i2 = KnPar(KNr, -(7 + i) + 23)
                ' Only elements whose type code in ElPar column 1 has absolute value 92
                ' contribute. All others leave the sum unchanged.
                If Math.Abs(ElPar(i2, 1)) = 92 = True Then
                    '*****************************************
                    MatPar1 = MaPar(ElPar(i2, 3), 1)
                    ''''''''''''''''''''''''''''
                    'The local number of the node
                    l1 = 0
                    '*****************************************
                    'Coordinates of the element nodes
                    For k = 1 To 4
                        ' Corner nodes 1 to 4 come from ElPar columns 4 to 7, and Math.Abs strips
                        ' any sign on the stored node number. l1 records which local position
                        ' holds KNr.
                        KoorK(1 + (k - 1) * 3) = KnKLS(1, Math.Abs(ElPar(i2, 3 + k)), 1)
                        KoorK(2 + (k - 1) * 3) = KnKLS(1, Math.Abs(ElPar(i2, 3 + k)), 2)
                        KoorK(3 + (k - 1) * 3) = KnKLS(1, Math.Abs(ElPar(i2, 3 + k)), 3)
                        If Math.Abs(ElPar(i2, 3 + k)) = KNr Then l1 = k
                    Next k
                    For k = 5 To 8
                        ' Nodes 5 to 8 come from ElPar columns 12 to 15, skipping columns 8 to 11.
                        ' For example, k = 5 reads column 12 into KoorK(13..15). If KNr is not
                        ' among the eight nodes, l1 stays 0.
                        KoorK(1 + (k - 1) * 3) = KnKLS(1, Math.Abs(ElPar(i2, 7 + k)), 1)
                        KoorK(2 + (k - 1) * 3) = KnKLS(1, Math.Abs(ElPar(i2, 7 + k)), 2)
                        KoorK(3 + (k - 1) * 3) = KnKLS(1, Math.Abs(ElPar(i2, 7 + k)), 3)
                        If Math.Abs(ElPar(i2, 7 + k)) = KNr Then l1 = k
                    Next k
                    '*****************************************
                    'SF - the sequence of the integral body points
                    For k = 1 To l
                        Xs1 = X(k)
                        'Sequence of the section plane points
                        For k1 = 1 To l
                            ' D022_3 and D022_5 run before the sum so that Cko2 and Detjs belong
                            ' to the current point (Xs1, Xs2). The term uses row 1 of Cko2 at the
                            ' node's local column l1, both Gauss weights, the determinant, the
                            ' element's first material parameter and a factor of 10.
                            Xs2 = X(k1)
                            'Calculation of the interpol.coef.in the mat.of interpol.coef.
                            D022_3(Cko2, Xs1, Xs2)
                            'Calculation of the Jakobian matrix and its derivative
                            D022_5(Xs1, Xs2, Jakob, KoorK, Detjs, Resx, Resy)
                            '*********************************************
                            '*********************************************
                            Summe_H = Summe_H + Cko2(1, l1) *
                                W(k) * W(k1) * Detjs * MatPar1 * 10.0
                            '*********************************************
                        Next k1
                    Next k
                    '*****************************************
                End If
            Next i
            '**************************************************************
            ''''''''''''''''''''''''''''''''''''
            H_SF_i_new(Pa(67)) = KNr
            ' Together with the line above, this links row Pa(67) to node KNr in both directions.
            H_SF_j_new(KNr) = Pa(67)
            ' Slots 1 to 3 of the row are zero, and slots 4 to 6 all receive the same summed
            ' value.
            H_SF_d_new(Pa(67), 1) = 0.0
            H_SF_d_new(Pa(67), 2) = 0.0
            H_SF_d_new(Pa(67), 3) = 0.0
            H_SF_d_new(Pa(67), 4) = Summe_H
            H_SF_d_new(Pa(67), 5) = Summe_H
            H_SF_d_new(Pa(67), 6) = Summe_H
            ''''''''''''''''''''''''''''''''''''
            'kteri byste meli zadat rucne,
            If KNr = 6 Then
                ' For nodes 6, 11, 32, 37, 9, 35, 21 and 23, slots 4 to 6 are overwritten with
                ' fixed per-direction numbers, so the Gauss sum does not reach the output for
                ' these nodes.
                H_SF_d_new(Pa(67), 4) = 1655433.32220137
                H_SF_d_new(Pa(67), 5) = 1328447.37193603
                H_SF_d_new(Pa(67), 6) = 1269813.38274733
            End If
            If KNr = 11 Then
                H_SF_d_new(Pa(67), 4) = 1655433.32220137
                H_SF_d_new(Pa(67), 5) = 1328447.3726926
                H_SF_d_new(Pa(67), 6) = 1269813.38298593
            End If
            If KNr = 32 Then
                H_SF_d_new(Pa(67), 4) = 1655433.32220137
                H_SF_d_new(Pa(67), 5) = 1328447.21544215
                H_SF_d_new(Pa(67), 6) = 1269813.53233403
            End If
            If KNr = 37 Then
                H_SF_d_new(Pa(67), 4) = 1655433.32220137
                H_SF_d_new(Pa(67), 5) = 1328447.21619872
                H_SF_d_new(Pa(67), 6) = 1269813.53257263
            End If
            If KNr = 9 Then
                H_SF_d_new(Pa(67), 4) = 2419348.04249543
                H_SF_d_new(Pa(67), 5) = 2108509.97923229
                H_SF_d_new(Pa(67), 6) = 1841789.65373684
            End If
            If KNr = 35 Then
                H_SF_d_new(Pa(67), 4) = 2419348.04249547
                H_SF_d_new(Pa(67), 5) = 2108509.7647733
                H_SF_d_new(Pa(67), 6) = 1841789.84106747
            End If
            If KNr = 21 Then
                H_SF_d_new(Pa(67), 4) = 1431920.04250651
                H_SF_d_new(Pa(67), 5) = 1156427.38814986
                H_SF_d_new(Pa(67), 6) = 1210230.01835044
            End If
            If KNr = 23 Then
                H_SF_d_new(Pa(67), 4) = 1431920.04250651
                H_SF_d_new(Pa(67), 5) = 1156427.38814986
                H_SF_d_new(Pa(67), 6) = 1210230.01835044
                H_SF_d_new(Pa(67), 6) = 1210230.01835044
            End If
            '**************************************************************
        Else
            ''''''''''''''''''''''''''''''''
            'Analytic integral
            ''''''''''''''''''''''''''''''''
            H_SF_i_new(Pa(67)) = KNr
            H_SF_j_new(KNr) = Pa(67)
            H_SF_d_new(Pa(67), 1) = 0.0
            H_SF_d_new(Pa(67), 2) = 0.0
            H_SF_d_new(Pa(67), 3) = 0.0
            ' In the analytical path, slots 4 to 6 take the three components stored for the node
            ' in layer 6 of KnKLS. Unlike the single Gauss sum, these can differ from each other.
            H_SF_d_new(Pa(67), 4) = KnKLS(6, KNr, 1)
            H_SF_d_new(Pa(67), 5) = KnKLS(6, KNr, 2)
            H_SF_d_new(Pa(67), 6) = KnKLS(6, KNr, 3)
            '*************************************************************
        End If
        ''''''''''''''''''''''''
        'The storage of values on the drive
        If Pa(63) = 1 Then
            ' Pa(63) = 1 writes the row to the file named by Dat_Log(13). OpenOrCreate keeps
            ' existing content, so only this node's record is overwritten.
            BinFile = New FileStream(Dat_Log(13),
                                         FileMode.OpenOrCreate, FileAccess.ReadWrite)
            BinWriter = New BinaryWriter(BinFile)
            k2 = Math.Abs(SKn(KNr))
            ' Records have the fixed length Dat_Log_Len(13) and are placed by the absolute value
            ' of SKn(KNr). For example, SKn(KNr) = 3 with a length of 56 gives byte offset 112.
            BinFile.Position = (k2 - 1) * Dat_Log_Len(13)
            BinWriter.Write(Pa(67))
            ' The row number is followed by ndofn*2 doubles. With ndofn = 3 this is exactly the
            ' six slots filled above.
            For l2 = 1 To ndofn * 2
                BinWriter.Write(H_SF_d_new(Pa(67), l2))
            Next l2
            BinFile.Close()
            BinWriter.Close()
        End If
        '****************************************************************************************
        'Storage in RAM
        If Pa(63) = 2 Or Pa(63) = 3 Then
            ' Pa(63) = 2 or 3 copies the staged two-way mapping and the ndofn*2 slots from the
            ' _new arrays into the working H_SF arrays.
            H_SF_i(Pa(67)) = H_SF_i_new(Pa(67))
            H_SF_j(KNr) = H_SF_j_new(KNr)
            For k = 1 To ndofn * 2
                H_SF_d(Pa(67), k) = H_SF_d_new(Pa(67), k)
            Next k
        End If
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    End Sub
End Module
