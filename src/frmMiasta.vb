''' <summary>
''' Lets the user pick or type the place for a horoscope: a Polish place from the random-access file
''' Miasta.dat, a foreign one from Towns.dat, or a new place entered by hand, each with longitude,
''' latitude and time zone. Each combo's list is filled once, on load, on drop-down or on typing,
''' and the filled lists are recorded as bits in cityWczyt(2); the drop-down handlers use 4 for
''' cboMiasta, 1 for cboTown and 2 for cboTowns. Picking an entry reads and decodes that record,
''' fills the text boxes and sets the shared globals l1m, l2m, b1m, b2m, dg, sg, tetka and sc. OK
''' checks the coordinates, settles the zone and returns control to frmAstrolog and frm1; Exit goes
''' back to frmDane or frm1. Controls are rescaled from a layout snapshot taken once, in proportion
''' to frmAstrolog's size against a 990 by 667 base.
''' </summary>
Public Class frmMiasta
    ''' <summary>
    ''' Zone value sc as last settled by OK or by a pick from a list. Activated copies it back into
    ''' sc whenever txtMiasto is not empty.
    ''' </summary>
    Dim strefkazap As String
    ''' <summary>
    ''' Zone kind tetka as last settled here, copied back into tetka by Activated together with
    ''' strefkazap.
    ''' </summary>
    Dim tetkamiast As String
    ''' <summary>
    ''' Set to 1 when the user agrees to take a new place's coordinates from a listed place; wyzeruj
    ''' sets it back to 0.
    ''' </summary>
    Dim okinfo As Byte
    ''' <summary>
    ''' Makes the prompt in txtMiasto_Leave appear once per visit to txtMiasto; txtMiasto_Enter
    ''' clears it again.
    ''' </summary>
    Dim blokMsgBox As Boolean
    ''' <summary>
    ''' True until wczytajMiastaLocal has taken the layout snapshot. While it is True, the resize
    ''' handlers leave all controls where they are.
    ''' </summary>
    Dim blokuj As Boolean = True
    ''' <summary>
    ''' Value of lupka at the last completed rescale or deactivation; frmMiasta_Resize compares it
    ''' with lupka to see whether the zoom mode changed.
    ''' </summary>
    Dim skalaFormy As Boolean
    ''' <summary>
    ''' True while the form is hidden behind another form in zoom mode; it stops frmMiasta_Resize
    ''' from putting the background image back.
    ''' </summary>
    Dim wejscie As Boolean = False
    ''' <summary>
    ''' Base layout, one slot per control: 0 to 2 for panMiasta, cmdExit and cmdOK, and 3 to 28 for
    ''' the 26 controls inside the panel, in the order used by wczytajMiastaLocal and
    ''' panMiasta_Resize.
    ''' </summary>
    Dim kartaL(28), kartaW(28), kartaT(28), kartaH(28) As Integer
    Dim kartaF(28) As Single

    ''' <summary>
    ''' Makes the three combos agree with the list bits in cityWczyt(2). A combo whose bit is set
    ''' but whose text still begins with the " alfabet" heading loses its bit, so the list is read
    ''' again. Otherwise its xxxWczyt flag is set to 1. A combo whose bit is clear but which shows
    ''' something other than the heading is emptied and reset to the heading, and the place fields
    ''' are cleared.
    ''' </summary>
    Private Sub okreslStan()
        ojciec = "miasta"

        ' 0 means not loaded. The code below sets 1 for a filled list, and the list loaders run
        ' with 2, which tells the SelectedIndexChanged handlers to ignore the items being added.
        miastaWczyt = 0 : townWczyt = 0 : townsWczyt = 0

        ' The value stays between 0 and 7, so "> 3" tests the bit with value 4.
        If cityWczyt(2) > 3 Then
            ' Left(…, 8) compares the leading space and the first seven letters of the heading
            ' text set below.
            If Microsoft.VisualBasic.Left(Me.cboMiasta.Text, 8) = " alfabet" Then
                cityWczyt(2) = cityWczyt(2) - 4
            Else
                miastaWczyt = 1
            End If
        Else
            If Microsoft.VisualBasic.Left(Me.cboMiasta.Text, 8) <> " alfabet" Then
                Me.cboMiasta.Items.Clear()
                Me.cboMiasta.Text = " alfabetyczny spis miejscowości polskich"
                schowajMiasto()
            End If
        End If

        ' Bit 1 is set in exactly these four values.
        If cityWczyt(2) = 1 Or cityWczyt(2) = 3 Or cityWczyt(2) = 5 Or cityWczyt(2) = 7 Then
            If Microsoft.VisualBasic.Left(Me.cboTown.Text, 8) = " alfabet" Then
                cityWczyt(2) = cityWczyt(2) - 1
            Else
                townWczyt = 1
            End If
        Else
            If Microsoft.VisualBasic.Left(Me.cboTown.Text, 8) <> " alfabet" Then
                Me.cboTown.Items.Clear()
                Me.cboTown.Text = " alfabetyczny spis miast i państw zagranicznych"
                schowajMiasto()
            End If
        End If

        ' Bit 2 is set in exactly these four values.
        If cityWczyt(2) = 2 Or cityWczyt(2) = 3 Or cityWczyt(2) = 6 Or cityWczyt(2) = 7 Then
            If Microsoft.VisualBasic.Left(Me.cboTowns.Text, 8) = " alfabet" Then
                cityWczyt(2) = cityWczyt(2) - 2
            Else
                townsWczyt = 1
            End If
        Else
            If Microsoft.VisualBasic.Left(Me.cboTowns.Text, 8) <> " alfabet" Then
                Me.cboTowns.Items.Clear()
                Me.cboTowns.Text = " alfabetyczny spis państw i miast zagranicznych"
                schowajMiasto()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Empties the place and coordinate boxes and switches the form to the Polish or the foreign
    ''' mode, following optPolskie. Ends by making every box read-only through wyzeruj, so manual
    ''' entry must unlock the boxes afterwards, as cmdMiasto_Click does.
    ''' </summary>
    Sub schowajMiasto()
        Me.txtMiasto.Text = Nothing
        Me.txtDlugStopien.Text = Nothing
        Me.txtDlugMinuty.Text = Nothing
        Me.txtSzerStopien.Text = Nothing
        Me.txtSzerMinuty.Text = Nothing
        Me.txtStrefa.Text = Nothing

        ' In Polish mode the country and both hemisphere letters are fixed and skipped by Tab.
        ' cboMiasta_SelectedIndexChanged later reads dg and sg straight from these boxes.
        If Me.optPolskie.Checked = True Then
            Me.cboMiasta.Visible = True
            Me.cboTown.Visible = False
            Me.cboTowns.Visible = False
            Me.txtWE.Text = "E"
            Me.txtNS.Text = "N"
            Me.txtPanstwo.Text = "Polska"
            Me.txtWE.TabStop = False
            Me.txtNS.TabStop = False
            Me.txtPanstwo.TabStop = False
            Me.optPolskie.BackColor = wybraneMiasta
            ' The option that is not chosen gets the fixed OLE colour back.
            Me.optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
            ' mpol is "p" for Polish and "z" for foreign. The Leave range checks and cmdOK_Click
            ' read it.
            mpol = "p"
        Else
            Me.cboMiasta.Visible = False
            Me.cboTown.Visible = True
            Me.cboTowns.Visible = True
            Me.txtWE.Text = Nothing
            Me.txtNS.Text = Nothing
            Me.txtPanstwo.Text = Nothing
            Me.txtWE.TabStop = True
            Me.txtNS.TabStop = True
            Me.txtPanstwo.TabStop = True
            mpol = "z"
            Me.optZagraniczne.BackColor = wybraneMiasta
            Me.optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End If

        wyzeruj()
        Me.lstStrefy.Visible = False

    End Sub

    ''' <summary>
    ''' Takes the snapshot of Left, Top, Width, Height and font size of the three form-level
    ''' controls into slots 0 to 2, and of the 26 panel controls into slots 3 to 28. It runs only
    ''' while blokuj is True, then clears blokuj, so later calls leave the snapshot alone. The obj1
    ''' order must match panMiasta_Resize exactly, or the controls get each other's sizes.
    ''' </summary>
    Private Sub wczytajMiastaLocal()

        Dim obj(2), obj1(25) As Control
        Dim i1 As Short

        obj(0) = panMiasta
        obj(1) = cmdExit
        obj(2) = cmdOK

        obj1(0) = lblMiasto
        obj1(1) = txtMiasto
        obj1(2) = lblPanstwo
        obj1(3) = txtPanstwo
        obj1(4) = lblDlugGeogr
        obj1(5) = txtDlugStopien
        obj1(6) = lblSepDlugStopien
        obj1(7) = txtDlugMinuty
        obj1(8) = lblSepDlugMinuty
        obj1(9) = txtWE
        obj1(10) = lblSzerGeogr
        obj1(11) = txtSzerStopien
        obj1(12) = lblSepSzerStopien
        obj1(13) = txtSzerMinuty
        obj1(14) = lblSepSzerMinuty
        obj1(15) = txtNS
        obj1(16) = lblStrefa
        obj1(17) = lstStrefy
        obj1(18) = txtStrefa
        obj1(19) = txtCzasStrefowy
        obj1(20) = cboMiasta
        obj1(21) = cboTown
        obj1(22) = cboTowns
        obj1(23) = cmdKomputer
        obj1(24) = cmdMiasto
        obj1(25) = fraMiasto

        If blokuj = True Then
            For i1 = 0 To 2
                kartaL(i1) = obj(i1).Left
                kartaT(i1) = obj(i1).Top
                kartaW(i1) = obj(i1).Width
                kartaH(i1) = obj(i1).Height
                kartaF(i1) = obj(i1).Font.Size
            Next i1
            For i1 = 0 To 25
                kartaL(i1 + 3) = obj1(i1).Left
                kartaT(i1 + 3) = obj1(i1).Top
                kartaW(i1 + 3) = obj1(i1).Width
                kartaH(i1 + 3) = obj1(i1).Height
                kartaF(i1 + 3) = obj1(i1).Font.Size
            Next i1
            blokuj = False
        End If


    End Sub

    ''' <summary>
    ''' Locks every entry box and clears okinfo. Code that wants editable boxes, such as
    ''' cmdMiasto_Click, has to unlock them after calling this.
    ''' </summary>
    Private Sub wyzeruj()
        txtMiasto.ReadOnly = True
        txtPanstwo.ReadOnly = True
        txtDlugStopien.ReadOnly = True
        txtDlugMinuty.ReadOnly = True
        txtWE.ReadOnly = True
        txtSzerStopien.ReadOnly = True
        txtSzerMinuty.ReadOnly = True
        txtNS.ReadOnly = True
        txtStrefa.ReadOnly = True
        okinfo = 0
    End Sub

    ''' <summary>
    ''' Each time the form is activated it is docked at the top left and sized to frmAstrolog.
    ''' Without zoom (lupka False) the parent is forced to 1000 by 700, which gives 990 by 667 and a
    ''' scale of exactly 1.
    ''' </summary>
    Private Sub frmMiasta_Activated(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Activated
        Me.Top = 0
        Me.Left = 0
        forma = "Miasta"
        If lupka = False Then frmAstrolog.Width = 1000 : frmAstrolog.Height = 700
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        ' Example: a form of 1200 by 800 gives skalaX 1.212 and skalaY 1.199; the smaller value,
        ' 1.199, becomes skalaF.
        skalaX = Me.Width / 990
        skalaY = Me.Height / 667
        If skalaX > skalaY Then
            skalaF = skalaY
        Else
            skalaF = skalaX
        End If

        ' With a place on show, the zone settled earlier on this form is put back into the
        ' globals, since other forms may have changed tetka and sc in the meantime.
        If txtMiasto.Text = Nothing Then GoTo Lprz
        tetka = tetkamiast
        sc = strefkazap

Lprz:   If optPolskie.Checked = True Then
            mpol = "p"
        Else
            mpol = "z"
        End If
        ' okreslStan runs again because the lists or their headings may have changed while the
        ' form was inactive.
        okreslStan()
        wyzeruj()
        ' The zone boxes are hidden when lw is "k".
        txtStrefa.Visible = Not (lw = "k")
        txtCzasStrefowy.Visible = Not (lw = "k")
        If lstStrefy.Visible = True And lw = "k" Then lstStrefy.Visible = False
    End Sub

    ''' <summary>
    ''' Sets up the form: colours, a reset of the list bits, the data file opened on demand, and the
    ''' list for the current mode. It ends with the layout snapshot.
    ''' </summary>
    Public Sub frmMiasta_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

        MdiParent = frmAstrolog
        forma = "Miasta"

        skalaFormy = lupka

        ' Only the dark grey theme drops the background image. Every other theme gets a fixed dark
        ' blue back colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            Me.BackgroundImage = Nothing
        Else
            BackColor = Color.FromArgb(16, 16, 32)
        End If

        Me.lstStrefy.BackColor = wybraneMiasta
        Me.txtMiasto.BackColor = wybraneMiasta
        Me.txtPanstwo.BackColor = wybraneMiasta
        Me.txtDlugStopien.BackColor = wybraneMiasta
        Me.txtDlugMinuty.BackColor = wybraneMiasta
        Me.txtWE.BackColor = wybraneMiasta
        Me.txtSzerStopien.BackColor = wybraneMiasta
        Me.txtSzerMinuty.BackColor = wybraneMiasta
        Me.txtNS.BackColor = wybraneMiasta
        Me.lblSepDlugStopien.BackColor = wybraneMiasta
        Me.lblSepDlugMinuty.BackColor = wybraneMiasta
        Me.lblSepSzerStopien.BackColor = wybraneMiasta
        Me.lblSepSzerMinuty.BackColor = wybraneMiasta
        Me.txtStrefa.BackColor = wybraneMiasta
        Me.txtCzasStrefowy.BackColor = wybraneMiasta
        Me.cboMiasta.BackColor = wybraneMiasta
        Me.cboTown.BackColor = wybraneMiasta
        Me.cboTowns.BackColor = wybraneMiasta

        ' All list bits are cleared, so the okreslStan call below resets any combo that is not
        ' showing its heading, and the lists below are read again.
        cityWczyt(2) = 0

        okreslStan()
        schowajMiasto()

        If optPolskie.Checked = True Then
            ' A file number of 0 means the file is not open yet. Once opened it stays open and the
            ' number is kept in the shared global. Records are fixed-length, sized by the Miasta
            ' structure.
            If miastaNum = Nothing Then
                miastaNum = FreeFile()
                FileOpen(miastaNum, Application.StartupPath & "\Miasta.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Miasta))
            End If
            ' LastRecord is set to this file's record count before the list loader runs.
            LastRecord = LastMiasta
            ' After the reset above this test holds, so the Polish list is read here and bit 4 is
            ' set.
            If cityWczyt(2) < 4 Then
                miastaWczyt = 2
                WczytSpisMiast()
                cityWczyt(2) = cityWczyt(2) + 4
            Else
                Me.cboMiasta.Focus()
            End If
        Else

            ' Towns.dat serves both foreign combos; the record length comes from the Towns
            ' structure.
            If townsNum = Nothing Then
                townsNum = FreeFile()
                FileOpen(townsNum, Application.StartupPath & "\Towns.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, Len(Towns))
            End If
            LastRecord = LastTowns
            ' Trace from 0: this test holds, WczytSpisTowns runs and the value becomes 1. The next
            ' test holds for 1, so WczytSpisTown runs and the value becomes 3.
            If cityWczyt(2) = 0 Or cityWczyt(2) = 2 Or cityWczyt(2) = 4 Or cityWczyt(2) = 6 Then
                townsWczyt = 2
                WczytSpisTowns()
                cityWczyt(2) = cityWczyt(2) + 1
            End If
            If cityWczyt(2) < 2 Or (cityWczyt(2) > 3 And cityWczyt(2) < 6) Then
                townWczyt = 2
                WczytSpisTown()
                cityWczyt(2) = cityWczyt(2) + 2
            End If
            Me.cboTowns.Focus()
        End If

        If lw = "k" Then
            frmAstrolog.Text = "ASTROLOG 4.2 DEMO  Dane: HOROSKOP KONTAKTOWY"
        End If

        ' The snapshot is taken after the lists and colours are set. If a zoomed resize already
        ' took it, nothing happens here.
        wczytajMiastaLocal()

    End Sub

    ''' <summary>
    ''' Accepts the place. Every coordinate box must be filled, and a Polish place must lie within
    ''' 14 to 26 degrees of longitude and 49 to 55 degrees of latitude. The handler then builds
    ''' signed decimal coordinates and settles the time zone. It hands off to the calculation forms,
    ''' and the order matters: both forms are hidden before the horoscope-specific work, and frm1 is
    ''' shown before frmAstrolog.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click

        If txtDlugStopien.Text = "" Or txtDlugMinuty.Text = "" Or
            txtWE.Text = "" Or txtSzerStopien.Text = "" Or
            txtSzerMinuty.Text = "" Or txtNS.Text = "" Then
            MsgBox("Uzupełnij współrzędne geograficzne", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            ' Focus goes to the first empty box, in the order longitude, minutes, E/W, latitude,
            ' minutes, N/S.
            If txtDlugStopien.Text = Nothing Then txtDlugStopien.Focus() : Exit Sub
            If txtDlugMinuty.Text = Nothing Then txtDlugMinuty.Focus() : Exit Sub
            If txtWE.Text = Nothing Then txtWE.Focus() : Exit Sub
            If txtSzerStopien.Text = Nothing Then txtSzerStopien.Focus() : Exit Sub
            If txtSzerMinuty.Text = Nothing Then txtSzerMinuty.Focus() : Exit Sub
            If txtNS.Text = Nothing Then txtNS.Focus() : Exit Sub
            Exit Sub
        End If

        If (txtDlugStopien.Value > 26 Or txtDlugStopien.Value < 14) And optPolskie.Checked Then
            MsgBox("Wprowadzone współrzędne geograficzne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych miejscowości polskiej")
            txtDlugStopien.Text = Nothing
            txtDlugStopien.Focus()
            Exit Sub
        End If

        If (txtSzerStopien.Value > 55 Or txtSzerStopien.Value < 49) And optPolskie.Checked Then
            MsgBox("Wprowadzone współrzędne geograficzne są nieprawidłowe", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych miejscowości polskiej")
            txtSzerStopien.Text = Nothing
            txtSzerStopien.Focus()
            Exit Sub
        End If

        l1m = txtDlugStopien.Value
        l2m = txtDlugMinuty.Value
        ' Example: 21 degrees 30 minutes gives lm 21.5; with "W" it becomes -21.5. bm is built the
        ' same way and made negative for "S".
        lm = l1m + (l2m / 60)
        dg = txtWE.Text
        If dg = "W" Then lm = -lm
        b1m = txtSzerStopien.Value
        b2m = txtSzerMinuty.Value
        bm = b1m + (b2m / 60)
        sg = txtNS.Text
        If sg = "S" Then bm = -bm
        mt = Trim(txtMiasto.Text)
        ptw = Trim(txtPanstwo.Text)
        ' The zone is settled only when lw is "z". A numeric tetka greater than 0 goes to
        ' TabeleStref, and "s" keeps the zone already picked from lstStrefy. "m" stands for local
        ' time, "n" gives zone "0", and "t" takes sct15. Any other tetka falls back to the nearest
        ' zone meridian.
        If lw = "z" Then
            If Val(tetka) > 0 Then
                TabeleStref()
                GoTo Lprz
            End If
            If tetka = "s" Then GoTo Lprz
            If tetka = "m" Then
                sc = "m"
            Else
                If tetka = "n" Then
                    sc = "0"
                Else
                    If tetka = "t" Then
                        sc = sct15
                    Else
                        MsgBox("Strefa czasowa jest nieokreślona." & Chr(13) & Chr(10) & "Przyjęto strefę najbliższego południka strefowego", MsgBoxStyle.Information, "Określanie strefy czasowej")
                        ' Int rounds down, so 75 degrees W gives -5 + 0.5 = -4.5 and zone -5, and
                        ' 21 degrees E gives 1.4 + 0.5 = 1.9 and zone 1.
                        sc = Int(If(txtWE.Text = "W", -1, 1) * (txtDlugStopien.Value + (txtDlugMinuty.Value / 60)) / 15 + 0.5).ToString
                        tetka = "t"
                    End If
                End If
            End If
' The settled zone is stored on the form, so Activated can restore it if the user comes back to
' this form.
Lprz:       tetkamiast = tetka
            strefkazap = sc
        End If

        wspolrzgeogr()
        gFlag = 2
        Me.Hide()
        frmAstrolog.Hide()

        ' For "zacma" the zone is forced to "0" before SprawdzStrefe(2). For the two clock kinds,
        ' Polish places also get their zone from TabeleStref before zegzap.
        If horoskop = "zacma" Then
            zacmik = True
            typ = 1
            sc = "0"
            zmiana = "u"
            SprawdzStrefe(2)
        Else
            If horoskop = "tranzegar" Or horoskop = "zegar" Then
                zmiana = "n"
                If mpol = "p" Then TabeleStref()
                zegzap()
            End If
        End If

        wloz = True
        frm1.Show()
        wpiszTytuł()
        frmAstrolog.Show()

    End Sub

    ''' <summary>
    ''' Leaves the form without accepting a place. gFlag becomes 0 where OK sets 2. Control goes to
    ''' frm1 when horoskop is "zegar" and to frmDane otherwise.
    ''' </summary>
    Private Sub cmdExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdExit.Click
        If Microsoft.VisualBasic.Left(horoskop, 9) = "krysztaly" Then odkryj = ""
        gFlag = 0
        Me.Hide()
        frmAstrolog.Hide()
        If horoskop = "zegar" Then
            wloz = True
            frm1.Show()
        Else
            frmDane.Show()
        End If
        wpiszPodtytuł()
        frmAstrolog.Show()
    End Sub

    ''' <summary>
    ''' Fills the boxes from the shared globals instead of a list. The option button is set first,
    ''' because a change of option raises CheckedChanged and schowajMiasto empties the boxes.
    ''' CheckedChanged fires only when the state really changes. Setting txtStrefa.Text raises
    ''' TextChanged, which sets sc and the zone description.
    ''' </summary>
    Private Sub cmdKomputer_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdKomputer.Click
        odkryj = odkryj
        tetkamiast = tetka
        If mpol = "p" Then
            optPolskie.Checked = True
            tetkamiast = tetka
        Else
            optZagraniczne.Checked = True
        End If
        zegczas()
        txtMiasto.Text = mt
        txtPanstwo.Text = ptw
        txtDlugStopien.Text = Trim(l1m.ToString)
        txtDlugMinuty.Text = Trim(l2m.ToString)
        txtWE.Text = dg
        txtSzerStopien.Text = Trim(b1m.ToString)
        txtSzerMinuty.Text = Trim(b2m.ToString)
        txtNS.Text = sg
        txtStrefa.Text = sc

        If dg = "W" Then lm = -lm
        zmiana = "n"
        wyzeruj()

    End Sub

    ''' <summary>
    ''' Reads the cboTowns list the first time only, when bit 2 is clear. townsWczyt is 2 during the
    ''' read, so the items being added do not look like user picks, and 1 afterwards.
    ''' </summary>
    Private Sub cboTowns_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTowns.DropDown
        spis2 = "towns"
        lstStrefy.Visible = False
        If cityWczyt(2) < 2 Or (cityWczyt(2) > 3 And cityWczyt(2) < 6) Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            townsWczyt = 2
            WczytSpisTowns()
            townsWczyt = 1
            cityWczyt(2) = cityWczyt(2) + 2
            Me.Cursor = System.Windows.Forms.Cursors.Default
            cboTowns.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any key first makes sure the list is loaded. Enter is swallowed and treated as a pick of the
    ''' current text; other keys go through to the combo.
    ''' </summary>
    Private Sub cboTowns_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTowns.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        cboTowns_DropDown(cboTowns, New System.EventArgs())
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboTowns_SelectedIndexChanged(cboTowns, New System.EventArgs())
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the picked foreign place from Towns.dat by the record number at the end of the item
    ''' text, decodes it and fills the boxes and the coordinate globals. The zone is then settled
    ''' from the record's zone fields, unless lw is "k".
    ''' </summary>
    Private Sub cboTowns_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTowns.SelectedIndexChanged

        If townsWczyt = 2 Then Exit Sub

        ' Item text must end with "[", a record number of at most four digits and one closing
        ' character. The last six characters are taken, the closing one dropped, and leading
        ' characters stripped up to "[". Example: "Kraków [57]" gives "w [57", then "[57", then
        ' record 57. With no "[" in that window the loop shortens num to empty, and no record
        ' is read.
        num = Mid(Microsoft.VisualBasic.Right(cboTowns.Text, 6), 1, 5)

        Do While num <> "" And Microsoft.VisualBasic.Left(num, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        If num = "" Then Exit Sub

        ' The digits after "[" are converted implicitly to the record number. bkod gets that
        ' number minus one before odkodujTown runs, so it must be set first.
        CurrentRecord = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        FileGet(townsNum, objT, CurrentRecord)
        Towns = objT
        bkod = CurrentRecord - 1
        odkodujTown()
        txtMiasto.Text = Trim(Towns.miasto)
        txtPanstwo.Text = Trim(Towns.panstwo)
        txtDlugStopien.Text = Trim(Towns.stopnieDlug)
        txtDlugMinuty.Text = Trim(Towns.minutyDlug)
        txtWE.Text = Trim(Towns.dlugGeog)
        txtSzerStopien.Text = Trim(Towns.stopnieSzer)
        txtSzerMinuty.Text = Trim(Towns.minutySzer)
        txtNS.Text = Trim(Towns.szerGeog)
        l1m = txtDlugStopien.Value
        l2m = txtDlugMinuty.Value
        b1m = txtSzerStopien.Value
        b2m = txtSzerMinuty.Value
        dg = txtWE.Text
        sg = txtNS.Text
        zmiana = "n"

        If lw <> "k" Then

            ' A strefa1 of "t" means strefa2 holds a zone kind for TabeleStref, which derives sc.
            If Trim(Towns.strefa1) = "t" Then
                tetka = Trim(Towns.strefa2)
                TabeleStref()
                txtStrefa.Text = sc
            Else

                ' Trim(...) <> Nothing is a test for a non-empty string, because VB compares
                ' Nothing as the empty string.
                If Trim(Towns.strefa1) <> Nothing Then

                    tetka = "s"

                    ' Two or more zones: the non-empty ones, up to five, go into lstStrefy, which
                    ' is made taller when there is a third. Setting SelectedIndex to 0 raises
                    ' lstStrefy_SelectedIndexChanged, so the first zone is taken until the user
                    ' picks another.
                    If Trim(Towns.strefa2) <> Nothing Then
                        txtStrefa.Text = ""
                        lstStrefy.Items.Clear()
                        lstStrefy.Visible = True
                        If Trim(Towns.strefa1) <> Nothing Then lstStrefy.Items.Add(Towns.strefa1)
                        If Trim(Towns.strefa2) <> Nothing Then lstStrefy.Items.Add(Towns.strefa2) Else txtStrefa.Text = Trim(Towns.strefa1) : lstStrefy.Visible = False
                        If Trim(Towns.strefa3) <> Nothing Then lstStrefy.Items.Add(Towns.strefa3) : lstStrefy.Height = 61 Else lstStrefy.Height = 42
                        If Trim(Towns.strefa4) <> Nothing Then lstStrefy.Items.Add(Towns.strefa4)
                        If Trim(Towns.strefa5) <> Nothing Then lstStrefy.Items.Add(Towns.strefa5)
                        MsgBox("Wybierz właściwą strefę czasową z " & lstStrefy.Items.Count.ToString & " możliwych stref", MsgBoxStyle.Exclamation, "Wybór strefy czasowej")
                        lstStrefy.SelectedIndex = 0
                    Else
                        sc = Trim(Towns.strefa2)
                        txtStrefa.Text = sc
                    End If

                Else

                    MsgBox("Strefa czasowa jest nieokreślona." & Chr(13) & Chr(10) & "Przyjęto strefę najbliższego południka strefowego", MsgBoxStyle.Information, "Określanie strefy czasowej")
                    ' Nearest zone meridian at 15 degrees per hour, rounded half up. Example:
                    ' 21°00' gives 21/15 + 0.5 = 1.9, zone 1; 23°30' gives 1.567 + 0.5 = 2.07,
                    ' zone 2. A W longitude is taken as negative.
                    sc = Int(If(txtWE.Text = "W", -1, 1) * (txtDlugStopien.Value + (txtDlugMinuty.Value / 60)) / 15 + 0.5).ToString
                    tetka = "t"
                    strefkazap = sc
                    txtStrefa.Text = sc

                End If

            End If

        End If

        wyzeruj()

    End Sub

    ''' <summary>
    ''' Reads the cboTown list the first time only, when bit 1 is clear, with townWczyt at 2 during
    ''' the read. Unlike cboTowns_DropDown, townWczyt is not set to 1 afterwards here.
    ''' </summary>
    Private Sub cboTown_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTown.DropDown
        spis2 = "town"
        lstStrefy.Visible = False
        If cityWczyt(2) = 0 Or cityWczyt(2) = 2 Or cityWczyt(2) = 4 Or cityWczyt(2) = 6 Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            townWczyt = 2
            WczytSpisTown()
            cityWczyt(2) = cityWczyt(2) + 1
            Me.Cursor = System.Windows.Forms.Cursors.Default
            cboTown.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Same key handling as cboTowns_KeyPress, for cboTown.
    ''' </summary>
    Private Sub cboTown_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboTown.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        cboTown_DropDown(cboTown, New System.EventArgs())
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboTown_SelectedIndexChanged(cboTown, New System.EventArgs())
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same parsing and zone logic as cboTowns_SelectedIndexChanged. The record also comes from
    ''' Towns.dat through townsNum; only the source combo differs.
    ''' </summary>
    Private Sub cboTown_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboTown.SelectedIndexChanged

        If townWczyt = 2 Then Exit Sub

        ' See the parsing note in cboTowns_SelectedIndexChanged: the last six characters, without
        ' the closing one, are stripped to "[" and the number.
        num = Mid(Microsoft.VisualBasic.Right(cboTown.Text, 6), 1, 5)

        Do While num <> "" And Microsoft.VisualBasic.Left(num, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        If num = "" Then Exit Sub

        CurrentRecord = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        FileGet(townsNum, objT, CurrentRecord)
        Towns = objT
        bkod = CurrentRecord - 1
        odkodujTown()
        txtMiasto.Text = Trim(Towns.miasto)
        txtPanstwo.Text = Trim(Towns.panstwo)
        txtDlugStopien.Text = Trim(Towns.stopnieDlug)
        txtDlugMinuty.Text = Trim(Towns.minutyDlug)
        txtWE.Text = Trim(Towns.dlugGeog)
        txtSzerStopien.Text = Trim(Towns.stopnieSzer)
        txtSzerMinuty.Text = Trim(Towns.minutySzer)
        txtNS.Text = Trim(Towns.szerGeog)
        l1m = txtDlugStopien.Value
        l2m = txtDlugMinuty.Value
        b1m = txtSzerStopien.Value
        b2m = txtSzerMinuty.Value
        dg = txtWE.Text
        sg = txtNS.Text
        zmiana = "n"

        If lw <> "k" Then

            If Trim(Towns.strefa1) = "t" Then
                tetka = Trim(Towns.strefa2)
                TabeleStref()
                txtStrefa.Text = sc
            Else

                If Trim(Towns.strefa1) <> Nothing Then

                    tetka = "s"

                    ' Several zones: the list is shown and its first entry selected, which sets
                    ' txtStrefa, tetka and sc through lstStrefy_SelectedIndexChanged.
                    If Trim(Towns.strefa2) <> Nothing Then
                        txtStrefa.Text = ""
                        lstStrefy.Items.Clear()
                        lstStrefy.Visible = True
                        If Trim(Towns.strefa1) <> Nothing Then lstStrefy.Items.Add(Towns.strefa1)
                        If Trim(Towns.strefa2) <> Nothing Then lstStrefy.Items.Add(Towns.strefa2) Else txtStrefa.Text = Trim(Towns.strefa1) : lstStrefy.Visible = False
                        If Trim(Towns.strefa3) <> Nothing Then lstStrefy.Items.Add(Towns.strefa3) : lstStrefy.Height = 61 Else lstStrefy.Height = 42
                        If Trim(Towns.strefa4) <> Nothing Then lstStrefy.Items.Add(Towns.strefa4)
                        If Trim(Towns.strefa5) <> Nothing Then lstStrefy.Items.Add(Towns.strefa5)
                        MsgBox("Wybierz właściwą strefę czasową z " & lstStrefy.Items.Count.ToString & " możliwych stref", MsgBoxStyle.Exclamation, "Wybór strefy czasowej")
                        lstStrefy.SelectedIndex = 0
                    Else
                        sc = Trim(Towns.strefa2)
                        txtStrefa.Text = sc
                    End If

                Else

                    MsgBox("Strefa czasowa jest nieokreślona." & Chr(13) & Chr(10) & "Przyjęto strefę najbliższego południka strefowego", MsgBoxStyle.Information, "Określanie strefy czasowej")
                    ' Nearest zone meridian, worked as in cboTowns_SelectedIndexChanged: 23
                    ' degrees 30 minutes E gives 2.07 and zone 2.
                    sc = Int(If(txtWE.Text = "W", -1, 1) * (txtDlugStopien.Value + (txtDlugMinuty.Value / 60)) / 15 + 0.5).ToString
                    tetka = "t"
                    strefkazap = sc
                    txtStrefa.Text = sc

                End If

            End If

        End If

        wyzeruj()

    End Sub

    ''' <summary>
    ''' Reads the Polish list once, when bit 4 is clear. If the list is loaded, the GoTo jumps
    ''' straight to the end.
    ''' </summary>
    Private Sub cboMiasta_DropDown(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMiasta.DropDown
        spis2 = "miasta"
        lstStrefy.Visible = False
        If cityWczyt(2) > 3 Then GoTo Lprz
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        miastaWczyt = 2
        WczytSpisMiast()
        miastaWczyt = 1
        cityWczyt(2) = cityWczyt(2) + 4
        Me.Cursor = System.Windows.Forms.Cursors.Default
        cboMiasta.Focus()
Lprz:
    End Sub

    ''' <summary>
    ''' Same key handling as the other combos: the list is loaded on the first key, and Enter acts
    ''' as a pick.
    ''' </summary>
    Private Sub cboMiasta_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles cboMiasta.KeyPress
        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)
        cboMiasta_DropDown(cboMiasta, New System.EventArgs())
        If KeyAscii = 13 Then
            KeyAscii = 0
            cboMiasta_SelectedIndexChanged(cboMiasta, New System.EventArgs())
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reads the picked Polish place from Miasta.dat and decodes it. Hemisphere letters come from
    ''' txtWE and txtNS, which Polish mode fixes at "E" and "N". The record's zone kind goes to both
    ''' tetkamiast and tetka; TabeleStref turns it into sc, which is kept in strefkazap and shown.
    ''' </summary>
    Private Sub cboMiasta_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cboMiasta.SelectedIndexChanged

        If miastaWczyt = 2 Then Exit Sub

        ' Same record-number parsing as in cboTowns_SelectedIndexChanged.
        num = Mid(Microsoft.VisualBasic.Right(cboMiasta.Text, 6), 1, 5)

        Do While num <> "" And Microsoft.VisualBasic.Left(num, 1) <> "["
            num = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        Loop
        If num = "" Then Exit Sub

        CurrentRecord = Microsoft.VisualBasic.Right(num, Len(num) - 1)
        FileGet(miastaNum, objM, CurrentRecord)
        Miasta = objM
        bkod = CurrentRecord - 1 : odkodujMiasto()
        txtMiasto.Text = Trim(Miasta.miasto)
        txtPanstwo.Text = "Polska"
        txtDlugStopien.Text = Trim(Miasta.stopnieDlug)
        txtDlugMinuty.Text = Trim(Miasta.minutyDlug)
        txtSzerStopien.Text = Trim(Miasta.stopnieSzer)
        txtSzerMinuty.Text = Trim(Miasta.minutySzer)
        l1m = txtDlugStopien.Value
        l2m = txtDlugMinuty.Value
        b1m = txtSzerStopien.Value
        b2m = txtSzerMinuty.Value
        dg = txtWE.Text
        sg = txtNS.Text
        tetkamiast = Trim(Miasta.strefa)
        tetka = tetkamiast
        zmiana = "n"
        TabeleStref()
        strefkazap = sc
        txtStrefa.Text = sc
        wyzeruj()
    End Sub


    ''' <summary>
    ''' Starts manual entry of a new place. schowajMiasto clears and locks the boxes, so the
    ''' unlocking has to come after it.
    ''' </summary>
    Private Sub cmdMiasto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMiasto.Click
        schowajMiasto()
        txtMiasto.ReadOnly = False
        txtPanstwo.ReadOnly = False
        txtDlugStopien.ReadOnly = False
        txtDlugMinuty.ReadOnly = False
        txtWE.ReadOnly = False
        txtSzerStopien.ReadOnly = False
        txtSzerMinuty.ReadOnly = False
        txtNS.ReadOnly = False
        txtStrefa.ReadOnly = False
        txtMiasto.Focus()
    End Sub

    ''' <summary>
    ''' Switching options raises this handler and optZagraniczne_CheckedChanged, one for the
    ''' unchecked button and one for the checked one, so the fields are cleared twice. cboMiasta
    ''' gets focus only when its list (bit 4) is loaded.
    ''' </summary>
    Private Sub optPolskie_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optPolskie.CheckedChanged
        schowajMiasto()
        If optPolskie.Checked = True Then
            optPolskie.BackColor = wybraneMiasta
            optZagraniczne.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End If
        If cityWczyt(2) > 3 And cboMiasta.Visible = True Then
            cboMiasta.Focus()
        Else
            txtMiasto.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Focus goes to cboTown unless the list value is 2 or 6. It goes to cboTowns if the value is
    ''' not 0 or 4. If the chosen combo is disabled, focus goes to txtMiasto instead.
    ''' </summary>
    Private Sub optZagraniczne_CheckedChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles optZagraniczne.CheckedChanged
        schowajMiasto()
        If optZagraniczne.Checked = True Then
            optZagraniczne.BackColor = wybraneMiasta
            optPolskie.BackColor = System.Drawing.ColorTranslator.FromOle(&H8000000F)
        End If
        If cityWczyt(2) <> 2 And cityWczyt(2) <> 6 And cboTown.Enabled = True Then
            cboTown.Focus()
        Else
            If cityWczyt(2) <> 0 And cityWczyt(2) <> 4 And cboTowns.Enabled = True Then
                cboTowns.Focus()
            Else
                txtMiasto.Focus()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Digit-only filter used by all four degree and minute boxes: 48 to 57 are the digits '0' to
    ''' '9', 8 is Backspace and 13 is Enter. Other keys are swallowed by setting KeyChar to Chr(0)
    ''' and Handled. A read-only box returns before the filter.
    ''' </summary>
    Private Sub txtDlugMinuty_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugMinuty.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If txtDlugMinuty.ReadOnly = True Then Exit Sub
        If KeyAscii <> 8 And KeyAscii <> 13 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit filter as txtDlugMinuty_KeyPress, for the longitude degrees.
    ''' </summary>
    Private Sub txtDlugStopien_KeyPress1(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtDlugStopien.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If txtDlugStopien.ReadOnly = True Then Exit Sub
        If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            MsgBox("Wprowadzono znak, nie będący cyfrą.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            KeyAscii = 0
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit filter, with an extra beep before the message.
    ''' </summary>
    Private Sub txtSzerStopien_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerStopien.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If txtSzerStopien.ReadOnly = True Then Exit Sub
        If KeyAscii <> 13 And KeyAscii <> 8 And (KeyAscii < 48 Or KeyAscii > 57) Then
            Beep()
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same digit filter, for the latitude minutes.
    ''' </summary>
    Private Sub txtSzerMinuty_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtSzerMinuty.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If txtSzerMinuty.ReadOnly = True Then Exit Sub
        If KeyAscii <> 8 And KeyAscii <> 13 And (KeyAscii < 48 Or KeyAscii > 57) Then
            KeyAscii = 0
            MsgBox("Wprowadzono znak, nie będący cyfrą", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts N or S in either case. The letter replaces the whole box and sets sg directly, and
    ''' the key itself is swallowed. Enter just moves on. Focus moves to the zone box when it is
    ''' editable and to OK otherwise. Backspace passes through; any other key beeps and is dropped.
    ''' </summary>
    Private Sub txtNS_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtNS.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If txtNS.ReadOnly = True Then Exit Sub
        If UCase(Chr(KeyAscii)) = "N" Or
            UCase(Chr(KeyAscii)) = "S" Or KeyAscii = 13 Then
            If KeyAscii <> 13 Then txtNS.Text = UCase(Chr(KeyAscii)) : sg = txtNS.Text
            KeyAscii = 0
            nom = True
            If txtStrefa.ReadOnly = True Then
                cmdOK.Focus()
            Else
                txtStrefa.Focus()
            End If
        ElseIf KeyAscii <> 8 Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same as txtNS_KeyPress for W or E, which also sets dg. Focus always moves on to the latitude
    ''' degrees.
    ''' </summary>
    Private Sub txtWE_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtWE.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If txtWE.ReadOnly = True Then Exit Sub
        If UCase(Chr(KeyAscii)) = "W" Or UCase(Chr(KeyAscii)) = "E" Or KeyAscii = 13 Then
            If KeyAscii <> 13 Then txtWE.Text = UCase(Chr(KeyAscii)) : dg = txtWE.Text
            nom = True
            KeyAscii = 0
            txtSzerStopien.Focus()
        ElseIf KeyAscii <> 8 Then
            KeyAscii = 0
            Beep()
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reopens the one-time prompt of txtMiasto_Leave for this visit.
    ''' </summary>
    Private Sub txtMiasto_Enter(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMiasto.Enter
        blokMsgBox = False
    End Sub

    ''' <summary>
    ''' The length test runs before the new character is added, so once the box holds 24 characters
    ''' a further key is refused and focus moves to the country box. Enter moves on without the
    ''' message. In a read-only box the user is sent to the new-place button.
    ''' </summary>
    Private Sub txtMiasto_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtMiasto.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If KeyAscii = 13 Or (Len(txtMiasto.Text) = 24 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then MsgBox("Nazwa miejscowości może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanej miejscowości")
            nom = True
            KeyAscii = 0
            txtPanstwo.Focus()
        Else
            If txtMiasto.ReadOnly = True Then
                MsgBox("Aby wprowadzić nową miejscowość naciśnij przycisk ""Nowa miejscowość""", MsgBoxStyle.Exclamation, "Wprowadzanie nowej miejscowości")
                cmdMiasto.Focus()
            End If
        End If

        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs once per visit, only for a non-empty name with all four coordinate boxes empty. It
    ''' offers to take coordinates and zone from the nearest listed place: Yes sets okinfo and
    ''' focuses the list; No moves on to manual entry.
    ''' </summary>
    Private Sub txtMiasto_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtMiasto.Leave
        If blokMsgBox = True Or txtMiasto.Text = "" Then Exit Sub


        If txtDlugStopien.Text = "" And
            txtDlugMinuty.Text = "" And
            txtSzerStopien.Text = "" And
            txtSzerMinuty.Text = "" Then


            blokMsgBox = True
            mt = Trim(txtMiasto.Text)
            Dim Response As MsgBoxResult
            If optPolskie.Checked Then
                Response = MsgBox("Czy chcesz wprowadzić przybliżone współrzędne i strefę najbliższej miejscowości ze spisu ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wprowadzanie współrzędnych geogr. i stref czasowych nowej miejscowości")
                If Response = MsgBoxResult.Yes Then okinfo = 1 : cboMiasta.Focus() Else txtDlugStopien.Focus()
            Else
                Response = MsgBox("Czy chcesz wprowadzić państwo, przybliżone współrzędne najbliższej miejscowości i strefę ze spisu ?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, "Wprowadzanie państwa, współrzędnych geogr. i stref czasowych nowej miejscowości")
                If Response = MsgBoxResult.Yes Then okinfo = 1 : cboTowns.Focus() Else txtPanstwo.Focus()
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same 24-character limit and Enter handling as txtMiasto; focus moves on to the longitude
    ''' degrees.
    ''' </summary>
    Private Sub txtPanstwo_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtPanstwo.KeyPress


        Dim KeyAscii As Integer = Asc(eventArgs.KeyChar)

        If KeyAscii = 13 Or (Len(txtPanstwo.Text) = 24 And KeyAscii <> 8) Then
            If KeyAscii <> 13 Then MsgBox("Nazwa państwa może składać się conajwyżej z 24 liter.", MsgBoxStyle.Exclamation, "Długość wprowadzanego państwa")
            nom = True
            KeyAscii = 0
            txtDlugStopien.Focus()
        End If
        eventArgs.KeyChar = Microsoft.VisualBasic.Chr(KeyAscii)
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' ptw is read by cmdOK_Click and cmdKomputer_Click.
    ''' </summary>
    Private Sub txtPanstwo_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPanstwo.Leave
        ptw = Trim(txtPanstwo.Text)
    End Sub

    ''' <summary>
    ''' On a click in a filled read-only box, the value stored in b2m is written back into the box.
    ''' The three MouseDown handlers below do the same with b1m, l1m and l2m.
    ''' </summary>
    Private Sub txtSzerMinuty_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSzerMinuty.MouseDown

        If txtSzerMinuty.ReadOnly = True And txtSzerMinuty.Text <> Nothing Then txtSzerMinuty.Value = b2m

    End Sub

    ''' <summary>
    ''' Check made when the user leaves the box: a Polish latitude must lie within 48 to 55 degrees,
    ''' or the box is cleared and keeps focus. An empty box passes.
    ''' </summary>
    Private Sub txtSzerStopien_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtSzerStopien.Leave

        If mpol = "p" And (txtSzerStopien.Value < 48 Or txtSzerStopien.Value > 55) And txtSzerStopien.Text <> Nothing Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtSzerStopien.Text = Nothing
            txtSzerStopien.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtSzerStopien_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtSzerStopien.MouseDown
        If txtSzerStopien.ReadOnly = True And txtSzerStopien.Text <> Nothing Then txtSzerStopien.Value = b1m
    End Sub

    ''' <summary>
    ''' Check made when the user leaves the box: a Polish longitude must lie within 14 to 27
    ''' degrees, or the box is cleared and keeps focus.
    ''' </summary>
    Private Sub txtDlugStopien_Leave(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtDlugStopien.Leave

        If mpol = "p" And (txtDlugStopien.Value < 14 Or txtDlugStopien.Value > 27) And txtDlugStopien.Text <> Nothing Then
            MsgBox("Wprowadzone współrzędne są nieprawidłowe.", MsgBoxStyle.Exclamation, "Wprowadzanie współrzędnych geograficznych")
            txtDlugStopien.Text = Nothing
            txtDlugStopien.Focus()
            Exit Sub
        End If
    End Sub

    Private Sub txtDlugStopien_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtDlugStopien.MouseDown
        If txtDlugStopien.ReadOnly = True And txtDlugStopien.Text <> Nothing Then txtDlugStopien.Value = l1m
    End Sub

    Private Sub txtDlugMinuty_MouseDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles txtDlugMinuty.MouseDown
        If txtDlugMinuty.ReadOnly = True And txtDlugMinuty.Text <> Nothing Then txtDlugMinuty.Value = l2m
    End Sub

    ''' <summary>
    ''' Setting txtStrefa.Text raises txtStrefa_TextChanged first. The zone kind then becomes "s",
    ''' which cmdOK_Click keeps unchanged, and the picked zone is copied into sc and scdek.
    ''' </summary>
    Private Sub lstStrefy_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstStrefy.SelectedIndexChanged
        txtStrefa.Text = Trim(lstStrefy.Text)
        tetka = "s"
        sc = txtStrefa.Text
        scdek = sc
    End Sub

    ''' <summary>
    ''' lblStrefa is shown and hidden together with lstStrefy.
    ''' </summary>
    Private Sub lstStrefy_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles lstStrefy.VisibleChanged
        lblStrefa.Visible = lstStrefy.Visible
    End Sub

    ''' <summary>
    ''' Keeps sc and stref in step with the box and writes a description of the zone. "m" gives
    ''' local time. A whole zone from 0 to 12 picks the stref-th 19-character slice of czs; for
    ''' example, zone 2 takes characters 39 to 57. Negative, fractional or empty zones clear the
    ''' description. The sc &lt;&gt; "" test is needed because Val("") is 0.
    ''' </summary>
    Private Sub txtStrefa_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtStrefa.TextChanged
        sc = txtStrefa.Text
        stref = Val(sc)
        If sc = "m" Then txtCzasStrefowy.Text = "czas miejscowy" : GoTo Lprz
        If stref >= 0 And stref <= 12 And stref = Int(stref) And sc <> "" Then txtCzasStrefowy.Text = "czas " & Mid(czs, stref * 19 + 1, 19) Else txtCzasStrefowy.Text = Nothing
Lprz:
    End Sub


    ''' <summary>
    ''' Docks the form, works out the scale and scales panMiasta, cmdExit and cmdOK from the
    ''' snapshot. Resizing panMiasta raises panMiasta_Resize, which scales the controls inside it.
    ''' Without zoom the scale is fixed at 1.
    ''' </summary>
    Private Sub frmMiasta_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Resize


        Dim obj(2) As Control
        Dim i1 As Short

        obj(0) = panMiasta
        obj(1) = cmdExit
        obj(2) = cmdOK

        forma = "Miasta"
        Me.Left = 0
        Me.Top = 0
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33
        If lupka = True Then
            skalaX = Me.Width / 990
            skalaY = Me.Height / 667
            If skalaX > skalaY Then
                skalaF = skalaY
            Else
                skalaF = skalaX
            End If
        Else
            skalaX = 1 : skalaY = 1
        End If

        ' The first zoomed resize makes frmAstrolog transparent, starts its Timer1 with wyrazOpa
        ' "startResize" and takes the layout snapshot.
        If blokuj = True And lupka = True Then
            MdiParent = frmAstrolog
            wyrazOpa = "startResize"
            frmAstrolog.Opacity = 0
            frmAstrolog.Timer1.Start()
            wczytajMiastaLocal()
        End If

        ' Not applies to the result of the comparison, so zmianaRozmiaru is True when lupka
        ' differs from its value at the last rescale.
        zmianaRozmiaru = Not lupka = skalaFormy

        If skalaX = 1 And skalaY = 1 And lupka = True And zmianaRozmiaru = True Then
            Me.BackgroundImage = Nothing
            Exit Sub
        End If

        ' And binds tighter than Or: the handler returns when either scale is zero, or when
        ' nothing has changed since the last rescale.
        If skalaX = 0.0 Or skalaY = 0.0 Or skalaFormy = lupka And zmianaRozmiaru = False Then
            Exit Sub
        End If

        If wybraneTlo <> Color.FromArgb(64, 64, 64) And zmianaRozmiaru = True Then Me.BackgroundImage = Nothing

        If blokuj = False Then
            For i1 = 0 To 2
                obj(i1).Left = kartaL(i1) * skalaX
                obj(i1).Top = kartaT(i1) * skalaY
                obj(i1).Width = kartaW(i1) * skalaX
                obj(i1).Height = kartaH(i1) * skalaY
                ' Fonts are scaled by skalaY only, so text follows the height of the controls.
                obj(i1).Font = New System.Drawing.Font(obj(i1).Font.Name, kartaF(i1) * skalaY, obj(i1).Font.Style, obj(i1).Font.Unit)
            Next i1
        End If

        ' The sky image comes back only at scale 1 or when both scales are above 1, and only while
        ' the form is not hidden behind another form (wejscie False).
        If wybraneTlo <> (Color.FromArgb(64, 64, 64)) And (skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1) And wejscie = False Then Me.BackgroundImage = My.Resources.niebo2

        ' A rescale counts as finished only at scale 1 or when both scales are above 1. Then the
        ' recorded zoom mode is brought up to date.
        If skalaX = 1 And skalaY = 1 Or skalaX > 1 And skalaY > 1 Then
            zmianaRozmiaru = False
            skalaFormy = lupka
        End If

    End Sub

    ''' <summary>
    ''' Scales the 26 panel controls from snapshot slots 3 to 28. This array must keep the same
    ''' order as obj1 in wczytajMiastaLocal.
    ''' </summary>
    Private Sub panMiasta_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles panMiasta.Resize


        Dim obj(25) As Control
        Dim i1 As Short

        obj(0) = lblMiasto
        obj(1) = txtMiasto
        obj(2) = lblPanstwo
        obj(3) = txtPanstwo
        obj(4) = lblDlugGeogr
        obj(5) = txtDlugStopien
        obj(6) = lblSepDlugStopien
        obj(7) = txtDlugMinuty
        obj(8) = lblSepDlugMinuty
        obj(9) = txtWE
        obj(10) = lblSzerGeogr
        obj(11) = txtSzerStopien
        obj(12) = lblSepSzerStopien
        obj(13) = txtSzerMinuty
        obj(14) = lblSepSzerMinuty
        obj(15) = txtNS
        obj(16) = lblStrefa
        obj(17) = lstStrefy
        obj(18) = txtStrefa
        obj(19) = txtCzasStrefowy
        obj(20) = cboMiasta
        obj(21) = cboTown
        obj(22) = cboTowns
        obj(23) = cmdKomputer
        obj(24) = cmdMiasto
        obj(25) = fraMiasto

        If blokuj = False Then
            For i1 = 0 To 25
                obj(i1).Left = kartaL(i1 + 3) * skalaX
                obj(i1).Top = kartaT(i1 + 3) * skalaY
                obj(i1).Width = kartaW(i1 + 3) * skalaX
                obj(i1).Height = kartaH(i1 + 3) * skalaY
                obj(i1).Font = New System.Drawing.Font(obj(i1).Font.Name, kartaF(i1 + 3) * skalaY, obj(i1).Font.Style, obj(i1).Font.Unit)
            Next i1
            ' The letter and description boxes are then given the heights of their neighbours, so
            ' each row lines up.
            txtCzasStrefowy.Height = txtStrefa.Height
            txtWE.Height = txtDlugStopien.Height
            txtNS.Height = txtSzerStopien.Height
        End If

    End Sub

    ''' <summary>
    ''' The two option buttons are placed from fixed base sizes, not from the snapshot. Both take
    ''' the font name and style of optPolskie.
    ''' </summary>
    Private Sub fraMiasto_Resize(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles fraMiasto.Resize
        If blokuj = False Then
            optPolskie.Left = 0 * skalaX
            optPolskie.Top = 0 * skalaY
            optPolskie.Width = 181 * skalaX
            optPolskie.Height = 31 * skalaY
            optPolskie.Font = New System.Drawing.Font(optPolskie.Font.Name, 14.25 * skalaY, optPolskie.Font.Style, optPolskie.Font.Unit)
            optZagraniczne.Left = 0 * skalaX
            optZagraniczne.Top = 30 * skalaY
            optZagraniczne.Width = 181 * skalaX
            optZagraniczne.Height = 31 * skalaY
            optZagraniczne.Font = New System.Drawing.Font(optPolskie.Font.Name, 14.25 * skalaY, optPolskie.Font.Style, optPolskie.Font.Unit)
        End If
    End Sub

    ''' <summary>
    ''' Records the zoom mode on leaving, so a later resize counts as a change only if lupka changes
    ''' while the form is inactive.
    ''' </summary>
    Private Sub frmMiasta_Deactivate(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Deactivate
        skalaFormy = lupka
    End Sub

    Private Sub frmMiasta_VisibleChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles Me.VisibleChanged

        ' When the form is shown as the current form, the sky image comes back unless the dark
        ' grey theme is chosen. When it is hidden in zoom mode behind another form, the image is
        ' dropped and wejscie stops frmMiasta_Resize from adding it back.
        If Me.Visible = True And forma = "Miasta" Then
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo2
            wejscie = False
        ElseIf lupka = True And forma <> "Miasta" And Me.Visible = False Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If

    End Sub

End Class
