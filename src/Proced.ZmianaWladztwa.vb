' Works out a numeric day for the DzienStref1 or DzienStref2 entry chosen by okstref, and switches
' the planetary rulership mode. ZnajdźDzień borrows the shared date globals m, d, jd and dt, calls
' verdat and datajul, and turns the weekday of jd into a day number using the entry's two-letter
' code. It then restores those globals and writes the number back into the same entry as text.
' zmienWladztwo acts only when the chosen mode in iDruk(9) differs from the previous one in
' iDruk(0), or when iDruk(9) is 3. In that case it adjusts the Ceres and Eris display flags,
' reloads and saves the settings, and finally calls zmianaWladztwa, which reports the change and
' copies iDruk(9) into iDruk(0).
Partial Module Proced

    ''' <summary>
    ''' The shared date globals are saved first and restored at the end, so callers see only
    ''' DzienStref1 or DzienStref2 change, from a code into a number string.
    ''' </summary>
    Public Sub ZnajdźDzień()   'zwraca numer wysokościowy dnia o numerze wybranym przez użytkownika

        Dim zapM, zapD, zapDt, dz As Integer
        Dim zapJd As Double

        zapM = m
        zapD = d
        zapJd = jd
        zapDt = dt

        ' When okstref is neither 1 nor 2, the month is left as it was, no code matches below, and
        ' nothing is written back.
        If okstref = 1 Then
            m = CInt(MiesiacStref1)
        ElseIf okstref = 2 Then
            m = CInt(MiesiacStref2)
        End If

        d = 1

        ' And binds tighter than Or, so each okstref test pairs only with its own code. For
        ' "po", "so" and "no", d becomes wd, so the weekday is taken from that day instead of the 1st.
        If okstref = 1 And (Left(DzienStref1, 2) = "po" Or Left(DzienStref1, 2) = "so" Or Left(DzienStref1, 2) = "no") Or okstref = 2 And (Left(DzienStref2, 2) = "po" Or Left(DzienStref2, 2) = "so" Or Left(DzienStref2, 2) = "no") Then verdat() : d = wd

        datajul()

        ' Int is used as floor, so jd + 1.5 is reduced modulo 7 before the code-specific shift
        ' below.
        dz = CInt(jd + 1.5 - 7 * Int((jd + 1.5) / 7))     'dzień tygodnia (niedziela = 1)

        If Left(DzienStref1, 2) = "sp" And okstref = 1 Or Left(DzienStref2, 2) = "sp" And okstref = 2 Then
            ' In VB a true comparison is -1, so -7 * (dz = 7) adds 7 only when dz is 7. For
            ' example, dz 3 gives 4 and dz 7 gives 7.
            dz = 7 - dz - 7 * (dz = 7)     'niedziela = 1
        ElseIf Left(DzienStref1, 2) = "np" And okstref = 1 Or Left(DzienStref2, 2) = "np" And okstref = 2 Then
            dz = 8 - dz
        ElseIf Left(DzienStref1, 2) = "n2" And okstref = 1 Or Left(DzienStref2, 2) = "n2" And okstref = 2 Then
            dz = 15 - dz
        ElseIf Left(DzienStref1, 2) = "p3" And okstref = 1 Or Left(DzienStref2, 2) = "p3" And okstref = 2 Then
            ' The same trick adds 7 only for dz above 5. For example, dz 6 gives 20 - 6 + 7 = 21,
            ' while dz 2 gives 18.
            dz = 20 - dz - 7 * (dz > 5)     'niedziela = 1
        ElseIf Left(DzienStref1, 2) = "n3" And okstref = 1 Or Left(DzienStref2, 2) = "n3" And okstref = 2 Then
            dz = 22 - dz
        ElseIf Left(DzienStref1, 2) = "po" And okstref = 1 Or Left(DzienStref2, 2) = "po" And okstref = 2 Then
            ' For these codes the base is wd rather than a fixed constant. With wd 10 and dz 3 the
            ' result is 5, and with dz 6 it is 10 - 6 - 2 + 7 = 9.
            dz = wd - dz - 2 - 7 * (dz > 4)
        ElseIf Left(DzienStref1, 2) = "so" And okstref = 1 Or Left(DzienStref2, 2) = "so" And okstref = 2 Then
            dz = wd - dz - 1 - 7 * (dz > 5)
        ElseIf Left(DzienStref1, 2) = "no" And okstref = 1 Or Left(DzienStref2, 2) = "no" And okstref = 2 Then
            dz = wd - dz - 7 * (dz = 7)
        End If

        ' Without this restore, the shared date would stay at the borrowed month and day, and jd
        ' and dt would keep whatever values verdat and datajul left in them.
        d = zapD
        m = zapM
        jd = zapJd
        dt = zapDt

        If okstref = 1 Then
            ' Str puts a leading space before a non-negative number, and Trim removes it.
            DzienStref1 = Trim(Str(dz))
        ElseIf okstref = 2 Then
            DzienStref2 = Trim(Str(dz))
        End If


    End Sub

    ''' <summary>
    ''' Reports the move from the previous mode in iDruk(0) to the chosen mode in iDruk(9). Equal
    ''' values, or pairs outside 0 to 3, show no message.
    ''' </summary>
    Public Sub zmianaWladztwa()

        If iDruk(0) = 0 And iDruk(9) = 1 Then
            MsgBox("Zmieniono władztwo z tradycyjnego władztwa Marsa, Jowisza i Saturna na nowe władztwo Urana, Neptuna i Plutona", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 0 And iDruk(9) = 2 Then
            MsgBox("Zmieniono władztwo z tradycyjnego władztwa Marsa, Jowisza i Saturna na pojedyncze uwzględniające władztwo Ceres i Eris ", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 0 And iDruk(9) = 3 Then
            MsgBox("Zmieniono władztwo z tradycyjnego władztwa Marsa, Jowisza i Saturna na władztwo zdefiniowane przez Użytkownika", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")

        ElseIf iDruk(0) = 1 And iDruk(9) = 0 Then
            MsgBox("Zmieniono władztwo z władztwa Urana, Neptuna i Plutona na tradycyjne władztwo Marsa, Jowisza i Saturna", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 1 And iDruk(9) = 2 Then
            MsgBox("Zmieniono władztwo z podwójnego władztwa Merkurego i Wenus na pojedyncze, uwzględniające władztwo Ceres i Eris", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 1 And iDruk(9) = 3 Then
            MsgBox("Zmieniono władztwo z władztwa Urana, Neptuna i Plutona oraz podwójnego władztwa Merkurego i Wenus na władztwo zdefiniowane przez Użytkownika", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")

        ElseIf iDruk(0) = 2 And iDruk(9) = 0 Then
            MsgBox("Zmieniono władztwo z pojedynczego, uwzględniającego władztwo Ceres i Eris na tradycyjne władztwo Marsa, Jowisza i Saturna", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 2 And iDruk(9) = 1 Then
            MsgBox("Zmieniono władztwo z pojedynczego władztwa uwzględniającego władztwo Ceres i Eris na podwójne władztwo Merkurego i Wenus ", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 2 And iDruk(9) = 3 Then
            MsgBox("Zmieniono władztwo z pojedynczego władztwa uwzględniającego władztwo Ceres i Eris na władztwo zdefiniowane przez Użytkownika", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")

        ElseIf iDruk(0) = 3 And iDruk(9) = 0 Then
            MsgBox("Zmieniono władztwo z władztwa zdefiniowanego przez Użytkownika na tradycyjne władztwo Marsa, Jowisza i Saturna", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 3 And iDruk(9) = 1 Then
            MsgBox("Zmieniono władztwo z władztwa zdefiniowanego przez Użytkownika na władztwo Urana, Neptuna i Plutona oraz podwójne władztwo Merkurego i Wenus", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        ElseIf iDruk(0) = 3 And iDruk(9) = 2 Then
            MsgBox("Zmieniono władztwo z władztwa zdefiniowanego przez Użytkownika na pojedyncze władztwo uwzględniające władztwo Ceres i Eris ", MsgBoxStyle.Information, "Zmiana władztwa planetarnego")
        End If

        ' This line must stay after the checks above, because they read the old value.
        iDruk(0) = iDruk(9)

    End Sub

    ''' <summary>
    ''' Reloads and saves the settings only for a real mode change or for mode 3; any other case
    ''' ends after at most one message.
    ''' </summary>
    Public Sub zmienWladztwo()

        ' Mode 3 passes this test even when it is unchanged, so it always goes through the reload
        ' and save below.
        If iDruk(0) <> iDruk(9) Or iDruk(9) = 3 Then

            If iDruk(9) = 2 And (Not wysCer Or Not wysEri) Then ' Jeśli wysCer = False To wysCer = True
                wysCer = True
                wysEri = True
            ElseIf iDruk(9) = 3 And (dekCer Or dekEri) Then ' Jeśli dekCer = True To wysCer = True
                If dekCer Then wysCer = True
                If dekEri Then wysEri = True
            End If

            ' Each flag is Boolean, and True is -1, so negating it builds a bitmask. For example,
            ' wysCer and wysPkt alone give 1 + 32 = 33.
            wyswietl = -wysCer - 2 * wysEri - 4 * wysCzK - 8 * wysChi - 16 * wysVtx - 32 * wysPkt - 64 * wysPla
            iDruk(7) = wyswietl

        ElseIf iDruk(9) = 0 Then
            MsgBox("Zachowano tradycyjne władztwo planetarne Marsza, Jowisza i Saturna ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            Return
        ElseIf iDruk(9) = 1 Then
            MsgBox("Zachowano podwójne władztwo planetarne Merkurego i Wenus ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            Return
        ElseIf iDruk(9) = 2 Then
            MsgBox("Zachowano nowe władztwo planetarne Ceres i Eris ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            Return
        ElseIf iDruk(9) = 3 Then
            MsgBox("Zachowano władztwo zdefiniowane przez Użytkownika ", MsgBoxStyle.Information, "Zachowanie ustawień władztwa planetarnego")
            Return
        Else
            Return
        End If


        ' zmianaWladztwa must run last, because it compares iDruk(0) as the old mode before
        ' overwriting it.
        Planety.WczytajWladztwo()
        Call ZapiszUstawienia()
        zmianaWladztwa()

    End Sub

End Module
