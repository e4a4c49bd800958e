' Builds a layered 3D FEM model from ANA_Aufbau. A modal dialog lets the user choose a rigid joint
' or an interface with two values for each pair of neighbouring layers, and the choice is stored
' in ANA_Modell_3D_Interface and ItPar. The generator reads that table, so the dialog must be
' accepted first. It creates one block per layer, couples each layer to the one before it, and
' then runs a fixed series of ADFEM_3D_Gen steps. Blocks are addressed through the shared DFile
' path. Progress goes through Prog_Progress and Prog_txt_Statusbox, which the status window polls
' until Prog_Abort becomes nonzero.
#Region "Imports"
Imports System.Math
Imports AD_0.Mod_0
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_4
Imports AD_0.Mod_6
Imports AD_0.Mod_4
Imports AD_0.Func_1
Imports AD_0.Func_2
Imports System.Threading
Imports VELTEVIA
Imports VELTEVIA.VELTEVIA
Imports VELTEVIA.ADFEM_Func

#End Region

Partial Module SELVALIO_Gen_Modell_FEM3D
#Region "Generiert ein 3D Modell"

    ''' <summary>
    ''' Builds one grid row per joint between layer i and layer i+1, so there are ANA_Aufbau(0,0)-2
    ''' rows; for example, ANA_Aufbau(0,0)=5 gives rows for pairs 1-2, 2-3 and 3-4. Only the type
    ''' and the two value columns of interface rows stay editable.
    ''' </summary>
    Sub SELVALIO_Gen_3D_Modell_Interface()
        Dim MB As String

        Dim Form_Gen_Interface_3D = New F_ANA_Gen_Interface_FEM3D_
        Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.RowCount = ANA_Aufbau(0, 0) - 2

        For i = 1 To ANA_Aufbau(0, 0) - 2
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(0).Value = i
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(0).ReadOnly = True
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(1).Value = ANA_Aufbau(i, 3)
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(1).ReadOnly = True
            MB = ANA_Aufbau(i, 3)
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(1).Style.BackColor = Mat_Color(MB)
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(2).Value = i + 1
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(2).ReadOnly = True
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(3).Value = ANA_Aufbau(i + 1, 3)
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(3).ReadOnly = True
            MB = ANA_Aufbau(i + 1, 3)
            Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(3).Style.BackColor = Mat_Color(MB)
            ' Column 6 of the layer row chooses the default: zero gives a rigid joint with fixed
            ' values 0, and anything else gives an interface starting at 100000 and 100.
            If ANA_Aufbau(i, 6) = 0 Then
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(4).Value = "starr"
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(5).Value = 0
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(5).ReadOnly = True
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(6).Value = 0
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(6).ReadOnly = True
            End If
            If ANA_Aufbau(i, 6) <> 0 Then
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(4).Value = "Interface"
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(5).Value = 100000
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(5).ReadOnly = False
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(6).Value = 100
                Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(6).ReadOnly = False
            End If
        Next

        ' Results are stored only if Prog_Abfrage is 1 after the dialog closes; resetting it first
        ' keeps an earlier value from counting as an accept.
        Prog_Abfrage = 0
        Form_Gen_Interface_3D.ShowDialog()

        If Prog_Abfrage = 1 Then
            Dim imat As Integer
            ' Rows 1 to n-2 hold one joint each, and row 0 column 0 holds the interface count.
            ' Column 0 is the running interface number, column 1 the type flag, column 2 phi and
            ' column 3 S. A row whose type text is neither value stays empty.
            ANA_Modell_3D_Interface = New Object(ANA_Aufbau(0, 0) - 2, 3) {}
            ReDim SMi(MaxMate)

            imat = 0
            For i = 1 To ANA_Aufbau(0, 0) - 2
                If Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(4).Value() = "Interface" Then
                    ' Interfaces are numbered consecutively and rigid joints are skipped, so
                    ' starr, Interface, Interface give numbers 0, 1, 2; this number indexes SMi
                    ' and ItPar. Values are scaled by 1000, so the default 100000 becomes 1E8 in
                    ' ItPar(imat,1), and S is written to both columns 2 and 3.
                    imat = imat + 1
                    ANA_Modell_3D_Interface(i, 1) = 1 'Interface
                    ANA_Modell_3D_Interface(i, 2) = Str2Val(Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(5).Value()) 'phi
                    ANA_Modell_3D_Interface(i, 3) = Str2Val(Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(6).Value()) 'S
                    ANA_Modell_3D_Interface(i, 0) = imat
                    SMi(imat) = 1
                    ItPar(imat, 1) = ANA_Modell_3D_Interface(i, 2) * 1000 'Phi
                    ItPar(imat, 2) = ANA_Modell_3D_Interface(i, 3) * 1000 'S
                    ItPar(imat, 3) = ANA_Modell_3D_Interface(i, 3) * 1000 'TT
                End If
                If Form_Gen_Interface_3D.ANA2_DataGrid_Gen_Interface.Rows(i - 1).Cells(4).Value() = "starr" Then
                    ANA_Modell_3D_Interface(i, 1) = 0 'starre Verbindung
                    ANA_Modell_3D_Interface(i, 2) = 0 'phi
                    ANA_Modell_3D_Interface(i, 3) = 0 'S
                    ANA_Modell_3D_Interface(i, 0) = 0
                End If
            Next
            ANA_Modell_3D_Interface(0, 0) = imat 'Anzahl der Interfaces im Modell
            Form_Gen_Interface_3D.Close()
        End If
    End Sub


    ''' <summary>
    ''' Layers 1 to imax-1 each get one block. The first pass creates the blocks and the second pass
    ''' couples them one after another, using the joint table from the interface dialog.
    ''' </summary>
    Sub SELVALIO_Gen_FEM3D_Modell_erstellen_Thread()
        Dim alpha(99) As Integer
        Dim val(1) As Integer
        Dim imax As Integer
        Dim ncr As Integer
        Dim iSub As Integer
        Dim l As Integer

        Dim dfname As String
        dfname = Prog_Projekt_Pfad & "Analyse\" & ANA_Name & "\" & ANA_Name & "_VELTEVIA"

        DFile = dfname & "\" & ANA_Name & "00.PAD"
        ncr = ANA_Raster_Mod_Koord(0, 0, 1)

        imax = ANA_Aufbau(0, 0)
        iSub = 99 - imax - 1
        ReDim ANA_Modell_3D_BlockNr(imax)

        Pa(62) = 1
        Pa(73) = 1
        Pa(15) = 1 'Zugfähiges Material!!!


        ' Pa(63) is 2 while intermediate blocks are generated and coupled. It is set to 1 for the
        ' last coupling and for the final clean-up.
        Pa(63) = 2
        ADFEM_3D_Gen("A01", 1)
        ADFEM_3D_Gen("A02", 1)
        ADFEM_3D_Gen("G00", 0)


        For i = 1 To imax - 1 'Es wird für jede Schicht jeweils ein Materialblock nach Pasternak erstellt
            Pa(63) = 2
            ' The called routine leaves the new block number in the shared iBlock, which is kept
            ' per layer for the later passes.
            SELVALIO_Gen_3D_Modell_Schicht_Block_generieren(alpha, i)
            ANA_Modell_3D_BlockNr(i) = iBlock
            l = Len(DFile)

            ' Writes the block number as the two digits in front of .PAD, so block 7 turns
            ' ...00.PAD into ...07.PAD and block 12 into ...12.PAD. The length never changes, so l
            ' computed from the current path stays consistent.
            If iBlock < 10 Then
                DFile = str_replace(DFile, l - 5, l - 5, "0")
                DFile = str_replace(DFile, l - 4, l - 4, iBlock)
            Else
                DFile = str_replace(DFile, l - 5, l - 4, iBlock)
            End If
            ADFEM_3D_Gen("G00_7", iBlock)

            'Progbar
            Prog_Progress = ((i / (imax - 1)) * 100) 'ProgBar
        Next i

        'Block 1 hinzufügen (KSubsystem aufbauen und nummerische Integration)
        Prog_txt_Statusbox = "Generierung läuft! (Koppeln der Subschichten)"
        ' Block 1 is loaded and flagged in alpha here but not coupled; it is coupled together with
        ' block 2 in the first pass of the following loop.
        iBlock = ANA_Modell_3D_BlockNr(1)
        l = Len(DFile)
        If iBlock < 10 Then
            DFile = str_replace(DFile, l - 5, l - 5, "0")
            DFile = str_replace(DFile, l - 4, l - 4, iBlock)
        Else
            DFile = str_replace(DFile, l - 5, l - 4, iBlock)
        End If
        ADFEM_3D_Gen("A01", 3)
        alpha(iBlock) = 1

        For i = 2 To imax - 1 'Es wird für jede Schicht jeweils ein Materialblock nach Pasternak erstellt
            iBlock = ANA_Modell_3D_BlockNr(i)

            l = Len(DFile)
            If iBlock < 10 Then
                DFile = str_replace(DFile, l - 5, l - 5, "0")
                DFile = str_replace(DFile, l - 4, l - 4, iBlock)
            Else
                DFile = str_replace(DFile, l - 5, l - 4, iBlock)
            End If
            ADFEM_3D_Gen("A01", 3)
            alpha(iBlock) = 1
            If i = ANA_Aufbau(0, 0) - 1 Then
                Pa(63) = 1
            End If

            ' Joint row i-1 describes the joint between layers i-1 and i. Flag 0 couples rigidly
            ' with mode 1, while flag 1 uses mode 2 with the running interface number that indexes
            ' ItPar.
            If ANA_Modell_3D_Interface(i - 1, 1) = 0 Then
                SELVALIO_Gen_3D_Modell_Block_koppeln(alpha, 1, 0)
            End If
            If ANA_Modell_3D_Interface(i - 1, 1) = 1 Then
                SELVALIO_Gen_3D_Modell_Block_koppeln(alpha, 2, ANA_Modell_3D_Interface(i - 1, 0))
            End If
            'Pro Subschicht genau 4 Koppelstellen: (FEM-Block, durch gerade Elemente miteinander gekoppelt)
            If i = 2 Then 'es muss auch Startblock 1 gekoppelt werden
                ' After coupling, alpha is cleared and the block is written back. On the first
                ' pass both block 1 and block 2 were flagged, so both are written.
                iBlock = ANA_Modell_3D_BlockNr(1)
                alpha(iBlock) = 0
                ADFEM_3D_Gen("G00_7", iBlock)
                iBlock = ANA_Modell_3D_BlockNr(2)
                alpha(iBlock) = 0
                ADFEM_3D_Gen("G00_7", iBlock)
            Else
                iBlock = ANA_Modell_3D_BlockNr(i)
                alpha(iBlock) = 0
                ADFEM_3D_Gen("G00_7", iBlock)
            End If

            'Progbar
            Prog_Progress = ((i / (imax - 1)) * 100) 'ProgBar
        Next i

        'Generierung aufraumen
        DFile = dfname & "\" & ANA_Name & "00.PAD"
        ' DFile points at the 00 file again, so the steps that follow work on the whole model
        ' rather than on a single block.
        Pa(63) = 1
        'Generierung Aufräumen - ADFEM Parameter wieder zurück stellen!!!!!!!!
        ADFEM_3D_Gen("A02", 2)
        ADFEM_3D_Gen("A01", 2)
        'Verinken aller Knoten innerhalb von Gesamtschichten
        ADFEM_3D_Gen("C09", 0)
        'Netze auf neue SOllwerte anpassen
        ADFEM_3D_Gen("C01", 0)
        ADFEM_3D_Gen("C02", 0)
        ADFEM_3D_Gen("C03", 0)
        ADFEM_3D_Gen("C04", 0)
        ADFEM_3D_Gen("C05", 0)
        ADFEM_3D_Gen("C06", 0)
        ADFEM_3D_Gen("C07", 0)
        ADFEM_3D_Gen("A02", 2)

        ' Each layer block is written once more after the global steps have changed the model.
        For i = 1 To imax - 1 'Es wird für jede Schicht jeweils ein Materialblock nach Pasternak erstellt
            iBlock = ANA_Modell_3D_BlockNr(i)
            ADFEM_3D_Gen("G00_7", iBlock)
        Next

        Pa(61) = 0
    End Sub


    ''' <summary>
    ''' Shows the shared status text and progress in a non-modal window and polls them every 50 ms.
    ''' Nothing inside the loop changes Prog_Abort, so only code running elsewhere can end it, and
    ''' this sub blocks its own thread until then.
    ''' </summary>
    Sub SELVALIO_Gen_FEM3D_Status()
        Dim AD_aufraumen As New F_VELTEVIA_Status_

        AD_aufraumen.TextBox1.Text() = Prog_txt_Statusbox
        AD_aufraumen.ProgressBar1.Style() = ProgressBarStyle.Continuous
        AD_aufraumen.Show()
        AD_aufraumen.Refresh()

        While Prog_Abort = 0
            Thread.Sleep(50)
            AD_aufraumen.TextBox1.Text() = Prog_txt_Statusbox
            ' Prog_Progress must lie within the bar's Minimum and Maximum, or setting Value
            ' throws; the generator writes values from its per-layer fraction up to 100.
            AD_aufraumen.ProgressBar1.Value() = Prog_Progress
            ' Refresh forces a repaint because the loop does not process window messages itself.
            AD_aufraumen.Refresh()
        End While

        AD_aufraumen.Close()

    End Sub

#End Region

End Module
