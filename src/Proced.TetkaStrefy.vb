' Finds the shared value tetka for the place in mt, l1m and b1m, and leaves "0" when nothing is
' found. When mpol is "p" it scans the miasto tables. Otherwise it first looks the country in ptw
' up in a fixed chain of names. That chain gives either a numeric tetka, or tetka "s" with one
' value in sc. Only when neither applies does it scan the city tables by name, country and both
' coordinates. An "s" result also fills the shared strefa1 to strefa5, sc and scdek, which callers
' read after the call returns.
Partial Module Proced
    Sub ZnajdzTetke()
        ' This is the default result; every path that finds nothing leaves it as "0" or puts "0"
        ' back.
        tetka = "0"
        Dim miasta As Short
        Dim ostatni As Short

        ' The "p" mode matches on name and the two coordinates only, with no country check, and
        ' takes tetka straight from miastost.
        If mpol = "p" Then
            ostatni = LastMiasta
            For miasta = 1 To ostatni
                ' Only the name is trimmed; l1m and b1m must be equal exactly, so a coordinate
                ' that differs in any way gives no match.
                If Trim(miasto(miasta)) = mt And miastosd(miasta) = l1m And miastoss(miasta) = b1m Then
                    tetka = Trim(miastost(miasta))
                    ' Leaving early keeps miasta at the matched index, which the check after both
                    ' branches relies on.
                    Exit For
                End If
            Next

        Else

            ' Countries in this first group of branches get one fixed sc value and tetka "s" with
            ' no table lookup; for example, ptw "Burma" gives sc "6.5". Names must match exactly,
            ' spelling and case included.
            If ptw = "Burkina Faso" Or ptw = "Ivory Coast" Or ptw = "Sao Tome and Principe" Or ptw = "Togo" Or ptw = "Western Sahara" Then
                sc = "0"
                tetka = "s"
            ElseIf ptw = "Angola" Or ptw = "Cameroon" Or ptw = "Central African Republic" Or ptw = "Congo" Or ptw = "Gabon" Or ptw = "Nigeria" Then
                sc = "1"
                tetka = "s"
            ElseIf ptw = "Burundi" Or ptw = "Malavi" Or ptw = "Mozambique" Or ptw = "Rwanda" Or ptw = "Swaziland" Or ptw = "Zambia" Or ptw = "Zimbabwe" Then
                sc = "2"
                tetka = "s"
            ElseIf ptw = "Comoros" Or ptw = "Djibouti" Or ptw = "Kuwait" Or ptw = "North Yemen" Or ptw = "South Yemen" Then
                sc = "3"
                tetka = "s"
            ElseIf ptw = "Mauritius" Or ptw = "Oman" Or ptw = "Seychelles" Or ptw = "United Arab Emirates" Then
                sc = "4"
                tetka = "s"
            ElseIf ptw = "Maldives" Then
                sc = "5"
                tetka = "s"
            ElseIf ptw = "Burma" Then
                sc = "6.5"
                tetka = "s"
            ElseIf ptw = "Solomon Islands" Then
                sc = "11"
                tetka = "s"
            ElseIf ptw = "Fiji" Or ptw = "Tuvalu" Then
                sc = "12"
                tetka = "s"
            ElseIf ptw = "Senegal" Then
                sc = "-1"
                tetka = "s"
            ElseIf ptw = "Antiqua and Barbuda" Or ptw = "Dominica" Or ptw = "Grenada" Or ptw = "St. Kitts-Nevis" Or ptw = "St. Lucia" Or ptw = "St. Vincent" Or ptw = "Trinidad and Tobaco" Then
                sc = "-4"
                tetka = "s"
            ElseIf ptw = "Colombia" Then
                sc = "-5"
                tetka = "s"
            ElseIf ptw = "Western Samoa" Then
                sc = "-12"
                tetka = "s"
            ElseIf ptw = "Albania" Then
                ' From here on, a country yields a numeric tetka string directly, and sc keeps
                ' whatever value it had before.
                tetka = "12"
            ElseIf ptw = "Andorra" Then
                tetka = "121"
            ElseIf ptw = "Armenia" Then
                tetka = "122"
            ElseIf ptw = "Austria" Then
                tetka = "9"
            ElseIf ptw = "Belgium" Then
                tetka = "18"
            ElseIf ptw = "Bosnia i Herzegovina" Or ptw = "Kosovo" Or ptw = "Crna Gora" Or ptw = "Croatia" Or ptw = "Serbia" Or ptw = "Slovenia" Then
                tetka = "19"
            ElseIf ptw = "Cyprus" Then
                tetka = "22"
            ElseIf ptw = "Czechy" Or ptw = "Slovakia" Then
                tetka = "8"
            ElseIf ptw = "Denmark" Then
                tetka = "23"
            ElseIf ptw = "Estonia" Then
                tetka = "29"
            ElseIf ptw = "Fareoe Islands" Then
                tetka = "30"
            ElseIf ptw = "Finland" Then
                tetka = "31"
            ElseIf ptw = "Gibraltar" Then
                tetka = "72"
            ElseIf ptw = "Greece" Then
                tetka = "73"
            ElseIf ptw = "Guernesey" Then
                tetka = "74"
            ElseIf ptw = "Hungary" Then
                tetka = "10"
            ElseIf ptw = "Ireland" Then
                tetka = "76"
            ElseIf ptw = "Ireland Northern" Then
                tetka = "77"
            ElseIf ptw = "Isla de Man" Then
                tetka = "24"
            ElseIf ptw = "Island" Then
                tetka = "75"
            ElseIf ptw = "Jersey" Then
                tetka = "86"
            ElseIf ptw = "Kyrgystan" Then
                tetka = "93"
            ElseIf ptw = "Latvia" Then
                tetka = "94"
            ElseIf ptw = "Liechtenstein" Then
                tetka = "95"
            ElseIf ptw = "Lithuania" Then
                tetka = "96"
            ElseIf ptw = "Luxembourg" Then
                tetka = "97"
            ElseIf ptw = "Macedonia" Then
                tetka = "98"
            ElseIf ptw = "Malta" Then
                tetka = "99"
            ElseIf ptw = "Monaco" Then
                tetka = "102"
            ElseIf ptw = "Norway" Then
                tetka = "112"
            ElseIf ptw = "Romania" Then
                tetka = "116"
            ElseIf ptw = "San Marino" Then
                tetka = "82"
            ElseIf ptw = "Scotland" Then
                tetka = "117"
            ElseIf ptw = "Sweden" Then
                tetka = "126"
            ElseIf ptw = "Switzerland" Then
                tetka = "127"
            ElseIf ptw = "Tajikistan" Then
                tetka = "128"
            ElseIf ptw = "Turkmenistan" Then
                tetka = "132"
            ElseIf ptw = "USA AR" Then
                tetka = "251"
            ElseIf ptw = "USA CA" Then
                tetka = "252"
            ElseIf ptw = "USA DC" Then
                tetka = "272"
            ElseIf ptw = "USA GI" Then
                tetka = "304"
            ElseIf ptw = "USA PR" Then
                tetka = "1165"
            ElseIf ptw = "USA SC" Then
                tetka = "1168"
            ElseIf ptw = "USA WY" Then
                tetka = "1384"
            End If

            ' A fixed-value country has a single value, so strefa1 and scdek copy sc and strefa2
            ' is blanked, while strefa3 to strefa5 keep their earlier contents.
            If tetka = "s" Then
                strefa1 = sc
                scdek = sc
                strefa2 = ""
                Exit Sub
            End If

            ' Any numeric code from the chain ends the search. Val of "0" is 0, so a country not
            ' in the chain falls through to the city table.
            If Val(tetka) > 0 Then
                Exit Sub
            End If

            ostatni = LastTowns
            For miasta = 1 To ostatni
                ' Unlike the "p" scan, the country must match too, so towns with the same name and
                ' coordinates in different countries stay apart.
                If Trim(city(miasta)) = mt And Trim(cityp(miasta)) = ptw And citysd(miasta) = l1m And cityss(miasta) = b1m Then
                    ' A "t" in the first column means citys2 holds the tetka value itself rather
                    ' than a strefa value.
                    If Trim(citys1(miasta)) = "t" Then
                        tetka = Trim(citys2(miasta))
                    Else
                        tetka = "s"
                        strefa1 = Trim(citys1(miasta))
                        strefa2 = Trim(citys2(miasta))
                        strefa3 = Trim(citys3(miasta))
                        strefa4 = Trim(citys4(miasta))
                        strefa5 = Trim(citys5(miasta))
                        ' An earlier sc is kept only if it is one of this town's five values. For
                        ' example, sc "1" with strefa1 "0" and strefa2 "1" keeps scdek "1". An
                        ' empty sc, or one not in the list, falls back to strefa1 and overwrites
                        ' sc.
                        If sc <> "" And (sc = strefa1 Or sc = strefa2 Or sc = strefa3 Or sc = strefa4 Or sc = strefa5) Then
                            scdek = sc
                        Else
                            scdek = strefa1
                            sc = scdek
                        End If
                    End If
                    Exit For
                End If
            Next
        End If

        ' When a For loop runs out without Exit For, the counter ends one past ostatni. This
        ' catches a failed scan in either mode, including an empty table where the loop body never
        ' runs. The fixed-country paths have already returned before this point.
        If miasta = ostatni + 1 Then
            tetka = "0"
        End If

    End Sub

End Module
