Public Class ZegarTests
    Implements IDisposable

    Private Shared ReadOnly Plik As String = Path.Combine(Application.StartupPath, "zegar.txt")

    Public Sub Dispose() Implements IDisposable.Dispose
        SolariuszTests.Schowaj()
    End Sub

    ' zegar.txt is the computer's place, as zegzap writes it: place, p/z, longitude, latitude, zone, zone
    ' table, country. It is put back after each test.
    Private Shared Sub ZPlikiem(tresc As String, test As Action)
        Dim dawny() As Byte = If(File.Exists(Plik), File.ReadAllBytes(Plik), Nothing)
        Try
            File.WriteAllText(Plik, tresc)
            test()
        Finally
            If dawny Is Nothing Then File.Delete(Plik) Else File.WriteAllBytes(Plik, dawny)
        End Try
    End Sub

    ' The Sun's longitude by the low-precision solar formula (Meeus, Astronomical Algorithms, ch. 25).
    Private Shared Function Slonce(ut As Date) As Double
        Dim t As Double = (ut.ToOADate() + 2415018.5 - 2451545.0) / 36525
        Dim l0 As Double = 280.46646 + 36000.76983 * t, sr As Double = (357.52911 + 35999.05029 * t) * Math.PI / 180
        Dim l As Double = l0 + 1.9146 * Math.Sin(sr) + 0.019993 * Math.Sin(2 * sr) - 0.00569 - 0.00478 * Math.Sin((125.04 - 1934.136 * t) * Math.PI / 180)
        Return l - 360 * Math.Floor(l / 360)
    End Function

    ' Zegar astrologiczny: the chart of this minute (the computer's clock taken as the place's local time,
    ' with the place's zone from the tables) in Warszawa from zegar.txt; the timer redraws it when the
    ' minute on the clock differs from the one drawn.
    <Fact>
    Public Sub ZegarPokazujeBiezacaChwileWMiejscuKomputera()
        Dim glowne As frmAstrolog = SolariuszTests.Okno()
        ZPlikiem("Warszawa,p,21,2,E,52,12,N,1,3,Polska",
            Sub()
                glowne.mnuZegar.PerformClick()
                SolariuszTests.Rysuj()
                Dim teraz As Date = Now
                Assert.Equal({"Warszawa", "Polska"}, {mt, ptw})
                Assert.Equal({21.0333, 52.2}, {Math.Round(lm, 4), Math.Round(bm, 4)})
                Assert.Contains(sc, {"1", "2"})
                Assert.InRange(teraz - New Date(y, m, d, g, f, 0), TimeSpan.Zero, TimeSpan.FromMinutes(2))
                Assert.InRange(s1(1) - Slonce(teraz.AddHours(-Val(sc))), -0.02, 0.02)
                Dim wykres As frm1 = Global.WindowsApplication.My.MyProject.Forms.frm1
                Assert.True(wykres.Timer1.Enabled)

                f = (f + 59) Mod 60
                SolariuszTests.Wolaj(wykres, "Timer1_Tick", EventArgs.Empty)
                SolariuszTests.Rysuj()
                Assert.InRange(Now - New Date(y, m, d, g, f, 0), TimeSpan.Zero, TimeSpan.FromMinutes(2))
            End Sub)
    End Sub

    ' Pomiń aspekty / Pokaż aspekty: the clock alone (menu "Pokaż aspekty"), or with its aspect table in the
    ' wider window (menu "Pomiń aspekty").
    <Fact>
    Public Sub PomijanieAspektowZegara()
        Dim glowne As frmAstrolog = SolariuszTests.Okno()
        ZPlikiem("Warszawa,p,21,2,E,52,12,N,1,3,Polska",
            Sub()
                zegasp = False
                glowne.mnuZegar.PerformClick()
                SolariuszTests.Rysuj()
                Assert.Equal("Pokaż aspekty", glowne.mnuZegAsp.Text)
                glowne.mnuZegAsp.PerformClick()
                SolariuszTests.Rysuj()
                Assert.True(zegasp)
                Assert.Equal("Pomiń aspekty", glowne.mnuZegAsp.Text)
                Assert.True(Global.WindowsApplication.My.MyProject.Forms.frm1.Height > 540 Or glowne.Width > 800)
                glowne.mnuZegAsp.PerformClick()
                SolariuszTests.Rysuj()
                Assert.False(zegasp)
                Assert.Equal("Pokaż aspekty", glowne.mnuZegAsp.Text)
            End Sub)
    End Sub

    ' Zmień Miejscowość: a place from the Polish list redraws the clock there and becomes the computer's
    ' place in zegar.txt; "komputer" puts the computer's place from zegar.txt back into the fields.
    <Fact>
    Public Sub ZmianaMiejscowosciZegara()
        Dim glowne As frmAstrolog = SolariuszTests.Okno()
        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        ZPlikiem("Warszawa,p,21,2,E,52,12,N,1,3,Polska",
            Sub()
                glowne.mnuZegar.PerformClick()
                SolariuszTests.Rysuj()
                Dim mcWarszawa As Double = x(10)

                ' A place typed in west of Greenwich, with no zone known, takes the zone of its nearest
                ' meridian, negative in the west: 74°00' W gives -5.
                glowne.mnuZmianaMiasta.PerformClick()
                Dim miejsce As frmMiasta = SolariuszTests.Pokazane(formy.frmMiasta)
                miejsce.optZagraniczne.Checked = True
                miejsce.txtMiasto.Text = "Nowy Jork" : miejsce.txtPanstwo.Text = "USA"
                miejsce.txtDlugStopien.Value = 74 : miejsce.txtDlugMinuty.Value = 0 : miejsce.txtWE.Text = "W"
                miejsce.txtSzerStopien.Value = 40 : miejsce.txtSzerMinuty.Value = 43 : miejsce.txtNS.Text = "N"
                tetka = ""
                miejsce.cmdOK.PerformClick()
                Assert.Equal("-5", sc)

                glowne.mnuZmianaMiasta.PerformClick()
                SolariuszTests.Pokazane(miejsce)
                miejsce.optPolskie.Checked = True
                SolariuszTests.Wybierz(miejsce, miejsce.cboMiasta, "Krak")
                miejsce.cmdOK.PerformClick()
                SolariuszTests.Rysuj()
                Assert.Equal({"Kraków", "Polska"}, {mt, ptw})
                Assert.Equal(19.9333, Math.Round(lm, 4))
                Assert.InRange(Math.Abs(x(10) - mcWarszawa), 0.5, 2)
                Assert.StartsWith("Kraków,p,19,56,E,50,4,N,", File.ReadAllText(Plik, Text.Encoding.Default))

                glowne.mnuZmianaMiasta.PerformClick()
                SolariuszTests.Pokazane(miejsce)
                SolariuszTests.Wybierz(miejsce, miejsce.cboMiasta, "Gda")
                miejsce.cmdKomputer.PerformClick()
                Assert.Equal({"Kraków", "19", "56"}, {miejsce.txtMiasto.Text, miejsce.txtDlugStopien.Text, miejsce.txtDlugMinuty.Text})
                miejsce.cmdExit.PerformClick()
            End Sub)
    End Sub

    ' The clock takes the zone for today from the place's zone table (tetka 3): a zone in zegar.txt that no
    ' longer holds is written over with the one the clock drew with.
    <Fact>
    Public Sub ZegarPoprawiaStrefeWPliku()
        Dim glowne As frmAstrolog = SolariuszTests.Okno()
        ZPlikiem("Warszawa,p,21,2,E,52,12,N,5,3,Polska",
            Sub()
                glowne.mnuZegar.PerformClick()
                SolariuszTests.Rysuj()
                Assert.Contains(sc, {"1", "2"})
                Assert.Equal("Warszawa,p,21,2,E,52,12,N," & sc & ",3,Polska", File.ReadAllText(Plik).Trim())
            End Sub)
    End Sub
End Class
