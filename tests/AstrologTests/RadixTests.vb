' The natal chart and its views as a user reaches them: Horoskop radix in the menu, a person from the data
' form's list, Wykreśl horoskop, then frm1's Paint handler draws the chart through glowka (and writes
' druk0.prn); the chart's own menu switches the views, imgLupa opens the enlarged chart.
Public Class RadixTests
    Private Shared ReadOnly Property Formy As Global.WindowsApplication.My.MyProject.MyForms
        Get
            Return Global.WindowsApplication.My.MyProject.Forms
        End Get
    End Property

    ' Main reads the screen size before the licence check, and frm1_Activated compares it with the
    ' screen.
    Private Sub Otworz()
        Start.Uruchom()
        pixX = Screen.PrimaryScreen.Bounds.Width : pixY = Screen.PrimaryScreen.Bounds.Height
        Komunikaty.Odpowiadaj()
        With Formy.frmAstrolog
            If Not .Visible Then .Show() : .Timer1.Stop() : .Opacity = 1
            .menuAstrolog1.Enabled = True : .menuAstrolog2.Enabled = True
        End With
    End Sub

    ' From the main menu (Menu first when a chart is open): Horoskop radix, then a person.
    Private Sub Wykresl(osoba As Integer)
        Otworz()
        If horoskop <> "menu" Then Formy.frmAstrolog.mnuMenu.PerformClick()
        Formy.frmAstrolog.mnuRadix.PerformClick()
        RysujOsobe(osoba)
    End Sub

    ' Person 1 (Zofia Malinowska) is picked in the list; person 0 (Jan Kowalski), which the list shows
    ' when it opens, is taken with Enter; domy, when given, is the house system chosen. Then Wykreśl
    ' horoskop. Mono keeps an MDI child hidden when it is shown while its parent is hidden (the menu
    ' handlers hide the main window first), so the data form is shown again here.
    Private Sub RysujOsobe(osoba As Integer, Optional domy As String = "")
        Dim dane = Formy.frmDane
        If Not dane.Visible Then dane.Show()
        Wolaj(dane, "cboOsoby_DropDown", dane.cboOsoby, EventArgs.Empty)
        If dane.cboOsoby.SelectedIndex = osoba Then
            Wolaj(dane, "cboOsoby_KeyPress", dane.cboOsoby, New KeyPressEventArgs(Chr(13)))
        Else
            dane.cboOsoby.SelectedIndex = osoba
        End If
        If domy <> "" Then dane.cboDomy.Text = domy
        dane.cmdWykreslHoroskop.PerformClick()
        Maluj()
    End Sub

    ' A menu item of the chart, then the Paint that its Refresh asks for (done here when no window
    ' painted it).
    Private Sub Widok(pozycja As ToolStripItem)
        pozycja.PerformClick()
        Maluj()
    End Sub

    Private Function Maluj(Optional zawsze As Boolean = False) As Bitmap
        If Not (wloz Or zawsze) Then Return Nothing
        Dim bmp As New Bitmap(1300, 1000)
        Using gr = Graphics.FromImage(bmp)
            gr.Clear(Color.White)
            Wolaj(Formy.frm1, "frm1_Paint", Formy.frm1, New PaintEventArgs(gr, New Rectangle(0, 0, 1300, 1000)))
        End Using
        Return bmp
    End Function

    Private Shared Sub Wolaj(obiekt As Object, nazwa As String, ParamArray argumenty() As Object)
        obiekt.GetType().GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(obiekt, argumenty)
    End Sub

    ' The text records of the last drawing in druk0.prn (spaces are written as ~).
    Friend Shared Function Napisy() As String
        Using plik As New IO.FileStream(Start.Katalog & "\druk0.prn", IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite), czytnik As New IO.StreamReader(plik)
            Return czytnik.ReadToEnd()
        End Using
    End Function

    ' Two persons, each drawn from their own data: the Sun and Ascendant, the Sun-Moon square in the
    ' aspect list, the name in the drawing; the second one reached through Nowy, with equal houses
    ' from the Ascendant chosen; Menu closes the chart.
    <Fact>
    Public Sub RadixDwochOsob()
        Wykresl(1)
        Assert.InRange(s1(1), 64.17, 64.19)
        Assert.Equal(3, CInt(da(1)))
        Assert.InRange(xx1(1), 188.3, 188.45)
        Assert.Equal({4, 4}, {CInt(av(1, 2)), CInt(av(2, 1))})
        Assert.Contains("print,Zofia~Malinowska,", Napisy())
        Formy.frmAstrolog.mnuNowy.PerformClick()
        RysujOsobe(0, "Równe od Asc")
        Assert.InRange(s1(1), 281.48, 281.5)
        Assert.Equal(30.0, xx1(2) - xx1(1), 6)
        Dim tekst = Napisy()
        Assert.Contains("print,Jan~Kowalski,", tekst)
        Assert.Contains("print,domy~równe~od~Asc,", tekst)
        Dim wykres = Formy.frm1
        Formy.frmAstrolog.mnuMenu.PerformClick()
        Assert.Equal("menu", horoskop)
        Assert.True(wykres.IsDisposed)
    End Sub

    ' Ceres and Eris have no position here, so the dispositors of the rulership with Ceres and Eris
    ' (iDruk(9) = 2, the start-up setting) are drawn with the double one, and iDruk(9) is kept; the
    ' second graph goes by houses: the Sun in the 8th is under Pluto, the Moon in the 5th under the Sun.
    <Fact>
    Public Sub DyspozytorzyWZnakachIDomach()
        Dim wladztwo = iDruk(9)
        Try
            iDruk(9) = 2 : Planety.WczytajWladztwo()
            Wykresl(1)
            Widok(Formy.frmAstrolog.mnuDyspozytorzy)
            Dim tekst = Napisy()
            Assert.Contains("print,D~Y~S~P~O~Z~Y~T~O~R~Z~Y~~~P~L~A~N~E~T~A~R~N~I,", tekst)
            Assert.Contains("print,Władztwo~podwójne,", tekst)
            Assert.Contains("print,gł.dyspozytor~-~Merkury,", tekst)
            Assert.Contains("print,~w/g~planet~w~domach,", tekst)
            Assert.Equal({11, 1}, {CInt(wla(1)), CInt(wla(2))})
            Assert.Equal(2, CInt(iDruk(9)))
        Finally
            iDruk(9) = wladztwo : Planety.WczytajWladztwo()
        End Try
    End Sub

    ' The figures the chart's aspects make, numbered on the page, with their count.
    <Fact>
    Public Sub FiguryPlanetarneOsoby()
        Wykresl(1)
        Widok(Formy.frmAstrolog.mnuFigury)
        Dim tekst = Napisy()
        Assert.Contains("print,1.~wachlarz,", tekst)
        Assert.Contains("print,5.~półkrzyż,", tekst)
        Assert.Contains("print,~5~figur~planetarnych,", tekst)
    End Sub

    ' The Sabian phase is the degree of the point counted from 1; Horoskop draws the wheel again.
    <Fact>
    Public Sub SabianskieIPowrotDoHoroskopu()
        Wykresl(1)
        Widok(Formy.frmAstrolog.mnuSabianskie)
        Dim tekst = Napisy()
        Assert.Contains("print,SŁOŃCE:~faza~65,", tekst)
        Assert.Contains("print,ASCENDENT:~faza~189,", tekst)
        Assert.Contains("print," & Replace(Replace(sabian(65, 1), " ", "~"), ",", "`") & ",", tekst)
        Widok(Formy.frmAstrolog.mnuHoroskop)
        Assert.Equal("", odkryj)
        Assert.Contains("print,H~O~R~O~S~K~O~P~~~R~A~D~I~X,", Napisy())
    End Sub

    ' frm1 paints again from druk0.prn (kopiaFormy) when nothing new is to be drawn: the same picture,
    ' on the white background in colour (tlo 1) and in black and white (tlo 0, where the sign ring
    ' stays white). Coordinates go through the file as text, so circle edges may move by a pixel.
    <Fact>
    Public Sub OdtworzenieZDruk0()
        Wykresl(1)
        Dim tloByle = tlo
        Try
            For Each tloProby As Byte In {1, 0}
                tlo = tloProby : WczytajTlo()
                wloz = True
                Dim rysunek = Maluj(True)
                Assert.False(wloz)
                Dim kopia = Maluj(True)
                Dim narysowane = 0, rozne = 0
                For px As Integer = 0 To rysunek.Width - 1 Step 2
                    For py As Integer = 0 To rysunek.Height - 1 Step 2
                        If rysunek.GetPixel(px, py).ToArgb() <> Color.White.ToArgb() Then narysowane += 1
                        If rysunek.GetPixel(px, py) <> kopia.GetPixel(px, py) Then rozne += 1
                    Next
                Next
                Assert.InRange(narysowane, 10000, 325000)
                Assert.InRange(rozne, 0, narysowane \ 50)
            Next
        Finally
            tlo = tloByle : WczytajTlo()
        End Try
    End Sub

    ' Beside the sign, drukujPlanety gives each body its house (fi), which the dispositors by houses
    ' read: the house of the cusp the body lies on or after, also across 0 degrees.
    <Fact>
    Public Sub DomPlanetyOdWierzcholka()
        Start.Uruchom()
        bezdom = "n" : yy1 = 2000
        For dom As Integer = 1 To 12 : xx1(dom) = (320 + 30 * dom) Mod 360 : Next
        For i As Integer = 1 To 20 : s1(i) = 1000 : Next
        s1(1) = 350 : s1(2) = 349.99 : s1(3) = 5 : s1(4) = 19.99 : s1(5) = 20
        Using bmp As New Bitmap(400, 400), gr = Graphics.FromImage(bmp)
            drukujPlanety(1, gr)
        End Using
        Assert.Equal({1, 12, 1, 1, 2}, {CInt(fi(1)), CInt(fi(2)), CInt(fi(3)), CInt(fi(4)), CInt(fi(5))})
    End Sub

    ' The enlarged chart on the white background in colour (tlo 1): the aspect lines in its inner
    ' circle none or all, its aspect table on, then only the lines picked in the table (the
    ' Mercury-Moon square, row 3), and the table off, which takes that choice away.
    <Fact>
    Public Sub LupaTabelaILinie()
        Start.Uruchom()
        Dim tloByle = tlo, linieByle = linasp
        tlo = 1
        Wykresl(1)
        Formy.frmAstrolog.imgLupa.PerformClick()
        Dim lupa = Formy.frmLupa
        Try
            lupa.mnuLinieBrak.PerformClick()
            Assert.Equal({0, 0}, Linie(lupa))
            lupa.mnuLinieTak.PerformClick()
            Assert.Equal({1, 1}, Linie(lupa))
            lupa.mnuTabelkaTak.PerformClick()
            Assert.True(lupa.dgvTabela.Visible)
            Assert.Equal(40, lupa.dgvTabela.Rows.Count)
            Assert.Equal({"E", ";", "B"}, {lupa.dgvTabela.Rows(2).Cells(1).Value, lupa.dgvTabela.Rows(2).Cells(2).Value, lupa.dgvTabela.Rows(2).Cells(3).Value})
            lupa.mnuLinieNie.PerformClick()
            lupa.dgvTabela.CurrentCell = lupa.dgvTabela.Rows(2).Cells(0)
            Wolaj(lupa, "dgvTabela_CellContentClick", lupa.dgvTabela, New DataGridViewCellEventArgs(0, 2))
            Assert.Equal({0, 1}, Linie(lupa))
            lupa.mnuTabelkaNie.PerformClick()
            Assert.False(lupa.dgvTabela.Visible Or lupa.mnuLinieNie.Enabled)
        Finally
            lupa.mnuZamknij.PerformClick()
            tlo = tloByle : linasp = linieByle
        End Try
    End Sub

    ' Whether the inner circle of the enlarged chart holds green (harmonious) and red (tense) lines.
    Private Function Linie(lupa As frmLupa) As Integer()
        Dim wynik(1) As Integer
        Using bmp As New Bitmap(1200, 900), gr = Graphics.FromImage(bmp)
            Wolaj(lupa, "frmLupa_Paint", lupa, New PaintEventArgs(gr, New Rectangle(0, 0, 1200, 900)))
            For px As Integer = CInt(m0 + 7 - 0.9 * o4) To CInt(m0 + 7 + 0.9 * o4)
                For py As Integer = CInt(n0 + 11 - 0.9 * o4) To CInt(n0 + 11 + 0.9 * o4)
                    If (px - m0 - 7) ^ 2 + (py - n0 - 11) ^ 2 > (0.9 * o4) ^ 2 Then Continue For
                    If bmp.GetPixel(px, py).ToArgb() = Color.Lime.ToArgb() Then wynik(0) = 1
                    If bmp.GetPixel(px, py).ToArgb() = Color.Red.ToArgb() Then wynik(1) = 1
                Next
            Next
        End Using
        Return wynik
    End Function
End Class
