' Prepares the data-entry form when it loads and handles some of its input events. On load it
' attaches the form to the main MDI window and colours three groups of controls from shared colour
' settings: memory slots, person data and city data. It also resets shared counters, sets the date
' and time pickers to the current moment and shows either the Polish or the foreign city lists.
' The time picker's change handler compares the new hour and minute with the values cached in g
' and f to detect a single step up or down, then calls następny or poprzedni. Key handlers keep
' the time and longitude-degree fields to digits.
Option Explicit On

Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Public WithEvents txtStrefyTowns2 As System.Windows.Forms.TextBox
    Public WithEvents txtStrefyTowns1 As System.Windows.Forms.TextBox
#End Region

    Private Sub frmDane_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        Me.MdiParent = frmAstrolog
        forma = "Dane"
        ' CInt(True) is -1 in VB, so when horoskop is "harmon" the width is 990 + 200 = 1190;
        ' otherwise 990 - 0 = 990.
        Me.Width = 990 - 200 * CInt(horoskop = "harmon")

        '<Pasek boczny>
        If wybraneTlo = System.Drawing.Color.FromArgb(64, 64, 64) Then BackgroundImage = Nothing
        '</Pasek boczny>


        fraPamiec.BackColor = wybranaPamiec
        ' The memory-slot controls take the memory colour and its text colour, the person fields
        ' take wybraneDane, and the city and coordinate fields take wybraneMiasta.
        lblPamiec.BackColor = wybranaPamiec
        txtPamiecA.BackColor = wybranaPamiec
        txtPamiecB.BackColor = wybranaPamiec
        txtPamiecC.BackColor = wybranaPamiec
        txtPamiecA.ForeColor = wybranaPamiec_tekst
        txtPamiecB.ForeColor = wybranaPamiec_tekst
        txtPamiecC.ForeColor = wybranaPamiec_tekst
        optPamiecA.BackColor = wybranaPamiec
        optPamiecB.BackColor = wybranaPamiec
        optPamiecC.BackColor = wybranaPamiec
        optPamiecA.ForeColor = wybranaPamiec_tekst
        optPamiecB.ForeColor = wybranaPamiec_tekst
        optPamiecC.ForeColor = wybranaPamiec_tekst
        txtKomentarz.BackColor = wybraneDane
        txtImie.BackColor = wybraneDane
        txtNazwisko.BackColor = wybraneDane
        txtPlec.BackColor = wybraneDane
        cboDomy.BackColor = wybraneDane
        cboSpisy.BackColor = wybraneDane
        cmdNowaOsoba.BackColor = wybraneDane
        cmdZapiszOsobe.BackColor = wybraneDane
        cmdUsunOsobe.BackColor = wybraneDane
        cboOsoby.BackColor = wybraneDane
        cboBiezacaPamiec.BackColor = wybraneDane
        txtMiasto.BackColor = wybraneMiasta
        txtPanstwo.BackColor = wybraneMiasta
        txtDlugStopien.BackColor = wybraneMiasta
        txtDlugMinuty.BackColor = wybraneMiasta
        txtWE.BackColor = wybraneMiasta
        txtSzerStopien.BackColor = wybraneMiasta
        txtSzerMinuty.BackColor = wybraneMiasta
        txtNS.BackColor = wybraneMiasta
        txtStrefa.BackColor = wybraneMiasta
        lblSepDlugStopien.BackColor = wybraneMiasta
        lblSepDlugMinuty.BackColor = wybraneMiasta
        lblSepSzerStopien.BackColor = wybraneMiasta
        lblSepSzerMinuty.BackColor = wybraneMiasta
        cmdNoweMiasto.BackColor = wybraneMiasta
        cmdZapiszMiasto.BackColor = wybraneMiasta
        cmdUsunMiasto.BackColor = wybraneMiasta
        txtCzasStrefowy.BackColor = wybraneMiasta
        txtStrefyTowns1.BackColor = wybraneMiasta
        txtStrefyTowns2.BackColor = wybraneMiasta
        txtStrefyTowns3.BackColor = wybraneMiasta
        txtStrefyTowns4.BackColor = wybraneMiasta
        txtStrefyTowns5.BackColor = wybraneMiasta
        optPolskie.BackColor = wybraneMiasta
        cboMiasta.BackColor = wybraneMiasta
        cboTown.BackColor = wybraneMiasta
        cboTowns.BackColor = wybraneMiasta

        ' nom starts at 0, so the first time-picker change sets it to 1 and runs the date and zone
        ' checks.
        kontA = 0
        kontB = 0
        kontC = 0
        spb = 0
        nom = 0
        kolform = 1
        m = 0
        Data.Visible = True
        ' Setting the pickers raises their ValueChanged handlers; Czas_ValueChanged returns at
        ' once unless ojciec is "dane".
        Data.Value = Now
        Czas.Visible = True
        Czas.Value = Now
        DzienTygodnia.Visible = True
        DzienTygodnia.Value = Now
        cityWczyt(1) = 0
        schowajOsobe()
        schowajMiasto()

        If uniw = 1 Then  'Zmiana czasu rzeczywistego na efemerydalny i odwrotnie
            lblCzas.Text = "czas rzeczywisty"
        Else
            lblCzas.Text = "czas efemerydalny"
        End If
        lblData.Text = "data gregoriańska"
        If optPolskie.Checked Then
            optPolskie.BackColor = wybraneMiasta
            ' Only the selected option keeps the city colour; the other gets a fixed colour, and
            ' only the matching city combo boxes are shown.
            optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(-2147483633)
            cboMiasta.Visible = True
            cboTown.Visible = False
            cboTowns.Visible = False
            ' mpol records which city list is active: "p" for Polish, "z" for foreign.
            mpol = "p"
        Else
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(-2147483633)
            cboMiasta.Visible = False
            cboTown.Visible = True
            cboTowns.Visible = True
            mpol = "z"
        End If
        cboBiezacaPamiec.Visible = True

    End Sub


    Private Sub DzienTygodnia_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DzienTygodnia.ValueChanged
        ' The date picker follows the weekday picker only when ojciec is "dane" or empty.
        If ojciec = "dane" Or ojciec = "" Then Data.Value = DzienTygodnia.Value
    End Sub


    Private Sub Czas_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Czas.KeyPress
        Dim wart As Integer = Asc(e.KeyChar)

        ' Only Enter (13), Backspace (8) and digits 48–57 pass; any other key is turned into
        ' Chr(0) and marked handled, so it is discarded.
        If wart <> 13 And wart <> 8 And (wart < 48 Or wart > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie czasu w formularzu danych")
            wart = 0
        End If
        znakczas = "key"
        e.KeyChar = Chr(wart)

        If wart = 0 Then e.Handled = True
    End Sub


    Private Sub Czas_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Czas.Leave

        ' Caches the hour and minute; Czas_ValueChanged compares the next value against this cache
        ' to tell the direction of a step.
        g = Czas.Value.Hour
        f = Czas.Value.Minute
    End Sub


    Private Sub Czas_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Czas.ValueChanged

        ' nom = 2 turns this handler off, as does any ojciec other than "dane".
        If nom = 2 Or ojciec <> "dane" Then Exit Sub

        If nom = 0 Then nom = 1
        ' Hour steps are tested before minute steps, with wraparound: g = 23 and a new hour of 0
        ' counts as one hour up. Likewise f = 59 and a new minute of 0 counts as one minute up.
        If Czas.Value.Hour = g + 1 Or (Czas.Value.Hour = 0 And g = 23) Then 'zwiększanie godziny
            dataznak = "g"
            znakczas = "góra"
            następny()
            zmiana = "t"
        ElseIf Czas.Value.Minute = f + 1 Or (Czas.Value.Minute = 0 And f = 59) Then 'zwiększanie minuty
            dataznak = "f"
            znakczas = "góra"
            następny()
            zmiana = "t"
        ElseIf (Czas.Value.Hour = g - 1 Or (Czas.Value.Hour = 23 And g = 0)) Then 'zmniejszanie godziny
            dataznak = "g"
            znakczas = "dół"
            poprzedni()
            zmiana = "t"
        ElseIf Czas.Value.Minute = f - 1 Or (Czas.Value.Minute = 59 And f = 0) Then 'zmniejszanie minuty
            dataznak = "f"
            znakczas = "dół"
            poprzedni()
            zmiana = "t"
        ElseIf Czas.Value.Hour = g Or Czas.Value.Minute = f Then
            zmiana = "t"
        Else
            zmiana = "n"
        End If
        ' The cache is refreshed only after the comparisons, so the next change is measured
        ' against this value.
        g = Czas.Value.Hour
        f = Czas.Value.Minute
        ' "Bez domów" is kept only at exactly 12:00; at 12:05, for example, bezdom becomes "n" and
        ' the house system reverts to sysd.
        If cboDomy.Text = "Bez domów" And (g <> 12 Or f <> 0) Then
            bezdom = "n"
            cboDomy.Text = sysd
        End If
        If nom = 1 Then
            ' sc is copied into sctab before the checks run, so sprawdzZmianeStrefy sees the state
            ' from before this change.
            sctab = sc
            sprawdzDate()
            sprawdzZmianeStrefy()
        End If
        ' Focus moves to the city list that is currently visible.
        If optPolskie.Checked Then
            cboMiasta.Focus()
        Else
            cboTowns.Focus()
        End If
    End Sub


    ''' <summary>
    ''' Each memory option relabels the entry button for its slot (A, B or C) when it becomes
    ''' checked.
    ''' </summary>
    Private Sub optPamiecA_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPamiecA.CheckedChanged
        If optPamiecA.Checked Then
            cmdWprowadzDane.Text = "Wprowadź dane A"
        End If
    End Sub


    Private Sub optPamiecB_CheckedChanged_1(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPamiecB.CheckedChanged
        If optPamiecB.Checked Then
            cmdWprowadzDane.Text = "Wprowadź dane B"
        End If
    End Sub


    Private Sub optPamiecC_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPamiecC.CheckedChanged
        If optPamiecC.Checked Then
            cmdWprowadzDane.Text = "Wprowadź dane C"
        End If
    End Sub


    Private Sub txtDlugStopien_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress
        Dim wart As Integer = Asc(e.KeyChar)

        ' Enter is swallowed; it moves to the minutes field, or warns and stays put if degrees are
        ' empty.
        If wart = 13 Then
            wart = 0
            If txtDlugStopien.Text = "" Then
                MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.Focus()
            Else
                txtDlugMinuty.Focus()
            End If

        ElseIf wart <> 8 And (wart < 48 Or wart > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            wart = 0
        ElseIf Len(txtDlugStopien.Text) = 2 - CShort(optZagraniczne.Checked) And wart <> 8 Then
            wart = 0
        End If
        e.KeyChar = Chr(wart)
        If wart = 0 Then e.Handled = True
    End Sub


    Private Sub cboBiezacaPamiec_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles cboBiezacaPamiec.DragDrop
        ' A drop on the current-memory box only sets spis2 to "bieżący".
        spis2 = "bieżący"
    End Sub
End Class
