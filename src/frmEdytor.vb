' Implements an editor window that loads a stored text file into a RichTextBox, choosing the file
' in Load from the shared chart-type and person-name values. While it is open, Load sets the
' shared formEdyt flag, resets the correction state and dims the main form. FormClosed undoes
' those steps and restores the main form's menus and windows. Activated and Resize keep the text
' box sized to the window, and the Open menu only records the path picked in a dialog.
Option Explicit On

Imports WindowsApplication.Proced
Imports WindowsApplication.Deklar

Public Class frmEdytor
    ''' <summary>
    ''' Holds the number returned by FreeFile for the file being read in Load. It is copied to a
    ''' local before FileClose.
    ''' </summary>
    Private edytnum As Integer
    ''' <summary>
    ''' Both colours start from the shared Deklar settings when the form instance is created, before
    ''' Load runs.
    ''' </summary>
    Private kolorTła As Color = Deklar.kolorekTla
    Private kolorTekstu As Color = Deklar.atrament
    Private nazwapliku As String

    ''' <summary>
    ''' Runs each time the form regains focus, so it resets the window to this fixed size and
    ''' overrides any size the user set. If the bracketed expression converts to -1, as a VB True
    ''' does, the height is 700 - 100 = 600; at 0 it stays 700. The text box then gets Width - 48 =
    ''' 942 and Height - 116 (584 or 484). Setting Width and Height here raises Resize, whose
    ''' different offsets are then overwritten by the lines below.
    ''' </summary>
    Private Sub frmEdytor_Activated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Activated

        Width = 990
        Height = 700 + 100 * (orient And Not Deklar.drukuj)
        RichTextBox1.Width = CInt(Width) - 48
        RichTextBox1.Left = 16
        RichTextBox1.Top = 50
        RichTextBox1.Height = CInt(Me.Height) - 116

    End Sub

    ''' <summary>
    ''' Reverses what Load set up: the shared file name, text buffer and correction flag are
    ''' cleared, and formEdyt goes back to False so other code sees the editor as closed. The main
    ''' form's opacity goes from 0.85 back to 1 on both branches.
    ''' </summary>
    Private Sub frmEdytor_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        cboRadix.Visible = False
        cboPorownawczy.Visible = False
        cboKontakt.Visible = False
        cboTranzyty.Visible = False
        cboSabian.Visible = False
        cboProgresje.Visible = False
        CurrentFileName = ""
        linia1 = ""
        korekta = 0
        RichTextBox1.Text = ""
        formEdyt = False
        ' An "edytor" chart value takes its own menu path. Any other value restores the menus with
        ' menuTak and, when lupka is set, re-sizes and shows the window that fits the okresowe
        ' setting.
        If horoskop = "edytor" Then
            frmAstrolog.Opacity = 1
            wczytajMenu(1)
            If lupka Then frmAstrolog.Show()
        Else
            frmAstrolog.Opacity = 1
            menuTak()
            If lupka Then
                If okresowe = "t" Then
                    ' Both child windows are sized 60 pixels shorter and 10 narrower than the main
                    ' form so they fit inside it.
                    FrmAspektyK.Height = frmAstrolog.Height - 60
                    FrmAspektyK.Width = frmAstrolog.Width - 10
                Else
                    frm1.Height = frmAstrolog.Height - 60
                    frm1.Width = frmAstrolog.Width - 10
                    wloz = True
                    frm1.Show()
                End If
                frmAstrolog.menuForm.Visible = True
                frmAstrolog.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Marks the editor as open before anything else, so shared code can see it during loading.
    ''' </summary>
    Private Sub frmEdytor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        formEdyt = True
        BackColor = kolorekTla
        RichTextBox1.BackColor = kolorekTla
        RichTextBox1.ForeColor = atrament

        optKobieta.Visible = True
        optMezczyzna.Visible = True
        kolorTła = frm1.BackColor
        optKobieta.BackColor = kolorekTla
        optMezczyzna.BackColor = kolorekTla
        optKobieta.ForeColor = atrament
        optMezczyzna.ForeColor = atrament

        ' Saved files go to the koment folder, while the Open dialog starts in opisy.
        SaveFileDialog1.InitialDirectory = Application.StartupPath & "\koment"
        optKobieta.Visible = True
        optMezczyzna.Visible = True


        lblFind.Visible = False
        txtFind.Visible = False
        chkFind.Visible = False
        cmdFind.Visible = False
        cmdFindAll.Visible = False
        txtRename.Visible = False
        lblRename.Visible = False
        cmdRename.Visible = False
        cmdRenameAll.Visible = False
        mnuFileSaveAs.Enabled = True

        CurrentFileName = ""
        korekta = 0
        linia1 = ""
        Dim p As Integer
        ' The ElseIf chain stops at its first match, so order matters. The two "sabiany" radix
        ' cases must come before the plain radix cases for the same names, or those would catch
        ' them first. If nothing matches, no file is read and the text box keeps whatever it held.
        ' FileOpen raises an exception if the chosen file is missing, and no handler here catches
        ' it, so the rest of Load would not run.
        If horoskop = "radix" And osoba1 = "Jan Kowalski" And odkryj = "sabiany" Then
            nazwapliku = Application.StartupPath & "\opisy\Sabian_Kowalski.txt"
            ' In the radix branches, the option for the other gender is disabled so only the
            ' matching one can be used.
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False

            ' FreeFile returns a file number not currently in use, so this read does not clash
            ' with other files the program has open.
            edytnum = FreeFile()          '' otwórz plik z opisem Kowalskiego
            FileOpen(edytnum, nazwapliku, OpenMode.Input)

            linia1 = ""
            Do Until EOF(edytnum)

                ' Each line gets vbCrLf appended, so a loaded text always ends with a line break;
                ' an empty file gives no text.
                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "radix" And osoba1 = "Zofia Malinowska" And odkryj = "sabiany" Then
            nazwapliku = Application.StartupPath & "\opisy\Sabian_Malinowska.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Malinowskiej
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "radix" And osoba1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\opisy\Kowalski Jan.txt"
            optMezczyzna.Checked = True
            optKobieta.Checked = False
            optKobieta.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Kowalskiego
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "radix" And osoba1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\opisy\Malinowska Zofia.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Malinowskiej
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "solariusz" And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\opisy\Solariusz Kowalski.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Kowalskiego
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "solariusz" And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\opisy\Solariusz Malinowska.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Malinowskiej
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf (horoskop = "tranzyty" Or horoskop = "tranzegar") And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\opisy\Zegar Kowalski.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Kowalskiego
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)

        ElseIf (horoskop = "tranzyty" Or horoskop = "tranzegar") And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\opisy\Zegar Malinowska.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Malinowskiej
            FileOpen(edytnum, nazwapliku, OpenMode.Input)

            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "tranzOkres" And osobaA1 = "Jan Kowalski" Then
            nazwapliku = Application.StartupPath & "\opisy\Tranzyty Kowalski.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Kowalskiego
            FileOpen(edytnum, nazwapliku, OpenMode.Input)

            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "tranzOkres" And osobaA1 = "Zofia Malinowska" Then
            nazwapliku = Application.StartupPath & "\opisy\Tranzyty Malinowska.txt"
            optKobieta.Checked = True
            optMezczyzna.Checked = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem Malinowskiej
            FileOpen(edytnum, nazwapliku, OpenMode.Input)

            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf horoskop = "partner" And (osobaA1 = "Jan Kowalski" And osobaB1 = "Zofia Malinowska" Or osobaA1 = "Zofia Malinowska" And osobaB1 = "Jan Kowalski") Then
            nazwapliku = Application.StartupPath & "\opisy\Partnerski.txt"
            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False

            edytnum = FreeFile()          '' otwórz plik z opisem
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        ElseIf Microsoft.VisualBasic.Left(horoskop, 7) = "kontakt" And (osobaA1 = "Jan Kowalski" And osobaB1 = "Zofia Malinowska" Or osobaA1 = "Zofia Malinowska" And osobaB1 = "Jan Kowalski") Then
            If horoskop = "kontaktKrot" Then
                nazwapliku = Application.StartupPath & "\opisy\Kontaktowy1.txt"
            ElseIf horoskop = "kontaktStar" Then
                nazwapliku = Application.StartupPath & "\opisy\Kontaktowy2.txt"

            ElseIf horoskop = "kontaktMlod" Then
                nazwapliku = Application.StartupPath & "\opisy\Kontaktowy3.txt"

            End If
            optKobieta.Checked = False
            optMezczyzna.Checked = False
            optKobieta.Enabled = False
            optMezczyzna.Enabled = False
            edytnum = FreeFile()          '' otwórz plik z opisem partnerskim
            FileOpen(edytnum, nazwapliku, OpenMode.Input)


            linia1 = ""
            Do Until EOF(edytnum)

                linia1 = linia1 + LineInput(edytnum) + vbCrLf

            Loop

            RichTextBox1.Text = linia1
            p = edytnum
            FileClose(p)
        End If
        mnuKorRadix.Visible = False
        mnuKorPartner.Visible = False
        mnuKontakt.Visible = False
        mnuKorTranzyty.Visible = False
        mnuKorSabian.Visible = False
        mnuOpisy.Visible = False
        ' The menu hiding above and menuNie run on every path, whether or not a file was loaded.
        menuNie()
        ' With lupka set, the main form is hidden and the editor fills the screen. Otherwise the
        ' main form stays visible but at 0.85 opacity until FormClosed sets it back to 1.
        If lupka Then
            frmAstrolog.Hide()
            WindowState = FormWindowState.Maximized
        Else
            WindowState = FormWindowState.Normal
        End If

        menuNie()
        frmAstrolog.Opacity = 0.85
    End Sub
    ''' <summary>
    ''' The gender options end up visible after this handler. The find and rename controls are
    ''' hidden again, as in Load.
    ''' </summary>
    Private Sub mnuFileOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileOpen.Click
        optKobieta.Visible = False
        optMezczyzna.Visible = False
        optKobieta.Visible = True
        optMezczyzna.Visible = True
        lblFind.Visible = False
        txtFind.Visible = False
        chkFind.Visible = False
        cmdFind.Visible = False
        cmdFindAll.Visible = False
        txtRename.Visible = False
        lblRename.Visible = False
        cmdRename.Visible = False
        cmdRenameAll.Visible = False

        ' When a correction session is active (korekta = 1), Save As is turned off and the text
        ' box is emptied before a new file is chosen. korekta is then reset to 0, so a second Open
        ' leaves Save As enabled.
        If korekta = 1 Then
            mnuFileSaveAs.Enabled = False
            RichTextBox1.Text = ""
        Else
            mnuFileSaveAs.Enabled = True
        End If

        CurrentFileName = ""
        korekta = 0
        linia1 = ""
        OpenFileDialog1.FileName = ""
        OpenFileDialog1.InitialDirectory = Application.StartupPath & "\opisy"
        ' Only the chosen path is kept in nazwapliku. If the dialog is cancelled, the previous
        ' value of nazwapliku stays.
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            nazwapliku = OpenFileDialog1.FileName

        End If
    End Sub

    ''' <summary>
    ''' Sizes the text box from the current window size first, then enforces a minimum of 800 by
    ''' 600. Setting Height or Width inside the handler raises Resize again, so the box is sized a
    ''' second time. For example, a height of 500 first gives a box height of 396; the form then
    ''' becomes 600, and the repeated handler gives 496. These offsets (Left 18, Height - 104)
    ''' differ from those in Activated, and the handler that ran last decides the layout.
    ''' </summary>
    Private Sub frmEdytor_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        RichTextBox1.Width = CInt(Width) - 48
        RichTextBox1.Left = 18
        RichTextBox1.Top = 50
        RichTextBox1.Height = CInt(Height) - 104
        If Height < 600 Then Me.Height = 600
        If Width < 800 Then Me.Width = 800
        Me.Refresh()
    End Sub
End Class
