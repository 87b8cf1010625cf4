' Handles keystrokes and focus changes on the horoscope data form. KeyPress handlers filter what
' may be typed into the time-zone, coordinate, hemisphere and date fields, and Enter moves focus
' along a fixed route. Leave handlers check for missing or invalid values and offer the town
' lists, storing accepted values in Deklar fields. The shared flag blokMsgBox is set to True after
' a prompt so the Leave handlers fired by the resulting focus changes stay silent, and the Enter
' handlers of later boxes clear it again. Up to five time zones are typed one by one into
' txtStrefyTowns1–5, and each accepted value becomes the caption of the matching cmdStrefyTowns
' button. Date changes are compared with the stored day and month to decide whether to call
' następny or poprzedni.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

#Region "Strefy czasowe - wpisywanie"
    ''' <summary>
    ''' Allows only digits, backspace, comma, minus and period. A rejected key is turned into code 0
    ''' and marked Handled, so it never reaches the box. Enter on an empty box warns and keeps focus
    ''' here, because the first zone is required; otherwise focus moves to the second box.
    ''' </summary>
    Private Sub txtStrefyTowns1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefyTowns1.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0
            If txtStrefyTowns1.Text = vbNullString Then
                MsgBox("Wprowadż strefę czasową", MsgBoxStyle.Exclamation, "Wprowadzanie stref czasowych miejscowości")
                txtStrefyTowns1.Focus()
            Else
                txtStrefyTowns2.Focus()
            End If
        ElseIf (KeyAscii <> 8) And (KeyAscii <> 44) And (KeyAscii <> 45) And (KeyAscii <> 46) And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą, przecinkiem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            KeyAscii = 0
        ElseIf KeyAscii = 44 Then
            ' A comma is replaced by a period because Val, used by the Leave checks, reads only a
            ' period as the decimal separator: "1,5" would give 1, while "1.5" gives 1.5.
            KeyAscii = 46
        End If

        ' Code 0 stays in KeyChar only for suppressed keys, and the test below marks exactly those
        ' keys as Handled.
        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Clears the prompt block so this box's own Leave check runs again after an earlier prompt
    ''' moved focus here.
    ''' </summary>
    Private Sub txtStrefyTowns2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefyTowns2.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Same filter as the first box. Enter on an empty box jumps to cmdStrefyTowns1, which ends the
    ''' list instead of forcing a value; otherwise focus moves on to the third box.
    ''' </summary>
    Private Sub txtStrefyTowns2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefyTowns2.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0
            If txtStrefyTowns2.Text = vbNullString Then
                cmdStrefyTowns1.Focus()
            Else
                txtStrefyTowns3.Focus()
            End If
        ElseIf (KeyAscii <> 8) And (KeyAscii <> 44) And (KeyAscii <> 45) And (KeyAscii <> 46) And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
        ElseIf KeyAscii = 44 Then
            KeyAscii = 46
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtStrefyTowns3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefyTowns3.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Same rules as the second box, except that a filled box passes focus to the fourth box.
    ''' </summary>
    Private Sub txtStrefyTowns3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefyTowns3.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0
            If txtStrefyTowns3.Text = vbNullString Then
                cmdStrefyTowns1.Focus()
            Else
                txtStrefyTowns4.Focus()
            End If
        ElseIf (KeyAscii <> 8) And (KeyAscii <> 44) And (KeyAscii <> 45) And (KeyAscii <> 46) And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
        ElseIf KeyAscii = 44 Then
            KeyAscii = 46
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtStrefyTowns4_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefyTowns4.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Same rules as the second box, except that a filled box passes focus to the fifth box.
    ''' </summary>
    Private Sub txtStrefyTowns4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefyTowns4.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0
            If txtStrefyTowns4.Text = vbNullString Then
                cmdStrefyTowns1.Focus()
            Else
                txtStrefyTowns5.Focus()
            End If
        ElseIf (KeyAscii <> 8) And (KeyAscii <> 44) And (KeyAscii <> 45) And (KeyAscii <> 46) And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
        ElseIf KeyAscii = 44 Then
            KeyAscii = 46
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtStrefyTowns5_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefyTowns5.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Last zone box, so Enter always moves focus to cmdStrefyTowns1, whether or not the box is
    ''' filled.
    ''' </summary>
    Private Sub txtStrefyTowns5_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtStrefyTowns5.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            KeyAscii = 0
            cmdStrefyTowns1.Focus()
        ElseIf (KeyAscii <> 8) And (KeyAscii <> 13) And (KeyAscii <> 44) And (KeyAscii <> 45) And (KeyAscii <> 46) And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą, minusem lub kropką.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
        ElseIf KeyAscii = 44 Then
            KeyAscii = 46
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub
#End Region

    ''' <summary>
    ''' Latitude degrees: digits and backspace only, at most two characters. Enter on an empty box
    ''' warns and stays here; otherwise it moves to the minutes box.
    ''' </summary>
    Private Sub txtSzerStopien_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerStopien.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0

            If txtSzerStopien.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerStopien.Focus()
            Else
                txtSzerMinuty.Focus()
            End If
        ElseIf (KeyAscii <> 8) And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        Else
            ' The length test uses the text before this key, so with "52" already typed a third
            ' digit is dropped while backspace still works.
            If (Len(txtSzerStopien.Text) = 2) And (KeyAscii <> 8) Then KeyAscii = 0
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    Private Sub txtSzerMinuty_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSzerMinuty.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' Latitude minutes, limited to two digits like the degrees box. For a Polish town (Deklar.mpol
    ''' = "p") Enter skips the N/S box and goes straight to txtStrefa.
    ''' </summary>
    Private Sub txtSzerMinuty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0
            If txtSzerMinuty.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerMinuty.Focus()
            ElseIf Deklar.mpol = "p" Then        '=="p" - miejscowość polska
                txtStrefa.Focus()
            Else
                txtNS.Focus()
            End If
        ElseIf (KeyAscii <> 8) And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        Else
            If (Len(txtSzerMinuty.Text) = 2) And (KeyAscii <> 8) Then KeyAscii = 0
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts only W, E (either case) or backspace. Enter is swallowed without moving focus.
    ''' </summary>
    Private Sub txtWE_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0
        Else
            If (UCase(Chr(KeyAscii)) <> "W") And (UCase(Chr(KeyAscii)) <> "E") And (KeyAscii <> 8) Then
                MsgBox("Można wprowadzić jedynie literę E lub W", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                KeyAscii = 0
            End If
        End If

        ' UCase turns a typed "w" or "e" into the capital letter before it reaches the box; for a
        ' suppressed key it leaves code 0 unchanged.
        e.KeyChar = UCase(Chr(KeyAscii))

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Longitude minutes, two digits at most. A filled box sends Polish entries (optPolskie) to
    ''' latitude degrees and all others to the E/W box first.
    ''' </summary>
    Private Sub txtDlugMinuty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        If KeyAscii = 13 Then
            'po wciś. Enter
            KeyAscii = 0
            If txtDlugMinuty.Text = vbNullString Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugMinuty.Focus()
            ElseIf (optPolskie.Checked = True) Then
                txtSzerStopien.Focus()
            Else
                txtWE.Focus()
            End If
        ElseIf (KeyAscii <> 8) And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        Else
            If (Len(txtDlugMinuty.Text) = 2) And (KeyAscii <> 8) Then KeyAscii = 0
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Marks the change as coming from the keyboard through Deklar.znakczas and accepts only
    ''' digits, backspace and Enter.
    ''' </summary>
    Private Sub Data_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Data.KeyPress
        Dim KeyAscii As Integer = Asc(e.KeyChar)

        Deklar.znakczas = "key"

        If (KeyAscii <> 13) And (KeyAscii <> 8) And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie daty w formularzu danych")
            KeyAscii = 0
        ElseIf (KeyAscii = 13) Or ((Data.Text = "") And (KeyAscii <> 8)) Then
            If KeyAscii = 13 Then KeyAscii = 0
            Czas.Focus()  ' ustawia focus w polu Czas
        End If

        e.KeyChar = Chr(KeyAscii)

        If KeyAscii = 0 Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Stores the chosen date's year, month and day in Deklar.
    ''' </summary>
    Private Sub Data_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.Leave
        Deklar.y = Data.Value.Year
        Deklar.m = Data.Value.Month
        Deklar.d = Data.Value.Day
    End Sub

    ''' <summary>
    ''' Works out whether the date moved one day or one month forward or back, by comparing the new
    ''' value with the day and month still held in Deklar.d and Deklar.m. It then sets the direction
    ''' flags and calls następny or poprzedni.
    ''' </summary>
    Private Sub Data_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.ValueChanged
        ' When nom is 2 or the form was not opened as "dane", only yp and the weekday control
        ' follow the date. Deklar is left unchanged and no step handling runs.
        If (nom = 2) Or (Deklar.ojciec <> "dane") Then
            yp = Data.Value.Year
            DzienTygodnia.Value = Data.Value
            Exit Sub
        Else
            If nom = 0 Then nom = 1
        End If

        ' The threshold is 30 + 3*CInt(m=2) + CInt(m in 4,6,9,11), and CInt(True) is -1, so it is
        ' 27 for February, 29 for 30-day months and 30 otherwise. For example, m=4, d=30 and a new
        ' day of 1 gives 30 > 29, which counts as a step forward by one day.
        If Data.Value.Day = Deklar.d + 1 Or (Data.Value.Day = 1 And Deklar.d > (30 + 3 * CInt(Deklar.m = 2) + CInt(Deklar.m = 4 Or Deklar.m = 6 Or Deklar.m = 9 Or Deklar.m = 11))) Then
            Deklar.dataznak = "d"
            Deklar.znakczas = "góra"
            następny()
        ElseIf Data.Value.Month = Deklar.m + 1 Or (Data.Value.Month = 1 And Deklar.m = 12) Then
            Deklar.dataznak = "m"
            Deklar.znakczas = "góra"
            następny()
        ElseIf Data.Value.Day = Deklar.d - 1 Or (Data.Value.Day > (30 + 3 * CInt(Deklar.m = 2) + CInt(Deklar.m = 4 Or Deklar.m = 6 Or Deklar.m = 9 Or Deklar.m = 11)) And Deklar.d = 1) Then
            Deklar.dataznak = "d"
            Deklar.znakczas = "dół"
            poprzedni()
        ElseIf Data.Value.Month = Deklar.m - 1 Or (Data.Value.Month = 12 And Deklar.m = 1) Then
            Deklar.dataznak = "m"
            Deklar.znakczas = "dół"
            poprzedni()
        End If                                      'poprawa strzałek i aktualizacja daty

        ' Deklar is updated only after the comparisons above, which need the previous day and
        ' month.
        Deklar.d = Data.Value.Day
        Deklar.m = Data.Value.Month
        Deklar.y = Data.Value.Year

        DzienTygodnia.Value = Data.Value

        yp = Deklar.y

        ' The "n" value, reset on every change that gets this far, matches the "nie przeliczać"
        ' note further down.
        Deklar.zmiana = "n"

        ' sprawdzDate runs only when nom is 1, the value set above when it was 0.
        If nom = 1 Then
            sprawdzDate()
        End If
    End Sub

    ''' <summary>
    ''' Runs only for foreign towns (Deklar.mpol = "z") when no prompt is blocked. All six
    ''' coordinate boxes must be filled before time zones can be chosen.
    ''' </summary>
    Private Sub txtNS_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNS.Leave
        If (blokMsgBox = False) And (Deklar.mpol = "z") Then
            If (txtDlugStopien.Text = vbNullString Or txtDlugMinuty.Text = vbNullString Or _
                txtWE.Text = vbNullString Or txtSzerStopien.Text = vbNullString Or txtSzerMinuty.Text = vbNullString Or txtNS.Text = vbNullString) Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                blokMsgBox = True
                ' Focus goes to the first empty box in entry order: longitude degrees, minutes,
                ' E/W, latitude degrees, minutes, N/S.
                If txtDlugStopien.Text = vbNullString Then
                    txtDlugStopien.Focus()
                ElseIf txtDlugMinuty.Text = vbNullString Then
                    txtDlugMinuty.Focus()
                ElseIf txtWE.Text = vbNullString Then
                    txtWE.Focus()
                ElseIf txtSzerStopien.Text = vbNullString Then
                    txtSzerStopien.Focus()
                ElseIf txtSzerMinuty.Text = vbNullString Then
                    txtSzerMinuty.Focus()
                ElseIf txtNS.Text = vbNullString Then
                    txtNS.Focus()
                End If
            ElseIf chkGMT.Checked = True Then         'wpisywanie stref czasowych
                ' With the GMT box ticked, the zone is set to "0" at once and the list of zones is
                ' skipped.
                txtStrefa.Focus()
                Deklar.sc = "0"
                txtStrefa.Text = Deklar.sc
                Deklar.zmiana = "n"    'nie przeliczać z góry
            Else
                result = MsgBox("Czy chcesz wprowadzić strefy czasowe ze spisu miast ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Przyjęcie państwa i stref czasowych najbliższej miejscowości")
                ' The flag is set right after the question, so Leave events caused by the focus
                ' change below do not ask again.
                blokMsgBox = True
                If result = MsgBoxResult.Yes Then 'wpisywanie przybliżonych wsp.geogr i stref czasowych najbliższej miejscowości
                    ' okinfo 2 records that this question opened the town list; txtMiasto_Leave
                    ' uses 1 for its own prompts.
                    okinfo = 2
                    cboTowns.Focus()
                Else  'wpisywanie stref czasowych
                    ' Manual entry starts from a blank state: all five zone buttons hidden, all
                    ' five text boxes cleared and shown.
                    cmdStrefyTowns1.Visible = False
                    cmdStrefyTowns2.Visible = False
                    cmdStrefyTowns3.Visible = False
                    cmdStrefyTowns4.Visible = False
                    cmdStrefyTowns5.Visible = False
                    txtStrefyTowns1.Text = ""
                    txtStrefyTowns2.Text = ""
                    txtStrefyTowns3.Text = ""
                    txtStrefyTowns4.Text = ""
                    txtStrefyTowns5.Text = ""
                    txtStrefyTowns1.Visible = True
                    txtStrefyTowns2.Visible = True
                    txtStrefyTowns3.Visible = True
                    txtStrefyTowns4.Visible = True
                    txtStrefyTowns5.Visible = True

                    Deklar.tetka = "s"     'strefa
                    tetkamiast = Deklar.tetka
                    txtStrefyTowns1.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the trimmed country name. An empty country is rejected only when a town is already
    ''' entered, and then the box is made editable and refocused.
    ''' </summary>
    Private Sub txtPanstwo_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPanstwo.Leave
        If txtPanstwo.Text <> vbNullString Then
            Deklar.ptw = Trim(txtPanstwo.Text)
        Else
            If txtMiasto.Text <> vbNullString Then
                MsgBox("Wprowadż nazwę państwa", MsgBoxStyle.Exclamation, "Wprowadzanie danych horoskopowych")
                txtPanstwo.ReadOnly = False
                txtPanstwo.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs only when a town name is present and all four numeric coordinate boxes are empty, i.e.
    ''' for a town with no coordinates yet. The hemisphere boxes are not part of this test.
    ''' </summary>
    Private Sub txtMiasto_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiasto.Leave
        If (blokMsgBox = False) And (txtMiasto.Text <> vbNullString) And _
            (txtDlugStopien.Text = vbNullString) And (txtDlugMinuty.Text = vbNullString) And (txtSzerStopien.Text = vbNullString) And (txtSzerMinuty.Text = vbNullString) Then
            blokMsgBox = True
            Deklar.mt = Trim(txtMiasto.Text)
            If optPolskie.Checked = True Then
                result = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne i strefę najbliższej miejscowości ze spisu miejscowości?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wprowadzanie współrzędnych geogr. i stref czasowych nowej miejscowości")
                If result = MsgBoxResult.Yes Then
                    ' Polish towns are looked up in cboMiasta and foreign ones in cboTowns; both
                    ' set okinfo to 1.
                    okinfo = 1
                    cboMiasta.Focus()
                Else
                    txtDlugStopien.Focus()
                End If
            Else
                result = MsgBox("Czy chcesz wprowadzić państwo, przybliżone współrzędne najbliższej miejscowości i strefę ze spisu miejscowości?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wprowadzanie państwa, współrzędnych geogr. i stref czasowych nowej miejscowości")
                If result = MsgBoxResult.Yes Then
                    okinfo = 1
                    cboTowns.Focus()
                Else
                    txtPanstwo.ReadOnly = False
                    txtPanstwo.Focus()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Validates the first zone. Without a town name the zone is cleared and focus goes back to
    ''' txtMiasto. When Deklar.aw = "l" and Deklar.derel = 1, the box is left with no check at all.
    ''' </summary>
    Private Sub txtStrefyTowns1_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefyTowns1.Leave
        If blokMsgBox = False Then
            If txtMiasto.Text = "" Then
                txtStrefyTowns1.Text = Nothing
                MsgBox("Najpierw wprowadź nazwę miejscowości", MsgBoxStyle.Exclamation, "Wprowadzanie danych miejscowości")
                blokMsgBox = True
                txtMiasto.ReadOnly = False
                txtMiasto.Focus()
            ElseIf (Deklar.aw = "l") And (Deklar.derel = 1) Then
                Exit Sub
            ElseIf Math.Abs(Val(txtStrefyTowns1.Text)) > 12 Or txtStrefyTowns1.Text = "" Or (Len(txtStrefyTowns1.Text) = 5 And Val(txtStrefyTowns1.Text) < 10) Then
                MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns1.Text = ""
                txtStrefyTowns1.Focus()
            Else
                ' Once accepted, the zone is shown as the caption of cmdStrefyTowns1, and that
                ' button replaces the text box.
                cmdStrefyTowns1.Visible = True
                cmdStrefyTowns1.Text = txtStrefyTowns1.Text
                txtStrefyTowns1.Visible = False

                MsgBox("Wpisz następne strefy, zatwierdź naciskając Tab lub Enter." & vbCrLf & "Akceptacja pustego pola zakończy wpisywanie", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
            End If
        End If
    End Sub


    ''' <summary>
    ''' Validates the second zone against the range rules and against the first zone. An empty box
    ''' is accepted here and ends the list.
    ''' </summary>
    Private Sub txtStrefyTowns2_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefyTowns2.Leave
        If blokMsgBox = False Then
            If (txtMiasto.Text = "") Then
                txtStrefyTowns2.Text = Nothing
                MsgBox("Najpierw wprowadź nazwę miejscowości", MsgBoxStyle.Exclamation, "Wprowadzanie danych miejscowości")
                blokMsgBox = True
                txtMiasto.ReadOnly = False
                txtMiasto.Focus()
            ElseIf (Math.Abs(Val(txtStrefyTowns2.Text)) > 12) Or (Len(txtStrefyTowns2.Text) = 5 And Val(txtStrefyTowns2.Text) < 10) Then
                MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns2.Text = ""
                txtStrefyTowns2.Focus()
            ElseIf (txtStrefyTowns2.Text <> vbNullString) And (Val(cmdStrefyTowns1.Text) = Val(txtStrefyTowns2.Text)) Then
                MsgBox("Wprowadzona strefa czasowa już wystąpiła.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns2.Text = ""
                txtStrefyTowns2.Focus()
            ElseIf (txtStrefyTowns2.Text = "") Then
                txtStrefyTowns2.Visible = False
                txtStrefyTowns3.Visible = False
                txtStrefyTowns4.Visible = False
                txtStrefyTowns5.Visible = False
                txtStrefa.Text = cmdStrefyTowns1.Text
            Else
                ' The accepted zone moves to cmdStrefyTowns2, and the box is cleared and hidden.
                cmdStrefyTowns2.Visible = True
                cmdStrefyTowns2.Text = txtStrefyTowns2.Text
                txtStrefyTowns2.Text = ""
                txtStrefyTowns2.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same checks as the second box, with duplicates tested against both earlier buttons.
    ''' </summary>
    Private Sub txtStrefyTowns3_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStrefyTowns3.Leave
        If blokMsgBox = False Then
            If (txtMiasto.Text = "") Then
                txtStrefyTowns3.Text = Nothing
                MsgBox("Najpierw wprowadź nazwę miejscowości", MsgBoxStyle.Exclamation, "Wprowadzanie danych miejscowości")
                blokMsgBox = True
                txtMiasto.ReadOnly = False
                txtMiasto.Focus()
            ElseIf (Math.Abs(Val(txtStrefyTowns3.Text)) > 12) Or (Len(txtStrefyTowns3.Text) = 5 And Val(txtStrefyTowns3.Text) < 10) Then
                MsgBox("Wprowadzona strefa czasowa jest nieprawidłowa", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns3.Text = ""
                txtStrefyTowns3.Focus()
            ElseIf (txtStrefyTowns3.Text <> vbNullString) And ((Val(cmdStrefyTowns1.Text) = Val(txtStrefyTowns3.Text)) Or (Val(cmdStrefyTowns2.Text) = Val(txtStrefyTowns3.Text))) Then
                MsgBox("Wprowadzona strefa czasowa już wystąpiła.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns3.Text = ""
                txtStrefyTowns3.Focus()
            ElseIf (txtStrefyTowns3.Text = "") Then
                MsgBox("Wybierz aktualną strefę, naciskając określający ją przycisk.", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
                blokMsgBox = True
                txtStrefyTowns5.Visible = False
                txtStrefyTowns4.Visible = False
                txtStrefyTowns3.Visible = False
                cmdStrefyTowns1.Focus()
            Else
                cmdStrefyTowns3.Visible = True
                cmdStrefyTowns3.Text = txtStrefyTowns3.Text
                txtStrefyTowns3.Text = ""
                txtStrefyTowns3.Visible = False
            End If
        End If
    End Sub


End Class
