' Handles the main menu of the chart program: screen resolution reporting, hover colouring of menu
' items, and opening a chart type, interpretation texts, settings or PDF export. Each chart-type
' item fills the shared globals (horoskop, ctr, blokspis and, for some items, lw, aw, typ,
' okresowe, grafik) before it shows the data or city form. The handler then hides this form, calls
' frmMenuHide and writes the subtitle with wpiszPodtytuł. Because Form.Show does not block,
' Me.Show at the end makes the menu visible again straight away. The exit item and the animation
' start are left to the form's timers.
Imports WindowsApplication.Proced
Imports System.Runtime.InteropServices
Partial Public Class frmAstrolog
    Inherits System.Windows.Forms.Form
#Region "COKOLWIEK"
    ''' <summary>
    ''' Shows the current screen resolution and text scale, and suggests a scale for each screen
    ''' orientation; odczytajSkale runs first, before TruepixX, TruepixY, sclX, sclY, pixX and pixY
    ''' are read.
    ''' </summary>
    Private Sub mnuOdczytPixeli_Click_(sender As System.Object, e As System.EventArgs) Handles mnuOdczytPixeli.Click
        odczytajSkale()
        ' The suggested vertical scale is one tenth of the true pixel height, rounded down to a
        ' multiple of 25. For example 2160 gives 216, then Int(8.64) = 8, then 200, so "do 200 %";
        ' 1080 gives 108, then 100, which is not above 100, so "100 %".
        Dim ym As Integer = TruepixY / 10
        ym = Int(ym / 25)
        ym = 25 * ym
        Dim pionm As String
        If ym > 100 Then
            pionm = "do " & ym.ToString & " %"
        Else
            pionm = "100 %"
        End If

        ' The horizontal suggestion uses width / 12.8 with the same rounding down to 25. For
        ' example 3840 gives 300, so "do 300 %"; 1920 gives 150, so "do 150 %"; 1280 gives 100, so
        ' "100 %".
        Dim xm As Integer = TruepixX / 12.8
        xm = Int(xm / 25)
        xm = 25 * xm
        Dim poziomm As String
        If xm > 100 Then
            poziomm = "do " & xm.ToString & " %"
        Else
            poziomm = "100 %"
        End If
        ' A scale of exactly 1 on both axes gives the short message; any other scale also shows
        ' DPI as 96 times sclX (1.25 gives 120 DPI), the pixels read at that scale and the two
        ' suggestions.
        If sclX = 1 And sclY = 1 Then
            MsgBox("Rozdzielczość pionowa ekranu: " & TruepixY.ToString & " pixeli" & vbCrLf & _
            "Rozdzielczość pozioma ekranu: " & TruepixX.ToString & " pixeli" & vbCrLf & _
            "Skala " & (100 * sclX).ToString & " %", MsgBoxStyle.Information, "Aktualna rozdzielczość ekranu dla ustawionej skali tekstu")
        Else
            MsgBox("Prawdziwa rozdzielczość pionowa ekranu: " & TruepixY.ToString & " pixeli" & vbCrLf & _
            "Prawdziwa rozdzielczość pozioma ekranu: " & TruepixX.ToString & " pixeli" & vbCrLf & _
            "Skala " & (100 * sclX).ToString & " %" & "    " & CInt(96 * sclX).ToString & " DPI" & vbCrLf & _
            "Rozdzielczość pionowa odczytywana dla obecnej skali " & pixY.ToString & " pixeli" & vbCrLf & _
            "Rozdzielczość pozioma odczytywana dla obecnej skali " & pixX.ToString & " pixeli" & vbCrLf & _
            "Sugerowana skala dla orientacji pionowej: " & pionm & vbCrLf & _
            "Sugerowana skala dla orientacji poziomej: " & poziomm, MsgBoxStyle.Information, "Aktualna rozdzielczość ekranu dla ustawionej skali i skala sugerowana")
        End If
    End Sub

    ''' <summary>
    ''' Menu items turn gold when the pointer leaves and black while it moves over them; the same
    ''' pair of handlers is repeated for each item below.
    ''' </summary>
    Private Sub mnuPomoc_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuPomoc.MouseLeave
        mnuPomoc.ForeColor = Color.Gold
    End Sub

    Private Sub mnuPomoc_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuPomoc.MouseMove
        mnuPomoc.ForeColor = Color.Black
    End Sub

    Private Sub mnuUzytkownika_Click(sender As System.Object, e As System.EventArgs) Handles mnuUzytkownika.Click
        ' Both the user and the "nasze" settings items open the same frmUstawienia; only the value
        ' left in wyraz differs, cleared here and "nasze" in mnuNasze_Click.
        wyraz = vbNullString
        frmMenuHide()
        Me.Hide()
        My.Forms.frmUstawienia.Show()
        Me.Show()
    End Sub

    Private Sub mnuKonfiguracja_MouseLeave1(sender As System.Object, e As System.EventArgs) Handles mnuKonfiguracja.MouseLeave
        mnuKonfiguracja.ForeColor = Color.Gold
    End Sub
    Private Sub mnuKonfiguracja_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuKonfiguracja.MouseMove
        mnuKonfiguracja.ForeColor = Color.Black
    End Sub

    Private Sub mnuNasze_Click(sender As System.Object, e As System.EventArgs) Handles mnuNasze.Click
        wyraz = "nasze"
        frmMenuHide()
        Me.Hide()
        My.Forms.frmUstawienia.Show()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Switches the open chart to the figures view and repaints frm1; ToolTip is turned off and
    ''' gFlag set to 1 first.
    ''' </summary>
    Private Sub mnuFigury_Click(sender As System.Object, e As System.EventArgs) Handles mnuFigury.Click
        ToolTip = False
        gFlag = 1
        odkryj = "figury"
        ' For typ 1 with aw "l", derel moves from 1 to 3; no other derel value is changed.
        If typ = 1 And aw = "l" And derel = 1 Then
            derel += 2
        End If
        wloz = True
        wpiszTytuł()
        My.Forms.frm1.Refresh()
    End Sub

    ''' <summary>
    ''' Opens the interpretation editor unless the demo rule blocks the current chart type. Only two
    ''' fixed sample persons, each with a fixed birth date, are accepted.
    ''' </summary>
    Private Sub mnuInterpretuj_Click(sender As System.Object, e As System.EventArgs) Handles mnuInterpretuj.Click
        ' Any file still open under FileNum is closed before the checks.
        If FileNum > 0 Then
            FileClose(FileNum)
        End If
        ' In VB, Not binds tighter than And, so each test reads "person not accepted" And "chart
        ' type matches". The first matching ElseIf shows its message, and any chart type not
        ' listed falls through to the editor.
        If Not ((osobaA1 = "Jan Kowalski" And yyA = 1970 And mmA = 1 And ddA = 2) _
            Or (osobaA1 = "Zofia Malinowska" And yyA = 1973 And mmA = 5 And ddA = 25)) _
            And (horoskop = "tranzyty" Or horoskop = "tranzegar") Then
            MsgBox("Opisy interpretacyjne horoskopu tranzytowego w wersji DEMO można wykonać jedynie dla Jana Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY" _
                   , vbInformation, "Opisy interpretacyjne horoskopu tranzytowego")
        ElseIf Not ((osoba1 = "Jan Kowalski" And yy1 = 1970 And mm1 = 1 And dd1 = 2) _
            Or (osoba1 = "Zofia Malinowska" And yy1 = 1973 And mm1 = 5 And dd1 = 25)) _
            And horoskop = "radix" Then
            If odkryj <> "sabiany" Then
                MsgBox("Opisy interpretacyjne horoskopu radix w wersji DEMO można wykonać jedynie dla Jana Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY" _
                       , vbInformation, "Opisy interpretacyjne horoskopu radix")
            Else
                MsgBox("Opisy interpretacyjne symboli sabiańskich w wersji DEMO można wykonać jedynie dla Jana Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY" _
                       , vbInformation, "Opisy interpretacyjne symboli sabiańskich")
            End If
        ElseIf Not ((osobaA1 = "Jan Kowalski" And yyA = 1970 And mmA = 1 And ddA = 2 _
                 And osobaB1 = "Zofia Malinowska" And yyB = 1973 And mmB = 5 And ddB = 25) _
                Or (osobaB1 = "Jan Kowalski" And yyB = 1970 And mmB = 1 And ddB = 2 _
                    And osobaA1 = "Zofia Malinowska" And yyA = 1973 And mmA = 5 And ddA = 25)) _
                And (horoskop = "partner" Or Strings.Left(horoskop, 7) = "kontakt") Then
            If horoskop = "partner" Then
                MsgBox("Opisy interpretacyjne horoskopu porównawczego w wersji DEMO można wykonać jedynie dla Jana Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY" _
                       , vbInformation, "Opisy interpretacyjne horoskopu porównawczego")
            ElseIf Strings.Left(horoskop, 7) = "kontakt" Then
                MsgBox("Opisy interpretacyjne horoskopu kontaktowego w wersji DEMO można wykonać jedynie dla Jana Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY" _
                       , vbInformation, "Opisy interpretacyjne horoskopu kontaktowego")
            End If
        ElseIf horoskop = "solariusz" And (Not ((osobaA1 = "Jan Kowalski" And yyA = 1970 And mmA = 1 And ddA = 2) _
            Or (osobaA1 = "Zofia Malinowska" And yyA = 1973 And mmA = 5 And ddA = 25 And ysol = 2022))) Then
            MsgBox("Opisy interpretacyjne solariusza w wersji DEMO można wykonać jedynie dla Jana Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY dla roku 2022" _
                   , vbInformation, "Opisy interpretacyjne solariusza")
        ElseIf Not ((osobaA1 = "Jan Kowalski" And yyA = 1970 And mmA = 1 And ddA = 2) _
            Or (osobaA1 = "Zofia Malinowska" And yyA = 1973 And mmA = 5 And ddA = 25)) _
            And horoskop = "tranzOkres" Then
            MsgBox("Opisy interpretacyjne tranzytów okresowych w wersji DEMO można wykonać jedynie dla Jana Kowalskiego i Zofii Malinowskiej ze spisu tematycznego OSOBY " & _
                   " dla roku 2022" _
                   , vbInformation, "Opisy interpretacyjne tranzytów okresowych")
        Else
            My.Forms.frmEdytor.Show()
        End If
        ' FileNum is zeroed after closing, so a later check of FileNum > 0 sees no open file.
        If FileNum > 0 Then
            FileClose(FileNum)
            FileNum = 0
        End If
    End Sub

    ''' <summary>
    ''' Does not close anything itself: it sets wyrazOpa, stops Timer2 (the animation Timer3 starts)
    ''' and starts Timer1.
    ''' </summary>
    Private Sub mnuExit_Click(sender As System.Object, e As System.EventArgs) Handles mnuExit.Click
        wyrazOpa = "meta"
        Timer2.Stop()
        Timer1.Start()
    End Sub

    ''' <summary>
    ''' Opens the chart clock in frm1 directly, with no data form. wloz and the other globals are
    ''' set before frm1.Show, and the title is written after it.
    ''' </summary>
    Private Sub mnuZegar_Click_1(sender As System.Object, e As System.EventArgs) Handles mnuZegar.Click
        horoskop = "zegar"
        ctr = 0
        lw = "z"
        juld = False
        blokspis = True
        typ = 1
        gFlag = 1
        Me.Hide()
        frmMenuHide()
        wloz = True
        My.Forms.frm1.Show()
        wpiszTytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' The transit, partner and three contact items differ only in the horoskop value, ctr (3, 6,
    ''' 5) and blokspis. blokspis is True for transits and partner, and False for every contact
    ''' variant.
    ''' </summary>
    Private Sub mnuTranzyty_Click(sender As System.Object, e As System.EventArgs) Handles mnuTranzyty.Click
        horoskop = "tranzyty"
        ctr = 3
        blokspis = True
        Me.Hide()
        frmMenuHide()
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuPartner_Click(sender As System.Object, e As System.EventArgs) Handles mnuPartner.Click
        horoskop = "partner"
        ctr = 6
        blokspis = True
        Me.Hide()
        frmMenuHide()
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' The three contact variants share ctr 5 and blokspis False; they differ only in the suffix
    ''' after "kontakt", which mnuInterpretuj_Click matches by its first seven letters.
    ''' </summary>
    Private Sub mnuPoKrótszymłuku_Click(sender As System.Object, e As System.EventArgs) Handles mnuPoKrótszymŁuku.Click
        horoskop = "kontaktKrot"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuOdOsobyStarszej_Click(sender As System.Object, e As System.EventArgs) Handles mnuOdOsobyStarszej.Click
        horoskop = "kontaktStar"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    Private Sub mnuOdOsobyMłodszej_Click(sender As System.Object, e As System.EventArgs) Handles mnuOdOsobyMłodszej.Click
        horoskop = "kontaktMlod"
        ctr = 5
        blokspis = False
        Me.Hide()
        frmMenuHide()
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    Private Sub mnuPartner_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuPartner.MouseLeave
        mnuPartner.ForeColor = Color.Gold
    End Sub

    Private Sub mnuPartner_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuPartner.MouseMove
        mnuPartner.ForeColor = Color.Black
    End Sub

    Private Sub mnuKontakt_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuKontakt.MouseLeave
        mnuKontakt.ForeColor = Color.Gold
    End Sub

    Private Sub mnuKontakt_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuKontakt.MouseMove
        mnuKontakt.ForeColor = Color.Black
    End Sub

    Private Sub mnuTranzyty_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuTranzyty.MouseLeave
        mnuTranzyty.ForeColor = Color.Gold
    End Sub

    Private Sub mnuTranzyty_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuTranzyty.MouseMove
        mnuTranzyty.ForeColor = Color.Black
    End Sub

    Private Sub mnuZegarTranzytowy_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuZegarTranzytowy.MouseLeave
        mnuZegarTranzytowy.ForeColor = Color.Gold
    End Sub

    Private Sub mnuZegarTranzytowy_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuZegarTranzytowy.MouseMove
        mnuZegarTranzytowy.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' These handlers are named after mnuTranOkres but are attached to mnuTranGraf.
    ''' </summary>
    Private Sub mnuTranOkres_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuTranGraf.MouseLeave
        mnuTranGraf.ForeColor = Color.Gold
    End Sub

    Private Sub mnuTranOkres_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuTranGraf.MouseMove
        mnuTranGraf.ForeColor = Color.Black
    End Sub

    Private Sub mnuZegar_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuZegar.MouseLeave
        mnuZegar.ForeColor = Color.Gold
    End Sub

    Private Sub mnuZegar_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuZegar.MouseMove
        mnuZegar.ForeColor = Color.Black
    End Sub

    Private Sub mnuExit_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuExit.MouseLeave
        mnuExit.ForeColor = Color.Gold
    End Sub

    Private Sub mnuExit_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuExit.MouseMove
        mnuExit.ForeColor = Color.Black
    End Sub

    Private Sub mnuOpis_MouseLeave(sender As System.Object, e As System.EventArgs) Handles mnuOpis.MouseLeave
        mnuOpis.ForeColor = Color.Gold
    End Sub

    Private Sub mnuOpis_MouseMove(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles mnuOpis.MouseMove
        mnuOpis.ForeColor = Color.Black
    End Sub

    ''' <summary>
    ''' Opens the city form for an eclipse chart, with lw "f" and aw and zw both "7"; odkryj is set
    ''' as well, so the view starts on "zacma".
    ''' </summary>
    Private Sub mnuZacma_Click(sender As System.Object, e As System.EventArgs) Handles mnuZacma.Click
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "7"
        zw = "7"
        horoskop = "zacma"
        odkryj = "zacma"
        Me.Hide()
        frmMenuHide()
        My.Forms.frmMiastaMR.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub

    ''' <summary>
    ''' Prints the visible chart (frm1) or the form image (frmDruk) to a printer whose name contains
    ''' "pdf". Ink colour, magnifier and scale are saved here and restored at the end.
    ''' </summary>
    Private Sub imgPDF_Click(sender As System.Object, e As System.EventArgs) Handles imgPDF.Click
        Dim pomkol As Color = atrament
        Dim d As String = My.Forms.frm1.PrintDocument1.PrinterSettings.PrinterName
        Dim pomlup As Boolean = lupka
        Dim pomSkX = skalaX
        Dim pomSkY = skalaY
        Dim pomSkF = skalaF
        ' Ink is forced to black for output, and the print flags start cleared.
        atrament = Color.Black
        pdf = False
        drukuj = False
        drukujPoziom = False
        Dim s, litD As Short
        Dim odp As Integer
        ' Scans the name in overlapping 3-character windows, ignoring case. For a 5-letter name
        ' ending in "PDF" the windows start at 1, 2 and 3, and the third matches. A name shorter
        ' than 3 characters gives no window.
        For s = 1 To Len(d) - 2
            wyraz = Mid(d, s, 3)
            If LCase(wyraz) = "pdf" Then
                pdf = True
                Exit For
            End If
        Next s
        ' If the current printer is not a PDF one, installed printers are scanned the same way.
        ' The first match is used even if the user declines to make it the default.
        If pdf = False Then
            For Each litP As String In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                For litD = 1 To Len(litP) - 2
                    wyraz = Mid(litP, litD, 3)
                    If LCase(wyraz) = "pdf" Then
                        odp = MsgBox("Znaleziono drukarkę PDF, czy chcesz ustawić ją jako domyslną aby zapisywać obrazy horoskopów w lepszym jakościowo formacie pdf ?", vbYesNo + vbQuestion, "Zmiana drukarki PDF na domyślną")
                        If odp = vbYes Then
                            SetDefaultPrinter(litP)
                        End If
                        d = litP
                        pdf = True
                        ' Exit For leaves only the character loop, so the flag is checked again to
                        ' leave the printer loop.
                        Exit For
                    End If
                Next litD
                If pdf = True Then Exit For
            Next litP
        End If
        ' A visible frm1 means a chart is printed; otherwise the frmDruk form image is printed and
        ' that form is closed afterwards.
        If My.Forms.frm1.Visible Then
            drukuj = True
            ' With the magnifier on, it is turned off and all three scales are set to 1 for
            ' printing; the saved values return at the end.
            If lupka Then
                lupka = False
                skalaX = 1
                skalaY = 1
                skalaF = 1
            End If
            If pdf Then
                ' With zapisPDF set, sciezkaPDF runs before sciezynka is used as the output file
                ' name; otherwise only the save dialog's start folder is set.
                If zapisPDF Then
                    sciezkaPDF()
                Else
                    My.Forms.frm1.SaveFileDialog1.InitialDirectory = Application.StartupPath & "\Obrazy_pdf\"
                End If
                With My.Forms.frm1.PrintDocument1
                    .PrinterSettings.PrinterName = d
                    ' Landscape is chosen only when okresowe is "t" and grafik is True, which is
                    ' what mnuTranGraf_Click sets; mnuTranOkres_Click sets grafik False.
                    .PrinterSettings.DefaultPageSettings.Landscape = (okresowe = "t") And grafik
                    If pdf And zapisPDF Then
                        ' PrintToFile with PrintFileName writes straight to sciezynka and then
                        ' reports the path.
                        .PrinterSettings.PrintToFile = True
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        MsgBox("Wykreślony obraz zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF")
                    Else
                        ' StandardPrintController prints without the progress dialog. The settings
                        ' are taken from PrintDialog1, so the printer name must be set again after
                        ' the swap.
                        .PrintController = New System.Drawing.Printing.StandardPrintController
                        .PrinterSettings = My.Forms.frm1.PrintDialog1.PrinterSettings
                        .PrinterSettings.PrinterName = d
                        .Print()
                    End If
                End With
            Else
                MsgBox("Nie znaleziono drukarki PDF", vbExclamation, "Zapis do pliku PDF")
            End If
        Else
            If pdf Then
                If zapisPDF Then
                    ' For the form image, the file name comes from formDruk in the Obrazy_pdf
                    ' folder under the start-up path.
                    sciezynka = Application.StartupPath & "\Obrazy_pdf\" & formDruk & ".pdf"
                Else
                    sciezynka = Application.StartupPath & "\Obrazy_pdf\"
                End If
                With My.Forms.frmDruk.PrintDocument1
                    .PrinterSettings.PrinterName = d
                    .PrinterSettings.DefaultPageSettings.Landscape = (okresowe = "t") And grafik
                    If pdf And zapisPDF Then
                        .PrinterSettings.PrintToFile = True
                        .PrinterSettings.PrintFileName = sciezynka
                        .Print()
                        MsgBox("Obraz formularza zapisano w pliku " & sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF")
                    Else
                        .PrintController = New System.Drawing.Printing.StandardPrintController
                        .PrinterSettings = My.Forms.frm1.PrintDialog1.PrinterSettings
                        .PrinterSettings.PrinterName = d
                        .Print()
                    End If
                End With
                My.Forms.frmDruk.Close()
            Else
                MsgBox("Nie znaleziono drukarki PDF", vbExclamation, "Zapis do pliku PDF")
            End If
        End If
        ' Flags and the saved ink, magnifier and scale values are restored on both branches,
        ' including when no PDF printer was found.
        drukuj = False
        pdf = False
        drukujPoziom = False
        lupka = pomlup
        skalaX = pomSkX
        skalaY = pomSkY
        skalaF = pomSkF
        atrament = pomkol
    End Sub
    ''' <summary>
    ''' VisibleChanged of imgDruk is also raised when the whole form is hidden, and the Me.Visible
    ''' check limits the work to that case. Menus and the vignette form are hidden, and a partial
    ''' fade is undone by setting full opacity and disabling Timer1.
    ''' </summary>
    Private Sub imgDruk_VisibleChanged(sender As Object, e As EventArgs) Handles imgDruk.VisibleChanged
        If Me.Visible = False Then
            menuAstrolog1.Visible = False
            menuAstrolog2.Visible = False
            menuForm.Visible = False
            If Me.Opacity < 1 Then
                Me.Opacity = 1
                Timer1.Enabled = False
            End If
            If My.Forms.frmWinieta.Visible Then
                My.Forms.frmWinieta.Hide()
            End If
        End If
    End Sub
    ''' <summary>
    ''' One-shot timer: it stops itself and starts the Timer2 animation only if the menu is still
    ''' shown and animek is set.
    ''' </summary>
    Private Sub Timer3_Tick(sender As Object, e As EventArgs) Handles Timer3.Tick
        Timer3.Stop()
        If horoskop = "menu" AndAlso animek Then
            Timer2.Start()
        End If
    End Sub
    ''' <summary>
    ''' Like the eclipse item, but aw is "16", and wpiszPodtytuł runs before frmMiastaMR is shown
    ''' instead of after.
    ''' </summary>
    Private Sub mnuKalendarz_Click(sender As System.Object, e As System.EventArgs) Handles mnuKalendarz.Click
        ctr = 0
        blokspis = True
        lw = "f"
        aw = "16"
        horoskop = "kalendarz"
        Me.Hide()
        frmMenuHide()
        wpiszPodtytuł()
        My.Forms.frmMiastaMR.Show()
        Me.Show()
    End Sub
    Private Sub mnuTranOkres_Click(sender As System.Object, e As System.EventArgs) Handles mnuTranOkres.Click
        horoskop = "tranzOkres"
        ctr = 3
        blokspis = True
        okresowe = "t"
        grafik = False
        Me.Hide()
        frmMenuHide()
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Besides the transit settings, this resets pew to 9, partra to empty and ld to 0, and sets
    ''' grafik True for landscape PDF output.
    ''' </summary>
    Private Sub mnuTranGraf_Click(sender As System.Object, e As System.EventArgs) Handles mnuTranGraf.Click
        horoskop = "tranzGraf"
        ctr = 3
        pew = 9
        blokspis = True
        okresowe = "t"
        grafik = True
        partra = ""
        ld = 0
        Me.Hide()
        frmMenuHide()
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Solar return: ctr 1, bewu "1", typ 1, and blokspis False so the list is not blocked.
    ''' </summary>
    Private Sub mnuSolariusz_Click1(sender As System.Object, e As System.EventArgs) Handles mnuSolariusz.Click
        horoskop = "solariusz"
        blokspis = False
        Me.Hide()
        frmMenuHide()
        ctr = 1
        bewu = "1"
        typ = 1
        My.Forms.frmDane.Show()
        wpiszPodtytuł()
        Me.Show()
    End Sub
    ''' <summary>
    ''' Shows a demo-limit message for solar return or eclipse charts; for any other chart type the
    ''' item does nothing.
    ''' </summary>
    Private Sub mnuDoradixu_Click(sender As System.Object, e As System.EventArgs) Handles mnuDoradixu.Click
        If horoskop = "solariusz" Then
            MsgBox("W wersji DEMO nie można nałożyć solariusz na horoskop natalny", vbInformation, "WERSJA 4.2 DEMO")
        ElseIf horoskop = "zacma" Then
            MsgBox("W wersji DEMO nie można nałożyć horoskop zaćmienia na horoskop natalny", vbInformation, "WERSJA 4.2 DEMO")
        End If
    End Sub
    Private Sub Demo42ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Demo42ToolStripMenuItem.Click
        ' Shell runs the batch file by relative name, so it is found through the current working
        ' directory, and opens it minimized with focus.
        Shell("Demo.bat", AppWinStyle.MinimizedFocus)
    End Sub

    Private Sub AStrolog42ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AStrolog42ToolStripMenuItem.Click
        Shell("Astrolog.bat", AppWinStyle.MinimizedFocus)
    End Sub
#End Region
End Class
