' Handles the main form's close confirmation, its startup, the menu commands that switch between
' chart views, and printing. Menu handlers talk to the rest of the program through shared fields
' such as horoskop, odkryj, gFlag and wloz, then call frm1.Refresh so frm1 redraws with the new
' settings. The print handlers save lupka and atrament and force black ink. They print through
' either frm1's or frmDruk's PrintDocument, depending on whether frm1 is visible, and then restore
' the saved values. On load the form starts fully transparent and Timer1 is started.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

    Private Sub frmAstrolog_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' The question is skipped, and the form closes at once, when wyraz1 is "close" or "błąd",
        ' when wyrazOpa is "meta", "formularz" or "stylXP", or when menuAstrolog2 is disabled.
        If wyraz1 <> "close" And wyrazOpa <> "meta" And wyrazOpa <> "formularz" And wyrazOpa <> "stylXP" _
           And menuAstrolog2.Enabled = True And wyraz1 <> "błąd" Then
            Dim result As Integer = MsgBox("Czy na pewno chcesz zamknąć program ?" & vbCrLf _
            & "W celu zamknięcia programu używaj opcji menu Koniec", _
             MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Zamknięcie programu Astrolog")
            If result = MsgBoxResult.No Then
                ' Answering No cancels the close; answering Yes leaves e.Cancel false, so closing
                ' goes on.
                e.Cancel = True
            End If
        End If

    End Sub

    Private Sub Astrolog_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form starts at Opacity 0 with wyrazOpa set to "start", and its starting position is
        ' kept in MeX/MeY; Timer1 is enabled only after all these fields are set.
        ctr = 0
        horoskop = "menu"
        MeX = Me.Left
        MeY = Me.Top
        Opacity = 0
        wyrazOpa = "start"

        Timer1.Enabled = True
    End Sub
    Private Sub mnuHoroskopy_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuRadix.MouseLeave
        ' Paired with the MouseMove handler below: the item turns black while the pointer is over
        ' it and goes back to gold when the pointer leaves.
        mnuRadix.ForeColor = Color.Gold
    End Sub
    Private Sub mnuHoroskopy_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuRadix.MouseMove
        mnuRadix.ForeColor = Color.Black
    End Sub

    Private Sub mnuMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuMenu.Click

        ' Returns to the main menu: this form and frm1 go away, gFlag is reset to 0, and only the
        ' secondary form that belongs to the current mode is closed before wczytajMenu(1) runs.
        Me.Hide()
        frm1.Close()
        gFlag = 0
        If frmEdytor.Visible = True Then frmEdytor.Close()
        ' okresowe is tested before horoskop, so periodic mode wins even if horoskop is "zacma" or
        ' "kalendarz"; in the default case frmDane is only hidden, not closed.
        If okresowe = "t" Then
            FrmAspektyK.Close()
            grafik = False
        ElseIf horoskop = "zacma" Then
            zacmik = False
            frmZacmienia.Close()
        ElseIf horoskop = "kalendarz" Then
            frmKalendarz.Close()
        Else
            frmDane.Hide()
        End If
        wczytajMenu(1)
    End Sub

    Private Sub mnuNastepny_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNastepny.Click

        gFlag = 3
        ' Because And binds tighter than Or, the inner test reads lw = "s" Or ((lw = "t" And
        ' horoskop = "doradixu") And bw = "1"); so with lw = "s", y grows by ebad (1) whatever bw
        ' holds.
        If horoskop = "solariusz" Or (lw = "t" And horoskop = "doradixu") Then
            ebad = 1
            If lw = "s" Or (lw = "t" And horoskop = "doradixu") And bw = "1" Then
                y = y + ebad
            End If
            zmiana = "h"
            solar("")
            wloz = True
            frm1.Refresh()
        ElseIf (horoskop = "zacma") Or (horoskop = "tranefem" And odkryj = "zacma") Then
            ' Moves forward only while lfazy < lpzac; for example, with lpzac = 5 and lfazy
            ' already 5, the click does nothing and no redraw happens.
            If lfazy < lpzac Then
                lfazy = lfazy + 1
                lfazyold = lfazy
                ' Column lfazy of zac supplies the new values: row 1 goes to jd, and rows 2, 3 and
                ' 5 go to g, f and skd.
                jd = zac(1, lfazy)
                If unic = 1 Then dete()
                datakal(1)

                'poprawiłem int na cint
                g = CInt(zac(2, lfazy))
                f = CInt(zac(3, lfazy))
                skd = CInt(zac(5, lfazy))

                ezac = 1 : sc = "0" : zmiana = "u"
                SprawdzStrefe(2)
                ' In "tranefem" mode the newly set date and time are also copied into the *po
                ' fields; skdpo takes skd only when liczSekundy is set, otherwise 0.
                If horoskop = "tranefem" Then
                    ypo = y : mpo = m : dpo = d
                    gpo = g : fpo = f : If liczSekundy Then skdpo = skd Else skdpo = 0
                    scpo = sc : unicpo = unic
                End If
                wloz = True : frm1.Refresh()
            End If
        End If
    End Sub

    Private Sub mnuNowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuNowy.Click

        ' Both frm1 and this form are hidden while input is gathered; each branch shows the proper
        ' input form, and the last line shows this form again.
        frm1.Hide() : Me.Hide()
        If frmEdytor.Visible = True Then frmEdytor.Close()
        If okresowe = "t" Then
            ' When grafik is set, the whole 4 × 154 gf table is zeroed; otherwise, if a file
            ' number is held, it is closed and FileNum is set to 0 so it is not closed twice.
            If grafik Then
                Dim i, j As Integer
                For i = 0 To 3
                    For j = 0 To 153
                        gf(i, j) = 0
                    Next
                Next
            ElseIf opistran And ezak And Deklar.FileNum > 0 Then
                Dim T(0) As Integer : T(0) = Deklar.FileNum
                FileClose(T)
                Deklar.FileNum = 0
            End If
            partra = ""
            FrmAspektyK.Close() : menuHide()
            frmDane.Show()
        ElseIf horoskop = "zacma" Then
            zacmik = False
            frmZacmienia.Close()
            odkryj = horoskop
            frmMiastaMR.Show() : wpiszPodtytuł() : Me.Show()
            ' The early Return keeps odkryj = "zacma", which the shared ending below would
            ' otherwise clear to "".
            Return
        ElseIf horoskop = "kalendarz" Then
            frmKalendarz.Close()
            frmMiastaMR.Show()
        Else
            frmDane.Show()
        End If
        odkryj = "" : wpiszPodtytuł() : Me.Show()

    End Sub

    Private Sub mnuKontynuacja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKontynuacja.Click

        wloz = True : gFlag = gFlag + 1
        If horoskop = "tranzyty" Then
            ' The two Ifs run in order, so a click made while odkryj is "figury" both renames it
            ' to "figtra" and adds 12 to lu.
            If odkryj = "figury" Then odkryj = "figtra"
            If odkryj = "figtra" Then lu = lu + 12
        ElseIf Strings.Left(horoskop, 9) = "kalendarz" Then
            m = mp : y = yp
            m = m + 1 : badm()
            frmKalendarz.ObliczKalendarz()
        ElseIf horoskop = "tranzGraf" Then
            odkryj = ""
            ' CShort(True) is -1, so ld flips: 1 gives 1 + (-1) = 0, and 0 (or any other value)
            ' gives 1.
            ld = 1 + CShort(ld = 1)
            ' mtd follows ld: ld = 0 gives 7 - 6 = 1, and ld = 1 gives 7.
            mtd = 7 + 6 * CShort(ld = 0)
            m = mtd : d = 1
            ' Subtracting CShort(m = 1), which is -1 in January, raises ytd by one; for example,
            ' ytd = N with ld going to 0 gives m = 1 and y = N + 1, while July keeps N.
            g = 0 : f = 0 : ytd = ytd - CShort(m = 1) : y = ytd
            partra = "graf0"
        End If
        wloz = True : frm1.Refresh()

    End Sub
    Private Sub mnuDyspozytorzy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDyspozytorzy.Click

        ToolTip = False : odkryj = "dyspozytorzy"
        ' derel goes from 1 to 3 only when aw is "l"; other values of derel are left alone.
        gFlag = 1 : If aw = "l" And derel = 1 Then derel = derel + 2
        wloz = True : wpiszTytuł()
        frm1.Refresh()

    End Sub
    Private Sub mnuSabianskie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSabianskie.Click

        ' With lw = "#", both this item and mnuDyspozytorzy become visible before the view
        ' switches.
        If lw = "#" Then
            mnuDyspozytorzy.Visible = True
            mnuSabianskie.Visible = True
        End If
        ToolTip = False : odkryj = "sabiany"
        If aw = "l" And derel = 1 Then derel = derel + 2
        wloz = True : wpiszTytuł()
        frm1.Refresh()

    End Sub
    Private Sub mnuHoroskop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHoroskop.Click
        ' to się wykonuje po kliknięciu poz. Horoskop Radix

        If lw = "t" Then
            mnuFigury.Visible = True
            mnuSabianskie.Visible = True
            ' Interpretation is offered only when opistran is set and nieradixA is exactly
            ' "Radix".
            mnuInterpretuj.Visible = (opistran And nieradixA = "Radix")
        End If
        ' Coming back from an eclipse view rebuilds the chart from column lfazy of zac (rows 1 to
        ' 5 go to jde, g, f, lk and skd); when lw was "t", aw takes zw before lw is forced to "f".
        If odkryj = "zacma" Then
            blokspis = False
            If lw = "t" Then aw = zw
            lw = "f"
            horoskop = "zacma" : nieradix = ""
            jde = zac(1, lfazy) : datakal(0)
            g = CInt(zac(2, lfazy))
            f = CInt(zac(3, lfazy))
            skd = CInt(zac(5, lfazy))
            lk = CShort(zac(4, lfazy))
            ezac = 1 : typ = 1 : odkryj = ""
            sc = "0" : zmiana = "u"
            tetka = tetkatra
            ojciec = "miastaMR"
            SprawdzStrefe(2)
            wloz = True : wpiszTytuł()
            frm1.Refresh()
        ElseIf horoskop = "doradixu" Then
            blokspis = False : menuHide() : typ = 1
            If lw = "t" Then
                ' In a single-line If, every statement after Then is conditional, so lw and
                ' nieradix both change only when bw = "1"; horoskop then becomes LCase(nieradix),
                ' for example "solariusz".
                If bw = "1" Then lw = "s" : nieradix = "Solariusz"
                horoskop = LCase(nieradix)
                przyciski()
            End If
        ElseIf Strings.Right(horoskop, 6) = "ariusz" Then
            przyciski()
        End If
        AktForm = 1
        If odkryj = "figury" Then
            lf = 0 : gFlag = 4
            If horoskop = "wektor" Then lw = "t"
        End If
        odkryj = ""
        wpiszTytuł()
        wloz = True
        ' For eclipses, frmZacmienia is closed and frm1 is shown between this form's Hide and
        ' Show, which brings this form back after frm1 appears; other modes just redraw frm1.
        If horoskop = "zacma" Then
            frmZacmienia.Close() : menuHide()
            Me.Hide() : frm1.Show() : Me.Show()
        Else
            frm1.Refresh()
        End If

    End Sub

    Private Sub mnuDruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuDruk.Click
        ' to się wykonuje po kliknięciu lewego przycisku z drukarką

        Dim lupa As Boolean = lupka
        ' lupka and atrament are saved here and restored at the end, so printing in black at scale
        ' 1 does not change what the screen uses.
        Dim kolor As Color = atrament
        pdf = False : drukuj = False : drukujPoziom = False : atrament = Color.Black

        If frm1.PrintDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            frm1.PrintDocument1.PrinterSettings = frm1.PrintDialog1.PrinterSettings
            Dim dstDrk As String = frm1.PrintDocument1.PrinterSettings.PrinterName()

            ' Searches every three-letter window of the printer name for "pdf" in any case; a name
            ' shorter than three letters makes the loop run zero times, so pdf stays False.
            For i As Short = 1 To Len(dstDrk) - 2
                wyraz = Mid(dstDrk, i, 3)
                If LCase(wyraz) = "pdf" Then pdf = True : Exit For
            Next

            If pdf And zapisPDF Then
                sciezkaPDF()
            ElseIf pdf And Not zapisPDF Then
                ' Without zapisPDF, a PDF printer gets the Obrazy_pdf folder under the startup
                ' path in sciezynka.
                sciezynka = Application.StartupPath + "\Obrazy_pdf\"
            End If

            If frm1.Visible Then
                ' The single-line If sets lupka to False and all three scales to 1 only when lupka
                ' was set.
                drukuj = True : If lupka Then lupka = False : skalaX = 1% : skalaY = 1% : skalaF = 1%
                With frm1.PrintDocument1()
                    .PrintController = New Printing.StandardPrintController()
                    ' Landscape is used only for periodic charts drawn with grafik; otherwise the
                    ' page is portrait.
                    .PrinterSettings.DefaultPageSettings.Landscape = okresowe = "t" And grafik = True
                    If pdf And zapisPDF Then
                        ' For PDF saving, the output goes to the file named by sciezynka instead
                        ' of going to the printer directly.
                        .PrinterSettings.PrintToFile = True
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        MsgBox("Obraz horoskopu zapisano w pliku " + sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF ")
                    Else
                        .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                        .Print()
                    End If
                End With

            Else
                With frmDruk.PrintDocument1
                    .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                    .PrintController = New Printing.StandardPrintController()
                    .PrinterSettings.DefaultPageSettings.Landscape = False
                    If pdf And zapisPDF Then
                        .PrinterSettings.PrintToFile = True
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        MsgBox("Obraz formularza zapisano w pliku " + sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF ")
                    Else
                        .Print()
                    End If
                End With
                ' When frm1 is hidden, frmDruk's document is printed and frmDruk is closed right
                ' after.
                frmDruk.Close()
            End If
        End If
        ' All print flags are cleared whether or not the dialog was accepted.
        drukuj = False : pdf = False : drukujPoziom = False
        lupka = lupa : atrament = kolor

    End Sub
    Private Sub imgDruk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgDruk.Click
        ' to się wykonuje po kliknięciu prawego przycisku z drukarką

        Dim dstDrk As String = frm1.PrintDocument1.PrinterSettings.PrinterName()
        Dim lupa As Boolean = lupka : Dim kolor As Color = atrament : atrament = Color.Black
        pdf = False : drukuj = False : drukujPoziom = False

        For i As Short = 1 To Len(dstDrk) - 2
            wyraz = Mid(dstDrk, i, 3)
            If LCase(wyraz) = "pdf" Then pdf = True : Exit For
        Next

        ' Only the zapisPDF case calls sciezkaPDF here; no other path is set before printing.
        If pdf And zapisPDF Then sciezkaPDF()

        If frm1.Visible Then
            drukuj = True : If lupka Then lupka = False : skalaX = 1% : skalaY = 1% : skalaF = 1%
            With frm1.PrintDocument1()
                .PrinterSettings.DefaultPageSettings.Landscape = okresowe = "t" And grafik = True
                If pdf And zapisPDF Then
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    MsgBox("Obraz horoskopu zapisano w pliku " + sciezynka, MsgBoxStyle.Information, "Drukarka domyślna " + dstDrk + " - zapis do pliku PDF ")
                Else
                    ' PrinterSettings musi być ostatnie!! inaczej to głupie oprogramowanie
                    ' wybiera domyślną drukarkę:
                    .PrintController = New Printing.StandardPrintController()
                    .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                    .Print()
                End If
            End With

        Else
            With frmDruk.PrintDocument1
                .PrinterSettings.DefaultPageSettings.Landscape = False
                ' PrinterSettings musi być ostatnie!! inaczej to głupie oprogramowanie wybiera domyślną drukarkę:
                .PrintController = New Printing.StandardPrintController()
                If pdf And zapisPDF Then
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    MsgBox("Obraz formularza zapisano w pliku " + sciezynka, MsgBoxStyle.Information, "Drukarka domyślna " + dstDrk + " - zapis do pliku PDF ")
                Else
                    ' In the form branch, the settings come from frmDruk's own PrintDialog1, not
                    ' from frm1's.
                    .PrinterSettings = frmDruk.PrintDialog1.PrinterSettings
                    .Print()
                End If
            End With
            frmDruk.Close()
        End If
        drukuj = False : pdf = False : drukujPoziom = False
        lupka = lupa : atrament = kolor

    End Sub

    Private Sub imgLupa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgLupa.Click

        ' The magnifier is a separate form, frmLupa, shown without a modal wait.
        frmLupa.Show()

    End Sub

End Class
