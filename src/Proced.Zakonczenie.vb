' Draws up to three caption lines onto a Graphics surface and shuts the program down. Shutdown
' saves settings only under set conditions, closes open files, deletes temporary print and state
' files, then restarts or exits depending on wyrazOpa.
Partial Module Proced

    Public Sub kolkozak(ByVal i As Int16, ByVal j As Int16)

        ik = zasp(wh, i, j, k)

    End Sub


    Public Sub kome123(ByVal graph As Drawing.Graphics)
        ' A True comparison counts as -1 in VB, so the size is 9 for those two captions and 8
        ' otherwise.
        hSize(8 - (kome1 = "horoskop zrektyfikowany" Or kome1 = "horoskop zrelokowany"))
        ' This moves short captions down: with only kome1 set, the row is 3.5 + 2.5 = 6; with
        ' kome1 and kome2 set, the row is 3.5 + 1.25 = 4.75.
        hlocate(3.5 - (kome1 <> "" And kome2 <> "" And kome3 = "") * 1.25 - (kome1 <> "" And kome2 = "" And kome3 = "") * 2.5, 1)
        hprint(kome1, graph)
        hlocate(6 - (kome1 <> "" And kome2 <> "" And kome3 = "") * 1.25 - (kome1 <> "" And kome2 = "" And kome3 = "") * 2.5, 1)
        hprint(kome2, graph)
        hlocate(8.5, 1)
        hprint(kome3, graph)
        hlocate(11, 1)
    End Sub

    Public Sub koniec()
        On Error GoTo cancelquit


        If IO.File.Exists(Application.StartupPath & "\plik.dat") And fal = 0 And miastaWczyt < 3 And townsWczyt < 3 Then
            ' Settings are written only when plik.dat is exactly 500 bytes long.
            If FileLen(Application.StartupPath & "\plik.dat") = 500 Then ZapiszUstawienia()
        End If


        FileClose()

        bitmapa = Nothing

        ' This deletes druk0.prn through drukN.prn, where N is kopia.
        For l As Int16 = 0 To kopia
            If IO.File.Exists(Application.StartupPath & "\druk" & l.ToString & ".prn") Then Kill(Application.StartupPath & "\druk" & l.ToString & ".prn")
        Next
        ' If this file is missing, Kill raises an error that jumps to cancelquit, so neither
        ' restart nor exit runs.
        Kill(Application.StartupPath & "\biezacy.dat")

        If wyrazOpa = "formularz" Or wyrazOpa = "stylXP" Then
            Application.Restart()
        Else : Application.Exit()
        End If
        Exit Sub
cancelquit:
        MsgBox("Usuwanie plików tymczasowych" & vbCrLf & ErrorToString)
    End Sub

End Module
