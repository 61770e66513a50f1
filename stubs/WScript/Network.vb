' Stand-in for WScript.Network, which is a Windows Script Host COM object and can't be had here.
' CreateObject("WScript.Network") finds this class through its ProgId. Only the member the
' program calls is here: SetDefaultPrinter records the printer as the default of this process.

<ProgId("WScript.Network")>
Public Class Network
    Public Shared DefaultPrinter As String = ""

    Public Sub SetDefaultPrinter(ByVal strPrinterName As String)
        DefaultPrinter = strPrinterName
    End Sub
End Class
