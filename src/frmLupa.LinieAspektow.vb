Option Strict Off
Option Explicit On

Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Linie aspektów w kole wewnętrznym lupy (promień o4, obrót stb): aspekty horoskopu liczy
    ''' aspekty(), kody pokazywanych par (i &gt; j) idą do tabAsp dla tabelki. Linie jak w
    ''' rysujLinie: 2, 3, 5 ciągłe, 4, 6, 7 kreskowane, 13 i 15 (tylko przy asma) kropkowane,
    ''' koniunkcja bez linii.
    ''' </summary>
    Private Sub linieAspektow(ByVal graph As Graphics)
        Dim i, j As Short
        Dim k As Byte
        Dim pioro As Pen
        aspekty()
        For i = 1 To 38
            For j = 1 To 20
                tabAsp(i, j) = 0
            Next j
        Next i
        For i = 2 To 20
            If Not widocznaLinia(i) Then Continue For
            For j = 1 To i - 1
                If Not widocznaLinia(j) Then Continue For
                k = av(i, j)
                If k = 0 Or k > 7 And Not ((k = 13 Or k = 15) And asma) Then Continue For
                tabAsp(i, j) = k
                If k = 1 Then Continue For
                mi = m0 - fnx(o4, stb + s1(i))
                ni = n0 + fny(o4, stb + s1(i))
                mj = m0 - fnx(o4, stb + s1(j))
                nj = n0 + fny(o4, stb + s1(j))
                If kolor = 0 Then
                    barwa = Color.Black
                ElseIf k = 2 Or k = 3 Or k = 5 Then
                    barwa = Color.Lime
                Else
                    barwa = Color.Red
                End If
                pioro = New Pen(barwa, 1.5!)
                If k = 4 Or k = 6 Or k = 7 Then
                    pioro.DashStyle = Drawing2D.DashStyle.Dash
                ElseIf k = 13 Or k = 15 Then
                    pioro.DashStyle = Drawing2D.DashStyle.Dot
                End If
                graph.DrawLine(pioro, CSng(mi + 7), CSng(ni + 11), CSng(mj + 7), CSng(nj + 11))
            Next j
        Next i
        barwa = atrament
    End Sub

    ''' <summary>
    ''' Czy obiekt i ma kropkę na kole wewnętrznym lupy (te same warunki co rysowanie kropek).
    ''' </summary>
    Private Function widocznaLinia(ByVal i As Short) As Boolean
        widocznaLinia = Not (i = 18 _
            Or i = 6 And Not wysCer Or i = 12 And Not wysEri Or i = 16 And Not wysCzK _
            Or i = 17 And Not wysChi Or i = 19 And Not wysVtx Or i = 20 And Not wysPkt _
            Or (i = 13 Or i = 14 Or i > 18) And bezdom = "t" _
            Or (i = 6 Or i = 11 Or i = 12 Or i = 17) And (yy1 < -1 Or yy1 >= 2500 Or s1(i) = 1000) _
            Or horoskop = "mundoskop" And (i = 13 Or i = 14 Or i = 16 Or i > 17))
    End Function

End Class
