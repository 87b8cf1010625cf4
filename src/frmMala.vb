''' <summary>
''' Shows a stored chart copy. On paint it can first save the current print file as a numbered copy,
''' then it picks a copy by the caption's first three characters and redraws it through kopiaFormy.
''' </summary>
Public Class frmMala

    Private Sub frmMala_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim factor As New SizeF(1, 1)
        Me.Scale(factor)
        BackColor = frm1.BackColor
        ForeColor = frm1.ForeColor
        Width = frmAstrolog.Width
        Height = frmAstrolog.Height - 27
    End Sub

    Private Sub frmMala_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint
        If kopiuj Then
            Dim pliki(0) As Integer
            pliki(0) = druknum1
            FileClose(pliki)
            FileCopy(Application.StartupPath & "\druk0.prn", Application.StartupPath & "\druk" & kopia & ".prn")
            kopiaTab(CInt(kopia), 0) = lw
            If lw = "v" Then
                kopiaTab(CInt(kopia), 1) = astromapa
            Else
                kopiaTab(CInt(kopia), 1) = grafik.ToString
            End If
        End If
        kopiuj = False
        drukuj = False
        ' The caption must start with a number from 0 to 255 in three characters, for example
        ' "007" gives copy 7; other text makes CByte throw.
        kopiaAkt = CByte(Text.Substring(0, 3))
        If (kopiaTab(CInt(kopiaAkt), 0) = "v") Or (kopiaTab(CInt(kopiaAkt), 1) = "True") Then 'filtruj...
        Else
            ' drukuj was just cleared, so only the other terms decide; a True condition converts
            ' to -1, giving an offset of 68 - 63 = 5, while False leaves 68.
            e.Graphics.TranslateTransform(68 + 63 * CShort(orient And (Not drukuj) And Not (lw = "@" Or okresowe = "t" Or horoskop = "gwiazdySfer" Or horoskop = "figuryTranzyt" Or (lw = "m" And sortuj) Or orientacja = "V")), 0)
        End If
        kopiaFormy(e.Graphics)
    End Sub
End Class
