''' <summary>
''' Lets the user pick a year (or a month and year) and hands that choice, as a start and end date,
''' to shared variables before switching to frm1. Load seeds the date picker Data and the calendar
''' Kalendarz from the current date. Activated restores the remembered year, computes scale factors
''' and captures the base layout. Data_ValueChanged keeps yp/mp and the calendar in step with the
''' picker. Resize rescales the recorded controls against a 990x667 baseline whenever lupka is on,
''' and toggles the sky background together with VisibleChanged.
''' </summary>
Public Class frmMR
    'zmienne dodane
    Private yform As Integer  'roczna wartość formularza
    Private mform As Integer  'miesięczna wartość formularza
    Private kal As Boolean 'pamiec do przywrócenia kalendarza miesięcznego po powrocie
    Private blokujDate As Boolean = True 'blokuje wchodzanie do procedury date w czasie ładowania danych
    'trzy zmienne dodatkowe do skalowania
    Private blokuj As Boolean = True
    ''' <summary>
    ''' Value of lupka at the last settled scaling; Resize compares it with lupka to detect a zoom
    ''' toggle.
    ''' </summary>
    Private skalaformy As Boolean
    ''' <summary>
    ''' Set when the form is hidden while lupka is on, so Resize does not put the sky image back
    ''' while another form is in front.
    ''' </summary>
    Private wejscie As Boolean = False
    ''' <summary>
    ''' Entry j of each karta array matches entry j of the kontrolki arrays in wczytajDaneLocal and
    ''' frmMR_Resize, so both lists must keep the same order.
    ''' </summary>
    Private kartaL(9) As Integer   'zmienne do zapamiętania initialcomponent w celu skalowania
    Private kartaW(9) As Integer
    Private kartaT(9) As Integer
    Private kartaH(9) As Integer
    Private kartaF(9) As Single

    'procedura zapamiętująca położenie i rozmiar kontrolek w lokalnych tablicach
    Private Sub wczytajDaneLocal()
        'deklaruję typ kontrolek do przeliczeń
        Dim kontrolki() As System.Windows.Forms.Control = {lblDataGreg, lblData, Data, cmdCzasZegarowy, cmdCzasZegarowy, chkKalendarz, Kalendarz, cmdExit, lblEfemerydalny, cmdOK}
        ' Runs only once: the blokuj flag is cleared afterwards, so later calls leave the recorded
        ' values unchanged.
        If blokuj = True Then 'jeżeli to pierwsze skalowanie to zapisz parametry. kalendarz pomijam
            For j As Short = 0 To 9
                If j <> 6 Then ' dla każdej kontrolki oprócz kalendarza
                    kartaL(j) = kontrolki(j).Left
                    kartaT(j) = kontrolki(j).Top
                    kartaW(j) = kontrolki(j).Width
                    kartaH(j) = kontrolki(j).Height
                    kartaF(j) = kontrolki(j).Font.Size
                Else 'dla kalendarza
                    ' Index 6 is Kalendarz, whose recorded size is fixed at 815x458 with an 8.25
                    ' font. Kalendarz_Resize uses the same numbers.
                    kartaL(j) = 88
                    kartaT(j) = 120
                    kartaW(j) = 815
                    kartaH(j) = 458
                    kartaF(j) = 8.25
                End If
            Next
            blokuj = False
        End If
    End Sub

    Private Sub Kalendarz_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Kalendarz.DateSelected
        Me.Data.Value = Me.Kalendarz.SelectionEnd
    End Sub

    Private Sub Data_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Data.ValueChanged
        ' Ignores changes made while Load is filling in the controls, because blokujDate is True
        ' until the end of MR_Load.
        If blokujDate Then Exit Sub
        ' Stepping the month up from December leaves the year unchanged, so this moves to the next
        ' year. Example: yp=2023, mp=12, and the picker shows January 2023, so it is set to 1
        ' January 2024. That assignment re-enters this handler, whose Else branch then sets mp=1
        ' and yp=2024.
        If mp = 12 And Data.Value.Month = 1 And Data.Value.Year = yp Then
            ' The bounds keep New DateTime inside the range the picker and calendar accept.
            If yp < 9998 Then
                Data.Value = New DateTime(yp + 1, 1, 1)
                Kalendarz.SetDate(Data.Value)
            End If
            mp = Data.Value.Month
            yp = Data.Value.Year
        ElseIf mp = 1 And Data.Value.Month = 12 And Data.Value.Year = yp Then
            If yp > 1753 Then
                Data.Value = New DateTime(yp - 1, 12, 1)
                Kalendarz.SetDate(Data.Value)
            End If
            mp = Data.Value.Month
            yp = Data.Value.Year
        Else
            mp = Data.Value.Month
            yp = Data.Value.Year
            Kalendarz.SetDate(Data.Value)
        End If
        ' Only sets the label and never clears it. Dates after October 1582 count as Gregorian.
        If yp > 1582 Or (yp = 1582 And mp > 10) Then
            lblDataGreg.Text = "data gregoriańska"
        End If
    End Sub

    Private Sub MR_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated

        Top = 0
        Left = 0
        forma = "MR"
        If lupka = False Then frmAstrolog.Width = 1000
        If lupka = False Then frmAstrolog.Height = 700
        Width = frmAstrolog.Width - 10
        Height = frmAstrolog.Height - 33
        ' Example: with lupka off the main form is forced to 1000x700, giving 990x667 here, so
        ' skalaX=skalaY=skalaF=1. skalaF is the smaller of the two factors.
        skalaX = Width / 990
        skalaY = Height / 667
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        kal = chkKalendarz.Checked ' pamięć ustawienia
        yp = yform
        mp = mform
        ' mp is overwritten with 1, so the picker lands on 1 January of the remembered year.
        dp = 1
        mp = 1
        Data.CustomFormat = "  yyyy"
        Data.Value = New DateTime(yp, mp, dp)
        ' On the first activation this captures the base layout before any rescaling.
        wczytajDaneLocal()
    End Sub
    Private Sub frmMR_ChangeUICues(ByVal sender As System.Object, ByVal e As System.Windows.Forms.UICuesEventArgs) Handles Me.ChangeUICues
        If e.Changed = UICues.ChangeFocus And Me.Visible = True Then blokTab = True
    End Sub

    Private Sub MR_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        MdiParent = frmAstrolog
        forma = "MR"
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then BackgroundImage = Nothing Else BackColor = System.Drawing.Color.MidnightBlue
        skalaformy = lupka 'pamiec dla potrzeb skalowania
        chkKalendarz.Checked = True
        kal = True
        chkKalendarz.Checked = kal 'pamiec ustawienia
        Kalendarz.Visible = kal
        Data.Visible = kal
        zet0 = Kalendarz.Height
        ' Set while blokujDate is still True, so Data_ValueChanged does not react here.
        Data.Value = Now
        yp = Data.Value.Year
        mp = Now.Month
        Kalendarz.SetDate(Now)
        yform = yp
        mform = mp
        ' From this point on, picker changes are handled by Data_ValueChanged.
        blokujDate = False
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        ' Fills the shared date variables before frm1 is shown. The start day is 1 and the time
        ' fields are zero.
        d = 1
        m = mp
        y = yp
        g = 0
        f = 0
        skd = 0
        sc = "0" ' jako string "0"
        sd = sysd
        unic = uniw
        gFlag = 2
        zmiana = "h"
        ' In month-and-year format the range covers a single month and verdat supplies the end day
        ' wd. Any other format selects the whole year, 1 January to 31 December.
        If Data.CustomFormat = "     MMMM   yyyy" Then
            verdat()
            dp = 1
            dk = wd
            mk = m
            yk = y
        Else
            dp = 1
            mp = 1
            dk = 31
            mk = 12
        End If
        ' y and m are reread from the picker after the branch, overriding the values taken from
        ' mp/yp above.
        y = Data.Value.Year
        m = Data.Value.Month
        ' Remembered so the next MR_Activated reopens on this year.
        yform = y
        mform = m
        wloz = True
        ' The main form is hidden while frm1 is shown and the title is written, then shown again.
        frmAstrolog.Hide()
        Me.Hide()
        frm1.Show()
        wpiszTytuł()
        frmAstrolog.Show()
    End Sub

    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        ' wczytajMenu(1) runs after the main form is hidden.
        Me.Close()
        frmAstrolog.Hide()
        wczytajMenu(1)
    End Sub

    Private Sub chkKalendarz_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles chkKalendarz.CheckedChanged
        ' Shows the picker and calendar whatever the check state is.
        kal = True
        Data.Visible = True : Kalendarz.Visible = True
        ' An out-of-range yp or mp falls back to today's date instead of letting New DateTime
        ' throw.
        If yp > 1752 And yp < 9999 And mp > 0 And mp < 13 Then
            Data.Value = New DateTime(yp, mp, 1)
            Kalendarz.SetDate(Data.Value)
        Else
            Data.Value = Now
            Kalendarz.SetDate(Now)
        End If
        mp = Data.Value.Month
        yp = Data.Value.Year
        dp = 1
    End Sub

    Private Sub txtRok_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs)
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Only Enter (13), Backspace (8), '-' and digits 48–57 pass through. Any other key shows a
        ' warning and is swallowed through Handled.
        If KeyAscii <> 13 And KeyAscii <> 8 And KeyAscii <> Asc("-") Then
            If KeyAscii < 48 Or KeyAscii > 57 Then
                MsgBox("Wprowadzono znak, nie będący cyfrą.", 48, "Wprowadzanie daty w formularzu danych")
                KeyAscii = 0
            End If
        End If
        eventArgs.KeyChar = Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub Kalendarz_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles Kalendarz.DateChanged
    End Sub


    Private Sub cmdCzasZegarowy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCzasZegarowy.Click
        ' Jumps to the first day of the current month after zegczas runs.
        dw = "z" : zegczas()
        Data.Value = New DateTime(Now.Year, Now.Month, 1)
        zmiana = "n"
        lblDataGreg.Text = "data gregoriańska"
    End Sub

    Private Sub frmMR_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        'deklaruję typ kontrolek do przeliczeń
        Dim kontrolki() As System.Windows.Forms.Control = {lblDataGreg, lblData, Data, cmdCzasZegarowy, cmdCzasZegarowy, chkKalendarz, Kalendarz, cmdExit, lblEfemerydalny, cmdOK}
        forma = "MR"
        Left = 0 : Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        ' Without lupka no scaling is applied, even if the form size differs from the baseline.
        If lupka Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 667
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else : skalaX = 1 : skalaY = 1
        End If
        'start podstawowego skalowania
        If blokuj = True And lupka = True Then
            ' On the first zoomed resize the main form is made transparent, Timer1 is started and
            ' the base layout is recorded.
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            Call wczytajDaneLocal()
        End If
        'corel nie zmienia rozmiaru formy, tylko samo tło, dlatego procedura się nie uruchamia.
        'Żeby to obejść przyjąłem, że jeżeli zmiana lupki jest równoczesna ze zmianą rozmiaru formy
        'to nastąpiła zmiana rozmiaru formy. Wiem, że jest to śliskie, sam się pogubiłem, :))
        'jeżeli skalaX = 1,00 i skalaY = 1,00 oraz wybrane jest tło z lupki
        zmianaRozmiaru = lupka <> skalaformy
        ' A zoom toggle that leaves the scale at 1 only drops the background and skips
        ' repositioning.
        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing
            Exit Sub
        ElseIf (skalaX = 0 Or skalaY = 0) Or (skalaformy = lupka And zmianaRozmiaru = False) Then
            Exit Sub
        Else
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then
                Me.BackgroundImage = Nothing
            End If
            ' Each control's size is scaled from its recorded base values, not from its current
            ' size, so repeated resizes do not compound. Fonts follow skalaY only.
            If blokuj = False Then
                'tu wstawiam skalowanie przy każdej zmianie koloru
                For j As Short = 0 To 9
                    If j <> 6 Then
                        kontrolki(j).Left = CInt(kartaL(j) * skalaX)
                        kontrolki(j).Top = CInt(kartaT(j) * skalaY)
                        kontrolki(j).Width = CInt(kartaW(j) * skalaX)
                        kontrolki(j).Height = CInt(kartaH(j) * skalaY)
                        kontrolki(j).Font = New Font(kontrolki(j).Font.Name, kartaF(j) * skalaY, kontrolki(j).Font.Style, kontrolki(j).Font.Unit)
                    Else
                        Kalendarz.Width = CInt(kartaW(j) * skalaX)
                        Kalendarz.Height = CInt(kartaH(j) * skalaY)
                        ' The calendar is centred in the form instead of using a scaled position.
                        Kalendarz.Left = CInt((Width - Kalendarz.Width) / 2)
                        Kalendarz.Top = CInt((Height - Kalendarz.Height) / 2)
                        Kalendarz.Font = New Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
                    End If
                Next
            End If
            'aby nie było tło z lupki przy starcie
            If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then
                ' The sky image is put back only when the scale is 1 or grows on both axes and the
                ' form was not hidden under lupka.
                Me.BackgroundImage = My.Resources.niebo1
            End If
        End If
        ' A shrunk or mixed scale leaves zmianaRozmiaru set, so the next resize is still treated
        ' as a toggle.
        If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then
            zmianaRozmiaru = False
            skalaformy = lupka
        End If
    End Sub

    Private Sub frmMR_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        'przepisane bo tło pojawiało się po przełączeniu z innej formyprzy lupa true 
        If Me.Visible And forma = "MR" Then
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo1
            wejscie = False
        ElseIf lupka And forma <> "MR" And Me.Visible = False Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

    Private Sub Kalendarz_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Kalendarz.Resize
        ' Setting the size inside its own Resize handler raises the event again, but the values
        ' are the same, so the second pass changes nothing.
        Kalendarz.Width = CInt(815 * skalaX)
        Kalendarz.Height = CInt(458 * skalaY)
        Kalendarz.Left = CInt((Width - Kalendarz.Width) / 2)
        Kalendarz.Top = CInt((Height - Kalendarz.Height) / 2)
        ' The size check means the font is only replaced when it differs from 8.25.
        If Kalendarz.Font.Size <> 8.25 Then Kalendarz.Font = New Font(Kalendarz.Font.Name, 8.25, Kalendarz.Font.Style, Kalendarz.Font.Unit)
    End Sub
End Class
