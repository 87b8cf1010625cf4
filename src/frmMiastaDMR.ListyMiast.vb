' Lets the user pick a place from one of three lists (cboMiasta, cboTown, cboTowns), reads that
' place's record from a random-access file, fills the coordinate and time-zone boxes, and copies
' the values into shared variables such as lm, bm, sc and tetka. Load colours the controls, sets
' up the date and time pickers, copies y, m, d, g, f and skd into the *form variables, and then
' calls wczytajMiastaLocal. Each list is filled only on its first DropDown or key press.
' cityWczyt(6) keeps one bit per loaded list (1 town, 2 towns, 4 miasta). The selection handlers
' take the record number from the bracket at the end of the item text. They set nom to 2 while
' they work and back to 0 on every exit. okinfo decides how much of the shown place they
' overwrite.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the starting seconds; Load copies skd into it at the same point where it sets the
    ''' shared yform to fform.
    ''' </summary>
    Dim sform As Integer 'jako zmienne globalne
    Dim skalaFormy As Boolean

    ''' <summary>
    ''' Works in a fixed order: it sets colours, resets the list flags and options, prepares the
    ''' pickers, takes a copy of the chosen date and time, and only then loads the local city list.
    ''' nom is 2 from schowajMiasto until just before that last call.
    ''' </summary>
    Sub frmMiastaDMR_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        MdiParent = frmAstrolog
        forma = "MiastaDMR"
        skalaFormy = lupka

        ' Only the dark grey theme removes the background image; any other theme keeps the image
        ' and gets a MidnightBlue back colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
        Else
            BackColor = Color.MidnightBlue
        End If

        'Kolory elementów
        txtMiasto.BackColor = wybraneMiasta
        txtPanstwo.BackColor = wybraneMiasta
        txtDlugStopien.BackColor = wybraneMiasta
        txtDlugMinuty.BackColor = wybraneMiasta
        txtWE.BackColor = wybraneMiasta
        txtSzerStopien.BackColor = wybraneMiasta
        txtSzerMinuty.BackColor = wybraneMiasta
        txtNS.BackColor = wybraneMiasta
        lblSepDlugStopien.BackColor = wybraneMiasta
        lblSepDlugMinuty.BackColor = wybraneMiasta
        lblSepSzerStopien.BackColor = wybraneMiasta
        lblSepSzerMinuty.BackColor = wybraneMiasta
        lstStrefy.BackColor = wybraneMiasta
        txtStrefa.BackColor = wybraneMiasta
        txtCzasStrefowy.BackColor = wybraneMiasta
        cboMiasta.BackColor = wybraneMiasta
        cboTown.BackColor = wybraneMiasta
        cboTowns.BackColor = wybraneMiasta

        ' Clears all three list-loaded bits, so the next DropDown of any list loads that list
        ' again.
        cityWczyt(6) = 0
        chkDomy.Checked = wkde
        wkd = wkde
        nom = 2
        schowajMiasto()
        If optPolskie.Checked Then cboMiasta.Focus() Else cboTowns.Focus()
        chkKalendarz.Checked = True
        kal = chkKalendarz.Checked

        'Pozycja kalendarza
        Kalendarz.Left = (Me.Width - Kalendarz.Width) / 2

        'Czas
        If uniw = 0 Then lblCzas.Text = "czas efemerydalny" Else lblCzas.Text = "czas rzeczywistyy"

        mp = 0
        If kal Then
            'pokazanie formatek Kalendarz, czas i data 
            Data.Visible = True
            Czas.Visible = True
            ' liczSekundy is Boolean and True converts to -1. The picker is therefore (88 + 30) ×
            ' skalaX = 118 × skalaX wide when seconds are shown, and 88 × skalaX otherwise.
            Czas.Width = (88 - 30 * liczSekundy) * skalaX
            If liczSekundy = True Then Czas.CustomFormat = " HH:mm:ss" Else Czas.CustomFormat = " HH:mm"
            DzienTygodnia.Visible = True
            Kalendarz.Visible = True
            Data.Value = Now
            y = Data.Value.Year
            m = Data.Value.Month
            d = Data.Value.Day
            ' The time is set in one of three ways. With grafik it is reset to today at midnight.
            ' An empty horoscope with dni > 0 keeps the picker's hour and minute with zero
            ' seconds. Any other case takes the clock now, with seconds only when liczSekundy is
            ' set.
            If grafik Then
                g = 0
                f = 0
                skd = 0
                Data.Value = New Date(y, m, d)
                Czas.Value = New Date(y, m, d, 0, 0, 0)
                DzienTygodnia.Width = 167 * skalaX
                DzienTygodnia.CustomFormat = "    dddd"
                DzienTygodnia.Value = Data.Value
            Else
                If horoskop = "pusty" And dni > 0 Then
                    g = Czas.Value.Hour
                    f = Czas.Value.Minute
                    skd = 0
                    Czas.Value = New Date(y, m, d, g, f, 0)
                    ' For a seven-day span the weekday picker becomes an end-date field showing
                    ' today plus six days; opened on the 10th, it shows the 16th.
                    If dni = 7 Then
                        DzienTygodnia.Width = 148 * skalaX
                        DzienTygodnia.CustomFormat = " dd.MM.yyyy"
                        DzienTygodnia.Value = Now.AddDays(6)
                    Else
                        DzienTygodnia.CustomFormat = "    dddd"
                        DzienTygodnia.Value = Data.Value
                    End If
                Else
                    Czas.Value = Now
                    g = Czas.Value.Hour
                    f = Czas.Value.Minute
                    If liczSekundy Then skd = Czas.Value.Second Else skd = 0
                    DzienTygodnia.Width = 167 * skalaX
                    DzienTygodnia.CustomFormat = "    dddd"
                    DzienTygodnia.Value = Data.Value
                End If
            End If
        Else
            Data.Visible = False
            Czas.Visible = False
            DzienTygodnia.Visible = False
            Kalendarz.Visible = False
        End If

        ' Copy of the starting date and time; sform is the only one of these held in this form.
        yp = y
        yform = y
        mform = m
        dform = d
        gform = g
        fform = f
        sform = skd

        blokujdate = False
        nom = 0
        wczytajMiastaLocal()
    End Sub

    ''' <summary>
    ''' Loads the towns list only while bit 2 of cityWczyt(6) is clear (values 0, 1, 4, 5).
    ''' townsWczyt is 2 during the load and 1 afterwards, and the selection handler fills the fields
    ''' only when it is 1.
    ''' </summary>
    Private Sub cboTowns_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTowns.DropDown
        spis2 = "towns"
        If cityWczyt(6) < 2 Or (cityWczyt(6) > 3 And cityWczyt(6) < 6) Then
            Cursor = Cursors.WaitCursor
            townsWczyt = 2
            WczytSpisTowns()
            townsWczyt = 1
            ' True converts to -1, so the result is 2, plus 4 if miasta is loaded, plus 1 if town
            ' is loaded; with only miasta loaded it gives 6.
            cityWczyt(6) = 2 - 4 * (miastaWczyt > 0) - (townWczyt > 0)
            Cursor = Cursors.Default
            cboTowns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Every key first makes sure the list is loaded. Enter becomes a selection and is swallowed by
    ''' setting the character to Chr(0) and marking it handled. Other keys pass through unchanged.
    ''' </summary>
    Private Sub cboTowns_KeyPress1(sender As Object, e As KeyPressEventArgs) Handles cboTowns.KeyPress

        Dim vKeyAscii As Integer = Asc(e.KeyChar)

        cboTowns_DropDown(cboTowns, New System.EventArgs())	'Load controls

        If vKeyAscii = 13 Then
            'If the keypress is an ENTER
            vKeyAscii = 0
            cboTowns_SelectedIndexChanged(cboTowns, New System.EventArgs())
        End If

        e.KeyChar = Chr(vKeyAscii)
        If vKeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Reads the chosen town's record and fills the place boxes according to okinfo. It then
    ''' settles the time zone as tabulated, picked from a list, nearest meridian, GMT, or the m
    ''' marker before 1884, and writes the coordinates and zone into shared variables.
    ''' </summary>
    Private Sub cboTowns_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTowns.SelectedIndexChanged

        lstStrefy.Visible = False

        nom = 2
        If okinfo = 0 Then schowajMiasto()
        ' The item text ends with the record number in brackets. Taking the last six characters
        ' and dropping the final one leaves five: "Kraków [123]" gives " [123", which the loop
        ' trims to "[123" and the next step to "123". At most four digits fit in this window.
        num = Mid(Strings.Right(cboTowns.Text, 6), 1, 5)

        Do While num <> vbNullString AndAlso Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        Loop
        ' With no bracket in that window there is no record number, so no record is read.
        If num = vbNullString Then
            nom = 0
            Exit Sub
        End If
        CurrentRecord = Strings.Right(num, Len(num) - 1)

        ' Reads record number CurrentRecord from the random-access file opened as townsNum into
        ' objT.
        FileGet(townsNum, objT, CurrentRecord)
        Towns = objT

        ' bkod is one less than the record number; record 123 gives 122.
        bkod = CurrentRecord - 1 'numer rekordu
        odkodujTown()
        If townsWczyt = 1 Then

            ' okinfo 0 overwrites the name and the coordinates, 1 only the coordinates, and 2 or
            ' more neither; the country is always taken.
            If okinfo = 0 Then txtMiasto.Text = Trim(Towns.miasto)

            If okinfo < 2 Then
                txtDlugStopien.Text = Trim(Towns.stopnieDlug)
                txtDlugMinuty.Text = Trim(Towns.minutyDlug)
                txtWE.Text = Trim(Towns.dlugGeog)
                txtSzerStopien.Text = Trim(Towns.stopnieSzer)
                txtSzerMinuty.Text = Trim(Towns.minutySzer)
                txtNS.Text = Trim(Towns.szerGeog)
            End If

            txtPanstwo.Text = Trim(Towns.panstwo)

            ' strefa1 = "t" marks a tabulated zone whose key is in strefa2. TabeleStref runs with
            ' that key, and the resulting sc is kept in strefazap so later branches can restore
            ' it.
            If Trim(Towns.strefa1) = "t" Then
                'strefa została stablicowana dla zmiany lokalnego czasu
                tetkamiast = Trim(Towns.strefa2)
                tetka = tetkamiast
                zmiana = "n"
                TabeleStref()
                strefazap = sc
            Else
                If Trim(Towns.strefa1) <> vbNullString Then
                    'strefa nie została stablicowana
                    tetkamiast = "s"
                Else
                    'strefa nie istnieje dla podanej daty
                    tetkamiast = "0"
                End If
            End If

            ' GMT takes effect only for years from 1884 on; earlier years fall through to the m
            ' marker.
            If chkGMT.Checked And y >= 1884 Then
                tetka = "n"
                sc = "0"
                zmiana = "n"
            Else
                If y >= 1884 And Trim(Towns.strefa1) = "t" Then
                    tetka = tetkamiast
                    zmiana = "n"
                    sc = strefazap
                Else
                    ' An untabulated zone is offered as a list built from strefa1 to strefa5. sc
                    ' starts empty here and is set only when a single zone exists.
                    If y >= 1884 And Trim(Towns.strefa1) <> vbNullString Then
                        tetka = "s"
                        txtStrefa.Text = vbNullString
                        sc = vbNullString

                        'wpisanie nazw stref do listboxa 
                        lstStrefy.Items.Clear()
                        lstStrefy.Visible = True
                        If Trim(Towns.strefa1) <> vbNullString Then
                            lstStrefy.Items.Add(Towns.strefa1)
                        End If

                        ' With no second zone, the single zone goes straight into txtStrefa and
                        ' the list stays hidden.
                        If Trim(Towns.strefa2) <> vbNullString Then
                            lstStrefy.Items.Add(Towns.strefa2)
                        Else
                            txtStrefa.Text = Trim(Towns.strefa1)
                            lstStrefy.Visible = False
                        End If

                        If Trim(Towns.strefa3) <> vbNullString Then
                            lstStrefy.Items.Add(Towns.strefa3)
                            lstStrefy.Height = 61 * skalaY
                        Else
                            lstStrefy.Height = 42 * skalaY
                        End If

                        If Trim(Towns.strefa4) <> vbNullString Then
                            lstStrefy.Items.Add(Towns.strefa4)
                        End If

                        If Trim(Towns.strefa5) <> vbNullString Then
                            lstStrefy.Items.Add(Towns.strefa5)
                        End If

                        'okienko strefy czasowej
                        If lstStrefy.Items.Count = 1 Then

                            ' A single zone becomes sc and strefazap at once. With several, the
                            ' user must pick one, and the first is preselected.
                            sc = Trim(lstStrefy.Items(0).ToString)
                            strefazap = sc
                        Else
                            lstStrefy.Visible = True
                            MsgBox("Wybierz właściwą strefę czasową z " & lstStrefy.Items.Count.ToString & " możliwych stref", MsgBoxStyle.Exclamation, "Wybór strefy czasowej")
                            lstStrefy.SelectedIndex = 0
                        End If
                    Else
                        If y >= 1884 Then
                            'strefa nie jest określona
                            result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & _
                                            "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", _
                                            MsgBoxStyle.Question + _
                                            MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                            ' The nearest-meridian zone is the longitude in degrees, negative for
                            ' W, divided by 15 and rounded with Int(x + 0.5), which floors. 21°0'
                            ' E gives Int(1.9) = 1 and 74°0' W gives Int(-4.43) = -5. Answering No
                            ' gives GMT with sc = "0".
                            If result = MsgBoxResult.Yes Then sc = Int(If(txtWE.Text = "W", -1, 1) * (txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 0.5).ToString Else sc = "0"
                            If result = MsgBoxResult.Yes Then tetka = "t" Else tetka = "n"
                            zmiana = "0"
                            strefazap = sc
                        Else
                            ' Before 1884 both sc and tetka are marked m.
                            sc = "m"
                            tetka = "m"
                            zmiana = "0"
                        End If
                    End If
                End If
            End If
            'obliczenia i przypisanie wartości zmiennym globalnym
            l1m = txtDlugStopien.Value
            l2m = txtDlugMinuty.Value
            ' The shared coordinates are decimal degrees, negative for W and S; 52°15' N gives bm
            ' = 52.25.
            lm = l1m + l2m / 60
            If txtWE.Text = "W" Then lm = -lm
            b1m = txtSzerStopien.Value
            b2m = txtSzerMinuty.Value
            bm = b1m + b2m / 60
            If txtNS.Text = "S" Then bm = -bm
            dg = txtWE.Text
            sg = txtNS.Text
            txtStrefa.Text = sc
            tetkazap = tetka
            okinfo = 0  'normalnie wróć do trybu 0 
        End If
        nom = 0
    End Sub

    ''' <summary>
    ''' Loads the miasta list only while bit 4 is clear (values below 4). Afterwards the value is 4,
    ''' plus 1 if town is loaded, plus 2 if towns is loaded.
    ''' </summary>
    Private Sub cboMiasta_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMiasta.DropDown
        spis2 = "miasta"
        If cityWczyt(6) < 4 Then

            Cursor = Cursors.WaitCursor
            miastaWczyt = 2
            WczytSpisMiast()
            miastaWczyt = 1
            cityWczyt(6) = 4 - (townWczyt > 0) - 2 * (townsWczyt > 0)
            Cursor = Cursors.Default
            cboMiasta.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Works like the cboTowns key handler, for the miasta list.
    ''' </summary>
    Private Sub cboMiasta_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboMiasta.KeyPress
        Dim vKeyAscii As Integer = Asc(e.KeyChar)

        cboMiasta_DropDown(cboMiasta, New System.EventArgs())	'Load controls

        If vKeyAscii = 13 Then
            'If the keypress is an ENTER
            vKeyAscii = 0
            cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs())
        End If

        e.KeyChar = Chr(vKeyAscii)
        If vKeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Uses the same record lookup as the towns handler, but on the miastaNum file. The zone always
    ''' goes through TabeleStref with the record's strefa, and no zone list is offered.
    ''' </summary>
    Private Sub cboMiasta_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMiasta.SelectedIndexChanged

        nom = 2
        If okinfo = 0 Then schowajMiasto()
        num = Mid(Strings.Right(cboMiasta.Text, 6), 1, 5)

        Do While num <> vbNullString AndAlso Strings.Left(num, 1) <> "["
            num = Strings.Right(num, Len(num) - 1)
        Loop
        If num = vbNullString Then
            nom = 0
            Exit Sub
        End If
        CurrentRecord = Strings.Right(num, Len(num) - 1)
        FileGet(miastaNum, objM, CurrentRecord)
        Miasta = objM

        bkod = CurrentRecord - 1 'numer rekordu
        odkodujMiasto()
        If miastaWczyt = 1 Then
            If okinfo = 0 Then txtMiasto.Text = Trim(Miasta.miasto)
            ' Only degrees and minutes are filled; the W/E and N/S boxes keep their current text.
            If okinfo < 2 Then
                txtDlugStopien.Text = Trim(Miasta.stopnieDlug)
                txtDlugMinuty.Text = Trim(Miasta.minutyDlug)
                txtSzerStopien.Text = Trim(Miasta.stopnieSzer)
                txtSzerMinuty.Text = Trim(Miasta.minutySzer)
            End If
            tetka = Trim(Miasta.strefa)
            tetkamiast = tetka 'by móc wrócić do tej strefy
            zmiana = "n"
            TabeleStref()
            strefazap = sc
            ' Unlike the towns handler, GMT here applies whatever the year.
            If chkGMT.Checked Then 'Greenwich 
                tetka = "n"
                sc = "0"
            Else
                ' A zone counts as defined when Val of the record's zone is positive. Otherwise,
                ' from 1884 on the user is asked as for towns, and earlier years get m.
                If y >= 1884 And Val(tetka) > 0 Then
                    sc = strefazap
                Else
                    If y >= 1884 Then
                        'strefa nie jest określona
                        result = MsgBox("Strefa czasowa jest nieokreślona." & vbCrLf & _
                                        "Czy chcesz przyjąć strefę najbliższego południka zamiast czasu Greenwich ?", _
                                        MsgBoxStyle.Question + _
                                        MsgBoxStyle.YesNo, "Określanie strefy czasowej")
                        ' Same rounding, here taken from the longitude text boxes.
                        If result = MsgBoxResult.Yes Then sc = Int((txtDlugStopien.Value + txtDlugMinuty.Value / 60) / 15 + 0.5).ToString Else sc = "0"
                        If result = MsgBoxResult.Yes Then tetka = "t" Else tetka = "n"
                        zmiana = "0"
                        strefazap = sc
                    Else
                        sc = "m"
                        tetka = "m"
                        zmiana = "0"
                    End If
                End If
            End If
            'obliczenia i przypisanie wartości zmiennym globalnym
            l1m = txtDlugStopien.Value
            l2m = txtDlugMinuty.Value
            ' No W or S sign is applied here, so lm and bm keep the plain degree values, and dg
            ' and sg take whatever txtWE and txtNS already hold.
            lm = l1m + l2m / 60
            b1m = txtSzerStopien.Value
            b2m = txtSzerMinuty.Value
            bm = b1m + b2m / 60
            dg = txtWE.Text
            sg = txtNS.Text
            txtStrefa.Text = sc
            tetkazap = tetka
            okinfo = 0  'normalnie wróć do trybu 0 
        End If
        nom = 0
    End Sub

    ''' <summary>
    ''' Loads the town list only while bit 1 is clear, that is for the even values 0, 2, 4 and 6.
    ''' Afterwards the value is 1, plus 4 if miasta is loaded, plus 2 if towns is loaded.
    ''' </summary>
    Private Sub cboTown_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboTown.DropDown
        spis2 = "town"
        If (cityWczyt(6) = 0) Or (cityWczyt(6) = 2) Or (cityWczyt(6) = 4) Or (cityWczyt(6) = 6) Then
            Cursor = Cursors.WaitCursor
            townWczyt = 2
            WczytSpisTown()
            townWczyt = 1
            cityWczyt(6) = 1 - 4 * (miastaWczyt > 0) - 2 * (townsWczyt > 0)
            Cursor = Cursors.Default
            cboTown.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Handles keys the same way as the other lists, passing Enter on to the town selection
    ''' handler.
    ''' </summary>
    Private Sub cboTown_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboTown.KeyPress
        Dim vKeyAscii As Integer = Asc(e.KeyChar)
        cboTown_DropDown(cboTown, New System.EventArgs())	'Load controls

        If vKeyAscii = 13 Then
            'If the keypress is an ENTER
            vKeyAscii = 0
            cboTown_SelectedIndexChanged(cboTown, New System.EventArgs())
        End If

        e.KeyChar = Chr(vKeyAscii)
        If vKeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

End Class
