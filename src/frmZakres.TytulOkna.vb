' Sets the caption of frmAstrolog to a fixed prefix followed by the chart type picked in the optH
' button group and the aspect picked in the optA group.
Option Strict Off
Option Explicit On

Partial Public Class frmZakres
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Events"
#End Region

#Region "Methods"
    ''' <summary>
    ''' Rebuilds the whole caption from the current button states each time it runs, so it can be
    ''' called repeatedly after any selection change.
    ''' </summary>
    Private Sub określAspekt()
        Dim aspekt As String = ""
        ' Both parts start empty, so a group with no checked button contributes nothing to the
        ' caption.
        Dim horoskop As String = ""

        ' Assigning rather than appending resets the caption, so the concatenation at the end
        ' never stacks text from earlier calls.
        frmAstrolog.Text = "ASTROLOG 4.2   ZAKRES ODDZIAŁYWANIA ASPEKTÓW - ORBY - "
        ' The first checked button in the tested order wins.
        If optH0.Checked = True Then
            horoskop = "HOROSKOP POJEDYNCZY"

        ElseIf optH1.Checked = True Then
            horoskop = "HOROSKOP KONTAKTOWY"

        ElseIf optH2.Checked = True Then
            horoskop = "HOROSKOP PORÓWNAWCZY"

        ElseIf optH3.Checked = True Then
            horoskop = "HOROSKOP TRANZYTOWY"

        ElseIf optH4.Checked = True Then
            horoskop = "PROGRESJE - DYREKCJE"

        End If

        If optA0.Checked = True Then
            aspekt = "KONIUNKCJA"

        ElseIf optA1.Checked = True Then
            aspekt = "PÓŁSEKSTYL"

        ElseIf optA2.Checked = True Then
            aspekt = "SEKSTYL"

        ElseIf optA3.Checked = True Then
            aspekt = "KWADRATURA"

        ElseIf optA4.Checked = True Then
            aspekt = "TRYGON"

        ElseIf optA5.Checked = True Then
            aspekt = "KWINKUNKS"

        ElseIf optA6.Checked = True Then
            aspekt = "OPOZYCJA"

        ElseIf optA7.Checked = True Then
            aspekt = "PÓŁKWINTYL"

        ElseIf optA8.Checked = True Then
            aspekt = "KWINTYL"

        ElseIf optA9.Checked = True Then
            aspekt = "TREDECYL"

        ElseIf optA10.Checked = True Then
            aspekt = "BIKWINTYL"

        ElseIf optA11.Checked = True Then
            aspekt = "SEPTYL"

        ElseIf optA12.Checked = True Then
            aspekt = "PÓŁKWADRAT"

        ElseIf optA13.Checked = True Then
            aspekt = "NONAGON"

        ElseIf optA14.Checked = True Then
            aspekt = "PÓŁTORAKWADRAT"

        End If

        ' For example, optH1 with optA3 gives "...ORBY - HOROSKOP KONTAKTOWY - KWADRATURA".
        frmAstrolog.Text = frmAstrolog.Text & horoskop & " - " & aspekt
    End Sub
#End Region

End Class
