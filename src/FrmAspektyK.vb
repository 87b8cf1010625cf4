''' <summary>
''' Hosts the column table of periodic aspects and keeps its layout scaled to the main window. On
''' load it either draws the header, sets the main window's opacity to 0 and starts its timer, or,
''' when copying or magnified, runs TranAspekty at once. Nagłówek fixes labels, start date and
''' header text before any computation. Resize and dgvTabela_Resize rescale the controls from
''' baseline sizes captured once by wczytajAspektyLocal, using skalaX and skalaY as set in Activated
''' and Resize.
''' </summary>
Public Class FrmAspektyK
    ''' <summary>
    ''' Number of rows currently held in the buffer.
    ''' </summary>
    Private kolnum As Short
    ''' <summary>
    ''' Colour buffer for TranAspekty. Index 0 is unused here, and 1..459 hold 17 rows of 27
    ''' columns, with cell = column + 27 * (row - 1).
    ''' </summary>
    Private kolkol(459) As Color
    ''' <summary>
    ''' Text buffer with the same layout, except that index 0 holds the date label of the rows being
    ''' collected.
    ''' </summary>
    Private kolasp(459) As String
    ''' <summary>
    ''' datunia is the group key of the current step, and wpis is the key of the last heading row
    ''' written.
    ''' </summary>
    Private datunia, wpis As String
    Private dwpis, mwpis, ywpis As Integer
    ''' <summary>
    ''' Roman month numerals in 4-character slots.
    ''' </summary>
    Private rzymskie As String = "I   II  III IV  V   VI  VII VIIIIX  X   XI  XII "
    ''' <summary>
    ''' True until wczytajAspektyLocal has captured the baseline layout.
    ''' </summary>
    Private blokuj As Boolean = True
    Private wypełnij As Boolean
    ''' <summary>
    ''' The lupka state at the last completed rescale, compared in Resize to detect a change of
    ''' magnification.
    ''' </summary>
    Private skalaFormy As Boolean
    Private wejscie As Boolean = False
    ''' <summary>
    ''' Baseline left, width, top, height and font size of the nine controls, in the order of the
    ''' control arrays in wczytajAspektyLocal and Resize.
    ''' </summary>
    Private kartaL(8), kartaW(8), kartaT(8), kartaH(8) As Integer
    Private kartaF(8) As Single
    ''' <summary>
    ''' Appends the year with a leading space. Years 0 and below are shown before the era, so Y = 0
    ''' gives 1 p.n.e. and Y = -1 gives 2 p.n.e.
    ''' </summary>
    Private Sub Rok()
        If Y > 0 Then
            wyraz1 = wyraz1 & Str(Y)
        Else
            wyraz1 = wyraz1 & Str(Math.Abs(Y - 1)) & " p.n.e."
        End If
    End Sub
    ''' <summary>
    ''' Prepares a run: wait cursor, disabled main menu, cleared grid, and title labels chosen from
    ''' lw and horoskop. TranAspekty relies on the start date yp/mp/dp, zeroed time and wp = 1 set
    ''' here, so this must run first.
    ''' </summary>
    Private Sub Nagłówek()
        Cursor = Cursors.WaitCursor
        menuHide()
        przyciski()
        frmAstrolog.menuForm.Enabled = False
        dgvTabela.Rows.Clear()
        If cykl < 6 Then dgvTabela.Columns(0).HeaderText = " data" Else dgvTabela.Columns(0).HeaderText = " czas"
        If lw = "t" Or horoskop = "tranzOkresDyr" Then
            lblAspekt.Text = "TRANZYTY" : formDruk = "Tranzyty okresowe "
        ElseIf lw = "o" Then
            lblAspekt.Text = "PROGRESJE SEKUNDARNE" : formDruk = "Progresje sekundarne okresowe "
        ElseIf lw = "j" Then
            wstawLogo(graph) : lblAspekt.Text = "DYREKCJE" : formDruk = "Dyrekcje okresowe "
            If aw = "2" Then lblAspekt.Text += "ŁUKU SOLARNEGO" : formDruk += "łuku_solarnego "
        End If
        formDruk += "kolumnowe "
        If pw = 1 Then
            lblPlanety.Text = Mid(pla4, pew, 1)
        ElseIf pw < 15 Then
            lblPlanety.Text = Nothing
            For i As Short = 1 To 17
                ' Bodies 6, 11, 12 and 17 are left out of the list for years outside -1..2499.
                If pewu(i) And Not ((y < -1 Or y >= 2500) And (i = 6 Or i = 11 Or i = 12 Or i = 17)) Then lblPlanety.Text = lblPlanety.Text & Mid(pla4, i, 1) & " "
            Next
        End If
        ' Each label starts 10 pixels right of the previous one, because the widths follow the
        ' text.
        lblPlanety.Left = lblAspekt.Left + lblAspekt.Width + 10
        If horoskop = "tranzOkresDyr" Then
            lblAspekt1.Text = "DO DYREKCJI" : formDruk = formDruk & "do dyrekcji - wektor " & iws.ToString & " - "
        ElseIf lw = "o" And aw = "2" Then
            lblAspekt1.Text = "DO RADIXU" : formDruk = formDruk & "do radixu "
        ElseIf horoskop = "planetoidyOkres" Then
            lblAspekt1.Text = "DO PLANETOID" : formDruk = formDruk & "do planetoid "
        ElseIf lw = "q" Then
            lblAspekt1.Text = "DO PUNKTÓW ARABSKICH" : formDruk = formDruk & "do radixu "
        ElseIf lw = "m" And Not Microsoft.VisualBasic.Left(horoskop, 11) = "okresharmon" Then
            lblAspekt1.Text = "DO MIDPUNKTÓW" : formDruk = formDruk & "do pkt arabskich "
        ElseIf horoskop = "okresharmontra" Then
            lblAspekt1.Text = "do wybranych midpunktów natalnych - harmoniczna" & Str(har)
            formDruk = formDruk & "do midpunktów natalnych-harmoniczna " & har.ToString & " "
        ElseIf horoskop = "okresharmondyrpry" Then
            lblAspekt1.Text = "PRYMARNE - harmoniczna" & Str(har)
            formDruk = formDruk & "prymarne-harmoniczna " & har.ToString & " "
        ElseIf horoskop = "okresharmondyrsol" Then
            lblAspekt1.Text = "ŁUKU SOLARNEGO - harmoniczna" & Str(har)
            formDruk = formDruk & "łuku solarnego-harmoniczna " & har.ToString & " "
        Else
            lblAspekt1.Text = Nothing
        End If
        If lw = "j" And aw = "1" Then lblAspekt1.Text = lblAspekt1.Text & " wektor " & Trim(iws.ToString) & "°"
        lblAspekt1.Left = lblPlanety.Left + lblPlanety.Width + 10
        lblAspekt.Refresh() : lblPlanety.Refresh() : lblAspekt1.Refresh()
        yp = y : mp = m : dp = d : gp = 0 : fp = 0 : skdp = 0
        ' sc is set to "0", so the Strefka3 call below gives GMT when unic is 1 and TDT otherwise.
        g = 0 : f = 0 : skd = 0 : sc = "0" : etra = 0 : wp = 1
        datybiez()
        ' The end date uses two-character day and month entries from nd and ng.
        naglowekTranzyt = dzienbiez & " - " & Trim(Mid(nd, 2 * dk + 1, 2)) & "." & Mid(ng, 2 * mk + 1, 2) & "."
        If yk > 0 Then
            naglowekTranzyt = naglowekTranzyt & Trim(Str(yk))
        Else
            naglowekTranzyt = naglowekTranzyt & Trim(Str(Math.Abs(yk - 1))) & " p.n.e."
        End If
        lblOsoba.Text = osobaA1 & "   " & osobaA2 & "   " & osobaA3 : lblData.Text = naglowekTranzyt
        Strefka3() : lblData.Text = lblData.Text & " " & wyraz1
        lblData.Left = dgvTabela.Left + dgvTabela.Width - lblData.Width
        ' When the date label would overlap the subtitle, it and the ayanamsa label move to other
        ' rows.
        If lblData.Left < lblAspekt1.Left + lblAspekt1.Width Then lblData.Top = CInt(35 * skalaY) : lblAyanamsa.Top = CInt(11 * skalaY)
        If ved Then
            lblAyanamsa.Visible = ved
            If ayan = "L" Then
                wyraz = "Lahiri"
            ElseIf ayan = "K" Then
                wyraz = "Krishnamurti"
            ElseIf ayan = "R" Then
                wyraz = "B.V.Raman"
            ElseIf ayan = "F" Then
                wyraz = "Fagan-Bradley"
            ElseIf ayan = "G" Then
                wyraz = "Galactic Eq. 5°Sag"
            End If
            lblAyanamsa.Text = "Ayanamsa " & wyraz
            lblAyanamsa.Left = dgvTabela.Left + dgvTabela.Width - lblAyanamsa.Width : lblAyanamsa.Refresh()
        End If
        lblOsoba.Refresh() : lblData.Refresh() : lblAyanamsa.Refresh()
        formDruk = formDruk & " " & nazwimieA & " " & naglowekTranzyt
        If ved Then formDruk = formDruk & " " & lblAyanamsa.Text
    End Sub

    ''' <summary>
    ''' Puts the time-scale label into wyraz1 according to sc and unic.
    ''' </summary>
    Private Sub Strefka3()
        If sc = "m" Then
            wyraz1 = "czas miejsc."
        ElseIf unic = 1 Then
            If sc = "0" Then
                wyraz1 = "GMT"
            ElseIf sc = "1" Then
                wyraz1 = "CŚE"
            ElseIf sc = "2" Then
                wyraz1 = "CWE"
            ElseIf sc <> "m" And sc <> "0" Then
                wyraz1 = "SC " & sc
            End If
        ElseIf sc = "0" Then
            wyraz1 = "TDT"
        ElseIf sc <> "m" Then
            wyraz1 = "efem."
        End If
    End Sub
    ''' <summary>
    ''' Captures the baseline geometry of the nine controls only once; Resize scales from these
    ''' saved values.
    ''' </summary>
    Private Sub wczytajAspektyLocal()
        Dim o() As Control = {picLogo, lblAspekt, lblPlanety, lblAspekt1, lblData, lblOsoba, lblAyanamsa, dgvTabela, lblCopy}
        If blokuj Then
            For k As Short = 0 To 8
                kartaL(k) = o(k).Left : kartaT(k) = o(k).Top : kartaW(k) = o(k).Width
                kartaH(k) = o(k).Height : kartaF(k) = o(k).Font.Size
            Next
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left corner, and skips sizing while blokResize is set or the form
    ''' has a title. Scale factors are relative to a 990 × 640 layout, and skalaF takes the smaller
    ''' one.
    ''' </summary>
    Private Sub FrmAspektyK_Activated(sender As System.Object, e As System.EventArgs) Handles MyBase.Activated
        Me.Left = 0 : Me.Top = 0
        forma = "AspektyK"
        If blokResize Or Not Me.Text = Nothing Then Exit Sub
        ' Without magnification the main window is reset to 1000 × 700.
        If Not lupka Then frmAstrolog.Width = 1000 : frmAstrolog.Height = 700
        Me.Width = frmAstrolog.Width - 10 : Me.Height = frmAstrolog.Height - 60
        skalaX = Me.Width / 990 : skalaY = Me.Height / 640
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
    End Sub

    Private Sub FrmAspektyK_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "AspektyK"
        skalaFormy = lupka
        wczytajAspektyLocal()
        ' If wybraneTlo is the grey 64,64,64, the background image is removed; otherwise the back
        ' colour is set.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else BackColor = Color.FromArgb(32, 32, 32)
        lblAspekt.Text = "TRANZYTY"
        okresowe = "t"
        ' In normal mode only the header is drawn and the main window's timer is started. When
        ' copying or magnified, the computation runs at once and kopiuj is cleared.
        If Not kopiuj And Not lupka Then
            Nagłówek()
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
        Else
            TranAspekty()
            kopiuj = False
        End If
    End Sub

    ''' <summary>
    ''' Under lupka the scale is the ratio to 990 × 640; otherwise it is 1.
    ''' </summary>
    Private Sub FrmAspektyK_Resize(sender As System.Object, e As System.EventArgs) Handles MyBase.Resize
        Dim o() As Control = {picLogo, lblAspekt, lblPlanety, lblAspekt1, lblData, lblOsoba, lblAyanamsa, dgvTabela, lblCopy}
        forma = "AspektyK"
        If blokResize Or Not Me.Text = Nothing Then Exit Sub
        Me.Width = frmAstrolog.Width - 10 : Me.Height = frmAstrolog.Height - 60
        If lupka Then
            skalaX = Me.Width / 990 : skalaY = Me.Height / 640
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1 : skalaY = 1
        End If
        ' The first resize while magnified captures the baseline and starts the main window's
        ' timer.
        If blokuj And lupka Then
            Me.Left = 0 : Me.Top = 0 : Me.MdiParent = frmAstrolog : wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
            wczytajAspektyLocal()
        End If
        ' zmianaRozmiaru marks a change of lupka since the last rescale. With no change, or with a
        ' zero scale, the handler returns early.
        zmianaRozmiaru = (lupka <> skalaFormy)
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing : Exit Sub
        ElseIf skalaX = 0 Or skalaY = 0 Or skalaFormy = lupka And Not zmianaRozmiaru Then
            Exit Sub
        End If
        If Not wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing
        If blokuj = False Then
            ' Controls 2 and 3 keep their chained left positions instead of a scaled left and
            ' width. The grid (index 7) keeps its font, which dgvTabela_Resize sets.
            For i As Short = 0 To 8
                If i = 2 Then
                    lblPlanety.Left = lblAspekt.Left + lblAspekt.Width + 10
                ElseIf i = 3 Then
                    lblAspekt1.Left = lblPlanety.Left + lblPlanety.Width + 10
                Else
                    o(i).Left = CInt(kartaL(i) * skalaX) : o(i).Width = CInt(kartaW(i) * skalaX)
                End If
                o(i).Top = CInt(kartaT(i) * skalaY) : o(i).Height = CInt(kartaH(i) * skalaY)
                If Not i = 7 Then o(i).Font = New Font(CStr(o(i).Font.Name), kartaF(i) * skalaY, o(i).Font.Style, o(i).Font.Unit)
            Next
        End If
        ' The background image comes back only at scale 1 or when both scales exceed 1, and not
        ' while wejscie is set.
        If Not wybraneTlo = Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And Not wejscie Then Me.BackgroundImage = My.Resources.niebo5
        ' The current lupka is recorded as handled only in those same cases.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then zmianaRozmiaru = False : skalaFormy = lupka
        If Not lupka Then
            ' At normal size, an overlapping date label moves to top 35 and the ayanamsa label is
            ' hidden.
            If lblData.Left < lblAspekt1.Left + lblAspekt1.Width Then
                lblData.Top = 35 : lblAyanamsa.Visible = False
            ElseIf ved Then
                lblAyanamsa.Visible = ved
                If ayan = "L" Then
                    wyraz = "Lahiri"
                ElseIf ayan = "K" Then
                    wyraz = "Krishnamurti"
                ElseIf ayan = "R" Then
                    wyraz = "B.V.Raman"
                ElseIf ayan = "F" Then
                    wyraz = "Fagan-Bradley"
                ElseIf ayan = "G" Then
                    wyraz = "Galactic Eq. 5°Sag"
                End If
                lblAyanamsa.Text = "Ayanamsa " & wyraz
                lblAyanamsa.Left = dgvTabela.Left + dgvTabela.Width - lblAyanamsa.Width : lblAyanamsa.Refresh()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Scales header and row heights and the column fonts and widths, leaving out column 16, the
    ''' blank separator. The date column gets 53 * skalaX + 20 * (skalaX - 1), so 1.5 gives 89.5,
    ''' which CInt rounds to 90.
    ''' </summary>
    Private Sub dgvTabela_Resize(sender As Object, e As EventArgs) Handles dgvTabela.Resize
        Dim intI As Integer
        dgvTabela.ColumnHeadersHeight = CInt(23 * skalaY)
        dgvTabela.RowTemplate.Height = CInt(22 * skalaY)
        colData.Width = CInt(53 * skalaX + 20 * (skalaX - 1))
        colData.HeaderCell.Style.Font = New Font("Arial", CSng(8.25 * skalaY))
        colData.DefaultCellStyle.Font = New Font("Arial", CSng(8.25 * skalaY))
        For intI = 1 To 15
            dgvTabela.Columns(intI).HeaderCell.Style.Font = New Font("Astrolog4", CSng(8.25 * skalaY), FontStyle.Regular)
            dgvTabela.Columns(intI).DefaultCellStyle.Font = New Font("Astrolog4", CSng(8.25 * skalaY), FontStyle.Regular)
            dgvTabela.Columns(intI).Width = CInt(33 * skalaX)
        Next
        For intI = 17 To 28
            dgvTabela.Columns(intI).HeaderCell.Style.Font = New Font("Astrolog4", CSng(8.25 * skalaY), FontStyle.Regular)
            dgvTabela.Columns(intI).DefaultCellStyle.Font = New Font("Astrolog4", CSng(8.25 * skalaY), FontStyle.Regular)
            dgvTabela.Columns(intI).Width = CInt(33 * skalaX)
        Next
        ' Existing rows are resized only when TranTabelka is not in the middle of adding them.
        If wypełnij Then
            For intI = 0 To wiersznum - 1 : dgvTabela.Rows(intI).Height = CInt(22 * skalaY) : Next intI
        End If
    End Sub

    ''' <summary>
    ''' wejscie is cleared when this form is shown while it is the current form, and set when it is
    ''' hidden for another form while magnified. Resize skips the background image while wejscie is
    ''' set.
    ''' </summary>
    Private Sub FrmAspektyK_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And forma = "AspektyK" Then wejscie = False : If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo5
        If lupka And Not forma = "AspektyK" And Not Me.Visible Then Me.BackgroundImage = Nothing : wejscie = True
    End Sub

    Private Sub FrmAspektyK_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate

    End Sub
End Class
