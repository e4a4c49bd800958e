' Runs AD_MLT_Main.AD_MLT_calc for the points of the node table KnKLS and stores the results in
' three binary files (_KV, _Sp, _De .RF3) in the analysis folder. There are two calculation paths:
' one solver call per subsystem covering all of its nodes, or one call per node. Both write
' fixed-length records addressed by node number: 28 bytes in _KV (an Int32 node number plus three
' doubles) and 72 bytes in _Sp and _De (nine doubles each). SELVALIO_MLT_Ergebnisse_einlesen reads
' these records back for a component code and tracks minimum and maximum values. In the subsystem
' path, parallel tasks take turns on the files through the shared MLT_DatZugriff flag; in the
' per-node path, tasks fill the shared MLT_Data_Kn arrays and the files are written once every
' task has finished.
Imports System.IO
Imports System.Threading
Imports AD_0
Imports AD_1
Imports MELSADEX

Public Class AD_MLT_ANA
    ''' <summary>
    ''' File-access flag shared by the parallel SELVALIO_MLT_calc tasks: 0 means free and 1 means
    ''' one task is writing the result files. It is taken with Interlocked.CompareExchange and set
    ''' back to 0 after the files are closed.
    ''' </summary>
    Public Shared MLT_DatZugriff As Integer
    ''' <summary>
    ''' Per-node results of SELVALIO_MLT_Berechnung_KnNr_Thread, one row per node number: 3
    ''' displacement columns, then 9 strain and 9 stress columns.
    ''' </summary>
    Public Shared MLT_Data_Kn_v(1, 1) As Double
    ''' <summary>
    ''' Strain rows per node, indexed 0 to 9: columns 1-6 are copied from the solver output, and
    ''' columns 7-9 hold the three values that Func_4.AD_math_HauptSp returns for the 3x3 matrix
    ''' built from columns 1-6.
    ''' </summary>
    Public Shared MLT_Data_Kn_De(1, 1) As Double
    ''' <summary>
    ''' Stress rows per node with the same column layout as MLT_Data_Kn_De. Each parallel task
    ''' writes only its own node's row, so tasks never share a row.
    ''' </summary>
    Public Shared MLT_Data_Kn_Sp(1, 1) As Double

    ''' <summary>
    ''' Deletes old result files, then runs SELVALIO_MLT_calc for each subsystem in parallel.
    ''' Every task writes its own nodes into the shared result files.
    ''' </summary>
    Public Shared Sub SELVALIO_MLT_Berechnung_Thread()
        Dim SubSNr As Integer
        Dim SubSAnz As Integer
        Dim temp_file As String
        'Löschen evtl. vorhandener Ergebnis-Dateien
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_KV.RF3"
        If System.IO.File.Exists(temp_file) = True Then
            System.IO.File.Delete(temp_file)
        End If
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_Sp.RF3"
        If System.IO.File.Exists(temp_file) = True Then
            System.IO.File.Delete(temp_file)
        End If
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_De.RF3"
        If System.IO.File.Exists(temp_file) = True Then
            System.IO.File.Delete(temp_file)
        End If
        ' Clears the flag before any task starts, so the first task to finish can take the file
        ' lock immediately.
        MLT_DatZugriff = 0

        '**Info: Berechnung der Aufzeichnungsteilsysteme
        SubSNr = 0
        ' Subsystems are numbered 1 to ANA_Aufbau(0, 0) - 1. Parallel.For treats its upper bound
        ' as exclusive, so it is passed SubSAnz + 1.
        SubSAnz = ANA_Aufbau(0, 0) - 1
        'Berechnung aller Teilsysteme
        Parallel.For(1, SubSAnz + 1, Sub(i)
                                         SELVALIO_MLT_calc(i, ANA_Aufbau, ANA_Raster_Mod_Bel, ANA_Mat_EModul)
                                         ' Several tasks finish concurrently, so the counter is
                                         ' increased atomically to avoid losing increments.
                                         Interlocked.Increment(SubSNr)
                                         ' Example: with ANA_Aufbau(0, 0) = 5 there are 4
                                         ' subsystems, and after the second task finishes the
                                         ' progress is (2 / 4) * 100 = 50.
                                         Prog_Progress = (SubSNr / (ANA_Aufbau(0, 0) - 1)) * 100
                                     End Sub)

    End Sub
    ''' <summary>
    ''' Collects the distinct nodes of every element in subsystem SubSNr, converts their coordinates
    ''' to millimetres as support points, and runs the solver once for all of them. It then reorders
    ''' the outputs, adds three derived values for each 3x3 tensor, and writes each node's record at
    ''' its node-number position in the shared files. Nothing is written if the solver returns
    ''' nonzero.
    ''' </summary>
    Public Shared Sub SELVALIO_MLT_calc(ByVal SubSNr As Integer, ByVal MLT_Aufbau(,) As Object, ByVal MLT_Belastung(,) As Double, ByVal MLT_Steif() As Integer)
        Dim m As Integer
        Dim KCount As Integer
        Dim t(1, 2) As Integer
        Dim sinterface(1, 1) As Double
        Dim MLT_Data_SL_v(1, 1) As Double
        Dim MLT_Data_SL_De(1, 1) As Double
        Dim MLT_Data_SL_Sp(1, 1) As Double
        Dim error_solver As Integer
        Dim n As Integer
        Dim temp_file As String
        Dim MLT_Aufbau_ZSL(,) As Double
        Dim MLT_Belastung_ZSL(,) As Double
        Dim MLT_Ausgabe_ZSL(,,) As Double
        Dim MLT_Ebenenpara_ZSL(,) As Object
        Dim MLT_Support_ZSL(,) As Double

        '**Info: Ermittlung der Anzahlt der zu einem Subsystem gehörenden Elemente
        n = 0
        For i = 1 To ElPar(0, 0)
            If ElPar(i, 3) = SubSNr Then
                n = n + 1
            End If
        Next

        ' t maps a node number to a local index: t(kn, 1) is the position of node kn in this
        ' subsystem (0 means not yet seen), and t(kn, 2) is the node number itself.
        ReDim t(KnKLS(0, 0, 0), 2)
        KCount = 0
        For i = 1 To ElPar(0, 0)
            If ElPar(i, 3) = SubSNr Then
                For m = 4 To 23
                    Dim kn As Integer = Math.Abs(ElPar(i, m))
                    ' Only the first occurrence of a node gets a local index. Example: if element
                    ' nodes 7, 3, 7 and 9 appear in that order, then t(7, 1) = 1, t(3, 1) = 2,
                    ' t(9, 1) = 3 and KCount = 3.
                    If t(kn, 1) = 0 Then
                        KCount = KCount + 1
                        t(kn, 1) = KCount
                        t(kn, 2) = kn
                    End If
                Next
            End If
        Next
        ' sinterface has one row per local node, and row 0 column 0 holds the count. Columns 1-4
        ' are the subsystem number and the x, y and z coordinates.
        ReDim sinterface(KCount, 4)
        sinterface(0, 0) = KCount
        For i = 1 To KnKLS(0, 0, 0)
            If t(i, 1) > 0 Then
                sinterface(t(i, 1), 1) = SubSNr
                ' Coordinates are scaled by 1000 but not rounded here, whereas
                ' SELVALIO_MLT_KnNr_calc rounds them to whole millimetres.
                sinterface(t(i, 1), 2) = KnKLS(1, t(i, 2), 1) * 1000.0 'mm
                sinterface(t(i, 1), 3) = KnKLS(1, t(i, 2), 2) * 1000.0 'mm
                ' The z coordinate is passed as an absolute value, so a negative node depth
                ' becomes a positive value for the solver.
                sinterface(t(i, 1), 4) = Math.Abs(KnKLS(1, t(i, 2), 3) * 1000.0) 'mm
            End If
        Next

        ' The local result rows are indexed by t(kn, 1), not by node number. The write loop maps
        ' them back to node numbers.
        ReDim MLT_Data_SL_v(KCount, 3)
        ReDim MLT_Data_SL_De(KCount, 9)
        ReDim MLT_Data_SL_Sp(KCount, 9)

        '*************Einstellung der Ein-, Ausgabe-, Klassen- und Systemparameter - Beginn********************

        ReDim MLT_Aufbau_ZSL(MLT_Aufbau(0, 0), 5)
        ' The solver arrays are sized from the row counts stored in element (0, 0) of each input:
        ' layers from MLT_Aufbau, loads from MLT_Belastung and points from sinterface.
        ReDim MLT_Belastung_ZSL(MLT_Belastung(0, 0), 7)
        ReDim MLT_Ausgabe_ZSL(sinterface(0, 0), MLT_Belastung(0, 0), 15)
        ReDim MLT_Ebenenpara_ZSL(CInt(sinterface(0, 0)), 21)
        ReDim MLT_Support_ZSL(sinterface(0, 0), 5)

        MLT_Ebenenpara_ZSL(0, 0) = 1

        MLT_Aufbau_ZSL(0, 0) = MLT_Aufbau(0, 0)
        For ZAnz = 1 To MLT_Aufbau(0, 0)
            ' Column 0 of each layer row holds 5, which is the last column index used in that row.
            ' Columns 2-5 take MLT_Aufbau columns 4, rounded MLT_Steif, 7 and 6, in that order.
            MLT_Aufbau_ZSL(ZAnz, 0) = 5
            MLT_Aufbau_ZSL(ZAnz, 1) = ZAnz
            MLT_Aufbau_ZSL(ZAnz, 2) = MLT_Aufbau(ZAnz, 4)
            MLT_Aufbau_ZSL(ZAnz, 3) = Math.Round(MLT_Steif(ZAnz))
            MLT_Aufbau_ZSL(ZAnz, 4) = MLT_Aufbau(ZAnz, 7)
            MLT_Aufbau_ZSL(ZAnz, 5) = MLT_Aufbau(ZAnz, 6)
        Next

        MLT_Belastung_ZSL(0, 0) = MLT_Belastung(0, 0)
        For ZAnz = 1 To MLT_Belastung(0, 0)
            MLT_Belastung_ZSL(ZAnz, 0) = 7
            MLT_Belastung_ZSL(ZAnz, 1) = ZAnz
            ' The source columns are reordered: column 6 is taken as an absolute value, and
            ' columns 3, 1 and 2 are scaled to millimetres and rounded. Example: a value of 0.15
            ' in column 1 becomes 150 in column 4. Columns 6 and 7 are always 0.
            MLT_Belastung_ZSL(ZAnz, 2) = Math.Abs(MLT_Belastung(ZAnz, 6))
            MLT_Belastung_ZSL(ZAnz, 3) = Math.Round(MLT_Belastung(ZAnz, 3) * 1000.0, 0) 'mm
            MLT_Belastung_ZSL(ZAnz, 4) = Math.Round(MLT_Belastung(ZAnz, 1) * 1000.0, 0) 'mm
            MLT_Belastung_ZSL(ZAnz, 5) = Math.Round(MLT_Belastung(ZAnz, 2) * 1000.0, 0) 'mm
            MLT_Belastung_ZSL(ZAnz, 6) = 0
            MLT_Belastung_ZSL(ZAnz, 7) = 0
        Next

        ' Each support row copies the subsystem number and the x, y and |z| millimetre coordinates
        ' of one local node, with column 0 set to 5 and column 5 set to 0.
        MLT_Support_ZSL(0, 0) = sinterface(0, 0)
        For ZAnz = 1 To sinterface(0, 0)
            MLT_Support_ZSL(ZAnz, 0) = 5
            MLT_Support_ZSL(ZAnz, 1) = sinterface(ZAnz, 1)
            MLT_Support_ZSL(ZAnz, 2) = sinterface(ZAnz, 2)
            MLT_Support_ZSL(ZAnz, 3) = sinterface(ZAnz, 3)
            MLT_Support_ZSL(ZAnz, 4) = sinterface(ZAnz, 4)
            MLT_Support_ZSL(ZAnz, 5) = 0
        Next
        '*************Einstellung der Ein-, Ausgabe-, Klassen- und Systemparameter - Ende********************

        error_solver = 0
        ' A return value of 0 is the only case in which results are read from MLT_Ebenenpara_ZSL
        ' and written to the files. Any other value leaves this subsystem's node records
        ' unwritten.
        If AD_MLT_Main.AD_MLT_calc(MLT_Ausgabe_ZSL, MLT_Aufbau_ZSL, MLT_Belastung_ZSL, MLT_Support_ZSL, error_solver, MLT_Ebenenpara_ZSL) = 0 Then

            For i = 1 To sinterface(0, 0)
                ' Solver columns 1-3 go to tensor columns 1-3, but solver columns 4, 5 and 6 are
                ' stored reversed in columns 6, 5 and 4. Strain (columns 7-12) follows the same
                ' pattern.
                MLT_Data_SL_Sp(i, 1) = MLT_Ebenenpara_ZSL(i, 1)
                MLT_Data_SL_Sp(i, 2) = MLT_Ebenenpara_ZSL(i, 2)
                MLT_Data_SL_Sp(i, 3) = MLT_Ebenenpara_ZSL(i, 3)
                MLT_Data_SL_Sp(i, 6) = MLT_Ebenenpara_ZSL(i, 4)
                MLT_Data_SL_Sp(i, 5) = MLT_Ebenenpara_ZSL(i, 5)
                MLT_Data_SL_Sp(i, 4) = MLT_Ebenenpara_ZSL(i, 6)
                MLT_Data_SL_De(i, 1) = MLT_Ebenenpara_ZSL(i, 7)
                MLT_Data_SL_De(i, 2) = MLT_Ebenenpara_ZSL(i, 8)
                MLT_Data_SL_De(i, 3) = MLT_Ebenenpara_ZSL(i, 9)
                MLT_Data_SL_De(i, 6) = MLT_Ebenenpara_ZSL(i, 10)
                MLT_Data_SL_De(i, 5) = MLT_Ebenenpara_ZSL(i, 11)
                MLT_Data_SL_De(i, 4) = MLT_Ebenenpara_ZSL(i, 12)
                MLT_Data_SL_v(i, 1) = MLT_Ebenenpara_ZSL(i, 13)
                MLT_Data_SL_v(i, 2) = MLT_Ebenenpara_ZSL(i, 14)
                ' The sign of the third displacement component is flipped when it is stored.
                MLT_Data_SL_v(i, 3) = -MLT_Ebenenpara_ZSL(i, 15)

                Dim polsp(3, 3) As Double
                Dim poldeprov(3, 3) As Double
                Dim poldepro(3) As Double
                Dim polspro(3) As Double

                ' Only the diagonal and the upper triangle are filled, from stored columns 1-3 and
                ' 4-6. The lower triangle stays zero.
                polsp(1, 1) = MLT_Data_SL_Sp(i, 1)
                polsp(2, 2) = MLT_Data_SL_Sp(i, 2)
                polsp(3, 3) = MLT_Data_SL_Sp(i, 3)
                polsp(1, 2) = MLT_Data_SL_Sp(i, 4)
                polsp(1, 3) = MLT_Data_SL_Sp(i, 5)
                polsp(2, 3) = MLT_Data_SL_Sp(i, 6)
                ' The three values returned in polspro(1..3) become columns 7-9, so each stored
                ' row holds nine values and fills a 72-byte record.
                Func_4.AD_math_HauptSp(polsp, polspro)
                MLT_Data_SL_Sp(i, 7) = polspro(1)
                MLT_Data_SL_Sp(i, 8) = polspro(2)
                MLT_Data_SL_Sp(i, 9) = polspro(3)

                poldeprov(1, 1) = MLT_Data_SL_De(i, 1)
                poldeprov(2, 2) = MLT_Data_SL_De(i, 2)
                poldeprov(3, 3) = MLT_Data_SL_De(i, 3)
                poldeprov(1, 2) = MLT_Data_SL_De(i, 4)
                poldeprov(1, 3) = MLT_Data_SL_De(i, 5)
                poldeprov(2, 3) = MLT_Data_SL_De(i, 6)
                Func_4.AD_math_HauptSp(poldeprov, poldepro)
                MLT_Data_SL_De(i, 7) = poldepro(1)
                MLT_Data_SL_De(i, 8) = poldepro(2)
                MLT_Data_SL_De(i, 9) = poldepro(3)
            Next

            'Ergebnisse abspeichern
            While Interlocked.CompareExchange(MLT_DatZugriff, 1, 0) = 1
                Thread.Sleep(10)
            End While
            ' The loop above waits in 10 ms steps until CompareExchange swaps 0 to 1, so only one
            ' task at a time opens the three shared files.
            MLT_DatZugriff = 1
            temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_KV.RF3"
            ' OpenOrCreate keeps whatever other subsystems have already written. Each task seeks
            ' to its own record positions and does not truncate the file.
            Dim FileStr_KV As New FileStream(temp_file, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim BinWriter_KV As New BinaryWriter(FileStr_KV)
            ' A _KV record is 4 bytes for the Int32 node number plus 3 × 8 bytes for the doubles,
            ' which is 28 bytes. _Sp and _De records are 9 × 8 = 72 bytes.
            Dim LenDo_KV As Integer = 28
            temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_Sp.RF3"
            Dim FileStr_Sp As New FileStream(temp_file, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim BinWriter_Sp As New BinaryWriter(FileStr_Sp)
            Dim LenDo_Sp As Integer = 72
            temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_De.RF3"
            Dim FileStr_De As New FileStream(temp_file, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            Dim BinWriter_De As New BinaryWriter(FileStr_De)
            Dim LenDo_De As Integer = 72
            Dim Index As Long
            ' The loop runs over node numbers in ascending order and skips nodes that are not in
            ' this subsystem. KCount is reused to hold each node's local result row.
            For i = 1 To KnKLS(0, 0, 0)
                If t(i, 1) > 0 Then
                    KCount = t(i, 1)
                    Dim KnotenNr As Integer = t(i, 2)
                    Index = KnotenNr
                    ' The record offset is derived from the node number. Example: node 9 is
                    ' written at byte (9 - 1) * 28 = 224 in _KV and at byte 576 in _Sp and _De.
                    FileStr_KV.Position = (Index - 1) * LenDo_KV
                    BinWriter_KV.Write(KnotenNr)
                    For m = 1 To 3
                        BinWriter_KV.Write(MLT_Data_SL_v(KCount, m))
                    Next
                    FileStr_Sp.Position = (Index - 1) * LenDo_Sp
                    For m = 1 To 9
                        BinWriter_Sp.Write(MLT_Data_SL_Sp(KCount, m))
                    Next
                    FileStr_De.Position = (Index - 1) * LenDo_De
                    For m = 1 To 9
                        BinWriter_De.Write(MLT_Data_SL_De(KCount, m))
                    Next
                End If
            Next
            FileStr_KV.Close()
            BinWriter_KV.Close()
            FileStr_Sp.Close()
            BinWriter_Sp.Close()
            FileStr_De.Close()
            BinWriter_De.Close()
            ' Releases the flag only after all three files are closed, so the next waiting task
            ' sees complete data.
            MLT_DatZugriff = 0
        End If
    End Sub
    ''' <summary>
    ''' Loads stored results into MLT_KV, MLT_Sp or MLT_De depending on |Kompo|: 101-103 selects
    ''' _KV, 1-9 selects _Sp and 51-59 selects _De. It tracks minimum and maximum values for three
    ''' columns, and when temp_index is 0 it also loads _KV and fills ANA_V_XYZ. temp_Error is set
    ''' to 1, and the method returns, when a needed file is missing.
    ''' </summary>
    Public Shared Sub SELVALIO_MLT_Ergebnisse_einlesen(ByVal temp_index As Integer, ByVal Kompo As Integer, ByRef KpMin() As Double, ByRef KpMax() As Double, ByRef temp_Error As Integer)
        Dim Kliste As Long
        Dim index As String
        Dim KCount As Integer
        Dim FileStr_KV As FileStream
        Dim BinReader_KV As BinaryReader
        Dim LenDo_KV As Integer
        Dim FileStr_Sp As FileStream
        Dim BinReader_Sp As BinaryReader
        Dim LenDo_Sp As Integer
        Dim FileStr_De As FileStream
        Dim BinReader_De As BinaryReader
        Dim LenDo_De As Integer
        Dim Index_ReadPos As Long

        ' The arrays are reset to minimal size first, so any result set not selected by Kompo does
        ' not keep data from an earlier call.
        ReDim MLT_KV(1, 3)
        ReDim MLT_Sp(1, 9)
        ReDim MLT_De(1, 9)
        ' These sentinels are replaced by the first value compared. If no record is read, KpMin
        ' stays 1e9 and KpMax stays -1e9.
        KpMin(1) = 1000000000.0
        KpMax(1) = -1000000000.0
        KpMin(2) = 1000000000.0
        KpMax(2) = -1000000000.0
        KpMin(3) = 1000000000.0
        KpMax(3) = -1000000000.0

        Kliste = KnKLS(0, 0, 0)

        ' In VB, And binds more tightly than Or, so this condition is true for |Kompo| in 101-103
        ' or for temp_index = 0, whatever Kompo is.
        If Math.Abs(Kompo) >= 101 And Math.Abs(Kompo) <= 103 Or temp_index = 0 Then
            ReDim MLT_KV(KnKLS(0, 0, 0), 3)
            index = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_KV.RF3"
            If (File.Exists(index) = False) Then
                temp_Error = 1
                Exit Sub
            End If
            FileStr_KV = New FileStream(index, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            BinReader_KV = New BinaryReader(FileStr_KV)
            Try
            ' This is the same 28-byte record length the writers use: one Int32 plus three
            ' doubles.
            LenDo_KV = 4 + (6 * 4)
            ' One record per node up to KnKLS(0, 0, 0) is read. Reading stops at the end of a
            ' file with fewer records.
            For i = 1 To Kliste
                Index_ReadPos = i
                FileStr_KV.Position = (Index_ReadPos - 1) * LenDo_KV
                If FileStr_KV.Position + LenDo_KV > FileStr_KV.Length Then Exit For
                '------- Einlesen der Knotennummer (Achtung: können lücken auftreten)
                KCount = BinReader_KV.ReadInt32()
                MLT_KV(KCount, 1) = BinReader_KV.ReadDouble()
                MLT_KV(KCount, 2) = BinReader_KV.ReadDouble()
                MLT_KV(KCount, 3) = BinReader_KV.ReadDouble()

                If MLT_KV(i, 1) < KpMin(1) Then KpMin(1) = MLT_KV(i, 1)
                If MLT_KV(i, 1) > KpMax(1) Then KpMax(1) = MLT_KV(i, 1)
                If MLT_KV(i, 2) < KpMin(2) Then KpMin(2) = MLT_KV(i, 2)
                If MLT_KV(i, 2) > KpMax(2) Then KpMax(2) = MLT_KV(i, 2)
                If MLT_KV(i, 3) < KpMin(3) Then KpMin(3) = MLT_KV(i, 3)
                If MLT_KV(i, 3) > KpMax(3) Then KpMax(3) = MLT_KV(i, 3)
            Next i
            Finally
            FileStr_KV.Close()
            BinReader_KV.Close()
            End Try
        End If
        ' Stress columns are grouped by Kompo: 1-3 track columns 1-3, 4-6 track columns 4-6 and
        ' 7-9 track columns 7-9. In each group the three columns map to KpMin/KpMax indices 1, 2
        ' and 3.
        If Math.Abs(Kompo) >= 1 And Math.Abs(Kompo) <= 9 Then
            ReDim MLT_Sp(KnKLS(0, 0, 0), 9)
            index = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_Sp.RF3"
            If (File.Exists(index) = False) Then
                temp_Error = 1
                Exit Sub
            End If
            FileStr_Sp = New FileStream(index, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            BinReader_Sp = New BinaryReader(FileStr_Sp)
            ' Each 72-byte record holds nine doubles with no node number. A record's row is given
            ' only by its position in the file.
            LenDo_Sp = 8 * 9
            For i = 1 To Kliste
                Index_ReadPos = i
                FileStr_Sp.Position = (Index_ReadPos - 1) * LenDo_Sp
                If FileStr_Sp.Position + LenDo_Sp > FileStr_Sp.Length Then Exit For
                For j = 1 To 9
                    MLT_Sp(i, j) = BinReader_Sp.ReadDouble()
                Next j
                If Math.Abs(Kompo) >= 1 And Math.Abs(Kompo) <= 3 Then
                    If MLT_Sp(i, 1) < KpMin(1) Then KpMin(1) = MLT_Sp(i, 1)
                    If MLT_Sp(i, 1) > KpMax(1) Then KpMax(1) = MLT_Sp(i, 1)
                    If MLT_Sp(i, 2) < KpMin(2) Then KpMin(2) = MLT_Sp(i, 2)
                    If MLT_Sp(i, 2) > KpMax(2) Then KpMax(2) = MLT_Sp(i, 2)
                    If MLT_Sp(i, 3) < KpMin(3) Then KpMin(3) = MLT_Sp(i, 3)
                    If MLT_Sp(i, 3) > KpMax(3) Then KpMax(3) = MLT_Sp(i, 3)
                End If
                If Math.Abs(Kompo) >= 4 And Math.Abs(Kompo) <= 6 Then
                    If MLT_Sp(i, 4) < KpMin(1) Then KpMin(1) = MLT_Sp(i, 4)
                    If MLT_Sp(i, 4) > KpMax(1) Then KpMax(1) = MLT_Sp(i, 4)
                    If MLT_Sp(i, 5) < KpMin(2) Then KpMin(2) = MLT_Sp(i, 5)
                    If MLT_Sp(i, 5) > KpMax(2) Then KpMax(2) = MLT_Sp(i, 5)
                    If MLT_Sp(i, 6) < KpMin(3) Then KpMin(3) = MLT_Sp(i, 6)
                    If MLT_Sp(i, 6) > KpMax(3) Then KpMax(3) = MLT_Sp(i, 6)
                End If
                If Math.Abs(Kompo) >= 7 And Math.Abs(Kompo) <= 9 Then
                    If MLT_Sp(i, 7) < KpMin(1) Then KpMin(1) = MLT_Sp(i, 7)
                    If MLT_Sp(i, 7) > KpMax(1) Then KpMax(1) = MLT_Sp(i, 7)
                    If MLT_Sp(i, 8) < KpMin(2) Then KpMin(2) = MLT_Sp(i, 8)
                    If MLT_Sp(i, 8) > KpMax(2) Then KpMax(2) = MLT_Sp(i, 8)
                    If MLT_Sp(i, 9) < KpMin(3) Then KpMin(3) = MLT_Sp(i, 9)
                    If MLT_Sp(i, 9) > KpMax(3) Then KpMax(3) = MLT_Sp(i, 9)
                End If
            Next i
            FileStr_Sp.Close()
            BinReader_Sp.Close()
        End If
        ' Strain records use the same layout, with Kompo 51-53, 54-56 and 57-59 selecting column
        ' groups 1-3, 4-6 and 7-9.
        If Math.Abs(Kompo) >= 51 And Math.Abs(Kompo) <= 59 Then
            ReDim MLT_De(KnKLS(0, 0, 0), 9)
            index = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_De.RF3"
            If (File.Exists(index) = False) Then
                temp_Error = 1
                Exit Sub
            End If
            FileStr_De = New FileStream(index, FileMode.OpenOrCreate, FileAccess.ReadWrite)
            BinReader_De = New BinaryReader(FileStr_De)
            LenDo_De = 8 * 9
            For i = 1 To Kliste
                Index_ReadPos = i
                FileStr_De.Position = (Index_ReadPos - 1) * LenDo_De
                If FileStr_De.Position + LenDo_De > FileStr_De.Length Then Exit For
                For j = 1 To 9
                    MLT_De(i, j) = BinReader_De.ReadDouble()
                Next j
                If Math.Abs(Kompo) >= 51 And Math.Abs(Kompo) <= 53 Then
                    If MLT_De(i, 1) < KpMin(1) Then KpMin(1) = MLT_De(i, 1)
                    If MLT_De(i, 1) > KpMax(1) Then KpMax(1) = MLT_De(i, 1)
                    If MLT_De(i, 2) < KpMin(2) Then KpMin(2) = MLT_De(i, 2)
                    If MLT_De(i, 2) > KpMax(2) Then KpMax(2) = MLT_De(i, 2)
                    If MLT_De(i, 3) < KpMin(3) Then KpMin(3) = MLT_De(i, 3)
                    If MLT_De(i, 3) > KpMax(3) Then KpMax(3) = MLT_De(i, 3)
                End If
                If Math.Abs(Kompo) >= 54 And Math.Abs(Kompo) <= 56 Then
                    If MLT_De(i, 4) < KpMin(1) Then KpMin(1) = MLT_De(i, 4)
                    If MLT_De(i, 4) > KpMax(1) Then KpMax(1) = MLT_De(i, 4)
                    If MLT_De(i, 5) < KpMin(2) Then KpMin(2) = MLT_De(i, 5)
                    If MLT_De(i, 5) > KpMax(2) Then KpMax(2) = MLT_De(i, 5)
                    If MLT_De(i, 6) < KpMin(3) Then KpMin(3) = MLT_De(i, 6)
                    If MLT_De(i, 6) > KpMax(3) Then KpMax(3) = MLT_De(i, 6)
                End If
                If Math.Abs(Kompo) >= 57 And Math.Abs(Kompo) <= 59 Then
                    If MLT_De(i, 7) < KpMin(1) Then KpMin(1) = MLT_De(i, 7)
                    If MLT_De(i, 7) > KpMax(1) Then KpMax(1) = MLT_De(i, 7)
                    If MLT_De(i, 8) < KpMin(2) Then KpMin(2) = MLT_De(i, 8)
                    If MLT_De(i, 8) > KpMax(2) Then KpMax(2) = MLT_De(i, 8)
                    If MLT_De(i, 9) < KpMin(3) Then KpMin(3) = MLT_De(i, 9)
                    If MLT_De(i, 9) > KpMax(3) Then KpMax(3) = MLT_De(i, 9)
                End If
            Next i
            FileStr_De.Close()
            BinReader_De.Close()
        End If

        ' Only ElPar columns 4-11 (the first eight nodes of each element) are copied. The values
        ' are divided by 1000, reversing the millimetre scaling applied before the solver call.
        If temp_index = 0 Then
            ReDim ANA_V_XYZ(KnKLS(0, 0, 0), 3)
            For Element = 1 To ElPar(0, 0)
                For j = 1 To 8
                    KCount = Math.Abs(ElPar(Element, 3 + j))
                    ANA_V_XYZ(KCount, 1) = MLT_KV(KCount, 1) / 1000.0
                    ANA_V_XYZ(KCount, 2) = MLT_KV(KCount, 2) / 1000.0
                    ANA_V_XYZ(KCount, 3) = MLT_KV(KCount, 3) / 1000.0
                Next j
            Next Element
        End If

    End Sub
    ''' <summary>
    ''' Deletes the old files, runs SELVALIO_MLT_KnNr_calc for every node from 1 to KnKLS(0, 0, 0)
    ''' in parallel, and then writes all rows of the MLT_Data_Kn arrays sequentially to the three
    ''' files.
    ''' </summary>
    Public Shared Sub SELVALIO_MLT_Berechnung_KnNr_Thread()
        'Löschen evtl. vorhandener Ergebnis-Dateien

        Dim temp_file As String
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_KV.RF3"
        If System.IO.File.Exists(temp_file) = True Then
            System.IO.File.Delete(temp_file)
        End If
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_Sp.RF3"
        If System.IO.File.Exists(temp_file) = True Then
            System.IO.File.Delete(temp_file)
        End If
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_De.RF3"
        If System.IO.File.Exists(temp_file) = True Then
            System.IO.File.Delete(temp_file)
        End If

        Dim KnAnz As Integer
        Dim y As Integer
        Dim SubSNr As Integer

        KnAnz = KnKLS(0, 0, 0)
        Prog_txt_Statusbox += vbCrLf + "Anzahl Berechnungspunkte: " + CStr(KnAnz)
        ' The result arrays must be sized before the parallel loop, because every task writes to
        ' row KnotenNr. Rows of nodes whose solver call fails stay zero.
        ReDim MLT_Data_Kn_v(KnAnz, 3)
        ReDim MLT_Data_Kn_De(KnAnz, 9)
        ReDim MLT_Data_Kn_Sp(KnAnz, 9)

        'Berechnung aller Knotenpunkte
        SubSNr = 0
        ' Each task works with its own local arrays and writes only its own row of the shared
        ' arrays.
        Parallel.For(1, KnAnz + 1, Sub(i)
                                       SELVALIO_MLT_KnNr_calc(i, ANA_Aufbau, ANA_Raster_Mod_Bel, ANA_Mat_EModul)
                                       SubSNr += 1
                                       Prog_Progress = (SubSNr / KnAnz) * 100
                                   End Sub)
        Prog_txt_Statusbox += vbCrLf + "Speichern der Ergebnisse!"

        ' File writing starts only after Parallel.For has returned, so no lock is needed here.
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_KV.RF3"
        Dim FileStr_KV As New FileStream(temp_file, FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim BinWriter_KV As New BinaryWriter(FileStr_KV)
        Dim LenDo_KV As Integer = 28
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_Sp.RF3"
        Dim FileStr_Sp As New FileStream(temp_file, FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim BinWriter_Sp As New BinaryWriter(FileStr_Sp)
        Dim LenDo_Sp As Integer = 72
        temp_file = Prog_Projekt_Pfad + "Analyse\" + ANA_Name + "\" + ANA_Name + "_ADMLT3D\" + ANA_Name + "_De.RF3"
        Dim FileStr_De As New FileStream(temp_file, FileMode.OpenOrCreate, FileAccess.ReadWrite)
        Dim BinWriter_De As New BinaryWriter(FileStr_De)
        Dim LenDo_De As Integer = 72
        Dim Index As Long
        ' Every node from 1 to KnAnz gets a record, so the files are contiguous. Node i is stored
        ' at byte (i - 1) * 28 in _KV and at (i - 1) * 72 in _Sp and _De.
        For i = 1 To KnKLS(0, 0, 0)
            Dim KnotenNr As Integer = i
            Index = KnotenNr
            FileStr_KV.Position = (Index - 1) * LenDo_KV
            BinWriter_KV.Write(KnotenNr)
            For y = 1 To 3
                BinWriter_KV.Write(MLT_Data_Kn_v(i, y))
            Next y

            FileStr_Sp.Position = (Index - 1) * LenDo_Sp
            For y = 1 To 9
                BinWriter_Sp.Write(MLT_Data_Kn_Sp(i, y))
            Next y

            FileStr_De.Position = (Index - 1) * LenDo_De
            For y = 1 To 9
                BinWriter_De.Write(MLT_Data_Kn_De(i, y))
            Next y
        Next
        FileStr_KV.Close()
        BinWriter_KV.Close()
        FileStr_Sp.Close()
        BinWriter_Sp.Close()
        FileStr_De.Close()
        BinWriter_De.Close()

    End Sub
    ''' <summary>
    ''' Runs the solver for a single support point, node KnotenNr, using the subsystem number found
    ''' in ElPar. The reordered results and the Func_4.AD_math_HauptSp values are stored in row
    ''' KnotenNr of the shared MLT_Data_Kn arrays. Nothing is stored if the solver returns nonzero.
    ''' </summary>
    Public Shared Sub SELVALIO_MLT_KnNr_calc(ByVal KnotenNr As Integer, ByVal MLT_Aufbau(,) As Object, ByVal MLT_Belastung(,) As Double, ByVal MLT_Steif() As Integer)
        Dim m As Integer
        Dim sinterface(1, 1) As Double
        Dim error_solver As Integer
        Dim n As Integer = 0
        Dim MLT_Aufbau_ZSL(,) As Double
        Dim MLT_Belastung_ZSL(,) As Double
        Dim MLT_Ausgabe_ZSL(,,) As Double
        Dim MLT_Ebenenpara_ZSL(,) As Object
        Dim MLT_Support_ZSL(,) As Double

        ' Looks through ElPar columns 4-23 for this node number and takes the element's column 3
        ' as the subsystem number. If no element lists the node, n stays 0.
        For i = 1 To ElPar(0, 0)
            For m = 4 To 23
                If KnotenNr = ElPar(i, m) Then
                    n = ElPar(i, 3)
                    Exit For
                End If
                If n > 0 Then
                    Exit For
                End If
            Next
        Next

        ReDim sinterface(1, 4)
        sinterface(0, 0) = 1
        sinterface(1, 1) = n
        ' Unlike the subsystem path, the coordinates here are rounded to whole millimetres.
        ' Example: 1.2345 m becomes 1235.
        sinterface(1, 2) = Math.Round(KnKLS(1, KnotenNr, 1) * 1000.0, 0)
        sinterface(1, 3) = Math.Round(KnKLS(1, KnotenNr, 2) * 1000.0, 0)
        sinterface(1, 4) = Math.Round(Math.Abs(KnKLS(1, KnotenNr, 3) * 1000.0), 0)

        ReDim MLT_Aufbau_ZSL(MLT_Aufbau(0, 0), 5)
        ReDim MLT_Belastung_ZSL(MLT_Belastung(0, 0), 7)
        ' With a single support point, every per-point array has exactly one data row, row 1.
        ReDim MLT_Ausgabe_ZSL(1, MLT_Belastung(0, 0), 15)
        ReDim MLT_Support_ZSL(1, 5)
        ReDim MLT_Ebenenpara_ZSL(1, 21)

        MLT_Ebenenpara_ZSL(0, 0) = 1

        MLT_Aufbau_ZSL(0, 0) = MLT_Aufbau(0, 0)
        For ZAnz = 1 To MLT_Aufbau(0, 0)
            MLT_Aufbau_ZSL(ZAnz, 0) = 5
            MLT_Aufbau_ZSL(ZAnz, 1) = ZAnz
            MLT_Aufbau_ZSL(ZAnz, 2) = MLT_Aufbau(ZAnz, 4)
            MLT_Aufbau_ZSL(ZAnz, 3) = Math.Round(MLT_Steif(ZAnz))
            MLT_Aufbau_ZSL(ZAnz, 4) = MLT_Aufbau(ZAnz, 7)
            MLT_Aufbau_ZSL(ZAnz, 5) = MLT_Aufbau(ZAnz, 6)
        Next

        MLT_Belastung_ZSL(0, 0) = MLT_Belastung(0, 0)
        For ZAnz = 1 To MLT_Belastung(0, 0)
            MLT_Belastung_ZSL(ZAnz, 0) = 7
            MLT_Belastung_ZSL(ZAnz, 1) = ZAnz
            MLT_Belastung_ZSL(ZAnz, 2) = Math.Abs(MLT_Belastung(ZAnz, 6))
            MLT_Belastung_ZSL(ZAnz, 3) = Math.Round(MLT_Belastung(ZAnz, 3) * 1000.0, 0) 'mm
            MLT_Belastung_ZSL(ZAnz, 4) = Math.Round(MLT_Belastung(ZAnz, 1) * 1000.0, 0) 'mm
            MLT_Belastung_ZSL(ZAnz, 5) = Math.Round(MLT_Belastung(ZAnz, 2) * 1000.0, 0) 'mm
            MLT_Belastung_ZSL(ZAnz, 6) = 0
            MLT_Belastung_ZSL(ZAnz, 7) = 0
        Next

        MLT_Support_ZSL(0, 0) = sinterface(0, 0)
        For ZAnz = 1 To sinterface(0, 0)
            MLT_Support_ZSL(ZAnz, 0) = 5
            MLT_Support_ZSL(ZAnz, 1) = sinterface(ZAnz, 1)
            MLT_Support_ZSL(ZAnz, 2) = sinterface(ZAnz, 2)
            MLT_Support_ZSL(ZAnz, 3) = sinterface(ZAnz, 3)
            MLT_Support_ZSL(ZAnz, 4) = sinterface(ZAnz, 4)
            MLT_Support_ZSL(ZAnz, 5) = 0
        Next

        error_solver = 0
        If AD_MLT_Main.AD_MLT_calc(MLT_Ausgabe_ZSL, MLT_Aufbau_ZSL, MLT_Belastung_ZSL, MLT_Support_ZSL, error_solver, MLT_Ebenenpara_ZSL) = 0 Then

            ' The column reordering is the same as in SELVALIO_MLT_calc: solver columns 4-6 are
            ' stored reversed as 6-4, and the third displacement component is negated.
            MLT_Data_Kn_Sp(KnotenNr, 1) = MLT_Ebenenpara_ZSL(1, 1)
            MLT_Data_Kn_Sp(KnotenNr, 2) = MLT_Ebenenpara_ZSL(1, 2)
            MLT_Data_Kn_Sp(KnotenNr, 3) = MLT_Ebenenpara_ZSL(1, 3)
            MLT_Data_Kn_Sp(KnotenNr, 6) = MLT_Ebenenpara_ZSL(1, 4)
            MLT_Data_Kn_Sp(KnotenNr, 5) = MLT_Ebenenpara_ZSL(1, 5)
            MLT_Data_Kn_Sp(KnotenNr, 4) = MLT_Ebenenpara_ZSL(1, 6)
            MLT_Data_Kn_De(KnotenNr, 1) = MLT_Ebenenpara_ZSL(1, 7)
            MLT_Data_Kn_De(KnotenNr, 2) = MLT_Ebenenpara_ZSL(1, 8)
            MLT_Data_Kn_De(KnotenNr, 3) = MLT_Ebenenpara_ZSL(1, 9)
            MLT_Data_Kn_De(KnotenNr, 6) = MLT_Ebenenpara_ZSL(1, 10)
            MLT_Data_Kn_De(KnotenNr, 5) = MLT_Ebenenpara_ZSL(1, 11)
            MLT_Data_Kn_De(KnotenNr, 4) = MLT_Ebenenpara_ZSL(1, 12)
            MLT_Data_Kn_v(KnotenNr, 1) = MLT_Ebenenpara_ZSL(1, 13)
            MLT_Data_Kn_v(KnotenNr, 2) = MLT_Ebenenpara_ZSL(1, 14)
            MLT_Data_Kn_v(KnotenNr, 3) = -MLT_Ebenenpara_ZSL(1, 15)

            Dim polsp(3, 3) As Double
            Dim poldeprov(3, 3) As Double
            Dim poldepro(3) As Double
            Dim polspro(3) As Double

            polsp(1, 1) = MLT_Data_Kn_Sp(KnotenNr, 1)
            polsp(2, 2) = MLT_Data_Kn_Sp(KnotenNr, 2)
            polsp(3, 3) = MLT_Data_Kn_Sp(KnotenNr, 3)
            polsp(1, 2) = MLT_Data_Kn_Sp(KnotenNr, 4)
            polsp(1, 3) = MLT_Data_Kn_Sp(KnotenNr, 5)
            polsp(2, 3) = MLT_Data_Kn_Sp(KnotenNr, 6)
            Func_4.AD_math_HauptSp(polsp, polspro)
            MLT_Data_Kn_Sp(KnotenNr, 7) = polspro(1)
            MLT_Data_Kn_Sp(KnotenNr, 8) = polspro(2)
            MLT_Data_Kn_Sp(KnotenNr, 9) = polspro(3)

            poldeprov(1, 1) = MLT_Data_Kn_De(KnotenNr, 1)
            poldeprov(2, 2) = MLT_Data_Kn_De(KnotenNr, 2)
            poldeprov(3, 3) = MLT_Data_Kn_De(KnotenNr, 3)
            poldeprov(1, 2) = MLT_Data_Kn_De(KnotenNr, 4)
            poldeprov(1, 3) = MLT_Data_Kn_De(KnotenNr, 5)
            poldeprov(2, 3) = MLT_Data_Kn_De(KnotenNr, 6)
            Func_4.AD_math_HauptSp(poldeprov, poldepro)
            MLT_Data_Kn_De(KnotenNr, 7) = poldepro(1)
            MLT_Data_Kn_De(KnotenNr, 8) = poldepro(2)
            MLT_Data_Kn_De(KnotenNr, 9) = poldepro(3)
        End If


    End Sub

End Class
