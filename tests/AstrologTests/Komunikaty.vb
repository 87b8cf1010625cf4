' MsgBox opens a modal window that waits for a click. While a test runs, this timer answers each such window
' with its default button and keeps its text, so that a test can see which message the program gave.
Module Komunikaty
    Public Teksty As New List(Of String)
    Private WithEvents zegarek As Timer

    Public Sub Odpowiadaj()
        Teksty.Clear()
        If zegarek Is Nothing Then zegarek = New Timer With {.Interval = 50}
        zegarek.Start()
    End Sub

    Private Sub zegarek_Tick(sender As Object, e As EventArgs) Handles zegarek.Tick
        For Each okno As Form In Application.OpenForms.Cast(Of Form).ToList()
            If okno.GetType().Name.Contains("MessageBox") Then
                Dim pole = okno.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Teksty.Add(okno.Text & ": " & If(pole Is Nothing, "", CStr(pole.GetValue(okno))))
                Dim przyciski = okno.GetType().GetField("buttons", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                Dim domyslny = okno.GetType().GetField("msgbox_default", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If przyciski Is Nothing Or domyslny Is Nothing Then okno.Close() Else CType(przyciski.GetValue(okno), Button())(CInt(domyslny.GetValue(okno)) \ 256).PerformClick()
            End If
        Next
    End Sub
End Module
