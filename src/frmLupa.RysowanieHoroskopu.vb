' Draws the magnified chart window onto the Graphics it is given, in two stages. First it sizes
' the form and works out the wheel's radii (o0 to o4), its centre (m0, n0), the pixel unit wp and
' the font size wf from the form height. Then, under a 7-pixel horizontal shift, it prints a text
' block: a title and person, date and zone lines chosen by horoskop, lw and aw, followed by the
' house-cusp list and the list of bodies. After the transform is reset it draws the wheel: ring
' fills, tick marks, cusp lines, sign glyphs, planets, circles, an optional terms legend or
' sidereal note, eclipse and void notes, and then either aspect lines, a filled disc with
' rysujLinie, or house numbers. All helpers talk through shared fields (barwa, wiersz, kolumna,
' the radii, wp, wf), so each field must be set before the helper that reads it is called.
Option Strict Off
Option Explicit On
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Does all its drawing through helper calls that read shared fields rather than parameters. It
    ''' also changes shared state as a side effect (form size, wiersz, barwa, o4, qa, da, osoba2
    ''' and, in the clock mode, the recomputed chart), so calling it changes what later code sees as
    ''' well as the picture.
    ''' </summary>
    Private Sub rysuj(ByVal graph As Graphics)

        Dim mies As String
        Dim i, j1 As Short
        Dim biez As Short
        Dim b As Short
        Dim k As Integer
        Dim ab As Byte
        Dim arabic As System.Drawing.Brush
        Dim romb As String

        romb = " I   II III  IV  V   VI VII VIII IX  X  XI  XII "
        arabic = Brushes.White
        ' Returns before any field is touched when the form is under 100 pixels tall, so a
        ' too-short form keeps the previous geometry.
        If Me.Height < 100 Then
            Exit Sub
        End If

        Text = frmAstrolog.Text
        ' In the Normal state the form gets a fixed width of 1185 and a height capped at 866, or
        ' pixY-39 on shorter screens, and is centred on pixX by pixY, raised by 20. For example,
        ' pixY=768 gives Height 729 and Top about (768-729)/2-20, roughly 0.
        If WindowState = FormWindowState.Normal Then
            Width = 1185
            If pixY > 866 Then
                Height = 866
            Else
                Height = pixY - 39
            End If
            Left = (pixX - Width) / 2
            Top = (pixY - Height) / 2 - 20
        End If
        ' Every radius below scales with the usable height hOld. For hOld=500: o1=225,
        ' wp=225/228≈0.99, the margin CByte(0.03333*225)=8 gives o0=233, o2≈187 and o3≈179, and
        ' wf≈9.4 (field types may round these). CByte turns the margin into a whole number.
        hOld = Me.Height - 39 - menuForm.Height
        wOld = Me.Width - 16
        o1 = 0.45 * hOld
        wp = o1 / 228
        o0 = o1 + CByte(0.03333 * o1)
        o2 = 0.83 * o1
        o3 = o2 - CByte(0.03333 * o1)
        ' m0, n0 is the wheel centre; every later fnx/fny point and every circle's bounding box is
        ' measured from it.
        m0 = wOld / 2 + 8
        n0 = (hOld + menuForm.Height) / 2
        wf = hOld / 53.333
        AktForm = 1
        hBold(False)
        hSize(wf)
        hName("Arial")
        ' Ink is black when printing or when tlo is 0, 1, 2 or 4, and white for tlo 3 or above 4;
        ' barwa starts as the ink colour.
        If drukuj Or tlo < 3 Or tlo = 4 Then
            atrament = Color.Black
        Else
            atrament = Color.White
        End If
        barwa = atrament
        mnuCzas.Visible = (horoskop = "zegar")
        ' ysol takes the chart year before profekcja runs, and the solariusz and profekcja titles
        ' later print ysol-yyA as the number of years.
        If lw = "s" Then
            ysol = y
            profekcja()
        End If
        lupLogo(graph)
        ' For profection and antiscia charts, slot 0 is copied into slot 20 so that the body loops
        ' below, which run from 1 to 20, list and plot it. Those loops keep body 20 for these
        ' modes even when wysPkt is False.
        If Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then s1(20) = s1(0)
        ' The title goes at row 0.2, column 5; later lines step down from wiersz in row units.
        lupLocate(0.2, 5)
        If horoskop = "radix" Then
            lupPrint("HOROSKOP RADIX", graph)
        ElseIf horoskop = "solariusz" Then
            lupPrint("SOLARIUSZ" & Str(y) & Space(7) & "Władca Roku" & Str(ysol - yyA) & " – " & planetaProf, graph)
        ElseIf horoskop = "lunariusz" Then
            ' miesiac holds 11-character slots, so month m starts at 11*m-10; for m=3 the slot
            ' starts at 23. planetyy below uses 7-character slots indexed by bw.
            lupPrint("LUNARIUSZ " & Trim(Mid(miesiac, 11 * m - 10, 11)) & Str(y), graph)
        ElseIf horoskop = "planetariusz" Then
            lupPrint("PLANETARIUSZ  - " & Trim(Mid(planetyy, 7 * CByte(bw) - 6, 7)) & Str(y), graph)
        ElseIf horoskop = "zegar" Then
            lupPrint("ZEGAR ASTROLOGICZNY", graph)
        ElseIf horoskop = "horefemer" Then
            lupPrint("HOROSKOP EFEMERYDALNY", graph)
        ElseIf horoskop = "kontaktKrot" Then
            lupPrint("HOROSKOP KONTAKTOWY PO KRÓTSZYM ŁUKU", graph)
        ElseIf horoskop = "kontaktStar" Then
            lupPrint("HOROSKOP KONTAKTOWY OD OSOBY STARSZEJ", graph)
        ElseIf horoskop = "kontaktMlod" Then
            lupPrint("HOROSKOP KONTAKTOWY OD OSOBY MŁODSZEJ", graph)
        ElseIf horoskop = "kontaktTrzy" Then
            lupPrint("HOROSKOP KONTAKTOWY TRZECH OSÓB", graph)
        ElseIf horoskop = "wektor" Then
            lupPrint("WEKTOR CHWILI", graph)
        ElseIf horoskop = "mundoskop" Then
            lupPrint("MUNDOSKOP", graph)
        ElseIf horoskop = "relacja" Then
            lupPrint("HOROSKOP RELACYJNY", graph)
        ElseIf horoskop = "poczęcie" Then
            lupPrint("HOROSKOP POCZĘCIOWY", graph)
        ElseIf lw = "w" Then
            lupPrint("HOROSKOP WĘZŁÓW KSIĘŻYCOWYCH", graph)
        ElseIf horoskop = "projekt" Then
            lupPrint("HOROSKOP PROJEKTOWANY", graph)
        ElseIf horoskop = "antiscia" Then
            lupPrint("ANTISCIA", graph)
        ElseIf horoskop = "profekcja" Then
            lupPrint("HOROSKOP PROFEKCYJNY", graph)
        ElseIf horoskop = "profeksol" Then
            lupPrint("SOLARIUSZ PROFEKCYJNY", graph)
        ElseIf lw = "o" Then
            If aw = "1" Then
                lupPrint("PROGRESJE PRYMARNE wg GOUCHONA", graph)
            ElseIf aw = "2" Then
                lupPrint("PROGRESJE SEKUNDARNE", graph)
            ElseIf aw = "3" Then
                lupPrint("PROGRESJE TERCJARNE", graph)
            End If

            ' The date and the progression zone line go 2.5 rows under the progression title;
            ' lupStrefaPro is used here in place of lupStrefa.
            lupLocate(wiersz + 2.5, 5)
            lupPrint(databiez, graph)
            lupStrefaPro(graph)
        ElseIf lw = "j" Then
            If aw = "1" Then
                lupPrint("DYREKCJE PRYMARNE  wektor " & iws.ToString & "°", graph)
            ElseIf aw = "2" Then
                lupPrint("DYREKCJE ŁUKU SOLARNEGO", graph)
            End If
        ElseIf horoskop = "aspekty" Then
            lupPrint("SZUKANY ASPEKT ", graph)
            If ld > 7 Then
                ' Values of ld above 7 index 17-character slots from ld-7, so ld=8 starts at 1.
                ' Values of 7 or less index 10-character slots, so ld=3 starts at 21 and trims to
                ' "SEKSTYL".
                mies = "PÓŁKWINTYL       KWINTYL            TREDECYL           BIKWINTYL        SEPTYL           PÓŁKWADRATURA    NONAGON          PÓŁTORAKWADRATURA"
                lupPrint(Trim(Mid(mies, 17 * (ld - 7) - 16, 17)), graph)
            Else
                mies = "KONIUNKCJAPÓŁSEKSTYLSEKSTYL   KWADRATURATRYGON    KWINKUNKS OPOZYCJA  "
                lupPrint(Trim(Mid(mies, 10 * ld - 9, 10)), graph)
            End If
            ' Each glyph is printed 0.2 row lower and the cursor is then moved back to ow, so the
            ' connecting word that follows sits on the title baseline. kszu and lszu pick the two
            ' glyphs from pla and also set their colours through barwa2.
            hName("Astrolog1")
            barwa2(kszu)
            ow = wiersz
            lupLocate(ow + 0.2, kolumna)
            lupPrint(Mid(pla, kszu, 1), graph)
            lupLocate(ow, kolumna)
            hName("Arial")
            kredka(16)
            ' For ld=1 the connecting word depends on typ ("z" when typ is 1, otherwise "i");
            ' every other aspect uses "do".
            If ld = 1 Then
                If typ = 1 Then
                    lupPrint("z", graph)
                Else
                    lupPrint("i", graph)
                End If
            Else
                lupPrint("do", graph)
            End If
            barwa2(lszu)
            lupLocate(ow + 0.2, kolumna)
            hName("Astrolog1")
            lupPrint(Mid(pla, lszu, 1), graph)

        ElseIf horoskop = "ingresy" Then
            lupPrint("SZUKANY INGRES ", graph)
            hName("Astrolog1")
            barwa2(kszu)
            ' The same raise-and-restore pattern, with the offset scaled by skalaF. The sign glyph
            ' comes from zzod at lszu, half a column further right.
            lupLocate(wiersz + 0.2 * skalaF, kolumna)
            lupPrint(Mid(pla, kszu, 1), graph)
            hName("Arial")
            kredka(16)
            lupLocate(wiersz - 0.2 * skalaF, kolumna)
            lupPrint("w ", graph)
            hName("Astrolog1")
            kredka(1)
            lupLocate(wiersz + 0.2 * skalaF, kolumna + 0.5)
            lupPrint(Mid(zzod, lszu, 1), graph)
            lupLocate(wiersz - 0.2 * skalaF, kolumna)
        ElseIf horoskop = "zacma" Then
            If aw = "6" Then
                lupPrint("ZAĆMIENIE KSIĘŻYCA ", graph)
                ' The eclipse type code in zac(4, lfazy) maps to text differently per kind: lunar
                ' (aw "6") uses 1 to 3, solar (aw "7") uses 0 to 2. Any other code prints the
                ' heading alone.
                If CInt(zac(4, lfazy)) = 1 Then
                    lupPrint("PÓŁCIENIOWE", graph)
                ElseIf CInt(zac(4, lfazy)) = 2 Then
                    lupPrint("CZĘŚCIOWE", graph)
                ElseIf CInt(zac(4, lfazy)) = 3 Then
                    lupPrint("CAŁKOWITE", graph)
                End If
            ElseIf aw = "7" Then
                lupPrint("ZAĆMIENIE SŁOŃCA ", graph)
                If CInt(zac(4, lfazy)) = 0 Then
                    lupPrint("CZĘŚCIOWE", graph)
                ElseIf CInt(zac(4, lfazy)) = 1 Then
                    lupPrint("OBRĄCZKOWE", graph)
                ElseIf CInt(zac(4, lfazy)) = 2 Then
                    lupPrint("CAŁKOWITE", graph)
                End If
            End If

        ElseIf horoskop = "fazy" Then
            lupPrint("FAZY  KSIĘŻYCA", graph)
            lupLocate(wiersz + 2.5, 7)
            If CInt(zac(4, lfazy)) = 0 Then
                lupPrint("NÓW", graph)
            ElseIf CInt(zac(4, lfazy)) = 1 Then
                lupPrint("I KWADRA", graph)
            ElseIf CInt(zac(4, lfazy)) = 2 Then
                lupPrint("PEŁNIA", graph)
            ElseIf CInt(zac(4, lfazy)) = 3 Then
                lupPrint("III KWADRA", graph)
            End If
        ElseIf horoskop = "astrokar" Then
            lupPrint("ASTROKARTOGRAFIA", graph)
            lupLocate(wiersz + 2.5, 5)
            ' The astrokar subtitle depends on odkryj and bw. A positive orb is shown only for the
            ' astropas case with an empty astrowyraz and bw "horoskop".
            If odkryj = "astropas" And astrowyraz = "" And bw = "horoskop" And dokl > 0 Then
                lupPrint(osoba1, graph)
                lupPrint("orb " & dokl.ToString & "°", graph)
            ElseIf odkryj = "astrokan" Then
                lupPrint(osoba1, graph)
            ElseIf bw = "horoskop" Then
                lupPrint(nagłówek, graph)
            ElseIf bw = "astrokar" Then
                ' The person's name is shown only when all five date and time parts equal the
                ' stored yyA…ffA values; otherwise the current date text appears.
                If yyA = y And mmA = m And ddA = d And ggA = g And ffA = f Then
                    lupPrint(osoba1, graph)
                Else
                    lupPrint(databiez, graph)
                End If
            End If
        ElseIf horoskop = "elekcja" Then
            lupPrint("HOROSKOP ELEKCYJNY", graph)
        End If
        ' Everything printed until ResetTransform is moved 7 pixels right. The wheel drawn after
        ' the reset is not shifted.
        graph.TranslateTransform(7, 0)
        lupLocate(wiersz + 3.7, 1)
        ' These kinds share one block of person, date, place and zone lines. Progressions,
        ' directions and projekt skip lupStrefa because they print their own zone lines, or none.
        If horoskop = "radix" Or horoskop = "horefemer" Or horoskop = "horarna" Or horoskop = "mundoskop" Or lw = "w" Or lw = "o" Or lw = "j" Or horoskop = "projekt" Then
            lupPrint(osoba1, graph)
            lupLocate(wiersz + 2.5, 1)
            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                ' dzienTyg holds 12-character day names, and slot Dt (0-based) starts at 12*Dt+1;
                ' Dt=0 starts at 1. The name is added only for positive years.
                lupPrint(osoba2 & "  " & Mid(dzienTyg, 12 * Dt + 1, 12), graph)
            Else
                lupPrint(osoba2, graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            lupPrint(osoba3, graph)
            lupLocate(wiersz + 2.5, 1)
            ' Skips the zone line for lw "o", lw "j" and projekt.
            If lw <> "o" And lw <> "j" And horoskop <> "projekt" Then lupStrefa(graph)
        ElseIf horoskop = "solariusz" Or horoskop = "lunariusz" Or horoskop = "planetariusz" Or horoskop = "profeksol" Then
            lupPrint(databiez, graph)
            If ysol > 0 Then
                SprawdzDzienTygodnia(d, m, ysol)
                lupPrint("  " & Mid(dzienTyg, 12 * Dt + 1, 12), graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            lupStrefa(graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mt, graph)
            lupLocate(wiersz + 3.5, 1)
            Call osoA(graph)
        ElseIf horoskop = "profekcja" Then   ' profekcja przez jedne lata 
            lupPrint("Rok " & ysol.ToString, graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint("Ukończonych lat " & (ysol - yyA).ToString, graph)
            lupLocate(wiersz + 3.5, 1)

            osoA(graph)
        ElseIf horoskop = "antiscia" Then
            osoA(graph)
        ElseIf horoskop = "zegar" Then
            ' The clock mode rebuilds the chart while painting. zeg keeps sc from before
            ' TabeleStref, and zegzap runs only if the numeric zone changed. After that, datybiez,
            ' czasgw, domy, pozycje and aspekty run in this order, and the date text printed below
            ' is produced only after this chain.
            zmiana = "z"
            zeg = sc
            TabeleStref()
            ' zamiana strefy czasowej dla Zegara 
            If Val(zeg) <> Val(sc) Then zegzap()
            'zamiana daty 
            datybiez()
            czasgw()
            domy("")
            pozycje("")
            aspekty()
            lupLocate(wiersz + 2.5, 1)
            SprawdzDzienTygodnia(d, m, y)
            lupPrint(databiez & "  " & Mid(dzienTyg, 12 * Dt + 1, 12), graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mt, graph)
            lupLocate(wiersz + 2.5, 1)
            lupStrefa(graph)
        ElseIf Strings.Left(horoskop, 7) = "kontakt" Then
            lupPrint(osobaA1 & " & " & osobaB1, graph)
            If horoskop = "kontaktTrzy" Then
                lupLocate(wiersz + 2.5, 1)
                lupPrint(" & " & osobaC1, graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mt, graph)
        ElseIf horoskop = "wektor" Then
            lupPrint(osobaA1, graph)
            ' The "&" is placed at a column equal to half the first name's length, which puts it
            ' roughly under the middle of that name.
            lupLocate(wiersz + 2.5, Len(osobaA1) / 2)
            lupPrint("&", graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(osoba2, graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(osoba3, graph)
        ElseIf horoskop = "relacja" Then
            lupPrint(osobaA1 & " & " & osobaB1, graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(databiez, graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mt, graph)
        ElseIf horoskop = "aspekty" Then
            hName("Arial")
            kredka(16)
            lupPrint(osoba2, graph)
            ' Zone suffix: "m", "1" and "2" have fixed labels, and any other value except "0"
            ' prints "SC" and the value. For "0", unic=1 prints GMT and other unic values print
            ' TDT; non-"0", non-"m" zones with unic≠1 also get "efem.".
            If sc = "m" Then
                lupPrint("czas miejsc.", graph)
            ElseIf sc = "1" Then
                lupPrint("CŚE", graph)
            ElseIf sc = "2" Then
                lupPrint("CWE", graph)
            ElseIf sc <> "m" And sc <> "0" Then
                lupPrint("SC " & sc, graph)
            End If
            If unic = 1 Then
                If sc = "0" Then lupPrint("GMT", graph)
            Else
                If sc = "0" Then
                    lupPrint("TDT", graph)
                ElseIf sc <> "m" Then
                    lupPrint("efem.", graph)
                End If
            End If
            lupLocate(wiersz + 2.5, 1)
            lupPrint(osoba3, graph)
        ElseIf horoskop = "ingresy" Then
            hName("Arial")
            kredka(16)
            lupPrint(osoba2, graph)
            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                lupPrint(" " & Mid(dzienTyg, 12 * Dt + 1, 12), graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            lupStrefa(graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(osoba3, graph)
        ElseIf horoskop = "zacma" Then
            If aw = "6" Then
                lupPrint("maximum zaćmienia :", graph)
            ElseIf aw = "7" Then
                lupPrint("czas dla linii centralnej :", graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            datybiez()
            ' osoba2 is overwritten with the recomputed date text, so code that reads osoba2
            ' afterwards sees the eclipse time instead of its earlier value.
            osoba2 = databiez
            lupPrint(databiez, graph)
            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                lupPrint(" " & Mid(dzienTyg, 12 * Dt + 1, 12), graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            lupStrefa(graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mt, graph)
        ElseIf horoskop = "fazy" Then
            datybiez()
            osoba2 = databiez
            lupPrint(databiez, graph)
            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                lupPrint(" " & Mid(dzienTyg, 12 * Dt + 1, 12), graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            lupStrefa(graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mt, graph)
        ElseIf horoskop = "astrokar" Then
            If bw = "astrokar" Then
                lupPrint("relokacja astrokartograficzna", graph)
                lupLocate(wiersz + 2.5, 1)
                lupPrint(wyraz1 & " " & wyraz2, graph)
            ElseIf bw = "horoskop" Then
                lupPrint(databiez, graph)
                lupLocate(wiersz + 2.5, 1)
                lupPrint(wyraz1 & " " & wyraz2, graph)
            Else
                lupPrint(osoba2, graph)
                If sc = "m" Then
                    lupPrint("czas miejsc.", graph)
                ElseIf sc = "1" Then
                    lupPrint("CŚE", graph)
                ElseIf sc = "2" Then
                    lupPrint("CWE", graph)
                ElseIf sc <> "m" And sc <> "0" Then
                    lupPrint("SC " & sc, graph)
                End If
                If unic = 1 Then
                    If sc = "0" Then lupPrint("GMT", graph)
                Else
                    If sc = "0" Then
                        lupPrint("TDT", graph)
                    ElseIf sc <> "m" Then
                        lupPrint("efem.", graph)
                    End If
                End If
                lupLocate(wiersz + 2.5, 1)
                lupPrint(osoba3, graph)
            End If
        ElseIf horoskop = "elekcja" Then
            datybiez()
            lupPrint(databiez, graph)
            If y > 0 Then
                SprawdzDzienTygodnia(d, m, y)
                lupPrint(" " & Mid(dzienTyg, 12 * Dt + 1, 12), graph)
            End If
            lupLocate(wiersz + 2.5, 1)
            lupStrefa(graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(osoba3, graph)
        ElseIf horoskop = "poczęcie" Then
            datybiez()
            lupPrint(databiez, graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mt, graph)
            lupLocate(wiersz + 3.5, 1)
            lupPrint(osoba1, graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(datarad, graph)
            lupLocate(wiersz + 2.5, 1)
            lupPrint(mtA, graph)
        End If
        ' House-system label: profection charts always say equal houses. Otherwise sd is checked
        ' by suffix ("Asc", "MC"), then by two exact names, and anything else is printed as "domy
        ' wg " & sd & "a".
        lupLocate(wiersz + 3.5, 1)
        hBold(False)
        If horoskop <> "mundoskop" Then
            If Strings.Left(horoskop, 6) = "profek" Then
                lupPrint("domy równe", graph)
            ElseIf Strings.Right(sd, 3) = "Asc" Then
                lupPrint("domy równe od Asc", graph)
            ElseIf Strings.Right(sd, 2) = "MC" Then
                lupPrint("domy równe od MC", graph)
            ElseIf sd = "Topocentryczne" Then
                lupPrint("domy Topocentryczne", graph)
            ElseIf sd = "projektowane" Then
                lupPrint("domy projektowane", graph)
            Else
                lupPrint("domy wg " & sd & "a", graph)
            End If
            lupLocate(wiersz + 2.8, 1)
            hSize(wf)
            ' Lists the 12 cusps. The clock mode reads x(), the others read xx1(). da(ab) is read
            ' right after dpLupa, and its zzod glyph is printed 0.1 row lower, then the cursor
            ' steps down 2.2 rows.
            For ab = 1 To 12
                If horoskop = "zegar" Then
                    x1 = x(ab)
                Else
                    x1 = xx1(ab)
                End If
                Call dpLupa(ab, 1, graph)
                ' And binds tighter than Or: black when tlo=0 or (printing and monochrome
                ' printing), otherwise blue.
                If tlo = 0 Or drukuj And wydruk_mono Then
                    barwa = Color.Black
                Else
                    barwa = Color.Blue
                End If
                lupLocate(wiersz + 0.1, kolumna)

                lupPrint(Mid(zzod, da(ab), 1), graph)
                lupLocate(wiersz - 0.1, kolumna)
                barwa = atrament
                lupLocate(wiersz + 2.2, 1)
                zet = fnhcsrlin
                wiersz = wiersz
            Next ab
        End If
        lupLocate(wiersz + 1.3, 1)
        barwa = atrament
        hName("Arial")
        hSize(wf)
        If horoskop = "mundoskop" Then
            lupPrint("planety w domach Campanusa", graph)
            lupLocate(wiersz + 2.2, 1)
            lupPrint("Pierwszego Wertykału", graph)
        ElseIf horoskop = "antiscia" Then
            lupPrint("lustrzane poz.planet", graph)
        ElseIf horoskop = "profeksol" Then
            lupPrint("solarne pozycje planet", graph)
        Else
            lupPrint("pozycje planet", graph)
        End If
        hName("Astrolog1")
        lupLocate(wiersz + 2.8, 1)
        ' Body list loop. GoTo L0 skips a body without printing it or counting it in k1, and k1
        ' ends as the number of rows printed. Body 18 is always skipped here. The skip rules
        ' depend on the visibility flags, the year, bezdom and the chart kind.
        k1 = 0
        For i = 1 To 20
            If i = 6 And wysCer = False Then GoTo L0
            If i = 12 And wysEri = False Then GoTo L0
            If i = 16 And wysCzK = False Then GoTo L0
            If i = 17 And wysChi = False Then GoTo L0
            If i = 19 And wysVtx = False Then GoTo L0
            If i = 20 And wysPkt = False Then
                If Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo L0
            End If
            ' Bodies 6, 11, 12 and 17 are dropped for years below -1 or from 2500 on, and also
            ' when their s1 value equals 1000.
            If (i = 6 Or i = 11 Or i = 12 Or i = 17) Then
                If y < -1 Then GoTo L0
                If y >= 2500 Then GoTo L0
            End If
            If bezdom = "t" Then
                If i = 13 Or i = 14 Or i > 18 Then GoTo L0
            End If
            If (i = 6 Or i = 11 Or i = 12 Or i = 17) Then
                If s1(i) = 1000 Then GoTo L0
            End If
            If i = 18 Then GoTo L0
            If horoskop = "mundoskop" Then
                If i = 13 Or i = 14 Or i = 16 Or i > 17 Then GoTo L0
            End If
            If Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then
                If i = 6 Or (i > 8 And i < 13) Or i = 16 Or i = 17 Or i = 19 Then GoTo L0
            End If
            If horoskop = "projekt" Then
                ' This reads as (ir=1 And s1(i)=1000) Or i>12, so projekt charts never list bodies
                ' above 12.
                If ir = 1 And s1(i) = 1000 Or i > 12 Then GoTo L0
            End If

            ' The clock mode lists from s and ka, the others from s1 and kka1. Both pass through
            ' x1 and karet into dpLupa(i, 3).
            If horoskop = "zegar" Then
                x1 = s(i)
                karet = ka(i)
            Else
                x1 = s1(i)
                karet = kka1(i)
            End If
            Call dpLupa(i, 3, graph)
            lupLocate(wiersz + 0.1, kolumna)
            If tlo = 0 Or drukuj And wydruk_mono Then
                barwa = Color.Black
            Else
                barwa = Color.Blue
            End If
            If horoskop <> "mundoskop" Then
                lupPrint(Mid(zzod, da(i), 1), graph)
            Else
                hName("Arial")
                da(i) = da(i)
                ' In mundoskop the sign glyph is replaced by a Roman house number from the
                ' position: s1(i)=95 gives Int(95/30)+1=4, slot 4*4-3=13, "IV". da(i) is
                ' overwritten with that house number.
                da(i) = Int(s1(i) / 30) + 1
                lupPrint(Trim(Mid(romb, 4 * da(i) - 3, 4)), graph)
                hName("Astrolog1")
            End If

            lupLocate(wiersz - 0.1, kolumna)
            lupLocate(wiersz + 2.2, 1)
            k1 = k1 + 1
L0:     Next i
        hName("Arial")
        barwa = atrament
        ' Ends the text block: a gap of 1.3 rows for these kinds. For return charts ow remembers
        ' the row while the cursor jumps to the top beside the wheel.
        If horoskop = "radix" Or horoskop = "zegar" Or Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then
            lupLocate(wiersz + 1.3, 1)
        ElseIf horoskop = "solariusz" Or horoskop = "lunariusz" Or horoskop = "planetariusz" Then
            ow = wiersz + 1.3
            ' The column comes from the wheel's right edge (m0+o0) in pixels divided by 7*wp. Not
            ' terEgip is -1 when terEgip is False, so the column moves 2 to the left.
            lupLocate(0, (m0 + o0) / 7 / wp - 7 + 2 * (Not terEgip))
        End If
        If horoskop = "zegar" Then
            ow = wiersz
            godzplan(graph)
            badajZacme(graph)
            ' badajJałowy runs only for the odd codes 1, 3, 5 and 7. The cursor then returns to
            ' the row saved in ow.
            If jałowy = 1 Or jałowy = 3 Or jałowy = 5 Or jałowy = 7 Then
                badajJałowy(graph)
            End If
            hSize(wf)
            lupLocate(ow, 1)
        End If
        ' The planetary hour is not shown for mundoskop or for lw "k", "%" and "j", and godzpl=0
        ' jumps past it. Codes 1 and 4 share one colour scheme and all other codes share the
        ' second one.
        If horoskop <> "mundoskop" And lw <> "k" And lw <> "%" And lw <> "j" Then
            If godzpl = 0 Then GoTo L17
            lupPrint("godzina planetarna", graph)
            If godzpl = 1 Or godzpl = 4 Then
                If drukuj And wydruk_mono Then
                    barwa = Color.Black
                ElseIf drukuj Then
                    barwa = Color.Orange
                Else
                    barwa2(1)
                End If
            Else
                If drukuj And wydruk_mono Then
                    barwa = Color.Black
                ElseIf drukuj Then
                    barwa = Color.Navy
                Else
                    barwa2(3)
                End If
            End If
            hName("Astrolog1")
            ' The glyph column is nudged by 0.1 per font point above 15, so that it tracks the
            ' width of the preceding text.
            lupLocate(wiersz + 0.2, kolumna - 0.2 + (0.1 * (wf - 15)))
            lupPrint(Mid(pg, godzpl, 1), graph)
        End If
L17:
        ' Counts bodies 1 to 18 whose absolute ygrek exceeds the fixed 23.4666… limit; the count
        ' only picks singular, plural or "none" wording. The second loop then prints the glyph of
        ' every body over the same limit, each in its own colour.
        If OOB Then
            If horoskop = "radix" Or horoskop = "horefemer" Then
                b = 0
                barwa = atrament
                For i = 1 To 18
                    If Math.Abs(ygrek(i)) > 23.466666666666665 Then
                        b = b + 1
                    End If
                Next i
                hName("Arial")
                lupLocate(wiersz + 2.5, 1)
                If b = 0 Then
                    lupPrint("brak planet OOB", graph)
                ElseIf b = 1 Then
                    lupPrint("planeta OOB ", graph)
                Else
                    lupPrint("planety OOB ", graph)
                End If
                If b > 0 Then
                    hName("Astrolog1")
                    For j1 = 1 To 18
                        If Math.Abs(ygrek(j1)) > 23.466666666666665 Then
                            barwa2(j1)
                            lupLocate(wiersz, kolumna)
                            lupPrint(Mid(pla, j1, 1), graph)
                        End If
                    Next j1
                    hName("Arial")
                End If
            End If
        End If
        ' From here coordinates are real pixels around (m0, n0) with no 7-pixel shift.
        graph.ResetTransform()
        ' When kolZyw is set, the 12 segments of the outer ring between o1 and o2 are filled; the
        ' area inside o2 is then cleared.
        If kolZyw Then
            For k = 1 To 12
                hfillKolko(o1, k, o1 - o2, graph)
            Next k
        End If
        Call clearKolko(o2, graph)
        ' Profection charts get a filled band inside o3 and a cleared disc of radius o4+14*wp,
        ' using the default o4 of 0.22*o0.
        If Strings.Left(horoskop, 6) = "profek" Then
            hfillPie(o3, graph)
            o4 = 0.22 * o0
            Call clearKolko(o4 + 14 * wp, graph)
        End If
        barwa = atrament
        ' xd is the first cusp's offset within its 30° sign: for xx1(1)=47, xd=47-30=17.
        xd = xx1(1) - 30 * Int(xx1(1) / 30)
        ' krechy and kreski read their inner and outer radii from kaa1 and kaa2, so these must be
        ' set just before each call: o1 to o2 for the first, o2 to o3 for the second.
        kaa1 = o1
        kaa2 = o2
        Call krechy(graph)
        kaa1 = o2
        kaa2 = o3
        Call kreski(graph)
        xasc = xx1(1)
        ' stq is the sign index two before the first cusp's sign, wrapped into 0..11: xasc=15
        ' gives 0-2=-2, and -2-12*Int(-2/12)=10.
        stq = Int(xasc / 30) - 2
        stq = stq - 12 * Int(stq / 12)
        ' With aspect lines on, obliczAmax handles o4; otherwise the inner circle radius is fixed
        ' at 0.22*o0, and both cusp lines and the final circle use that o4.
        If linasp = 1 And horoskop <> "antiscia" Then
            obliczAmax()
        Else
            o4 = 0.22 * o0
        End If
        ' ReDim without Preserve clears qa before it is reused for cusp angles.
        ReDim qa(36)
        For biez = 1 To 12
            ' Cusp angle relative to the first cusp, wrapped into 0..360 and turned by 90.
            ' xx1(1)=100 and xx1(5)=40 give -60, then Int(-60/360)=-1, so 300, plus 90 gives 390.
            qa(biez) = xx1(biez) - xx1(1) - 360 * Int((xx1(biez) - xx1(1)) / 360) + 90
            ' Both ends of the cusp line (inner circle o4, ring o3) are computed before
            ' gruba(biez).
            m4 = m0 - fnx(o4, qa(biez))
            n4 = n0 + fny(o4, qa(biez))
            m3 = m0 - fnx(o3, qa(biez))
            n3 = n0 + fny(o3, qa(biez))
            Call gruba(biez, graph)
            ' ewka is the middle radius of the outer ring. The label for segment biez sits at
            ' angle 15-xd+30*biez, the centre of that 30° sector measured from the first cusp.
            ewka = (o1 + o2) / 2
            mx = m0 - fnx(ewka, 15 - xd + 30 * biez)
            ny = n0 + fny(ewka, 15 - xd + 30 * biez)
            ' Keeps the sign number in 1..12 for stq 0..11: stq=10 and biez=2 give 12, while
            ' stq=10 and biez=3 give 13-12*1=1.
            stc = stq + biez - 12 * Int((stq + biez) / 13)
            hName("Astrolog2")
            kredka(9)
            hSize(17 * wp)
            If horoskop = "mundoskop" Then
                hName("Arial")
                hBold(True)
                ' Pixel positions become row and column units by dividing by 5.5*wp and 7*wp after
                ' removing the 27-pixel top offset. A True comparison counts as -1, so stc 6 or 8
                ' shifts 0.7 left, 12 shifts 0.2 left and 1 shifts 0.5 right.
                lupLocate((ny - 27) / 5.5 / wp - 1.1, mx / 7 / wp - 1.7 + 0.7 * (stc = 6 Or stc = 8) + 0.2 * (stc = 12) - 0.5 * (stc = 1))
                hprint(Mid(romb, 4 * stc - 3, 4), graph)
            Else
                ' All signs except stc=6 are bold. The glyph code is 53+stc, plus 1 when stc>10,
                ' because True is -1: stc=10 gives 63 and stc=11 gives 65, skipping 64.
                hBold(stc <> 6)
                lupLocate((ny - 27) / 5.5 / wp - 1.1, mx / 7 / wp - 1.7)
                lupPrint(Chr(53 + stc - (stc > 10)), graph)
            End If
            barwa = atrament
        Next biez
        Call rysujPlanetyLupa(graph)
        ' The terms ring is drawn only when ter is on, the form is taller than 100 and the chart
        ' is not mundoskop.
        If ter And Me.Height > 100 And horoskop <> "mundoskop" Then drawTermy(graph)
        grubosc = 2
        barwa = atrament
        pisak = New Pen(barwa, grubosc)
        If ter And horoskop <> "mundoskop" Then
            ' With grubosc at 2 the width term (2-grubosc)*(o0=1) is zero, so the pen is 2 wide.
            ' Every circle's bounding box is centred at (m0+7, n0+11) with the given radius.
            graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o0 = 1)), CSng((m0 + 7) - (o0)), CSng((n0 + 11) - (o0)), 2 * (o0), 2 * (o0))
        End If
        graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o1 = 1)), CSng((m0 + 7) - (o1)), CSng((n0 + 11) - (o1)), 2 * (o1), 2 * (o1))
        graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o2 = 1)), CSng((m0 + 7) - (o2)), CSng((n0 + 11) - (o2)), 2 * (o2), 2 * (o2))
        graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o3 = 1)), CSng((m0 + 7) - (o3)), CSng((n0 + 11) - (o3)), 2 * (o3), 2 * (o3))
        graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o4 = 1)), CSng((m0 + 7) - (o4)), CSng((n0 + 11) - (o4)), 2 * (o4), 2 * (o4))
        ' Profection and antiscia charts get one more circle at o4+14*wp, matching the cleared
        ' disc above.
        If Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then
            graph.DrawEllipse(New Pen(barwa, grubosc), CSng((m0 + 7) - (o4 + 14 * wp)), CSng((n0 + 11) - (o4 + 14 * wp)), 2 * (o4 + 14 * wp), 2 * (o4 + 14 * wp))
        End If
        grubosc = 1
        If ter And Not ved And horoskop <> "mundoskop" Then
            hSize(wf)
            hName("Arial")
            ' The terms legend sits right of the wheel. Its title column uses the same Not terEgip
            ' shift as the return charts.
            lupLocate(3.9, (m0 + o0) / 7 / wp - 6 + 2 * (Not terEgip))
            If terEgip Then
                lupPrint("Termy egipskie", graph)
            Else
                lupPrint("Termy ptolemejskie", graph)
            End If
            hName("Astrolog1")
            barwa = atrament
            ' Five glyphs, pla positions 3, 4, 5, 7 and 8, are placed 2.3 rows apart starting at
            ' row 6.8.
            lupLocate(6.8, (m0 + o0) / 7 / wp - 3)
            lupPrint(Mid(pla, 3, 1), graph)
            lupLocate(9.1, (m0 + o0) / 7 / wp - 3)
            lupPrint(Mid(pla, 4, 1), graph)
            lupLocate(11.4, (m0 + o0) / 7 / wp - 3)
            lupPrint(Mid(pla, 5, 1), graph)
            lupLocate(13.7, (m0 + o0) / 7 / wp - 3)
            lupPrint(Mid(pla, 7, 1), graph)
            lupLocate(16, (m0 + o0) / 7 / wp - 3)
            lupPrint(Mid(pla, 8, 1), graph)
            barwa = Color.DarkOrange
            ' Five colour swatches, one beside each legend glyph. Each is 6.325*wp tall, they are
            ' 12.65*wp apart and 37*wp wide, and the (wf-15)/2 term follows the font size.
            hprostokatpelny((m0 + o0) - 7 * wp, 33 * wp + 27 + (wf - 15) / 2, (m0 + o0) + 30 * wp, 39.325 * wp + 27 + (wf - 15) / 2, graph)
            barwa = Color.LimeGreen
            hprostokatpelny((m0 + o0) - 7 * wp, 45.650000000000006 * wp + 27 + (wf - 15) / 2, (m0 + o0) + 30 * wp, 51.974999999999994 * wp + 27 + (wf - 15) / 2, graph)
            barwa = Color.Red
            hprostokatpelny((m0 + o0) - 7 * wp, 58.3 * wp + 27 + (wf - 15) / 2, (m0 + o0) + 30 * wp, 64.625 * wp + 27 + (wf - 15) / 2, graph)
            barwa = Color.MediumBlue
            hprostokatpelny((m0 + o0) - 7 * wp, 70.95 * wp + 27 + (wf - 15) / 2, (m0 + o0) + 30 * wp, 77.275 * wp + 27 + (wf - 15) / 2, graph)
            barwa = Color.DarkViolet
            hprostokatpelny((m0 + o0) - 7 * wp, 83.6 * wp + 27 + (wf - 15) / 2, (m0 + o0) + 30 * wp, 89.92500000000001 * wp + 27 + (wf - 15) / 2, graph)
            barwa = atrament
        ElseIf ved Then
            hSize(wf)
            hName("Arial")
            lupLocate(3.9, (m0 + o0) / 7 / wp - 12)
            lupPrint("Zodiak syderyczny", graph)
            lupLocate(6.2, (m0 + o0) / 7 / wp - 12)
            lupPrint("Ayanamsa ", graph)
            lupLocate(wiersz, kolumna - 0.2)
            If ayan = "L" Then
                lupPrint("Lahiri ", graph)
            ElseIf ayan = "K" Then
                lupPrint("Krishnamurti ", graph)
            ElseIf ayan = "R" Then
                lupPrint("B.V.Raman ", graph)
            ElseIf ayan = "F" Then
                lupPrint("Fagan-Bradley ", graph)
            ElseIf ayan = "G" Then
                lupPrint("Galactic Eq. 5°Sag ", graph)
            End If
            Dim se As Double
            Dim sm As Integer
            lupLocate(8.5, (m0 + o0) / 7 / wp - 8)
            ' Splits |aya| into degrees, minutes and rounded seconds, with carries. For
            ' aya=0.99999: x1=0, se≈59.9994, sm=Int(59.96+0.5)=60, which carries to se=60 and then
            ' to x1=1, giving 1°00'00.
            x1 = CInt(Int(Math.Abs(aya)))
            se = 60 * (Math.Abs(aya) - x1)
            sm = Int(60 * (se - Int(se)) + 0.5)
            se = Int(se)
            If sm = 60 Then sm = 0 : se = se + 1
            If se = 60 Then se = 0 : x1 = x1 + 1
            If aya < 0 Then lupPrint("-", graph)
            ' Takes the 2-character slot x1 of nd, starting at 2*x1+1, and keeps 1 character for
            ' values up to 9 and 2 above 9, because -(x1>9) adds 1.
            lupPrint(Strings.Right(Mid(nd, 2 * x1 + 1, 2), 1 - (x1 > 9)), graph)
            lupLocate(wiersz, kolumna - 0.7)
            hSize(wf + 1)
            lupPrint("° ", graph)
            hSize(wf)
            lupLocate(wiersz, kolumna - 0.5)
            ' Minutes and seconds come from 2-character slots of ng at 2*value+1; Chr(34) appends
            ' a double-quote mark.
            lupPrint(Mid(ng, CByte(2 * se + 1), 2) & "' " & Mid(ng, 2 * sm + 1, 2) & Chr(34), graph)
        End If
        hName("Arial")
        hSize(wf)
        If lupZac <> Nothing And lw <> "k" And lw <> "%" And lw <> "j" Then
            ' The eclipse note is anchored below and right of the wheel in unscaled character
            ' units (pixels/5.5 and /7). The date line moves one column right for the lunar
            ' eclipse text, through the -(comparison) term.
            hlocate((n0 + o1) / 5.5 - 0.4533333333333333 * wf, (m0 + o0) / 7 - 1.4666666666666666 * wf)
            kredka(12)
            hprint(lupZac, graph)
            hlocate((n0 + o1) / 5.5 - 0.22666666666666666 * wf, (m0 + o0) / 7 - 1.4666666666666666 * wf - (lupZac = "Zaćmienie Księżyca"))
            hprint(LupData, graph)
        End If
        If lupJal <> Nothing And lw <> "k" And lw <> "%" And lw <> "j" Then
            ' When there is no eclipse note, (lupZac = Nothing) is -1 and the void note moves up
            ' by 0.4533*wf rows into the free space.
            hlocate((n0 + o1) / 5.5 + 0.4533333333333333 * wf * (lupZac = Nothing), (m0 + o0) / 7 - 1.5333333333333334 * wf)
            kredka(12)
            hprint(lupJal, graph)
        End If
        grubosc = 2
        ' Aspect lines are drawn only when linasp=1, odkryj is empty and the chart is neither
        ' profection nor antiscia. Each shown body then gets two small circles of radius 1 and 2
        ' on the o4 circle. The skip rules copy the list loop, but here the year test uses yy1.
        If linasp = 1 And odkryj = "" And Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then
            Call linieAspektow(graph)
            For i = 1 To 20
                barwa2(i)
                If i = 6 And wysCer = False Then GoTo L2
                If i = 12 And wysEri = False Then GoTo L2
                If i = 16 And wysCzK = False Then GoTo L2
                If i = 17 And wysChi = False Then GoTo L2
                If i = 19 And wysVtx = False Then GoTo L2
                If i = 20 And wysPkt = False Then
                    If Strings.Left(horoskop, 6) <> "profek" And horoskop <> "antiscia" Then GoTo L2
                End If
                If (i = 13 Or i = 14 Or i > 18) And bezdom = "t" Then GoTo L2
                If (i = 6 Or i = 11 Or i = 12 Or i = 17) Then
                    If yy1 < -1 Or yy1 >= 2500 Or s1(i) = 1000 Then GoTo L2
                End If
                If i <> 18 Then
                    ' In these single-line Ifs the GoTo belongs to the inner If.
                    If horoskop = "mundoskop" Then If i = 13 Or i = 14 Or i = 16 Or i > 17 Then GoTo L2
                    If Strings.Left(horoskop, 6) = "profek" Or horoskop = "antiscia" Then
                        If i = 6 Or (i > 8 And i < 13) Or i = 16 Or i = 17 Or i = 19 Then GoTo L2
                    End If
                    If horoskop = "projekt" Then If ir = 1 And s1(i) = 1000 Or i > 12 Then GoTo L2

                    ' The body's angle is stb plus its position; stb is not assigned in this
                    ' branch.
                    mx = m0 - fnx(o4, stb + s1(i))     '' rysowanie pozycji planet
                    ny = n0 + fny(o4, stb + s1(i))
                    Call okrag(mx, ny, 1, barwa, graph)
                    Call okrag(mx, ny, 2, barwa, graph)
                End If
L2:         Next i
        ElseIf odkryj = "linie" Then
            ' The inner disc is filled to match the background: white when printing, for tlo 0 and
            ' 1, and for any tlo not listed, from the initial value. rysujLinie then draws over
            ' it.
            Dim grRectangle As New Rectangle((m0 + 7) - (o4), (n0 + 11) - (o4), 2 * (o4), 2 * (o4))
            If drukuj Then
                arabic = Brushes.White
            ElseIf tlo < 2 Then
                arabic = Brushes.White
            ElseIf tlo = 2 Then
                arabic = Brushes.LightSteelBlue
            ElseIf tlo = 3 Then
                arabic = Brushes.Navy
            ElseIf tlo = 4 Then
                arabic = Brushes.Silver
            ElseIf tlo = 5 Then
                arabic = Brushes.DimGray
            ElseIf tlo = 6 Then
                arabic = Brushes.Black
            End If
            graph.FillPie(arabic, grRectangle, 0.0F, 360.0F)
            Call rysujLinie(graph)
        ElseIf linasp = 0 And bezdom1 <> "t" Then
            barwa = atrament
            o4 = 0.22 * o0
            ' Without aspect lines, and unless bezdom1 is "t", house numbers are written inside
            ' the o4 circle, 7*wp further out, at the middle of each house.
            For biez = 1 To 12
                ' Normally (biez+6) mod 12 with 6 mapped to 12, so houses 1 to 12 are labelled
                ' 7…12, 1…6. For lw "w", j equals biez, with 0 mapped back to 12.
                j = (biez + 6 + 6 * (lw = "w")) Mod 12
                j = j - 12 * (biez = 6 And lw <> "w")
                j = j - 12 * (j = 0 And lw = "w")
                ' Each house's span is its cusp minus the next one, with 12 wrapping to 1 and the
                ' result taken into 0..360. The label sits at the cusp minus half that span,
                ' turned by stb=90-xx1(1).
                qa(biez) = xx1(biez) - xx1(biez + 1 + 12 * (biez = 12))
                qa(biez) = qa(biez) - 360 * Int(qa(biez) / 360)
                stb = 90 - xx1(1)
                mx = (m0 - fnx(o4 + 7 * wp, stb + xx1(biez) - qa(biez) / 2)) / wp
                ny = (n0 + fny(o4 + 7 * wp, stb + xx1(biez) - qa(biez) / 2)) / wp - 27 / wp - 3 * (wp - 2)
                ' Two-digit labels move 0.3*wp columns left, because (j>9) is -1.
                lupLocate(ny / 5.5, mx / 7 + 0.3 * wp * (j > 9))
                hSize(7.5 * wp)
                hName("Arial")
                lupPrint((j).ToString, graph)
            Next biez
        End If

        If Not drukuj Then
            barwa = atrament
        Else
            barwa = Color.Black
        End If
        ' The inner circle at the final o4 is drawn last, over the lines and labels, in black when
        ' printing.
        graph.DrawEllipse(New Pen(barwa, grubosc - (2 - grubosc) * (o4 = 1)), CSng((m0 + 7) - (o4)), CSng((n0 + 11) - (o4)), 2 * (o4), 2 * (o4))
        grubosc = 1
    End Sub
End Class
