' A modal dialog that collects either a load-copy range or a tower/case name and returns the
' answer through the ReturnFromCopy event. Callers choose a mode with one of the OpenFor methods,
' which set mintCallCode, arrange the controls and then block in ShowDialog. OK hides the form and
' raises the event with the fields that mode selects, while Cancel raises it with "Cancel" as the
' third argument. A caller must handle the event before opening the form, because the result
' arrives only through it. The form is hidden rather than closed, so the shared instance keeps its
' control values between uses.
Option Strict Off
Option Explicit On

Public Class frmLoadCopy
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Mode set by each OpenFor method: 1 is load copy and 2 is a tower/case name; with any other
    ''' value, OK raises no event.
    ''' </summary>
    Private mintCallCode As Short
    Public Event ReturnFromCopy(ByVal strSource As String, ByVal strFrom As String, ByVal strTo As String, ByVal isDesign As Boolean)

    Public Sub New()
        MyBase.New()
        ' Only a construction made from inside DefInstance while no default exists becomes the
        ' shared instance; other constructions leave the default alone.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            End If
        End If
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmLoadCopy
    Private Shared m_InitializingDefInstance As Boolean
    Public Shared Property DefInstance() As frmLoadCopy
        Get
            ' A missing or disposed default is replaced, so the getter always returns an
            ' undisposed form.
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmLoadCopy()
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmLoadCopy)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region

    Private Sub cmdCancel_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdCancel.Click
        ' Cancel is signalled only by strTo = "Cancel" with empty source and from, so a handler
        ' must test that argument before using the others.
        RaiseEvent ReturnFromCopy("", "", "Cancel", False)
        Me.Hide()
    End Sub

    Private Sub cmdOK_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdOK.Click
        Me.Hide()
        Select Case mintCallCode
            Case 1
                ' In copy mode the three masked fields go out as source, from and to, together
                ' with the design check state.
                RaiseEvent ReturnFromCopy(medSource.Text, medBetween.Text, medAnd.Text, chkDesign.Checked)
            Case 2 'New Tower/Case
                ' In name mode the tower name travels in strSource and the case name in strFrom,
                ' and strTo is empty, which keeps it distinct from a cancel.
                RaiseEvent ReturnFromCopy(txtTowerName.Text, txtCaseName.Text, "", False)
            Case Else
        End Select
    End Sub

    Public Sub OpenForCopy()
        mintCallCode = 1
        ' Hiding the name frame leaves the copy fields in view.
        fraTwrCase.Visible = False
        Me.Text = "Copy Loads"
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' The tower name is fixed and locked, so only the case box takes input and gets focus.
    ''' </summary>
    Public Sub OpenForNewCase(ByVal strTwrName As String)
        mintCallCode = 2
        lblTwrName.Visible = True
        lblCaseName.Visible = True
        txtTowerName.Text = strTwrName
        txtCaseName.Text = ""
        txtTowerName.Enabled = False
        txtCaseName.Enabled = True
        txtCaseName.Visible = True
        Me.Text = "New Case Name"
        fraTwrCase.Visible = True
        fraTwrCase.BringToFront()
        Me.ActiveControl = txtCaseName
        Me.ShowDialog()
    End Sub
    Public Sub OpenForNewTower()
        mintCallCode = 2
        txtTowerName.Text = ""
        txtCaseName.Text = ""
        lblTwrName.Visible = True
        lblCaseName.Visible = True
        txtTowerName.Enabled = True
        txtCaseName.Enabled = True
        txtCaseName.Visible = True
        Me.Text = "New Tower Name"
        fraTwrCase.Visible = True
        fraTwrCase.BringToFront()
        Me.ActiveControl = txtTowerName
        Me.ShowDialog()
    End Sub
    ''' <summary>
    ''' Neither text box is cleared here, so any text from an earlier use is still shown.
    ''' </summary>
    Public Sub OpenForTowerSaveAs()
        mintCallCode = 2
        Me.Text = "Save As Tower Name"
        lblTwrName.Visible = True
        txtTowerName.Enabled = True
        txtTowerName.Visible = True
        lblCaseName.Visible = False
        txtCaseName.Visible = False
        fraTwrCase.Visible = True
        fraTwrCase.BringToFront()
        Me.ActiveControl = txtTowerName
        Me.ShowDialog()
    End Sub
    Public Sub OpenForSaveCaseAs(ByVal strModuleName As String, ByVal strTwrName As String)
        mintCallCode = 2
        lblTwrName.Visible = True
        lblCaseName.Visible = True
        txtTowerName.Text = strTwrName
        txtCaseName.Text = ""
        txtTowerName.Enabled = False
        txtCaseName.Enabled = True
        txtCaseName.Visible = True
        ' The module name goes into the title, e.g. "Save As Wind Case Name" for "Wind".
        Me.Text = "Save As " & strModuleName & " Case Name"
        fraTwrCase.Visible = True
        fraTwrCase.BringToFront()
        Me.ActiveControl = txtCaseName
        Me.ShowDialog()
    End Sub

    Private Sub txtCaseName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtCaseName.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        ' Up arrow returns to the tower box only when it can take focus; in the new-case and
        ' save-case modes that box is disabled.
        If (txtTowerName.Visible And txtTowerName.Enabled) And KeyCode = 38 Then 'up arrow
            KeyCode = 0
            txtTowerName.Focus()
        End If

        If KeyCode = 40 Then 'Down arrow
            KeyCode = 0
            cmdOK.Focus()
        End If
    End Sub

    Private Sub txtCaseName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtCaseName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        ' Enter with a blank or spaces-only name, such as "  ", shows a prompt and keeps focus;
        ' any other name moves focus to OK.
        If KeyAscii = 13 Then
            If Trim(txtCaseName.Text) = vbNullString Then
                MsgBox("Please specify Case Name")
            Else
                KeyAscii = 0
                cmdOK.Focus()
            End If
        End If
        ' The key is marked handled only when Enter was accepted, so other keys reach the box.
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If

    End Sub

    Private Sub txtTowerName_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles txtTowerName.KeyDown
        Dim KeyCode As Short = eventArgs.KeyCode
        Dim Shift As Short = eventArgs.KeyData \ &H10000

        If KeyCode = 40 Then 'down arrow
            KeyCode = 0
            ' A hidden or disabled case box is skipped, so in tower save-as mode down arrow goes
            ' straight to OK.
            If txtCaseName.Enabled And txtCaseName.Visible Then
                txtCaseName.Focus()
            Else
                cmdOK.Focus()
            End If
        End If

    End Sub

    Private Sub txtTowerName_KeyPress(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyPressEventArgs) Handles txtTowerName.KeyPress
        Dim KeyAscii As Short = Asc(eventArgs.KeyChar)
        If KeyAscii = 13 Then
            If Trim(txtTowerName.Text) = vbNullString Then
                MsgBox("Please specify Tower Name")
            Else
                KeyAscii = 0
                ' Enter follows the same route as down arrow, but only after the tower name passes
                ' the blank check.
                If txtCaseName.Enabled And txtCaseName.Visible Then
                    txtCaseName.Focus()
                Else
                    cmdOK.Focus()
                End If
            End If
        End If
        If KeyAscii = 0 Then
            eventArgs.Handled = True
        End If
    End Sub

    Private Sub chkDesign_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkDesign.CheckedChanged
        ' The caption mirrors the state, showing "Yes" when checked and "No" when cleared.
        If chkDesign.Checked Then
            chkDesign.Text = "Yes"
        Else
            chkDesign.Text = "No"
        End If
    End Sub
End Class
