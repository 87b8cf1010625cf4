' Stand-in for the Windows Script Host's WScript.Network COM object (there is no COM here).
' CreateObject("WScript.Network") finds this class by its ProgId. SetDefaultPrinter makes the named printer the
' user's default printer through CUPS, the print service on this host, as `lpoptions -d NAME` does; a name that
' is no printer leaves the default as it was. Mono keeps the default printer it read until the list of printers
' is read again, so the list is read after the change and a new PrintDocument reports the new default.
<System.Runtime.InteropServices.ProgId("WScript.Network")>
Public Class WScriptNetwork
    Public Sub SetDefaultPrinter(ByVal printerName As String)
        Dim lpoptions As New ProcessStartInfo("lpoptions", "-d """ & printerName & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Using proces As Process = Process.Start(lpoptions)
            proces.StandardOutput.ReadToEnd()
            proces.StandardError.ReadToEnd()
            proces.WaitForExit()
        End Using
        Dim drukarki = System.Drawing.Printing.PrinterSettings.InstalledPrinters
    End Sub
End Class
