' Keeps a single live MainForm behind a shared, lazily created instance and relays two button
' clicks to listeners as events. Callers reach the form through Instance, which builds a new one
' whenever the held form is missing or disposed.
Namespace App.RevisionViewer
Partial Friend Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Dialog Code "

    Public Shared Property Instance() As MainForm
        Get
            'ensure dialogform only exists in one instance
            If _instance Is Nothing OrElse _instance.IsDisposed = True Then
                ' _isLoaded is True only for the span of the New call and is reset as soon as
                ' construction returns.
                _isLoaded = True
                _instance = New MainForm
                _isLoaded = False
            End If
            Return _instance
        End Get
        Set(ByVal value As MainForm)
            ' Assigning Nothing here makes the next Get build a fresh form.
            _instance = value
        End Set
    End Property

#End Region

#Region " Public Events "

    Public Event Opened As CloseHandler
    Public Event Refreshed As RefreshedHandler
    Public Event Saving As CustomerModel
    Public Event Saved As FileModel
    Public Event Loading As ActionHandler
    Public Event SelectionValidated As CellSelectHandler
    Public Event Navigated As CaseModel
    Public Event Resized As ResizedHandler
    Public Event Moved As CreatedModel
    Public Event Painted As CallHandler
    Public Event Scrolled As ScrolledHandler
    Public Event ViewClosed As ClosedHandler
    Public Event ViewFocused As ExitHandler
    Public Event Rendered As RenderedHandler
    Public Event Exited As ActivateHandler

#End Region

#Region " Event Handlers "

    ''' <summary>
    ''' Listeners of ViewClosed receive no arguments; the sender and event args are dropped.
    ''' </summary>
    Private Sub OnHostClosed(ByVal o As Object, ByVal s As EventArgs) Handles cmdChangeDir.Click

        RaiseEvent ViewClosed()
    End Sub

    ''' <summary>
    ''' The cmdExit click is passed on only as the Opened event.
    ''' </summary>
    Private Sub OnHostOpened(ByVal o As Object, ByVal s As EventArgs) Handles cmdExit.Click

        RaiseEvent Opened()
    End Sub

#End Region

End Class
End Namespace
