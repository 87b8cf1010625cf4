Imports System.Reflection

' The data form is shown on its own: its parent, the main window, is never shown here, because the main
' window's first mouse move or deactivation runs the licence check, which without plik.dat ends the program.
' The form's buttons, lists and fields are driven through their own events (OnClick, OnDropDown, OnKeyPress,
' OnLeave), so each step runs the handlers the form wires to them.
Public Class DaneTests
    Private Shared ReadOnly Property Okno As frmDane
        Get
            Return Global.WindowsApplication.My.MyProject.Forms.frmDane
        End Get
    End Property

    Private Shared Sub Otworz()
        Start.Uruchom()
        Komunikaty.Odpowiadaj()
        horoskop = "menu" : ctr = 0
        Okno.Show()
        Application.DoEvents()
    End Sub

    Private Shared Sub Zamknij()
        Okno.Close()
        horoskop = "menu" : ctr = 0
    End Sub

    Private Shared Sub Zdarzenie(kontrolka As Control, nazwa As String, argument As EventArgs)
        kontrolka.GetType().GetMethod(nazwa, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {argument.GetType()}, Nothing).Invoke(kontrolka, {argument})
        Application.DoEvents()
    End Sub

    Private Shared Sub Klik(przycisk As Control)
        Zdarzenie(przycisk, "OnClick", EventArgs.Empty)
    End Sub

    ' Opens the list (loading it as the form does on DropDown) and picks the entry that starts with the text.
    Private Shared Sub Wybierz(lista As ComboBox, poczatek As String)
        Zdarzenie(lista, "OnDropDown", EventArgs.Empty)
        lista.SelectedIndex = lista.FindString(poczatek)
        Application.DoEvents()
    End Sub

    ' Picks a person and presses Enter in the list, which loads the entry even when it was already selected.
    Private Shared Sub WczytajOsobe(poczatek As String)
        Wybierz(Okno.cboOsoby, poczatek)
        Zdarzenie(Okno.cboOsoby, "OnKeyPress", New KeyPressEventArgs(ChrW(13)))
    End Sub

    ' The program's message box, title and text, as Komunikaty recorded it.
    Private Shared Sub Komunikat(poczatek As String)
        Assert.True(Komunikaty.Teksty.Any(Function(t) t.StartsWith(poczatek)), String.Join(" | ", Komunikaty.Teksty))
    End Sub

    <Fact>
    Public Sub WybranySpisOtwieraSieIZapisujeWSpisyTxt()
        Dim spisy As String = Application.StartupPath & "\Spisy.txt"
        Dim dawne As String = If(File.Exists(spisy), File.ReadAllText(spisy), Nothing)
        Otworz()
        Try
            Okno.cboSpisy.SelectedIndex = Okno.cboSpisy.Items.IndexOf("osoby")

            Assert.Equal("osoby", File.ReadAllText(spisy).Trim())
            Assert.Equal(Application.StartupPath & "\osoby\osoby.dat", bazadat)
            Assert.Equal(" alfabetyczny spis danych horoskopowych - spis osoby", Okno.cboOsoby.Text)
            Wybierz(Okno.cboOsoby, "Kowalski")
            Assert.Equal(2, Okno.cboOsoby.Items.Count)
        Finally
            Okno.cboSpisy.SelectedIndex = Okno.cboSpisy.Items.IndexOf("zbiorczy")
            If dawne Is Nothing Then File.Delete(spisy) Else File.WriteAllText(spisy, dawne)
            Zamknij()
        End Try
    End Sub

    <Fact>
    Public Sub OsobaZeSpisuWypelniaFormularz()
        Otworz()
        Try
            WczytajOsobe("Malinowska")

            Assert.Equal({"Zofia", "Malinowska", "k", "1973-05-25 14:15:00"},
                         {Okno.txtImie.Text, Okno.txtNazwisko.Text, Okno.txtPlec.Text, Okno.Czas.Value.ToString("yyyy-MM-dd HH:mm:ss")})
            Assert.Equal({"Kraków", "Polska", "19", "56", "E", "50", "4", "N", "1"},
                         {Okno.txtMiasto.Text, Okno.txtPanstwo.Text, Okno.txtDlugStopien.Text, Okno.txtDlugMinuty.Text, Okno.txtWE.Text,
                          Okno.txtSzerStopien.Text, Okno.txtSzerMinuty.Text, Okno.txtNS.Text, Okno.txtStrefa.Text})
        Finally
            Zamknij()
        End Try
    End Sub

    ' A person typed into the form is saved with the seconds of its time, read back from the list, and
    ' deleted again; the list file is then as it was.
    <Fact>
    Public Sub NowaOsobaZapisujeSieWracaZSekundamiIUsuwa()
        Dim plik As String = Application.StartupPath & "\osoby\zbiorczy.dat"
        Dim dlugosc As Long = FileLen(plik)
        Otworz()
        Try
            Wybierz(Okno.cboOsoby, "Kowalski")
            Klik(Okno.cmdNowaOsoba)
            Okno.txtImie.Text = "Anna" : Okno.txtNazwisko.Text = "Nowak" : Okno.txtPlec.Text = "k"
            Okno.Data.Value = New Date(1980, 3, 15)
            Okno.Czas.Value = New Date(1980, 3, 15, 10, 20, 30)
            Wybierz(Okno.cboMiasta, "Warszawa")
            Klik(Okno.cmdZapiszOsobe)
            Komunikat("Zapis nowych danych horoskopowych: Dane horoskopowe Anna Nowak zostały dopisane do pliku zbiorczy.dat")
            Assert.Equal(dlugosc + 269, FileLen(plik))

            Klik(Okno.cmdNowaOsoba)
            WczytajOsobe("Nowak Anna")
            Assert.Equal({"Anna", "1980-03-15 10:20:30", "Warszawa", "1"},
                         {Okno.txtImie.Text, Okno.Czas.Value.ToString("yyyy-MM-dd HH:mm:ss"), Okno.txtMiasto.Text, Okno.txtStrefa.Text})

            Klik(Okno.cmdUsunOsobe)
            Komunikat("Usunięcie danych horoskopowych: Dane horoskopowe Nowak Anna")
            Assert.Equal(dlugosc, FileLen(plik))
            Assert.Equal(-1, Okno.cboOsoby.FindString("Nowak"))
        Finally
            Zamknij()
        End Try
    End Sub

    ' A person equal in name, birth time, place and zone to a saved one is refused.
    <Fact>
    Public Sub TaSamaOsobaNieZapisujeSiePonownie()
        Dim plik As String = Application.StartupPath & "\osoby\zbiorczy.dat"
        Dim dlugosc As Long = FileLen(plik)
        Otworz()
        Try
            WczytajOsobe("Kowalski")
            Klik(Okno.cmdZapiszOsobe)

            Komunikat("Zapis nowych danych horoskopowych: Dane horoskopowe Jan Kowalski znajdują się już w pliku zbiorczy.dat")
            Assert.Equal(dlugosc, FileLen(plik))
        Finally
            Zamknij()
        End Try
    End Sub

    ' A drawn chart goes into Biezacy.dat and the list of recent charts (spisbiezacy, called when a chart is
    ' drawn; drawing needs the main window); picking it shows its data read-only.
    <Fact>
    Public Sub HoroskopZeSpisuBiezacegoWypelniaFormularz()
        Otworz()
        Try
            Klik(Okno.cmdNowaOsoba)
            Okno.txtImie.Text = "Ewa" : Okno.txtNazwisko.Text = "Biezaca"
            Okno.Data.Value = New Date(1985, 6, 10)
            Okno.Czas.Value = New Date(1985, 6, 10, 12, 30, 0)
            Wybierz(Okno.cboMiasta, "Kraków")
            Okno.wprowadz()
            blokspis = False
            spisbiezacy()
            Klik(Okno.cmdNowaOsoba)

            Okno.cboBiezacaPamiec.SelectedIndex = Okno.cboBiezacaPamiec.FindString("Radix  Biezaca Ewa")
            Assert.Equal({"Ewa", "Biezaca", "1985-06-10 12:30", "Kraków", "2"},
                         {Okno.txtImie.Text, Okno.txtNazwisko.Text, Okno.Czas.Value.ToString("yyyy-MM-dd HH:mm"), Okno.txtMiasto.Text, Okno.txtStrefa.Text})
            Assert.True(Okno.txtImie.ReadOnly)
            Assert.False(Okno.Data.Enabled)
        Finally
            Zamknij()
        End Try
    End Sub

    ' The pickers do not carry: a minute stepped up from 23:59 shows 23:00 and a day stepped up from the
    ' last of the month shows the 1st of the same month. The form carries into the next day and month.
    <Fact>
    Public Sub KrokCzasuIDatyPrzechodziNaNastepnyDzienIMiesiac()
        Otworz()
        Try
            Klik(Okno.cmdNowaOsoba)
            Okno.Data.Value = New Date(1999, 12, 31)
            Okno.Czas.Value = New Date(1999, 12, 31, 12, 30, 0)
            Okno.Czas.Value = New Date(1999, 12, 31, 23, 59, 0)
            Okno.Czas.Value = New Date(1999, 12, 31, 23, 0, 0)
            Assert.Equal("2000-01-01 00:00", Okno.Data.Value.ToString("yyyy-MM-dd ") & Okno.Czas.Value.ToString("HH:mm"))

            Okno.Data.Value = New Date(2000, 2, 29)
            Okno.Data.Value = New Date(2000, 2, 1)
            Assert.Equal(New Date(2000, 3, 1), Okno.Data.Value)
        Finally
            Zamknij()
        End Try
    End Sub

    <Fact>
    Public Sub BlednyWpisJestOdrzucany()
        Otworz()
        Try
            Klik(Okno.cmdNowaOsoba)
            Dim litera As New KeyPressEventArgs("a"c)
            Zdarzenie(Okno.Data, "OnKeyPress", litera)
            Assert.True(litera.Handled)
            Komunikat("Wprowadzanie daty w formularzu danych: Wprowadzono znak, nie będący cyfrą")

            Klik(Okno.cmdWykreslHoroskop)
            Komunikat("Wprowadzanie nazwy miejscowości: Uzupełnij nazwę miejscowości")
        Finally
            Zamknij()
        End Try
    End Sub

    ' A Polish place takes its zone from its zone table for the date (summer time in 1990), and before 1884
    ' local mean time.
    <Fact>
    Public Sub StrefaMiejscowosciZalezyOdDaty()
        Otworz()
        Try
            Klik(Okno.cmdNowaOsoba)
            Okno.Data.Value = New Date(1990, 7, 1)
            Wybierz(Okno.cboMiasta, "Warszawa")
            Assert.Equal("2", Okno.txtStrefa.Text)

            Okno.Data.Value = New Date(1880, 7, 1)
            Assert.Equal({"m", "czas miejscowy"}, {Okno.txtStrefa.Text, Okno.txtCzasStrefowy.Text})
        Finally
            Zamknij()
        End Try
    End Sub

    ' A foreign town with two zones asks for a choice; its zone button sets the zone.
    <Fact>
    Public Sub MiastoZagraniczneZDwiemaStrefamiDajeWybor()
        Otworz()
        Try
            Okno.optZagraniczne.Checked = True
            Okno.Data.Value = New Date(1990, 7, 1)
            Wybierz(Okno.cboTown, "Sydney")
            Komunikat("Wybór strefy czasowej: Wybierz właściwą strefę czasową")
            Assert.Equal({"Australia", "", "10", "11"}, {Okno.txtPanstwo.Text, Okno.txtStrefa.Text, Okno.Controls.Find("cmdStrefyTowns1", True)(0).Text, Okno.cmdStrefyTowns2.Text})

            Klik(Okno.cmdStrefyTowns2)
            Assert.Equal({"11", "11"}, {Okno.txtStrefa.Text, sc})
        Finally
            Zamknij()
        End Try
    End Sub

    <Fact>
    Public Sub NowaMiejscowoscPolskaZapisujeSieIUsuwa()
        Dim plik As String = Application.StartupPath & "\Miasta.dat", kopia As String = Application.StartupPath & "\Miasta.old"
        Dim dlugosc As Long = FileLen(plik), bylaKopia As Boolean = File.Exists(kopia)
        Otworz()
        Try
            Klik(Okno.cmdNoweMiasto)
            Okno.txtMiasto.Text = "Radom"
            Okno.txtDlugStopien.Text = "21" : Okno.txtDlugMinuty.Text = "9" : Okno.txtSzerStopien.Text = "51" : Okno.txtSzerMinuty.Text = "24"
            ' Leaving the coordinates takes the zone table of the nearest places.
            Zdarzenie(Okno.txtSzerMinuty, "OnLeave", EventArgs.Empty)
            Klik(Okno.cmdZapiszMiasto)
            Komunikat("Zapis współrzędnych nowej miejscowości polskiej: Miejscowość Radom została dopisana do pliku miasta.dat")
            Assert.Equal(dlugosc + 35, FileLen(plik))

            Wybierz(Okno.cboMiasta, "Radom")
            Assert.Equal({"21", "9", "51", "24"}, {Okno.txtDlugStopien.Text, Okno.txtDlugMinuty.Text, Okno.txtSzerStopien.Text, Okno.txtSzerMinuty.Text})
            Klik(Okno.cmdUsunMiasto)
            Komunikat("Usunięcie miejscowości ze spisu miast polskich: Miejscowość Radom")
            Assert.Equal(dlugosc, FileLen(plik))
            Assert.Equal(-1, Okno.cboMiasta.FindString("Radom"))
            ' A name typed in the list, with no record number, deletes nothing.
            Okno.cboMiasta.Text = "Radom"
            Klik(Okno.cmdUsunMiasto)
            Assert.Equal(dlugosc, FileLen(plik))
        Finally
            If Not bylaKopia Then File.Delete(kopia)
            Zamknij()
        End Try
    End Sub

    ' Two towns of a country with a zone table are added; deleting the first moves the second one record
    ' down, where it must still read right.
    <Fact>
    Public Sub NoweMiastaZagraniczneZapisujaSieIUsuwaja()
        Dim plik As String = Application.StartupPath & "\Towns.dat", kopia As String = Application.StartupPath & "\Towns.old"
        Dim dlugosc As Long = FileLen(plik), bylaKopia As Boolean = File.Exists(kopia)
        Otworz()
        Try
            Okno.optZagraniczne.Checked = True
            For Each miejsce As String() In {New String() {"Graz", "15", "26", "47", "4"}, New String() {"Linz", "14", "17", "48", "18"}}
                Klik(Okno.cmdNoweMiasto)
                Okno.txtMiasto.Text = miejsce(0) : Okno.txtPanstwo.Text = "Austria" : Okno.txtStrefa.Text = "1"
                Okno.txtDlugStopien.Text = miejsce(1) : Okno.txtDlugMinuty.Text = miejsce(2) : Okno.txtWE.Text = "E"
                Okno.txtSzerStopien.Text = miejsce(3) : Okno.txtSzerMinuty.Text = miejsce(4) : Okno.txtNS.Text = "N"
                Klik(Okno.cmdZapiszMiasto)
            Next
            Komunikat("Zapis współrzędnych nowej miejscowości zagranicznej: Miejscowość Linz  Austria została dopisana do pliku towns.dat")
            Assert.Equal(dlugosc + 2 * 84, FileLen(plik))

            Wybierz(Okno.cboTowns, "Austria  Graz")
            Klik(Okno.cmdUsunMiasto)
            Wybierz(Okno.cboTowns, "Austria  Linz")
            Assert.EndsWith("[" & dlugosc \ 84 + 1 & "]", Okno.cboTowns.Text)
            Assert.Equal({"Linz", "14", "17", "E", "48", "18", "N"},
                         {Okno.txtMiasto.Text, Okno.txtDlugStopien.Text, Okno.txtDlugMinuty.Text, Okno.txtWE.Text, Okno.txtSzerStopien.Text, Okno.txtSzerMinuty.Text, Okno.txtNS.Text})
            Assert.Equal("9", tetka)
            Klik(Okno.cmdUsunMiasto)
            Assert.Equal(dlugosc, FileLen(plik))
        Finally
            If Not bylaKopia Then File.Delete(kopia)
            Zamknij()
        End Try
    End Sub

    ' "nieznany" sets the time to noon and the chart to no houses; "komputera" takes the computer's date, time
    ' and place (zegar.txt: Warszawa) in place of Zofia Malinowska's.
    <Fact>
    Public Sub CzasNieznanyIKomputera()
        Otworz()
        Try
            WczytajOsobe("Malinowska")
            Klik(Okno.cmdCzasNieokreślony)
            Assert.Equal({"12:00", "Bez domów"}, {Okno.Czas.Value.ToString("HH:mm"), Okno.cboDomy.Text})
            Klik(Okno.cmdCzasZegarowy)
            Assert.Equal(Today, Okno.Data.Value.Date)
            Assert.InRange(Okno.Czas.Value.TimeOfDay, Now.TimeOfDay.Subtract(TimeSpan.FromMinutes(2)), Now.TimeOfDay)
            Assert.Equal({"Warszawa", "Polska", "21", "52"}, {Okno.txtMiasto.Text, Okno.txtPanstwo.Text, Okno.txtDlugStopien.Text, Okno.txtSzerStopien.Text})
        Finally
            Zamknij()
        End Try
    End Sub

    ' Persons go into memory slots A and B and trade places; a comparison chart asks for both slots.
    <Fact>
    Public Sub PamieciAIBWypelniajaSieIZamieniaja()
        Otworz()
        Try
            horoskop = "partner" : ctr = 6
            WczytajOsobe("Kowalski")
            Okno.optPamiecA.Checked = True
            Klik(Okno.cmdWprowadzDane)
            Klik(Okno.cmdWykreslHoroskop)
            Komunikat("Wprowadzanie danych horoskopowych z formularza danych: Nie wprowadzono danych 2 dla horoskopu porównawczego")

            WczytajOsobe("Malinowska")
            Okno.optPamiecB.Checked = True
            Klik(Okno.cmdWprowadzDane)
            Klik(Okno.cmdZamien12)
            Assert.StartsWith("  Malinowska  Zofia", Okno.txtPamiecA.Text)
            Assert.StartsWith("  Kowalski  Jan", Okno.txtPamiecB.Text)
            Assert.Equal({1973, 1970}, {CInt(yyA), CInt(yyB)})
        Finally
            Zamknij()
        End Try
    End Sub
End Class
