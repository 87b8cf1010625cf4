' Lets the user pick one of seven horoscope background schemes (tlo 0–6) and toggle the
' element-colour, aspect-colour, terms and asma options. Each picture click or checkbox change
' writes the shared global, then calls wybierzHoroskop, wybierzAspekty or both to reload the two
' preview bitmaps from the ekran folder. OK and Cancel pack tlo, kolZyw and kolAsp into iDruk(4),
' call ZapiszUstawienia, close the form, hide frmAstrolog and call wczytajMenu(1). Resize keeps
' the form the size of its MDI parent; when lupka is on, it rescales 24 controls from a one-time
' snapshot of their design layout.
Option Strict Off
Option Explicit On
Public Class frmBarwy
    ''' <summary>
    ''' Holds the value of tlo when this form instance is created. The click handlers compare
    ''' against it to detect reselection, and Cancel restores it.
    ''' </summary>
    Dim tlo_old As Byte = tlo
    '-------------------------------- SKALA WIELKOSCI -------------------------------------------
    Dim blokuj As Boolean = True ' Pierwsze wykonanie w trybie okienkowym?
    Dim skalaFormy As Boolean     ' Aktualny sposob wyswietlania skalowalny/nieskalowalny
    Dim wejscie As Boolean = False ' Czy jest to 1-sze wejscie do procedury frmResize?

    ''' <summary>
    ''' Index x in each karta array belongs to obiekt(x), so the two obiekt arrays must list the
    ''' same 24 controls in the same order.
    ''' </summary>
    Dim kartaL(23) As Integer      ' Oryginalne wymiary i współrzedne obiektow formy
    Dim kartaW(23) As Integer
    Dim kartaT(23) As Integer
    Dim kartaH(23) As Integer
    ''' <summary>
    ''' Stores Font.Size, which Resize later multiplies and re-applies with the font's original
    ''' Unit.
    ''' </summary>
    Dim kartaF(23) As Single
    '------------------------------ KONIEC SKALI WIELKOSISCI -------------------------------------

    Private Sub wczytajBarwyLocal()
        ' Same order as the array in frmBarwy_Resize, because the two are paired by index.
        Dim obiekt() As Control = { _
          picMono, lbl1, picNiebieski, lbl2, PicPopiel, lbl3, _
          picCzerń, lbl4, picKolor, lbl5, picGranat, lbl6, _
          picSzary, lbl7, picWybór, lblWybór, picAspekty, chkŻywioły, _
          chkAspekty, chkTermy, chkAsma, cmdAnuluj, lblInfo, cmdOk}

        Dim x As Short
        ' Runs only once per form instance, because blokuj is cleared below. Later rescaling
        ' therefore always starts from the design layout and not from an already scaled one.
        If blokuj = True Then
            For x = 0 To 23
                kartaL(x) = obiekt(x).Left
                kartaT(x) = obiekt(x).Top
                kartaW(x) = obiekt(x).Width
                kartaH(x) = obiekt(x).Height
                kartaF(x) = obiekt(x).Font.Size
            Next
            blokuj = False
        End If
    End Sub

    ''' <summary>
    ''' Reloads picAspekty from tlo, kolAsp and asma; for tlo 5 it also uses kolZyw and ter. If tlo
    ''' is outside 0–6, no branch runs and the image stays unchanged.
    ''' </summary>
    Private Sub wybierzAspekty()
        ' Keeps a reference to the old image so it can be disposed after the replacement is shown.
        Dim staryObraz As Image = picAspekty.Image
        ' The monochrome scheme ignores kolAsp; only asma chooses between the two files.
        If tlo = 0 Then
            If asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\monoaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\monoasp.png")
            End If
        ElseIf tlo = 1 Then
            ' In the colour schemes kolAsp adds the p suffix and asma adds the m suffix, e.g. tlo
            ' 1 with both set loads whiteasppm.png and with neither loads whiteasp.png.
            If kolAsp And asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\whiteasppm.png")
            ElseIf kolAsp Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\whiteaspp.png")
            ElseIf asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\whiteaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\whiteasp.png")
            End If
        ElseIf tlo = 2 Then
            If kolAsp And asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blueasppm.png")
            ElseIf kolAsp Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blueaspp.png")
            ElseIf asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blueaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blueasp.png")
            End If
        ElseIf tlo = 3 Then
            If kolAsp And asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\navyasppm.png")
            ElseIf kolAsp Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\navyaspp.png")
            ElseIf asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\navyaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\navyasp.png")
            End If
        ElseIf tlo = 4 Then
            If kolAsp And asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\silverasppm.png")
            ElseIf kolAsp Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\silveraspp.png")
            ElseIf asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\silveraspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\silverasp.png")
            End If
        ElseIf tlo = 5 Then
            ' Scheme 5 has two file families: gray when element colours or terms are on, dimgray
            ' otherwise.
            If kolZyw Or ter Then
                If kolAsp And asma Then
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\grayasppm.png")
                ElseIf kolAsp Then
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\grayaspp.png")
                ElseIf asma Then
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\grayaspm.png")
                Else
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\grayasp.png")
                End If
            Else
                If kolAsp And asma Then
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\dimgrayasppm.png")
                ElseIf kolAsp Then
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\dimgrayaspp.png")
                ElseIf asma Then
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\dimgrayaspm.png")
                Else
                    picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\dimgrayasp.png")
                End If
            End If
        ElseIf tlo = 6 Then
            If kolAsp And asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blackasppm.png")
            ElseIf kolAsp Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blackaspp.png")
            ElseIf asma Then
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blackaspm.png")
            Else
                picAspekty.Image = New Bitmap(Application.StartupPath & "\ekran\blackasp.png")
            End If
        End If
        ' The identity check stops the current image from being disposed when no branch replaced
        ' it.
        If staryObraz IsNot Nothing AndAlso staryObraz IsNot picAspekty.Image Then staryObraz.Dispose()
    End Sub

    ''' <summary>
    ''' Reloads picWybór and recolours lblWybór from kolZyw, ter and tlo. It then refreshes the
    ''' aspect preview, so any call to this method updates both pictures.
    ''' </summary>
    Private Sub wybierzHoroskop()
        Dim staryWybór As Image = picWybór.Image
        '---------------
        If kolZyw Then    '                    Gdy widoczna kolorystyka żywiołów
            '---------------
            If tlo = 0 Then
                ' ter selects the file with the ter suffix in every scheme.
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\monoter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\mono.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Black
            ElseIf tlo = 1 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\whiteter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\white.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Navy
            ElseIf tlo = 2 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\blueter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\blue.png")
                End If
                lblWybór.BackColor = Color.LightSteelBlue
                lblWybór.ForeColor = Color.Navy
            ElseIf tlo = 3 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\navyter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\navy.png")
                End If
                lblWybór.BackColor = Color.Navy
                lblWybór.ForeColor = Color.Cyan
            ElseIf tlo = 4 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\silverter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\silver.png")
                End If
                lblWybór.BackColor = Color.Silver
                lblWybór.ForeColor = Color.Navy
            ElseIf tlo = 5 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\grayter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\gray.png")
                End If
                lblWybór.BackColor = Color.DimGray
                lblWybór.ForeColor = Color.Cyan
            ElseIf tlo = 6 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\blackter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\black.png")
                End If
                lblWybór.BackColor = Color.Black
                lblWybór.ForeColor = Color.Cyan
            End If

            '---------------
        Else '           Gdy niewidoczna kolorystyka żywiołów
            '---------------
            If tlo = 0 Then
                ' Without element colours, tlo 0 uses the same files as above. Schemes 1–6 switch
                ' to a separate set of files.
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\monoter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\mono.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Black
            ElseIf tlo = 1 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\bielter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\biel.png")
                End If
                lblWybór.BackColor = Color.White
                lblWybór.ForeColor = Color.Navy
            ElseIf tlo = 2 Then
                If ter Then
                    ' Here and in scheme 5 the label background also depends on ter, unlike the
                    ' other schemes.
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\blekitter.png")
                    lblWybór.BackColor = Color.LightSteelBlue
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\blekit.png")
                    lblWybór.BackColor = Color.FromArgb(192, 192, 255)
                End If
                lblWybór.ForeColor = Color.Navy
            ElseIf tlo = 3 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\granatter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\granat.png")
                End If
                lblWybór.BackColor = Color.Navy
                lblWybór.ForeColor = Color.Cyan
            ElseIf tlo = 4 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\popielter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\popiel.png")
                End If
                lblWybór.BackColor = Color.Silver
                lblWybór.ForeColor = Color.Navy
            ElseIf tlo = 5 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\szaryter.png")
                    lblWybór.BackColor = Color.DimGray
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\szary.png")
                    lblWybór.BackColor = Color.FromArgb(64, 64, 64)
                End If
                lblWybór.ForeColor = Color.Cyan
            ElseIf tlo = 6 Then
                If ter Then
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\czernter.png")
                Else
                    picWybór.Image = New Bitmap(Application.StartupPath & "\ekran\czern.png")
                End If
                lblWybór.BackColor = Color.Black
                lblWybór.ForeColor = Color.Cyan
            End If

        End If
        '---------------
        If staryWybór IsNot Nothing AndAlso staryWybór IsNot picWybór.Image Then staryWybór.Dispose()
        ' Keeps the aspect preview consistent with any change to tlo, kolZyw or ter made by the
        ' caller.
        wybierzAspekty()
        '----------------------
    End Sub

    ''' <summary>
    ''' All seven picture handlers follow this pattern: set tlo, warn if it equals the value at form
    ''' creation, otherwise put the 1-based scheme number on the OK button, then redraw.
    ''' </summary>
    Private Sub picMono_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMono.Click
        tlo = 0
        If tlo = tlo_old Then
            MsgBox("To tło jest aktualnie wybrane", 48, "Wybór tła horoskopów")
        Else
            ' Str adds a leading space for positive numbers, so tlo 0 gives "ZATWIERDŹ TŁO 1". The
            ' OK handler relies on the text differing from the bare caption.
            cmdOk.Text = "ZATWIERDŹ TŁO" & Str(tlo + 1)
        End If
        wybierzHoroskop()
    End Sub

    Private Sub picKolor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picKolor.Click
        tlo = 1
        If tlo = tlo_old Then
            MsgBox("To tło jest aktualnie wybrane", 48, "Wybór tła horoskopów")
        Else
            cmdOk.Text = "ZATWIERDŹ TŁO" & Str(tlo + 1)
        End If
        wybierzHoroskop()
    End Sub

    Private Sub picNiebieski_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picNiebieski.Click
        tlo = 2
        If tlo = tlo_old Then
            MsgBox("To tło jest aktualnie wybrane", 48, "Wybór tła horoskopów")
        Else
            cmdOk.Text = "ZATWIERDŹ TŁO" & Str(tlo + 1)
        End If
        wybierzHoroskop()
    End Sub

    Private Sub picGranat_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picGranat.Click
        tlo = 3
        If tlo = tlo_old Then
            MsgBox("To tło jest aktualnie wybrane", 48, "Wybór tła horoskopów")
        Else
            cmdOk.Text = "ZATWIERDŹ TŁO" & Str(tlo + 1)
        End If
        wybierzHoroskop()
    End Sub

    Private Sub PicPopiel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PicPopiel.Click
        tlo = 4
        If tlo = tlo_old Then
            MsgBox("To tło jest aktualnie wybrane", 48, "Wybór tła horoskopów")
        Else
            cmdOk.Text = "ZATWIERDŹ TŁO" & Str(tlo + 1)
        End If
        wybierzHoroskop()
    End Sub

    Private Sub picSzary_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSzary.Click
        tlo = 5
        If tlo = tlo_old Then
            MsgBox("To tło jest aktualnie wybrane", 48, "Wybór tła horoskopów")
        Else
            cmdOk.Text = "ZATWIERDŹ TŁO" & Str(tlo + 1)
        End If
        wybierzHoroskop()
    End Sub

    Private Sub picCzerń_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picCzerń.Click
        tlo = 6
        If tlo = tlo_old Then
            MsgBox("To tło jest aktualnie wybrane", 48, "Wybór tła horoskopów")
        Else
            cmdOk.Text = "ZATWIERDŹ TŁO" & Str(tlo + 1)
        End If
        wybierzHoroskop()
    End Sub

    Private Sub frmBarwy_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Pins the child to the parent's top-left corner. It also re-syncs two checkboxes from the
        ' globals, which fires their handlers only if a value actually changes.
        Top = 0 : Left = 0
        chkAspekty.Checked = kolAsp : chkŻywioły.Checked = kolZyw
    End Sub

    Private Sub frmBarwy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Attaches the form to frmAstrolog as MDI child. It sets the parent's Opacity to 0 and
        ' starts its Timer1 with wyrazOpa set to "start".
        MdiParent = frmAstrolog
        wyrazOpa = "start"
        frmAstrolog.Opacity = 0
        frmAstrolog.Timer1.Start()

        horoskop = "barwy"
        wybierzHoroskop()
        ' Assigning Checked fires CheckedChanged only when the value changes. That handler then
        ' writes the global back and redraws again.
        chkTermy.Checked = ter : chkAsma.Checked = asma

        ' Called explicitly because the checkbox assignments may not have triggered a redraw.
        wybierzAspekty()
    End Sub

    ''' <summary>
    ''' Redraws both previews, since the element setting affects both the horoscope and the scheme-5
    ''' aspect files.
    ''' </summary>
    Private Sub chkŻywioły_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkŻywioły.CheckedChanged
        kolZyw = chkŻywioły.Checked
        wybierzHoroskop()
    End Sub

    ''' <summary>
    ''' Only the aspect preview depends on kolAsp.
    ''' </summary>
    Private Sub chkASpekty_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAspekty.CheckedChanged
        kolAsp = chkAspekty.Checked
        wybierzAspekty()
    End Sub

    ''' <summary>
    ''' Rejects the click while the button still shows the bare caption, i.e. no tile other than the
    ''' current one has been clicked.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If cmdOk.Text = "ZATWIERDŹ TŁO" Then
            MsgBox("Nie dokonano żadnego wyboru tła", 48, "Wybór tła horoskopów")
        ElseIf tlo = 3 Or tlo = 5 Or tlo = 6 Then
            MsgBox("W wersji DEMO mozna wybrać tylko jasne tła 1, 2, 3 i 5", 48, "Wybór tła horoskopów")
        Else
            ' Unchecking fires the CheckedChanged handlers, so kolAsp and kolZyw are false before
            ' they are encoded below.
            If tlo = 0 Then
                chkAspekty.Checked = False
                chkŻywioły.Checked = False
            End If

            WczytajTlo()

            ' Packs the settings in decimal digits: hundreds hold tlo, tens hold kolZyw, units
            ' hold kolAsp. E.g. tlo 2 with elements on and aspects off gives 210.
            iDruk(4) = 100 * tlo
            If kolZyw Then iDruk(4) += 10
            If kolAsp Then iDruk(4) += 1
            ZapiszUstawienia()

            ' Closes this form before hiding the parent and calling wczytajMenu(1).
            Me.Close()
            frmAstrolog.Hide()
            wczytajMenu(1)
        End If
    End Sub

    Private Sub cmdAnuluj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAnuluj.Click
        ' Restores the background in effect when the form opened. kolZyw, kolAsp, ter and asma
        ' keep whatever the checkboxes last set, and those are what get saved.
        tlo = tlo_old

        iDruk(4) = 100 * tlo
        If kolZyw Then iDruk(4) += 10
        If kolAsp Then iDruk(4) += 1
        ZapiszUstawienia()

        Me.Close()
        frmAstrolog.Hide()
        wczytajMenu(1)
    End Sub

    Private Sub chkTermy_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTermy.CheckedChanged
        ter = chkTermy.Checked
        ' With Option Strict Off, True converts to -1, so -ter stores 1 when checked and 0 when
        ' unchecked.
        iDruk(25) = -ter
        wybierzHoroskop()
    End Sub

    Private Sub chkAsma_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkAsma.CheckedChanged
        asma = chkAsma.Checked
        ' Same conversion as for terms: a checked box stores 1 in iDruk(21).
        iDruk(21) = -asma
        wybierzAspekty()
    End Sub

    '-------------------------------- SKALA WIELKOSCI -------------------------------------------

    Private Sub frmBarwy_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

        ' Must match the order used in wczytajBarwyLocal, since karta index x is applied to
        ' obiekt(x).
        Dim obiekt() As Control = { _
          picMono, lbl1, picNiebieski, lbl2, PicPopiel, lbl3, _
          picCzerń, lbl4, picKolor, lbl5, picGranat, lbl6, _
          picSzary, lbl7, picWybór, lblWybór, picAspekty, chkŻywioły, _
          chkAspekty, chkTermy, chkAsma, cmdAnuluj, lblInfo, cmdOk}

        Dim x As Short ' Licznik elementow w tablicy elements[].
        ' Sets the shared forma global to "Barwy".
        forma = "Barwy"

        ' Width and height are the parent's minus 10 and 33.
        Width = frmAstrolog.Width - 10  ' Formatka dziecko "przykleica" sie do rodzica
        Height = frmAstrolog.Height - 33

        If lupka Then   ' Tryb dziataajacej skali
            ' Scale is measured against a 990×667 reference. E.g. a parent 1990 wide gives Width
            ' 1980 and skalaX 2; a parent 1367 high gives Height 1334 and skalaY 2.
            skalaX = Width / 990      ' Okreslamy wielkosc skali ksztaltu.
            skalaY = Height / 667
            If skalaX > skalaY Then
                ' skalaF takes the smaller of the two factors.
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else ' Tryb pracy nieskalowantej
            skalaX = 1 : skalaY = 1 ' Wymuszamy skali 1:1.
        End If

        ' Captures the design layout on the first resize with scaling on, before any control has
        ' been moved.
        If blokuj And lupka Then
            wczytajBarwyLocal()
        End If

        ' True when the scaling mode differs from the one last recorded in skalaFormy.
        zmianaRozmiaru = (lupka <> skalaFormy)
        ' With scaling just switched on and the size exactly at reference, the design layout is
        ' already correct.
        If skalaX = 1 And skalaY = 1 And lupka And zmianaRozmiaru Then
            Exit Sub        ' Pracujemy w normalnej skali i z tego powodu wychodzimy
        End If

        ' A zero factor would give zero-sized controls and fonts.
        If skalaX = 0 Or skalaY = 0 Then Exit Sub

        ' Since zmianaRozmiaru was just set from the same comparison, this exits whenever the
        ' recorded mode equals lupka. Rescaling therefore runs only while the two differ.
        If skalaFormy = lupka And zmianaRozmiaru = False Then
            Exit Sub   ' Poprzednia i obecna formatka ma ta sama skalê, wychodzimy
        End If

        ' Skipped until the snapshot exists, so controls are never scaled from empty karta arrays.
        If blokuj = False Then
            For x = 0 To 23   ' Przeliczamy ksztaltow tej formy.
                ' Each value is the stored design value times the factor. E.g. Left 100 at skalaX
                ' 2 becomes 200.
                obiekt(x).Left = kartaL(x) * skalaX
                obiekt(x).Top = kartaT(x) * skalaY
                obiekt(x).Width = kartaW(x) * skalaX
                obiekt(x).Height = kartaH(x) * skalaY
                ' Font size follows only the vertical factor. E.g. an 8.25 font at skalaY 2
                ' becomes 16.5.
                obiekt(x).Font = _
                 New Font(obiekt(x).Font.Name, _
                 kartaF(x) * skalaY, _
                 obiekt(x).Font.Style, _
                 obiekt(x).Font.Unit)
            Next
        End If

        ' Re-applies the parent-based size after the controls have been moved.
        Width = frmAstrolog.Width - 10      ' Na wszelki wypadek ustawiamy
        Height = frmAstrolog.Height - 33    ' raz jeszcze wielkosc formatki

        ' The mode is recorded only when both factors are 1 or both exceed 1. With any factor
        ' below 1, skalaFormy is left unchanged and later resizes keep recomputing the layout.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If
    End Sub

    Private Sub frmBarwy_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        ' Showing or hiding the form records the current mode. The next Resize then rescales only
        ' if lupka has changed since then.
        skalaFormy = lupka
    End Sub

    '-------------------------------- KONIEC SKALI WIELKOSCI -------------------------------------------

End Class
