' Builds, for each of the Pa(6) nodes listed in SNN, a 3×3 block of IntfrM equal to the identity
' plus an integral summed over the type-92 elements attached to that node. D022_6 first sums a
' vector returned by D022_5 over those elements to fix a unit direction and an orthonormal frame
' A2. It then rotates each element's node coordinates into that frame and integrates a kernel over
' angular sub-regions, using node positions from D022_7 and sub-region tables filled by D022_8 and
' D022_9. D023 prepares ten Gauss points on [-1,1], replaces Gn by Gn·Hn, optionally copies the
' result to H_KB_d, hands the points to D023_1 and then shrinks Gn and Hn.
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_3
Imports AD_MatLib1.MatLib

Partial Module Block_D

    ''' <summary>
    ''' Each node's rows Ko1+1 to Ko1+3 get I + A2ᵀ·D2·A2. D2 sums over attached elements, their
    ''' sub-regions and tis×tis points at abscissas ko with weights wi(m)·wi(n). The kernel divides
    ''' by 1-nuem, so a material value of 1 is outside the usable range. KnKy holds at most 20
    ''' attached elements per node.
    ''' </summary>
    Public Sub D022_6(ByVal tis As Integer, ByVal ko() As Double, ByVal wi() As Double,
ByRef IntfrM(,) As Double)

        ' compute integration constant- Matrix IntfrM(Pa(6)*ndofn,ndofn)


        Dim NumbKn_El As Integer, NumbSD(12) As Integer,
KnKy(20, 2) As Integer
        Dim i As Integer, Elx As Integer, EKnr As Integer,
j As Integer, k As Integer, l As Integer, mntmp As Integer,
m As Integer, n As Integer, s As Integer, x As Integer, Ni As Integer, Ko1 As Integer,
Kn_Kn As Integer
        Dim norm_sd As Double, invA2(3, 3) As Double, A2(3, 3) As Double,
D2(3, 3) As Double, invBB(3, 3) As Double, OrtKn(24) As Double, Le_lok(24) As Double,
Wt(2, 3) As Double, lgtKanten As Double
        Dim XT(8, 2) As Double, nuem As Double, be As Double, bs As Double, dets As Double, dete As Double
        Dim Nr(8, 3, 3) As Double, Nksi(8, 3, 3) As Double, Ab(8, 3, 3) As Double, Ae(8, 3, 3) As Double, ls(2, 3) As Double, Lsd(2, 3) As Double
        Dim sp_r As Double, sp_s As Double, sp_t As Double
        Dim e1(3) As Double, e2(3) As Double, nx1(3) As Double, nx2(3) As Double
        Dim e2x As Double, e2y As Double, SF As Double, GeoeSF(3) As Double, L1 As Double, Lxy As Double,
sof As Double, e1x As Double
        Dim Le1 As Double, Le2 As Double, Le3 As Double, dt As Double,
dp As Double
        Dim sp(3) As Double, st(3) As Double


        ' ReDim discards earlier contents, so every entry not written below stays zero; only
        ' columns 1 to 3 of each node's rows are filled.
        ReDim IntfrM(Pa(6) * ndofn, ndofn)
        mntmp = Pa(6) * ndofn

        ' The sub-region tables are filled on each call and read in the integration loop, indexed
        ' by the node's local position.
        Call D022_8(Nr, Nksi, Wt)
        Call D022_9(Ab, Ae)

        For Ni = 1 To Pa(6)    ' SD-Schleife

            Kn_Kn = SNN(Ni)  ' Knoten Nr. attac. volume 
            ' Ko1 is the row offset of this node's block; with ndofn = 3, node Ni = 2 fills rows 4
            ' to 6.
            Ko1 = ((Ni - 1) * ndofn)

            ' The accumulators are reset per node because GeoeSF and D2 are summed with += below.
            NumbKn_El = 0 : GeoeSF(1) = 0 : GeoeSF(2) = 0 : GeoeSF(3) = 0
            For i = 1 To 3 : For j = 1 To 3 : D2(i, j) = 0 : invBB(i, j) = 0 : invA2(i, j) = 0 : Next : Next

            For k = 1 To KnPar(Kn_Kn, 16) ' Elemente attached to node
                ' Attached element numbers are read backwards from column 15: k = 1 gives column
                ' 16 - 1 = 15, k = 2 gives column 14, and so on for the KnPar(Kn_Kn,16) entries.
                Elx = KnPar(Kn_Kn, (23 - (7 + k)))

                If ElPar(Elx, 1) = 92 Then ' SD_elemente 

                    EKnr = 0

                    ' Le_lok packs the 8 element nodes as consecutive x,y,z triples, with corners
                    ' from ElPar columns 4 to 7 and midside nodes from columns 12 to 15, using
                    ' absolute node numbers. EKnr records which of the 8 positions is the current
                    ' node.
                    For m = 1 To 4
                        Le_lok(1 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(Elx, 3 + m)), 1)
                        Le_lok(2 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(Elx, 3 + m)), 2)
                        Le_lok(3 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(Elx, 3 + m)), 3)
                        If Math.Abs(ElPar(Elx, 3 + m)) = Kn_Kn Then EKnr = m
                    Next
                    For m = 5 To 8
                        Le_lok(1 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(Elx, 7 + m)), 1)
                        Le_lok(2 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(Elx, 7 + m)), 2)
                        Le_lok(3 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(Elx, 7 + m)), 3)
                        If Math.Abs(ElPar(Elx, 7 + m)) = Kn_Kn Then EKnr = m
                    Next

                    NumbKn_El += 1
                    ' Element and local position are kept so the second pass needs no search.
                    KnKy(NumbKn_El, 1) = Elx : KnKy(NumbKn_El, 2) = EKnr ' 2=local knr for kn 1-eight 

                    ' The node's local coordinates (be, bs) from D022_7 go with the element
                    ' geometry into D022_5, and its sp output is summed over all attached elements
                    ' into GeoeSF.
                    Call D022_7(EKnr, be, bs, XT)
                    Call D022_5(be, bs, Lsd, Le_lok, dp, sp, st)

                    GeoeSF(1) = GeoeSF(1) + sp(1)
                    GeoeSF(2) = GeoeSF(2) + sp(2)
                    GeoeSF(3) = GeoeSF(3) + sp(3)

                End If
            Next k

            ' Normalising makes GeoeSF a unit vector, the third axis of the frame A2.
            norm_sd = Math.Sqrt(GeoeSF(1) ^ 2 + GeoeSF(2) ^ 2 + GeoeSF(3) ^ 2)
            GeoeSF(1) = GeoeSF(1) / norm_sd : GeoeSF(2) = GeoeSF(2) / norm_sd : GeoeSF(3) = GeoeSF(3) / norm_sd

            ' m picks an axis whose magnitude is at least a third of the summed magnitudes. The
            ' largest component always qualifies, so m is always set, and later tests win ties.
            ' Example: (0.6, 0, 0.8) passes the tests for 1 and 3, so m = 3.
            If 2 * Math.Abs(GeoeSF(1)) >= Math.Abs(GeoeSF(2)) + Math.Abs(GeoeSF(3)) Then m = 1
            If 2 * Math.Abs(GeoeSF(2)) >= Math.Abs(GeoeSF(1)) + Math.Abs(GeoeSF(3)) Then m = 2
            If 2 * Math.Abs(GeoeSF(3)) >= Math.Abs(GeoeSF(2)) + Math.Abs(GeoeSF(1)) Then m = 3

            nx2(1) = 1 : nx2(2) = 1 : nx2(3) = 1
            ' Setting the other components to 1 and solving for component m makes nx2
            ' perpendicular to GeoeSF. Since |GeoeSF(m)| is at least a third of a magnitude sum
            ' that is at least 1, the divisor is at least 1/3. Example: GeoeSF = (0,0,1) gives nx2
            ' = (1,1,0)/√2.
            nx2(m) = -(GeoeSF(1) + GeoeSF(2) + GeoeSF(3) - GeoeSF(m)) / GeoeSF(m)
            norm_sd = Math.Sqrt(nx2(1) ^ 2 + (nx2(2) ^ 2) + nx2(3) ^ 2) : nx2(1) = nx2(1) / norm_sd : nx2(2) = nx2(2) / norm_sd : nx2(3) = nx2(3) / norm_sd
            ' nx1 = nx2 × GeoeSF completes a right-handed orthonormal triple; for the example
            ' above, nx1 = (1,-1,0)/√2.
            nx1(1) = ((nx2(2) * GeoeSF(3)) - (nx2(3) * GeoeSF(2)))
            nx1(2) = -nx2(1) * GeoeSF(3) + (nx2(3) * GeoeSF(1))
            nx1(3) = ((nx2(1) * GeoeSF(2)) - (nx2(2) * GeoeSF(1)))
            ' A2 holds the frame as rows, so A2 times a vector gives its components along nx1, nx2
            ' and GeoeSF.
            A2(1, 1) = nx1(1) : A2(1, 2) = nx1(2) : A2(1, 3) = nx1(3)
            A2(2, 1) = nx2(1) : A2(2, 2) = nx2(2) : A2(2, 3) = nx2(3)
            A2(3, 1) = GeoeSF(1) : A2(3, 2) = GeoeSF(2) : A2(3, 3) = GeoeSF(3)

            For k = 1 To NumbKn_El

                If ElPar(KnKy(k, 1), 1) = 92 Then ' SD_elemente 

                    ' nuem comes from the element's material: ElPar column 3 selects the MaPar
                    ' row, and column 4 is read.
                    nuem = MaPar(ElPar(KnKy(k, 1), 3), 4)

                    For m = 1 To 4
                        Le_lok(1 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(KnKy(k, 1), 3 + m)), 1)
                        Le_lok(2 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(KnKy(k, 1), 3 + m)), 2)
                        Le_lok(3 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(KnKy(k, 1), 3 + m)), 3)
                    Next
                    For m = 5 To 8
                        Le_lok(1 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(KnKy(k, 1), 7 + m)), 1)
                        Le_lok(2 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(KnKy(k, 1), 7 + m)), 2)
                        Le_lok(3 + 3 * (m - 1)) = KnKLS(1, Math.Abs(ElPar(KnKy(k, 1), 7 + m)), 3)
                    Next

                    ' OrtKn is cleared per element because the rotation below accumulates into it.
                    For j = 1 To 24
                        OrtKn(j) = 0
                    Next

                    For m = 1 To 3
                        For n = 1 To 3
                            For l = 1 To 8
                                ' Each of the 8 node triples is rotated into the A2 frame: OrtKn
                                ' node l = A2 · Le_lok node l.
                                OrtKn(m + 3 * (l - 1)) += A2(m, n) * Le_lok(n + 3 * (l - 1))
                            Next
                        Next
                    Next

                    ' Corner positions 1 to 4 have two angular sub-regions and midside positions 5
                    ' to 8 have three, matching the rows filled in D022_8 and D022_9.
                    If KnKy(k, 2) > 0 And KnKy(k, 2) < 5 Then l = 2
                    If KnKy(k, 2) > 4 And KnKy(k, 2) < 9 Then l = 3

                    For s = 1 To l ' ueber Integrationsbereich

                        ' D022_5 is evaluated at column 1 of the node's Nr and Nksi rows, which
                        ' repeats the node's own local coordinates, and returns ls, whose two rows
                        ' are blended into e2 below.
                        Call D022_5(Nr(KnKy(k, 2), s, 1), Nksi(KnKy(k, 2), s, 1), ls, OrtKn, dp, sp, st)

                        For m = 1 To tis    ' eta   ' SS integration-grade 
                            sp_r = ko(m)

                            For n = 1 To tis    '   theta  ' SS integration-grade
                                sp_s = ko(n)
                                ' sp_s in [-1,1] is mapped linearly onto the sub-region's angle
                                ' range from Ae. For position 1 and s = 1 the range is π to
                                ' 3.9270, so sp_s = 0 gives about 3.5343.
                                sp_t = Ae(KnKy(k, 2), s, 1) + (Ae(KnKy(k, 2), s, 2) - Ae(KnKy(k, 2), s, 1)) * (sp_s + 1.0) / 2.0
                                For x = 1 To 3
                                    ' e2 turns between the two rows of ls by the angle sp_t.
                                    e2(x) = ls(1, x) * Math.Cos(sp_t) + ls(2, x) * Math.Sin(sp_t)
                                Next
                                lgtKanten = Math.Sqrt(e2(1) ^ 2 + (e2(2) ^ 2) + (e2(3) ^ 2))
                                Lxy = Math.Sqrt((e2(1) ^ 2) + (e2(2) ^ 2))
                                ' The polar angle of e2, acos(e2z/|e2|), is scaled by (sp_r+1)/2,
                                ' so sp_r = -1 gives 0 and sp_r = 1 gives the full angle; this
                                ' half-factor is one of the two 0.5 factors in SF.
                                e2y = Math.Acos(e2(3) / lgtKanten) * (sp_r + 1.0) / 2.0
                                e2y = Math.Acos(e2(3) / lgtKanten) * (sp_r + 1.0) / 2.0

                                ' The azimuth comes from the x component over the xy length Lxy.
                                ' When e2(2) is not positive (sof not below π/2), it is reflected
                                ' to 2π - acos so the lower half-plane is covered.
                                e2x = Math.Acos(e2(1) / Lxy)
                                sof = Math.Acos(e2(2) / Lxy)
                                If sof < Math.PI * 0.5 Then e2x = Math.Acos(e2(1) / Lxy) Else e2x = (Math.PI * 2) - Math.Acos(e2(1) / Lxy)
                                e1(1) = Math.Sin(e2y) * Math.Cos(e2x)
                                e1(2) = Math.Sin(e2y) * Math.Sin(e2x)
                                e1(3) = Math.Cos(e2y)

                                ' Le1 equals e2(1) and Le2 is its derivative in sp_t. Le3 is Lxy²,
                                ' dt is its derivative, dete = dLxy/dsp_t, and dets =
                                ' d(e2(1)/Lxy)/dsp_t by the quotient rule.
                                Le1 = ls(1, 1) * Math.Cos(sp_t) + ls(2, 1) * Math.Sin(sp_t)

                                Le2 = (-(ls(1, 1) * Math.Sin(sp_t))) + (ls(2, 1) * Math.Cos(sp_t))
                                Le3 = ((Le1 * Le1) + ((ls(1, 2) * Math.Cos(sp_t) + ls(2, 2) * Math.Sin(sp_t)) *
                                                    (ls(1, 2) * Math.Cos(sp_t) + ls(2, 2) * Math.Sin(sp_t))))
                                L1 = Math.Sqrt(Le3)
                                dt = ((2 * Le1 * Le2) +
                                      (2 * (ls(1, 2) * Math.Cos(sp_t) + ls(2, 2) * Math.Sin(sp_t)) *
                                       (-(ls(1, 2) * Math.Sin(sp_t)) + ls(2, 2) * Math.Cos(sp_t))))
                                dete = 0.5 * dt / L1
                                dets = ((Le2 * L1) - (Le1 * dete)) / Le3

                                ' -dets/sqrt(1-u²) is d acos(u)/dsp_t for u = e2(1)/Lxy, the
                                ' azimuth's rate, negated in the reflected branch. Half the range
                                ' width (dsp_t/dsp_s) times half the polar angle (dpolar/dsp_r)
                                ' gives the 0.25, so SF is the Jacobian from (sp_r, sp_s) to
                                ' (polar, azimuth).
                                If sof < Math.PI * 0.5 Then SF = 0.25 * Math.Acos(e2(3) / lgtKanten) * -dets / Math.Sqrt(1 - ((e2(1) / Lxy) ^ 2)) * (Ae(KnKy(k, 2), s, 2) - Ae(KnKy(k, 2), s, 1)) _
                                Else SF = (-0.25) * Math.Acos(e2(3) / lgtKanten) * -dets / Math.Sqrt(1 - ((e2(1) / Lxy) ^ 2)) * (Ae(KnKy(k, 2), s, 2) - Ae(KnKy(k, 2), s, 1))

                                For i = 1 To 3
                                    For j = 1 To 3

                                        If i = j Then
                                            e1x = 1
                                        Else
                                            e1x = 0
                                        End If

                                        ' Adds -1/(8π(1-ν))·((1-2ν)δij + 3·e1i·e1j), weighted by
                                        ' sin(polar) as the spherical area element, by SF and by
                                        ' both Gauss weights. e1 is the unit vector at the current
                                        ' polar angle and azimuth.
                                        D2(i, j) += (-0.125) / (Math.PI * (1 - nuem)) * ((1 - (2 * nuem)) * e1x + (3 * e1(i) * e1(j))) * Math.Sin(e2y) * SF * wi(m) * wi(n)

                                    Next
                                Next

                            Next n  ' theta  = eta local
                        Next m  ' eta 
                    Next s  ' Integrationsbereich

                End If  ' SD_elemente

            Next k  'attac. volume   

            ' A2 is orthonormal, so its transpose is its inverse and no inversion is needed.
            For j = 1 To 3
                For k = 1 To 3
                    invA2(j, k) = A2(k, j)
                Next k
            Next j

            ' D2 is rotated back out of the A2 frame as A2ᵀ·D2·A2.
            invBB = Multiply(invA2, D2)
            D2 = Multiply(invBB, A2)

            For j = 1 To 3
                For k = 1 To 3
                    If j = k Then e1x = 1 Else e1x = 0
                    ' The block written is I + D2; only columns 1 to 3 are set, whatever ndofn is.
                    IntfrM(Ko1 + j, k) = e1x + D2(j, k)
                Next
            Next

        Next Ni ' SD_Schleife

    End Sub

    '------------------------------------------------------------------

    Public Sub D022_7(ByVal EKnr As Integer, ByRef x As Double, ByRef y As Double, ByRef XY(,) As Double)
        ' local k-sys, mit Knot in "gekanteter Knoten.Reihenfolge" 
        ' angeordnet 

        XY(1, 1) = 1 : XY(1, 2) = 1
        ' Positions 1 to 4 are the corners (1,1), (-1,1), (-1,-1), (1,-1) and 5 to 8 are the
        ' midside points between them, so EKnr = 6 gives (-1, 0). Any other EKnr leaves x and y
        ' unchanged.
        XY(2, 1) = -1 : XY(2, 2) = 1
        XY(3, 1) = -1 : XY(3, 2) = -1
        XY(4, 1) = 1 : XY(4, 2) = -1
        XY(5, 1) = 0 : XY(5, 2) = 1
        XY(6, 1) = -1 : XY(6, 2) = 0
        XY(7, 1) = 0 : XY(7, 2) = -1
        XY(8, 1) = 1 : XY(8, 2) = 0

        If EKnr > 0 And EKnr < 9 Then
            x = XY(EKnr, 1)
            y = XY(EKnr, 2)
        End If

    End Sub

    '------------------------------------------------------------------


    Public Sub D022_8(ByRef s(,,) As Double, ByRef t(,,) As Double, ByRef w(,) As Double)
        ' s,t abhaengig von NR_k und nr_tH 

        Dim NT As Integer


        ' For each local node position NT, row i of s and t belongs to sub-region i, and column 1
        ' always repeats the node's own coordinates from D022_7 (NT = 5 gives (0, 1)). Corner
        ' positions fill two rows; midside positions fill three.
        NT = 1 ' Teilhexaeder 1 von Knoten 1 

        s(NT, 1, 1) = 1 : t(NT, 1, 1) = 1
        s(NT, 2, 1) = +1 : t(NT, 2, 1) = +1
        s(NT, 1, 2) = -1 : t(NT, 1, 2) = -1
        s(NT, 2, 2) = -1 : t(NT, 2, 2) = +1
        s(NT, 1, 3) = +1 : t(NT, 1, 3) = -1
        s(NT, 2, 3) = -1 : t(NT, 2, 3) = -1

        NT = 2
        s(NT, 1, 1) = -1 : t(NT, 1, 1) = +1
        s(NT, 2, 1) = -1 : t(NT, 2, 1) = +1
        s(NT, 1, 2) = +1 : t(NT, 1, 2) = -1
        s(NT, 2, 2) = -1 : t(NT, 2, 2) = -1
        s(NT, 1, 3) = +1 : t(NT, 1, 3) = +1
        s(NT, 2, 3) = +1 : t(NT, 2, 3) = -1

        NT = 3
        s(NT, 1, 1) = -1 : t(NT, 1, 1) = -1
        s(NT, 2, 1) = -1 : t(NT, 2, 1) = -1
        s(NT, 1, 2) = +1 : t(NT, 1, 2) = -1
        s(NT, 2, 2) = +1 : t(NT, 2, 2) = +1
        s(NT, 1, 3) = +1 : t(NT, 1, 3) = +1
        s(NT, 2, 3) = -1 : t(NT, 2, 3) = +1


        NT = 4
        s(NT, 1, 1) = +1 : t(NT, 1, 1) = -1
        s(NT, 2, 1) = +1 : t(NT, 2, 1) = -1
        s(NT, 1, 2) = +1 : t(NT, 1, 2) = +1
        s(NT, 2, 2) = -1 : t(NT, 2, 2) = +1
        s(NT, 1, 3) = -1 : t(NT, 1, 3) = +1
        s(NT, 2, 3) = -1 : t(NT, 2, 3) = -1

        NT = 5
        s(NT, 1, 1) = 0.0 : t(NT, 1, 1) = +1
        s(NT, 2, 1) = 0.0 : t(NT, 2, 1) = +1
        s(NT, 1, 2) = +1 : t(NT, 1, 2) = -1
        s(NT, 2, 2) = -1 : t(NT, 2, 2) = -1
        s(NT, 1, 3) = +1 : t(NT, 1, 3) = +1
        s(NT, 2, 3) = +1 : t(NT, 2, 3) = -1
        s(NT, 3, 1) = 0.0 : t(NT, 3, 1) = +1

        s(NT, 3, 2) = -1 : t(NT, 3, 2) = +1

        s(NT, 3, 3) = -1 : t(NT, 3, 3) = -1

        NT = 6
        s(NT, 1, 1) = -1 : t(NT, 1, 1) = 0.0
        s(NT, 2, 1) = -1 : t(NT, 2, 1) = 0.0
        s(NT, 1, 2) = +1 : t(NT, 1, 2) = +1
        s(NT, 2, 2) = +1 : t(NT, 2, 2) = -1
        s(NT, 1, 3) = -1 : t(NT, 1, 3) = +1
        s(NT, 2, 3) = +1 : t(NT, 2, 3) = +1
        s(NT, 3, 1) = -1 : t(NT, 3, 1) = 0.0
        s(NT, 3, 2) = -1 : t(NT, 3, 2) = -1
        s(NT, 3, 3) = +1 : t(NT, 3, 3) = -1

        NT = 7
        s(NT, 1, 1) = 0.0 : t(NT, 1, 1) = -1
        s(NT, 2, 1) = 0.0 : t(NT, 2, 1) = -1
        s(NT, 1, 2) = -1 : t(NT, 1, 2) = +1
        s(NT, 2, 2) = +1 : t(NT, 2, 2) = +1
        s(NT, 1, 3) = -1 : t(NT, 1, 3) = -1
        s(NT, 2, 3) = -1 : t(NT, 2, 3) = +1
        s(NT, 3, 1) = 0.0 : t(NT, 3, 1) = -1
        s(NT, 3, 2) = +1 : t(NT, 3, 2) = -1
        s(NT, 3, 3) = +1 : t(NT, 3, 3) = +1

        NT = 8
        s(NT, 1, 1) = 1 : t(NT, 1, 1) = 0.0
        s(NT, 2, 1) = 1 : t(NT, 2, 1) = 0.0
        s(NT, 1, 2) = -1 : t(NT, 1, 2) = -1
        s(NT, 2, 2) = -1 : t(NT, 2, 2) = +1
        s(NT, 1, 3) = +1 : t(NT, 1, 3) = -1
        s(NT, 2, 3) = -1 : t(NT, 2, 3) = -1
        s(NT, 3, 1) = 1 : t(NT, 3, 1) = 0.0
        s(NT, 3, 2) = +1 : t(NT, 3, 2) = +1
        s(NT, 3, 3) = -1 : t(NT, 3, 3) = +1

        ' Both rows of w sum to 8; row 1 has two nonzero entries and row 2 has three, the same
        ' counts as the corner and midside sub-regions.
        w(1, 1) = 4 : w(1, 2) = 4 : w(1, 3) = 0
        w(2, 1) = 2 : w(2, 2) = 4 : w(2, 3) = 2

    End Sub

    '------------------------------------------------------------------

    ' r,ph,theta im k-sys, laut Tab.3.1.1, Diss. S50-52
    Public Sub D022_9(ByRef u(,,) As Double, ByRef v(,,) As Double)

        ' v(NT,s,1) and v(NT,s,2) are the start and end angles of sub-region s. Corners span π/2
        ' in total (position 1 runs from π to 3π/2) and midside positions span π (position 5 runs
        ' from π to 2π). u holds radial values in the same layout.
        Dim NT As Integer

        NT = 1 ' Teilhexaeder 1 von Knoten 1 

        u(NT, 1, 1) = 2 : v(NT, 1, 1) = Math.PI
        u(NT, 2, 1) = Math.Sqrt(8.0) : u(NT, 1, 2) = 2.1647844006 : v(NT, 1, 2) = 3.9269908169872414
        u(NT, 2, 2) = 2.1647844006 : u(NT, 1, 3) = Math.Sqrt(8.0) : u(NT, 2, 3) = 2

        NT = 2
        u(NT, 1, 1) = 2 : v(NT, 1, 1) = 4.71238898038469
        u(NT, 2, 1) = Math.Sqrt(8.0) : u(NT, 1, 2) = 2.1647844006 : v(NT, 1, 2) = 5.497787143782138
        u(NT, 2, 2) = 2.1647844006 : u(NT, 1, 3) = Math.Sqrt(8.0) : u(NT, 2, 3) = 2

        NT = 3
        u(NT, 1, 1) = 2 : v(NT, 1, 1) = 0
        u(NT, 2, 1) = Math.Sqrt(8.0) : u(NT, 1, 2) = 2.1647844006 : v(NT, 1, 2) = 0.7853981633974483
        u(NT, 2, 2) = 2.1647844006
        u(NT, 1, 3) = Math.Sqrt(8.0) : u(NT, 2, 3) = 2

        NT = 4
        u(NT, 1, 1) = 2 : v(NT, 1, 1) = 1.5707963267948966
        u(NT, 2, 1) = Math.Sqrt(8.0) : u(NT, 1, 2) = 2.1647844006 : v(NT, 1, 2) = 2.356194490192345
        u(NT, 2, 2) = 2.1647844006 : u(NT, 1, 3) = Math.Sqrt(8.0) : u(NT, 2, 3) = 2

        NT = 5
        u(NT, 1, 1) = 1 : v(NT, 1, 1) = Math.PI
        u(NT, 2, 1) = Math.Sqrt(5) : u(NT, 1, 2) = 1.1755705046 : v(NT, 1, 2) = 4.248741371
        u(NT, 2, 2) = 2 : u(NT, 1, 3) = Math.Sqrt(5) : u(NT, 2, 3) = Math.Sqrt(5)
        u(NT, 3, 1) = Math.Sqrt(5) : v(NT, 3, 1) = 5.176036589
        u(NT, 3, 2) = 1.1755705046 : v(NT, 3, 2) = 6.283185307179586 : u(NT, 3, 3) = 1

        NT = 6
        u(NT, 1, 1) = 1 : v(NT, 1, 1) = 4.71238898038469
        u(NT, 2, 1) = Math.Sqrt(5) : u(NT, 1, 2) = 1.1755705046 : v(NT, 1, 2) = 5.819537698
        u(NT, 2, 2) = 2 : u(NT, 1, 3) = Math.Sqrt(5) : u(NT, 2, 3) = Math.Sqrt(5)
        u(NT, 3, 1) = Math.Sqrt(5) : v(NT, 3, 1) = 6.746832916
        u(NT, 3, 2) = 1.1755705046 : v(NT, 3, 2) = 7.853981633974483 : u(NT, 3, 3) = 1

        NT = 7
        u(NT, 1, 1) = 1 : v(NT, 1, 1) = 0
        u(NT, 2, 1) = Math.Sqrt(5) : u(NT, 1, 2) = 1.1755705046 : v(NT, 1, 2) = 1.107148718
        u(NT, 2, 2) = 2
        u(NT, 1, 3) = Math.Sqrt(5) : u(NT, 2, 3) = Math.Sqrt(5)
        u(NT, 3, 1) = Math.Sqrt(5) : v(NT, 3, 1) = 2.034443936
        u(NT, 3, 2) = 1.1755705046 : v(NT, 3, 2) = 3.141592653589793
        u(NT, 3, 3) = 1

        NT = 8
        u(NT, 1, 1) = 1 : v(NT, 1, 1) = 1.5707963267948966
        u(NT, 2, 1) = Math.Sqrt(5) : u(NT, 1, 2) = 1.1755705046 : v(NT, 1, 2) = 2.677945045
        u(NT, 2, 2) = 2 : u(NT, 1, 3) = Math.Sqrt(5) : u(NT, 2, 3) = Math.Sqrt(5)
        u(NT, 3, 1) = Math.Sqrt(5) : v(NT, 3, 1) = 3.605240263
        u(NT, 3, 2) = 1.1755705046 : v(NT, 3, 2) = 4.71238898038469 : u(NT, 3, 3) = 1

        ' These set the end of sub-region 1 and the start of sub-region 2; they equal v(NT,1,2)
        ' and v(NT,3,1) set above, so the ranges join without gaps.
        NT = 1
        v(NT, 2, 1) = 3.9269908169872414 : v(NT, 2, 2) = 4.71238898038469
        NT = 2
        v(NT, 2, 1) = 5.497787143782138 : v(NT, 2, 2) = 6.283185307179586
        NT = 3
        v(NT, 2, 1) = 0.7853981633974483 : v(NT, 2, 2) = 1.5707963267948966
        NT = 4
        v(NT, 2, 1) = 2.356194490192345 : v(NT, 2, 2) = 3.141592653589793
        NT = 5
        v(NT, 2, 1) = 4.248741371 : v(NT, 2, 2) = 5.176036589
        NT = 6
        v(NT, 2, 1) = 5.819537698 : v(NT, 2, 2) = 6.746832916
        NT = 7
        v(NT, 2, 1) = 1.107148718 : v(NT, 2, 2) = 2.034443936
        NT = 8
        v(NT, 2, 1) = 2.677945045 : v(NT, 2, 2) = 3.605240263


    End Sub

    '------------------------------------------------------------------

    Public Sub D023()
        ' rdn buffers one row of the matrix product; ss and ww hold up to ten Gauss points and
        ' weights.
        Dim n1 As Integer, n2 As Integer,
j As Integer, k As Integer, l As Integer, rdn(), ss(10), ww(10) As Double,
Frei() As Integer
        Dim mn As Integer, tis As Integer

        'I / 3 - Event 

        Prozess(2) = 3 ' Status Teilprogramm 
        Status(4) = 0

        ' mn is the system size: Pa(6) nodes times ndofn unknowns.
        mn = (Pa(6) * ndofn)
        If Pa(63) = 1 Then ReDim Gn(mn, mn)

        ReDim rdn(mn)
        ReDim Frei(mn)


        '-  numerical integration for regular integrals

        tis = 10

        ' The loop below rescales what GauKo returns by s → 2s-1 and w → 2w, the change of
        ' variable from [0,1] to [-1,1] that D022_6's (sp+1)/2 mappings expect. For example, 0.5
        ' becomes 0 and weight 0.1 becomes 0.2.
        Call ADFEM_Func.GauKo(ss, ww, tis)

        For j = 1 To tis
            ss(j) = (ss(j) * 2.0) - 1.0
            ww(j) = ww(j) * 2.0
        Next j

        If Pa(63) = 1 Then
            For k = 1 To mn
            Next k
        End If
        'II / 1 - Event

        If Pa(63) = 1 Then
            ReDim Hn(mn, mn)
            For k = 1 To mn
            Next k
        End If

        ' Gn becomes Gn·Hn in place. Row j of the product needs only row j of Gn, so it is built
        ' in rdn and copied back once complete, leaving later rows untouched until their turn;
        ' this costs mn³ multiplications.
        For j = 1 To mn
            '      freigelegtes Feld A - auflösen
            For k = 1 To mn
                rdn(k) = 0
                For l = 1 To mn
                    rdn(k) = rdn(k) + (Gn(j, l) * Hn(l, k))
                Next l
            Next k

            For k = 1 To mn
                Gn(j, k) = rdn(k)
            Next k
        Next j
        'II/3-Event

        For n1 = 1 To mn
            ' With Pa(63) = 2, the product is copied into H_KB_d.
            If Pa(63) = 2 Then
                For n2 = 1 To mn
                    H_KB_d(n1, n2) = Gn(n1, n2)
                Next n2
            End If
        Next n1

        ' D023_1 receives the rescaled points and weights.
        Call D023_1(tis, ss, ww)

        '  ----------------------------------------------------------------

        Prozess(2) = -3 ' Status Teilprogramm 

        ' Gn and Hn are shrunk to 1×1 to release memory; code that uses them afterwards must ReDim
        ' them again.
        ReDim Gn(1, 1) : ReDim Hn(1, 1)
    End Sub

    '------------------------------------------------------

End Module
