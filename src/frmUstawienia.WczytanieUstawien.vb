' Load handler of the settings form, working almost entirely on shared module-level settings. It
' first saves the current values into the *Pam variables and backs up the files in the Zakres
' folder. Then it fills the controls either from a fixed set of defaults (when wyraz is "nasze")
' or by decoding the iDruk array, and it reads or writes the house-system name kept in domy.txt.
' Each helper such as wybierzHoroskop, wczytajObiekty or wczytajFige is called only after the
' globals it follows have been set. Last, it shows the scale and resolution and calls
' wczytajUstawLocal.
Imports System.IO
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    Private Sub frmUstawienia_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim plik As String, f As Integer, i() As Integer, o() As Object
        Me.MdiParent = frmAstrolog
        ' When the chosen background equals RGB 64,64,64 only the background image is cleared; any
        ' other value keeps the image and sets a dark blue back colour.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = Nothing Else BackColor = Color.FromArgb(16, 16, 32)
        forma = "Ustawienia" : horoskop = "ustaw"
        ' Takes the entry values before either branch below overwrites tlo, kolZyw, kolAsp, asma
        ' and ter, so this line must stay ahead of them.
        skalaFormy = lupka : kolZywPam = kolZyw : kolAspPam = kolAsp : terPam = ter : asmaPam = asma : tloPam = tlo : kolFormPam = kolform : władPam = iDruk(9)
        Dim pliki As String()
        ' Directory.GetFiles throws if the Zakres folder does not exist, which aborts the rest of
        ' the load.
        pliki = Directory.GetFiles(Application.StartupPath & "\Zakres")
        For Each plik In pliki
            If Path.GetExtension(plik) = ".dat" Then
                ' The source path is rebuilt from the file name, so it names the same file as
                ' plik; each .dat gets a sibling with the same base name and a .old extension.
                FileCopy(Application.StartupPath & "\Zakres\" & Path.GetFileName(plik), Application.StartupPath & "\Zakres\" & Path.GetFileNameWithoutExtension(plik) & ".old")
            End If
        Next plik
        ' zakres.txt is copied on its own because the loop above only matches the .dat extension;
        ' a missing zakres.txt raises an error here.
        FileCopy(Application.StartupPath & "\Zakres\zakres.txt", Application.StartupPath & "\Zakres\zakres.old")
        forma = "Ustawienia"
        ' This branch applies fixed values and ignores iDruk; the Else branch rebuilds the form
        ' from iDruk.
        If wyraz = "nasze" Then 'Od startu załóżmy dla wygody
            optDrukKolor.Checked = True
            optJalowyTak.Checked = True : cboJalowy.Text = "Kwinkunks Tak"
            chkLinieAsp.Checked = True
            tlo = 1 : kolZyw = True : kolAsp = True : asma = True : ter = True
            wybierzHoroskop()
            wybierzAspekty()
            ' The label shows tlo counted from one, so tlo = 1 displays "2".
            lblWybór.Text = (tlo + 1).ToString
            optRzeczywisty.Checked = True
            optSredni.Checked = True
            ' 79 = 64 + 8 + 4 + 2 + 1 leaves only wysVtx (16) and wysPkt (32) off.
            wyswietl = 79 : wczytajObiekty()
            cboInterpretRad.Text = "Sortowanie tematyczne" : cboInterpretTra.Text = "Sortowanie chronologiczne"
            optPojedyncze.Checked = True
            chkGodzinaPlanetarna.Checked = True
            ' figa must be set before wczytajFige is called on the next line.
            optMyszLeon.Checked = True : figa = 48
            wczytajFige()
            chkSygnif.Checked = False
            lblWzór.Text = "1"

            lblWzorzec.BackColor = Color.Transparent
            fraKolorystyka.BackgroundImage = My.Resources.niebo5

            lblWzorzec.ForeColor = Color.White
            txtPamiec.BackColor = Color.FromArgb(255, 192, 192)
            txtPamiec.ForeColor = Color.Black
            txtDane.BackColor = Color.FromArgb(192, 192, 255)
            txtDane.ForeColor = Color.Black
            txtMiasta.BackColor = Color.FromArgb(192, 255, 192)
            txtMiasta.ForeColor = Color.Black

            optWezełSredni.Checked = True : chkDomyTran.Checked = True
            chkWycinanie.Checked = True
            optPion.Checked = True : chkAspektyDomy.Checked = False
            chkCentruj.Checked = True
            asma = True : dn = 45
            optTropikalny.Checked = True : cboAyanamsa.Enabled = False
            ved = False : ayan = Nothing : zodtyp = "konstelacyjny" : ter = True
            chkStylXP.Checked = True : stylXP = True : optEgipskie.Checked = True
            terEgip = True : optAnimacjaTak.Checked = True : animek = True
            zapisPDF = True : liczSekundy = False
            optS.Checked = True : optDevisional.Checked = True
            cboDashas.Text = "SU"
            ' A nonzero domyNum is taken as an open file number: it is closed and reused;
            ' otherwise FreeFile supplies an unused number.
            If domyNum > 0 Then
                ReDim i(0) : i(0) = domyNum
                FileClose(i)
            Else
                domyNum = FreeFile()
            End If
            sysd = "Placidus"
            ' Output mode truncates domy.txt, so the defaults always leave "Placidus" as its only
            ' content.
            FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
            ReDim o(0) : o(0) = sysd
            Print(domyNum, o)
            ReDim i(0) : i(0) = domyNum
            FileClose(i)
            ' Resetting to 0 marks that no file number is held, which the checks at the start of
            ' both branches rely on.
            domyNum = 0
        Else
            ' Values of iDruk(1) other than 0 or 1 leave both print options unchecked.
            optDrukMono.Checked = iDruk(1) = 0 : wydruk_mono = iDruk(1) = 0
            optDrukKolor.Checked = iDruk(1) = 1
            optJalowyNie.Checked = iDruk(2) = 0 : optJalowyTak.Checked = iDruk(2) > 0
            cboJalowy.Enabled = iDruk(2) > 0
            ' Only the values 0, 1, 5 and 7 set the text; any other value leaves cboJalowy as it
            ' was.
            If iDruk(2) = 0 Then cboJalowy.Text = Nothing Else If iDruk(2) = 1 Then cboJalowy.Text = "Półsekstyl i kwinkunks Nie" Else If iDruk(2) = 5 Then cboJalowy.Text = "Kwinkunks Tak" Else If iDruk(2) = 7 Then cboJalowy.Text = "Półsekstyl i kwinkunks Tak"
            chkLinieAsp.Checked = iDruk(3) = 1
            wyraz = iDruk(4).ToString
            ' iDruk(4) packs three digits, padded to three characters: 101 gives "101", so tlo = 1
            ' and kolZyw and kolAsp are True; 5 gives "005", so tlo = 0 and both flags are False
            ' because the last digit is 5, not 1.
            If iDruk(4) < 10 Then wyraz = "00" & wyraz Else If iDruk(4) < 100 Then wyraz = "0" & wyraz
            tlo = CByte(Mid(wyraz, 1, 1)) : kolZyw = CByte(Mid(wyraz, 2, 1)) = 1 : kolAsp = CByte(Mid(wyraz, 3, 1)) = 1
            tlo = Mid(wyraz, 1, 1)
            wybierzHoroskop()
            wybierzAspekty()
            lblWybór.Text = (tlo + 1).ToString
            ' iDruk(5), uniw and unic are forced to 1 whatever was stored.
            iDruk(5) = 1 : uniw = 1 : unic = uniw
            cmp = iDruk(6) = 1 : optSredni.Checked = Not cmp : optPrawdziwy.Checked = cmp
            ' CByte throws an overflow error if iDruk(7) lies outside 0 to 255; the same holds for
            ' iDruk(12) below.
            wyswietl = CByte(iDruk(7))
            wczytajObiekty()
            ' The even or odd value of sortmode picks the radix sorting; the pair 0–1, 2–3 or 4–5
            ' picks the transit sorting. For example, 3 gives planetary for both. Values outside 0
            ' to 5 leave both texts unchanged.
            If (sortmode = 0) Or (sortmode = 2) Or (sortmode = 4) Then cboInterpretRad.Text = "Sortowanie tematyczne" Else If (sortmode = 1) Or (sortmode = 3) Or (sortmode = 5) Then cboInterpretRad.Text = "Sortowanie planetarne"
            If (sortmode = 0) Or (sortmode = 1) Then cboInterpretTra.Text = "Sortowanie chronologiczne" Else If (sortmode = 2) Or (sortmode = 3) Then cboInterpretTra.Text = "Sortowanie planetarne" Else If (sortmode = 4) Or (sortmode = 5) Then cboInterpretTra.Text = "Sortowanie planetarno-chronologiczne"
            If iDruk(9) = 0 Then optTradycyjne.Checked = True Else If iDruk(9) = 1 Then optPodwojne.Checked = True Else If iDruk(9) = 2 Then optPojedyncze.Checked = True Else If iDruk(9) = 3 Then optDefiniowane.Checked = True
            chkGodzinaPlanetarna.Checked = iDruk(10) = 1
            optMyszNie.Checked = iDruk(11) = 0 : optMyszLeon.Checked = iDruk(11) = 1 : optMyszSabian.Checked = iDruk(11) = 2
            ' leonzodiak is assigned only for 1 or 2; for 0 it keeps its earlier value.
            If iDruk(11) = 1 Then leonzodiak = 1 Else If iDruk(11) = 2 Then leonzodiak = 2
            figa = CByte(iDruk(12)) : wczytajFige()
            chkSygnif.Checked = iDruk(13) = 1 : lblWzór.Text = iDruk(14).ToString

            lblWzorzec.BackColor = Color.Transparent : lblWzorzec.ForeColor = Color.White
            txtPamiec.BackColor = wybranaPamiec : txtPamiec.ForeColor = wybranaPamiec_tekst
            txtDane.BackColor = wybraneDane : txtDane.ForeColor = wybraneDane_tekst
            txtMiasta.BackColor = wybraneMiasta : txtMiasta.ForeColor = wybraneMiasta_tekst
            ' The sky image is shown only when the chosen background is Transparent.
            If wybraneTlo = Color.Transparent Then
                fraKolorystyka.BackgroundImage = My.Resources.niebo5
            Else
                fraKolorystyka.BackgroundImage = Nothing
            End If

            optWezełSredni.Checked = iDruk(15) = 0 : optWezełPrawdziwy.Checked = iDruk(15) = 1 : chkDomyTran.Checked = iDruk(16) = 1 : chkWycinanie.Checked = iDruk(17) = 1
            optPion.Checked = iDruk(18) = 1 : optPoziom.Checked = iDruk(18) = 0
            chkAspektyDomy.Checked = iDruk(19) = 1 : chkCentruj.Checked = iDruk(20) = 1
            ' Tropical or sidereal follows the global ved, not an iDruk entry.
            optTropikalny.Checked = Not ved : optSyderyczny.Checked = ved : cboAyanamsa.Enabled = ved
            ' Both 0 and 1 select Lahiri.
            If iDruk(23) = 0 Then cboAyanamsa.Text = "Lahiri" Else If iDruk(23) = 1 Then cboAyanamsa.Text = "Lahiri" Else If iDruk(23) = 2 Then cboAyanamsa.Text = "Krishnamurti" Else If iDruk(23) = 3 Then cboAyanamsa.Text = "B.V.Raman" Else If iDruk(23) = 4 Then cboAyanamsa.Text = "Fagan-Bradley" Else If iDruk(23) = 5 Then cboAyanamsa.Text = "Galaktyczny Równik 5° Sag"
            chkStylXP.Checked = iDruk(26) = 1 : optEgipskie.Checked = iDruk(27) = 1 : optPtolemejskie.Checked = iDruk(27) = 0
            optAnimacjaTak.Checked = iDruk(28) = 1 : optAnimacjaNie.Checked = iDruk(28) = 0
            chkPDF.Checked = iDruk(30) = 1
            chkSekundy.Checked = iDruk(31) = 1
            If domyNum > 0 Then
                ReDim i(0) : i(0) = domyNum
                FileClose(i)
            Else
                domyNum = FreeFile()
            End If
            ' Input reads the first field of an existing domy.txt; if the file is missing, it is
            ' created holding "Placidus" so the Select below still gets a name.
            If File.Exists(Application.StartupPath & "\domy.txt") Then
                FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Input, OpenAccess.Read, OpenShare.Shared)
                Input(domyNum, sysd)
            Else
                sysd = "Placidus"
                FileOpen(domyNum, Application.StartupPath & "\domy.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                ReDim o(0) : o(0) = sysd
                Print(domyNum, o)
            End If
            ReDim i(0) : i(0) = domyNum
            FileClose(i)
            domyNum = 0
            ' A name that matches none of these cases leaves every house-system option as it was.
            Select Case sysd
                Case "Campanus" : optCampanus.Checked = True
                Case "Regiomontanus" : optRegiomontanus.Checked = True
                Case "Placidus" : optPlacidus.Checked = True
                Case "Koch" : optKoch.Checked = True
                Case "Alcabitius" : optAlcabitius.Checked = True
                Case "Porfiriusz" : optPorfiriusz.Checked = True
                Case "Równe od Asc" : optOdAsc.Checked = True
                Case "Równe od MC" : optOdMC.Checked = True
                Case "Topocentryczne" : optTopocentryczne.Checked = True
            End Select
        End If
        ' sclX is shown as a percentage, e.g. 1.25 gives "125 % ".
        lblSkala.Text = (100 * sclX).ToString & " % " : lblRozdzielczosc.Text = TruepixX.ToString & " * " & TruepixY.ToString & " pixeli" : lblwSkali.Text = pixX.ToString & " * " & pixY.ToString & " pixeli"
        ' Runs after both branches, so it sees the values they have set.
        wczytajUstawLocal()
    End Sub
End Class
