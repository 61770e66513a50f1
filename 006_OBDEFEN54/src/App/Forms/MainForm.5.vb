' Keeps one shared main form, creating it lazily, and turns button clicks and case-label
' double-clicks into form-level events that other code subscribes to. IsInitialized is True only
' while GetInstance constructs a new form.
Namespace App.Forms
    Partial Friend Class MainForm
        Inherits Form

        ''' <summary>
        ''' A new form is built when none exists or the previous one was disposed, so closing the
        ''' form never hands back a dead instance.
        ''' </summary>
        Public Shared Function GetInstance() As MainForm
            If Instance Is Nothing OrElse Instance.IsDisposed Then
                IsInitialized = True
                Instance = New MainForm
                IsInitialized = False
            End If
            Return Instance
        End Function

        ''' <summary>
        ''' Replaces the shared form directly; GetInstance returns it until it is disposed.
        ''' </summary>
        Public Shared Sub SetInstance(o As MainForm)
            Instance = o
        End Sub

#Region "KGT_Events & Delegates"

        Public Event Opened As ClosingHandler

        Public Event Saved As SavedHandler

        Public Event [Case] As CaseRecord

        Public Event File As FileRecord

        Public Event Reset As ResetHandler

        Public Event Customer As CellClickedHandler

        Public Event Changed As ChangedHandler

        Public Event Modified As ModifiedRecord

        Public Event Options As CallSelectedHandler

        Public Event Resized As BusyActionHandler

        Public Event Tapped As CancelHandler

        Public Event Refreshed As RefreshedHandler

        Public Event Filter As FilterRecord

        Public Event Export As CompleteHandler

        ''' <summary>
        ''' Each button handler raises its event with no arguments, so subscribers cannot tell which
        ''' control fired.
        ''' </summary>
        Private Sub RaiseTapped(o As Object, s As EventArgs) Handles cmdChangeDir.Click
            RaiseEvent Tapped()
        End Sub

        Private Sub RaiseOpened(o As Object, s As EventArgs) Handles cmdExit.Click
            RaiseEvent Opened()
        End Sub

        Private Sub RaiseReset(o As Object, s As EventArgs) Handles cmdNewQuote.Click
            RaiseEvent Reset()
        End Sub

        ''' <summary>
        ''' No Handles clause here, so it runs only when wired or called elsewhere.
        ''' </summary>
        Public Sub RaiseHighlighted(o As Object, s As EventArgs)
            RaiseEvent Export()
        End Sub

        ''' <summary>
        ''' One handler serves all 27 case labels; each label's Tag supplies the number passed on,
        ''' so a Tag of "12" raises File with 12.
        ''' </summary>
        Private Sub LblCase_DoubleClick(o As Object, s As EventArgs) Handles lblCase0.DoubleClick, lblCase1.DoubleClick, lblCase2.DoubleClick, lblCase3.DoubleClick, lblCase4.DoubleClick, lblCase5.DoubleClick, lblCase6.DoubleClick, lblCase7.DoubleClick, lblCase8.DoubleClick, lblCase9.DoubleClick, lblCase10.DoubleClick, lblCase11.DoubleClick, lblCase12.DoubleClick, lblCase13.DoubleClick, lblCase14.DoubleClick, lblCase15.DoubleClick, lblCase16.DoubleClick, lblCase17.DoubleClick, lblCase18.DoubleClick, lblCase19.DoubleClick, lblCase20.DoubleClick, lblCase21.DoubleClick, lblCase22.DoubleClick, lblCase23.DoubleClick, lblCase24.DoubleClick, lblCase25.DoubleClick, lblCase26.DoubleClick
            RaiseEvent File(CShort(CType(o, Label).Tag))
        End Sub

#End Region

    End Class
End Namespace
