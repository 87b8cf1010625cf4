' Prepares the program's start-up state. It opens the working files in the start-up folder, loads
' the city and town record files into parallel arrays, converts and restores the person record
' files in the Osoby folder, picks the active list, and fills the global tables, settings and home
' location. Everything runs as one routine from top to bottom, leaving its results in module-level
' variables and in file handles (BiezNum, pliknum, pliknum1, miastaNum, townsNum, BazaNum) that
' are still open when it returns. Fatal conditions set krytyczny and return early, and any runtime
' error jumps to Klapa. The order of steps matters: person files are converted and restored before
' the list index is built, ustaw.txt is read before iDruk is unpacked into flags, and zegar.txt is
' read before the time zone is checked.
Option Strict Off
Option Explicit On

Partial Module Proced
    Public Sub Main()
        ' Any runtime error in the steps below jumps to Klapa, so a failing step ends start-up at
        ' that point instead of raising the error to the caller.
        On Error GoTo Klapa

        Dim ab As Short
        Dim cd As Integer
        Dim ind As Integer
        Dim sd As Short
        Dim zz As Short
        Dim fg As Double, kl As String, mk As String, lo As Byte


        ' The folder listing is taken once, here, before Osoby is created further down. If the
        ' folder is missing, an empty array is used. Every later loop over filePaths works on this
        ' snapshot, so files renamed or created afterwards are not added to it.
        Dim Dir As String = System.Windows.Forms.Application.StartupPath & "\Osoby"
        Dim filePaths() As String = If(System.IO.Directory.Exists(Dir), System.IO.Directory.GetFiles(Dir), New String() {})
        Dim filePath As String


        ' Only the first three characters of the OS version text are kept. For example, "6.1.7601"
        ' becomes "6.1". A version string shorter than three characters makes Substring fail,
        ' which lands in Klapa.
        WinVers = My.Computer.Info.OSVersion
        WinVers = WinVers.Substring(0, 3)  'usunięcie subwersji

        frmAstrolog.odczytajSkale()

        ' The primary screen size in pixels is stored as Short, once for the height and once for
        ' the width.
        Dim screenBounds As Rectangle = Screen.PrimaryScreen.Bounds
        pixY = CShort(screenBounds.Height)
        screenBounds = Screen.PrimaryScreen.Bounds
        pixX = CShort(screenBounds.Width)
        krytyczny = Nothing
        ' A mismatch with the stored TruepixX/TruepixY only marks krytyczny as "skala" and
        ' start-up carries on. A later fatal check can still overwrite this value.
        If TruepixX <> pixX Or TruepixY <> pixY Then
            krytyczny = "skala"
        End If

        ' Opening for Output creates druk0.prn or empties an existing one on every start.
        druknum1 = FreeFile()
        FileOpen(druknum1, System.Windows.Forms.Application.StartupPath & "\druk0.prn", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)


        BiezNum = FreeFile()
        ' Biezacy.dat is opened for random access with a fixed record length of 1542 bytes.
        ' BiezacyRecord is then reset to 0.
        FileOpen(BiezNum, System.Windows.Forms.Application.StartupPath & "\Biezacy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 1542)



        BiezacyRecord = 0
        sprawdz = False

        'utworzenie katalogów projektu w razie ich ewentualnego braku
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Osoby") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Osoby")
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Koment") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Koment")
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Obrazy") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Obrazy")
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Obrazy_Pdf") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Obrazy_Pdf")
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Opisy") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Opisy")
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Opisy_Word") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Opisy_Word")
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Osoby_Excel") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Osoby_Excel")
        If System.IO.Directory.Exists(System.Windows.Forms.Application.StartupPath & "\Zakres") = False Then System.IO.Directory.CreateDirectory(System.Windows.Forms.Application.StartupPath & "\Zakres")

        'usuń ast.exe
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\ast.exe") Then Kill(System.Windows.Forms.Application.StartupPath & "\ast.exe")

        'sprawdzenie plik.dat
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\plik.dat") Then
            ' plik.dat is accepted only at exactly 500 bytes. An empty file and a file of any
            ' other size each set their own krytyczny message and stop start-up.
            Select Case FileLen(System.Windows.Forms.Application.StartupPath & "\plik.dat")
                Case 500
                    pliknum = FreeFile()
                    ' The same file is opened on two handles with record lengths of 2 and 4 bytes.
                    ' The 500 bytes can therefore be addressed as 250 two-byte records through
                    ' pliknum or as 125 four-byte records through pliknum1.
                    FileOpen(pliknum, System.Windows.Forms.Application.StartupPath & "\plik.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 1 * 2)
                    pliknum1 = FreeFile()
                    FileOpen(pliknum1, System.Windows.Forms.Application.StartupPath & "\plik.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2 * 2)
                Case 0
                    krytyczny = "Zerowy plik.dat"
                    Exit Sub
                Case Else
                    krytyczny = "Błędny plik.dat"
                    Exit Sub
            End Select
        Else
            krytyczny = "Brak plik.dat"
            Exit Sub
        End If

        'sprawdzenie Miasta.dat
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Miasta.dat") Then
            ' Miasta.dat must be a whole number of 35-byte records. For example, 3500 bytes gives
            ' zet = 100 and is loaded, while 3501 bytes gives 100.03 and sets miastaWczyt to 3. A
            ' missing file sets it to 4, and 0 means loaded.
            zet = FileLen(System.Windows.Forms.Application.StartupPath & "\Miasta.dat") / 35
            If zet = Int(zet) And zet > 0 Then
                zz = CShort(zet)
                LastMiasta = zz
                miastaNum = FreeFile()
                FileOpen(miastaNum, System.Windows.Forms.Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
                ab = 1
                ' The arrays are sized to the record count and filled from index 1, so index 0 is
                ' never written by this loop. More than 32767 records would overflow the Short
                ' count and end in Klapa.
                ReDim miasto(zz)
                ReDim miastosd(zz)
                ReDim miastomd(zz)
                ReDim miastoss(zz)
                ReDim miastoms(zz)
                ReDim miastost(zz)
                Do While ab <= zz
                    FileGet(miastaNum, objM, ab)
                    Miasta = objM
                    ' bkod receives the zero-based record number (record 1 gives 0) before
                    ' odkodujMiasto runs on the record just copied into Miasta. The fields are
                    ' copied into the arrays only after that call.
                    bkod = ab - 1
                    odkodujMiasto()

                    miasto(ab) = Miasta.miasto
                    miastosd(ab) = Miasta.stopnieDlug
                    miastomd(ab) = Miasta.minutyDlug
                    miastoss(ab) = Miasta.stopnieSzer
                    miastoms(ab) = Miasta.minutySzer
                    miastost(ab) = Miasta.strefa

                    ab = ab + 1

                Loop
                miastaWczyt = 0
            Else
                miastaWczyt = 3
            End If
        Else
            miastaWczyt = 4
        End If


        'sprawdzenie Towns.dat
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Towns.dat") Then
            ' Towns.dat follows the same scheme with 84-byte records. townsWczyt is 0 when the
            ' file is loaded, 3 when its length is not a whole number of records and 4 when it is
            ' missing.
            zet = FileLen(System.Windows.Forms.Application.StartupPath & "\Towns.dat") / 84
            If zet = Int(zet) And zet > 0 Then
                zz = CShort(zet)
                LastTowns = zz
                townsNum = FreeFile()
                FileOpen(townsNum, System.Windows.Forms.Application.StartupPath & "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
                ab = 1
                ReDim city(zz)
                ReDim cityp(zz)
                ReDim citysd(zz)
                ReDim citymd(zz)
                ReDim citydg(zz)
                ReDim cityss(zz)
                ReDim cityms(zz)
                ReDim citysg(zz)
                ReDim citys1(zz)
                ReDim citys2(zz)
                ReDim citys3(zz)
                ReDim citys4(zz)
                ReDim citys5(zz)
                Do While ab <= zz
                    FileGet(townsNum, objT, ab)
                    Towns = objT
                    ' As for the cities, the zero-based record number goes into bkod before
                    ' odkodujTown runs, and the 13 parallel arrays are filled from Towns
                    ' afterwards.
                    bkod = ab - 1
                    odkodujTown()

                    city(ab) = Towns.miasto
                    cityp(ab) = Towns.panstwo
                    citysd(ab) = Towns.stopnieDlug
                    citymd(ab) = Towns.minutyDlug
                    citydg(ab) = Towns.dlugGeog
                    cityss(ab) = Towns.stopnieSzer
                    cityms(ab) = Towns.minutySzer
                    citysg(ab) = Towns.szerGeog
                    citys1(ab) = Towns.strefa1
                    citys2(ab) = Towns.strefa2
                    citys3(ab) = Towns.strefa3
                    citys4(ab) = Towns.strefa4
                    citys5(ab) = Towns.strefa5

                    ab = ab + 1
                Loop
                townsWczyt = 0
            Else
                townsWczyt = 3
            End If
        Else
            townsWczyt = 4
        End If


        'sprawdzenie strefy.txt
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\strefy.txt") Then
            ' strefy.txt sets townWczyt to 0 when it is a non-empty multiple of 53 bytes, 1 when
            ' it has any other length and 2 when it is missing.
            zet = FileLen(System.Windows.Forms.Application.StartupPath & "\strefy.txt")
            If zet / 53 = Int(zet / 53) And zet > 0 Then
                townWczyt = 0
            Else
                townWczyt = 1
            End If
        Else
            townWczyt = 2
        End If

        'sprawdzenie strefypl.txt
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\strefypl.txt") Then
            zet = FileLen(System.Windows.Forms.Application.StartupPath & "\strefypl.txt")
            ' A valid strefypl.txt leaves the code unchanged. A bad length adds 3 and a missing
            ' file adds 6, so the two files together give a value from 0 to 8. For example, a
            ' valid strefy.txt with strefypl.txt missing gives 6.
            If zet / 53 = Int(zet / 53) And zet > 0 Then
            Else
                townWczyt = 3 + townWczyt
            End If
        Else
            townWczyt = 6 + townWczyt
        End If


        'uproszczona wersja sprzed 4.1 obu przeliczeń
        If osobyNum > 0 Then FileClose(osobyNum)
        ' Any person-file handles left open are closed first, because the conversion below reopens
        ' both numbers on other files.
        If osobyNum1 > 0 Then FileClose(osobyNum1)
        For Each filePath In filePaths

            ' zet and fg count records at 267 and 269 bytes. A file is converted only when it is a
            ' .dat or .old file (in either case), is a non-empty multiple of 267 and is not also a
            ' multiple of 269. For example, 2670 bytes gives 10 records and is converted, while
            ' 71823 bytes (267 × 269) fits both sizes and is left as it is.
            zet = FileLen(filePath) / 267
            fg = FileLen(filePath) / 269
            If (LCase(System.IO.Path.GetExtension(filePath)) = ".dat" Or LCase(System.IO.Path.GetExtension(filePath)) = ".old") And zet = Int(zet) And zet > 0 And Not (fg = Int(fg) And fg > 0) Then


                osobyNum = FreeFile()
                FileOpen(osobyNum, filePath, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 267)


                osobyNum1 = FreeFile()
                ' roboczy.dat in the start-up folder is the scratch target, opened with 269-byte
                ' records. Record ab of the source is written to record ab here, so the record
                ' order is kept.
                FileOpen(osobyNum1, System.Windows.Forms.Application.StartupPath & "\roboczy.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 269)
                'konwersja sprzed 4.1 na 269
                For ab = 1 To CShort(zet)
                    FileGet(osobyNum, objOld, ab)
                    osobyOld = objOld

                    Osoby.nazwisko = osobyOld.nazwisko
                    Osoby.imie = osobyOld.imie
                    Osoby.rokur = osobyOld.rokur
                    Osoby.miesiacur = osobyOld.miesiacur
                    Osoby.dzienur = osobyOld.dzienur
                    Osoby.godzinaur = osobyOld.godzinaur
                    Osoby.minutyur = osobyOld.minutyur
                    ' Seconds are not taken from the source record. Every converted entry gets
                    ' "00", while all other fields are copied one by one.
                    Osoby.sekundyur = "00"
                    Osoby.miasto = osobyOld.miasto
                    Osoby.panstwo = osobyOld.panstwo
                    Osoby.stopnieDlug = osobyOld.stopnieDlug
                    Osoby.minutyDlug = osobyOld.minutyDlug
                    Osoby.dlugGeog = osobyOld.dlugGeog
                    Osoby.stopnieSzer = osobyOld.stopnieSzer
                    Osoby.minutySzer = osobyOld.minutySzer
                    Osoby.szerGeog = osobyOld.szerGeog
                    Osoby.strefa = osobyOld.strefa
                    Osoby.plec = osobyOld.plec
                    Osoby.slonce = osobyOld.slonce
                    Osoby.ksiezyc = osobyOld.ksiezyc
                    Osoby.merkury = osobyOld.merkury
                    Osoby.wenus = osobyOld.wenus
                    Osoby.mars = osobyOld.mars
                    Osoby.ceres = osobyOld.ceres
                    Osoby.jowisz = osobyOld.jowisz
                    Osoby.saturn = osobyOld.saturn
                    Osoby.uran = osobyOld.uran
                    Osoby.neptun = osobyOld.neptun
                    Osoby.pluton = osobyOld.pluton
                    Osoby.eris = osobyOld.eris 'z 3.08
                    Osoby.wezel = osobyOld.wezel
                    Osoby.lilith = osobyOld.lilith
                    Osoby.chiron = osobyOld.chiron
                    Osoby.dom1 = osobyOld.dom1
                    Osoby.dom2 = osobyOld.dom2
                    Osoby.dom3 = osobyOld.dom3
                    Osoby.dom4 = osobyOld.dom4
                    Osoby.dom5 = osobyOld.dom5
                    Osoby.dom6 = osobyOld.dom6
                    Osoby.sysdom = osobyOld.sysdom
                    Osoby.koment = osobyOld.koment
                    Osoby.uni = osobyOld.uni
                    FilePut(osobyNum1, Osoby, ab)
                Next

                ' Both handles are closed and zeroed before the copy, so that the file being
                ' overwritten and the scratch file are no longer held open.
                FileClose(osobyNum)
                osobyNum = Nothing
                FileClose(osobyNum1)
                osobyNum1 = Nothing

                If LCase(System.IO.Path.GetExtension(filePath)) = ".dat" Or LCase(System.IO.Path.GetExtension(filePath)) = ".old" Then
                    ' The converted scratch file replaces the original under its own name, so a
                    ' 267-byte file becomes a 269-byte file in place. The scratch file is then
                    ' deleted.
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\roboczy.dat", filePath)
                    Kill(System.Windows.Forms.Application.StartupPath & "\roboczy.dat")
                End If
            End If
        Next

        'sprawdzenie czy nie ma operacji na plikach .old niewykonanych przy poprzednim uruchomieniu
        For Each kl In filePaths

            ' This pass restores lists from their backups. Only files whose extension is exactly
            ' lowercase ".old" and whose length is a non-empty multiple of 269 are considered. The
            ' .old copies themselves are made at the end of the list-building step below.
            fg = FileLen(kl) / 269
            If System.IO.Path.GetExtension(kl) = ".old" And fg = Int(fg) And fg > 0 Then
                If System.IO.File.Exists(Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".dat") = False And System.IO.File.Exists(Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".da") = False Then 'brak dat i da, jest old - nadpisz dat old'em 
                    FileCopy(Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".old", Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".dat")
                Else
                    ' When the .dat exists but is zero bytes long, the backup also replaces it. A
                    ' non-empty .dat is never touched here.
                    If System.IO.File.Exists(Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".dat") AndAlso FileLen(Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".dat") = 0 Then 'jest pusty dat - nadpisz old'em
                        FileCopy(Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".old", Dir & "\" & System.IO.Path.GetFileNameWithoutExtension(kl) & ".dat")
                    End If
                End If
            End If
        Next

        'osoby.dat -> zbiorczy.dat, postacie.dat -> zbiorczy.dat
        konwersZ = True
        ' zbiorczy.dat is sorted by its length. A non-empty multiple of 269 is kept and sets
        ' konwersZ to False and konwert to 0. A multiple of 237 is renamed to .da and sets konwert
        ' to 4, which blocks the fallbacks below. Any other non-zero length is renamed to .bad. A
        ' zero-length file is left as it is. For example, 2370 bytes (10 × 237) goes to .da, while
        ' 63753 bytes fits both sizes and counts as 269.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat") Then
            zet = FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat")
            If zet / 269 = Int(zet / 269) And zet > 0 Then
                konwersZ = False
                konwert = 0
            ElseIf zet / 237 = Int(zet / 237) And zet > 0 Then
                konwert = 4
                Rename(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat", System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.da")
            ElseIf zet > 0 Then
                Rename(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat", System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.bad")
            End If
        End If
        ' The fallbacks are tried in order: zbiorczy.old, then osoby.dat, then postacie.dat. Each
        ' is copied into zbiorczy.dat only if no earlier step succeeded and konwert is still 0.
        ' The first file that is a non-empty multiple of 269 wins and sets konwert to 1, 2 or 3.
        If konwersZ = True And konwert = 0 Then
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.old") Then
                zet = FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.old")
                If zet / 269 = Int(zet / 269) And zet > 0 Then
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.old", System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat")
                    konwersZ = False
                    konwert = 1
                End If
            End If
        End If
        If konwersZ = True And konwert = 0 Then
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat") Then
                zet = FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat")
                If zet / 269 = Int(zet / 269) And zet > 0 Then
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat", System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat")
                    konwersZ = False
                    konwert = 2
                End If
            End If
        End If
        If konwersZ = True And konwert = 0 Then
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\postacie.dat") Then
                zet = FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\postacie.dat")
                If zet / 269 = Int(zet / 269) And zet > 0 Then
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\osoby\postacie.dat", System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat")
                    konwersZ = False
                    konwert = 3
                End If
            End If
        End If

        'konwersja poprawionych plików osoby.dat (237) na zbiorczy.dat - ew. .da w ostatecznosci
        konwersO = True
        ' osoby.dat is then checked the same way. A valid 269-multiple or an empty file clears
        ' konwersO. A 237-multiple adds 5 to konwert, so the values combine, for example 4 + 5 =
        ' 9.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat") Then
            zet = FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat")
            If zet / 269 = Int(zet / 269) And zet > 0 Then
                konwersO = False
            ElseIf zet / 237 = Int(zet / 237) And zet > 0 Then
                konwert = konwert + 5
                ' The rename to osoby.da happens only when no osoby.da exists yet. Otherwise
                ' osoby.dat stays in place with its 237-based length.
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.da") = False Then Rename(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat", System.Windows.Forms.Application.StartupPath & "\osoby\osoby.da")
            ElseIf zet > 0 Then
                Rename(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat", System.Windows.Forms.Application.StartupPath & "\osoby\osoby.bad")
            Else
                konwersO = False
            End If
        End If

        'tablica spisTematyczny - sprawdz
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\osoby.dat") Or System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\zbiorczy.dat") Or System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\postaci.dat") Then
            ' lo counts the lists found. Entries start at spistemat(1), because index 0 is kept
            ' for the name of the selected list.
            lo = 0
            For Each mk In filePaths
                ' Snapshot entries that were renamed or removed by the steps above no longer exist
                ' and are skipped.
                If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\osoby\" & System.IO.Path.GetFileName(mk)) = False Then Continue For
                ' Because 0 / 269 = 0 = Int(0), an empty .dat also counts as a whole number of
                ' records and is listed. Only an empty .old gives zet = 0 for the delete branch.
                zet = FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\" & System.IO.Path.GetFileName(mk)) / 269

                If System.IO.Path.GetFileName(mk) = ".dat" Or System.IO.Path.GetFileName(mk) = ".old" Then
                    Kill(System.Windows.Forms.Application.StartupPath & "\osoby\" & System.IO.Path.GetFileName(mk))
                ElseIf LCase(System.IO.Path.GetExtension(mk)) = ".dat" And zet = Int(zet) Then
                    lo = lo + 1
                    spistemat(lo) = System.IO.Path.GetFileNameWithoutExtension(mk)
                ElseIf LCase(System.IO.Path.GetExtension(mk)) = ".old" And zet = 0 Then
                    Kill(System.Windows.Forms.Application.StartupPath & "\osoby\" & System.IO.Path.GetFileName(mk))
                End If


            Next
            ' spistem holds the number of lists found, for example 3 when three .dat files
            ' qualified, and bounds every later loop over spistemat.
            spistem = lo
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Spisy.txt") Then
                FileNum = FreeFile()
                FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\Spisy.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
                ' The first value of Spisy.txt becomes the selected list name in spistemat(0).
                ' Without the file, the name is cleared so that the fallback below picks one.
                Input(FileNum, spistemat(0))
                FileClose(FileNum)
                FileNum = Nothing
            Else
                spistemat(0) = Nothing
            End If

            ' The names "anonym" and "namen", and an empty name, are replaced. "zbiorczy" is used
            ' when zbiorczy.dat was found valid (konwersZ False), otherwise the first listed name.
            ' The choice is written back to Spisy.txt.
            If spistemat(0) = "anonym" Or spistemat(0) = "namen" Or spistemat(0) = Nothing Then
                If konwersZ = False Then
                    spistemat(0) = "zbiorczy"
                Else
                    spistemat(0) = spistemat(1)
                End If
                If FileNum = Nothing Then FileNum = FreeFile()
                FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\Spisy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
                Print(FileNum, spistemat(0))
                FileClose(FileNum)
                FileNum = Nothing
            Else
                ' wyraz serves only as a found flag here. It gets the stored name when that name
                ' matches one of the listed names, and it is cleared again afterwards.
                wyraz = Nothing
                For lo = 1 To spistem
                    If spistemat(0) = spistemat(lo) Then
                        wyraz = spistemat(0)
                        Exit For
                    End If
                Next
                ' A stored name that is not among the lists found gets the same replacement and is
                ' rewritten to Spisy.txt, so the selected list always names a listed file or the
                ' zbiorczy file.
                If wyraz = Nothing Then
                    If konwersZ = False Then
                        spistemat(0) = "zbiorczy"
                    Else
                        spistemat(0) = spistemat(1)
                    End If
                    If FileNum > 0 Then
                        FileClose(FileNum)
                    Else
                        FileNum = FreeFile()
                    End If
                    FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\Spisy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
                    Print(FileNum, spistemat(0))
                    FileClose(FileNum)
                    FileNum = Nothing
                Else
                    wyraz = Nothing
                End If
            End If

            ' Each non-empty listed .dat is copied over its .old on every start. These copies are
            ' what the restore pass above uses on the next start when a .dat is missing or empty.
            ' bazadat ends up holding the last listed file.
            For cd = 1 To spistem

                bazadat = System.Windows.Forms.Application.StartupPath & "\osoby\" & spistemat(cd) & ".dat"

                If FileLen(System.Windows.Forms.Application.StartupPath & "\osoby\" & spistemat(cd) & ".dat") > 0 Then
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\osoby\" & spistemat(cd) & ".dat", System.Windows.Forms.Application.StartupPath & "\osoby\" & spistemat(cd) & ".old")
                End If
            Next

        Else
            krytyczny = "Brak spisów tematycznych (wymagany przynajmniej jeden ze spisów: Osoby, zbiorczy lub postaci)"
            Exit Sub
        End If


        ' The load-status slots are reset: six for bazaWczyt and nine for cityWczyt.
        For cd = 0 To 5
            bazaWczyt(cd) = 0
        Next cd

        For cd = 0 To 8
            cityWczyt(cd) = 0
        Next cd

        juld = False
        ' dtyg has one letter per weekday, seven in all, with Sunday first, matching the day order
        ' of dzienTyg.
        dtyg = "NPWŚCPS"

        ' Day names sit in fixed 12-character slots. For example, "niedziela" plus three spaces
        ' fills the first slot and "poniedziałek" fills the second exactly.
        dzienTyg = "niedziela   poniedziałekwtorek      środa       czwartek    piątek      sobota      "

        kk = "CDEFGHILNOMPJQK"
        kk4 = "[.];'/,     ? @"
        kk6 = "?@FIJKN"

        pla = "!" & Chr(34) & "#$%&'()*+,-./01345"
        pla6 = "!" & Chr(34) & "#$%&'()+,-./:;<=>"
        pla4 = "ABEFG}HJKLM~x\=`{q$>"

        pg = "!$#2(" & "'" & "%"

        zzod = "6789:;<=>?AB"
        zzod4 = "!T#U%^&*()_+"
        planetoidy = "&RST1,"
        planetoidyLeon = "Ceres PallasJuno  Westa ChironEris  "
        planetoidy5 = "}\xD{~"

        ' Names in planetyy use fixed 7-character slots. For example, "Słońce " and "Księżyc" are
        ' both seven characters.
        planetyy = "Słońce KsiężycMerkuryWenus  Mars   Ceres  Jowisz Saturn Uran   Neptun Pluton Eris   Asc    MC     Węzeł NLilith Chiron Węzeł S"

        ' planetyLeon1 uses 13-character slots and planetyLeon2 uses 12-character slots. For
        ' example, "Ascendent" is padded with four spaces in the first and with three in the
        ' second.
        planetyLeon1 = "Ascendent    Medium Coeli Węzeł Płn.   Lilith       Chiron       Węzeł Pdn.   Vertex       Pkt.Szczęścia"
        planetyLeon2 = "Ascendent   Medium CoeliWęzeł Płn.  Lilith      Chiron      Węzeł Pdn.  Descendent  Immum Coeli "

        term1 = " 6 6 8 5 5 8 6 8 5 3 6 6 5 7 6 7 6 6 7 4 6 5 7 6 6 710 4 7 2 6 8 7 7 2 7 4 8 5 612 5 4 5 4 7 7 8 4 4 7 6 7 5 512 4 3 9 2"
        term2 = "421352145314235321454251312435514233214542153142531243524135"
        term3 = " 6 8 7 5 4 8 7 7 4 4 7 7 7 4 5 6 7 7 7 3 6 7 6 6 5 7 6 5 6 6 6 5 8 5 6 6 8 7 6 3 8 6 5 6 5 6 6 7 6 5 6 6 8 5 5 8 6 6 6 4"
        term4 = "421352145314253341255124312453524133421542153214355124324135"

        ter = True


        ' Slots 1 to 12 and 15 to 18 of sef are filled. Slots 13 and 14 are not assigned here.
        sef(1) = 1.00004
        sef(2) = 0.074804
        sef(3) = 0.24085
        sef(4) = 0.61521
        sef(5) = 1.88089
        sef(6) = 4.6684
        sef(7) = 11.86223
        sef(8) = 29.45772
        sef(9) = 84.01529
        sef(10) = 164.18829
        sef(11) = 247.6968
        sef(12) = 585.86065

        sef(15) = 18.86944 'Chiron
        sef(16) = 8.97778 'Ceres
        sef(17) = 51.49722 'Pallas
        sef(18) = 18.86944 'Vesta


        pasa = " 0 01717201511 7 5 3 3 2 0 0 0 0 7 0 0 0"
        pasb = "1.0215.42.211.26  .8  .5 .25 .13 .06 .04 .04 .03         .06 .12 .02 0.06        "
        derel = 0

        Planety.WczytajPetle()

        Planety.WczytajSlonce()

        Planety.WczytajKsiezyc()

        Planety.WczytajMerkurego()

        Planety.WczytajWenus()

        Planety.WczytajMarsa()

        Planety.WczytajJowisza()

        Planety.WczytajSaturna()

        Planety.WczytajUrana()

        Planety.WczytajNeptuna()

        Planety.WczytajPlutona()


        Zodiak.WczytajLeona()

        Zodiak.WczytajSabianskie()


        Zodiak.wczytajTetki()


        Roboczy.odczyt()
        Roboczy.wersjaProgramu()

        Roboczy.WersjaOpisow()

        scdek = "0"
        ' cz uses 15-character slots and czs uses 19-character slots, holding short and long forms
        ' of the same list of zone names in the same order.
        cz = "uniwersalny    środkowoeurop. wschodnioeurop.moskiewski     uralski        zachodniosyber.jenisejski     irkucki        amurski        nadmorski      ochocki        kamczacki      czukocki       "
        czs = "uniwersalny        środkowoeuropejski wschodnioeuropejskimoskiewski         uralski            zachodniosyberyjskijenisejski         irkucki            amurski            nadmorski          ochocki            kamczacki          czukocki           "
        ' Month names fill 11-character slots. miesiaclen holds each name's real length as a
        ' 2-character field, for example " 7" for styczeń and "11" for październik, so trailing
        ' padding can be cut off.
        miesiac = "styczeń    luty       marzec     kwiecień   maj        czerwiec   lipiec     sierpień   wrzesień   październiklistopad   grudzień   "
        miesiaclen = " 7 4 6 8 3 8 6 8 811 8 8"

        ' ng holds the two-digit zero-padded numbers 00 to 99, and nd holds the same numbers with
        ' a leading space instead of a zero. Both use two characters per value, 200 characters in
        ' all.
        ng = "00010203040506070809101112131415161718192021222324252627282930313233343536373839404142434445464748495051525354555657585960616263646566676869707172737475767778798081828384858687888990919293949596979899"
        nd = " 0 1 2 3 4 5 6 7 8 9101112131415161718192021222324252627282930313233343536373839404142434445464748495051525354555657585960616263646566676869707172737475767778798081828384858687888990919293949596979899"
        planetoidy = "&RST1,"
        mpol = "p"
        grubosc = 1
        hName("Arial")
        hSize(8.5F)
        kopia = 0
        tabele = 0
        ' 4 · atan(1) gives π. q converts degrees to radians, for example 90 · q = π/2.
        pi = 4 * Math.Atan(1.0)
        pi2 = 2 * pi
        q = pi / 180
        stm = 0.8888888666666667 'ver 4.0
        stn = 1.3247126 'ver 4.0
        copy = "Copyright " & "©" & " 1989-2022 Piotr Nowak & Adam Wiśniewski, www.horoskop-program.example"

        ' Each stepping mode starts at a step of 1, with a unit name and a one-letter unit code.
        ' The step is a month for kroktra, a day for kroksfe and a year for krokpro, krokdyr and
        ' kroksol.
        kroktra = 1
        jedtra = "mies"
        jedntra = "m"
        kroksfe = 1
        jedsfe = "dzień"
        jednsfe = "d"
        krokpro = 1
        jedpro = "rok"
        jednpro = "r"
        krokdyr = 1
        jeddyr = "rok"
        jedndyr = "r"
        iws = 1
        kroksol = 1
        jedsol = "rok"
        jednsol = "r"
        jakszybko = 1
        matka = ""
        ojciec = ""
        ToolTip = False
        zegasp = False
        rektkol = False

        test = 0

        ' All 24 figure switches start on. Planet switches 1 to 18 start on except 13 and 14,
        ' which are turned off next.
        For cd = 0 To 23
            chkFigura_fig(cd) = True
        Next cd

        For cd = 1 To 18
            chkPlaneta_fig(cd) = True
        Next cd
        chkPlaneta_fig(13) = False
        chkPlaneta_fig(14) = False

        If iDruk_num > 0 Then FileClose(iDruk_num)
        iDruk_num = FreeFile()
        wyraz = Nothing
        ' ustaw.txt supplies up to 32 values for iDruk(1) to iDruk(32). Without the file, the
        ' fixed defaults below are set and saved.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\ustaw.txt") Then

            FileOpen(iDruk_num, System.Windows.Forms.Application.StartupPath & "\ustaw.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
            For cd = 1 To 32
                ' When the file ends early, at value cd, every slot from cd to 32 gets a computed
                ' default and reading stops. Slots already read are kept.
                If EOF(iDruk_num) Then
                    For ind = cd To 32
                        ' In VB a true comparison is -1, so CShort(-(…)) gives 1 for the listed
                        ' indices and each "- n * CShort(ind = x)" adds n only at index x. Because
                        ' And binds tighter than Or, indices 25 to 28 also give 1. For example,
                        ' ind = 7 gives 79, ind = 9 gives 2, and ind = 6 gives 0.
                        k = CShort(-(ind = 1 Or ind = 3 Or ind = 5 Or ind = 10 Or ind = 11 Or ind = 14 Or ind = 17 Or ind = 18 Or ind = 20 Or ind = 21 Or ind > 24 And ind < 29 Or ind = 30)) - 2 * CShort(ind = 9) - 3 * CShort(ind = 24) - 5 * CShort(ind = 2) - 79 * CShort(ind = 7) - 48 * CShort(ind = 12) - 111 * CShort(ind = 4) - 43 * CShort(ind = 22)
                        iDruk(ind) = k
                    Next ind
                    Exit For
                End If
                ' Each value read is also appended to wyraz as text, so wyraz stays empty only
                ' when nothing at all was read.
                Input(iDruk_num, iDruk(cd))
                wyraz = wyraz & iDruk(cd).ToString
            Next cd
            ' An empty ustaw.txt gives every slot its computed default. The input handle is closed
            ' and zeroed before ZapiszUstawienia, so the check after this block does not close it
            ' again.
            If wyraz = Nothing Then
                For ind = 1 To 32
                    k = CShort(-(ind = 1 Or ind = 3 Or ind = 5 Or ind = 10 Or ind = 11 Or ind = 14 Or ind = 17 Or ind = 18 Or ind = 20 Or ind = 21 Or ind > 24 And ind < 29 Or ind = 30)) - 2 * CShort(ind = 9) - 3 * CShort(ind = 24) - 5 * CShort(ind = 2) - 79 * CShort(ind = 7) - 48 * CShort(ind = 12) - 111 * CShort(ind = 4) - 43 * CShort(ind = 22)
                    iDruk(ind) = k
                Next ind
                FileClose(iDruk_num)
                iDruk_num = Nothing
                ZapiszUstawienia()
            End If
        Else
            iDruk(1) = 1 'monochrom/kolor
            iDruk(2) = 5 'jałowy
            iDruk(3) = 1 'linie
            iDruk(4) = 111 'koloory
            iDruk(5) = 1 'uniwersalny czas
            iDruk(6) = 0 'cmp
            iDruk(7) = 79 'wyświetlanie obiektów
            iDruk(8) = 0 'sortowanie pozycji
            iDruk(9) = 2 'władztwo planet
            iDruk(10) = 1
            iDruk(11) = 1 'brak kolorów dla leona na zodiaku dwunarcowym
            iDruk(12) = 48 'wartość
            iDruk(13) = 0 'sygnatura na figurach
            iDruk(14) = 1 'kolory na formularzu
            iDruk(15) = 0 'admin
            iDruk(16) = 0 'przesunięcia koła na planetach
            iDruk(17) = 1 'wytnij pola puste
            iDruk(18) = 1 'orientacja koła horoskopu -> coś przy pomocy orient, orient3, orient8, lupOrient ver 3.7c
            iDruk(19) = 0 'aspekty do dom
            iDruk(20) = 1 'centruj disp koło
            iDruk(21) = 1 'asc w środku
            iDruk(22) = 45 'orbis aspektów
            iDruk(23) = 0 'nie pamiętam
            iDruk(24) = 3 'styl
            iDruk(25) = 1 'tło transparent
            iDruk(26) = 1 'Visual Styles
            iDruk(27) = 1 'pionowy środek ziemi i ikona online
            iDruk(28) = 1 'animacja
            iDruk(29) = 0 '-
            iDruk(30) = 1 'zapis PDF
            iDruk(31) = 0 'liczenie sekund
            iDruk(32) = 0 '-
            ZapiszUstawienia()
        End If

        ' This closes ustaw.txt after a full or partial read. Slots read from the file are not
        ' saved back here.
        If iDruk_num > 0 Then
            FileClose(iDruk_num)
            iDruk_num = Nothing
        End If

        ' A range file counts only at exactly 58322 bytes. Otherwise standard.dat of the same size
        ' is used. test is 0 for the chosen range, 1 for standard and 2 for neither. If the named
        ' .dat is missing, standard.dat is tried the same way.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\zakres\zakres.txt") Then
            ' A handle still open under FileNum is closed first, because FileNum is reused for
            ' Zakres.txt. The first value in Zakres.txt is the base name of the chosen range file.
            If FileNum > 0 Then
                FileClose(FileNum)
                FileNum = Nothing
            End If
            FileNum = FreeFile()
            FileOpen(FileNum, System.Windows.Forms.Application.StartupPath & "\Zakres\Zakres.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
            Input(FileNum, spiszakres(0))
            FileClose(FileNum)
            FileNum = Nothing

            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\Zakres\" & spiszakres(0) & ".dat") Then
                zet = FileLen(System.Windows.Forms.Application.StartupPath & "\zakres\" & spiszakres(0) & ".dat")
                If zet = 58322 Then
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\zakres\" & spiszakres(0) & ".dat", System.Windows.Forms.Application.StartupPath & "\zakres.dat")
                    zakres()
                    test = 0
                ElseIf System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\standard.dat") Then
                    zet = FileLen(System.Windows.Forms.Application.StartupPath & "\standard.dat")
                    If zet = 58322 Then
                        FileCopy(System.Windows.Forms.Application.StartupPath & "\standard.dat", System.Windows.Forms.Application.StartupPath & "\zakres.dat")
                        standardZakres()
                        test = 1
                    Else
                        test = 2
                    End If
                Else
                    test = 2
                End If
            ElseIf System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\standard.dat") Then
                zet = FileLen(System.Windows.Forms.Application.StartupPath & "\standard.dat")
                If zet = 58322 Then
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\standard.dat", System.Windows.Forms.Application.StartupPath & "\zakres.dat")
                    standardZakres()
                    test = 1
                Else
                    test = 2
                End If
            Else
                test = 2
            End If

        Else
            If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\standard.dat") Then
                zet = FileLen(System.Windows.Forms.Application.StartupPath & "\standard.dat")
                If zet = 58322 Then
                    FileCopy(System.Windows.Forms.Application.StartupPath & "\standard.dat", System.Windows.Forms.Application.StartupPath & "\zakres.dat")
                    standardZakres()
                    test = 1
                Else
                    test = 2
                End If
            Else
                test = 2
            End If
        End If

        ' The current second is scaled by 6, so values run from 0 to 354 and a full minute would
        ' be 360. For example, at 15 seconds sek is 90.
        sek = 6 * Now.Second

        zcz = 0

        wczytajUstawienia()

        sek = 6 * Now.Second

        zcz = 0

        ' iDruk(4) is padded to three digits and each digit is read separately. For example, 111
        ' gives "111": tlo = 1, kolZyw True, kolAsp True. 11 gives "011": tlo = 0 and both flags
        ' True. 5 gives "005": tlo = 0, kolZyw False, kolAsp False. A negative value puts "-" into
        ' CByte and ends in Klapa.
        wydruk_mono = CBool(iDruk(1) = 0)
        jałowy = iDruk(2)
        linasp = iDruk(3)
        wyraz = iDruk(4).ToString
        If iDruk(4) < 10 Then
            wyraz = "00" & wyraz
        ElseIf iDruk(4) < 100 Then
            wyraz = "0" & wyraz
        End If
        tlo = CByte(Mid(wyraz, 1, 1))
        kolZyw = CBool(CByte(Mid(wyraz, 2, 1)) = 1)
        kolAsp = CBool(CByte(Mid(wyraz, 3, 1)) = 1)
        tlo = CByte(Mid(wyraz, 1, 1))
        ' kolor becomes 1 when tlo is above 0 and 0 otherwise, because a true comparison is -1 and
        ' is negated.
        kolor = CShort(-(tlo > 0))
        WczytajTlo()
        uniw = iDruk(5)
        unic = uniw
        cmp = CBool(iDruk(6) = 1)
        wyswietl = iDruk(7)
        wczytajObiekty()
        sortmode = iDruk(8)
        ' Only 0 to 3 are kept for iDruk(9). For example, 7 or -1 is reset to 2 before the ruler
        ' tables are loaded.
        If iDruk(9) < 0 Or iDruk(9) > 3 Then iDruk(9) = 2 'zabezpiecz tylko ew

        Planety.WczytajWladztwo()
        iDruk(0) = 4
        zmienWladztwo()

        'WybranaPlaneta
        For ab = 0 To 3
            ' All four rows of WybranaPlaneta start with columns 1 to 20 on. Columns 0, 6, 12, 16,
            ' 17, 19 and 20 are then taken from the wys flags as they stand at this point, and
            ' columns 0 and 20 both follow wysPkt.
            For cd = 1 To 20
                WybranaPlaneta(ab, cd) = True
            Next
            WybranaPlaneta(ab, 0) = wysPkt
            WybranaPlaneta(ab, 6) = wysCer
            WybranaPlaneta(ab, 12) = wysEri
            WybranaPlaneta(ab, 16) = wysCzK
            WybranaPlaneta(ab, 17) = wysChi
            WybranaPlaneta(ab, 19) = wysVtx
            WybranaPlaneta(ab, 20) = wysPkt
        Next

        planetarna = iDruk(10)
        leonzodiak = iDruk(11) '-00 do ver 3.7d dla planet ZetObLe odwracane
        figa = iDruk(12)
        wczytajFige()
        sygnif = iDruk(13)
        kolform = iDruk(14) 'wz, tło, dane2, dane tekst, miasta2, miasta tekst, wz kontrolki, tekst wz tekst kontrolki  
        ' A value of 0 is treated as 1, and 1 to 4 choose one of four palettes. Any other value,
        ' for example 5, leaves the four selected colours unchanged, while the three text colours
        ' below are set in every case.
        If kolform = 0 Then kolform = 1

        If kolform = 1 Then
            wybraneTlo = Color.Transparent
            wybranaPamiec = Color.FromArgb(255, 192, 192)
            wybraneDane = Color.FromArgb(192, 192, 255)
            wybraneMiasta = Color.FromArgb(192, 255, 192)
            wybranaPamiec_tekst = Color.Black
        ElseIf kolform = 2 Then
            wybraneTlo = Color.Transparent
            wybranaPamiec = Color.DimGray
            wybraneDane = Color.FromArgb(224, 224, 224)
            wybraneMiasta = Color.Silver
            wybranaPamiec_tekst = Color.White
        ElseIf kolform = 3 Then
            wybraneTlo = Color.FromArgb(64, 64, 64)
            wybranaPamiec = Color.FromArgb(255, 192, 192)
            wybraneDane = Color.FromArgb(192, 192, 255)
            wybraneMiasta = Color.FromArgb(192, 255, 192)
            wybranaPamiec_tekst = Color.Black
        ElseIf kolform = 4 Then
            wybraneTlo = Color.FromArgb(64, 64, 64)
            wybranaPamiec = Color.DimGray
            wybraneDane = Color.FromArgb(224, 224, 224)
            wybraneMiasta = Color.Silver
            wybranaPamiec_tekst = Color.White
        End If
        wybraneTlo_tekst = Color.White
        wybraneDane_tekst = Color.Black
        wybraneMiasta_tekst = Color.Black


        wkde = CBool(iDruk(16) = 1)
        wkd = wkde

        wytnij = CBool(iDruk(17) = 1)

        ' The sense is inverted here: orient is True when iDruk(18) is 0. lupOrient starts with
        ' the same value.
        orient = CBool(iDruk(18) = 0)
        lupOrient = orient

        aspdom = CBool(iDruk(19) = 1)

        centruj = CBool(iDruk(20) = 1)

        asma = CBool(iDruk(21) = 1)

        dn = iDruk(22)
        ved = False
        ayan = Nothing

        If iDruk(25) = 1 Then
            ter = True
        Else
            ter = False
        End If

        ' Visual styles are switched on or off from iDruk(26) before any form is shown by this
        ' routine.
        If iDruk(26) = 1 Then
            stylXP = True
            Application.EnableVisualStyles()
        Else
            stylXP = False
            Application.VisualStyleState = VisualStyles.VisualStyleState.NoneEnabled
        End If

        terEgip = CBool(iDruk(27) = 1)
        animek = CBool(iDruk(28) = 1)

        zapisPDF = CBool(iDruk(30) = 1)
        liczSekundy = CBool(iDruk(31) = 1)
        OOB = CBool(iDruk(32) = 1)

        'zachowywaj po zmianie sytemu
        If domyNum > 0 Then
            FileClose(domyNum)
        End If
        ' domy.txt keeps the house system across starts. When the file is missing, "Placidus" is
        ' used and the file is created with it.
        domyNum = FreeFile()
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\domy.txt") Then
            FileOpen(domyNum, System.Windows.Forms.Application.StartupPath & "\domy.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
            Input(domyNum, sysd)
        Else
            sysd = "Placidus"
            FileOpen(domyNum, System.Windows.Forms.Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared, -1)
            Print(domyNum, sysd)
        End If
        FileClose(domyNum)
        domyNum = Nothing

        'wyraz5 istnienie zegar.txt 
        wyraz5 = Nothing

        ' zegczas reads the home location from zegar.txt. The location counts as faulty when any
        ' single field is empty, or when all four coordinate parts compare equal to Nothing.
        If System.IO.File.Exists(System.Windows.Forms.Application.StartupPath & "\zegar.txt") Then
            zegczas()
            If mt = Nothing Or mpol = Nothing Or dg = Nothing Or sg = Nothing Or sc = Nothing Or tetka = Nothing Or ptw = Nothing Or (l1m = Nothing And l2m = Nothing And b1m = Nothing And b2m = Nothing) Then
                wyraz5 = "Wykryto błędny plik zegar.txt"
            End If
        Else
            wyraz5 = "Wykryto brak pliku zegar.txt"
        End If
        ' On a missing or faulty zegar.txt, a complete default location is set and its zone tables
        ' are loaded. zegzap then saves the location, and a notice is appended to wyraz5.
        If wyraz5 <> Nothing Then
            mt = "Warszawa"
            mpol = "p"
            l1m = 21
            l2m = 2
            dg = "E"
            b1m = 52
            b2m = 12
            sg = "N"
            tetka = "3" 'roz
            ptw = "Polska"
            TabeleStref()
            zegzap()
            wyraz5 = wyraz5 & vbCrLf & "Przyjęto lokalizację Warszawa, możesz ją zmienić ze" & " spisu miast" & vbCrLf
        End If

        'strefa czasowa
        y = Now.Year
        ' The current date and hour are kept, and zeg saves the zone as read, so that any change
        ' made below can be detected at the end of this block.
        m = Now.Month
        d = Now.Day
        g = Now.Hour
        zeg = sc 'strefa czasowa dla bieżącego terminu
        zmiana = "n" 'zmiana czasu na bieżącym kompie NIE TESTOWANA!!!
        ' Val returns 0 for non-numeric text, so "0", "s" and "t" all take the lookup branch,
        ' while a positive number only reloads its tables. A negative value takes neither branch.
        If Val(tetka) > 0 Then
            TabeleStref() 'roz
        ElseIf Val(tetka) = 0 Then
            'jeżeli tetka = 0 i jeszcze nie dodano tabeli stref trzeba to zrobić
            lm = l1m + l2m / 60
            ' Degrees and minutes are combined into signed decimal degrees, with west and south
            ' negative. For example, 21°02' E gives 21.033 and 52°12' N gives 52.2.
            If dg = "W" Then lm = -lm
            bm = b1m + b2m / 60
            If sg = "S" Then bm = -bm
            ZnajdzTetke() 'znajdź tetka dla miejscowości (l1 i b1)
            If tetka = "0" Then
                ZnajdzTabliceStrefy()    'jeżeli nie ma tabeli stref to ją podstaw (zmień również tetka)
            End If
            ' After the lookup, "0" means no zone table was found and a positive value means one
            ' was found and saved. "s" is saved only when just strefa1 is filled.
            If tetka = "0" Then
                wyraz5 = "Dla miejscowości " & mt & " nie znaleziono tablicy stref, wejdź do spisu miast i sprawdź aktualną strefę czasową" & vbCrLf
            ElseIf Val(tetka) > 0 Then
                wyraz5 = "Znaleziono i poprawiono tablicę stref dla miejscowości " & mt & vbCrLf
                zegzap()
            ElseIf tetka = "s" Then
                If strefa1 <> "" And strefa2 = "" Then
                    wyraz5 = "Znaleziono i poprawiono strefę czasową dla miejscowości " & mt & vbCrLf
                    zegzap()
                End If
            Else
                ' Any other result falls back to the nearest 15° meridian. Int rounds down, so lm
                ' = 21.03 gives Int(1.90) = 1 and lm = -73.98 gives Int(-4.43) = -5.
                tetka = "t"
                sc = Int(lm / 15 + 0.5).ToString
                sct15 = sc
                wyraz5 = "Sprawdź strefę czasową dla miejscowości " & mt & ", przyjęto strefę czasową najbliższego południka strefowego" & vbCrLf
            End If
        End If
        ' The values are compared numerically, so "1" and "01" count as equal. Only a real change
        ' of zone since the read above is saved.
        If Val(sc) <> Val(zeg) Then
            zeg = sc
            zegzap()
        End If


        'strefa czasowa domyślna po starcie
        'osoba
        'menu horoskopu
        astromapa = "Świat"
        ' The start view is the main menu, with the input fields and the periodic and reveal modes
        ' cleared.
        horoskop = "menu"
        aw = ""
        bw = ""
        lw = ""
        okresowe = "n"
        odkryj = ""
        tabele = 0

        wysCer = wysCer '13.06.2009

        ' The selected list is opened with 269-byte records. Its record count goes into sd, and an
        ' empty file still counts as 1. For example, 2690 bytes gives 10.
        BazaNum = FreeFile()
        bazadat = System.Windows.Forms.Application.StartupPath & "\osoby\" & spistemat(0) & ".dat" 'ver 4.1
        FileOpen(BazaNum, bazadat, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 269)
        sd = CShort(FileLen(bazadat) / 269)
        If sd = 0 Then sd = 1

        ab = 1
        ' The icon file must be exactly 370070 bytes. Any other size shows a message, sets
        ' wyrazOpa and calls koniec. A missing file makes FileLen fail, which leads to Klapa.
        If FileLen(System.Windows.Forms.Application.StartupPath & "\AStrolog.ico") <> 370070 Then
            MsgBox("Brak oryginalnego logo AStrologa 4.2", MsgBoxStyle.Critical, "Logo Astrologa 4.2")
            wyrazOpa = "meta"
            koniec()
        End If

        ' A successful run must leave here, or execution would fall into the error handler.
        Exit Sub
' fal = 2 and the error text in bladMain are the only trace of a failure. The steps after the
' failing one never run and the routine returns normally.
Klapa:
        fal = 2
        bladMain = ErrorToString()
    End Sub
End Module
