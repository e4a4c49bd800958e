' E02 fills columns 1–3 of the shared node table KnVKo from the fixed-length binary records of
' Dat_Log(9). It fills columns 4–6 with the component chosen by Kompo: either a copy of columns
' 1–3 or an average over element records read from Dat_Log(14) or Dat_Log(15). While doing so it
' widens the per-component ranges in KpMin and KpMax. E03 then reads KnVKo and the node
' coordinates in KnKLS, writes rotated and centred face rows into the shared ErPar table, hides
' and sorts them, and hands them with a control array to E04, which derives the screen scale.
' E04_poly turns one such row into 51 colour classes, and E05 lays out a legend of the same 51
' boxes. Because E03 with Para 3 reuses the scale and face count kept in Static variables by the
' last drawing call, a Para 1 call must come before any hit test, and E02 must run before E03
' whenever KnVKo should hold current values.
Option Strict Off
Option Explicit On
Imports System.Windows.Forms
Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_2
Imports MELSADEX.Mod_4
Imports AD_MatLib1
Module Block_E
	
	''' <summary>
	''' Kompo selects what lands in KnVKo columns 4–6, and its sign is ignored here. Above 100 in
	''' magnitude those columns copy the values just read. From 1 to 50 they hold averages from the
	''' Dat_Log(14) records, and for 0 and 51 to 100 averages from the Dat_Log(15) records. On both
	''' outcomes of the Dat_Log(9) check the routine returns with no set to 0, so a caller sees a
	''' missing file only through the message and the zeroed columns.
	''' </summary>
	Sub E02(ByRef no As Integer, ByVal Kompo As Integer, ByRef KpMin() As Double, ByRef KpMax() As Double)
		
		'Einlesen der Knotenverschiebungen
		
		Dim n As Integer
		Dim i, j, k, l, el, ro, sl, Nl, ko, Nd, Nk, si As Integer
		Dim noVz, noSp As Integer
		Dim vgl As Boolean
        ' Each element record holds 3^ndime blocks of 9 values, and every block is read as three
        ' groups of three. With ndime = 3 that is 27 blocks and 243 values. SIGTMP is sized for
        ' the widest layout, 60 values per block.
        Dim eps(9 * 3 ^ ndime) As Double
        Dim sig(9 * 3 ^ ndime) As Double
        Dim SIGTMP(60 * 3 ^ ndime) As Double
        Dim KnVKo_tmp(ndofn) As Double
		Dim EIGD, EIGS As Double
		
        If Pa(52) = 0 Then Pa(52) = 1

        ' The ±1e9 starting values mean any real value replaces them. If no node passes the
        ' KnPar(sl, 16) test, KpMin stays at 1e9 and KpMax at −1e9.
        KpMin(1) = +1000000000
        KpMax(1) = -1000000000
        KpMin(2) = +1000000000
        KpMax(2) = -1000000000
        KpMin(3) = +1000000000
        KpMax(3) = -1000000000
		
		' Columns 4–6 are cleared before anything is read, so an early exit never leaves values
		' from a previous call in them.
		For i = 1 To MaxElKn
			For j = 1 To 3
				KnVKo(i, 3 + j) = 0
			Next j
		Next i
		
		If Pa(62) > 1 Then
			Stop
		End If
		
		If System.IO.File.Exists(Dat_Log(9)) = True Then
			vgl = True
		Else
			vgl = False
		End If
		If vgl = True Then
			' Each record is one Int32 followed by doubles, and its length is taken as 4 + 8·ndime
			' bytes. With ndime = 3 a record is 28 bytes, so record Nd = 5 starts at byte 4·28 =
			' 112.
			Dat_Log_Len(9) = 4 + 8 * ndime
            no = 0
		Else
			MessageBox.Show("Knotenverschiebungen nicht berechnet!")
			no = 1
		End If
		
		If no = 1 Then
			For sl = 1 To MaxElKn
				For j = 1 To 6
					KnVKo(sl, j) = 0
				Next j
			Next sl
            no = 0
            Exit Sub
		End If
		
		Dim fsKn As New System.IO.FileStream(Dat_Log(9), System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.ReadWrite)
		Dim brKn As New System.IO.BinaryReader(fsKn)
		Try
		
		For sl = 1 To MaxElKn
			If KnPar(sl, 16) > 0 Then
				
				' SKn gives the record number for node sl, with its sign dropped. The Int32 at the
				' record start goes into Nl, and the displacement components follow it directly.
				Nd = System.Math.Abs(SKn(sl))
				fsKn.Position = (Nd - 1) * Dat_Log_Len(9)
				Nl = brKn.ReadInt32
                For i = 1 To ndofn
                    KnVKo_tmp(i) = brKn.ReadDouble
                Next i
                For i = 1 To ndofn

                    KnVKo(sl, i) = KnVKo_tmp(i)

                Next i
                ' When ndofn is below 3, the remaining components are set to 0, so a two-component
                ' model still leaves column 3 at zero.
                For i = ndofn + 1 To 3
                    KnVKo(sl, i) = 0
                Next i

            Else
                ' Nodes with no attached element (KnPar(sl, 16) not positive) get no record read
                ' and are zeroed.
                For i = 1 To 3
                    KnVKo(sl, i) = 0
                Next i
            End If

        Next sl
		
		Finally
		' Closing in Finally releases the file even when a read past the end of the file throws.
		fsKn.Close()
		brKn.Close()
		End Try
		
		' Beyond 100 in magnitude, columns 4–6 repeat columns 1–3. The range is widened only over
		' nodes with elements, and the routine returns before either element file is opened.
		If System.Math.Abs(Kompo) > 100 Then
            For sl = 1 To MaxElKn
                For si = 1 To 3
                    KnVKo(sl, 3 + si) = KnVKo(sl, si)
                    If System.Math.Abs(KnPar(sl, 16)) > 0 Then
                        If KnVKo(sl, 3 + si) > KpMax(si) Then KpMax(si) = KnVKo(sl, 3 + si)
                        If KnVKo(sl, 3 + si) < KpMin(si) Then KpMin(si) = KnVKo(sl, 3 + si)
                    End If
                Next si
            Next sl

            Exit Sub
        Else
            ' Columns 4–6 act as running sums in the averaging pass below, so they must start from
            ' zero here.
            For sl = 1 To MaxElKn
                For si = 1 To 3
                    KnVKo(sl, 3 + si) = 0
                Next si
            Next sl
        End If

        'Einlesen der Spannungen und Verzerrungen an den Knoten
        If Pa(62) > 1 Then
            Stop
        End If

        If System.IO.File.Exists(Dat_Log(15)) = True Then
            vgl = True
        Else
            vgl = False
        End If
        ' Nk is the count of doubles per element record. Pa(62) = 1 gives 9·3^ndime, while larger
        ' values give 48·3^ndime for Dat_Log(15) and 60·3^ndime for Dat_Log(14). With ndime = 2,
        ' Pa(62) = 1 gives 81 doubles, or 648 bytes. A Pa(62) below 1 leaves Nk as it was.
        If Pa(62) = 1 Then Nk = 9 * 3 ^ ndime
        If Pa(62) > 1 Then Nk = 48 * 3 ^ ndime
        If vgl = True Then
            Dat_Log_Len(15) = 8 * Nk
            noVz = 0
        Else
            MessageBox.Show("Verzerrungen nicht berechnet!")
            noVz = 1
        End If

        If Pa(62) > 1 Then
            Stop
        End If

        If System.IO.File.Exists(Dat_Log(14)) = True Then
            vgl = True
        Else
            vgl = False
        End If
        If Pa(62) = 1 Then Nk = 9 * 3 ^ ndime
        If Pa(62) > 1 Then Nk = 60 * 3 ^ ndime
        If vgl = True Then
            Dat_Log_Len(14) = 8 * Nk
            noSp = 0
        Else
            MessageBox.Show("Spannungen nicht berechnet!")
            noSp = 1
        End If

        ' A missing file is not created; an empty stream stands in for it. With
        ' noSp or noVz = 1 nothing is read from it and zeros are used.
        Dim fsSp As System.IO.Stream = If(noSp = 0, CType(New System.IO.FileStream(Dat_Log(14), System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite), System.IO.Stream), New System.IO.MemoryStream())
        Dim brSp As New System.IO.BinaryReader(fsSp)
        Dim fsVz As System.IO.Stream = If(noVz = 0, CType(New System.IO.FileStream(Dat_Log(15), System.IO.FileMode.Open, System.IO.FileAccess.ReadWrite), System.IO.Stream), New System.IO.MemoryStream())
        Dim brVz As New System.IO.BinaryReader(fsVz)
        Try

        ' Each node's value is averaged over its attached elements. Nl begins as the element count
        ' and drops by one for every element whose type is not handled.
        For sl = 1 To MaxElKn
            If KnPar(sl, 16) > 0 Then

                Nl = KnPar(sl, 16)
                ' The element numbers of node sl sit in KnPar columns 15, 14, 13 and so on,
                ' counting down. A node with three elements reads columns 15, 14 and 13.
                For l = 1 To KnPar(sl, 16)
                    el = System.Math.Abs(KnPar(sl, 23 - 7 - l))

                    ' The search looks for the position j of node sl among the element's node
                    ' columns ElPar(el, 4…). The loop has no upper limit, so sl must appear in
                    ' that list.
                    j = 0
                    k = 0
                    Do While k = 0
                        j = j + 1
                        If System.Math.Abs(ElPar(el, 3 + j)) = sl Then k = 1
                    Loop
                    ' For type code 22, the local node position j (1 to 20) is mapped through this
                    ' table to a block number ko among the 27 blocks of the element record. For
                    ' example, j = 1 reads block 27, starting at index 1 + 9·26 = 235 when ro = 1.
                    If System.Math.Abs(ElPar(el, 1)) = 22 Then
                        ko = 0
                        If j = 1 Then ko = 27
                        If j = 2 Then ko = 9
                        If j = 3 Then ko = 3
                        If j = 4 Then ko = 21
                        If j = 5 Then ko = 25
                        If j = 6 Then ko = 7
                        If j = 7 Then ko = 1
                        If j = 8 Then ko = 19
                        If j = 9 Then ko = 18
                        If j = 10 Then ko = 6
                        If j = 11 Then ko = 12
                        If j = 12 Then ko = 24
                        If j = 13 Then ko = 16
                        If j = 14 Then ko = 4
                        If j = 15 Then ko = 10
                        If j = 16 Then ko = 22
                        If j = 17 Then ko = 26
                        If j = 18 Then ko = 8
                        If j = 19 Then ko = 2
                        If j = 20 Then ko = 20
                    ElseIf System.Math.Abs(ElPar(el, 1)) = 92 Or System.Math.Abs(ElPar(el, 1)) = 12 Then
                        If j > 8 Then j = j - 4
                        ko = 0
                        If System.Math.Abs(ElPar(el, 1)) = 92 Then
                            If j = 1 Then ko = 9
                            If j = 2 Then ko = 3
                            If j = 3 Then ko = 1
                            If j = 4 Then ko = 7
                            If j = 5 Then ko = 6
                            If j = 6 Then ko = 2
                            If j = 7 Then ko = 4
                            If j = 8 Then ko = 8
                        End If
                        If System.Math.Abs(ElPar(el, 1)) = 12 Then
                            If j = 1 Then ko = 9
                            If j = 2 Then ko = 3
                            If j = 3 Then ko = 1
                            If j = 4 Then ko = 7
                            If j = 5 Then ko = 6
                            If j = 6 Then ko = 2
                            If j = 7 Then ko = 4
                            If j = 8 Then ko = 8
                        End If
                    Else
                        ' For any other type code, ko = 0 means nothing is added, and lowering Nl
                        ' keeps that element out of the divisor.
                        ko = 0
                        Nl = Nl - 1
                    End If
                    If System.Math.Abs(Kompo) >= 1 And System.Math.Abs(Kompo) <= 50 Then

                        If ko > 0 Then
                            If noSp = 0 Then
                                Nd = System.Math.Abs(SZo(el))
                                ' With Pa(62) = 1 the record is already 9 values per block. With
                                ' larger values, each 60-value block is read and its entries 43 to
                                ' 51 are copied down. Block 2, entry 1, for example, comes from
                                ' SIGTMP(60 + 1 + 42) = SIGTMP(103).
                                If Pa(62) = 1 Then
                                    fsSp.Position = (Nd - 1) * Dat_Log_Len(14)
                                    For i = 1 To 9 * 3 ^ ndime
                                        eps(i) = brSp.ReadDouble
                                    Next i
                                End If
                                If Pa(62) > 1 Then

                                    Nd = System.Math.Abs(SZo(el))
                                    fsSp.Position = (Nd - 1) * Dat_Log_Len(14)
                                    For i = 1 To 60 * 3 ^ ndime
                                        SIGTMP(i) = brSp.ReadDouble
                                    Next i

                                    For i = 1 To 3 ^ ndime
                                        For j = 1 To 9
                                            eps(9 * (i - 1) + j) = SIGTMP(60 * (i - 1) + j + 42)
                                        Next j
                                    Next i
                                End If
                            Else
                                ' When this file is missing, the block reads as zeros, so the
                                ' element still counts in Nl but adds nothing.
                                eps = New Double(9 * 3 ^ ndime) {}
                            End If
                            ' ro picks which group of three inside a block is used, and it is set
                            ' by the range that Kompo falls in. Every Kompo from 4 to 6 gives ro =
                            ' 2, which adds entries 4 to 6 of block ko. Kompo 18 and 19 to 50
                            ' match none of the three branches below, so those sums stay at zero.
                            ro = 1
                            If System.Math.Abs(Kompo) >= 1 And System.Math.Abs(Kompo) <= 3 Then ro = 1
                            If System.Math.Abs(Kompo) >= 4 And System.Math.Abs(Kompo) <= 6 Then ro = 2
                            If System.Math.Abs(Kompo) >= 7 And System.Math.Abs(Kompo) <= 9 Then ro = 3
                            If System.Math.Abs(Kompo) >= 10 And System.Math.Abs(Kompo) <= 12 Then ro = 1
                            If System.Math.Abs(Kompo) >= 13 And System.Math.Abs(Kompo) <= 15 Then ro = 2
                            If System.Math.Abs(Kompo) >= 16 And System.Math.Abs(Kompo) <= 18 Then ro = 1
                            ' For these ranges the raw group of three is summed into the node.
                            If (System.Math.Abs(Kompo) >= 1 And System.Math.Abs(Kompo) <= 9) Or (System.Math.Abs(Kompo) >= 13 And System.Math.Abs(Kompo) <= 15) Then
                                KnVKo(sl, 4) = KnVKo(sl, 4) + eps(1 + 3 * (ro - 1) + 9 * (ko - 1))
                                KnVKo(sl, 5) = KnVKo(sl, 5) + eps(2 + 3 * (ro - 1) + 9 * (ko - 1))
                                KnVKo(sl, 6) = KnVKo(sl, 6) + eps(3 + 3 * (ro - 1) + 9 * (ko - 1))

                                If System.Math.Abs(ElPar(el, 1)) = 22 Then
                                    n = 14
                                End If
                                If System.Math.Abs(ElPar(el, 1)) = 92 Then
                                    n = 5
                                End If
                                If System.Math.Abs(ElPar(el, 1)) = 12 Then
                                    n = 5
                                End If
                                ' ElVKo takes the same group from a fixed block per element, block
                                ' 14 for type 22 and block 5 for the other two codes, without any
                                ' averaging.
                                ElVKo(el, 1) = eps(1 + 3 * (ro - 1) + 9 * (n - 1))
                                ElVKo(el, 2) = eps(2 + 3 * (ro - 1) + 9 * (n - 1))
                                ElVKo(el, 3) = eps(3 + 3 * (ro - 1) + 9 * (n - 1))

                                ' The range is widened with each element's corner value, not with
                                ' the node average computed later, so KpMin and KpMax can lie
                                ' outside the averaged values.
                                For i = 1 To 3
                                    If eps(i + 3 * (ro - 1) + 9 * (ko - 1)) > KpMax(i) Then KpMax(i) = eps(i + 3 * (ro - 1) + 9 * (ko - 1))
                                    If eps(i + 3 * (ro - 1) + 9 * (ko - 1)) < KpMin(i) Then KpMin(i) = eps(i + 3 * (ro - 1) + 9 * (ko - 1))
                                Next i
                            End If

                            ' For 10 to 12, the mean of the three values is subtracted from each.
                            ' For example, (3, 6, 9) has a mean of 6 and becomes (−3, 0, 3).
                            If System.Math.Abs(Kompo) >= 10 And System.Math.Abs(Kompo) <= 12 Then
                                EIGD = (eps(1 + 3 * (ro - 1) + 9 * (ko - 1)) + eps(2 + 3 * (ro - 1) + 9 * (ko - 1)) + eps(3 + 3 * (ro - 1) + 9 * (ko - 1))) / 3

                                KnVKo(sl, 4) = KnVKo(sl, 4) + eps(1 + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD
                                KnVKo(sl, 5) = KnVKo(sl, 5) + eps(2 + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD
                                KnVKo(sl, 6) = KnVKo(sl, 6) + eps(3 + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD

                                If System.Math.Abs(ElPar(el, 1)) = 22 Then
                                    n = 14
                                End If
                                If System.Math.Abs(ElPar(el, 1)) = 92 Then
                                    n = 5
                                End If
                                If System.Math.Abs(ElPar(el, 1)) = 12 Then
                                    n = 5
                                End If
                                ElVKo(el, 1) = eps(1 + 3 * (ro - 1) + 9 * (n - 1)) - EIGD
                                ElVKo(el, 2) = eps(2 + 3 * (ro - 1) + 9 * (n - 1)) - EIGD
                                ElVKo(el, 3) = eps(3 + 3 * (ro - 1) + 9 * (n - 1)) - EIGD

                                For i = 1 To 3
                                    If eps(i + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD > KpMax(i) Then KpMax(i) = eps(i + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD
                                    If eps(i + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD < KpMin(i) Then KpMin(i) = eps(i + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD
                                Next i
                            End If

                            ' EIGD is the mean of group ro. EIGS is √(3·|(sum of the squared
                            ' deviations of group ro from EIGD + sum of the squares of group ro+1)
                            ' / 2|). With group 1 = (3, 0, 0) and group 2 = (0, 0, 0): the
                            ' deviations are 2, −1 and −1, the squares sum to 6, halving gives 3,
                            ' times 3 gives 9, and EIGS = 3.
                            If System.Math.Abs(Kompo) >= 16 And System.Math.Abs(Kompo) <= 17 Then
                                EIGD = (eps(1 + 3 * (ro - 1) + 9 * (ko - 1)) + eps(2 + 3 * (ro - 1) + 9 * (ko - 1)) + eps(3 + 3 * (ro - 1) + 9 * (ko - 1))) / 3
                                EIGS = System.Math.Sqrt(System.Math.Abs((((eps(1 + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD) ^ 2 + (eps(2 + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD) ^ 2 + (eps(3 + 3 * (ro - 1) + 9 * (ko - 1)) - EIGD) ^ 2 + (eps(1 + 3 * (ro + 1 - 1) + 9 * (ko - 1))) ^ 2 + (eps(2 + 3 * (ro + 1 - 1) + 9 * (ko - 1))) ^ 2 + (eps(3 + 3 * (ro + 1 - 1) + 9 * (ko - 1))) ^ 2) / 2) * 3))


                                ' Here the first two columns carry EIGD and EIGS, and the third is
                                ' forced to zero along with its range.
                                KnVKo(sl, 4) = KnVKo(sl, 4) + EIGD
                                KnVKo(sl, 5) = KnVKo(sl, 5) + EIGS
                                KnVKo(sl, 6) = 0

                                If System.Math.Abs(ElPar(el, 1)) = 22 Then
                                    n = 14
                                End If
                                If System.Math.Abs(ElPar(el, 1)) = 92 Then
                                    n = 5
                                End If
                                If System.Math.Abs(ElPar(el, 1)) = 12 Then
                                    n = 5
                                End If

                                ElVKo(el, 1) = EIGD
                                ElVKo(el, 2) = EIGS
                                ElVKo(el, 3) = 0

                                If EIGD > KpMax(1) Then KpMax(1) = EIGD
                                If EIGD < KpMin(1) Then KpMin(1) = EIGD

                                If EIGS > KpMax(2) Then KpMax(2) = EIGS
                                If EIGS < KpMin(2) Then KpMin(2) = EIGS

                                KpMax(3) = 0
                                KpMin(3) = 0

                            End If
                        End If
                    ElseIf System.Math.Abs(Kompo) <= 100 Then
                        If ko > 0 Then
                            If noVz = 0 Then
                                Nd = System.Math.Abs(SZo(el))
                                If Pa(62) = 1 Then
                                    fsVz.Position = (Nd - 1) * Dat_Log_Len(15)
                                    For i = 1 To 9 * 3 ^ ndime
                                        sig(i) = brVz.ReadDouble
                                    Next i

                                End If
                                ' With Pa(62) > 1, each block holds 48 values and entries 13 to 21
                                ' are taken. Block 1, entry 1 comes from SIGTMP(13).
                                If Pa(62) > 1 Then
                                    Nd = System.Math.Abs(SZo(el))

                                    fsVz.Position = (Nd - 1) * Dat_Log_Len(15)
                                    For i = 1 To 48 * 3 ^ ndime
                                        SIGTMP(i) = brVz.ReadDouble
                                    Next i

                                    For i = 1 To 3 ^ ndime
                                        For j = 1 To 9
                                            sig(9 * (i - 1) + j) = SIGTMP(48 * (i - 1) + j + 12)
                                        Next j
                                    Next i
                                End If
                            Else
                                sig = New Double(9 * 3 ^ ndime) {}
                            End If
                            ' Only 51 to 59 change ro. Every other value in this branch uses the
                            ' first group.
                            ro = 1
                            If System.Math.Abs(Kompo) >= 51 And System.Math.Abs(Kompo) <= 53 Then ro = 1
                            If System.Math.Abs(Kompo) >= 54 And System.Math.Abs(Kompo) <= 56 Then ro = 2
                            If System.Math.Abs(Kompo) >= 57 And System.Math.Abs(Kompo) <= 59 Then ro = 3


                            KnVKo(sl, 4) = KnVKo(sl, 4) + sig(1 + 3 * (ro - 1) + 9 * (ko - 1))
                            KnVKo(sl, 5) = KnVKo(sl, 5) + sig(2 + 3 * (ro - 1) + 9 * (ko - 1))
                            KnVKo(sl, 6) = KnVKo(sl, 6) + sig(3 + 3 * (ro - 1) + 9 * (ko - 1))

                            If System.Math.Abs(ElPar(el, 1)) = 22 Then
                                n = 14
                            End If
                            If System.Math.Abs(ElPar(el, 1)) = 92 Then
                                n = 5
                            End If
                            If System.Math.Abs(ElPar(el, 1)) = 12 Then
                                n = 5
                            End If
                            ElVKo(el, 1) = sig(1 + 3 * (ro - 1) + 9 * (n - 1))
                            ElVKo(el, 2) = sig(2 + 3 * (ro - 1) + 9 * (n - 1))
                            ElVKo(el, 3) = sig(3 + 3 * (ro - 1) + 9 * (n - 1))

                            For i = 1 To 3
                                If sig(i + 3 * (ro - 1) + 9 * (ko - 1)) > KpMax(i) Then KpMax(i) = sig(i + 3 * (ro - 1) + 9 * (ko - 1))
                                If sig(i + 3 * (ro - 1) + 9 * (ko - 1)) < KpMin(i) Then KpMin(i) = sig(i + 3 * (ro - 1) + 9 * (ko - 1))
                            Next i

                        End If
                    End If
                Next l

                ' Dividing by Nl turns the sums into the mean over the contributing elements: a
                ' sum of 9 over Nl = 3 gives 3. When Nl is 0, the columns keep their sums, which
                ' are zero at that point.
                For j = 1 To 3
                    If Nl > 0 Then KnVKo(sl, 3 + j) = KnVKo(sl, 3 + j) / Nl
                Next j

            Else
                For i = 1 To 3
                    KnVKo(sl, 3 + i) = 0
                Next i
            End If
        Next sl
        Finally
        ' Both the file streams and the empty memory streams used for missing files are closed
        ' here, whatever happened inside the loop.
        fsSp.Close()
        brSp.Close()
        fsVz.Close()
        brVz.Close()
        End Try
	End Sub
	
	''' <summary>
	''' Para 1 builds the visible faces from row 1 of ErPar, Para 2 builds rows from 150001 with
	''' colour 201 and no hiding, and Para 3 tests the point (ee, ff) against the faces that were
	''' built and returns in g the element of the face hit, 0 for none.
	''' </summary>
	Sub E03(ByVal Para As Integer, ByVal XSize As Integer, ByVal YSize As Integer, ByVal WinkX As Double, ByVal WinkY As Double, ByVal WinkZ As Double, ByVal PosX As Integer, ByVal PosY As Integer, ByVal Zo As Double, ByVal AnfEl As Integer, ByVal EndEl As Integer, ByVal Kompo As Integer, ByVal Fakto As Double, ByVal MinWe As Double, ByVal MaxWe As Double, ByVal KpMin() As Double, ByVal KpMax() As Double, ByVal ee As Double, ByVal ff As Double, ByVal OKoord() As Double, ByRef g As Integer)
		
		Dim i, j, k, m As Integer
		' The scale E04 sets while drawing (Para 1 or 2) is kept for the hit test (Para 3).
		Static Mass As Double
		Dim DX, RadX, RadY, RadZ As Double
		Dim H(3, 3) As Double
		Dim HX(3, 3) As Double
		Dim HY(3, 3) As Double
		Dim Ecken(6, 8) As Integer
		Dim PartI(3) As Double
		Dim PartJ(3) As Double
		Dim PartK(3) As Double
		Dim JKOO(3, 0) As Double
		Dim JKOOS(3, 0) As Double
		Dim JKOOT(3, 0) As Double
		Dim JKOOU(3, 0) As Double
        Dim ErkZei(24) As Double
		
		Dim xd(3) As Double
		Dim yd(3) As Double
		Dim St(7, 2) As Double
        Dim lx(4) As Double
        Dim ly(4) As Double
        Dim lz(4) As Double
        Dim rz(4) As Double

        Dim Mit_x As Double
        Dim Mit_y As Double
        Dim a_x As Double
        Dim b_x As Double
		
		
		Dim AeHx(2, 2) As Double
		Dim AeHy(2, 2) As Double
		Dim InvHx(2, 2) As Double
        Dim InvHy(2, 2) As Double
        Dim AeJKx As Double
		Dim AeJKy As Double
		Dim KooZ(2, 0) As Double
		Dim KooS(2, 0) As Double
		Dim CKoo(2, 0) As Double
		Dim RKoo(2, 0) As Double
        ' Mit_Sp7 keeps the number of face rows left after the last Para 1 call. Para 3 scans rows
        ' 1 to Mit_Sp7, so faces built with Para 2 are never hit-tested.
        Static Mit_Sp7 As Integer
		
		' Para 2 leaves the caller's g untouched, while the other modes start from 0, meaning no
		' hit.
		If Para <> 2 Then g = 0
		
		' Angles are converted with 3.1415 for π, so 180° becomes 3.1415 rad.
		RadX = WinkX * 3.1415 / 180
		RadY = WinkY * 3.1415 / 180
		RadZ = WinkZ * 3.1415 / 180
		
		' H turns about x, HX about y and HY about z. They are applied in that order, H first, so
		' swapping any two changes the view.
		H(1, 1) = 1
		H(1, 2) = 0
		H(1, 3) = 0
		H(2, 1) = 0
		H(2, 2) = System.Math.Cos(RadX)
		H(2, 3) = -System.Math.Sin(RadX)
		H(3, 1) = 0
		H(3, 2) = System.Math.Sin(RadX)
		H(3, 3) = System.Math.Cos(RadX)
		HX(1, 1) = System.Math.Cos(RadY)
		HX(1, 2) = 0
		HX(1, 3) = -System.Math.Sin(RadY)
		HX(2, 1) = 0
		HX(2, 2) = 1
		HX(2, 3) = 0
		HX(3, 1) = System.Math.Sin(RadY)
		HX(3, 2) = 0
		HX(3, 3) = System.Math.Cos(RadY)
		HY(1, 1) = System.Math.Cos(RadZ)
		HY(1, 2) = System.Math.Sin(RadZ)
		HY(1, 3) = 0
		HY(2, 1) = -System.Math.Sin(RadZ)
		HY(2, 2) = System.Math.Cos(RadZ)
		HY(2, 3) = 0
		HY(3, 1) = 0
		HY(3, 2) = 0
		HY(3, 3) = 1
		
		' Each unit axis is scaled to length 30, rotated like the model, and stored in row j of
		' JKOORD for the axis drawing in E04.
		For j = 1 To 3
			For i = 1 To 3
				JKOO(i, 0) = 0
			Next i
			JKOO(j, 0) = 30
			JKOOS = MatLib.Multiply(H, JKOO)
			JKOOT = MatLib.Multiply(HX, JKOOS)
			JKOOU = MatLib.Multiply(HY, JKOOT)
			For i = 1 To 3
				JKOORD(j, i) = JKOOU(i, 0)
			Next i
		Next j
		
        Dim KnX_max As Double
        Dim KnY_max As Double
		
		' The bounding box covers the first eight nodes (ElPar columns 4 to 11) of every element
		' from 1 to MaxElKn, not just AnfEl to EndEl. Node number 0 is skipped.
		KnX_max = -1000000000
		KnY_max = -1000000000
        Dim KnZ_max As Double

        KnZ_max = -1000000000
		
        Dim KnX_min As Double
        Dim KnY_min As Double
        Dim KnZ_min As Double

        KnX_min = 1000000000
		KnY_min = 1000000000

        KnZ_min = 1000000000

        For j = 1 To MaxElKn
			For i = 4 To 11
				If System.Math.Abs(ElPar(j, i)) > 0 Then
					If KnKLS(1, System.Math.Abs(ElPar(j, i)), 1) > KnX_max Then
						KnX_max = KnKLS(1, System.Math.Abs(ElPar(j, i)), 1)
					Else
						KnX_max = KnX_max
					End If
					If KnKLS(1, System.Math.Abs(ElPar(j, i)), 1) < KnX_min Then
						KnX_min = KnKLS(1, System.Math.Abs(ElPar(j, i)), 1)
					Else
						KnX_min = KnX_min
					End If
					
					If KnKLS(1, System.Math.Abs(ElPar(j, i)), 2) > KnY_max Then
						KnY_max = KnKLS(1, System.Math.Abs(ElPar(j, i)), 2)
					Else
						KnY_max = KnY_max
					End If
					If KnKLS(1, System.Math.Abs(ElPar(j, i)), 2) < KnY_min Then
						KnY_min = KnKLS(1, System.Math.Abs(ElPar(j, i)), 2)
					Else
						KnY_min = KnY_min
					End If
					
					If KnKLS(1, System.Math.Abs(ElPar(j, i)), 3) > KnZ_max Then
						KnZ_max = KnKLS(1, System.Math.Abs(ElPar(j, i)), 3)
					Else
						KnZ_max = KnZ_max
					End If
					If KnKLS(1, System.Math.Abs(ElPar(j, i)), 3) < KnZ_min Then
						KnZ_min = KnKLS(1, System.Math.Abs(ElPar(j, i)), 3)
					Else
						KnZ_min = KnZ_min
					End If
				End If
			Next i
		Next j
		
		' DX is the box diagonal. Storing it in St(1,1) and St(2,1) makes E04's scale the smaller
		' of XSize/DX and YSize/DX. A 3×4×0 box gives DX = 5, and with XSize 800 and YSize 600 the
		' scale becomes 120.
		DX = System.Math.Sqrt((KnX_max - KnX_min) * (KnX_max - KnX_min) + (KnY_max - KnY_min) * (KnY_max - KnY_min) + (KnZ_max - KnZ_min) * (KnZ_max - KnZ_min))
		
		St(1, 1) = DX
		St(2, 1) = DX
		'Felder mit Nummer der Knoten von Elementflächen
		Ecken(1, 1) = 1
		Ecken(1, 2) = 4
		Ecken(1, 3) = 3
		Ecken(1, 4) = 2
		Ecken(1, 5) = 12
		Ecken(1, 6) = 11
		Ecken(1, 7) = 10
		Ecken(1, 8) = 9
		Ecken(2, 1) = 5
		Ecken(2, 2) = 6
		Ecken(2, 3) = 7
		Ecken(2, 4) = 8
		Ecken(2, 5) = 13
		Ecken(2, 6) = 14
		Ecken(2, 7) = 15
		Ecken(2, 8) = 16
		Ecken(3, 1) = 1
		Ecken(3, 2) = 5
		Ecken(3, 3) = 8
		Ecken(3, 4) = 4
		Ecken(3, 5) = 17
		Ecken(3, 6) = 16
		Ecken(3, 7) = 20
		Ecken(3, 8) = 12
		Ecken(4, 1) = 2
		Ecken(4, 2) = 3
		Ecken(4, 3) = 7
		Ecken(4, 4) = 6
		Ecken(4, 5) = 10
		Ecken(4, 6) = 19
		Ecken(4, 7) = 14
		Ecken(4, 8) = 18
		Ecken(5, 1) = 1
		Ecken(5, 2) = 2
		Ecken(5, 3) = 6
		Ecken(5, 4) = 5
		Ecken(5, 5) = 9
		Ecken(5, 6) = 18
		Ecken(5, 7) = 13
		Ecken(5, 8) = 17
		Ecken(6, 1) = 4
		Ecken(6, 2) = 8
		Ecken(6, 3) = 7
		Ecken(6, 4) = 3
		Ecken(6, 5) = 20
		Ecken(6, 6) = 15
		Ecken(6, 7) = 19
		Ecken(6, 8) = 11
		
		' Each Ecken row describes one face. Entries 1 to 4 are its corners in drawing order and 5
		' to 8 its further nodes, all as local node numbers that index ElPar at column +3.
		Ecken(1, 1) = 1
		Ecken(1, 2) = 2
		Ecken(1, 3) = 3
		Ecken(1, 4) = 4
		Ecken(1, 5) = 9
		Ecken(1, 6) = 10
		Ecken(1, 7) = 11
		Ecken(1, 8) = 12
		Ecken(2, 1) = 5
		Ecken(2, 2) = 8
		Ecken(2, 3) = 7
		Ecken(2, 4) = 6
		Ecken(2, 5) = 16
		Ecken(2, 6) = 15
		Ecken(2, 7) = 14
		Ecken(2, 8) = 13
		Ecken(3, 1) = 1
		Ecken(3, 2) = 4
		Ecken(3, 3) = 8
		Ecken(3, 4) = 5
		Ecken(3, 5) = 12
		Ecken(3, 6) = 20
		Ecken(3, 7) = 16
		Ecken(3, 8) = 17
		Ecken(4, 1) = 2
		Ecken(4, 2) = 6
		Ecken(4, 3) = 7
		Ecken(4, 4) = 3
		Ecken(4, 5) = 18
		Ecken(4, 6) = 14
		Ecken(4, 7) = 19
		Ecken(4, 8) = 10
		Ecken(5, 1) = 1
		Ecken(5, 2) = 5
		Ecken(5, 3) = 6
		Ecken(5, 4) = 2
		Ecken(5, 5) = 17
		Ecken(5, 6) = 13
		Ecken(5, 7) = 18
		Ecken(5, 8) = 9
		Ecken(6, 1) = 4
		Ecken(6, 2) = 3
		Ecken(6, 3) = 7
		Ecken(6, 4) = 8
		Ecken(6, 5) = 11
		Ecken(6, 6) = 19
		Ecken(6, 7) = 15
		Ecken(6, 8) = 20
		
        ' schritt is the last ErPar row written. Para 1 fills from row 1 and Para 2 from row
        ' 150001, so the two sets stay apart only while Para 1 writes fewer than 150000 rows.
        Dim schritt As Integer

		If Para = 1 Or Para = 2 Then
			If Para = 1 Then schritt = 0
			If Para = 2 Then schritt = 150000

            For j = AnfEl To EndEl
                ' Elements with zero in both SZo and BZo(j, 2) produce no face.
                If System.Math.Abs(SZo(j)) = 0 And System.Math.Abs(BZo(j, 2)) = 0 Then Continue For
                If System.Math.Abs(ElPar(j, 1)) = 22 Then
					For i = 1 To 6
						schritt = schritt + 1
						If Para = 1 Then
							' With Farbe above 160, the colour is 60 + b − Int((b − 0.9)/11)·11
							' with b = BZo(j, 2). So b = 1 and b = 12 both give 61, and b = 11
							' gives 71.
							ErPar(schritt, 1) = Farbe
							If Farbe > 160 Then ErPar(schritt, 1) = 60 + BZo(j, 2) - Int((BZo(j, 2) - 0.9) / 11) * 11
						End If
						If Para = 2 Then ErPar(schritt, 1) = 201
						' Column 25 keeps the element number. The depth cut hides all faces of one
						' element through it, and the hit test returns it.
						ErPar(schritt, 25) = j
						For k = 1 To 4
							' Each corner is moved so the box centre is the origin, displaced by
							' KnVKo columns 1 to 3 times Fakto when Kompo is negative, and then
							' rotated. Corner k goes to columns 2+3(k−1) to 4+3(k−1), so corner 4
							' lands in columns 11 to 13.
							JKOO(1, 0) = KnKLS(1, System.Math.Abs(ElPar(j, Ecken(i, k) + 3)), 1) - (KnX_min + KnX_max) / 2
							JKOO(2, 0) = KnKLS(1, System.Math.Abs(ElPar(j, Ecken(i, k) + 3)), 2) - (KnY_min + KnY_max) / 2
							JKOO(3, 0) = KnKLS(1, System.Math.Abs(ElPar(j, Ecken(i, k) + 3)), 3) - (KnZ_min + KnZ_max) / 2
							If Kompo < 0 Then
								JKOO(1, 0) = JKOO(1, 0) + KnVKo(System.Math.Abs(ElPar(j, Ecken(i, k) + 3)), 1) * Fakto
								JKOO(2, 0) = JKOO(2, 0) + KnVKo(System.Math.Abs(ElPar(j, Ecken(i, k) + 3)), 2) * Fakto
								JKOO(3, 0) = JKOO(3, 0) + KnVKo(System.Math.Abs(ElPar(j, Ecken(i, k) + 3)), 3) * Fakto
							End If
							JKOOS = MatLib.Multiply(H, JKOO)
							JKOOT = MatLib.Multiply(HX, JKOOS)
							JKOOU = MatLib.Multiply(HY, JKOOT)
							ErPar(schritt, 2 + 3 * (k - 1)) = JKOOU(1, 0)
							ErPar(schritt, 3 + 3 * (k - 1)) = JKOOU(2, 0)
							ErPar(schritt, 4 + 3 * (k - 1)) = JKOOU(3, 0)
						Next k
                        ' UK(|Kompo|, 1) selects which of KnVKo columns 4 to 6 is shown. The
                        ' values at the face's eight nodes fill columns 17 to 24, the corners
                        ' first, which is the order E04_poly weights them in.
                        m = UK(System.Math.Abs(Kompo), 1)
                        For k = 1 To 8
							ErPar(schritt, 16 + k) = KnVKo(System.Math.Abs(ElPar(j, Ecken(i, k) + 3)), 3 + m)
						Next k
						' PartK is the cross product of the edges from corner 1 to corner 4 and
						' from corner 1 to corner 2. With Para 1, a z component of −1e-8 or more
						' marks the face with colour 100, which is removed later. PartI = (0,1,0)
						' and PartJ = (1,0,0) give PartK(3) = −1, so that face stays.
						PartI(1) = ErPar(schritt, 11) - ErPar(schritt, 2)
						PartI(2) = ErPar(schritt, 12) - ErPar(schritt, 3)
						PartI(3) = ErPar(schritt, 13) - ErPar(schritt, 4)
						PartJ(1) = ErPar(schritt, 5) - ErPar(schritt, 2)
						PartJ(2) = ErPar(schritt, 6) - ErPar(schritt, 3)
						PartJ(3) = ErPar(schritt, 7) - ErPar(schritt, 4)
						PartK(1) = PartI(2) * PartJ(3) - PartI(3) * PartJ(2)
						PartK(2) = PartI(3) * PartJ(1) - PartI(1) * PartJ(3)
						PartK(3) = PartI(1) * PartJ(2) - PartI(2) * PartJ(1)
						If Para = 1 Then
							If PartK(3) > -0.00000001 Then
								ErPar(schritt, 1) = 100
							End If
						End If
						' Columns 14 to 16 hold the corner average. Column 16, the rotated z, is
						' the depth used for the cut and the sort below.
						ErPar(schritt, 14) = (ErPar(schritt, 2) + ErPar(schritt, 5) + ErPar(schritt, 8) + ErPar(schritt, 11)) / 4
						ErPar(schritt, 15) = (ErPar(schritt, 3) + ErPar(schritt, 6) + ErPar(schritt, 9) + ErPar(schritt, 12)) / 4
						ErPar(schritt, 16) = (ErPar(schritt, 4) + ErPar(schritt, 7) + ErPar(schritt, 10) + ErPar(schritt, 13)) / 4
						
						If Para <> 2 AndAlso iscol <> 1 Then
							For k = 1 To schritt - 1
								If System.Math.Abs(ErPar(k, 14) - ErPar(schritt, 14)) + System.Math.Abs(ErPar(k, 15) - ErPar(schritt, 15)) + System.Math.Abs(ErPar(k, 16) - ErPar(schritt, 16)) < 0 Then
									If Tiefe < 0.0001 Then
										ErPar(k, 1) = 100
										ErPar(schritt, 1) = 100
									Else
										ErPar(k, 1) = 35
										ErPar(schritt, 1) = 35
									End If
                                    Exit For
								End If
							Next k
						End If
						
					Next i
				End If
				' Types 92 and 12 give one face per element from the first four nodes. There is no
				' facing test, and the values come from nodes 1 to 4 into columns 17 to 20 and
				' from nodes 9 to 12 into columns 21 to 24.
				If System.Math.Abs(ElPar(j, 1)) = 92 Or System.Math.Abs(ElPar(j, 1)) = 12 Then
					schritt = schritt + 1
					If Para = 1 Then
						ErPar(schritt, 1) = Farbe
                        If Farbe > 160 Then ErPar(schritt, 1) = 60 + BZo(j, 2) - Int((BZo(j, 2) - 0.9) / 11) * 11
                    End If
                    If Para = 2 Then ErPar(schritt, 1) = 201
					ErPar(schritt, 25) = j
					For i = 1 To 4
						JKOO(1, 0) = KnKLS(1, System.Math.Abs(ElPar(j, i + 3)), 1) - (KnX_min + KnX_max) / 2
						JKOO(2, 0) = KnKLS(1, System.Math.Abs(ElPar(j, i + 3)), 2) - (KnY_min + KnY_max) / 2
						JKOO(3, 0) = KnKLS(1, System.Math.Abs(ElPar(j, i + 3)), 3) - (KnZ_min + KnZ_max) / 2
						If Kompo < 0 Then
							JKOO(1, 0) = JKOO(1, 0) + KnVKo(System.Math.Abs(ElPar(j, i + 3)), 1) * Fakto
							JKOO(2, 0) = JKOO(2, 0) + KnVKo(System.Math.Abs(ElPar(j, i + 3)), 2) * Fakto
							JKOO(3, 0) = JKOO(3, 0) + KnVKo(System.Math.Abs(ElPar(j, i + 3)), 3) * Fakto
						End If
						JKOOS = MatLib.Multiply(H, JKOO)
						JKOOT = MatLib.Multiply(HX, JKOOS)
						JKOOU = MatLib.Multiply(HY, JKOOT)
						ErPar(schritt, 2 + 3 * (i - 1)) = JKOOU(1, 0)
						ErPar(schritt, 3 + 3 * (i - 1)) = JKOOU(2, 0)
						ErPar(schritt, 4 + 3 * (i - 1)) = JKOOU(3, 0)
					Next i
					ErPar(schritt, 14) = (ErPar(schritt, 2) + ErPar(schritt, 5) + ErPar(schritt, 8) + ErPar(schritt, 11)) / 4
					ErPar(schritt, 15) = (ErPar(schritt, 3) + ErPar(schritt, 6) + ErPar(schritt, 9) + ErPar(schritt, 12)) / 4
					ErPar(schritt, 16) = (ErPar(schritt, 4) + ErPar(schritt, 7) + ErPar(schritt, 10) + ErPar(schritt, 13)) / 4
					
					m = UK(System.Math.Abs(Kompo), 1)
					For k = 1 To 4
						ErPar(schritt, 16 + k) = KnVKo(System.Math.Abs(ElPar(j, k + 3)), 3 + m)
					Next k
					
					For k = 9 To 12
						ErPar(schritt, 12 + k) = KnVKo(System.Math.Abs(ElPar(j, k + 3)), 3 + m)
					Next k
				End If
            Next j
            Dim Erk_Anz As Integer
            Erk_Anz = 0
            Dim Erk_Anz_Akt As Integer
            Erk_Anz_Akt = schritt
            Dim Erk_Anz_Alt As Integer
            Erk_Anz_Alt = schritt

            If Para <> 2 Then
                Dim Y_min As Double
                Dim Y_max As Double
                Y_min = 1000000000.0#
                Y_max = -1000000000.0#

                For i = 1 To schritt
                    If ErPar(i, 16) > Y_max Then Y_max = ErPar(i, 16)
                    If ErPar(i, 16) < Y_min Then Y_min = ErPar(i, 16)
                Next

                For i = 1 To schritt
                    If ErPar(i, 16) > Y_max Then Y_max = ErPar(i, 16)
                    If ErPar(i, 16) < Y_min Then Y_min = ErPar(i, 16)
                Next

                Dim Mit_gre As Double
                ' The cut level sits (100.1 − Tiefe)% of the way up the depth range. For depths 0
                ' to 10 and Tiefe 50, that is 5.01. Any face deeper than that hides every face of
                ' its element.
                Mit_gre = Y_min + (100.1 - Tiefe) * (Y_max - Y_min) / 100

                For i = 1 To schritt
                    If ErPar(i, 16) > Mit_gre Then
                        ErPar(i, 1) = 100
                        For j = 1 To schritt
                            If System.Math.Abs(ErPar(i, 25) - ErPar(j, 25)) < 0.0001 Then
                                ErPar(j, 1) = 100
                            End If
                        Next

                    End If
                Next i

                ' The loop compacts the table without keeping order. A hidden row at position
                ' Erk_Anz+1 is overwritten by the current last row, and the same position is
                ' tested again. For rows [hidden, kept, kept], row 3 moves to row 1 and two rows
                ' remain.
                For j = 1 To Erk_Anz_Alt
                    If System.Math.Abs(100 - ErPar(Erk_Anz + 1, 1)) > 0.1 Then
                        Erk_Anz = Erk_Anz + 1
                    Else
                        Erk_Anz_Akt = Erk_Anz_Akt - 1
                        For i = 1 To 25
                            ErPar(Erk_Anz + 1, i) = ErPar(Erk_Anz_Akt + 1, i)
                        Next i

                    End If
                Next j

                ' The rows are sorted by column 16, ascending, and E04 walks them in this order.
                For j = 1 To Erk_Anz_Akt
                    For i = j + 1 To Erk_Anz_Akt
                        If ErPar(i, 16) < ErPar(j, 16) Then
                            For k = 1 To 25
                                ErkZei(k) = ErPar(i, k)
                                ErPar(i, k) = ErPar(j, k)
                                ErPar(j, k) = ErkZei(k)
                            Next k
                        End If
                    Next i
                Next j


                m = UK(System.Math.Abs(Kompo), 1)

                ' MinWe and MaxWe fix the colour range whenever they differ. Otherwise the range
                ' of the shown component is used. E04_poly reads these values as Steuer(1,2) and
                ' Steuer(2,2).
                If MinWe <> MaxWe Then
                    St(1, 2) = MinWe
                    St(2, 2) = MaxWe
                Else
                    St(1, 2) = KpMin(m)
                    St(2, 2) = KpMax(m)
                End If

            End If
            ' St(3, ·) gives E04 its row range. For Para 2, Erk_Anz_Akt still equals schritt,
            ' which is the absolute last row above 150000.
            If Para = 1 Then St(3, 1) = 1
            If Para = 2 Then St(3, 1) = 150001
            St(3, 2) = Erk_Anz_Akt

            If Para = 1 Then
                Mit_Sp7 = Erk_Anz_Akt
            End If
            ' E04 sets Mass, which is Static and is reused by the Para 3 hit test.
            E04(XSize, YSize, ErPar, St, PosX, PosY, Zo, Mass)

            ' The legend is drawn only by Para 1 with a negative Farbe, and it uses the same range
            ' as the faces.
            If Para = 1 And Farbe < 0 Then
                If MinWe <> MaxWe Then
                    xd(m) = MinWe
                    yd(m) = MaxWe
                Else
                    xd(m) = KpMin(m)
                    yd(m) = KpMax(m)
                End If
                E05(xd, yd, m, Kompo, Fakto)
            End If
        End If
        If Para = 3 Then
			For k = 1 To 7 * 3 + 6
				OKoord(k) = 0
			Next k

            Dim akques As Integer
            Dim akqunp As Integer

			akques = Mit_Sp7
			
			If akques >= 1 Then
				
                ' This inverts E04_poly's mapping x = X·Mass·Zo + PosX. With PosX 400, Mass 120
                ' and Zo 1, a click at 520 becomes model x = 1.
                ee = (ee - PosX) / (Mass * Zo)
                ff = (ff - PosY) / (Mass * Zo)
			Else
                ee = 0
                ff = 0
            End If
			
            ' Rows are tested from the last one down, which after the sort means from the largest
            ' column 16, and the first hit ends the scan. The point must lie on the non-negative
            ' side of both edges at corner 1 and of both edges at corner 3.
            Do While akques >= 1
                Mit_x = ErPar(akques, 2)
                Mit_y = ErPar(akques, 3)
                a_x = ErPar(akques, 8)
                b_x = ErPar(akques, 9)

                lx(1) = ErPar(akques, 2) - Mit_x
                ly(1) = ErPar(akques, 3) - Mit_y
                lx(2) = ErPar(akques, 5) - Mit_x
                ly(2) = ErPar(akques, 6) - Mit_y
                lx(3) = ErPar(akques, 8) - Mit_x
                ly(3) = ErPar(akques, 9) - Mit_y
                lx(4) = ErPar(akques, 11) - Mit_x
                ly(4) = ErPar(akques, 12) - Mit_y

                CKoo(1, 0) = ee - Mit_x
                CKoo(2, 0) = ff - Mit_y

                lz(1) = ErPar(akques, 2) - a_x
                rz(1) = ErPar(akques, 3) - b_x
                lz(2) = ErPar(akques, 5) - a_x
                rz(2) = ErPar(akques, 6) - b_x
                lz(3) = ErPar(akques, 8) - a_x
                rz(3) = ErPar(akques, 9) - b_x
                lz(4) = ErPar(akques, 11) - a_x
                rz(4) = ErPar(akques, 12) - b_x

                RKoo(1, 0) = ee - a_x
                RKoo(2, 0) = ff - b_x

                akqunp = 0
                Do While akqunp = 0

                    AeHx(1, 1) = lx(4) - lx(1)
                    AeHx(1, 2) = lx(2) - lx(1)
                    AeHx(2, 1) = ly(4) - ly(1)
                    AeHx(2, 2) = ly(2) - ly(1)

                    ' A 2×2 solve expresses the point from corner 1 in terms of the edges toward
                    ' corners 4 and 2. For the square (0,0), (1,0), (1,1), (0,1) and the point
                    ' (0.5, 0.2), the coefficients are 0.2 and 0.5, both non-negative.
                    AeJKx = AeHx(1, 1) * AeHx(2, 2) - AeHx(1, 2) * AeHx(2, 1)
                    InvHx(1, 1) = AeHx(2, 2) / AeJKx
                    InvHx(1, 2) = -AeHx(1, 2) / AeJKx
                    InvHx(2, 1) = -AeHx(2, 1) / AeJKx
                    InvHx(2, 2) = AeHx(1, 1) / AeJKx

                    KooZ = MatLib.Multiply(InvHx, CKoo)

                    If KooZ(1, 0) >= 0 And KooZ(2, 0) >= 0 Then
                        akqunp = 2
                    Else
                        akqunp = 1
                    End If
                Loop

                If akqunp = 2 Then


                    ' The same test runs from corner 3 with the edges toward corners 2 and 4. For
                    ' the square example, (−0.5, −0.8) gives 0.8 and 0.5, so the point counts as a
                    ' hit.
                    AeHy(1, 1) = lz(2) - lz(3)
                    AeHy(1, 2) = lz(4) - lz(3)
                    AeHy(2, 1) = rz(2) - rz(3)
                    AeHy(2, 2) = rz(4) - rz(3)

                    AeJKy = AeHy(1, 1) * AeHy(2, 2) - AeHy(1, 2) * AeHy(2, 1)
                    InvHy(1, 1) = AeHy(2, 2) / AeJKy
                    InvHy(1, 2) = -AeHy(1, 2) / AeJKy
                    InvHy(2, 1) = -AeHy(2, 1) / AeJKy
                    InvHy(2, 2) = AeHy(1, 1) / AeJKy

                    KooS = MatLib.Multiply(InvHy, RKoo)

                    If KooS(1, 0) >= 0 And KooS(2, 0) >= 0 Then
                        ' The element number stored in column 25 is rounded by adding 0.1. Setting
                        ' akques to 0 ends the scan.
                        g = Int(ErPar(akques, 25) + 0.1)
                        akques = 0
                    Else
                        akqunp = 1
                    End If
                End If

                If akqunp = 1 Then akques = akques - 1

            Loop
            Exit Sub
		End If
	End Sub
	
    Sub E04(ByVal XSize As Integer, ByVal YSize As Integer, ByVal Polygon(,) As Double, ByVal Steuer(,) As Double, ByVal PosX As Integer, ByVal PosY As Integer, ByVal Zo As Double, ByRef Mass As Double)

        Dim MX(2), MY(2) As Double
        Stop
        Dim i, j As Integer
        Dim l, m As Integer
        Dim DX, DY As Double

        ' Mass is the smaller of the two pixel-per-unit ratios, so the model fits both sides.
        ' XSize 800, YSize 600 and a diagonal of 5 give 160 and 120, so Mass is 120. When the two
        ' are equal, the first test takes DX.
        DX = XSize / Steuer(1, 1)
        DY = YSize / Steuer(2, 1)
        If DX <= DY Then Mass = DX
        If DY < DX Then Mass = DY
		' The row range comes from Steuer(3,1) to Steuer(3,2), rounded by adding 0.1.
		i = Int(Steuer(3, 1) + 0.1)
		j = Int(Steuer(3, 2) + 0.1)
		For l = i To j
			Stop
		Next l
		
		
		' With ikoord = 1, the axis triad starts at (−0.15·XSize, −0.43·YSize), and each axis end
		' from JKOORD is shifted by the same offset.
		If ikoord = 1 Then
			Stop
			For l = 1 To 3
				MX(1) = 0 - 0.3 * XSize / 2
				MX(2) = JKOORD(l, 1) - 0.3 * XSize / 2
				MY(1) = 0 - 0.86 * YSize / 2
				MY(2) = JKOORD(l, 2) - 0.86 * YSize / 2
				Stop
				m = -m + 10000
				If l = 1 Then Stop
				If l = 2 Then Stop
				If l = 3 Then Stop
				
			Next l
			Stop
		End If
		
    End Sub
	
	Sub E04_poly(ByVal i As Integer, ByVal Polygon(,) As Double, ByVal Mass As Double, ByVal Steuer(,) As Double, ByVal XSize As Integer, ByVal YSize As Integer, ByVal PosX As Integer, ByVal PosY As Integer, ByVal Zo As Double)
		
		Dim k, l As Integer
        Dim m As Integer
        Dim x(8), y(8) As Double
        Dim xi, eta, MX, MY, DX, DY As Double
        Dim Sn As Double
        Dim se1, Sn_An, Sn_En, Sc_En As Double

        ' The corners are scaled by Mass·Zo and moved by PosX and PosY. Point 5 repeats corner 1
        ' to close the outline.
        x(1) = Polygon(i, 2) * Mass * Zo + PosX
        y(1) = Polygon(i, 3) * Mass * Zo + PosY
        x(2) = Polygon(i, 5) * Mass * Zo + PosX
        y(2) = Polygon(i, 6) * Mass * Zo + PosY
        x(3) = Polygon(i, 8) * Mass * Zo + PosX
        y(3) = Polygon(i, 9) * Mass * Zo + PosY
        x(4) = Polygon(i, 11) * Mass * Zo + PosX
        y(4) = Polygon(i, 12) * Mass * Zo + PosY
        x(5) = Polygon(i, 2) * Mass * Zo + PosX
        y(5) = Polygon(i, 3) * Mass * Zo + PosY
        If Polygon(i, 1) > -0.1 Then
            If Polygon(i, 1) < 201 Then
                Stop
            ElseIf Polygon(i, 1) < 301 Then
                Stop
            End If
        Else
            ' These are the pixel lengths of opposite edge pairs, rounded to whole numbers: edges
            ' 1–2 and 3–4 give DX and DY, and edges 2–3 and 4–1 give MX and MY. The longer of each
            ' pair becomes the sample count. Lengths 10.4 and 12.7 round to 10 and 12, so DX = 12.
            DX = Int(System.Math.Sqrt((x(1) - x(2)) * (x(1) - x(2)) + (y(1) - y(2)) * (y(1) - y(2))) + 0.1)
            DY = Int(System.Math.Sqrt((x(3) - x(4)) * (x(3) - x(4)) + (y(3) - y(4)) * (y(3) - y(4))) + 0.1)
            MX = Int(System.Math.Sqrt((x(2) - x(3)) * (x(2) - x(3)) + (y(2) - y(3)) * (y(2) - y(3))) + 0.1)
            MY = Int(System.Math.Sqrt((x(4) - x(1)) * (x(4) - x(1)) + (y(4) - y(1)) * (y(4) - y(1))) + 0.1)


            ' The lower bound keeps the later divisions k/DX and l/MX away from zero.
            If DX < 0.00001 Then DX = 0.00001
            If MX < 0.00001 Then MX = 0.00001
            If DY < 0.00001 Then DY = 0.00001
            If MY < 0.00001 Then MY = 0.00001
            If DY > DX Then DX = DY
            If MY > MX Then MX = MY
            If DX = 0 Then DX = 1
            If MX = 0 Then MX = 1
            ' Points 5 to 8 become the edge midpoints, which replaces the closing point set above.
            x(5) = (x(1) + x(2)) / 2
            x(6) = (x(2) + x(3)) / 2
            x(7) = (x(3) + x(4)) / 2
            x(8) = (x(4) + x(1)) / 2
            y(5) = (y(1) + y(2)) / 2
            y(6) = (y(2) + y(3)) / 2
            y(7) = (y(3) + y(4)) / 2
            y(8) = (y(4) + y(1)) / 2


            se1 = XSize / 2
            Sn_An = YSize / 2
            ' A face is skipped when all four corners lie at or beyond half the window size on one
            ' side. The same test is then repeated with the negated limits.
            If x(1) >= se1 And x(2) >= se1 And x(3) >= se1 And x(4) >= se1 Then

            ElseIf y(1) >= Sn_An And y(2) >= Sn_An And y(3) >= Sn_An And y(4) >= Sn_An Then

            Else
                se1 = -se1
                Sn_An = -Sn_An
                If x(1) <= se1 And x(2) <= se1 And x(3) <= se1 And x(4) <= se1 Then

                ElseIf y(1) <= Sn_An And y(2) <= Sn_An And y(3) <= Sn_An And y(4) <= Sn_An Then

                Else

                    ' Because k runs up to Int(DX + 0.1), xi reaches 1, so both edges are sampled.
                    ' The same holds for eta.
                    Dim Anz_k As Integer = Int(DX + 0.1)
                    For k = 0 To Anz_k
                        xi = k / DX

                        Dim Anz_l As Integer = Int(MX + 0.1)
                        For l = 0 To Anz_l
                            eta = l / MX

                            ' These eight weights are the quadratic serendipity shape functions on
                            ' the unit square. They weight the corner values in columns 17 to 20
                            ' and the midside values in columns 21 to 24. At xi = 0.5, eta = 0,
                            ' only the column 21 weight is nonzero, and it equals 1.
                            Sn = (1 - xi) * (1 - eta) * (1 - 2 * xi - 2 * eta) * Polygon(i, 17) + -xi * (1 - eta) * (1 - 2 * xi + 2 * eta) * Polygon(i, 18) + -xi * eta * (3 - 2 * xi - 2 * eta) * Polygon(i, 19) + (1 - xi) * -eta * (1 + 2 * xi - 2 * eta) * Polygon(i, 20) + 4 * xi * (1 - xi) * (1 - eta) * Polygon(i, 21) + 4 * xi * eta * (1 - eta) * Polygon(i, 22) + 4 * xi * eta * (1 - xi) * Polygon(i, 23) + 4 * eta * (1 - xi) * (1 - eta) * Polygon(i, 24)
                            ' Sn_An is reused here to hold the lower end of the colour range.
                            Sn_An = Steuer(1, 2)
                            Sn_En = Steuer(2, 2)
                            ' The range is split into 51 equal classes. Values at or below the low
                            ' end go to 1 and values above the high end to 51. With a range of 0
                            ' to 51, Sn = 3.5 falls in class 4. When the two ends are equal, every
                            ' value lands in class 1 or class 51.
                            Sc_En = (Sn_En - Sn_An) / 51
                            For m = 1 To 51
                                If Sn <= Sn_An Then
                                    Sn = 1
                                    Exit For
                                ElseIf Sn > Sn_En Then
                                    Sn = 51
                                    Exit For
                                ElseIf Sn <= Sn_An + Sc_En * m And Sn > Sn_An + Sc_En * (m - 1) Then
                                    Sn = m
                                    Exit For
                                End If
                            Next m
                            Stop

                            ' This test picks only the samples strictly inside the face, not on
                            ' its border.
                            If k > 0 And k < Int(DX + 0.1) - 0 And l > 0 And l < Int(MX + 0.1) - 0 Then
                                Stop
                            End If
                        Next l
                    Next k


                    ' Point 5 is set back to corner 1 so the outline closes after the midpoints
                    ' were stored there.
                    x(5) = Polygon(i, 2) * Mass * Zo + PosX
                    y(5) = Polygon(i, 3) * Mass * Zo + PosY
                    Stop

                End If
            End If

        End If
	End Sub
	
	Sub E05(ByVal KpMin() As Double, ByVal KpMax() As Double, ByVal anz As Integer, ByVal Kompo As Integer, ByVal Fakto As Double)
		
		Dim i, j, h As Integer
        Dim x, y As Integer
        Dim xi(5) As Double
        Dim yi(5) As Double
        Dim Einheit, ei As Double
        Dim zul As Integer
        Dim Style, Schr As Integer
		
		Stop
		zul = 2500
		Stop
		Einheit = Style / 250
		ei = Schr / 250
		
		zul = 9400
		
		Stop
		
		' Only a component index from 1 to 3 produces a legend. Its 51 boxes, each 5 units wide,
		' match the 51 classes of E04_poly.
		If anz > 0 And anz <= 3 Then
			xi(1) = x
			yi(1) = y + 15 * ei
			yi(2) = y
			yi(3) = y
			yi(4) = y + 15 * ei
			yi(5) = yi(1)
			
			
			For i = 1 To 51
				xi(1) = xi(1) + 5 * Einheit
                xi(2) = xi(1)
                xi(3) = xi(1) + 5 * Einheit
                xi(4) = xi(3)
                xi(5) = xi(4)
                Stop
            Next i
			
            ' The frame runs from 4 to 260 units across and from −1 to 16 units high around the
            ' boxes.
            xi(1) = x + 4 * Einheit
            xi(2) = xi(1)
            xi(3) = x + 260 * Einheit
            xi(4) = xi(3)
            xi(5) = xi(1)
            yi(1) = y + 16 * ei
            yi(2) = y - 1 * ei
            yi(3) = yi(2)
            yi(4) = yi(1)
            yi(5) = yi(1)
            Stop
			
            Stop
            ' Kompo is turned into a label index j: |Kompo| up to 50 is kept, 51 to 100 loses 33,
            ' and anything larger loses 44. So 51 gives 18 and 101 gives 57.
            If System.Math.Abs(Kompo) <= 50 Then
                j = System.Math.Abs(Kompo)
            ElseIf System.Math.Abs(Kompo) <= 100 Then
                j = System.Math.Abs(Kompo) - 33
            Else
                j = System.Math.Abs(Kompo) - 44
            End If
            Stop
            If h = 1 Then
                Stop
            End If

            Stop

		End If
	End Sub
	
End Module
