''' <summary>
''' Lets the user pick which extra objects appear in horoscopes and which appear in planetary
''' figures, and rescales its own layout to the main window. On load it fills the check boxes from
''' shared globals and snapshots every control's original geometry into the karta arrays. OK checks
''' the choices, settles the rulership setting in iDruk(9), writes the choices back as flags, table
''' entries and bitmasks, then returns to frmUstawienia. Cancel returns without writing anything.
''' The Resize handlers multiply the snapshot by skalaX and skalaY, and only once blokuj has gone
''' False.
''' </summary>
Public Class frmObiekty
    Dim i, j As Integer
    ''' <summary>
    ''' Ceres and Eris display flags as they were at load, so OK can tell whether either one was
    ''' toggled before it asks about rulership.
    ''' </summary>
    Dim wysOldCer, wysOldEri As Boolean
    ''' <summary>
    ''' True until wczytajObiektyLocal has taken the layout snapshot; the resize handlers leave
    ''' controls alone while it is True, so they never scale from empty arrays.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' The lupka state the current layout was built for; Resize compares it with lupka to decide
    ''' whether to relayout.
    ''' </summary>
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' Set while the form is hidden under lupka with another forma active; it stops Resize from
    ''' putting the background image back.
    ''' </summary>
    Dim wejscie As Boolean = False
    ''' <summary>
    ''' 37 slots: 0–3 hold the two frames and the two buttons, 4–20 the 17 fraFigury children, 21–36
    ''' the 16 fraHoroskopy children.
    ''' </summary>
    Dim kartaL(36), kartaW(36), kartaT(36), kartaH(36) As Integer, kartaF(36) As Single

    ''' <summary>
    ''' Records position, size and font size of every scaled control, once only. Each array's order
    ''' must match the arrays in the three Resize handlers, because they share indexes.
    ''' </summary>
    Private Sub wczytajObiektyLocal()
        Dim ctrH() As Control = {fraFigury, fraHoroskopy, cmdAnuluj, cmdOK}
        Dim ctrFi() As Control = {lblWęzełPłn, lblWęzełPłd, lblAsc, lblMC, chkWezel, chkAscMC, Label1, Label2, _
                                  Label3, Label4, chkCzarnyK, chkFigChiron, chkFigCeres, chkFigEris, chkUwzględnij, _
                                  cmdOdznaczFigury, cmdZaznaczFigury}
        Dim ctrHo() As Control = {lblCeres, lblEris, lblChiron, chkCeres, chkEris, chkChiron, lblLilith, lblVertex, _
                                  lblPktSzcz, chkLilith, chkVertex, chkPktSzcz, lblData1, _
                                  chkPlanetoidy, cmdOdznacz, cmdZaznacz}
        If blokuj = True Then
            For i As Int16 = 0 To 3
                kartaL(i) = ctrH(i).Left
                kartaT(i) = ctrH(i).Top
                kartaW(i) = ctrH(i).Width
                kartaH(i) = ctrH(i).Height
                kartaF(i) = ctrH(i).Font.Size
            Next
            For i As Int16 = 0 To 16
                kartaL(i + 4) = ctrFi(i).Left
                kartaT(i + 4) = ctrFi(i).Top
                kartaW(i + 4) = ctrFi(i).Width
                kartaH(i + 4) = ctrFi(i).Height
                kartaF(i + 4) = ctrFi(i).Font.Size
            Next
            For i As Int16 = 0 To 15
                kartaL(i + 21) = ctrHo(i).Left
                kartaT(i + 21) = ctrHo(i).Top
                kartaW(i + 21) = ctrHo(i).Width
                kartaH(i + 21) = ctrHo(i).Height
                kartaF(i + 21) = ctrHo(i).Font.Size
            Next
            blokuj = False
        End If
    End Sub


    ''' <summary>
    ''' Writes the dialog back to the globals only if the count limit holds, both before and after
    ''' the rulership questions; otherwise it leaves the form open.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim dekde, sumDek As Byte, Odp As Integer
        iDruk(0) = iDruk(9)
        ' A checked Boolean converts to -1, so negating and adding counts the checked boxes;
        ' Ceres, Eris and Vertex checked gives 1+1+1=3. Planetoids are left out of the limit.
        sumDek = -chkCeres.Checked - chkEris.Checked - chkLilith.Checked - chkChiron.Checked - chkVertex.Checked - chkPktSzcz.Checked
        ' The wys* globals are not yet overwritten when this exits, and the form stays open.
        If sumDek > 4 Then MsgBox("Można wybrać conajwyżej cztery obiekty wyświetlane w horoskopach ", MsgBoxStyle.Exclamation, "Wybór obiektów wyswietlanych w horoskopach") : Exit Sub
        ' Snapshot of the flags, the WybranaPlaneta table and wyswietl, restored if the second
        ' count check fails.
        Dim stare() As Boolean = {wysCer, wysEri, wysCzK, wysChi, wysVtx, wysPkt, wysPla}
        Dim stareWP As Array = WybranaPlaneta.Clone(), stareWys As Object = wyswietl
        wysCer = chkCeres.Checked
        wysEri = chkEris.Checked
        wysCzK = chkLilith.Checked
        wysChi = chkChiron.Checked
        wysVtx = chkVertex.Checked
        wysPkt = chkPktSzcz.Checked
        wysPla = chkPlanetoidy.Checked
        ' Planetoids count only when their box is enabled, which Load ties to wysRad.
        wysPla = chkPlanetoidy.Checked And chkPlanetoidy.Enabled
        ' Copies the choices into columns 6, 12, 16, 17, 19 and 20 of rows 0–3; column 18 takes
        ' column 15's value.
        For dekde = 0 To 3
            WybranaPlaneta(dekde, 6) = wysCer
            WybranaPlaneta(dekde, 12) = wysEri
            WybranaPlaneta(dekde, 16) = wysCzK
            WybranaPlaneta(dekde, 17) = wysChi
            WybranaPlaneta(dekde, 18) = WybranaPlaneta(dekde, 15)
            WybranaPlaneta(dekde, 19) = wysVtx
            WybranaPlaneta(dekde, 20) = wysPkt
        Next
        ' Rulership is only renegotiated when Ceres or Eris display changed. Each branch pairs
        ' iDruk(9) 1, 2 or 3 with optPodwojne, optPojedyncze or optDefiniowane and calls
        ' zmienWladztwo after changing it.
        If wysOldCer <> wysCer Or wysOldEri <> wysEri Then
            If iDruk(9) = 1 And wysCer = True And wysEri = True Then
                Odp = MsgBox("Czy chcesz przyjąć władztwo planetarne Ceres i Eris ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana ustawień władztwa planetarnego")
                If Odp = vbYes Then
                    iDruk(9) = 2
                    zmienWladztwo()
                    frmUstawienia.optPojedyncze.Checked = True
                Else
                    MsgBox("Zachowano podwójne władztwo planetarne Merkurego i Wenus ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
                    frmUstawienia.optPodwojne.Checked = True
                End If
            ElseIf iDruk(9) = 2 And (wysCer = False Or wysEri = False) Then
                Odp = MsgBox("Czy rezygnujesz z władztwa planetarnego Ceres i Eris ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana ustawień władztwa planetarnego")
                If Odp = vbYes Then
                    iDruk(9) = 1
                    zmienWladztwo()
                    frmUstawienia.optPodwojne.Checked = True
                Else
                    ' Declining forces Ceres and Eris back on, whatever the check boxes now show.
                    wysCer = True
                    wysEri = True
                    For dekde = 0 To 3 : WybranaPlaneta(dekde, 6) = wysCer : WybranaPlaneta(dekde, 12) = wysEri : Next
                    frmUstawienia.optPojedyncze.Checked = True
                    wyswietl = -(chkCeres.Checked) - 2 * (chkEris.Checked) - 4 * (chkLilith.Checked) - 8 * (chkChiron.Checked)
                    MsgBox("Zachowano władztwo planetarne Ceres i Eris ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
                End If
            ElseIf iDruk(9) = 3 And ((dekCer = True And wysCer = False) Or (dekEri = True And wysEri = False)) Then
                Odp = MsgBox("Czy rezygnujesz z własnego władztwa planetarnego ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana ustawień władztwa planetarnego")
                If Odp = vbYes Then
                    iDruk(9) = 1
                    zmienWladztwo()
                    frmUstawienia.optPodwojne.Checked = True
                Else
                    ' Only the objects flagged in dekCer or dekEri are forced back on.
                    If dekCer = True Then wysCer = True
                    If dekEri = True Then wysEri = True
                    For dekde = 0 To 3 : WybranaPlaneta(dekde, 6) = wysCer : WybranaPlaneta(dekde, 12) = wysEri : Next
                    wyswietl = -(chkCeres.Checked) - 2 * (chkEris.Checked) - 4 * (chkLilith.Checked) - 8 * (chkChiron.Checked)
                    MsgBox("Zachowano własne władztwo planetarne", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
                    frmUstawienia.optDefiniowane.Checked = True

                End If
            End If
        End If
        ' The forced re-enabling above can break the limit. Example: Lilith, Chiron, Vertex and
        ' PktSzcz checked and both Ceres and Eris cleared passes with 4, but declining restores
        ' both, giving 6, so everything is rolled back.
        If -wysCer - wysEri - wysCzK - wysChi - wysVtx - wysPkt > 4 Then
            MsgBox("Można wybrać conajwyżej cztery obiekty wyświetlane w horoskopach ", MsgBoxStyle.Exclamation, "Wybór obiektów wyswietlanych w horoskopach")
            wysCer = stare(0) : wysEri = stare(1) : wysCzK = stare(2) : wysChi = stare(3) : wysVtx = stare(4) : wysPkt = stare(5) : wysPla = stare(6)
            ' stareWP is a separate clone, so copying its elements back undoes the column writes
            ' made above.
            Array.Copy(stareWP, WybranaPlaneta, stareWP.Length)
            wyswietl = stareWys
            Exit Sub
        End If
        ' Bitmask: Ceres 1, Eris 2, Lilith 4, Chiron 8, Vertex 16, PktSzcz 32, planetoids 64;
        ' Ceres, Chiron and planetoids give 1+8+64=73.
        wyswietl = -(wysCer) - 2 * (wysEri) - 4 * (wysCzK) - 8 * (wysChi) - 16 * (wysVtx) - 32 * (wysPkt) - 64 * (wysPla)
        figAMC = chkAscMC.Checked
        figWez = chkWezel.Checked
        figCzK = chkCzarnyK.Checked
        figChi = chkFigChiron.Checked
        figCer = chkFigCeres.Checked
        figEri = chkFigEris.Checked
        ufp = chkUwzględnij.Checked
        ' Same bit scheme for the figure options: AscMC 1, node 2, CzarnyK 4, Chiron 8, Ceres 16,
        ' Eris 32, ufp 64.
        figa = -(figAMC) - 2 * (figWez) - 4 * (figCzK) - 8 * (figChi) - 16 * (figCer) - 32 * (figEri) - 64 * (ufp)
        ' Same closing sequence as Cancel; frmUstawienia is shown while frmAstrolog is hidden.
        Me.Close()
        frmAstrolog.Hide()
        frmUstawienia.Show()
        frmAstrolog.Show()
    End Sub

    ''' <summary>
    ''' Pins the form at the top-left and sizes it to the main window, scaled against a 990x667
    ''' base. With lupka off the window is forced to 1000x700, giving 990x667 and scale 1. A
    ''' 1500x900 window gives skalaX ≈ 1.505 and skalaY ≈ 1.3, so skalaF is the smaller, 1.3.
    ''' </summary>
    Private Sub frmObiekty_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0
        forma = "Obiekty"
        If lupka = False Then frmAstrolog.Width = 1000 : frmAstrolog.Height = 700
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
    End Sub

    ''' <summary>
    ''' The layout snapshot is taken before the globals are loaded into the controls. The display
    ''' boxes are set before the figure boxes because their CheckedChanged handlers can clear the
    ''' figure boxes; setting the figure values afterwards keeps them.
    ''' </summary>
    Private Sub frmWyswietl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
            lblData1.BackColor = wybraneTlo
            cmdOdznacz.BackColor = wybraneTlo
            cmdZaznacz.BackColor = wybraneTlo
            cmdOdznaczFigury.BackColor = wybraneTlo
            cmdZaznaczFigury.BackColor = wybraneTlo
            fraHoroskopy.BackColor = Color.Silver
            fraFigury.BackColor = Color.Silver
        Else
            Me.BackColor = Color.MidnightBlue
        End If
        forma = "Obiekty"
        skalaFormy = lupka
        wczytajObiektyLocal()
        wczytajObiekty()
        chkCeres.Checked = wysCer
        chkEris.Checked = wysEri
        chkLilith.Checked = wysCzK
        chkChiron.Checked = wysChi
        chkVertex.Checked = wysVtx
        chkPktSzcz.Checked = wysPkt
        chkPlanetoidy.Enabled = wysRad
        chkPlanetoidy.Checked = wysPla
        ' Baseline for the change test in OK.
        wysOldCer = wysCer
        wysOldEri = wysEri
        wczytajFige()
        chkAscMC.Checked = figAMC
        chkWezel.Checked = figWez
        chkCzarnyK.Checked = figCzK
        chkFigChiron.Checked = figChi
        chkFigCeres.Checked = figCer
        chkFigEris.Checked = figEri
        chkUwzględnij.Checked = ufp
        tytuł = "O B I E K T Y   W Y Ś W I E T L A N E   W   H O R O S K O P A C H   I   F I G U R A C H   P L A N E T A R N Y C H"
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO       " & tytuł
        wyrazOpa = "start"
        ' Hides the main window and starts Timer1 in its "start" mode.
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()
        horoskop = "obiekty"
    End Sub

    ''' <summary>
    ''' Nothing is written back, so the check box edits are dropped.
    ''' </summary>
    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        Me.Close()
        frmAstrolog.Hide()
        frmUstawienia.Show()
        frmAstrolog.Show()
    End Sub

    ''' <summary>
    ''' A figure option for Ceres, Eris, Chiron or Lilith is offered only while that object is
    ''' displayed; turning display off also clears the figure option.
    ''' </summary>
    Private Sub chkCeres_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCeres.CheckedChanged
        chkFigCeres.Enabled = chkCeres.Checked
        If chkCeres.Checked = False Then chkFigCeres.Checked = False
    End Sub
    Private Sub chkEris_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEris.CheckedChanged
        chkFigEris.Enabled = chkEris.Checked
        If chkEris.Checked = False Then chkFigEris.Checked = False
    End Sub
    Private Sub chkChiron_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChiron.CheckedChanged
        chkFigChiron.Enabled = chkChiron.Checked
        If chkChiron.Checked = False Then chkFigChiron.Checked = False
    End Sub
    Private Sub chkLilith_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkLilith.CheckedChanged
        chkCzarnyK.Enabled = chkLilith.Checked
        If chkLilith.Checked = False Then chkCzarnyK.Checked = False
    End Sub

    ''' <summary>
    ''' Checks only four objects, which stays within the four-object limit; Vertex and PktSzcz are
    ''' left as they are.
    ''' </summary>
    Private Sub cmdZaznacz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZaznacz.Click
        chkCeres.Checked = True
        chkEris.Checked = True
        chkLilith.Checked = True
        chkChiron.Checked = True
    End Sub

    ''' <summary>
    ''' Clears all six display boxes; their CheckedChanged handlers also clear the matching figure
    ''' options.
    ''' </summary>
    Private Sub cmdOdznacz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdznacz.Click
        chkCeres.Checked = False
        chkEris.Checked = False
        chkLilith.Checked = False
        chkChiron.Checked = False
        chkVertex.Checked = False
        chkPktSzcz.Checked = False
    End Sub

    Private Sub cmdZaznaczFigury_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZaznaczFigury.Click
        chkWezel.Checked = True
        chkAscMC.Checked = True
        chkCzarnyK.Checked = True
        chkFigChiron.Checked = True
        chkFigCeres.Checked = True
        chkFigEris.Checked = True
    End Sub

    Private Sub cmdOdznaczFigury_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOdznaczFigury.Click
        chkWezel.Checked = False
        chkAscMC.Checked = False
        chkCzarnyK.Checked = False
        chkFigChiron.Checked = False
        chkFigCeres.Checked = False
        chkFigEris.Checked = False
    End Sub

    ''' <summary>
    ''' Without lupka the scale is 1. Only the four top-level controls are rescaled here; resizing
    ''' the two frames fires their own Resize handlers, which rescale the children.
    ''' </summary>
    Private Sub frmObiekty_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Dim ctr() As Control = {fraFigury, fraHoroskopy, cmdAnuluj, cmdOK}
        Dim j As Int16
        forma = "Obiekty"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        If lupka Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 667
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1
            skalaY = 1
        End If
        ' Under lupka, takes the layout snapshot if it has not been taken yet, and restarts the
        ' fade.
        If blokuj And lupka Then wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start() : wczytajObiektyLocal()

        ' True when lupka has changed since the layout was last settled.
        zmianaRozmiaru = lupka Xor skalaFormy
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing : Exit Sub
        ElseIf skalaX = 0 Or skalaY = 0 Or skalaFormy = lupka And zmianaRozmiaru = False Then
            Exit Sub
        End If
        If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing
        If blokuj = False Then
            For i As Int16 = 0 To 3
                ctr(i).Left = kartaL(i) * skalaX
                ctr(i).Top = kartaT(i) * skalaY
                ctr(i).Width = kartaW(i) * skalaX
                ctr(i).Height = kartaH(i) * skalaY
                ' Font size scales with skalaY only.
                ctr(i).Font = New Font(ctr(i).Font.Name, kartaF(i) * skalaY, ctr(i).Font.Style, ctr(i).Font.Unit)
            Next
        End If
        ' The sky image is restored only at scale 1 or when both scales are above 1, and not while
        ' wejscie is set.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then Me.BackgroundImage = My.Resources.niebo2
        ' At those scales the layout counts as settled for the current lupka.
        If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then zmianaRozmiaru = False : skalaFormy = lupka
    End Sub

    ''' <summary>
    ''' Children use snapshot slots 4–20, so j+4 must follow the order used in wczytajObiektyLocal.
    ''' </summary>
    Private Sub fraFigury_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraFigury.Resize
        Dim ctr() As Control = {lblWęzełPłn, lblWęzełPłd, lblAsc, lblMC, chkWezel, chkAscMC, Label1, Label2, _
                                  Label3, Label4, chkCzarnyK, chkFigChiron, chkFigCeres, chkFigEris, chkUwzględnij, _
                                  cmdOdznaczFigury, cmdZaznaczFigury}
        Dim j As Int16
        If blokuj = False Then
            For j = 0 To 16
                ctr(j).Left = kartaL(j + 4) * skalaX
                ctr(j).Top = kartaT(j + 4) * skalaY
                ctr(j).Width = kartaW(j + 4) * skalaX
                ctr(j).Height = kartaH(j + 4) * skalaY
                ctr(j).Font = New Font(ctr(j).Font.Name, kartaF(j + 4) * skalaY, ctr(j).Font.Style, ctr(j).Font.Unit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Children use snapshot slots 21–36.
    ''' </summary>
    Private Sub fraHoroskopy_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraHoroskopy.Resize
        Dim ctr() As Control = {lblCeres, lblEris, lblChiron, chkCeres, chkEris, chkChiron, lblLilith, lblVertex, _
                                 lblPktSzcz, chkLilith, chkVertex, chkPktSzcz, lblData1, _
                                  chkPlanetoidy, cmdOdznacz, cmdZaznacz}
        Dim j As Int16
        If blokuj = False Then
            For j = 0 To 15
                ctr(j).Left = kartaL(j + 21) * skalaX
                ctr(j).Top = kartaT(j + 21) * skalaY
                ctr(j).Width = kartaW(j + 21) * skalaX
                ctr(j).Height = kartaH(j + 21) * skalaY
                ctr(j).Font = New Font(ctr(j).Font.Name, kartaF(j + 21) * skalaY, ctr(j).Font.Style, ctr(j).Font.Unit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Restores the background when this form becomes the visible one, and drops it when hidden
    ''' under lupka while another forma is active.
    ''' </summary>
    Private Sub frmObiekty_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And forma = "Obiekty" Then
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo2
            wejscie = False
        ElseIf lupka = True And forma <> "Obiekty" And Me.Visible = False Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If

    End Sub

    ''' <summary>
    ''' Marks the layout as built for the current lupka, so the next Resize does not relayout unless
    ''' lupka changes.
    ''' </summary>
    Private Sub frmObiekty_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

End Class
