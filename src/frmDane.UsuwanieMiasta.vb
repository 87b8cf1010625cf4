' Handles part of the place-data form: picking a time zone from a row of buttons, deleting a town
' from the Polish (Miasta.dat) or foreign (Towns.dat) random-access list, storing the entered data
' into memory slot A, B or C, and switching between the Polish and foreign town lists. Deletion
' copies the chosen file record by record into roboczy.dat, skipping the selected record, then
' swaps the files and reopens the shared file number so later reads see the new file. The shared
' spis2 value picks which list and which record size (35 or 84 bytes) apply. When spb = 1,
' deletion and list switching are blocked. Loaded-list flags (miastaWczyt, townWczyt, townsWczyt,
' cityWczyt(1)) decide what is checked and what is reloaded.
Option Strict Off
Option Explicit On


Partial Friend Class frmDane
	Inherits System.Windows.Forms.Form
	
	''' <summary>
	''' Each zone button copies its own caption into the zone box and hides the whole row of six
	''' buttons, so one choice closes the picker.
	''' </summary>
	Private Sub cmdStrefyTowns3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStrefyTowns3.Click
        txtStrefa.Text = cmdStrefyTowns3.Text
        ' tetka, tetkazap and tetkamiast all become "s", and sc and scdek both take the trimmed
        ' zone text, so later code reading any of them sees the same choice.
        tetka = "s" : tetkazap = tetka : tetkamiast = tetka : sc = Trim(txtStrefa.Text) : scdek = sc
		cmdStrefyTowns0.Visible = False
		cmdStrefyTowns1.Visible = False
		cmdStrefyTowns2.Visible = False
		cmdStrefyTowns3.Visible = False
		cmdStrefyTowns4.Visible = False
		cmdStrefyTowns5.Visible = False
	End Sub
	
	''' <summary>
	''' Identical to cmdStrefyTowns3_Click except for the source button; the handler for button 5
	''' below is the same again.
	''' </summary>
	Private Sub cmdStrefyTowns4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStrefyTowns4.Click
        txtStrefa.Text = cmdStrefyTowns4.Text
        tetka = "s" : tetkazap = tetka : tetkamiast = tetka : sc = Trim(txtStrefa.Text) : scdek = sc
		cmdStrefyTowns0.Visible = False
		cmdStrefyTowns1.Visible = False
		cmdStrefyTowns2.Visible = False
		cmdStrefyTowns3.Visible = False
		cmdStrefyTowns4.Visible = False
		cmdStrefyTowns5.Visible = False
	End Sub
	
	Private Sub cmdStrefyTowns5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdStrefyTowns5.Click
        txtStrefa.Text = cmdStrefyTowns5.Text
        tetka = "s" : tetkazap = tetka : tetkamiast = tetka : sc = Trim(txtStrefa.Text) : scdek = sc
		cmdStrefyTowns0.Visible = False
		cmdStrefyTowns1.Visible = False
		cmdStrefyTowns2.Visible = False
		cmdStrefyTowns3.Visible = False
		cmdStrefyTowns4.Visible = False
		cmdStrefyTowns5.Visible = False
	End Sub
	
	
	''' <summary>
	''' Deletes the record selected in the active list after a Yes/No confirmation. OkreslStan runs
	''' at the end whether the user answers Yes or No, but the early exits above it skip it.
	''' </summary>
	Private Sub cmdUsunMiasto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdUsunMiasto.Click
        If spb = 1 Then
            MsgBox("Nie można zmieniać danych miasta ze spisu bieżącgo", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Spis bieżący danych horoskopowych")
            Exit Sub
        End If

        ' And binds tighter than Or, so this exits when no list is chosen, when Polish is selected
        ' but miasta is not loaded, or when foreign is selected and neither foreign list is
        ' loaded.
        If spis2 = "" Or optPolskie.Checked And miastaWczyt = 0 Or optPolskie.Checked = False And townWczyt = 0 And townsWczyt = 0 Then
            Beep()
            Exit Sub
        End If

        ' / is floating-point division, so the quotient is zero only for an empty file;
        ' Left(spis2, 4) matches both "town" and "towns".
        If (spis2 = "miasta" And FileLen(Application.StartupPath & ("\Miasta.dat")) / 35 = 0) Or (Strings.Left(spis2, 4) = "town" And FileLen(Application.StartupPath & ("\Towns.dat")) / 84 = 0) Then Beep() : Exit Sub

        If (spis2 = "miasta" And miastaWczyt = 0) Or (spis2 = "town" And townWczyt = 0) Or (spis2 = "towns" And townsWczyt = 0) Then
            Beep()
            Exit Sub
        End If

        If spis2 = "miasta" Then
            ' Worked example: for "Kraków [123]" Right 7 gives "w [123]", and Mid keeps the first
            ' six characters, "w [123". The loop below strips this to "[123", so the record number
            ' is 123 and the name is the first 12 - 4 - 2 = 6 characters, "Kraków".
            num = Mid(Strings.Right(cboMiasta.Text, 7), 1, 6)
        ElseIf spis2 = "town" Then
            num = Mid(Strings.Right(cboTown.Text, 7), 1, 6)
        ElseIf spis2 = "towns" Then
            num = Mid(Strings.Right(cboTowns.Text, 7), 1, 6)
        End If

        ' Drops leading characters until "[" comes first. If none of the six characters is "[",
        ' num empties and the click only beeps, so at most five digits fit.
        Do While num <> "" And Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        Loop
        If num = "" Then Beep() : Exit Sub

        If spis2 = "miasta" Then
            ' The name shown is the combo text minus num and two more characters, as in the
            ' example above.
            result = MsgBox("Czy na pewno chcesz usunąć miejscowość " & Strings.Left(cboMiasta.Text, Len(cboMiasta.Text) - Len(num) - 2) & "ze spisu ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie miejscowości ze spisu miast polskich")
        ElseIf spis2 = "town" Then
            result = MsgBox("Czy na pewno chcesz usunąć miejscowość " & Strings.Left(cboTown.Text, Len(cboTown.Text) - Len(num) - 2) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie miejscowości ze spisu miast i państw zagranicznych")
        ElseIf spis2 = "towns" Then
            result = MsgBox("Czy na pewno chcesz usunąć miejscowość " & Strings.Left(cboTowns.Text, Len(cboTowns.Text) - Len(num) - 2) & " ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Usuwanie miejscowości ze spisu państw i miast zagranicznych")
        Else
            ' Reached when spis2 is set but matches none of the three list names.
            MsgBox("Aby usunąć miejscowość " & Trim(txtMiasto.Text) & " musisz wybrać je ze spisu miast polskich lub zagranicznych", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Usuwanie miejscowości ze spisu miast")
            Exit Sub
        End If

        Dim tmcbomiasta As String = ""
        ' 6 is the Yes answer of a YesNo box.
        If result = 6 Then

            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Dim ostatniRekord, i As Short
            Dim mobj As MiastaInfo
            Dim tobj As TownsInfo
            Dim FN As Short = CByte(FreeFile())
            ' Drops the leading "[" and converts the digits; this 1-based record number is the one
            ' skipped during the copy.
            ObecnyRecord = CShort(Strings.Right(num, Len(num) - 1))

            'nazwa miasta do znalezienia
            If spis2 = "miasta" Then
                tmcbomiasta = Strings.Left(cboMiasta.Text, Len(cboMiasta.Text) - Len(num) - 2)
            ElseIf spis2 = "town" Then
                tmcbomiasta = Strings.Left(cboTown.Text, Len(cboTown.Text) - Len(num) - 2)
            ElseIf spis2 = "towns" Then
                tmcbomiasta = Strings.Left(cboTowns.Text, Len(cboTowns.Text) - Len(num) - 2)
            End If


            If spis2 = "miasta" Then
                ' The record count comes from the file length: 35 bytes per Polish record and 84
                ' per foreign record. roboczy.dat is opened with the same record length so records
                ' can be written by position.
                ostatniRekord = CShort(FileLen(Application.StartupPath & ("\Miasta.dat")) / 35)
                FileOpen(FN, Application.StartupPath & ("\roboczy.dat"), OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
            Else
                ostatniRekord = CShort(FileLen(Application.StartupPath & ("\Towns.dat")) / 84)
                FileOpen(FN, Application.StartupPath & ("\roboczy.dat"), OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
            End If
            ' i walks the old positions and j the new ones; j trails i by one once the deleted
            ' record has been passed.
            i = 1
            Dim j As Short = 1
            If spis2 = "miasta" Then
                FileGet(miastaNum, objM, ObecnyRecord)
                Miasta = objM
                While i <= ostatniRekord
                    If i <> ObecnyRecord Then
                        FileGet(miastaNum, objM, i)
                        Miasta = objM
                        ' Records after the deleted one move from position i to i - 1, so
                        ' odkodujMiasto runs with bkod at the old zero-based position and
                        ' kodujMiasto with bkod at the new one. Earlier records keep their
                        ' position and are copied as read. For example, deleting record 5 of 8
                        ' means record 7 is decoded with bkod 6 and encoded with bkod 5.
                        If i > ObecnyRecord Then
                            bkod = i - 1 : odkodujMiasto() : bkod = j - 1 : kodujMiasto()
                        End If
                        mobj.miasto = Miasta.miasto
                        mobj.stopnieDlug = Miasta.stopnieDlug
                        mobj.minutyDlug = Miasta.minutyDlug
                        mobj.stopnieSzer = Miasta.stopnieSzer
                        mobj.minutySzer = Miasta.minutySzer
                        mobj.strefa = Miasta.strefa
                        FilePut(FN, mobj, j)
                        j += 1
                    End If
                    i += 1
                End While
                ' The source file must be closed before it is renamed to Miasta.old, and FN must
                ' be closed before roboczy.dat is renamed. Any earlier Miasta.old is deleted first
                ' because Rename fails when the target already exists.
                FileClose(miastaNum)

                If IO.File.Exists(Application.StartupPath & ("\Miasta.old")) Then Kill(Application.StartupPath & ("\Miasta.old"))
                Rename(Application.StartupPath & ("\Miasta.dat"), Application.StartupPath & ("\Miasta.old"))
                FileClose(FN)
                Rename(Application.StartupPath & ("\roboczy.dat"), Application.StartupPath & ("\Miasta.dat"))
                MsgBox("Miejscowość " & tmcbomiasta & " została usunięta z pliku miasta.dat", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Usunięcie miejscowości ze spisu miast polskich")
                ' LastRecord and miastaNum are refreshed against the new, shorter file so later
                ' reads use it.
                LastRecord = CShort(FileLen(Application.StartupPath & ("\Miasta.dat")) / 35)
                FileOpen(miastaNum, Application.StartupPath & ("\miasta.dat"), OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)

                ' TransformujMiasta runs with tranSpis = 1 before the combo is cleared and
                ' reloaded with miastaWczyt = 2.
                tranSpis = 1 : TransformujMiasta()

                cboMiasta.Items.Clear() : miastaWczyt = 2 : WczytSpisMiast()

                'usunięcie miejscowości ze spisu 'miasta.dat'

            Else
                FileGet(townsNum, objT, CurrentRecord)
                Towns = objT

                While i <= ostatniRekord
                    If i <> ObecnyRecord Then
                        FileGet(townsNum, objT, i)
                        Towns = objT
                        ' Same re-encoding as in the Polish branch, using odkodujTown and
                        ' kodujTown with the old and new zero-based positions.
                        If i > ObecnyRecord Then
                            bkod = i - 1 : odkodujTown() : bkod = j - 1 : kodujTown()
                        End If
                        ' All thirteen fields are copied into tobj before it is written at
                        ' position j.
                        tobj.miasto = Towns.miasto : tobj.panstwo = Towns.panstwo
                        tobj.stopnieDlug = Towns.stopnieDlug : tobj.minutyDlug = Towns.minutyDlug : tobj.dlugGeog = Towns.dlugGeog
                        tobj.stopnieSzer = Towns.stopnieSzer : tobj.minutySzer = Towns.minutySzer : tobj.szerGeog = Towns.szerGeog
                        tobj.strefa1 = Towns.strefa1 : tobj.strefa2 = Towns.strefa2 : tobj.strefa3 = Towns.strefa3 : tobj.strefa4 = Towns.strefa4 : tobj.strefa5 = Towns.strefa5

                        FilePut(FN, tobj, j)
                        j += 1
                    End If
                    i += 1
                End While
                ' Same close, backup and rename order as for Miasta.dat.
                FileClose(townsNum)

                If IO.File.Exists(Application.StartupPath & ("\Towns.old")) Then Kill(Application.StartupPath & ("\Towns.old"))
                Rename(Application.StartupPath & ("\Towns.dat"), Application.StartupPath & ("\Towns.old"))
                FileClose(FN)
                Rename(Application.StartupPath & ("\roboczy.dat"), Application.StartupPath & ("\Towns.dat"))
                MsgBox("Miejscowość " & tmcbomiasta & " została usunięta z pliku towns.dat", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Usunięcie miejscowości ze spisu miast zagranicznych")
                LastRecord = CShort(FileLen(Application.StartupPath & ("\Towns.dat")) / 84)
                FileOpen(townsNum, Application.StartupPath & ("\Towns.dat"), OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
                tranSpis = 1 : TransformujTowns()
                schowajMiasto()
                ' Of the values 0 to 7, those listed here are the ones with the 1 bit set, and
                ' those on the next line are the ones with the 2 bit set. So cityWczyt(1) decides
                ' whether cboTown, cboTowns or both are reloaded from the new file.
                If cityWczyt(1) = 1 Or cityWczyt(1) = 3 Or cityWczyt(1) = 5 Or cityWczyt(1) = 7 Then cboTown.Items.Clear() : townWczyt = 2 : WczytSpisTown()

                If cityWczyt(1) = 2 Or cityWczyt(1) = 3 Or cityWczyt(1) = 6 Or cityWczyt(1) = 7 Then cboTowns.Items.Clear() : townsWczyt = 2 : WczytSpisTowns()
                'usunięcie miejscowości ze spisu 'towns.dat'

            End If
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

        OkreslStan()

    End Sub

    ''' <summary>
    ''' Stores the entered data into one memory slot. In Projekt and Kontakt modes the check that
    ''' all ten fields are filled is skipped.
    ''' </summary>
    Private Sub cmdWprowadzDane_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdWprowadzDane.Click

        If nieradixc <> "Projekt" And nieradixc <> "Kontakt" Then
            If cboDomy.Text = "" Or txtStrefa.Text = "" Or txtMiasto.Text = "" Or txtPanstwo.Text = "" Or txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or
                        txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then MsgBox("Nie wprowadzono wszystkich danych - uzupełnij dane", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Wprowadzanie danych do pamięci z formularza danych") : Exit Sub
        End If

        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        nieradix = nieradixc
        ' nieradix takes the value of nieradixc before branching. In Radix mode wprowadz runs;
        ' otherwise wykreslbiezacy runs, but only when spb = 1.
        If nieradix = "Radix" Then
            wprowadz()
        Else
            If spb = 1 Then wykreslbiezacy()
        End If

        ' Slot C is the fallback when neither A nor B is checked. The slot's box shows the trimmed
        ' spis indented by two spaces.
        If optPamiecA.Checked = True Then
            txtPamiecA.Text = "  " & Trim(spis) : pamiecA()
        ElseIf optPamiecB.Checked = True Then
            txtPamiecB.Text = "  " & Trim(spis) : pamiecB()
        Else
            txtPamiecC.Text = "  " & Trim(spis) : pamiecC()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Acts only when ojciec is "dane" or empty, and only when the option becomes checked.
    ''' </summary>
    Private Sub optPolskie_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPolskie.CheckedChanged
        If ojciec <> "dane" And ojciec <> "" Then Exit Sub

        ' Unchecking raises CheckedChanged again, which meets this same test and sets False once
        ' more. Since the value no longer changes, no further event follows.
        If spb = 1 Then optPolskie.Checked = False : Exit Sub

        If optPolskie.Checked = True Then
            schowajMiasto() : cboMiasta.Visible = True : cboTown.Visible = False : cboTowns.Visible = False : optPolskie.BackColor = wybraneMiasta : optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)

            ' With lw "r" and aw "l" the form is only shown. Otherwise cboMiasta gets focus when
            ' cityWczyt(1) is above 3, and failing that the town box gets focus if it is enabled.
            If lw = "r" And aw = "l" Then
                Me.Show()
            ElseIf cityWczyt(1) > 3 Then
                cboMiasta.Focus()
            ElseIf txtMiasto.Enabled Then
                txtMiasto.Focus()
            End If
        End If

    End Sub

    Private Sub optZagraniczne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optZagraniczne.CheckedChanged
        If ojciec <> "dane" And ojciec <> "" Then Exit Sub

        ' As in the Polish handler, the re-raised event sets False again without changing the
        ' value, which ends the chain.
        If spb = 1 Then optZagraniczne.Checked = False : Exit Sub

        If optZagraniczne.Checked = True Then
            schowajMiasto()
            cboMiasta.Visible = False
            cboTown.Visible = True
            cboTowns.Visible = True
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)

            If lw = "r" And aw = "l" Then
                Me.Show()
            ElseIf cityWczyt(1) <> 2 And cityWczyt(1) <> 6 And cboTown.Enabled = True Then
                cboTown.Focus()
            ElseIf cityWczyt(1) <> 0 And cityWczyt(1) <> 4 And cboTowns.Enabled = True Then
                cboTowns.Focus()
            ElseIf txtMiasto.Enabled Then
                txtMiasto.Focus()
            End If
        End If


    End Sub

End Class
