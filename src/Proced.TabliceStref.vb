' Finds zone data for the current place held in module Deklar and leaves the result in
' Deklar.tetka and Deklar.strefa1 through strefa5, so callers read those fields after the call.
' When mpol is "z", a fixed list of ptw names is tried first, and the procedure returns at once on
' a hit. Otherwise the procedure scans stored place records. It uses the miasto arrays when mpol
' is "p", and otherwise the city arrays limited to ptw. A record is accepted when its coordinates
' lie near lm and bm. The match radius widens step by step until accepted records agree, conflict,
' or the radius passes delta.
Option Strict Off
Option Explicit On

Partial Module Proced
    Sub ZnajdzTabliceStrefy()
        Dim ix1 As Integer
        Dim A1, A2, A3, A4 As Double
        Dim sa As Double
        Dim repiter As Integer
        Dim bujki As Integer
        Dim delta As Double
        ' The strefa fields and tetka are cleared first, so a call that finds nothing does not
        ' keep values from an earlier place.
        Deklar.strefa1 = ""
        Deklar.strefa2 = ""
        Deklar.strefa3 = ""
        Deklar.strefa4 = ""
        Deklar.strefa5 = ""
        ' tetka has three meanings: "s" means a direct answer was placed in strefa1, a positive
        ' numeric string is a code, and "0" means no code.
        Deklar.tetka = vbNullString
        ' A ptw name that matches none of the branches leaves tetka as vbNullString. Its Val is 0,
        ' so control falls through to the coordinate search.
        If Deklar.mpol = "z" Then
            If Deklar.ptw = "Burkina Faso" Or Deklar.ptw = "Ivory Coast" Or Deklar.ptw = "Sao Tome and Principe" Or Deklar.ptw = "Togo" Or Deklar.ptw = "Western Sahara" Then
                Deklar.sc = "0"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Angola" Or Deklar.ptw = "Cameroon" Or Deklar.ptw = "Central African Republic" Or Deklar.ptw = "Congo" Or Deklar.ptw = "Gabon" Or Deklar.ptw = "Nigeria" Then
                Deklar.sc = "1"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Burundi" Or Deklar.ptw = "Malavi" Or Deklar.ptw = "Mozambique" Or Deklar.ptw = "Rwanda" Or Deklar.ptw = "Swaziland" Or Deklar.ptw = "Zambia" Or Deklar.ptw = "Zimbabwe" Then
                Deklar.sc = "2"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Comoros" Or Deklar.ptw = "Djibouti" Or Deklar.ptw = "Kuwait" Or Deklar.ptw = "North Yemen" Or Deklar.ptw = "South Yemen" Then
                Deklar.sc = "3"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Mauritius" Or Deklar.ptw = "Oman" Or Deklar.ptw = "Seychelles" Or Deklar.ptw = "United Arab Emirates" Then
                Deklar.sc = "4"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Maldives" Then
                Deklar.sc = "5"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Burma" Then
                Deklar.sc = "6.5"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Solomon Islands" Then
                Deklar.sc = "11"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Fiji" Or Deklar.ptw = "Tuvalu" Then
                Deklar.sc = "12"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Senegal" Then
                Deklar.sc = "-1"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Antiqua and Barbuda" Or Deklar.ptw = "Dominica" Or Deklar.ptw = "Grenada" Or Deklar.ptw = "St. Kitts-Nevis" Or Deklar.ptw = "St. Lucia" Or Deklar.ptw = "St. Vincent" Or Deklar.ptw = "Trinidad and Tobaco" Then
                Deklar.sc = "-4"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Colombia" Then
                Deklar.sc = "-5"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Western Samoa" Then
                Deklar.sc = "-12"
                Deklar.tetka = "s"
            ElseIf Deklar.ptw = "Albania" Then
                Deklar.tetka = "12"
            ElseIf Deklar.ptw = "Andorra" Then
                Deklar.tetka = "121"
            ElseIf Deklar.ptw = "Armenia" Then
                Deklar.tetka = "122"
            ElseIf Deklar.ptw = "Austria" Then
                Deklar.tetka = "9"
            ElseIf Deklar.ptw = "Belgium" Then
                Deklar.tetka = "18"
            ElseIf Deklar.ptw = "Bosnia i Herzegovina" Or Deklar.ptw = "Kosovo" Or Deklar.ptw = "Crna Gora" Or Deklar.ptw = "Croatia" Or Deklar.ptw = "Serbia" Or Deklar.ptw = "Slovenia" Then
                Deklar.tetka = "19"
            ElseIf Deklar.ptw = "Cyprus" Then
                Deklar.tetka = "22"
            ElseIf Deklar.ptw = "Czechy" Or Deklar.ptw = "Slovakia" Then
                Deklar.tetka = "8"
            ElseIf Deklar.ptw = "Denmark" Then
                Deklar.tetka = "23"
            ElseIf Deklar.ptw = "Estonia" Then
                Deklar.tetka = "29"
            ElseIf Deklar.ptw = "Fareoe Islands" Then
                Deklar.tetka = "30"
            ElseIf Deklar.ptw = "Finland" Then
                Deklar.tetka = "31"
            ElseIf Deklar.ptw = "Gibraltar" Then
                Deklar.tetka = "72"
            ElseIf Deklar.ptw = "Greece" Then
                Deklar.tetka = "73"
            ElseIf Deklar.ptw = "Guernesey" Then
                Deklar.tetka = "74"
            ElseIf Deklar.ptw = "Hungary" Then
                Deklar.tetka = "10"
            ElseIf Deklar.ptw = "Ireland" Then
                Deklar.tetka = "76"
            ElseIf Deklar.ptw = "Ireland Northern" Then
                Deklar.tetka = "77"
            ElseIf Deklar.ptw = "Isla de Man" Then
                Deklar.tetka = "24"
            ElseIf Deklar.ptw = "Island" Then
                Deklar.tetka = "75"
            ElseIf Deklar.ptw = "Jersey" Then
                Deklar.tetka = "86"
            ElseIf Deklar.ptw = "Kyrgystan" Then
                Deklar.tetka = "93"
            ElseIf Deklar.ptw = "Latvia" Then
                Deklar.tetka = "94"
            ElseIf Deklar.ptw = "Liechtenstein" Then
                Deklar.tetka = "95"
            ElseIf Deklar.ptw = "Lithuania" Then
                Deklar.tetka = "96"
            ElseIf Deklar.ptw = "Luxembourg" Then
                Deklar.tetka = "97"
            ElseIf Deklar.ptw = "Macedonia" Then
                Deklar.tetka = "98"
            ElseIf Deklar.ptw = "Malta" Then
                Deklar.tetka = "99"
            ElseIf Deklar.ptw = "Monaco" Then
                Deklar.tetka = "102"
            ElseIf Deklar.ptw = "Norway" Then
                Deklar.tetka = "112"
            ElseIf Deklar.ptw = "Romania" Then
                Deklar.tetka = "116"
            ElseIf Deklar.ptw = "San Marino" Then
                Deklar.tetka = "82"
            ElseIf Deklar.ptw = "Scotland" Then
                Deklar.tetka = "117"
            ElseIf Deklar.ptw = "Sweden" Then
                Deklar.tetka = "126"
            ElseIf Deklar.ptw = "Switzerland" Then
                Deklar.tetka = "127"
            ElseIf Deklar.ptw = "Tajikistan" Then
                Deklar.tetka = "128"
            ElseIf Deklar.ptw = "Turkmenistan" Then
                Deklar.tetka = "132"
            ElseIf Deklar.ptw = "USA AR" Then
                Deklar.tetka = "251"
            ElseIf Deklar.ptw = "USA CA" Then
                Deklar.tetka = "252"
            ElseIf Deklar.ptw = "USA DC" Then
                Deklar.tetka = "272"
            ElseIf Deklar.ptw = "USA GI" Then
                Deklar.tetka = "304"
            ElseIf Deklar.ptw = "USA PR" Then
                Deklar.tetka = "1165"
            ElseIf Deklar.ptw = "USA SC" Then
                Deklar.tetka = "1168"
            ElseIf Deklar.ptw = "USA WY" Then
                Deklar.tetka = "1384"
            End If

            ' "s" copies sc into strefa1 and returns. For example, "Senegal" ends with strefa1 =
            ' "-1" and strefa2 empty.
            If Deklar.tetka = "s" Then
                Deklar.strefa1 = Deklar.sc
                Deklar.strefa2 = ""
                Exit Sub
            ElseIf Val(Deklar.tetka) > 0 Then
                Exit Sub
            End If
        End If
        ' sa is the match radius. It starts at 0.1 and grows by 0.1 per pass until it exceeds
        ' delta (1). repiter counts agreeing matches, and -1 marks two matches that disagree.
        delta = 1
        sa = 0.1
        repiter = 0
        ' tetka starts as "0", so a search that accepts no code ends with "0".
        Deklar.tetka = "0"
        ' bujki is the upper bound of the 1-based scan, taken from LastMiasta or LastTowns. Index
        ' 0 of the arrays is never read.
        If Deklar.mpol = "p" Then
            bujki = Deklar.LastMiasta
        Else
            bujki = Deklar.LastTowns
        End If
        ' Each pass rescans all records at the current radius. repiter and the outputs are not
        ' reset between passes, so a record accepted on one pass is counted again on the next. One
        ' agreeing record therefore reaches repiter 2 one pass later and ends the loop.
        Do
            If Deklar.mpol = "p" Then
                For ix1 = 1 To bujki
                    A1 = Deklar.miastosd(ix1)
                    A2 = Deklar.miastomd(ix1)
                    A3 = Deklar.miastoss(ix1)
                    A4 = Deklar.miastoms(ix1)
                    ' Whole degrees plus minutes over 60. For example, 52 and 13 give about
                    ' 52.2167. No hemisphere sign is applied in this branch.
                    A1 = A1 + A2 / 60
                    A3 = A3 + A4 / 60
                    ' Both values must lie within sa of lm and bm. A record at 52.2167 checked
                    ' against 52.3 differs by 0.0833, so it is accepted already at sa 0.1.
                    If Math.Abs(A1 - Deklar.lm) < sa And Math.Abs(A3 - Deklar.bm) < sa Then
                        ' The first nearby record with a positive code fixes tetka. A later record
                        ' with the same code raises the count. A later record with a different
                        ' positive code sets repiter to -1 and ends the scan.
                        If repiter = 0 And Val(Deklar.miastost(ix1)) > 0 Then
                            Deklar.tetka = Trim(Deklar.miastost(ix1))
                            repiter = repiter + 1
                        ElseIf Deklar.tetka = Trim(Deklar.miastost(ix1)) Then
                            repiter = repiter + 1
                        ElseIf Val(Deklar.miastost(ix1)) > 0 Then
                            repiter = -1
                            Exit For
                        End If
                    End If
                Next ix1
            Else
                For ix1 = 1 To bujki
                    A1 = Deklar.citysd(ix1)
                    A2 = Deklar.citymd(ix1)
                    A3 = Deklar.cityss(ix1)
                    A4 = Deklar.cityms(ix1)
                    ' Only records whose trimmed cityp equals ptw are considered.
                    If Deklar.ptw = Trim(Deklar.cityp(ix1)) Then
                        A1 = A1 + A2 / 60
                        ' "W" and "S" make the value negative, so 74 degrees 0 minutes W becomes
                        ' -74.0 before it is compared with lm.
                        If Deklar.citydg(ix1) = "W" Then
                            A1 = -A1
                        End If
                        A3 = A3 + A4 / 60
                        If Deklar.citysg(ix1) = "S" Then
                            A3 = -A3
                        End If
                        If Math.Abs(A1 - Deklar.lm) < sa And Math.Abs(A3 - Deklar.bm) < sa Then
                            ' For these names, and for any ptw that begins with "USA", only
                            ' records with "t" in citys1 count, and their citys2 becomes the code
                            ' in tetka. Nearby records without the flag are skipped.
                            If Deklar.ptw = "Azerbaijan" Or Deklar.ptw = "Belarus" Or Deklar.ptw = "Bulgaria" Or Deklar.ptw = "England" Or Deklar.ptw = "France" Or Deklar.ptw = "Georgia" Or Deklar.ptw = "Germany" Or Deklar.ptw = "Israel" Or Deklar.ptw = "Italy" Or Deklar.ptw = "Kazakhstan" Or Deklar.ptw = "Moldova" Or Deklar.ptw = "Netherlands" Or Deklar.ptw = "Portugal" Or Deklar.ptw = "Russia" Or Deklar.ptw = "Spain" Or Deklar.ptw = "Turkey" Or Deklar.ptw = "Ukraine" Or Left(Deklar.ptw, 3) = "USA" Or Deklar.ptw = "Uzbekistan" Or Deklar.ptw = "Wales" Then
                                If repiter = 0 And Trim(Deklar.citys1(ix1)) = "t" Then
                                    Deklar.tetka = Trim(Deklar.citys2(ix1))
                                    repiter = repiter + 1
                                ElseIf Trim(Deklar.citys1(ix1)) = "t" And Deklar.tetka = Trim(Deklar.citys2(ix1)) Then
                                    repiter = repiter + 1
                                ElseIf Trim(Deklar.citys1(ix1)) = "t" And Deklar.tetka <> Trim(Deklar.citys2(ix1)) Then
                                    repiter = -1
                                    Exit For
                                End If
                            Else
                                ' For all other names, the five citys fields of the first nearby
                                ' record are copied into strefa1 through strefa5 as one set.
                                If repiter = 0 Then
                                    Deklar.strefa1 = Deklar.citys1(ix1)
                                    Deklar.strefa2 = Deklar.citys2(ix1)
                                    Deklar.strefa3 = Deklar.citys3(ix1)
                                    Deklar.strefa4 = Deklar.citys4(ix1)
                                    Deklar.strefa5 = Deklar.citys5(ix1)
                                    repiter = repiter + 1
                                ElseIf Deklar.strefa1 = Deklar.citys1(ix1) And Deklar.strefa2 = Deklar.citys2(ix1) And Deklar.strefa3 = Deklar.citys3(ix1) And Deklar.strefa4 = Deklar.citys4(ix1) And Deklar.strefa5 = Deklar.citys5(ix1) Then
                                    repiter = repiter + 1
                                    Deklar.tetka = "s"
                                ElseIf Deklar.strefa1 <> Deklar.citys1(ix1) Or Deklar.strefa2 <> Deklar.citys2(ix1) Or Deklar.strefa3 <> Deklar.citys3(ix1) Or Deklar.strefa4 <> Deklar.citys4(ix1) Or Deklar.strefa5 <> Deklar.citys5(ix1) Then
                                    repiter = -1
                                    Deklar.strefa1 = ""
                                    Deklar.strefa2 = ""
                                    Deklar.strefa3 = ""
                                    Deklar.strefa4 = ""
                                    Deklar.strefa5 = ""
                                    Exit For
                                End If
                            End If
                        End If
                    End If
                Next ix1
            End If
            ' Zero or one match widens the radius. Two or more agreeing matches, or a conflict,
            ' end the search at the current radius.
            If repiter = 0 Or repiter = 1 Then
                sa = sa + 0.1
            Else
                Exit Do
            End If
        Loop Until sa > delta
        ' Passing delta means no agreement was reached within radius 1, so tetka becomes "0". A
        ' conflict also forces "0", even if a code was stored before it was found.
        If sa > delta Then
            Deklar.tetka = "0"
        ElseIf repiter = -1 Then
            Deklar.tetka = "0"
        End If
    End Sub
End Module
