' Handles editing, committing and saving of the working table zaspt for this form. The
' ValueChanged handlers copy spinner values into zaspt. Off-diagonal controls write both mirrored
' cells, while diagonal controls write one cell or a whole row, depending on ik. cmdOK_Click
' expands zaspt over the full 1–27 index range of zasp for the running session only.
' cmdZapisz_Click does the same expansion with an extra rule for ik 16 to 18, then writes the
' 18-by-18 part of zasp and the lblDom value as two-character records to a named .dat file. Both
' commit paths refresh iw(5) and kondom from iwt5, close the form and re-show the main windows.
Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Off-diagonal cell: the same value goes to (17,10) and (10,17) so the pair stays symmetric;
    ''' the handlers up to lbl135 repeat this for column 17 against rows 11 to 16.
    ''' </summary>
    Private Sub lbl129_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl129.ValueChanged
        zaspt(ik, 17, 10, k) = lbl129.Value : zaspt(ik, 10, 17, k) = lbl129.Value
    End Sub
    Private Sub lbl130_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl130.ValueChanged
        zaspt(ik, 17, 11, k) = lbl130.Value : zaspt(ik, 11, 17, k) = lbl130.Value
    End Sub
    Private Sub lbl131_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl131.ValueChanged
        zaspt(ik, 17, 12, k) = lbl131.Value : zaspt(ik, 12, 17, k) = lbl131.Value
    End Sub
    Private Sub lbl132_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl132.ValueChanged
        zaspt(ik, 17, 13, k) = lbl132.Value : zaspt(ik, 13, 17, k) = lbl132.Value
    End Sub
    Private Sub lbl133_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl133.ValueChanged
        zaspt(ik, 17, 14, k) = lbl133.Value : zaspt(ik, 14, 17, k) = lbl133.Value
    End Sub
    Private Sub lbl134_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl134.ValueChanged
        zaspt(ik, 17, 15, k) = lbl134.Value : zaspt(ik, 15, 17, k) = lbl134.Value
    End Sub
    Private Sub lbl135_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl135.ValueChanged
        zaspt(ik, 17, 16, k) = lbl135.Value : zaspt(ik, 16, 17, k) = lbl135.Value
    End Sub
    ''' <summary>
    ''' Diagonal cell: when ik is 2 only (1,1) is set, and when ik is above 2 the whole row 1 from
    ''' column 1 to 17 gets the value, e.g. ik = 3 fills zaspt(3,1,1..17,k); for ik below 2 nothing
    ''' changes. lbl137 to lbl152 apply the same rule to rows 2 to 17.
    ''' </summary>
    Private Sub lbl136_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl136.ValueChanged

        If ik = 2 Then
            zaspt(ik, 1, 1, k) = lbl136.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 1, i, k) = lbl136.Value
            Next
        End If

    End Sub
    Private Sub lbl137_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl137.ValueChanged

        If ik = 2 Then
            zaspt(ik, 2, 2, k) = lbl137.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 2, i, k) = lbl137.Value
            Next
        End If

    End Sub
    Private Sub lbl138_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl138.ValueChanged

        If ik = 2 Then
            zaspt(ik, 3, 3, k) = lbl138.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 3, i, k) = lbl138.Value
            Next
        End If

    End Sub
    Private Sub lbl139_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl139.ValueChanged

        If ik = 2 Then
            zaspt(ik, 4, 4, k) = lbl139.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 4, i, k) = lbl139.Value
            Next
        End If

    End Sub
    Private Sub lbl140_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl140.ValueChanged

        If ik = 2 Then
            zaspt(ik, 5, 5, k) = lbl140.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 5, i, k) = lbl140.Value
            Next
        End If

    End Sub
    Private Sub lbl141_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl141.ValueChanged

        If ik = 2 Then
            zaspt(ik, 6, 6, k) = lbl141.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 6, i, k) = lbl141.Value
            Next
        End If

    End Sub
    Private Sub lbl142_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl142.ValueChanged

        If ik = 2 Then
            zaspt(ik, 7, 7, k) = lbl142.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 7, i, k) = lbl142.Value
            Next
        End If

    End Sub
    Private Sub lbl143_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl143.ValueChanged

        If ik = 2 Then
            zaspt(ik, 8, 8, k) = lbl143.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 8, i, k) = lbl143.Value
            Next
        End If

    End Sub
    Private Sub lbl144_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl144.ValueChanged

        If ik = 2 Then
            zaspt(ik, 9, 9, k) = lbl144.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 9, i, k) = lbl144.Value
            Next
        End If

    End Sub
    Private Sub lbl145_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl145.ValueChanged

        If ik = 2 Then
            zaspt(ik, 10, 10, k) = lbl145.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 10, i, k) = lbl145.Value
            Next
        End If

    End Sub
    Private Sub lbl146_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl146.ValueChanged

        If ik = 2 Then
            zaspt(ik, 11, 11, k) = lbl146.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 11, i, k) = lbl146.Value
            Next
        End If

    End Sub
    Private Sub lbl147_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl147.ValueChanged

        If ik = 2 Then
            zaspt(ik, 12, 12, k) = lbl147.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 12, i, k) = lbl147.Value
            Next
        End If

    End Sub
    Private Sub lbl148_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl148.ValueChanged

        If ik = 2 Then
            zaspt(ik, 13, 13, k) = lbl148.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 13, i, k) = lbl148.Value
            Next
        End If

    End Sub
    Private Sub lbl149_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl149.ValueChanged

        If ik = 2 Then
            zaspt(ik, 14, 14, k) = lbl149.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 14, i, k) = lbl149.Value
            Next
        End If

    End Sub
    Private Sub lbl150_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl150.ValueChanged

        If ik = 2 Then
            zaspt(ik, 15, 15, k) = lbl150.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 15, i, k) = lbl150.Value
            Next
        End If

    End Sub
    Private Sub lbl151_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl151.ValueChanged

        If ik = 2 Then
            zaspt(ik, 16, 16, k) = lbl151.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 16, i, k) = lbl151.Value
            Next
        End If

    End Sub
    Private Sub lbl152_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl152.ValueChanged

        If ik = 2 Then
            zaspt(ik, 17, 17, k) = lbl152.Value
        ElseIf ik > 2 Then
            For i As Byte = 1 To 17
                zaspt(ik, 17, i, k) = lbl152.Value
            Next
        End If

    End Sub

    ''' <summary>
    ''' On Yes, rebuilds zasp for the current session only; nothing is written to disk, unlike
    ''' cmdZapisz_Click.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' These locals shadow any class-level ik and k, so the loops below use their own counters
        ' rather than the values the ValueChanged handlers index with.
        Dim i, j, ik, k As Byte, z As Integer

        ' Style 36 is Yes/No with a question icon and MsgBox returns 6 for Yes; any other answer
        ' leaves zasp and the session values untouched.
        z = MsgBox("Czy chcesz przyjąć nowy zakres oddziaływania aspektów w ramach obecnej sesji programu ?", 36, "Definiowanie tymczasowego zakresu oddziaływania aspektów")
        If z = 6 Then
            Cursor = Cursors.WaitCursor
            ' The four loops visit k 0–4, ik 1–18 and j, i 1–27, i.e. 5 * 18 * 729 = 65610 target
            ' cells, each decided by the branch chain below.
            For k = 0 To 4          'Pętle przepisujące nowy zakres 
                For ik = 1 To 18
                    For j = 1 To 27
                        For i = 1 To 27

                            ' For ik below 16, indexes 1–18 copy straight across, 19–20 read from
                            ' index 13 of zaspt, 21–24 from index 14 and 25–27 from index 17.
                            If ik < 16 Then
                                If j < 19 And i < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, j, i, ik)
                                ElseIf j = 19 And i = 20 Or j = 20 And i = 19 Then
                                    If ik < 2 Then
                                        zasp(k, j, i, ik) = zaspt(k, 13, 14, ik)
                                    Else
                                        zasp(k, j, i, ik) = zaspt(k, 13, 13, ik)
                                    End If
                                ElseIf j = 20 And i = 20 Then
                                    ' Both (20,20) and (19,19) read the (13,13) diagonal for every
                                    ' ik below 16.
                                    zasp(k, j, i, ik) = zaspt(k, 13, 13, ik)
                                ElseIf j = 19 And i = 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, 13, 13, ik)
                                ElseIf (i = 19 Or i = 20) And j < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, j, 13, ik)
                                ElseIf (j = 19 Or j = 20) And i < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, 13, i, ik)
                                ElseIf (j > 20 And j < 25) And (i > 20 And i < 25) Then
                                    If ik < 2 Then
                                        zasp(k, j, i, ik) = zaspt(k, 13, 14, ik)
                                    Else
                                        zasp(k, j, i, ik) = zaspt(k, 14, 14, ik)
                                    End If
                                ElseIf (i > 20 And i < 25) And j < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, j, 14, ik)
                                ElseIf (j > 20 And j < 25) And i < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, 14, i, ik)
                                ElseIf j > 24 And i > 24 Then
                                    If ik < 2 Then
                                        zasp(k, j, i, ik) = zaspt(k, 6, 12, ik)
                                    Else
                                        zasp(k, j, i, ik) = zaspt(k, 17, 17, ik)
                                    End If
                                ElseIf i > 24 And j < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, j, 17, ik)
                                ElseIf j > 24 And i < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, 17, i, ik)
                                ElseIf j < 19 And i < 19 Then
                                    zasp(k, j, i, ik) = zaspt(k, j, i, ik)
                                End If
                            ElseIf j = 18 And i = 18 Then
                                zasp(k, j, i, ik) = zaspt(k, 15, 15, ik)
                            ElseIf i = 18 And j < 19 Then
                                zasp(k, j, i, ik) = zaspt(k, j, 15, ik)
                            ElseIf j = 18 And i < 19 Then
                                zasp(k, j, i, ik) = zaspt(k, 15, i, ik)
                            ElseIf j < 19 And (i = 19 Or i = 20) Then
                                zasp(k, j, i, ik) = zaspt(k, j, 13, ik)
                            ElseIf i < 19 And (j = 19 Or j = 20) Then
                                zasp(k, j, i, ik) = zaspt(k, 13, i, ik)
                            ElseIf j < 19 And (i > 20 And i < 25) Then
                                zasp(k, j, i, ik) = zaspt(k, j, 14, ik)
                            ElseIf i < 19 And (j > 20 And j < 25) Then
                                zasp(k, j, i, ik) = zaspt(k, 14, i, ik)
                            ElseIf j < 19 And i > 24 Then
                                zasp(k, j, i, ik) = zaspt(k, j, 17, ik)
                            ElseIf i < 19 And j > 24 Then
                                zasp(k, j, i, ik) = zaspt(k, 17, i, ik)
                            End If
                        Next i
                    Next j
                Next ik
            Next k

            ' zet, iw(5) and kondom are refreshed after the rebuild; iwt5 is kept current by
            ' lblDom_ValueChanged, and with iwt5 = 50 the division gives 50 / 100 = 0.5 because /
            ' is floating-point division.
            zet = zasp(2, 1, 1, 1)
            iw(5) = iwt5
            kondom = iw(5) / 100

            Cursor = Cursors.Default

            MsgBox("Wybrany zakres odziaływania aspektów będzie zastosowany w obecnej sesji", MsgBoxStyle.Information, "Zakres oddziaływania aspektów")
            ' The form closes first; the Hide/Show calls then display frmUstawienia and
            ' frmAstrolog in that order, and tytuł and the main caption are reset.
            Me.Close()
            'Przywrócenie głównego okna
            frmAstrolog.Hide() : frmUstawienia.Show()
            frmAstrolog.Show() : tytuł = "" : frmAstrolog.Text = "ASTROLOG 4.2"

        End If

    End Sub
    ''' <summary>
    ''' Performs the same expansion as cmdOK_Click after confirming a file name taken from
    ''' cboZakres, then stores the result and the lblDom value in that file.
    ''' </summary>
    Private Sub cmdZapisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdZapisz.Click

        Dim xx, z As Integer, i_ As Byte, j_ As Byte, k_ As Byte

        ' The name is trimmed and lower-cased only for this check, so " Standard " is refused,
        ' while the file path built below uses cboZakres.Text exactly as typed.
        If LCase(Trim(cboZakres.Text)) = "standard" Then
            MsgBox("Standardowego pliku zakresu oddziaływania aspektów nie można zmienić" & vbCrLf & _
            "W celu zmiany zakresu oddziaływania aspektów dodaj nowy plik zakresu", MsgBoxStyle.Exclamation, "Zakres odziaływania aspektów")
            Exit Sub
        End If

        z = MsgBox("Czy chcesz zapisać do pliku " & cboZakres.Text & ".dat zakres oddziaływania aspektów ?", 36, "Wpis zakresu oddziaływania aspektów do ustawień programu")
        If z = 6 Then

            Cursor = Cursors.WaitCursor

            ' A file number still open from an earlier save is closed first; zaknum is set back to
            ' 0 after the write so this test only fires for an open file.
            If zaknum > 0 Then FileClose(zaknum)

            ' FreeFile supplies an unused file number; xx is the 1-based record number, advanced
            ' once per stored value.
            zaknum = FreeFile()                                          'Zapis zakresu aspektów do pliku
            xx = 1

            'Pliki baz danych otwierane w trybie wspólnego dostępu
            FileOpen(zaknum, Application.StartupPath & "\Zakres\" & cboZakres.Text & ".dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 2)

            ' The file is opened above in Random mode, with shared read/write access and a record
            ' length of 2, so records are addressed by xx.
            For k_ = 0 To 4          'Pętle przepisujące nowy zakres 
                For ik_ As Byte = 1 To 18
                    For j_ = 1 To 27
                        For i_ = 1 To 27

                            If ik_ < 16 Then
                                If j_ < 19 And i_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, j_, i_, ik_)
                                ElseIf j_ = 19 And i_ = 20 Or j_ = 20 And i_ = 19 Then
                                    If ik_ < 2 Then
                                        zasp(k_, j_, i_, ik_) = zaspt(k_, 13, 14, ik_)
                                    Else
                                        zasp(k_, j_, i_, ik_) = zaspt(k_, 13, 13, ik_)
                                    End If
                                ElseIf j_ = 20 And i_ = 20 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 13, 13, ik_)
                                ElseIf j_ = 19 And i_ = 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 13, 13, ik_)
                                ElseIf (i_ = 19 Or i_ = 20) And j_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 13, ik_)
                                ElseIf (j_ = 19 Or j_ = 20) And i_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 13, i_, ik_)
                                ElseIf (j_ > 20 And j_ < 25) And (i_ > 20 And i_ < 25) Then
                                    If ik_ < 2 Then
                                        zasp(k_, j_, i_, ik_) = zaspt(k_, 13, 14, ik_)
                                    Else
                                        zasp(k_, j_, i_, ik_) = zaspt(k_, 14, 14, ik_)
                                    End If
                                ElseIf (i_ > 20 And i_ < 25) And j_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 14, ik_)
                                ElseIf (j_ > 20 And j_ < 25) And i_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 14, i_, ik_)
                                ElseIf j_ > 24 And i_ > 24 Then
                                    If ik_ < 2 Then
                                        zasp(k_, j_, i_, ik_) = zaspt(k_, 6, 12, ik_)
                                    Else
                                        zasp(k_, j_, i_, ik_) = zaspt(k_, 17, 17, ik_)
                                    End If
                                ElseIf i_ > 24 And j_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 17, ik_)
                                ElseIf j_ > 24 And i_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 17, i_, ik_)
                                ElseIf j_ < 19 And i_ < 19 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, j_, i_, ik_)
                                End If
                            ElseIf j_ = 18 And i_ = 18 Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, 15, 15, ik_)
                            ElseIf i_ = 18 And j_ < 19 Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 15, ik_)
                            ElseIf j_ = 18 And i_ < 19 Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, 15, i_, ik_)
                            ElseIf j_ < 19 And (i_ = 19 Or i_ = 20) Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 13, ik_)
                            ElseIf i_ < 19 And (j_ = 19 Or j_ = 20) Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, 13, i_, ik_)
                            ElseIf j_ < 19 And (i_ > 20 And i_ < 25) Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 14, ik_)
                            ElseIf i_ < 19 And (j_ > 20 And j_ < 25) Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, 14, i_, ik_)
                            ElseIf j_ < 19 And i_ > 24 Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 17, ik_)
                            ElseIf i_ < 19 And j_ > 24 Then
                                zasp(k_, j_, i_, ik_) = zaspt(k_, 17, i_, ik_)
                            End If

                            ' Extra pass for ik_ 16 to 18 inside the 18-by-18 block, mostly filled
                            ' from the ik_ = 14 slice of zaspt, e.g. (5,18) with ik_ = 17 becomes
                            ' zaspt(k_,5,15,14). For k_ 0 or 2, (18,15) and (15,18) instead read
                            ' zaspt(k_,15,16,ik_).
                            If ik_ > 15 And j_ < 19 And i_ < 19 Then        'Wymnuszenie odwrócenia odziaływania 
                                If (j_ = 18 And i_ = 15 Or i_ = 18 And j_ = 15) And (k_ = 0 Or k_ = 2) Then     'aspektów negatywnych 
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 15, 16, ik_)
                                ElseIf j_ < 18 And i_ < 18 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, j_, i_, 14)
                                ElseIf j_ = 18 And i_ < 18 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 15, i_, 14)
                                ElseIf j_ < 18 And i_ = 18 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, j_, 15, 14)
                                ElseIf j_ = 18 And i_ = 18 Then
                                    zasp(k_, j_, i_, ik_) = zaspt(k_, 15, 15, 14)
                                End If
                            End If

                            ' Only cells with both indexes under 19 are stored: 324 per (k_, ik_)
                            ' pair, 29160 records in k_, ik_, j_, i_ order. Right(Str(v),2) keeps
                            ' the last two characters, so 7 becomes " 7" (Str's leading space), 12
                            ' stays "12", and 123 would become "23".
                            If j_ < 19 And i_ < 19 Then
                                zakresTab.zakresAspektu = Microsoft.VisualBasic.Right(Str(zasp(k_, j_, i_, ik_)), 2)
                                FilePut(zaknum, zakresTab, xx) : xx += 1
                            End If

                        Next i_
                    Next j_
                Next ik_
            Next k_

            ' iw(5) and kondom take the new iwt5 exactly as in cmdOK_Click.
            iw(5) = iwt5                                               'aktualizacja tablicy i współczynnika oddziaływania
            kondom = iw(5) / 100

            ' The lblDom value is appended as the final record, number 29161, in the same
            ' two-character form.
            zakresTab.zakresAspektu = Microsoft.VisualBasic.Right(Str(iwt5), 2)
            FilePut(zaknum, zakresTab, xx)

            FileClose(zaknum) : zaknum = 0                          'Zamknięcie pliku zakresu aspektów

            Cursor = Cursors.Default

            MsgBox("Wybrany zakres odziaływania aspektów został zapisany do pliku " & cboZakres.Text & ".dat", MsgBoxStyle.Information, "Zakres oddziaływania aspektów")

            Me.Close()
            'Przywrócenie głównego okna
            frmAstrolog.Hide() : frmUstawienia.Show()
            frmAstrolog.Show() : tytuł = "" : frmAstrolog.Text = "ASTROLOG 4.2"
        End If
    End Sub
    ''' <summary>
    ''' iwt5 holds the pending value until one of the commit buttons copies it into iw(5).
    ''' </summary>
    Private Sub lblDom_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDom.ValueChanged
        iwt5 = lblDom.Value
    End Sub
    ''' <summary>
    ''' MouseEnter arms the flag, and the first MouseMove sets the tooltip text once and disarms it,
    ''' so SetToolTip is not called on every mouse movement; the OK and save buttons use the same
    ''' pair of handlers.
    ''' </summary>
    Private Sub cmdAnuluj_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAnuluj.MouseEnter
        ToolTip = True
    End Sub
    Private Sub cmdAnuluj_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdAnuluj.MouseMove
        If ToolTip = True Then ToolTip1.SetToolTip(cmdAnuluj, "Powrót do wczytanego zakresu aspektów Astrologa")
        ToolTip = False
    End Sub
    Private Sub cmdOK_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdOK.MouseEnter
        ToolTip = True
    End Sub
    Private Sub cmdOK_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdOK.MouseMove
        If ToolTip = True Then ToolTip1.SetToolTip(cmdOK, "Zmiana zakresu aspektów tylko w obecnej sesji Astrologa")
        ToolTip = False
    End Sub
    Private Sub cmdZapisz_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdZapisz.MouseEnter
        ToolTip = True
    End Sub
    Private Sub cmdZapisz_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdZapisz.MouseMove
        If ToolTip = True Then ToolTip1.SetToolTip(cmdZapisz, "Zmiana zakresu oddziaływania aspektów zapisana w pliku ustawień programu")
        ToolTip = False
    End Sub

    ''' <summary>
    ''' fraZbiorczy is enabled only while the box is checked. zaznaczLinie is re-run here and
    ''' whenever the cboKolWie selection or the row/column option changes.
    ''' </summary>
    Private Sub chkZbiorczy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkZbiorczy.CheckedChanged

        fraZbiorczy.Enabled = chkZbiorczy.Checked
        zaznaczLinie()

    End Sub
    Private Sub cboKolWie_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKolWie.SelectedIndexChanged
        zaznaczLinie()
    End Sub
    Private Sub optKolumna_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optKolumna.CheckedChanged
        zaznaczLinie()
    End Sub
    Private Sub optWiersz_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optWiersz.CheckedChanged
        zaznaczLinie()
    End Sub
    ''' <summary>
    ''' Copies lblWpisz into every one of lbl(0) to lbl(152) whose background is the light green or
    ''' light red marking colour, then recolours it light red. Because light red also qualifies,
    ''' pressing again rewrites the same cells.
    ''' </summary>
    Private Sub cmdWpisz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWpisz.Click

        For i As Short = 0 To 152
            If lbl(i).BackColor = Color.FromArgb(192, 255, 192) Or lbl(i).BackColor = Color.FromArgb(255, 192, 192) Then
                lbl(i).Value = lblWpisz.Value
                lbl(i).BackColor = Color.FromArgb(255, 192, 192)
            End If
        Next

    End Sub
    Private Sub cmdStandard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub
    Private Sub cmdStandard_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs)         'Przycisk nieaktywny
        ToolTip = True
    End Sub

End Class
