' Writes comma-separated records to two open file numbers, driven by module-level state that
' callers set before each call. tranBadajAspekty groups consecutive calls that share the same i, k
' and j values into the parallel arrays znak, a, b and c. It hands a group to tranAnaliza when the
' key changes or lb is 3, and tranAnaliza prints an ASPEKTY header and quoted dotted dates to
' FileNum2. tranBadajDomy prints DOMY records to FileNum2 by comparing i and j with the previous
' values kept in lp and ld. tranInter prints one line per call to FileNum.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.FileIO
Partial Module Proced

    Public Sub tranAnaliza()
        Dim x As Integer
        Dim y As Integer
        Dim n As Integer
startdo:
        ' tranBadajAspekty bumps l before calling, so x is the number of stored entries: entry 1
        ' feeds the header and entries 2..x feed the dates.
        x = l - 1
        If (x > 0) Then
            Print(FileNum2, "ASPEKTY," & lp & "," & lk & "," & ld & "," & a(1) & "," & b(1) & "," & c(1) & ",")
            la = la + 1
        End If
        If (x = 1) Then
            ' Mid takes the two-character slot of ng for the index, e.g. dk = 0 gives characters
            ' 1-2; Trim$ drops the leading space Str$ adds to a positive year.
            Print(FileNum2, (Chr(34)) & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, 2 * mk + 1, 2) & "." & Trim$(Str$(yk)) & (Chr(34))) 'kule
            Print(FileNum2, "," & vbCrLf)
        ElseIf (x = 2) Then
            ' With two entries, znak "0" pairs the dk/mk/yk date with entry 2; otherwise entry 2
            ' is followed by an empty quoted field.
            If (znak(x) = "0") Then
                Print(FileNum2, (Chr(34)) & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, CByte(2 * mk + 1), 2) & "." & Trim$(Str$(yk)) & (Chr(34)))
                Print(FileNum2, ",")
                Print(FileNum2, (Chr(34)) & Mid(ng, 2 * a(x) + 1, 2) & "." & Mid(ng, 2 * b(x) + 1, 2) & "." & Trim$(Str$(c(x))) & (Chr(34)))
                Print(FileNum2, vbCrLf)
            Else
                Print(FileNum2, (Chr(34)) & Mid(ng, 2 * a(x) + 1, 2) & "." & Mid(ng, 2 * b(x) + 1, 2) & "." & Trim$(Str$(c(x))) & (Chr(34)))
                Print(FileNum2, "," & Chr(34) & Chr(34) & vbCrLf)
            End If
        ElseIf (x > 2) Then
            ' Finds the first entry from 2 whose znak is not "0", prints its date, then entries
            ' 2..y-1 as one quoted space-separated list.
            For y = 2 To x Step 1
                If (znak(y) <> "0") Then
                    Print(FileNum2, (Chr(34)) & Mid(ng, 2 * a(y) + 1, 2) & "." & Mid(ng, 2 * b(y) + 1, 2) & "." & Trim$(Str$(c(y))) & (Chr(34)))
                    Print(FileNum2, ",")
                    Print(FileNum2, (Chr(34)))
                    For n = 2 To y - 1 Step 1
                        Print(FileNum2, Mid(ng, 2 * a(n) + 1, 2) & "." & Mid(ng, 2 * b(n) + 1, 2) & "." & Trim$(Str$(c(n))) & " ")
                    Next
                    Print(FileNum2, (Chr(34)))
                    If (y < x) Then
                        ' Later entries shift down by y and are reprocessed from startdo. For
                        ' example, with l = 5, znak(2) = "0" and znak(3) not "0", entry 4 becomes
                        ' entry 1 and l becomes 2. The restart then prints a new header and takes
                        ' the x = 1 branch.
                        For n = y + 1 To x Step 1
                            znak(n - y) = znak(n)
                            a(n - y) = a(n)
                            b(n - y) = b(n)
                            c(n - y) = c(n)
                        Next
                        l = l - y
                        If (l <= 1) Then GoTo startdo
                        Print(FileNum2, vbCrLf)
                        GoTo startdo
                    Else
                        Print(FileNum2, vbCrLf)
                        Exit Sub
                    End If
                End If
            Next
            ' This is reached only when every entry 2..x has znak "0".
            Print(FileNum2, (Chr(34)) & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, 2 * mk + 1, 2) & "." & Trim$(Str$(yk)) & (Chr(34))) 'kule
            Print(FileNum2, ",")
            Print(FileNum2, (Chr(34)))
            For n = 2 To x Step 1
                Print(FileNum2, Mid(ng, 2 * a(n) + 1, 2) & "." & Mid(ng, 2 * b(n) + 1, 2) & "." & Trim$(Str$(c(n))) & " ")
            Next
            Print(FileNum2, (Chr(34)))
            Print(FileNum2, vbCrLf)
        End If
    End Sub

    Public Sub tranBadajAspekty()
        l = l + 1
        If (ld > 0) Then
            If (lb = 3) Then
                ' When lb is 3, l is not reset, so the current entry is stored below only if l
                ' already equals 1.
                tranAnaliza()
            ElseIf ((lp = i) And (lk = k) And (ld = j)) Then
                ' The code grows znak only past 15 and a, b and c only past 210, so it relies on
                ' the arrays already having room up to those bounds.
                If (l > 15) Then ReDim Preserve znak(l)
                znak(l) = znaczek
                If (l > 210) Then ReDim Preserve a(l), b(l), c(l)
                a(l) = des
                b(l) = mes
                c(l) = ys
            Else
                ' The key changed, so the finished group is flushed and the current entry restarts
                ' the group at slot 1.
                tranAnaliza()
                l = 1
            End If
        End If
        If (l = 1) Then
            znak(l) = znaczek
            a(l) = des
            b(l) = mes
            c(l) = ys
        End If
        lp = i
        lk = k
        ld = j
    End Sub

    Public Sub tranBadajDomy()
        If ((ld <> 0) Or (lb = 1)) Then
            ' ret toggles: the same-key branch sets "t", and the next record prints ld - 1.
            ' Because CShort(True) is -1, ld = 1 gives 1 - 1 + 12 = 12.
            If (ret = "t") Then
                Print(FileNum2, "DOMY," & lp & "," & (ld - 1 - 12 * (CShort(ld = 1))) & ",0," & dp & "," & mp & "," & yp & ",")
                ret = "n"
            ElseIf ((lp = i) And (ld = j)) Then
                Print(FileNum2, "DOMY," & lp & "," & CStr(ld) & ",0," & dp & "," & mp & "," & yp & ",")
                ret = "t"
            ElseIf (lp <> i) Or ((ld < j) And (ld <> 12)) Or ((ld > j) And (ld = 12)) Then
                Print(FileNum2, "DOMY," & lp & "," & ld & ",0," & dp & "," & mp & "," & yp & ",")
            Else
                Print(FileNum2, "DOMY," & lp & "," & CStr(j) & ",0," & dp & "," & mp & "," & yp & ",")
            End If
            ly = ly + 1
            ' A matching i takes the current date; a changed i takes the dk/mk/yk date.
            If (lp = i) Then
                Print(FileNum2, (Chr(34)) & Mid(ng, 2 * des + 1, 2) & "." & Mid(ng, 2 * mes + 1, 2) & "." & Trim$(Str$(ys)) & (Chr(34)) & "," & (Chr(34)) & (Chr(34)))
            Else
                Print(FileNum2, (Chr(34)) & Mid(ng, 2 * dk + 1, 2) & "." & Mid(ng, 2 * mk + 1, 2) & "." & Trim$(Str$(yk)) & (Chr(34)) & "," & (Chr(34)) & (Chr(34)))
            End If
            Print(FileNum2, vbCrLf)
        ElseIf (ld = 0) Then
        End If
        ' These become the previous values for the next call; lk is not updated here.
        dp = des
        mp = mes
        yp = ys
        lp = i
        ld = j
    End Sub

    Public Sub tranInter(ByVal h1 As Short)
        If (cykl = 4) Then
            ' CShort(lx = 1) is -1 when true, so this prints h1 + 15 when lx is 1.
            Print(FileNum, h1 - 15 * CShort(lx = 1))
        Else
            Print(FileNum, des)
        End If
        Print(FileNum, "," & mes & "," & ys & ",")
        If (l < 18 Or k = 7) Then
            Print(FileNum, "0,")
        Else
            ' l - 17 * Int((l - 1) / 17) wraps l into 1..17; for example, l = 20 gives 3 and l =
            ' 34 gives 17.
            Print(FileNum, zasp(3, j, CShort(l - 17 * Int((l - 1) / 17)), k + 1) & ",")
        End If
        Print(FileNum, j & ",")
        ' When k is 7 this field is left out, so the line has one field fewer.
        If (k < 7) Then
            Print(FileNum, k + 1 & ",")
        End If
        Print(FileNum, l - 17 * Int((l - 1) / 17) & vbCrLf)
        If (((l = 13) Or (l = 14)) And k = 0) Then
            Print(FileNum, "DOMY,")
            If (cykl = 4) Then
                Print(FileNum, h1 - 15 * CShort(lx = 1))
            Else
                Print(FileNum, des)
            End If
            ' The last field maps l = 13 to 13 - 12 = 1 and l = 14 to 14 - 4 = 10.
            Print(FileNum, "," & mes & "," & ys & ",0," & j & "," & l + 12 * CShort(l = 13) + 4 * CShort(l = 14) & vbCrLf)
        End If
    End Sub

End Module
