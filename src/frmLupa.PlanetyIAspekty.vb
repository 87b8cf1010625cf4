' Draws a magnified chart and its aspect table, and sets up and tears down the magnifier window.
' tabelka walks every pair of bodies once, adds one coloured grid row per aspect, and stores each
' row's pair and aspect code in the 1-based arrays tabpl1, tabas and tabpl2, with the row count in
' lp. rysujLinie reads those arrays back, matching array entry i to grid row i-1. It uses the
' rotation stb, which rysujPlanetyLupa sets, so rysujPlanetyLupa must run first. Load and
' FormClosed work as a pair: Load dims the main form and, in "zegar" mode, takes over its timer;
' FormClosed undoes both.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic

Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Draws aspect lines only for grid rows whose first cell's style colour equals White. Each
    ''' endpoint gets two small rings in that body's colour, at radius o4. The line runs between the
    ''' ring positions, shifted by (+7, +11) pixels. Aspect codes 2, 3 and 5 get solid lime lines,
    ''' 4, 6 and 7 dashed red, 13 and 15 dotted red, and kolor = 0 turns all of them black. Any
    ''' other code, including 1, gets only the rings.
    ''' </summary>
    Private Sub rysujLinie(ByVal graph As Graphics)
        'NARYSOWANIE LINII W LUPCE
        Dim pioro As Pen
        Dim i As Short

        For i = 1 To lp
            ' Grid rows are 0-based, while tabelka stores the pairs from index 1, so row i-1
            ' belongs to entry i.
            If dgvTabela.Rows(i - 1).Cells(0).Style.BackColor = Color.White Then
                ilup = tabpl1(i)
                klup = tabas(i)
                jlup = tabpl2(i)

                mi = m0 - fnx(o4, stb + s1(ilup))
                ni = n0 + fny(o4, stb + s1(ilup))
                mj = m0 - fnx(o4, stb + s1(jlup))
                nj = n0 + fny(o4, stb + s1(jlup))

                ' Rysowanie kolek na aspektach:
                barwa2(ilup)
                okrag(mi, ni, 1.0!, barwa, graph)
                okrag(mi, ni, 2.0!, barwa, graph)
                barwa2(jlup)
                okrag(mj, nj, 1.0!, barwa, graph)
                okrag(mj, nj, 2.0!, barwa, graph)
                If (klup = 2) Or (klup = 3) Or (klup = 5) Then
                    If kolor = 0 Then
                        barwa = Color.Black
                    Else
                        barwa = Color.Lime
                    End If
                    pioro = New Pen(barwa, 2.0!)
                    graph.DrawLine(pioro, CSng(mi + 7), CSng(ni + 11), CSng(mj + 7), CSng(nj + 11))
                ElseIf (klup = 4) Or (klup = 6) Or (klup = 7) Then
                    If kolor = 0 Then
                        barwa = Color.Black
                    Else
                        barwa = Color.Red
                    End If
                    pioro = New Pen(barwa, 2.0!)
                    pioro.DashStyle = Drawing2D.DashStyle.Dash
                    graph.DrawLine(pioro, CSng(mi + 7), CSng(ni + 11), CSng(mj + 7), CSng(nj + 11))
                ElseIf klup = 13 Or klup = 15 Then
                    If kolor = 0 Then
                        barwa = Color.Black
                    Else
                        barwa = Color.Red
                    End If
                    pioro = New Pen(barwa, 2.0!)
                    pioro.DashStyle = Drawing2D.DashStyle.Dot
                    graph.DrawLine(pioro, CSng(mi + 7), CSng(ni + 11), CSng(mj + 7), CSng(nj + 11))
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Places every enabled body on the wheel: it draws a marker ring, then positions the body's
    ''' glyph. Glyphs that would overlap are pushed inward in steps called levels. Level a(j) is
    ''' raised until no earlier body shown on the same level lies within olo degrees. After that,
    ''' the glyph is drawn with rpLupa and, unless the chart is "mundoskop", with retryLupa.
    ''' </summary>
    Private Sub rysujPlanetyLupa(ByVal graph As Graphics)
        'NARYSOWANIE PLANET W LUPCE

        Dim y, l As Double
        Dim zajetosc(90, 140) As Boolean
        Dim byl1(90) As Integer
        Dim j As Short
        Dim i As Short

        ' stb rotates the wheel so that the point xx1(1) lands at 90 degrees; rysujLinie reuses
        ' this value.
        stb = 90.0 - xx1(1)
        sk = s1(2) - s1(1)
        ' Normalises to [0,360): for example, 10 - 350 = -340, Int(-340/360) = -1, so sk = -340 +
        ' 360 = 20.
        sk = sk - 360 * Int(sk / 360)

        m5 = o3 - 7
        n5 = o3 - 6

        For j = 1 To 20
            barwa2(j)

            ' Body 18 is never drawn. With bezdom = "t", bodies 13, 14, 19 and 20 are also
            ' dropped.
            If ((j = 13 Or j = 14 Or j > 18) And bezdom = "t") Then GoTo nast
            If j = 18 Then GoTo nast

            'GOTO  jesli wybrano brak wybranego planety
            If j = 6 And wysCer = False Then GoTo nast
            If j = 12 And wysEri = False Then GoTo nast
            If j = 16 And wysCzK = False Then GoTo nast
            If j = 17 And wysChi = False Then GoTo nast
            If j = 19 And wysVtx = False Then GoTo nast
            If j = 20 And wysPkt = False And Not (VB.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") Then GoTo nast

            'GOTO  jesli wybrano brak planeto_asteroidow transneptunowych
            If (j = 6 Or j = 11 Or j = 12 Or j = 17) Then
                ' Bodies 6, 11, 12 and 17 are shown only for yy1 in [-1, 2500); an s1 value of
                ' 1000 marks them as having no position.
                If yy1 < -1 Then GoTo nast
                If yy1 >= 2500 Then GoTo nast
            End If
            If (j = 6 Or j = 11 Or j = 12 Or j = 17) Then
                If s1(j) = 1000# Then GoTo nast
            End If

            'GOTO  jesli wybrano Mundoskop i planety= Wezly, Wierzch, Antywierzch.
            If horoskop = "mundoskop" Then
                If (j = 13 Or j = 14 Or j = 16 Or j > 17) Then GoTo nast
            End If

            'GOTO  jesli wybrano Profekcji lub Antyscie i planety = Waga, Wezly, Hades, Rama, Wierz, Antyw.
            If (VB.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") Then
                If (j = 6 Or j > 8 And j < 13 Or j = 16 Or j = 17 Or j = 19) Then GoTo nast
            End If

            'GOTO  jesli wybrano planety do rysowania w Projekcie
            If horoskop = "projekt" Then
                If ir = 1 And s1(j) = 1000# Then GoTo nast
                If (j > 12) Then GoTo nast
            End If
            ' The marker ring sits midway between radii o2 and o3.
            mx = m0 - fnx((o2 + o3) / 2, stb + s1(j))
            ny = n0 + fny((o2 + o3) / 2, stb + s1(j))

            'PARAMETRY DO WYDRUKU
            If drukuj = True Then
                ' When printing, planets 1–2 are orange and 3–12 navy. Anything above 12, and
                ' everything when tlo = 0 or printing is mono, is black.
                If tlo = 0 Or wydruk_mono = True Or (j = 0) Or j > 12 Then
                    barwa = Color.Black
                ElseIf j < 3 Then
                    barwa = Color.Orange
                Else
                    barwa = Color.Navy
                End If
            Else
                barwa2(j)
            End If

            grubosc = 2
            okrag(mx, ny, 1.0!, barwa, graph)
            okrag(mx, ny, 2.0!, barwa, graph)

            'PLANETY SPECJALNIE PRZESUNIETE PO LINII PRADNIKA LUB POZIOMEJ
            barwa = atrament

            ' Nodes 13 and 14 still get their marker ring, but their glyph is placed only when
            ' bezdom1 selects them, or in profection and antiscia charts.
            If j = 13 And bezdom1 <> "m" And VB.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo nast
            If j = 14 And bezdom1 <> "a" And VB.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo nast

            mx = m0 - fnx(m5, stb + s1(j))
            ny = n0 + fny(n5, stb + s1(j))

            'PLANETY NA SOBIE - PRZESUNIECIE POZIOME
            a(j) = 0
            ' zet is how far each overlap level moves a glyph inward.
            zet = (o3 - 0.16 * o0) / 6

            ' Builds a 50-degree window that starts 10 degrees before cusp xx1(domprof),
            ' normalised like sk. For example, a cusp at 350 gives y = 340 and l = 30.
            If VB.Left(horoskop, 6) = "profek" Then
                y = xx1(domprof) - 10.0#
                y = y - 360 * Int(y / 360)
                l = y + 50
                l = l - 360 * Int(l / 360)
            End If

' This label is re-entered after every level raise, so the scan starts again from body 1 at the
' new level. Each raise moves past a level where an earlier body clashed, so there are at most j-1
' raises.
daj2Lupa:
            For i = 1 To j - 1

                ' These filters repeat the visibility rules for the earlier body i, so hidden
                ' bodies do not push visible ones outward.
                If i = 13 And bezdom1 <> "m" And VB.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo nast1
                If i = 14 And bezdom1 <> "a" And VB.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo nast1

                'GOTO  jesli wybrano brak wybranego planety
                If i = 6 And wysCer = False Then GoTo nast1
                If i = 12 And wysEri = False Then GoTo nast1
                If i = 16 And wysCzK = False Then GoTo nast1
                If i = 17 And wysChi = False Then GoTo nast1
                If i = 19 And wysVtx = False Then GoTo nast1
                If i = 20 And wysPkt = False And Not (VB.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") Then GoTo nast1

                'GOTO  jesli wybrano brak planeto_asteroidow transneptunowych
                If (i = 6 Or i = 11 Or i = 12 Or i = 17) Then
                    If yy1 < -1 Then GoTo nast1
                    If yy1 >= 2500 Then GoTo nast1
                End If
                If (i = 6 Or i = 11 Or i = 12 Or i = 17) Then
                    If s1(i) = 1000# Then GoTo nast1
                End If

                'GOTO  jesli wybrano Mundoskop i planety= Wezly, Wierzch, Antywierzch.
                If horoskop = "mundoskop" Then
                    If (i > 12 And i <> 17) Then GoTo nast1
                End If

                'GOTO  jesli wybrano Profekcji lub Antyscie i planety = Waga, Wezly, Hades, Rama, Wierz, Antyw.
                If (VB.Left(horoskop, 6) = "profek" Or horoskop = "antiscia") Then
                    If (i = 6 Or i > 8 And i < 13 Or i = 16 Or i = 17 Or i = 19) Then GoTo nast1
                End If

                ' CShort(True) is -1, so each true test adds to the threshold: 8, minus 1 when j >
                ' 14, plus 2, 2 and 2, then 4, 8 and 16 as the level passes 0 through 5. For
                ' example, j = 10 at level 2 gives 8 + 2 + 2 = 12 degrees.
                olo = 8 + CShort(j > 14) - 2 * CShort(a(j) > 0) - 2 * CShort(a(j) > 1) - 2 * CShort(a(j) > 2) - 4 * CShort(a(j) > 3) - 8 * CShort(a(j) > 4) - 16 * CShort(a(j) > 5)
                If (a(j) = a(i)) Then
                    ' The second test catches pairs that straddle 0/360, for example 358 and 3
                    ' degrees.
                    If (Math.Abs(s1(j) - s1(i)) < olo) Or (Math.Abs(s1(j) - s1(i)) > 360 - olo) Then
                        a(j) = a(j) + 1
                        GoTo daj2Lupa
                    End If
                End If
nast1:
            Next i

            'ROZPISANIE PLANET NA SOBIE
            m5 = o3 - 14 * wp - 1
            n5 = o3 - 14 * wp
            ' The glyph radius shrinks by zet for each level. The constants and wp shift the glyph
            ' box relative to the point.
            mx = m0 - fnx(m5 - zet * a(j), stb + s1(j)) + 17.264 - 16 * wp
            ny = n0 + fny(n5 - zet * a(j), stb + s1(j)) + 10.842 - 10.666 * wp

            ' In profection charts, gumuj is False for a body strictly inside the window and True
            ' otherwise. The window wraps when y > l: with y = 340 and l = 30, s1 = 350 gives
            ' False and s1 = 100 gives True. Every other chart type gets True.
            If VB.Left(horoskop, 6) = "profek" Then
                If y < l Then
                    If s1(j) > y And s1(j) < l Then
                        gumuj = False
                    Else
                        gumuj = True
                    End If
                Else
                    If s1(j) > y Or s1(j) < l Then
                        gumuj = False
                    Else
                        gumuj = True
                    End If
                End If
            Else
                gumuj = True
            End If

            rpLupa(CShort(j), graph)
            If horoskop <> "mundoskop" Then
                retryLupa(CShort(j), graph)
            End If
nast:
        Next j
    End Sub

    ''' <summary>
    ''' Fills the aspect grid. It looks at each pair yy1 &gt; i exactly once, and any pair with a
    ''' nonzero tabAsp code becomes one row. The local yy1 hides the shared yy1, so the year-like
    ''' value that rysujPlanetyLupa tests is not overwritten.
    ''' </summary>
    Private Sub tabelka()
        Dim yy1, i As Short
        wiersznum = 0
        dgvTabela.Rows.Clear()

        For yy1 = 1 To 20
            For i = 1 To yy1 - 1
                If tabAsp(yy1, i) > 0 Then
                    If horoskop = "mundoskop" Then
                        ' In mundoskop charts the last column is left empty. Otherwise gr = 0
                        ' gives "S" and any other value gives "A".
                        wyraz = Nothing
                    ElseIf gr(yy1, i) = 0 Then
                        wyraz = "S"
                    Else
                        wyraz = "A"
                    End If
                    dgvTabela.ForeColor = Color.Black
                    With dgvTabela.Rows
                        ' Str puts a leading space before positive numbers, and Right keeps two
                        ' characters: 1 becomes " 1" and 12 becomes "12". The symbols are single
                        ' characters picked from pla4 and kk4 by body and aspect code.
                        .Add(VB.Right(Str(wiersznum + 1), 2), Mid(pla4, yy1, 1), Mid(kk4, tabAsp(yy1, i), 1), Mid(pla4, i, 1), ay(yy1, i), wyraz)
                        ' Code 1 is pale yellow, codes 2, 3 and 5 pale green, and codes 4, 6, 7,
                        ' 13 and 15 pale red. Other codes keep the default style.
                        If (tabAsp(yy1, i) = 1) Then
                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(255, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(255, 255, 128)

                        ElseIf (tabAsp(yy1, i) = 2 Or tabAsp(yy1, i) = 3 Or
                        tabAsp(yy1, i) = 5) Then
                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(128, 255, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(128, 255, 128)

                        ElseIf (tabAsp(yy1, i) = 4 Or tabAsp(yy1, i) = 6 Or
                        tabAsp(yy1, i) = 7) Then
                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(255, 128, 128)

                        ElseIf (tabAsp(yy1, i) = 13 Or tabAsp(yy1, i) = 15) Then

                            dgvTabela.Rows(wiersznum).Cells(0).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(1).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(2).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(3).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(4).Style.BackColor = Color.FromArgb(255, 128, 128)
                            dgvTabela.Rows(wiersznum).Cells(5).Style.BackColor = Color.FromArgb(255, 128, 128)

                        End If
                    End With

                    ' The counter is incremented before storing, so the arrays are 1-based and lp
                    ' ends up as the row count.
                    wiersznum = wiersznum + 1
                    tabpl1(wiersznum) = yy1
                    tabas(wiersznum) = tabAsp(yy1, i)
                    tabpl2(wiersznum) = i

                End If
            Next i
        Next yy1
        lp = wiersznum
    End Sub

    ''' <summary>
    ''' Applies background scheme tlo 0–6 to the form and its menu. kolor is set to 0 only for tlo =
    ''' 0 and to 1 for tlo 1 and 2; for other schemes it keeps its previous value. A tlo outside 0–6
    ''' leaves the colours unchanged.
    ''' </summary>
    Private Sub wczytajtloLupki()

        If tlo = 0 Then
            kolor = 0
            BackColor = Color.White
            Me.ForeColor = Color.Black
            menuForm.BackColor = Color.White
            menuForm.ForeColor = Color.Black

        ElseIf tlo = 1 Then
            kolor = 1
            BackColor = Color.White
            Me.ForeColor = Color.Black
            menuForm.BackColor = Color.White
            menuForm.ForeColor = Color.Black

        ElseIf tlo = 2 Then
            kolor = 1
            If kolZyw Or ter Then
                BackColor = Color.LightSteelBlue
                menuForm.BackColor = Color.LightSteelBlue
            Else
                BackColor = Color.FromArgb(192, 192, 255)
                menuForm.BackColor = Color.FromArgb(192, 192, 255)
            End If
            Me.ForeColor = Color.Black
            menuForm.ForeColor = Color.Black

        ElseIf tlo = 3 Then
            BackColor = Color.Navy
            Me.ForeColor = Color.White
            menuForm.BackColor = Color.Navy
            menuForm.ForeColor = Color.White

        ElseIf tlo = 4 Then
            BackColor = Color.Silver
            Me.ForeColor = Color.Black
            menuForm.BackColor = Color.Silver
            menuForm.ForeColor = Color.Black

        ElseIf tlo = 5 Then
            If kolZyw Or ter Then
                BackColor = Color.DimGray
                menuForm.BackColor = Color.DimGray
            Else
                BackColor = Color.FromArgb(64, 64, 64)
                menuForm.BackColor = Color.FromArgb(64, 64, 64)
            End If

            Me.ForeColor = Color.White
            menuForm.ForeColor = Color.White

        ElseIf tlo = 6 Then
            BackColor = Color.Black
            Me.ForeColor = Color.White
            menuForm.BackColor = Color.Black
            menuForm.ForeColor = Color.White
        End If

        ' kolorekTlaLupki records whatever background is now in effect.
        kolorekTlaLupki = BackColor
    End Sub

    ''' <summary>
    ''' Runs on every activation, so the size and position are reset each time. The height is capped
    ''' at 866 pixels, or at the screen height minus 39. The window is centred 20 pixels above the
    ''' middle of the screen.
    ''' </summary>
    Private Sub frmLupa_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Me.Width = 1185
        If pixY > 866 Then
            Me.Height = 866
        Else
            Me.Height = pixY - 39
        End If

        wczytajtloLupki()
        Me.Left = (pixX - Me.Width) / 2
        Me.Top = (pixY - Me.Height) / 2 - 20
        menuForm.Show()

        ' hOld and wOld keep the usable drawing area, which is the window size minus borders and
        ' the menu height.
        hOld = Me.Height - 39 - menuForm.Height
        wOld = Me.Width - 16
    End Sub

    ''' <summary>
    ''' Clears the magnifier flag and restores o1 from o1Old. In "zegar" mode it hands the clock
    ''' back to frm1's timer and shows the hidden forms again.
    ''' </summary>
    Private Sub frmLupa_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        lupa = False
        odkryj = ""
        o1 = o1Old
        If horoskop = "zegar" Then
            Timer1.Stop()
            wloz = True
            frm1.Show()
            frm1.Timer1.Start()
            frmAstrolog.Show()
        End If
        frmAstrolog.Opacity = 1
        frmAstrolog.menuForm.Enabled = True
    End Sub

    ''' <summary>
    ''' Marks the magnifier as open, then dims and locks the main form's menu until FormClosed
    ''' restores it. In "zegar" mode it stops frm1's timer, hides the main form and starts this
    ''' form's own timer.
    ''' </summary>
    Private Sub frmLupa_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        lupa = True
        frmAstrolog.Opacity = 0.85
        frmAstrolog.menuForm.Enabled = False

        mnuLinie.Visible = True
        mnuAspekty.Visible = True

        If horoskop = "zegar" Then
            frm1.Timer1.Stop()
            frmAstrolog.Hide()
            Timer1.Start()
        End If
    End Sub

End Class
