Public Class KalendarzTests
    Private ReadOnly formy As WindowsApplication.My.MyProject.MyForms = Global.WindowsApplication.My.MyProject.Forms

    Private Sub Wywolaj(obiekt As Object, nazwa As String, ParamArray argumenty() As Object)
        obiekt.GetType().GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obiekt, argumenty)
    End Sub

    ' The first entry of a day and its time, as panKalendarz_Paint draws them.
    Private Function Wpis(dzien As Integer) As String
        Return TABKDRUK(dzien, 1) & TABKDATA(dzien, 1)
    End Function

    ' Kalendarz efemerydalny -> frmMiastaMR (Warszawa, March 2024) -> frmKalendarz: the month's events, drawn
    ' with the Kalendarz pictures; Kontynuacja gives April. Known (Warszawa on UT + 1 in March, UT + 2 from
    ' 31 March): new Moon 10 March 09:00 UT, full Moon 25 March with a penumbral lunar eclipse (07:13 UT), the
    ' Sun into Aries 20 March 03:06 UT; new Moon 8 April with the solar eclipse (18:18 UT), full Moon 23 April
    ' 23:49 UT. An eclipse takes the day's first place before the phase.
    <Fact>
    Public Sub KalendarzMiesiacaIKontynuacja()
        Start.Uruchom()
        Komunikaty.Odpowiadaj()
        Try
            formy.frmAstrolog.Show() : formy.frmAstrolog.Timer1.Stop()
            ' The menus are enabled only after the licence check, so the handler is called directly.
            Wywolaj(formy.frmAstrolog, "mnuKalendarz_Click", formy.frmAstrolog.mnuKalendarz, EventArgs.Empty)
            ' Mono keeps hidden an MDI child that had a window before and is shown while the main window is
            ' hidden (Me.Hide : okno.Show : Me.Show); Windows shows it.
            Dim okno As frmMiastaMR = formy.frmMiastaMR
            If Not okno.Visible Then okno.Show()
            Wywolaj(okno, "cboMiasta_DropDown", okno.cboMiasta, EventArgs.Empty)
            okno.cboMiasta.SelectedIndex = okno.cboMiasta.FindString("Warszawa ")
            okno.Data.Value = New Date(2024, 3, 1)
            okno.cmdOK.PerformClick()
            If Not formy.frmKalendarz.Visible Then formy.frmKalendarz.Show()
            ' The main window's timer computes the month at the end of its fade-in.
            formy.frmAstrolog.Timer1.Stop()
            formy.frmKalendarz.ObliczKalendarz()

            Assert.Equal("KALENDARZ EFEMERYDALNY  marzec 2024", formy.frmKalendarz.lblKalendarz.Text)
            Assert.Equal("1", panTabela(0, 4))
            Assert.Equal("Nów 10:00", Wpis(10))
            Assert.Equal("Zaćm.Ks. 08:13", Wpis(25))
            ' The Sun (pla4's A) into Aries (zzod4's !) among the day's entries.
            Assert.Contains("Aw!04:06", Enumerable.Range(1, 12).Select(Function(i) TABKDRUK(20, i) & TABKDATA(20, i)))
            ' The month drawn with the phase and eclipse pictures.
            Dim panel As Panel = formy.frmKalendarz.panKalendarz
            Using obraz As New Bitmap(panel.Width, panel.Height)
                panel.DrawToBitmap(obraz, New Rectangle(0, 0, obraz.Width, obraz.Height))
            End Using

            formy.frmAstrolog.mnuKontynuacja.PerformClick()
            Assert.Equal("KALENDARZ EFEMERYDALNY  kwiecień 2024", formy.frmKalendarz.lblKalendarz.Text)
            Assert.Equal("Zaćm.Sł. 20:18", Wpis(8))
            Assert.Equal("Pełnia 01:49", Wpis(24))
        Finally
            formy.frmAstrolog.Timer1.Stop()
            formy.frmAstrolog.Hide()
        End Try
    End Sub

    ' Kontynuacja from December goes to January of the next year (January 2025: full Moon 13th 22:27 UT,
    ' new Moon 29th 12:36 UT; Warszawa on UT + 1).
    <Fact>
    Public Sub KontynuacjaZGrudniaWStyczen()
        Start.Uruchom()
        horoskop = "kalendarz" : lw = "f" : aw = "16" : Greenwich = False : unic = uniw
        mt = "Warszawa" : tetka = "3" : mpol = "p" : l1m = 21 : l2m = 1 : b1m = 52 : b2m = 14 : lm = 21 + 1 / 60 : bm = 52 + 14 / 60
        mp = 12 : yp = 2024
        formy.frmAstrolog.mnuKontynuacja.PerformClick()
        Assert.Equal({1, 2025}, {CInt(mp), CInt(yp)})
        Assert.Equal("Pełnia 23:27", Wpis(13))
        Assert.Equal("Nów 13:36", Wpis(29))
    End Sub
End Class
