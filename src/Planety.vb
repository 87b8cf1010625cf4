' Fills two shared lookup tables used elsewhere in the module. WczytajWladztwo sets rows 1 to 3 of
' the twelve-column table ds from iDruk(9). Value 3 reads those rows, and the flags dekCer and
' dekEri, from władztwo.txt in the startup folder, first writing a default file when that file is
' empty. Values 0, 1 and 2 pick built-in presets. Rows 4 to 6 are then always derived from rows 1
' to 3. WczytajPetle fills petleplanet with fixed constants, and the shared FileNum handle is left
' at 0 after the file path.
Option Strict Off
Option Explicit On
Partial Module Planety

    ''' <summary>
    ''' iDruk(9) must be set before the call. Values above 3 match no branch, so rows 1 to 3 keep
    ''' their earlier contents and only rows 4 to 6 are recomputed.
    ''' </summary>
    Public Sub WczytajWladztwo()
        Dim X As Byte
        Dim Y As Byte
        ' A missing file downgrades mode 3 to preset 2, so the file branch only runs when the file
        ' exists. The shared iDruk(9) itself is overwritten, not a local copy.
        If iDruk(9) = 3 And System.IO.File.Exists(Application.StartupPath & "\władztwo.txt") = False Then
            iDruk(9) = 2
        End If
        If iDruk(9) = 3 Then
            ' A nonzero FileNum is treated as a handle that may still be open and is closed for
            ' reuse; a zero FileNum gets a fresh free number.
            If FileNum > 0 Then
                FileClose(FileNum)
            Else
                FileNum = FreeFile()
            End If
            ' Append mode does not truncate, so LOF here reports the existing length and zero
            ' bytes marks an empty file.
            FileOpen(FileNum, Application.StartupPath & "\władztwo.txt", OpenMode.Append, OpenAccess.ReadWrite, OpenShare.Shared)
            If LOF(FileNum) = 0 Then
                ' Default table for an empty file: rows 1 and 3 equal preset 2 below, while row 2
                ' equals preset 0.
                ds(1, 1) = 5 : ds(1, 2) = 4 : ds(1, 3) = 3 : ds(1, 4) = 7 : ds(1, 5) = 1 : ds(1, 6) = 6 : ds(1, 7) = 9 : ds(1, 8) = 10 : ds(1, 9) = 11 : ds(1, 10) = 12 : ds(1, 11) = 8 : ds(1, 12) = 2
                ds(2, 1) = 0 : ds(2, 2) = 0 : ds(2, 3) = 6 : ds(2, 4) = 2 : ds(2, 5) = 8 : ds(2, 6) = 0 : ds(2, 7) = 12 : ds(2, 8) = 11 : ds(2, 9) = 0 : ds(2, 10) = 0 : ds(2, 11) = 0 : ds(2, 12) = 0
                ds(3, 1) = 1 : ds(3, 2) = 2 : ds(3, 3) = 11 : ds(3, 4) = 12 : ds(3, 5) = 10 : ds(3, 6) = 0 : ds(3, 7) = 4 : ds(3, 8) = 7 : ds(3, 9) = 8 : ds(3, 10) = 4 : ds(3, 11) = 5 : ds(3, 12) = 0
                dekCer = True
                dekEri = True
                FileClose(FileNum)
                ' Reopening in Output mode rewrites the file from the start.
                FileOpen(FileNum, Application.StartupPath & "\władztwo.txt", OpenMode.Output, OpenAccess.Write, OpenShare.Shared)
                For Y = 1 To 3
                    For X = 1 To 12
                        ' Each value is followed by a comma, giving 36 comma-terminated numbers
                        ' and then the two flags. The Input branch reads them back in the same
                        ' order, with Y outer and X inner.
                        Print(FileNum, ds(Y, X) & ",")
                        If X = 6 And ds(Y, X) > 0 Then dekCer = True Else If X = 12 And ds(Y, X) > 0 Then dekEri = True
                    Next
                Next
                Print(FileNum, dekCer & "," & dekEri)
                FileClose(FileNum)
                FileNum = 0
                MsgBox("Utworzono standardowy plik władztwa planetarnego", MsgBoxStyle.Information, "Brak pliku władztwo.txt ze zdefiniwanym władztwem")
            Else
                FileClose(FileNum)
                ' Fields are read in the order the default branch writes them, so a hand-edited
                ' file must keep 36 numbers followed by the two flags.
                FileOpen(FileNum, Application.StartupPath & "\władztwo.txt", OpenMode.Input)
                For Y = 1 To 3
                    For X = 1 To 12
                        Input(FileNum, ds(Y, X))
                    Next
                Next
                Input(FileNum, dekCer)
                Input(FileNum, dekEri)
            End If
            FileClose(FileNum)
            FileNum = 0
        ElseIf iDruk(9) < 3 Then
            ' Entries shared by presets 0, 1 and 2; the branches below fill the remaining columns.
            ' dekCer and dekEri are not touched on this path.
            ds(1, 1) = 5 : ds(1, 2) = 4 : ds(1, 3) = 3 : ds(1, 4) = 7 : ds(1, 5) = 1 : ds(1, 7) = 9 : ds(1, 8) = 10
            ds(2, 1) = 0 : ds(2, 2) = 0 : ds(2, 6) = 0 : ds(2, 9) = 0 : ds(2, 10) = 0 : ds(2, 11) = 0 : ds(2, 12) = 0
            ds(3, 1) = 1 : ds(3, 2) = 2 : ds(3, 4) = 12 : ds(3, 5) = 10 : ds(3, 6) = 0 : ds(3, 7) = 4 : ds(3, 8) = 7 : ds(3, 12) = 0
            If iDruk(9) = 0 Then
                ' Preset 0 leaves columns 9 to 12 of rows 1 and 3 at zero.
                ds(1, 6) = 0 : ds(1, 9) = 0 : ds(1, 10) = 0 : ds(1, 11) = 0 : ds(1, 12) = 0
                ds(2, 3) = 6 : ds(2, 4) = 2 : ds(2, 5) = 8 : ds(2, 7) = 12 : ds(2, 8) = 11
                ds(3, 3) = 6 : ds(3, 9) = 0 : ds(3, 10) = 0 : ds(3, 11) = 0
            ElseIf iDruk(9) = 1 Then
                ' Preset 1 puts 11, 12 and 8 in row 1 columns 9 to 11 and clears row 2 columns 5,
                ' 7 and 8.
                ds(1, 6) = 0 : ds(1, 9) = 11 : ds(1, 10) = 12 : ds(1, 11) = 8 : ds(1, 12) = 0
                ds(2, 3) = 6 : ds(2, 4) = 2 : ds(2, 5) = 0 : ds(2, 7) = 0 : ds(2, 8) = 0
                ds(3, 3) = 11 : ds(3, 9) = 8 : ds(3, 10) = 4 : ds(3, 11) = 5
            ElseIf iDruk(9) = 2 Then
                ' Preset 2 fills all twelve columns of row 1 and leaves row 2 entirely zero.
                ds(1, 6) = 6 : ds(1, 9) = 11 : ds(1, 10) = 12 : ds(1, 11) = 8 : ds(1, 12) = 2
                ds(2, 3) = 0 : ds(2, 4) = 0 : ds(2, 5) = 0 : ds(2, 7) = 0 : ds(2, 8) = 0
                ds(3, 3) = 11 : ds(3, 9) = 8 : ds(3, 10) = 4 : ds(3, 11) = 5
            End If
        End If
        ' Rows 4 to 6 hold each value moved six places round a 1 to 12 cycle. With Option Strict
        ' Off, a True comparison counts as -1, so a positive v gains 6 and a v above 6 then loses
        ' 12. For example, 5 gives 5+6 = 11, 9 gives 9+6-12 = 3, and 0 stays 0.
        For X = 1 To 12
            ds(4, X) = ds(1, X) - 6 * (ds(1, X) > 0) + 12 * (ds(1, X) > 6)
            ds(5, X) = ds(2, X) - 6 * (ds(2, X) > 0) + 12 * (ds(2, X) > 6)
            ds(6, X) = ds(3, X) - 6 * (ds(3, X) > 0) + 12 * (ds(3, X) > 6)
        Next
    End Sub

    ''' <summary>
    ''' Assigns petleplanet(i, j, k) for i 1 to 9, j 1 to 3 and k 0 to 5, which is 162 fixed values;
    ''' nothing is read or computed.
    ''' </summary>
    Public Sub WczytajPetle()
        'Tablice, okresy powtarzania określonych planet
        petleplanet(1, 1, 0) = 64
        petleplanet(1, 1, 1) = 34
        petleplanet(1, 1, 2) = 20
        petleplanet(1, 1, 3) = 7
        petleplanet(1, 1, 4) = 3
        petleplanet(1, 1, 5) = 1
        ' In 26 of the 27 rows the six values never rise as k goes from 0 to 5, and several rows
        ' end in zeros.
        petleplanet(1, 2, 0) = 5
        petleplanet(1, 2, 1) = 2
        petleplanet(1, 2, 2) = 0
        petleplanet(1, 2, 3) = 0
        petleplanet(1, 2, 4) = 0
        petleplanet(1, 2, 5) = 0

        petleplanet(1, 3, 0) = 40
        petleplanet(1, 3, 1) = 10
        petleplanet(1, 3, 2) = 6
        petleplanet(1, 3, 3) = 2
        petleplanet(1, 3, 4) = 1
        petleplanet(1, 3, 5) = 0

        petleplanet(2, 1, 0) = 38
        petleplanet(2, 1, 1) = 16
        petleplanet(2, 1, 2) = 10
        petleplanet(2, 1, 3) = 8
        petleplanet(2, 1, 4) = 6
        petleplanet(2, 1, 5) = 1
        petleplanet(2, 2, 0) = 14
        petleplanet(2, 2, 1) = 11
        petleplanet(2, 2, 2) = 9
        petleplanet(2, 2, 3) = 7
        petleplanet(2, 2, 4) = 2
        petleplanet(2, 2, 5) = 0

        petleplanet(2, 3, 0) = 13
        petleplanet(2, 3, 1) = 8
        petleplanet(2, 3, 2) = 7
        petleplanet(2, 3, 3) = 5
        petleplanet(2, 3, 4) = 0
        petleplanet(2, 3, 5) = 0

        petleplanet(3, 1, 0) = 24
        petleplanet(3, 1, 1) = 12
        petleplanet(3, 1, 2) = 8
        petleplanet(3, 1, 3) = 3
        petleplanet(3, 1, 4) = 3
        petleplanet(3, 1, 5) = 1
        petleplanet(3, 2, 0) = 9
        petleplanet(3, 2, 1) = 4
        petleplanet(3, 2, 2) = 4
        petleplanet(3, 2, 3) = 4
        petleplanet(3, 2, 4) = 1
        petleplanet(3, 2, 5) = 0

        petleplanet(4, 1, 0) = 69
        petleplanet(4, 1, 1) = 46
        petleplanet(4, 1, 2) = 33
        petleplanet(4, 1, 3) = 12
        petleplanet(4, 1, 4) = 8
        petleplanet(4, 1, 5) = 2
        petleplanet(4, 2, 0) = 16
        petleplanet(4, 2, 1) = 9
        petleplanet(4, 2, 2) = 7
        petleplanet(4, 2, 3) = 4
        petleplanet(4, 2, 4) = 3
        petleplanet(4, 2, 5) = 0

        petleplanet(5, 1, 0) = 64
        petleplanet(5, 1, 1) = 61
        petleplanet(5, 1, 2) = 57
        petleplanet(5, 1, 3) = 39
        petleplanet(5, 1, 4) = 19
        petleplanet(5, 1, 5) = 5
        petleplanet(5, 2, 0) = 26
        petleplanet(5, 2, 1) = 22
        petleplanet(5, 2, 2) = 14
        petleplanet(5, 2, 3) = 9
        petleplanet(5, 2, 4) = 6
        petleplanet(5, 2, 5) = 1
        petleplanet(5, 3, 0) = 46
        petleplanet(5, 3, 1) = 43
        petleplanet(5, 3, 2) = 36
        petleplanet(5, 3, 3) = 28
        petleplanet(5, 3, 4) = 15
        petleplanet(5, 3, 5) = 7

        petleplanet(6, 1, 0) = 90
        petleplanet(6, 1, 1) = 79
        petleplanet(6, 1, 2) = 63
        petleplanet(6, 1, 3) = 48
        petleplanet(6, 1, 4) = 27
        petleplanet(6, 1, 5) = 12
        petleplanet(6, 2, 0) = 34
        petleplanet(6, 2, 1) = 32
        petleplanet(6, 2, 2) = 29
        petleplanet(6, 2, 3) = 21
        petleplanet(6, 2, 4) = 12
        petleplanet(6, 2, 5) = 2

        petleplanet(7, 1, 0) = 91
        petleplanet(7, 1, 1) = 57
        petleplanet(7, 1, 2) = 35
        petleplanet(7, 1, 3) = 18
        petleplanet(7, 1, 4) = 4
        petleplanet(7, 1, 5) = 0
        petleplanet(7, 2, 0) = 28
        petleplanet(7, 2, 1) = 20
        petleplanet(7, 2, 2) = 11
        petleplanet(7, 2, 3) = 4
        petleplanet(7, 2, 4) = 1
        petleplanet(7, 2, 5) = 0
        petleplanet(7, 3, 0) = 59
        petleplanet(7, 3, 1) = 35
        petleplanet(7, 3, 2) = 18
        petleplanet(7, 3, 3) = 10
        petleplanet(7, 3, 4) = 2
        petleplanet(7, 3, 5) = 0

        petleplanet(8, 1, 0) = 38
        petleplanet(8, 1, 1) = 18
        petleplanet(8, 1, 2) = 7
        petleplanet(8, 1, 3) = 4
        petleplanet(8, 1, 4) = 1
        petleplanet(8, 1, 5) = 0
        petleplanet(8, 2, 0) = 17
        petleplanet(8, 2, 1) = 13
        petleplanet(8, 2, 2) = 6
        petleplanet(8, 2, 3) = 4
        petleplanet(8, 2, 4) = 1
        petleplanet(8, 2, 5) = 0
        petleplanet(8, 3, 0) = 32
        petleplanet(8, 3, 1) = 15
        petleplanet(8, 3, 2) = 5
        petleplanet(8, 3, 3) = 1
        petleplanet(8, 3, 4) = 0
        petleplanet(8, 3, 5) = 0

        ' The j = 3 rows for i = 3, 4 and 6 are set after the i = 8 block. Order does not matter,
        ' since each cell is assigned exactly once.
        petleplanet(3, 3, 0) = 12
        petleplanet(3, 3, 1) = 3
        petleplanet(3, 3, 2) = 3
        petleplanet(3, 3, 3) = 1
        petleplanet(3, 3, 4) = 1
        petleplanet(3, 3, 5) = 0

        petleplanet(4, 3, 0) = 45
        petleplanet(4, 3, 1) = 27
        petleplanet(4, 3, 2) = 11
        petleplanet(4, 3, 3) = 6
        petleplanet(4, 3, 4) = 4
        petleplanet(4, 3, 5) = 0

        ' The i = 9 rows track i = 1: j = 3 is identical, j = 1 differs only in its last two
        ' values (2, 0 instead of 3, 1), and j = 2 differs throughout.
        petleplanet(9, 1, 0) = 64
        petleplanet(9, 1, 1) = 34
        petleplanet(9, 1, 2) = 20
        petleplanet(9, 1, 3) = 7
        petleplanet(9, 1, 4) = 2
        petleplanet(9, 1, 5) = 0
        ' The only row whose values rise with k: 5 is followed by 7.
        petleplanet(9, 2, 0) = 5
        petleplanet(9, 2, 1) = 7
        petleplanet(9, 2, 2) = 4
        petleplanet(9, 2, 3) = 3
        petleplanet(9, 2, 4) = 2
        petleplanet(9, 2, 5) = 0
        petleplanet(9, 3, 0) = 40
        petleplanet(9, 3, 1) = 10
        petleplanet(9, 3, 2) = 6
        petleplanet(9, 3, 3) = 2
        petleplanet(9, 3, 4) = 1
        petleplanet(9, 3, 5) = 0

        petleplanet(6, 3, 0) = 44
        petleplanet(6, 3, 1) = 38
        petleplanet(6, 3, 2) = 32
        petleplanet(6, 3, 3) = 28
        petleplanet(6, 3, 4) = 23
        petleplanet(6, 3, 5) = 18
    End Sub

End Module
