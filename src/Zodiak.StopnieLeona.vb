Partial Module Zodiak
    ''' <summary>
    ''' Fills LeonaStopnie(1..360), one entry per zodiac degree, for the tooltip of the degree ring
    ''' (leonzodiak = 1). Entry k is degree (k - 1) Mod 30 + 1 of sign (k - 1) \ 30 + 1, written as
    ''' in the degree notes of frmLupa.Zdarzenia, e.g. entry 45 gives "15° Byka". Entry 0 is never used.
    ''' </summary>
    Public Sub WczytajLeona()
        ' Sign names in the genitive, padded to 10 characters each.
        Dim znaki As String = "Barana    Byka      Bliźniąt  Raka      Lwa       Panny     Wagi      Skorpiona Strzelca  KoziorożcaWodnika   Ryb       "
        For k As Short = 1 To 360
            Deklar.LeonaStopnie(k) = ((k - 1) Mod 30 + 1).ToString & "° " & Trim(Mid(znaki, 10 * ((k - 1) \ 30) + 1, 10))
        Next k
    End Sub
End Module
