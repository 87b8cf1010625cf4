Public Class SolariuszTests
    Implements IDisposable

    ' Each test hides the main window again and stops the clock's timer, as the other tests of windows
    ' leave them.
    Public Sub Dispose() Implements IDisposable.Dispose
        Schowaj()
    End Sub

    Friend Shared Sub Schowaj()
        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        formy.frm1.Timer1.Stop()
        formy.frmAstrolog.Timer1.Stop() : formy.frmAstrolog.Hide()
    End Sub

    ' The main window behind the licence check: the start-up steps (Start), the screen size that Main reads
    ' before the check (frm1_Activated ends the program when it differs from the screen), porownaj passed
    ' (sprawdz: the fade-in and Deactivate call porownaj while it is False) and the fade-in over (its timer
    ' ends with the window opaque and both menus enabled; a disabled menu item ignores a click). The window
    ' is loaded, as its Load resets the chart type a menu item chooses, and its first messages handled.
    Friend Shared Function Okno() As frmAstrolog
        Start.Uruchom()
        pixX = CShort(Screen.PrimaryScreen.Bounds.Width) : pixY = CShort(Screen.PrimaryScreen.Bounds.Height)
        sprawdz = True
        Dim glowne As frmAstrolog = Global.WindowsApplication.My.MyProject.Forms.frmAstrolog
        glowne.Show()
        glowne.Timer1.Stop() : glowne.Timer2.Stop()
        glowne.Opacity = 1 : glowne.menuAstrolog1.Enabled = True : glowne.menuAstrolog2.Enabled = True
        Application.DoEvents()
        Komunikaty.Odpowiadaj()
        Return glowne
    End Function

    ' The program shows its windows as Me.Hide : okno.Show : Me.Show. Mono keeps an MDI child that already
    ' had a window hidden when it is shown while the main window is hidden; Windows shows it.
    Friend Shared Function Pokazane(Of T As Form)(okno As T) As T
        If Not okno.Visible Then okno.Show()
        Return okno
    End Function

    Friend Shared Sub Wolaj(okno As Object, nazwa As String, e As EventArgs)
        okno.GetType().GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(okno, {okno, e})
    End Sub

    ' The user opens a list, takes the entry that begins with tekst and presses Enter (the list's own
    ' KeyPress loads the entry, as the selection does).
    Friend Shared Sub Wybierz(okno As Form, lista As ComboBox, tekst As String)
        Odblokuj(okno)
        Wolaj(okno, lista.Name & "_DropDown", EventArgs.Empty)
        lista.SelectedIndex = lista.FindString(tekst)
        Wolaj(okno, lista.Name & "_KeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ' Mono's NumericUpDown keeps a flag after it shows a value whose text does not change, and then takes the
    ' next Text the program sets for its own (Value keeps the old number); Windows has no such flag. The
    ' number fields of the window are freed of it before an entry is picked.
    Private Shared Sub Odblokuj(kontener As Control)
        For Each pole As Control In kontener.Controls
            If TypeOf pole Is NumericUpDown Then GetType(UpDownBase).GetField("changing_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)?.SetValue(pole, False)
            Odblokuj(pole)
        Next
    End Sub

    ' frm1 paints the chart: glowka after each change (wloz), the recorded copy otherwise.
    Friend Shared Sub Rysuj()
        Dim wykres As frm1 = Pokazane(Global.WindowsApplication.My.MyProject.Forms.frm1)
        Using bmp As New Bitmap(1300, 1000), gr As Graphics = Graphics.FromImage(bmp)
            Wolaj(wykres, "frm1_Paint", New PaintEventArgs(gr, New Rectangle(0, 0, 1300, 1000)))
        End Using
    End Sub

    ' Two persons of the shipped list go to data A and B of the data form, and the chart is drawn.
    Private Shared Sub DwieOsoby(dane As frmDane, osobaA As String, osobaB As String)
        dane.optPamiecA.Checked = True
        Wybierz(dane, dane.cboOsoby, osobaA)
        dane.cmdWprowadzDane.PerformClick()
        dane.optPamiecB.Checked = True
        Wybierz(dane, dane.cboOsoby, osobaB)
        dane.cmdWprowadzDane.PerformClick()
        dane.cmdWykreslHoroskop.PerformClick()
    End Sub

    ' Jan Kowalski (2 January 1970, 08:30, Warszawa; Sun 281.494°) in Warszawa in 2022 (the demo takes 2021
    ' and 2022 in frmMiastaMR): the Sun comes back
    ' on 1 January 2022 at 23:4x CET (22:4x UT by the low-precision solar formula), and on 2 January 2023 at
    ' 05:3x CET after Następny; Poprzedni steps back to 2022. The houses are listed under the person's place.
    ' Do radixu gives the demo's notice.
    <Fact>
    Public Sub SolariuszStawiaSlonceNaMiejscuUrodzeniowym()
        Dim glowne As frmAstrolog = Okno()
        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        glowne.mnuSolariusz.PerformClick()
        Dim dane As frmDane = Pokazane(formy.frmDane)
        Wybierz(dane, dane.cboOsoby, "Kowalski Jan")
        dane.cmdWykreslHoroskop.PerformClick()
        Dim miejsce As frmMiastaMR = Pokazane(formy.frmMiastaMR)
        Wybierz(miejsce, miejsce.cboMiasta, "Warszawa")
        miejsce.Data.Value = New Date(2022, 6, 1)
        miejsce.cmdOK.PerformClick()
        Rysuj()
        Assert.InRange(sA(1), 281.49, 281.5)
        Assert.Equal({2022, 1, 1, 23}, {CInt(y), CInt(m), CInt(d), CInt(g)})
        Assert.InRange(s1(1) - sA(1), -0.001, 0.001)
        Assert.True(TranzytyTests.Wysokosc("print,domy~wg~Placidusa,") > TranzytyTests.Wysokosc("print,Warszawa,") + 12)

        glowne.mnuNastepny.PerformClick()
        Rysuj()
        Assert.Equal({2023, 1, 2, 5}, {CInt(y), CInt(m), CInt(d), CInt(g)})
        Assert.InRange(s1(1) - sA(1), -0.001, 0.001)

        glowne.mnuPoprzedni.PerformClick()
        Rysuj()
        Assert.Equal({2022, 1, 1, 23}, {CInt(y), CInt(m), CInt(d), CInt(g)})
        Assert.InRange(s1(1) - sA(1), -0.001, 0.001)

        glowne.mnuDoradixu.PerformClick()
        Assert.StartsWith("WERSJA 4.2 DEMO: W wersji DEMO nie można nałożyć solariusz", Komunikaty.Teksty.Last())
    End Sub

    ' The return moment searched across 0° Aries: for a natal Sun at 0.3° the search starts on the birthday
    ' (20 March) with the Sun at 359.4°, and the difference is taken across 360°. The Sun reaches 0.3° on
    ' 20 March 2022 at about 22:45 UT (low-precision solar formula).
    <Fact>
    Public Sub PowrotSloncaPrzezPunktBarana()
        Start.Uruchom()
        lw = "s" : elekt = 0 : horoskop = "solariusz" : bw = ""
        sA(1) = 0.3 : mmA = 3 : ddA = 20 : y = 2022
        sc = "0" : tetka = "n" : uniw = 1 : unic = 1 : liczSekundy = False
        solar("")
        Assert.Equal({2022, 3, 20, 22}, {CInt(y), CInt(m), CInt(d), CInt(g)})
        Assert.InRange(CDbl(f), 40, 50)
    End Sub

    ' Jan Kowalski as A and Zofia Malinowska (25 May 1973, Sun 64.18°) as B: the two charts of one drawing,
    ' the first ring B's, the second A's.
    <Fact>
    Public Sub HoroskopPorownawczyRysujeObieOsoby()
        Dim glowne As frmAstrolog = Okno()
        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        glowne.mnuPartner.PerformClick()
        DwieOsoby(Pokazane(formy.frmDane), "Kowalski Jan", "Malinowska Zofia")
        Rysuj()
        Assert.Equal({"p", "Porównanie"}, {lw, nieradix})
        Assert.Equal(3, CInt(typ))
        Assert.InRange(sB(1), 64.17, 64.19)
        Assert.Equal({sB(1), sA(1)}, {s1(1), s2(1)})
    End Sub

    ' The menu's animation runs on as the fade-in leaves it (Timer2) and stops when a menu item hides the main
    ' window, as Deactivate stops it on Windows. Its ticks would set the scale from the main window's size while
    ' the user picks the persons of a second chart, and each piece of a row of positions would stand lower than
    ' the one before.
    <Fact>
    Public Sub AnimacjaMenuStajeZaWykresem()
        Dim glowne As frmAstrolog = Okno()
        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        glowne.Timer2.Start()
        For wykres = 1 To 2
            glowne.mnuPartner.PerformClick()
            Dim koniec = Now.AddMilliseconds(300)
            Do : Application.DoEvents() : Loop Until Now > koniec
            DwieOsoby(Pokazane(formy.frmDane), "Kowalski Jan", "Malinowska Zofia")
            Rysuj()
        Next
        Dim zapis = RadixTests.Napisy().Split({vbCrLf}, StringSplitOptions.None)
        Dim wiersz = zapis.Skip(Array.LastIndexOf(zapis, zapis.Last(Function(z) z.StartsWith("print,pozycje~planet,"))) + 1).Take(4)
        Assert.Single(wiersz.Select(Function(z) z.Split(","c).Last()).Distinct())
    End Sub

    ' Contact chart: each body at the midpoint of the two persons (Sun: 281.494° and 64.178°, midpoints
    ' 172.836° and 352.836°). Po krótszym łuku takes the midpoint of the shorter arc (352.8°); od starszej
    ' do młodszej the midpoint of the arc from the older person's body forward to the younger's (352.8°); od
    ' młodszej do starszej the other one (172.8°). The place comes from frmMiasta.
    <Fact>
    Public Sub HoroskopKontaktowyTrzemaSposobami()
        Dim glowne As frmAstrolog = Okno()
        For Each sposob In {(glowne.mnuPoKrótszymŁuku, 352.836), (glowne.mnuOdOsobyStarszej, 352.836), (glowne.mnuOdOsobyMłodszej, 172.836)}
            Kontakt(sposob.Item1, "Kowalski Jan", "Malinowska Zofia")
            Assert.InRange(s1(1), sposob.Item2 - 0.01, sposob.Item2 + 0.01)
        Next
        Assert.Equal({"k", "Kontakt", "Warszawa"}, {lw, nieradix, mt})
    End Sub

    ' The older person is found by the birth moment (jdA, jdB), not by the data slot: with Zofia Malinowska
    ' as A the arc still runs from Jan Kowalski's Sun.
    <Fact>
    Public Sub KontaktOdStarszejNiezaleznieOdKolejnosciDanych()
        Dim glowne As frmAstrolog = Okno()
        Kontakt(glowne.mnuOdOsobyStarszej, "Malinowska Zofia", "Kowalski Jan")
        Assert.InRange(s1(1), 352.826, 352.846)
        Kontakt(glowne.mnuOdOsobyMłodszej, "Malinowska Zofia", "Kowalski Jan")
        Assert.InRange(s1(1), 172.826, 172.846)
    End Sub

    Private Shared Sub Kontakt(sposob As ToolStripMenuItem, osobaA As String, osobaB As String)
        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        sposob.PerformClick()
        DwieOsoby(Pokazane(formy.frmDane), osobaA, osobaB)
        Dim miejsce As frmMiasta = Pokazane(formy.frmMiasta)
        Wybierz(miejsce, miejsce.cboMiasta, "Warszawa")
        miejsce.cmdOK.PerformClick()
        Rysuj()
    End Sub
End Class
