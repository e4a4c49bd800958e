' Prepares and later releases the per-run result files and in-memory history buffers of an
' analysis, and builds material stiffness matrices. When D00_1 is called with i2 = 1, it makes a
' set of .RF3 file names from the shared DFile path and deletes any old copies. It stores each
' name and its record length in Mod_2.Dat_Log / Dat_Log_Len, and sizes the Mod_3 history arrays
' from the counts and switches in Mod_1.Pa. When called with i2 = 3, it passes the filled arrays
' to the DAT_Save_RF3 routines and then shrinks them. Whatever i2 is, D00_1 ends by resetting a
' fixed group of Pa switches, so callers must read those switches before the call. D00_1E fills a
' caller-supplied matrix with the stiffness obtained by inverting a compliance built from MaPar.
Partial Module Block_D
    ''' <summary>
    ''' i2 = 1 runs the allocation phase and i2 = 3 runs the save-and-release phase. Any other value
    ''' only resets the Pa switches at the end.
    ''' </summary>
    Public Sub D00_1(ByVal i2 As Integer)
        Dim iL As Integer
        Dim iR As Integer
        Dim i1 As Integer
        Dim DFile1 As String
        Dim Lfile1 As Boolean

        ' Every file name keeps all of DFile except its last 6 characters and appends a
        ' 6-character code such as "ST.RF3". For example, "model1.xyz1" (length 11) gives iL = 5,
        ' and the ST name becomes "modelST.RF3".
        iL = Len(MELSADEX.Mod_1.DFile) - 6
        If i2 = 1 Then


            ' ReDim without Preserve discards any earlier contents of kdofn. The new bounds run
            ' 0..Pa(4)+1 by 0..5.
            ReDim MELSADEX.Mod_3.kdofn(MELSADEX.Mod_1.Pa(4) + 1, 5)

            ' The ST file is named only when Pa(5) > 0. Otherwise Dat_Log(1) and Dat_Log_Len(1)
            ' keep whatever values they already held.
            If MELSADEX.Mod_1.Pa(5) > 0 Then
                DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "ST.RF3"
                MELSADEX.Mod_2.Dat_Log(1) = DFile1
                ' The ST record length is a fixed 28800 and does not depend on model size.
                iR = 28800
                MELSADEX.Mod_2.Dat_Log_Len(1) = iR
                ' Any existing file is deleted so each run starts from an empty file. Every file
                ' block below repeats this check-then-delete pattern.
                If IO.File.Exists(DFile1) Then
                    Lfile1 = True
                Else
                    Lfile1 = False
                End If
                If (Lfile1) Then
                    IO.File.Delete(DFile1)
                End If
                ' Pa(63) = 2 or 3 gates every in-memory history buffer. For ST, Pa(86) = 1 gives a
                ' second dimension of 3600; any other value gives 1830.
                If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                    If MELSADEX.Mod_1.Pa(86) = 1 Then
                        ReDim MELSADEX.Mod_3.H_ST_d(MELSADEX.Mod_1.Pa(2), 3600)
                        ReDim MELSADEX.Mod_3.H_ST_i(MELSADEX.Mod_1.Pa(2))
                    Else
                        ReDim MELSADEX.Mod_3.H_ST_d(MELSADEX.Mod_1.Pa(2), 1830)
                        ReDim MELSADEX.Mod_3.H_ST_i(MELSADEX.Mod_1.Pa(2))

                    End If
                End If
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "FE.RF3"
            MELSADEX.Mod_2.Dat_Log(2) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If

            ' FE record length is 8 bytes per Pa(21)+1 entry plus 8. For example, Pa(21) = 10
            ' gives 8*11+8 = 96. When Pa(2) = 0, Dat_Log_Len(2) is left unchanged.
            If MELSADEX.Mod_1.Pa(2) > 0 Then
                iR = 8 * (MELSADEX.Mod_1.Pa(21) + 1) + 8
                MELSADEX.Mod_2.Dat_Log_Len(2) = iR
            End If
            ' Only Pa(63) = 2 allocates the FE arrays; a value of 3 does not. The row count is
            ' Pa(5)*ndofn.
            If MELSADEX.Mod_1.Pa(2) > 0 And MELSADEX.Mod_1.Pa(63) = 2 Then
                ReDim MELSADEX.Mod_3.H_FE_d((MELSADEX.Mod_1.Pa(5)) * MELSADEX.Mod_1.ndofn, (MELSADEX.Mod_1.Pa(21)) + 1)
                ReDim MELSADEX.Mod_3.H_FE_i((MELSADEX.Mod_1.Pa(5)) * MELSADEX.Mod_1.ndofn, 2)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "RE.RF3"
            MELSADEX.Mod_2.Dat_Log(3) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            ' With Pa(6) = 4 and ndofn = 3, the RE length is 8*(12+1)+8 = 112.
            If MELSADEX.Mod_1.Pa(6) > 0 Then
                iR = 8 * (MELSADEX.Mod_1.Pa(6) * MELSADEX.Mod_1.ndofn + 1) + 8
                MELSADEX.Mod_2.Dat_Log_Len(3) = iR
            End If
            If MELSADEX.Mod_1.Pa(6) > 0 And MELSADEX.Mod_1.Pa(63) = 2 Then
                ReDim MELSADEX.Mod_3.H_RE_d((MELSADEX.Mod_1.Pa(6)) * MELSADEX.Mod_1.ndofn, (MELSADEX.Mod_1.Pa(6)) * MELSADEX.Mod_1.ndofn + 1)
                ReDim MELSADEX.Mod_3.H_RE_i((MELSADEX.Mod_1.Pa(6)) * MELSADEX.Mod_1.ndofn, 2)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "KB.RF3"
            MELSADEX.Mod_2.Dat_Log(4) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            ' KB uses the same count as RE but without the trailing 8. The same example gives 104.
            If MELSADEX.Mod_1.Pa(6) > 0 Then
                iR = 8 * (MELSADEX.Mod_1.Pa(6) * MELSADEX.Mod_1.ndofn + 1)
                MELSADEX.Mod_2.Dat_Log_Len(4) = iR
            End If
            If MELSADEX.Mod_1.Pa(6) > 0 And MELSADEX.Mod_1.Pa(63) = 2 Then
                ReDim MELSADEX.Mod_3.H_KB_d((MELSADEX.Mod_1.Pa(6)) * MELSADEX.Mod_1.ndofn, (MELSADEX.Mod_1.Pa(6)) * MELSADEX.Mod_1.ndofn)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "KF.RF3"
            MELSADEX.Mod_2.Dat_Log(5) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If

            ' KF also requires Pa(62) = 1. Its arrays are allocated for Pa(63) = 2 or 3, whereas
            ' KR below allocates only for Pa(63) = 2.
            If MELSADEX.Mod_1.Pa(7) > 0 And MELSADEX.Mod_1.Pa(62) = 1 Then
                iR = 8 * (MELSADEX.Mod_1.Pa(7) * MELSADEX.Mod_1.ndofn + 1) + 8
                MELSADEX.Mod_2.Dat_Log_Len(5) = iR
            End If

            If MELSADEX.Mod_1.Pa(7) > 0 And (MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3) And MELSADEX.Mod_1.Pa(62) = 1 Then
                ReDim MELSADEX.Mod_3.H_KF_d((MELSADEX.Mod_1.Pa(7)) * MELSADEX.Mod_1.ndofn, (MELSADEX.Mod_1.Pa(7)) * MELSADEX.Mod_1.ndofn + 1)
                ReDim MELSADEX.Mod_3.H_KF_i((MELSADEX.Mod_1.Pa(7)) * MELSADEX.Mod_1.ndofn, 2)
            End If


            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "KR.RF3"
            MELSADEX.Mod_2.Dat_Log(6) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If

            ' KR length is 8*Pa(6)*ndofn, which is 96 in the example above. It is set only when
            ' Pa(62) = 1.
            If MELSADEX.Mod_1.Pa(6) > 0 And MELSADEX.Mod_1.Pa(62) = 1 Then
                iR = 8 * (MELSADEX.Mod_1.Pa(6) * MELSADEX.Mod_1.ndofn)
                MELSADEX.Mod_2.Dat_Log_Len(6) = iR
            End If
            If MELSADEX.Mod_1.Pa(6) > 0 And MELSADEX.Mod_1.Pa(63) = 2 And MELSADEX.Mod_1.Pa(62) = 1 Then
                ReDim MELSADEX.Mod_3.H_KR_d(MELSADEX.Mod_1.Pa(6) * MELSADEX.Mod_1.ndofn, MELSADEX.Mod_1.Pa(6) * MELSADEX.Mod_1.ndofn)

            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "GE.RF3"
            MELSADEX.Mod_2.Dat_Log(7) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If

            ' GE and HE receive only a name and a record length. No Mod_3 buffers are sized for
            ' them here.
            If MELSADEX.Mod_1.Pa(6) > 0 Then
                iR = 8 * (MELSADEX.Mod_1.Pa(6) * MELSADEX.Mod_1.ndofn)
                MELSADEX.Mod_2.Dat_Log_Len(7) = iR
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "HE.RF3"
            MELSADEX.Mod_2.Dat_Log(8) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If

            If MELSADEX.Mod_1.Pa(6) > 0 Then
                iR = 8 * (MELSADEX.Mod_1.Pa(6) * MELSADEX.Mod_1.ndofn)
                MELSADEX.Mod_2.Dat_Log_Len(8) = iR
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "KV.RF3"
            MELSADEX.Mod_2.Dat_Log(9) = DFile1
            ' The KV length is set without any condition: 4 plus 8 per degree of freedom. For
            ' example, ndofn = 3 gives 28.
            iR = 4 + 8 * MELSADEX.Mod_1.ndofn
            MELSADEX.Mod_2.Dat_Log_Len(9) = iR
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                ' The index array H_KV_j gets a fixed upper bound of 99999 that does not depend on
                ' the model.
                ReDim MELSADEX.Mod_3.H_KV_d((MELSADEX.Mod_1.Pa(4)), MELSADEX.Mod_1.ndofn)
                ReDim MELSADEX.Mod_3.H_KV_i((MELSADEX.Mod_1.Pa(4)))
                ReDim MELSADEX.Mod_3.H_KV_j(99999)
            End If

            ' H_TE depends on Pa(72) or Pa(82), not on Pa(63). It can therefore exist when the
            ' other buffers do not, which is why phase 3 shrinks it without a condition.
            If (MELSADEX.Mod_1.Pa(72) > 0 Or MELSADEX.Mod_1.Pa(82) > 0) Then
                ReDim MELSADEX.Mod_3.H_TE_d(MELSADEX.Mod_1.Pa(4), (MELSADEX.Mod_1.ndofn * 2))
                ReDim MELSADEX.Mod_3.H_TE_i(MELSADEX.Mod_1.Pa(4))
                ReDim MELSADEX.Mod_3.H_TE_j(99999)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "VR.RF3"
            MELSADEX.Mod_2.Dat_Log(10) = DFile1
            iR = 4 + 8 * MELSADEX.Mod_1.ndofn
            MELSADEX.Mod_2.Dat_Log_Len(10) = iR
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                ReDim MELSADEX.Mod_3.H_VR_d((MELSADEX.Mod_1.Pa(6)), 3)
                ReDim MELSADEX.Mod_3.H_VR_i((MELSADEX.Mod_1.Pa(6)))
                ReDim MELSADEX.Mod_3.H_VR_j(99999)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "LR.RF3"
            MELSADEX.Mod_2.Dat_Log(11) = DFile1
            ' The LR length has no leading 4-byte part: ndofn = 3 gives 24.
            iR = 8 * MELSADEX.Mod_1.ndofn
            MELSADEX.Mod_2.Dat_Log_Len(11) = iR
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                ReDim MELSADEX.Mod_3.H_LR_d((MELSADEX.Mod_1.Pa(6)), 3)
                ReDim MELSADEX.Mod_3.H_LR_i((MELSADEX.Mod_1.Pa(6)))
                ReDim MELSADEX.Mod_3.H_LR_j(99999)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "SK.RF3"
            MELSADEX.Mod_2.Dat_Log(12) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            ' The SK record length is set only when Pa(8) > 0. Otherwise Dat_Log_Len(12) keeps its
            ' earlier value.
            If MELSADEX.Mod_1.Pa(8) > 0 Then

                iR = 4 + 8 * MELSADEX.Mod_1.ndofn
                MELSADEX.Mod_2.Dat_Log_Len(12) = iR

            End If
            If MELSADEX.Mod_1.Pa(8) > 0 And (MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3) Then
                ReDim MELSADEX.Mod_3.H_SK_i((MELSADEX.Mod_1.Pa(8)))
                ReDim MELSADEX.Mod_3.H_SK_d((MELSADEX.Mod_1.Pa(8)), MELSADEX.Mod_1.ndofn)

                ReDim MELSADEX.Mod_3.H_SK_j(99999)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "SF.RF3"
            MELSADEX.Mod_2.Dat_Log(13) = DFile1
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            ' SF follows the same pattern as SK, keyed on Pa(9) instead of Pa(8).
            If MELSADEX.Mod_1.Pa(9) > 0 Then

                iR = 4 + 8 * MELSADEX.Mod_1.ndofn
                MELSADEX.Mod_2.Dat_Log_Len(13) = iR

            End If
            If MELSADEX.Mod_1.Pa(9) > 0 And (MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3) Then
                ReDim MELSADEX.Mod_3.H_SF_i((MELSADEX.Mod_1.Pa(9)))
                ReDim MELSADEX.Mod_3.H_SF_d((MELSADEX.Mod_1.Pa(9)), MELSADEX.Mod_1.ndofn)
                ReDim MELSADEX.Mod_3.H_SF_j(99999)
            End If

            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "SP.RF3"
            MELSADEX.Mod_2.Dat_Log(14) = DFile1
            ' 3 ^ ndime is a Double, so CInt converts the product. ndime = 2 gives 648 and ndime =
            ' 3 gives 1944. The result is always 8 times the 9*3^ndime column count of H_SP_d (81
            ' or 243 columns).
            iR = CInt(72 * 3 ^ MELSADEX.Mod_1.ndime)
            MELSADEX.Mod_2.Dat_Log_Len(14) = iR
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                ' The SP and DE buffers have one row per Pa(1) entry, plus row 0.
                ReDim MELSADEX.Mod_3.H_SP_d((MELSADEX.Mod_1.Pa(1)), CInt(9 * 3 ^ MELSADEX.Mod_1.ndime))
                ReDim MELSADEX.Mod_3.H_SP_i((MELSADEX.Mod_1.Pa(1)))
                ReDim MELSADEX.Mod_3.H_SP_j(99999)
            End If

            ' DE mirrors SP exactly in record length and buffer shape.
            DFile1 = Mid(MELSADEX.Mod_1.DFile, 1, iL) + "DE.RF3"
            MELSADEX.Mod_2.Dat_Log(15) = DFile1
            iR = CInt(72 * 3 ^ MELSADEX.Mod_1.ndime)
            MELSADEX.Mod_2.Dat_Log_Len(15) = iR
            If (IO.File.Exists(DFile1)) Then
                Lfile1 = True
            Else
                Lfile1 = False
            End If
            If (Lfile1) Then
                IO.File.Delete(DFile1)
            End If
            If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                ReDim MELSADEX.Mod_3.H_DE_d((MELSADEX.Mod_1.Pa(1)), CInt(9 * 3 ^ MELSADEX.Mod_1.ndime))
                ReDim MELSADEX.Mod_3.H_DE_i((MELSADEX.Mod_1.Pa(1)))
                ReDim MELSADEX.Mod_3.H_DE_j(99999)
            End If


        End If
        ' In this phase, each save runs only when its own Pa flag is nonzero and Pa(63) is 2 or 3.
        ' The flags are cleared at the end of this sub, so they are read here first.
        If i2 = 3 Then

            If MELSADEX.Mod_1.Pa(65) <> 0 Then
                If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                    Call DAT_Save_RF3.DAT_SAVE_KV()

                End If
            End If

            If MELSADEX.Mod_1.Pa(74) <> 0 Then
                If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                    Call DAT_Save_RF3.DAT_SAVE_VR()

                End If
            End If

            If MELSADEX.Mod_1.Pa(75) <> 0 Then
                If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                    Call DAT_Save_RF3.DAT_SAVE_LR()

                End If
            End If

            If MELSADEX.Mod_1.Pa(68) <> 0 Then
                If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                    ' Pa(68) triggers both the SP and DE saves; Pa(69) is not consulted in this
                    ' phase.
                    Call DAT_Save_RF3.DAT_SAVE_SP()
                    Call DAT_Save_RF3.DAT_SAVE_DE()

                End If
            End If

            If MELSADEX.Mod_1.Pa(66) <> 0 Then

                If MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3 Then

                    Call DAT_Save_RF3.DAT_SAVE_SK()

                End If
            End If

            ' This condition is written in a different order from the blocks above, but it applies
            ' the same two tests.
            If (MELSADEX.Mod_1.Pa(63) = 2 Or MELSADEX.Mod_1.Pa(63) = 3) And MELSADEX.Mod_1.Pa(67) <> 0 Then

                Call DAT_Save_RF3.DAT_SAVE_SF()

            End If

            ' Shrinking to bound 1 releases the large storage while leaving each array
            ' non-Nothing, with indices 0..1. H_TE is shrunk without a condition because its
            ' allocation did not depend on Pa(63).
            ReDim MELSADEX.Mod_3.H_TE_d(1, 1)
            ReDim MELSADEX.Mod_3.H_TE_i(1)
            ReDim MELSADEX.Mod_3.H_TE_j(1)

            ' The remaining buffers are shrunk only when Pa(63) = 2. With Pa(63) = 3, they keep
            ' the sizes set in phase 1.
            If (MELSADEX.Mod_1.Pa(63) = 2) Then
                ReDim MELSADEX.Mod_3.H_FE_d(1, 1)
                ReDim MELSADEX.Mod_3.H_FE_i(1, 1)
                ReDim MELSADEX.Mod_3.H_RE_d(1, 1)
                ReDim MELSADEX.Mod_3.H_RE_i(1, 1)
                ReDim MELSADEX.Mod_3.H_KB_d(1, 1)
                ReDim MELSADEX.Mod_3.H_KR_d(1, 1)
                ReDim MELSADEX.Mod_3.H_KV_d(1, 1)
                ReDim MELSADEX.Mod_3.H_KV_i(1)
                ReDim MELSADEX.Mod_3.H_KV_j(1)

                ReDim MELSADEX.Mod_3.H_SP_d(1, 1)
                ReDim MELSADEX.Mod_3.H_SP_i(1)
                ReDim MELSADEX.Mod_3.H_SP_j(1)

                ReDim MELSADEX.Mod_3.H_DE_d(1, 1)
                ReDim MELSADEX.Mod_3.H_DE_i(1)
                ReDim MELSADEX.Mod_3.H_DE_j(1)

                ReDim MELSADEX.Mod_3.H_SK_d(1, 1)
                ReDim MELSADEX.Mod_3.H_SK_i(1)
                ReDim MELSADEX.Mod_3.H_SK_j(1)

                ReDim MELSADEX.Mod_3.H_SF_d(1, 1)
                ReDim MELSADEX.Mod_3.H_SF_i(1)
                ReDim MELSADEX.Mod_3.H_SF_j(1)

                ReDim MELSADEX.Mod_3.H_VR_d(1, 1)
                ReDim MELSADEX.Mod_3.H_VR_i(1)
                ReDim MELSADEX.Mod_3.H_VR_j(1)

                ReDim MELSADEX.Mod_3.H_LR_d(1, 1)
                ReDim MELSADEX.Mod_3.H_LR_i(1)
                ReDim MELSADEX.Mod_3.H_LR_j(1)

            End If


        End If
        ' D00_3 runs only after every buffer and file name of phase 1 has been set up.
        If i2 = 1 Then D00_3()

        ' These assignments run for every i2 and after the phase-3 saves, so the flags those saves
        ' test are consumed before being cleared.
        MELSADEX.Mod_1.Pa(15) = 1 ' iprop
        MELSADEX.Mod_1.Pa(16) = -1 ' in_mat

        MELSADEX.Mod_1.Pa(64) = 0 ' istrs
        MELSADEX.Mod_1.Pa(65) = 0 ' ires_FE
        MELSADEX.Mod_1.Pa(66) = 0 ' idisp
        MELSADEX.Mod_1.Pa(67) = 0 ' ifext
        MELSADEX.Mod_1.Pa(68) = 0 ' is_SP
        MELSADEX.Mod_1.Pa(69) = 0 ' is_DE
        MELSADEX.Mod_1.Pa(70) = 0  ' is_AC
        MELSADEX.Mod_1.Pa(74) = 0 ' ires_VR
        MELSADEX.Mod_1.Pa(75) = 0 ' ires_LR

    End Sub
    ''' <summary>
    ''' Writes into E0 (indexed from 1) the stiffness matrix of material row j0. i0 = 1 gives a 6x6
    ''' block, i0 = 2 a 3x3 block and i0 = 3 a 4x4 block. E0 must already be dimensioned to at least
    ''' that size. For any other i0, E0 is left untouched.
    ''' </summary>
    Public Sub D00_1E(ByVal i0 As Integer, ByVal j0 As Integer, ByVal k0 As Integer, ByRef E0(,) As Double)
        Dim i As Integer
        Dim j As Integer
        Dim ddd1 As Double
        Dim ddd2 As Double
        Dim ddd3 As Double
        Dim ddd4 As Double
        Dim ddd5 As Double
        Dim ddd6 As Double
        Dim ddd7 As Double
        Dim ddd8 As Double
        Dim ddd9 As Double
        Dim ddda As Double
        Dim dddb As Double
        Dim dddc As Double
        Dim dddd As Double
        Dim ddde As Double
        Dim dddf As Double
        Dim dddg As Double
        Dim dddh As Double
        Dim dddi As Double
        Dim dddj As Double
        Dim dddk As Double
        Dim dddl As Double
        Dim dddm As Double
        Dim dddn As Double
        Dim dddo As Double
        Dim dddp As Double

        ' MaPar column 1 holds the first modulus and column 4 the first Poisson ratio. Both are
        ' read whatever SM2 says.
        Dim E10 As Double = MELSADEX.Mod_1.MaPar(j0, 1)
        Dim E20A As Double
        Dim E30A As Double
        Dim E20 As Double
        Dim E30 As Double
        Dim Pois1 As Double = MELSADEX.Mod_1.MaPar(j0, 4)
        Dim POis21A As Double
        Dim POis31A As Double
        Dim POis21 As Double
        Dim POis31 As Double

        If MELSADEX.Mod_1.SM2(j0) > 0 Then
            ' Sm2(mat)=1, E0_2:=MatPar(mat,2) ......E0_3:=MatPar(mat,3), Pois_21:=MatPar(mat,5) ,Pois_31:=MatPar(mat,6)
            E20A = MELSADEX.Mod_1.MaPar(j0, 2)
            E30A = MELSADEX.Mod_1.MaPar(j0, 3)
            POis21A = MELSADEX.Mod_1.MaPar(j0, 5)
            POis31A = MELSADEX.Mod_1.MaPar(j0, 6)
        Else
            ' When SM2 is not positive, columns 1 and 4 are copied into all three directions. The
            ' three moduli and ratios are then equal and the result is isotropic.
            E20A = MELSADEX.Mod_1.MaPar(j0, 1)
            E30A = MELSADEX.Mod_1.MaPar(j0, 1)
            POis21A = MELSADEX.Mod_1.MaPar(j0, 4)
            POis31A = MELSADEX.Mod_1.MaPar(j0, 4)

        End If

        ' Only the block that i0 will fill is zeroed. If the material fails the checks below, this
        ' zero block is what the caller receives.
        If i0 = 1 Then
            For i = 1 To 6
                For j = 1 To 6
                    E0(i, j) = 0.0
                Next j
            Next i
        End If
        If i0 = 2 Then
            For i = 1 To 3
                For j = 1 To 3
                    E0(i, j) = 0.0
                Next j
            Next i
        End If
        If i0 = 3 Then
            For i = 1 To 4
                For j = 1 To 4
                    E0(i, j) = 0.0
                Next j
            Next i
        End If

        ' The material is accepted only when all three moduli are positive and every Poisson ratio
        ' lies in [0, 0.5).
        If (E10 > 0.0 And E20A > 0.0 And E30A > 0.0 And (Pois1 >= 0.0 And Pois1 < 0.5) And (POis21A >= 0.0 And POis21A < 0.5) And (POis31A >= 0.0 And POis31A < 0.5)) Then
            ' ddd1..ddd9 form the 3x3 normal compliance in row-major order: diagonals 1/E, and
            ' off-diagonals -nu/E using the modulus of the column's direction.
            ddd1 = 1.0 / E10
            ddd2 = -POis21A / E20A
            ddd3 = -POis31A / E30A
            ddd4 = -Pois1 / E10
            ddd5 = 1.0 / E20A
            ddd6 = -POis31A / E30A
            ddd7 = -Pois1 / E10
            ddd8 = -POis21A / E20A
            ddd9 = 1.0 / E30A
            ' Each of these terms sums the (1+nu)/E terms of two directions. For an isotropic
            ' material, this equals 2(1+nu)/E, which is 1/G. For example, E = 200 and nu = 0.25
            ' give 0.0125.
            ddda = (1 + Pois1) / E10 + (1 + POis21A) / E20A
            dddb = (1 + Pois1) / E10 + (1 + POis31A) / E30A
            dddc = (1 + POis21A) / E20A + (1 + POis31A) / E30A

            ' This is the determinant of the compliance, found by cofactor expansion along the
            ' first row. For an isotropic material with E = 1 and nu = 0.25, it is 1 - 3(0.0625) -
            ' 2(0.015625) = 0.78125.
            dddd = ddd1 * ddd5 * ddd9 - ddd1 * ddd8 * ddd6 - ddd4 * ddd2 * ddd9 +
            ddd4 * ddd8 * ddd3 + ddd7 * ddd2 * ddd6 - ddd7 * ddd5 * ddd3


            ' A non-positive determinant or shear sum leaves E0 zeroed, which keeps the division
            ' by dddd below safe.
            If (dddd > 0.0 And ddda > 0 And dddb > 0 And dddc > 0) Then
                ' ddde..dddm are the adjugate entries divided by the determinant, so together they
                ' form the inverse of the compliance. In the isotropic example, ddde =
                ' 0.9375/0.78125 = 1.2 and dddf = 0.3125/0.78125 = 0.4, which matches
                ' E(1-nu)/((1+nu)(1-2nu)) and nu*E/((1+nu)(1-2nu)).
                ddde = (ddd5 * ddd9 - ddd8 * ddd6) / dddd
                dddf = (ddd8 * ddd3 - ddd2 * ddd9) / dddd
                dddg = (ddd2 * ddd6 - ddd5 * ddd3) / dddd

                dddh = (ddd7 * ddd6 - ddd4 * ddd9) / dddd
                dddi = (ddd1 * ddd9 - ddd7 * ddd3) / dddd
                dddj = (ddd4 * ddd3 - ddd1 * ddd6) / dddd

                dddk = (ddd4 * ddd8 - ddd7 * ddd5) / dddd
                dddl = (ddd7 * ddd2 - ddd1 * ddd8) / dddd
                dddm = (ddd1 * ddd5 - ddd4 * ddd2) / dddd

                ' The shear stiffnesses are reciprocals of the sums above: dddn pairs directions
                ' 1-2, dddo pairs 1-3 and dddp pairs 2-3. In the example, 1/0.0125 = 80, which
                ' equals E/(2(1+nu)).
                dddn = 1.0 / ddda
                dddo = 1.0 / dddb
                dddp = 1.0 / dddc

                ' The full layout places the 3x3 normal block in the top-left corner and the three
                ' shear terms on the diagonal at 4, 5 and 6.
                If i0 = 1 Then
                    E0(1, 1) = ddde
                    E0(1, 2) = dddf
                    E0(1, 3) = dddg

                    E0(2, 1) = dddh
                    E0(2, 2) = dddi
                    E0(2, 3) = dddj

                    E0(3, 1) = dddk
                    E0(3, 2) = dddl
                    E0(3, 3) = dddm

                    E0(4, 4) = dddn

                    E0(5, 5) = dddo

                    E0(6, 6) = dddp
                End If
                ' The 3x3 layout takes the 1-2 entries from the inverted 3-direction compliance
                ' rather than inverting a 2x2 one, so the out-of-plane coupling is kept. The 1-2
                ' shear term goes at (3,3).
                If i0 = 2 Then
                    E0(1, 1) = ddde
                    E0(1, 2) = dddf
                    E0(2, 1) = dddh
                    E0(2, 2) = dddi
                    E0(3, 3) = dddn
                End If
                ' The 4x4 layout keeps the full normal block and only the 1-2 shear term, at
                ' (4,4). dddo and dddp are not used here.
                If i0 = 3 Then
                    E0(1, 1) = ddde
                    E0(1, 2) = dddf
                    E0(1, 3) = dddg

                    E0(2, 1) = dddh
                    E0(2, 2) = dddi
                    E0(2, 3) = dddj

                    E0(3, 1) = dddk
                    E0(3, 2) = dddl
                    E0(3, 3) = dddm

                    E0(4, 4) = dddn
                End If

            End If
        End If


    End Sub
End Module
