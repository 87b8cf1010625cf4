' Lays out frmDane to fill the main frmAstrolog window. In magnified mode (Deklar.lupka) it scales
' every control from design values stored in the kartaL, kartaT, kartaW, kartaH and kartaF tables.
' The form's Resize handler computes the scale factors in Deklar and places the top-level
' controls. Resizing a frame raises that frame's own Resize handler, which places its child
' controls from later slots of the same tables. skalaFormy remembers the lupka state last fully
' applied, and wejscie, set when the form is hidden, keeps the sky background from being restored.
Partial Class frmDane
    Inherits System.Windows.Forms.Form

    'declare rozmiaru

    Private Sub frmDane_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        Dim a() As Control
        Dim b As Short
        ' Element b of this array is laid out from slot b of the karta tables, so the order must
        ' match slots 0 to 21.
        a = {txtPamiecA, txtPamiecB, txtPamiecC, cboOsoby, cboBiezacaPamiec, fraDaneOsob, fraDaneMiast, cboMiasta, cboTown, cboTowns, fraPamiec, lblSpis, cboSpisy,
         cmdWykreslHoroskop, cmdNowaOsoba, cmdZapiszOsobe, cmdUsunOsobe, cmdNoweMiasto, cmdZapiszMiasto, cmdUsunMiasto, cmdWyjscie, fraMiasto}

        Deklar.forma = "Dane"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33

        If Deklar.lupka Then
            ' The design size is 990 by 667. For example, frmAstrolog at 1495 by 900 gives Width
            ' 1485 and Height 867, so skalaX is 1.5, skalaY is 1.3 and skalaF is 1.3, the smaller
            ' of the two, so text fits both ways.
            Deklar.skalaX = Me.Width / 990
            Deklar.skalaY = Me.Height / 667
            If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX
        Else 'kontrolki bez zmian
            Deklar.skalaX = 1
            Deklar.skalaY = 1
            Deklar.skalaF = 1
        End If

        ' With blokuj set in magnified mode, the main window goes transparent, its Timer1 starts
        ' and wczytajDaneLocal runs; all the per-control layout loops are skipped while blokuj
        ' holds.
        If blokuj And Deklar.lupka Then
            Deklar.wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajDaneLocal()
        End If

        ' zmianaRozmiaru is True when the lupka state differs from the one last applied and stored
        ' in skalaFormy.
        Deklar.zmianaRozmiaru = CBool((Deklar.lupka <> skalaFormy))

        ' At exactly design size just after a state change, only the background is cleared, and
        ' skalaFormy stays unchanged.
        If Deklar.skalaX = 1 And Deklar.skalaY = 1 And Deklar.lupka And Deklar.zmianaRozmiaru Then 'kontrolki bez zmian
            Me.BackgroundImage = Nothing
            Exit Sub
        End If

        ' A zero scale would shrink every control to nothing, so layout stops.
        If Deklar.skalaX = 0 Or Deklar.skalaY = 0 Then Exit Sub
        'Obsługa głównych elementów okna
        If skalaFormy = Deklar.lupka And Not Deklar.zmianaRozmiaru Then Exit Sub

        If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And Deklar.zmianaRozmiaru Then Me.BackgroundImage = Nothing

        ' Each size is the design value times the scale; for example, kartaL 100 with skalaX 1.5
        ' gives Left 150. Changing a frame's size here triggers that frame's own Resize handler.
        If Not blokuj Then
            For b = 0 To 21
                a(b).Left = kartaL(b) * Deklar.skalaX
                a(b).Top = kartaT(b) * Deklar.skalaY
                a(b).Width = kartaW(b) * Deklar.skalaX
                a(b).Height = kartaH(b) * Deklar.skalaY
                a(b).Font = New Font(a(b).Font.Name, kartaF(b) * Deklar.skalaF, a(b).Font.Style, a(b).Font.Unit)
            Next b
        End If
        ' The sky image returns only at design size or when both scales exceed 1, never in the
        ' 64,64,64 grey scheme, and not while wejscie marks the form as hidden.
        If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) And
                (Deklar.skalaX = 1 And Deklar.skalaY = 1 Or Deklar.skalaX > 1 And Deklar.skalaY > 1) And Not wejscie Then _
            Me.BackgroundImage = My.Resources.niebo0
        ' Only these cases count as applied, and storing lupka in skalaFormy makes an identical
        ' later resize exit early. If either scale is below 1, skalaFormy is left unchanged, so
        ' later resizes keep laying out.
        If Deklar.skalaX = 1 And Deklar.skalaY = 1 Or Deklar.skalaX > 1 And Deklar.skalaY > 1 Then
            Deklar.zmianaRozmiaru = False
            skalaFormy = Deklar.lupka
        End If

    End Sub

    Private Sub cboDomy_MouseEnter(sender As Object, e As System.EventArgs) Handles cboDomy.MouseEnter
        Deklar.ToolTip = True
    End Sub

    Private Sub cboDomy_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles cboDomy.MouseMove

        ' The flag is raised on entry and cleared after the first move, so SetToolTip runs once
        ' each time the pointer enters.
        If Deklar.ToolTip Then
            ToolTip1.SetToolTip(cboDomy, "system domów z ustawień menu dla nowych danych" & vbCrLf &
                            "lub zapisany w danych horoskopowych ze spisu" & vbCrLf &
                            "tu można go zmienić dla konkretnego horoskopu")

        End If
        Deklar.ToolTip = False

    End Sub

    ''' <summary>
    ''' Keeps the chosen house system text in Deklar.sd and returns focus to the Data control.
    ''' </summary>
    Private Sub cboDomy_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboDomy.SelectedIndexChanged

        Deklar.sd = cboDomy.Text
        Data.Focus()

    End Sub

    Private Sub fraDaneOsob_Resize(sender As Object, e As System.EventArgs) Handles fraDaneOsob.Resize
        Dim a() As Control
        Dim b As Short

        ' These 19 controls use slots 22 to 40 of the karta tables, in this order.
        a = {lblKomentarz, txtKomentarz, lblImie, chkZostaw, txtImie, lblNazwisko, txtNazwisko, lblPlec, txtPlec, lblDomy, cboDomy, lblData, cmdCzasZegarowy,
             Data, lblDzienTyg, DzienTygodnia, lblCzas, cmdCzasNieokreślony, Czas}

        If Not blokuj Then
            For b = 0 To 18
                a(b).Left = kartaL(b + 22) * Deklar.skalaX
                a(b).Top = kartaT(b + 22) * Deklar.skalaY
                a(b).Width = kartaW(b + 22) * Deklar.skalaX
                a(b).Height = kartaH(b + 22) * Deklar.skalaY
                a(b).Font = New Font(a(b).Font.Name, kartaF(b + 22) * Deklar.skalaF, a(b).Font.Style, a(b).Font.Unit)
            Next b
            ' In magnified mode the comment box sits 2 scaled pixels above its table position.
            If Deklar.lupka Then txtKomentarz.Top = kartaT(23) * Deklar.skalaY - 2 * Deklar.skalaY
            ' CShort(True) is -1, so with liczSekundy set, Czas is 88 + 30 = 118 design pixels
            ' wide, otherwise 88, before scaling.
            Czas.Width = (88 - 30 * CShort(Deklar.liczSekundy)) * Deklar.skalaX
            ' Both buttons take the height of the field they sit beside.
            cmdCzasZegarowy.Height = Data.Height
            cmdCzasNieokreślony.Height = Czas.Height
        End If

    End Sub

    Private Sub fraMiasto_Resize(sender As Object, e As System.EventArgs) Handles fraMiasto.Resize
        Dim a() As Control
        ' These use slots 80 and 81; fonts here and in the next two frame handlers follow skalaY
        ' rather than skalaF.
        a = {optPolskie, optZagraniczne}
        Dim b As Short

        If Not blokuj Then
            For b = 0 To 1
                a(b).Left = kartaL(b + 80) * Deklar.skalaX
                a(b).Top = kartaT(b + 80) * Deklar.skalaY
                a(b).Width = kartaW(b + 80) * Deklar.skalaX
                a(b).Height = kartaH(b + 80) * Deklar.skalaY
                a(b).Font = New Font(a(b).Font.Name, kartaF(b + 80) * Deklar.skalaY, a(b).Font.Style, a(b).Font.Unit)
            Next b
        End If

    End Sub

    Private Sub fraPamiec_Resize(sender As Object, e As System.EventArgs) Handles fraPamiec.Resize
        Dim a() As Control
        Dim b As Short
        ' These eight controls use slots 72 to 79.
        a = {lblPamiec, optPamiecA, optPamiecB, optPamiecC, cmdZamien12, cmdZamien23, cmdZamien31, cmdWprowadzDane}

        If Not blokuj Then
            For b = 0 To 7
                a(b).Left = kartaL(b + 72) * Deklar.skalaX
                a(b).Top = kartaT(b + 72) * Deklar.skalaY
                a(b).Width = kartaW(b + 72) * Deklar.skalaX
                a(b).Height = kartaH(b + 72) * Deklar.skalaY
                a(b).Font = New Font(a(b).Font.Name, kartaF(b + 72) * Deklar.skalaY, a(b).Font.Style, a(b).Font.Unit)
            Next b
        End If

    End Sub
    Private Sub fraDaneMiast_Resize(sender As Object, e As System.EventArgs) Handles fraDaneMiast.Resize
        Dim a() As Control
        Dim b As Short
        ' These 31 controls use slots 41 to 71.
        a = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien,
             txtDlugMinuty, lblSepDlugMinuty, txtWE, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS,
             lblStrefa, chkGMT, txtStrefa, txtCzasStrefowy, lblStrefy, cmdStrefyTowns0, cmdStrefyTowns1, cmdStrefyTowns2, cmdStrefyTowns3,
             cmdStrefyTowns4, cmdStrefyTowns5, txtStrefyTowns1, txtStrefyTowns2, txtStrefyTowns3, txtStrefyTowns4, txtStrefyTowns5}

        If Not blokuj Then
            For b = 0 To 30
                a(b).Left = kartaL(b + 41) * Deklar.skalaX
                a(b).Top = kartaT(b + 41) * Deklar.skalaY
                a(b).Width = kartaW(b + 41) * Deklar.skalaX
                a(b).Height = kartaH(b + 41) * Deklar.skalaY
                a(b).Font = New Font(a(b).Font.Name, kartaF(b + 41) * Deklar.skalaY, a(b).Font.Style, a(b).Font.Unit)
            Next b
            ' The zone, E/W and N/S fields take the height of their neighbouring fields after
            ' scaling.
            txtCzasStrefowy.Height = txtStrefa.Height
            txtWE.Height = txtDlugStopien.Height
            txtNS.Height = txtSzerStopien.Height
        End If

    End Sub

    Private Sub frmDane_VisibleChanged(sender As Object, e As System.EventArgs) Handles Me.VisibleChanged

        ' Showing this form restores the sky background, except in the grey scheme. Hiding it in
        ' magnified mode while another form is active drops the background and sets wejscie.
        If Me.Visible And Deklar.forma = "Dane" Then
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo0
            wejscie = False
        ElseIf Deklar.lupka And Deklar.forma <> "Dane" And Not Me.Visible Then
            Me.BackgroundImage = Nothing
            ' While wejscie is True, frmDane_Resize does not restore the sky image; it is reset
            ' when the form is shown again.
            wejscie = True
        End If

    End Sub

End Class
