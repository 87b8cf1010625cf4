Public Class ZakresTests
    ' Ustawienia → Zakres: orbs edited cell by cell, by row and by column and taken for this run (OK)
    ' become the program's orbs zasp, the window shows them when it opens again, and its Cancel reads the
    ' range of the start back. The demo keeps OK, Zapisz, Zmień, Usuń and Dodaj disabled, so the tests
    ' call their handlers.
    <Fact>
    Public Sub OrbyPrzyjeteNaTeSesje()
        StanUstawien.Zachowaj()
        Try
            Dim dawny As Byte = zasp(0, 2, 1, 1)
            Dim ustawienia As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim okno As frmZakres = StanUstawien.Otworz(ustawienia.cmdZakres, Formy.frmZakres)
            okno.lbl0.Value = 3
            okno.chkZbiorczy.Checked = True
            okno.optWiersz.Checked = True
            okno.cboKolWie.Text = "Merkury"
            okno.lblWpisz.Value = 4
            okno.cmdWpisz.PerformClick()
            okno.optKolumna.Checked = True
            okno.cboKolWie.Text = "Jowisz"
            okno.lblWpisz.Value = 5
            okno.cmdWpisz.PerformClick()
            StanUstawien.Wywolaj(okno, "cmdOK_Click")

            Assert.Equal({3, 3, 4, 4, 5, 5}, {zasp(0, 2, 1, 1), zasp(0, 1, 2, 1), zasp(0, 3, 1, 1), zasp(0, 3, 2, 1), zasp(0, 8, 7, 1), zasp(0, 17, 7, 1)}.Select(Function(b) CInt(b)))
            okno = StanUstawien.Otworz(ustawienia.cmdZakres, Formy.frmZakres)
            Assert.Equal(3D, okno.lbl0.Value)
            okno.cmdAnuluj.PerformClick()
            Assert.Equal(dawny, zasp(0, 2, 1, 1))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' A row name typed in the list that is none of its bodies, in the comparison chart's table: marking the
    ' row and taking it back stay inside the table's 153 cells, and the first row is left unmarked.
    <Fact>
    Public Sub NazwaSpozaListyNieWychodziPozaTabele()
        StanUstawien.Zachowaj()
        Try
            Dim ustawienia As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim okno As frmZakres = StanUstawien.Otworz(ustawienia.cmdZakres, Formy.frmZakres)
            okno.cboKolWie.Text = "Prozerpina"
            okno.optH2.Checked = True
            okno.optWiersz.Checked = True
            okno.chkZbiorczy.Checked = True
            okno.cmdNiewpisz.PerformClick()
            Assert.Equal(Color.FromArgb(192, 192, 255), okno.lbl0.BackColor)
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' Zapisz writes the range under the name typed in the list as a 58322-byte Zakres\<name>.dat, refusing
    ' "standard"; the next opening lists it and choosing it reads it; Usuń deletes it but not Standard.
    <Fact>
    Public Sub ZakresZapisanyWybranyIUsuniety()
        StanUstawien.Zachowaj()
        Dim proba As String = StanUstawien.Plik("Zakres\Proba.dat")
        Try
            Dim ustawienia As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            Dim okno As frmZakres = StanUstawien.Otworz(ustawienia.cmdZakres, Formy.frmZakres)
            okno.lbl0.Value = 3
            okno.cboZakres.Text = "standard"
            StanUstawien.Wywolaj(okno, "cmdZapisz_Click")
            Assert.Contains(Komunikaty.Teksty, Function(t) t.Contains("Standardowego pliku zakresu oddziaływania aspektów nie można zmienić"))
            okno.cboZakres.Text = "Proba"
            StanUstawien.Wywolaj(okno, "cmdZapisz_Click")
            Assert.Equal(58322, FileLen(proba))

            okno = StanUstawien.Otworz(ustawienia.cmdZakres, Formy.frmZakres)
            Assert.Contains("Proba", okno.cboZakres.Items.Cast(Of String))
            okno.cboZakres.SelectedItem = "Proba"
            okno.cboZakres.SelectedItem = "Standard"
            Assert.NotEqual(3D, okno.lbl0.Value)
            okno.cboZakres.SelectedItem = "Proba"
            Assert.Equal(3D, okno.lbl0.Value)
            StanUstawien.Wywolaj(okno, "cmdUsun_Click")
            Assert.False(File.Exists(proba))
            okno.cboZakres.Text = "Standard"
            Komunikaty.Teksty.Clear()
            StanUstawien.Wywolaj(okno, "cmdUsun_Click")
            Assert.Contains(Komunikaty.Teksty, Function(t) t.Contains("nie można usunąć"))
            Assert.True(File.Exists(StanUstawien.Plik("Zakres\Standard.dat")))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub

    ' Only a 58322-byte .dat is a range: a damaged one is put back from its .old copy when the range
    ' window opens, and one without a copy is left out of the list.
    <Fact>
    Public Sub UszkodzonyZakresOdtworzonyZKopii()
        StanUstawien.Zachowaj()
        Dim proba As String = StanUstawien.Plik("Zakres\Proba.dat")
        Try
            FileCopy(StanUstawien.Plik("Zakres\Standard.dat"), proba)
            Dim ustawienia As frmUstawienia = StanUstawien.Otworz(Formy.frmAstrolog.mnuUzytkownika, Formy.frmUstawienia)
            File.WriteAllBytes(proba, New Byte(9) {})
            File.WriteAllBytes(StanUstawien.Plik("Zakres\Zly.dat"), New Byte(9) {})
            Dim okno As frmZakres = StanUstawien.Otworz(ustawienia.cmdZakres, Formy.frmZakres)

            Assert.Equal(58322, FileLen(proba))
            Assert.DoesNotContain("Zly", okno.cboZakres.Items.Cast(Of String))
        Finally
            StanUstawien.Przywroc()
        End Try
    End Sub
End Class
