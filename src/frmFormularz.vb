' Shows four patterns (numbered 1 to 4) in panels inside the main MDI window, lets the user store
' one in the shared kolform value, and rescales the layout to the main window's size. On load, the
' position, size and font size of thirty controls are captured once into the karta arrays. Every
' later resize recomputes each control from those captured values times the shared skalaX and
' skalaY, so sizes never compound. The form's Resize sizes the four panels and two buttons, which
' fires each panel's Resize to scale its own six children. The shared flags lupka, skalaFormy and
' zmianaRozmiaru decide whether a resize does any work, and VisibleChanged and Deactivate keep
' those flags and the background images in step.
Option Strict Off
Option Explicit On

Public Class frmFormularz
    Inherits System.Windows.Forms.Form
#Region "Deklaracje2.0"
    Dim i As Byte
    Dim dotyk As Byte
    ''' <summary>
    ''' Stays True until wczytajFormularzLocal has captured the layout once. While it is True, every
    ''' resize handler leaves the controls alone, because the karta arrays still hold zeros.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' Holds the value lupka had at the last completed rescale or deactivation; Resize compares it
    ''' with lupka to detect a change.
    ''' </summary>
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' Set True when the form is hidden under lupka while another form is current, which stops
    ''' Resize from putting the background images back until the form is shown again.
    ''' </summary>
    Dim wejscie As Boolean = False
    ''' <summary>
    ''' Five blocks of six slots: 0-5 are the panels and the two bottom buttons, 6-11 are Panel1's
    ''' children, 12-17 Panel2's, 18-23 Panel3's and 24-29 Panel4's. The same index is used in every
    ''' karta array.
    ''' </summary>
    Dim kartaL(0 To 29) As Integer
    Dim kartaW(0 To 29) As Integer
    Dim kartaT(0 To 29) As Integer
    Dim kartaH(0 To 29) As Integer
    ''' <summary>
    ''' Captured font sizes; rescaling multiplies them by skalaY only, so a wide but short window
    ''' keeps small text.
    ''' </summary>
    Dim kartaF(0 To 29) As Single
#End Region
    ''' <summary>
    ''' Copies each control's current bounds and font size into its karta slot. The order inside
    ''' each kontrola array must match the order in the matching Resize handler, or controls receive
    ''' another control's geometry. It runs only once because it clears blokuj, so the stored values
    ''' stay the unscaled design ones.
    ''' </summary>
    Private Sub wczytajFormularzLocal()
        Dim kontrola1(0 To 5) As Control : kontrola1(0) = Panel1 : kontrola1(1) = Panel2 : kontrola1(2) = Panel3 : kontrola1(3) = Panel4 : kontrola1(4) = cmdAnuluj : kontrola1(5) = cmdOk
        Dim kontrola2(0 To 5) As Control : kontrola2(0) = lblWzorzec1 : kontrola2(1) = txtPamiec1 : kontrola2(2) = txtDane1 : kontrola2(3) = txtMiasta1 : kontrola2(4) = txtCzas1 : kontrola2(5) = cmdOK1
        Dim kontrola3(0 To 5) As Control : kontrola3(0) = lblWzorzec2 : kontrola3(1) = txtPamiec2 : kontrola3(2) = txtDane2 : kontrola3(3) = txtMiasta2 : kontrola3(4) = txtCzas2 : kontrola3(5) = cmdOK2
        Dim kontrola4(0 To 5) As Control : kontrola4(0) = lblWzorzec3 : kontrola4(1) = txtPamiec3 : kontrola4(2) = txtDane3 : kontrola4(3) = txtMiasta3 : kontrola4(4) = txtCzas3 : kontrola4(5) = cmdOK3
        Dim kontrola5(0 To 5) As Control : kontrola5(0) = lblWzorzec4 : kontrola5(1) = txtPamiec4 : kontrola5(2) = txtDane4 : kontrola5(3) = txtMiasta4 : kontrola5(4) = txtCzas4 : kontrola5(5) = cmdOK4
        If blokuj Then
            Dim tt As Short
            For tt = 0 To 5
                kartaL(tt) = kontrola1(tt).Left : kartaT(tt) = kontrola1(tt).Top
                kartaW(tt) = kontrola1(tt).Width : kartaH(tt) = kontrola1(tt).Height
                kartaF(tt) = kontrola1(tt).Font.Size
            Next tt
            Dim t As Short
            For t = 0 To 5
                kartaL(t + 6) = kontrola2(t).Left : kartaT(t + 6) = kontrola2(t).Top
                kartaW(t + 6) = kontrola2(t).Width : kartaH(t + 6) = kontrola2(t).Height
                kartaF(t + 6) = kontrola2(t).Font.Size
            Next t
            Dim l As Short
            For l = 0 To 5
                kartaL(l + 12) = kontrola3(l).Left : kartaT(l + 12) = kontrola3(l).Top
                kartaW(l + 12) = kontrola3(l).Width : kartaH(l + 12) = kontrola3(l).Height
                kartaF(l + 12) = kontrola3(l).Font.Size
            Next l
            Dim a As Short
            For a = 0 To 5
                kartaL(a + 18) = kontrola4(a).Left : kartaT(a + 18) = kontrola4(a).Top
                kartaW(a + 18) = kontrola4(a).Width : kartaH(a + 18) = kontrola4(a).Height
                kartaF(a + 18) = kontrola4(a).Font.Size
            Next a
            Dim b As Short
            For b = 0 To 5
                kartaL(b + 24) = kontrola5(b).Left : kartaT(b + 24) = kontrola5(b).Top
                kartaW(b + 24) = kontrola5(b).Width : kartaH(b + 24) = kontrola5(b).Height
                kartaF(b + 24) = kontrola5(b).Font.Size
            Next b
            blokuj = False
        End If
    End Sub
    ''' <summary>
    ''' Pins the form to the parent's top-left corner and fits it inside, leaving 10 by 33 pixels
    ''' for the parent's frame. Without lupka, the parent is first reset to 1000 by 700 (both
    ''' assignments belong to the single-line If), which gives 990 by 667 and so a scale of 1.
    ''' </summary>
    Private Sub frmFormularz_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Me.Left = 0 : Me.Top = 0
        forma = "Formularz" : If lupka = False Then frmAstrolog.Width = 1000 : frmAstrolog.Height = 700
        Me.Width = frmAstrolog.Width - 10 : Me.Height = frmAstrolog.Height - 33
        ' Scale is measured against the 990 by 667 design size. For example, a 1495 by 1034 parent
        ' gives 1485/990 = 1.5 and 1001/667 ≈ 1.5; skalaF takes the smaller of the two.
        skalaX = CSng(Me.Width / 990) : skalaY = CSng(Me.Height / 667)
        If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        frmAstrolog.Text = "ASTROLOG 4.2 DEMO     K O L O R Y S T Y K A    F O R M U L A R Z Y   -   A K T U A L N Y   W Z O R Z E C  " & iDruk(14).ToString
    End Sub
    ''' <summary>
    ''' Docks the form in the parent and starts kolform from iDruk(14), so OK without a new choice
    ''' keeps the stored pattern. It sets the parent's opacity to 0 and starts its timer in "start"
    ''' mode, then captures the design layout before any rescale.
    ''' </summary>
    Private Sub frmFormularz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.MdiParent = frmAstrolog
        forma = "Formularz" : kolform = iDruk(14)
        wyrazOpa = "start" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
        horoskop = "formularz"
        wczytajFormularzLocal()
    End Sub
    ''' <summary>
    ''' A pattern button only records its number and relabels cmdOk; cmdOk then leaves kolform as
    ''' set here.
    ''' </summary>
    Private Sub cmdOK3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK3.Click
        kolform = 3 : cmdOk.Text = "ZATWIERDŹ WYBRANY WZORZEC 3"
    End Sub
    ''' <summary>
    ''' Same as cmdOK3, for pattern 1.
    ''' </summary>
    Private Sub cmdOK1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK1.Click
        kolform = 1 : cmdOk.Text = "ZATWIERDŹ WYBRANY WZORZEC 1"

    End Sub
    ''' <summary>
    ''' Same as cmdOK3, for pattern 2.
    ''' </summary>
    Private Sub cmdOK2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK2.Click
        kolform = 2 : cmdOk.Text = "ZATWIERDŹ WYBRANY WZORZEC 2"

    End Sub
    ''' <summary>
    ''' Same as cmdOK3, for pattern 4.
    ''' </summary>
    Private Sub cmdOK4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK4.Click
        kolform = 4 : cmdOk.Text = "ZATWIERDŹ WYBRANY WZORZEC 4"

    End Sub
    ''' <summary>
    ''' Cancel resets kolform to 0, dropping both a new choice and the loaded pattern. The parent is
    ''' hidden while the settings form is shown, then shown again.
    ''' </summary>
    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        frmAstrolog.Hide() : Me.Close() : kolform = 0
        frmUstawienia.Show() : frmAstrolog.Show()
    End Sub
    ''' <summary>
    ''' OK keeps kolform as last set by Load or a pattern button and returns with the same hide and
    ''' show sequence as Cancel.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        Me.Close() : frmAstrolog.Hide() : frmUstawienia.Show() : frmAstrolog.Show()

    End Sub
    Private Sub frmFormularz_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        Dim kontrola(0 To 5) As Control : kontrola(0) = Panel1 : kontrola(1) = Panel2 : kontrola(2) = Panel3 : kontrola(3) = Panel4 : kontrola(4) = cmdAnuluj : kontrola(5) = cmdOk
        forma = "Formularz" : Me.Left = 0 : Me.Top = 0
        Me.Width = frmAstrolog.Width - 10 : Me.Height = frmAstrolog.Height - 33
        ' With lupka the scale follows the window; without it the scale is forced to 1, which
        ' restores the captured design geometry.
        If lupka Then
            skalaX = CSng(Me.Width / 990) : skalaY = CSng(Me.Height / 667)
            If skalaX > skalaY Then skalaF = skalaY Else skalaF = skalaX
        Else
            skalaX = 1 : skalaY = 1
        End If
        ' If a resize under lupka comes before the layout was captured, the form docks, fades in
        ' and captures here instead, while the controls are still unscaled.
        If blokuj And lupka Then
            Me.MdiParent = frmAstrolog
            wyrazOpa = "startResize" : frmAstrolog.Opacity = 0 : frmAstrolog.Timer1.Start()
            horoskop = "formularz" : wczytajFormularzLocal()
        End If
        ' True when lupka differs from the state at the last rescale, for example lupka True with
        ' skalaFormy False.
        zmianaRozmiaru = If(lupka Xor skalaFormy, True, False)
        ' Under lupka, a scale of exactly 1 leaves nothing to move, so only the background is
        ' dropped and the rescale is skipped.
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Me.BackgroundImage = Nothing : Exit Sub
        End If
        ' A zero scale or an unchanged lupka state ends here, so repeated Resize events without a
        ' state change do no work.
        If skalaX = 0 Or skalaY = 0 Or (skalaFormy = lupka And zmianaRozmiaru = False) Then Exit Sub
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Me.BackgroundImage = Nothing
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru Then Panel1.BackgroundImage = Nothing : Panel2.BackgroundImage = Nothing : Me.BackgroundImage = Nothing
        ' Each value is recomputed from its captured design value: Left 100 at skalaX 1.5 becomes
        ' 150, and an 8.25 font at skalaY 1.5 becomes 12.375. Setting the panel sizes fires the
        ' Panel Resize handlers, which read the scale already stored above.
        If blokuj = False Then
            Dim tt As Short
            For tt = 0 To 5
                kontrola(tt).Left = kartaL(tt) * skalaX : kontrola(tt).Top = kartaT(tt) * skalaY
                kontrola(tt).Width = kartaW(tt) * skalaX : kontrola(tt).Height = kartaH(tt) * skalaY
                kontrola(tt).Font = New Font(kontrola(tt).Font.Name, kartaF(tt) * skalaY, kontrola(tt).Font.Style, kontrola(tt).Font.Unit)
            Next tt
        End If
        ' Backgrounds return only at scale 1 or when both axes grow, and never while wejscie marks
        ' the form as hidden.
        If wybraneTlo <> Color.FromArgb(64, 64, 64) And ((skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1)) And wejscie = False Then
            Panel1.BackgroundImage = My.Resources.niebo1 : Panel2.BackgroundImage = My.Resources.niebo1 : Me.BackgroundImage = My.Resources.niebo3
        End If
        ' The state is recorded only for those same scales, so shrinking below 1 leaves skalaFormy
        ' unchanged and the next Resize tries again.
        If (skalaX = 1 And skalaY = 1) Or (skalaX > 1 And skalaY > 1) Then zmianaRozmiaru = False : skalaFormy = lupka
    End Sub
    ''' <summary>
    ''' Scales Panel1's children from slots 6-11 whenever the form's Resize changes Panel1, using
    ''' the scale that handler has already stored.
    ''' </summary>
    Private Sub Panel1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel1.Resize
        Dim kontrola(0 To 5) As Control : kontrola(0) = lblWzorzec1 : kontrola(1) = txtPamiec1 : kontrola(2) = txtDane1 : kontrola(3) = txtMiasta1 : kontrola(4) = txtCzas1 : kontrola(5) = cmdOK1
        If blokuj = False Then
            Dim tt As Short
            For tt = 0 To 5
                kontrola(tt).Left = kartaL(tt + 6) * skalaX : kontrola(tt).Top = kartaT(tt + 6) * skalaY
                kontrola(tt).Width = kartaW(tt + 6) * skalaX : kontrola(tt).Height = kartaH(tt + 6) * skalaY
                kontrola(tt).Font = New Font(kontrola(tt).Font.Name, kartaF(tt + 6) * skalaY, kontrola(tt).Font.Style, kontrola(tt).Font.Unit)
            Next tt
        End If
    End Sub
    ''' <summary>
    ''' Same as Panel1_Resize, for Panel2 and slots 12-17.
    ''' </summary>
    Private Sub Panel2_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel2.Resize
        Dim kontrola(0 To 5) As Control : kontrola(0) = lblWzorzec2 : kontrola(1) = txtPamiec2 : kontrola(2) = txtDane2 : kontrola(3) = txtMiasta2 : kontrola(4) = txtCzas2 : kontrola(5) = cmdOK2
        If blokuj = False Then
            Dim tt As Short
            For tt = 0 To 5
                kontrola(tt).Left = kartaL(tt + 12) * skalaX : kontrola(tt).Top = kartaT(tt + 12) * skalaY
                kontrola(tt).Width = kartaW(tt + 12) * skalaX : kontrola(tt).Height = kartaH(tt + 12) * skalaY
                kontrola(tt).Font = New Font(kontrola(tt).Font.Name, kartaF(tt + 12) * skalaY, kontrola(tt).Font.Style, kontrola(tt).Font.Unit)
            Next tt
        End If
    End Sub
    ''' <summary>
    ''' Same as Panel1_Resize, for Panel3 and slots 18-23.
    ''' </summary>
    Private Sub Panel3_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel3.Resize
        Dim kontrola(0 To 5) As Control : kontrola(0) = lblWzorzec3 : kontrola(1) = txtPamiec3 : kontrola(2) = txtDane3 : kontrola(3) = txtMiasta3 : kontrola(4) = txtCzas3 : kontrola(5) = cmdOK3
        If blokuj = False Then
            Dim tt As Short
            For tt = 0 To 5
                kontrola(tt).Left = kartaL(tt + 18) * skalaX : kontrola(tt).Top = kartaT(tt + 18) * skalaY
                kontrola(tt).Width = kartaW(tt + 18) * skalaX : kontrola(tt).Height = kartaH(tt + 18) * skalaY
                kontrola(tt).Font = New Font(kontrola(tt).Font.Name, kartaF(tt + 18) * skalaY, kontrola(tt).Font.Style, kontrola(tt).Font.Unit)
            Next tt
        End If
    End Sub
    ''' <summary>
    ''' Same as Panel1_Resize, for Panel4 and slots 24-29.
    ''' </summary>
    Private Sub Panel4_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Panel4.Resize
        Dim kontrola(0 To 5) As Control : kontrola(0) = lblWzorzec4 : kontrola(1) = txtPamiec4 : kontrola(2) = txtDane4 : kontrola(3) = txtMiasta4 : kontrola(4) = txtCzas4 : kontrola(5) = cmdOK4
        If blokuj = False Then
            Dim tt As Short
            For tt = 0 To 5
                kontrola(tt).Left = kartaL(tt + 24) * skalaX : kontrola(tt).Top = kartaT(tt + 24) * skalaY
                kontrola(tt).Width = kartaW(tt + 24) * skalaX : kontrola(tt).Height = kartaH(tt + 24) * skalaY
                kontrola(tt).Font = New Font(kontrola(tt).Font.Name, kartaF(tt + 24) * skalaY, kontrola(tt).Font.Style, kontrola(tt).Font.Unit)
            Next tt
        End If
    End Sub
    ''' <summary>
    ''' Showing the form as the current one restores its background and clears wejscie. Hiding it
    ''' under lupka while another form is current drops the image and sets wejscie, which blocks
    ''' Resize from restoring backgrounds.
    ''' </summary>
    Private Sub frmFormularz_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.VisibleChanged
        If Me.Visible And forma = "Formularz" Then
            Me.BackgroundImage = My.Resources.niebo3 : wejscie = False
        ElseIf lupka And forma <> "Formularz" And Me.Visible = False Then
            Me.BackgroundImage = Nothing : wejscie = True
        End If
    End Sub
    ''' <summary>
    ''' Records lupka on leaving, so the next Resize treats lupka as unchanged unless it flips after
    ''' this point.
    ''' </summary>
    Private Sub frmFormularz_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
        skalaFormy = lupka
    End Sub
End Class
