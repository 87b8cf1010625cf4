Public Class SlonceTests
    ' 2010-01-01 0h TT is JD 2455197.5; tm counts Julian millennia from J2000.0: (2455197.5 - 2451545) / 365250.
    ' The Sun's geometric longitude then is 280.46 deg (Meeus' low-precision solar formula, done by hand),
    ' so the Earth's heliocentric longitude that the series sums is 100.46 deg.
    <Fact>
    Public Sub SeriaZiemiDajeDlugoscZiemiDlaTm()
        Planety.WczytajPetle()
        Planety.WczytajSlonce()
        tm = (2455197.5 - 2451545.0) / 365250.0
        Roboczy.roboczySlonce()
        Dim stopnie As Double = p(1) * 180 / Math.PI
        stopnie -= 360 * Int(stopnie / 360)
        Assert.InRange(stopnie, 100.46 - 0.02, 100.46 + 0.02)
    End Sub
End Class
