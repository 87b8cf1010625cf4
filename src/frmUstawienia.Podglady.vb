' Builds the settings form's previews of the chosen display scheme, loading PNG files from the
' "ekran" folder under the application's startup path according to shared values in Deklar (tlo,
' kolAsp, asma, kolZyw, ter). wybierzHoroskop sets the chart preview picture and the colours and
' number of the scheme label, and wybierzAspekty sets the aspect preview picture. Both keep the
' image already shown and dispose it only after the new bitmap has been assigned. Each time the
' form is activated it moves to the top-left corner, sizes itself from frmAstrolog and computes
' the shared scale factors. It restyles the text boxes when kolform differs from iDruk(14), and
' reloads both previews while zmianaKoloru is set.
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The file name is a colour prefix chosen by tlo, then "asp", then "p" when kolAsp is set,
    ''' then "m" when asma is set; for example tlo = 2, kolAsp = True, asma = False loads
    ''' "blueaspp.png". A tlo outside 0 to 6 matches no branch and leaves the picture as it is.
    ''' </summary>
    Private Sub wybierzAspekty()

        ' The old image is released only after the PictureBox holds its replacement, so the
        ' control never points at a disposed bitmap it may still paint.
        Dim stareAspekty As Drawing.Image = Me.picAspekty.Image

        ' Scheme 0 reads only asma, so kolAsp has no effect here and only "monoasp" or "monoaspm"
        ' can be loaded.
        If Deklar.tlo = 0 Then

            If Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "monoaspm" + ".png")
            Else
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "monoasp" + ".png")
            End If

        ElseIf Deklar.tlo = 1 Then

            ' The combined test must come first; otherwise the kolAsp-only branch would also catch
            ' the case where both flags are set, and the "m" suffix would be dropped. The same
            ' order is repeated for every later scheme.
            If Deklar.kolAsp = True And Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "whiteasppm" + ".png")
            ElseIf Deklar.kolAsp = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "whiteaspp" + ".png")
            ElseIf Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "whiteaspm" + ".png")
            Else
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "whiteasp" + ".png")
            End If

        ElseIf Deklar.tlo = 2 Then

            If Deklar.kolAsp = True And Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blueasppm" + ".png")
            ElseIf Deklar.kolAsp = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blueaspp" + ".png")
            ElseIf Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blueaspm" + ".png")
            Else
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blueasp" + ".png")
            End If

        ElseIf Deklar.tlo = 3 Then

            If Deklar.kolAsp = True And Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "navyasppm" + ".png")
            ElseIf Deklar.kolAsp = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "navyaspp" + ".png")
            ElseIf Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "navyaspm" + ".png")
            Else
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "navyasp" + ".png")
            End If

        ElseIf Deklar.tlo = 4 Then

            If Deklar.kolAsp = True And Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "silverasppm" + ".png")
            ElseIf Deklar.kolAsp = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "silveraspp" + ".png")
            ElseIf Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "silveraspm" + ".png")
            Else
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "silverasp" + ".png")
            End If

        ElseIf Deklar.tlo = 5 Then

            ' Scheme 5 is the only one whose prefix also depends on other flags: "gray" when
            ' kolZyw or ter is set, and "dimgray" only when both are False. For example, kolZyw =
            ' False, ter = True, kolAsp = False, asma = True gives "grayaspm.png".
            If Deklar.kolZyw = True Or Deklar.ter = True Then

                If Deklar.kolAsp = True And Deklar.asma = True Then
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "grayasppm" + ".png")
                ElseIf Deklar.kolAsp = True Then
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "grayaspp" + ".png")
                ElseIf Deklar.asma = True Then
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "grayaspm" + ".png")
                Else
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "grayasp" + ".png")
                End If

            Else

                If Deklar.kolAsp = True And Deklar.asma = True Then
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "dimgrayasppm" + ".png")
                ElseIf Deklar.kolAsp = True Then
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "dimgrayaspp" + ".png")
                ElseIf Deklar.asma = True Then
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "dimgrayaspm" + ".png")
                Else
                    Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "dimgrayasp" + ".png")
                End If

            End If


        ElseIf Deklar.tlo = 6 Then

            If Deklar.kolAsp = True And Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blackasppm" + ".png")
            ElseIf Deklar.kolAsp = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blackaspp" + ".png")
            ElseIf Deklar.asma = True Then
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blackaspm" + ".png")
            Else
                Me.picAspekty.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blackasp" + ".png")
            End If

        End If

        ' The reference check covers an out-of-range tlo, where the picture is unchanged and
        ' disposing it would destroy the image on screen. If a file is missing, the Bitmap
        ' constructor throws before the assignment, so the previous image stays shown and is not
        ' disposed.
        If stareAspekty IsNot Nothing AndAlso stareAspekty IsNot Me.picAspekty.Image Then stareAspekty.Dispose()

    End Sub

    ''' <summary>
    ''' kolZyw selects between two sets of file names for the same seven schemes, and ter appends
    ''' "ter" to the base name. Each scheme also fixes a background and text colour pair for
    ''' lblWybór. For example, kolZyw = True, tlo = 3, ter = False loads "navy.png" with Cyan on
    ''' Navy.
    ''' </summary>
    Private Sub wybierzHoroskop()

        Dim staryWybór As Drawing.Image = Me.picWybór.Image

        ' In this branch the label colours depend only on tlo and never on ter.
        If Deklar.kolZyw = True Then

            If Deklar.tlo = 0 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "monoter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "mono" + ".png")

                Me.lblWybór.BackColor = Color.White
                Me.lblWybór.ForeColor = Color.Black

            ElseIf Deklar.tlo = 1 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "whiteter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "white" + ".png")

                Me.lblWybór.BackColor = Color.White
                Me.lblWybór.ForeColor = Color.Navy

            ElseIf Deklar.tlo = 2 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blueter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blue" + ".png")

                Me.lblWybór.BackColor = Color.LightSteelBlue
                Me.lblWybór.ForeColor = Color.Navy

            ElseIf Deklar.tlo = 3 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "navyter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "navy" + ".png")

                Me.lblWybór.BackColor = Color.Navy
                Me.lblWybór.ForeColor = Color.Cyan

            ElseIf Deklar.tlo = 4 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "silverter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "silver" + ".png")

                Me.lblWybór.BackColor = Color.Silver
                Me.lblWybór.ForeColor = Color.Navy

            ElseIf Deklar.tlo = 5 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "grayter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "gray" + ".png")

                Me.lblWybór.BackColor = Color.DimGray
                Me.lblWybór.ForeColor = Color.Cyan

            ElseIf Deklar.tlo = 6 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blackter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "black" + ".png")

                Me.lblWybór.BackColor = Color.Black
                Me.lblWybór.ForeColor = Color.Cyan

            End If

        Else

            ' Scheme 0 loads the same "mono"/"monoter" files and label colours as in the kolZyw
            ' branch, so kolZyw makes no difference for it.
            If Deklar.tlo = 0 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "monoter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "mono" + ".png")

                Me.lblWybór.BackColor = Color.White
                Me.lblWybór.ForeColor = Color.Black

            ElseIf Deklar.tlo = 1 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "bielter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "biel" + ".png")

                Me.lblWybór.BackColor = Color.White
                Me.lblWybór.ForeColor = Color.Navy

            ElseIf Deklar.tlo = 2 Then

                ' Unlike most schemes, ter also changes the label background here: LightSteelBlue
                ' with ter, or the custom RGB 192,192,255 without it. The text colour stays Navy
                ' either way.
                If Deklar.ter Then
                    Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blekitter" + ".png")
                    Me.lblWybór.BackColor = Color.LightSteelBlue
                Else
                    Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "blekit" + ".png")
                    Me.lblWybór.BackColor = Color.FromArgb(192, 192, 255)
                End If

                Me.lblWybór.ForeColor = Color.Navy

            ElseIf Deklar.tlo = 3 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "granatter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "granat" + ".png")

                Me.lblWybór.BackColor = Color.Navy
                Me.lblWybór.ForeColor = Color.Cyan

            ElseIf Deklar.tlo = 4 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "popielter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "popiel" + ".png")

                Me.lblWybór.BackColor = Color.Silver
                Me.lblWybór.ForeColor = Color.Navy

            ElseIf Deklar.tlo = 5 Then

                ' Here too ter picks the label background: DimGray with ter, or the darker RGB
                ' 64,64,64 without it. The text stays Cyan.
                If Deklar.ter Then
                    Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "szaryter" + ".png")
                    Me.lblWybór.BackColor = Color.DimGray
                Else
                    Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "szary" + ".png")
                    Me.lblWybór.BackColor = Color.FromArgb(64, 64, 64)
                End If

                Me.lblWybór.ForeColor = Color.Cyan

            ElseIf Deklar.tlo = 6 Then

                If Deklar.ter Then Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "czernter" + ".png") Else Me.picWybór.Image = New Drawing.Bitmap(Application.StartupPath + "\ekran\" + "czern" + ".png")

                Me.lblWybór.BackColor = Color.Black
                Me.lblWybór.ForeColor = Color.Cyan

            End If

        End If

        ' The label shows the scheme as a 1-based number, so tlo 0 shows "1" and tlo 6 shows "7".
        ' It is set even when tlo matched no branch.
        Me.lblWybór.Text = (Deklar.tlo + 1).ToString()

        ' Uses the same guarded disposal as wybierzAspekty, so an unchanged picture is never
        ' disposed.
        If staryWybór IsNot Nothing AndAlso staryWybór IsNot Me.picWybór.Image Then staryWybór.Dispose()

    End Sub


    ''' <summary>
    ''' Activated fires every time the form regains focus, so the sizing, restyling and preview
    ''' reload below run again on each activation.
    ''' </summary>
    Private Sub frmUstawienia_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        Me.Left = 0
        Me.Top = 0

        ' The title for standard settings appears only when wyraz equals "nasze"; any other value,
        ' including Nothing, gives the user-settings title.
        If Deklar.wyraz = "nasze" Then
            frmAstrolog.Text = "ASTROLOG 4.2 DEMO     U S T A W I E N I A   S T A N D A R D O W E"
        Else
            frmAstrolog.Text = "ASTROLOG 4.2 DEMO     U S T A W I E N I A   U Ż Y T K O W N I K A"
        End If

        ' Clearing wyraz means that a later activation shows the user-settings title unless wyraz
        ' is set to "nasze" again first.
        Deklar.wyraz = Nothing
        Deklar.forma = "Ustawienia"
        Deklar.horoskop = "ustaw"

        ' When lupka is False the main window is reset to 1000 by 720; otherwise its current size
        ' is kept and the form follows it.
        If Deklar.lupka = False Then
            frmAstrolog.Width = 1000
            frmAstrolog.Height = 720
        End If

        ' The form is 10 pixels narrower and 33 pixels shorter than frmAstrolog, so the default
        ' 1000 by 720 window gives 990 by 687, the reference size used just below.
        Me.Width = frmAstrolog.Width - 10
        Me.Height = frmAstrolog.Height - 33

        ' The scales are measured against 990 by 687, and skalaF takes the smaller of the two so
        ' that uniform scaling fits both directions. For example, a form of 1280 by 687 gives
        ' skalaX of about 1.293, skalaY = 1.0 and skalaF = 1.0.
        Deklar.skalaX = CSng(Me.Width / 990)
        Deklar.skalaY = CSng(Me.Height / 687)
        If Deklar.skalaX > Deklar.skalaY Then Deklar.skalaF = Deklar.skalaY Else Deklar.skalaF = Deklar.skalaX

        ' Restyling runs only when kolform differs from iDruk(14). A kolform outside 1 to 4 sets
        ' no new colours, but the colours already held in Deklar are still applied below.
        If Deklar.iDruk(14) <> Deklar.kolform Then

            ' Schemes 1 and 3 share the pastel box colours with black text, and schemes 2 and 4
            ' share the grey boxes with white text. Schemes 1 and 2 use a transparent frame, while
            ' 3 and 4 use a dark grey frame.
            If Deklar.kolform = 1 Then

                Deklar.wybraneTlo = Color.Transparent
                Deklar.wybranaPamiec = Color.FromArgb(255, 192, 192)
                Deklar.wybraneDane = Color.FromArgb(192, 192, 255)
                Deklar.wybraneMiasta = Color.FromArgb(192, 255, 192)
                Deklar.wybranaPamiec_tekst = Color.Black

            ElseIf Deklar.kolform = 2 Then

                Deklar.wybraneTlo = Color.Transparent
                Deklar.wybranaPamiec = Color.DimGray
                Deklar.wybraneDane = Color.FromArgb(224, 224, 224)
                Deklar.wybraneMiasta = Color.Silver
                Deklar.wybranaPamiec_tekst = Color.White

            ElseIf Deklar.kolform = 3 Then

                Deklar.wybraneTlo = Color.FromArgb(64, 64, 64)
                Deklar.wybranaPamiec = Color.FromArgb(255, 192, 192)
                Deklar.wybraneDane = Color.FromArgb(192, 192, 255)
                Deklar.wybraneMiasta = Color.FromArgb(192, 255, 192)
                Deklar.wybranaPamiec_tekst = Color.Black

            ElseIf Deklar.kolform = 4 Then

                Deklar.wybraneTlo = Color.FromArgb(64, 64, 64)
                Deklar.wybranaPamiec = Color.DimGray
                Deklar.wybraneDane = Color.FromArgb(224, 224, 224)
                Deklar.wybraneMiasta = Color.Silver
                Deklar.wybranaPamiec_tekst = Color.White

            End If

            Me.txtPamiec.ForeColor = Deklar.wybranaPamiec_tekst
            Me.txtPamiec.BackColor = Deklar.wybranaPamiec
            Me.txtDane.BackColor = Deklar.wybraneDane
            Me.txtMiasta.BackColor = Deklar.wybraneMiasta
            Me.txtPamiec.ForeColor = Deklar.wybranaPamiec_tekst

            ' The label shows the scheme number that was applied, such as "3" for kolform 3.
            Me.lblWzór.Text = Deklar.kolform.ToString()
            Me.fraKolorystyka.BackColor = Deklar.wybraneTlo

            ' A transparent frame colour is paired with the niebo5 resource image as its backdrop.
            ' An opaque colour clears the image so the solid colour shows.
            If Deklar.wybraneTlo = Color.Transparent Then
                Me.fraKolorystyka.BackgroundImage = My.Resources.niebo5
            Else
                Me.fraKolorystyka.BackgroundImage = Nothing
            End If

        End If

        ' Previews are reloaded on activation only while zmianaKoloru is True. It is not reset
        ' here, so every activation reloads them for as long as it stays True.
        If zmianaKoloru = True Then

            wybierzHoroskop()
            wybierzAspekty()
            Me.lblWybór.Text = (Deklar.tlo + 1).ToString()

        End If

    End Sub

End Class
