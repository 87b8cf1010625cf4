' Shows an about dialog that lists the user's details, serial number, purchase data and USB key
' number, built from values held outside this class. The shared flag wyrazOpa tells the timer
' which way to fade. Loading sets it to fade in; the OK button sets it to fade out and then close.
Imports System.Drawing.Drawing2D
Imports Microsoft.Win32
Public Class frmOProgramie
    Inherits System.Windows.Forms.Form

    Private info As String

    Private Sub frmOProgramie_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With the dark grey background choice, the background image is removed.
        If wybraneTlo = Color.FromArgb(64, 64, 64) Then
            BackgroundImage = Nothing
        End If
        wyrazOpa = "start"
        info = "UŻYTKOWNIK:" + vbCrLf
        ' In Visual Basic, Nothing compares equal to an empty string, so blank or all-space fields
        ' are left out.
        If Trim(nazwisko) <> Nothing _
            Then info = info & Trim(nazwisko) & vbCrLf
        If Trim(miejsc) <> Nothing _
            Then info = info & Trim(miejsc) & vbCrLf
        If Trim(adres) <> Nothing _
            Then info = info & Trim(adres) & vbCrLf
        info = info & "Wersja 4.2 DEMO" & suma12 & vbCrLf & "Nr programu: " & serialNo & vbCrLf & "Data zakupu programu: " & zakup & vbCrLf
        ' The update date is shown only when it differs from the purchase date.
        If zakup <> haslo _
            Then info = info & "Data ostatniej atualizacji: " & haslo & vbCrLf
        info = info & "Nr klucza USB: " & klucz
        lblUzytkownik.Text = info
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        wyrazOpa = "meta"
        Timer1.Start()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If wyrazOpa = "meta" Then
            ' At 0.01 per tick, the form goes from fully opaque to closing in about 100 ticks.
            Opacity -= 0.01
            If Opacity < 0.01 Then
                Close()
            End If
        ElseIf wyrazOpa = "start" Then
            Opacity += 0.004
            ' Opacity is capped at 1 when it is set, so repeated 0.004 steps end at exactly 1 and
            ' the test matches.
            If Opacity = 1 Then
                Timer1.Stop()
            End If

        End If
    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub
End Class
