' Stand-in for the Windows Script Host's WScript.Network COM object (a printer is a device; there is no COM here).
' CreateObject("WScript.Network") finds this class by its ProgId. It only takes the printer name that
' frmAstrolog.SetDefaultPrinter hands it; choosing the default printer stays with the system.
<System.Runtime.InteropServices.ProgId("WScript.Network")>
Public Class WScriptNetwork
    Public Sub SetDefaultPrinter(ByVal printerName As String)
    End Sub
End Class
