' Transits as a user makes them: the menu item's handler, the data form with a demo person, the date or
' place window and the chart, graph or table, through the program's own forms and handlers.
Public Class TranzytyTests
    Private Shared ReadOnly Property Formy As Global.WindowsApplication.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication.My.MyProject.Forms
        End Get
    End Property
    Private Shared sluchaWyjatkow As Boolean

    ' Behind the licence check (Start) with the screen size Main reads before it (frm1 ends the program
    ' when it differs), from the main menu as "Menu" leaves it. Mono raises its own faults from the
    ' message loop (SetCursor, mouse over a closed window); they are taken here instead of its dialog,
    ' and the pointer waits in the screen's corner, where no window of an earlier test can lie under it.
    Private Sub Ustaw()
        Start.Uruchom()
        pixX = Screen.PrimaryScreen.Bounds.Width : pixY = Screen.PrimaryScreen.Bounds.Height
        If Not sluchaWyjatkow Then AddHandler Application.ThreadException, Sub(o, e) Return
        sluchaWyjatkow = True
        Cursor.Position = New Point(pixX - 1, pixY - 1)
        Komunikaty.Odpowiadaj()
        Wolaj(Formy.frmAstrolog, "mnuMenu_Click")
    End Sub

    Private Shared Sub Wolaj(okno As Form, nazwa As String, Optional e As EventArgs = Nothing)
        okno.GetType().GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(okno, {okno, If(e, EventArgs.Empty)})
    End Sub

    ' Windows shows a hidden MDI child again while the main window is hidden, and raises Activated for
    ' it; Mono does neither, so both are done here.
    Private Shared Sub Pokaz(okno As Form, Optional aktywacja As String = Nothing)
        If Not okno.Visible Then okno.Show()
        If aktywacja IsNot Nothing Then Wolaj(okno, aktywacja)
    End Sub

    Private Shared Sub Czekaj(gotowe As Func(Of Boolean), Optional sekundy As Integer = 20)
        Dim koniec = Now.AddSeconds(sekundy)
        Do
            Application.DoEvents() : Threading.Thread.Sleep(10)
        Loop Until gotowe() Or Now > koniec
    End Sub

    ' The menu item (its strip is enabled only after the fade-in), the person taken from the list with
    ' Enter, then a click on "Wykreśl horoskop", which takes the focus first.
    Private Shared Sub Wykresl(menu As String, osoba As String, Optional imie As String = Nothing)
        Dim dane = Formy.frmDane
        Wolaj(Formy.frmAstrolog, menu)
        Pokaz(dane)
        Wolaj(dane, "cboOsoby_DropDown")
        dane.cboOsoby.SelectedIndex = dane.cboOsoby.FindString(osoba)
        Wolaj(dane, "cboOsoby_KeyPress", New KeyPressEventArgs(ChrW(13)))
        If imie IsNot Nothing Then dane.txtImie.Text = imie
        dane.cmdWykreslHoroskop.Focus()
        dane.cmdWykreslHoroskop.PerformClick()
    End Sub

    ' Transits of 21 June 2024, 12:00 summer time in Warsaw, over Jan Kowalski's chart: the Sun is
    ' 0°31' Cancer (10:00 UT) on the outer ring, his Sun 11°29' Capricorn inside. The list of positions
    ' (druk0.prn's records) begins under the header's last line, his place, wherever kolko left the cursor.
    <Fact>
    Public Sub HoroskopTranzytowy()
        Ustaw()
        Wykresl("mnuTranzyty_Click", "Kowalski")
        Dim miejsce = Formy.frmMiastaDMR
        Pokaz(miejsce, "frmMiastaDMR_Activated")
        Wolaj(miejsce, "cboMiasta_DropDown")
        miejsce.cboMiasta.SelectedIndex = miejsce.cboMiasta.FindString("Warszawa")
        miejsce.Data.Value = New Date(2024, 6, 21)
        miejsce.Czas.Value = New Date(2024, 6, 21, 12, 0, 0)
        miejsce.cmdOK.PerformClick()
        Czekaj(Function() Not wloz)
        Assert.True(Formy.frm1.Visible)
        Assert.Equal({"Tranzyty", "2", "1", "2", "False"}, {nieradix, sc, CStr(unic), CStr(typ), CStr(wloz)})
        Assert.InRange(s1(1), 90.5, 90.55)
        Assert.InRange(s2(1), 281.47, 281.52)
        Assert.Equal(sA(1), s2(1))
        Assert.True(Wysokosc("print,pozycje~planet,") > Wysokosc("print,Warszawa,") + 12)
    End Sub

    ' The height on the page of the last text record of the drawing in druk0.prn that begins so.
    Friend Shared Function Wysokosc(poczatek As String) As Double
        Return Val(RadixTests.Napisy().Split({vbCrLf}, StringSplitOptions.None).Last(Function(z) z.StartsWith(poczatek)).Split(","c).Last())
    End Function

    ' The demo draws transits only for the two sample persons: anyone else gets the notice, no date window.
    <Fact>
    Public Sub HoroskopTranzytowyTylkoDlaOsobDemo()
        Ustaw()
        Formy.frmMiastaDMR.Hide()
        Wykresl("mnuTranzyty_Click", "Kowalski", "Adam")
        Czekaj(Function() Komunikaty.Teksty.Count > 0, 2)
        Assert.StartsWith("Opisy interpretacyjne horoskopu tranzytowego: Horoskop tranzytowy w wersji DEMO", Komunikaty.Teksty.Single())
        Assert.False(Formy.frmMiastaDMR.Visible)
    End Sub

    ' The transit clock draws now over Zofia Malinowska's chart (her Sun 4°11' Gemini). Each second
    ' frm1's timer writes the time; a tick in the same minute leaves the chart, a new minute redraws it.
    <Fact>
    Public Sub ZegarTranzytowyNadazaZaCzasem()
        Ustaw()
        Wykresl("mnuZegarTranzytowy_Click", "Malinowska")
        Czekaj(Function() Not wloz)
        Dim wykres = Formy.frm1
        Try
            Assert.True(wykres.Visible And wykres.Timer1.Enabled)
            Assert.Equal({Now.Year, Now.Month, Now.Day}, {y, m, d})
            Assert.InRange(s2(1), 64.15, 64.2)
            f = Now.Minute : s1(1) = 0
            Wolaj(wykres, "Timer1_Tick")
            Assert.Equal(0.0, s1(1))
            Assert.StartsWith("Czas : ", Formy.frmAstrolog.mnuCzas.Text)
            f = (Now.Minute + 30) Mod 60
            Wolaj(wykres, "Timer1_Tick")
            Czekaj(Function() Not wloz)
            Assert.NotEqual(0.0, s1(1))
            Assert.True(f = Now.Minute Or f = (Now.Minute + 59) Mod 60)
            Assert.True(wykres.Timer1.Enabled)
        Finally
            wykres.Timer1.Stop()
        End Try
    End Sub

    ' Transiting Uranus to Jan Kowalski's chart in 2024, sampled every 6 hours: the first half-year
    ' takes the leap year's 728 steps to 1 July, and its trine to his Ascendant (13) is exact about
    ' 5 May (sample 500). Kontynuacja moves on to July-December, then into the next year.
    <Fact>
    Public Sub TranzytyGraficzneIKontynuacja()
        Ustaw()
        Wykresl("mnuTranGraf_Click", "Kowalski")
        Dim rok = Formy.frmMR
        Pokaz(rok, "MR_Activated")
        rok.Data.Value = New Date(2024, 1, 1)
        rok.cmdOK.PerformClick()
        Czekaj(Function() Not wloz)
        Assert.Equal({2024, 7, 1, 0, 0, 2024, 0}, {y, m, d, g, f, ytd, ld})
        Dim trygon = Enumerable.Range(0, 729).OrderBy(Function(k) Math.Abs(tt(13, k) - 120)).First()
        Assert.InRange(trygon, 4 * 125 - 4, 4 * 126 + 4)
        Dim kontynuacja = Formy.frmAstrolog.mnuKontynuacja
        Assert.True(kontynuacja.Visible)
        kontynuacja.PerformClick()
        Czekaj(Function() Not wloz)
        Assert.Equal({2025, 1, 1, 2024, 1}, {y, m, d, ytd, ld})
        kontynuacja.PerformClick()
        Czekaj(Function() Not wloz)
        Assert.Equal({2025, 7, 1, 2025, 0}, {y, m, d, ytd, ld})
    End Sub

    ' Jupiter to Pluto over Jan Kowalski's chart in the demo year 2022, stepped on the 1st and 16th of
    ' each month once the main window has faded in. Jupiter conjoins his Mars on 26 February (in orb
    ' 17 February to 6 March), the day the program's own positions change the sign of their separation.
    ' With interpretations on, tranPliki rewrites Opis.tra in that form.
    <Fact>
    Public Sub TranzytyTabelaryczneZOpisami()
        Ustaw()
        Dim opis = Application.StartupPath & "\Opis.tra"
        Wykresl("mnuTranOkres_Click", "Kowalski")
        Czekaj(Function() partra = "koniec", 60)
        Dim tabela = Formy.FrmAspektyK
        Assert.Equal("tranzyty", odkryj)
        Assert.StartsWith("1.01.2022 - 31.12.2022", tabela.lblData.Text)
        Assert.True(tabela.dgvTabela.Rows.Count > 50)
        Assert.Contains(tabela.dgvTabela.Rows.Cast(Of DataGridViewRow), Function(w) CStr(w.Cells(0).Value) = "26.02" And CStr(w.Cells(5).Value) = "H[")
        Assert.Contains("ASPEKTY,7,1,5,17,2,2022,""06.03.2022"",""26.02.2022 """, File.ReadAllLines(opis))
        Assert.True(Formy.frmAstrolog.mnuInterpretuj.Visible)
        Dim mars As Double = sA(5), odstep(1) As Double
        For i = 0 To 1
            y = 2022 : m = 2 : d = 26 + i : g = 0 : f = 0 : skd = 0 : sc = "0"
            datajul() : gdwa() : uni() : pozycjeTab("")
            odstep(i) = s(7) - mars
        Next
        Assert.True(odstep(0) < 0 And odstep(1) > 0)
        File.Delete(opis)
    End Sub
End Class
