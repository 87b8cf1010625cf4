' Works out, for the data-entry form, the location code kept in Deklar.tetka and the zone values
' that go with it, and copies the form's date, time and place into the shared Deklar fields each
' time the form is activated. znajdzTetkeMiasta searches one of two town tables, chosen by
' Deklar.mpol, matching on name and whole degrees. For mpol other than "p" it first tries a fixed
' table keyed on the exact text of Deklar.ptw. When a town has several zone choices, it asks the
' user to press one of up to five buttons. All results go through the Deklar module rather than
' return values, so callers read Deklar.tetka, Deklar.sc and Deklar.strefa1 to strefa5 after
' calling it.
Option Strict Off
Option Explicit On

Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Leaves tetka as "0" when nothing matches, as "s" when zone values were loaded into strefa1
    ''' onward, or as a code taken from a table or from a town record. tetka, sc and strefa values
    ''' already in Deklar are read or overwritten here, so the order of calls matters.
    ''' </summary>
    Private Sub znajdzTetkeMiasta()
        Dim licz As Short
        Dim ostatni As Short

        ' Default result, so any path that finds no match ends with "0".
        Deklar.tetka = "0"
        If Deklar.mpol = "p" Then
            ostatni = Deklar.LastMiasta
            For licz = 1 To ostatni
                ' Only the stored name is trimmed, so spaces around the text box value prevent a
                ' match. Only the whole-degree fields are compared and minutes are ignored, so the
                ' first town with the same name and degrees wins.
                If Trim(Deklar.miasto(licz)) = txtMiasto.Text And
                    Deklar.miastosd(licz) = txtDlugStopien.Value And
                    Deklar.miastoss(licz) = txtSzerStopien.Value Then
                    Deklar.tetka = Trim(Deklar.miastost(licz))
                    Exit For
                End If
            Next
        Else
            ' Each group below gives every listed ptw value one fixed sc value and marks the
            ' result "s". Matching is exact and case-sensitive, so any other spelling falls
            ' through to the later branches.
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
                ' From here on, each ptw value gets a fixed code in tetka and sc is left as it
                ' was. The town search below later compares that leftover sc value.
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

            ' For a fixed-zone entry, the single zone becomes strefa1 and strefa2 is cleared, so
            ' no zone buttons are needed.
            If Deklar.tetka = "s" Then
                Deklar.strefa1 = Deklar.sc
                Deklar.strefa2 = ""
                Exit Sub
            End If
            ' Val("s") and Val("0") are both 0, so only a numeric code from the table ends the
            ' method here. For example, "12" gives 12, which is greater than 0, and the method
            ' exits. A ptw with no entry leaves "0" and goes on to the town table.
            If Val(Deklar.tetka) > 0 Then
                Exit Sub
            End If

            ostatni = Deklar.LastTowns
            For licz = 1 To ostatni
                ' Unlike the other table, this one also needs the country text to match.
                If Trim(Deklar.city(licz)) = txtMiasto.Text And
                    Trim(Deklar.cityp(licz)) = txtPanstwo.Text And
                    Deklar.citysd(licz) = txtDlugStopien.Value And
                    Deklar.cityss(licz) = txtSzerStopien.Value Then
                    ' A first zone field of "t" marks a record that carries a code in its second
                    ' field instead of zones. That code becomes tetka and the zone fields are not
                    ' loaded.
                    If Trim(Deklar.citys1(licz)) = "t" Then
                        Deklar.tetka = Trim(Deklar.citys2(licz))
                        Exit For
                    End If
                    Deklar.tetka = "s"
                    Deklar.strefa1 = Trim(Deklar.citys1(licz))
                    Deklar.strefa2 = Trim(Deklar.citys2(licz))
                    Deklar.strefa3 = Trim(Deklar.citys3(licz))
                    Deklar.strefa4 = Trim(Deklar.citys4(licz))
                    Deklar.strefa5 = Trim(Deklar.citys5(licz))
                    ' If sc already equals one of the town's non-empty zones, that choice is kept
                    ' as scdek and no buttons are shown. The check on an empty sc stops an empty
                    ' zone slot from counting as a match.
                    If Deklar.sc <> "" And (Deklar.sc = Deklar.strefa1 Or
                                            Deklar.sc = Deklar.strefa2 Or
                                            Deklar.sc = Deklar.strefa3 Or
                                            Deklar.sc = Deklar.strefa4 Or
                                            Deklar.sc = Deklar.strefa5) Then
                        Deklar.scdek = Deklar.sc
                    Else
                        ' One button per non-empty zone value.
                        cmdStrefyTowns1.Visible = Deklar.strefa1 <> ""
                        cmdStrefyTowns2.Visible = Deklar.strefa2 <> ""
                        cmdStrefyTowns3.Visible = Deklar.strefa3 <> ""
                        cmdStrefyTowns4.Visible = Deklar.strefa4 <> ""
                        cmdStrefyTowns5.Visible = Deklar.strefa5 <> ""
                        ' Labels are set only down the unbroken run of visible buttons from the
                        ' first. A visible button that follows an empty slot keeps whatever text
                        ' it had.
                        If cmdStrefyTowns1.Visible = True Then
                            cmdStrefyTowns1.Text = Deklar.strefa1
                            If cmdStrefyTowns2.Visible = True Then
                                cmdStrefyTowns2.Text = Deklar.strefa2
                                If cmdStrefyTowns3.Visible = True Then
                                    cmdStrefyTowns3.Text = Deklar.strefa3
                                    If cmdStrefyTowns4.Visible = True Then
                                        cmdStrefyTowns4.Text = Deklar.strefa4
                                        If cmdStrefyTowns5.Visible = True Then cmdStrefyTowns5.Text = Deklar.strefa5
                                    End If
                                End If
                            End If
                        End If
                        ' With no second zone there is nothing to choose, so the first button is
                        ' hidden as well and strefa1 is applied directly. With two or more zones,
                        ' sc is cleared and the user is prompted to pick one.
                        If cmdStrefyTowns2.Visible = False Then
                            cmdStrefyTowns1.Visible = False
                            txtStrefa.Text = Deklar.strefa1
                            Deklar.sc = Deklar.strefa1
                            Deklar.scdek = Deklar.sc
                        Else
                            txtStrefa.Text = vbNullString
                            Deklar.sc = ""
                            MsgBox("Wybierz aktualną strefę, naciskając określający ją przycisk.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                            blokMsgBox = True
                        End If
                    End If
                    Exit For
                End If
            Next
        End If
        ' After a For loop that runs to the end, the counter is one past the limit. This resets
        ' tetka whenever the search found nothing, including an empty table, where ostatni is 0
        ' and licz ends at 1. A match that exits early leaves licz at or below ostatni, so its
        ' result stands.
        If licz = ostatni + 1 Then Deklar.tetka = "0"
    End Sub

    ''' <summary>
    ''' Runs on every activation. It lays the form over the main window, refreshes the list combos
    ''' and reloads the shared date, time, place and zone fields from the controls.
    ''' </summary>
    Public Sub frmDane_Activated(eventSender As System.Object, eventArgs As System.EventArgs) Handles Me.Activated
        Dim licz As Byte

        Left = 0
        Top = 0

        ' Unless lupka is set, the main form is first given a fixed 1000 by 700 size. This form
        ' then takes that size minus 10 and 33.
        If Deklar.lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If
        Width = frmAstrolog.Width - 10
        Height = frmAstrolog.Height - 33

        ' Only when a city and a zone are both filled in does the saved tetkazap become tetka. The
        ' later assignment from tetkamiast still replaces it before the method returns.
        If tetkazap <> vbNullString And txtMiasto.Text <> vbNullString And txtStrefa.Text <> vbNullString Then
            Deklar.tetka = tetkazap
            Deklar.sc = txtStrefa.Text
        End If

        Data.Visible = True
        Czas.Visible = True
        ' With Option Strict Off, a Boolean True counts as -1 here. That gives 118 times skalaX
        ' for the seconds format and 88 times skalaX without it.
        Czas.Width = (88 - 30 * Deklar.liczSekundy) * Deklar.skalaX
        If Deklar.liczSekundy Then
            Czas.CustomFormat = " HH:mm:ss"
        Else
            Czas.CustomFormat = " HH:mm"
        End If
        DzienTygodnia.Visible = True

        ' wyraz carries the city combo text while OkreslStan runs and is cleared again at the end
        ' of this method.
        Deklar.wyraz = cboMiasta.Text

        OkreslStan()

        cboSpisy.Items.Clear()
        okinfo = 0
        ' The topic names start at index 1, and index 0 holds the name of the current list.
        For licz = 1 To Deklar.spistem
            cboSpisy.Items.Add(Deklar.spistemat(licz))
        Next licz
        cboSpisy.Text = Deklar.spistemat(0)
        ' The person list is emptied when the loaded base differs from bazka, when bazka is 0, or
        ' when a list conversion was flagged. Clearing konwersjaSpisu makes that reset happen
        ' once.
        If Deklar.bazaWczyt(1) <> Deklar.bazka Or Deklar.bazka = 0 Or Deklar.konwersjaSpisu = True Then
            Deklar.osobyWczyt = 0
            cboOsoby.Items.Clear()
            cboOsoby.Text = " alfabetyczny spis danych horoskopowych - spis " & Deklar.spistemat(0)
            Deklar.konwersjaSpisu = False
        End If

        ' For a horoscope value starting with "harmon" and a date and time already present, focus
        ' goes straight to the draw button. Otherwise the person list is shown and focused.
        If Strings.Left(Deklar.horoskop, 6) = "harmon" And Data.Text <> "" And Czas.Text <> "" Then
            cmdWykreslHoroskop.Focus()
        Else
            cboOsoby.Visible = True
            cboOsoby.Focus()
        End If

        Deklar.zmiana = "n"
        ' Only the values 1 and 0 change the label; any other value leaves the previous text.
        If Deklar.uniw = 1 Then
            lblCzas.Text = "czas rzeczywisty"
        ElseIf Deklar.uniw = 0 Then
            lblCzas.Text = "czas efemerydalny"
        End If
        ' An empty house-system combo falls back to the default in sysd.
        If cboDomy.Text = "" Then
            Deklar.sd = Deklar.sysd
        Else
            Deklar.sd = cboDomy.Text
        End If
        'data i czas
        Deklar.y = Data.Value.Year
        Deklar.m = Data.Value.Month
        Deklar.d = Data.Value.Day
        Deklar.g = Czas.Value.Hour
        Deklar.f = Czas.Value.Minute
        DzienTygodnia.Value = Data.Value
        ' The place fields are copied only when a city is given and nieradixc is not "Projekt".
        ' Otherwise tetkamiast is reset to "0".
        If txtMiasto.Text <> vbNullString And Deklar.nieradixc <> "Projekt" Then
            Deklar.mt = txtMiasto.Text
            Deklar.ptw = txtPanstwo.Text
            Deklar.l1m = txtDlugStopien.Text
            Deklar.l2m = txtDlugMinuty.Text
            Deklar.b1m = txtSzerStopien.Text
            Deklar.b2m = txtSzerMinuty.Text
            ' Degrees plus minutes over 60; for example, 21 and 30 give 21.5. West and south then
            ' flip the sign.
            Deklar.lm = Deklar.l1m + Deklar.l2m / 60
            Deklar.bm = Deklar.b1m + Deklar.b2m / 60
            If txtWE.Text = "W" Then Deklar.lm = -Deklar.lm
            If txtNS.Text = "S" Then Deklar.bm = -Deklar.bm
        Else
            tetkamiast = "0"
        End If
        ' This selects which town table znajdzTetkeMiasta searches: "p" for the first one, "z" for
        ' the other path.
        If optPolskie.Checked = True Then Deklar.mpol = "p" Else Deklar.mpol = "z"
        Deklar.tetka = tetkamiast
        Deklar.sc = Trim(txtStrefa.Text)
        Deklar.wyraz = Nothing
    End Sub

    ''' <summary>
    ''' Keeps the current lupka setting in skalaFormy when the form loses focus.
    ''' </summary>
    Private Sub frmDane_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        skalaFormy = Deklar.lupka
    End Sub
End Class
