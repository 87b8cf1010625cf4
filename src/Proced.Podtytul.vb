' Builds a human-readable Polish subtitle for the current chart or calculation and shows it in the
' main window's caption. The inputs are not declared here: the chart kind in horoskop and the
' modifier strings aw, lw, bewu, zw and bw. They must be set before the call. The result goes into
' podtytuł, which is then written to frmAstrolog.Text. For the "doradixu" kind the routine also
' rewrites horoskop to a concrete chart kind, so code that runs after it sees the resolved kind
' instead of "doradixu".
Imports WindowsApplication.Deklar

Partial Module Proced

    ''' <summary>
    ''' Takes no arguments and returns nothing; the effects are podtytuł, the form caption and, in
    ''' one branch, horoskop. The branches form one ElseIf chain, so only the first matching test
    ''' runs. Some kinds share a title: "kalendarzBio" and "biodynamika" both give the same
    ''' biodynamic calendar text.
    ''' </summary>
    Sub wpiszPodtytuł()
        ' Clearing first means any combination the chain does not recognise leaves podtytuł as
        ' Nothing instead of a stale title from an earlier call.
        podtytuł = Nothing
        ' Radix is the only top-level kind whose title also depends on aw; the sub-tests below are
        ' separate statements, not part of the outer chain.
        If horoskop = "radix" Then
            ' These are single-line Ifs, so this line and the next both run whenever horoskop is
            ' "radix". Because each aw test is exclusive, at most one of them assigns. For
            ' example, aw = "l" matches nothing here and is picked up on the next line as
            ' relocation. An aw outside "", "e", "l" and "r" leaves podtytuł as Nothing.
            If aw = "" Then podtytuł = "HOROSKOP RADIX" Else If aw = "e" Then podtytuł = "HOROSKOP RADIX - DERYWACJA"
            ' This runs after the line above regardless of its outcome, which is harmless because
            ' "l" and "r" cannot match there.
            If aw = "l" Then podtytuł = "HOROSKOP RADIX - RELOKACJA" Else If aw = "r" Then podtytuł = "HOROSKOP RADIX - REKTYFIKACJA"
        Else If horoskop = "partner" Then : podtytuł = "HOROSKOP PORÓWNAWCZY"
        Else If horoskop = "potrojny" Then : podtytuł = "HOROSKOP POTRÓJNY"
        Else If horoskop = "kontaktKrot" Then : podtytuł = "HOROSKOP KONTAKTOWY PO KRÓTSZYM ŁUKU"
        Else If horoskop = "kontaktMlod" Then : podtytuł = "HOROSKOP KONTAKTOWY OD OSOBY MŁODSZEJ DO STARSZEJ"
        Else If horoskop = "kontaktStar" Then : podtytuł = "HOROSKOP KONTAKTOWY OD OSOBY STARSZEJ DO MŁODSZEJ"
        Else If horoskop = "wektor" Then : podtytuł = "WEKTOR CHWILI"
        Else If horoskop = "relacja" Then : podtytuł = "HOROSKOP RELACYJNY"
        Else If horoskop = "węzły księżycowe" Then : podtytuł = "HOROSKOP WĘZŁÓW KSIĘŻYCOWYCH"
        Else If horoskop = "poczęcie" Then : podtytuł = "HOROSKOP POCZĘCIOWY"
        Else If horoskop = "horarna" Then : podtytuł = "HOROSKOP HORARNY"
        Else If horoskop = "horefemer" Then : podtytuł = "HOROSKOP EFEMERYDALNY"
        Else If horoskop = "tranzyty" Then : podtytuł = "HOROSKOP TRANZYTOWY"
        Else If horoskop = "tranzegar" Then : podtytuł = "ZEGAR TRANZYTOWY"
        Else If horoskop = "tranzOkres" Then : podtytuł = "TRANZYTY OKRESOWE"
        Else If horoskop = "szukAspPla" Then : podtytuł = "SZUKANIE ASPEKTU TRANZYTOWEGO DO PLANETY RADIX"
        Else If horoskop = "szukAspDom" Then : podtytuł = "SZUKANIE ASPEKTU TRANZYTOWEGO DO WIERZCHOŁKA DOMU"
        Else If horoskop = "krysztalyPla" Then : podtytuł = "TABELE ASPEKTÓW TRANZYTOWYCH WYBRANEJ PLANETY DO PLANETY RADIX"
        Else If horoskop = "krysztalyDom" Then : podtytuł = "TABELE ASPEKTÓW TRANZYTOWYCH WYBRANEJ PLANETY DO WIERZCHOŁKA DOMU"
        Else If horoskop = "figuryTranzyt" Then : podtytuł = "FIGURY TRANZYTOWE"
        Else If horoskop = "kalendarzTranzyt" Then : podtytuł = "KALENDARZ TRANZYTOWY"
        Else If horoskop = "kalendarzBio" Then : podtytuł = "KALENDARZ BIODYNAMICZNY"
        Else If horoskop = "kalendarz" Then : podtytuł = "KALENDARZ EFEMERYDALNY"
        Else If horoskop = "progrPryGou" Then : podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY wg GOUCHONA"
        Else If horoskop = "progrPryRze" Then : podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY RZECZYWISTY"
        Else If horoskop = "progrPryZod" Then : podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY ZODIAKALNY"
        Else If horoskop = "progrSek" Then : podtytuł = "HOROSKOP PROGRESYWNY SEKUNDARNY"
        Else If horoskop = "progrTer" Then : podtytuł = "HOROSKOP PROGRESYWNY TERCJARNY"
        Else If horoskop = "progrOkresPryGou" Then : podtytuł = "PROGRESJE PRYMARNE OKRESOWE wg GOUCHONA"
        Else If horoskop = "progrOkresPryRze" Then : podtytuł = "PROGRESJE PRYMARNE OKRESOWE RZECZYWISTE"
        Else If horoskop = "progrOkresPryZod" Then : podtytuł = "PROGRESJE PRYMARNE OKRESOWE ZODIAKALNE"
        Else If horoskop = "progrOkresSek" Then : podtytuł = "PROGRESJE SEKUNDARNE OKRESOWE"
        Else If horoskop = "progrOkresTer" Then : podtytuł = "PROGRESJE TERCJARNE OKRESOWE"
        Else If horoskop = "dyrekPry" Then : podtytuł = "HOROSKOP DYREKCYJNY PRYMARNY"
        Else If horoskop = "dyrekOkresPry" Then : podtytuł = "DYREKCJE OKRESOWE PRYMARNE"
        Else If horoskop = "dyrekSol" Then : podtytuł = "HOROSKOP DYREKCYJNY ŁUKU SOLARNEGO"
        Else If horoskop = "dyrekOkresSol" Then : podtytuł = "DYREKCJE OKRESOWE ŁUKU SOLARNEGO"
        Else If horoskop = "tranzOkresDyr" Then : podtytuł = "TRANZYTY OKRESOWE DO DYREKCJI"
        Else If horoskop = "doradixu" Then
            ' lw picks the family (t, j, o) and aw picks the variant within it. The matching kind
            ' is copied back into horoskop. For example, lw = "o" with aw = "3" gives the tertiary
            ' progression title and sets horoskop to "progrTer". lw = "t" ignores aw. Any other
            ' pair leaves podtytuł Nothing and horoskop still "doradixu".
            If lw = "t" Then : podtytuł = "HOROSKOP TRANZYTOWY" : horoskop = "tranzyty"
            Else If lw = "j" And aw = "1" Then : podtytuł = "HOROSKOP DYREKCYJNY PRYMARNY" : horoskop = "dyrekPry"
            Else If lw = "j" And aw = "2" Then : podtytuł = "HOROSKOP DYREKCYJNY ŁUKU SOLARNEGO" : horoskop = "dyrekSol"
            Else If lw = "o" And aw = "1" Then : podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY wg GOUCHONA" : horoskop = "progrPryGou"
            Else If lw = "o" And aw = "2" Then : podtytuł = "HOROSKOP PROGRESYWNY SEKUNDARNY" : horoskop = "progrSek"
            Else If lw = "o" And aw = "3" Then : podtytuł = "HOROSKOP PROGRESYWNY TERCJARNY" : horoskop = "progrTer"
            Else If lw = "o" And aw = "4" Then : podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY RZECZYWISTY" : horoskop = "progrPryRze"
            Else If lw = "o" And aw = "5" Then : podtytuł = "HOROSKOP PROGRESYWNY PRYMARNY ZODIAKALNY" : horoskop = "progrPryZod"
            End If
        Else If horoskop = "solariusz" Then : podtytuł = "SOLARIUSZ"
        Else If horoskop = "lunariusz" Then : podtytuł = "LUNARIUSZ"
        Else If horoskop = "planetariusz" Then
            ' bewu is compared as a string, and only "3" through "12" are mapped. For example,
            ' bewu = "6" gives the Ceres title. Other values leave podtytuł Nothing.
            If bewu = "3" Then : podtytuł = "PLANETARIUSZ - MERKURY"
            Else If bewu = "4" Then : podtytuł = "PLANETARIUSZ - WENUS"
            Else If bewu = "5" Then : podtytuł = "PLANETARIUSZ - MARS"
            Else If bewu = "6" Then : podtytuł = "PLANETARIUSZ - CERES"
            Else If bewu = "7" Then : podtytuł = "PLANETARIUSZ - JOWISZ"
            Else If bewu = "8" Then : podtytuł = "PLANETARIUSZ - SATURN"
            Else If bewu = "9" Then : podtytuł = "PLANETARIUSZ - URAN"
            Else If bewu = "10" Then : podtytuł = "PLANETARIUSZ - NEPTUN"
            Else If bewu = "11" Then : podtytuł = "PLANETARIUSZ - PLUTON"
            Else If bewu = "12" Then : podtytuł = "PLANETARIUSZ - ERIS"
            End If
        Else If horoskop = "midpunktyRad" Then : podtytuł = "MIDPUNKTY RADIXOWE"
        Else If horoskop = "midpunktyTra" Then : podtytuł = "TRANZYTY DO MIDPUNKTÓW"
        Else If horoskop = "arabskieRad" Then : podtytuł = "PUNKTY ARABSKIE"
        Else If horoskop = "arabskieOkres" Then : podtytuł = "TRANZYTY DO PUNKTÓW ARABSKICH"
        Else If horoskop = "gwiazdy38" Then : podtytuł = "38 NAJWAŻNIEJSZYCH GWIAZD STAŁYCH DO 1m9"
        Else If horoskop = "gwiazdy126" Then : podtytuł = "126 WAŻNIEJSZYCH GWIAZD STAŁYCH"
        Else If horoskop = "gwiazdyPrecesja" Then : podtytuł = "TRANZYTY PREZECYJNE GWIAZD"
        Else If horoskop = "gwiazdySfer" Then : podtytuł = "WSPÓŁRZĘDNE SFERYCZNE GWIAZD"
        Else If horoskop = "planetoidy" Then : podtytuł = "PLANETOIDY RADIX"
        Else If horoskop = "planetoidyTran" Then : podtytuł = "TRANZYTY PLANETOID"
        Else If horoskop = "planetoidyOkres" Then : podtytuł = "TRANZYTY DO PLANETOID"
        Else If horoskop = "planetyTab" Then : podtytuł = "TABELARYCZNE EFEMERYDY PLANETARNE"
        Else If horoskop = "efemerGraficz" Then : podtytuł = "EFEMERYDY GRAFICZNE"
        Else If horoskop = "efemedyn" Then : podtytuł = "EFEMERYDY DYNAMICZNE"
        Else If horoskop = "aspektyEfemGraf" Then : podtytuł = "ASPEKTY EFEMERYDALNE GRAFICZNE"
        Else If horoskop = "aspektyEfemTab" Then : podtytuł = "ASPEKTY EFEMERYDALNE TABELARYCZNE"
        Else If horoskop = "aspefedyn" Then : podtytuł = "ASPEKTY EFEMERYDALNE DYNAMICZNE"
        Else If horoskop = "sfera" Then : podtytuł = "WSPÓŁRZEDNE SFERYCZNE PLANET"
        Else If horoskop = "cykle" Then : podtytuł = "CYKLE DEKLINACYJNE PLANET"
        Else If horoskop = "aspekty" Then : podtytuł = "SZUKANIE ASPEKTU PLANETARNEGO"
        Else If horoskop = "ingresy" Then : podtytuł = "SZUKANIE INGRESU PLANETARNEGO"
        Else If horoskop = "krysztaly" Then : podtytuł = "TABELE I LINIE ASPEKTÓW EFEMERYDALNYCH"
        Else If horoskop = "zacma" Or (horoskop = "tranefem" And (zw = "6" Or zw = "7")) Then
            ' The branch condition admits "zacma" with any zw, but "tranefem" only with zw "6" or
            ' "7". A "zacma" call with another zw therefore ends with no subtitle.
            If zw = "6" Then
                ' zw = "6" selects lunar eclipses.
                podtytuł = "ZAĆMIENIA KSIĘŻYCA"
            Else If zw = "7" Then
                ' zw = "7" selects solar eclipses.
                podtytuł = "ZAĆMIENIA SŁOŃCA"
            End If
        Else If horoskop = "fazy" Or (horoskop = "tranefem" And aw = "10") Then
            ' Reached for "fazy", or for "tranefem" with aw = "10" when zw is not "6" or "7". The
            ' eclipse test comes first, so "tranefem" with zw = "6" and aw = "10" gets the eclipse
            ' title. A "tranefem" matching neither branch reaches no later test and stays Nothing.
            podtytuł = "FAZY KSIĘŻYCA"
        Else If horoskop = "pusty" And bw = "jałowy" Then
            ' "pusty" only gets a title together with bw = "jałowy"; with any other bw it falls
            ' through and later tests do not match it.
            podtytuł = "JAŁOWY BIEG KSIĘŻYCA"
        Else If bw = "Leonowe" Then
            ' This test looks only at bw, so any horoskop not matched earlier enters here when bw
            ' is "Leonowe". If that horoskop is not one of the three below, podtytuł stays Nothing
            ' and the later kinds such as "agnihotra" are not reached.
            If horoskop = "Leondoby" Then
                ' Lunar days.
                podtytuł = "DOBY KSIĘŻYCOWE"
            Else If horoskop = "Leondomy" Then
                ' Lunar houses.
                podtytuł = "DOMY KSIĘŻYCOWE"
            Else If horoskop = "Leonpasma" Then
                ' Lunar placement bands.
                podtytuł = "PASMA POSADOWIENIA KSIĘŻYCA"
            End If
        Else If horoskop = "horyzont" Then
            ' Here bw holds a body number as a string, from "1" (Sun) to "12" (Eris), using the
            ' same numbering as the planetary return branch from 3 upward. Other values leave
            ' podtytuł Nothing.
            If bw = "1" Then
                ' bw = "1": Sun.
                podtytuł = "WSCHODY I ZACHODY SŁOŃCA"
            Else If bw = "2" Then
                ' bw = "2": Moon.
                podtytuł = "WSCHODY I ZACHODY KSIĘŻYCA"
            Else If bw = "3" Then
                ' bw = "3": Mercury.
                podtytuł = "WSCHODY I ZACHODY MERKUREGO"
            Else If bw = "4" Then
                ' bw = "4": Venus.
                podtytuł = "WSCHODY I ZACHODY WENUS"
            Else If bw = "5" Then
                ' bw = "5": Mars.
                podtytuł = "WSCHODY I ZACHODY MARSA"
            Else If bw = "6" Then
                ' bw = "6": Ceres.
                podtytuł = "WSCHODY I ZACHODY CERES"
            Else If bw = "7" Then
                ' bw = "7": Jupiter.
                podtytuł = "WSCHODY I ZACHODY JOWISZA"
            Else If bw = "8" Then
                ' bw = "8": Saturn.
                podtytuł = "WSCHODY I ZACHODY SATURNA"
            Else If bw = "9" Then
                ' bw = "9": Uranus.
                podtytuł = "WSCHODY I ZACHODY URANA"
            Else If bw = "10" Then
                ' bw = "10": Neptune.
                podtytuł = "WSCHODY I ZACHODY NEPTUNA"
            Else If bw = "11" Then
                ' bw = "11": Pluto.
                podtytuł = "WSCHODY I ZACHODY PLUTONA"
            Else If bw = "12" Then
                ' bw = "12": Eris.
                podtytuł = "WSCHODY I ZACHODY ERIS"
            End If
        Else If horoskop = "agnihotra" Then : podtytuł = "CZASY PALENIA AGNIHOTRY"
        Else If horoskop = "tattwy" Then : podtytuł = "KALENDARZ TATTWICZNY"
        Else If horoskop = "astrokar" Then : podtytuł = "ASTROKARTOGRAFIA - " & astromapa
        Else If horoskop = "harmon" Then : podtytuł = "NATALNY HOROSKOP HARMONICZNY"
        Else If horoskop = "harmonpor" Then : podtytuł = "PARTNERSKI HOROSKOP HARMONICZNY"
        Else If horoskop = "harmontra" Then : podtytuł = "TRANZYTOWY HOROSKOP HARMONICZNY"
        Else If horoskop = "okresharmontra" Then : podtytuł = "OKRESOWE TRANZYTY HARMONICZNE"
        Else If horoskop = "harmondyrpry" Then : podtytuł = "DYREKCYJNY PRYMARNY HOROSKOP HARMONICZNY"
        Else If horoskop = "okresharmondyrpry" Then : podtytuł = "OKRESOWE PRYMARNE DYREKCJE HARMONICZNE"
        Else If horoskop = "harmondyrsol" Then : podtytuł = "DYREKCYJNY HOROSKOP HARMONICZNY ŁUKU SOLARNEGO"
        Else If horoskop = "okresharmondyrsol" Then : podtytuł = "OKRESOWE DYREKCJE HARMONICZNE LUKU SOLARNEGO"
        Else If horoskop = "przestrzen" Then : podtytuł = "PRZESTRZEŃ LOKALNA"
        Else If horoskop = "jonas" Then : podtytuł = "CYKL JONASA"
        Else If horoskop = "biorytmy" Then : podtytuł = "BIORYTMY"
        Else If horoskop = "biodynamika" Then : podtytuł = "KALENDARZ BIODYNAMICZNY"
        End If
        ' The & operator treats Nothing as an empty string, so an unmatched case still produces a
        ' caption, just the fixed prefix followed by "Dane: " and no subtitle.
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO  Dane: " & podtytuł
    End Sub

End Module
