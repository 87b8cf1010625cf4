' Loads the aspect-range settings kept as binary .dat files in the Zakres folder beside the
' executable, and shows them in the form's grid of numeric cells. wczytajPliki repairs and backs
' up the files, lists the valid range names in cboZakres and selects the name stored in
' Zakres.txt. wczytajZakres then reads whichever file cboZakres names into zasp and into the
' dominance scale. wczytajZakresLocal records control geometry once while blokuj is set, and
' wczytajCombo relabels one list entry. WypełnijTabelke turns the checked house and aspect options
' into ik and k and fills the grid from zaspt, passing state through shared fields such as zaknum,
' spiszakres, iwt5, ik and k.
Imports System.IO

Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure the folder and its Standard.dat exist, then sorts each file in the folder into
    ''' one of four cases by its name and its byte length: delete it, list it and back it up, delete
    ''' it because it is empty, or restore it from its backup.
    ''' </summary>
    Private Sub wczytajPliki()
        Dim i As Byte
        Dim pliki() As String = Nothing
        Dim plik, fcurpath As String
        fcurpath = Application.StartupPath & "\Zakres"
        If Not Directory.Exists(Application.StartupPath & "\Zakres") Then
            Directory.CreateDirectory(Application.StartupPath & "\Zakres")
        End If
        'Scprawdzenie, czy istnieje plik ze standardowym zakresem
        If Not File.Exists(Application.StartupPath & "\Zakres\Standard.dat") Then
            ' The copy source is Standard.dat in the startup folder itself, so a range list with
            ' no user files still holds the standard range.
            FileCopy(Application.StartupPath & "\Standard.dat", Application.StartupPath & "\Zakres\Standard.dat")
        End If
        i = 0
        pliki = Directory.GetFiles(Application.StartupPath & "\Zakres")
        cboZakres.Items.Clear()

        ' The files are visited in sorted path order, so the combo entries and the spiszakres
        ' indices follow that order.
        Array.Sort(pliki)

        For Each plik In pliki
            ' 58322 is the length wczytajZakres expects: 5×18×18×18 = 29160 range records plus one
            ' dominance record is 29161 records, and at 2 bytes each that gives 58322.
            zet = FileLen(Application.StartupPath & "\Zakres\" & Path.GetFileName(plik))
            ' Removes files whose whole name is only an extension, with no base name.
            If Path.GetFileName(plik) = ".dat" Or Path.GetFileName(plik) = ".old" Then
                Kill(Application.StartupPath & "\Zakres\" & Path.GetFileName(plik))
            ElseIf LCase(Path.GetExtension(plik)) = ".dat" And zet = 58322 Then
                'Tylko te pliki, które posiadają rozszerzenie .dat i ich łączny format (te, które 
                'są pełnoprawnymi plikami zapisanymi przez program), mają być wpisywane do zmiennej 
                'globalnej spiszakres
                i = i + 1
                ' Valid names are stored from index 1, because index 0 holds the selected name
                ' read from Zakres.txt further down.
                spiszakres(i) = Path.GetFileNameWithoutExtension(plik)
                ' Each load overwrites the .old copy of every full-length .dat, so the backup
                ' always matches the last file that passed the length check.
                FileCopy(Application.StartupPath & "\Zakres\" & spiszakres(i) & ".dat", Application.StartupPath & "\Zakres\" & spiszakres(i) & ".old")
                cboZakres.Items.Add(spiszakres(i))
            ElseIf (LCase(Path.GetExtension(plik)) = ".old" Or LCase(Path.GetExtension(plik)) = ".dat") And zet = 0 Then
                ' This deletes empty .old files as well as empty .dat files. A non-empty .old file
                ' of any other length is left in place.
                Kill(Application.StartupPath & "\Zakres\" & Path.GetFileName(plik))
            ElseIf LCase(Path.GetExtension(plik)) = ".dat" And zet <> 58322 Then 'Gdy plik dat ma uszkodzony format i EOF powyżej precyzyjej wartości bajtów, a prawidłowa wersja tego pliku posiada kopię .old
                ' A .dat of the wrong length is replaced only when its .old copy has the full
                ' 58322 bytes. The restored file is not added to the list during this pass, so it
                ' first appears on the next call.
                If File.Exists(Application.StartupPath & "\Zakres\" & Path.GetFileNameWithoutExtension(plik) & ".old") AndAlso FileLen(Application.StartupPath & "\Zakres\" & Path.GetFileNameWithoutExtension(plik) & ".old") = 58322 Then
                    FileCopy(Application.StartupPath & "\Zakres\" & Path.GetFileNameWithoutExtension(plik) & ".old", Application.StartupPath & "\Zakres\" & Path.GetFileName(plik))
                End If
            End If
        Next
        ' spiszak receives the number of listed ranges, which is also the highest index filled in
        ' spiszakres.
        spiszak = i
        If File.Exists(Application.StartupPath & "\Zakres\Zakres.txt") Then
            zaknum = FreeFile()
            FileOpen(zaknum, Application.StartupPath & "\Zakres\Zakres.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
            ' Only the first delimited field of Zakres.txt is read, and it becomes the selected
            ' range name.
            Input(zaknum, spiszakres(0))

            FileClose(zaknum)
            zaknum = 0
        Else
            ' When Zakres.txt is missing, it is created holding "Standard", so later calls take
            ' the branch above.
            spiszakres(0) = "Standard"
            zaknum = FreeFile()
            FileOpen(zaknum, Application.StartupPath & "\Zakres\Zakres.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            Print(zaknum, spiszakres(0))
            FileClose(zaknum)
            zaknum = 0
        End If


        ' Zakres.txt is backed up on every load, whichever branch ran.
        FileCopy(Application.StartupPath & "\Zakres\Zakres.txt", Application.StartupPath & "\Zakres\Zakres.old")

        ' wczytajZakres later reads cboZakres.Text, so this line decides which file it opens.
        cboZakres.Text = spiszakres(0)
    End Sub

    ''' <summary>
    ''' Reads a whole range file into zasp, then the single dominance value. The range is the one
    ''' named in cboZakres, falling back to Standard.dat when no such .dat exists.
    ''' </summary>
    Private Sub wczytajZakres()
        Dim l As Integer
        Dim i4 As Integer = 1 'Liczba określająca początek numeracji bajtów dla instrukcji FileGet (FileGet prosi o liczbę typu Long)
        Dim i, j, k As Integer
        Dim rekplik() As Integer
        ' Closes any file number still held in zaknum before a fresh one is taken.
        If zaknum > 0 Then
            FileClose(zaknum)
        End If
        zaknum = FreeFile()
        zakresdat = cboZakres.Text

        If File.Exists(Application.StartupPath & "\Zakres\" & zakresdat & ".dat") Then
            ' Random mode with a record length of 2, so the third argument of FileGet is a record
            ' number, not a byte offset.
            FileOpen(zaknum, Application.StartupPath & "\Zakres\" & zakresdat & ".dat", OpenMode.Random, OpenAccess.Read, OpenShare.Shared, 2)
        Else
            FileOpen(zaknum, Application.StartupPath & "\Zakres\Standard.dat", OpenMode.Random, OpenAccess.Read, OpenShare.Shared, 2)
        End If
        ' The loops nest as k, j, l, i but store into zasp(k, l, i, j), so i changes fastest on
        ' disk. The record number is 1 + k·5832 + (j−1)·324 + (l−1)·18 + (i−1); for example, k=1
        ' with j=l=i=1 reads record 5833.
        For k = 0 To 4
            For j = 1 To 18
                For l = 1 To 18
                    For i = 1 To 18
                        FileGet(zaknum, objZ, i4)

                        ZakresTab = CType(objZ, ZakresTabInfo)
                        zasp(k, l, i, j) = ZakresTab.zakresAspektu
                        i4 = i4 + 1
                    Next i
                Next l
            Next j
        Next k
        'Odczyt skali dla Dominanty:
        FileGet(zaknum, objZ, i4)
        ZakresTab = CType(objZ, ZakresTabInfo)
        ' When the loops end, i4 is 29161, the last record of a 58322-byte file, which holds the
        ' dominance scale.
        iwt5 = ZakresTab.zakresAspektu
        iw(5) = iwt5
        ' A stored 150 gives 150/100 = 1.5 under VB's floating division, before any conversion to
        ' kondom's type.
        kondom = iw(5) / 100

        ReDim rekplik(0)
        rekplik(0) = zaknum
        ' FileClose accepts a ParamArray of file numbers, so the one open number is passed inside
        ' a one-element array.
        FileClose(rekplik)

        zaknum = 0
        ' wyraz is compared without regard to case and is not set in this method.
        If LCase(wyraz) = "standard" Then
            MsgBox("Wczytany został standardowy zakres oddziaływania aspektów", MsgBoxStyle.Information, "Definiowanie zakresu oddziaływania aspektów")
            zakresdat = "Standard"
            cboZakres.Text = zakresdat
        End If
    End Sub

    ''' <summary>
    ''' Records Left, Top, Width, Height and font size of 239 controls into the karta arrays, but
    ''' only while blokuj is True. Clearing it at the end means the snapshot is taken once, until
    ''' blokuj is set again.
    ''' </summary>
    Private Sub wczytajZakresLocal()


        ' The order of the controls in these four arrays fixes their slots in the karta arrays:
        ' 0–19, 20–216, 217–231 and 232–238.
        Dim zaposnij() As Control = {fraPlanety, fraAspekty, chkZbiorczy, fraZbiorczy, optH0, optH1, optH2, optH3, optH4, lblProcent1, lblDom, lblProcent2, lblZakres, cboZakres, cmdDodaj, cmdZmien, cmdUsun, cmdOK, cmdZapisz, cmdAnuluj}

        Dim zakontrolki() As Control = {lblPlanety1, lblPlanety2, lblPlanety3, lblPlanety4, lblPlanety5, lblPlanety6, lblPlanety7, lblPlanety8, lblPlanety9, lblPlanety10, lblPlanety11, lblPlanety12, lblPlanety13, lblPlanety14, lblPlanety15, lblPlanety16, lblPlanety17, lblPlaneta0, lblPlaneta1, lblPlaneta2, lblPlaneta3, lblPlaneta4, lblPlaneta5, lblPlaneta6, lblPlaneta7, lblPlaneta8, lblPlaneta9, lblPlaneta10, lblPlaneta11, lblPlaneta12, lblPlaneta13, lblPlaneta14, lblPlaneta15, lblPlaneta16, lblPlaneta17, lblPlaneta18, lblPlaneta19, lblPlaneta24, lblPlaneta25, lblPlaneta26, lblDom2, lblDom3, lblDom11, lblDom12, lbl0, lbl1, lbl2, lbl3, lbl4, lbl5, lbl6, lbl7, lbl8, lbl9, lbl10, lbl11, lbl12, lbl13, lbl14, lbl15, lbl16, lbl17, lbl18, lbl19, lbl20, lbl21, lbl22, lbl23, lbl24, lbl25, lbl26, lbl27, lbl28, lbl29, lbl30, lbl31, lbl32, lbl33, lbl34, lbl35, lbl36, lbl37, lbl38, lbl39, lbl40, lbl41, lbl42, lbl43, lbl44, lbl45, lbl46, lbl47, lbl48, lbl49, lbl50, lbl51, lbl52, lbl53, lbl54, lbl55, lbl56, lbl57, lbl58, lbl59, lbl60, lbl61, lbl62, lbl63, lbl64, lbl65, lbl66, lbl67, lbl68, lbl69, lbl70, lbl71, lbl72, lbl73, lbl74, lbl75, lbl76, lbl77, lbl78, lbl79, lbl80, lbl81, lbl82, lbl83, lbl84, lbl85, lbl86, lbl87, lbl88, lbl89, lbl90, lbl91, lbl92, lbl93, lbl94, lbl95, lbl96, lbl97, lbl98, lbl99, lbl100, lbl101, lbl102, lbl103, lbl104, lbl105, lbl106, lbl107, lbl108, lbl109, lbl110, lbl111, lbl112, lbl113, lbl114, lbl115, lbl116, lbl117, lbl118, lbl119, lbl120, lbl121, lbl122, lbl123, lbl124, lbl125, lbl126, lbl127, lbl128, lbl129, lbl130, lbl131, lbl132, lbl133, lbl134, lbl135, lbl136, lbl137, lbl138, lbl139, lbl140, lbl141, lbl142, lbl143, lbl144, lbl145, lbl146, lbl147, lbl148, lbl149, lbl150, lbl151, lbl152}

        Dim zakontrolki2() As Control = {optA0, optA1, optA2, optA3, optA4, optA5, optA6, optA7, optA8, optA9, optA10, optA11, optA12, optA13, optA14}

        Dim zakontrolki3() As Control = {optKolumna, optWiersz, cboKolWie, lblOrb, lblWpisz, cmdNiewpisz, cmdWpisz}
        Dim i As Short
        'tablica z indeksem
        If blokuj Then
            i = 0
            Do
                kartaL(i) = zaposnij(i).Left
                kartaT(i) = zaposnij(i).Top
                kartaW(i) = zaposnij(i).Width
                kartaH(i) = zaposnij(i).Height
                kartaF(i) = zaposnij(i).Font.Size

                i = i + 1
            Loop Until i = 20


            i = 0
            Do
                kartaL(i + 20) = zakontrolki(i).Left
                kartaT(i + 20) = zakontrolki(i).Top
                kartaW(i + 20) = zakontrolki(i).Width
                kartaH(i + 20) = zakontrolki(i).Height
                kartaF(i + 20) = zakontrolki(i).Font.Size
                i = i + 1
            Loop Until i = 197

            i = 0
            Do
                kartaL(i + 217) = zakontrolki2(i).Left
                kartaT(i + 217) = zakontrolki2(i).Top
                kartaW(i + 217) = zakontrolki2(i).Width
                kartaH(i + 217) = zakontrolki2(i).Height
                kartaF(i + 217) = zakontrolki2(i).Font.Size
                i = i + 1
            Loop Until i = 15

            i = 0
            Do
                kartaL(i + 232) = zakontrolki3(i).Left
                kartaT(i + 232) = zakontrolki3(i).Top
                kartaW(i + 232) = zakontrolki3(i).Width
                kartaH(i + 232) = zakontrolki3(i).Height
                kartaF(i + 232) = zakontrolki3(i).Font.Size
                i = i + 1
            Loop Until i = 7
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' Item 13 of cboKolWie reads "MC i domy" for every house option except optH2, where it reads
    ''' "MC". The list must therefore hold at least 14 items.
    ''' </summary>
    Private Sub wczytajCombo()
        If optH0.Checked = True Or optH1.Checked = True Or optH3.Checked = True Or optH4.Checked = True Then
            cboKolWie.Items(13) = "MC i domy"
        Else
            cboKolWie.Items(13) = "MC"
            ' A visible selection of the old label is moved to the new one, so the text keeps
            ' matching a list entry.
            If cboKolWie.Text = "MC i domy" Then cboKolWie.Text = cboKolWie.Items(13)
        End If
    End Sub

    ''' <summary>
    ''' Works out ik from the house options and k from the aspect options, arranges the labels to
    ''' suit ik, and writes the matching zaspt values into the 153 numeric cells.
    ''' </summary>
    Private Sub WypełnijTabelke()
        Dim i As Byte
        Dim i3 As Short
        Dim i2 As Byte
        ' Element n of planwier is lbl n. Cells 0–135 form the triangle below the diagonal and
        ' cells 136–152 form the diagonal.
        Dim planwier() As NumericUpDown = {lbl0, lbl1, lbl2, lbl3, lbl4, lbl5, lbl6, lbl7, lbl8, lbl9, lbl10, lbl11, lbl12, lbl13, lbl14, lbl15, lbl16, lbl17, lbl18, lbl19, lbl20, lbl21, lbl22, lbl23, lbl24, lbl25, lbl26, lbl27, lbl28, lbl29, lbl30, lbl31, lbl32, lbl33, lbl34, lbl35, lbl36, lbl37, lbl38, lbl39, lbl40, lbl41, lbl42, lbl43, lbl44, lbl45, lbl46, lbl47, lbl48, lbl49, lbl50, lbl51, lbl52, lbl53, lbl54, lbl55, lbl56, lbl57, lbl58, lbl59, lbl60, lbl61, lbl62, lbl63, lbl64, lbl65, lbl66, lbl67, lbl68, lbl69, lbl70, lbl71, lbl72, lbl73, lbl74, lbl75, lbl76, lbl77, lbl78, lbl79, lbl80, lbl81, lbl82, lbl83, lbl84, lbl85, lbl86, lbl87, lbl88, lbl89, lbl90, lbl91, lbl92, lbl93, lbl94, lbl95, lbl96, lbl97, lbl98, lbl99, lbl100, lbl101, lbl102, lbl103, lbl104, lbl105, lbl106, lbl107, lbl108, lbl109, lbl110, lbl111, lbl112, lbl113, lbl114, lbl115, lbl116, lbl117, lbl118, lbl119, lbl120, lbl121, lbl122, lbl123, lbl124, lbl125, lbl126, lbl127, lbl128, lbl129, lbl130, lbl131, lbl132, lbl133, lbl134, lbl135, lbl136, lbl137, lbl138, lbl139, lbl140, lbl141, lbl142, lbl143, lbl144, lbl145, lbl146, lbl147, lbl148, lbl149, lbl150, lbl151, lbl152}

        ' When no house option is checked, ik keeps the value it already had.
        If optH0.Checked = True Then
            ik = 0
        ElseIf optH1.Checked = True Then
            ik = 1
        ElseIf optH2.Checked = True Then
            ik = 2
        ElseIf optH3.Checked = True Then
            ik = 3
        ElseIf optH4.Checked = True Then
            ik = 4
        End If
        'Wywietlanie planet

        lblPlaneta1.Visible = ik < 3
        ' Modes 0–2 show the lblPlaneta row labels, modes 2–4 show the lblPlanety labels, and only
        ' mode 0 shows the house labels.
        lblPlaneta2.Visible = ik < 3
        lblPlaneta3.Visible = ik < 3
        lblPlaneta4.Visible = ik < 3
        lblPlaneta5.Visible = ik < 3
        lblPlaneta6.Visible = ik < 3
        lblPlaneta7.Visible = ik < 3
        lblPlaneta8.Visible = ik < 3
        lblPlaneta9.Visible = ik < 3
        lblPlaneta10.Visible = ik < 3
        lblPlaneta11.Visible = ik < 3
        lblPlaneta12.Visible = ik < 3
        lblPlaneta13.Visible = ik < 3
        lblPlaneta14.Visible = ik < 3
        lblPlaneta15.Visible = ik < 3
        lblPlaneta16.Visible = ik < 3
        lblPlaneta17.Visible = ik < 3
        lblPlaneta18.Visible = ik < 3
        lblPlanety1.Visible = ik > 1
        lblPlanety2.Visible = ik > 1
        lblPlanety3.Visible = ik > 1
        lblPlanety4.Visible = ik > 1
        lblPlanety5.Visible = ik > 1
        lblPlanety6.Visible = ik > 1
        lblPlanety7.Visible = ik > 1
        lblPlanety8.Visible = ik > 1
        lblPlanety9.Visible = ik > 1
        lblPlanety10.Visible = ik > 1
        lblPlanety11.Visible = ik > 1
        lblPlanety12.Visible = ik > 1
        lblPlanety13.Visible = ik > 1
        lblPlanety14.Visible = ik > 1
        lblPlanety15.Visible = ik > 1
        lblPlanety16.Visible = ik > 1
        lblPlanety17.Visible = ik > 1

        lblDom2.Visible = ik = 0
        lblDom3.Visible = ik = 0
        lblDom11.Visible = ik = 0
        lblDom12.Visible = ik = 0

        lblPlaneta24.Visible = ik = 0 Or ik > 2
        lblPlaneta25.Visible = ik = 0 Or ik > 2
        lblPlaneta26.Visible = ik = 0 Or ik > 2

        ' In VB, True converts to −1, so ik > 2 gives 640 − 555 = 85 and otherwise 640.
        ' lblPlaneta19 likewise gets 604 − 486 = 118 or 604, both scaled by skalaX.
        lblPlaneta0.Left = (640 + 555 * (ik > 2)) * skalaX
        lblPlaneta19.Left = (604 + 486 * (ik > 2)) * skalaX

        If ik > 2 Then

            lblPlaneta24.Left = 85 * skalaX
            lblPlaneta25.Left = 115 * skalaX
            lblPlaneta26.Left = 145 * skalaX

            lblPlaneta24.Top = 456 * skalaY
            lblPlaneta25.Top = 456 * skalaY
            lblPlaneta26.Top = 456 * skalaY
        Else
            lblPlaneta24.Left = 735 * skalaX
            lblPlaneta25.Left = 735 * skalaX
            lblPlaneta26.Left = 735 * skalaX

            lblPlaneta24.Top = 402 * skalaY
            lblPlaneta25.Top = 429 * skalaY
            lblPlaneta26.Top = 476 * skalaY
        End If


        ' The aspect options map to k = 1…15 in order.
        If optA0.Checked = True Then
            k = 1
        ElseIf optA1.Checked = True Then
            k = 2
        ElseIf optA2.Checked = True Then
            k = 3
        ElseIf optA3.Checked = True Then
            k = 4
        ElseIf optA4.Checked = True Then
            k = 5
        ElseIf optA5.Checked = True Then
            k = 6
        ElseIf optA6.Checked = True Then
            k = 7
        ElseIf optA7.Checked = True Then
            k = 8
        ElseIf optA8.Checked = True Then
            k = 9
        ElseIf optA9.Checked = True Then
            k = 10
        ElseIf optA10.Checked = True Then
            k = 11
        ElseIf optA11.Checked = True Then
            k = 12
        ElseIf optA12.Checked = True Then
            k = 13
        ElseIf optA13.Checked = True Then
            k = 14
        ElseIf optA14.Checked = True Then
            k = 15
        End If
        ' If no aspect option is checked, k keeps its old value. When that value is 0 or 19, the
        ' first aspect is forced.
        If k = 0 Or k = 19 Then
            optA0.Checked = True
            k = 1
        End If

        ' Row k1 runs from 2 to 17 and ij grows by k1−2 each time, reaching 0, 1, 3, 6 and so on.
        ' For k1=3 the values zaspt(ik,3,1,k) and zaspt(ik,3,2,k) land in cells 1 and 2. The last
        ' row fills cells 120–135, giving 16·17/2 = 136 cells in all.
        If ik < 3 Then 'Gdy zadana jest wierszowa wypełniamy to krweowo a nie przekątnie
            ij = 0
            Dim k1 As Byte
            k1 = 2
            Do
                ij = ij + (k1 - 2)

                For i2 = 1 To k1 - 1
                    i3 = ij + i2
                    ' Setting Value outside a NumericUpDown's Minimum–Maximum range raises
                    ' ArgumentOutOfRangeException, so each zaspt entry must lie within the cell's
                    ' bounds.
                    planwier(i3 - 1).Value = zaspt(ik, k1, i2, k)
                    planwier(i3 - 1).Visible = True
                Next
                k1 = k1 + 1
            Loop Until k1 = 18
            ' Only mode 2 shows the diagonal together with the triangle.
            If ik = 2 Then
                'Ponieważ przekątna pusta musi być dla wierszowej:
                For i = 1 To 17
                    planwier(i + 135).Value = zaspt(ik, i, i, k)
                    planwier(i + 135).Visible = True
                Next i
            Else
                For i = 1 To 17
                    planwier(i + 135).Visible = False
                Next i
            End If
        Else
            ' Modes 3 and 4 hide the triangle and show only the 17 diagonal cells,
            ' zaspt(ik,i,i,k).
            For i = 0 To 135
                planwier(i).Visible = False
            Next i
            For i = 1 To 17
                planwier(i + 135).Value = zaspt(ik, i, i, k)   'Zgrubne przedstawianie zaspt
                planwier(i + 135).Visible = True
            Next i
        End If

        ' The dominance cell shows iwt5 as wczytajZakres last read it, and określAspekt is called
        ' once the grid is filled.
        lblDom.Value = iwt5
        określAspekt()
    End Sub
End Class
