' Keeps the main window and its active child form sized to the window, and drives the window's
' fade and planet animations. The Resize handler picks a layout code (formTyp) from the display
' mode. On a layout change it hides the form, applies a fixed size, resizes the child form named
' by forma, then shows the form again. Flags such as zmiroz, zmianaRozmiaru, resi and acti carry
' state through that sequence and are cleared at its end. Timer1 fades Opacity in or out and acts
' when the fade ends. Timer2 moves planet pictures along the ellipses Panel1_Paint draws, both
' scaled from a 990 by 642 layout.
Imports System.Math

Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Tick counter for the orbit animation: Timer2_Tick adds one on each animated tick, and every
    ''' planet's angle grows in proportion to it.
    ''' </summary>
    Dim deltar As Integer = 0
    Dim deltar0 As Integer = 0

    ''' <summary>
    ''' Runs on every size or state change. It lays the form out again only when the maximized state
    ''' flips, the layout code changed, or zmiroz or rektkol is set; any other resize returns early.
    ''' </summary>
    Private Sub frmAstrolog_Resize(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles MyBase.Resize

        ' Returning here keeps the minimized window's tiny size out of hMax, wMax and the child
        ' form sizes.
        If WindowState = FormWindowState.Minimized Then Exit Sub

        ' Entering maximized (lupka still False) or leaving it (lupka still True) marks a real
        ' resize. Minimized already returned, so "< Maximized" here means Normal.
        If Not lupka And WindowState = FormWindowState.Maximized Then
            zmianaRozmiaru = True
            zmiroz = True
        Else
            If lupka And WindowState < FormWindowState.Maximized Then
                zmianaRozmiaru = True
                zmiroz = True
            Else

                ' In VB True is -1 in arithmetic, so "20 * (Not orient)" is -20 when orient is
                ' False and 0 when True. Example: pixY 1080, Height 600, orient False gives Top =
                ' 240 - 20 = 220.
                If formTyp <> formTypOld And centruj Then
                    If Left <> CInt((pixX - Width) / 2) Then Left = CInt((pixX - Width) / 2)
                    If Top <> CInt((pixY - Height) / 2) + 20 * (Not orient) Then Top = CInt((pixY - Height) / 2) + 20 * (Not orient)
                Else
                    ' zmiroz is cleared at the end of each pass, so a plain drag-resize with no
                    ' pending change stops here unless rektkol is set.
                    If Not zmiroz And Not rektkol Then Exit Sub
                End If
            End If
        End If
        lupka = WindowState = FormWindowState.Maximized

        ' The magnifier image and copy menu work only in the Normal window state.
        imgLupa.Enabled = WindowState = FormWindowState.Normal
        mnuKopia.Enabled = WindowState = FormWindowState.Normal

        If WindowState = FormWindowState.Maximized Then

            ' acti records that the window was maximized, so leaving maximized with a new layout
            ' code hides the form below before it is resized.
            acti = True

            ' menuForm.Visible counts as -1 when True, so a visible menu takes 27 more pixels off.
            ' Example: Height 1040 with the menu shown gives hMax = 1040 - 33 - 27 = 980.
            hMax = Height - 33 + 27 * (menuForm.Visible)
            wMax = Width - 10
            ' While maximized, orient is forced True and its old value is kept in lupOrient; the
            ' Else branch puts it back on restore.
            lupOrient = orient
            orient = True
            lupka = True
        Else

            If orient <> lupOrient Then
                orient = lupOrient
            End If
            lupka = False
            skalaX = 1
            skalaY = 1
            skalaF = 1

            ' And binds tighter than Or, so this reads frm1.Visible Or (forma = "Frm1" And resi).
            ' The nested tests pick the layout in priority order: periodic graph 5, clock mode
            ' without zegasp 0, then 3 or 7 by orient.
            If frm1.Visible Or forma = "Frm1" And resi Then
                If okresowe = "t" And grafik Then
                    formTyp = 5
                Else
                    If (Not zegasp And (horoskop = "tranzegar" Or horoskop = "zegar")) Then
                        formTyp = 0
                    Else
                        If Not orient Then
                            formTyp = 3
                        Else
                            formTyp = 7
                        End If
                    End If
                End If
            Else
                If horoskop = "menu" Or forma = Nothing Then
                    formTyp = 4
                Else
                    If forma = "Ustawienia" Then
                        formTyp = 5
                    Else
                        formTyp = 4
                    End If
                End If
            End If

            ' Hiding fires VisibleChanged, which hides menuForm. meFo keeps its visibility so it
            ' can be restored after Show() further down. resi marks that the form is hidden for
            ' relayout.
            If acti And formTyp <> formTypOld Then
                If acti Then meFo = menuForm.Visible
                acti = False
                Hide()
                resi = True
            End If
            acti = False

            ' Each layout code has a fixed window size; any other formTyp value leaves Width and
            ' Height as they are.
            If formTyp = 0 Then
                Width = 800
                Height = 600
            End If
            If formTyp = 3 Then
                Width = 800
                Height = 1000
            End If
            If formTyp = 4 Then
                Width = 1000
                Height = 700
            End If
            If formTyp = 5 Then
                Width = 1000
                Height = 720
            End If
            If formTyp = 7 Then
                Width = 1280
                Height = 600
            End If

            ' Centering happens only when the form is not hidden for relayout. CInt rounds halves
            ' to even: pixX 1365 and Width 1000 give (365 / 2) = 182.5, so Left = 182.
            If WindowState = FormWindowState.Normal And Not resi And centruj Then
                If Left <> CInt((pixX - Width) / 2) Then Left = CInt((pixX - Width) / 2)
                If Top <> CInt((pixY - Height) / 2) + 20 * (Not orient) Then Top = CInt((pixY - Height) / 2) + 20 * (Not orient)
            End If

        End If

        ' Child forms fill the window minus 10 pixels of width and 33 or 60 of height. Only the
        ' child matching frm1.Visible or forma is resized.
        If frm1.Visible Then
            frm1.Width = Width - 10
            frm1.Height = Height - 60
            wloz = True
            ' The layout code is remembered only outside maximized, so after a restore formTyp is
            ' compared with the last Normal layout.
            If Not lupka Then
                formTypOld = formTyp
            End If
            If zmiroz Then frm1.Refresh()
        Else
            If forma = "Dane" Then
                frmDane.Width = Width - 10
                ' The harmonic test counts as -1 when True, so harmonic charts get Height - 61
                ' instead of Height - 33.
                frmDane.Height = Height - 33 + 28 * (Strings.Left(horoskop, 6) = "harmon")
            Else
                If forma = "Barwy" Then
                    frmBarwy.Width = Width - 10
                    frmBarwy.Height = Height - 33
                Else
                    If forma = "Obiekty" Then
                        frmObiekty.Width = Width - 10
                        frmObiekty.Height = Height - 33
                    Else
                        If forma = "Frm1" Then
                            frm1.Width = Width - 10
                            frm1.Height = Height - 60
                        Else
                            If forma = "AspektyK" Then
                                FrmAspektyK.Width = Width - 10
                                FrmAspektyK.Height = Height - 60
                            Else
                                If forma = "Zakres" Then
                                    frmZakres.Width = Width - 10
                                    frmZakres.Height = Height - 33
                                Else
                                    If forma = "Formularz" Then
                                        frmFormularz.Width = Width - 10
                                        frmFormularz.Height = Height - 33
                                    Else
                                        If forma = "Miasta" Then
                                            frmMiasta.Width = Width - 10
                                            frmMiasta.Height = Height - 33
                                        Else
                                            If forma = "MiastaMR" Then
                                                frmMiastaMR.Width = Width - 10
                                                frmMiastaMR.Height = Height - 33
                                            Else
                                                If forma = "MR" Then
                                                    frmMR.Width = Width - 10
                                                    frmMR.Height = Height - 33
                                                Else
                                                    If forma = "MiastaDMR" Then
                                                        frmMiastaDMR.Width = Width - 10
                                                        frmMiastaDMR.Height = Height - 33
                                                    Else
                                                        If forma = "SymbolP" Then
                                                            frmSymbolPlanety.Width = Width - 10
                                                            frmSymbolPlanety.Height = Height - 33
                                                        Else
                                                            If forma = "SymbolZ" Then
                                                                frmSymbolZodiak.Width = Width - 10
                                                                frmSymbolZodiak.Height = Height - 33
                                                            Else
                                                                If forma = "Zaćmienia" Then
                                                                    frmZacmienia.Width = Width - 10
                                                                    frmZacmienia.Height = Height - 60
                                                                Else
                                                                    If forma = "Ustawienia" Then
                                                                        frmUstawienia.Width = Width - 10
                                                                        frmUstawienia.Height = Height - 33
                                                                    Else
                                                                        If forma = "Kalendarz" Then
                                                                            frmKalendarz.Width = Width - 10
                                                                            frmKalendarz.Height = Height - 60
                                                                        Else
                                                                            If forma = "SymbolA" Then
                                                                                frmSymbolAspekty.Width = Width - 10
                                                                                frmSymbolAspekty.Height = Height - 33
                                                                            Else
                                                                                If forma = "SymbolF" Then
                                                                                    frmSymbolFigury.Width = Width - 10
                                                                                    frmSymbolFigury.Height = Height - 33
                                                                                Else
                                                                                    ' The about form is only refreshed and brought to
                                                                                    ' front, not resized.
                                                                                    If forma = "Oprogramie" Then
                                                                                        frmOProgramie.Refresh()
                                                                                        frmOProgramie.BringToFront()
                                                                                    End If
                                                                                End If
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                            End If
                                                        End If
                                                    End If
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If
            End If
        End If

        ' Finishes a relayout that hid the form: it shows the form again and restores menuForm's
        ' saved visibility. Setting zmianaRozmiaru lets the menu panel block below run.
        If WindowState = FormWindowState.Normal Then
            If resi Then
                zmianaRozmiaru = True
                Show()
                menuForm.Visible = meFo
                resi = False
                If frm1.Visible Then
                    formTypOld = formTyp
                    wloz = True
                    frm1.Refresh()
                End If
            End If
            If Not frm1.Visible Then
                formTypOld = formTyp
            End If
        End If

        ' In the menu view the panel is hidden and resized while Timer2 is restarted. Timer2_Tick
        ' moves the planets to the new scale before it makes the panel visible again.
        If horoskop = "menu" And zmianaRozmiaru Then
            Timer2.Stop()
            Panel1.Visible = False
            Panel1.Width = Width - 10
            Panel1.Height = Height - 91
            Timer2.Start()
            If lupka And Opacity <= 1 Then Opacity = 1
        End If

        ' Clearing these makes the next ordinary resize stop at the early exit unless something
        ' sets them again.
        zmianaRozmiaru = False
        zmiroz = False

    End Sub

    ''' <summary>
    ''' Hiding the form, including the relayout hide in the Resize handler, also hides both menus
    ''' and menuForm and the vignette form. A fade still running below full opacity is ended at
    ''' Opacity 1 with Timer1 disabled.
    ''' </summary>
    Private Sub frmAstrolog_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles Me.VisibleChanged

        If Not Visible Then
            menuAstrolog1.Visible = False
            menuAstrolog2.Visible = False
            menuForm.Visible = False
            If Opacity < 1 Then
                Opacity = 1
                Timer1.Enabled = False
            End If
            If frmWinieta.Visible Then frmWinieta.Hide()
        End If

    End Sub

    ''' <summary>
    ''' Each tick moves Opacity one step according to the mode in wyrazOpa, then acts once the fade
    ''' ends.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Timer1.Tick

        ' Closing fade: at 0.004 per tick it takes about 248 ticks to fall from 1 below 0.01. Then
        ' the form closes and koniec runs. The menus stay disabled so nothing can start meanwhile.
        If wyrazOpa = "meta" Then
            menuAstrolog1.Enabled = False
            menuAstrolog2.Enabled = False
            Opacity -= 0.004
            If Opacity < 0.01 Then
                Close()
                koniec()
            End If

        ElseIf wyrazOpa = "start" Then
            Opacity += 0.004
            ' The timer stops only once Opacity reads exactly 1. The first completed fade-in runs
            ' porownaj once, guarded by sprawdz. The periodic (kw = 2), eclipse and calendar cases
            ' return early, skipping menu re-enabling and the Timer2 start.
            If Opacity = 1 Then
                Timer1.Stop()
                If Not sprawdz Then
                    porownaj()
                    sprawdz = True
                ElseIf okresowe = "t" And kw = 2 Then
                    FrmAspektyK.TranAspekty()
                    Exit Sub
                ElseIf horoskop = "zacma" Then
                    Exit Sub
                ElseIf horoskop = "kalendarz" Then
                    frmKalendarz.ObliczKalendarz()
                    Exit Sub
                End If
                menuAstrolog1.Enabled = True
                menuAstrolog2.Enabled = True
                If horoskop = "menu" And animek Then Timer2.Start()
            End If

        ElseIf wyrazOpa = "startResize" Then
            ' Ten times faster fade-in, used after a resize; it only stops the timer at full
            ' opacity.
            Opacity += 0.04
            If Opacity = 1 Then Timer1.Stop()

        ElseIf wyrazOpa <> Nothing Then
            Opacity -= 0.04
            If Opacity < 0.01 Then
                Timer1.Stop()
                wyraz1 = "close"
                If Not Visible Then
                    Opacity = 1
                Else
                    Hide()
                End If
                wyraz1 = Nothing
                wczytajMenu(1)
            End If
        End If

    End Sub

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' MouseEnter arms the flag and the first MouseMove sets the tooltip then disarms it, so
    ''' SetToolTip runs once per entry. The tip is attached to menuForm, not to imgDruk.
    ''' </summary>
    Private Sub imgDruk_MouseEnter(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles imgDruk.MouseEnter
        ToolTip = True
    End Sub

    Private Sub imgDruk_MouseLeave(ByVal sender As Object, _
          ByVal e As System.EventArgs) Handles imgDruk.MouseLeave
        ToolTip1.SetToolTip(menuForm, Nothing)
    End Sub

    Private Sub imgDruk_MouseMove(ByVal sender As Object, _
         ByVal e As System.Windows.Forms.MouseEventArgs) Handles imgDruk.MouseMove
        If ToolTip Then ToolTip1.SetToolTip(menuForm, "Drukarka domyślna")
        ToolTip = False
    End Sub

    ''' <summary>
    ''' Draws nine concentric ellipses centred at (495, 320) in the 990 by 642 layout. Each has a
    ''' width-to-height ratio of 1.6 and matches one planet's path in Timer2_Tick. The scale is
    ''' recomputed from the form size because Panel1 is sized Width - 10 by Height - 91.
    ''' </summary>
    Private Sub Panel1_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) _
        Handles Panel1.Paint

        skalaY = (Height - 91) / 642
        skalaX = (Width - 10) / 990

        If Panel1.Visible Then
            e.Graphics.DrawEllipse(Pens.DarkGray, 367 * skalaX, 240 * skalaY, 256 * skalaX, 160 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 319 * skalaX, 210 * skalaY, 352 * skalaX, 220 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 447 * skalaX, 290 * skalaY, 96 * skalaX, 60 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 407 * skalaX, 265 * skalaY, 176 * skalaX, 110 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 231 * skalaX, 155 * skalaY, 528 * skalaX, 330 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 167 * skalaX, 115 * skalaY, 656 * skalaX, 410 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 111 * skalaX, 80 * skalaY, 768 * skalaX, 480 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 63 * skalaX, 50 * skalaY, 864 * skalaX, 540 * skalaY)
            e.Graphics.DrawEllipse(Pens.DarkGray, 15 * skalaX, 20 * skalaY, 960 * skalaX, 600 * skalaY)
        End If

    End Sub

    ''' <summary>
    ''' The scale factors are refreshed even when animation is off, so Panel1_Paint and later ticks
    ''' see current values.
    ''' </summary>
    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick

        skalaY = (Height - 91) / 642
        skalaX = (Width - 10) / 990

        If Not animek Then Exit Sub

        ' skalaF, the size factor for the pictures, is the smaller scale, except that skalaX = 1
        ' wins over a smaller skalaY. Example: in the 1000 by 700 layout skalaX = 990 / 990 = 1
        ' and skalaY = 609 / 642 ≈ 0.95, so skalaF = 1.
        If skalaX < skalaY Then
            skalaF = skalaX
        Else
            If skalaX = 1 Then
                skalaF = skalaX
            Else
                skalaF = skalaY
            End If
        End If

        deltar += 1

        ' Each picture's base size grows by skalaF, and the "(skalaF - 1)" term adds an offset
        ' proportional to the base size that is zero at scale 1.
        picSłońce.Left = 475 * skalaX + 22 * (skalaF - 1)
        picSłońce.Top = 298 * skalaY
        picSłońce.Width = 44 * skalaF
        picSłońce.Height = 44 * skalaF

        ' Planet paths are ellipses: Left uses -Cos and Top uses +Sin of (start + rate * deltar) *
        ' q. The radii are half the matching painted ellipse, e.g. 48 by 30 for the 96 by 60 one.
        ' Per tick the angle term grows 4.15 here, 1 for picZiemia, and 0.004 for picPluton.
        picMerkury.Left = 487 * skalaX - CInt(48 * skalaX * Cos((325 + 4.15 * deltar) * q)) + 8 * (skalaF - 1)
        picMerkury.Top = 312 * skalaY + CInt(30 * skalaY * Sin((325 + 4.15 * deltar) * q))
        picMerkury.Width = 16 * skalaF
        picMerkury.Height = 16 * skalaF

        picWenus.Left = 487 * skalaX - CInt(88 * skalaX * Cos((313 + 1.63 * deltar) * q)) + 8 * (skalaF - 1)
        picWenus.Top = 312 * skalaY + CInt(55 * skalaY * Sin((313 + 1.63 * deltar) * q))
        picWenus.Width = 16 * skalaF
        picWenus.Height = 16 * skalaF

        picZiemia.Left = 484 * skalaX - CInt(128 * skalaX * Cos((312 + deltar) * q)) + 10 * (skalaF - 1)
        picZiemia.Top = 310 * skalaY + CInt(80 * skalaY * Sin((312 + deltar) * q))
        picZiemia.Width = 20 * skalaF
        picZiemia.Height = 20 * skalaF

        picMars.Left = 487 * skalaX - CInt(176 * skalaX * Cos((235 + 0.53 * deltar) * q)) + 8 * (skalaF - 1)
        picMars.Top = 312 * skalaY + CInt(110 * skalaY * Sin((235 + 0.53 * deltar) * q))
        picMars.Width = 16 * skalaF
        picMars.Height = 16 * skalaF

        picJowisz.Left = 480 * skalaX - CInt(264 * skalaX * Cos((77 + 0.084 * deltar) * q)) + 8 * (skalaF - 1)
        picJowisz.Top = 305 * skalaY + CInt(165 * skalaY * Sin((77 + 0.084 * deltar) * q))
        picJowisz.Width = 30 * skalaF
        picJowisz.Height = 30 * skalaF

        picSaturn.Left = 471 * skalaX - CInt(328 * skalaX * Cos((219 + 0.034 * deltar) * q)) + 15 * (skalaF - 1)
        picSaturn.Top = 296 * skalaY + CInt(205 * skalaY * Sin((219 + 0.034 * deltar) * q))
        picSaturn.Width = 48 * skalaF
        picSaturn.Height = 48 * skalaF

        picUran.Left = 483 * skalaX - CInt(384 * skalaX * Cos((110 + 0.012 * deltar) * q)) + 12 * (skalaF - 1)
        picUran.Top = 308 * skalaY + CInt(240 * skalaY * Sin((110 + 0.012 * deltar) * q))
        picUran.Width = 24 * skalaF
        picUran.Height = 24 * skalaF

        picNeptun.Left = 483 * skalaX - CInt(432 * skalaX * Cos((206 + 0.006 * deltar) * q)) + 12 * (skalaF - 1)
        picNeptun.Top = 308 * skalaY + CInt(270 * skalaY * Sin((206 + 0.006 * deltar) * q))
        picNeptun.Width = 24 * skalaF
        picNeptun.Height = 24 * skalaF

        picPluton.Left = 487 * skalaX - CInt(480 * skalaX * Cos((144 + 0.004 * deltar) * q)) + 8 * (skalaF - 1)
        picPluton.Top = 314 * skalaY + CInt(300 * skalaY * Sin((144 + 0.004 * deltar) * q))
        picPluton.Width = 16 * skalaF
        picPluton.Height = 16 * skalaF

        ' The panel is shown only after the planets have their new positions, which hides the jump
        ' after a resize. The sky image is loaded once, while maximized and not mid-resize.
        If Not Panel1.Visible And horoskop = "menu" Then Panel1.Visible = True
        If Not zmianaRozmiaru And lupka And Panel1.BackgroundImage Is Nothing Then
            Panel1.BackgroundImage = My.Resources.niebo0
        End If

    End Sub

    Private Sub mnuZegarTranzytowy_Click(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles mnuZegarTranzytowy.Click

        ' Like the other menu handlers, this switches mode while the form is hidden: Hide closes
        ' the menus via VisibleChanged, the child form is shown, then the main form is shown
        ' again.
        horoskop = "tranzegar" : ctr = 3 : blokspis = True : Hide() : frmMenuHide()
        frmDane.Show() : wpiszPodtytuł()
        Show()

    End Sub

    Private Sub mnuRadix_Click(ByVal sender As Object, _
       ByVal e As System.EventArgs) Handles mnuRadix.Click

        horoskop = "radix" : blokspis = False : Hide() : frmMenuHide()
        ctr = 1 : lw = "r"
        wpiszPodtytuł()
        frmDane.Show()
        Show()

    End Sub

    Private Sub mnuInstrukcja_Click(ByVal sender As Object, _
       ByVal e As System.EventArgs)
        Shell("help.bat")
    End Sub

    Private Sub mnuSymbolikaPlanet_Click(ByVal sender As Object, _
       ByVal e As System.EventArgs) Handles mnuSymbolikaPlanet.Click

        ' The title string is kept in tytuł and appended to the caption.
        Hide() : frmMenuHide() : frmSymbolPlanety.Show() : tytuł = _
        "A S T R O L O G I C Z N A    S Y M B O L I K A    P L A N E T"
        Me.Text = "ASTROLOG 4.2_DEMO      " & tytuł : Show()

    End Sub

    Private Sub mnuZnakiZodiaku_Click_1(ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles mnuZnakiZodiaku.Click

        Hide() : frmMenuHide() : frmSymbolZodiak.Show() : tytuł = _
        "A S T R O L O G I C Z N A    S Y M B O L I K A    Z N A K Ó W    Z O D I A K U"
        Me.Text = "ASTROLOG 4.2_DEMO      " & tytuł : Show()

    End Sub

    Private Sub mnuSymbolAspekty_Click(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles mnuSymbolAspekty.Click

        Hide() : frmMenuHide() : frmSymbolAspekty.Show() : tytuł = _
        "A S T R O L O G I C Z N A    S Y M B O L I K A    A S P E K T Ó W"
        Me.Text = "ASTROLOG 4.2_DEMO      " & tytuł : Show()

    End Sub

    Private Sub mnuSymbolFigury_Click(ByVal sender As Object, _
         ByVal e As System.EventArgs) Handles mnuSymbolFigury.Click

        Hide() : frmMenuHide() : frmSymbolFigury.Show() : tytuł = _
      "A S T R O L O G I C Z N A   S Y M B O L I K A   F I G U R   P L A N E T A R N Y C H"
        Me.Text = "ASTROLOG 4.2 DEMO     " & tytuł : Show()

    End Sub

    Private Sub mnuAbout_Click_(ByVal sender As Object, _
        ByVal e As System.EventArgs) Handles mnuAbout.Click

        ' The about form is shown without hiding the main form; the Resize handler only refreshes
        ' it and brings it to front.
        frmOProgramie.Show()

    End Sub

End Class
