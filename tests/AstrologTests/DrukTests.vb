' Print, PDF, image and copy of a drawn chart, from the chart's menu (Druk, the printer and PDF images, Obraz,
' Kopia) and from the magnifier (frmLupa). Printing needs a printer: on Linux the CUPS PDF printer (cups-pdf)
' as the default printer, which .ci/run sets up. Under Mono a print to file is PostScript, written by
' libgdiplus under the program's path as it stands: a file named "<folder>\Obrazy_pdf\<name>.pdf" beside the
' output folder.
Public Class DrukTests
    Implements IDisposable

    Private ReadOnly formy As WindowsApplication.My.MyProject.MyForms = Global.WindowsApplication.My.MyProject.Forms
    Private Shared ReadOnly Wyjatki As New List(Of Exception)
    Private Shared sluchaWyjatkow As Boolean

    Private Sub Wywolaj(obiekt As Object, nazwa As String)
        obiekt.GetType().GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obiekt, {Nothing, EventArgs.Empty})
    End Sub

    Private Sub Czekaj(gotowe As Func(Of Boolean))
        Dim koniec = Now.AddSeconds(10)
        Do
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop Until gotowe() Or Now > koniec
    End Sub

    ' Zofia Malinowska's radix chart drawn as a user draws it: Menu (from any chart back to the main menu) and
    ' Radix (both called directly: the menus are enabled only after the licence check), the person from the
    ' list, "Wykreśl horoskop", frm1's Paint. Start-up as Main leaves it behind the licence check: porownaj has
    ' run once (sprawdz), and Main takes the screen size before that check. The program shows frm1 as
    ' Me.Hide : frm1.Show : Me.Show; Mono keeps an MDI child that already had a window hidden when it is shown
    ' while the main window is hidden (Windows shows it), so it is shown here. Mono raises its own faults from
    ' the message loop (closed windows still get messages); without a handler it would end the application:
    ' they are kept.
    Private Sub Wykresl()
        Start.Uruchom()
        sprawdz = True
        pixX = Screen.PrimaryScreen.Bounds.Width : pixY = Screen.PrimaryScreen.Bounds.Height
        If Not sluchaWyjatkow Then AddHandler Application.ThreadException, Sub(o, e) Wyjatki.Add(e.Exception)
        sluchaWyjatkow = True
        Komunikaty.Odpowiadaj()
        formy.frmAstrolog.Show() : formy.frmAstrolog.Timer1.Stop()
        Wywolaj(formy.frmAstrolog, "mnuMenu_Click")
        Wywolaj(formy.frmAstrolog, "mnuRadix_Click")
        Wywolaj(formy.frmDane, "cboOsoby_DropDown")
        formy.frmDane.cboOsoby.SelectedIndex = formy.frmDane.cboOsoby.FindString("Malinowska")
        formy.frmDane.cmdWykreslHoroskop.PerformClick()
        If Not formy.frm1.Visible Then formy.frm1.Show()
        Czekaj(Function() Not wloz)
        formy.frmAstrolog.Timer1.Stop()
        Assert.True(formy.frm1.Visible And Not wloz)
    End Sub

    ' Each test hides the main window again, as the other tests of windows leave it.
    Public Sub Dispose() Implements IDisposable.Dispose
        formy.frmAstrolog.Timer1.Stop()
        formy.frmAstrolog.Hide()
    End Sub

    ' The file libgdiplus wrote under the program's literal path (see the top). The runtime maps the backslashes
    ' of any path it is given, so the file is found by listing the folder beside the output folder.
    Private Function Zapisany(sciezka As String) As FileInfo
        Dim folder As New DirectoryInfo(Application.StartupPath)
        Return folder.Parent.GetFiles().FirstOrDefault(Function(plik) plik.Name = folder.Name & sciezka.Substring(folder.FullName.Length))
    End Function

    Private Function Obraz(okno As Form) As Bitmap
        Dim bitmapa As New Bitmap(okno.Width, okno.Height)
        okno.DrawToBitmap(bitmapa, New Rectangle(0, 0, okno.Width, okno.Height))
        Return bitmapa
    End Function

    ' Kopia: a copy window (frmMala) keeps its own copy of the chart's record (druk0.prn as druk1.prn, ...) and
    ' draws the same chart from it, pixel for pixel.
    <Fact>
    Public Sub KopiaPokazujeWykreslonyHoroskop()
        Wykresl()
        formy.frmAstrolog.mnuKopia.PerformClick()
        Dim okno As frmMala = Application.OpenForms.OfType(Of frmMala)().Last()
        Try
            Czekaj(Function() Not kopiuj)
            Assert.Equal(File.ReadAllBytes(Application.StartupPath & "\druk0.prn"), File.ReadAllBytes(Application.StartupPath & "\druk" & kopia & ".prn"))
            Using wykres As Bitmap = Obraz(formy.frm1), odbitka As Bitmap = Obraz(okno)
                Dim inne As Integer = 0, tlo As Integer = 0, razem As Integer = 0
                For x As Integer = 0 To Math.Min(wykres.Width, odbitka.Width) - 1 Step 2
                    For y As Integer = 0 To Math.Min(wykres.Height, odbitka.Height) - 1 Step 2
                        If wykres.GetPixel(x, y) <> odbitka.GetPixel(x, y) Then inne += 1
                        If odbitka.GetPixel(x, y) = formy.frm1.BackColor Then tlo += 1
                        razem += 1
                    Next
                Next
                Assert.Equal(0, inne)
                Assert.True(tlo < razem * 0.95)
            End Using
        Finally
            okno.Close()
        End Try
    End Sub

    ' Kopia counts its windows: at most 255, then it says so and turns itself off.
    <Fact>
    Public Sub KopiaPonad255JestOdmawiana()
        Start.Uruchom()
        Komunikaty.Odpowiadaj()
        Dim dawna As Byte = kopia
        kopia = 255
        Try
            Wywolaj(formy.frmAstrolog, "mnuKopia_Click")
            Assert.Contains("Kopia ekranu: Można wykonać maksymalnie 255 kopii ekranu", Komunikaty.Teksty)
            Assert.False(formy.frmAstrolog.mnuKopia.Enabled)
        Finally
            kopia = dawna : formy.frmAstrolog.mnuKopia.Enabled = True
        End Try
    End Sub

    ' The print image (to the default printer), the PDF image and Obraz, with the PDF printer as the default and
    ' "zapis do PDF" set (the default setting): the chart goes to the file sciezkaPDF names and the program
    ' says so. A blank page is about 1 kB; the chart's page is far more.
    <Theory>
    <InlineData("imgDruk", "Obraz horoskopu zapisano w pliku ")>
    <InlineData("imgPDF", "Wykreślony obraz zapisano w pliku ")>
    <InlineData("mnuObraz", "Wykreślony obraz zapisano w pliku ")>
    Public Sub DrukPdfIObrazZapisujaHoroskopWPliku(pozycja As String, tekst As String)
        Dim plik As String = Application.StartupPath & "\Obrazy_pdf\Radix Malinowska Zofia 25.05.1973 14.15 Kraków.pdf"
        Wykresl()
        Zapisany(plik)?.Delete()
        Dim zapis As Boolean = zapisPDF
        zapisPDF = True
        Try
            formy.frmAstrolog.menuForm.Items(pozycja).PerformClick()
            Assert.Equal(plik, sciezynka)
            Assert.Contains(Komunikaty.Teksty, Function(t) t.EndsWith(": " & tekst & plik))
            Assert.True(Zapisany(plik).Length > 20000)
        Finally
            zapisPDF = zapis
            Zapisany(plik)?.Delete()
        End Try
    End Sub

    ' "Zmiana drukarki PDF na domyślną" goes through the program's SetDefaultPrinter: with two CUPS queues (.ci/run)
    ' a new PrintDocument then reports the other queue, and a name that is no printer leaves the default as it was.
    <Fact>
    Public Sub DrukarkaDomyslnaZmieniaSie()
        Dim domyslna As String = New Drawing.Printing.PrintDocument().PrinterSettings.PrinterName
        Dim inna As String = Drawing.Printing.PrinterSettings.InstalledPrinters.Cast(Of String).First(Function(n) n <> domyslna)
        Try
            Assert.True(frmAstrolog.SetDefaultPrinter(inna))
            Assert.Equal(inna, New Drawing.Printing.PrintDocument().PrinterSettings.PrinterName)
            Assert.False(frmAstrolog.SetDefaultPrinter("Brak drukarki"))
            Assert.Equal(inna, New Drawing.Printing.PrintDocument().PrinterSettings.PrinterName)
        Finally
            frmAstrolog.SetDefaultPrinter(domyslna)
        End Try
    End Sub

    ' The magnifier (Lupa) prints its enlarged chart to a PDF file of its own name.
    <Fact>
    Public Sub LupaZapisujePowiekszonyHoroskopWPdf()
        Dim plik As String = Application.StartupPath & "\Obrazy_pdf\LUPA Radix Malinowska Zofia 25.05.1973 14.15 Kraków.pdf"
        Wykresl()
        Zapisany(plik)?.Delete()
        Dim zapis As Boolean = zapisPDF
        zapisPDF = True
        formy.frmAstrolog.imgLupa.PerformClick()
        Try
            formy.frmLupa.imgPDF.PerformClick()
            Assert.Equal(plik, sciezynka)
            Assert.Contains(Komunikaty.Teksty, Function(t) t.EndsWith(": Obraz powiększonego horoskopu zapisano w pliku " & plik))
            Assert.True(Zapisany(plik).Length > 20000)
        Finally
            zapisPDF = zapis
            Zapisany(plik)?.Delete()
            formy.frmLupa.mnuZamknij.PerformClick()
        End Try
    End Sub
End Class
