' Lays out and rescales a fixed set of 94 controls (figure pictures, two labels and an exit
' button) inside the main MDI window. The first Load or Resize that finds blokuj set saves each
' control's original bounds into the shared kartaL/T/W/H arrays, plus the font size of the last
' three into kartaF. Later Resize calls rebuild the layout from those saved values multiplied by
' skalaX and skalaY. skalaFormy holds the lupka mode last applied, and Resize relays out only when
' lupka differs from it. wejscie, set and cleared by VisibleChanged, decides whether Resize may
' put the sky image back.
Partial Public Class frmSymbolFigury
    Inherits System.Windows.Forms.Form

#Region "Wczytaj Figury"
    Private Sub wczytajFiguryLocal()
        ' Each control's position in this list is its slot in the karta arrays, so it must match
        ' the list in Resize exactly; indices 91 to 93 are the two labels and cmdExit.
        Dim itemList As Control() = New System.Windows.Forms.Control() {picStella1, picStella2, picStella3, picWachlarz1, picWachlarz2, picWachlarz3, picWachlarz4, picTrojkatDynamiczny1, picTrojkatDynamiczny2, picTrojkatDynamiczny3, picTrapez1, picTrapez2, picTrapez3, picTrapez4, picPółkrzyż1, picPółkrzyż2, picPółkrzyż3, picKrzyż1, picKrzyż2, picKrzyż3, picKrzyż4, picWielkiTrygon1, picWielkiTrygon2, picWielkiTrygon3, picPalecBoży1, picPalecBoży2, picPalecBoży3, picBumerang1, picBumerang2, picBumerang3, picBumerang4, picLatawiec1, picLatawiec2, picLatawiec3, picLatawiec4, picWielkiSekstyl1, picWielkiSekstyl2, picWielkiSekstyl3, picWielkiSekstyl4, picWielkiSekstyl5, picWielkiSekstyl6, picMistycznyProstokat1, picMistycznyProstokat2, picMistycznyProstokat3, picMistycznyProstokat4, picTrojkatSyntetyczny1, picTrojkatSyntetyczny2, picTrojkatSyntetyczny3, picBisekstyl1, picBisekstyl2, picBisekstyl3, picPalecDiabla1, picPalecDiabla2, picPalecDiabla3, picTrojkatTworczy1, picTrojkatTworczy2, picTrojkatTworczy3, picStatek1, picStatek2, picStatek3, picLodz1, picLodz2, picLodz3, picPudlo1, picPudlo2, picPudlo3, picPudlo4, picPetla1, picPetla2, picPetla3, picZamek1, picZamek2, picZamek3, picWieniec1, picWieniec2, picWieniec3, picWieniec4, picWieniec5, picKlatka1, picKlatka2, picKlatka3, picKlatka4, picKlatka5, picKlatka6, picKlatka7, picKlatka8, picKlatka9, picTwardy1, picTwardy2, picTwardy3, picTwardy4, lblDuże, lblMałe, cmdExit}
        Dim i As Short

        ' blokuj stays true until the first capture, so the designer bounds are recorded once and
        ' later calls do nothing.
        If blokuj Then

            For i = 0 To 93

                kartaL(i) = (itemList(i).Left)
                kartaT(i) = (itemList(i).Top)
                kartaW(i) = (itemList(i).Width)
                kartaH(i) = (itemList(i).Height)
                If i > 90 Then kartaF(i) = (itemList(i).Font.Size)
            Next

            blokuj = False
        End If

    End Sub

#End Region

    Private Sub frmSymbolFigury_Activated(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Activated
        Me.Left = 0
        Me.Top = 0
        forma = "SymbolF"

        ' With lupka off, the main window is forced to 1000 by 700, which makes this form 990 by
        ' 667 and both scales exactly 1.
        If lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If

        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33

        ' The design size is 990 by 667. For example, a 1510 by 700 main window gives a 1500 by
        ' 667 form, skalaX about 1.52 and skalaY 1, so skalaF, the smaller of the two, is 1.
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667

        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If

    End Sub

    Private Sub frmSymbolFigury_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog

        ' The grey choice means no sky image; any other choice keeps the image and sets a dark
        ' back colour behind it.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = Color.FromArgb(16, 16, 32)
        End If

        forma = "SymbolF"

        horoskop = "pomoc"

        ' Recording the current mode here means a Resize with an unchanged lupka does no relayout.
        skalaFormy = lupka

        ' On first load only, the main window goes fully transparent, Timer1 is started and the
        ' original layout is captured before any rescaling.
        If blokuj = True Then
            wyrazOpa = "start"

            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajFiguryLocal()
        End If

    End Sub

    Private Sub frmSymbolFigury_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles Me.Paint
        rysujOrbity(e.Graphics)
    End Sub

    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdExit.Click

        frmAstrolog.Hide()
        Me.Close()
        wczytajMenu(1)

    End Sub

    Private Sub frmSymbolFigury_Resize(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Resize

        ' Same 94 controls in the same order as wczytajFiguryLocal, because the karta arrays are
        ' indexed by position.
        Dim itemList As Control() = New System.Windows.Forms.Control() {picStella1, picStella2, picStella3, picWachlarz1, picWachlarz2, picWachlarz3, picWachlarz4, picTrojkatDynamiczny1, picTrojkatDynamiczny2, picTrojkatDynamiczny3, picTrapez1, picTrapez2, picTrapez3, picTrapez4, picPółkrzyż1, picPółkrzyż2, picPółkrzyż3, picKrzyż1, picKrzyż2, picKrzyż3, picKrzyż4, picWielkiTrygon1, picWielkiTrygon2, picWielkiTrygon3, picPalecBoży1, picPalecBoży2, picPalecBoży3, picBumerang1, picBumerang2, picBumerang3, picBumerang4, picLatawiec1, picLatawiec2, picLatawiec3, picLatawiec4, picWielkiSekstyl1, picWielkiSekstyl2, picWielkiSekstyl3, picWielkiSekstyl4, picWielkiSekstyl5, picWielkiSekstyl6, picMistycznyProstokat1, picMistycznyProstokat2, picMistycznyProstokat3, picMistycznyProstokat4, picTrojkatSyntetyczny1, picTrojkatSyntetyczny2, picTrojkatSyntetyczny3, picBisekstyl1, picBisekstyl2, picBisekstyl3, picPalecDiabla1, picPalecDiabla2, picPalecDiabla3, picTrojkatTworczy1, picTrojkatTworczy2, picTrojkatTworczy3, picStatek1, picStatek2, picStatek3, picLodz1, picLodz2, picLodz3, picPudlo1, picPudlo2, picPudlo3, picPudlo4, picPetla1, picPetla2, picPetla3, picZamek1, picZamek2, picZamek3, picWieniec1, picWieniec2, picWieniec3, picWieniec4, picWieniec5, picKlatka1, picKlatka2, picKlatka3, picKlatka4, picKlatka5, picKlatka6, picKlatka7, picKlatka8, picKlatka9, picTwardy1, picTwardy2, picTwardy3, picTwardy4, lblDuże, lblMałe, cmdExit}
        Dim i, j As Short

        forma = "SymbolF"

        If lupka Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 667

            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If

        Else
            skalaX = 1.0
            skalaY = 1.0

        End If

        ' If lupka is already on before Load has captured the layout, the capture happens here
        ' instead, so the saved values come before the rescaling below.
        If blokuj And lupka Then
            Me.MdiParent = frmAstrolog
            wyrazOpa = "startResize"

            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajFiguryLocal()
        End If

        ' zmianaRozmiaru is true only when lupka has been toggled since skalaFormy was last
        ' recorded.
        If lupka <> skalaFormy Then
            zmianaRozmiaru = True
        Else
            zmianaRozmiaru = False
        End If

        ' Switching into lupka while the form is still at design size only drops the image and
        ' leaves the layout for a later Resize.
        If skalaX = 1.0 And skalaY = 1.0 And lupka And zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing

        ElseIf skalaX = 0 Or skalaY = 0 Or skalaFormy = lupka And zmianaRozmiaru = False Then

        Else

            If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then
                Me.BackgroundImage = Nothing
            End If

            ' In lupka mode all controls are hidden first, and each is shown again as the loop
            ' below reaches it.
            If lupka Then
                For i = 0 To 93
                    itemList(i).Visible = False
                Next
            End If

            ' Without saved values there is nothing to scale from, so the relayout waits until
            ' blokuj has been cleared.
            If blokuj = False Then

                For j = 0 To 93

                    itemList(j).Visible = True

                    itemList(j).Width = (kartaW(j)) * skalaX
                    itemList(j).Height = (kartaH(j)) * skalaY

                    ' Indices 0 to 29 (Stella through the third Bumerang) keep their position
                    ' under lupka and only change size; the rest move as well, as does every
                    ' control when lupka is off.
                    If j > 29 Or lupka = False Then
                        itemList(j).Left = (kartaL(j)) * skalaX
                        itemList(j).Top = (kartaT(j)) * skalaY

                        If j > 90 Then
                            ' Font size follows skalaY only; for example, a saved 9 point label at
                            ' skalaY 1.5 becomes 13.5.
                            itemList(j).Font = New Font(itemList(j).Font.Name, kartaF(j) * skalaY, itemList(j).Font.Style, itemList(j).Font.Unit)
                        End If

                    End If

                    If lupka Then itemList(j).Refresh()

                Next

                ' The form is matched to the main window again, with the same 10 and 33 pixel
                ' margins as Activated.
                Me.Width = frmAstrolog.Width - 10
                Me.Height = frmAstrolog.Height - 33

                ' The sky comes back only when the grey choice is not selected, the form is at or
                ' above design size in both directions, and VisibleChanged has not set wejscie.
                If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1.0 And skalaY = 1.0) Or (skalaX > 1.0 And skalaY > 1.0)) And wejscie = False Then
                    Me.BackgroundImage = My.Resources.niebo0

                End If

                ' Only then is the change marked done; if either scale is below 1, skalaFormy
                ' keeps the old mode and the next Resize retries the relayout.
                If (skalaX = 1.0 And skalaY = 1.0) Or (skalaX > 1.0 And skalaY > 1.0) Then
                    zmianaRozmiaru = False
                    skalaFormy = lupka
                End If
            End If
        End If
    End Sub

    Private Sub frmSymbolFigury_VisibleChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.VisibleChanged

        If Me.Visible = True And forma = "SymbolF" Then

            ' Becoming visible while this form is current restores the sky unless the grey choice
            ' is selected, and re-enables background restoring in Resize.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo0
            wejscie = False

        ElseIf lupka = True And forma <> "SymbolF" And Me.Visible = False Then

            ' Hidden in lupka mode while another form is current: the image is dropped and wejscie
            ' is set, so Resize will not restore it until this form shows again.
            Me.BackgroundImage = Nothing
            wejscie = True

        End If

    End Sub

    Private Sub frmSymbolFigury_Deactivate(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Deactivate
        ' Records the applied mode, so a later Resize relays out only if lupka has changed since.
        skalaFormy = lupka
    End Sub
End Class
