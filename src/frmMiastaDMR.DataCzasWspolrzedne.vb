' Handles the date, time, coordinate and time-zone fields of the form. Key-press filters let
' through only digits or the allowed letters and move focus along the entry chain on Enter, while
' Leave handlers range-check the fields or copy picker values into the shared fields d, m, y, yp,
' g, f and skd. The date and time ValueChanged handlers compare each new value with those cached
' fields to spot a single step up or down. They record its unit in dataznak and its direction in
' znakczas, call następny or poprzedni, and then refresh the caches. The nom flag sets the order:
' code that fills the pickers sets nom to 2 so the handlers skip sprawdzDate, then puts it back to
' 0, and the first change made by the user raises it to 1. Leaving the latitude-minutes field
' turns the typed coordinates into decimal degrees and picks the source of the zone from tetka.
Partial Public Class frmMiastaDMR
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When True, Data_ValueChanged ignores every change of the Data picker.
    ''' </summary>
    Dim blokDataJul As Boolean

    ''' <summary>
    ''' Loads Data and Czas from the system clock and the place boxes from mt, ptw, l1m, l2m, dg,
    ''' b1m, b2m, sg and sc. nom stays 2 while this happens, so the ValueChanged handlers fired by
    ''' these assignments skip sprawdzDate.
    ''' </summary>
    Private Sub cmdCzasZegarowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCzasZegarowy.Click

        chkGMT.Checked = False
        nom = 2
        dw = "z"
        zegczas()
        tetkamiast = tetka
        zegczas()
        If mpol = "p" Then
            optPolskie.Checked = True
        Else
            optZagraniczne.Checked = True
        End If
        If kal = True Then
            Data.Value = Now
            ' And binds tighter than Or, so midnight is used when lw is "t" with cykl 6, or
            ' whenever horoskop is "pusty", whatever lw and cykl hold.
            If lw = "t" And cykl = 6 Or horoskop = "pusty" Then
                Czas.Value = DateTime.Parse("00:00")
                g = 0
                f = 0
                skd = 0
            ElseIf liczSekundy Then
                Czas.Value = DateTime.Parse(Now.ToString("HH:mm:ss"))
            Else
                Czas.Value = DateTime.Parse(Now.ToString("HH:mm"))
            End If
        End If
        zmiana = "n"
        txtMiasto.Text = mt
        txtPanstwo.Text = ptw
        txtDlugStopien.Text = Trim(l1m.ToString)
        txtDlugMinuty.Text = Trim(l2m.ToString)
        txtWE.Text = dg
        txtSzerStopien.Text = Trim(b1m.ToString)
        txtSzerMinuty.Text = Trim(b2m.ToString)
        txtNS.Text = sg
        txtStrefa.Text = sc
        ' Longitude in decimal degrees, negative for west: l1m 17 and l2m 30 with dg "W" give lm =
        ' -17.5.
        lm = l1m + l2m / 60
        If dg = "W" Then
            lm = -lm
        End If
        zmiana = "n"
        strefazap = sc
        tetkazap = tetka
        txtStrefa.Text = sc
        blokwerdatjul = False
        ' Resetting nom to 0 lets the next user change of Data or Czas raise it to 1, and from
        ' then on their ValueChanged handlers call sprawdzDate.
        nom = 0
        tetkamiast = tetka

        dw = ""

    End Sub

    ''' <summary>
    ''' txtSzerMinuty_Leave sets okinfo to 2 when it asks the user to choose the nearest town, so
    ''' focus landing here is sent to the Polish or foreign town list instead.
    ''' </summary>
    Private Sub txtStrefa_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefa.Enter
        If okinfo = 2 And optPolskie.Checked = True Then
            cboMiasta.Focus()
        ElseIf okinfo = 2 And optZagraniczne.Checked = True Then
            cboTowns.Focus()
        End If
    End Sub

    Private Sub txtStrefa_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefa.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        ' Any key here sets tetka to "s", which txtSzerMinuty_Leave reads as a zone typed by hand
        ' and leaves sc as it is.
        tetka = "s"
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtStrefa.Text = vbNullString Then
                txtStrefa.Focus()
            Else
                cmdOK.Focus()
            End If
        Else
            ' Besides digits, only backspace (8), minus (45), period (46) and comma (44) pass; any
            ' other key is dropped with a warning.
            If KeyAscii <> 8 And KeyAscii <> 45 And KeyAscii <> 46 And KeyAscii <> 44 Then
                If KeyAscii < 48 Or KeyAscii > 57 Then
                    KeyAscii = 0
                    MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                End If
            Else
                ' A comma is turned into a period, so typing 5,5 puts 5.5 into the box.
                If KeyAscii = 44 Then KeyAscii = 46
            End If
        End If

        ' A KeyAscii of 0 marks a rejected or consumed key; it is written back as Chr(0) and
        ' Handled is set so the box does not take it. The other key handlers follow the same
        ' pattern.
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub


    Private Sub Data_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Data.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie daty w formularzu danych")

            KeyAscii = 0
        ElseIf KeyAscii = 13 Or Data.Text = "" And KeyAscii <> 8 Then ' if is enter
            If KeyAscii = 13 Then KeyAscii = 0
            nom = 1
            znakczas = "key"
            Czas.Focus()
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Caches the picked date so the next Data_ValueChanged can tell a one-day or one-month step
    ''' from a larger jump; yp follows y.
    ''' </summary>
    Private Sub Data_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.Leave
        y = Data.Value.Year
        yp = y
        m = Data.Value.Month
        d = Data.Value.Day
    End Sub

    Private Sub Data_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Data.ValueChanged
        If kal = True And Not blokDataJul Then
            ' blokujdate is a second switch that stops the handler before any label, picker or
            ' cache is touched.
            If blokujdate Then Exit Sub
            lblData.Text = "data gregoriańska"
            ' nom is raised only from 0; a value of 2, set while code fills the pickers, stays, so
            ' the sprawdzDate call at the end is skipped.
            If nom = 0 Then nom = 1
            ' With horoskop "pusty" and dni 7, DzienTygodnia shows the date six days after Data,
            ' e.g. 1 March gives 7 March. DzienTygodnia_ValueChanged subtracts the six days again,
            ' so the two pickers stay in step.
            If horoskop = "pusty" And dni = 7 Then
                DzienTygodnia.Value = Data.Value.Date.AddDays(6)
            Else
                DzienTygodnia.Value = Data.Value
            End If
            Kalendarz.SetDate(Data.Value)
            ' In VB a True comparison counts as -1, so the limit is 27 for February, 29 for April,
            ' June, September and November, and 30 otherwise. A d above the limit means the old
            ' day was the month's last, or 28 in February. Example: m 4, d 30 and a new value of 1
            ' May count as a day step up.
            If Data.Value.Day = d + 1 Or Data.Value.Day = 1 And d > 30 + 3 * (m = 2) + (m = 4 Or m = 6 Or m = 9 Or m = 11) Then
                dataznak = "d"
                znakczas = "góra"
                następny()
            ElseIf Data.Value.Month = m + 1 Or Data.Value.Month = 1 And m = 12 Then
                dataznak = "m"
                znakczas = "góra"
                następny()
            ElseIf Data.Value.Day = d - 1 Or Data.Value.Day > (30 + 3 * (m = 2) + (m = 4 Or m = 6 Or m = 9 Or m = 11)) And d = 1 Then
                dataznak = "d"
                znakczas = "dół"
                poprzedni()
            ElseIf Data.Value.Month = m - 1 Or Data.Value.Month = 12 And m = 1 Then
                dataznak = "m"
                znakczas = "dół"
                poprzedni()
            End If
            ' The caches are refreshed after the step is classified, so the next change is
            ' compared with this value; g, f and skd are reread from Czas as well.
            d = Data.Value.Day
            m = Data.Value.Month
            y = Data.Value.Year
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If liczSekundy Then
                skd = Czas.Value.Second
            Else
                skd = 0
            End If
            yp = y
            zmiana = "n"
            ' sprawdzDate checks only a change made while nom is 1.
            If nom = 1 Then sprawdzDate()

        End If

    End Sub

    ''' <summary>
    ''' Reverses the six-day offset set in Data_ValueChanged; Date drops the time part of the value.
    ''' </summary>
    Private Sub DzienTygodnia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DzienTygodnia.ValueChanged
        If horoskop = "pusty" And dni = 7 Then
            Data.Value = DzienTygodnia.Value.Date.AddDays(-6)
        Else
            Data.Value = DzienTygodnia.Value
            Kalendarz.SetDate(Data.Value)
        End If

    End Sub

    Private Sub txtDlugStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtDlugStopien.ReadOnly Then Exit Sub
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtDlugStopien.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.Focus()
            Else
                txtDlugMinuty.Focus()
            End If
        Else
            If KeyAscii <> 8 Then
                If KeyAscii < 48 Or KeyAscii > 57 Then
                    MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    KeyAscii = 0
                Else
                    ' optZagraniczne.Checked counts as -1 when True, so the limit is 2 - (-1) = 3
                    ' digits for foreign places and 2 digits for Polish ones.
                    If Len(txtDlugStopien.Text) = 2 - optZagraniczne.Checked And KeyAscii <> 8 Then
                        KeyAscii = 0
                    End If
                End If
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtDlugMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtDlugMinuty.ReadOnly Then Exit Sub
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtDlugMinuty.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugMinuty.Focus()
            Else
                ' For Polish places focus skips the E/W field and goes straight to latitude
                ' degrees.
                If optPolskie.Checked = True Then
                    txtSzerStopien.Focus()
                Else
                    txtWE.Focus()
                End If
            End If
        Else
            If KeyAscii <> 8 Then
                If KeyAscii < 48 Or KeyAscii > 57 Then
                    MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    KeyAscii = 0
                Else
                    If Len(txtDlugMinuty.Text) = 2 And KeyAscii <> 8 Then KeyAscii = 0
                End If
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' On a mouse press in a read-only, filled field the control is set back to l2m. The degree and
    ''' latitude handlers below do the same with l1m, b1m and b2m.
    ''' </summary>
    Private Sub txtDlugMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugMinuty.MouseDown
        If txtDlugMinuty.ReadOnly And txtDlugMinuty.Text <> vbNullString Then
            txtDlugMinuty.Value = l2m
        End If
    End Sub

    Private Sub txtSzerStopien_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerStopien.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtSzerStopien.ReadOnly Then Exit Sub
        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtSzerStopien.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerStopien.Focus()
            Else
                txtSzerMinuty.Focus()
            End If
        Else
            If KeyAscii <> 8 Then
                If KeyAscii < 48 Or KeyAscii > 57 Then
                    MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    KeyAscii = 0
                Else
                    If Len(txtSzerStopien.Text) = 2 And KeyAscii <> 8 Then KeyAscii = 0
                End If
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSzerStopien_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerStopien.Leave

        ' For Polish places latitude degrees must lie between 48 and 55; 47 or 56 clears the box
        ' and returns focus to it. An empty box is not checked.
        If mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = vbNullString
            txtSzerStopien.Focus()
        End If
    End Sub

    Private Sub txtSzerStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerStopien.MouseDown
        If txtSzerStopien.ReadOnly And txtSzerStopien.Text <> vbNullString Then
            txtSzerStopien.Value = b1m
        End If
    End Sub

    ''' <summary>
    ''' Clearing blokMsgBox each time this field is entered re-arms the checks in
    ''' txtSzerMinuty_Leave.
    ''' </summary>
    Private Sub txtSzerMinuty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Enter
        blokMsgBox = False
    End Sub

    Private Sub txtSzerMinuty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtSzerMinuty.ReadOnly Then Exit Sub

        If KeyAscii = 13 Then
            KeyAscii = 0
            If txtSzerMinuty.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerMinuty.Focus()
            Else
                If mpol = "p" Then
                    txtStrefa.Focus()
                Else
                    txtNS.Focus()
                End If
            End If
        Else
            If KeyAscii <> 8 Then
                If KeyAscii < 48 Or KeyAscii > 57 Then
                    MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                    KeyAscii = 0
                Else
                    If Len(txtSzerMinuty.Text) = 2 And KeyAscii <> 8 Then KeyAscii = 0
                End If
            End If
        End If
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' Runs only for Polish places and only while blokMsgBox is clear. Each message it shows sets
    ''' blokMsgBox, so the focus moves that follow do not show it again.
    ''' </summary>
    Private Sub txtSzerMinuty_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Leave

        If blokMsgBox = False And mpol = "p" Then
            If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or txtWE.Text = "" Or txtSzerStopien.Text = "" Or txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
                ' With nom 0 the first empty field gets focus, in the order longitude degrees,
                ' longitude minutes, E/W, latitude degrees, latitude minutes, N/S. Otherwise focus
                ' goes to the town list with no message.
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
                ' Decimal degrees: for example, 52 and 14 give bm = 52 + 14/60 = 52.2333.
                lm = txtDlugStopien.Value + txtDlugMinuty.Value / 60
                bm = txtSzerStopien.Value + txtSzerMinuty.Value / 60
                ' tetka chooses where sc comes from. "m" gives "m", "n" gives "0", "s" keeps what
                ' was typed in txtStrefa, "t" copies sct15, and any other value goes through
                ' ZnajdzTabliceStrefy.
                If tetka = "m" Then
                    sc = "m"
                    txtStrefa.Text = sc
                ElseIf tetka = "n" Then
                    sc = "0"
                    txtStrefa.Text = sc
                ElseIf tetka = "s" Then
                Else
                    If tetka = "t" Then
                        sc = sct15
                        txtStrefa.Text = sc
                    Else
                        ZnajdzTabliceStrefy()
                    End If
                End If

                ' For tetka "0", znajdzTetkeMiasta is called and the resulting sc is saved in
                ' strefazap.
                If tetka = "0" Then
                    znajdzTetkeMiasta()
                    strefazap = sc
                End If
                ' The tests below read tetka as it stands after the calls above. A value whose Val
                ' is positive runs TabeleStref, shows sc and moves focus to OK.
                If Val(tetka) > 0 Then
                    zmiana = "n"

                    TabeleStref()

                    txtStrefa.Text = sc
                    cmdOK.Focus()
                ElseIf tetka <> "m" And tetka <> "t" And tetka <> "n" Then
                    MsgBox("Celem określenia strefy czasowej wskaż ze spisu najbliższą miejscowość.", MsgBoxStyle.Information, "Wprowadzanie stref czasowych nowej miejscowości")
                    blokMsgBox = True
                    okinfo = 2
                    cboMiasta.Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtSzerMinuty_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtSzerMinuty.MouseDown
        If txtSzerMinuty.ReadOnly And txtSzerMinuty.Text <> vbNullString Then
            txtSzerMinuty.Value = b2m
        End If
    End Sub

    Private Sub txtNS_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtNS.ReadOnly Then Exit Sub

        ' Enter is only consumed here; it does not move focus.
        If KeyAscii = 13 Then
            KeyAscii = 0
        Else
            If UCase(Chr(KeyAscii)) <> "N" And UCase(Chr(KeyAscii)) <> "S" And KeyAscii <> 8 Then
                MsgBox("Można wprowadzić jedynie literę N lub S", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            Else
                ' An accepted N or S while txtMiasto is read-only still goes into the box, but the
                ' user is warned to use the new-town button and focus moves to it.
                If txtMiasto.ReadOnly Then
                    MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowa miejscowość""", MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
                    cmdNoweMiasto.Focus()
                End If
            End If
        End If
        ' The letter is stored in upper case, so typing s enters S.
        e.KeyChar = UCase(Chr(KeyAscii))
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' For Polish places longitude degrees must lie between 14 and 27; a value outside that range
    ''' clears the box and returns focus to it.
    ''' </summary>
    Private Sub txtDlugStopien_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDlugStopien.Leave
        If mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> vbNullString Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = vbNullString
            txtDlugStopien.Focus()
        End If
    End Sub

    Private Sub txtDlugStopien_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtDlugStopien.MouseDown
        If txtDlugStopien.ReadOnly And txtDlugStopien.Text <> vbNullString Then
            txtDlugStopien.Value = l1m
        End If
    End Sub

    Private Sub txtWE_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If txtWE.ReadOnly Then Exit Sub

        If KeyAscii = 13 Then
            KeyAscii = 0
        Else
            ' Only W, E and backspace are accepted, in either case; the letter is stored in upper
            ' case below.
            If UCase(Chr(KeyAscii)) <> "W" And UCase(Chr(KeyAscii)) <> "E" And KeyAscii <> 8 Then
                MsgBox("Można wprowadzić jedynie literę E lub W", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            End If
        End If
        e.KeyChar = UCase(Chr(KeyAscii))
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub


    Private Sub Czas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Czas.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)
        If KeyAscii <> 13 And KeyAscii <> 8 Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie czasu w formularzu danych")
                KeyAscii = 0
            End If
        End If
        ' This is set for every key, even a rejected one.
        znakczas = "key"
        'ostatnio zmieniona wartość "key"
        e.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Caches the time for comparison in Czas_ValueChanged; skd stays 0 unless liczSekundy is set.
    ''' </summary>
    Private Sub Czas_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Czas.Leave
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        If liczSekundy Then
            skd = Czas.Value.Second
        Else
            skd = 0
        End If
    End Sub

    Private Sub Czas_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Czas.ValueChanged

        If kal = True Then

            ' As in Data_ValueChanged, only a nom of 0 is raised to 1, so changes made while nom
            ' is 2 skip the checks at the end.
            If nom = 0 Then nom = 1

            ' Hour is tested before minute and second, and up before down. So 10:59 to 11:00
            ' counts as an hour step up, and 23:xx to 00:xx as an hour step that wraps around.
            If Czas.Value.Hour = g + 1 Or Czas.Value.Hour = 0 And g = 23 Then
                dataznak = "g"
                znakczas = "góra"
                następny()
                zmiana = "t"
            ElseIf Czas.Value.Minute = f + 1 Or Czas.Value.Minute = 0 And f = 59 Then
                dataznak = "f"
                znakczas = "góra"
                następny()
                zmiana = "t"
            ElseIf kal = True And liczSekundy And (Czas.Value.Second = skd + 1 Or Czas.Value.Second = 0 And skd = 59) Then
                dataznak = "s"
                znakczas = "góra"
                następny()
                zmiana = "t"

            ElseIf Czas.Value.Hour = g - 1 Or Czas.Value.Hour = 23 And g = 0 Then
                dataznak = "g"
                znakczas = "dół"
                poprzedni()
                zmiana = "t"
            ElseIf Czas.Value.Minute = f - 1 Or Czas.Value.Minute = 59 And f = 0 Then
                dataznak = "f"
                znakczas = "dół"
                poprzedni()
                zmiana = "t"
            ElseIf kal = True And liczSekundy And (Czas.Value.Second = skd - 1 Or Czas.Value.Second = 59 And skd = 0) Then
                dataznak = "s"
                znakczas = "dół"
                poprzedni()
                zmiana = "t"
            ElseIf Czas.Value.Hour = g Or Czas.Value.Minute = f Then
                zmiana = "t"
            Else
                zmiana = "n"
            End If
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If liczSekundy Then
                skd = Czas.Value.Second
            Else
                skd = 0
            End If
            ' sc is copied to sctab before sprawdzDate and sprawdzZmianeStrefy run.
            If nom = 1 Then
                sctab = sc
                sprawdzDate()
                sprawdzZmianeStrefy()
            End If

            ' Every change handled here ends with focus on the town list for the chosen kind of
            ' place.
            If optPolskie.Checked Then
                cboMiasta.Focus()
            Else
                cboTowns.Focus()
            End If

        End If
    End Sub

    Private Sub Kalendarz_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Kalendarz.DateChanged

    End Sub

    Private Sub chkKalendarz_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkKalendarz.CheckedChanged
        ' nom 2 stops the ValueChanged handlers from calling sprawdzDate while the pickers are set
        ' below; it is reset to 0 at the end.
        nom = 2
        ' kal is forced to True and the box kept checked, so in this handler the pickers are shown
        ' and the first branch runs.
        kal = True
        chkKalendarz.Checked = True
        Data.Visible = kal
        Czas.Visible = kal
        DzienTygodnia.Visible = kal
        If kal Then
            lblData.Text = "data gregoriańska"
            ' Rebuilds the pickers from the cached date when yp lies between 1753 and 9998 and m
            ' between 1 and 12, the year range DateTimePicker accepts; seconds are set to 0.
            If yp > 1752 And yp < 9999 And m > 0 And m < 13 And d > 0 Then
                Data.Value = New Date(yp, m, d)
                Czas.Value = New Date(yp, m, d, g, f, 0)
                Kalendarz.SetDate(Data.Value)
            ElseIf m = 0 And d = 0 Then
                Data.Value = Date.Now
                Czas.Value = Date.Now
                Kalendarz.SetDate(Now)
            End If
            ' The caches are then reread from the pickers, so they match what is shown whichever
            ' branch ran.
            d = Data.Value.Day
            m = Data.Value.Month
            yp = Data.Value.Year
            g = Czas.Value.Hour
            f = Czas.Value.Minute
            If liczSekundy Then
                skd = Czas.Value.Second
            Else
                skd = 0
            End If
        Else
            If m = 0 And d = 0 Then
                m = Date.Now.Month
                yp = Date.Now.Year
                d = Date.Now.Day
                g = Date.Now.Hour
                f = Date.Now.Minute
                If liczSekundy Then
                    skd = Date.Now.Second
                Else
                    skd = 0
                End If
            End If
            blokwerdatjul = True
        End If
        nom = 0
    End Sub
End Class
