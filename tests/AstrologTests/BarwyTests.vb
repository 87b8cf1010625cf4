Public Class BarwyTests
    ' Ustawienia → Kolor ekranu: the chosen background and colour options are written to ustaw.txt
    ' (field 4: background, element colours, aspect colours) and paint the next chart.
    <Fact>
    Public Sub TloZapisaneIWykresWNimMalowany()
        StanUstawien.Zachowaj()
        Try
            iDruk(4) = 111 : wczytajUstawienia()
            Dim ustawienia As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim okno As frmBarwy = StanUstawien.Otworz(ustawienia.cmdEkran, Formy.frmBarwy)
            Kliknij(okno.picNiebieski)
            okno.chkAspekty.Checked = False
            okno.cmdOk.PerformClick()

            Assert.Equal("210", File.ReadAllText(StanUstawien.Plik("ustaw.txt")).Split(","c)(3))
            Assert.Equal(Color.LightSteelBlue, Formy.frm1.BackColor)
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' The demo refuses the dark backgrounds 4, 6 and 7 and a confirmation without a choice, and says when
    ' the background chosen is the current one; Cancel writes the background the window started with.
    <Fact>
    Public Sub DemoOdmawiaCiemnychTel()
        StanUstawien.Zachowaj()
        Try
            iDruk(4) = 111 : wczytajUstawienia()
            Dim ustawienia As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim okno As frmBarwy = StanUstawien.Otworz(ustawienia.cmdEkran, Formy.frmBarwy)
            okno.cmdOk.PerformClick()
            Kliknij(okno.picKolor)
            Kliknij(okno.picGranat)
            okno.cmdOk.PerformClick()
            Assert.Equal({"Wybór tła horoskopów: Nie dokonano żadnego wyboru tła",
                          "Wybór tła horoskopów: To tło jest aktualnie wybrane",
                          "Wybór tła horoskopów: W wersji DEMO mozna wybrać tylko jasne tła 1, 2, 3 i 5"}, Komunikaty.Teksty)
            Assert.True(okno.Visible)
            okno.cmdAnuluj.PerformClick()

            Assert.Equal("111", File.ReadAllText(StanUstawien.Plik("ustaw.txt")).Split(","c)(3))
            Assert.Equal(1, CInt(tlo))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' Zmień kolorystykę: the scheme chosen there shows in the settings window; Cancel of the settings
    ' takes the scheme back.
    <Fact>
    Public Sub WzorzecFormularzyWybranyIAnulowany()
        StanUstawien.Zachowaj()
        Try
            iDruk(14) = 1 : wczytajUstawienia()
            Dim ustawienia As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim formularz As frmFormularz = StanUstawien.Otworz(ustawienia.cmdFormularz, Formy.frmFormularz)
            formularz.cmdOK3.PerformClick()
            formularz.cmdOk.PerformClick()

            Assert.Equal("3", ustawienia.lblWzór.Text)
            Assert.Equal(Color.FromArgb(64, 64, 64), ustawienia.fraKolorystyka.BackColor)
            ustawienia.cmdAnuluj.PerformClick()
            Assert.Equal(1, CInt(kolform))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    Private Sub Kliknij(obraz As PictureBox)
        GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obraz, {EventArgs.Empty})
    End Sub
End Class
