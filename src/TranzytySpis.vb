''' <summary>
''' Builds a fixed table of 1455 transit entries and uses it to turn transit records into
''' interpretation text in frmEdytor. SpisTranzyty must run first, because every other method only
''' looks up index numbers in its five parallel arrays. Each index pairs a kind (house or aspect), a
''' transiting point, a house or aspect code, a natal point and a label. opistra compares transiting
''' positions s with cusps xA and natal positions sA, then either fills the opis arrays or prints
''' lines to FileNum. interpretujTranStat walks those opis records, and interpretujTranzyty reads
''' records from Opis.tra, optionally sorting and merging them through Plan.tra; both let
''' naglowekTranzytowy pick the label and description file for the matching index and append that
''' entry's text to linia1.
''' </summary>
Module TranzytySpis
    ''' <summary>
    ''' Kind of each entry: 2 for a house placement, 3 for an aspect. naglowekTranzytowy uses it to
    ''' choose between the domy and aspekty description files, and lookups compare it with opis1 or
    ''' with the converted DOMY/ASPEKTY tag. Index 0 is never filled, and every loop in the module
    ''' starts at 1.
    ''' </summary>
    Dim tran1(1455) As Byte
    ''' <summary>
    ''' Label of each entry. It is both the text listed in cboTranzyty and the header that must
    ''' equal a decoded header line in the description file before that entry's text is copied.
    ''' </summary>
    Dim tran2(1455) As String
    ''' <summary>
    ''' Transiting point of each entry. It holds 1 to 12 and 15 to 17 but never 13 or 14, so a
    ''' record whose transiting point is 13 or 14 matches no entry.
    ''' </summary>
    Dim tran3(1455) As Byte
    ''' <summary>
    ''' House number 1 to 12 for house entries, or aspect code 1, 3, 4, 5 or 7 for aspect entries.
    ''' These codes are the ik values opistra uses, whose angle is 30 * (ik - 1).
    ''' </summary>
    Dim tran4(1455) As Byte
    ''' <summary>
    ''' Natal point 1 to 17 for aspect entries. House entries keep the default 0, which is what
    ''' opistra stores in opis5 for a house record.
    ''' </summary>
    Dim tran5(1455) As Byte
    ''' <summary>
    ''' Fills the five tables. Indices 1 to 180 are 15 transiting points times 12 houses; 181 to
    ''' 1455 are 15 transiting points times 5 aspects times 17 natal points. Within each region the
    ''' transiting point changes slowest. Every loop advances ak or al in exactly this order, so
    ''' reordering a loop would pair labels with the wrong codes.
    ''' </summary>
    Sub SpisTranzyty()
        ' The kind boundary at index 180 is the same one the tran3, tran4 and tran5 loops and the
        ' label blocks rely on.
        For i As Short = 1 To 180
            tran1(i) = 2
        Next i
        For i As Short = 181 To 1455
            tran1(i) = 3
        Next i
        ak = 0
        ' VB turns True into -1, so i - 2 * (i > 12) is i for 1 to 12 and i + 2 for 13 to 15. For
        ' example, i = 13 gives 13 - 2 * (-1) = 15. Each value is written 12 times, once per
        ' house.
        For i As Byte = 1 To 15
            For j As Byte = 1 To 12
                ' fizyczny indeks tablicy zasp dla kolejnych tranzytów
                ak += 1 : tran3(ak) = i - 2 * (i > 12)
            Next j
        Next i
        ' Aspect region: block i covers indices 181 + 85 * i to 265 + 85 * i. The expression i + 1
        ' - 2 * (i > 11) gives i + 1 up to 12, then i + 3. So i = 12 covers 1201 to 1285 with
        ' transiting point 15, the same value as house block 13.
        For i As Byte = 0 To 14
            For j As Byte = 1 To 85
                ' planety wg. nazwy planet np.0 (słońce) do 14 Ceres -> t. zasp
                al = 180 + j + i * 85 : tran3(al) = i + 1 - 2 * (i > 11)
            Next j
        Next i
        ' wpisanie indeksów numeru dom/planeta w tranzycie
        ak = 0
        ' House numbers for indices 1 to 180. ak restarts at 0 and j cycles 1 to 12 inside each of
        ' the 15 transiting blocks, so index 26 gets house 2.
        For i As Byte = 1 To 15
            For j As Byte = 1 To 12
                ak += 1 : tran4(ak) = j
            Next j
        Next i
        ' Aspect codes continue from ak = 180. With True as -1, j - (j > 1) - (j = 5) maps j =
        ' 1..5 to 1, 3, 4, 5, 7. Under opistra's 30 * (ik - 1) these are the angles 0, 60, 90, 120
        ' and 180.
        For i As Byte = 1 To 15
            For j As Byte = 1 To 5
                ' The innermost loop runs over the 17 natal points, so each aspect code repeats 17
                ' times and ak ends at 180 + 15 * 5 * 17 = 1455.
                For k As Byte = 1 To 17
                    ak += 1 : tran4(ak) = j - (j > 1) - (j = 5)
                Next k
            Next j
        Next i
        ' Natal point numbers for the aspect region only: 75 blocks (15 transiting points times 5
        ' aspects) of 1 to 17, ending at 180 + 75 * 17 = 1455.
        ak = 180
        For i As Byte = 1 To 75
            For j As Byte = 1 To 17
                ak += 1 : tran5(ak) = j
            Next j
        Next i

        ' wpisanie tła tranzytowego (oznaczeń)
        ak = 0
        ' House labels: index n is transiting block (n - 1) \ 12 + 1 and house (n - 1) Mod 12 + 1.
        ' So index 26 is block 3, house 2, which matches its label and the codes written above.
        tran2(1) = "t1 w I" : tran2(2) = "t1 w II" : tran2(3) = "t1 w III"
        tran2(4) = "t1 w IV" : tran2(5) = "t1 w V" : tran2(6) = "t1 w VI"
        tran2(7) = "t1 w VII" : tran2(8) = "t1 w VIII" : tran2(9) = "t1 w IX"
        tran2(10) = "t1 w X" : tran2(11) = "t1 w XI" : tran2(12) = "t1 w XII"

        tran2(13) = "t2 w I" : tran2(14) = "t2 w II" : tran2(15) = "t2 w III"
        tran2(16) = "t2 w IV" : tran2(17) = "t2 w V" : tran2(18) = "t2 w VI"
        tran2(19) = "t2 w VII" : tran2(20) = "t2 w VIII" : tran2(21) = "t2 w IX"
        tran2(22) = "t2 w X" : tran2(23) = "t2 w XI" : tran2(24) = "t2 w XII"

        tran2(25) = "t3 w I" : tran2(26) = "t3 w II" : tran2(27) = "t3 w III"
        tran2(28) = "t3 w IV" : tran2(29) = "t3 w V" : tran2(30) = "t3 w VI"
        tran2(31) = "t3 w VII" : tran2(32) = "t3 w VIII" : tran2(33) = "t3 w IX"
        tran2(34) = "t3 w X" : tran2(35) = "t3 w XI" : tran2(36) = "t3 w XII"

        tran2(37) = "t4 w I" : tran2(38) = "t4 w II" : tran2(39) = "t4 w III"
        tran2(40) = "t4 w IV" : tran2(41) = "t4 w V" : tran2(42) = "t4 w VI"
        tran2(43) = "t4 w VII" : tran2(44) = "t4 w VIII" : tran2(45) = "t4 w IX"
        tran2(46) = "t4 w X" : tran2(47) = "t4 w XI" : tran2(48) = "t4 w XII"

        tran2(49) = "t5 w I" : tran2(50) = "t5 w II" : tran2(51) = "t5 w III"
        tran2(52) = "t5 w IV" : tran2(53) = "t5 w V" : tran2(54) = "t5 w VI"
        tran2(55) = "t5 w VII" : tran2(56) = "t5 w VIII" : tran2(57) = "t5 w IX"
        tran2(58) = "t5 w X" : tran2(59) = "t5 w XI" : tran2(60) = "t5 w XII"

        tran2(61) = "t} w I" : tran2(62) = "t} w II" : tran2(63) = "t} w III"
        tran2(64) = "t} w IV" : tran2(65) = "t} w V" : tran2(66) = "t} w VI"
        tran2(67) = "t} w VII" : tran2(68) = "t} w VIII" : tran2(69) = "t} w IX"
        tran2(70) = "t} w X" : tran2(71) = "t} w XI" : tran2(72) = "t} w XII"

        tran2(73) = "t6 w I" : tran2(74) = "t6 w II" : tran2(75) = "t6 w III"
        tran2(76) = "t6 w IV" : tran2(77) = "t6 w V" : tran2(78) = "t6 w VI"
        tran2(79) = "t6 w VII" : tran2(80) = "t6 w VIII" : tran2(81) = "t6 w IX"
        tran2(82) = "t6 w X" : tran2(83) = "t6 w XI" : tran2(84) = "t6 w XII"

        tran2(85) = "t7 w I" : tran2(86) = "t7 w II" : tran2(87) = "t7 w III"
        tran2(88) = "t7 w IV" : tran2(89) = "t7 w V" : tran2(90) = "t7 w VI"
        tran2(91) = "t7 w VII" : tran2(92) = "t7 w VIII" : tran2(93) = "t7 w IX"
        tran2(94) = "t7 w X" : tran2(95) = "t7 w XI" : tran2(96) = "t7 w XII"

        tran2(97) = "t8 w I" : tran2(98) = "t8 w II" : tran2(99) = "t8 w III"
        tran2(100) = "t8 w IV" : tran2(101) = "t8 w V" : tran2(102) = "t8 w VI"
        tran2(103) = "t8 w VII" : tran2(104) = "t8 w VIII" : tran2(105) = "t8 w IX"
        tran2(106) = "t8 w X" : tran2(107) = "t8 w XI" : tran2(108) = "t8 w XII"

        tran2(109) = "t9 w I" : tran2(110) = "t9 w II" : tran2(111) = "t9 w III"
        tran2(112) = "t9 w IV" : tran2(113) = "t9 w V" : tran2(114) = "t9 w VI"
        tran2(115) = "t9 w VII" : tran2(116) = "t9 w VIII" : tran2(117) = "t9 w IX"
        tran2(118) = "t9 w X" : tran2(119) = "t9 w XI" : tran2(120) = "t9 w XII"

        tran2(121) = "t0 w I" : tran2(122) = "t0 w II" : tran2(123) = "t0 w III"
        tran2(124) = "t0 w IV" : tran2(125) = "t0 w V" : tran2(126) = "t0 w VI"
        tran2(127) = "t0 w VII" : tran2(128) = "t0 w VIII" : tran2(129) = "t0 w IX"
        tran2(130) = "t0 w X" : tran2(131) = "t0 w XI" : tran2(132) = "t0 w XII"

        tran2(133) = "t~ w I" : tran2(134) = "t~ w II" : tran2(135) = "t~ w III"
        tran2(136) = "t~ w IV" : tran2(137) = "t~ w V" : tran2(138) = "t~ w VI"
        tran2(139) = "t~ w VII" : tran2(140) = "t~ w VIII" : tran2(141) = "t~ w IX"
        tran2(142) = "t~ w X" : tran2(143) = "t~ w XI" : tran2(144) = "t~ w XII"

        tran2(145) = "t= w I" : tran2(146) = "t= w II" : tran2(147) = "t= w III"
        tran2(148) = "t= w IV" : tran2(149) = "t= w V" : tran2(150) = "t= w VI"
        tran2(151) = "t= w VII" : tran2(152) = "t= w VIII" : tran2(153) = "t= w IX"
        tran2(154) = "t= w X" : tran2(155) = "t= w XI" : tran2(156) = "t= w XII"

        tran2(157) = "t` w I" : tran2(158) = "t` w II" : tran2(159) = "t` w III"
        tran2(160) = "t` w IV" : tran2(161) = "t` w V" : tran2(162) = "t` w VI"
        tran2(163) = "t` w VII" : tran2(164) = "t` w VIII" : tran2(165) = "t` w IX"
        tran2(166) = "t` w X" : tran2(167) = "t` w XI" : tran2(168) = "t` w XII"

        tran2(169) = "t{ w I" : tran2(170) = "t{ w II" : tran2(171) = "t{ w III"
        tran2(172) = "t{ w IV" : tran2(173) = "t{ w V" : tran2(174) = "t{ w VI"
        tran2(175) = "t{ w VII" : tran2(176) = "t{ w VIII" : tran2(177) = "t{ w IX"
        tran2(178) = "t{ w X" : tran2(179) = "t{ w XI" : tran2(180) = "t{ w XII"

        ' Aspect labels: index 181 + 85 * (b - 1) + 17 * (a - 1) + (p - 1) is transiting block b,
        ' aspect position a and natal point p. For example, 227 is 46 past 181. That gives a = 46
        ' \ 17 + 1 = 3 (code 4) and p = 46 Mod 17 + 1 = 13, the Asc label.
        tran2(181) = "t1[1" : tran2(182) = "t1[2" : tran2(183) = "t1[3"
        tran2(184) = "t1[4" : tran2(185) = "t1[5" : tran2(186) = "t1[}"
        tran2(187) = "t1[6" : tran2(188) = "t1[7" : tran2(189) = "t1[8"
        tran2(190) = "t1[9" : tran2(191) = "t1[0" : tran2(192) = "t1[~"
        ' In each aspect group the Asc and MC labels sit at natal points 13 and 14. These are two
        ' of the three natal indices (2, 13, 14) that opistra skips when bezdomA is "t".
        tran2(193) = "t1[Asc" : tran2(194) = "t1[MC" : tran2(195) = "t1[="
        tran2(196) = "t1[`" : tran2(197) = "t1[{" : tran2(198) = "t1]1"
        tran2(199) = "t1]2" : tran2(200) = "t1]3" : tran2(201) = "t1]4"
        tran2(202) = "t1]5" : tran2(203) = "t1]}" : tran2(204) = "t1]6"
        tran2(205) = "t1]7" : tran2(206) = "t1]8" : tran2(207) = "t1]9"
        tran2(208) = "t1]0" : tran2(209) = "t1]~" : tran2(210) = "t1]Asc"
        tran2(211) = "t1]MC" : tran2(212) = "t1]=" : tran2(213) = "t1]`"
        tran2(214) = "t1]{" : tran2(215) = "t1;1" : tran2(216) = "t1;2"
        tran2(217) = "t1;3" : tran2(218) = "t1;4" : tran2(219) = "t1;5"
        tran2(220) = "t1;}" : tran2(221) = "t1;6" : tran2(222) = "t1;7"
        tran2(223) = "t1;8" : tran2(224) = "t1;9" : tran2(225) = "t1;0"
        tran2(226) = "t1;~" : tran2(227) = "t1;Asc" : tran2(228) = "t1;MC"
        tran2(229) = "t1;=" : tran2(230) = "t1;`" : tran2(231) = "t1;{"
        tran2(232) = "t1'1" : tran2(233) = "t1'2" : tran2(234) = "t1'3"
        tran2(235) = "t1'4" : tran2(236) = "t1'5" : tran2(237) = "t1'}"
        ' House block 13 starts here; its entries carry transiting point 15 in tran3, not 13.
        tran2(238) = "t1'6" : tran2(239) = "t1'7" : tran2(240) = "t1'8"
        tran2(241) = "t1'9" : tran2(242) = "t1'0" : tran2(243) = "t1'~"
        tran2(244) = "t1'Asc" : tran2(245) = "t1'MC" : tran2(246) = "t1'="
        tran2(247) = "t1'`" : tran2(248) = "t1'{" : tran2(249) = "t1,1"
        tran2(250) = "t1,2" : tran2(251) = "t1,3" : tran2(252) = "t1,4"
        tran2(253) = "t1,5" : tran2(254) = "t1,}" : tran2(255) = "t1,6"
        tran2(256) = "t1,7" : tran2(257) = "t1,8" : tran2(258) = "t1,9"
        tran2(259) = "t1,0" : tran2(260) = "t1,~" : tran2(261) = "t1,Asc"
        tran2(262) = "t1,MC" : tran2(263) = "t1,=" : tran2(264) = "t1,`"
        tran2(265) = "t1,{"

        ' The second transiting block starts at 181 + 85 = 266, and every block repeats the same
        ' 85-label pattern.
        tran2(266) = "t2[1" : tran2(267) = "t2[2" : tran2(268) = "t2[3"
        tran2(269) = "t2[4" : tran2(270) = "t2[5" : tran2(271) = "t2[}"
        tran2(272) = "t2[6" : tran2(273) = "t2[7" : tran2(274) = "t2[8"
        tran2(275) = "t2[9" : tran2(276) = "t2[0" : tran2(277) = "t2[~"
        tran2(278) = "t2[Asc" : tran2(279) = "t2[MC" : tran2(280) = "t2[="
        tran2(281) = "t2[`" : tran2(282) = "t2[{" : tran2(283) = "t2]1"
        tran2(284) = "t2]2" : tran2(285) = "t2]3" : tran2(286) = "t2]4"
        tran2(287) = "t2]5" : tran2(288) = "t2]}" : tran2(289) = "t2]6"
        tran2(290) = "t2]7" : tran2(291) = "t2]8" : tran2(292) = "t2]9"
        tran2(293) = "t2]0" : tran2(294) = "t2]~" : tran2(295) = "t2]Asc"
        tran2(296) = "t2]MC" : tran2(297) = "t2]=" : tran2(298) = "t2]`"
        tran2(299) = "t2]{" : tran2(300) = "t2;1" : tran2(301) = "t2;2"
        tran2(302) = "t2;3" : tran2(303) = "t2;4" : tran2(304) = "t2;5"
        tran2(305) = "t2;}" : tran2(306) = "t2;6" : tran2(307) = "t2;7"
        tran2(308) = "t2;8" : tran2(309) = "t2;9" : tran2(310) = "t2;0"
        tran2(311) = "t2;~" : tran2(312) = "t2;Asc" : tran2(313) = "t2;MC"
        tran2(314) = "t2;=" : tran2(315) = "t2;`" : tran2(316) = "t2;{"
        tran2(317) = "t2'1" : tran2(318) = "t2'2" : tran2(319) = "t2'3"
        tran2(320) = "t2'4" : tran2(321) = "t2'5" : tran2(322) = "t2'}"
        tran2(323) = "t2'6" : tran2(324) = "t2'7" : tran2(325) = "t2'8"
        tran2(326) = "t2'9" : tran2(327) = "t2'0" : tran2(328) = "t2'~"
        tran2(329) = "t2'Asc" : tran2(330) = "t2'MC" : tran2(331) = "t2'="
        tran2(332) = "t2'`" : tran2(333) = "t2'{" : tran2(334) = "t2,1"
        tran2(335) = "t2,2" : tran2(336) = "t2,3" : tran2(337) = "t2,4"
        tran2(338) = "t2,5" : tran2(339) = "t2,}" : tran2(340) = "t2,6"
        tran2(341) = "t2,7" : tran2(342) = "t2,8" : tran2(343) = "t2,9"
        tran2(344) = "t2,0" : tran2(345) = "t2,~" : tran2(346) = "t2,Asc"
        tran2(347) = "t2,MC" : tran2(348) = "t2,=" : tran2(349) = "t2,`"
        tran2(350) = "t2,{"

        tran2(351) = "t3[1" : tran2(352) = "t3[2" : tran2(353) = "t3[3"
        tran2(354) = "t3[4" : tran2(355) = "t3[5" : tran2(356) = "t3[}"
        tran2(357) = "t3[6" : tran2(358) = "t3[7" : tran2(359) = "t3[8"
        tran2(360) = "t3[9" : tran2(361) = "t3[0" : tran2(362) = "t3[~"
        tran2(363) = "t3[Asc" : tran2(364) = "t3[MC" : tran2(365) = "t3[="
        tran2(366) = "t3[`" : tran2(367) = "t3[{" : tran2(368) = "t3]1"
        tran2(369) = "t3]2" : tran2(370) = "t3]3" : tran2(371) = "t3]4"
        tran2(372) = "t3]5" : tran2(373) = "t3]}" : tran2(374) = "t3]6"
        tran2(375) = "t3]7" : tran2(376) = "t3]8" : tran2(377) = "t3]9"
        tran2(378) = "t3]0" : tran2(379) = "t3]~" : tran2(380) = "t3]Asc"
        tran2(381) = "t3]MC" : tran2(382) = "t3]=" : tran2(383) = "t3]`"
        tran2(384) = "t3]{" : tran2(385) = "t3;1" : tran2(386) = "t3;2"
        tran2(387) = "t3;3" : tran2(388) = "t3;4" : tran2(389) = "t3;5"
        tran2(390) = "t3;}" : tran2(391) = "t3;6" : tran2(392) = "t3;7"
        tran2(393) = "t3;8" : tran2(394) = "t3;9" : tran2(395) = "t3;0"
        tran2(396) = "t3;~" : tran2(397) = "t3;Asc" : tran2(398) = "t3;MC"
        tran2(399) = "t3;=" : tran2(400) = "t3;`" : tran2(401) = "t3;{"
        tran2(402) = "t3'1" : tran2(403) = "t3'2" : tran2(404) = "t3'3"
        tran2(405) = "t3'4" : tran2(406) = "t3'5" : tran2(407) = "t3'}"
        tran2(408) = "t3'6" : tran2(409) = "t3'7" : tran2(410) = "t3'8"
        tran2(411) = "t3'9" : tran2(412) = "t3'0" : tran2(413) = "t3'~"
        tran2(414) = "t3'Asc" : tran2(415) = "t3'MC" : tran2(416) = "t3'="
        tran2(417) = "t3'`" : tran2(418) = "t3'{" : tran2(419) = "t3,1"
        tran2(420) = "t3,2" : tran2(421) = "t3,3" : tran2(422) = "t3,4"
        tran2(423) = "t3,5" : tran2(424) = "t3,}" : tran2(425) = "t3,6"
        tran2(426) = "t3,7" : tran2(427) = "t3,8" : tran2(428) = "t3,9"
        tran2(429) = "t3,0" : tran2(430) = "t3,~" : tran2(431) = "t3,Asc"
        tran2(432) = "t3,MC" : tran2(433) = "t3,=" : tran2(434) = "t3,`"
        tran2(435) = "t3,{"

        tran2(436) = "t4[1" : tran2(437) = "t4[2" : tran2(438) = "t4[3"
        tran2(439) = "t4[4" : tran2(440) = "t4[5" : tran2(441) = "t4[}"
        tran2(442) = "t4[6" : tran2(443) = "t4[7" : tran2(444) = "t4[8"
        tran2(445) = "t4[9" : tran2(446) = "t4[0" : tran2(447) = "t4[~"
        tran2(448) = "t4[Asc" : tran2(449) = "t4[MC" : tran2(450) = "t4[="
        tran2(451) = "t4[`" : tran2(452) = "t4[{" : tran2(453) = "t4]1"
        tran2(454) = "t4]2" : tran2(455) = "t4]3" : tran2(456) = "t4]4"
        tran2(457) = "t4]5" : tran2(458) = "t4]}" : tran2(459) = "t4]6"
        tran2(460) = "t4]7" : tran2(461) = "t4]8" : tran2(462) = "t4]9"
        tran2(463) = "t4]0" : tran2(464) = "t4]~" : tran2(465) = "t4]Asc"
        tran2(466) = "t4]MC" : tran2(467) = "t4]=" : tran2(468) = "t4]`"
        tran2(469) = "t4]{" : tran2(470) = "t4;1" : tran2(471) = "t4;2"
        tran2(472) = "t4;3" : tran2(473) = "t4;4" : tran2(474) = "t4;5"
        tran2(475) = "t4;}" : tran2(476) = "t4;6" : tran2(477) = "t4;7"
        tran2(478) = "t4;8" : tran2(479) = "t4;9" : tran2(480) = "t4;0"
        tran2(481) = "t4;~" : tran2(482) = "t4;Asc" : tran2(483) = "t4;MC"
        tran2(484) = "t4;=" : tran2(485) = "t4;`" : tran2(486) = "t4;{"
        tran2(487) = "t4'1" : tran2(488) = "t4'2" : tran2(489) = "t4'3"
        tran2(490) = "t4'4" : tran2(491) = "t4'5" : tran2(492) = "t4'}"
        tran2(493) = "t4'6" : tran2(494) = "t4'7" : tran2(495) = "t4'8"
        tran2(496) = "t4'9" : tran2(497) = "t4'0" : tran2(498) = "t4'~"
        tran2(499) = "t4'Asc" : tran2(500) = "t4'MC" : tran2(501) = "t4'="
        tran2(502) = "t4'`" : tran2(503) = "t4'{" : tran2(504) = "t4,1"
        tran2(505) = "t4,2" : tran2(506) = "t4,3" : tran2(507) = "t4,4"
        tran2(508) = "t4,5" : tran2(509) = "t4,}" : tran2(510) = "t4,6"
        tran2(511) = "t4,7" : tran2(512) = "t4,8" : tran2(513) = "t4,9"
        tran2(514) = "t4,0" : tran2(515) = "t4,~" : tran2(516) = "t4,Asc"
        tran2(517) = "t4,MC" : tran2(518) = "t4,=" : tran2(519) = "t4,`"
        tran2(520) = "t4,{"

        tran2(521) = "t5[1" : tran2(522) = "t5[2" : tran2(523) = "t5[3"
        tran2(524) = "t5[4" : tran2(525) = "t5[5" : tran2(526) = "t5[}"
        tran2(527) = "t5[6" : tran2(528) = "t5[7" : tran2(529) = "t5[8"
        tran2(530) = "t5[9" : tran2(531) = "t5[0" : tran2(532) = "t5[~"
        tran2(533) = "t5[Asc" : tran2(534) = "t5[MC" : tran2(535) = "t5[="
        tran2(536) = "t5[`" : tran2(537) = "t5[{" : tran2(538) = "t5]1"
        tran2(539) = "t5]2" : tran2(540) = "t5]3" : tran2(541) = "t5]4"
        tran2(542) = "t5]5" : tran2(543) = "t5]}" : tran2(544) = "t5]6"
        tran2(545) = "t5]7" : tran2(546) = "t5]8" : tran2(547) = "t5]9"
        tran2(548) = "t5]0" : tran2(549) = "t5]~" : tran2(550) = "t5]Asc"
        tran2(551) = "t5]MC" : tran2(552) = "t5]=" : tran2(553) = "t5]`"
        tran2(554) = "t5]{" : tran2(555) = "t5;1" : tran2(556) = "t5;2"
        tran2(557) = "t5;3" : tran2(558) = "t5;4" : tran2(559) = "t5;5"
        tran2(560) = "t5;}" : tran2(561) = "t5;6" : tran2(562) = "t5;7"
        tran2(563) = "t5;8" : tran2(564) = "t5;9" : tran2(565) = "t5;0"
        tran2(566) = "t5;~" : tran2(567) = "t5;Asc" : tran2(568) = "t5;MC"
        tran2(569) = "t5;=" : tran2(570) = "t5;`" : tran2(571) = "t5;{"
        tran2(572) = "t5'1" : tran2(573) = "t5'2" : tran2(574) = "t5'3"
        tran2(575) = "t5'4" : tran2(576) = "t5'5" : tran2(577) = "t5'}"
        tran2(578) = "t5'6" : tran2(579) = "t5'7" : tran2(580) = "t5'8"
        tran2(581) = "t5'9" : tran2(582) = "t5'0" : tran2(583) = "t5'~"
        tran2(584) = "t5'Asc" : tran2(585) = "t5'MC" : tran2(586) = "t5'="
        tran2(587) = "t5'`" : tran2(588) = "t5'{" : tran2(589) = "t5,1"
        tran2(590) = "t5,2" : tran2(591) = "t5,3" : tran2(592) = "t5,4"
        tran2(593) = "t5,5" : tran2(594) = "t5,}" : tran2(595) = "t5,6"
        tran2(596) = "t5,7" : tran2(597) = "t5,8" : tran2(598) = "t5,9"
        tran2(599) = "t5,0" : tran2(600) = "t5,~" : tran2(601) = "t5,Asc"
        tran2(602) = "t5,MC" : tran2(603) = "t5,=" : tran2(604) = "t5,`"
        tran2(605) = "t5,{"

        tran2(606) = "t}[1" : tran2(607) = "t}[2" : tran2(608) = "t}[3"
        tran2(609) = "t}[4" : tran2(610) = "t}[5" : tran2(611) = "t}[}"
        tran2(612) = "t}[6" : tran2(613) = "t}[7" : tran2(614) = "t}[8"
        tran2(615) = "t}[9" : tran2(616) = "t}[0" : tran2(617) = "t}[~"
        tran2(618) = "t}[Asc" : tran2(619) = "t}[MC" : tran2(620) = "t}[="
        tran2(621) = "t}[`" : tran2(622) = "t}[{" : tran2(623) = "t}]1"
        tran2(624) = "t}]2" : tran2(625) = "t}]3" : tran2(626) = "t}]4"
        tran2(627) = "t}]5" : tran2(628) = "t}]}" : tran2(629) = "t}]6"
        tran2(630) = "t}]7" : tran2(631) = "t}]8" : tran2(632) = "t}]9"
        tran2(633) = "t}]0" : tran2(634) = "t}]~" : tran2(635) = "t}]Asc"
        tran2(636) = "t}]MC" : tran2(637) = "t}]=" : tran2(638) = "t}]`"
        tran2(639) = "t}]{" : tran2(640) = "t};1" : tran2(641) = "t};2"
        tran2(642) = "t};3" : tran2(643) = "t};4" : tran2(644) = "t};5"
        tran2(645) = "t};}" : tran2(646) = "t};6" : tran2(647) = "t};7"
        tran2(648) = "t};8" : tran2(649) = "t};9" : tran2(650) = "t};0"
        tran2(651) = "t};~" : tran2(652) = "t};Asc" : tran2(653) = "t};MC"
        tran2(654) = "t};=" : tran2(655) = "t};`" : tran2(656) = "t};{"
        tran2(657) = "t}'1" : tran2(658) = "t}'2" : tran2(659) = "t}'3"
        tran2(660) = "t}'4" : tran2(661) = "t}'5" : tran2(662) = "t}'}"
        tran2(663) = "t}'6" : tran2(664) = "t}'7" : tran2(665) = "t}'8"
        tran2(666) = "t}'9" : tran2(667) = "t}'0" : tran2(668) = "t}'~"
        tran2(669) = "t}'Asc" : tran2(670) = "t}'MC" : tran2(671) = "t}'="
        tran2(672) = "t}'`" : tran2(673) = "t}'{" : tran2(674) = "t},1"
        tran2(675) = "t},2" : tran2(676) = "t},3" : tran2(677) = "t},4"
        tran2(678) = "t},5" : tran2(679) = "t},}" : tran2(680) = "t},6"
        tran2(681) = "t},7" : tran2(682) = "t},8" : tran2(683) = "t},9"
        tran2(684) = "t},0" : tran2(685) = "t},~" : tran2(686) = "t},Asc"
        tran2(687) = "t},MC" : tran2(688) = "t},=" : tran2(689) = "t},`"
        tran2(690) = "t},{"

        tran2(691) = "t6[1" : tran2(692) = "t6[2" : tran2(693) = "t6[3"
        tran2(694) = "t6[4" : tran2(695) = "t6[5" : tran2(696) = "t6[}"
        tran2(697) = "t6[6" : tran2(698) = "t6[7" : tran2(699) = "t6[8"
        tran2(700) = "t6[9" : tran2(701) = "t6[0" : tran2(702) = "t6[~"
        tran2(703) = "t6[Asc" : tran2(704) = "t6[MC" : tran2(705) = "t6[="
        tran2(706) = "t6[`" : tran2(707) = "t6[{" : tran2(708) = "t6]1"
        tran2(709) = "t6]2" : tran2(710) = "t6]3" : tran2(711) = "t6]4"
        tran2(712) = "t6]5" : tran2(713) = "t6]}" : tran2(714) = "t6]6"
        tran2(715) = "t6]7" : tran2(716) = "t6]8" : tran2(717) = "t6]9"
        tran2(718) = "t6]0" : tran2(719) = "t6]~" : tran2(720) = "t6]Asc"
        tran2(721) = "t6]MC" : tran2(722) = "t6]=" : tran2(723) = "t6]`"
        tran2(724) = "t6]{" : tran2(725) = "t6;1" : tran2(726) = "t6;2"
        tran2(727) = "t6;3" : tran2(728) = "t6;4" : tran2(729) = "t6;5"
        tran2(730) = "t6;}" : tran2(731) = "t6;6" : tran2(732) = "t6;7"
        tran2(733) = "t6;8" : tran2(734) = "t6;9" : tran2(735) = "t6;0"
        tran2(736) = "t6;~" : tran2(737) = "t6;Asc" : tran2(738) = "t6;MC"
        tran2(739) = "t6;=" : tran2(740) = "t6;`" : tran2(741) = "t6;{"
        tran2(742) = "t6'1" : tran2(743) = "t6'2" : tran2(744) = "t6'3"
        tran2(745) = "t6'4" : tran2(746) = "t6'5" : tran2(747) = "t6'}"
        tran2(748) = "t6'6" : tran2(749) = "t6'7" : tran2(750) = "t6'8"
        tran2(751) = "t6'9" : tran2(752) = "t6'0" : tran2(753) = "t6'~"
        tran2(754) = "t6'Asc" : tran2(755) = "t6'MC" : tran2(756) = "t6'="
        tran2(757) = "t6'`" : tran2(758) = "t6'{" : tran2(759) = "t6,1"
        tran2(760) = "t6,2" : tran2(761) = "t6,3" : tran2(762) = "t6,4"
        tran2(763) = "t6,5" : tran2(764) = "t6,}" : tran2(765) = "t6,6"
        tran2(766) = "t6,7" : tran2(767) = "t6,8" : tran2(768) = "t6,9"
        tran2(769) = "t6,0" : tran2(770) = "t6,~" : tran2(771) = "t6,Asc"
        tran2(772) = "t6,MC" : tran2(773) = "t6,=" : tran2(774) = "t6,`"
        tran2(775) = "t6,{"

        tran2(776) = "t7[1" : tran2(777) = "t7[2" : tran2(778) = "t7[3"
        tran2(779) = "t7[4" : tran2(780) = "t7[5" : tran2(781) = "t7[}"
        tran2(782) = "t7[6" : tran2(783) = "t7[7" : tran2(784) = "t7[8"
        tran2(785) = "t7[9" : tran2(786) = "t7[0" : tran2(787) = "t7[~"
        tran2(788) = "t7[Asc" : tran2(789) = "t7[MC" : tran2(790) = "t7[="
        tran2(791) = "t7[`" : tran2(792) = "t7[{" : tran2(793) = "t7]1"
        tran2(794) = "t7]2" : tran2(795) = "t7]3" : tran2(796) = "t7]4"
        tran2(797) = "t7]5" : tran2(798) = "t7]}" : tran2(799) = "t7]6"
        tran2(800) = "t7]7" : tran2(801) = "t7]8" : tran2(802) = "t7]9"
        tran2(803) = "t7]0" : tran2(804) = "t7]~" : tran2(805) = "t7]Asc"
        tran2(806) = "t7]MC" : tran2(807) = "t7]=" : tran2(808) = "t7]`"
        tran2(809) = "t7]{" : tran2(810) = "t7;1" : tran2(811) = "t7;2"
        tran2(812) = "t7;3" : tran2(813) = "t7;4" : tran2(814) = "t7;5"
        tran2(815) = "t7;}" : tran2(816) = "t7;6" : tran2(817) = "t7;7"
        tran2(818) = "t7;8" : tran2(819) = "t7;9" : tran2(820) = "t7;0"
        tran2(821) = "t7;~" : tran2(822) = "t7;Asc" : tran2(823) = "t7;MC"
        tran2(824) = "t7;=" : tran2(825) = "t7;`" : tran2(826) = "t7;{"
        tran2(827) = "t7'1" : tran2(828) = "t7'2" : tran2(829) = "t7'3"
        tran2(830) = "t7'4" : tran2(831) = "t7'5" : tran2(832) = "t7'}"
        tran2(833) = "t7'6" : tran2(834) = "t7'7" : tran2(835) = "t7'8"
        tran2(836) = "t7'9" : tran2(837) = "t7'0" : tran2(838) = "t7'~"
        tran2(839) = "t7'Asc" : tran2(840) = "t7'MC" : tran2(841) = "t7'="
        tran2(842) = "t7'`" : tran2(843) = "t7'{" : tran2(844) = "t7,1"
        tran2(845) = "t7,2" : tran2(846) = "t7,3" : tran2(847) = "t7,4"
        tran2(848) = "t7,5" : tran2(849) = "t7,}" : tran2(850) = "t7,6"
        tran2(851) = "t7,7" : tran2(852) = "t7,8" : tran2(853) = "t7,9"
        tran2(854) = "t7,0" : tran2(855) = "t7,~" : tran2(856) = "t7,Asc"
        tran2(857) = "t7,MC" : tran2(858) = "t7,=" : tran2(859) = "t7,`"
        tran2(860) = "t7,{"

        tran2(861) = "t8[1" : tran2(862) = "t8[2" : tran2(863) = "t8[3"
        tran2(864) = "t8[4" : tran2(865) = "t8[5" : tran2(866) = "t8[}"
        tran2(867) = "t8[6" : tran2(868) = "t8[7" : tran2(869) = "t8[8"
        tran2(870) = "t8[9" : tran2(871) = "t8[0" : tran2(872) = "t8[~"
        tran2(873) = "t8[Asc" : tran2(874) = "t8[MC" : tran2(875) = "t8[="
        tran2(876) = "t8[`" : tran2(877) = "t8[{" : tran2(878) = "t8]1"
        tran2(879) = "t8]2" : tran2(880) = "t8]3" : tran2(881) = "t8]4"
        tran2(882) = "t8]5" : tran2(883) = "t8]}" : tran2(884) = "t8]6"
        tran2(885) = "t8]7" : tran2(886) = "t8]8" : tran2(887) = "t8]9"
        tran2(888) = "t8]0" : tran2(889) = "t8]~" : tran2(890) = "t8]Asc"
        tran2(891) = "t8]MC" : tran2(892) = "t8]=" : tran2(893) = "t8]`"
        tran2(894) = "t8]{" : tran2(895) = "t8;1" : tran2(896) = "t8;2"
        tran2(897) = "t8;3" : tran2(898) = "t8;4" : tran2(899) = "t8;5"
        tran2(900) = "t8;}" : tran2(901) = "t8;6" : tran2(902) = "t8;7"
        tran2(903) = "t8;8" : tran2(904) = "t8;9" : tran2(905) = "t8;0"
        tran2(906) = "t8;~" : tran2(907) = "t8;Asc" : tran2(908) = "t8;MC"
        tran2(909) = "t8;=" : tran2(910) = "t8;`" : tran2(911) = "t8;{"
        tran2(912) = "t8'1" : tran2(913) = "t8'2" : tran2(914) = "t8'3"
        tran2(915) = "t8'4" : tran2(916) = "t8'5" : tran2(917) = "t8'}"
        tran2(918) = "t8'6" : tran2(919) = "t8'7" : tran2(920) = "t8'8"
        tran2(921) = "t8'9" : tran2(922) = "t8'0" : tran2(923) = "t8'~"
        tran2(924) = "t8'Asc" : tran2(925) = "t8'MC" : tran2(926) = "t8'="
        tran2(927) = "t8'`" : tran2(928) = "t8'{" : tran2(929) = "t8,1"
        tran2(930) = "t8,2" : tran2(931) = "t8,3" : tran2(932) = "t8,4"
        tran2(933) = "t8,5" : tran2(934) = "t8,}" : tran2(935) = "t8,6"
        tran2(936) = "t8,7" : tran2(937) = "t8,8" : tran2(938) = "t8,9"
        tran2(939) = "t8,0" : tran2(940) = "t8,~" : tran2(941) = "t8,Asc"
        tran2(942) = "t8,MC" : tran2(943) = "t8,=" : tran2(944) = "t8,`"
        tran2(945) = "t8,{"

        tran2(946) = "t9[1" : tran2(947) = "t9[2" : tran2(948) = "t9[3"
        tran2(949) = "t9[4" : tran2(950) = "t9[5" : tran2(951) = "t9[}"
        tran2(952) = "t9[6" : tran2(953) = "t9[7" : tran2(954) = "t9[8"
        tran2(955) = "t9[9" : tran2(956) = "t9[0" : tran2(957) = "t9[~"
        tran2(958) = "t9[Asc" : tran2(959) = "t9[MC" : tran2(960) = "t9[="
        tran2(961) = "t9[`" : tran2(962) = "t9[{" : tran2(963) = "t9]1"
        tran2(964) = "t9]2" : tran2(965) = "t9]3" : tran2(966) = "t9]4"
        tran2(967) = "t9]5" : tran2(968) = "t9]}" : tran2(969) = "t9]6"
        tran2(970) = "t9]7" : tran2(971) = "t9]8" : tran2(972) = "t9]9"
        tran2(973) = "t9]0" : tran2(974) = "t9]~" : tran2(975) = "t9]Asc"
        tran2(976) = "t9]MC" : tran2(977) = "t9]=" : tran2(978) = "t9]`"
        tran2(979) = "t9]{" : tran2(980) = "t9;1" : tran2(981) = "t9;2"
        tran2(982) = "t9;3" : tran2(983) = "t9;4" : tran2(984) = "t9;5"
        tran2(985) = "t9;}" : tran2(986) = "t9;6" : tran2(987) = "t9;7"
        tran2(988) = "t9;8" : tran2(989) = "t9;9" : tran2(990) = "t9;0"
        tran2(991) = "t9;~" : tran2(992) = "t9;Asc" : tran2(993) = "t9;MC"
        tran2(994) = "t9;=" : tran2(995) = "t9;`" : tran2(996) = "t9;{"
        tran2(997) = "t9'1" : tran2(998) = "t9'2" : tran2(999) = "t9'3"
        tran2(1000) = "t9'4" : tran2(1001) = "t9'5" : tran2(1002) = "t9'}"
        tran2(1003) = "t9'6" : tran2(1004) = "t9'7" : tran2(1005) = "t9'8"
        tran2(1006) = "t9'9" : tran2(1007) = "t9'0" : tran2(1008) = "t9'~"
        tran2(1009) = "t9'Asc" : tran2(1010) = "t9'MC" : tran2(1011) = "t9'="
        tran2(1012) = "t9'`" : tran2(1013) = "t9'{" : tran2(1014) = "t9,1"
        tran2(1015) = "t9,2" : tran2(1016) = "t9,3" : tran2(1017) = "t9,4"
        tran2(1018) = "t9,5" : tran2(1019) = "t9,}" : tran2(1020) = "t9,6"
        tran2(1021) = "t9,7" : tran2(1022) = "t9,8" : tran2(1023) = "t9,9"
        tran2(1024) = "t9,0" : tran2(1025) = "t9,~" : tran2(1026) = "t9,Asc"
        tran2(1027) = "t9,MC" : tran2(1028) = "t9,=" : tran2(1029) = "t9,`"
        tran2(1030) = "t9,{"

        tran2(1031) = "t0[1" : tran2(1032) = "t0[2" : tran2(1033) = "t0[3"
        tran2(1034) = "t0[4" : tran2(1035) = "t0[5" : tran2(1036) = "t0[}"
        tran2(1037) = "t0[6" : tran2(1038) = "t0[7" : tran2(1039) = "t0[8"
        tran2(1040) = "t0[9" : tran2(1041) = "t0[0" : tran2(1042) = "t0[~"
        tran2(1043) = "t0[Asc" : tran2(1044) = "t0[MC" : tran2(1045) = "t0[="
        tran2(1046) = "t0[`" : tran2(1047) = "t0[{" : tran2(1048) = "t0]1"
        tran2(1049) = "t0]2" : tran2(1050) = "t0]3" : tran2(1051) = "t0]4"
        tran2(1052) = "t0]5" : tran2(1053) = "t0]}" : tran2(1054) = "t0]6"
        tran2(1055) = "t0]7" : tran2(1056) = "t0]8" : tran2(1057) = "t0]9"
        tran2(1058) = "t0]0" : tran2(1059) = "t0]~" : tran2(1060) = "t0]Asc"
        tran2(1061) = "t0]MC" : tran2(1062) = "t0]=" : tran2(1063) = "t0]`"
        tran2(1064) = "t0]{" : tran2(1065) = "t0;1" : tran2(1066) = "t0;2"
        tran2(1067) = "t0;3" : tran2(1068) = "t0;4" : tran2(1069) = "t0;5"
        tran2(1070) = "t0;}" : tran2(1071) = "t0;6" : tran2(1072) = "t0;7"
        tran2(1073) = "t0;8" : tran2(1074) = "t0;9" : tran2(1075) = "t0;0"
        tran2(1076) = "t0;~" : tran2(1077) = "t0;Asc" : tran2(1078) = "t0;MC"
        tran2(1079) = "t0;=" : tran2(1080) = "t0;`" : tran2(1081) = "t0;{"
        tran2(1082) = "t0'1" : tran2(1083) = "t0'2" : tran2(1084) = "t0'3"
        tran2(1085) = "t0'4" : tran2(1086) = "t0'5" : tran2(1087) = "t0'}"
        tran2(1088) = "t0'6" : tran2(1089) = "t0'7" : tran2(1090) = "t0'8"
        tran2(1091) = "t0'9" : tran2(1092) = "t0'0" : tran2(1093) = "t0'~"
        tran2(1094) = "t0'Asc" : tran2(1095) = "t0'MC" : tran2(1096) = "t0'="
        tran2(1097) = "t0'`" : tran2(1098) = "t0'{" : tran2(1099) = "t0,1"
        tran2(1100) = "t0,2" : tran2(1101) = "t0,3" : tran2(1102) = "t0,4"
        tran2(1103) = "t0,5" : tran2(1104) = "t0,}" : tran2(1105) = "t0,6"
        tran2(1106) = "t0,7" : tran2(1107) = "t0,8" : tran2(1108) = "t0,9"
        tran2(1109) = "t0,0" : tran2(1110) = "t0,~" : tran2(1111) = "t0,Asc"
        tran2(1112) = "t0,MC" : tran2(1113) = "t0,=" : tran2(1114) = "t0,`"
        tran2(1115) = "t0,{"

        tran2(1116) = "t~[1" : tran2(1117) = "t~[2" : tran2(1118) = "t~[3"
        tran2(1119) = "t~[4" : tran2(1120) = "t~[5" : tran2(1121) = "t~[}"
        tran2(1122) = "t~[6" : tran2(1123) = "t~[7" : tran2(1124) = "t~[8"
        tran2(1125) = "t~[9" : tran2(1126) = "t~[0" : tran2(1127) = "t~[~"
        tran2(1128) = "t~[Asc" : tran2(1129) = "t~[MC" : tran2(1130) = "t~[="
        tran2(1131) = "t~[`" : tran2(1132) = "t~[{" : tran2(1133) = "t~]1"
        tran2(1134) = "t~]2" : tran2(1135) = "t~]3" : tran2(1136) = "t~]4"
        tran2(1137) = "t~]5" : tran2(1138) = "t~]}" : tran2(1139) = "t~]6"
        tran2(1140) = "t~]7" : tran2(1141) = "t~]8" : tran2(1142) = "t~]9"
        tran2(1143) = "t~]0" : tran2(1144) = "t~]~" : tran2(1145) = "t~]Asc"
        tran2(1146) = "t~]MC" : tran2(1147) = "t~]=" : tran2(1148) = "t~]`"
        tran2(1149) = "t~]{" : tran2(1150) = "t~;1" : tran2(1151) = "t~;2"
        tran2(1152) = "t~;3" : tran2(1153) = "t~;4" : tran2(1154) = "t~;5"
        tran2(1155) = "t~;}" : tran2(1156) = "t~;6" : tran2(1157) = "t~;7"
        tran2(1158) = "t~;8" : tran2(1159) = "t~;9" : tran2(1160) = "t~;0"
        tran2(1161) = "t~;~" : tran2(1162) = "t~;Asc" : tran2(1163) = "t~;MC"
        tran2(1164) = "t~;=" : tran2(1165) = "t~;`" : tran2(1166) = "t~;{"
        tran2(1167) = "t~'1" : tran2(1168) = "t~'2" : tran2(1169) = "t~'3"
        tran2(1170) = "t~'4" : tran2(1171) = "t~'5" : tran2(1172) = "t~'}"
        tran2(1173) = "t~'6" : tran2(1174) = "t~'7" : tran2(1175) = "t~'8"
        tran2(1176) = "t~'9" : tran2(1177) = "t~'0" : tran2(1178) = "t~'~"
        tran2(1179) = "t~'Asc" : tran2(1180) = "t~'MC" : tran2(1181) = "t~'="
        tran2(1182) = "t~'`" : tran2(1183) = "t~'{" : tran2(1184) = "t~,1"
        tran2(1185) = "t~,2" : tran2(1186) = "t~,3" : tran2(1187) = "t~,4"
        tran2(1188) = "t~,5" : tran2(1189) = "t~,}" : tran2(1190) = "t~,6"
        tran2(1191) = "t~,7" : tran2(1192) = "t~,8" : tran2(1193) = "t~,9"
        tran2(1194) = "t~,0" : tran2(1195) = "t~,~" : tran2(1196) = "t~,Asc"
        tran2(1197) = "t~,MC" : tran2(1198) = "t~,=" : tran2(1199) = "t~,`"
        tran2(1200) = "t~,{"

        ' Aspect block 13 starts at 181 + 12 * 85 = 1201, and its tran3 value is 15.
        tran2(1201) = "t=[1" : tran2(1202) = "t=[2" : tran2(1203) = "t=[3"
        tran2(1204) = "t=[4" : tran2(1205) = "t=[5" : tran2(1206) = "t=[}"
        tran2(1207) = "t=[6" : tran2(1208) = "t=[7" : tran2(1209) = "t=[8"
        tran2(1210) = "t=[9" : tran2(1211) = "t=[0" : tran2(1212) = "t=[~"
        tran2(1213) = "t=[Asc" : tran2(1214) = "t=[MC" : tran2(1215) = "t=[="
        tran2(1216) = "t=[`" : tran2(1217) = "t=[{" : tran2(1218) = "t=]1"
        tran2(1219) = "t=]2" : tran2(1220) = "t=]3" : tran2(1221) = "t=]4"
        tran2(1222) = "t=]5" : tran2(1223) = "t=]}" : tran2(1224) = "t=]6"
        tran2(1225) = "t=]7" : tran2(1226) = "t=]8" : tran2(1227) = "t=]9"
        tran2(1228) = "t=]0" : tran2(1229) = "t=]~" : tran2(1230) = "t=]Asc"
        tran2(1231) = "t=]MC" : tran2(1232) = "t=]=" : tran2(1233) = "t=]`"
        tran2(1234) = "t=]{" : tran2(1235) = "t=;1" : tran2(1236) = "t=;2"
        tran2(1237) = "t=;3" : tran2(1238) = "t=;4" : tran2(1239) = "t=;5"
        tran2(1240) = "t=;}" : tran2(1241) = "t=;6" : tran2(1242) = "t=;7"
        tran2(1243) = "t=;8" : tran2(1244) = "t=;9" : tran2(1245) = "t=;0"
        tran2(1246) = "t=;~" : tran2(1247) = "t=;Asc" : tran2(1248) = "t=;MC"
        tran2(1249) = "t=;=" : tran2(1250) = "t=;`" : tran2(1251) = "t=;{"
        tran2(1252) = "t='1" : tran2(1253) = "t='2" : tran2(1254) = "t='3"
        tran2(1255) = "t='4" : tran2(1256) = "t='5" : tran2(1257) = "t='}"
        tran2(1258) = "t='6" : tran2(1259) = "t='7" : tran2(1260) = "t='8"
        tran2(1261) = "t='9" : tran2(1262) = "t='0" : tran2(1263) = "t='~"
        tran2(1264) = "t='Asc" : tran2(1265) = "t='MC" : tran2(1266) = "t='="
        tran2(1267) = "t='`" : tran2(1268) = "t='{" : tran2(1269) = "t=,1"
        tran2(1270) = "t=,2" : tran2(1271) = "t=,3" : tran2(1272) = "t=,4"
        tran2(1273) = "t=,5" : tran2(1274) = "t=,}" : tran2(1275) = "t=,6"
        tran2(1276) = "t=,7" : tran2(1277) = "t=,8" : tran2(1278) = "t=,9"
        tran2(1279) = "t=,0" : tran2(1280) = "t=,~" : tran2(1281) = "t=,Asc"
        tran2(1282) = "t=,MC" : tran2(1283) = "t=,=" : tran2(1284) = "t=,`"
        tran2(1285) = "t=,{"

        tran2(1286) = "t`[1" : tran2(1287) = "t`[2" : tran2(1288) = "t`[3"
        tran2(1289) = "t`[4" : tran2(1290) = "t`[5" : tran2(1291) = "t`[}"
        tran2(1292) = "t`[6" : tran2(1293) = "t`[7" : tran2(1294) = "t`[8"
        tran2(1295) = "t`[9" : tran2(1296) = "t`[0" : tran2(1297) = "t`[~"
        tran2(1298) = "t`[Asc" : tran2(1299) = "t`[MC" : tran2(1300) = "t`[="
        tran2(1301) = "t`[`" : tran2(1302) = "t`[{" : tran2(1303) = "t`]1"
        tran2(1304) = "t`]2" : tran2(1305) = "t`]3" : tran2(1306) = "t`]4"
        tran2(1307) = "t`]5" : tran2(1308) = "t`]}" : tran2(1309) = "t`]6"
        tran2(1310) = "t`]7" : tran2(1311) = "t`]8" : tran2(1312) = "t`]9"
        tran2(1313) = "t`]0" : tran2(1314) = "t`]~" : tran2(1315) = "t`]Asc"
        tran2(1316) = "t`]MC" : tran2(1317) = "t`]=" : tran2(1318) = "t`]`"
        tran2(1319) = "t`]{" : tran2(1320) = "t`;1" : tran2(1321) = "t`;2"
        tran2(1322) = "t`;3" : tran2(1323) = "t`;4" : tran2(1324) = "t`;5"
        tran2(1325) = "t`;}" : tran2(1326) = "t`;6" : tran2(1327) = "t`;7"
        tran2(1328) = "t`;8" : tran2(1329) = "t`;9" : tran2(1330) = "t`;0"
        tran2(1331) = "t`;~" : tran2(1332) = "t`;Asc" : tran2(1333) = "t`;MC"
        tran2(1334) = "t`;=" : tran2(1335) = "t`;`" : tran2(1336) = "t`;{"
        tran2(1337) = "t`'1" : tran2(1338) = "t`'2" : tran2(1339) = "t`'3"
        tran2(1340) = "t`'4" : tran2(1341) = "t`'5" : tran2(1342) = "t`'}"
        tran2(1343) = "t`'6" : tran2(1344) = "t`'7" : tran2(1345) = "t`'8"
        tran2(1346) = "t`'9" : tran2(1347) = "t`'0" : tran2(1348) = "t`'~"
        tran2(1349) = "t`'Asc" : tran2(1350) = "t`'MC" : tran2(1351) = "t`'="
        tran2(1352) = "t`'`" : tran2(1353) = "t`'{" : tran2(1354) = "t`,1"
        tran2(1355) = "t`,2" : tran2(1356) = "t`,3" : tran2(1357) = "t`,4"
        tran2(1358) = "t`,5" : tran2(1359) = "t`,}" : tran2(1360) = "t`,6"
        tran2(1361) = "t`,7" : tran2(1362) = "t`,8" : tran2(1363) = "t`,9"
        tran2(1364) = "t`,0" : tran2(1365) = "t`,~" : tran2(1366) = "t`,Asc"
        tran2(1367) = "t`,MC" : tran2(1368) = "t`,=" : tran2(1369) = "t`,`"
        tran2(1370) = "t`,{"

        tran2(1371) = "t{[1" : tran2(1372) = "t{[2" : tran2(1373) = "t{[3"
        tran2(1374) = "t{[4" : tran2(1375) = "t{[5" : tran2(1376) = "t{[}"
        tran2(1377) = "t{[6" : tran2(1378) = "t{[7" : tran2(1379) = "t{[8"
        tran2(1380) = "t{[9" : tran2(1381) = "t{[0" : tran2(1382) = "t{[~"
        tran2(1383) = "t{[Asc" : tran2(1384) = "t{[MC" : tran2(1385) = "t{[="
        tran2(1386) = "t{[`" : tran2(1387) = "t{[{" : tran2(1388) = "t{]1"
        tran2(1389) = "t{]2" : tran2(1390) = "t{]3" : tran2(1391) = "t{]4"
        tran2(1392) = "t{]5" : tran2(1393) = "t{]}" : tran2(1394) = "t{]6"
        tran2(1395) = "t{]7" : tran2(1396) = "t{]8" : tran2(1397) = "t{]9"
        tran2(1398) = "t{]0" : tran2(1399) = "t{]~" : tran2(1400) = "t{]Asc"
        tran2(1401) = "t{]MC" : tran2(1402) = "t{]=" : tran2(1403) = "t{]`"
        tran2(1404) = "t{]{" : tran2(1405) = "t{;1" : tran2(1406) = "t{;2"
        tran2(1407) = "t{;3" : tran2(1408) = "t{;4" : tran2(1409) = "t{;5"
        tran2(1410) = "t{;}" : tran2(1411) = "t{;6" : tran2(1412) = "t{;7"
        tran2(1413) = "t{;8" : tran2(1414) = "t{;9" : tran2(1415) = "t{;0"
        tran2(1416) = "t{;~" : tran2(1417) = "t{;Asc" : tran2(1418) = "t{;MC"
        tran2(1419) = "t{;=" : tran2(1420) = "t{;`" : tran2(1421) = "t{;{"
        tran2(1422) = "t{'1" : tran2(1423) = "t{'2" : tran2(1424) = "t{'3"
        tran2(1425) = "t{'4" : tran2(1426) = "t{'5" : tran2(1427) = "t{'}"
        tran2(1428) = "t{'6" : tran2(1429) = "t{'7" : tran2(1430) = "t{'8"
        tran2(1431) = "t{'9" : tran2(1432) = "t{'0" : tran2(1433) = "t{'~"
        tran2(1434) = "t{'Asc" : tran2(1435) = "t{'MC" : tran2(1436) = "t{'="
        tran2(1437) = "t{'`" : tran2(1438) = "t{'{" : tran2(1439) = "t{,1"
        tran2(1440) = "t{,2" : tran2(1441) = "t{,3" : tran2(1442) = "t{,4"
        tran2(1443) = "t{,5" : tran2(1444) = "t{,}" : tran2(1445) = "t{,6"
        tran2(1446) = "t{,7" : tran2(1447) = "t{,8" : tran2(1448) = "t{,9"
        tran2(1449) = "t{,0" : tran2(1450) = "t{,~" : tran2(1451) = "t{,Asc"
        tran2(1452) = "t{,MC" : tran2(1453) = "t{,=" : tran2(1454) = "t{,`"
        ' 1455 is both the array bound and the upper limit of every lookup loop in the module.
        ' Adding entries means changing the declarations, the fill loops and those lookup loops
        ' together.
        tran2(1455) = "t{,{"
    End Sub

    ''' <summary>
    ''' Finds the house placements and aspects of transiting positions s(1..17) against cusps xA and
    ''' natal positions sA. In full-analysis mode (aw is 1, 4 or 5, or horoskop is tranzegar) each
    ''' hit becomes a record in opis1, opis3, opis4 and opis5, numbered by ileOpisow. Sort modes 1,
    ''' 3 and 5 also build the grouped order opis2. In any other mode, hits are printed as lines to
    ''' the already open FileNum.
    ''' </summary>
    Sub opistra()
        ' Locals are sized 0 to 17 and used from 1. A and zn hold the cusp widths and their
        ' running sum, st the position measured from cusp 1, and pl the folded angular distances.
        Dim dom(17) As Integer
        Dim A(17) As Double, zn As Double, pl(17, 17) As Double, st(17) As Double
        ' The record count restarts at 0, so each call overwrites earlier records from index 1;
        ' entries above the new count are not cleared.
        ileOpisow = 0
        ' When bezdomA is "t", house placement is skipped entirely and only aspects are searched.
        If bezdomA = "t" Then GoTo opisas
        For i As Integer = 1 To 17
            ' With bezdom "t", transiting points 2, 13 and 14 get neither a house here nor any
            ' aspect below.
            If Not (bezdom = "t" And (i = 2 Or i = 13 Or i = 14)) Then
                ' The position relative to cusp 1 is folded into 0 to 360. Int floors, so a
                ' negative difference works: s = 5 and xA(1) = 25 give -20 - 360 * (-1) = 340.
                zn = 0 : st(i) = s(i) - xA(1) -
                    360 * Int((s(i) - xA(1)) / 360)
                ' Walks the houses, adding each width to zn until the point falls inside. With
                ' cusps every 30 degrees from 10 and s = 55, st = 45; zn is 30 after house 1 and
                ' 60 after house 2, so dom = 2.
                For j As Integer = 1 To 12
                    ' (j = 12) is -1 only for j = 12, so house 12 runs from xA(12) to xA(1) and
                    ' the widths wrap around. Each width is normalised the same way as st.
                    A(j) = xA(j + 1 + 12 * (j = 12)) - xA(j)
                    A(j) = A(j) - 360 * Int(A(j) / 360)
                    zn += A(j)
                    If st(i) < zn Then dom(i) = j : Exit For
                Next j
                ' Reached only when st is not below the total of all widths, for example through
                ' rounding at the end of house 12; such a point goes into house 1. After an Exit
                ' For, st < zn, so this line changes nothing.
                If st(i) >= zn Then dom(i) = 1
                ' The full-analysis branch stores the placement as kind 2 with natal point 0,
                ' matching tran1 = 2 and tran5 = 0 for house entries.
                If aw = "1" Or aw = "4" Or aw = "5" Or _
                    horoskop = "tranzegar" Then ' jeżeli cała analiza
                    ileOpisow += 1 : opis1(ileOpisow) = 2 : _
                        opis3(ileOpisow) = i : opis4(ileOpisow) = dom(i) : _
                        opis5(ileOpisow) = 0
                Else
                    ' Otherwise the placement is written to FileNum as DOMY, then d, m, y and ~
                    ' when ezak is True, then point and house. Points not flagged in pewu, or
                    ' whose position is 1000 or more, are left out. Str puts a leading space
                    ' before the point number.
                    If pewu(i) And s(i) < 1000 Then
                        Print(FileNum, "DOMY,")
                        If ezak = True Then
                            Print(FileNum, d & "," & m & "," & y & ",~,")
                        End If
                        Print(FileNum, Str(i) & "," & dom(i) & vbCrLf)
                    End If
                End If
            End If
        Next i
' And binds tighter than Or. A point is skipped when bezdom excludes it, or when output goes to
' FileNum and the point is unflagged in pewu or its position equals 1000.
opisas: For i As Integer = 1 To 17
            If Not (bezdom = "t" And (i = 2 Or i = 13 Or i = 14) Or _
                (aw <> "1" And aw <> "4" And aw <> "5" And _
                horoskop <> "tranzegar") And (pewu(i) = False Or s(i) = 1000)) Then
                ' ik steps through multiples of 30 degrees from 0 to 180. Only ik 1, 3, 4, 5 and 7
                ' appear in tran4, so a hit with ik 2 or 6 is recorded but finds no table entry
                ' during interpretation.
                For ik As Integer = 1 To 7
                    For j As Integer = 1 To 17
                        ' Natal points 2, 13 and 14 are excluded when bezdomA is "t".
                        If Not (bezdomA = "t" And (j = 2 Or j = 13 Or j = 14)) Then
                            ' The distance is folded into 0 to 180: positions 350 and 10 give 340,
                            ' then 360 - 340 = 20.
                            pl(i, j) = Math.Abs(s(i) - sA(j))
                            If pl(i, j) > 180 Then
                                pl(i, j) = 360 - pl(i, j)
                            End If
                            ' A hit needs the distance strictly inside the orb zasp(3, i, j, ik)
                            ' around 30 * (ik - 1). With distance 116, ik = 5 and orb 8, the test
                            ' 112 < 116 < 128 holds. An orb of 0 never matches, and one distance
                            ' can hit several ik values if orbs overlap.
                            If pl(i, j) > 30 * (ik - 1) - zasp(3, i, j, ik) And _
                                pl(i, j) < 30 * (ik - 1) + zasp(3, i, j, ik) Then

                                ' Stored as kind 3, with the aspect code in opis4 and the natal
                                ' point in opis5; interpretujTranStat compares these fields with
                                ' tran4 and tran5.
                                If aw = "1" Or aw = "4" Or aw = "5" Or _
                                    horoskop = "tranzegar" Then 'jeżeli cała analiza
                                    ileOpisow += 1

                                    opis1(ileOpisow) = 3 : opis3(ileOpisow) = i : opis4(ileOpisow) = ik

                                    opis5(ileOpisow) = j
                                Else
                                    ' The printed line is ASPEKTY, the optional date part, then
                                    ' transiting point, aspect code and natal point.
                                    Print(FileNum, "ASPEKTY,")
                                    If ezak = True Then
                                        Print(FileNum, d & "," & m & "," & y & ",~,")
                                    End If
                                    Print(FileNum, Str(i) & "," & ik & "," & j & vbCrLf)
                                End If
                            End If

                        End If
                    Next j
                Next ik
            End If
        Next i
        ' Sort modes 1, 3 and 5 build opis2 as record numbers grouped by ascending transiting
        ' point, keeping the original order within a group. Records 1..3 with opis3 = 5, 2, 5 give
        ' opis2 = 2, 1, 3. interpretujTranStat reads through opis2 in exactly these modes.
        If (aw = "1" Or aw = "4" Or aw = "5" Or _
            horoskop = "tranzegar") And (sortmode = 1 Or sortmode = 3 Or sortmode = 5) Then
            ileSortowan = 0
            For i As Integer = 1 To 17
                For j As Integer = 1 To ileOpisow
                    If opis3(j) = i Then
                        ileSortowan += 1 : opis2(ileSortowan) = j
                    End If
                Next j
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Sets naglowek to the label of table index ai and spisRPT to that entry's description file:
    ''' the domy or aspekty base under the startup folder, plus the suffix .trk or .tra. It also
    ''' leaves only one of optKobieta and optMezczyzna enabled. Callers pass 1 to 1455.
    ''' </summary>
    Sub naglowekTranzytowy(ByVal ai As Short)

        naglowek = tran2(ai)

        ' Kind 2 selects the house descriptions and kind 3 the aspect ones. spisRPT is rebuilt
        ' from its base on each call because the suffix is appended below.
        Select Case tran1(ai)

            Case 2 : spisRPT = Application.StartupPath & "\interpre\domy"
            Case 3 : spisRPT = Application.StartupPath & "\interpre\aspekty"

        End Select

        ' Both options are re-enabled first because an earlier call may have disabled one; each
        ' branch then disables the other.
        frmEdytor.optKobieta.Enabled = True : frmEdytor.optMezczyzna.Enabled = True
        ' For these horoskop values the choice comes from frmDane.txtPlec. "k" in either case
        ' gives .trk and checks optKobieta; anything else, including empty text, gives .tra.
        If horoskop = "tranzOkres" Or horoskop = "tranzyty" Or _
            horoskop = "szukAspPla" Or horoskop = "szukAspDom" Or horoskop = "tranzegar" Then
            If LCase(frmDane.txtPlec.Text) = "k" Then
                spisRPT &= ".trk"
                frmEdytor.optKobieta.Checked = True
                frmEdytor.optMezczyzna.Enabled = False
            Else
                spisRPT &= ".tra"
                frmEdytor.optMezczyzna.Checked = True
                frmEdytor.optKobieta.Enabled = False
            End If
        Else
            ' For other horoskop values the editor's current option decides, and its checked state
            ' is left as it was.
            If frmEdytor.optKobieta.Checked Then
                spisRPT &= ".trk" : frmEdytor.optMezczyzna.Enabled = False
            Else
                spisRPT &= ".tra"
                frmEdytor.optKobieta.Enabled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Builds the interpretation text in linia1 from Opis.tra records and shows it in frmEdytor.
    ''' With sortmode above 1, it first reorders Opis.tra into Plan.tra, then rewrites Opis.tra from
    ''' Plan.tra, merging consecutive rows with the same key. It then reads each record, finds its
    ''' table index, opens that entry's description file and copies the decoded text. Any runtime
    ''' error, including reading past the end of a file, jumps to błąd.
    ''' </summary>
    Sub interpretujTranzyty()
        ' dp and kd first hold record keys and are later reused as character codes and positions
        ' while decoding, so their key values do not survive the decode loop.
        Dim dp, kd, tg, pi As Integer
        Dim kn, ch As Integer
        Dim tekst, zaw, pk, pz1, pz2, pz3 As String
        On Error GoTo obslugaBledu
        ' ak counts records read in the main loop and controls the early display refresh.
        ak = 0 : CurrentFileName = ""
        frmEdytor.Show()
        frmEdytor.Refresh()
        pisznaglowek = 0
        linia1 = "TRANZYTY "
        ' The title depends on tw and pw. WYBRANYCH is added when pw is below 4 for tw = 3 or
        ' below 6 for tw = 4. A tw of 6 or more, with pw not 1, adds no planet text.
        If tw = 1 Then
            linia1 &= "KSIĘŻYCA"
        ElseIf pw = 1 Then
            linia1 &= "WYBRANEJ PLANETY"
        ElseIf tw = 3 Then
            If pw < 4 Then linia1 &= "WYBRANYCH "
            linia1 &= "PLANET LEKKICH"
        ElseIf tw = 4 Then
            If pw < 6 Then linia1 &= "WYBRANYCH "
            linia1 &= "PLANET CIĘŻKICH"
        ElseIf tw = 5 Then
            linia1 &= "PLANET BEZ KSIĘŻYCA"
        ElseIf tw < 6 Then
            linia1 &= "WYBRANYCH PLANET"
        End If
        linia1 &= "  w czasie: " & naglowekTranzyt
        ' Centres the title in 72 columns: a 40-character title gets 36 - 20 = 16 spaces. The
        ' three person lines osobaA1 to osobaA3 follow.
        linia1 = Space(36 - Len(linia1) \ 2) & linia1 & vbCrLf & vbCrLf
        linia1 &= osobaA1 & vbCrLf & osobaA2 & vbCrLf & osobaA3 & vbCrLf & vbCrLf
        ' FileNum is closed before Opis.Tra is read, and 0 marks it as not open for the check
        ' after the sort.
        FileClose(FileNum) : FileNum = 0
        ' Sort phase for sortmode above 1. Plan.tra is written in the current directory, while
        ' Opis.Tra is read from the startup folder.
        If sortmode > 1 Then
            TraNum = FreeFile()
            FileOpen(TraNum, "Plan.tra", OpenMode.Output)
            ' FreeFile is called after TraNum is opened, so the two numbers differ.
            FileNum = FreeFile()
            ' Range of the dp values that are kept. With True as -1, tw = 4 gives 6 to 10, tw = 3
            ' gives 1 to 5, and anything else gives 1 to 10. Records whose dp falls outside this
            ' range are not copied to Plan.tra.
            For i As Byte = 1 - 5 * (tw = 4) To 10 + 5 * (tw = 3)
                ' With sortmode above 3, both inner loops shrink to one pass, so records are
                ' grouped by slot only. Otherwise j = 0 with kol 1 to 14 writes house records by
                ' house number. Then j = 1 to 17 with kol = 1 writes aspect records by natal point
                ' kd.
                For j As Byte = 0 To 17 + 17 * (sortmode > 3)
                    For kol As Byte = 1 To 14 + 13 * (sortmode > 3 Or j > 0)
                        ' Opis.Tra is reread from the start for every pass. Each pass appends the
                        ' records matching one key, and this repeated scan is what sorts them,
                        ' keeping file order within a key. With sortmode 2 or 3 and ten slots,
                        ' that is 10 x 31 = 310 reads.
                        FileOpen(FileNum, Application.StartupPath & "\Opis.Tra", OpenMode.Input)
                        ' Do...Loop Until checks EOF only after the first read, so an empty
                        ' Opis.Tra fails on the first Input and ends in the error handler.
                        Do
                            ' Each record is a text tag, the three numbers dp, k and kd, and the
                            ' rest of the line. The original tag is dropped and rewritten as DOMY
                            ' when kd is 0, otherwise as ASPEKTY.
                            Input(FileNum, wyraz) : Input(FileNum, dp) : Input(FileNum, k) : Input(FileNum, kd) : linia = LineInput(FileNum)
                            If dp = i Then
                                If sortmode > 3 Then
                                    If kd = 0 Then
                                        Print(TraNum, "DOMY," & Str(dp) & "," & Str(k) & "," & Str(kd) & ",")
                                    Else
                                        Print(TraNum, "ASPEKTY," & Str(dp) & "," & Str(k) & "," & Str(kd) & ",")
                                    End If
                                    PrintLine(TraNum, linia)
                                ElseIf j = 0 And kol = k And kd = 0 Then
                                    Print(TraNum, "DOMY," & Str(dp) & "," & Str(k) & "," & Str(kd) & ",")
                                    PrintLine(TraNum, linia)
                                ElseIf kd = j And kol = 1 And kd > 0 Then
                                    Print(TraNum, "ASPEKTY," & Str(dp) & "," & Str(k) & "," & Str(kd) & ",")
                                    PrintLine(TraNum, linia)
                                End If
                            End If
                        Loop Until EOF(FileNum)
                        FileClose(FileNum)
                    Next kol
                Next j
            Next i
            ' FileNum was already closed inside the loop; this mainly resets the number to 0 so
            ' later code sees no open file.
            If FileNum > 0 Then FileClose(FileNum) : FileNum = 0
            FileClose(TraNum)
        End If

        'koniec sortowania przy okazji, gdy wszystko widzę 
        'zamykam tranzyty posortowane

        If spisnum1 > 0 Then FileClose(spisnum1)
        ' spisnum1 gets a fresh number here, and in both paths below it ends up reading Opis.tra.
        spisnum1 = FreeFile()

        'sortowanie rozpoczęcie ------
        If sortmode > 1 Then
            ' The previous-row state starts at key 0, 0, 0, which means no previous row yet, so
            ' the first pass writes nothing.
            dp = 0 : k = 0 : kd = 0 : wyraz = "" : wyraz1 = "" : wyraz2 = "" : wyraz3 = "" : wyraz4 = ""
            FileOpen(spisnum1, "Plan.tra", OpenMode.Input)
            'zamykam spisnum rezerwowy
            If spisnum > 0 Then FileClose(spisnum)
            spisnum = FreeFile()
            'ponownie otwieram spisnum sortowany
            zaw = "" : pk = "" : pz1 = "" : pz2 = "" : pz3 = ""
            ' Opis.tra is overwritten with the merged rows, and Plan.tra remains as the sorted
            ' copy.
            FileOpen(spisnum, Application.StartupPath & "\Opis.tra", OpenMode.Output)

            Do
                ' Seven comma-separated fields: tag, transiting point, house or aspect code, natal
                ' point, then pz1, pz2 and pz3.
                Input(spisnum1, zaw) : Input(spisnum1, tg) : Input(spisnum1, pi) : Input(spisnum1, pk)
                Input(spisnum1, pz1) : Input(spisnum1, pz2) : Input(spisnum1, pz3)

                ' For the same key as the previous row, pz1 and pz2 are joined with + and pz3 with
                ' a space, and wyraz4 records that a merge happened. Two rows with key 3, 5, 0 and
                ' pz1 values A and B become A+B. When a different key arrives, the row is written
                ' as +A+B, and the leading + tells the reader it holds several windows.
                If dp = tg And k = pi And kd = CInt(pk) Then
                    pz1 = wyraz1 & "+" & pz1
                    pz2 = wyraz2 & "+" & pz2
                    pz3 = wyraz3 & " " & pz3
                    wyraz4 = "+" 'wyraz4 służy następnym razem do dopisania na początku +
                Else
                    ' A new key flushes the previous row; only the initial 0, 0, 0 state is
                    ' skipped.
                    If Not (dp = 0 And k = 0 And kd = 0) Then
                        wyraz1 = wyraz4 & wyraz1 : wyraz2 = wyraz4 & wyraz2
                        Print(spisnum, wyraz & "," & Str(dp) & "," & Str(k) & "," & Str(kd) & "," & wyraz1 & "," & wyraz2 & "," & wyraz3 & vbCrLf)

                        wyraz4 = ""
                    End If
                End If

                ' The current row becomes the previous one and carries the merged text forward, so
                ' three equal keys collapse into one row.
                wyraz = zaw : dp = tg : k = pi : kd = CShort(pk) : wyraz1 = pz1 : wyraz2 = pz2 : wyraz3 = pz3

            Loop Until EOF(spisnum1)
            'zapisanie ostatniego wiersza
            pz1 = wyraz4 & pz1 : pz2 = wyraz4 & pz2
            ' The loop writes a row only when the next key differs, so the last row is written
            ' here, with the + prefix if it was merged.
            Print(spisnum, zaw & "," & Str(dp) & "," & Str(k) & "," & Str(kd) & "," & pz1 & "," & pz2 & "," & pz3 & vbCrLf)

            FileClose(spisnum) : FileClose(spisnum1)
        End If
        '/////sortowanie koniec-------
        'to .tra : Opis1=2 - domy, Opis1=3 - aspekty
        FileOpen(spisnum1, Application.StartupPath & "\Opis.tra", OpenMode.Input)
        ' spisnum1 is already open on Opis.tra, so FreeFile gives a different number for the
        ' description file opened inside the loop.
        spisnum = FreeFile()

        zaw = "" : pk = "" : pz1 = "" : pz2 = "" : pz3 = ""
        ' Main pass, reading one Opis.tra record per iteration; an empty file makes the first
        ' Input raise an error.
        Do
            ak += 1
            ' The title is shown while ak is 1 to 3 so the editor is not blank during the scan.
            ' After that, the box is updated only at the end.
            If ak < 4 Then
                frmEdytor.RichTextBox1.Text = linia1
                frmEdytor.RichTextBox1.Refresh()
            End If
            frmEdytor.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Input(spisnum1, zaw) : Input(spisnum1, tg) : Input(spisnum1, pi) : Input(spisnum1, pk) : Input(spisnum1, pz1) _
            : Input(spisnum1, pz2) : Input(spisnum1, pz3)

            ' Converts the tag to the tran1 kind: DOMY becomes 2, and every other tag is treated
            ' as 3.
            If zaw = "DOMY" Then
                zaw = "2"
            Else : zaw = "3"
            End If

            ' Linear scan for the entry matching kind, transiting point, code and natal point; a
            ' record with no match adds nothing.
            For i As Short = 1 To 1455
                If Val(zaw) = tran1(i) And tg = tran3(i) And pi = tran4(i) And _
                    Val(pk) = tran5(i) Then
                    naglowekTranzytowy(i)
                    ' Every label is non-empty after SpisTranzyty, so this jump only skips entries
                    ' whose label was never filled.
                    If naglowek = "" Then GoTo dalej
                    If spisnum > 0 Then FileClose(spisnum)
                    spisnum = FreeFile()
                    ' The description file is reopened for every matched record, so each search
                    ' starts from its top.
                    FileOpen(spisnum, spisRPT, OpenMode.Input)
                    pisz = 0
                    Do
                        linia = ""
                        tekst = LineInput(spisnum)
                        ' Asc fails on an empty string, so blank lines become a single space.
                        If tekst = "" Then tekst = " "
                        If pisz <> 1 Then
                            kn = Asc(tekst)
                            ' A header line starts with a character whose code is below 32 and
                            ' equals the label length. The second character's code ch gives the
                            ' offset, and characters ch + 1 to ch + kn are read. With kn = 6 and
                            ' ch = 3, positions 4 to 9 are read.
                            If kn < 32 And kn = Len(naglowek) Then
                                ch = Asc(Mid(tekst, 2, 1))
                                For kd = ch + 1 To kn + ch
                                    ' Each stored character is shifted up by its position Mod 11:
                                    ' position 12 subtracts 1, and position 22 subtracts 0.
                                    dp = Asc(Mid(tekst, kd, 1)) - kd Mod 11
                                    linia &= Chr(dp)
                                Next kd
                                ' Only an exact match with the label starts copying; pisz1 = 1
                                ' marks that the first text line is still to come.
                                If linia = naglowek Then
                                    pisz = 1 : pisz1 = 1

                                    ' A merged row holds several time windows. pz1 and pz2 are
                                    ' split at the same positions, so each pz1 part must be as
                                    ' long as its pz2 part. For pz1 = +0101+0505 and pz2 =
                                    ' +0303+0707 the result is 0101 - 0303  0505 - 0707.
                                    If sortmode > 1 And Left(pz1, 1) = "+" Then
                                        ij = 1
                                        ' ij counts every + in pz1, including the leading one,
                                        ' which equals the number of windows.
                                        For poz As Short = 2 To Len(pz1)
                                            If Mid(pz1, poz, 1) = "+" Then ij += 1
                                        Next poz
                                        ik = 1 : dp = 0
                                        wyraz = "" : wyraz1 = "" : wyraz2 = "" : wyraz3 = pz1 : pz1 = ""
                                        ' ik starts just after the leading +. Each later + closes
                                        ' one window and appends it as start - end, and the last
                                        ' window is added after the loop.
                                        Do
                                            ik += 1
                                            If Mid(wyraz3, ik, 1) = "+" Then
                                                wyraz &= wyraz1 & " - " & wyraz2 & "  "
                                                dp = dp + 1 : If ij = dp Then Exit Do
                                                wyraz1 = "" : wyraz2 = ""
                                            Else
                                                wyraz1 &= Mid(wyraz3, ik, 1) : wyraz2 &= Mid(pz2, ik, 1)
                                            End If
                                        Loop Until ik = Len(wyraz3)
                                        pz1 = wyraz & wyraz1 & " - " & wyraz2
                                        linia3 = vbCrLf & "Czas  działania: " & pz1 & vbCrLf
                                    Else : linia3 = vbCrLf & "Czas  działania: " & pz1 & " - " & pz2 _
                                    & vbCrLf
                                    End If
                                    ' pz3 (space-joined for merged rows) is added under the
                                    ' Dokładny aspekt label only when it is non-empty.
                                    If pz3 <> "" Then linia3 &= "Dokładny aspekt: " & pz3 & vbCrLf
                                End If
                            End If
                        ElseIf pisz = 1 Then
                            ' The next header ends this description. Exit For also leaves the
                            ' table scan, so the record is finished, and spisnum stays open until
                            ' the next match closes it.
                            If Asc(tekst) < 32 Then Exit For
                            For kd = 1 To Len(tekst)
                                ' Body lines use the same position Mod 11 shift across the whole
                                ' line.
                                kn = Asc(Mid(tekst, kd, 1)) - kd Mod 11
                                linia &= Chr(kn)
                            Next kd
                            If Trim(linia) <> "" Then
                                ' The first non-blank line is held in linia3 after the time lines
                                ' and is written only together with the second, framed by blank
                                ' lines; later lines are appended directly. A description with a
                                ' single non-blank line therefore adds nothing to linia1.
                                If pisz1 = 1 Then
                                    linia3 &= linia : pisz1 = 2
                                ElseIf pisz1 = 2 Then
                                    pisz1 = 0 : linia1 &= vbCrLf & linia3 & vbCrLf & linia & vbCrLf
                                Else : linia1 &= linia & vbCrLf
                                End If
                            End If
                        End If
                    Loop Until EOF(spisnum)
                End If
dalej:      Next i
        Loop Until EOF(spisnum1)
        ' Both numbers are reset to 0 so later checks such as spisnum > 0 do not close them again.
        FileClose(spisnum, spisnum1) : spisnum = 0 : spisnum1 = 0
        frmEdytor.Text = "Edytor   "
        frmEdytor.RichTextBox1.Text = linia1
        frmEdytor.Cursor = System.Windows.Forms.Cursors.Default

        Exit Sub
obslugaBledu: Call błąd()
    End Sub


    ''' <summary>
    ''' Shows cboTranzyty and, when its text is spis tranzytowy, appends every non-empty label in
    ''' table order. Items are not cleared first, so a repeated call with that text adds them again.
    ''' Before SpisTranzyty has run, nothing is added.
    ''' </summary>
    Sub TranzytowySpis()
        frmEdytor.cboTranzyty.Visible = True
        If frmEdytor.cboTranzyty.Text = "spis tranzytowy" Then
            For i As Short = 1 To 1455
                If tran2(i) <> "" Then frmEdytor.cboTranzyty.Items.Add(tran2(i))

            Next i
        End If

    End Sub

    ''' <summary>
    ''' Shows the description for the label chosen in cboTranzyty. The first entry with that exact
    ''' label sets naglowek and spisRPT, the file is opened on spisnum, and wyszukajOpis reads from
    ''' it. If no label matches, only linia1 is shown again.
    ''' </summary>
    Sub cbTranzyty()
        On Error GoTo obslugaBledu

        ' Single-line If: both statements run only when korekta is 1; otherwise the new text is
        ' appended to what linia1 already holds.
        If korekta = 1 Then linia1 = "" : frmEdytor.RichTextBox1.Text = ""
        ' pisznaglowek is 1 here but 0 in the two interpretation methods, and it is set before
        ' wyszukajOpis runs.
        pisznaglowek = 1
        For i As Short = 1 To 1455
            If frmEdytor.cboTranzyty.Text = tran2(i) Then
                naglowekTranzytowy(i)
                If spisnum > 0 Then FileClose(spisnum)
                spisnum = FreeFile()
                FileOpen(spisnum, spisRPT, OpenMode.Input)
                ' wyszukajOpis is called with spisnum freshly opened on spisRPT and naglowek set
                ' for the chosen entry.
                wyszukajOpis()
                FileClose(spisnum) : spisnum = 0
                Exit For
            End If

        Next i
        frmEdytor.RichTextBox1.Text = linia1
        Exit Sub
obslugaBledu: Call błąd()
    End Sub


    ''' <summary>
    ''' Builds linia1 from the opis records made by opistra. For each record it finds the table
    ''' entry matching opis1, opis3, opis4 and opis5, lets naglowekTranzytowy choose the label and
    ''' file, and calls wyszukajOpis on spisnum.
    ''' </summary>
    Sub interpretujTranStat()
        Dim tekst As String
        On Error GoTo obslugaBledu
        CurrentFileName = ""
        frmEdytor.Show()
        frmEdytor.Refresh()
        ' daty is called before the header line that reads vd, wm, y, xg and fm is built.
        daty()
        pisznaglowek = 0
        ' The header line carries imienazwA and the date and time fields, indented by 21 spaces.
        linia1 = Space(21) & imienazwA & "   T R A N Z Y T Y   w dniu  " & vd & "." & wm & "." & Trim(Str(y)) & "  o godz. " & xg & ":" & fm & vbCrLf & vbCrLf
        tekst = ""
        If spisnum > 0 Then FileClose(spisnum)
        spisnum = FreeFile()
        ' With ileOpisow = 0 the loop is skipped and only the header is shown.
        For i As Short = 1 To ileOpisow
            ' Modes 0, 2 and 4 use record order; all other modes go through opis2, which opistra
            ' fills only for modes 1, 3 and 5.
            If sortmode = 0 Or sortmode = 2 Or sortmode = 4 Then
                al = i
            Else
                al = opis2(i)
            End If
            ' The box is refreshed while al is 1 or 2 so the header appears before the slow
            ' search. In sorted modes this depends on the record number, not the loop count.
            If al < 3 Then
                frmEdytor.RichTextBox1.Text = linia1
                frmEdytor.RichTextBox1.Refresh()
            End If
            ' The first matching entry wins. Records with no match, such as transiting point 13 or
            ' 14, add nothing.
            For j As Short = 1 To 1455
                If opis1(al) = tran1(j) And opis3(al) = tran3(j) And opis4(al) = tran4(j) _
                    And opis5(al) = tran5(j) Then
                    naglowekTranzytowy(j)
                    If naglowek = "" Then Exit For
                    ' tekst remembers which file is open, and the file is reopened only when
                    ' spisRPT changes. Records that share a file reuse the open handle, which is
                    ' not rewound here.
                    If tekst <> spisRPT Then FileClose(spisnum) _
                        : FileOpen(spisnum, spisRPT, OpenMode.Input)
                    wyszukajOpis()
                    tekst = spisRPT
                    Exit For
                End If
            Next j
        Next i
        FileClose(spisnum) : spisnum = 0
        frmEdytor.Text = "Edytor   "
        frmEdytor.RichTextBox1.Text = linia1
        On Error GoTo obslugaBledu
        Exit Sub
obslugaBledu: Call błąd()
    End Sub


End Module
