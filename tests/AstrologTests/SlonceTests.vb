Public Class SlonceTests
    ' roboczySlonce sums the Earth's series level by level, petleplanet(1, 1, level) rows each: the first
    ' row is the constant 1.75347046 rad and level 1 (the terms times tm) starts at row 65 with 6283.0758500 rad.
    <Fact>
    Public Sub SeriaZiemiLezyPoziomamiWedlugPetli()
        Planety.WczytajPetle()
        Planety.WczytajSlonce()
        Assert.Equal(175347046.0, tabplan1(1, 1))
        Dim wiersz As Integer = petleplanet(1, 1, 0) + 1
        Assert.Equal(628331966747.0, tabplan1(1, wiersz))
    End Sub
End Class
