''' <summary>
''' A splash form fades in on a timer, then runs Proced.Main, may force the screen resolution to
''' 1920 by 1080, and opens frmAstrolog. On load it also shows sumaLong in Menu142 when a 500-byte
''' plik.dat sits in the startup folder.
''' </summary>
Public Class frmWinieta
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ctr = 0
        ' At 0.004 per tick, full opacity takes about 250 ticks.
        Me.Opacity = Me.Opacity + 0.004
        If Me.Opacity = 1 Then
            Proced.Main()
            ' Stopping the timer keeps this block from running on later ticks.
            Timer1.Enabled = False

            ' When iDruk(18) is 2, the detected resolution is reported and then replaced by 1920
            ' by 1080.
            If iDruk(18) = 2 Then
                MsgBox("Odczytana rozdzielczość pozioma ekranu: " & pixX.ToString & vbCrLf & "Odczytana rozdzielczość pionowa ekranu: " & pixY.ToString & vbCrLf & "Przyjęto rozdzielczość 1920 * 1080", MsgBoxStyle.Information, "Deklarowana rozdzielczość ekranu")
                pixX = 1920
                pixY = 1080
            End If

            Me.Hide()
            frmAstrolog.Show()
            Me.Hide()
        End If
    End Sub
    Private Sub frmWinieta_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        framework = True
        Timer1.Start()
        ' nr licencji
        If (System.IO.File.Exists(Application.StartupPath & "\plik.dat")) Then
            If FileLen(Application.StartupPath & "\plik.dat") = 500 Then
                pliknum1 = FreeFile()
                ' Records are 4 bytes long, and the file is shared for read and write.
                FileOpen(pliknum1, Application.StartupPath & "\plik.dat", OpenMode.Random, OpenAccess.ReadWrite, OpenShare.Shared, 4)
                Roboczy.odczytajLong(5)
                Menu142.Visible = True
                ' sumaLong is read only after odczytajLong(5) has run on the open file.
                Menu142.Text = "Nr " & sumaLong
                FileClose(pliknum1)
                pliknum1 = Nothing
            End If
        End If
    End Sub
End Class
