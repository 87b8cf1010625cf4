''' <summary>
''' Lets the user pick the place and the month or year of a calculation, either from a Polish place
''' list or from two foreign lists, and hands the result to the shared Deklar state before opening
''' the next form. Picking a list entry reads one record from a random-access file, decodes it
''' through Proced, fills the coordinate boxes and sets the zone code Deklar.tetka. For places typed
''' by hand, the zone is looked up when OK is pressed. Deklar.CityWczyt(7) works as a bit set
''' recording which lists are loaded: 4 for the Polish list, 1 for the first foreign list and 2 for
''' the second. okreslStan reconciles those bits with the combo boxes on each activation. Layout is
''' recorded once into the karta arrays and rescaled by the Resize handlers from Deklar.skalaX and
''' skalaY.
''' </summary>
Public Class frmMiastaMR

    ''' <summary>
    ''' okinfo is 0 for normal list picks. It is 1 after the user typed a new name and asked for the
    ''' nearest listed place; a list pick then keeps the typed name and copies only coordinates,
    ''' country and zone. nom is 2 while the boxes are filled from a list, which makes schowajMiasto
    ''' set them read-only, and 0 when the user may type.
    ''' </summary>
    Dim okinfo, nom As Byte
    ''' <summary>
    ''' tetkamiast keeps the zone code of the current place across activations and GMT toggling.
    ''' tetkazap holds Deklar.tetka as it was before the zone procedures run in cmdOK_Click.
    ''' strefazap keeps the offset found by znajdzTetkeMiasta.
    ''' </summary>
    Dim tetkamiast, tetkazap, sctab, strefazap As String
    Dim gmtek, blokMsgBox, kal As Boolean
    ''' <summary>
    ''' yform and mform hold the year and month last confirmed with OK, or the current ones at load;
    ''' each activation restores them into Deklar.
    ''' </summary>
    Dim yform, mform, result As Integer
    ''' <summary>
    ''' blokujDate stays True until Load has finished setting the picker, so Data_ValueChanged
    ''' ignores those setup changes.
    ''' </summary>
    Dim blokujDate As Boolean = True
    ''' <summary>
    ''' blokuj is True until wczytajMiastaLocal has recorded the design geometry. While it is set,
    ''' the Resize handlers do not move any control.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' skalaFormy records Deklar.lupka at the last layout, so Resize can tell a change of zoom mode
    ''' from an ordinary resize.
    ''' </summary>
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' wejscie is set while the form is hidden in zoom mode behind another form, and stops Resize
    ''' from putting the background image back.
    ''' </summary>
    Dim wejscie As Boolean = False
    ''' <summary>
    ''' Design geometry by slot: 0 to 5 are the main controls, 6 to 11 the panData children and 12
    ''' to 33 the panMiasta children, in the order of the arrays in wczytajMiastaLocal and the
    ''' Resize handlers. kartaF holds the font sizes.
    ''' </summary>
    Dim kartaL(33), kartaW(33), kartaT(33), kartaH(33) As Integer
    Dim kartaF(33) As Single

    ''' <summary>
    ''' Reconciles the load bits in Deklar.CityWczyt(7) with what each combo box shows. A set bit
    ''' whose combo still shows the " alfabet..." placeholder is cleared, so that list is read again
    ''' on the next drop-down. A set bit with a real entry marks the list as usable through
    ''' miastaWczyt, townWczyt or townsWczyt. A clear bit whose combo shows an entry resets that
    ''' combo to the placeholder and clears the place boxes. Example: value 7 with the Polish combo
    ''' on its placeholder becomes 3.
    ''' </summary>
    Private Sub okreslStan()
        Deklar.ojciec = "miastaMR"
        Deklar.miastaWczyt = 0
        Deklar.townWczyt = 0
        Deklar.townsWczyt = 0
        ' Values above 3 have the Polish-list bit (4) set.
        If Deklar.cityWczyt(7) > 3 Then
            If Microsoft.VisualBasic.Left(cboMiasta.Text, 8) = " alfabet" Then
                Deklar.cityWczyt(7) = Deklar.cityWczyt(7) - 4
            Else
                Deklar.miastaWczyt = 1
            End If
        Else
            If Microsoft.VisualBasic.Left(cboMiasta.Text, 8) <> " alfabet" Then
                cboMiasta.Items.Clear()
                cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
                schowajMiasto()
            End If
        End If
        ' The odd values 1, 3, 5 and 7 have the bit for the first foreign list (cboTown) set.
        If Deklar.cityWczyt(7) = 1 Or Deklar.cityWczyt(7) = 3 Or Deklar.cityWczyt(7) = 5 Or Deklar.cityWczyt(7) = 7 Then
            If Microsoft.VisualBasic.Left(cboTown.Text, 8) = " alfabet" Then
                Deklar.cityWczyt(7) = Deklar.cityWczyt(7) - 1
            Else
                Deklar.townWczyt = 1
            End If
        Else
            If Microsoft.VisualBasic.Left(cboTown.Text, 8) <> " alfabet" Then
                cboTown.Items.Clear()
                cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
                schowajMiasto()
            End If
        End If
        ' The values 2, 3, 6 and 7 have the bit for the second foreign list (cboTowns) set.
        If Deklar.cityWczyt(7) = 2 Or Deklar.cityWczyt(7) = 3 Or Deklar.cityWczyt(7) = 6 Or Deklar.cityWczyt(7) = 7 Then
            If Microsoft.VisualBasic.Left(cboTowns.Text, 8) = " alfabet" Then
                Deklar.cityWczyt(7) = Deklar.cityWczyt(7) - 2
            Else
                Deklar.townsWczyt = 1
            End If
        Else
            If Microsoft.VisualBasic.Left(cboTowns.Text, 8) <> " alfabet" Then
                cboTowns.Items.Clear()
                cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
                schowajMiasto()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clears the name and coordinate boxes and sets up the form for the chosen option. Polish
    ''' shows only cboMiasta and fixes E, N and "Polska" in boxes outside the tab order. Foreign
    ''' shows both foreign combos and leaves the directions and the country to the user. It resets
    ''' tetkamiast to "0" and okinfo to 0, so a later OK looks the zone up again.
    ''' </summary>
    Private Sub schowajMiasto()
        txtMiasto.Text = vbNullString
        txtDlugStopien.Text = vbNullString
        txtDlugMinuty.Text = vbNullString
        txtSzerStopien.Text = vbNullString
        txtSzerMinuty.Text = vbNullString
        If optPolskie.Checked = True Then
            cboMiasta.Visible = True
            cboTown.Visible = False
            cboTowns.Visible = False
            txtWE.Text = "E"
            txtNS.Text = "N"
            txtPanstwo.Text = "Polska"
            txtWE.TabStop = False
            txtNS.TabStop = False
            txtPanstwo.TabStop = False
            optPolskie.BackColor = Deklar.wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.SystemColors.Control
            Deklar.mpol = "p"
        Else
            cboMiasta.Visible = False
            cboTown.Visible = True
            cboTowns.Visible = True
            txtWE.Text = vbNullString
            txtNS.Text = vbNullString
            txtPanstwo.Text = vbNullString
            txtWE.TabStop = True
            txtNS.TabStop = True
            txtPanstwo.TabStop = True
            optZagraniczne.BackColor = Deklar.wybraneMiasta
            optPolskie.BackColor = System.Drawing.SystemColors.Control
            Deklar.mpol = "z"
        End If
        tetkamiast = "0"
        okinfo = 0
        ' The second "=" is a comparison, so each box is read-only exactly when nom is 2. For the
        ' country and the direction boxes, a Polish place also makes them read-only.
        txtMiasto.ReadOnly = nom = 2
        txtPanstwo.ReadOnly = nom = 2 Or Deklar.mpol = "p"
        txtDlugStopien.ReadOnly = nom = 2
        txtDlugMinuty.ReadOnly = nom = 2
        txtWE.ReadOnly = nom = 2 Or Deklar.mpol = "p"
        txtSzerStopien.ReadOnly = nom = 2
        txtSzerMinuty.ReadOnly = nom = 2
        txtNS.ReadOnly = nom = 2 Or Deklar.mpol = "p"
    End Sub

    ''' <summary>
    ''' Shapes the date picker for the current calculation type. Most types pick a month and a year,
    ''' with the day pinned to 1. The listed exceptions, lw "s" and nakshatry with cw "1" pick only
    ''' a year and pin both month and day to 1. Biodynamika also forces the GMT box off.
    ''' </summary>
    Private Sub sprawdzHoroskop()
        If Deklar.horoskop = "biodynamika" Then chkGMT.Checked = False
        Deklar.yp = Data.Value.Year
        If Deklar.lw <> "s" And Deklar.horoskop <> "profekcja" And Deklar.horoskop <> "horyzont" _
            And Deklar.horoskop <> "agnihotra" And Deklar.horoskop <> "biodynamika" And Deklar.horoskop <> "fazy" _
            And Deklar.horoskop <> "zacma" And Deklar.horoskop <> "jonas" _
            And (Not (Deklar.horoskop = "nakshatry" And Deklar.cw = "1")) Then
            lblData.Left = 200 * Deklar.skalaX
            lblData.Width = 105 * Deklar.skalaX
            lblData.Text = "miesiąc i rok"
            Data.Width = 212 * Deklar.skalaX
            Data.CustomFormat = "   MMMM   yyyy"
            If Deklar.mp = 0 Then
                ' Month 0 means none has been chosen yet, so the current month of the stored year
                ' is used.
                Data.Value = New Date(Deklar.yp, Now.Month, 1)
            Else
                Data.Value = New Date(Deklar.yp, Deklar.mp, 1)
            End If
            With Data.Value
                Deklar.mp = .Month
            End With
            Deklar.dp = 1
        Else
            ' VB's True is -1. For "zacma" the label is therefore 45 + 75 = 120 wide at left 265 -
            ' 75 = 190, before scaling; for the other year-only types it is 45 wide at 265.
            lblData.Width = (45 - 75 * (Deklar.horoskop = "zacma")) * Deklar.skalaX
            lblData.Left = (265 + 75 * (Deklar.horoskop = "zacma")) * Deklar.skalaX
            If Deklar.horoskop = "zacma" Then
                lblData.Text = "rok początkowy"
            Else
                lblData.Text = "rok"
            End If
            Data.Width = 94 * Deklar.skalaX
            Data.CustomFormat = "   yyyy"
            Data.Value = New Date(Deklar.yp, 1, 1)
            With Data.Value
                Deklar.mp = .Month
            End With
            Deklar.dp = 1
        End If
    End Sub

    ''' <summary>
    ''' Records the design-time position, size and font size of each scaled control into the karta
    ''' arrays, once, then clears blokuj so the Resize handlers start using them. The calendar in
    ''' slot 1 gets fixed values, the same ones Kalendarz_Resize uses, instead of its current
    ''' geometry. This must run before any rescale; Activated and the first zoomed Resize call it.
    ''' </summary>
    Private Sub wczytajMiastaLocal()
        Dim kontrolki() As Control = {panData, Kalendarz, panMiasta, cmdExit, lblEfemerydalny, cmdOK}
        Dim kontrolkiPanData() As Control = {lblDataGreg, lblData, Data, cmdCzasZegarowy, chkKalendarz, chkGMT}
        Dim kontrolkiMiasta() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE, lblSzerGeogr, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, cboMiasta, cboTown, cboTowns, cmdCzasZegarowy, cmdNoweMiasto, fraMiasto}
        If blokuj Then
            For i As Int16 = 0 To 5
                If i <> 1 Then
                    kartaL(i) = kontrolki(i).Left
                    kartaT(i) = kontrolki(i).Top
                    kartaW(i) = kontrolki(i).Width
                    kartaH(i) = kontrolki(i).Height
                    kartaF(i) = kontrolki(i).Font.Size
                Else
                    kartaL(i) = 88
                    kartaT(i) = 142
                    kartaW(i) = 815
                    kartaH(i) = 162
                    kartaF(i) = 8.25
                End If
            Next
            For i As Int16 = 0 To 5
                kartaL(6 + i) = kontrolkiPanData(i).Left
                kartaT(6 + i) = kontrolkiPanData(i).Top
                kartaW(6 + i) = kontrolkiPanData(i).Width
                kartaH(6 + i) = kontrolkiPanData(i).Height
                kartaF(6 + i) = kontrolkiPanData(i).Font.Size
            Next
            For i As Int16 = 0 To 21
                kartaL(12 + i) = kontrolkiMiasta(i).Left
                kartaT(12 + i) = kontrolkiMiasta(i).Top
                kartaW(12 + i) = kontrolkiMiasta(i).Width
                kartaH(12 + i) = kontrolkiMiasta(i).Height
                kartaF(12 + i) = kontrolkiMiasta(i).Font.Size
            Next
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' Restores the label above the date picker; it is called after each date change.
    ''' </summary>
    Private Sub werdatjul()
        lblDataGreg.Text = "data gregoriańska"
    End Sub

    ''' <summary>
    ''' Finds the zone code Deklar.tetka for a place typed by hand, leaving "0" when nothing
    ''' matches. Polish places are searched in the Polish list by trimmed name plus longitude and
    ''' latitude degrees. Foreign places are first matched by country. Some countries get a fixed
    ''' offset in Deklar.sc with tetka "s", and others get a numeric code. Only if neither applies
    ''' are the foreign towns searched. The method reads Deklar.ptw, so the country must be stored
    ''' before the call.
    ''' </summary>
    Private Sub znajdzTetkeMiasta()
        Deklar.tetka = "0"
        Dim i, ostatni As Int16
        If Deklar.mpol = "p" Then
            ostatni = Deklar.LastMiasta
            For i = 1 To ostatni
                ' The trimmed list name must equal the box text and both degree values must match;
                ' minutes are not compared, so the first entry that matches wins.
                If Trim(Deklar.miasto(i)) = txtMiasto.Text And Deklar.miastosd(i) = txtDlugStopien.Value And Deklar.miastoss(i) = txtSzerStopien.Value Then
                    Deklar.tetka = Trim(Deklar.miastost(i))
                    Exit For
                End If
            Next
        Else
            ' For fixed-offset countries, sc gets the offset in hours as text, for example "6.5"
            ' or "-12". strefa1 and scdek are set from it further down.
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
                ' Countries with a single code get a numeric string, which makes the Val test
                ' below end the search.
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
            ' A fixed offset fills the zone fields directly and skips the lists; strefa2 is
            ' emptied so only that one offset is offered.
            If Deklar.tetka = "s" Then
                Deklar.strefa1 = Deklar.sc
                Deklar.strefa2 = ""
                Deklar.scdek = Deklar.sc
                Exit Sub
            End If
            ' Any positive numeric code is final, so the towns list is searched only when the
            ' country matched nothing.
            If Val(Deklar.tetka) > 0 Then Exit Sub
            ostatni = Deklar.LastTowns
            For i = 1 To ostatni
                ' A foreign match needs the name, the country and both degree values; minutes are
                ' ignored.
                If Trim(Deklar.city(i)) = txtMiasto.Text And Trim(Deklar.cityp(i)) = txtPanstwo.Text And Deklar.citysd(i) = txtDlugStopien.Value And Deklar.cityss(i) = txtSzerStopien.Value Then
                    ' A strefa1 of "t" means strefa2 holds the code itself; otherwise the strefa
                    ' fields list up to five zone offsets.
                    If Trim(Deklar.citys1(i)) = "t" Then
                        Deklar.tetka = Trim(Deklar.citys2(i))
                        Exit For
                    Else
                        Deklar.tetka = "s"
                        Deklar.strefa1 = Trim(Deklar.citys1(i))
                        Deklar.strefa2 = Trim(Deklar.citys2(i))
                        Deklar.strefa3 = Trim(Deklar.citys3(i))
                        Deklar.strefa4 = Trim(Deklar.citys4(i))
                        Deklar.strefa5 = Trim(Deklar.citys5(i))
                        ' Keeps the offset already in Deklar.sc if it is one of this town's
                        ' offsets, and otherwise takes the first. For example, sc "2" with offsets
                        ' "1" and "2" stays "2", while sc "3" becomes "1".
                        If Deklar.sc <> "" And (Deklar.sc = Deklar.strefa1 Or Deklar.sc = Deklar.strefa2 Or Deklar.sc = Deklar.strefa3 Or Deklar.sc = Deklar.strefa4 Or Deklar.sc = Deklar.strefa5) Then
                            Deklar.scdek = Deklar.sc
                        Else
                            Deklar.sc = Deklar.strefa1
                            Deklar.scdek = Deklar.sc
                        End If
                        Exit For
                    End If
                End If
            Next
        End If
        ' A loop that ran to its end without Exit For leaves i at ostatni + 1, so a search with no
        ' match leaves tetka at "0".
        If i = ostatni + 1 Then
            Deklar.tetka = "0"
        End If
    End Sub

    ''' <summary>
    ''' Pins the form to the top-left of the parent, sizes it to the parent less the frame, and
    ''' recomputes the scale factors from the 990 by 667 design size. Without zoom the parent is
    ''' reset to 1000 by 700, which gives a scale of 1. It then restores the zone code, reconciles
    ''' the lists, reshapes the picker and restores the remembered year and month. A place already
    ''' shown is copied into Deklar as signed decimal degrees.
    ''' </summary>
    Private Sub frmMiastaMR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Me.Top = 0
        Me.Left = 0
        Deklar.forma = "MiastaMR"
        If Deklar.lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 700
        End If
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        ' skalaF is the smaller of the two factors; for example 1.2 and 1.1 give 1.1.
        Deklar.skalaX = Me.Width / 990
        Deklar.skalaY = Me.Height / 667
        If Deklar.skalaX > Deklar.skalaY Then
            Deklar.skalaF = Deklar.skalaY
        Else
            Deklar.skalaF = Deklar.skalaX
        End If
        Data.Visible = kal
        kal = chkKalendarz.Checked
        Deklar.tetka = tetkamiast
        okreslStan()
        sprawdzHoroskop()
        Deklar.y = yform
        Deklar.m = mform
        Deklar.yp = Deklar.y
        Deklar.mp = Deklar.m
        Deklar.d = 1
        Deklar.g = 0
        Deklar.f = 0
        Deklar.skd = 0
        werdatjul()
        ' Day, hour, minute and second are zeroed, so the picker lands on the first of the month
        ' at midnight.
        Data.Value = New Date(Deklar.yp, Deklar.mp, Deklar.d, Deklar.g, Deklar.f, Deklar.skd)
        If txtMiasto.Text <> vbNullString Then
            Deklar.mt = txtMiasto.Text
            Deklar.ptw = txtPanstwo.Text
            Deklar.l1m = txtDlugStopien.Value
            Deklar.l2m = txtDlugMinuty.Value
            Deklar.b1m = txtSzerStopien.Value
            Deklar.b2m = txtSzerMinuty.Value
            ' Degrees plus minutes over 60, so 52° 15' gives 52.25. The value is negated for W or
            ' S.
            Deklar.lm = Deklar.l1m + Deklar.l2m / 60
            Deklar.bm = Deklar.b1m + Deklar.b2m / 60
            If txtWE.Text = "W" Then Deklar.lm = -Deklar.lm
            If txtNS.Text = "S" Then Deklar.bm = -Deklar.bm
        Else
            tetkamiast = "0"
        End If
        If optPolskie.Checked = True Then
            Deklar.mpol = "p"
        Else
            Deklar.mpol = "z"
        End If
        ' The label is shown when Deklar.uniw is 0, the same case in which OK shows its warning.
        lblEfemerydalny.Visible = Deklar.uniw = 0
        wczytajMiastaLocal()
    End Sub

    ''' <summary>
    ''' Sets Deklar.blokTab when only the focus cues change on the visible form. It clears the flag
    ''' when the focus and keyboard cues change together (UICues.Changed combines both).
    ''' </summary>
    Private Sub frmMiastaMR_ChangeUICues(ByVal sender As Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles Me.ChangeUICues
        If e.Changed = UICues.ChangeFocus And Me.Visible = True Then
            Deklar.blokTab = True
        ElseIf e.Changed = UICues.Changed And Me.Visible = True Then
            Deklar.blokTab = False
        End If
    End Sub

    ''' <summary>
    ''' Attaches the form to the main MDI window and applies the selected field colour to the place
    ''' controls. It marks no list as loaded and sets nom to 2, so the boxes stay read-only until a
    ''' list pick or the new-place button. The picker and the calendar start at the current date.
    ''' Clearing blokujDate last keeps these setup changes out of Data_ValueChanged.
    ''' </summary>
    Public Sub frmMiastaMR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        Deklar.forma = "MiastaMR"
        skalaFormy = Deklar.lupka
        ' The dark grey choice drops the background image; any other choice keeps it and sets a
        ' dark blue back colour.
        If Deklar.wybraneTlo = System.Drawing.Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            Me.BackColor = System.Drawing.Color.FromArgb(16, 16, 32)
        End If
        txtMiasto.BackColor = Deklar.wybraneMiasta
        txtPanstwo.BackColor = Deklar.wybraneMiasta
        txtDlugStopien.BackColor = Deklar.wybraneMiasta
        txtDlugMinuty.BackColor = Deklar.wybraneMiasta
        txtWE.BackColor = Deklar.wybraneMiasta
        txtSzerStopien.BackColor = Deklar.wybraneMiasta
        txtSzerMinuty.BackColor = Deklar.wybraneMiasta
        txtNS.BackColor = Deklar.wybraneMiasta
        lblSepDlugStopien.BackColor = Deklar.wybraneMiasta
        lblSepDlugMinuty.BackColor = Deklar.wybraneMiasta
        lblSepSzerStopien.BackColor = Deklar.wybraneMiasta
        lblSepSzerMinuty.BackColor = Deklar.wybraneMiasta
        cboMiasta.BackColor = Deklar.wybraneMiasta
        cboTown.BackColor = Deklar.wybraneMiasta
        cboTowns.BackColor = Deklar.wybraneMiasta
        ' 0 means no list is loaded, so the first drop-down of each combo reads its file.
        Deklar.CityWczyt(7) = 0
        nom = 2
        schowajMiasto()
        If optPolskie.Checked = True Then
            cboMiasta.Focus()
        Else
            cboTowns.Focus()
        End If
        chkKalendarz.Checked = True
        kal = chkKalendarz.Checked
        Me.Kalendarz.Left = (Me.Width - Me.Kalendarz.Width) / 2
        Me.Kalendarz.Enabled = kal
        Data.Visible = kal
        ' Deklar.mp 0 makes sprawdzHoroskop use the current month and makes Data_ValueChanged
        ' ignore changes until a month is set.
        Deklar.mp = 0
        Data.Value = Now
        Me.Kalendarz.SetDate(Now)
        yform = Data.Value.Year
        mform = Data.Value.Month
        blokujDate = False
    End Sub

    ''' <summary>
    ''' Loads the second foreign list on first use, that is when bit 2 of CityWczyt(7) is clear
    ''' (values 0, 1, 4 and 5). townsWczyt is 2 while Proced.WczytSpisTowns runs and 1 afterwards.
    ''' The new value rebuilds the bit set with True as -1: 2, plus 4 if the Polish list is loaded,
    ''' plus 1 if the first foreign list is loaded, so 7 with both.
    ''' </summary>
    Private Sub cboTowns_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTowns.DropDown
        Deklar.spis2 = "towns"
        If Deklar.CityWczyt(7) < 2 Or (Deklar.CityWczyt(7) > 3 And Deklar.CityWczyt(7) < 6) Then
            Cursor = Cursors.WaitCursor
            Deklar.townsWczyt = 2
            Proced.WczytSpisTowns()
            Deklar.townsWczyt = 1
            Deklar.CityWczyt(7) = 2 - 4 * (Deklar.miastaWczyt > 0) - (Deklar.townWczyt > 0)
            Cursor = Cursors.Default
            cboTowns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any key first makes sure the list is loaded. Enter is swallowed and treated as choosing the
    ''' current entry.
    ''' </summary>
    Private Sub cboTowns_KeyPress1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTowns.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        cboTowns_DropDown(cboTowns, New System.EventArgs())
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboTowns_SelectedIndexChanged(cboTowns, New System.EventArgs())
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the entry's record number from the "[n]" at the end of the combo text, fetches that
    ''' record from the towns file, decodes it and fills the boxes. The boxes are filled only once
    ''' the list is loaded (townsWczyt 1); with okinfo 1 the typed name is kept.
    ''' </summary>
    Private Sub cboTowns_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTowns.SelectedIndexChanged
        nom = 2
        If okinfo = 0 Then schowajMiasto()
        ' The number is looked for in the first five of the last six characters. "Name [123]"
        ' gives " [123", which the loop trims to "[123", giving record "123". Numbers of up to
        ' four digits fit this window; text without "[" there ends the handler with nom 0.
        Deklar.num = Mid(Microsoft.VisualBasic.Right(cboTowns.Text, 6), 1, 5)
        If InStr(Deklar.num, "[") = 0 Then
            nom = 0
            Exit Sub
        End If
        Do While Microsoft.VisualBasic.Left(Deklar.num, 1) <> "["
            Deklar.num = Microsoft.VisualBasic.Right(Deklar.num, Len(Deklar.num) - 1)
        Loop
        Deklar.CurrentRecord = Microsoft.VisualBasic.Right(Deklar.num, Len(Deklar.num) - 1)
        ' FileGet reads that record number from the random-access file Deklar.townsNum into
        ' Deklar.objT. bkod is the zero-based index used by the decoder.
        FileGet(Deklar.townsNum, Deklar.objT, Deklar.CurrentRecord)
        Deklar.Towns = Deklar.objT
        Deklar.bkod = Deklar.CurrentRecord - 1
        Proced.odkodujTown()
        If Deklar.townsWczyt = 1 Then
            If okinfo = 0 Then txtMiasto.Text = Trim(Deklar.Towns.miasto)
            If okinfo < 2 Then
                txtDlugStopien.Text = Trim(Deklar.Towns.stopnieDlug)
                txtDlugMinuty.Text = Trim(Deklar.Towns.minutyDlug)
                txtWE.Text = Trim(Deklar.Towns.dlugGeog)
                txtSzerStopien.Text = Trim(Deklar.Towns.stopnieSzer)
                txtSzerMinuty.Text = Trim(Deklar.Towns.minutySzer)
                txtNS.Text = Trim(Deklar.Towns.szerGeog)
            End If
            txtPanstwo.Text = Trim(Deklar.Towns.panstwo)
            ' If strefa1 is "t", strefa2 is the code. Otherwise GMT mode gives "n" with offset 0,
            ' and a non-empty strefa1 gives a fixed offset ("s"). With neither, "0" is left for
            ' the lookup at OK.
            If Trim(Deklar.Towns.strefa1) = "t" Then
                Deklar.tetka = Trim(Deklar.Towns.strefa2)
            Else
                If chkGMT.Checked = True Then
                    Deklar.tetka = "n"
                    Deklar.sc = "0"
                Else
                    If Trim(Deklar.Towns.strefa1) <> vbNullString Then
                        Deklar.tetka = "s"
                        Deklar.sc = Trim(Deklar.Towns.strefa1)
                        Deklar.scdek = Deklar.sc
                    Else
                        Deklar.tetka = "0"
                    End If
                End If
            End If
            ' Signed decimal degrees, with W and S negative. The zone is saved in tetkamiast so
            ' that activation and GMT toggling can restore it.
            Deklar.l1m = txtDlugStopien.Value
            Deklar.l2m = txtDlugMinuty.Value
            Deklar.lm = Deklar.l1m + Deklar.l2m / 60
            If txtWE.Text = "W" Then Deklar.lm = -Deklar.lm
            Deklar.b1m = txtSzerStopien.Value
            Deklar.b2m = txtSzerMinuty.Value
            Deklar.bm = Deklar.b1m + Deklar.b2m / 60
            If txtNS.Text = "S" Then Deklar.bm = -Deklar.bm
            Deklar.dg = txtWE.Text
            Deklar.sg = txtNS.Text
            tetkamiast = Deklar.tetka
            okinfo = 0
        End If
        nom = 0
    End Sub

    ''' <summary>
    ''' Loads the Polish list when bit 4 is clear (values below 4). The new value is 4, plus 1 for
    ''' the first foreign list and 2 for the second, using True as -1.
    ''' </summary>
    Private Sub cboMiasta_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMiasta.DropDown
        Deklar.spis2 = "miasta"
        If Deklar.CityWczyt(7) < 4 Then
            Cursor = Cursors.WaitCursor
            Deklar.miastaWczyt = 2
            Proced.WczytSpisMiast()
            Deklar.miastaWczyt = 1
            Deklar.CityWczyt(7) = 4 - (Deklar.townWczyt > 0) - 2 * (Deklar.townsWczyt > 0)
            Cursor = Cursors.Default
            cboMiasta.Focus()
        End If
    End Sub

    Private Sub cboMiasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMiasta.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        cboMiasta_DropDown(cboMiasta, New System.EventArgs())
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs())
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same record-number parsing as the foreign lists but reads the Polish file. The
    ''' direction boxes keep E and N from schowajMiasto and the country is set to "Polska", so no
    ''' signs are applied. The zone is the record's strefa unless GMT is checked.
    ''' </summary>
    Private Sub cboMiasta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMiasta.SelectedIndexChanged
        nom = 2
        If okinfo = 0 Then schowajMiasto()
        Deklar.num = Mid(Microsoft.VisualBasic.Right(cboMiasta.Text, 6), 1, 5)
        If InStr(Deklar.num, "[") = 0 Then
            nom = 0
            Exit Sub
        End If
        Do While Microsoft.VisualBasic.Left(Deklar.num, 1) <> "["
            Deklar.num = Microsoft.VisualBasic.Right(Deklar.num, Len(Deklar.num) - 1)
        Loop
        Deklar.CurrentRecord = Microsoft.VisualBasic.Right(Deklar.num, Len(Deklar.num) - 1)
        FileGet(Deklar.miastaNum, Deklar.objM, Deklar.CurrentRecord)
        Deklar.Miasta = Deklar.objM
        Deklar.bkod = Deklar.CurrentRecord - 1
        Proced.odkodujMiasto()
        If Deklar.miastaWczyt = 1 Then
            If okinfo = 0 Then txtMiasto.Text = Trim(Deklar.Miasta.miasto)
            If okinfo < 2 Then
                ' Each decoded coordinate field is a byte index into two-character slots of
                ' Deklar.ng. A value k selects characters 2k+1 and 2k+2, so 5 gives characters 11
                ' and 12.
                txtDlugStopien.Text = Mid(Deklar.ng, 2 * CByte(Deklar.Miasta.stopnieDlug) + 1, 2)
                txtDlugMinuty.Text = Mid(Deklar.ng, 2 * CByte(Deklar.Miasta.minutyDlug) + 1, 2)
                txtSzerStopien.Text = Mid(Deklar.ng, 2 * CByte(Deklar.Miasta.stopnieSzer) + 1, 2)
                txtSzerMinuty.Text = Mid(Deklar.ng, 2 * CByte(Deklar.Miasta.minutySzer) + 1, 2)
            End If
            txtPanstwo.Text = "Polska"
            okinfo = 0
            If chkGMT.Checked = True Then
                Deklar.tetka = "n"
                Deklar.sc = "0"
            Else
                Deklar.tetka = Trim(Deklar.Miasta.strefa)
            End If
            tetkamiast = Deklar.tetka
            Deklar.l1m = txtDlugStopien.Value
            Deklar.l2m = txtDlugMinuty.Value
            Deklar.lm = Deklar.l1m + Deklar.l2m / 60
            Deklar.b1m = txtSzerStopien.Value
            Deklar.b2m = txtSzerMinuty.Value
            Deklar.bm = Deklar.b1m + Deklar.b2m / 60
            Deklar.dg = txtWE.Text
            Deklar.sg = txtNS.Text
        End If
        nom = 0
    End Sub

    ''' <summary>
    ''' Loads the first foreign list when bit 1 is clear (values 0, 2, 4 and 6). The new value is 1,
    ''' plus 4 and 2 for the other loaded lists.
    ''' </summary>
    Private Sub cboTown_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTown.DropDown
        Deklar.spis2 = "town"
        If Deklar.CityWczyt(7) = 0 Or Deklar.CityWczyt(7) = 2 Or Deklar.CityWczyt(7) = 4 Or Deklar.CityWczyt(7) = 6 Then
            Cursor = Cursors.WaitCursor
            Deklar.townWczyt = 2
            Proced.WczytSpisTown()
            Deklar.townWczyt = 1
            Deklar.CityWczyt(7) = 1 - 4 * (Deklar.miastaWczyt > 0) - 2 * (Deklar.townsWczyt > 0)
            Cursor = Cursors.Default
            cboTown.Focus()
        End If
    End Sub

    Private Sub cboTown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTown.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        cboTown_DropDown(cboTown, New System.EventArgs())
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboTown_SelectedIndexChanged(cboTown, New System.EventArgs())
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Mirrors cboTowns_SelectedIndexChanged for the first foreign list. It reads the same file,
    ''' Deklar.townsNum, with the same decoder, but fills the boxes only once townWczyt is 1.
    ''' </summary>
    Private Sub cboTown_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTown.SelectedIndexChanged
        nom = 2
        If okinfo = 0 Then schowajMiasto()
        Deklar.num = Mid(Microsoft.VisualBasic.Right(cboTown.Text, 6), 1, 5)
        If InStr(Deklar.num, "[") = 0 Then
            nom = 0
            Exit Sub
        End If
        Do While Microsoft.VisualBasic.Left(Deklar.num, 1) <> "["
            Deklar.num = Microsoft.VisualBasic.Right(Deklar.num, Len(Deklar.num) - 1)
        Loop
        Deklar.CurrentRecord = Microsoft.VisualBasic.Right(Deklar.num, Len(Deklar.num) - 1)
        FileGet(Deklar.townsNum, Deklar.objT, Deklar.CurrentRecord)
        Deklar.Towns = Deklar.objT
        Deklar.bkod = Deklar.CurrentRecord - 1
        Proced.odkodujTown()
        If Deklar.townWczyt = 1 Then
            If okinfo = 0 Then txtMiasto.Text = Trim(Deklar.Towns.miasto)
            If okinfo < 2 Then
                txtDlugStopien.Text = Trim(Deklar.Towns.stopnieDlug)
                txtDlugMinuty.Text = Trim(Deklar.Towns.minutyDlug)
                txtWE.Text = Trim(Deklar.Towns.dlugGeog)
                txtSzerStopien.Text = Trim(Deklar.Towns.stopnieSzer)
                txtSzerMinuty.Text = Trim(Deklar.Towns.minutySzer)
                txtNS.Text = Trim(Deklar.Towns.szerGeog)
            End If
            txtPanstwo.Text = Trim(Deklar.Towns.panstwo)
            If Trim(Deklar.Towns.strefa1) = "t" Then
                Deklar.tetka = Trim(Deklar.Towns.strefa2)
            Else
                If chkGMT.Checked = True Then
                    Deklar.tetka = "n"
                    Deklar.sc = "0"
                Else
                    If Trim(Deklar.Towns.strefa1) <> vbNullString Then
                        Deklar.tetka = "s"
                        Deklar.sc = Trim(Deklar.Towns.strefa1)
                        Deklar.scdek = Deklar.sc
                    Else
                        Deklar.tetka = "0"
                    End If
                End If
            End If
            Deklar.l1m = txtDlugStopien.Value
            Deklar.l2m = txtDlugMinuty.Value
            Deklar.lm = Deklar.l1m + Deklar.l2m / 60
            If txtWE.Text = "W" Then Deklar.lm = -Deklar.lm
            Deklar.b1m = txtSzerStopien.Value
            Deklar.b2m = txtSzerMinuty.Value
            Deklar.bm = Deklar.b1m + Deklar.b2m / 60
            If txtNS.Text = "S" Then Deklar.bm = -Deklar.bm
            Deklar.dg = txtWE.Text
            Deklar.sg = txtNS.Text
            tetkamiast = Deklar.tetka
            okinfo = 0
        End If
        nom = 0
    End Sub

    ''' <summary>
    ''' Sets nom to 0 before schowajMiasto so every box becomes editable. It also forgets the zone
    ''' so that OK looks it up.
    ''' </summary>
    Private Sub cmdMiasto_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdNoweMiasto.Click
        nom = 0
        schowajMiasto()
        Deklar.tetka = "0"
        txtMiasto.Focus()
    End Sub

    ''' <summary>
    ''' Switching options fires this handler and optZagraniczne_CheckedChanged, and each clears the
    ''' boxes. Focus goes to the Polish list if it is loaded and shown, else to the name box.
    ''' </summary>
    Private Sub optPolskie_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optPolskie.CheckedChanged
        schowajMiasto()
        If optPolskie.Checked Then
            optPolskie.BackColor = Deklar.wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.SystemColors.Control
        End If
        If Deklar.CityWczyt(7) > 3 And cboMiasta.Visible = True Then
            cboMiasta.Focus()
        Else
            txtMiasto.Focus()
        End If
    End Sub

    Private Sub optZagraniczne_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optZagraniczne.CheckedChanged
        schowajMiasto()
        If optZagraniczne.Checked Then
            optZagraniczne.BackColor = Deklar.wybraneMiasta
            optPolskie.BackColor = System.Drawing.SystemColors.Control
        End If
        ' Values 2 and 6 mean the first foreign list is not loaded but the second is, so focus
        ' goes to cboTowns. Otherwise focus goes to cboTown while it is enabled, with the name box
        ' as the last choice.
        If Deklar.CityWczyt(7) <> 2 And Deklar.CityWczyt(7) <> 6 And cboTown.Enabled = True Then
            cboTown.Focus()
        ElseIf Deklar.CityWczyt(7) <> 0 And Deklar.CityWczyt(7) <> 4 And cboTowns.Enabled = True Then
            cboTowns.Focus()
        Else
            txtMiasto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates the entries, stores the date, place and coordinates in Deklar, resolves the time
    ''' zone and opens the form for the chosen calculation. Each failed check shows a message,
    ''' focuses the offending control and returns. The checks, in order: empty date, an undefined
    ''' time ("?" offset), missing coordinates, missing name or country, Polish degree ranges, the
    ''' year range for minor-planet work, and the minimum year for the jonas cycle.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Deklar.Greenwich = chkGMT.Checked
        If kal = True Then
            If Data.Text = vbNullString Then
                MsgBox("Uzupełnij czas", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
                Data.Focus()
                Exit Sub
            End If
        End If
        If Deklar.sc = "?" Then
            MsgBox("Podana godzina jest niezdefiniowana ze względu na zmianę czasu", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
            Exit Sub
        End If
        ' This is only a warning; the calculation continues.
        If Deklar.uniw = 0 Then MsgBox("Uwaga! Wybrany jest efemerydalny," & vbCrLf & "a nie rzeczywisty czas obliczeń,", MsgBoxStyle.Exclamation, "Czas obliczeń - obliczenia w czasie TDT")
        If txtDlugStopien.Text = vbNullString Or txtDlugMinuty.Text = vbNullString Or txtWE.Text = vbNullString Or txtSzerStopien.Text = vbNullString Or txtSzerMinuty.Text = vbNullString Or txtNS.Text = vbNullString Then
            MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            ' With editable boxes (nom 0), focus goes to the first empty one. Otherwise it goes to
            ' the list the data should come from.
            If nom = 0 Then
                If txtDlugStopien.Text = "" Then
                    txtDlugStopien.Focus()
                ElseIf txtDlugMinuty.Text = "" Then
                    txtDlugMinuty.Focus()
                ElseIf txtWE.Text = "" Then
                    txtWE.Focus()
                ElseIf txtSzerStopien.Text = "" Then
                    txtSzerStopien.Focus()
                ElseIf txtSzerMinuty.Text = "" Then
                    txtSzerMinuty.Focus()
                ElseIf txtNS.Text = "" Then
                    txtNS.Focus()
                End If
            Else
                If optPolskie.Checked Then
                    cboMiasta.Focus()
                ElseIf Microsoft.VisualBasic.Left(cboTown.Text, 8) <> " alfabet" Then
                    cboTown.Focus()
                ElseIf Microsoft.VisualBasic.Left(cboTowns.Text, 8) <> " alfabet" Then
                    cboTowns.Focus()
                Else
                    cmdCzasZegarowy.Focus()
                End If
            End If
        ElseIf txtMiasto.Text = "" Or txtPanstwo.Text = "" Then
            MsgBox("Uzupełnij brakujące dane", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
            If txtMiasto.Text = "" Then
                txtMiasto.Focus()
            ElseIf txtPanstwo.Text = "" Then
                txtPanstwo.Focus()
            End If
        Else
            ' Polish places need longitude degrees from 14 to 26 and latitude degrees from 49 to
            ' 55; a value out of range clears its box.
            If (txtDlugStopien.Value > 26 Or txtDlugStopien.Value < 14) And optPolskie.Checked Then
                MsgBox("Wprowadzone współrzędne geograficzne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych miejscowości polskiej")
                txtDlugStopien.Text = ""
                txtDlugStopien.Focus()
                Exit Sub
            End If
            If (txtSzerStopien.Value > 55 Or txtSzerStopien.Value < 49) And optPolskie.Checked Then
                MsgBox("Wprowadzone współrzędne geograficzne są nieprawidłowe", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych miejscowości polskiej")
                txtSzerStopien.Text = ""
                txtSzerStopien.Focus()
                Exit Sub
            End If
            If Deklar.sc = "?" Then
                MsgBox(" Podana godzina jest niezdefiniowana ze względu na zmianę czasu", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
                Exit Sub
            End If
            ' Minor-planet searches (kszu 6, 11 or 12) and planetoid transits accept only years
            ' from -1 to 2499.
            If (Microsoft.VisualBasic.Left(Deklar.horoskop, 7) = "szukAsp" Or (Deklar.lw = "f" And (Deklar.aw = "4" Or Deklar.aw = "5")) Or Deklar.horoskop = "aspekty" Or Deklar.horoskop = "ingresy") And (Deklar.kszu = 6 Or Deklar.kszu = 11 Or Deklar.kszu = 12) And (Data.Value.Year < -1 Or Data.Value.Year >= 2500) Then
                MsgBox("Planetka poza zakresem czasowym obliczeń", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
                Exit Sub
            End If
            If Deklar.horoskop = "planetoidyTran" And (Data.Value.Year < -1 Or Data.Value.Year >= 2500) Then
                MsgBox("Planetki poza zakresem czasowym obliczeń", MsgBoxStyle.Exclamation, "Wprowadzanie czasu i współrzędnych miasta")
                Exit Sub
            End If
            ' The jonas year must be more than 10 above Deklar.yyA.
            If Deklar.horoskop = "jonas" And Data.Value.Year <= Deklar.yyA + 10 Then
                MsgBox("Podany rok jest za mały", MsgBoxStyle.Exclamation, "Wprowadzanie roku cyklu Jonasa")
                Data.Focus()
                Exit Sub
            End If
            Deklar.dp = 1
            Deklar.gp = 0
            Deklar.fp = 0
            Deklar.skdp = 0
            Deklar.sd = Deklar.sysd
            Deklar.zmiana = "h"
            Deklar.unic = Deklar.uniw
            Deklar.yp = Data.Value.Year
            ' Month-and-year types keep the picker's month, and year-only types use January, in
            ' line with sprawdzHoroskop.
            If Deklar.lw <> "s" And Deklar.horoskop <> "profekcja" And Deklar.horoskop <> "horyzont" _
            And Deklar.horoskop <> "agnihotra" And Deklar.horoskop <> "biodynamika" And Deklar.horoskop <> "fazy" _
            And Deklar.horoskop <> "zacma" And Deklar.horoskop <> "jonas" Then
                Deklar.mp = Data.Value.Month
            Else
                Deklar.mp = 1
            End If
            Deklar.y = Deklar.yp
            Deklar.m = Deklar.mp
            Deklar.d = Deklar.dp
            Deklar.g = Deklar.gp
            Deklar.f = Deklar.fp
            Deklar.skd = Deklar.skdp
            Deklar.l1m = txtDlugStopien.Value
            Deklar.l2m = txtDlugMinuty.Value
            ' Recomputed from the boxes, since they may have been edited after a list pick.
            Deklar.lm = Deklar.l1m + Deklar.l2m / 60
            If txtWE.Text = "W" Then Deklar.lm = -Deklar.lm
            Deklar.b1m = txtSzerStopien.Value
            Deklar.b2m = txtSzerMinuty.Value
            Deklar.bm = Deklar.b1m + Deklar.b2m / 60
            If txtNS.Text = "S" Then Deklar.bm = -Deklar.bm
            Deklar.mt = Trim(txtMiasto.Text)
            Deklar.ptw = Trim(txtPanstwo.Text)
            ' Starts from the zone saved with the place, discarding any GMT override; GMT is
            ' applied again through tetkazap below.
            Deklar.tetka = tetkamiast
            If optPolskie.Checked Then
                Deklar.mpol = "p"
            Else
                Deklar.mpol = "z"
            End If
            ' A code still at "0" means none came from a list. znajdzTetkeMiasta is tried first,
            ' then Proced.ZnajdzTabliceStrefy.
            If Deklar.tetka = "0" Then
                znajdzTetkeMiasta()
                strefazap = Deklar.sc
                If Deklar.tetka = "0" Then Proced.ZnajdzTabliceStrefy()
            End If
            yform = Deklar.y
            mform = Deklar.m
            Deklar.d = 1
            Deklar.g = 0
            Deklar.f = 0
            Deklar.skd = 0
            ' Turns the code into the offset Deklar.sc. "m" keeps "m", "n" and an unresolved "0"
            ' give 0, and "s" copies the fixed offset to scdek. "t" takes Deklar.sct15; numeric
            ' codes leave sc to the procedures below.
            If Deklar.tetka = "m" Then
                Deklar.sc = "m"
            ElseIf Deklar.tetka = "n" Or Deklar.tetka = "0" Then
                Deklar.sc = "0"
            ElseIf Deklar.tetka = "s" Then
                Deklar.scdek = Deklar.sc
            ElseIf Deklar.tetka = "t" Then
                Deklar.sc = Deklar.sct15
            End If
            tetkazap = Deklar.tetka
            ' Return-chart types use "m" before 1894 and 0 from then on, and then go through the
            ' Julian-date procedures. The other types either build zone tables or check the zone
            ' for the date.
            If Deklar.horoskop = "solariusz" Or Deklar.horoskop = "lunariusz" Or Deklar.horoskop = "planetariusz" Or Deklar.horoskop = "profekcja" Then
                If Deklar.y < 1894 Then
                    Deklar.sc = "m"
                Else
                    Deklar.sc = "0"
                End If
                Proced.datajul()
                Proced.gdwa()
                Proced.uni()
            ElseIf Deklar.bw = "Leonowe" Or Deklar.bw = "jałowy" Or Deklar.horoskop = "fazy" Or Deklar.horoskop = "zacma" Then
                Deklar.zmiana = "h"
                Proced.TabeleStref()
            Else
                Deklar.zmiana = "n"
                Proced.SprawdzStrefe(1)
            End If
            ' GMT mode is applied again as offset 0 after the zone procedures.
            If tetkazap = "n" Then Deklar.sc = "0"
            Deklar.tetkatra = Deklar.tetka
            If Deklar.horoskop <> "jonas" Then
                Deklar.Osoba3 = Deklar.mt
                ' The chart label is the place name, with the country added for non-Polish places.
                If Trim(Deklar.ptw) <> "Polska" Then Deklar.Osoba3 = Deklar.mt & " " & Trim(Deklar.ptw)
            End If
            ' Hides this form and the main window, then shows the target form and the main window
            ' again. elekcja and pusty open nothing further here.
            Me.Hide()
            frmAstrolog.Hide()
            Deklar.gFlag = 2
            If Deklar.horoskop = "solariusz" Then
                Proced.solar("")
            ElseIf Deklar.horoskop = "zacma" Or Deklar.horoskop = "fazy" Or Deklar.horoskop = "jonas" Or (Deklar.horoskop = "nakshatry" And Deklar.cw = "1") Then
                Deklar.m = 1
            End If
            If Deklar.horoskop = "zacma" Then
                Proced.wpiszTytuł()
                Deklar.wyrazOpa = "start"
                frmZacmienia.Show()
                frmAstrolog.Show()
            ElseIf Deklar.horoskop = "kalendarz" Then
                Proced.menuHide()
                Proced.wpiszTytuł()
                frmKalendarz.Show()
                frmAstrolog.Show()
            ElseIf Deklar.horoskop = "elekcja" Or Deklar.horoskop = "pusty" Then
            Else
                Deklar.wloz = True
                frm1.Show()
                Proced.wpiszTytuł()
                frmAstrolog.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hides the form and returns to the data form when lw is "t", aw is below 3, the type is not
    ''' harmontra and ekon is not 1. In every other case it loads menu 1.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdExit.Click
        frmAstrolog.Hide()
        Me.Hide()
        skalaFormy = Deklar.lupka
        Deklar.gFlag = 0
        If Deklar.bw = "jałowy" Then
            Proced.wczytajMenu(1)
        ElseIf Deklar.ekon <> 1 Then
            If Deklar.lw = "t" And Val(Deklar.aw) < 3 And Deklar.horoskop <> "harmontra" Then
                frmDane.Show()
                frmAstrolog.Show()
            Else
                Proced.wczytajMenu(1)
            End If
        Else
            Proced.wczytajMenu(1)
        End If
    End Sub

    ''' <summary>
    ''' Enter moves on to longitude degrees. At 24 characters, any key other than Backspace shows
    ''' the limit message, is dropped and also moves on.
    ''' </summary>
    Private Sub txtPanstwo_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If KeyAscii = 13 Or (Len(txtPanstwo.Text) = 24 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then
                MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego państwa")
            End If
            KeyAscii = 0
            txtDlugStopien.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the trimmed country, which znajdzTetkeMiasta reads.
    ''' </summary>
    Private Sub txtPanstwo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPanstwo.Leave
        Deklar.ptw = Trim(txtPanstwo.Text)
    End Sub

    ''' <summary>
    ''' Accepts only digits and Backspace, and Enter moves on. The length limit is 2 -
    ''' CInt(optZagraniczne.Checked); CInt(True) is -1, so foreign longitudes allow three digits and
    ''' Polish ones two. In the read-only state all checks are skipped.
    ''' </summary>
    Private Sub txtDlugStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If txtDlugStopien.ReadOnly Then Exit Sub
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtDlugStopien.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.Focus()
            Else
                txtDlugMinuty.Focus()
            End If
        ElseIf ((KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        ElseIf Len(txtDlugStopien.Text) = 2 - CInt(optZagraniczne.Checked) And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Takes the place and time from Proced.zegczas with dw "z" and selects the matching option. It
    ''' resets the picker to the current year and month, or January for year-only types, and copies
    ''' the place into the boxes. Checking an option can run schowajMiasto through its
    ''' CheckedChanged handler, clearing the boxes and tetkamiast. That is why the boxes are filled
    ''' and tetkamiast is read again afterwards.
    ''' </summary>
    Private Sub cmdCzasZegarowy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCzasZegarowy.Click
        nom = 2
        schowajMiasto()
        Deklar.dw = "z"
        Proced.zegczas()
        tetkamiast = Deklar.tetka
        If Deklar.mpol = "p" Then
            optPolskie.Checked = True
        Else
            optZagraniczne.Checked = True
        End If
        Proced.zegczas()
        Deklar.yp = Now.Year
        If Deklar.lw <> "s" And Deklar.horoskop <> "profekcja" And Deklar.horoskop <> "horyzont" _
            And Deklar.horoskop <> "agnihotra" And Deklar.horoskop <> "biodynamika" Then
            Deklar.mp = Now.Month
        Else
            Deklar.mp = 1
        End If
        ' The first of the chosen month, also pushed to the calendar.
        Data.Value = New Date(Deklar.yp, Deklar.mp, 1)
        Kalendarz.SetDate(Data.Value)
        Deklar.d = 1
        Deklar.g = 0
        Deklar.f = 0
        Deklar.zmiana = "n"
        txtMiasto.Text = Deklar.mt
        txtPanstwo.Text = Deklar.ptw
        txtDlugStopien.Text = Trim(Deklar.l1m.ToString)
        txtDlugMinuty.Text = Trim(Deklar.l2m.ToString)
        txtWE.Text = Deklar.dg
        txtSzerStopien.Text = Trim(Deklar.b1m.ToString)
        txtSzerMinuty.Text = Trim(Deklar.b2m.ToString)
        txtNS.Text = Deklar.sg
        Deklar.lm = Deklar.l1m + Deklar.l2m / 60
        If Deklar.dg = "W" Then Deklar.lm = -Deklar.lm
        Deklar.zmiana = "n"
        tetkamiast = Deklar.tetka
    End Sub

    ''' <summary>
    ''' Like longitude degrees, but always at most two digits. Enter skips the W/E box for Polish
    ''' places, since it is fixed.
    ''' </summary>
    Private Sub txtDlugMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If txtDlugMinuty.ReadOnly Then Exit Sub
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtDlugMinuty.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugMinuty.Focus()
            ElseIf optPolskie.Checked Then
                txtSzerStopien.Focus()
            Else
                txtWE.Focus()
            End If
        ElseIf ((KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        ElseIf Len(txtDlugMinuty.Text) = 2 And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Entering this box lets txtSzerMinuty_Leave prompt again.
    ''' </summary>
    Private Sub txtSzerMinuty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Enter moves to OK for Polish places, where N is fixed, and to the N/S box for foreign ones.
    ''' </summary>
    Private Sub txtSzerMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If txtSzerMinuty.ReadOnly Then Exit Sub
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtSzerMinuty.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerMinuty.Focus()
            ElseIf Deklar.mpol = "p" Then
                cmdOK.Focus()
            Else
                txtNS.Focus()
            End If
        ElseIf ((KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        ElseIf Len(txtSzerMinuty.Text) = 2 And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Latitude degrees: digits only, at most two, and Enter moves on once the box is filled.
    ''' </summary>
    Private Sub txtSzerStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerStopien.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If txtSzerStopien.ReadOnly Then Exit Sub
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtSzerStopien.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerStopien.Focus()
            Else
                txtSzerMinuty.Focus()
            End If
        ElseIf ((KeyAscii < 48 Or KeyAscii > 57) And KeyAscii <> 8) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        ElseIf Len(txtSzerStopien.Text) = 2 And KeyAscii <> 8 Then
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Entering the name box lets txtMiasto_Leave make its one-time offer again.
    ''' </summary>
    Private Sub txtMiasto_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiasto.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Enter, or any key other than Backspace at 24 characters, moves on to the country. In the
    ''' read-only state the user is told to press the new-place button first.
    ''' </summary>
    Private Sub txtMiasto_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If KeyAscii = 13 Or (Len(txtMiasto.Text) = 24 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then
                MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanej miejscowości")
            End If
            KeyAscii = 0
            txtPanstwo.Focus()
        ElseIf txtMiasto.ReadOnly Then
            MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowa miejscowość""", MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
            cmdNoweMiasto.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Leaving a newly typed name with all coordinate boxes empty makes a one-time offer to take
    ''' approximate data from the nearest listed place. Yes sets okinfo to 1 and moves to the Polish
    ''' list or the second foreign list, whose pick then keeps the typed name. No moves to manual
    ''' entry.
    ''' </summary>
    Private Sub txtMiasto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiasto.Leave
        If blokMsgBox = False And txtMiasto.Text <> "" And txtDlugStopien.Text = "" And txtDlugMinuty.Text = "" And txtSzerStopien.Text = "" And txtSzerMinuty.Text = "" Then
            Deklar.mt = Trim(txtMiasto.Text)
            blokMsgBox = True
            Dim result As Integer
            If optPolskie.Checked Then
                result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne i strefę najbliższej miejscowości ze spisu ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wprowadzanie współrzędnych geogr. i stref czasowych nowej miejscowości")
                If result = MsgBoxResult.Yes Then
                    okinfo = 1
                    cboMiasta.Focus()
                Else
                    txtDlugStopien.Focus()
                End If
            Else
                result = MsgBox("Czy chcesz wprowadzić państwo, przybliżone współrzędne najbliższej miejscowości i strefę ze spisu ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wprowadzanie państwa, współrzędnych geogr. i stref czasowych nowej miejscowości")
                If result = MsgBoxResult.Yes Then
                    okinfo = 1
                    cboTowns.Focus()
                Else
                    txtPanstwo.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' N or S, in either case, replaces the content and moves to OK. Backspace passes, and any
    ''' other key beeps and is dropped.
    ''' </summary>
    Private Sub txtNS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If txtNS.ReadOnly Then Exit Sub
        If UCase(Chr(KeyAscii)) = "N" Or UCase(Chr(KeyAscii)) = "S" Or KeyAscii = 13 Then
            If KeyAscii <> 13 Then
                txtNS.Text = UCase(Chr(KeyAscii))
                Deklar.sg = txtNS.Text
            End If
            KeyAscii = 0
            cmdOK.Focus()
        ElseIf KeyAscii <> 8 Then
            KeyAscii = 0
            Beep()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Works the same way for W or E, then moves on to latitude degrees.
    ''' </summary>
    Private Sub txtWE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If txtWE.ReadOnly Then Exit Sub
        If UCase(Chr(KeyAscii)) = "W" Or UCase(Chr(KeyAscii)) = "E" Or KeyAscii = 13 Then
            If KeyAscii <> 13 Then
                txtWE.Text = UCase(Chr(KeyAscii))
                Deklar.dg = txtWE.Text
            End If
            KeyAscii = 0
            txtSzerStopien.Focus()
        ElseIf KeyAscii <> 8 Then
            KeyAscii = 0
            Beep()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Checking the box sets the zone code to "n"; unchecking restores the place's own code from
    ''' tetkamiast. Biodynamika keeps the box off; setting it off here runs this handler again,
    ''' which lands in the same branch.
    ''' </summary>
    Private Sub chkGMT_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkGMT.CheckedChanged
        If Deklar.horoskop = "biodynamika" Then
            chkGMT.Checked = False
            Deklar.tetka = tetkamiast
        Else
            If chkGMT.Checked = True Then
                Deklar.tetka = "n"
            Else
                Deklar.tetka = tetkamiast
            End If
        End If
        Deklar.Greenwich = chkGMT.Checked
    End Sub

    ''' <summary>
    ''' Keeps the box checked. It uses the remembered year and month if they are valid (year 1753 to
    ''' 9998, month 1 to 12), and the current date otherwise. It then syncs Deklar.yp and mp and
    ''' reshapes the picker.
    ''' </summary>
    Private Sub chkKalendarz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKalendarz.CheckedChanged
        kal = True
        chkKalendarz.Checked = True
        Data.Visible = kal
        If Deklar.yp > 1752 And Deklar.yp < 9999 And Deklar.mp > 0 And Deklar.mp < 13 Then
            Data.Value = New Date(Deklar.yp, Deklar.mp, 1)
            Me.Kalendarz.SetDate(Data.Value)
        Else
            Data.Value = Date.Now
            Me.Kalendarz.SetDate(Now)
        End If
        With Data.Value
            Deklar.mp = .Month
            Deklar.yp = .Year
        End With
        Deklar.dp = 1
        sprawdzHoroskop()
    End Sub

    ''' <summary>
    ''' Ignored during Load and while Deklar.mp is 0. Scrolling the month from December to January,
    ''' or back, keeps the picker's year, so the year is stepped: December of year Y to January
    ''' gives January of Y+1, up to year 9998. Otherwise the new month and year are recorded and the
    ''' calendar is synced.
    ''' </summary>
    Private Sub Data_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.ValueChanged
        If blokujDate = True Then Exit Sub
        If Deklar.mp = 0 Then Exit Sub
        If Deklar.mp = 12 And Data.Value.Month = 1 And Data.Value.Year = Deklar.yp Then
            If Deklar.yp < 9998 Then
                Data.Value = New Date(Deklar.yp + 1, 1, 1)
                Me.Kalendarz.SetDate(Data.Value)
            End If
        ElseIf Deklar.mp = 1 And Data.Value.Month = 12 And Data.Value.Year = Deklar.yp Then
            Data.Value = New Date(Deklar.yp - 1, 12, 1)
            Me.Kalendarz.SetDate(Data.Value)
        ElseIf kal = True Then
            Deklar.mp = Data.Value.Month
            If Deklar.horoskop = "solariusz" Then
                ' For solariusz the year is clamped to the two years written in the code, and a
                ' notice is shown.
                If Data.Value.Year < 2021 Then
                    Data.Value = New Date(2021, 1, 1)
                    MsgBox("Wersja 4.2 DEMO ogranicza Solariusz i jego interpretacje do lat 2021 - 2022", MsgBoxStyle.Information, "Solariusz")
                ElseIf Data.Value.Year > 2022 Then
                    Data.Value = New Date(2022, 1, 1)
                    MsgBox("Wersja 4.2 DEMO ogranicza Solariusz i jego interpretacje do lat 2021 - 2022", MsgBoxStyle.Information, "Solariusz")
                End If
            End If
            Deklar.yp = Data.Value.Year
            Me.Kalendarz.SetDate(Data.Value)
        End If
        Deklar.zmiana = "n"
        werdatjul()
    End Sub

    ''' <summary>
    ''' Allows digits, minus, Enter and Backspace, and drops anything else with a message. It has no
    ''' Handles clause.
    ''' </summary>
    Private Sub txtRok_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Integer
        KeyAscii = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> 45 And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie daty w formularzu danych")
            KeyAscii = 0
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Polish longitude degrees outside 14 to 27 are cleared on leaving; an empty box is allowed.
    ''' </summary>
    Private Sub txtDlugStopien_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDlugStopien.Leave
        If Deklar.mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = vbNullString
            txtDlugStopien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' In the read-only state, a click restores the stored degree value Deklar.l1m.
    ''' </summary>
    Private Sub txtDlugStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugStopien.MouseDown
        If txtDlugStopien.ReadOnly And txtDlugStopien.Text <> vbNullString Then
            txtDlugStopien.Value = Deklar.l1m
        End If
    End Sub

    ''' <summary>
    ''' Applies to Polish places only. An incomplete coordinate set with editable boxes prompts once
    ''' and focuses the first empty box; one that came from a list returns focus to the list. A
    ''' complete set stores the degrees, finds the zone with Proced.ZnajdzTetke and saves it in
    ''' tetkamiast.
    ''' </summary>
    Private Sub txtSzerMinuty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Leave
        If blokMsgBox = False And Deklar.mpol = "p" Then
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                If nom = 0 Then
                    MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    blokMsgBox = True
                    If txtDlugStopien.Text = "" Then
                        txtDlugStopien.Focus()
                    ElseIf txtDlugMinuty.Text = "" Then
                        txtDlugMinuty.Focus()
                    ElseIf txtWE.Text = "" Then
                        txtWE.Focus()
                    ElseIf txtSzerStopien.Text = "" Then
                        txtSzerStopien.Focus()
                    ElseIf txtSzerMinuty.Text = "" Then
                        txtSzerMinuty.Focus()
                    ElseIf txtNS.Text = "" Then
                        txtNS.Focus()
                    End If
                Else
                    cboMiasta.Focus()
                End If
            Else
                ' Polish coordinates are E and N, so no sign is applied.
                Deklar.lm = txtDlugStopien.Value + txtDlugMinuty.Value / 60
                Deklar.bm = txtSzerStopien.Value + txtSzerMinuty.Value / 60
                Proced.ZnajdzTetke()
                tetkamiast = Deklar.tetka
                ' From 1884 on, GMT mode replaces the zone with "n". Before 1884, GMT is switched
                ' off and "m" is used.
                If chkGMT.Checked = True And Deklar.y >= 1884 Then
                    Deklar.sc = "0"
                    Deklar.tetka = "n"
                    Deklar.zmiana = "n"
                ElseIf Deklar.y < 1884 Then
                    chkGMT.Checked = False
                    Deklar.sc = "m"
                    Deklar.tetka = "m"
                End If
                cmdOK.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' In the read-only state, a click restores the stored minutes Deklar.b2m.
    ''' </summary>
    Private Sub txtSzerMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerMinuty.MouseDown
        If txtSzerMinuty.ReadOnly And txtSzerMinuty.Text <> vbNullString Then
            txtSzerMinuty.Value = Deklar.b2m
        End If
    End Sub

    Private Sub Kalendarz_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Kalendarz.DateChanged

    End Sub

    ''' <summary>
    ''' Polish latitude degrees outside 48 to 55 are cleared on leaving; an empty box is allowed.
    ''' </summary>
    Private Sub txtSzerStopien_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerStopien.Leave
        If Deklar.mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = vbNullString
            txtSzerStopien.Focus()
        End If
    End Sub

    ''' <summary>
    ''' In the read-only state, a click restores the stored degrees Deklar.b1m.
    ''' </summary>
    Private Sub txtSzerStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerStopien.MouseDown
        If txtSzerStopien.ReadOnly And txtSzerStopien.Text <> vbNullString Then
            txtSzerStopien.Value = Deklar.b1m
        End If
    End Sub

    ''' <summary>
    ''' In the read-only state, a click restores the stored minutes Deklar.l2m.
    ''' </summary>
    Private Sub txtDlugMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugMinuty.MouseDown
        If txtDlugMinuty.ReadOnly And txtDlugMinuty.Text <> vbNullString Then
            txtDlugMinuty.Value = Deklar.l2m
        End If
    End Sub

    ''' <summary>
    ''' Foreign counterpart of txtSzerMinuty_Leave. It prompts once for missing coordinates, and
    ''' otherwise applies GMT mode if checked; the zone is left to the lookup at OK.
    ''' </summary>
    Private Sub txtNS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNS.Leave
        If blokMsgBox = False And Deklar.mpol = "z" Then
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                blokMsgBox = True
                If txtDlugStopien.Text = "" Then
                    txtDlugStopien.Focus()
                ElseIf txtDlugMinuty.Text = "" Then
                    txtDlugMinuty.Focus()
                ElseIf txtWE.Text = "" Then
                    txtWE.Focus()
                ElseIf txtSzerStopien.Text = "" Then
                    txtSzerStopien.Focus()
                ElseIf txtSzerMinuty.Text = "" Then
                    txtSzerMinuty.Focus()
                ElseIf txtNS.Text = "" Then
                    txtNS.Focus()
                End If
            ElseIf chkGMT.Checked = True Then
                Deklar.sc = "0"
                Deklar.tetka = "n"
                Deklar.zmiana = "n"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the form filling the MDI parent. With zoom (lupka) the scale factors follow the size,
    ''' and without it they are 1. Controls are relaid only when Deklar.lupka differs from
    ''' skalaFormy, the zoom mode at the last layout. A change to zoom at scale 1 only drops the
    ''' background image.
    ''' </summary>
    Private Sub frmMiastaMR_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim kontrolki() As Control = {panData, Kalendarz, panMiasta, cmdExit, lblEfemerydalny, cmdOK}
        Deklar.forma = "MiastaMR"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        If Deklar.lupka = True Then
            Deklar.skalaX = Me.Width / 990
            Deklar.skalaY = Me.Height / 667
            If Deklar.skalaX > Deklar.skalaY Then
                Deklar.skalaF = Deklar.skalaY
            Else
                Deklar.skalaF = Deklar.skalaX
            End If
        Else
            Deklar.skalaX = 1
            Deklar.skalaY = 1
        End If
        ' Only the first zoomed resize, before the geometry is recorded, hides the main window
        ' through its opacity and timer.
        If blokuj = True And Deklar.lupka = True Then
            Deklar.wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajMiastaLocal()
        End If
        Deklar.zmianaRozmiaru = Deklar.lupka <> skalaFormy
        If Deklar.skalaX = 1 And Deklar.skalaY = 1 And Deklar.lupka = True And Deklar.zmianaRozmiaru Then
            Me.BackgroundImage = Nothing
        ElseIf Deklar.skalaX = 0 Or Deklar.skalaY = 0 Or (skalaFormy = Deklar.lupka And Deklar.zmianaRozmiaru = False) Then
            Exit Sub
        Else
            If Deklar.wybraneTlo <> System.Drawing.Color.FromArgb(64, 64, 64) And Deklar.zmianaRozmiaru Then
                Me.BackgroundImage = Nothing
            End If
            If blokuj = False Then
                For i As Int16 = 0 To 5
                    If i <> 1 Then
                        kontrolki(i).Left = kartaL(i) * Deklar.skalaX
                        kontrolki(i).Top = kartaT(i) * Deklar.skalaY
                        kontrolki(i).Width = kartaW(i) * Deklar.skalaX
                        kontrolki(i).Height = kartaH(i) * Deklar.skalaY
                        ' Each font is rebuilt at its recorded size times skalaY, keeping name,
                        ' style and unit.
                        kontrolki(i).Font = New System.Drawing.Font(kontrolki(i).Font.Name, kartaF(i) * Deklar.skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
                    Else
                        Kalendarz.Width = kartaW(i) * Deklar.skalaX
                        Kalendarz.Height = kartaH(i) * Deklar.skalaY
                        ' The calendar is centred in the form rather than placed from its recorded
                        ' left, and keeps a fixed font size.
                        Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2
                        Kalendarz.Top = kartaT(i) * Deklar.skalaY
                        Kalendarz.Font = New System.Drawing.Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
                    End If
                Next
            End If
            ' The sky image returns at a scale of 1 or above in both directions, unless dark grey
            ' is chosen or the form is hidden (wejscie).
            If Deklar.wybraneTlo <> System.Drawing.Color.FromArgb(64, 64, 64) And ((Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1)) And wejscie = False Then Me.BackgroundImage = My.Resources.niebo2
            ' Recording the mode at a scale of 1 or above means later resizes in the same mode
            ' skip the layout.
            If (Deklar.skalaX = 1 And Deklar.skalaY = 1) Or (Deklar.skalaX > 1 And Deklar.skalaY > 1) Then
                Deklar.zmianaRozmiaru = False
                skalaFormy = Deklar.lupka
            End If
        End If
    End Sub

    ''' <summary>
    ''' Relays the panData children from slots 6 to 11 whenever the panel is resized.
    ''' </summary>
    Private Sub panData_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panData.Resize
        Dim kontrolki() As Control = {lblDataGreg, lblData, Data, cmdCzasZegarowy, chkKalendarz, chkGMT}
        If blokuj = False Then
            For i As Int16 = 0 To 5
                kontrolki(i).Left = kartaL(i + 6) * Deklar.skalaX
                kontrolki(i).Top = kartaT(i + 6) * Deklar.skalaY
                kontrolki(i).Width = kartaW(i + 6) * Deklar.skalaX
                kontrolki(i).Height = kartaH(i + 6) * Deklar.skalaY
                kontrolki(i).Font = New System.Drawing.Font(kontrolki(i).Font.Name, kartaF(6 + i) * Deklar.skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Relays the panMiasta children from slots 12 to 33, then gives the W/E and N/S boxes the
    ''' height of the degree boxes.
    ''' </summary>
    Private Sub panMiasta_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles panMiasta.Resize
        Dim kontrolki() As Control = {lblMiasto, txtMiasto, lblPanstwo, txtPanstwo, lblDlugGeogr, txtDlugStopien, lblSepDlugStopien, txtDlugMinuty, lblSepDlugMinuty, txtWE, lblSzerGeogr, txtSzerStopien, lblSepSzerStopien, txtSzerMinuty, lblSepSzerMinuty, txtNS, cboMiasta, cboTown, cboTowns, cmdCzasZegarowy, cmdNoweMiasto, fraMiasto}
        If blokuj = False Then
            For i As Int16 = 0 To 21
                kontrolki(i).Left = kartaL(i + 12) * Deklar.skalaX
                kontrolki(i).Top = kartaT(i + 12) * Deklar.skalaY
                kontrolki(i).Width = kartaW(i + 12) * Deklar.skalaX
                kontrolki(i).Height = kartaH(i + 12) * Deklar.skalaY
                kontrolki(i).Font = New System.Drawing.Font(kontrolki(i).Font.Name, kartaF(12 + i) * Deklar.skalaY, kontrolki(i).Font.Style, kontrolki(i).Font.Unit)
            Next
            txtWE.Height = txtDlugStopien.Height
            txtNS.Height = txtSzerStopien.Height
        End If
    End Sub

    ''' <summary>
    ''' Scales the option buttons from fixed design values: 181 by 31, the second one 30 units
    ''' lower, with font size 14.25 scaled by skalaY.
    ''' </summary>
    Private Sub fraMiasto_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles fraMiasto.Resize
        If blokuj = False Then
            optPolskie.Left = 0
            optPolskie.Top = 0
            optPolskie.Width = 181 * Deklar.skalaX
            optPolskie.Height = 31 * Deklar.skalaY
            optPolskie.Font = New System.Drawing.Font(optPolskie.Font.Name, 14.25 * Deklar.skalaY, optPolskie.Font.Style, optPolskie.Font.Unit)
            optZagraniczne.Left = 0
            optZagraniczne.Top = 30 * Deklar.skalaY
            optZagraniczne.Width = 181 * Deklar.skalaX
            optZagraniczne.Height = 31 * Deklar.skalaY
            optZagraniczne.Font = New System.Drawing.Font(optPolskie.Font.Name, 14.25 * Deklar.skalaY, optPolskie.Font.Style, optPolskie.Font.Unit)
        End If
    End Sub

    ''' <summary>
    ''' Showing the form restores the sky image, unless dark grey is chosen, and clears wejscie.
    ''' Hiding it in zoom mode while another form is active drops the image and sets wejscie.
    ''' </summary>
    Private Sub frmMiastaMR_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible = True And Deklar.forma = "MiastaMR" Then
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo2
            wejscie = False
        ElseIf Deklar.lupka = True And (Deklar.forma <> "MiastaMR" And Me.Visible = False) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    ''' <summary>
    ''' Recording the zoom mode on leaving means the next Resize relays the controls only after a
    ''' change of mode.
    ''' </summary>
    Private Sub frmMiastaMR_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        skalaFormy = Deklar.lupka
    End Sub

    ''' <summary>
    ''' The calendar keeps its design size of 815 by 162 times the scale, centred, at 142 from the
    ''' top. Its font is reset to 8.25 only when it differs.
    ''' </summary>
    Private Sub Kalendarz_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kalendarz.Resize
        Kalendarz.Width = 815 * Deklar.skalaX
        Kalendarz.Height = 162 * Deklar.skalaY
        Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2
        Kalendarz.Top = 142 * Deklar.skalaY
        If Kalendarz.Font.Size <> 8.25 Then Kalendarz.Font = New System.Drawing.Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
    End Sub

    ''' <summary>
    ''' A picked day goes into the picker, whose ValueChanged handler updates Deklar.
    ''' </summary>
    Private Sub Kalendarz_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Kalendarz.DateSelected
        Data.Value = Kalendarz.SelectionEnd
    End Sub
    
End Class
