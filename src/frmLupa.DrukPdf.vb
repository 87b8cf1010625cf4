' Prints the magnified chart through a PDF printer: the current printer if its name contains "pdf"
' in any letter case, or else the first installed printer whose name does. The shared flags pdf
' and drukuj are raised only for the print run. atrament is black during printing, and atrament
' and lupka are restored at the end. With zapisPDF set, the output goes to the file named by
' sciezynka.
Partial Public Class frmLupa
    Inherits System.Windows.Forms.Form

    Private Sub imgPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles imgPDF.Click
        Dim Printer As String = PrintDocument1.PrinterSettings.PrinterName
        Dim option1 As Boolean = lupka
        Dim kolor As Color = atrament
        pdf = False
        atrament = Color.Black
        drukuj = False
        ' Slides a three-character window along the name, so "MyPDF" (length 5) checks positions 1
        ' to 3 and matches "PDF" at position 3; names shorter than three characters skip the loop
        ' entirely.
        For el As Int16 = 1 To Len(Printer) - 2
            wyraz = Mid(Printer, el, 3)
            If LCase(wyraz) = "pdf" Then
                pdf = True
                Exit For
            End If
        Next
        If Not pdf Then
            Dim PrinterName As String
            Dim EL2 As Int16
            For Each PrinterName In System.Drawing.Printing.PrinterSettings.InstalledPrinters
                For EL2 = 1 To Len(PrinterName) - 2
                    wyraz = Mid(PrinterName, EL2, 3)
                    If LCase(wyraz) = "pdf" Then
                        Dim tak As Integer
                        tak = MsgBox("Znaleziono drukarkę PDF, czy chcesz ustawić ją jako domyslną aby zapisywać obrazy horoskopów w lepszym jakościowo formacie pdf ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Zmiana drukarki PDF na domyślną")
                        ' 6 is MsgBox's Yes result; on No the found printer is still used for this
                        ' job but does not become the default.
                        If tak = 6 Then frmAstrolog.SetDefaultPrinter(PrinterName)
                        Printer = PrinterName
                        pdf = True
                        Exit For
                    End If
                Next EL2
                If pdf = True Then Exit For
            Next
        End If
        If pdf = True Then
            If zapisPDF = True Then sciezkaPDF()
            drukuj = True
            With PrintDocument1
                ' From here on, the settings are a copy of those from PrintDialog1, with the PDF
                ' printer found above.
                .PrinterSettings = PrintDialog1.PrinterSettings.Clone()
                ' Because the settings were cloned, changing the printer name here leaves
                ' PrintDialog1's own settings untouched.
                .PrinterSettings.PrinterName = Printer
                If (pdf) And (zapisPDF) Then
                    .PrinterSettings.PrintToFile = True
                    .PrinterSettings.DefaultPageSettings.Landscape = True
                    .PrinterSettings.PrintFileName = sciezynka
                    .Print()
                    MsgBox("Obraz powiększonego horoskopu zapisano w pliku " & sciezynka, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Zapis powiększonego horoskopu do pliku PDF")
                Else
                    .PrintController = New System.Drawing.Printing.StandardPrintController() 'cichy tryb bez dialogów
                    .Print()
                End If
            End With
        Else
            MsgBox("Nie znaleziono drukarki PDF", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "Zapis do pliku PDF")
        End If
        ' Points the document back at the dialog's settings object, dropping the PDF printer and
        ' print-to-file changes made on the clone.
        PrintDocument1.PrinterSettings = PrintDialog1.PrinterSettings
        drukuj = False
        pdf = False
        lupka = option1
        atrament = kolor
    End Sub
End Class
