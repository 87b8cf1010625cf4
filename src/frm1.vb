''' <summary>
''' Chart window shown as an MDI child of frmAstrolog. Its sizing, drawing and hover behaviour are
''' steered by module-level globals such as horoskop, odkryj, orient, lupka and the scale factors
''' skalaX, skalaY and skalaF, which several handlers here both read and write. Load attaches the
''' form to its parent. Activated checks the screen resolution, may switch orientation or call
''' koniec, and then picks the form size and formTyp. Paint either redraws through glowka while
''' opening druk0.prn or repaints with kopiaFormy, and PrintDocument1 reuses the same two routines;
''' MouseMove fills the lblLeon tooltip, Timer1 triggers clock redraws and Timer2 fades the form.
''' </summary>
Public Class frm1
    ''' <summary>
    ''' Fits the form to the parent window and derives the zoom factors from a fixed design size:
    ''' 990 by 660 for the graphical okresowe view, otherwise 1270 by 540. skalaF takes the smaller
    ''' factor so drawings keep their proportions. For example, a 1290 by 660 parent gives 1280 by
    ''' 600, so skalaX is about 1.008, skalaY is about 1.111 and skalaF is about 1.008.
    ''' </summary>
    Private Sub znajdzSkale()
        Me.Width = WindowsApplication.frmAstrolog.Width - 10
        Me.Height = WindowsApplication.frmAstrolog.Height - 60
        If okresowe = "t" And grafik Then
            skalaX = Me.Width / (670 + 320)
            skalaY = Me.Height / (450 + 210)
        Else
            skalaX = Me.Width / (470 + 800)
            skalaY = Me.Height / (270 + 270)
        End If
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
    End Sub
    ''' <summary>
    ''' Sets the parent window size for the current mode. Comparing with True yields -1 in VB
    ''' arithmetic, so each height drops by one pixel when WinVers parses to 6.1.
    ''' </summary>
    Sub znajdzTyp()
        If zegasp = False And (horoskop = "tranzegar" Or horoskop = "zegar") Then
            WindowsApplication.frmAstrolog.Width = 800
            WindowsApplication.frmAstrolog.Height = 600 + (Val(WinVers) = 6.1)
        ElseIf okresowe = "t" And grafik Then
            WindowsApplication.frmAstrolog.Width = 1000
            WindowsApplication.frmAstrolog.Height = 720 + (Val(WinVers) = 6.1)
        ElseIf orient = False And pixY > 1000 Then
            WindowsApplication.frmAstrolog.Width = 800
            WindowsApplication.frmAstrolog.Height = 1000 + (Val(WinVers) = 6.1)
        Else
            WindowsApplication.frmAstrolog.Width = 1280
            WindowsApplication.frmAstrolog.Height = 600 + (Val(WinVers) = 6.1)
        End If
    End Sub
    ''' <summary>
    ''' Runs on every activation, so the resolution checks repeat whenever the user returns to this
    ''' form.
    ''' </summary>
    Private Sub frm1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        WczytajTlo()
        forma = "Frm1"
        WindowsApplication.frmAstrolog.menuForm.Visible = True
        ' pixX and pixY hold the resolution the program stored; any mismatch with the live screen
        ' ends the run through koniec, unless iDruk(18) is 2 or more.
        If (pixY <> My.Computer.Screen.Bounds.Height Or pixX <> My.Computer.Screen.Bounds.Width) And iDruk(18) < 2 Then
            MsgBox("Zmieniono rozdzielczość ekranu" + Chr(13) + Chr(10) + "Program zostanie uruchomiony ponownie", vbOKOnly + vbExclamation, "Zmiana rozdzielczości ekranu")
            wyrazOpa = "formularz" : koniec() : Exit Sub
        ElseIf pixX < 1280 And pixY < 720 Then
            If pixX >= 800 And pixY >= 600 Then
                ' kalpix keeps this warning to a single showing; the clock mode is still forced on
                ' every activation.
                If kalpix = 0 Then
                    MsgBox("Zbyt mała rozdzielczość ekranu: " + Chr(13) + Chr(10) + "pionowa: " + pixY.ToString + " pixeli (minimum 720 pixeli)" + Chr(13) + Chr(10) + "pozioma: " + pixX.ToString + " pixeli (minimum 1280 pixeli)" + Chr(13) + Chr(10) + "Zostanie uruchomiony jedynie zegar astrologiczny bez tabeli aspektów", vbOKOnly + vbCritical, "Sprawdzenie rozdzielczości ekranu") : kalpix = 1
                End If
                lw = "z" : horoskop = "zegar" : zegasp = False
            Else
                MsgBox("Zbyt mała rozdzielczość ekranu: " + Chr(13) + Chr(10) + "pionowa: " + pixY.ToString + " pixeli (minimum 720 pixeli)" + Chr(13) + Chr(10) + "pozioma: " + pixX.ToString + " pixeli (minimum 1280 pixeli)" + Chr(13) + Chr(10) + "Program Astrolog zostanie zamknęty", vbOKOnly + vbCritical, "Rozdzielczość pionowa ekranu") : wyrazOpa = "meta" : koniec()
            End If
        ElseIf pixY < 1000 And orient = False And pixX >= 1280 Then
            orient = True : iDruk(18) = 0
            MsgBox("Mała rozdzielczość pionowa ekranu: " + Chr(13) + Chr(10) + pixY.ToString + " pixeli (wymagane 1000 pixeli)" & Chr(13) & Chr(10) & "Zmieniono orientację na poziomą", vbOKOnly + vbExclamation, "Zmiana orientacji formularzy")
            ZapiszUstawienia()
        ElseIf pixX < 1280 And orient = True And pixY >= 1000 Then
            orient = False : iDruk(18) = 1
            MsgBox("Mała rozdzielczość pozioma ekranu: " + Chr(13) + Chr(10) + pixX.ToString + " pixeli (wymagane 1280 pixeli)" & Chr(13) & Chr(10) & "Zmieniono orientację na pionową", vbOKOnly + vbExclamation, "Zmiana orientacji formularzy")
            ZapiszUstawienia()
        End If
        Me.Left = 0 : Me.Top = 0
        ' In zoom mode the size follows the parent through znajdzSkale, so the fixed sizes below
        ' are skipped.
        If lupka Then znajdzSkale() : Exit Sub
        If okresowe = "t" And grafik Then Me.Width = 990 : Me.Height = 660 : formTyp = 5 : Exit Sub
        ' VB's And binds tighter than Or, so this is either the clock without aspects or horefemer
        ' in continuous mode. Both use the small 790 by 540 form.
        If zegasp = False And (horoskop = "tranzegar" Or horoskop = "zegar") Or (horoskop = "horefemer" And odkryj = "ciagly") Then
            Me.Width = 790 : Me.Height = 540 : formTyp = 0
        ElseIf orient = False Then
            Me.Width = 790 : Me.Height = 940 : formTyp = 3
        Else
            Me.Width = 1270 : Me.Height = 540 : formTyp = 7
        End If
    End Sub
    ''' <summary>
    ''' A right click runs help.bat; Shell style 2 starts it minimized with focus. The test reads
    ''' the static Control.MouseButtons state, not e.Button.
    ''' </summary>
    Private Sub frm1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        blokujMysze = "klik"
        If MouseButtons = Windows.Forms.MouseButtons.Right Then
            Shell("help.bat", 2)
        End If
    End Sub
    ''' <summary>
    ''' formularzykWczyt is set in Invalidated, and blokTab is set when focus cues change. A pending
    ''' invalidation without blokTab is consumed and skipped; with blokTab, only blokTab is cleared
    ''' and painting continues.
    ''' </summary>
    Private Sub frm1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint
        forma = "Frm1"
        If formularzykWczyt And Not blokTab Then
            formularzykWczyt = False : Exit Sub
        ElseIf formularzykWczyt And blokTab Then
            blokTab = False
        End If
        ' The cheap path runs when no full redraw was requested through wloz and the mode is not
        ' continuous.
        If Not wloz And Not odkryj = "ciagly" Then
            kopiaAkt = 0 : drukuj = False
            If lupka Then
                wMax = WindowsApplication.frmAstrolog.Width - 10 : hMax = WindowsApplication.frmAstrolog.Height - 60
                ' The height base is 540, or 660 for lw "@", "3" or "v", because True counts as
                ' -1: 540 - 120 * -1 = 660.
                skalaX = wMax / 1270 : skalaY = hMax / (540 - 120 * (lw = "@" Or lw = "3" Or lw = "v"))
                glowka(e.Graphics)
            Else
                kopiaFormy(e.Graphics)
            End If
        ElseIf odkryj = "kontynuacja" Then
            odkryj = odkryjold : Exit Sub
        Else
            drukuj = False : kopiuj = False
            ' An existing file number is closed and then reused; otherwise a fresh number is
            ' taken. Either way druk0.prn is reopened and truncated for output before glowka
            ' draws.
            If druknum1 > 0 Then
                FileClose(druknum1)
            Else
                druknum1 = FreeFile()
            End If
            FileOpen(druknum1, System.Windows.Forms.Application.StartupPath + "\druk0.prn", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            ' The menus are hidden while drawing. They come back only when blokpas is False.
            WindowsApplication.frmAstrolog.Cursor = Cursors.WaitCursor : menuHide() : przyciski() : menuNie()
            WindowsApplication.frmAstrolog.menuForm.Refresh()
            If lupka Then znajdzSkale()
            glowka(e.Graphics)
            WindowsApplication.frmAstrolog.Cursor = Cursors.Default
            If blokpas = False Then menuTak()
            ' Clearing wloz sends later repaints down the cheaper path until a redraw is requested
            ' again.
            wloz = False
            If Not (odkryj = "figury" Or odkryj = "dyspozytorzy") Then gFlag = 1
        End If
    End Sub
    Private Sub frm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form must be an MDI child before it is shown, because the sizing code measures
        ' frmAstrolog.
        Me.MdiParent = WindowsApplication.frmAstrolog
        forma = "Frm1" : WczytajTlo()
    End Sub
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        PrintPreviewDialog1.Document = PrintDocument1
    End Sub
    ''' <summary>
    ''' In monochrome printing the background is saved in tlobyl and cleared, with colour off, for
    ''' the page only. Both are restored afterwards.
    ''' </summary>
    Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim MyPS As System.Drawing.Printing.PageSettings, tlobyl As Byte
        If wydruk_mono Then tlobyl = tlo : tlo = 0 : kolor = 0
        MyPS = New System.Drawing.Printing.PageSettings
        With MyPS
            .Margins.Left = 74
            .Margins.Top = 96
            ' Landscape follows grafik, the same flag that chooses the wide okresowe layout.
            .Landscape = grafik
        End With
        PrintDocument1.DefaultPageSettings = MyPS
        ' A fresh glowka drawing is used for horizontal layouts with okresowe "n", except the
        ' gwiazdySfer, figuryTranzyt, lw "@" and sorted lw "m" views. Every other case prints
        ' through kopiaFormy.
        If Len(System.Windows.Forms.Application.StartupPath + "\druk0.prn") = 0 Or (orient And okresowe = "n" And Not (horoskop = "gwiazdySfer" Or horoskop = "figuryTranzyt" Or lw = "m" And sortuj Or lw = "@")) Then glowka(e.Graphics) Else kopiaFormy(e.Graphics)
        e.HasMorePages = False
        ' -(tlo > 0) turns the comparison into 1 when a background is set and 0 otherwise.
        If wydruk_mono Then tlo = tlobyl : kolor = -(tlo > 0)
    End Sub
    ''' <summary>
    ''' Ticks matter only in the clock views. The menu text is rebuilt from two-character slices of
    ''' ng, indexed by the hour, minute and second.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If horoskop = "tranzegar" Or horoskop = "zegar" Then
            With System.DateTime.Now
                ' When the minute differs from f, the timer stops and wloz forces the full redraw
                ' branch of Paint. Otherwise the timer keeps running and only the time text
                ' changes.
                If .Minute <> f Then WindowsApplication.frmAstrolog.mnuCzas.Text = "Czas : " + Mid(ng, 2 * System.DateTime.Now.Hour + 1, 2) + ":" + Mid(ng, 2 * System.DateTime.Now.Minute + 1, 2) + ":" + Mid(ng, 2 * System.DateTime.Now.Second + 1, 2) : Timer1.Stop() : wloz = True : Me.Refresh() Else WindowsApplication.frmAstrolog.mnuCzas.Text = "Czas : " + Mid(ng, 2 * System.DateTime.Now.Hour + 1, 2) + ":" + Mid(ng, 2 * System.DateTime.Now.Minute + 1, 2) + ":" + Mid(ng, 2 * System.DateTime.Now.Second + 1, 2) : Timer1.Start()
            End With
        End If
    End Sub
    Private Sub frm1_MenuStart(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.MenuStart
    End Sub
    Private Sub PrintDocument1_QueryPageSettings(ByVal sender As Object, ByVal e As System.Drawing.Printing.QueryPageSettingsEventArgs) Handles PrintDocument1.QueryPageSettings
        ' Per-page margins are set again here. The left margin is 72, while PrintPage sets 74 in
        ' its default settings.
        e.PageSettings.Margins.Left = 72 : e.PageSettings.Margins.Top = 96
    End Sub
    Private Sub frm1_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MyBase.MouseMove
        ' And binds tighter than Or, so lw "r" blocks hovering only together with rektkol.
        If WindowsApplication.frmEdytor.Visible Or lw = "e" Or lw = "r" And rektkol Then Exit Sub
        ' znaki holds the twelve sign names in fixed 10-character slots, read with Mid(znaki, 10 *
        ' sign + 1, 10).
        Dim stb2 As Double, b As Integer, x0 As Single, xx As Single, x2 As Single, y0 As Single, yy As Single, y3 As Single, Descz As Double, Desc1 As Double, Ascz As Double, Mcz1 As Double, x As Single, nt As Double, Ar As Double, Ezc As Double, h As Single, v As Single, znaki As String = "Barana    Byka      Bliźniąt  Raka      Lwa       Panny     Wagi      Skorpiona Strzelca  KoziorożcaWodnika   Ryb       "
        Dim z As Short, a As Short, bb As Short, zamiana As Boolean
        If lupka Then
            ' The hover scale is measured from this form's own size, against the same 1270 by 540
            ' or 660 design size used in Paint.
            skalaX = Me.Width / 1270 : skalaY = Me.Height / (540 - 120 * (lw = "@" Or lw = "3" Or lw = "v"))
            If skalaX < skalaY Then skalaF = skalaX Else skalaF = skalaY
        Else
            skalaX = 1 : skalaY = 1 : skalaF = 1
        End If
        ' The tooltip font is rebuilt on every move so its size follows skalaF.
        lblLeon.Font = New Font(lblLeon.Font.Name, 8.25 * skalaF, lblLeon.Font.Style, lblLeon.Font.Unit)
        ' Hit testing runs for single charts with terms shown, or when odkryj is empty, leonzodiak
        ' is set and typ is 1 or 2; otherwise the tooltip is hidden.
        If (typ = 1 And ter) Or (odkryj = "" And leonzodiak > 0 And (typ = 1 Or typ = 2)) Then
            ' The chart centre comes from boolean arithmetic. m0 is 406, or 320 for typ 4. In
            ' horizontal layout when not printing and not a mundoskop, it drops by 48, or by 26
            ' for typ 4. A mundoskop adds 21 instead.
            m0 = 406 + 86 * (typ = 4)
            m0 = m0 + (48 + 22 * (typ = 4)) * ((orient And Not drukuj And (horoskop <> "mundoskop")))
            m0 = m0 - 21 * (horoskop = "mundoskop")

            ' n0 is 228, or 354 for typ 4. Under the same horizontal condition it becomes 246, or
            ' 346 for typ 4.
            x = 0.78350514 : n0 = 228 - 126 * (typ = 4)
            n0 = n0 - (18 + 26 * (typ = 4)) * ((orient And Not drukuj And (horoskop <> "mundoskop")))
            stb = 90 - xx1(1)
            Dim yyyx = System.Windows.Forms.Control.MousePosition
            ' The mouse position is taken from screen coordinates, minus the parent's corner and
            ' fixed offsets of 80 and 66, so it can be compared directly with the drawn
            ' coordinates.
            h = yyyx.X - WindowsApplication.frmAstrolog.Left - 80
            Dim yyyy = System.Windows.Forms.Control.MousePosition
            v = yyyy.Y - WindowsApplication.frmAstrolog.Top - 66
            ' j counts hits. The tooltip is shown only when exactly one point matched.
            wyraz = Nothing : wyraz1 = Nothing : lblLeon.Visible = False : j = 0
            lblLeon.Text = Nothing
            ' For these views, s1(19) and s1(20) are temporarily replaced by the opposite points
            ' of s1(13) and s1(14). The originals are kept in Descz and Ascz so they can be put
            ' back after the hit test.
            If leonzodiak = 2 Or horoskop = "mundoskop" Or leonzodiak = 1 And Not wysVtx And Not wysPkt And Not (horoskop = "antiscia" Or Microsoft.VisualBasic.Left(horoskop, 6) = "profek") Then
                ' zamiana records that the swap happened, so every exit path below can restore s1
                ' and s2.
                Descz = s1(19) : Ascz = s1(20) : zamiana = True
                ' Adding 180 and subtracting whole turns keeps the result in 0 to 360; for
                ' example, s1(13) = 250 gives 430 - 360 = 70.
                s1(19) = s1(13) + 180 - 360 * Int((s1(13) + 180) / 360)
                s1(20) = s1(14) + 180 - 360 * Int((s1(14) + 180) / 360)
                If typ > 1 Then
                    Desc1 = s2(19) : Mcz1 = s2(20)
                    s2(19) = s2(13) + 180 - 360 * Int((s2(13) + 180) / 360)
                    s2(20) = s2(14) + 180 - 360 * Int((s2(14) + 180) / 360)
                End If
            End If
            ' wyraz3 doubles as the marker that a term hit was found, which ends the scan below.
            wyraz3 = Nothing
            For b = 1 To 20
                If typ = 1 Then
                    ' Points 13, 14, 19 and 20 are hidden when bezdom1 is "t". Their zero
                    ' coordinates are then ignored by every hit test.
                    If (b = 13 Or b = 14 Or b > 18) And typ = 1 And bezdom1 = "t" Then
                        mx = 0 : ny = 0
                    ElseIf lupka Then
                        ' Two rings are tested for a single chart: y1 and y2 lie on the outer term
                        ' ring, mx and ny on the planet ring. In zoom mode the same formula is
                        ' scaled and nudged by small corrections.
                        y1 = m0 * skalaX - fnx(295.5 * x, stb + s1(b)) * skalaX + 63 * (orient And Not drukuj) + 4 * (skalaX - 1.5)
                        y2 = n0 * skalaY + fny(295.5 * x, stb + s1(b)) * skalaY + 8 * (skalaY - 1)
                        mx = m0 * skalaX - fnx(236.5 * x, stb + s1(b)) * skalaX + 63 * (orient And Not drukuj) + 4 * (skalaX - 1.5)
                        ny = n0 * skalaY + fny(236.5 * x, stb + s1(b)) * skalaY + 8 * (skalaY - 1)
                    Else
                        y1 = m0 - fnx(295.5 * x, stb + s1(b)) + 63 * (orient And Not drukuj)
                        y2 = n0 + fny(295.5 * x, stb + s1(b))
                        mx = m0 - fnx(236.5 * x, stb + s1(b)) + 63 * (orient And Not drukuj)
                        ny = n0 + fny(236.5 * x, stb + s1(b))
                    End If
                    ' Values of 1000 or more and zero are excluded from term lookup.
                    If ter And s1(b) < 1000 And s1(b) > 0 Then
                        If Math.Abs(y1 - h) < 3 And Math.Abs(y2 - v) < 3 And y1 <> 0 And y2 <> 0 Then
                            ' z1 becomes the index of the first of the five terms of the sign, and
                            ' z0 the degree where the sign starts, 30 per sign.
                            nt = Int(s1(b)) + 1 : z1 = 5 * Int(s1(b) / 30) : z0 = 6 * z1
                            For z = 1 To 5
                                ' Two-digit term widths are added one by one until the running end
                                ' passes the position. The egyptian or ptolemaic table is chosen
                                ' by terEgip.
                                If terEgip Then z2 = Val(Mid(term1, 2 * (z1 + z) - 1, 2)) Else z2 = Val(Mid(term3, 2 * (z1 + z) - 1, 2))
                                z0 = z0 + z2
                                If s1(b) < z0 Then
                                    ' The matching one-character code in term2 or term4 is turned
                                    ' into a planet name for digits 1 to 5.
                                    If terEgip Then wyraz1 = Mid(term2, z1 + z, 1) Else wyraz1 = Mid(term4, z1 + z, 1)
                                    If wyraz1 = "1" Then
                                        wyraz1 = "Merkurego"
                                    ElseIf wyraz1 = "2" Then
                                        wyraz1 = "Wenus"
                                    ElseIf wyraz1 = "3" Then
                                        wyraz1 = "Marsa"
                                    ElseIf wyraz1 = "4" Then
                                        wyraz1 = "Jowisza"
                                    ElseIf wyraz1 = "5" Then
                                        wyraz1 = "Saturna"
                                    End If
                                    ' z1 is reused as the sign index 0 to 11, and z2 as the degree
                                    ' within the sign, 1 to 30.
                                    z1 = Int(s1(b) / 30) : z2 = Int(s1(b) - 30 * z1) + 1
                                    wyraz2 = Nothing : wyraz3 = "Marsa    Słońca   Wenus    MerkuregoKsiężyca Saturna  Jowisza  "
                                    ' The decan ruler cycles through seven 9-character names. For
                                    ' example, 45.5 gives sign 1 and degree 16, so z3 = 3 + 1 + 1
                                    ' = 5, which selects the fifth name. A remainder of 0 becomes
                                    ' 7.
                                    Dim z3 As Short = 3 * z1 + Int((z2 - 1) / 10) + 1
                                    z3 = z3 Mod 7 : z3 = z3 - 7 * (z3 = 0)
                                    wyraz2 = "(" + z2.ToString() + "° " + Trim(Mid(znaki, 10 * z1 + 1, 10)) + ")"
                                    wyraz3 = "Dekanat " + Trim(Mid(wyraz3, 9 * z3 - 8, 9))
                                    j += 1
                                    If b = 0 And (Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") Then
                                        wyraz = "Punkt Szczęścia "
                                    Else : If b < 13 Then
                                            ' Points 1 to 12 take 7-character names from planetyy;
                                            ' from 13 on, 13-character slots of planetyLeon1 are
                                            ' used, so b = 13 starts at position 1.
                                            wyraz = Trim(Mid(planetyy, 7 * b - 6, 7)) + " "
                                        Else : wyraz = Trim(Mid(planetyLeon1, 13 * (b - 12) - 12, 13)) + " "
                                        End If
                                    End If
                                    ' The first term that contains the position wins. A term hit
                                    ' also ends the outer loop through the wyraz3 check further
                                    ' down.
                                    Exit For
                                End If
                            Next
                        End If
                    End If
                Else
                    ' For two or more charts, the second chart's points sit on the inner ring of
                    ' radius 164 * x, the first chart on radius 206 * x, and typ 4 adds a third
                    ' ring at 376 * x.
                    stb2 = 90 - xx2(1)
                    If (b = 13 Or b = 14 Or b > 18) And bezdom2 = "t" Then
                        xx = 0 : yy = 0
                    ElseIf lupka Then
                        xx = m0 * skalaX - fnx(164 * x, stb2 + s2(b)) * skalaX + 63 * (orient And Not drukuj) + 4 * (skalaX - 1.5)
                        yy = n0 * skalaY + fny(164 * x, stb2 + s2(b)) * skalaY + 116 * (typ = 4) + 8 * (skalaY - 1)
                    Else
                        xx = m0 - fnx(164 * x, stb2 + s2(b)) + 63 * (orient And Not drukuj)
                        yy = n0 + fny(164 * x, stb2 + s2(b))
                    End If
                    If (b = 13 Or b = 14 Or b > 18) And ((typ = 2 And (bezdom1 = "t" Or Not wkd)) Or (typ > 2 And bezdom1 = "t")) Then
                        x0 = 0 : y0 = 0
                    ElseIf Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And b < 7 And leonzodiak = 1 Then
                        If lupka Then
                            x0 = m0 * skalaX - fnx(206 * x, (stb2 + pa(b))) * skalaX + 63 * (orient And Not drukuj) + 4 * (skalaX - 1.5)
                            y0 = n0 * skalaY + fny(206 * x, (stb2 + pa(b))) * skalaY + 8 * (skalaY - 1)
                        Else
                            x0 = m0 - fnx(206 * x, stb2 + pa(b)) + 63 * (orient And Not drukuj)
                            y0 = n0 + fny(206 * x, stb2 + pa(b))
                        End If
                    ElseIf lupka Then
                        x0 = m0 * skalaX - fnx(206 * x, stb2 + s1(b)) * skalaX + 63 * (orient And Not drukuj) + 4 * (skalaX - 1.5)
                        y0 = n0 * skalaY + fny(206 * x, stb2 + s1(b)) * skalaY + 116 * (typ = 4) + 8 * (skalaY - 1)
                    Else
                        x0 = m0 - fnx(206 * x, stb2 + s1(b)) + 63 * (orient And Not drukuj)
                        y0 = n0 + fny(206 * x, stb2 + s1(b))
                    End If
                    If typ = 4 Then
                        If (b = 13 Or b = 14 Or b > 18) And bezdom3 = "t" Then
                            x2 = 0 : y3 = 0
                        ElseIf lupka Then
                            x2 = m0 * skalaX - fnx(376 * x, stb2 + s3(b)) * skalaX + 63 * (orient And Not drukuj) + 4 * (skalaX - 1.5)
                            y3 = n0 * skalaY + fny(376 * x, stb2 + s3(b)) * skalaY - 116 + 8 * (skalaY - 1)
                        Else
                            x2 = m0 - fnx(376 * x, stb2 + s3(b)) + 63 * (orient And Not drukuj)
                            y3 = n0 + fny(376 * x, stb2 + s3(b))
                        End If
                    End If
                End If
                ' Points are tested only when no term was hit. leonzodiak 2 limits them to points
                ' 1, 2, 13, 14, 19 and 20.
                If (leonzodiak = 1 Or (leonzodiak = 2 And (b < 3 Or b = 13 Or b = 14 Or b > 18))) And wyraz3 = Nothing Then
                    ' A hit means the mouse is within 3 pixels on both axes of any tested ring
                    ' point with non-zero coordinates. For single charts the term ring counts too,
                    ' except for a radix with gwiazda(0).
                    If (typ = 1 And (((Math.Abs(mx - h) < 3) And (Math.Abs(ny - v) < 3) And (mx <> 0) And (ny <> 0)) Or ((ter = True) And Not (horoskop = "radix" And gwiazda(0)) And (Math.Abs(y1 - h) < 3) And (Math.Abs(y2 - v) < 3) And (y1 <> 0) And (y2 <> 0)))) Or ((typ > 1) And (((Math.Abs(x0 - h) < 3) And (Math.Abs(y0 - v) < 3) And (x0 <> 0) And (y0 <> 0)) Or ((Math.Abs(xx - h) < 3) And (Math.Abs(yy - v) < 3) And (xx <> 0) And (yy <> 0)) Or ((typ = 4) And (Math.Abs(x2 - h) < 3) And (Math.Abs(y3 - v) < 3) And (x2 <> 0) And (y3 <> 0)))) Then
                        ' Degrees are stored as 1 to 360, so a position of 45.5 becomes 46, the
                        ' index passed to LeonaStopnie and sabian.
                        j += 1 : nt = Int(s1(b)) + 1
                        If Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" And b < 7 And leonzodiak = 1 Then
                            nt = Int(pa(b)) + 1
                        End If
                        If typ > 1 Then Ar = Int(s2(b)) + 1
                        If typ = 4 Then Ezc = Int(s3(b)) + 1
                        If b = 0 And (Microsoft.VisualBasic.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") Then
                            wyraz = "Punkt Szczęścia "
                        Else
                            If b < 13 Then
                                wyraz = Trim(Mid(planetyy, 7 * b - 6, 7)) + " "
                            Else
                                If leonzodiak = 1 And (wysVtx Or wysPkt) Then
                                    wyraz = Trim(Mid(planetyLeon1, 13 * (b - 12) - 12, 13)) + " "
                                ElseIf leonzodiak = 2 And wyraz3 = Nothing Or leonzodiak = 1 And Not wysVtx And Not wysPkt Then
                                    wyraz = Trim(Mid(planetyLeon2, 12 * (b - 12) - 11, 12)) + " "
                                End If
                            End If
                        End If
                        Exit For
                    End If
                ElseIf wyraz3 <> Nothing Then
                    Exit For
                End If
            Next
            ' Degree values above 360 suppress the tooltip, as does more than one hit or a missing
            ' name.
            If j = 1 And nt < 361 And Ar < 361 And Ezc < 361 And wyraz <> Nothing Then
                ' A term-ring hit shows the point, its sign degree, the term ruler and the decan
                ' on three lines, in a label 45 units tall.
                If typ = 1 And ter And y1 <> 0 And y2 <> 0 And Math.Abs(y1 - h) < 3 And Math.Abs(y2 - v) < 3 And wyraz1 <> Nothing Then
                    If terEgip Then lblLeon.Text = wyraz + " " + wyraz2 + vbCrLf + "Terma egipska " + wyraz1 + vbCrLf + wyraz3 Else lblLeon.Text = wyraz + " " + wyraz2 + vbCrLf + "Terma ptolemejska " + wyraz1 + vbCrLf + wyraz3
                    lblLeon.Height = 45 * skalaF

                ElseIf leonzodiak = 1 Then
                    If typ = 1 And Math.Abs(mx - h) < 3 And Math.Abs(ny - v) < 3 And Not (mx = 0) And Not (ny = 0) Or (typ > 1 And Math.Abs(x0 - h) < 3 And Math.Abs(y0 - v) < 3 And Not x0 = 0 And Not y0 = 0) Then
                        If b < 7 And Microsoft.VisualBasic.Left(horoskop, 10) = "planetoidy" Then wyraz = Trim(Mid(planetoidyLeon, 6 * b - 5, 6)) + " "
                        ' Label height grows with the text: 15 units per line, with three lines
                        ' plus one for each 50 characters. For example, 120 characters give
                        ' Int(2.4) + 3 = 5 lines, so 75 * skalaF.
                        lblLeon.Text = wyraz + " " + LeonaStopnie(nt) + " " : lblLeon.Height = 15 * (Int(Len(LeonaStopnie(nt)) / 50) + 3) * skalaF
                    ElseIf typ > 1 And Math.Abs(xx - h) < 3 And Math.Abs(yy - v) < 3 And xx <> 0 And yy <> 0 Then
                        lblLeon.Text = wyraz + " " + LeonaStopnie(Ar) + " " : lblLeon.Height = 15 * (Int(Len(LeonaStopnie(Ar)) / 50) + 3) * skalaF
                    ElseIf typ = 4 And Math.Abs(x2 - h) < 3 And Math.Abs(y3 - v) < 3 And x2 <> 0 And y3 <> 0 Then
                        lblLeon.Text = wyraz + " " + LeonaStopnie(Ezc) + " " : lblLeon.Height = 15 * (Int(Len(LeonaStopnie(Ezc)) / 50) + 3) * skalaF
                    End If
                ElseIf leonzodiak = 2 Then
                    ' Each branch takes the degree from the ring that was hit and points nt at it,
                    ' so sabian(nt, 2) below reads the same degree.
                    If (typ = 1 And mx <> 0 And ny <> 0) Or (typ > 1 And Math.Abs(x0 - h) < 3 And Math.Abs(y0 - v) < 3 And x0 <> 0 And y0 <> 0) Then
                        wyraz = wyraz & "FAZA" & Str(nt) : wyraz1 = sabian(nt, 1)
                    ElseIf typ > 1 And Math.Abs(xx - h) < 3 And Math.Abs(yy - v) < 3 And xx <> 0 And yy <> 0 Then
                        wyraz = wyraz & "FAZA" & Str(Ar) : wyraz1 = sabian(Ar, 1) : nt = Ar
                    ElseIf typ = 4 And Math.Abs(x2 - h) < 3 And Math.Abs(y3 - v) < 3 And x2 <> 0 And y3 <> 0 Then
                        wyraz = wyraz & "FAZA" & Str(Ezc) : wyraz1 = sabian(Ezc, 1) : nt = Ezc
                    End If
                    If wyraz <> Nothing Then
                        wyraz0 = Nothing
                        ' Carriage returns become spaces and line feeds are dropped, so each CRLF
                        ' in the sabian text turns into one space and the label can wrap freely.
                        For a = 1 To Len(wyraz1)
                            If Mid(wyraz1, a, 1) = vbCr Then
                                wyraz0 = wyraz0 & " "
                            ElseIf Mid(wyraz1, a, 1) <> vbLf Then
                                wyraz0 = wyraz0 & Mid(wyraz1, a, 1)
                            End If
                        Next
                        wyraz1 = wyraz0
                        wyraz2 = sabian(nt, 2) : wyraz0 = Nothing
                        For bb = 1 To Len(wyraz2)
                            If Mid(wyraz2, bb, 1) = vbCr Then
                                wyraz0 = wyraz0 & " "
                            ElseIf Mid(wyraz2, bb, 1) <> vbLf Then
                                wyraz0 = wyraz0 & Mid(wyraz2, bb, 1)
                            End If
                        Next
                        wyraz2 = wyraz0 : wyraz0 = Nothing
                        lblLeon.Text = wyraz + vbCrLf + wyraz1 + vbCrLf + wyraz2 + " "
                        lblLeon.Height = 15 * (Int((Len(wyraz1) + Len(wyraz2)) / 50) + 3) * skalaF
                    End If
                End If


                lblLeon.Top = v + 11

                ' True is -1, so a term-ring hover narrows the label from 300 to 160 units, scaled
                ' by skalaF.
                lblLeon.Width = (300 + (140 * ((ter And (Math.Abs(y1 - h) < 3) And (Math.Abs(y2 - v) < 3) And y1 <> 0 And y2 <> 0))) * skalaF)
                ' Left of the chart centre the label opens to the right of the pointer; otherwise
                ' it is moved left by 224 units, or by 74 for a term-ring hover.
                If h < m0 * skalaX Then lblLeon.Left = h + 75 Else lblLeon.Left = h + 75 - 299 - (150 * (((ter Or (horoskop = "radix" And gwiazda(0))) And (Math.Abs(y1 - h) < 3) And (Math.Abs(y2 - v) < 3) And y1 <> 0 And y2 <> 0)))
                ' In horizontal layout the label is lifted so its bottom stays at 535 scaled
                ' units.
                If v + lblLeon.Height >= 535 * skalaY And orient Then lblLeon.Top = 535 * skalaY - lblLeon.Height Else lblLeon.Top = v + 11
                lblLeon.BorderStyle = BorderStyle.FixedSingle
                lblLeon.BackColor = Color.FromArgb(255, 255, 255, 192)
                lblLeon.ForeColor = Color.Black
                lblLeon.Visible = True : lblLeon.Refresh()
                ' The s1 and s2 entries swapped before the scan are put back, so later drawing
                ' sees the original values.
                If zamiana Then
                    s1(19) = Descz : s1(20) = Ascz : If typ > 1 Then s2(19) = Desc1 : s2(20) = Mcz1
                End If
            Else
                lblLeon.Visible = False : lblLeon.Text = Nothing
                If zamiana Then
                    s1(19) = Descz : s1(20) = Ascz : If typ > 1 Then s2(19) = Desc1 : s2(20) = Mcz1
                End If
            End If
        Else
            lblLeon.Visible = False : lblLeon.Text = Nothing
            If zamiana Then
                s1(19) = Descz : s1(20) = Ascz : If typ > 1 Then s2(19) = Desc1 : s2(20) = Mcz1
            End If
        End If
    End Sub
    Private Sub frm1_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles MyBase.ChangeUICues
        ' A focus-cue change marks blokTab, which lets the next invalidation and paint through
        ' Paint's filter.
        If e.Changed = System.Windows.Forms.UICues.ChangeFocus Then blokTab = True
    End Sub
    Private Sub frm1_Invalidated(ByVal sender As Object, ByVal e As System.Windows.Forms.InvalidateEventArgs) Handles MyBase.Invalidated
        ' The flag is raised only while both blokTab and rektkol are set.
        formularzykWczyt = blokTab And rektkol
    End Sub
    ''' <summary>
    ''' Fades in steps of 0.04: while gasnij is set, opacity falls until it drops below 0.5, which
    ''' takes 13 steps from 1.0. Then gasnij is cleared and opacity rises again. Form.Opacity caps
    ''' values above 1, so the equality check that stops the timer is reached.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        If Me.Opacity >= 0.5 And gasnij Then Me.Opacity = Me.Opacity - 0.04 : Exit Sub
        If Not gasnij And Me.Opacity < 1 Then Me.Opacity = Me.Opacity + 0.04 : Exit Sub
        If Me.Opacity < 0.5 Then gasnij = False : Me.Opacity = Me.Opacity + 0.04 : Exit Sub
        If Me.Opacity = 1 Then Timer2.Stop()
    End Sub
    ''' <summary>
    ''' The form is pinned to the parent's top-left corner, and the scales are reset to 1 unless
    ''' zoom mode is on.
    ''' </summary>
    Private Sub frm1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Me.Left = 0 : Me.Top = 0
        If lupka Then znajdzSkale() Else skalaX = 1 : skalaY = 1 : skalaF = 1
    End Sub
End Class
