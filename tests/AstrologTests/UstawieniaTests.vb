Public Class UstawieniaTests
    ' The settings window opens from the program's menu handler and Accept writes the chosen values:
    ' the house system into domy.txt and the 32 settings into ustaw.txt (iDruk(2) is its second field).
    <Fact>
    Public Sub AkceptujZapisujeWybraneUstawienia()
        Dim katalog As String = Application.StartupPath
        Dim pliki() As String = {katalog & "\ustaw.txt", katalog & "\domy.txt"}
        Dim dawne(1)() As Byte
        For i As Integer = 0 To 1
            If File.Exists(pliki(i)) Then dawne(i) = File.ReadAllBytes(pliki(i))
        Next
        Dim dawnyDruk() As Short = CType(iDruk.Clone(), Short()), dawneDomy As String = sysd
        ' Main fills iDruk from ustaw.txt (without the file, with these defaults) and wczytajUstawienia
        ' turns them into the program's globals.
        Dim domyslne() As Short = {0, 1, 5, 1, 111, 1, 0, 79, 0, 2, 1, 1, 48, 0, 1, 0, 0, 1, 1, 0, 1, 1, 45, 0, 3, 1, 1, 1, 1, 0, 1, 0, 0}
        Array.Copy(domyslne, iDruk, 33)
        wczytajUstawienia()
        ' The window backs up Zakres\zakres.txt and shows the ekran previews for tlo 1 with termy
        ' (whiteter) and coloured small aspects (whiteasppm).
        Directory.CreateDirectory(katalog & "\Zakres")
        If Not File.Exists(katalog & "\Zakres\zakres.txt") Then File.WriteAllText(katalog & "\Zakres\zakres.txt", "standard")
        Directory.CreateDirectory(katalog & "\ekran")
        For Each obraz As String In {"whiteter", "whiteasppm"}
            If Not File.Exists(katalog & "\ekran\" & obraz & ".png") Then
                Using b As New Bitmap(1, 1)
                    b.Save(katalog & "\ekran\" & obraz & ".png", Imaging.ImageFormat.Png)
                End Using
            End If
        Next

        Dim formy = Global.WindowsApplication.My.MyProject.Forms
        Try
            formy.frmAstrolog.mnuUzytkownika.PerformClick()
            Dim okno As frmUstawienia = formy.frmUstawienia
            Assert.True(okno.Visible)
            okno.optKoch.Checked = True
            okno.cboJalowy.Text = "Półsekstyl i kwinkunks Tak"
            okno.cmdAkceptuj.PerformClick()

            Assert.Equal("Koch", File.ReadAllText(pliki(1)).Trim())
            Assert.Equal("7", File.ReadAllText(pliki(0)).Split(","c)(1))
        Finally
            ' The other tests share the start-up state: the two files, the settings, and the main window's timers stay stopped.
            formy.frmAstrolog.Timer1.Stop() : formy.frmAstrolog.Timer2.Stop()
            Array.Copy(dawnyDruk, iDruk, 33)
            wczytajUstawienia()
            sysd = dawneDomy
            For i As Integer = 0 To 1
                If dawne(i) Is Nothing Then File.Delete(pliki(i)) Else File.WriteAllBytes(pliki(i), dawne(i))
            Next
        End Try
    End Sub
End Class
