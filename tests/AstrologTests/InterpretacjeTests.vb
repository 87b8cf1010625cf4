' Interpretations: the menu item a drawn chart shows (przyciski) opens the editor with the description the
' demo keeps for its sample persons; the transit descriptions are picked from the interpre\ catalogue files
' by the houses and aspects of the chart's own positions (opistra, interpretujTranStat).
Public Class InterpretacjeTests
    Private Shared ReadOnly Property Edytor As frmEdytor
        Get
            Return Global.WindowsApplication.My.MyProject.Forms.frmEdytor
        End Get
    End Property

    ' Jan Kowalski's radix gets the editor with opisy\Kowalski Jan.txt (an empty file, an empty text);
    ' anyone else gets the demo notice.
    <Fact>
    Public Sub InterpretacjaRadixuOsobyPrzykladowej()
        Dim glowne = SolariuszTests.Okno()
        horoskop = "radix" : odkryj = "" : lw = "r" : okresowe = "n"
        osoba1 = "Jan Kowalski" : yy1 = 1970 : mm1 = 1 : dd1 = 2
        Dim opis = Application.StartupPath & "\opisy\Kowalski Jan.txt", tresc = File.ReadAllBytes(opis)
        Try
            przyciski()
            Assert.True(glowne.mnuInterpretuj.Visible)
            glowne.mnuInterpretuj.PerformClick()
            Assert.True(Edytor.Visible)
            Assert.StartsWith("Jan Kowalski - horoskop radix", Edytor.RichTextBox1.Text)
            Edytor.Close()
            File.WriteAllBytes(opis, {})
            glowne.mnuInterpretuj.PerformClick()
            Assert.True(Edytor.Visible)
            Assert.Equal("", Edytor.RichTextBox1.Text)
            Edytor.Close()

            osoba1 = "Anna Nowak"
            glowne.mnuInterpretuj.PerformClick()
            Assert.False(Edytor.Visible)
            Assert.StartsWith("Opisy interpretacyjne horoskopu radix: Opisy interpretacyjne horoskopu radix w wersji DEMO", Komunikaty.Teksty.Single())
        Finally
            Edytor.Close()
            File.WriteAllBytes(opis, tresc)
            horoskop = "menu" : lw = "" : osoba1 = ""
        End Try
    End Sub

    ' Natal points lie 25° into their signs (Mars, point 5, at 5° Taurus), transits 10° into theirs and the
    ' Sun (1) at 5° Leo, square to Mars; the cusps are 30° apart from 0° Aries. The transit orbs (1-2°) leave
    ' that square the only aspect, so the text has the house of each transiting planet (the transiting Asc
    ' and MC, 13 and 14, have none in the catalogue) and one aspect: 16 descriptions.
    <Fact>
    Public Sub OpisyTranzytowWedlugPozycjiHoroskopu()
        Start.Uruchom()
        horoskop = "tranzegar" : aw = "" : bezdom = "n" : bezdomA = "n" : sortmode = 0
        osobaA1 = "" : imienazwA = "Osoba Testowa" : y = 2022 : m = 1 : d = 1 : g = 12 : f = 0
        For n As Integer = 1 To 17
            sA(n) = (30 * n + 25) Mod 360 : s(n) = (30 * n + 10) Mod 360
        Next
        sA(5) = 35 : s(1) = 125
        For n As Integer = 1 To 12 : xA(n) = 30 * (n - 1) : Next
        Try
            opistra()
            Assert.Equal(18, ileOpisow)
            Assert.Equal({3S, 1S, 4S, 5S}, {opis1(18), opis3(18), opis4(18), opis5(18)})
            Assert.Equal({2S, 1S, 5S, 0S}, {opis1(1), opis3(1), opis4(1), opis5(1)})

            interpretujTranStat()
            Dim tekst = Edytor.RichTextBox1.Text
            Assert.Contains("Osoba Testowa   T R A N Z Y T Y   w dniu  01.01.2022", tekst)
            Assert.Contains("t1 w V" & vbLf & "Miejsce na opis.", tekst.Replace(vbCr, ""))
            Assert.Contains("t2 w III" & vbLf & "Miejsce na opis.", tekst.Replace(vbCr, ""))
            Assert.Contains("t1;5" & vbLf & "Miejsce na opis.", tekst.Replace(vbCr, ""))
            Assert.Equal(16, tekst.Split({"Miejsce na opis."}, StringSplitOptions.None).Length - 1)
        Finally
            Edytor.Close()
            horoskop = "menu"
        End Try
    End Sub
End Class
