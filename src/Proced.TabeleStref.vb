' Picks the value left in sc, a text offset, from fixed-length records in STREFYPL.TXT (when mpol
' is "p") or STREFY.TXT, for the group of records named by tetka. Letter codes and the dane form's
' settings are settled first, without touching the files. For numeric codes the records of the
' group are decoded one by one and the last one whose dataok1 does not exceed y is kept. The
' previous record is saved in the *z variables and used both as a fallback and as a source of
' missing rules. Its two switch rules are then compared with m, d, g and f to choose between
' o1/d1, ROS/MOS and the previous record's values, asking the user at ambiguous moments.
' Module-level values such as tetka, zmiana, scold, okstref, mtab1, dtab1, zcz, g and f may be
' changed along the way.
Partial Module Proced

    ''' <summary>
    ''' Takes no arguments and all input comes from module-level values. The result is left in sc,
    ''' so callers read sc after the call; the exits on zmiana or tetka "0" leave every value as it
    ''' was.
    ''' </summary>
    Sub TabeleStref()
        'tabele stref
        Dim plik As Byte
        ' Any runtime error from here on jumps to error_label, which shows a message and ends the
        ' sub.
        On Error GoTo error_label

        If zmiana = "0" Then Exit Sub
        If tetka = "0" Then Exit Sub
        ' Letter codes are handled before any file access: "s" copies scdek and "n" forces "0".
        ' "t" and "m" set sc first and continue at C only when y is at least 1884, and for "m"
        ' only when scdek is not "m"; in that case sc is also recorded in scold.
        If tetka = "s" Then
            sc = scdek
            Exit Sub
        End If
        If tetka = "t" Then
            sc = sct15
            If y < 1884 Then Exit Sub
            scold = sc
            GoTo C
        End If
        If tetka = "m" Then
            sc = "m"
            If y < 1884 Or scdek = "m" Then Exit Sub
            scold = sc
            GoTo C
        End If
        If tetka = "n" Then
            sc = "0"
            Exit Sub
        End If
        ' When ojciec is "dane", the form's GMT box wins over its text field; both branches set
        ' zmiana to "n" and exit without reading a file.
        If ojciec = "dane" Then
            If My.Forms.frmDane.chkGMT.Checked = True Then
                sc = "0"
                tetka = "n"
                zmiana = "n"
                Exit Sub
            ElseIf My.Forms.frmDane.txtStrefa.Text = "m" And y < 1884 Then
                sc = "m"
                tetka = "m"
                zmiana = "n"
                Exit Sub
            End If
        End If
C:
        Dim DzienStref1z, DzienStref2z As String
        Dim GodzinaStref1, GodzinaStref1z, GodzinaStref2, GodzinaStref2z As String
        Dim n As Integer
        Dim x As Short
        Dim i, iter As Integer
        Dim rD As Short
        Dim nazwa, MiesiacStref1z, MiesiacStref2z As String
        Dim minutaStref1, minutaStref1z, minutaStref2, minutaStref2z As String
        Dim JednoznaczGodz As Integer
        Dim dataok1, dataok1z As String
        Dim strefaNazwa, o1, d1, d1z As String
        Dim o1z As String
        Dim ROS, MOS, MOSz As String
        Dim ROSz As String
        Dim podawanaGodzina, godzinaObliczonaStrefy As Double
        ' Clearing these makes tests such as ROSz = Nothing or d1z <> Nothing mean that no earlier
        ' record was seen. They sit before label S, so a redirect through GoTo S keeps the
        ' previous group's saved *z values.
        d1z = Nothing
        MOSz = Nothing
        o1 = Nothing
        d1 = Nothing
        ROS = Nothing
        MOS = Nothing
        MiesiacStref1 = Nothing
        GodzinaStref1 = Nothing
        minutaStref1 = Nothing
        MiesiacStref2 = Nothing
        GodzinaStref2 = Nothing
        minutaStref2 = Nothing
        MiesiacStref1z = Nothing
        GodzinaStref1z = Nothing
        minutaStref1z = Nothing
        MiesiacStref2z = Nothing
        GodzinaStref2z = Nothing
        minutaStref2z = Nothing
        ' okstref tracks the scan: 0 means no matching record yet and 1 means a matching record is
        ' in force. 2 means y lies before the group's first record, and the value is reused below
        ' for the second day rule. 3 means sc was already taken from the previous record.
        okstref = 0
        ' Val of a letter code is 0, so only numeric codes skip this rewrite. With mpol "p" and y
        ' above 1942, "t" and "m" arriving from C become "5" and are looked up in the file.
        ' Otherwise every code except "t" collapses to "0", which for "m" leads to the prompt
        ' below.
        If Val(tetka) = 0 Then
            If mpol = "p" And y > 1942 Then
                tetka = "5"
            Else
                If tetka <> "t" Then tetka = "0"
            End If
        End If
        ' tetka2 is the name actually searched; a redirect replaces it while tetka stays
        ' unchanged. tetkaRok is the lowest y for which the file is consulted and is computed
        ' once, so a redirected group reuses the original threshold.
        Dim tetka2 As String = tetka
        Dim tetkaRok As Integer
        If mpol = "p" Then
            tetkaRok = tetkaPol(tetka2, 2)
        Else
            tetkaRok = tetkaZag(tetka2, 2)
        End If
' Re-entered through GoTo S only after the file was closed and plik reset to 0, so each pass takes
' a fresh FreeFile number.
S:          If plik > 0 Then
            FileClose(plik)
        Else
            plik = FreeFile()
        End If
        If Val(tetka) > 0 And y >= tetkaRok Then
            If mpol = "p" Then
                ' Records are 53 characters long in random mode, so rD is the record count; for
                ' example, a 5300-byte file gives 100. x is the first record number to read for
                ' tetka2.
                FileOpen(plik, Application.StartupPath & "\STREFYPL.TXT", OpenMode.Random, OpenAccess.Read, OpenShare.Shared, 53)
                rD = CShort(FileLen(Application.StartupPath & "\STREFYPL.TXT") / 53)
                x = tetkaPol(tetka2, 1)
            Else
                FileOpen(plik, Application.StartupPath & "\STREFY.TXT", OpenMode.Random, OpenAccess.Read, OpenShare.Shared, 53)
                rD = CShort(FileLen(Application.StartupPath & "\STREFY.TXT") / 53)
                x = tetkaZag(tetka2, 1)
            End If
        Else
            ' Without a file lookup, a numeric code with y below tetkaRok gives "m", and so does
            ' any code with y below 1884. Any other code except "t" or "n" prompts the user, and
            ' Yes rounds lm/15 to the nearest whole number: lm 22 gives Int(1.47 + 0.5) = 1, and
            ' lm 23 gives 2.
            If Val(tetka) = 0 Then
                If y >= 1884 Then
                    If tetka <> "t" And tetka <> "n" Then
                        JednoznaczGodz = MsgBox("Strefa czasowa jest nieokreślona." & vbNewLine & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Określanie strefy czasowej")
                        If JednoznaczGodz = MsgBoxResult.Yes Then
                            sc = Int(lm / 15 + 0.5).ToString()
                            sct15 = sc
                            tetka = "t"
                            zmiana = "0"
                        Else
                            sc = "0"
                            tetka = "n"
                        End If
                        Exit Sub
                    End If
                Else
                    sc = "m"
                    tetka = "m"
                    Exit Sub
                End If
            Else
                sc = "m"
                tetka = "m"
                Exit Sub
            End If
            ' Only "t" reaches this line, and it keeps the sc set before jumping to C.
            Exit Sub
        End If
        ' A start record of 0 means the group has no entries, and sc stays unchanged.
        If x = 0 Then
            FileClose(plik)
            Exit Sub
        Else
            ' bkod starts two below x and is raised before each record, so record n is always
            ' decoded with bkod = (n - 1) Mod 256; with x = 5, the first record uses 4.
            bkod = (x - 2) Mod 256
        End If
        For n = x To rD
            FileGet(plik, objS, n)
            Strefy = objS
            bkod = (bkod + 1) Mod 256
            nazwa = Nothing
            ' Each character code at column i is lowered by (i + bkod) Mod 11, so the shift
            ' depends on both column and record. With bkod 4, column 1 drops by 5 and column 7 by
            ' 0.
            For i = 1 To 4 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            strefaNazwa = Trim(nazwa)
            ' Until the first record named tetka2 appears, only the name is decoded and the record
            ' is skipped. Once okstref is 1, every later record is processed whatever its name.
            If Trim(tetka2) <> Trim(strefaNazwa) And okstref <> 1 Then Continue For
            nazwa = Nothing
            ' The remaining fields sit at fixed columns, each followed by one unused column:
            ' dataok1 at 6-9, MiesiacStref1/2 at 11-15 and 33-37, DzienStref1/2 at 17-18 and
            ' 39-40, GodzinaStref1/2 at 20-21 and 42-43, minutaStref1/2 at 23-24 and 45-46, o1 and
            ' ROS at 26-28 and 48-50, d1 and MOS at 30-31 and 52-53.
            For i = 6 To 9 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            dataok1 = Trim(nazwa)
            nazwa = Nothing
            For i = 11 To 15 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            MiesiacStref1 = Trim(nazwa)
            nazwa = Nothing
            For i = 17 To 18 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            DzienStref1 = Trim(nazwa)
            nazwa = Nothing
            For i = 20 To 21 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            GodzinaStref1 = Trim(nazwa)
            nazwa = Nothing
            For i = 23 To 24 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            minutaStref1 = Trim(nazwa)
            nazwa = Nothing
            For i = 26 To 28 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            o1 = Trim(nazwa)
            nazwa = Nothing
            For i = 30 To 31 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            d1 = Trim(nazwa)
            nazwa = Nothing
            For i = 33 To 37 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            MiesiacStref2 = Trim(nazwa)
            nazwa = Nothing
            For i = 39 To 40 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            DzienStref2 = Trim(nazwa)
            nazwa = Nothing
            For i = 42 To 43 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            GodzinaStref2 = Trim(nazwa)
            nazwa = Nothing
            For i = 45 To 46 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            minutaStref2 = Trim(nazwa)
            nazwa = Nothing
            For i = 48 To 50 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            ROS = Trim(nazwa)
            nazwa = Nothing
            For i = 52 To 53 Step 1
                iter = Asc(Mid(Strefy.strefa, i, 1))
                iter -= ((i + bkod) Mod 11)
                nazwa &= Chr(iter)
            Next i
            MOS = Trim(nazwa)
            nazwa = Nothing
            If Trim(tetka2) = Trim(strefaNazwa) Or okstref = 1 Then
                ' The first matching record decides the outcome. If y is below its dataok1, no
                ' record applies and the scan stops with okstref 2; otherwise the scan continues
                ' with okstref 1.
                If okstref = 0 Then
                    If y < Val(dataok1) Then
                        okstref = 2
                        Exit For
                    Else
                        okstref = 1
                    End If
                End If
                ' A record whose dataok1 equals y is used as it stands, without first being saved
                ' into the *z variables.
                If y = Val(dataok1) Then Exit For
                ' And binds tighter than Or here. The scan stops at the first record whose dataok1
                ' is above y, or at a record with a different non-blank name, which ends the
                ' group; a blank name counts as a continuation.
                If y < Val(dataok1) Or Trim(tetka2) <> Trim(strefaNazwa) And Trim(strefaNazwa) <> Nothing Then
                    ' When the previous record has positive values in both DzienStref1z and
                    ' DzienStref2z, sc is taken straight from it, preferring ROSz over o1z.
                    ' okstref 3 then bypasses all rule logic after the loop.
                    If Val(DzienStref1z) > 0 And Val(DzienStref2z) > 0 Then
                        If ROSz = Nothing Then
                            sc = Trim(o1z)
                            If d1z <> Nothing Then
                                godzinaObliczonaStrefy = Val(d1z) / 60
                                godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                                ' The minute part becomes hundredths, which select a two-character
                                ' slice of ng placed after a dot. For example, d1z "30" gives 0.5,
                                ' then 50, so characters 101-102 are used; "20" gives Int(33.83) =
                                ' 33 and characters 67-68.
                                sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                            End If
                        Else
                            sc = Trim(ROSz)
                            If MOSz <> Nothing Then
                                godzinaObliczonaStrefy = Val(MOSz) / 60
                                godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                                sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                            End If
                        End If
                        okstref = 3
                        Exit For
                    Else
                        ' Otherwise the previous record becomes the current one, so the logic
                        ' after the loop works on the last record whose dataok1 was not above y.
                        dataok1 = dataok1z
                        MiesiacStref1 = MiesiacStref1z
                        DzienStref1 = DzienStref1z
                        GodzinaStref1 = GodzinaStref1z
                        minutaStref1 = minutaStref1z
                        o1 = o1z
                        d1 = d1z
                        MiesiacStref2 = MiesiacStref2z
                        DzienStref2 = DzienStref2z
                        GodzinaStref2 = GodzinaStref2z
                        minutaStref2 = minutaStref2z
                        ROS = ROSz
                        MOS = MOSz
                        Exit For
                    End If
                Else
                    ' A record with no DzienStref1 inherits the whole first rule from the previous
                    ' record, provided that record's day starts with p, s or n. The second rule is
                    ' inherited the same way, and the result is then saved as the new previous
                    ' record.
                    If DzienStref1 = Nothing And (Left(DzienStref1z, 1) = "p" Or Left(DzienStref1z, 1) = "s" Or Left(DzienStref1z, 1) = "n") Then
                        MiesiacStref1 = MiesiacStref1z
                        DzienStref1 = DzienStref1z
                        GodzinaStref1 = GodzinaStref1z
                        minutaStref1 = minutaStref1z
                        o1 = o1z
                        d1 = d1z
                    End If
                    If DzienStref2 = Nothing And (Left(DzienStref2z, 1) = "p" Or Left(DzienStref2z, 1) = "s" Or Left(DzienStref2z, 1) = "n") Then
                        MiesiacStref2 = MiesiacStref2z
                        DzienStref2 = DzienStref2z
                        GodzinaStref2 = GodzinaStref2z
                        minutaStref2 = minutaStref2z
                        ROS = ROSz
                        MOS = MOSz
                    End If
                    dataok1z = dataok1
                    MiesiacStref1z = MiesiacStref1
                    DzienStref1z = DzienStref1
                    GodzinaStref1z = GodzinaStref1
                    minutaStref1z = minutaStref1
                    o1z = o1
                    d1z = d1
                    MiesiacStref2z = MiesiacStref2
                    DzienStref2z = DzienStref2
                    GodzinaStref2z = GodzinaStref2
                    minutaStref2z = minutaStref2
                    ROSz = ROS
                    MOSz = MOS
                End If
            End If
        Next n
        ' After closing, plik is reset to 0, which the block at S relies on to take a new channel.
        FileClose(plik)
        plik = Nothing
        ' A MiesiacStref1 starting with "t" redirects the lookup: the rest of the string becomes
        ' the group name, and the scan restarts at S with okstref back at 0. This does not happen
        ' once sc was set with okstref 3.
        If Left(MiesiacStref1, 1) = "t" And okstref < 3 Then
            tetka2 = Mid(MiesiacStref1, 2, Len(MiesiacStref1) - 1)
            okstref = 0
            GoTo S
        End If
        ' The inheritance step is repeated for a record the loop never saved, such as the one kept
        ' by the exit on y equal to dataok1.
        If okstref = 1 Then
            If DzienStref1 = Nothing And (Left(DzienStref1z, 1) = "p" Or Left(DzienStref1z, 1) = "s" Or Left(DzienStref1z, 1) = "n") Then
                MiesiacStref1 = MiesiacStref1z
                DzienStref1 = DzienStref1z
                GodzinaStref1 = GodzinaStref1z
                minutaStref1 = minutaStref1z
                o1 = o1z
                d1 = d1z
            End If
            If DzienStref2 = Nothing And (Left(DzienStref2z, 1) = "p" Or Left(DzienStref2z, 1) = "s" Or Left(DzienStref2z, 1) = "n") Then
                MiesiacStref2 = MiesiacStref2z
                DzienStref2 = DzienStref2z
                GodzinaStref2 = GodzinaStref2z
                minutaStref2 = minutaStref2z
                ROS = ROSz
                MOS = MOSz
            End If

            ' ZnajdźDzień is called only for a day field starting with p, s or n, and only for the
            ' rule whose month value matches m. For the second rule, okstref is set to 2 first;
            ' that change does not leave this block, since the If has already been entered.
            If m = Val(MiesiacStref1) And (Left(DzienStref1, 1) = "p" Or Left(DzienStref1, 1) = "s" Or Left(DzienStref1, 1) = "n") Then
                ZnajdźDzień()
            ElseIf m = Val(MiesiacStref2) And (Left(DzienStref2, 1) = "p" Or Left(DzienStref2, 1) = "s" Or Left(DzienStref2, 1) = "n") Then
                okstref = 2
                ZnajdźDzień()
            End If
            ' mtab1 and mtab2 are always stored, but dtab1 is stored only while okstref is still
            ' 1, and dtab2 only when it was switched to 2.
            mtab1 = Val(MiesiacStref1)
            If okstref = 1 Then
                dtab1 = Val(DzienStref1)
            End If
            mtab2 = Val(MiesiacStref2)
            If okstref = 2 Then
                dtab2 = Val(DzienStref2)
            End If

            ' With only the second rule, m, d, g and f are compared field by field with its month,
            ' day, hour and minute. Strictly earlier moments keep the previous record's value;
            ' from that moment on, ROS/MOS applies.
            If MiesiacStref1 = Nothing And MiesiacStref2 <> Nothing Then
                If m < Val(MiesiacStref2) Or (m = Val(MiesiacStref2) And d < Val(DzienStref2)) _
                Or (m = Val(MiesiacStref2) And d = Val(DzienStref2) And g < Val(GodzinaStref2)) _
                Or (m = Val(MiesiacStref2) And d = Val(DzienStref2) And g = Val(GodzinaStref2) And f < Val(minutaStref2)) Then

                    ' The fallback order is the previous record's ROSz/MOSz, then its o1z/d1z;
                    ' with neither, "m" is put in both sc and tetka.
                    If ROSz <> Nothing Then
                        sc = Trim(ROSz)
                        If MOSz <> Nothing Then
                            godzinaObliczonaStrefy = Val(MOSz) / 60
                            godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                            sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                        End If
                    ElseIf Trim(o1z) <> Nothing Then
                        sc = Trim(o1z)
                        If d1z <> Nothing Then
                            godzinaObliczonaStrefy = Val(d1z) / 60
                            godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                            sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                        End If
                    Else
                        sc = "m"
                        tetka = "m"
                    End If
                    Exit Sub
                Else
                    sc = Trim(ROS)
                    If MOS <> Nothing Then
                        godzinaObliczonaStrefy = Val(MOS) / 60
                        godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                        sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                    End If
                End If
            Else
                ' The same comparison against the first rule applies: before it, the previous
                ' record's value is used, with the same fallback order.
                If m < Val(MiesiacStref1) Or (m = Val(MiesiacStref1) And d < Val(DzienStref1)) _
                Or (m = Val(MiesiacStref1) And d = Val(DzienStref1) And g < Val(GodzinaStref1)) _
                Or (m = Val(MiesiacStref1) And d = Val(DzienStref1) And g = Val(GodzinaStref1) And f < Val(minutaStref1)) _
                Then
                    If ROSz <> Nothing Then
                        sc = Trim(ROSz)
                        If MOSz <> Nothing Then
                            godzinaObliczonaStrefy = Val(MOSz) / 60
                            godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                            sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                        End If
                    ElseIf Trim(o1z) <> Nothing Then
                        sc = Trim(o1z)
                        If d1z <> Nothing Then
                            godzinaObliczonaStrefy = Val(d1z) / 60
                            godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                            sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                        End If
                    Else
                        If Trim(o1z) = Nothing Then
                            sc = "m"
                            tetka = "m"
                        Else
                            sc = "m"
                            tetka = "m"
                        End If
                    End If
                    Exit Sub
                ElseIf (m = Val(MiesiacStref1) And d = Val(DzienStref1) And g = Val(GodzinaStref1)) Or (m = Val(MiesiacStref1) And d = Val(DzienStref1) + 1 And g = 0 And Val(GodzinaStref1) = 24) Or (m = Val(MiesiacStref1) + 1 And d = 1 And g = 0 And (Val(DzienStref1) = 30 And (Val(MiesiacStref1) = 4 Or Val(MiesiacStref1) = 9) Or Val(DzienStref1) = 31 And (Val(MiesiacStref1) = 3 Or Val(MiesiacStref1) = 5 Or Val(MiesiacStref1) = 8)) And g = 0 And Val(GodzinaStref1) = 24) Then
                    'Lub przejście na czas letni lub zimowy (zmiana t,h,u,z,n na godzin data i strefa czasowa)
                    If zmiana = "t" Or zmiana = "h" Or zmiana = "u" Then
                        ' This branch covers the hour in which the first rule switches: the same
                        ' m, d and g, or g 0 of the next day when GodzinaStref1 is 24. It also
                        ' covers the roll-over to day 1 after day 30 of month 4 or 9, or day 31 of
                        ' month 3, 5 or 8; for example, rule 3/31 hour 24 matches m 4, d 1, g 0.
                        ' For t, h and u, the new value o1 + d1/60 is used unless znakczas is
                        ' "dół". Str always writes a dot, so o1 2 and d1 30 give "2.5".
                        If znakczas <> "dół" Then
                            sc = Trim(Str(Val(o1) + Val(d1) / 60))
                        Else
                            sc = Trim(Str(Val(ROSz) + Val(MOSz) / 60))
                        End If

                    ElseIf zmiana = "z" Then
                        ' zmiana "z" takes the value after the switch and records it with zcz = 1.
                        sc = Trim(Str(Val(o1) + Val(d1) / 60))
                        zcz = 1

                    ElseIf zmiana = "n" Then
                        ' For "n", the user picks which side applies. podawanaGodzina is the
                        ' chosen offset minus the other one, and it is then added to g and f.
                        JednoznaczGodz = MsgBox("Podana godzina jest nieprawidłowa !" & vbNewLine & "Zmiana godziny i strefy czasowej." & vbNewLine & "Strefa czasowa po zmianie na czas letni ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "     Przesunięcie zegarków do przodu")
                        If JednoznaczGodz = MsgBoxResult.Yes Then
                            sc = Trim(Str(Val(o1) + Val(d1) / 60))
                            podawanaGodzina = Val(o1) + Val(d1) / 60 - Val(ROSz) - Val(MOSz) / 60
                        Else
                            sc = Trim(Str(Val(ROSz) + Val(MOSz) / 60))
                            podawanaGodzina = Val(ROSz) + Val(MOSz) / 60 - Val(o1) - Val(d1) / 60
                        End If
                        ' A whole difference of 1 adds 1 to g. A difference of -0.5 adds Int(-0.5)
                        ' = -1 to g and Int(30 + 0.5) = 30 to f, a net 30 minutes back. With a
                        ' whole difference and the answer No, f values 0 and 59 are swapped.
                        If podawanaGodzina = Int(podawanaGodzina) Then
                            g = g + podawanaGodzina
                            If JednoznaczGodz = MsgBoxResult.No Then
                                If f = 0 Then
                                    f = 59
                                ElseIf f = 59 Then
                                    f = 0
                                End If
                            End If
                        Else
                            g = g + Int(podawanaGodzina)
                            f = f + Int(60 * (podawanaGodzina - Int(podawanaGodzina)) + 0.5)
                            badf()
                        End If
                        ' badf runs only after a minute change, while badg and badd always run, in
                        ' that order; zmiana then becomes "k", a value none of the branches in
                        ' this sub test for.
                        badg()
                        badd()
                        zmiana = "k"
                        Exit Sub
                    End If
                ElseIf MiesiacStref2 = Nothing Then
                    ' With no second rule, o1/d1 applies from the first rule onward.
                    sc = Trim(o1)
                    If d1 <> Nothing Then
                        godzinaObliczonaStrefy = Val(d1) / 60
                        godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                        sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                    End If
                ElseIf m > Val(MiesiacStref2) Or m = Val(MiesiacStref2) And d > Val(DzienStref2) _
                Or m = Val(MiesiacStref2) And d = Val(DzienStref2) And (g > Val(GodzinaStref2) Or g = Val(GodzinaStref2) And f > Val(minutaStref2)) Then
                    ' ROS/MOS applies only strictly after the second rule's minute; the exact
                    ' minute is handled below.
                    sc = Trim(ROS)
                    If MOS <> Nothing Then
                        godzinaObliczonaStrefy = Val(MOS) / 60
                        godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                        sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                    End If
                ElseIf m = Val(MiesiacStref2) And d = Val(DzienStref2) And g = Val(GodzinaStref2) - 1 And f = Val(minutaStref2) _
                Or m = Val(MiesiacStref2) And d = Val(DzienStref2) - 1 And Val(GodzinaStref2) = 0 And g = 23 And f = Val(minutaStref2) _
                Or ((m = 7 Or m = 8 Or m = 10) And d = 31 Or m = 9 And d = 30) And m = Val(MiesiacStref2) - 1 And Val(DzienStref2) = 1 And Val(GodzinaStref2) = 0 And g = 23 And f = Val(minutaStref2) Then
                    ' This branch covers exactly one hour before the second rule, at its minute.
                    ' That includes g 23 of the previous day when GodzinaStref2 is 0, and the last
                    ' day of month 7, 8, 9 or 10 before a rule on day 1. For t, h, z and u, sc is
                    ' kept; other values fall through to the end with sc unchanged.
                    If zmiana = "t" Or zmiana = "h" Or zmiana = "z" Or zmiana = "u" Then
                        Exit Sub
                    End If
                Else
                    ' Any other minute of that hour is treated as ambiguous: t, h, z and u keep
                    ' sc, and "n" asks which side applies and resets zmiana to "0".
                    If m = Val(MiesiacStref2) And d = Val(DzienStref2) And g = Val(GodzinaStref2) - 1 _
                    Or m = Val(MiesiacStref2) And d = Val(DzienStref2) - 1 And Val(GodzinaStref2) = 0 And g = 23 _
                    Or ((m = 7 Or m = 8 Or m = 10) And d = 31 Or m = 9 And d = 30) And m = Val(MiesiacStref2) - 1 And Val(DzienStref2) = 1 And Val(GodzinaStref2) = 0 And g = 23 Then
                        If zmiana = "t" Or zmiana = "h" Or zmiana = "z" Or zmiana = "u" Then
                            Exit Sub
                        End If
                        If zmiana = "n" Then
                            JednoznaczGodz = MsgBox("Czas jest niejednoznaczny !" & vbNewLine & "Strefa czasowa po zmianie na czas zimowy ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Przesunięcie zegarków do tyłu")
                            If JednoznaczGodz = MsgBoxResult.Yes Then
                                sc = Trim(Str(Val(ROS) + Val(MOS) / 60))
                            Else
                                sc = Trim(Str(Val(o1) + Val(d1) / 60))
                            End If
                            zmiana = "0"
                        End If
                        Exit Sub
                    End If
                    ' At the exact switch minute, ROS/MOS is taken for t, h or u when znakczas is
                    ' not "dół", or for z, which also sets zcz to -1. In every other case the sub
                    ' exits with sc unchanged.
                    If m = Val(MiesiacStref2) And d = Val(DzienStref2) And g = Val(GodzinaStref2) And f = Val(minutaStref2) Then
                        If (zmiana = "t" Or zmiana = "h" Or zmiana = "u") And znakczas <> "dół" Or zmiana = "z" Then
                            sc = Trim(Str(Val(ROS) + Val(MOS) / 60))
                            If zmiana = "z" Then
                                zcz = -1
                            End If
                        End If
                        Exit Sub
                    End If
                    ' Between the two rules, o1/d1 applies.
                    sc = Trim(o1)
                    If d1 <> Nothing Then
                        godzinaObliczonaStrefy = Val(d1) / 60
                        godzinaObliczonaStrefy = Int(100 * godzinaObliczonaStrefy + 0.5)
                        sc = sc & "." & Mid(ng, CByte(2 * godzinaObliczonaStrefy + 1), 2)
                    End If
                End If
            End If

        ElseIf okstref = 2 Or sc = Nothing Then
            If y >= 1884 Then
                If Val(tetka) > 0 Then Exit Sub
                JednoznaczGodz = MsgBox("Strefa czasowa jest nieokreślona." & vbNewLine & "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Określanie strefy czasowej")
                If JednoznaczGodz = MsgBoxResult.Yes Then
                    sc = Int(lm / 15 + 0.5).ToString()
                    sct15 = sc
                    tetka = "t"
                    zmiana = "0"
                Else
                    sc = "0"
                    tetka = "n"
                End If
            Else
                sc = "m"
                tetka = "m"
                Exit Sub
            End If
        ElseIf sc <> "m" And scold = "m" Or sc <> "t" And scold = "t" Then
            scold = sc
        End If
        Exit Sub
error_label:
        ' ErrorToString describes the last error, and the sub ends after the message with sc in
        ' whatever state it had reached.
        MsgBox("Błąd indeksu tabeli stref" & vbNewLine & ErrorToString())
    End Sub

End Module
