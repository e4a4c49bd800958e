' Builds element data for solid elements: nodal load vectors, per-node degree-of-freedom flags and
' 60×60 element stiffness matrices. D00_3 gathers the per-element vectors from the D011_x and
' D013_x routines into the per-node table H_TE_d, numbering nodes in the order they are first met.
' D01 first marks each node's free degrees of freedom in kdofn, then calls D011 in parallel for
' the elements of one batch, each writing its own row of H_ST_d or its own record of Dat_Log(1).
' D011 gets its matrix from D011_4, which integrates B^T·D·B over 27 Gauss points using D011_1's
' shape functions and D011_3's Jacobian. Pa(64) is a running row base that D01 advances only after
' its parallel loop has finished.
Imports System.IO
Imports System.Threading.Tasks
Imports System.Threading
Imports MELSADEX
Imports VelnoNor
Partial Module Block_D

  ''' <summary>
  ''' Sums element vectors into H_TE_d, with one row per distinct node. For example, with ndofn = 3
  ''' and a first element whose nodes are 5 and 9, node 5 gets row 1 and node 9 gets row 2.
  ''' H_TE_d(1,1..3) then takes Temp(1..3) and H_TE_d(2,1..3) takes Temp(4..6). A node shared by
  ''' later elements reuses its row, so its values accumulate.
  ''' </summary>
  Public Sub D00_3()
    ' %--- Lasten
    Dim i, j, FTs, FTe, FMs, FMe, zae1, zae2, e, kFl,
      f, minplas, NPGas As Integer
    Dim NBoTF_Temp(20 * ndofn), NBoMT_Temp(20 * ndofn),
      NBoTF_Temp_x(20 * ndofn, 0), NBoMT_Temp_x(20 * ndofn, 0) As Double
    Dim NBoMA_Temp(ndofn * 8), NBoFa_Temp(ndofn * 8),
      NBoMA_Temp_x(ndofn * 8, 0), NBoFa_Temp_x(ndofn * 8, 0) As Double
    ' Nothing is allocated or filled unless one of these three switches is set, so H_TE_* keep
    ' their earlier contents otherwise.
    If Pa(72) > 0 Or Pa(82) > 0 Or Pa(62) > 5 Then
      zae2 = 0
      ReDim H_TE_i(Pa(4))
      ' H_TE_j maps a global node number to its compact row (0 means not yet seen), so node
      ' numbers must stay within its bound.
      ReDim H_TE_j(99999)
      ReDim H_TE_d(Pa(4), ndofn * 2)
      For zae1 = 1 To Pa(1)
        e = Math.Abs(SNE(zae1))
        If e > 0 Then
          ' These vectors are skipped only when Pa(62) > 1 and Pa(15) > 1 both hold; the
          ' accumulation below uses the same test so it never reads vectors that were not
          ' computed.
          If Not (Pa(62) > 1 And Pa(15) > 1) Then  'OSR 
            If Pa(72) > 0 Then
              If Math.Abs(ElPar(e, 1)) = 22 Then
                D011_7(e, NBoTF_Temp)
              End If
              If Math.Abs(ElPar(e, 1)) = 12 Then
                D013_7(e, NBoFa_Temp)
              End If
            End If
            If Pa(82) > 0 Then
              If Math.Abs(ElPar(e, 1)) = 22 Then
                D011_8(e, NBoMT_Temp)
              End If
              If Math.Abs(ElPar(e, 1)) = 12 Then
                D013_8(e, NBoMA_Temp)
              End If
            End If
          End If
          If Pa(62) > 5 Then
            If Pa(13) > 1 Then
              If Math.Abs(ElPar(e, 1)) = 22 Then
                D011_9(e, NBoTF_Temp_x)
              End If
              If Math.Abs(ElPar(e, 1)) = 12 Then
                D013_9(e, NBoMA_Temp_x)
              End If
              If Math.Abs(ElPar(e, 1)) = 22 Then
                D011_10(e, NBoMT_Temp_x)
              End If
              If Math.Abs(ElPar(e, 1)) = 12 Then
                D013_10(e, NBoFa_Temp_x)
              End If

            Else
              Stop
            End If
          End If

          ' Only types 22 and 12 contribute; any other element type leaves the node numbering and
          ' H_TE_d untouched.
          If Math.Abs(ElPar(e, 1)) = 22 Or Math.Abs(ElPar(e, 1)) = 12 Then
            ' The read cursors restart at zero for each element because each Temp vector holds one
            ' element's values node after node.
            FTs = 0
            FMs = 0
            NPGas = 0

            For j = 1 To 20
              kFl = Math.Abs(ElPar(e, 3 + j))
              If kFl > 0 Then
                ' First sighting of a node: the next free row is assigned in both directions, with
                ' H_TE_j going node to row and H_TE_i going row to node.
                If H_TE_j(kFl) = 0 Then
                  zae2 = zae2 + 1
                  H_TE_j(kFl) = zae2
                  H_TE_i(zae2) = kFl
                End If
                f = H_TE_j(kFl)
                'Aktuell nur gemeinsamer Index für Spannungen
                If Not (Pa(62) > 1 And Pa(15) > 1) Then  'OSR
                  If Pa(72) > 0 Then
                    For i = 1 To ndofn
                      ' The cursor advances only for nonzero node slots, so the Temp vectors are
                      ' read as if packed over the element's present nodes in slot order.
                      FTs = FTs + 1
                      If Math.Abs(ElPar(e, 1)) = 22 Then
                        H_TE_d(f, i) = H_TE_d(f, i) + NBoTF_Temp(FTs)
                      End If
                      If Math.Abs(ElPar(e, 1)) = 12 Then
                        H_TE_d(f, i) = H_TE_d(f, i) + NBoFa_Temp(FTs)
                      End If
                    Next i
                  End If
                  ' The second set of values goes into columns ndofn+1 to 2·ndofn of the same row,
                  ' beside the first set.
                  If Pa(82) > 0 Then
                    For i = 1 To ndofn
                      FMs = FMs + 1
                      If Math.Abs(ElPar(e, 1)) = 22 Then
                        H_TE_d(f, ndofn + i) = H_TE_d(f, ndofn + i) + NBoMT_Temp(FMs)
                      End If
                      If Math.Abs(ElPar(e, 1)) = 12 Then
                        H_TE_d(f, ndofn + i) = H_TE_d(f, ndofn + i) + NBoMA_Temp(FMs)
                      End If
                    Next i
                  End If
                End If
                If Pa(62) > 5 Then
                  For i = 1 To ndofn
                    NPGas = NPGas + 1
                    If Math.Abs(ElPar(e, 1)) = 22 Then
                      H_TE_d(f, 2 * ndofn + i) = H_TE_d(f, 2 * ndofn + i) + NBoTF_Temp_x(NPGas, 0)
                    End If
                    If Math.Abs(ElPar(e, 1)) = 12 Then
                      H_TE_d(f, 2 * ndofn + i) = H_TE_d(f, 2 * ndofn + i) + NBoMA_Temp_x(NPGas, 0)
                    End If
                    If Math.Abs(ElPar(e, 1)) = 22 Then
                      H_TE_d(f, 3 * ndofn + i) = H_TE_d(f, 3 * ndofn + i) + NBoMT_Temp_x(NPGas, 0)
                    End If
                    If Math.Abs(ElPar(e, 1)) = 12 Then
                      H_TE_d(f, 3 * ndofn + i) = H_TE_d(f, 3 * ndofn + i) + NBoFa_Temp_x(NPGas, 0)
                    End If
                  Next i
                End If
              End If
            Next j
          End If
        End If
      Next zae1
    End If

  End Sub


  ''' <summary>
  ''' Sets Prozess(1) to 1 while running and to -1 when done. It fills kdofn for every node of every
  ''' element first, then computes stiffness for elements 1 to Pa(2) of the current batch.
  ''' </summary>
  Public Sub D01()

    Dim f(1) As Integer

    Prozess(1) = 1
    Prozess(2) = 0
    Status(1) = 0


    Dim j, neu, hh As Integer
    Dim h As Integer
    Dim sKnr As Integer
    Dim Kno As Integer
    Dim l_ As Integer
    Dim l_a As Integer


    For i As Integer = 1 To MaxElKn
      If Math.Abs(ElPar(i, 1)) > 0 Then
        For ii As Integer = 1 To 20
          sKnr = Math.Abs(ElPar(i, 3 + ii))
          If sKnr > 0 Then
            Kno = Math.Abs(SKn(sKnr))
            ' With Pa(76) = 3 and material parameter 11 below 1e-6, only the first half of the
            ' node's degrees of freedom is counted; otherwise all ndofn are counted.
            If Pa(76) = 3 Then
              If MaPar(ElPar(i, 3), 11) < 0.000001 Then
                l_ = 1
                l_a = ndofn / 2
              Else
                l_ = 1
                l_a = ndofn
              End If
            Else
              l_ = 1
              l_a = ndofn
            End If
            hh = l_a - l_ + 1

            ' kdofn(Kno,1) keeps the largest degree-of-freedom count seen for the node over all
            ' its elements.
            If kdofn(Kno, 1) < hh Then
              kdofn(Kno, 1) = hh
            End If
            For n As Integer = l_ To l_a
              If n <= 6 Then
                ' j is an Integer, so the Double is converted and the 0.1 is dropped. For n = 3,
                ' 0.1 + 100 becomes 100, so each free degree of freedom sets a decimal digit.
                j = 0.1 + 10 ^ (n - 1)
                neu = FgInf(sKnr, n)
                ' For example, with ndofn = 3 and FgInf returning 0 (False) for n = 1 and n = 3, 1
                ' + 100 = 101 is added to kdofn(Kno,4).
                If neu = False Then
                  kdofn(Kno, 4) = kdofn(Kno, 4) + j
                End If
              Else
                ' Degrees of freedom beyond the sixth are coded the same way in kdofn(Kno,5),
                ' restarting at the units digit, so n = 7 adds 1.
                j = 0.1 + 10 ^ (n - 6 - 1)
                neu = FgInf(sKnr, n)
                If neu = False Then
                  kdofn(Kno, 5) = kdofn(Kno, 5) + j
                End If
              End If
            Next n
          End If
        Next ii
      End If
    Next i

    If Pa(5) > 0 Then
      ReDim f(Pa(2))
      Prog_thread_ID = Thread.CurrentThread.ManagedThreadId
      ' Parallel.For's upper bound is exclusive, so y runs from 1 to Pa(2). Each y writes only
      ' f(y) and row Pa(64)+y, so iterations do not share output slots.
      Parallel.For(1, Pa(2) + 1, Sub(y As Integer)
                                   ' Each iteration keeps its own file offset and values.
                                   Dim c, Ko, ff As Double
                                   Dim iot As Integer
                                   'Offset
                                   For i = 1 To MaxElKn 'alle Elemente
                                     ' f(y) is the sum of the indices of all elements with SZo(i)
                                     ' = y; with exactly one such element it is that element's
                                     ' index, and zero means none.
                                     If SZo(i) = y Then
                                       f(y) = f(y) + i
                                     End If
                                   Next i
                                   If f(y) > 0 Then
                                     iot = 1
                                     ' Element stiffness of the 20-node brick that D021_par assembles y-th (SNE(y)), in row Pa(64) + y of H_ST_d
                                     If Math.Abs(ElPar(SNE(y), 1)) = 22 Then Call D011(SNE(y), Pa(64) + y)
                                     If Pa(5) = 1 Then
                                       ' The read position advances 361 Doubles per unit of f(y).
                                       ' The two values read are kept only in this iteration's
                                       ' locals.
                                       c = f(y) * 361 + 1
                                       Call Dat_Verw(iot, c, Ko, ff)
                                     End If
                                   End If
                                 End Sub)
      ' Pa(64) is read inside the parallel loop and advanced by Pa(2) only afterwards, so every
      ' iteration sees the same base and the next batch continues after these rows.
      For ka = 1 To Pa(2)
        Pa(64) = Pa(64) + 1
      Next
    End If
    Prozess(1) = -1

  End Sub
  ' Reads the two values from position c (counted in Doubles) of the result file Dat_Log(iot).
  Private Sub Dat_Verw(ByVal iot As Integer, ByVal c As Double, ByRef Ko As Double, ByRef ff As Double)
    ' If the file is missing or too short, the routine returns without touching Ko and ff.
    If Not File.Exists(Dat_Log(iot)) Then Exit Sub
    Using br As New BinaryReader(File.Open(Dat_Log(iot), FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
      ' Positions are 1-based in Doubles: the two reads cover bytes (c-1)·8 to (c+1)·8. For
      ' example, c = 362 starts at byte 2888 and needs a length of at least 2904.
      If (c + 1) * 8 > br.BaseStream.Length Then Exit Sub
      br.BaseStream.Position = CLng((c - 1) * 8)
      Ko = br.ReadDouble()
      ff = br.ReadDouble()
    End Using
  End Sub
  ''' <summary>
  ''' Computes element ENr's stiffness through D011_4. It then stores the matrix either in the file
  ''' Dat_Log(1), when Pa(63) = 1, or in row Pa_64 of H_ST_d, when Pa(63) is 2 or 3. H_ST_i records
  ''' which element owns that row.
  ''' </summary>
  Public Sub D011(ENr As Integer, Pa_64 As Integer)
    Dim i, j As Integer
    Dim STF(60, 60), G22T1(60, 60), G22T2(60, 60) As Double
    D011_4(ENr, STF)
    If Pa(62) > 5 Then
      Stop
    End If

    If Pa(62) > 5 Then
      Stop
    End If

    If Pa(63) = 1 Then
      Dim FileStreamStf, FileStreamG22T1, FileStreamG22T2 As FileStream
      Dim binwriter, binwriterG22T1, binwriterG22T2 As BinaryWriter
      If Pa(62) < 5 Then
        FileStreamStf = New FileStream(Dat_Log(1), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        binwriter = New BinaryWriter(FileStreamStf)
        i = Math.Abs(SZo(ENr))
        ' Each element owns one fixed-length record, selected by |SZo(ENr)|. The 3600 Doubles are
        ' written row by row.
        FileStreamStf.Position = (i - 1) * Dat_Log_Len(1)
        For i = 1 To 60
          For j = 1 To 60
            binwriter.Write(STF(i, j))
          Next
        Next
        FileStreamStf.Close()
        binwriter.Close()
      End If
      ' In this mode the record holds three consecutive 60×60 blocks, 10800 Doubles in all, so
      ' Dat_Log_Len(1) must fit them.
      If Pa(62) >= 5 Then
        FileStreamStf = New FileStream(Dat_Log(1), FileMode.OpenOrCreate, FileAccess.ReadWrite)
        binwriter = New BinaryWriter(FileStreamStf)
        i = Math.Abs(SZo(ENr))
        FileStreamStf.Position = (i - 1) * Dat_Log_Len(1)
        For i = 1 To 60
          For j = 1 To 60
            binwriter.Write(STF(i, j))
          Next
        Next
        For i = 1 To 60
          For j = 1 To 60
            binwriter.Write(G22T1(i, j))
          Next
        Next
        For i = 1 To 60
          For j = 1 To 60
            binwriter.Write(G22T2(i, j))
          Next
        Next
        FileStreamStf.Close()
        binwriter.Close()
      End If
    End If

    If Pa(63) = 2 Or Pa(63) = 3 Then 'Steifigkeit im Hauptspeicher
      Dim Zae2 As Integer
      If Pa(62) < 5 Then
        H_ST_i(Pa_64) = ENr
        Zae2 = 0
        For i = 1 To 60
          ' Only the upper triangle, j ≥ i, is stored: 60·61/2 = 1830 values, with (1,1) → 1,
          ' (1,60) → 60 and (2,2) → 61.
          For j = i To 60
            Zae2 = Zae2 + 1
            H_ST_d(Pa_64, Zae2) = STF(i, j)
          Next
        Next
      End If
      If Pa(62) >= 5 Then
        H_ST_i(Pa_64) = ENr
        Zae2 = 0
        For i = 1 To 60
          For j = i To 60
            Zae2 = Zae2 + 1
            H_ST_d(Pa_64, Zae2) = STF(i, j)
          Next
        Next
        ' 3·10·61 equals 1830, the size of one triangle, so the second block fills 1831 to 3660
        ' and the third fills 3661 to 5490.
        Zae2 = 3 * 10 * 61
        For i = 1 To 60
          For j = i To 60
            Zae2 = Zae2 + 1
            H_ST_d(Pa_64, Zae2) = G22T1(i, j)
          Next
        Next
        Zae2 = 3 * 10 * 61 * 2
        For i = 1 To 60
          For j = i To 60
            Zae2 = Zae2 + 1
            H_ST_d(Pa_64, Zae2) = G22T2(i, j)
          Next
        Next
      End If
    End If

  End Sub

  ''' <summary>
  ''' Fills F(1,i) with the shape function of node i of a 20-node brick at natural point (x,y,z),
  ''' and F(2..4,i) with its derivatives. Nodes 1 to 8 are corners at ±1; nodes 9 to 20 are mid-edge
  ''' nodes with one zero coordinate. F must allow indices up to (4,20).
  ''' </summary>
  Public Sub D011_1(ByRef F(,) As Double, x As Double, y As Double, z As Double)
    Dim kn(20, 3) As Double
    Dim i As Integer

    'Elementkoordinaten
    kn(1, 1) = 1.0#
    kn(1, 2) = 1.0#
    kn(1, 3) = 1.0#
    kn(2, 1) = -1.0#
    kn(2, 2) = 1.0#
    kn(2, 3) = 1.0#
    kn(3, 1) = -1.0#
    kn(3, 2) = -1.0#
    kn(3, 3) = 1.0#
    kn(4, 1) = 1.0#
    kn(4, 2) = -1.0#
    kn(4, 3) = 1.0#
    kn(5, 1) = 1.0#
    kn(5, 2) = 1.0#
    kn(5, 3) = -1.0#
    kn(6, 1) = -1.0#
    kn(6, 2) = 1.0#
    kn(6, 3) = -1.0#
    kn(7, 1) = -1.0#
    kn(7, 2) = -1.0#
    kn(7, 3) = -1.0#
    kn(8, 1) = 1.0#
    kn(8, 2) = -1.0#
    kn(8, 3) = -1.0#
    kn(9, 1) = 0.0#
    kn(9, 2) = 1.0#
    kn(9, 3) = 1.0#
    kn(10, 1) = -1.0#
    kn(10, 2) = 0.0#
    kn(10, 3) = 1.0#
    kn(11, 1) = 0.0#
    kn(11, 2) = -1.0#
    kn(11, 3) = 1.0#
    kn(12, 1) = 1.0#
    kn(12, 2) = 0.0#
    kn(12, 3) = 1.0#
    kn(13, 1) = 0.0#
    kn(13, 2) = 1.0#
    kn(13, 3) = -1.0#
    kn(14, 1) = -1.0#
    kn(14, 2) = 0.0#
    kn(14, 3) = -1.0#
    kn(15, 1) = 0.0#
    kn(15, 2) = -1.0#
    kn(15, 3) = -1.0#
    kn(16, 1) = 1.0#
    kn(16, 2) = 0.0#
    kn(16, 3) = -1.0#
    kn(17, 1) = 1.0#
    kn(17, 2) = 1.0#
    kn(17, 3) = 0.0#
    kn(18, 1) = -1.0#
    kn(18, 2) = 1.0#
    kn(18, 3) = 0.0#
    kn(19, 1) = -1.0#
    kn(19, 2) = -1.0#
    kn(19, 3) = 0.0#
    kn(20, 1) = 1.0#
    kn(20, 2) = -1.0#
    kn(20, 3) = 0.0#

    ' Corner function: at its own node, corner 1 at (1,1,1) gives 2·2·2·(3-2)/8 = 1. At any other
    ' corner one factor or the last term is zero.
    For i = 1 To 8
      'Formfunktionen
      F(1, i) = (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z) *
              (kn(i, 1) * x + kn(i, 2) * y + kn(i, 3) * z - 2) / 8
      'Erste Ableitung nach x
      F(2, i) = ((1 + kn(i, 2) * y) * (1 + kn(i, 3) * z) * (kn(i, 1) * x + kn(i, 2) * y + kn(i, 3) * z - 2) +
               (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z)) * kn(i, 1) / 8
      'Erste Ableitung nach y
      F(3, i) = ((1 + kn(i, 1) * x) * (1 + kn(i, 3) * z) * (kn(i, 1) * x + kn(i, 2) * y + kn(i, 3) * z - 2) +
               (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z)) * kn(i, 2) / 8
      'Erste Ableitung nach z
      F(4, i) = ((1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (kn(i, 1) * x + kn(i, 2) * y + kn(i, 3) * z - 2) +
               (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z)) * kn(i, 3) / 8
    Next i

    ' At a mid-edge node the zero coordinate gives the factor (1 - x²). Node 9 at (0,1,1)
    ' evaluates to 1·2·2·1/4 = 1, and the extra derivative term reduces to the derivative of that
    ' factor.
    For i = 9 To 20
      'Formfunktionen
      F(1, i) = (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z) *
              (1 + (kn(i, 1) * kn(i, 1) - 1) * (x * x) +
               (kn(i, 2) * kn(i, 2) - 1) * (y * y) +
               (kn(i, 3) * kn(i, 3) - 1) * (z * z)) / 4
      'Erste Ableitung nach x
      F(2, i) = (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z) * (1 + (kn(i, 1) * kn(i, 1) - 1) * (x * x) +
               (kn(i, 2) * kn(i, 2) - 1) * (y * y) +
               (kn(i, 3) * kn(i, 3) - 1) * (z * z)) * kn(i, 1) / 4 +
               (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z) * (kn(i, 1) * kn(i, 1) - 1) * x / 2
      'Erste Ableitung nach y
      F(3, i) = (1 + kn(i, 1) * x) * (1 + kn(i, 3) * z) * (1 + (kn(i, 1) * kn(i, 1) - 1) * (x * x) +
               (kn(i, 2) * kn(i, 2) - 1) * (y * y) +
               (kn(i, 3) * kn(i, 3) - 1) * (z * z)) * kn(i, 2) / 4 +
               (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z) * (kn(i, 2) * kn(i, 2) - 1) * y / 2
      'Erste Ableitung nach Z
      F(4, i) = (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + (kn(i, 1) * kn(i, 1) - 1) * (x * x) +
               (kn(i, 2) * kn(i, 2) - 1) * (y * y) +
               (kn(i, 3) * kn(i, 3) - 1) * (z * z)) * kn(i, 3) / 4 +
               (1 + kn(i, 1) * x) * (1 + kn(i, 2) * y) * (1 + kn(i, 3) * z) *
               (kn(i, 3) * kn(i, 3) - 1) * z / 2
    Next i
  End Sub

  ''' <summary>
  ''' Maps a natural point to global coordinates as the shape-function-weighted sum of nodal
  ''' coordinates. KKo holds x, y and z of node i at 3i-2, 3i-1 and 3i.
  ''' </summary>
  Public Sub D011_2(x As Double, y As Double, z As Double,
            ByRef XX As Double, ByRef YY As Double, ByRef ZZ As Double,
          KKo() As Double) 'Transformation r,s,t ==> x,y,z

    Dim i As Integer
    Dim fq(4, 20) As Double

    Call D011_1(fq, x, y, z)   'Formfunktion.. und ihre Ableitungen
    XX = 0.0#
    YY = 0.0#
    ZZ = 0.0#
    For i = 1 To 20
      XX = XX + (fq(1, i) * KKo(1 + (i - 1) * 3))
      YY = YY + (fq(1, i) * KKo(2 + (i - 1) * 3))
      ZZ = ZZ + (fq(1, i) * KKo(3 + (i - 1) * 3))
    Next
  End Sub
  ''' <summary>
  ''' Builds the Jacobian xyz, with row a holding the derivatives of global x, y and z with respect
  ''' to natural coordinate a. It returns its determinant in Jac, the inverse in zyx and the
  ''' inverse's determinant in iJac. zyx is not resized here, so the caller must pass at least 3×3.
  ''' </summary>
  Public Sub D011_3(x As Double, y As Double, z As Double,
          ByRef Jac As Double, ByRef xyz(,) As Double,
          ByRef iJac As Double, ByRef zyx(,) As Double,
          KKo() As Double)

    Dim i As Integer
    Dim fq(4, 20) As Double

    Call D011_1(fq, x, y, z)
    ' ReDim zeroes the matrix, which the += sums below rely on.
    ReDim xyz(3, 3)
    For i = 1 To 20
      xyz(1, 1) = xyz(1, 1) + (fq(2, i) * KKo(1 + (i - 1) * 3))
      xyz(1, 2) = xyz(1, 2) + (fq(2, i) * KKo(2 + (i - 1) * 3))
      xyz(1, 3) = xyz(1, 3) + (fq(2, i) * KKo(3 + (i - 1) * 3))
      xyz(2, 1) = xyz(2, 1) + (fq(3, i) * KKo(1 + (i - 1) * 3))
      xyz(2, 2) = xyz(2, 2) + (fq(3, i) * KKo(2 + (i - 1) * 3))
      xyz(2, 3) = xyz(2, 3) + (fq(3, i) * KKo(3 + (i - 1) * 3))
      xyz(3, 1) = xyz(3, 1) + (fq(4, i) * KKo(1 + (i - 1) * 3))
      xyz(3, 2) = xyz(3, 2) + (fq(4, i) * KKo(2 + (i - 1) * 3))
      xyz(3, 3) = xyz(3, 3) + (fq(4, i) * KKo(3 + (i - 1) * 3))
    Next

    ' This is the 3×3 determinant by the rule of Sarrus.
    Jac = xyz(1, 1) * xyz(2, 2) * xyz(3, 3) + xyz(1, 2) * xyz(2, 3) * xyz(3, 1) +
        xyz(1, 3) * xyz(2, 1) * xyz(3, 2) - xyz(3, 1) * xyz(2, 2) * xyz(1, 3) -
        xyz(3, 2) * xyz(2, 3) * xyz(1, 1) - xyz(3, 3) * xyz(2, 1) * xyz(1, 2)

    'Inversion J^(-1)
    zyx(1, 1) = (xyz(2, 2) * xyz(3, 3) - xyz(2, 3) * xyz(3, 2)) / Jac
    ' The inverse is the adjugate divided by Jac; entries with an odd index sum take their
    ' cofactor sign through -Jac.
    zyx(1, 2) = (xyz(1, 2) * xyz(3, 3) - xyz(1, 3) * xyz(3, 2)) / -Jac
    zyx(1, 3) = (xyz(1, 2) * xyz(2, 3) - xyz(1, 3) * xyz(2, 2)) / Jac
    zyx(2, 1) = (xyz(2, 1) * xyz(3, 3) - xyz(2, 3) * xyz(3, 1)) / -Jac
    zyx(2, 2) = (xyz(1, 1) * xyz(3, 3) - xyz(1, 3) * xyz(3, 1)) / Jac
    zyx(2, 3) = (xyz(1, 1) * xyz(2, 3) - xyz(1, 3) * xyz(2, 1)) / -Jac
    zyx(3, 1) = (xyz(2, 1) * xyz(3, 2) - xyz(2, 2) * xyz(3, 1)) / Jac
    zyx(3, 2) = (xyz(1, 1) * xyz(3, 2) - xyz(1, 2) * xyz(3, 1)) / -Jac
    zyx(3, 3) = (xyz(1, 1) * xyz(2, 2) - xyz(1, 2) * xyz(2, 1)) / Jac
    ' Mathematically this equals 1/Jac.
    iJac = zyx(1, 1) * zyx(2, 2) * zyx(3, 3) + zyx(1, 2) * zyx(2, 3) * zyx(3, 1) +
    zyx(1, 3) * zyx(2, 1) * zyx(3, 2) - zyx(3, 1) * zyx(2, 2) * zyx(1, 3) -
        zyx(3, 2) * zyx(2, 3) * zyx(1, 1) - zyx(3, 3) * zyx(2, 1) * zyx(1, 2)
  End Sub
  ''' <summary>
  ''' Integrates B^T·C·B·detJ over the element with 3 Gauss points per direction, accumulating into
  ''' STF, which is reset to zero first.
  ''' </summary>
  Public Sub D011_4(ENr As Integer, ByRef STF(,) As Double)
    Dim j, k, GaKoNp As Integer
    Dim r(10), r_w(10), FQ(4, 20), B(6, 60), B_T(60, 6) As Double
    Dim Zae2, NPGas, i, j1 As Integer
    Dim dV, detj As Double
    Dim pl1, pl2, plz As Double
    Dim xyz(3, 3), DJacInv(3, 3), btxrs(3, 0), btxyz(3, 0), GT1(60 * 3 ^ ndime) As Double
    Dim c_D_C(6, 6), KxD(60, 6), Kno_(60), stfTmp(60, 60) As Double
    Dim minplas As Integer


    GaKoNp = 3

    ' -> Gaußpunkte und Wichtungsfaktoren
    Call GauKo(r, r_w, GaKoNp)
    ' r·2-1 sends 0 to -1 and 1 to +1, and the doubled weights match the doubled interval length.
    ' The points then lie in D011_1's natural range.
    For i = 1 To GaKoNp
      r(i) = (r(i) * 2) - 1
      r_w(i) = r_w(i) * 2
    Next i


    For i = 1 To 60
      For j = 1 To 60
        STF(i, j) = 0.0#
      Next j
    Next i

    ' Packs the nodal coordinates of node set 1 in the x,y,z-per-node layout that D011_3 expects.
    For i = 1 To 20
      Kno_(1 + (i - 1) * 3) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 1)
      Kno_(2 + (i - 1) * 3) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 2)
      Kno_(3 + (i - 1) * 3) = KnKLS(1, Math.Abs(ElPar(ENr, 3 + i)), 3)
    Next i

    ' Pa(62) = 1 uses one material matrix for the whole element. Pa(62) > 1 reads a per-point
    ' matrix from the element's row of H_SP_d_new.
    If Pa(62) = 1 Then
      D00_1E(1, ElPar(ENr, 3), 6, c_D_C)
    End If

    If Pa(62) > 1 Then
      Zae2 = 60 * 3 ^ ndime
      For plz = 1 To Zae2
        GT1(plz) = H_SP_d_new(H_SP_j_new(ENr), plz)
      Next
    End If

    NPGas = 0
    ' Points are numbered with z fastest, so NPGas runs from 1 to 27 and selects the slice of GT1
    ' belonging to each point.
    For zae1 = 1 To GaKoNp 'Knoten x
      pl1 = r(zae1)
      For zae2 = 1 To GaKoNp 'Knoten y
        pl2 = r(zae2)
        'Erste Ableitungen FNkt nach r_,s_,t_ = d(FNkt)/d(x,y,z)
        For zae3 = 1 To GaKoNp 'Knoten z
          NPGas = NPGas + 1
          plz = r(zae3)
          Call D011_1(FQ, pl1, pl2, plz) 'Form.. u. ihre Abl.
          ' The argument order places the determinant in detj and the inverse Jacobian in DJacInv.
          ' dV receives the inverse's determinant.
          Call D011_3(pl1, pl2, plz, detj, xyz,
                  dV, DJacInv, Kno_) 'Jac.. u. d1/dr,..
          For i = 1 To 20
            'Ableitungen FNkt aus r_,s_,t_ ==> x,y,z
            btxrs(1, 0) = FQ(2, i)
            btxrs(2, 0) = FQ(3, i)
            btxrs(3, 0) = FQ(4, i)
            ' Multiplying by the inverse Jacobian turns natural-coordinate derivatives into
            ' derivatives with respect to global x, y and z.
            btxyz = MatLib.Multiply(DJacInv, btxrs)
            'Dehnungs-Verschiebungsbeziehung
            B(1, 1 + (i - 1) * 3) = btxyz(1, 0)
            B(2, 2 + (i - 1) * 3) = btxyz(2, 0)
            B(3, 3 + (i - 1) * 3) = btxyz(3, 0)
            B(4, 1 + (i - 1) * 3) = btxyz(2, 0)
            B(4, 2 + (i - 1) * 3) = btxyz(1, 0)
            B(5, 1 + (i - 1) * 3) = btxyz(3, 0)
            B(5, 3 + (i - 1) * 3) = btxyz(1, 0)
            B(6, 2 + (i - 1) * 3) = btxyz(3, 0)
            B(6, 3 + (i - 1) * 3) = btxyz(2, 0)
          Next i

          'Transponierung von B
          For i = 1 To 60
            For j = 1 To 6
              B_T(i, j) = B(j, i)
            Next j
          Next i

          ' Each point has 60 values; the 21 upper-triangle entries of the symmetric 6×6 start
          ' after offset 0 when Pa(17) = 1, or 21 when Pa(17) = 2. For NPGas = 2 and Pa(17) = 2
          ' the first entry is GT1(82).
          If Pa(62) > 1 Then
            If Pa(17) = 1 Then
              minplas = 0
            End If
            If Pa(17) = 2 Then
              minplas = 21
            End If
            For i = 1 To 6
              For j = i To 6
                minplas = minplas + 1
                c_D_C(i, j) = GT1(60 * (NPGas - 1) + minplas)
                c_D_C(j, i) = GT1(60 * (NPGas - 1) + minplas)
              Next j
            Next i
          End If

          stfTmp = MatLib.Multiply(MatLib.Multiply(B_T, c_D_C), B)
          For i = 1 To 60
            For j = 1 To 60
              ' Each point's B^T·C·B is scaled by its three weights and the Jacobian determinant
              ' before being added.
              STF(i, j) = STF(i, j) + (stfTmp(i, j) * r_w(zae1) * r_w(zae2) * r_w(zae3) * detj)
            Next j
          Next i
        Next zae3
      Next zae2
    Next zae1

  End Sub
End Module
