' Sets up the form's menu for the current chart mode and computes a few values that chart drawing
' needs. These are the midpoint date of two charts, the motion codes of planets and planetoids,
' the year label and the equation of time. All routines communicate through module-level variables
' such as horoskop, odkryj, lw and jd rather than through parameters. retry turns the codes 1 and
' 2 from its kka1/kka2/kka3 arrays into the letters R and S, and rownanieCzasu writes its
' correction back into the shared time variables.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices.Marshal
Imports VB = Microsoft.VisualBasic


Partial Module Proced
    ''' <summary>
    ''' Menu visibility depends only on the global mode strings horoskop and odkryj plus a few
    ''' flags. Items that a branch does not mention keep whatever visibility they had before.
    ''' </summary>
    Public Sub przyciski()

        frmAstrolog.menuForm.Visible = True
        frmAstrolog.mnuRektyfikacja.Visible = horoskop = "radix" And odkryj = ""
        frmAstrolog.mnuRelokacja.Visible = horoskop = "radix" And odkryj = ""
        frmAstrolog.mnuDerywacja.Visible = horoskop = "radix" And odkryj = ""

        ' These four are hidden first, so each branch below only has to switch on the ones it
        ' needs.
        frmAstrolog.mnuNastepny.Visible = False
        frmAstrolog.mnuPoprzedni.Visible = False
        frmAstrolog.mnuHoroskop.Visible = False
        frmAstrolog.mnuDoradixu.Visible = False

        ' The "partner" branch is empty, so that mode keeps only the defaults above and the
        ' settings after the If block.
        If horoskop = "radix" Then

            frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
            frmAstrolog.mnuHoroskop.Visible = odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany" Or aw = "e"
            frmAstrolog.mnuDyspozytorzy.Visible = aw <> "e" And odkryj <> "dyspozytorzy"
            frmAstrolog.mnuFigury.Visible = aw <> "e" And odkryj <> "figury"
            frmAstrolog.mnuFigury.Visible = aw <> "e" And odkryj <> "figury"
            frmAstrolog.mnuSabianskie.Visible = bezdom = "n" And aw <> "e" And odkryj <> "sabiany"
        ElseIf horoskop = "partner" Then
        ElseIf horoskop = "zacma" Then
            ' In this branch odkryj selects the sub-view: equal to horoskop, empty (the main
            ' chart) or one of the detail views.
            If odkryj = horoskop Then
                frmAstrolog.mnuHoroskop.Visible = True
                frmAstrolog.mnuKontynuacja.Visible = True
            ElseIf odkryj = "" Then
                frmAstrolog.mnuHoroskop.Visible = nieradix = "Tranzyty"
                frmAstrolog.mnuDoradixu.Visible = nieradix <> "Tranzyty"
                frmAstrolog.mnuSabianskie.Visible = nieradix <> "Tranzyty"
                frmAstrolog.mnuFigury.Visible = nieradix <> "Tranzyty"
                frmAstrolog.mnuDyspozytorzy.Visible = lw = "f"
                frmAstrolog.mnuPowrot.Text = "Tabela"
                frmAstrolog.mnuPowrot.Visible = True
                ' Next appears while lfazy < lpzac and Previous while lfazy > 1. For example,
                ' lfazy = 1 and lpzac = 3 shows Next only.
                frmAstrolog.mnuNastepny.Visible = lfazy < lpzac
                frmAstrolog.mnuPoprzedni.Visible = lfazy > 1
            Else
                frmAstrolog.mnuHoroskop.Visible = odkryj = "dyspozytorzy" Or odkryj = "figury" Or odkryj = "sabiany"
                frmAstrolog.mnuSabianskie.Visible = odkryj <> "sabiany"
                frmAstrolog.mnuFigury.Visible = odkryj <> "figury"
                frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy"
                frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
            End If
        ElseIf horoskop = "tranzyty" Then
            frmAstrolog.mnuSabianskie.Visible = okresowe = "n" And (odkryj = "" Or odkryj = "figury" Or odkryj = "figtra" Or odkryj = "dyspozytorzy")
            frmAstrolog.mnuFigury.Visible = okresowe = "n" And Left(horoskop, 5) <> "dyrek" And horoskop <> "progrPry" And odkryj <> "figury" And odkryj <> "figtra"
            frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy" And okresowe = "n" And (horoskop = "progrSek" Or horoskop = "progrTer")
            frmAstrolog.mnuHoroskop.Visible = okresowe = "n" And odkryj = "figury" Or odkryj = "figtra" Or odkryj = "sabiany" Or odkryj = "dyspozytorzy"
            frmAstrolog.mnuInterpretuj.Visible = odkryj = ""
        ElseIf Right(horoskop, 5) = "zegar" Then
            frmAstrolog.mnuZmianaMiasta.Visible = True
            frmAstrolog.mnuZegAsp.Visible = True
            frmAstrolog.mnuCzas.Visible = True
        ElseIf horoskop = "solariusz" Then
            frmAstrolog.mnuKontynuacja.Visible = bezdom = "n" And odkryj = "dyspozytorzy" And gFlag = 1
            frmAstrolog.mnuSabianskie.Visible = odkryj <> "sabiany"
            frmAstrolog.mnuFigury.Visible = odkryj <> "figury"
            frmAstrolog.mnuDyspozytorzy.Visible = odkryj <> "dyspozytorzy"
            frmAstrolog.mnuNastepny.Visible = odkryj <> "dyspozytorzy" And odkryj <> "figury" And odkryj <> "sabiany"
            frmAstrolog.mnuPoprzedni.Visible = odkryj <> "dyspozytorzy" And odkryj <> "figury" And odkryj <> "sabiany"
            frmAstrolog.mnuDoradixu.Visible = odkryj <> "dyspozytorzy" And odkryj <> "figury" And odkryj <> "sabiany"
            frmAstrolog.mnuHoroskop.Visible = odkryj = "figury" Or odkryj = "dyspozytorzy" Or odkryj = "sabiany"
        ElseIf horoskop = "tranefem" And odkryj = "zacma" Then
            frmAstrolog.mnuHoroskop.Visible = True
            frmAstrolog.mnuNastepny.Visible = lfazy < lpzac
            frmAstrolog.mnuPoprzedni.Visible = lfazy > 1
            frmAstrolog.mnuPowrot.Text = "Tabela"
            frmAstrolog.mnuPowrot.Visible = True
        End If

        ' In VB, And binds tighter than Or, so this is true when any Or-separated group holds. It
        ' overrides the value set for mnuInterpretuj inside the If block.
        frmAstrolog.mnuInterpretuj.Visible = (horoskop = "radix" Or horoskop = "tranzyty" Or horoskop = "tranzegar" Or horoskop = "solariusz") And odkryj = "" Or horoskop = "radix" And odkryj = "sabiany" Or horoskop = "tranzOkres" Or lw = "k" Or lw = "p"
        frmAstrolog.mnuNowy.Visible = lw <> "z"

        frmAstrolog.imgLupa.Visible = (typ = 1 And odkryj = "" And tabele = 0 And okresowe = "n")
        frmAstrolog.mnuMenu.Visible = True
        frmAstrolog.mnuKopia.Visible = lupka = False


    End Sub
    ''' <summary>
    ''' Uses the mean of jdA and jdB as the working jd before dete and datakal run. sd takes sdA
    ''' only when both charts agree on it and it differs from sysd.
    ''' </summary>
    Public Sub relacja()
        jd = (jdA + jdB) / 2
        dete()
        sc = "0" : unic = uniw
        datakal(5)
        If sysd <> sdA And sdA = sdB Then sd = sdA
    End Sub
    ''' <summary>
    ''' Sets ka(ipoz) to 2 when the gap between w and s is below a per-body threshold, to 1 for one
    ''' direction of change and to 0 otherwise. Only bodies 3 to 12 and 17 are handled, plus 15 and
    ''' 18 when iDruk(15) = 1.
    ''' </summary>
    Public Sub retrograd(ipoz As Short)
        Dim b As String
        Dim a As Double

        b = "360120048030015009003002001001006030"
        If ipoz > 2 And ipoz < 13 Or (ipoz = 15 Or ipoz = 18) And iDruk(15) = 1 Or ipoz = 17 Then
            ' CShort(True) is -1, so the flags subtract from the index. ipoz = 3 reads chars 1 to
            ' 3, ipoz = 17 gives 3*(15-4)-2 = 31, and ipoz = 15 or 18 with iDruk(15) = 1 both give
            ' 34, so they share the last field.
            a = Val(Mid(b, 3 * (ipoz - 2 + 4 * CShort(ipoz = 17 Or ipoz = 18 And iDruk(15) = 1) + CShort(ipoz = 15 And iDruk(15) = 1)) - 2, 3))
            ' The difference is multiplied by 3600 before the comparison with a. A gap over 60 is
            ' treated as crossing 0/360, so 360 minus the gap is tested instead. For example, w =
            ' 359.9 and s = 0.1 gives 0.2.
            If horoskop <> "planetyTab" And (3600 * Math.Abs(w(ipoz) - s(ipoz)) < a And Math.Abs(w(ipoz) - s(ipoz)) < 60 Or 3600 * (360 - Math.Abs(w(ipoz) - s(ipoz))) < a And Math.Abs(w(ipoz) - s(ipoz)) > 60) Then
                ka(ipoz) = 2
            ElseIf s(ipoz) < w(ipoz) And Math.Abs(w(ipoz) - s(ipoz)) < 60 Or s(ipoz) > w(ipoz) And Math.Abs(w(ipoz) - s(ipoz)) > 60 Then
                ka(ipoz) = 1
            Else
                ka(ipoz) = 0
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same classification as retrograd, but for planetoid j using wpa/pa and storing the code in
    ''' kapa. The local s hides the module array s used there.
    ''' </summary>
    Public Sub retrogradPlanetoid(j As Short)
        Dim s As String
        Dim a As Double

        s = "303030300601"
        ' The table has six 2-digit fields. j = 3 reads Mid(s, 5, 2).
        a = Val(Mid(s, 2 * j - 1, 2))
        If horoskop <> "planetyTab" And (3600 * Math.Abs(wpa(j) - pa(j)) < a And Math.Abs(wpa(j) - pa(j)) < 60 Or 3600 * (360 - Math.Abs(wpa(j) - pa(j))) < a And Math.Abs(wpa(j) - pa(j)) > 60) Then
            kapa(j) = 2
        ElseIf pa(j) < wpa(j) And Math.Abs(wpa(j) - pa(j)) < 60 Or pa(j) > wpa(j) And Math.Abs(wpa(j) - pa(j)) > 60 Then
            kapa(j) = 1
        Else
            kapa(j) = 0
        End If
    End Sub
    ''' <summary>
    ''' Draws the motion letter for body i at the current wiersz/kolumna position, or returns early
    ''' when that body or chart mode shows none.
    ''' </summary>
    Public Sub retry(i As Short, graph As Graphics)
        If Left(horoskop, 10) = "planetoidy" And nrkol = 1 Then
            If i = 1 And wysCer Or i = 6 And wysEri Then
                Exit Sub
            End If
        Else
            If i = 6 And Not wysCer Or i = 12 And Not wysEri Or i = 16 And Not wysCzK Or i = 17 And Not wysChi Then
                Exit Sub
            ElseIf lw = "%" Or lw = "k" Or typ > 1 And (nrkol = 0 And (nieradixA = "Projekt" Or nieradixA = "Kontakt" Or nieradixA = "Wektor chwili") Or nrkol = 1 And (nieradixB = "Projekt" Or nieradixB = "Kontakt" Or nieradixB = "Wektor chwili") Or nrkol = 2 And (nieradix3 = "Projekt" Or nieradix3 = "Kontakt" Or nieradix3 = "Wektor chwili")) Then
                Exit Sub
            ElseIf lw = "h" Or Left(horoskop, 6) = "harmon" Or nieradixA = "Harmoniczna" And (horoskop = "tranzyty" Or lw = "p" Or lw = "3") Or nieradixB = "Harmoniczna" And (lw = "p" Or lw = "3") Or nieradix3 = "Harmoniczna" And lw = "3" Then
                Exit Sub
            ElseIf i < 3 Or i > 12 And i < 15 Or i = 16 Or (i = 15 Or i = 18) And iDruk(15) = 0 Then
                Exit Sub
            End If
        End If

        hName("Arial")
        hSize(8)
        If Left(horoskop, 10) = "planetoidy" And nrkol = 1 Then
            ' The CShort flags are -1 when true, so the offsets shift left. For example, i = 3
            ' lands at kolumna - 1.2.
            hlocate(wiersz + 2, kolumna + 0.9 * CShort(i = 2) + 1.2 * CShort(i = 3) + 1.1 * CShort(i = 4) + 0.6 * CShort(i = 5))
        Else
            ' For i = 15 the row offset cancels to wiersz and the column becomes kolumna - 0.6 -
            ' 0.8 = kolumna - 1.4.
            hlocate(wiersz + 2 + 2 * CShort(i = 15) + 0.5 * CShort(i = 18), kolumna - 0.6 + 0.3 * CShort(i = 3 Or i = 4 Or i = 10 Or i = 11) + 1 * CShort(i = 5) + 0.7 * CShort(i = 6 Or i = 9) + 0.8 * CShort(i = 18 Or i = 15))
        End If
        kredka(12)
        ' Which code array is read depends on nrkol and typ. Only codes 1 and 2 print, as Chr(82)
        ' "R" and Chr(83) "S".
        If (nrkol = 0 And typ = 1 Or nrkol = 1 And typ > 1) And kka1(i) > 0 And kka1(i) < 3 Then
            hprint(Chr(81 + kka1(i)), graph)
        ElseIf nrkol = 0 And typ > 1 And kka2(i) > 0 And kka2(i) < 3 Then
            hprint(Chr(81 + kka2(i)), graph)
        ElseIf nrkol = 2 And typ > 1 And kka3(i) > 0 And kka3(i) < 3 Then
            hprint(Chr(81 + kka3(i)), graph)
        End If
    End Sub
    ''' <summary>
    ''' Str puts a leading space before positive years. Year 0 and below are printed as |y - 1| with
    ''' " p.n.e.", so y = 0 gives 1 and y = -1 gives 2.
    ''' </summary>
    Public Sub rok(graph As Graphics)
        If y > 0 Then
            hprint(Str(y), graph)
        Else
            hprint(Str(Math.Abs(y - 1)) + " p.n.e.", graph)
        End If
    End Sub
    ''' <summary>
    ''' Computes the equation of time into popczas and, depending on par, applies it to lg (par 1)
    ''' or shifts jd back (par 2) or forward (par 3). Any other par only sets popczas. When cmp is
    ''' false popczas is zeroed and nothing else changes.
    ''' </summary>
    Public Sub rownanieCzasu(par As Integer)

        If cmp Then
            Dim tu, l, ms, e, j2000 As Double

            ' tn counts Julian centuries from J2000.0 (JD 2451545.0), and tu counts millennia.
            tn = (jd - 2451545.0) / 36525
            tu = tn / 10
            'rownanie czasu
            l = 280.4664567 + 360007.6982779 * tu + 0.03032028 * tu ^ 2 + tu ^ 3 / 49931 - tu ^ 4 / 15299 - tu ^ 5 / 1988000.0
            ' l and ms are reduced into 0..360 with Int, which floors, so negative angles also
            ' wrap correctly.
            l = l - 360 * Int(l / 360)
            ms = 357.5291 + 35999.0503 * tn - 0.0001559 * tn ^ 2 - 0.00000048 * tn ^ 3
            ms = ms - 360 * Int(ms / 360)
            e = 0.016708617 - 0.000042037 * tn - 0.0000001236 * tn ^ 2
            ' epsylon runs just before eps is read on the next line.
            epsylon()
            j2000 = Math.Tan(eps / 2) * Math.Tan(eps / 2)
            popczas = j2000 * Math.Sin(2 * l * q) - 2 * e * Math.Sin(ms * q) + 4 * e * j2000 * Math.Sin(ms * q) * Math.Cos(2 * l * q) - 0.5 * j2000 ^ 2 * Math.Sin(4 * l * q) - 1.25 * e ^ 2 * Math.Sin(2 * ms * q)
            popczas = popczas / q / 15
            If par = 1 Then
                ' 1.00273790935 is the sidereal-to-solar time ratio. lg is then wrapped into
                ' 0..24, and lc is 15 times it.
                lg = lg - popczas * 1.00273790935
                lg = lg - 24 * Int(lg / 24)
                lc = 15 * lg
            ElseIf par = 2 Then
                jd = jd - popczas / 24
            ElseIf par = 3 Then
                jd = jd + popczas / 24
            End If
        Else
            popczas = 0
        End If
    End Sub

End Module
