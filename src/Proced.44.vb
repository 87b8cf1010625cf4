Partial Module Proced

    ''' <summary>
    ''' Encodes the city record held in Miasta in place, for the zero-based record position bkod.
    ''' The fields are padded to their widths and laid end to end, so a character's position i runs
    ''' from 1 to 35 across the whole record, and it is raised by (i + bkod) Mod 11. This is the
    ''' scheme TabeleStref undoes for the zone files. A code past 255 wraps to the bottom of the
    ''' range, so no character of the code page is lost.
    ''' </summary>
    Public Sub kodujMiasto()
        Dim rekord, nazwa As String
        Dim i, iter As Integer
        rekord = LSet(Miasta.miasto, 24) & LSet(Miasta.stopnieDlug, 2) & LSet(Miasta.minutyDlug, 2) & LSet(Miasta.stopnieSzer, 2) & LSet(Miasta.minutySzer, 2) & LSet(Miasta.strefa, 3)
        nazwa = Nothing
        For i = 1 To 35 Step 1
            iter = Asc(Mid(rekord, i, 1))
            iter += ((i + bkod) Mod 11)
            nazwa &= Chr(iter Mod 256)
        Next i
        Miasta.miasto = Mid(nazwa, 1, 24)
        Miasta.stopnieDlug = Mid(nazwa, 25, 2)
        Miasta.minutyDlug = Mid(nazwa, 27, 2)
        Miasta.stopnieSzer = Mid(nazwa, 29, 2)
        Miasta.minutySzer = Mid(nazwa, 31, 2)
        Miasta.strefa = Mid(nazwa, 33, 3)
    End Sub

    ''' <summary>
    ''' Decodes the city record held in Miasta in place. bkod must be the zero-based position the
    ''' record was encoded for: each character is lowered by (position + bkod) Mod 11, and each
    ''' field is trimmed as TabeleStref trims the zone fields.
    ''' </summary>
    Public Sub odkodujMiasto()
        Dim rekord, nazwa As String
        Dim i, iter As Integer
        rekord = LSet(Miasta.miasto, 24) & LSet(Miasta.stopnieDlug, 2) & LSet(Miasta.minutyDlug, 2) & LSet(Miasta.stopnieSzer, 2) & LSet(Miasta.minutySzer, 2) & LSet(Miasta.strefa, 3)
        nazwa = Nothing
        For i = 1 To 35 Step 1
            iter = Asc(Mid(rekord, i, 1))
            iter -= ((i + bkod) Mod 11)
            If iter < 0 Then iter += 256
            nazwa &= Chr(iter)
        Next i
        Miasta.miasto = Trim(Mid(nazwa, 1, 24))
        Miasta.stopnieDlug = Trim(Mid(nazwa, 25, 2))
        Miasta.minutyDlug = Trim(Mid(nazwa, 27, 2))
        Miasta.stopnieSzer = Trim(Mid(nazwa, 29, 2))
        Miasta.minutySzer = Trim(Mid(nazwa, 31, 2))
        Miasta.strefa = Trim(Mid(nazwa, 33, 3))
    End Sub

    ''' <summary>
    ''' Encodes the town record held in Towns in place, in the same scheme as kodujMiasto over the
    ''' 84 characters of the record.
    ''' </summary>
    Public Sub kodujTown()
        Dim rekord, nazwa As String
        Dim i, iter As Integer
        rekord = LSet(Towns.panstwo, 24) & LSet(Towns.miasto, 24) & LSet(Towns.stopnieDlug, 3) & LSet(Towns.minutyDlug, 2) & LSet(Towns.dlugGeog, 1) & LSet(Towns.stopnieSzer, 2) & LSet(Towns.minutySzer, 2) & LSet(Towns.szerGeog, 1) _
            & LSet(Towns.strefa1, 5) & LSet(Towns.strefa2, 5) & LSet(Towns.strefa3, 5) & LSet(Towns.strefa4, 5) & LSet(Towns.strefa5, 5)
        nazwa = Nothing
        For i = 1 To 84 Step 1
            iter = Asc(Mid(rekord, i, 1))
            iter += ((i + bkod) Mod 11)
            nazwa &= Chr(iter Mod 256)
        Next i
        Towns.panstwo = Mid(nazwa, 1, 24)
        Towns.miasto = Mid(nazwa, 25, 24)
        Towns.stopnieDlug = Mid(nazwa, 49, 3)
        Towns.minutyDlug = Mid(nazwa, 52, 2)
        Towns.dlugGeog = Mid(nazwa, 54, 1)
        Towns.stopnieSzer = Mid(nazwa, 55, 2)
        Towns.minutySzer = Mid(nazwa, 57, 2)
        Towns.szerGeog = Mid(nazwa, 59, 1)
        Towns.strefa1 = Mid(nazwa, 60, 5)
        Towns.strefa2 = Mid(nazwa, 65, 5)
        Towns.strefa3 = Mid(nazwa, 70, 5)
        Towns.strefa4 = Mid(nazwa, 75, 5)
        Towns.strefa5 = Mid(nazwa, 80, 5)
    End Sub

    ''' <summary>
    ''' Decodes the town record held in Towns in place for the zero-based position bkod, the
    ''' reverse of kodujTown, with every field trimmed.
    ''' </summary>
    Public Sub odkodujTown()
        Dim rekord, nazwa As String
        Dim i, iter As Integer
        rekord = LSet(Towns.panstwo, 24) & LSet(Towns.miasto, 24) & LSet(Towns.stopnieDlug, 3) & LSet(Towns.minutyDlug, 2) & LSet(Towns.dlugGeog, 1) & LSet(Towns.stopnieSzer, 2) & LSet(Towns.minutySzer, 2) & LSet(Towns.szerGeog, 1) _
            & LSet(Towns.strefa1, 5) & LSet(Towns.strefa2, 5) & LSet(Towns.strefa3, 5) & LSet(Towns.strefa4, 5) & LSet(Towns.strefa5, 5)
        nazwa = Nothing
        For i = 1 To 84 Step 1
            iter = Asc(Mid(rekord, i, 1))
            iter -= ((i + bkod) Mod 11)
            If iter < 0 Then iter += 256
            nazwa &= Chr(iter)
        Next i
        Towns.panstwo = Trim(Mid(nazwa, 1, 24))
        Towns.miasto = Trim(Mid(nazwa, 25, 24))
        Towns.stopnieDlug = Trim(Mid(nazwa, 49, 3))
        Towns.minutyDlug = Trim(Mid(nazwa, 52, 2))
        Towns.dlugGeog = Trim(Mid(nazwa, 54, 1))
        Towns.stopnieSzer = Trim(Mid(nazwa, 55, 2))
        Towns.minutySzer = Trim(Mid(nazwa, 57, 2))
        Towns.szerGeog = Trim(Mid(nazwa, 59, 1))
        Towns.strefa1 = Trim(Mid(nazwa, 60, 5))
        Towns.strefa2 = Trim(Mid(nazwa, 65, 5))
        Towns.strefa3 = Trim(Mid(nazwa, 70, 5))
        Towns.strefa4 = Trim(Mid(nazwa, 75, 5))
        Towns.strefa5 = Trim(Mid(nazwa, 80, 5))
    End Sub

End Module
