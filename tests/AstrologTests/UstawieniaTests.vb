Public Class UstawieniaTests
    ' Ustawienia → Użytkownika: Accept writes the house system into domy.txt and the 32 settings into
    ' ustaw.txt (iDruk(2), the barren rays, is its second field), and the next chart reads them from sysd
    ' and jałowy. A sidereal zodiac chosen again keeps the stored ayanamsa (Krishnamurti, 2).
    <Fact>
    Public Sub AkceptujZapisujeWybraneUstawienia()
        StanUstawien.Zachowaj()
        Try
            iDruk(23) = 2 : wczytajUstawienia()
            Dim okno As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Assert.True(okno.Visible)
            okno.optKoch.Checked = True
            okno.cboJalowy.Text = "Półsekstyl i kwinkunks Tak"
            okno.optTropikalny.Checked = True : okno.optSyderyczny.Checked = True
            okno.cmdAkceptuj.PerformClick()

            Assert.Equal("Koch", File.ReadAllText(StanUstawien.Plik("domy.txt")).Trim())
            Assert.Equal("7", File.ReadAllText(StanUstawien.Plik("ustaw.txt")).Split(","c)(1))
            Assert.Equal("Koch", sysd)
            Assert.Equal(7, CInt(jałowy))
            Assert.Equal(2, CInt(iDruk(23)))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' Cancel leaves both files and the settings as they were, and puts back a range file changed while
    ' the window was open from the copy (.old) the window made on opening.
    <Fact>
    Public Sub AnulujCofaZmiany()
        StanUstawien.Zachowaj()
        Dim proba As String = StanUstawien.Plik("Zakres\Proba.dat")
        Try
            FileCopy(StanUstawien.Plik("Zakres\Standard.dat"), proba)
            Dim ustaw As String = File.ReadAllText(StanUstawien.Plik("ustaw.txt")), dom As String = sysd
            Dim okno As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            okno.optCampanus.Checked = True
            okno.chkLinieAsp.Checked = Not okno.chkLinieAsp.Checked
            StanUstawien.Otworz(okno.cmdZakres, Formy.frmZakres).cmdAnuluj.PerformClick()
            File.WriteAllBytes(proba, New Byte(9) {})
            okno.cmdAnuluj.PerformClick()

            Assert.Equal(ustaw, File.ReadAllText(StanUstawien.Plik("ustaw.txt")))
            Assert.Equal(dom, sysd)
            Assert.Equal(58322, FileLen(proba))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' Ustawienia → Standardowe writes Placidus into domy.txt as the window opens and shows the program's
    ' standard choices (bodies 79: no Vertex, 16, nor Part of Fortune, 32), which Accept then saves (barren
    ' rays "Kwinkunks Tak" = 5).
    <Fact>
    Public Sub StandardoweWracajaDoUstawienProgramu()
        StanUstawien.Zachowaj()
        Try
            File.WriteAllText(StanUstawien.Plik("domy.txt"), "Koch")
            Dim okno As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuNasze, Formy.frmUstawienia)
            Assert.Equal("Placidus", File.ReadAllText(StanUstawien.Plik("domy.txt")).Trim())
            Assert.Equal("Kwinkunks Tak", okno.cboJalowy.Text)
            Assert.False(wysVtx Or wysPkt)
            okno.cmdAkceptuj.PerformClick()

            Assert.Equal("5", File.ReadAllText(StanUstawien.Plik("ustaw.txt")).Split(","c)(1))
            Assert.Equal("Placidus", sysd)
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' Obiekty: the bodies ticked there are shown in the next chart (WybranaPlaneta) once the settings are
    ' accepted, and reach ustaw.txt as the bit mask wyswietl (field 7: Vertex 16).
    <Fact>
    Public Sub ObiektyWybraneWUstawieniach()
        StanUstawien.Zachowaj()
        Try
            Dim okno As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim obiekty As frmObiekty = StanUstawien.Otworz(okno.cmdObiekty, Formy.frmObiekty)
            obiekty.cmdOdznacz.PerformClick()
            obiekty.chkVertex.Checked = True
            obiekty.cmdOK.PerformClick()
            okno.cmdAkceptuj.PerformClick()

            Assert.Equal(16, CInt(File.ReadAllText(StanUstawien.Plik("ustaw.txt")).Split(","c)(6)) And 31)
            Assert.True(WybranaPlaneta(0, 19))
            Assert.False(WybranaPlaneta(0, 17))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' At most four of the six extra bodies: a fifth keeps the window open with the program's message.
    <Fact>
    Public Sub ObiektowNajwyzejCztery()
        StanUstawien.Zachowaj()
        Try
            Dim okno As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim obiekty As frmObiekty = StanUstawien.Otworz(okno.cmdObiekty, Formy.frmObiekty)
            obiekty.cmdZaznacz.PerformClick()
            obiekty.chkVertex.Checked = True
            Komunikaty.Odpowiadaj()
            obiekty.cmdOK.PerformClick()

            Assert.Contains(Komunikaty.Teksty, Function(t) t.Contains("conajwyżej cztery obiekty"))
            Assert.True(obiekty.Visible)
            obiekty.cmdAnuluj.PerformClick()
            okno.cmdAnuluj.PerformClick()
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub
End Class

' The settings windows change the program's settings, its files and its main window: a test keeps them
' before it starts and puts them back after it.
Module StanUstawien
    Private druk() As Short, domy As String, orby(,,,) As Byte, orbDomu As Byte, spis As String, pliki As Dictionary(Of String, Byte())

    Public ReadOnly Property Formy As Global.WindowsApplication.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication.My.MyProject.Forms
        End Get
    End Property

    Public Function Plik(nazwa As String) As String
        Return Application.StartupPath & "\" & nazwa
    End Function

    Public Sub Zachowaj()
        Start.Uruchom()
        Komunikaty.Odpowiadaj()
        druk = CType(iDruk.Clone(), Short()) : domy = sysd : orby = CType(zasp.Clone(), Byte(,,,)) : orbDomu = iw(5) : spis = spiszakres(0)
        pliki = New Dictionary(Of String, Byte())
        For Each nazwa As String In {Plik("ustaw.txt"), Plik("domy.txt")}.Concat(PlikiZakresow())
            If File.Exists(nazwa) Then pliki(nazwa) = File.ReadAllBytes(nazwa)
        Next
    End Sub

    ' On Linux the Zakres folder also holds links for the second spelling of its names (linki.sh): they stay.
    Private Function PlikiZakresow() As IEnumerable(Of String)
        Return Directory.GetFiles(Plik("Zakres")).Where(Function(n) (File.GetAttributes(n) And FileAttributes.ReparsePoint) = 0)
    End Function

    ' Clicks the menu item or button that shows the window, the window given its MDI parent first. The
    ' windows give it themselves in Load, and under Mono that makes their native window anew: Activated
    ' comes before Load has read its settings (wyraz), and the old native window keeps getting messages
    ' that fail, upon which Mono closes every window. Given beforehand, the parent stays as it is.
    Public Function Otworz(Of T As Form)(przycisk As Object, okno As T) As T
        okno.MdiParent = Formy.frmAstrolog
        przycisk.PerformClick()
        Formy.frmAstrolog.Timer1.Stop()
        Return okno
    End Function

    ' Calls a window's handler by name: the demo keeps some of its buttons disabled.
    Public Sub Wywolaj(okno As Form, nazwa As String)
        okno.GetType().GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(okno, {okno, EventArgs.Empty})
    End Sub

    Public Sub Przywroc()
        ' The windows start the main window's fade-in timer, whose end runs the licence check: it stays stopped.
        Formy.frmAstrolog.Timer1.Stop() : Formy.frmAstrolog.Timer2.Stop()
        Dim okna() As Type = {GetType(frmZakres), GetType(frmBarwy), GetType(frmObiekty), GetType(frmFormularz), GetType(frmUstawienia)}
        For Each okno As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) okna.Contains(f.GetType())).ToList()
            okno.Close()
        Next
        ' The main window goes too, so that the next test finds it not yet shown, as before this one.
        Formy.frmAstrolog.Dispose()
        For Each nazwa As String In PlikiZakresow()
            If Not pliki.ContainsKey(nazwa) Then File.Delete(nazwa)
        Next
        For Each para In pliki
            File.WriteAllBytes(para.Key, para.Value)
        Next
        Array.Copy(druk, iDruk, druk.Length) : wczytajUstawienia()
        sysd = domy : Array.Copy(orby, zasp, orby.Length) : iw(5) = orbDomu : kondom = iw(5) / 100 : spiszakres(0) = spis
    End Sub
End Module
