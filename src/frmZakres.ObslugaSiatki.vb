' Edits a grid of 153 NumericUpDown cells on frmZakres and writes each change into the working
' array zaspt, which Load fills by copying zasp. Two groups of radio buttons choose the slice
' being edited: optH0 to optH4 set the first index ik, and optA0 to optA14 set the last index k.
' Each change of either refills the cells through WypełnijTabelke. Each cell handler writes its
' value to two mirrored positions, so the table stays symmetric in the pair of planets.
' zaznaczLinie colours the cells of the row or column picked in cboKolWie when chkZbiorczy is
' checked, Activated sizes the form and its scale factors against frmAstrolog, and cmdAnuluj calls
' zakres and returns to frmUstawienia.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Partial Public Class frmZakres
    Inherits Form

    ''' <summary>
    ''' Recolours the grid: it resets every cell to light blue, then, when chkZbiorczy is checked,
    ''' turns the cells of one row or column green. The row or column comes from the position of
    ''' cboKolWie's text in its list. Cells 0–135 form a lower triangle whose rows grow by one cell
    ''' each, and cells 136–152 form a separate 17-cell line. It declares its own local lbl array,
    ''' separate from the one Load fills.
    ''' </summary>
    Private Sub zaznaczLinie()
        ' Upper bound 152 gives 153 slots, indices 0 to 152.
        Dim lbl(152) As NumericUpDown
        Dim i, a, c As Short
        lbl(0) = lbl0
        lbl(1) = lbl1
        lbl(2) = lbl2
        lbl(3) = lbl3
        lbl(4) = lbl4
        lbl(5) = lbl5
        lbl(6) = lbl6
        lbl(7) = lbl7
        lbl(8) = lbl8
        lbl(9) = lbl9
        lbl(10) = lbl10
        lbl(11) = lbl11
        lbl(12) = lbl12
        lbl(13) = lbl13
        lbl(14) = lbl14
        lbl(15) = lbl15
        lbl(16) = lbl16
        lbl(17) = lbl17
        lbl(18) = lbl18
        lbl(19) = lbl19
        lbl(20) = lbl20
        lbl(21) = lbl21
        lbl(22) = lbl22
        lbl(23) = lbl23
        lbl(24) = lbl24
        lbl(25) = lbl25
        lbl(26) = lbl26
        lbl(27) = lbl27
        lbl(28) = lbl28
        lbl(29) = lbl29
        lbl(30) = lbl30
        lbl(31) = lbl31
        lbl(32) = lbl32
        lbl(33) = lbl33
        lbl(34) = lbl34
        lbl(35) = lbl35
        lbl(36) = lbl36
        lbl(37) = lbl37
        lbl(38) = lbl38
        lbl(39) = lbl39
        lbl(40) = lbl40
        lbl(41) = lbl41
        lbl(42) = lbl42
        lbl(43) = lbl43
        lbl(44) = lbl44
        lbl(45) = lbl45
        lbl(46) = lbl46
        lbl(47) = lbl47
        lbl(48) = lbl48
        lbl(49) = lbl49
        lbl(50) = lbl50
        lbl(51) = lbl51
        lbl(52) = lbl52
        lbl(53) = lbl53
        lbl(54) = lbl54
        lbl(55) = lbl55
        lbl(56) = lbl56
        lbl(57) = lbl57
        lbl(58) = lbl58
        lbl(59) = lbl59
        lbl(60) = lbl60
        lbl(61) = lbl61
        lbl(62) = lbl62
        lbl(63) = lbl63
        lbl(64) = lbl64
        lbl(65) = lbl65
        lbl(66) = lbl66
        lbl(67) = lbl67
        lbl(68) = lbl68
        lbl(69) = lbl69
        lbl(70) = lbl70
        lbl(71) = lbl71
        lbl(72) = lbl72
        lbl(73) = lbl73
        lbl(74) = lbl74
        lbl(75) = lbl75
        lbl(76) = lbl76
        lbl(77) = lbl77
        lbl(78) = lbl78
        lbl(79) = lbl79
        lbl(80) = lbl80
        lbl(81) = lbl81
        lbl(82) = lbl82
        lbl(83) = lbl83
        lbl(84) = lbl84
        lbl(85) = lbl85
        lbl(86) = lbl86
        lbl(87) = lbl87
        lbl(88) = lbl88
        lbl(89) = lbl89
        lbl(90) = lbl90
        lbl(91) = lbl91
        lbl(92) = lbl92
        lbl(93) = lbl93
        lbl(94) = lbl94
        lbl(95) = lbl95
        lbl(96) = lbl96
        lbl(97) = lbl97
        lbl(98) = lbl98
        lbl(99) = lbl99
        lbl(100) = lbl100
        lbl(101) = lbl101
        lbl(102) = lbl102
        lbl(103) = lbl103
        lbl(104) = lbl104
        lbl(105) = lbl105
        lbl(106) = lbl106
        lbl(107) = lbl107
        lbl(108) = lbl108
        lbl(109) = lbl109
        lbl(110) = lbl110
        lbl(111) = lbl111
        lbl(112) = lbl112
        lbl(113) = lbl113
        lbl(114) = lbl114
        lbl(115) = lbl115
        lbl(116) = lbl116
        lbl(117) = lbl117
        lbl(118) = lbl118
        lbl(119) = lbl119
        lbl(120) = lbl120
        lbl(121) = lbl121
        lbl(122) = lbl122
        lbl(123) = lbl123
        lbl(124) = lbl124
        lbl(125) = lbl125
        lbl(126) = lbl126
        lbl(127) = lbl127
        lbl(128) = lbl128
        lbl(129) = lbl129
        lbl(130) = lbl130
        lbl(131) = lbl131
        lbl(132) = lbl132
        lbl(133) = lbl133
        lbl(134) = lbl134
        lbl(135) = lbl135
        lbl(136) = lbl136
        lbl(137) = lbl137
        lbl(138) = lbl138
        lbl(139) = lbl139
        lbl(140) = lbl140
        lbl(141) = lbl141
        lbl(142) = lbl142
        lbl(143) = lbl143
        lbl(144) = lbl144
        lbl(145) = lbl145
        lbl(146) = lbl146
        lbl(147) = lbl147
        lbl(148) = lbl148
        lbl(149) = lbl149
        lbl(150) = lbl150
        lbl(151) = lbl151
        lbl(152) = lbl152

        ' Reset first so that a highlight from an earlier row, column or mode does not survive the
        ' change.
        For i = 0 To 152
            lbl(i).BackColor = Color.FromArgb(192, 192, 255)
        Next
        ' When chkZbiorczy is unchecked, only the reset above happens, and optWiersz and cboKolWie
        ' keep whatever visibility they had.
        If chkZbiorczy.Checked Then
            optWiersz.Visible = True
            cboKolWie.Visible = True
            ' Exit For leaves i at the matching item. If none of the first 17 items match, i ends
            ' at 17. In row mode that selects cells 136–152, because j = 0+1+…+16 = 136. In column
            ' mode it selects nothing, because j starts at 153 and the loop from 17 to 15 never
            ' runs.
            For i = 0 To 16
                If cboKolWie.Text = CStr(cboKolWie.Items(i)) Then Exit For
            Next
            ' Only horoscope types 0–2 allow a row or column choice; optH3 and optH4 fall through
            ' to the Else branch.
            If optH0.Checked Or optH1.Checked Or optH2.Checked Then
                j = 0
                ' j becomes a triangular number. In row mode it is 0+…+(i-1), the index of the
                ' first cell of the row with i cells. In column mode it is 0+…+i, and the loop
                ' below adds a before each highlight.
                For d = 0 To i - (If(optWiersz.Checked, 1, 0))
                    j = j + d
                Next
                If optKolumna.Checked Then
                    ' Walks down one column; the step grows by one per row because each row is one
                    ' cell longer. Example i = 1: j starts at 1, then a = 1 gives cell 2, a = 2
                    ' gives cell 4, a = 3 gives cell 7, and so on up to a = 15, which gives cell
                    ' 121.
                    For a = i To 15
                        j = j + a
                        lbl(j).BackColor = Color.FromArgb(192, 255, 192)
                    Next
                ElseIf optWiersz.Checked Then
                    ' Highlights i consecutive cells from j. Example i = 3: j = 0+1+2 = 3, so
                    ' cells 3, 4 and 5 turn green; the handlers below tie these to the pairs
                    ' (4,1), (4,2) and (4,3). With i = 0 the range 0 to -1 is empty.
                    For c = j To (j + i) - 1
                        lbl(c).BackColor = Color.FromArgb(192, 255, 192)
                    Next
                    ' For optH2, the matching cell of the 17-cell line at 136+i is highlighted
                    ' too; with i = 3 that is cell 139.
                    If optH2.Checked AndAlso i <= 16 Then lbl(136 + i).BackColor = Color.FromArgb(192, 255, 192)
                End If
            Else
                optKolumna.Checked = True
                optWiersz.Visible = False
                cboKolWie.Visible = False
                For i = 1 To 17
                    lbl(135 + i).BackColor = Color.FromArgb(192, 255, 192)
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs each time the form becomes active: it pins the form to the top-left of its MDI parent,
    ''' sizes it from frmAstrolog and derives scale factors against a 990 × 667 base before
    ''' refilling the grid. The form trails the parent by 10 and 33 pixels. When lupka is False the
    ''' parent is forced to 1000 × 700, giving exactly 990 × 667 and so skalaX = skalaY = skalaF =
    ''' 1.
    ''' </summary>
    Private Sub frmZakres_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Left = 0
        Top = 0
        forma = "Zakres"
        If lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If
        Width = frmAstrolog.Width - 10
        Height = frmAstrolog.Height - 33
        skalaX = Width / 990
        skalaY = Height / 667
        ' skalaF keeps the smaller factor, so content scaled by it stays within both ratios. With
        ' a 1290 × 900 parent, 1280/990 ≈ 1.293 and 867/667 ≈ 1.300, so skalaF ≈ 1.293.
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If
        WypełnijTabelke()
    End Sub

    ''' <summary>
    ''' Prepares the editing session. It loads data through wczytajPliki and copies zasp into zaspt,
    ''' so the ValueChanged handlers change zaspt and leave zasp as loaded. It then keeps iw(5) in
    ''' iwt5, fills the lbl array, and selects the first horoscope type and the first aspect slice.
    ''' </summary>
    Private Sub frmZakres_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        horoskop = "zakres"
        Me.MdiParent = frmAstrolog
        ' The dark grey background choice removes the background image; any other choice sets the
        ' back colour to MidnightBlue instead.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then BackgroundImage = Nothing Else BackColor = Color.MidnightBlue
        forma = "Zakres"
        skalaFormy = lupka
        ' zakresdat holds "start" only during loading; it is set back to Nothing once the controls
        ' are prepared.
        zakresdat = "start"
        wczytajPliki()
        ' Copies element by element over 0..4 in the first index, the range ik takes, and 1..18 in
        ' the other three. Both arrays use the same index order, so the nesting order does not
        ' affect the result.
        For i0 = 0 To 4
            For i3 = 1 To 18
                For i4 = 1 To 18
                    For iy = 1 To 18
                        zaspt(i0, i4, iy, i3) = zasp(i0, i4, iy, i3)
                    Next
                Next
            Next
        Next
        iwt5 = iw(5)

        ' Unlike zaznaczLinie, which declares its own array, this fills the lbl array declared
        ' outside the method.
        lbl(0) = lbl0
        lbl(1) = lbl1
        lbl(2) = lbl2
        lbl(3) = lbl3
        lbl(4) = lbl4
        lbl(5) = lbl5
        lbl(6) = lbl6
        lbl(7) = lbl7
        lbl(8) = lbl8
        lbl(9) = lbl9
        lbl(10) = lbl10
        lbl(11) = lbl11
        lbl(12) = lbl12
        lbl(13) = lbl13
        lbl(14) = lbl14
        lbl(15) = lbl15
        lbl(16) = lbl16
        lbl(17) = lbl17
        lbl(18) = lbl18
        lbl(19) = lbl19
        lbl(20) = lbl20
        lbl(21) = lbl21
        lbl(22) = lbl22
        lbl(23) = lbl23
        lbl(24) = lbl24
        lbl(25) = lbl25
        lbl(26) = lbl26
        lbl(27) = lbl27
        lbl(28) = lbl28
        lbl(29) = lbl29
        lbl(30) = lbl30
        lbl(31) = lbl31
        lbl(32) = lbl32
        lbl(33) = lbl33
        lbl(34) = lbl34
        lbl(35) = lbl35
        lbl(36) = lbl36
        lbl(37) = lbl37
        lbl(38) = lbl38
        lbl(39) = lbl39
        lbl(40) = lbl40
        lbl(41) = lbl41
        lbl(42) = lbl42
        lbl(43) = lbl43
        lbl(44) = lbl44
        lbl(45) = lbl45
        lbl(46) = lbl46
        lbl(47) = lbl47
        lbl(48) = lbl48
        lbl(49) = lbl49
        lbl(50) = lbl50
        lbl(51) = lbl51
        lbl(52) = lbl52
        lbl(53) = lbl53
        lbl(54) = lbl54
        lbl(55) = lbl55
        lbl(56) = lbl56
        lbl(57) = lbl57
        lbl(58) = lbl58
        lbl(59) = lbl59
        lbl(60) = lbl60
        lbl(61) = lbl61
        lbl(62) = lbl62
        lbl(63) = lbl63
        lbl(64) = lbl64
        lbl(65) = lbl65
        lbl(66) = lbl66
        lbl(67) = lbl67
        lbl(68) = lbl68
        lbl(69) = lbl69
        lbl(70) = lbl70
        lbl(71) = lbl71
        lbl(72) = lbl72
        lbl(73) = lbl73
        lbl(74) = lbl74
        lbl(75) = lbl75
        lbl(76) = lbl76
        lbl(77) = lbl77
        lbl(78) = lbl78
        lbl(79) = lbl79
        lbl(80) = lbl80
        lbl(81) = lbl81
        lbl(82) = lbl82
        lbl(83) = lbl83
        lbl(84) = lbl84
        lbl(85) = lbl85
        lbl(86) = lbl86
        lbl(87) = lbl87
        lbl(88) = lbl88
        lbl(89) = lbl89
        lbl(90) = lbl90
        lbl(91) = lbl91
        lbl(92) = lbl92
        lbl(93) = lbl93
        lbl(94) = lbl94
        lbl(95) = lbl95
        lbl(96) = lbl96
        lbl(97) = lbl97
        lbl(98) = lbl98
        lbl(99) = lbl99
        lbl(100) = lbl100
        lbl(101) = lbl101
        lbl(102) = lbl102
        lbl(103) = lbl103
        lbl(104) = lbl104
        lbl(105) = lbl105
        lbl(106) = lbl106
        lbl(107) = lbl107
        lbl(108) = lbl108
        lbl(109) = lbl109
        lbl(110) = lbl110
        lbl(111) = lbl111
        lbl(112) = lbl112
        lbl(113) = lbl113
        lbl(114) = lbl114
        lbl(115) = lbl115
        lbl(116) = lbl116
        lbl(117) = lbl117
        lbl(118) = lbl118
        lbl(119) = lbl119
        lbl(120) = lbl120
        lbl(121) = lbl121
        lbl(122) = lbl122
        lbl(123) = lbl123
        lbl(124) = lbl124
        lbl(125) = lbl125
        lbl(126) = lbl126
        lbl(127) = lbl127
        lbl(128) = lbl128
        lbl(129) = lbl129
        lbl(130) = lbl130
        lbl(131) = lbl131
        lbl(132) = lbl132
        lbl(133) = lbl133
        lbl(134) = lbl134
        lbl(135) = lbl135
        lbl(136) = lbl136
        lbl(137) = lbl137
        lbl(138) = lbl138
        lbl(139) = lbl139
        lbl(140) = lbl140
        lbl(141) = lbl141
        lbl(142) = lbl142
        lbl(143) = lbl143
        lbl(144) = lbl144
        lbl(145) = lbl145
        lbl(146) = lbl146
        lbl(147) = lbl147
        lbl(148) = lbl148
        lbl(149) = lbl149
        lbl(150) = lbl150
        lbl(151) = lbl151
        lbl(152) = lbl152

        ' Starts on slice k = 1 and horoscope type 0. Setting Checked raises CheckedChanged when
        ' the state actually changes, which runs the matching handler and its refresh.
        k = 1
        optA0.Checked = True
        optH0.Checked = True
        ' Gives every cell and the listed controls the wybraneDane colour. This runs after the
        ' optH0 assignment, so any colouring its handler applied through zaznaczLinie is replaced
        ' until zaznaczLinie runs again.
        For i = 0 To 152
            lbl(i).BackColor = wybraneDane
        Next
        cboZakres.BackColor = wybraneDane
        lblDom.BackColor = wybraneDane
        cboKolWie.BackColor = wybraneDane
        lblWpisz.BackColor = wybraneDane
        zakresdat = Nothing
        ' With blokuj set, the parent becomes fully transparent, wyrazOpa is set to "start", the
        ' parent's Timer1 starts and wczytajZakresLocal is called; otherwise loading ends here.
        If blokuj Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajZakresLocal()
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' optH0 to optH4 each set the first index ik of zaspt to 0–4, set the frame caption, then
    ''' reload the combo, refill the grid and recolour the lines. CheckedChanged also fires when a
    ''' button loses its check, so switching types runs the old button's handler too. ik ends up as
    ''' set by whichever handler runs last.
    ''' </summary>
    Private Sub Radix_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optH0.CheckedChanged
        ik = 0
        fraPlanety.Text = " Zakres aspektów między planetami uwzględniany w horoskopach pojedynczych - orby w ° "
        wczytajCombo()
        WypełnijTabelke()
        zaznaczLinie()
    End Sub

    Private Sub Kontakt_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optH1.CheckedChanged
        ik = 1
        fraPlanety.Text = " Zakres aspektów między planetami uwzględniany w horoskopach kontaktowych - orby w ° "
        wczytajCombo()
        WypełnijTabelke()
        zaznaczLinie()
    End Sub

    Private Sub Partner_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optH2.CheckedChanged
        ik = 2
        fraPlanety.Text = " Zakres aspektów między planetami uwzględniany w horoskopach porównawczych - orby w ° "
        wczytajCombo()
        WypełnijTabelke()
        zaznaczLinie()
    End Sub

    ''' <summary>
    ''' For this type and the next, zaznaczLinie takes its Else branch and hides the row/column
    ''' controls.
    ''' </summary>
    Private Sub Tranzyty_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optH3.CheckedChanged
        ik = 3
        fraPlanety.Text = " Zakres aspektów między planetami uwzględniany w horoskopach tranzytowych - orby w ° "
        wczytajCombo()
        WypełnijTabelke()
        zaznaczLinie()
    End Sub

    Private Sub ProgDyr_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optH4.CheckedChanged
        ik = 4
        wczytajCombo()
        WypełnijTabelke()
        zaznaczLinie()
        fraPlanety.Text = " Zakres aspektów między planetami uwzględniany w progresjach i dyrekcjach - orby w ° "
    End Sub

    ''' <summary>
    ''' optA0 to optA14 choose the last index k of zaspt, offset by one: optA0 gives k = 1 and
    ''' optA14 gives k = 15. Every cell handler writes at the current k, so k is set before the grid
    ''' is refilled.
    ''' </summary>
    Private Sub opt1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA0.CheckedChanged
        k = 1
        WypełnijTabelke()
    End Sub

    Private Sub opt2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA1.CheckedChanged
        k = 2
        WypełnijTabelke()
    End Sub

    Private Sub opt3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA2.CheckedChanged
        k = 3
        WypełnijTabelke()
    End Sub

    Private Sub opt4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA3.CheckedChanged
        k = 4
        WypełnijTabelke()
    End Sub

    Private Sub opt5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA4.CheckedChanged
        k = 5
        WypełnijTabelke()
    End Sub

    Private Sub opt6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA5.CheckedChanged
        k = 6
        WypełnijTabelke()
    End Sub

    Private Sub opt7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA6.CheckedChanged
        k = 7
        WypełnijTabelke()
    End Sub

    Private Sub opt8_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA7.CheckedChanged
        k = 8
        WypełnijTabelke()
    End Sub

    Private Sub opt9_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA8.CheckedChanged
        k = 9
        WypełnijTabelke()
    End Sub

    Private Sub opt10_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA9.CheckedChanged
        k = 10
        WypełnijTabelke()
    End Sub

    Private Sub opt11_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA10.CheckedChanged
        k = 11
        WypełnijTabelke()
    End Sub

    Private Sub opt12_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA11.CheckedChanged
        k = 12
        WypełnijTabelke()
    End Sub

    Private Sub opt13_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA12.CheckedChanged
        k = 13
        WypełnijTabelke()
    End Sub

    Private Sub opt14_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA13.CheckedChanged
        k = 14
        WypełnijTabelke()
    End Sub

    Private Sub opt15_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optA14.CheckedChanged
        k = 15
        WypełnijTabelke()
    End Sub

    ''' <summary>
    ''' Calls zakres under a wait cursor, then closes this form. It shows frmUstawienia with
    ''' frmAstrolog hidden before and shown after, then clears tytuł and resets the parent's
    ''' caption.
    ''' </summary>
    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        Cursor = Cursors.WaitCursor
        zakres()
        Cursor = Cursors.Default
        Me.Close()
        frmAstrolog.Hide()
        frmUstawienia.Show()
        frmAstrolog.Show()
        tytuł = ""
        frmAstrolog.Text = "ASTROLOG 4.2"
    End Sub

    ''' <summary>
    ''' Each cell writes its value to both (ik, r, c, k) and (ik, c, r, k), so a lookup gives the
    ''' same orb whichever member of the pair comes first. Cell n stands for the pair r &gt; c with
    ''' n = (r-1)(r-2)/2 + (c-1); lbl0 is (2,1). The handler also fires when code sets Value, and it
    ''' always targets the ik and k selected at that moment.
    ''' </summary>
    Private Sub lbl0_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl0.ValueChanged
        zaspt(ik, 2, 1, k) = lbl0.Value
        zaspt(ik, 1, 2, k) = lbl0.Value
    End Sub

    ''' <summary>
    ''' Row 3 starts at cell 1: (3-1)(3-2)/2 = 1, and holds cells 1 and 2.
    ''' </summary>
    Private Sub lbl1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl1.ValueChanged
        zaspt(ik, 3, 1, k) = lbl1.Value
        zaspt(ik, 1, 3, k) = lbl1.Value
    End Sub

    Private Sub lbl2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl2.ValueChanged
        zaspt(ik, 3, 2, k) = lbl2.Value
        zaspt(ik, 2, 3, k) = lbl2.Value
    End Sub

    ''' <summary>
    ''' Row 4 starts at cell 3: (4-1)(4-2)/2 = 3, and holds cells 3 to 5.
    ''' </summary>
    Private Sub lbl3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl3.ValueChanged
        zaspt(ik, 4, 1, k) = lbl3.Value
        zaspt(ik, 1, 4, k) = lbl3.Value
    End Sub

    Private Sub lbl4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl4.ValueChanged
        zaspt(ik, 4, 2, k) = lbl4.Value
        zaspt(ik, 2, 4, k) = lbl4.Value
    End Sub

    Private Sub lbl5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl5.ValueChanged
        zaspt(ik, 4, 3, k) = lbl5.Value
        zaspt(ik, 3, 4, k) = lbl5.Value
    End Sub

    ''' <summary>
    ''' Row 5 starts at cell 6 and holds cells 6 to 9, one for each c from 1 to 4.
    ''' </summary>
    Private Sub lbl6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl6.ValueChanged
        zaspt(ik, 5, 1, k) = lbl6.Value
        zaspt(ik, 1, 5, k) = lbl6.Value
    End Sub

    ''' <summary>
    ''' lbl7 is the third cell of column c = 2, after lbl2 and lbl4, which matches the column walk
    ''' in zaznaczLinie for i = 1.
    ''' </summary>
    Private Sub lbl7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl7.ValueChanged
        zaspt(ik, 5, 2, k) = lbl7.Value
        zaspt(ik, 2, 5, k) = lbl7.Value
    End Sub

    Private Sub lbl8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl8.ValueChanged
        zaspt(ik, 5, 3, k) = lbl8.Value
        zaspt(ik, 3, 5, k) = lbl8.Value
    End Sub

    Private Sub lbl9_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl9.ValueChanged
        zaspt(ik, 5, 4, k) = lbl9.Value
        zaspt(ik, 4, 5, k) = lbl9.Value
    End Sub

    ''' <summary>
    ''' Row 6 starts at cell 10: 5·4/2 = 10.
    ''' </summary>
    Private Sub lbl10_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl10.ValueChanged
        zaspt(ik, 6, 1, k) = lbl10.Value
        zaspt(ik, 1, 6, k) = lbl10.Value
    End Sub

    Private Sub lbl11_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl11.ValueChanged
        zaspt(ik, 6, 2, k) = lbl11.Value
        zaspt(ik, 2, 6, k) = lbl11.Value
    End Sub

    Private Sub lbl12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl12.ValueChanged
        zaspt(ik, 6, 3, k) = lbl12.Value
        zaspt(ik, 3, 6, k) = lbl12.Value
    End Sub

    Private Sub lbl13_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl13.ValueChanged
        zaspt(ik, 6, 4, k) = lbl13.Value
        zaspt(ik, 4, 6, k) = lbl13.Value
    End Sub

    Private Sub lbl14_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl14.ValueChanged
        zaspt(ik, 6, 5, k) = lbl14.Value
        zaspt(ik, 5, 6, k) = lbl14.Value
    End Sub

    ''' <summary>
    ''' Row 7 starts at cell 15: 6·5/2 = 15, and runs to cell 20 for c = 6.
    ''' </summary>
    Private Sub lbl15_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl15.ValueChanged
        zaspt(ik, 7, 1, k) = lbl15.Value
        zaspt(ik, 1, 7, k) = lbl15.Value
    End Sub

    Private Sub lbl16_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl16.ValueChanged
        zaspt(ik, 7, 2, k) = lbl16.Value
        zaspt(ik, 2, 7, k) = lbl16.Value
    End Sub

    Private Sub lbl17_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl17.ValueChanged
        zaspt(ik, 7, 3, k) = lbl17.Value
        zaspt(ik, 3, 7, k) = lbl17.Value
    End Sub

    Private Sub lbl18_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl18.ValueChanged
        zaspt(ik, 7, 4, k) = lbl18.Value
        zaspt(ik, 4, 7, k) = lbl18.Value
    End Sub

    Private Sub lbl19_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl19.ValueChanged
        zaspt(ik, 7, 5, k) = lbl19.Value
        zaspt(ik, 5, 7, k) = lbl19.Value
    End Sub

    Private Sub lbl20_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl20.ValueChanged
        zaspt(ik, 7, 6, k) = lbl20.Value
        zaspt(ik, 6, 7, k) = lbl20.Value
    End Sub

    ''' <summary>
    ''' Row 8 starts at cell 21: 7·6/2 = 21.
    ''' </summary>
    Private Sub lbl21_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl21.ValueChanged
        zaspt(ik, 8, 1, k) = lbl21.Value
        zaspt(ik, 1, 8, k) = lbl21.Value
    End Sub

    Private Sub lbl22_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl22.ValueChanged
        zaspt(ik, 8, 2, k) = lbl22.Value
        zaspt(ik, 2, 8, k) = lbl22.Value
    End Sub

    Private Sub lbl23_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl23.ValueChanged
        zaspt(ik, 8, 3, k) = lbl23.Value
        zaspt(ik, 3, 8, k) = lbl23.Value
    End Sub

    Private Sub lbl24_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl24.ValueChanged
        zaspt(ik, 8, 4, k) = lbl24.Value
        zaspt(ik, 4, 8, k) = lbl24.Value
    End Sub

    Private Sub lbl25_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl25.ValueChanged
        zaspt(ik, 8, 5, k) = lbl25.Value
        zaspt(ik, 5, 8, k) = lbl25.Value
    End Sub

    Private Sub lbl26_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl26.ValueChanged
        zaspt(ik, 8, 6, k) = lbl26.Value
        zaspt(ik, 6, 8, k) = lbl26.Value
    End Sub

    Private Sub lbl27_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl27.ValueChanged
        zaspt(ik, 8, 7, k) = lbl27.Value
        zaspt(ik, 7, 8, k) = lbl27.Value
    End Sub

    ''' <summary>
    ''' Row 9 starts at cell 28: 8·7/2 = 28.
    ''' </summary>
    Private Sub lbl28_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl28.ValueChanged
        zaspt(ik, 9, 1, k) = lbl28.Value
        zaspt(ik, 1, 9, k) = lbl28.Value
    End Sub

    Private Sub lbl29_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl29.ValueChanged
        zaspt(ik, 9, 2, k) = lbl29.Value
        zaspt(ik, 2, 9, k) = lbl29.Value
    End Sub

    Private Sub lbl30_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl30.ValueChanged
        zaspt(ik, 9, 3, k) = lbl30.Value
        zaspt(ik, 3, 9, k) = lbl30.Value
    End Sub

    Private Sub lbl31_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl31.ValueChanged
        zaspt(ik, 9, 4, k) = lbl31.Value
        zaspt(ik, 4, 9, k) = lbl31.Value
    End Sub

    Private Sub lbl32_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl32.ValueChanged
        zaspt(ik, 9, 5, k) = lbl32.Value
        zaspt(ik, 5, 9, k) = lbl32.Value
    End Sub

    Private Sub lbl33_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl33.ValueChanged
        zaspt(ik, 9, 6, k) = lbl33.Value
        zaspt(ik, 6, 9, k) = lbl33.Value
    End Sub

    Private Sub lbl34_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl34.ValueChanged
        zaspt(ik, 9, 7, k) = lbl34.Value
        zaspt(ik, 7, 9, k) = lbl34.Value
    End Sub

    ''' <summary>
    ''' Last cell of row 9: 28 + (8-1) = 35, the pair (9,8).
    ''' </summary>
    Private Sub lbl35_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbl35.ValueChanged
        zaspt(ik, 9, 8, k) = lbl35.Value
        zaspt(ik, 8, 9, k) = lbl35.Value
    End Sub

End Class
