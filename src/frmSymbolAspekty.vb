''' <summary>
''' Draws a reference sheet of astrological aspects and keeps its controls laid out for the current
''' scaling mode. Each paint calls rysujOrbity. It draws seven major-aspect dials in a top row and
''' eight minor-aspect dials below. Each dial has two spokes, a name, a glyph and a degree, and in
''' scaled mode the Pic boxes are moved to the spoke ends. The first Load or Resize stores the
''' designer geometry of 33 controls in the karta arrays, and Resize later reapplies it multiplied
''' by skalaX and skalaY. skalaFormy and wejscie let the Resize, Deactivate and VisibleChanged
''' handlers tell when the scaling mode changed and when the sky image may return.
''' </summary>
Public Class frmSymbolAspekty

    ''' <summary>
    ''' Label text for the dials: wyraz1 holds seven fixed 10-character names, wyraz2 eight names of
    ''' varying length whose lengths wyraz3 gives as two-digit pairs.
    ''' </summary>
    Dim wyraz1, wyraz2, wyraz3 As String
    Dim j As Byte
    ''' <summary>
    ''' True until wczytajAspektyLocal has captured the designer layout; once False, scaled sizes
    ''' never overwrite the captured ones.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' Value of lupka when the layout was last settled; Resize re-lays out controls only when lupka
    ''' no longer matches it.
    ''' </summary>
    Dim skalaFormy As Boolean
    Dim wejscie As Boolean = False
    ''' <summary>
    ''' Captured Left, Width, Top and Height of 33 controls, indexed by position in the ctrl arrays,
    ''' so both ctrl arrays must list the controls in the same order.
    ''' </summary>
    Dim kartaL(32) As Integer
    Dim kartaW(32) As Integer
    Dim kartaT(32) As Integer
    Dim kartaH(32) As Integer
    ''' <summary>
    ''' Filled only for indices 30 to 32, the two labels and the exit button.
    ''' </summary>
    Dim kartaF(32) As Single

    Private Sub rysujOrbity(ByVal graph As Graphics)

        ' Indices 0 to 13 serve the top row and 14 to 29 the bottom row, two boxes per dial.
        Dim pic(29) As PictureBox
        pic(0) = Pic1 : pic(1) = Pic2
        pic(2) = Pic3 : pic(3) = Pic4
        pic(4) = Pic5 : pic(5) = Pic6
        pic(6) = Pic7 : pic(7) = Pic8
        pic(8) = Pic9 : pic(9) = Pic10
        pic(10) = Pic11 : pic(11) = Pic12
        pic(12) = Pic13 : pic(13) = Pic14
        pic(14) = Pic15 : pic(15) = Pic16
        pic(16) = Pic17 : pic(17) = Pic18
        pic(18) = Pic19 : pic(19) = Pic20
        pic(20) = Pic21 : pic(21) = Pic22
        pic(22) = Pic23 : pic(23) = Pic24
        pic(24) = Pic25 : pic(25) = Pic26
        pic(26) = Pic27 : pic(27) = Pic28
        pic(28) = Pic29 : pic(29) = Pic30

        wyraz1 = "koniunkcjapółsekstyl  sekstyl kwadratura  trygon  kwinkunks  opozycja "
        wyraz2 = "półkwadratpółtorakwadratpółkwintylkwintyltredecylbikwintylnonagonseptyl"
        ' Read two digits at a time: 10, 14, 10, 7, 8, 9, 7, 6, which add up to the 71 characters
        ' of wyraz2.
        wyraz3 = "1014100708090706"

        Dim deg As Integer

        AktForm = 1

        ' Top row: centres at x = 135*i - 52 (83, 218 ... 893), y = 100, with circles of radius 45
        ' and 30.
        For i As Byte = 1 To 7
            Call Proced.okrag(135 * i - 52, 100, 45, Color.White, graph)
            Call Proced.okrag(135 * i - 52, 100, 30, Color.White, graph)
            Call Proced.hSize(14)
            ' barwa is the colour used by the following hline calls: yellow for dial 1, red for 4,
            ' 6 and 7, lime for 2, 3 and 5.
            If i = 1 Then barwa = Color.Yellow Else If i = 4 Or i > 5 Then barwa = Color.Red Else barwa = Color.Lime
            ' The first spoke always uses angle 90 on radius 30; the skalaY/skalaX and
            ' skalaX/skalaY factors cancel to 1 when both scales are 1.
            mx = 135 * i - 52 + fny(30, 90) * skalaY / skalaX : ny = 100 - fnx(30, 90) * skalaX / skalaY
            Call Proced.hline(135 * i - 52, 100, mx, ny, graph)
            If lupka Then pic(2 * i - 2).Left = (mx + 7) * skalaX - 7 * skalaY : pic(2 * i - 2).Top = (ny + 11) * skalaY - 7 * skalaY
            ' The second angle exceeds the first by 30*(i-1), the degree printed below; e.g. i = 4
            ' passes 180 against 90 and prints 90°.
            mx = 135 * i - 52 + fny(45, 30 * (i - 1) + 90) * skalaY / skalaX : ny = 100 - fnx(45, 30 * (i - 1) + 90) * skalaX / skalaY
            Call Proced.hline(135 * i - 52, 100, mx, ny, graph)
            If lupka Then pic(2 * i - 1).Left = (mx + 7) * skalaX - 7 * skalaY : pic(2 * i - 1).Top = (ny + 11) * skalaY - 7 * skalaY
            Call Proced.hlocate(30.181818181818183, (135 * i - 52) / 7 - 0.8 - 5.5)
            Call Proced.hName("Arial")
            ' Takes the i-th 10-character slice, e.g. i = 2 reads characters 11 to 20.
            Call Proced.hprint(Mid(wyraz1, 10 * i - 9, 10), graph)
            Call Proced.hName("Astrolog1")
            Call Proced.hlocate(wiersz, kolumna)
            Call Proced.hprint(Mid(kk, i, 1), graph)
            ' In arithmetic a VB True is -1, so 1 * (i > 4) moves the degree label one column left
            ' for dials 5 to 7.
            Call Proced.hlocate(34.18181818181819, (135 * i - 52) / 7 - 0.8 + 1 * (i > 4))
            Call Proced.hName("Arial")
            deg = 30 * (i - 1)
            Call Proced.hprint(Trim(deg.ToString) & ChrW(176), graph) 'ChrW(176) to symbol "stopnia"
        Next i

        j = 1
        ' Bottom row: centres at x = 115*i - 31 (84, 199 ... 889), y = 400; red for dials 1, 2 and
        ' 8.
        For i As Byte = 1 To 8
            barwa = Color.White
            Call Proced.okrag(115 * i - 31, 400, 45, Color.White, graph)
            Call Proced.okrag(115 * i - 31, 400, 30, Color.White, graph)
            If i < 3 Or i = 8 Then barwa = Color.Red Else barwa = Color.Lime
            mx = 115 * i - 31 + fny(30, 90) * skalaY / skalaX : ny = 400 - fnx(30, 90) * skalaX / skalaY
            Call Proced.hline(115 * i - 31, 400, mx, ny, graph)
            If lupka Then
                ' Bottom-row boxes are sized here too, so their size follows skalaY rather than
                ' the captured width and height.
                pic(2 * i + 12).Width = 14 * skalaY : pic(2 * i + 12).Height = 14 * skalaY
                pic(2 * i + 12).Left = (mx + 7) * skalaX - 7 * skalaY : pic(2 * i + 12).Top = (ny + 11) * skalaY - 7 * skalaY
            End If
            ' Second angle is 90 plus the printed degree: 135, 225, then 126 to 234 in steps of 36
            ' for i = 3 to 6, 130 and 141.5.
            If i = 1 Then
                mx = 115 * i - 31 + fny(45, 135) * skalaY / skalaX : ny = 400 - fnx(45, 135) * skalaX / skalaY
            ElseIf i = 2 Then
                mx = 115 * i - 31 + fny(45, 225) * skalaY / skalaX : ny = 400 - fnx(45, 225) * skalaX / skalaY
            ElseIf i > 2 And i < 7 Then
                mx = 115 * i - 31 + fny(45, 36 * (i - 2) + 90) * skalaY / skalaX
                ny = 400 - fnx(45, 36 * (i - 2) + 90) * skalaX / skalaY
            ElseIf i = 7 Then
                mx = 115 * i - 31 + fny(45, 130) * skalaY / skalaX : ny = 400 - fnx(45, 130) * skalaX / skalaY
            ElseIf i = 8 Then
                mx = 115 * i - 31 + fny(45, 141.5) * skalaY / skalaX : ny = 400 - fnx(45, 141.5) * skalaX / skalaY
            End If
            If lupka Then
                pic(2 * i + 13).Width = 14 * skalaY : pic(2 * i + 13).Height = 14 * skalaY
                pic(2 * i + 13).Left = (mx + 7) * skalaX - 7 * skalaY : pic(2 * i + 13).Top = (ny + 11) * skalaY - 7 * skalaY
            End If
            Call Proced.hline(115 * i - 31, 400, mx, ny, graph)
            ' With True = -1: i = 1 gives 84/7 - 0.8 - 6 - 3.5 = 1.7; i = 2 shifts 2.5 left, i > 2
            ' shifts 3 right, and i = 5 to 7 then 1 back left.
            Call Proced.hlocate(84.72727272727273, (115 * i - 31) / 7 - 0.8 - 6 + 3.5 * (i = 1) + 2 * (i = 2) - 3 * (i > 2) + 1 * (i > 4 And i < 8) + 0.5 * (i = 2))
            Call Proced.hName("Arial")
            ' Length is the i-th pair of wyraz3; for i = 2, j is 11 and the length 14, so j
            ' becomes 25.
            Call Proced.hprint(Mid(wyraz2, j, CByte(Mid(wyraz3, 2 * i - 1, 2))), graph)
            j = j + CByte(Mid(wyraz3, 2 * i - 1, 2))
            Call Proced.hlocate(wiersz, kolumna)
            Call Proced.hName("Astrolog1")
            ' Glyph positions in kk: 13, 15, 8 to 11, 14, and 12 for the last dial.
            If i = 1 Then
                Call Proced.hprint(Mid(kk, 13, 1), graph)
            ElseIf i = 2 Then
                Call Proced.hprint(Mid(kk, 15, 1), graph)
            ElseIf i > 2 And i < 7 Then
                Call Proced.hprint(Mid(kk, i + 5, 1), graph)
            ElseIf i = 7 Then
                Call Proced.hprint(Mid(kk, 14, 1), graph)
            Else
                Call Proced.hprint(Mid(kk, 12, 1), graph)
            End If

            ' Moves the degree one column left for dials 1, 2, 5 and 6.
            Call Proced.hlocate(88.72727272727273, (115 * i - 31) / 7 - 0.8 + 1 * (i < 3 Or i = 5 Or i = 6))
            Call Proced.hName("Arial")
            If i = 1 Then
                deg = 45 : Call Proced.hprint(Trim(deg.ToString) & ChrW(176), graph) 'ChrW(176) to symbol "stopnia"
            ElseIf i = 2 Then
                deg = 135 : Call Proced.hprint(Trim(deg.ToString) & ChrW(176), graph)
            ElseIf i < 7 Then
                deg = 36 * (i - 2) : Call Proced.hprint(Trim(deg.ToString) & ChrW(176), graph) 'ChrW(176) to symbol "stopnia"
            ElseIf i = 7 Then
                deg = 40 : Call Proced.hprint(Trim(deg.ToString) & ChrW(176), graph) 'ChrW(176) to symbol "stopnia"
            Else
                ' deg is an Integer and cannot hold 51.5; Double.ToString follows the current
                ' culture, so the separator may be a comma.
                Dim deg2 As Double = 51.5
                Call Proced.hprint(Trim(deg2.ToString) & ChrW(176), graph) 'ChrW(176) to symbol "stopnia"
            End If
        Next i

    End Sub

    Private Sub wczytajAspektyLocal()

        Dim ctrl(32) As Control
        ctrl(0) = Pic1 : ctrl(1) = Pic2
        ctrl(2) = Pic3 : ctrl(3) = Pic4
        ctrl(4) = Pic5 : ctrl(5) = Pic6
        ctrl(6) = Pic7 : ctrl(7) = Pic8
        ctrl(8) = Pic9 : ctrl(9) = Pic10
        ctrl(10) = Pic11 : ctrl(11) = Pic12
        ctrl(12) = Pic13 : ctrl(13) = Pic14
        ctrl(14) = Pic15 : ctrl(15) = Pic16
        ctrl(16) = Pic17 : ctrl(17) = Pic18
        ctrl(18) = Pic19 : ctrl(19) = Pic20
        ctrl(20) = Pic21 : ctrl(21) = Pic22
        ctrl(22) = Pic23 : ctrl(23) = Pic24
        ctrl(24) = Pic25 : ctrl(25) = Pic26
        ctrl(26) = Pic27 : ctrl(27) = Pic28
        ctrl(28) = Pic29 : ctrl(29) = Pic30
        ctrl(30) = lblDuże : ctrl(31) = lblMałe
        ctrl(32) = cmdExit

        Dim x As Short

        If blokuj = True Then
            For x = 0 To 32
                kartaL(x) = ctrl(x).Left
                kartaT(x) = ctrl(x).Top
                kartaW(x) = ctrl(x).Width
                kartaH(x) = ctrl(x).Height
                ' Only these three controls have their fonts rescaled by Resize.
                If x > 29 Then
                    kartaF(x) = ctrl(x).Font.Size
                End If
            Next
            blokuj = False
        End If

    End Sub

    Private Sub frmAspekty_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Me.Left = 0                                                         ' Pozycja Lewa arkusza roboczego
        Me.Top = 0                                                          ' Pozycja Górna arkusza roboczego
        forma = "SymbolA"

        ' Without scaling the main window is forced to 1000 x 700, which makes this form 990 x 667
        ' and both scales exactly 1.
        If lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If

        Me.Width = frmAstrolog.Width - 10                                   ' Dlugosc - 10 arkusza roboczego
        Me.Height = frmAstrolog.Height - 33                                 ' Wysokosc - 33 arkusza roboczego

        ' Scale against a 990 x 667 design size; skalaF is the smaller, e.g. 1485 x 667 gives
        ' skalaX 1.5, skalaY 1, skalaF 1.
        skalaX = Me.Width / 990                                             ' proporcja rozmiaru arkusza do oryginału UK
        skalaY = Me.Height / 667
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX

    End Sub

    Private Sub frmAspekty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Me.MdiParent = frmAstrolog

        ' The grey (64, 64, 64) choice drops the image; any other choice gets a dark blue back
        ' colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If
        forma = "SymbolA"
        horoskop = "pomoc"

        ' Records the scaling mode in effect when the form opened, for comparison in Resize.
        skalaFormy = lupka
        If blokuj Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            Call wczytajAspektyLocal()
        End If

    End Sub

    Private Sub frmAspekty_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        ' All drawing comes from rysujOrbity, so spoke-end box positions are recomputed with the
        ' current scales on every paint.
        Call rysujOrbity(e.Graphics)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmAstrolog.Hide()
        Me.Close()
        Call Proced.wczytajMenu(1)
    End Sub

    Private Sub frmSymbolAspekty_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

        Dim ctrl(32) As Control
        ctrl(0) = Pic1 : ctrl(1) = Pic2
        ctrl(2) = Pic3 : ctrl(3) = Pic4
        ctrl(4) = Pic5 : ctrl(5) = Pic6
        ctrl(6) = Pic7 : ctrl(7) = Pic8
        ctrl(8) = Pic9 : ctrl(9) = Pic10
        ctrl(10) = Pic11 : ctrl(11) = Pic12
        ctrl(12) = Pic13 : ctrl(13) = Pic14
        ctrl(14) = Pic15 : ctrl(15) = Pic16
        ctrl(16) = Pic17 : ctrl(17) = Pic18
        ctrl(18) = Pic19 : ctrl(19) = Pic20
        ctrl(20) = Pic21 : ctrl(21) = Pic22
        ctrl(22) = Pic23 : ctrl(23) = Pic24
        ctrl(24) = Pic25 : ctrl(25) = Pic26
        ctrl(26) = Pic27 : ctrl(27) = Pic28
        ctrl(28) = Pic29 : ctrl(29) = Pic30
        ctrl(30) = lblDuże : ctrl(31) = lblMałe
        ctrl(32) = cmdExit

        Dim x As Short

        forma = "SymbolA"
        Me.Left = 0                                                         ' Pozycja Lewa arkusza roboczego
        Me.Top = 0                                                          ' Pozycja Górna arkusza roboczego

        Me.Width = frmAstrolog.Width - 10                                   ' Dlugosc - 10 arkusza roboczego
        Me.Height = frmAstrolog.Height - 33                                 ' Wysokosc - 33 arkusza roboczego

        If lupka = True Then
            skalaX = Me.Width / 990                                             ' proporcja rozmiaru arkusza do oryginału UK
            skalaY = Me.Height / 667
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1
            skalaY = 1
        End If

        ' If Resize comes in scaled mode before the layout was captured, it captures it here
        ' first.
        If blokuj = True And lupka Then
            Me.MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            Call wczytajAspektyLocal()
        End If

        zmianaRozmiaru = (lupka <> skalaFormy)

        ' Mode switched on but scales still 1: only the background image is removed.
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing : Exit Sub
        End If

        ' A zero scale would shrink every control to nothing.
        If skalaX = 0 Or skalaY = 0 Then Exit Sub

        ' zmianaRozmiaru was just set to lupka <> skalaFormy, so this exits whenever the mode has
        ' not changed.
        If skalaFormy = lupka Then
            If zmianaRozmiaru = False Then Exit Sub
        End If

        If wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            If zmianaRozmiaru = True Then Me.BackgroundImage = Nothing
        End If

        If lupka = True Then
            For x = 0 To 32
                ctrl(x).Visible = False
            Next
        End If

        If blokuj = False Then
            For x = 0 To 32
                ctrl(x).Visible = True
                ctrl(x).Width = skalaX * kartaW(x)
                ctrl(x).Height = skalaY * kartaH(x)
                ' Scaled picture boxes keep their position because rysujOrbity places them on
                ' paint; the labels and button, and every control when unscaled, return to
                ' captured positions.
                If x > 29 Or lupka = False Then
                    ctrl(x).Left = skalaX * kartaL(x)
                    ctrl(x).Top = skalaY * kartaT(x)
                    If x > 29 Then
                        ' Built from the captured size times skalaY, so repeated resizes do not
                        ' compound the scaling.
                        ctrl(x).Font = New System.Drawing.Font(ctrl(x).Font.Name, kartaF(x) * skalaY, ctrl(x).Font.Style, ctrl(x).Font.Unit)
                    End If
                End If
                ctrl(x).Refresh()
            Next
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then
                ' And binds tighter than Or: the image returns when both scales are 1 or both
                ' above 1, and only while wejscie is False.
                If (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And wejscie = False Then
                    Me.BackgroundImage = My.Resources.niebo0
                End If
            End If

            ' Settling stores the mode, so later resizes exit early until lupka changes; scales
            ' below 1 leave it unsettled.
            If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
                zmianaRozmiaru = False : skalaFormy = lupka
            End If
        End If

    End Sub
    Private Sub frmSymbolAspekty_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

        ' A later Resize re-lays out only if lupka is toggled after this point.
        skalaFormy = lupka

    End Sub

    Private Sub frmSymbolAspekty_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible = True And forma = "SymbolA" Then
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo0
            wejscie = False

        ElseIf lupka = True And forma <> "SymbolA" And Me.Visible = False Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub
End Class
