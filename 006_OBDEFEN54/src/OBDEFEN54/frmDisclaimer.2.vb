Namespace OBDEFEN54
Partial Friend Class frmDisclaimer
    ''' <summary>
    ''' The program's start: the disclaimer is shown as the default instance, and the message loop
    ''' runs on its own, since the disclaimer closes itself once the case list is up and the program
    ''' ends through ExitObdeFen. Closed while the licence is refused (I AGREE disabled), it ends
    ''' the program as QUIT does.
    ''' </summary>
    <STAThread()> Public Shared Sub Main()
        Application.EnableVisualStyles()
        AddHandler DefInstance.FormClosed, Sub(sender, e) If Not DirectCast(sender, frmDisclaimer).cmdOK.Enabled Then End
        DefInstance.Show()
        Application.Run()
    End Sub
End Class
End Namespace
