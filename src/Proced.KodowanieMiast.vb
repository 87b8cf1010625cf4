Partial Module Proced

    ''' <summary>
    ''' Encodes the city record held in Miasta in place, for the zero-based record position bkod.
    ''' The fields are padded to their widths and laid end to end, so a character's position i runs
    ''' from 1 to 35 across the whole record, and it is raised by (i + bkod) Mod 11. This is the
    ''' scheme TabeleStref undoes for the zone files. A code past 255 wraps to the bottom of the
    ''' range, so no character of the code page is lost.
    ''' </summary>
    Public Sub kodujMiasto()
        polaMiasta(przesun(rekordMiasta(), 1), False)
    End Sub

    ''' <summary>
    ''' Decodes the city record held in Miasta in place. bkod must be the zero-based position the
    ''' record was encoded for: each character is lowered by (position + bkod) Mod 11, and each
    ''' field is trimmed as TabeleStref trims the zone fields.
    ''' </summary>
    Public Sub odkodujMiasto()
        polaMiasta(przesun(rekordMiasta(), -1), True)
    End Sub

    ''' <summary>
    ''' Encodes the town record held in Towns in place, in the same scheme as kodujMiasto over the
    ''' 84 characters of the record.
    ''' </summary>
    Public Sub kodujTown()
        polaTown(przesun(rekordTown(), 1), False)
    End Sub

    ''' <summary>
    ''' Decodes the town record held in Towns in place for the zero-based position bkod, the
    ''' reverse of kodujTown, with every field trimmed.
    ''' </summary>
    Public Sub odkodujTown()
        polaTown(przesun(rekordTown(), -1), True)
    End Sub

    ' Każdy znak rekordu przesunięty o (pozycja + bkod) Mod 11: w górę (kierunek 1) lub w dół (-1),
    ' w obrębie kodów 0-255.
    Private Function przesun(ByVal rekord As String, ByVal kierunek As Integer) As String
        Dim nazwa As String = Nothing
        For i As Integer = 1 To Len(rekord)
            nazwa &= Chr((Asc(Mid(rekord, i, 1)) + kierunek * ((i + bkod) Mod 11) + 256) Mod 256)
        Next i
        Return nazwa
    End Function

    ' Pola rekordu miasta dopełnione do swoich szerokości, jedno za drugim (35 znaków).
    Private Function rekordMiasta() As String
        Return LSet(Miasta.miasto, 24) & LSet(Miasta.stopnieDlug, 2) & LSet(Miasta.minutyDlug, 2) & LSet(Miasta.stopnieSzer, 2) & LSet(Miasta.minutySzer, 2) & LSet(Miasta.strefa, 3)
    End Function

    Private Sub polaMiasta(ByVal nazwa As String, ByVal przytnij As Boolean)
        Dim pole = Function(od As Integer, dl As Integer) If(przytnij, Trim(Mid(nazwa, od, dl)), Mid(nazwa, od, dl))
        Miasta.miasto = pole(1, 24)
        Miasta.stopnieDlug = pole(25, 2)
        Miasta.minutyDlug = pole(27, 2)
        Miasta.stopnieSzer = pole(29, 2)
        Miasta.minutySzer = pole(31, 2)
        Miasta.strefa = pole(33, 3)
    End Sub

    ' Pola rekordu miasta zagranicznego, jak rekordMiasta (84 znaki).
    Private Function rekordTown() As String
        Return LSet(Towns.panstwo, 24) & LSet(Towns.miasto, 24) & LSet(Towns.stopnieDlug, 3) & LSet(Towns.minutyDlug, 2) & LSet(Towns.dlugGeog, 1) & LSet(Towns.stopnieSzer, 2) & LSet(Towns.minutySzer, 2) & LSet(Towns.szerGeog, 1) _
            & LSet(Towns.strefa1, 5) & LSet(Towns.strefa2, 5) & LSet(Towns.strefa3, 5) & LSet(Towns.strefa4, 5) & LSet(Towns.strefa5, 5)
    End Function

    Private Sub polaTown(ByVal nazwa As String, ByVal przytnij As Boolean)
        Dim pole = Function(od As Integer, dl As Integer) If(przytnij, Trim(Mid(nazwa, od, dl)), Mid(nazwa, od, dl))
        Towns.panstwo = pole(1, 24)
        Towns.miasto = pole(25, 24)
        Towns.stopnieDlug = pole(49, 3)
        Towns.minutyDlug = pole(52, 2)
        Towns.dlugGeog = pole(54, 1)
        Towns.stopnieSzer = pole(55, 2)
        Towns.minutySzer = pole(57, 2)
        Towns.szerGeog = pole(59, 1)
        Towns.strefa1 = pole(60, 5)
        Towns.strefa2 = pole(65, 5)
        Towns.strefa3 = pole(70, 5)
        Towns.strefa4 = pole(75, 5)
        Towns.strefa5 = pole(80, 5)
    End Sub

End Module
