' Pomoc, Opis programu and Koniec of the main menu, with the main window as Main leaves it behind the licence
' check (SolariuszTests.Okno). Mono sends a closed MDI child a last paint message and reports the disposed
' window from the message loop; such reports are kept, not shown.
Public Class PomocTests
    Private Shared ReadOnly Wyjatki As New List(Of Exception)
    Private Shared sluchaWyjatkow As Boolean

    Private Shared Function Okno() As frmAstrolog
        If Not sluchaWyjatkow Then AddHandler Application.ThreadException, Sub(o, e) Wyjatki.Add(e.Exception)
        sluchaWyjatkow = True
        Dim glowne = SolariuszTests.Okno()
        okresowe = "n" : horoskop = "menu"
        Return glowne
    End Function

    Private Shared Sub Czekaj(gotowe As Func(Of Boolean))
        Dim zegar = Stopwatch.StartNew()
        While Not gotowe() AndAlso zegar.ElapsedMilliseconds < 10000
            Application.DoEvents() : Threading.Thread.Sleep(2)
        End While
    End Sub

    ' Each symbol window opens inside the main window under its title and Zamknij brings the menu back.
    <Fact>
    Public Sub SymbolikaOtwieraOknaPomocy()
        Dim glowne = Okno()
        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        Dim pozycje = {glowne.mnuSymbolikaPlanet, glowne.mnuZnakiZodiaku, glowne.mnuSymbolAspekty, glowne.mnuSymbolFigury}
        Dim okna As Func(Of Form)() = {Function() formy.frmSymbolPlanety, Function() formy.frmSymbolZodiak,
                                        Function() formy.frmSymbolAspekty, Function() formy.frmSymbolFigury}
        Dim tytuly = {"S Y M B O L I K A    P L A N E T", "S Y M B O L I K A    Z N A K Ó W    Z O D I A K U",
                      "S Y M B O L I K A    A S P E K T Ó W", "S Y M B O L I K A   F I G U R   P L A N E T A R N Y C H"}
        For i As Integer = 0 To 3
            pozycje(i).PerformClick()
            Application.DoEvents()
            Dim pomoc As Form = okna(i)()
            Assert.True(pomoc.Visible)
            Assert.Same(glowne, pomoc.MdiParent)
            Assert.EndsWith(tytuly(i), glowne.Text)
            CType(pomoc.Controls("cmdExit"), Button).PerformClick()
            Assert.True(pomoc.IsDisposed)
            Assert.Equal("menu", horoskop)
            Assert.True(glowne.Visible)
        Next
    End Sub

    ' rysujOrbity draws the 24 figures from the design places of their planet pictures: white circles,
    ' yellow conjunctions (stella), red hard aspects (krzyż) and lime soft ones (wielki trygon).
    <Fact>
    Public Sub FiguryRysujaSwojeOrbity()
        Dim glowne = Okno()
        glowne.mnuSymbolFigury.PerformClick()
        Application.DoEvents()
        Dim figury = Global.WindowsApplication.My.MyProject.Forms.frmSymbolFigury
        Dim barwy As New HashSet(Of Integer)
        Using obraz As New Bitmap(990, 667), gr As Graphics = Graphics.FromImage(obraz)
            gr.Clear(Color.Black)
            figury.GetType().GetMethod("frmSymbolFigury_Paint", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).
                Invoke(figury, {figury, New PaintEventArgs(gr, New Rectangle(0, 0, 990, 667))})
            Dim dane = obraz.LockBits(New Rectangle(0, 0, 990, 667), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
            Dim piksele(990 * 667 - 1) As Integer
            Runtime.InteropServices.Marshal.Copy(dane.Scan0, piksele, 0, piksele.Length)
            obraz.UnlockBits(dane)
            barwy.UnionWith(piksele)
        End Using
        Application.DoEvents()
        figury.cmdExit.PerformClick()
        For Each kolor As Color In {Color.White, Color.Yellow, Color.Red, Color.Lime}
            Assert.Contains(kolor.ToArgb(), barwy)
        Next
    End Sub

    ' Informacja o programie shows the user's data the licence file gives (none here) under the demo version,
    ' and OK fades the window out and closes it.
    <Fact>
    Public Sub InformacjaOProgramie()
        Dim glowne = Okno()
        glowne.mnuAbout.PerformClick()
        Dim info = Global.WindowsApplication.My.MyProject.Forms.frmOProgramie
        Assert.True(info.Visible)
        Assert.StartsWith("UŻYTKOWNIK:" & vbCrLf & "Wersja 4.2 DEMO", info.lblUzytkownik.Text)
        info.Opacity = 0.05
        info.OKButton.PerformClick()
        Czekaj(Function() info.IsDisposed)
        Assert.True(info.IsDisposed)
    End Sub

    ' Demo 4.2 and AStrolog 4.2 run Demo.bat and Astrolog.bat from the current folder through Shell. The
    ' program's description files are not in the repository; here each batch file leaves a mark.
    <Fact>
    Public Sub OpisProgramuUruchamiaPlikiWsadowe()
        Dim glowne = Okno()
        Dim pliki = {"Demo", "Astrolog"}
        Try
            For Each nazwa As String In pliki
                File.WriteAllText(nazwa & ".bat", "#!/bin/sh" & vbLf & "echo tak > " & nazwa & ".ok" & vbLf)
                File.Delete(nazwa & ".ok")
            Next
            If Environment.OSVersion.Platform = PlatformID.Unix Then Process.Start("chmod", "+x Demo.bat Astrolog.bat").WaitForExit()
            glowne.Demo42ToolStripMenuItem.PerformClick()
            glowne.AStrolog42ToolStripMenuItem.PerformClick()
            Czekaj(Function() File.Exists("Demo.ok") And File.Exists("Astrolog.ok"))
            Assert.True(File.Exists("Demo.ok"))
            Assert.True(File.Exists("Astrolog.ok"))
        Finally
            For Each nazwa As String In pliki
                File.Delete(nazwa & ".bat") : File.Delete(nazwa & ".ok")
            Next
        End Try
    End Sub

    ' Koniec fades the main window out; at the end the window closes and koniec removes the print files and
    ' biezacy.dat, closes the program's files and ends it (Application.Exit closes every window). The files
    ' Main keeps open are opened again under their numbers for the other tests.
    <Fact>
    Public Sub KoniecUsuwaPlikiTymczasoweIZamykaProgram()
        Dim glowne = Okno()
        Dim katalog = Application.StartupPath
        Try
            glowne.Opacity = 0.05
            glowne.mnuExit.PerformClick()
            Czekaj(Function() glowne.IsDisposed)
            Assert.True(glowne.IsDisposed)
            Assert.Empty(Application.OpenForms)
            Assert.False(File.Exists(katalog & "\druk0.prn"))
            Assert.False(File.Exists(katalog & "\biezacy.dat"))
        Finally
            wyrazOpa = Nothing
            Otworz(druknum1, katalog & "\druk0.prn", OpenMode.Output, OpenAccess.Write, -1)
            Otworz(BiezNum, katalog & "\Biezacy.dat", OpenMode.Random, OpenAccess.ReadWrite, 1542)
            Otworz(miastaNum, katalog & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, 35)
            Otworz(townsNum, katalog & "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, 84)
            Otworz(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, 269)
        End Try
    End Sub

    ' As Start.OtworzJakProgram, under the number the program already holds (a file still open stays so).
    Private Shared Sub Otworz(numer As Integer, plik As String, tryb As OpenMode, dostep As OpenAccess, dlugosc As Integer)
        Try
            GetType(FileSystem).GetMethod("vbIOOpenFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing,
                New Object() {GetType(Proced).Assembly, numer, plik, tryb, dostep, OpenShare.Shared, dlugosc})
        Catch ex As Reflection.TargetInvocationException When TypeOf ex.InnerException Is IOException
        End Try
    End Sub
End Class
