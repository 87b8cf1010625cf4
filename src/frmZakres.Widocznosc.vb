' Sets or clears the form's background image whenever its visibility changes, recording in wejscie
' whether the image was cleared.
Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

    Private Sub frmZakres_VisibleChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.VisibleChanged
        If Me.Visible And Deklar.forma = "Zakres" Then
            If Deklar.wybraneTlo <> Color.FromArgb(64, 64, 64) Then Me.BackgroundImage = My.Resources.niebo_blue
            wejscie = False
        ElseIf Deklar.lupka And Deklar.forma <> "Zakres" And Not Me.Visible Then
            Me.BackgroundImage = Nothing
            wejscie = True
        End If
    End Sub
End Class
