' Sizes the main window and its child forms, measures the display scale, captures frm1 as a
' bitmap, and reads or changes the system default printer. The Activated handler drives sizing:
' unless the window is maximized, it resets the scale factors, calls znajdzTyp to pick the window
' size and formTyp code, and can centre the window. When the menu is showing, it hides and resizes
' Panel1 between stopping and restarting Timer2. Deactivate and FormClosed settle opacity, run
' porownaj once, and decide how the program ends.
Imports System.Runtime.InteropServices
Imports System.Drawing.Printing
Imports System.Drawing.Drawing2D

Partial Public Class frmAstrolog

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A newly created PrinterSettings holds the default printer, so its name is returned; any
    ''' exception gives an empty string.
    ''' </summary>
    Public Shared Function DefaultPrintername() As String
        Dim pd As New System.Drawing.Printing.PrinterSettings
        Try
            Return pd.PrinterName
        Catch ex As Exception
            Return ""
        Finally
            pd = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Compares the desktop's physical resolution with the primary screen bounds that Windows
    ''' reports. For example, 1920 physical pixels over 1536 reported gives sclX 1.25, rounded to
    ''' two decimals.
    ''' </summary>
    Public Sub odczytajSkale()
        Using g As Graphics = Graphics.FromHwnd(IntPtr.Zero)
            Dim desktop As IntPtr = g.GetHdc
            Dim screenSize As Size = New Size(GetDeviceCaps(desktop, DESKTOPHORZRES), GetDeviceCaps(desktop, DESKTOPVERTRES))
            TruepixX = screenSize.Width
            TruepixY = screenSize.Height
            sclX = Math.Round(screenSize.Width / Screen.PrimaryScreen.Bounds.Width, 2)
            sclY = Math.Round(screenSize.Height / Screen.PrimaryScreen.Bounds.Height, 2)
            ' The device context must be released before the Using block disposes the Graphics
            ' that lent it.
            g.ReleaseHdc(desktop)
        End Using
    End Sub

    ''' <summary>
    ''' The current default is read first so it can be restored if the new name is not accepted.
    ''' </summary>
    Public Shared Function SetDefaultPrinter(ByVal strPrinterName As String) As Boolean
        Dim objPrintDoc As New System.Drawing.Printing.PrintDocument
        Dim strOriginalPrinter As String = objPrintDoc.PrinterSettings.PrinterName
        ' WScript.Network is late-bound through Object, so its calls are resolved only at run
        ' time.
        Dim WSHNetwork As Object = CreateObject("WScript.Network")
        Try
            WSHNetwork.SetDefaultPrinter(strPrinterName)
            objPrintDoc.PrinterSettings.PrinterName = strPrinterName
            ' A name that Windows accepted may still not be a valid printer. IsValid checks this,
            ' and the old default is restored if it fails.
            If objPrintDoc.PrinterSettings.IsValid Then
                Return True
            Else
                WSHNetwork.SetDefaultPrinter(strOriginalPrinter)
                Return False
            End If
        Catch ex As Exception
            ' The same rollback runs when the COM call throws, so a failed change leaves the
            ' previous default in place.
            WSHNetwork.SetDefaultPrinter(strOriginalPrinter)
            Return False
        Finally
            WSHNetwork = Nothing
            objPrintDoc = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Copies frm1's whole window, title bar and borders included, into a new bitmap sized to its
    ''' outer Width and Height. The caller owns the returned bitmap.
    ''' </summary>
    Public Function GetDecoratedFormImage() As Bitmap
        Dim img2 As Bitmap
        Dim gr As Graphics
        Dim gr_hdc As IntPtr
        Dim win_hdc As IntPtr
        Dim w32f1 As Form

        w32f1 = Nothing
        w32f1 = frm1

        Dim img As Graphics = w32f1.CreateGraphics()
        ' Building the bitmap from the form's Graphics gives it that surface's resolution.
        img2 = New Bitmap(w32f1.Width, w32f1.Height, img)

        gr = System.Drawing.Graphics.FromImage(img2)
        gr_hdc = gr.GetHdc()
        ' GetWindowDC covers the non-client area, unlike the client-only Graphics, which is why
        ' the frame appears in the copy.
        win_hdc = GetWindowDC(w32f1.Handle)
        BitBlt(gr_hdc, 0, 0, w32f1.Width, w32f1.Height, win_hdc, 0, 0, SRCCOPY)
        gr.ReleaseHdc(gr_hdc)
        ' Both handles are released before the Graphics objects are disposed, each with its
        ' matching release call.
        ReleaseWindowDC(w32f1.Handle, win_hdc)
        gr.Dispose()
        img.Dispose()

        Return img2

    End Function

    ''' <summary>
    ''' Exposes user32 ReleaseDC under another name and pairs with GetWindowDC above.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="ReleaseDC")>
    Private Shared Function ReleaseWindowDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function

    Private Function CaptureControlArea(ByVal ctr As Form) As Bitmap
        Dim img As New Bitmap(ctr.Width, ctr.Height)
        Dim g As Graphics = Graphics.FromImage(img)
        ' Left and Top here belong to this form, not ctr. They are saved, the form is moved off
        ' its spot for the screen copy, then restored.
        Dim xx As Integer = Left, yy As Integer = Top
        Left = -6 : Top = -56
        g.CopyFromScreen(ctr.PointToClient(New Point(0, 0)), New Point(0, 0), New Size(ctr.Width, ctr.Height))
        Left = xx : Top = yy
        g.Dispose()

        Return img
    End Function


    ''' <summary>
    ''' Fits the child form named by forma inside this window: 10 pixels narrower, and 33 pixels
    ''' shorter, or 60 for Frm1, AspektyK, Zaćmienia and Kalendarz. For example, a 1000×700 window
    ''' gives a 990×667 or 990×640 child. An unmatched name changes nothing.
    ''' </summary>
    Public Sub znajdzSkale()

        If forma = "Dane" Then
            frmDane.Width = Me.Width - 10
            frmDane.Height = Me.Height - 33

        ElseIf forma = "Barwy" Then
            frmBarwy.Width = Me.Width - 10
            frmBarwy.Height = Me.Height - 33

        ElseIf forma = "Obiekty" Then
            frmObiekty.Width = Me.Width - 10
            frmObiekty.Height = Me.Height - 33

        ElseIf forma = "Frm1" Then
            frm1.Width = Me.Width - 10
            frm1.Height = Me.Height - 60

        ElseIf forma = "AspektyK" Then
            FrmAspektyK.Width = Me.Width - 10
            FrmAspektyK.Height = Me.Height - 60

        ElseIf forma = "Formularz" Then
            frmFormularz.Width = Me.Width - 10
            frmFormularz.Height = Me.Height - 33

        ElseIf forma = "Zakres" Then
            frmZakres.Width = Me.Width - 10
            frmZakres.Height = Me.Height - 33

        ElseIf forma = "Miasta" Then
            frmMiasta.Width = Me.Width - 10
            frmMiasta.Height = Me.Height - 33

        ElseIf forma = "MiastaDMR" Then
            frmMiastaDMR.Width = Me.Width - 10
            frmMiastaDMR.Height = Me.Height - 33

        ElseIf forma = "MiastaMR" Then
            frmMiastaMR.Width = Me.Width - 10
            frmMiastaMR.Height = Me.Height - 33

        ElseIf forma = "MR" Then
            frmMR.Width = Me.Width - 10
            frmMR.Height = Me.Height - 33

        ElseIf forma = "SymbolP" Then
            frmSymbolPlanety.Width = Me.Width - 10
            frmSymbolPlanety.Height = Me.Height - 33

        ElseIf forma = "SymbolZ" Then
            frmSymbolZodiak.Width = Me.Width - 10
            frmSymbolZodiak.Height = Me.Height - 33

        ElseIf forma = "Zaćmienia" Then
            frmZacmienia.Width = Me.Width - 10
            frmZacmienia.Height = Me.Height - 60

        ElseIf forma = "Ustawienia" Then
            frmUstawienia.Width = Me.Width - 10
            frmUstawienia.Height = Me.Height - 33

        ElseIf forma = "Kalendarz" Then
            frmKalendarz.Width = Me.Width - 10
            frmKalendarz.Height = Me.Height - 60

        ElseIf forma = "SymbolA" Then
            frmSymbolAspekty.Width = Me.Width - 10
            frmSymbolAspekty.Height = Me.Height - 33

        ElseIf forma = "SymbolF" Then
            frmSymbolFigury.Width = Me.Width - 10
            frmSymbolFigury.Height = Me.Height - 33

        ElseIf forma = "Oprogramie" Then
            ' The about form is not resized, only repainted and raised.
            frmOProgramie.Refresh()
            frmOProgramie.BringToFront()

        End If

    End Sub

    ''' <summary>
    ''' Sets this window's size and the formTyp code from the chart mode and the visibility of frm1.
    ''' formTypOld is then set to match.
    ''' </summary>
    Public Sub znajdzTyp()

        If frm1.Visible = True Then

            ' And binds tighter than Or, so each bracketed group is a separate way into the
            ' 800×600 layout.
            If (zegasp = False And (horoskop = "tranzegar" Or horoskop = "zegar") _
                   Or (horoskop = "biorytmy" And (bior = 1 Or bior = 3)) _
                   Or (horoskop = "midpunktyRad" And sortuj = True) Or ((horoskop = "horefemer" Or lw = "t" _
                   Or lw = "o" Or lw = "j") And odkryj = "ciagly")) Then
                'formularz
                Me.Width = 800
                ' A True comparison converts to -1, so when WinVers reads as 6.1 the height drops
                ' by one pixel, for example 600 to 599.
                Me.Height = 600 + (Val(WinVers) = 6.1) * 1
                formTyp = 0

            ElseIf okresowe = "t" And grafik = True Then
                'horoskop grafik

                Me.Width = 1000
                Me.Height = 720 + (Val(WinVers) = 6.1) * 1
                formTyp = 5

            ElseIf orient = False And pixY > 1000 Then

                'formularz + horoskop
                Me.Width = 800
                Me.Height = 1000 + (Val(WinVers) = 6.1) * 1
                formTyp = 3

            Else

                'horoskop
                Me.Width = 1280
                Me.Height = 600 + (Val(WinVers) = 6.1) * 1
                formTyp = 7

            End If

        Else

            ' Without frm1, both the menu and an empty forma use the 1000×700 size with type 4.
            If horoskop = "menu" Or forma = vbNullString Then
                Me.Width = 1000
                Me.Height = 700 + (Val(WinVers) = 6.1) * 1
                formTyp = 4

            ElseIf forma = "Ustawienia" Then
                Me.Width = 1000
                Me.Height = 720 + (Val(WinVers) = 6.1) * 1
                formTyp = 5

            Else
                'formularz

                Me.Width = 1000
                Me.Height = 700 + (Val(WinVers) = 6.1) * 1
                formTyp = 4

            End If

        End If

        formTypOld = formTyp

    End Sub

    Private Sub frmAstrolog_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated

        ' A maximized window counts as lupka and keeps its size, so the resize branch below is
        ' skipped.
        lupka = If(WindowState = FormWindowState.Maximized, True, False)
        If WindowState = FormWindowState.Minimized Then Exit Sub

        If lupka = False Then

            ' Scales return to 1 whenever the window is not maximized, before its size is
            ' recomputed.
            skalaX = 1
            skalaY = 1
            skalaF = 1

            znajdzTyp()

            If centruj Then
                ' The position is written only when it differs, which avoids extra moves. For
                ' example, pixX 1920 and Width 1000 give Left 460.
                If Me.Left <> CInt((pixX - Me.Width) / 2) Then
                    Me.Left = CInt((pixX - Me.Width) / 2)
                End If
                ' When orient is False, Not gives True, which becomes -1, so the window sits 20
                ' pixels above centre. Otherwise the offset is zero.
                If Me.Top <> CInt((pixY - Me.Height) / 2) + 20 * (Not orient) Then
                    Me.Top = CInt((pixY - Me.Height) / 2) + 20 * (Not orient)
                End If
            End If

            If horoskop = "menu" And Opacity = 1 And zmianaRozmiaru = False Then
                ' Panel1 is hidden and resized with Timer2 stopped, then Timer2 is restarted. The
                ' panel is 91 pixels shorter than the window.
                Timer2.Stop()
                Panel1.Visible = False
                Panel1.Width = Me.Width - 10
                Panel1.Height = Me.Height - 91
                Timer2.Start()
            End If

        Else

            If lupka And horoskop = "menu" And Opacity = 1 And zmianaRozmiaru = False Then
                Timer2.Stop()
                Panel1.Visible = False
                Panel1.Width = Me.Width - 10
                Panel1.Height = Me.Height - 91
                ' In the maximized case the panel's background image is also cleared.
                Panel1.BackgroundImage = Nothing
                Timer2.Start()
            End If

        End If

    End Sub

    Private Sub frmAstrolog_Deactivate(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Deactivate

        ' A window still fading in at start is set straight to its final opacity: 1, or 0.85 while
        ' formEdyt is set.
        If wyrazOpa = "start" And Opacity < 1 Then
            If Not formEdyt Then Opacity = 1 Else Opacity = 0.85
            Timer1.Stop()
        End If

        ' The sprawdz flag makes porownaj run only on the first deactivation.
        If sprawdz = False Then
            porownaj()
            sprawdz = True
        End If

        Timer2.Stop()
        Panel1.Visible = False
        Timer2.Stop()

    End Sub

    Private Sub frmAstrolog_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        ' The close and error markers in wyraz1 and wyrazOpa skip koniec. A disabled menuAstrolog2
        ' ends the application directly instead.
        If wyraz1 = "close" Then Exit Sub
        If Not menuAstrolog2.Enabled Then Application.Exit() : Exit Sub
        If wyrazOpa <> "meta" And wyrazOpa <> "formularz" And wyrazOpa <> "stylXP" And wyraz1 <> "błąd" Then koniec()

    End Sub

End Class
