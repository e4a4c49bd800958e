''' <summary>
''' Maps a file-type number to its loader calls, builds each file name from DAT_Pfad, DAT_Name and
''' an extension, and resets VELTEVIA.ADFEM_Progress before loading. For the paired types, the .xxS
''' file is always read before the .xxD file. Numbers 8, 11, 13 and 14 load only when their data
''' file exists, while 26, 7, 1 and 2 call their loaders without checking. The tests are separate
''' Ifs, but a single Dat_Nr matches at most one of them, and a number that matches none does
''' nothing.
''' </summary>
Module DAT_Main

    Public Sub DAT_oeffnen(ByVal DAT_Pfad As String, ByVal DAT_Name As String, ByVal Dat_Nr As Integer)
        If Dat_Nr = 26 Then
            VELTEVIA.ADFEM_Progress = 0
            DAT_PAD.DAT_PAS_oeffnen(DAT_Pfad & DAT_Name & ".PAS")
            DAT_PAD.DAT_PAD_oeffnen(DAT_Pfad & DAT_Name & ".PAD")
        End If
        If Dat_Nr = 7 Then
            VELTEVIA.ADFEM_Progress = 0
            DAT_KDG.DAT_KGS_oeffnen(DAT_Pfad & DAT_Name & ".KGS")
            ' Neither .KGS nor .KGD is checked for existence by this branch or by its loaders, so
            ' a missing file raises an exception here.
            DAT_KDG.DAT_KGD_oeffnen(DAT_Pfad & DAT_Name & ".KGD")
        End If
        If Dat_Nr = 1 Then
            VELTEVIA.ADFEM_Progress = 0
            DAT_ZOD.DAT_ZOS_oeffnen(DAT_Pfad & DAT_Name & ".ZOS")
            DAT_ZOD.DAT_ZOD_oeffnen(DAT_Pfad & DAT_Name & ".ZOD")
        End If
        If Dat_Nr = 2 Then
            VELTEVIA.ADFEM_Progress = 0
            DAT_ZuD.DAT_ZuS_oeffnen(DAT_Pfad & DAT_Name & ".ZuS")
            DAT_ZuD.DAT_ZuD_oeffnen(DAT_Pfad & DAT_Name & ".ZuD")
        End If
        If Dat_Nr = 8 Then
            If IO.File.Exists(DAT_Pfad & DAT_Name & ".KLD") Then
                VELTEVIA.ADFEM_Progress = 0
                ' The .KLD test gates both calls; a missing .KLS on its own is handled inside
                ' DAT_KLS_oeffnen by zeroing SNN.
                DAT_KLD.DAT_KLS_oeffnen(DAT_Pfad & DAT_Name & ".KLS")
                DAT_KLD.DAT_KLD_oeffnen(DAT_Pfad & DAT_Name & ".KLD")
            End If
        End If
        If Dat_Nr = 11 Then
            If IO.File.Exists(DAT_Pfad & DAT_Name & ".VGD") Then
                VELTEVIA.ADFEM_Progress = 0
                DAT_VGD.DAT_VGS_oeffnen(DAT_Pfad & DAT_Name & ".VGS")
                DAT_VGD.DAT_VGD_oeffnen(DAT_Pfad & DAT_Name & ".VGD")
            End If
        End If
        If Dat_Nr = 13 Then
            If IO.File.Exists(DAT_Pfad & DAT_Name & ".FDD") Then
                VELTEVIA.ADFEM_Progress = 0
                DAT_FDD.DAT_FDS_oeffnen(DAT_Pfad & DAT_Name & ".FDS")
                DAT_FDD.DAT_FDD_oeffnen(DAT_Pfad & DAT_Name & ".FDD")
            End If
        End If
        If Dat_Nr = 14 Then
            If IO.File.Exists(DAT_Pfad & DAT_Name & ".MKD") Then
                VELTEVIA.ADFEM_Progress = 0
                ' This loader receives the path and name separately instead of a full file name.
                DAT_MKD.DAT_MKD_oeffnen(DAT_Pfad, DAT_Name)
            End If
        End If
        If Dat_Nr = 15 Then
            ' Progress is reset here even when no .IMD exists, unlike the other gated branches.
            VELTEVIA.ADFEM_Progress = 0
            If IO.File.Exists(DAT_Pfad & DAT_Name & ".IMD") Then
                ' DAT_IMD_oeffnen does no existence check itself, so this test is what guards it.
                DAT_IMD.DAT_IMD_oeffnen(DAT_Pfad, DAT_Name)
            End If
        End If

    End Sub

End Module
