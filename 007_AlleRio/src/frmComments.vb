' Runs a dialog for editing eight comment lines and an eight-row revision table with revision,
' date, by and description columns, where each cell is its own TextBox reached through an index
' accessor function. Every keyboard handler reads the row index from the sender's Tag, then uses
' those accessors to move focus up, down or across columns, so arrow keys and Enter walk the boxes
' like a grid. The form stores nothing itself: OK raises RefreshComment and the New Revision
' button raises NewRevision, leaving listeners to read or fill the boxes. A shared default
' instance lets callers reach one form through DefInstance.
Option Strict Off
Option Explicit On


Partial Public Class frmComments
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared default instance handed out by DefInstance; it is replaced whenever it is Nothing or
    ''' disposed.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmComments
    ''' <summary>
    ''' True only while the DefInstance getter is constructing, so the constructor knows to register
    ''' itself as the default.
    ''' </summary>
    Private Shared m_InitializingDefInstance As Boolean

    ''' <summary>
    ''' Raised by OK just before hiding, while the text boxes still hold what the user typed.
    ''' </summary>
    Public Event RefreshComment()
    Public Event NewRevision()

    Public Sub New()
        MyBase.New()
        ' A form becomes the default only if none exists yet, either because DefInstance is
        ' building it or because this form type declares the program's entry point; any exception
        ' from that reflection check is swallowed and the form is simply not registered.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        InitializeComponent()
    End Sub

    Public Shared Property DefInstance() As frmComments
        Get
            ' A disposed form cannot be shown again, so a closed default is rebuilt here rather
            ' than returned.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmComments()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmComments)
            m_vb6FormDefInstance = Value
        End Set
    End Property

    Private Sub frmComments_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' Fixed placement on every load: 150 pixels from the top and 20 from the left of the
        ' screen.
        Me.Top = 150
        Me.Left = 20
    End Sub

    Private Sub cmdCancel_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Hiding rather than closing keeps the form and its text alive, so the next show of the
        ' same instance still holds the earlier entries, and no event is raised.
        Me.Hide()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        RaiseEvent RefreshComment()
        Me.Hide()
    End Sub

    ''' <summary>
    ''' Comment lines move like a list: Down or Enter goes to the next line and Up to the previous,
    ''' stopping at rows 7 and 0 with no wrap.
    ''' </summary>
    Private Sub txtComment_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtComment0.KeyDown, txtComment1.KeyDown, txtComment2.KeyDown, txtComment3.KeyDown, txtComment4.KeyDown, txtComment5.KeyDown, txtComment6.KeyDown, txtComment7.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        ' Relies on each box's Tag holding its row number; with Option Strict Off the Tag is
        ' converted to Short here.
        Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                If Index < 7 Then txtComment(Index + 1).Focus()
            Case System.Windows.Forms.Keys.Up
                If Index > 0 Then txtComment(Index - 1).Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Auto-advance for full lines: once a box's text has reached its MaxLength, typing another
    ''' character sends focus to the next line, so a 60-character limit on row 2 moves the cursor to
    ''' row 3 on the 61st key.
    ''' </summary>
    Private Sub txtComment_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtComment0.KeyPress, txtComment1.KeyPress, txtComment2.KeyPress, txtComment3.KeyPress, txtComment4.KeyPress, txtComment5.KeyPress, txtComment6.KeyPress, txtComment7.KeyPress
        Dim KeyAscii As Short = Asc(e.KeyChar)
        Dim Index As Short = CType(sender, System.Windows.Forms.TextBox).Tag
        ' Key codes 8 (backspace) and 37 never trigger the jump, so editing a full line by
        ' backspacing stays in place.
        If (KeyAscii <> 8) And (KeyAscii <> 37) Then
            If txtComment(Index).TextLength >= txtComment(Index).MaxLength Then
                If Index < 7 Then
                    txtComment(Index + 1).Focus()
                End If
            End If
        End If
    End Sub

    Private Sub txtRevision_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRevision0.KeyDown, txtRevision1.KeyDown, txtRevision2.KeyDown, txtRevision3.KeyDown, txtRevision4.KeyDown, txtRevision5.KeyDown, txtRevision6.KeyDown, txtRevision7.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' Down or Enter from the last row, or from a row whose next box is hidden or
                ' disabled, jumps to row 0 of the date column, so focus runs down one column and
                ' then starts the next.
                If Index = 7 Then
                    txtRevDate0.Focus()
                Else
                    If txtRevision(Index + 1).Visible And txtRevision(Index + 1).Enabled Then
                        txtRevision(Index + 1).Focus()
                    Else
                        txtRevDate0.Focus()
                    End If
                End If
            Case System.Windows.Forms.Keys.Up
                If Index > 0 Then txtRevision(Index - 1).Focus()
            ' Right moves to the same row's date box; the revision column has no Left move because
            ' it is the first column.
            Case System.Windows.Forms.Keys.Right
                txtRevDate(Index).Focus()
        End Select
    End Sub

    Private Sub txtRevision_Leave(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles txtRevision0.Leave, txtRevision1.Leave, txtRevision2.Leave, txtRevision3.Leave, txtRevision4.Leave, txtRevision5.Leave, txtRevision6.Leave, txtRevision7.Leave
        ' Late-bound through Object: an empty revision box shows a message and takes focus back,
        ' so the user cannot leave a row without a revision number.
        If eventSender.text = "" Then
            MsgBox("Please specify revision number.")
            eventSender.focus()
        End If
    End Sub

    Private Sub txtRevDate_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtRevDate0.KeyDown, txtRevDate1.KeyDown, txtRevDate2.KeyDown, txtRevDate3.KeyDown, txtRevDate4.KeyDown, txtRevDate5.KeyDown, txtRevDate6.KeyDown, txtRevDate7.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' Same column pattern as revisions: the end of the date column leads to the first
                ' By box, Left and Right step to the neighbouring columns in the same row.
                If Index = 7 Then
                    txtBy0.Focus()
                Else
                    If txtRevDate(Index + 1).Visible And txtRevDate(Index + 1).Enabled Then
                        txtRevDate(Index + 1).Focus()
                    Else
                        txtBy0.Focus()
                    End If
                End If
            Case System.Windows.Forms.Keys.Up
                If Index > 0 Then txtRevDate(Index - 1).Focus()
            Case System.Windows.Forms.Keys.Right
                txtBy(Index).Focus()
            Case System.Windows.Forms.Keys.Left
                txtRevision(Index).Focus()
        End Select
    End Sub

    Private Sub txtBy_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtBy0.KeyDown, txtBy1.KeyDown, txtBy2.KeyDown, txtBy3.KeyDown, txtBy4.KeyDown, txtBy5.KeyDown, txtBy6.KeyDown, txtBy7.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' After the last usable By row, focus moves on to the first description box.
                If Index = 7 Then
                    txtDescription0.Focus()
                Else
                    If txtBy(Index + 1).Visible And txtBy(Index + 1).Enabled Then
                        txtBy(Index + 1).Focus()
                    Else
                        txtDescription0.Focus()
                    End If
                End If
            Case System.Windows.Forms.Keys.Up
                If Index > 0 Then txtBy(Index - 1).Focus()
            Case System.Windows.Forms.Keys.Left
                txtRevDate(Index).Focus()
            Case System.Windows.Forms.Keys.Right
                txtDescription(Index).Focus()
        End Select
    End Sub

    Private Sub txtDescription_KeyDown(ByVal eventSender As Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtDescription0.KeyDown, txtDescription1.KeyDown, txtDescription2.KeyDown, txtDescription3.KeyDown, txtDescription4.KeyDown, txtDescription5.KeyDown, txtDescription6.KeyDown, txtDescription7.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Index As Short = CType(eventSender, System.Windows.Forms.TextBox).Tag
        Select Case KeyCode
            Case System.Windows.Forms.Keys.Down, System.Windows.Forms.Keys.Enter
                ' The description column is last, so running off its bottom lands on OK, and only
                ' Left is handled for sideways moves.
                If Index = 7 Then
                    cmdOK.Focus()
                Else
                    If txtDescription(Index + 1).Visible And txtDescription(Index + 1).Enabled Then
                        txtDescription(Index + 1).Focus()
                    Else
                        cmdOK.Focus()
                    End If
                End If
            Case System.Windows.Forms.Keys.Up
                If Index > 0 Then txtDescription(Index - 1).Focus()
            Case System.Windows.Forms.Keys.Left
                txtBy(Index).Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Maps a row number to one of eight separately declared boxes; any value other than 1 to 7,
    ''' including negatives or 8 and above, falls to Case Else and returns row 0, so txtComment(9)
    ''' gives txtComment0. The four accessors below follow the same rule.
    ''' </summary>
    Public Function txtComment(ByVal intIndex As Short) As System.Windows.Forms.TextBox
        Select Case intIndex
            Case 7
                txtComment = txtComment7
            Case 6
                txtComment = txtComment6
            Case 5
                txtComment = txtComment5
            Case 4
                txtComment = txtComment4
            Case 3
                txtComment = txtComment3
            Case 2
                txtComment = txtComment2
            Case 1
                txtComment = txtComment1
            Case Else
                txtComment = txtComment0
        End Select
    End Function

    ''' <summary>
    ''' Row-to-box lookup for the revision column, used by the navigation handlers to step between
    ''' rows.
    ''' </summary>
    Public Function txtRevision(ByVal intIndex As Short) As System.Windows.Forms.TextBox
        Select Case intIndex
            Case 7
                txtRevision = txtRevision7
            Case 6
                txtRevision = txtRevision6
            Case 5
                txtRevision = txtRevision5
            Case 4
                txtRevision = txtRevision4
            Case 3
                txtRevision = txtRevision3
            Case 2
                txtRevision = txtRevision2
            Case 1
                txtRevision = txtRevision1
            Case Else
                txtRevision = txtRevision0
        End Select
    End Function

    ''' <summary>
    ''' Row-to-box lookup for the date column, reached by Down, Up and by Right from a revision box.
    ''' </summary>
    Public Function txtRevDate(ByVal intIndex As Short) As System.Windows.Forms.TextBox
        Select Case intIndex
            Case 7
                txtRevDate = txtRevDate7
            Case 6
                txtRevDate = txtRevDate6
            Case 5
                txtRevDate = txtRevDate5
            Case 4
                txtRevDate = txtRevDate4
            Case 3
                txtRevDate = txtRevDate3
            Case 2
                txtRevDate = txtRevDate2
            Case 1
                txtRevDate = txtRevDate1
            Case Else
                txtRevDate = txtRevDate0
        End Select
    End Function

    ''' <summary>
    ''' Row-to-box lookup for the By column, between the date and description columns.
    ''' </summary>
    Public Function txtBy(ByVal intIndex As Short) As System.Windows.Forms.TextBox
        Select Case intIndex
            Case 7
                txtBy = txtBy7
            Case 6
                txtBy = txtBy6
            Case 5
                txtBy = txtBy5
            Case 4
                txtBy = txtBy4
            Case 3
                txtBy = txtBy3
            Case 2
                txtBy = txtBy2
            Case 1
                txtBy = txtBy1
            Case Else
                txtBy = txtBy0
        End Select
    End Function

    ''' <summary>
    ''' Row-to-box lookup for the description column, the last one before OK.
    ''' </summary>
    Public Function txtDescription(ByVal intIndex As Short) As System.Windows.Forms.TextBox
        Select Case intIndex
            Case 7
                txtDescription = txtDescription7
            Case 6
                txtDescription = txtDescription6
            Case 5
                txtDescription = txtDescription5
            Case 4
                txtDescription = txtDescription4
            Case 3
                txtDescription = txtDescription3
            Case 2
                txtDescription = txtDescription2
            Case 1
                txtDescription = txtDescription1
            Case Else
                txtDescription = txtDescription0
        End Select
    End Function

    Private Sub btnNewRevision_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewRevision.Click
        ' Only signals the request; whatever listener handles NewRevision decides how rows are
        ' filled or enabled.
        RaiseEvent NewRevision()
    End Sub
End Class
