Namespace OBDEFEN54
Partial Friend Class frmDisclaimer
    ''' <summary>
    ''' The program's start: the disclaimer is shown as the default instance, and the message loop
    ''' runs on its own, since the disclaimer closes itself once the case list is up and the program
    ''' ends through ExitObdeFen.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.EnableVisualStyles()
        DefInstance.Show()
        Application.Run()
    End Sub
End Class
End Namespace
