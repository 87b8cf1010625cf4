' Builds and shows a one-month astrological ephemeris calendar as an MDI child of frmAstrolog.
' Most of its working state lives in the shared Deklar module, and Proced does the date, position
' and time-zone arithmetic. ObliczKalendarz clears the per-day tables, then runs the lunar and
' solar eclipse searches, the phase search, the ingress search and the hourly aspect scan. Each
' search adds text, hh:mm and kind entries to Deklar.TABKDRUK, TABKDATA and TABKRODZ. Only then is
' maluj set and the panel repainted as a seven-column month grid, while the remaining handlers
' keep the form filling its parent and rescale its main controls.
Imports Microsoft.VisualBasic.ControlChars
Public Class frmKalendarz

    ''' <summary>
    ''' Top-left pixel of the day cell rysujTabele is drawing. Cells there are 138 wide and 90 high,
    ''' so cell index n lands at x0 = 138*(n mod 7) and y0 = 90*(n \ 7).
    ''' </summary>
    Dim x0, y0 As Integer
    ''' <summary>
    ''' Ingress records filled by szukajIngresu, one column per ingress from 1 to lping: row 0 holds
    ''' the body number, row 1 the day, row 2 the hour, row 3 the minute and row 4 the sign or house
    ''' entered.
    ''' </summary>
    Dim tabkal(4, 24) As Integer
    ''' <summary>
    ''' Per-day line bookkeeping. Column n holds a line number for body n, set by the phase, eclipse
    ''' and ingress searches. rysujTabele keeps the highest line used so far in column 0, so that
    ''' aspect lines start below it.
    ''' </summary>
    Dim wpis(31, 17) As Short
    ''' <summary>
    ''' Drawing gate. While it is False, the panel paints only a white background and rysujTabele
    ''' returns at once; ObliczKalendarz sets it to True only after every table for the month is
    ''' filled.
    ''' </summary>
    Dim maluj As Boolean = False
    ''' <summary>
    ''' Number of ingress columns in tabkal, copied from Deklar.lp when szukajIngresu ends.
    ''' </summary>
    Dim lping As Short
    ''' <summary>
    ''' Per-day total of entries. Eclipses add 2; phases, perigees, apogees and ingresses add 1
    ''' each; ObliczKalendarz finally adds the day's aspect count. rysujTabele shifts text 40 pixels
    ''' left once this total passes 6.
    ''' </summary>
    Dim wpisDnia(31) As Byte
    ''' <summary>
    ''' Perigees and apogees found by ObliczOrbite. Rows 1 and 2 hold the first and second perigee
    ''' of the month and rows 3 and 4 the first and second apogee, each as day, hour and minute in
    ''' columns 1 to 3.
    ''' </summary>
    Dim tabPer(4, 3) As Byte
    Dim tabdekD(31) As Byte
    ''' <summary>
    ''' Two time pairs per day, filled by ObliczWZKsiezyc. Columns 1-2 hold the hour and minute
    ''' stored as the "W Ks." entry, and columns 3-4 those stored as "Z Ks.". A value of 100 means
    ''' no event. obliczKulminacje scans from the first pair to the second.
    ''' </summary>
    Dim tabWZK(32, 4) As Integer
    ''' <summary>
    ''' Per-day count of eclipse, phase, perigee and apogee entries, weighted the same way as
    ''' wpisDnia.
    ''' </summary>
    Dim tabPerD(31) As Byte
    ''' <summary>
    ''' Deklar.sc as it stood after SprawdzStrefe(1) in ObliczWZKsiezyc. obliczKulminacje restores
    ''' it, because the other searches overwrite Deklar.sc with "0".
    ''' </summary>
    Dim sckal As String
    ''' <summary>
    ''' Index of the current aspect within the day being scanned by szukajAspekty; it is reset to 0
    ''' every 24 hourly steps.
    ''' </summary>
    Dim kolnum As Short
    ''' <summary>
    ''' Colour and text of each aspect, indexed by kolnum. kolasp(0) is different: it holds the
    ''' two-character day label of the current hour, and szukajAspekty converts it to a number and
    ''' uses it as the day row.
    ''' </summary>
    Dim kolkol(1000) As Color
    Dim kolasp(1000) As String
    ''' <summary>
    ''' Two-character day labels written by szukajAspekty. For example, day 5 gives " 5", because
    ''' Str puts a leading space before positive numbers and Right keeps the last two characters.
    ''' </summary>
    Dim datunia(31) As String
    ''' <summary>
    ''' Aspect count per day. It is added into wpisDnia and gives rysujTabele the number of aspect
    ''' lines to draw.
    ''' </summary>
    Dim tabIle(31) As Short
    ''' <summary>
    ''' For each day and aspect number: the glyph text, the hh:mm text and the colour chosen from
    ''' the aspect angle.
    ''' </summary>
    Dim tabAsp(31, 24) As String
    Dim tabCzas(31, 24) As String
    Dim tabKol(31, 24) As Color
    Dim tabWez(4, 3) As Byte
    Dim tabWezD(31) As Byte
    ''' <summary>
    ''' Eclipse records: column 1 for the lunar eclipse of the month and column 2 for the solar one.
    ''' Row 0 holds the kind (1 or 2), row 1 the day, row 2 the hour, row 3 the minute and row 4 the
    ''' type code from obliczZacme.
    ''' </summary>
    Dim tabZac(4, 2) As Integer
    ''' <summary>
    ''' True until wczytajDaneLocal has captured the design-time layout; Resize rescales controls
    ''' only after it becomes False.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' Value of Deklar.lupka at the last completed layout. Resize treats any difference from the
    ''' current value as a scaling change.
    ''' </summary>
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' Set when the form is hidden while scaling is on and another form is active. While it is
    ''' True, Resize does not put the background image back.
    ''' </summary>
    Dim wejscie As Boolean = False
    ''' <summary>
    ''' Design-time left, width, top, height and font size of the seven controls listed in
    ''' wczytajDaneLocal, in that order. Resize scales from these saved values, so repeated resizes
    ''' do not compound.
    ''' </summary>
    Dim kartaL(6), kartaW(6), kartaT(6), kartaH(6) As Integer
    Dim kartaF(6) As Single

    ''' <summary>
    ''' Recomputes every calendar entry for the month in Deklar.m and Deklar.y, then repaints.
    ''' Deklar.ved, the month and the year are saved in locals and restored at the end, because the
    ''' searches below overwrite them.
    ''' </summary>
    Public Sub ObliczKalendarz()

        Me.Cursor = Cursors.WaitCursor
        Proced.menuHide()
        frmAstrolog.mnuNowy.Visible = True
        frmAstrolog.mnuKontynuacja.Visible = True
        Proced.menuShow()
        ' Blanks the panel first. With maluj False the Paint handler only fills white, so
        ' half-built tables are never drawn while the searches run.
        maluj = False
        panKalendarz.Refresh()
        Dim a As Integer
        Dim b As Boolean
        Dim c As Integer
        Dim d, e, f, g As Byte
        Dim h As Short
        Dim j, k, l As Byte
        ' Only the plain ephemeris calendar sets its own title and lw "f". With lw "f",
        ' szukajAspekty compares the bodies with each other instead of with the Deklar.sA
        ' positions.
        If Deklar.horoskop = "kalendarz" Then
            lblKalendarz.Text = "KALENDARZ EFEMERYDALNY"
            lblOsoba.Text = Nothing
            Deklar.lw = "f"
            ' Month names are read as fixed 11-character fields, so month m starts at 11*m-10. For
            ' example, March reads characters 23 to 33, and Trim removes the padding.
            Deklar.formDruk = "Kalendarz efemerydalny " & Trim(Mid(Deklar.miesiac, 11 * Deklar.m - 10, 11)) & Str(Deklar.y) & " " & Deklar.mt
        End If

        lblKalendarz.Text = lblKalendarz.Text & "  " & Trim(Mid(Deklar.miesiac, 11 * Deklar.m - 10, 11)) & Str(Deklar.y)
        lblData.Text = Deklar.mt & ", "
        ' Chooses the caption for the time used; the tests run in order, so a numeric Deklar.tetka
        ' wins over Deklar.sc. In the fourth test And binds tighter than Or, giving (positive
        ' whole sc) Or (sc evaluates to 0). A whole sc selects a 15-character name field at
        ' 15*sc+1, so sc "2" reads characters 31 to 45; any other sc is shown as a raw zone value.
        If Deklar.tetka = "m" Or Deklar.sc = "m" Then
            lblData.Text = lblData.Text & "czas miejscowy"
        ElseIf Val(Deklar.tetka) > 0 Then
            lblData.Text = lblData.Text & "czas urzędowy"
        ElseIf Deklar.tetka = "n" Or Deklar.tetka = "0" Or Deklar.sc = "0" Then
            lblData.Text = lblData.Text & "czas uniwersalny"
        ElseIf Val(Deklar.sc) > 0 And Int(Val(Deklar.sc)) = Val(Deklar.sc) Or Val(Deklar.sc) = 0 Then
            lblData.Text = lblData.Text & "czas " & Trim(Mid(Deklar.cz, CByte(15 * Val(Deklar.sc) + 1), 15))
        Else
            lblData.Text = lblData.Text & "strefa czasowa " & Deklar.sc
        End If

        If Deklar.uniw = 0 Then lblData.Text = lblData.Text & " efem."
        ' Right-aligns the date label with the panel's right edge, using the label's current
        ' width.
        lblData.Left = panKalendarz.Left + panKalendarz.Width - lblData.Width
        lblKalendarz.Refresh()
        lblOsoba.Refresh()
        lblData.Refresh()
        frmAstrolog.menuForm.Enabled = False
        frmAstrolog.menuForm.Refresh()
        ' The original Deklar.ved, month and year are kept in b, a and c and restored at the end
        ' of the method.
        b = Deklar.ved
        Deklar.d = 1
        Deklar.mp = Deklar.m
        a = Deklar.mp
        Deklar.yp = Deklar.y
        c = Deklar.yp
        Proced.datajul()
        Deklar.ved = False
        ' Gets the weekday of day 1. A result of 0 becomes 7 (True converts to -1 in VB, so 7 is
        ' added only in that case). Day 1 goes to grid column dt-1, so this puts that weekday in
        ' column 6, the Niedziela column.
        Proced.SprawdzDzienTygodnia(1, Deklar.mp, Deklar.yp)
        Deklar.dt = Deklar.dt - 7 * (Deklar.dt = 0)

        ' verdat is relied on for Deklar.wd, which bounds the day loops below.
        Proced.verdat()

        For d = 0 To 5
            For e = 0 To 6
                Deklar.panTabela(d, e) = Nothing
            Next
        Next

        ' Fills the grid with day labels. Cell index dt+f-2 is split into row ik and column ij;
        ' with dt = 3, day 1 goes to row 0 column 2, and day 6 (index 7) goes to row 1 column 0.
        For f = 1 To Deklar.wd
            Deklar.ij = Deklar.dt + f - 2 - 7 * Int((Deklar.dt + f - 2) / 7)
            Deklar.ik = Int((Deklar.dt + f - 2) / 7)
            Deklar.panTabela(Deklar.ik, Deklar.ij) = f.ToString
        Next

        ' Clears the text and time slots and the per-day counters for all 31 rows, so a shorter
        ' month does not keep entries left from an earlier run.
        For g = 1 To 31
            For h = 0 To 12
                Deklar.TABKDRUK(g, h) = Nothing
                Deklar.TABKDATA(g, h) = Nothing
            Next h
            wpisDnia(g) = 0
            tabPerD(g) = 0
            tabIle(g) = 0
            For j = 1 To 12
                wpis(g, j) = 0
            Next j
        Next g

        ' Clears the phase and eclipse records that the drawing code reads.
        For k = 1 To 5
            Deklar.zac(0, k) = 0
            Deklar.zac(1, k) = 0
            Deklar.zac(2, k) = 0
            Deklar.zac(3, k) = 0
            Deklar.zac(4, k) = 0
        Next k

        ' Lunar eclipse search (aw "6"). When obliczZacme reports Deklar.lp = 1, the day is read
        ' from Deklar.d and the time from gp/fp. The eclipse takes slot 1 of that day, sets the
        ' day's count to "1" and counts double in wpisDnia and tabPerD.
        Deklar.aw = "6"
        obliczZacme()
        If Deklar.lp = 1 Then
            Deklar.TABKDRUK(Deklar.d, 1) = "Zaćm.Ks. "
            Deklar.TABKDRUK(Deklar.d, 0) = "1"
            Deklar.TABKRODZ(Deklar.d, 1) = 1
            tabZac(0, Deklar.lp) = 1
            tabZac(1, Deklar.lp) = Deklar.d
            wpisDnia(Deklar.d) = wpisDnia(Deklar.d) + 2
            tabPerD(Deklar.d) = tabPerD(Deklar.d) + 2
            tabZac(2, Deklar.lp) = Deklar.gp
            tabZac(3, Deklar.lp) = Deklar.fp
            tabZac(4, Deklar.lp) = Deklar.lk
            Deklar.wyraz1 = Deklar.wyraz
            ' Times are built from two-character fields of Deklar.ng: value v is read at position
            ' 2*v+1. For example, hour 7 reads characters 15-16 and minute 5 reads characters
            ' 11-12.
            Deklar.TABKDATA(Deklar.d, 1) = Mid(Deklar.ng, 2 * Deklar.gp + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.fp + 1, 2)
            ' Type codes 1, 2 and 3 select the lunar eclipse wording; any other value leaves
            ' wyraz2 unchanged.
            If Deklar.lk = 1 Then
                Deklar.wyraz2 = "półcieniowe"
            ElseIf Deklar.lk = 2 Then
                Deklar.wyraz2 = "częściowe"
            ElseIf Deklar.lk = 3 Then
                Deklar.wyraz2 = "całkowite"
            End If
        End If

        ' Solar eclipse search (aw "7"), reported as Deklar.lp = 2. Its type codes 0, 1 and 2 map
        ' to częściowe, obrączkowe and całkowite, one step lower than the lunar scale.
        Deklar.aw = "7"
        obliczZacme()
        If Deklar.lp = 2 Then
            Deklar.TABKDRUK(Deklar.d, 1) = "Zaćm.Sł. "
            Deklar.TABKDRUK(Deklar.d, 0) = "1"
            Deklar.TABKRODZ(Deklar.d, 1) = 2
            tabZac(0, Deklar.lp) = 2
            tabZac(1, Deklar.lp) = Deklar.d
            wpisDnia(Deklar.d) = wpisDnia(Deklar.d) + 2
            tabPerD(Deklar.d) = tabPerD(Deklar.d) + 2
            tabZac(2, Deklar.lp) = Deklar.gp
            tabZac(3, Deklar.lp) = Deklar.fp
            tabZac(4, Deklar.lp) = Deklar.lk
            Deklar.wyraz3 = Deklar.wyraz
            Deklar.TABKDATA(Deklar.d, 1) = Mid(Deklar.ng, 2 * Deklar.gp + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.fp + 1, 2)
            If Deklar.lk = 0 Then
                Deklar.wyraz4 = "częściowe"
            ElseIf Deklar.lk = 1 Then
                Deklar.wyraz4 = "obrączkowe"
            ElseIf Deklar.lk = 2 Then
                Deklar.wyraz4 = "całkowite"
            End If
        End If

        ' Runs the phases, then the ingresses (aw "5"), then the aspects (aw "4"). Phases write
        ' slot 1 only while it is empty, so an eclipse day keeps its eclipse text. Ingresses and
        ' aspects take the first free slot and raise the count, which is why they must come after
        ' the eclipse and phase searches.
        Deklar.d = 1
        obliczFazy()
        Deklar.aw = "5"
        szukajIngresu()
        Deklar.aw = "4"
        szukajAspekty()

        ' Aspect lines are added to each day's entry total only after all searches, because
        ' szukajAspekty keeps its per-day totals separately in tabIle.
        For l = 1 To 31
            wpisDnia(l) = wpisDnia(l) + tabIle(l)
        Next

        ' Restores the month, year, Deklar.ved and a zero time. Deklar.d is left at 1, which
        ' rysujTabele relies on when it computes the weekday.
        Deklar.aw = "16"
        maluj = True
        Deklar.d = 1
        Deklar.mp = a
        Deklar.m = Deklar.mp
        Deklar.yp = c
        Deklar.y = Deklar.yp
        Deklar.g = 0
        Deklar.f = 0
        Deklar.ved = b
        ' The tables are complete: enable drawing and repaint the grid with the entries.
        maluj = True
        panKalendarz.Refresh()
        frmAstrolog.menuForm.Enabled = True
        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Turns the minute count in Deklar.z1 into Deklar.g and Deklar.f, plus an hh:mm string in
    ''' Deklar.wyraz. Int rounds down, so the value is wrapped into 0-1439 even when negative: 1500
    ''' gives 60 (01:00), and -30 gives 1410 (23:30).
    ''' </summary>
    Private Sub oblczas()

        Deklar.z1 = Deklar.z1 - 1440 * Int(Deklar.z1 / 1440)
        Deklar.g = Int(Deklar.z1 / 60)
        Deklar.f = Deklar.z1 - 60 * Deklar.g
        Proced.badf()
        Proced.badg()
        Proced.badd()
        Deklar.wyraz = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)

    End Sub

    ''' <summary>
    ''' Finds the new moons, quarters and full moons of the month. lun counts lunations from 2000 in
    ''' quarter steps: a fraction of .0 means new moon, .25 first quarter, .5 full moon and .75 last
    ''' quarter. The mean time computed from lun is then corrected by the periodic series that
    ''' matches that fraction.
    ''' </summary>
    Private Sub obliczFazy()

        Deklar.lpzac = 0
        Deklar.yk = Deklar.yp
        Deklar.y = Deklar.yp
        Deklar.m = Deklar.mp
        Deklar.sc = "0"
        Dim A1, A2, A3, A4, A5, A6, A7, A8, A9, A10, A11, A12, A13, A14, E, F As Double
        ' Starting estimate. For March 2024, (24 + 2.5/12) * 12.3685 = 299.42; Int and -0.5 give
        ' 298.5, a full moon before the month, so early phases are not missed. The year test adds
        ' -1 (True) only for years after 5503.
        Dim lun As Single = ((Deklar.y - 2000) + (Deklar.m - 0.5) / 12) * 12.3685
        lun = Int(lun) - 0.5 + (Deklar.y > 5503)
        Deklar.lpzac = 0

        ' Loops until the phase date leaves the target year, but records only results in the
        ' target month, so an early month steps through the rest of the year.
        While Deklar.y <= Deklar.yp
            Dim Mp, M, Om As Double
            ' T is lun measured in units of 1236.85 lunations. The polynomials below give the mean
            ' time jde and, after reduction to 0-360 with Int, the angles E, F, M, Mp and Om used
            ' by the correction series.
            Dim T As Double = lun / 1236.85
            Deklar.jde = 2451550.09765 + (29.530588853 * lun) + (0.0001337 * T ^ 2) - (0.00000015 * T ^ 3) + (0.00000000073 * T ^ 4)
            E = 1 - (0.002516 * T) - (0.0000074 * T ^ 2)
            F = 160.7108 + (390.67050274 * lun) - (0.0016341 * T ^ 2) - (0.00000227 * T ^ 3) + (0.000000011 * T ^ 4)
            F = F - 360 * Int(F / 360)
            M = 2.5534 + (29.10535669 * lun) - (0.0000218 * T ^ 2) - (0.00000011 * T ^ 3)
            M = M - 360 * Int(M / 360)
            Mp = 201.5643 + (385.81693528 * lun) + (0.0107438 * T ^ 2) + (0.00001239 * T ^ 3) - (0.000000058 * T ^ 4)
            Mp = Mp - 360 * Int(Mp / 360)
            Om = 124.7746 - (1.5637558 * lun) + (0.0020691 * T ^ 2) + (0.00000215 * T ^ 3)
            Om = Om - 360 * Int(Om / 360)
            A1 = 299.77 + (0.107408 * lun) - (0.009173 * T ^ 2)
            A2 = 251.88 + (0.016321 * lun)
            A3 = 251.83 + (26.651886 * lun)
            A4 = 349.42 + (36.412478 * lun)
            A5 = 84.66 + (18.206239 * lun)
            A6 = 141.74 + (53.303771 * lun)
            A7 = 207.14 + (2.453732 * lun)
            A8 = 154.84 + (7.30686 * lun)
            A9 = 34.52 + (27.261239 * lun)
            A10 = 207.19 + (0.121824 * lun)
            A11 = 291.34 + (1.844379 * lun)
            A12 = 161.72 + (24.198154 * lun)
            A13 = 239.56 + (25.513099 * lun)
            A14 = 331.55 + (3.592518 * lun)
            ' lun is a Single stepped by 0.25, which is exact in binary, so these equality tests
            ' on its fraction select the phase reliably.
            If lun = Int(lun) Then
                Deklar.jde = Deklar.jde - (0.4072 * Math.Sin(Mp * Deklar.q)) + (0.17241 * E * Math.Sin(M * Deklar.q)) + (0.01608 * Math.Sin(2 * Mp * Deklar.q))
                Deklar.jde = Deklar.jde + (0.01039 * Math.Sin(2 * F * Deklar.q)) + (0.00739 * E * Math.Sin((Mp - M) * Deklar.q)) - (0.00514 * E * Math.Sin((Mp + M) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00208 * E * E * Math.Sin(2 * M * Deklar.q)) - (0.00111 * Math.Sin((Mp - 2 * F) * Deklar.q)) - (0.00057 * Math.Sin((Mp + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00056 * E * Math.Sin((2 * Mp + M) * Deklar.q)) - (0.00042 * Math.Sin(3 * Mp * Deklar.q)) + (0.00042 * E * Math.Sin((M + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00038 * E * Math.Sin((M - 2 * F) * Deklar.q)) - (0.00024 * E * Math.Sin((2 * Mp - M) * Deklar.q)) - (0.00017 * Math.Sin(Om * Deklar.q))
                Deklar.jde = Deklar.jde - (0.00007 * Math.Sin((Mp + 2 * M) * Deklar.q)) + (0.00004 * Math.Sin(2 * (Mp - F) * Deklar.q)) + (0.00004 * Math.Sin(3 * M * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00003 * Math.Sin((Mp + M - 2 * F) * Deklar.q)) + (0.00003 * Math.Sin(2 * (Mp + F) * Deklar.q)) - (0.00003 * Math.Sin((Mp + M + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00003 * Math.Sin((Mp - M + 2 * F) * Deklar.q)) - (0.00002 * Math.Sin((Mp - M - 2 * F) * Deklar.q)) - (0.00002 * Math.Sin((3 * Mp + M) * Deklar.q)) + (0.00002 * Math.Sin(4 * Mp * Deklar.q))
            ElseIf lun = Int(lun) + 0.5 Then
                Deklar.jde = Deklar.jde - (0.40614 * Math.Sin(Mp * Deklar.q)) + (0.17302 * E * Math.Sin(M * Deklar.q)) + (0.01614 * Math.Sin(2 * Mp * Deklar.q))
                Deklar.jde = Deklar.jde + (0.01043 * Math.Sin(2 * F * Deklar.q)) + (0.00734 * E * Math.Sin((Mp - M) * Deklar.q)) - (0.00515 * E * Math.Sin((Mp + M) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00209 * E * E * Math.Sin(2 * M * Deklar.q)) - (0.00111 * Math.Sin((Mp - 2 * F) * Deklar.q)) - (0.00057 * Math.Sin((Mp + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00056 * E * Math.Sin((2 * Mp + M) * Deklar.q)) - (0.00042 * Math.Sin(3 * Mp * Deklar.q)) + (0.00042 * E * Math.Sin((M + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00038 * E * Math.Sin((M - 2 * F) * Deklar.q)) - (0.00024 * E * Math.Sin((2 * Mp - M) * Deklar.q)) - (0.00017 * Math.Sin(Om * Deklar.q))
                Deklar.jde = Deklar.jde - (0.00007 * Math.Sin((Mp + 2 * M) * Deklar.q)) + (0.00004 * Math.Sin(2 * (Mp - F) * Deklar.q)) + (0.00004 * Math.Sin(3 * M * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00003 * Math.Sin((Mp + M - 2 * F) * Deklar.q)) + (0.00003 * Math.Sin(2 * (Mp + F) * Deklar.q)) - (0.00003 * Math.Sin((Mp + M + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00003 * Math.Sin((Mp - M + 2 * F) * Deklar.q)) - (0.00002 * Math.Sin((Mp - M - 2 * F) * Deklar.q)) - (0.00002 * Math.Sin((3 * Mp + M) * Deklar.q)) + (0.00002 * Math.Sin(4 * Mp * Deklar.q))
            Else
                ' The two quarter phases share one series; W is then added for the .25 quarter and
                ' subtracted for the .75 quarter.
                Deklar.jde = Deklar.jde - (0.62801 * Math.Sin(Mp * Deklar.q)) + (0.17172 * E * Math.Sin(M * Deklar.q)) - (0.01183 * E * Math.Sin((Mp + M) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00862 * Math.Sin(2 * Mp * Deklar.q)) + (0.00804 * Math.Sin(2 * F * Deklar.q)) + (0.00454 * E * Math.Sin((Mp - M) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00204 * E * E * Math.Sin(2 * M * Deklar.q)) - (0.0018 * Math.Sin((Mp - 2 * F) * Deklar.q)) - (0.0007 * Math.Sin((Mp + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde - (0.0004 * Math.Sin(3 * Mp * Deklar.q)) - (0.00034 * E * Math.Sin((2 * Mp - M) * Deklar.q)) + (0.00032 * E * Math.Sin((M + 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00032 * E * Math.Sin((M - 2 * F) * Deklar.q)) - (0.00028 * E * E * Math.Sin((Mp + 2 * M) * Deklar.q)) + (0.00027 * E * Math.Sin((2 * Mp + M) * Deklar.q))
                Deklar.jde = Deklar.jde - (0.00017 * Math.Sin(Om * Deklar.q)) - (0.00005 * Math.Sin((Mp - M - 2 * F) * Deklar.q)) + (0.00004 * Math.Sin(2 * (Mp + F) * Deklar.q))
                Deklar.jde = Deklar.jde - (0.00004 * Math.Sin((Mp + M + 2 * F) * Deklar.q)) + (0.00004 * Math.Sin((Mp - 2 * M) * Deklar.q)) + (0.00003 * Math.Sin((Mp + M - 2 * F) * Deklar.q))
                Deklar.jde = Deklar.jde + (0.00003 * Math.Sin(3 * M * Deklar.q)) + (0.00002 * Math.Sin(2 * (Mp - F) * Deklar.q)) + (0.00002 * Math.Sin((Mp - M + 2 * F) * Deklar.q)) - (0.00002 * Math.Sin((3 * Mp + M) * Deklar.q))
                Dim W As Double = 0.00306 - (0.00038 * E * Math.Cos(M * Deklar.q)) + (0.00026 * Math.Cos(Mp * Deklar.q)) - (0.00002 * Math.Cos((Mp - M) * Deklar.q)) + (0.00002 * Math.Cos((Mp + M) * Deklar.q)) + (0.00002 * Math.Cos(2 * F * Deklar.q))
                If lun = Int(lun) + 0.25 Then
                    Deklar.jde = Deklar.jde + W
                ElseIf lun = Int(lun) + 0.75 Then
                    Deklar.jde = Deklar.jde - W
                End If
            End If
            ' Further small terms from the angles A1 to A14 apply to every phase.
            Deklar.jde = Deklar.jde + (0.000325 * Math.Sin(A1 * Deklar.q)) + (0.000165 * Math.Sin(A2 * Deklar.q)) + (0.000164 * Math.Sin(A3 * Deklar.q)) + (0.000126 * Math.Sin(A4 * Deklar.q)) + (0.00011 * Math.Sin(A5 * Deklar.q))
            Deklar.jde = Deklar.jde + (0.000062 * Math.Sin(A6 * Deklar.q)) + (0.00006 * Math.Sin(A7 * Deklar.q)) + (0.000056 * Math.Sin(A8 * Deklar.q)) + (0.000047 * Math.Sin(A9 * Deklar.q)) + (0.000042 * Math.Sin(A10 * Deklar.q))
            Deklar.jde = Deklar.jde + (0.00004 * Math.Sin(A11 * Deklar.q)) + (0.000037 * Math.Sin(A12 * Deklar.q)) + (0.000035 * Math.Sin(A13 * Deklar.q)) + (0.000023 * Math.Sin(A14 * Deklar.q))
            Deklar.jd = Deklar.jde
            ' With Deklar.unic = 1, Proced.dete adjusts the time before datakal runs. datakal
            ' receives 4 - (Not Deklar.Greenwich): as a Boolean, True gives 4 and False gives 5,
            ' because Not False is -1.
            If Deklar.unic = 1 Then Proced.dete()
            Proced.datakal(4 - (Not Deklar.Greenwich))

            ' Only phases in the target month are stored. Deklar.zac columns run from 1 to lpzac,
            ' holding day, hour, minute and the phase 0-3, computed as CInt(4 * fraction of lun).
            If Deklar.y = Deklar.yp And Deklar.m = Deklar.mp Then
                Deklar.lpzac = Deklar.lpzac + 1
                Proced.datybiez()
                Deklar.v = Deklar.jd - 2451545
                Proced.ksiezyc()
                Deklar.zac(1, Deklar.lpzac) = Deklar.d
                Deklar.zac(2, Deklar.lpzac) = Deklar.g
                Deklar.zac(3, Deklar.lpzac) = Deklar.f
                Deklar.zac(4, Deklar.lpzac) = CInt(4 * (lun - Int(lun)))
                ' A slot 1 that already holds an eclipse is kept. Otherwise the phase takes slot
                ' 1, a count of "1" and kind 3 + phase (3 to 6). The Paint handler maps that kind
                ' to the image Faza(kind-3).bmp.
                If Deklar.TABKDRUK(Deklar.d, 1) = Nothing Then
                    If Deklar.zac(4, Deklar.lpzac) = 0 Then
                        Deklar.TABKDRUK(Deklar.d, 1) = "Nów "
                    ElseIf Deklar.zac(4, Deklar.lpzac) = 1 Then
                        Deklar.TABKDRUK(Deklar.d, 1) = "I kwadra "
                    ElseIf Deklar.zac(4, Deklar.lpzac) = 2 Then
                        Deklar.TABKDRUK(Deklar.d, 1) = "Pełnia "
                    ElseIf Deklar.zac(4, Deklar.lpzac) = 3 Then
                        Deklar.TABKDRUK(Deklar.d, 1) = "III kwadra "
                    End If
                    Deklar.TABKDRUK(Deklar.d, 0) = "1"
                    Deklar.TABKDATA(Deklar.d, 1) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
                    Deklar.TABKRODZ(Deklar.d, 1) = 3 + Deklar.zac(4, Deklar.lpzac)
                End If
                wpisDnia(Deklar.d) = wpisDnia(Deklar.d) + 1
                tabPerD(Deklar.d) = tabPerD(Deklar.d) + 1
                For n As Byte = 1 To 12
                    If wpis(Deklar.d, n) = 0 Then wpis(Deklar.d, n) = 1
                Next
            End If
            lun = lun + 0.25

        End While

    End Sub

    ''' <summary>
    ''' For each day, finds the minute of highest altitude between the two times stored in tabWZK
    ''' and records it in Deklar.tabKul and as a "Kulm" entry of kind 15; 100 in tabKul means none
    ''' was found. Deklar.sc is reset to the zone saved in sckal, so ObliczWZKsiezyc must run first.
    ''' </summary>
    Private Sub obliczKulminacje()

        Dim z As Short
        Dim odpg As Integer
        Dim wyj As Double = 0
        Deklar.m = Deklar.mp
        Deklar.y = Deklar.yp
        Proced.verdat()
        Deklar.sc = sckal
        Dim p1, p2 As Short

        For i1 As Short = 1 To Deklar.wd
            Deklar.tabKul(i1, 1) = 100
            Deklar.tabKul(i1, 2) = 100
        Next
        ' Starts at day 0 when day 1's first time is later than its second time (True adds -1), so
        ' an event that began the day before the month is still searched.
        For d1 As Short = 1 + (tabWZK(1, 1) > tabWZK(1, 3)) To Deklar.wd
            Deklar.d = d1 : Dim km As Short = 20 : odpg = 0 : Dim yp As Short : wyj = 0
            ' A day is searched only when its first-pair hour or minute lies strictly between 0
            ' and 100; 100 means no event.
            If tabWZK(Deklar.d, 1) > 0 And tabWZK(Deklar.d, 1) < 100 Or tabWZK(Deklar.d, 2) > 0 And tabWZK(Deklar.d, 2) < 100 _
            Or Deklar.d = 0 Then
                ' Sets the scan window in minutes, from p2 to p1. For day 0 it runs from 1440 to
                ' 1440 plus day 1's second time. Otherwise it runs from the first time to the same
                ' day's second time if that is later, else to the next day's second time plus 1440
                ' (a start at 20:00 and an end at 07:30 next day give 1200 to 1890), else to 1440.
                If (Deklar.d = 0) Then
                    Deklar.g = 0 : Deklar.f = 1440 : p2 = 1440 : p1 = 1440 + (60 * tabWZK(1, 3)) + tabWZK(1, 4)
                Else
                    Deklar.g = tabWZK(Deklar.d, 1) : Deklar.f = tabWZK(Deklar.d, 2) : p2 = 60 * Deklar.g + Deklar.f
                    If tabWZK(Deklar.d, 1) < tabWZK(Deklar.d, 3) And tabWZK(Deklar.d, 3) < 100 Then
                        p1 = (60 * tabWZK(Deklar.d, 3)) + tabWZK(Deklar.d, 4)
                    ElseIf Deklar.d < Deklar.wd And tabWZK(Deklar.d + 1, 3) < 100 Then
                        p1 = 1440 + (60 * tabWZK(Deklar.d + 1, 3)) + tabWZK(Deklar.d + 1, 4)
                    Else
                        p1 = 1440
                    End If
                End If
                ' Two passes. The first uses 20-minute steps until the altitude first drops; then
                ' the search steps back 40 minutes and repeats with 1-minute steps over a
                ' 40-minute window. km shows which pass is running, and the loop ends after the
                ' fine pass.
                While True
                    For yp = p2 To p1 Step km
                        Deklar.f = Deklar.f + km
                        Proced.czasgw()
                        Proced.ksiezyc()
                        ' Ecliptic-to-equatorial conversion by Deklar.eps. The declination
                        ' ygrek(2) is an arcsine written with Atan. The Atan result for the right
                        ' ascension rek(2) gets pi added when y1 < 0, and 2*pi when x1 < 0 and y1
                        ' > 0, so it lands in the right quadrant.
                        Deklar.ygrek(2) = Math.Sin(Deklar.va(2) * Deklar.q) * Math.Cos(Deklar.eps) + Math.Sin(Deklar.eps) * Math.Cos(Deklar.va(2) * Deklar.q) * Math.Sin(Deklar.s(2) * Deklar.q)
                        Deklar.ygrek(2) = Math.Atan(Deklar.ygrek(2) / Math.Sqrt(1 - (Deklar.ygrek(2) * Deklar.ygrek(2)))) / Deklar.q
                        Deklar.x1 = Math.Cos(Deklar.eps) * Math.Cos(Deklar.va(2) * Deklar.q) * Math.Sin(Deklar.s(2) * Deklar.q) - (Math.Sin(Deklar.eps) * Math.Sin(Deklar.va(2) * Deklar.q))
                        Deklar.y1 = Math.Cos(Deklar.va(2) * Deklar.q) * Math.Cos(Deklar.s(2) * Deklar.q)
                        Deklar.rek(2) = Math.Atan(Deklar.x1 / Deklar.y1)
                        Deklar.rek(2) = Deklar.rek(2) - (Deklar.pi * (Deklar.y1 < 0))
                        Deklar.rek(2) = Deklar.rek(2) - (Deklar.pi2 * (Deklar.x1 < 0 And Deklar.y1 > 0))
                        Deklar.rek(2) = Deklar.rek(2) / Deklar.q
                        ' y1 = Deklar.lc minus the right ascension, wrapped into 0-360. Together
                        ' with Deklar.bm it feeds the quadrant-corrected angle z1 and the altitude
                        ' wysokosc(2), which is taken through an arcsine.
                        Deklar.y1 = Deklar.lc - Deklar.rek(2)
                        Deklar.y1 = Deklar.y1 - 360 * Int(Deklar.y1 / 360)
                        Deklar.z1 = Math.Sin(Deklar.y1 * Deklar.q) / (Math.Cos(Deklar.y1 * Deklar.q) * Math.Sin(Deklar.bm * Deklar.q) - Math.Tan(Deklar.ygrek(2) * Deklar.q) * Math.Cos(Deklar.bm * Deklar.q))
                        Deklar.z1 = Math.Atan(Deklar.z1)
                        Deklar.z1 = Deklar.z1 - (Deklar.pi * (((Math.Cos(Deklar.y1 * Deklar.q) * Math.Sin(Deklar.bm * Deklar.q) - Math.Tan(Deklar.ygrek(2) * Deklar.q) * Math.Cos(Deklar.bm * Deklar.q)) < 0)))
                        Deklar.z1 = Deklar.z1 - (Deklar.pi2 * (((Math.Cos(Deklar.y1 * Deklar.q) * Math.Sin(Deklar.bm * Deklar.q) - Math.Tan(Deklar.ygrek(2) * Deklar.q) * Math.Cos(Deklar.bm * Deklar.q)) > 0) And (Math.Sin(Deklar.y1 * Deklar.q) < 0)))
                        Deklar.wysokosc(2) = Math.Sin(Deklar.bm * Deklar.q) * Math.Sin(Deklar.ygrek(2) * Deklar.q) + (Math.Cos(Deklar.bm * Deklar.q) * Math.Cos(Deklar.ygrek(2) * Deklar.q) * Math.Cos(Deklar.y1 * Deklar.q))
                        Deklar.wysokosc(2) = Math.Asin(Deklar.wysokosc(2)) / Deklar.q
                        ' While the altitude is below 0, it is only tracked. Above 0 the scan
                        ' continues as long as the altitude rises; at the first drop it moves
                        ' Deklar.f back two steps, so the peak falls inside the next, finer
                        ' window.
                        If Deklar.wysokosc(2) < 0 Then
                            wyj = Deklar.wysokosc(2)
                        Else
                            If wyj < Deklar.wysokosc(2) Then
                                wyj = Deklar.wysokosc(2)
                            Else
                                Deklar.f = Deklar.f - (2 * km)
                                Exit For
                            End If
                        End If
                    Next
                    If km <> 20 Then Exit While
                    km = 1
                    Proced.badf()
                    Proced.badg()
                    Proced.badd()
                    p2 = 60 * Deklar.g + Deklar.f
                    p1 = p2 + 40
                    wyj = 0
                End While
                ' Adds one minute, converts with SprawdzStrefe(1) and normalises the time. If the
                ' day changed, or the scan started from day 0, odpg becomes 1 and the entry goes
                ' to row d1 + 1.
                Deklar.f = Deklar.f + 1
                Proced.SprawdzStrefe(1)
                Proced.badf()
                Proced.badg()
                Proced.badd()
                odpg = -((Deklar.d <> d1) Or (Deklar.d = 0))
                ' The entry is stored only if the result is still inside the month; it takes the
                ' first free slot of the 12.
                If Deklar.d <= Deklar.wd And Deklar.m = Deklar.mp Then
                    Deklar.tabKul(d1 + odpg, 1) = Deklar.g
                    Deklar.tabKul(d1 + odpg, 2) = Deklar.f
                    For i As Short = 1 To 12
                        If Deklar.TABKDRUK(d1 + odpg, i) = Nothing Then
                            Deklar.TABKDRUK(d1 + odpg, i) = "Kulm "
                            z = Deklar.TABKDRUK(Deklar.d, 0)
                            Deklar.TABKDRUK(d1 + odpg, 0) = (z + 1).ToString
                            Deklar.TABKDATA(d1 + odpg, i) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
                            Deklar.TABKRODZ(d1 + odpg, i) = 15
                            Exit For
                        End If
                    Next
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Finds the month's perigees and apogees. i counts steps of 27.55454988 days in halves:
    ''' integer values give a perigee ("Pg", kind 7) and half values an apogee ("Ag", kind 8). Each
    ''' is corrected by its own periodic series before datakal(5) turns it into a date.
    ''' </summary>
    Private Sub ObliczOrbite()

        Dim lo, l As Double
        Dim z As Short
        Dim i As Single
        Dim R, dlon, c2 As Double
        Dim pn, pg As Boolean
        pn = False : pg = False
        Deklar.y = Deklar.yp

        ' Starts at the beginning of the year. For 2024, 24.03 * 13.2555 = 318.53, and Int minus
        ' 0.5 gives 317.5, an apogee step.
        i = ((Deklar.y - 1999.97) * 13.2555)
        i = Int(i) - 0.5
        For d As Byte = 1 To 4
            tabPer(d, 1) = 0 : tabPer(d, 2) = 0 : tabPer(d, 3) = 0
        Next
        ' Like obliczFazy, walks until the date leaves the target year and records only results in
        ' the target month. i is a Single stepped by 0.5, so the integer tests are exact.
        While Deklar.y <= Deklar.yp
            c2 = i / 1325.55
            Deklar.jde = 2451534.6698 + (27.55454988 * i) - (0.0006886 * c2 * c2) - (0.000001098 * c2 * c2 * c2) + (0.0000000052 * c2 * c2 * c2 * c2)
            lo = 171.9179 + (335.9106046 * i) - (0.010025 * c2 * c2) - (0.00001156 * c2 * c2 * c2) + (0.000000055 * c2 * c2 * c2 * c2)
            lo = lo - 360 * Int(lo / 360)
            R = 347.3477 + (27.1577721 * i) - (0.0008323 * c2 * c2) - (0.000001 * c2 * c2 * c2)
            R = R - 360 * Int(R / 360)
            l = 316.6109 + (364.5287911 * i) - (0.0125131 * c2 * c2) - (0.0000148 * c2 * c2 * c2)
            l = l - 360 * Int(l / 360)
            If i = Int(i) Then
                dlon = (-1.6769 * Math.Sin(2 * lo * Deklar.q)) + (0.4589 * Math.Sin(4 * lo * Deklar.q)) - (0.1856 * Math.Sin(6 * lo * Deklar.q))
                dlon = dlon + (0.0883 * Math.Sin(8 * lo * Deklar.q)) + ((-0.0773 + (0.00019 * c2)) * Math.Sin(((2 * lo) - R) * Deklar.q)) + ((0.0502 - (0.00013 * c2)) * Math.Sin(R * Deklar.q)) - (0.046 * Math.Sin(10 * lo * Deklar.q))
                dlon = dlon + ((0.0422 - (0.00011 * c2)) * Math.Sin(((4 * lo) - R) * Deklar.q)) - (0.0256 * Math.Sin(((6 * lo) - R) * Deklar.q)) + (0.0253 * Math.Sin(12 * lo * Deklar.q))
                dlon = dlon + (0.0237 * Math.Sin(lo * Deklar.q)) + (0.0162 * Math.Sin(((8 * lo) - R) * Deklar.q)) - (0.0145 * Math.Sin(14 * lo * Deklar.q))
                dlon = dlon + (0.0129 * Math.Sin(2 * l * Deklar.q)) - (0.0112 * Math.Sin(3 * lo * Deklar.q)) - (0.0104 * Math.Sin(((10 * lo) - R) * Deklar.q))
                dlon = dlon + (0.0086 * Math.Sin(16 * lo * Deklar.q)) + (0.0069 * Math.Sin(((12 * lo) - R) * Deklar.q)) + (0.0066 * Math.Sin(5 * lo * Deklar.q))
                dlon = dlon - (0.0053 * Math.Sin((2 * (lo + l)) * Deklar.q)) - (0.0052 * Math.Sin(18 * lo * Deklar.q)) - (0.0046 * Math.Sin(((14 * lo) - R) * Deklar.q))
                dlon = dlon - (0.0041 * Math.Sin(7 * lo * Deklar.q)) + (0.004 * Math.Sin(((2 * lo) + R) * Deklar.q)) + (0.0032 * Math.Sin(20 * lo * Deklar.q))
                dlon = dlon - (0.0032 * Math.Sin((lo + R) * Deklar.q)) + (0.0031 * Math.Sin(((16 * lo) - R) * Deklar.q)) - (0.0029 * Math.Sin(((4 * lo) + R) * Deklar.q))
                dlon = dlon + (0.0027 * Math.Sin(9 * lo * Deklar.q)) + (0.0027 * Math.Sin(((4 * lo) + (2 * l)) * Deklar.q)) - (0.0027 * Math.Sin((2 * (lo - R)) * Deklar.q))
                dlon = dlon + (0.0024 * Math.Sin(((4 * lo) - (2 * R)) * Deklar.q)) - (0.0021 * Math.Sin(((6 * lo) - (2 * R)) * Deklar.q)) - (0.0021 * Math.Sin(22 * lo * Deklar.q))
                dlon = dlon - (0.0021 * Math.Sin(((18 * lo) - R) * Deklar.q)) + (0.0019 * Math.Sin(((6 * lo) + R) * Deklar.q)) - (0.0018 * Math.Sin(11 * lo * Deklar.q))
                dlon = dlon - (0.0014 * Math.Sin(((8 * lo) + R) * Deklar.q)) - (0.0014 * Math.Sin(((4 * lo) - (2 * l)) * Deklar.q)) - (0.0014 * Math.Sin(((6 * lo) + (2 * l)) * Deklar.q))
                dlon = dlon + (0.0014 * Math.Sin(((3 * lo) + R) * Deklar.q)) - (0.0014 * Math.Sin(((5 * lo) + R) * Deklar.q)) + (0.0013 * Math.Sin(13 * lo * Deklar.q))
                dlon = dlon + (0.0013 * Math.Sin(((20 * lo) - R) * Deklar.q)) + (0.0011 * Math.Sin(((3 * lo) + (2 * R)) * Deklar.q)) - (0.0011 * Math.Sin(((4 * lo) + (2 * l) - (2 * R)) * Deklar.q))
                dlon = dlon - (0.001 * Math.Sin((lo + (2 * R)) * Deklar.q)) - (0.0009 * Math.Sin(((22 * lo) - R) * Deklar.q)) - (0.0008 * Math.Sin(4 * l * Deklar.q))
                dlon = dlon + (0.0008 * Math.Sin(((6 * lo) - (2 * l)) * Deklar.q)) + (0.0008 * Math.Sin((((2 * lo) - (2 * l)) + R) * Deklar.q)) + (0.0007 * Math.Sin((2 * R) * Deklar.q))
                dlon = dlon + (0.0007 * Math.Sin(((2 * l) - R) * Deklar.q)) + (0.0007 * Math.Sin(((2 * lo) + (4 * l)) * Deklar.q)) - (0.0006 * Math.Sin((2 * (l - R)) * Deklar.q))
                dlon = dlon - (0.0006 * Math.Sin((2 * ((lo - l) + R)) * Deklar.q)) + (0.0006 * Math.Sin(24 * lo * Deklar.q)) + (0.0005 * Math.Sin((4 * (lo - l)) * Deklar.q))
                dlon = dlon + (0.0005 * Math.Sin((2 * (lo + R)) * Deklar.q)) - (0.0004 * Math.Sin((lo - R) * Deklar.q))
            Else
                dlon = (0.4392 * Math.Sin(2 * lo * Deklar.q)) + (0.0684 * Math.Sin(4 * lo * Deklar.q)) + ((0.0456 - (0.00011 * c2)) * Math.Sin(R * Deklar.q)) + ((0.0426 - (0.00011 * c2)) * Math.Sin(((2 * lo) - R) * Deklar.q)) + (0.0212 * Math.Sin(2 * l * Deklar.q))
                dlon = dlon - (0.0189 * Math.Sin(lo * Deklar.q)) + (0.0144 * Math.Sin(6 * lo * Deklar.q)) + (0.0113 * Math.Sin(((4 * lo) - R) * Deklar.q)) + (0.0047 * Math.Sin((2 * (lo + l)) * Deklar.q)) + (0.0036 * Math.Sin((lo + R) * Deklar.q))
                dlon = dlon + (0.0035 * Math.Sin(8 * lo * Deklar.q)) + (0.0034 * Math.Sin(((6 * lo) - R) * Deklar.q)) - (0.0034 * Math.Sin((2 * (lo - l)) * Deklar.q))
                dlon = dlon + (0.0022 * Math.Sin((2 * (lo - R)) * Deklar.q)) - (0.0017 * Math.Sin(3 * lo * Deklar.q)) + (0.0013 * Math.Sin(((4 * lo) + (2 * l)) * Deklar.q)) + (0.0011 * Math.Sin(((8 * lo) - R) * Deklar.q))
                dlon = dlon + (0.001 * Math.Sin(((4 * lo) - (2 * R)) * Deklar.q)) + (0.0009 * Math.Sin(10 * lo * Deklar.q)) + (0.0007 * Math.Sin(((3 * lo) + R) * Deklar.q)) + (0.0006 * Math.Sin((2 * R) * Deklar.q))
                dlon = dlon + (0.0005 * Math.Sin(((2 * lo) + R) * Deklar.q)) + (0.0005 * Math.Sin((2 * (lo + R)) * Deklar.q)) + (0.0004 * Math.Sin(((6 * lo) + (2 * l)) * Deklar.q))
                dlon = dlon + (0.0004 * Math.Sin(((6 * lo) - (2 * R)) * Deklar.q)) + (0.0004 * Math.Sin(((10 * lo) - R) * Deklar.q)) - (0.0004 * Math.Sin(5 * lo * Deklar.q))
                dlon = dlon - (0.0004 * Math.Sin(((4 * lo) - (2 * l)) * Deklar.q)) + (0.0003 * Math.Sin(((2 * l) + R) * Deklar.q)) + (0.0003 * Math.Sin(12 * lo * Deklar.q))
                dlon = dlon + (0.0003 * Math.Sin((((2 * lo) + (2 * l)) - R) * Deklar.q)) - (0.0003 * Math.Sin((lo - R) * Deklar.q))
            End If
            ' jd is the mean time plus the correction. Here datakal is always called with 5,
            ' whatever Deklar.Greenwich holds.
            Deklar.jd = Deklar.jde + dlon
            If Deklar.unic = 1 Then Proced.dete()
            Proced.datakal(5)

            ' pn and pg record whether the month's first perigee and first apogee are already
            ' stored, so a second one goes to row 2 or row 4 of tabPer. The TABKDRUK entry is
            ' added in both cases.
            If Deklar.y = Deklar.yp Then
                If Deklar.m = Deklar.mp And i = Int(i) Then
                    If pn = False Then
                        tabPer(1, 1) = Deklar.d : tabPer(1, 2) = Deklar.g : tabPer(1, 3) = Deklar.f
                        For j As Short = 1 To 12
                            If Deklar.TABKDRUK(Deklar.d, j) = Nothing Then
                                Deklar.TABKDRUK(Deklar.d, j) = "Pg "
                                z = Deklar.TABKDRUK(Deklar.d, 0)
                                Deklar.TABKDRUK(Deklar.d, 0) = (z + 1).ToString
                                Deklar.TABKDATA(Deklar.d, j) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
                                Deklar.TABKRODZ(Deklar.d, j) = 7
                                Exit For
                            End If
                        Next
                        pn = True
                    Else
                        tabPer(2, 1) = Deklar.d : tabPer(2, 2) = Deklar.g : tabPer(2, 3) = Deklar.f
                        For j As Short = 1 To 12
                            If Deklar.TABKDRUK(Deklar.d, j) = Nothing Then
                                Deklar.TABKDRUK(Deklar.d, j) = "Pg "
                                z = Deklar.TABKDRUK(Deklar.d, 0)
                                Deklar.TABKDRUK(Deklar.d, 0) = (z + 1).ToString
                                Deklar.TABKDATA(Deklar.d, j) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
                                Deklar.TABKRODZ(Deklar.d, j) = 7
                                Exit For
                            End If
                        Next
                    End If
                    wpisDnia(Deklar.d) = wpisDnia(Deklar.d) + 1
                    tabPerD(Deklar.d) = tabPerD(Deklar.d) + 1
                ElseIf Deklar.m = Deklar.mp And i = Int(i) + 0.5 Then
                    If pg = False Then
                        tabPer(3, 1) = Deklar.d : tabPer(3, 2) = Deklar.g : tabPer(3, 3) = Deklar.f
                        For j As Short = 1 To 12
                            If Deklar.TABKDRUK(Deklar.d, j) = Nothing Then
                                Deklar.TABKDRUK(Deklar.d, j) = "Ag "
                                z = Deklar.TABKDRUK(Deklar.d, 0)
                                Deklar.TABKDRUK(Deklar.d, 0) = (z + 1).ToString
                                Deklar.TABKDATA(Deklar.d, j) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
                                Deklar.TABKRODZ(Deklar.d, j) = 8
                                Exit For
                            End If
                        Next
                        pg = True
                    Else
                        tabPer(4, 1) = Deklar.d : tabPer(4, 2) = Deklar.g : tabPer(4, 3) = Deklar.f
                        For j As Short = 1 To 12
                            If Deklar.TABKDRUK(Deklar.d, j) = Nothing Then
                                Deklar.TABKDRUK(Deklar.d, j) = "Ag "
                                z = Deklar.TABKDRUK(Deklar.d, 0)
                                Deklar.TABKDRUK(Deklar.d, 0) = (z + 1).ToString
                                Deklar.TABKDATA(Deklar.d, j) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
                                Deklar.TABKRODZ(Deklar.d, j) = 8
                                Exit For
                            End If
                        Next
                    End If
                    wpisDnia(Deklar.d) = wpisDnia(Deklar.d) + 1
                    tabPerD(Deklar.d) = tabPerD(Deklar.d) + 1
                End If
            End If
            i += 0.5
        End While

    End Sub

    ''' <summary>
    ''' Looks for at most one eclipse of the kind in Deklar.aw within the target month: "6" is
    ''' lunar, searched at sk = n + 0.5; "7" is solar, searched at whole sk. Each lunation is
    ''' screened by the sine of che, then m and its correction m1 decide whether an eclipse occurs
    ''' and its type. On a hit, Deklar.lp, zac, gp/fp, lk and wpis are set and the loop ends.
    ''' </summary>
    Private Sub obliczZacme()

        Dim ms As Double
        Deklar.sc = "0"
        Deklar.unic = Deklar.uniw
        Deklar.ezac = 2
        Deklar.lp = 0
        Deklar.m = Deklar.mp
        Deklar.y = Deklar.yp
        Deklar.yk = Deklar.y
        Deklar.sc = "0"
        Dim nzac, a, b, c, d, che, zac, m As Double
        ' Sets the start lunation. Lunar, for March 2024: 299.42 - 1 = 298.42, made 298.5, the
        ' full moon before the month. Solar: Int(299.42) = 299. The year tests add -1 (True)
        ' beyond 5503, 3145 and 7734.
        Dim sk As Single = ((Deklar.y - 2000) + ((Deklar.m - 0.5) / 12)) * 12.3685
        If Deklar.aw = "6" Then
            sk = sk - 1 + (Deklar.y > 5503)
            sk = Int(sk) + 0.5
        Else
            sk = sk + (Deklar.y > 3145) + (Deklar.y > 7734)
            sk = Int(sk)
        End If
        Dim el As Single = sk

        While True
            If Deklar.aw = "6" Then
                sk = Int(sk) + 0.5
            Else
                sk = Int(sk)
            End If
            Dim t As Double = sk / 1236.85
            Deklar.jde = 2451550.09765 + (29.530588853 * sk) + (0.0001337 * t ^ 2) - (0.00000015 * t ^ 3) + (0.00000000073 * t ^ 4)
            che = 160.7108 + (390.67050274 * sk) - (0.0016341 * t ^ 2) - (0.00000227 * t ^ 3) + (0.000000011 * t ^ 4)
            che = che - 360 * Int(che / 360)
            ' When the sine of che exceeds 0.36, the lunation is passed over: sk moves to the next
            ' lunation and the year is re-estimated from sk. Once the year is past Deklar.yp, the
            ' search ends.
            If Math.Sin(che * Deklar.q) > 0.36 Then
                If Deklar.y > Deklar.yp Then Exit While
                sk += 1
                Deklar.y = Int(((sk) / 12.3685) + 2000)
                If Deklar.y <= Deklar.yk Then Continue While
            End If
            a = 2.5534 + (29.10535669 * sk) - (0.0000218 * t ^ 2) - (0.00000011 * t ^ 3)
            a = a - 360 * Int(a / 360)
            b = 201.5643 + (385.81693528 * sk) + (0.0107438 * t ^ 2) + (0.00001239 * t ^ 3) - (0.000000058 * t ^ 4)
            b = b - 360 * Int(b / 360)
            d = 124.7746 - (1.5637558 * sk) + (0.0020691 * t ^ 2) + (0.00000215 * t ^ 3)
            d = d - 360 * Int(d / 360)
            zac = che - (0.02665 * Math.Sin(d * Deklar.q))
            zac = zac - 360 * Int(zac / 360)
            nzac = 299.77 + (0.107408 * sk) - (0.009173 * t ^ 2)
            nzac = nzac - 360 * Int(nzac / 360)
            c = 1 - (0.002516 * t) - (0.0000074 * t ^ 2)
            ' The leading terms differ between lunar and solar eclipses; the rest of the ms series
            ' is shared.
            If Deklar.aw = "7" Then
                ms = (-0.4075 * Math.Sin(Deklar.q * b)) + (0.1721 * c * Math.Sin(Deklar.q * a))
            ElseIf Deklar.aw = "6" Then
                ms = (-0.4065 * Math.Sin(Deklar.q * b)) + (0.1727 * c * Math.Sin(Deklar.q * a))
                ms = (-0.4065 * Math.Sin(Deklar.q * b)) + (0.1727 * c * Math.Sin(Deklar.q * a))
            End If
            ms = ms + (0.0161 * Math.Sin(2 * Deklar.q * b)) - (0.0097 * Math.Sin(2 * Deklar.q * zac))
            ms = ms + (0.0073 * c * Math.Sin(Deklar.q * (b - a))) - (0.005 * c * Math.Sin(Deklar.q * (b + a)))
            ms = ms - (0.0023 * Math.Sin(Deklar.q * (b - (2 * zac)))) + (0.0021 * c * Math.Sin(2 * Deklar.q * a))
            ms = ms + (0.0012 * Math.Sin(Deklar.q * (b + (2 * zac)))) + (0.0006 * c * Math.Sin(Deklar.q * ((2 * b) + a)))
            ms = ms - (0.0004 * Math.Sin(3 * Deklar.q * b)) - (0.0003 * c * Math.Sin(Deklar.q * (a + (2 * zac))))
            ms = ms + (0.0003 * Math.Sin(Deklar.q * nzac)) - (0.0002 * c * Math.Sin(Deklar.q * (a - (2 * zac))))
            ms = ms - (0.0002 * c * Math.Sin(Deklar.q * ((2 * b) - a))) - (0.0002 * Math.Sin(Deklar.q * d))
            Deklar.jde = Deklar.jde + ms
            ' r and the first m1 combine into m, whose size decides the eclipse. The second m1 is
            ' the correction that m is compared against.
            Dim r, m1 As Double
            r = (0.207 * c * Math.Sin(Deklar.q * a)) + (0.0024 * c * Math.Sin(2 * Deklar.q * a))
            r = r - (0.0392 * Math.Sin(Deklar.q * b)) + (0.0116 * Math.Sin(2 * Deklar.q * b))
            r = r - (0.0073 * c * Math.Sin(Deklar.q * (b + a))) + (0.0067 * c * Math.Sin(Deklar.q * (b - a)))
            r = r + (0.0118 * Math.Sin(2 * Deklar.q * zac))
            m1 = 5.2207 - (0.0048 * c * Math.Cos(Deklar.q * a)) + (0.002 * c * Math.Cos(2 * Deklar.q * a)) - (0.3299 * Math.Cos(Deklar.q * b))
            m1 = m1 - (0.006 * c * Math.Cos(Deklar.q * (b + a))) + (0.0041 * c * Math.Cos(Deklar.q * (b - a)))
            Dim d1 As Double = Math.Abs(Math.Cos(Deklar.q * zac))
            m = ((r * Math.Cos(Deklar.q * zac)) + (m1 * Math.Sin(Deklar.q * zac))) * (1 - (0.0048 * d1))
            m1 = (0.0059 + (0.0046 * c * Math.Cos(Deklar.q * a))) - (0.0182 * Math.Cos(Deklar.q * b))
            m1 = m1 + (0.0004 * Math.Cos(2 * Deklar.q * b)) - (0.0005 * Math.Cos(Deklar.q * (a + b)))
            ' Solar case. An |m| of at least 1.5433 + m1 means no eclipse. Below 0.9972 + |m1|, lk
            ' becomes 1 and is refined by m1: 3 below 0, 2 above 0.0047, otherwise set by
            ' comparison with 0.00464*sqrt(1-m*m). The final decrement turns 3 and 2 into 2 and 1,
            ' so 0, 1 and 2 match the labels in ObliczKalendarz.
            If Deklar.aw = "7" Then
                Deklar.lk = 0 : Deklar.ls = 0
                If Math.Abs(m) >= (1.5433 + m1) Then
                    If Deklar.y > Deklar.yp Then Exit While
                    sk += 1
                    Deklar.y = Int(((sk) / 12.3685) + 2000)
                    If Deklar.y <= Deklar.yk Then Continue While
                ElseIf Math.Abs(m) < 0.9972 Then
                    Deklar.ls = 1 : Deklar.lk = 1
                ElseIf Math.Abs(m) >= 0.9972 And Math.Abs(m) < 0.9972 + Math.Abs(m1) Then
                    Deklar.ls = 0 : Deklar.lk = 1
                ElseIf Math.Abs(m) >= 0.9972 + Math.Abs(m1) And Math.Abs(m) < 1.5433 + m1 Then
                End If
                Dim b1 As Double = (1.5433 + m1 - Math.Abs(m)) / (0.5461 + (2 * m1))
                If b1 < 0 Then
                    If Deklar.y > Deklar.yp Then Exit While
                    sk += 1
                    Deklar.y = Int(((sk) / 12.3685) + 2000)
                    If Deklar.y <= Deklar.yk Then Continue While
                ElseIf Deklar.lk = 1 Then
                    If m1 < 0 Then
                        Deklar.lk = 3
                    ElseIf m1 > 0.0047 Then
                        Deklar.lk = 2
                    ElseIf Math.Abs(m) < 1 Then
                        d1 = 0.00464 * Math.Sqrt(1 - m * m)
                        If m1 < d1 Then
                            Deklar.lk = 3
                        Else
                            Deklar.lk = 2
                        End If
                    End If
                End If
                If Deklar.lk > 1 Then Deklar.lk -= 1
            Else
                ' Lunar case. An r1 below 0 means no eclipse. Otherwise lk becomes 1, 2 or 3 as
                ' |m| falls inside the limits tt2, u3 and r2; each later, narrower limit overrides
                ' the one before it.
                Dim r1 As Double = (1.5573 + m1 - Math.Abs(m)) / 0.545
                Dim r3 As Double = (1.0128 - m1 - Math.Abs(m)) / 0.545
                If r1 < 0 Then
                    If Deklar.y > Deklar.yp Then Exit While
                    sk += 1
                    Deklar.y = Int(((sk) / 12.3685) + 2000)
                    If Deklar.y <= Deklar.yk Then Continue While
                Else
                    Dim u3, r2, tt, tt2 As Double
                    u3 = 1.0128 - m1
                    r2 = 0.4678 - m1
                    tt = 0.5458 + (0.04 * Math.Cos(Deklar.q * b))
                    tt2 = 1.5573 + m1
                    Deklar.lk = 0
                    If Math.Abs(tt2) > Math.Abs(m) Then Deklar.lk = 1
                    If Math.Abs(u3) > Math.Abs(m) Then Deklar.lk = 2
                    If Math.Abs(r2) > Math.Abs(m) Then Deklar.lk = 3
                End If
            End If
            ' Eclipses in years before the target year are skipped by stepping to the next
            ' lunation.
            If Deklar.y < Deklar.yp Then
                sk += 1
                Deklar.y = Int(((sk) / 12.3685) + 2000)
                If Deklar.y <= Deklar.yk Then Continue While
            End If

            Deklar.jd = Deklar.jde
            ' When Deklar.unic is 1, jde is recomputed after dete as Deklar.jd minus Deklar.dte.
            If Deklar.unic = 1 Then
                Deklar.jd = Deklar.jde
                Proced.dete()
                Deklar.jde = Deklar.jd - Deklar.dte
            End If
            Proced.datakal(5)

            Deklar.gp = Deklar.g
            Deklar.fp = Deklar.f
            If Deklar.liczSekundy Then
                Deklar.skdp = Deklar.skd
            Else
                Deklar.skdp = 0
            End If
            ' Stored in column 1 (lunar) or 2 (solar), since 1 - (aw = "7") evaluates to 1 or 2.
            ' All 12 body lines of the day are marked 2.
            If Deklar.m = Deklar.mp And Deklar.y = Deklar.yp Then
                Deklar.lp = 1 - (Deklar.aw = "7")
                Deklar.zac(0, Deklar.lp) = 1 - (Deklar.aw = "7")
                Deklar.zac(1, Deklar.lp) = Deklar.d
                Deklar.zac(2, Deklar.lp) = Deklar.gp
                Deklar.zac(3, Deklar.lp) = Deklar.fp
                Deklar.zac(4, Deklar.lp) = Deklar.lk
                For j As Byte = 1 To 12
                    wpis(Deklar.d, j) = 2
                Next
                Exit While
            End If
            ' A result past the target month moves on to the next lunation. Past the target year,
            ' the search ends with Deklar.lp still 0.
            If Deklar.y > Deklar.yk Then Exit While
            sk += 1
            Deklar.y = Int(((sk) / 12.3685) + 2000)
        End While

    End Sub 'newMoon, fullMoon    

    ''' <summary>
    ''' Draws the month's entries onto graph using fixed 138 x 90 pixel cells and no scaling. Its
    ''' data comes from the form's own tables (tabZac, Deklar.zac, tabkal, tabIle, tabAsp) rather
    ''' than from TABKDRUK. Lines are 13 pixels apart, and wpis(day, 0) tracks the lowest line used
    ''' so far.
    ''' </summary>
    Private Sub rysujTabele(ByVal graph As Graphics)

        If maluj = False Then Exit Sub
        Dim bmp0, bmp1, bmp2 As Bitmap
        Dim y, x As Integer
        Dim bLok As Brush = Brushes.White
        Dim bb As Brush = Brushes.White
        bmp0 = New Bitmap(Application.StartupPath & "\Kalendarz\Faza0.bmp")
        bmp1 = New Bitmap(Application.StartupPath & "\Kalendarz\ZacmaS.bmp")
        bmp2 = New Bitmap(Application.StartupPath & "\Kalendarz\ZacmaK.bmp")
        Dim Rect As Rectangle
        Rect = New Rectangle(x0, y0, x, y)
        ' The column math needs the weekday of day 1, so Deklar.d must be 1 here, as
        ' ObliczKalendarz leaves it.
        Proced.SprawdzDzienTygodnia(Deklar.d, Deklar.mp, Deklar.yp)
        Deklar.dt = Deklar.dt - 7 * (Deklar.dt = 0)
        Dim z, jj, ss As Short

        For ss = 1 To Deklar.wd

            Deklar.ik = 0

            ' An eclipse day shows the eclipse image and label instead of a phase, and wpis(ss, 0)
            ' = 2 pushes later lines below it.
            If tabZac(1, 1) = ss Or tabZac(1, 2) = ss Then
                Deklar.ik = 1
                y = 22 : x = 22
                x0 = 138 * (Deklar.dt + ss - 2 - 7 * Int((Deklar.dt + ss - 2) / 7))
                y0 = 90 * Int((Deklar.dt + ss - 2) / 7)
                Rect = New Rectangle(x0 + 117, y0 + 30, x, y)
                graph.DrawString("Zaćmienie", New Font("Arial", 8, FontStyle.Regular), Brushes.Red, x0 + 58, y0 + 31)
                If tabZac(1, 1) = ss Then
                    graph.DrawImage(bmp2, Rect)
                    graph.DrawString("Księżyca", New Font("Arial", 8, FontStyle.Regular), Brushes.Red, x0 + 38, y0 + 44)
                    graph.DrawString(Mid(Deklar.ng, 2 * tabZac(2, 1) + 1, 2) & ":" & Mid(Deklar.ng, 2 * tabZac(3, 1) + 1, 2), New Font("Arial", 8, FontStyle.Regular), Brushes.Red, x0 + 86, y0 + 44)
                ElseIf tabZac(1, 2) = ss Then
                    graph.DrawImage(bmp1, Rect)
                    graph.DrawString("Słońca", New Font("Arial", 8, FontStyle.Regular), Brushes.Red, x0 + 48, y0 + 44)
                    graph.DrawString(Mid(Deklar.ng, 2 * tabZac(2, 2) + 1, 2) & ":" & Mid(Deklar.ng, 2 * tabZac(3, 2) + 1, 2), New Font("Arial", 8, FontStyle.Regular), Brushes.Red, x0 + 86, y0 + 44)
                End If
                wpis(ss, 0) = 2
            End If

            ' Phases from Deklar.zac, skipped on eclipse days. The image file name takes the phase
            ' number 0-3.
            For z = 1 To Deklar.lpzac
                If Deklar.zac(1, z) = ss And tabZac(1, 1) <> ss And tabZac(1, 2) <> ss Then
                    Deklar.ik = 1
                    ' VB's True converts to -1, so for a new moon (phase 0) the image is 26 pixels
                    ' instead of 22 and is moved 2 pixels up and left.
                    y = 22 - (4 * (Deklar.zac(4, z) = 0)) : x = 22 - (4 * (Deklar.zac(4, z) = 0))
                    bmp0 = New Bitmap(Application.StartupPath & "\Gwiazdy\Faza" & Deklar.zac(4, z).ToString & ".bmp")
                    x0 = 138 * (Deklar.dt + ss - 2 - 7 * Int((Deklar.dt + ss - 2) / 7))
                    y0 = 90 * Int((Deklar.dt + ss - 2) / 7)
                    Rect = New Rectangle(x0 + 117 + (2 * (Deklar.zac(4, z) = 0)), y0 + 30 + (2 * (Deklar.zac(4, z) = 0)), x, y)
                    graph.DrawImage(bmp0, Rect)
                    Deklar.wyraz = Mid(Deklar.ng, (2 * Deklar.zac(2, z)) + 1, 2) & ":" & Mid(Deklar.ng, (2 * Deklar.zac(3, z)) + 1, 2)
                    If Deklar.zac(4, z) = 0 Then
                        graph.DrawString("Nów " & Deklar.wyraz, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 59, y0 + 31)
                    ElseIf Deklar.zac(4, z) = 1 Then
                        graph.DrawString("I kwadra " & Deklar.wyraz, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 39, y0 + 31)
                    ElseIf Deklar.zac(4, z) = 2 Then
                        graph.DrawString("Pełnia " & Deklar.wyraz, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 50, y0 + 31)
                    ElseIf Deklar.zac(4, z) = 3 Then
                        graph.DrawString("III kwadra " & Deklar.wyraz, New Font("Arial", 8, FontStyle.Regular), Brushes.Black, x0 + 33, y0 + 31)
                    End If
                    If wpis(ss, 0) = 0 Then wpis(ss, 0) = 1
                End If
            Next

            For z = 1 To lping
                If tabkal(1, z) = ss Then
                    x0 = 138 * (Deklar.dt + ss - 2 - 7 * Int((Deklar.dt + ss - 2) / 7))
                    y0 = (90 * Int((Deklar.dt + ss - 2) / 7)) + (13 * (wpis(ss, tabkal(0, z)) - 1))
                    If Deklar.horoskop = "kalendarz" Then
                        graph.DrawString(Mid(Deklar.pla4, tabkal(0, z), 1) & "w" & Mid(Deklar.zzod4, tabkal(4, z), 1), New Font("Astrolog4", 8, FontStyle.Regular), Brushes.Blue, x0 + 45 + (40 * (wpisDnia(ss) > 6 And y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 20))), y0 + 31)
                    ElseIf Deklar.horoskop = "kalendarzTranzyt" Then
                        graph.DrawString(Mid(Deklar.pla4, tabkal(0, z), 1) & "w" & tabkal(4, z).ToString, New Font("Astrolog4", 8, FontStyle.Regular), Brushes.Blue, x0 + 45 + (40 * (wpisDnia(ss) > 6 And y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 20))), y0 + 31)
                    End If
                    Deklar.wyraz = Mid(Deklar.ng, (2 * tabkal(2, z)) + 1, 2) & ":" & Mid(Deklar.ng, (2 * tabkal(3, z)) + 1, 2)
                    graph.DrawString(" " & Deklar.wyraz, New Font("Arial", 8, FontStyle.Regular), Brushes.Blue, x0 + 77 + (40 * (wpisDnia(ss) > 6 And y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 20))), y0 + 30)
                    If wpis(ss, tabkal(0, z)) > wpis(ss, 0) Then
                        wpis(ss, 0) = wpis(ss, tabkal(0, z))
                    End If
                End If
            Next

            ' Aspect lines follow on from wpis(ss, 0), coloured from tabKol. A line more than 70
            ' pixels down the cell wraps into a second column, 70 pixels across and 52 up. A
            ' leading or trailing quote mark nudges the text sideways by a few pixels.
            If tabIle(ss) > 0 Then
                x0 = 138 * (Deklar.dt + ss - 2 - 7 * Int((Deklar.dt + ss - 2) / 7))
                For jj = 1 To tabIle(ss)
                    Deklar.zet = wpis(ss, 0) + jj - 1
                    y0 = (90 * Int((Deklar.dt + ss - 2) / 7)) + (13 * Deklar.zet)
                    If tabKol(ss, jj) = Color.FromArgb(255, 255, 128) Then
                        bLok = Brushes.DarkOrange
                    ElseIf tabKol(ss, jj) = Color.FromArgb(128, 255, 128) Then
                        bLok = Brushes.Green
                    ElseIf tabKol(ss, jj) = Color.FromArgb(255, 128, 128) Then
                        bLok = Brushes.Red
                    End If
                    graph.DrawString(tabAsp(ss, jj), New Font("Astrolog4", 8, FontStyle.Regular), bLok, x0 - (12 * (Mid(tabAsp(ss, jj), 1, 1) = """")) + (3 * ((Mid(tabAsp(ss, jj), 1, 1) = """") And (Strings.Right(tabAsp(ss, jj), 1) = """"))) + (3 * (Strings.Right(tabAsp(ss, jj), 1) = """")) + 32 + (40 * (wpisDnia(ss) > 6 And y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 20))) - (70 * (y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 70))), y0 + 31 + (52 * (y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 70))))
                    graph.DrawString(" " & tabCzas(ss, jj), New Font("Arial", 8, FontStyle.Regular), bLok, x0 + 77 + (40 * (wpisDnia(ss) > 6 And y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 20))) - (70 * (y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 70))), y0 + 30 + (52 * (y0 > (90 * Int((Deklar.dt + ss - 2) / 7) + 70))))
                Next
            End If

        Next

    End Sub

    ''' <summary>
    ''' Scans the month hour by hour for aspects. For each pair of bodies and each angle 30*k (k
    ''' from 0 to 6), it tests whether the angle between them passed that value between the previous
    ''' hour (Deklar.u) and this hour (Deklar.t), and interpolates the minute. Hits are filed in 60
    ''' minute buckets, then written in minute order to tabAsp, tabCzas, tabKol and as kind-17
    ''' TABKDRUK entries.
    ''' </summary>
    Private Sub szukajAspekty()

        Dim b2 As Short
        Dim czasAsp As String = Nothing

        Deklar.lx = 0
        Deklar.dzien = 0
        Deklar.lic = 0
        Deklar.licz = 0
        Deklar.liczmax = 0
        Deklar.bu = False
        Deklar.wh = 3
        ' Deklar.en is 7 or 8 depending on kw and rw as earlier code left them, so it must be
        ' computed before both are overwritten.
        Deklar.en = 8 + ((Deklar.kw = 3) Or (Deklar.rw = 1))
        Deklar.lp = 0
        Deklar.rw = 2
        Deklar.kw = 3
        Deklar.tw = 6
        Deklar.wiersznum = 0

        Me.Cursor = Cursors.WaitCursor
        Deklar.yp = Deklar.y
        Deklar.mp = Deklar.m
        Deklar.dp = Deklar.d
        Deklar.gp = 0
        Deklar.fp = 0
        Deklar.skdp = 0
        Deklar.g = 0
        Deklar.f = 0
        Proced.TabeleStref()
        Deklar.etra = 0
        Deklar.wp = 1
        Deklar.wyraz1 = Nothing
        Proced.czasgw()

        ' Decides which bodies take part. Body 2 never takes part. Bodies 6, 11, 12 and 17 are
        ' excluded outside the years -1 to 2499, and bodies 6, 12, 16 and 17 take part only when
        ' their Deklar.wys switch is on.
        For b As Short = 1 To 17
            If b = 2 Or ((b = 6 Or b = 11 Or b = 12 Or b = 17) And (Deklar.y < -1 Or Deklar.y >= 2500)) _
            Or (b = 6 And Deklar.wysCer = False) Or (b = 12 And Deklar.wysEri = False) _
            Or (b = 16 And Deklar.wysCzK = False) Or (b = 17 And Deklar.wysChi = False) Then _
            Deklar.pewu(b) = False Else Deklar.pewu(b) = True
        Next

        Proced.pozycjeTab("")
        Proced.verdat()

        ' Seeds the previous-hour differences from the positions at the start of the month, taken
        ' against the same bodies (lw "f") or against Deklar.sA.
        For l As Short = 1 To 17
            For m As Short = 1 To 17
                If Deklar.lw = "f" Then Deklar.u(l, m) = Deklar.s(l) - Deklar.s(m) Else Deklar.u(l, m) = Deklar.s(l) - Deklar.sA(m)
            Next m
        Next l
        ' 24 steps per day. Step g moves the clock from hour gs to gs + 1, and positions are
        ' recomputed for the new hour.
        Deklar.nk = Deklar.wd * 24

        For g As Short = 1 To Deklar.nk

            Deklar.des = Deklar.d
            Deklar.mes = Deklar.m
            Deklar.ys = Deklar.y
            Deklar.gs = Deklar.g
            Deklar.fs = Deklar.f
            If Deklar.kw = 3 And Deklar.gs > 0 Then Deklar.wp = 0
            Proced.verdat()
            Deklar.g = Deklar.g + 1
            Proced.badg()
            Proced.badd()
            If Deklar.des = 1 And Deklar.gs = 0 And Deklar.fs = 0 Then If Deklar.wp = 0 Then Deklar.liczmax = 0 Else Deklar.wp = 0
            ' At the top of each hour, the day label is taken from the day the step starts in, so
            ' kolasp(0) names the row that the hour's aspects go to.
            If Deklar.fs = 0 Then Deklar.wyraz1 = Strings.Right(Str(Deklar.des), 2) : datunia(Deklar.des) = Deklar.wyraz1 : kolasp(0) = Deklar.wyraz1

            Proced.datajul()
            Proced.gdwa()
            Proced.uni()

            Proced.pozycjeTab("")
            ' Clears the 60 minute buckets for this hour.
            For j1 As Short = 1 To 60
                Deklar.jy(j1) = 1
                Deklar.ha(j1) = 0
                For j2 As Short = 1 To 100
                    Deklar.av(j1, j2) = 0
                    Deklar.ay(j1, j2) = 0
                    Deklar.gr(j1, j2) = 0
                    Deklar.tu(j1, j2) = 0
                    Deklar.lde(j1, j2) = 0
                Next j2
            Next j1

            ' a1 selects the aspect angle 30*a1, from 0 to 180 degrees.
            For a1 As Single = 0 To 6
                Deklar.k = a1
                For i As Short = 1 To 17
                    ' Bodies with a position of 1000 or more, and bodies 2, 13 and 14, are left
                    ' out as the first body. With lw "f" each pair is taken only once, with j
                    ' below i.
                    If Deklar.s(i) < 1000 And Not i = 13 And Not i = 14 And Not i = 2 Then
                        For j As Short = 1 To 17
                            If Deklar.lw = "f" Then
                                If j = 2 Then GoTo puszczAsp
                                If j = 13 Or j = 14 Or j >= i Then GoTo puszczAsp
                                Deklar.t(i, j) = Deklar.s(i) - Deklar.s(j)
                            Else
                                If Deklar.bezdomA = "t" And (j = 13 Or j = 14) Then GoTo puszczAsp
                                If Deklar.sA(j) = 1000 Then GoTo puszczAsp
                                Deklar.t(i, j) = Deklar.s(i) - Deklar.sA(j)
                            End If
                            ' For a1 from 1 to 5, the differences are wrapped to 0-360 and folded
                            ' to 0-180; Math.Sign(a1 - 0.5) is +1 in that range. For 180 degrees
                            ' they are only wrapped, and an hourly jump of more than 60 degrees
                            ' counts as wrap-around, not as a crossing.
                            If a1 > 0 Then
                                Deklar.tt(i, j) = Deklar.t(i, j) - (360 * Int(Deklar.t(i, j) / 360))
                                Deklar.uu(i, j) = Deklar.u(i, j) - (360 * Int(Deklar.u(i, j) / 360))
                                If a1 < 6 Then
                                    If Deklar.tt(i, j) > 180 Then Deklar.tt(i, j) = Math.Sign(a1 - 0.5) * (360 - Deklar.tt(i, j))
                                    If Deklar.uu(i, j) > 180 Then Deklar.uu(i, j) = Math.Sign(a1 - 0.5) * (360 - Deklar.uu(i, j))
                                Else
                                    If Math.Abs(Deklar.uu(i, j) - Deklar.tt(i, j)) > 60 Then GoTo puszczAsp
                                End If
                            Else
                                Deklar.tt(i, j) = Deklar.t(i, j) : Deklar.uu(i, j) = Deklar.u(i, j)

                            End If

                            ' A hit needs the difference minus 30*a1 to change sign between the
                            ' two hours. For 0 degrees the raw differences are used: a sign change
                            ' with a small step crosses 0, and a same-sign jump of 60 or more is
                            ' taken as a crossing of 360.
                            If (a1 > 0) And (Math.Sign(Deklar.uu(i, j) - (30 * a1)) = Math.Sign(Deklar.tt(i, j) - (30 * a1))) Then GoTo puszczAsp
                            If (a1 = 0) And ((Not Math.Sign(Deklar.uu(i, j)) = Math.Sign(Deklar.tt(i, j))) And (Math.Abs(Deklar.uu(i, j) - Deklar.tt(i, j)) > 60) Or (Math.Sign(Deklar.uu(i, j)) = Math.Sign(Deklar.tt(i, j))) And (Math.Abs(Deklar.uu(i, j) - Deklar.tt(i, j)) < 60)) Then GoTo puszczAsp


                            ' Linear interpolation of the crossing minute. Going from 28 to 31
                            ' degrees across 30 gives 60*2/(2+1) = 40, so the bucket is h1 = 41.
                            ' tranKolejnyAspekt then files body i, body j and angle index k under
                            ' that bucket.
                            Deklar.zet = 60
                            Deklar.zet = Deklar.zet * Math.Abs(Deklar.uu(i, j) - (30 * a1)) / (Math.Abs(Deklar.uu(i, j) - (30 * a1)) + Math.Abs(Deklar.tt(i, j) - (30 * a1)))
                            Deklar.h1 = Int(Deklar.zet) + 1
                            Deklar.n1 = 0
                            tranKolejnyAspekt(i, j, Deklar.k)
                            If Deklar.licz = 1 Then
                                Deklar.wyraz1 = Strings.Right(Str(Deklar.des), 2) : datunia(Deklar.des) = Deklar.wyraz1 : kolasp(0) = Deklar.wyraz1
                            End If
puszczAsp:              Next j
                    End If
                Next i
            Next a1

            ' Writes this hour's hits in bucket order, so the day's lines come out sorted by
            ' minute. lic counts written lines against licz, and both loops stop once every hit is
            ' out.
            If Deklar.licz > 0 Then

                Deklar.bu = True
                If Deklar.licz > Deklar.liczmax Then Deklar.liczmax = Deklar.licz
                Deklar.h2 = 60

                For h1 As Short = 1 To 60
                    For q As Short = 1 To Deklar.jy(h1)
                        For p As Short = 1 To Deklar.ha(h1)
                            Deklar.j = Deklar.av(h1, p)
                            Deklar.l = Deklar.ay(h1, p)
                            Deklar.k = Deklar.gr(h1, p)
                            Deklar.lic = Deklar.lic + 1
                            tranWierszData(h1)
                            kolnum = kolnum + 1
                            ' kolasp(0), the day label, is converted to the day number used as the
                            ' row index; for example, " 5" becomes 5.
                            tabCzas(kolasp(0), kolnum) = Deklar.wyraz
                            czasAsp = Deklar.wyraz
                            tranWierszAspektPlaneta()
                            tabAsp(kolasp(0), kolnum) = Deklar.wyraz
                            tabIle(kolasp(0)) = kolnum
                            tabKol(kolasp(0), kolnum) = kolkol(kolnum)
                            For i As Short = 1 To 12
                                If Deklar.TABKDRUK(kolasp(0), i) = Nothing Then
                                    Deklar.TABKDRUK(kolasp(0), i) = Trim(Deklar.wyraz)
                                    ' Deklar.k is borrowed here to hold the slot count; it is read
                                    ' again from gr for the next hit.
                                    Deklar.k = Deklar.TABKDRUK(kolasp(0), 0)
                                    Deklar.TABKDRUK(kolasp(0), 0) = (Deklar.k + 1).ToString
                                    Deklar.TABKDATA(kolasp(0), i) = czasAsp
                                    Deklar.TABKRODZ(kolasp(0), i) = 17
                                    Exit For
                                End If
                            Next
                        Next p

                        Deklar.wyraz = Nothing

                        If Deklar.lic = Deklar.licz Then Exit For
                    Next q
                    If Deklar.lic = Deklar.licz Then Exit For

                Next h1

            End If

            ' This hour's differences become the previous-hour values for the next step.
            For w As Short = 1 To 17
                For v As Short = 1 To 17
                    Deklar.u(w, v) = Deklar.t(w, v)
                Next
                If Deklar.lw = "t" Then
                    For rue As Short = 1 To 12
                        Deklar.xv(w, rue) = Deklar.xy(w, rue)
                    Next
                End If
            Next

            ' At midnight, licz and lic start again. Every 24th step resets kolnum and the day
            ' label, so aspect numbering restarts for each day.
            If (Deklar.g = 0 And Deklar.f = 0) Then Deklar.licz = 0 : Deklar.lic = 0
            Proced.datybiez()

            If (g Mod 24) = 0 Then

                b2 = Deklar.licz
                kolnum = 0
                kolasp(0) = Nothing

            End If

        Next
        Me.Cursor = Cursors.Default


    End Sub

    ''' <summary>
    ''' Finds when each body enters the next sign (30-degree segments, "kalendarz") or the next
    ''' house of the Deklar.xA cusps ("kalendarzTranzyt") during the month; Proced.konplan finds the
    ''' entry time. Each hit goes to tabkal and becomes a kind-16 entry: the body glyph, "w", then
    ''' the sign glyph or the house number. Bodies 2 to 4 keep searching after their first entry;
    ''' the others stop after one.
    ''' </summary>
    Private Sub szukajIngresu()

        Dim dtpocz As Short = Deklar.dt

        Deklar.ld = 1
        Deklar.retro = False
        Dim pin, v As Short
        Dim d As Integer
        ' Fixed-width four-character numbers, read for bodies 5 to 12.
        Dim t1 As String = "0.8 0.5 0.250.130.060.040.040.03"
        Deklar.lp = 0


        For nr As Byte = 1 To 17
            ' Applies the same body exclusions as szukajAspekty, plus bodies 13 and 14 always.
            If (Deklar.wysCer = False And nr = 6) _
                   Or (Deklar.wysEri = False And nr = 12) _
                   Or nr = 13 Or nr = 14 Or (Deklar.wysCzK = False And nr = 16) _
                   Or (Deklar.wysChi = False And nr = 17) _
                   Or ((Deklar.y < -1 Or Deklar.y >= 2500) And (nr = 6 Or nr = 11 _
                   Or nr = 12 Or nr = 17)) Then GoTo ostat1

            Deklar.y = Deklar.yp
            Deklar.m = Deklar.mp
            Deklar.d = 1
            Deklar.g = 0 : Deklar.f = 0
            Deklar.sc = "0"
            Proced.czasgw()
            Proced.pozycje2(nr, 0)

            If Deklar.horoskop = "kalendarz" Then

                ' Sign number = Int(position / 30) + 1. Bodies above 4 are searched only when
                ' their degree within the sign is at least b. For body 5 the field reads "0.8 ",
                ' so b = 30 - 24 = 6, and a body at 4 degrees is skipped.
                Deklar.x1 = Deklar.s(nr)
                Deklar.da(nr) = Int(Deklar.x1 / 30) + 1
                If nr > 4 Then
                    Deklar.x1 = Deklar.x1 - (30 * (Deklar.da(nr) - 1))
                    Deklar.a(nr) = Int(Deklar.x1)
                    Deklar.b(nr) = 30 - (30 * Val(Mid(t1, 4 * (nr - 4) - 3, 4)))

                    If Deklar.b(nr) > Deklar.a(nr) Then GoTo ostat1
                End If

            End If

            Deklar.kszu = nr

            Do

                If Deklar.horoskop = "kalendarz" Then

                    ' The target is the next sign, with 12 wrapping to 1 (True adds -12).
                    Deklar.lszu = Deklar.da(nr) + 1 + (12 * (Deklar.da(nr) = 12))

                ElseIf Deklar.horoskop = "kalendarzTranzyt" Then

                    Deklar.ld = 1

                    ' Finds the house holding the body by adding cusp-to-cusp widths from cusp 1
                    ' until they pass the body's distance from cusp 1. The target is the next
                    ' house, again wrapping 12 to 1.
                    pin = 1
                    Deklar.z(nr) = Deklar.s(nr) - Deklar.xA(1) - (360 * Int((Deklar.s(nr) - Deklar.xA(1)) / 360))
                    Deklar.pax = 0
                    For k As Byte = 1 To 12
                        Deklar.pa(k) = Deklar.xA(k + 1 + (12 * (k = 12))) - Deklar.xA(k)
                        Deklar.pa(k) = Deklar.pa(k) - 360 * Int(Deklar.pa(k) / 360)
                        Deklar.pax = Deklar.pax + Deklar.pa(k)
                        If Deklar.z(nr) < Deklar.pax Then pin = k : Exit For
                    Next
                    If Deklar.z(nr) >= Deklar.pax Then pin = 1
                    Deklar.lszu = pin + 1 + (12 * (pin = 12))

                End If

                While True

                    Deklar.ekon = 1
                    Deklar.ebad = 1
                    Proced.konplan("konplaelekt")
                    ' konplan may change Deklar.dt, so the weekday value saved before the search
                    ' is put back after each call.
                    Deklar.dt = dtpocz
                    ' A result outside the target month ends this body's search.
                    If Not (Deklar.y = Deklar.yp And Deklar.m = Deklar.mp) Then Exit While

                    Deklar.lp = Deklar.lp + 1
                    tabkal(1, Deklar.lp) = Deklar.d
                    tabkal(2, Deklar.lp) = Deklar.g
                    tabkal(3, Deklar.lp) = Deklar.f
                    tabkal(4, Deklar.lp) = Deklar.lszu
                    tabkal(0, Deklar.lp) = Deklar.kszu
                    d = 0

                    For i As Short = 1 To 12

                        ' Repeats the exclusion rules; an excluded body skips every slot and gets
                        ' no text entry.
                        If (Deklar.wysCer = False And Deklar.kszu = 6) _
                        Or (Deklar.wysEri = False And Deklar.kszu = 12) _
                        Or Deklar.kszu = 13 Or Deklar.kszu = 14 Or (Deklar.kszu = 16 And Deklar.wysCzK = False) _
                        Or (Deklar.kszu = 17 And Deklar.wysChi = False) _
                        Or ((Deklar.y < -1 Or Deklar.y >= 2500) And (Deklar.kszu = 6 Or Deklar.kszu = 11 _
                        Or Deklar.kszu = 12 Or Deklar.kszu = 17)) Then GoTo ostat2

                        If Deklar.TABKDRUK(Deklar.d, i) = Nothing Then
                            If Deklar.horoskop = "kalendarzTranzyt" Then
                                Deklar.TABKDRUK(Deklar.d, i) = Mid(Deklar.pla4, Deklar.kszu, 1) & "w" & Deklar.lszu.ToString
                            Else
                                Deklar.TABKDRUK(Deklar.d, i) = Mid(Deklar.pla4, Deklar.kszu, 1) & "w" & Mid(Deklar.zzod4, Deklar.lszu, 1)
                            End If
                            v = Deklar.TABKDRUK(Deklar.d, 0)
                            Deklar.TABKDRUK(Deklar.d, 0) = (v + 1).ToString
                            Deklar.TABKDATA(Deklar.d, i) = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f + 1, 2)
                            Deklar.TABKRODZ(Deklar.d, i) = 16
                            Exit For
                        End If
ostat2:
                    Next
                    wpisDnia(Deklar.d) = wpisDnia(Deklar.d) + 1

                    For g As Byte = 1 To 12
                        If wpis(Deklar.d, g) > d Then d = wpis(Deklar.d, g)
                    Next
                    wpis(Deklar.d, Deklar.kszu) = d + 1

                    ' Only bodies 2 to 4 look for another entry this month. The sign calendar
                    ' advances da and restarts the Do loop, which recomputes lszu; the house
                    ' calendar advances lszu directly.
                    If Not (nr > 1 And nr < 5) Then Exit While
                    If Deklar.horoskop = "kalendarz" Then

                        Deklar.da(nr) = Deklar.da(nr) + 1 + (12 * (Deklar.da(nr) = 12))
                        Continue Do

                    End If
                    If Deklar.horoskop <> "kalendarzTranzyt" Then Exit While

                    Deklar.lszu = Deklar.lszu + 1 + (12 * (Deklar.lszu = 12))

                End While
                Exit Do

            Loop
            ' Resets the date, time and zone before the next body, since konplan moved them.
            Deklar.y = Deklar.yp
            Deklar.m = Deklar.mp
            Deklar.d = 1
            Deklar.g = 0 : Deklar.f = 0
            Deklar.sc = "0"
ostat1:
        Next
        ' rysujTabele draws tabkal columns 1 to lping.
        lping = Deklar.lp

    End Sub

    ''' <summary>
    ''' Starts the aspect text: a quote mark when Deklar.ka for the first body is positive, two
    ''' spaces otherwise, then the body's glyph from Deklar.pla4 at position j.
    ''' </summary>
    Private Sub tranRetroPlaneta()

        If Deklar.ka(Deklar.j) > 0 Then Deklar.wyraz = """" Else Deklar.wyraz = "  "
        Deklar.wyraz = Deklar.wyraz & Mid(Deklar.pla4, Deklar.j, 1)

    End Sub

    ''' <summary>
    ''' Files one hit in bucket Deklar.h1. ha counts the entries in that bucket, and av, ay and gr
    ''' hold the two bodies and the angle index at that position. licz counts the hits since
    ''' midnight.
    ''' </summary>
    Private Sub tranKolejnyAspekt(ByVal j As Short, ByVal l As Short, ByVal k As Short)

        Deklar.ha(Deklar.h1) = Deklar.ha(Deklar.h1) + 1
        Deklar.av(Deklar.h1, Deklar.ha(Deklar.h1)) = j
        Deklar.ay(Deklar.h1, Deklar.ha(Deklar.h1)) = l
        Deklar.gr(Deklar.h1, Deklar.ha(Deklar.h1)) = k
        Deklar.licz = Deklar.licz + 1

    End Sub

    ''' <summary>
    ''' Completes the text with the first body, the aspect glyph from Deklar.kk4 at k + 1 and the
    ''' second body; in the sign calendar a trailing quote is added when Deklar.ka of the second
    ''' body is positive. The colour follows the angle index: 0 is yellow, 1, 2 and 4 are green, all
    ''' others red. rysujTabele maps these three colours to its brushes.
    ''' </summary>
    Private Sub tranWierszAspektPlaneta()

        tranRetroPlaneta()
        Deklar.wyraz = Deklar.wyraz & Mid(Deklar.kk4, Deklar.k + 1, 1) & Mid(Deklar.pla4, Deklar.l, 1)
        If Deklar.horoskop = "kalendarz" Then
            If Deklar.ka(Deklar.l) > 0 Then Deklar.wyraz = Deklar.wyraz & """"
            Proced.swapShort(Deklar.j, Deklar.l)

        End If
        If Deklar.k = 0 Then
            kolkol(kolnum) = Color.FromArgb(255, 255, 128)
        ElseIf Deklar.k = 1 Or Deklar.k = 2 Or Deklar.k = 4 Then
            kolkol(kolnum) = Color.FromArgb(128, 255, 128)
        Else
            kolkol(kolnum) = Color.FromArgb(255, 128, 128)
        End If
        kolasp(kolnum) = Deklar.wyraz

    End Sub

    ''' <summary>
    ''' Builds the "hh:mm " text for a hit in bucket h1 of the hour that started at Deklar.gs. The
    ''' minute is h1 - 1, read at position 2*h1 - 1, so bucket 41 reads characters 81-82 for minute
    ''' 40. The zone may adjust the hour and minute; g and f are saved and restored so the hourly
    ''' scan is not moved.
    ''' </summary>
    Private Sub tranWierszData(ByVal h1 As Short)

        Dim y1 As Integer = Deklar.g, x1 As Integer = Deklar.f
        Deklar.g = Deklar.gs
        Deklar.f = h1
        If Val(Deklar.tetka) > 0 Then
            Deklar.zmiana = "u"
            Proced.SprawdzStrefe(2)
        ElseIf (Deklar.tetka = "s") Then
            Proced.ZnajdzTetke()
            Deklar.sc = Deklar.strefa1
        End If
        Deklar.wyraz = Mid(Deklar.ng, 2 * Deklar.g + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.f - 1, 2) & " "
        Deklar.g = y1
        Deklar.f = x1

    End Sub

    ''' <summary>
    ''' For each day, calls Proced.godzplan and turns Deklar.gw/fw and gz/fz into tabWZK values plus
    ''' "W Ks." (kind 9) and "Z Ks." (kind 10) entries. A value of 24 or more belongs to the next
    ''' day: 24 is subtracted and it is stored in the next day's row, except on the last day.
    ''' Several Deklar settings are set for godzplan; only unic and odkryj are restored at the end.
    ''' </summary>
    Private Sub ObliczWZKsiezyc()

        Dim z As Short
        Dim b As Byte
        Dim push As Boolean = False
        Deklar.unic = 1
        Deklar.lh = Deklar.lm / 15
        Deklar.y = Deklar.yp
        Deklar.m = Deklar.mp
        Deklar.d = 1
        Deklar.g = 0
        Deklar.f = 0
        Proced.datajul()
        Proced.verdat()

        Dim d As Byte
        ' Resets rows 0 to wd to 100, which means no event.
        For d = 0 To Deklar.wd
            tabWZK(d, 1) = 100
            tabWZK(d, 2) = 100
            tabWZK(d, 3) = 100
            tabWZK(d, 4) = 100
        Next

        Deklar.zmiana = "n"
        Proced.SprawdzStrefe(1)
        sckal = Deklar.sc
        Deklar.lw = "f"
        Deklar.aw = "15"
        Deklar.bw = "2"
        b = CByte(Deklar.bw)
        Deklar.horoskop = "horyzont"
        Deklar.odkryj = "kalendarzBio"

        Do

            Deklar.g = 0
            Deklar.f = 0
            Deklar.sc = "0"
            Proced.godzplan(Deklar.graph)
            ' If Deklar.ha90 is set after godzplan, the menu is reloaded and the whole search
            ' stops.
            If Deklar.ha90 = True Then Proced.wczytajMenu(1) : Exit Sub
            push = False

            ' A same-day value is stored only when it differs from what the row already holds, so
            ' an event carried over from the previous day's overflow is not entered twice.
            If Deklar.gw >= 0 And Deklar.gw < 24 And (tabWZK(Deklar.d, 1) <> Deklar.gw Or tabWZK(Deklar.d, 2) <> Deklar.fw) Then

                tabWZK(Deklar.d, 1) = Deklar.gw
                tabWZK(Deklar.d, 2) = Deklar.fw
                For f As Short = 1 To 12
                    If Deklar.TABKDRUK(Deklar.d, f) = Nothing Then
                        Deklar.TABKDRUK(Deklar.d, f) = "W Ks."
                        z = Deklar.TABKDRUK(Deklar.d, 0)
                        Deklar.TABKDRUK(Deklar.d, 0) = (z + 1).ToString
                        Deklar.TABKDATA(Deklar.d, f) = Mid(Deklar.ng, 2 * Deklar.gw + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.fw + 1, 2)
                        Deklar.TABKRODZ(Deklar.d, f) = 9
                        Exit For
                    End If
                Next
                push = True

            ElseIf Deklar.gw > 23 And Deklar.d < Deklar.wd Then

                Deklar.gw = Deklar.gw - 24
                tabWZK(Deklar.d + 1, 1) = Deklar.gw
                tabWZK(Deklar.d + 1, 2) = Deklar.fw
                For h As Short = 1 To 12
                    If Deklar.TABKDRUK(Deklar.d + 1, h) = Nothing Then
                        Deklar.TABKDRUK(Deklar.d + 1, h) = "W Ks."
                        z = Deklar.TABKDRUK(Deklar.d + 1, 0)
                        Deklar.TABKDRUK(Deklar.d + 1, 0) = (z + 1).ToString
                        Deklar.TABKDATA(Deklar.d + 1, h) = Mid(Deklar.ng, 2 * Deklar.gw + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.fw + 1, 2)
                        Deklar.TABKRODZ(Deklar.d + 1, h) = 9
                        Exit For
                    End If
                Next
                push = True

            End If

            ' Three cases for the second pair: later than the first pair on the same day; earlier
            ' and not yet stored; or 24 and past, which moves it to the next day.
            If Deklar.gz > Deklar.gw And Deklar.gz < 24 Then
                tabWZK(Deklar.d, 3) = Deklar.gz
                tabWZK(Deklar.d, 4) = Deklar.fz
                For g As Short = 1 To 12
                    If Deklar.TABKDRUK(Deklar.d, g) = Nothing Then
                        Deklar.TABKDRUK(Deklar.d, g) = "Z Ks."
                        z = Deklar.TABKDRUK(Deklar.d, 0)
                        Deklar.TABKDRUK(Deklar.d, 0) = (z + 1).ToString
                        Deklar.TABKDATA(Deklar.d, g) = Mid(Deklar.ng, 2 * Deklar.gz + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.fz + 1, 2)
                        Deklar.TABKRODZ(Deklar.d, g) = 10
                        Exit For
                    End If
                Next
                push = True
            ElseIf Deklar.gz < Deklar.gw And Deklar.d <= Deklar.wd And (tabWZK(Deklar.d, 3) <> Deklar.gz Or tabWZK(Deklar.d, 4) <> Deklar.fz) Then
                tabWZK(Deklar.d, 3) = Deklar.gz
                tabWZK(Deklar.d, 4) = Deklar.fz
                For k As Short = 1 To 12
                    If Deklar.TABKDRUK(Deklar.d, k) = Nothing Then
                        Deklar.TABKDRUK(Deklar.d, k) = "Z Ks."
                        z = Deklar.TABKDRUK(Deklar.d, 0)
                        Deklar.TABKDRUK(Deklar.d, 0) = (z + 1).ToString
                        Deklar.TABKDATA(Deklar.d, k) = Mid(Deklar.ng, 2 * Deklar.gz + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.fz + 1, 2)
                        Deklar.TABKRODZ(Deklar.d, k) = 10
                        Exit For
                    End If
                Next
                push = True
            ElseIf Deklar.gz > 23 And Deklar.d < Deklar.wd Then
                Deklar.gz = Deklar.gz - 24
                tabWZK(Deklar.d + 1, 3) = Deklar.gz
                tabWZK(Deklar.d + 1, 4) = Deklar.fz
                For k As Short = 1 To 12
                    If Deklar.TABKDRUK(Deklar.d + 1, k) = Nothing Then
                        Deklar.TABKDRUK(Deklar.d + 1, k) = "Z Ks."
                        z = Deklar.TABKDRUK(Deklar.d + 1, 0)
                        Deklar.TABKDRUK(Deklar.d + 1, 0) = (z + 1).ToString
                        Deklar.TABKDATA(Deklar.d + 1, k) = Mid(Deklar.ng, 2 * Deklar.gz + 1, 2) & ":" & Mid(Deklar.ng, 2 * Deklar.fz + 1, 2)
                        Deklar.TABKRODZ(Deklar.d + 1, k) = 10
                        Exit For
                    End If
                Next
                push = True
            End If

            Deklar.d = Deklar.d + 1
        Loop While Deklar.d <= Deklar.wd

        Deklar.unic = Deklar.uniw
        Deklar.odkryj = ""

    End Sub

    ''' <summary>
    ''' Saves the design-time geometry and font size of the seven main controls, once only. The
    ''' array order must match the one in frmKalendarz_Resize, which rescales each control from the
    ''' entry with the same index.
    ''' </summary>
    Private Sub wczytajDaneLocal()

        Dim dlu As Control() = New Control() {picLogo, lblKalendarz, lblOsoba, lblData, lblAyanamsa, panKalendarz, lblCopy}
        Dim i As Short

        If blokuj Then
            For i = 0 To 6
                kartaL(i) = dlu(i).Left
                kartaT(i) = dlu(i).Top
                kartaW(i) = dlu(i).Width
                kartaH(i) = dlu(i).Height
                kartaF(i) = dlu(i).Font.Size
            Next
            blokuj = False
        End If

    End Sub

    ''' <summary>
    ''' Pins the form to the parent's top-left corner and sizes it to the parent less 10 by 60
    ''' pixels. Without Deklar.lupka the parent is first set to 1000 x 700, which gives 990 x 640
    ''' and scales of exactly 1. skalaF takes the smaller of the two scales.
    ''' </summary>
    Private Sub frmKalendarz_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Me.Left = 0
        Me.Top = 0
        Deklar.forma = "Kalendarz"
        If Deklar.blokResize = True Then Exit Sub
        ' Comparing a String with Nothing treats Nothing as an empty string, so a form with any
        ' caption text skips the sizing below.
        If Me.Text <> Nothing Then Exit Sub
        If Deklar.lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 60

        Deklar.skalaX = Me.Width / 990
        Deklar.skalaY = Me.Height / 640

        If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX

    End Sub

    ''' <summary>
    ''' Attaches the form to frmAstrolog and chooses the background: the (64, 64, 64) choice removes
    ''' the background image, and any other choice sets a dark back colour. The menus are then
    ''' adjusted and the design-time layout is saved.
    ''' </summary>
    Private Sub frmKalendarz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.MdiParent = frmAstrolog
        Deklar.forma = "Kalendarz"
        skalaFormy = Deklar.lupka
        If Deklar.wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        Proced.menuHide()
        frmAstrolog.mnuNastepny.Visible = False
        frmAstrolog.mnuPoprzedni.Visible = False
        frmAstrolog.mnuDoradixu.Visible = False
        frmAstrolog.mnuNowy.Visible = True
        frmAstrolog.mnuKontynuacja.Visible = True
        Proced.menuShow()

        wczytajDaneLocal()

        ' With Deklar.kopiuj False, the parent is made fully transparent and its Timer1 is started
        ' with wyrazOpa "start". With kopiuj True, the calendar is computed at once and the flag
        ' is cleared.
        If Deklar.kopiuj = False Then
            Deklar.wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
        Else
            ObliczKalendarz()
            Deklar.kopiuj = False
        End If

    End Sub

    ''' <summary>
    ''' Draws the whole calendar from the shared tables: the weekday header, a grid of 5 or 6 week
    ''' rows, the day numbers, then each day's entries from TABKDRUK and TABKDATA according to their
    ''' kind in TABKRODZ. Kinds below 7 draw an image at the top right with right-aligned text.
    ''' Kinds 16 and 17 draw text lines; other kinds stored by the searches are not drawn here.
    ''' </summary>
    Private Sub panKalendarz_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles panKalendarz.Paint

        If maluj = False Then
            e.Graphics.FillRectangle(Brushes.White, 0, 0, 970, 570)
            Exit Sub
        End If

        ' With Deklar.lupka set, everything scales with the form against a 990 x 640 base;
        ' otherwise it is drawn at 1:1.
        If Deklar.lupka Then
            Deklar.skalaX = Me.Width / 990
            Deklar.skalaY = Me.Height / 640
        Else
            Deklar.skalaX = 1
            Deklar.skalaY = 1
        End If

        Dim ob As Boolean
        Dim f, f1, hel1, dz, dz1, dz2, hel, pilk, pilg, okr As Font
        Dim bmp0, bmp1, bmp2 As Bitmap
        Dim pini, jj, rr, ss As Short

        Dim bb As Brush = Brushes.White
        Dim bLok As Brush = Brushes.White
        bmp0 = New Bitmap(Application.StartupPath & "\Kalendarz\Faza0.bmp")
        bmp1 = New Bitmap(Application.StartupPath & "\Kalendarz\ZacmaS.bmp")
        bmp2 = New Bitmap(Application.StartupPath & "\Kalendarz\ZacmaK.bmp")

        ob = False
        Dim rect As Rectangle
        Dim x1, y1, w, h As Integer
        Dim xgr() As Integer
        Dim cz1 As String = "^_\]"
        ' Font sizes scale with skalaY and are rounded by CInt; for example, at skalaY 1.5, f1 is
        ' 18.
        dz = New Font("Arial", CInt(7 * Deklar.skalaY), FontStyle.Regular)
        dz2 = New Font("Arial", CInt(9 * Deklar.skalaY), FontStyle.Regular)
        dz1 = New Font("Arial", CInt(10 * Deklar.skalaY), FontStyle.Regular)
        f = New Font("Arial", CInt(11 * Deklar.skalaY), FontStyle.Regular)
        f1 = New Font("Arial", CInt(12 * Deklar.skalaY), FontStyle.Regular)
        hel1 = New Font("Arial", CInt(14 * Deklar.skalaY), FontStyle.Regular)
        pilk = New Font("Astrolog4", CInt(9 * Deklar.skalaY), FontStyle.Regular)
        pilg = New Font("Astrolog4", CInt(10 * Deklar.skalaY), FontStyle.Regular)
        okr = New Font("Astrolog1", CInt(10 * Deklar.skalaY), FontStyle.Regular)
        hel = New Font("Astrolog1", CInt(9 * Deklar.skalaY), FontStyle.Regular)
        rect = Nothing
        Dim stx As New StringFormat 'format tekstu
        Dim stw As New StringFormat
        Dim sty As New StringFormat
        Dim stz As New StringFormat
        Dim str As New StringFormat
        stx.Alignment = StringAlignment.Center
        stx.LineAlignment = StringAlignment.Center
        sty.Alignment = StringAlignment.Near
        sty.LineAlignment = StringAlignment.Near
        stz.Alignment = StringAlignment.Far
        stz.LineAlignment = StringAlignment.Near
        str.Alignment = StringAlignment.Center
        str.LineAlignment = StringAlignment.Near
        ' Column lefts: xgr(0) is 2*skalaX, and each following column is one width w = 138*skalaX
        ' further right.
        x1 = 2 * Deklar.skalaX
        y1 = 2 * Deklar.skalaY
        h = 20 * Deklar.skalaY
        w = 138 * Deklar.skalaX
        ReDim xgr(7)
        xgr(0) = x1
        For z As Short = 1 To 6
            xgr(z) = xgr(z - 1) + w
        Next
        Deklar.barwa = Color.White
        'wypełnianie wydruków kolorem granatowym
        If Deklar.wydruk_mono = False Then
            ' In colour mode the header cells are navy, with the last column red and white names.
            ' In mono mode only outlines are drawn and the names are black.
            bb = Brushes.White
            For i As Short = 0 To 6
                If Deklar.wydruk_mono = False Then
                    If i < 6 Then
                        e.Graphics.FillRectangle(Brushes.Navy, New Rectangle(xgr(i), y1, w, h))
                    Else
                        e.Graphics.FillRectangle(Brushes.Red, New Rectangle(xgr(i), y1, w, h))
                    End If
                    e.Graphics.DrawRectangle(Pens.White, xgr(i), y1, w, h)
                Else
                    e.Graphics.DrawRectangle(Pens.Black, xgr(i), y1, w, h)
                End If
            Next
        Else
            bb = Brushes.Black
            For i As Short = 0 To 6
                e.Graphics.DrawRectangle(Pens.Black, xgr(i), y1, w, h)
            Next
        End If
        e.Graphics.DrawString("Poniedziałek", f1, bb, New Rectangle(xgr(0), y1, w, h), stx)
        e.Graphics.DrawString("Wtorek", f1, bb, New Rectangle(xgr(1), y1, w, h), stx)
        e.Graphics.DrawString("Sroda", f1, bb, New Rectangle(xgr(2), y1, w, h), stx)
        e.Graphics.DrawString("Czwartek", f1, bb, New Rectangle(xgr(3), y1, w, h), stx)
        e.Graphics.DrawString("Piątek", f1, bb, New Rectangle(xgr(4), y1, w, h), stx)
        e.Graphics.DrawString("Sobota", f1, bb, New Rectangle(xgr(5), y1, w, h), stx)
        e.Graphics.DrawString("Niedziela", f1, bb, New Rectangle(xgr(6), y1, w, h), stx)
        e.Graphics.DrawRectangle(Pens.Black, x1, y1, 7 * w, CInt(566 * Deklar.skalaY))

        'wypełnianie kalendarza dniami miesiąca
        bb = Brushes.Black
        Proced.SprawdzDzienTygodnia(1, Deklar.mp, Deklar.yp)
        Deklar.dt = Deklar.dt - 7 * (Deklar.dt = 0)
        Deklar.m = Deklar.mp : Deklar.y = Deklar.yp
        Proced.verdat()
        ' Six rows are needed when the last day's cell index dt + wd - 2 reaches 35; a 31-day
        ' month starting in column 5 (dt 6) ends at index 35. The loop bound 4 - (h = 91*skalaY)
        ' then gives 5, because True is -1.
        If Deklar.dt + Deklar.wd - 2 >= 35 Then h = 91 * Deklar.skalaY Else h = 110 * Deklar.skalaY
        For ww As Short = 0 To 4 - (h = CInt(91 * Deklar.skalaY))
            For dd As Short = 0 To 6
                e.Graphics.DrawRectangle(Pens.Black, xgr(dd), CInt(y1 + (20 * Deklar.skalaY) + (h * ww)), w, h)
                e.Graphics.DrawString(Deklar.panTabela(ww, dd), hel1, Brushes.Black, New Rectangle(xgr(dd), CInt(y1 + (20 * Deklar.skalaY) + (h * ww)), w, h), sty)
            Next
        Next

        ' Second pass. For each filled cell, the day number is read back from its label and its
        ' entries are drawn; cells outside the month are shaded.
        For ww As Short = 0 To 4 - (h = CInt(91 * Deklar.skalaY))
            For dd As Short = 0 To 6
                Deklar.wyraz = Deklar.panTabela(ww, dd)
                If Trim(Deklar.wyraz) <> Nothing Then

                    Deklar.d = CByte(Trim(Deklar.wyraz))

                    Deklar.ik = 0
                    ob = False
                    ' The count in column 0 is stored as text and bounds the slots drawn.
                    For per As Integer = 1 To CInt(Deklar.TABKDRUK(Deklar.d, 0))

                        If CInt(Deklar.TABKDRUK(Deklar.d, 0)) > 6 Then
                        End If

                        ' Only slots with a positive kind update wyraz1 and wyraz2.
                        If Deklar.TABKRODZ(Deklar.d, per) > 0 Then
                            Deklar.wyraz1 = Deklar.TABKDRUK(Deklar.d, per)
                            Deklar.wyraz2 = Deklar.TABKDATA(Deklar.d, per)
                        End If

                        If Deklar.TABKRODZ(Deklar.d, per) < 7 Then
                            Deklar.ik = 1
                            If Deklar.TABKRODZ(Deklar.d, per) > 2 Then
                                ' The phase image is chosen by kind: kind 3 uses Faza0.bmp and
                                ' kind 6 uses Faza3.bmp. Each image is loaded and disposed within
                                ' this draw.
                                Using bmpF As New Bitmap(Application.StartupPath & "\Kalendarz\Faza" & (Deklar.TABKRODZ(Deklar.d, per) - 3).ToString & ".bmp")
                                    e.Graphics.DrawImage(bmpF, CInt(xgr(dd) + w - (22 * Deklar.skalaX)), CInt(y1 + (22 * Deklar.skalaY) + (h * ww)), CInt(20 * Deklar.skalaY), CInt(20 * Deklar.skalaY))
                                End Using
                                e.Graphics.DrawString(Deklar.wyraz1 & Deklar.wyraz2, dz2, Brushes.Black, New Rectangle(xgr(dd) - (25 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (h * ww), w, h), stz)
                            ElseIf Deklar.TABKRODZ(Deklar.d, per) = 1 Then
                                e.Graphics.DrawImage(bmp2, CInt(xgr(dd) + w - (22 * Deklar.skalaX)), CInt(y1 + (22 * Deklar.skalaY) + (h * ww)), CInt(20 * Deklar.skalaY), CInt(20 * Deklar.skalaY))
                                e.Graphics.DrawString(Deklar.wyraz1 & Deklar.wyraz2, dz2, Brushes.Red, New Rectangle(xgr(dd) - (25 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (h * ww), w, h), stz)
                            ElseIf Deklar.TABKRODZ(Deklar.d, per) = 2 Then
                                e.Graphics.DrawImage(bmp1, CInt(xgr(dd) + w - (22 * Deklar.skalaX)), CInt(y1 + (22 * Deklar.skalaY) + (h * ww)), CInt(20 * Deklar.skalaY), CInt(20 * Deklar.skalaY))
                                e.Graphics.DrawString(Deklar.wyraz1 & Deklar.wyraz2, dz2, Brushes.Red, New Rectangle(xgr(dd) - (25 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (h * ww), w, h), stz)
                            End If
                        ElseIf Deklar.TABKRODZ(Deklar.d, per) = 16 Then
                            If CShort(Deklar.TABKDRUK(Deklar.d, 0)) < 8 + (h = CInt(91 * Deklar.skalaY)) Then
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, Brushes.Blue, New Rectangle(xgr(dd) - (20 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 1)) + (h * ww), w, h), str)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, Brushes.Blue, New Rectangle(xgr(dd) + (25 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 1)) + (h * ww), w, h), str)
                            ElseIf per < 3 Then
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, Brushes.Blue, New Rectangle(xgr(dd) - (15 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 1)) + (h * ww), w, h), str)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, Brushes.Blue, New Rectangle(xgr(dd) + (20 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 1)) + (h * ww), w, h), str)
                            ElseIf per < 8 + (h = CInt(91 * Deklar.skalaY)) Then
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, Brushes.Blue, New Rectangle(xgr(dd) + (2 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 1)) + (h * ww), w, h), sty)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, Brushes.Blue, New Rectangle(xgr(dd) + (35 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 1)) + (h * ww), w, h), sty)
                            Else
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, Brushes.Blue, New Rectangle(xgr(dd) + (71 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 6 - (h = CInt(91 * Deklar.skalaY)))) + (h * ww), w, h), sty)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, Brushes.Blue, New Rectangle(xgr(dd) + (104 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * Deklar.skalaY * (per - 6 - (h = CInt(91 * Deklar.skalaY)))) + (h * ww), w, h), sty)
                            End If
                        ElseIf Deklar.TABKRODZ(Deklar.d, per) = 17 Then
                            ' The aspect glyph follows the first body glyph, one place later when
                            ' the text starts with a quote mark. The brush is chosen from that
                            ' glyph and stays unchanged for any other glyph.
                            If Microsoft.VisualBasic.Left(Deklar.wyraz1, 1) = """" Then Deklar.wyraz3 = Mid(Deklar.wyraz1, 3, 1) Else Deklar.wyraz3 = Mid(Deklar.wyraz1, 2, 1)
                            If Deklar.wyraz3 = "[" Then
                                bb = Brushes.DarkOrange
                            ElseIf Deklar.wyraz3 = "." Or Deklar.wyraz3 = "]" Or Deklar.wyraz3 = "'" Then
                                bb = Brushes.Green
                            ElseIf Deklar.wyraz3 = ";" Or Deklar.wyraz3 = "/" Or Deklar.wyraz3 = "," Then
                                bb = Brushes.Red
                            End If
                            If CShort(Deklar.TABKDRUK(Deklar.d, 0)) < 8 + (h = CInt(91 * Deklar.skalaY)) Then
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, bb, New Rectangle(xgr(dd) - (20 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 1) * Deklar.skalaY) + (h * ww), w, h), str)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, bb, New Rectangle(xgr(dd) + (25 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 1) * Deklar.skalaY) + (h * ww), w, h), str)
                            ElseIf per < 3 Then
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, bb, New Rectangle(xgr(dd) - (15 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 1) * Deklar.skalaY) + (h * ww), w, h), str)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, bb, New Rectangle(xgr(dd) + (20 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 1) * Deklar.skalaY) + (h * ww), w, h), str)
                            ElseIf per < 8 + (h = CInt(91 * Deklar.skalaY)) Then
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, bb, New Rectangle(xgr(dd) + (2 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 1) * Deklar.skalaY) + (h * ww), w, h), sty)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, bb, New Rectangle(xgr(dd) + (35 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 1) * Deklar.skalaY) + (h * ww), w, h), sty)
                            Else
                                e.Graphics.DrawString(Deklar.wyraz1, pilk, bb, New Rectangle(xgr(dd) + (71 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 6 - (h = CInt(91 * Deklar.skalaY))) * Deklar.skalaY) + (h * ww), w, h), sty)
                                e.Graphics.DrawString(Deklar.wyraz2, dz2, bb, New Rectangle(xgr(dd) + (104 * Deklar.skalaX), y1 + (25 * Deklar.skalaY) + (14 * (per - 6 - (h = CInt(91 * Deklar.skalaY))) * Deklar.skalaY) + (h * ww), w, h), sty)
                            End If

                        End If

                    Next

                Else

                    e.Graphics.FillRectangle(Brushes.LightSteelBlue, New Rectangle(xgr(dd), y1 + CInt((20 * Deklar.skalaY) + (h * ww)), w, h))
                End If
            Next
        Next

        e.Graphics.DrawString(Deklar.copy, dz, Brushes.Black, New PointF(x1, y1 + CInt(684 * Deklar.skalaY)))

        ' Every bitmap, font and StringFormat created for this paint is disposed here.
        bmp0.Dispose() : bmp1.Dispose() : bmp2.Dispose()
        f.Dispose() : f1.Dispose() : hel1.Dispose() : dz.Dispose() : dz1.Dispose()
        dz2.Dispose() : hel.Dispose() : pilk.Dispose() : pilg.Dispose() : okr.Dispose()
        stx.Dispose() : stw.Dispose() : sty.Dispose() : stz.Dispose() : str.Dispose()

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Keeps the form filling its parent. When scaling is on, it also resizes the seven main
    ''' controls and their fonts from the geometry saved by wczytajDaneLocal.
    ''' </summary>
    Private Sub frmKalendarz_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim dlu As Control() = New Control() {picLogo, lblKalendarz, lblOsoba, lblData, lblAyanamsa, panKalendarz, lblCopy}
        Dim i As Short

        Deklar.forma = "Kalendarz"
        Me.Left = 0
        Me.Top = 0
        If Deklar.blokResize = True Then Exit Sub
        If Me.Text <> Nothing Then Exit Sub
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 60

        If Deklar.lupka Then
            Deklar.skalaX = Me.Width / 990
            Deklar.skalaY = Me.Height / 640
            If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX
        Else
            Deklar.skalaX = 1
            Deklar.skalaY = 1
        End If

        ' First resize with scaling on: the parent is made transparent and its fade timer started,
        ' then the unscaled layout is captured.
        If blokuj And Deklar.lupka Then
            Me.MdiParent = frmAstrolog
            Deklar.wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajDaneLocal()
        End If

        ' zmianaRozmiaru is True when Deklar.lupka differs from its value at the last layout. A
        ' switch to scaling at exactly 1:1 only clears the background. A zero scale, or no change,
        ' ends the handler; And binds tighter than Or in that test.
        Deklar.zmianaRozmiaru = Not (Deklar.lupka = skalaFormy)
        If (Deklar.skalaX = 1 And Deklar.skalaY = 1 And Deklar.lupka = True) And Deklar.zmianaRozmiaru Then
            Me.BackgroundImage = Nothing
            Exit Sub
        ElseIf ((Deklar.skalaX = 0 Or Deklar.skalaY = 0)) _
            Or (skalaFormy = Deklar.lupka) And Deklar.zmianaRozmiaru = False Then
            Exit Sub
        End If

        If (Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And Deklar.zmianaRozmiaru) Then
            Me.BackgroundImage = Nothing
        End If

        If blokuj = False Then

            ' Sizes are computed from the saved originals, not from the current sizes, so repeated
            ' resizes give the same result. Fonts scale with skalaY only.
            For i = 0 To 6
                dlu(i).Left = kartaL(i) * Deklar.skalaX
                dlu(i).Top = kartaT(i) * Deklar.skalaY
                dlu(i).Width = kartaW(i) * Deklar.skalaX
                dlu(i).Height = kartaH(i) * Deklar.skalaY
                dlu(i).Font = New Font(dlu(i).Font.Name, CSng(kartaF(i) * Deklar.skalaY), dlu(i).Font.Style, dlu(i).Font.Unit)

            Next

        End If

        ' The sky background is used only at 1:1 or when both scales exceed 1, and never while
        ' wejscie is set.
        If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And ((Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1)) And wejscie = False Then Me.BackgroundImage = My.Resources.niebo5

        ' Only in these cases is the layout recorded as settled.
        If (Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1) Then
            Deklar.zmianaRozmiaru = False : skalaFormy = Deklar.lupka
        End If

    End Sub

    ''' <summary>
    ''' Remembers the scaling switch as it was when the form lost focus, for the comparison in
    ''' Resize.
    ''' </summary>
    Private Sub frmKalendarz_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        skalaFormy = Deklar.lupka
    End Sub

    ''' <summary>
    ''' Showing the calendar restores the sky background (unless the (64, 64, 64) choice is active)
    ''' and clears wejscie. Hiding it while scaling is on and another form is active drops the image
    ''' and sets wejscie, which keeps Resize from putting the image back.
    ''' </summary>
    Private Sub frmKalendarz_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged

        If Me.Visible And Deklar.forma = "Kalendarz" Then
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo5
            wejscie = False
        ElseIf Deklar.lupka And Deklar.forma <> "Kalendarz" And Me.Visible = False Then
            Me.BackgroundImage = Nothing : wejscie = True
        End If
    End Sub
End Class
