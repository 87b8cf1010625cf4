' Runs the magnified chart window: hover hints over chart points, painting, printing to a printer
' or a PDF file, the aspect-line table and its menu toggles, and a clock in the menu. On mouse
' movement the cursor is turned into form coordinates and tested against the screen position of
' each point in the shared s1 array, and lblTermy gets a text whose kind depends on leonzodiak,
' ter and terEgip. Screen painting and page printing both call rysuj, so screen and paper share
' one drawing path. The shared flags drukuj, pdf and wydruk_mono are set before Print and cleared
' after it, and closing restores o1 from o1Old and re-enables frmAstrolog.
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    #Region "...Zdarzenia"

    ''Zdarzenie : Poruszanie myszką
    Private Sub frmLupa_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove

        'Wyświetla krótkie nazwy terminów w masce planet/aspektów

        'Pomoc na mundoskopie jest niewskazana bo zasłania kąt asc
        If horoskop = "mundoskop" And naszaStopka = False And Trim(nazwisko) <> "Jan Kowalski" Then Exit Sub

        'Definicje:

        'w - numer wyświetlanego elementu,
        'wyraz - elementy horoskopu
        'wyraz1 - władca termy
        'wyraz2 - element dekanatu
        'stb - wysokokość środka bieguna od centrum tarczy pośrednio w pozycji asc od dolnego kata arkusza
        'x,y - współrzędne punktu wskaźnika myszki
        'y1,y2 - współrzędne koordynatów horoskopu na arkuszu
        'j,m - pomocnicze terminu
        'i - stopień w znaku
        'n - numer termy w znaku

        Dim w As Integer, n As Short, i As Short, j As Short, li As Short
        Dim m As Short
        Dim wyraz4 As String, st As Double
        Dim c As Double, d As Double
        Dim x As Single, y As Single
        Dim wyraz5 As String

        ' For mundoskop or leonzodiak = 2, points 19 and 20 are temporarily replaced by the
        ' opposites of points 13 and 14, wrapped into 0..360. The originals are held in c and d
        ' and put back on both exit paths. Example: s1(13) = 250 gives 430 - 360 * Int(430 / 360)
        ' = 70.
        If horoskop = "mundoskop" Or leonzodiak = 2 Then
            c = s1(19) : d = s1(20)
            s1(19) = s1(13) + 180 - 360 * Int((s1(13) + 180) / 360)
            s1(20) = s1(14) + 180 - 360 * Int((s1(14) + 180) / 360)
        End If


        wyraz5 = "Barana    Byka      Bliźniąt  Raka      Lwa       Panny     Wagi      Skorpiona Strzelca  KoziorożcaWodnika   Ryb"
        wyraz4 = " I   II III  IV  V   VI VII VIII IX  X  XI  XII "
        ' stb is added to every longitude before fnx/fny, so all marker positions below are
        ' computed with this offset.
        stb = 90 - xx1(1) 'Wysokokość środka bieguna od centrum tarczy pośrednio w pozycji asc od dolnego kata arkusza

        ' The fixed offsets 16 and 42 are subtracted as given; the label position later adds the
        ' same 16 back to x.
        x = MousePosition.X - Left - 16
        y = MousePosition.Y - Top - 42

        ' The hit area is the square of side 2 * o0 centred on (m0, n0). Outside it the label is
        ' cleared and points 19 and 20 are restored before leaving.
        If x < m0 - o0 Or x > m0 + o0 Or y < n0 - o0 Or y > n0 + o0 Then 'Mysz musi być wewnątrz kola horoskopu
            lblTermy.Visible = False
            lblTermy.Text = Nothing
            If horoskop = "mundoskop" Or leonzodiak = 2 Then s1(19) = c : s1(20) = d
            Exit Sub
        End If

        ' Results from the previous move are cleared so a stale name cannot be shown; st is a
        ' local and starts at 0 on every call.
        wyraz = Nothing : wyraz1 = Nothing
        lblTermy.Visible = False
        lblTermy.Text = Nothing


        ' Elements 1 to 20 are scanned and the scan stops at the first whose marker lies within 3
        ' pixels of the cursor on both axes. Elements with s1 outside the open range 0..1000 are
        ' skipped.
        For w = 1 To 20 'Pętla wszystkich elementów horoskopu

            ' With typ = 1 and bezdom1 = "t", elements 13, 14, 19 and 20 are never matched.
            If (w = 13 Or w = 14 Or w > 18) And typ = 1 And bezdom1 = "t" Then
                mx = 0 : ny = 0 'Jezeli dla osób bezdomnych nie podano, to nie wyświetlaj: planet Leon: , wierzchołka Leon: , ascendentu Leon: ,
            ElseIf s1(w) < 1000 And s1(w) > 0 Then
                ' st is the 1-based whole degree used to index LeonaStopnie and sabian; s1 = 45.7
                ' gives st = 46.
                st = Int(s1(w)) + 1 'Liczba stopni elementu

                ' Despite the names, y1 and y2 are the horizontal and vertical screen coordinates
                ' of the marker on the radius midway between o0 and o1.
                y1 = m0 - fnx((o0 + o1) / 2, stb + s1(w)) 'Działko egipskie
                y2 = n0 + fny((o0 + o1) / 2, stb + s1(w)) 'Działko egipskie

                If horoskop = "mundoskop" Then
                    'Na mappie ptolemeusza nie wyświetla się oznaczenia elementu.
                ElseIf ter = True And Math.Abs(y1 - x) < 3 And Math.Abs(y2 - y) < 3 And y1 <> 0 And y2 <> 0 Then

                    ' j is 5 times the sign index, the first of that sign's five term entries. m =
                    ' 6 * j equals 30 times the sign index, the sign's starting longitude.
                    ' Example: s1 = 45.7 gives j = 5 and m = 30.
                    j = 5 * Int(s1(w) / 30) 'Nr dekanatu kraju
                    m = 6 * j

                    'Określanie terminów egipskich/ptolemejskich

                    For n = 1 To 5
                        ' Each term width is a two-character number read at position 2 * (j + n) -
                        ' 1 from term1 (Egyptian) or term3, and it is added to m. The first term
                        ' whose running end exceeds the longitude is the one that contains it.
                        If terEgip = True Then
                            li = Mid(term1, 2 * (j + n) - 1, 2)
                        Else
                            li = Mid(term3, 2 * (j + n) - 1, 2)
                        End If
                        m = m + li
                        If s1(w) < m Then
                            If terEgip = True Then
                                ' The term's ruler is one character at position j + n of term2 or
                                ' term4. Codes 1 to 5 become planet names and any other character
                                ' is left unchanged.
                                wyraz1 = Mid(term2, j + n, 1)
                            Else
                                wyraz1 = Mid(term4, j + n, 1)
                            End If

                            If wyraz1 = "1" Then
                                wyraz1 = "Merkurego"
                            ElseIf wyraz1 = "2" Then
                                wyraz1 = "Wenus"
                            ElseIf wyraz1 = "3" Then
                                wyraz1 = "Marsa"
                            ElseIf wyraz1 = "4" Then
                                wyraz1 = "Jowisza"
                            ElseIf wyraz1 = "5" Then
                                wyraz1 = "Saturna"
                            End If

                            ' j and i are reused here: j becomes the sign index 0..11 and i the
                            ' 1-based degree within the sign. Example: 45.7 gives j = 1 and i =
                            ' 16.
                            j = Int(s1(w) / 30) 'Nr znaku zodiaku
                            i = Int(s1(w) - 30 * j) + 1 'stopień w znaku

                            wyraz2 = Nothing

                            wyraz3 = "Marsa    Słońca   Wenus    MerkuregoKsiężyca Saturna  Jowisza  " 'Naprzemianleg panowania dekanatu kraju

                            ' The decan ruler index is 3 * sign + decan (0..2) + 1, taken mod 7.
                            ' CShort(True) is -1, so a result of 0 becomes 7. Example: sign 1,
                            ' degree 16 gives 5, the fifth nine-character slot of wyraz3.
                            li = CShort(3 * j + Int((i - 1) / 10) + 1)
                            li = li Mod 7
                            li = li - 7 * CShort(li = 0)
                            ' wyraz5 holds twelve sign names in ten-character slots, and Mid at 10
                            ' * j + 1 picks sign j.
                            wyraz2 = "(" + i.ToString() + "° " + Trim(Mid(wyraz5, 10 * j + 1, 10)) + ")" 'Dekan na którym znajduje się element
                            wyraz3 = "Dekanat " + Trim(Mid(wyraz3, 9 * li - 8, 9))

                            Exit For
                        End If
                    Next n

                ElseIf leonzodiak = 1 Then
                    ' For leonzodiak = 1 the marker is recomputed on the ring midway between o2
                    ' and o3, which replaces the position computed above. wyraz3 records which
                    ' kind of text to build.
                    y1 = m0 - fnx((o2 + o3) / 2, stb + s1(w)) 'Działko leon zodiak
                    y2 = n0 + fny((o2 + o3) / 2, stb + s1(w)) 'Działko leon zodiak
                    wyraz3 = "Leon"
                ElseIf leonzodiak = 2 Then
                    wyraz3 = "Sabian"
                    ' For Sabian only elements 1, 2, 13, 14, 19 and 20 move to the o2/o3 ring; the
                    ' others keep the o0/o1 position.
                    If w < 3 Or w = 13 Or w = 14 Or w > 18 Then
                        y1 = m0 - fnx((o2 + o3) / 2, stb + s1(w))
                        y2 = n0 + fny((o2 + o3) / 2, stb + s1(w))
                    End If
                End If

                ' This second test uses whichever position was last computed, so the term branch
                ' is taken only while the cursor is on the o0/o1 ring.
                If Math.Abs(y1 - x) < 3 And Math.Abs(y2 - y) < 3 And y1 <> 0 And y2 <> 0 Then

                    If w < 13 Then 'Planeta
                        ' planetyy has seven-character slots for elements 1 to 12. Elements 13 to
                        ' 20 use planetyLeon2 (twelve characters) or planetyLeon1 (thirteen),
                        ' indexed by w - 12, so element 13 takes the first slot of either.
                        wyraz = Trim(Mid(planetyy, 7 * w - 6, 7)) + " "
                    ElseIf leonzodiak = 2 Then 'Leon Sabian faza
                        wyraz = Trim(Mid(planetyLeon2, 12 * (w - 12) - 11, 12)) + " "
                    Else
                        wyraz = Trim(Mid(planetyLeon1, 13 * (w - 12) - 12, 13)) + " " 'Ascendent, Licznik, SyzygiaLeon LacznikLeon
                    End If

                    Exit For
                End If
            End If
        Next w

        ' A label is built only when a name was found, a text kind is set and st is at most 360.
        If st < 361 And wyraz <> Nothing And wyraz3 <> Nothing Then

            If wyraz3 = "Leon" Then
                lblTermy.Text = wyraz + " " + LeonaStopnie(st) + " "
            ElseIf wyraz3 = "Sabian" Then
                ' Str puts a leading space before the degree. The two Sabian lines come from
                ' sabian(st, 1) and sabian(st, 2).
                wyraz = wyraz + "faza" + Str(st) : wyraz1 = sabian(st, 1) : wyraz2 = sabian(st, 2)
                lblTermy.Text = wyraz + vbCrLf + wyraz1
            ElseIf terEgip = True Then
                lblTermy.Text = wyraz + " " + wyraz2 + vbCrLf + "Terma egipska " + wyraz1 + vbCrLf + wyraz3
            Else
                lblTermy.Text = wyraz + " " + wyraz2 + vbCrLf + "Terma ptolemejska " + wyraz1 + vbCrLf + wyraz3
            End If

            ' The label is placed 11 pixels below the cursor and, below, 16 pixels to its right.
            lblTermy.Top = y + 11 'Umieść opis w odniesieniu do górnego kąta myszki                
            If wyraz3 <> "Leon" And wyraz3 <> "Sabian" And wyraz <> Nothing Then
                lblTermy.Height = 60 'Pierwotnie 25
                ' CShort(True) is -1, so Egyptian terms give a width of 210 and Ptolemaic terms
                ' 220. A label that would run past hOld is pulled up.
                lblTermy.Width = 220 + 10 * CShort(terEgip)
                If lblTermy.Top > hOld - lblTermy.Height Then lblTermy.Top = hOld - 60 + 27
            ElseIf wyraz3 = "Leon" Then
                lblTermy.Width = 270
                ' One row of 20 pixels is added per 35 characters of text, plus three rows; 80
                ' characters gives 20 * (2 + 3) = 100.
                lblTermy.Height = 20 * (Int(Len(LeonaStopnie(st)) / 35) + 3)
                If lblTermy.Top > Me.Height - lblTermy.Height Then lblTermy.Top = Me.Height - lblTermy.Height - 60
            ElseIf wyraz3 = "Sabian" Then
                lblTermy.Width = 270
                ' The Sabian text is rebuilt with the second sabian line appended, replacing the
                ' two-line text set above, and its height counts both lines.
                lblTermy.Text = wyraz + vbCrLf + wyraz1 + vbCrLf + wyraz2 + " "
                lblTermy.Height = 20 * (Int((Len(wyraz1) + Len(wyraz2)) / 35) + 3)
                If lblTermy.Top > Me.Height - lblTermy.Height Then lblTermy.Top = Me.Height - lblTermy.Height - 60
            End If

            lblTermy.Left = x + 16 'Umieść opis w odniesieniu do lewego kąta myszki
            lblTermy.BorderStyle = BorderStyle.FixedSingle
            lblTermy.BackColor = Color.FromArgb(255, 255, 255, 192)
            lblTermy.ForeColor = Color.Black
            lblTermy.Visible = True
            lblTermy.Refresh()
        ElseIf wyraz = Nothing Then
            lblTermy.Visible = False
            lblTermy.Text = Nothing
        End If

        ' This restores the points 19 and 20 saved at entry, so the substitution never outlasts
        ' one mouse event.
        If horoskop = "mundoskop" Or leonzodiak = 2 Then s1(19) = c : s1(20) = d

    End Sub

    ''' <summary>
    ''' PrintPage calls the same rysuj with the printer's Graphics.
    ''' </summary>
    Private Sub frmLupa_Paint(sender As Object, e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        'Rysuj arkusz
        rysuj(e.Graphics)

    End Sub

    ''' <summary>
    ''' Prints straight away without a dialog. The PDF check reads the printer name PrintDocument1
    ''' held before PrintDialog1's settings are assigned below.
    ''' </summary>
    Private Sub imgDruk_Click(sender As Object, e As System.EventArgs) Handles imgDruk.Click

        Dim i As Short, drukarka As String, Z As Color

        drukarka = PrintDocument1.PrinterSettings.PrinterName
        pdf = False : drukuj = False

        ' atrament is saved and restored so that a change made while printing does not outlast the
        ' print.
        Z = atrament

        ' Every three-character window of the printer name is compared case-insensitively with
        ' "pdf". A name shorter than three characters skips the loop and leaves pdf False.
        For i = 1 To Len(drukarka) - 2
            wyraz = Mid(drukarka, i, 3)

            If LCase(wyraz) = "pdf" Then
                pdf = True
                Exit For
            End If
        Next i

        'Trzeba sprawdzić czy ścieżka istnieje
        If pdf = True And zapisPDF = True Then
            ' sciezynka, used below as the output file name, is read only after this call.
            Proced.sciezkaPDF()
        End If

        ' drukuj stays True for the whole Print call and is cleared right after it.
        drukuj = True

        'Drukuj bezpośrednio do drukarki lub w PDF
        With PrintDocument1
            .PrinterSettings = PrintDialog1.PrinterSettings
            .PrinterSettings.DefaultPageSettings.Landscape = True

            If pdf = True And zapisPDF = True Then
                ' PrintToFile is switched off again after printing, so later prints go to the
                ' device.
                .PrinterSettings.PrintToFile = True
                .PrinterSettings.PrintFileName = sciezynka
                .Print()
                .PrinterSettings.PrintToFile = False
                MsgBox("Obraz powiększonego horoskopu zapisano w pliku " + sciezynka, MsgBoxStyle.Information, "Zapis powiększonego horoskopu do pliku PDF")
            Else
                ' StandardPrintController prints without the status dialog that WinForms shows by
                ' default.
                .PrintController = New System.Drawing.Printing.StandardPrintController
                .Print()
            End If
        End With

        drukuj = False : pdf = False
        atrament = Z

    End Sub

    ''' <summary>
    ''' Each print job starts from a fresh landscape PageSettings. For PDF output the document name
    ''' is taken from sciezka.
    ''' </summary>
    Private Sub PrintDocument1_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument1.BeginPrint

        'Podstawowe ustawienie stron

        Dim objPageSettings As New System.Drawing.Printing.PageSettings

        PrintDocument1.DefaultPageSettings = objPageSettings
        PrintDocument1.DefaultPageSettings.Landscape = True

        If pdf = True And zapisPDF = True Then
            PrintDocument1.DocumentName = sciezka
        End If

        PrintPreviewDialog1.Document = PrintDocument1

    End Sub

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        'Drukowanie jest samym rysowaniem, grafiką 

        Dim myPageSettings As System.Drawing.Printing.PageSettings, tlo As Byte

        ' For monochrome output, Deklar.tlo and kolor are zeroed for the page. Afterwards tlo is
        ' restored and kolor is set to 1 when tlo > 0, else 0, because -(True) = 1.
        If wydruk_mono = True Then tlo = Deklar.tlo : Deklar.tlo = 0 : kolor = 0

        'Margines strony
        myPageSettings = New System.Drawing.Printing.PageSettings
        ' PageSettings margins are in hundredths of an inch.
        With myPageSettings
            .Margins.Left = 74
            .Margins.Top = 96
            .Landscape = True
        End With
        PrintDocument1.DefaultPageSettings = myPageSettings

        'Rysuj
        rysuj(e.Graphics)

        ' The whole chart fits on one page, so the job always ends after this page.
        e.HasMorePages = False

        If wydruk_mono = True Then Deklar.tlo = tlo : kolor = -(Deklar.tlo > 0)

    End Sub

    ''' <summary>
    ''' Same flow as imgDruk, but only after the user confirms PrintDialog1, and the PDF check uses
    ''' the printer chosen there.
    ''' </summary>
    Private Sub mnuDruk_Click(sender As Object, e As System.EventArgs) Handles mnuDruk.Click
        Dim i As Short, drukarka As String

        'Drukuj
        If PrintDialog1.ShowDialog() = DialogResult.OK Then

            drukuj = True 'Żeby się nie wyświetlał napis w linii stanu, rysunek jest piękniejszy bez napisów.
            PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
            PrintDocument1.PrinterSettings.DefaultPageSettings.Landscape = True

            'Sprawdź, czy jest wskazany wydruk do PDF
            drukarka = PrintDocument1.PrinterSettings.PrinterName

            For i = 1 To Len(drukarka) - 2
                wyraz = Mid(drukarka, i, 3)

                If LCase(wyraz) = "pdf" Then
                    pdf = True
                    Exit For
                End If
            Next i

            'Trzeba sprawdzić czy ścieżka istnieje
            If pdf = True And zapisPDF = True Then
                Proced.sciezkaPDF()
            End If

            With PrintDocument1

                'Trzeba zdefiniować sposób wydruku, bez tego "lupa" rzuca wyjątki oróżne
                'Więcej w : http://support.microsoft.com/kb/308405/pl
                .PrintController = New System.Drawing.Printing.StandardPrintController

                If pdf = True And zapisPDF = True Then
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    .PrinterSettings.PrintToFile = False
                    MsgBox("Obraz horoskopu zapisano w pliku " + sciezynka, MsgBoxStyle.Information, "Zapis do pliku PDF ")
                Else
                    .Print()
                End If
            End With

            ' Both flags are cleared only on the OK path, since nothing sets them otherwise.
            drukuj = False : pdf = False
        End If

    End Sub

    ''' <summary>
    ''' Printing and the aspect menu are available only while the window is narrower than pixX.
    ''' </summary>
    Private Sub frmLupa_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize

        imgDruk.Enabled = Me.Width < pixX
        mnuDruk.Enabled = Me.Width < pixX
        mnuAspekty.Enabled = Me.Width < pixX

        'Ukrywa tabelkę z numerami linii przy zmianie rozmiaru okna aby nie był rozdęty arkusz
        dgvTabela.Visible = False
        ' The table is hidden during the repaint. It is shown again only when the window is
        ' narrower than pixX and selected-lines mode (mnuLinieNie) is enabled.
        Me.Refresh()

        'Przywróć tabelkę
        If Me.Width < pixX And mnuLinieNie.Enabled = True Then
            dgvTabela.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Leaving magnification restores o1 from o1Old. The main form is made opaque and its menu
    ''' re-enabled only after this window closes.
    ''' </summary>
    Private Sub mnuZamknij_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuZamknij.Click
        'Zamknij lupę. Rysunek jest w pamięci programu, na ekranie go nie widać
        lupa = False
        o1 = o1Old 'Wyłącz powiększenie, Lupę
        Me.Close()
        'Odblokuj formatkę frmAstrolog
        frmAstrolog.Opacity = 1
        frmAstrolog.menuForm.Enabled = True
    End Sub

    Private Sub dgvTabela_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvTabela.CellContentClick

        ' colLp holds a 1-based row number, hence the row index ij - 1, and the same value indexes
        ' tabas.
        ij = dgvTabela.CurrentRow.Cells.Item("colLp").Value 'Numer pozycji tabelki

        ' Clicks cycle a row's colour: yellow rows stay as they are, coloured rows go back to
        ' white, and white rows turn green when tabas is 2, 3 or 5 and red otherwise.
        If dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.FromArgb(255, 255, 128) Then
            'Linia aspektu pod kursorem
        ElseIf dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor <> Color.White Then
            dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(1).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(2).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(3).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(4).Style.BackColor = Color.White
            dgvTabela.Rows(ij - 1).Cells(5).Style.BackColor = Color.White
        ElseIf tabas(ij) = 2 Or tabas(ij) = 3 Or tabas(ij) = 5 Then
            'Aspekt harmonijny
            dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.FromArgb(128, 255, 128)
            dgvTabela.Rows(ij - 1).Cells(1).Style.BackColor = Color.FromArgb(128, 255, 128)
            dgvTabela.Rows(ij - 1).Cells(2).Style.BackColor = Color.FromArgb(128, 255, 128)
            dgvTabela.Rows(ij - 1).Cells(3).Style.BackColor = Color.FromArgb(128, 255, 128)
            dgvTabela.Rows(ij - 1).Cells(4).Style.BackColor = Color.FromArgb(128, 255, 128)
            dgvTabela.Rows(ij - 1).Cells(5).Style.BackColor = Color.FromArgb(128, 255, 128)
        Else
            'Aspekt nieharmonijny
            dgvTabela.Rows(ij - 1).Cells(0).Style.BackColor = Color.FromArgb(255, 128, 128)
            dgvTabela.Rows(ij - 1).Cells(1).Style.BackColor = Color.FromArgb(255, 128, 128)
            dgvTabela.Rows(ij - 1).Cells(2).Style.BackColor = Color.FromArgb(255, 128, 128)
            dgvTabela.Rows(ij - 1).Cells(3).Style.BackColor = Color.FromArgb(255, 128, 128)
            dgvTabela.Rows(ij - 1).Cells(4).Style.BackColor = Color.FromArgb(255, 128, 128)
            dgvTabela.Rows(ij - 1).Cells(5).Style.BackColor = Color.FromArgb(255, 128, 128)
        End If

    End Sub

    ''' <summary>
    ''' Showing the table also enables selected-lines mode; hiding it disables that mode, so the
    ''' table and the mode stay paired.
    ''' </summary>
    Private Sub mnuTabelkaTak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTabelkaTak.Click
        'Menu do górnego menu
        dgvTabela.Visible = True
        tabelka()
        mnuLinieNie.Enabled = True
        mnuTabelkaTak.Enabled = False
        mnuTabelkaNie.Enabled = True
    End Sub

    Private Sub mnuTabelkaNie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuTabelkaNie.Click
        'Menu do górnego menu
        dgvTabela.Visible = False
        mnuLinieNie.Enabled = False
        mnuTabelkaNie.Enabled = False
        mnuTabelkaTak.Enabled = True
    End Sub

    ''' <summary>
    ''' linasp and odkryj pick the line mode: 1 with "" draws all lines, 1 with "linie" draws the
    ''' selected ones, and 0 draws none. Refresh repaints so the change shows at once.
    ''' </summary>
    Private Sub mnuLInieTak_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinieTak.Click

        'Pokaż wszystkie linie
        linasp = 1 : odkryj = ""
        Me.Refresh()

    End Sub

    Private Sub mnuLinieNIe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinieNie.Click

        'Usuń konkretne linie
        linasp = 1 : odkryj = "linie"
        Me.Refresh()

    End Sub

    Private Sub BrakLiniiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLinieBrak.Click

        'Usuń wszystkie linie
        linasp = 0 : odkryj = ""
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Each clock field is a two-character slice of ng at 2 * value + 1, so ng needs at least 120
    ''' characters to cover minute or second 59. A full repaint happens only when the minute
    ''' changes, after f, g, d, m and y are stored.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        Dim godz As Date = Date.Now

        If godz.Minute <> f Then

            mnuCzas.Text = "Czas : " & Mid(ng, 2 * Date.Now.Hour + 1, 2) & ":" & Mid(ng, 2 * Date.Now.Minute + 1, 2) & ":" & Mid(ng, 2 * Date.Now.Second + 1, 2)

            f = Now.Minute
            g = Now.Hour
            d = Now.Day
            m = Now.Month
            y = Now.Year
            Me.Refresh()
        Else

            mnuCzas.Text = "Czas : " & Mid(ng, 2 * Date.Now.Hour + 1, 2) & ":" & Mid(ng, 2 * Date.Now.Minute + 1, 2) & ":" & Mid(ng, 2 * Date.Now.Second + 1, 2)

        End If


    End Sub

    ''' <summary>
    ''' Leaving the menu clears the hint and the flag.
    ''' </summary>
    Private Sub mnuLinieNie_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinieNie.MouseLeave
        ToolTip1.SetToolTip(menuForm, Nothing)
        ToolTip = False
    End Sub

    ''' <summary>
    ''' The hint is armed only while selected-lines mode is enabled.
    ''' </summary>
    Private Sub mnuLinie_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinie.MouseEnter

        'Jeżeli wyłączona linia, to nie pokazywać podpowiedzi

        ToolTip = mnuLinieNie.Enabled

    End Sub

    Private Sub mnuLinie_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuLinie.MouseLeave
        ToolTip1.SetToolTip(menuForm, Nothing)
        ToolTip = False
    End Sub

    ''' <summary>
    ''' The hint is set once per entry, and clearing the flag stops SetToolTip from being repeated
    ''' on every move.
    ''' </summary>
    Private Sub mnuLinie_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles mnuLinie.MouseMove
        If ToolTip = True Then
            'UWAGA: jeżeli wstawisz spację przed apostrofem, to ToolTips nie będzie się wyświetlał
            ToolTip1.SetToolTip(menuForm, "W opcji Wykreślania linii wybranych, linię aspektu wybierzesz klikając w jej numer w tabeli")
        End If
        ToolTip = False
    End Sub

    #End Region


End Class
