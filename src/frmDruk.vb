''' <summary>
''' Draws printed pages for a PrintDocument from data already shown on other forms. BeginPrint sets
''' landscape or portrait from the shared horoskop and lw values. PrintPage handles the frm1/lupka
''' preview case by only rescaling skalaX and skalaY and refreshing frm1; otherwise it loads the
''' logo bitmap, builds fonts and string formats, and draws one of three layouts chosen by horoskop
''' and okresowe: the frmZacmienia table, the FrmAspektyK aspect table, or the frmKalendarz month
''' grid. Only the aspect table spans pages, carrying its position between PrintPage calls in
''' wierszPocz, nrStrony and wydruk.
''' </summary>
Public Class frmDruk
    ''' <summary>
    ''' Page counter for the aspect table, raised once for each page that table produces; while it
    ''' stays 0 a one-page table prints no "Strona" number.
    ''' </summary>
    Private nrStrony As Int32 = 0
    ''' <summary>
    ''' Index j of the table row at which the current aspect-table page starts; it is set to the row
    ''' that overflowed so the next PrintPage call resumes there, and only the aspect-table branch
    ''' changes it.
    ''' </summary>
    Private wierszPocz As Int16 = 0
    ''' <summary>
    ''' True when the last PrintPage call broke off mid-table and asked for another page; it decides
    ''' whether the final-page footer and number are drawn after the row loop.
    ''' </summary>
    Private wydruk As Boolean = False
    ''' <summary>
    ''' Set only by the preview branch of PrintPage: 1 for portrait, a fixed value for landscape.
    ''' </summary>
    Private skala As Single
    ''' <summary>
    ''' Holds the skalaX/skalaY ratio in the preview branch, so that skalaY can be rebuilt after
    ''' skalaX is replaced.
    ''' </summary>
    Private skalaD As Double

    ''' <summary>
    ''' Draws the small logo with its top-left icon corner at (xB + 8, yB - 28), relative to the
    ''' given point, using the shared bitmapa; PrintPage loads bitmapa before any branch calls this.
    ''' </summary>
    Private Sub drukujLogo(xB As Integer, yB As Integer, e As System.Drawing.Printing.PrintPageEventArgs)
        'rysuje ikonowe logo druku
        Dim fb As Int32 = 24
        ' The 5-point italic font is created per call and disposed at the end; the Brushes.Black
        ' used with it is a shared stock brush and is not disposed.
        Dim ff As New System.Drawing.Font("Arial Narrow", 5, FontStyle.Italic)

        ' The icon is drawn 24 by 24 units, so it spans xB+8 to xB+32 horizontally and yB-28 to
        ' yB-4 vertically.
        e.Graphics.DrawImage(bitmapa, xB + 8, yB - 28, fb, fb)
        e.Graphics.DrawString("A", ff, System.Drawing.Brushes.Black, New PointF(xB + 2, yB - 14))
        ' Each character is placed by hand. The y offsets run from yB-14 at both ends down to
        ' yB-10.15 at the middle, so the text bends along a shallow curve across the lower half of
        ' the icon. Changing one offset breaks the curve.
        e.Graphics.DrawString("S", ff, System.Drawing.Brushes.Black, New PointF(xB + 5.5, yB + 15.375 - 28))
        e.Graphics.DrawString("t", ff, System.Drawing.Brushes.Black, New PointF(xB + 9.35, yB + 16.475 - 28))
        e.Graphics.DrawString("r", ff, System.Drawing.Brushes.Black, New PointF(xB + 11.45, yB + 17.025 - 28))
        e.Graphics.DrawString("o", ff, System.Drawing.Brushes.Black, New PointF(xB + 13.9, yB + 17.575 - 28))
        e.Graphics.DrawString("l", ff, System.Drawing.Brushes.Black, New PointF(xB + 17.4, yB + 17.85 - 28))
        e.Graphics.DrawString("o", ff, System.Drawing.Brushes.Black, New PointF(xB + 19.15, yB + 17.575 - 28))
        e.Graphics.DrawString("g", ff, System.Drawing.Brushes.Black, New PointF(xB + 22.65, yB + 16.475 - 28))
        e.Graphics.DrawString("4", ff, System.Drawing.Brushes.Black, New PointF(xB + 26.15, yB + 15.375 - 28))
        e.Graphics.DrawString(".", ff, System.Drawing.Brushes.Black, New PointF(xB + 29.65, yB + 14.825 - 28))
        e.Graphics.DrawString("2", ff, System.Drawing.Brushes.Black, New PointF(xB + 30.7, yB - 14))
        ' Only ff is created here, so it is the only object disposed.
        ff.Dispose()
    End Sub

    ''' <summary>
    ''' Fixes the form size each time it is activated, so any size the user sets is replaced on the
    ''' next activation: 790 by 940 while frm1 is visible, 990 by 640 otherwise.
    ''' </summary>
    Private Sub frmDruk_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        If frm1.Visible = True Then
            Me.Width = 790
            Me.Height = 940
        Else
            Me.Width = 990
            Me.Height = 640
        End If
    End Sub

    ''' <summary>
    ''' Runs once per print job before the first PrintPage, so the orientation chosen here applies
    ''' to every page of the job.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(sender As Object, e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint
        'metoda inicjuje wydruk
        Dim PageSetup1 As New System.Drawing.Printing.PageSettings

        ' And binds tighter than Or, so lw = "x" matters only together with horoskop = "osoby",
        ' while each of the other three tests forces landscape on its own. Left(horoskop, 9) =
        ' "kalendarz" also matches "kalendarzBio" and "kalendarzTranzyt", all of which PrintPage
        ' draws as a grid 1125 units wide.
        If Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Or horoskop = "arabskieTab" Or horoskop = "gwiazdySfer" Or lw = "x" And horoskop = "osoby" Then
            PrintDocument1.DefaultPageSettings.Landscape = True
        Else
            PrintDocument1.DefaultPageSettings.Landscape = False
        End If
    End Sub

    Private Sub PrintDocument1_PrintPage(sender As Object, e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim kolR As System.Drawing.Color
        Dim NoweZ06, NoweZ10 As System.Drawing.Font
        Dim NoweZ08, NoweZ17 As System.Drawing.Font
        Dim NoweZ09 As System.Drawing.Font
        Dim NoweZ11 As System.Drawing.Font
        Dim NoweZ16 As System.Drawing.Font
        Dim NoweZ14 As System.Drawing.Font
        Dim NoweZ12 As System.Drawing.Font
        Dim NoweZ15, NoweZ20 As System.Drawing.Font
        Dim NoweZ21 As System.Drawing.Font
        Dim nowy04 As System.Drawing.Font
        Dim NoweZ18 As System.Drawing.Font
        Dim NoweZ19 As System.Drawing.Font
        Dim NoweZ07 As System.Drawing.Font
        Dim NoweZ13 As System.Drawing.Font
        Dim NoweZ22 As System.Drawing.Font
        Dim NoweZ01, NoweZ02, NoweZ03, NoweZ04, NoweZ05 As System.Drawing.Font
        Dim NoweZ23, NoweZ24, NoweZ25 As System.Drawing.Font
        Dim tlo As System.Drawing.Brush
        Dim color(29) As System.Drawing.Brush
        Dim wiersz As Int16 = 0
        Dim prostokat As Rectangle
        Dim szerokosc(29) As Int32
        Dim format1, format2, format5, format6, format3, format4 As System.Drawing.StringFormat
        Dim dlugosc, rozmiar As System.Single
        Dim Napis As String
        Dim p, pp, pp0, pp1, pp2, pp3, pp4, pp5, pp6, pp7, pp8, pp9 As Int32
        Dim xn, yn As Int32

        ' In this preview case nothing is drawn on the page. The handler sets wloz, recomputes the
        ' scale values for the current orientation, refreshes frm1 and returns. This happens
        ' before any font, format or bitmap is created, so the disposal loop at the end is not
        ' needed on this path.
        If frm1.Visible = True And lupka = True Then
            'gdy podgląd z widoku poziomego
            xn = 10
            yn = 60
            prostokat = New Rectangle(xn, yn, 1148, 703)
            wloz = True
            If PrintDocument1.DefaultPageSettings.Landscape = True Then
                ' skalaD captures the old skalaX/skalaY ratio before skalaX is overwritten, and
                ' skalaY is then rebuilt with that ratio. For example, skalaX 1 and skalaY 0.5
                ' give skalaD 2, then skalaX becomes 0.9247227 and skalaY about 0.4624.
                skalaD = skalaX / skalaY
                skalaX = 0.9247227
                skalaY = skalaX / skalaD
                skala = 1.1936508
            Else
                skalaX = 1
                skalaY = 1
                skalaD = 1
                skala = 1
            End If
            frm1.Refresh()
            Exit Sub
        End If

        ' bitmapa is reloaded from Astrolog.ico in the startup folder on every printed page; if
        ' the file is missing, the constructor throws before anything is drawn.
        bitmapa = New Bitmap(Application.StartupPath & "\Astrolog.ico")
        PrintDialog1.PrinterSettings = PrintDocument1.PrinterSettings
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        ' The document name comes from the shared nazwaPliku, which print spoolers show as the job
        ' name.
        PrintDocument1.DocumentName = nazwaPliku

        ' Summary of the six layouts: format1 centres both ways; format3 is right/top; format4 is
        ' centre/top; format5 is right/middle; format6 is left/top. format2 is left/middle, or
        ' centre/middle when horoskop is "pusty".
        format1 = New StringFormat()
        format2 = New StringFormat()
        format5 = New StringFormat
        format6 = New StringFormat
        format3 = New StringFormat
        format4 = New StringFormat
        format1.Alignment = StringAlignment.Center
        format1.LineAlignment = StringAlignment.Center
        If horoskop = "pusty" Then
            format2.Alignment = StringAlignment.Center
        Else
            format2.Alignment = StringAlignment.Near
        End If
        format2.LineAlignment = StringAlignment.Center
        format6.Alignment = StringAlignment.Near
        format6.LineAlignment = StringAlignment.Near
        format3.Alignment = StringAlignment.Far
        format3.LineAlignment = StringAlignment.Near
        format4.Alignment = StringAlignment.Center
        format4.LineAlignment = StringAlignment.Near
        format5.Alignment = StringAlignment.Far
        format5.LineAlignment = StringAlignment.Center

        tlo = System.Drawing.Brushes.White

        ' The font numbers do not follow size; for example NoweZ06 is Arial 10, NoweZ10 is Arial
        ' 11 and NoweZ20 is Arial 6. If a named family such as Astrolog4 is not installed,
        ' System.Drawing substitutes a default font, and the symbol strings then print as ordinary
        ' characters.
        NoweZ20 = New System.Drawing.Font("Arial", 6, FontStyle.Regular)
        NoweZ17 = New System.Drawing.Font("Arial", 7, FontStyle.Regular)
        NoweZ08 = New System.Drawing.Font("Arial", 8, FontStyle.Regular)
        NoweZ09 = New System.Drawing.Font("Arial", 9, FontStyle.Regular)
        NoweZ06 = New System.Drawing.Font("Arial", 10, FontStyle.Regular)
        NoweZ10 = New System.Drawing.Font("Arial", 11, FontStyle.Regular)
        NoweZ11 = New System.Drawing.Font("Arial", 12, FontStyle.Regular)
        NoweZ12 = New System.Drawing.Font("Arial", 14, FontStyle.Regular)
        NoweZ14 = New System.Drawing.Font("Arial", 16, FontStyle.Regular)

        NoweZ07 = New System.Drawing.Font("Astrolog1", 10, FontStyle.Regular)
        NoweZ15 = New System.Drawing.Font("Astrolog1", 11, FontStyle.Regular)
        NoweZ21 = New System.Drawing.Font("Astrolog1", 9, FontStyle.Regular)
        NoweZ16 = New System.Drawing.Font("Astrolog3", 7, FontStyle.Regular)
        NoweZ19 = New System.Drawing.Font("Astrolog4", 6, FontStyle.Regular)
        NoweZ18 = New System.Drawing.Font("Astrolog4", 7, FontStyle.Regular)
        NoweZ13 = New System.Drawing.Font("Astrolog4", 8, FontStyle.Regular)
        NoweZ22 = New System.Drawing.Font("Astrolog4", 8, FontStyle.Bold)
        nowy04 = New System.Drawing.Font("Astrolog4", 9, FontStyle.Regular)
        NoweZ02 = New System.Drawing.Font("Astrolog4", 10, FontStyle.Regular)
        NoweZ05 = New System.Drawing.Font("Astrolog4", 11, FontStyle.Regular)
        NoweZ01 = New System.Drawing.Font("Astrolog5", 8, FontStyle.Regular)
        NoweZ04 = New System.Drawing.Font("Astrolog6", 7, FontStyle.Regular)
        NoweZ03 = New System.Drawing.Font("Astrolog6", 8, FontStyle.Regular)
        NoweZ23 = New System.Drawing.Font("Astrolog6", 9, FontStyle.Regular)
        NoweZ24 = New System.Drawing.Font("Astrolog6", 10, FontStyle.Regular)
        NoweZ25 = New System.Drawing.Font("Astrolog6", 11, FontStyle.Regular)

        ' Single-page table copied from frmZacmienia.dgvTabela. No branch here sets HasMorePages,
        ' so it keeps its default of False and the job ends after this page.
        If horoskop = "zacma" Then
            'wydruk zakresu następnych zaćmień
            xn = 70
            yn = 70
            pp1 = 20   'stala wysokosc linii tabeli
            pp0 = 30   'szerokosc kolumny 0
            pp2 = 150   'szerokosc kolumny 1
            pp3 = 70   'szerokosc kolumny 2
            pp4 = 100  'szerokosc kolumn 3-5
            pp5 = 120  'szerokosc kolumny 6
            ' Column left edges are built by adding widths from xn: 70, 100, 250, 320, 420, 520
            ' and 620. The last column is 120 wide, so the table's right edge is at 740.
            p = xn + pp0    'napis 1
            pp = p + pp2   'napis 2
            pp6 = pp + pp3   'napis 3
            pp7 = pp6 + pp4  'napis 4
            pp8 = pp7 + pp4   'napis 5
            pp9 = pp8 + pp4   'napis 6
            ' With aw = "6", the logo and both lblFazy labels move right (logo at x 130 instead of
            ' 70, labels at 170 and 550 instead of 105 and 475); all other coordinates are the
            ' same in both cases.
            If aw = "6" Then
                Call drukujLogo(130, 63, e)
                e.Graphics.DrawString(frmZacmienia.lblFazy1.Text, NoweZ11,
                    New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(170, 40))
                e.Graphics.DrawString(frmZacmienia.lblFazy2.Text, NoweZ11,
                    New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(550, 40))
            Else
                Call drukujLogo(70, 63, e)
                e.Graphics.DrawString(frmZacmienia.lblFazy1.Text, NoweZ11,
                    New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(105, 40))
                e.Graphics.DrawString(frmZacmienia.lblFazy2.Text, NoweZ11,
                    New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(475, 40))
            End If
            If ved = True Then
                ' CShort(True) is -1 in VB, so the x position is 475 + 75 = 550 when aw = "6" and
                ' 475 otherwise.
                e.Graphics.DrawString(frmZacmienia.lblAyanamsa.Text, NoweZ06,
                    New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(475 - 75 * CShort(aw = "6"), 20))
            End If
            ' Row i is drawn at y = 70 + 20 * i. Row 0 holds the column headers, and row i (from 1
            ' to lpzac) prints grid row i - 1, so the grid must hold at least lpzac rows. Borders
            ' are drawn last in each pass, so they stay on top of the fills.
            For i As Int16 = 0 To lpzac
                If i = 0 Then
                    'tytuły kolumn
                    e.Graphics.DrawString(frmZacmienia.colId1.HeaderText, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(xn, yn + pp1 * i, pp0, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.colData1.HeaderText, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(p, yn + pp1 * i, pp2, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.colCzas.HeaderText, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp, yn + pp1 * i, pp3, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.colZac1.HeaderText, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp6, yn + pp1 * i, pp4, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.colzac2.HeaderText, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp7, yn + pp1 * i, pp4, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.colZac3.HeaderText, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp8, yn + pp1 * i, pp4, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.colPozycja.HeaderText, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp9, yn + pp1 * i, pp5, pp1), format1)
                Else
                    ' In mono printing, rows are not filled; only text and borders are printed.
                    If Not wydruk_mono Then
                        ' The row's screen background colour is mapped to a print brush, and any
                        ' colour not listed becomes White. Color equality also compares whether a
                        ' colour is named, so a row set to Color.Gold matches Color.Gold, but a
                        ' FromArgb value with the same components would not.
                        kolR = frmZacmienia.dgvTabela.Rows(i - 1).DefaultCellStyle.BackColor
                        If aw = "6" Then
                            If kolR = System.Drawing.Color.FromArgb(152, 152, 152) Then tlo = System.Drawing.Brushes.Gainsboro
                            If kolR = System.Drawing.Color.FromArgb(196, 191, 185) Then tlo = System.Drawing.Brushes.Silver
                            If kolR = System.Drawing.Color.FromArgb(225, 142, 74) Then tlo = System.Drawing.Brushes.LightSalmon
                            If kolR <> System.Drawing.Color.FromArgb(152, 152, 152) AndAlso
                                kolR <> System.Drawing.Color.FromArgb(196, 191, 185) AndAlso
                                kolR <> System.Drawing.Color.FromArgb(225, 142, 74) Then
                                tlo = System.Drawing.Brushes.White
                            End If
                        Else
                            ' No stock brush exists for this pale yellow, so a SolidBrush of the
                            ' same colour is created for it.
                            If kolR = System.Drawing.Color.FromArgb(255, 255, 128) Then tlo = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 255, 128))
                            If kolR = System.Drawing.Color.Gold Then tlo = System.Drawing.Brushes.Gold
                            If kolR = System.Drawing.Color.Silver Then tlo = System.Drawing.Brushes.Gainsboro
                            If kolR <> System.Drawing.Color.FromArgb(255, 255, 128) AndAlso
                                kolR <> System.Drawing.Color.Gold AndAlso
                                kolR <> System.Drawing.Color.Silver Then
                                tlo = System.Drawing.Brushes.White
                            End If
                        End If
                        'wypełnianie tła wszystkich wierszy
                        e.Graphics.FillRectangle(tlo, New Rectangle(xn, yn + pp1 * i, pp0, pp1))
                        e.Graphics.FillRectangle(tlo, New Rectangle(p, yn + pp1 * i, pp2, pp1))
                        e.Graphics.FillRectangle(tlo, New Rectangle(pp, yn + pp1 * i, pp3, pp1))
                        e.Graphics.FillRectangle(tlo, New Rectangle(pp6, yn + pp1 * i, pp4, pp1))
                        e.Graphics.FillRectangle(tlo, New Rectangle(pp7, yn + pp1 * i, pp4, pp1))
                        e.Graphics.FillRectangle(tlo, New Rectangle(pp8, yn + pp1 * i, pp4, pp1))
                        e.Graphics.FillRectangle(tlo, New Rectangle(pp9, yn + pp1 * i, pp5, pp1))
                    End If
                    ' Each of the seven cells must hold a value; Value.ToString on an empty cell
                    ' whose Value is Nothing raises a NullReferenceException and aborts the page.
                    e.Graphics.DrawString(frmZacmienia.dgvTabela.Rows(i - 1).Cells(0).Value.ToString, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(xn, yn + pp1 * i, pp0, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.dgvTabela.Rows(i - 1).Cells(1).Value.ToString, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(p, yn + pp1 * i, pp2, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.dgvTabela.Rows(i - 1).Cells(2).Value.ToString, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp, yn + pp1 * i, pp3, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.dgvTabela.Rows(i - 1).Cells(3).Value.ToString, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp6, yn + pp1 * i, pp4, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.dgvTabela.Rows(i - 1).Cells(4).Value.ToString, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp7, yn + pp1 * i, pp4, pp1), format1)
                    e.Graphics.DrawString(frmZacmienia.dgvTabela.Rows(i - 1).Cells(5).Value.ToString, NoweZ09,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp8, yn + pp1 * i, pp4, pp1), format1)
                    ' Only the last column is printed with nowy04, the Astrolog4 9-point font; the
                    ' other columns use Arial 9.
                    e.Graphics.DrawString(frmZacmienia.dgvTabela.Rows(i - 1).Cells(6).Value.ToString, nowy04,
                        System.Drawing.Brushes.Black,
                        New Rectangle(pp9, yn + pp1 * i, pp5, pp1), format1)
                End If
                'rysowanie komórek tabeli
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, xn, yn + pp1 * i, pp0, pp1)
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, p, yn + pp1 * i, pp2, pp1)
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, pp, yn + pp1 * i, pp3, pp1)
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, pp6, yn + pp1 * i, pp4, pp1)
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, pp7, yn + pp1 * i, pp4, pp1)
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, pp8, yn + pp1 * i, pp4, pp1)
                e.Graphics.DrawRectangle(System.Drawing.Pens.Black, pp9, yn + pp1 * i, pp5, pp1)
            Next i

            'opisy pod tabelą
            e.Graphics.DrawString(frmZacmienia.lblCopy.Text, NoweZ17,
                New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(xn, yn + pp1 * lpzac + 21))
            ' Both footer lines are placed relative to the table bottom, which is at 70 + 20 *
            ' lpzac + 20. For example, with lpzac 10 the table ends at 290, lblCopy prints at y
            ' 291 and this note prints at y 321.
            e.Graphics.DrawString("Uwaga: pozycja zodiakalna uwzględnia refrakcję atmosferyczną",
                NoweZ09, New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(xn, yn + pp1 * lpzac + 51))

        ElseIf okresowe = "t" Then
            'druk tabeli aspektów na dany okres
            xn = 20
            yn = 50
            pp1 = 20   'stala wysokość linii tabeli
            pp0 = 90   'szerokosc kolumny 0
            pp2 = 87    'szerokosc kolumny 1
            pp3 = 40    'szerokosc kolumny 2
            pp4 = 27    'szerokosc kolumn aspektowych
            pp5 = 2     'szerokosc kolumny pustej
            p = 0
            ' All drawing in this branch requires kw = 2; for any other kw value, the handler only
            ' resets the colour array and the page stays blank.
            If kw = 2 Then
                szerokosc(1) = xn + pp3
                For w As Int16 = 2 To 28
                    ' CShort(w = 17) is -1 only at w = 17, so each left edge adds 27, except that
                    ' column 17 adds only 2 after the narrow column 16. Starting from 60, this
                    ' gives 87, 114, and so on up to column 16 at 465, column 17 at 467, and
                    ' column 28 at 764.
                    szerokosc(w) = szerokosc(w - 1) - pp5 * CShort(w = 17) - pp4 * CShort(w <> 17)
                Next
                e.Graphics.DrawString(FrmAspektyK.lblAspekt.Text, NoweZ10,
                    System.Drawing.Brushes.Black, New PointF(56, 15))
                Napis = FrmAspektyK.lblAspekt.Text
                ' rozmiar accumulates measured text widths so that lblAspekt, the symbol-font
                ' lblPlanety and lblAspekt1 run on as one line from x 56. For example, widths of
                ' 200 and 90 place the second label at 256 and the third at 346.
                dlugosc = e.Graphics.MeasureString(Napis, NoweZ10).Width
                rozmiar = dlugosc

                e.Graphics.DrawString(FrmAspektyK.lblPlanety.Text, NoweZ02,
                    System.Drawing.Brushes.Black, New PointF(56 + rozmiar, 16))
                Napis = FrmAspektyK.lblPlanety.Text
                dlugosc = e.Graphics.MeasureString(Napis, NoweZ02).Width
                rozmiar = rozmiar + dlugosc

                e.Graphics.DrawString(FrmAspektyK.lblAspekt1.Text, NoweZ10,
                    System.Drawing.Brushes.Black, New PointF(56 + rozmiar, 15))
                e.Graphics.DrawString(FrmAspektyK.lblOsoba.Text, NoweZ10,
                    System.Drawing.Brushes.Black, New PointF(20, 33))
                e.Graphics.DrawString(FrmAspektyK.lblData.Text, NoweZ10,
                    System.Drawing.Brushes.Black, New PointF(580, 33))

                If ved = True Then
                    Napis = FrmAspektyK.lblAspekt1.Text
                    dlugosc = e.Graphics.MeasureString(Napis, NoweZ10).Width
                    rozmiar = rozmiar + dlugosc

                    ' When ved is set, the ayanamsa label goes to (580, 18), above lblData, if the
                    ' title line ends before x 580. Otherwise it goes right after the title end at
                    ' y 23, so the two never overlap horizontally.
                    If 56 + rozmiar < 580 Then
                        e.Graphics.DrawString(FrmAspektyK.lblAyanamsa.Text, NoweZ08,
                            System.Drawing.Brushes.Black, New PointF(580, 18))
                    Else
                        e.Graphics.DrawString(FrmAspektyK.lblAyanamsa.Text, NoweZ08,
                            System.Drawing.Brushes.Black, New PointF(56 + rozmiar, 23))
                    End If
                End If
                ' The logo icon lands at (28, 10), left of the title, which starts at x 56.
                Call drukujLogo(xn, yn - 12, e)
            End If
            ' The colour array starts each page with White in all 28 aspect slots; in colour mode,
            ' each slot is then overwritten per cell.
            For i As Int16 = 1 To 28
                color(i) = System.Drawing.Brushes.White
            Next i

            kolR = System.Drawing.Color.White
            If kw = 2 Then
                'tabela aspektów na właściwy okres
                For j As Int16 = wierszPocz To wiersznum
                    ' The printed row index is j - wierszPocz, so each page starts at y 50
                    ' whatever row it resumes from. Row 0 of each page is the header, and a data
                    ' row j prints grid row j - 1.
                    e.Graphics.DrawRectangle(System.Drawing.Pens.Black, xn, yn + pp1 * (j - wierszPocz), pp3, pp1)
                    ' The header uses the first row slot of every page. Because a page break
                    ' resumes at the row that overflowed, that j prints as a header on the next
                    ' page, while its grid row j - 1 was already printed on the previous page, so
                    ' no row is lost.
                    If j - wierszPocz = 0 Then
                        'tytuły kolumn
                        e.Graphics.DrawString(FrmAspektyK.colData.HeaderText, NoweZ08,
                            System.Drawing.Brushes.Black, New Rectangle(xn, yn, pp3, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt1.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(1), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt2.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(2), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt3.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(3), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt4.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(4), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt5.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(5), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt6.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(6), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt7.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(7), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt8.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(8), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt9.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(9), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt10.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(10), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt11.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(11), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt12.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(12), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt13.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(13), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt14.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(14), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colAspekt15.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(15), yn, pp4, pp1), format1)
                        ' Column index 16 is the 2-unit spacer, so header 16 and every header
                        ' after it is drawn at the next index (16 at 17, 17 at 18, and so on).
                        e.Graphics.DrawString(FrmAspektyK.colAspekt16.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(17), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt17.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(18), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt18.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(19), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt19.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(pp1), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt20.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(21), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt21.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(22), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt22.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(23), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt23.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(24), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt24.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(25), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt25.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(26), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt26.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(27), yn, pp4, pp1), format1)
                        e.Graphics.DrawString(FrmAspektyK.colASpekt27.HeaderText, NoweZ13,
                            System.Drawing.Brushes.Black, New Rectangle(szerokosc(28), yn, pp4, pp1), format1)
                    Else
                        ' In mono printing, cell fills are skipped and only text and borders are
                        ' printed.
                        If Not wydruk_mono Then
                            'kolory tła kolumn aspektowych
                            For i As Int16 = 1 To 28
                                ' This reads the cell's own Style rather than the row's
                                ' DefaultCellStyle, so only colours set on individual cells are
                                ' printed; any other colour becomes White.
                                kolR = FrmAspektyK.dgvTabela.Rows(j - 1).Cells(i).Style.BackColor

                                If kolR = System.Drawing.Color.FromArgb(255, 255, 128) Then color(i) = New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(255, 255, 128))
                                If kolR = System.Drawing.Color.FromArgb(128, 255, 128) Then color(i) = System.Drawing.Brushes.LightGreen
                                If kolR = System.Drawing.Color.FromArgb(255, 128, 128) Then color(i) = System.Drawing.Brushes.LightSalmon

                                If kolR <> System.Drawing.Color.FromArgb(255, 255, 128) AndAlso
                                    kolR <> System.Drawing.Color.FromArgb(128, 255, 128) AndAlso
                                    kolR <> System.Drawing.Color.FromArgb(255, 128, 128) Then
                                    color(i) = System.Drawing.Brushes.White
                                End If

                                ' The fill is skipped for spacer column 16, whose border is only 2
                                ' units wide.
                                If i <> 16 Then
                                    e.Graphics.FillRectangle(color(i), New Rectangle(szerokosc(i), yn + pp1 * (j - wierszPocz), pp4, pp1))
                                End If
                            Next i
                        End If
                        ' A row whose default back colour is (224, 224, 224) is filled Silver
                        ' across the date cell and all aspect columns. This fill comes after the
                        ' per-cell colours, so it covers them; it is shifted down 1 unit so the
                        ' top border line stays visible.
                        If FrmAspektyK.dgvTabela.Rows(j - 1).DefaultCellStyle.BackColor = System.Drawing.Color.FromArgb(224, 224, 224) Then
                            e.Graphics.FillRectangle(System.Drawing.Brushes.Silver, New Rectangle(xn, yn + pp1 * (j - wierszPocz), pp3, pp1))
                            For i As Int16 = 1 To 28
                                e.Graphics.FillRectangle(System.Drawing.Brushes.Silver, New Rectangle(szerokosc(i), yn + pp1 * (j - wierszPocz) + 1, pp4, pp1))
                            Next i
                        End If

                        ' Cell 0 holds the row's date text in Arial 8; cells 1 to 28 are printed
                        ' in the Astrolog4 7-point font using format2.
                        e.Graphics.DrawString(FrmAspektyK.dgvTabela.Rows(j - 1).Cells(0).Value.ToString, NoweZ08,
                            System.Drawing.Brushes.Black,
                            New Rectangle(xn, yn + pp1 * (j - wierszPocz), pp3, pp1), format1)
                        For i As Int16 = 1 To 28
                            e.Graphics.DrawString(FrmAspektyK.dgvTabela.Rows(j - 1).Cells(i).Value.ToString, NoweZ18,
                                System.Drawing.Brushes.Black,
                                New Rectangle(szerokosc(i), yn + pp1 * (j - wierszPocz), pp4, pp1), format2)
                        Next i
                    End If
                    ' Borders are drawn after all fills and text; spacer column 16 gets a 2-wide
                    ' box matching its left-edge step.
                    e.Graphics.DrawRectangle(System.Drawing.Pens.Black, xn, yn + pp1 * (j - wierszPocz), pp3, pp1)
                    For i As Int16 = 1 To 28
                        If i <> 16 Then
                            e.Graphics.DrawRectangle(System.Drawing.Pens.Black, szerokosc(i), yn + pp1 * (j - wierszPocz), pp4, pp1)
                        Else
                            e.Graphics.DrawRectangle(System.Drawing.Pens.Black, szerokosc(i), yn + pp1 * (j - wierszPocz), pp5, pp1)
                        End If
                    Next i
                    ' wydruk is cleared for every row and set again only on the row that breaks
                    ' the page, so after the loop it tells whether this call ended with a break.
                    wydruk = False
                    ' A page breaks once a row's top passes 1100. With yn 50 and row height 20,
                    ' that happens at printed row 53 (top 1110), so each page carries the header
                    ' plus 53 grid rows, and the copy line goes 3 units below that row's bottom.
                    If yn + pp1 * (j - wierszPocz) > 1100 Then
                        nrStrony = nrStrony + 1
                        e.Graphics.DrawString("Strona " & nrStrony.ToString, NoweZ17,
                            New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(740, 15))
                        e.Graphics.DrawString(copy, NoweZ17,
                            New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(xn, yn + pp1 * (j - wierszPocz) + pp1 + 3))
                        e.HasMorePages = True
                        wydruk = True
                        ' The next PrintPage call starts at this j, which it prints as a header;
                        ' the row was already printed here.
                        wierszPocz = j

                        Exit For
                    Else
                        e.HasMorePages = False
                        ' ij is set to j each time a row fits, so after the loop it holds the last
                        ' row printed and positions the final copy line.
                        ij = j
                    End If
                Next j

                ' On the final page of a multi-page table, the page number is raised and printed
                ' together with the copy line. A table that fits on one page never raises
                ' nrStrony, so it gets the copy line only, with no number.
                If nrStrony > 0 And wydruk = False Then
                    nrStrony = nrStrony + 1
                    e.Graphics.DrawString("Strona " & nrStrony.ToString, NoweZ17,
                        New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(740, 15))

                    e.Graphics.DrawString(copy, NoweZ17,
                        New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(xn, yn + pp1 * (ij - wierszPocz) + pp1 + 3))
                    e.HasMorePages = False
                ElseIf wydruk = False Then
                    e.Graphics.DrawString(copy, NoweZ17,
                        New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(xn, yn + pp1 * (ij - wierszPocz) + pp1 + 3))
                End If
            End If
        ElseIf Microsoft.VisualBasic.Left(horoskop, 9) = "kalendarz" Then
            Dim Visible1 As Boolean = False
            Dim color1 As System.Drawing.Brush = System.Drawing.Brushes.White
            Dim ckol As String = "^_\]"
            ' Month grid of seven columns and five or six week rows, drawn from the shared
            ' panTabela and the TABKDRUK, TABKRODZ and TABKDATA arrays; it always fits on one
            ' page.
            xn = 40
            ' CShort(True) is -1, so yn is 80 for "kalendarzBio" or when ved is set, and 70
            ' otherwise; this leaves room for the second header line at y 54.
            yn = 70 - 10 * CShort(horoskop = "kalendarzBio" Or ved = True)
            pp1 = 20   'stala wysokość linii tabeli
            pp2 = 155
            szerokosc(0) = xn

            ' Left edges step by 155 from 40: 40, 195, 350, 505, 660, 815, 970. The right edge is
            ' 1125, which is the same point that lblData is right-aligned to.
            For x As Int16 = 1 To 6
                szerokosc(x) = szerokosc(x - 1) + pp2
            Next
            ' This width of lblOsoba is measured once and used to place the ayanamsa label 10
            ' units after the person line in both the Bio and Tranzyt cases.
            dlugosc = e.Graphics.MeasureString(frmKalendarz.lblOsoba.Text, NoweZ12).Width

            e.Graphics.DrawString(frmKalendarz.lblKalendarz.Text, NoweZ12,
                System.Drawing.Brushes.Black, New PointF(80, 34))
            If horoskop = "kalendarzBio" Then
                e.Graphics.DrawString(frmKalendarz.lblOsoba.Text, NoweZ12,
                    System.Drawing.Brushes.Black, New PointF(xn, 54))
                e.Graphics.DrawString(frmKalendarz.lblAyanamsa.Text, NoweZ12,
                    System.Drawing.Brushes.Black, New PointF(xn + dlugosc + 10, 54))
            ElseIf horoskop = "kalendarzTranzyt" Then
                e.Graphics.DrawString(frmKalendarz.lblOsoba.Text, NoweZ12,
                    System.Drawing.Brushes.Black, New PointF(xn, 54))
                If ved = True Then
                    e.Graphics.DrawString(frmKalendarz.lblAyanamsa.Text, NoweZ12,
                        System.Drawing.Brushes.Black, New PointF(xn + dlugosc + 10, 54))
                End If
            ElseIf horoskop = "kalendarz" And ved = True Then
                e.Graphics.DrawString(frmKalendarz.lblAyanamsa.Text, NoweZ12,
                    System.Drawing.Brushes.Black, New PointF(80, 54))
            End If
            dlugosc = e.Graphics.MeasureString(frmKalendarz.lblData.Text, NoweZ12).Width
            e.Graphics.DrawString(frmKalendarz.lblData.Text, NoweZ12,
                System.Drawing.Brushes.Black, New PointF(1125 - dlugosc, 34))

            ' The +10 * CShort term cancels the shift made to yn above, so the logo is always
            ' drawn at yB 58 (80 - 12 - 10 or 70 - 12), with the icon at (48, 30).
            Call drukujLogo(xn, yn - 12 + 10 * CShort(horoskop = "kalendarzBio" Or ved = True), e)
            kolR = System.Drawing.Color.White

            ' The weekday header row starts 10 units below yn; the cell grid starts 20 units
            ' further down, at yn + 20.
            yn += 10

            ' In colour mode, the weekday headers are white text on Navy, with Sunday (n = 6) on
            ' Red; in mono mode, they are black text in black boxes. tlo serves as the text brush
            ' for the header row.
            If Not wydruk_mono Then
                tlo = System.Drawing.Brushes.White
                For n As Int16 = 0 To 6
                    If Not wydruk_mono Then
                        If n < 6 Then
                            e.Graphics.FillRectangle(System.Drawing.Brushes.Navy,
                                New Rectangle(szerokosc(n), yn, pp2, pp1))
                        Else
                            e.Graphics.FillRectangle(System.Drawing.Brushes.Red,
                                New Rectangle(szerokosc(n), yn, pp2, pp1))
                        End If
                        e.Graphics.DrawRectangle(System.Drawing.Pens.White, szerokosc(n), yn, pp2, pp1)
                    Else
                        e.Graphics.DrawRectangle(System.Drawing.Pens.Black, szerokosc(n), yn, pp2, pp1)
                    End If
                Next n
            Else
                tlo = System.Drawing.Brushes.Black
                For n As Int16 = 0 To 6
                    e.Graphics.DrawRectangle(System.Drawing.Pens.Black, szerokosc(n), yn, pp2, pp1)
                Next n
            End If
            e.Graphics.DrawString("Poniedziałek", NoweZ11, tlo,
                New Rectangle(szerokosc(0), yn, pp2, pp1), format1)
            e.Graphics.DrawString("Wtorek", NoweZ11, tlo,
                New Rectangle(szerokosc(1), yn, pp2, pp1), format1)
            e.Graphics.DrawString("Sroda", NoweZ11, tlo,
                New Rectangle(szerokosc(2), yn, pp2, pp1), format1)
            e.Graphics.DrawString("Czwartek", NoweZ11, tlo,
                New Rectangle(szerokosc(3), yn, pp2, pp1), format1)
            e.Graphics.DrawString("Piątek", NoweZ11, tlo,
                New Rectangle(szerokosc(4), yn, pp2, pp1), format1)
            e.Graphics.DrawString("Sobota", NoweZ11, tlo,
                New Rectangle(szerokosc(5), yn, pp2, pp1), format1)
            e.Graphics.DrawString("Niedziela", NoweZ11, tlo,
                New Rectangle(szerokosc(6), yn, pp2, pp1), format1)
            ' tlo is reset to Black before the cell pass; the symbol-entry code below changes it
            ' only for recognised characters.
            tlo = System.Drawing.Brushes.Black
            Call SprawdzDzienTygodnia(1, mp, yp)
            ' If dt is 0 it becomes 7 (0 - 7 * -1); any other value is left unchanged.
            dt = dt - 7 * CShort(dt = 0)
            m = mp
            y = yp
            Call verdat()
            ' And binds tighter than Or here. Six rows of height 112 are used for "kalendarzBio",
            ' for wd 30 with dt 7, or for wd 31 with dt 6 or more; all other cases use five rows
            ' of height 137. The grid heights are 672 and 685.
            If horoskop = "kalendarzBio" Or wd = 30 And dt = 7 Or wd = 31 And dt >= 6 Then
                pp1 = 112    'wysokość komórki
            Else
                pp1 = 137
            End If
            ' The first pass draws every cell border and the cell's panTabela text at the top
            ' left; the second pass adds the entries and shades the empty cells.
            For isp As Int16 = 0 To 4 - CShort(pp1 = 112)
                For j As Int16 = 0 To 6
                    e.Graphics.DrawRectangle(System.Drawing.Pens.Black, szerokosc(j),
                        yn + 20 + pp1 * isp,
                        pp2, pp1)
                    e.Graphics.DrawString(panTabela(isp, j), NoweZ12,
                        System.Drawing.Brushes.Black, New Rectangle(szerokosc(j), yn + 20 + pp1 * isp,
                        pp2, pp1), format6)
                Next j
            Next isp
            For isp As Int16 = 0 To 4 - CShort(pp1 = 112)
                For j As Int16 = 0 To 6
                    wyraz = panTabela(isp, j)
                    ' VB treats Nothing as an empty string in this comparison, so a cell holding
                    ' only spaces counts as empty and is shaded.
                    If Trim(wyraz) <> Nothing Then
                        ' The trimmed cell text is used as the first index into the TABK arrays,
                        ' so every non-empty cell must convert to a valid number.
                        d = Trim(wyraz)
                        ik = 0
                        Visible1 = False
                        ' Slot 0 of TABKDRUK holds the entry count for that cell, and entries run
                        ' from 1 to that count.
                        For n As Integer = 1 To TABKDRUK(d, 0)
                            ' wyraz1 and wyraz2 are refreshed only for positive TABKRODZ values;
                            ' for any other entry they keep the text of the previous entry.
                            If TABKRODZ(d, n) > 0 Then
                                wyraz1 = TABKDRUK(d, n)
                                wyraz2 = TABKDATA(d, n)
                            End If
                            ' Any value below 7 sets ik to 1 for the Bio layout below. Values 1
                            ' and 2 draw the ZacmaK or ZacmaS image, and values 3 to 6 draw a Faza
                            ' image; all three are 20-unit icons in the cell's top-right corner.
                            If TABKRODZ(d, n) < 7 Then
                                ik = 1
                                If TABKRODZ(d, n) > 2 Then
                                    ' The file number is the kind minus 3; for example, kind 4
                                    ' loads Faza1.bmp from the Kalendarz folder. The file must
                                    ' exist, or the Bitmap constructor throws and the page fails.
                                    Using bmpFaza As New Bitmap(Application.StartupPath & "\Kalendarz\Faza" &
                                        (TABKRODZ(d, n) - 3).ToString & ".bmp")
                                        e.Graphics.DrawImage(bmpFaza, szerokosc(j) + pp2 - 22,
                                            yn + 22 + pp1 * isp, 20, 20)
                                    End Using
                                    ' The text is right-aligned in a box whose right edge is at
                                    ' szerokosc(j) + 129, so it ends just left of the icon, which
                                    ' starts at szerokosc(j) + 133.
                                    e.Graphics.DrawString(wyraz1 + wyraz2, NoweZ06,
                                        System.Drawing.Brushes.Black,
                                        New Rectangle(szerokosc(j) - 26, yn + 24 + pp1 * isp,
                                        pp2, pp1), format3)
                                ElseIf TABKRODZ(d, n) = 1 Then
                                    Using bmpZacma As New Bitmap(Application.StartupPath & "\Kalendarz\ZacmaK.bmp")
                                        e.Graphics.DrawImage(bmpZacma,
                                            szerokosc(j) + pp2 - 22, yn + 22 + pp1 * isp, 20, 20)
                                    End Using
                                    ' Entries of kind 1 and 2 are printed in red; entries of kinds
                                    ' 3 to 6 are printed in black.
                                    e.Graphics.DrawString(wyraz1 + wyraz2, NoweZ06,
                                        System.Drawing.Brushes.Red,
                                        New Rectangle(szerokosc(j) - 26, yn + 24 + pp1 * isp, pp2, pp1), format3)
                                ElseIf TABKRODZ(d, n) = 2 Then
                                    Using bmpZacma As New Bitmap(Application.StartupPath & "\Kalendarz\ZacmaS.bmp")
                                        e.Graphics.DrawImage(bmpZacma,
                                            szerokosc(j) + pp2 - 22, yn + 22 + pp1 * isp, 20, 20)
                                    End Using
                                    e.Graphics.DrawString(wyraz1 + wyraz2, NoweZ06,
                                        System.Drawing.Brushes.Red,
                                        New Rectangle(szerokosc(j) - 26, yn + 24 + pp1 * isp, pp2, pp1), format3)
                                End If

                            ElseIf TABKRODZ(d, n) = 16 Then
                                If horoskop = "kalendarzBio" Then
                                    ' If ik is 1 it advances by 2; otherwise it advances by 1.
                                    ' Starting from 0, ik goes 1, 3, 4, and each line sits 16
                                    ' units below the one before (16 * (ik - 1)).
                                    ik += 1 - CShort(ik = 1)
                                    ' The limit is 7 for 112-high cells and 9 for 137-high cells.
                                    ' Shorter lists get one centred column, whose last line starts
                                    ' at 24 + 16 * 5 = 104 or 24 + 16 * 7 = 136, within the cell.
                                    If CInt(TABKDRUK(d, 0)) < 9 + 2 * CShort(pp1 = 112) Then
                                        e.Graphics.DrawString(wyraz1, NoweZ02,
                                            System.Drawing.Brushes.Blue,
                                            New Rectangle(szerokosc(j) - 20, yn + 24 + 16 * (ik - 1) + pp1 * isp, pp2, pp1), format4)
                                        e.Graphics.DrawString(wyraz2, NoweZ06,
                                            System.Drawing.Brushes.Blue,
                                            New Rectangle(szerokosc(j) + 25, yn + 24 + 16 * (ik - 1) + pp1 * isp, pp2, pp1), format4)
                                    Else
                                        If ik < 9 + 2 * CShort(pp1 = 112) Then
                                            e.Graphics.DrawString(wyraz1, NoweZ02,
                                                System.Drawing.Brushes.Blue,
                                                New Rectangle(szerokosc(j) + 2, yn + 24 + 16 * (ik - 1) + pp1 * isp, pp2, pp1), format6)
                                            e.Graphics.DrawString(wyraz2, NoweZ06,
                                                System.Drawing.Brushes.Blue,
                                                New Rectangle(szerokosc(j) + 42, yn + 24 + 16 * (ik - 1) + pp1 * isp, pp2, pp1), format6)
                                        Else
                                            ' Entries at or beyond the limit move to a right
                                            ' column at +78 and +118. The row offset minus 5 (for
                                            ' 112) or minus 7 (for 137) starts that column level
                                            ' with the third line: 16 * 2 = 32 below the first
                                            ' line.
                                            e.Graphics.DrawString(wyraz1, NoweZ02,
                                                System.Drawing.Brushes.Blue,
                                                New Rectangle(szerokosc(j) + 78, yn + 24 + 16 * (ik - 7 - 2 * CShort(pp1 = 112)) + pp1 * isp, pp2, pp1), format6)
                                            e.Graphics.DrawString(wyraz2, NoweZ06,
                                                System.Drawing.Brushes.Blue,
                                                New Rectangle(szerokosc(j) + 118, yn + 24 + 16 * (ik - 7 - 2 * CShort(pp1 = 112)) + pp1 * isp, pp2, pp1), format6)
                                        End If
                                    End If
                                Else
                                    ' Outside "kalendarzBio", the entry number n sets the line
                                    ' position directly, so entry n sits 16 * (n - 1) below the
                                    ' cell's first text line.
                                    If CShort(TABKDRUK(d, 0)) < 9 + 2 * CShort(pp1 = 112) Then
                                        e.Graphics.DrawString(wyraz1, NoweZ02,
                                            System.Drawing.Brushes.Blue,
                                            New Rectangle(szerokosc(j) - 20, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                        e.Graphics.DrawString(wyraz2, NoweZ06,
                                            System.Drawing.Brushes.Blue,
                                            New Rectangle(szerokosc(j) + 25, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                    Else
                                        ' In long lists, the first two entries stay centred across
                                        ' the cell, entries 3 up to the limit form a left column,
                                        ' and the rest go to the right column.
                                        If n < 3 Then
                                            e.Graphics.DrawString(wyraz1, NoweZ02,
                                                System.Drawing.Brushes.Blue,
                                                New Rectangle(szerokosc(j) - 15, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                            e.Graphics.DrawString(wyraz2, NoweZ06,
                                                System.Drawing.Brushes.Blue,
                                                New Rectangle(szerokosc(j) + 20, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                        Else
                                            If n < 9 + 2 * CShort(pp1 = 112) Then
                                                e.Graphics.DrawString(wyraz1, NoweZ02,
                                                    System.Drawing.Brushes.Blue,
                                                    New Rectangle(szerokosc(j) + 2, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format6)
                                                e.Graphics.DrawString(wyraz2, NoweZ06,
                                                    System.Drawing.Brushes.Blue,
                                                    New Rectangle(szerokosc(j) + 42, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format6)
                                            Else
                                                ' For example, with 137-high cells, entry 9 uses
                                                ' offset 16 * (9 - 7) = 32, the same row as entry 3
                                                ' in the left column.
                                                e.Graphics.DrawString(wyraz1, NoweZ02,
                                                    System.Drawing.Brushes.Blue,
                                                    New Rectangle(szerokosc(j) + 78, yn + 24 + 16 * (n - 7 - 2 * CShort(pp1 = 112)) + pp1 * isp, pp2, pp1), format6)
                                                e.Graphics.DrawString(wyraz2, NoweZ06,
                                                    System.Drawing.Brushes.Blue,
                                                    New Rectangle(szerokosc(j) + 118, yn + 24 + 16 * (n - 7 - 2 * CShort(pp1 = 112)) + pp1 * isp, pp2, pp1), format6)
                                            End If
                                        End If
                                    End If
                                End If
                            ElseIf TABKRODZ(d, n) = 17 Then
                                ' The colour is chosen from the second character of wyraz1, or the
                                ' third when wyraz1 starts with a double quote.
                                If Microsoft.VisualBasic.Left(wyraz1, 1) = """" Then
                                    wyraz3 = Mid(wyraz1, 3, 1)
                                Else
                                    wyraz3 = Mid(wyraz1, 2, 1)
                                End If
                                ' Three groups of characters map to DarkOrange, Green and Red. Any
                                ' other character leaves tlo at its current value, which is Black
                                ' or the colour of an earlier kind-17 entry.
                                If wyraz3 = "[" Then
                                    tlo = System.Drawing.Brushes.DarkOrange
                                ElseIf wyraz3 = "." Or wyraz3 = "]" Or wyraz3 = "'" Then
                                    tlo = System.Drawing.Brushes.Green
                                ElseIf wyraz3 = ";" Or wyraz3 = "/" Or wyraz3 = "," Then
                                    tlo = System.Drawing.Brushes.Red
                                End If
                                ' The positions follow the same limit and column rules as kind 16
                                ' outside "kalendarzBio", but use the brush chosen above instead
                                ' of blue.
                                If CShort(TABKDRUK(d, 0)) < 9 + 2 * CShort(pp1 = 112) Then
                                    e.Graphics.DrawString(wyraz1, NoweZ02,
                                        tlo,
                                        New Rectangle(szerokosc(j) - 20, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                    e.Graphics.DrawString(wyraz2, NoweZ06,
                                        tlo,
                                        New Rectangle(szerokosc(j) + 25, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                Else
                                    If n < 3 Then
                                        e.Graphics.DrawString(wyraz1, NoweZ02,
                                            tlo,
                                            New Rectangle(szerokosc(j) - 15, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                        e.Graphics.DrawString(wyraz2, NoweZ06,
                                            tlo,
                                            New Rectangle(szerokosc(j) + 20, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format4)
                                    ElseIf n < 9 + 2 * CShort(pp1 = 112) Then
                                        e.Graphics.DrawString(wyraz1, NoweZ02,
                                            tlo,
                                            New Rectangle(szerokosc(j) + 2, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format6)
                                        e.Graphics.DrawString(wyraz2, NoweZ06,
                                            tlo,
                                            New Rectangle(szerokosc(j) + 42, yn + 24 + 16 * (n - 1) + pp1 * isp, pp2, pp1), format6)
                                    Else
                                        e.Graphics.DrawString(wyraz1, NoweZ02,
                                            tlo,
                                            New Rectangle(szerokosc(j) + 78, yn + 24 + 16 * (n - 7 - 2 * CShort(pp1 = 112)) + pp1 * isp, pp2, pp1), format6)
                                        e.Graphics.DrawString(wyraz2, NoweZ06,
                                            tlo,
                                            New Rectangle(szerokosc(j) + 118, yn + 24 + 16 * (n - 7 - 2 * CShort(pp1 = 112)) + pp1 * isp, pp2, pp1), format6)
                                    End If
                                End If
                            End If
                        Next
                    Else
                        ' Cells with no text are shaded LightSteelBlue over the border drawn in
                        ' the first pass; the outer frame is drawn again afterwards.
                        e.Graphics.FillRectangle(System.Drawing.Brushes.LightSteelBlue,
                            New Rectangle(szerokosc(j), yn + 20 + pp1 * isp,
                            pp2, pp1))
                    End If
                Next j
            Next isp
            ' tlo is reset to Black after the grid; it is not used again before the handler ends.
            tlo = System.Drawing.Brushes.Black
            ' The copy line is printed 3 units below the grid bottom: yn + 20 + 685 for five rows
            ' of 137, or yn + 20 + 672 for six rows of 112.
            e.Graphics.DrawString(copy, NoweZ17,
                New System.Drawing.SolidBrush(System.Drawing.Color.Black), New PointF(xn, yn + 23 + pp1 * (5 - CShort(pp1 = 112))))
            ' The outer frame is 7 * 155 = 1085 wide and covers the header row plus all week rows:
            ' height 705 for five rows or 692 for six.
            e.Graphics.DrawRectangle(System.Drawing.Pens.Black, xn, yn, 7 * pp2, 20 + (5 - CShort(pp1 = 112)) * pp1)

        End If
        ' Every page that reaches this point has created all 26 fonts, whichever layout ran, so
        ' each is disposed here; the StringFormats and any SolidBrush created during the page are
        ' not.
        For Each czcionka As System.Drawing.Font In {NoweZ01, NoweZ02, NoweZ03, NoweZ04, NoweZ05, NoweZ06, NoweZ07, NoweZ08, NoweZ09, NoweZ10,
                NoweZ11, NoweZ12, NoweZ13, NoweZ14, NoweZ15, NoweZ16, NoweZ17, NoweZ18, NoweZ19, NoweZ20,
                NoweZ21, NoweZ22, NoweZ23, NoweZ24, NoweZ25, nowy04}
            czcionka.Dispose()
        Next
    End Sub
End Class
