''' <summary>
''' Builds a 966-row table of interpretation headings and computes, from chart positions, a list of
''' description records that point into it. SpisSolariusz fills the parallel arrays sol1 to sol5
''' once. Each row is keyed by type, first point, sign/house/aspect kind and second point, and sol2
''' holds its name. opissol turns the positions s1 and cusps xx1 into records opis1, opis3, opis4
''' and opis5 with the same keys, and for planetary sorting an index list opis2. interpretujsolar
''' scans the table for each record's matching row, lets nagloweksolar pick the heading and
''' description file, and calls wyszukajOpis. solarnySpis and cbsolar do the same for one row chosen
''' by name in the editor's combo box.
''' </summary>
Module SolariuszSpis
    ''' <summary>
    ''' Row type for indices 1..966 (index 0 is unused): 1 for sign rows, 2 for house rows, 3 for
    ''' aspect rows. nagloweksolar turns it into the description file name.
    ''' </summary>
    Dim sol1(966) As Byte
    ''' <summary>
    ''' Row name, used as the heading and as the combo-box entry. A row left empty has no
    ''' description: lookups that land on it stop, and solarnySpis leaves it out of the list.
    ''' </summary>
    Dim sol2(966) As String
    ''' <summary>
    ''' First point number of the row (1..15), compared with opis3 of a record.
    ''' </summary>
    Dim sol3(966) As Byte
    ''' <summary>
    ''' Sign number (1..12) for sign rows, house number (1..12) for house rows, or aspect kind for
    ''' aspect rows. It is compared with opis4.
    ''' </summary>
    Dim sol4(966) As Byte
    ''' <summary>
    ''' Second point of an aspect row, compared with opis5. It is never assigned in rows 1..336, so
    ''' it stays 0 there, which matches the 0 that opissol stores for sign and house records.
    ''' </summary>
    Dim sol5(966) As Byte

    ''' <summary>
    ''' Spis opisów solariusza. sol1 = typ hasła, sol2 = nazwa hasła, sol3,4,5 = opis 3,4,5
    ''' </summary>
    Sub SpisSolariusz()
        ' Layout: rows 1..180 are 15 points × 12 signs, rows 181..336 are 13 points × 12 houses,
        ' and rows 337..966 are the aspects of every pair. This must run before any other
        ' procedure here reads the arrays. The aspect loops below must stay after the sign and
        ' house loops, because they overwrite rows 337..360 of sol3 and rows 337..348 of sol4 that
        ' those loops also write.
        Dim a As Byte, b, c As Short

        ' --- instrukcje solariusza ---
        For a = 1 To 180
            sol1(a) = 1
        Next
        ' b and c are Short because their upper bounds pass 255, the Byte limit.
        For b = 181 To 336
            sol1(b) = 2
        Next
        For c = 337 To 966
            sol1(c) = 3
        Next

        ' --- solariusz znaki zodiaku ---
        ak = 0
        ' Gives twelve consecutive rows to each point. For example, row 25 is reached with z = 3
        ' and z2 = 1, so sol3(25) = 3.
        For z As Byte = 1 To 15
            For z2 As Byte = 1 To 12
                ak += 1
                sol3(ak) = z
            Next z2
        Next z
        For z As Byte = 1 To 15
            For z2 As Byte = 1 To 12
                ak += 1
                ' A true comparison is -1 in VB, so z - 2 * (z > 12) is z + 2 for z = 13..15. Thus
                ' rows 313..324 belong to point 12, and rows 325..336 belong to point 15 rather
                ' than 13. The passes for z = 14 and 15 reach rows 337..360, which the aspect
                ' loops then overwrite.
                sol3(ak) = z - 2 * (z > 12)
            Next z2
        Next z
        ' Point a owns 6 × (15 − a) aspect rows, one per later partner for each of six kinds.
        ' Point 1 gets 84 rows (337..420) and point 14 gets 6 rows (961..966), so each range below
        ' is six times one less partner than the previous.
        For ak As Short = 337 To 420
            sol3(ak) = 1
        Next
        For ak As Short = 421 To 498
            sol3(ak) = 2
        Next
        For ak As Short = 499 To 570
            sol3(ak) = 3
        Next
        For ak As Short = 571 To 636
            sol3(ak) = 4
        Next
        For ak As Short = 637 To 696
            sol3(ak) = 5
        Next
        For ak As Short = 697 To 750
            sol3(ak) = 6
        Next
        For ak As Short = 751 To 798
            sol3(ak) = 7
        Next
        For ak As Short = 799 To 840
            sol3(ak) = 8
        Next
        For ak As Short = 841 To 876
            sol3(ak) = 9
        Next
        For ak As Short = 877 To 906
            sol3(ak) = 10
        Next
        For ak As Short = 907 To 930
            sol3(ak) = 11
        Next
        For ak As Short = 931 To 948
            sol3(ak) = 12
        Next
        For ak As Short = 949 To 960
            sol3(ak) = 13
        Next
        For ak As Short = 961 To 966
            sol3(ak) = 14
        Next

        ' --- solariusz domy ---
        ak = 0
        For z As Byte = 0 To 28
            For z2 As Byte = 1 To 12
                ' Cycles 1..12 across rows 1..348, giving the sign number in sign rows and the
                ' house number in house rows. For example, row 200 = 8 + 12 × 16 gets 8, which
                ' matches its name "2 w VIII". Rows 337..348 are rewritten by the aspect loops
                ' that follow.
                sol4(z2 + z * 12) = z2
            Next z2
        Next z
        For ak As Short = 337 To 350
            For z As Byte = 0 To 5
                ' (z = 0) is -1 when true, so z = 0 gives kind 1 and z = 1..5 give kinds 3..7.
                ' Kind 2 never appears in the table. Each kind covers a run of 14 rows here, so
                ' row 337 + 14 × 2 = 365 gets kind 4.
                sol4(ak + 14 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 421 To 433
            For z As Byte = 0 To 5
                ' Same scheme for point 2, with 13 partners. The stride and the run length drop by
                ' one for each later point, down to stride 1 for point 14.
                sol4(ak + 13 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 499 To 510
            For z As Byte = 0 To 5
                sol4(ak + 12 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 571 To 581
            For z As Byte = 0 To 5
                sol4(ak + 11 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 637 To 646
            For z As Byte = 0 To 5
                sol4(ak + 10 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 697 To 705
            For z As Byte = 0 To 5
                sol4(ak + 9 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 751 To 758
            For z As Byte = 0 To 5
                sol4(ak + 8 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 799 To 805
            For z As Byte = 0 To 5
                sol4(ak + 7 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 841 To 846
            For z As Byte = 0 To 5
                sol4(ak + 6 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 877 To 881
            For z As Byte = 0 To 5
                sol4(ak + 5 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 907 To 910
            For z As Byte = 0 To 5
                sol4(ak + 4 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 931 To 933
            For z As Byte = 0 To 5
                sol4(ak + 3 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For ak As Short = 949 To 950
            For z As Byte = 0 To 5
                sol4(ak + 2 * z) = z + 2 + (z = 0)
            Next z
        Next ak
        For z As Byte = 0 To 5
            ' Point 14 has only partner 15, so its six rows 961..966 take kinds 1, 3, 4, 5, 6 and
            ' 7 in turn.
            sol4(961 + z) = z + 2 + (z = 0)
        Next z

        ' --- solariusz obiekty ---
        For ak As Short = 337 To 407 Step 14
            For z As Byte = 0 To 13
                sol5(ak + z) = z + 2
            Next z
        Next ak
        ' Point 2: six groups of 13 rows holding partners 3..15.
        For ak As Short = 421 To 486 Step 13
            For z As Byte = 0 To 12
                sol5(ak + z) = z + 3
            Next z
        Next ak
        For ak As Short = 499 To 559 Step 12
            For z As Byte = 0 To 11
                sol5(ak + z) = z + 4
            Next z
        Next ak
        For ak As Short = 571 To 626 Step 11
            For z As Byte = 0 To 10
                sol5(ak + z) = z + 5
            Next z
        Next ak
        For ak As Short = 637 To 687 Step 10
            For z As Byte = 0 To 9
                sol5(ak + z) = z + 6
            Next z
        Next ak
        For ak As Short = 697 To 742 Step 9
            For z As Byte = 0 To 8
                sol5(ak + z) = z + 7
            Next z
        Next ak
        For ak As Short = 751 To 791 Step 8
            For z As Byte = 0 To 7
                sol5(ak + z) = z + 8
            Next z
        Next ak
        For ak As Short = 799 To 834 Step 7
            For z As Byte = 0 To 6
                sol5(ak + z) = z + 9
            Next z
        Next ak
        For ak As Short = 841 To 871 Step 6
            For z As Byte = 0 To 5
                sol5(ak + z) = z + 10
            Next z
        Next ak
        For ak As Short = 877 To 902 Step 5
            For z As Byte = 0 To 4
                sol5(ak + z) = z + 11
            Next z
        Next ak
        For ak As Short = 907 To 927 Step 4
            For z As Byte = 0 To 3
                sol5(ak + z) = z + 12
            Next z
        Next ak
        For ak As Short = 931 To 946 Step 3
            For z As Byte = 0 To 2
                sol5(ak + z) = z + 13
            Next z
        Next ak
        For ak As Short = 949 To 959 Step 2
            For z As Byte = 0 To 1
                sol5(ak + z) = z + 14
            Next z
        Next ak
        For ak As Short = 961 To 966
            ' Every row of point 14's block pairs it with point 15.
            sol5(ak) = 15
        Next ak

        ' --- nazwy: znaki zodiaku ---
        sol2(1) = "!"
        sol2(2) = "@"
        sol2(3) = "#"
        sol2(4) = "$"
        sol2(5) = "%"
        sol2(6) = "^"
        sol2(7) = "&"
        sol2(8) = "*"
        sol2(9) = "("
        sol2(10) = ")"
        sol2(11) = "_"
        sol2(12) = "+"
        sol2(13) = "2 w !"
        sol2(14) = "2 w @"
        sol2(15) = "2 w #"
        sol2(16) = "2 w $"
        sol2(17) = "2 w %"
        sol2(18) = "2 w ^"
        sol2(19) = "2 w &"
        sol2(20) = "2 w *"
        sol2(21) = "2 w ("
        sol2(22) = "2 w )"
        sol2(23) = "2 w _"
        sol2(24) = "2 w +"
        sol2(25) = "3 w !"
        sol2(26) = "3 w @"
        sol2(27) = "3 w #"
        sol2(28) = "3 w $"
        sol2(29) = "3 w %"
        sol2(30) = "3 w ^"
        sol2(31) = "3 w &"
        sol2(32) = "3 w *"
        sol2(33) = "3 w ("
        sol2(34) = "3 w )"
        sol2(35) = "3 w _"
        sol2(36) = "3 w +"
        sol2(37) = "4 w !"
        sol2(38) = "4 w @"
        sol2(39) = "4 w #"
        sol2(40) = "4 w $"
        sol2(41) = "4 w %"
        sol2(42) = "4 w ^"
        sol2(43) = "4 w &"
        sol2(44) = "4 w *"
        sol2(45) = "4 w ("
        sol2(46) = "4 w )"
        sol2(47) = "4 w _"
        sol2(48) = "4 w +"
        sol2(49) = "5 w !"
        sol2(50) = "5 w @"
        sol2(51) = "5 w #"
        sol2(52) = "5 w $"
        sol2(53) = "5 w %"
        sol2(54) = "5 w ^"
        sol2(55) = "5 w &"
        sol2(56) = "5 w *"
        sol2(57) = "5 w ("
        sol2(58) = "5 w )"
        sol2(59) = "5 w _"
        sol2(60) = "5 w +"

        ' Rows 61..72 (point 6) are left without a name, so a record matching them gets no
        ' description.
        sol2(73) = "6 w !"
        sol2(74) = "6 w @"
        sol2(75) = "6 w #"
        sol2(76) = "6 w $"
        sol2(77) = "6 w %"
        sol2(78) = "6 w ^"
        sol2(79) = "6 w &"
        sol2(80) = "6 w *"
        sol2(81) = "6 w ("
        sol2(82) = "6 w )"
        sol2(83) = "6 w _"
        sol2(84) = "6 w +"
        sol2(85) = "7 w !"
        sol2(86) = "7 w @"
        sol2(87) = "7 w #"
        sol2(88) = "7 w $"
        sol2(89) = "7 w %"
        sol2(90) = "7 w ^"
        sol2(91) = "7 w &"
        sol2(92) = "7 w *"
        sol2(93) = "7 w ("
        sol2(94) = "7 w )"
        sol2(95) = "7 w _"
        sol2(96) = "7 w +"
        sol2(97) = "8 w !"
        sol2(98) = "8 w @"
        sol2(99) = "8 w #"
        sol2(100) = "8 w $"
        sol2(101) = "8 w %"
        sol2(102) = "8 w ^"
        sol2(103) = "8 w &"
        sol2(104) = "8 w *"
        sol2(105) = "8 w ("
        sol2(106) = "8 w )"
        sol2(107) = "8 w _"
        sol2(108) = "8 w +"
        sol2(109) = "9 w !"
        sol2(110) = "9 w @"
        sol2(111) = "9 w #"
        sol2(112) = "9 w $"
        sol2(113) = "9 w %"
        sol2(114) = "9 w ^"
        sol2(115) = "9 w &"
        sol2(116) = "9 w *"
        sol2(117) = "9 w ("
        sol2(118) = "9 w )"
        sol2(119) = "9 w _"
        sol2(120) = "9 w +"
        sol2(121) = "0 w !"
        sol2(122) = "0 w @"
        sol2(123) = "0 w #"
        sol2(124) = "0 w $"
        sol2(125) = "0 w %"
        sol2(126) = "0 w ^"
        sol2(127) = "0 w &"
        sol2(128) = "0 w *"
        sol2(129) = "0 w ("
        sol2(130) = "0 w )"
        sol2(131) = "0 w _"
        sol2(132) = "0 w +"

        ' Rows 133..144 (point 12) are left without a name.
        sol2(145) = "Asc w !"
        sol2(146) = "Asc w @"
        sol2(147) = "Asc w #"
        sol2(148) = "Asc w $"
        sol2(149) = "Asc w %"
        sol2(150) = "Asc w ^"
        sol2(151) = "Asc w &"
        sol2(152) = "Asc w *"
        sol2(153) = "Asc w ("
        sol2(154) = "Asc w )"
        sol2(155) = "Asc w _"
        sol2(156) = "Asc w +"
        sol2(157) = "MC w !"
        sol2(158) = "MC w @"
        sol2(159) = "MC w #"
        sol2(160) = "MC w $"
        sol2(161) = "MC w %"
        sol2(162) = "MC w ^"
        sol2(163) = "MC w &"
        sol2(164) = "MC w *"
        sol2(165) = "MC w ("
        sol2(166) = "MC w )"
        sol2(167) = "MC w _"
        sol2(168) = "MC w +"
        sol2(169) = "= w !"
        sol2(170) = "= w @"
        sol2(171) = "= w #"
        sol2(172) = "= w $"
        sol2(173) = "= w %"
        sol2(174) = "= w ^"
        sol2(175) = "= w &"
        sol2(176) = "= w *"
        sol2(177) = "= w ("
        sol2(178) = "= w )"
        sol2(179) = "= w _"
        sol2(180) = "= w +"

        ' --- nazwy: domy ---
        sol2(181) = "1 w I"
        sol2(182) = "1 w II"
        sol2(183) = "1 w III"
        sol2(184) = "1 w IV"
        sol2(185) = "1 w V"
        sol2(186) = "1 w VI"
        sol2(187) = "1 w VII"
        sol2(188) = "1 w VIII"
        sol2(189) = "1 w IX"
        sol2(190) = "1 w X"
        sol2(191) = "1 w XI"
        sol2(192) = "1 w XII"
        sol2(193) = "2 w I"
        sol2(194) = "2 w II"
        sol2(195) = "2 w III"
        sol2(196) = "2 w IV"
        sol2(197) = "2 w V"
        sol2(198) = "2 w VI"
        sol2(199) = "2 w VII"
        sol2(200) = "2 w VIII"
        sol2(201) = "2 w IX"
        sol2(202) = "2 w X"
        sol2(203) = "2 w XI"
        sol2(204) = "2 w XII"
        sol2(205) = "3 w I"
        sol2(206) = "3 w II"
        sol2(207) = "3 w III"
        sol2(208) = "3 w IV"
        sol2(209) = "3 w V"
        sol2(210) = "3 w VI"
        sol2(211) = "3 w VII"
        sol2(212) = "3 w VIII"
        sol2(213) = "3 w IX"
        sol2(214) = "3 w X"
        sol2(215) = "3 w XI"
        sol2(216) = "3 w XII"
        sol2(217) = "4 w I"
        sol2(218) = "4 w II"
        sol2(219) = "4 w III"
        sol2(220) = "4 w IV"
        sol2(221) = "4 w V"
        sol2(222) = "4 w VI"
        sol2(223) = "4 w VII"
        sol2(224) = "4 w VIII"
        sol2(225) = "4 w IX"
        sol2(226) = "4 w X"
        sol2(227) = "4 w XI"
        sol2(228) = "4 w XII"
        sol2(229) = "5 w I"
        sol2(230) = "5 w II"
        sol2(231) = "5 w III"
        sol2(232) = "5 w IV"
        sol2(233) = "5 w V"
        sol2(234) = "5 w VI"
        sol2(235) = "5 w VII"
        sol2(236) = "5 w VIII"
        sol2(237) = "5 w IX"
        sol2(238) = "5 w X"
        sol2(239) = "5 w XI"
        sol2(240) = "5 w XII"

        ' Rows 241..252 (point 6) are left without a name.
        sol2(253) = "6 w I"
        sol2(254) = "6 w II"
        sol2(255) = "6 w III"
        sol2(256) = "6 w IV"
        sol2(257) = "6 w V"
        sol2(258) = "6 w VI"
        sol2(259) = "6 w VII"
        sol2(260) = "6 w VIII"
        sol2(261) = "6 w IX"
        sol2(262) = "6 w X"
        sol2(263) = "6 w XI"
        sol2(264) = "6 w XII"
        sol2(265) = "7 w I"
        sol2(266) = "7 w II"
        sol2(267) = "7 w III"
        sol2(268) = "7 w IV"
        sol2(269) = "7 w V"
        sol2(270) = "7 w VI"
        sol2(271) = "7 w VII"
        sol2(272) = "7 w VIII"
        sol2(273) = "7 w IX"
        sol2(274) = "7 w X"
        sol2(275) = "7 w XI"
        sol2(276) = "7 w XII"
        sol2(277) = "8 w I"
        sol2(278) = "8 w II"
        sol2(279) = "8 w III"
        sol2(280) = "8 w IV"
        sol2(281) = "8 w V"
        sol2(282) = "8 w VI"
        sol2(283) = "8 w VII"
        sol2(284) = "8 w VIII"
        sol2(285) = "8 w IX"
        sol2(286) = "8 w X"
        sol2(287) = "8 w XI"
        sol2(288) = "8 w XII"
        sol2(289) = "9 w I"
        sol2(290) = "9 w II"
        sol2(291) = "9 w III"
        sol2(292) = "9 w IV"
        sol2(293) = "9 w V"
        sol2(294) = "9 w VI"
        sol2(295) = "9 w VII"
        sol2(296) = "9 w VIII"
        sol2(297) = "9 w IX"
        sol2(298) = "9 w X"
        sol2(299) = "9 w XI"
        sol2(300) = "9 w XII"
        sol2(301) = "0 w I"
        sol2(302) = "0 w II"
        sol2(303) = "0 w III"
        sol2(304) = "0 w IV"
        sol2(305) = "0 w V"
        sol2(306) = "0 w VI"
        sol2(307) = "0 w VII"
        sol2(308) = "0 w VIII"
        sol2(309) = "0 w IX"
        sol2(310) = "0 w X"
        sol2(311) = "0 w XI"
        sol2(312) = "0 w XII"

        ' Rows 313..324 (point 12) are left without a name. Rows 325..336 are point 15's houses.
        sol2(325) = "= w I"
        sol2(326) = "= w II"
        sol2(327) = "= w III"
        sol2(328) = "= w IV"
        sol2(329) = "= w V"
        sol2(330) = "= w VI"
        sol2(331) = "= w VII"
        sol2(332) = "= w VIII"
        sol2(333) = "= w IX"
        sol2(334) = "= w X"
        sol2(335) = "= w XI"
        sol2(336) = "= w XII"

        ' --- nazwy: aspekty 1 ---
        sol2(337) = "1[2"
        sol2(338) = "1[3"
        sol2(339) = "1[4"
        sol2(340) = "1[5"
        sol2(342) = "1[6"
        sol2(343) = "1[7"
        sol2(344) = "1[8"
        sol2(345) = "1[9"
        sol2(346) = "1[0"
        sol2(348) = "1[Asc"
        sol2(349) = "1[MC"
        sol2(350) = "1[="
        sol2(351) = "1]2"
        sol2(354) = "1]5"
        sol2(356) = "1]6"
        sol2(357) = "1]7"
        sol2(358) = "1]8"
        sol2(359) = "1]9"
        sol2(360) = "1]0"
        sol2(362) = "1]Asc"
        sol2(363) = "1]MC"
        sol2(364) = "1]="

        ' Row 365 begins point 1's kind-4 group, since its kind-3 group started at 351.
        sol2(365) = "1;2"
        sol2(368) = "1;5"
        sol2(370) = "1;6"
        sol2(371) = "1;7"
        sol2(372) = "1;8"
        sol2(373) = "1;9"
        sol2(374) = "1;0"
        sol2(376) = "1;Asc"
        sol2(377) = "1;MC"
        sol2(378) = "1;="

        sol2(379) = "1'2"
        sol2(382) = "1'5"
        sol2(384) = "1'6"
        sol2(385) = "1'7"
        sol2(386) = "1'8"
        sol2(387) = "1'9"
        sol2(388) = "1'0"
        sol2(390) = "1'Asc"
        sol2(391) = "1'MC"
        sol2(392) = "1'="

        sol2(393) = "1/2"
        sol2(396) = "1/5"
        sol2(398) = "1/6"
        sol2(399) = "1/7"
        sol2(400) = "1/8"
        sol2(401) = "1/9"
        sol2(402) = "1/0"
        sol2(404) = "1/Asc"
        sol2(405) = "1/MC"
        sol2(406) = "1/="

        sol2(407) = "1,2"
        sol2(410) = "1,5"
        sol2(412) = "1,6"
        sol2(413) = "1,7"
        sol2(414) = "1,8"
        sol2(415) = "1,9"
        sol2(416) = "1,0"
        sol2(418) = "1,Asc"
        sol2(419) = "1,MC"
        sol2(420) = "1,="

        ' --- nazwy: aspekty 2 ---
        sol2(421) = "2[3"
        sol2(422) = "2[4"
        sol2(423) = "2[5"
        sol2(425) = "2[6"
        sol2(426) = "2[7"
        sol2(427) = "2[8"
        sol2(428) = "2[9"
        sol2(429) = "2[0"
        sol2(431) = "2[Asc"
        sol2(432) = "2[MC"
        sol2(433) = "2[="
        sol2(434) = "2]3"
        sol2(435) = "2]4"
        sol2(436) = "2]5"
        sol2(438) = "2]6"
        sol2(439) = "2]7"
        sol2(440) = "2]8"
        sol2(441) = "2]9"
        sol2(442) = "2]0"
        sol2(444) = "2]Asc"
        sol2(445) = "2]MC"
        sol2(446) = "2]="

        sol2(447) = "2;3"
        sol2(448) = "2;4"
        sol2(449) = "2;5"
        sol2(451) = "2;6"
        sol2(452) = "2;7"
        sol2(453) = "2;8"
        sol2(454) = "2;9"
        sol2(455) = "2;0"
        sol2(457) = "2;Asc"
        sol2(458) = "2;MC"
        sol2(459) = "2;="

        sol2(460) = "2'3"
        sol2(461) = "2'4"
        sol2(462) = "2'5"
        sol2(464) = "2'6"
        sol2(465) = "2'7"
        sol2(466) = "2'8"
        sol2(467) = "2'9"
        sol2(468) = "2'0"
        sol2(470) = "2'Asc"
        sol2(471) = "2'MC"
        sol2(472) = "2'="

        sol2(473) = "2/3"
        sol2(474) = "2/4"
        sol2(475) = "2/5"
        sol2(477) = "2/6"
        sol2(478) = "2/7"
        sol2(479) = "2/8"
        sol2(480) = "2/9"
        sol2(481) = "2/0"
        sol2(483) = "2/Asc"
        sol2(484) = "2/MC"
        sol2(485) = "2/="

        sol2(486) = "2,3"
        sol2(487) = "2,4"
        sol2(488) = "2,5"
        sol2(490) = "2,6"
        sol2(491) = "2,7"
        sol2(492) = "2,8"
        sol2(493) = "2,9"
        sol2(494) = "2,0"
        sol2(496) = "2,Asc"
        sol2(497) = "2,MC"
        sol2(498) = "2,="

        ' --- nazwy: aspekty 3 ---
        sol2(499) = "3[4"
        sol2(500) = "3[5"
        sol2(502) = "3[6"
        sol2(503) = "3[7"
        sol2(504) = "3[8"
        sol2(505) = "3[9"
        sol2(506) = "3[0"
        sol2(508) = "3[Asc"
        sol2(509) = "3[MC"
        sol2(510) = "3[="
        sol2(511) = "3]4"
        sol2(512) = "3]5"
        sol2(514) = "3]6"
        sol2(515) = "3]7"
        sol2(516) = "3]8"
        sol2(517) = "3]9"
        sol2(518) = "3]0"
        sol2(520) = "3]Asc"
        sol2(521) = "3]MC"
        sol2(522) = "3]="

        sol2(524) = "3;5"
        sol2(526) = "3;6"
        sol2(527) = "3;7"
        sol2(528) = "3;8"
        sol2(529) = "3;9"
        sol2(530) = "3;0"
        sol2(532) = "3;Asc"
        sol2(533) = "3;MC"
        sol2(534) = "3;="

        sol2(536) = "3'5"
        sol2(538) = "3'6"
        sol2(539) = "3'7"
        sol2(540) = "3'8"
        sol2(541) = "3'9"
        sol2(542) = "3'0"
        sol2(544) = "3'Asc"
        sol2(545) = "3'MC"
        sol2(546) = "3'="

        sol2(548) = "3/5"
        sol2(550) = "3/6"
        sol2(551) = "3/7"
        sol2(552) = "3/8"
        sol2(553) = "3/9"
        sol2(554) = "3/0"
        sol2(556) = "3/Asc"
        sol2(557) = "3/MC"
        sol2(558) = "3/="

        sol2(560) = "3,5"
        sol2(562) = "3,6"
        sol2(563) = "3,7"
        sol2(564) = "3,8"
        sol2(565) = "3,9"
        sol2(566) = "3,0"
        sol2(568) = "3,Asc"
        sol2(569) = "3,MC"
        sol2(570) = "3,="

        ' --- nazwy: aspekty 4 ---
        sol2(571) = "4[5"
        sol2(573) = "4[6"
        sol2(574) = "4[7"
        sol2(575) = "4[8"
        sol2(576) = "4[9"
        sol2(577) = "4[0"
        sol2(579) = "4[Asc"
        sol2(580) = "4[MC"
        sol2(581) = "4[="
        sol2(582) = "4]5"
        sol2(584) = "4]6"
        sol2(585) = "4]7"
        sol2(586) = "4]8"
        sol2(587) = "4]9"
        sol2(588) = "4]0"
        sol2(590) = "4]Asc"
        sol2(591) = "4]MC"
        sol2(592) = "4]="

        sol2(593) = "4;5"
        sol2(595) = "4;6"
        sol2(596) = "4;7"
        sol2(597) = "4;8"
        sol2(598) = "4;9"
        sol2(599) = "4;0"
        sol2(601) = "4;Asc"
        sol2(602) = "4;MC"
        sol2(603) = "4;="

        sol2(604) = "4'5"
        sol2(606) = "4'6"
        sol2(607) = "4'7"
        sol2(608) = "4'8"
        sol2(609) = "4'9"
        sol2(610) = "4'0"
        sol2(612) = "4'Asc"
        sol2(613) = "4'MC"
        sol2(614) = "4'="

        sol2(615) = "4/5"
        sol2(617) = "4/6"
        sol2(618) = "4/7"
        sol2(619) = "4/8"
        sol2(620) = "4/9"
        sol2(621) = "4/0"
        sol2(623) = "4/Asc"
        sol2(624) = "4/MC"
        sol2(625) = "4/="

        sol2(626) = "4,5"
        sol2(628) = "4,6"
        sol2(629) = "4,7"
        sol2(630) = "4,8"
        sol2(631) = "4,9"
        sol2(632) = "4,0"
        sol2(634) = "4,Asc"
        sol2(635) = "4,MC"
        sol2(636) = "4,="

        ' --- nazwy: aspekty 5 ---
        sol2(638) = "5[6"
        sol2(639) = "5[7"
        sol2(640) = "5[8"
        sol2(641) = "5[9"
        sol2(642) = "5[0"
        sol2(644) = "5[Asc"
        sol2(645) = "5[MC"
        sol2(646) = "5[="
        sol2(648) = "5]6"
        sol2(649) = "5]7"
        sol2(650) = "5]8"
        sol2(651) = "5]9"
        sol2(652) = "5]0"
        sol2(654) = "5]Asc"
        sol2(655) = "5]MC"
        sol2(656) = "5]="

        sol2(658) = "5;6"
        sol2(659) = "5;7"
        sol2(660) = "5;8"
        sol2(661) = "5;9"
        sol2(662) = "5;0"
        sol2(664) = "5;Asc"
        sol2(665) = "5;MC"
        sol2(666) = "5;="

        sol2(668) = "5'6"
        sol2(669) = "5'7"
        sol2(670) = "5'8"
        sol2(671) = "5'9"
        sol2(672) = "5'0"
        sol2(674) = "5'Asc"
        sol2(675) = "5'MC"
        sol2(676) = "5'="

        sol2(678) = "5/6"
        sol2(679) = "5/7"
        sol2(680) = "5/8"
        sol2(681) = "5/9"
        sol2(682) = "5/0"
        sol2(684) = "5/Asc"
        sol2(685) = "5/MC"
        sol2(686) = "5/="

        sol2(688) = "5,6"
        sol2(689) = "5,7"
        sol2(690) = "5,8"
        sol2(691) = "5,9"
        sol2(692) = "5,0"
        sol2(694) = "5,Asc"
        sol2(695) = "5,MC"
        sol2(696) = "5,="

        ' --- nazwy: aspekty 6 ---
        sol2(751) = "6[7"
        sol2(752) = "6[8"
        sol2(753) = "6[9"
        sol2(754) = "6[0"
        sol2(756) = "6[Asc"
        sol2(757) = "6[MC"
        sol2(758) = "6[="

        sol2(759) = "6]7"
        sol2(760) = "6]8"
        sol2(761) = "6]9"
        sol2(762) = "6]0"
        sol2(764) = "6]Asc"
        sol2(765) = "6]MC"
        sol2(766) = "6]="

        sol2(767) = "6;7"
        sol2(768) = "6;8"
        sol2(769) = "6;9"
        sol2(770) = "6;0"
        sol2(772) = "6;Asc"
        sol2(773) = "6;MC"
        sol2(774) = "6;="

        sol2(775) = "6'7"
        sol2(776) = "6'8"
        sol2(777) = "6'9"
        sol2(778) = "6'0"
        sol2(780) = "6'Asc"
        sol2(781) = "6'MC"
        sol2(782) = "6'="

        sol2(783) = "6/7"
        sol2(784) = "6/8"
        sol2(785) = "6/9"
        sol2(786) = "6/0"
        sol2(788) = "6/Asc"
        sol2(789) = "6/MC"
        sol2(790) = "6/="

        sol2(791) = "6,7"
        sol2(792) = "6,8"
        sol2(793) = "6,9"
        sol2(794) = "6,0"
        sol2(796) = "6,Asc"
        sol2(797) = "6,MC"
        sol2(798) = "6,="

        ' --- nazwy: aspekty 7 ---
        sol2(799) = "7[8"
        sol2(800) = "7[9"
        sol2(801) = "7[0"
        sol2(803) = "7[Asc"
        sol2(804) = "7[MC"
        sol2(805) = "7[="
        sol2(806) = "7]8"
        sol2(807) = "7]9"
        sol2(808) = "7]0"
        sol2(810) = "7]Asc"
        sol2(811) = "7]MC"
        sol2(812) = "7]="

        sol2(813) = "7;8"
        sol2(814) = "7;9"
        sol2(815) = "7;0"
        sol2(817) = "7;Asc"
        sol2(818) = "7;MC"
        sol2(819) = "7;="

        sol2(820) = "7'8"
        sol2(821) = "7'9"
        sol2(822) = "7'0"
        sol2(824) = "7'Asc"
        sol2(825) = "7'MC"
        sol2(826) = "7'="

        sol2(827) = "7/8"
        sol2(828) = "7/9"
        sol2(829) = "7/0"
        sol2(831) = "7/Asc"
        sol2(832) = "7/MC"
        sol2(833) = "7/="

        sol2(834) = "7,8"
        sol2(835) = "7,9"
        sol2(836) = "7,0"
        sol2(838) = "7,Asc"
        sol2(839) = "7,MC"
        sol2(840) = "7,="

        ' --- nazwy: aspekty 8 ---
        sol2(841) = "8[9"
        sol2(842) = "8[0"
        sol2(844) = "8[Asc"
        sol2(845) = "8[MC"
        sol2(846) = "8[="

        sol2(847) = "8]9"
        sol2(848) = "8]0"
        sol2(850) = "8]Asc"
        sol2(851) = "8]MC"
        sol2(852) = "8]="

        sol2(853) = "8;9"
        sol2(854) = "8;0"
        sol2(856) = "8;Asc"
        sol2(857) = "8;MC"
        sol2(858) = "8;="

        sol2(859) = "8'9"
        sol2(860) = "8'0"
        sol2(862) = "8'Asc"
        sol2(863) = "8'MC"
        sol2(864) = "8'="

        sol2(865) = "8/9"
        sol2(866) = "8/0"
        sol2(868) = "8/Asc"
        sol2(869) = "8/MC"
        sol2(870) = "8/="

        sol2(871) = "8,9"
        sol2(872) = "8,0"
        sol2(874) = "8,Asc"
        sol2(875) = "8,MC"
        sol2(876) = "8,="

        ' --- nazwy: aspekty 9 ---
        sol2(877) = "9[0"
        sol2(879) = "9[Asc"
        sol2(880) = "9[MC"
        sol2(881) = "9[="

        sol2(882) = "9]0"
        sol2(884) = "9]Asc"
        sol2(885) = "9]MC"
        sol2(886) = "9]="

        sol2(887) = "9;0"
        sol2(889) = "9;Asc"
        sol2(890) = "9;MC"
        sol2(891) = "9;="

        sol2(892) = "9'0"
        sol2(894) = "9'Asc"
        sol2(895) = "9'MC"
        sol2(896) = "9'="

        sol2(897) = "9/0"
        sol2(899) = "9/Asc"
        sol2(900) = "9/MC"
        sol2(901) = "9/="

        sol2(902) = "9,0"
        sol2(904) = "9,Asc"
        sol2(905) = "9,MC"
        sol2(906) = "9,="

        ' --- nazwy: aspekty 10 ---
        sol2(908) = "0[Asc"
        sol2(909) = "0[MC"
        sol2(910) = "0[="
        sol2(912) = "0]Asc"
        sol2(913) = "0]MC"
        sol2(914) = "0]="
        sol2(916) = "0;Asc"
        sol2(917) = "0;MC"
        sol2(918) = "0;="
        sol2(920) = "0'Asc"
        sol2(921) = "0'MC"
        sol2(922) = "0'="

        sol2(924) = "0/Asc"
        sol2(925) = "0/MC"
        sol2(926) = "0/="
        sol2(928) = "0,Asc"
        sol2(929) = "0,MC"
        sol2(930) = "0,="

        ' --- nazwy: aspekty Asc, MC ---
        sol2(950) = "Asc[="
        sol2(952) = "Asc]="

        sol2(954) = "Asc;="
        sol2(956) = "Asc'="
        sol2(958) = "Asc/="
        sol2(960) = "Asc,="
        sol2(961) = "MC[="
        sol2(962) = "MC]="
        sol2(963) = "MC;="
        sol2(964) = "MC'="
        sol2(965) = "MC/="
        sol2(966) = "MC,="

    End Sub

    ''' <summary>
    ''' Wyszukuje i przepisuje do zmiennych opisy zaprogramowane w spisach sol
    ''' </summary>
    Sub opissol()
        ' Rebuilds the description records from the positions s1 and the cusps xx1. Sign records
        ' come first, then house records, then aspect records, and each carries keys that match
        ' one sol row. Arrays indexed by point run 1..15.
        Dim znak(15) As Double, akt(15) As Double, a As Integer, kpl As Integer, odl(15) As Double, ha(15) As Integer, aspekt(15, 15) As Double
        Dim as1(15) As Double

        ' Each call starts a fresh list. Later loops and interpretujsolar read only up to
        ' ileOpisow, so older entries past the new count are ignored.
        ileOpisow = 0
        For a = 1 To 15

            ha(a) = 0
            znak(a) = 0
            akt(a) = 0
            ' Points 6 and 12 are skipped, as are positions of 1000 or more.
            If a <> 6 And a <> 12 And s1(a) < 1000 Then
                ' --- planety ---
                znak(a) = Int(s1(a) / 30) + 1
                x1 = s1(a) - 30 * (znak(a) - 1)
                pax = 0


                ' And binds tighter than Or, so the condition is: bezdom1 is "t" and either point
                ' 2 lies outside degrees 7..23 of its sign, or the point is 13 or 14. A zero sign
                ' suppresses the sign record below.
                If bezdom1 = "t" And (a = 2 And (x1 < 7 Or x1 > 23) Or a = 13 Or a = 14) Then
                    znak(a) = 0
                End If


                ' --- dom planety ---
                If bezdom1 <> "t" And a <> 13 And a <> 14 Then
                    ' Default house, also used when the cusp scan below finds no boundary.
                    akt(a) = 1
                    ' Angle from the first cusp to the point, wrapped into 0..360. For example, s1
                    ' = 10 and xx1(1) = 350 give -340 − 360 × Int(-0.94) = -340 + 360 = 20.
                    as1(a) = s1(a) - xx1(1) - 360 * Int((s1(a) - xx1(1)) / 360)

                    For b As Byte = 1 To 12

                        ' (b = 12) is -1, so for b = 12 the width runs from cusp 12 back to cusp
                        ' 1, closing the circle. The wrap keeps widths positive across 0°: cusps
                        ' at 330 and 10 give -320, which becomes 40.
                        odl(b) = xx1(b + 1 + 12 * (b = 12)) - xx1(b)
                        odl(b) = odl(b) - 360 * Int(odl(b) / 360)
                        ' After step b, pax equals the widths of houses 1..b-1 plus (1 − kondom) ×
                        ' odl(b). With kondom 0 this is the next cusp: equal 30° houses give 30,
                        ' 60, ..., so as1 = 45 falls in house 2. A nonzero kondom pulls each
                        ' boundary back by kondom × odl(b), so the end of a house counts as the
                        ' next one. For b = 1 the (b > 1) factor is 0 and the index evaluates to
                        ' 1.
                        pax = pax + (1 - kondom) * odl(b) - (b > 1) * odl(b - 1 - (b = 1)) * kondom

                        If as1(a) < pax Then
                            akt(a) = b
                            Exit For
                        End If

                    Next b
                    ' Reached only when no boundary exceeded as1. A point past the last
                    ' (pulled-back) boundary of house 12 is counted in house 1.
                    If as1(a) >= pax Then akt(a) = 1
                End If


                ' Sign record: type 1, point, sign number, partner 0.
                If znak(a) > 0 Then
                    ileOpisow += 1
                    opis1(ileOpisow) = 1
                    opis3(ileOpisow) = a
                    opis4(ileOpisow) = znak(a)
                    opis5(ileOpisow) = 0
                End If
            End If

        Next a

        ' --- domy ---
        If bezdom1 <> "t" Then
            For a = 1 To 15
                ' House records skip points 13 and 14 as well as 6 and 12. They run only when
                ' bezdom1 is not "t", the same condition under which akt was computed above.
                If a <> 6 And a <> 12 And a <> 13 And a <> 14 And s1(a) < 1000 Then



                    ileOpisow += 1
                    opis1(ileOpisow) = 2
                    ' Every planet, including planet 15, keeps its own number.
                    opis3(ileOpisow) = a
                    ' akt(a) comes from the cusp scan in the first loop.
                    opis4(ileOpisow) = akt(a)
                    opis5(ileOpisow) = 0

                End If
            Next a
        End If

        ' ---aspekty ---
        For a = 1 To 15
            ' Aspects are skipped for points 6 and 12, for a position equal to 1000, and, when
            ' bezdom1 is "t", for points 2, 13 and 14.
            If a <> 6 And a <> 12 And s1(a) <> 1000 And Not (bezdom1 = "t" And (a = 2 Or a = 13 Or a = 14)) Then
                For kpl = 1 To 7
                    ' Aspect angles are 0, 30, ..., 180 for kinds 1..7. Because the table has no
                    ' kind-2 rows, a 30° match makes a record that finds no row and gets no
                    ' description.
                    dasp = 30 * (kpl - 1)
                    ' Starting at a + 1 visits each pair once with the lower number first, the
                    ' same order as sol3/sol5. For a = 15 the range is empty.
                    For b As Byte = a + 1 To 15
                        If b <> 6 And b <> 12 And sA(b) <> 1000 And Not (bezdom1 = "t" And (b = 2 Or b = 13 Or b = 14)) Then


                            aspekt(a, b) = Math.Abs(s1(a) - s1(b))
                            ' Folds the separation into 0..180. For example, 350 and 10 give 340,
                            ' which becomes 20.
                            If aspekt(a, b) > 180 Then aspekt(a, b) = 360 - aspekt(a, b)


                            ' Strict window around the exact angle. For example, angle 90 with an
                            ' orb of 8 accepts 82 < x < 98. If orbs overlap, one pair can produce
                            ' records for several kinds.
                            If aspekt(a, b) > dasp - zasp(0, a, b, kpl) And aspekt(a, b) < dasp + zasp(0, a, b, kpl) Then

                                ileOpisow += 1
                                opis1(ileOpisow) = 3
                                opis3(ileOpisow) = a
                                opis4(ileOpisow) = kpl
                                opis5(ileOpisow) = b
                            End If


                        End If

                    Next b

                Next kpl
            End If
        Next a

        ' --- sortowanie planetarne ---
        If sortmode = 1 Or sortmode = 3 Or sortmode = 5 Then

            ' Planetary order: opis2 lists record indices grouped by point 1..15, keeping build
            ' order inside a group. Aspect records go under their lower-numbered point. Every
            ' record's opis3 lies in 1..15, so ileSortowan ends equal to ileOpisow. For other sort
            ' modes opis2 is not rebuilt here.
            ileSortowan = 0
            For a = 1 To 15
                For b As Short = 1 To ileOpisow

                    If opis3(b) = a Then
                        ileSortowan += 1
                        opis2(ileSortowan) = b
                    End If

                Next b
            Next a
        End If

    End Sub

    ''' <summary>
    ''' Sets the heading to row ai's name and spisRPT to the description file for the row's type.
    ''' The file extension is chosen from the sex setting.
    ''' </summary>
    Sub nagloweksolar(ByVal ai As Short)
        naglowek = sol2(ai)

        ' After SpisSolariusz every row 1..966 has type 1, 2 or 3, so one case always sets the
        ' base path.
        Select Case sol1(ai)
            Case 1
                spisRPT = Application.StartupPath & "\interpre\zodiak"
            Case 2
                spisRPT = Application.StartupPath & "\interpre\domy"

            Case 3
                spisRPT = Application.StartupPath & "\interpre\aspekty"

        End Select

        ' Both options are re-enabled first, so an option disabled by an earlier call comes back.
        ' Each branch below then disables the other option.
        frmEdytor.optKobieta.Enabled = True
        frmEdytor.optMezczyzna.Enabled = True
        If horoskop = "solariusz" Then
            ' LCase lets "K" count as "k". Any other text, including an empty box, selects ".sol".
            If LCase(frmDane.txtPlec.Text) = "k" Then
                spisRPT += ".sok"
                frmEdytor.optKobieta.Checked = True
                frmEdytor.optMezczyzna.Enabled = False
            Else
                spisRPT += ".sol"
                frmEdytor.optMezczyzna.Checked = True
                frmEdytor.optKobieta.Enabled = False
            End If
        Else
            ' For other horoscope types, the option already checked in the editor decides the
            ' file.
            If frmEdytor.optKobieta.Checked = True Then
                spisRPT += ".sok"
                frmEdytor.optMezczyzna.Enabled = False
            Else
                spisRPT += ".sol"
                frmEdytor.optKobieta.Enabled = False
            End If

        End If

    End Sub

    Sub interpretujsolar()
        Dim sp As String, a, z As Short
        ' Any runtime error, including a failed file open, jumps to l0 and błąd.
        On Error GoTo l0

        CurrentFileName = ""
        pisznaglowek = 0
        frmEdytor.Show()
        ' Modes 0, 2 and 4 use build order. Any other mode reads opis2, which opissol fills only
        ' for modes 1, 3 and 5.
        If sortmode = 0 Or sortmode = 2 Or sortmode = 4 Then
            linia1 = "  sortowany tematycznie"
        Else
            linia1 = "  sortowany planetarnie"
        End If
        ' Header: name, title, ysol, sort label, then databiez and mt on their own lines.
        linia1 = Space(23) & osobaA1 & "   S O L A R I U S Z  " & ysol.ToString & linia1 & vbNewLine & vbNewLine & vbNewLine
        linia1 += databiez & vbNewLine & mt & vbNewLine
        sp = ""
        frmEdytor.Show()
        ' spisnum > 0 means a file is still open from an earlier run, so it is closed before a new
        ' number is taken.
        If spisnum > 0 Then
            FileClose(spisnum)
        End If
        ' Only the number is reserved here. The file itself is opened inside the loop once its
        ' path is known.
        spisnum = FreeFile()

        For a = 1 To ileOpisow

            If sortmode = 0 Or sortmode = 2 Or sortmode = 4 Then
                ' al is the record index used by the comparisons below.
                al = a
            Else
                al = opis2(a)
            End If


            If al < 3 Then frmEdytor.RichTextBox1.Text = linia1
            ' Linear scan for the first row whose four keys all equal the record's keys. A record
            ' with no matching row, such as kind 2, is passed over.
            For z = 1 To 966

                If opis1(al) = sol1(z) Then
                    If opis3(al) = sol3(z) Then
                        If opis4(al) = sol4(z) Then
                            If opis5(al) = sol5(z) Then
                                nagloweksolar(z)
                                ' An unnamed row ends the scan without touching the open file.
                                If naglowek = "" Then Exit For
                                ' sp holds the path of the file already open, so the file is
                                ' reopened only when the row type changes. Thematic order keeps
                                ' same-type records together. Planetary order mixes types and
                                ' switches files more often.
                                If sp <> spisRPT Then
                                    FileClose(spisnum)
                                    FileOpen(spisnum, spisRPT, OpenMode.Input)
                                End If
                                wyszukajOpis()
                                sp = spisRPT
                                Exit For
                            End If
                        End If
                    End If
                End If

            Next z

        Next a

        ' Storing False puts 0 in spisnum, which the spisnum > 0 checks read as "no file open".
        FileClose(spisnum)
        spisnum = False
        ' Shows the final linia1 in the editor.
        frmEdytor.RichTextBox1.Text = linia1

        On Error GoTo l0
        Exit Sub
l0:
        błąd()
    End Sub

    Sub solarnySpis()
        Dim z As Short
        ' The list is filled only while the combo box shows "spis solarny".
        frmEdytor.cboSolar.Visible = True
        If frmEdytor.cboSolar.Text = "spis solarny" Then

            For z = 1 To 966
                ' Needs SpisSolariusz first: in VB a Nothing string compares equal to "", so an
                ' unfilled table adds nothing.
                If sol2(z) <> "" Then frmEdytor.cboSolar.Items.Add(sol2(z))
            Next z

        End If
    End Sub


    ''' <summary>
    ''' Writes the description for the single row whose name is selected in the combo box.
    ''' </summary>
    Sub cbsolar()
        Dim z As Short
        On Error GoTo l0

        ' With korekta equal to 1, earlier output is cleared, so the text shows only this
        ' description.
        If korekta = 1 Then
            linia1 = ""
            frmEdytor.RichTextBox1.Text = ""
        End If
        ' pisznaglowek is 1 only during this single lookup. interpretujsolar sets it to 0.
        pisznaglowek = 1

        For z = 1 To 966
            ' Uses the first row whose name equals the combo text. If no row matches, no file is
            ' opened and the box just shows linia1.
            If frmEdytor.cboSolar.Text = sol2(z) Then

                nagloweksolar(z)

                ' Closes any file left open before taking a new number.
                If spisnum > 0 Then
                    FileClose(spisnum)
                End If
                spisnum = FreeFile()
                FileOpen(spisnum, spisRPT, OpenMode.Input)

                wyszukajOpis()

                FileClose(spisnum)
                ' Stores 0 so that later spisnum > 0 checks treat the file as closed.
                spisnum = False
                Exit For
            End If
        Next z
        frmEdytor.RichTextBox1.Text = linia1

        pisznaglowek = 0

        Exit Sub
l0:
        błąd()
    End Sub

End Module
