Public Class MiastaTests
    ' A record is encoded for record 3 (bkod 2), put to a file and read back: decoded for the
    ' neighbouring position it gives nothing back, decoded for its own position every field, Polish
    ' letters too (the program's code page is Polish Windows' 1250: tests/run.sh runs in pl_PL).
    <Fact>
    Public Sub MiastoWracaTylkoPrzyTymSamymBkod()
        Dim plik As String = Path.GetTempFileName()
        Dim n As Integer = FreeFile()
        FileOpen(n, plik, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 35)
        Miasta.miasto = "Łódź" : Miasta.stopnieDlug = "19" : Miasta.minutyDlug = "28"
        Miasta.stopnieSzer = "51" : Miasta.minutySzer = "46" : Miasta.strefa = "1"
        bkod = 2
        kodujMiasto()
        FilePut(n, Miasta, 3)
        FileGet(n, objM, 3)
        FileClose(n)
        File.Delete(plik)

        Miasta = objM
        bkod = 3
        odkodujMiasto()
        Assert.NotEqual("Łódź", Miasta.miasto)
        Assert.NotEqual("1", Miasta.strefa)

        Miasta = objM
        bkod = 2
        odkodujMiasto()
        Assert.Equal({"Łódź", "19", "28", "51", "46", "1"}, {Miasta.miasto, Miasta.stopnieDlug, Miasta.minutyDlug, Miasta.stopnieSzer, Miasta.minutySzer, Miasta.strefa})
    End Sub

    <Fact>
    Public Sub TownWracaTylkoPrzyTymSamymBkod()
        Dim plik As String = Path.GetTempFileName()
        Dim n As Integer = FreeFile()
        FileOpen(n, plik, OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 84)
        Towns.panstwo = "Australia" : Towns.miasto = "Sydney" : Towns.stopnieDlug = "151" : Towns.minutyDlug = "12"
        Towns.dlugGeog = "E" : Towns.stopnieSzer = "33" : Towns.minutySzer = "52" : Towns.szerGeog = "S"
        Towns.strefa1 = "10" : Towns.strefa2 = "11" : Towns.strefa3 = "" : Towns.strefa4 = "" : Towns.strefa5 = ""
        bkod = 2
        kodujTown()
        FilePut(n, Towns, 3)
        FileGet(n, objT, 3)
        FileClose(n)
        File.Delete(plik)

        Towns = objT
        bkod = 3
        odkodujTown()
        Assert.NotEqual("Sydney", Towns.miasto)
        Assert.NotEqual("10", Towns.strefa1)

        Towns = objT
        bkod = 2
        odkodujTown()
        Assert.Equal({"Australia", "Sydney", "151", "12", "E", "33", "52", "S", "10", "11", "", "", ""},
                     {Towns.panstwo, Towns.miasto, Towns.stopnieDlug, Towns.minutyDlug, Towns.dlugGeog, Towns.stopnieSzer, Towns.minutySzer, Towns.szerGeog, Towns.strefa1, Towns.strefa2, Towns.strefa3, Towns.strefa4, Towns.strefa5})
    End Sub

    ' Proced.Main stops at the plik.dat check before it reads the city lists, so the test runs
    ' Main's own reading lines as Start.WczytajMiasta holds them, on the shipped files.
    <Fact>
    Public Sub StartWczytujeDostarczoneMiastaITowns()
        miastaWczyt = 4 : townsWczyt = 4
        Start.WczytajMiasta()

        Assert.Equal(0, CInt(miastaWczyt))
        Assert.Equal(0, CInt(townsWczyt))
        Assert.Equal({"Warszawa", "3"}, {miasto(1), miastost(1)})
        Assert.Equal(New Byte() {21, 1, 52, 14}, New Byte() {miastosd(1), miastomd(1), miastoss(1), miastoms(1)})
        Assert.Equal({"Germany", "Berlin", "E", "t", "1"}, {cityp(1), city(1), citydg(1), citys1(1), citys2(1)})
        Assert.Equal({"USA NY", "New York", "W", "2"}, {cityp(2), city(2), citydg(2), citys2(2)})
        Assert.Equal({6, 4}, {CInt(LastMiasta), CInt(LastTowns)})
    End Sub
End Class
