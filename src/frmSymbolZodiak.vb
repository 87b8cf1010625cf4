''' <summary>
''' Shows a form of zodiac labels that rescales with its parent frmAstrolog. The first load records
''' each control's original left, top, width, height and font size. Resize multiplies those stored
''' values by skalaX and skalaY, which are derived from the parent size against a 990 by 700 base
''' when lupka is set and are 1 otherwise. The shared flags skalaFormy, zmianaRozmiaru and wejscie
''' decide when scaling runs and when the niebo0 background image is set or cleared.
''' </summary>
Public Class frmSymbolZodiak
    ''' <summary>
    ''' Stays True until wczytajZodiakLocal has captured the layout; while it is True, Resize does
    ''' not move any control.
    ''' </summary>
    Dim blokuj As Boolean = True
    Dim skalaFormy As Boolean, wejscie As Boolean = False
    ''' <summary>
    ''' Only indexes 0 to 31 are filled, one for each control in the ele list.
    ''' </summary>
    Dim kartaL(37), kartaW(37), kartaT(37), kartaH(37) As Integer
    Dim kartaF(37) As Single

    Private Sub wczytajZodiakLocal()

        Dim ele() As Control = {lblKardynalna, lblStała, lblZmienna, lblBar, _
        lbl1, lblByk, lbl2, lblBli, lbl3, lblRak, lbl4, lblLew, lbl5, lblPan, lbl6, lblWag, lbl7, lblSko, lbl8, lblStr, lbl9, lblKoz, lbl10, lblWod, lbl11, lblRyb, lbl12, lblOgień, lblZiemia, lblPowietrze, lblWoda, cmdExit}

        If blokuj Then
            ' Index order must match the ele array in the Resize handler, because each index pairs
            ' a stored value with its control.
            For sym As Int16 = 0 To 31
                kartaL(sym) = ele(sym).Left
                kartaT(sym) = ele(sym).Top
                kartaW(sym) = ele(sym).Width
                kartaH(sym) = ele(sym).Height
                kartaF(sym) = ele(sym).Font.Size
            Next
            blokuj = False
        End If
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click
        frmAstrolog.Hide()
        Me.Close()
        Proced.wczytajMenu(1)

    End Sub
    Private Sub frmZodiak_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Me.Left = 0 : Me.Top = 0
        forma = "SymbolZ"
        If Not lupka Then
            frmAstrolog.Width = 1000 : frmAstrolog.Height = 700
        End If
        Me.Width = frmAstrolog.Width - 10 : Me.Height = frmAstrolog.Height - 33
        ' For example, a 1000 by 700 parent gives a 990 by 667 form, so skalaX is 1, skalaY is
        ' about 0.953, and skalaF takes the smaller value.
        skalaX = Me.Width / 990
        skalaY = Me.Height / 700
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
    End Sub
    Private Sub frmZodiak_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "SymbolZ"
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.Black
        End If
        horoskop = "Pomoc"
        If blokuj Then
            wyrazOpa = "start"
            ' The parent is made fully transparent before the layout is captured.
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajZodiakLocal()
        End If
    End Sub
    Private Sub frmSymbolZodiak_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize
        Dim ele() As Control = {lblKardynalna, lblStała, lblZmienna, lblBar, _
         lbl1, lblByk, lbl2, lblBli, lbl3, lblRak, lbl4, lblLew, lbl5, lblPan, lbl6, lblWag, lbl7, lblSko, lbl8, lblStr, lbl9, lblKoz, lbl10, lblWod, lbl11, lblRyb, lbl12, lblOgień, lblZiemia, lblPowietrze, lblWoda, cmdExit}

        Dim sym As Int16
        forma = "SymbolZ"
        Me.Left = 0 : Me.Top = 0
        Me.Width = frmAstrolog.Width - 10 : Me.Height = frmAstrolog.Height - 33
        If lupka Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 700
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1 : skalaY = 1
        End If
        If blokuj And lupka Then
            Me.MdiParent = frmAstrolog : wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
            wczytajZodiakLocal()
        End If
        ' True when lupka has changed since skalaFormy last recorded it.
        zmianaRozmiaru = lupka <> skalaFormy
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then Me.BackgroundImage = Nothing : Exit Sub

        ' And binds tighter than Or, so this also exits when the mode is unchanged and no size
        ' change is pending.
        If skalaX = 0 Or skalaY = 0 Or skalaFormy = lupka And Not zmianaRozmiaru Then Exit Sub
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Me.BackgroundImage = Nothing
        If Not blokuj Then
            For sym = 0 To 31
                ele(sym).Left = CInt(kartaL(sym) * skalaX)
                ele(sym).Top = CInt(kartaT(sym) * skalaY)
                ' Width and font use skalaY, not skalaX, so each control keeps its proportions; a
                ' stored width of 100 at skalaY 0.953 becomes 95.
                ele(sym).Width = CInt(kartaW(sym) * skalaY)
                ele(sym).Height = CInt(kartaH(sym) * skalaY)
                ele(sym).Font = New Font(ele(sym).Font.Name, kartaF(sym) * skalaY, ele(sym).Font.Style, ele(sym).Font.Unit)
            Next
        End If
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And Not wejscie Then
            Me.BackgroundImage = My.Resources.Resources.niebo0
        End If
        ' The new mode is recorded only at scale 1 or when both factors exceed 1; a shrinking
        ' scale leaves zmianaRozmiaru pending.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If

    End Sub
    Private Sub frmSymbolZodiak_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub
    Private Sub frmSymbolZodiak_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged
        If Me.Visible And forma = "SymbolZ" Then
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.Resources.niebo0
            wejscie = False
        Else
            ' Setting wejscie stops Resize from restoring the image until the form is visible
            ' again.
            If lupka And forma <> "SymbolZ" And Not Me.Visible Then Me.BackgroundImage = Nothing : wejscie = True
        End If
    End Sub
End Class
