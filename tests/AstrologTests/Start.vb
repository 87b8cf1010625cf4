' The start-up steps that Proced.Main runs after the plik.dat check, on the data shipped beside the exe.
' The licence check stays in force: no plik.dat is made, Roboczy.odczyt and porownaj are not called.
' Main holds these steps inline, so their lines stand here as Main has them.
Module Start
    ''' <summary>
    ''' Set by the first call, so later calls return at once and the globals already loaded are left
    ''' as they are; each test may call Uruchom without loading the data twice.
    ''' </summary>
    Private gotowe As Boolean

    ''' <summary>
    ''' Every data file below is found under this folder, joined with a backslash.
    ''' </summary>
    Public ReadOnly Property Katalog As String
        Get
            Return Application.StartupPath
        End Get
    End Property

    Public Sub Uruchom()
        If gotowe Then Exit Sub
        gotowe = True
        Dim ab As Short, cd As Integer, ind As Integer, zz As Short
        For Each kat As String In {"Osoby", "Koment", "Obrazy", "Obrazy_Pdf", "Opisy", "Zakres"}
            IO.Directory.CreateDirectory(Katalog & "\" & kat)
        Next
        ' Opened through OtworzJakProgram, not FileOpen, so the program's own code can write to
        ' the number it gets. The output file is created again whenever this runs.
        druknum1 = OtworzJakProgram(Katalog & "\druk0.prn", OpenMode.Output, OpenAccess.Write, -1)
        ' Random access with 1542-byte records; the record pointer starts at 0.
        BiezNum = OtworzJakProgram(Katalog & "\Biezacy.dat", OpenMode.Random, OpenAccess.ReadWrite, 1542)
        BiezacyRecord = 0
        ' porownaj, the licence comparison that the main window makes once, counts as made: the tests begin behind it.
        sprawdz = True
        ' Loads the city tables before the rest of start-up.
        WczytajMiasta()

        townWczyt = 0
        ' Each .dat file in Osoby adds one entry at spistemat(1), (2) and on, named without its
        ' extension; spistem ends at the count of files found.
        For Each kat As String In IO.Directory.GetFiles(Katalog & "\Osoby", "*.dat")
            spistem += 1
            spistemat(spistem) = IO.Path.GetFileNameWithoutExtension(kat)
        Next
        ' Entry 0 is not one of the files found; its name picks the database that is opened at the
        ' end of Uruchom.
        spistemat(0) = "zbiorczy"

            juld = False
            dtyg = "NPWŚCPS"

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

            planetyy = "Słońce KsiężycMerkuryWenus  Mars   Ceres  Jowisz Saturn Uran   Neptun Pluton Eris   Asc    MC     Węzeł NLilith Chiron Węzeł S"

            planetyLeon1 = "Ascendent    Medium Coeli Węzeł Płn.   Lilith       Chiron       Węzeł Pdn.   Vertex       Pkt.Szczęścia"
            planetyLeon2 = "Ascendent   Medium CoeliWęzeł Płn.  Lilith      Chiron      Węzeł Pdn.  Descendent  Immum Coeli "

            term1 = " 6 6 8 5 5 8 6 8 5 3 6 6 5 7 6 7 6 6 7 4 6 5 7 6 6 710 4 7 2 6 8 7 7 2 7 4 8 5 612 5 4 5 4 7 7 8 4 4 7 6 7 5 512 4 3 9 2"
            term2 = "421352145314235321454251312435514233214542153142531243524135"
            term3 = " 6 8 7 5 4 8 7 7 4 4 7 7 7 4 5 6 7 7 7 3 6 7 6 6 5 7 6 5 6 6 6 5 8 5 6 6 8 7 6 3 8 6 5 6 5 6 6 7 6 5 6 6 8 5 5 8 6 6 6 4"
            term4 = "421352145314253341255124312453524133421542153214355124324135"

            ' Only a starting value: once the settings are read, iDruk(25) sets ter again.
            ter = True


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

        Planety.WczytajPetle() : Planety.WczytajSlonce() : Planety.WczytajKsiezyc() : Planety.WczytajMerkurego()
        Planety.WczytajWenus() : Planety.WczytajMarsa() : Planety.WczytajJowisza() : Planety.WczytajSaturna()
        Planety.WczytajUrana() : Planety.WczytajNeptuna() : Planety.WczytajPlutona()
        Zodiak.WczytajLeona() : Zodiak.WczytajSabianskie() : Zodiak.wczytajTetki()
        Roboczy.wersjaProgramu()
        Roboczy.WersjaOpisow()

            scdek = "0"
            cz = "uniwersalny    środkowoeurop. wschodnioeurop.moskiewski     uralski        zachodniosyber.jenisejski     irkucki        amurski        nadmorski      ochocki        kamczacki      czukocki       "
            czs = "uniwersalny        środkowoeuropejski wschodnioeuropejskimoskiewski         uralski            zachodniosyberyjskijenisejski         irkucki            amurski            nadmorski          ochocki            kamczacki          czukocki           "
            miesiac = "styczeń    luty       marzec     kwiecień   maj        czerwiec   lipiec     sierpień   wrzesień   październiklistopad   grudzień   "
            miesiaclen = " 7 4 6 8 3 8 6 8 811 8 8"

            ng = "00010203040506070809101112131415161718192021222324252627282930313233343536373839404142434445464748495051525354555657585960616263646566676869707172737475767778798081828384858687888990919293949596979899"
            nd = " 0 1 2 3 4 5 6 7 8 9101112131415161718192021222324252627282930313233343536373839404142434445464748495051525354555657585960616263646566676869707172737475767778798081828384858687888990919293949596979899"
            planetoidy = "&RST1,"
            mpol = "p"
            grubosc = 1
            hName("Arial")
            hSize(8.5F)
            kopia = 0
            tabele = 0
            ' q is the number of radians in one degree, so a value in degrees times q gives
            ' radians.
            pi = 4 * Math.Atan(1.0)
            pi2 = 2 * pi
            q = pi / 180
            stm = 0.8888888666666667 'ver 4.0
            stn = 1.3247126 'ver 4.0
            copy = "Copyright " & "©" & " 1989-2022 Piotr Nowak & Adam Wiśniewski, www.horoskop-program.example"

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
            Deklar.ToolTip = False
            zegasp = False
            rektkol = False

            test = 0

        ' ustaw.txt holds 32 values, read in order into iDruk(1) to iDruk(32).
        If IO.File.Exists(Katalog & "\ustaw.txt") Then
            iDruk_num = FreeFile()
            FileOpen(iDruk_num, Katalog & "\ustaw.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
            For cd = 1 To 32
                Input(iDruk_num, iDruk(cd))
            Next cd
            FileClose(iDruk_num)
            iDruk_num = Nothing
        Else
            For ind = 1 To 32
                ' VB turns True into -1, so -(condition) gives 1 and -k * CShort(condition) gives
                ' k. For example, ind 1 gives 1, ind 2 gives 5, ind 4 gives 111 and ind 6 gives 0.
                iDruk(ind) = CShort(-(ind = 1 Or ind = 3 Or ind = 5 Or ind = 10 Or ind = 11 Or ind = 14 Or ind = 17 Or ind = 18 Or ind = 20 Or ind = 21 Or ind > 24 And ind < 29 Or ind = 30)) - 2 * CShort(ind = 9) - 3 * CShort(ind = 24) - 5 * CShort(ind = 2) - 79 * CShort(ind = 7) - 48 * CShort(ind = 12) - 111 * CShort(ind = 4) - 43 * CShort(ind = 22)
            Next ind
            ' Once the defaults are built, they are passed to ZapiszUstawienia.
            ZapiszUstawienia()
        End If
        FileNum = FreeFile()
        ' The first field of Zakres.txt names a .dat file in the Zakres folder. That file is
        ' copied over zakres.dat in the main folder before zakres() runs.
        FileOpen(FileNum, Katalog & "\Zakres\Zakres.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
        Input(FileNum, spiszakres(0))
        FileClose(FileNum)
        FileNum = 0
        FileCopy(Katalog & "\Zakres\" & spiszakres(0) & ".dat", Katalog & "\zakres.dat")
        zakres()
        test = 0

            zcz = 0

            wczytajUstawienia()

            ' Now.Second runs from 0 to 59, so sek runs from 0 to 354 in steps of 6.
            sek = 6 * Now.Second

            zcz = 0

            wydruk_mono = CBool(iDruk(1) = 0)
            jałowy = iDruk(2)
            linasp = iDruk(3)
            ' The number is padded to three digits, and each digit is read on its own. For
            ' example, 5 becomes "005", which gives tlo 0, kolZyw False and kolAsp True; 111 gives
            ' tlo 1 and both flags True.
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
            ' This is 1 when the background digit is above 0, and 0 when it is 0, using the same
            ' sign flip as the defaults.
            kolor = CShort(-(tlo > 0))
            WczytajTlo()
            uniw = iDruk(5)
            unic = uniw
            cmp = CBool(iDruk(6) = 1)
            wyswietl = iDruk(7)
            wczytajObiekty()
            sortmode = iDruk(8)
            ' Any value outside 0 to 3 is replaced by 2.
            If iDruk(9) < 0 Or iDruk(9) > 3 Then iDruk(9) = 2 'zabezpiecz tylko ew

            Planety.WczytajWladztwo()
            iDruk(0) = 4
            zmienWladztwo()

            ' Rows 0 to 3 first mark columns 1 to 20 True. Then columns 0, 6, 12, 16, 17, 19 and
            ' 20 take the wys flags, so those columns end up as the flags hold them. Column 0 and
            ' column 20 both take wysPkt.
            For ab = 0 To 3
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
            ' A stored 0 counts as scheme 1. A value above 4 matches no branch and leaves the four
            ' scheme colours as they were; the three text colours below are set in every case.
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

            ' The sense is reversed here: orient is True when the stored value is 0.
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

            ' Visual styles are switched on or off for the whole process, so windows created
            ' afterwards take this setting.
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


        ' The first field of domy.txt chooses the house system; when the file is missing, Placidus
        ' is used.
        If IO.File.Exists(Katalog & "\domy.txt") Then
            domyNum = FreeFile()
            FileOpen(domyNum, Katalog & "\domy.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared, -1)
            Input(domyNum, sysd)
            FileClose(domyNum)
            domyNum = Nothing
        Else
            sysd = "Placidus"
        End If
        ' The default place is Warszawa at 21°02' E and 52°12' N, set before the clock files are
        ' read.
        mt = "Warszawa" : mpol = "p" : l1m = 21 : l2m = 2 : dg = "E" : b1m = 52 : b2m = 12 : sg = "N" : tetka = "3" : ptw = "Polska"
        ' The order differs by case: with zegar.txt, zegczas runs before TabeleStref; without it,
        ' TabeleStref runs first and zegzap after.
        If IO.File.Exists(Katalog & "\zegar.txt") Then
            zegczas()
            TabeleStref()
        Else
            TabeleStref()
            zegzap()
        End If
        astromapa = "Świat"
        horoskop = "menu"
        aw = "" : bw = "" : lw = ""
        okresowe = "n"
        odkryj = ""
        tabele = 0
        ' spistemat(0) was set above, so this is always Osoby\zbiorczy.dat. It is opened in the
        ' program's table with 269-byte records.
        bazadat = Katalog & "\osoby\" & spistemat(0) & ".dat"
        BazaNum = OtworzJakProgram(bazadat, OpenMode.Random, OpenAccess.ReadWrite, 269)
    End Sub

    ''' <summary>
    ''' Numbers are taken from 201 upward.
    ''' </summary>
    Private ostatniNumer As Integer = 200

    ' Visual Basic keeps each assembly's open files apart, and Main opens these files in the program's own
    ' table; the runtime's opener takes that assembly. The numbers start above those FreeFile hands out.
    ' A file opened so once keeps its number: a second call hands the same number on.
    Private otwarte As New Dictionary(Of String, Integer)

    Public Function OtworzJakProgram(plik As String, tryb As OpenMode, dostep As OpenAccess, dlugosc As Integer) As Integer
        ' The path string is the key: the same string gives back the same number, while another
        ' spelling of the same file gets a new number.
        If otwarte.ContainsKey(plik) Then Return otwarte(plik)
        ostatniNumer += 1
        otwarte(plik) = ostatniNumer
        ' Calls FileSystem's non-public opener through reflection, passing Proced's assembly, so
        ' the number is registered in the program's file table rather than the test assembly's.
        ' Sharing is always Shared.
        GetType(FileSystem).GetMethod("vbIOOpenFile", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Static).Invoke(Nothing,
            New Object() {GetType(Proced).Assembly, ostatniNumer, plik, tryb, dostep, OpenShare.Shared, dlugosc})
        Return ostatniNumer
    End Function

    ' Proced.Main's reading of Miasta.dat and Towns.dat, record by record through odkodujMiasto and odkodujTown.
    Public Sub WczytajMiasta()
        Dim ab As Short, zz As Short
        ' The record count is the file length divided by the 35-byte record length. The arrays are
        ' sized to that count, and index 0 is never filled.
        zz = CShort(FileLen(Katalog & "\Miasta.dat") / 35)
        LastMiasta = zz
        miastaNum = FreeFile()
        FileOpen(miastaNum, Katalog & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
        ReDim miasto(zz) : ReDim miastosd(zz) : ReDim miastomd(zz) : ReDim miastoss(zz) : ReDim miastoms(zz) : ReDim miastost(zz)
        For ab = 1 To zz
            ' Each record is read into objM and copied to Miasta. bkod is set to the zero-based
            ' record index before odkodujMiasto decodes it, and the decoded fields then go into
            ' the parallel arrays at the record's one-based index.
            FileGet(miastaNum, objM, ab)
            Miasta = objM
            bkod = ab - 1
            odkodujMiasto()
            miasto(ab) = Miasta.miasto : miastosd(ab) = Miasta.stopnieDlug : miastomd(ab) = Miasta.minutyDlug
            miastoss(ab) = Miasta.stopnieSzer : miastoms(ab) = Miasta.minutySzer : miastost(ab) = Miasta.strefa
        Next
        ' The reading handle came from FreeFile in this assembly. It is closed and the same file
        ' is opened again in the program's table, so miastaNum is a number the program's own
        ' FileGet calls can use.
        FileClose(miastaNum)
        miastaNum = OtworzJakProgram(Katalog & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, 35)
        miastaWczyt = 0
        ' Towns.dat is read in the same way, with 84-byte records decoded by odkodujTown into
        ' thirteen parallel arrays.
        zz = CShort(FileLen(Katalog & "\Towns.dat") / 84)
        LastTowns = zz
        townsNum = FreeFile()
        FileOpen(townsNum, Katalog & "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
        ReDim city(zz) : ReDim cityp(zz) : ReDim citysd(zz) : ReDim citymd(zz) : ReDim citydg(zz) : ReDim cityss(zz) : ReDim cityms(zz)
        ReDim citysg(zz) : ReDim citys1(zz) : ReDim citys2(zz) : ReDim citys3(zz) : ReDim citys4(zz) : ReDim citys5(zz)
        For ab = 1 To zz
            FileGet(townsNum, objT, ab)
            Towns = objT
            bkod = ab - 1
            odkodujTown()
            city(ab) = Towns.miasto : cityp(ab) = Towns.panstwo : citysd(ab) = Towns.stopnieDlug : citymd(ab) = Towns.minutyDlug
            citydg(ab) = Towns.dlugGeog : cityss(ab) = Towns.stopnieSzer : cityms(ab) = Towns.minutySzer : citysg(ab) = Towns.szerGeog
            citys1(ab) = Towns.strefa1 : citys2(ab) = Towns.strefa2 : citys3(ab) = Towns.strefa3 : citys4(ab) = Towns.strefa4 : citys5(ab) = Towns.strefa5
        Next
        FileClose(townsNum)
        ' Again the file is reopened in the program's table, and its read counter is reset to 0.
        townsNum = OtworzJakProgram(Katalog & "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, 84)
        townsWczyt = 0
    End Sub
End Module
