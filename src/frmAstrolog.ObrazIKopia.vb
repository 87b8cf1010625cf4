' Handles the main form's menu commands. It saves the drawn chart as a bitmap or PNG, or prints it
' through a PDF printer. It opens numbered copies of the current view in separate windows, steps
' back through eclipse phases or solar returns, returns to earlier screens, resizes the drawing
' area for aspects and switches to city selection. All handlers work through shared form-level
' state such as horoskop, odkryj, lw, gFlag and wloz, which they set before calling frm1.Refresh
' or showing another form. The output handler forces black ink and clears the print flags, then
' restores the ink and lupka when it finishes.
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form

#Region "MenuAstrolog1"
    Private Sub mnuObraz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuObraz.Click
        Dim lupkazak As Boolean = lupka
        Dim atramentSzczegol As Color = atrament
        Dim ltr As Short, yzac As Integer
        Dim drukarka As String = frm1.PrintDocument1.PrinterSettings.PrinterName
        Dim drukarz As String
        Dim kropka As String = Nothing
        atrament = Color.Black : drukuj = False : pdf = False : drukujPoziom = False
        ' When frm1 is hidden, no printer is involved: the decorated form image is captured and
        ' saved straight to a file.
        If Not frm1.Visible Then
            frm1.SaveFileDialog1.Filter = "mapa bitowa (*.bmp)|*.bmp|(*.png)|*.png"
            frm1.SaveFileDialog1.InitialDirectory = Application.StartupPath + "\Obrazy\"
            frm1.SaveFileDialog1.FileName = "Obraz"
            If frm1.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Dim Obraz As Bitmap = GetDecoratedFormImage()
                ' The format is chosen from the last three characters of the file name.
                ' "Obraz.bmp" is saved as BMP, while "Obraz.png" or any other ending is saved as
                ' PNG.
                If Microsoft.VisualBasic.Right(frm1.SaveFileDialog1.FileName, 3) = "bmp" Then
                    Obraz.Save(frm1.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                Else
                    Obraz.Save(frm1.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                End If
                Obraz.Dispose()
            End If
        Else
            ' The loop slides a three-character window over the current printer name and compares
            ' it without regard to case. For a four-letter name such as "XPDF", ltr runs from 1 to
            ' 2 and matches at position 2. Names shorter than three characters are never matched.
            For ltr = 1 To Len(drukarka) - 2
                kropka = Mid(drukarka, ltr, 3)
                If LCase(kropka) = "pdf" Then pdf = True : Exit For
            Next ltr
            ' Only the first installed printer whose name contains "pdf" is taken. It is used for
            ' this output whether or not the user answers Yes; Yes only makes it the system
            ' default as well.
            If Not pdf Then        'poszukiwanie drukarki pdf
                For Each drukarz In Printing.PrinterSettings.InstalledPrinters
                    For ltr = 1 To Len(drukarz) - 2
                        kropka = Mid(drukarz, ltr, 3)
                        If LCase(kropka) = "pdf" Then
                            yzac = MsgBox("Znaleziono drukarkę PDF, czy chcesz ustawić ją jako domyślną aby zapisywać obrazy horoskopów w lepszym jakościowo formacie pdf ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana drukarki PDF na domyślną")
                            If yzac = MsgBoxResult.Yes Then SetDefaultPrinter(drukarz)
                            drukarka = drukarz : pdf = True : Exit For
                        End If
                    Next ltr
                    If pdf Then Exit For
                Next drukarz
            End If
            ' With zapisPDF set, the page is printed straight to the path that sciezkaPDF leaves
            ' in sciezynka. Otherwise the PDF printer is driven through the print dialog's
            ' settings.
            If pdf And zapisPDF Then    'wydruk do pliku pdf
                Call sciezkaPDF()
                With frm1.PrintDocument1
                    ' Landscape is used only when okresowe is "t" and grafik is True. The
                    ' comparison binds before And, so this is (okresowe = "t") And grafik.
                    .PrinterSettings.DefaultPageSettings.Landscape = okresowe = "t" And grafik
                    .PrinterSettings.PrinterName = drukarka
                    .PrinterSettings.PrintToFile = True : .PrinterSettings.PrintFileName = sciezynka : .Print()
                    MsgBox("Wykreślony obraz zapisano w pliku " + sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF")
                End With
            ElseIf pdf Then
                frm1.SaveFileDialog1.InitialDirectory = Application.StartupPath + "\Obrazy_pdf\"
                frm1.SaveFileDialog1.Filter = "plik pdf (*.pdf)|*.pdf"
                frm1.SaveFileDialog1.FileName = "Obraz"
                With frm1.PrintDocument1
                    ' StandardPrintController prints without the progress window. The PrintDialog1
                    ' settings replace the document's settings, and the PDF printer name and
                    ' orientation are then written over them.
                    .PrintController = New System.Drawing.Printing.StandardPrintController()
                    .PrinterSettings = frm1.PrintDialog1.PrinterSettings
                    .PrinterSettings.PrinterName = drukarka
                    .PrinterSettings.DefaultPageSettings.Landscape = okresowe = "t" And grafik
                    .PrinterSettings.PrintFileName = Application.StartupPath + "\Obrazy_pdf\Obraz"
                    .Print()
                End With
            Else
                ' With no PDF printer installed, this falls back to the bitmap save dialog, which
                ' here offers only the BMP filter.
                MsgBox("Nie znaleziono drukarki do PDF. Horoskop zostanie zapisany jako mapa bitowa" + vbCrLf + "Aby skorzystać z lepszej jakości obrazu zainstaluj drukarkę do PDF ", MsgBoxStyle.Exclamation, "Wybór jakości wydruku")
                nazwaPliku = "Obraz"
                frm1.SaveFileDialog1.Filter = "mapa bitowa (*.bmp)|*.bmp"
                frm1.SaveFileDialog1.InitialDirectory = Application.StartupPath + "\Obrazy"
                frm1.SaveFileDialog1.FileName = nazwaPliku
                If frm1.SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim Obraz As Bitmap = GetDecoratedFormImage()
                    If Microsoft.VisualBasic.Right(frm1.SaveFileDialog1.FileName, 3) = "bmp" Then
                        Obraz.Save(frm1.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                    Else
                        Obraz.Save(frm1.SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Png)
                    End If
                End If
            End If
        End If
        drukuj = False : drukujPoziom = False : pdf = False : atrament = atramentSzczegol : lupka = lupkazak
    End Sub
    Private Sub mnuKopia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuKopia.Click
        ' kopia counts the copy windows opened. At 254 a click is still allowed and raises it to
        ' 255, so the next click reaches the limit branch.
        If kopia < 255 Then
            If lupka Then
                ' While lupka is on, no copy is made and the menu item is disabled.
                mnuKopia.Enabled = False : Exit Sub
            Else
                Cursor = Cursors.WaitCursor
                kopia += 1 : blokResize = True
                ' The type of window depends on the view: an eclipse form, a calendar form, an
                ' aspect table when okresowe is "t" without graphics, and frmMala for everything
                ' else. Each branch sets kopiuj before showing the form.
                If horoskop = "zacma" And odkryj = horoskop Then
                    kopiuj = True : y = yp
                    Dim zacmik As New frmZacmienia()
                    zacmik.ControlBox = True : zacmik.MaximizeBox = False : zacmik.Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico") : zacmik.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
                    ' The caption gets the copy number as a prefix; the third copy reads "3   "
                    ' followed by this form's caption.
                    zacmik.Text = kopia & "   " & Text
                    zacmik.Show()
                    ' Clearing MdiParent after Show leaves the copy as a free top-level window.
                    zacmik.MdiParent = Nothing
                ElseIf Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Then
                    y = yp : m = mp : d = 1 : kopiuj = True : Dim czytuj As New frmKalendarz()
                    czytuj.ControlBox = True : czytuj.MaximizeBox = False : czytuj.Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico") : czytuj.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
                    czytuj.Text = kopia & "   " & Text
                    czytuj.Show()
                    czytuj.MdiParent = Nothing
                ElseIf okresowe = "t" And Not grafik Then
                    ' The aspect-table copy starts from the saved date dp/mp/yp, with g and f set
                    ' to 0 and sc set to "0".
                    d = dp : m = mp : y = yp : m = mp : d = dp : g = 0 : f = 0 : sc = "0" : kopiuj = True
                    wiersznum = 0 : Dim kolejna As New FrmAspektyK()
                    kolejna.ControlBox = True : kolejna.MaximizeBox = False : kolejna.Icon = New System.Drawing.Icon(Application.StartupPath + "\Astrolog.ico")
                    kolejna.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
                    kolejna.Text = kopia & "   " & Text
                    kolejna.Show() : kolejna.MdiParent = Nothing
                Else
                    Dim kolejna As New frmMala()
                    kopiuj = True
                    kolejna.Text = kopia & "   " & Text
                    kolejna.Show()
                End If
                Cursor = Cursors.Default
            End If
        Else
            mnuKopia.Enabled = False
            MsgBox("Można wykonać maksymalnie 255 kopii ekranu", 48, "Kopia ekranu")
        End If
        blokResize = False
    End Sub
#End Region
#Region "MenuAstrolog2"
    Private Sub mnuPoprzedni_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPoprzedni.Click
        gFlag = 3 : wloz = True
        ' And binds tighter than Or, so this branch runs for "solariusz" in any lw mode, and for
        ' "doradixu" only when lw is "t".
        If horoskop = "solariusz" Or lw = "t" And horoskop = "doradixu" Then
            ebad = -1
            If lw = "s" Or lw = "t" And horoskop = "doradixu" And bw = "1" Then
                ' The year moves back by one only in these modes; solar("") then recomputes with
                ' zmiana set to "h".
                y += ebad
            End If : zmiana = "h"
            Call solar("")
            frm1.Refresh()
        ElseIf horoskop = "zacma" Or horoskop = "tranefem" And odkryj = "zacma" Then
            ' lfazy indexes the columns of zac. At 1 nothing happens; otherwise the previous
            ' column supplies jd from row 1, g from row 2, f from row 3 and skd from row 5.
            If lfazy > 1 Then
                lfazy = lfazy - 1 : lfazyold = lfazy
                jd = zac(1, lfazy)
                If unic = 1 Then Call dete()
                Call datakal(1)
                g = zac(2, lfazy) : f = zac(3, lfazy) : skd = zac(5, lfazy) : ezac = 1
                sc = "0" : zmiana = "u"
                Call SprawdzStrefe(2)
                If horoskop = "tranefem" Then
                    ' In "tranefem" the stepped date and time are also copied to the po fields.
                    ' Seconds are carried over only when liczSekundy is True and are zeroed
                    ' otherwise.
                    ypo = y : mpo = m : dpo = d : gpo = g : fpo = f
                    If liczSekundy Then
                        skdpo = skd
                    Else
                        skdpo = 0
                    End If
                    scpo = sc : unicpo = unic
                End If
                frm1.Refresh()
            End If
        End If
    End Sub
    Private Sub mnuPowrot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuPowrot.Click
        If horoskop = "zacma" Or horoskop = "tranefem" Then
            Dim bylaZacma As Boolean = horoskop = "zacma"
            ' Both eclipse modes reset to the eclipse view at 1 January of yp. Only a "zacma" view
            ' goes back to the eclipse form; "tranefem" is simply redrawn.
            zacmik = False : blokTab = False : lw = "f" : aw = zw : odkryj = "zacma" : horoskop = odkryj : y = yp : m = 1 : d = 1 : sc = "0"
            If bylaZacma Then menuHide() : frm1.Hide() : Me.Hide() : wpiszTytuł() : wyrazOpa = "start" : frmZacmienia.Show() : Me.Show() Else wloz = True : wpiszTytuł() : frm1.Refresh()
        ElseIf horoskop = "tranzyty" And odkryj = "figtra" Then
            ' Going back from transit figures lowers lu by 12 and redraws with gFlag set to 2.
            lu -= 12 : gFlag = 2 : wloz = True : frm1.Refresh()
        Else
            menuShow()
        End If
    End Sub
    Private Sub mnuZegAsp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZegAsp.Click
        ' The menu text decides the mode: "Pokaż aspekty" turns the aspect view on. In that view
        ' the form is wide (1280×600) when orient is set and nothing is printing, and tall
        ' (800×1000) otherwise. The form is always 10 pixels wider and 60 taller than frm1.
        zegasp = (mnuZegAsp.Text = "Pokaż aspekty")
        If zegasp Then
            If orient And Not drukuj Then
                frm1.Height = 540 : Me.Height = 600 : frm1.Width = 1270 : Me.Width = 1280
            Else
                frm1.Height = 940 : Me.Height = 1000 : frm1.Width = 790 : Me.Width = 800
            End If
        Else
            frm1.Height = 540 : Me.Height = 600 : frm1.Width = 790 : Me.Width = 800
        End If
        ' The form is centred in pixX by pixY and raised 20 pixels. For example, with pixX 1920,
        ' pixY 1080 and an 800×600 form, Left is 560 and Top is 220.
        Me.Left = (pixX - Me.Width) / 2 : Me.Top = (pixY - Me.Height) / 2 - 20 : wloz = True : frm1.Refresh()
    End Sub
    Private Sub mnuZmianaMiasta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuZmianaMiasta.Click
        ' Only the two clock modes set a new title; any other mode keeps the previous tytuł.
        If horoskop = "tranzegar" Then
            tytuł = "Z E G A R   T R A N Z Y T O W Y   -   Z M I A N A   M I E J S C O W O Ś C I"
        ElseIf horoskop = "zegar" Then
            tytuł = "Z E G A R   A S T R O L O G I C Z N Y   -   Z M I A N A   M I E J S C O W O Ś C I"
        End If
        Me.Text = "ASTROLOG 4.2 DEMO     " + tytuł
        ' The menu, frm1 and this form are hidden before frmMiasta is shown, and this form is
        ' shown again afterwards.
        menuForm.Hide() : frm1.Hide() : Me.Hide() : frmMiasta.Show() : Me.Show()
    End Sub
#End Region
#Region "MenuForm"
    Private Sub menuForm_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles menuForm.ItemClicked
        ' Any menu item click sets gFlag to 1, except while odkryj is "figury".
        If odkryj <> "figury" Then gFlag = 1
    End Sub
#End Region
#Region "Obraz"
    Private Sub frmAstrolog_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Me.Opacity = 1 Then
            ' sprawdz makes porownaj run only on the first mouse move after the form becomes fully
            ' opaque. Both menus are re-enabled on every such move.
            If Not sprawdz Then
                Call porownaj() : sprawdz = True
            End If : menuAstrolog1.Enabled = True : menuAstrolog2.Enabled = True
        End If
    End Sub
    Private Sub frmAstrolog_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
        ' When the form is moved while showing the menu and lw is unset, the menus and Panel1 are
        ' made visible again.
        If horoskop = "menu" And lw = Nothing Then
            menuAstrolog1.Visible = True : menuAstrolog2.Visible = True : Panel1.Visible = True
        End If
    End Sub
#End Region
End Class
