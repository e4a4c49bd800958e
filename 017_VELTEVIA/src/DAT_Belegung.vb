Imports MELSADEX.Mod_1
Imports MELSADEX.Mod_2

''' <summary>
''' Builds the full paths of fifteen result files from a directory and a base name into Dat_Log, and
''' fills the tables CK, UK and UZ that tie stress, strain and displacement component numbers to
''' their display labels and to their group of three. The two subs only write to these shared arrays
''' and read nothing back from them, so they can run in either order. Before either runs, the arrays
''' must already reach the highest index written: 15 for Dat_Log, 59 for CK, 103 in the first
''' dimension of UK and 120 for UZ. Otherwise VB raises an IndexOutOfRangeException partway through.
''' </summary>
Module DAT_Belegung

    ''' <summary>
    ''' Only the ST file uses the full file name. The others drop its last two characters, e.g.
    ''' "BEAMXY" gives "BEAMXYST.RF3" and "BEAMFE.RF3". The name needs at least two characters, and
    ''' the path is joined without a separator, so it must end with one.
    ''' </summary>
    Sub ADFEM_Dat_Belegung(ByVal TISFEM_Pfad As String, ByVal TISFEM3D_Datei As String)
        Dim kappa As Integer
        Dim Datei2 As String
        ' kappa is the length of the base name and is used only to size the shortened stem below.
        kappa = Len(TISFEM3D_Datei)
        ' Mid counts from 1, so taking kappa - 2 characters from position 1 keeps all but the last
        ' two. A name shorter than two characters makes the length negative, and Mid then raises
        ' an ArgumentException before any slot is written.
        Datei2 = Mid(TISFEM3D_Datei, 1, kappa - 2)
        ' Slot 1 alone keeps the full name. Slots 2 to 15 share the shortened stem and differ only
        ' in the two-letter code before ".RF3", so two of those codes must never be equal or two
        ' slots would name the same file.
        Dat_Log(1) = TISFEM_Pfad & TISFEM3D_Datei & "ST.RF3"   'Benutzerdateien
        Dat_Log(2) = TISFEM_Pfad & Datei2 & "FE.RF3"
        Dat_Log(3) = TISFEM_Pfad & Datei2 & "RE.RF3"
        Dat_Log(4) = TISFEM_Pfad & Datei2 & "KB.RF3"
        Dat_Log(5) = TISFEM_Pfad & Datei2 & "KF.RF3"
        Dat_Log(6) = TISFEM_Pfad & Datei2 & "KR.RF3"
        Dat_Log(7) = TISFEM_Pfad & Datei2 & "GE.RF3"
        Dat_Log(8) = TISFEM_Pfad & Datei2 & "HE.RF3"
        Dat_Log(9) = TISFEM_Pfad & Datei2 & "KV.RF3"
        Dat_Log(10) = TISFEM_Pfad & Datei2 & "VR.RF3"
        Dat_Log(11) = TISFEM_Pfad & Datei2 & "LR.RF3"
        Dat_Log(12) = TISFEM_Pfad & Datei2 & "SK.RF3"
        Dat_Log(13) = TISFEM_Pfad & Datei2 & "SF.RF3"
        Dat_Log(14) = TISFEM_Pfad & Datei2 & "SP.RF3"
        Dat_Log(15) = TISFEM_Pfad & Datei2 & "DE.RF3"

    End Sub

    ''' <summary>
    ''' CK holds the display labels in list order. UK and UZ are indexed by the component number
    ''' that starts each label.
    ''' </summary>
    Sub ADFEM_Dat_Def_Kompo()
        ' Each label is 21 characters wide, padded with spaces.
        CK(1) = "1 Spannung sig1      " : UK(1, 1) = 1 : UK(1, 2) = 1
        ' UK(n, 1) is the place 1, 2 or 3 of component n within its group, and UK(n, 2) is the
        ' number that opens the group. Thus UK(n, 2) + UK(n, 1) - 1 gives n back for every entry
        ' set here; for 5 that is 4 + 2 - 1 = 5.
        CK(2) = "2 Spannung sig2      " : UK(2, 1) = 2 : UK(2, 2) = 1
        CK(3) = "3 Spannung sig3      " : UK(3, 1) = 3 : UK(3, 2) = 1
        CK(4) = "4 Spannung sig4      " : UK(4, 1) = 1 : UK(4, 2) = 4
        CK(5) = "5 Spannung sig5      " : UK(5, 1) = 2 : UK(5, 2) = 4
        CK(6) = "6 Spannung sig6      " : UK(6, 1) = 3 : UK(6, 2) = 4
        CK(7) = "7 Hauptspannung sig11" : UK(7, 1) = 1 : UK(7, 2) = 7
        CK(8) = "8 Hauptspannung sig22" : UK(8, 1) = 2 : UK(8, 2) = 7
        CK(9) = "9 Hauptspannung sig33" : UK(9, 1) = 3 : UK(9, 2) = 7
        CK(10) = "10 Spannung sigdev1  " : UK(10, 1) = 1 : UK(10, 2) = 10
        CK(11) = "11 Spannung sigdev2  " : UK(11, 1) = 2 : UK(11, 2) = 10
        CK(12) = "12 Spannung sigdev3  " : UK(12, 1) = 3 : UK(12, 2) = 10
        CK(13) = "13 Spannung sigdev4  " : UK(13, 1) = 1 : UK(13, 2) = 13
        CK(14) = "14 Spannung sigdev5  " : UK(14, 1) = 2 : UK(14, 2) = 13
        CK(15) = "15 Spannung sigdev6  " : UK(15, 1) = 3 : UK(15, 2) = 13
        ' Components 16 and 17 form a group of two starting at 16.
        CK(16) = "16 Spannung sighyd   " : UK(16, 1) = 1 : UK(16, 2) = 16
        CK(17) = "17 Spannung sigdev   " : UK(17, 1) = 2 : UK(17, 2) = 16

        ' From here on the list position and the component number differ. CK(18) holds 51, so up
        ' to CK(53) with 86 the position is the number minus 33, for example 60 - 33 = 27.
        CK(18) = "51 Dehnung eps1      " : UK(51, 1) = 1 : UK(51, 2) = 51
        CK(19) = "52 Dehnung eps2      " : UK(52, 1) = 2 : UK(52, 2) = 51
        CK(20) = "53 Dehnung eps3      " : UK(53, 1) = 3 : UK(53, 2) = 51
        CK(21) = "54 Dehnung eps4      " : UK(54, 1) = 1 : UK(54, 2) = 54
        CK(22) = "55 Dehnung eps5      " : UK(55, 1) = 2 : UK(55, 2) = 54
        CK(23) = "56 Dehnung eps6      " : UK(56, 1) = 3 : UK(56, 2) = 54
        CK(24) = "57 Hauptdehn. eps11  " : UK(57, 1) = 1 : UK(57, 2) = 57
        CK(25) = "58 Hauptdehn. eps22  " : UK(58, 1) = 2 : UK(58, 2) = 57
        CK(26) = "59 Hauptdehn. eps33  " : UK(59, 1) = 3 : UK(59, 2) = 57

        CK(27) = "60 Dehnung eps_el1   " : UK(60, 1) = 1 : UK(60, 2) = 60
        CK(28) = "61 Dehnung eps_el2   " : UK(61, 1) = 2 : UK(61, 2) = 60
        CK(29) = "62 Dehnung eps_el3   " : UK(62, 1) = 3 : UK(62, 2) = 60
        CK(30) = "63 Dehnung eps_el4   " : UK(63, 1) = 1 : UK(63, 2) = 63
        CK(31) = "64 Dehnung eps_el5   " : UK(64, 1) = 2 : UK(64, 2) = 63
        CK(32) = "65 Dehnung eps_el6   " : UK(65, 1) = 3 : UK(65, 2) = 63
        CK(33) = "66 Hauptdehn. eel11  " : UK(66, 1) = 1 : UK(66, 2) = 66
        CK(34) = "67 Hauptdehn. eel22  " : UK(67, 1) = 2 : UK(67, 2) = 66
        CK(35) = "68 Hauptdehn. eel33  " : UK(68, 1) = 3 : UK(68, 2) = 66


        CK(36) = "69 Dehnung eps_ve1   " : UK(69, 1) = 1 : UK(69, 2) = 69
        CK(37) = "70 Dehnung eps_ve2   " : UK(70, 1) = 2 : UK(70, 2) = 69
        CK(38) = "71 Dehnung eps_ve3   " : UK(71, 1) = 3 : UK(71, 2) = 69
        CK(39) = "72 Dehnung eps_ve4   " : UK(72, 1) = 1 : UK(72, 2) = 72
        CK(40) = "73 Dehnung eps_ve5   " : UK(73, 1) = 2 : UK(73, 2) = 72
        CK(41) = "74 Dehnung eps_ve6   " : UK(74, 1) = 3 : UK(74, 2) = 72
        CK(42) = "75 Hauptdehn. eve11  " : UK(75, 1) = 1 : UK(75, 2) = 75
        CK(43) = "76 Hauptdehn. eve22  " : UK(76, 1) = 2 : UK(76, 2) = 75
        CK(44) = "77 Hauptdehn. eve33  " : UK(77, 1) = 3 : UK(77, 2) = 75

        CK(45) = "78 Dehnung eps_vp1   " : UK(78, 1) = 1 : UK(78, 2) = 78
        CK(46) = "79 Dehnung eps_vp2   " : UK(79, 1) = 2 : UK(79, 2) = 78
        CK(47) = "80 Dehnung eps_vp3   " : UK(80, 1) = 3 : UK(80, 2) = 78
        CK(48) = "81 Dehnung eps_vp4   " : UK(81, 1) = 1 : UK(81, 2) = 81
        CK(49) = "82 Dehnung eps_vp5   " : UK(82, 1) = 2 : UK(82, 2) = 81
        CK(50) = "83 Dehnung eps_vp6   " : UK(83, 1) = 3 : UK(83, 2) = 81
        CK(51) = "84 Hauptdehn. evp11  " : UK(84, 1) = 1 : UK(84, 2) = 84
        CK(52) = "85 Hauptdehn. evp22  " : UK(85, 1) = 2 : UK(85, 2) = 84
        CK(53) = "86 Hauptdehn. evp33  " : UK(86, 1) = 3 : UK(86, 2) = 84
        ' List positions 54 to 56 get no label here. Displacements follow at 57 to 59.
        CK(57) = "101 Verschiebung v1  " : UK(101, 1) = 1 : UK(101, 2) = 101
        ' Displacements shift by 44 instead: 102 - 44 = 58, which is where this label sits in CK.
        CK(58) = "102 Verschiebung v2  " : UK(102, 1) = 2 : UK(102, 2) = 101
        CK(59) = "103 Verschiebung v3  " : UK(103, 1) = 3 : UK(103, 2) = 101

        ' UZ maps a component number back to its position in CK, e.g. UZ(57) = 24, and CK(24)
        ' starts with "57". A zero means the number has no label, as for 18 to 50 and for 87 to
        ' 100.
        UZ(1) = 1 : UZ(41) = 0 : UZ(81) = 48
        UZ(2) = 2 : UZ(42) = 0 : UZ(82) = 49
        UZ(3) = 3 : UZ(43) = 0 : UZ(83) = 50
        UZ(4) = 4 : UZ(44) = 0 : UZ(84) = 51
        UZ(5) = 5 : UZ(45) = 0 : UZ(85) = 52
        UZ(6) = 6 : UZ(46) = 0 : UZ(86) = 53
        UZ(7) = 7 : UZ(47) = 0 : UZ(87) = 0
        UZ(8) = 8 : UZ(48) = 0 : UZ(88) = 0
        UZ(9) = 9 : UZ(49) = 0 : UZ(89) = 0
        UZ(10) = 10 : UZ(50) = 0 : UZ(90) = 0
        ' UZ(51) = 18 is where the shift of 33 starts, matching the label in CK(18).
        UZ(11) = 11 : UZ(51) = 18 : UZ(91) = 0
        UZ(12) = 12 : UZ(52) = 19 : UZ(92) = 0
        UZ(13) = 13 : UZ(53) = 20 : UZ(93) = 0
        UZ(14) = 14 : UZ(54) = 21 : UZ(94) = 0
        UZ(15) = 15 : UZ(55) = 22 : UZ(95) = 0
        UZ(16) = 16 : UZ(56) = 23 : UZ(96) = 0
        UZ(17) = 17 : UZ(57) = 24 : UZ(97) = 0
        UZ(18) = 0 : UZ(58) = 25 : UZ(98) = 0
        UZ(19) = 0 : UZ(59) = 26 : UZ(99) = 0
        UZ(20) = 0 : UZ(60) = 27 : UZ(100) = 0
        ' UZ(101) = 57 starts the shift of 44 used for the three displacements.
        UZ(21) = 0 : UZ(61) = 28 : UZ(101) = 57
        UZ(22) = 0 : UZ(62) = 29 : UZ(102) = 58
        UZ(23) = 0 : UZ(63) = 30 : UZ(103) = 59
        ' Numbers 104 to 120 are zeroed like the gap at 87 to 100, so a lookup above 103 finds no
        ' label rather than an index into CK.
        UZ(24) = 0 : UZ(64) = 31 : UZ(104) = 0
        UZ(25) = 0 : UZ(65) = 32 : UZ(105) = 0
        UZ(26) = 0 : UZ(66) = 33 : UZ(106) = 0
        UZ(27) = 0 : UZ(67) = 34 : UZ(107) = 0
        UZ(28) = 0 : UZ(68) = 35 : UZ(108) = 0
        UZ(29) = 0 : UZ(69) = 36 : UZ(109) = 0
        UZ(30) = 0 : UZ(70) = 37 : UZ(110) = 0
        UZ(31) = 0 : UZ(71) = 38 : UZ(111) = 0
        UZ(32) = 0 : UZ(72) = 39 : UZ(112) = 0
        UZ(33) = 0 : UZ(73) = 40 : UZ(113) = 0
        UZ(34) = 0 : UZ(74) = 41 : UZ(114) = 0
        UZ(35) = 0 : UZ(75) = 42 : UZ(115) = 0
        UZ(36) = 0 : UZ(76) = 43 : UZ(116) = 0
        UZ(37) = 0 : UZ(77) = 44 : UZ(117) = 0
        UZ(38) = 0 : UZ(78) = 45 : UZ(118) = 0
        UZ(39) = 0 : UZ(79) = 46 : UZ(119) = 0
        UZ(40) = 0 : UZ(80) = 47 : UZ(120) = 0

    End Sub

End Module
