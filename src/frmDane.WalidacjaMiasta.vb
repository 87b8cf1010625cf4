' Validates the city entry fields on frmDane and reports the outcome through Akcept, which starts
' True and is set False on the first failed check. Checks run in a fixed order: the name, then the
' country, then the six coordinate fields, then the time zone, then range checks chosen by mpol.
' Each failure shows a message box, makes the offending control editable and moves focus to it, so
' the user fixes one problem per call. The time zone is also rewritten from yp: "m" is forced when
' yp is below 1884, and at 1884 or above an "m" is replaced with sc after ZnajdzTabliceStrefy
' runs.
Partial Friend Class frmDane
    Inherits System.Windows.Forms.Form

    Public WithEvents txtCzasStrefowy As System.Windows.Forms.Label
    Public WithEvents lblDlugGeogr As System.Windows.Forms.Label
    Public WithEvents lblStrefy As System.Windows.Forms.Label
    Public WithEvents lblPanstwo As System.Windows.Forms.Label
    Public WithEvents lblMiasto As System.Windows.Forms.Label
    Public WithEvents lblStrefa As System.Windows.Forms.Label
    Public WithEvents cboMiasta As System.Windows.Forms.ComboBox
    Public WithEvents cboTowns As System.Windows.Forms.ComboBox
    Public WithEvents lblSpis As System.Windows.Forms.Label
    Public WithEvents cboSpisy As System.Windows.Forms.ComboBox
    Public WithEvents cmdWykreslHoroskop As System.Windows.Forms.Button
    Public WithEvents cmdNowaOsoba As System.Windows.Forms.Button
    Public WithEvents cmdZapiszOsobe As System.Windows.Forms.Button
    Public WithEvents cmdUsunOsobe As System.Windows.Forms.Button
    Public WithEvents cmdNoweMiasto As System.Windows.Forms.Button
    Public WithEvents cmdZapiszMiasto As System.Windows.Forms.Button
    Public WithEvents cmdUsunMiasto As System.Windows.Forms.Button
    Public WithEvents fraMiasto As System.Windows.Forms.GroupBox
    Public WithEvents optZagraniczne As System.Windows.Forms.RadioButton
    Public WithEvents optPolskie As System.Windows.Forms.RadioButton
    Public WithEvents cmdWyjscie As System.Windows.Forms.Button
    Public WithEvents cboTown As System.Windows.Forms.ComboBox
    Public WithEvents txtPamiecC As System.Windows.Forms.Label
    Public WithEvents txtPamiecA As System.Windows.Forms.Label
    Public WithEvents cmdStrefyTowns0 As System.Windows.Forms.Button
    Public WithEvents lblDzienTyg As System.Windows.Forms.Label
    Public WithEvents lblSepDlugStopien As System.Windows.Forms.TextBox
    Private WithEvents cmdStrefyTowns1 As System.Windows.Forms.Button
    Public WithEvents lblSepSzerMinuty As System.Windows.Forms.TextBox
    Public WithEvents lblSepSzerStopien As System.Windows.Forms.TextBox
    Public WithEvents lblSepDlugMinuty As System.Windows.Forms.TextBox

    ''' <summary>
    ''' Callers read Akcept after this returns. Because of the ElseIf chain, at most one message is
    ''' shown per call.
    ''' </summary>
    Public Sub MozliwoscWpisuMiast()
        Akcept = True
        ' Comparing Text with Nothing in VB is also true for an empty string, so a blank field
        ' fails here.
        If txtMiasto.Text = Nothing Then
            Akcept = False
            MsgBox("Uzupełnij nazwę miejscowości", MsgBoxStyle.Exclamation, "Wprowadzanie nazwy miejscowości")
            txtMiasto.ReadOnly = False
            txtMiasto.Focus()
        ElseIf txtPanstwo.Text = Nothing Then
            Akcept = False
            MsgBox("Uzupełnij nazwę państwa", MsgBoxStyle.Exclamation, "Wprowadzanie nazwy państwa")
            txtPanstwo.ReadOnly = False
            txtPanstwo.Focus()
        ElseIf txtDlugStopien.Text = Nothing Or txtDlugMinuty.Text = Nothing Or txtWE.Text = Nothing Or txtSzerStopien.Text = Nothing Or txtSzerMinuty.Text = Nothing Or txtNS.Text = Nothing Then
            Akcept = False
            MsgBox("Uzupełnij współrzędne miejscowości", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych miejscowości")
            If txtDlugStopien.Text = Nothing Then
                txtDlugStopien.ReadOnly = False
                txtDlugStopien.Focus()
            ElseIf txtDlugMinuty.Text = Nothing Then
                txtDlugMinuty.ReadOnly = False
                txtDlugMinuty.Focus()
            ElseIf txtWE.Text = Nothing Then
                txtWE.ReadOnly = False
                txtWE.Focus()
            ElseIf txtSzerStopien.Text = Nothing Then
                txtSzerStopien.ReadOnly = False
                txtSzerStopien.Focus()
            ElseIf txtSzerMinuty.Text = Nothing Then
                txtSzerMinuty.ReadOnly = False
                txtSzerMinuty.Focus()
            ElseIf txtNS.Text = Nothing Then
                txtNS.ReadOnly = False
                txtNS.Focus()
            End If
        ElseIf txtStrefa.Text = Nothing And Not nieradixc = "Kontakt" Then
            Akcept = False
            MsgBox("Uzupełnij strefę czasową", MsgBoxStyle.Exclamation, "Wprowadzanie strefy czasowej")
            txtStrefa.ReadOnly = False
            txtStrefa.Focus()
        ElseIf mpol = "p" Then

            'Checks the minimum and maximum values of latitude and longitude

            If txtDlugStopien.Value > 27 Or txtDlugStopien.Value < 14 Then
                Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.ReadOnly = False
                ' The rejected value is cleared as well as focused, so the user retypes it.
                txtDlugStopien.Text = ""
                txtDlugStopien.Focus()
            ElseIf txtSzerStopien.Value > 55 Or txtSzerStopien.Value < 48 Then
                Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerStopien.ReadOnly = False
                txtSzerStopien.Text = ""
                txtSzerStopien.Focus()
            ElseIf yp >= 1884 And txtStrefa.Text = "m" Then
                ZnajdzTabliceStrefy()
                If Val(tetka) > 0 And sc <> Nothing Then
                    txtStrefa.Text = sc
                    Akcept = True
                End If
            ElseIf yp < 1884 And txtStrefa.Text <> "m" Then
                MsgBox("Dla wprowadzonego roku obowiązywał czas miejscowy.", MsgBoxStyle.Information, "Wprowadzanie strefy czasowej")
                txtStrefa.Text = "m"
                sc = "m"
                tetka = "m"
                tetkazap = "m"
                zmiana = "0"
            End If
        ElseIf mpol = "z" Then

            'Checks the maximum values of latitude and longitude

            If txtDlugStopien.Value = 180 And txtDlugMinuty.Value > 0 Then
                Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtDlugStopien.ReadOnly = False
                txtDlugStopien.Text = ""
                txtDlugStopien.Focus()
            ElseIf txtSzerStopien.Value = 90 And txtSzerMinuty.Value > 0 Then
                Akcept = False
                MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
                txtSzerStopien.ReadOnly = False
                txtSzerStopien.Text = ""
                txtSzerStopien.Focus()
            ElseIf yp < 1884 And txtStrefa.Text <> "m" Then
                MsgBox("Dla wprowadzonego roku obowiązywał czas miejscowy.", vbInformation, "Wprowadzanie strefy czasowej")
                txtStrefa.ReadOnly = False
                txtStrefa.Text = "m"
                sc = "m"
                tetka = "m"
                tetkazap = "m"
                zmiana = "0"
            End If
        End If
    End Sub

End Class
