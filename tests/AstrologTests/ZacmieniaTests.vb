Public Class ZacmieniaTests
    Private ReadOnly formy As WindowsApplication.My.MyProject.MyForms = Global.WindowsApplication.My.MyProject.Forms

    Private Sub Wywolaj(obiekt As Object, nazwa As String, ParamArray argumenty() As Object)
        obiekt.GetType().GetMethod(nazwa, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(obiekt, argumenty)
    End Sub

    ' The Julian day number of a date, as obliczZacmienia keeps it in zac(1, row).
    Private Function DzienJulianski(data As Date) As Double
        Return data.ToOADate() + 2415019
    End Function

    ' Zaćmienia Słońca -> frmMiastaMR (Warszawa, start year 2024) -> the table of 2024-2043; a row chosen and
    ' Horoskop draws that eclipse in frm1; Następny and Poprzedni step through the rows; Powrót shows the table.
    ' Eclipses known: total 8 April 2024, annular 2 October 2024, partial 29 March 2025, annular 17 February
    ' 2026 (12:13 UT, 13:13 in Warszawa), total 12 August 2026, the last of the span annular 3 October 2043.
    <Fact>
    Public Sub TabelaZacmienSloncaIHoroskopWybranego()
        Start.Uruchom()
        Komunikaty.Odpowiadaj()
        ' The declared screen of 1920 x 1080 (iDruk(18) = 2) keeps frm1's screen check from ending the program.
        Dim dawne() As Integer = {iDruk(18), pixX, pixY}
        iDruk(18) = 2 : pixX = 1920 : pixY = 1080
        Try
            formy.frmAstrolog.Show() : formy.frmAstrolog.Timer1.Stop()
            ' The menus are enabled only after the licence check, so the handler is called directly.
            Wywolaj(formy.frmAstrolog, "mnuZacma_Click", formy.frmAstrolog.mnuZacma, EventArgs.Empty)
            ' Mono keeps hidden an MDI child that had a window before and is shown while the main window is
            ' hidden (Me.Hide : okno.Show : Me.Show); Windows shows it.
            Dim okno As frmMiastaMR = formy.frmMiastaMR
            If Not okno.Visible Then okno.Show()
            Wywolaj(okno, "cboMiasta_DropDown", okno.cboMiasta, EventArgs.Empty)
            okno.cboMiasta.SelectedIndex = okno.cboMiasta.FindString("Warszawa ")
            Assert.Equal("Warszawa", okno.txtMiasto.Text)
            okno.Data.Value = New Date(2024, 1, 1)
            ' frmZacmienia_Load sets MdiParent; under Mono that raises Load a second time (the table twice).
            formy.frmZacmienia.MdiParent = formy.frmAstrolog
            okno.cmdOK.PerformClick()
            formy.frmAstrolog.Timer1.Stop()

            Dim tabela As DataGridView = formy.frmZacmienia.dgvTabela
            Assert.Equal(44, CInt(lpzac))
            Assert.Equal(44, tabela.Rows.Count)
            Assert.InRange(zac(1, 1), DzienJulianski(#4/8/2024#) - 1, DzienJulianski(#4/8/2024#) + 1)
            Assert.InRange(zac(1, 2), DzienJulianski(#10/2/2024#) - 1, DzienJulianski(#10/2/2024#) + 1)
            Assert.Contains("8  kwiecień   2024", CStr(tabela.Rows(0).Cells(1).Value))
            Assert.Equal("18:18", CStr(tabela.Rows(0).Cells(2).Value))
            Assert.Contains("3  październik   2043", CStr(tabela.Rows(43).Cells(1).Value))
            ' Rows coloured by kind: total silver, annular gold, partial light yellow.
            Assert.Equal(Color.Silver, tabela.Rows(0).DefaultCellStyle.BackColor)
            Assert.Equal(Color.Gold, tabela.Rows(1).DefaultCellStyle.BackColor)
            Assert.Equal(Color.FromArgb(255, 255, 128), tabela.Rows(2).DefaultCellStyle.BackColor)

            tabela.CurrentCell = tabela.Rows(4).Cells(1)
            Wywolaj(formy.frmZacmienia, "dgvTabela_CellContentClick", tabela, New DataGridViewCellEventArgs(1, 4))
            formy.frmAstrolog.mnuHoroskop.PerformClick()
            Assert.True(formy.frm1.Visible)
            ' frm1 prints into druk0.prn, which Main keeps open (a test before may have left druknum1 at 0).
            druknum1 = Start.OtworzJakProgram(Start.Katalog & "\druk0.prn", OpenMode.Output, OpenAccess.Write, -1)
            Using obraz As New Bitmap(formy.frm1.Width, formy.frm1.Height)
                formy.frm1.DrawToBitmap(obraz, New Rectangle(0, 0, obraz.Width, obraz.Height))
            End Using
            Assert.Equal("17.02.2026  13:13", osoba2)

            formy.frmAstrolog.mnuNastepny.PerformClick()
            Assert.Equal({2026, 8, 12}, {CInt(y), CInt(m), CInt(d)})
            formy.frmAstrolog.mnuPoprzedni.PerformClick()
            Assert.Equal({2026, 2, 17, 13, 13}, {CInt(y), CInt(m), CInt(d), CInt(g), CInt(f)})

            formy.frmZacmienia.MdiParent = formy.frmAstrolog
            formy.frmAstrolog.mnuPowrot.PerformClick()
            formy.frmAstrolog.Timer1.Stop()
            Assert.True(formy.frmZacmienia.Visible)
            Assert.False(formy.frm1.Visible)
            Assert.Contains("8  kwiecień   2024", CStr(formy.frmZacmienia.dgvTabela.Rows(0).Cells(1).Value))
        Finally
            formy.frmAstrolog.Timer1.Stop()
            formy.frmAstrolog.Hide()
            ' Mono still holds messages for the table the program closed; they are handled here.
            For i As Integer = 1 To 3
                Try
                    Application.DoEvents()
                Catch ex As ObjectDisposedException
                End Try
            Next
            iDruk(18) = dawne(0) : pixX = dawne(1) : pixY = dawne(2)
        End Try
    End Sub

    ' The lunar branch (aw "6") of the same table: known eclipses penumbral 25 March 2024, partial 18 September
    ' 2024 and total 14 March 2025; penumbral rows grey, partial light grey, total orange, and a total eclipse
    ' fills all three contact columns.
    <Fact>
    Public Sub ZacmieniaKsiezycaWedlugRodzaju()
        Start.Uruchom()
        lw = "f" : aw = "6" : zw = "6" : horoskop = "zacma" : odkryj = "zacma" : bw = "" : ved = False
        yp = 2024 : y = yp : m = 1 : sc = "0"
        Using okno As New frmZacmienia()
            okno.obliczZacmienia()
            Dim tabela As DataGridView = okno.dgvTabela
            Assert.InRange(zac(1, 1), DzienJulianski(#3/25/2024#) - 1, DzienJulianski(#3/25/2024#) + 1)
            Assert.InRange(zac(1, 3), DzienJulianski(#3/14/2025#) - 1, DzienJulianski(#3/14/2025#) + 1)
            Assert.Equal({1, 2, 3}, {CInt(zac(4, 1)), CInt(zac(4, 2)), CInt(zac(4, 3))})
            Assert.Equal(Color.FromArgb(152, 152, 152), tabela.Rows(0).DefaultCellStyle.BackColor)
            Assert.Equal(Color.FromArgb(196, 191, 185), tabela.Rows(1).DefaultCellStyle.BackColor)
            Assert.Equal(Color.FromArgb(225, 142, 74), tabela.Rows(2).DefaultCellStyle.BackColor)
            Assert.Equal("", Trim(CStr(tabela.Rows(0).Cells(4).Value)))
            Assert.Contains(" - ", CStr(tabela.Rows(2).Cells(5).Value))
        End Using
    End Sub
End Class
