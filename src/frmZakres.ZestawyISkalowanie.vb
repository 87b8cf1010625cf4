' Loads, saves and deletes a stored table of values kept in a random-access .dat file under the
' Zakres folder, and shows those values in a grid of labels. Selecting a file reads every record
' into zasp and builds zaspt, where index 18 mirrors index 15 and tables 16–18 mirror table 14.
' Saving rebuilds zasp from zaspt with nearly the same mirroring and writes it back in the same
' record order. The form also scales its controls from base positions in the
' kartaL/kartaT/kartaW/kartaH/kartaF arrays. All of this runs on shared globals such as zaknum,
' zakresdat, lupka, skalaFormy and blokuj.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmZakres
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Refills part of the label grid from zasp(ik, …, …, k). Cells 0–135 form a triangle: pair
	''' (a,b) with a&lt;b sits at (b-2)(b-1)/2 + a - 1, so (1,2) is cell 0 and (1,4) is cell 3.
	''' Cells 136–152 hold the diagonal pairs (n,n) at 135+n.
	''' </summary>
	Private Sub cmdNiewpisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdNiewpisz.Click
		
		Dim wys As Byte
		Dim klm As Byte
		Dim stala As Short


        ' Every cell with the pink back colour turns back to green, including cells that are not
        ' rewritten below.
        For stala = 0 To 152
            If lbl(stala).BackColor = Color.FromArgb(255, 192, 192) Then lbl(stala).BackColor = Color.FromArgb(192, 255, 192)
        Next stala


        ' wys becomes the zero-based position of the combo text among the first 17 items. It
        ' reaches 17 when nothing matches.
        For wys = 0 To 16
            If cboKolWie.Text = CStr(cboKolWie.Items.Item(wys)) Then Exit For
        Next wys
        j = 0
        ' A True Boolean converts to -1, so when optWiersz is checked the bound is wys-1. j
        ' becomes a triangular sum: for wys=3 it is 0+1+2=3 in row mode and 0+1+2+3=6 otherwise.
        For stala = 0 To wys + (optWiersz.Checked = True)
            j = j + stala
        Next stala
        ' klm is incremented before each use in the column loop, so the first partner index read
        ' is wys+2.
        klm = wys + 1
        If ik < 3 Then
            If optKolumna.Checked = True Then
                ' Adding stala to j steps down one triangle row while staying in the same column.
                ' For wys=0, j takes the values 0, 1, 3, 6…, so the cells get pairs (1,2), (1,3),
                ' (1,4), (1,5) and so on up to (1,17).
                For stala = wys To 15
                    j = j + stala
                    klm = klm + 1
                    lbl(j).Value = zasp(ik, wys + 1, klm, k)
                Next stala
            ElseIf optWiersz.Checked = True Then
                ' Row mode fills the consecutive cells j to j+wys-1 with pairs (wys+1,1) to
                ' (wys+1,wys). For wys=3, cells 3, 4 and 5 get zasp(ik,4,1..3,k).
                klm = 0
                For stala = j To j + wys - 1
                    klm = klm + 1
                    lbl(stala).Value = zasp(ik, wys + 1, klm, k)
                Next stala
                ' Only when ik is 2 does a row also refresh its own diagonal cell at 136+wys.
                If ik = 2 AndAlso wys <= 16 Then
                    lbl(136 + wys).Value = zasp(ik, wys + 1, wys + 1, k)
                End If
            End If
        Else 'iK=3 Dom
            ' When ik is 3 or more, the option buttons are ignored and only the 17 diagonal cells
            ' are filled.
            klm = 0
            Do Until klm > 16
                ' Each of the 17 cells 136 to 152 gets its own entry's value, zasp(ik, klm+1, klm+1, k).
                lbl(136 + klm).Value = zasp(ik, klm + 1, klm + 1, k)
                klm = klm + 1
            Loop
        End If

	End Sub

    ''' <summary>
    ''' Runs when a file is picked. It reads 5×18×18×18 = 29160 table records plus one trailing
    ''' record, then refreshes the grid. While zakresdat holds "start", nothing is loaded.
    ''' </summary>
    Private Sub cboZakres_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboZakres.SelectedIndexChanged
        If zakresdat = "start" Then Exit Sub
        zakresdat = cboZakres.Text

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim FileAspekty As Byte
        Dim zas As Byte
        Dim tb As Byte
        Dim zak As Byte
        Dim gas As Byte


        ' zaknum is 0 when no file is open; both loaders and the saver close a number left open
        ' before taking a new one.
        If zaknum > 0 Then FileClose(zaknum)
        zaknum = FreeFile()
        ij = 1

        ' The record length of 2 matches the two-character strings that cmdZmien_Click writes.
        FileOpen(zaknum, Application.StartupPath & "\Zakres\" & zakresdat & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2)

        ' The loop order fixes the record layout: ij = 1 + zas*5832 + (tb-1)*324 +
        ' (FileAspekty-1)*18 + (gas-1). For example, zas=1, tb=1, FileAspekty=1, gas=1 gives
        ' record 5833.
        For zas = 0 To 4
            For tb = 1 To 18
                For FileAspekty = 1 To 18
                    For gas = 1 To 18
                        FileGet(zaknum, objZ, ij)
                        ZakresTab = objZ
                        ' zasp keeps every stored value as read, including slots with index 18 and
                        ' tables 16–18; zaspt gets the derived copy.
                        zasp(zas, FileAspekty, gas, tb) = ZakresTab.zakresAspektu
                        If FileAspekty = 18 Or gas = 18 Or tb > 15 Then
                            ' This branch is tested first, so it also wins for tables above 15.
                            ' zasp(zas,15,16,tb) is already loaded when it is needed, because
                            ' within one tb the row 15 records come before row 18 and gas 16 comes
                            ' before gas 18.
                            If FileAspekty = 18 And gas = 15 Or gas = 18 And FileAspekty = 15 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, 15, 16, tb)
                            ElseIf tb > 15 And FileAspekty < 18 And gas < 18 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, FileAspekty, gas, 14) 'zakres pustych komórek
                            ElseIf tb > 15 And FileAspekty = 18 And gas < 18 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, 15, gas, 14) 'zakres pustych komórek
                            ElseIf tb > 15 And FileAspekty < 18 And gas = 18 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, FileAspekty, 15, 14) 'zakres pustych komórek
                            ElseIf tb > 15 And FileAspekty = 18 And gas = 18 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, 15, 15, 14) 'zakres pustych komórek
                            ElseIf tb < 16 And FileAspekty = 18 And gas < 18 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, 15, gas, tb)
                            ElseIf tb < 16 And FileAspekty < 18 And gas = 18 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, FileAspekty, 15, tb)
                            ElseIf tb < 16 And FileAspekty = 18 And gas = 18 Then
                                zaspt(zas, FileAspekty, gas, tb) = zasp(zas, 15, 15, tb)
                            End If
                        Else
                            zaspt(zas, FileAspekty, gas, tb) = zasp(zas, FileAspekty, gas, tb)
                        End If
                        ij = ij + 1
                    Next gas
                Next FileAspekty
            Next tb
        Next zas
        ' Record 29161, just past the tables, holds one separate value. kondom is that value
        ' divided by 100, so 25 gives 0.25.
        FileGet(zaknum, objZ, ij)
        ZakresTab = objZ
        iwt5 = ZakresTab.zakresAspektu : iw(5) = iwt5 : kondom = iw(5) / 100
        ' Setting zaknum back to 0 is what the "zaknum > 0" checks rely on to know that no file is
        ' open.
        FileClose(zaknum) : zaknum = 0
        WypełnijTabelke()
        chkZbiorczy.Checked = False
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    Private Sub cmdDodaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDodaj.Click

    End Sub

    ''' <summary>
    ''' Deletes the chosen file unless its trimmed name equals "standard" in any letter case, then
    ''' points the combo at another entry.
    ''' </summary>
    Private Sub cmdUsun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUsun.Click

        zakresdat = Trim(cboZakres.Text)

        If LCase(zakresdat) = "standard" Then
            MsgBox("Standardowego pliku zakresu oddziaływania aspektów nie można usunąć", MsgBoxStyle.Information + MsgBoxStyle.DefaultButton1, "Usuwanie pliku zakresu odziaływania aspektów")
            Exit Sub
        End If
        ' Setting cboZakres.Text below can raise the selection handler, which assigns zakresdat.
        ' The deleted name is therefore kept here for the final message.
        Dim zakresdat0 As String = zakresdat
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Kill runs only when the file exists, so a missing file raises no error here.
        If IO.File.Exists(Application.StartupPath & "\Zakres\" & zakresdat & ".dat") Then
            Kill(Application.StartupPath & "\Zakres\" & zakresdat & ".dat")
        End If
        wczytajPliki()
        ' When the deleted name was the first list entry, the combo falls back to "Standard".
        ' spiszakres(0) is then taken from Zakres.txt if that file exists.
        If zakresdat <> spiszakres(0) Then
            cboZakres.Text = spiszakres(0)
        Else
            cboZakres.Text = "Standard" : spiszakres(0) = "Standard"
            If IO.File.Exists(Application.StartupPath & "\Zakres\Zakres.txt") Then
                zaknum = FreeFile()
                FileOpen(zaknum, Application.StartupPath & "\Zakres\Zakres.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
                ' Input reads one field into spiszakres(0), replacing the "Standard" assigned just
                ' above.
                Input(zaknum, spiszakres(0))
                FileClose(zaknum) : zaknum = 0
            Else
                spiszakres(0) = "Standard"
            End If
        End If
        MsgBox("Plik " & UCase(zakresdat0) & ".dat zakresu oddziaływania aspektów został usuniety", MsgBoxStyle.Information, "Usuwanie pliku zakresu odziaływania aspektów")
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub cmdUsun_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUsun.MouseEnter
        ' The flag makes the MouseMove handler set the tooltip text once per entry instead of on
        ' every move.
        ToolTip = True
    End Sub

    Private Sub cmdUsun_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdUsun.MouseMove
        If ToolTip = True Then ToolTip1.SetToolTip(Me.cmdUsun, "Usunięcie istniejącego zakresu aspektów ")
        ToolTip = False
    End Sub

    ''' <summary>
    ''' After a Yes answer, rebuilds zasp from zaspt and writes all 29161 records to the file named
    ''' by the trimmed combo text. The in-memory zasp and the file therefore both end up matching
    ''' zaspt's derived values.
    ''' </summary>
    Private Sub cmdZmien_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZmien.Click
        Dim asp As Integer
        Dim FileAspekty As Byte
        Dim zas As Byte
        Dim tb As Byte
        Dim zak As Integer
        Dim gas As Byte

        ' This checks the trimmed combo text, which also names the file written below.
        If LCase(Trim(cboZakres.Text)) = "standard" Then
            MsgBox("Standardowego pliku zakresu oddziaływania aspektów nie można zmienić" & vbNewLine & "W celu zmiany zakresu oddziaływania aspektów dodaj nowy plik zakresu", MsgBoxStyle.Exclamation, "Zakres odziaływania aspektów")
            Exit Sub
        End If
        asp = MsgBox("Czy chcesz zapisać do pliku " & cboZakres.Text & " zmieniony zakres oddziaływania aspektów ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wpis zakresu oddziaływania aspektów do ustawień programu")
        If asp = MsgBoxResult.Yes Then
            If zaknum > 0 Then FileClose(zaknum)
            zaknum = FreeFile() : zak = 1
            zakresdat = Trim(cboZakres.Text)


            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

            FileOpen(zaknum, Application.StartupPath & "\Zakres\" & zakresdat & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2)

            ' Here FileAspekty is the fourth array index and tb the second, the reverse of the
            ' loader's names. The record order (zas, fourth, second, third) is still the same as
            ' when reading.
            For zas = 0 To 4
                For FileAspekty = 1 To 18
                    For tb = 1 To 18
                        For gas = 1 To 18
                            If tb = 18 Or gas = 18 Or FileAspekty > 15 Then
                                ' Pairs (18,15) and (15,18) take the (15,16) value only for zas 0
                                ' and 2. Other zas values fall through to later branches; for
                                ' example, zas=1, tb=18, gas=15, FileAspekty=3 takes
                                ' zaspt(1,15,15,3).
                                If (tb = 18 And gas = 15 Or gas = 18 And tb = 15) And (zas = 0 Or zas = 2) Then
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, 15, 16, FileAspekty)
                                ElseIf FileAspekty > 15 And tb < 18 And gas < 18 Then
                                    ' In tables 16–18, the value comes from table 14 at the same
                                    ' position, or at index 15 where an index is 18.
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, tb, gas, 14) 'zakres pustych komórek
                                ElseIf FileAspekty > 15 And tb = 18 And gas < 18 Then
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, 15, gas, 14) 'zakres pustych komórek
                                ElseIf FileAspekty > 15 And tb < 18 And gas = 18 Then
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, tb, 15, 14) 'zakres pustych komórek
                                ElseIf FileAspekty > 15 And tb = 18 And gas = 18 Then
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, 15, 15, 14) 'zakres pustych komórek
                                ElseIf FileAspekty < 16 And tb = 18 And gas < 18 Then
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, 15, gas, FileAspekty)
                                ElseIf FileAspekty < 16 And tb < 18 And gas = 18 Then
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, tb, 15, FileAspekty)
                                ElseIf FileAspekty < 16 And tb = 18 And gas = 18 Then
                                    zasp(zas, tb, gas, FileAspekty) = zaspt(zas, 15, 15, FileAspekty)
                                End If
                            Else
                                zasp(zas, tb, gas, FileAspekty) = zaspt(zas, tb, gas, FileAspekty)
                            End If
                            ' Str adds a leading space to non-negative numbers, and Right keeps
                            ' the last two characters: 7 → " 7", 42 → "42", 150 → "50", -12 →
                            ' "12". Only values from -9 to 99 survive a save and reload unchanged.
                            ZakresTab.zakresAspektu = VB.Right(Str(zasp(zas, tb, gas, FileAspekty)), 2)
                            FilePut(zaknum, ZakresTab, zak)
                            zak = zak + 1
                        Next gas
                    Next tb
                Next FileAspekty
            Next zas
            ' The trailing record stores iwt5 under the same two-character rule, and kondom is
            ' refreshed from it.
            iw(5) = iwt5 : kondom = iw(5) / 100
            ZakresTab.zakresAspektu = VB.Right(Str(iwt5), 2)
            FilePut(zaknum, ZakresTab, zak)
            FileClose(zaknum) : zaknum = 0
            MsgBox("Plik " & UCase(zakresdat) & ".dat ze zmienionym zakresem oddziaływania aspektów został zapisany", MsgBoxStyle.Information, "Zakresu odziaływania aspektów")
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
    End Sub

    Private Sub cmdZmien_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZmien.MouseEnter
        ' Same one-shot tooltip flag as used for cmdUsun.
        ToolTip = True
    End Sub

    Private Sub optPA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub cmdZmien_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZmien.MouseMove
        If ToolTip = True Then ToolTip1.SetToolTip(Me.cmdZmien, "Zmiana istniejącego zakresu oddziaływania aspektów ")
        ToolTip = False
    End Sub


    ''' <summary>
    ''' Places the form at the top left, sized from frmAstrolog, and when lupka is set scales from a
    ''' 990×667 base. Controls are repositioned only when lupka differs from skalaFormy.
    ''' </summary>
    Private Sub frmZakres_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize

        Dim kontrolka As Short
        ' Slots 0–19 use entries 0–19 of the karta arrays. The frame handlers use 20–216, 217–231
        ' and 232–238, so each array order must match the stored layout.
        Dim con(19) As Control

        con(0) = Me.fraPlanety
        con(1) = Me.fraAspekty
        con(2) = Me.chkZbiorczy
        con(3) = Me.fraZbiorczy
        con(4) = Me.optH0
        con(5) = Me.optH1
        con(6) = Me.optH2
        con(7) = Me.optH3
        con(8) = Me.optH4
        con(9) = Me.lblProcent1
        con(10) = Me.lblDom
        con(11) = Me.lblProcent2
        con(12) = Me.lblZakres
        con(13) = Me.cboZakres
        con(14) = Me.cmdDodaj
        con(15) = Me.cmdZmien
        con(16) = Me.cmdUsun
        con(17) = Me.cmdOK
        con(18) = Me.cmdZapisz
        con(19) = Me.cmdAnuluj

        forma = "Zakres"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        If lupka = True Then
            ' For example, a width of 1485 gives skalaX = 1.5 and a height of 667 gives skalaY =
            ' 1; skalaF takes the smaller value, 1.
            skalaX = Me.Width / 990
            skalaY = Me.Height / 667
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            skalaX = 1 : skalaY = 1
        End If

        ' When both blokuj and lupka are set, frmAstrolog is hidden through its opacity, its
        ' Timer1 is started, and wczytajZakresLocal runs.
        If blokuj = True And lupka = True Then
            wyrazOpa = "start"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajZakresLocal()
        End If

        ' Comparison binds tighter than Not, so this reads Not (lupka = skalaFormy): it is True
        ' only when lupka has changed since the last recorded state.
        zmianaRozmiaru = Not lupka = skalaFormy

        ' With a unit scale right after a lupka change, the background is cleared and no layout is
        ' done.
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then Me.BackgroundImage = Nothing : Exit Sub

        ' The handler stops on a zero scale, or whenever lupka still equals skalaFormy.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then Exit Sub
        If wybraneTlo <> Color.FromArgb(64, 64, 64) Then
            If zmianaRozmiaru = True Then Me.BackgroundImage = Nothing
        End If
        If blokuj = False Then
            For kontrolka = 0 To 19
                ' Left and Width scale by skalaX, Top and Height by skalaY. For example,
                ' kartaL=100 with skalaX=1.5 gives Left=150.
                con(kontrolka).Left = kartaL(kontrolka) * skalaX
                con(kontrolka).Top = kartaT(kontrolka) * skalaY
                con(kontrolka).Width = kartaW(kontrolka) * skalaX
                con(kontrolka).Height = kartaH(kontrolka) * skalaY
                ' The font size follows skalaY only, so a wide but short window does not enlarge
                ' the text.
                con(kontrolka).Font = New System.Drawing.Font(con(kontrolka).Font.Name, kartaF(kontrolka) * skalaY, con(kontrolka).Font.Style, con(kontrolka).Font.Unit)
            Next kontrolka
        End If
        ' The background image comes back only when both scales are 1 or both are above 1, and
        ' only while wejscie is False.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then
            Me.BackgroundImage = My.Resources.niebo_blue
        End If
        ' skalaFormy is recorded only for unit or enlarging scales. When either scale is below 1,
        ' zmianaRozmiaru stays set so the next Resize tries again.
        If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then zmianaRozmiaru = False : skalaFormy = lupka

    End Sub

    ''' <summary>
    ''' Setting the frame's size in the form handler raises this event, which lays out the frame's
    ''' 197 children using karta entries 20–216. lbl0 to lbl152 sit at slots 44–196, which is karta
    ''' 64–216.
    ''' </summary>
    Private Sub fraPlanety_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPlanety.Resize
        Dim c As Short
        Dim Kontrolki(196) As System.Windows.Forms.Control
        Kontrolki(0) = Me.lblPlanety1
        Kontrolki(1) = Me.lblPlanety2
        Kontrolki(2) = Me.lblPlanety3
        Kontrolki(3) = Me.lblPlanety4
        Kontrolki(4) = Me.lblPlanety5
        Kontrolki(5) = Me.lblPlanety6
        Kontrolki(6) = Me.lblPlanety7
        Kontrolki(7) = Me.lblPlanety8
        Kontrolki(8) = Me.lblPlanety9
        Kontrolki(9) = Me.lblPlanety10
        Kontrolki(10) = Me.lblPlanety11
        Kontrolki(11) = Me.lblPlanety12
        Kontrolki(12) = Me.lblPlanety13
        Kontrolki(13) = Me.lblPlanety14
        Kontrolki(14) = Me.lblPlanety15
        Kontrolki(15) = Me.lblPlanety16
        Kontrolki(16) = Me.lblPlanety17
        Kontrolki(17) = Me.lblPlaneta0
        Kontrolki(18) = Me.lblPlaneta1
        Kontrolki(19) = Me.lblPlaneta2
        Kontrolki(20) = Me.lblPlaneta3
        Kontrolki(21) = Me.lblPlaneta4
        Kontrolki(22) = Me.lblPlaneta5
        Kontrolki(23) = Me.lblPlaneta6
        Kontrolki(24) = Me.lblPlaneta7
        Kontrolki(25) = Me.lblPlaneta8
        Kontrolki(26) = Me.lblPlaneta9
        Kontrolki(27) = Me.lblPlaneta10
        Kontrolki(28) = Me.lblPlaneta11
        Kontrolki(29) = Me.lblPlaneta12
        Kontrolki(30) = Me.lblPlaneta13
        Kontrolki(31) = Me.lblPlaneta14
        Kontrolki(32) = Me.lblPlaneta15
        Kontrolki(33) = Me.lblPlaneta16
        Kontrolki(34) = Me.lblPlaneta17
        Kontrolki(35) = Me.lblPlaneta18
        Kontrolki(36) = Me.lblPlaneta19
        Kontrolki(37) = Me.lblPlaneta24
        Kontrolki(38) = Me.lblPlaneta25
        Kontrolki(39) = Me.lblPlaneta26
        Kontrolki(40) = Me.lblDom2
        Kontrolki(41) = Me.lblDom3
        Kontrolki(42) = Me.lblDom11
        Kontrolki(43) = Me.lblDom12
        Kontrolki(44) = Me.lbl0
        Kontrolki(45) = Me.lbl1
        Kontrolki(46) = Me.lbl2
        Kontrolki(47) = Me.lbl3
        Kontrolki(48) = Me.lbl4
        Kontrolki(49) = Me.lbl5
        Kontrolki(50) = Me.lbl6
        Kontrolki(51) = Me.lbl7
        Kontrolki(52) = Me.lbl8
        Kontrolki(53) = Me.lbl9
        Kontrolki(54) = Me.lbl10
        Kontrolki(55) = Me.lbl11
        Kontrolki(56) = Me.lbl12
        Kontrolki(57) = Me.lbl13
        Kontrolki(58) = Me.lbl14
        Kontrolki(59) = Me.lbl15
        Kontrolki(60) = Me.lbl16
        Kontrolki(61) = Me.lbl17
        Kontrolki(62) = Me.lbl18
        Kontrolki(63) = Me.lbl19
        Kontrolki(64) = Me.lbl20
        Kontrolki(65) = Me.lbl21
        Kontrolki(66) = Me.lbl22
        Kontrolki(67) = Me.lbl23
        Kontrolki(68) = Me.lbl24
        Kontrolki(69) = Me.lbl25
        Kontrolki(70) = Me.lbl26
        Kontrolki(71) = Me.lbl27
        Kontrolki(72) = Me.lbl28
        Kontrolki(73) = Me.lbl29
        Kontrolki(74) = Me.lbl30
        Kontrolki(75) = Me.lbl31
        Kontrolki(76) = Me.lbl32
        Kontrolki(77) = Me.lbl33
        Kontrolki(78) = Me.lbl34
        Kontrolki(79) = Me.lbl35
        Kontrolki(80) = Me.lbl36
        Kontrolki(81) = Me.lbl37
        Kontrolki(82) = Me.lbl38
        Kontrolki(83) = Me.lbl39
        Kontrolki(84) = Me.lbl40
        Kontrolki(85) = Me.lbl41
        Kontrolki(86) = Me.lbl42
        Kontrolki(87) = Me.lbl43
        Kontrolki(88) = Me.lbl44
        Kontrolki(89) = Me.lbl45
        Kontrolki(90) = Me.lbl46
        Kontrolki(91) = Me.lbl47
        Kontrolki(92) = Me.lbl48
        Kontrolki(93) = Me.lbl49
        Kontrolki(94) = Me.lbl50
        Kontrolki(95) = Me.lbl51
        Kontrolki(96) = Me.lbl52
        Kontrolki(97) = Me.lbl53
        Kontrolki(98) = Me.lbl54
        Kontrolki(99) = Me.lbl55
        Kontrolki(100) = Me.lbl56
        Kontrolki(101) = Me.lbl57
        Kontrolki(102) = Me.lbl58
        Kontrolki(103) = Me.lbl59
        Kontrolki(104) = Me.lbl60
        Kontrolki(105) = Me.lbl61
        Kontrolki(106) = Me.lbl62
        Kontrolki(107) = Me.lbl63
        Kontrolki(108) = Me.lbl64
        Kontrolki(109) = Me.lbl65
        Kontrolki(110) = Me.lbl66
        Kontrolki(111) = Me.lbl67
        Kontrolki(112) = Me.lbl68
        Kontrolki(113) = Me.lbl69
        Kontrolki(114) = Me.lbl70
        Kontrolki(115) = Me.lbl71
        Kontrolki(116) = Me.lbl72
        Kontrolki(117) = Me.lbl73
        Kontrolki(118) = Me.lbl74
        Kontrolki(119) = Me.lbl75
        Kontrolki(120) = Me.lbl76
        Kontrolki(121) = Me.lbl77
        Kontrolki(122) = Me.lbl78
        Kontrolki(123) = Me.lbl79
        Kontrolki(124) = Me.lbl80
        Kontrolki(125) = Me.lbl81
        Kontrolki(126) = Me.lbl82
        Kontrolki(127) = Me.lbl83
        Kontrolki(128) = Me.lbl84
        Kontrolki(129) = Me.lbl85
        Kontrolki(130) = Me.lbl86
        Kontrolki(131) = Me.lbl87
        Kontrolki(132) = Me.lbl88
        Kontrolki(133) = Me.lbl89
        Kontrolki(134) = Me.lbl90
        Kontrolki(135) = Me.lbl91
        Kontrolki(136) = Me.lbl92
        Kontrolki(137) = Me.lbl93
        Kontrolki(138) = Me.lbl94
        Kontrolki(139) = Me.lbl95
        Kontrolki(140) = Me.lbl96
        Kontrolki(141) = Me.lbl97
        Kontrolki(142) = Me.lbl98
        Kontrolki(143) = Me.lbl99
        Kontrolki(144) = Me.lbl100
        Kontrolki(145) = Me.lbl101
        Kontrolki(146) = Me.lbl102
        Kontrolki(147) = Me.lbl103
        Kontrolki(148) = Me.lbl104
        Kontrolki(149) = Me.lbl105
        Kontrolki(150) = Me.lbl106
        Kontrolki(151) = Me.lbl107
        Kontrolki(152) = Me.lbl108
        Kontrolki(153) = Me.lbl109
        Kontrolki(154) = Me.lbl110
        Kontrolki(155) = Me.lbl111
        Kontrolki(156) = Me.lbl112
        Kontrolki(157) = Me.lbl113
        Kontrolki(158) = Me.lbl114
        Kontrolki(159) = Me.lbl115
        Kontrolki(160) = Me.lbl116
        Kontrolki(161) = Me.lbl117
        Kontrolki(162) = Me.lbl118
        Kontrolki(163) = Me.lbl119
        Kontrolki(164) = Me.lbl120
        Kontrolki(165) = Me.lbl121
        Kontrolki(166) = Me.lbl122
        Kontrolki(167) = Me.lbl123
        Kontrolki(168) = Me.lbl124
        Kontrolki(169) = Me.lbl125
        Kontrolki(170) = Me.lbl126
        Kontrolki(171) = Me.lbl127
        Kontrolki(172) = Me.lbl128
        Kontrolki(173) = Me.lbl129
        Kontrolki(174) = Me.lbl130
        Kontrolki(175) = Me.lbl131
        Kontrolki(176) = Me.lbl132
        Kontrolki(177) = Me.lbl133
        Kontrolki(178) = Me.lbl134
        Kontrolki(179) = Me.lbl135
        Kontrolki(180) = Me.lbl136
        Kontrolki(181) = Me.lbl137
        Kontrolki(182) = Me.lbl138
        Kontrolki(183) = Me.lbl139
        Kontrolki(184) = Me.lbl140
        Kontrolki(185) = Me.lbl141
        Kontrolki(186) = Me.lbl142
        Kontrolki(187) = Me.lbl143
        Kontrolki(188) = Me.lbl144
        Kontrolki(189) = Me.lbl145
        Kontrolki(190) = Me.lbl146
        Kontrolki(191) = Me.lbl147
        Kontrolki(192) = Me.lbl148
        Kontrolki(193) = Me.lbl149
        Kontrolki(194) = Me.lbl150
        Kontrolki(195) = Me.lbl151
        Kontrolki(196) = Me.lbl152

        If blokuj = False Then
            For c = 0 To 196
                Kontrolki(c).Left = kartaL(c + 20) * skalaX
                Kontrolki(c).Top = kartaT(c + 20) * skalaY
                Kontrolki(c).Width = kartaW(c + 20) * skalaX
                Kontrolki(c).Height = kartaH(c + 20) * skalaY
                Kontrolki(c).Font = New System.Drawing.Font(Kontrolki(c).Font.Name, kartaF(c + 20) * skalaY, Kontrolki(c).Font.Style, Kontrolki(c).Font.Unit)
            Next c
        End If

    End Sub

    ''' <summary>
    ''' The 15 option buttons use karta entries 217–231.
    ''' </summary>
    Private Sub fraAspekty_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraAspekty.Resize
        Dim c As Short
        Dim Kontrolki(14) As System.Windows.Forms.Control
        Kontrolki(0) = Me.optA0
        Kontrolki(1) = Me.optA1
        Kontrolki(2) = Me.optA2
        Kontrolki(3) = Me.optA3
        Kontrolki(4) = Me.optA4
        Kontrolki(5) = Me.optA5
        Kontrolki(6) = Me.optA6
        Kontrolki(7) = Me.optA7
        Kontrolki(8) = Me.optA8
        Kontrolki(9) = Me.optA9
        Kontrolki(10) = Me.optA10
        Kontrolki(11) = Me.optA11
        Kontrolki(12) = Me.optA12
        Kontrolki(13) = Me.optA13
        Kontrolki(14) = Me.optA14

        If blokuj = False Then
            For c = 0 To 14
                Kontrolki(c).Left = kartaL(c + 217) * skalaX
                Kontrolki(c).Top = kartaT(c + 217) * skalaY
                Kontrolki(c).Width = kartaW(c + 217) * skalaX
                Kontrolki(c).Height = kartaH(c + 217) * skalaY
                Kontrolki(c).Font = New System.Drawing.Font(Kontrolki(c).Font.Name, kartaF(c + 217) * skalaY, Kontrolki(c).Font.Style, Kontrolki(c).Font.Unit)
            Next c
        End If

    End Sub

    ''' <summary>
    ''' The seven controls use karta entries 232–238, the last block of the shared layout arrays.
    ''' </summary>
    Private Sub fraZbiorczy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraZbiorczy.Resize
        Dim c As Short
        Dim Kontrolki(6) As System.Windows.Forms.Control
        Kontrolki(0) = Me.optKolumna
        Kontrolki(1) = Me.optWiersz
        Kontrolki(2) = Me.cboKolWie
        Kontrolki(3) = Me.lblOrb
        Kontrolki(4) = Me.lblWpisz
        Kontrolki(5) = Me.cmdNiewpisz
        Kontrolki(6) = Me.cmdWpisz

        If blokuj = False Then
            For c = 0 To 6
                Kontrolki(c).Left = kartaL(c + 232) * skalaX
                Kontrolki(c).Top = kartaT(c + 232) * skalaY
                Kontrolki(c).Width = kartaW(c + 232) * skalaX
                Kontrolki(c).Height = kartaH(c + 232) * skalaY
                Kontrolki(c).Font = New System.Drawing.Font(Kontrolki(c).Font.Name, kartaF(c + 232) * skalaY, Kontrolki(c).Font.Style, Kontrolki(c).Font.Unit)
            Next c
        End If

    End Sub

    Private Sub frmZakres_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        ' Recording lupka here makes the next Resize exit early, unless lupka changes in the
        ' meantime.
        skalaFormy = lupka

    End Sub

End Class
