' Handles two buttons on the data form: removing a stored horoscope record and leaving the form.
' Records are kept in random-access files of fixed 269-byte records under the osoby folder, with
' one file per topical list plus the combined zbiorczy.dat. A record is removed by copying every
' other record into roboczy.dat, deleting the original file and renaming the copy into its place.
' The current list file stays open as BazaNum, and the chosen record number comes from the
' bracketed number at the end of cboOsoby's text. For that reason the combined file must be
' rewritten before the current file, while that number still points at the chosen record.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    Private Sub cmdUsunOsobe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUsunOsobe.Click
        ' Deletion is refused unless a list has been loaded (osobyWczyt nonzero) and spb is not 1.
        ' The message says that only data entered from a topical list can be removed.
        If osobyWczyt = 0 Or spb = 1 Then
            MsgBox("Usunąć można jedynie dane wprowadzone ze spisu tematycznego", 48, "Usuwanie danych horoskopowych")
            Exit Sub
        End If
        Dim okej As Boolean
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Dim nazwisko As String
        ' The combo entry ends with the record number in brackets. Take its last seven characters,
        ' drop the final ']', then trim up to the '['. For example, an entry ending "21°00'E
        ' [42]" gives "E  [42", which becomes "[42".
        num = Mid(Microsoft.VisualBasic.Right(cboOsoby.Text, 7), 1, 6)
        Do While Microsoft.VisualBasic.Left(num, 1) <> "[" And num <> ""
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        ' If the window holds no '[', num ends up empty and the click does nothing. This happens
        ' for an entry without a number, or for a number of six or more digits.
        If num = "" Then
            Me.Cursor = System.Windows.Forms.Cursors.Default
            Exit Sub
        End If
        Dim error1, j, k, l As Short
        Dim wzorzec, obj5 As OsobyInfo
        ' The displayed name is the entry text shortened by len(num)+2 characters. That removes
        ' the '[42' in num, the closing ']' and one character before them.
        result = MsgBox("Czy na pewno chcesz usunąć ze spisu dane horoskopowe " + Microsoft.VisualBasic.Left(cboOsoby.Text, Len(cboOsoby.Text) - Len(num) - 2) + " ?", 36, "Usuwanie danych horoskopowych")
        If result = vbYes Then
            ' ObecnyRecord is the 1-based record number in the current list file, for example "42"
            ' from "[42".
            ObecnyRecord = Microsoft.VisualBasic.Right(num, Len(num) - 1)
            nazwisko = Microsoft.VisualBasic.Left(cboOsoby.Text, Len(cboOsoby.Text) - Len(num) - 2)
            ' k is the free file number used for roboczy.dat in both rewrite passes. Each pass
            ' closes it before the next one opens it again.
            k = CByte(FreeFile())
            ' When the current list is the combined file itself, no second file is cleaned and
            ' okej stays False.
            If LCase(spistemat(0)) <> "zbiorczy" Then
                result = MsgBox("Czy chcesz usunąć te dane horoskopowe również ze spisu zbiorczego ?", 36, "Usuwanie danych horoskopowych")
                If result = vbYes Then
                    ' The record count comes from the file size: a 26900-byte file holds 100
                    ' records of 269 bytes.
                    OstatniRecord = FileLen(System.Windows.Forms.Application.StartupPath + "\osoby\zbiorczy.dat") / 269
                    If OstatniRecord > 0 Then
                        j = 1
                        l = 1
                        FileOpen(k, System.Windows.Forms.Application.StartupPath + "\roboczy.dat", OpenMode.Random, , , 269)
                        ' Here error1 holds a second file number, for zbiorczy.dat, and not an
                        ' error code.
                        error1 = CByte(FreeFile())
                        FileOpen(error1, System.Windows.Forms.Application.StartupPath + "\osoby\zbiorczy.dat", OpenMode.Random, , , 269)
                        ' The record to delete is read from the still-unchanged current file. Its
                        ' fields from nazwisko through strefa form the pattern searched for in the
                        ' combined file, because record numbers are not shared between the two
                        ' files.
                        FileGet(BazaNum, objO, ObecnyRecord)
                        Osoby = objO
                        wzorzec.nazwisko = Osoby.nazwisko
                        wzorzec.imie = Osoby.imie
                        wzorzec.plec = Osoby.plec
                        wzorzec.dzienur = Osoby.dzienur
                        wzorzec.miesiacur = Osoby.miesiacur
                        wzorzec.rokur = Osoby.rokur
                        wzorzec.godzinaur = Osoby.godzinaur
                        wzorzec.minutyur = Osoby.minutyur
                        wzorzec.miasto = Osoby.miasto
                        wzorzec.panstwo = Osoby.panstwo
                        wzorzec.stopnieDlug = Osoby.stopnieDlug
                        wzorzec.minutyDlug = Osoby.minutyDlug
                        wzorzec.dlugGeog = Osoby.dlugGeog
                        wzorzec.stopnieSzer = Osoby.stopnieSzer
                        wzorzec.minutySzer = Osoby.minutySzer
                        wzorzec.szerGeog = Osoby.szerGeog
                        wzorzec.strefa = Osoby.strefa
                        ' Every combined-file record that equals the pattern in all seventeen
                        ' fields is skipped, so repeated copies go as well. The remaining records
                        ' are written to roboczy.dat at consecutive positions l, which closes the
                        ' gaps.
                        Do While j <= OstatniRecord
                            FileGet(error1, objO, j)
                            Osoby = objO
                            If Not (wzorzec.nazwisko = Osoby.nazwisko And wzorzec.imie = Osoby.imie And wzorzec.plec = Osoby.plec And wzorzec.dzienur = Osoby.dzienur And wzorzec.miesiacur = Osoby.miesiacur And wzorzec.rokur = Osoby.rokur And wzorzec.godzinaur = Osoby.godzinaur And wzorzec.minutyur = Osoby.minutyur And wzorzec.miasto = Osoby.miasto And wzorzec.panstwo = Osoby.panstwo And wzorzec.stopnieDlug = Osoby.stopnieDlug And wzorzec.minutyDlug = Osoby.minutyDlug And wzorzec.dlugGeog = Osoby.dlugGeog And wzorzec.stopnieSzer = Osoby.stopnieSzer And wzorzec.minutySzer = Osoby.minutySzer And wzorzec.szerGeog = Osoby.szerGeog And wzorzec.strefa = Osoby.strefa) Then
                                obj5.nazwisko = Osoby.nazwisko
                                obj5.imie = Osoby.imie
                                obj5.plec = Osoby.plec
                                obj5.dzienur = Osoby.dzienur
                                obj5.miesiacur = Osoby.miesiacur
                                obj5.rokur = Osoby.rokur
                                obj5.godzinaur = Osoby.godzinaur
                                obj5.minutyur = Osoby.minutyur
                                obj5.miasto = Osoby.miasto
                                obj5.panstwo = Osoby.panstwo
                                obj5.stopnieDlug = Osoby.stopnieDlug
                                obj5.minutyDlug = Osoby.minutyDlug
                                obj5.dlugGeog = Osoby.dlugGeog
                                obj5.stopnieSzer = Osoby.stopnieSzer
                                obj5.minutySzer = Osoby.minutySzer
                                obj5.szerGeog = Osoby.szerGeog
                                obj5.strefa = Osoby.strefa
                                obj5.slonce = Osoby.slonce
                                obj5.ksiezyc = Osoby.ksiezyc
                                obj5.merkury = Osoby.merkury
                                obj5.wenus = Osoby.wenus
                                obj5.mars = Osoby.mars
                                obj5.ceres = Osoby.ceres
                                obj5.jowisz = Osoby.jowisz
                                obj5.saturn = Osoby.saturn
                                obj5.uran = Osoby.uran
                                obj5.neptun = Osoby.neptun
                                obj5.pluton = Osoby.pluton
                                obj5.eris = Osoby.eris
                                obj5.wezel = Osoby.wezel
                                obj5.lilith = Osoby.lilith
                                obj5.chiron = Osoby.chiron
                                obj5.dom1 = Osoby.dom1
                                obj5.dom2 = Osoby.dom2
                                obj5.dom3 = Osoby.dom3
                                obj5.dom4 = Osoby.dom4
                                obj5.dom5 = Osoby.dom5
                                obj5.dom6 = Osoby.dom6
                                obj5.sysdom = Osoby.sysdom
                                obj5.koment = Osoby.koment
                                obj5.uni = Osoby.uni
                                FilePut(k, Osoby, l)
                                l = l + 1
                            End If
                            j = j + 1
                        Loop
                        FileClose(error1)
                        FileClose(k)
                        ' Both files are closed before the original is deleted and the working
                        ' copy is renamed over it.
                        Kill(System.Windows.Forms.Application.StartupPath + "\osoby\zbiorczy.dat")
                        error1 = 0
                        Rename(System.Windows.Forms.Application.StartupPath + "\roboczy.dat", System.Windows.Forms.Application.StartupPath + "\osoby\zbiorczy.dat")
                        ' okej records that the combined file was rewritten, which selects the
                        ' two-file confirmation message below.
                        okej = True
                    Else
                        ' An empty combined file is only reported; the current list is still
                        ' processed afterwards.
                        Beep()
                        MsgBox("Baza danych horoskopowych zbiorczy.dat jest pusta!", 48, "Usuwanie danych horoskopowych")
                        cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " + spistemat(0)
                    End If
                End If
            End If
            OstatniRecord = FileLen(System.Windows.Forms.Application.StartupPath + "\osoby\" + spistemat(0) + ".dat") / 269
            ' With an empty current file nothing is rewritten, and the handler returns after
            ' resetting the combo text and cursor.
            If OstatniRecord = 0 Then
                Beep()
                FileClose(k)
                k = 0
                MsgBox("Baza danych horoskopowych " + spistemat(0) + ".dat jest pusta!", 48, "Usuwanie danych horoskopowych")
                cboOsoby.Text = " alfabetyczny spis danych horoskopowych - " + spistemat(0)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                FileOpen(k, System.Windows.Forms.Application.StartupPath + "\roboczy.dat", OpenMode.Random, , , 269)
                FileGet(BazaNum, objO, ObecnyRecord)
                Osoby = objO
                ' When koment is "t", the file whose path is in kom is deleted together with the
                ' record.
                If Osoby.koment = "t" Then
                    Kill(kom)
                End If
                j = 1
                l = 1
                spis0 = ""
                FileGet(BazaNum, objO, j)
                Osoby = objO
                ' All records except ObecnyRecord are copied in order, so later records move down
                ' one place. For example, deleting record 3 of 5 writes old records 4 and 5 as new
                ' 3 and 4. spis1 holds each kept record's list line with its old number, and spis0
                ' keeps the first such line.
                Do While j <= OstatniRecord
                    If j <> ObecnyRecord Then
                        FileGet(BazaNum, objO, j)
                        Osoby = objO
                        spis1 = Trim(Osoby.nazwisko) + " " + Trim(Osoby.imie) + "  " + Trim(Osoby.dzienur) + "." + Trim(Osoby.miesiacur) + "." + Trim(Osoby.rokur) + " " + Trim(Osoby.godzinaur) + ":" + Trim(Osoby.minutyur) + "  " + Trim(Osoby.miasto) + "    " + Trim(Osoby.stopnieDlug) + "°" + Trim(Osoby.minutyDlug) + "'" + Trim(Osoby.dlugGeog) + " " + Trim(Osoby.stopnieSzer) + "°" + Trim(Osoby.minutySzer) + "'" + Trim(Osoby.szerGeog) + "  [" + Trim(CStr(j)) + "]"
                        obj5.nazwisko = Osoby.nazwisko
                        obj5.imie = Osoby.imie
                        obj5.plec = Osoby.plec
                        obj5.dzienur = Osoby.dzienur
                        obj5.miesiacur = Osoby.miesiacur
                        obj5.rokur = Osoby.rokur
                        obj5.godzinaur = Osoby.godzinaur
                        obj5.minutyur = Osoby.minutyur
                        obj5.miasto = Osoby.miasto
                        obj5.panstwo = Osoby.panstwo
                        obj5.stopnieDlug = Osoby.stopnieDlug
                        obj5.minutyDlug = Osoby.minutyDlug
                        obj5.dlugGeog = Osoby.dlugGeog
                        obj5.stopnieSzer = Osoby.stopnieSzer
                        obj5.minutySzer = Osoby.minutySzer
                        obj5.szerGeog = Osoby.szerGeog
                        obj5.strefa = Osoby.strefa
                        obj5.slonce = Osoby.slonce
                        obj5.ksiezyc = Osoby.ksiezyc
                        obj5.merkury = Osoby.merkury
                        obj5.wenus = Osoby.wenus
                        obj5.mars = Osoby.mars
                        obj5.ceres = Osoby.ceres
                        obj5.jowisz = Osoby.jowisz
                        obj5.saturn = Osoby.saturn
                        obj5.uran = Osoby.uran
                        obj5.neptun = Osoby.neptun
                        obj5.pluton = Osoby.pluton
                        obj5.eris = Osoby.eris
                        obj5.wezel = Osoby.wezel
                        obj5.lilith = Osoby.lilith
                        obj5.chiron = Osoby.chiron
                        obj5.dom1 = Osoby.dom1
                        obj5.dom2 = Osoby.dom2
                        obj5.dom3 = Osoby.dom3
                        obj5.dom4 = Osoby.dom4
                        obj5.dom5 = Osoby.dom5
                        obj5.dom6 = Osoby.dom6
                        obj5.sysdom = Osoby.sysdom
                        obj5.koment = Osoby.koment
                        obj5.uni = Osoby.uni
                        FilePut(k, Osoby, l)
                        If spis0 = "" Then
                            spis0 = spis1
                        End If
                        l = l + 1
                    End If
                    j = j + 1
                Loop
                ' BazaNum must be closed before its file can be deleted. It is then reopened on
                ' the renamed copy, so later reads through BazaNum see the shortened file, and
                ' LastRecord is recomputed from the new size.
                FileClose(BazaNum)
                Kill(System.Windows.Forms.Application.StartupPath + "\osoby\" + spistemat(0) + ".dat")
                FileClose(k)
                Rename(System.Windows.Forms.Application.StartupPath + "\roboczy.dat", System.Windows.Forms.Application.StartupPath + "\osoby\" + spistemat(0) + ".dat")
                LastRecord = FileLen(System.Windows.Forms.Application.StartupPath + "\osoby\" + spistemat(0) + ".dat") / 269
                FileOpen(BazaNum, System.Windows.Forms.Application.StartupPath + "\osoby\" + spistemat(0) + ".dat", OpenMode.Random, , , 269)
            End If
            ' The combo is cleared and the panels are hidden before WczytSpisOsob rebuilds the
            ' list from the rewritten file.
            cboOsoby.Items.Clear()
            ' The two-file message appears only when a topical list was processed and its record
            ' was also removed from zbiorczy.dat.
            If LCase(spistemat(0)) <> "zbiorczy" And okej Then
                MsgBox("Dane horoskopowe " + nazwisko + " zostały usunięte z plików " + spistemat(0) + ".dat i zbiorczy.dat", 64, "Usunięcie danych horoskopowych")
            Else
                MsgBox("Dane horoskopowe " + nazwisko + " zostały usunięte z pliku " + spistemat(0) + ".dat", 64, "Usunięcie danych horoskopowych")
            End If
            schowajMiasto()
            schowajOsobe()
            WczytSpisOsob()
        End If
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
    ''' <summary>
    ''' Leaving the form resets ctr and tabele, and resizes frmAstrolog to 1000 by 700 unless lupka
    ''' is set. It then hides this form rather than closing it and calls wczytajMenu(1).
    ''' </summary>
    Private Sub cmdWyjscie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWyjscie.Click
        ctr = 0
        tabele = 0
        If Not lupka Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If
        Me.Hide()
        wczytajMenu(1)
    End Sub
End Class
