' Loads one stored chart record into shared module state, formats positions for display, and pulls
' one described section out of a list file whose text is stored shifted. wykreslbiezacy reads
' record sbf from file BiezNum into Biezacy, then fills the shared arrays s, w, ka and x, the
' coordinates and the three caption strings osoba1 to osoba3. wyliczpozy turns the value in x0
' into a fixed-width text in plan(i), and reads the flags in ka that wykreslbiezacy set.
' wyszukajOpis searches spisnum for a header line that decodes to naglowek, falls back to spisRPT
' when the header is absent, and appends the decoded lines that follow to linia1.
Partial Module Proced

    Public Sub wykreslbiezacy()
        ObecnyRecord = sbf
        FileGet(BiezNum, objB, ObecnyRecord)
        Biezacy = objB
        y = Biezacy.rok
        m = Biezacy.miesiac
        d = Biezacy.dzien
        g = Biezacy.godzina
        f = Biezacy.minuty
        skd = Biezacy.sekundy
        mt = Trim(Biezacy.miasto)
        l1m = Biezacy.stopnieDlug
        l2m = Biezacy.minutyDlug
        dg = Biezacy.dlugGeog
        b1m = Biezacy.stopnieSzer
        b2m = Biezacy.minutySzer
        sg = Biezacy.szerGeog
        ' Degrees plus minutes give decimal degrees, negated for west, so 21°30' W gives -21.5;
        ' latitude below is negated for south in the same way.
        lm = l1m + l2m / 60.0#
        If dg = "W" Then lm = -lm
        bm = b1m + b2m / 60.0#
        If sg = "S" Then bm = -bm
        sc = Trim(Biezacy.strefa)
        sd = Trim(Biezacy.sysdom)
        ' bezdom ends as exactly one of t, a, m or n; any house system text other than the three
        ' listed gives n.
        If sd = "Bez domów" Then bezdom = "t"
        If sd = "Równe od Asc" Then bezdom = "a"
        If sd = "Równe od MC" Then bezdom = "m"
        If (sd <> "Bez domów") And (sd <> "Równe od Asc") And (sd <> "Równe od MC") Then bezdom = "n"

        unic = Biezacy.uni
        ' Val reads only a period as the decimal separator, so a stored comma is replaced first or
        ' the fraction would be lost.
        s(1) = Val(Biezacy.planeta0.Replace(",", "."))
        s(2) = Val(Biezacy.planeta1.Replace(",", "."))
        s(3) = Val(Biezacy.planeta2.Replace(",", "."))
        s(4) = Val(Biezacy.planeta3.Replace(",", "."))
        s(5) = Val(Biezacy.planeta4.Replace(",", "."))
        s(6) = Val(Biezacy.planeta5.Replace(",", "."))
        s(7) = Val(Biezacy.planeta6.Replace(",", "."))
        s(8) = Val(Biezacy.planeta7.Replace(",", "."))
        s(9) = Val(Biezacy.planeta8.Replace(",", "."))
        s(10) = Val(Biezacy.planeta9.Replace(",", "."))
        s(11) = Val(Biezacy.planeta10.Replace(",", "."))
        s(12) = Val(Biezacy.planeta11.Replace(",", "."))
        s(13) = Val(Biezacy.planeta12.Replace(",", "."))
        s(14) = Val(Biezacy.planeta13.Replace(",", "."))
        s(15) = Val(Biezacy.planeta14.Replace(",", "."))
        s(16) = Val(Biezacy.planeta15.Replace(",", "."))
        s(17) = Val(Biezacy.planeta16.Replace(",", "."))
        s(18) = Val(Biezacy.planeta17.Replace(",", "."))
        ' The value read into s(18) is discarded and replaced by s(15) plus 180 brought back into
        ' [0,360); for s(15)=200 this gives 380 - 360*1 = 20. w(18) is derived the same way.
        s(18) = s(15) + 180.0# - 360.0# * Int((s(15) + 180.0#) / 360.0#)
        w(1) = Val(Biezacy.wczoraj0.Replace(",", "."))
        w(2) = Val(Biezacy.wczoraj1.Replace(",", "."))
        w(3) = Val(Biezacy.wczoraj2.Replace(",", "."))
        w(4) = Val(Biezacy.wczoraj3.Replace(",", "."))
        w(5) = Val(Biezacy.wczoraj4.Replace(",", "."))
        w(6) = Val(Biezacy.wczoraj5.Replace(",", "."))
        w(7) = Val(Biezacy.wczoraj6.Replace(",", "."))
        w(8) = Val(Biezacy.wczoraj7.Replace(",", "."))
        w(9) = Val(Biezacy.wczoraj8.Replace(",", "."))
        w(10) = Val(Biezacy.wczoraj9.Replace(",", "."))
        w(11) = Val(Biezacy.wczoraj10.Replace(",", "."))
        w(12) = Val(Biezacy.wczoraj11.Replace(",", "."))
        w(13) = Val(Biezacy.wczoraj12.Replace(",", "."))
        w(14) = Val(Biezacy.wczoraj13.Replace(",", "."))
        w(15) = Val(Biezacy.wczoraj14.Replace(",", "."))
        w(16) = Val(Biezacy.wczoraj15.Replace(",", "."))
        w(17) = Val(Biezacy.wczoraj16.Replace(",", "."))
        w(18) = Val(Biezacy.wczoraj17.Replace(",", "."))
        w(18) = w(15) + 180.0# - 360.0# * Int((w(15) + 180.0#) / 360.0#)
        ' Only indices 3 to 17 receive a flag; wyliczpozy reads ka(i) for i from 3 to 12 and for
        ' 17.
        ka(3) = Biezacy.retrogradacja0
        ka(4) = Biezacy.retrogradacja1
        ka(5) = Biezacy.retrogradacja2
        ka(6) = Biezacy.retrogradacja3
        ka(7) = Biezacy.retrogradacja4
        ka(8) = Biezacy.retrogradacja5
        ka(9) = Biezacy.retrogradacja6
        ka(10) = Biezacy.retrogradacja7
        ka(11) = Biezacy.retrogradacja8
        ka(12) = Biezacy.retrogradacja9
        ka(13) = Biezacy.retrogradacja10
        ka(14) = Biezacy.retrogradacja11
        ka(15) = Biezacy.retrogradacja12
        ka(16) = Biezacy.retrogradacja13
        ka(17) = Biezacy.retrogradacja14
        x(1) = Val(Biezacy.dom0.Replace(",", "."))
        x(2) = Val(Biezacy.dom1.Replace(",", "."))
        x(3) = Val(Biezacy.dom2.Replace(",", "."))
        x(4) = Val(Biezacy.dom3.Replace(",", "."))
        x(5) = Val(Biezacy.dom4.Replace(",", "."))
        x(6) = Val(Biezacy.dom5.Replace(",", "."))
        x(7) = Val(Biezacy.dom6.Replace(",", "."))
        x(8) = Val(Biezacy.dom7.Replace(",", "."))
        x(9) = Val(Biezacy.dom8.Replace(",", "."))
        x(10) = Val(Biezacy.dom9.Replace(",", "."))
        x(11) = Val(Biezacy.dom10.Replace(",", "."))
        x(12) = Val(Biezacy.dom11.Replace(",", "."))
        ' A Projekt record takes ip and ir instead, so jd and ekl keep whatever values they held
        ' before.
        If Trim(Biezacy.nieradix) = "Projekt" Then
            ir = Biezacy.osobaB1
            ip = Biezacy.osobaB2
        Else
            jd = Val(Biezacy.datajulianska.Replace(",", "."))
            ekl = Val(Biezacy.nachylenieEkl.Replace(",", "."))
        End If
        dataplik = Trim(Biezacy.dataplik)
        If Trim(Biezacy.nieradix) = "Radix" Then
            osoba1 = Trim(frmDane.txtImie.Text) & " " & Trim(frmDane.txtNazwisko.Text)
            datajul()
            ' t0 is the time in Julian centuries since JD 2451545.0, which is the variable of the
            ' mean sidereal time polynomial on the next line.
            t0 = (jd - 2451545.0#) / 36525.0#
            gdwa()
            uni()
            nutacja()
            epsylon()
            ' lc is Greenwich mean sidereal time in degrees; the next step adds dksi times
            ' cos(eps), divided by 3600 to turn arcseconds into degrees, and the result is wrapped
            ' to [0,360).
            lc = 100.46061837 + 36000.770053608 * t0 + 0.000387933 * t0 ^ 2.0# - t0 ^ 3.0# / 38710000.0#
            lc = lc + dksi * Math.Cos(eps) / 3600.0#
            lc = lc - 360.0# * Int(lc / 360.0#)
            ' Adding east longitude and 15 degrees per hour of g2 moves the angle to the local
            ' place, and it is wrapped again; the result is saved in lcrad, and jd and ekl in
            ' jdrad and erad.
            lc = lc + lm + 15.0# * g2
            lc = lc - 360.0# * Int(lc / 360.0#)
            lcrad = lc
            jdd = jd
            jdrad = jd
            erad = ekl
        Else
            jd = Val(Biezacy.datajulianska.Replace(",", "."))
            ekl = Val(Biezacy.nachylenieEkl.Replace(",", "."))
            osoba1 = Trim(frmDane.txtImie.Text)
        End If
        ' osoba2 is filled by the first case that matches: a contact joins both names with a dash,
        ' a record with no dataplik and some name uses that name, a filled form surname is used
        ' for ordinary charts, and anything else falls back to the record's date, or empty when
        ' day or month is 0.
        If Trim(Biezacy.nieradix) = "Kontakt" Then
            osoba2 = Trim(Biezacy.imie) & " - " & Trim(Biezacy.nazwisko)
        ElseIf dataplik = "" And Not Trim(Biezacy.imie) & Trim(Biezacy.nazwisko) = "" And Not Trim(Biezacy.nieradix) = "Radix" Then
            osoba2 = Trim(Biezacy.imie) & " " & Trim(Biezacy.nazwisko)
        ElseIf Not Trim(frmDane.txtNazwisko.Text) = "" And Not Trim(Biezacy.nieradix) = "Radix" And Not Left(Trim(Biezacy.nieradix), 9) = "Zaćmienie" And Not Left(Trim(Biezacy.nieradix), 4) = "Faza" And Not Right(Trim(Biezacy.nieradix), 10) = "planetarny" Then
            osoba2 = Trim(frmDane.txtNazwisko.Text)
        Else
            y = Biezacy.rok
            m = Biezacy.miesiac
            d = Biezacy.dzien
            g = Biezacy.godzina
            f = Biezacy.minuty
            skd = Biezacy.sekundy
            If d = 0 Or m = 0 Then
                osoba2 = ""
            Else
                datybiez()
                osoba2 = databiez
            End If
        End If
        ' And binds tighter than Or, so the empty Data or Czas check applies only to Projekt; the
        ' other listed types always take the city.
        If Trim(Biezacy.nieradix) = "Kontakt" Or Trim(Biezacy.nieradix) = "Radix" Or Left(Trim(Biezacy.nieradix), 9) = "Zaćmienie" Or Left(Trim(Biezacy.nieradix), 4) = "Faza" Or Right(Trim(Biezacy.nieradix), 10) = "planetarny" Or Trim(Biezacy.nieradix) = "Projekt" And (frmDane.Data.Text = "" Or frmDane.Czas.Text = "") Then
            osoba3 = Trim(Biezacy.miasto)
        Else
            y = Biezacy.rok
            m = Biezacy.miesiac
            d = Biezacy.dzien
            g = Biezacy.godzina
            f = Biezacy.minuty
            skd = Biezacy.sekundy
            datybiez()
            ' When osoba2 already shows the date, the city is used so the date is not repeated.
            If osoba2 = databiez Then
                osoba3 = Trim(Biezacy.miasto)
            Else
                If d = 0 Or m = 0 Then
                    osoba3 = ""
                Else
                    osoba3 = databiez
                End If
            End If
        End If
        osoba1 = Trim(osoba1)
        osoba2 = Trim(osoba2)
        osoba3 = Trim(osoba3)
        spis = spisbiez
        odkryj = ""
    End Sub

    Public Sub wyliczpozy(ByVal i As Short)
        ' A value of 1000 or more marks a position with nothing to show, and plan(i) is then
        ' blanked to a width of 7 or 6 characters.
        If x0 < 1000.0# Then
            x0 = x0 - 360.0# * Int(x0 / 360.0#)
            ' The fraction is rounded to two digits, which are hundredths of a degree rather than
            ' arcminutes: 123.456 gives 123 and 46, that is "123.46". A fraction of .996 rounds to
            ' 100, so the degree goes up by one, and 360 wraps to 0.
            Dim minuty As Double = x0 - Int(x0)
            x0 = Int(x0)
            minuty = Int(100.0# * minuty + 0.5#)
            If minuty = 100.0# Then
                minuty = 0.0#
                x0 = x0 + 1
                If x0 = 360.0# Then
                    x0 = 0.0#
                End If
            End If
            wyraz = Right(Str(x0), 3) & "."
            If minuty < 10.0# Then
                wyraz = wyraz & "0" & Right(Str(minuty), 1)
            Else
                wyraz = wyraz & Right(Str(minuty), 2)
            End If
            ' When lw is x, plan(i) is left unchanged.
            If lw <> "x" Then
                If Len(wyraz) < 6 Then
                    For b As Byte = 1 To 6 - Len(wyraz)
                        wyraz = "0" & wyraz 'dodatkowe zera
                    Next b
                End If

                ' Read as (i>2 And i<13) Or i=17. A flag of 1 appends R, a flag of 2 appends S.
                If i > 2 And i < 13 Or i = 17 Then
                    If ka(i) = 1 Then
                        plan(i) = wyraz & "R"
                    ElseIf ka(i) = 2 Then
                        plan(i) = wyraz & "S"
                    Else
                        plan(i) = wyraz
                    End If
                Else
                    plan(i) = wyraz
                End If
            End If
        Else
            If lw <> "x" Then
                If i < 13 Or i = 15 Then
                    plan(i) = "       "
                Else
                    plan(i) = "      "
                End If
            End If
        End If
    End Sub

    Public Sub wyszukajOpis()
        Dim a As Integer
        Dim b As Integer
        Dim c As Integer
        Dim d As Integer
        Dim e As String
        Dim g As String = Nothing

        ' Unless nazwisko is one fixed name, a runtime error skips to the next statement instead
        ' of stopping the search.
        If Trim(nazwisko) <> "Tomasz Przykladowy" Then
            On Error Resume Next
        End If

        frmEdytor.optKobieta.Visible = True
        frmEdytor.optMezczyzna.Visible = True
        ' pisz is 0 while the header is sought in spisnum, 2 while it is sought in spisRPT, and 1
        ' once it has been found.
        pisz = 0
        Do
            Dim f As Integer
            linia = ""
            e = LineInput(spisnum)
            If e = "" Then
            ElseIf Not pisz = 1 Then
                a = Asc(e)
                ' A first character with code 36 to 40 gets a line feed in front, so a becomes 10
                ' and the line is handled as a control line.
                If a > 35 And a < 41 Then
                    e = vbLf & e
                    a = Asc(e)
                End If
                If a < 32 Then
                    ' A header line stores the header length in its first character and an offset
                    ' b in its second; the characters from b+1 to b+a are decoded and compared
                    ' with naglowek.
                    If a = Len(naglowek) Then
                        b = Asc(Mid(e, 2, 1))
                        For c = b + 1 To a + b
                            ' Each character is decoded by subtracting its position mod 11:
                            ' position 1 loses 1, position 11 loses 0, position 12 loses 1.
                            d = Asc(Mid(e, c, 1)) - c Mod 11
                            linia = linia & Chr(d)
                        Next c
                        If linia = naglowek Then
                            pisz = 1
                            pisz1 = 1
                            f = 0
                            linia = ""
                        End If
                    End If
                End If
            ElseIf pisz = 1 Then
                a = Asc(e)
                If a > 35 And a < 41 Then
                    e = vbLf & e
                    a = Asc(e)
                End If
                ' The next control line ends the section; the jump lands where pisz is 1, so the
                ' loop exits.
                If Asc(e) < 32 Then
                    GoTo skok1
                Else
                    For c = 1 To Len(e)
                        a = Asc(Mid(e, c, 1)) - c Mod 11
                        linia = linia & Chr(a)
                    Next c
                    If Not Trim(linia) = "" Or pisznaglowek = 1 Then
                        ' The first non-blank line after the header is held in g and emitted
                        ' together with the second line; the layout depends on odkryj. Later lines
                        ' are appended one per line, and blank ones are kept only when
                        ' pisznaglowek is 1.
                        If pisz1 = 1 Then
                            g = linia
                            pisz1 = 2
                        ElseIf pisz1 = 2 Then
                            pisz1 = 0
                            If odkryj = "sabiany" Then
                                linia1 = linia1 & g & vbNewLine & Trim(linia) & vbNewLine & vbNewLine
                            Else
                                linia1 = linia1 & vbNewLine & g & vbNewLine & linia & vbNewLine
                            End If
                        Else
                            linia1 = linia1 & linia & vbNewLine
                        End If

                    End If
                End If
            End If
            ' At the end of spisnum with no header found, the search restarts in spisRPT. At the
            ' end of that file, or at the end of the section, the loop stops.
            If EOF(spisnum) Then
skok1:
                If pisz = 0 Then
                    FileClose(spisnum)
                    FileOpen(spisnum, spisRPT, OpenMode.Input)
                    pisz = 2
                Else
                    Exit Do
                End If
            End If
        Loop

        ' pisz still 2 means neither file held the header; spisRPT is cleared and linia1 is left
        ' as it was.
        If pisz = 2 Then
            spisRPT = ""
            Exit Sub
        End If
        If odkryj = "sabiany" Then
            linia1 = linia1 & vbCrLf
        End If

    End Sub

End Module
