' Keeps the controls on the settings form's tabs in proportion to the form's scale. Each Resize
' handler of a panel or frame moves, sizes and refonts its own children from base values in
' kartaL, kartaT, kartaW, kartaH and kartaF: positions and widths are multiplied by skalaX, and
' tops, heights and font sizes by skalaY. Each handler owns a fixed, contiguous slice of those
' arrays, so a child's place in its local karta array plus the handler's offset must equal the
' index its base values sit under. Several children are themselves frames with their own Resize
' handlers, so sizing a panel cascades into laying out the frames inside it, and all layout is
' skipped while blokuj is True. The remaining handlers record option changes in shared flags,
' enable or disable dependent combo boxes, and swap the background image when the form is shown or
' hidden.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class frmUstawienia
    Inherits System.Windows.Forms.Form
#Region "Obserwatorzy zmian (Observers)"
    ''' <summary>
    ''' Lays out the horoscope tab from base slots 11 to 28. Three of its children, fraDomy,
    ''' fraStopnie and fraStylWed, have their own Resize handlers, so setting their sizes here
    ''' raises those handlers whenever the size actually changes.
    ''' </summary>
    Private Sub panHoroskop_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panHoroskop.Resize
        Dim i As Short

        ' While blokuj is True every layout handler in this file returns without touching any
        ' control, so sizes set during that time do not trigger relayout.
        If Not (blokuj) Then
            ' Array order is the contract with the base arrays: element i reads slot i + 11.
            ' Inserting a control in the middle shifts every later control onto another control's
            ' base values.
            Dim karta() As Control = New Control() {fraDomy, lblKolorystyka, picWybór, lblWybór, cmdEkran, _
                                                   picAspekty, chkAspektyDomy, chkDomyTran, chkLinieAsp, chkWycinanie, _
                                                   lblObiekty, picObiekty, cmdObiekty, lblZakres, picZakres, cmdZakres, _
                                                  fraStopnie, fraStylWed}

            ' The upper bound must stay equal to the last index of karta. A larger bound overruns
            ' the array, and a smaller one leaves the trailing controls unscaled.
            For i = 0 To 17
                ' When the product is fractional, Option Strict Off lets it be converted
                ' implicitly to the integer Left property, which rounds it rather than truncating
                ' it.
                karta(i).Left = kartaL(i + 11) * skalaX
                karta(i).Top = kartaT(i + 11) * skalaY
                ' Indices 11 and 14 are picObiekty and picZakres, whose widths follow the vertical
                ' factor so that they keep their shape when the two factors differ. For example,
                ' with skalaX 1.5, skalaY 1.2 and base width and height both 40, the result is 48
                ' by 48 rather than 60 by 48.
                If i = 11 Or i = 14 Then
                    karta(i).Width = kartaW(i + 11) * skalaY
                Else
                    karta(i).Width = kartaW(i + 11) * skalaX
                End If
                karta(i).Height = kartaH(i + 11) * skalaY
                ' A new Font is built on every pass, keeping the name, style and unit and scaling
                ' only the size. For example, base 8.25 with skalaY 1.2 gives 9.9. A skalaY of
                ' zero would give size 0, which the Font constructor rejects with an
                ' ArgumentException.
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 11) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Places the four option buttons of this frame from base slots 43 to 46, which lie just after
    ''' the slots used by fraStylWed.
    ''' </summary>
    Private Sub fraWładztwo_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraWładztwo.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(3) As Control
            karta(0) = optPojedyncze : karta(1) = optPodwojne : karta(2) = optTradycyjne : karta(3) = optDefiniowane

            For i = 0 To 3
                karta(i).Left = kartaL(i + 43) * skalaX
                karta(i).Top = kartaT(i + 43) * skalaY
                karta(i).Width = kartaW(i + 43) * skalaX
                karta(i).Height = kartaH(i + 43) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 43) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised when panHoroskop_Resize changes fraDomy's size. It places the nine house-system
    ''' options from base slots 29 to 37, so the array order here must match those slots one to one.
    ''' </summary>
    Private Sub fraDomy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraDomy.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(8) As Control
            karta(0) = optPlacidus : karta(1) = optKoch : karta(2) = optAlcabitius : karta(3) = optRegiomontanus
            karta(4) = optPorfiriusz : karta(5) = optCampanus : karta(6) = optTopocentryczne : karta(7) = optOdAsc
            karta(8) = optOdMC

            For i = 0 To 8
                karta(i).Left = kartaL(i + 29) * skalaX
                karta(i).Top = kartaT(i + 29) * skalaY
                karta(i).Width = kartaW(i + 29) * skalaX
                karta(i).Height = kartaH(i + 29) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 29) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panHoroskop_Resize when fraStopnie changes size. It uses slots 38 to 40, which
    ''' follow directly after fraDomy's slice.
    ''' </summary>
    Private Sub fraStopnie_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraStopnie.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(2) As Control
            karta(0) = optMyszLeon : karta(1) = optMyszSabian : karta(2) = optMyszNie

            For i = 0 To 2
                karta(i).Left = kartaL(i + 38) * skalaX
                karta(i).Top = kartaT(i + 38) * skalaY
                karta(i).Width = kartaW(i + 38) * skalaX
                karta(i).Height = kartaH(i + 38) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 38) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panHoroskop_Resize when fraStylWed changes size. It positions optN and optS from
    ''' slots 41 and 42.
    ''' </summary>
    Private Sub fraStylWed_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraStylWed.Resize
        Dim i As Short

        If Not (blokuj) Then
            'jawne wskazanie przedziału dla przyspieszenia
            Dim karta(1) As Control
            karta(0) = optN : karta(1) = optS

            For i = 0 To 1
                karta(i).Left = kartaL(i + 41) * skalaX
                karta(i).Top = kartaT(i + 41) * skalaY
                karta(i).Width = kartaW(i + 41) * skalaX
                karta(i).Height = kartaH(i + 41) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 41) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Lays out the calculations tab from slots 47 to 56. Seven of its ten children are frames
    ''' whose own handlers below then lay out their contents.
    ''' </summary>
    Private Sub panObliczenia_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panObliczenia.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(9) As Control
            karta(0) = fraZodiak : karta(1) = fraWezel : karta(2) = fraTermy
            karta(3) = fraCzasObliczen : karta(4) = fraCzasMiejscowy : karta(5) = chkGodzinaPlanetarna
            karta(6) = chkSygnif : karta(7) = chkOOB : karta(8) = fraBiegJalowy : karta(9) = fraObliczeniaWedyjskie

            For i = 0 To 9
                karta(i).Left = kartaL(i + 47) * skalaX
                karta(i).Top = kartaT(i + 47) * skalaY
                karta(i).Width = kartaW(i + 47) * skalaX
                karta(i).Height = kartaH(i + 47) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 47) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
            ' This must run after the loop, because the loop has just set chkSygnif (index 6) to
            ' its own scaled width. When lupka is True, chkSygnif is given the same width as
            ' chkGodzinaPlanetarna instead.
            If (lupka) Then chkSygnif.Width = chkGodzinaPlanetarna.Width
        End If

    End Sub

    ''' <summary>
    ''' Raised from panObliczenia_Resize. It places both zodiac options and cboAyanamsa from slots
    ''' 57 to 59.
    ''' </summary>
    Private Sub fraZodiak_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraZodiak.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(2) As Control
            karta(0) = optTropikalny : karta(1) = optSyderyczny : karta(2) = cboAyanamsa

            For i = 0 To 2
                karta(i).Left = kartaL(i + 57) * skalaX
                karta(i).Top = kartaT(i + 57) * skalaY
                karta(i).Width = kartaW(i + 57) * skalaX
                karta(i).Height = kartaH(i + 57) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 57) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panObliczenia_Resize. It uses slots 60 and 61 for the mean and true node
    ''' options.
    ''' </summary>
    Private Sub fraWezel_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraWezel.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(1) As Control
            karta(0) = optWezełSredni : karta(1) = optWezełPrawdziwy

            For i = 0 To 1
                karta(i).Left = kartaL(i + 60) * skalaX
                karta(i).Top = kartaT(i + 60) * skalaY
                karta(i).Width = kartaW(i + 60) * skalaX
                karta(i).Height = kartaH(i + 60) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 60) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panObliczenia_Resize. It uses slots 62 and 63 for the two term options.
    ''' </summary>
    Private Sub fraTermy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraTermy.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(1) As Control
            karta(0) = optEgipskie : karta(1) = optPtolemejskie

            For i = 0 To 1
                karta(i).Left = kartaL(i + 62) * skalaX
                karta(i).Top = kartaT(i + 62) * skalaY
                karta(i).Width = kartaW(i + 62) * skalaX
                karta(i).Height = kartaH(i + 62) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 62) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panObliczenia_Resize. It uses slots 64 to 66, which include the chkSekundy check
    ''' box alongside the two time options.
    ''' </summary>
    Private Sub fraCzasObliczen_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraCzasObliczen.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(2) As Control
            karta(0) = optRzeczywisty : karta(1) = optEfemeryd : karta(2) = chkSekundy

            For i = 0 To 2
                karta(i).Left = kartaL(i + 64) * skalaX
                karta(i).Top = kartaT(i + 64) * skalaY
                karta(i).Width = kartaW(i + 64) * skalaX
                karta(i).Height = kartaH(i + 64) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 64) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panObliczenia_Resize. It uses slots 67 and 68 for the mean and true local time
    ''' options.
    ''' </summary>
    Private Sub fraCzasMiejscowy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraCzasMiejscowy.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(1) As Control
            karta(0) = optSredni : karta(1) = optPrawdziwy

            For i = 0 To 1
                karta(i).Left = kartaL(i + 67) * skalaX
                karta(i).Top = kartaT(i + 67) * skalaY
                karta(i).Width = kartaW(i + 67) * skalaX
                karta(i).Height = kartaH(i + 67) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 67) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panObliczenia_Resize. It uses slots 69 to 71, and cboJalowy is scaled here
    ''' whether or not it is currently enabled.
    ''' </summary>
    Private Sub fraBiegJalowy_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraBiegJalowy.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(2) As Control
            karta(0) = optJalowyNie : karta(1) = optJalowyTak : karta(2) = cboJalowy

            For i = 0 To 2
                karta(i).Left = kartaL(i + 69) * skalaX
                karta(i).Top = kartaT(i + 69) * skalaY
                karta(i).Width = kartaW(i + 69) * skalaX
                karta(i).Height = kartaH(i + 69) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 69) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panObliczenia_Resize. It uses slots 72 to 75, the last slice belonging to the
    ''' calculations tab.
    ''' </summary>
    Private Sub fraObliczeniaWedyjskie_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraObliczeniaWedyjskie.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(3) As Control
            karta(0) = optDevisional : karta(1) = optDasha : karta(2) = optDashas : karta(3) = cboDashas

            For i = 0 To 3
                karta(i).Left = kartaL(i + 72) * skalaX
                karta(i).Top = kartaT(i + 72) * skalaY
                karta(i).Width = kartaW(i + 72) * skalaX
                karta(i).Height = kartaH(i + 72) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 72) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when optS is checked and when it is unchecked. Switching between
    ''' optN and optS therefore sets zmianaWed from both handlers.
    ''' </summary>
    Private Sub optS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optS.CheckedChanged
        zmianaWed = True
    End Sub

    ''' <summary>
    ''' liczSekundy mirrors the check box on every change, so it always holds the current state and
    ''' never a toggle count.
    ''' </summary>
    Private Sub chkSekundy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSekundy.CheckedChanged
        liczSekundy = chkSekundy.Checked
    End Sub

    ''' <summary>
    ''' Checking optJalowyNie unchecks optJalowyTak and raises this handler again, so cboJalowy is
    ''' enabled exactly while optJalowyTak is checked.
    ''' </summary>
    Private Sub optJalowyTak_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optJalowyTak.CheckedChanged
        cboJalowy.Enabled = optJalowyTak.Checked
    End Sub

    ''' <summary>
    ''' Any change of the selected entry, including a change made by code, marks the Vedic settings
    ''' as changed.
    ''' </summary>
    Private Sub cboDashas_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDashas.SelectedIndexChanged
        zmianaWed = True
    End Sub

    ''' <summary>
    ''' Places the two interpretation labels and their combo boxes from slots 76 to 79.
    ''' </summary>
    Private Sub fraInterpretacje_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraInterpretacje.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(3) As Control
            karta(0) = lblSortRad : karta(1) = cboInterpretRad : karta(2) = lblSortOkres : karta(3) = cboInterpretTra

            For i = 0 To 3
                karta(i).Left = kartaL(i + 76) * skalaX
                karta(i).Top = kartaT(i + 76) * skalaY
                karta(i).Width = kartaW(i + 76) * skalaX
                karta(i).Height = kartaH(i + 76) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 76) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Lays out the form tab from slots 80 to 87. Five of its children, fraKolorystyka,
    ''' fraOrientacja, fraAnimacja, fraSkala and fraPixele, relay layout to their own handlers
    ''' below.
    ''' </summary>
    Private Sub panForma_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles panForma.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(7) As Control
            karta(0) = fraKolorystyka : karta(1) = fraOrientacja : karta(2) = chkCentruj : karta(3) = chkStylXP _
                                                             : karta(4) = fraAnimacja : karta(5) = fraSkala
            karta(6) = fraPixele : karta(7) = cmdOpcjeMenu

            For i = 0 To 7
                karta(i).Left = kartaL(i + 80) * skalaX
                karta(i).Top = kartaT(i + 80) * skalaY
                karta(i).Width = kartaW(i + 80) * skalaX
                karta(i).Height = kartaH(i + 80) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 80) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If
    End Sub

    ''' <summary>
    ''' Raised from panForma_Resize. It places the colour-scheme labels, text boxes and button from
    ''' slots 88 to 94.
    ''' </summary>
    Private Sub fraKolorystyka_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraKolorystyka.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(6) As Control
            karta(0) = lblWzorzec : karta(1) = txtPamiec : karta(2) = txtDane : karta(3) = txtMiasta _
                                                         : karta(4) = txtCzas : karta(5) = lblWzór : karta(6) = cmdFormularz

            For i = 0 To 6
                karta(i).Left = kartaL(i + 88) * skalaX
                karta(i).Top = kartaT(i + 88) * skalaY
                karta(i).Width = kartaW(i + 88) * skalaX
                karta(i).Height = kartaH(i + 88) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 88) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panForma_Resize. It uses slots 95 and 96 for the vertical and horizontal
    ''' orientation options.
    ''' </summary>
    Private Sub fraOrientacja_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraOrientacja.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(1) As Control
            karta(0) = optPion : karta(1) = optPoziom

            For i = 0 To 1
                karta(i).Left = kartaL(i + 95) * skalaX
                karta(i).Top = kartaT(i + 95) * skalaY
                karta(i).Width = kartaW(i + 95) * skalaX
                karta(i).Height = kartaH(i + 95) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 95) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' This runs on every state change of optDashas, whether it becomes checked or unchecked, and
    ''' each time it sets cboDashas.Enabled to True and raises zmianaWed.
    ''' </summary>
    Private Sub optDashas_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDashas.CheckedChanged
        cboDashas.Enabled = True
        zmianaWed = True
    End Sub

    ''' <summary>
    ''' Sets the same flag as optS_CheckedChanged, so a change of style in either direction is
    ''' recorded.
    ''' </summary>
    Private Sub optN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optN.CheckedChanged
        zmianaWed = True
    End Sub

    ''' <summary>
    ''' Shows a fixed informational list of settings that are kept through the program's menu
    ''' options rather than on this form. ChrW(13) and ChrW(10) end each line of the list.
    ''' </summary>
    Private Sub cmdOpcjeMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOpcjeMenu.Click
        MsgBox("PUNKTY ARABSKIE" & ChrW(13) & ChrW(10) & _
               "- uwzględnij lub nie urodzenie nocne" & ChrW(13) & ChrW(10) & _
               "BIODYNAMIKA " & ChrW(13) & ChrW(10) & _
               "- zodiak konstelacyjny, stały lub zmienny" & ChrW(13) & ChrW(10) & _
               "PROGRESJE PRYMARNE" & ChrW(13) & ChrW(10) & _
               "- klucz Ptolemeusza, Naiboda lub Placidusa" & ChrW(13) & ChrW(10) & _
               "- łuk progresji w tabeli stopniowy lub dziesiętny" & ChrW(13) & ChrW(10) & _
               "ASTROLOGIA WEDYJSKA" & ChrW(13) & ChrW(10) & _
               "- wybór sześciu diagramów podziałowych" & ChrW(13) & ChrW(10) & _
               "- także tutaj stylu horoskopu i obliczeń wedyjskich", MsgBoxStyle.Information, "Ustawienia w opcjach menu programu, które są zapisywane")
    End Sub

    ''' <summary>
    ''' Checking the ephemeris-time option is never kept: the handler explains the option and then
    ''' reverts the choice to real time.
    ''' </summary>
    Private Sub optEfemeryd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optEfemeryd.CheckedChanged
        If optEfemeryd.Checked Then
            MsgBox("Ze względu na mylenie czasu rzeczywistego z efemerydalnym przez Użytkowników programu, " & _
                   "w wersji 4.2 Astrologa opcja ta została zablokowana i może być odblokowana tylko na wyrażne " & _
                   "życzenie Użytkownika." & ChrW(13) & ChrW(10) & _
                   "Wymaga to jednak wysłania powtórnej instalacji programu z odblokowaną opcją efemerydalną." & ChrW(13) & ChrW(10) & _
                   "Czas efemerydalny, biegnący jednostajnie, stosowany byl jedynie w dostepnych wiele lat temu tablicach efemerydalnych. " & _
                   "Obecnie wszystkie obliczenia wykonywane są w czasie rzeczywistym, z uwzględnieniem niejednostajności ruchu Ziemi." & ChrW(13) & ChrW(10) & _
                   "Różnica między czasem rzeczywistym i efemerydalnym (delta T) w 2021 roku wynosiła ok.72 sek. Delta T dla wybranej daty " & _
                   "podana jest w opcji Współrzędne Sferyczne.", MsgBoxStyle.Information, "Czas efemerydalny")
            ' Clearing the option raises this handler again, but Checked is now False, so the If
            ' is skipped and the message is not shown a second time.
            optEfemeryd.Checked = False
            optRzeczywisty.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Fires on both checking and unchecking optTropikalny, and each time it disables cboAyanamsa.
    ''' Nothing in this file enables the combo box again.
    ''' </summary>
    Private Sub optTropikalny_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optTropikalny.CheckedChanged
        cboAyanamsa.Enabled = False
    End Sub

    ''' <summary>
    ''' Raised from panForma_Resize. It uses slots 97 and 98 for the two animation options.
    ''' </summary>
    Private Sub fraAnimacja_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraAnimacja.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(1) As Control
            karta(0) = optAnimacjaTak : karta(1) = optAnimacjaNie

            For i = 0 To 1
                karta(i).Left = kartaL(i + 97) * skalaX
                karta(i).Top = kartaT(i + 97) * skalaY
                karta(i).Width = kartaW(i + 97) * skalaX
                karta(i).Height = kartaH(i + 97) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 97) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panForma_Resize. It uses slots 99 and 100 for the two scale labels.
    ''' </summary>
    Private Sub fraSkala_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraSkala.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(1) As Control
            karta(0) = lblSkala : karta(1) = lblZalecana

            For i = 0 To 1
                karta(i).Left = kartaL(i + 99) * skalaX
                karta(i).Top = kartaT(i + 99) * skalaY
                karta(i).Width = kartaW(i + 99) * skalaX
                karta(i).Height = kartaH(i + 99) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 99) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Raised from panForma_Resize. It uses slots 101 to 103 for the resolution and text-scale
    ''' labels.
    ''' </summary>
    Private Sub fraPixele_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraPixele.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(2) As Control
            karta(0) = lblRozdzielczosc : karta(1) = lblSkalaTekstu : karta(2) = lblwSkali

            For i = 0 To 2
                karta(i).Left = kartaL(i + 101) * skalaX
                karta(i).Top = kartaT(i + 101) * skalaY
                karta(i).Width = kartaW(i + 101) * skalaX
                karta(i).Height = kartaH(i + 101) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 101) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Places the colour and monochrome print options and chkPDF from slots 104 to 106, which is
    ''' the highest slice used in this file.
    ''' </summary>
    Private Sub fraDruk_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles fraDruk.Resize
        'rozmieszczenie i skalowanie elementów karty
        Dim i As Short

        If Not (blokuj) Then
            Dim karta(2) As Control
            karta(0) = optDrukKolor : karta(1) = optDrukMono : karta(2) = chkPDF

            For i = 0 To 2
                karta(i).Left = kartaL(i + 104) * skalaX
                karta(i).Top = kartaT(i + 104) * skalaY
                karta(i).Width = kartaW(i + 104) * skalaX
                karta(i).Height = kartaH(i + 104) * skalaY
                karta(i).Font = New Font(karta(i).Font.Name, kartaF(i + 104) * skalaY, karta(i).Font.Style, karta(i).Font.Unit)
            Next i
        End If

    End Sub

    ''' <summary>
    ''' Each time the form loses activation, the current lupka value is copied into skalaFormy.
    ''' </summary>
    Private Sub frmUstawienia_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        skalaFormy = lupka
    End Sub

    ''' <summary>
    ''' Acts only when the form is shown while forma is "Ustawienia", or hidden while forma is
    ''' something else and lupka is True. In every other combination, nothing changes.
    ''' </summary>
    Private Sub frmUstawienia_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And forma = "Ustawienia" Then
            ' The niebo5 image is applied unless the chosen background is exactly RGB 64,64,64. In
            ' that case, whatever BackgroundImage the form already has stays in place.
            If wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo5
            wejscie = False
        ElseIf lupka And (forma <> "Ustawienia") And Not (Me.Visible) Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub

#End Region

End Class
