' Settings are unpacked from the integer array iDruk into module-wide fields that the rest of the
' program reads. wczytajUstawienia is the main entry point: it calls wczytajObiekty to split the
' wyswietl bit mask into flags and calls WczytajTlo to apply the colour scheme picked by tlo. It
' also reads the house-system name from domy.txt, creating that file if it is absent. wczytajMenu
' clears per-chart state and can redisplay the main menu. WczytSpisMiast fills the combo box of
' whichever form ojciec names with one line per city record.
Partial Module Proced

    Public Sub wczytajObiekty()

        ' The subtractions below consume wyswietl, so its original value is kept here and restored
        ' at the end; callers see wyswietl unchanged.
        Dim bufdop As Byte : bufdop = wyswietl

        ' Bits are tested from the highest (64) down by repeated subtraction. For example, 37 = 32
        ' + 4 + 1 sets wysPkt, wysCzK and wysCer and clears the other four flags.
        If wyswietl >= 64 Then
            wysPla = True
            wyswietl = wyswietl - 64
        Else
            wysPla = False
        End If

        If wyswietl >= 32 Then
            wysPkt = True
            wyswietl = wyswietl - 32
        Else
            wysPkt = False
        End If

        If wyswietl >= 16 Then
            wysVtx = True
            wyswietl = wyswietl - 16
        Else
            wysVtx = False
        End If

        If wyswietl >= 8 Then
            wysChi = True
            wyswietl = wyswietl - 8
        Else
            wysChi = False
        End If

        If wyswietl >= 4 Then
            wysCzK = True
            wyswietl = wyswietl - 4
        Else
            wysCzK = False
        End If

        If wyswietl >= 2 Then
            wysEri = True
            wyswietl = wyswietl - 2
        Else
            wysEri = False
        End If

        ' Only bit 1 can remain by this point, provided the mask does not exceed 127.
        If wyswietl = 1 Then
            wysCer = True
        Else
            wysCer = False
        End If
        wyswietl = bufdop

    End Sub

    Sub wczytajMenu(par As Int32)

        ' With animek on, Panel1 is hidden and resized to the form's size minus fixed margins
        ' before Timer2 starts.
        If animek = True Then
            frmAstrolog.Panel1.Visible = False
            frmAstrolog.Panel1.Width = frmAstrolog.Width - 10
            frmAstrolog.Panel1.Height = frmAstrolog.Height - 33
            frmAstrolog.Timer2.Start()
        End If

        ' When lw is "v", the cached bitmap is dropped and jestastro is cleared before lw itself
        ' is reset below.
        If lw = "v" Then
            bitmapa = Nothing : jestastro = False
        End If

        aw = "" : bw = "" : zw = "" : gwiazda(0) = False
        ' bewu survives only for the solariusz, lunariusz and planetariusz modes; every other mode
        ' clears it.
        If horoskop <> "solariusz" And horoskop <> "lunariusz" And horoskop <> "planetariusz" Then bewu = ""
        lw = "" : ctr = 0 : okresowe = "n" : cykl = 0 : blokTab = False : grafik = False : odkryj = "" : tabele = 0 : kopiuj = False
        wyraz = Nothing : wyrazOpa = Nothing : forma = Nothing
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO"

        ' Only par = 1 switches back to the menu view; any other value just performs the state
        ' reset above.
        If par = 1 Then
            horoskop = "menu" : forma = Nothing
            frmAstrolog.Show() : frmAstrolog.menuForm.Visible = False

            frmAstrolog.menuAstrolog1.Show()
            frmAstrolog.menuAstrolog2.Show()
            frmAstrolog.Panel1.Show()

            frmAstrolog.Opacity = 1
            wyraz = Nothing
        End If

        ' Shortcut keys of these three menu items are removed each time, so they stay inactive
        ' until other code assigns them again.
        gFlag = 0 : frmAstrolog.mnuSolariusz.ShortcutKeys = Keys.None : frmAstrolog.mnuRadix.ShortcutKeys = Keys.None : frmAstrolog.mnuTranzyty.ShortcutKeys = Keys.None

    End Sub

    Public Sub WczytajTlo()

        ' Each tlo value from 0 to 6 sets the form and menu colours, the brush, the ink colour and
        ' mapkol together. Tlo 0 and 1 differ only in kolor and mapkol; any other value leaves all
        ' of these untouched.
        If tlo = 0 Then
            kolor = 0 : frm1.BackColor = Color.White : frm1.ForeColor = Color.Black : frmAstrolog.menuForm.BackColor = Color.White : frmAstrolog.menuForm.ForeColor = Color.Black
            kolorPedzla = Brushes.White : kolorTla = Color.White : atrament = Color.Black : barwa = atrament : mapkol = False
        ElseIf tlo = 1 Then
            kolor = 1 : frm1.BackColor = Color.White : frm1.ForeColor = Color.Black : frmAstrolog.menuForm.BackColor = Color.White : frmAstrolog.menuForm.ForeColor = Color.Black
            kolorPedzla = Brushes.White : kolorTla = Color.White : atrament = Color.Black : barwa = atrament : mapkol = True
        ElseIf tlo = 2 Then
            kolor = 1
            ' For tlo 2 and 5, kolZyw or ter selects a named colour, and otherwise a fixed RGB
            ' shade is used. When called from wczytajUstawienia, ter still holds its earlier value
            ' here because it is read from iDruk(25) only later.
            If kolZyw = True Or ter = True Then
                frm1.BackColor = Color.LightSteelBlue
                frmAstrolog.menuForm.BackColor = Color.LightSteelBlue
                kolorTla = Color.LightSteelBlue
            Else
                frm1.BackColor = Color.FromArgb(192, 192, 255)
                frmAstrolog.menuForm.BackColor = Color.FromArgb(192, 192, 255)
                kolorTla = Color.FromArgb(192, 192, 255)
            End If
            frm1.ForeColor = Color.Black : frmAstrolog.menuForm.ForeColor = Color.Black : frmAstrolog.menuForm.ForeColor = Color.Black
            kolorPedzla = Brushes.LightSteelBlue : atrament = Color.Black : barwa = atrament : mapkol = True
        ElseIf tlo = 3 Then
            kolor = 1 : frm1.BackColor = Color.Navy : frm1.ForeColor = Color.White : frmAstrolog.menuForm.BackColor = Color.Navy : frmAstrolog.menuForm.ForeColor = Color.White
            kolorTla = Color.Navy : kolorPedzla = Brushes.Navy : atrament = Color.White : barwa = atrament : mapkol = True
        ElseIf tlo = 4 Then
            kolor = 1 : frm1.BackColor = Color.Silver : frm1.ForeColor = Color.Black : frmAstrolog.menuForm.BackColor = Color.Silver : frmAstrolog.menuForm.ForeColor = Color.Black
            kolorTla = Color.Silver : kolorPedzla = Brushes.Silver : atrament = Color.Black : barwa = atrament : mapkol = True
        ElseIf tlo = 5 Then
            kolor = 1
            If kolZyw = True Or ter = True Then
                frm1.BackColor = Color.DimGray
                frmAstrolog.menuForm.BackColor = Color.DimGray
                kolorTla = Color.DimGray
            Else
                frm1.BackColor = Color.FromArgb(64, 64, 64)
                frmAstrolog.menuForm.BackColor = Color.FromArgb(64, 64, 64)
                kolorTla = Color.FromArgb(64, 64, 64)
            End If
            kolorPedzla = Brushes.DimGray : frm1.ForeColor = Color.White : frmAstrolog.menuForm.ForeColor = Color.White
            atrament = Color.White : barwa = atrament : mapkol = True
        ElseIf tlo = 6 Then
            kolor = 1 : frm1.BackColor = Color.Black : frm1.ForeColor = Color.White : frmAstrolog.menuForm.BackColor = Color.Black : frmAstrolog.menuForm.ForeColor = Color.White
            kolorTla = Color.Black : kolorPedzla = Brushes.Black : atrament = Color.White : barwa = atrament : mapkol = True

        End If

        ' kolorekTla copies whatever background frm1 ended up with, including an unchanged one
        ' when tlo is out of range.
        kolorekTla = frm1.BackColor

    End Sub

    Public Sub wczytajUstawienia()

        Dim stmp As String
        ' Index 1 is inverted: 0 means monochrome printing. Index 4 is zero-padded to three
        ' digits, so 5 becomes "005".
        wydruk_mono = If(iDruk(1) = 0, True, False) : jałowy = iDruk(2) : linasp = iDruk(3) : wyraz = iDruk(4).ToString

        If iDruk(4) < 10 Then
            wyraz = "00" & wyraz
        ElseIf iDruk(4) < 100 Then
            wyraz = "0" & wyraz
        End If

        ' The three digits of index 4 hold the background number and the kolZyw and kolAsp
        ' switches. For example, 211 gives tlo 2 with both switches on, while 101 gives tlo 1,
        ' kolZyw off and kolAsp on. A digit counts as on only when it equals 1.
        tlo = CByte(Mid(wyraz, 1, 1))
        kolZyw = If(CByte(Mid(wyraz, 2, 1)) = 1, True, False)
        kolAsp = If(CByte(Mid(wyraz, 3, 1)) = 1, True, False)
        ' In VB, True converts to -1, so the negation yields kolor 1 when tlo > 0 and 0 otherwise.
        ' WczytajTlo then sets kolor again for tlo 0 to 6.
        tlo = CByte(Mid(wyraz, 1, 1)) : kolor = -CShort(tlo > 0) : WczytajTlo()

        uniw = iDruk(5) : unic = uniw : cmp = If(iDruk(6) = 1, True, False)
        ' wczytajObiekty must run here, because the WybranaPlaneta loop below copies the flags it
        ' produces.
        wyswietl = iDruk(7) : wczytajObiekty() : sortmode = iDruk(8)
        ' Any index-9 value outside 0 to 3 is written back into iDruk as 2.
        If (iDruk(9) < 0 Or iDruk(9) > 3) Then iDruk(9) = 2

        WczytajWladztwo() : iDruk(0) = 4 : zmienWladztwo()

        ' For each of rows 0 to 3, every slot from 1 to 20 starts selected. Slots 0, 6, 12, 16,
        ' 17, 19 and 20 are then overwritten with display flags; slots 0 and 20 both take wysPkt.
        For i As Int16 = 0 To 3
            For j As Int16 = 1 To 20
                WybranaPlaneta(i, j) = True
            Next

            WybranaPlaneta(i, 0) = wysPkt : WybranaPlaneta(i, 6) = wysCer : WybranaPlaneta(i, 12) = wysEri
            WybranaPlaneta(i, 16) = wysCzK : WybranaPlaneta(i, 17) = wysChi : WybranaPlaneta(i, 19) = wysVtx
            WybranaPlaneta(i, 20) = wysPkt
        Next

        planetarna = iDruk(10) : leonzodiak = iDruk(11) : figa = iDruk(12) : wczytajFige()
        ' A kolform of 0 is treated as 1. Values above 4 match no branch below and leave the
        ' previous form colours in place.
        sygnif = iDruk(13) : kolform = iDruk(14) : If kolform = 0 Then kolform = 1

        If kolform = 1 Then
            wybraneTlo = Color.Transparent : wybranaPamiec = Color.FromArgb(255, 192, 192) : wybraneDane = Color.FromArgb(192, 192, 255) : _
                            wybraneMiasta = Color.FromArgb(192, 255, 192) : wybranaPamiec_tekst = Color.Black
        ElseIf kolform = 2 Then
            wybraneTlo = Color.Transparent : wybranaPamiec = Color.DimGray : wybraneDane = Color.FromArgb(224, 224, 224) : _
                                    wybraneMiasta = Color.Silver : wybranaPamiec_tekst = Color.White
        ElseIf kolform = 3 Then
            wybraneTlo = Color.FromArgb(64, 64, 64) : wybranaPamiec = Color.FromArgb(255, 192, 192) : wybraneDane = Color.FromArgb(192, 192, 255) : _
                                    wybraneMiasta = Color.FromArgb(192, 255, 192) : wybranaPamiec_tekst = Color.Black
        ElseIf kolform = 4 Then
            wybraneTlo = Color.FromArgb(64, 64, 64) : wybranaPamiec = Color.DimGray : wybraneDane = Color.FromArgb(224, 224, 224) : _
                                    wybraneMiasta = Color.Silver : wybranaPamiec_tekst = Color.White

        End If

        ' These three text colours are set the same way for every kolform.
        wybraneTlo_tekst = Color.White : wybraneDane_tekst = Color.Black : wybraneMiasta_tekst = Color.Black
        ' orient is true when index 18 is 0, the reverse of the neighbouring switches, which are
        ' true on 1.
        wkde = If(iDruk(16) = 1, True, False) : wkd = wkde : wytnij = If(iDruk(17) = 1, True, False) : orient = If(iDruk(18) = 0, True, False) : lupOrient = orient
        aspdom = If(iDruk(19) = 1, True, False) : centruj = If(iDruk(20) = 1, True, False) : asma = If(iDruk(21) = 1, True, False) : dn = iDruk(22)
        ' Index 23 values from 1 to 5 turn ved on and select a one-letter ayan code, while 0 turns
        ' ved off. Any other value leaves both as they were.
        If iDruk(23) = 0 Then
            ved = False : ayan = Nothing
        ElseIf iDruk(23) = 1 Then
            ved = True : ayan = "L"
        ElseIf iDruk(23) = 2 Then
            ved = True : ayan = "K"
        ElseIf iDruk(23) = 3 Then
            ved = True : ayan = "R"
        ElseIf iDruk(23) = 4 Then
            ved = True : ayan = "F"
        ElseIf iDruk(23) = 5 Then
            ved = True : ayan = "G"
        End If
        ' Only 1 and 2 are named explicitly; every other bioZod value falls through to
        ' "konstelacyjny".
        bioZod = iDruk(24) : If bioZod = 1 Then zodtyp = "stały" Else If bioZod = 2 Then zodtyp = "zmienny" Else zodtyp = "konstelacyjny"
        ' In this single-line If, each branch runs both statements after Then or Else, so visual
        ' styles are enabled only when index 26 is 1 and disabled otherwise.
        ter = If(iDruk(25) = 1, True, False) : If iDruk(26) = 1 Then stylXP = True : Application.EnableVisualStyles() Else stylXP = False : Application.VisualStyleState = Windows.Forms.VisualStyles.VisualStyleState.NoneEnabled

        terEgip = If(iDruk(27) = 1, True, False) : animek = If(iDruk(28) = 1, True, False)

        zapisPDF = If(iDruk(30) = 1, True, False) : liczSekundy = If(iDruk(31) = 1, True, False)
        OOB = If(iDruk(32) = 1, True, False)

        ' A handle left open from an earlier call is closed before a new number is taken. domyNum
        ' is reset to 0 afterwards, so this test stays meaningful.
        If domyNum > 0 Then FileClose(domyNum)
        domyNum = FreeFile()

        '--Domy

        If System.IO.File.Exists(Application.StartupPath & "\domy.txt") = True Then
            ' Input reads the first field of domy.txt into sysd.
            FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            Input(domyNum, sysd)
        Else
            ' When domy.txt is missing, the default "Placidus" is used and written out, so the
            ' file exists on the next load.
            sysd = "Placidus"
            FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            Print(domyNum, sysd)
        End If

        FileClose(domyNum) : domyNum = 0

    End Sub

    Public Sub WczytSpisMiast()

        CurrentRecord = 1 : LastRecord = LastMiasta

        ' An empty base stops here with miastaWczyt = 0. This also guarantees that Items(0) below
        ' is never read from an empty list on this path.
        If LastRecord = 0 Then Beep() : MsgBox("Baza miejscowości polskich jest pusta !", MsgBoxStyle.Exclamation, "Wczytywanie miejscowości polskich") : _
            miastaWczyt = 0 : Exit Sub

        ' Miasta.dat is opened for random access only once, with a record length of Len(Miasta).
        ' The nonzero miastaNum keeps it open for later calls.
        If miastaNum = 0 Then
            miastaNum = FreeFile()
            FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Miasta))
        End If

        ' The progress text is shown for "dane", "miasta" and "miastaDMR" but not for "miastaMR",
        ' although that form is filled below.
        If ojciec = "dane" Then
            frmDane.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich" : frmDane.cboMiasta.Refresh()
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich" : frmMiasta.cboMiasta.Refresh()
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboMiasta.Text = "  wczytuję alfabetyczny spis miejscowości polskich" : frmMiastaDMR.cboMiasta.Refresh()
        End If

        Dim cm As String : spis0 = ""
        ' Records 1 to LastRecord each become one line made of the name, two degree-minute pairs
        ' and the record number. For example, record 3 with values 19, 56, 50 and 4 gives "Name
        ' 19°56' E 50°4' N  [3]".
        Do While CurrentRecord <= LastRecord
            cm = Trim(miasto(CurrentRecord)) & "  " & miastosd(CurrentRecord).ToString &
                "°" & miastomd(CurrentRecord).ToString & "' E " & miastoss(CurrentRecord).ToString & "°" &
                miastoms(CurrentRecord).ToString & "' N  [" & Trim(CurrentRecord.ToString) & "]"

            If ojciec = "dane" Then frmDane.cboMiasta.Items.Add(cm)
            If ojciec = "miasta" Then frmMiasta.cboMiasta.Items.Add(cm)
            If ojciec = "miastaDMR" Then frmMiastaDMR.cboMiasta.Items.Add(cm)
            If ojciec = "miastaMR" Then frmMiastaMR.cboMiasta.Items.Add(cm)

            CurrentRecord = CurrentRecord + 1
        Loop

        ' The first entry is shown as the current text and focus moves to the form's button.
        ' miastaWczyt = 1 then marks the list as loaded.
        If ojciec = "dane" Then
            frmDane.cboMiasta.Text = frmDane.cboMiasta.Items(0) : frmDane.cmdWyjscie.Focus()
        ElseIf ojciec = "miasta" Then
            frmMiasta.cboMiasta.Text = frmMiasta.cboMiasta.Items(0) : frmMiasta.cmdOK.Focus()
        ElseIf ojciec = "miastaDMR" Then
            frmMiastaDMR.cboMiasta.Text = frmMiastaDMR.cboMiasta.Items(0) : frmMiastaDMR.cmdOK.Focus()
        ElseIf ojciec = "miastaMR" Then
            frmMiastaMR.cboMiasta.Text = frmMiastaMR.cboMiasta.Items(0) : frmMiastaMR.cmdOK.Focus()
        End If
        miastaWczyt = 1

    End Sub

End Module
