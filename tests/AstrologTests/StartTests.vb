Public Class StartTests
    ' The start-up steps that follow the plik.dat check, on the shipped data: the orbs of the range named in
    ' Zakres\Zakres.txt, the house system, the persons' list and the series tables, so that a chart can be drawn.
    <Fact>
    Public Sub StartPoSprawdzeniuLicencjiPrzygotowujeWykres()
        Start.Uruchom()
        Assert.Equal(0, test)
        Assert.True(zasp(0, 1, 2, 1) > 0)
        Assert.Equal("Placidus", sysd)
        Assert.Equal("zbiorczy", spistemat(0))
        Assert.True(FileLen(bazadat) >= 2 * 269)
        Assert.NotEqual(0.0, tabplan1(1, 1))
        Assert.Equal(pi / 180, q)
    End Sub
End Class
